' Lists the work-exposure records of the person held in the shared O_SAU object in the grid grCot,
' and handles include, edit, delete and cancel through the toolbar CRTBAR1. Form_Load gives both
' data objects the HSIS connection, sizes the grid, writes the headers and fills the rows through
' sMostraGrid. Clicking a row, the EDITA button or a double-click copies the row's key columns
' (start date, risk group, risk code, sequence number) into O_SAU. Only then can the modal edit
' form f76PPPExposicaoEdita or the delete in oSauExpos use them. Once the edit form closes, a
' nonzero O_SAU.O_speCodRetorno makes this form reload the grid.
Option Strict Off
Option Explicit On

Partial Friend Class f76PPPExposicao
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Serves as both the record cursor that sMostraGrid walks and the object that runs the delete,
	''' so both must set the key properties they need right before calling it.
	''' </summary>
	Dim oSauExpos As New oSauPPPExpos
    Dim oSauPPP As New oSauPPP

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Row 0 is the fixed header row; the captions follow the column order that sMostraGrid writes.
    ''' Column 12 gets no caption because Form_Load narrows it to width 1.
    ''' </summary>
    Private Sub sMontaCabec()

        grCot.Row = 0

        grCot.Col = 0
        grCot.Text = "Início"

        grCot.Col = 1
        grCot.Text = "Final"

        grCot.Col = 2
        grCot.Text = "Grupo Risco"

        grCot.Col = 3
        grCot.Text = "Cód. Risco"

        grCot.Col = 4
        grCot.Text = "Nro. Seq."

        grCot.Col = 5
        grCot.Text = "Fator de Risco"

        grCot.Col = 6
        grCot.Text = "Substância Ativa"

        grCot.Col = 7
        grCot.Text = "Concentração"

        grCot.Col = 8
        grCot.Text = "Técnica Utilizada"

        grCot.Col = 9
        grCot.Text = "EPC Eficaz"

        grCot.Col = 10
        grCot.Text = "EPI Eficaz"

        grCot.Col = 11
        grCot.Text = "CA EPI"

		
	End Sub

    ''' <summary>
    ''' Routes toolbar presses by button key. Every path that leaves through Select or the error
    ''' handler passes Fim, which restores the mouse cursor.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Trata_Erro


        Select Case Button.Key
            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

                ' Mode 1 tells the shared O_SAU state that the edit form is opening for a new
                ' record; EDITA and the double-click set mode 0 instead.
                O_SAU.O_speModoOperacao = 1

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' Show with 1 opens the form modally, so the check of O_speCodRetorno below only
                ' runs after that form has closed.
                f76PPPExposicaoEdita.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()

                Refresh()

                ' A return code of 0 means nothing needs reloading; any other value refreshes the
                ' grid, matching the nonzero checks in EDITA and grCot_DblClick.
                If O_SAU.O_speCodRetorno = 0 Then Exit Select
                sMostraGrid()

            Case "EDITA"

                grCot.Col = 0
                ' An empty first cell means the current row is one of the blank padding rows.
                ' Instead of editing, the form clears the observation box and presses the include
                ' button.
                If Trim(grCot.Text) = "" Then
                    txObserv.Text = ""
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbbIncluir)
                    Exit Sub
                End If

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                grCot.Col = 0
                ' The grid's current row stays selected from the last click, so these four columns
                ' identify the record the edit form will load.
                O_SAU.O_speDataInicialExpos = grCot.Text

                grCot.Col = 2
                O_SAU.O_speCodGrupoRisco = grCot.Text

                grCot.Col = 3
                O_SAU.O_speCodRisco = grCot.Text

                grCot.Col = 4
                O_SAU.O_speNroSequencial = grCot.Text

                O_SAU.O_speModoOperacao = 0
                f76PPPExposicaoEdita.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()

                If O_SAU.O_speCodRetorno Then
                    sMostraGrid()
                End If

                ' Presses include once editing is done, the same call the empty-row branch makes.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbbIncluir)

            Case "EXCLUI"

                ' The buttons are switched to the cancel-only state before the confirmation, so a
                ' declined confirmation leaves them that way until another row is clicked.
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbbExcluir, CRToolBar80.crEnumTBBotaoStatus.crtbStatusNaoDisponivel)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbbEditar, CRToolBar80.crEnumTBBotaoStatus.crtbStatusNaoDisponivel)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbbIncluir, CRToolBar80.crEnumTBBotaoStatus.crtbStatusNaoDisponivel)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbbDefault, CRToolBar80.crEnumTBBotaoStatus.crtbStatusDisponivel)

                If oErr.CR_Msg(12, 292, "Exclusão") <> vbYes Then Exit Select

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                grCot.Col = 0
                O_SAU.O_speDataInicialExpos = grCot.Text

                grCot.Col = 2
                O_SAU.O_speCodGrupoRisco = grCot.Text

                grCot.Col = 3
                O_SAU.O_speCodRisco = grCot.Text

                grCot.Col = 4
                O_SAU.O_speNroSequencial = grCot.Text

                ' The delete key combines the PPP header already held in O_SAU (company, person,
                ' branch, initial date) with the four exposure keys just read from the grid row.
                With oSauExpos
                    .CodEmpresa = HSIS.CodEmpresa
                    .CodPessoa = O_SAU.O_sppCodPessoa
                    .NroFilial = O_SAU.O_sppNroFilial
                    .DataInicial = O_SAU.O_sppDataInicial
                    .DataInicialExpos = O_SAU.O_speDataInicialExpos
                    .CodGrupoRisco = O_SAU.O_speCodGrupoRisco
                    .CodRisco = O_SAU.O_speCodRisco
                    .NroSequencial = O_SAU.O_speNroSequencial
                    .Exclui()
                    ' The grid is reloaded and the audit entry is written only when the delete
                    ' reports Retorno 0; any other value leaves the grid and audit untouched.
                    If .Retorno = 0 Then
                        sMostraGrid()
                        oAudit.CR_Registra("PPP/Exposição/Exclui/Matr.: " & O_SAU.O_sppMatricula)
                    End If

                End With

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault


            Case "CANCELA"

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbbExcluir, CRToolBar80.crEnumTBBotaoStatus.crtbStatusNaoDisponivel)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbbIncluir, CRToolBar80.crEnumTBBotaoStatus.crtbStatusNaoDisponivel)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbbEditar, CRToolBar80.crEnumTBBotaoStatus.crtbStatusNaoDisponivel)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbbDefault, CRToolBar80.crEnumTBBotaoStatus.crtbStatusDisponivel)

                txObserv.Text = ""
        End Select

Fim:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:

        ' Shows the error and jumps to Fim, so the cursor is reset and the handler does not retry.
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Fim

    End Sub


    ''' <summary>
    ''' The order matters: both data objects need their connection before sMostraGrid runs, and the
    ''' grid must have its columns and rows before the header and data are written.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")

        With stBar
            ' The status bar shows the registration and name of the person whose exposures are
            ' listed.
            .Panels(1).Text = O_SAU.O_sppMatricula
            .Panels(2).Text = O_SAU.O_sppNomeColaborador
        End With

        'Banco
        With oSauExpos
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With


        With oSauPPP
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        ' Columns 0–11 are visible. Column 12 holds the observation text, which is read back into
        ' txObserv when a row is clicked.
        grCot.Cols = 13

        ' Fits as many rows, header included, as the grid height allows at 230 units per row. For
        ' example, a height of 2415 gives 10.5, and with Option Strict Off it is converted to 10
        ' rows.
        grCot.Rows = (grCot.Height / 230)

        ' Applies the same header alignment code to all 13 columns.
        grCot.FixedAlignment(0) = 4
        grCot.FixedAlignment(1) = 4
        grCot.FixedAlignment(2) = 4
        grCot.FixedAlignment(3) = 4
        grCot.FixedAlignment(4) = 4
        grCot.FixedAlignment(5) = 4
        grCot.FixedAlignment(6) = 4
        grCot.FixedAlignment(7) = 4
        grCot.FixedAlignment(8) = 4
        grCot.FixedAlignment(9) = 4
        grCot.FixedAlignment(10) = 4
        grCot.FixedAlignment(11) = 4
        grCot.FixedAlignment(12) = 4

        grCot.ColWidth(0) = 1125
        grCot.ColWidth(1) = 1125
        grCot.ColWidth(2) = 1125
        grCot.ColWidth(3) = 1125
        grCot.ColWidth(4) = 1125
        grCot.ColWidth(5) = 3500
        grCot.ColWidth(6) = 3500
        grCot.ColWidth(7) = 2500
        grCot.ColWidth(8) = 3000
        grCot.ColWidth(9) = 1200
        grCot.ColWidth(10) = 1200
        grCot.ColWidth(11) = 1600
        ' Width 1 makes the observation column practically invisible while it still stores the
        ' text for each row.
        grCot.ColWidth(12) = 1

        sMontaCabec()

        sMostraGrid()

    End Sub


    Private Sub Form_Paint() Handles MyBase.Paint

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub


    ''' <summary>
    ''' Loads the clicked row's keys into O_SAU and enables delete, include and edit. ColSel set to
    ''' the last column (12) highlights the whole row from column 0.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click

        grCot.Col = 0
        If Trim(grCot.Text) = "" Then
            txObserv.Text = ""
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbbIncluir)
            Exit Sub
        End If

        grCot.Col = 0
        O_SAU.O_speDataInicialExpos = grCot.Text

        grCot.Col = 2
        O_SAU.O_speCodGrupoRisco = grCot.Text

        grCot.Col = 3
        O_SAU.O_speCodRisco = grCot.Text

        grCot.Col = 4
        O_SAU.O_speNroSequencial = grCot.Text

        ' The hidden column 12 supplies the observation text shown under the grid for the selected
        ' row.
        grCot.Col = 12
        txObserv.Text = grCot.Text

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbbExcluir, CRToolBar80.crEnumTBBotaoStatus.crtbStatusDisponivel)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbbIncluir, CRToolBar80.crEnumTBBotaoStatus.crtbStatusDisponivel)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbbEditar, CRToolBar80.crEnumTBBotaoStatus.crtbStatusDisponivel)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbbDefault, CRToolBar80.crEnumTBBotaoStatus.crtbStatusNaoDisponivel)
        grCot.Col = 0
        grCot.ColSel = grCot.Cols - 1
    End Sub

    ''' <summary>
    ''' Does the same as the EDITA button. Blank rows skip straight to EventExitSub, which still
    ''' presses include and resets the cursor.
    ''' </summary>
    Private Sub grCot_DblClick() Handles grCot.DblClick

        grCot.Col = 0
        If Trim(grCot.Text) = "" Then
            txObserv.Text = ""
            GoTo EventExitSub
        End If

        On Error GoTo Trata_Erro

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        grCot.Col = 0
        O_SAU.O_speDataInicialExpos = grCot.Text

        grCot.Col = 2
        O_SAU.O_speCodGrupoRisco = grCot.Text

        grCot.Col = 3
        O_SAU.O_speCodRisco = grCot.Text

        grCot.Col = 4
        O_SAU.O_speNroSequencial = grCot.Text

        O_SAU.O_speModoOperacao = 0
        f76PPPExposicaoEdita.Show(1, Nothing)
        VBLibrary.VB6Methods.DoEvents6()

        ' Any nonzero return code from the edit form counts as a change that needs the grid
        ' reloaded.
        If O_SAU.O_speCodRetorno Then
            sMostraGrid()
        End If

EventExitSub:
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbbIncluir)

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
            Case 4 'Retorna para o ponto onde ocorreu o erro
                Resume
            Case 5 'Continua na proxima linha, onde ocorreu o erro
                Resume Next
        End Select

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Clears the grid, then writes one row per record that oSauExpos returns for the current
    ''' company and person, starting at row 1 below the header.
    ''' </summary>
    Private Sub sMostraGrid()

        Dim iLin As Short


        On Error GoTo Trata_Erro

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        CR_sLimpaGrid(grCot)

        txObserv.Text = ""

        'Passa parâmetros de pesquisa
        With oSauExpos
            .CodEmpresa = HSIS.CodEmpresa
            .CodPessoa = O_SAU.O_sppCodPessoa
            ' TotalSet and MontaSet open the result set, and Retorno stays 0 while a current
            ' record exists; LeProximo advances it until Retorno becomes nonzero.
            .TotalSet = True
            .MontaSet()

            ' A nonzero Retorno right after MontaSet leaves the grid cleared and returns with the
            ' cursor reset.
            If .Retorno Then
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If
            iLin = 1
            Do While .Retorno = 0

                grCot.Row = iLin

                'Data Inicial Exposição
                grCot.Col = 0
                grCot.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = VBLibrary.VB6Methods.Format6(.DataInicialExpos, "dd/mm/yyyy", 0, 0)

                'Data Final Exposição
                grCot.Col = 1
                grCot.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = VBLibrary.VB6Methods.Format6(.DataFinalExpos, "dd/mm/yyyy", 0, 0)

                'Cod Grupo Risco
                grCot.Col = 2
                grCot.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = .CodGrupoRisco

                'Codigo do Risco
                grCot.Col = 3
                grCot.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = .CodRisco

                'Nro Sequencial
                grCot.Col = 4
                grCot.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = .NroSequencial

                'Fator Risco
                grCot.Col = 5
                grCot.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grCot.Text = .AgenteNocivo

                'Substancia Ativa
                grCot.Col = 6
                grCot.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grCot.Text = .QuimicoSubsAtiva

                'Concentração
                grCot.Col = 7
                grCot.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grCot.Text = .IntensConcentracao

                'Técnica Utilizada
                grCot.Col = 8
                grCot.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grCot.Text = .TecnicaUtilizada

                'EPC Eficaz
                grCot.Col = 9
                grCot.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                ' EPC is 0 shown as Não and 2 as N/A; 1 or any other value shows Sim. Column 10
                ' maps EPI the same way.
                If .ProtecaoEPC = 0 Then
                    grCot.Text = "Não"
                ElseIf .ProtecaoEPC = 2 Then
                    grCot.Text = "N/A"
                Else
                    grCot.Text = "Sim"
                End If

                'EPI Eficaz
                grCot.Col = 10
                grCot.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                If .ProtecaoEPIEPC = 0 Then
                    grCot.Text = "Não"
                ElseIf .ProtecaoEPIEPC = 2 Then
                    grCot.Text = "N/A"
                Else
                    grCot.Text = "Sim"
                End If

                'Ca Epi
                grCot.Col = 11
                grCot.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = .NroCaEpi

                'Observação
                grCot.Col = 12
                grCot.Text = .Observacao

                iLin += 1
                ' Adds a row whenever the next free line would fall past the end. For example,
                ' with 10 rows (0–9), writing row 9 makes iLin 10, so Rows becomes 11 before the
                ' next record.
                If iLin > grCot.Rows - 1 Then
                    grCot.Rows = iLin + 1
                End If

                .LeProximo()

            Loop

        End With

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:
        ' Only choice 5 resumes at the next statement; any other answer ends the fill where it
        ' stopped, with the cursor reset.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
            Case 5 'Continua na proxima linha, onde ocorreu o erro
                Resume Next
        End Select

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

End Class
