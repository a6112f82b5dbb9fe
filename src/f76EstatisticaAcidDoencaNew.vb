' Collects filters for an accident and occupational-disease statistics report and runs that report
' through a report manager. Form_Load fills the branch control, the person-type list and the
' statistic list, and sets the dates to the current month. The PL1 picklist, opened from cmdPLst,
' stores the chosen area or lotação code in sArea or sLotac. The IMPRIME toolbar button checks the
' inputs, builds a selection formula from those fields and sends the header formulas. It then
' picks the report file, using the intTpRes level for the graph files. sCarregaTpPess must run
' before printing, because it sizes vtTpPess.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VB6Methods

Partial Friend Class f76EstatisticaAcidDoencaNew
	Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Codes returned by the picklist in PL1_Change; printing puts them in quotes in the selection
    ''' formula only when the lotação or area scope is chosen.
    ''' </summary>
    Dim sLotac As String = ""
    Dim sArea As String = ""
    ''' <summary>
    ''' Sized by sCarregaTpPess to one slot per listed person type; printing fills it from index 1
    ''' upward and leaves index 0 unused.
    ''' </summary>
    Dim vtTpPess() As Object 'matriz para os codigos dos grupos
    ''' <summary>
    ''' Set during printing to 1 (empresa), 2 (filial), 3 (lotação) or 4 (area); it is sent as the
    ''' TpRes formula and picks the graph report file.
    ''' </summary>
    Dim intTpRes As Short 'flag que identifica o tipo de resultado do relatório (empresa, filial, lotação ou area)
    ''' <summary>
    ''' Set by CRFILIAL1_Resposta; 0 when the branch control answers with pModo False. The value is
    ''' used in the formula whenever the global scope is not chosen.
    ''' </summary>
    Dim iNroFilial As Short
    ''' <summary>
    ''' Replaced by a new instance in Form_Load, which also applies the preview settings to it.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' Filled in InitializeComponents from the separate designer controls; the rest of the form
    ''' addresses them only by index.
    ''' </summary>
    Public opEstGrf As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opRelat As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opAnSin As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optOpcEmis As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    ''' <summary>
    ''' Builds the designer controls and then groups them into the indexed control arrays declared
    ''' above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        opEstGrf = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opEstGrf_000, opEstGrf_001})
        opRelat = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opRelat_002, opRelat_000, opRelat_001})
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_000, cmdPLst_001})
        opAnSin = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAnSin_001, opAnSin_000})
        optOpcEmis = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpcEmis_003, optOpcEmis_000, optOpcEmis_001, optOpcEmis_002})
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_003, optOpc_002, optOpc_001, optOpc_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Clears every person-type selection; cmdSelTodos_Click is its counterpart.
    ''' </summary>
    Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
        Dim j As Short

        For j = 0 To lstTpPes.ListCount - 1
            lstTpPes.Selected(j) = False
        Next j

    End Sub

    ''' <summary>
    ''' Sets up the shared PL1 picklist for index 0 (area) or index 1 (lotação). Sql holds the table
    ''' and WHERE part, with the company code from P_EmpLotac, and the two ORDER BY strings give
    ''' code and alphabetical sorting. Any other index keeps the previous query settings.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        ' The class and connection are set before the picklist type and query, so the list is read
        ' through the current database connection.
        PL1.DBClasse = HSIS.BDClasse

        SetaConexao(PL1.DBConexao)
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLST_MOSTRASQL
        ' Indice comes back in PL1_Change and tells that handler whether to fill the area or the
        ' lotação fields.
        PL1.Indice = Index

        Select Case Index
            Case 0
                PL1.Titulo = "Área Física"
                PL1.Campo1 = "CodArea"
                PL1.Campo2 = "Denominacao"
                PL1.Sql = "CAD_AREA WHERE CodEmpresa='" & P_EmpLotac & "'"
                PL1.SqlOrdCod = "ORDER BY CodArea ASC"
                PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"

            Case 1
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & P_EmpLotac & "' AND lotHabilitado=0"
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
        End Select

        ' The choice is not returned here; it arrives later through the PL1.Change event.
        PL1.Ativa()

    End Sub

    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
        Dim j As Short
        For j = 0 To lstTpPes.ListCount - 1
            lstTpPes.Selected(j) = True
        Next j

    End Sub

    ''' <summary>
    ''' Shows the branch control's errors with style 16; the answer is not used.
    ''' </summary>
    Private Sub CRFILIAL1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRFILIAL1.Erro

        Dim iResp As Short = oErr.CR_ExibeErros(CodErro, Descricao, 16, OndeOcorreu, Tipo)

    End Sub

    ''' <summary>
    ''' When the control answers False, iNroFilial goes back to 0, and that 0 is then written into
    ''' the branch filter of a non-global report.
    ''' </summary>
    Private Sub CRFILIAL1_Resposta(ByVal pModo As Boolean) Handles CRFILIAL1.Resposta

        If pModo = True Then
            iNroFilial = CRFILIAL1.CR_NroFilial
        Else
            iNroFilial = 0
        End If

    End Sub

    ''' <summary>
    ''' "SAI" closes the form. "IMPRIME" checks, in this order, the person types, the statistic
    ''' type, both dates and the lotação or area, and stops at the first failure, before the
    ''' hourglass is shown. Any runtime error jumps to L3, which shows it and resumes at L2 to
    ''' restore the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        Dim i As Short
        Dim sTexto As String = ""
        Dim k As Short
        Dim iPosPura As Short
        Dim iTpRelEst As Short
        Dim sSelFormula As String = ""
        Dim iResp As Short

        On Error GoTo L3

        Select Case Button.Key

            Case "SAI"
                Unload6(Me)
                Exit Sub

            Case "IMPRIME"

                'seleciona tipos de pessoas
                k = 0
                ' Each entry reads "code-name", as built in sCarregaTpPess, and only the text
                ' before the first hyphen is kept. For example, "03-Empregado" gives "03".
                For i = 0 To lstTpPes.ListCount - 1
                    If lstTpPes.Selected(i) = True Then
                        sTexto = lstTpPes.List(i)
                        iPosPura = InStr(sTexto, "-")
                        sTexto = VB.Left(sTexto, iPosPura - 1)
                        k = k + 1
                        ' k counts from 1, so selected codes fill vtTpPess(1) to vtTpPess(k).
                        ' Because k is at most the number of listed items, it stays within the
                        ' ReDim bound.
                        vtTpPess(k) = sTexto
                    End If
                Next i

                If k = 0 Then
                    oErr.CR_Msg(264, vbInformation + vbOKOnly, "Crítica")
                    lstTpPes.SetFocus()
                    Exit Sub
                End If

                'seleção tipos estatisticos
                iTpRelEst = 0
                ' The last selected row wins. Its 1-based position becomes iTpRelEst, so the third
                ' row gives 3, which later goes to TpEst.
                For i = 0 To lstTpEst.ListCount - 1
                    If lstTpEst.Selected(i) = True Then
                        iTpRelEst = i + 1
                    End If
                Next i

                If iTpRelEst = 0 Then
                    MsgBox6("Nenhum Tipo de Estatística/Gráfico foi selecionado!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Crítica")
                    lstTpEst.SetFocus()
                    Exit Sub
                End If

                'validações das datas
                If IsDate6(txeDataInicial.FormattedText) = False Then
                    oErr.CR_Msg(22, vbInformation + vbOKOnly, "Crítica")
                    txeDataInicial.SetFocus()
                    Exit Sub
                ElseIf IsDate6(txeDataFinal.FormattedText) = False Then
                    oErr.CR_Msg(22, vbInformation + vbOKOnly, "Crítica")
                    txeDataFinal.SetFocus()
                    Exit Sub
                End If

                'verifica se o parametro da formula foi informado
                If optOpc(2).Value = True AndAlso Trim(txNomeLotacao.Text) = "" Then
                    ' The lotação and area scopes need a picked name. Focus goes to the matching
                    ' picklist button: cmdPLst(1) for lotação, cmdPLst(0) for area.
                    MsgBox6("Informe a Lotação!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Crítica")
                    cmdPLst(1).SetFocus()
                    Exit Sub
                ElseIf optOpc(3).Value = True AndAlso Trim(txNomeArea.Text) = "" Then
                    MsgBox6("Informe a Área!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Crítica")
                    cmdPLst(0).SetFocus()
                    Exit Sub
                End If

                'dispara o relatório
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' Applies the preview settings again, using the form caption, before each print.
                CR_s77SetRPreviewDim(Report1, Me.Caption)

                'Aqui faz o logon no banco de dados, pois acredito que é a conexão...
                Call Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

                ' Each optional clause ends in " AND ", so the person-type list that follows
                ' always completes the expression.
                sSelFormula = "{HIST_AFASTAMENTO.hafCodEmpresa} = '" & HSIS.CodEmpresa & "' AND"

                ' Every scope except the global one limits the rows to the branch held in
                ' iNroFilial.
                If optOpc(0).Value = False Then
                    sSelFormula = sSelFormula & "{HIST_AFASTAMENTO.hafNroFilial} = " & iNroFilial & " AND "
                End If

                If optOpc(2).Value = True Then
                    sSelFormula = sSelFormula & "{HIST_ACIDTRAB_DOENCA_OCUP.hacLotacaoAcidTrabalho} = '" & sLotac & "' AND "
                End If

                'pesquisa pela area
                If optOpc(3).Value = True Then
                    sSelFormula = sSelFormula & "{CAD_AREA_LOTACAO.CodArea} = '" & sArea & "' AND "
                End If

                'monta selection formula para pessoas
                For i = 1 To k
                    If i = 1 Then
                        sSelFormula = sSelFormula & " {PESSOA_PESS.pesTipoPessoa} in ['" & vtTpPess(i) & "'"
                    Else
                        sSelFormula = sSelFormula & ", '" & vtTpPess(i) & "'"
                    End If
                Next
                sSelFormula = sSelFormula & "]"

                'restante selection
                sSelFormula = sSelFormula & " AND {HIST_AFASTAMENTO.hafDataInicioAfast} <= " & "Date(" & Year(txeDataFinal.FormattedText) & "," & Month(txeDataFinal.FormattedText) & "," & VB.Day(txeDataFinal.FormattedText) & ")"
                sSelFormula = sSelFormula & " AND (" & "IsNull({HIST_AFASTAMENTO.hafDataRetorno}) OR {HIST_AFASTAMENTO.hafDataRetorno} >= " & "Date(" & Year(txeDataInicial.FormattedText) & "," & Month(txeDataInicial.FormattedText) & "," & VB.Day(txeDataInicial.FormattedText) & "))"

                ' Code 1 limits the report to accidents and code 2 to diseases; the third option
                ' adds no filter, so both are included.
                If opRelat(0).Value = True Then
                    sSelFormula = sSelFormula & " AND {HIST_ACIDTRAB_DOENCA_OCUP.hacAcidDoenca} = 1"
                ElseIf opRelat(1).Value = True Then
                    sSelFormula = sSelFormula & " AND {HIST_ACIDTRAB_DOENCA_OCUP.hacAcidDoenca} = 2"
                End If

                Report1.SelectionFormula = sSelFormula

                ' The chosen scope limits which detail levels are honored, matching the options
                ' optOpc_Click enables. The lotação scope yields only 3; area yields 3 or 4.
                If optOpc(0).Value = True Then
                    If optOpcEmis(0).Value = True Then
                        intTpRes = 1
                    ElseIf optOpcEmis(1).Value = True Then
                        intTpRes = 2
                    ElseIf optOpcEmis(2).Value = True Then
                        intTpRes = 3
                    ElseIf optOpcEmis(3).Value = True Then
                        intTpRes = 4
                    End If
                ElseIf optOpc(1).Value = True Then
                    If optOpcEmis(1).Value = True Then
                        intTpRes = 2
                    ElseIf optOpcEmis(2).Value = True Then
                        intTpRes = 3
                    ElseIf optOpcEmis(3).Value = True Then
                        intTpRes = 4
                    End If
                ElseIf optOpc(2).Value = True Then
                    If optOpcEmis(2).Value = True Then
                        intTpRes = 3
                        'qualquer outra opcao é igual a lotacao
                    End If
                ElseIf optOpc(3).Value = True Then
                    If optOpcEmis(2).Value = True Then
                        intTpRes = 3
                    ElseIf optOpcEmis(3).Value = True Then
                        intTpRes = 4
                    End If
                End If

                'envia parametros do cabecalho
                Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
                ' Header formulas use fixed slots 0 to 6. NomEmpr has its single quotes doubled so
                ' it stays a valid string literal. TpTitulo is 1 or 2 for one opRelat choice and 0
                ' for both.
                Report1.SetFormula("TpRes= " & intTpRes, 1)
                If opRelat(0).Value = True Then
                    Report1.SetFormula("TpTitulo= 1", 2)
                ElseIf opRelat(1).Value = True Then
                    Report1.SetFormula("TpTitulo= 2", 2)
                Else
                    Report1.SetFormula("TpTitulo= 0", 2)
                End If

                Report1.SetFormula("TpEst= " & iTpRelEst, 3)
                Report1.SetFormula("DataInicio= " & "Date(" & Year(txeDataInicial.FormattedText) & "," & Month(txeDataInicial.FormattedText) & "," & VB.Day(txeDataInicial.FormattedText) & ")", 4)
                Report1.SetFormula("DataRefer= " & "Date(" & Year(txeDataFinal.FormattedText) & "," & Month(txeDataFinal.FormattedText) & "," & VB.Day(txeDataFinal.FormattedText) & ")", 5)

                'seleciona dentro do gráfico/estatistica
                If opEstGrf(0).Value = True Then
                    ' Statistics table path: opAnSin(0) sends AnSint 2 and any other choice sends
                    ' 1. The file is always "roestc", whatever the level.
                    If opAnSin(0).Value = True Then
                        Report1.SetFormula("AnSint= 2", 6)
                    Else
                        Report1.SetFormula("AnSint= 1", 6)
                    End If
                    Report1.ReportFileName = CR_f76MontaNomeExterno("roestc", False, 0)
                Else
                    ' Graph path: AnSint is always 2, which matches opEstGrf_Click forcing
                    ' opAnSin(0). The file name follows intTpRes: e (1), f (2), l (3), a (4).
                    Report1.SetFormula("AnSint= 2", 6)
                    If intTpRes = 1 Then
                        Report1.ReportFileName = CR_f76MontaNomeExterno("roesge", False, 0)
                    ElseIf intTpRes = 2 Then
                        Report1.ReportFileName = CR_f76MontaNomeExterno("roesgf", False, 0)
                    ElseIf intTpRes = 3 Then
                        Report1.ReportFileName = CR_f76MontaNomeExterno("roesgl", False, 0)
                    ElseIf intTpRes = 4 Then
                        Report1.ReportFileName = CR_f76MontaNomeExterno("roesga", False, 0)
                    End If
                End If

                ' Action(1) runs the report; on False, the manager's own error code and message
                ' are shown.
                If Report1.Action(1) = False Then
                    iResp = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                End If
        End Select

