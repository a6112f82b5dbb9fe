' Records which CIPA members attended each ordinary meeting of the current company and CIPA, and
' whether any absence was justified. Form_Load connects the four data objects to the session
' database, builds the meeting grid and the member grid, and fills the meeting list. Clicking a
' meeting stores its scheduled date in lDataReuOrd, loads that meeting's header and lists every
' member with their presence for that date. Clicking a member stores lCodPessoa and loads any
' existing attendance record. The Save button or a double click then writes the record. lfLoading
' stays True while code fills controls, so the option and text handlers don't enable Save and
' Cancel for changes the user didn't make.
Option Strict Off
Option Explicit On
Friend Class f77CIPA_Presenca
	Inherits VBLibrary.VB6Form
	Private lfCancela As Short
	''' <summary>
	''' Save mode passed to Salva: 0 idle, 1 insert, 2 edit. When it is 1 the audit text says
	''' "Inclui", otherwise "Edita".
	''' </summary>
	Private lfModoEdicao As Short
	''' <summary>
	''' While True, the option and note change handlers skip enabling Save and Cancel.
	''' </summary>
	Private lfLoading As Boolean
	
	Private oCIPAReuOrd As o77SauCipaReuniaoOrd
	Private oCIPAM As o76CIPAMembros
	Private oCIPAPres As o77SauCipaReunConvoc
	Private oMat As oMatrExterna
	''' <summary>
	''' Scheduled date of the selected meeting, read as text from hidden column 3 of grid. It is
	''' Nothing until a meeting is clicked, and EXCLUI checks for that.
	''' </summary>
	Private lDataReuOrd As Object
	''' <summary>
	''' Selected member's person code. It is 0 after a blank member row is clicked and -1 after a
	''' failed sBuscaPessoa lookup.
	''' </summary>
	Private lCodPessoa As Integer
	''' <summary>
	''' Set by sBuscaPessoa, and again in Save for the audit text, where -1 means no external
	''' matrícula was found.
	''' </summary>
	Private lMatricula As Integer
	Private sNomePessoa As String = ""
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Lists every ordinary meeting of the current company and CIPA, reading records until Retorno
	''' is no longer 0. Rows already in the grid are cleared first.
	''' </summary>
	Private Sub sCarregaGrid()
		On Error GoTo Trata_Erro
		Dim iLinha As Short
		
		' Setting Rows to 1 drops all data rows. Setting it back to 14 leaves the header plus 13
		' empty rows.
		grid.Rows = 1
		grid.Rows = 14
		
		
		With oCIPAReuOrd
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.CodCIPA = O_SAU.P_cipCodCIPA
			
			.TotalSet = True
			.MontaSet(True)
			
			iLinha = 1
			While .Retorno = 0
				grid.Row = iLinha
				grid.TextMatrix(iLinha, 0) = CStr(.NroReuniao)
				' Shows the effective date when it is set, otherwise the scheduled date.
				grid.TextMatrix(iLinha, 1) = If(.DataReuniaoEfetiva.ToString = "", .DataReuniao, .DataReuniaoEfetiva)
				grid.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
				grid.TextMatrix(iLinha, 2) = .Descricao
				' Column 3 has width 0. It holds the scheduled date that grid_Click uses as the
				' meeting key.
				grid.TextMatrix(iLinha, 3) = .DataReuniao
				iLinha = CShort(iLinha + 1)
				' The grid grows one row at a time. After the 13th record iLinha is 14, which
				' exceeds Rows - 1 = 13, so Rows becomes 15.
				If iLinha > grid.Rows - 1 Then
					grid.Rows = iLinha + 1
				End If
				.LeProximo()
			End While
		End With
		
Trata_Saida: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
Trata_Erro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Montagem da Grade")
		Resume Trata_Saida
	End Sub
	
	
	''' <summary>
	''' Reads the single meeting matching company, CIPA and lDataReuOrd (TotalSet False) into the
	''' header boxes. If no record is found, the boxes keep their previous text.
	''' </summary>
	Private Sub sBuscaReuOrd()
		On Error GoTo Trata_Erro
		MousePointer = 11
		lfLoading = True
		frmReuOrd.Enabled = True
		frmMembro.Enabled = True
		With oCIPAReuOrd
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.CodCIPA = O_SAU.P_cipCodCIPA
			.DataReuniao = lDataReuOrd
			.TotalSet = False
			.MontaSet(True)
			If .Retorno = 0 Then
				txtDescricao.Text = .Descricao
				txtNro.Text = CStr(.NroReuniao)
				txtDtReuRealizada.Text = .DataReuniaoEfetiva
				' The Tag keeps the scheduled date, while the Text shows the effective one.
				txtDtReuRealizada.Tag = .DataReuniao
			End If
		End With
		
Trata_Saida: 
		lfLoading = False
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
Trata_Erro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Busca Dados")
		Resume Trata_Saida
	End Sub
	
	''' <summary>
	''' Dispatches toolbar buttons by Key. Any runtime error is shown through CR_ExibeErros and the
	''' pointer is reset.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo Trata_Erro
		Dim lResp As Short
		Dim x As Short
		
		Select Case Button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			Case "INCLUI" 'Inclusão de registros
				' Inclusion needs the insert privilege on CadCipas. Save checks the same privilege
				' for both inserts and edits.
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.crInclui, 0) Then
					Exit Sub
				End If
				' Cancel is clicked before the mode is set, so anything Cancel resets happens
				' before insert mode begins.
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cr_tb_CANCELA)
				lfModoEdicao = 1
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_INCLUI, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_DESABILITADO)
				'enable frame membro
				frmReuOrd.Enabled = True
				frmMembro.Enabled = True
				txtDescricao.SetFocus()
			Case "SALVA"
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.crInclui, 0) Then
					Exit Sub
				End If
				' A member must have been picked in grdMembros, which fills txtMembro through
				' sBuscaMembro.
				If txtMembro.Text = "" Then
					VBLibrary.VB6Methods.MsgBox6("Selecione um membro na lista!", MsgBoxStyle.Information, Nothing)
					Exit Sub
				End If
				' A justified absence needs a non-empty note.
				If optJustificaSim.Value = True And txtJustObs.Text = "" Then
					VBLibrary.VB6Methods.MsgBox6("Informe a justificativa da ausência na reunião ordinária!", MsgBoxStyle.Information, Nothing)
					Exit Sub
				End If
				
				MousePointer = 11
				With oCIPAPres
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.CodCIPA = O_SAU.P_cipCodCIPA
					.CodPessoa = lCodPessoa
					.DataReuniao = lDataReuOrd
					If optJustificaSim.Value Then
						.IndJustificativa = 1
					Else
						.IndJustificativa = 0
					End If
					If optPresenteSim.Value Then
						.Presenca = 1
					Else
						.Presenca = 0
					End If
					'Justificativa e Observações
					.ObsJustificativa1 = Strings.Left(txtJustObs.Text, 250)
					' The note is stored as four 250-character pieces. A 600-character note gives
					' pieces 1–250, 251–500 and 501–600, and the fourth piece is empty. Text past
					' 1000 characters is not stored. sBuscaMembro joins the pieces back together.
					.ObsJustificativa2 = Mid(txtJustObs.Text, 251, 250)
					.ObsJustificativa3 = Mid(txtJustObs.Text, 501, 250)
					.ObsJustificativa4 = Mid(txtJustObs.Text, 751, 250)
					
					x = .BuscaChave()
					.Salva(lfModoEdicao)
					' On success the matrícula is looked up again only for the audit text. The
					' member grid is reloaded so its presence column shows the new value.
					If .Retorno = 0 Then
						lMatricula = -1
						oMat.CodPessoa = lCodPessoa
						oMat.BuscaPessoa()
						If oMat.Retorno = 0 Then lMatricula = oMat.NroMatrExterno
						CR77Lib.oAudit.CR_Registra("Presença dos membros da CIPA nas Reuniões/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Matr.: " & lMatricula)
						Call sCarregaMatriculas()
						CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cr_tb_CANCELA)
						lfModoEdicao = 0
					' Only return codes above 2 are reported. Codes 1 and 2 end the save without a
					' message.
					ElseIf .Retorno > 2 Then 
						CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
					End If
				End With
				' These run after any save that passed validation, whether or not it succeeded.
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_SALVA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_DESABILITADO)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_CANCELA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_DESABILITADO)
				
			' Deletes the whole selected meeting through oCIPAReuOrd, not a single attendance
			' record.
			Case "EXCLUI" 'Exclusão de reunião
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.crExclui, 0) Then
					Exit Sub
				End If
				If lDataReuOrd Is Nothing Then
					VBLibrary.VB6Methods.MsgBox6("Selecione uma reunião!", MsgBoxStyle.Information, Nothing)
					Exit Sub
				End If
				MousePointer = 11
				' The user must answer 6 (Yes) to the confirmation. Any other answer leaves
				' through Trata_Saida.
				lResp = CR77Lib.oErr.CR_Msg(12, 292, "Exclusão")
				If lResp <> 6 Then
					GoTo Trata_Saida
				End If
				With oCIPAReuOrd
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.CodCIPA = O_SAU.P_cipCodCIPA
					' The meeting deleted is the one last picked in the grid.
					.DataReuniao = lDataReuOrd
					.Exclui()
					If .Retorno = 0 Then
						' The audit line records the meeting date after the "Matr.:" label.
						CR77Lib.oAudit.CR_Registra("Reuniões Ordinárias da CIPA/Exclui/Matr.: " & .DataReuniao)
						Call sCarregaGrid()
						CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cr_tb_CANCELA)
						lfModoEdicao = 0
					End If
				End With
			Case "CANCELA" 'Cancela
				' Clears only the member and attendance inputs. The meeting header and lDataReuOrd
				' stay as they are.
				Call sLimpaTela()
				lfModoEdicao = 0
		End Select
		
