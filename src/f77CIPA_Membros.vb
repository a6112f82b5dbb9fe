' Maintains the members of the CIPA currently held in O_SAU: a grid lists every member, clicking a
' row loads that member into the edit panel, and the toolbar includes, saves or deletes through
' oCIPAM. sCarregaMatriculas walks oCIPAM's record set and calls sBuscaPessoa, which uses oMat to
' turn each CodPessoa into a matricula and a name. The selected person is shared through
' lCodPessoa and lMatricula, which are set by grid_Click, CRMATR1_Resposta and sBuscaPessoa, where
' -1 means none. lfModoEdicao = 1 (set by INCLUI) makes SALVA insert, and lfLoading keeps the
' change handlers from enabling Salva while code fills the controls. Form_Load must create oMat
' and oCIPAM before the grid is loaded.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports VBLibrary
Imports ADODB
Imports CRToolBar80.crEnumTBBotoes
Imports CRToolBar80.crEnumTBBotaoStatus
Imports CRSelMat80.crEnumTipoCadastro
Imports CRSelMat80.crEnumTipoPessoa
Imports CRSelMat80.crEnumUltimaSituacao
Friend Class f77CIPA_Membros
    Inherits VBLibrary.VB6Form
    '- Form padrão para formulários de cadastro, com seleção de matrículas e operações de inclusão, edição, exclusão e consulta de um membro da CIPA
    '- Variável de controle de cancelamento/erro
    Dim lfCancela As Short
    ''' <summary>
    ''' 1 while a new member is being included, 0 otherwise; it is passed to Salva and chooses the
    ''' audit wording.
    ''' </summary>
    Dim lfModoEdicao As Short
    ''' <summary>
    ''' True while code writes into the panel, so that the Change and Click handlers leave the
    ''' toolbar alone.
    ''' </summary>
    Dim lfLoading As Boolean
    '- Objeto de acesso aos dados
    Dim oCIPAM As o76CIPAMembros
    ''' <summary>
    ''' Resolves a CodPessoa into its external matricula and full name for the grid.
    ''' </summary>
    Dim oMat As oMatrExterna

    ''' <summary>
    ''' -1 in either field means no person is selected; SALVA and EXCLUI then stop with message 190.
    ''' </summary>
    Dim lMatricula As Integer, lCodPessoa As Integer
    Dim sNomePessoa As String = ""

    ''' <summary>
    ''' The chosen code and description come back in PL1_Change, which also resets the hourglass set
    ''' here; PL1_TrapError resets it on failure.
    ''' </summary>
    Private Sub cmdPlist_Click() Handles cmdPlist.Click
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstChar
        PL1.Titulo = "Cargos CIPA"
        PL1.Sql = "CARGOCIP"
        PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Setting Rows to 1 and then to 10 drops every old data row and keeps the header row. The grid
    ''' grows one row at a time, so one blank row always follows the last member. With 9 members,
    ''' nCont reaches 10 &gt; 9, so Rows becomes 11 and row 10 stays empty; grid_Click treats a
    ''' blank column 0 as an empty row.
    ''' </summary>
    Private Sub sCarregaMatriculas()
        On Error GoTo L1
        Dim nCont As Short
        grid.Rows = 1
        grid.Rows = 10
        With oCIPAM
            .CodEmpresa = HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
            .TotalSet = True
            .MontaSet(True)
            nCont = 1
            Do While .Retorno = 0
                grid.Row = nCont
                grid.Col = 0
                ' Overwrites lMatricula, sNomePessoa and lCodPessoa; for a person not found,
                ' column 0 shows -1 and the name is blank.
                Call sBuscaPessoa(.CodPessoa)
                grid.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                grid.Text = lMatricula
                grid.Col = 1
                grid.Text = sNomePessoa
                grid.Col = 2
                grid.Text = oModObj.CR_fGetDescrCarac("CARGOCIP", VB6SpecialMethods.ByVal6(.CodCargoCIPA))
                grid.Col = 3
                ' Column 3 has zero width, set in Form_Load, and holds the key that grid_Click
                ' reads back.
                grid.Text = .CodPessoa
                grid.Col = 4
                grid.Text = .DataFimEstabilidade
                grid.ColAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
                grid.Col = 5
                ' Uses the same codes SALVA writes: 1 and 2 come from opTipoRepr(0), and 3 and 4
                ' from opTipoRepr(1). Any other value leaves the column empty.
                If .ESTipoMembro = 3 Or .ESTipoMembro = 4 Then
                    grid.Text = "Empregador"
                ElseIf .ESTipoMembro = 1 Or .ESTipoMembro = 2 Then
                    grid.Text = "Colaboradores"
                End If
                ' Shows one message box for each incomplete member, so a CIPA with several gaps
                ' prompts several times in a row.
                If .CodCargoCIPA = "" Or .DataFimMandato = "" Or .ESTipoMembro = 0 Then
                    Call VB6Methods.MsgBox6("O cadastro do membro " & sNomePessoa & " está incompleto!", MsgBoxStyle.Information, "Crítica")
                End If
                nCont = nCont + 1
                If nCont > grid.Rows - 1 Then
                    grid.Rows = nCont + 1
                End If
                .LeProximo()
            Loop
        End With
