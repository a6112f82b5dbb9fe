' Maintains one record that links a branch, a lotação and an equipment code, using oSauMpEpc to
' read and save it. Form_Load gives both data objects the session connection and fills the branch
' combo. It then either opens an empty entry screen or shows the record whose keys are already in
' the shared O_SAU fields. The pick lists opened by cmdPLst_Click report back through PL1_Change,
' which writes each chosen code both into the text boxes and into O_SAU. The toolbar Save path
' reads its keys from O_SAU, not from the text boxes, so that sequence must be kept. lfModoEdicao
' is 1 only while a new record is being entered, and Save, Cancel and closing the form all test
' it.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Color
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports Microsoft.Win32
Imports VBLibrary
Imports ADODB
Imports CRAudit80
Imports CRCadPes80
Imports CRCalUnv80
Imports CRCfgMgr80
Imports CRCnxMgr80
Imports CRCustom80
Imports CRDater80
Imports CREmpMgr80
Imports CRErro80
Imports CRFotoMgr80
Imports CRHstSal80
Imports CRLgnMgr80
Imports CRLib80
Imports CRLibFAD80
Imports CRLicMgr80
Imports CROpcMgr80
Imports CRPLst80
Imports CRProg80
Imports CRRegMgr80
Imports CRRelMgr80
Imports CRResMgr80
Imports CRSegMgr80
Imports CRSelFilial80
Imports CRSelMat80
Imports CRToolBar80
Partial Class f76MapaEpcEdita
    Inherits VBLibrary.VB6Form
    Dim oSauMpEpc As New oSauLotEpc
    Dim oSauLtCrg As New o76SauLotacCargo
    ''' <summary>
    ''' Set to 1 by sMostraTela(1) and to 0 by every other screen mode; it is passed straight to
    ''' Salva and decides whether Cancel closes the form.
    ''' </summary>
    Dim lfModoEdicao As Short
    Dim lfTbVz As Short
    Dim lfLoading As Short
    ''' <summary>
    ''' Set in Form_Load when no branch could be loaded, so that Form_Activate closes the form once
    ''' loading has finished.
    ''' </summary>
    Dim bDescarga As Boolean
    ''' <summary>
    ''' Raised while CR_sCarregaFiliais fills the combo, so cbFilial_Click ignores any Click raised
    ''' during the fill and does not overwrite the selected branch or clear the lotação.
    ''' </summary>
    Dim bProcEnc As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_002, cmdPlst_000, cmdPlst_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' pOper 1 prepares a new entry and returns without reading the database, and 2 clears the
    ''' fields and skips the read. 3 and 4 set the Save and Cancel buttons to active before the
    ''' read. Any other value, such as the 0 used by Form_Load and Cancel, goes straight to the
    ''' read.
    ''' </summary>
    Sub sMostraTela(ByVal pOper As Short)

        On Error GoTo L2
        '
        'Configura o mouse para indicar que há um processamento em execução.
        '
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Select Case pOper

            Case 1
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crStatusHabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crStatusHabilitado)
                lfModoEdicao = 1
                lfLoading = True
                cbFilial.Enabled = True
                cmdPlst(0).Enabled = True
                cmdPlst(1).Enabled = True
                cbFilial.SetFocus()
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub

            Case 2
                lfTbVz = True
                lfLoading = True
                txCodLotacao.Text = ""
                lblNomeLotacao.Caption = ""
                txCodEquipamento.Text = ""
                lblNomeEquipamento.Caption = ""
                txObservacao.Text = ""
                cbFilial.Enabled = False
                cmdPlst(0).Enabled = False
                cmdPlst(1).Enabled = False
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crStatusHabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crStatusHabilitado)
                lfModoEdicao = 0
                ' Jumps past the database read, leaving the cleared fields on screen.
                GoTo L1

            Case 4
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crStatusAtivo)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crStatusAtivo)
                lfModoEdicao = 0

            Case 3
                lfTbVz = 0
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crStatusAtivo)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crStatusAtivo)
                lfModoEdicao = 0

        End Select
        lfLoading = True
        With oSauMpEpc
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = O_SAU.S_lcpNroFilial
            .CodLotacao = O_SAU.S_lcpCodLotacao
            .CodEquipamento = O_SAU.S_lcpCodEquipamento
            .TotalSet = False
            ' Loads the record for the keys above; a nonzero Retorno leaves the screen as it is
            ' and the branch and pick-list controls keep their current enabled state.
            Call .MontaSet()
            If .Retorno Then GoTo L1
            ' A nonzero branch is searched for in the combo; if no entry matches, ListIndex keeps
            ' its previous value.
            If O_SAU.S_lcpNroFilial Then
                ' Starts at 1, so the first entry, which may be "TODAS", is never passed to
                ' CShort.
                For lAux As Short = 1 To cbFilial.ListCount - 1

                    If CShort(cbFilial.List(lAux)) = O_SAU.S_lcpNroFilial Then
                        cbFilial.ListIndex = lAux

                        Exit For

                    End If

                Next

            Else
                cbFilial.ListIndex = 0
            End If

            txCodLotacao.Text = .CodLotacao
            lblNomeLotacao.Caption = .LDenominacao
            txCodEquipamento.Text = .CodEquipamento
            lblNomeEquipamento.Caption = .DenomEquip

            ' Rebuilds the text from six stored pieces; the Save path splits it again at
            ' 250-character boundaries.
            txObservacao.Text = .Observacao1 & .Observacao2 & .Observacao3 & .Observacao4 & .Observacao5 & .Observacao6
        End With

        ' A displayed record keeps its branch, so only new entries may change it.
        cbFilial.Enabled = False
        cmdPlst(0).Enabled = False
        cmdPlst(1).Enabled = False

