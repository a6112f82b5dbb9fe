' Prints the exam-convocation report for external enrollments, optionally narrowed to a branch, a
' lotação code prefix or one person, and to a range of exam dates. Two picklists fill the lotação
' code and the hierarchy level, and the level number they return is kept in iNroPrm. sImprime
' turns that number into a count of leading code characters, checks the inputs, builds a Crystal
' selection formula and named formulas, and runs one of two report files through Report1.
' Form_Load must create and size Report1 before any printing.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.VBRUN
Imports CRRelMgr80

Class f76CEMConvocImprime
    Private lsUsrPrivInd As String = "" '* Privilegios Individuais
    Dim Report1 As New CRGerenciadorRelatorios
    '* Variáveis de controle de Picklist
    Dim iNroPrm As Short
    Dim lCodPessoa As Integer

    Private Sub cmdPLst_Click(ByRef Index As Short)

        Me.MousePointer = MousePointerConstants.vbHourglass
        ' Both picklists share the session's database class and connection, and Index both selects
        ' the picklist's setup and comes back as Indice in PL1_Change.
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Indice = Index '* Indice da Coluna a ser filtrada (0 = 1 Coluna)
        Select Case Index
            Case 0
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crLtc '* picklist nível hierarquico lotacao
                PL1.Titulo = "Lotação"
                PL1.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                ' The branch number is read from the leading digits of cbFilial before the branch picklist opens.
                PL1.NroFilial = CShort(Val(cbFilial.Text))
                PL1.Restricao = oModObj.CR_TipoRestricao
                PL1.UserGrupo = CR77LibLogin.HSIS.UsrNivel
                PL1.UserID = CR77LibLogin.HSIS.UsrNome
            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crNone '* tabela generica
                PL1.Titulo = "Estrutura Lotação"
                PL1.Campo1 = "eslLotacaoNroSeql"
                PL1.Campo2 = "eslLotacaoDenominacao"
                PL1.Sql = "ESTRUTURA_LOTACAO"
                PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
                PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"
        End Select
        ' The user's choice comes back through PL1_Change with the same index, and picklist errors
        ' come back through PL1_TrapError.
        PL1.Ativa()


    End Sub

    Private Sub sImprime()
        Dim iNroPosicoes As Short
        Dim iRet As Short
        Dim sFormula As String = ""
        Dim sDataInicio = Nothing
        Dim sDataFinal = Nothing

        On Error GoTo Trata_Erro

        ' A hierarchy level is required only when a lotação code was chosen, because that level
        ' sets how many leading characters of the code are matched.
        If Trim(txCodLotacao.Text) <> "" Then
            If Trim(txSubDvLot.Text) = "" Then
                iRet = oErr.CR_Msg(449, 64, "Crítica")
                cmdPLst(1).SetFocus()
                Exit Sub
            End If
            ' For example, if the level maps to 4 positions, a code "0102030405" is later filtered
            ' as startswith "0102".
            iNroPosicoes = oModObj.CR_f76LotacaoNroPosicoes(iNroPrm)
        End If

        ' Not binds tighter than And, so this is the case where only the final date is valid, and
        ' the next check handles the reverse case.
        If Not VB6Methods.IsDate6(txeDataInicio.FormattedText) And VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
            iRet = oErr.CR_Msg(22, 64, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        End If

        If VB6Methods.IsDate6(txeDataInicio.FormattedText) And Not VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
            iRet = oErr.CR_Msg(22, 64, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If

        If VB6Methods.IsDate6(txeDataInicio.FormattedText) Then
            ' DateDiff6 counts days from start to final, so a final date five days before the
            ' start gives -5 and is rejected.
            If VB6VariantMethods.DateDiff6("d", (txeDataInicio.FormattedText), (txeDataFinal.FormattedText), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                iRet = oErr.CR_Msg(238, 16, "Crítica")
                txeDataInicio.SetFocus()
                Exit Sub
            End If
        End If

        sDataInicio = txeDataInicio.FormattedText
        sDataFinal = txeDataFinal.FormattedText


        Me.MousePointer = MousePointerConstants.vbHourglass

        ' The report must log on with the registered data source credentials before the formulas
        ' and report file are set.
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' The base filter always limits rows to the session company and the current enrollment
        ' grouping, and mteCandidato = 0 leaves out candidates. optOpc(0) adds nothing to it.
        sFormula = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "' and {MATRICULA_EXTERNA.mteCodAgrupMatr} = '" & P_cieCodAgrupMatr _
            & "' and {MATRICULA_EXTERNA.mteCandidato} = 0"


        '* Verifica Opção
        If optOpc(1).Value Then
            sFormula = sFormula & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & CStr(Val(cbFilial.Text))
        ElseIf optOpc(2).Value Then
            sFormula = sFormula & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & CStr(Val(cbFilial.Text))
            ' Option 2 adds the branch filter and matches only the first iNroPosicoes characters
            ' of the lotação code.
            sFormula = sFormula & " AND {PESSOA_FUNC.pfuCodLotacao} startswith '" & VB.Left(txCodLotacao.Text, iNroPosicoes) & "'"
        ElseIf optOpc(3).Value Then
            ' Option 3 can only be picked when Form_Load left it enabled, so P_cieCodPessoa is not
            ' -1 here.
            sFormula = sFormula & " AND {MATRICULA_EXTERNA.mteCodPessoa} = " & P_cieCodPessoa
        End If

        '* Verifica range de datas
        If CRLib80.CRBiblioteca.GetTextBoxValue(txeDataInicio) <> "" Then
            ' The dates are split into year, month and day for Crystal's Date(y,m,d), so the
            ' result does not depend on how the text box formats them.
            sFormula = sFormula & " AND {SAU_CONVOCACAO.scnDataExame} In Date(" & Year(CDate(sDataInicio)) & "," & Month(CDate(sDataInicio)) & "," & VB.Day(CDate(sDataInicio)) & ")"
            sFormula = sFormula & " To Date(" & Year(CDate(sDataFinal)) & "," & Month(CDate(sDataFinal)) & "," & VB.Day(CDate(sDataFinal)) & ")"
        End If
        Report1.SelectionFormula = sFormula
        ' Single quotes in the company name are doubled so the quoted formula text stays intact.
        Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
        ' opRel(0) runs the "roconv" report. The other choice runs "roexvc", which also receives
        ' the customer id as formula index 3.
        If opRel(0).Value = True Then
            If CRLib80.CRBiblioteca.GetTextBoxValue(txeDataInicio) <> "" Then
                Report1.SetFormula("PeriodoInic= '" & sDataInicio & "'", 1)
                Report1.SetFormula("PeriodoFim= '" & sDataFinal & "'", 2)
            End If
            Report1.ReportFileName = CR_f76MontaNomeExterno("roconv", False, 0)
        Else
            If CRLib80.CRBiblioteca.GetTextBoxValue(txeDataInicio) <> "" Then
                Report1.SetFormula("PeriodoInic= '" & sDataInicio & "'", 1)
                Report1.SetFormula("PeriodoFim= '" & sDataFinal & "'", 2)
            End If
            Report1.SetFormula("CustomId= '" & CR77LibLogin.HSIS.CustomID & "'", 3)

            Report1.ReportFileName = CR_f76MontaNomeExterno("roexvc", False, 0)
        End If

        ' Action(1) runs the report. A False result shows the report's own error code and message
        ' instead of raising an error.
        If Not Report1.Action(1) Then
            iRet = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If
        '* Retorna mouse
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        iRet = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Emissão Convoc. p/Exames")
        ' A handler result of 5 resumes at the statement after the one that failed. Any other
        ' result restores the cursor and leaves.
        If iRet = 5 Then
            Resume Next
        End If
        Me.MousePointer = MousePointerConstants.vbDefault
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Trata_Erro
        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select
        Exit Sub

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        ' The field initializer is replaced by a fresh manager, which is then given its preview
        ' size and caption.
        Report1 = New CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, Me.Caption)
        lblNomeLotacao.Caption = ""
        Call oModObj.CR_sCarregaFiliais(cbFilial, 0)
        ' Without a preset person, the person filter option is disabled.
        If P_cieCodPessoa = -1 Then
            optOpc(3).Enabled = False
        End If
        '* Emitir somente exames pendentes
        If CR77LibLogin.HSIS.CustomID = "CST0068" Then
            opRel(1).Caption = "Exames Pendentes"
        End If


    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        '* Restaura Mouse


        On Error Resume Next
        ' Any cursor left as an hourglass by a picklist or print ends as the default cursor, and
        ' errors are ignored while unloading.
        Me.MousePointer = MousePointerConstants.vbHourglass
        Me.MousePointer = MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        Dim iNroNiveis As Short

        ' A False Status means the picklist was cancelled, so the fields tied to that picklist are
        ' cleared.
        If Not Status Then '* CANCELA
            Select Case Indice
                Case 0
                    ' Cancelling the lotação picklist also clears the level text, so sImprime will
                    ' ask for a level again once a new code is chosen.
                    txCodLotacao.Text = ""
                    lblNomeLotacao.Caption = ""
                    txSubDvLot.Text = ""
                Case 1
                    ' Resetting iNroPrm keeps a cancelled level choice from being used later to
                    ' compute the code prefix length.
                    iNroPrm = 0
                    txSubDvLot.Text = ""
            End Select
            Me.MousePointer = MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice
            Case 0 '* Lotacao

                txCodLotacao.Text = PL1.Retorno1
                lblNomeLotacao.Caption = PL1.Retorno2

            Case 1 '* Estrutura de niveis hierarquicos
                ' Retorno1 holds the level's sequence number, which sImprime passes to
                ' CR_f76LotacaoNroPosicoes.
                iNroPrm = PL1.Retorno1
                txSubDvLot.Text = PL1.Retorno2

        End Select


        Me.MousePointer = MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Dim iRet As Short

        ' Picklist errors are sent to the shared error handler, and the hourglass set in
        ' cmdPLst_Click is cleared.
        iRet = oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = MousePointerConstants.vbDefault
    End Sub

End Class
