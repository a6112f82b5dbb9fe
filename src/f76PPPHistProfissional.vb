' Shows one person's professional-history periods in the grCot grid, with start and end dates,
' CNPJ/CEI, lotação, cargo, função, CBO and GFIP code, and drives insert, edit and delete from the
' CRTBAR1 toolbar. Form_Load connects the oSauHistProf data object, loads the CNPJ and CEI edit
' masks and sizes the grid; sMontaCabec then writes the headers and sMostraGrid fills the rows. A
' selected row's start date, read from column 0, goes into the shared O_SAU.O_spgDataInicialCargo
' and identifies the record to edit in the modal f76PPPHistProfissionalEdita form or to delete.
' After that modal form closes, O_SAU.O_spgCodRetorno decides whether the grid is reloaded.
Option Strict Off
Option Explicit On

Imports VBLibrary

Friend Class f76PPPHistProfissional
	Inherits VB6Form
#Region "Definição de Variáveis"
	''' <summary>
	''' Data object that reads the list in sMostraGrid and deletes a record in the EXCLUI case;
	''' Form_Load gives it its connection and bank type.
	''' </summary>
	Private oSauHistProf As New oSauPPPHistProf
	
	'Formatação de Mascara
	Private CgcFormat As String = ""
	Private CgcMask As String = ""
	Private CEIFormat As String = ""
	Private CeiMask As String = ""
