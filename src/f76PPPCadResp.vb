' Maintains, per company branch, the responsible persons of three kinds (chosen with opResp as
' iTipoResp 1, 2 or 3), each keyed by branch and start date. sCarregaResp builds the TWResp tree
' from an oSauCadResp cursor. A node click decodes the node Tag into iNroFilial and vDataResp, and
' sMostraTela then reads that single record into the fields. Field handlers move lfModoEdicao to
' EDIT unless it is NEW_EDIT, and lfLoading mutes them while code fills the controls. The toolbar
' handler saves or deletes across the branches from fFiliaisOperacao and then rebuilds the tree.
Imports VBLibrary

Partial Class f76PPPCadResp

    ' Names this screen uses unqualified: edit modes, toolbar buttons (crTBImprimir is Inclui: print is hidden here) and states, pick list and person selector settings.
    Private Const NO_EDIT As Short = 0
    Private Const NEW_EDIT As Short = 1
    Private Const EDIT As Short = 2
    Private Const crTBImprimir As Short = CRToolBar80.crEnumTBBotoes.INCLUI
    Private Const crTBExcluir As Short = CRToolBar80.crEnumTBBotoes.EXCLUI
    Private Const crTBSalvar As Short = CRToolBar80.crEnumTBBotoes.CR_TB_SALVA
    Private Const crTBHabilitado As Short = CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado
    Private Const crTBDesabilitado As Short = CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado
    Private Const crPLTabela As CRPLst80.crEnumTipoPickList = CRPLst80.crEnumTipoPickList.crPLTabela
    Private Const crPessoa As CRSelMat80.crEnumTipoCadastro = CRSelMat80.crEnumTipoCadastro.crCadPessoa
    Private Const crTipoPessoaFisica As CRSelMat80.crEnumTipoPessoa = CRSelMat80.crEnumTipoPessoa.crFisica
    Private Const crUltATIVO As CRSelMat80.crEnumUltimaSituacao = CRSelMat80.crEnumUltimaSituacao.crAtivo
    ''' <summary>
    ''' One shared object serves as the list cursor in sCarregaResp and as the single-record access
    ''' in sMostraTela, save and delete, so each use sets the key fields (CodEmpresa, NroFilial,
    ''' TipoResponsavel, DataInicio) again before calling it.
    ''' </summary>
    Dim oSauCadResp     As New oSauPPPCadResp
    ''' <summary>
    ''' True while code writes into the controls; every Change/Click handler checks it so
    ''' programmatic fills never mark an edit. Form_Load sets it and clears it only once the person
    ''' selector has started.
    ''' </summary>
    Dim lfLoading As Boolean
    Dim lfModoEdicao As Short   'Indica o modo da edição 0-NO_EDIT 1-NEW_EDIT 2-EDIT
    ''' <summary>
    ''' Branch key of the record on screen, 0 for the company-wide entry; set by cbFilial_Click, by
    ''' a node click and, after a save, to the first branch written.
    ''' </summary>
    Dim iNroFilial As Short
    Dim sTipoPessoa     As String = ""
    Dim sCodAgrupMatr   As String = ""
    ''' <summary>
    ''' 1, 2 or 3 as set by opResp_Click; it filters the tree and is part of every record key.
    ''' </summary>
    Dim iTipoResp As Short
    Dim NroPisFormat As String = ""
    Dim NroPismask As String = ""
    ''' <summary>
    ''' Start-date key of the shown record, taken from the node Tag on click or from
    ''' txeDataInicio.FormattedText on save; delete uses this value, not the date field.
    ''' </summary>
    Dim vDataResp As Object

    'Variáveis usadas pelo combo de filiais
    Dim iFilialAnt As Short

    'Variáveis usadas pela mascara do campo CPF
    Dim CPFFormat As String = ""
    Dim CPFmask As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        InitializeComponents()

        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opResp = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opResp_002, opResp_000, opResp_001})
        opTpProfis = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opTpProfis_000, opTpProfis_001, opTpProfis_002})
        cmdPLst = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdPlst_000, cmdPlst_001})
        MyBase.ObjectIsInitializing = False
    End Sub

#Region "Private Sub sCarregaResp()"

    ''' <summary>
    ''' Rebuilds the tree for iTipoResp: clears the form, adds a Root node, then one branch node per
    ''' run of rows with the same NroFilial and one child per row. A branch node is made only when
    ''' NroFilial differs from the previous row, so each branch's rows are expected to arrive
    ''' together.
    ''' </summary>
    Private Sub sCarregaResp()

        Dim iRetorno As Short
        Dim nFile As VB6Node
        Dim sKey As String = ""
        Dim sKeyPai As String = ""
        Dim sKeyFilho As String = ""

        On Error GoTo L0

        Call sLimpaTela()

        Me.MousePointer = vbHourglass

        With TWResp
            .Nodes.Clear()
            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDISaude.ImageList1
            nFile = .Nodes.Add(Nothing, MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Filiais", 0, 0)
            nFile.Image = 8
            nFile.Expanded = True
        End With

        With oSauCadResp
            .CodEmpresa = HSIS.CodEmpresa
            .TipoResponsavel = iTipoResp
            .TotalSet = True
            .MontaSet()
            iFilialAnt = -1
            ' The cursor is read until Retorno is nonzero; with no rows, only Root remains.
            Do While .Retorno = 0
                If iFilialAnt <> .NroFilial Then
                    ' For branch 3, the key and Tag are "F3". That Tag does not start with "%", so
                    ' clicking a branch node just leaves the form cleared.
                    sKeyFilho = "F" & .NroFilial
                    If .NroFilial = 0 Then
                        nFile = TWResp.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, sKeyFilho, "Empresa  (Geral)", 0, 0)
                    Else
                        nFile = TWResp.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, sKeyFilho, .NroFilial & " - " & oModObj.CR_fGetNomeFilial(.NroFilial), 0, 0)
                    End If
                    nFile.Tag = "F" & .NroFilial
                    nFile.Image = 8
                    nFile.Expanded = True
                    iFilialAnt = .NroFilial
                End If
                sKeyPai = sKeyFilho
                ' The child key joins the branch key and the start date after an "@", which makes
                ' it unique per branch and date within the tree.
                sKey = sKeyPai & "@" & .DataInicio
                nFile = TWResp.Nodes.Add(sKeyPai, MSComctlLib.TreeRelationshipConstants.tvwChild, sKey, Format6(.DataInicio, "dd/mm/yyyy") & " - " & .NomeResponsavel, 0, 0)
                ' TWResp_NodeClick splits this Tag back into date and branch: the text between "%"
                ' and "@" is the date, the rest is the branch number.
                nFile.Tag = "%" & .DataInicio & "@" & .NroFilial
                nFile.Image = 7
                nFile.Expanded = True
                Call .LeProximo()

            Loop
        End With

        ' A node is selected only when something beyond Root was added.
        If TWResp.Nodes.Count > 1 Then
            Me.TWResp.SelectedItem = TWResp.Nodes(1)
        End If

        ' Focus is skipped while lfLoading is set, as it is when Form_Load selects the first
        ' option and the tree is built during load.
        If Not lfLoading Then Me.TWResp.SetFocus()

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L0:
        ' A return of 5 from the error handler resumes at the next statement; any other value ends
        ' the load with the pointer restored.
        iRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If iRetorno = 5 Then Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
#End Region

#Region "cbFilial_Click"
    Private Sub cbFilial_Click() Handles cbFilial.Click

        ' Val reads the leading number of the entry, so an entry starting with "12" gives 12;
        ' "TODAS" and text with no leading digits give 0.
        If Me.cbFilial.Text = "TODAS" Then
            iNroFilial = 0
        Else
            iNroFilial = CShort(Val(Me.cbFilial.Text))
        End If

    End Sub
#End Region

#Region "sSetBotoesEdit(ByVal pModo As Boolean)"

    ''' <summary>
    ''' True means editing: Save on, the INCLUI and EXCLUI buttons off. False is the reverse.
    ''' </summary>
    Private Sub sSetBotoesEdit(ByVal pModo As Boolean)

        If pModo = True Then
            Call Me.CRTBAR1.CR_SetBotao(crTBImprimir, crTBDesabilitado)
            Call Me.CRTBAR1.CR_SetBotao(crTBExcluir, crTBDesabilitado)
            Call Me.CRTBAR1.CR_SetBotao(crTBSalvar, crTBHabilitado)
        Else
            Call Me.CRTBAR1.CR_SetBotao(crTBImprimir, crTBHabilitado)
            Call Me.CRTBAR1.CR_SetBotao(crTBExcluir, crTBHabilitado)
            Call Me.CRTBAR1.CR_SetBotao(crTBSalvar, crTBDesabilitado)
        End If

    End Sub
