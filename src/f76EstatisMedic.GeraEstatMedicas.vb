Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports VBLibrary

Partial Friend Class f76EstatisMedic
	Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Builds medical statistics from one joined query. The optRel option chooses the output: a row
    ''' per person through oSauEsMed (0), a semicolon-separated text file (1), or per-group level
    ''' counters saved through fGravaNiveis (2 or 3). Returns 0 on success. Returns -1 when no rows
    ''' match, a query cannot be translated, a level save fails or an error is reported. Grava,
    ''' Niveis, Denominacoes and ZeraNiveis work as internal subroutines: the caller pushes a return
    ''' code on iContStack, then jumps to the label.
    ''' </summary>
    Private Function fGeraEstatMedicas() As Short

        Dim rs As ADODB.Recordset
        Dim Contador As Short
        Dim DtFinal As String
        Dim VlrRegistro As Double
        Dim tabFilial, ArqAberto As Short
        Dim nroMatrEx, piRow As Integer
        Dim iFilial As Short

        ' Return stack for the GoTo subroutines. Each caller pushes a code before jumping, and
        ' RetornoGoSub pops it to jump back to the matching RetornoN label, so nested jumps unwind
        ' in reverse order.
        Dim iContStack As Stack(Of Integer) = New Stack(Of Integer)

        Dim CodMsg, i As Short
        Dim Total As Integer
        Dim strSelecao As String = "", strQuery1 As String = "", strSelecao3 As String = ""
        Dim strNomeExt As String = "", strCodArea As String = "", strCodLotac As String = ""
        Dim str4 As String = "", str5 As String = "", DescrTitulo As String = ""
        Dim strLinha As String = "", str1 As String = "", str2 As String = ""
        Dim blnCond As Boolean
        Dim nroCodPessoa As Integer
        Dim strFiltroLota As String = "", strNiveis As String = ""
        Dim datUltimoExame As String
        Dim iCond As Short

        On Error GoTo Erro

        ' Starts as failure. Only the assignment after the final flush sets 0, so every early jump
        ' to Fim returns -1.
        fGeraEstatMedicas = -1

        ' In the level modes, Exclui is called on oPerfil for the logged company before any new
        ' group is written.
        If (optRel(2).Value = True) Or (optRel(3).Value = True) Then
            With oPerfil
                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                .TotalSet = True
                .Exclui()
            End With
            ' Fills the bucket labels once before the first person is read, then comes back to
            ' Retorno1 through the stack.
            iContStack.Push(1) : GoTo Denominacoes
