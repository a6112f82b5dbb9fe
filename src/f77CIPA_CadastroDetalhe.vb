' Maintains one of three activity tables, picked by O_SAU.CT_CodTabela, for the company in
' CR77Lib.P_EmpExMed. Form_Load gives each record object the session's database connection and
' fills the grid; the toolbar handler then includes, edits, saves, deletes or cancels through
' whichever object fTabela returns. A grid click stores the row's code in sCodigo, which edit and
' delete read, and sLimpaEdicao clears it and the edit frame after a successful save or delete and
' on cancel. lfModoEdicao (0 none, 1 insert, 2 update) decides whether save runs and how.
' lfLoading stops field changes made by code from marking the toolbar as having unsaved edits, and
' closing while the save button is active offers to save first.
Partial Friend Class f77CIPA_CadastroDetalhe
	Inherits VBLibrary.VB6Form
	
	
	Private oAtvDetEleit As New o77SauCadAtivEleit
	Private oAtvDetCipa As New o77SauCadAtivCipa
	Private oAtvDetSIPAT As New o77SauCadAtivSIPAT
	
    ''' <summary>
    ''' Privilege key checked before every include, edit, save and delete; Form_Load fills it from
    ''' O_SAU.O_Priv.CadCipas, so it is empty until then.
    ''' </summary>
    Private lsUsrPrivInd As String = ""
	''' <summary>
	''' 0 means no edit open, so SALVA exits; INCLUI sets 1 and EDITA sets 2, and the value is
	''' passed straight to Salva.
	''' </summary>
	Private lfModoEdicao As Short
	''' <summary>
	''' True while code fills or clears the edit fields, so their change and click handlers skip
	''' re-arming the save and undo buttons.
	''' </summary>
	Private lfLoading As Boolean
	Private liOrdem As Short
	''' <summary>
	''' Code of the row last clicked in the grid, kept as text; EDITA and EXCLUI do nothing while it
	''' is blank.
	''' </summary>
	Private sCodigo As String = ""
	
	''' <summary>
	''' Set to 1, 2 or 3 in Form_Load according to the table; it stays 0 for any other table code.
	''' </summary>
	Private iTipoRelatorio As Short
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
		' The toolbar's Clicado event is attached by hand here rather than by a Handles clause, so
		' every button press reaches CRTBAR1_Clicado.
		AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	
	Private Sub chkDesabilitada_Click() Handles chkDesabilitada.Click
		' Skipped while the box is set by code, so only a user click marks the record as changed.
		If lfLoading Then Exit Sub
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBGravaDados, CRToolBar80.crEnumTBBotaoStatus.CRTBBotaoNormal)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBCancelaDados, CRToolBar80.crEnumTBBotaoStatus.CRTBBotaoNormal)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBDesfazDados, CRToolBar80.crEnumTBBotaoStatus.CRTBBotaoAlerta)
	End Sub
	
	''' <summary>
	''' Toolbar of the screen, joined in New. INCLUI opens an empty activity, EDITA (also reached by
	''' double-clicking a row) loads the row picked in the grid, SALVA writes it (mode 1 inserts, 2
	''' updates), EXCLUI deletes the picked row and CANCELA drops the edits, all on the table chosen
	''' in the header screen.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)
		
		' Resolved once per click; it is Nothing for an unknown table code, and EDITA, SALVA and
		' EXCLUI then exit early.
		Dim oTab As Object = fTabela()
		Dim liRet As Short
		
		' Any runtime error, including a CShort overflow on a typed code, jumps to L4, which shows
		' it and resumes at L3 so the hourglass pointer is reset.
		On Error GoTo L4
		
		Select Case Button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "INCLUI"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrvIncluir, 0) Then Exit Sub
				' Fields are cleared under lfLoading so the clear itself does not enable save or
				' set the undo alert.
				lfLoading = True
				sCodigo = ""
				txCodigo.Text = ""
				txDenom.Text = ""
				chkDesabilitada.Value = vbUnchecked
				lfLoading = False
				frEdicao.Visible = True
				frEdicao.Enabled = True
				' The code box is only editable in insert mode, because the code is the record
				' key.
				txCodigo.Enabled = True
				lfModoEdicao = 1
				CRTBAR1.CR_SetBarra("2222100")
				txCodigo.SetFocus()
				
			Case "EDITA"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.CRAltera, 0) Then Exit Sub
				' EDITA needs a code picked in the grid first, as sCodigo is set only by
				' grCot_Click or grCot_DblClick.
				If Trim(sCodigo) = "" Or oTab Is Nothing Then Exit Sub
				oTab.CodEmpresa = CR77Lib.P_EmpExMed
				oTab.CodAtividade = CShort(Val(sCodigo))
				' With TotalSet False, MontaSet is run for the single code set above; sMostraGrid
				' sets it True to read the whole company.
				oTab.TotalSet = False
				oTab.MontaSet()
				' Exit Select goes on to L3, so a failed read leaves the frame hidden and only
				' resets the pointer.
				If oTab.Retorno <> 0 Then Exit Select
				lfLoading = True
				txCodigo.Text = CStr(oTab.CodAtividade)
				txDenom.Text = oTab.NomeAtividade
				' Habilitado 0 is an enabled activity, so the "Desabilitada" box shows the stored flag.
				chkDesabilitada.Value = If(oTab.Habilitado = 0, vbUnchecked, vbChecked)
				lfLoading = False
				frEdicao.Visible = True
				frEdicao.Enabled = True
				' The key stays locked in update mode; only the name and the flag can change.
				txCodigo.Enabled = False
				lfModoEdicao = 2
				CRTBAR1.CR_SetBarra("2222100")
				txDenom.SetFocus()
				
			Case "SALVA"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrvIncluir, 0) Then Exit Sub
				If lfModoEdicao = 0 Or oTab Is Nothing Then Exit Sub
				' Val reads leading digits, so "abc" gives 0 and is rejected, while "12x" passes
				' as 12.
				If Val(txCodigo.Text) <= 0 Then
					Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					txCodigo.SetFocus()
					Exit Sub
				End If
				If Trim(txDenom.Text) = "" Then
					Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					txDenom.SetFocus()
					Exit Sub
				End If
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				oTab.CodEmpresa = CR77Lib.P_EmpExMed
				oTab.CodAtividade = CShort(Val(txCodigo.Text))
				oTab.NomeAtividade = Trim(txDenom.Text)
				' The checkbox value is stored as is, so a checked box (1) saves Habilitado 1,
				' which the grid shows as "Não".
				oTab.Habilitado = chkDesabilitada.Value
				oTab.BuscaChave()
				oTab.Salva(lfModoEdicao)
				' Above 2 the error is shown; 0 audits and refreshes; 1 or 2 shows nothing and
				' leaves the frame open with the edits.
				If oTab.Retorno > 2 Then
					Call CR77Lib.oErr.CR_Msg(oTab.Retorno, 16, "Salva")
				ElseIf oTab.Retorno = 0 Then
					' For an insert of code 15 the audit text is the table name followed by
					' "/Inclui/Código: 15".
					Call CR77Lib.oAudit.CR_Registra(O_SAU.CT_DenTabela & "/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Código: " & txCodigo.Text)
					Call sLimpaEdicao()
					Call sMostraGrid()
				End If
				
			Case "EXCLUI"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrvExcluir, 0) Then Exit Sub
				If Trim(sCodigo) = "" Or oTab Is Nothing Then Exit Sub
				' The delete only runs when the confirmation box returns vbYes; any other answer
				' leaves the record untouched.
				If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then Exit Sub
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				oTab.CodEmpresa = CR77Lib.P_EmpExMed
				oTab.CodAtividade = CShort(Val(sCodigo))
				oTab.Exclui()
				If oTab.Retorno = 0 Then
					Call CR77Lib.oAudit.CR_Registra(O_SAU.CT_DenTabela & "/Exclui/Código: " & sCodigo)
					Call sLimpaEdicao()
					Call sMostraGrid()
				End If
				
			Case "CANCELA"
				Call sLimpaEdicao()
				
		End Select
		
