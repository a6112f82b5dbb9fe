' Checks the expiry date typed on the exam form against the due dates that the stored exam maps
' give for the person and exam code. fControleVencimento first reads the person's lotação levels,
' cargo, admission date, birth date, filial and lotação code. It then walks the individual exam
' map, and after it the lotação/cargo exam map. Records whose TipoExame is 1 add age-band months
' to the exam date. Other records pass their periodicity category to fVerifVenc, which computes a
' due date. The first due date earlier than the typed expiry ends the check with a message and a
' False result.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class f76ExamePorColabEditaNew
    Inherits VBLibrary.VB6Form

#Region "Variáveis"
#End Region

    ''' <summary>
    ''' Reads the form fields txeData (exam date), txeDataVecto (typed expiry) and txCodExameMedico,
    ''' and the person in O_SAU.P_expCodPessoa. Returns False when any map record rejects the typed
    ''' expiry, or when an error is neither retried nor ignored.
    ''' </summary>
    Private Function fControleVencimento() As Boolean

        Dim iRetorno As Short
        Dim iNroPosLot As Short
        Dim sCodCargo As String = ""
        ' Held as Object so the exam date text from txeData can be passed straight to DateAdd6 as
        ' the base for every month addition.
        Dim dData As Object = Nothing
        Dim iIdade As Short
        ' Filled either directly by the age-band branches or ByRef by fVerifVenc, and shown in the
        ' rejection message.
        Dim dDataVecPeriodico As Object
        Dim iVenc As Short
        Dim ivPos() As Short
        Dim vPos As Short
        Dim sMsg As String = ""
        Dim dtAdm As Object = Nothing
        Dim dtNascim As Object = Nothing
        Dim iFilialCol As Short
        Dim sLotCol As String = ""
        Dim k As Short
        Dim j As Short

        On Error GoTo Controle_Erro

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' The result stays True unless a record rejects the date or an error ends the check. It is also True when no lotação
        ' levels exist, after the critical message.
        fControleVencimento = True

        ' Zero means no lotação hierarchy is configured, so neither map is searched.
        iNroPosLot = CR77Lib.oModObj.CR_f76LotacaoNroQuebras()
        If iNroPosLot = 0 Then
            iRetorno = CR77Lib.oErr.CR_Msg(606, vbCritical, "Crítica")
        Else
            ' ivPos is used from index 1 and filled in reverse level order, so with 3 levels
            ' vPos=1 reads level 3 and vPos=3 reads level 1. Its values are used as prefix lengths
            ' of the lotação code in the second phase.
            ReDim ivPos(iNroPosLot)
            For vPos = 1 To iNroPosLot
                ivPos(vPos) = CR77Lib.oModObj.CR_f76LotacaoNroPosicoes((iNroPosLot - vPos) + 1)
            Next

            ' The person's data is read once here and reused by both map searches.
            sCodCargo = CR77Lib.oModObj.CR_f76GetCodCargoPessoa(O_SAU.P_expCodPessoa)
            dtAdm = CR77Lib.oModObj.CR_fGetDtAdm(O_SAU.P_expCodPessoa)
            dtNascim = CR77Lib.oModObj.CR_fGetDtNascim(O_SAU.P_expCodPessoa)
            iFilialCol = CR77Lib.oModObj.CR_fGetFilialPessoa(O_SAU.P_expCodPessoa)
            sLotCol = CR77Lib.oModObj.CR_fGetCodLotPessoa(O_SAU.P_expCodPessoa)

            dData = txeData.FormattedText

            ' *** EXAMES POR INDIVIDUO
            oSauMpExInd = New Saude.oSauExmIndiv
            With oSauMpExInd
                .BD = HSIS.BDConexao
                .TipoBanco = HSIS.BDClasse

                .CodPessoa = O_SAU.P_expCodPessoa
                .CodExameMedico = txCodExameMedico.Text

                ' Record-set protocol used throughout: clear TotalSet, call MontaSet, treat
                ' Retorno = 0 as "a record is current", and call LeProximo to advance until
                ' Retorno changes.
                .TotalSet = False
                .MontaSet(CR77Lib.P_EmpExMed, O_SAU.P_expCodPessoa)
                Do While .Retorno = 0
                    ' Type 1 needs the companion periodic record for the same person and exam. If
                    ' that record is not found, this map record is accepted without any date
                    ' check.
                    If .TipoExame = 1 Then
                        oSauMpExPInd = New Saude.oSauExmPerIndiv
                        With oSauMpExPInd
                            .BD = HSIS.BDConexao
                            .TipoBanco = HSIS.BDClasse

                            .CodPessoa = O_SAU.P_expCodPessoa
                            .CodExameMedico = txCodExameMedico.Text
                            .TotalSet = False
                            .MontaSet()
                            If .Retorno = 0 Then
                                ' The age in completed years. The bands are under 18, 18 to 45,
                                ' and 46 or older.
                                iIdade = fIdadeAnos(dtNascim, txeData.FormattedText)
                                ' An age of 17 uses ExmMedPerMenor18, 45 uses ExmMedPer18a45 and
                                ' 46 uses ExmMedPerMaior45, each read as a number of months.
                                If iIdade < 18 Then
                                    dDataVecPeriodico = VB6VariantMethods.DateAdd6("m", .ExmMedPerMenor18, dData)
                                ElseIf iIdade < 46 Then
                                    dDataVecPeriodico = VB6VariantMethods.DateAdd6("m", .ExmMedPer18a45, dData)
                                Else
                                    dDataVecPeriodico = VB6VariantMethods.DateAdd6("m", .ExmMedPerMaior45, dData)
                                End If

                                ' A non-date expiry skips the check for this record. DateDiff6
                                ' counts days from the computed due date to the typed expiry, so a
                                ' typed expiry one day after the due date gives 1 and is rejected,
                                ' while equal dates give 0 and pass.
                                If VB6Methods.IsDate6(txeDataVecto.FormattedText) Then
                                    If VB6VariantMethods.DateDiff6("d", dDataVecPeriodico, txeDataVecto.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0 Then
                                        sMsg = "A data de vencimento informada é posterior ao mapa individual."
                                        sMsg += " Data vencimento pelo mapa: "
                                        VB6Methods.MsgBox6(sMsg & dDataVecPeriodico, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Information, "Crítica")
                                        fControleVencimento = False
                                        GoTo Saida
                                    End If
                                End If

                            End If
                        End With
                        oSauMpExPInd = Nothing
                    Else
                        ' fVerifVenc returns 1 when its due date sorts before the typed expiry,
                        ' and writes that due date into dDataVecPeriodico for the message.
                        iVenc = fVerifVenc(dData, .PeriodExCompl, dtAdm, dDataVecPeriodico)
                        If iVenc = 1 Then
                            sMsg = "A data de vencimento informada é posterior ao mapa individual."
                            sMsg += " Data vencimento pelo mapa: "
                            VB6Methods.MsgBox6(sMsg & dDataVecPeriodico, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Information, "Crítica")
                            fControleVencimento = False
                            GoTo Saida
                        End If
                    End If
                    oSauMpExInd.LeProximo()
                Loop
            End With
            oSauMpExInd = Nothing

            ' Second phase: the company's lotação/cargo exam map is searched for the same exam
            ' code over several key combinations.
            oSauMpExm = New Saude.o76SauLotCrgExm
            With oSauMpExm
                .BD = HSIS.BDConexao
                .TipoBanco = HSIS.BDClasse

                .CodEmpresa = HSIS.CodEmpresa
                .CodExameMedico = txCodExameMedico.Text

                ' h=1 uses the person's filial and h=2 uses filial 0. For each filial, j goes from
                ' the deepest lotação prefix to the shallowest, and k tries the person's cargo,
                ' then "0". With 3 levels this makes 2 × 3 × 2 = 12 searches. Every combination is
                ' checked unless one rejects the date first.
                For h As Short = 1 To 2 'Nro de Filiais
                    .NroFilial = CShort(If(h = 1, iFilialCol, 0)) 'Fixando a filial principal
                    For j = 1 To iNroPosLot
                        ' If sLotCol is shorter than the level length, Left returns the whole
                        ' code.
                        .CodLotacao = VB.Left(sLotCol, ivPos(j))
                        For k = 1 To 2
                            .CodCargo = If(k = 1, sCodCargo, "0") 'ou o cargo ou a coringa
                            .TotalSet = False
                            ' ExclExMed is reset before every MontaSet because the same object is
                            ' reused for each combination.
                            .ExclExMed = Saude.oSauLotExaCarg.eBasTodos
                            .MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)
                            While .Retorno = 0

                                If .TipoExame = 1 Then

                                    ' The periodic record is looked up with the filial, lotação,
                                    ' cargo and exam of the current map record, taken from
                                    ' oSauMpExm rather than from the loop variables.
                                    oSauMpExP = New Saude.o76SauLotCrgExmPer
                                    With oSauMpExP
                                        .BD = HSIS.BDConexao
                                        .TipoBanco = HSIS.BDClasse
                                        .CodEmpresa = HSIS.CodEmpresa

                                        .NroFilial = oSauMpExm.NroFilial
                                        .CodLotacao = oSauMpExm.CodLotacao
                                        .CodCargo = oSauMpExm.CodCargo
                                        .CodExameMedico = oSauMpExm.CodExameMedico
                                        .TotalSet = False
                                        .MontaSet()
                                        If .Retorno = 0 Then
                                            iIdade = fIdadeAnos(dtNascim, txeData.FormattedText)
                                            If iIdade < 18 Then
                                                dDataVecPeriodico = VB6VariantMethods.DateAdd6("m", .ExmMedPerMenor18, dData)
                                            ElseIf iIdade < 46 Then
                                                dDataVecPeriodico = VB6VariantMethods.DateAdd6("m", .ExmMedPer18a45, dData)
                                            Else
                                                dDataVecPeriodico = VB6VariantMethods.DateAdd6("m", .ExmMedPerMaior45, dData)
                                            End If

                                            If VB6Methods.IsDate6(txeDataVecto.FormattedText) Then
                                                If VB6VariantMethods.DateDiff6("d", dDataVecPeriodico, txeDataVecto.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0 Then
                                                    ' This message says "mapa de exames" where the first
                                                    ' phase says "mapa individual", so the user can tell
                                                    ' which map produced the rejection.
                                                    sMsg = "A data de vencimento informada é posterior ao mapa de exames."
                                                    sMsg += " Data vencimento pelo mapa: "
                                                    VB6Methods.MsgBox6(sMsg & dDataVecPeriodico, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Information, "Crítica")
                                                    fControleVencimento = False
                                                    GoTo Saida
                                                End If
                                            End If

                                        End If
                                    End With

                                    oSauMpExP = Nothing
                                Else
                                    iVenc = fVerifVenc(dData, .PeriodExCompl, dtAdm, dDataVecPeriodico)
                                    If iVenc = 1 Then
                                        sMsg = "A data de vencimento informada é posterior ao mapa de exames."
                                        sMsg += " Data vencimento pelo mapa: "

                                        VB6Methods.MsgBox6(sMsg & dDataVecPeriodico, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Information, "Crítica")
                                        fControleVencimento = False
                                        GoTo Saida
                                    End If
                                End If
                                ' When Retorno becomes non-zero the While ends and the next cargo
                                ' or prefix combination is tried.
                                .LeProximo()
                            End While
                        Next
                    Next
                Next
            End With
            oSauMpExm = Nothing
        End If

' Shared exit for success and rejection alike. The result keeps whatever value was last assigned.
Saida:
        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Function

Controle_Erro:
        ' Retry re-runs the failing statement and Ignore continues after it. Any other answer
        ' restores the cursor and returns False.
        iRetorno = CR77Lib.oErr.CR_TrataErros(VB.Err.Number, VB.ErrorToString(), 0, "Controle de Vcto. Exames Ln.:" & VB.Erl)
        Select Case iRetorno
            Case vbRetry
                Resume
            Case vbIgnore
                Resume Next

        End Select

        ' Reached only when the handler's answer was neither Retry nor Ignore.
        fControleVencimento = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Function

    ''' <summary>
    ''' Turns periodicity category pPeriodic into a due date from the last exam date pdtUltExam and,
    ''' for some categories, the admission date pdtAdm. It writes the date to pdtaux and returns 0
    ''' when the due date is on or after txeDataVecto, or 1 otherwise. Category values not listed
    ''' leave dtVenc at Nothing. With no handler of its own, any conversion or overflow error here
    ''' goes to the caller's Controle_Erro.
    ''' </summary>
    Private Function fVerifVenc(ByVal pdtUltExam As Object, ByVal pPeriodic As Object, ByVal pdtAdm As Object, ByRef pdtaux As Object) As Object

        Dim dtVenc As Object = Nothing

        Select Case pPeriodic 'CATEGORIA DE PERIODICIDADE
            ' Categories 1 to 7 are fixed offsets from the last exam: 1, 2, 3, 6, 12, 24 and 36
            ' months.
            Case 1 :              dtVenc = VB6VariantMethods.DateAdd6("m", 1, pdtUltExam) 'UMA VEZ A CADA MES
            Case 2 :              dtVenc = VB6VariantMethods.DateAdd6("m", 2, pdtUltExam) 'UMA VEZ A CADA 02 MESES
            Case 3 :              dtVenc = VB6VariantMethods.DateAdd6("m", 3, pdtUltExam) 'UMA VEZ A CADA 03 MESES
            Case 4 :              dtVenc = VB6VariantMethods.DateAdd6("m", 6, pdtUltExam) 'UMA VEZ A CADA 06 MESES
            Case 5 :              dtVenc = VB6VariantMethods.DateAdd6("m", 12, pdtUltExam) 'UMA VEZ POR ANO
            Case 6 :              dtVenc = VB6VariantMethods.DateAdd6("m", 24, pdtUltExam) 'UMA VEZ A CADA 02 ANOS
            Case 7 :              dtVenc = VB6VariantMethods.DateAdd6("m", 36, pdtUltExam) 'UMA VEZ A CADA 03 ANOS
            Case 8 :              'DUAS VEZES POR ANO UMA NO MES DA EMPRESA PROGRAMAÇÃO FIXA DO MÊS
                'UMA NO MES DA ADMISSÃO SE A DATA DO EXAME FOR SUPERIOR A 06 MESES DA ADMISSÃO CASO
                'CONTRÁRIO PROGRAMADO PARA 06 MESES A PARTIR DA DATA DO ULTIMO EXAME
                dtVenc = VB6VariantMethods.DateAdd6("m", 12, pdtAdm) 'UMA VEZ POR ANO
                ' The anniversary (admission + 12 months) is compared with the exam date in
                ' txeData rather than with pdtUltExam. If the exam date is 10 days later, the
                ' difference is 10 > 0 and the due date is 6 months after the exam; otherwise it
                ' is 12 months. CShort fails when the day count exceeds the Short range.
                If CShort(VB6VariantMethods.DateDiff6("d", dtVenc, txeData.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) > 0 Then
                    dtVenc = VB6VariantMethods.DateAdd6("m", 6, pdtUltExam)
                Else
                    dtVenc = VB6VariantMethods.DateAdd6("m", 12, pdtUltExam)
                End If
            Case 9 :              'DUAS VEZES POR ANO DEPOIS DE 06 MESES DA ADM.
                dtVenc = VB6VariantMethods.DateAdd6("m", 6, pdtAdm) 'DEIXA CONFIG. DATA VENCTO EM ADMISSAO+06M
                ' If the last exam is on or after admission + 6 months, the next exam is due 12
                ' months later; otherwise it is due 6 months later. An exam exactly on admission +
                ' 6 months gives 0 and takes the 12-month branch.
                If CShort(VB6VariantMethods.DateDiff6("d", dtVenc, pdtUltExam, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) >= 0 Then 'DATA VCTO < ULT. EXAME
                    dtVenc = VB6VariantMethods.DateAdd6("m", 12, pdtUltExam)
                Else
                    dtVenc = VB6VariantMethods.DateAdd6("m", 6, pdtUltExam)
                End If
            Case 11 : 'UMA VEZ NO SEMESTRE CONTADO A PARTIR DA ADMISSÃO DO CANDIDATO POR 1 ANO
                ' Same test as category 9, but a pass gives 24 months. CDate makes a non-date
                ' admission or exam value raise an error.
                dtVenc = VB6VariantMethods.DateAdd6("m", 6, CDate(pdtAdm)) 'DEIXA CONFIG. DATA VENCTO EM ADMISSAO+06M
                If CShort(VB6VariantMethods.DateDiff6("d", dtVenc, CDate(pdtUltExam), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) >= 0 Then 'DATA VCTO < ULT. EXAME
                    dtVenc = VB6VariantMethods.DateAdd6("m", 24, CDate(pdtUltExam))
                Else
                    dtVenc = VB6VariantMethods.DateAdd6("m", 6, CDate(pdtUltExam))
                End If
            Case 12 : 'ANO - SEMESTRE - ANO - SEMESTRE
                ' Same test again, but a pass gives 36 months and a fail gives 6 months.
                dtVenc = VB6VariantMethods.DateAdd6("m", 6, CDate(pdtAdm)) 'DEIXA CONFIG. DATA VENCTO EM ADMISSAO+06M
                If CShort(VB6VariantMethods.DateDiff6("d", dtVenc, CDate(pdtUltExam), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) >= 0 Then 'DATA VCTO < ULT. EXAME
                    dtVenc = VB6VariantMethods.DateAdd6("m", 36, CDate(pdtUltExam))
                Else
                    dtVenc = VB6VariantMethods.DateAdd6("m", 6, CDate(pdtUltExam))
                End If
        End Select

        ' Assigned before the comparison, so the caller can show the due date whichever way the
        ' comparison goes.
        pdtaux = dtVenc

        ' Both dates are compared as fixed-width yyyy/mm/dd text, whose sort order matches date
        ' order. A due date one day before the typed expiry sorts lower and returns 1.
        If VB6Methods.Format6(dtVenc, "yyyy/mm/dd", 0, 0) >= VB6Methods.Format6(txeDataVecto.FormattedText, "yyyy/mm/dd", 0, 0) Then
            fVerifVenc = 0
        Else
            fVerifVenc = 1
        End If

    End Function

End Class