L0:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' The rows written before the error stay in the grid; resuming at L0 restores the pointer.
L1:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Montagem da Grade")
        Resume L0
    End Sub

    ''' <summary>
    ''' On any failure the -1 and "" defaults set below remain, so callers see the person as not
    ''' found.
    ''' </summary>
    Private Sub sBuscaPessoa(ByVal pCodPessoa As Integer)
        On Error Resume Next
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
    ''' Fills the panel for lCodPessoa, with lfLoading raised so the filling does not enable Salva.
    ''' CRMATR1 is locked, so the person, which is the record key, cannot be changed while editing.
    ''' lfModoEdicao is reset only when the record is found.
    ''' </summary>
    Private Sub sBuscaMembro()
        On Error GoTo L1
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        lfLoading = True
        frMembro.Enabled = True
        CRMATR1.CR_iBloqueado = True
        With oCIPAM
            .CodEmpresa = HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
            .CodPessoa = lCodPessoa
            .TotalSet = False
            .MontaSet(True)
            If .Retorno = 0 Then
                Call CRMATR1.CR_SetPessoa(lCodPessoa)
                txCodCargoCIPA.Text = .CodCargoCIPA
                lblCargo.Caption = oModObj.CR_fGetDescrCarac("CARGOCIP", VB6SpecialMethods.ByVal6(.CodCargoCIPA))
                txeDataFimMandato.Text = .DataFimMandato
                txeDataFimEstabil.Text = .DataFimEstabilidade
                txObserv.Text = .Observacao
                ' Reverses the SALVA encoding. Odd codes select opESTipoMembro(0) and even codes
                ' select (1); codes 1 and 2 select opTipoRepr(0), and 3 and 4 select (1). For
                ' example, 4 gives opESTipoMembro(1) with opTipoRepr(1).
                If .ESTipoMembro = 1 Then
                    opESTipoMembro(0).Value = True
                    opTipoRepr(0).Value = True
                ElseIf .ESTipoMembro = 2 Then
                    opESTipoMembro(1).Value = True
                    opTipoRepr(0).Value = True
                ElseIf .ESTipoMembro = 3 Then
                    opESTipoMembro(0).Value = True
                    opTipoRepr(1).Value = True
                ElseIf .ESTipoMembro = 4 Then
                    opESTipoMembro(1).Value = True
                    opTipoRepr(1).Value = True
                Else
                    opESTipoMembro(0).Value = False
                    opESTipoMembro(1).Value = False
                    opTipoRepr(0).Value = False
                    opTipoRepr(1).Value = False
                End If
                lfModoEdicao = 0
            End If
        End With
