' Keeps the links between activities and cargos for each filial and lotação: a tree lists filial,
' lotação and cargo nodes, and a grid lists the activities linked to the chosen cargo. Clicking a
' cargo node decodes the node's Tag into sCodCargo, sCodLotacao and iNroFilial. sMostraTela then
' fills the header fields from those values, and sCarregaGrid lists the cargo's activities. The
' toolbar handler uses lfModoEdicao to decide whether Save inserts the typed key or updates the
' grid row opened by double-click. After every write, the tree and the screen are reloaded. One
' shared oCrgPeinap object serves every query and write, so each caller sets its key properties
' again before use. Form_Load must give it the connection before anything else runs.
Partial Friend Class f77AtvCargosPeInAp
    Inherits VBLibrary.VB6Form
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

    ''' <summary>
    ''' Shared by the tree load, grid load, screen fill, save and delete. Its key properties,
    ''' TotalSet and current record stay as the last caller left them.
    ''' </summary>
    Private oCrgPeinap As New o77CrgAtivPeInAp

    ''' <summary>
    ''' True while fields are being filled by code. sCarregaAtvCarg reads it to skip SetFocus during
    ''' Form_Load.
    ''' </summary>
    Dim lfLoading As Boolean
    ''' <summary>
    ''' 0 means no edit, 1 means a new link from INCLUI and 2 means EDITA. SALVA inserts only when
    ''' the value is 1.
    ''' </summary>
    Dim lfModoEdicao As Short
    Dim sCodCargo As String = ""
    Dim sCodLotacao As String = ""
    Dim sCodAtv As String = ""
    ''' <summary>
    ''' Set by cbFilial_Click through Val and by a cargo node click. It is the filial part of every
    ''' key sent to oCrgPeinap.
    ''' </summary>
    Dim iNroFilial As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_003, cmdPLst_000, cmdPLst_002})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from the full set. Each record is compared only with the one before it, so
    ''' the grouping relies on rows arriving ordered by filial, then lotação, then cargo.
    ''' </summary>
    Private Sub sCarregaAtvCarg()

        On Error GoTo TrataErro
        Dim iNo As VBLibrary.VB6Node
        Dim vLot1 As String = "", vLot2 As String = ""
        Dim vIniNo As Short
        Dim vLotAtv As String = "", vCarAtv As String = "", vCar1 As String = "", vCar2 As String = ""
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With TWAtvCarg
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDISaude.ImageList1
            ' The root takes relationship 2 with no relative. Every later node uses 4 (tvwChild)
            ' under the key of its parent.
            iNo = .Nodes.Add(, 2, "Root", "Cadastro de Atv. Cargos", 0, 0)
            iNo.Image = 14
            iNo.Expanded = True
        End With
        With oCrgPeinap
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .TotalSet = True
            .MontaSet(0)
            ' 10000 is a value no filial seen so far matches, so the first record opens a filial
            ' branch.
            vIniNo = 10000
            vLotAtv = ""
            ' Node keys nest as F1, F1L3 and F1L3C12. Tags carry C12@3#1 for a cargo and @3#1 for
            ' a lotação, which is the form TWAtvCarg_NodeClick decodes.
            Do While .Retorno = 0
                If .NroFilial <> vIniNo Then
                    ' Filial 0 records are skipped without updating vIniNo, vLotAtv or vCarAtv, so
                    ' the next record is still compared with the last shown one.
                    If .NroFilial = 0 Then GoTo TrataProximo

                    'Filial
                    iNo = TWAtvCarg.Nodes.Add("Root", 4, "F" & .NroFilial, .NroFilial & " - " & oModObj.CR_fGetNomeFilial(.NroFilial), 0, 0)
                    iNo.Tag = "F" & .NroFilial
                    iNo.Image = 17
                    iNo.Expanded = True

                    'Lotacao
                    vLot1 = "F" & .NroFilial
                    vLot2 = vLot1 & "L" & .CodLotacao
                    iNo = TWAtvCarg.Nodes.Add(vLot1, 4, vLot2, .CodLotacao & " - " & Trim(oModObj.CR_fGetNomeLotacao(P_EmpLotac, .CodLotacao)), 0, 0)
                    iNo.Tag = "@" & .CodLotacao & "#" & .NroFilial
                    iNo.Image = 7
                    iNo.Expanded = True

                    'Cargo
                    vCar1 = vLot1 & "L" & .CodLotacao
                    vCar2 = vCar1 & "C" & .CodCargo
                    iNo = TWAtvCarg.Nodes.Add(vCar1, 4, vCar2, .CodCargo & " - " & Trim(oModObj.CR_f76GetNomeCargo(P_EmpCargo, .CodCargo)), 0, 0)
                    iNo.Tag = "C" & .CodCargo & "@" & .CodLotacao & "#" & .NroFilial
                    iNo.Image = 8
                    iNo.Expanded = True
                ' Same filial but a new lotação: this adds the lotação under the existing filial
                ' node plus its first cargo.
                ElseIf .CodLotacao <> vLotAtv Then

                    'Lotacao
                    vLot1 = "F" & .NroFilial
                    vLot2 = vLot1 & "L" & .CodLotacao
                    iNo = TWAtvCarg.Nodes.Add(vLot1, 4, vLot2, .CodLotacao & " - " & Trim(oModObj.CR_fGetNomeLotacao(P_EmpLotac, .CodLotacao)), 0, 0)
                    iNo.Tag = "@" & .CodLotacao & "#" & .NroFilial
                    iNo.Image = 7
                    iNo.Expanded = True

                    'Cargo
                    vCar1 = vLot1 & "L" & .CodLotacao
                    vCar2 = vCar1 & "C" & .CodCargo
                    iNo = TWAtvCarg.Nodes.Add(vCar1, 4, vCar2, .CodCargo & " - " & Trim(oModObj.CR_f76GetNomeCargo(P_EmpCargo, .CodCargo)), 0, 0)
                    iNo.Tag = "C" & .CodCargo & "@" & .CodLotacao & "#" & .NroFilial
                    iNo.Image = 8
                    iNo.Expanded = True
                Else

                    'Cargo
                    If .CodCargo <> "0" And .CodCargo <> vCarAtv Then
                        vCar1 = vLot1 & "L" & .CodLotacao
                        vCar2 = vCar1 & "C" & .CodCargo
                        iNo = TWAtvCarg.Nodes.Add(vCar1, 4, vCar2, .CodCargo & " - " & Trim(oModObj.CR_f76GetNomeCargo(P_EmpCargo, .CodCargo)), 0, 0)
                        iNo.Tag = "C" & .CodCargo & "@" & .CodLotacao & "#" & .NroFilial
                        iNo.Image = 8
                        iNo.Expanded = True
                    End If
                End If

                vIniNo = .NroFilial
                vLotAtv = .CodLotacao
                vCarAtv = .CodCargo