#End Region
#Region "Private Sub sLimpaTela()"
    ''' <summary>
    ''' Resets every field, disables the details frame, locks and resets the person selector and
    ''' enables Cancel; lfModoEdicao is left for the caller to set.
    ''' </summary>
    Private Sub sLimpaTela()

        ' This flag mutes the Change and Click handlers while fields are reset. It is given back
        ' its value from before the call at the end, so a load in progress stays guarded.
        Dim lfLoadingAnt As Boolean = lfLoading
        lfLoading = True

        txCodMedico.Text = ""
        txNomeResp.Text = ""
        txCargoResp.Text = ""
        txCRMCREA.Text = ""

        ' The Mask is dropped before Text is emptied so the blank value is accepted; Format is
        ' restored for display, and GotFocus puts the Mask back.
        txeCampo.Mask = ""
        txeCampo.Text = ""
        txeCampo.Format = NroPisFormat
        txeDataInicio.Text = ""
        chkProcFiliais.Value = VBRUN.CheckBoxConstants.vbUnchecked

        txeCPFNumeroDigito.Mask = ""
        txeCPFNumeroDigito.Text = ""
        txeCPFNumeroDigito.Format = CPFFormat

        opTpProfis(0).Value = False
        opTpProfis(1).Value = False
        opTpProfis(2).Value = False

        txdscOC.Text = ""
        txUFCRM.Text = ""
        chkHabilitado.Value = VBRUN.CheckBoxConstants.vbUnchecked

        frResponsaveis.Enabled = False

        CRMATR1.CR_iBloqueado = True
        CRMATR1.CR_Reset()

        Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)

        lfLoading = lfLoadingAnt

    End Sub