L0:
        lfLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Dados")
        Resume L0
    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Call oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
    End Sub

    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

        VB6Methods.DoEvents6()

        ' A failed selection clears the person to -1, so SALVA and EXCLUI refuse to run.
        If Status = True Then
            lCodPessoa = CRMATR1.CR_oCodPessoa
            lMatricula = CRMATR1.CR_oMatricula
        Else
            lCodPessoa = -1
            lMatricula = -1
        End If

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L6
        Select Case Button.Key
            Case "SAI"
                Call VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                ' MATRIC is switched to active employees (crMMAtivo), unlike the inactive setting
                ' used in Form_Load, and CRMATR1 is unlocked so a new person can be picked.
                If Not CR_f76ChecaUsrPriv(O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.crINCLUIR, 0) Then Exit Sub
                CRTBAR1.CR_ClicaBotao(crTBCancela)
                lfModoEdicao = 1
                CRTBAR1.CR_SetBotao(crTBExclui, crTBSts_Desabilitado)
                frMembro.Enabled = True
                With MATRIC
                    .Cadastro = crMatricNormal
                    .Pessoa = crFuncionario
                    .Situacao = crMMAtivo
                    .PermiteSelecao = True
                End With
                Call CR_fStartMATRIC(CRMATR1)
                CRMATR1.CR_iBloqueado = False
                CRTBAR1.CR_SetBotao(crTBCancela, crTBSts_Disponivel)

            Case "SALVA"
                ' Edits are also gated on the INCLUIR privilege. The checks run in order and the
                ' first one that fails stops the save: person, cargo, mandate date, stability
                ' date, representation, titular/suplente.
                If Not CR_f76ChecaUsrPriv(O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.crINCLUIR, 0) Then Exit Sub
                '- Validações iniciais
                If lCodPessoa = -1 Then
                    Call oErr.CR_Msg(190, 16, "Crítica")
                    Exit Sub

                ElseIf Trim(txCodCargoCIPA.Text) = "" Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    Call cmdPlist.SetFocus()
                    Exit Sub

                ElseIf Not VB6Methods.IsDate6(txeDataFimMandato.FormattedText) Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    Call txeDataFimMandato.SetFocus()
                    Exit Sub

                ElseIf ((opTipoRepr(0).Value AndAlso Not VB6Methods.IsDate6(txeDataFimEstabil.FormattedText))) Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    Call txeDataFimEstabil.SetFocus()
                    Exit Sub

                ElseIf (Not (opTipoRepr(0).Value) And Not (opTipoRepr(1).Value)) Then
                    Call VB6Methods.MsgBox6("Defina de quem o membro da CIPA é representante!", MsgBoxStyle.Information, "Crítica")
                    Exit Sub

                ElseIf (Not (opESTipoMembro(0).Value) And Not (opESTipoMembro(1).Value)) Then
                    Call VB6Methods.MsgBox6("Defina se o membro da CIPA é titular ou suplente!", MsgBoxStyle.Information, "Crítica")
                    Exit Sub
                End If
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oCIPAM
                    .CodEmpresa = HSIS.CodEmpresa
                    .CodCIPA = O_SAU.P_cipCodCIPA
                    .CodPessoa = lCodPessoa
                    .CodCargoCIPA = txCodCargoCIPA.Text
                    .DataFimMandato = txeDataFimMandato.FormattedText
                    .DataFimEstabilidade = txeDataFimEstabil.FormattedText
                    .Observacao = txObserv.Text
                    ' lfModoEdicao = 1 means a new member is being added: NroSeq, Votos,
                    ' Situacao and ESDataIniEstabilidade are reset and the audit entry says
                    ' "Inclui". Any other value is saved as an edit.
                    If lfModoEdicao = 1 Then
                        .NroSeq = 0
                        .Votos = 0
                        .Situacao = 0
                        .ESDataIniEstabilidade = ""
                    End If
                    ' Builds the code from both option groups. For example, opTipoRepr(1) with
                    ' opESTipoMembro(1) gives 4, which the grid shows as "Empregador".
                    If opTipoRepr(0).Value Then
                        If opESTipoMembro(0).Value Then
                            .ESTipoMembro = 1
                        Else
                            .ESTipoMembro = 2
                        End If
                    Else
                        If opESTipoMembro(0).Value Then
                            .ESTipoMembro = 3
                        Else
                            .ESTipoMembro = 4
                        End If
                    End If
                    Call .BuscaChave()
                    Call .Salva(lfModoEdicao)
                    ' Retorno 0 is success; values 1 and 2 end silently, and values above 2 are
                    ' shown as a message code.
                    If .Retorno = 0 Then
                        ' Must run before sCarregaMatriculas, because that reload overwrites
                        ' lMatricula through sBuscaPessoa. Example text: "Membros da
                        ' CIPA/Inclui/Matr.: 1234".
                        Call oAudit.CR_Registra("Membros da CIPA/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Matr.: " & lMatricula)
                        Call sCarregaMatriculas()
                        CRTBAR1.CR_ClicaBotao(crTBCancela)
                        lfModoEdicao = 0
                    ElseIf .Retorno > 2 Then
                        Call oErr.CR_Msg(.Retorno, 16, "Salva")
                    End If
                End With

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.crEXCLUIR, 0) Then Exit Sub
                If lCodPessoa = -1 Then
                    Call oErr.CR_Msg(190, 16, "Crítica")
                    Exit Sub
                End If
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                ' Deletion proceeds only on a Yes answer; the hourglass set just above is reset at
                ' L5 whatever the answer.
                If oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
                    With oCIPAM
                        .CodEmpresa = HSIS.CodEmpresa
                        .CodCIPA = O_SAU.P_cipCodCIPA
                        .CodPessoa = lCodPessoa
                        Call .Exclui()
                        If .Retorno = 0 Then
                            Call oAudit.CR_Registra("Membros da CIPA/Exclui/Matr.: " & lMatricula)
                            Call sCarregaMatriculas()
                            CRTBAR1.CR_ClicaBotao(crTBCancela)
                            lfModoEdicao = 0

                        End If
                    End With
                End If


            ' Returns the form to its idle state: the panel is empty and disabled, only Inclui is
            ' available, and the mode is 0.
            Case "CANCELA"
                Call sLimpaTela()
                frMembro.Enabled = False
                CRTBAR1.CR_SetBotao(crTBExclui, crTBSts_Desabilitado)
                CRTBAR1.CR_SetBotao(crTBSalva, crTBSts_Desabilitado)
                CRTBAR1.CR_SetBotao(crTBCancela, crTBSts_Desabilitado)
                CRTBAR1.CR_SetBotao(crTBAtualiza, crTBSts_Desabilitado)
                CRTBAR1.CR_SetBotao(crTBInclui, crTBSts_Disponivel)
                lfModoEdicao = 0
        End Select
