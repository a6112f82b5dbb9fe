' Edits a single PPP elaboration record for the person, branch and start date held in O_SAU.
' Form_Load connects oSauPPP to the database and calls sMostraTela(0), which reads the record
' through MontaSetIndiv into the year, date and observation boxes and five three-button option
' groups. Any later user change sets lfModoEdicao to 2 and enables Save and LookUp, unless
' lfLoading or lfTbVz is set. The toolbar's SALVA key validates the year and date, copies the
' controls back into oSauPPP, then calls BuscaChave and Salva. Closing the form with unsaved
' changes offers to save first.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports CR77Lib
Imports CR77LibLogin
Imports CR77LibView

Friend Class f76PPPElaboracao

	'Objetos de conexão com BD
	Private oSauPPP As oSauPPP = New oSauPPP()
	'Variáveis de controle
    Private lfCancela As Short
    ''' <summary>
    ''' 0 means no pending changes. The change handlers set 2 unless the value is already 1. The
    ''' value is passed to Salva, and CANCELA closes the form when it is 1.
    ''' </summary>
    Private lfModoEdicao As Short ' Modo de edição
	''' <summary>
	''' While nonzero, the change handlers ignore edits. sMostraTela(3) resets it to 0.
	''' </summary>
	Private lfTbVz As Short
    ''' <summary>
    ''' Set while sMostraTela copies the record into the controls, so the Change and Click handlers
    ''' that fire during loading do not mark the form as edited.
    ''' </summary>
    Private lfLoading As Short ' Flag de carregamento dos dados na tela

    ''' <summary>
    ''' For each group, button index 0 stores code 1, index 1 stores code 2, and index 2 (or no
    ''' selection) stores code 0. The save and load paths both rely on this mapping.
    ''' </summary>
    Public opAtenNR1 As VB6ControlArray(Of VB6OptionButton)
    Public opAtenNR2 As VB6ControlArray(Of VB6OptionButton)
    Public opAtenNR3 As VB6ControlArray(Of VB6OptionButton)
    Public opAtenNR4 As VB6ControlArray(Of VB6OptionButton)
    Public opAtenNR5 As VB6ControlArray(Of VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        opAtenNR1 = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opAtenNR1_000, opAtenNR1_001, opAtenNR1_002})
        opAtenNR2 = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opAtenNR2_002, opAtenNR2_001, opAtenNR2_000})
        opAtenNR3 = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opAtenNR3_000, opAtenNR3_001, opAtenNR3_002})
        opAtenNR4 = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opAtenNR4_002, opAtenNR4_001, opAtenNR4_000})
        opAtenNR5 = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opAtenNR5_000, opAtenNR5_001, opAtenNR5_002})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Toolbar dispatcher for this form. Every path except SAI ends at Saida, so the hourglass
    ''' pointer is restored even after an error.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro
        Dim lError As Short

        Select Case Button.Key

            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            ' These keys are accepted but do nothing here.
            Case "INCLUI", "EDITA", "EXCLUI"
            Case "SALVA"
                ' Save is ignored when nothing has changed or the user lacks the edit privilege
                ' for PPP.
                If (lfModoEdicao = 0) Then Exit Sub
                If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPPEdicao, CRSegMgr80.crEnumPrivilegios.EditaPriv, 0) Then Exit Sub
                ' The year must be numeric and positive. For example, "2024" passes, while "0", ""
                ' or "abc" show message 24 and return focus to the box. A value too large for
                ' Short passes this check but fails in CShort below, which jumps to TrataErro.
                If Not VB6Methods.IsNumeric6(txAnoElab.Text) Or Not (Val(txAnoElab.Text) > 0) Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    txAnoElab.SetFocus()
                    Exit Sub
                End If
                If Not VB6Methods.IsDate6(txeData.FormattedText) Then
                    oErr.CR_Msg(22, 16, "Crítica")
                    txeData.SetFocus()
                    Exit Sub
                End If
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With Me.oSauPPP
                    .Ano = CShort(txAnoElab.Text)
                    .DataEmissao = txeData.FormattedText
                    ' The observation text is split into 1000-character chunks: characters 1–1000,
                    ' 1001–2000, 2001–3000 and 3001–4000, with everything from 4001 on going into
                    ' Observacao5. For example, a 2500-character text gives chunks of 1000, 1000
                    ' and 500 characters, and Mid returns empty strings for the last two.
                    ' sMostraTela joins the five chunks back together in the same order.
                    .Observacao1 = VB.Left(txObservacao.Text, 1000)
                    .Observacao2 = Mid(txObservacao.Text, 1001, 1000)
                    .Observacao3 = Mid(txObservacao.Text, 2001, 1000)
                    .Observacao4 = Mid(txObservacao.Text, 3001, 1000)
                    .Observacao5 = Mid(txObservacao.Text, 4001)
                    ' Each field is reset to 0 before the group is read, so the third button, or a
                    ' group with no selection, saves 0.
                    .ExmAudRefODNA = 0
                    If (opAtenNR1(0).Value = True) Then
                        .ExmAudRefODNA = 1
                    ElseIf (opAtenNR1(1).Value = True) Then
                        .ExmAudRefODNA = 2
                    End If
                    .ExmAudRefOENA = 0
                    If (opAtenNR2(0).Value = True) Then
                        .ExmAudRefOENA = 1
                    ElseIf (opAtenNR2(1).Value = True) Then
                        .ExmAudRefOENA = 2
                    End If
                    .ExmAudRefODOcup = 0
                    If (opAtenNR3(0).Value = True) Then
                        .ExmAudRefODOcup = 1
                    ElseIf (opAtenNR3(1).Value = True) Then
                        .ExmAudRefODOcup = 2
                    End If
                    .ExmAudRefOEOcup = 0
                    If (opAtenNR4(0).Value = True) Then
                        .ExmAudRefOEOcup = 1
                    ElseIf (opAtenNR4(1).Value = True) Then
                        .ExmAudRefOEOcup = 2
                    End If
                    .ExmAudSeqODNAEA = 0
                    If (opAtenNR5(0).Value = True) Then
                        .ExmAudSeqODNAEA = 1
                    ElseIf (opAtenNR5(1).Value = True) Then
                        .ExmAudSeqODNAEA = 2
                    End If
                    ' IdGer is 1 only when the SubstituicaoPPP option equals 2, and 0 for any
                    ' other setting.
                    If (O_SAU.O_Opcoes.SubstituicaoPPP = 2) Then
                        .IdGer = 1
                    Else
                        .IdGer = 0
                    End If
                    ' Salva's Retorno decides what follows. Above 2, it is shown as a message
                    ' code. At 0, the change is audited with the matrícula and the screen is
                    ' reloaded with sMostraTela(3), which clears the edit mode. At 1 or 2, the
                    ' LookUp toolbar button is clicked from code.
                    .BuscaChave(0)
                    .Salva(lfModoEdicao)
                    If (.Retorno > 2) Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf (.Retorno = 0) Then
                        oAudit.CR_Registra("PPP/Elaboração/Matr.: " & O_SAU.O_sppMatricula)
                        sMostraTela(3)
                    Else
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnLookUp)
                    End If
                End With
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

            ' With mode 1, the form is closed, and clearing the mode first stops QueryUnload from
            ' asking to save. Otherwise Save and LookUp are disabled and sMostraTela(0) reloads
            ' the stored record, discarding the user's edits, before the mode returns to 0.
            Case "CANCELA"
                If (lfModoEdicao = 1) Then
                    lfModoEdicao = 0
                    VB6Methods.Unload6(Me)
                Else
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnSave, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonDisabled)
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnLookUp, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonDisabled)
                    sMostraTela(0)
                    lfModoEdicao = 0
                End If

        End Select
