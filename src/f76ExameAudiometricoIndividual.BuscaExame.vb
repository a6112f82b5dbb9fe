' Loads one saved audiometric exam into this form and looks up which reference exam applies to it.
' sBuscaExame reads the record through oExAudio, keyed by company, person, exam code and date. It
' fills text boxes, check boxes and option buttons, each group kept as a ten-slot control array.
' sBuscaTipoExame reads the person-exam record and hands its ExameRefSeq to sSetExameReferencia.
' The shared lfLoading flag is raised while fields are filled programmatically, so that change
' handlers such as txTempoRepouso_Change can tell loading apart from user edits.
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports VBLibrary
Imports VBLibrary.VBRUN
Imports CR77Bas
Imports System.Management

Partial Friend Class f76ExameAudiometricoIndividual
    Inherits VB6Form

    Dim oEquip As New oEquipSeg
    ''' <summary>
    ''' Each limit vector is declared with upper bound 9, giving ten slots (0 to 9), one per
    ''' position in the ten-element text box and check box arrays.
    ''' </summary>
    Dim vtLimAereo(9) As Short
    Dim vtLimOsseo(9) As Short
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' Construction calls InitializeComponents, which builds the control arrays. Most arrays list
    ''' their controls in descending suffix order, so txLAOD(0) is txLAOD_009 and txLAOD(9) is
    ''' txLAOD_000. opSeqODNAEA puts _001 at index 0 and _000 at index 3, while opSeqOENAEA keeps
    ''' ascending order. Check these lists before relying on an index-to-control mapping.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPList = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdPList_005, cmdPList_007, cmdPList_006, cmdPList_001, cmdPList_002, cmdPList_003, cmdPList_004, cmdPList_000})
        opRefODNA = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opRefODNA_000, opRefODNA_001})
        opRefOENA = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opRefOENA_000, opRefOENA_001})
        opSeqODNAEA = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opSeqODNAEA_001, opSeqODNAEA_002, opSeqODNAEA_003, opSeqODNAEA_000})
        opSeqOENAEA = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opSeqOENAEA_000, opSeqOENAEA_001, opSeqOENAEA_002, opSeqOENAEA_003})
        ChkLOOEA = New VB6ControlArray(Of VB6CheckBox)(New VB6CheckBox() {ChkLOOEA_009, ChkLOOEA_008, ChkLOOEA_007, ChkLOOEA_006, ChkLOOEA_005, ChkLOOEA_004, ChkLOOEA_003, ChkLOOEA_002, ChkLOOEA_001, ChkLOOEA_000})
        ChkLOOEM = New VB6ControlArray(Of VB6CheckBox)(New VB6CheckBox() {ChkLOOEM_009, ChkLOOEM_008, ChkLOOEM_007, ChkLOOEM_006, ChkLOOEM_005, ChkLOOEM_004, ChkLOOEM_003, ChkLOOEM_002, ChkLOOEM_001, ChkLOOEM_000})
        txLOOE = New VB6ControlArray(Of VB6TextBox)(New VB6TextBox() {txLOOE_009, txLOOE_008, txLOOE_007, txLOOE_006, txLOOE_005, txLOOE_004, txLOOE_003, txLOOE_002, txLOOE_001, txLOOE_000})
        ChkLOODA = New VB6ControlArray(Of VB6CheckBox)(New VB6CheckBox() {ChkLOODA_009, ChkLOODA_008, ChkLOODA_007, ChkLOODA_006, ChkLOODA_005, ChkLOODA_004, ChkLOODA_003, ChkLOODA_002, ChkLOODA_001, ChkLOODA_000})
        ChkLOODM = New VB6ControlArray(Of VB6CheckBox)(New VB6CheckBox() {ChkLOODM_009, ChkLOODM_008, ChkLOODM_007, ChkLOODM_006, ChkLOODM_005, ChkLOODM_004, ChkLOODM_003, ChkLOODM_002, ChkLOODM_001, ChkLOODM_000})
        txLOOD = New VB6ControlArray(Of VB6TextBox)(New VB6TextBox() {txLOOD_009, txLOOD_008, txLOOD_007, txLOOD_006, txLOOD_005, txLOOD_004, txLOOD_003, txLOOD_002, txLOOD_001, txLOOD_000})
        ChkLAOEA = New VB6ControlArray(Of VB6CheckBox)(New VB6CheckBox() {ChkLAOEA_009, ChkLAOEA_008, ChkLAOEA_007, ChkLAOEA_006, ChkLAOEA_005, ChkLAOEA_004, ChkLAOEA_003, ChkLAOEA_002, ChkLAOEA_001, ChkLAOEA_000})
        ChkLAOEM = New VB6ControlArray(Of VB6CheckBox)(New VB6CheckBox() {ChkLAOEM_009, ChkLAOEM_008, ChkLAOEM_007, ChkLAOEM_006, ChkLAOEM_005, ChkLAOEM_004, ChkLAOEM_003, ChkLAOEM_002, ChkLAOEM_001, ChkLAOEM_000})
        ChkLAODA = New VB6ControlArray(Of VB6CheckBox)(New VB6CheckBox() {ChkLAODA_009, ChkLAODA_008, ChkLAODA_007, ChkLAODA_006, ChkLAODA_005, ChkLAODA_004, ChkLAODA_003, ChkLAODA_002, ChkLAODA_001, ChkLAODA_000})
        chkLAODM = New VB6ControlArray(Of VB6CheckBox)(New VB6CheckBox() {chkLAODM_009, chkLAODM_008, chkLAODM_007, chkLAODM_006, chkLAODM_005, chkLAODM_004, chkLAODM_003, chkLAODM_002, chkLAODM_001, chkLAODM_000})
        txLAOE = New VB6ControlArray(Of VB6TextBox)(New VB6TextBox() {txLAOE_009, txLAOE_008, txLAOE_007, txLAOE_006, txLAOE_005, txLAOE_004, txLAOE_003, txLAOE_002, txLAOE_001, txLAOE_000})
        txLAOD = New VB6ControlArray(Of VB6TextBox)(New VB6TextBox() {txLAOD_009, txLAOD_008, txLAOD_007, txLAOD_006, txLAOD_005, txLAOD_004, txLAOD_003, txLAOD_002, txLAOD_001, txLAOD_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' MyBase.Dispose sits in Finally, so the base cleanup still runs if disposing the
        ' components container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the form from the stored exam identified by the O_SAU exam context. oExAudio.Retorno
    ''' decides the outcome: 1 switches liModoEdicao to 1 and leaves every field untouched, 0 loads
    ''' all fields, and any other value leaves liModoEdicao at 0 with nothing loaded.
    ''' </summary>
    Private Sub sBuscaExame()

        On Error GoTo vbErro

        ' The hourglass and the disabled Gráfico/Histórico buttons are set before the query, so a
        ' failed or empty lookup leaves those buttons disabled.
        Me.MousePointer = MousePointerConstants.vbHourglass

        cmdGrafico.Enabled = False
        cmdHistorico.Enabled = False

        liModoEdicao = 0
        ' lfLoading must be True before any text is assigned, otherwise each assignment would fire
        ' the Change handlers as if the user had typed.
        lfLoading = True

        With oExAudio
            .CodEmpresa = HSIS.CodEmpresa
            .CodPessoa = O_SAU.P_expCodPessoa
            .CodExameMedico = O_SAU.P_expCodExame
            .DataExame = O_SAU.P_expData
            .TotalSet = False
            ' TotalSet is cleared and the key properties are set before MontaSet, because MontaSet
            ' performs the lookup with whatever key is currently assigned.
            .MontaSet()

            If .Retorno = 1 Then
                liModoEdicao = 1
            ElseIf .Retorno = 0 Then

                cmdGrafico.Enabled = True
                cmdHistorico.Enabled = True

                txeHoraExame.Text = (.HoraExame)

                txCodAudiometro.Text = (.CodAudiometro)
                lblAudiometro.Caption = CR77Lib.oModObj.CR_f76GetNomeEquipamento(CR77Lib.P_EmpEquip, txCodAudiometro.Text)
                txMeatoscopia.Text = (.Meatoscopia)
                chkCabineAcustica.Value = .CabineAcustica
                ' The rest time is shown with two decimals and group separators from the
                ' "#,##0.00" pattern, so a stored 5 appears as 5.00 under a dot-decimal locale.
                txTempoRepouso.Text = VB6Methods.Format6((.TempoRepouso), "#,##0.00", 0, 0)

                ' A stored 9999 marks a threshold that has no value and is shown as an empty box.
                ' For example, ODLimAereo025 = 9999 leaves txLAOD(0) blank, while 25 shows "25".
                ' Array index 0 maps to the 025 field and index 9 to the 160 field.
                txLAOD(0).Text = If(.ODLimAereo025 = 9999, "", .ODLimAereo025)
                txLAOD(1).Text = If(.ODLimAereo05 = 9999, "", .ODLimAereo05)
                txLAOD(2).Text = If(.ODLimAereo10 = 9999, "", .ODLimAereo10)
                txLAOD(3).Text = If(.ODLimAereo20 = 9999, "", .ODLimAereo20)
                txLAOD(4).Text = If(.ODLimAereo30 = 9999, "", .ODLimAereo30)
                txLAOD(5).Text = If(.ODLimAereo40 = 9999, "", .ODLimAereo40)
                txLAOD(6).Text = If(.ODLimAereo60 = 9999, "", .ODLimAereo60)
                txLAOD(7).Text = If(.ODLimAereo80 = 9999, "", .ODLimAereo80)
                txLAOD(8).Text = If(.ODLimAereo120 = 9999, "", .ODLimAereo120)
                txLAOD(9).Text = If(.ODLimAereo160 = 9999, "", .ODLimAereo160)

                txLAOE(0).Text = If(.OELimAereo025 = 9999, "", .OELimAereo025)
                txLAOE(1).Text = If(.OELimAereo05 = 9999, "", .OELimAereo05)
                txLAOE(2).Text = If(.OELimAereo10 = 9999, "", .OELimAereo10)
                txLAOE(3).Text = If(.OELimAereo20 = 9999, "", .OELimAereo20)
                txLAOE(4).Text = If(.OELimAereo30 = 9999, "", .OELimAereo30)
                txLAOE(5).Text = If(.OELimAereo40 = 9999, "", .OELimAereo40)
                txLAOE(6).Text = If(.OELimAereo60 = 9999, "", .OELimAereo60)
                txLAOE(7).Text = If(.OELimAereo80 = 9999, "", .OELimAereo80)
                txLAOE(8).Text = If(.OELimAereo120 = 9999, "", .OELimAereo120)
                txLAOE(9).Text = If(.OELimAereo160 = 9999, "", .OELimAereo160)


                ' Only slots 1 to 6 of the bone-conduction boxes are read from the record (fields
                ' 05 to 60). Slots 0 and 7 to 9 are set to 0 whatever is stored.
                txLOOD(0).Text = 0
                txLOOD(1).Text = If(.ODLimOsseo05 = 9999, "", .ODLimOsseo05)
                txLOOD(2).Text = If(.ODLimOsseo10 = 9999, "", .ODLimOsseo10)
                txLOOD(3).Text = If(.ODLimOsseo20 = 9999, "", .ODLimOsseo20)
                txLOOD(4).Text = If(.ODLimOsseo30 = 9999, "", .ODLimOsseo30)
                txLOOD(5).Text = If(.ODLimOsseo40 = 9999, "", .ODLimOsseo40)
                txLOOD(6).Text = If(.ODLimOsseo60 = 9999, "", .ODLimOsseo60)
                txLOOD(7).Text = 0
                txLOOD(8).Text = 0
                txLOOD(9).Text = 0

                txLOOE(0).Text = 0
                txLOOE(1).Text = If(.OELimOsseo05 = 9999, "", .OELimOsseo05)
                txLOOE(2).Text = If(.OELimOsseo10 = 9999, "", .OELimOsseo10)
                txLOOE(3).Text = If(.OELimOsseo20 = 9999, "", .OELimOsseo20)
                txLOOE(4).Text = If(.OELimOsseo30 = 9999, "", .OELimOsseo30)
                txLOOE(5).Text = If(.OELimOsseo40 = 9999, "", .OELimOsseo40)
                txLOOE(6).Text = If(.OELimOsseo60 = 9999, "", .OELimOsseo60)
                txLOOE(7).Text = 0
                txLOOE(8).Text = 0
                txLOOE(9).Text = 0


                ' All ten check box slots are copied for every ear and conduction type, including
                ' the bone-conduction slots whose text boxes were forced to 0.
                chkLAODM(0).Value = .ODLimAereoM025
                chkLAODM(1).Value = .ODLimAereoM05
                chkLAODM(2).Value = .ODLimAereoM10
                chkLAODM(3).Value = .ODLimAereoM20
                chkLAODM(4).Value = .ODLimAereoM30
                chkLAODM(5).Value = .ODLimAereoM40
                chkLAODM(6).Value = .ODLimAereoM60
                chkLAODM(7).Value = .ODLimAereoM80
                chkLAODM(8).Value = .ODLimAereoM120
                chkLAODM(9).Value = .ODLimAereoM160

                ChkLAODA(0).Value = .ODLimAereoA025
                ChkLAODA(1).Value = .ODLimAereoA05
                ChkLAODA(2).Value = .ODLimAereoA10
                ChkLAODA(3).Value = .ODLimAereoA20
                ChkLAODA(4).Value = .ODLimAereoA30
                ChkLAODA(5).Value = .ODLimAereoA40
                ChkLAODA(6).Value = .ODLimAereoA60
                ChkLAODA(7).Value = .ODLimAereoA80
                ChkLAODA(8).Value = .ODLimAereoA120
                ChkLAODA(9).Value = .ODLimAereoA160

                ChkLAOEM(0).Value = .OELimAereoM025
                ChkLAOEM(1).Value = .OELimAereoM05
                ChkLAOEM(2).Value = .OELimAereoM10
                ChkLAOEM(3).Value = .OELimAereoM20
                ChkLAOEM(4).Value = .OELimAereoM30
                ChkLAOEM(5).Value = .OELimAereoM40
                ChkLAOEM(6).Value = .OELimAereoM60
                ChkLAOEM(7).Value = .OELimAereoM80
                ChkLAOEM(8).Value = .OELimAereoM120
                ChkLAOEM(9).Value = .OELimAereoM160

                ChkLAOEA(0).Value = .OELimAereoA025
                ChkLAOEA(1).Value = .OELimAereoA05
                ChkLAOEA(2).Value = .OELimAereoA10
                ChkLAOEA(3).Value = .OELimAereoA20
                ChkLAOEA(4).Value = .OELimAereoA30
                ChkLAOEA(5).Value = .OELimAereoA40
                ChkLAOEA(6).Value = .OELimAereoA60
                ChkLAOEA(7).Value = .OELimAereoA80
                ChkLAOEA(8).Value = .OELimAereoA120
                ChkLAOEA(9).Value = .OELimAereoA160


                ChkLOODM(0).Value = .ODLimOsseoM025
                ChkLOODM(1).Value = .ODLimOsseoM05
                ChkLOODM(2).Value = .ODLimOsseoM10
                ChkLOODM(3).Value = .ODLimOsseoM20
                ChkLOODM(4).Value = .ODLimOsseoM30
                ChkLOODM(5).Value = .ODLimOsseoM40
                ChkLOODM(6).Value = .ODLimOsseoM60
                ChkLOODM(7).Value = .ODLimOsseoM80
                ChkLOODM(8).Value = .ODLimOsseoM120
                ChkLOODM(9).Value = .ODLimOsseoM160

                ChkLOODA(0).Value = .ODLimOsseoA025
                ChkLOODA(1).Value = .ODLimOsseoA05
                ChkLOODA(2).Value = .ODLimOsseoA10
                ChkLOODA(3).Value = .ODLimOsseoA20
                ChkLOODA(4).Value = .ODLimOsseoA30
                ChkLOODA(5).Value = .ODLimOsseoA40
                ChkLOODA(6).Value = .ODLimOsseoA60
                ChkLOODA(7).Value = .ODLimOsseoA80
                ChkLOODA(8).Value = .ODLimOsseoA120
                ChkLOODA(9).Value = .ODLimOsseoA160

                ChkLOOEM(0).Value = .OELimOsseoM025
                ChkLOOEM(1).Value = .OELimOsseoM05
                ChkLOOEM(2).Value = .OELimOsseoM10
                ChkLOOEM(3).Value = .OELimOsseoM20
                ChkLOOEM(4).Value = .OELimOsseoM30
                ChkLOOEM(5).Value = .OELimOsseoM40
                ChkLOOEM(6).Value = .OELimOsseoM60
                ChkLOOEM(7).Value = .OELimOsseoM80
                ChkLOOEM(8).Value = .OELimOsseoM120
                ChkLOOEM(9).Value = .OELimOsseoM160

                ChkLOOEA(0).Value = .OELimOsseoA025
                ChkLOOEA(1).Value = .OELimOsseoA05
                ChkLOOEA(2).Value = .OELimOsseoA10
                ChkLOOEA(3).Value = .OELimOsseoA20
                ChkLOOEA(4).Value = .OELimOsseoA30
                ChkLOOEA(5).Value = .OELimOsseoA40
                ChkLOOEA(6).Value = .OELimOsseoA60
                ChkLOOEA(7).Value = .OELimOsseoA80
                ChkLOOEA(8).Value = .OELimOsseoA120
                ChkLOOEA(9).Value = .OELimOsseoA160

                txIntODAtual.Text = (.ODIntExameAtual)
                ' Each of the four interpretation codes is resolved to its caption with the same
                ' characteristic key, so the labels follow whatever code is loaded into the text
                ' box.
                lblIntODAtual.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("INTEXAUD", txIntODAtual.Text)
                txIntOEAtual.Text = (.OEIntExameAtual)
                lblIntOEAtual.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("INTEXAUD", txIntOEAtual.Text)

                txIntODSeq.Text = (.ODIntExameSequencial)
                lblIntODSeq.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("INTEXAUD", txIntODSeq.Text)
                txIntOESeq.Text = (.OEIntExameSequencial)
                lblIntOESeq.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("INTEXAUD", txIntOESeq.Text)

                chkODOcup.Value = .ODExameOcupacional
                chkOEOcup.Value = .OEExameOcupacional

                txMeatoscopia1.Text = (.Meatoscopia1)
                ' The four additional-data parts are joined with no separator, giving one
                ' continuous text.
                txOutrasInfom.Text = .DadosAdicionais & .DadosAdicionais1 & .DadosAdicionais2 & .DadosAdicionais3
                txCodMedico.Text = CInt(.CodMedico)
                ' The doctor's name is looked up from the integer code just written to
                ' txCodMedico.
                lblNomeMedico.Caption = CR77Lib.oModObj.CR_fGetNomeMedico(CR77Lib.P_EmpExMed, CInt(txCodMedico.Text))

                'Referência - Sequencial
                If .ExmAudRefODNA = 1 Then
                    ' Reference type 1 selects option 0 and 2 selects option 1. Any other stored
                    ' value leaves both options as they were before the load.
                    opRefODNA(0).Value = True
                ElseIf .ExmAudRefODNA = 2 Then
                    opRefODNA(1).Value = True
                End If

                If .ExmAudRefOENA = 1 Then
                    opRefOENA(0).Value = True
                ElseIf .ExmAudRefOENA = 2 Then
                    opRefOENA(1).Value = True
                End If

                ' For the reference occupational flags, any value other than 1 unchecks the box.
                If .ExmAudRefODOcup = 1 Then
                    chkPPPOcupRefOD.Value = CheckBoxConstants.vbChecked
                Else
                    chkPPPOcupRefOD.Value = CheckBoxConstants.vbUnchecked
                End If

                If .ExmAudRefOEOcup = 1 Then
                    chkPPPOcupRefOE.Value = CheckBoxConstants.vbChecked
                Else
                    chkPPPOcupRefOE.Value = CheckBoxConstants.vbUnchecked
                End If

                'Admissional - Seq
                If .ExmAudSeqODNAEA = 1 Then
                    ' Sequential type values 1 to 4 map to option indexes 0 to 3. For opSeqODNAEA
                    ' this means controls _001, _002, _003, _000. Other values change nothing.
                    opSeqODNAEA(0).Value = True
                ElseIf .ExmAudSeqODNAEA = 2 Then
                    opSeqODNAEA(1).Value = True
                ElseIf .ExmAudSeqODNAEA = 3 Then
                    opSeqODNAEA(2).Value = True
                ElseIf .ExmAudSeqODNAEA = 4 Then
                    opSeqODNAEA(3).Value = True
                End If

                If .ExmAudSeqOENAEA = 1 Then
                    opSeqOENAEA(0).Value = True
                ElseIf .ExmAudSeqOENAEA = 2 Then
                    opSeqOENAEA(1).Value = True
                ElseIf .ExmAudSeqOENAEA = 3 Then
                    opSeqOENAEA(2).Value = True
                ElseIf .ExmAudSeqOENAEA = 4 Then
                    opSeqOENAEA(3).Value = True
                End If

                ' Unlike the reference flags, the sequential occupational boxes change only on 1
                ' or 2. Any other value keeps the previous check state.
                If .ExmAudSeqODOcup = 1 Then
                    chkPPPOcupSeqOD.Value = CheckBoxConstants.vbChecked
                ElseIf .ExmAudSeqODOcup = 2 Then
                    chkPPPOcupSeqOD.Value = CheckBoxConstants.vbUnchecked
                End If

                If .ExmAudSeqOEOcup = 1 Then
                    chkPPPOcupSeqOE.Value = CheckBoxConstants.vbChecked
                ElseIf .ExmAudSeqOEOcup = 2 Then
                    chkPPPOcupSeqOE.Value = CheckBoxConstants.vbUnchecked
                End If

                txMeatoscopia1.Text = (.Meatoscopia1)
            End If
        End With

