' Validates the filters on a print form and prints a report for a company's professional profile
' records. The filters are a filial, a lotação, a single matrícula or the whole company, plus an
' optional emission period and an optional rescission period. Pick-list buttons configure PL1, and
' PL1_Change writes the chosen values back into the fields and selects the matching option. Typing
' a matrícula and pressing Enter resolves it the same way. sImprime then checks the inputs and
' builds the selection formula from those fields. It converts the edit masks, passes formulas to
' the main report and its subreports through Report1, and runs it.
Partial Friend Class f76PPPImprime
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Person code resolved from the matrícula by CR_fGetMatrOuPessoa; negative means the matrícula
	''' was not found.
	''' </summary>
	Private lCodPessoa As Integer
	
	''' <summary>
	''' Matrícula grouping code from the selected person type; it feeds every matrícula lookup and
	''' the matrícula pick list.
	''' </summary>
	Private sCodAgrupMatr As String = ""
	
	''' <summary>
	''' Person type code: the part of the cbTpPess text before the first hyphen.
	''' </summary>
	Private sTipoPessoa As String = ""
	
	''' <summary>
	''' Report manager shared by Form_Load, which recreates it and sets preview size, and by
	''' sImprime, which clears and refills it on every print.
	''' </summary>
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
    ''' <summary>
    ''' Builds the designer controls and wraps the separate buttons and option buttons into the
    ''' indexed cmdPLst and optOpc arrays used by index throughout the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_000, cmdPLst_003, cmdPLst_001})
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_003, optOpc_002, optOpc_001, optOpc_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub cbFilial_Click() Handles cbFilial.Click
        ' Matrícula lookups take the filial as an argument, so a matrícula typed for the previous
        ' filial is discarded.
        txMatrI.Text = ""
		txNomeCol.Text = ""
	End Sub
	
    Private Sub cbTpPess_Click() Handles cbTpPess.Click
        Dim iPos As Short
		
		' Expects the text to hold a hyphen after the code. For example, "F-Funcionário" gives
		' iPos 2 and sTipoPessoa "F".
		iPos = InStr(cbTpPess.Text, "-")
		sTipoPessoa = Strings.Left(cbTpPess.Text, iPos - 1)
		Dim iRetorno As Boolean
		' The grouping code passed here is the one used later by matrícula lookups and the
		' matrícula pick list. Because of that, the matrícula entered under the old type is
		' cleared below.
		iRetorno = CR77Lib.oFAD.CR_fGetAgrupMatricula(sTipoPessoa, sCodAgrupMatr)
		txMatrI.Text = ""
		txNomeCol.Text = ""
		
	End Sub
	
    Private Sub chkPPPResc_Click() Handles chkPPPResc.Click
        ' Checked (1) enables the rescission dates and selection frames. Unchecking clears them,
        ' and sImprime ignores them unless the box is 1.
        If chkPPPResc.Value = 1 Then
            Me.frDatasResc.Enabled = True
            Me.frSelecResc.Enabled = True
        Else
            Me.txeDataInicioE.Text = ""
            Me.txeDataFinalE.Text = ""
            Me.txIdProc.Text = ""
            Me.frDatasResc.Enabled = False
            Me.frSelecResc.Enabled = False
        End If
    End Sub

    Private Sub sImprime()

        Dim i As Short
		Dim sMascFilial As String = ""
		Dim sFilial As String = ""
		Dim sMascCEI As String = ""
		Dim sCEI As String = ""
		Dim sMascCPF As String = ""
		Dim sCPF As String = ""
		Dim sMascPIS As String = ""
		Dim sPIS As String = ""
		Dim sMascCBO As String = ""
		Dim sCBO As String = ""
		Dim sTemp As String = ""
		Dim iRet As Short
		Dim sFormula As String = ""
		Dim sObj As String = ""
		Dim sSubRelAtivo As String = ""
		
        On Error GoTo Impressoes

        Dim iCtr As Short
		Dim pSubRelatorio As CRRelMgr80.CRSubRelatorio
		Dim Formulas As Collection
		Dim pFormula As CRRelMgr80.CRObjeto

        ' Validation runs in a fixed order: lotação, matrícula, emission period, then rescission
        ' period. The first failure shows its message, moves focus to the offending field and
        ' stops before anything is printed.
        If optOpc(1).Value AndAlso Trim(txLotac.Text) = "" Then
            CR77Lib.oErr.CR_Msg(450, 64, "Crítica")
            cmdPLst(0).SetFocus()
        Else

            If optOpc(2).Value AndAlso Trim(txMatrI.Text) = "" Then
                CR77Lib.oErr.CR_Msg(313, 64, "Crítica")
                txMatrI.SetFocus()
            Else
                ' The period dates must be both valid or both blank; one valid date alone is
                ' rejected. When both are blank, no period filter is added later.
                If Not VBLibrary.VB6Methods.IsDate6(txeDataInicio.FormattedText) And VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
                    CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
                    txeDataInicio.SetFocus()
                ElseIf VBLibrary.VB6Methods.IsDate6(txeDataInicio.FormattedText) And Not VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText) Then 
                    CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
                    txeDataFinal.SetFocus()
                ElseIf VBLibrary.VB6Methods.IsDate6(txeDataInicio.FormattedText) AndAlso VBLibrary.VB6VariantMethods.DateDiff6("d", txeDataInicio.FormattedText, txeDataFinal.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then 
                    CR77Lib.oErr.CR_Msg(238, 16, "Crítica")
                    txeDataInicio.SetFocus()

                Else

                    'Validando os parâmetros de rescisão
                    If chkPPPResc.Value = 1 Then
                        ' Rescission checks exit directly; the hourglass has not been set yet, so
                        ' the pointer needs no reset.
                        If Not VBLibrary.VB6Methods.IsDate6(txeDataInicioE.FormattedText) Then
                            CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
                            txeDataInicioE.SetFocus()
                            Exit Sub
                        End If
                        If Not VBLibrary.VB6Methods.IsDate6(txeDataFinalE.FormattedText) Then
                            CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
                            txeDataFinalE.SetFocus()
                            Exit Sub
                        End If
                        If VBLibrary.VB6VariantMethods.DateDiff6("d", txeDataInicioE.FormattedText, txeDataFinalE.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                            CR77Lib.oErr.CR_Msg(238, 16, "Crítica")
                            txeDataInicioE.SetFocus()
                            Exit Sub
                        End If
                    End If
                    'Recuperando as máscaras de edição
                    If CR77Lib.oModObj.CR_fGetMascEdicao(4, "global", sTemp, sMascFilial) > 0 Then
                        CR77Lib.oErr.CR_Msg(30, 16, "Crítica")
                        Exit Sub
                    End If
                    If CR77Lib.oModObj.CR_fGetMascEdicao(5, "global", sMascCPF, sMascCEI) > 0 Then
                        CR77Lib.oErr.CR_Msg(31, 16, "Crítica")
                        Exit Sub
                    End If
                    If CR77Lib.oModObj.CR_fGetMascEdicao(14, "global", sCPF, sMascPIS) > 0 Then
                        CR77Lib.oErr.CR_Msg(34, 16, "Crítica")
                        Exit Sub
                    End If
                    If CR77Lib.oModObj.CR_fGetMascEdicao(11, "global", sObj, sMascCBO) > 0 Then
                        CR77Lib.oErr.CR_Msg(30, 16, "Crítica")
                        Exit Sub
                    End If

                    'Tratando as máscaras de edição
                    For i = 1 To 30
                        ' Builds the filial print pattern from at most 30 mask characters. Each
                        ' "@" becomes "X", a backslash is dropped and any other character is
                        ' copied. The first space ends the pattern, so "@@@\-@ " gives "XXX-X".
                        sTemp = Mid(sMascFilial, i, 1)

                        If sTemp = " " Then
                            Exit For
                        ElseIf sTemp = "@" Then 
                            sFilial = sFilial & "X"
                        Else
                            If sTemp = "\" Then
                                'Não faz nada
                            Else
                                sFilial = sFilial & Mid(sMascFilial, i, 1)
                            End If
                        End If
                    Next i

                    ' Same conversion for the CEI mask.
                    For i = 1 To 30
                        sTemp = Mid(sMascCEI, i, 1)

                        If sTemp = " " Then
                            Exit For
                        ElseIf sTemp = "@" Then 
                            sCEI = sCEI & "X"
                        Else
                            If sTemp = "\" Then
                                'Não faz nada
                            Else
                                sCEI = sCEI & Mid(sMascCEI, i, 1)
                            End If
                        End If
                    Next i

                    ' Same conversion for the PIS mask.
                    For i = 1 To 30
                        sTemp = Mid(sMascPIS, i, 1)

                        If sTemp = " " Then
                            Exit For
                        ElseIf sTemp = "@" Then 
                            sPIS = sPIS & "X"
                        Else
                            If sTemp = "\" Then
                                'Não faz nada
                            Else
                                sPIS = sPIS & Mid(sMascPIS, i, 1)
                            End If
                        End If
                    Next i

                    ' Same conversion for the CBO mask, used only by the HistProf subreport.
                    For i = 1 To 30
                        sTemp = Mid(sMascCBO, i, 1)

                        If sTemp = " " Then
                            Exit For
                        ElseIf sTemp = "@" Then 
                            sCBO = sCBO & "X"
                        Else
                            If sTemp = "\" Then
                                'Não faz nada
                            Else
                                sCBO = sCBO & Mid(sMascCBO, i, 1)
                            End If
                        End If
                    Next i

                    'Inicia geração do relatório
                    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                    'Passagem de Parametros para o Relatorio
                    Report1.SubreportToChange = ""
                    ' Clearing the subreport list and the target subreport means each print starts
                    ' from an empty set, and the settings below apply to the main report.
                    Report1.ClearSubRelatorios()
                    '
                    Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                    'Inclusão da formula para o relatorio principal

                    sFormula = sFormula & " {SAU_PERFIL_PROF.sppCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"

                    ' The selection always restricts to the logged company. Option 0 adds the
                    ' filial and option 1 adds filial and lotação. Option 2 adds the person code,
                    ' and any other option leaves the whole company. Val keeps only the leading
                    ' number of the filial text, so filial "3 - Matriz" with company "01" gives "
                    ' {SAU_PERFIL_PROF.sppCodEmpresa} = '01' AND {SAU_PERFIL_PROF.sppNroFilial} =
                    ' 3".
                    If optOpc(0).Value Then
                        sFormula = sFormula & " AND {SAU_PERFIL_PROF.sppNroFilial} = " & Val(cbFilial.Text)
                    ElseIf optOpc(1).Value Then 
                        sFormula = sFormula & " AND {SAU_PERFIL_PROF.sppNroFilial} = " & Val(cbFilial.Text)
                        sFormula = sFormula & " AND {PESSOA_FUNC.pfuCodLotacao} = '" & txLotac.Text & "'"

                    ElseIf optOpc(2).Value Then

                        ' lCodPessoa is looked up again from the text in txMatrI before it is used.
                        lCodPessoa = CR77Lib.oModObj.CR_fGetMatrOuPessoa(CR77LibLogin.HSIS.CodEmpresa, CShort(If(CR77Lib.P_InsNumMatr = 1, 0, Val(cbFilial.Text))), sCodAgrupMatr, 0, CLng(Me.txMatrI.Text), 1, 2)
                        ' The pointer is reset here because the hourglass was already set before
                        ' this exit.
                        If lCodPessoa < 0 Then
                            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                            CR77Lib.oErr.CR_Msg(128, 16, "Matrícula")
                            txMatrI.SetFocus()
                            Exit Sub
                        End If
                        sFormula = sFormula & " AND {SAU_PERFIL_PROF.sppCodPessoa} =" & lCodPessoa
                    End If

                    ' Dates are split into year, month and day so the range reads "in Date(y,m,d)
                    ' to Date(y,m,d)", which does not depend on how the date text is ordered.
                    If VBLibrary.VB6Methods.IsDate6(txeDataInicio.FormattedText) Then
                        sFormula = sFormula & " AND {SAU_PERFIL_PROF.sppDataEmissao} in Date(" & Year(txeDataInicio.FormattedText) & "," & Month(txeDataInicio.FormattedText) & "," & Microsoft.VisualBasic.DateAndTime.Day(txeDataInicio.FormattedText) & ")"
                        sFormula = sFormula & " to  Date(" & Year(txeDataFinal.FormattedText) & "," & Month(txeDataFinal.FormattedText) & "," & Microsoft.VisualBasic.DateAndTime.Day(txeDataFinal.FormattedText) & ")"
                    End If
                    ' The rescission range is always added when the box is checked; the selection
                    ' id is added only when one was typed or picked.
                    If chkPPPResc.Value = 1 Then
                        sFormula = sFormula & " AND {PESSOA_FIS_FUNC.pffDtRescisao} in Date(" & Year(txeDataInicioE.FormattedText) & "," & Month(txeDataInicioE.FormattedText) & "," & Microsoft.VisualBasic.DateAndTime.Day(txeDataInicioE.FormattedText) & ")"
                        sFormula = sFormula & " to  Date(" & Year(txeDataFinalE.FormattedText) & "," & Month(txeDataFinalE.FormattedText) & "," & Microsoft.VisualBasic.DateAndTime.Day(txeDataFinalE.FormattedText) & ")"
                        If Trim(txIdProc.Text) <> "" Then
                            sFormula = sFormula & " AND {SELECAO_RESCISAO.rscIdSelecao} = '" & txIdProc.Text & "'"
                        End If
                    End If

                    ' The assembled string becomes the main report's record selection. The period
                    ' and rescission parts are only appended after validation above has passed.
                    Report1.SelectionFormula = sFormula

                    'INCLUSÃO DAS FÓRMULAS
                    Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
                    ' The mask patterns are passed as quoted text values into numbered formula
                    ' slots of the main report. Only the company name has its quotes doubled.
                    Report1.SetFormula("maskImpFilial= '" & sFilial & "'", 1)
                    Report1.SetFormula("maskImpCEI= '" & sCEI & "'", 2)
                    Report1.SetFormula("maskImpPIS= '" & sPIS & "'", 3)
                    Report1.SetFormula("PreencheItem17 = " & O_SAU.O_Opcoes.PreencheItem17PPP, 4)
                    ' BDClasse 4 selects a different report file name; every other value uses
                    ' "roprpp".
                    If CR77LibLogin.HSIS.BDClasse = 4 Then
                        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("roprpphana", False, 0)
                    Else
                        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("roprpp", False, 0)
                    End If
                    'Enviando Parâmetros para o Subrelatório HistProf
                    pSubRelatorio = New CRRelMgr80.CRSubRelatorio
                    ' Each subreport gets a named collection of formula name/value pairs. The same
                    ' values are also set again per subreport in the loop below.
                    pSubRelatorio.Nome = "HistProf"
                    Formulas = New Collection
                    pFormula = New CRRelMgr80.CRObjeto
                    pFormula.Nome = "maskImpCBO" : pFormula.Valor = "'" & sCBO & "'" : Formulas.Add(pFormula)
                    pFormula = New CRRelMgr80.CRObjeto
                    pFormula.Nome = "maskImpFilial" : pFormula.Valor = "'" & sFilial & "'" : Formulas.Add(pFormula)
                    pFormula = New CRRelMgr80.CRObjeto
                    pFormula.Nome = "maskImpCEI" : pFormula.Valor = "'" & sCEI & "'" : Formulas.Add(pFormula)
                    pSubRelatorio.Formulas = Formulas
                    Report1.AddSubRelatorio(pSubRelatorio)
                    'Enviando Parâmetros para o Subrelatório RegAmb
                    pSubRelatorio = New CRRelMgr80.CRSubRelatorio
                    pSubRelatorio.Nome = "RegAmb"
                    Formulas = New Collection
                    pFormula = New CRRelMgr80.CRObjeto
                    pFormula.Nome = "maskImpPIS" : pFormula.Valor = "'" & sPIS & "'" : Formulas.Add(pFormula)
                    pSubRelatorio.Formulas = Formulas
                    Report1.AddSubRelatorio(pSubRelatorio)
                    'Enviando Parâmetros para o Subrelatório MonitBio
                    pSubRelatorio = New CRRelMgr80.CRSubRelatorio
                    pSubRelatorio.Nome = "MonitBio"
                    Formulas = New Collection
                    pFormula = New CRRelMgr80.CRObjeto
                    pFormula.Nome = "maskImpPIS" : pFormula.Valor = "'" & sPIS & "'" : Formulas.Add(pFormula)
                    pSubRelatorio.Formulas = Formulas
                    Report1.AddSubRelatorio(pSubRelatorio)
                    'Enviando Parâmetros para o Subrelatório RespEmp
                    pSubRelatorio = New CRRelMgr80.CRSubRelatorio
                    pSubRelatorio.Nome = "RespEmp"
                    Formulas = New Collection
                    pFormula = New CRRelMgr80.CRObjeto
                    pFormula.Nome = "maskImpPIS" : pFormula.Valor = "'" & sPIS & "'" : Formulas.Add(pFormula)
                    pSubRelatorio.Formulas = Formulas
                    Report1.AddSubRelatorio(pSubRelatorio)
                    'Enviando Parâmetros para o Subrelatório Exames
                    pSubRelatorio = New CRRelMgr80.CRSubRelatorio
                    pSubRelatorio.Nome = "Exames"
                    Formulas = New Collection
                    pFormula = New CRRelMgr80.CRObjeto
                    pFormula.Nome = "ExMedPPP"
                    If O_SAU.O_Opcoes.ExamesMedicosPPP = 1 Then
                        pFormula.Valor = 1
                    Else
                        pFormula.Valor = 2
                    End If
                    Formulas.Add(pFormula)
                    pSubRelatorio.Formulas = Formulas
                    Report1.AddSubRelatorio(pSubRelatorio)
                    ' Walks every subreport in the report file and makes it the target. The logon
                    ' and the formulas then apply to that subreport instead of the main report.
                    For iCtr = 0 To Report1.GetNSubreports - 1
                        'Identifica o Subrelatório ativo
                        sSubRelAtivo = Report1.GetNthSubreportName(iCtr)
                        Report1.SubreportToChange = sSubRelAtivo

                        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

                        ' Known subreports get their mask or option formulas. Any other subreport
                        ' has slots 0 to 2 emptied, so nothing left from the main report carries
                        ' over.
                        If sSubRelAtivo = "HistProf" Then
                            Report1.SetFormula("maskImpCBO= '" & sCBO & "'", 0)
                            Report1.SetFormula("maskImpFilial= '" & sFilial & "'", 1)
                            Report1.SetFormula("maskImpCEI= '" & sCEI & "'", 2)
                        ElseIf sSubRelAtivo = "RegAmb" Then
                            Report1.SetFormula("maskImpPIS= '" & sPIS & "'", 0)

                        ElseIf sSubRelAtivo = "MonitBio" Then
                            Report1.SetFormula("maskImpPIS= '" & sPIS & "'", 0)

                        ElseIf sSubRelAtivo = "RespEmp" Then
                            Report1.SetFormula("maskImpPIS= '" & sPIS & "'", 0)
                        ElseIf sSubRelAtivo = "Exames" Then
                            If O_SAU.O_Opcoes.ExamesMedicosPPP = 1 Then
                                Report1.SetFormula("ExMedPPP= 1", 0)
                            Else
                                Report1.SetFormula("ExMedPPP= 2", 0)
                            End If
                        Else
                            Report1.SetFormula("", 0)
                            Report1.SetFormula("", 1)
                            Report1.SetFormula("", 2)
                        End If

                        ' Slot 3 carries the custom id only for the "Requisitos" subreport under
                        ' this custom id. Every other combination empties it.
                        If CR77LibLogin.HSIS.CustomID = "CST0015" Then
                            If sSubRelAtivo = "Requisitos" Then
                                Report1.SetFormula("P_CSTGLB= '" & CR77LibLogin.HSIS.CustomID & "'", 3)
                            Else
                                Report1.SetFormula("", 3)
                            End If
                        Else
                            Report1.SetFormula("", 3)
                        End If
                    Next

                    ' Action returns False on failure; the report manager's own error code and
                    ' message are then shown.
                    If Not Report1.Action(1) Then
                        iRet = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                    End If
                    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                End If
            End If
        End If
        ' Normal exit skips the handler. The handler shows any runtime error raised above, such as
        ' CLng on a non-numeric matrícula, and restores the pointer.
        Exit Sub

Impressoes:

        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Impressão")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Configures and opens the shared pick list. The Index stored in PL1.Indice comes back in
    ''' PL1_Change to decide which fields receive the chosen row.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim sSql As String
		
        sSql = ""
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Indice = Index
		
        ' Index 0 lists enabled lotações and Index 1 lists non-candidate matrículas for the
        ' current filial and grouping. Index 3 lists rescission selection ids.
        Select Case Index
            Case 0
                PL1.Tipo = CRPLst80.crEnumTipoPickList.pl_Normal
                PL1.Titulo = "Lotação"
                PL1.Campo1 = ("lotCodLotacao")
                PL1.Campo2 = ("lotDenominacao")
                PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & CR77Lib.P_EmpLotac & "' AND lotHabilitado=0"
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.pl_Detalhe
                PL1.Titulo = "Matrículas"
                ' Depends on sCodAgrupMatr, which is set only after a person type has been chosen
                ' in cbTpPess.
                PL1.Sql = "MATRICULA_EXTERNA " & "WHERE mteCodEmpresa = '" & CR77LibLogin.HSIS.CodEmpresa & "' and mteNroFilial = " & cbFilial.Text & " and mteCodAgrupMatr = '" & sCodAgrupMatr & "' and mteCandidato =0"
                PL1.SqlOrdCod = "ORDER BY mteNroMatrExterno ASC"
                PL1.SqlOrdAlfa = "ORDER BY mteNomeExtenso ASC"
            Case 3
                ' The rescission range must be valid before listing, because it bounds the
                ' rescission dates in the query.
                If Not VBLibrary.VB6Methods.IsDate6(txeDataInicioE.FormattedText) Then
                    CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
                    txeDataInicioE.SetFocus()
                    Exit Sub
                End If
                If Not VBLibrary.VB6Methods.IsDate6(txeDataFinalE.FormattedText) Then
                    CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
                    txeDataFinalE.SetFocus()
                    Exit Sub
                End If
                If VBLibrary.VB6VariantMethods.DateDiff6("d", txeDataInicioE.FormattedText, txeDataFinalE.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                    CR77Lib.oErr.CR_Msg(238, 16, "Crítica")
                    txeDataInicioE.SetFocus()
                    Exit Sub
                End If
                PL1.Tipo = CRPLst80.crEnumTipoPickList.pl_Normal
                PL1.Titulo = "Identificação de Seleção"
                PL1.TituloCol2 = "Cód. Empresa"
                ' DISTINCT makes each selection id appear once even when it covers many people.
                ' The join on mteCodPessoa=rscCodPessoa keeps the list to the logged company's
                ' non-candidates.
                PL1.Campo1 = ("DISTINCT rscIdSelecao")
                PL1.Campo2 = ("mteCodEmpresa")
                sSql = "SELECAO_RESCISAO, MATRICULA_EXTERNA "
                sSql = sSql & " WHERE mteCodEmpresa='" & CR77LibLogin.HSIS.CodEmpresa & "'"

                sSql = sSql & " AND mteCandidato=0"
                sSql = sSql & " AND mteCodPessoa=rscCodPessoa"
                ' CR_FormatData renders each date for the database class in use, forming the
                ' BETWEEN bounds.
                sSql = sSql & " AND rscDataRescisao BETWEEN " & CR77Lib.oLib.CR_FormatData(txeDataInicioE.FormattedText, CR77LibLogin.HSIS.BDClasse)
                sSql = sSql & " AND " & CR77Lib.oLib.CR_FormatData(txeDataFinalE.FormattedText, CR77LibLogin.HSIS.BDClasse)
                PL1.Sql = sSql
                PL1.SqlOrdCod = "ORDER BY rscIdSelecao ASC"
        End Select

        ' Opens the list. The result arrives through PL1_Change, or through PL1_TrapError on
        ' failure, and both restore the pointer set above.
        PL1.Ativa()
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro
        ' Only IMPRIME and SAI act; BUSCA, EXPORTA and AJUDA are accepted and do nothing.
        Select Case Button.Key
            Case "IMPRIME"
                sImprime()
            Case "BUSCA"
            Case "EXPORTA"
            Case "AJUDA"
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
        End Select

        Exit Sub
Trata_Erro:
        ' Catches errors raised outside sImprime's own handler, for example during unload.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub
	
    Private Sub Form_Load() Handles MyBase.Load
		' Loads filiais and person types into the combos before defaulting the dates.
		Call CR77Lib.setaHelpContextID(Me)
		Call CR77LibView.CR_s76CenterForm(Me)
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")
        CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 0)
        CR77Lib.oModObj.CR_sCarregaTpPess(cbTpPess, 4)
		'Preenche os campos dos dados do processo com data do mes passado.
		Me.txeDataInicio.Text = VBLibrary.VB6Methods.Format6("01/" & Month(VBLibrary.VB6VariantMethods.DateAdd6("m", -1, Today)) & "/" & Year(VBLibrary.VB6VariantMethods.DateAdd6("m", -1, Today)), "dd/mm/yyyy", 0, 0)
		Me.txeDataFinal.Text = Today
		' The start defaults to the 1st of the previous month, taking Month and Year from the same
		' shifted date. In January, DateAdd gives December, so the start is 01/12 of the previous
		' year.
		Me.txeDataInicioE.Text = VBLibrary.VB6Methods.Format6("01/" & Month(VBLibrary.VB6VariantMethods.DateAdd6("m", -1, Today)) & "/" & Year(VBLibrary.VB6VariantMethods.DateAdd6("m", -1, Today)), "dd/mm/yyyy", 0, 0)
		Me.txeDataFinalE.Text = Today
		' Recreated here so the preview dimensions and caption are set on the instance sImprime
		' will use.
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
    End Sub
	
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Suppresses any error during unload; nothing else is done.
        On Error Resume Next
    End Sub
	
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' Status False means no row was chosen. Only the rescission selection field is cleared;
        ' the others keep their values.
        If Not Status Then
            Select Case Indice
                Case 3
                    Me.txIdProc.Text = ""
            End Select
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        ' Choosing a row also selects the matching filter option, so the print uses the picked
        ' value.
        Select Case Indice
            Case 0
                Me.txLotac.Text = CStr(PL1.Retorno1)
                Me.txNomeLotacao.Text = CStr(PL1.Retorno2)
                Me.optOpc(1).Value = True
            Case 1
                Me.txMatrI.Text = CStr(PL1.Retorno1)
                Me.txNomeCol.Text = CStr(PL1.Retorno2)
                ' Resolves the person code for the picked matrícula with the same arguments as the
                ' Enter key lookup.
                lCodPessoa = CR77Lib.oModObj.CR_fGetMatrOuPessoa(CR77LibLogin.HSIS.CodEmpresa, CShort(If(CR77Lib.P_InsNumMatr = 1, 0, Val(cbFilial.Text))), sCodAgrupMatr, 0, CLng(Me.txMatrI.Text), 1, 2)
                optOpc(2).Value = True
            Case 3
                ' The selection id is printed as a text comparison in the rescission filter.
                Me.txIdProc.Text = PL1.Retorno1
        End Select
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
	
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub

    Private Sub txeDataFinal_GotFocus() Handles txeDataFinal.GotFocus
        ' Mask is applied on focus, so the date is typed as two, two and four digits.
        txeDataFinal.Mask = "##/##/####"
    End Sub
	
    Private Sub txeDataInicio_GotFocus() Handles txeDataInicio.GotFocus
        ' Same entry mask as the final date.
        txeDataInicio.Mask = "##/##/####"
    End Sub
	
    Private Sub txMatrI_Change() Handles txMatrI.Change

        ' Clears the name on every edit so it does not stay beside a different matrícula until
        ' Enter resolves it again.
        Me.txNomeCol.Text = ""

    End Sub
	
    Private Sub txMatrI_KeyPress(ByRef KeyAscii As Short) Handles txMatrI.KeyPress
        ' Enter (13) triggers the lookup. The text must be numeric first because CLng below raises
        ' an error otherwise.
        If KeyAscii = 13 Then

            If Not IsNumeric(Me.txMatrI.Text) Then
                CR77Lib.oErr.CR_Msg(128, 16, "Matrícula")
                txMatrI.SetFocus()
                Exit Sub
            End If

            ' The filial argument is 0 when P_InsNumMatr is 1, otherwise the leading number of the
            ' selected filial. A negative result means the matrícula was not found.
            lCodPessoa = CR77Lib.oModObj.CR_fGetMatrOuPessoa(CR77LibLogin.HSIS.CodEmpresa, CShort(If(CR77Lib.P_InsNumMatr = 1, 0, Val(cbFilial.Text))), sCodAgrupMatr, 0, CLng(Me.txMatrI.Text), 1, 2)

            If lCodPessoa < 0 Then
                CR77Lib.oErr.CR_Msg(128, 16, "Matrícula")
                txMatrI.SetFocus()
                Exit Sub
            End If

            ' On success the name is shown and the single matrícula option is selected for
            ' printing.
            txNomeCol.Text = CR77Lib.oModObj.CR_fGetNomePessoa(lCodPessoa)
            optOpc(2).Value = True

        End If
    End Sub
End Class
