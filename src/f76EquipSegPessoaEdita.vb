' Edits one equipment-per-person record in three modes read from O_SAU on load: edit, include, or
' new delivery. PL1 picklist lookups fill the equipment or equipment-type fields: cmdPLst_Click
' configures and starts a lookup, and PL1_Change copies the chosen row back according to the
' index. The lfCancela flag links the toolbar handler to Form_Unload. Form_Load leaves it True,
' only a passing SALVA sets it to 0, and Form_Unload then either writes the fields back to O_SAU
' or just sets a zero return code.
Imports VBLibrary
Imports VBLibrary.VBRUN

Partial Friend Class f76EquipSegPessoaEdita
    Inherits VB6Form

    ''' <summary>
    ''' Nonzero means the form closes without saving. Assigning True to this Short stores -1, which
    ''' Form_Unload reads as nonzero.
    ''' </summary>
    Private lfCancela As Short

    ''' <summary>
    ''' Code uses indices 1 (equipment lookup) and 2 (equipment-type lookup).
    ''' </summary>
    Public cmdPlst As VB6ControlArray(Of VB6CommandButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlst = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdPlst_002, cmdPlst_001})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Sets the hourglass pointer (11), which PL1_Change or PL1_TrapError restores. Index 1 lists
    ''' the company's non-disposable equipment. When a type is already chosen, that list is joined
    ''' with the manufacturer table and filtered by the type. Index 2 lists the equipment-type
    ''' table.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        Dim sSQL As String = ""

        Me.MousePointer = 11

        'Joga os dados para o objeto de Picklist
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        ' The index is echoed back in PL1_Change so the result lands in the right fields.
        PL1.Indice = Index

        Select Case Index
            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPicklist
                PL1.Titulo = "Equipamentos"

                If Trim(txTipEquip.Text) = "" Then
                    PL1.Campo1 = "eqiCodEquipamento"
                    PL1.Campo2 = "eqiDenominacao"
                    PL1.Campo3 = "eqiNroCA"
                    PL1.TituloCol3 = "Nro. CA"
                    PL1.Campo4 = "eqiTipoEquipamento"
                    PL1.TituloCol4 = "Tipo Equipamento"
                    ' Single quotes are doubled so the company code cannot end the SQL literal
                    ' early.
                    PL1.Sql = "EQUIPAMENTO WHERE eqiCodEmpresa='" & Replace(CR77Lib.P_EmpEquip, "'", "''") & "' and eqiEquipDescartavel = 0"
                Else
                    PL1.Campo1 = "eqiCodEquipamento"
                    PL1.Campo2 = "eqiDenominacao"
                    PL1.Campo3 = "eqiNroCA"
                    PL1.Campo4 = "feqRazaoSocial"
                    PL1.TituloCol3 = "Nro. CA"
                    PL1.TituloCol4 = "Fabricante"
                    sSQL = "EQUIPAMENTO, SAU_FABR_EQUIP WHERE eqiCodEmpresa='" & Replace(CR77Lib.P_EmpEquip, "'", "''") & "'"
                    sSQL = sSQL & " AND eqiTipoEquipamento = '" & Replace(Me.txTipEquip.Text, "'", "''") & "' and eqiEquipDescartavel = 0"
                    ' Both join conditions match equipment to its manufacturer within the same
                    ' company.
                    sSQL = sSQL & " AND eqiCodEmpresa = feqCodEmpresa"
                    sSQL = sSQL & " AND eqiCodFabricante = feqCodFabricante"
                    PL1.Sql = sSQL
                End If
                ' The picklist can sort by code or by name.
                PL1.SqlOrdCod = "ORDER BY eqiCodEquipamento ASC"
                PL1.SqlOrdAlfa = "ORDER BY eqiDenominacao ASC"
            Case 2
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crTabela
                PL1.Titulo = "Tipos de Equipamentos"
                PL1.Sql = "TPEQUIP"
        End Select

        ' Ativa pesquisa
        PL1.Ativa()

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Trata_Erro
        Select Case Button.Key

            ' Setting lfCancela before unloading makes Form_Unload skip the write-back.
            Case "SAI"

                lfCancela = True
                VB6Methods.Unload6(Me)
                Exit Sub

            ' These keys do nothing here and fall through to Finaliza.
            Case "INCLUI", "EDITA", "EXCLUI"

            ' Checks code, date, quantity, then return date, in that order. Each failure shows
            ' message 24, focuses the field and exits without unloading, so the form stays open.
            Case "SALVA"

                ' Consiste preenchimento do código
                If Trim(txCodEquipamento.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(24, vbInformation, "Crítica")
                    cmdPlst(1).SetFocus()
                    Exit Sub
                End If

                If Not CR77Lib.oLib.CR_fIsDate(txeData.FormattedText()) Then
                    CR77Lib.oErr.CR_Msg(24, vbInformation, "Crítica")
                    txeData.SetFocus()
                    Exit Sub
                End If

                If Not VB6Methods.IsNumeric6(Trim(txQuantidade.Text)) Then
                    CR77Lib.oErr.CR_Msg(24, vbInformation, "Crítica")
                    txQuantidade.SetFocus()
                    Exit Sub
                End If

                ' The return date is optional and is validated only when something was typed.
                If txeDataDevolucao.Text <> "" Then
                    If Not CR77Lib.oLib.CR_fIsDate(txeDataDevolucao.FormattedText()) Then
                        CR77Lib.oErr.CR_Msg(24, vbInformation, "Crítica")
                        txeDataDevolucao.SetFocus()
                        Exit Sub
                    End If
                End If


                ' Zero tells Form_Unload to copy the fields into O_SAU.
                lfCancela = 0
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "CANCELA"

                lfCancela = True

                VB6Methods.Unload6(Me)
                Exit Sub

        End Select
' Reached after an error or after a key that has no action; it restores the pointer.
Finaliza:
        Me.MousePointer = vbDefault

        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume Finaliza

    End Sub

    ''' <summary>
    ''' Runs before the user sees the form and fills it according to the mode.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call CR77Lib.setaHelpContextID(Me)
        Me.Icon = CType(CR77LibView.FMDI, VB6Form).Icon

        ' Centraliza formulário
        Me.Top = (VisualBasic6_Support.Screen6.Height - Me.Height) / 2
        ' Centers the form. For example, a screen 9000 high with a form 3000 high gives Top =
        ' 3000.
        Me.Left = (VisualBasic6_Support.Screen6.Width - Me.Width) / 2

        ' Estrutura os botões
        CRTBAR1.CR_MostraTitulo((CR77LibLogin.HSIS.MostraTituloTBar))
        CRTBAR1.CR_SetBarra("0001100")

        ' Limpa labels
        lblTipoEquipamento.Caption = ""

        txQuantidade.Locked = False
        ' Edit mode disables both pickers and the date, so the user cannot change the record's
        ' equipment or date, only the other fields.
        If O_SAU.P_eqpModoOperacao = 0 Then
            ' Edição
            Me.Caption = "Edita Equipamentos Por Colaborador"

            ' Bloqueia componentes
            cmdPlst(1).Enabled = (False)
            cmdPlst(2).Enabled = (False)

            ' Joga valores para os campos da tela
            txTipEquip.Text = O_SAU.P_eqpTipoEquipamento
            lblTipoEquipamento.Caption = O_SAU.P_eqpDenomTipoEquipamento
            txeData.Enabled = (False)
            txCodEquipamento.Text = O_SAU.P_eqpCodEquipamento
            txDenom.Text = O_SAU.P_eqpDenominacao
            txeData.Text = O_SAU.P_eqpData
            txRecibo.Text = O_SAU.P_eqpRecibo
            ' Shows two decimals with a thousands separator. For example, 1234.5 becomes
            ' "1,234.50" in a US locale.
            txQuantidade.Text = VB6Methods.Format6(O_SAU.P_eqpQuantidade, "###,##0.00", 0, 0)
            txeDataDevolucao.Text = O_SAU.P_eqpDataDevolucao
            ' For this custom installation, quantity cannot be edited in edit mode.
            If CR77LibLogin.HSIS.CustomID = "CST0178" Then
                txQuantidade.Locked = True
            End If

        ElseIf O_SAU.P_eqpModoOperacao = 1 Then
            ' Inclusão
            Me.Caption = "Inclui Equipamentos por Colaborador"
            ' Habilita/desabilita
            cmdPlst(1).Enabled = (True)
            cmdPlst(2).Enabled = (True)
            txeData.Enabled = (True)
            txCodEquipamento.Text = ""
            txDenom.Text = ""
            txeData.Text = ""
            txRecibo.Text = ""
            txQuantidade.Text = ""
        ElseIf O_SAU.P_eqpModoOperacao = 2 Then
            ' Nova entrega
            Me.Caption = "Inclui Equipamentos por Colaborador"
            ' Habilita/desabilita
            cmdPlst(1).Enabled = (True)
            cmdPlst(2).Enabled = (True)

            ' Joga no campo certo
            txTipEquip.Text = O_SAU.P_eqpTipoEquipamento
            lblTipoEquipamento.Caption = O_SAU.P_eqpDenomTipoEquipamento

            ' A new delivery keeps the same equipment but starts with blank date, receipt,
            ' quantity and return date.
            txCodEquipamento.Text = O_SAU.P_eqpCodEquipamento
            txDenom.Text = O_SAU.P_eqpDenominacao
            txeData.Enabled = (True)
            txeData.Text = ""
            txRecibo.Text = ""
            txQuantidade.Text = ""
            txeDataDevolucao.Text = ""
        End If

        ' Pega cancelamento
        lfCancela = True

    End Sub

    ''' <summary>
    ''' If the form was cancelled, it returns only a zero code. Otherwise it writes the fields back.
    ''' CDbl parses the formatted quantity, so "1,234.50" gives 1234.5. The SALVA checks make sure
    ''' it is numeric.
    ''' </summary>
    Private Sub Form_Unload(ByRef cancel As Short) Handles MyBase.Unload

        If lfCancela <> 0 Then
            O_SAU.P_eqpCodRetorno = 0
        Else
            O_SAU.P_eqpCodEquipamento = txCodEquipamento.Text
            O_SAU.P_eqpData = txeData.FormattedText
            O_SAU.P_eqpRecibo = txRecibo.Text
            O_SAU.P_eqpQuantidade = CDbl(txQuantidade.Text)
            If txeDataDevolucao.Text <> "" Then
                O_SAU.P_eqpDataDevolucao = txeDataDevolucao.FormattedText()
            Else
                O_SAU.P_eqpDataDevolucao = ""
            End If
            O_SAU.P_eqpCodRetorno = True

        End If

    End Sub

    ''' <summary>
    ''' A False status means no row was chosen, so only the pointer is reset. Index 2 also sets the
    ''' type that filters the next equipment lookup.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = False Then
            Me.MousePointer = 0
            Exit Sub
        End If
        Select Case Indice

            Case 1
                txCodEquipamento.Text = PL1.Retorno1
                txDenom.Text = PL1.Retorno2
            Case 2
                txTipEquip.Text = PL1.Retorno1
                lblTipoEquipamento.Caption = PL1.Retorno2
        End Select

        Me.MousePointer = 0
    End Sub

    ''' <summary>
    ''' Reports the picklist failure and restores the pointer that cmdPLst_Click set.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
        Me.MousePointer = 0
    End Sub

    Private Sub txeData_GotFocus() Handles txeData.GotFocus
        ' Applies the date mask when the field gets focus.
        txeData.Mask = "##/##/####"

    End Sub

    Private Sub txQuantidade_LostFocus() Handles txQuantidade.LostFocus
        ' Reformats the quantity on leaving the field, so "12" becomes "12.00".
        txQuantidade.Text = VB6Methods.Format6(txQuantidade.Text, "###,##0.00", 0, 0)
    End Sub
End Class
