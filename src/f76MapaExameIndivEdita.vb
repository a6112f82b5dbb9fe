' Edits one person's individual medical-exam mapping. Form_Load binds the database to four data
' objects and starts the person selector. Depending on S_seiModoAbre, it clears the form for
' inclusion or loads the existing record through sMostraTela. The record comes from oSauMpExInd,
' and when the exam type is 1 its periodic intervals come from oSauMpExPInd. During inclusion,
' picking an exam in PL1 prefills company defaults from oExmMedPC or oSauExOcp. Edit handlers call
' sSetEdicao, whose active Save button acts as the dirty flag read by sSalva and Form_QueryUnload.
' sSalva writes both records in one transaction, driven by the shared S_seiCodPessoa,
' S_seiCodExame and S_seiModoAbre values.
Imports VBLibrary
Imports CRToolBar80
Imports CRPLst80

Partial Friend Class f76MapaExameIndivEdita

    ''' <summary>
    ''' The person's exam record with the complementary-exam fields; the same instance is read in
    ''' sMostraTela and written in sSalva.
    ''' </summary>
    Private oSauMpExInd As New oSauExmIndiv
    ''' <summary>
    ''' The person's periodic intervals, read and saved only when the exam type is 1 (tab 1
    ''' enabled).
    ''' </summary>
    Private oSauMpExPInd As New oSauExmPerIndiv
    ''' <summary>
    ''' Company-level definition used by PL1_Change to prefill complementary defaults for exam types
    ''' other than 1.
    ''' </summary>
    Private oExmMedPC As New oExmMedicoPC
    ''' <summary>
    ''' Company-level definition used by PL1_Change to prefill the periodic intervals for exam type
    ''' 1.
    ''' </summary>
    Private oSauExOcp As New oSauExmOcup

    Private lfTbVz As Short
    ''' <summary>
    ''' While True, sSetEdicao ignores the Change/Click events raised by programmatic fills, so
    ''' loading data does not enable Save or lock the person selector.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Exam type of the last picklist choice, taken from its third column (exmTipoExame).
    ''' </summary>
    Private iTipoExame As Short


    ''' <summary>
    ''' pOper 1 clears the form for inclusion and returns, and 2 clears it for consultation and
    ''' returns; neither reads the database. Values 3 and 4 disable Save/Cancel first. Any other
    ''' value, including the 0 passed by callers, goes straight to loading the record for
    ''' S_seiCodPessoa and S_seiCodExame.
    ''' </summary>
    Private Sub sMostraTela(ByVal pOper As Short)

        On Error GoTo ErrorHandler

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Select Case pOper
            Case 1 'inclusao
                ' Inclusion starts with Save/Cancel active, unlike every other mode, which
                ' disables them.
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBAtivo)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBAtivo)

                lfLoading = True

                txCodExame.Text = ""
                lblNomeExame.Caption = ""

                'Estou colocando a periodicidade "anual" que ficou como default
                cbPeriodicidade.ListIndex = 3

                'Valores dos chkComplPartEx (Admissional, demissional, periódico, retorno, mudança de função)
                chkComplPartExAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                chkComplPartExPosAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                chkComplPartExDem.Value = VBRUN.CheckBoxConstants.vbUnchecked
                chkComplPartExPer.Value = VBRUN.CheckBoxConstants.vbUnchecked
                chkComplPartExRet.Value = VBRUN.CheckBoxConstants.vbUnchecked
                chkComplPartExTrc.Value = VBRUN.CheckBoxConstants.vbUnchecked

                'ExameMedicoPeriodico e ExameMedicoOcupacional
                txMenor18.Text = ""
                tx18a45.Text = ""
                txMaior45.Text = ""
                txRetorno.Text = ""
                txRsc1e2.Text = ""
                txRsc3e4.Text = ""

                txCplMenor18.Text = ""
                txCpl18a45.Text = ""
                txCplMaior45.Text = ""

                cmdPLst.Enabled = True

                lfLoading = False
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub

            Case 2 ' Inicializa como consulta
                lfTbVz = True
                lfLoading = True

                txCodExame.Text = ""
                lblNomeExame.Caption = ""

                'Estou colocando a periodicidade "anual" que ficou como default
                cbPeriodicidade.ListIndex = 3

                'Valores dos chkComplPartEx (Admissional, demissional, periódico, retorno, mudança de função)
                chkComplPartExAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                chkComplPartExPosAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                chkComplPartExDem.Value = VBRUN.CheckBoxConstants.vbUnchecked
                chkComplPartExPer.Value = VBRUN.CheckBoxConstants.vbUnchecked
                chkComplPartExRet.Value = VBRUN.CheckBoxConstants.vbUnchecked
                chkComplPartExTrc.Value = VBRUN.CheckBoxConstants.vbUnchecked

                'ExameMedicoPeriodico e ExameMedicoOcupacional
                txMenor18.Text = ""
                tx18a45.Text = ""
                txMaior45.Text = ""
                txRetorno.Text = ""
                txRsc1e2.Text = ""
                txRsc3e4.Text = ""

                txCplMenor18.Text = ""
                txCpl18a45.Text = ""
                txCplMaior45.Text = ""

                cmdPLst.Enabled = False

                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBDesab)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBDesab)

                ' Skips the load below but still passes through SaidaSub to clear lfLoading and
                ' restore the cursor.
                GoTo SaidaSub

            ' Mode 4 only disables the buttons and then continues to the load, like mode 3,
            ' without touching lfTbVz.
            Case 4 ' inicializa como alteracao
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBDesab)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBDesab)
            Case 3 ' inicia como consulta

                lfTbVz = False

                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBDesab)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBDesab)

        End Select


        ' Everything from here on runs for every pOper except 1 and 2.
        lfLoading = True

        With oSauMpExInd


            .CodPessoa = S_seiCodPessoa
            .CodExameMedico = S_seiCodExame
            .TotalSet = False
            ' A truthy Retorno after MontaSet aborts the fill, leaving the controls with whatever
            ' they held before.
            .MontaSet(CR77Lib.P_EmpExMed, 0)

            If .Retorno Then
                GoTo SaidaSub
            End If


            'Dados do exame médico
            txCodExame.Text = .CodExameMedico
            lblNomeExame.Caption = .DenomExame

            ' Type 1 shows only the periodic tab and any other type only the complementary tab;
            ' Form_Activate then selects whichever tab is enabled.
            If (.TipoExame <> 1) Then
                SSTab1.TabEnabled(0) = True
                SSTab1.TabEnabled(1) = False
            Else
                SSTab1.TabEnabled(0) = False
                SSTab1.TabEnabled(1) = True
            End If

            ' The stored periodicity is 1-based and the combo index 0-based: stored 4 gives index
            ' 3, the same default the clear paths use. sSalva writes ListIndex + 1 back.
            If (.TipoExame <> 1) Then
                'Completa os dados do TabExameComplementar
                'Periodicidade e dados da faixa etária
                cbPeriodicidade.ListIndex = .PeriodExCompl - 1

                'Composição do Exame Complementar
                If (.ComplPartExAdm = 0) Then
                    ' ComplPartExAdm packs two checkboxes, with 1 for admissional and 2 for
                    ' post-admissional. For example, 3 checks both. Values outside 0–3 leave the
                    ' boxes unchanged.
                    chkComplPartExAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkComplPartExPosAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                ElseIf (.ComplPartExAdm = 1) Then
                    chkComplPartExAdm.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkComplPartExPosAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                ElseIf (.ComplPartExAdm = 2) Then
                    chkComplPartExAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkComplPartExPosAdm.Value = VBRUN.CheckBoxConstants.vbChecked
                ElseIf (.ComplPartExAdm = 3) Then
                    chkComplPartExAdm.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkComplPartExPosAdm.Value = VBRUN.CheckBoxConstants.vbChecked
                End If

                'Os demais valores em .complPartExDem, Per, Ret e Trc já vem com Unchecked (0) ou Checked (1)
                'portanto não precisamos fazer testes condicionais para atribuição
                chkComplPartExDem.Value = .ComplPartExDem
                chkComplPartExPer.Value = .ComplPartExPer
                chkComplPartExRet.Value = .ComplPartExRet
                chkComplPartExTrc.Value = .ComplPartExTrc


                ' The age-band values are shown as stored; cbPeriodicidade_Click enables their
                ' frame only for periodicity index 9.
                txCplMenor18.Text = .ExmMedCplMenor18
                txCpl18a45.Text = .ExmMedCpl18a45
                txCplMaior45.Text = .ExmMedCplMaior45
            End If

        End With


        Dim oSauEx As oSauExmPerIndiv
        oSauEx = oSauMpExPInd
        If oSauMpExInd.TipoExame = 1 Then
            'Monta ExameMedicoPeriodico
            With oSauEx
                .CodPessoa = S_seiCodPessoa
                .CodExameMedico = S_seiCodExame
                .TotalSet = False
                .MontaSet()
                ' Unlike the first MontaSet, Retorno 1 is accepted here as well as 0; only other
                ' values skip filling the interval boxes.
                If ((.Retorno <> 0) And (.Retorno <> 1)) Then
                    GoTo SaidaSub
                End If

                txMenor18.Text = .ExmMedPerMenor18
                tx18a45.Text = .ExmMedPer18a45
                txMaior45.Text = .ExmMedPerMaior45

                txRetorno.Text = .ExmMedRetorno
                txRsc1e2.Text = .ExmMedDemRsc1e2
                txRsc3e4.Text = .ExmMedDemRsc3e4
            End With
        End If
        oSauEx = Nothing

        ' Once a record is loaded, the picklist stays disabled, so the exam of an existing mapping
        ' cannot be swapped.
        cmdPLst.Enabled = False

