' Maintains a person's records of training in regulatory norms (NRs). The selector CRMATR1 picks a
' person, sBuscaDepend lists that person's records in the TWNrs tree, and clicking a node loads
' one record into the form through sMostraTelaDP. The toolbar handler validates the fields, copies
' them into the shared oTreinNr object and calls Salva or Exclui, or opens the print form. It then
' calls sMostraTelaDP to reset the buttons and reload the record. lfModoEdicao (0 idle, 1 include,
' 2 edit) and lfLoading are shared by all handlers: the field Change and option Click handlers
' call sSetTelaEdit, so lfLoading must be set while code fills fields. llCodPessoa and the O_SAU
' person fields hold -1 until a person is selected.
Imports VBLibrary
Imports VBLibrary.VB6Methods
Imports CRLib80.CRBiblioteca

Friend Class f76TreinamentoNR
    Inherits VBLibrary.VB6Form

    ' Names this screen uses unqualified: booleans, edit modes (0 idle, 1 include, 2 edit), toolbar buttons and states, pick list and person selector settings.
    Private Const crFALSO As Boolean = False
    Private Const crVERDADEIRO As Boolean = True
    Private Const VERDADEIRO As Boolean = True
    Private Const INATIVO As Short = 0
    Private Const crtInsere As Short = 1
    Private Const crtEditavel As Short = 2
    ''' <summary>
    ''' crCODigo and crINSIRE both name the include button, and the code uses both names for the
    ''' same button.
    ''' </summary>
    Private Const crCODigo As Short = CRToolBar80.crEnumTBBotoes.INCLUI
    Private Const crINSIRE As Short = CRToolBar80.crEnumTBBotoes.INCLUI
    Private Const crEXCLUI As Short = CRToolBar80.crEnumTBBotoes.EXCLUI
    Private Const crGRAVA As Short = CRToolBar80.crEnumTBBotoes.CR_TB_SALVA
    Private Const crCANCELA As Short = CRToolBar80.crEnumTBBotoes.CANCELA
    Private Const crENABLED As Short = CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado
    Private Const crDISABLED As Short = CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado
    ''' <summary>
    ''' A table-type pick list only names a table in Sql, while the SQL type (crPListSQL) takes a
    ''' FROM/WHERE fragment and ORDER BY clauses, as in the instructor case of cmdPlist_Click.
    ''' </summary>
    Private Const crPLTPTabela As CRPLst80.crEnumTipoPickList = CRPLst80.crEnumTipoPickList.crPListabela
    Private Const crPLTPMatriz As CRPLst80.crEnumTipoPickList = CRPLst80.crEnumTipoPickList.crPListSQL
    Private Const crCadastro_Normal As CRSelMat80.crEnumTipoCadastro = CRSelMat80.crEnumTipoCadastro.crMatricNormal
    Private Const crzTrabalhador As CRSelMat80.crEnumTipoPessoa = CRSelMat80.crEnumTipoPessoa.crFuncionario
    Private Const crTodasSit As CRSelMat80.crEnumUltimaSituacao = CRSelMat80.crEnumUltimaSituacao.crTodas
    '--------------------------------------------------------------------------------------
    Private lfModoEdicao As Short
    Private lfTbVz As Short
    Private lfTbVzCol As Short
    ''' <summary>
    ''' Set to VERDADEIRO while code fills the fields. sSetTelaEdit ignores changes while it is set,
    ''' so filling the form is not taken as a user edit.
    ''' </summary>
    Private lfLoading As Short
    Private ctltela As Short
    ''' <summary>
    ''' Person code returned by the selector, or -1 after a failed selection. Every oTreinNr list,
    ''' load, save and delete is keyed by it.
    ''' </summary>
    Private llCodPessoa As Integer
    Private oMte As oMatrExterna 'Se a Matricula for Externa
    ''' <summary>
    ''' One data object serves the list, the single-record load, the save and the delete. Each
    ''' MontaSet replaces the record it currently holds.
    ''' </summary>
    Private oTreinNr As oTreinNr
    ''' <summary>
    ''' Sequence number of the last record loaded by sMostraTelaDP.
    ''' </summary>
    Private UltSeqSel As Short
    ''' <summary>
    ''' Privilege key read in Form_Load and passed to each privilege check in the toolbar handler.
    ''' </summary>
    Private lsUsrPrivInd As String = ""
    '--------------------------------------------------------------------------------------

    Private Sub cmdDocumentos_Click() Handles cmdDocumentos.Click
        If CRMATR1.CR_oTpPessoaCadastro = 1 Then
            f77CadDocumentoNew.CR_CadastroNormal = True
        Else
            f77CadDocumentoNew.CR_CadastroNormal = False
        End If
        If CRMATR1.CR_oTpPessoaFisica = 1 Then
            f77CadDocumentoNew.CR_PessoaFisica = True
        Else
            f77CadDocumentoNew.CR_PessoaFisica = False
        End If
        f77CadDocumentoNew.CR_CodPessoa = llCodPessoa
        f77CadDocumentoNew.CR_TipoPessoa = CRMATR1.CR_oTpPessoaCodigo
        f77CadDocumentoNew.CR_NomePessoa = CRMATR1.CR_oNomePessoa
        f77CadDocumentoNew.CR_Matricula = CRMATR1.CR_oMatricula
        f77CadDocumentoNew.CR_NroFilial = CRMATR1.CR_oNroFilial
        f77CadDocumentoNew.CR_CodAgrupMatr = CRMATR1.CR_oCodAgrupMatr
        f77CadDocumentoNew.CR_NroSeql = txNroSeqlC.Text
        ' This screen always opens the document screen with document type 1.
        f77CadDocumentoNew.CR_TipoDocumento = 1
        f77CadDocumentoNew.Show(1, Nothing)
    End Sub

    ''' <summary>
    ''' Configures the shared pick list for the clicked button and opens it. Index 0 is state, 1 the
    ''' norm, 2 the training type, and 3 to 5 the three instructor slots. The index stored in
    ''' PL1.Indice comes back in PL1_Change, which uses it to decide which fields receive the
    ''' choice.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short) 'Click
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao

        PL1.Indice = Index

        Select Case Index
            Case 0
                'ESTADO
                PL1.Tipo = crPLTPTabela
                PL1.Titulo = "Estados"
                PL1.Sql = "ESTADO"
            Case 1
                'Pessoa Normas Regulamentadoras
                PL1.Tipo = crPLTPTabela
                PL1.Campo1 = "cadCodDetAssunto"
                PL1.Campo2 = "cadDenominacao"
                PL1.Titulo = "Normas Reguladoras"
                PL1.Sql = "NORREGUL"
            Case 2
                PL1.Tipo = crPLTPTabela
                PL1.Titulo = "Treinamentos, Capacitações e Exercícios Simulados"
                PL1.Sql = "TRCAEXSI"
            ' The three instructor buttons share one list, filtered to the current course company.
            ' Only the button index decides which instructor slot is filled.
            Case 3, 4, 5 'Pessoa Instrutor 
                With PL1
                    .Tipo = crPLTPMatriz
                    .Titulo = "Instrutores"
                    .Campo1 = "itrCodInstrutor"
                    .Campo2 = "itrNome"
                    ' Single quotes in P_EmpCurso are doubled so the value stays inside the SQL
                    ' literal: A'B becomes 'A''B'.
                    .Sql = "TRN_INSTRUTOR WHERE itrCodEmpresa" & " = " & "'" & Replace(P_EmpCurso, "'", "''") & "'"
                    .SqlOrdCod = "ORDER BY itrCodInstrutor ASC"
                    .SqlOrdAlfa = "ORDER BY itrCodInstrutor ASC"
                End With
        End Select

        ' The list opens here, and the user's choice or cancel is handled in PL1_Change.
        PL1.Ativa()
    End Sub
    ''' <summary>
    ''' Forwards selector errors to the shared error display with style 16 and the selector's own
    ''' error type.
    ''' </summary>
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim xErro As Short
        Dim xDesc As String
        'Rotina Chamada em Caso de Erro
        xErro = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
    End Sub
    ''' <summary>
    ''' Runs when the person selector finishes. On success it copies the person and matricula keys
    ''' into O_SAU's tnr fields, rebuilds the tree and enables Insert. On failure it stores -1
    ''' sentinels and clears the whole screen, tree included, through sMostraTelaDP(2).
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        'Rotina para retorno das informações
        DoEvents6()
        If Status = True Then
            llCodPessoa = CRMATR1.CR_oCodPessoa

            O_SAU.P_tnrCodPessoa = llCodPessoa
            O_SAU.P_tnrNroFilial = CRMATR1.CR_oNroFilial
            O_SAU.P_tnrMatricula = CRMATR1.CR_oMatricula
            O_SAU.P_tnrCodAgrupMatr = CRMATR1.CR_oCodAgrupMatr

            sBuscaDepend()

            'Libera o Botao para Incluir 'Novo
            CRTBAR1.CR_SetBotao((crCODigo), crENABLED)
        Else
            'Erro
            llCodPessoa = -1
            O_SAU.P_tnrCodPessoa = -1
            O_SAU.P_tnrMatricula = -1
            O_SAU.P_tnrNroFilial = 0
            sMostraTelaDP(2)
        End If

    End Sub
    ''' <summary>
    ''' Dispatches on the toolbar button key. An error in any branch jumps to TrataErro, which shows
    ''' the error and resumes at Sair so the hourglass pointer is always reset.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        'Rotina Padrao de Tratamento da Toolbar
        On Error GoTo TrataErro

        Select Case Button.Key
            Case "SAI"

                ' Leaving during an unsaved include or edit asks first. An answer of 6 presses
                ' Cancel instead of closing, so the form stays open with the stored record
                ' reloaded. Any other answer closes the form and drops the changes.
                If lfModoEdicao <> INATIVO Then
                    If oErr.CR_Msg(1, 36, "Aviso") = 6 Then
                        'Rotina para desfazer qualquer inclusao
                        CRTBAR1.CR_ClicaBotao(crCANCELA)
                        Exit Sub
                    End If
                End If

                Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' Include needs the include privilege. sMostraTelaDP(1) then fetches the next
                ' sequence and clears the form.
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crINCLUIR, 0) = crFALSO Then Exit Sub

                'Rotina para Inclusao de Codigo
                Call sMostraTelaDP(1)

                'Habilita os comandos
                txCodNorma.Enabled = crVERDADEIRO
            Case "SALVA" 'Botao Gravar 

                ' Saving checks the include privilege for edits as well as inserts. With the mode
                ' idle there is nothing to save.
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crINCLUIR, 0) = crFALSO Then Exit Sub

                If lfModoEdicao = INATIVO Then Exit Sub

                ' The sequence must be a positive number. "abc", "0" and "-3" are all rejected,
                ' and focus returns to the field.
                If Not (IsNumeric6(txNroSeqlC.Text)) Or Val(txNroSeqlC.Text) <= 0 Then
                    oErr.CR_Msg(13, 64, "Crítica")
                    txNroSeqlC.SetFocus()
                    Exit Sub
                End If

                If Trim(txCodNorma.Text) = "" Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    txCodNorma.SetFocus()
                    Exit Sub
                End If

                If Trim(txDenomC.Text) = "" Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    txDenomC.SetFocus()
                    Exit Sub
                End If

                ' The date is optional; only a filled mask is checked as a date.
                If GetTextBoxValue(txeDataC) <> "" Then
                    If Not IsDate6(txeDataC.FormattedText) Then
                        oErr.CR_Msg(22, 64, "Crítica")
                        txeDataC.SetFocus()
                        Exit Sub
                    End If
                End If

                ' An empty workload is saved as 0, while non-numeric text is rejected.
                If Trim(txCargaHorC.Text) = "" Then
                    txCargaHorC.Text = 0
                ElseIf Not (IsNumeric6(txCargaHorC.Text)) Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    txCargaHorC.SetFocus()
                    Exit Sub
                End If

                ' The state is upper-cased and must have a description in the ESTADO table. An
                ' empty state passes.
                If Trim(txEstadoC.Text) <> "" Then
                    txEstadoC.Text = UCase(txEstadoC.Text)
                    If oModObj.CR_fGetDescrCarac("ESTADO", txEstadoC.Text) = "" Then
                        oErr.CR_Msg(24, 64, "Crítica")
                        txEstadoC.SetFocus()
                        Exit Sub
                    End If
                End If

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                With Me.oTreinNr

                    .CodPessoa = llCodPessoa
                    .NroSequencial = txNroSeqlC.Text
                    .CodNorRegul = txCodNorma.Text
                    .Denominacao = txDenomC.Text

                    ' IntExt is 1 when the first location option is set and 2 otherwise.
                    ' sMostraTelaDP maps it back with opLocal(IntExt - 1).
                    .IntExt = If(opLocal(0).Value, 1, 2)
                    .Entidade = txEntidadeC.Text
                    .cidade = txCidadeC.Text
                    .Estado = txEstadoC.Text
                    .Data = txeDataC.FormattedText
                    .codTreiCap = txcodTreiCap.Text
                    .CargaHorariaDec = txCargaHorC.Text


                    ' Each option group stores the 1-based position of its first checked button,
                    ' or 0 when none is checked. The reload in sMostraTelaDP uses the same mapping
                    ' in reverse.
                    If opModTreiCap(0).Value Then
                        .modTreiCap = 1
                    ElseIf opModTreiCap(1).Value Then
                        .modTreiCap = 2
                    ElseIf opModTreiCap(2).Value Then
                        .modTreiCap = 3
                    Else
                        .modTreiCap = 0
                    End If

                    If opTpTreiCap(0).Value Then
                        .tpTreiCap = 1
                    ElseIf opTpTreiCap(1).Value Then
                        .tpTreiCap = 2
                    ElseIf opTpTreiCap(2).Value Then
                        .tpTreiCap = 3
                    ElseIf opTpTreiCap(3).Value Then
                        .tpTreiCap = 4
                    ElseIf opTpTreiCap(4).Value Then
                        .tpTreiCap = 5
                    Else
                        .tpTreiCap = 0
                    End If

                    ' The observation is split into four 250-character pieces. A 600-character
                    ' text gives 250, 250, 100 and an empty piece, and characters past 1000 are
                    ' not copied.
                    .Observacao = Mid(txObservacaoC.Text, 1, 250)
                    .Observacao1 = Mid(txObservacaoC.Text, 251, 250)
                    .Observacao2 = Mid(txObservacaoC.Text, 501, 250)
                    .Observacao3 = Mid(txObservacaoC.Text, 751, 250)

                    .CodInstrutor1 = txCodInstrutor1.Text
                    .CodInstrutor2 = txCodInstrutor2.Text
                    .CodInstrutor3 = txCodInstrutor3.Text

                    .Salva(lfModoEdicao)

                    ' Retorno above 2 is shown as a message number, and 1 or 2 returns without a
                    ' message. Both cases skip the audit and go back to browsing, reloading the
                    ' stored record through sMostraTelaDP(4).
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                        sMostraTelaDP(4)
                        Exit Sub
                    ElseIf .Retorno <> 0 Then
                        sMostraTelaDP(4)
                        Exit Sub
                    End If

                End With

                ' The audit runs only after a successful save. It must come before
                ' sMostraTelaDP(3), because that call resets lfModoEdicao and the Inclui/Edita
                ' choice depends on it.
                oAudit.CR_Registra("Treinamento NR/" & If(lfModoEdicao = crtInsere, "Inclui", "Edita") & "/Matr./Cód.: " & _
                                   CStr(O_SAU.P_tnrMatricula) & "/" & txCodNorma.Text)
                sMostraTelaDP(3)
                ' The date mask is set again after the screen has been reloaded.
                txeDataC.Mask = "##/##/####"

            Case "EXCLUI"
                'Rotina para excluir um inscrito
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEXCLUIR, 0) = crFALSO Then Exit Sub
                ' Nothing is deleted when no record sequence is shown.
                If Trim(txNroSeqlC.Text) = "" Then Exit Sub

                ' The delete runs only when the confirmation returns 6. Afterwards the tree is
                ' rebuilt from the database.
                If oErr.CR_Msg(12, 292, "Exclusão") = 6 Then
                    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                    With Me.oTreinNr
                        .CodPessoa = llCodPessoa
                        .NroSequencial = txNroSeqlC.Text
                        .Exclui()

                        oAudit.CR_Registra("Treinamento NR/Exclui/Matr./Cód.: " & _
                                           CStr(O_SAU.P_tnrMatricula) & "/" & txNroSeqlC.Text)

                        sBuscaDepend()

                        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                    End With
                End If

            ' Cancel restores the browsing buttons and reloads the stored record, which overwrites
            ' unsaved edits.
            Case "CANCELA"
                sMostraTelaDP(4)
            Case "IMPRIME"
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crIMPRIMIR, 0) = crFALSO Then Exit Sub

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                ' The print form opens modeless (0), so this form stays usable behind it.
                f76TreinamentoNRImprime.Show(0, Nothing)

                DoEvents6()

                Me.Refresh()

                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault


        End Select