#End Region
#Region "Private Sub chkHabilitado_Click()"
    ''' <summary>
    ''' Same rule as the Change handlers: the first user edit of a stored record switches to EDIT,
    ''' while NEW_EDIT is kept so the save still inserts.
    ''' </summary>
    Private Sub chkHabilitado_Click() Handles chkHabilitado.Click

        If lfLoading = False Then

            If lfModoEdicao <> NEW_EDIT Then
                lfModoEdicao = EDIT
            End If

            Call sSetBotoesEdit(True)

        End If

    End Sub
#End Region
#Region "cmdObsRegAmb_Click()"
    ''' <summary>
    ''' Opens the observations form modally for the current branch; errors here are ignored, and the
    ''' button is visible only for type 1.
    ''' </summary>
    Private Sub cmdObsRegAmb_Click() Handles cmdObsRegAmb.Click

        On Error Resume Next

        Me.MousePointer = vbHourglass
        f77ObsRegAmb.CR_NroFilial = iNroFilial
        Call f77ObsRegAmb.Show(1)
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub
#End Region
#Region "cmdPLst_Click"
    ''' <summary>
    ''' Configures the pick list PL1 for Index 0, 1 or 4 and opens it; the choice comes back in
    ''' PL1_Change with the same Indice.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        Dim sSql As String = ""

        Me.MousePointer = vbHourglass

        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
            .Indice = Index

            Select Case Index
                Case 0      'Médicos/Enfermeiros
                    .Tipo = crPLTabela
                    .Titulo = "Médicos/Enfermeiros"
                    .Campo1 = "smdCodMedico"
                    .Campo2 = "smdNomeMedico"
                    ' Doctors are listed for company P_EmpExMed, the same code saved as
                    ' CodEmpMedico.
                    sSql = "SAU_MEDICO WHERE smdCodEmpresa='" & P_EmpExMed & "'"
                    .Sql = sSql
                    .SqlOrdCod = "ORDER BY smdCodMedico ASC"
                    .SqlOrdAlfa = "ORDER BY smdNomeMedico ASC"

                Case 1      'Cargos
                    .Tipo = crPLTabela
                    .Titulo = "Cargos"
                    .Campo1 = "CodCargo"
                    .Campo2 = "Denominacao"
                    sSql = " CES_CARGO WHERE CodEmpresa='" & P_EmpCargo & "'"
                    .Sql = sSql
                    .SqlOrdCod = "ORDER BY Codcargo"
                    .SqlOrdAlfa = "ORDER BY Denominacao"

                Case 4      'Estados
                    ' States come from the "ESTADO" characteristic list, the same list
                    ' txUFCRM_KeyPress checks against.
                    .Tipo = CRPLst80.crEnumTipoPickList.crPLCaracteristica
                    .Sql = "ESTADO"
                    .Titulo = "Estados"

            End Select

            ' The hourglass stays on until PL1_Change or PL1_TrapError resets it.
            .Ativa()

        End With

    End Sub
#End Region
#Region "CRMATR1_Erro"
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Call oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
    End Sub
#End Region
#Region "CRMATR1_Resposta"
    ''' <summary>
    ''' On a successful selection the person's name goes into txNomeResp, whose Change handler then
    ''' marks the edit unless lfLoading is set.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

        If Status Then
            txNomeResp.Text = CRMATR1.CR_oNomePessoa
        End If

    End Sub
