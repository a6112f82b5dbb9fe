' Shows the audiometric exam history of the person and exam held in O_SAU. Each record is one row
' of a grid, with right-ear and left-ear thresholds for either air or bone conduction, picked by
' an option button. Form_Load sizes the form, fills the status bar, and creates two data objects
' on the HSIS connection. It also builds the two header grids and selects the first option.
' sMontaGrade walks oExAudio with MontaSet and LeProximo, and calls fBuscaTipoExame once per row;
' that function reuses oExMdPes to tag each exam date "Ref" or "Seq". The toolbar closes the form
' or prints a Crystal report filtered to the same company, person and exam.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Friend Class f76ExameAudiometricoHistorico
	Inherits VB6Form
	''' <summary>
	''' Record cursor over the audiometric results. sMontaGrade positions it with MontaSet and
	''' advances it with LeProximo while Retorno stays 0. It is created in Form_Load and released in
	''' Form_Unload.
	''' </summary>
	Private oExAudio As o76ExameAudiometrico
	''' <summary>
	''' Shared by every call to fBuscaTipoExame. Its person, exam and date properties are
	''' overwritten on each call, so after a grid build it reflects only the last date looked up.
	''' </summary>
	Private oExMdPes As oSauExmPess
	''' <summary>
	''' This instance is replaced in Form_Load, so printing uses the object configured there by
	''' CR_s77SetRPreviewDim.
	''' </summary>
	Private Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		optConducao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optConducao_001, optConducao_000})
		Me.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Dispatches on Button.Key. Keys other than "SAI" and "IMPRIME" fall through to LeaveProc,
	''' which only resets the mouse pointer.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo Err_CRTBAR1_Clicado
		
		Dim sFiltro As String = ""
		Dim bStatus As Short
		
		Select Case Button.Key
			Case "SAI"
				VB6Methods.Unload6(Me)
				Exit Sub
			Case "IMPRIME"
				
				' The report server logon happens before the filter and file name are set, using
				' the credentials held in CR_oRegConexao.
				Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
				
				' Text values are quoted with embedded apostrophes doubled, so a company code O'B
				' becomes 'O''B' in the formula. The person code on the next line is appended
				' unquoted, so it must be numeric for the formula to parse.
				sFiltro = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
				sFiltro = sFiltro & " AND {MATRICULA_EXTERNA.mteCodPessoa} = " & O_SAU.P_expCodPessoa
				sFiltro = sFiltro & " AND {EXAME_MEDICO_PESSOA.expCodExameMedico} = '" & Replace(O_SAU.P_expCodExame, "'", "''") & "'"
				
				Report1.SelectionFormula = sFiltro
				
				' The report file name comes from CR_f76MontaNomeExterno with "rohsad", so only
				' the filter differs between people.
				Report1.ReportFileName = CR_f76MontaNomeExterno("rohsad", False, 0)
				
				' When Action(1) returns False, the report manager's own error code and message
				' are shown with the title "Impressão".
				If Not Report1.Action(1) Then
					bStatus = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
				End If
				
		End Select
