' A form that lists the current company's instructors in a tree and runs add, edit, delete and
' print from a toolbar. Clicking a node stores its code in the shared T_itrCodInstrutor, which the
' edit form and the delete step then read, and it switches the toolbar buttons on or off. After
' each add, edit or delete, sMostraInstrutores rebuilds the tree from oInstr's result set.
' Form_Load must give oInstr its database connection before any listing or deletion runs.
Partial Friend Class fInstrutorGuia
  Inherits VBLibrary.VB6Form

  ''' <summary>
  ''' One instance serves two jobs: it is the cursor for listing (MontaSet/LeProximo) and it
  ''' performs the deletion, so its CodEmpresa and CodInstrutor change between uses.
  ''' </summary>
  Private oInstr As New oInstrutor
  ''' <summary>
  ''' Set once in Form_Load and passed to every privilege check before an action runs.
  ''' </summary>
  Private lsUsrPrivInd As String = ""

  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New()
    MyBase.New()
    'This call is required by the Windows Form Designer.
    InitializeComponents()
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub InitializeComponents()
    MyBase.ObjectIsInitializing = True
    InitializeComponent()
    optOrdem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOrdem_000, optOrdem_001})
    MyBase.ObjectIsInitializing = False
  End Sub

  ''' <summary>
  ''' Runs the action for the button's Key. Each guarded action returns at once when the privilege
  ''' check fails.
  ''' </summary>
  Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

    On Error GoTo trata_erro

    Dim sSQL As String

    sSQL = ""
    Select Case Button.Key
      Case "SAI" : VBLibrary.VB6Methods.Unload6(Me) : Exit Sub

      Case "INCLUI"
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PRV_Alterar, 0) = False Then Exit Sub
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' 0 asks the edit form for a new record and 1 (under EDITA) for the selected one. The form
        ' is modal, so the tree refresh waits until it closes.
        T_itrModoAbre = 0
        fInstrutorEdita.Show(1, Nothing)
        VBLibrary.VB6Methods.DoEvents6()
        sMostraInstrutores()
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

      Case "EDITA"
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PRV_Alterar, 0) = False Then Exit Sub
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        T_itrModoAbre = 1
        fInstrutorEdita.Show(1, Nothing)
        VBLibrary.VB6Methods.DoEvents6()
        sMostraInstrutores()
        ' Clicking Cancela from code disables Edit and Delete again after the tree is rebuilt.
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.bt_tbCancela)

      Case "EXCLUI"

        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PRV_Excluir, 0) = False Then Exit Sub

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Deletion is refused while discipline rows reference the instructor. Each quote is
        ' doubled, so a code like A'B goes into the literal as A''B.
        sSQL = "SELECT tidCodInstrutor FROM TRN_DISC_INSTRUTOR"
        sSQL = sSQL & " WHERE tidCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
        sSQL = sSQL & " AND tidCodInstrutor='" & Replace(T_itrCodInstrutor, "'", "''") & "'"

        If oModObj.CR_fNaoPodeExcluir(sSQL, "Instrutores da Disciplina") Then
          MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
          Exit Sub
        End If

        ' The same check for instructors linked to events.
        sSQL = "SELECT ievCodInstrutor FROM TRN_EVENTO_INSTRUTOR"
        sSQL = sSQL & " WHERE ievCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
        sSQL = sSQL & " AND ievCodInstrutor='" & Replace(T_itrCodInstrutor, "'", "''") & "'"

        If oModObj.CR_fNaoPodeExcluir(sSQL, "Instrutores do Evento") Then
          MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
          Exit Sub
        End If

        ' DefaultButton2 makes No the default, so pressing Enter does not delete.
        If oErr.CR_Msg(12, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Confirmação") <> MsgBoxResult.Yes Then
          MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
          Exit Sub
        End If

        With oInstr
          .CodEmpresa = P_EmpCurso
          .CodInstrutor = T_itrCodInstrutor
          .Exclui()


          ' Retorno 0 means the deletion succeeded. Only then is an audit entry written and the
          ' list reloaded.
          If .Retorno = 0 Then
            oAudit.CR_Registra("Instrutores/Exclui/Cód.:" & T_itrCodInstrutor)
            sMostraInstrutores()
          End If
        End With

        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.bt_tbCancela)

      Case "CANCELA"
        ' Returns to the no-selection state, where only Inclui stays enabled.
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bt_tbExclui, CRToolBar80.crEnumTBBotaoStatus.tbDesabilitado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bt_tbCancela, CRToolBar80.crEnumTBBotaoStatus.tbDesabilitado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bt_tbEdita, CRToolBar80.crEnumTBBotaoStatus.tbDesabilitado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bt_tbInclui, CRToolBar80.crEnumTBBotaoStatus.tbHabilitado)
      Case "IMPRIME"
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PRV_Imprimir, 0) = False Then Exit Sub
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Mode 0 opens the print form modeless, so this form stays usable.
        f76InstrutorImprime.Show(0, Nothing)
        VBLibrary.VB6Methods.DoEvents6()
        Me.Refresh()
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Select

sai:
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    Exit Sub

' Any runtime error in the handler is reported, then execution resumes at sai so the pointer is
' reset.
trata_erro:

    oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Operação", 0)
    Resume sai

  End Sub

  Private Sub Form_Load() Handles MyBase.Load

    setaHelpContextID(Me)

    Me.Icon = CType(FMDI, VBLibrary.VB6Form).Icon

    ' The instructor-register privilege used by every later check.
    lsUsrPrivInd = O_SAU.O_Priv.CadInstr

    Me.Top = 45
    Me.Left = 45

    CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
    CRTBAR1.CR_SetBarra("1222201")

    ' Must run before sMostraInstrutores or Exclui, which both query through oInstr.
    oInstr.BD = HSIS.BDConexao

    optOrdem.Item(0).Value = True

  End Sub

  ''' <summary>
  ''' Clears the tree and rebuilds it: one root, then one child per row of oInstr's set.
  ''' </summary>
  Private Sub sMostraInstrutores()

    On Error GoTo trata_erro

    Dim oNode As VBLibrary.VB6Node
    Dim sOrigem As String

    sOrigem = ""

    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

    With TWInstr
      .Nodes.Clear()
      .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
      .Indentation = (2)
      .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
      .ImageList = FMDI.ImageList1

      ' The root has key "Root", so children attach by that key. It has no parent, which
      ' TWInstr_NodeClick uses to tell it apart from an instructor node.
      oNode = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Instrutores Existentes", 0, 0)
      oNode.Image = 24
      oNode.Expanded = True

    End With


    With oInstr
      .CodEmpresa = P_EmpCurso
      .TotalSet = True
      ' The first order option gives OrdemSet 0, and the second gives 1.
      .OrdemSet = If(optOrdem(0).Value = True, 0, 1)
      .MontaSet()

      ' Runs until MontaSet or LeProximo leaves Retorno nonzero. An empty set leaves only the
      ' root.
      Do While .Retorno = 0

        ' Origem 0 gives the prefix I, and any other value gives E. For example, code 015 with
        ' Origem 0 shows as "I - 015 - " followed by the name.
        If .Origem = 0 Then
          sOrigem = "I"
        Else
          sOrigem = "E"
        End If
        oNode = TWInstr.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "I" & .CodInstrutor, sOrigem & " - " & .CodInstrutor & " - " & .Nome, 0, 0)
        ' The Tag holds the bare code without the "I" key prefix. TWInstr_NodeClick copies it to
        ' T_itrCodInstrutor.
        oNode.Tag = (.CodInstrutor)
        oNode.Image = 12
        oNode.Expanded = True
        .LeProximo()
      Loop
    End With

    ' Node 1 is the root, so node 2 is the first instructor. It is selected only when at least one
    ' instructor exists.
    If TWInstr.Nodes.Count > 1 Then
      TWInstr.SelectedItem = TWInstr.Nodes.Item(2)
    End If
    TWInstr.SetFocus()

    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    Exit Sub

