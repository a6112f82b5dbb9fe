' Lets a user pick one equipment item for a risk, either editing an existing entry or adding a new
' one, and hands the result back through fields of O_SAU. Form_Load reads the mode and, in edit
' mode, the current values from O_SAU. cmdPLst_Click sets up the shared picklist PL1, and
' PL1_Change copies the chosen row into the text boxes and resizes the form by the equipment
' classification. The toolbar closes the form, and Form_Unload writes the values back only when
' the close was not a cancel, so lfCancela links the toolbar handler to the unload step.
Imports VBLibrary

Partial Friend Class f76MapaRiscoEquipIndiv
    ''' <summary>
    ''' Cancel flag shared by the toolbar handler and Form_Unload. SAI and CANCELA set it to True
    ''' (stored as -1 in this Short), and Form_Load resets it to 0. When it is nonzero, Form_Unload
    ''' skips the write-back and sets O_sreCodRetorno to False.
    ''' </summary>
    Dim lfCancela As Short

    ' Prefix of the routine names (cStrModulo) of this form.
    Private Const C_Modulo As String = "f76MapaRiscoEquipIndiv."

    ''' <summary>
    ''' Each group of three option buttons holds one tri-state answer. Form_Load selects a button by
    ''' using the stored O_SAU value as the array index, and Form_Unload maps the selected index
    ''' back to 0, 1 or 2.
    ''' </summary>
    Public opESEficacia As VB6ControlArray(Of VB6OptionButton)
    Public opESReqEPIMedProtecao As VB6ControlArray(Of VB6OptionButton)
    Public opESReqEPICodFuncionamento As VB6ControlArray(Of VB6OptionButton)
    Public opESReqEPIUsoIninterrupto As VB6ControlArray(Of VB6OptionButton)
    Public opESReqEPIPrazoValidade As VB6ControlArray(Of VB6OptionButton)
    Public opESReqEPIPeriodoTroca As VB6ControlArray(Of VB6OptionButton)
    Public opESReqEPIHigienizacao As VB6ControlArray(Of VB6OptionButton)
    Public cmdPlst As VB6ControlArray(Of VB6CommandButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        opESEficacia = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opESEficacia_000, opESEficacia_002, opESEficacia_001})
        opESReqEPIMedProtecao = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opESReqEPIMedProtecao_000, opESReqEPIMedProtecao_002, opESReqEPIMedProtecao_001})
        opESReqEPICodFuncionamento = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opESReqEPICodFuncionamento_001, opESReqEPICodFuncionamento_002, opESReqEPICodFuncionamento_000})
        opESReqEPIUsoIninterrupto = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opESReqEPIUsoIninterrupto_000, opESReqEPIUsoIninterrupto_002, opESReqEPIUsoIninterrupto_001})
        opESReqEPIPrazoValidade = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opESReqEPIPrazoValidade_000, opESReqEPIPrazoValidade_002, opESReqEPIPrazoValidade_001})
        opESReqEPIPeriodoTroca = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opESReqEPIPeriodoTroca_001, opESReqEPIPeriodoTroca_002, opESReqEPIPeriodoTroca_000})
        opESReqEPIHigienizacao = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opESReqEPIHigienizacao_000, opESReqEPIHigienizacao_002, opESReqEPIHigienizacao_001})
        cmdPlst = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdPlst_001, cmdPlst_002})
        Me.ObjectIsInitializing = False
    End Sub