TrataProximo:
                .LeProximo()

            Loop
        End With
        ' Item is 1-based and item 1 is the root, so this selects the first filial node when the
        ' tree has any.
        If TWAtvCarg.Nodes.Count > 1 Then
            TWAtvCarg.SelectedItem = TWAtvCarg.Nodes.Item(2)
        End If
        ' Focus is not moved while the form is still loading.
        If Not (lfLoading) Then
            TWAtvCarg.SetFocus()
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Only a handler result of 5 resumes at the next statement. Any other result restores the pointer
' and leaves the tree partly built.
TrataErro:
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
            Case 5
                Resume Next
        End Select

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Val takes the leading number of the entry's text. A lotação typed for the previous filial is
    ''' cleared.
    ''' </summary>
    Private Sub cbFilial_Click() Handles cbFilial.Click
        iNroFilial = Val(cbFilial.Text)
        txCodLotacao.Text = ""
        lblNomeLotacao.Caption = ""
    End Sub

    ''' <summary>
    ''' True turns Save and Cancel on and Close off. False turns Save, Cancel and Include off and
    ''' Close on.
    ''' </summary>
    Private Sub sSetBotoesEdit(ByVal pModo As Boolean)
        If pModo Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAceita, CRToolBar80.crEnumTBBotaoStatus.crTBLigado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBLigado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBFecha, CRToolBar80.crEnumTBBotaoStatus.crTBDesligado)
        Else
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAceita, CRToolBar80.crEnumTBBotaoStatus.crTBDesligado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBDesligado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInclui, CRToolBar80.crEnumTBBotaoStatus.crTBDesligado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBFecha, CRToolBar80.crEnumTBBotaoStatus.crTBLigado)
        End If
    End Sub

    ''' <summary>
    ''' Resets the editing fields and turns Delete off. The grid is left as it is; callers clear it
    ''' when needed.
    ''' </summary>
    Private Sub sLimpaTela()
        lfLoading = True
        txCodLotacao.Text = ""
        lblNomeLotacao.Caption = ""
        txCodCargo.Text = ""
        lblNomeCargo.Caption = ""
        txCodAtv.Text = ""
        lblNomeAtv.Caption = ""
        ' The mask is dropped before Text is emptied and then put back, because the masked box
        ' only takes text that fits its mask.
        mskDtVinculacao.Mask = ""
        mskDtVinculacao.Text = ""
        mskDtVinculacao.Mask = "##/##/####"
        ChkDesabilitado.Value = 0
        frFuncao.Enabled = False
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBDesligado)
        lfLoading = False
    End Sub

    ''' <summary>
    ''' Prepares a new link. Every key field and picklist button is enabled and the grid is emptied.
    ''' </summary>
    Private Sub sInclui()
        frFuncao.Enabled = True
        cbFilial.Enabled = True
        txCodAtv.Text = ""
        lblNomeAtv.Caption = ""
        txCodCargo.Text = ""
        lblNomeCargo.Caption = ""
        txCodLotacao.Text = ""
        lblNomeLotacao.Caption = ""
        mskDtVinculacao.Mask = ""
        mskDtVinculacao.Text = ""
        mskDtVinculacao.Mask = "##/##/####"
        cmdPLst(0).Enabled = True
        cmdPLst(2).Enabled = True
        cmdPLst(3).Enabled = True
        txCodCargo.Enabled = True
        txCodLotacao.Enabled = True
        txCodAtv.Enabled = True
        ChkDesabilitado.Value = 0
        cbFilial.SetFocus()
        mskDtVinculacao.Enabled = True
        ChkDesabilitado.Enabled = True
        ' Selects the first filial entry of the combo.
        cbFilial.ListIndex = 0
        grAtv.Clear()

    End Sub

    ''' <summary>
    ''' Toolbar of the screen, joined in New, as on the individual screen f77AtvIndivPeInAp:
    ''' INCLUI opens an empty link, SALVA writes the new link or the grid row opened by double-click,
    ''' EXCLUI deletes the grid row, CANCELA drops the edits and IMPRIME opens the print screen,
    ''' which reads the filial, lotação and cargo shown here.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)

        Dim bInclui As Boolean

        On Error GoTo TrataErro

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadAtPeInAp, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then Exit Sub
                Call sInclui()
                lfModoEdicao = 1
                ' Clearing the fields has switched Save on through their Change handlers; it waits
                ' until the user fills something in.
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAceita, CRToolBar80.crEnumTBBotaoStatus.crTBDesLigado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBLigado)

            Case "EDITA"
                ' EDITA checks the inclusion privilege, not an edit privilege, and only reloads
                ' the grid. The row to change is picked later by double-click.
                If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadAtPeInAp, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then Exit Sub
                Call sCarregaGrid()
                mskDtVinculacao.Enabled = True
                ChkDesabilitado.Enabled = True
                lfModoEdicao = 2
                Call sSetBotoesEdit(True)

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadAtPeInAp, CRSegMgr80.crEnumPrivilegios.crPrivExclusao, 0) Then Exit Sub
                If oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then Exit Sub
                ' The key is the cargo shown plus the activity in column 0 of the current grid row.
                grAtv.Col = 0
                ' With no data row, Exit Select falls through to Fim, which only restores the
                ' pointer.
                If grAtv.Row < 1 Or Trim(grAtv.Text) = "" Then Exit Select
                With oCrgPeinap
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .NroFilial = iNroFilial
                    .CodLotacao = sCodLotacao
                    .CodCargo = sCodCargo
                    .CodAtvPeInAp = grAtv.Text
                    If .BuscaChave() Then .Exclui()
                End With
                lfModoEdicao = 0
                mskDtVinculacao.Enabled = False
                ChkDesabilitado.Enabled = False
                ' The tree is rebuilt first, then sMostraTela reads the same cargo again. If that
                ' deleted link was its last one, MontaSet finds nothing and the screen is cleared.
                Call sCarregaAtvCarg()
                Call sMostraTela()
                Call sSetBotoesEdit(False)

            Case "SALVA"
                If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadAtPeInAp, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then Exit Sub
                ' Any mode other than 1, including 0 after a plain double-click, takes the update
                ' path and uses the current grid row.
                bInclui = (lfModoEdicao = 1)
                If bInclui Then
                    If Trim(txCodLotacao.Text) = "" Then
                        Call oErr.CR_Msg(24, vbCritical, "Crítica")
                        txCodLotacao.SetFocus()
                        Exit Sub
                    End If
                    If Trim(txCodCargo.Text) = "" Then
                        Call oErr.CR_Msg(24, vbCritical, "Crítica")
                        txCodCargo.SetFocus()
                        Exit Sub
                    End If
                    If Trim(txCodAtv.Text) = "" Then
                        Call oErr.CR_Msg(24, vbCritical, "Crítica")
                        txCodAtv.SetFocus()
                        Exit Sub
                    End If
                End If
                ' The date is checked in both modes. The three codes are checked only for a new
                ' link.
                If Not VBLibrary.VB6Methods.IsDate6(Trim(mskDtVinculacao.Text)) Then
                    Call oErr.CR_Msg(24, vbCritical, "Crítica")
                    mskDtVinculacao.SetFocus()
                    Exit Sub
                End If

                With oCrgPeinap
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .NroFilial = iNroFilial
                    If bInclui Then
                        .CodLotacao = Trim(txCodLotacao.Text)
                        .CodCargo = Trim(txCodCargo.Text)
                        .CodAtvPeInAp = Trim(txCodAtv.Text)
                    Else
                        ' The grid row opened by double-click; row 0 is the header.
                        If grAtv.Row < 1 Then Exit Select
                        .CodLotacao = sCodLotacao
                        .CodCargo = sCodCargo
                        grAtv.Col = 0
                        .CodAtvPeInAp = grAtv.Text
                        If .CodAtvPeInAp = "" Then Exit Select
                    End If
                    .DtVinculacao = Trim(mskDtVinculacao.Text)
                    ' The checkbox value goes straight into Habilitado, so a checked box stores 1
                    ' and the grid then shows "Não".
                    .Habilitado = ChkDesabilitado.Value
                    .BuscaChave()
                    .Salva(If(bInclui, 1, 2))
                    If .Retorno <> 0 Then Exit Select
                    ' The saved key is kept so sMostraTela reopens the cargo that was just
                    ' written.
                    sCodLotacao = .CodLotacao
                    sCodCargo = .CodCargo
                End With
                lfModoEdicao = 0
                mskDtVinculacao.Enabled = False
                ChkDesabilitado.Enabled = False
                Call sCarregaAtvCarg()
                Call sMostraTela()
                Call sSetBotoesEdit(False)

            Case "CANCELA"
                ' The cargo shown is read again; a new link is cleared.
                If lfModoEdicao <> 1 And sCodCargo <> "" Then
                    Call sMostraTela()
                Else
                    Call sLimpaTela()
                    grAtv.Clear()
                End If
                mskDtVinculacao.Enabled = False
                ChkDesabilitado.Enabled = False
                Call sSetBotoesEdit(False)
                lfModoEdicao = 0

            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadAtPeInAp, CRSegMgr80.crEnumPrivilegios.crPrivImpressao, 0) Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                f77AtvCargosImprime.Show()
                ' DoEvents lets the print screen paint. Fim then puts the pointer back.
                VBLibrary.VB6Methods.DoEvents6()
                Me.Refresh()

        End Select

Fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Every error is shown once and control resumes at Fim, so the pointer is always reset.
TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Operação", 0)
        Resume Fim
    End Sub

    ''' <summary>
    ''' Configures the shared picklist PL1 for the button pressed. PL1.Indice carries the index back
    ''' to PL1_Change.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim sSql As String = ""

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Indice = Index
        Select Case Index
            Case 0 ' Picklist de Lotação
                PL1.Tipo = CRPLst80.crEnumTipoPickList.PLIdentificacao
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                sSql = "LOTACAO"
                sSql = sSql & " WHERE lotHabilitado=0"
                ' The company code is embedded in the SQL with its quotes doubled, so a quote in
                ' it stays literal.
                sSql = sSql & " AND lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "'"
                PL1.Sql = sSql
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

            Case 2 ' Atividades
                PL1.Tipo = CRPLst80.crEnumTipoPickList.PLIdentificacao
                PL1.Titulo = "Atividades"
                PL1.TituloCol3 = "Denominação"
                PL1.Campo1 = "CadCodDetAssunto"
                PL1.Campo2 = "cadDenominacao"
                PL1.Sql = "ATPEINES"
                ' The activity list has no filter and no alphabetical ordering.
                PL1.SqlOrdCod = "ORDER BY cadCodDetAssunto ASC"

            Case 3 ' Cargos
                PL1.Tipo = CRPLst80.crEnumTipoPickList.PLIdentificacao
                PL1.Titulo = "Cargos"
                PL1.Campo1 = "CodCargo"
                PL1.Campo2 = "Denominacao"
                PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & Replace(P_EmpCargo, "'", "''") & "' AND Habilitado=0"
                ' When cargo codes are numeric, they are ordered by their numeric value, so "10"
                ' comes after "9" instead of after "1". The cast syntax depends on BDClasse.
                If oModObj.CR_f76CodCargoNumerico() Then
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

        End Select

        PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Sets up the connection of oCrgPeinap before any query, sizes the grid and loads the filiais.
    ''' The tree is built only when at least one filial exists.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Me.Top = 45
        Me.Left = 45
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")
        With oCrgPeinap
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With
        grAtv.Cols = 4
        ' One grid row per 220 units of height, so a height of 2200 gives 10 rows. sCarregaGrid
        ' adds rows beyond that when needed.
        grAtv.Rows = grAtv.Height / 220
        grAtv.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grAtv.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grAtv.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grAtv.FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grAtv.ColWidth(0) = 1000
        grAtv.ColWidth(1) = 4300
        grAtv.ColWidth(2) = 1500
        grAtv.ColWidth(3) = 1500
        lblNomeLotacao.Caption = ""
        lblNomeCargo.Caption = ""
        lfLoading = True
        lfModoEdicao = 0
        oModObj.CR_sCarregaFiliais(cbFilial, 0)
        ' With no filiais, the editing and close buttons are turned off and the tree is disabled,
        ' leaving the form inert.
        If cbFilial.ListCount = 0 Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAceita, CRToolBar80.crEnumTBBotaoStatus.crTBDesLigado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBDesLigado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBFecha, CRToolBar80.crEnumTBBotaoStatus.crTBDesLigado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBDesLigado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBFiltro, CRToolBar80.crEnumTBBotaoStatus.crTBDesLigado)
            TWAtvCarg.Enabled = False
        Else
            Call sCarregaAtvCarg()
        End If
        mskDtVinculacao.Enabled = False
        ChkDesabilitado.Enabled = False
        lfLoading = False
    End Sub

    ''' <summary>
    ''' Writes the titles in fixed row 0. Clear wipes them too, so this must follow every Clear that
    ''' precedes a load.
    ''' </summary>
    Private Sub sMontaCabec()
        grAtv.Row = 0
        grAtv.Col = 0
        grAtv.Text = "Cód. Atividade"

        grAtv.Col = 1
        grAtv.Text = "Denom. Atividade"

        grAtv.Col = 2
        grAtv.Text = "Dt. Vinculação"

        grAtv.Col = 3
        grAtv.Text = "Habilitado"

    End Sub
    ''' <summary>
    ''' Reads an activity's denomination from ATPEINES by code. It returns an empty string when no
    ''' row matches and the code itself when the query fails.
    ''' </summary>
    Public Function CR_f77GetNomeAtvPeInAp(ByVal pCodAtv As String) As String

        Dim session As ADODB.Recordset
        Dim vSQL As String
        On Error GoTo DeuErro

        vSQL = "SELECT cadDenominacao FROM ATPEINES "
        CR_f77GetNomeAtvPeInAp = ""
        ' Quotes in the code are doubled so it stays a single literal.
        vSQL = vSQL & " WHERE cadCodDetAssunto = '" & Replace(pCodAtv, "'", "''") & "' "
        session = CR77LibLogin.HSIS.BDConexao.Execute(vSQL, , 0)
        If Not session.EOF Then CR_f77GetNomeAtvPeInAp = Trim(session.Fields("cadDenominacao").Value) & ""
