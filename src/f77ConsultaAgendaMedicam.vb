' Lists the medicines stocked at a chosen pharmacy location and records a quantity of one of them
' as dispensed for a consultation. Choosing a location in the picklist sets the branch and
' location globals and fills the grid through sMostraGrid. Clicking a grid row copies the
' medicine's code, name and stock into globals and moves focus to the quantity box. Editing the
' quantity turns on Grava and Cancela. The save button runs sSalva, which checks the quantity and
' then, in one transaction, updates the consultation's medicine row, adds to today's outgoing
' movement and lowers the stock.
Option Strict Off
Option Explicit On

Partial Friend Class f77ConsultaAgendaMedicam
    Inherits VBLibrary.VB6Form
    ' Componentes de negócio

    Dim oSauMdMv As New oSauMedMovim
    ''' <summary>
    ''' Shared by the grid fill, which walks every record of the location, and by sSalva, which
    ''' reads one medicine and then writes its stock back. Each use sets the company, branch and
    ''' location first.
    ''' </summary>
    Dim oSauMF As New oSauMedFarm
    Dim oSauCsltMd As New o77SauConsMedicam

    ''' <summary>
    ''' Edit state. txQtde_Change sets it to 2 and CANCELA resets it to False. sSalva and
    ''' QueryUnload act only while it is nonzero.
    ''' </summary>
    Dim lfModoEdicao As Short
    ''' <summary>
    ''' Read only in txQtde_Change, where a nonzero value in either this or lfLoading stops the form
    ''' entering edit mode.
    ''' </summary>
    Dim lfTbVz As Short
    Dim lfLoading As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Clears the grid, rewrites the header row and writes one row per record returned for the
    ''' selected company, branch and location, starting at row 1 below the header.
    ''' </summary>
    Private Sub sMostraGrid()

        On Error GoTo SMOSTRAGRID_Erro


        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Clear empties the cell text but keeps the row count, so rows left over from an earlier,
        ' longer list stay as blank rows.
        Me.grComposFarm.Clear()

        sMontaCabec()

        Dim iLin As Short

        With oSauMF
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = P_scmNroFilial
            .CodLotacao = P_scmCodLotacao
            .TotalSet = True
            .MontaSet(P_EmpExMed)
            ' A nonzero Retorno on the first read leaves only the header in the grid.
            If (.Retorno <> 0) Then
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If

            iLin = 1
            ' The loop ends when LeProximo sets Retorno to a nonzero value.
            Do While .Retorno = 0
                Me.grComposFarm.Row = iLin

                Me.grComposFarm.Col = 0 'Código 
                Me.grComposFarm.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                Me.grComposFarm.Text = .CodMedicamento

                Me.grComposFarm.Col = 1 'Medicametno
                Me.grComposFarm.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                Me.grComposFarm.Text = .DenomMedicamento

                Me.grComposFarm.Col = 2 'Tipo de Medicamento
                Me.grComposFarm.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                Me.grComposFarm.Text = .NomeTipoMedicamento

                Me.grComposFarm.Col = 3 'Estoque
                Me.grComposFarm.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightBottom
                ' Stock is shown with a thousands separator and two decimals. grComposFarm_Click
                ' reads this text back with CDbl.
                Me.grComposFarm.Text = VBLibrary.VB6Methods.Format6(.Quantidade, "#,##0.00", 0, 0)

                Me.grComposFarm.Col = 4 'Tipo Quantidade
                Me.grComposFarm.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                Me.grComposFarm.Text = .NomeQtdeMedicamento

                iLin = iLin + 1
                ' Keeps one spare row ahead of the next write. With 20 rows, writing row 19 makes
                ' iLin 20, which is greater than 19, so Rows becomes 21.
                If (iLin > Me.grComposFarm.Rows - 1) Then
                    Me.grComposFarm.Rows = iLin + 1
                End If

                .LeProximo()
            Loop

        End With

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

SMOSTRAGRID_Erro:
        ' When CR_TrataErros returns 5, execution resumes after the failing statement and the fill
        ' goes on. Any other result ends the fill with the default pointer restored.
        Dim ErrorNumber As Short = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If ErrorNumber = 5 Then
            Resume Next
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

    End Sub

    ''' <summary>
    ''' Writes the five column titles into fixed row 0. It runs after every Clear and once on load,
    ''' so its column order must match the one sMostraGrid uses.
    ''' </summary>
    Private Sub sMontaCabec()

        Me.grComposFarm.Row = 0

        Me.grComposFarm.Col = 0
        Me.grComposFarm.Text = "Código"

        Me.grComposFarm.Col = 1
        Me.grComposFarm.Text = "Denominação"

        Me.grComposFarm.Col = 2
        Me.grComposFarm.Text = "Tipo Medicamento"

        Me.grComposFarm.Col = 3
        Me.grComposFarm.Text = "Estoque"

        Me.grComposFarm.Col = 4
        Me.grComposFarm.Text = "Tipo Quantidade"

    End Sub

    ''' <summary>
    ''' Records the typed quantity against the consultation and medicine held in globals. It does
    ''' nothing unless edit mode is on.
    ''' </summary>
    Private Sub sSalva()
        On Error GoTo SSALVA_Erro
        ' Set once the transaction may be open, so the error path rolls back only when there is
        ' work to undo.
        Dim bLocalTrans As Short = False
        Dim QuantidadeAnterior As Double
        ' Salva se modificou os dados na tela

        If lfModoEdicao = False Then
            Exit Sub
        End If

        ' An empty box becomes 0, which then fails the zero check below.
        If Trim(txQtde.Text) = "" Then
            txQtde.Text = 0
        End If


        ' Consistência dos Dados  
        If VBLibrary.VB6Methods.IsNumeric6(Trim(txQtde.Text)) = False Then
            oErr.CR_Msg(24, 64, "Crítica")
            Call txQtde.SetFocus()
            Exit Sub
        End If
        If CDbl(txQtde.Text) = 0 Then
            oErr.CR_Msg(24, 64, "Crítica")
            Call txQtde.SetFocus()
            Exit Sub
        End If
        ' P_scmQuantidade is the stock copied from the grid when the row was clicked, so the limit
        ' is that displayed value.
        If CDbl(txQtde.Text) > P_scmQuantidade Then
            VBLibrary.VB6Methods.MsgBox6("Quantidade especificada não disponível no estoque!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Le o medicamento selecionado
        With oSauMF
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = P_scmNroFilial
            .CodLotacao = P_scmCodLotacao
            .CodMedicamento = P_scmCodMedicamento
            .TotalSet = False
            .MontaSet(P_EmpExMed)
            ' Both 0 and 1 are accepted from this read. The later writes accept any Retorno up to
            ' 2.
            If (.Retorno <> 0 And .Retorno <> 1) Then
                oErr.CR_Msg(.Retorno, 16, "Salva")
                GoTo SSALVA_Erro
            End If
        End With
        ' With BDClasse 2 no BeginTrans, CommitTrans or RollbackTrans is issued, yet bLocalTrans
        ' is still set.
        If HSIS.BDClasse <> 2 Then
            HSIS.BDConexao.BeginTrans()
        End If
        bLocalTrans = True

        ' Atualiza as Consultas desta Medicação
        With oSauCsltMd
            .CodPessoa = P_cslCodPessoa
            .DataConsulta = P_cslDataConsulta
            .HoraConsulta = P_cslHoraConsulta
            .CodMedicamento = P_scmCodMedicamento
            .Quantidade = CDbl(Me.txQtde.Text)
            .BuscaChave()
            .Salva(1)
            If (.Retorno > 2) Then
                oErr.CR_Msg(.Retorno, 16, "Salva")
                GoTo SSALVA_Erro
            End If
        End With

        ' Movimenta o Estoque
        With oSauMdMv
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = P_scmNroFilial
            .CodLotacao = P_scmCodLotacao
            .CodMedicamento = P_scmCodMedicamento
            ' Today's date and operation S are set before BuscaChave, so the lookup targets
            ' today's outgoing row for this medicine.
            .DataRegistro = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
            .Operacao = "S"
            .ValorAquisicao = 0
            ' If the row exists, its earlier quantity is read and the new quantity is added to it.
            ' For example, 2 earlier plus 1,5 typed stores 3,5. The second BuscaChave then selects
            ' Salva(2) for an existing row or Salva(1) for a new one.
            If .BuscaChave() Then
                .TotalSet = False
                .MontaSet(P_EmpExMed)
                QuantidadeAnterior = .QtdeMovimentada
            Else
                QuantidadeAnterior = 0
            End If
            .QtdeMovimentada = QuantidadeAnterior + CDbl(Me.txQtde.Text)
            If .BuscaChave Then
                .Salva(2)
            Else
                .Salva(1)
            End If
            If (.Retorno > 2) Then
                oErr.CR_Msg(.Retorno, 16, "Salva")
                GoTo SSALVA_Erro
            End If
        End With
        ' Atualiza o Estoque
        With oSauMF
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = P_scmNroFilial
            .CodLotacao = P_scmCodLotacao
            .CodMedicamento = P_scmCodMedicamento
            ' Stock moves by the difference between today's earlier outgoing quantity and the new
            ' total, because today's movement row accumulates the quantities. For example, 3
            ' already out and 5 entered gives 3 - 8 = -5. Quantidade still holds the stock read at
            ' the start of the save, so that read must come first.
            .Quantidade += (QuantidadeAnterior - oSauMdMv.QtdeMovimentada)
            .BuscaChave()
            .Salva(2)
            If (.Retorno > 2) Then
                oErr.CR_Msg(.Retorno, 16, "Salva")
                GoTo SSALVA_Erro
            End If
        End With
        If HSIS.BDClasse <> 2 Then
            HSIS.BDConexao.CommitTrans()

        End If
        ' The audit entry records branch, location, medicine and today's date for the change.
        oAudit.CR_Registra("Consulta/Medicamentos/Histórico/Manutenção/Filial: " & CStr(P_scmNroFilial) & _
                            " Lotação: " & P_scmCodLotacao & _
                             " Medicam.:" & CStr(P_scmCodMedicamento) & _
                             " Data: " & VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0))
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBAltera) 'Para nao alterarr novamente o mesmo registro

        Exit Sub

' Reached both from runtime errors and from the GoTo after a failed Retorno check.
SSALVA_Erro:
        ' A GoTo from a Retorno check arrives with Err.Number 0 and its message already shown, so
        ' only runtime errors are reported here.
        If Err.Number <> 0 Then
            Call oErr.CR_TrataErros(Err.Number, Err.Description, 16, "Salva")
        End If
        If bLocalTrans Then
            bLocalTrans = False
            If HSIS.BDClasse <> 2 Then
                HSIS.BDConexao.RollbackTrans()

            End If
        End If
        ' The failure path clicks Cancela as well, the same step a successful save takes.
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

    End Sub

    ''' <summary>
    ''' Sets up PL1 for index 0 to list the company's medicine locations, sorted by code or by name,
    ''' and opens it. The choice comes back through PL1_Change, which also restores the pointer.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        Dim sSql As String

        sSql = ""

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Prepara e ativa o picklist
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Indice = Index

        Select Case Index
            Case 0
                PL1.Tipo = CRPLst80.crEnumTipoPickList.CRSQLPL
                PL1.Titulo = "Medicamentos"
                PL1.TituloCol1 = "Filial"
                PL1.TituloCol2 = "Lotação"
                PL1.TituloCol3 = "Denominação"
                PL1.Campo1 = "slmNroFilial"
                PL1.Campo2 = "slmCodLotacao"
                PL1.Campo3 = "slmDenominacao"
                ' Quotes in the company code are doubled so the value stays inside the SQL string
                ' literal.
                sSql = "SAU_LOCAL_MEDICAMENTO WHERE slmCodEmpresa ='" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
                PL1.Sql = sSql
                PL1.SqlOrdCod = "ORDER BY slmNroFilial, slmCodLotacao, slmDenominacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY slmDenominacao, slmNroFilial, slmCodLotacao ASC"
        End Select

        Call PL1.Ativa()

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim Botao As String
        On Error GoTo CRTBar1_Clicado_Erro
        Botao = Button.Key

        ' The INCLUI, EDITA and EXCLUI keys do nothing on this form.
        Select Case Botao

            Case "SAI"
                Call VBLibrary.VB6Methods.Unload6(Me)

            Case "INCLUI"

            Case "EDITA"

            Case "EXCLUI"

            Case "SALVA"
                Call sSalva()

            Case "CANCELA"
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGrava, CRToolBar80.crEnumTBBotaoStatus.crStatOFF)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crStatOFF)
                lfModoEdicao = False

        End Select