#Region "Métodos Privados"
    ''' <summary>
    ''' Configures the shared picklist PL1 for the button clicked and opens it. Index 1 lists
    ''' equipment and index 2 lists equipment types, matching the Indice cases that PL1_Change
    ''' handles. The hourglass set here is reset in PL1_Change or PL1_TrapError.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim ssSql As String = ""

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Indice = Index

        Select Case Index
            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crpLstModelo
                PL1.Titulo = "Equipamentos"

                ' With no type chosen, the list covers every non-disposable equipment item of
                ' company P_EmpEquip and shows its type. Once a type is set, the list is narrowed
                ' to that type and joined to the manufacturer table on company and manufacturer
                ' code, so it can show the CA number and manufacturer name.
                If Trim(txTipEquip.Text) = "" Then
                    PL1.Campo1 = "eqiCodEquipamento"
                    PL1.Campo2 = "eqiDenominacao"
                    PL1.Campo3 = "eqiTipoEquipamento"
                    PL1.TituloCol3 = "Tipo Equipamento"
                    ' Single quotes are doubled so the value stays inside its quoted SQL literal;
                    ' for example A'B becomes 'A''B'. The type code below is treated the same way.
                    PL1.Sql = "EQUIPAMENTO WHERE eqiCodEmpresa=" & Chr(39) & Replace(P_EmpEquip, "'", "''") & Chr(39) & " and eqiEquipDescartavel = 0"
                Else
                    PL1.Campo1 = "eqiCodEquipamento"
                    PL1.Campo2 = "eqiDenominacao"
                    PL1.Campo3 = "eqiNroCA"
                    PL1.Campo4 = "feqRazaoSocial"
                    PL1.TituloCol3 = "Nro. CA"
                    PL1.TituloCol4 = "Fabricante"

                    ssSql = "EQUIPAMENTO, SAU_FABR_EQUIP WHERE eqiCodEmpresa=" & Chr(39) & Replace(P_EmpEquip, "'", "''") & Chr(39)
                    ssSql = ssSql & " AND eqiTipoEquipamento = " & Chr(39) & Replace(txTipEquip.Text, "'", "''") & Chr(39) & " and eqiEquipDescartavel = 0"
                    ssSql = ssSql & " AND eqiCodEmpresa = feqCodEmpresa"
                    ssSql = ssSql & " AND eqiCodFabricante = feqCodFabricante"

                    PL1.Sql = ssSql

                End If

                PL1.SqlOrdCod = "ORDER BY eqiCodEquipamento ASC"
                PL1.SqlOrdAlfa = "ORDER BY eqiDenominacao ASC"
            Case 2
                '*************************************************************'
                '(1)Preenchimento do tipo de picklist                        ' Tabela
                '*************************************************************'
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crpLstTabela
                '*************************************************************'
                '(2)Titulo que aparece no topo da picklist                   '
                '*************************************************************'
                PL1.Titulo = "Tipos de Equipamentos"
                '*************************************************************'
                '(3)Consulta Sql da picklist                                 '
                '*************************************************************'
                PL1.Sql = "TPEQUIP"
        End Select

        ' Runs for any Index; for values other than 1 and 2, this method does no list-specific
        ' setup before opening.
        PL1.Ativa()
    End Sub
#End Region