#End Region
#Region "CRTBAR1_Clicado"
    ''' <summary>
    ''' Toolbar of the screen, joined in New. INCLUI opens an empty responsible, SALVA writes it
    ''' (NEW_EDIT inserts, EDIT updates), EXCLUI deletes the one shown, CANCELA drops the edits. With
    ''' chkProcFiliais checked, saving and deleting also reach the other branches of the company.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)

        Dim i As Short
        Dim vtFiliais() As Short

        On Error GoTo TrataErro

        Select Case Button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub

            Case "INCLUI"
                ' Starting a new record needs the include privilege.
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPPResp, CRSegMgr80.crEnumPrivilegios.crPrvIncluir, 0) = False Then Exit Sub
                Call sLimpaTela()
                frResponsaveis.Enabled = True
                cbFilial.Enabled = True
                txeDataInicio.Enabled = True
                CRMATR1.CR_iBloqueado = False
                lfModoEdicao = NEW_EDIT
                Call sSetBotoesEdit(True)
                cbFilial.SetFocus()

            Case "SALVA"
                ' Saving also checks the include privilege, for updates as well as inserts; with
                ' nothing pending (NO_EDIT) it does nothing.
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPPResp, CRSegMgr80.crEnumPrivilegios.crPrvIncluir, 0) = False Then Exit Sub
                If lfModoEdicao = NO_EDIT Then Exit Sub
                ' The start date must parse and the name must be non-blank; otherwise a message is
                ' shown and focus goes to the offending field.
                If Not IsDate6(txeDataInicio.FormattedText) Then
                    Call oErr.CR_Msg(22, 16, "Crítica")
                    txeDataInicio.SetFocus()
                    Exit Sub
                End If
                If Trim(txNomeResp.Text) = "" Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    txNomeResp.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = vbHourglass
                vDataResp = txeDataInicio.FormattedText
                ' vtFiliais(0) is always the branch on screen, and the loop writes it first.
                vtFiliais = fFiliaisOperacao()
                For i = 0 To UBound(vtFiliais)
                    With oSauCadResp
                        .CodEmpresa = HSIS.CodEmpresa
                        .NroFilial = vtFiliais(i)
                        .TipoResponsavel = iTipoResp
                        .DataInicio = vDataResp
                        .NomeResponsavel = txNomeResp.Text
                        .CRMCREA = txCRMCREA.Text
                        .DenomCargo = txCargoResp.Text
                        .NIT = GetTextBoxValue(txeCampo)
                        .CPF = GetTextBoxValue(txeCPFNumeroDigito)
                        .CodEmpMedico = P_EmpExMed
                        .CodMedico = CInt(Val(txCodMedico.Text))
                        ' The first checked option gives 1, 2 or 3, and none gives 0; sMostraTela
                        ' maps these values back to the options.
                        .TpProfis = If(opTpProfis(0).Value, 1, If(opTpProfis(1).Value, 2, If(opTpProfis(2).Value, 3, 0)))
                        .dscOC = txdscOC.Text
                        .UfOC = txUFCRM.Text
                        .Habilitado = chkHabilitado.Value
                        ' The branch on screen follows the mode; the other branches get the
                        ' responsible inserted or updated.
                        If .BuscaChave() And (lfModoEdicao <> NEW_EDIT Or i > 0) Then
                            ' And does not short-circuit, so BuscaChave runs on every pass.
                            ' Example: in NEW_EDIT with branches {3, 5}, branch 3 is inserted, and
                            ' branch 5 is updated if its key exists, otherwise inserted.
                            .Salva(EDIT)
                        Else
                            .Salva(NEW_EDIT)
                        End If
                        ' The first failure stops the loop and skips the reload, so branches
                        ' written earlier stay saved; a message is shown only for codes above 2.
                        If .Retorno <> 0 Then
                            If .Retorno > 2 Then Call oErr.CR_Msg(.Retorno, 16, "Salva")
                            GoTo Fim
                        End If
                        ' One audit entry is written per branch saved.
                        Call oAudit.CR_Registra("PPP Responsáveis/" & If(lfModoEdicao = NEW_EDIT, "Inclui", "Edita") & "/Filial/Tipo/Data: " & .NroFilial & "/" & iTipoResp & "/" & vDataResp)
                    End With
                Next i
                ' Pointing iNroFilial at the on-screen branch lets sMostraTela read back the saved
                ' record after sCarregaResp has cleared the form.
                iNroFilial = vtFiliais(0)
                lfModoEdicao = NO_EDIT
                Call sCarregaResp()
                Call sMostraTela()
                Call sSetBotoesEdit(False)

            Case "EXCLUI"
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPPResp, CRSegMgr80.crEnumPrivilegios.crPrvExcluir, 0) = False Then Exit Sub
                ' Deletion goes ahead only when the confirmation returns Yes.
                If oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then Exit Sub

                Me.MousePointer = vbHourglass
                vtFiliais = fFiliaisOperacao()
                For i = 0 To UBound(vtFiliais)
                    With oSauCadResp
                        .CodEmpresa = HSIS.CodEmpresa
                        .NroFilial = vtFiliais(i)
                        .TipoResponsavel = iTipoResp
                        .DataInicio = vDataResp
                        .Exclui()
                        ' The first failure stops further deletes without a message of its own.
                        If .Retorno <> 0 Then GoTo Fim
                        Call oAudit.CR_Registra("PPP Responsáveis/Exclui/Filial/Tipo/Data: " & .NroFilial & "/" & iTipoResp & "/" & vDataResp)
                    End With
                Next i
                lfModoEdicao = NO_EDIT
                Call sCarregaResp()
                ' The reload clears the form, and nothing is shown after a delete.
                Call sSetBotoesEdit(False)

            Case "CANCELA"
                ' A stored responsible is read again; a new one is cleared.
                If lfModoEdicao = NEW_EDIT Then
                    Call sLimpaTela()
                Else
                    Call sMostraTela()
                End If
                Call sSetBotoesEdit(False)
                lfModoEdicao = NO_EDIT

        End Select