Fim:
        ' This also runs after an error, so the recordset may be Nothing or already closed. It is
        ' closed only when open.
        If Not session Is Nothing AndAlso session.State = ADODB.ObjectStateEnum.adStateOpen Then session.Close()
        session = Nothing

        Exit Function
DeuErro:
        CR_f77GetNomeAtvPeInAp = pCodAtv
        Resume Fim
    End Function

    ''' <summary>
    ''' Lists the activities linked to the current filial, lotação and cargo. TotalSet is not set
    ''' here and keeps the value left by the previous caller.
    ''' </summary>
    Private Sub sCarregaGrid()
        Dim iOrdGri As Short
        On Error GoTo TrataErro

        grAtv.Redraw = False
        grAtv.Clear()
        sMontaCabec()

        ' Data starts at row 1 because row 0 holds the titles.
        iOrdGri = 1
        With oCrgPeinap
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = iNroFilial
            .CodLotacao = sCodLotacao
            .CodCargo = sCodCargo
            ' Each row also runs a name query through CR_f77GetNomeAtvPeInAp, so a long list means
            ' one query per activity.
            .MontaSet(2)
            Do While .Retorno = 0

                ' The grid grows by one row whenever the records outnumber the rows sized in
                ' Form_Load.
                If iOrdGri >= grAtv.Rows Then grAtv.Rows = iOrdGri + 1
                grAtv.Row = iOrdGri

                grAtv.Col = 0
                grAtv.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grAtv.Text = .CodAtvPeInAp

                grAtv.Col = 1
                grAtv.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grAtv.Text = CR_f77GetNomeAtvPeInAp(.CodAtvPeInAp)

                grAtv.Col = 2
                grAtv.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grAtv.Text = .DtVinculacao

                grAtv.Col = 3
                grAtv.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                ' Habilitado 0 is shown as "Sim" and any other value as "Não". grAtv_DblClick maps
                ' this back to the checkbox.
                If .Habilitado = 0 Then
                    grAtv.Text = "Sim"
                Else
                    grAtv.Text = "Não"
                End If
                .LeProximo()
                iOrdGri = iOrdGri + 1

            Loop

        End With
        grAtv.Redraw = True
        Exit Sub
