' Shows a company's EPC map as a tree and lets the user keep an observation text for each
' equipment entry in it. sCarregaMapEpc reads every row through oSauMpEpc and builds branch,
' lotação and equipment nodes. Clicking an equipment node unpacks its Tag into the shared S_lcp
' globals. sMostraTela then loads that record's observation, and the toolbar's save and delete
' actions work on the same globals. The lfLoading flag stops the text box from arming Save while
' the code itself is filling it in.
Option Strict Off
Option Explicit On

Imports VBLibrary
Friend Class f76MapaEpc
    Inherits VBLibrary.VB6Form
	'==========================================================================
	' Projeto........:Saude
	' Programa.......:f76MapaEpc
	' Finalidade.....:Montagem do mapa de epc's da empresa
	' Data...........:13/07/2007
	'==========================================================================

    Private oSauMpEpc As New oSauLotEpc
    ''' <summary>
    ''' True while code writes txObservacao, so txObservacao_Change does not treat the write as a
    ''' user edit.
    ''' </summary>
    Private lfLoading As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        ObjectIsInitializing = False
    End Sub

    Private Sub sMostraTela()
        On Error Resume Next

        txObservacao.Text = ""

        ' TotalSet = False reads the one record keyed by the current S_lcp globals; on success its
        ' six observation parts are joined back together, undoing the split done on save.
        With oSauMpEpc
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = S_lcpNroFilial
            .CodLotacao = S_lcpCodLotacao
            .CodEquipamento = S_lcpCodEquipamento

            .TotalSet = False
            .MontaSet()

            If .Retorno = 0 Then
                ' Raised around the text assignment; without it the Change handler would enable
                ' Save and Cancel as soon as a record is shown.
                lfLoading = True

                frObservacao.Enabled = True

                txObservacao.Text = .Observacao1 & .Observacao2 & .Observacao3 & .Observacao4 & .Observacao5 & .Observacao6

                lfLoading = False
            End If
        End With
    End Sub

    Private Sub sCarregaMapEpc()
        On Error GoTo L1

        Dim oNode As VB6Node
        Dim lsNodeAtu As String, lsNodeAux As String
        Dim lsNodeChv As String, lsNodeAuxChv As String
        Dim liFilial_Nro As Short

        Dim lsLotacao As String

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' The tree is cleared and rebuilt from scratch on every call, so include, delete and load
        ' can all refresh it the same way.
        With TWMpEpc
            .Nodes.Clear()

            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual

            .ImageList = MDISaude.ImageList1

            oNode = .Nodes.Add(Nothing, MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Mapa de Epc", 0, 0)
            oNode.Image = 14
            oNode.Expanded = True
        End With

        With oSauMpEpc
            .CodEmpresa = HSIS.CodEmpresa
            .TotalSet = True
            .MontaSet()

            ' 10000 acts as a sentinel no branch number is expected to match, so the first row
            ' always opens a branch node.
            liFilial_Nro = 10000

            lsLotacao = ""

            ' Grouping relies on rows arriving ordered by branch and then lotação; a new parent
            ' node is created only when the value changes from the previous row.
            Do While .Retorno = 0
                If .NroFilial <> liFilial_Nro Then 'Identificação da filial
                    ' Branch 0 is shown as the company-wide group rather than a named branch.
                    If .NroFilial = 0 Then
                        oNode = TWMpEpc.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & .NroFilial, "Empresa " & " (Geral)", 0, 0)
                        oNode.Image = 22
                    Else
                        oNode = TWMpEpc.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & .NroFilial, .NroFilial & " - " & oModObj.CR_fGetNomeFilial(.NroFilial), 0, 0)
                        oNode.Image = 17
                    End If
                    oNode.Tag = "F" & .NroFilial
                    oNode.Expanded = True

                    liFilial_Nro = .NroFilial


                    ' On a branch change the row's first lotação node is added here and lsLotacao
                    ' is set, so the check below does not add it a second time.
                    lsNodeAtu = "F" & .NroFilial
                    ' Node keys nest as "F<branch>", "F<branch>@<lotação>" and then
                    ' "...+<equipment>", so each child can find its parent by key.
                    lsNodeAux = lsNodeAtu & "@" & .CodLotacao
                    oNode = TWMpEpc.Nodes.Add(lsNodeAtu, MSComctlLib.TreeRelationshipConstants.tvwChild, lsNodeAux, .CodLotacao & " - " & Trim(.LDenominacao), 0, 0)

                    oNode.Tag = "@" & .CodLotacao & "#" & .NroFilial

                    oNode.Image = 7
                    oNode.Expanded = True

                    lsLotacao = .CodLotacao
                End If

                If .CodLotacao <> lsLotacao Then 'Identificação da lotação
                    lsNodeAtu = "F" & .NroFilial
                    lsNodeAux = lsNodeAtu & "@" & .CodLotacao
                    oNode = TWMpEpc.Nodes.Add(lsNodeAtu, MSComctlLib.TreeRelationshipConstants.tvwChild, lsNodeAux, .CodLotacao & " - " & Trim(.LDenominacao), 0, 0)

                    oNode.Tag = "@" & .CodLotacao & "#" & .NroFilial

                    oNode.Image = 7
                    oNode.Expanded = True

                    lsLotacao = .CodLotacao
                End If

                ' Rows with an empty equipment code only create the lotação node.
                If .CodEquipamento <> "" Then 'Identificação do Equipamento
                    lsNodeChv = lsNodeAtu & "@" & .CodLotacao
                    lsNodeAuxChv = lsNodeChv & "+" & .CodEquipamento

                    oNode = TWMpEpc.Nodes.Add(lsNodeChv, MSComctlLib.TreeRelationshipConstants.tvwChild, lsNodeAuxChv, .CodEquipamento & "  -  " & .DenomEquip & "   (" & .TipoEquip & ")", 0, 0)
                    ' The Tag packs the whole record for TWMpEpc_NodeClick, e.g. type A, code E1,
                    ' lotação L2, branch 3, name Luva gives "*A+E1@L2#3%Luva"; the leading "*"
                    ' marks equipment nodes.
                    oNode.Tag = "*" & .TipoEquip & "+" & .CodEquipamento & "@" & .CodLotacao & "#" & .NroFilial & "%" & .DenomEquip
                    oNode.Image = 10
                    oNode.Expanded = True
                End If

                .LeProximo()
            Loop
        End With

        ' Pre-selects the fourth node in the collection when there are at least four.
        If TWMpEpc.Nodes.Count >= 4 Then
            TWMpEpc.SelectedItem = TWMpEpc.Nodes.Item(4)
        End If

        If Not lfLoading Then
            TWMpEpc.SetFocus()
        End If