Sair:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Shows the error and resumes at Sair, so the hourglass pointer is reset.
TrataErro:
        Dim xErro As Short

        xErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sair
    End Sub
    ''' <summary>
    ''' Sets up the toolbar and privileges and binds the data objects to the HSIS connection. The
    ''' screen starts idle with the data frame disabled. The MATRIC selector is configured for
    ''' normal registrations of employees in any situation and then started. If CR_fStartMATRIC
    ''' returns False, or any step raises an error, the form unloads.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon
        Me.Left = 45
        Me.Top = 45

        '---------------------------------------------------------------------------------

        CRTBAR1.CR_MostraTitulo((HSIS.MostraTituloTBar))
        CRTBAR1.CR_SetBarra("2222201")
        '---------------------------------------------------------------------------------

        lfModoEdicao = INATIVO

        'Variaveis de Seguranca
        lsUsrPrivInd = O_SAU.O_Priv.CadTrNRs

        ' lfLoading stays set until a sMostraTelaDP path clears it, so Change events fired during
        ' loading do not switch to edit mode.
        lfLoading = VERDADEIRO

        frDados.Enabled = crFALSO
        cmdPlist(1).Enabled = crFALSO
        txCodNorma.Enabled = crFALSO

        On Error GoTo TrataErro:
        lblCodTreiCap.Caption = ""
        lblCodInstr1.Caption = ""
        lblCodInstr2.Caption = ""
        lblCodInstr3.Caption = ""
        cmdDocumentos.Visible = crVERDADEIRO

        oMte = New oMatrExterna

        oTreinNr = New oTreinNr
        oTreinNr.TipoBanco = HSIS.BDClasse
        oMte.BD = HSIS.BDConexao
        oTreinNr.BD = HSIS.BDConexao
        ' No person is selected yet.
        O_SAU.P_tnrCodPessoa = -1

        With MATRIC
            .Cadastro = crCadastro_Normal
            .Pessoa = crzTrabalhador
            .Situacao = crTodasSit
            .PermiteSelecao = crVERDADEIRO
        End With

        ' The form stays open only when the selector started.
        If CR_fStartMATRIC(CRMATR1) Then Exit Sub

        Unload6(Me)
        Exit Sub

TrataErro:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca")

        Unload6(Me)
    End Sub
    ''' <summary>
    ''' Only toggles the mouse pointer; errors are ignored.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Clicking a location option counts as an edit, like the other field changes.
    ''' </summary>
    Private Sub opLocal_Click(ByRef Index As Short) 'Click
        Call sSetTelaEdit()
    End Sub
    ''' <summary>
    ''' Rebuilds the tree for llCodPessoa. It clears the nodes, lists all of the person's records
    ''' with TotalSet and MontaSet, and adds a root "Root" node with one child per record. Each
    ''' child has key "N" plus the sequence, text "code - name", and a Tag holding the sequence,
    ''' which TWNrs_NodeClick reads back. When the first MontaSet returns non-zero the tree stays
    ''' empty with no root. Insert is enabled in either case.
    ''' </summary>
    Private Sub sBuscaDepend()
        Dim ITEM As String

        ITEM = ""
        Dim LItem As String
        LItem = ""


        On Error GoTo TrataErro:

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With TWNrs
            .Nodes.Clear()
            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .ImageList = MDISaude.ImageList1
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
        End With

        With Me.oTreinNr
            .CodPessoa = llCodPessoa

            .TotalSet = crVERDADEIRO
            .MontaSet()

            If .Retorno = 0 Then

                Dim postavarChave As String
                postavarChave = "Root"
                Dim postavarImagem As Object
                postavarImagem = 0
                Dim PostavarItem As VB6Node
                PostavarItem = TWNrs.Nodes.Add(Nothing, MSComctlLib.TreeRelationshipConstants.tvwNext, postavarChave, "Treinamentos em NRs", postavarImagem, 0)
                PostavarItem.Image = 14
                PostavarItem.Expanded = True

                ' The current record is added before LeProximo is called, so the record MontaSet
                ' loaded becomes the first child. The loop ends at the first non-zero Retorno.
                While True

                    With Me.oTreinNr

                        ITEM = "N" & CStr(.NroSequencial)

                        Dim postavar As VB6Node
                        postavar = TWNrs.Nodes.Add(postavarChave, MSComctlLib.TreeRelationshipConstants.tvwChild, ITEM, .CodNorRegul & " - " & .Denominacao, 0, 0)
                        postavar.Tag = CStr(.NroSequencial)
                        postavar.Image = 13
                        postavar.Expanded = True

                        .LeProximo()

                        If .Retorno <> 0 Then Exit While

                    End With
                End While

                ' A node is selected only when the tree holds more than the root.
                If TWNrs.Nodes.Count > 1 Then
                    TWNrs.SelectedItem = TWNrs.Nodes(1)
                End If

                TWNrs.SetFocus()
            End If
        End With

        CRTBAR1.CR_SetBotao((crINSIRE), (crENABLED))


        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca")
    End Sub
    ''' <summary>
    ''' Enables or disables Cancel, Save, Insert and Delete together, according to pModo.
    ''' </summary>
    Private Sub sSetTela(ByVal pModo As Boolean)
        Dim ctltela As Short
        Dim lITem As Integer

        If pModo = crVERDADEIRO Then
            CRTBAR1.CR_SetBotao((crCANCELA), (crENABLED))
            CRTBAR1.CR_SetBotao((crGRAVA), (crENABLED))
            CRTBAR1.CR_SetBotao((crINSIRE), (crENABLED))
            CRTBAR1.CR_SetBotao((crEXCLUI), (crENABLED))
        Else
            CRTBAR1.CR_SetBotao((crCANCELA), (crDISABLED))
            CRTBAR1.CR_SetBotao((crGRAVA), (crDISABLED))
            CRTBAR1.CR_SetBotao((crINSIRE), (crDISABLED))
            CRTBAR1.CR_SetBotao((crEXCLUI), (crDISABLED))
        End If
    End Sub
    ''' <summary>
    ''' Switches the screen state. 1 prepares an insert, 2 clears everything after a failed
    ''' selection, 5 clears the form but keeps the tree, 4 cancels, and 3 follows a save. Case 4
    ''' (with a sequence), case 3 after an edit, and any other value such as 0 from a node click
    ''' fall through to the load block below. That block reads one record by llCodPessoa and the
    ''' sequence in txNroSeqlC.
    ''' </summary>
    Private Sub sMostraTelaDP(ByRef pOper As Short)
        Dim pCampoCor As String
        Dim LRegistro As Short


        On Error GoTo TrataErro

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass


        Select Case pOper
            Case 1
                'Rotina para Inclusao
                LRegistro = oTreinNr.BuscaProxRegistro(llCodPessoa)

                CRTBAR1.CR_SetBotao((crCANCELA), (crENABLED))
                CRTBAR1.CR_SetBotao((crGRAVA), (crENABLED))
                CRTBAR1.CR_SetBotao((crINSIRE), (crDISABLED))
                CRTBAR1.CR_SetBotao((crEXCLUI), (crDISABLED))

                ' The mode is set before the fields are cleared. With the mode at crtInsere,
                ' sSetTelaEdit ignores the Change events the clears raise.
                lfModoEdicao = crtInsere
                lfLoading = VERDADEIRO
                txNroSeqlC.Enabled = crVERDADEIRO
                txNroSeqlC.Text = LRegistro
                txCodNorma.Text = ""
                txDenomC.Text = ""
                opLocal.Item(0).Value = VERDADEIRO
                txEntidadeC.Text = ""
                txCidadeC.Text = ""
                txEstadoC.Text = ""
                txCargaHorC.Text = ""
                txeDataC.Text = ""
                txObservacaoC.Text = ""
                txcodTreiCap.Text = ""
                opModTreiCap(0).Value = crFALSO
                opModTreiCap(1).Value = crFALSO
                opModTreiCap(2).Value = crFALSO
                opTpTreiCap(0).Value = crFALSO
                opTpTreiCap(1).Value = crFALSO
                opTpTreiCap(2).Value = crFALSO
                opTpTreiCap(3).Value = crFALSO
                opTpTreiCap(4).Value = crFALSO
                txCodInstrutor1.Text = ""
                lblCodInstr1.Caption = ""
                txCodInstrutor2.Text = ""
                lblCodInstr2.Caption = ""
                txCodInstrutor3.Text = ""
                lblCodInstr3.Caption = ""

                lfLoading = crFALSO


                ' The tree is disabled during an insert so a node click cannot replace the new
                ' record.
                TWNrs.Enabled = crFALSO
                frDados.Enabled = VERDADEIRO
                cmdPlist(1).Enabled = VERDADEIRO
                txCodNorma.Enabled = VERDADEIRO
                cmdDocumentos.Enabled = crFALSO

                txNroSeqlC.SetFocus()
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub

            ' No person is selected: the tree is emptied and all four edit buttons are disabled.
            Case 2
                lfLoading = VERDADEIRO
                TWNrs.Nodes.Clear()
                frDados.Enabled = crFALSO
                txNroSeqlC.Text = ""
                txCodNorma.Text = ""
                txDenomC.Text = ""
                opLocal.Item(0).Value = VERDADEIRO
                txEntidadeC.Text = ""
                txCidadeC.Text = ""
                txEstadoC.Text = ""
                txCargaHorC.Text = ""
                txeDataC.Text = ""
                txObservacaoC.Text = ""
                txcodTreiCap.Text = ""
                opModTreiCap(0).Value = crFALSO
                opModTreiCap(1).Value = crFALSO
                opModTreiCap(2).Value = crFALSO
                opTpTreiCap(0).Value = crFALSO
                opTpTreiCap(1).Value = crFALSO
                opTpTreiCap(2).Value = crFALSO
                opTpTreiCap(3).Value = crFALSO
                opTpTreiCap(4).Value = crFALSO
                txCodInstrutor1.Text = ""
                lblCodInstr1.Caption = ""
                txCodInstrutor2.Text = ""
                lblCodInstr2.Caption = ""
                txCodInstrutor3.Text = ""
                lblCodInstr3.Caption = ""

                lfModoEdicao = INATIVO

                cmdDocumentos.Enabled = crFALSO

                lfLoading = crFALSO

                CRTBAR1.CR_SetBotao((crCANCELA), (crDISABLED))
                CRTBAR1.CR_SetBotao((crGRAVA), (crDISABLED))
                CRTBAR1.CR_SetBotao((crINSIRE), (crDISABLED))
                CRTBAR1.CR_SetBotao((crEXCLUI), (crDISABLED))

                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub

            ' The root node was clicked. The tree is kept, and only Insert is enabled.
            Case 5
                'LimpaTela
                lfLoading = VERDADEIRO
                frDados.Enabled = crFALSO
                txNroSeqlC.Text = ""
                txCodNorma.Text = ""
                txDenomC.Text = ""
                opLocal.Item(0).Value = VERDADEIRO
                txEntidadeC.Text = ""
                txCidadeC.Text = ""
                txEstadoC.Text = ""
                txCargaHorC.Text = ""
                txeDataC.Text = ""
                txObservacaoC.Text = ""
                txcodTreiCap.Text = ""
                opModTreiCap(0).Value = crFALSO
                opModTreiCap(1).Value = crFALSO
                opModTreiCap(2).Value = crFALSO
                opTpTreiCap(0).Value = crFALSO
                opTpTreiCap(1).Value = crFALSO
                opTpTreiCap(2).Value = crFALSO
                opTpTreiCap(3).Value = crFALSO
                opTpTreiCap(4).Value = crFALSO
                txCodInstrutor1.Text = ""
                lblCodInstr1.Caption = ""
                txCodInstrutor2.Text = ""
                lblCodInstr2.Caption = ""
                txCodInstrutor3.Text = ""
                lblCodInstr3.Caption = ""

                lfModoEdicao = INATIVO

                cmdDocumentos.Enabled = crFALSO

                lfLoading = crFALSO

                CRTBAR1.CR_SetBotao((crINSIRE), (crENABLED))
                CRTBAR1.CR_SetBotao((crEXCLUI), (crDISABLED))
                CRTBAR1.CR_SetBotao((crCANCELA), (crDISABLED))
                CRTBAR1.CR_SetBotao((crGRAVA), (crDISABLED))

                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub

            ' Restores the browsing buttons. With no sequence shown it stops here. Otherwise it
            ' falls through and reloads the stored record, overwriting unsaved changes.
            Case 4
                CRTBAR1.CR_SetBotao((crINSIRE), (crENABLED))
                CRTBAR1.CR_SetBotao((crEXCLUI), (crENABLED))
                CRTBAR1.CR_SetBotao((crCANCELA), (crDISABLED))
                CRTBAR1.CR_SetBotao((crGRAVA), (crDISABLED))

                lfModoEdicao = INATIVO

                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                cmdDocumentos.Enabled = crFALSO
                TWNrs.Enabled = VERDADEIRO
                cmdPlist(0).Enabled = VERDADEIRO
                cmdPlist(1).Enabled = VERDADEIRO
                If txNroSeqlC.Text = "" Then Exit Sub

            ' After a save, a new record needs the tree rebuilt to appear, and the reload is
            ' skipped by jumping to Visibilidade. An edited record is reloaded from the database
            ' so the form shows the stored values, such as the formatted workload.
            Case 3
                CRTBAR1.CR_SetBotao((crINSIRE), (crENABLED))
                CRTBAR1.CR_SetBotao((crEXCLUI), (crENABLED))
                CRTBAR1.CR_SetBotao((crCANCELA), (crDISABLED))
                CRTBAR1.CR_SetBotao((crGRAVA), (crDISABLED))

                TWNrs.Enabled = VERDADEIRO
                cmdDocumentos.Enabled = crFALSO

                If lfModoEdicao = crtInsere Then
                    lfModoEdicao = INATIVO

                    Call sBuscaDepend()
                    GoTo Visibilidade
                Else
                    'Apenas Selecionou Para Apresentar
                    lfModoEdicao = INATIVO
                End If
        End Select


        ' This is the load block. lfLoading keeps the field writes from triggering edit mode, and
        ' TotalSet False makes MontaSet fetch just this one record.
        lfLoading = VERDADEIRO

        frDados.Enabled = VERDADEIRO

        ' Val gives 0 for empty or non-numeric text.
        UltSeqSel = Val(txNroSeqlC.Text)

        With oTreinNr
            .CodPessoa = llCodPessoa
            .NroSequencial = Val(txNroSeqlC.Text)


            .TotalSet = crFALSO
            .MontaSet()

            If .Retorno = 0 Then
                txNroSeqlC.Text = CStr(.NroSequencial)
                txCodNorma.Text = .CodNorRegul
                txDenomC.Text = .Denominacao
                ' IntExt 1 or 2 selects option 0 or 1, the inverse of the save mapping.
                opLocal.Item(.IntExt - 1).Value = VERDADEIRO
                txEntidadeC.Text = .Entidade
                txCidadeC.Text = .cidade
                txEstadoC.Text = .Estado
                txeDataC.Text = .Data
                ' The workload is shown with two decimals and thousands grouping in the current
                ' culture's separators; 1234.5 shows as 1,234.50 or 1.234,50.
                txCargaHorC.Text = Format6(.CargaHorariaDec, "#,##0.00", 0, 0)
                ' The four stored pieces are joined back into one text.
                txObservacaoC.Text = .Observacao & .Observacao1 & .Observacao2 & .Observacao3
                txcodTreiCap.Text = .codTreiCap
                ' The training type and instructor descriptions are looked up again from their
                ' codes instead of being read from the record.
                lblCodTreiCap.Caption = oModObj.CR_fGetDescrCarac("TRCAEXSI", txcodTreiCap.Text)
                If .modTreiCap = 1 Then
                    opModTreiCap(0).Value = True
                ElseIf .modTreiCap = 2 Then
                    opModTreiCap(1).Value = True
                ElseIf .modTreiCap = 3 Then
                    opModTreiCap(2).Value = True
                Else
                    ' A code outside 1 to 3 leaves every button in the group unchecked. The type
                    ' group below works the same way with 1 to 5.
                    opModTreiCap(0).Value = False
                    opModTreiCap(1).Value = False
                    opModTreiCap(2).Value = False
                End If

                If .tpTreiCap = 1 Then
                    opTpTreiCap(0).Value = True
                ElseIf .tpTreiCap = 2 Then
                    opTpTreiCap(1).Value = True
                ElseIf .tpTreiCap = 3 Then
                    opTpTreiCap(2).Value = True
                ElseIf .tpTreiCap = 4 Then
                    opTpTreiCap(3).Value = True
                ElseIf .tpTreiCap = 5 Then
                    opTpTreiCap(4).Value = True
                Else
                    opTpTreiCap(0).Value = False
                    opTpTreiCap(1).Value = False
                    opTpTreiCap(2).Value = False
                    opTpTreiCap(3).Value = False
                    opTpTreiCap(4).Value = False
                End If
                txCodInstrutor1.Text = .CodInstrutor1
                lblCodInstr1.Caption = oModObj.CR_f77GetNomeInstrutor(P_EmpCurso, txCodInstrutor1.Text)
                txCodInstrutor2.Text = .CodInstrutor2
                lblCodInstr2.Caption = oModObj.CR_f77GetNomeInstrutor(P_EmpCurso, txCodInstrutor2.Text)
                txCodInstrutor3.Text = .CodInstrutor3
                lblCodInstr3.Caption = oModObj.CR_f77GetNomeInstrutor(P_EmpCurso, txCodInstrutor3.Text)

                cmdDocumentos.Enabled = crVERDADEIRO

            Else
                ' When the record is not found, control goes to Fim. This skips the selector
                ' unlock and the field enabling, and the fields keep their earlier contents.
                GoTo Fim
            End If

        End With

' Unlocks the selector that sSetTelaEdit locked. The sequence becomes read-only because it is the
' record's key, while the norm code stays editable.
Visibilidade:
        CRMATR1.CR_iBloqueado = False
        txNroSeqlC.Enabled = crFALSO
        cmdPlist(0).Enabled = VERDADEIRO
        cmdPlist(1).Enabled = VERDADEIRO
        txCodNorma.Enabled = VERDADEIRO
' Every path that reaches Fim clears lfLoading.
Fim:
        lfLoading = crFALSO

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

' When CR_TrataErros returns 5, execution resumes at the statement after the failing one.
' Otherwise the routine ends with the pointer reset.
TrataErro:
        Dim xErro As Short

        xErro = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If xErro = 5 Then
            Resume Next
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
        Resume
    End Sub
    Private Sub opModTreiCap_Click(ByRef Index As Short) 'Click
        Call sSetTelaEdit()
    End Sub
    Private Sub opTpTreiCap_Click(ByRef Index As Short) 'Click
        Call sSetTelaEdit()
    End Sub

    ''' <summary>
    ''' Status False means the list was cancelled: the fields for that index are cleared, with index
    ''' 8 clearing the training type like index 2. Status True copies the code from Retorno1 and the
    ''' description from Retorno2. Each write fires a Change event, so a pick marks a browsed record
    ''' as edited through sSetTelaEdit.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change 'Change
        If Status = crFALSO Then
            Select Case Indice
                Case 0
                    'Estado
                    txEstadoC.Text = ""
                Case 1
                    'Pessoa Normas Regulamentadoras
                    txCodNorma.Text = ""
                    txDenomC.Text = ""
                Case 2
                    'Tipo Treinamento/Capacitação
                    txcodTreiCap.Text = ""
                    lblCodTreiCap.Caption = ""
                Case 3
                    txCodInstrutor1.Text = ""
                    lblCodInstr1.Caption = ""
                Case 4
                    txCodInstrutor2.Text = ""
                    lblCodInstr2.Caption = ""
                Case 5
                    txCodInstrutor3.Text = ""
                    lblCodInstr3.Caption = ""
                Case 8
                    txcodTreiCap.Text = ""
                    lblCodTreiCap.Caption = ""

            End Select
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        If Status = crVERDADEIRO Then
            Select Case Indice
                Case 0
                    'Estado
                    txEstadoC.Text = PL1.Retorno1
                Case 1
                    'Norma Regulamentadora
                    txCodNorma.Text = PL1.Retorno1
                    txDenomC.Text = PL1.Retorno2
                Case 2
                    'Tipo Treinamento/Capacitação
                    txcodTreiCap.Text = PL1.Retorno1
                    lblCodTreiCap.Caption = PL1.Retorno2
                Case 3
                    'Instrutores
                    txCodInstrutor1.Text = PL1.Retorno1
                    lblCodInstr1.Caption = PL1.Retorno2
                Case 4
                    'Instrutores
                    txCodInstrutor2.Text = PL1.Retorno1
                    lblCodInstr2.Caption = PL1.Retorno2
                Case 5
                    'Instrutores
                    txCodInstrutor3.Text = PL1.Retorno1
                    lblCodInstr3.Caption = PL1.Retorno2
            End Select
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' A click on the root clears the form through sMostraTelaDP(5). A click on a record reads the
    ''' sequence from Tag and splits the text at its first hyphen for immediate display, then
    ''' sMostraTelaDP(0) reloads the full record. "NR10 - Eletricidade" has its hyphen at position 6
    ''' and gives "NR10 " and " Eletricidade", spaces kept, until the reload replaces them. On Error
    ''' Resume Next continues past any failing step.
    ''' </summary>
    Private Sub TWNrs_NodeClick(ByVal Node As VB6Node) Handles TWNrs.NodeClick

        Dim lPrimeiroHifen As Short

        On Error Resume Next

        If Node.Parent Is Nothing Then
            Call sMostraTelaDP(5)
        Else
            ' lfLoading is set before the writes so they do not mark an edit; the load block
            ' clears it at Fim.
            lfLoading = VERDADEIRO
            txNroSeqlC.Text = CShort(Node.Tag)
            lPrimeiroHifen = InStr(Node.Text, "-") 'Buscando pelo - para pegar o cod. da Norma
            txCodNorma.Text = Strings.Left(Node.Text, lPrimeiroHifen - 1)
            txDenomC.Text = Mid(Node.Text, lPrimeiroHifen + 1)
            CRTBAR1.CR_SetBotao(crEXCLUI, crENABLED)

            Call sMostraTelaDP(0)
        End If
    End Sub
    Private Sub txCargaHorC_Change() Handles txCargaHorC.Change 'Change
        Call sSetTelaEdit()
    End Sub
    ''' <summary>
    ''' A typed '.' (46) becomes ',' (44), so the decimal separator entered is a comma. Enter (13)
    ''' replaces non-numeric text with 0 and formats the value to two decimals.
    ''' </summary>
    Private Sub txCargaHorC_KeyPress(ByRef KeyAscii As Short) Handles txCargaHorC.KeyPress 'KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
        If KeyAscii = 13 Then
            If Not (IsNumeric6(txCargaHorC.Text)) Then txCargaHorC.Text = 0
            txCargaHorC.Text = Format6(txCargaHorC.Text, "#,##0.00", 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' Formats the workload on every focus loss, the same way Enter does.
    ''' </summary>
    Private Sub txCargaHorC_LostFocus() Handles txCargaHorC.LostFocus 'LostFocus

        txCargaHorC.Text = Format6(txCargaHorC.Text, "#,##0.00", 0, 0)

    End Sub
    Private Sub txCidadeC_Change() Handles txCidadeC.Change 'Change
        Call sSetTelaEdit()
    End Sub
    Private Sub txCodInstrutor1_Change() Handles txCodInstrutor1.Change 'Change
        Call sSetTelaEdit()
    End Sub
    Private Sub txCodInstrutor2_Change() Handles txCodInstrutor2.Change 'Change
        Call sSetTelaEdit()
    End Sub
    Private Sub txCodInstrutor3_Change() Handles txCodInstrutor3.Change 'Change
        Call sSetTelaEdit()
    End Sub
    Private Sub txCodNorma_Change() Handles txCodNorma.Change 'Change
        Call sSetTelaEdit()
    End Sub
    Private Sub txcodTreiCap_Change() Handles txcodTreiCap.Change 'Change
        Call sSetTelaEdit()
    End Sub
    Private Sub txDenomC_Change() Handles txDenomC.Change 'Change
        Call sSetTelaEdit()
    End Sub
    ''' <summary>
    ''' The first user change while a record is browsed switches to edit mode 2. Only Save and
    ''' Cancel stay enabled, and the selector is locked so the person cannot change mid-edit. The
    ''' call does nothing while lfLoading is set or during an insert, where sMostraTelaDP(1) has
    ''' already set the buttons.
    ''' </summary>
    Private Sub sSetTelaEdit()
        If lfLoading = crFALSO AndAlso lfModoEdicao <> crtInsere Then
            lfModoEdicao = crtEditavel
            CRTBAR1.CR_SetBotao((crEXCLUI), (crDISABLED))
            CRTBAR1.CR_SetBotao((crCANCELA), (crENABLED))
            CRTBAR1.CR_SetBotao((crINSIRE), (crDISABLED))
            CRTBAR1.CR_SetBotao((crGRAVA), (crENABLED))
            CRMATR1.CR_iBloqueado = True
        End If
    End Sub
    Private Sub txeDataC_Change() Handles txeDataC.Change 'Change
        Call sSetTelaEdit()
    End Sub
    Private Sub txEntidadeC_Change() Handles txEntidadeC.Change 'Change
        Call sSetTelaEdit()
    End Sub
    Private Sub txEstadoC_Change() Handles txEstadoC.Change 'Change
        Call sSetTelaEdit()
    End Sub
    ''' <summary>
    ''' Enter in the state field runs the same state check that Save does.
    ''' </summary>
    Private Sub txEstadoC_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txEstadoC.KeyDown 'KeyDown
        If KeyCode = 13 Then
            If Trim(txEstadoC.Text) <> "" Then
                txEstadoC.Text = UCase(txEstadoC.Text)
                If oModObj.CR_fGetDescrCarac("ESTADO", txEstadoC.Text) = "" Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    txEstadoC.SetFocus()
                    Exit Sub
                End If
            End If
        End If
    End Sub
    Private Sub txObservacaoC_Change() Handles txObservacaoC.Change 'Change
        Call sSetTelaEdit()
    End Sub

    ''' <summary>
    ''' InitializeComponents runs the designer setup and then groups the numbered controls into
    ''' control arrays. The Index received by event handlers is the position in these arrays:
    ''' opTpTreiCap(4) is opTpTreiCap_004, while cmdPlist(0) is cmdPlist_001 because that array
    ''' lists _001 first.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_001, cmdPlist_000})
        opLocal = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opLocal_000, opLocal_001})
        opModTreiCap = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opModTreiCap_000, opModTreiCap_001, opModTreiCap_002})
        opTpTreiCap = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTpTreiCap_000, opTpTreiCap_001, opTpTreiCap_002, opTpTreiCap_003, opTpTreiCap_004})
        Me.ObjectIsInitializing = False
    End Sub
End Class
