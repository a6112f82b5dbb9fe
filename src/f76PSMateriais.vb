' Lists the company's material records in the grid and drives their add, edit, delete, print and
' exit actions from the toolbar. sMostraGrid rebuilds the grid from oSauMdcm, which Form_Load
' first points at the session database. Adding and editing pass their mode and the selected code
' to f76PSMateriaisEdita through P_mdcModoAbre and P_mdcCodMedicamento, then show it modally. The
' grid is reloaded only after that form closes or a delete succeeds. Clicking a row enables or
' disables toolbar buttons, and the edit paths change them again.
Imports VBLibrary
Imports VBLibrary.VB6
Imports VBLibrary.ControlExtender
Imports CRToolBar80
Imports VB = Microsoft.VisualBasic

Friend Class f76PSMateriais
    Inherits VB6Form

    ' Names this screen uses unqualified: privileges (the toolbar buttons are qualified with crEnumTBBotoes).
    Private Const crAltera As Integer = CRSegMgr80.crEnumPrivilegios.Alterar
    Private Const crExclui As Integer = CRSegMgr80.crEnumPrivilegios.Excluir
    Private Const crImprime As Integer = CRSegMgr80.crEnumPrivilegios.Imprimir

    Private lfLoading As Short
    ''' <summary>
    ''' Record cursor shared by listing and deleting: MontaSet opens the set for CodEmpresa,
    ''' LeProximo advances, and Retorno = 0 means the call succeeded and a current row exists.
    ''' </summary>
    Private oSauMdcm As New oSauMedicam
    ''' <summary>
    ''' Replaced by a fresh instance in Form_Load before its preview size is set, so printing always
    ''' uses that second object.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' Writes the titles into fixed row 0; sMostraGrid calls it again after Clear, which also wipes
    ''' the fixed cells. Columns 2 and 4 both read "Tipo" and hold the codes beside the names in
    ''' columns 3 and 5.
    ''' </summary>
    Private Sub sMontaCabec()

        grMedicam.Row = 0
        grMedicam.Col = 0 : grMedicam.Text = "Código"
        grMedicam.Col = 1 : grMedicam.Text = "Denominação"
        grMedicam.Col = 2 : grMedicam.Text = "Tipo"
        grMedicam.Col = 3 : grMedicam.Text = "Medicamento"
        grMedicam.Col = 4 : grMedicam.Text = "Tipo"
        grMedicam.Col = 5 : grMedicam.Text = "Quantidade"

    End Sub

    ''' <summary>
    ''' Dispatches on the button key. A runtime error jumps to TrataErro, which shows it and resumes
    ''' at Sair so the pointer is always reset; cases that leave through Exit Sub skip Sair.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro

        Dim sSql As String = ""

        Select Case Button.Key

            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                'VERIFICA PRIVILEGIO DE USUARIO
                If CR_f76ChecaUsrPriv(O_Priv.PrimSocor, crAltera, 0) = False Then Exit Sub

                ' Mode 0 tells the edit form to create a record; Show(1) is modal, so sMostraGrid
                ' runs only after that form is closed.
                P_mdcModoAbre = 0
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                f76PSMateriaisEdita.Show(1)
                VB6Methods.DoEvents6()
                Refresh()
                sMostraGrid()

            Case "EDITA"
                ' Column 0 of the current row holds the code; a blank cell means an empty row
                ' below the data, so nothing is opened.
                grMedicam.Col = 0
                If Trim(grMedicam.Text) = "" Then Exit Sub

                'VERIFICA PRIVILEGIO DE USUARIO
                If CR_f76ChecaUsrPriv(O_Priv.PrimSocor, crAltera, 0) = False Then Exit Sub

                ' While a record is being edited only Cancela stays enabled; a later row click
                ' restores the others.
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crExclui, crEnumTBBotaoStatus.crDesabilita)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crImprime, crEnumTBBotaoStatus.crDesabilita)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crAltera, crEnumTBBotaoStatus.crDesabilita)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crCancela, crEnumTBBotaoStatus.crHabilita)

                P_mdcCodMedicamento = grMedicam.Text
                ' Mode 1 makes the edit form load the record whose code was just stored in
                ' P_mdcCodMedicamento.
                P_mdcModoAbre = 1

                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                f76PSMateriaisEdita.Show(1)
                VB6Methods.DoEvents6()
                Refresh()
                sMostraGrid()


            Case "EXCLUI"
                'VERIFICA PRIVILEGIO DE USUARIO
                If CR_f76ChecaUsrPriv(O_Priv.PrimSocor, crExclui, 0) = False Then Exit Sub

                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crExclui, crEnumTBBotaoStatus.crDesabilita)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crAltera, crEnumTBBotaoStatus.crDesabilita)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crImprime, crEnumTBBotaoStatus.crDesabilita)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crCancela, crEnumTBBotaoStatus.crHabilita)

                grMedicam.Col = 0
                P_mdcCodMedicamento = grMedicam.Text

                'VERIFICA SE EXISTE FARMACIA
                sSql = "SELECT smfCodMedicamento FROM SAU_MEDICAM_FARMACIA WHERE"
                ' The delete is abandoned if CR_fNaoPodeExcluir returns non-zero for either query,
                ' here for rows in SAU_MEDICAM_FARMACIA and next for rows in
                ' SAU_MEDICAMENTO_MOVIM, so a referenced material is kept.
                sSql = sSql & " smfCodMedicamento=" & CStr(P_mdcCodMedicamento)
                If CR77Lib.oModObj.CR_fNaoPodeExcluir(sSql, "Material(Primeiros Socorros)") <> 0 Then Exit Sub

                'VERIFICA SE EXISTE MOVIMENTO
                sSql = "SELECT mmvCodMedicamento FROM SAU_MEDICAMENTO_MOVIM WHERE"
                sSql = sSql & " mmvCodMedicamento=" & CStr(P_mdcCodMedicamento)
                If CR77Lib.oModObj.CR_fNaoPodeExcluir(sSql, "Material(Primeiros Socorros)") <> 0 Then Exit Sub

                'CONFIMACAO DE EXCLUSAO
                If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = VB6DialogResults.Yes Then

                    MousePointer = VBRUN.MousePointerConstants.vbHourglass
                    With oSauMdcm
                        .CodEmpresa = CR77Lib.P_EmpExMed
                        .CodMedicamento = P_mdcCodMedicamento
                        .Exclui()
                        ' Only a zero Retorno from Exclui writes the audit entry and reloads the
                        ' grid; on failure the grid keeps showing the row.
                        If .Retorno = 0 Then
                            CR77Lib.oAudit.CR_Registra("Medicamentos/Exclui/Cód.: " & P_mdcCodMedicamento)
                            sMostraGrid()
                        End If
                    End With

                    MousePointer = VBRUN.MousePointerConstants.vbDefault
                End If

            Case "CANCELA"

                ' Puts the toolbar back to the no-selection state; Excluir, Imprimir and Alterar
                ' return only when a row is clicked.
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crExclui, crEnumTBBotaoStatus.crDesabilita)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crImprime, crEnumTBBotaoStatus.crDesabilita)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crAltera, crEnumTBBotaoStatus.crDesabilita)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crCancela, crEnumTBBotaoStatus.crHabilita)

            Case "IMPRIME"
                'VERIFICA PRIVILEGIO DE USUARIO
                If CR_f76ChecaUsrPriv(O_Priv.PrimSocor, crImprime, 0) = False Then Exit Sub
                MousePointer = VBRUN.MousePointerConstants.vbHourglass

                Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                ' The report is restricted to the current company; apostrophes in the company name
                ' are doubled so the quoted formula string stays valid.
                Report1.SelectionFormula = "{SAU_MEDICAMENTO.mdcCodEmpresa} = '" & CR77Lib.P_EmpExMed & "'"
                Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 1)
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("romtfa", False, 0)
                ' Sends the report straight to the printer; a False result shows the report
                ' manager's own error code and message.
                If Report1.Action(CRRelMgr80.RptDestinoTipo.rptImpressora) = False Then
                    CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, _
                                   Report1.MsgErro, _
                                   CR_ERRO_CODIGO.crErr_DEBUG, _
                                   "Impressão", _
                                   CR_ERRO_TIPO.crTraduzErro)
                End If

        End Select

Sair:

        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

TrataErro:

        CR77Lib.oErr.CR_ExibeErros(Err.Number, _
                                       Err.Description, _
                                       CR_ERRO_CODIGO.crErr_DEBUG, _
                                       "Operação", _
                                       CR_ERRO_TIPO.crTraduzErro)
        Resume Sair

    End Sub

    ''' <summary>
    ''' The database settings are set on oSauMdcm before sMostraGrid, since MontaSet reads from that
    ''' connection. From On Error Resume Next onward any failing step is skipped and loading
    ''' continues.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Icon = CR77LibView.FMDI.Icon
        On Error Resume Next
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")
        With oSauMdcm
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        Left = 700.0# : Top = 45.0#

        grMedicam.Cols = 6
        ' Sizes the row count to the grid height so blank rows fill the visible area; for example,
        ' a height of 4600 gives 4600 / 230 = 20 rows, a header plus 19 data rows.
        grMedicam.Rows = grMedicam.Height / 230
        grMedicam.set_FixedAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grMedicam.set_FixedAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grMedicam.set_FixedAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grMedicam.set_FixedAlignment(3, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grMedicam.set_FixedAlignment(4, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grMedicam.set_FixedAlignment(5, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)

        ' Widths total 750 + 3750 + 500 + 2100 + 500 + 1700 = 9300, with the name column the
        ' widest.
        grMedicam.set_ColWidth(0, 750)
        grMedicam.set_ColWidth(1, 3750)
        grMedicam.set_ColWidth(2, 500)
        grMedicam.set_ColWidth(3, 2100)
        grMedicam.set_ColWidth(4, 500)
        grMedicam.set_ColWidth(5, 1700)

        sMontaCabec()

        ' Holds -1 while the first load runs and goes back to False once the report object is
        ' ready.
        lfLoading = -1
        sMostraGrid()

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
        lfLoading = False

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' A click on a blank row passes crImprime to CR_ClicaBotao and stops; a row with a code
    ''' enables Excluir, Imprimir and Alterar, disables Cancela, and stores the code for the toolbar
    ''' actions.
    ''' </summary>
    Private Sub grMedicam_Click() Handles grMedicam.Click

        grMedicam.Col = 0
        If Trim(grMedicam.Text) = "" Then
            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crImprime)
            Exit Sub
        End If

        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crExclui, crEnumTBBotaoStatus.crHabilita)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crImprime, crEnumTBBotaoStatus.crHabilita)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crAltera, crEnumTBBotaoStatus.crHabilita)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crCancela, crEnumTBBotaoStatus.crDesabilita)

        P_mdcCodMedicamento = grMedicam.Text

    End Sub

    ''' <summary>
    ''' Takes the same path as the EDITA button, but errors here go to CR_TrataErros under
    ''' "Atualização".
    ''' </summary>
    Private Sub grMedicam_DblClick() Handles grMedicam.DblClick

        On Error GoTo TrataErro

        grMedicam.Col = 0
        If Trim(grMedicam.Text) = "" Then Exit Sub

        'VERIFICA PRIVILEGIO DE USUARIO
        If CR_f76ChecaUsrPriv(O_Priv.PrimSocor, crAltera, 0) = False Then Exit Sub

        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crExclui, crEnumTBBotaoStatus.crDesabilita)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crImprime, crEnumTBBotaoStatus.crDesabilita)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crAltera, crEnumTBBotaoStatus.crDesabilita)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crCancela, crEnumTBBotaoStatus.crHabilita)

        P_mdcCodMedicamento = grMedicam.Text
        P_mdcModoAbre = 1

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        f76PSMateriaisEdita.Show(1)
        VB6Methods.DoEvents6()
        Refresh()
        sMostraGrid()

        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Clear empties cells but does not shrink Rows, so the grid keeps the largest row count it has
    ''' reached. If MontaSet returns non-zero, the grid shows only the header.
    ''' </summary>
    Private Sub sMostraGrid()
        On Error GoTo TrataErro

        Dim lResult As Short
        Dim iRow As Short

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        grMedicam.Clear()
        sMontaCabec()

        With oSauMdcm

            .CodEmpresa = CR77Lib.P_EmpExMed
            .MontaSet()
            If .Retorno <> 0 Then
                MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If

            iRow = 1

            Do While .Retorno = 0

                grMedicam.Row = iRow
                grMedicam.Col = 0 : grMedicam.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom : grMedicam.Text = .CodMedicamento
                grMedicam.Col = 1 : grMedicam.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom : grMedicam.Text = .DenomMedicamento
                grMedicam.Col = 2 : grMedicam.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom : grMedicam.Text = .TipoMedicamento
                grMedicam.Col = 3 : grMedicam.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom : grMedicam.Text = .NomeTipoMedicamento
                grMedicam.Col = 4 : grMedicam.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom : grMedicam.Text = .TipoQuantidade
                grMedicam.Col = 5 : grMedicam.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom : grMedicam.Text = .NomeQtdeMedicamento

                iRow = iRow + 1
                ' Adds a row once the next index passes the last one: with 20 rows (0 to 19),
                ' filling row 19 makes iRow 20, so Rows becomes 21 before the next record is
                ' written.
                If iRow > grMedicam.Rows - 1 Then grMedicam.Rows = iRow + 1
                .LeProximo()
            Loop

        End With

        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        lResult = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        ' Choosing Ignore resumes at the statement after the failing one, so the rest of the loop
        ' can still fill the grid; any other answer stops the load.
        If lResult = VB6DialogResults.Ignore Then
            Resume Next
        Else
            MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

    End Sub

End Class
