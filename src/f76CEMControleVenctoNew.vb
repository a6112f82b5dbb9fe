' Generates medical exam call-up records (oSauConv) for each person returned by oSauVrEx, filtered
' by branch, person type, lotação, cargo and exam code. cmdContrlVcto_Click skips people on a
' selected leave type and then works out each exam's due date from the person's individual matrix
' and from the lotação/cargo matrices, using age bands or fVerifVenc. cmdContrlDiretoVcto_Click
' instead reuses the due date already stored on the person's exam history. Both routines write
' through GravaReg/GravaReg2, which read the person currently under the oSauVrEx cursor. Form_Load
' must run first, because it gives the shared objects their database connection and sizes
' vtTpAfast. The PL1 picklist, opened by cmdPLst_Click, fills the filter fields through
' PL1_Change.
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports VBLibrary.VBRUN
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6VariantMethods
Imports VBLibrary.VB6SpecialMethods
Imports CRLib80.CRBiblioteca

Partial Class f76CEMControleVenctoNew
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Person cursor shared by both generation routines; GravaReg and GravaReg2 take CodPessoa from
    ''' its current row, so they are only meaningful while it is positioned on a person.
    ''' </summary>
    Dim oSauVrEx As New oSauVerifExm
    ''' <summary>
    ''' One call-up record object reused for every insert; GravaReg/GravaReg2 overwrite each of its
    ''' fields before BuscaChave and Salva, so nothing carries over between exams.
    ''' </summary>
    Dim oSauConv As New oSauConvoc
    ''' <summary>
    ''' Exam-history cursor rebuilt with MontaSet for each exam checked; code after the scan reads
    ''' DataExame, DataVecto and RetornoExm from wherever the scan left it.
    ''' </summary>
    Dim oExMdPes As New oSauExmPessNew
    ''' <summary>
    ''' Created anew for each person in cmdContrlVcto_Click and set to Nothing after its loop.
    ''' </summary>
    Dim oSauMpExInd As oSauExmIndiv
    Dim oSauMpExPInd As oSauExmPerIndiv
    ''' <summary>
    ''' Lotação/cargo matrix cursor, reloaded for every branch, lotação level and cargo combination
    ''' of one person.
    ''' </summary>
    Dim oSauMpExm As o76SauLotCrgExm
    Dim oSauMpExP As o76SauLotCrgExmPer
    Dim lsUsrPrivInd As String = ""
    ''' <summary>
    ''' iNroFilial is 0 for "TODAS" and otherwise holds the chosen branch number. iNroPrm is the
    ''' lotação structure level picked through list index 2, and it sets how many positions of the
    ''' lotação code are used.
    ''' </summary>
    Dim iNroFilial As Short, iNroPrm As Short
    ''' <summary>
    ''' Filled by cbTpPess_Click; an empty value means no person-type grouping is sent to oSauVrEx.
    ''' </summary>
    Dim sCodAgrupMatr As String = ""
    ''' <summary>
    ''' Count of selected leave types and the highest filled index of vtTpAfast (1-based). When it
    ''' is 0, fVerifTempoAfast returns 0 without running its query.
    ''' </summary>
    Dim vtaf As Short
    ''' <summary>
    ''' Sized in sCarregaTpAfast with ReDim(X), where X is the number of list items, so indexes 0..X
    ''' exist. Index 0 is never filled, and even selecting every item fits within the bounds.
    ''' </summary>
    Dim vtTpAfast() As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_007, cmdPLst_004, cmdPLst_003, cmdPLst_002, cmdPLst_001, cmdPLst_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Returns 1 when the person has a leave of one of the selected types that had started by pData
    ''' minus pTempoAfast days and was still open after that day; returns 0 when no such leave
    ''' exists or no type is selected, and -1 when an error occurs. Example with pTempoAfast 30 and
    ''' exam day D: a leave begun 40 days before D counts if it has no return date, or if it
    ''' returned 20 days before D, since that is after D-30. A leave that returned 35 days before D
    ''' does not count.
    ''' </summary>
    Function fVerifTempoAfast(ByVal pCodPessoa As Int32, ByVal pData As Date, ByVal pTempoAfast As Short) As Short

        Dim sSql As String = "", oAfast As ADODB.Recordset

On Error GoTo lR76InputErr

    ' Negating the day count makes DateAdd6 step backward from pData to the reference day.
    Dim dtRef As DateTime = DateAdd6("d", pTempoAfast * (-1), pData)
    Dim iRetorno As Short = 0

    ' With no leave type selected there is nothing to filter on, so the query is skipped; oAfast
    ' stays Nothing and the exit block does not close it.
    If vtaf = 0 Then
        fVerifTempoAfast = iRetorno
        GoTo lR76InputExit
    End If

    sSql = "SELECT * FROM HIST_AFASTAMENTO WHERE"
    sSql = sSql & " hafCodPessoa=" & pCodPessoa
    ' CR_FormatData writes the date literal in the form required by the database class in
    ' HSIS.BDClasse.
    sSql = sSql & " AND hafDataInicioAfast <= " & oLib.CR_FormatData(dtRef, HSIS.BDClasse)
    sSql = sSql & " AND (hafDataRetorno >" & oLib.CR_FormatData(dtRef, HSIS.BDClasse)
    sSql = sSql & " OR hafDataRetorno is Null)"

    ' Builds "AND (type='a' OR type='b' ...)" with embedded quotes doubled. The opening
    ' parenthesis comes from X = 1 and the closing one is added after the loop; vtaf is at least 1
    ' here, so the pair always matches.
    For X As Short = 1 To vtaf
        If X = 1 Then
            sSql = sSql & " AND (hafTipoAfastamento ='" & Replace(vtTpAfast(X), "'", "''") & "'"
        Else
            sSql = sSql & " OR hafTipoAfastamento ='" & Replace(vtTpAfast(X), "'", "''") & "'"
        End If
    Next

    sSql = sSql & ")"

    sSql = sSql & " ORDER BY hafDataInicioAfast ASC"

    ' Only whether any row exists matters; the row contents are never read.
    oAfast = HSIS.BDConexao.Execute(sSql, , 0)

    If Not oAfast.EOF Then iRetorno = 1

    fVerifTempoAfast = iRetorno

' Exit path shared by success and error: it closes the recordset if one was opened and clears the
' SQL text.
lR76InputExit:
    If Not oAfast Is Nothing Then oAfast.Close()
    oAfast = Nothing
    sSql = ""
    Exit Function

' After logging, the function returns -1. The caller skips the person only on 1, so on an error
' the person is still processed.
lR76InputErr:
    oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Verifica Afastamento")
    fVerifTempoAfast = -1
    Resume lR76InputExit
    Resume
    End Function

    ''' <summary>
    ''' Fills the checked list with "code-description" items. cmdContrlVcto_Click later takes the
    ''' text before the first '-' back out as the leave-type code. The item count sizes vtTpAfast,
    ''' so this must run once before any generation.
    ''' </summary>
    Private Sub sCarregaTpAfast(ByRef pLstTpPess As VBLibrary.VB6CheckedListBox)
        Try
            Dim oTp As New oTipoAfast : Dim X As Short
            oTp.BD = HSIS.BDConexao
            oTp.TotalSet = True
            oTp.MontaSet()
            X = 0
            ' MontaSet/LeProximo report 0 in Retorno while positioned on a row; any other value
            ' ends the loop.
            While oTp.Retorno = 0
                pLstTpPess.AddItem((oTp.TipoAfastamento) & "-" & oTp.Denominacao, -1)
                X += 1
                oTp.LeProximo()
            End While

            ' ReDim runs after the loop, so the array matches the number of items actually listed.
            ' If loading fails before this line, vtTpAfast stays unsized.
            ReDim vtTpAfast(X)

        Catch ex As Exception

            File.AppendAllText((HSIS.DiretorioTemp.Replace("\", "/").Replace("/", "//") & "//").Replace("////", "//") & "HLog.txt",
                               Environment.NewLine & "-------------------ERRO-----------------" & Environment.NewLine &
                               "Exception:" & Environment.NewLine &
                               "    mensagem - " & ex.Message & Environment.NewLine &
                               "    stackTrace - " & ex.StackTrace)

            ' Inner exception details are appended only when there is one, between the same start
            ' and end markers.
            If Not IsNothing(ex.InnerException) Then
                File.AppendAllText((HSIS.DiretorioTemp.Replace("\", "/").Replace("/", "//") & "//").Replace("////", "//") & "HLog.txt",
                               Environment.NewLine & "InnerException:" & Environment.NewLine &
                               "    mensagem - " & ex.InnerException.Message & Environment.NewLine &
                               "    stackTrace - " & ex.InnerException.StackTrace)
            End If

            File.AppendAllText((HSIS.DiretorioTemp.Replace("\", "/").Replace("/", "//") & "//").Replace("////", "//") & "HLog.txt",
                               Environment.NewLine & "----------------FIM-ERRO----------------")
        End Try
    End Sub

    ''' <summary>
    ''' Computes the due date from the last exam date and a periodicity code, returns it through
    ''' pdtaux, and returns 1 when it falls inside the inclusive txeDataInicio–txeDataFinal window
    ''' (0 otherwise). Codes 1–7 add fixed months (1, 2, 3, 6, 12, 24, 36). Codes 8, 9, 11 and 12
    ''' depend on the admission date. A code with no Case, such as 10, leaves dtVenc as Nothing.
    ''' </summary>
    Private Function fVerifVenc(ByVal pdtUltExam, ByVal pPeriodic, ByVal pdtAdm, ByRef pdtaux) As Object
        Dim dtVenc As Object = Nothing
        Select Case pPeriodic
            Case 1
                dtVenc = DateAdd6("m", 1, pdtUltExam)
            Case 2
                dtVenc = DateAdd6("m", 2, pdtUltExam)
            Case 3
                dtVenc = DateAdd6("m", 3, pdtUltExam)
            Case 4
                dtVenc = DateAdd6("m", 6, pdtUltExam)
            Case 5
                dtVenc = DateAdd6("m", 12, pdtUltExam)
            Case 6
                dtVenc = DateAdd6("m", 24, pdtUltExam)
            Case 7
                dtVenc = DateAdd6("m", 36, pdtUltExam)
            ' Compares admission plus 12 months with the exam date in txeData. If the exam date is
            ' later, the interval is 6 months; otherwise it is 12. Example: an exam date 10 months
            ' after admission gives a negative DateDiff, so the due date is the last exam plus 12
            ' months.
            Case 8
                dtVenc = DateAdd6("m", 12, pdtAdm)
                If CShort(DateDiff6("d", dtVenc, txeData.FormattedText)) > 0 Then
                    dtVenc = DateAdd6("m", 6, pdtUltExam)
                Else
                    dtVenc = DateAdd6("m", 12, pdtUltExam)
                End If
            ' When the last exam is on or after admission plus 6 months, the interval is 12
            ' months; otherwise it is 6. Example: last exam 8 months after admission, so the due
            ' date is the last exam plus 12 months; last exam 2 months after admission, so plus 6.
            Case 9
                dtVenc = DateAdd6("m", 6, pdtAdm)
                If CShort(DateDiff6("d", dtVenc, pdtUltExam)) >= 0 Then
                    dtVenc = DateAdd6("m", 12, pdtUltExam)
                Else
                    dtVenc = DateAdd6("m", 6, pdtUltExam)
                End If
            ' Same rule as code 9, but with 24 months once the last exam is at least 6 months
            ' after admission; code 12 below uses 36.
            Case 11
                dtVenc = DateAdd6("m", 6, CDate(pdtAdm))
                If CShort(DateDiff6("d", dtVenc, CDate(pdtUltExam))) >= 0 Then
                    dtVenc = DateAdd6("m", 24, CDate(pdtUltExam))
                Else
                    dtVenc = DateAdd6("m", 6, CDate(pdtUltExam))
                End If
            Case 12
                dtVenc = DateAdd6("m", 6, CDate(pdtAdm))
                If CShort(DateDiff6("d", dtVenc, CDate(pdtUltExam))) >= 0 Then
                    dtVenc = DateAdd6("m", 36, CDate(pdtUltExam))
                Else
                    dtVenc = DateAdd6("m", 6, CDate(pdtUltExam))
                End If
        End Select
        ' The date is handed back even when it falls outside the window, so callers can print it.
        pdtaux = dtVenc
        ' Zero-padded "yyyy/mm/dd" strings sort in the same order as the dates, so comparing the
        ' strings is a date comparison with both ends included.
        If Format6(dtVenc, "yyyy/mm/dd") >= Format6(txeDataInicio.FormattedText, "yyyy/mm/dd") And
           Format6(dtVenc, "yyyy/mm/dd") <= Format6(txeDataFinal.FormattedText, "yyyy/mm/dd") Then
            fVerifVenc = 1
        Else
            fVerifVenc = 0
        End If
    End Function

    Private Sub cbFilial_Click() Handles cbFilial.Click
        If cbFilial.Text = "TODAS" Then
            iNroFilial = 0
        Else
            ' Any entry other than "TODAS" is a branch number, stored by implicit conversion to
            ' Short.
            iNroFilial = cbFilial.Text
        End If
    End Sub

    Private Sub cbTpPess_Click() Handles cbTpPess.Click
        Dim iPos As Short, sCodPessoa As String = ""

       On Error GoTo lR76cbTpPessErr

        Me.MousePointer = MousePointerConstants.vbHourglass

        iPos = InStr(cbTpPess.Text, "-")
        If iPos > 0 Then
            sCodPessoa = VB.Left(cbTpPess.Text, iPos - 1)
            iPos = oFAD.CR_fGetAgrupMatricula(sCodPessoa, sCodAgrupMatr)
        Else
            sCodAgrupMatr = ""
        End If

        ' The pointer is reset on both the normal and the error exit.
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub

lR76cbTpPessErr:
        iPos = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca")
        Me.MousePointer = MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Direct variant, shown only for one CustomID. For each filtered person it goes through the
    ''' whole exam history, keeps records with Parecer "1", and writes a call-up through GravaReg.
    ''' The due date it checks is the one already stored in DataVecto; nothing is recalculated from
    ''' matrices or ages.
    ''' </summary>
    Private Sub cmdContrlDiretoVcto_Click() Handles cmdContrlDiretoVcto.Click
        Dim iResult As Short
        Dim iTipoExame As Short

        Dim sCodLotacao As String = ""
        Dim iTotReg As Int32, fPercent As Single, iFAtu As Int32
        ' The privilege check runs before the error handler is armed, so a refused user leaves
        ' without a message from this routine.
        If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.ConvExMd, CRSegMgr80.crEnumPrivilegios.crPodeIncluir, 0) Then Exit Sub

         On Error GoTo lR76outupErr

        ' A lotação code needs a structure level chosen through picklist index 2, because that
        ' choice supplies iNroPrm for the position count below.
        If Trim(txCodLotacao.Text) <> "" Then
            If Trim(txSubDvLot.Text) = "" Then
                iResult = oErr.CR_Msg(449, vbInformation, "Crítica") 'teste numero lotacao error
                cmdPLst(2).SetFocus()
                Exit Sub
            End If
        End If

        ' The number of positions of the lotação code at the chosen structure level, passed to
        ' oSauVrEx together with the code.
        Dim iIndPos As Short = oModObj.CR_f76LotacaoNroPosicoes(iNroPrm)

        ' The date window must be both filled or both empty; this check and the next each catch
        ' one half filled.
        If Not IsDate6(txeDataInicio.Text) And IsDate6(txeDataFinal.Text) Then
            iResult = oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        End If

        If IsDate6(txeDataInicio.Text) And Not IsDate6(txeDataFinal.Text) Then
            iResult = oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If

        ' A window whose start comes after its end is rejected.
        If IsDate6(txeDataInicio.Text) Then
            If DateDiff6("d", txeDataInicio.Text, txeDataFinal.Text) < 0 Then
                iResult = oErr.CR_Msg(238, vbCritical, "Crítica")
                txeDataInicio.SetFocus()
                Exit Sub
            End If
        End If

        ' The exam date is mandatory, because it becomes DataExame on every record written.
        If Not IsDate6(txeData.FormattedText) Then
            iResult = oErr.CR_Msg(22, vbCritical, "Crítica")
            txeData.SetFocus()
            Exit Sub
        End If

        ' The time may be left empty but must be numeric when filled.
        If txeHorario.Text <> "" Then
            If Not IsNumeric6(txeHorario.Text) Then
                iResult = oErr.CR_Msg(22, vbCritical, "Crítica")
                txeHorario.SetFocus()
                Exit Sub
            End If
        End If

        ' A ficha is required before anything runs, although only periodic call-ups store it.
        If Trim(txCodFicha.Text) = "" Then
            iResult = oErr.CR_Msg(24, vbCritical, "Crítica")
            cmdPLst(4).SetFocus()
            Exit Sub
        End If

        Me.MousePointer = MousePointerConstants.vbHourglass

        Call oAudit.CR_Registra("Controle Direto dos Vencimentos dos Exames Médicos")

        Dim i As Short, j As Short
        Dim iNroVezes As Short, aNroQuebras() As Short
        ' Number of lotação structure levels. When it is 0, the run stops through the common exit,
        ' which also resets the progress display.
        iNroVezes = oModObj.CR_f76LotacaoNroQuebras()
        If iNroVezes = 0 Then
            iResult = oErr.CR_Msg(606, vbCritical, "Crítica")
            GoTo lR76FimDireto
        Else
            ReDim aNroQuebras(iNroVezes)
        End If

        ' Filled in reverse, so index 1 holds the position count of the deepest level. Example:
        ' with 3 levels, aNroQuebras(1) comes from level 3 and aNroQuebras(3) from level 1.
        For j = 1 To iNroVezes
            aNroQuebras(j) = oModObj.CR_f76LotacaoNroPosicoes(iNroVezes - j + 1)
        Next

        ' Every filter is assigned before NroRegistros and MontaSet are read.
        With oSauVrEx
            .CodEmpresa = HSIS.CodEmpresa
            If cbFilial.Text = "TODAS" Then
                .NroFilial = 0
            Else
                .NroFilial = CShort(cbFilial.Text)
            End If
            If cbTpPess.Text = "TODOS" Then
                .CodAgrupMatr = ""
            Else
                .CodAgrupMatr = sCodAgrupMatr
            End If
            .CodLotac = txCodLotacao.Text
            .nroPosLot = iIndPos
            iTotReg = .NroRegistros
            ' An empty selection shows a message and leaves through the common exit.
            If iTotReg = 0 Then
                iResult = oErr.CR_Msg(289, vbInformation, "Crítica")
                GoTo lR76FimDireto
            End If

            ' Percent per person. Example: 400 people gives 0.25, so fPercent * iFAtu reaches 100
            ' after the last person.
            fPercent = 100 / iTotReg : iFAtu = 0
            .MontaSet()
        End With

        iResult = CR_fSetProgresso("Controle Direto dos Vencimentos dos Exames Médicos", 0, "Inicializando...", "", 0)
            With oSauVrEx
                Do While oSauVrEx.Retorno = 0
                    ' Looks up a parameter for the person's branch; a 0 result stops the whole run
                    ' (Exit Do), not just this person.
                    Dim ifil As Short = Val(oModObj.CR_fPesqPrFil(ByVal6(Of Short)(.NroFilial), 41))
                    If ifil = 0 Then
                        iResult = oErr.CR_Msg(608, vbCritical, "Crítica")
                        Exit Do
                    End If

                    'verifica cargo from pessoa
                    Dim sCodCargo As String = oModObj.CR_f76GetCodCargoPessoa(oSauVrEx.CodPessoa)
                    ' The cargo filter compares against the person's current cargo; a mismatch
                    ' jumps to the counter so the progress bar still advances.
                    If txCodCargo.Text <> "" Then
                        If txCodCargo.Text <> sCodCargo Then GoTo lR76ControleDiretoServidores
                    End If

                    With oExMdPes
                        .CodPessoa = oSauVrEx.CodPessoa
                        If oSauVrEx.CodPessoa = 28 Then iResult = 1 'so p PO break puropose
                        .TotalSet = True
                        ' Loads every exam record of the person for company P_EmpExMed, not just
                        ' one exam.
                        .MontaSet(P_EmpExMed, "", 0, 0)

                        Dim sCodExam As String = ""
                        'laço PRINCIPAL -> seq.Exame p quando Todos os Exames
                        Do While .Retorno = 0
                            If Trim(.Parecer) = "1" Then 'inforamção p/v é Exame Ativo?
                                ' Only the first active record of each exam code is used. This
                                ' relies on records of the same exam coming one after another; the
                                ' same code appearing again later, after another code, would be
                                ' handled again.
                                If .CodExameMedico <> sCodExam Then 'não pode repetir o sMemExame com R=1 para mais de 1 item da EXAME
                                    sCodExam = .CodExameMedico

                                    If txCodExameMedico.Text <> "" Then
                                        If txCodExameMedico.Text <> .CodExameMedico Then
                                            GoTo lR76ControleDiretoExames
                                        End If
                                    End If

                                    ' Three modes, checked in order: with automatic call-up
                                    ' ticked, every active exam is written; with no start date,
                                    ' every active exam is written as a general call-up; otherwise
                                    ' an exam is written only when its stored due date lies inside
                                    ' the window.
                                    If chkConvocAutom.Value = 1 Then
                                        Dim sTexto As String = "Convocação Automática"
                                        Call GravaReg(oSauConv, .CodExameMedico, If(.TipoExame = 1, 1, 0), sTexto)
                                    ElseIf GetTextBoxValue(txeDataInicio) = "" Then
                                        Dim sTexto As String = "Convocação Geral"
                                        Call GravaReg(oSauConv, .CodExameMedico, If(.TipoExame = 1, 1, 0), sTexto)
                                    Else
                                        If IsDate6(.DataVecto) Then
                                            If Format6(.DataVecto, "yyyy/mm/dd") >= Format6(txeDataInicio.FormattedText, "yyyy/mm/dd") And
                                               Format6(.DataVecto, "yyyy/mm/dd") <= Format6(txeDataFinal.FormattedText, "yyyy/mm/dd") Then

                                                Dim sTexto As String = "Últ.Exame: " & .DataExame & "  Vencto.: " & .DataVecto
                                                Call GravaReg(oSauConv, .CodExameMedico, If(.TipoExame = 1, 1, 0), sTexto)
                                            End If
                                        End If
                                    End If
                                End If 'R
                            End If 'R=1
' Target of the skip jumps; it always advances the history, so a skipped exam cannot stall the
' loop.
lR76ControleDiretoExames:   .LeProximo()  'próximo exame da pessoa
                        Loop
                    End With
' Reached by every person, including those skipped by the cargo filter, so the counter matches the
' number of people read.
lR76ControleDiretoServidores: iFAtu = iFAtu + 1
                    iResult = CR_fSetProgresso("Controle Direto dos Vencimentos dos Exames Médicos", 1, "Controle Vencimento Exames...", "", fPercent * iFAtu)
                    oSauVrEx.LeProximo()  'próximo servidor da lotação anterior
                Loop
            End With

lR76FimDireto:
        CR_sResetProgresso()
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub

' When CR_TrataErros returns 5, execution resumes after the failing statement; any other result
' ends the run here.
lR76outupErr:
        iResult = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Controle de Vcto. Direto de Exames")
        If iResult = 5 Then Resume Next
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub

    End Sub

    ''' <summary>
    ''' Writes one call-up for the person under oSauVrEx. Periodic exams (iTipoExame 1) are stored
    ''' with TipoExameOcup 3 and the chosen ficha; all others get 0 and no ficha. The record is
    ''' saved only when BuscaChave finds no existing match, so running again does not add a second
    ''' copy.
    ''' </summary>
    Private Sub GravaReg(ByRef oSauConv As oSauConvoc, ByRef sCodExame As String, ByRef iTipoExame As Short, ByRef stexto As String)
        With oSauConv
            .CodPessoa = oSauVrEx.CodPessoa
            .CodExameMedico = sCodExame
            .DataExame = txeData.FormattedText
            If iTipoExame = 1 Then
                .TipoExameOcup = 3 'periodico
                .CodFicha = txCodFicha.Text 'sem a ficha de avaliacao nao existe o periodico
            Else
                .TipoExameOcup = 0 'complementar
                .CodFicha = ""
            End If
            .HoraExame = txeHorario.Text
            .LocalExame = txLocal.Text
            .codCNES = txUnidade.Text
            ' The " * " separator marks records written by the direct routine; GravaReg2 writes "
            ' # " instead.
            .Observacao = stexto & " * " & txObserv.Text
            If Not .BuscaChave() Then .Salva(1)
        End With
    End Sub

    Private Sub cmdDesmTpAfTodos_Click() Handles cmdDesmTpAfTodos.Click
        Dim X As Short
        For X = 0 To lstTpAfast.ListCount - 1
            lstTpAfast.Selected(X) = False
        Next
    End Sub

    ''' <summary>
    ''' Sets up the shared PL1 picklist for the requested list and opens it with Ativa. The same
    ''' Index comes back as Indice in PL1_Change, which decides which field receives the chosen
    ''' value.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim sSql As String = ""
        Me.MousePointer = MousePointerConstants.vbHourglass
        Me.PL1.DBClasse = HSIS.BDClasse
        Me.PL1.DBConexao = HSIS.BDConexao
        Me.PL1.Indice = Index

        Select Case Index
            Case 0
                ' The lotação list is built per branch, so it will not open while "TODAS" is
                ' selected.
                If iNroFilial = 0 Then
                    oErr.CR_Msg(577, vbCritical, "Crítica")
                    Me.MousePointer = MousePointerConstants.vbDefault
                    cbFilial.SetFocus()
                    Exit Sub
                End If
                Me.PL1.Tipo = 3
                Me.PL1.Titulo = "Lotação"
                Me.PL1.CodEmpresa = HSIS.CodEmpresa
                Me.PL1.NroFilial = iNroFilial
                Me.PL1.Restricao = oModObj.CR_TipoRestricao
                Me.PL1.UserGrupo = HSIS.UsrNivel
                Me.PL1.UserID = HSIS.UsrNome
            Case 1 : Me.PL1.Tipo = 0
                Me.PL1.Titulo = "Exames Médicos"
                Me.PL1.Campo1 = "exmCodExameMedico" : Me.PL1.Campo2 = "exmDenominacao"
                ' From pack number 24 onward, only exams with exmHabilitado 0 or null are offered.
                If oModObj.fGetNroPackAtual() >= 24 Then
                    Me.PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & Replace(P_EmpExMed, "'", "''") & "' AND (exmHabilitado = 0 OR exmHabilitado Is Null)"
                Else
                    Me.PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & Replace(P_EmpExMed, "'", "''") & "'"
                End If
                Me.PL1.SqlOrdCod = "ORDER BY exmCodExameMedico ASC"
            Case 2
                Me.PL1.Tipo = 0
                Me.PL1.Titulo = "Estrutura Lotação"
                Me.PL1.Campo1 = "eslLotacaoNroSeql"
                Me.PL1.Campo2 = "eslLotacaoDenominacao"
                Me.PL1.Sql = "ESTRUTURA_LOTACAO"
                Me.PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"
            Case 3 : Me.PL1.Tipo = 0
                Me.PL1.Titulo = "Cargos"
                Me.PL1.Campo1 = "CodCargo"
                Me.PL1.Campo2 = "Denominacao"
                Me.PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & Replace(P_EmpCargo, "'", "''") & "' AND Habilitado=0"
                ' Numeric cargo codes are sorted as numbers, using the syntax of the database
                ' class: Val for 0, TO_NUMBER for 1 and for any unlisted class, CAST for 2 to 4.
                ' Without this, text order would put "10" before "9".
                If oModObj.CR_f76CodCargoNumerico() Then
                    If HSIS.BDClasse = 0 Then
                        Me.PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
                    ElseIf HSIS.BDClasse = 1 Then
                        Me.PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    ElseIf HSIS.BDClasse = 2 Or HSIS.BDClasse = 3 Or HSIS.BDClasse = 4 Then
                        Me.PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
                    Else
                        Me.PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    End If
                Else
                    Me.PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
                End If
                Me.PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"

            Case 4 : Me.PL1.Tipo = 0
                Me.PL1.Titulo = "Ficha de Avaliação"
                ' DISTINCT lists each ficha once, even when its structure table holds several rows
                ' for it.
                Me.PL1.Campo1 = "DISTINCT sfaCodFicha"
                Me.PL1.Campo2 = "sfaDenomFicha"
                sSql = "SAU_ESTRUT_FICHA_AVAL WHERE sfaCodEmpresa='" & Replace(P_EmpExMed, "'", "''") & "'"
                Me.PL1.Sql = sSql
                Me.PL1.SqlOrdCod = "ORDER BY sfaCodFicha ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY sfaDenomFicha ASC"
            Case 7
                Me.PL1.Tipo = 0
                Me.PL1.Titulo = "CNES"
                Me.PL1.Campo1 = "codCNES" : Me.PL1.Campo2 = "NomeUnidade"
                Me.PL1.Sql = "CAD_CNES WHERE (Habilitado Is Null OR Habilitado=0)"
                Me.PL1.SqlOrdCod = "ORDER BY codCNES ASC" : Me.PL1.SqlOrdAlfa = "ORDER BY NomeUnidade ASC"
        End Select
        Me.PL1.Ativa()

    End Sub

    ''' <summary>
    ''' Main generation routine. It checks the inputs, collects the selected leave types, and then
    ''' for each filtered person: skips them on a long leave, applies the cargo filter, and runs the
    ''' person's individual matrix and then the lotação/cargo matrices. Each exam that passes the
    ''' sex, exam-type and age checks is written through GravaReg2 when it is absent, when a mode
    ''' forces it, or when its computed due date falls in the window.
    ''' </summary>
    Private Sub cmdContrlVcto_Click() Handles cmdContrlVcto.Click
        Dim iResult As Short
        Dim iTipoExame As Short

        Dim sCodLotacao As String = ""
        Dim iDep As Short, sCodCargo As String = "", sramal As String, sSql As String = ""

        Dim dtProxExame As Object
        Dim iPeriodicidade As Short, dtVento As Object
        Dim iResultVerifVenc As Short
        Dim vtOutroDep() As Short
        Dim dtData As Object
        Dim iAnos As Short, dtAux As Object
        Dim sIconic As String = ""
        Dim iTotReg As Int32, fPercent As Single, iFAtu As Int32

        If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.ConvExMd, CRSegMgr80.crEnumPrivilegios.crPodeIncluir, 0) Then Exit Sub

        On Error GoTo lR76outupErr

        If Trim(txCodLotacao.Text) <> "" Then
            If Trim(txSubDvLot.Text) = "" Then
                iResult = oErr.CR_Msg(449, vbInformation, "Crítica") 'teste numero lotacao error
                cmdPLst(2).SetFocus()
                Exit Sub
            End If
        End If

        Dim iIndPos As Short = oModObj.CR_f76LotacaoNroPosicoes(iNroPrm)

        If Not IsDate6(txeDataInicio.Text) And IsDate6(txeDataFinal.Text) Then
            iResult = oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        End If

        If IsDate6(txeDataInicio.Text) And Not IsDate6(txeDataFinal.Text) Then
            iResult = oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If

        If IsDate6(txeDataInicio.Text) Then
            If DateDiff6("d", txeDataInicio.Text, txeDataFinal.Text) < 0 Then
                iResult = oErr.CR_Msg(238, vbCritical, "Crítica")
                txeDataInicio.SetFocus()
                Exit Sub
            End If
        End If

        'tipos de afastamento em vtAf
        vtaf = 0
        ' Rebuilds the leave-type filter from scratch on each run (vtaf is zeroed first), taking
        ' the code before the first '-'. Example: the item "AB-Description" stores "AB" at
        ' vtTpAfast(vtaf).
        For X As Short = 0 To lstTpAfast.ListCount - 1
            If lstTpAfast.Selected(X) Then
                Dim sTpA As String
                sTpA = lstTpAfast.List(X)
                Dim iPos As Short = InStr(sTpA, "-")
                ' Every item is built as code & "-" & description by sCarregaTpAfast, so iPos is
                ' at least 1 here.
                sTpA = VB.Left(sTpA, iPos - 1)
                vtaf += 1
                vtTpAfast(vtaf) = sTpA
            End If
        Next

        If Not IsDate6(txeData.FormattedText) Then
            iResult = oErr.CR_Msg(22, vbCritical, "Crítica")
            txeData.SetFocus()
            Exit Sub
        End If

        If txeHorario.Text <> "" Then
            If Not IsNumeric6(txeHorario.Text) Then
                iResult = oErr.CR_Msg(22, vbCritical, "Crítica")
                txeHorario.SetFocus()
                Exit Sub
            End If
        End If

        If Trim(txCodFicha.Text) = "" Then
            iResult = oErr.CR_Msg(24, vbCritical, "Crítica")
            cmdPLst(4).SetFocus()
            Exit Sub
        End If

        Me.MousePointer = MousePointerConstants.vbHourglass

        Call oAudit.CR_Registra("Controle dos Vencimentos dos Exames Médicos")

        Dim i As Short, j As Short
        Dim iNroVezes As Short, aNroQuebras() As Short
        iNroVezes = oModObj.CR_f76LotacaoNroQuebras()
        If iNroVezes = 0 Then
            iResult = oErr.CR_Msg(606, vbCritical, "Crítica")
            GoTo lR76Fim
        Else
            ReDim aNroQuebras(iNroVezes)
        End If

        For j = 1 To iNroVezes
            aNroQuebras(j) = oModObj.CR_f76LotacaoNroPosicoes(iNroVezes - j + 1)
        Next

        With oSauVrEx
            .CodEmpresa = HSIS.CodEmpresa
            If cbFilial.Text = "TODAS" Then
                .NroFilial = 0
            Else
                .NroFilial = CShort(cbFilial.Text)
            End If
            If cbTpPess.Text = "TODOS" Then
                .CodAgrupMatr = ""
            Else
                .CodAgrupMatr = sCodAgrupMatr
            End If
            .CodLotac = txCodLotacao.Text
            .nroPosLot = iIndPos
            iTotReg = .NroRegistros
            If iTotReg = 0 Then
                iResult = oErr.CR_Msg(289, vbInformation, "Crítica")
                GoTo lR76Fim
            End If

            fPercent = 100 / iTotReg : iFAtu = 0
            .MontaSet()
        End With

        iResult = CR_fSetProgresso("Exames Médicos - Vencimento", 0, "Inicializando...", "", 0)
        Do While oSauVrEx.Retorno = 0

            ' Uses a 30-day window before the exam date. A person whose selected-type leave began
            ' at least 30 days earlier and was still open at that point is skipped entirely. An
            ' error result (-1) does not skip.
            iResultVerifVenc = fVerifTempoAfast(oSauVrEx.CodPessoa, CDate(txeData.FormattedText), 30)

            If iResultVerifVenc = 1 Then
                GoTo lR76ControleMultiplosServidores
            End If

            Dim ifil As Short = Val(oModObj.CR_fPesqPrFil(ByVal6(Of Short)(oSauVrEx.NroFilial), 41))
            If ifil = 0 Then
                iResult = oErr.CR_Msg(608, vbCritical, "Crítica")
                Exit Do
            End If

            'verifica cargo from pessoa
            sCodCargo = oModObj.CR_f76GetCodCargoPessoa(oSauVrEx.CodPessoa)
            If txCodCargo.Text <> "" Then
                If txCodCargo.Text <> sCodCargo Then GoTo lR76ControleMultiplosServidores
            End If

            ' The person's sex is read once and used to exclude exams in both matrix passes.
            Dim iSexoServidor As Short = oModObj.CR_fGetSexo(oSauVrEx.CodPessoa)
            Dim bExcecao As Boolean

            ' Only for CustomID CST0068: user field 37 with a positive numeric value marks the
            ' person as an exception. The matrix pass then applies a 12-month interval; the
            ' individual pass below ignores this flag.
            If HSIS.CustomID = "CST0068" Then
                iResult = oModObj.CR_fGetCampoUsuario(ByVal6(Of Integer)(oSauVrEx.CodPessoa), 37, sIconic)
                If Val(sIconic) > 0 Then
                    bExcecao = True
                Else
                    bExcecao = False
                End If
            Else
                bExcecao = False
            End If


            ' Individual matrix: the exams assigned to this person directly, for company
            ' P_EmpExMed.
            oSauMpExInd = New oSauExmIndiv
            With oSauMpExInd
                .BD = HSIS.BDConexao
                .TipoBanco = HSIS.BDClasse

                .CodPessoa = oSauVrEx.CodPessoa
                .TotalSet = True
                .MontaSet(P_EmpExMed, oSauVrEx.CodPessoa)

                'laço PRINCIPAL -> seq.Exame p quando Todos os Exames
                Do While .Retorno = 0
                    'teste exame especifico
                    If txCodExameMedico.Text <> "" Then
                        If txCodExameMedico.Text <> .CodExameMedico Then
                            GoTo lR76ControleMultiplosExames
                        End If
                    End If

                    'teste sexo pessoa
                    If iSexoServidor = 0 Then
                        If .Sexo = 1 Then GoTo lR76ControleMultiplosExames
                    Else
                        If .Sexo = 2 Then GoTo lR76ControleMultiplosExames
                    End If

                    'teste tipo de exame
                    If .TipoExame <> 1 Then
                        If oSauMpExInd.ComplPartExPer <> 1 Then GoTo lR76ControleMultiplosExames
                    End If

                    ' Automatic and general call-ups are written without looking at the history or
                    ' at any due date.
                    If chkConvocAutom.Value = 1 Then
                        Dim sTexto As String = "Convocação Automática"
                        Call GravaReg2(oSauConv, oSauMpExInd.CodExameMedico, If(oSauMpExInd.TipoExame = 1, 1, 0), sTexto)
                        GoTo lR76ControleMultiplosExames
                    End If

                    'teste se tem data especificada
                    If GetTextBoxValue(txeDataInicio) = "" Then
                        Dim sTexto As String = "Convocação Geral"
                        Call GravaReg2(oSauConv, oSauMpExInd.CodExameMedico, If(oSauMpExInd.TipoExame = 1, 1, 0), sTexto)
                        GoTo lR76ControleMultiplosExames
                    End If

                    ' Finds the first history record with Parecer "1" for this exam; Exit Do
                    ' leaves oExMdPes on that row. dtData stays an empty string when there is
                    ' none, and the branches below test for that.
                    dtData = ""
                    With oExMdPes
                        .CodPessoa = oSauVrEx.CodPessoa
                        .TotalSet = True
                        .MontaSet(P_EmpExMed, oSauMpExInd.CodExameMedico, 0, 0)
                        Do While .Retorno = 0
                            If Trim(.Parecer) = "1" Then 'inforamção p/v é Exame Ativo?
                                Exit Do
                            End If
                            .LeProximo()  'próximo exame da pessoa
                        Loop
                        If .Retorno = 0 Then dtData = .DataExame
                    End With
                    ' For CustomID CST0080 with RetornoExm above 1 and valid dates, the stored due
                    ' date decides. This branch comes before the periodic/complementary
                    ' calculation and replaces it.
                    If HSIS.CustomID = "CST0080" And oExMdPes.RetornoExm > 1 And IsDate6(oExMdPes.DataVecto) And IsDate6(dtData) Then
                        If Format6(oExMdPes.DataVecto, "yyyy/mm/dd") >= Format6(txeDataInicio.FormattedText, "yyyy/mm/dd") And
                           Format6(oExMdPes.DataVecto, "yyyy/mm/dd") <= Format6(txeDataFinal.FormattedText, "yyyy/mm/dd") Then
                            Dim sTexto As String = "Últ.Exame: " & dtData & "  Vencto.: " & oExMdPes.DataVecto
                            Call GravaReg2(oSauConv, oSauMpExInd.CodExameMedico, If(oSauMpExInd.TipoExame = 1, 1, 0), sTexto)
                        End If
                    ' Periodic exam: its age-band months come from the person's periodicity row.
                    ' When no row is found, the exam is passed over with no record written.
                    ElseIf .TipoExame = 1 Then
                        oSauMpExPInd = New oSauExmPerIndiv
                        With oSauMpExPInd
                            .BD = HSIS.BDConexao
                            .TipoBanco = HSIS.BDClasse
                            .CodPessoa = oSauVrEx.CodPessoa
                            .CodExameMedico = oSauMpExInd.CodExameMedico
                            .TotalSet = False
                            .MontaSet()
                            If .Retorno = 0 Then
                                'determina ANOS completados pelo pessoa
                                iAnos = fIdadeAnos(oSauVrEx.DataNascim, txeData.FormattedText)
                                ' Age bands are under 18, 18 to 45 and over 45, counted in
                                ' completed years between birth and the exam date. A band with 0
                                ' months means the exam is not called up at that age.
                                If iAnos < 18 And .ExmMedPerMenor18 = 0 Then GoTo lR76ControleMultiplosExames
                                If iAnos > 17 And iAnos < 46 And .ExmMedPer18a45 = 0 Then GoTo lR76ControleMultiplosExames
                                If iAnos > 45 And .ExmMedPerMaior45 = 0 Then GoTo lR76ControleMultiplosExames

                                ' An active matrix item with no active history produces an "Exame
                                ' Ausente" call-up, whatever the date window.
                                If dtData.ToString = "" Then 'não tem data mas achou que item ativo da matriz (teve que fazer mais atualizações de schema e carga só desta MATRIZ)
                                    Dim sTexto As String = "Exame Ausente"
                                    Call GravaReg2(oSauConv, oSauMpExInd.CodExameMedico, If(oSauMpExInd.TipoExame = 1, 1, 0), sTexto)
                                Else
                                    ' Due date = last active exam + the months of the person's age
                                    ' band. Example: age 30 with ExmMedPer18a45 = 12 gives the
                                    ' last exam plus 12 months, written only if it lies inside the
                                    ' window.
                                    iAnos = fIdadeAnos(oSauVrEx.DataNascim, txeData.FormattedText)
                                    If iAnos < 18 Then
                                        dtAux = DateAdd6("m", .ExmMedPerMenor18, dtData)
                                    ElseIf iAnos < 46 Then
                                        dtAux = DateAdd6("m", .ExmMedPer18a45, dtData)
                                    Else
                                        dtAux = DateAdd6("m", .ExmMedPerMaior45, dtData)
                                    End If
                                    If Format6(dtAux, "yyyy/mm/dd") >= Format6(txeDataInicio.FormattedText, "yyyy/mm/dd") And
                                       Format6(dtAux, "yyyy/mm/dd") <= Format6(txeDataFinal.FormattedText, "yyyy/mm/dd") Then
                                        Dim sTexto As String = "Últ.Exame: " & dtData & "  Vencto.: " & dtAux
                                        Call GravaReg2(oSauConv, oSauMpExInd.CodExameMedico, If(oSauMpExInd.TipoExame = 1, 1, 0), sTexto)
                                    End If
                                End If
                                GoTo lR76ControleMultiplosExames
                            End If
                        End With
                        oSauMpExPInd = Nothing
                    Else 'tipo exame complementar
                        'verifica se IDADE pode fazer exame
                        If .PeriodExCompl = 10 Then 'periodicidade variavel de acordo com idade
                            'determina ANOS completados pelo funcionário
                            iAnos = fIdadeAnos(oSauVrEx.DataNascim, txeData.FormattedText)
                            If iAnos < 18 And oSauMpExInd.ExmMedCplMenor18 = 0 Then GoTo lR76ControleMultiplosExames
                            If iAnos > 17 And iAnos < 46 And oSauMpExInd.ExmMedCpl18a45 = 0 Then GoTo lR76ControleMultiplosExames
                            If iAnos > 45 And oSauMpExInd.ExmMedCplMaior45 = 0 Then GoTo lR76ControleMultiplosExames
                        End If

                        If dtData.ToString = "" Then 'não tem data mas achou que item ativo da matriz (teve que fazer mais atualizações de schema e carga só desta MATRIZ)
                            Dim sTexto As String = "Exame Ausente"
                            Call GravaReg2(oSauConv, oSauMpExInd.CodExameMedico, If(oSauMpExInd.TipoExame = 1, 1, 0), sTexto)
                        Else
                            If .PeriodExCompl <> 10 Then
                                ' fVerifVenc also receives the contract start date, which codes 8,
                                ' 9, 11 and 12 compare against.
                                iPeriodicidade = fVerifVenc(dtData, .PeriodExCompl, oSauVrEx.DtInicioContrato, dtVento)
                                If iPeriodicidade = 1 Then
                                    Dim sTexto As String = "Últ.Exame: " & dtData & "  Vencto.: " & dtVento
                                    Call GravaReg2(oSauConv, oSauMpExInd.CodExameMedico, If(oSauMpExInd.TipoExame = 1, 1, 0), sTexto)
                                End If
                            Else
                                iAnos = fIdadeAnos(oSauVrEx.DataNascim, txeData.FormattedText)
                                If iAnos < 18 Then
                                    dtAux = DateAdd6("m", oSauMpExInd.ExmMedCplMenor18, dtData)
                                ElseIf iAnos < 46 Then
                                    dtAux = DateAdd6("m", oSauMpExInd.ExmMedCpl18a45, dtData)
                                Else
                                    dtAux = DateAdd6("m", oSauMpExInd.ExmMedCplMaior45, dtData)
                                End If
                                If Format6(dtAux, "yyyy/mm/dd") >= Format6(txeDataInicio.FormattedText, "yyyy/mm/dd") And
                                   Format6(dtAux, "yyyy/mm/dd") <= Format6(txeDataFinal.FormattedText, "yyyy/mm/dd") Then
                                    Dim sTexto As String = "Últ.Exame: " & dtData & "  Vencto.: " & dtAux
                                    Call GravaReg2(oSauConv, oSauMpExInd.CodExameMedico, If(oSauMpExInd.TipoExame = 1, 1, 0), sTexto)
                                End If
                            End If
                        End If
                    End If

lR76ControleMultiplosExames:        .LeProximo()  'próximo exame da pessoa
                Loop
            End With
            oSauMpExInd = Nothing

            ' Matrix pass. It checks the person's branch first and then branch 0; each lotação
            ' level, deepest first, as a prefix of the person's lotação code; and the person's
            ' cargo, then cargo "0". That is up to 2 × iNroVezes × 2 loads per person. An exam
            ' found in several of these, or already in the individual matrix, reaches GravaReg2
            ' again, and BuscaChave decides whether a new record is added.
            oSauMpExm = New o76SauLotCrgExm
            With oSauMpExm
                .BD = HSIS.BDConexao : .TipoBanco = HSIS.BDClasse
                .CodEmpresa = HSIS.CodEmpresa
                For i = 1 To 2  'loop MATRIZES
                    .NroFilial = If(i = 1, oSauVrEx.NroFilial, 0)   'sempre primeiro pela lotação da pessoa

                    For j = 1 To iNroVezes 'estrutura(s) de lotações que possívelmente gravaram Matriz para a pessoa
                        ' Example: lotação "010203" with aNroQuebras 6, 4 and 2 gives the prefixes
                        ' "010203", "0102" and "01".
                        .CodLotacao = VB.Left(oSauVrEx.CodLotacao, aNroQuebras(j)) 'sequencial de cada SET da estrutura
                        For X As Short = 1 To 2 'loop cargo
                            .CodCargo = If(X = 1, sCodCargo, "0")
                            .TotalSet = False : .ExclExMed = 1
                            .MontaSet(P_EmpLotac, P_EmpExMed)
                            Do While .Retorno = 0
                                If txCodExameMedico.Text <> "" Then
                                    If txCodExameMedico.Text <> .CodExameMedico Then GoTo lR76ControleMultiplosExames2
                                End If

                                If iSexoServidor = 0 Then 'masc
                                    If .Sexo = 1 Then GoTo lR76ControleMultiplosExames2
                                Else
                                    If .Sexo = 2 Then GoTo lR76ControleMultiplosExames2
                                End If

                                If .TipoExame <> 1 Then
                                    If oSauMpExm.ComplPartExPer <> 1 Then GoTo lR76ControleMultiplosExames2
                                End If

                                If chkConvocAutom.Value = 1 Then
                                    Dim sTexto As String = "Convocação Automática"
                                    Call GravaReg2(oSauConv, oSauMpExm.CodExameMedico, If(oSauMpExm.TipoExame = 1, 1, 0), sTexto)
                                    GoTo lR76ControleMultiplosExames2
                                End If

                                If GetTextBoxValue(txeDataInicio) = "" Then
                                    Dim sTexto As String = "Convocação Geral"
                                    Call GravaReg2(oSauConv, oSauMpExm.CodExameMedico, If(oSauMpExm.TipoExame = 1, 1, 0), sTexto)
                                    GoTo lR76ControleMultiplosExames2
                                End If

                                dtData = ""
                                With oExMdPes
                                    .CodPessoa = oSauVrEx.CodPessoa
                                    .TotalSet = True
                                    .MontaSet(P_EmpExMed, oSauMpExm.CodExameMedico, 0, 0)
                                    Do While .Retorno = 0
                                        If Trim(.Parecer) = "1" Then 'inforamção p/v é Exame Ativo?
                                            Exit Do
                                        End If
                                        .LeProximo()  'próximo exame da pessoa
                                    Loop
                                    If .Retorno = 0 Then dtData = .DataExame
                                End With
                                ' Same CST0080 rule as in the individual pass: the stored due date
                                ' replaces the calculation.
                                If HSIS.CustomID = "CST0080" And oExMdPes.RetornoExm > 1 And IsDate6(oExMdPes.DataVecto) And IsDate6(dtData) Then
                                    If Format6(oExMdPes.DataVecto, "yyyy/mm/dd") >= Format6(txeDataInicio.FormattedText, "yyyy/mm/dd") And
                                       Format6(oExMdPes.DataVecto, "yyyy/mm/dd") <= Format6(txeDataFinal.FormattedText, "yyyy/mm/dd") Then
                                        Dim sTexto As String = "Últ.Exame: " & dtData & "  Vencto.: " & oExMdPes.DataVecto
                                        Call GravaReg2(oSauConv, oSauMpExm.CodExameMedico, If(oSauMpExm.TipoExame = 1, 1, 0), sTexto)
                                    End If
                                ElseIf .TipoExame = 1 Then
                                    ' Periodic matrix exam: its age bands come from the
                                    ' periodicity row with the same branch, lotação, cargo and
                                    ' exam keys.
                                    oSauMpExP = New o76SauLotCrgExmPer
                                    With oSauMpExP
                                        .BD = HSIS.BDConexao : .TipoBanco = HSIS.BDClasse

                                        .CodEmpresa = HSIS.CodEmpresa
                                        .NroFilial = oSauMpExm.NroFilial
                                        .CodLotacao = oSauMpExm.CodLotacao
                                        .CodCargo = oSauMpExm.CodCargo
                                        .CodExameMedico = oSauMpExm.CodExameMedico
                                        .TotalSet = False
                                        .MontaSet()
                                        If .Retorno = 0 Then
                                            'determina ANOS completados pelo funcionário
                                            iAnos = fIdadeAnos(oSauVrEx.DataNascim, txeData.FormattedText)
                                            If iAnos < 18 And .ExmMedPerMenor18 = 0 Then GoTo lR76ControleMultiplosExames2
                                            If iAnos > 17 And iAnos < 46 And .ExmMedPer18a45 = 0 Then GoTo lR76ControleMultiplosExames2
                                            If iAnos > 45 And .ExmMedPerMaior45 = 0 Then GoTo lR76ControleMultiplosExames2

                                            If dtData.ToString = "" Then 'não tem data mas achou que item ativo da matriz (teve que fazer mais atualizações de schema e carga só desta MATRIZ)
                                                Dim sTexto As String = "Exame Ausente"
                                                Call GravaReg2(oSauConv, oSauMpExm.CodExameMedico, If(oSauMpExm.TipoExame = 1, 1, 0), sTexto)
                                            Else
                                                iAnos = fIdadeAnos(oSauVrEx.DataNascim, txeData.FormattedText)
                                                If iAnos < 18 Then
                                                    ' Exception people get a fixed 12-month interval in
                                                    ' every age band, in place of the band months.
                                                    If bExcecao Then
                                                        dtAux = DateAdd6("m", 12, dtData)
                                                    Else
                                                        dtAux = DateAdd6("m", .ExmMedPerMenor18, dtData)
                                                    End If
                                                ElseIf iAnos < 46 Then
                                                    If bExcecao Then
                                                        dtAux = DateAdd6("m", 12, dtData)
                                                    Else
                                                        dtAux = DateAdd6("m", .ExmMedPer18a45, dtData)
                                                    End If
                                                Else
                                                    If bExcecao Then
                                                        dtAux = DateAdd6("m", 12, dtData)
                                                    Else
                                                        dtAux = DateAdd6("m", .ExmMedPerMaior45, dtData)
                                                    End If
                                                End If
                                                If Format6(dtAux, "yyyy/mm/dd") >= Format6(txeDataInicio.FormattedText, "yyyy/mm/dd") And
                                                   Format6(dtAux, "yyyy/mm/dd") <= Format6(txeDataFinal.FormattedText, "yyyy/mm/dd") Then
                                                    Dim sTexto As String = "Últ.Exame: " & dtData & "  Vencto.: " & dtAux
                                                    Call GravaReg2(oSauConv, oSauMpExm.CodExameMedico, If(oSauMpExm.TipoExame = 1, 1, 0), sTexto)
                                                End If
                                            End If
                                            GoTo lR76ControleMultiplosExames2
                                        End If
                                    End With
                                    oSauMpExP = Nothing
                                Else 'tipo exame complementar de MATRIZ
                                    'verifica se IDADE pode fazer exame
                                    If .PeriodExCompl = 10 Then 'periodicidade variavel de acordo com idade
                                        'determina ANOS completados pelo funcionário
                                        iAnos = fIdadeAnos(oSauVrEx.DataNascim, txeData.FormattedText)
                                        If iAnos < 18 And oSauMpExm.ExmMedCplMenor18 = 0 Then GoTo lR76ControleMultiplosExames2
                                        If iAnos > 17 And iAnos < 46 And oSauMpExm.ExmMedCpl18a45 = 0 Then GoTo lR76ControleMultiplosExames2
                                        If iAnos > 45 And oSauMpExm.ExmMedCplMaior45 = 0 Then GoTo lR76ControleMultiplosExames2
                                    End If

                                    If dtData.ToString = "" Then 'não tem data mas achou que item ativo da matriz (teve que fazer mais atualizações de schema e carga só desta MATRIZ)
                                        Dim sTexto As String = "Exame Ausente"
                                        Call GravaReg2(oSauConv, oSauMpExm.CodExameMedico, If(oSauMpExm.TipoExame = 1, 1, 0), sTexto)
                                    Else
                                        If .PeriodExCompl <> 10 Then
                                            ' For exception people the periodicity code is
                                            ' replaced by 5, which fVerifVenc turns into 12 months
                                            ' after the last exam.
                                            If bExcecao Then
                                                iPeriodicidade = fVerifVenc(dtData, 5, oSauVrEx.DtInicioContrato, dtVento)
                                            Else
                                                iPeriodicidade = fVerifVenc(dtData, .PeriodExCompl, oSauVrEx.DtInicioContrato, dtVento)
                                            End If
                                            If iPeriodicidade = 1 Then
                                                Dim sTexto As String = "Últ.Exame: " & dtData & "  Vencto.: " & dtVento
                                                Call GravaReg2(oSauConv, oSauMpExm.CodExameMedico, If(oSauMpExm.TipoExame = 1, 1, 0), sTexto)
                                            End If
                                        Else
                                            iAnos = fIdadeAnos(oSauVrEx.DataNascim, txeData.FormattedText)
                                            If iAnos < 18 Then
                                                If bExcecao Then
                                                    dtAux = DateAdd6("m", 12, dtData)
                                                Else
                                                    dtAux = DateAdd6("m", oSauMpExm.ExmMedCplMenor18, dtData)
                                                End If
                                            ElseIf iAnos < 46 Then
                                                If bExcecao Then
                                                    dtAux = DateAdd6("m", 12, dtData)
                                                Else
                                                    dtAux = DateAdd6("m", oSauMpExm.ExmMedCpl18a45, dtData)
                                                End If
                                            Else
                                                If bExcecao Then
                                                    dtAux = DateAdd6("m", 12, dtData)
                                                Else
                                                    dtAux = DateAdd6("m", oSauMpExm.ExmMedCplMaior45, dtData)
                                                End If
                                            End If
                                            If Format6(dtAux, "yyyy/mm/dd") >= Format6(txeDataInicio.FormattedText, "yyyy/mm/dd") And
                                               Format6(dtAux, "yyyy/mm/dd") <= Format6(txeDataFinal.FormattedText, "yyyy/mm/dd") Then
                                                Dim sTexto As String = "Últ.Exame: " & dtData & "  Vencto.: " & dtAux
                                                Call GravaReg2(oSauConv, oSauMpExm.CodExameMedico, If(oSauMpExm.TipoExame = 1, 1, 0), sTexto)
                                            End If
                                        End If
                                    End If
                                End If

' Advances the matrix cursor for both processed and skipped exams of the current combination.
lR76ControleMultiplosExames2:                           .LeProximo()  'próximo exame da pessoa
                            Loop
                        Next
                    Next
                Next
            End With 'fim loop diferentes cargo/matriz
            oSauMpExm = Nothing
' Also the target for people skipped by leave or by cargo, so the progress bar still advances for
' them.
lR76ControleMultiplosServidores: iFAtu = iFAtu + 1
            iResult = CR_fSetProgresso("Exames Médicos (Vencto)", 1, "Controle Vencimento Exames...", "", fPercent * iFAtu)

            oSauVrEx.LeProximo()  'próximo servidor da lotação anterior
        Loop

lR76Fim:
        CR_sResetProgresso()
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub

lR76outupErr:
        ' The message adds the failing line (Erl) and the person's external registration number to
        ' help locate the record that failed.
        iResult = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Controle de Vcto. Exames Lin.: " & Erl() & " Matr.: " & oSauVrEx.NroMatrExterno)
        If iResult = 5 Then Resume Next
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Identical to GravaReg except for the " # " separator in Observacao, which marks records
    ''' written by cmdContrlVcto_Click.
    ''' </summary>
    Private Sub GravaReg2(ByRef oSauConv As oSauConvoc, ByRef sCodExame As String, ByRef iTipoExame As Short, ByRef sTexto As String)
        With oSauConv
            .CodPessoa = oSauVrEx.CodPessoa
            .CodExameMedico = sCodExame
            .DataExame = txeData.FormattedText
            If iTipoExame = 1 Then
                .TipoExameOcup = 3 'periodico
                .CodFicha = txCodFicha.Text 'sem a ficha de avaliacao nao existe o periodico
            Else
                .TipoExameOcup = 0 'complementar
                .CodFicha = ""
            End If
            .HoraExame = txeHorario.Text
            .LocalExame = txLocal.Text
            .codCNES = txUnidade.Text
            .Observacao = sTexto & " # " & txObserv.Text
            If Not .BuscaChave() Then .Salva(1)
        End With
    End Sub

    Private Sub cmdSelTpAfTodos_Click() Handles cmdSelTpAfTodos.Click
        Dim X As Short
        For X = 0 To lstTpAfast.ListCount - 1
            lstTpAfast.Selected(X) = True
        Next
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim iResult As Short

        On Error GoTo lR76outupErr

        ' Only the "SAI" key does anything; it unloads the form.
        Select Case Button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub
        End Select
        Exit Sub

lR76outupErr:
        iResult = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    End Sub

    ''' <summary>
    ''' Links the shared objects to the database before any button can run, sets which buttons are
    ''' visible and what they are called for specific CustomIDs, and loads the combo boxes and the
    ''' leave-type list.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)
        Try
            Me.Icon = FMDI.Icon
            Me.Top = 200
            Me.Left = 2500

            ' Increments the process counter; Form_Unload decrements it.
            I_ProcGeracaoAtivo += 1

            Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
            Call CRTBAR1.CR_SetBarra("0000000")

            If HSIS.CustomID = "CST0080" Then
                Me.cmdContrlDiretoVcto.Visible = True
            Else
                Me.cmdContrlDiretoVcto.Visible = False
            End If

            If HSIS.CustomID = "CST0068" Then
                Me.lblTitulo.Caption = "Rotina de Exames Pendentes dos Exames Médicos"
                Me.cmdContrlVcto.Caption = "Exames Pendentes"
            End If

            With oSauVrEx
                .BD = HSIS.BDConexao
                .TipoBanco = HSIS.BDClasse
            End With

            With oSauConv
                .BD = HSIS.BDConexao
                .TipoBanco = HSIS.BDClasse
            End With

            With oExMdPes
                .BD = HSIS.BDConexao
                .TipoBanco = HSIS.BDClasse
                .CodCustom = HSIS.CustomID
            End With

            ' Only warns when the column written by codCNES is missing; loading continues.
            If Not oModObj.CR_f77ExisteColunaTabela("SAU_CONVOCACAO", "scnCodCNES") Then
                MsgBox6("Por favor, execute o serviço de atualização 703", MsgBoxStyle.Critical, "Crítica")
            End If

            lblNomeLotacao.Caption = ""
            lblNomeCargo.Caption = ""
            lblDenomExame.Caption = ""

            Call oModObj.CR_sCarregaFiliais(cbFilial, 1)
            Call oModObj.CR_sCarregaTpPess(cbTpPess, 5)
            cbTpPess.ListIndex = 0

            ' Must run here, so that vtTpAfast is sized before cmdContrlVcto_Click stores the
            ' selected codes in it.
            Call sCarregaTpAfast(lstTpAfast)

        Catch ex As Exception

            ' Same log layout and path normalisation as in sCarregaTpAfast.
            File.AppendAllText((HSIS.DiretorioTemp.Replace("\", "/").Replace("/", "//") & "//").Replace("////", "//") & "HLog.txt",
                               Environment.NewLine & "-------------------ERRO-----------------" & Environment.NewLine &
                               "Exception:" & Environment.NewLine &
                               "    mensagem - " & ex.Message & Environment.NewLine &
                               "    stackTrace - " & ex.StackTrace)

            If Not IsNothing(ex.InnerException) Then
                File.AppendAllText((HSIS.DiretorioTemp.Replace("\", "/").Replace("/", "//") & "//").Replace("////", "//") & "HLog.txt",
                               Environment.NewLine & "InnerException:" & Environment.NewLine &
                               "    mensagem - " & ex.InnerException.Message & Environment.NewLine &
                               "    stackTrace - " & ex.InnerException.StackTrace)
            End If

            File.AppendAllText((HSIS.DiretorioTemp.Replace("\", "/").Replace("/", "//") & "//").Replace("////", "//") & "HLog.txt",
                               Environment.NewLine & "----------------FIM-ERRO----------------")
        End Try

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored, so the counter decrement below still runs on unload.
        On Error Resume Next

        Me.MousePointer = MousePointerConstants.vbHourglass

        Me.MousePointer = MousePointerConstants.vbDefault
        I_ProcGeracaoAtivo -= 1
    End Sub

    ''' <summary>
    ''' A cancelled pick clears only the lotação, exam and cargo fields with their labels; a
    ''' structure, ficha or CNES chosen earlier stays.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Not Status Then
            Select Case Indice
                Case 0 : txCodLotacao.Text = "" : lblNomeLotacao.Caption = ""
                Case 1 : txCodExameMedico.Text = "" : lblDenomExame.Caption = ""
                Case 3 : txCodCargo.Text = "" : lblNomeCargo.Caption = ""
            End Select
            Me.MousePointer = MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice
            Case 0 : txCodLotacao.Text = Me.PL1.Retorno1 : lblNomeLotacao.Caption = Me.PL1.Retorno2
            Case 1 : txCodExameMedico.Text = Me.PL1.Retorno1 : lblDenomExame.Caption = Me.PL1.Retorno2
            ' The structure pick stores the level number in iNroPrm and shows its description in
            ' txSubDvLot, which both generation routines require when a lotação is filled.
            Case 2 : iNroPrm = Me.PL1.Retorno1 : txSubDvLot.Text = Me.PL1.Retorno2
            Case 3 : txCodCargo.Text = Me.PL1.Retorno1 : lblNomeCargo.Caption = Me.PL1.Retorno2
            Case 4 : txCodFicha.Text = Me.PL1.Retorno1
            ' A CNES pick fills both the unit code and the location text.
            Case 7 : txUnidade.Text = Me.PL1.Retorno1 : Me.txLocal.Text = Me.PL1.Retorno2
        End Select

        Me.MousePointer = MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Clicking the location clears the CNES code, so a location typed by hand is saved with no
    ''' unit code unless one is picked again.
    ''' </summary>
    Private Sub txLocal_Click() Handles txLocal.Click
        txUnidade.Text = ""
    End Sub
End Class
