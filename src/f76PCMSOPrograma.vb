' Lists the programs of a chosen branch in a grid and lets the user add, edit, delete, print or
' open their history. Form_Load binds the shared data object to the connection, sizes the grid and
' fills the branch combo. Picking a branch sets iNroFilial and reloads the grid through
' sMostraGrid. A grid click makes its row current, loads that record's observations and enables
' the row buttons. Toolbar and double-click actions hand the branch, program code and open mode to
' modal child forms through the P_sca globals, then rebuild the grid.
Option Strict Off
Option Explicit On
Imports CR77Lib
Imports CR77LibLogin
Imports CR77LibView
Imports VBLibrary
Partial Friend Class f76PCMSOPrograma
	Inherits VB6Form
	''' <summary>
	''' When this holds -1, cbFilial_Click ignores the selection change.
	''' </summary>
	Private lfLoading As Short
	''' <summary>
	''' Shared data object for every query and delete. Its properties persist between calls, so each
	''' caller sets CodEmpresa, NroFilial and TotalSet before acting: True for the whole branch list
	''' read with LeProximo, False for the single record named by CodPrograma.
	''' </summary>
	Private oSauCrnAtv As New oSauCrngAtivid
	''' <summary>
	''' Branch number from the combo, with 0 used for "TODAS". It is copied to P_scaNroFilial before
	''' any child form opens.
	''' </summary>
	Private iNroFilial As Short
	
	''' <summary>
	''' Writes the titles into header row 0. Callers run it again after each grProgPC.Clear, so the
	''' titles come back after the grid is wiped.
	''' </summary>
	Private Sub sMontaCabec()
		
		grProgPC.Row = 0
		grProgPC.Col = 0
		grProgPC.Text = "Código"
		grProgPC.Col = 1
		grProgPC.Text = "Denominação"
		grProgPC.Col = 2
		grProgPC.Text = "Registro"
		grProgPC.Col = 3
		grProgPC.Text = "Pre.Início"
		grProgPC.Col = 4
		grProgPC.Text = "Prev.Final"
		grProgPC.Col = 5
		grProgPC.Text = "Custo Estimado"
		
	End Sub
	
	Private Sub cbFilial_Click() Handles cbFilial.Click
		If lfLoading <> -1 Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_ALTERAR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_EXCLUIR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CANCELAR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
			' After a reload no row is selected, so the row-only buttons above are disabled and
			' the grid is rebuilt from scratch.
			grProgPC.Clear()
			sMontaCabec()
			If cbFilial.Text = "TODAS" Then
				iNroFilial = 0
			Else
				' Val reads the leading number of the combo text, so "12 Centro" gives 12. Text
				' that does not start with digits gives 0.
				iNroFilial = Val(cbFilial.Text)
			End If
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_EXIBIR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_TRUE)
			sMostraGrid()
			grProgPC.Enabled = True
		End If
	End Sub
	
	
	Private Sub cmdHistorico_Click() Handles cmdHistorico.Click
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_ALTERAR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_EXCLUIR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CANCELAR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_EXIBIR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_TRUE)
		' Disabled until the next grid click selects a row again.
		cmdHistorico.Enabled = False
		' Col 0 of the current row holds the program code, and col 1 holds the denomination read
		' below.
		grProgPC.Col = 0
		If Trim(grProgPC.Text) <> "" Then
			MousePointer = VBRUN.MousePointerConstants.vbHourglass
			P_scaCodPrograma = grProgPC.Text
            grProgPC.Col = 1
            P_saaDenomPrograma = grProgPC.Text
            P_scaNroFilial = iNroFilial
			f76PCMSOProgAcomp.Show(1, Nothing)
			VB6Methods.DoEvents6()
			Me.Refresh()
			MousePointer = VBRUN.MousePointerConstants.vbDefault
		End If
	End Sub
	
	''' <summary>
	''' Dispatches on the button Key. Any error jumps to TrataErro, which shows it and resumes at
	''' Saida so the cursor is reset.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo TrataErro
		Dim Botao As String = Button.Key
		Select Case Botao
			Case "SAI"
				VB6Methods.Unload6(Me)
				Exit Sub
			Case "INCLUI" 
				' Inclusion checks the Alterar privilege, the same one that EDITA checks.
				If CR_f76ChecaUsrPriv(O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.Alterar, 0) = False Then
					Exit Sub
				End If
				' Mode 0 opens the editor empty, while EDITA and double-click pass 1 with the
				' selected code. The grid is reloaded after the modal form closes.
				P_scaModoAbre = 0
				MousePointer = VBRUN.MousePointerConstants.vbHourglass
				P_scaNroFilial = iNroFilial
				f76PCMSOProgramaEdita.Show(1, Nothing)
				VB6Methods.DoEvents6()
				Me.Refresh()
				sMostraGrid()
			Case "EDITA"
				grProgPC.Col = 0
				If Trim(grProgPC.Text) <> "" AndAlso CR_f76ChecaUsrPriv(O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.Alterar, 0) = True Then
					CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_ALTERAR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
					CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_EXCLUIR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
					CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CANCELAR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
					CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_EXIBIR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_TRUE)
					P_scaCodPrograma = grProgPC.Text
					P_scaNroFilial = iNroFilial
					P_scaModoAbre = 1
					MousePointer = VBRUN.MousePointerConstants.vbHourglass
					f76PCMSOProgramaEdita.Show(1, Nothing)
					VB6Methods.DoEvents6()
					Me.Refresh()
					sMostraGrid()
				Else
					Exit Sub
				End If
			Case "EXCLUI"
				If CR_f76ChecaUsrPriv(O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.Excluir, 0) = False Then
					Exit Sub
				End If
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_ALTERAR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CANCELAR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_EXCLUIR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_EXIBIR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_TRUE)
				' Deletion uses P_scaCodPrograma as last set by a grid click, not the grid's
				' current text.
				P_scaNroFilial = iNroFilial
				' Deletion runs only when CR_Msg returns 6.
				If oErr.CR_Msg(12, 292, "Exclusão") = 6 Then
					MousePointer = VBRUN.MousePointerConstants.vbHourglass
					With oSauCrnAtv
						.CodEmpresa = HSIS.CodEmpresa
						.NroFilial = iNroFilial
						.CodPrograma = P_scaCodPrograma
						.TotalSet = False
						.Exclui()
						' Only a zero Retorno writes the audit entry and reloads the grid. On
						' failure the grid is left as it was.
						If .Retorno = 0 Then
							oAudit.CR_Registra("PCMSO Programa/Exclui/Cód.: " & P_scaCodPrograma)
							sMostraGrid()
						End If
					End With
					MousePointer = VBRUN.MousePointerConstants.vbDefault
				End If
			Case "CANCELA"
				' Returns the toolbar to the no-selection state and disables history.
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_ALTERAR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_EXCLUIR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CANCELAR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_EXIBIR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_TRUE)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_IMPRIMIR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_TRUE)
				cmdHistorico.Enabled = False
			Case "IMPRIME"
				If CR_f76ChecaUsrPriv(O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.Imprimir, 0) = False Then
					Exit Sub
				End If
				MousePointer = VBRUN.MousePointerConstants.vbHourglass
				' Show(0) does not wait for the print form, so nothing is reloaded here.
				f76PCMSOProgramaImprime.Show(0, Nothing)
				VB6Methods.DoEvents6()
                Me.Refresh()
                MousePointer = VBRUN.MousePointerConstants.vbDefault
		End Select
' Both the normal and the error path pass here, which clears the hourglass left by the INCLUI and
' EDITA branches.
Saida:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
TrataErro: 
		Dim lErro As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Saida
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		setaHelpContextID(Me)
		Me.Icon = FMDI.Icon
		
		' From here on, setup failures are skipped and the next statement runs.
		On Error Resume Next
        CRTBAR1.CR_MostraTitulo((HSIS.MostraTituloTBar))
        CRTBAR1.CR_SetBarra("1222201")
        With oSauCrnAtv
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
       

        Me.Left = 450
        Me.Top = 45

        grProgPC.Cols = 6
        ' Fits the row count to the grid height, so a height of 4600 gives 20 rows. sMostraGrid
        ' adds rows when the data needs more.
        grProgPC.Rows = grProgPC.Height / 230

        grProgPC.FixedAlignment(0) = 4
        grProgPC.FixedAlignment(1) = 4
        grProgPC.FixedAlignment(2) = 4
        grProgPC.FixedAlignment(3) = 4
        grProgPC.FixedAlignment(4) = 4
        grProgPC.FixedAlignment(5) = 4

        grProgPC.ColWidth(0) = 750
        grProgPC.ColWidth(1) = 3750
        grProgPC.ColWidth(2) = 1250
        grProgPC.ColWidth(3) = 1250
        grProgPC.ColWidth(4) = 1250
        grProgPC.ColWidth(5) = 1500


        sMontaCabec()

        ' Fills the branch combo. Data appears only after the user picks a branch and
        ' cbFilial_Click fires.
        oModObj.CR_sCarregaFiliais(cbFilial, 1)


    End Sub


    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub grProgPC_Click() Handles grProgPC.Click
        grProgPC.Col = 0
        If Trim(grProgPC.Text) = "" Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TB_EXCLUIR)
        Else
            ' A code is present, so the row buttons are enabled and the code and branch are stored
            ' for EXCLUI and the child forms.
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_ALTERAR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_TRUE)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_EXCLUIR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_TRUE)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CANCELAR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_TRUE)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_EXIBIR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
            cmdHistorico.Enabled = True
            P_scaNroFilial = iNroFilial
            P_scaCodPrograma = grProgPC.Text
            ' Reads only this program (TotalSet False) to show its two observation parts joined
            ' together. A non-zero Retorno leaves the box empty.
            With oSauCrnAtv
                .CodEmpresa = HSIS.CodEmpresa
                .NroFilial = iNroFilial
                .CodPrograma = P_scaCodPrograma
                .TotalSet = False
                .MontaSet()
                If .Retorno = 0 Then
                    txObserv.Text = .Observacao1 & .Observacao2
                Else
                    txObserv.Text = ""
                End If
            End With
            ' Extends the selection from column 0 to the last column so the whole row is
            ' highlighted.
            grProgPC.Col = 0
            grProgPC.ColSel = grProgPC.Cols - 1

        End If
    End Sub

    Private Sub grProgPC_DblClick() Handles grProgPC.DblClick
        On Error GoTo TrataErro
        grProgPC.Col = 0
        ' Follows the same path as the toolbar EDITA: it needs a code in the row and the Alterar
        ' privilege.
        If Trim(grProgPC.Text) <> "" AndAlso CR_f76ChecaUsrPriv(O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.Alterar, 0) = True Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_ALTERAR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_EXCLUIR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CANCELAR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_FALSE)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_EXIBIR, CRToolBar80.crEnumTBBotaoStatus.TB_ENABLED_TRUE)
            P_scaCodPrograma = grProgPC.Text
            P_scaNroFilial = iNroFilial
            P_scaModoAbre = 1
            MousePointer = VBRUN.MousePointerConstants.vbHourglass
            f76PCMSOProgramaEdita.Show(1, Nothing)
            VB6Methods.DoEvents6()
            Me.Refresh()
            sMostraGrid()
            MousePointer = VBRUN.MousePointerConstants.vbDefault
        Else
            Exit Sub
        End If
        Exit Sub
TrataErro:
        ' Reports the error and resets the cursor. Unlike sMostraGrid, it never resumes.
        oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Atualização")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the whole branch set. MontaSet reads the first record, a zero Retorno
    ''' means a record is loaded, and LeProximo advances until Retorno becomes non-zero.
    ''' </summary>
    Private Sub sMostraGrid()
        Dim i As Short
        Dim iErro As Short
        On Error GoTo TrataErro
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        grProgPC.Clear()
        sMontaCabec()
        txObserv.Text = ""
        With oSauCrnAtv
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = iNroFilial
            .TotalSet = True
            .MontaSet()
            If .Retorno = 0 Then
                ' Data starts at row 1, under the header row 0.
                i = 1
                Do While .Retorno = 0
                    grProgPC.Row = i
                    grProgPC.Col = 0
                    grProgPC.CellAlignment = 2
                    grProgPC.Text = .CodPrograma
                    grProgPC.Col = 1
                    grProgPC.CellAlignment = 2
                    grProgPC.Text = .DenomPrograma
                    grProgPC.Col = 2
                    grProgPC.CellAlignment = 5
                    ' Dates are shown as dd/mm/yyyy. The cost below gets two decimals with
                    ' thousand grouping, so 1234.5 becomes 1,234.50.
                    grProgPC.Text = VB6Methods.Format6(.DataRegistro, "dd/mm/yyyy", 0, 0)
                    grProgPC.Col = 3
                    grProgPC.CellAlignment = 5
                    grProgPC.Text = VB6Methods.Format6(.DtPrevInicio, "dd/mm/yyyy", 0, 0)
                    grProgPC.Col = 4
                    grProgPC.CellAlignment = 5
                    grProgPC.Text = VB6Methods.Format6(.DtPrevFinal, "dd/mm/yyyy", 0, 0)
                    grProgPC.Col = 5
                    grProgPC.CellAlignment = 8
                    grProgPC.Text = VB6Methods.Format6(.CustoEstimado, "#,##0.00", 0, 0)
                    ' Overwritten on each record, so after the loop the box shows the last
                    ' record's observations. sMostraGrid clears it at the start.
                    txObserv.Text = .Observacao1 & .Observacao2

                    i = i + 1
                    ' Keeps row i present for the next record. With Rows = 20, filling row 19
                    ' makes i = 20, which is greater than 19, so Rows becomes 21.
                    If i > grProgPC.Rows - 1 Then
                        grProgPC.Rows = i + 1
                    End If
                    .LeProximo()
                Loop
            End If
        End With
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        iErro = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
        ' A result of 5 resumes at the statement after the failing one, which can continue filling
        ' the grid. Any other result leaves the grid partly filled.
        If iErro = 5 Then
            Resume Next
        End If
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
End Class