TrataErro:
        ' Only error 5 resumes. Any other error leaves the method with Redraw turned back on.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
            Case 5
                Resume Next
        End Select

        grAtv.Redraw = True
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub


    ''' <summary>
    ''' Highlights the whole clicked row, from column 0 to the last column, and enables Include,
    ''' Delete and Cancel.
    ''' </summary>
    Private Sub grAtv_Click() Handles grAtv.Click
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInclui, CRToolBar80.crEnumTBBotaoStatus.crTBLigado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBLigado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBLigado)
        grAtv.Col = 0
        grAtv.ColSel = grAtv.Cols - 1
    End Sub

    ''' <summary>
    ''' Copies the current row's date and status into the editing fields. lfModoEdicao is not
    ''' changed, so SALVA uses this row unless the mode is 1.
    ''' </summary>
    Private Sub grAtv_DblClick() Handles grAtv.DblClick
        mskDtVinculacao.Enabled = True
        ChkDesabilitado.Enabled = True
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAceita, CRToolBar80.crEnumTBBotaoStatus.crTBLigado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInclui, CRToolBar80.crEnumTBBotaoStatus.crTBDesLigado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBDesLigado)
        grAtv.Col = 2
        mskDtVinculacao.Text = grAtv.Text
        grAtv.Col = 3
        ' "Sim" clears the checkbox (value 0), which matches Habilitado 0 when saved.
        If grAtv.Text = "Sim" Then
            ChkDesabilitado.Value = 0
        Else
            ChkDesabilitado.Value = 1
        End If

    End Sub

    ''' <summary>
    ''' Loads the current key with MontaSet(2). If records exist, it fills and locks the key fields
    ''' and loads the grid; otherwise it clears the screen.
    ''' </summary>
    Private Sub sMostraTela() ' COMANDO_BUSCA
        On Error Resume Next
        Dim vCont As Short
        With oCrgPeinap
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = iNroFilial
            .CodLotacao = sCodLotacao
            .CodCargo = sCodCargo
            ' With TotalSet False, sCarregaGrid later reuses this setting.
            .TotalSet = False
            .MontaSet(2)
            If .Retorno = 0 Then
                lfLoading = True
                frFuncao.Enabled = True
                For vCont = 0 To cbFilial.ListCount - 1
                    ' Matches the combo entry by its numeric value, the same value cbFilial_Click
                    ' reads with Val, so the "TODAS" entry (0) is passed over.
                    If Val(cbFilial.List(vCont)) = iNroFilial Then
                        cbFilial.ListIndex = vCont
                        Exit For
                    End If
                Next vCont
                txCodLotacao.Text = sCodLotacao
                lblNomeLotacao.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, sCodLotacao)

                txCodCargo.Text = sCodCargo
                lblNomeCargo.Caption = oModObj.CR_f76GetNomeCargo(P_EmpCargo, sCodCargo)

                ' The key of an existing cargo cannot be changed here. INCLUI unlocks these fields
                ' again.
                cbFilial.Enabled = False
                cmdPLst(0).Enabled = False
                txCodCargo.Enabled = False
                cmdPLst(3).Enabled = False
                txCodAtv.Enabled = False
                cmdPLst(2).Enabled = False
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBFecha, CRToolBar80.crEnumTBBotaoStatus.crTBLigado)
                lfLoading = False
                sCarregaGrid()
            Else
                ' Reached when the cargo has no linked activities or the read fails.
                sLimpaTela()
            End If

        End With
    End Sub

    ''' <summary>
    ''' Only toggles the pointer. Cancel is never set, so unloading proceeds.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' When Status is False nothing is copied and only the pointer resets.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Not Status Then
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Else
            ' Indice is the value cmdPLst_Click put in PL1.Indice. The chosen code also replaces
            ' the stored key used by EXCLUI and by an update in SALVA.
            Select Case Indice

                Case 0
                    txCodLotacao.Text = PL1.Retorno1
                    lblNomeLotacao.Caption = PL1.Retorno2
                    sCodLotacao = PL1.Retorno1
                Case 2
                    txCodAtv.Text = PL1.Retorno1
                    lblNomeAtv.Caption = PL1.Retorno2
                    sCodAtv = PL1.Retorno1
                Case 3
                    txCodCargo.Text = PL1.Retorno1
                    lblNomeCargo.Caption = PL1.Retorno2
                    sCodCargo = PL1.Retorno1
            End Select
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End If
    End Sub

    ''' <summary>
    ''' 16 is vbCritical, so picklist errors show as critical and the pointer is reset.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Decodes a cargo node's tag into the current key. Any other node clears the screen and the
    ''' grid.
    ''' </summary>
    Private Sub TWAtvCarg_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWAtvCarg.NodeClick
        On Error Resume Next

        sLimpaTela()
        sSetBotoesEdit(False)

        lfModoEdicao = 0
        If Strings.Left(Node.Tag, 1) <> "C" Then
            sLimpaTela()
            grAtv.Clear()
            sSetBotoesEdit(False)
        Else
            If Strings.Left(Node.Tag, 1) = "C" Then

                Dim posA As Short

                ' For tag C12@3#1: posA is 4, so the cargo is Mid(tag, 2, 2) = "12". posB is 6, so
                ' the lotação is Mid(tag, 5, 1) = "3" and the filial is 1.
                posA = InStr(2, Node.Tag, "@")
                sCodCargo = Mid(Node.Tag, 2, posA - 1 - 1)

                Dim posB As Short
                posB = InStr(posA + 1, Node.Tag, "#")

                sCodLotacao = Mid(Node.Tag, posA + 1, posB - 1 - posA)

                iNroFilial = CShort(Mid(Node.Tag, posB + 1))
                sMostraTela()

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInclui, CRToolBar80.crEnumTBBotaoStatus.crTBLigado)
                ' Filling txCodCargo in sMostraTela fired its Change handler and switched Save on.
                ' It is turned off again until the user edits something.
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAceita, CRToolBar80.crEnumTBBotaoStatus.crTBDesLigado)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the tree presses Include only while that button is enabled.
    ''' </summary>
    Private Sub TWAtvCarg_DblClick() Handles TWAtvCarg.DblClick
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBInclui) Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBInclui)
        End If
    End Sub

    ''' <summary>
    ''' Enter looks the cargo up by name. An unknown code shows message 45 and keeps the previous
    ''' sCodCargo.
    ''' </summary>
    Private Sub txCodCargo_KeyPress(ByRef KeyAscii As Short) Handles txCodCargo.KeyPress
        If KeyAscii = 13 Then
            If Trim(txCodCargo.Text) <> "" Then

                lblNomeCargo.Caption = oModObj.CR_f76GetNomeCargo(P_EmpCargo, txCodCargo.Text)
                If lblNomeCargo.Caption = "" Then
                    oErr.CR_Msg(45, 16, "Crítica")
                    Exit Sub
                Else
                    sCodCargo = txCodCargo.Text
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every change, including code filling the field in sLimpaTela, sInclui, sMostraTela or
    ''' PL1_Change, turns Save and Cancel on.
    ''' </summary>
    Private Sub txCodCargo_Change() Handles txCodCargo.Change
        sSetBotoesEdit(True)
    End Sub

    Private Sub txCodAtv_change() Handles txCodAtv.Change
        sSetBotoesEdit(True)
    End Sub

    Private Sub mskDtVinculacao_change() Handles mskDtVinculacao.Change
        sSetBotoesEdit(True)
    End Sub

End Class