Retorno1:
        Else
            ' In per-person and file modes, Exclui is called on oSauEsMed for the company instead.
            With oSauEsMed
                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                .TotalSet = True
                .Exclui()
            End With
        End If

        ' vtQuesPes holds the current person's value for each selected question. It is emptied and
        ' resized to vtQuesSel's upper bound so that index i means the same question in both
        ' arrays.
        VB6ArrayMethods.Erase6(vtQuesPes, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ReDim Preserve vtQuesPes(VB6ArrayMethods.UBound6(vtQuesSel, 1))

        ' Zero means no output file is open. It is set to -1 right after the text file is opened,
        ' so Fim closes only a file that exists.
        ArqAberto = 0

        DescrTitulo = "Geração de Estatísticas Médicas"

        ' The end date gives the default file name and the DataFicha of every row saved through
        ' oSauEsMed.
        DtFinal = mskDtFim.Text

        ' Sqln holds the FROM and WHERE part shared by the count query and the data query, so both
        ' see exactly the same rows. The LEFT joins keep employees that have no evaluation, no
        ' answers or no area.
        Sqln = " FROM (((((((((MATRICULA_EXTERNA ME LEFT JOIN SAU_AVALIACAO SA"
        Sqln = Sqln & " ON ME.mteCodPessoa=SA.savCodPessoa)"
        Sqln = Sqln & " INNER JOIN PESSOA_FUNC PFU"
        Sqln = Sqln & " ON ME.mteCodPessoa=PFU.pfuCodPessoa)"
        Sqln = Sqln & " LEFT JOIN CAD_AREA_LOTACAO CAL"
        Sqln = Sqln & " ON PFU.pfuCodLotacao=CAL.CodLotacao NULL)"
        Sqln = Sqln & " INNER JOIN PESSOA_FISICA PFI"
        Sqln = Sqln & " ON ME.mteCodPessoa=PFI.pfiCodPessoa)"
        Sqln = Sqln & " INNER JOIN PESSOA_PESS PES"
        Sqln = Sqln & " ON ME.mteCodPessoa=PES.pesCodPessoa)"
        Sqln = Sqln & " LEFT JOIN SAU_AVALIACAO_QUISITOS SAQ"
        Sqln = Sqln & " ON SA.savCodPessoa=SAQ.saqCodPessoa NULL AND SA.savCodExameMedico=SAQ.saqCodExameMedico NULL AND SA.savDataExame=SAQ.saqDataExame NULL)"
        Sqln = Sqln & " LEFT JOIN SAU_QUESITOS SQU"
        Sqln = Sqln & " ON SAQ.saqCodGrupoAval=SQU.sqsCodGrupoAval NULL AND SAQ.saqCodQuesito = SQU.sqsCodQuisito NULL)"
        Sqln = Sqln & " LEFT JOIN SAU_TPQUESTAO STQ"
        Sqln = Sqln & " ON SQU.sqsTipoQuestao=STQ.stqTipoQuestao NULL)"
        Sqln = Sqln & " LEFT JOIN SAU_TITCOL STC"
        Sqln = Sqln & " ON STQ.stqTipoQuestao=STC.sttTipoQuestao NULL)"
        ' Values are wrapped in markers that CR_Traduz handles when producing the final SQL. The
        ' marker follows the kind of value: $[ ] around text, % before integer-like values, #
        ' before decimals and @ before dates.
        Sqln = Sqln & " WHERE ME.mteCodEmpresa =$[" & CR77LibLogin.HSIS.CodEmpresa & "]"
        Sqln = Sqln & " AND (SA.savCodFicha=$[" & txCodFicha.Text & "] OR SA.savCodFicha Is NULL)"
        ' The area join is limited to the P_EmpLotac company. Rows without an area still pass.
        Sqln = Sqln & " AND (CAL.CodEmpresa =$[" & CR77Lib.P_EmpLotac & "] OR CAL.CodEmpresa Is NULL)"
        ' Pairs a coded answer with the option row of the same order number, so sttDenomColuna
        ' later carries the chosen option's label. Rows with no option row pass.
        Sqln = Sqln & " AND (SAQ.saqRespCodigo = STC.sttNroOrdem OR STC.sttNroOrdem Is NULL)"
        Sqln = Sqln & " AND ME.mteUltSituacao <> $[3]"

        ' "TODAS" adds no branch filter. Otherwise the first four characters of the combo text are
        ' taken as the branch number.
        If cbFilial.Text <> "TODAS" Then
            Sqln = Sqln & " AND ME.mteNroFilial = %" & VB.Mid(cbFilial.Text, 1, 4)
        End If
        If txArea.Text <> "" Then
            Sqln = Sqln & " AND CAL.CodArea = $[" & txArea.Text & "]"
        End If
        If txLotacao.Text <> "" Then
            Sqln = Sqln & " AND PFU.pfuCodLotacao = $[" & txLotacao.Text & "]"
        End If
        ' Person types form one OR group. For two entries a and b this appends " AND
        ' (PES.pesTipoPessoa =$[a] OR PES.pesTipoPessoa =$[b])". An upper bound of 0 adds nothing.
        If VB6ArrayMethods.UBound6(vtTpPes, 1) > 0 Then
            For i = 1 To VB6ArrayMethods.UBound6(vtTpPes, 1)
                If (i = 1) Then
                    Sqln = Sqln & " AND (PES.pesTipoPessoa =$[" & vtTpPes(i) & "]"
                Else
                    Sqln = Sqln & " OR PES.pesTipoPessoa =$[" & vtTpPes(i) & "]"
                End If
            Next
            Sqln = Sqln & ")"
        End If

        blnCond = False
        ' Builds one OR group over the selected questionnaire items. Entries with an empty
        ' CodGrupoAval are fixed evaluation fields and are skipped. blnCond records whether the
        ' opening parenthesis was written, so it is closed only then. Each pair also accepts NULL
        ' so people without answers are still listed.
        If VB6ArrayMethods.UBound6(vtQuesSel, 1) > 0 Then
            For i = 1 To VB6ArrayMethods.UBound6(vtQuesSel, 1)
                If vtQuesSel(i).CodGrupoAval = "" Then Continue For
                If blnCond = False Then
                    Sqln = Sqln & " AND (((SAQ.saqCodGrupoAval=$[" & vtQuesSel(i).CodGrupoAval & "] OR SAQ.saqCodGrupoAval Is NULL)"
                    Sqln = Sqln & " AND (SAQ.saqCodQuesito=$[" & vtQuesSel(i).CodQuesito & "] OR SAQ.saqCodQuesito Is NULL))"
                    blnCond = True
                Else
                    Sqln = Sqln & " OR ((SAQ.saqCodGrupoAval=$[" & vtQuesSel(i).CodGrupoAval & "] OR SAQ.saqCodGrupoAval Is NULL)"
                    Sqln = Sqln & " AND (SAQ.saqCodQuesito=$[" & vtQuesSel(i).CodQuesito & "] OR SAQ.saqCodQuesito Is NULL))"
                End If
            Next
            If blnCond = True Then Sqln = Sqln & ")"
        End If

        ' Each filter row with a Cond1 adds one parenthesised condition. Cond1 and Cond2 are
        ' operators inserted as they are, and a second bound is ANDed inside. For example, Cond1
        ' ">=" with 1.60 and Cond2 "<=" with 1.80 yields " AND (SA.savAltura >= #1.60 AND
        ' SA.savAltura <= #1.80)".
        If VB6ArrayMethods.UBound6(vtFiltro, 1) > 0 Then
            For i = 1 To VB6ArrayMethods.UBound6(vtFiltro, 1)
                If vtFiltro(i).Cond1 = "" Then Continue For

                ' With no CodQuesito, the filter targets a fixed field chosen by its label. A
                ' label not listed here adds no condition.
                If vtFiltro(i).CodQuesito = "" Then
                    Select Case vtFiltro(i).DenomQuesito
                        Case "Altura (m)"
                            Sqln = Sqln & " AND (SA.savAltura " & vtFiltro(i).Cond1 & " #" & vtFiltro(i).Opcao1
                            If vtFiltro(i).Cond2 <> "" Then Sqln = Sqln & " AND SA.savAltura " & vtFiltro(i).Cond2 & " #" & vtFiltro(i).Opcao2
                            Sqln = Sqln & ")"
                        Case "Peso (kg)"
                            Sqln = Sqln & " AND (SA.savPeso " & vtFiltro(i).Cond1 & " #" & vtFiltro(i).Opcao1
                            If vtFiltro(i).Cond2 <> "" Then Sqln = Sqln & " AND SA.savPeso " & vtFiltro(i).Cond2 & " #" & vtFiltro(i).Opcao2
                            Sqln = Sqln & ")"
                        Case "Idade"
                            Sqln = Sqln & " AND (SA.savIdade " & vtFiltro(i).Cond1 & " %" & vtFiltro(i).Opcao1
                            If vtFiltro(i).Cond2 <> "" Then Sqln = Sqln & " AND SA.savIdade " & vtFiltro(i).Cond2 & " %" & vtFiltro(i).Opcao2
                            Sqln = Sqln & ")"
                        Case "Pressão Arterial"
                            Sqln = Sqln & " AND (SA.savTArtB " & vtFiltro(i).Cond1 & " %" & vtFiltro(i).Opcao1
                            If vtFiltro(i).Cond2 <> "" Then Sqln = Sqln & " AND SA.savTArtB " & vtFiltro(i).Cond2 & " %" & vtFiltro(i).Opcao2
                            Sqln = Sqln & ")"
                        Case "Pulso"
                            Sqln = Sqln & " AND (SA.savPulso " & vtFiltro(i).Cond1 & " %" & vtFiltro(i).Opcao1
                            If vtFiltro(i).Cond2 <> "" Then Sqln = Sqln & " AND SA.savPulso " & vtFiltro(i).Cond2 & " %" & vtFiltro(i).Opcao2
                            Sqln = Sqln & ")"
                        Case "Temperatura"
                            Sqln = Sqln & " AND (SA.savTemperatura " & vtFiltro(i).Cond1 & " #" & vtFiltro(i).Opcao1
                            If vtFiltro(i).Cond2 <> "" Then Sqln = Sqln & " AND SA.savTemperatura " & vtFiltro(i).Cond2 & " #" & vtFiltro(i).Opcao2
                            Sqln = Sqln & ")"
                        Case "IMC"
                            ' IMC is computed in SQL as weight divided by height twice. When
                            ' BDClasse is 4, the weight is cast to double before dividing; other
                            ' classes divide the column directly.
                            If CR77LibLogin.HSIS.BDClasse = 4 Then
                                Sqln = Sqln & " AND (Cast(SA.savPeso as double) / SA.savAltura / SA.savAltura " & vtFiltro(i).Cond1 & " #" & vtFiltro(i).Opcao1
                            Else
                                Sqln = Sqln & " AND (SA.savPeso / SA.savAltura / SA.savAltura " & vtFiltro(i).Cond1 & " #" & vtFiltro(i).Opcao1
                            End If
                            If vtFiltro(i).Cond2 <> "" Then
                                If CR77LibLogin.HSIS.BDClasse = 4 Then
                                    Sqln = Sqln & " AND Cast(SA.savPeso as double) / SA.savAltura / SA.savAltura " & vtFiltro(i).Cond2 & " #" & vtFiltro(i).Opcao2
                                Else
                                    Sqln = Sqln & " AND SA.savPeso / SA.savAltura / SA.savAltura " & vtFiltro(i).Cond2 & " #" & vtFiltro(i).Opcao2
                                End If
                            End If
                            Sqln = Sqln & ")"
                        Case "Sexo"
                            ' Sex is compared as "0" for F and "1" for anything else, the same
                            ' mapping used when the value is read back for output.
                            Sqln = Sqln & " AND (PFI.pfiSexo " & vtFiltro(i).Cond1 & " $[" & If(vtFiltro(i).Opcao1 = "F", "0", "1") & "]"
                            If vtFiltro(i).Cond2 <> "" Then Sqln = Sqln & " AND PFI.pfiSexo " & vtFiltro(i).Cond2 & " $[" & If(vtFiltro(i).Opcao2 = "F", "0", "1") & "]"
                            Sqln = Sqln & ")"
                    End Select
                Else
                    ' Questionnaire filters choose the answer column by TipoResposta. A type not
                    ' listed here, such as 2, adds no condition.
                    Select Case vtFiltro(i).TipoResposta
                        Case 0 'borboleta
                            ' Coded answers keep the last five characters of the option text and
                            ' then the first four of those. An option text ending in "0012)" is
                            ' compared as 0012.
                            Sqln = Sqln & " AND (SAQ.saqRespCodigo " & vtFiltro(i).Cond1 & " %" & VB.Mid(VB.Right(vtFiltro(i).Opcao1, 5), 1, 4)
                            If vtFiltro(i).Cond2 <> "" Then Sqln = Sqln & " AND SAQ.saqRespCodigo " & vtFiltro(i).Cond2 & " %" & VB.Mid(VB.Right(vtFiltro(i).Opcao2, 5), 1, 4)
                            Sqln = Sqln & ")"
                        Case 1 'Resposta caixa de texto curta
                            Sqln = Sqln & " AND (SAQ.saqRespTextoCurta " & vtFiltro(i).Cond1 & " $[" & vtFiltro(i).Opcao1 & "]"
                            If vtFiltro(i).Cond2 <> "" Then Sqln = Sqln & " AND SAQ.saqRespTextoCurta " & vtFiltro(i).Cond2 & " $[" & vtFiltro(i).Opcao2 & "]"
                            Sqln = Sqln & ")"
                        Case 3 'inteiro
                            Sqln = Sqln & " AND (SAQ.saqRespInteiro " & vtFiltro(i).Cond1 & " %" & vtFiltro(i).Opcao1
                            If vtFiltro(i).Cond2 <> "" Then Sqln = Sqln & " AND SAQ.saqRespInteiro " & vtFiltro(i).Cond2 & " %" & vtFiltro(i).Opcao2
                            Sqln = Sqln & ")"
                        Case 4 'decimal
                            Sqln = Sqln & " AND (SAQ.saqRespDecimal " & vtFiltro(i).Cond1 & " #" & vtFiltro(i).Opcao1
                            If vtFiltro(i).Cond2 <> "" Then Sqln = Sqln & " AND SAQ.saqRespDecimal " & vtFiltro(i).Cond2 & " #" & vtFiltro(i).Opcao2
                            Sqln = Sqln & ")"
                        Case 5 'data
                            Sqln = Sqln & " AND (SAQ.saqRespData " & vtFiltro(i).Cond1 & " @" & vtFiltro(i).Opcao1
                            If vtFiltro(i).Cond2 <> "" Then Sqln = Sqln & " AND SAQ.saqRespData " & vtFiltro(i).Cond2 & " @" & vtFiltro(i).Opcao2
                            Sqln = Sqln & ")"
                    End Select
                End If
            Next
        End If


        ' Counts joined rows, not distinct people. The data query returns the same rows, so this
        ' total scales the progress bar.
        strQuery1 = "Select Count (mteCodPessoa) As Total"
        With CR77Lib.oSQL
            ' CR_Traduz returns True and exposes the translated SQL in CR_SQLGerado. On False,
            ' message 1019 is shown with the translator's text and the SQL, and the function exits
            ' with -1.
            If .CR_Traduz(strQuery1 & Sqln, False) Then
                rs = CR77LibLogin.HSIS.BDConexao.Execute(.CR_SQLGerado, , 0)
            Else
                CodMsg = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, DescrTitulo, 0)
                GoTo Fim
            End If
        End With
        Total = rs.Fields("Total").Value
        ' With no matching rows, message 289 is shown and the function exits before any file is
        ' opened or any row is written.
        If Total = 0 Then
            CodMsg = CR77Lib.oErr.CR_ExibeErros(289, "", 16, "Crítica", 1)
            GoTo Fim
        End If

        Dim cmSalvarArq As VB6CommonDialog
        ' Text-file mode asks for a target file. CancelError set to True makes a cancel raise an
        ' error, which Erro turns into a quiet exit. Action 2 opens the save dialog, and the
        ' default name is QUALID plus the end date as DDMMYY plus .TXT.
        If optRel(1).Value = True Then
            cmSalvarArq = CR77LibConfig.oCmdDialog
            cmSalvarArq.DialogTitle = "Gravar Arquivo Em"
            cmSalvarArq.CancelError = True
            cmSalvarArq.Filter = "(*.txt)|*.txt"
            cmSalvarArq.FileName = "QUALID" & VB6Methods.Format6(DtFinal, "DDMMYY", 0, 0) & ".TXT"
            cmSalvarArq.InitDir = CR77LibLogin.HSIS.DiretorioTemp
            cmSalvarArq.Action = 2
            Arquivo = VB6FileMethods.FreeFile6(0)
            VB6FileMethods.FileOpen6(Arquivo, cmSalvarArq.FileName, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
            ArqAberto = -1

            ' Writes four header lines, a blank line, then a column header with one column per
            ' selected question, in the same order Grava writes the values.
            strLinha = CR77LibLogin.HSIS.NomeEmpresa
            VB6FileMethods.FilePrintLine6(Arquivo, strLinha)
            strLinha = "Período: " & mskDtInicio.Text & " a " & mskDtFim.Text
            VB6FileMethods.FilePrintLine6(Arquivo, strLinha)
            strLinha = "Tipos de Pessoa: " & DescrTpPes
            VB6FileMethods.FilePrintLine6(Arquivo, strLinha)
            strLinha = "Data de Geração: " & Today
            VB6FileMethods.FilePrintLine6(Arquivo, strLinha)
            VB6FileMethods.FilePrintLine6(Arquivo, "")
            strLinha = "Seq;RE;Nome;Filial;CodArea;Area;CodLotac;Lotação;Afast;"
            If VB6ArrayMethods.UBound6(vtQuesSel, 1) > 0 Then
                For i = 1 To VB6ArrayMethods.UBound6(vtQuesSel, 1)
                    strLinha = strLinha & vtQuesSel(i).DenomQuesito & ";"
                Next i
            End If
            VB6FileMethods.FilePrintLine6(Arquivo, strLinha)
            cmSalvarArq = Nothing
        End If

        ' Sets the progress step per row. With Total 400 each row adds 0.25, so row 200 shows 50
        ' and the last row 100.
        VlrRegistro = 100 / Total

        VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        CodMsg = CR77LibView.CR_fSetProgresso("Geração Estatísticas Médicas...", 2, "Inicializando... ", "", 0)
        ' This order keeps each person's rows together, grouped by branch, area and lotação for
        ' the level breaks. Within a person the newest exam comes first, so the first in-range row
        ' belongs to the latest exam in the period.
        strSelecao3 = " ORDER BY ME.mteNroFilial, CAL.CodArea, PFU.pfuCodLotacao, ME.mteCodPessoa ASC, SA.savDataExame DESC, "
        strSelecao3 = strSelecao3 & " SAQ.saqCodGrupoAval, SAQ.saqCodQuesito"
        strSelecao = "Select mteNroMatrExterno, mteNomeExtenso, CodArea, pfuCodLotacao, pfiDataNascim, pfiSexo,"
        strSelecao = strSelecao & " savAltura, savPeso, savIdade, savTArtA, savTArtB, savPulso, savTemperatura, savCodLotacao,"
        strSelecao = strSelecao & " sqsDenomQuisito, mteCodPessoa, saqRespCodigo, saqRespTextoCurta, saqRespInteiro, saqRespDecimal,"
        strSelecao = strSelecao & " saqRespData, sttDenomColuna, stqTipoResposta, pesTipoPessoa, mteNroFilial, savDataExame"
        ' The count recordset is closed before rs is reused for the data query.
        rs.Close()
        rs = Nothing

        With CR77Lib.oSQL
            If .CR_Traduz(strSelecao & Sqln & strSelecao3, False) Then
                rs = CR77LibLogin.HSIS.BDConexao.Execute(.CR_SQLGerado, , 0)
            Else
                CodMsg = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, DescrTitulo, 0)
                GoTo Fim
            End If
        End With
        piRow = 0
        Contador = 0
        Idade = 0
        Peso = 0
        MaiorIdade = 0
        MaiorPeso = 0
        ' Prefixing "0" turns a null into "0" and leaves numbers intact: 35 becomes "035", which
        ' converts to 35. The first row seeds the minimums.
        MenorIdade = CShort(0 & rs.Fields("savIdade").Value)
        MenorPeso = CDbl(0 & rs.Fields("savPeso").Value)
        ' Zero marks that no person has been read yet, so the first row does not flush anything.
        nroCodPessoa = 0

        ' The current group keys are taken from the first row. Niveis compares them with later
        ' rows to detect a change of branch, area or lotação.
        iFilial = CShort(rs.Fields("mteNroFilial").Value)
        strFiltroLota = "" & rs.Fields("CodArea").Value
        strNiveis = "" & rs.Fields("pfuCodLotacao").Value
        ' Holds the date of the exam retained for the current person. It stays empty until a row
        ' inside the period is seen.
        datUltimoExame = ""
        Do While rs.EOF = False

            piRow = piRow + 1
            CR77Lib.oProgresso.CR_SetProgresso("", CShort(piRow * VlrRegistro))

            ' A change of mteCodPessoa closes the previous person, which works because the ORDER
            ' BY keeps each person's rows contiguous.
            If nroCodPessoa <> rs.Fields("mteCodPessoa").Value Then
                'quebra quando não for o primeiro
                If nroCodPessoa <> 0 Then
                    ' In level mode, the finished person is added to the counters first. The new
                    ' person's age and weight are then loaded before Niveis runs, so ZeraNiveis
                    ' can seed the minimums with them if the group changes.
                    If (optRel(2).Value = True) Or (optRel(3).Value = True) Then
                        sAcumulaNiveis()
                        Idade = CShort(0 & rs.Fields("savIdade").Value)
                        Peso = CDbl(0 & rs.Fields("savPeso").Value)
                        iContStack.Push(2) : GoTo Niveis