' Every branch that reaches the end of the Select, including errors through L6, passes here to
' restore the pointer; SAI leaves earlier.
L5:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L6:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L5
    End Sub

    ''' <summary>
    ''' oMat and oCIPAM are created and connected before sCarregaMatriculas uses them. If the
    ''' selector cannot start, the form unloads and lfLoading stays True.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)
        Call CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")
        With stBar
            .Panels(1).Text = O_SAU.P_cipCodCIPA
            .Panels(2).Text = O_SAU.P_cipDenominacao
            .Panels(3).Text = O_SAU.P_cipDataInicio
            .Panels(4).Text = O_SAU.P_cipDataFim
        End With
        '===> Objeto de conexão com o arquivo
        oMat = New oMatrExterna
        With oMat
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        oCIPAM = New o76CIPAMembros
        With oCIPAM
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        lblCargo.Caption = ""
        lfModoEdicao = 0
        lfLoading = True
        lfCancela = 0
        With grid
            .Rows = 10
            .Cols = 6
            .Row = 0
            .Col = 0
            .ColWidth(0) = 800
            .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
            .Text = "Matric."
            .Col = 1
            .ColWidth(1) = 2700
            .Text = "Nome"
            .Col = 2
            .ColWidth(2) = 1500
            .Text = "Cargo"
            .Col = 3
            ' Zero width hides the CodPessoa column while keeping its text readable.
            .ColWidth(3) = 0
            .Text = ""
            .Col = 4
            .ColWidth(4) = 1200
            .Text = "Fim Estab."
            .Col = 5
            .ColWidth(5) = 1400
            .Text = "Representa"
        End With
        ' CR_fStartMATRIC returns False when CRMATR1 cannot be started, which closes the form.
        With MATRIC
            .Cadastro = crMatricNormal
            .Pessoa = crFuncionario
            .Situacao = crMMInativo
            .PermiteSelecao = True
        End With
        If (CR_fStartMATRIC(CRMATR1)) Then
            Call sCarregaMatriculas()
            lfLoading = False
        Else
            Call VB6Methods.Unload6(Me)
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        ' Releases both data objects; errors are ignored so the unload always completes.
        oMat = Nothing
        oCIPAM = Nothing
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub sLimpaTela()
        Call CRMATR1.CR_Reset()
        txCodCargoCIPA.Text = ""
        lblCargo.Caption = ""
        txeDataFimMandato.Text = ""
        txeDataFimEstabil.Text = ""
        opESTipoMembro(0).Value = False
        opESTipoMembro(1).Value = False
        opTipoRepr(0).Value = False
        opTipoRepr(1).Value = False
        txObserv.Text = ""
    End Sub

    Private Sub grid_Click() Handles grid.Click
        With grid
            .Col = 0
            ' A blank matricula marks an empty row, and clicking it cancels any current selection.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(crTBCancela)
                Exit Sub
            End If
            .Col = 3
            ' Rows that contain data always hold CodPessoa in column 3, so CInt gets a number.
            ' Salva stays disabled until the user changes a field.
            lCodPessoa = CInt(.Text)
            Call sBuscaMembro()
            CRTBAR1.CR_SetBotao(crTBExclui, crTBSts_Disponivel)
            CRTBAR1.CR_SetBotao(crTBCancela, crTBSts_Disponivel)
            CRTBAR1.CR_SetBotao(crTBAtualiza, crTBSts_Disponivel)
            CRTBAR1.CR_SetBotao(crTBInclui, crTBSts_Desabilitado)
        End With
    End Sub

    Private Sub opESTipoMembro_Click(ByRef Index As Short)
        ' Each user change enables Salva and Cancela; lfLoading blocks this while sBuscaMembro
        ' fills the panel.
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBotao(crTBSalva, crTBSts_Disponivel)
        CRTBAR1.CR_SetBotao(crTBCancela, crTBSts_Disponivel)
    End Sub

    Private Sub opTipoRepr_Click(ByRef Index As Short)
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBotao(crTBSalva, crTBSts_Disponivel)
        CRTBAR1.CR_SetBotao(crTBCancela, crTBSts_Disponivel)
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' The code and description are copied only on a confirmed choice; the pointer is reset in
        ' either case.
        If Status Then
            txCodCargoCIPA.Text = PL1.Retorno1
            lblCargo.Caption = PL1.Retorno2
        End If
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub txCodCargoCIPA_Change() Handles txCodCargoCIPA.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBotao(crTBSalva, crTBSts_Disponivel)
        CRTBAR1.CR_SetBotao(crTBCancela, crTBSts_Disponivel)
    End Sub

    Private Sub txeDataFimEstabil_Change() Handles txeDataFimEstabil.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBotao(crTBSalva, crTBSts_Disponivel)
        CRTBAR1.CR_SetBotao(crTBCancela, crTBSts_Disponivel)

    End Sub

    Private Sub txeDataFimMandato_Change() Handles txeDataFimMandato.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBotao(crTBSalva, crTBSts_Disponivel)
        CRTBAR1.CR_SetBotao(crTBCancela, crTBSts_Disponivel)

        ' For this custom ID only: when the stability date is not yet valid and the mandate date
        ' is a valid date of length 8, the stability date becomes the mandate date plus one year
        ' through DateAdd. Because the stability date is then valid, the LostFocus default does
        ' not replace it.
        If HSIS.CustomID = "CST0080" Then
            If (Not VB6Methods.IsDate6(Me.txeDataFimEstabil.FormattedText) _
             AndAlso (VB6Methods.IsDate6(Me.txeDataFimMandato.FormattedText) And (VB6Methods.Len6(CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeDataFimMandato)) = 8))) Then
                Me.txeDataFimEstabil.Text = VB6VariantMethods.DateAdd6("yyyy", 1, Me.txeDataFimMandato.FormattedText)
            End If
        End If

    End Sub

    Private Sub txeDataFimMandato_GotFocus() Handles txeDataFimMandato.GotFocus
        ' An empty field defaults to the CIPA end date, and the whole text is selected so that
        ' typing replaces it.
        If txeDataFimMandato.Text = "" Then
            txeDataFimMandato.Text = O_SAU.P_cipDataFim
        End If
        txeDataFimMandato.SelStart = 0
        txeDataFimMandato.SelLength = VB6Methods.Len6(txeDataFimMandato.Text)
    End Sub

    Private Sub txeDataFimMandato_LostFocus() Handles txeDataFimMandato.LostFocus
        ' Outside inclusion mode, a missing or invalid stability date defaults to one year after
        ' the CIPA end date, not after the mandate date just typed.
        If (Not VB6Methods.IsDate6(txeDataFimEstabil.FormattedText)) And (lfModoEdicao <> 1) Then
            txeDataFimEstabil.Text = VB6VariantMethods.DateAdd6("yyyy", 1, O_SAU.P_cipDataFim)
        End If
        txeDataFimEstabil.SelStart = 0
        txeDataFimEstabil.SelLength = VB6Methods.Len6(txeDataFimEstabil.Text)
    End Sub

    Private Sub txObserv_Change() Handles txObserv.Change
        ' Same rule as the other field handlers: a user edit enables Salva and Cancela.
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBotao(crTBSalva, crTBSts_Disponivel)
        CRTBAR1.CR_SetBotao(crTBCancela, crTBSts_Disponivel)
    End Sub
End Class
