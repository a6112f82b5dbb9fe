' Edits one complementary-information record (Quadro II) for a medical exam, keyed by the company
' and exam code held in P_EmpExMed and P_exmCodExMed. On load the record is looked up. If it is
' missing, the form opens blank in insert mode; otherwise it is read into the text boxes in view
' mode. Typing into any box switches to edit mode and enables Save and Cancel, while lfLoading
' silences those change events during fills done by the code. Save copies the boxes into
' oSauExmQII, writes them with the current mode, audits and reloads; Cancel reloads, and closing
' with pending changes offers to save first.
Option Strict Off
Option Explicit On

Friend Class f76ExameMedInfQII
    Inherits VBLibrary.VB6Form

    '+------------------------------------------------------------------------------------------------+
    '| MÓDULO / PROGRAMA  : Saúde Ocupacional / Frame da Tabela de Exames Médicos/Info Complementares |
    '| INICIO DA OBRA     : 07 de Janeiro de 1998                                                     |
    '+------------------------------------------------------------------------------------------------+

    Private lfCancela As Short
    ''' <summary>
    ''' Form mode: 0 viewing, 1 inserting (after INCLUI or when no record exists), 2 editing an
    ''' existing record after a box was changed.
    ''' </summary>
    Private lfModoEdicao As Short
    ''' <summary>
    ''' Checked by the change handlers, which ignore edits while it is nonzero; reset to 0 after a
    ''' successful save.
    ''' </summary>
    Private lfTbVz As Short
    ''' <summary>
    ''' True while sMostraTela fills the boxes, so their Change handlers do not treat the fill as
    ''' user input.
    ''' </summary>
    Private lfLoading As Short
    ''' <summary>
    ''' Shared by load, display and save: it holds the key, the field values and the Retorno status
    ''' of the last call.
    ''' </summary>
    Private oSauExmQII As New oSauExmQuadroII()


    ''' <summary>
    ''' Opens the PL1 pick list on the shared database class and connection. Only Index 0
    ''' (diagnostic procedures, whose choice fills txCodMonitBiologica) is configured. The hourglass
    ''' set here is reset in PL1_Change or PL1_TrapError, not in this method.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao

        ' PL1_Change branches on the Indice it receives, and 0 is handled there the same way as
        ' here.
        PL1.Indice = Index

        Select Case Index
            Case 0 ' Proc Diagnóstico

                PL1.Tipo = CRPLst80.crEnumTipoPickList.PickListSimples
                PL1.Titulo = "Tabela Procedimentos Diagnósticos"
                PL1.Sql = "PROCDIAG"
        End Select

        PL1.Ativa()

    End Sub


    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataERRO

        Select Case Button.Key

            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)

            Case "SALVA"

                ' View mode has nothing to save. Leaving here skips the pointer reset, which is
                ' harmless because the pointer has not been changed yet.
                If lfModoEdicao = 0 Then Exit Sub

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oSauExmQII

                    ' The key is taken from the same globals used at load time and in sMostraTela.
                    .CodEmpresa = P_EmpExMed
                    .CodExameMedico = P_exmCodExMed
                    .DenominacaoRisco = txRisco.Text
                    .MetExec = txMetExec.Text
                    .CritInterpretacao = txCritInterpretacao.Text
                    .Observacao = txObservacao.Text
                    .CodMonitBiologica = txCodMonitBiologica.Text

                    .BuscaChave()
                    ' Salva is passed the current mode: 1 for a new record, 2 after typing into an
                    ' existing one.
                    .Salva(lfModoEdicao)

                    ' A Retorno above 2 is shown as a message code before cancelling; any other
                    ' nonzero value cancels silently; 0 means success. For example, Retorno 3
                    ' shows message 3 and discards the input, while 0 leads to the audit and a
                    ' reload through sMostraTela(3).
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBotaoCancela)
                    ElseIf .Retorno Then
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBotaoCancela)
                    Else
                        ' Audita
                        oAudit.CR_Registra("Exam. Méd/Inf. Compl. Quadro II/" & IIf(lfModoEdicao = 1, "Inclui", "Edita") & "/Exam.: " & P_exmCodExMed)

                        'Mostra a tela ja preenchida
                        sMostraTela(3)
                    End If

                End With

            Case "INCLUI"

                sMostraTela(1)

            Case "EXCLUI"

            Case "CANCELA"

                ' Cancelling an insert blanks the boxes first. If the reload then reports a
                ' nonzero Retorno, the discarded input is not left on screen.
                If lfModoEdicao = 1 Then sMostraTela(1)
                sMostraTela(0)

                ' These run after the reloads because sMostraTela(1) has just re-enabled both
                ' buttons and set mode 1.
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBotaoSalva, CRToolBar80.crEnumTBBotaoStatus.TBBotaoInativo)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBotaoCancela, CRToolBar80.crEnumTBBotaoStatus.TBBotaoInativo)

                lfModoEdicao = 0

        End Select

        ExitSub:

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub


        TrataERRO:

        ' After showing the error, Resume ExitSub restores the default pointer.
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16)
        Resume ExitSub

    End Sub


    ''' <summary>
    ''' The connection and database class must be set on oSauExmQII before BuscaChave runs below.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        'Alterando as caracteristica da tela
        Icon = FMDI.Icon

        CR_s76CenterForm(Me)

        'Seta a barra de botoes
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002200")

        oSauExmQII.BD = HSIS.BDConexao
        oSauExmQII.TipoBanco = HSIS.BDClasse

        'Exam. Médico Selecionado
        lbDenominacao.Caption = P_exmCodExMed & "  -  " & P_exmDenominacao

        '======================================================
        ' BUSCA E AUTO-CRIAÇÃO, SE NECESSÁRIO
        '======================================================
        With oSauExmQII

            .CodEmpresa = P_EmpExMed
            .CodExameMedico = P_exmCodExMed

            ' A missing record opens the form blank in mode 1, so the first Save inserts it. pOper
            ' 0 matches no case in sMostraTela, so it only reads the record and keeps view mode.
            If Not .BuscaChave Then
                sMostraTela(1)
            Else
                sMostraTela(0)
            End If

        End With

    End Sub

    ''' <summary>
    ''' With pending changes (mode 1 or 2) the user is asked to save. MsgBox style 36 is Yes/No with
    ''' a question icon, and 6 is Yes. On Yes, Save is clicked and Cancel = -1 keeps the form open,
    ''' so the user must close again; on No the form closes and the input is lost.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        If lfModoEdicao Then
            If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", 36, "Aviso") = 6 Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBotaoSalva)
                Cancel = -1
            End If
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    '========================================================================================================
    ' Sub:      sMostraTela
    ' Descrição:Monta a tela
    '========================================================================================================
    Private Sub sMostraTela(ByVal pOper As Short)

        Dim iRetorno As Short

        On Error GoTo TrataErro

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' pOper 1 blanks the boxes for a new record and returns without reading. 3 ends an edit
        ' after a save and then falls through. Any other value, 0 in the callers, only falls
        ' through to the shared read below, which does not change the mode.
        Select Case pOper

            Case 1

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBotaoSalva, CRToolBar80.crEnumTBBotaoStatus.TBBotaoAtivo)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBotaoCancela, CRToolBar80.crEnumTBBotaoStatus.TBBotaoAtivo)

                ' In mode 1 the change handlers ignore typing, since Save and Cancel are already
                ' on.
                lfModoEdicao = 1

                txRisco.Text = ""
                txMetExec.Text = ""
                txCritInterpretacao.Text = ""
                txObservacao.Text = ""
                txCodMonitBiologica.Text = ""
                lblCodMonitBiologica.Caption = ""

                'Seta o foco no primeiro objeto, pois foi 'CLS'
                txRisco.SetFocus()

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub

            Case 3

                lfTbVz = 0
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBotaoSalva, CRToolBar80.crEnumTBBotaoStatus.TBBotaoInativo)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBotaoCancela, CRToolBar80.crEnumTBBotaoStatus.TBBotaoInativo)

                lfModoEdicao = 0

        End Select

        ' Each exit below sets lfLoading back to False, so later typing is detected again.
        lfLoading = True
        With oSauExmQII
            .CodEmpresa = P_EmpExMed
            .CodExameMedico = P_exmCodExMed

            .TotalSet = 0
            .MontaSet()

            ' A nonzero Retorno from MontaSet shows message 45 and leaves the boxes as they were.
            If .Retorno Then
                iRetorno = oErr.CR_Msg(45, 16, "Exibição da Tela")
                lfLoading = False

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            Else

                txRisco.Text = .DenominacaoRisco
                txMetExec.Text = .MetExec
                txCritInterpretacao.Text = .CritInterpretacao
                txObservacao.Text = .Observacao
                txCodMonitBiologica.Text = .CodMonitBiologica
                ' The label shows the description looked up from the code just loaded.
                lblCodMonitBiologica.Caption = .GetDescTuss(txCodMonitBiologica.Text)

            End If

        End With
        lfLoading = False

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

        TrataErro:
        ' A CR_TrataErros answer of 5 resumes after the failing statement; any other answer
        ' abandons the fill.
        iRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If iRetorno = 5 Then Resume Next
        lfLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Not Status Then
            Select Case Indice
                Case 0 ' Proc Diagnóstico
                    ' Assigning this box fires txCodMonitBiologica_Change, which moves a viewed
                    ' record into edit mode 2. Both clearing and picking therefore count as
                    ' unsaved changes.
                    txCodMonitBiologica.Text = ""
                    lblCodMonitBiologica.Caption = ""
            End Select
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice
            Case 0 ' Proc Diagnóstico
                txCodMonitBiologica.Text = PL1.Retorno1
                lblCodMonitBiologica.Caption = PL1.Retorno2
        End Select

        ' Restores the pointer set to an hourglass in cmdPLst_Click.
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        ' A pick-list failure is reported, and the pointer is restored so the form does not stay
        ' busy.
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub txCodMonitBiologica_Change() Handles txCodMonitBiologica.Change

        ' The first change to a viewed record sets mode 2 and enables Save and Cancel. Changes are
        ' ignored while loading, while lfTbVz is nonzero, and during an insert.
        If lfLoading Or lfTbVz Or lfModoEdicao = 1 Then Exit Sub

        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBotaoSalva, CRToolBar80.crEnumTBBotaoStatus.TBBotaoAtivo)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBotaoCancela, CRToolBar80.crEnumTBBotaoStatus.TBBotaoAtivo)

    End Sub

    Private Sub txCritInterpretacao_Change() Handles txCritInterpretacao.Change

        ' Same guard and switch to edit mode as txCodMonitBiologica_Change.
        If lfLoading Or lfTbVz Or lfModoEdicao = 1 Then Exit Sub

        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBotaoSalva, CRToolBar80.crEnumTBBotaoStatus.TBBotaoAtivo)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBotaoCancela, CRToolBar80.crEnumTBBotaoStatus.TBBotaoAtivo)

    End Sub

    Private Sub txMetExec_Change() Handles txMetExec.Change

        ' Same guard and switch to edit mode as the other boxes.
        If lfLoading Or lfTbVz Or lfModoEdicao = 1 Then Exit Sub

        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBotaoSalva, CRToolBar80.crEnumTBBotaoStatus.TBBotaoAtivo)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBotaoCancela, CRToolBar80.crEnumTBBotaoStatus.TBBotaoAtivo)

    End Sub

    Private Sub txObservacao_Change() Handles txObservacao.Change

        ' Same guard and switch to edit mode as the other boxes.
        If lfLoading Or lfTbVz Or lfModoEdicao = 1 Then Exit Sub

        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBotaoSalva, CRToolBar80.crEnumTBBotaoStatus.TBBotaoAtivo)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBotaoCancela, CRToolBar80.crEnumTBBotaoStatus.TBBotaoAtivo)

    End Sub

    Private Sub txRisco_Change() Handles txRisco.Change

        ' Same guard and switch to edit mode as the other boxes.
        If lfLoading Or lfTbVz Or lfModoEdicao = 1 Then Exit Sub

        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBotaoSalva, CRToolBar80.crEnumTBBotaoStatus.TBBotaoAtivo)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBotaoCancela, CRToolBar80.crEnumTBBotaoStatus.TBBotaoAtivo)

    End Sub

End Class