Retorno2:
                    Else
                        ' In per-person or file mode, the finished person is output through Grava,
                        ' which returns to Retorno3.
                        iContStack.Push(3) : GoTo Grava
Retorno3:
                    End If
                    ' Values are cleared so nothing from the previous person carries over to one
                    ' who lacks an answer.
                    For i = 0 To VB6ArrayMethods.UBound6(vtQuesPes, 1)
                        vtQuesPes(i) = ""
                    Next i
                    datUltimoExame = ""
                End If
                'SU.6839 - Extrair o campo codArea da área de lotação somente da empresa do parametro
                strCodArea = "" & rs.Fields("CodArea").Value
                strCodLotac = "" & rs.Fields("pfuCodLotacao").Value
                ' Header fields are captured now because they are output only at the next break,
                ' when rs has already moved past this person. str5 holds the situation returned by
                ' CR_fGetSitFuncPessoa.
                str4 = rs.Fields("pesTipoPessoa").Value
                str5 = CR77Lib.oModObj.CR_fGetSitFuncPessoa(rs.Fields("mteCodPessoa").Value)
                tabFilial = CShort(rs.Fields("mteNroFilial").Value)
                nroMatrEx = rs.Fields("mteNroMatrExterno").Value
                strNomeExt = rs.Fields("mteNomeExtenso").Value

                ' Sequence number printed as the first column of each file line.
                Contador = Contador + 1
                nroCodPessoa = rs.Fields("mteCodPessoa").Value

                ' Dates are compared as yyyy/mm/dd text so that string order matches calendar
                ' order. iCond is 1 only when the exam lies between the start and end dates
                ' inclusive.
                If VB6Methods.Format6(rs.Fields("savDataExame").Value, "yyyy/mm/dd", 0, 0) < VB6Methods.Format6(mskDtInicio.Text, "yyyy/mm/dd", 0, 0) Or VB6Methods.Format6(rs.Fields("savDataExame").Value, "yyyy/mm/dd", 0, 0) > VB6Methods.Format6(mskDtFim.Text, "yyyy/mm/dd", 0, 0) Then
                    iCond = 0
                Else
                    iCond = 1
                    datUltimoExame = rs.Fields("savDataExame").Value
                End If

                ' Fixed fields are picked by label. A null value, or an exam outside the period,
                ' is stored as the text "0".
                For i = 1 To VB6ArrayMethods.UBound6(vtQuesSel, 1)
                    If (vtQuesSel(i).CodGrupoAval = "") Then

                        Select Case vtQuesSel(i).DenomQuesito
                            Case "Altura (m)"
                                If (IsDBNull(rs.Fields("savAltura").Value) = True) Or (iCond = 0) Then
                                    vtQuesPes(i) = CStr(0)
                                Else
                                    vtQuesPes(i) = CR77Lib.oLib.CR_fFormataValor(rs.Fields("savAltura").Value)
                                End If
                            Case "Peso (kg)"
                                If (IsDBNull(rs.Fields("savPeso").Value) = True) Or (iCond = 0) Then
                                    vtQuesPes(i) = CStr(0)
                                Else
                                    vtQuesPes(i) = CR77Lib.oLib.CR_fFormataValor(rs.Fields("savPeso").Value)
                                End If
                            Case "Idade"
                                If (IsDBNull(rs.Fields("savIdade").Value) = True) Or (iCond = 0) Then
                                    vtQuesPes(i) = CStr(0)
                                Else
                                    vtQuesPes(i) = CR77Lib.oLib.CR_fFormataValor(rs.Fields("savIdade").Value)
                                End If
                            Case "Pressão Arterial"
                                ' Blood pressure needs both values and is shown as A x B, so 120
                                ' and 80 give "120x80". If either is missing the result is "0".
                                If (IsDBNull(rs.Fields("savTArtA").Value) = True) Or (iCond = 0) Or ((IsDBNull(rs.Fields("savTArtB").Value) = True) Or (iCond = 0)) Then
                                    vtQuesPes(i) = CStr(0)
                                Else
                                    vtQuesPes(i) = CR77Lib.oLib.CR_fFormataValor(rs.Fields("savTArtA").Value) & "x" & CR77Lib.oLib.CR_fFormataValor(rs.Fields("savTArtB").Value)
                                End If
                            Case "Pulso"
                                If (IsDBNull(rs.Fields("savPulso").Value) = True) Or (iCond = 0) Then
                                    vtQuesPes(i) = CStr(0)
                                Else
                                    vtQuesPes(i) = CR77Lib.oLib.CR_fFormataValor(rs.Fields("savPulso").Value)
                                End If
                            Case "Temperatura"
                                If (IsDBNull(rs.Fields("savTemperatura").Value) = True) Or (iCond = 0) Then
                                    vtQuesPes(i) = CStr(0)
                                Else
                                    vtQuesPes(i) = CR77Lib.oLib.CR_fFormataValor(rs.Fields("savTemperatura").Value)
                                End If
                            Case "IMC"
                                ' IMC uses formatted weight and height. For 80 kg and 2 m it
                                ' computes 80 / 2 / 2 = 20, shown with two decimals. A zero height
                                ' gives "0" instead of dividing.
                                If (IsDBNull(rs.Fields("savPeso").Value) = True) Or (iCond = 0) Or ((IsDBNull(rs.Fields("savAltura").Value) = True) Or (iCond = 0)) Then
                                    vtQuesPes(i) = CStr(0)
                                Else
                                    If CDbl(CR77Lib.oLib.CR_fFormataValor(0 & rs.Fields("savAltura").Value)) <> 0 Then
                                        vtQuesPes(i) = VB6Methods.Format6(CDbl(CR77Lib.oLib.CR_fFormataValor(rs.Fields("savPeso").Value)) / CDbl(CR77Lib.oLib.CR_fFormataValor(rs.Fields("savAltura").Value)) / CDbl(CR77Lib.oLib.CR_fFormataValor(rs.Fields("savAltura").Value)), "#########0.00", 0, 0)
                                    Else
                                        vtQuesPes(i) = CStr(0)
                                    End If
                                End If
                            ' Sex comes from the person record and is filled whatever the exam
                            ' date.
                            Case "Sexo"
                                If (IsDBNull(rs.Fields("pfiSexo").Value) = True) Then
                                    vtQuesPes(i) = CStr(0)
                                Else
                                    vtQuesPes(i) = If(rs.Fields("pfiSexo").Value = "0", "F", "M")
                                End If
                        End Select

                    End If
                Next i

                ' Each row carries one answer. Only the selected item whose label equals the row's
                ' question label is filled, and only for an in-range exam. Exit For stops at the
                ' first match, so if two selected items share a label only the first is filled.
                For i = 1 To VB6ArrayMethods.UBound6(vtQuesSel, 1)
                    If (vtQuesSel(i).CodGrupoAval <> "") Then
                        If vtQuesSel(i).DenomQuesito = "" & rs.Fields("sqsDenomQuisito").Value And (iCond = 1) Then
                            ' The value taken depends on stqTipoResposta. A type not listed here
                            ' leaves the entry as it was.
                            Select Case rs.Fields("stqTipoResposta").Value
                                Case 0 'Borboleta
                                    vtQuesPes(i) = rs.Fields("sttDenomColuna").Value
                                Case 1 'Resposta caixa de texto curta
                                    vtQuesPes(i) = rs.Fields("saqRespTextoCurta").Value
                                Case 3 'inteiro
                                    vtQuesPes(i) = rs.Fields("saqRespInteiro").Value
                                Case 4 'decimal
                                    vtQuesPes(i) = VB6Methods.Format6(CDec(CR77Lib.oLib.CR_fFormataValor(rs.Fields("saqRespDecimal").Value)), "#########0.00", 0, 0)
                                Case 5 'data
                                    vtQuesPes(i) = rs.Fields("saqRespData").Value
                            End Select
                            Exit For

                        End If
                    End If
                Next i
            Else
                ' Later rows of the same person go through the same in-range test for their own
                ' exam date.
                If VB6Methods.Format6(rs.Fields("savDataExame").Value, "yyyy/mm/dd", 0, 0) < VB6Methods.Format6(mskDtInicio.Text, "yyyy/mm/dd", 0, 0) Or VB6Methods.Format6(rs.Fields("savDataExame").Value, "yyyy/mm/dd", 0, 0) > VB6Methods.Format6(mskDtFim.Text, "yyyy/mm/dd", 0, 0) Then
                    iCond = 0
                Else
                    iCond = 1
                    ' Only the first in-range date is kept. Since dates descend, this is the
                    ' latest exam inside the period.
                    If datUltimoExame = "" Then
                        datUltimoExame = rs.Fields("savDataExame").Value
                    End If
                End If

                ' Rows of any other exam leave the values untouched. This includes out-of-range
                ' rows seen before a date was retained. Only rows of the retained exam fill
                ' values.
                If datUltimoExame <> "" & rs.Fields("savDataExame").Value Then
                Else
                    For i = 1 To VB6ArrayMethods.UBound6(vtQuesSel, 1)
                        If (vtQuesSel(i).CodGrupoAval = "") Then

                            Select Case vtQuesSel(i).DenomQuesito
                                Case "Altura (m)"
                                    If (IsDBNull(rs.Fields("savAltura").Value) = True) Or (iCond = 0) Then
                                        vtQuesPes(i) = CStr(0)
                                    Else
                                        vtQuesPes(i) = CR77Lib.oLib.CR_fFormataValor(rs.Fields("savAltura").Value)
                                    End If
                                Case "Peso (kg)"
                                    If (IsDBNull(rs.Fields("savPeso").Value) = True) Or (iCond = 0) Then
                                        vtQuesPes(i) = CStr(0)
                                    Else
                                        vtQuesPes(i) = CR77Lib.oLib.CR_fFormataValor(rs.Fields("savPeso").Value)
                                    End If
                                Case "Idade"
                                    If (IsDBNull(rs.Fields("savIdade").Value) = True) Or (iCond = 0) Then
                                        vtQuesPes(i) = CStr(0)
                                    Else
                                        vtQuesPes(i) = CR77Lib.oLib.CR_fFormataValor(rs.Fields("savIdade").Value)
                                    End If
                                Case "Pressão Arterial"
                                    If (IsDBNull(rs.Fields("savTArtA").Value) = True) Or (iCond = 0) Or ((IsDBNull(rs.Fields("savTArtB").Value) = True) Or (iCond = 0)) Then
                                        vtQuesPes(i) = CStr(0)
                                    Else
                                        vtQuesPes(i) = CR77Lib.oLib.CR_fFormataValor(rs.Fields("savTArtA").Value) & "x" & CR77Lib.oLib.CR_fFormataValor(rs.Fields("savTArtB").Value)
                                    End If
                                Case "Pulso"
                                    If (IsDBNull(rs.Fields("savPulso").Value) = True) Or (iCond = 0) Then
                                        vtQuesPes(i) = CStr(0)
                                    Else
                                        vtQuesPes(i) = CR77Lib.oLib.CR_fFormataValor(rs.Fields("savPulso").Value)
                                    End If
                                Case "Temperatura"
                                    If (IsDBNull(rs.Fields("savTemperatura").Value) = True) Or (iCond = 0) Then
                                        vtQuesPes(i) = CStr(0)
                                    Else
                                        vtQuesPes(i) = CR77Lib.oLib.CR_fFormataValor(rs.Fields("savTemperatura").Value)
                                    End If
                                Case "IMC"
                                    If (IsDBNull(rs.Fields("savPeso").Value) = True) Or (iCond = 0) Or ((IsDBNull(rs.Fields("savAltura").Value) = True) Or (iCond = 0)) Then
                                        vtQuesPes(i) = CStr(0)
                                    Else
                                        If CDbl(CR77Lib.oLib.CR_fFormataValor(0 & rs.Fields("savAltura").Value)) <> 0 Then
                                            vtQuesPes(i) = VB6Methods.Format6(CDbl(CR77Lib.oLib.CR_fFormataValor(rs.Fields("savPeso").Value)) / CDbl(CR77Lib.oLib.CR_fFormataValor(rs.Fields("savAltura").Value)) / CDbl(CR77Lib.oLib.CR_fFormataValor(rs.Fields("savAltura").Value)), "#########0.00", 0, 0)
                                        Else
                                            vtQuesPes(i) = CStr(0)
                                        End If
                                    End If
                                Case "Sexo"
                                    If (IsDBNull(rs.Fields("pfiSexo").Value) = True) Then
                                        vtQuesPes(i) = CStr(0)
                                    Else
                                        vtQuesPes(i) = If(rs.Fields("pfiSexo").Value = "0", "F", "M")
                                    End If
                            End Select

                        End If
                    Next i

                    For i = 1 To VB6ArrayMethods.UBound6(vtQuesSel, 1)
                        If (vtQuesSel(i).CodGrupoAval <> "") Then
                            If vtQuesSel(i).DenomQuesito = "" & rs.Fields("sqsDenomQuisito").Value And (iCond = 1) Then
                                Select Case rs.Fields("stqTipoResposta").Value
                                    Case 0 'Borboleta
                                        vtQuesPes(i) = rs.Fields("sttDenomColuna").Value
                                    Case 1 'Resposta caixa de texto curta
                                        vtQuesPes(i) = rs.Fields("saqRespTextoCurta").Value
                                    Case 3 'inteiro
                                        vtQuesPes(i) = rs.Fields("saqRespInteiro").Value
                                    Case 4 'decimal
                                        vtQuesPes(i) = VB6Methods.Format6(CDec(CR77Lib.oLib.CR_fFormataValor(rs.Fields("saqRespDecimal").Value)), "#########0.00", 0, 0)
                                    Case 5 'data
                                        vtQuesPes(i) = rs.Fields("saqRespData").Value
                                End Select
                                Exit For

                            End If
                        End If
                    Next i
                End If
            End If

            rs.MoveNext()
        Loop
        ' After the last row, the final person is flushed. In level mode, Niveis then finds rs at
        ' EOF and writes the last group.
        If (optRel(2).Value = True) Or (optRel(3).Value = True) Then
            sAcumulaNiveis()
            iContStack.Push(4) : GoTo Niveis