' Shared exit, reached after a finished print or through Resume from L3, so the hourglass is
' always reset.
L2:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L3:
        ' Reports the runtime error with style 16, then Resume L2 clears the error state and
        ' restores the pointer.
        iResp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume L2

    End Sub

    ''' <summary>
    ''' Sets up the toolbar, the branch control, default dates, the person types, the statistic list
    ''' and the report manager, in that order.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Dim sDiaFinal As Short

        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Me.Left = 100
        Me.Top = 100

        ' Balanced by the decrement in Form_Unload.
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1

        ' ACHO QUE ESTO FALTANDO A CONECAO CORRENTE
        ' por isso associo a conexao corrente ao
        'usercontrol, antes de executar o carrega
        CRTBAR1.CR_SetBarra("0000001")

        'carrega conexao
        With CRFILIAL1
            ' All settings are assigned before CR_Carrega, which loads the branches for this
            ' company and user. TODAS and the selection message are left out.
            SetaConexao(.CR_DBConexao)
            .CR_DBClasse = HSIS.BDClasse
            .CR_IncluiMsgSelecao = False
            .CR_CodEmpresa = HSIS.CodEmpresa
            .CR_IncluiTODAS = False
            .CR_ModoDeCarga = 1
            .CR_UsrNivel = HSIS.UsrNivel
            .CR_UsrNome = HSIS.UsrNome
            .CR_TipoRestricao = oModObj.CR_TipoRestricao
            .CR_Carrega()
        End With

        With Me
            'carrega data inicial
            .txeDataInicial.Text = Format6("01/" & Format6(Month(Today), "0#", 0, 0) & "/" & Year(Today), "dd/mm/yyyy", 0, 0)

            'carrega data referencia
            sDiaFinal = oLib.CR_fUltimoDiaMes(CShort(Month(Today)), CShort(Year(Today)))
            ' Last day of the current month; for a 30-day month this gives "30/", followed by the
            ' zero-padded month and the year.
            .txeDataFinal.Text = Format6(Format6(sDiaFinal, "0#", 0, 0) & "/" & Format6(Month(Today), "0#", 0, 0) & "/" & Year(Today), "dd/mm/yyyy", 0, 0)

        End With

        'inicializa tipo de quebra com global
        optOpc(0).Value = True

        'carrega os tipos de pessoas
        sCarregaTpPess(lstTpPes)

        'inicializa os tipos de estatisticas
        With lstTpEst
            ' Order matters. lstTpEst_Click checks positions 3, 4, 8 and 9, and printing sends the
            ' 1-based position as TpEst, so inserting or moving items changes both.
            .AddItem("Data da Ocorrência", -1)
            .AddItem("Hora da Ocorrência", -1)
            .AddItem("Tipo de Acidente", -1)
            .AddItem("Tipo de Doença Ocup.", -1)
            .AddItem("Gravidade", -1)
            .AddItem("Local da Ocorrência", -1)
            .AddItem("Local Específico", -1)
            .AddItem("Ag. Causador do Acidente", -1)
            .AddItem("Ag. Causador da Doença", -1)
        End With

        'opções do relatorio
        opRelat(0).Value = True

        ' A fresh manager is created on each load and given the preview settings from the caption.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, Me.Caption)

    End Sub

    ''' <summary>
    ''' Walks the person-type set while Retorno is 0. It lists only records with PesFisCadastro = 1,
    ''' as "code-name", and counts them in i.
    ''' </summary>
    Private Sub sCarregaTpPess(ByRef pLstTpPess As VBLibrary.VB6ListBox)
        Dim oTpPess As New oTipoPessoa
        Dim i As Short

        ' The object gets the current connection before MontaSet opens its set.
        SetaConexao(oTpPess.BD)

        On Error GoTo L1

        oTpPess.SetTotal = True
        oTpPess.MontaSet()

        i = 0
        Do While oTpPess.Retorno = 0
            If oTpPess.PesFisCadastro = 1 Then
                pLstTpPess.AddItem(oTpPess.CodTipoPessoa & "-" & oTpPess.Denominacao, -1)
                i = i + 1
            End If
            oTpPess.LeProximo()
        Loop

        ' Bound i gives slots 0 to i, enough for printing to use 1 to k.
        ReDim vtTpPess(i)

L0:

        Exit Sub

L1:
        ' Reports the error and resumes at L0, which skips the ReDim.
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Tipos de Pessoa")
        Resume L0

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Matches the increment in Form_Load.
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1
    End Sub

    ''' <summary>
    ''' Statistic positions 3 and 8 are accident-only, so the accident option is forced; positions 4
    ''' and 9 are disease-only, so the disease option is forced. In both cases the other options are
    ''' disabled. For example, picking position 4 while accidents are checked selects diseases and
    ''' disables the accident and combined options. Any other position enables all three.
    ''' </summary>
    Private Sub lstTpEst_Click() Handles lstTpEst.Click

        If lstTpEst.ListIndex + 1 = 3 Then 'tipo de acidente
            If opRelat(1).Value = True Or opRelat(2).Value = True Then
                opRelat(0).Enabled = True
                opRelat(0).Value = True
                opRelat(1).Enabled = False
                opRelat(2).Enabled = False
            Else
                opRelat(1).Enabled = False
                opRelat(2).Enabled = False

            End If
        ElseIf lstTpEst.ListIndex + 1 = 4 Then 'doenca ocupacional
            If opRelat(0).Value = True Or opRelat(2).Value = True Then
                opRelat(0).Enabled = False
                opRelat(1).Enabled = True
                opRelat(1).Value = True
                opRelat(2).Enabled = False
            Else
                opRelat(0).Enabled = False
                opRelat(2).Enabled = False
            End If
        ElseIf lstTpEst.ListIndex + 1 = 8 Then 'ag. cau acidente
            If opRelat(1).Value = True Or opRelat(2).Value = True Then
                opRelat(0).Enabled = True
                opRelat(0).Value = True
                opRelat(1).Enabled = False
                opRelat(2).Enabled = False
            Else
                opRelat(1).Enabled = False
                opRelat(2).Enabled = False
            End If
        ElseIf lstTpEst.ListIndex + 1 = 9 Then 'ag. cau doenca
            If opRelat(0).Value = True Or opRelat(2).Value = True Then
                opRelat(0).Enabled = False
                opRelat(1).Enabled = True
                opRelat(1).Value = True
                opRelat(2).Enabled = False
            Else
                opRelat(0).Enabled = False
                opRelat(2).Enabled = False
            End If

        Else 'Demais tipos habilita as 3 opções
            opRelat(0).Enabled = True
            opRelat(1).Enabled = True
            opRelat(2).Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Index 1 (graph) forces opAnSin(0) and disables the other choice, since the graph path sends
    ''' AnSint 2 in any case.
    ''' </summary>
    Private Sub opEstGrf_Click(ByRef Index As Short)

        If Index = 1 Then
            opAnSin(0).Value = True
            opAnSin(1).Enabled = False
        Else
            opAnSin(0).Enabled = True
            opAnSin(1).Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Each scope enables only the detail levels printing can map for it, and always selects
    ''' optOpcEmis(2). Global allows all four, filial drops 0, lotação keeps only 2, and area keeps
    ''' 2 and 3.
    ''' </summary>
    Private Sub optOpc_Click(ByRef Index As Short)
        Select Case Index
            Case 0 'empresa global
                optOpcEmis(0).Enabled = True
                optOpcEmis(1).Enabled = True
                optOpcEmis(3).Enabled = True
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
            Case 1 'empresa local
                optOpcEmis(0).Enabled = False
                optOpcEmis(1).Enabled = True
                optOpcEmis(3).Enabled = True
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
            Case 2 'lotação
                optOpcEmis(0).Enabled = False
                optOpcEmis(1).Enabled = False
                optOpcEmis(3).Enabled = False
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
            Case 3 'area
                optOpcEmis(0).Enabled = False
                optOpcEmis(1).Enabled = False
                optOpcEmis(3).Enabled = True
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
        End Select

    End Sub

    ''' <summary>
    ''' Stores the code and name for the picklist given by Indice, whatever Status is. When Status
    ''' is True, it also enables and selects the matching scope option: 2 for lotação, 3 for area.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        Select Case Indice
            Case 0
                sArea = PL1.Retorno1
                txNomeArea.Text = PL1.Retorno2
            Case 1
                sLotac = PL1.Retorno1
                txNomeLotacao.Text = PL1.Retorno2
        End Select

        If Status = True Then
            If Indice = 1 Then
                sLotac = PL1.Retorno1
                txNomeLotacao.Text = PL1.Retorno2
                optOpc(2).Enabled = True
                optOpc(2).Value = True
            Else
                sArea = PL1.Retorno1
                txNomeArea.Text = PL1.Retorno2
                optOpc(3).Enabled = True
                optOpc(3).Value = True
            End If
        End If

        ' Resets the pointer whether or not a choice was made.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Picklist errors go to the common handler with style 16 and a "Picklist" label.
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    End Sub

    Private Sub txeDataFinal_GotFocus() Handles txeDataFinal.GotFocus

        'sets up formating
        txeDataFinal.Mask = "##/##/####"

    End Sub

    ''' <summary>
    ''' Non-empty invalid text shows message 22 and returns focus. Empty text resets the mask and
    ''' clears the format and text, and printing checks the date again.
    ''' </summary>
    Private Sub txeDataFinal_LostFocus() Handles txeDataFinal.LostFocus

        'validação da data
        If Trim(txeDataFinal.Text) <> "" Then
            If IsDate6(txeDataFinal.FormattedText) = False Then
                oErr.CR_Msg(22, vbInformation + vbOKOnly, "Crítica")
                txeDataFinal.SetFocus()
                Exit Sub
            End If
        Else
            txeDataFinal.Mask = "##/##/####"
            txeDataFinal.Format = ""
            txeDataFinal.Text = ""
        End If


    End Sub

    Private Sub txeDataInicial_GotFocus() Handles txeDataInicial.GotFocus

        'sets up formating
        txeDataInicial.Mask = "##/##/####"

    End Sub

    ''' <summary>
    ''' Follows the same rules as txeDataFinal_LostFocus: invalid non-empty text is rejected, and
    ''' empty text is cleared.
    ''' </summary>
    Private Sub txeDataInicial_LostFocus() Handles txeDataInicial.LostFocus

        'validação da data
        If Trim(txeDataInicial.Text) <> "" Then
            If IsDate6(txeDataInicial.FormattedText) = False Then
                oErr.CR_Msg(22, vbInformation + vbOKOnly, "Crítica")
                txeDataInicial.SetFocus()
                Exit Sub
            End If
        Else
            txeDataInicial.Mask = "##/##/####"
            txeDataInicial.Format = ""
            txeDataInicial.Text = ""
        End If

    End Sub
End Class
