' Shows the EPI map as a tree of branch, lotação, cargo and equipment nodes read through
' oSauMpEpi, and lets the user add, delete and print entries. sCarregaMapEpi clears and rebuilds
' the whole tree from the query rows in the order picked with optOrdem. Each equipment node
' carries a tag that encodes its tipo, equipment, cargo, lotação and branch codes. Clicking such a
' node parses the tag into shared O_SAU fields, and the delete action passes those fields back to
' oSauMpEpi. Inclusion opens a modal editor, and both inclusion and deletion rebuild the tree when
' done.
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Class f76MapaEpi
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Data object shared by the tree load (MontaSet/LeProximo) and by the delete; each use sets
    ''' the key fields it needs before calling, because values from the previous use stay on the
    ''' object.
    ''' </summary>
    Private oSauMpEpi As New oSauLotCargoEpi
    ''' <summary>
    ''' When True, the tree load skips giving focus to the tree; nothing shown here sets it.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Index order comes from the array built in InitializeComponents, so Item(0) is optOrdem_003
    ''' and Item(1) to Item(3) are optOrdem_000 to optOrdem_002.
    ''' </summary>
    Public optOrdem As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOrdem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOrdem_003, optOrdem_000, optOrdem_001, optOrdem_002})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Rebuilds the tree in one pass over rows that must arrive grouped by branch, lotação and
    ''' cargo. Each row is compared only with the previous one, and node keys are built from the
    ''' codes, so a group that came back later would need a key that is already in the tree. Any
    ''' error is shown by CR_ExibeErros and ends at vFim, which restores the pointer.
    ''' </summary>
    Private Sub sCarregaMapEpi()
        On Error GoTo vTrata
        Dim S_primaryFil As String = ""
        Dim S_educRootNode As String = ""
        Dim S_ClienteNode As String = ""
        Dim S_EquipNode As String = ""
        Dim m_FilialPosterior As Short
        Dim S_ClienteChave As String = ""
        Dim S_ClienteCargoChave As String = ""
        Dim mpObjNodex As VBLibrary.VB6Node
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With TWMpEpi
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDISaude.ImageList1
            ' Relationship 4 used below adds each node as a child of the node whose key is given
            ' first; the root key "Root" is the parent of every branch node.
            mpObjNodex = .Nodes.Add(Nothing, 2, "Root", "Mapa de Epi", 0, 0)
            mpObjNodex.Image = 14
            mpObjNodex.Expanded = True
        End With
        With oSauMpEpi
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .TotalSet = True
            If Me.optOrdem.Item(0).Value Then           'ordem de código equipamento
                .OrdemSet = 0
            Else
                If Me.optOrdem.Item(1).Value Then       'ordem de denomição equipamento
                    .OrdemSet = 1
                Else
                    If Me.optOrdem.Item(2).Value Then   'ordem de tipo equipamento
                        .OrdemSet = 2
                    Else
                        ' Any state not caught by indexes 0 to 2, including none selected, falls
                        ' to order 3.
                        .OrdemSet = 3                   'ordem de número do CA
                    End If
                End If
            End If

            .CdCustom = CR77LibLogin.HSIS.CustomID
            .MontaSet()
            ' Starting value chosen so that the first row's NroFilial differs from it and opens
            ' the first branch; a row whose branch really is 10000 would not open one.
            m_FilialPosterior = 10000
            S_ClienteChave = ""
            S_ClienteCargoChave = ""
            While .Retorno = 0
                ' A new branch also opens its first lotação and cargo, and sets S_ClienteChave and
                ' S_ClienteCargoChave so that the two checks below do not add the same nodes a
                ' second time for this row.
                If .NroFilial <> m_FilialPosterior Then
                    ' Branch 0 is labelled "Empresa  (Geral)" instead of looking up a branch name.
                    If .NroFilial = 0 Then
                        mpObjNodex = TWMpEpi.Nodes.Add("Root", 4, _
                                       "F" & .NroFilial, _
                                       "Empresa  (Geral)", 0, 0)
                        mpObjNodex.Image = 22
                    Else
                        mpObjNodex = TWMpEpi.Nodes.Add("Root", 4, _
                                       "F" & .NroFilial, _
                                       .NroFilial & " - " & CR77Lib.oModObj.CR_fGetNomeFilial(.NroFilial), _
                                        0, 0)

                        mpObjNodex.Image = 17

                    End If
                    mpObjNodex.Tag = "F" & .NroFilial

                    mpObjNodex.Expanded = True
                    m_FilialPosterior = .NroFilial
                    S_primaryFil = "F" & .NroFilial
                    S_educRootNode = S_primaryFil & "@" & .CodLotacao
                    mpObjNodex = TWMpEpi.Nodes.Add( _
                           S_primaryFil, _
                           4, _
                           S_educRootNode, _
                          .CodLotacao & " - " & Trim(.LDenominacao), _
                           0, _
                           0)

                    ' Tags use prefixes: "F" for a branch, "@" for a lotação, "$" for a cargo and
                    ' "*" for equipment, each followed by the codes of the levels above it; only
                    ' the "*" form is parsed on click.
                    mpObjNodex.Tag = "@" & .CodLotacao & "#" & .NroFilial
                    mpObjNodex.Image = 7
                    mpObjNodex.Expanded = True
                    S_ClienteChave = .CodLotacao
                    ' From here on S_primaryFil holds the lotação key, which is the parent of the
                    ' cargo node and, through S_ClienteNode, of the equipment node.
                    S_primaryFil = "F" & .NroFilial & _
                               "@" & .CodLotacao
                    S_educRootNode = S_primaryFil & _
                                 "$" & .CodCargo
                    ' Cargo code "0" gets the fixed label "Cargo (Geral)" instead of a name
                    ' lookup.
                    If .CodCargo = "0" Then
                        mpObjNodex = TWMpEpi.Nodes.Add( _
                                   S_primaryFil, _
                                   4, _
                                   S_educRootNode, _
                                    "Cargo (Geral)", _
                                    0, 0)
                    Else
                        mpObjNodex = TWMpEpi.Nodes.Add( _
                                   S_primaryFil, _
                                   4, _
                                   S_educRootNode, _
                                   .CodCargo & " - " & CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, .CodCargo), _
                                   0, 0)

                    End If

                    mpObjNodex.Tag = "$" & .CodCargo & "@" & .CodLotacao & "#" & .NroFilial
                    mpObjNodex.Image = 8
                    mpObjNodex.Expanded = True
                    S_ClienteCargoChave = .CodCargo
                End If

                ' A lotação change inside the same branch adds the lotação and its first cargo.
                ' Only the code is compared, which works because a new branch has already reset
                ' S_ClienteChave above.
                If .CodLotacao <> S_ClienteChave Then
                    S_primaryFil = "F" & .NroFilial
                    S_educRootNode = S_primaryFil & _
                               "@" & .CodLotacao
                    mpObjNodex = TWMpEpi.Nodes.Add( _
                       S_primaryFil, _
                       4, _
                       S_educRootNode, _
                      .CodLotacao & " - " & Trim(.LDenominacao), _
                       0, _
                       0)
                    mpObjNodex.Tag = "@" & .CodLotacao & "#" & .NroFilial
                    mpObjNodex.Image = 7
                    mpObjNodex.Expanded = True
                    S_ClienteChave = .CodLotacao
                    S_primaryFil = "F" & .NroFilial & _
                               "@" & .CodLotacao
                    S_educRootNode = S_primaryFil & _
                                 "$" & .CodCargo
                    If .CodCargo = "0" Then
                        mpObjNodex = TWMpEpi.Nodes.Add( _
                                   S_primaryFil, _
                                   4, _
                                   S_educRootNode, _
                                    "Cargo (Geral)", _
                                    0, 0)
                    Else
                        mpObjNodex = TWMpEpi.Nodes.Add( _
                                   S_primaryFil, _
                                   4, _
                                   S_educRootNode, _
                                   .CodCargo & " - " & CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, .CodCargo), _
                                   0, 0)

                    End If

                    mpObjNodex.Tag = "$" & .CodCargo & "@" & .CodLotacao & "#" & .NroFilial
                    mpObjNodex.Image = 8
                    mpObjNodex.Expanded = True
                    S_ClienteCargoChave = .CodCargo
                End If
                ' A cargo change under the current lotação adds only the cargo node. S_primaryFil
                ' is rebuilt here because the lotação key from an earlier row may differ from this
                ' row's lotação.
                If .CodCargo <> S_ClienteCargoChave Then
                    S_primaryFil = "F" & .NroFilial & _
                                    "@" & .CodLotacao
                    S_educRootNode = S_primaryFil & _
                                     "$" & .CodCargo
                    If .CodCargo = "0" Then
                        mpObjNodex = TWMpEpi.Nodes.Add( _
                                   S_primaryFil, _
                                   4, _
                                   S_educRootNode, _
                                    "Cargo (Geral)", _
                                    0, 0)
                    Else
                        mpObjNodex = TWMpEpi.Nodes.Add( _
                                   S_primaryFil, _
                                   4, _
                                   S_educRootNode, _
                                   .CodCargo & " - " & CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, .CodCargo), _
                                   0, 0)

                    End If

                    mpObjNodex.Tag = "$" & .CodCargo & "@" & .CodLotacao & "#" & .NroFilial
                    mpObjNodex.Image = 8
                    mpObjNodex.Expanded = True
                    S_ClienteCargoChave = .CodCargo
                End If
                ' Rows with no equipment code only build the branch, lotação and cargo levels. The
                ' parent key reuses S_primaryFil, which still holds this row's lotação key: either
                ' one of the blocks above set it, or an earlier row of the same lotação did.
                If .CodEquipamento <> "" Then
                    S_ClienteNode = S_primaryFil & _
                       "$" & .CodCargo
                    S_EquipNode = S_ClienteNode & _
                     "+" & .CodEquipamento
                    ' When ordering by tipo, the tipo is padded with spaces to 12 characters so
                    ' the codes line up; for example, "LUVA" (4 characters) is followed by 8
                    ' spaces.
                    If Me.optOrdem.Item(2).Value Then
                        mpObjNodex = TWMpEpi.Nodes.Add( _
                                                        S_ClienteNode, _
                                              4, _
                                              S_EquipNode, _
                                              .TipoEquip & Space(12 - VBLibrary.VB6Methods.Len6(.TipoEquip)) & .CodEquipamento & "-" & .DenomEquip & " (CA " & .NroCA & ")", _
                                              0, _
                                              0)
                    Else
                        mpObjNodex = TWMpEpi.Nodes.Add( _
                                                        S_ClienteNode, _
                                              4, _
                                              S_EquipNode, _
                                              .CodEquipamento & "  -  " & .DenomEquip & "  (" & .TipoEquip & ")" & "  (CA " & .NroCA & ")", _
                                              0, _
                                              0)
                    End If
                    ' Example tag: tipo LUVA, equipment 123, cargo 45, lotação 10 and branch 2
                    ' give "*LUVA+123$45@10#2", which TWMpEpi_NodeClick splits back into those
                    ' five values.
                    mpObjNodex.Tag = "*" & .TipoEquip & "+" & .CodEquipamento & "$" & _
                                    .CodCargo & "@" & _
                                    .CodLotacao & "#" & .NroFilial
                    mpObjNodex.Image = 10
                    mpObjNodex.Expanded = True
                End If
                ' Advances oSauMpEpi to the next row; the loop ends once Retorno is non-zero.
                .LeProximo()
            End While
        End With

        ' Any row adds root, branch, lotação and cargo at once, so Count > 1 means at least four
        ' nodes; the fifth node is selected only when it exists.
        If TWMpEpi.Nodes.Count > 4 Then
            TWMpEpi.SelectedItem = TWMpEpi.Nodes(5)
        End If
        ' Focus is only moved when lfLoading is False.
        If Not Me.lfLoading Then
            Me.TWMpEpi.SetFocus()
        End If
vFim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
vTrata:
        ' The returned value is not used; after the message the code resumes at vFim.
        Dim i As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume vFim
    End Sub

    ''' <summary>
    ''' Handles toolbar buttons by key. Delete works on the O_SAU fields set by the last equipment
    ''' node click, so it only makes sense after such a click, which is also what enables the delete
    ''' button.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo vTrata

        Select Case Button.Key
            Case "SAI"
                ' Exit Sub skips vFim, since the form is being unloaded.
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapaEpi, CRSegMgr80.crEnumPrivilegios.Acessar, 0) Then
                    Exit Sub
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' Sets opening mode 0 before the modal editor. Because Show(1) blocks until the
                ' editor closes, the reload that follows picks up whatever the editor saved.
                O_SAU.S_lciModoAbre = 0
                f76MapaEpiEdita.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                sCarregaMapEpi()
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Case "EDITA"

            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapaEpi, CRSegMgr80.crEnumPrivilegios.Excluir, 0) Then
                    Exit Sub
                End If
                ' The delete button is disabled before the confirmation, so even if the user
                ' declines it stays off until another equipment node is clicked.
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.BotaoExcluir, CRToolBar80.crEnumTBBotaoStatus.Suprimido)
                If MsgBoxResult.Yes <> CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") Then
                    Exit Sub
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oSauMpEpi
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .NroFilial = O_SAU.S_lciNroFilial
                    .CodLotacao = O_SAU.S_lciCodLotacao
                    .CodCargo = O_SAU.S_lciCodCargo
                    .CodEquipamento = O_SAU.S_lciCodEquipamento
                    .Exclui()
                    ' The audit entry is written only when Retorno reports success, but the tree
                    ' is rebuilt in either case.
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra( _
                         "Mapa EPI/Exclui/Empresa/Filial/Lotação/Cargo/Equip.: " & CR77LibLogin.HSIS.CodEmpresa & "/" & O_SAU.S_lciNroFilial & "/" & O_SAU.S_lciCodLotacao & "/" & O_SAU.S_lciCodCargo & "/" & O_SAU.S_lciCodEquipamento)
                    End If
                End With
                sCarregaMapEpi()
            Case "CANCELA"
                ' Cancel disables delete, first and edit, and leaves only insert available.
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.BotaoExcluir, CRToolBar80.crEnumTBBotaoStatus.Suprimido)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.BotaoPrimeiro, CRToolBar80.crEnumTBBotaoStatus.Suprimido)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.BotaoEdita, CRToolBar80.crEnumTBBotaoStatus.Suprimido)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.BotaoInclui, CRToolBar80.crEnumTBBotaoStatus.Acessar)
            Case "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapaEpi, CRSegMgr80.crEnumPrivilegios.Imprimir, 0) Then
                    Exit Sub
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' The print order is derived from the same options, but only indexes 0 and 1 map
                ' to their own values; any other selection, including index 3, sends 2.
                If Me.optOrdem.Item(0).Value Then
                    O_SAU.S_lciOrdemSet = 0
                Else
                    If Me.optOrdem.Item(1).Value Then
                        O_SAU.S_lciOrdemSet = 1
                    Else
                        O_SAU.S_lciOrdemSet = 2
                    End If
                End If
                ' Show(0) opens the print form without blocking, so this handler returns while it
                ' is still open and does not reload the tree.
                f76MapaEpiImprime.Show(0, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                Me.Refresh()
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End Select
vFim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
vTrata:
        Dim i As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume vFim
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        'seta help
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        Me.Top = 45
        Me.Left = 45

        'seta o objeto para controlar a barra de botões
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        ' Configures the toolbar with this fixed layout string through CR_SetBarra.
        CRTBAR1.CR_SetBarra("1222201")
        With oSauMpEpi
            ' Connection and database type are set here, before the default order is chosen, so
            ' oSauMpEpi is ready before any tree load.
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        ' The default order is index 2, ordering by tipo, which also switches the equipment labels
        ' to the padded tipo-first layout.
        Me.optOrdem.Item(2).Value = True
    End Sub

    ''' <summary>
    ''' Only toggles the pointer; Cancel is left as received, so the unload goes ahead.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub optOrdem_Click(ByRef Index As Short)
        ' Any change of order rebuilds the whole tree, because the order is applied by the query
        ' in MontaSet, not by re-sorting existing nodes.
        sCarregaMapEpi()
    End Sub

    ''' <summary>
    ''' Only equipment tags (leading "*") are parsed; any other node disables delete. Each InStr
    ''' starts at position 2 and takes the first occurrence of a separator, so the codes must not
    ''' contain "+", "$", "@" or "#".
    ''' </summary>
    Private Sub TWMpEpi_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWMpEpi.NodeClick
        On Error Resume Next
        Dim ix, I As Short

        If VB.Left(Node.Tag, 1) <> "*" Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.BotaoExcluir, CRToolBar80.crEnumTBBotaoStatus.Suprimido)
        Else
            If VB.Left(Node.Tag, 1) = "*" Then
                ix = 1
                I = InStr(2, Node.Tag, "+")
                ' Example with "*LUVA+123$45@10#2": "+" is at 6, so the tipo is Mid(tag, 2, 4) =
                ' "LUVA"; "$" at 10 gives Mid(tag, 7, 3) = "123", and "@" at 13 gives cargo "45".
                O_SAU.S_lciTipoEquipamento = Mid(Node.Tag, ix + 1, I - 1 - ix)
                ix = I
                I = InStr(2, Node.Tag, "$")
                O_SAU.S_lciCodEquipamento = Mid(Node.Tag, ix + 1, I - 1 - ix)
                ix = I
                I = InStr(2, Node.Tag, "@")
                O_SAU.S_lciCodCargo = Mid(Node.Tag, ix + 1, I - 1 - ix)
                ix = I
                I = InStr(2, Node.Tag, "#")
                O_SAU.S_lciCodLotacao = Mid(Node.Tag, ix + 1, I - 1 - ix)
                ix = I
                ' Whatever follows "#" is the branch number; in the example, "#" at 16 leaves "2",
                ' converted with CShort.
                O_SAU.S_lciNroFilial = CShort(Mid(Node.Tag, ix + 1))
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.BotaoExcluir, CRToolBar80.crEnumTBBotaoStatus.Acessar)
            End If
        End If


    End Sub
End Class