' Both the normal path and the error path end here, so the pointer is always restored.
Fim:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Fim
    End Sub

    ''' <summary>
    ''' The branches an operation reaches: the one on screen first and, with chkProcFiliais checked,
    ''' every other branch listed in cbFilial ("TODAS", the company-wide entry, only when on screen).
    ''' </summary>
    Private Function fFiliaisOperacao() As Short()
        ' The array starts with the current branch at index 0, so callers can rely on
        ' vtFiliais(0).
        Dim vtFiliais() As Short = {iNroFilial}
        Dim i, n As Short
        If chkProcFiliais.Value = VBRUN.CheckBoxConstants.vbChecked Then
            For i = 0 To CShort(cbFilial.ListCount - 1)
                ' Example: combo {TODAS, 1, 2, 3}, current branch 2, box checked gives {2, 1, 3};
                ' with current branch 0 it gives {0, 1, 2, 3}, since the entries that read as 0
                ' are always skipped.
                n = CShort(Val(cbFilial.List(i)))
                If n <> 0 And n <> iNroFilial Then
                    ReDim Preserve vtFiliais(UBound(vtFiliais) + 1)
                    vtFiliais(UBound(vtFiliais)) = n
                End If
            Next i
        End If
        Return vtFiliais
    End Function
#End Region
#Region "Form_Load"
    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)

        Me.Top = 50
        Me.Left = 50

        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Call CRTBAR1.CR_SetBarra("1222200")

        With oSauCadResp
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        ' Kept True through load so the first option selection and the combo fill do not mark
        ' edits.
        lfLoading = True

        'Carregando o formato do NIT (Nro.PIS/PASEP)
        If oModObj.CR_fGetMascEdicao(14, "global", NroPismask, NroPisFormat) > 0 Then
            Call oErr.CR_Msg(34, 16, "Crítica")
        End If

        Me.txeCampo.Format = NroPisFormat

        'Carregando o formato do CPF
        If oModObj.CR_fGetMascEdicao(6, "global", CPFmask, CPFFormat) > 0 Then
            Call oErr.CR_Msg(32, 16, "Crítica")
        End If

        Me.txeCPFNumeroDigito.Format = CPFFormat

        lfModoEdicao = NO_EDIT

        Call oModObj.CR_sCarregaFiliais(Me.cbFilial, 0)

        ' This selects type 1, since opResp_Click reads opResp(0) as type 1.
        opResp(0).Value = True

        With CRLibMatric.MATRIC
            .Cadastro = crPessoa
            .Pessoa = crTipoPessoaFisica
            .Situacao = crUltATIVO
            .PermiteSelecao = (True)
        End With
        ' If the person selector cannot start, the form unloads and lfLoading stays True.
        If CRLibMatric.CR_fStartMATRIC(CRMATR1) Then
            CRMATR1.CR_iBloqueado = True
            lfLoading = False
        Else
            Unload6(Me)
        End If

    End Sub