Trata_Saida: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
Trata_Erro: 
		x = CShort(CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0))
		Resume Trata_Saida
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		CR77LibView.CR_s76CenterForm(Me)
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("2222200")
		With stBar
			' The status bar shows the CIPA code, name, start date and end date.
			.Panels.Item(1).Text = O_SAU.P_cipCodCIPA
			.Panels.Item(2).Text = O_SAU.P_cipDenominacao
			.Panels.Item(3).Text = CStr(O_SAU.P_cipDataInicio)
			.Panels.Item(4).Text = CStr(O_SAU.P_cipDataFim)
		End With
		
		'Class Módulo
		oCIPAReuOrd = New o77SauCipaReuniaoOrd
		' Each data object gets the session connection and database class before any query.
		' oMatrExterna and o76CIPAMembros take them through BD and TipoBanco instead.
		With oCIPAReuOrd
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		'matrícula externa
		oMat = New oMatrExterna
		With oMat
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With
		
		oCIPAM = New o76CIPAMembros
		With oCIPAM
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With
		
		oCIPAPres = New o77SauCipaReunConvoc
		With oCIPAPres
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		lfModoEdicao = 0
		lfLoading = True
		lfCancela = 0
		
		'Montagem da Grade
		grid.Rows = 1
		grid.Rows = 14
		With grid
			.Cols = 4
			.Row = 0
			.Col = 0
			.ColWidth(0) = 820
			.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
			.Text = "Número"
			
			.Col = 1
			.ColWidth(1) = 1100
			.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
			.Text = "Data"
			
			.Col = 2
			.ColWidth(2) = 2900
			.Text = "Descrição"
			
			.Col = 3
			.ColWidth(3) = 0
			.Text = "Data Indice"
		End With
		
		'Montagem da Grade Membros
		grdMembros.Rows = 1
		grdMembros.Rows = 14
		With grdMembros
			.Cols = 5
			.Row = 0
			.Col = 0
			.ColWidth(0) = 750
			.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
			.Text = "Matric."
			
			.Col = 1
			.ColWidth(1) = 2680
			.Text = "Nome"
			
			.Col = 2
			.ColWidth(2) = 1500
			.Text = "Cargo"
			
			.Col = 3
			.ColWidth(3) = 0
			
			.Col = 4
			.ColWidth(4) = 1000
			.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
			.Text = "Presença"
		End With
		
		' The grid is filled while lfLoading is still True.
		Call sCarregaGrid()
		
		lfLoading = False
	End Sub
	
	''' <summary>
	''' Besides filling matrícula and name, this overwrites lCodPessoa, the member that save and
	''' double click act on. sCarregaMatriculas restores the selected member after a reload.
	''' </summary>
	Private Sub sBuscaPessoa(ByVal pCodPessoa As Integer)
		On Error Resume Next
		
		' Defaults are set first, so a failed lookup or an error skipped by Resume Next leaves -1
		' and an empty name.
		lMatricula = -1
		sNomePessoa = ""
		lCodPessoa = -1
		
		With oMat
			.CodPessoa = pCodPessoa
			.BuscaPessoa()
			If .Retorno = 0 Then
				lMatricula = .NroMatrExterno
				sNomePessoa = .NomeExtenso
				lCodPessoa = pCodPessoa
			End If
		End With
	End Sub
	
	''' <summary>
	''' Lists every member of the CIPA with their presence at the meeting in lDataReuOrd. Each row
	''' calls sBuscaPessoa, which overwrites lCodPessoa, so the current selection is saved in
	''' lCodSel first.
	''' </summary>
	Private Sub sCarregaMatriculas()
		On Error GoTo Trata_Erro
		Dim iLinha As Short
		Dim lCodSel As Integer = lCodPessoa
		
		grdMembros.Rows = 1
		grdMembros.Rows = 14
		
		With oCIPAM
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.CodCIPA = O_SAU.P_cipCodCIPA
			
			.TotalSet = True
			.MontaSet(True)
			
			iLinha = 1
			While .Retorno = 0
				grdMembros.Row = iLinha
				
				'Cód. Pessoa
				sBuscaPessoa(.CodPessoa)
				
				'Matrícula Externa
				grdMembros.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
				grdMembros.TextMatrix(iLinha, 0) = CStr(lMatricula)
				'Nome
				grdMembros.TextMatrix(iLinha, 1) = sNomePessoa
				
				'Cargo
				grdMembros.TextMatrix(iLinha, 2) = CR77Lib.oModObj.CR_fGetDescrCarac("CARGOCIP", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(.CodCargoCIPA))
				grdMembros.TextMatrix(iLinha, 3) = CStr(.CodPessoa)
				
				'Presença?
				grdMembros.ColAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
				' Presence is looked up for this person at the selected meeting date.
				grdMembros.TextMatrix(iLinha, 4) = CR77Lib.oModObj.CR_fGetPresencaPessoa(.CodPessoa, CStr(lDataReuOrd))
				
				iLinha = CShort(iLinha + 1)
				If iLinha > grdMembros.Rows - 1 Then
					grdMembros.Rows = iLinha + 1
				End If
				.LeProximo()
			End While
		End With
		
Trata_Saida: 
		' Runs on both the normal path and the error path, because Trata_Erro resumes at
		' Trata_Saida.
		lCodPessoa = lCodSel
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
Trata_Erro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Montagem da Grade")
		Resume Trata_Saida
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		'Class Módulo
		oCIPAReuOrd = Nothing
		' Clearing the default instance makes the next use of My.Forms.f77CIPA_Presenca create a
		' fresh form.
		My.Forms.f77CIPA_Presenca = Nothing
		oCIPAPres = Nothing
		oMat = Nothing
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	
	''' <summary>
	''' Clears member and attendance inputs only. lCodPessoa and the meeting fields are untouched.
	''' </summary>
	Private Sub sLimpaTela()
		txtMembro.Text = ""
		txtMembro.Tag = ""
		optJustificaSim.Value = False
		optJustificaNao.Value = False
		optPresenteSim.Value = False
		optPresenteNao.Value = False
		txtJustObs.Text = ""
	End Sub
	
	Private Sub grdMembros_Click() Handles grdMembros.Click
		With grdMembros
			' A meeting must be loaded first, because attendance is keyed by its date.
			If txtDescricao.Text = "" Then
				VBLibrary.VB6Methods.MsgBox6("Selecione uma reunião!", MsgBoxStyle.Information, Nothing)
				Exit Sub
			End If
			
			.Col = 0
			' A blank matrícula marks an empty row. lCodPessoa becomes 0, which
			' grdMembros_DblClick treats as no member selected.
			If .Text = "" Then
				lCodPessoa = 0
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_SALVA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_DESABILITADO)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_CANCELA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_DESABILITADO)
				
				optPresenteSim.Value = False
				optPresenteNao.Value = False
				optJustificaSim.Value = False
				optJustificaNao.Value = False
				txtJustObs.Text = ""
				
				txtMembro.Text = ""
				txtMembro.Tag = ""
				Exit Sub
			End If
			
			.Col = 3
			' The row stays the one clicked. Only the column changes to the hidden person code.
			lCodPessoa = CInt(.Text)
			
			'Busca Matrículas Gravadas
			Call sBuscaMembro()
		End With
	End Sub
	
	
	''' <summary>
	''' Confirms the person is a member of this CIPA, then loads their attendance for lDataReuOrd. A
	''' found record fills the inputs and sets mode 2. No record clears them and sets mode 1. A
	''' non-member leaves the inputs and mode unchanged.
	''' </summary>
	Private Sub sBuscaMembro()
		On Error GoTo Trata_Erro
		MousePointer = 11
		lfLoading = True
		frmReuOrd.Enabled = True
		frmMembro.Enabled = True
		With oCIPAM
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.CodCIPA = O_SAU.P_cipCodCIPA
			.CodPessoa = lCodPessoa
			.TotalSet = False
			.MontaSet(True)
			If .Retorno = 0 Then
				txtMembro.Text = CR77Lib.oModObj.CR_fGetNomePessoa(lCodPessoa)
				With oCIPAPres
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.CodCIPA = O_SAU.P_cipCodCIPA
					.CodPessoa = lCodPessoa
					.DataReuniao = lDataReuOrd
					.TotalSet = False
					.MontaSet()
					If .Retorno = 0 Then
						'Justificativa e Observação
						txtJustObs.Text = .ObsJustificativa1 & .ObsJustificativa2 & .ObsJustificativa3 & .ObsJustificativa4
						'Justificou?
						If .IndJustificativa = 1 Then
							optJustificaSim.Value = True
						Else
							optJustificaNao.Value = True
						End If
						'Presente?
						If .Presenca = 1 Then
							optPresenteSim.Value = True
						Else
							optPresenteNao.Value = True
						End If
						lfModoEdicao = 2
					Else
						txtJustObs.Text = ""
						optJustificaSim.Value = False
						optJustificaNao.Value = False
						optPresenteSim.Value = False
						optPresenteNao.Value = False
						
						lfModoEdicao = 1
					End If
				End With
			End If
			' Save and Cancel end disabled after loading. Only later user changes, made with
			' lfLoading False, enable them again.
			Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_SALVA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_DESABILITADO)
			Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_CANCELA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_DESABILITADO)
		End With
		
Trata_Saida: 
		lfLoading = False
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
Trata_Erro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Busca Dados")
		Resume Trata_Saida
	End Sub
	
	''' <summary>
	''' Marks the selected member present at the selected meeting in one step, without using the
	''' inputs.
	''' </summary>
	Private Sub grdMembros_DblClick() Handles grdMembros.DblClick
		On Error GoTo Trata_Erro
		Dim x As Short
		
		If lCodPessoa = 0 Then
			GoTo Trata_Saida
		End If
		If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.crInclui, 0) Then
			GoTo Trata_Saida
		End If
		
		With oCIPAPres
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.CodCIPA = O_SAU.P_cipCodCIPA
			.CodPessoa = lCodPessoa
			.DataReuniao = lDataReuOrd
			.Presenca = 1
			
			' Retorno here is whatever the previous call on oCIPAPres left, since it is read
			' before BuscaChave runs.
			If .Retorno = 0 Then
				lfModoEdicao = 2
			Else
				lfModoEdicao = 1
			End If
			x = .BuscaChave
			' Only Presenca is set here. The justification fields keep whatever oCIPAPres last
			' held.
			.Salva(lfModoEdicao)
			If .Retorno = 0 Then
				lfModoEdicao = 2
				' Reloads the member grid so the presence column shows the change.
				Call sCarregaMatriculas()
			ElseIf .Retorno > 2 Then
				CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
			End If
		End With
		
Trata_Saida: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
Trata_Erro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Montagem da Grade")
		Resume Trata_Saida
	End Sub
	
	Private Sub grid_Click() Handles grid.Click
		With grid
			.Col = 0
			' Clicking an empty row cancels any member edit.
			If .Text = "" Then
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cr_tb_CANCELA)
				Exit Sub
			End If
			
			.Col = 3
			' The hidden scheduled date becomes the key for the header load and for the member
			' presence lookups that follow.
			lDataReuOrd = .Text
			
			' Order matters: clear the inputs, load the header, then list members, which reads
			' lDataReuOrd.
			Call sLimpaTela()
			Call sBuscaReuOrd()
			Call sCarregaMatriculas()
		End With
	End Sub
	
	''' <summary>
	''' Same behaviour as optJustificaNao_Click, but this method has no Handles clause.
	''' </summary>
	Private Sub optFaltaNao_Click()
		txtJustObs.Enabled = False
		If Not lfLoading Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_SALVA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_CANCELA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_HABILITADO)
		End If
	End Sub
	
	''' <summary>
	''' Same behaviour as optJustificaSim_Click, but this method has no Handles clause.
	''' </summary>
	Private Sub optFaltaSim_Click()
		txtJustObs.Enabled = True
		If Not lfLoading Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_SALVA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_CANCELA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_HABILITADO)
		End If
	End Sub
	
	
	
	Private Sub optJustificaNao_Click() Handles optJustificaNao.Click
		' Disables the note box but keeps its text, which is still saved.
		txtJustObs.Enabled = False
		If Not lfLoading Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_SALVA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_CANCELA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_HABILITADO)
		End If
	End Sub
	
	Private Sub optJustificaSim_Click() Handles optJustificaSim.Click
		txtJustObs.Enabled = True
		If Not lfLoading Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_SALVA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_CANCELA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_HABILITADO)
		End If
	End Sub
	
	Private Sub optPresenteNao_Click() Handles optPresenteNao.Click
		
		' Absence makes the justification choice available again.
		frmJustificativa.Enabled = True
		optJustificaSim.Enabled = True
		optJustificaNao.Enabled = True
		' Marking absent by hand defaults to a justified absence, which enables the note box. Save then
		' refuses an empty note.
		If Not lfLoading Then optJustificaSim.Value = True
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_SALVA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_CANCELA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_HABILITADO)
		End If
	End Sub
	
	Private Sub optPresenteSim_Click() Handles optPresenteSim.Click
		
		' Presence clears and locks the justification options. Any note text remains and is saved
		' with the record.
		frmJustificativa.Enabled = False
		optJustificaSim.Value = False
		optJustificaNao.Value = False
		optJustificaSim.Enabled = False
		optJustificaNao.Enabled = False
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_SALVA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_CANCELA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_HABILITADO)
		End If
	End Sub
	
	Private Sub txtJustObs_Change() Handles txtJustObs.Change
		' Any note edit made by the user enables Save and Cancel.
		If Not lfLoading Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_SALVA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_tb_CANCELA, CRToolBar80.crEnumTBBotaoStatus.cr_tbb_HABILITADO)
		End If
	End Sub
End Class