Retorno4:
        Else
            iContStack.Push(5) : GoTo Grava
Retorno5:
        End If

        ' Success is set only after every person and group has been written.
        fGeraEstatMedicas = 0

' Shared exit for success, early exits and errors. It closes the recordset and, if opened, the
' file, then restores the cursor and ends the progress display.
Fim:

        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing
        If ArqAberto = -1 Then
            VB6FileMethods.FileClose6(Arquivo)
        End If
        VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        CR77Lib.oProgresso.CR_Termina()

        Exit Function

Erro:
        ' 32755 is the error the common dialog raises on cancel when CancelError is True. It
        ' leaves quietly with -1.
        If Err.Number = 32755 Then GoTo Fim
        ' The error is reported with Erl. If the message call returns 5, execution resumes at the
        ' statement after the failing one; otherwise the result stays -1.
        CodMsg = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, DescrTitulo & " Linha: " & CStr(Erl), 0)
        If CodMsg = 5 Then
            Resume Next
        End If

        fGeraEstatMedicas = -1

        GoTo Fim

        Resume

' Outputs the finished person from the values captured at the last break, not from the current row
' of rs.
Grava:
        If optRel(0).Value = True Then

            ' Per-person mode fills oSauEsMed with the header fields and at most 15 question
            ' columns. Entries beyond 15 are ignored.
            With oSauEsMed
                .CodPessoa = nroCodPessoa
                .DataFicha = DtFinal
                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                .NroFilial = tabFilial
                .CodArea = strCodArea
                .CodLotacao = strCodLotac
                .TipoPessoa = str4
                .Situacao = str5

                ' LimpaCols runs before the columns are filled. CodMsg is reused here as the loop
                ' counter.
                .LimpaCols()
                For CodMsg = 1 To VB6ArrayMethods.UBound6(vtQuesPes, 1)
                    If CodMsg > 15 Then Exit For
                    Select Case CodMsg
                        Case 1
                            .NomeColuna1 = vtQuesSel(CodMsg).DenomQuesito
                            .ValorColuna1 = vtQuesPes(CodMsg)
                        Case 2
                            .NomeColuna2 = vtQuesSel(CodMsg).DenomQuesito
                            .ValorColuna2 = vtQuesPes(CodMsg)
                        Case 3
                            .NomeColuna3 = vtQuesSel(CodMsg).DenomQuesito
                            .ValorColuna3 = vtQuesPes(CodMsg)
                        Case 4
                            .NomeColuna4 = vtQuesSel(CodMsg).DenomQuesito
                            .ValorColuna4 = vtQuesPes(CodMsg)
                        Case 5
                            .NomeColuna5 = vtQuesSel(CodMsg).DenomQuesito
                            .ValorColuna5 = vtQuesPes(CodMsg)
                        Case 6
                            .NomeColuna6 = vtQuesSel(CodMsg).DenomQuesito
                            .ValorColuna6 = vtQuesPes(CodMsg)
                        Case 7
                            .NomeColuna7 = vtQuesSel(CodMsg).DenomQuesito
                            .ValorColuna7 = vtQuesPes(CodMsg)
                        Case 8
                            .NomeColuna8 = vtQuesSel(CodMsg).DenomQuesito
                            .ValorColuna8 = vtQuesPes(CodMsg)
                        Case 9
                            .NomeColuna9 = vtQuesSel(CodMsg).DenomQuesito
                            .ValorColuna9 = vtQuesPes(CodMsg)
                        Case 10
                            .NomeColuna10 = vtQuesSel(CodMsg).DenomQuesito
                            .ValorColuna10 = vtQuesPes(CodMsg)
                        Case 11
                            .NomeColuna11 = vtQuesSel(CodMsg).DenomQuesito
                            .ValorColuna11 = vtQuesPes(CodMsg)
                        Case 12
                            .NomeColuna12 = vtQuesSel(CodMsg).DenomQuesito
                            .ValorColuna12 = vtQuesPes(CodMsg)
                        Case 13
                            .NomeColuna13 = vtQuesSel(CodMsg).DenomQuesito
                            .ValorColuna13 = vtQuesPes(CodMsg)
                        Case 14
                            .NomeColuna14 = vtQuesSel(CodMsg).DenomQuesito
                            .ValorColuna14 = vtQuesPes(CodMsg)
                        Case 15
                            .NomeColuna15 = vtQuesSel(CodMsg).DenomQuesito
                            .ValorColuna15 = vtQuesPes(CodMsg)
                    End Select
                Next CodMsg
                ' After MontaSet, Retorno decides whether Salva is called with 1 or 2.
                .MontaSet()
                If .Retorno = 1 Then
                    .Salva(1)
                Else
                    .Salva(2)
                End If
            End With

        ElseIf optRel(1).Value = True Then
            'print na linha do arquivo
            strLinha = CStr(Contador) & ";"
            strLinha = strLinha & nroMatrEx & ";"
            strLinha = strLinha & strNomeExt & ";"
            strLinha = strLinha & tabFilial & ";"
            strLinha = strLinha & strCodArea & ";"
            ' Area and lotação names are looked up for the same P_EmpLotac company that the query
            ' filter used.
            str1 = CR77Lib.oModObj.CR_fGetNomeCadArea(CR77Lib.P_EmpLotac, strCodArea)
            strLinha = strLinha & str1 & ";"
            strLinha = strLinha & strCodLotac & ";"
            str2 = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, strCodLotac)
            strLinha = strLinha & str2 & ";"
            strLinha = strLinha & str5 & ";"
            ' Values follow vtQuesSel order, matching the header line. Every field, including the
            ' last, ends with ";".
            For CodMsg = 1 To VB6ArrayMethods.UBound6(vtQuesPes, 1)
                strLinha = strLinha & vtQuesPes(CodMsg) & ";"
            Next CodMsg

            VB6FileMethods.FilePrintLine6(Arquivo, strLinha)
        End If

        ' Jumps back to whichever caller pushed the current code.
        GoTo RetornoGoSub