L3: 
		' Both the normal end and the error path pass here, so the hourglass set by SALVA or
		' EXCLUI is always reset.
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
L4: 
		liRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume L3
	End Sub
	
	''' <summary>
	''' The record object of the table chosen in the header screen (O_SAU.CT_CodTabela); the three
	''' classes have the same members.
	''' </summary>
	Private Function fTabela() As Object
		Select Case O_SAU.CT_CodTabela
			Case "SAU_CAD_ATIV_ELEIT"
				Return oAtvDetEleit
			Case "SAU_CAD_ATIV_CIPA"
				Return oAtvDetCipa
			Case "SAU_CAD_ATIV_SIPAT"
				Return oAtvDetSIPAT
		End Select
		' Any other table code yields Nothing, which the toolbar handler treats as nothing to
		' edit.
		Return Nothing
	End Function
	
	''' <summary>
	''' Clears and locks the edit frame and puts the toolbar back to its no-selection state.
	''' </summary>
	Private Sub sLimpaEdicao()
		lfLoading = True
		sCodigo = ""
		txCodigo.Text = ""
		txDenom.Text = ""
		chkDesabilitada.Value = vbUnchecked
		lfLoading = False
		frEdicao.Visible = False
		frEdicao.Enabled = False
		' Back to mode 0 so a later SALVA without INCLUI or EDITA does nothing.
		lfModoEdicao = 0
		CRTBAR1.CR_SetBarra("1222200")
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		CR77LibView.CR_s76CenterForm(Me)
		Me.Icon = CR77LibView.FMDI.Icon
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("1222200")
		
		' Each of the three objects gets the session connection before sMostraGrid reads through
		' one of them.
		With oAtvDetEleit
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		With oAtvDetCipa
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		With oAtvDetSIPAT
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		Me.stBar.Panels.Item(1).Text = O_SAU.CT_DenTabela
		liOrdem = 0
        lsUsrPrivInd = O_SAU.O_Priv.CadCipas
		' Column 2 gets width 0 and is never filled, so the grid shows code, name and enabled
		' state.
		grCot.Cols = 4
		' Enough rows to fill the visible height; row 0 holds the headers.
		grCot.Rows = CInt(grCot.Height / 230)
		grCot.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
		grCot.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
		grCot.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
		grCot.FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
		grCot.ColWidth(0) = 2000
		grCot.ColWidth(1) = 8400
		grCot.ColWidth(2) = 0
		grCot.ColWidth(3) = 1000
		
		grCot.Row = 0
		grCot.Col = 0
		grCot.Text = "Código"
		grCot.Col = 1
		grCot.Text = "Denominação"
		grCot.Col = 3
		grCot.Text = "Habilitado"
		txCodigo.Width = 2000
		
		Select Case O_SAU.CT_CodTabela
			Case "SAU_CAD_ATIV_ELEIT"
				txCodigo.MaxLength = 5
				iTipoRelatorio = 1
            Case "SAU_CAD_ATIV_CIPA"
                txCodigo.MaxLength = 5
                iTipoRelatorio = 2
            Case "SAU_CAD_ATIV_SIPAT"
                txCodigo.MaxLength = 5
                iTipoRelatorio = 3
		End Select
		
		' The form is shown and painted before sMostraGrid runs the query.
		Me.Show()
		Me.Refresh()
		sMostraGrid()

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
	End Sub
	
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		' An active save button means edits are pending; answering Yes clicks save and cancels the
		' close, while No lets the form close and drops the edits.
		If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.CRTBGravaDados) Then
			If CR77Lib.oErr.CR_Msg(1, CRErro80.TIPO_ERRO.CR_TE_SP_QUESTION, "Aviso") = vbYes Then
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBGravaDados)
				Cancel = True
			End If
		End If
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub grCot_Click() Handles grCot.Click
		
		With grCot
			' Column 0 of the clicked row holds the code; the blank filler rows under the data
			' give an empty text here.
			.Col = 0
			
			If Trim(.Text) = "" Then
				' A click on a blank row clears any open edit through the cancel button.
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBCancelaDados)
				Exit Sub
			End If
			
			sCodigo = .Text
			txCodigo.Text = sCodigo
			CRTBAR1.CR_SetBarra("2112100")
			
			' Extending the selection to the last column highlights the whole row.
			.ColSel = .Cols - 1
		End With
	End Sub
	
	Private Sub grCot_DblClick() Handles grCot.DblClick
        On Error Resume Next
		' Errors are ignored here; the edit privilege is checked before the toolbar's edit, which
		' checks it again.
		If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.CRAltera, 0) Then Exit Sub
		With grCot
			.Col = 0
			
			If Trim(.Text) = "" Then
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBCancelaDados)
				Exit Sub
			End If
			sCodigo = grCot.Text
			txCodigo.Text = sCodigo
			CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBAlteraDados)
		End With
	End Sub
	
	Private Sub sMostraGrid()
        On Error GoTo L4
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		With grCot
			' Dropping to one row discards the old data, then the grid grows back to fill its
			' height.
			.Rows = 1
			.Rows = CInt(.Height / 235)
		End With
		
		Dim liCont As Short
		
		Select Case O_SAU.CT_CodTabela
			Case "SAU_CAD_ATIV_ELEIT"
				With oAtvDetEleit
					.CodEmpresa = CR77Lib.P_EmpExMed
					' TotalSet True makes MontaSet open every activity of the company, read one by
					' one through LeProximo.
					.TotalSet = True
					.MontaSet()
					' This early exit skips L3, so it resets the pointer itself; the grid is left
					' with only blank rows.
					If oAtvDetEleit.Retorno <> 0 Then
						Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
						Exit Sub
					End If
				End With
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBDesfazDados, CRToolBar80.crEnumTBBotaoStatus.CRTBBotaoNormal)
				liCont = 1
				With oAtvDetEleit
					' Rows are filled from 1 until Retorno turns nonzero; with 10 rows, filling
					' row 9 makes liCont 10, above 9, so Rows grows to 11.
					Do While .Retorno = 0
						grCot.Row = liCont
						grCot.Col = 0
						grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
						grCot.Text = .CodAtividade
						grCot.Col = 1
						grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
						grCot.Text = .NomeAtividade
						grCot.Col = 3
						grCot.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
						' Habilitado 0 shows "Sim", matching the unchecked "Desabilitada" box in
						' EDITA.
						If .Habilitado = 0 Then
							grCot.Text = "Sim"
						Else 
							grCot.Text = "Não"
						End If
						
						liCont = liCont + 1
						If liCont > grCot.Rows - 1 Then
							grCot.Rows = liCont + 1
						End If
						.LeProximo()
					Loop 
				End With
            ' Same steps as the branch above, on the CIPA table; a change to one branch needs the
            ' same change in all three.
            Case "SAU_CAD_ATIV_CIPA"
                With oAtvDetCipa
                    .CodEmpresa = CR77Lib.P_EmpExMed
                    .TotalSet = True
                    .MontaSet()
                    If oAtvDetCipa.Retorno <> 0 Then
                        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                        Exit Sub
                    End If
                End With
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBDesfazDados, CRToolBar80.crEnumTBBotaoStatus.CRTBBotaoNormal)
                liCont = 1
                With oAtvDetCipa
                    Do While .Retorno = 0
                        grCot.Row = liCont
                        grCot.Col = 0
                        grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                        grCot.Text = .CodAtividade
                        grCot.Col = 1
                        grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                        grCot.Text = .NomeAtividade
                        grCot.Col = 3
                        grCot.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                        If .Habilitado = 0 Then
                            grCot.Text = "Sim"
                        Else
                            grCot.Text = "Não"
                        End If

                        liCont = liCont + 1
                        If liCont > grCot.Rows - 1 Then
                            grCot.Rows = liCont + 1
                        End If
                        .LeProximo()
                    Loop
                End With
            ' Same steps again for the SIPAT table.
            Case "SAU_CAD_ATIV_SIPAT"
				With oAtvDetSIPAT
					.CodEmpresa = CR77Lib.P_EmpExMed
					.TotalSet = True
					.MontaSet()
					If oAtvDetSIPAT.Retorno <> 0 Then
						Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
						Exit Sub
					End If
				End With
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBDesfazDados, CRToolBar80.crEnumTBBotaoStatus.CRTBBotaoNormal)
				liCont = 1
				With oAtvDetSIPAT
					Do While .Retorno = 0
						grCot.Row = liCont
						grCot.Col = 0
						grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
						grCot.Text = .CodAtividade
						grCot.Col = 1
						grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
						grCot.Text = .NomeAtividade
						grCot.Col = 3
						grCot.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
						If .Habilitado = 0 Then
							grCot.Text = "Sim"
						Else 
							grCot.Text = "Não"
						End If
						
						liCont = liCont + 1
						If liCont > grCot.Rows - 1 Then
							grCot.Rows = liCont + 1
						End If
						.LeProximo()
					Loop 
				End With
		End Select
		
L3: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

L4: 
        Dim liRet As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
		Resume L3
	End Sub
	
	Private Sub txDenom_Change() Handles txDenom.Change
		' Typing in the name flags unsaved edits exactly as chkDesabilitada_Click does.
		If lfLoading Then Exit Sub
		
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBGravaDados, CRToolBar80.crEnumTBBotaoStatus.CRTBBotaoNormal)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBCancelaDados, CRToolBar80.crEnumTBBotaoStatus.CRTBBotaoNormal)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBDesfazDados, CRToolBar80.crEnumTBBotaoStatus.CRTBBotaoAlerta)
	End Sub
	
	Private Sub txEmail_Change()
		If lfLoading Then Exit Sub
		
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBGravaDados, CRToolBar80.crEnumTBBotaoStatus.CRTBBotaoNormal)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBCancelaDados, CRToolBar80.crEnumTBBotaoStatus.CRTBBotaoNormal)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBDesfazDados, CRToolBar80.crEnumTBBotaoStatus.CRTBBotaoAlerta)
	End Sub
End Class
