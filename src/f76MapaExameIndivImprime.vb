' Prints the individual medical-exam map report, filtered by company, registration grouping and
' one of four scopes picked with the optOpc option buttons. cbTpPess_Click derives sCodAgrupMatr
' from the chosen person type, and both the registration lookups and the report filter use it. The
' cmdPLst buttons open the shared pick list PL1, and PL1_Change writes the choices back into the
' text boxes and into iNroPrm and lCodPessoa. The toolbar's print key runs sImprime, which
' validates the inputs, builds a selection formula and runs Report1, which Form_Load must already
' have set up.
Partial Friend Class f76MapaExameIndivImprime
    Inherits VBLibrary.VB6Form

    Dim lsUsrPrivInd As String = ""

    ''' <summary>
    ''' Filled from Retorno1 of the structure pick list (index 2). sImprime passes it to
    ''' CR_f76LotacaoNroPosicoes to learn how many leading characters of the lotação code to match.
    ''' It stays 0 until that pick is made.
    ''' </summary>
    Dim iNroPrm As Short
    ''' <summary>
    ''' Empty when the person-type text has no "-", and the report filter then leaves out the
    ''' grouping clause.
    ''' </summary>
    Dim sCodAgrupMatr As String = ""
    ''' <summary>
    ''' Person code resolved from the typed or picked registration. A negative value from
    ''' CR_fGetMatrOuPessoa means no match. Only option 3 uses it in the report filter.
    ''' </summary>
    Dim lCodPessoa As Int32

    ''' <summary>
    ''' Form_Load assigns a fresh instance and sets its preview title. sImprime logs it on, sets its
    ''' formulas and runs it.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_003, optOpc_001, optOpc_000})
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_004, cmdPLst_002, cmdPLst_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Takes the code in front of the first "-" of the person type. For "12-ABC", InStr gives 3 and
    ''' Left(…, 2) gives "12". That code and sCodAgrupMatr are then passed to CR_fGetAgrupMatricula.
    ''' </summary>
    Private Sub cbTpPess_Click() Handles cbTpPess.Click

        Dim sLeft As Short
        Dim sCampo As String = ""
        On Error GoTo TrataErro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        sLeft = InStr(cbTpPess.Text, "-")
        If sLeft > 0 Then
            sCampo = Microsoft.VisualBasic.Left(cbTpPess.Text, sLeft - 1)
            sLeft = CR77Lib.oFAD.CR_fGetAgrupMatricula(sCampo, sCodAgrupMatr)
        Else
            sCodAgrupMatr = ""
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        ' The handler reuses sLeft for the return value and must reset the hourglass itself,
        ' because the normal path's reset is skipped.
        sLeft = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Configures the single pick list PL1 for the button's index and opens it. Indice is echoed
    ''' back to PL1_Change so it knows which fields to fill. For lglDB lists, Campo1/Campo2 are the
    ''' code and description columns, and Sql is the table plus WHERE clause with no SELECT.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim sSql As String = ""
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Indice = Index
        Select Case Index

            Case 0 'lotação
                PL1.Tipo = CRPLst80.crEnumTipoPickList.lglDB
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                sSql = "LOTACAO WHERE lotCodEmpresa='" & CR77Lib.P_EmpLotac & "' AND lotHabilitado=0"
                PL1.Sql = sSql
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
            Case 1 'Exames Médicos
                PL1.Tipo = CRPLst80.crEnumTipoPickList.lglDB
                PL1.Titulo = "Exames Médicos"
                PL1.Campo1 = "exmCodExameMedico"
                PL1.Campo2 = "exmDenominacao"
                ' From pack 24 on, the enabled flag is also checked, and a null flag counts as
                ' enabled.
                If CR77Lib.oModObj.fGetNroPackAtual >= 24 Then
                    PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & CR77Lib.P_EmpExMed & "' AND " & _
                          "(exmHabilitado = 0 OR exmHabilitado Is Null) AND exmTipoExame = 1"
                Else
                    PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & CR77Lib.P_EmpExMed & "' AND exmTipoExame = 1"
                End If
                ' No alphabetical ordering is set for this list.
                PL1.SqlOrdCod = "ORDER BY exmCodExameMedico ASC"

            Case 2 'Estrutura de Lotação
                PL1.Tipo = CRPLst80.crEnumTipoPickList.lglDB
                PL1.Titulo = "Estrutura Lotação"
                PL1.Campo1 = "eslLotacaoNroSeql"
                PL1.Campo2 = "eslLotacaoDenominacao"

                ' No WHERE clause, so every structure row is listed.
                PL1.Sql = "ESTRUTURA_LOTACAO"
                PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
                PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"

            Case 3 'Cargos
                PL1.Tipo = CRPLst80.crEnumTipoPickList.lglDB
                PL1.Titulo = "Cargos"
                PL1.Campo1 = "CodCargo"
                PL1.Campo2 = "Denominacao"
                PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & CR77Lib.P_EmpCargo & "' AND Habilitado=0"

                ' Numeric cargo codes are ordered by value, so "10" sorts after "9". The
                ' conversion syntax follows BDClasse: 0 uses Val, 2–4 use Cast, and 1 or any other
                ' value uses TO_NUMBER.
                If CR77Lib.oModObj.CR_f76CodCargoNumerico Then
                    If CR77LibLogin.HSIS.BDClasse = 0 Then
                        PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
                    ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then
                        PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    ElseIf CR77LibLogin.HSIS.BDClasse = 2 Or CR77LibLogin.HSIS.BDClasse = 3 Or CR77LibLogin.HSIS.BDClasse = 4 Then
                        PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
                    Else
                        PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    End If
                Else
                    PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
                End If
                PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"

            Case 4 'Pessoa Física
                If (CR77Lib.P_InsNumMatr <> 1) And (cbFilial.Text = "TODAS") Then
                    CR77Lib.oErr.CR_Msg(134, 64, "Crítica")
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    cbFilial.SetFocus()
                    Exit Sub
                End If

                If cbTpPess.Text = "TODOS" Then
                    CR77Lib.oErr.CR_Msg(264, 64, "Crítica")
                    ' 264 - Tipo Matrícula nao pode ser 'TODOS'
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    cbTpPess.SetFocus()
                    Exit Sub
                End If

                ' A user-type list, so Campo1/Campo2 are not set here.
                PL1.Tipo = CRPLst80.crEnumTipoPickList.lglUser
                PL1.Titulo = "Matrículas"
                sSql = "MATRICULA_EXTERNA WHERE mteCodEmpresa = '" & CR77LibLogin.HSIS.CodEmpresa & "' and " & _
                       "mteCodAgrupMatr = '" & sCodAgrupMatr & "' and mteCandidato =0"
                If cbFilial.Text <> "TODAS" Then
                    ' The filial text is appended unquoted, as a numeric comparison.
                    sSql = sSql & " and mteNroFilial = " & cbFilial.Text
                End If
                PL1.Sql = sSql
                PL1.SqlOrdCod = "ORDER BY mteNroMatrExterno ASC"
                PL1.SqlOrdAlfa = "ORDER BY mteNomeExtenso ASC"

            Case 5 'Médicos
                PL1.Tipo = CRPLst80.crEnumTipoPickList.lglDB
                PL1.Titulo = "Médicos"
                PL1.Campo1 = "smdCodMedico"
                PL1.Campo2 = "smdNomeMedico"
                sSql = "SAU_MEDICO WHERE smdCodEmpresa='" & CR77Lib.P_EmpExMed & "'"
                PL1.Sql = sSql
                PL1.SqlOrdCod = "ORDER BY smdCodMedico ASC"
                PL1.SqlOrdAlfa = "ORDER BY smdNomeMedico ASC"

        End Select
        ' The result comes back through PL1_Change, or through PL1_TrapError on failure. Either
        ' one resets the hourglass left on here.
        PL1.Ativa()

    End Sub

    ''' <summary>
    ''' Validates the registration and lotação inputs, returning early with a message on the first
    ''' failure. It then logs the report on, builds the selection formula for the chosen option and
    ''' runs the report.
    ''' </summary>
    Private Sub sImprime()

        Dim iPos As Short = 0
        Dim sSql As String = ""
        On Error GoTo Erro_criSelectReport

        ' Option 3 filters by one person, so it needs a registration to be typed.
        If optOpc(3).Value And Trim(txNroMatric.Text) = "" Then
            CR77Lib.oErr.CR_Msg(128, 16, "Matrícula")
            lblExibeNome.Caption = ""
            txNroMatric.SetFocus()
            Exit Sub
        End If

        ' A typed registration is validated even when option 3 is not selected, and every failure
        ' clears the displayed name.
        If Trim(txNroMatric.Text) <> "" Then

            If ((CR77Lib.P_InsNumMatr <> 1) And (cbFilial.Text = "TODAS")) Then
                CR77Lib.oErr.CR_Msg(134, 64, "Crítica")
                lblExibeNome.Caption = ""
                cbFilial.SetFocus()
                Exit Sub
            End If

            If cbTpPess.Text = "TODOS" Then
                CR77Lib.oErr.CR_Msg(264, 64, "Crítica")
                lblExibeNome.Caption = ""
                cbTpPess.SetFocus()
                Exit Sub
            End If

            If Not VBLibrary.VB6Methods.IsNumeric6(Trim(txNroMatric.Text)) Then
                CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                lblExibeNome.Caption = ""
                txNroMatric.SetFocus()
                Exit Sub
            End If

            ' Passes filial 0 when P_InsNumMatr is 1, otherwise the numeric filial. CLng is only
            ' reached after the IsNumeric6 check.
            lCodPessoa = CR77Lib.oModObj.CR_fGetMatrOuPessoa(CR77LibLogin.HSIS.CodEmpresa, _
                                                             (If(CR77Lib.P_InsNumMatr = 1, 0, Val(cbFilial.Text)) _
                                                             ), _
                                                             sCodAgrupMatr, _
                                                             0, _
                                                             CLng(txNroMatric.Text), _
                                                             3, 2)

            If lCodPessoa < 0 Then
                CR77Lib.oErr.CR_Msg(128, 16, "Matrícula")
                lblExibeNome.Caption = ""
                txNroMatric.SetFocus()
                Exit Sub
            End If
            lblExibeNome.Caption = CR77Lib.oModObj.CR_fGetNomePessoa(lCodPessoa)
        End If

        ' A lotação needs a structure choice, since iNroPrm only comes from that pick.
        If Trim(txCodLotacao.Text) <> "" Then

            If Trim(txSubDvLot.Text) = "" Then
                CR77Lib.oErr.CR_Msg(449, 64, "Crítica")
                cmdPLst(2).SetFocus()
                Exit Sub
            End If

            ' iPos becomes the prefix length used in the option 2 filter. Later it only holds
            ' error-display results.
            iPos = CR77Lib.oModObj.CR_f76LotacaoNroPosicoes(iNroPrm)
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, _
                            CR77Lib.CR_oRegConexao.UserID, _
                            CR77Lib.CR_oRegConexao.UserPWD)

        ' With company "01" and an empty grouping, this yields "{MATRICULA_EXTERNA.mteCodEmpresa}
        ' = '01' and {MATRICULA_EXTERNA.mteCandidato} = 0".
        sSql = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "' and " & _
               If(sCodAgrupMatr = "", "", "{MATRICULA_EXTERNA.mteCodAgrupMatr} = '" & sCodAgrupMatr & "' and ") & _
               "{MATRICULA_EXTERNA.mteCandidato} = 0"

        ' Option 0 adds nothing to the base filter. Option 1 adds the filial, option 2 adds the
        ' filial and a lotação prefix, and option 3 adds the single person.
        If optOpc(1).Value Then
            sSql = sSql & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & Val(cbFilial.Text)
        ElseIf optOpc(2).Value Then
            sSql = sSql & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & Val(cbFilial.Text)
            ' For lotação "010203" with iPos 4, this matches codes starting with "0102".
            sSql = sSql & " AND {PESSOA_FUNC.pfuCodLotacao} startswith '" & Microsoft.VisualBasic.Left(txCodLotacao.Text, iPos) & "'"
        ElseIf optOpc(3).Value Then
            sSql = sSql & " AND {MATRICULA_EXTERNA.mteCodPessoa} = " & lCodPessoa
        End If
        Report1.SelectionFormula = sSql
        ' Quotes in the company name are doubled so they cannot end the formula's string literal.
        Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rompin", False, 0)
        ' A false result shows the report manager's own error code and message.
        If Not Report1.Action(1) Then
            iPos = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If
' Both the success and error paths end here so the pointer is always restored.
Saida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Erro_criSelectReport:
        iPos = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume Saida

    End Sub

    Private Sub cmdTelaOK_Click()
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

    ''' <summary>
    ''' Dispatches toolbar keys. Errors escaping sImprime's own handler are shown under "Operação".
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro1

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select

        Exit Sub

TrataErro1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Loads the filial and person-type combos and selects the first type. It then centres the form
    ''' and prepares the report manager's preview title.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call CR77Lib.setaHelpContextID(Me)

        lblExibeNome.Caption = ""
        lblNomeLotacao.Caption = ""

        CRTBAR1.CR_MostraTitulo((CR77LibLogin.HSIS.MostraTituloTBar))
        CRTBAR1.CR_SetBarra("0000001")

        CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 0)
        CR77Lib.oModObj.CR_sCarregaTpPess(cbTpPess, 4)
        cbTpPess.ListIndex = 0

        CR77LibView.CR_s76CenterForm(Me)
        'Criação do Objeto para recebimento do relatório (Controles de Mensagens e Impressões).
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Mapa Individual de Exames")
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' A false Status means the pick was dropped: lotação and registration fields are cleared, and
    ''' structure fields are left as they are. A true Status copies the returned code and
    ''' description into the fields for that index.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Not Status Then
            Select Case Indice
                Case 0 'Lotação
                    txCodLotacao.Text = ""
                    lblNomeLotacao.Caption = ""
                    txSubDvLot.Text = ""
                Case 4
                    txNroMatric.Text = ""
                    lblExibeNome.Caption = ""
            End Select
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        Else

            Select Case Indice
                Case 0 'Lotação
                    txCodLotacao.Text = PL1.Retorno1
                    lblNomeLotacao.Caption = PL1.Retorno2
                Case 2 'Estrutura Lotação
                    ' The structure's sequence number is kept for the prefix-length lookup in
                    ' sImprime.
                    iNroPrm = PL1.Retorno1
                    txSubDvLot.Text = PL1.Retorno2
                Case 4
                    ' The picked registration is resolved to lCodPessoa with the same arguments as
                    ' a typed one. No negative check is made here.
                    txNroMatric.Text = PL1.Retorno1
                    lblExibeNome.Caption = PL1.Retorno2

                    'FAD14
                    lCodPessoa = CR77Lib.oModObj.CR_fGetMatrOuPessoa(CR77LibLogin.HSIS.CodEmpresa, _
                                                                  (If(CR77Lib.P_InsNumMatr = 1, 0, Val(cbFilial.Text)) _
                                                                  ), _
                                                                  sCodAgrupMatr, _
                                                                  0, _
                                                                  CLng(txNroMatric.Text), _
                                                                  3, 2)
            End Select


        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Shows pick-list errors and clears the hourglass left on by cmdPLst_Click.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Enter (13) runs the same filial, type and numeric checks as sImprime, then shows the
    ''' person's name. Any other key is left untouched.
    ''' </summary>
    Private Sub txNroMatric_KeyPress(ByRef KeyAscii As Short) Handles txNroMatric.KeyPress

        If KeyAscii = 13 Then

            If ((CR77Lib.P_InsNumMatr <> 1) And (cbFilial.Text = "TODAS")) Then
                CR77Lib.oErr.CR_Msg(134, 64, "Crítica")
                lblExibeNome.Caption = ""
                cbFilial.SetFocus()
                Exit Sub
            End If

            If cbTpPess.Text = "TODOS" Then
                CR77Lib.oErr.CR_Msg(264, 64, "Crítica")
                lblExibeNome.Caption = ""
                cbTpPess.SetFocus()
                Exit Sub
            End If

            If Not VBLibrary.VB6Methods.IsNumeric6(Trim(txNroMatric.Text)) Then
                CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                lblExibeNome.Caption = ""
                txNroMatric.SetFocus()
                Exit Sub
            End If

            lCodPessoa = CR77Lib.oModObj.CR_fGetMatrOuPessoa(CR77LibLogin.HSIS.CodEmpresa, _
                                                           (If(CR77Lib.P_InsNumMatr = 1, 0, Val(cbFilial.Text)) _
                                                           ), _
                                                           sCodAgrupMatr, _
                                                           0, _
                                                           CLng(txNroMatric.Text), _
                                                           3, 2)

            If lCodPessoa < 0 Then
                CR77Lib.oErr.CR_Msg(128, 16, "Matrícula")
                lblExibeNome.Caption = ""
                txNroMatric.SetFocus()
                Exit Sub
            End If
            lblExibeNome.Caption = CR77Lib.oModObj.CR_fGetNomePessoa(lCodPessoa)
        End If

    End Sub
End Class