L0:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Any failure while loading is reported, then control resumes at L0 so the hourglass cursor is
' always reset.
L1:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0

    End Sub

	Private Sub cmdEqpVcdo_Click() Handles cmdEqpVcdo.Click
		
		If Not CR_f76ChecaUsrPriv(O_Priv.MapaEpc, CRSegMgr80.crEnumPrivilegios.CR_IMPRIME, 0) Then Exit Sub
		
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		' Opened modeless (0), while the history form below is modal (1).
		f76MapaEpcVcto.Show(0, Nothing)
		
		VB6Methods.DoEvents6()
		Refresh()
		
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		
	End Sub

	Private Sub cmdHistMov_Click() Handles cmdHistMov.Click
		
		
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		f76MapaEpcHistorico.Show(1, Nothing)
		
		VB6Methods.DoEvents6()
		Refresh()
		
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		
	End Sub

	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		On Error GoTo L15
		
		Select Case Button.Key
			Case "SAI"
				VB6Methods.Unload6(Me)
				Exit Sub
			Case "INCLUI"
				
				If Not CR_f76ChecaUsrPriv(O_Priv.MapaEpc, CRSegMgr80.crEnumPrivilegios.CR_INCLUI, 0) Then Exit Sub
				
				MousePointer = VBRUN.MousePointerConstants.vbHourglass
				
				' Mode 0 is set for the edit form before it is shown; since it is modal, the tree
				' reload runs only after that form closes.
				S_lcpModoAbre = 0
				
				f76MapaEpcEdita.Show(1, Nothing)
				
				VB6Methods.DoEvents6()
				
				sCarregaMapEpc()
				
				MousePointer = VBRUN.MousePointerConstants.vbDefault
				
			Case "EDITA"
				
			Case "SALVA"
				
				If Not CR_f76ChecaUsrPriv(O_Priv.MapaEpc, CRSegMgr80.crEnumPrivilegios.CR_INCLUI, 0) Then Exit Sub
				
				With oSauMpEpc
					
					.CodEmpresa = HSIS.CodEmpresa
					
					.NroFilial = S_lcpNroFilial
					.CodLotacao = S_lcpCodLotacao
					.CodEquipamento = S_lcpCodEquipamento
					
					' The text is split into 250-character parts, 1-250, 251-500 and so on, with
					' part six taking everything from 1251 onward; a 600-character text fills
					' parts 1 and 2 and puts 100 characters in part 3.
					.Observacao1 = Microsoft.VisualBasic.Left(txObservacao.Text, 250)
					.Observacao2 = Microsoft.VisualBasic.Mid(txObservacao.Text, 251, 250)
					.Observacao3 = Microsoft.VisualBasic.Mid(txObservacao.Text, 501, 250)
					.Observacao4 = Microsoft.VisualBasic.Mid(txObservacao.Text, 751, 250)
					.Observacao5 = Microsoft.VisualBasic.Mid(txObservacao.Text, 1001, 250)
					.Observacao6 = Microsoft.VisualBasic.Mid(txObservacao.Text, 1251)
					
					.BuscaChave()
					
					' Retorno values 1 and 2 are not reported to the user; the audit entry is
					' written only when Retorno is 0.
					.Salva(2)
					
					If .Retorno > 2 Then
						oErr.CR_Msg(.Retorno, 16, "Salva")
					End If
					
				End With 
				
				If oSauMpEpc.Retorno = 0 Then
					oAudit.CR_Registra("Mapa EPC/Edita/Empresa/Filial/Lotação/Equip.: " & HSIS.CodEmpresa & "/" & S_lcpNroFilial & "/" & S_lcpCodLotacao & "/" & S_lcpCodEquipamento)
				End If
				
				' After a save attempt, Save and Cancel are disabled and Exit is enabled again,
				' whatever the result.
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabInativo)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabInativo)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSai, CRToolBar80.crEnumTBBotaoStatus.crTBHabAtivo)
				
			Case "EXCLUI"
				
				If Not CR_f76ChecaUsrPriv(O_Priv.MapaEpc, CRSegMgr80.crEnumPrivilegios.CR_EXCLUI, 0) Then Exit Sub
				
				' Delete is disabled before the confirmation, so it stays disabled if the user
				' answers anything other than Yes.
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBHabInativo)
				
				If oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then Exit Sub
				
				MousePointer = VBRUN.MousePointerConstants.vbHourglass
				
				With oSauMpEpc
					
					.CodEmpresa = HSIS.CodEmpresa
					
					.NroFilial = S_lcpNroFilial
					.CodLotacao = S_lcpCodLotacao
					.CodEquipamento = S_lcpCodEquipamento
					
					.Exclui()
					
					If .Retorno = 0 Then
						oAudit.CR_Registra("Mapa EPC/Exclui/Empresa/Filial/Lotação/Equip.: " & HSIS.CodEmpresa & "/" & S_lcpNroFilial & "/" & S_lcpCodLotacao & "/" & S_lcpCodEquipamento)
					End If
					
				End With 
				
				' Rebuilds the tree so the deleted entry disappears.
				sCarregaMapEpc()
				
			Case "CANCELA"
				
				' Reloads the stored observation, discarding unsaved edits, and returns the
				' toolbar to its idle state.
				sMostraTela()
				
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBHabInativo)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabInativo)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabInativo)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crTBHabInativo)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSai, CRToolBar80.crEnumTBBotaoStatus.crTBHabAtivo)
				
			Case "IMPRIME"

				If Not CR_f76ChecaUsrPriv(O_Priv.MapaEpc, CRSegMgr80.crEnumPrivilegios.CR_IMPRIME, 0) Then Exit Sub
				
				MousePointer = VBRUN.MousePointerConstants.vbHourglass
				
				f76MapaEpcImprime.Show(0, Nothing)
				
				VB6Methods.DoEvents6()
				Refresh()
				
				MousePointer = VBRUN.MousePointerConstants.vbDefault
				
				
			Case Else
		End Select
		