L1:
        lfLoading = 0
        'Liga o mouse.
        '
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L2:
        'Liga o mouse.
        '
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
            ' A handler result of 5 resumes at the statement after the one that failed; any other
            ' result restores the pointer and leaves.
            Case 5
                Resume Next
        End Select
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub


    Private Sub cbFilial_Click() Handles cbFilial.Click
        If bProcEnc = True Then Exit Sub

        ' "TODAS" maps to branch 0; otherwise the leading number is used, so "12" gives 12.
        If cbFilial.Text = "TODAS" Then
            O_SAU.S_lcpNroFilial = 0
        Else
            O_SAU.S_lcpNroFilial = CShort(Val(cbFilial.Text))
        End If
        ' The lotação pick list can be filtered by branch, so a lotação chosen under another
        ' branch is cleared from the screen.
        txCodLotacao.Text = ""
        lblNomeLotacao.Caption = ""
    End Sub

    Private Sub cmdIncProx_Click() Handles cmdIncProx.Click
        ' Without the insert privilege nothing changes.
        If CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapaEpc, CRSegMgr80.crEnumPrivilegios.crPRIVINCLUI, 0) = False Then Exit Sub
        If lfModoEdicao Then
            ' An unsaved new entry is offered for saving through the toolbar Save button before
            ' the screen is reset.
            If VB6Methods.MsgBox6("Salva os dados?", vbYesNo Or vbQuestion, "Aviso") = vbYes Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalva)
            End If
        End If
        O_SAU.S_lcpModoAbre = True
        sMostraTela(1)
    End Sub

    ''' <summary>
    ''' Index 0 picks a lotação, 1 an equipment and 2 an equipment type; the same index comes back
    ''' in PL1_Change. User text and company codes have quotes doubled before being placed in the
    ''' SQL.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim sSQL As String = ""

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Indice = Index

        Select Case Index
            Case 0
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLSimples
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                ' With CadastroUnidades = 1, only lotações linked to the selected branch in
                ' SAU_LOTACAO_LOCAL are listed, branch 0 standing for "TODAS"; otherwise every
                ' lotação of P_EmpLotac with lotHabilitado = 0 is listed.
                If O_SAU.O_Opcoes.CadastroUnidades = 1 Then
                    sSQL = "SAU_LOTACAO_LOCAL, LOTACAO WHERE sllCodEmpresa='" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
                    If cbFilial.Text = "TODAS" Then
                        sSQL = sSQL & " AND sllNroFilial =0"
                    Else
                        sSQL = sSQL & " AND sllNroFilial = " & Val(cbFilial.Text)
                    End If
                    sSQL = sSQL & " AND sllCodLotacao = lotCodLotacao AND lotHabilitado=0"
                    sSQL = sSQL & " AND lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "'"
                Else
                    sSQL = "LOTACAO"
                    sSQL = sSQL & " WHERE lotHabilitado=0"
                    sSQL = sSQL & " AND lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "'"
                End If
                PL1.Sql = sSQL
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
                '
            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLSimples
                PL1.Titulo = "Equipamentos"
                ' With no type chosen, every equipment with eqiEquipDescartavel = 0 is listed with
                ' its type. Once a type is set, the list is limited to it and joined to
                ' SAU_FABR_EQUIP to show the CA number and fabricante.
                If Trim(txTipEquip.Text) = "" Then
                    PL1.Campo1 = "eqiCodEquipamento"
                    PL1.Campo2 = "eqiDenominacao"
                    PL1.Campo3 = "eqiTipoEquipamento"
                    PL1.TituloCol3 = "Tipo Equipamento"
                    PL1.Sql = "EQUIPAMENTO WHERE eqiCodEmpresa='" & Replace(P_EmpEquip, "'", "''") & "' and eqiEquipDescartavel = 0"
                Else
                    PL1.Campo1 = "eqiCodEquipamento"
                    PL1.Campo2 = "eqiDenominacao"
                    PL1.Campo3 = "eqiNroCA"
                    PL1.Campo4 = "feqRazaoSocial"
                    PL1.TituloCol3 = "Nro. CA"
                    PL1.TituloCol4 = "Fabricante"
                    sSQL = "EQUIPAMENTO, SAU_FABR_EQUIP WHERE eqiCodEmpresa='" & Replace(P_EmpEquip, "'", "''") & "'"
                    sSQL = sSQL & " AND eqiTipoEquipamento = '" & Replace(txTipEquip.Text, "'", "''") & "' and eqiEquipDescartavel = 0"
                    sSQL = sSQL & " AND eqiCodEmpresa = feqCodEmpresa"
                    sSQL = sSQL & " AND eqiCodFabricante = feqCodFabricante"
                    PL1.Sql = sSQL
                End If
                PL1.SqlOrdCod = "ORDER BY eqiCodEquipamento ASC"
                PL1.SqlOrdAlfa = "ORDER BY eqiDenominacao ASC"
                '
            Case 2
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLCodDescri
                PL1.Titulo = "Tipos de Equipamentos"
                PL1.Sql = "TPEQUIP"
                '
        End Select
        PL1.Ativa()
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo L4
        '
        Select Case Button.Key
            '
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
                '
            Case "INCLUI"
                '
            Case "SALVA"
                '
                If (lfModoEdicao = 0) Then Exit Sub
                ' Without the insert privilege, the pending entry is discarded through the Cancel
                ' button.
                If (CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapaEpc, CRSegMgr80.crEnumPrivilegios.crPRIVINCLUI, 0) = False) Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    Exit Sub
                End If
                Dim i, j As Short
                Dim s As String
                ' Both checks show message 24 with style 16 and put the focus on the matching
                ' pick-list button.
                If Trim(Me.txCodLotacao.Text) = "" Then
                    j = 24
                    i = 16
                    s = "Crítica"
                    oErr.CR_Msg(j, i, s)
                    Me.cmdPlst(0).SetFocus()
                    Exit Sub
                End If
                If Trim(Me.txCodEquipamento.Text) = "" Then
                    i = 24
                    j = 16
                    s = "Crítica"
                    oErr.CR_Msg(i, j, s)
                    Me.cmdPlst(1).SetFocus()
                    Exit Sub
                End If
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oSauMpEpc
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    ' The keys come from the O_SAU fields filled by cbFilial_Click and PL1_Change,
                    ' not from the text boxes.
                    .NroFilial = O_SAU.S_lcpNroFilial
                    .CodLotacao = O_SAU.S_lcpCodLotacao
                    .CodEquipamento = O_SAU.S_lcpCodEquipamento
                    ' Splits the text into pieces of 250 characters. For example, 600 characters
                    ' give Observacao1 = 1–250, Observacao2 = 251–500 and Observacao3 = 501–600,
                    ' and the rest stay empty. Observacao6 takes everything from 1251 on with no
                    ' length limit.
                    .Observacao1 = VB.Left(txObservacao.Text, 250)
                    .Observacao2 = VB.Mid(txObservacao.Text, 251, 250)
                    .Observacao3 = VB.Mid(txObservacao.Text, 501, 250)
                    .Observacao4 = VB.Mid(txObservacao.Text, 751, 250)
                    .Observacao5 = VB.Mid(txObservacao.Text, 1001, 250)
                    .Observacao6 = VB.Mid(txObservacao.Text, 1251)
                    .BuscaChave()
                    .Salva(lfModoEdicao)
                    ' A Retorno above 2 is shown as a message code; 1 and 2 show nothing and are
                    ' not audited.
                    If .Retorno > 2 Then
                        j = .Retorno
                        i = 16
                        s = "Salva"
                        oErr.CR_Msg(j, i, s)
                    End If

                End With
                ' Only a successful save is audited. Redisplaying with mode 3 sets lfModoEdicao to
                ' 0, which ends the new-entry state.
                If oSauMpEpc.Retorno = 0 Then
                    'Registro de auditoria
                    oAudit.CR_Registra("Mapa EPC/" & "Inclui" & "/" & "Empresa/Filial/Lotação/Equip.: " & CR77LibLogin.HSIS.CodEmpresa & "/" & O_SAU.S_lcpNroFilial & "/" & O_SAU.S_lcpCodLotacao & "/" & O_SAU.S_lcpCodEquipamento)
                    '
                    sMostraTela(3)
                End If
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                '
            Case "EXCLUI"
                '
            Case "CANCELA"
                '
                If lfModoEdicao = 1 Then
                    ' Cleared before unloading, so Form_QueryUnload does not offer to save the
                    ' entry being cancelled.
                    lfModoEdicao = 0
                    VB6Methods.Unload6(Me)
                    Exit Sub
                End If
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crStatusAtivo)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crStatusAtivo)
                ' Outside new-entry mode, Cancel rereads the stored record and discards the edits
                ' on screen.
                sMostraTela(0)
                lfModoEdicao = 0
                '
            Case "IMPRIME"
                '
        End Select