' Decides whether the current group is finished and writes it through fGravaNiveis. "X" is passed
' for each level that is not being grouped.
Niveis:
        ' At EOF there is no next row to compare, so the last group is always written. OptImp 0
        ' covers the whole company, 1 a branch, 2 branch and area, and 3 branch, area and lotação.
        If rs.EOF Then
            If OptImp(0).Value = True Then
                CodMsg = fGravaNiveis(CR77LibLogin.HSIS.CodEmpresa, 0, "X", "X")
                ' A -1 from fGravaNiveis aborts through Fim, and the function returns -1.
                If CodMsg = -1 Then
                    GoTo Fim
                End If
                iContStack.Push(7) : GoTo ZeraNiveis
Retorno7:
            ElseIf OptImp(1).Value = True Then
                CodMsg = fGravaNiveis(CR77LibLogin.HSIS.CodEmpresa, iFilial, "X", "X")
                If CodMsg = -1 Then
                    GoTo Fim
                End If
                iContStack.Push(8) : GoTo ZeraNiveis
Retorno8:
            ElseIf OptImp(2).Value = True Then
                CodMsg = fGravaNiveis(CR77LibLogin.HSIS.CodEmpresa, iFilial, strFiltroLota, "X")
                If CodMsg = -1 Then
                    GoTo Fim
                End If
                iContStack.Push(9) : GoTo ZeraNiveis
