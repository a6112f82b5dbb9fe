' A form that adds or edits one medical exam record of a PPP, with a single oSauPPPExames object
' that both reads and writes the record. Form_Load takes the mode from O_SAU.O_spxModoOperacao and
' binds the object to the HSIS connection. In edit mode it also reads the record by the keys held
' in O_SAU and copies it into the controls while lfLoading is set. After loading, every change or
' click handler enables the toolbar's Salva button. Salva validates the fields, deletes the stored
' record when editing, writes the new values and reports the result. The PL1 pick list fills the
' exam type field, and closing while toolbar button 6 is active asks the user first.
Partial Class f76PPPExamesEdita

    Inherits VBLibrary.VB6Form

    ' Names this screen uses unqualified: the Salva button and its states, pick list kinds.
    Private Const crCONFIRMA As Short = CRToolBar80.crEnumTBBotoes.CR_TB_SALVA
    Private Const crHABILITADO As Short = CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado
    Private Const crDESABILITADO As Short = CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado
    Private Const crPLNENHUM As CRPLst80.crEnumTipoPickList = CRPLst80.crEnumTipoPickList.crNone
    Private Const crPLSQL As CRPLst80.crEnumTipoPickList = CRPLst80.crEnumTipoPickList.crPListSQL
    ''' <summary>
    ''' 0 means edit and 1 means include, as set by Form_Load. A successful save sets it to 0, so
    ''' each later save deletes the stored record before rewriting it and takes the edit branch of
    ''' the IdGer rule.
    ''' </summary>
    Private liModoEdicao As Int16
    ''' <summary>
    ''' True while Form_Load fills the controls, so the Change and Click events those assignments
    ''' raise do not enable Salva.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Shared by Form_Load, which binds it to the connection and reads the record, and by the Salva
    ''' branch, which fills and writes it; Retorno is checked after each call.
    ''' </summary>
    Private oSauExames As New oSauPPPExames

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opRef = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opRef_002, opRef_000, opRef_001})
        opNor = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opNor_001, opNor_000})
        opEst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opEst_000, opEst_001})
        opOcup = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opOcup_001, opOcup_000})
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub cbTpExmOcup_Click() Handles cbTpExmOcup.Click

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(crCONFIRMA, crHABILITADO)
        End If

    End Sub

    ''' <summary>
    ''' Sets up PL1 for the list chosen by Index and stores Index in PL1.Indice, which PL1_Change
    ''' receives back to know which list answered.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Int16)

        Dim lsExamesMedicos As String = ""

        'Inicializa parâmetros
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Tipo = crPLNENHUM
        PL1.Indice = Index

        Select Case Index

            Case 0
                PL1.Tipo = crPLSQL
                PL1.Titulo = "Tipos de Parecer"
                ' PareceresMedicos is pasted unchanged into IN (...), so it must already be a list
                ' of values; when empty, the whole PARECMED table is offered.
                If O_SAU.O_Opcoes.PareceresMedicos <> "" Then PL1.Sql = "PARECMED WHERE cadCodDetAssunto IN (" & O_SAU.O_Opcoes.PareceresMedicos & ")" Else PL1.Sql = "PARECMED"

            Case 1
                PL1.Tipo = crPLNENHUM
                PL1.Titulo = "Exames Médicos"
                PL1.Campo1 = "exmCodExameMedico"
                PL1.Campo2 = "exmDenominacao"
                PL1.Campo3 = "exmTipoExame"
                PL1.TituloCol3 = "Tipo Exame"
                ' From pack 24 on, the exam list also keeps only rows whose exmHabilitado is 0 or
                ' null; both branches restrict to company P_EmpExMed.
                If oModObj.fGetNroPackAtual >= 24 Then
                    lsExamesMedicos = "EXAME_MEDICO WHERE exmCodEmpresa='" & P_EmpExMed & "' AND (exmHabilitado = 0 OR exmHabilitado Is Null)"
                Else
                    lsExamesMedicos = "EXAME_MEDICO WHERE exmCodEmpresa='" & P_EmpExMed & "'"
                End If
                PL1.Sql = "" & lsExamesMedicos & ""
                PL1.SqlOrdCod = "ORDER BY exmCodExameMedico ASC"
        End Select

        'Ativa picklist
        PL1.Ativa()

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo trata
        Select Case Button.Key

            Case "SAI"
                Unload6(Me)
                Exit Sub

            Case "INCLUI", "EDITA", "EXCLUI" 'nada a fazer

            Case "SALVA"

                'ValidaCampos
                If IsDate6(Trim(txeDataExame.FormattedText)) = False Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    txeDataExame.SetFocus()
                    Exit Sub
                ElseIf Trim(txTipoExame.Text) = "" Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    txTipoExame.SetFocus()
                    Exit Sub
                ElseIf Trim(cbTpExmOcup.Text) = "" Then
                    Call oErr.CR_Msg(24, 64, "Crítica")
                    cbTpExmOcup.SetFocus()
                    Exit Sub
                ElseIf opRef.Item(0).Value = False And opRef.Item(1).Value = False And opRef.Item(2).Value = False Then
                    If HSIS.CustomID = "CST0080" Then
                        Call MsgBox6("Informe se o exame é de Referência,Sequencial ou NA", MsgBoxStyle.Information, "Crítica")
                        Exit Sub
                    Else
                        Call MsgBox6("Informe se o exame é de Referência,Sequencial", MsgBoxStyle.Information, "Crítica")
                        Exit Sub
                    End If
                ElseIf opNor.Item(0).Value = False And opNor.Item(1).Value = False Then
                    Call oErr.CR_Msg(24, 64, "Crítica")
                    opNor.Item(0).SetFocus()
                    Exit Sub
                ElseIf (opNor.Item(1).Value = True And opRef.Item(1).Value = True) AndAlso (opEst.Item(0).Value = False And opEst.Item(1).Value = False) Then
                    Call oErr.CR_Msg(24, 64, "Crítica")
                    opEst.Item(0).SetFocus()
                    Exit Sub
                ElseIf opEst.Item(1).Value = True AndAlso (opOcup.Item(0).Value = False And opOcup.Item(1).Value = False) Then
                    Call oErr.CR_Msg(24, 64, "Crítica")
                    opOcup.Item(0).SetFocus()
                    Exit Sub
                End If

                'Primeiro exclui o item antes de salvar, pois existe a possibilidade de alteração de chave
                ' Delete and save run in one transaction, so a save that fails keeps the stored record.
                If HSIS.BDClasse <> 2 Then HSIS.BDConexao.BeginTrans()
                ' When the connection class is 2 no transaction is opened, so this delete and the
                ' following save are not undone together.
                If liModoEdicao = 0 Then oSauExames.Exclui() 'se for edição apaga o conteúdo do objeto

                'Salva
                With oSauExames

                    .CodEmpresa = HSIS.CodEmpresa
                    .CodPessoa = O_SAU.O_sppCodPessoa
                    .NroFilial = O_SAU.O_sppNroFilial
                    .DataInicial = O_SAU.O_sppDataInicial
                    .DataExame = txeDataExame.FormattedText
                    .TipoExame = txTipoExame.Text
                    ' ListIndex is zero-based and the stored code one-based: the third entry,
                    ' ListIndex 2, is saved as 3, and Form_Load subtracts 1 to select it again.
                    .TipoExameOcup = cbTpExmOcup.ListIndex + 1
                    .Analise = txAnalise.Text
                    .MatBiologico = txMaterialBiologico.Text

                    ' Item 0 gives 1 and item 1 gives 2; validation has already required one opRef
                    ' option, so 3 means item 2. The next three groups use 0 for none chosen.
                    If opRef.Item(0).Value = True Then
                        .ExameRefSeq = 1
                    ElseIf opRef.Item(1).Value = True Then
                        .ExameRefSeq = 2
                    Else
                        .ExameRefSeq = 3
                    End If

                    If opNor.Item(0).Value = True Then
                        .ResNorAlt = 1
                    ElseIf opNor.Item(1).Value = True Then
                        .ResNorAlt = 2
                    Else
                        .ResNorAlt = 0
                    End If

                    If opEst.Item(0).Value = True Then
                        .ResEstAgr = 1
                    ElseIf opEst.Item(1).Value = True Then
                        .ResEstAgr = 2
                    Else
                        .ResEstAgr = 0
                    End If

                    If opOcup.Item(0).Value = True Then
                        .ResOcupNaoOcup = 1
                    ElseIf opOcup.Item(1).Value = True Then
                        .ResOcupNaoOcup = 2
                    Else
                        .ResOcupNaoOcup = 0
                    End If

                    ' With SubstituicaoPPP at 2, IdGer is "1" for an inclusion and "2" for an
                    ' edit; any other setting gives "0".
                    If O_SAU.O_Opcoes.SubstituicaoPPP = 2 Then
                        If liModoEdicao = 1 Then
                            .IdGer = "1"
                        Else
                            .IdGer = "2"
                        End If
                    Else
                        .IdGer = "0"
                    End If

                    ' Retorno left by these calls decides the outcome: 0 commits, and any other
                    ' value rolls back.
                    .BuscaChave()
                    .Salva(1)
                    If HSIS.BDClasse <> 2 Then
                        If .Retorno = 0 Then HSIS.BDConexao.CommitTrans() Else HSIS.BDConexao.RollbackTrans()
                    End If

                    ' Values 1 and 2 roll back with no message here; values above 2 are shown as
                    ' an error through CR_Msg.
                    If .Retorno > 2 Then
                        Call oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        Call oAudit.CR_Registra("PPP/Exames/Manutenção/Matr.: " & O_SAU.O_sppMatricula)
                        Call CRTBAR1.CR_SetBotao(crCONFIRMA, crDESABILITADO)
                        ' Form_Load set this to 0, so -1 marks that a save succeeded while the
                        ' form was open.
                        O_SAU.O_spxCodRetorno = -1
                        txeDataExame.Enabled = False
                        ' After the first save in include mode the form acts as in edit mode, with
                        ' the date locked like the edit screen.
                        liModoEdicao = 0
                    End If

                End With

            Case "CANCELA"
                Unload6(Me)
                Exit Sub
        End Select

fim:
        MousePointer = vbDefault

        Exit Sub
' Any runtime error in the handler is shown here, then Resume fim resets the mouse pointer and
' leaves.
trata:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume fim

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)

        'Inicializa ToolBar
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002100")

        ' Outside CST0080 the third opRef option stays hidden, so only the first two can be
        ' picked.
        If HSIS.CustomID = "CST0080" Then
            opRef(2).Visible = True
        Else
            opRef(2).Visible = False
        End If

        'Inicializa objeto
        With oSauExames
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        ' Set before filling the combo and controls; cleared at the end of Form_Load.
        lfLoading = True

        O_SAU.O_spxCodRetorno = 0

        'Carrega os textos do combo
        Call O_SAU.T_sCarregaTpExmOcup(cbTpExmOcup)

        ' Mode 0 is edit: the key fields come from O_SAU, and the controls are filled only when
        ' MontaSet returns 0; otherwise they stay empty while the mode stays edit.
        If O_SAU.O_spxModoOperacao = 0 Then 'EDICAO

            liModoEdicao = 0
            Me.Caption = "Edita Exames Médicos"
            txeDataExame.Enabled = False
            With oSauExames

                .CodEmpresa = HSIS.CodEmpresa
                .CodPessoa = O_SAU.O_sppCodPessoa
                .NroFilial = O_SAU.O_sppNroFilial
                .DataInicial = O_SAU.O_sppDataInicial
                .DataExame = O_SAU.O_spxDataExame
                .TipoExame = O_SAU.O_spxTipoExame
                .TotalSet = False

                .MontaSet()

                If .Retorno = 0 Then

                    txeDataExame.Text = .DataExame
                    txTipoExame.Text = .TipoExame
                    cbTpExmOcup.ListIndex = .TipoExameOcup - 1

                    If .ExameRefSeq = 1 Then
                        opRef.Item(0).Value = True
                    ElseIf .ExameRefSeq = 2 Then
                        opRef.Item(1).Value = True
                    ElseIf .ExameRefSeq = 3 Then
                        opRef.Item(2).Value = True
                    Else
                        ' An unknown code leaves the first two opRef options cleared.
                        opRef.Item(0).Value = False
                        opRef.Item(1).Value = False
                    End If

                    If .ResNorAlt = 1 Then
                        opNor.Item(0).Value = True
                    ElseIf .ResNorAlt = 2 Then
                        opNor.Item(1).Value = True
                    Else
                        opNor.Item(0).Value = False
                        opNor.Item(1).Value = False
                    End If

                    If .ResEstAgr = 1 Then
                        opEst.Item(0).Value = True
                    ElseIf .ResEstAgr = 2 Then
                        opEst.Item(1).Value = True
                    Else
                        opEst.Item(0).Value = False
                        opEst.Item(1).Value = False
                    End If

                    If .ResOcupNaoOcup = 1 Then
                        opOcup.Item(0).Value = True
                    ElseIf .ResOcupNaoOcup = 2 Then
                        opOcup.Item(1).Value = True
                    Else
                        opOcup.Item(0).Value = False
                        opOcup.Item(1).Value = False
                    End If

                    txMaterialBiologico.Text = .MatBiologico
                    txAnalise.Text = .Analise

                End If

            End With

        Else 'INCLUSAO

            Me.Caption = "Inclui Exames Médicos"
            liModoEdicao = 1
            txeDataExame.Enabled = True

        End If

        lfLoading = False

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Int16, ByRef UnloadMode As Int16) Handles MyBase.QueryUnload

        ' When button 6 is active, a Yes answer cancels the unload and clicks that button instead.
        If CRTBAR1.CR_BotaoAtivo(6) = True Then
            If oErr.CR_Msg(1, 36, "Saída") = vbYes Then
                Cancel = -1
                Call CRTBAR1.CR_ClicaBotao(6)
                Exit Sub
            Else
                ' Answering otherwise sets O_sfpCodRetorno to 0 and lets the form close.
                O_SAU.O_sfpCodRetorno = 0
            End If
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Int16) Handles MyBase.Unload
    End Sub

    Private Sub opEst_Click(ByRef Index As Int16)

        ' Choosing opEst item 0 clears and locks the opOcup group, matching the save rule that
        ' asks for opOcup only after item 1.
        If opEst.Item(0).Value = True Then
            opOcup.Item(0).Value = False
            opOcup.Item(1).Value = False
            frOcup.Enabled = False
        Else
            frOcup.Enabled = True
        End If

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(crCONFIRMA, crHABILITADO)
        End If

    End Sub

    Private Sub opNor_Click(ByRef Index As Int16)

        ' Choosing opNor item 0 clears and locks the opEst group, matching the save rule that asks
        ' for opEst only after opNor item 1.
        If opNor.Item(0).Value = True Then
            opEst.Item(0).Value = True
            opEst.Item(0).Value = False
            opEst.Item(1).Value = False
            frEst.Enabled = False
        Else
            frEst.Enabled = True
        End If

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(crCONFIRMA, crHABILITADO)
        End If

    End Sub

    Private Sub opOcup_Click(ByRef Index As Int16)

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(crCONFIRMA, crHABILITADO)
        End If

    End Sub

    Private Sub opRef_Click(ByRef Index As Int16)

        If opRef.Item(0).Value = True Then
            opNor.Item(0).Value = True
            opNor.Item(0).Value = False
            opNor.Item(1).Value = False
            frNor.Enabled = True
        Else
            frNor.Enabled = True
        End If

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(crCONFIRMA, crHABILITADO)
        End If

    End Sub

    ''' <summary>
    ''' Status True means a row was chosen; only list 1 is handled, and writing Retorno2 into
    ''' txTipoExame fires its Change handler, which enables Salva.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = True Then

            Select Case Indice

                Case 1
                    txTipoExame.Text = PL1.Retorno2

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Pick list errors go to CR_TrataErros with style 16, then the pointer is reset in case it was
    ''' left busy.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = vbDefault

    End Sub


    ''' <summary>
    ''' This and the following Change handlers enable Salva only after loading, so values filled by
    ''' Form_Load do not count as edits.
    ''' </summary>
    Private Sub txAnalise_Change() Handles txAnalise.Change

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(crCONFIRMA, crHABILITADO)
        End If

    End Sub

    Private Sub txeDataExame_Change() Handles txeDataExame.Change

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(crCONFIRMA, crHABILITADO)
        End If

    End Sub

    Private Sub txMaterialBiologico_Change() Handles txMaterialBiologico.Change

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(crCONFIRMA, crHABILITADO)
        End If

    End Sub

    Private Sub txTipoExame_Change() Handles txTipoExame.Change

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(crCONFIRMA, crHABILITADO)
        End If

    End Sub

End Class