CRTBar1_Clicado_Fim:
        Exit Sub

' The error is shown and the handler leaves through the Fim label.
CRTBar1_Clicado_Erro:
        Dim ErrorNumber As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume CRTBar1_Clicado_Fim
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        ' Tratamento Help On Line
        Call setaHelpContextID(Me)

        Me.Icon = FMDI.Icon


        On Error GoTo Form_Load_Erro

        ' Mostra o toolbar          

        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Call CRTBAR1.CR_SetBarra("0002200")

        ' Centraliza o form
        Call CR_s76CenterForm(Me)

        ' Every business object gets the shared connection and database type before any read or
        ' write.
        With oSauMdMv
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With oSauMF
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With oSauCsltMd
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        Me.lblDenomMedicamento.Caption = ""

        ' Inicializa o grid de Composição
        Me.grComposFarm.Cols = 5
        ' The starting row count is the grid height divided by 230. For example, a height of 4600
        ' gives 20 rows, and sMostraGrid adds more as needed.
        Me.grComposFarm.Rows = Me.grComposFarm.Height / 230
        Me.grComposFarm.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        Me.grComposFarm.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        Me.grComposFarm.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        Me.grComposFarm.FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        Me.grComposFarm.FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        Me.grComposFarm.ColWidth(0) = 750
        Me.grComposFarm.ColWidth(1) = 3750
        Me.grComposFarm.ColWidth(2) = 2100
        Me.grComposFarm.ColWidth(3) = 1500
        Me.grComposFarm.ColWidth(4) = 1800
        Call sMontaCabec()
        Exit Sub


