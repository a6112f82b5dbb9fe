' Lets the user choose absence types, an optional date range and a scope, then builds a report
' selection formula and runs the absence history report. Form_Load fills the checked list through
' sCarregaTpAfast, checks every item and sizes the shared array vtTpAfast. The toolbar handler
' sends "IMPRIME" to sImprime, which copies the checked codes into that array and turns them into
' an "in [...]" clause. The P_haf values decide which scope options are enabled and supply the
' branch, grouping and registration filters. opAfast picks the date column and the report file.
Imports VBLibrary
Partial Friend Class f76HistoricoAfastImp
    Inherits VBLibrary.VB6Form

    'Impressão do Histórico de Toda Tabela de Afastamentos
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' Sized by sCarregaTpAfast to ListCount + 1 slots; sImprime fills slots 1 to n and leaves slot
    ''' 0 unused, so the list must be loaded first.
    ''' </summary>
    Private vtTpAfast() As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optOpc_002, optOpc_001, optOpc_000})
        opAfast = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opAfast_001, opAfast_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub cmdDesmTpAfTodos_Click() Handles cmdDesmTpAfTodos.Click
        Dim intCont As Short

        For intCont = 0 To lstTpAfast.ListCount - 1
            lstTpAfast.Selected(intCont) = False
        Next intCont
    End Sub

    Private Sub cmdSelTpAfTodos_Click() Handles cmdSelTpAfTodos.Click
        Dim intCont As Short

        ' Also called from Form_Load, so every type starts checked.
        For intCont = 0 To lstTpAfast.ListCount - 1
            lstTpAfast.Selected(intCont) = True
        Next intCont
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Errors from unloading or printing are shown here with style 16.
        On Error GoTo L1
        Select Case Button.Key
            Case "SAI" : VB6Methods.Unload6(Me)
            Case "IMPRIME" : sImprime()
        End Select
        Exit Sub
L1:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        'Seta o Help do Formulario...
        CR77Lib.setaHelpContextID((Me))
        'Mostra no ToolBar o Título Saude...
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")
        ' A registration of -1 means none was given, so the single-registration scope is disabled.
        If P_hafMatricula = -1 Then
            optOpc(2).Enabled = False
        End If
        ' With branch 0 the scope is forced to optOpc(0) and the branch-only option is disabled.
        If P_hafFilial = 0 Then
            optOpc(0).Value = True
            optOpc(1).Enabled = False
        End If
        CR77LibView.CR_s76CenterForm(Me)

        sCarregaTpAfast(lstTpAfast)
        cmdSelTpAfTodos_Click()

        ' Replaces the manager created at field initialisation, so each load configures a fresh
        ' one.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Histórico de Afastamentos")
    End Sub


    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub

    Private Sub sCarregaTpAfast(ByRef pLstTpPess As VB6CheckedListBox)

        On Error GoTo L1
        Dim nQtdeItens As Short
        Dim oTipoAfastar As New oTipoAfast

        nQtdeItens = 0

        With oTipoAfastar
            .BD = CR77LibLogin.HSIS.BDConexao
            .TotalSet = True
            .MontaSet()
            ' Reads records while Retorno is 0, moving on with LeProximo; any nonzero value ends
            ' the load.
            Do While .Retorno = 0
                ' Items read "code-denomination"; sImprime recovers the code as the text before
                ' the first hyphen.
                pLstTpPess.AddItem(.TipoAfastamento & "-" & .Denominacao, -1)
                nQtdeItens = nQtdeItens + 1
                .LeProximo()
            Loop
        End With
        ' ReDim with n gives indices 0 to n, one more than the item count.
        ReDim vtTpAfast(nQtdeItens)
L0:
        Exit Sub
