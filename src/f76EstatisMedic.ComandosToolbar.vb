' Handles the lookup buttons, the "add condition" button and the toolbar of the medical statistics
' form. cmdPlist_Click sets up the shared PL1 picklist for the button index that was clicked and
' opens it. cmdRegistra_Click checks the condition inputs and appends one row to the form-level
' vtFiltro array, then refreshes the grid. CRTBAR1_Clicado checks a print request and fills
' vtTpPes and vtQuesSel. It then calls fGeraEstatMedicas and, unless optRel(1) is chosen, sets up
' and runs Report1.
Imports VBLibrary
Imports VBLibrary.VBRUN

Partial Friend Class f76EstatisMedic

  Inherits VB6Form

  Private Sub cmdPlist_Click(ByRef Index As Short)

    Dim vSQL As String = ""

    Me.MousePointer = MousePointerConstants.vbHourglass

    ' The connection and database class are assigned before any per-index settings, so every
    ' lookup uses the current session connection.
    PL1.DBClasse = HSIS.BDClasse
    SetaConexao(PL1.DBConexao)

    PL1.Tipo = 0
    ' Records which button opened the picklist, so one PL1 instance can serve all nine indexes.
    PL1.Indice = Index

    Select Case Index

      Case 0, 1

        ' Indexes 0 and 1 set anything only when the response type is 0 (response group). They
        ' list the column captions of question type iTipoQuestao.
        If iTipoResposta = 0 Then
         
          PL1.Tipo = 0
          PL1.Titulo = "Resposta"
          PL1.Campo1 = "sttTituloColuna"
          PL1.Campo2 = "sttDenomColuna"
          PL1.TituloCol3 = "Cód. Resposta"
          PL1.Campo3 = "sttNroOrdem"
          PL1.Campo4 = ""
          ' PL1.Sql holds only the table and its filter. The columns come from the Campo
          ' properties and the ordering from SqlOrdAlfa or SqlOrdCod.
          vSQL = "SAU_TITCOL WHERE sttTipoQuestao=" & iTipoQuestao
          PL1.Sql = vSQL
          PL1.SqlOrdAlfa = "ORDER BY sttDenomColuna ASC"
          PL1.SqlOrdCod = "ORDER BY sttNroOrdem ASC"

        End If

      Case 2

        PL1.Tipo = 0
        PL1.Titulo = "Fichas de Avaliação Médica"
        ' DISTINCT is needed because SAU_ESTRUT_FICHA_AVAL has one row per question of a form, as
        ' the join in indexes 5 to 8 shows. Without it each form code would repeat.
        PL1.Campo1 = "Distinct sfaCodFicha"
        PL1.Campo2 = "sfaDenomFicha"
        PL1.Campo3 = ""
        PL1.Campo4 = ""
        PL1.Sql = "SAU_ESTRUT_FICHA_AVAL"
        PL1.SqlOrdAlfa = "ORDER BY sfaDenomFicha ASC"
        PL1.SqlOrdCod = "ORDER BY sfaCodFicha ASC"

      Case 3

        PL1.Tipo = 0
        PL1.Titulo = "Cadastro de Áreas"
        PL1.Campo1 = "CodArea"
        PL1.Campo2 = "Denominacao"
        PL1.Campo3 = ""
        PL1.Campo4 = ""
        ' Single quotes in the company code are doubled, so the value stays inside the SQL
        ' literal.
        PL1.Sql = "CAD_AREA Where CodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "'"
        PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
        PL1.SqlOrdCod = "ORDER BY CodArea ASC"

      Case 4

        PL1.Tipo = 0
        PL1.Titulo = "Lotações"
        PL1.Campo1 = "lotCodLotacao"
        PL1.Campo2 = "lotDenominacao"
        PL1.Campo3 = ""
        PL1.Campo4 = ""
        PL1.Sql = "LOTACAO Where lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
        PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
        PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"

      ' Indexes 5 to 8 share one question lookup. CRTBAR1_Clicado focuses cmdPList(5) for smoking,
      ' (6) for cholesterol, (7) for triglycerides and (8) for glycemia.
      Case 5, 6, 7, 8
        PL1.Tipo = 0
        PL1.Titulo = "Quesitos"
        PL1.Campo1 = "sqsCodGrupoAval"
        PL1.Campo2 = "sqsCodQuisito"
        PL1.Campo3 = "sqsDenomQuisito"
        PL1.Campo4 = "stqTipoResposta"
        PL1.TituloCol1 = "Grupo"
        PL1.TituloCol2 = "Código"
        PL1.TituloCol3 = "Descrição"
        PL1.TituloCol4 = "Tipo Resposta"
        ' Joins the form structure to the questions and the question types. The result is limited
        ' to the form typed in txCodFicha and to company P_EmpExMed, so a form code must be
        ' entered first.
        vSQL = "SAU_ESTRUT_FICHA_AVAL, SAU_QUESITOS, SAU_TPQUESTAO WHERE sfaCodAvaliacao = sqsCodGrupoAval"
        vSQL = vSQL & " AND sfaCodQuesito = sqsCodQuisito AND sqsTipoQuestao=stqTipoQuestao"
        vSQL = vSQL & " AND sfaCodFicha = '" & Replace(txCodFicha.Text, "'", "''") & "' AND sfaCodEmpresa = '" & Replace(P_EmpExMed, "'", "''") & "'"
        PL1.Sql = vSQL
        PL1.SqlOrdAlfa = "ORDER BY sqsDenomQuisito ASC"
        PL1.SqlOrdCod = "ORDER BY sqsCodGrupoAval, sqsCodQuisito ASC"

    End Select

    PL1.Ativa()

  End Sub

  Private Sub cmdRegistra_Click() Handles cmdRegistra.Click

    Dim vErro As Short
    Dim vMsg As String

    If cbCampo.Text = "" Then
      VB6Methods.MsgBox6("Campo deve ser selecionado", MsgBoxStyle.Critical, "Inclui")
      cbCampo.SetFocus()
      Exit Sub
    End If

    If cbCond1.Text = "" Then
      VB6Methods.MsgBox6("Condição 1 deve ser selecionada", MsgBoxStyle.Critical, "Inclui")
      cbCond1.SetFocus()
      Exit Sub
    End If

    ' Option 1 is required only when a first condition is chosen. The text box is taken from the
    ' control array by iTipoResposta, so each response type has its own input.
    If iCond1 <> 0 AndAlso txOpcao1(iTipoResposta).Text = "" Then
      VB6Methods.MsgBox6("Opção 1 deve ser especificada", MsgBoxStyle.Critical, "Inclui")
      Exit Sub
    End If

    If iTipoResposta = 5 Then ' DATAS

      ' ListIndex 0 and -1 skip the date check, so only the later condition entries need a valid
      ' date.
      If cbCond1.ListIndex > 0 Then
        If VB6Methods.IsDate6(txOpcao1(iTipoResposta).Text) = False Then
          oErr.CR_Msg(22, vbCritical + vbOKOnly, "Crítica")
          txOpcao1(5).SetFocus()
          Exit Sub
        End If
      End If

      If cbCond2.ListIndex > 0 Then
        If VB6Methods.IsDate6(txOpcao2(iTipoResposta).Text) = False Then
          oErr.CR_Msg(22, vbCritical + vbOKOnly, "Crítica")
          txOpcao2(5).SetFocus()
          Exit Sub
        End If
      End If

    End If

    'Incluindo uma opção no array datawindow/tela
    P_ModoOperacao = 1
    On Error GoTo Trata_Erro
    ' The counter is incremented before the array is resized. Conditions therefore occupy
    ' vtFiltro(1) upward: with two conditions stored, the next one goes into vtFiltro(3) and
    ' element 0 stays unused here.
    iCondicao = iCondicao + 1

    ReDim Preserve vtFiltro(iCondicao)

    ' iCampo picks, in vtTipoQ, the question chosen in cbCampo.
    vtFiltro(iCondicao).CodQuesito = vtTipoQ(iCampo).CodQuesito
    vtFiltro(iCondicao).DenomQuesito = vtTipoQ(iCampo).DenomQuesito
    vtFiltro(iCondicao).TipoResposta = iTipoResposta

    ' Maps the first combo position to an SQL operator: 1 is "=" and 7 is "Like". Zero or any
    ' other value stores an empty operator.
    Select Case iCond1
      Case 1 : vtFiltro(iCondicao).Cond1 = "="
      Case 2 : vtFiltro(iCondicao).Cond1 = ">"
      Case 3 : vtFiltro(iCondicao).Cond1 = "<"
      Case 4 : vtFiltro(iCondicao).Cond1 = ">="
      Case 5 : vtFiltro(iCondicao).Cond1 = "<="
      Case 6 : vtFiltro(iCondicao).Cond1 = "<>"
      Case 7 : vtFiltro(iCondicao).Cond1 = "Like"
      Case Else : vtFiltro(iCondicao).Cond1 = ""

    End Select

    ' The second condition uses a different scale, where position 1 is ">". It offers no equality
    ' and no Like.
    Select Case iCond2
      Case 1 : vtFiltro(iCondicao).Cond2 = ">"
      Case 2 : vtFiltro(iCondicao).Cond2 = "<"
      Case 3 : vtFiltro(iCondicao).Cond2 = ">="
      Case 4 : vtFiltro(iCondicao).Cond2 = "<="
      Case 5 : vtFiltro(iCondicao).Cond2 = "<>"
      Case Else : vtFiltro(iCondicao).Cond2 = ""

    End Select

    If iTipoResposta = 0 Then ' Grupo de Resposta
      ' For response groups, the stored option is the text followed by the response code in
      ' parentheses. The code is padded to 4 positions by CR_fAjustaDireita.
      vtFiltro(iCondicao).Opcao1 = txOpcao1(iTipoResposta).Text & "(" & oLib.CR_fAjustaDireita(iCodResposta1, 4, "") & ")"
      vtFiltro(iCondicao).Opcao2 = txOpcao2(iTipoResposta).Text & "(" & oLib.CR_fAjustaDireita(iCodResposta2, 4, "") & ")"
    Else
      vtFiltro(iCondicao).Opcao1 = txOpcao1(iTipoResposta).Text
      vtFiltro(iCondicao).Opcao2 = txOpcao2(iTipoResposta).Text
    End If

    Call sMostraGrid()

    ' After the grid shows the new row, the input fields and the three combos are cleared for the
    ' next condition.
    Call sLimpaCamposTela(False, 0)

    Me.cbCampo.ListIndex = -1
    Me.cbCond1.ListIndex = -1
    Me.cbCond2.ListIndex = -1

    Me.MousePointer = MousePointerConstants.vbDefault
    Exit Sub