LeaveProc: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
' Any runtime error in this handler is shown with the title "Operação". Control then resumes at
' LeaveProc, so the pointer is restored either way.
Err_CRTBAR1_Clicado: 
		bStatus = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
		Resume LeaveProc
	End Sub
	
	
	Private Sub Form_Load() Handles MyBase.Load
		setaHelpContextID(Me)
		
		' Computed from the form width before the next line resizes the form, so it follows the
		' width the form had at load time, not 14685.
		stBar_Control.Width = Me.Width / 15 - 1
		Me.Width = 14685
		Me.Height = 7485
		' Centers the form vertically inside FMDI and pins it near the left edge.
		Me.Top = (FMDI.Height - Me.Height) / 2
		Me.Left = 120
		
		With stBar
			.Panels.Item(1).Text = CStr(O_SAU.P_expMatricula)
			.Panels.Item(2).Text = O_SAU.P_expNomePessoa
			' The third panel shows the lotação code followed by the name that oModObj looks up
			' for it under P_EmpLotac.
			.Panels.Item(3).Text = O_SAU.P_expLotacao & " " & oModObj.CR_fGetNomeLotacao(P_EmpLotac, O_SAU.P_expLotacao)
		End With
		
		CRTBAR1.CR_SetBarra("0000001")
		
		' Both data objects get the same connection and database class. The property names differ
		' between the two classes (BDClasse/BDConexao here, BD/TipoBanco below).
		oExAudio = New o76ExameAudiometrico
		With oExAudio
			.BDClasse = HSIS.BDClasse
			.BDConexao = HSIS.BDConexao
		End With
		
		oExMdPes = New oSauExmPess
		With oExMdPes
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With
		
		' Header band above grHistAudio. Column 0 is 2600 twips wide, close to the 1095 + 1000 +
		' 500 = 2595 of the grid's Data, Tipo and Ref. columns beneath it. The ear captions then
		' sit over the threshold columns.
		With grTitulo
			.Row = 0
			.Cols = 3
			
			.Col = 0
			.ColWidth(0) = 2600
			.Text = ""
			
			.Col = 1
			.ColWidth(1) = (360 * 24)
			.FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "Orelha Direita"
			
			.Col = 2
			.FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			' Column 2 takes the rest of the title width. Form_Resize repeats this same expression
			' so the band keeps tracking the grid's width.
			.ColWidth(2) = grTitulo.Width - 8095
			.Text = "Orelha Esquerda"
		End With
		
		With grHistAudio
			' Sizes the row count to fill the visible height at 235 twips per row. For example, a
			' height of 4700 gives 20 rows, header row included.
			.Rows = .Height / 235
			' Column layout: 0 to 2 hold date, type and reference; 3 and 15 carry only the ear
			' captions and are never filled by sMontaGrade. Columns 4 to 13 and 16 to 25 hold ten
			' thresholds per ear, and 14 and 26 hold each ear's interpretation.
			.Cols = 27
			
			.Row = 0
			.Col = 0
			.ColWidth(0) = 1095
			.FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "Data"
			
			.Col = 1
			.ColWidth(1) = 1000
			.FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "Tipo"
			
			.Col = 2
			.ColWidth(2) = 500
			.FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "Ref."
			
			.Col = 3
			.ColWidth(3) = 1200
			.FixedAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "Orelha Direita"
			
			
			.Col = 4
			.ColWidth(4) = 650
			.FixedAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "0.25MA"
			
			.Col = 5
			.ColWidth(5) = 600
			.FixedAlignment(5) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "0.5MA"
			
			.Col = 6
			.ColWidth(6) = 600
			.FixedAlignment(6) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "1.0MA"
			
			.Col = 7
			.ColWidth(7) = 600
			.FixedAlignment(7) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "2.0MA"
			
			.Col = 8
			.ColWidth(8) = 600
			.FixedAlignment(8) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "3.0MA"
			
			.Col = 9
			.ColWidth(9) = 600
			.FixedAlignment(9) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "4.0MA"
			
			.Col = 10
			.ColWidth(10) = 600
			.FixedAlignment(10) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "6.0MA"
			
			.Col = 11
			.ColWidth(11) = 600
			.FixedAlignment(11) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "8.0MA"
			
			.Col = 12
			.ColWidth(12) = 650
			.FixedAlignment(12) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "12.0MA"
			
			.Col = 13
			.ColWidth(13) = 650
			.FixedAlignment(13) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "16.0MA"
			
			.Col = 14
			.ColWidth(14) = 2500
			.FixedAlignment(14) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "Interpretação"
			
			
			.Col = 15
			.ColWidth(15) = 1300
			.FixedAlignment(15) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "Orelha Esquerda"
			
			.Col = 16
			.ColWidth(16) = 650
			.FixedAlignment(16) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "0.25MA"
			
			.Col = 17
			.ColWidth(17) = 600
			.FixedAlignment(17) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "0.5MA"
			
			.Col = 18
			.ColWidth(18) = 600
			.FixedAlignment(18) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "1.0MA"
			
			.Col = 19
			.ColWidth(19) = 600
			.FixedAlignment(19) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "2.0MA"
			
			.Col = 20
			.ColWidth(20) = 600
			.FixedAlignment(20) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "3.0MA"
			
			.Col = 21
			.ColWidth(21) = 600
			.FixedAlignment(21) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "4.0MA"
			
			.Col = 22
			.ColWidth(22) = 600
			.FixedAlignment(22) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "6.0MA"
			
			.Col = 23
			.ColWidth(23) = 600
			.FixedAlignment(23) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "8.0MA"
			
			
			.Col = 24
			.ColWidth(24) = 650
			.FixedAlignment(24) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "12.0MA"
			
			.Col = 25
			.ColWidth(25) = 650
			.FixedAlignment(25) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "16.0MA"
			
			.Col = 26
			.ColWidth(26) = 2500
			.FixedAlignment(26) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.Text = "Interpretação"
		End With
		
		' Makes index 0, the air-conduction view in sMontaGrade, the default selection.
		optConducao(0).Value = True
		
		' Replaces the instance created at the field declaration before the preview settings are
		' applied.
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		CR_s77SetRPreviewDim(Report1, "Histórico Exame Audiométrico")
		
	End Sub
	
	
	Private Sub Form_Resize() Handles MyBase.Resize
		' Any failing assignment below is skipped and the remaining layout steps still run.
		On Error Resume Next
		
		' Enforces the same minimum size set in Form_Load. Assigning Width or Height here can
		' raise Resize again.
		If Me.Width < 14685 Then Me.Width = 14685
		If Me.Height < 7485 Then Me.Height = 7485
		
		With grHistAudio
			' Lets the grid fill the remaining client area below its top edge, keeping a 240-twip
			' margin on the right and bottom.
			.Height = Me.ScaleHeight - (grHistAudio.Top + 240)
			.Width = Me.ScaleWidth - 240
		End With
		
		With grTitulo
			.Width = grHistAudio.Width
			.ColWidth(2) = .Width - 8095
		End With
		
	End Sub
	
	
	''' <summary>
	''' Drops both data objects. Report1 is left to the form's lifetime.
	''' </summary>
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		
		oExMdPes = Nothing
		oExAudio = Nothing
	End Sub
	
	''' <summary>
	''' Every click rebuilds the whole grid from the database rather than just swapping the visible
	''' columns.
	''' </summary>
	Private Sub optConducao_Click(ByRef Index As Short)
		sMontaGrade()
	End Sub
	
	''' <summary>
	''' Returns "Ref" when the exam on pData has ExameRefSeq = 1, and "Seq" for any other value.
	''' When MontaSet leaves Retorno nonzero, or an error occurs, the result stays Nothing. The
	''' caller's comparison with "Seq" is then False, so it falls back to the "Atual"
	''' interpretation.
	''' </summary>
	Private Function fBuscaTipoExame(ByVal pData As String) As String
		
		' VB labels are case-insensitive, so this target resolves to the MontaSETErr label below.
		On Error GoTo MontaSetErr
		
		
		' Resets the pointer to default on exit. When called from sMontaGrade, this clears the
		' caller's hourglass after the first row.
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		With oExMdPes
			
			.CodPessoa = O_SAU.P_expCodPessoa
			.CodExameMedico = O_SAU.P_expCodExame
			.DataExame = pData
			' TotalSet is False here, while sMontaGrade sets it True on oExAudio before its
			' MontaSet. Only Retorno and ExameRefSeq are read afterward.
			.TotalSet = False
			
			.MontaSet(P_EmpEquip, "", 0, 0)
			
			If .Retorno = 0 Then
				If .ExameRefSeq = 1 Then
					fBuscaTipoExame = "Ref"
				Else
					fBuscaTipoExame = "Seq"
				End If
			End If
			
		End With
		
MontaSETExit: 
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Function
		
MontaSETErr: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Busca Dados do Exame", 0)
		Resume MontaSETExit
		Resume
		
	End Function
	
	''' <summary>
	''' Rebuilds the grid: clears it, then writes one row per record of oExAudio from row 1 down.
	''' The text of each cell depends on optConducao(0) and on the row's Ref/Seq tag.
	''' </summary>
	Private Sub sMontaGrade()
		
		On Error GoTo MontaSetErr
		
		
		Dim iLin As Short
		Dim sTipoExame As String = ""
		
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		With grHistAudio
			' Dropping to one row discards every previous data cell. Restoring the height-based
			' count gives blank rows, so stale values never survive a rebuild.
			.Rows = 1
			.Rows = .Height / 235
		End With
		
		With oExAudio
			.CodEmpresa = HSIS.CodEmpresa
			.CodPessoa = O_SAU.P_expCodPessoa
			.CodExameMedico = O_SAU.P_expCodExame
			' TotalSet True followed by MontaSet positions the cursor on the first record. A
			' Retorno of 0 means a current record is available.
			.TotalSet = True
			.MontaSet()
			
			If .Retorno = 0 Then
				iLin = 1
				
				' Ends when LeProximo leaves Retorno nonzero after the last record.
				Do While oExAudio.Retorno = 0
					
					With grHistAudio
						
						.Row = iLin
						
						.Col = 0
						.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
						.Text = CStr(oExAudio.DataExame)
						
						.Col = 1
						.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
						' Every row gets the same P_expTpExmOcup from O_SAU, not a per-record
						' value.
						.Text = O_SAU.P_expTpExmOcup
						
						.Col = 2
						' Costs one extra lookup per row through oExMdPes, keyed by the record's
						' date converted to text.
						sTipoExame = fBuscaTipoExame(CStr(oExAudio.DataExame))
						.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
						.Text = sTipoExame
						
						If optConducao(0).Value Then
							.Col = 4
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							' Cell format is the threshold, then "M" or a space, then "A" or a
							' space. A value of 25 with the M flag set gives "25M ". A value of
							' 9999 with no flags gives two spaces.
							.Text = If(oExAudio.ODLimAereo025 = 9999, "", oExAudio.ODLimAereo025) & If(oExAudio.ODLimAereoM025 = 1, "M", " ") & If(oExAudio.ODLimAereoA025 = 1, "A", " ")
							
							
							.Col = 5
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.ODLimAereo05 = 9999, "", oExAudio.ODLimAereo05) & If(oExAudio.ODLimAereoM05 = 1, "M", " ") & If(oExAudio.ODLimAereoA05 = 1, "A", " ")
							
							
							.Col = 6
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.ODLimAereo10 = 9999, "", oExAudio.ODLimAereo10) & If(oExAudio.ODLimAereoM10 = 1, "M", " ") & If(oExAudio.ODLimAereoA10 = 1, "A", " ")
							
							
							.Col = 7
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.ODLimAereo20 = 9999, "", oExAudio.ODLimAereo20) & If(oExAudio.ODLimAereoM20 = 1, "M", " ") & If(oExAudio.ODLimAereoA20 = 1, "A", " ")
							
							
							.Col = 8
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.ODLimAereo30 = 9999, "", oExAudio.ODLimAereo30) & If(oExAudio.ODLimAereoM30 = 1, "M", " ") & If(oExAudio.ODLimAereoA30 = 1, "A", " ")
							
							
							.Col = 9
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.ODLimAereo40 = 9999, "", oExAudio.ODLimAereo40) & If(oExAudio.ODLimAereoM40 = 1, "M", " ") & If(oExAudio.ODLimAereoA40 = 1, "A", " ")
							
							
							.Col = 10
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.ODLimAereo60 = 9999, "", oExAudio.ODLimAereo60) & If(oExAudio.ODLimAereoM60 = 1, "M", " ") & If(oExAudio.ODLimAereoA60 = 1, "A", " ")
							
							
							.Col = 11
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.ODLimAereo80 = 9999, "", oExAudio.ODLimAereo80) & If(oExAudio.ODLimAereoM80 = 1, "M", " ") & If(oExAudio.ODLimAereoA80 = 1, "A", " ")
							
							
							.Col = 12
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.ODLimAereo120 = 9999, "", oExAudio.ODLimAereo120) & If(oExAudio.ODLimAereoM120 = 1, "M", " ") & If(oExAudio.ODLimAereoA120 = 1, "A", " ")
							
							
							.Col = 13
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.ODLimAereo160 = 9999, "", oExAudio.ODLimAereo160) & If(oExAudio.ODLimAereoM160 = 1, "M", " ") & If(oExAudio.ODLimAereoA160 = 1, "A", " ")
							
							
							.Col = 14
							' ColAlignment applies to the whole column, so every row of column 14
							' is re-aligned left, not just this cell.
							.ColAlignment(14) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
							' "Seq" rows show the sequential interpretation; "Ref" rows and rows
							' whose type lookup failed show the current one. Either code is
							' described through oModObj under "INTEXAUD".
							If sTipoExame = "Seq" Then
								.Text = oModObj.CR_fGetDescrCarac("INTEXAUD", VB6SpecialMethods.ByVal6(Of String)(oExAudio.ODIntExameSequencial))
							Else
								.Text = oModObj.CR_fGetDescrCarac("INTEXAUD", VB6SpecialMethods.ByVal6(Of String)(oExAudio.ODIntExameAtual))
							End If
							
							
							' The left ear repeats the right-ear layout, shifted 12 columns:
							' column 16 mirrors column 4.
							.Col = 16
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.OELimAereo025 = 9999, "", oExAudio.OELimAereo025) & If(oExAudio.OELimAereoM025 = 1, "M", " ") & If(oExAudio.OELimAereoA025 = 1, "A", " ")
							
							
							.Col = 17
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.OELimAereo05 = 9999, "", oExAudio.OELimAereo05) & If(oExAudio.OELimAereoM05 = 1, "M", " ") & If(oExAudio.OELimAereoA05 = 1, "A", " ")
							
							
							.Col = 18
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.OELimAereo10 = 9999, "", oExAudio.OELimAereo10) & If(oExAudio.OELimAereoM10 = 1, "M", " ") & If(oExAudio.OELimAereoA10 = 1, "A", " ")
							
							
							.Col = 19
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.OELimAereo20 = 9999, "", oExAudio.OELimAereo20) & If(oExAudio.OELimAereoM20 = 1, "M", " ") & If(oExAudio.OELimAereoA20 = 1, "A", " ")
							
							
							.Col = 20
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.OELimAereo30 = 9999, "", oExAudio.OELimAereo30) & If(oExAudio.OELimAereoM30 = 1, "M", " ") & If(oExAudio.OELimAereoA30 = 1, "A", " ")
							
							
							.Col = 21
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.OELimAereo40 = 9999, "", oExAudio.OELimAereo40) & If(oExAudio.OELimAereoM40 = 1, "M", " ") & If(oExAudio.OELimAereoA40 = 1, "A", " ")
							
							
							.Col = 22
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.OELimAereo60 = 9999, "", oExAudio.OELimAereo60) & If(oExAudio.OELimAereoM60 = 1, "M", " ") & If(oExAudio.OELimAereoA60 = 1, "A", " ")
							
							
							.Col = 23
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.OELimAereo80 = 9999, "", oExAudio.OELimAereo80) & If(oExAudio.OELimAereoM80 = 1, "M", " ") & If(oExAudio.OELimAereoA80 = 1, "A", " ")
							
							
							.Col = 24
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.OELimAereo120 = 9999, "", oExAudio.OELimAereo120) & If(oExAudio.OELimAereoM120 = 1, "M", " ") & If(oExAudio.OELimAereoA120 = 1, "A", " ")
							
							
							.Col = 25
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.OELimAereo160 = 9999, "", oExAudio.OELimAereo160) & If(oExAudio.OELimAereoM160 = 1, "M", " ") & If(oExAudio.OELimAereoA160 = 1, "A", " ")
							
							
							.Col = 26
							.ColAlignment(26) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
							If sTipoExame = "Seq" Then
								.Text = oModObj.CR_fGetDescrCarac("INTEXAUD", VB6SpecialMethods.ByVal6(Of String)(oExAudio.OEIntExameSequencial))
							Else
								.Text = oModObj.CR_fGetDescrCarac("INTEXAUD", VB6SpecialMethods.ByVal6(Of String)(oExAudio.OEIntExameAtual))
							End If
							
						Else
							' In the bone view, columns 4, 11, 12 and 13 (and 16, 23, 24, 25 on
							' the left) only get alignment. Their cells stay blank after the clear
							' at the start, and only the 0.5 to 6.0 headings receive values.
							.Col = 4
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							
							
							.Col = 5
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.ODLimOsseo05 = 9999, "", oExAudio.ODLimOsseo05) & If(oExAudio.ODLimOsseoM05 = 1, "M", " ") & If(oExAudio.ODLimOsseoA05 = 1, "A", " ")
							
							
							.Col = 6
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.ODLimOsseo10 = 9999, "", oExAudio.ODLimOsseo10) & If(oExAudio.ODLimOsseoM10 = 1, "M", " ") & If(oExAudio.ODLimOsseoA10 = 1, "A", " ")
							
							
							.Col = 7
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.ODLimOsseo20 = 9999, "", oExAudio.ODLimOsseo20) & If(oExAudio.ODLimOsseoM20 = 1, "M", " ") & If(oExAudio.ODLimOsseoA20 = 1, "A", " ")
							
							
							.Col = 8
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.ODLimOsseo30 = 9999, "", oExAudio.ODLimOsseo30) & If(oExAudio.ODLimOsseoM30 = 1, "M", " ") & If(oExAudio.ODLimOsseoA30 = 1, "A", " ")
							
							
							.Col = 9
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.ODLimOsseo40 = 9999, "", oExAudio.ODLimOsseo40) & If(oExAudio.ODLimOsseoM40 = 1, "M", " ") & If(oExAudio.ODLimOsseoA40 = 1, "A", " ")
							
							
							.Col = 10
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.ODLimOsseo60 = 9999, "", oExAudio.ODLimOsseo60) & If(oExAudio.ODLimOsseoM60 = 1, "M", " ") & If(oExAudio.ODLimOsseoA60 = 1, "A", " ")
							
							
							.Col = 11
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							
							
							.Col = 12
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							
							
							.Col = 13
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							
							
							' Interpretation uses the same Seq/Atual choice in both conduction
							' views.
							.Col = 14
							.ColAlignment(14) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
							If sTipoExame = "Seq" Then
								.Text = oModObj.CR_fGetDescrCarac("INTEXAUD", VB6SpecialMethods.ByVal6(Of String)(oExAudio.ODIntExameSequencial))
							Else
								.Text = oModObj.CR_fGetDescrCarac("INTEXAUD", VB6SpecialMethods.ByVal6(Of String)(oExAudio.ODIntExameAtual))
							End If
							
							
							.Col = 16
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							
							
							.Col = 17
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.OELimOsseo05 = 9999, "", oExAudio.OELimOsseo05) & If(oExAudio.OELimOsseoM05 = 1, "M", " ") & If(oExAudio.OELimOsseoA05 = 1, "A", " ")
							
							
							.Col = 18
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.OELimOsseo10 = 9999, "", oExAudio.OELimOsseo10) & If(oExAudio.OELimOsseoM10 = 1, "M", " ") & If(oExAudio.OELimOsseoA10 = 1, "A", " ")
							
							
							.Col = 19
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.OELimOsseo20 = 9999, "", oExAudio.OELimOsseo20) & If(oExAudio.OELimOsseoM20 = 1, "M", " ") & If(oExAudio.OELimOsseoA20 = 1, "A", " ")
							
							
							.Col = 20
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.OELimOsseo30 = 9999, "", oExAudio.OELimOsseo30) & If(oExAudio.OELimOsseoM30 = 1, "M", " ") & If(oExAudio.OELimOsseoA30 = 1, "A", " ")
							
							
							.Col = 21
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.OELimOsseo40 = 9999, "", oExAudio.OELimOsseo40) & If(oExAudio.OELimOsseoM40 = 1, "M", " ") & If(oExAudio.OELimOsseoA40 = 1, "A", " ")
							
							
							.Col = 22
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							.Text = If(oExAudio.OELimOsseo60 = 9999, "", oExAudio.OELimOsseo60) & If(oExAudio.OELimOsseoM60 = 1, "M", " ") & If(oExAudio.OELimOsseoA60 = 1, "A", " ")
							
							
							.Col = 23
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							
							
							.Col = 24
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							
							
							.Col = 25
							.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							
							
							.Col = 26
							.ColAlignment(26) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
							If sTipoExame = "Seq" Then
								.Text = oModObj.CR_fGetDescrCarac("INTEXAUD", VB6SpecialMethods.ByVal6(Of String)(oExAudio.OEIntExameSequencial))
							Else
								.Text = oModObj.CR_fGetDescrCarac("INTEXAUD", VB6SpecialMethods.ByVal6(Of String)(oExAudio.OEIntExameAtual))
							End If
							
						End If
						
						' When the next row index reaches past the last row, one row is added.
						' With 20 rows, writing row 19 makes iLin 20, so Rows becomes 21. The grid
						' therefore grows ahead of the data.
						iLin = iLin + 1
						
						If iLin > .Rows - 1 Then
							.Rows = iLin + 1
						End If
						
					End With
					
					' Moves the cursor on. Without this call, Retorno would never change and the
					' loop would not end.
					oExAudio.LeProximo()
					
					' Lets the form repaint and process messages while a long history loads, which
					' also lets other events run mid-build.
					VB6Methods.DoEvents6()
					
				Loop 
			End If
		End With
		
MontaSETExit: 
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
' Shows the error with the title "Monta Grade" and exits. Rows already written stay in the grid.
MontaSETErr: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Monta Grade", 0)
		Resume MontaSETExit
		
	End Sub
End Class
