' Edits or creates one medical exam record in a dialog whose input and output are the shared
' P_exm…, P_ExmMed…, P_ExmHabilitado and p_ESprocRealizado values. Form_Load fills the controls
' from those values when P_ModoOperacao is 0 and sets insert defaults otherwise. It then sizes the
' name field and shows the enabled flag according to the database version. The toolbar handler
' validates on save, or checks the loaded values on cancel, and then unloads the form. Form_Unload
' writes the controls back only when lfCancela is still 0, while the picklist PL1 and the cost
' screen are opened from buttons.
Partial Friend Class f76ExameMedEditaNew
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Nonzero when the form closes without saving. Form_Load sets it to 0, and the Sair and Cancel
    ''' paths assign True, which a Short holds as -1. Form_Unload reads it to choose between storing
    ''' every field and returning only the cost.
    ''' </summary>
    Private lfCancela As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
        AddHandler MyBase.Unload, AddressOf Form_Unload
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub cbPeriodicidade_Click() Handles cbPeriodicidade.Click
        ' Index 9 is the only periodicity that takes per-age-band values. Any other choice blanks
        ' the three boxes and locks their frame, so Form_Unload stores Val("") = 0 for them.
        If cbPeriodicidade.ListIndex = 9 Then
            frFaixaEtaria.Enabled = True
        Else
            txMenor18.Text = ""
            tx18a45.Text = ""
            txMaior45.Text = ""
            frFaixaEtaria.Enabled = False
        End If
    End Sub
    Private Sub cbTpExame_Click() Handles cbTpExame.Click
        ' List index 0 is stored as type code 1, since Form_Unload adds 1. It hides the
        ' complementary frame, the periodicity and the three ASO/PPP flags, and every other type
        ' shows them. The cancel check also treats code 1 as the one type that needs no
        ' periodicity.
        If cbTpExame.ListIndex = 0 Then
            Me.frExCompl.Visible = False
            Me.lblPeriodicidade.Visible = False
            Me.cbPeriodicidade.Visible = False

            chkExmAsoVincGHECargos.Visible = False
            chkExameNaoIntASO.Visible = False
            chkExameNaoIntPPP.Visible = False

        Else

            Me.frExCompl.Visible = True
            Me.lblPeriodicidade.Visible = True
            Me.cbPeriodicidade.Visible = True

            chkExmAsoVincGHECargos.Visible = True
            chkExameNaoIntASO.Visible = True
            chkExameNaoIntPPP.Visible = True

        End If

    End Sub
    Private Sub cmdCustoExame_Click() Handles cmdCustoExame.Click
        ' The cost screen is keyed by company and exam code, so a blank code stops here with
        ' message 13, the same check Salvar makes.
        If Trim(txCodExMed.Text) = "" Then
            Call CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
            txCodExMed.SetFocus()
            Exit Sub
        End If
        VBLibrary.VB6Methods.Load6(f77CadCustoExame)
        f77CadCustoExame.Exibe(False, CR77Lib.P_EmpExMed, txCodExMed.Text)
    End Sub
    Private Sub cmdPLst_Click(ByRef Index As Short)

        ' The hourglass stays until PL1 raises Change or TrapError, and both of those handlers
        ' restore the default pointer.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Indice = Index

        ' Only index 3 configures a lookup, on the PROCDIAG table. Indices 0 to 2 leave PL1's
        ' type, title and SQL as they were and still activate it.
        Select Case Index
            Case 3
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstCarac '1
                PL1.Titulo = "Tabela Procedimentos Diagnósticos"
                PL1.Sql = "PROCDIAG"
            Case 0
            Case 1
            Case 2
        End Select

        PL1.Ativa()

    End Sub
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        ' Any runtime error jumps to L4, which shows it and resumes at L3 to reset the pointer.
        On Error GoTo L4

        Select Case Button.Key
            Case "SAI"          'Sair
                lfCancela = True
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            ' These keys do nothing here and fall through to L3.
            Case "INCLUI", "EDITA", "EXCLUI"
            Case "SALVA"        'salva
                GoTo L0
            Case "CANCELA"      'cancela
                GoTo L1
        End Select

        GoTo L3

L0:     'Salva
        ' Salvar checks in this order: code, name, age bands, cost. Each failure shows a message,
        ' focuses the control and returns with lfCancela unchanged, so the form stays open.
        If Trim(txCodExMed.Text) = "" Then
            Call CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
            txCodExMed.SetFocus()
            Exit Sub
        End If

        If Trim(txDenominacao.Text) = "" Then
            Call CR77Lib.oErr.CR_Msg(14, 64, "Crítica")
            txDenominacao.SetFocus()
            Exit Sub
        End If

        ' Blank age boxes become 0 before the numeric test, so blanks pass even when periodicity
        ' index 9 calls for the bands.
        If VBLibrary.VB6Methods.Len6(Trim(txMenor18.Text)) = 0 Then
            txMenor18.Text = 0
        End If
        If VBLibrary.VB6Methods.Len6(Trim(tx18a45.Text)) = 0 Then
            tx18a45.Text = 0
        End If
        If VBLibrary.VB6Methods.Len6(Trim(txMaior45.Text)) = 0 Then
            txMaior45.Text = 0
        End If

        If cbPeriodicidade.ListIndex = 9 Then
            If Not VBLibrary.VB6Methods.IsNumeric6(txMenor18.Text) Then
                Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                txMenor18.SetFocus()
                Exit Sub
            End If
            If Not VBLibrary.VB6Methods.IsNumeric6(tx18a45.Text) Then
                Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                tx18a45.SetFocus()
                Exit Sub
            End If
            If Not VBLibrary.VB6Methods.IsNumeric6(txMaior45.Text) Then
                Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                txMaior45.SetFocus()
                Exit Sub
            End If
        End If

        ' Unlike the age boxes, the cost is tested on every save, not only for periodicity 9, and
        ' an empty box counts as 0.
        If VBLibrary.VB6Methods.Len6(Me.txCustoExame.Text) = 0 Then
            Me.txCustoExame.Text = 0
        End If
        If Not VBLibrary.VB6Methods.IsNumeric6(Me.txCustoExame.Text) Then
            Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
            txCustoExame.SetFocus()
            Exit Sub
        End If

        ' Unloading with lfCancela still 0 makes Form_Unload copy every control back and set
        ' P_CodRetorno to -1.
        VBLibrary.VB6Methods.Unload6(Me)
        Exit Sub

L1:     'Cancel
        ' In edit mode this uses the P_ values the form was opened with, not the current combos,
        ' because Form_Unload has not written them yet. So a record loaded with no exam type, or
        ' with a type other than 1 and no periodicity, cannot be cancelled and must be saved.
        If P_ModoOperacao = 0 Then

            If P_exmTipoExame = 0 Then
                Call CR77Lib.oErr.CR_Msg(601, 64, "Crítica")
                cbTpExame.SetFocus()
                Exit Sub
            End If

            If (P_exmTipoExame <> 1) AndAlso (P_exmPeriodicidade = 0) Then
                Call CR77Lib.oErr.CR_Msg(602, 64, "Crítica")
                cbPeriodicidade.SetFocus()
                Exit Sub
            End If
        End If

        lfCancela = True
        VBLibrary.VB6Methods.Unload6(Me)

        Exit Sub

' Reached by the toolbar keys with no action and after an error; it only resets the pointer.
L3:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L4:     '***** Erro
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L3

    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Dim psVersao As String
        Dim piPosIni As Short
        Dim piPosFim As Short

        psVersao = ""

        Me.Icon = CR77LibView.FMDI.Icon
        Me.Top = 2500
        Me.Left = 5500

        '--- Barra de Comando
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0001100")

        '--- Combos
        Call O_SAU.T_sCarregaTpExames(cbTpExame)
        ' Both combos are filled before any ListIndex below is set, since those indices refer to
        ' these lists.
        Call O_SAU.T_sCarregaPeriodicidade(cbPeriodicidade)

        '--- Procedimentos diagnósticos
        txProcRealizado.Text = ""
        lblProcDiag.Caption = ""

        If P_ModoOperacao = 0 Then
            '--- Edição
            Me.Caption = "Edita Exames Médicos"
            txCodExMed.Enabled = False
            txCodExMed.Text = P_exmCodExMed
            txDenominacao.Text = P_exmDenominacao

            ' Stored codes are 1-based and the lists 0-based, and a stored 0 selects the first
            ' item. For example, type 3 selects index 2, while type 0 selects index 0, which
            ' Form_Unload would then save as 1.
            If (P_exmTipoExame <> 0) Then
                cbTpExame.ListIndex = P_exmTipoExame - 1
            Else
                cbTpExame.ListIndex = 0
            End If

            If (P_exmPeriodicidade <> 0) Then
                cbPeriodicidade.ListIndex = P_exmPeriodicidade - 1
            Else
                cbPeriodicidade.ListIndex = 0
            End If

            chkComplPartExAdm.Value = If(P_exmComplPartExAdm = 1, 1, 0)
            chkComplPartExPosAdm.Value = If(P_exmComplPartExPosAdm = 1, 1, 0)
            chkComplPartExDem.Value = If(P_exmComplPartExDem = 1, 1, 0)
            chkComplPartExPer.Value = If(P_exmComplPartExPer = 1, 1, 0)
            chkComplPartExRet.Value = If(P_exmComplPartExRet = 1, 1, 0)
            chkComplPartExTrc.Value = If(P_exmComplPartExTrc = 1, 1, 0)

            ' Sex code 1 checks only male, 2 only female and 3 both, while 0 clears both through
            ' the override below. This matches the sum Form_Unload builds.
            chkSexoMasc.Value = If(P_exmSexo = 2, 0, 1)
            chkSexoFem.Value = If(P_exmSexo = 1, 0, 1)

            If P_exmSexo = 0 Then
                chkSexoMasc.Value = 0
                chkSexoFem.Value = 0
            End If

            chkIdRelAnual.Value = P_exmIdRelAnual

            ' The cost is shown with two decimals and thousands grouping, the same format the cost
            ' box applies on Enter and on losing focus.
            txCustoExame.Text = VBLibrary.VB6Methods.Format6(P_exmCustoExame, "#,##0.00", 0, 0)
            txObservacao.Text = P_exmObservacao

            chkExmAsoVincGHECargos.Value = P_exmExmAsoVincGHECargos
            chkExameNaoIntASO.Value = P_exmExameNaoIntASO
            chkExameNaoIntPPP.Value = P_exmExameNaoIntPPP

            txMenor18.Text = P_ExmMedCplMenor18
            tx18a45.Text = P_ExmMedCpl18a45
            txMaior45.Text = P_ExmMedCplMaior45

            chkHabilitado.Value = P_ExmHabilitado

            txProcRealizado.Text = p_ESprocRealizado
            ' The description comes from the same PROCDIAG table the picklist uses, so a loaded
            ' code and one picked later are shown the same way.
            lblProcDiag.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("PROCDIAG", p_ESprocRealizado)

        Else
            '--- Inclusão

            Me.Caption = "Inclui Exames Médicos"

            txCodExMed.Enabled = True
            txCodExMed.Text = ""
            txDenominacao.Text = ""
            ' New records default to the second type (code 2) and the fourth periodicity (code 4),
            ' with all complementary moments and both sexes checked.
            cbTpExame.ListIndex = 1
            cbPeriodicidade.ListIndex = 3

            chkComplPartExAdm.Value = 1
            chkComplPartExPosAdm.Value = 1
            chkComplPartExDem.Value = 1
            chkComplPartExPer.Value = 1
            chkComplPartExRet.Value = 1
            chkComplPartExTrc.Value = 1

            chkSexoMasc.Value = 1
            chkSexoFem.Value = 1

            chkIdRelAnual.Value = 1

            txCustoExame.Text = ""
            txObservacao.Text = ""

            chkExmAsoVincGHECargos.Value = 0
            chkExameNaoIntASO.Value = 0
            chkExameNaoIntPPP.Value = 0

            chkHabilitado.Value = 0

            txMenor18.Text = ""
            tx18a45.Text = ""
            txMaior45.Text = ""

        End If

        lfCancela = 0

        psVersao = CR77Lib.oModObj.CR_f76GetDBVersao()
        ' The number after SP and before the next ) in the database version decides the name size.
        ' With SP at position 10 and ) at 14, Mid reads the two characters from position 12; a
        ' value of 24 or more allows 100-character names and shows the enabled flag. AndAlso keeps
        ' Mid from running when SP is absent.
        piPosIni = InStr(psVersao, "SP", CompareMethod.Binary)
        If piPosIni > 0 Then piPosFim = InStr(piPosIni, psVersao, ")", CompareMethod.Binary)

        If piPosIni > 0 AndAlso CShort(Val(Mid(psVersao, piPosIni + 2, piPosFim - (piPosIni + 2)))) >= 24 Then
            txDenominacao.MaxLength = 100
            chkHabilitado.Visible = True
        Else
            txDenominacao.MaxLength = 30
            chkHabilitado.Visible = False
        End If

        ' The cost button is made visible only when the cost table has that column; otherwise it
        ' keeps its designer setting.
        If CR77Lib.f77ExisteColunaTabela("SAU_EXAME_MEDICO_CUSTO", "P_EmpExMed") Then
            cmdCustoExame.Visible = True
        End If

    End Sub
    ' Joined to MyBase.Unload by the constructor. The opener (f76ExameMedCadastroNew) saves the
    ' P_exm values when P_CodRetorno is set, that is when the form closed through Salvar
    ' (lfCancela still 0). After a cancel the opener reads its grid again, since the detailed cost
    ' screen may have changed the cost.
    Private Sub Form_Unload(ByRef Cancel As Short)
        P_CodRetorno = If(lfCancela = 0, -1, 0)
        ' This runs before the cancel exit, so the cost is returned on every close, and a
        ' non-numeric box yields 0.
        P_exmCustoExame = If(VBLibrary.VB6Methods.IsNumeric6(txCustoExame.Text), CDbl(txCustoExame.Text), 0)
        If lfCancela <> 0 Then Exit Sub

        P_exmCodExMed = txCodExMed.Text
        P_exmDenominacao = txDenominacao.Text
        ' The lists are 0-based and the stored codes 1-based, as Form_Load reads them.
        P_exmTipoExame = cbTpExame.ListIndex + 1
        P_exmPeriodicidade = cbPeriodicidade.ListIndex + 1
        P_exmComplPartExAdm = chkComplPartExAdm.Value
        P_exmComplPartExPosAdm = chkComplPartExPosAdm.Value
        P_exmComplPartExDem = chkComplPartExDem.Value
        P_exmComplPartExPer = chkComplPartExPer.Value
        P_exmComplPartExRet = chkComplPartExRet.Value
        P_exmComplPartExTrc = chkComplPartExTrc.Value
        ' Sex: 1 male only, 2 female only, 3 both, 0 neither.
        P_exmSexo = If(chkSexoMasc.Value = vbChecked, 1, 0) + If(chkSexoFem.Value = vbChecked, 2, 0)
        P_exmIdRelAnual = chkIdRelAnual.Value
        P_exmObservacao = txObservacao.Text
        P_exmExmAsoVincGHECargos = chkExmAsoVincGHECargos.Value
        P_exmExameNaoIntASO = chkExameNaoIntASO.Value
        P_exmExameNaoIntPPP = chkExameNaoIntPPP.Value
        ' Val reads each age band up to the first non-numeric character, so "12,5" gives 12 and a
        ' blank gives 0.
        P_ExmMedCplMenor18 = Val(txMenor18.Text)
        P_ExmMedCpl18a45 = Val(tx18a45.Text)
        P_ExmMedCplMaior45 = Val(txMaior45.Text)
        P_ExmHabilitado = chkHabilitado.Value
        p_ESprocRealizado = txProcRealizado.Text
    End Sub
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' Status False means nothing was picked, so the procedure code and description are
        ' cleared. Status True copies Retorno1 as the code and Retorno2 as its description.
        If Status = False Then
            Select Case Indice
                Case 3 'Tabela Procedimentos Diagnósticos
                    txProcRealizado.Text = ""
                    lblProcDiag.Caption = ""
            End Select
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice
            Case 3 'Tabela Procedimentos Diagnósticos
                txProcRealizado.Text = PL1.Retorno1
                lblProcDiag.Caption = PL1.Retorno2
        End Select

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' An error from the picklist also ends its wait, so the pointer is reset here as well as
        ' in PL1_Change.
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub txCustoExame_KeyPress(ByRef KeyAscii As Short) Handles txCustoExame.KeyPress

        ' A typed period (46) becomes a comma (44), so the decimal separator entered is always a
        ' comma. Enter (13) replaces a non-numeric value with 0 and then formats it.
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If

        If (KeyAscii = System.Windows.Forms.Keys.Enter) Then

            If Not VBLibrary.VB6Methods.IsNumeric6(txCustoExame.Text) Then
                txCustoExame.Text = 0
            End If

            txCustoExame.Text = VBLibrary.VB6Methods.Format6(txCustoExame.Text, "#,##0.00", 0, 0)

        End If
    End Sub
    Private Sub txCustoExame_LostFocus() Handles txCustoExame.LostFocus
        ' This formats on every focus loss, without the numeric check that Enter makes; Salvar
        ' still rejects a non-numeric cost.
        Me.txCustoExame.Text = VBLibrary.VB6Methods.Format6(txCustoExame.Text, "#,##0.00", 0, 0)
    End Sub
End Class
