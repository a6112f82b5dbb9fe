' Builds the filter for a first-aid materials report and sends it to the report manager. The user
' picks a report option, a scope of company, branch or branch plus location, and for the third
' option a material and date range. The toolbar's print key runs sImprime, which validates the
' dates, builds a selection formula in {table.field} syntax and picks the report file from the
' chosen option. The picklist buttons share one PL1 control. The index set in cmdPLst_Click comes
' back in PL1_Change, which routes the chosen code and name to the matching textbox and label.
' Form_Load must run before printing because it creates Report1 and selects the first report
' option.
Partial Class f76PSImprime
    Inherits VBLibrary.VB6Form
    Dim lsUsrPrivInd As String = ""
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' Index selects which lookup PL1 shows and is passed back unchanged to PL1_Change. The
    ''' hourglass (11) set here is cleared by PL1_Change or PL1_TrapError.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim WhereRows As String = "" 'Usada como WHERE em Querys e outros.

        Me.MousePointer = 11
        Me.PL1.DBClasse = HSIS.BDClasse
        Me.PL1.DBConexao = HSIS.BDConexao

        Me.PL1.Indice = Index

        Select Case Index
            Case 0 '-- Lotação
                Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.PLCod_Alfa
                Me.PL1.Titulo = "Lotação"
                Me.PL1.Campo1 = "lotCodLotacao"
                Me.PL1.Campo2 = "lotDenominacao"
                ' PL1.Sql holds only the table-and-WHERE part. The ordering clauses are kept
                ' separate so the picklist can sort either by code or by name. Only rows whose
                ' lotHabilitado is 0 are listed.
                WhereRows = "LOTACAO WHERE lotCodEmpresa='" & P_EmpLotac & "' AND lotHabilitado=0"
                Me.PL1.Sql = WhereRows
                Me.PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

            Case 1 '-- Medicamentos (Primeiros Socorros)
                Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.PLCod_Alfa
                Me.PL1.Titulo = "Material (Primeiros Socorros)"
                Me.PL1.Campo1 = "mdcCodMedicamento"
                Me.PL1.Campo2 = "mdcDenomMedicamento"
                ' Materials are filtered by P_EmpExMed, not by the company value used for
                ' locations.
                Me.PL1.Sql = "SAU_MEDICAMENTO" & " WHERE mdcCodEmpresa='" & P_EmpExMed & "'"
                Me.PL1.SqlOrdCod = "ORDER BY mdcCodMedicamento ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY mdcDenomMedicamento ASC"
        End Select

        Me.PL1.Ativa()

    End Sub

    Private Sub sImprime()

        Dim sSelect As String = ""
        Dim lDataInicio, lDataFinal
        Dim iRetorno As Short
        '* Sintaxe Select:

        On Error GoTo Teste_Err
        ' These two branches reject a range where exactly one end is a valid date. Two blanks or
        ' two valid dates pass.
        If Not VBLibrary.VB6Methods.IsDate6(txeDataInicio.Text) And VBLibrary.VB6Methods.IsDate6(txeDataFinal.Text) Then
            oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        ElseIf VBLibrary.VB6Methods.IsDate6(txeDataInicio.Text) And Not VBLibrary.VB6Methods.IsDate6(txeDataFinal.Text) Then
            oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If
        If VBLibrary.VB6Methods.IsDate6(txeDataInicio.Text) Then
            ' Example: a start date five days after the end date gives -5, so message 238 is shown
            ' and nothing is printed.
            If VBLibrary.VB6VariantMethods.DateDiff6("d", txeDataInicio.Text, txeDataFinal.Text, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                oErr.CR_Msg(238, vbCritical, "Crítica")
                txeDataInicio.SetFocus()
                Exit Sub
            End If
        End If

        lDataInicio = txeDataInicio.Text
        lDataFinal = txeDataFinal.Text

        Me.MousePointer = 11
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        sSelect = "{SAU_LOCAL_MEDICAMENTO.slmCodEmpresa} = '" & HSIS.CodEmpresa & "'"
        ' optOpc(0) keeps the company-only filter. Val reads the leading number of the branch
        ' combo text, so "3 - Centro" yields 3. Option 2 also adds the location code as a quoted
        ' string.
        If optOpc(1).Value = True Then
            sSelect = sSelect & " AND {SAU_LOCAL_MEDICAMENTO.slmNroFilial} = " & Val(cbFilial.Text)
        ElseIf optOpc(2).Value = True Then
            sSelect = sSelect & " AND {SAU_LOCAL_MEDICAMENTO.slmNroFilial} = " & Val(cbFilial.Text)
            sSelect = sSelect & " AND {SAU_LOCAL_MEDICAMENTO.slmCodLotacao} = '" & Me.txCodLotacao.Text & "'"
        End If

        ' The material and date filters are added only for the third report option, the same
        ' option for which oprel_Click enables those controls. An empty material code means no
        ' material filter.
        If oprel(2).Value = True Then
            If Me.txCodMedicamento.Text <> "" Then
                sSelect = sSelect & " AND {SAU_MEDICAMENTO_MOVIM.mmvCodMedicamento} = " & Val(Me.txCodMedicamento.Text)
            End If

            If CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeDataInicio) <> "" Then
                ' The start and end dates are split into year, month and day to form an inclusive
                ' "In Date(...) To Date(...)" range on the movement date.
                sSelect = sSelect & " AND {SAU_MEDICAMENTO_MOVIM.mmvDataRegistro} In Date(" _
                    & Year(lDataInicio) & "," & Month(lDataInicio) & "," & VB.Day(lDataInicio) & ")"
                sSelect = sSelect & " To Date(" _
                    & Year(lDataFinal) & "," & Month(lDataFinal) & "," & VB.Day(lDataFinal) & ")"
            End If
        End If

        '* Fórmula para informar o intervalo de atendimento
        Report1.SelectionFormula = sSelect
        ' Doubling single quotes keeps a company name containing an apostrophe from ending the
        ' formula's string literal early.
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)

        If oprel(0).Value = True Then
            Report1.ReportFileName = CR_f76MontaNomeExterno("rolcmd", False, 0)
        ElseIf oprel(1).Value = True Then
            Report1.ReportFileName = CR_f76MontaNomeExterno("rocpfr", False, 0)
        Else
            Report1.ReportFileName = CR_f76MontaNomeExterno("romvfr", False, 0)
        End If

        ' A failed Action(1) reports the manager's own error code and message, then falls through
        ' to teste_Exit like a success.
        If Not Report1.Action(1) Then
            iRetorno = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

teste_Exit:
        Me.MousePointer = 0
        Exit Sub

' Any runtime error after the On Error line lands here and resumes at teste_Exit, so the hourglass
' is cleared before leaving.
Teste_Err:
        iRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume teste_Exit

    End Sub

    Private Sub cmdTelaOK_Click()
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro

        ' Keys other than "SAI" and "IMPRIME" are ignored.
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                Call sImprime()
            Case Else
        End Select
        Exit Sub

TrataErro:
        Dim iRetorno As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Exit Sub

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        '-- Força ícone do sistema em todos os form
        Me.Icon = FMDI.Icon
        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("0000001")

        Me.lblDenomMedicamento.Caption = ""
        Me.lblNomeLotacao.Caption = ""
        Me.oprel(0).Value = True
        ' Fills cbFilial, whose text sImprime later parses as the branch number.
        oModObj.CR_sCarregaFiliais(Me.cbFilial, 0)
        CR_s76CenterForm(Me)

        ' Report1 is created again here and given its preview title before any print.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, "Emissão Primeiros Socorros")

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        Me.MousePointer = 11

        Me.MousePointer = 0

    End Sub

    Private Sub oprel_Click(ByRef Index As Short)

        ' Only the third report option enables the date fields and the material picklist. Any
        ' other choice disables them, although their contents stay in place.
        If oprel(2).Value = True Then
            txeDataInicio.Enabled = True
            txeDataFinal.Enabled = True
            cmdPlst(1).Enabled = True
        Else
            txeDataInicio.Enabled = False
            txeDataFinal.Enabled = False
            cmdPlst(1).Enabled = False
        End If

    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' When Status is False, the matching code and name are blanked. For materials this makes
        ' sImprime skip the material filter.
        If Status = False Then
            Select Case Indice
                Case 0
                    Me.txCodLotacao.Text = ""
                    Me.lblNomeLotacao.Caption = ""
                Case 1 '-- Medicamentos
                    Me.txCodMedicamento.Text = ""
                    Me.lblDenomMedicamento.Caption = ""
            End Select
            Me.MousePointer = 0
            Exit Sub
        End If

        Select Case Indice
            Case 0
                Me.txCodLotacao.Text = Me.PL1.Retorno1
                Me.lblNomeLotacao.Caption = Me.PL1.Retorno2
            Case 1 '-- Medicamentos
                Me.txCodMedicamento.Text = Me.PL1.Retorno1
                Me.lblDenomMedicamento.Caption = Me.PL1.Retorno2
        End Select
        Me.MousePointer = 0

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Picklist errors are shown here, and the hourglass set in cmdPLst_Click is reset.
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = 0
    End Sub

    Private Sub txNroMatric_KeyPress(ByRef KeyAscii As Short)
    End Sub
End Class