#End Region

#Region "Private Sub sMostraTela()"

    ''' <summary>
    ''' Reads one record by branch, type and start date (TotalSet False). On success it fills the
    ''' fields under lfLoading and locks branch and date, which are the key, so they cannot change
    ''' during EDIT; otherwise the form is cleared.
    ''' </summary>
    Private Sub sMostraTela()

        On Error Resume Next

        Dim endx As Short

        With oSauCadResp
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = iNroFilial
            .TipoResponsavel = iTipoResp
            .DataInicio = vDataResp

            .TotalSet = False
            .MontaSet()

            If .Retorno = 0 Then

                lfLoading = True
                frResponsaveis.Enabled = True

                ' Selects the combo entry whose leading number equals the record's branch.
                For endx = 0 To CInt(Me.cbFilial.ListCount) - 1
                    If Val(Me.cbFilial.List(endx)) = iNroFilial Then
                        Me.cbFilial.ListIndex = endx
                        Exit For
                    End If
                Next endx

                ' Doctor code 0 is shown as an empty field.
                txCodMedico.Text = If(.CodMedico = 0, "", .CodMedico)
                txNomeResp.Text = .NomeResponsavel
                txeDataInicio.Text = .DataInicio
                txCargoResp.Text = .DenomCargo
                txCRMCREA.Text = .CRMCREA
                txeCampo.Text = .NIT
                txeCPFNumeroDigito.Text = .CPF

                If .TpProfis = 1 Then
                    opTpProfis(0).Value = True
                ElseIf .TpProfis = 2 Then
                    opTpProfis(1).Value = True
                ElseIf .TpProfis = 3 Then
                    opTpProfis(2).Value = True
                Else
                    ' Any TpProfis other than 1 to 3 leaves all three options unchecked.
                    opTpProfis(0).Value = False
                    opTpProfis(1).Value = False
                    opTpProfis(2).Value = False
                End If


                txdscOC.Text = .dscOC
                txUFCRM.Text = .UfOC
                chkHabilitado.Value = .Habilitado
                Me.cbFilial.Enabled = False
                Me.txeDataInicio.Enabled = False
                ' Cancel is off while a stored record is shown unedited; sLimpaTela turns it back
                ' on.
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)

                lfLoading = False

            Else
                Call sLimpaTela()
            End If
        End With

        ' In both outcomes the selector ends reset and locked; only INCLUI unlocks it.
        Me.CRMATR1.CR_Reset()
        Me.CRMATR1.CR_iBloqueado = True

    End Sub

#End Region
#Region "Form_Unload"
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next
        Me.MousePointer = vbHourglass

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
#End Region

#Region "opResp_Click(Index As Integer)"
    ''' <summary>
    ''' Maps the checked option to iTipoResp, shows the panels for that type and rebuilds the tree,
    ''' which clears the form and discards any edit in progress.
    ''' </summary>
    Private Sub opResp_Click(ByRef Index As Short)

        If Me.opResp(0).Value = True Then

            iTipoResp = 1

            Me.frResponsaveis.Caption = "Responsável pelos Registros Ambientais"
            Me.frMedResp.Visible = False
            Me.frRespEmp.Visible = False
            Me.frOC.Visible = True
            Me.cmdObsRegAmb.Visible = True

        ElseIf Me.opResp(1).Value = True Then

            iTipoResp = 2

            Me.frResponsaveis.Caption = "Responsável pela Monitoração Biológica"
            Me.frMedResp.Visible = True
            Me.frRespEmp.Visible = False
            Me.frOC.Visible = True
            Me.cmdObsRegAmb.Visible = False

        Else
            iTipoResp = 3

            Me.frResponsaveis.Caption = "Responsável pela Empresa"
            Me.frMedResp.Visible = False
            Me.frOC.Visible = False
            Me.frRespEmp.Visible = True
            Me.cmdObsRegAmb.Visible = False

        End If

        Call sCarregaResp()

    End Sub
#End Region
#Region "opTpProfis_Click(Index As Integer)"
    Private Sub opTpProfis_Click(ByRef Index As Short)

        If lfLoading = False Then

            If lfModoEdicao <> NEW_EDIT Then
                lfModoEdicao = EDIT
            End If

            Call sSetBotoesEdit(True)

        End If

    End Sub
#End Region
#Region "PL1_Change"
    ''' <summary>
    ''' Status False means nothing was picked; Indice is the value cmdPLst_Click set.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = False Then
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice

            Case 0  'Médico Responsável
                ' These assignments raise the fields' Change handlers, which mark the edit.
                Me.txCodMedico.Text = PL1.Retorno1
                Me.txNomeResp.Text = PL1.Retorno2

            Case 1  'Cargo do Responsável
                Me.txCargoResp.Text = PL1.Retorno2

            Case 4  'UF Orgao
                Me.txUFCRM.Text = UCase(PL1.Retorno1)

        End Select

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
#End Region

#Region "PL1_TrapError"
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
#End Region
#Region "TWAgentes_NodeClick"

    ''' <summary>
    ''' Clears the form and drops to NO_EDIT first, so pending edits are discarded on any click;
    ''' only "%" Tags, which are record nodes, load a record.
    ''' </summary>
    Private Sub TWResp_NodeClick(ByVal Node As VB6Node) Handles TWResp.NodeClick

        On Error Resume Next

        Call sLimpaTela()
        Call sSetBotoesEdit(False)
        lfModoEdicao = NO_EDIT
        If Strings.Left(Node.Tag, 1) <> "%" Then
            Call sLimpaTela()
            Call sSetBotoesEdit(False)
        ElseIf Strings.Left(Node.Tag, 1) = "%" Then


            Dim startx As Short = 1
            Dim endx As Short

            ' With a 10-character date, "@" sits at position 12, Mid(Tag, 2, 10) takes the date
            ' and Mid(Tag, 13) gives the branch, for example "3".
            endx = InStr(2, Node.Tag, "@")

            vDataResp = Format6(Mid(Node.Tag, startx + 1, (endx - 1) - startx), "dd/mm/yyyy")
            startx = endx

            ' The branch text is converted implicitly to Short.
            iNroFilial = Mid(Node.Tag, startx + 1)

            Call sMostraTela()

        End If

    End Sub
#End Region
#Region "txCargoResp_Change()"
    Private Sub txCargoResp_Change() Handles txCargoResp.Change

        If lfLoading = False Then

            If lfModoEdicao <> NEW_EDIT Then
                lfModoEdicao = EDIT
            End If

            Call sSetBotoesEdit(True)

        End If

    End Sub
#End Region
#Region "txCRMCREA_Change()"
    Private Sub txCRMCREA_Change() Handles txCRMCREA.Change

        If lfLoading = False Then

            If lfModoEdicao <> NEW_EDIT Then
                lfModoEdicao = EDIT
            End If

            Call sSetBotoesEdit(True)

        End If

    End Sub
#End Region
#Region "txdscOC_Change"
    Private Sub txdscOC_Change() Handles txdscOC.Change

        If lfLoading = False Then

            If lfModoEdicao <> NEW_EDIT Then
                lfModoEdicao = EDIT
            End If

            Call sSetBotoesEdit(True)

        End If

    End Sub
#End Region
#Region "txeCampo_Change()"
    Private Sub txeCampo_Change() Handles txeCampo.Change

        If lfLoading = False Then

            If lfModoEdicao <> NEW_EDIT Then
                lfModoEdicao = EDIT
            End If

            Call sSetBotoesEdit(True)

        End If

    End Sub
#End Region
#Region "txeCampo_GotFocus"
    ''' <summary>
    ''' While focused, the field shows the input Mask and no Format; LostFocus drops the Mask again
    ''' when the value is empty.
    ''' </summary>
    Private Sub txeCampo_GotFocus() Handles txeCampo.GotFocus

        Me.txeCampo.Mask = NroPismask
        Me.txeCampo.Format = ""

    End Sub
#End Region
#Region "txeCampo_KeyDown(ByVal KeyCode As Integer, ByVal Shift As Integer)"

    ''' <summary>
    ''' Enter checks the NIT: it must have 11 digits and pass CR_fCalcDgPIS, otherwise message 277
    ''' is shown. The check runs only here; SALVA does not repeat it.
    ''' </summary>
    Private Sub txeCampo_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txeCampo.KeyDown

        Dim sNumTmp As String = ""

        If KeyCode = 13 Then

            sNumTmp = GetTextBoxValue(txeCampo)

            If Len6(sNumTmp) = 11 Then
                If oLib.CR_fCalcDgPIS(sNumTmp) = False Then
                    Call oErr.CR_Msg(277, 16, "Crítica")
                    txeCampo.SetFocus()
                    Exit Sub
                End If
            Else
                Call oErr.CR_Msg(277, 16, "Crítica")
                txeCampo.SetFocus()
            End If

        End If

    End Sub
#End Region
#Region "txeCampo_LostFocus"
    ''' <summary>
    ''' An empty value loses its Mask so no placeholder characters remain on display.
    ''' </summary>
    Private Sub txeCampo_LostFocus() Handles txeCampo.LostFocus

        If GetTextBoxValue(txeCampo) = "" Then
            With txeCampo
                .Mask = ""
                .Text = ""
            End With
        End If

    End Sub
