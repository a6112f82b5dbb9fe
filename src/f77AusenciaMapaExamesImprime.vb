' Builds and prints a report of company lotação/cargo combinations that have no exam map. The form
' loads person types into a list at startup, and the toolbar's print button runs sImprime.
' sImprime validates the optional date range and turns the selected types into a filter string. It
' then clears earlier results and walks the set returned by oSauConsExames. Each combination that
' oSauMpExm cannot find is saved before the Crystal report opens. Both data objects receive the
' session connection in Form_Load, so that must happen before any print.
Option Strict Off
Option Explicit On

Friend Class f77AusenciaMapaExamesImprime
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Holds the filters and the result rows; it queries, deletes and saves them, and its Retorno
	''' drives the generation loop.
	''' </summary>
	Private oSauConsExames As New o76SauConsExames
	''' <summary>
	''' Is looked up once for each row of oSauConsExames to test whether a map exists for that
	''' lotação and cargo.
	''' </summary>
	Private oSauMpExm As New o76SauLotCrgExm
	
	''' <summary>
	''' Form_Load replaces this instance with a new one before setting its preview title.
	''' </summary>
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub
	
    ''' <summary>
    ''' Fills lstTpPess with one "code - denomination" entry per TIPO_PESSOA row, ordered by code;
    ''' sImprime later relies on the text before the first hyphen being the code.
    ''' </summary>
    Private Sub sListaTpPess()
        On Error GoTo trata

        Dim SQL As String
        SQL = "Select * from TIPO_PESSOA Order by tppCodTipoPessoa ASC"
        Dim Rst As ADODB.Recordset
        lstTpPess.Clear()
        Rst = CR77LibLogin.HSIS.BDConexao.Execute(SQL, , 0)
        Do While Not Rst.EOF
            lstTpPess.AddItem(Rst.Fields("tppCodTipoPessoa").Value & " - " & Rst.Fields("tppDenominacao").Value, -1)
            Rst.MoveNext()
        Loop
sai:
        If Not Rst Is Nothing Then Rst.Close()
        Rst = Nothing
        Exit Sub
trata:
        ' Error code 5 from the handler resumes at the next statement, and anything else goes to
        ' the cleanup at sai, which closes the recordset only if it was opened.
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Tipos de Pessoas")
            Case 5 : Resume Next
        End Select
        Resume sai

    End Sub

    ''' <summary>
    ''' The date range is optional, but it must be given in full or left out. Blank dates pass as
    ''' empty strings, so the filters are not applied.
    ''' </summary>
    Private Sub sImprime()

        Dim iErr As Short
        Dim Sequen As Short
        Dim sFormula As String = "" 'fórmula de seleção do Crystal Reports
        Dim sd1 As Object = Nothing
        Dim sd2 As Object = Nothing
        Dim dblTam As Double
        Dim iTotReg As Integer
        Dim sListaTpPess As String = ""
        On Error GoTo trata

        'critica datas de início e fim
        If Not (VBLibrary.VB6Methods.IsDate6(txeDataInicio.FormattedText)) And VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
            iErr = CR77Lib.oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        ElseIf VBLibrary.VB6Methods.IsDate6(txeDataInicio.FormattedText) And Not (VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText)) Then
            iErr = CR77Lib.oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        ElseIf (VBLibrary.VB6Methods.IsDate6(txeDataInicio.FormattedText)) Then
            If VBLibrary.VB6VariantMethods.DateDiff6("d", txeDataInicio.FormattedText, txeDataFinal.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                iErr = CR77Lib.oErr.CR_Msg(238, vbCritical, "Crítica")
                txeDataInicio.SetFocus()
                Exit Sub
            End If
        End If

        If VBLibrary.VB6Methods.IsDate6(txeDataInicio.FormattedText) Then
            sd1 = txeDataInicio.FormattedText
        Else
            sd1 = ""
        End If
        If VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
            sd2 = txeDataFinal.FormattedText
        Else
            sd2 = ""
        End If

        ' iErr is still 0 here because it is only set on the branches that exit. The loop below
        ' reuses it to count the selected entries, so only the first one gets no leading comma.
        sListaTpPess = "" 'inicializa lista de tipos de pessoas

        'Lista Tipos de Pessoas
        If lstTpPess.SelCount > 0 Then
            For Sequen = 0 To lstTpPess.ListCount - 1
                If lstTpPess.Selected(Sequen) Then
                    iErr = iErr + 1
                    'começa com uma vírgula no título separando os campos
                    If iErr > 1 Then sListaTpPess = sListaTpPess & ","
                    ' Takes the trimmed text before the first hyphen and wraps it. Selecting "1 -
                    ' X" and "3 - Y" gives "$[1],$[3]".
                    sListaTpPess = sListaTpPess & "$[" & Trim(Mid(lstTpPess.List(Sequen), 1, InStr(lstTpPess.List(Sequen), "-") - 1)) & "]"
                End If
            Next Sequen
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass 'Ampulheta

        'apaga o que foi gerado anteriormente para este site
        With oSauConsExames
            ' Removes the rows generated earlier for the current company before this run saves new
            ' ones.
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .Exclui()
        End With

        'inicia uma barra de progresso
        With CR77Lib.oProgresso
            .CR_iAtivaGlobal = False
            .CR_iPermiteInterromper = False
            .CR_iTituloJanela = "Consistência Mapa de Exames"
            .CR_iTituloProcesso = "Verificando..."
            iErr = .CR_SetProgresso("", 0)
        End With

        'colocar na classe para preencher os registros a serem listados
        With oSauConsExames
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .DtIniVig = sd1
            .DtFimVig = sd2
            .ListaTpPessoas = sListaTpPess
            .TotalSet = True
            ' A count of zero shows a message and skips generation, the report and the audit
            ' record.
            iTotReg = .CalcNroRegs
            If iTotReg = 0 Then
                VBLibrary.VB6Methods.MsgBox6("Nenhum colaborador foi selecionado!", vbCritical, "Crítica")
            Else
                .MontaSet()
                If .Retorno = 0 Then
                    Dim iQtReg As Integer
                    ' The progress step per row is 100 divided by the count. With 4 rows the bar
                    ' reaches 25, 50, 75 and 100, rounded by CShort.
                    dblTam = 100 / iTotReg
                    iQtReg = 0

                    Do While oSauConsExames.Retorno = 0
                        With oSauMpExm
                            .CodEmpresa = oSauConsExames.CodEmpresa
                            .NroFilial = oSauConsExames.NroFilial
                            .CodLotacao = oSauConsExames.CodLotacao
                            .CodCargo = oSauConsExames.CodCargo
                            ' A combination that already has a map is skipped. Otherwise the
                            ' lotação and cargo names are filled in and the row is saved once,
                            ' only if BuscaChave does not already find it.
                            If .BuscaChaveMapa() Then
                                ' não faz nada
                            Else
                                With oSauConsExames
                                    .NomeLotacao = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, .CodLotacao)
                                    .NomeCargo = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, .CodCargo)
                                    If Not .BuscaChave Then
                                        .Salva(1)
                                        ' A non-zero Retorno after Salva jumps to sai, which
                                        ' closes the progress bar and skips the report and the
                                        ' audit.
                                        If .Retorno Then
                                            GoTo sai
                                        End If
                                    End If
                                End With
                            End If
                        End With
                        'Update na barra de progresso
                        iQtReg = iQtReg + 1
                        CR77Lib.oProgresso.CR_iTituloProcesso = "Verificando ..."
                        CR77Lib.oProgresso.CR_SetProgresso("Consistência Mapa de Exames...", CShort(iQtReg * dblTam))

                        'próximo registro
                        oSauConsExames.LeProximo()
                    Loop

                    ' Reads through every RUBRICA row before the report is opened.
                    Call sOcupaTempo()

                    With Report1
                        .LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                        ' sFormula is never assigned, so the report is opened with an empty
                        ' selection formula.
                        .SelectionFormula = sFormula
                        .ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rovrme", False, 0)  'nome do relatório .RPT
                        If Not .Action(1) Then
                            iErr = CR77Lib.oErr.CR_ExibeErros(.CodErro, .MsgErro, 16, "Impressão", 0)
                        End If
                    End With

                    'grava registro de auditoria
                    CR77Lib.oAudit.CR_Registra("Consistência Mapa de Exames")

                End If
            End If

        End With
' Both the normal path and the error path end here, so the progress window always closes and the
' cursor returns to normal.
sai:
        CR77Lib.oProgresso.CR_Termina()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

trata:
        iErr = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume sai

    End Sub

    ''' <summary>
    ''' Opens RUBRICA ordered by code and only moves through it, counting rows in a local variable
    ''' that nothing reads afterwards.
    ''' </summary>
    Private Sub sOcupaTempo()
        Dim iErr As Short
        Dim sSql As String = ""
        On Error GoTo trata

        sSql = "SELECT * FROM RUBRICA"
        sSql = sSql & " ORDER BY rubCodigoRubrica"

        Dim rst As ADODB.Recordset
        rst = CR77LibLogin.HSIS.BDConexao.Execute(sSql, , 0)
        While Not rst.EOF
            iErr = iErr + 1

            rst.MoveNext()
        End While
sai:
        If Not rst Is Nothing Then rst.Close()
        rst = Nothing
        Exit Sub
trata:
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Rotina de Varredura")
            Case 5 : Resume Next
        End Select
        Resume sai

    End Sub

    ''' <summary>
    ''' Clears the selection of every entry, which leaves the person-type filter empty.
    ''' </summary>
    Private Sub cmdDesmTpPess_Click() Handles cmdDesmTpPess.Click
        Dim intSequen As Short
        For intSequen = 0 To lstTpPess.ListCount - 1
            lstTpPess.Selected(intSequen) = False
        Next intSequen
    End Sub

    ''' <summary>
    ''' Selects every entry, so each type code goes into the filter string.
    ''' </summary>
    Private Sub cmdSelTpPess_Click() Handles cmdSelTpPess.Click
        Dim intSequen As Short
        For intSequen = 0 To lstTpPess.ListCount - 1
            lstTpPess.Selected(intSequen) = True
        Next intSequen
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo trata

        ' Only the "SAI" and "IMPRIME" keys are handled, and any other button key does nothing.
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                Call sImprime()
        End Select
FIM:
        Exit Sub
' Shows the error and leaves the handler without resuming.
trata:
        Dim iErr As Short
        iErr = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    End Sub
	
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        'conexão com o banco de dados e propriedades de reports
        With oSauConsExames
            ' Both data objects must share the session connection before sListaTpPess or any print
            ' runs.
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        With oSauMpExm
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        sListaTpPess()

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Verificação Ausência Mapa de Exames")
    End Sub
	
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub
End Class
