' Shows the dates of extraordinary CIPA meeting minutes for the logged-in company and current
' CIPA, and lets the user view, add, edit and delete the text of each. On load it gives the data
' object the session connection, fills the status bar and fills the date grid with a direct query.
' Clicking a date stores it in lDataRealiz and loads that record through MontaSet, while the
' toolbar routes to save, delete or cancel. lfLoading is raised while code fills the controls, so
' the Change handlers react only to typing, and lfModoEdicao tells the save whether it is an
' insert.
Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Friend Class f77CIPA_AtaExtraOrd
	Inherits VBLibrary.VB6Form
	'=========================================================================
	' Módulo........: Saude.f77CIPA_AtaExtraOrd
	'=========================================================================
	
	Private lfCancela As Short
	
	''' <summary>
	''' Set to 1 by the INCLUI button and back to 0 after a successful save or delete, or on cancel;
	''' the save's audit text reads "Inclui" when it is 1 and "Edita" otherwise.
	''' </summary>
	Private lfModoEdicao As Short
	''' <summary>
	''' While True, txObserv_Change and txtDataReuniao_Change return at once, so text filled in by
	''' code does not enable the Cancel and AlteraInclui buttons.
	''' </summary>
	Private lfLoading As Boolean
	
	''' <summary>
	''' Created in Form_Load with the session connection and released in Form_Unload; each read,
	''' save and delete sets its key fields again before the call.
	''' </summary>
	Private oCIPAAtaExtra As o77SauCipaReuExtrAta

    ''' <summary>
    ''' Date text of the grid cell last clicked; it is the key for MontaSet and Exclui, while a save
    ''' takes its date from txtDataReuniao instead.
    ''' </summary>
    Private lDataRealiz As Object
	
	
	''' <summary>
	''' Loads only the minutes text for the company, CIPA and lDataRealiz; unlike sMostraDados it
	''' leaves the date box and toolbar unchanged.
	''' </summary>
	Private Sub sBuscaReuOrd()
		'=========================================================================
		' Função......: sBuscaReuOrd
		' Objetivo....: Busca a reuniao da CIPA
		' Parâmetros.: -
		' Retorno.....: -
		'=========================================================================
		On Error GoTo Trata_Erro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		lfLoading = True
		
		With oCIPAAtaExtra
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
			.DataReuniao = lDataRealiz
			.TotalSet = False
			.MontaSet()
			
			' A non-zero Retorno leaves the text box as it was, with no message.
			If .Retorno = 0 Then
				txObserv.Text = .TextoAta
			End If
		End With
		
' Both the normal path and the error path pass here, so lfLoading is always lowered and the
' pointer restored.
Trata_Saída: 
		
		lfLoading = False
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
Trata_Erro: 
		
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Dados")
		Resume Trata_Saída
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		'=========================================================================
		' Função......: CRTBAR1_Clicado
		' Objetivo....: Manipula os botões da Toolbar
		' Parâmetros.:
		' - button: determina o botão que foi clicado;
		
		' Retorno.....: -
		'========================================================================
		
		On Error GoTo Trata_Erro
		
		' Keys are the toolbar button keys; an unknown key does nothing but reset the mouse
		' pointer.
		Select Case Button.Key
			
			Case "SAI"
				
				' Exit Sub skips Trata_Sai, which is harmless because the pointer has not been
				' changed in this branch.
				Unload6(Me)
				Exit Sub
			Case "INCLUI"
				
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.priv_Inclui, 0) Then
					Exit Sub
				End If
				
				' Unlocks the minutes frame for typing; lfModoEdicao = 1 then marks the next save
				' as an insert.
				frmAta.Enabled = True
				
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbBTNAlteraInclui)
				
				lfModoEdicao = 1
				
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbBTNExclui, CRToolBar80.crEnumTBBotaoStatus.tbStatusDesabilitado)
				
			Case "SALVA"
				
				' Saving checks the insert privilege for both new and edited minutes.
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.priv_Inclui, 0) Then
					Exit Sub
				End If
				
				' FormattedText is checked, so an empty or partly typed masked date is rejected
				' before the data object is touched.
				If Not IsDate6(txtDataReuniao.FormattedText) Then
					Call MsgBox6("Data da Reunião Extraordinária inválida!", MsgBoxStyle.Information, Nothing)
					txtDataReuniao.SetFocus()
					Exit Sub
				End If
				
				If txObserv.Text = "" Then
					Call MsgBox6("Texto da Ata de Reunião inválido!", MsgBoxStyle.Information, Nothing)
					txObserv.SetFocus()
					Exit Sub
				End If
				
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
				With oCIPAAtaExtra
					
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CodCIPA = O_SAU.P_cipCodCIPA
					' The key comes from the date box, not lDataRealiz, so changing the date while
					' editing saves under the new date.
					.DataReuniao = txtDataReuniao.FormattedText
					.TextoAta = txObserv.Text
					
					.Salva()
					
					If .Retorno = 0 Then
						
						'        Registra na Auditoria
						Call CR77Lib.oAudit.CR_Registra("Ata Etraordinária da CIPA/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Emp/CIPA/Data.: " & CR77LibLogin.HSIS.CodEmpresa & "/" & O_SAU.P_cipCodCIPA)
						
						CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbBTNAlteraInclui)
						
						lfModoEdicao = 0
					' Retorno values 1 and 2 fall through with no message; only values above 2 are
					' shown as critical errors.
					ElseIf .Retorno > 2 Then 
						Call CR77Lib.oErr.CR_Msg(.Retorno, vbCritical, "Salva")
					End If
					
				End With
				
				' Whatever the save result, the toolbar goes back to its load-time pattern, the
				' frame is locked and the grid is reread.
				CRTBAR1.CR_SetBarra("1222200")
				
				frmAta.Enabled = False
				
				Call sCarregaAtaExtra()
				
			Case "EXCLUI"
				
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.priv_Exclui, 0) Then
					Exit Sub
				End If
				
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
				' The delete runs only when the confirmation call returns 6; any other answer
				' leaves the record and the toolbar as they are.
				If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = 6 Then
					
					With oCIPAAtaExtra
						.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                        .CodCIPA = O_SAU.P_cipCodCIPA
						' Deletes the record of the date last clicked in the grid, not the date
						' shown in the text box.
						.DataReuniao = lDataRealiz
						.Exclui()
						
						' The grid is reread before Retorno is checked, so it reflects the table
						' even when the delete fails.
						Call sCarregaAtaExtra()
						
						If .Retorno = 0 Then
							
							Call CR77Lib.oAudit.CR_Registra("Reuniões Extraordinárias da CIPA/Exclui/Matr.: " & .DataReuniao)
							
							CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbBTNAlteraInclui)
							
							lfModoEdicao = 0
							
						End If
						
					End With
					
				End If
				
			Case "CANCELA"
				
				' Only the two text boxes are cleared; the frame and toolbar state are not reset
				' here.
				Call sLimpaTela()
				
				lfModoEdicao = 0
				
		End Select
		