L1:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Tipos de Afastamento")
        ' After the error is reported the sub exits; if it fails before the ReDim, the array keeps
        ' its previous size.
        Resume L0
    End Sub

    Private Sub sImprime()

        On Error GoTo L1
        Dim intCtrTemp As Short
        Dim sSelecao As String

        Dim vDataIni As Object
        Dim vDataFin As Object
        Dim nCont As Short
        Dim nQtde As Short
        Dim nTotItens As Short
        Dim TotLstParam As Short
        Dim sAux As String
        Dim oObjetoRestricaoSql As String

        ' Exactly one valid date fails with message 22. Both empty passes with no date filter. If
        ' both are valid, message 238 is shown when the start is later than the end, because
        ' DateDiff returns a negative day count.
        If Not VB6Methods.IsDate6(txeDataInicio.FormattedText) And VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
            oErr.CR_Msg(22, MsgBoxStyle.Information, "Crítica")
            txeDataInicio.SetFocus()
            Return
        ElseIf VB6Methods.IsDate6(txeDataInicio.FormattedText) And Not VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
            oErr.CR_Msg(22, MsgBoxStyle.Information, "Crítica")
            txeDataFinal.SetFocus()
            Return
        Else
            If VB6Methods.IsDate6(txeDataInicio.FormattedText) Then
                If VB6VariantMethods.DateDiff6("d", txeDataInicio.FormattedText, txeDataFinal.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                    oErr.CR_Msg(238, MsgBoxStyle.Critical, "Crítica")
                    txeDataInicio.SetFocus()
                    Return
                End If
            End If
        End If
        vDataIni = txeDataInicio.FormattedText
        vDataFin = txeDataFinal.FormattedText

        '******** Passando os Tipos de Afastamento para um Array
        nQtde = 0
        For nCont = 0 To lstTpAfast.ListCount - 1
            If lstTpAfast.Selected(nCont) Then
                sAux = lstTpAfast.List(nCont)
                intCtrTemp = InStr(sAux, "-")
                ' For an item "12-Sick", InStr returns 3 and Left keeps 2 characters, giving "12".
                sAux = Microsoft.VisualBasic.Left(sAux, intCtrTemp - 1)
                nQtde = nQtde + 1
                vtTpAfast(nQtde) = sAux
            End If
        Next nCont

        ' Stops before building the formula, so the type clause always has at least one code.
        If nQtde = 0 Then
            VB6Methods.MsgBox6("Nenhum Tipo de Afastamente foi selecionado!", MsgBoxStyle.Information, "Crítica")
            lstTpAfast.SetFocus()
            Exit Sub
        End If
        '************************************************************

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        TotLstParam = P_hafFilial
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        ' The base filter always applies: company code, mteCandidato 0 and the grouping code.
        sSelecao = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "' AND {MATRICULA_EXTERNA.mteCandidato} = 0"
        sSelecao = sSelecao & " AND {MATRICULA_EXTERNA.mteCodAgrupMatr} = '" & P_hafCodAgrupMatr & "'"

        ' Both opAfast branches add the same branch and registration terms; opAfast only changes
        ' the date field and the report file further down.
        If opAfast(0).Value = True Then
            If optOpc(1).Value Then
                sSelecao = sSelecao & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & CStr(TotLstParam)
            ElseIf optOpc(2).Value Then
                sSelecao = sSelecao & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & CStr(TotLstParam) & " and {MATRICULA_EXTERNA.mteNroMatrExterno} = " & CStr(P_hafMatricula)
            End If
        Else
            If optOpc(1).Value Then
                sSelecao = sSelecao & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & CStr(TotLstParam)
            ElseIf optOpc(2).Value Then
                sSelecao = sSelecao & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & CStr(TotLstParam) & " AND {MATRICULA_EXTERNA.mteNroMatrExterno} = " & CStr(P_hafMatricula)
            End If
        End If
        ' Situation terms apply only outside single-registration scope. With Check3 checked, only
        ' situation '3' is kept. Otherwise, with Check1 unchecked, '3' is excluded. Otherwise no
        ' situation term is added.
        If Not optOpc(2).Value Then

            If Check3.Value = 1 Then
                sSelecao = sSelecao & " AND {MATRICULA_EXTERNA.mteUltSituacao} = '3'"
            ElseIf Check1.Value = 0 Then
                sSelecao = sSelecao & " AND {MATRICULA_EXTERNA.mteUltSituacao} <> '3'"
            End If
        End If

        ' Start and end are each split into Year, Month and Day to form a "In Date(y,m,d) To
        ' Date(y,m,d)" range on the chosen table's start column.
        If CR77Lib.oModObj.GetTextBoxValue(txeDataInicio) <> "" Then
            If opAfast(0).Value = True Then
                sSelecao = sSelecao & " AND {HIST_AFASTAMENTO.hafDataInicioAfast} In Date(" & CStr(Microsoft.VisualBasic.DateAndTime.Year(vDataIni)) & "," & CStr(Microsoft.VisualBasic.DateAndTime.Month(vDataIni)) & "," & CStr(Microsoft.VisualBasic.DateAndTime.Day(vDataIni)) & ")"
                sSelecao = sSelecao & " To Date(" & CStr(Microsoft.VisualBasic.DateAndTime.Year(vDataFin)) & "," & CStr(Microsoft.VisualBasic.DateAndTime.Month(vDataFin)) & "," & CStr(Microsoft.VisualBasic.DateAndTime.Day(vDataFin)) & ")"
            Else
                sSelecao = sSelecao & " AND {HIST_ACIDTRAB_DOENCA_OCUP.hacDataInicioAfast} In Date(" & CStr(Microsoft.VisualBasic.DateAndTime.Year(vDataIni)) & "," & CStr(Microsoft.VisualBasic.DateAndTime.Month(vDataIni)) & "," & CStr(Microsoft.VisualBasic.DateAndTime.Day(vDataIni)) & ")"
                sSelecao = sSelecao & " To Date(" & CStr(Microsoft.VisualBasic.DateAndTime.Year(vDataFin)) & "," & CStr(Microsoft.VisualBasic.DateAndTime.Month(vDataFin)) & "," & CStr(Microsoft.VisualBasic.DateAndTime.Day(vDataFin)) & ")"
            End If
        End If

        ' With codes 01 and 05 selected, the loop appends " AND
        ' {HIST_AFASTAMENTO.hafTipoAfastamento} in ['01', '05'" and the closing bracket follows.
        nTotItens = nQtde
        For nCont = 1 To nTotItens
            If nCont = 1 Then
                sSelecao = sSelecao & " AND {HIST_AFASTAMENTO.hafTipoAfastamento} in ['" & vtTpAfast(nCont) & "'"
            Else
                sSelecao = sSelecao & ", '" & vtTpAfast(nCont) & "'"
            End If
        Next nCont
        sSelecao = sSelecao & "]"

        ' Keeps only absences with no return: either a null return date or the fixed 1900,1,1
        ' date.
        If Check2.Value = 1 Then
            sSelecao = sSelecao & " AND (IsNull({HIST_AFASTAMENTO.hafDataRetorno}) OR {HIST_AFASTAMENTO.hafDataRetorno}=Date(1900,1,1))"
        End If

        ' Appends restriction text built from the company, the branch field and the lotation field
        ' for the current restriction type.
        oObjetoRestricaoSql = CR_GetSqlRelRestricao(CR77LibLogin.HSIS.CodEmpresa, "{MATRICULA_EXTERNA.mteNroFilial}", "{PESSOA_FUNC.pfuCodLotacao}", CType(oModObj.CR_TipoRestricao, crEnumTipoRestricao))
        sSelecao = sSelecao & oObjetoRestricaoSql
        Report1.SelectionFormula = sSelecao
        ' Single quotes in the company name are doubled so the formula's string literal stays
        ' intact.
        Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 1)
        Report1.SetFormula("CodCustom= '" & CR77LibLogin.HSIS.CustomID & "'", 2)
        Report1.SetFormula("CustomID = '" & CR77LibLogin.HSIS.CustomID & "'", 3)

        ' The report file follows opAfast, matching the table used for the date filter.
        If opAfast(0).Value = True Then
            Report1.ReportFileName = CR_f76MontaNomeExterno("rahsaf", False, 0)
        Else
            Report1.ReportFileName = CR_f76MontaNomeExterno("rahsac", False, 0)
        End If

        ' A false result from Action(1) shows the manager's own error code and message.
        If Not Report1.Action(1) Then
            oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If
' Reached both on success and after an error, so the hourglass set earlier is always reset.
L0:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume L0
    End Sub
End Class