Retorno9:
            Else
                CodMsg = fGravaNiveis(CR77LibLogin.HSIS.CodEmpresa, iFilial, strFiltroLota, strNiveis)
                If CodMsg = -1 Then
                    GoTo Fim
                End If
                iContStack.Push(10) : GoTo ZeraNiveis
Retorno10:
            End If
            GoTo RetornoGoSub
        End If

        'quebra por filial -> Filial -(CL) > Lot(PL)
        If OptImp(1).Value = True Then

            ' The finished group is written with the old keys before they take the current row's
            ' values. The counters are then zeroed and the labels set again. OptImp 0 has no break
            ' inside the loop, so all people form one group.
            If iFilial <> rs.Fields("mteNroFilial").Value Then
                CodMsg = fGravaNiveis(CR77LibLogin.HSIS.CodEmpresa, iFilial, "X", "X")
                If CodMsg = -1 Then
                    GoTo Fim
                End If
                iFilial = rs.Fields("mteNroFilial").Value
                iContStack.Push(11) : GoTo ZeraNiveis
Retorno11:
                iContStack.Push(12) : GoTo Denominacoes
Retorno12:
            End If

            'quebra por área -> Área(CL) > Lot(PL)
        ElseIf OptImp(2).Value = True Then
            ' A change of branch also ends an area group, because the same area code can appear
            ' under more than one branch.
            If iFilial <> rs.Fields("mteNroFilial").Value Or strFiltroLota <> "" & rs.Fields("CodArea").Value Then
                CodMsg = fGravaNiveis(CR77LibLogin.HSIS.CodEmpresa, iFilial, strFiltroLota, "X")
                If CodMsg = -1 Then
                    GoTo Fim
                End If
                strFiltroLota = "" & rs.Fields("CodArea").Value
                iFilial = rs.Fields("mteNroFilial").Value
                iContStack.Push(13) : GoTo ZeraNiveis