Trata_Sai: 
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
Trata_Erro: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
		
		Resume Trata_Sai
	End Sub
	
	
	
	
	''' <summary>
	''' Order matters here: the data object must exist before sCarregaAtaExtra, and lfLoading covers
	''' the first fill.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		'=========================================================================
		' Função......: Form_Load
		' Objetivo....: Inicializa as variáveis de uso geral deste form
		' Parâmetros.: -
		' Retorno.....: -
		'========================================================================
		
		Call CR77Lib.setaHelpContextID(Me)
		
		Call CR77LibView.CR_s76CenterForm(Me)
		
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		
		CRTBAR1.CR_SetBarra("1222200")
		
		Me.stBar.Panels.Item(1).Text = O_SAU.P_cipCodCIPA
		Me.stBar.Panels.Item(2).Text = O_SAU.P_cipDenominacao
		Me.stBar.Panels.Item(3).Text = O_SAU.P_cipDataInicio
		Me.stBar.Panels.Item(4).Text = O_SAU.P_cipDataFim
		
		oCIPAAtaExtra = New o77SauCipaReuExtrAta
		
		With oCIPAAtaExtra
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		lfModoEdicao = 0
		
		lfLoading = True
		lfCancela = False
		
		With grdFiltro
			' Header setup only; sCarregaAtaExtra resizes the grid again to fit its height.
			.Rows = 30
			.Cols = 1
			.Row = 0
			.Col = 0
			.ColWidth(0) = 1200
			.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
			.Text = "Data"
		End With
		
		Call sCarregaAtaExtra()
		
		lfLoading = False
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		'=========================================================================
		' Função......: Form_Unload
		' Objetivo....: Destroi o objeto oCIPAAtaExtra
		' Parâmetros.: -
		' Retorno.....: -
		'========================================================================
		
		On Error Resume Next
		
		oCIPAAtaExtra = Nothing
		
		' Clearing the default instance makes the next use of the form create a new one, with
		' fresh state.
		My.Forms.f77CIPA_AtaExtraOrd = Nothing
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	Private Sub sLimpaTela()
		'=========================================================================
		' Função......: sLimpaTela
		' Objetivo....: Procedure generica para limpar a tela
		' Parâmetros.: -
		' Retorno.....: -
		'========================================================================
		
		txObserv.Text = ""
		txtDataReuniao.Text = ""
		
	End Sub
	
	''' <summary>
	''' Reads distinct meeting dates straight from the table through the session connection, newest
	''' first, and writes one per row below the header.
	''' </summary>
	Private Sub sCarregaAtaExtra()
		'=========================================================================
		' Função......: sCarregaAtaExtra
		' Objetivo....: Carrega a grid com os dados do arquivo SAU_Cipa_Reuniao_Extr_Ata
		' Parâmetros.: -
		' Retorno.....: -
		'========================================================================
		
		On Error GoTo Trata_Erro
		
		Dim Rst As ADODB.Recordset
		Dim Sql As String
		Dim lPos As Short
		lPos = 1
		
		Sql = "SELECT distinct creDataReuniao FROM SAU_CIPA_REUNIAO_EXTR_ATA"
		
		' Shrinking to one row first drops the dates of a previous load before the grid is grown
		' again to fill its height; a 4600-twip grid gets 20 rows.
		grdFiltro.Rows = 1
		grdFiltro.Rows = grdFiltro.Height / 230
		grdFiltro.Cols = 1
		grdFiltro.Row = 0
		grdFiltro.Col = 0
		
		' Single quotes are doubled so the company and CIPA codes stay inside their SQL string
		' literals.
		Sql = Sql & " WHERE creCodEmpresa ='" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
        Sql = Sql & " AND creCodCIPA ='" & Replace(O_SAU.P_cipCodCIPA, "'", "''") & "'"
		
		Sql = Sql & " ORDER BY creDataReuniao DESC "
		
		Rst = CR77LibLogin.HSIS.BDConexao.Execute(Sql, , 0)
		
		Do While Not Rst.EOF
			
			' With Rows = 10, dates fill rows 1 to 9; after row 9, lPos becomes 10 and Rows grows
			' to 11, which keeps one empty row after the last date.
			If grdFiltro.Rows < grdFiltro.Height / 230 Then
				grdFiltro.Rows = grdFiltro.Height / 230
			End If
			grdFiltro.Row = lPos
			grdFiltro.Col = 0
			grdFiltro.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
			
			grdFiltro.Text = Rst.Fields("creDataReuniao").Value
			
			lPos = lPos + 1
			
			If lPos > grdFiltro.Rows - 1 Then
				grdFiltro.Rows = lPos + 1
			End If
			
			Rst.MoveNext()
		Loop 
		
		Rst.Close()
		
		Rst = Nothing
		
Trata_Sai: 
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
Trata_Erro: 
		
		' On failure the grid keeps the rows written before the error.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Montagem da Grade")
		
		Resume Trata_Sai
	End Sub
	
	''' <summary>
	''' Reads the clicked row's column 0; a blank row resets the toolbar and leaves lDataRealiz
	''' unchanged.
	''' </summary>
	Private Sub grdFiltro_Click() Handles grdFiltro.Click
		'=========================================================================
		' Função....: grdFiltro_Click
		' Objetivo..: Evento Click
		'=========================================================================
		
		With grdFiltro
			.Col = 0
			If .Text = "" Then
				Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbBTNAlteraInclui)
				Call CRTBAR1.CR_SetBarra("1222200")
				Exit Sub
			End If
			
			Me.frmAta.Enabled = True
			
			' Stored before sMostraDados, which uses it as the key for the read.
			lDataRealiz = .Text
			
			Call sMostraDados()
		End With
		
	End Sub
	
	''' <summary>
	''' Loads the record for lDataRealiz and shows both its text and its date; the toolbar changes
	''' only when the read returns 0.
	''' </summary>
	Private Sub sMostraDados()
		'=========================================================================
		' Função......: sMostraDados
		' Objetivo....: Exibe os dados carregados na tela
		' Parâmetros.: -
		' Retorno.....: -
		'========================================================================
		
		On Error GoTo Trata_Erro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		lfLoading = True
		
		With oCIPAAtaExtra
			
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
			.DataReuniao = lDataRealiz
			.TotalSet = False
			.MontaSet()
			
			If .Retorno = 0 Then
				
				txObserv.Text = .TextoAta
                ' lfLoading is still True, so this assignment does not enable the Cancel and
                ' AlteraInclui buttons.
                txtDataReuniao.Text = .DataReuniao
				
				CRTBAR1.CR_SetBarra("221200")
				
			End If
			
		End With
		
Trata_Saída: 
		
		lfLoading = False
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
Trata_Erro: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Exibição da Tela", 0)
		
		Resume Trata_Saída
	End Sub
	
	''' <summary>
	''' Any user edit to the text enables Cancel and AlteraInclui.
	''' </summary>
	Private Sub txObserv_Change() Handles txObserv.Change
		'=========================================================================
		' Função......: txObserv_Change
		'=========================================================================
		
		If lfLoading Then
			Exit Sub
		End If
		
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbBTNCancel, CRToolBar80.crEnumTBBotaoStatus.tbStatusHabilitado)
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbBTNAlteraInclui, CRToolBar80.crEnumTBBotaoStatus.tbStatusHabilitado)
		
	End Sub
	
	''' <summary>
	''' Same as txObserv_Change, for edits to the meeting date.
	''' </summary>
	Private Sub txtDataReuniao_Change() Handles txtDataReuniao.Change
		'=========================================================================
		' Função......: txtDataReuniao_Change
		'=========================================================================
		
		If lfLoading Then
			Exit Sub
		End If
		
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbBTNCancel, CRToolBar80.crEnumTBBotaoStatus.tbStatusHabilitado)
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbBTNAlteraInclui, CRToolBar80.crEnumTBBotaoStatus.tbStatusHabilitado)
		
	End Sub
End Class