#End Region
#Region "txeCPFNumeroDigito_Change()"
    Private Sub txeCPFNumeroDigito_Change() Handles txeCPFNumeroDigito.Change

        If lfLoading = False Then

            If lfModoEdicao <> NEW_EDIT Then
                lfModoEdicao = EDIT
            End If

            Call sSetBotoesEdit(True)

        End If

    End Sub
#End Region
#Region "txeCPFNumeroDigito_GotFocus()"
    Private Sub txeCPFNumeroDigito_GotFocus() Handles txeCPFNumeroDigito.GotFocus

        Me.txeCPFNumeroDigito.Mask = CPFmask
        Me.txeCPFNumeroDigito.Format = ""

    End Sub
#End Region
#Region "txeCPFNumeroDigito_LostFocus()"
    Private Sub txeCPFNumeroDigito_LostFocus() Handles txeCPFNumeroDigito.LostFocus

        If GetTextBoxValue(txeCPFNumeroDigito) = "" Then
            With txeCPFNumeroDigito
                .Mask = ""
                .Text = ""
            End With
        End If

    End Sub
#End Region
#Region "txeDataInicio_Change()"
    Private Sub txeDataInicio_Change() Handles txeDataInicio.Change

        If lfLoading = False Then

            If lfModoEdicao <> NEW_EDIT Then
                lfModoEdicao = EDIT
            End If

            Call sSetBotoesEdit(True)

        End If

    End Sub