' Every exit from the load must pass here; otherwise lfLoading would stay True and no later edit
' could enable Save.
SaidaSub:
        lfLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub


ErrorHandler:
        Dim iErrorReturn As Short
        ' A return of 5 from CR_TrataErros resumes at the statement after the failing one; any
        ' other return abandons the load after resetting lfLoading and the cursor.
        iErrorReturn = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")

        If iErrorReturn = 5 Then
            Resume Next
        End If

        lfLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Called by every edit handler. The active Save/Cancel pair is the form's unsaved-changes
    ''' state, and locking CRMATR1 keeps the person from being changed while edits are pending.
    ''' </summary>
    Private Sub sSetEdicao()
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBAtivo)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBAtivo)
            CRMATR1.CR_iBloqueado = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the person's exam (S_seiModoAbre 1 inserts it, 0 updates it) and, for an
    ''' occupational exam (tab 1), its periodic intervals, both in one transaction.
    ''' </summary>
    Private Sub sSalva()
        Dim bTrans As Boolean

        ' Saving without pending edits is a no-op; Form_QueryUnload also reaches this method by
        ' clicking Save through CR_ClicaBotao.
        If Not CRTBAR1.CR_BotaoAtivo(crEnumTBBotoes.crTBGravar) Then Exit Sub
        ' The inclusion privilege is checked for both insert and update modes.
        If Not CR77Lib.CR_f76ChecaUsrPriv(O_Priv.MapIndEx, CRSegMgr80.crEnumPrivilegios.Inclusao, 0) Then Exit Sub

        On Error GoTo ErrorHandler

        If S_seiCodPessoa = 0 Then
            Call oErr.CR_Msg(24, 16, "Crítica")
            Exit Sub
        End If
        ' The name label is filled only by the picklist or a load, so a code typed without a
        ' matching pick is rejected.
        If Trim(txCodExame.Text) = "" Or lblNomeExame.Caption = "" Then
            Call oErr.CR_Msg(24, 16, "Crítica")
            If cmdPLst.Enabled Then cmdPLst.SetFocus()
            Exit Sub
        End If
        S_seiCodExame = Trim(txCodExame.Text)

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' With BDClasse 2 no transaction calls are made, but bTrans is still set so that the exit
        ' path behaves the same way.
        If HSIS.BDClasse <> 2 Then HSIS.BDConexao.BeginTrans()
        bTrans = True

        With oSauMpExInd
            .CodPessoa = S_seiCodPessoa
            .CodExameMedico = S_seiCodExame
            .PeriodExCompl = cbPeriodicidade.ListIndex + 1
            ' Inverse of the decoding in sMostraTela: Adm checked and PosAdm unchecked gives 1 +
            ' 2*0 = 1, and both checked gives 1 + 2*1 = 3.
            .ComplPartExAdm = chkComplPartExAdm.Value + 2 * chkComplPartExPosAdm.Value
            .ComplPartExDem = chkComplPartExDem.Value
            .ComplPartExPer = chkComplPartExPer.Value
            .ComplPartExRet = chkComplPartExRet.Value
            .ComplPartExTrc = chkComplPartExTrc.Value
            ' Val reads the leading number and yields 0 for empty text, so cleared age bands are
            ' saved as 0. A value beyond the Short range raises an error, which the handler turns
            ' into a rollback.
            .ExmMedCplMenor18 = CShort(Val(txCplMenor18.Text))
            .ExmMedCpl18a45 = CShort(Val(txCpl18a45.Text))
            .ExmMedCplMaior45 = CShort(Val(txCplMaior45.Text))
            .BuscaChave()
            ' The save mode follows only S_seiModoAbre, with 1 meaning insert and anything else
            ' update. BuscaChave's result is not consulted for this record.
            .Salva(If(S_seiModoAbre = 1, 1, 2))
            ' Retorno 1 or 2 aborts silently, and larger codes are shown first; in both cases
            ' SaidaSub rolls the transaction back.
            If .Retorno <> 0 Then
                If .Retorno > 2 Then Call oErr.CR_Msg(.Retorno, 16, "Salva")
                GoTo SaidaSub
            End If
        End With

        ' Tab 1 is enabled only for type-1 exams. The periodic row is upserted: BuscaChave finding
        ' it selects update (2), otherwise insert (1).
        If SSTab1.TabEnabled(1) Then
            With oSauMpExPInd
                .CodPessoa = S_seiCodPessoa
                .CodExameMedico = S_seiCodExame
                .ExmMedPerMenor18 = CShort(Val(txMenor18.Text))
                .ExmMedPer18a45 = CShort(Val(tx18a45.Text))
                .ExmMedPerMaior45 = CShort(Val(txMaior45.Text))
                .ExmMedRetorno = CShort(Val(txRetorno.Text))
                .ExmMedDemRsc1e2 = CShort(Val(txRsc1e2.Text))
                .ExmMedDemRsc3e4 = CShort(Val(txRsc3e4.Text))
                If .BuscaChave() Then
                    .Salva(2)
                Else
                    .Salva(1)
                End If
                If .Retorno <> 0 Then
                    If .Retorno > 2 Then Call oErr.CR_Msg(.Retorno, 16, "Salva")
                    GoTo SaidaSub
                End If
            End With
        End If

        ' bTrans is cleared right after commit so SaidaSub does not roll back a committed
        ' transaction.
        If HSIS.BDClasse <> 2 Then HSIS.BDConexao.CommitTrans()
        bTrans = False

        ' The audit entry is written only after a successful commit and records the mode, the
        ' external registration of the person and the exam code.
        Call CR77Lib.oAudit.CR_Registra("Mapeamento Individual de Exames/" & If(S_seiModoAbre = 1, "Inclui", "Altera") & "/Matr./Exame: " & CR77Lib.oModObj.CR_fGetMatrExterna(S_seiCodPessoa) & "/" & S_seiCodExame)

        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBDesab)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBDesab)
        ' As after Cancel: an inclusion frees the selector for the next person, an edit shows the
        ' saved record again.
        If S_seiModoAbre = 1 Then
            CRMATR1.CR_iBloqueado = False
        Else
            Call sMostraTela(0)
        End If
        GoTo SaidaSub

