' Finds people whose medical exams fall due and writes one convocation record per exam through a
' shared convocation object. Two buttons run the process over the same person cursor (oSauVrEx),
' which takes its filter from the branch, person-type, location and structure-level choices.
' cmdContrlVcto checks each person's individual exam assignments and then the company rules for
' branch, location prefix and cargo, working out due dates from an approved exam.
' cmdContrlDiretoVcto reads the due date already stored on each approved exam record. The
' pick-list buttons fill the filter fields through PL1_Change. GravaReg and GravaReg2 read the
' person the cursor is on, so they must run while it is positioned.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = VBLibrary
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6VariantMethods

Partial Friend Class f76CEMControleVencto
    Inherits VB6.VB6Form


    ''' <summary>
    ''' Person cursor shared by both buttons. GravaReg and GravaReg2 read its current CodPessoa, and
    ''' cmdContrlVcto also reads NroFilial, CodLotacao, DataNascim and DtInicioContrato from it.
    ''' Form_Load sets its connection.
    ''' </summary>
    Private oSauVrEx As New oSauVerifExm    ' Objeto Médico para Verificacão de Exames Médicos
    ''' <summary>
    ''' One convocation object reused for every write. GravaReg and GravaReg2 overwrite each field
    ''' they set before each save, and Form_Load sets its connection.
    ''' </summary>
    Private oSauConv As New oSauConvoc      ' Objeto Médico para Convocação dos Exames Médicos
    ''' <summary>
    ''' Reused in two ways: as the outer exam cursor in the direct button, and in cmdContrlVcto to
    ''' find the approved exam that a due date is measured from. Form_Load sets its connection and
    ''' custom id.
    ''' </summary>
    Private oExMdPes As New oSauExmPess     ' Objeto Médico para Classe do Exames Médicos da Pessoa
    ''' <summary>
    ''' Created fresh for each person in cmdContrlVcto and set to Nothing after that person's
    ''' individual exams are read.
    ''' </summary>
    Private oSauMpExInd As oSauExmIndiv ' Objeto Médico para o Exame Médico Individual
    ''' <summary>
    ''' Created for each individual exam of TipoExame 1, to read the months of periodicity for each
    ''' age band. It is released when no row is found.
    ''' </summary>
    Private oSauMpExPInd As oSauExmPerIndiv ' Objeto Médico Período e Idade p/ Exame Individual
    ''' <summary>
    ''' Created fresh for each person in cmdContrlVcto to read the company-level exam rules, then
    ''' set to Nothing.
    ''' </summary>
    Private oSauMpExm As o76SauLotCrgExm    ' Objeto Médico para os Exames Médicos da Empresa
    ''' <summary>
    ''' Created for each company-level exam of TipoExame 1, keyed by that rule's own branch,
    ''' location, cargo and exam.
    ''' </summary>
    Private oSauMpExP As o76SauLotCrgExmPer ' Objeto Médico Período e Idade para Exame Médico Empresa

    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' 0 stands for "TODAS". cmdPLst_Click refuses to open the location pick list while this is 0.
    ''' </summary>
    Private iNroFilial As Short
    ''' <summary>
    ''' Set from Retorno1 of the structure pick list (index 2). Each button passes it to
    ''' CR_f76LotacaoNroPosicoes, and the result becomes the cursor's nroPosLot. It stays 0 until a
    ''' level is picked.
    ''' </summary>
    Private iNroPrm As Short    ' Número de Posiçõoes da Estrutura de Lotação do Pack Instalado
    Private sCodAgrupMatr As String = ""

    ''' <summary>
    ''' The constructor runs the base form setup and then InitializeComponents. That routine builds
    ''' the cmdPLst control array, and the validation code later gives focus to cmdPLst(2) and
    ''' cmdPLst(4) through it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VB6.VB6ControlArray(Of VB6.VB6CommandButton)(New VB6.VB6CommandButton() {cmdPLst_004, cmdPLst_003, cmdPLst_002, cmdPLst_001, cmdPLst_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Works out a due date from the last exam date and a periodicity code, hands it back through
    ''' pdtaux, and returns 1 when that date lies inside the start–final range, else 0. Codes 1 to 7
    ''' add a fixed 1, 2, 3, 6, 12, 24 or 36 months. Codes 8, 9, 11 and 12 first compare against a
    ''' point measured from admission (pdtAdm). A code not listed leaves dDtAux as Nothing, and that
    ''' is what pdtaux receives.
    ''' </summary>
    Private Function fVerifVenc(ByVal pdtUltExam As Object, ByVal pPeriodic As Object, ByVal pdtAdm As Object, ByRef pdtaux As Object) As Object
        Dim dDtAux As Object = Nothing
        Select Case pPeriodic            ' Definir periodicidade 
            Case 1
                dDtAux = DateAdd6("m", 1, pdtUltExam)
            Case 2
                dDtAux = DateAdd6("m", 2, pdtUltExam)
            Case 3
                dDtAux = DateAdd6("m", 3, pdtUltExam)
            Case 4
                dDtAux = DateAdd6("m", 6, pdtUltExam)
            Case 5
                dDtAux = DateAdd6("m", 12, pdtUltExam)
            Case 6
                dDtAux = DateAdd6("m", 24, pdtUltExam)
            Case 7
                dDtAux = DateAdd6("m", 36, pdtUltExam)
            ' Code 8 measures from the first admission anniversary to the convocation date in
            ' txeData, not to the last exam. Once the convocation date is past that anniversary,
            ' the next exam is 6 months after the last one; otherwise it is 12 months after.
            Case 8  ' Anual com Colchão de 06 meses
                dDtAux = DateAdd6("m", 12, pdtAdm)
                If CShort(DateDiff6("d", dDtAux, txeData.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) > 0 Then
                    dDtAux = DateAdd6("m", 6, pdtUltExam)
                Else
                    dDtAux = DateAdd6("m", 12, pdtUltExam)
                End If
            ' Example: admission at month 0, last exam at month 8. Admission plus 6 is month 6,
            ' and the day difference to month 8 is positive, so the due date is month 20. A last
            ' exam at month 4 gives a negative difference and a due date of month 10.
            Case 9  ' Semestral com Colchão de 06 meses
                dDtAux = DateAdd6("m", 6, pdtAdm)
                If CShort(DateDiff6("d", dDtAux, pdtUltExam, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) >= 0 Then
                    dDtAux = DateAdd6("m", 12, pdtUltExam)
                Else
                    dDtAux = DateAdd6("m", 6, pdtUltExam)
                End If
            ' Codes 11 and 12 use the same test as code 9, with 24 or 36 months once the last exam
            ' is on or after the sixth month from admission.
            Case 11 ' Semestral na Admissão e Bienal Depois (Colchão 06 meses)
                dDtAux = DateAdd6("m", 6, CDate(pdtAdm))
                If CShort(DateDiff6("d", dDtAux, CDate(pdtUltExam), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) >= 0 Then
                    dDtAux = DateAdd6("m", 24, CDate(pdtUltExam))
                Else
                    dDtAux = DateAdd6("m", 6, CDate(pdtUltExam))
                End If
            Case 12 ' Semestral na Admissão e Trienal Depois (Colchão até 3 anos 06 meses)
                dDtAux = DateAdd6("m", 6, CDate(pdtAdm))
                If CShort(DateDiff6("d", dDtAux, CDate(pdtUltExam), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) >= 0 Then
                    dDtAux = DateAdd6("m", 36, CDate(pdtUltExam))
                Else
                    dDtAux = DateAdd6("m", 6, CDate(pdtUltExam))
                End If
        End Select
        ' The computed date goes back to the caller even when it falls outside the range, so the
        ' caller can put it in the observation text.
        pdtaux = dDtAux
        ' Both sides are formatted as yyyy/mm/dd, so comparing the strings follows date order.
        ' Both bounds are inclusive: a due date equal to the final date counts.
        If Format6(dDtAux, "yyyy/mm/dd", 0, 0) >= Format6(txeDataInicio.FormattedText, "yyyy/mm/dd", 0, 0) And Format6(dDtAux, "yyyy/mm/dd", 0, 0) <= Format6(txeDataFinal.FormattedText, "yyyy/mm/dd", 0, 0) Then
            fVerifVenc = 1
        Else
            fVerifVenc = 0
        End If

    End Function

    ''' <summary>
    ''' Keeps iNroFilial in step with the branch combo. Any entry other than "TODAS" must be numeric
    ''' for CShort to succeed.
    ''' </summary>
    Private Sub cbFilial_Click() Handles cbFilial.Click

        If cbFilial.Text = "TODAS" Then
            iNroFilial = 0
        Else
            iNroFilial = CShort(cbFilial.Text)
        End If
    End Sub

    ''' <summary>
    ''' Takes the code before the first "-" of the selected person type and looks up its
    ''' matriculation grouping into sCodAgrupMatr. For example, an item "3-…" looks up "3". An item
    ''' without a "-" clears the grouping.
    ''' </summary>
    Private Sub cbTpPess_Click() Handles cbTpPess.Click

        Dim iInd As Short
        Dim sCodAux As String = ""

        On Error GoTo CbTpPess_Erro

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass

        ' InStr is 1-based and returns 0 when there is no "-". iInd is later reused to hold the
        ' lookup's return code.
        iInd = CShort(InStr(cbTpPess.Text, "-"))
        If iInd > 0 Then
            sCodAux = VB.Left(cbTpPess.Text, iInd - 1)
            iInd = oFAD.CR_fGetAgrupMatricula(sCodAux, sCodAgrupMatr)
        Else
            sCodAgrupMatr = ""
        End If

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

CbTpPess_Erro:

        ' A failed lookup is reported to the error handler, which restores the pointer.
        ' sCodAgrupMatr keeps whatever it held before the failure.
        iInd = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca")

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Direct variant, shown only for one custom id. It walks each selected person's exam records
    ''' with an approval parecer of "1" and does not compute a due date: automatic mode writes every
    ''' exam, general mode writes every exam, and date mode writes those whose stored DataVecto lies
    ''' in range. Records are written through GravaReg2.
    ''' </summary>
    Private Sub cmdContrlDiretoVcto_Click() Handles cmdContrlDiretoVcto.Click

        Dim iRetorno As Short
        Dim iSexoPessoa As Short
        Dim iNroQuebras As Short
        Dim iIndice As Short
        Dim iNroPosicoes As Short
        Dim sCodCargoPessoa As String = ""
        Dim iNroFilialFunc As Short
        Dim iEAIni() As Short
        Dim iNroRegs As Integer

        Dim sCodExameAntes As String = ""
        Dim sObservEx As String = ""
        Dim sCodExameConv As String = ""

        'Controle de Verificação de Exames Médicos
        '----------------------------------------
        If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.ConvExMd, CRSegMgr80.crEnumPrivilegios.crPrivAlterar, 0) Then
            ' Without the change privilege on exam convocation, the button does nothing.
            Exit Sub
        End If

        On Error GoTo cmdContrlVcto_Click_Erro

        ' A location code needs a structure level as well, because the level's position count is
        ' what the cursor uses to match the code.
        If Trim(txCodLotacao.Text) <> "" Then
            If Trim(txSubDvLot.Text) = "" Then
                iRetorno = oErr.CR_Msg(449, 64, "Crítica")
                cmdPLst(2).SetFocus()
                Exit Sub
            End If
        End If

        ' iNroPrm is 0 unless the structure pick list has returned a value.
        iNroPosicoes = oModObj.CR_f76LotacaoNroPosicoes(iNroPrm)

        ' The start and final dates must both be valid or both be left empty. A single valid date
        ' is rejected, and focus goes to the missing one.
        If Not IsDate6(txeDataInicio.Text) And IsDate6(txeDataFinal.Text) Then
            iRetorno = oErr.CR_Msg(22, 64, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        ElseIf IsDate6(txeDataInicio.Text) And Not IsDate6(txeDataFinal.Text) Then
            iRetorno = oErr.CR_Msg(22, 64, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If

        ' A final date earlier than the start date gives a negative day count and is rejected.
        If IsDate6(txeDataInicio.Text) Then
            If DateDiff6("d", txeDataInicio.Text, txeDataFinal.Text, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                iRetorno = oErr.CR_Msg(238, 16, "Crítica")
                txeDataInicio.SetFocus()
                Exit Sub
            End If
        End If

        ' The convocation date, the time (when filled, it must be numeric) and the evaluation form
        ' are needed because GravaReg2 copies them into every record.
        If Not IsDate6(txeData.FormattedText) Then
            iRetorno = oErr.CR_Msg(22, 16, "Crítica")
            txeData.SetFocus()
            Exit Sub
        End If
        If txeHorario.Text <> "" Then
            If Not IsNumeric6(txeHorario.Text) Then
                iRetorno = oErr.CR_Msg(22, 16, "Crítica")
                txeHorario.SetFocus()
                Exit Sub
            End If
        End If
        If Trim(txCodFicha.Text) = "" Then
            iRetorno = oErr.CR_Msg(24, 16, "Crítica")
            cmdPLst(4).SetFocus()
            Exit Sub
        End If

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass

        oAudit.CR_Registra("Controle Direto dos Vencimentos dos Exames Médicos")

        iNroQuebras = oModObj.CR_f76LotacaoNroQuebras()

        ' Without any location breaks the run stops before reading people. AT_FIM resets the
        ' progress bar.
        If iNroQuebras = 0 Then
            iRetorno = oErr.CR_Msg(606, 16, "Crítica")
            GoTo AT_FIM
        Else
            ' Element 1 holds the position count of level iNroQuebras, and the last element holds
            ' that of level 1.
            ReDim iEAIni(iNroQuebras)
            For iIndice = 1 To iNroQuebras
                iEAIni(iIndice) = oModObj.CR_f76LotacaoNroPosicoes(iNroQuebras - iIndice + 1)
            Next iIndice
        End If

        oSauVrEx.CodEmpresa = HSIS.CodEmpresa
        If cbFilial.Text = "TODAS" Then
            oSauVrEx.NroFilial = 0
        Else
            oSauVrEx.NroFilial = CShort(cbFilial.Text)
        End If
        oSauVrEx.CodAgrupMatr = If(cbTpPess.Text = "TODOS", "", sCodAgrupMatr)
        oSauVrEx.CodLotac = txCodLotacao.Text
        oSauVrEx.nroPosLot = iNroPosicoes

        ' Counting comes before MontaSet, so an empty selection stops with message 289 before the
        ' cursor is opened.
        iNroRegs = oSauVrEx.NroRegistros()

        If iNroRegs = 0 Then
            iRetorno = oErr.CR_Msg(289, 64, "Crítica")
            GoTo AT_FIM
        End If

        ' Percent of the bar per person. For example, 400 people give 0.25, so the bar shows 50
        ' after 200 people. iNroRegs cannot be 0 here because of the check above.
        Dim fProc As Single = 100 / iNroRegs           ' Contador do Tamanho da Barra de Impressão
        Dim iCont As Integer = 0

        oSauVrEx.MontaSet()

        iRetorno = CR77LibView.CR_fSetProgresso("Controle Direto dos Vencimentos dos Exames Médicos", 0, "Inicializando...", "", 0)

        ' Retorno = 0 means the cursor is on a record, and LeProximo moves it on.
        Do While oSauVrEx.Retorno = 0

            ' A zero result from the branch lookup ends the whole run with message 608. Exit Do
            ' falls through to AT_FIM, which resets the progress bar.
            iNroFilialFunc = CShort(Val(oModObj.CR_fPesqPrFil(VB6.VB6SpecialMethods.ByVal6(oSauVrEx.NroFilial), 41)))
            If iNroFilialFunc = 0 Then
                iRetorno = oErr.CR_Msg(608, 16, "Crítica")
                Exit Do
            End If

            ' When a cargo filter is set, a person with another cargo goes to AT_READ_PESS, which
            ' still advances the progress bar and the cursor.
            sCodCargoPessoa = oModObj.CR_f76GetCodCargoPessoa(oSauVrEx.CodPessoa)
            If txCodCargo.Text <> "" Then
                If txCodCargo.Text <> sCodCargoPessoa Then
                    GoTo AT_READ_PESS
                End If
            End If

            ' Opens all exam records of the current person. TotalSet and CodPessoa must be set
            ' before MontaSet.
            oExMdPes.CodPessoa = oSauVrEx.CodPessoa
            oExMdPes.TotalSet = True
            oExMdPes.MontaSet(CR77Lib.P_EmpExMed, "", 0, 0)
            ' Cleared for each person, so the first approved record of each exam code is always
            ' compared with the previous code.
            sCodExameConv = ""
            Do While oExMdPes.Retorno = 0           ' Pesquisa os Exames Médicos Aprovando Convocação

                ' Records without parecer "1" are passed over and do not change sCodExameConv.
                If Trim(oExMdPes.Parecer) <> "1" Then
                    GoTo AT_READ_EXM
                End If

                ' Among approved records, a record with the same exam code as the approved one
                ' just handled is skipped. This gives one convocation per run of equal codes in
                ' cursor order.
                If oExMdPes.CodExameMedico <> sCodExameConv Then
                    sCodExameConv = oExMdPes.CodExameMedico

                    If txCodExameMedico.Text <> "" Then
                        If txCodExameMedico.Text <> oExMdPes.CodExameMedico Then
                            GoTo AT_READ_EXM
                        End If
                    End If

                    If chkConvocAutom.Value = VB6.VBRUN.CheckBoxConstants.vbChecked Then
                        With oExMdPes
                            sCodExameAntes = .CodExameMedico
                            ' iSexoPessoa here carries whether TipoExame is 1. GravaReg2 receives
                            ' it as iTipoExame and uses it to choose the occupational type and
                            ' whether the form code is kept.
                            iSexoPessoa = CShort(If(.TipoExame = 1, 1, 0))
                            sObservEx = "Convocação Automática"
                            GravaReg2(sCodExameAntes, iSexoPessoa, sObservEx)
                        End With
                    Else                                   ' Convocação Geral
                        '---------------------------------------------------------
                        If CRLib80.CRBiblioteca.GetTextBoxValue(txeDataInicio) = "" Then
                            With oExMdPes
                                sCodExameAntes = .CodExameMedico
                                iSexoPessoa = CShort(If(.TipoExame = 1, 1, 0))
                                sObservEx = "Convocação Geral"
                                GravaReg2(sCodExameAntes, iSexoPessoa, sObservEx)
                            End With

                        Else        'Convocação validada por datas
                            '--------------------------------------
                            If IsDate6(oExMdPes.DataVecto) Then
                                If Format6(oExMdPes.DataVecto, "yyyy/mm/dd", 0, 0) >= Format6(txeDataInicio.FormattedText, "yyyy/mm/dd", 0, 0) And Format6(oExMdPes.DataVecto, "yyyy/mm/dd", 0, 0) <= Format6(txeDataFinal.FormattedText, "yyyy/mm/dd", 0, 0) Then
                                    With oExMdPes
                                        sCodExameAntes = .CodExameMedico
                                        iSexoPessoa = CShort(If(.TipoExame = 1, 1, 0))
                                        sObservEx = "Últ.Exame: " & .DataExame & "  Vencto.: " & .DataVecto
                                        GravaReg2(sCodExameAntes, iSexoPessoa, sObservEx)
                                    End With
                                End If
                            End If
                        End If
                    End If
                End If

' Every skipped record jumps here so the cursor still moves on. Without LeProximo the loop would
' stay on the same record.
AT_READ_EXM:
                oExMdPes.LeProximo()
            Loop

' Reached after a person's exams are read or when the cargo filter skips them. The bar shows iCont
' × fProc, for example 0.25 × 3 = 0.75, which CShort rounds to 1.
AT_READ_PESS:
            iCont = iCont + 1
            iRetorno = CR77LibView.CR_fSetProgresso("Controle Direto dos Vencimentos dos Exames Médicos", 1, "Controle Vencimento Exames...", "", CShort(iCont * fProc))
            oSauVrEx.LeProximo()
        Loop

' Reached from both early stops, from Exit Do, and at the normal end.
AT_FIM:
        CR77Lib.CR_sResetProgresso()
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' When CR_TrataErros returns 5, execution resumes at the statement after the one that failed. Any
' other return ends the routine after the pointer is restored.
cmdContrlVcto_Click_Erro:

        iRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Controle de Vcto. Direto de Exames")
        If iRetorno = 5 Then
            Resume Next
        End If

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Fills the shared convocation for the current person and exam and saves it when BuscaChave
    ''' reports no match, so a repeated run skips convocations already found. A TipoExame-1 exam
    ''' becomes occupational type 3 and keeps the form code; others get type 0 and no form. " * "
    ''' joins the reason text and the user's note, while GravaReg uses " # ", which tells records
    ''' from the two buttons apart.
    ''' </summary>
    Private Sub GravaReg2(ByVal sCodExame As String, ByVal iTipoExame As Short, ByVal sTexto As String)

        With oSauConv
            .CodPessoa = oSauVrEx.CodPessoa
            .CodExameMedico = sCodExame
            .DataExame = txeData.FormattedText
            If iTipoExame = 1 Then
                .TipoExameOcup = 3          ' Período
                .CodFicha = txCodFicha.Text
            Else
                .TipoExameOcup = 0          ' Periódico
                .CodFicha = ""
            End If
            .HoraExame = txeHorario.Text
            .LocalExame = txLocal.Text
            .Observacao = sTexto & " * " & txObserv.Text
            If Not .BuscaChave() Then
                .Salva(1)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Sets up the shared pick list PL1 for the button pressed and opens it. The choice comes back
    ''' through PL1_Change with the same Indice, which also restores the mouse pointer.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        Dim sSQL As String = ""

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse   ' Antes estava 2 - Paradox
        PL1.DBConexao = HSIS.BDConexao
        PL1.Indice = Index

        Select Case Index
            Case 0
                ' The location list is scoped to one branch, so it refuses to open while "TODAS"
                ' is selected. It restores the pointer itself because PL1 is never activated.
                If iNroFilial = 0 Then
                    oErr.CR_Msg(577, 16, "Crítica")
                    Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
                    cbFilial.SetFocus()
                    Exit Sub
                Else
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.crLotacao
                    PL1.Titulo = "Lotação"
                    PL1.CodEmpresa = HSIS.CodEmpresa
                    PL1.NroFilial = iNroFilial
                    PL1.Restricao = oModObj.CR_TipoRestricao
                    PL1.UserGrupo = HSIS.UsrNivel
                    PL1.UserID = HSIS.UsrNome
                End If
            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crCodigo
                PL1.Titulo = "Exames Médicos"
                PL1.Campo1 = "exmCodExameMedico"
                PL1.Campo2 = "exmDenominacao"
                ' From pack 24 on, the exam list is limited to rows whose exmHabilitado is 0 or
                ' null.
                If oModObj.fGetNroPackAtual() >= 24 Then
                    PL1.Sql = "EXAME_MEDICO WHERE " & _
                           "exmCodEmpresa='" & CR77Lib.P_EmpExMed & "' AND " & _
                           "(exmHabilitado = 0 OR exmHabilitado Is Null)"
                Else
                    PL1.Sql = "EXAME_MEDICO WHERE " & _
                           "exmCodEmpresa='" & CR77Lib.P_EmpExMed & "'"
                End If
                PL1.SqlOrdCod = "ORDER BY exmCodExameMedico ASC"
            Case 2
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crCodigo
                PL1.Titulo = "Estrutura Lotação"
                PL1.Campo1 = "eslLotacaoNroSeql"
                PL1.Campo2 = "eslLotacaoDenominacao"
                PL1.Sql = "ESTRUTURA_LOTACAO"
                PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
                PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"
            Case 3
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crCodigo
                PL1.Titulo = "Cargos"
                PL1.Campo1 = "CodCargo"
                PL1.Campo2 = "Denominacao"
                PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & CR77Lib.P_EmpCargo & "' AND Habilitado=0"
                ' When cargo codes are numeric, the sort uses a numeric expression in the syntax
                ' of the database class: Val for 0, TO_NUMBER for 1, CAST for 2 to 4, and
                ' TO_NUMBER for any other class. Text ordering would put "10" before "9".
                If oModObj.CR_f76CodCargoNumerico() Then
                    If HSIS.BDClasse = 0 Then
                        PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
                    ElseIf HSIS.BDClasse = 1 Then
                        PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    ElseIf HSIS.BDClasse = 2 Or HSIS.BDClasse = 3 Or HSIS.BDClasse = 4 Then
                        PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
                    Else
                        PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    End If
                Else
                    PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
                End If
                PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
            Case 4
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crCodigo
                PL1.Titulo = "Ficha de Avaliação"
                ' DISTINCT is put in the field name so a form code that repeats in the table
                ' appears once in the list.
                PL1.Campo1 = "DISTINCT sfaCodFicha"
                PL1.Campo2 = "sfaDenomFicha"
                sSQL = "SAU_ESTRUT_FICHA_AVAL WHERE sfaCodEmpresa='" & CR77Lib.P_EmpExMed & "'"
                PL1.Sql = sSQL
                PL1.SqlOrdCod = "ORDER BY sfaCodFicha ASC"
                PL1.SqlOrdAlfa = "ORDER BY sfaDenomFicha ASC"
        End Select
        PL1.Ativa()

    End Sub
    ''' <summary>
    ''' Main variant. For each selected person it checks the individual exam assignments, then the
    ''' company rules for the person's branch and branch 0, for each location prefix, and for the
    ''' person's cargo and cargo "0". Each exam passes the exam, sex and periodic filters before the
    ''' mode chooses whether to write it. Date mode works out the due date from the first approved
    ''' exam of that code.
    ''' </summary>
    Private Sub cmdContrlVcto_Click() Handles cmdContrlVcto.Click

        Dim iRetorno As Short
        ' Holds the person's sex code from CR_fGetSexo, not a position array.
        Dim iEAIni As Short
        Dim iNroQuebras As Short
        Dim iNroPosicoes As Short
        Dim sCodCargoPessoa As String = ""
        Dim iIndice As Short
        Dim iSexoPessoa As Short
        ' Used as the location-level counter in the company-rule loop.
        Dim iErrImp As Short
        Dim iFilial As Short
        Dim iPos As Short
        Dim iIdade As Short
        ' Receives the 1/0 flag from fVerifVenc.
        Dim sDia As Short
        Dim dWDtVcto2 As Object = Nothing
        Dim iResult As Short
        Dim iEAPos() As Short
        Dim iNroRegs As Integer
        Dim iCont As Integer
        Dim sCodExameAntes As String = ""
        Dim dRefencExMed As Object = Nothing
        Dim sObservEx As String = ""


        ' Same privilege check and input checks as the direct button, in the same order.
        If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.ConvExMd, CRSegMgr80.crEnumPrivilegios.crPrivAlterar, 0) Then
            Exit Sub
        End If

        On Error GoTo cmdContrlVcto_Click_Erro

        If Trim(txCodLotacao.Text) <> "" Then
            If Trim(txSubDvLot.Text) = "" Then
                iRetorno = oErr.CR_Msg(449, 64, "Crítica")
                cmdPLst(2).SetFocus()
                Exit Sub
            End If
        End If

        iNroPosicoes = oModObj.CR_f76LotacaoNroPosicoes(iNroPrm)

        If Not IsDate6(txeDataInicio.Text) And IsDate6(txeDataFinal.Text) Then
            iRetorno = oErr.CR_Msg(22, 64, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        ElseIf IsDate6(txeDataInicio.Text) And Not IsDate6(txeDataFinal.Text) Then
            iRetorno = oErr.CR_Msg(22, 64, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If

        If IsDate6(txeDataInicio.Text) Then
            If DateDiff6("d", txeDataInicio.Text, txeDataFinal.Text, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                iRetorno = oErr.CR_Msg(238, 16, "Crítica")
                txeDataInicio.SetFocus()
                Exit Sub
            End If
        End If

        If Not IsDate6(txeData.FormattedText) Then
            iRetorno = oErr.CR_Msg(22, 16, "Crítica")
            txeData.SetFocus()
            Exit Sub
        End If
        If txeHorario.Text <> "" Then
            If Not IsNumeric6(txeHorario.Text) Then
                iRetorno = oErr.CR_Msg(22, 16, "Crítica")
                txeHorario.SetFocus()
                Exit Sub
            End If
        End If
        If Trim(txCodFicha.Text) = "" Then
            iRetorno = oErr.CR_Msg(24, 16, "Crítica")
            cmdPLst(4).SetFocus()
            Exit Sub
        End If

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass

        oAudit.CR_Registra("Controle dos Vencimentos dos Exames Médicos")

        ' iEAPos(1) is the position count of the deepest level and iEAPos(iNroQuebras) that of
        ' level 1. The company loop uses them as lengths of location prefixes.
        iNroQuebras = oModObj.CR_f76LotacaoNroQuebras()

        If iNroQuebras = 0 Then
            iRetorno = oErr.CR_Msg(606, 16, "Crítica")
            GoTo AT_FIM
        Else
            ReDim iEAPos(iNroQuebras)
            For iPos = 1 To iNroQuebras
                iEAPos(iPos) = oModObj.CR_f76LotacaoNroPosicoes(iNroQuebras - iPos + 1)
            Next iPos
        End If

        oSauVrEx.CodEmpresa = HSIS.CodEmpresa
        If cbFilial.Text = "TODAS" Then
            oSauVrEx.NroFilial = 0
        Else
            oSauVrEx.NroFilial = CShort(cbFilial.Text)
        End If
        oSauVrEx.CodAgrupMatr = If(cbTpPess.Text = "TODOS", "", sCodAgrupMatr)
        oSauVrEx.CodLotac = txCodLotacao.Text
        oSauVrEx.nroPosLot = iNroPosicoes

        iNroRegs = oSauVrEx.NroRegistros()

        If iNroRegs = 0 Then
            iRetorno = oErr.CR_Msg(289, 64, "Crítica")
            GoTo AT_FIM
        End If

        Dim fProc As Single = 100 / iNroRegs           ' Contador do Tamanho da Barra de Impressão
        iCont = 0

        oSauVrEx.MontaSet()

        iRetorno = CR77LibView.CR_fSetProgresso("Exames Médicos (Vencto.)", 0, "Inicializando...", "", 0)

        Do While oSauVrEx.Retorno = 0

            ' A zero branch lookup ends the run with message 608, as in the direct button.
            iResult = CShort(Val(oModObj.CR_fPesqPrFil(VB6.VB6SpecialMethods.ByVal6(oSauVrEx.NroFilial), 41)))
            If iResult = 0 Then
                iRetorno = oErr.CR_Msg(608, 16, "Crítica")
                Exit Do
            End If

            sCodCargoPessoa = oModObj.CR_f76GetCodCargoPessoa(oSauVrEx.CodPessoa)
            If txCodCargo.Text <> "" Then
                If txCodCargo.Text <> sCodCargoPessoa Then
                    GoTo AT_READ_PESS
                End If
            End If

            ' Read once per person and used by both the individual and the company filters.
            iEAIni = oModObj.CR_fGetSexo(oSauVrEx.CodPessoa)

            ' New object for each person, given the connection before MontaSet opens the person's
            ' individual exam assignments.
            oSauMpExInd = New oSauExmIndiv
            With oSauMpExInd
                .BD = HSIS.BDConexao
                .TipoBanco = HSIS.BDClasse
                .CodPessoa = oSauVrEx.CodPessoa
                .TotalSet = True
                .MontaSet(CR77Lib.P_EmpExMed, oSauVrEx.CodPessoa)

                Do While .Retorno = 0

                    If txCodExameMedico.Text <> "" Then
                        If txCodExameMedico.Text <> .CodExameMedico Then
                            GoTo AT_READ_EXM
                        End If
                    End If

                    ' When iEAIni is 0, exams with Sexo 1 are skipped; for any other value, exams
                    ' with Sexo 2 are skipped. Other Sexo values pass either way.
                    If iEAIni = 0 Then  ' Exames Somente do Sexo Feminino
                        If .Sexo = 1 Then
                            GoTo AT_READ_EXM
                        End If
                    Else
                        If .Sexo = 2 Then
                            GoTo AT_READ_EXM
                        End If
                    End If

                    ' An exam whose TipoExame is not 1 goes on only when ComplPartExPer is 1.
                    If .TipoExame <> 1 Then
                        If oSauMpExInd.ComplPartExPer <> 1 Then
                            GoTo AT_READ_EXM
                        End If
                    End If

                    If chkConvocAutom.Value = VB6.VBRUN.CheckBoxConstants.vbChecked Then

                        sCodExameAntes = oSauMpExInd.CodExameMedico
                        iSexoPessoa = CShort(If(oSauMpExInd.TipoExame = 1, 1, 0))
                        sObservEx = "Convocação Automática"
                        GravaReg(sCodExameAntes, iSexoPessoa, sObservEx)

                    Else                                   ' Convocação Geral
                        '---------------------------------------------------------
                        If CRLib80.CRBiblioteca.GetTextBoxValue(txeDataInicio) = "" Then

                            sCodExameAntes = oSauMpExInd.CodExameMedico
                            iSexoPessoa = CShort(If(oSauMpExInd.TipoExame = 1, 1, 0))
                            sObservEx = "Convocação Geral"
                            GravaReg(sCodExameAntes, iSexoPessoa, sObservEx)

                        Else        'Convocação validada por datas
                            '--------------------------------------

                            dRefencExMed = ""

                            ' Finds the first record of this exam code with parecer "1", in cursor
                            ' order. If none is found the loop ends with Retorno not 0 and the
                            ' reference stays blank.
                            With oExMdPes
                                .CodPessoa = oSauVrEx.CodPessoa
                                .TotalSet = True
                                .MontaSet(CR77Lib.P_EmpExMed, oSauMpExInd.CodExameMedico, 0, 0)
                                Do While .Retorno = 0           ' Pesquisa os Exames Médicos Aprovando Convocação

                                    If Trim(.Parecer) = "1" Then
                                        Exit Do
                                    End If

                                    .LeProximo()
                                Loop

                                If .Retorno = 0 Then
                                    dRefencExMed = .DataExame
                                End If
                            End With

                            ' TipoExame-1 exams take their periodicity in months from the age band
                            ' of the period record. Other exams go through fVerifVenc with a
                            ' periodicity code.
                            If oSauMpExInd.TipoExame = 1 Then

                                oSauMpExPInd = New oSauExmPerIndiv
                                With oSauMpExPInd
                                    .BD = HSIS.BDConexao
                                    .TipoBanco = HSIS.BDClasse
                                    .CodPessoa = oSauVrEx.CodPessoa
                                    .CodExameMedico = oSauMpExInd.CodExameMedico
                                    .TotalSet = False
                                    .MontaSet()
                                    ' When no period row exists the object is released and the
                                    ' exam gets no convocation at all, not even "Exame Ausente".
                                    If .Retorno = 0 Then

                                        ' The age in completed years.
                                        iIdade = fIdadeAnos(oSauVrEx.DataNascim, txeData.FormattedText)

                                        ' Bands are under 18, 18 to 45, and over 45. A value of 0
                                        ' months for the person's band means no exam for that
                                        ' band, so it is skipped. For example, age 30 with
                                        ' ExmMedPer18a45 = 0 is skipped.
                                        If iIdade < 18 And .ExmMedPerMenor18 = 0 Then
                                            GoTo AT_READ_EXM
                                        ElseIf iIdade > 17 And iIdade < 46 And .ExmMedPer18a45 = 0 Then
                                            GoTo AT_READ_EXM
                                        ElseIf iIdade > 45 And .ExmMedPerMaior45 = 0 Then
                                            GoTo AT_READ_EXM
                                        End If

                                        ' With no approved exam, an "Exame Ausente" convocation is
                                        ' written whatever the date range.
                                        If dRefencExMed = "" Then
                                            sCodExameAntes = oSauMpExInd.CodExameMedico
                                            iSexoPessoa = CShort(If(oSauMpExInd.TipoExame = 1, 1, 0))
                                            sObservEx = "Exame Ausente"
                                            GravaReg(sCodExameAntes, iSexoPessoa, sObservEx)
                                        Else

                                            iIdade = fIdadeAnos(oSauVrEx.DataNascim, txeData.FormattedText)

                                            ' Adds the band's months to the approved exam date.
                                            ' For example, age 50 with ExmMedPerMaior45 = 12 and
                                            ' the last exam at month 0 gives a due date at month
                                            ' 12, which is written only if it is inside the range.
                                            If iIdade < 18 Then
                                                dWDtVcto2 = DateAdd6("m", .ExmMedPerMenor18, dRefencExMed)
                                            ElseIf iIdade < 46 Then
                                                dWDtVcto2 = DateAdd6("m", .ExmMedPer18a45, dRefencExMed)
                                            Else
                                                dWDtVcto2 = DateAdd6("m", .ExmMedPerMaior45, dRefencExMed)
                                            End If

                                            If Format6(dWDtVcto2, "yyyy/mm/dd", 0, 0) >= Format6(txeDataInicio.FormattedText, "yyyy/mm/dd", 0, 0) And Format6(dWDtVcto2, "yyyy/mm/dd", 0, 0) <= Format6(txeDataFinal.FormattedText, "yyyy/mm/dd", 0, 0) Then
                                                sCodExameAntes = oSauMpExInd.CodExameMedico
                                                iSexoPessoa = CShort(If(oSauMpExInd.TipoExame = 1, 1, 0))
                                                sObservEx = "Últ.Exame: " & dRefencExMed & "  Vencto.: " & dWDtVcto2
                                                GravaReg(sCodExameAntes, iSexoPessoa, sObservEx)
                                            End If
                                        End If
                                    Else
                                        oSauMpExPInd = Nothing
                                    End If
                                End With

                            Else
                                If dRefencExMed = "" Then
                                    sCodExameAntes = oSauMpExInd.CodExameMedico
                                    iSexoPessoa = CShort(If(oSauMpExInd.TipoExame = 1, 1, 0))
                                    sObservEx = "Exame Ausente"
                                    GravaReg(sCodExameAntes, iSexoPessoa, sObservEx)

                                Else
                                    ' The contract start stands in for admission in codes 8 to 12.
                                    ' The due date comes back in dWDtVcto2 for the observation
                                    ' text.
                                    sDia = CShort(fVerifVenc(dRefencExMed, oSauMpExInd.PeriodExCompl, oSauVrEx.DtInicioContrato, dWDtVcto2))
                                    If sDia = 1 Then
                                        sCodExameAntes = oSauMpExInd.CodExameMedico
                                        iSexoPessoa = CShort(If(oSauMpExInd.TipoExame = 1, 1, 0))
                                        sObservEx = "Últ.Exame: " & dRefencExMed & "  Vencto.: " & dWDtVcto2
                                        GravaReg(sCodExameAntes, iSexoPessoa, sObservEx)
                                    End If
                                End If
                            End If
                        End If
                    End If

' This label is inside the With block, so .LeProximo advances the individual cursor both for
' skipped and for handled exams.
AT_READ_EXM:
                    .LeProximo()
                Loop
            End With
            ' Released so the next person starts with a new object.
            oSauMpExInd = Nothing

            ' Company rules are searched in 2 branch values × iNroQuebras prefixes × 2 cargo
            ' values. For 3 breaks that is 12 MontaSet calls per person. An exam found under
            ' several combinations reaches GravaReg each time, and BuscaChave decides whether a
            ' second record is written.
            oSauMpExm = New o76SauLotCrgExm
            With oSauMpExm
                .BD = HSIS.BDConexao
                .TipoBanco = HSIS.BDClasse
                .CodEmpresa = HSIS.CodEmpresa
                ' Periodicos a Nivel Empresa
                For iFilial = 1 To 2
                    ' The first pass uses the person's branch, the second uses branch 0.
                    .NroFilial = CShort(If(iFilial = 1, oSauVrEx.NroFilial, 0))
                    For iErrImp = 1 To iNroQuebras
                        ' Cuts the person's location to the position count of each level, deepest
                        ' first, so rules at each level of the location tree are found.
                        .CodLotacao = VB.Left(oSauVrEx.CodLotacao, CInt(iEAPos(iErrImp)))
                        For iIndice = 1 To 2
                            ' The first pass uses the person's cargo, the second uses the code
                            ' "0".
                            .CodCargo = If(iIndice = 1, sCodCargoPessoa, "0")
                            .TotalSet = False
                            .ExclExMed = 1
                            .MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)
                            ' The same exam, sex and periodic filters as the individual pass apply
                            ' to each company rule.
                            Do While .Retorno = 0
                                If txCodExameMedico.Text <> "" Then
                                    If txCodExameMedico.Text <> .CodExameMedico Then
                                        GoTo AT_READ_ExEmp
                                    End If
                                End If

                                If iEAIni = 0 Then  ' Exames Somente do Sexo Feminino
                                    If .Sexo = 1 Then
                                        GoTo AT_READ_ExEmp
                                    End If
                                Else
                                    If .Sexo = 2 Then
                                        GoTo AT_READ_ExEmp
                                    End If
                                End If

                                If .TipoExame <> 1 Then
                                    If oSauMpExm.ComplPartExPer <> 1 Then
                                        GoTo AT_READ_ExEmp
                                    End If
                                End If

                                If chkConvocAutom.Value = VB6.VBRUN.CheckBoxConstants.vbChecked Then

                                    sCodExameAntes = oSauMpExm.CodExameMedico
                                    iSexoPessoa = CShort(If(oSauMpExm.TipoExame = 1, 1, 0))
                                    sObservEx = "Convocação Automática"
                                    GravaReg(sCodExameAntes, iSexoPessoa, sObservEx)

                                Else                                   ' Convocação Geral
                                    '---------------------------------------------------------

                                    If CRLib80.CRBiblioteca.GetTextBoxValue(txeDataInicio) = "" Then

                                        sCodExameAntes = oSauMpExm.CodExameMedico
                                        iSexoPessoa = CShort(If(oSauMpExm.TipoExame = 1, 1, 0))
                                        sObservEx = "Convocação Geral"
                                        GravaReg(sCodExameAntes, iSexoPessoa, sObservEx)

                                    Else        'Convocação validada por datas
                                        '--------------------------------------

                                        dRefencExMed = ""

                                        With oExMdPes
                                            .CodPessoa = oSauVrEx.CodPessoa
                                            .TotalSet = True
                                            .MontaSet(CR77Lib.P_EmpExMed, oSauMpExm.CodExameMedico, 0, 0)
                                            Do While .Retorno = 0           ' Pesquisa os Exames Médicos Aprovando Convocação

                                                If Trim(.Parecer) = "1" Then
                                                    Exit Do
                                                End If

                                                .LeProximo()
                                            Loop

                                            If .Retorno = 0 Then
                                                dRefencExMed = .DataExame
                                            End If
                                        End With

                                        If oSauMpExm.TipoExame = 1 Then

                                            oSauMpExP = New o76SauLotCrgExmPer
                                            With oSauMpExP
                                                .BD = HSIS.BDConexao
                                                .TipoBanco = HSIS.BDClasse
                                                .CodEmpresa = HSIS.CodEmpresa
                                                ' The period row is keyed by the matched rule's own
                                                ' branch, location and cargo, so a rule found under
                                                ' branch 0 or cargo "0" reads the periods stored for
                                                ' those keys.
                                                .NroFilial = oSauMpExm.NroFilial
                                                .CodLotacao = oSauMpExm.CodLotacao
                                                .CodCargo = oSauMpExm.CodCargo
                                                .CodExameMedico = oSauMpExm.CodExameMedico
                                                .TotalSet = False
                                                .MontaSet()
                                                If .Retorno = 0 Then

                                                    iIdade = fIdadeAnos(oSauVrEx.DataNascim, txeData.FormattedText)

                                                    If iIdade < 18 And .ExmMedPerMenor18 = 0 Then
                                                        GoTo AT_READ_ExEmp
                                                    ElseIf iIdade > 17 And iIdade < 46 And .ExmMedPer18a45 = 0 Then
                                                        GoTo AT_READ_ExEmp
                                                    ElseIf iIdade > 45 And .ExmMedPerMaior45 = 0 Then
                                                        GoTo AT_READ_ExEmp
                                                    End If

                                                    If dRefencExMed = "" Then
                                                        sCodExameAntes = oSauMpExm.CodExameMedico
                                                        iSexoPessoa = CShort(If(oSauMpExm.TipoExame = 1, 1, 0))
                                                        sObservEx = "Exame Ausente"
                                                        GravaReg(sCodExameAntes, iSexoPessoa, sObservEx)

                                                    Else

                                                        iIdade = fIdadeAnos(oSauVrEx.DataNascim, txeData.FormattedText)

                                                        If iIdade < 18 Then
                                                            dWDtVcto2 = DateAdd6("m", .ExmMedPerMenor18, dRefencExMed)
                                                        ElseIf iIdade < 46 Then
                                                            dWDtVcto2 = DateAdd6("m", .ExmMedPer18a45, dRefencExMed)
                                                        Else
                                                            dWDtVcto2 = DateAdd6("m", .ExmMedPerMaior45, dRefencExMed)
                                                        End If

                                                        If Format6(dWDtVcto2, "yyyy/mm/dd", 0, 0) >= Format6(txeDataInicio.FormattedText, "yyyy/mm/dd", 0, 0) And Format6(dWDtVcto2, "yyyy/mm/dd", 0, 0) <= Format6(txeDataFinal.FormattedText, "yyyy/mm/dd", 0, 0) Then
                                                            sCodExameAntes = oSauMpExm.CodExameMedico
                                                            iSexoPessoa = CShort(If(oSauMpExm.TipoExame = 1, 1, 0))
                                                            sObservEx = "Últ.Exame: " & dRefencExMed & "  Vencto.: " & dWDtVcto2
                                                            GravaReg(sCodExameAntes, iSexoPessoa, sObservEx)
                                                        End If
                                                    End If
                                                Else
                                                    ' As in the individual pass, a rule without a period
                                                    ' row writes nothing.
                                                    oSauMpExP = Nothing
                                                End If
                                            End With


                                        Else
                                            If dRefencExMed = "" Then
                                                sCodExameAntes = oSauMpExm.CodExameMedico
                                                iSexoPessoa = CShort(If(oSauMpExm.TipoExame = 1, 1, 0))
                                                sObservEx = "Exame Ausente"
                                                GravaReg(sCodExameAntes, iSexoPessoa, sObservEx)
                                            Else
                                                ' Non-TipoExame-1 rules use the rule's PeriodExCompl
                                                ' with the person's contract start. The computed
                                                ' date is used only when the flag is 1.
                                                sDia = CShort(fVerifVenc(dRefencExMed, oSauMpExm.PeriodExCompl, oSauVrEx.DtInicioContrato, dWDtVcto2))
                                                If sDia = 1 Then
                                                    sCodExameAntes = oSauMpExm.CodExameMedico
                                                    iSexoPessoa = CShort(If(oSauMpExm.TipoExame = 1, 1, 0))
                                                    sObservEx = "Últ.Exame: " & dRefencExMed & "  Vencto.: " & dWDtVcto2
                                                    GravaReg(sCodExameAntes, iSexoPessoa, sObservEx)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

' Inside the With block for oSauMpExm, so .LeProximo advances the company-rule cursor after each
' rule is handled or skipped.
AT_READ_ExEmp:
                                .LeProximo()
                            Loop
                        Next iIndice
                    Next iErrImp
                Next iFilial
            End With
            oSauMpExm = Nothing

' The cargo filter jumps here, past both exam passes, so a filtered person still counts towards
' the progress bar.
AT_READ_PESS:

            iCont = iCont + 1
            iRetorno = CR77LibView.CR_fSetProgresso("Exames Médicos (Vencto)", 1, "Controle Vencimento Exames...", "", CShort(iCont * fProc))

            oSauVrEx.LeProximo()
        Loop

AT_FIM:
        CR77Lib.CR_sResetProgresso()
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

cmdContrlVcto_Click_Erro:

        ' A return of 5 from CR_TrataErros resumes after the failing statement; otherwise the
        ' pointer is restored and the routine ends.
        iRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Controle de Vcto. Exames")
        If iRetorno = 5 Then
            Resume Next
        End If
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault

    End Sub
    ''' <summary>
    ''' Same as GravaReg2 except for the " # " separator between the reason text and the user's
    ''' note. It reads the person the cursor is on and saves only when BuscaChave finds no match.
    ''' </summary>
    Private Sub GravaReg(ByVal sCodExame As String, ByVal iTipoExame As Short, ByVal sTexto As String)

        With oSauConv
            .CodPessoa = oSauVrEx.CodPessoa
            .CodExameMedico = sCodExame
            .DataExame = txeData.FormattedText
            If iTipoExame = 1 Then
                .TipoExameOcup = 3          ' Período
                .CodFicha = txCodFicha.Text
            Else
                .TipoExameOcup = 0          ' Periódico
                .CodFicha = ""
            End If
            .HoraExame = txeHorario.Text
            .LocalExame = txLocal.Text
            .Observacao = sTexto & " # " & txObserv.Text
            If Not .BuscaChave() Then
                .Salva(1)
            End If
        End With

    End Sub
    ''' <summary>
    ''' Only the "SAI" key is handled, and it unloads the form, which runs Form_Unload.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo LBErro

        Select Case Button.Key

            Case "SAI"
                Unload6(Me)
        End Select

        Exit Sub
LBErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    ''' <summary>
    ''' Prepares the form. The active counter is raised here and lowered in Form_Unload, so the two
    ''' must stay paired. The form then sets the connection on the three long-lived objects and
    ''' loads the branch and person-type combos.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        Me.Top = 200
        Me.Left = 2500

        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000000")


        ' The direct-control button is shown for one custom id and hidden otherwise.
        If HSIS.CustomID = "CST0080" Then
            cmdContrlDiretoVcto.Visible = True
        Else
            cmdContrlDiretoVcto.Visible = False
        End If

        oSauVrEx.BD = HSIS.BDConexao
        oSauVrEx.TipoBanco = HSIS.BDClasse

        oSauConv.BD = HSIS.BDConexao
        oSauConv.TipoBanco = HSIS.BDClasse

        With oExMdPes
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
            .CodCustom = HSIS.CustomID
        End With

        lblNomeLotacao.Caption = ""
        lblNomeCargo.Caption = ""
        lblDenomExame.Caption = ""

        Call oModObj.CR_sCarregaFiliais(cbFilial, 1)

        Call oModObj.CR_sCarregaTpPess(cbTpPess, 5)
        cbTpPess.ListIndex = 0

    End Sub

    ''' <summary>
    ''' Errors are ignored so the counter is still lowered when the form closes.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1

    End Sub

    ''' <summary>
    ''' Applies a pick-list result to the field set that Indice selects. Status False clears the
    ''' location, exam or cargo fields; a structure level or form code already chosen keeps its
    ''' value. The mouse pointer is restored in both cases.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = False Then
            Select Case Indice
                Case 0
                    txCodLotacao.Text = ""
                    lblNomeLotacao.Caption = ""
                Case 1
                    txCodExameMedico.Text = ""
                    lblDenomExame.Caption = ""
                Case 3
                    txCodCargo.Text = ""
                    lblNomeCargo.Caption = ""
            End Select
            Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        Select Case Indice
            Case 0
                txCodLotacao.Text = CStr(PL1.Retorno1)
                lblNomeLotacao.Caption = CStr(PL1.Retorno2)
            Case 1
                txCodExameMedico.Text = CStr(PL1.Retorno1)
                lblDenomExame.Caption = CStr(PL1.Retorno2)
            Case 2
                ' Retorno1 of the structure list becomes the level number, which the buttons turn
                ' into a position count.
                iNroPrm = CShort(PL1.Retorno1)
                txSubDvLot.Text = CStr(PL1.Retorno2)
            Case 3
                txCodCargo.Text = CStr(PL1.Retorno1)
                lblNomeCargo.Caption = CStr(PL1.Retorno2)
            Case 4
                txCodFicha.Text = CStr(PL1.Retorno1)
        End Select
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Pick-list errors go to the common handler, and the pointer that cmdPLst_Click set is
    ''' restored.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
    End Sub

End Class