L3:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L4:
        Select Case oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Operação", 0)
        End Select
        ' After any error is shown, the flow resumes at L3 so the pointer is always restored.
        Resume L3
    End Sub

    Private Sub Form_Activate() Handles MyBase.Activate
        If bDescarga Then
            VB6Methods.Unload6(Me)
        End If
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        ' Called before the error handler is set, so its errors are not routed to L1.
        Call setaHelpContextID(Me)
        On Error GoTo L1
        '
        Call CR_s76CenterForm(Me)
        Call CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        Call CRTBAR1.CR_SetBarra("0002200")
        oSauMpEpc.BD = CR77LibLogin.HSIS.BDConexao
        oSauMpEpc.TipoBanco = CR77LibLogin.HSIS.BDClasse
        oSauLtCrg.BD = CR77LibLogin.HSIS.BDConexao
        oSauLtCrg.TipoBanco = CR77LibLogin.HSIS.BDClasse
        '
        'carrega combo de filiais
        lblNomeLotacao.Caption = ""
        lblNomeEquipamento.Caption = ""
        lblTipoEquipamento.Caption = ""

        ' The branch source depends on CadastroUnidades; only the second source is wrapped in
        ' bProcEnc.
        If O_SAU.O_Opcoes.CadastroUnidades = 1 Then
            Call oSauLtCrg.sCarregaFiliais(CR77LibLogin.HSIS.CodEmpresa, Me.cbFilial)
        Else
            bProcEnc = True
            Call oModObj.CR_sCarregaFiliais(Me.cbFilial, 1)
            bProcEnc = False
        End If
        ' The form cannot be unloaded from inside Load here, so the flag defers the close to
        ' Form_Activate.
        If (cbFilial.ListCount = 0) Then
            bDescarga = True
            Exit Sub
        Else
            bDescarga = False
        End If
        ' S_lcpModoAbre = 0 opens an empty entry screen on the first branch; any other value shows
        ' the record already keyed in O_SAU.
        If O_SAU.S_lcpModoAbre = 0 Then
            cbFilial.ListIndex = 0
            sMostraTela(1)
            cmdIncProx.Enabled = True
        Else
            Dim iInicio As Short
            If O_SAU.S_lcpNroFilial Then
                ' Skips "TODAS" when it is the first entry, because CShort cannot convert it.
                If cbFilial.List(0) = "TODAS" Then iInicio = 1 Else iInicio = 0
                For lAux As Short = iInicio To cbFilial.ListCount - 1
                    If CShort(cbFilial.List(lAux)) = O_SAU.S_lcpNroFilial Then
                        cbFilial.ListIndex = lAux
                        Exit For
                    End If
                Next
            Else
                cbFilial.ListIndex = 0
            End If
            sMostraTela(0)
        End If

        Exit Sub