ErrorHandler:
        ' After logging the error, execution falls into SaidaSub, which rolls back any open
        ' transaction.
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Salva")
SaidaSub:
        If bTrans Then
            bTrans = False
            If HSIS.BDClasse <> 2 Then HSIS.BDConexao.RollbackTrans()
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub cbPeriodicidade_Click() Handles cbPeriodicidade.Click
        ' Only index 9 enables the age-band frame; any other choice empties the three age fields,
        ' so they are saved as 0.
        If (cbPeriodicidade.ListIndex = 9) Then
            frFaixaEtaria.Enabled = True
        Else
            txCplMenor18.Text = ""
            txCpl18a45.Text = ""
            txCplMaior45.Text = ""
            frFaixaEtaria.Enabled = False
        End If
        Call sSetEdicao()
    End Sub

    Private Sub chkComplPartExAdm_Click() Handles chkComplPartExAdm.Click
        sSetEdicao()
    End Sub

    Private Sub chkComplPartExDem_Click() Handles chkComplPartExDem.Click
        sSetEdicao()
    End Sub

    Private Sub chkComplPartExPer_Click() Handles chkComplPartExPer.Click
        sSetEdicao()
    End Sub

    Private Sub chkComplPartExPosAdm_Click() Handles chkComplPartExPosAdm.Click
        sSetEdicao()
    End Sub

    Private Sub chkComplPartExRet_Click() Handles chkComplPartExRet.Click
        sSetEdicao()
    End Sub

    Private Sub chkComplPartExTrc_Click() Handles chkComplPartExTrc.Click
        sSetEdicao()
    End Sub

    Private Sub cmdPLst_Click() Handles cmdPLst.Click


        ' Opens a picklist of the company's exams with code, name and type columns; the choice
        ' arrives in PL1_Change, which also restores the cursor.
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao

        PL1.Tipo = crEnumTipoPickList.crPLTabelada

        PL1.Titulo = "Exames Médicos"
        PL1.Campo1 = "exmCodExameMedico"
        PL1.Campo2 = "exmDenominacao"
        PL1.Campo3 = "exmTipoExame"
        PL1.TituloCol3 = "Tipo Exame"

        ' From pack 24 on, exams with a nonzero exmHabilitado are excluded from the list. Quotes
        ' in the company code are doubled so it stays inside the SQL literal.
        If CR77Lib.oModObj.fGetNroPackAtual >= 24 Then
            PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & Replace(CR77Lib.P_EmpExMed, "'", "''") & "' AND (exmHabilitado = 0 OR exmHabilitado Is Null)"
        Else
            PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & Replace(CR77Lib.P_EmpExMed, "'", "''") & "'"
        End If

        PL1.SqlOrdCod = "ORDER BY exmCodExameMedico ASC"

        PL1.Ativa()
    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim iRetorno As Short
        ' Selector errors are only displayed; the form state is left unchanged.
        iRetorno = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
    End Sub

    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

        ' Lets pending UI messages run before the form reacts to the selection.
        VB6Methods.DoEvents6()

        'Precisa verificar se true inclusao ou true consulta
        If Status Then
            If S_seiModoAbre = 0 Then
                Call sMostraTela(0) 'inicia como inclusao
            Else
                S_seiCodPessoa = CRMATR1.CR_oCodPessoa
                cmdPLst.Enabled = True
            End If
        Else
            Call sMostraTela(2) 'inicia como consulta
        End If
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo ErrorHandler

        ' INCLUI, EDITA and EXCLUI are accepted but do nothing here.
        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
            Case "EDITA"
            Case "EXCLUI"
            Case "SALVA"
                Call sSalva()

            Case "CANCELA"
                ' Cancel discards edits: an inclusion unlocks the selector for another person, and
                ' an edit reloads the stored record over the changed controls.
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBDesab)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBDesab)

                If (S_seiModoAbre = 1) Then
                    CRMATR1.CR_iBloqueado = False

                Else
                    Call sMostraTela(0) 'inicia como consulta
                End If

        End Select


