' A modal form lists the cost items for one P_EmpExMed/CodExameMedico pair in a grid and lets the
' user add, edit, delete or select them from a toolbar. Exibe stores the keys, gives them and the
' connection to oCadCExame, lays out the grid, loads it through sCarregaGrade and shows the form
' modally. Grid clicks copy one item into the edit fields through sCarregaObjeto. SALVA writes
' those fields back into oCExame and calls Inclui or Edita, depending on fInclusao. While code
' fills the controls, fLoading is set so the Change handlers leave the toolbar alone.
Option Strict Off
Option Explicit On

Imports CRToolBar80

Friend Class f77CadCustoExame
	Inherits VBLibrary.VB6Form

	''' <summary>
	''' oCadCExame holds the connection and key pair, loads items into CustoExames and runs Inclui,
	''' Edita, Exclui, Proximo and Soma.
	''' </summary>
	Private oCadCExame As o77CadCustoExame = New o77CadCustoExame()
	''' <summary>
	''' Reassigned by the For Each loop in sCarregaGrade and by sCarregaObjeto, so it holds
	''' whichever item was loaded last.
	''' </summary>
	Private oCExame As o77CustoExame = New o77CustoExame()
	
	Private sUsrPrivInd As String = ""
	
	''' <summary>
	''' fLoading is true only while sCarregaGrade, sCarregaObjeto or sLimpaTela fill controls, so
	''' the Change events ignore those writes.
	''' </summary>
	Private fLoading As Boolean
	''' <summary>
	''' Chooses Inclui or Edita in SALVA. INCLUI sets it; EDITA and CANCELA clear it.
	''' </summary>
	Private fInclusao As Boolean
	''' <summary>
	''' Copied from ModoSelecao in Exibe and cleared the first time sCarregaGrade opens an item for
	''' editing.
	''' </summary>
	Private fModoExibe As Boolean
	
	Public Event Selecao(ByVal oCExame As o77CustoExame)
	
	Private sP_EmpExMed As String = ""
	Private sCodExameMedico As String = ""
	
	''' <summary>
	''' Code of the current item, taken from grid column 0. It is -1 after a blank row is clicked
	''' and is used to reload and reselect that item.
	''' </summary>
	Private iCodigoItem As Short
	
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		' Any runtime error shows a message and jumps to TrataFim, which restores the mouse
		' cursor.
		On Error GoTo TrataErro
		
		Dim sSQL As String
		
		sSQL = vbNullString
		
        Select Case Button.Key

            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "SELECT"

                RaiseEvent Selecao(oCExame)
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "EDITA"

                ' EDITA reloads nothing; it edits the item already put in the fields by a grid
                ' click.
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crAlterar, 0) Then Exit Sub
                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.TabEnabled(1) = True

                CRTBAR1.CR_SetBarra("211211000")

                fInclusao = False

            Case "INCLUI"

                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crAlterar, 0) Then Exit Sub

                Call sLimpaTela()

                txtCodigoItem.Text = oCadCExame.Proximo()
                ' CShort raises an error if Proximo returns non-numeric text; TrataErro then
                ' handles it.
                iCodigoItem = CShort(txtCodigoItem.Text)

                CRTBAR1.CR_SetBarra("222212000")

                SSTab1.Enabled = True
                SSTab1.Tab = 1
                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Inclusão"

                fInclusao = True

            Case "EXCLUI"

                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crExcluir, 0) Then Exit Sub

                ' The dependency check runs only when the table has the P_EmpExMed column. Single
                ' quotes are doubled so the key values stay inside the SQL literals.
                If f77ExisteColunaTabela("SAU_EXAME_MEDICO_CUSTO_PESSOA", "P_EmpExMed") Then
                    sSQL = "SELECT CodPessoa"
                    sSQL = sSQL & " FROM "
                    sSQL = sSQL & "SAU_EXAME_MEDICO_CUSTO_PESSOA"
                    sSQL = sSQL & " WHERE "
                    sSQL = sSQL & "P_EmpExMed = '" & Replace(sP_EmpExMed, "'", "''") & "'"
                    sSQL = sSQL & " AND "
                    sSQL = sSQL & "CodExameMedico = '" & Replace(sCodExameMedico, "'", "''") & "'"

                    ' Any nonzero result from CR_fNaoPodeExcluir stops the delete before the
                    ' confirmation prompt.
                    If oModObj.CR_fNaoPodeExcluir(sSQL, "Custos de Exames por Colaborador") <> 0 Then Exit Sub
                End If

                If oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then Exit Sub

                Call oCadCExame.Exclui(Val(txtCodigoItem.Text))

                ' Clicking Cancel runs the CANCELA branch, which clears the fields and reloads the
                ' grid without the deleted row.
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBbtCancelar)

            Case "SALVA"

                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crAlterar, 0) Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' An empty value field is set to 0 so .Valor receives a number.
                If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskValor)) = vbNullString Then mskValor.Text = 0

                With oCExame

                    .CodigoItem = txtCodigoItem.Text
                    .Descricao = txtDescricao.Text
                    .Valor = mskValor.Text

                End With

                If fInclusao Then
                    oCadCExame.Inclui(oCExame)
                Else
                    oCadCExame.Edita(oCExame)
                End If

                ' After a save, the CANCELA branch closes the edit tab and reloads the grid.
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBbtCancelar)

            Case "CANCELA"

                CRTBAR1.CR_SetBarra("122222000")

                SSTab1.Tab = 0
                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False

                Call sLimpaTela()
                Call sCarregaGrade()

                fInclusao = False

        End Select

TrataFim:
		
		' Every branch that does not exit ends here, which undoes the hourglass that SALVA sets.
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
TrataErro: 
		Call CR_s77ExibeMsg(Err, "CRTBAR1_Clicado")
		Resume TrataFim
		
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		Call setaHelpContextID(Me)
		
		
		Me.Icon = CR77LibView.FMDI.Icon
		
		SSTab1.Tab = 0
		SSTab1.TabCaption(1) = "..."
		SSTab1.TabEnabled(1) = False
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        ' Errors are ignored so the form always finishes unloading, even if updating the other
        ' form fails.
        On Error Resume Next

		' Writes the formatted total from Soma into the cost field of f76ExameMedEditaNew.
		f76ExameMedEditaNew.txCustoExame.Text = VBLibrary.VB6Methods.Format6(oCadCExame.Soma(), "#,##0.00", 0, 0)

		Call CR_s77SetLeftPos(Me, 1)

		oCadCExame = Nothing
		oCExame = Nothing
		
	End Sub
	
	Private Sub grGrid_Click() Handles grGrid.Click
		With grGrid
			
			' Column 0 holds the code formatted "000#". It is blank only on the filler rows that
			' sCarregaGrade adds to fill the grid's height.
			.Col = 0
			
			If .Text = vbNullString Then
				
				iCodigoItem = - 1
				
				CRTBAR1.CR_SetBarra("122222000")
				
			Else
				
				' With Option Strict Off, text such as "0007" converts implicitly, so iCodigoItem
				' becomes 7.
				iCodigoItem = .Text
				
				Call sCarregaObjeto()
				
				CRTBAR1.CR_SetBarra("211211000")
				
				' Extends the selection across every column so the whole row is highlighted.
				.ColSel = .Cols - 1
				
			End If
			
		End With
	End Sub
	
	Private Sub grGrid_DblClick() Handles grGrid.DblClick
		With grGrid
			
			.Col = 0
			
			If .Text = vbNullString Then
				
				iCodigoItem = - 1
				
				CRTBAR1.CR_SetBarra("122222000")
				
			Else
				
				iCodigoItem = .Text
				
				Call sCarregaObjeto()
				
				' Instead of only enabling buttons, a double-click simulates the Alterar button to
				' go straight to editing.
				CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBbtAlterar)
				
				.ColSel = .Cols - 1
				
			End If
			
		End With
	End Sub
	
	Private Sub mskValor_Change() Handles mskValor.Change
		
		If Not fLoading Then
			
			CRTBAR1.CR_SetBarra("222112000")
			
		End If
		
	End Sub
	
	Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
		' Leaving tab 1 (the edit tab) simulates Cancel, which discards unsaved field changes.
		If PreviousTab = 1 Then
			
			CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBbtCancelar)
			
		End If
	End Sub
	
	Private Sub txtDescricao_Change() Handles txtDescricao.Change
		If Not fLoading Then
			
			CRTBAR1.CR_SetBarra("222112000")
			
		End If
	End Sub
	
	Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pP_EmpExMed As String, ByVal pCodExameMedico As String)
		
		Dim iWidth As Short
		Dim iTam As Short
		Dim iCol As Short
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_PermiteSelecao = ModoSelecao
		CRTBAR1.CR_SetBarra("122222000")
		
		fModoExibe = ModoSelecao
		
		sUsrPrivInd = O_SAU.O_Priv.CadExMed
		
		sP_EmpExMed = pP_EmpExMed
		sCodExameMedico = pCodExameMedico
		
		With oCadCExame
			
			.BDClasse = HSIS.BDClasse
			.BDConexao = HSIS.BDConexao
			
			.P_EmpExMed = pP_EmpExMed
			.CodExameMedico = pCodExameMedico
		End With
		
		
		With grGrid
			
			iWidth = .Width
			
			' Three columns: code, description and value. The header texts go in row 0.
			.Cols = 3
			
			.Row = 0
			
			.Col = 0
			.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(0) = 800
			
			.Text = "Cód."
			
			.Col = 1
			.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
			.ColWidth(1) = 4000
			
			.Text = "Denominação"
			
			.Col = 2
			.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
			.ColWidth(2) = 1200
			
			.Text = "Valor"
			
			For iCol = 0 To .Cols - 1
				
				iTam = iTam + .ColWidth(iCol)
				
			Next 
			
			' iTam becomes the combined width of the fixed columns, 800 + 1200 = 2000. For a grid
			' 7000 wide, column 1 then gets 7000 - 2000 - 350 = 4650.
			iTam = iTam - .ColWidth(1)
			
			.ColWidth(1) = iWidth - iTam - 350
			
		End With
		
		Call sCarregaGrade()
		
		' Show with 1 is modal, so Exibe returns only after the form closes.
		Me.Show(1, Nothing)
		
	End Sub
	
	Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
		
		CRTBAR1.CR_MostraTitulo(Mostra)
		
	End Sub
	
	Private Sub sCarregaGrade()
		
		Dim l As Short
		Dim lPos As Short
		
		On Error GoTo TrataErro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		fLoading = True
		
		With grGrid
			
			' Setting Rows to 1 drops the data rows but keeps the header. Blank rows are then
			' added to fill the grid at 230 per row, and more are added if there are more items.
			.Rows = 1
			.Rows = .Height / 230
			
			l = 0
			
			With oCadCExame
				
				.Carrega(0)
				
				If Not .CustoExames Is Nothing Then
					For Each oCExame In .CustoExames
						
						l = l + 1
						
						With grGrid
							
							' Grows the grid one row at a time when the items outnumber the blank
							' rows.
							If l > .Rows - 1 Then .Rows = l + 1
							
							.Row = l
							
							.Col = 0
							.Text = VBLibrary.VB6Methods.Format6(oCExame.CodigoItem, "000#", 0, 0)
							
							' Remembers the row of the current item so it can be reselected after
							' the reload.
							If iCodigoItem = oCExame.CodigoItem Then
								lPos = l
							End If
							
							.Col = 1
							.Text = oCExame.Descricao
							
							.Col = 2
							.Text = VBLibrary.VB6Methods.Format6(oCExame.Valor, "#,##0.00", 0, 0)
							
						End With
						
						' Lets the UI process events during long loads.
						VBLibrary.VB6Methods.DoEvents6()
					Next 
				End If
				
			End With
		End With
		
		If l > 0 Then
			SSTab1.Enabled = True
			
			' In selection mode with a known item, that item is opened for editing once; clearing
			' fModoExibe stops later reloads from repeating this.
			If fModoExibe And iCodigoItem > 0 Then
				sCarregaObjeto()
				
				grGrid.Row = lPos
				grGrid.Col = 0
				
				grGrid.ColSel = grGrid.Cols - 1
				
				CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBbtAlterar)
				
				fModoExibe = False
			End If
		End If
		
TrataFim: 
		
		fLoading = False
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
TrataErro: 
		Call CR_s77ExibeMsg(Err, "sCarregaGrade")
		Resume TrataFim
		
	End Sub
	
	Private Sub sCarregaObjeto()
		
		On Error GoTo TrataErro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		fLoading = True
		
		With oCadCExame
			
			.Carrega(iCodigoItem)
			
			If Not .CustoExames Is Nothing Then
				
				' Takes the first item that the default indexer of oCadCExame returns after
				' Carrega(iCodigoItem).
				oCExame = oCadCExame(1)
				
				With oCExame
					
					txtCodigoItem.Text = CStr(.CodigoItem)
					txtDescricao.Text = .Descricao
					' Because fLoading is set, these assignments do not trigger the Change
					' handlers' toolbar update.
					mskValor.Text = CStr(.Valor)
					
				End With
			End If
			
		End With
		
TrataFim: 
		
		fLoading = False
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
TrataErro: 
		Call CR_s77ExibeMsg(Err, "sCarregaObjeto")
		Resume TrataFim
		
	End Sub
	
	Private Sub sLimpaTela()
		
		On Error GoTo TrataErro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		fLoading = True
		
		' Cleared under fLoading so the Change handlers do not switch the toolbar.
		txtCodigoItem.Text = vbNullString
		txtDescricao.Text = vbNullString
		mskValor.Text = vbNullString
		
TrataFim: 
		
		fLoading = False
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
TrataErro: 
		Call CR_s77ExibeMsg(Err, "sLimpaTela")
		Resume TrataFim
		
	End Sub

End Class