Retorno13:
                iContStack.Push(14) : GoTo Denominacoes
Retorno14:
            End If

            'quebra por lotacao -> Lot(CL)
        ElseIf OptImp(3).Value = True Then
            ' At lotação level, a change in any of the three keys ends the group.
            If iFilial <> rs.Fields("mteNroFilial").Value Or strFiltroLota <> "" & rs.Fields("CodArea").Value Or strNiveis <> rs.Fields("pfuCodLotacao").Value Then
                CodMsg = fGravaNiveis(CR77LibLogin.HSIS.CodEmpresa, iFilial, strFiltroLota, strNiveis)
                If CodMsg = -1 Then
                    GoTo Fim
                End If
                strFiltroLota = "" & rs.Fields("CodArea").Value
                iFilial = rs.Fields("mteNroFilial").Value
                strNiveis = rs.Fields("pfuCodLotacao").Value
                iContStack.Push(15) : GoTo ZeraNiveis
Retorno15:
                iContStack.Push(16) : GoTo Denominacoes
Retorno16:
            End If
        End If
        GoTo RetornoGoSub

' Sets the text label of each bucket in the level arrays, indexed from 1. It runs at start and
' after every reset.
Denominacoes:
        vtPA(1).Denom = "PAD < / = 90 mmHg"
        vtPA(2).Denom = "91 > / = PAD < 100"
        vtPA(3).Denom = "PAD > / = 100 mmHg"
        vtSx(1).Denom = "Masculino"
        vtSx(2).Denom = "Feminino"
        vtIdade(1).Denom = "10 a 20 Anos"
        vtIdade(2).Denom = "21 a 30 Anos"
        vtIdade(3).Denom = "31 a 40 Anos"
        vtIdade(4).Denom = "41 a 50 Anos"
        vtIdade(5).Denom = "51 a 60 Anos"
        vtIdade(6).Denom = "61 a 70 Anos"
        vtIdade(7).Denom = "71 a 80 Anos"
        vtIdade(8).Denom = "81 a 90 Anos"
        vtIMC(1).Denom = "IMC < / = 20"
        vtIMC(2).Denom = "20,01 > IMC < / = 25"
        vtIMC(3).Denom = "25,01 > IMC < / = 30"
        vtIMC(4).Denom = "30,01 > IMC < / = 40"
        vtIMC(5).Denom = "40,01 > / = IMC"
        vtPeso(1).Denom = "0 a 40 Kgs"
        vtPeso(2).Denom = "41 a 50 Kgs"
        vtPeso(3).Denom = "51 a 60 Kgs"
        vtPeso(4).Denom = "61 a 70 Kgs"
        vtPeso(5).Denom = "71 a 80 Kgs"
        vtPeso(6).Denom = "81 a 90 Kgs"
        vtPeso(7).Denom = "91 a 100 Kgs"
        vtPeso(8).Denom = "101 a 110 Kgs"
        vtPeso(9).Denom = "111 a 120 Kgs"
        vtPeso(10).Denom = "121 a 130 Kgs"
        vtPeso(11).Denom = "131 a 140 Kgs"
        vtPeso(12).Denom = "141 a 150 Kgs"
        vtTabag(1).Denom = "Não Fumantes"
        vtTabag(2).Denom = "Fumantes"
        vtTrig(1).Denom = "TG < 180"
        vtTrig(2).Denom = "180 > / = TG < / = 240"
        vtTrig(3).Denom = "TG > 240"
        vtCol(1).Denom = "CT < / = 200"
        vtCol(2).Denom = "200 > CT < / = 240"
        vtCol(3).Denom = "CT > 240"
        vtGlic(1).Denom = "Glicemia < / = 100"
        vtGlic(2).Denom = "100 > Glicemia < / = 140"
        vtGlic(3).Denom = "Glicemia > 140"
        GoTo RetornoGoSub