' Both the normal path and the error path end here, so lfLoading is always cleared and the cursor
' restored.
vbSai:
        lfLoading = False
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub

vbErro:
        ' The error is reported under the caption "Busca Exame", and Resume vbSai then runs the
        ' shared cleanup.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Busca Exame", 0)
        Resume vbSai


    End Sub
    ''' <summary>
    ''' Reads the person's exam record for the current exam context and, only when the read succeeds
    ''' (Retorno 0), applies its ExameRefSeq as the reference exam.
    ''' </summary>
    Private Sub sBuscaTipoExame()
        On Error GoTo vbErro
        Dim c_exmped As New oSauExmPess

        Me.MousePointer = MousePointerConstants.vbHourglass

        With c_exmped
            ' The connection and database class are assigned before MontaSet, which queries with
            ' them and with the key set below.
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
            .CodPessoa = O_SAU.P_expCodPessoa
            .CodExameMedico = O_SAU.P_expCodExame
            .DataExame = O_SAU.P_expData
            .TotalSet = False
            .MontaSet(CR77Lib.P_EmpExMed, "", 0, 0)
            If .Retorno = 0 Then
                sSetExameReferencia(.ExameRefSeq)
            End If
        End With

' The record object is released on every exit, whether or not an error occurred.
vbSai:
        c_exmped = Nothing
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub

vbErro:
        ' Reports under the caption "Busca Dados do Exame" and returns through vbSai, so the
        ' cursor reset and object release also run after a failure.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Busca Dados do Exame", 0)
        Resume vbSai
        Resume

    End Sub

    ''' <summary>
    ''' Any user edit to the rest time updates the toolbar through CR_SetBarra. Programmatic fills
    ''' during sBuscaExame are ignored because lfLoading is True then.
    ''' </summary>
    Private Sub txTempoRepouso_Change() Handles txTempoRepouso.Change
        If lfLoading Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub


    Private Sub txTempoRepouso_KeyPress(ByRef KeyAscii As Short) Handles txTempoRepouso.KeyPress

        ' Setting KeyAscii to 0 discards the key, so Enter (13) is swallowed instead of reaching
        ' the box.
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If

        ' Comma (44) and period (46) are discarded as well, so neither separator can be typed
        ' here, even though loading formats the value with two decimals.
        If KeyAscii = 44 Or KeyAscii = 46 Then
            KeyAscii = 0
            Exit Sub
        End If
    End Sub


End Class