Saida:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' The error is shown to the user, then control resumes at Saida, so the pointer is reset and the
' handler ends without saving further.
TrataErro:
        '====================================================================
        lError = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        '====================================================================
        Resume Saida

    End Sub

    ''' <summary>
    ''' The database connection and bank type must be assigned before sMostraTela(0), because that
    ''' call reads the record through oSauPPP.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002200")

        Me.oSauPPP.BD = HSIS.BDConexao
        Me.oSauPPP.TipoBanco = HSIS.BDClasse

        With Me.stBar
            ' The status bar shows the matrícula and the collaborator name of the person being
            ' edited.
            .Panels(1).Text = O_SAU.O_sppMatricula
            .Panels(2).Text = O_SAU.O_sppNomeColaborador
        End With
        Call sMostraTela(0)
    End Sub

    ''' <summary>
    ''' Runs only when lfModoEdicao is nonzero. Yes triggers the toolbar's Save and cancels the
    ''' close, so the form stays open whether or not the save passes validation. No lets the close
    ''' continue and the edits are lost.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If lfModoEdicao Then
            If VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnSave)
                Cancel = True
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' pOper 3 and 4 first disable the toolbar buttons and clear the edit mode. Any other value,
    ''' such as 0 from Form_Load and CANCELA, goes straight to loading. The record is then read
    ''' using the company, person, branch and start date as its key.
    ''' </summary>
    Private Sub sMostraTela(ByRef pOper As Short)
        On Error GoTo TrataErro
        Dim lError As Short

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Select Case pOper
            'Situação 3 - Continua incluindo registro para o mesmo filiado
            Case 3
                lfTbVz = 0
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnSave, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonDisabled)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnLookUp, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonDisabled)

                lfModoEdicao = 0
            Case 4

                ' Situação de cancelamento
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnSave, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonDisabled)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnSave, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonDisabled)
                lfModoEdicao = 0
        End Select

        lfLoading = True

        With Me.oSauPPP
            '
            ' Carrega os dados gerais
            '
            .CodEmpresa = HSIS.CodEmpresa
            .CodPessoa = O_SAU.O_sppCodPessoa
            .NroFilial = O_SAU.O_sppNroFilial
            .DataInicial = O_SAU.O_sppDataInicial
            ' A nonzero Retorno leaves every control showing its earlier values and exits with
            ' lfLoading cleared.
            .MontaSetIndiv()
            If (.Retorno <> 0) Then
                lfLoading = 0
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If
            txAnoElab.Text = .Ano
            txeData.Text = .DataEmissao

            txObservacao.Text = .Observacao1 & .Observacao2 & .Observacao3 & .Observacao4 & .Observacao5

            ' All three buttons are cleared and then exactly one is set. Code 1 selects index 0,
            ' code 2 selects index 1, and any other value, including 0, selects index 2. The same
            ' pattern repeats for each of the five groups below.
            opAtenNR1(0).Value = False
            opAtenNR1(1).Value = False
            opAtenNR1(2).Value = False
            If (Me.oSauPPP.ExmAudRefODNA = 1) Then
                opAtenNR1(0).Value = True
            ElseIf (Me.oSauPPP.ExmAudRefODNA = 2) Then
                opAtenNR1(1).Value = True
            Else
                opAtenNR1(2).Value = True
            End If

            opAtenNR2(0).Value = False
            opAtenNR2(1).Value = False
            opAtenNR2(2).Value = False
            If (Me.oSauPPP.ExmAudRefOENA = 1) Then
                opAtenNR2(0).Value = True
            ElseIf (Me.oSauPPP.ExmAudRefOENA = 2) Then
                opAtenNR2(1).Value = True
            Else
                opAtenNR2(2).Value = True
            End If

            opAtenNR3(0).Value = False
            opAtenNR3(1).Value = False
            opAtenNR3(2).Value = False
            If (Me.oSauPPP.ExmAudRefODOcup = 1) Then
                opAtenNR3(0).Value = True
            ElseIf (Me.oSauPPP.ExmAudRefODOcup = 2) Then
                opAtenNR3(1).Value = True
            Else
                opAtenNR3(2).Value = True
            End If

            opAtenNR4(0).Value = False
            opAtenNR4(1).Value = False
            opAtenNR4(2).Value = False
            If (Me.oSauPPP.ExmAudRefOEOcup = 1) Then
                opAtenNR4(0).Value = True
            ElseIf (Me.oSauPPP.ExmAudRefOEOcup = 2) Then
                opAtenNR4(1).Value = True
            Else
                opAtenNR4(2).Value = True
            End If

            opAtenNR5(0).Value = False
            opAtenNR5(1).Value = False
            opAtenNR5(2).Value = False
            If (Me.oSauPPP.ExmAudSeqODNAEA = 1) Then
                opAtenNR5(0).Value = True
            ElseIf (Me.oSauPPP.ExmAudSeqODNAEA = 2) Then
                opAtenNR5(1).Value = True
            Else
                opAtenNR5(2).Value = True
            End If

        End With

        lfLoading = 0
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' If CR_TrataErros returns 5, execution resumes at the statement after the failing one. Otherwise
' the pointer is reset and the method ends.
TrataErro:
        '====================================================================
        lError = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        '====================================================================
        If (lError = 5) Then
            Resume Next
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
	
    ''' <summary>
    ''' This handler is identical for all five option groups. It ignores clicks during loading or
    ''' while lfTbVz is set. Otherwise it moves any mode other than 1 to 2 and enables Save and
    ''' LookUp, which the save path and QueryUnload then act on.
    ''' </summary>
    Private Sub opAtenNR1_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnSave, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnLookUp, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonEnabled)
        End If
    End Sub
	
    Private Sub opAtenNR2_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnSave, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnLookUp, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonEnabled)
        End If
    End Sub
	
    Private Sub opAtenNR3_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnSave, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnLookUp, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonEnabled)
        End If
    End Sub
	
    Private Sub opAtenNR4_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnSave, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnLookUp, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonEnabled)
        End If
    End Sub
	
    Private Sub opAtenNR5_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnSave, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnLookUp, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonEnabled)
        End If
    End Sub
	
    ''' <summary>
    ''' The year, date and observation boxes mark the form as edited the same way the option groups
    ''' do. Because of lfLoading, text written by sMostraTela does not count as an edit.
    ''' </summary>
    Private Sub txAnoElab_Change() Handles txAnoElab.Change
        If (lfLoading Or lfTbVz) Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnSave, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnLookUp, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonEnabled)
        End If
    End Sub
	
    Private Sub txeData_Change() Handles txeData.Change
        If (lfLoading Or lfTbVz) Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnSave, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnLookUp, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonEnabled)
        End If
    End Sub
	
    Private Sub txObservacao_Change() Handles txObservacao.Change
        If (lfLoading Or lfTbVz) Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnSave, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbCRToolBarBtnLookUp, CRToolBar80.crEnumTBBotaoStatus.ToolBarButonEnabled)
        End If
    End Sub
	
End Class