#Region "Eventos de Controle da Barra de Ferramentas"

    ''' <summary>
    ''' Only SAI, SALVA and CANCELA act; INCLUI, EDITA and EXCLUI fall through to Sair and only
    ''' restore the cursor. SAI and CANCELA mark the close as a cancel. SALVA closes without setting
    ''' the flag, so Form_Unload writes the values back.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
        Const cStrModulo As String = C_Modulo & "CRTBAR1_Clicado"

        On Error GoTo TrataErro
        Select Case Button.Key
            Case "SAI"
                lfCancela = True
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI", "EDITA", "EXCLUI"


            ' Saving requires an equipment code. When it is blank, the form stays open and focus
            ' moves to a picklist button so the user can choose one.
            Case "SALVA"

                'VALIDA CAMPOS OBRIGATORIOS
                If Trim(txCodEquipamento.Text) = "" Then
                    oErr.CR_Msg(24, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Crítica")
                    cmdPlst(2).SetFocus()
                    Exit Sub
                End If

                VB6Methods.Unload6(Me)
                Exit Sub

            Case "CANCELA"
                lfCancela = True
                VB6Methods.Unload6(Me)
                Exit Sub
        End Select
Sair:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Any runtime error in the handler is shown, and execution resumes at Sair so the pointer is
' reset.
TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Operação", 0)
        Resume Sair
    End Sub

#End Region

#Region "Eventos de Controle do Form"
    Private Sub Form_Load() Handles MyBase.Load
        Const cStrModulo As String = C_Modulo & "Form_Load"

        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        ' Centers the form; for example, with a 9000-wide screen and a 6000-wide form, Left =
        ' (9000 - 6000) / 2 = 1500.
        Me.Top = (VisualBasic6_Support.Screen6.Height - Me.Height) / 2
        Me.Left = (VisualBasic6_Support.Screen6.Width - Me.Width) / 2

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0001100")

        lblTipoEquipamento.Caption = ""

        ' Mode 0 edits an existing entry: both picklist buttons are disabled so the equipment and
        ' type stay fixed, and every field is filled from O_SAU. Mode 1 starts empty. Any other
        ' mode leaves the controls as designed.
        If O_SAU.O_sreModoOperacao = 0 Then 'Altera Equipamento
            Me.Caption = "Edita Equipamentos Por Risco"
            cmdPlst(2).Enabled = False
            cmdPlst(1).Enabled = False

            txTipEquip.Text = O_SAU.O_sreTipoEquipamento
            lblTipoEquipamento.Caption = oModObj.CR_fGetDescrCarac("TPEQUIP", txTipEquip.Text)

            txCodEquipamento.Text = O_SAU.O_sreCodEquipamento
            txDenom.Text = O_SAU.O_sreDenomEquip
            txNroCA.Text = O_SAU.O_sreNroCaEpi

            ' Each stored answer is used directly as the array index, so it must be one of the
            ' values Form_Unload writes (0, 1 or 2).
            opESEficacia(O_SAU.O_sreESEficacia).Value = True     'Eficácia do equipamento
            opESReqEPIMedProtecao(O_SAU.O_sreMedProt).Value = True  'Requer medidas de proteção individual?
            opESReqEPICodFuncionamento(O_SAU.O_sreCondFunc).Value = True 'Requer condições de funcionamento?
            opESReqEPIPrazoValidade(O_SAU.O_srePrzValid).Value = True    'Requer prazo de validade?
            opESReqEPIPeriodoTroca(O_SAU.O_srePerTroca).Value = True    'Requer periodicidade de troca?
            opESReqEPIHigienizacao(O_SAU.O_sreHigien).Value = True      'Requer higienização?
            opESReqEPIUsoIninterrupto(O_SAU.O_sreUsoInit).Value = True      'Requer Uso Ininterrupto?

            'Visualizo quadros de requisitos do EPI 
            If oModObj.CR_fGetCodPteCarac("TPEQUIP", txTipEquip.Text, 0) = "1" Then 'Se tipo de equipamento é equipamento de proteção individual
                frESRequisitosEPI.Visible = True 'Visualizo quadros de requisitos atendidos
                ' Heights 5100 and 3615 are the same pair PL1_Change uses, so the layout after a
                ' pick matches the layout on load.
                Me.Height = 5100
            Else
                frESRequisitosEPI.Visible = False 'Reviso o formulário
                Me.Height = 3615
                ' Type code "1" shows the requirements frame. Code "2" keeps the efficacy frame.
                ' Any other code hides the efficacy frame until PL1_Change makes it visible
                ' again.
                If oModObj.CR_fGetCodPteCarac("TPEQUIP", txTipEquip.Text, 0) <> "2" Then 'se não for equipamento de proteção coletiva
                    frEficEquip.Visible = False 'Oculto o quadro de eficácia do equipamento
                End If
            End If
        ElseIf O_SAU.O_sreModoOperacao = 1 Then 'Inclui Equipamento
            Me.Caption = "Inclui Equipamentos por Risco"
            cmdPlst(2).Enabled = True
            cmdPlst(1).Enabled = True

            txTipEquip.Text = ""
            txCodEquipamento.Text = ""
            txDenom.Text = ""
            txNroCA.Text = ""

            ' In include mode, only the requirement answers default to index 0, and the efficacy
            ' group is left as designed. The requirements frame starts hidden until a pick in
            ' PL1_Change classifies the equipment.
            opESReqEPIMedProtecao(0).Value = True  'Requer medidas de proteção individual?
            opESReqEPICodFuncionamento(0).Value = True 'Requer condições de funcionamento?
            opESReqEPIPrazoValidade(0).Value = True    'Requer prazo de validade?
            opESReqEPIPeriodoTroca(0).Value = True    'Requer periodicidade de troca?
            opESReqEPIHigienizacao(0).Value = True      'Requer higienização?
            opESReqEPIUsoIninterrupto(0).Value = True      'Requer Uso Ininterrupto?

            frESRequisitosEPI.Visible = False 'Reviso o formulário

            Me.Height = 3615 'FormSemRequisitosEPI
        End If

        ' Cleared here, so any unload not preceded by SAI or CANCELA writes the values back.
        lfCancela = False
    End Sub

    ''' <summary>
    ''' Passes the result back through O_SAU: the equipment code, the CA number and the seven
    ''' tri-state answers are written, and O_sreCodRetorno is set to True. The type and denomination
    ''' are not written back.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Const cStrModulo As String = C_Modulo & "Form_Unload"

        If lfCancela Then
            O_SAU.O_sreCodRetorno = False
        Else
            O_SAU.O_sreCodEquipamento = Me.txCodEquipamento.Text

            O_SAU.O_sreNroCaEpi = Me.txNroCA.Text

            ' Each group maps to 0 or 1 when that index is selected, and to 2 otherwise, so a
            ' group with no button selected also returns 2.
            If Me.opESEficacia(0).Value = True Then
                O_SAU.O_sreESEficacia = 0
            ElseIf Me.opESEficacia(1).Value = True Then
                O_SAU.O_sreESEficacia = 1
            Else
                O_SAU.O_sreESEficacia = 2
            End If

            If Me.opESReqEPIMedProtecao(0).Value = True Then
                O_SAU.O_sreMedProt = 0
            ElseIf Me.opESReqEPIMedProtecao(1).Value = True Then
                O_SAU.O_sreMedProt = 1
            Else
                O_SAU.O_sreMedProt = 2
            End If

            If Me.opESReqEPICodFuncionamento(0).Value = True Then
                O_SAU.O_sreCondFunc = 0
            ElseIf Me.opESReqEPICodFuncionamento(1).Value = True Then
                O_SAU.O_sreCondFunc = 1
            Else
                O_SAU.O_sreCondFunc = 2
            End If

            If Me.opESReqEPIPrazoValidade(0).Value = True Then
                O_SAU.O_srePrzValid = 0
            ElseIf Me.opESReqEPIPrazoValidade(1).Value = True Then
                O_SAU.O_srePrzValid = 1
            Else
                O_SAU.O_srePrzValid = 2
            End If

            If Me.opESReqEPIPeriodoTroca(0).Value = True Then
                O_SAU.O_srePerTroca = 0
            ElseIf Me.opESReqEPIPeriodoTroca(1).Value = True Then
                O_SAU.O_srePerTroca = 1
            Else
                O_SAU.O_srePerTroca = 2
            End If

            If Me.opESReqEPIHigienizacao(0).Value = True Then
                O_SAU.O_sreHigien = 0
            ElseIf Me.opESReqEPIHigienizacao(1).Value = True Then
                O_SAU.O_sreHigien = 1
            Else
                O_SAU.O_sreHigien = 2
            End If

            If Me.opESReqEPIUsoIninterrupto(0).Value = True Then
                O_SAU.O_sreUsoInit = 0
            ElseIf Me.opESReqEPIUsoIninterrupto(1).Value = True Then
                O_SAU.O_sreUsoInit = 1
            Else
                O_SAU.O_sreUsoInit = 2
            End If

            O_SAU.O_sreCodRetorno = True
        End If
    End Sub

#End Region

#Region "Eventos de Controle da PickList"


    ''' <summary>
    ''' Receives the picklist's result. When Status is False, only the cursor is restored and the
    ''' fields stay unchanged. Indice 1 fills the equipment fields; Indice 2 fills the type and
    ''' repeats the layout step of Form_Load.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        Const cStrModulo As String = C_Modulo & "PL1_Change"

        Dim sTemp As String = ""

        If Status = False Then
            MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If


        Select Case Indice
            Case 1
                txCodEquipamento.Text = PL1.Retorno1
                txDenom.Text = PL1.Retorno2

                ' sTemp goes into the CA field whether the lookup succeeds or not, so a failed
                ' lookup shows whatever the call left in sTemp (empty if it set nothing).
                If oModObj.CR_fGetRegEquip(P_EmpEquip, txCodEquipamento.Text, sTemp) Then  'Passa empresa do equipamento padrão
                    txNroCA.Text = sTemp
                Else
                    txNroCA.Text = sTemp
                End If

                txNroCA.SetFocus()

                'Verifico se o equipamento da PL é equipamento de proteção individual
                frEficEquip.Visible = True
                ' Here the classification comes from the chosen equipment itself, not from its
                ' type. The efficacy frame is shown first and then hidden only when the code is
                ' neither "1" nor "2", and the classification may be queried twice.
                If oModObj.CR_f77GetEquipamentoEpiEpc(P_EmpEquip, txCodEquipamento.Text) = "1" Then 'equipamento de proteção individual
                    frESRequisitosEPI.Visible = True 'Visualizo quadros de requisitos atendidos
                    Me.Height = 5100
                Else
                    frESRequisitosEPI.Visible = False 'Reviso o formulário
                    Me.Height = 3615
                    If oModObj.CR_f77GetEquipamentoEpiEpc(P_EmpEquip, txCodEquipamento.Text) <> "2" Then 'se não for equipamento de proteção coletiva
                        frEficEquip.Visible = False 'Oculto o quadro de eficácia do equipamento
                    End If
                End If

            Case 2
                txTipEquip.Text = PL1.Retorno1
                lblTipoEquipamento.Caption = PL1.Retorno2

                'Refaço o trecho do Load
                'Verifico se o tipo de equipamento é equipamento de proteção individual
                frEficEquip.Visible = True
                ' Same rule as Form_Load, applied to the newly chosen type. "1" shows the
                ' requirements at height 5100, "2" keeps only the efficacy frame at 3615, and any
                ' other code hides both.
                If oModObj.CR_fGetCodPteCarac("TPEQUIP", txTipEquip.Text, 0) = "1" Then 'Se tipo de equipamento é equipamento de proteção individual
                    frESRequisitosEPI.Visible = True 'Visualizo quadros de requisitos atendidos
                    Me.Height = 5100
                Else
                    frESRequisitosEPI.Visible = False 'Reviso o formulário
                    Me.Height = 3615 'FormSemRequisitosEPI
                    If oModObj.CR_fGetCodPteCarac("TPEQUIP", txTipEquip.Text, 0) <> "2" Then 'se não for equipamento de proteção coletiva
                        frEficEquip.Visible = False 'Oculto o quadro de eficácia do equipamento
                    End If
                End If


        End Select

        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

#End Region

    ''' <summary>
    ''' Shows picklist errors and restores the default pointer, since cmdPLst_Click leaves the
    ''' hourglass on.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Const cStrModulo As String = C_Modulo & "PL1_TrapError"

        oErr.CR_TrataErros(CodErro, Descricao, MsgBoxStyle.Critical, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
    End Sub
End Class