#End Region
	
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Writes the titles into fixed row 0. Columns 4 and 7 are both titled "Denominação", for the
	''' lotação and for the cargo.
	''' </summary>
	Private Sub sMontaCabec()
		
		With grCot
			.Row = 0
			.Col = 0
            .Text = "Início"
			.Col = 1
            .Text = "Final"
			.Col = 2
			.Text = "CNPJ/CEI Efetivo"
			.Col = 3
            .Text = "Lotação"
			.Col = 4
            .Text = "Denominação"
			.Col = 5
            .Text = "Filial"
			.Col = 6
            .Text = "Cargo"
            .Col = 7
            .Text = "Denominação"
            .Col = 8
            .Text = "Função"
            .Col = 9
            .Text = "Função(FG)"
            .Col = 10
            .Text = "C.B.O."
            .Col = 11
            .Text = "Código Gfip"
		End With
		
	End Sub
	
	''' <summary>
	''' The toolbar has two states: a row is selected (edit, delete and cancel on, exit off), or it
	''' is idle (the reverse). CANCELA returns it to idle, and the other branches fire it to do so.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
' Any runtime error is shown through oErr and then resumes at L5, so the mouse pointer is still
' reset.
On Error GoTo L6
		
		Select Case Button.Key
			Case "SAI"
                VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "INCLUI"
				
				' Mode 1 is set for an insert, and EDITA and the double-click set 0, before the
				' same edit form is shown modally.
				O_SAU.O_spgModoOperacao = 1
				
				Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
				f76PPPHistProfissionalEdita.Show(1, Nothing)
				VB6Methods.DoEvents6()
				Me.Refresh()
				
				' A return code of 0 after the modal form closes means nothing changed, so the
				' reload is skipped.
				If O_SAU.O_spgCodRetorno = 0 Then
					Exit Select
				End If
				
				Call sMostraGrid()
				
			Case "EDITA"
				
				' A blank column 0 means an empty grid row, so the toolbar goes back to idle and
				' no edit is tried.
				With grCot
					.Col = 0
					If Trim(.Text) = "" Then
						CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
						Exit Sub
					End If
				End With
				
				Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
				
				With grCot
					.Col = 0
					O_SAU.O_spgDataInicialCargo = .Text
				End With
				
				O_SAU.O_spgModoOperacao = 0
				
				f76PPPHistProfissionalEdita.Show(1, Nothing)
				VB6Methods.DoEvents6()
				If O_SAU.O_spgCodRetorno <> 0 Then
					Call sMostraGrid()
				End If
				
				' Returns the toolbar to idle after editing, whatever the outcome.
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
				
			Case "EXCLUI"
				
				' Buttons are disabled before the confirmation dialog, so the toolbar is already
				' idle whether the user answers yes or no.
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crTBIndisponivel)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBIndisponivel)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBIndisponivel)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSai, CRToolBar80.crEnumTBBotaoStatus.crTBDisponivel)
				
				If oErr.CR_Msg(12, 292, "Exclusão") = CRErro80.crEnumRetMsg.crMsgRetSIM Then
					
					Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
					
					With grCot
						.Col = 0
						O_SAU.O_spgDataInicialCargo = .Text
						' The record is found by company, person, filial, the O_SAU initial date
						' and the selected row's start date. The grid reloads and an audit entry
						' with the matrícula is written only when Retorno is 0.
						With oSauHistProf
							.CodEmpresa = HSIS.CodEmpresa
							.CodPessoa = O_SAU.O_sppCodPessoa
							.NroFilial = O_SAU.O_sppNroFilial
							.DataInicial = O_SAU.O_sppDataInicial
							.DataInicialCargo = O_SAU.O_spgDataInicialCargo
							Call .Exclui()
							If .Retorno = 0 Then
								
								Call oAudit.CR_Registra("PPP/Hist.Prof./Exclui/Matr.: " & O_SAU.O_sppMatricula)
								
								Call sMostraGrid()
								
							End If
						End With
					End With
					
					Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
					
				End If
				
			Case "CANCELA"
				
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crTBIndisponivel)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBIndisponivel)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBIndisponivel)
				
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSai, CRToolBar80.crEnumTBBotaoStatus.crTBDisponivel)
				
		End Select
		
' Shared exit: every path that does not call Exit Sub earlier comes here, including the error
' path, and the hourglass pointer is reset.
L5: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
    	Exit Sub
		
L6: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		
    	Resume L5
	End Sub
	
	''' <summary>
	''' Each mask lookup that returns more than 0 shows a message and leaves, so the grid is never
	''' sized, titled or filled and stays empty.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		
		Call setaHelpContextID(Me)
		Call CR_s76CenterForm(Me)
		
		Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		
		Call CRTBAR1.CR_SetBarra("1222200")
		
		With stBar
			.Panels(1).Text = CStr(O_SAU.O_sppMatricula)
			.Panels(2).Text = O_SAU.O_sppNomeColaborador
		End With
		
		With oSauHistProf
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With
		
		If oModObj.CR_fGetMascEdicao(4, "global", CgcMask, CgcFormat) > 0 Then
			Call oErr.CR_Msg(30, 16, "Crítica")
			Exit Sub
		End If
		
		If oModObj.CR_fGetMascEdicao(5, "global", CeiMask, CEIFormat) > 0 Then
			Call oErr.CR_Msg(31, 16, "Crítica")
			Exit Sub
		End If
		
		With Me.grCot
			.Cols = 12
			' The starting row count comes from the control height; a height of 2300 gives 10
			' rows. sMostraGrid adds more rows as needed.
			.Rows = CInt(.Height / 230)
			.set_FixedAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
			.set_FixedAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
			.set_FixedAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
			.set_FixedAlignment(3, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
			.set_FixedAlignment(4, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
			.set_FixedAlignment(5, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
			.set_FixedAlignment(6, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
			.set_FixedAlignment(7, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
			.set_FixedAlignment(8, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
			.set_FixedAlignment(9, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
			.set_FixedAlignment(10, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_FixedAlignment(11, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)

			.set_ColWidth(0, 1125)
            .set_ColWidth(1, 1125)
            .set_ColWidth(2, 1800)
            .set_ColWidth(3, 1700)
            .set_ColWidth(4, 3500)
            .set_ColWidth(5, 625)
            .set_ColWidth(6, 1000)
            .set_ColWidth(7, 3500)
            ' Width 0 hides column 8 (function code) while it is still filled in sMostraGrid.
            .set_ColWidth(8, 0)
            .set_ColWidth(9, 1700)
            .set_ColWidth(10, 1125)
            .set_ColWidth(11, 1200)

		End With
		
		Call sMontaCabec()
		
		Call sMostraGrid()
		
	End Sub
	
	Private Sub Form_Paint() Handles MyBase.Paint
	End Sub
	
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Stores the clicked row's start date as the current key and switches the toolbar to the
    ''' selected state. A blank row sends it back to idle instead.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click

        With grCot

            .Col = 0

            If Trim(.Text) = "" Then

                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                Exit Sub

            Else

                .Col = 0
                O_SAU.O_spgDataInicialCargo = .Text
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crTBDisponivel)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBDisponivel)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBDisponivel)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSai, CRToolBar80.crEnumTBBotaoStatus.crTBIndisponivel)

            End If

            ' Highlights the whole row by stretching the selection from column 0 to the last
            ' column; a blank row returns before this step.
            .Col = 0
            .ColSel = .Cols - 1

        End With

    End Sub

    ''' <summary>
    ''' Does the same as the EDITA button for a non-blank row. For a blank row it only fires
    ''' CANCELA.
    ''' </summary>
    Private Sub grCot_DblClick() Handles grCot.DblClick
        With grCot

            .Col = 0

            If Trim(.Text) = "" Then

            Else

                On Error GoTo L0

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                .Col = 0
                O_SAU.O_spgDataInicialCargo = .Text
                O_SAU.O_spgModoOperacao = 0
                f76PPPHistProfissionalEdita.Show(1, Nothing)
                VB6Methods.DoEvents6()

                If O_SAU.O_spgCodRetorno <> 0 Then
                    Call sMostraGrid()
                End If

            End If

        End With

        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L0:
        ' oErr chooses whether to retry the failing line, skip it, or fall through and just reset
        ' the pointer.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
            Case CRErro80.crEnumRetErr.crErrRetResume
                Resume
            Case CRErro80.crEnumRetErr.crErrRetResumeNext
                Resume Next
        End Select
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
	
	
	''' <summary>
	''' Clears the grid, then asks oSauHistProf for all records of the company and person in order
	''' 1. It writes one row per record, starting at row 1, until Retorno is no longer 0.
	''' </summary>
	Private Sub sMostraGrid()
		
		Dim iRowGrid As Short
		
		On Error GoTo L0
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		Call CR_sLimpaGrid(grCot)
		
		With oSauHistProf
			
			.CodEmpresa = HSIS.CodEmpresa
			
			.CodPessoa = O_SAU.O_sppCodPessoa
			
			.TotalSet = True
			.OrdemSet = 1
			Call .MontaSet()
			
			' A nonzero Retorno straight after MontaSet means no rows can be read, so the grid is
			' left cleared.
			If .Retorno Then
				
				Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
				
				Exit Sub
				
			End If
			
			iRowGrid = 1
			
			Do While .Retorno = 0
				
                grCot.Row = iRowGrid
                grCot.Col = 0
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = VB6Methods.Format6(.DataInicialCargo, "dd/mm/yyyy", 0, 0)

                grCot.Col = 1
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = VB6Methods.Format6(.DataFinalCargo, "dd/mm/yyyy", 0, 0)

                grCot.Col = 2
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                ' Values shorter than 14 characters after trimming use the CEI format, and longer
                ' ones the CNPJ format. The "!" prefix fills the placeholders from left to right.
                If VB6Methods.Len6(Trim(.CnpjCeiEfetivo)) < 14 Then
                    grCot.Text = VB6Methods.Format6(.CnpjCeiEfetivo, "!" & CEIFormat, 0, 0)
                Else
                    grCot.Text = VB6Methods.Format6(.CnpjCeiEfetivo, "!" & CgcFormat, 0, 0)
                End If

                grCot.Col = 3
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = .CodLotacao

                grCot.Col = 4
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grCot.Text = .DenomLotacao

                grCot.Col = 5
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = CStr(.NroFilialLotacao)

                grCot.Col = 6
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = .CodCargo

                grCot.Col = 7
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grCot.Text = .DenomCargo

                grCot.Col = 8
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = CStr(.CodFuncao)

                grCot.Col = 9
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grCot.Text = .DenomFuncao

                grCot.Col = 10
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = .CBO

                grCot.Col = 11
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = .CodigoGfip

                iRowGrid = iRowGrid + 1

                ' Keeps one spare row ahead. With 10 rows, writing row 9 makes iRowGrid 10, which
                ' is more than 9, so Rows becomes 11.
                If iRowGrid > (grCot.Rows - 1) Then
                    grCot.Rows = iRowGrid + 1
                End If

				' Moves to the next record; the loop ends when this sets Retorno to a value other
				' than 0.
				.LeProximo()
				
			Loop 
			
		End With
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
L0: 
		
		' Only a ResumeNext answer continues filling. Any other answer leaves the grid partly
		' filled and returns after the pointer is reset.
		Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
			Case CRErro80.crEnumRetErr.crErrRetResumeNext
				Resume Next
		End Select
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
	End Sub
End Class