' Starts the new group's minimums from the person who opened it, rather than from 0, and resets
' the maximums and every bucket array. It then falls through into RetornoGoSub.
ZeraNiveis:
        MenorPeso = Peso
        MenorIdade = Idade
        MaiorPeso = 0
        MaiorIdade = 0
        VB6ArrayMethods.ClearArray6(vtPA)
        VB6ArrayMethods.ClearArray6(vtSx)
        VB6ArrayMethods.ClearArray6(vtIdade)
        VB6ArrayMethods.ClearArray6(vtIMC)
        VB6ArrayMethods.ClearArray6(vtPeso)
        VB6ArrayMethods.ClearArray6(vtTabag)
        VB6ArrayMethods.ClearArray6(vtTrig)
        VB6ArrayMethods.ClearArray6(vtCol)
        VB6ArrayMethods.ClearArray6(vtGlic)

' Nested calls unwind in order. At a branch break from a person change, 2 is pushed first. Inside
' Niveis, 11 goes to Retorno11 after the reset, and 12 goes to Retorno12 after the labels. The
' next pop then yields 2, back to Retorno2.
RetornoGoSub:
        ' An empty stack means a return with no caller. Error 3 is raised and handled by Erro.
        If iContStack.Count = 0 Then Err.Raise(3)
        Select Case iContStack.Pop()
            Case 1
                GoTo Retorno1
            Case 2
                GoTo Retorno2
            Case 3
                GoTo Retorno3
            Case 4
                GoTo Retorno4
            Case 5
                GoTo Retorno5
            Case 7
                GoTo Retorno7
            Case 8
                GoTo Retorno8
            Case 9
                GoTo Retorno9
            Case 10
                GoTo Retorno10
            Case 11
                GoTo Retorno11
            Case 12
                GoTo Retorno12
            Case 13
                GoTo Retorno13
            Case 14
                GoTo Retorno14
            Case 15
                GoTo Retorno15
            Case 16
                GoTo Retorno16
        End Select
    End Function
End Class