Trata_Erro:
    Me.MousePointer = MousePointerConstants.vbDefault
    oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
    Exit Sub

  End Sub

  ''' <summary>
  ''' Only the keys "SAI" and "IMPRIME" are handled; other buttons fall through to Fim.
  ''' </summary>
  Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado

    On Error GoTo Trata_Erro

    Dim vErro              As Short
    Dim vMsg               As String
    Dim vNomImp            As String = ""
    Dim COwner             As String = ""
    Dim vSQL               As String
    Dim vViewHist          As String
    Dim vNumCNPJ           As String
    Dim i                  As Short
    Dim nQtd               As Short
    Dim nCountGrafs        As Short
    Dim FormulaQuesitos    As String

    Select Case Button.Key

      Case "SAI"
        ' Exit Sub here skips Fim, since the form is being unloaded.
        VB6Methods.Unload6(Me)
        Exit Sub

      Case "IMPRIME"

        'Verifica se o Cod Ficha Exist.
        If txCodFicha.Text = "" Then
          vErro = oErr.CR_Msg(24, vbCritical + vbOKOnly, "Crítica")
          txCodFicha.SetFocus()
          Exit Sub
        End If

        If Not oLib.CR_fIsDate(mskDtInicio.Text) Then
          vErro = oErr.CR_Msg(24, vbCritical + vbOKOnly, "Crítica")
          mskDtInicio.SetFocus()
          Exit Sub
        End If

        If Not oLib.CR_fIsDate(mskDtFim.Text) Then
          vErro = oErr.CR_Msg(24, vbCritical + vbOKOnly, "Crítica")
          mskDtFim.SetFocus()
          Exit Sub
        End If

        ' vtTpPes is rebuilt on every print. Selected person types fill indexes 1 to n with the
        ' first two characters of each list row.
        nQtd = 0
        ReDim Preserve vtTpPes(nQtd)
        DescrTpPes = ""
        For i = 0 To LstTpPes.ListCount - 1
          'MARRETADA - INICIO
          If LstTpPes.Selected(i) Then ' GARANTE QUE SÓ VAI SELECIONAR AS LINHAS
            'MARRETADA - FIM
            nQtd = nQtd + 1
            ReDim Preserve vtTpPes(nQtd)
            vtTpPes(nQtd) = Mid$(LstTpPes.List(i), 1, 2)
            ' The description starts at character 6 of the row. Descriptions are joined with " ,"
            ' for the report header.
            DescrTpPes = DescrTpPes & Trim(Mid(LstTpPes.List(i), 6)) & " ,"
          End If
        Next
        If DescrTpPes <> "" Then
          ' Drops the trailing comma. Example: "A ,B ," has length 6, Mid keeps "A ,B " and Trim
          ' gives "A ,B".
          DescrTpPes = Trim(Mid(DescrTpPes, 1, VB6Methods.Len6(DescrTpPes) - 1))
        Else
          DescrTpPes = "Todos"
        End If

        nQtd = 0
        ReDim Preserve vtQuesSel(nQtd)

        If optRel(0).Value Or optRel(1).Value Then

          'Verifica se a pasta Quesitos possui quesitos selecionados
          For i = 0 To LstQuesitos.ListCount - 1
            If LstQuesitos.Selected(i) Then
              nQtd = nQtd + 1
              ReDim Preserve vtQuesSel(nQtd)
              ' The first 8 list rows are personal-data items without codes. Later rows are
              ' fixed-width: group code in columns 1 to 10, question code in columns 14 to 23,
              ' description from column 27.
              If i < 8 Then ' grupo(0) /dados pessoais
                vtQuesSel(nQtd).DenomQuesito = LstQuesitos.List(i)
                vtQuesSel(nQtd).CodGrupoAval = ""
                vtQuesSel(nQtd).CodQuesito = ""
              Else
                vtQuesSel(nQtd).DenomQuesito = Trim(Mid$(LstQuesitos.List(i), 27))
                vtQuesSel(nQtd).CodGrupoAval = Trim(Mid$(LstQuesitos.List(i), 1, 10))
                vtQuesSel(nQtd).CodQuesito = Trim(Mid$(LstQuesitos.List(i), 14, 10))
              End If
            End If
          Next

          ' Exit Select leaves without generating anything and reaches Fim, which resets the
          ' pointer.
          If nQtd = 0 Then
            VB6Methods.MsgBox6("Você deve selecionar o(s) quesito(s).", MsgBoxStyle.Critical, "Crítica")
            Exit Select
          End If

          ' The report layout (option 0) accepts at most 10 questions. Option 1 has no limit here.
          If nQtd > 10 And optRel(0).Value = True Then
            VB6Methods.MsgBox6("Selecione no máximo 10 quesito(s) para a opção relatório.", MsgBoxStyle.Critical, "Crítica")
            Exit Select
          End If

        Else

          ' Option 2 needs all four clinical questions. Focus goes to the lookup button that fills
          ' the missing one.
          If optRel(2).Value Then

            If Trim(txTabagismo.Text) = "" Then
              vErro = oErr.CR_Msg(24, vbCritical + vbOKOnly, "Crítica")
              cmdPList(5).SetFocus() : Exit Sub
            End If
            If Trim(txTriglicerides.Text) = "" Then
              vErro = oErr.CR_Msg(24, vbCritical + vbOKOnly, "Crítica")
              cmdPList(7).SetFocus() : Exit Sub
            End If
            If Trim(txColesterol.Text) = "" Then
              vErro = oErr.CR_Msg(24, vbCritical + vbOKOnly, "Crítica")
              cmdPList(6).SetFocus() : Exit Sub
            End If
            If Trim(txGlicemia.Text) = "" Then
              vErro = oErr.CR_Msg(24, vbCritical + vbOKOnly, "Crítica")
              cmdPList(8).SetFocus() : Exit Sub
            End If

          Else

            'Verifica se a pasta Gráficos tem alguma opção de gráfico selecionada
            nCountGrafs = 0
            ' Graph checkboxes are indexed from 1. At least one must be checked, otherwise the
            ' Graphs tab (tab 2) is shown.
            For i = 1 To chkGraf.Count
              If chkGraf(i).Value = CheckBoxConstants.vbChecked Then
                nCountGrafs = nCountGrafs + 1
              End If
            Next i
            If nCountGrafs = 0 Then
              VB6Methods.MsgBox6("Nenhuma opção de gráfico foi selecionada!", MsgBoxStyle.Critical, "Crítica")
              SSTab1.Tab = 2
              Exit Select
            End If
            ' Graphs 6 to 9 depend on smoking, triglycerides, cholesterol and glycemia, in that
            ' order. Only the checked ones require their question.
            If chkGraf(6).Value = CheckBoxConstants.vbChecked Then
              If Trim(txTabagismo.Text) = "" Then
                vErro = oErr.CR_Msg(24, vbCritical + vbOKOnly, "Crítica")
                cmdPList(5).SetFocus() : Exit Sub
              End If
            End If
            If chkGraf(7).Value = CheckBoxConstants.vbChecked Then
              If Trim(txTriglicerides.Text) = "" Then
                vErro = oErr.CR_Msg(24, vbCritical + vbOKOnly, "Crítica")
                cmdPList(7).SetFocus() : Exit Sub
              End If
            End If
            If chkGraf(8).Value = CheckBoxConstants.vbChecked Then
              If Trim(txColesterol.Text) = "" Then
                vErro = oErr.CR_Msg(24, vbCritical + vbOKOnly, "Crítica")
                cmdPList(6).SetFocus() : Exit Sub
              End If
            End If
            If chkGraf(9).Value = CheckBoxConstants.vbChecked Then
              If Trim(txGlicemia.Text) = "" Then
                vErro = oErr.CR_Msg(24, vbCritical + vbOKOnly, "Crítica")
                cmdPList(8).SetFocus() : Exit Sub
              End If
            End If

          End If

          ' These options ignore conditions added by cmdRegistra_Click, since vtFiltro is cleared
          ' to element 0. vtQuesSel is fixed at 9 rows: 1 to 5 are named items without codes, and
          ' 6 to 9 come from the four text boxes.
          VB6ArrayMethods.Erase6(vtFiltro, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
          ReDim Preserve vtFiltro(0)
          ReDim Preserve vtQuesSel(9)
          vtQuesSel(1).DenomQuesito = "Pressão Arterial"
          vtQuesSel(2).DenomQuesito = "Sexo"
          vtQuesSel(3).DenomQuesito = "Idade"
          vtQuesSel(4).DenomQuesito = "IMC"
          vtQuesSel(5).DenomQuesito = "Peso (kg)"
          For i = 1 To 5
            vtQuesSel(i).CodGrupoAval = ""
            vtQuesSel(i).CodQuesito = ""
          Next i

          If Trim(txTabagismo.Text) <> "" Then
            vtQuesSel(6).DenomQuesito = lblTabagismo.Caption
            ' The text is read as "(group)question". Example: "(G1)Q5" has ")" at position 4, so
            ' Mid(…,2,2) gives "G1" and Mid(…,5) gives "Q5".
            vtQuesSel(6).CodGrupoAval = Trim(Mid(txTabagismo.Text, 2, InStr(txTabagismo.Text, ")") - 2))
            vtQuesSel(6).CodQuesito = Trim(Mid(txTabagismo.Text, InStr(txTabagismo.Text, ")") + 1))

          Else
            vtQuesSel(6).DenomQuesito = ""
            vtQuesSel(6).CodGrupoAval = ""
            vtQuesSel(6).CodQuesito = ""
          End If

          If Trim(txTriglicerides.Text) <> "" Then
            vtQuesSel(7).DenomQuesito = lblTriglicerides.Caption
            vtQuesSel(7).CodGrupoAval = Trim(Mid(txTriglicerides.Text, 2, InStr(txTriglicerides.Text, ")") - 2))
            vtQuesSel(7).CodQuesito = Trim(Mid(txTriglicerides.Text, InStr(txTriglicerides.Text, ")") + 1))
          Else
            vtQuesSel(7).DenomQuesito = ""
            vtQuesSel(7).CodGrupoAval = ""
            vtQuesSel(7).CodQuesito = ""
          End If

          If Trim(txColesterol.Text) <> "" Then
            vtQuesSel(8).DenomQuesito = lblColesterol.Caption
            vtQuesSel(8).CodGrupoAval = Trim(Mid(txColesterol.Text, 2, InStr(txColesterol.Text, ")") - 2))
            vtQuesSel(8).CodQuesito = Trim(Mid(txColesterol.Text, InStr(txColesterol.Text, ")") + 1))
          Else
            vtQuesSel(8).DenomQuesito = ""
            vtQuesSel(8).CodGrupoAval = ""
            vtQuesSel(8).CodQuesito = ""
          End If

          If Trim(txGlicemia.Text) <> "" Then
            vtQuesSel(9).DenomQuesito = lblGlicemia.Caption
            vtQuesSel(9).CodGrupoAval = Trim(Mid(txGlicemia.Text, 2, InStr(txGlicemia.Text, ")") - 2))
            vtQuesSel(9).CodQuesito = Trim(Mid(txGlicemia.Text, InStr(txGlicemia.Text, ")") + 1))
          Else
            vtQuesSel(9).DenomQuesito = ""
            vtQuesSel(9).CodGrupoAval = ""
            vtQuesSel(9).CodQuesito = ""
          End If

        End If

        ' A return of -1 from fGeraEstatMedicas stops before any report setup.
        vErro = fGeraEstatMedicas()

        If vErro = -1 Then
          Exit Select
        End If

        Call CR_s77SetRPreviewDim(Report1, "Estatísticas Médicas")

        ' For optRel(1) nothing more is done here after generation and preview setup.
        If Not optRel(1).Value Then ' OPCAO NAO FOR GRÁFICO PERFIL

          Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
          ' An empty SubreportToChange makes the logon and formulas apply to the main report.
          Report1.SubreportToChange = ""
          ' Formula slots 0 to 3 carry the period, the person types, the company name (quotes
          ' doubled) and the layout type.
          Report1.SetFormula("Periodo='" & mskDtInicio.Text & " a " & mskDtFim.Text & "'", 0)
          Report1.SetFormula("TipoPessoa='" & DescrTpPes & "'", 1)
          Report1.SetFormula("NomEmpr='" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 2)

          If optRel(0).Value Then
            ' Print options 0, 1 and 2 map to TpRel 1, 2 and 3. Any other choice gives 4.
            If OptImp(0).Value Then
              Report1.SetFormula("TpRel= 1", 3)
            ElseIf OptImp(1).Value Then
              Report1.SetFormula("TpRel= 2", 3)
            ElseIf OptImp(2).Value Then
              Report1.SetFormula("TpRel= 3", 3)
            Else
              Report1.SetFormula("TpRel= 4", 3)
            End If

            Report1.ReportFileName = CR_f76MontaNomeExterno("roemed", False, 0)
          ElseIf optRel(2).Value Then
            Report1.ReportFileName = CR_f76MontaNomeExterno("roperf", False, 0)
          Else
            FormulaQuesitos = ""
            For i = 1 To chkGraf.UBound()
              If chkGraf(i).Value = CheckBoxConstants.vbChecked Then
                If FormulaQuesitos = "" Then
                  FormulaQuesitos = FormulaQuesitos & "{SAU_PERFIL_ESTATISTICO.TipoCampo} In [" & i
                Else
                  FormulaQuesitos = FormulaQuesitos & "," & i
                End If
              End If
            Next
            FormulaQuesitos = FormulaQuesitos & "]"
            Report1.SelectionFormula = FormulaQuesitos
            Report1.ReportFileName = CR_f76MontaNomeExterno("ropfgr", False, 0)
          End If

          ' Each subreport needs its own logon with the same credentials, or it could not reach
          ' the data source.
          Dim nSubs As Short = Report1.GetNSubreports()
          Dim vSubNome As String

          For i = 0 To nSubs - 1
            vSubNome = Report1.GetNthSubreportName(i)
            Report1.SubreportToChange = vSubNome
            Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
          Next i

          ' Action(1) runs the report. On failure, the report's own error code and message are
          ' shown.
          If Not Report1.Action(1) Then
            vErro = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
          End If

        End If

        VB6Methods.DoEvents6()

    End Select

' Reached at the end of the Select, after any Exit Select, and through Resume Fim after an error;
' it restores the mouse pointer.
Fim:
    Me.MousePointer = MousePointerConstants.vbDefault
    Exit Sub

Trata_Erro:

    ' Shows the error under "Operação", then resumes at Fim.
    vErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    Resume Fim
    Resume
  End Sub

End Class
