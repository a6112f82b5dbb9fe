' Shows the three activity register tables in a grid and opens the detail form for the table on
' the selected row. Form_Load fills the parallel code and name arrays, then sMostraGrid writes row
' numbers and names into the grid, so the arrays must be filled first. Clicking a numbered row
' enables the button, and the button or a double click passes that row's table code and name
' through O_SAU to the modal detail form.
Option Strict Off
Option Explicit On
Imports VBLibrary
Friend Class f77CIPA_CadastroHeader
	Inherits VBLibrary.VB6Form
	
	Dim lsUsrPrivInd As String = ""
	
	''' <summary>
	''' Parallel arrays indexed by grid row: entry 0 is unused because row 0 is the header.
	''' </summary>
	Dim vtCodTabelas() As String
	Dim vtDenTabelas() As String
	
	Private Sub cmdCaract_Click() Handles cmdCaract.Click
		'UPGRADE_NOTE: On Error GoTo Resume Next foi atualizado para On Error Resume Next. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
		On Error Resume Next
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		' Grid row selects the table, e.g. row 2 gives "SAU_CAD_ATIV_CIPA".
		O_SAU.CT_CodTabela = vtCodTabelas(grCot.Row)
		O_SAU.CT_DenTabela = vtDenTabelas(grCot.Row)
		
		' Shown modally, so the lines below run only after the detail form closes.
		f77CIPA_CadastroDetalhe.Show(1, Nothing)
		VB6Methods.DoEvents6()
		Me.Refresh()
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

		On Error GoTo L1
		
		Select Case Button.Key
			Case "SAI"
				VB6Methods.Unload6(Me)
		End Select
		
L0: 
		Exit Sub
		
L1: 
		Dim lErrLib As Short
		lErrLib = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbOKOnly + vbCritical, "Operação", 0)
		Resume L0
		
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		setaHelpContextID(Me)

		Me.Icon = FMDI.Icon
		
		Me.Left = 45
		Me.Top = 45
		
		CRTBAR1.CR_MostraTitulo((HSIS.MostraTituloTBar))
		CRTBAR1.CR_SetBarra("0000000")
		
		lsUsrPrivInd = ""
		
		' Bound 8 gives indexes 0 to 8, of which only 1 to 3 are filled.
		ReDim vtCodTabelas(8)
		ReDim vtDenTabelas(8)
		
		vtCodTabelas(1) = "SAU_CAD_ATIV_ELEIT"
		vtDenTabelas(1) = "Atividades Processo Eleitoral"

		vtCodTabelas(2) = "SAU_CAD_ATIV_CIPA"
		vtDenTabelas(2) = "Atividades CIPA"

		vtCodTabelas(3) = "SAU_CAD_ATIV_SIPAT"
		vtDenTabelas(3) = "Atividades SIPAT"
		
		grCot.Cols = 2
		' Row count follows the grid height, e.g. 2300 / 230 gives 10 rows.
		grCot.Rows = CInt(Me.grCot.Height / 230)
		grCot.set_FixedAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
		grCot.set_ColWidth(0, 500)
		grCot.set_FixedAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
		grCot.set_ColWidth(1, 6500)
		
		grCot.Row = 0
		grCot.Col = 0
		grCot.Text = "#"
		grCot.Col = 1
		grCot.Text = "Cadastros de Atividades"
		
		sMostraGrid()
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		On Error Resume Next
		
		' Closing this form also unloads the detail form, and any error there is ignored.
		VB6Methods.Unload6(f77CIPA_CadastroDetalhe)
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub grCot_Click() Handles grCot.Click
		' An empty number cell marks a blank row past row 3, which disables the button, while a
		' filled row is highlighted across all columns.
		grCot.Col = 0
		If Trim(grCot.Text) = "" Then
			cmdCaract.Enabled = False
		Else
			cmdCaract.Enabled = True
			grCot.ColSel = grCot.Cols - 1
		End If
	End Sub
	
	Private Sub sMostraGrid()

		On Error GoTo L1
		
		Dim i As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		With grCot
			'Exibe o grid
			.Rows = 1
			' Setting one row first drops old rows before the count is rebuilt, e.g. 2350 / 235
			' gives 10.
			.Rows = CInt(.Height / 235)

		End With

		For i = 1 To 3
			grCot.Row = i
			grCot.Col = 0
			grCot.set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
			grCot.Text = i
			grCot.Col = 1
			grCot.set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftTop)
			grCot.Text = vtDenTabelas(i)
			' Grows the grid when it is too short for the next row, e.g. 3 rows and i = 3 makes 4.
			If i > grCot.Rows - 1 Then grCot.Rows = i + 1
		Next

L0: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
L1: 
		Dim lErrLib As Short
		lErrLib = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbOKOnly + vbCritical, "Exibição da Tela", 0)
		Resume L0
		Resume
	End Sub
	
	Private Sub grCot_DblClick() Handles grCot.DblClick
		grCot.Col = 0
		If Trim(grCot.Text) <> "" Then
			cmdCaract_Click()
		End If
	End Sub
End Class