SaidaSub:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

ErrorHandler:
        Dim iRetorno As Short
        ' Toolbar errors are shown, and the method exits through SaidaSub to restore the cursor.
        iRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume SaidaSub

    End Sub

    Private Sub Form_Activate() Handles MyBase.Activate
        ' Whenever the form is activated, it shows whichever tab the exam type left enabled.
        If SSTab1.TabEnabled(0) Then
            SSTab1.Tab = 0
        Else
            SSTab1.Tab = 1
        End If
    End Sub

    ''' <summary>
    ''' The order matters: the four data objects get their connection before any MontaSet runs, and
    ''' the periodicity list is filled before sMostraTela sets ListIndex. Any failure unloads the
    ''' form.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon

        On Error GoTo ErrorHandler
        Call CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        Call CRTBAR1.CR_SetBarra("0002200")

        'CR_s76CenterForm Formata o form para o tamanho correspondente aos objetos nele contidos, para não ocorrer 'Title cutoff'
        Call CR_s76CenterForm(Me)

        With oSauMpExInd
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        With oSauMpExPInd
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        With oExmMedPC
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        With oSauExOcp
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With


        lblNomeExame.Caption = ""

        With CRLibMatric.MATRIC
            .Cadastro = 1
            .Pessoa = 1
            .Situacao = 0
            .PermiteSelecao = False
        End With

        ' If the person selector cannot start, the form is closed at once.
        If (Not CRLibMatric.CR_fStartMATRIC(CRMATR1)) Then
            GoTo SaidaFunction
        End If

        Call T_sCarregaPeriodicidade(cbPeriodicidade)

        If S_seiModoAbre = 1 Then
            Call sMostraTela(1)

            'Quando é inclusão, vem com o tab de Exame Complementar habilitado
            SSTab1.TabEnabled(0) = True
            SSTab1.TabEnabled(1) = False
        Else
            ' In update mode the stored person is pushed into the selector and locked; if the
            ' person cannot be set, the form closes.
            If CRMATR1.CR_SetPessoa(S_seiCodPessoa) Then
                CRMATR1.CR_iBloqueado = True
            Else
                GoTo SaidaFunction
            End If
        End If

        Exit Sub