' Shared exit path that resets the cursor for every case; L15 reports the error and returns here.
L14: 
		
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
L15: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume L14
		
	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		
		setaHelpContextID(Me)
		Me.Icon = FMDI.Icon
		
		Top = 45
		Left = 45
		' Counter incremented here and decremented in Form_Unload, so it tracks how many of these
		' forms are open.
		I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("1222201")
		
		' The connection must be set on oSauMpEpc before the first tree load uses it.
		With oSauMpEpc
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With 
		
		sCarregaMapEpc()
		
	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		On Error Resume Next
		
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1
		
	End Sub

	Private Sub TWMpEpc_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWMpEpc.NodeClick
        On Error Resume Next

        ' Clears the observation and any selection state; Delete, the history button and the
        ' observation frame remain enabled only when an equipment node is chosen.
        lfLoading = True
        txObservacao.Text = ""
        lfLoading = False
        lblEquipamento.Caption = ""

        frObservacao.Enabled = False

        If Microsoft.VisualBasic.Left(Node.Tag, 1) <> "*" Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBHabInativo)
            cmdHistMov.Enabled = False
        ElseIf Microsoft.VisualBasic.Left(Node.Tag, 1) = "*" Then
            Dim liPos As Short
            Dim liRetro As Short

            liPos = 1

            ' Each field is found at the first occurrence of its delimiter; with "*A+E1@L2#3%Luva"
            ' the "+" at 3 gives type "A", "@" at 6 gives code "E1", "#" at 9 gives lotação "L2",
            ' and "%" at 11 gives branch "3". The rest, "Luva", is the name, so fields before a
            ' delimiter must not contain it.
            liRetro = InStr(2, Node.Tag, "+")

            S_lcpTipoEquipamento = Mid(Node.Tag, liPos + 1, liRetro - 1 - liPos)
            liPos = liRetro

            liRetro = InStr(2, Node.Tag, "@")

            S_lcpCodEquipamento = Mid(Node.Tag, liPos + 1, liRetro - 1 - liPos)
            liPos = liRetro

            liRetro = InStr(2, Node.Tag, "#")

            S_lcpCodLotacao = Mid(Node.Tag, liPos + 1, liRetro - 1 - liPos)
            liPos = liRetro

            liRetro = InStr(2, Node.Tag, "%")

            S_lcpNroFilial = CShort(Mid(Node.Tag, liPos + 1, liRetro - 1 - liPos))
            liPos = liRetro

            S_lcpDenomEquip = Mid(Node.Tag, liPos + 1)

            lblEquipamento.Caption = Node.Text

            ' Runs after the globals are set, because it keys its read on them.
            sMostraTela()

            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBHabAtivo)
            cmdHistMov.Enabled = True
        End If

    End Sub

	Private Sub txObservacao_Change() Handles txObservacao.Change
		
		' Only user edits arm Save and Cancel and disable Exit, so pending changes must be saved
		' or cancelled first.
		If Not lfLoading Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabAtivo)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabAtivo)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSai, CRToolBar80.crEnumTBBotaoStatus.crTBHabInativo)
		End If
		
	End Sub
End Class