L1:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")
        VB6Methods.Unload6(Me)
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        '
        If (lfModoEdicao) Then
            '
            If VB6Methods.MsgBox6("Salva os dados?", vbYesNo Or vbQuestion, "Aviso") = vbYes Then
                '
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalva)
                ' Keeps the form open after saving, so a failed save does not silently close it;
                ' answering No lets it close without saving.
                Cancel = -1
                '
            End If
            '
        End If
        '
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        'Libera os objetos alocados memória.
        '
        On Error Resume Next
        '
        '
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' When Status is False nothing is copied; for the type list, the type filter is also
        ' cleared, so the next equipment list is unfiltered.
        If Status = False Then
            If Indice = 2 Then
                txTipEquip.Text = ""
                lblTipoEquipamento.Caption = ""
            End If
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice
            Case 0
                txCodLotacao.Text = PL1.Retorno1
                lblNomeLotacao.Caption = PL1.Retorno2
                ' Save reads this shared field, so a lotação typed or shown without passing
                ' through here is not what gets stored.
                O_SAU.S_lcpCodLotacao = PL1.Retorno1
                '
            Case 1
                txCodEquipamento.Text = PL1.Retorno1
                lblNomeEquipamento.Caption = PL1.Retorno2
                O_SAU.S_lcpCodEquipamento = txCodEquipamento.Text
                '
            Case 2
                txTipEquip.Text = PL1.Retorno1
                lblTipoEquipamento.Caption = PL1.Retorno2
                ' A new type can make the equipment already chosen fall outside the filter, so the
                ' equipment is cleared on screen and in O_SAU.
                txCodEquipamento.Text = ""
                lblNomeEquipamento.Caption = ""
                O_SAU.S_lcpCodEquipamento = ""
                '
        End Select
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Restores the pointer that cmdPLst_Click set to the hourglass, because the pick list will
        ' not report a Change.
        Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
End Class
