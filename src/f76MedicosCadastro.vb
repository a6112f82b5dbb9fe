' Shows the current company's health professionals in a tree grouped by profession type, with
' toolbar actions to include, edit, delete and print. sMostraMedicos rebuilds the tree from oMed's
' result set. Clicking a node stores the chosen professional's code in the shared
' O_SAU.O_smdCodMedico, which the delete action and the edit form read. Include and edit set
' O_SAU.O_smdModoAbre to 0 or 1, open f76MedicosEdita modally, and then reload the tree.
Option Explicit On
Friend Class f76MedicosCadastro
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Serves both for listing and for deleting; Form_Load must set its connection before either is
	''' used.
	''' </summary>
	Private oMed As New oSauMedico

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOrdem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOrdem_000, optOrdem_001})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Any error is shown and then resumed at Fim, so the hourglass pointer is always reset.
        On Error GoTo TrataErro

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            ' The privilege check exits before the hourglass is set, so no pointer reset is needed
            ' on that path.
            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadMedico, CRSegMgr80.crEnumPrivilegios.CRPrivINCLUIR, 0) Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                O_SAU.O_smdModoAbre = 0
                ' Modal show blocks until the edit form closes, so the reload below sees the saved
                ' changes.
                f76MedicosEdita.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                sMostraMedicos()
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Case "EDITA"
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                O_SAU.O_smdModoAbre = 1
                f76MedicosEdita.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                sMostraMedicos()
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadMedico, CRSegMgr80.crEnumPrivilegios.CRPrivEXCLUIR, 0) Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' Deletion proceeds only if the user answers Yes.
                If oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    Exit Sub
                End If
                
                With oMed
                    .CodEmpresa = P_EmpExMed
                    .CodMedico = O_SAU.O_smdCodMedico
                    .Exclui()
                    ' Retorno 0 means the delete succeeded; only then is the audit entry written
                    ' and the tree rebuilt.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Cadastro de Médicos/Exclui/Cód.: " & O_SAU.O_smdCodMedico)
                        sMostraMedicos()
                    End If
                End With
            ' Returns the toolbar to a no-selection state: only include stays enabled.
            Case "CANCELA"
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbExclui, CRToolBar80.crEnumTBBotaoStatus.crTBNoEnabledNoChecked)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbIncluiFilho, CRToolBar80.crEnumTBBotaoStatus.crTBNoEnabledNoChecked)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbEdita, CRToolBar80.crEnumTBBotaoStatus.crTBNoEnabledNoChecked)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbInclui, CRToolBar80.crEnumTBBotaoStatus.crTBEnabledNoChecked)
            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadMedico, CRSegMgr80.crEnumPrivilegios.CRPrivIMPRIMIR, 0) Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                f76MedicosImprime.Show(0, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                Me.Refresh()
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            End Select
Fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, CRErro80.crEnumErrorIcon.CR_Error, "Operação", 0)
        Resume Fim
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        Me.Icon = CType(FMDI, VBLibrary.VB6Form).Icon
        Me.Top = 45
        Me.Left = 45

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")

        With oMed

            ' Must run before sMostraMedicos or Exclui touch oMed.
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse

        End With

        optOrdem(0).Value = True
    End Sub
    ''' <summary>
    ''' Keys are "F" plus the type for group nodes, and the group key plus "R" plus the code for
    ''' professionals. For example, professional 25 of type 1 gets key "F1R25" under group "F1".
    ''' </summary>
    Private Sub sMostraMedicos()
        Dim iResp As Short
        Dim ErrNode As VBLibrary.VB6Node
        Dim ErrGrupo As Short
        Dim sChave, pGrupo As String

        pGrupo = ""
        sChave = ""

        On Error GoTo Err_Form_Load
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With TWInstr
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDISaude.ImageList1
            ErrNode = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Profissionais de Saúde", 0, 0)
            ErrNode.Image = 14
            ErrNode.Expanded = True
        End With

        With oMed
            .CodEmpresa = P_EmpExMed
            .TotalSet = True
            ' Ordering 0 when the first option is selected, otherwise 1.
            .OrdemSet = If(optOrdem.Item(0).Value = True, 0, 1)
            .MontaSet()
            ErrGrupo = 0
            ' Reads rows until Retorno is nonzero; LeProximo at the loop end advances the set.
            Do While .Retorno = 0
                ' A type of 0 is filed under type 1.
                If .TpProfis = 0 Then .TpProfis = 1
                ' A group node is created only when the type changes from the previous row, so
                ' rows of one type must arrive consecutively or key "F" plus the type would be
                ' added twice.
                If .TpProfis <> ErrGrupo Then
                    ErrNode = TWInstr.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & .TpProfis, (.TpProfis & " - " & fDescrProf(.TpProfis)), 0, 0)
                    ' The "G" prefix lets TWInstr_NodeClick tell group nodes from professional
                    ' nodes, whose Tag holds the numeric code.
                    ErrNode.Tag = "G" & .TpProfis
                    ErrNode.Image = 14
                    ErrNode.Expanded = True
                    ErrGrupo = .TpProfis
                End If
                pGrupo = "F" & .TpProfis
                sChave = pGrupo & "R" & .CodMedico
                ErrNode = TWInstr.Nodes.Add(pGrupo, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChave, .CodMedico & " - " & .NomeMedico, 0, 0)
                ErrNode.Tag = .CodMedico
                ErrNode.Image = 9
                ErrNode.Expanded = True               'mostra expandido
                .LeProximo()
            Loop
        End With

        ' Nodes are 1-based, so item 2 is the first node after the root, which is the first group.
        If TWInstr.Nodes.Count > 1 Then TWInstr.SelectedItem = TWInstr.Nodes.Item(2)
        TWInstr.SetFocus()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Err_Form_Load:
        ' The handler decides whether to resume at the next statement; otherwise only the pointer
        ' is reset and the routine ends.
        iResp = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
        If iResp = CRErro80.crEnumErrorResume.CR_ResumeNext Then
            Resume Next
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Codes outside 1 to 4 give an empty description, so the label becomes, e.g., "5 - ".
    ''' </summary>
    Private Function fDescrProf(ByVal pCodGrp As Object) As String
        fDescrProf = ""
        Select Case pCodGrp
            Case 1
                fDescrProf = "Médicos- CRM"
            Case 2
                fDescrProf = "Dentistas"
            Case 3
                fDescrProf = "Enfermeiros"
            Case 4
                fDescrProf = "Médicos- MRS"
        End Select
    End Function
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub optOrdem_Click(ByRef Index As Short)
        sMostraMedicos()
    End Sub
    Private Sub TWInstr_DblClick() Handles TWInstr.DblClick
        ' Edit is enabled only after a professional node is clicked, so double-clicking the root
        ' or a group does nothing.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crtbEdita) Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbEdita)
    End Sub
    Private Sub TWInstr_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWInstr.NodeClick
        ' The root has no parent and groups carry a "G" tag; either one clears the selection by
        ' setting the code to 0, blanking the label and disabling edit and delete.
        If Node.Parent Is Nothing Or Microsoft.VisualBasic.Left(Node.Tag, 1) = "G" Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbExclui, CRToolBar80.crEnumTBBotaoStatus.crTBNoEnabledNoChecked)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbEdita, CRToolBar80.crEnumTBBotaoStatus.crTBNoEnabledNoChecked)
            O_SAU.O_smdCodMedico = 0
            lblMed.Caption = ""
        Else
            ' For a professional node this stores the numeric code kept in Tag, e.g. 25 for key
            ' "F1R25".
            O_SAU.O_smdCodMedico = Node.Tag
            lblMed.Caption = Node.Text
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbExclui, CRToolBar80.crEnumTBBotaoStatus.crTBEnabledNoChecked)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbEdita, CRToolBar80.crEnumTBBotaoStatus.crTBEnabledNoChecked)
        End If
    End Sub
End Class
