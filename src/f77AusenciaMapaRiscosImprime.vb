' Finds records whose combination of company, branch, lotação and cargo has no entry in oSauMpRsc,
' stores them through oSauConsRiscos, and then prints a report over them. Form_Load gives both
' objects the shared database connection, fills the person-type list and sets up the report
' manager. The toolbar's IMPRIME button runs sImprime, which checks the filters and calls Exclui
' for the company. It then counts and opens the candidate set and walks it while Retorno stays
' zero, saving each unmapped record that is not already stored and moving the progress bar. At the
' end it logs on and runs the report.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports System.Windows.Forms

Imports CRLib80


Friend Class f77AusenciaMapaRiscosImprime
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Holds the filters, the row count and the current row of the consistency set, and saves rows
    ''' that have no map.
    ''' </summary>
    Dim oSauConsRiscos As New o76SauConsRiscos
    ''' <summary>
    ''' Looked up once per row of the consistency set to see whether a risk map exists for that row.
    ''' </summary>
    Dim oSauMpRsc As New o76SauMapaRiscoNew
    ''' <summary>
    ''' Replaced by a new instance in Form_Load before it is set up for preview.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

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


    ' *************************************************************************************
    ' * Monta lista com todos os Tipos de Pessoas
    ' *************************************************************************************
    Private Sub sListaTpPess()
        ' If CR_TrataErros returns 5, execution resumes at the next statement; any other value
        ' goes to Trata_Sai, which closes the recordset.
        On Error GoTo Trata_Erro


        Dim iRetorno As Short
        Dim sSql As String
        Dim RdoTpPess As ADODB.Recordset

        sSql = "Select * from TIPO_PESSOA Order by tppCodTipoPessoa ASC"

        lstTpPess.Clear()

        RdoTpPess = HSIS.BDConexao.Execute(sSql)

        While Not RdoTpPess.EOF

            ' Each item's text is "code - denomination", and sImprime reads the code back from the
            ' text before the first hyphen.
            Me.lstTpPess.AddItem(RdoTpPess.Fields("tppCodTipoPessoa").Value & " - " & RdoTpPess.Fields("tppDenominacao").Value)

            RdoTpPess.MoveNext()

        End While

Trata_Sai:
        If Not RdoTpPess Is Nothing Then
            RdoTpPess.Close()
        End If
        RdoTpPess = Nothing
        Exit Sub

Trata_Erro:
        iRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Tipos de Pessoas")
        If iRetorno = 5 Then
            Resume Next
        End If

        Resume Trata_Sai
    End Sub

    Private Sub sImprime()

        Dim iRetorno As Short

        Dim i As Short

        Dim dtDtIniVig As String
        Dim dtDtFimVig As String

        Dim Selecao As String = ""
        Dim DtIniVig As Object = Nothing
        Dim DtFimVig As Object = Nothing
        Dim lsTpPess As String = ""

        On Error GoTo Trata_Erro

        ' Both dates must be given or both left blank. Not applies before And, so this catches a
        ' missing start date when the end date is valid.
        If Not IsDate6(txeDataInicio.FormattedText) And IsDate6(txeDataFinal.FormattedText) Then
            iRetorno = oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        End If

        If IsDate6(txeDataInicio.FormattedText) And Not IsDate6(txeDataFinal.FormattedText) Then
            iRetorno = oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If

        If IsDate6(txeDataInicio.FormattedText) Then
            ' A negative day difference means the end is before the start; for example, a start
            ' five days after the end gives -5 and is rejected.
            If DateDiff6("d", txeDataInicio.FormattedText, txeDataFinal.FormattedText) < 0 Then
                iRetorno = oErr.CR_Msg(238, vbCritical, "Crítica")
                txeDataInicio.SetFocus()
                Exit Sub
            End If
        End If

        ' A blank or invalid date is passed to the consistency object as an empty string.
        If IsDate6(txeDataInicio.FormattedText) Then
            DtIniVig = txeDataInicio.FormattedText
        Else
            DtIniVig = ""
        End If

        If IsDate6(txeDataFinal.FormattedText) Then
            DtFimVig = txeDataFinal.FormattedText
        Else
            DtFimVig = ""
        End If

        lsTpPess = ""

        If lstTpPess.SelCount > 0 Then
            For i = 0 To lstTpPess.ListCount - 1
                If lstTpPess.Selected(i) = True Then
                    ' iRetorno, still zero here, counts the selected items so that a comma is
                    ' added before every item after the first. Selecting "1 - A" and "3 - B" gives
                    ' "$[1],$[3]".
                    iRetorno = iRetorno + 1
                    If iRetorno > 1 Then
                        lsTpPess = lsTpPess & ","
                    End If
                    lsTpPess = lsTpPess & "$[" & Trim(Mid(lstTpPess.List(i), 1, InStr(lstTpPess.List(i), "-") - 1)) & "]"
                End If
            Next
        End If

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With oSauConsRiscos

            ' Exclui is called with only the company code set, before the date and type filters
            ' are assigned.
            .CodEmpresa = HSIS.CodEmpresa
            .Exclui()

        End With

        ' *************************************************************************************
        ' * Barra de PROGRESSO *
        ' *************************************************************************************

        With oProgresso
            .CR_iAtivaGlobal = False
            .CR_iPermiteInterromper = False
            .CR_iTituloJanela = "Consistência Mapa de Riscos"
            .CR_iTituloProcesso = "Verificando..."


            iRetorno = .CR_SetProgresso("", 0)
        End With

        Dim iCont As Integer

        With oSauConsRiscos

            .CodEmpresa = HSIS.CodEmpresa
            .DtIniVig = DtIniVig
            .DtFimVig = DtFimVig
            .ListaTpPessoas = lsTpPess

            ' With TotalSet on, CalcNroRegs returns the number of matching rows. A count of zero
            ' stops here, before the percentage step divides by it.
            .TotalSet = True

            iCont = .CalcNroRegs

            If iCont = 0 Then
                MsgBox6("Nenhum colaborador foi selecionado!", vbCritical, "Crítica")
                GoTo Sai
            End If

            .MontaSet()

            ' A nonzero Retorno after MontaSet means there is no set to walk; the loop below also
            ' ends once Retorno becomes nonzero.
            If .Retorno <> 0 Then
                GoTo Sai
            End If

        End With

        Dim daRdPerc As Double
        Dim iRdPerc As Integer
        Dim iAuxiliar As Boolean

        ' The progress step per row is 100 divided by the count; with 4 rows each row adds 25, so
        ' the third row shows 75.
        daRdPerc = 100 / iCont
        iRdPerc = 0

        While oSauConsRiscos.Retorno = 0


            With oSauMpRsc
                .CodEmpresa = oSauConsRiscos.CodEmpresa
                .NroFilial = oSauConsRiscos.NroFilial
                .CodLotacao = oSauConsRiscos.CodLotacao
                .CodCargo = oSauConsRiscos.CodCargo
                iAuxiliar = .BuscaChaveMapa()
            End With

            ' Only rows for which BuscaChaveMapa returned False are recorded.
            If Not iAuxiliar Then
                With oSauConsRiscos
                    ' The names are filled in before BuscaChave so that a saved row carries them.
                    .NomeLotacao = oModObj.CR_fGetNomeLotacao(P_EmpLotac, .CodLotacao)
                    .NomeCargo = oModObj.CR_f76GetNomeCargo(P_EmpCargo, .CodCargo)
                    ' BuscaChave keeps a row already present from being saved a second time. A
                    ' failed Salva ends the run.
                    If Not .BuscaChave() Then
                        .Salva(1)
                        If .Retorno <> 0 Then
                            GoTo Sai
                        End If
                    End If
                End With
            End If

            iRdPerc = iRdPerc + 1

            oProgresso.CR_iTituloProcesso = "Verificando ..."
            oProgresso.CR_SetProgresso("Consistência Mapa de Riscos...", iRdPerc * daRdPerc)

            ' LeProximo loads the next row into the same object; the loop ends when Retorno turns
            ' nonzero.
            oSauConsRiscos.LeProximo()

        End While

        ' Runs after all rows are saved and before the report is started.
        Call sOcupaTempo()

        Report1.LogOnServer(CR_oRegConexao.FonteDados, _
                             CR_oRegConexao.UserID, _
                             CR_oRegConexao.UserPWD)

        ' Selecao is never changed from the empty string, so the report gets an empty selection
        ' formula.
        Report1.SelectionFormula = Selecao
        Report1.ReportFileName = CR_f76MontaNomeExterno("rovrmr", False, 0)

        ' When Action(1) fails, the manager's error code and message are shown, but the audit
        ' entry below is still written.
        If Not Report1.Action(1) Then
            iRetorno = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

        oAudit.CR_Registra("Consistência Mapa de Riscos")

' Reached at the normal end, on a zero count, on a failed step, or from the error handler. It
' always closes the progress bar and restores the cursor.
Sai:
        Call oProgresso.CR_Termina()

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        iRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume Sai

    End Sub

    ''' <summary>
    ''' Reads every RUBRICA row and counts them; the count is discarded once the recordset is
    ''' closed.
    ''' </summary>
    Private Sub sOcupaTempo()
        Dim iCont As Short
        Dim sSql As String = ""

        On Error GoTo Trata_Erro
        Dim Rst As ADODB.Recordset


        sSql = "SELECT * FROM RUBRICA"
        sSql = sSql & " ORDER BY rubCodigoRubrica"

        Rst = HSIS.BDConexao.Execute(sSql)

        While Not Rst.EOF
            iCont = iCont + 1
            Rst.MoveNext()
        End While

Trata_Sai:
        If Not Rst Is Nothing Then
            Rst.Close()
        End If
        Rst = Nothing

        Exit Sub

Trata_Erro:

        iCont = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Rotina de Varredura")
        ' As in sListaTpPess, a return of 5 resumes at the next statement, and anything else
        ' closes the recordset and exits.
        If iCont = 5 Then Resume Next

        Resume Trata_Sai

    End Sub

    ''' <summary>
    ''' Clears the selection of every person type, which leaves sImprime with an empty type list.
    ''' </summary>
    Private Sub cmdDesmTpPess_Click() Handles cmdDesmTpPess.Click
        Dim iCont As Short
        For iCont = 0 To Me.lstTpPess.ListCount - 1
            Me.lstTpPess.Selected(iCont) = False
        Next
    End Sub
    ''' <summary>
    ''' Selects every person type, so sImprime lists all of their codes.
    ''' </summary>
    Private Sub cmdSelTpPess_Click() Handles cmdSelTpPess.Click
        Dim iCont As Short
        For iCont = 0 To Me.lstTpPess.ListCount - 1
            Me.lstTpPess.Selected(iCont) = True
        Next
    End Sub
    ''' <summary>
    ''' Button keys other than SAI and IMPRIME are ignored. Errors raised by sImprime's own handler
    ''' paths are shown here.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro
        Select Case Button.Key
            Case "SAI"
                Unload6(Me)

            Case "IMPRIME"
                Call sImprime()

        End Select

        Exit Sub

Trata_Erro:
        Dim iRetorno As Short
        iRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        ' *************************************************************************************
        ' * ABRE Formulário *
        ' *************************************************************************************

        setaHelpContextID(Me)

        Call CR_s76CenterForm(Me) ' Centraliza o form

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        ' The connection must be set before sImprime runs, because both objects query through it.
        With oSauConsRiscos
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        With oSauMpRsc
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        Call sListaTpPess()

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, "Verificação Ausência Mapa de Riscos")


    End Sub


    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub
End Class
