' Shows the current company's manufacturers and suppliers as a tree and runs the toolbar actions
' on them: include, edit, delete, print and close. Form_Load points the shared data object at the
' database connection. sMostraFabricantes reads the records through that object and fills the
' tree. Clicking a node stores the chosen code in O_feqCodFabricante, which the delete path reads.
' O_feqModoAbre is set to 0 for include and 1 for edit just before the edit form opens modally,
' and the tree is rebuilt after each edit or successful delete.
Option Strict Off
Option Explicit On

Imports CRToolBar80

Friend Class f76FabrEquipGuia
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' One instance serves both the record-by-record listing and the delete, so its code and cursor
    ''' state change with each use.
    ''' </summary>
    Private oFabEqp As oSauFabrEquip = New oSauFabrEquip()

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Any runtime error shows a message and resumes at Form_Click_Exit, which restores the
        ' default pointer.
        On Error GoTo Form_Click_Error
        Dim sCmd As String
        sCmd = ""
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' The privilege check runs before the hourglass is set, so refusing leaves the
                ' pointer untouched.
                If Not CR_f76ChecaUsrPriv(O_Priv.CadFornec, CRSegMgr80.crEnumPrivilegios.PrivPodeIncluir, 0) Then
                    Exit Sub
                End If
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                O_feqModoAbre = 0
                ' Show(1) is modal, so the list is rebuilt only after the edit form closes.
                f76FabrEquipEdita.Show(1)
                VBLibrary.VB6Methods.DoEvents6()
                sMostraFabricantes()
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

            Case "EDITA"
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                O_feqModoAbre = 1
                f76FabrEquipEdita.Show(1)
                VBLibrary.VB6Methods.DoEvents6()
                sMostraFabricantes()
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(O_Priv.CadFornec, CRSegMgr80.crEnumPrivilegios.PrivPodeExcluir, 0) Then
                    Exit Sub
                End If
                ' Looks for equipment of this company that still references the manufacturer.
                ' Single quotes are doubled so the values stay inside the SQL literals. A nonzero
                ' result from CR_fNaoPodeExcluir aborts the delete.
                sCmd = "SELECT eqiCodEmpresa FROM EQUIPAMENTO WHERE"
                sCmd = sCmd & " eqiCodEmpresa='" & Replace(CStr(P_EmpEquip), "'", "''") & "'"
                sCmd = sCmd & " AND eqiCodFabricante='" & Replace(CStr(O_feqCodFabricante), "'", "''") & "'"
                If oModObj.CR_fNaoPodeExcluir(sCmd, "Fabricante por Equipamento") <> 0 Then
                    Exit Sub
                End If
                'Exclusão SOMENTE com confirmação do usuário
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' Only a Yes answer continues; any other answer restores the pointer and leaves.
                If oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then
                    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    Exit Sub
                End If
                With oFabEqp
                    .CodEmpresa = P_EmpEquip
                    .CodFabricante = O_feqCodFabricante
                    .Exclui()
                    ' Retorno 0 marks success; only then is the deletion audited and the list
                    ' redrawn.
                    If (.Retorno = 0) Then
                        oAudit.CR_Registra("Fabricantes/Fornecedores/Exclui/: " & O_feqCodFabricante)
                        Call sMostraFabricantes()
                    End If
                End With

            Case "CANCELA"
                ' Cancel disables Save, Cancel and Edit and leaves only Include active.
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.Botao_Salvar, crEnumTBBotaoStatus.Botao_Inativo)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.Botao_Cancelar, crEnumTBBotaoStatus.Botao_Inativo)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.Botao_Editar, crEnumTBBotaoStatus.Botao_Inativo)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.Botao_Incluir, crEnumTBBotaoStatus.Botao_Ativo)

            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(O_Priv.CadFornec, CRSegMgr80.crEnumPrivilegios.PrivPodeImprimir, 0) Then
                    Exit Sub
                End If
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' Show(0) is modeless, so the form is only repainted here, not reloaded.
                f76FabrEquipImprime.Show(0)
                VBLibrary.VB6Methods.DoEvents6()
                Refresh()
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        End Select
Form_Click_Exit:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Form_Click_Error:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Form_Click_Exit
    End Sub


    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)
        Icon = FMDI.Icon
        Top = 45
        Left = 45
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")

        With oFabEqp
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        ' The first ordering option starts selected, and sMostraFabricantes reads it as order 0.
        optOrdem(0).Value = True
    End Sub

    ''' <summary>
    ''' Clears the tree and adds a root node. It then walks the records from MontaSet, adding one
    ''' child per record until Retorno becomes nonzero.
    ''' </summary>
    Private Sub sMostraFabricantes()

        On Error GoTo Fornecedores_Error
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Dim lIndice As Short
        Dim newNode As VBLibrary.VB6Node
        With TWInstr
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            '
            'Nota: para MSComCtl 6.0, selecione "Variable Height"
            ' para exibir mais de uma linha de texto...
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDISaude.ImageList1
            newNode = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Fabricantes/Fornecedores", 0, 0)
            newNode.Image = 8
            newNode.Expanded = True
        End With

        With oFabEqp
            .CodEmpresa = P_EmpEquip
            .TotalSet = True
            ' Order 0 when the first option is chosen, otherwise 1.
            .OrdemSet = If(optOrdem(0).Value, 0, 1)
            .MontaSet()
            Do While (.Retorno = 0)
                ' The "I" prefix keeps child keys distinct from "Root". For example, code 15 gives
                ' key "I15" and text "15 - " plus the company name.
                newNode = TWInstr.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "I" & .CodFabricante, .CodFabricante & " - " & .RazaoSocial, 0, 0)
                ' The Tag carries the bare code that TWInstr_NodeClick copies into
                ' O_feqCodFabricante.
                newNode.Tag = .CodFabricante
                newNode.Image = 11
                newNode.Expanded = True
                .LeProximo()
            Loop
        End With

        ' Nodes are 1-based, so item 2 is the first manufacturer; with only the root present,
        ' nothing is selected.
        If TWInstr.Nodes.Count > 1 Then
            TWInstr.SelectedItem = TWInstr.Nodes.Item(2)
        End If
        TWInstr.SetFocus()
        ' The selection label is cleared because the rebuilt tree has no clicked node yet.
        lblFabr.Caption = ""
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Fornecedores_Error:
        lIndice = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        ' A result of 5 from CR_TrataErros resumes at the next statement; any other result ends
        ' the rebuild after restoring the pointer.
        If lIndice = 5 Then
            Resume Next
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Either ordering option rebuilds the list in the newly chosen order.
    ''' </summary>
    Private Sub optOrdem_Click(ByRef Index As Short)
        Call sMostraFabricantes()
    End Sub


    Private Sub TWInstr_DblClick() Handles TWInstr.DblClick
        ' A double click acts as Edit only while Edit is active, which the code enables when a
        ' manufacturer node is clicked.
        If CRTBAR1.CR_BotaoAtivo(crEnumTBBotoes.Botao_Editar) Then
            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.Botao_Editar)
        End If
    End Sub

    Private Sub TWInstr_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWInstr.NodeClick
        ' Only the root has no parent; choosing it resets the code to 0 and disables Save and
        ' Edit.
        If (Node.Parent Is Nothing) Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.Botao_Salvar, crEnumTBBotaoStatus.Botao_Inativo)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.Botao_Editar, crEnumTBBotaoStatus.Botao_Inativo)
            O_feqCodFabricante = 0
            lblFabr.Caption = ""
        Else
            O_feqCodFabricante = Node.Tag
            lblFabr.Caption = Node.Text
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.Botao_Salvar, crEnumTBBotaoStatus.Botao_Ativo)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.Botao_Editar, crEnumTBBotaoStatus.Botao_Ativo)
        End If
    End Sub

End Class
