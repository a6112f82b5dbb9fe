' Reacts to pick-list choices and date edits on an absence-record form. It fills code boxes and
' captions, and it switches eSocial-related frames on or off according to the absence type code.
' PL1_Change is the hub: each pick-list index writes its returned values into its own box. Index 0
' also sets txTipoAfastamento, which the date handlers later read to choose how many days to add
' to the start date or the birth date. Setting a box's Text from code raises that box's Change
' handler, so a pick-list choice or a computed date can cascade into further lookups.
' InitializeComponents groups the single controls into the arrays that the handlers index.
Option Strict Off
Option Explicit On

Imports CR77Lib.Saude80.Shared.CadastrosBasicos
Partial Friend Class f76HistoricoAfastEditaNv
	Inherits VBLibrary.VB6Form
    Private oHstAfa As New o76HistoricoAfastamento()

    Dim CgcFormat As String = ""
    Dim CgcMask As String = ""

    'Required by the Windows Form Designer

    Public WithEvents opCidPendInd_000 As VBLibrary.VB6OptionButton
    ''' <summary>
    ''' InitializeComponents gathers these buttons into the cmdPlst1, opCidPendInd and
    ''' opESTpAcidenteTransito control arrays, and PL1_Change reaches them through those arrays
    ''' rather than by these names.
    ''' </summary>
    Public WithEvents opCidPendInd_001 As VBLibrary.VB6OptionButton
    Public WithEvents cmdPlst1_008 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst1_000 As VBLibrary.VB6CommandButton
    Public WithEvents opESTpAcidenteTransito_002 As VBLibrary.VB6OptionButton
    Public WithEvents opESTpAcidenteTransito_001 As VBLibrary.VB6OptionButton
    Public WithEvents opESTpAcidenteTransito_000 As VBLibrary.VB6OptionButton
    Public WithEvents cmdPlst1_005 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst1_006 As VBLibrary.VB6CommandButton
    Public WithEvents frAtestado As VBLibrary.VB6Frame
    Public WithEvents cmdPlst1_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst1_007 As VBLibrary.VB6CommandButton
    Public WithEvents frEstabil As VBLibrary.VB6Frame
    Public WithEvents cmdPlst1_004 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst1_003 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst1_002 As VBLibrary.VB6CommandButton

    ''' <summary>
    ''' Indice tells which pick list reported. Status False means it closed without a choice. When
    ''' Status is True, Retorno1 usually goes into the code box and Retorno2 into the caption; index
    ''' 11 is the exception and uses only Retorno2.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' - PicklistLoad
        Dim Cod As String = "" '02/08/2016 - Alterado para Tamanho 10
        Dim sUsoREMAG As String = ""
        Dim sUsoRAIS As String = ""
        Dim lResp As Integer

        '------------------------------------------------------------------------------------------------------------------------
        ' - Inicio da Rotina
        '------------------------------------------------------------------------------------------------------------------------
        If Not Status Then
            ' On the no-choice path only index 11 reacts; every other index just restores the
            ' pointer and leaves.
            Select Case Indice

                Case 11
                    ' - Processo Judicial
                    If txProcesso.Text <> "" Then
                        ' Comum asks whether to drop the process number and clears it on Yes; an
                        ' empty box skips the question.
                        lResp = Comum()
                    End If

            End Select
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        '------------------------------------------------------------------------------------------------------------------------
        Select Case Indice

            ' The type code drives the whole form, so this branch enables the stability and
            ' certificate controls and then shows, clears or disables each dependent group by
            ' comparing the new code.
            Case 0
                '------------------------------------------------------------------------------------------------------------------------
                ' - Tipo de Afastamento
                frEstabil.Visible = True
                frAtestado.Enabled = True
                cmdPlst1.Item(2).Enabled = True
                cmdPlst1.Item(3).Enabled = True
                cmdPlst1.Item(4).Enabled = True
                frESCodMotivoAnterior.Enabled = True
                ' P_hafCodStr1 keeps the chosen type code outside the text box for use by other
                ' code of the form.
                P_hafCodStr1 = PL1.Retorno1
                txTipoAfastamento.Text = PL1.Retorno1 '02/08/2016 - substituido
                lblTpAfast.Caption = PL1.Retorno2
                ' Mode 1 yields the code placed in txREMAG and the value placed in txRais.
                ' txeDataRetorno_Change calls the same lookup with mode 2 to fill the return REMAG
                ' box instead.
                Call CR77Lib.oModObj.CR_fGetCodLegalAfast(txTipoAfastamento.Text, Cod, sUsoREMAG, sUsoRAIS, 1)
                txREMAG.Text = Cod
                txRais.Text = sUsoREMAG

                ' - INC0011560 - Carregar Status do Indicativo de Desdobramento do Leiaute 05 e-Social para o código de Afastamento
                chkIntegraESocial.Value = CInt(CR77Lib.oModObj.CR_f77GetTipoAfastIntegrESocial(txTipoAfastamento.Text))
                ' The eSocial frame is enabled only when the lookup for this type code comes back
                ' checked.
                If chkIntegraESocial.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
                    frIntegraESocial.Enabled = False
                Else
                    frIntegraESocial.Enabled = True
                End If

                ' - indicador de gravidez
                If txTipoAfastamento.Text = "04" Then
                    ' Type 04 shows the birth-date fields, and a date typed there feeds
                    ' txeDataParto_Change to compute the end of stability.
                    lblDataParto.Visible = True
                    txeDataParto.Visible = True
                    frDataParto.Visible = True
                    ' - Periodo de Licença Maternidade
                    If iTipoLicMat = 1 Then
                        ' iTipoLicMat 1 selects the 120-day caption and any other value the 180 +
                        ' 60 caption. Only the caption changes; txeData_Change still adds 119 days
                        ' for type 04.
                        lblPerLicMat.Caption = "Licença de 120 dias"
                    Else
                        lblPerLicMat.Caption = "Licença de 180 + 60 dias"
                    End If
                Else
                    lblDataParto.Visible = False
                    ' The birth date is cleared before hiding so a stale date is not kept. Its
                    ' Change handler then runs with the new code already set, and it acts only for
                    ' 04.
                    txeDataParto.Text = ""
                    txeDataParto.Visible = False
                    frDataParto.Visible = False
                    lblPerLicMat.Caption = ""
                End If

                ' - Tipo de Acidente de Transito
                If txTipoAfastamento.Text = "02" Or txTipoAfastamento.Text = "03" Or txTipoAfastamento.Text = "08" Then

                    ' The traffic-accident choice applies only to types 02, 03 and 08.
                    frESTpAcidenteTransito.Enabled = True

                Else

                    ' For any other type all three options are unset before the frame is disabled,
                    ' so no earlier choice remains.
                    opESTpAcidenteTransito(0).Value = False
                    opESTpAcidenteTransito(1).Value = False
                    opESTpAcidenteTransito(2).Value = False

                    frESTpAcidenteTransito.Enabled = False

                End If

                ' - Codigo de Motivo Anterior (Código de Afastamento)
                If txTipoAfastamento.Text = "19" Then

                    ' The assignee CNPJ is editable only for type 19; otherwise it is emptied and
                    ' locked.
                    frESCessaoCNPJCessionario.Enabled = True

                Else
                    txeESCessaoCNPJCessionario.Text = ""

                    frESCessaoCNPJCessionario.Enabled = False

                End If

                ' - Tipo do Afastamento  15 (Acidente de trabalho com mais de 15 dias)
                If txTipoAfastamento.Text = "15" Then
                    ' - Carregar CNPJ do Sindicato
                    frESMSSindCNPJSindicato.Enabled = True
                Else
                    ' - Limpar CNPJ do Sindicato
                    txeESMSindCNPJSindicato.Text = ""
                    ' - desmarcar opções de informações de onus
                    opESMSindInfoOnus(0).Value = False
                    opESMSindInfoOnus(1).Value = False
                    opESMSindInfoOnus(2).Value = False

                    ' Outside type 15 the union CNPJ and the three burden options are reset before
                    ' the frame is disabled.
                    frESMSSindCNPJSindicato.Enabled = False
                End If

                ' - Tipo do Afastamento 16
                If txTipoAfastamento.Text = "16" Then
                    frESMEMandElet.Enabled = True
                Else
                    txeESMECnpjMandElet.Text = ""
                    ' - Desmarcar opções de mandato eletivo
                    opESMEIndRemunCargo(0).Value = False
                    opESMEIndRemunCargo(1).Value = False

                    ' Outside type 16 the elected-office CNPJ and both pay options are reset
                    ' before the frame is disabled.
                    frESMEMandElet.Enabled = False
                End If

                ' - Atestado sem Controle de Ponto Pelo Empregador
                If txTipoAfastamento.Text <> "07" And txTipoAfastamento.Text <> "08" Then
                    ' The employer-timekeeping checkbox is visible only for types 07 and 08.
                    chkAtestSCtrPatr.Visible = False
                Else
                    chkAtestSCtrPatr.Visible = True
                End If

                ' This is a text comparison, so two-digit codes order like numbers. For example,
                ' "04" and "49" hide and empty the hours and minutes boxes, while "50" and "52"
                ' show them.
                If txTipoAfastamento.Text < "50" Then
                    txHorasAfastamento.Visible = False
                    txHorasAfastamento.Text = ""
                    lblHorasAfastamento.Visible = False
                    txMinutosAfastamento.Visible = False
                    txMinutosAfastamento.Text = ""
                    lblMinutosAfastamento.Visible = False
                Else
                    txHorasAfastamento.Visible = True
                    lblHorasAfastamento.Visible = True
                    txMinutosAfastamento.Visible = True
                    lblMinutosAfastamento.Visible = True
                End If
                '------------------------------------------------------------------------------------------------------------------------
            Case 1
                '------------------------------------------------------------------------------------------------------------------------
                ' - Motivo
                txMotivo.Text = PL1.Retorno1
                lblMotivo.Caption = PL1.Retorno2
                '------------------------------------------------------------------------------------------------------------------------
            Case 2
                '------------------------------------------------------------------------------------------------------------------------
                ' - REMAG
                txREMAG.Text = PL1.Retorno1
                '------------------------------------------------------------------------------------------------------------------------
            Case 3
                '------------------------------------------------------------------------------------------------------------------------
                ' - RAIS
                txRais.Text = PL1.Retorno1
                '------------------------------------------------------------------------------------------------------------------------
            Case 4
                '------------------------------------------------------------------------------------------------------------------------
                ' - REMAG do retorno
                txRetREMAG.Text = PL1.Retorno1
                '------------------------------------------------------------------------------------------------------------------------
            Case 5
                '------------------------------------------------------------------------------------------------------------------------
                ' - Filiais
                txCodEmpresa.Text = PL1.Retorno1
                '------------------------------------------------------------------------------------------------------------------------
            Case 6
                '------------------------------------------------------------------------------------------------------------------------
                ' - Filiais
                txNroFilial.Text = PL1.Retorno1
                '------------------------------------------------------------------------------------------------------------------------
            Case 7
                '------------------------------------------------------------------------------------------------------------------------
                ' - Encamihamentos
                txCodEncam.Text = PL1.Retorno1
                lblEncaminhamento.Caption = PL1.Retorno2
                '------------------------------------------------------------------------------------------------------------------------
            Case 8
                ' - Cadastro de Médicos
                If Status = True Then
                    ' Retorno1 is the CRM number and Retorno2 the doctor's name.
                    txtNroCRM.Text = PL1.Retorno1
                    txtNomeMedico.Text = PL1.Retorno2
                Else
                    txtNroCRM.Text = ""
                    txtNomeMedico.Text = ""
                End If
            Case 9
                '------------------------------------------------------------------------------------------------------------------------
                ' - Código Anterior do Motivo do Afastamento
                txESCodMotivoAnterior.Text = PL1.Retorno1
                lbESCodMotivoAnterior.Caption = PL1.Retorno2

            Case 10
                ' - Tipo de Movimento
                txTipoMovimento.Text = PL1.Retorno1
                lblTipoMovimento.Caption = PL1.Retorno2
            ' For the process list, the text shown in the box comes from Retorno2, not Retorno1.
            Case 11
                ' - Processo Judicial
                txProcesso.Text = PL1.Retorno2

        End Select

    End Sub

    ''' <summary>
    ''' Runs when the process pick list (index 11) is closed without a choice while a process
    ''' number is shown. txProcesso cannot be typed in, so this is where the number is taken
    ''' away: the user is asked, and Yes clears it. Returns the answer.
    ''' </summary>
    Private Function Comum() As Integer
        Comum = VBLibrary.VB6Methods.MsgBox6("Deseja retirar o nro. do processo " & txProcesso.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Processo")
        ' Any answer other than Yes leaves the number in place.
        If Comum = MsgBoxResult.Yes Then
            txProcesso.Text = ""
        End If
    End Function

    ''' <summary>
    ''' Pick-list errors are passed on with their code and description and the fixed values shown;
    ''' Tipo and OndeOcorreu are not forwarded.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    End Sub


    ''' <summary>
    ''' A change of company, including one made by pick-list index 5, empties the branch number so
    ''' it must be chosen again.
    ''' </summary>
    Private Sub txCodEmpresa_Change() Handles txCodEmpresa.Change

        txNroFilial.Text = ""

    End Sub

    ''' <summary>
    ''' Return dates are inclusive of the first day. Type 04 adds 119 days, so a start on day 1
    ''' returns on day 120. Type 12 adds 59 (60 days), type 13 adds 4 (5 days) and type 23 adds 14
    ''' (15 days). Nothing is written until the start date is a valid date. The write raises
    ''' txeDataRetorno_Change.
    ''' </summary>
    Private Sub txeData_Change() Handles txeData.Change
        ' - acrescentar dias ao retorno
        If txTipoAfastamento.Text = "04" Then
            If VBLibrary.VB6Methods.IsDate6(txeData.FormattedText) Then txeDataRetorno.Text = VBLibrary.VB6VariantMethods.DateAdd6("d", 119, txeData.FormattedText)
        End If
        If txTipoAfastamento.Text = "12" Then
            If VBLibrary.VB6Methods.IsDate6(txeData.FormattedText) Then txeDataRetorno.Text = VBLibrary.VB6VariantMethods.DateAdd6("d", 59, txeData.FormattedText)
        End If
        If txTipoAfastamento.Text = "13" Then
            If VBLibrary.VB6Methods.IsDate6(txeData.FormattedText) Then txeDataRetorno.Text = VBLibrary.VB6VariantMethods.DateAdd6("d", 4, txeData.FormattedText)
        End If
        If txTipoAfastamento.Text = "23" Then
            If VBLibrary.VB6Methods.IsDate6(txeData.FormattedText) Then txeDataRetorno.Text = VBLibrary.VB6VariantMethods.DateAdd6("d", 14, txeData.FormattedText)
        End If
    End Sub


    ''' <summary>
    ''' Only for type 04, and only while no valid stability end date exists, is the end computed. It
    ''' uses the union code of P_hafCodPessoa: with a stability of 150 days it is the birth date
    ''' plus 149. A count of zero or less writes nothing, and an existing end date is never
    ''' overwritten here.
    ''' </summary>
    Private Sub txeDataParto_Change() Handles txeDataParto.Change
        Dim Cod As String = ""
        Dim lEstabEventoParto As Short = 0
        If txTipoAfastamento.Text = "04" Then
            If Not VBLibrary.VB6Methods.IsDate6(txeDataFimEstabil.FormattedText) Then
                If VBLibrary.VB6Methods.IsDate6(txeDataParto.FormattedText) Then
                    Cod = CR77Lib.oModObj.CR_f76GetCodSindicato(P_hafCodPessoa)
                    lEstabEventoParto = CR77Lib.oModObj.CR_fGetEstabilSindicato(Cod)
                    If lEstabEventoParto > 0 Then
                        txeDataFimEstabil.Text = VBLibrary.VB6VariantMethods.DateAdd6("d", lEstabEventoParto - 1, txeDataParto.FormattedText)
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' A valid return date fills the return REMAG code from the mode-2 lookup, but only while that
    ''' box is blank, so a code already entered is kept.
    ''' </summary>
    Private Sub txeDataRetorno_Change() Handles txeDataRetorno.Change
        Dim Cod As String = ""
        Dim insMed As String = ""
        Dim cnpjMed As String = ""

        ' - Data de Fim de Estabilidade
        If VBLibrary.VB6Methods.IsDate6(txeDataRetorno.FormattedText) Then
            If Trim(txRetREMAG.Text) = "" Then
                Call CR77Lib.oModObj.CR_fGetCodLegalAfast(txTipoAfastamento.Text, Cod, insMed, cnpjMed, 2)
                txRetREMAG.Text = Cod
            End If
        End If

        ' - fim de establidade (auxilio doenção acidentario)
        If txTipoAfastamento.Text = "03" Then
            ' For type 03 with no valid end date yet, stability ends one year after the return
            ' date. This happens once the value read from the box has eight characters. For
            ' example, a return on a given day yields the same day and month of the next year.
            If Not VBLibrary.VB6Methods.IsDate6(txeDataFimEstabil.FormattedText) Then
                If VBLibrary.VB6Methods.Len6(CRLib80.CRBiblioteca.GetTextBoxValue(txeDataRetorno)) = 8 Then
                    txeDataFimEstabil.Text = VBLibrary.VB6VariantMethods.DateAdd6("yyyy", 1, txeDataRetorno.FormattedText)
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' The return-date mask is cleared and set back to the day/month/year pattern each time the
    ''' start-date box gets focus, before txeData_Change may write a computed date into it.
    ''' </summary>
    Private Sub txeData_GotFocus() Handles txeData.GotFocus
        txeDataRetorno.Mask = ""
        txeDataRetorno.Mask = "##/##/####"
    End Sub

    Private Sub txObservacao_Change() Handles txObservacao.Change


        '--------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Both InitializeComponent and the control-array setup run here, so the arrays that PL1_Change
    ''' indexes exist before any handler can fire.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        opESMSindInfoOnus = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opESMSindInfoOnus_000, opESMSindInfoOnus_001, opESMSindInfoOnus_002})
        cmdPlst1 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst1_011, cmdPlst1_009, cmdPlst1_010, cmdPlst1_008, cmdPlst1_000, cmdPlst1_005, cmdPlst1_006, cmdPlst1_001, cmdPlst1_007, cmdPlst1_004, cmdPlst1_003, cmdPlst1_002})
        opAltMotivo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAltMotivo_002, opAltMotivo_001, opAltMotivo_000})
        opESCessaoRespRemun = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opESCessaoRespRemun_001, opESCessaoRespRemun_000})
        opESMEIndRemunCargo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opESMEIndRemunCargo_001, opESMEIndRemunCargo_000})
        opCidPendInd = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opCidPendInd_000, opCidPendInd_001})
        opESTpAcidenteTransito = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opESTpAcidenteTransito_002, opESTpAcidenteTransito_001, opESTpAcidenteTransito_000})
        Me.ObjectIsInitializing = False
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The base Dispose sits in Finally so it runs even if disposing the component container
        ' throws.
        Try
            ' The container is disposed only on explicit disposal and only when it was created.
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
End Class
