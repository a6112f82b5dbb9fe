' Implements a form that lists employees who have no exam mapping for their lotação and cargo, and
' then prints that list or exports it to a text file. At load, sCarregaDados fills six filter
' lists (company, filial, lotação, GPS, tipo de pessoa, cargo), and a click on the company list
' reloads the lists that depend on it. sImprime first checks the competência. It then rebuilds SQL
' IN-lists by parsing the display text of the selected items, counts and walks the matching
' employees, and records each one without a SAU_LOT_CARGO_EXAME row through oSauMpExame. Last, it
' runs the report over those records, filtered by the session company.
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports VBLibrary
Partial Friend Class f77MapaExameIncons
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Report manager replaced with a new instance on every print, so formulas and destinations
    ''' from an earlier run are not kept.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Shared between Form_Load, which gives it the connection and database class, and sImprime,
    ''' which resets it and saves one record per unmatched employee.
    ''' </summary>
    Private oSauMpExame As New o77SauConsMpExame
    Private vtDtInicVigencia() As Object
    Private vtDtFimVigencia() As Object
    Private vtCaracFolha() As Short
    Private vtTpFol() As Short
    Private vtCodFolha() As String
    Private iArquivo As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' Builds the designer controls and their control arrays. A position in each array follows
        ' the listed order, not the name suffix: lstDados(0) is lstDados_003, optQuebra(0) is
        ' optQuebra_001, and chkOpcaoRel(1) is chkOpcaoRel_001.
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        fraIntervaloDatas = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Frame)(New VBLibrary.VB6Frame() {fraIntervaloDatas_000})
        lblDataIni = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {lblDataIni_000})
        chkOpcaoRel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)(New VBLibrary.VB6CheckBox() {chkOpcaoRel_002, chkOpcaoRel_001})
        optQuebra = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optQuebra_001, optQuebra_000, optQuebra_003, optQuebra_002})
        cmdTodDes = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdTodDes_003, cmdTodDes_004, cmdTodDes_005, cmdTodDes_002, cmdTodDes_001, cmdTodDes_000})
        cmdTodSel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdTodSel_003, cmdTodSel_004, cmdTodSel_005, cmdTodSel_002, cmdTodSel_001, cmdTodSel_000})
        lstDados = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckedListBox)(New VBLibrary.VB6CheckedListBox() {lstDados_003, lstDados_004, lstDados_005, lstDados_000, lstDados_002, lstDados_001})
        lblDados = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {lblDados_003, lblDados_004, lblDados_005, lblDados_002, lblDados_000, lblDados_001})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Runs the whole job: validate the competência, gather filters, clear previous results, count
    ''' employees, check each employee's exam mapping, then print or export the report. Every exit
    ''' path, including errors, goes through Sai, which closes recordsets and resets the progress
    ''' bar and cursor.
    ''' </summary>
    Private Sub sImprime()
        Dim sSql As String
        Dim rs As ADODB.Recordset
        Dim rs2 As ADODB.Recordset
        On Error GoTo Trata_Erro

        Dim gTotReg As Integer
        Dim hAux As Single
        Dim iAux As Short
        Dim iRetorno As Short

        Dim sCodEmpresa As String = ""
        Dim sNroFilial As String = ""
        Dim sCodLotacao As String = ""
        Dim sGPS As String = ""
        Dim sTipoPessoa As String = ""
        Dim sCodCargo As String = ""

        Dim sNomeArqSaida As String = ""
        Dim sFrom As String = ""
        Dim dDtCorte As DateTime
        Dim dNroDias As Short

        Dim sSelFormula As String = ""

        '=== Verifica se a competencia selecionada eh valida ===
        If oLib.CR_fValidaCompetencia(mskData.Text) = CRLib80.crEnumValCompetencia.crCompetenciaInvalida Then
            ' An invalid competência stops here, before any result is cleared or any query runs.
            iRetorno = oErr.CR_Msg(535, 16, "Crítica")
            mskData.SetFocus()
            Exit Sub
        End If

        dDtCorte = CDate(VB6Methods.Format6("01/" & VB6Methods.Format6(Month(CDate(mskData.Text)), "0#", 0, 0) & "/" & CStr(Year(CDate(mskData.Text))), "dd/mm/yyyy", 0, 0))
        dNroDias = oLib.CR_fUltimoDiaMes(Month(CDate(mskData.Text)), Year(CDate(mskData.Text)))
        ' The cutoff is replaced with day dNroDias of the chosen month. For example, a return of
        ' 30 gives "30/" plus the zero-padded month and the year, so contracts starting anywhere
        ' in that month still qualify.
        dDtCorte = CDate(VB6Methods.Format6(CStr(dNroDias) & "/" & VB6Methods.Format6(Month(CDate(mskData.Text)), "0#", 0, 0) & "/" & CStr(Year(CDate(mskData.Text))), "dd/mm/yyyy", 0, 0))

        '=== Selecao por Empresa ===
        If SSTab1.TabVisible(0) = False Then
            ' With the company tab hidden, the session company is the only company filter.
            sCodEmpresa = HSIS.CodEmpresa
        Else
            If lstDados(0).SelCount > 0 Then
                For iAux = 0 To lstDados(0).ListCount - 1
                    If lstDados(0).Selected(iAux) Then
                        ' The company code is the text before the first hyphen, trimmed and
                        ' quoted. For example, "001 - Matriz" adds "'001',".
                        sCodEmpresa = sCodEmpresa & "'" & Trim(Mid(lstDados(0).List(iAux), 1, InStr(lstDados(0).List(iAux), "-") - 1)) & "',"
                    End If
                Next
                ' Drops the trailing comma left by the loop so the list fits inside IN (...).
                sCodEmpresa = VB.Left(sCodEmpresa, VB6Methods.Len6(sCodEmpresa) - 1)
            Else
                ' Company is the only mandatory filter: an empty selection aborts, while the other
                ' tabs just leave their filter out.
                VB6Methods.MsgBox6("Selecione a Empresa!", MsgBoxStyle.Critical, "Crítica")
                SSTab1.Tab = 0
                lstDados(0).SetFocus()
                GoTo Sai
            End If
        End If

        '=== Selecao por Filial ===
        If SSTab1.TabVisible(1) Then
            If lstDados(1).SelCount > 0 Then
                For iAux = 0 To lstDados(1).ListCount - 1
                    If lstDados(1).Selected(iAux) Then
                        ' Takes the text after the first hyphen, trims it, keeps four characters
                        ' and converts it with Val. For example, "001 - 12 - Centro" gives "12 -",
                        ' then 12, which is unquoted because filial is numeric.
                        sNroFilial = sNroFilial & Val(VB.Left(Trim(Mid(lstDados(1).List(iAux), InStr(1, lstDados(1).List(iAux), "-") + 1, VB6Methods.Len6(lstDados(1).List(iAux)))), 4)) & ","
                    End If
                Next
                sNroFilial = VB.Left(sNroFilial, VB6Methods.Len6(sNroFilial) - 1)
            End If
        End If

        '=== Selecao por Lotacao ===
        If SSTab1.TabVisible(2) Then
            If lstDados(2).SelCount > 0 Then
                For iAux = 0 To lstDados(2).ListCount - 1
                    If lstDados(2).Selected(iAux) Then
                        ' Lotação items are padded to 17 characters by sCarregaDados, so the first
                        ' 17 characters, trimmed, give back the code.
                        sCodLotacao = sCodLotacao & "'" & Trim(VB.Left(lstDados(2).List(iAux), 17)) & "',"
                    End If
                Next
                sCodLotacao = VB.Left(sCodLotacao, VB6Methods.Len6(sCodLotacao) - 1)
            End If
        End If

        '=== Selecao por GPS ===
        If SSTab1.TabVisible(3) Then
            If lstDados(3).SelCount > 0 Then
                For iAux = 0 To lstDados(3).ListCount - 1
                    If lstDados(3).Selected(iAux) Then
                        ' Parsed like the filial list: the numeric GPS code sits between the first
                        ' and second hyphens.
                        sGPS = sGPS & Val(VB.Left(Trim(Mid(lstDados(3).List(iAux), InStr(1, lstDados(3).List(iAux), "-") + 1, VB6Methods.Len6(lstDados(3).List(iAux)))), 4)) & ","
                    End If
                Next
                sGPS = VB.Left(sGPS, VB6Methods.Len6(sGPS) - 1)
            End If
        End If

        '=== Selecao por Tipo de Pessoa ===
        If SSTab1.TabVisible(4) Then
            If lstDados(4).SelCount > 0 Then
                For iAux = 0 To lstDados(4).ListCount - 1
                    If lstDados(4).Selected(iAux) Then
                        ' Only the first two characters are read, so this matches tipo de pessoa
                        ' codes of up to two characters.
                        sTipoPessoa = sTipoPessoa & "'" & Trim(VB.Left(lstDados(4).List(iAux), 2)) & "',"
                    End If
                Next
                sTipoPessoa = VB.Left(sTipoPessoa, VB6Methods.Len6(sTipoPessoa) - 1)
            End If
        End If

        '=== Selecao por Cargo ===
        If SSTab1.TabVisible(5) Then
            If lstDados(5).SelCount > 0 Then
                For iAux = 0 To lstDados(5).ListCount - 1
                    If lstDados(5).Selected(iAux) Then
                        ' Cargo items are padded to 8 characters in sCarregaDados, mirroring the
                        ' 17-character lotação rule.
                        sCodCargo = sCodCargo & "'" & Trim(VB.Left(lstDados(5).List(iAux), 8)) & "',"
                    End If
                Next
                sCodCargo = VB.Left(sCodCargo, VB6Methods.Len6(sCodCargo) - 1)
            End If
        End If
        '=== Comeco dos processamentos ===
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With oSauMpExame
            .CodEmpresa = HSIS.CodEmpresa
            ' Clears earlier results for the session company before the loop records new ones.
            .Exclui()
        End With

        '=== Verificando quantos registros deverao ser processados
        Dim iTipoEmpresa As Object = oModObj.CR_fGetTipoEmpresa(HSIS.CodEmpresa)

        ' sFrom is still empty here, so this holds only the SELECT part. The complete count query
        ' is sSql & sFrom at execution, after the FROM and WHERE text has been built below.
        sSql = "SELECT COUNT(*) AS C " & sFrom
        sFrom = " FROM ((((MATRICULA_EXTERNA"
        sFrom = sFrom & " INNER JOIN PESSOA_FUNC on MATRICULA_EXTERNA.mteCodPessoa = PESSOA_FUNC.pfuCodPessoa)"
        sFrom = sFrom & " INNER JOIN PESSOA_PESS on MATRICULA_EXTERNA.mteCodPessoa = PESSOA_PESS.pesCodPessoa)"
        sFrom = sFrom & " INNER JOIN PESSOA_FIS_FUNC on MATRICULA_EXTERNA.mteCodPessoa = PESSOA_FIS_FUNC.pffCodPessoa))"

        sFrom = sFrom & " WHERE MATRICULA_EXTERNA.MTECODEMPRESA in (" & sCodEmpresa & ")"
        If Trim(sNroFilial) <> "" Then sFrom = sFrom & " AND MATRICULA_EXTERNA.MTENROFILIAL in (" & sNroFilial & ")"
        If Trim(sGPS) <> "" Then sFrom = sFrom & " AND PESSOA_FUNC.PFUCODGRPS  in (" & sGPS & ")"
        If Trim(sCodLotacao) <> "" Then sFrom = sFrom & " AND PESSOA_FUNC.PFUCODLOTACAO  in (" & sCodLotacao & ")"
        If Trim(sTipoPessoa) <> "" Then sFrom = sFrom & " AND PESSOA_PESS.PESTIPOPESSOA in (" & sTipoPessoa & ")"
        If Trim(sCodCargo) <> "" Then sFrom = sFrom & " AND PESSOA_FIS_FUNC.pffCodCargo in (" & sCodCargo & ")"
        ' Only contracts that start on or before the last day of the competência month are
        ' counted; CR_FormatData renders the date for the database class in use.
        sFrom = sFrom & " AND PESSOA_FUNC.PFUDTINICIOCONTRATO  <= " & oLib.CR_FormatData(CStr(dDtCorte), HSIS.BDClasse)

        '=== Executa Query com os Filtros Selecionados Acima ===
        rs = HSIS.BDConexao.Execute(sSql & sFrom)
        gTotReg = 0
        ' Prefixing "0" turns a count of 42 into "042", which converts to 42. A null count becomes
        ' "0", so the check below sees zero.
        gTotReg = 0 & rs.Fields("c").Value
        If gTotReg <= 0 Then
            iRetorno = VB6Methods.MsgBox6("Colaborador Não Encontrado, verifique os filtros selecionados.", MsgBoxStyle.Critical, Nothing)
            GoTo Sai
        Else
            ' Percent per employee for the progress bar. For example, 400 employees give 0.25, so
            ' the 200th shows 50.
            hAux = 100 / gTotReg
            gTotReg = 0
        End If

        '=== Processamento ===
        iRetorno = CR_fSetProgresso("Consistência Mapa de Exames...", 2, "Inicializando... ", "", 0)

        ' The same FROM/WHERE text is reused, so the detail rows match the counted rows exactly.
        sSql = "SELECT mteCodEmpresa,mteNroFilial,pfuCodLotacao,pesTipoPessoa,mteCodPessoa,mteNomeExtenso,pffCodcargo,"
        sSql = sSql & " pfuDtInicioContrato,pffDtRescisao"

        rs.Close()
        rs = Nothing
        ' Detail rows come back in mteCodPessoa order.
        rs = HSIS.BDConexao.Execute(sSql & sFrom & " ORDER BY mteCodPessoa ASC")
        Do While Not (rs.EOF)

            ' The first lookup needs an exact company, filial, lotação and cargo match in the exam
            ' configuration.
            sSql = "SELECT * FROM SAU_LOT_CARGO_EXAME"
            sSql = sSql & " WHERE sleCodEmpresa='" & rs.Fields("mteCodEmpresa").Value & "'"
            sSql = sSql & " AND sleNroFilial=" & rs.Fields("mteNroFilial").Value
            sSql = sSql & " AND sleCodLotacao='" & rs.Fields("pfuCodLotacao").Value & "'"
            sSql = sSql & " AND sleCodCargo='" & rs.Fields("pffCodCargo").Value & "'"
            sSql = sSql & " ORDER BY sleCodEmpresa ASC"
            ' rs2 is Nothing only on the first pass; after that, the previous lookup is closed
            ' before it is replaced.
            If Not (rs2 Is Nothing) Then rs2.Close()
            rs2 = Nothing
            rs2 = HSIS.BDConexao.Execute(sSql)
            If rs2.EOF Then
                ' Fallback: a configuration row with cargo '0' covers every cargo of that lotação.
                sSql = "SELECT * FROM SAU_LOT_CARGO_EXAME"
                sSql = sSql & " WHERE sleCodEmpresa='" & rs.Fields("mteCodEmpresa").Value & "'"
                sSql = sSql & " AND sleNroFilial=" & rs.Fields("mteNroFilial").Value
                sSql = sSql & " AND sleCodLotacao='" & rs.Fields("pfuCodLotacao").Value & "'"
                sSql = sSql & " AND sleCodCargo='0'"
                sSql = sSql & " ORDER BY sleCodEmpresa ASC"
                rs2.Close()
                rs2 = Nothing
                rs2 = HSIS.BDConexao.Execute(sSql)
                If rs2.EOF Then
                    ' An employee reaches this point only when both lookups found nothing. The
                    ' record is keyed by the session company, the same key the report's selection
                    ' formula uses.
                    With oSauMpExame
                        .CodEmpresa = HSIS.CodEmpresa
                        .CodPessoa = CInt(rs.Fields("mteCodPessoa").Value)
                        .NroFilial = CShort(rs.Fields("mteNroFilial").Value)
                        .CodLotacao = "" & rs.Fields("pfuCodLotacao").Value
                        .CodCargo = "" & rs.Fields("pffCodCargo").Value
                        ' BuscaChave runs before Salva(1) so the object is positioned on any
                        ' existing row for this key before saving.
                        .BuscaChave()
                        .Salva(1)
                    End With
                End If
            End If

            gTotReg = gTotReg + 1
            ' Progress is cast to Short. For example, 3 rows of 7 at about 14.29 each gives 43.
            iRetorno = CR_fSetProgresso("Consistência Mapa de Exames...", 1, "Processando...", "", CShort(gTotReg * hAux))
            rs.MoveNext()
        Loop

        '=== Impressao ===
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios

        '=== Config. da Janela de Relatorios ===
        CR_s77SetRPreviewDim(Report1, Me.Caption)

        '=== Logar no Servidor do Relatorio (SQL Server ou Sybase) ===
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' With export checked, the save dialog supplies the output file. Because CancelError is
        ' True, cancelling raises an error that Trata_Erro handles.
        If chkOpcaoRel(1).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            With oCmdDialog
                .DialogTitle = "Salva como"
                .InitDir = HSIS.DiretorioTemp
                .Filter = "(*.txt)|*.txt"
                .FileName = "Mapexam_o.txt"
                .CancelError = True
                .Action = 2
                sNomeArqSaida = .FileName
            End With
        End If

        For iAux = 0 To optQuebra.Count - 1
            If optQuebra(iAux).Value Then
                ' QbrTipo receives the array position of the checked option, which follows the
                ' order built in InitializeComponents, not the control suffix.
                Report1.SetFormula("QbrTipo = " & iAux, 1)
            End If
        Next
        ' Both formulas pass the raw checkbox value, so the report sees the checked or unchecked
        ' constant.
        Report1.SetFormula("OptExportar = " & chkOpcaoRel(1).Value, 2)
        Report1.SetFormula("OptOrdem = " & chkOpcaoRel(2).Value, 3)

        ' The report reads the consistency records saved above, limited to the session company.
        sSelFormula = "{SAU_CONSIST_MAPA_EXAME.CodEmpresa}='" & HSIS.CodEmpresa & "'"
        Report1.SelectionFormula = sSelFormula

        If chkOpcaoRel(1).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            Report1.Destination = CRRelMgr80.crExpDestinationType.crDestDisk
            Report1.PrintFileName = sNomeArqSaida
            Report1.PrintFormatType = CRRelMgr80.crExpFormatType.crFmtExportRecordEditFile
        End If

        '=== Emitir Relatorio ===
        Report1.ReportFileName = CR_f76MontaNomeExterno("mapexam_o.rpt", True, 0)

        '=== Verifica se a Geracao do Arquivo Texto foi feita ===
        If chkOpcaoRel(1).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            ' Export writes the file chosen in the dialog; otherwise Action(1) sends the report to
            ' its default output. Failures in either path come back as CodErro and MsgErro.
            If Not Report1.Exporta(False) Then
                iRetorno = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
            End If
        ElseIf Not Report1.Action(1) Then
            iRetorno = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

Sai:
        If Not (rs Is Nothing) Then rs.Close()
        rs = Nothing
        If Not (rs2 Is Nothing) Then rs2.Close()
        rs2 = Nothing
        CR_sResetProgresso()
        oProgresso.CR_Termina()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Me.Refresh()
        Exit Sub

Trata_Erro:
        ' Error 32755 skips the error message and goes straight to cleanup.
        If Err.Number = 32755 Then
            Resume Sai
        End If
        iRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Impressão")
        ' When the handler returns vbIgnore, execution continues at the statement after the one
        ' that failed.
        If iRetorno = vbIgnore Then
            Resume Next
        End If
        Resume Sai
        Resume
    End Sub

    ''' <summary>
    ''' Checks every item in the list with the same Index as the clicked button.
    ''' </summary>
    Private Sub cmdTodSel_Click(ByRef Index As Short)
        sMarcaDesmarcaTodos(lstDados(Index), True)
    End Sub

    ''' <summary>
    ''' Unchecks every item in the list with the same Index as the clicked button.
    ''' </summary>
    Private Sub cmdTodDes_Click(ByRef Index As Short)
        sMarcaDesmarcaTodos(lstDados(Index), False)
    End Sub


    ''' <summary>
    ''' Toolbar buttons are told apart by Key: SAI closes the form and IMPRIME runs the report.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Select Case Button.Key
            Case Is = "SAI"
                Call VB6Methods.Unload6(Me)
            Case Is = "IMPRIME"
                Call sImprime()
        End Select
    End Sub

    ''' <summary>
    ''' Positions the form, sets up the toolbar and passes the session connection to oSauMpExame
    ''' before any list is loaded.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Me.Top = 100
        Me.Left = 1500
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")
        oSauMpExame.BDConexao = HSIS.BDConexao
        oSauMpExame.BDClasse = HSIS.BDClasse

        '=== Totalmente Aberto ===
        SSTab1.Tab = 0
        ' Load makes all six tabs visible, so every list is filled below. The hidden-tab branches
        ' elsewhere fall back to the session company.
        SSTab1.TabVisible(0) = True
        SSTab1.TabVisible(1) = True
        SSTab1.TabVisible(2) = True
        SSTab1.TabVisible(3) = True
        SSTab1.TabVisible(4) = True
        SSTab1.TabVisible(5) = True
        Dim iAux As Short
        If SSTab1.TabVisible(0) = True Then
            iAux = 0
            ' Companies load first because the filial, lotação, GPS and cargo queries read
            ' lstDados(0)'s selection.
            Call sCarregaDados(iAux)
        End If
        If SSTab1.TabVisible(1) Then
            iAux = 1
            Call sCarregaDados(iAux)
        End If
        If SSTab1.TabVisible(2) Then
            iAux = 2
            Call sCarregaDados(iAux)
        End If
        If SSTab1.TabVisible(3) Then
            iAux = 3
            Call sCarregaDados(iAux)
        End If
        If SSTab1.TabVisible(4) Then
            iAux = 4
            Call sCarregaDados(iAux)
        End If
        If SSTab1.TabVisible(5) Then
            iAux = 5
            Call sCarregaDados(iAux)
        End If
        ' The default competência is the current year and month in yyyy/mm form.
        mskData.Text = VB6Methods.Format6(CStr(Year(Today)) & "/" & CStr(Month(Today)), "yyyy/mm", 0, 0)
    End Sub

    ''' <summary>
    ''' Shows the hourglass and then restores the default cursor; nothing else runs on unload.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Only a click on the company list (0) triggers work: it reloads filial, lotação, GPS and
    ''' cargo because those queries depend on the selected companies. Tipo de pessoa does not depend
    ''' on company.
    ''' </summary>
    Private Sub lstDados_Click(ByRef Index As Short)
        Select Case Index
            Case 0 ' Empresa
                If SSTab1.TabVisible(1) Then Call sCarregaDados(1)
                If SSTab1.TabVisible(2) Then Call sCarregaDados(2)
                If SSTab1.TabVisible(3) Then Call sCarregaDados(3)
                If SSTab1.TabVisible(5) Then Call sCarregaDados(5)
        End Select
    End Sub

    ''' <summary>
    ''' Picklist errors go to the shared handler, and the cursor is restored in case it was left as
    ''' an hourglass.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Fills lstDados(pIndex) from its table. Each item's text format is the exact one sImprime
    ''' parses back, so a format change here must be matched there. The recordset is closed at Sai
    ''' on every path.
    ''' </summary>
    Private Sub sCarregaDados(ByRef pIndex As Short)
        Dim rs As ADODB.Recordset
        On Error GoTo Trata_Erro

        Dim iAux As Short
        Dim iRetorno As Short
        Dim sEmpresa As String = ""
        Dim sLotacao As String = ""
        Dim sSql As String = ""
        Dim sCodEmpresa As String = ""

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Select Case pIndex
            Case 0 ' Empresas
                CR_sCarregaEmpresasLstBox(lstDados(pIndex), HSIS.UsrNome, HSIS.UsrNivel, HSIS.CodEmpresa)

            Case 1 ' Filiais

                sSql = "SELECT filCodEmpresa, filNroFilial, filNomeFilial"
                sSql = sSql & " FROM "
                sSql = sSql & "FILIAL"
                ' Only filiais whose filHabilitado is 0 or null are listed.
                sSql = sSql & " WHERE (filHabilitado = 0 OR filHabilitado Is Null)"

                '=== Verificando se a Empresa foi ou nao selecionada ===
                If SSTab1.TabVisible(0) = False Then
                    sSql = sSql & " AND filCodEmpresa ='" & HSIS.CodEmpresa & "'"
                Else
                    ' With no company selected, no company filter is added and filiais of every
                    ' company are listed.
                    If lstDados(0).SelCount > 0 Then
                        sSql = sSql & " AND "
                        sSql = sSql & " filCodEmpresa IN ("
                        For iAux = 0 To lstDados(0).ListCount - 1
                            If lstDados(0).Selected(iAux) Then
                                ' Same parsing as sImprime: the code is the text before the first
                                ' hyphen, trimmed and quoted.
                                sEmpresa = sEmpresa & "'" & Trim(Mid(lstDados(0).List(iAux), 1, InStr(1, lstDados(0).List(iAux), "-") - 1)) & "',"
                            End If
                        Next
                        sEmpresa = VB.Left(sEmpresa, VB6Methods.Len6(sEmpresa) - 1)
                        sSql = sSql & sEmpresa
                        sSql = sSql & ")"
                    End If
                End If
                sSql = sSql & " ORDER BY "
                sSql = sSql & "filCodEmpresa ASC, filNroFilial ASC"
                rs = HSIS.BDConexao.Execute(sSql)
                lstDados(pIndex).Clear()
                Do While Not (rs.EOF)
                    ' Item text is company, right-adjusted filial number and name, separated by "
                    ' - "; sImprime reads the filial from the text after the first hyphen.
                    lstDados(pIndex).AddItem(rs.Fields("filCodEmpresa").Value & " - " & oLib.CR_fAjustaDireita(CStr(rs.Fields("filNroFilial").Value), 4, "") & " - " & rs.Fields("filNomeFilial").Value, -1)
                    ' ItemData holds the numeric filial, but sImprime parses the number from the
                    ' text instead.
                    lstDados(pIndex).ItemData(lstDados(pIndex).NewIndex) = CInt(rs.Fields("filNroFilial").Value)
                    rs.MoveNext()
                Loop


            Case 2 ' Lotações
                '=== Verificando se a Empresa foi ou nao selecionada ===
                If P_EmpLotac = "000" Then
                    sCodEmpresa = "'000'"
                Else
                    If SSTab1.TabVisible(0) = False Then
                        sCodEmpresa = "'" & HSIS.CodEmpresa & "'"
                    Else
                        If lstDados(0).SelCount > 0 Then
                            For iAux = 0 To lstDados(0).ListCount - 1
                                If lstDados(0).Selected(iAux) Then
                                    sCodEmpresa = sCodEmpresa & "'" & Trim(Mid(lstDados(0).List(iAux), 1, InStr(1, lstDados(0).List(iAux), "-") - 1)) & "',"
                                End If
                            Next
                            sCodEmpresa = VB.Left(sCodEmpresa, VB6Methods.Len6(sCodEmpresa) - 1)
                            sSql = sSql & sCodEmpresa
                            sSql = sSql & ")"
                        End If
                    End If
                End If
                ' With no company chosen in the list, lotações fall back to the session company.
                If sCodEmpresa = "" Then
                    sCodEmpresa = "'" & HSIS.CodEmpresa & "'"
                End If
                ' The query text is started fresh here, so only sCodEmpresa from the block above
                ' reaches the final SQL.
                sSql = "SELECT lotCodLotacao, lotDenominacao"
                sSql = sSql & " FROM "
                sSql = sSql & "LOTACAO"
                sSql = sSql & " WHERE "
                sSql = sSql & "lotCodEmpresa IN (" & sCodEmpresa & ")"
                sSql = sSql & " ORDER BY "
                sSql = sSql & "lotCodEmpresa ASC, lotCodLotacao ASC"
                rs = HSIS.BDConexao.Execute(sSql)
                lstDados(pIndex).Clear()
                Do While Not (rs.EOF)
                    ' The code is padded or cut to exactly 17 characters so that sImprime can
                    ' recover it with Left(…, 17).
                    lstDados(pIndex).AddItem(VB.Left(rs.Fields("lotCodlotacao").Value & Space(17), 17) & " - " & rs.Fields("lotDenominacao").Value, -1)
                    rs.MoveNext()
                Loop

            Case 3 ' GPS
                ' DISTINCT collapses repeated company/GPS/name rows into one list entry.
                sSql = "SELECT DISTINCT grpCodEmpresa, grpCodGRPS, grpDenominacao"
                sSql = sSql & " FROM "
                sSql = sSql & "GPRS"
                '=== Verificando se a Empresa foi ou nao selecionada ===
                If SSTab1.TabVisible(0) = False Then
                    sSql = sSql & " WHERE "
                    sSql = sSql & "grpCodEmpresa ='" & HSIS.CodEmpresa & "'"
                Else
                    ' With no company selected, no WHERE clause is added and GPS entries of all
                    ' companies are listed.
                    If lstDados(0).SelCount > 0 Then
                        sSql = sSql & " WHERE "
                        sSql = sSql & "grpCodEmpresa IN ("
                        For iAux = 0 To lstDados(0).ListCount - 1
                            If lstDados(0).Selected(iAux) Then
                                sEmpresa = sEmpresa & "'" & Trim(Mid(lstDados(0).List(iAux), 1, InStr(1, lstDados(0).List(iAux), "-") - 1)) & "',"
                            End If
                        Next
                        sEmpresa = VB.Left(sEmpresa, VB6Methods.Len6(sEmpresa) - 1)
                        sSql = sSql & sEmpresa
                        sSql = sSql & ")"
                    End If
                End If
                sSql = sSql & " ORDER BY "
                sSql = sSql & "grpCodEmpresa ASC, grpCodGRPS ASC"
                rs = HSIS.BDConexao.Execute(sSql)
                lstDados(pIndex).Clear()
                Do While Not (rs.EOF)
                    ' Same layout as the filial list, so sImprime parses both the same way.
                    lstDados(pIndex).AddItem(rs.Fields("grpCodEmpresa").Value & " - " & oLib.CR_fAjustaDireita(CStr(rs.Fields("grpCodGRPS").Value), 4, "") & " - " & rs.Fields("grpDenominacao").Value, -1)
                    lstDados(pIndex).ItemData(lstDados(pIndex).NewIndex) = CInt(rs.Fields("grpCodGRPS").Value)
                    rs.MoveNext()
                Loop

            Case 4 ' Tipo Pessoa
                ' Tipo de pessoa has no company filter; the list is the whole table.
                sSql = "SELECT tppCodTipoPessoa, tppDenominacao"
                sSql = sSql & " FROM "
                sSql = sSql & "TIPO_PESSOA"
                sSql = sSql & " ORDER BY "
                sSql = sSql & "tppCodTipoPessoa ASC"
                rs = HSIS.BDConexao.Execute(sSql)
                lstDados(pIndex).Clear()
                Do While Not (rs.EOF)
                    lstDados(pIndex).AddItem(rs.Fields("tppCodTipoPessoa").Value & " - " & rs.Fields("tppDenominacao").Value, -1)
                    rs.MoveNext()
                Loop

            Case 5 ' Cargo
                ' P_EmpCargo plays the same role for cargos that P_EmpLotac plays for lotações:
                ' "000" forces company '000'.
                If P_EmpCargo = "000" Then
                    sCodEmpresa = "'000'"
                Else
                    If SSTab1.TabVisible(0) = False Then
                        sCodEmpresa = "'" & HSIS.CodEmpresa & "'"
                    Else
                        If lstDados(0).SelCount > 0 Then
                            For iAux = 0 To lstDados(0).ListCount - 1
                                If lstDados(0).Selected(iAux) Then
                                    sCodEmpresa = sCodEmpresa & "'" & Trim(Mid(lstDados(0).List(iAux), 1, InStr(1, lstDados(0).List(iAux), "-") - 1)) & "',"
                                End If
                            Next
                            sCodEmpresa = VB.Left(sCodEmpresa, VB6Methods.Len6(sCodEmpresa) - 1)
                            sSql = sSql & sCodEmpresa
                            sSql = sSql & ")"
                        End If
                    End If
                End If
                ' An empty company selection falls back to the session company.
                If sCodEmpresa = "" Then
                    sCodEmpresa = "'" & HSIS.CodEmpresa & "'"
                End If
                sSql = "SELECT CodCargo, Denominacao"
                sSql = sSql & " FROM "
                sSql = sSql & "CES_CARGO"
                sSql = sSql & " WHERE "
                sSql = sSql & "CodEmpresa IN (" & sCodEmpresa & ")"
                sSql = sSql & " ORDER BY "
                sSql = sSql & "CodEmpresa ASC, CodCargo ASC"
                rs = HSIS.BDConexao.Execute(sSql)
                lstDados(pIndex).Clear()
                Do While Not (rs.EOF)
                    ' The 8-character padding of the cargo code matches the Left(…, 8) in
                    ' sImprime.
                    lstDados(pIndex).AddItem(VB.Left(rs.Fields("CodCargo").Value & Space(8), 8) & " - " & rs.Fields("Denominacao").Value, -1)
                    rs.MoveNext()
                Loop

        End Select
Sai:
        If Not (rs Is Nothing) Then rs.Close()
        rs = Nothing
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        ' Any load error goes to the shared handler; vbIgnore continues after the failing
        ' statement, any other answer jumps to cleanup.
        iRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Sub: sCarregaDados")
        If iRetorno = vbIgnore Then
            Resume Next
        End If
        Resume Sai
        Resume
    End Sub

    ''' <summary>
    ''' Sets every item of pList to pSel and then selects the first item, if any. The list stays
    ''' hidden while items change so it is shown once in its final state.
    ''' </summary>
    Public Sub sMarcaDesmarcaTodos(ByRef pList As VBLibrary.VB6CheckedListBox, ByRef pSel As Boolean)
        Dim gL As Short
        pList.Visible = False
        For gL = 0 To pList.ListCount - 1
            pList.Selected(gL) = pSel
        Next
        pList.Visible = True
        If pList.ListCount > 0 Then pList.ListIndex = 0
    End Sub
End Class
