''' <summary>
''' A form that checks a date range, a percentage, an issue date and a chosen level of the lotação
''' structure, then builds the selection formula, numbered formulas and one subreport parameter, and
''' runs the report through Report1. One pick-list control, PL1, serves four lookups through
''' cmdPLst_Click. Only the result of lookup 2 is kept, in iNroPrm and txSubDvLot, and sImprime
''' needs both before it will print. The toolbar handler sends IMPRIME to sImprime and SAI to
''' unloading the form.
''' </summary>
Friend Class f76PCMSORelatorioAnual

    Inherits VBLibrary.VB6Form

    Dim lsUsrPrivInd As String = ""

    ''' <summary>
    ''' Number of the structure level picked in lookup 2. It stays 0 until the user makes a pick.
    ''' sImprime compares it with the break count to choose the EstrLot mode.
    ''' </summary>
    Dim iNroPrm As Short
    ''' <summary>
    ''' These four masks are filled by reference from CR_fGetMascEdicao, with code 4 for CGC and
    ''' code 5 for CEI, on every print.
    ''' </summary>
    Dim CgcFormat As String = ""
    Dim CgcMask As String = ""
    Dim CeiMask As String = ""
    Dim CEIFormat As String = ""
    ''' <summary>
    ''' This instance is replaced in Form_Load, where the preview dimensions are also applied.
    ''' </summary>
    Dim Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_002})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub sImprime()

        Dim lsSelFml As String
        Dim iFrmNro As Short
        Dim CgcNroFormat As String
        Dim CeiNroFormat As String
        Dim lCH1 As String
        Dim lCH2 As String
        Dim NroPosLot As Short

        ' The privilege check runs before the local error handler is set, so an error raised here
        ' goes to the caller's handler.
        If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.crImprime, 0) Then Exit Sub

        On Error GoTo LB_ERR_PED

        ' A structure level is required. Focus moves to button 2, which opens that lookup.
        If Trim(txSubDvLot.Text) = "" Then
            oErr.CR_Msg(449, vbInformation, "Crítica")
            Me.cmdPLst(2).SetFocus()
            Exit Sub
        End If

        NroPosLot = oModObj.CR_f76LotacaoNroPosicoes(iNroPrm)

        If Not VBLibrary.VB6Methods.IsDate6(txeDataInicio.FormattedText) Then
            oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        End If

        If Not VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
            oErr.CR_Msg(22, vbInformation + vbOKOnly, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If

        ' Counts the days from start to end, so a negative result means the end comes before the
        ' start. Equal dates give 0 and pass.
        If (VBLibrary.VB6VariantMethods.DateDiff6("d", txeDataInicio.FormattedText, txeDataFinal.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) < 0 Then
            oErr.CR_Msg(238, vbCritical, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        End If

        ' Or does not short-circuit, so Val still runs on non-numeric text. Val returns 0 for text
        ' with no leading digits, so this test does not raise an error.
        If Not VBLibrary.VB6Methods.IsNumeric6(Me.txPerc.Text) Or Val(Me.txPerc.Text) < 0 Then
            oErr.CR_Msg(24, vbCritical, "Crítica")
            txPerc.SetFocus()
            Exit Sub
        End If

        If Not VBLibrary.VB6Methods.IsDate6(txeData.FormattedText) Then
            oErr.CR_Msg(22, vbCritical, "Crítica")
            txeData.SetFocus()
            Exit Sub
        End If
        ' Any return above zero is treated as a failure to load the mask.
        If oModObj.CR_fGetMascEdicao(4, "global", CgcMask, CgcFormat) > 0 Then
            oErr.CR_Msg(30, vbCritical, "Crítica")
            Exit Sub
        End If

        If oModObj.CR_fGetMascEdicao(5, "global", CeiMask, CEIFormat) > 0 Then
            oErr.CR_Msg(31, vbCritical, "Crítica")
            Exit Sub
        End If

        ' Reads at most 30 characters and stops at the first space. Each "@" becomes "X", each "\"
        ' is dropped, and every other character is copied. For example, "@@.@@@\-@" becomes
        ' "XX.XXX-X". Past the end of the string, Mid returns an empty string, which adds nothing.
        For iFrmNro = 1 To 30
            Select Case Mid(CgcFormat, iFrmNro, 1)
                Case " " : Exit For
                Case "@" : CgcNroFormat = CgcNroFormat & "X"
                Case "\"
                Case Else : CgcNroFormat = CgcNroFormat & Mid(CgcFormat, iFrmNro, 1)
            End Select
        Next

        ' Same conversion as above, applied to the CEI format.
        For iFrmNro = 1 To 30
            Select Case Mid(CEIFormat, iFrmNro, 1)
                Case " " : Exit For
                Case "@" : CeiNroFormat = CeiNroFormat & "X"
                Case "\"
                Case Else : CeiNroFormat = CeiNroFormat & Mid(CEIFormat, iFrmNro, 1)
            End Select
        Next


        ' Both the normal path and the error path pass through LB_SAI_PED, which restores the
        ' pointer.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        lCH1 = Me.txeDataInicio.FormattedText
        lCH2 = Me.txeDataFinal.FormattedText
        ' Clears subreport settings left from an earlier print so they don't pile up when the user
        ' prints more than once.
        Report1.SubreportToChange = ""
        Report1.ClearSubRelatorios()

        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' Always filters by company. The branch filter is added only when the combo is not
        ' "TODAS". Val keeps only the leading number, so "3 - Centro" gives 3.
        lsSelFml = "{EXAME_MEDICO_PESSOA.expCodEmpresa}='" & HSIS.CodEmpresa & "'"

        If cbFilial.Text <> "TODAS" Then
            lsSelFml = lsSelFml & " AND " & "{EXAME_MEDICO_PESSOA.expNroFilial}=" & Val(cbFilial.Text)
        End If

        ' Year, month and day are pulled out separately, so the inclusive date range in the
        ' formula does not depend on how the text is formatted.
        lsSelFml = lsSelFml & " AND " & "{EXAME_MEDICO_PESSOA.expDataExame} In Date(" & Year(lCH1) & "," & Month(lCH1) & "," & VB.Day(lCH1) & ")"
        lsSelFml = lsSelFml & " To Date(" & Year(lCH2) & "," & Month(lCH2) & "," & VB.Day(lCH2) & ")"

        Report1.SelectionFormula = lsSelFml

        ' The formula slot numbers go from 0 to 6. Perc is inserted as an unquoted number, and the
        ' dates are inserted as quoted text.
        Report1.SetFormula("Perc= " & Me.txPerc.Text, 0)

        Report1.SetFormula("DtEmissao= '" & txeData.FormattedText & "'", 1)

        Report1.SetFormula("PeriodoInic= '" & txeDataInicio.FormattedText & "'", 2)
        Report1.SetFormula("PeriodoFim= '" & txeDataFinal.FormattedText & "'", 3)
        ' When the chosen level equals the break count, only EstrLot=1 is sent. Otherwise
        ' EstrLot=2 is sent together with the position count and the level name in slots 5 and 6.
        If oModObj.CR_f76LotacaoNroQuebras() = iNroPrm Then
            Report1.SetFormula("EstrLot= 1", 4)
        Else
            Report1.SetFormula("EstrLot= 2", 4)
            Report1.SetFormula("NroPosLot= " & NroPosLot, 5)
            Report1.SetFormula("NomeEstrLot= '" & txSubDvLot.Text & "'", 6)
        End If

        Report1.ReportFileName = CR_f76MontaNomeExterno("rorlan", False, 0)

        ' The NmHrq subreport gets P_EmpLotac as a quoted text formula.
        Dim SubRpt As New CRRelMgr80.CRSubRelatorio
        SubRpt.Nome = "NmHrq"
        Dim Key As New Collection, CB As New CRRelMgr80.CRObjeto
        CB.Nome = "P_EmpLotac" : CB.Valor = "'" & P_EmpLotac & "'"
        Key.Add(CB)
        SubRpt.Formulas = Key
        Report1.AddSubRelatorio(SubRpt)

        ' A failed run shows up as a False return, not an exception, so the error code and message
        ' are read from the manager itself.
        If Not Report1.Action(1) Then
            Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
        End If

LB_SAI_PED:

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

LB_ERR_PED:

        ' Shows the runtime error, then resumes at LB_SAI_PED so the pointer is reset.
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Impressão", 0)
        Resume LB_SAI_PED

    End Sub

    ''' <summary>
    ''' Sets up the shared PL1 for the lookup chosen by Index. Index travels through PL1.Indice and
    ''' comes back to PL1_Change. The hourglass set here is reset in PL1_Change or PL1_TrapError.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        Dim sComando As String = ""
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Indice = Index

        Select Case Index

            Case 0
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLFixList
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                ' Single quotes are doubled so the company code stays inside the SQL literal.
                sComando = "LOTACAO WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
                PL1.Sql = sComando
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLFixList
                PL1.Titulo = "Exames Médicos"
                PL1.Campo1 = "exmCodExameMedico"
                PL1.Campo2 = "exmDenominacao"

                ' From pack 24 on, the lookup lists only exams whose enabled flag is 0 or null.
                If oModObj.fGetNroPackAtual >= 24 Then
                    PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & Replace(P_EmpExMed, "'", "''") & "' AND (exmHabilitado = 0 OR exmHabilitado Is Null)"
                Else
                    PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & Replace(P_EmpExMed, "'", "''") & "'"
                End If
                PL1.SqlOrdCod = "ORDER BY exmCodExameMedico ASC"

            Case 2
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLFixList
                PL1.Titulo = "Estrutura Lotação"
                PL1.Campo1 = "eslLotacaoNroSeql"
                PL1.Campo2 = "eslLotacaoDenominacao"
                ' This lookup reads the whole table, with no company filter.
                PL1.Sql = "ESTRUTURA_LOTACAO"
                PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
                PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"

            Case 3
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLFixList
                PL1.Titulo = "Cargos"
                PL1.Campo1 = "CodCargo"
                PL1.Campo2 = "Denominacao"
                PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & Replace(P_EmpCargo, "'", "''") & "' AND Habilitado=0"
                ' Numeric cargo codes are sorted by converting them to numbers, since a text sort
                ' puts "10" before "9". The conversion depends on the database class: 0 uses Val,
                ' 1 uses TO_NUMBER, 2 to 4 use CAST, and anything else uses TO_NUMBER.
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

        End Select

        PL1.Ativa()

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Any error from the print or unload path is shown here instead of propagating.
        On Error GoTo LB_ERR
        Select Case Button.Key
            Case "SAI" : VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME" : sImprime()
        End Select
        Exit Sub
LB_ERR:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)

        Me.Icon = FMDI.Icon

        Me.Top = 500
        Me.Left = 500 * 7

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        ' The mask string decides which toolbar buttons are shown.
        CRTBAR1.CR_SetBarra("0000001")

        oModObj.CR_sCarregaFiliais(cbFilial, 1)

        ' Creates a fresh manager and sizes its preview using the form caption.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, Me.Caption)

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' A False Status means the pick was cancelled, so only the pointer is reset.
        If Not Status Then Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault : Exit Sub
        Select Case Indice
            ' Only lookup 2 stores its result: the sequence number and the level name. The results
            ' of the other lookups are discarded.
            Case 2
                iNroPrm = PL1.Retorno1
                Me.txSubDvLot.Text = PL1.Retorno2
        End Select

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Errors raised by the pick list are shown here, and the pointer is reset in this handler
        ' too.
        Call oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

End Class