ErrorHandler:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")
SaidaFunction:
        VB6Methods.Unload6(Me)

    End Sub


    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' Pending edits trigger a prompt. On Yes, Save is clicked and the unload is cancelled so
        ' the form stays open; on No it closes and the edits are lost.
        If CRTBAR1.CR_BotaoAtivo(crEnumTBBotoes.crTBGravar) Then
            If VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBGravar)
                Cancel = -1
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Status False means the picklist closed without a choice. lfLoading is not raised here, so
    ''' Change or Click events raised by these fills reach sSetEdicao.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = False Then
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        txCodExame.Text = PL1.Retorno1
        lblNomeExame.Caption = PL1.Retorno2
        S_seiCodExame = txCodExame.Text

        iTipoExame = PL1.Retorno3

        ' Tabs follow the picked type just as in sMostraTela, and the enabled tab is also made
        ' current.
        If (iTipoExame <> 1) Then
            SSTab1.TabEnabled(0) = True
            SSTab1.TabEnabled(1) = False
            SSTab1.Tab = 0
        Else
            SSTab1.TabEnabled(0) = False
            SSTab1.TabEnabled(1) = True
            SSTab1.Tab = 1
        End If

        If (iTipoExame <> 1) Then
            'Monta ExameMedicoComplementar
            With oExmMedPC
                .CodEmpresa = CR77Lib.P_EmpExMed
                .CodExameMedico = S_seiCodExame
                .TotalSet = False
                .MontaSet()
                ' Company defaults are copied only when the definition is found (Retorno 0);
                ' otherwise the controls keep their previous values.
                If .Retorno = 0 Then

                    cbPeriodicidade.ListIndex = .Periodicidade - 1

                    'Composição do Exame Complementar
                    If (.ComplPartExAdm = 0) Then
                        chkComplPartExAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                        chkComplPartExPosAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    ElseIf (.ComplPartExAdm = 1) Then
                        chkComplPartExAdm.Value = VBRUN.CheckBoxConstants.vbChecked
                        chkComplPartExPosAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    ElseIf (.ComplPartExAdm = 2) Then
                        chkComplPartExAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                        chkComplPartExPosAdm.Value = VBRUN.CheckBoxConstants.vbChecked
                    ElseIf (.ComplPartExAdm = 3) Then
                        chkComplPartExAdm.Value = VBRUN.CheckBoxConstants.vbChecked
                        chkComplPartExPosAdm.Value = VBRUN.CheckBoxConstants.vbChecked
                    End If

                    'Os demais valores em .complPartExDem, Per, Ret e Trc já vem com Unchecked (0) ou Checked (1)
                    'portanto não precisamos fazer testes condicionais para atribuição
                    chkComplPartExDem.Value = .ComplPartExDem
                    chkComplPartExPer.Value = .ComplPartExPer
                    chkComplPartExRet.Value = .ComplPartExRet
                    chkComplPartExTrc.Value = .ComplPartExTrc

                    txCplMenor18.Text = .ExmMedCplMenor18
                    txCpl18a45.Text = .ExmMedCpl18a45
                    txCplMaior45.Text = .ExmMedCplMaior45
                End If

            End With
        End If

        'Monta ExameMedicoOcupacional
        If (iTipoExame = 1) Then
            With oSauExOcp
                .CodEmpresa = CR77Lib.P_EmpExMed
                .CodExameMedico = S_seiCodExame
                .TotalSet = False
                .MontaSet()
                ' Same rule for occupational defaults: only Retorno 0 fills the six interval
                ' boxes.
                If .Retorno = 0 Then

                    txMenor18.Text = .ExmMedPerMenor18
                    tx18a45.Text = .ExmMedPer18a45
                    txMaior45.Text = .ExmMedPerMaior45

                    txRetorno.Text = .ExmMedRetorno
                    txRsc1e2.Text = .ExmMedDemRsc1e2
                    txRsc3e4.Text = .ExmMedDemRsc3e4
                End If

            End With
        End If

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Picklist errors go to the shared handler, and the hourglass set in cmdPLst_Click is
        ' reset.
        Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub tx18a45_Change() Handles tx18a45.Change
        Call sSetEdicao()
    End Sub

    Private Sub tx18a45_KeyPress(ByRef KeyAscii As Short) Handles tx18a45.KeyPress
        ' A typed period (46) is replaced by a comma (44) before it reaches the box; the other
        ' interval boxes below do the same.
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
    End Sub

    Private Sub txCpl18a45_Change() Handles txCpl18a45.Change
        Call sSetEdicao()
    End Sub

    Private Sub txCplMaior45_Change() Handles txCplMaior45.Change
        Call sSetEdicao()
    End Sub

    Private Sub txCplMenor18_Change() Handles txCplMenor18.Change
        Call sSetEdicao()
    End Sub

    Private Sub txMaior45_Change() Handles txMaior45.Change
        Call sSetEdicao()
    End Sub

    Private Sub txMaior45_KeyPress(ByRef KeyAscii As Short) Handles txMaior45.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
    End Sub

    Private Sub txMenor18_Change() Handles txMenor18.Change
        Call sSetEdicao()
    End Sub

    Private Sub txMenor18_KeyPress(ByRef KeyAscii As Short) Handles txMenor18.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
    End Sub

    Private Sub txRetorno_Change() Handles txRetorno.Change
        Call sSetEdicao()
    End Sub

    Private Sub txRetorno_KeyPress(ByRef KeyAscii As Short) Handles txRetorno.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
    End Sub

    Private Sub txRsc1e2_Change() Handles txRsc1e2.Change
        Call sSetEdicao()
    End Sub

    Private Sub txRsc1e2_KeyPress(ByRef KeyAscii As Short) Handles txRsc1e2.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
    End Sub

    Private Sub txRsc3e4_Change() Handles txRsc3e4.Change
        Call sSetEdicao()
    End Sub

    Private Sub txRsc3e4_KeyPress(ByRef KeyAscii As Short) Handles txRsc3e4.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
    End Sub
End Class