trata_erro:

    ' A result of 5 resumes after the failing statement. Any other result ends the refresh.
    Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
      Case 5
        Resume Next
      Case Else
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
    End Select

  End Sub

  Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    On Error Resume Next
  End Sub

  Private Sub optOrdem_Click(ByRef Index As Short)
    sMostraInstrutores()
  End Sub

  Private Sub TWInstr_DblClick() Handles TWInstr.DblClick
    ' Opens the edit path for the stored code, then clears it, so a second double-click needs a
    ' new node click.
    If T_itrCodInstrutor <> "" Then
      CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.bt_tbEdita)
      T_itrCodInstrutor = ""
    End If
  End Sub

  Private Sub TWInstr_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWInstr.NodeClick
    ' The root clears the selection and disables the item buttons. An instructor node stores its
    ' code and enables Edit and Delete.
    If Node.Parent Is Nothing Then
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bt_tbEdita, CRToolBar80.crEnumTBBotaoStatus.tbDesabilitado)
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bt_tbExclui, CRToolBar80.crEnumTBBotaoStatus.tbDesabilitado)
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bt_tbImprime, CRToolBar80.crEnumTBBotaoStatus.tbDesabilitado)
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bt_tbCancela, CRToolBar80.crEnumTBBotaoStatus.tbDesabilitado)
      T_itrCodInstrutor = ""
      lblInstr.Caption = ""

      Exit Sub
    Else
      T_itrCodInstrutor = Node.Tag
      lblInstr.Caption = Node.Text
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bt_tbEdita, CRToolBar80.crEnumTBBotaoStatus.tbHabilitado)
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bt_tbExclui, CRToolBar80.crEnumTBBotaoStatus.tbHabilitado)
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bt_tbCancela, CRToolBar80.crEnumTBBotaoStatus.tbDesabilitado)
    End If
  End Sub

End Class