' If loading fails, the form reports the error and unloads itself.
Form_Load_Erro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")
        Call VBLibrary.VB6Methods.Unload6(Me)
        Exit Sub

    End Sub

    ''' <summary>
    ''' In edit mode, a Yes answer clicks Grava and sets Cancel to -1 so the form stays open. A No
    ''' answer lets it close without saving.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        If lfModoEdicao Then
            If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBGrava)

                Cancel = -1
            End If
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Copies the code, name and stock from columns 0, 1 and 3 of the clicked row into the globals
    ''' that sSalva uses. A blank code cell only clears the label.
    ''' </summary>
    Private Sub grComposFarm_Click() Handles grComposFarm.Click

        Me.lblDenomMedicamento.Caption = ""

        Me.grComposFarm.Col = 0
        If Trim(Me.grComposFarm.Text) <> "" Then
            ' The code text must convert to a Short.
            P_scmCodMedicamento = CShort(Me.grComposFarm.Text)
            Me.grComposFarm.Col = 1
            P_scmDenomMedicamento = Me.grComposFarm.Text
            Me.grComposFarm.Col = 3
            P_scmQuantidade = CDbl(Me.grComposFarm.Text)
            Me.lblDenomMedicamento.Caption = CStr(P_scmCodMedicamento) & " - " & P_scmDenomMedicamento
            Call txQtde.SetFocus()
        End If

    End Sub

    ''' <summary>
    ''' A false Status means nothing was chosen, so only the pointer is reset.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status Then
            Select Case Indice
                Case 0
                    ' Retorno1 to Retorno3 return the branch, location and name, in the same order
                    ' as Campo1 to Campo3.
                    Me.txFarmacia.Text = PL1.Retorno3 & "  (Filial: " & PL1.Retorno1 & "  -  Lotação: " & PL1.Retorno2 & ")"
                    P_scmNroFilial = PL1.Retorno1
                    P_scmCodLotacao = PL1.Retorno2
                    sMostraGrid()
            End Select
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub txqtde_KeyPress(ByRef KeyAscii As Short) Handles txQtde.KeyPress

        ' A typed period (46) becomes a comma (44), so both keys enter the same separator.
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If

        ' Enter normalises the text: non-numeric input becomes 0 and the value is formatted with
        ' two decimals.
        If KeyAscii = 13 Then
            If Not VBLibrary.VB6Methods.IsNumeric6(txQtde.Text) Then
                txQtde.Text = 0
            End If
            txQtde.Text = VBLibrary.VB6Methods.Format6(txQtde.Text, "#,##0.00", 0, 0)

        End If

    End Sub

    Private Sub txqtde_LostFocus() Handles txQtde.LostFocus

        txQtde.Text = VBLibrary.VB6Methods.Format6(txQtde.Text, "#,##0.00", 0, 0)

    End Sub

    ''' <summary>
    ''' Formatting from KeyPress or LostFocus also changes the text, so this handler runs for those
    ''' changes too.
    ''' </summary>
    Private Sub txQtde_Change() Handles txQtde.Change

        If (lfLoading Or lfTbVz) = False Then
            ' A value of 1 is left alone. Any other value becomes 2 and turns Grava and Cancela
            ' on.
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGrava, CRToolBar80.crEnumTBBotaoStatus.crStatON)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crStatON)

            End If
        End If

    End Sub
End Class