#End Region
#Region "txNomeResp_Change()"
    Private Sub txNomeResp_Change() Handles txNomeResp.Change

        If lfLoading = False Then

            If lfModoEdicao <> NEW_EDIT Then
                lfModoEdicao = EDIT
            End If

            Call sSetBotoesEdit(True)

        End If

    End Sub
#End Region
#Region "txUFCRM_Change()"
    Private Sub txUFCRM_Change() Handles txUFCRM.Change

        If lfLoading = False Then

            If lfModoEdicao <> NEW_EDIT Then
                lfModoEdicao = EDIT
            End If

            Call sSetBotoesEdit(True)

        End If

    End Sub
#End Region
#Region "txUFCRM_KeyPress"
    ''' <summary>
    ''' Enter upper-cases the state and rejects one not found in the "ESTADO" list; an empty field
    ''' passes.
    ''' </summary>
    Private Sub txUFCRM_KeyPress(ByRef KeyAscii As Short) Handles txUFCRM.KeyPress

        If KeyAscii = vbKeyReturn Then

            If Trim(Me.txUFCRM.Text) <> "" Then

                Me.txUFCRM.Text = UCase(Me.txUFCRM.Text)

                If oModObj.CR_fGetDescrCarac("ESTADO", Me.txUFCRM.Text) = "" Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    Me.txUFCRM.SetFocus()
                    Exit Sub
                End If

            End If

        End If

    End Sub
#End Region

#Region "txUFCRM_LostFocus()"
    ''' <summary>
    ''' Upper-cases the state on leaving, including text typed without pressing Enter.
    ''' </summary>
    Private Sub txUFCRM_LostFocus() Handles txUFCRM.LostFocus

        Me.txUFCRM.Text = UCase(Me.txUFCRM.Text)

    End Sub
#End Region
End Class
