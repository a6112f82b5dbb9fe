' Shows the cargo company's GHE groups in a three-column grid and marks with a red bold X those
' linked to the exam held in O_SAU. Form_Load gives both data objects the shared connection,
' builds the header and calls sMostraGrid. sMostraGrid walks oGSECrg and queries oGSECrgVinc once
' per group. Clicking a data row toggles its X and sets lModificou, and the ordering buttons set
' iOrdem and rebuild the grid. On exit, if anything changed, Exclui is called for the exam and
' then one link is saved per marked row.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Friend Class f77GHEVinc
	Inherits VBLibrary.VB6Form
	
    ''' <summary>
    ''' Exam-to-GHE link set, used for the per-row lookup and for the delete-and-save on exit, so
    ''' its key fields are set again before each use.
    ''' </summary>
    Private oGSECrgVinc As New o77SauExmGHECargos
    Private oGSECrg As New o77GSECargo
	
	''' <summary>
	''' Set by any click on a data row, even one that restores the original mark, and checked on
	''' exit.
	''' </summary>
	Private lModificou As Boolean
    ''' <summary>
    ''' 0 orders by code and 1 by name; sMostraGrid passes it to OrdemSet.
    ''' </summary>
    Private iOrdem As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub
	
    Private Sub sMostraGrid()

        On Error GoTo TrataErro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Dim iLinha As Short

        With grCot
            ' Dropping to one row clears the previous fill but keeps the header, and the grid is
            ' then sized to its height, e.g. a height of 2350 gives 10 rows.
            .Rows = 1
            .Rows = CInt(.Height / 235) ' 235
        End With

        With oGSECrg
            .CodEmpresa = CR77Lib.P_EmpCargo
            .TotalSet = True
            .OrdemSet = iOrdem
            .MontaSet()
            ' A nonzero Retorno right after MontaSet leaves the grid empty and goes straight to
            ' Final.
            If .Retorno Then
                GoTo Final
            End If
            iLinha = 1
            Do While True
                grCot.Row = iLinha
                grCot.Col = 0
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grCot.Text = .CodGSE
                grCot.Col = 1
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grCot.Text = .Denominacao
                grCot.Col = 2
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                ' The link key is set again on every row because the exit code shares this object,
                ' and only the GHE code changes between rows.
                oGSECrgVinc.CodEmpresa = CR77Lib.P_EmpExMed
                oGSECrgVinc.CodExameMedico = O_SAU.P_exmCodExMed
                oGSECrgVinc.CodEmpresaCargo = CR77Lib.P_EmpCargo
                oGSECrgVinc.CodGHE = .CodGSE
                oGSECrgVinc.TotalSet = False
                oGSECrgVinc.MontaSet()
                ' Column 2 gets the mark only when this lookup's Retorno differs from 1.
                If oGSECrgVinc.Retorno <> 1 Then
                    grCot.CellFontBold = True
                    grCot.CellForeColor = VB6Support.FromOleColor6(QBColor(12))
                    grCot.Text = "X"
                End If
                iLinha = iLinha + 1
                ' When the loop reaches the last row, one more row is added, so lists longer than
                ' the visible area still fit.
                If iLinha > grCot.Rows - 1 Then
                    grCot.Rows = iLinha + 1
                End If
                .LeProximo()
                VB6Methods.DoEvents6()
                If .Retorno Then
                    Exit Do
                End If
            Loop
        End With

        '===>Posiciona CaptionBar na primeira linha e
        '    coluna correta
Final: 
        CRTBAR1.CR_ClicaBotao(7)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

TrataErro:

        Dim iRes As Short
        iRes = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        ' A result of 5 continues after the failing statement, and any other result goes to Final
        ' so the pointer is restored.
        If iRes = 5 Then
            Resume Next
        Else
            Resume Final
        End If
    End Sub
	
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        '*************************************************************
        '**** CRTBar1 - Evento Clicado
        '*************************************************************

        On Error GoTo TrataErro

        Dim SQ As Short
        Select Case Button.Key
            Case "SAI"
                ' Exclui is called with only company and exam set and TotalSet on, and then the
                ' loop saves one link per row marked X, taking the GHE code from column 0.
                If lModificou Then
                    oGSECrgVinc.CodEmpresa = CR77Lib.P_EmpExMed
                    oGSECrgVinc.CodExameMedico = O_SAU.P_exmCodExMed
                    oGSECrgVinc.TotalSet = True
                    oGSECrgVinc.Exclui()
                    For SQ = 1 To grCot.Rows - 1
                        grCot.Col = 2
                        grCot.Row = SQ
                        If grCot.Text = "X" Then
                            With oGSECrgVinc
                                .CodEmpresa = CR77Lib.P_EmpExMed
                                .CodExameMedico = O_SAU.P_exmCodExMed
                                .CodEmpresaCargo = CR77Lib.P_EmpCargo
                                grCot.Col = 0
                                .CodGHE = grCot.Text
                                .Salva(1)
                            End With
                        End If
                    Next
                End If
                ' Exit Sub keeps the unloaded form from reaching Final.
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "ORDCOD"
                ' The grid is rebuilt from the database, so unsaved marks are lost, although
                ' lModificou stays set.
                iOrdem = 0
                sMostraGrid()
            Case "ORDNOME"
                iOrdem = 1
                sMostraGrid()
        End Select
Final:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Dim iRes As Short
        iRes = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Final
    End Sub
	
    Private Sub Form_Load() Handles MyBase.Load

        '*************************************************************
        '**** Form_Load
        '*************************************************************

        '===> Seta o Help Context ID da tela conforme versão e manual
        CR77Lib.setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon

        '===> Centraliza o Form MDI
        CR77LibView.CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        '===> Seta os botões de comandos da BarraTab
        CRTBAR1.CR_SetBarra("000000011")
        ' ==> Exibe o codigo do exame e a denominacao
        lblDenominacao.Caption = O_SAU.P_exmCodExMed & "  -  " & O_SAU.P_exmDenominacao

        '===> Inicializa o set com conexao para o Banco de Dados
        '          classe para o Banco de Dados
        iOrdem = 0
        ' Both objects need the connection before sMostraGrid runs at the end of this routine.
        With oGSECrgVinc
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With
        With oGSECrg
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With
        lModificou = False

        With grCot
            .Cols = 3
            .Rows = CInt(.Height / 230)
            .set_FixedAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_FixedAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_FixedAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterTop)
            ' Widths are in twips: 2500 for the code, 3200 for the name and 630 for the mark.
            .set_ColWidth(0, 1696 + 804)
            .set_ColWidth(1, 1696 + 1504)
            .set_ColWidth(2, 315 * 2)
            .set_ColAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterTop)
            .Row = 0
            .Col = 0
            .Text = "Cód. GHE"
            grCot.Col = 1
            .Text = "Denominação"
            grCot.Col = 2
            .Text = "?"
        End With

        sMostraGrid()
    End Sub

    Private Sub Form_Paint() Handles MyBase.Paint

        CRObsoletas.CR_sOutline(grCot, Me)

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub grCot_Click() Handles grCot.Click

        With grCot
            .Col = 0
            ' Rows with a blank code are padding rows left by sMostraGrid, and they cannot be
            ' marked.
            If Trim(.Text) = "" Then
                Exit Sub
            End If
            ' Row stays on the clicked row, so only its mark cell toggles.
            .Col = 2
            lModificou = True
            If .Text = "X" Then
                .Text = ""
            Else
                .CellFontBold = True
                .CellForeColor = VB6Support.FromOleColor6(QBColor(12))
                .Text = "X"
            End If
        End With
    End Sub

End Class
