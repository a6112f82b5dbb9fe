' Generates and prints occupational health certificate (ASO) data for the people matching the
' filters on the form: branch, person type, matrícula, lotação, cargo, medical exam and dates.
' Filters are filled by typing or through the shared pick list PL1, whose result comes back in
' PL1_Change. On print, sImprime walks the oSauASO person cursor and, for each person, calls
' GravaReg to write type 1 rows from oSauLtCrg, type 2 rows from oSauMpRsc and type 3 rows from
' oExMdPes, all tagged with one random batch number. It then runs a report filtered on that
' number. Form_Load must run first because it connects the four data objects, and the batch is
' deleted before the next print and on unload.
Imports System.Math, ADODB
Partial Friend Class f76AtestSauOcupNew
    Inherits VBLibrary.VB6Form
    Dim oSauASO As New oSauASO
    Dim oSauMpRsc As New o76SauMapaRiscoNew
    Dim oSauLtCrg As New o76SauLotacCargo
    Dim oExMdPes As New oSauExmPessNew
    Dim lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Structure level returned by pick list 2 (Estrutura Lotação); sImprime turns it into the
    ''' number of leading lotação characters used as a filter.
    ''' </summary>
    Dim iNroPrm As Short
    ''' <summary>
    ''' Grouping code for the person type chosen in cbTpPess, empty when the combo text has no dash;
    ''' passed to every matrícula lookup and to pick list 4.
    ''' </summary>
    Dim sCodAgrupMatr As String = ""
    ''' <summary>
    ''' Person code resolved from the typed or picked matrícula; a negative value from
    ''' CR_fGetMatrOuPessoa means the matrícula was not found.
    ''' </summary>
    Dim lCodPessoa As Integer
    ''' <summary>
    ''' Mask and format pairs filled by CR_fGetMascEdicao in sImprime; only the format strings are
    ''' turned into masks passed to the report.
    ''' </summary>
    Dim DocIdentmask As String = ""
    Dim DocIdentFormat As String = ""
    Dim CgcFormat As String = ""
    Dim CgcMask As String = ""
    Dim CeiMask As String = ""
    Dim CEIFormat As String = ""
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Batch number of the rows currently written for printing, 0 when none exist. It tags each row
    ''' in GravaReg, filters the report, and identifies the batch to delete before the next print
    ''' and on unload.
    ''' </summary>
    Dim iVarImp As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_004, cmdPLst_003, cmdPLst_002, cmdPLst_001, cmdPLst_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub cbTpPess_Click() Handles cbTpPess.Click
        Dim iRet As Short
        Dim sCodTP As String = ""
        On Error GoTo Trata_Erro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' InStr gives 0 when there is no dash; otherwise the text before the first dash is the
        ' type code, e.g. an entry '01-Description' gives '01'.
        iRet = InStr(Me.cbTpPess.Text, "-")
        If Not iRet > 0 Then
            Me.sCodAgrupMatr = ""
        Else
            sCodTP = Microsoft.VisualBasic.Left(Me.cbTpPess.Text, iRet - 1)
            iRet = oFAD.CR_fGetAgrupMatricula(sCodTP, sCodAgrupMatr)
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        iRet = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Sets up the shared pick list PL1 for the clicked button and opens it; the same Index comes
    ''' back to PL1_Change, which fills the matching fields.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim iRet As Short
        Dim sSql As String = "", sModVinc As String
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.PL1.DBClasse = HSIS.BDClasse
        Me.PL1.DBConexao = HSIS.BDConexao
        Me.PL1.Indice = Index
        Select Case Index
            Case 0
                'Lotacao
                If Me.cbFilial.Text = "TODAS" Then
                    iRet = oErr.CR_Msg(577, 16, "Crítica")
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    Exit Sub
                End If
                Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.plMatricLotacao
                Me.PL1.Titulo = "Lotação"
                Me.PL1.CodEmpresa = HSIS.CodEmpresa
                Me.PL1.NroFilial = Me.cbFilial.Text
                Me.PL1.Restricao = oModObj.CR_TipoRestricao
                Me.PL1.UserGrupo = HSIS.UsrNivel
                Me.PL1.UserID = HSIS.UsrNome
            Case 1
                'Exame Medico
                Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.plNormal
                Me.PL1.Titulo = "Exames Médicos"
                Me.PL1.Campo1 = "exmCodExameMedico"
                Me.PL1.Campo2 = "exmDenominacao"
                ' From pack level 24 on, only exams with exmHabilitado 0 or null are offered;
                ' below that every exam of the company is listed.
                If oModObj.fGetNroPackAtual() >= 24 Then
                    Me.PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & P_EmpExMed & "' AND (exmHabilitado = 0 OR exmHabilitado Is Null)"
                Else
                    Me.PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & P_EmpExMed & "'"
                End If
                Me.PL1.SqlOrdCod = "ORDER BY exmCodExameMedico ASC"
            Case 2
                'Estrutura Lotacao
                Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.plNormal
                Me.PL1.Titulo = "Estrutura Lotação"
                Me.PL1.Campo1 = "eslLotacaoNroSeql"
                Me.PL1.Campo2 = "eslLotacaoDenominacao"
                Me.PL1.Sql = "ESTRUTURA_LOTACAO"
                Me.PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"
            Case 3
                'Cargo
                Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.plNormal
                Me.PL1.Titulo = "Cargos"
                Me.PL1.Campo1 = "CodCargo"
                Me.PL1.Campo2 = "Denominacao"
                Me.PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & P_EmpCargo & "' AND Habilitado=0"
                ' When cargo codes are numeric they are ordered as numbers, so 10 sorts after 9
                ' rather than between 1 and 2. The conversion expression depends on HSIS.BDClasse,
                ' and TO_NUMBER is used for class 1 and for any class not listed.
                If oModObj.CR_f76CodCargoNumerico() Then
                    If HSIS.BDClasse = 0 Then
                        Me.PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
                    ElseIf HSIS.BDClasse = 1 Then
                        Me.PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    ElseIf HSIS.BDClasse = 2 Or HSIS.BDClasse = 3 Or HSIS.BDClasse = 4 Then
                        Me.PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
                    Else
                        Me.PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    End If
                Else
                    Me.PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
                End If
                Me.PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
            Case 4
                'Matricula
                Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.plMatriculas
                Me.PL1.Titulo = "Matrículas"
                Me.PL1.ModoSituacao = CRPLst80.crEnumPLModoSituacao.plSituMatr
                Me.PL1.PermiteSelecao = True
                Me.PL1.CodEmpresa = HSIS.CodEmpresa
                ' The matrícula list is narrowed by the grouping from cbTpPess, so choosing a
                ' person type first changes what is offered.
                Me.PL1.CodAgrupMatriculas = sCodAgrupMatr
                Me.PL1.NroFilial = Me.cbFilial.Text
                Me.PL1.Restricao = oModObj.CR_TipoRestricao
                Me.PL1.UserGrupo = HSIS.UsrNivel
                Me.PL1.UserID = HSIS.UsrNome
            Case 5
                'Medico
                Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.plNormal
                Me.PL1.Titulo = "Médicos"
                Me.PL1.Campo1 = "smdCodMedico"
                Me.PL1.Campo2 = "smdNomeMedico"
                sModVinc = "SAU_MEDICO WHERE smdCodEmpresa='" & P_EmpExMed & "'"
                Me.PL1.Sql = sModVinc
                Me.PL1.SqlOrdCod = "ORDER BY smdCodMedico ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY smdNomeMedico ASC"
        End Select
        Me.PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Validates the filters, generates the batch for every person the oSauASO cursor returns, then
    ''' prints it. A validation failure returns before any row is touched; once the audit entry is
    ''' made, an early stop goes through Sai_Sub so the mouse pointer is restored.
    ''' </summary>
    Private Sub sImprime()
        Dim iRet As Short
        Dim iLeitura As Short, iQtRegProc As Integer
        Dim iNroQbr As Short, nPosLot() As Short, iNroPosLot As Short
        Dim iQt As Single, iPos As Integer
        Dim iCont As Short, iFil As Short, iQbr As Short, iCrg As Short
        Dim vCodCargo As Object = Nothing, iNroReg As Short
        Dim vData As Object = Nothing
        Dim iCont1 As Short
        Dim mIdent As String = "", mCgc As String = "", mCei As String = "", sNomeSub As String = ""

        On Error GoTo Trata_Erro
        ' A typed matrícula is checked again here with the same rules as Enter in txNroMatric, so
        ' lCodPessoa is current even if Enter was never pressed.
        If Trim(Me.txNroMatric.Text) <> "" Then
            If (P_InsNumMatr <> CRModObj.TipoInsercaoNumMatricula.Automatica) And Me.cbFilial.Text = "TODAS" Then
                iRet = oErr.CR_Msg(134, 64, "Crítica")
                Me.lblExibeNome.Caption = ""
                Me.cbFilial.SetFocus()
                Exit Sub
            End If
            If Me.cbTpPess.Text = "TODOS" Then
                iRet = oErr.CR_Msg(264, 64, "Crítica")
                Me.lblExibeNome.Caption = ""
                Me.cbTpPess.SetFocus()
                Exit Sub
            End If
            If Not VBLibrary.VB6Methods.IsNumeric6(Trim(Me.txNroMatric.Text)) Then
                iRet = oErr.CR_Msg(24, 64, "Crítica")
                Me.lblExibeNome.Caption = ""
                Me.txNroMatric.SetFocus()
                Exit Sub
            End If

            lCodPessoa = oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, If(P_InsNumMatr = CRModObj.TipoInsercaoNumMatricula.Automatica, 0, Val(Me.cbFilial.Text)), sCodAgrupMatr, 0, Me.txNroMatric.Text, CRModObj.TipoBusPessoaOuMatricula.Matricula, 2)
            If lCodPessoa < 0 Then
                iRet = oErr.CR_Msg(128, 16, "Matrícula")
                Me.lblExibeNome.Caption = ""
                Me.txNroMatric.SetFocus()
                Exit Sub
            End If
            Me.lblExibeNome.Caption = oModObj.CR_fGetNomePessoa(lCodPessoa)
        End If

        ' A lotação filter needs a structure level from pick list 2; iNroPosLot becomes the prefix
        ' length for that level.
        If Trim(Me.txCodLotacao.Text) <> "" Then
            If Trim(Me.txSubDvLot.Text) = "" Then
                iRet = oErr.CR_Msg(449, 64, "Crítica")
                Me.cmdPLst(2).SetFocus()
                Exit Sub
            Else
                iNroPosLot = oModObj.CR_f76LotacaoNroPosicoes(iNroPrm)
            End If
        End If

        If Trim(Me.txCodExameMedico.Text) = "" Then
            iRet = oErr.CR_Msg(24, 16, "Crítica") 'Numérico
            Me.cmdPLst(1).SetFocus()
            Exit Sub
        Else
            If Not VBLibrary.VB6Methods.IsDate6(Me.txeData.FormattedText) Then
                iRet = oErr.CR_Msg(22, 16, "Crítica")
                Me.txeData.SetFocus()
                Exit Sub
            End If
        End If
        ' A blank day count becomes 0, which in the exam loop keeps only the exam matching the
        ' chosen code and date.
        If Trim(Me.txNroDias.Text) = "" Then
            Me.txNroDias.Text = 0
        End If
        If Not VBLibrary.VB6Methods.IsNumeric6(Trim(Me.txNroDias.Text)) Then
            iRet = oErr.CR_Msg(24, 64, "Crítica") 'Numérico
            Me.txNroDias.SetFocus()
            Exit Sub
        End If
        If Not VBLibrary.VB6Methods.IsDate6(Me.txeDataEmissao.FormattedText) Then
            iRet = oErr.CR_Msg(22, 16, "Crítica")
            Me.txeDataEmissao.SetFocus()
            Exit Sub
        End If
        ' The three masks are read before any work; a positive return stops printing with a mask
        ' message.
        If oModObj.CR_fGetMascEdicao(13, "global", DocIdentmask, DocIdentFormat) > 0 Then
            iRet = oErr.CR_Msg(34, 16, "Crítica")
            Exit Sub
        End If
        If oModObj.CR_fGetMascEdicao(4, "global", CgcMask, CgcFormat) > 0 Then
            iRet = oErr.CR_Msg(30, 16, "Crítica")
            Exit Sub
        End If
        If oModObj.CR_fGetMascEdicao(5, "global", CeiMask, CEIFormat) > 0 Then
            iRet = oErr.CR_Msg(31, 16, "Crítica")
            Exit Sub
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        oAudit.CR_Registra("Atestado de Saúde Ocupacional: ")

        ' Start of the look-back window: the exam date minus txNroDias days, e.g. 30 days back
        ' from day 31 of a month is day 1.
        vData = VBLibrary.VB6VariantMethods.DateAdd6("d", Val(Me.txNroDias.Text) * -1, Me.txeData.FormattedText)
        ' With no lotação levels there is nothing to match functions and risks against, so
        ' printing stops.
        iNroQbr = oModObj.CR_f76LotacaoNroQuebras()
        If iNroQbr = 0 Then
            iRet = oErr.CR_Msg(606, 16, "Crítica")
            GoTo Sai_Sub
        End If
        ' Index 0 is not used. Levels are stored deepest first: with two levels of 2 and 4
        ' characters, nPosLot(1) = 4 and nPosLot(2) = 2, so a lotação 010203 is matched as 0102
        ' and then as 01.
        ReDim nPosLot(iNroQbr)
        For iCont = 1 To iNroQbr
            nPosLot(iCont) = oModObj.CR_f76LotacaoNroPosicoes(iNroQbr - iCont + 1)
        Next

        ' The previous batch is deleted first, so the form keeps at most one batch at a time.
        If iVarImp <> 0 Then
            With oSauASO
                .CodEmpresa = HSIS.CodEmpresa
                .NroReg = iVarImp
                .ExcluiImpressao()
            End With
            iVarImp = 0
        End If
        ' New batch number from 1 to 10000: Rnd is below 1, so Int(10000 * Rnd()) runs from 0 to
        ' 9999.
        iVarImp = Int(10000 * Rnd()) + 1

        With oSauASO
            .CodEmpresa = HSIS.CodEmpresa
            If Me.cbFilial.Text = "TODAS" Then
                .NroFilial = 0
            Else
                .NroFilial = Me.cbFilial.Text
            End If
            If Trim(Me.txNroMatric.Text) <> "" Then
                .CodPessoa = lCodPessoa
            Else
                .CodPessoa = 0
            End If
            If Trim(Me.txCodLotacao.Text) <> "" Then
                .CodLotac = Me.txCodLotacao.Text
                .nroPosLot = iNroPosLot
            Else
                .CodLotac = ""
                .nroPosLot = 0
            End If
            .CodExameMedico = Me.txCodExameMedico.Text
            .DataExame = Me.txeData.FormattedText
            ' The count uses the same filters as the cursor opened below and only drives the
            ' progress bar.
            iQtRegProc = .NroRegistros()
        End With
        ' No matching person means no rows and no report.
        If iQtRegProc = 0 Then
            GoTo Sai_Sub
        End If
        ' Percent per person, e.g. 40 people give 2.5, so the bar shows 25 after 10 people.
        iQt = 100 / iQtRegProc
        iPos = 0

        ' The filters are set again before MontaSet so the cursor covers the same people as the
        ' count.
        With oSauASO
            .CodEmpresa = HSIS.CodEmpresa
            If Me.cbFilial.Text = "TODAS" Then
                .NroFilial = 0
            Else
                .NroFilial = Me.cbFilial.Text
            End If
            If Trim(Me.txNroMatric.Text) <> "" Then
                .CodPessoa = lCodPessoa
            Else
                .CodPessoa = 0
            End If
            If Trim(Me.txCodLotacao.Text) <> "" Then
                .CodLotac = Me.txCodLotacao.Text
                .nroPosLot = iNroPosLot
            Else
                .CodLotac = ""
                .nroPosLot = 0
            End If
            .CodExameMedico = Me.txCodExameMedico.Text
            .DataExame = Me.txeData.FormattedText
            .MontaSet()
        End With
        iRet = CR_fSetProgresso("Atestado de Saúde Ocupacional", 0, "Inicializando...", "", 0)

        ' One pass per person; the loop ends when Retorno is no longer 0.
        Do While oSauASO.Retorno = 0
            With oSauASO
                .CodEmpresa = HSIS.CodEmpresa
                .CodPessoa = oSauASO.CodPessoa
                .ExcluiPessoa()
            End With
            ' The row type is per person, so the blank risk row below is not skipped for a
            ' person because the one before ended on a risk row.
            iNroReg = 0
            ' Person's current cargo. With a cargo filter, people with another cargo skip all rows
            ' but still advance the progress bar.
            vCodCargo = oModObj.CR_f76GetCodCargoPessoa(oSauASO.CodPessoa)
            If Me.txCodCargo.Text <> "" Then
                If Me.txCodCargo.Text <> vCodCargo Then
                    GoTo Prox_ASO
                End If
            End If
            'Lotação/Cargo
            iLeitura = 0
            With oSauLtCrg
                .CodEmpresa = HSIS.CodEmpresa
                ' Functions are read for the person's branch and then for branch 0, and inside
                ' each for every lotação prefix from longest to shortest.
                For iFil = 1 To 2
                    If iFil = 1 Then
                        .NroFilial = oSauASO.NroFilial
                    Else
                        .NroFilial = 0
                    End If
                    For iQbr = 1 To iNroQbr
                        With oSauLtCrg
                            .CodLotacao = Microsoft.VisualBasic.Left(oSauASO.CodLotacao, nPosLot(iQbr))
                            .CodCargo = vCodCargo
                            .TotalSet = False
                            .MontaSet(P_EmpLotac, P_EmpCargo)
                        End With
                        ' Each row found becomes a type 1 row, and iNroReg records that type as
                        ' the last one written.
                        While oSauLtCrg.Retorno = 0
                            iNroReg = 1
                            Call GravaReg(iLeitura, iNroReg)
                            oSauLtCrg.LeProximo()
                        End While
                    Next
                Next
            End With
            'Mapa de Riscos
            With oSauMpRsc
                .CodEmpresa = HSIS.CodEmpresa
                For iFil = 1 To 2
                    If iFil = 1 Then
                        .NroFilial = oSauASO.NroFilial
                    Else
                        .NroFilial = 0
                    End If
                    For iQbr = 1 To iNroQbr
                        oSauMpRsc.CodLotacao = Microsoft.VisualBasic.Left(oSauASO.CodLotacao, nPosLot(iQbr))
                        ' For each branch and prefix, risks are read twice: for the person's cargo
                        ' and for cargo '0'.
                        For iCrg = 1 To 2
                            With oSauMpRsc
                                .CodCargo = If(iCrg = 1, vCodCargo, "0")
                                .TotalSet = False
                                .ExclExRsc = 1
                                .MontaSet(P_EmpLotac, P_EmpExMed)
                            End With
                            While oSauMpRsc.Retorno = 0
                                With oSauMpRsc
                                    ' Risks with GerRiscoEliminado or GerRiscoIntASO set to 1 are
                                    ' not written.
                                    If .GerRiscoEliminado = 1 Then
                                        GoTo Prox_Risco
                                    End If
                                    If .GerRiscoIntASO = 1 Then
                                        GoTo Prox_Risco
                                    End If
                                    iNroReg = 2
                                    Call GravaReg(iLeitura, iNroReg)
                                End With
Prox_Risco:
                                oSauMpRsc.LeProximo()
                            End While
                        Next
                    Next
                Next
            End With
            ' iNroReg holds the type of the last row written for this person, so any value but 2
            ' means no risk was written. A type 2 row with group and risk 0 is then written, which
            ' GravaReg stores with an empty denomination.
            If iNroReg <> 2 Then
                oSauMpRsc.CodGrupoRisco = 0
                oSauMpRsc.CodRisco = 0
                iNroReg = 2
                Call GravaReg(iLeitura, iNroReg)
            End If
            'Exames Complementares
            With oExMdPes
                .CodPessoa = oSauASO.CodPessoa
                .MontaSet(P_EmpExMed, "", 0, 0)
            End With
            ' Complementary exams of the person; each one that passes every check below becomes a
            ' type 3 row.
            Do While oExMdPes.Retorno = 0
                With oExMdPes
                    ' Exams with TipoExame 1 are never written as complementary exams.
                    If oExMdPes.TipoExame = 1 Then
                        GoTo Prox_Exame
                    End If
                    ' Exams linked to GHE/cargos are kept only when the check for the person's
                    ' cargo succeeds; O_Opcoes.TipoGHE chooses which of the two checks is run.
                    If oExMdPes.ExmASOVincGHECargos = 1 Then
                        'Tratamento de Vínculo com GHE/Cargos
                        If O_SAU.O_Opcoes.TipoGHE = CRModObj.TipoGHE.GHE Then
                            '1 - GHE
                            If Not CBool(oModObj.CR_f77VerifExameGHECargos(P_EmpExMed, oExMdPes.CodExameMedico, P_EmpCargo, vCodCargo)) Then
                                GoTo Prox_Exame
                            End If
                        Else
                            If Not CBool(oModObj.CR_f77VerifExameGHECargosLot(P_EmpExMed, oExMdPes.CodExameMedico, P_EmpCargo, vCodCargo)) Then
                                GoTo Prox_Exame
                            End If
                        End If
                    End If
                    ' With a day count, dates are compared as yyyy/mm/dd strings, which sort in
                    ' date order. An exam passes when it falls from vData through the chosen exam
                    ' date, both ends included.
                    If Val(Me.txNroDias.Text) <> 0 Then
                        If VBLibrary.VB6Methods.Format6(oExMdPes.DataExame, "yyyy/mm/dd", 0, 0) < VBLibrary.VB6Methods.Format6(vData, "yyyy/mm/dd", 0, 0) Then
                            GoTo Prox_Exame
                        End If
                        If VBLibrary.VB6Methods.Format6(oExMdPes.DataExame, "yyyy/mm/dd", 0, 0) > VBLibrary.VB6Methods.Format6(Me.txeData.FormattedText, "yyyy/mm/dd", 0, 0) Then
                            GoTo Prox_Exame
                        End If
                    Else
                        ' With no day count, only the chosen exam on exactly the chosen date
                        ' passes.
                        If oExMdPes.CodExameMedico <> Me.txCodExameMedico.Text Or oExMdPes.DataExame <> Me.txeData.FormattedText Then
                            GoTo Prox_Exame
                        End If
                    End If
                    iNroReg = 3
                    Call GravaReg(iLeitura, iNroReg)
                End With
Prox_Exame:
                oExMdPes.LeProximo()
            Loop
            If HSIS.CustomID = "CST0080" Then
                'Exame de Recenas dos Mapas de Risco
                'Gera Reg Tipo 3, utilizado para verificar se o ASO é válido ou não.
                'Se não gravar esse registro, achando um registro com o CodExameMedico igual a 00, o ASO é inutilizado
                If iNroReg <> 3 Then
                    oExMdPes.CodExameMedico = "00"
                    iNroReg = 3
                    Call GravaReg(iLeitura, iNroReg)
                End If
            End If
' Reached for every person, including those skipped by the cargo filter, so iPos counts each
' person read.
Prox_ASO:
            iPos = iPos + 1
            iRet = CR_fSetProgresso("Atestado de Saúde Ocupacional", 1, "Emissão Ficha de Avaliação...", "", iPos * iQt)
            oSauASO.LeProximo()
        Loop
        CR_sResetProgresso()
        ' Builds the display mask from at most 30 format characters: it stops at the first space,
        ' turns '@' into 'X', drops '\' and keeps the rest, e.g. '@@@.@@@\-@' gives 'XXX.XXX-X'.
        For iCont1 = 1 To 30
            ' Past the end of a shorter format, Mid returns an empty string, which Case Else
            ' appends as nothing.
            Select Case Mid(DocIdentFormat, iCont1, 1)
                Case " "
                    Exit For
                Case "@"
                    mIdent = mIdent & "X"
                Case "\"
                Case Else
                    mIdent = mIdent & Mid(DocIdentFormat, iCont1, 1)
            End Select
        Next
        ' Mascara Para o CGC
        For iCont1 = 1 To 30
            Select Case Mid(CgcFormat, iCont1, 1)
                Case " "
                    Exit For
                Case "@"
                    mCgc = mCgc & "X"
                Case "\"
                Case Else
                    mCgc = mCgc & Mid(CgcFormat, iCont1, 1)
            End Select
        Next
        ' Mascara Para o CEI
        For iCont1 = 1 To 30
            Select Case Mid(CEIFormat, iCont1, 1)
                Case " "
                    Exit For
                Case "@"
                    mCei = mCei & "X"
                Case "\"
                Case Else
                    mCei = mCei & Mid(CEIFormat, iCont1, 1)
            End Select
        Next
        ' Logs on the main report first, then each subreport in the loop below, with the same
        ' connection data.
        Report1.SubreportToChange = ""
        Call Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' Only this batch's rows are printed: the company plus asoNroReg equal to iVarImp.
        Report1.SelectionFormula = "{SAU_ASO.asoCodEmpresa}='" & HSIS.CodEmpresa & "' AND {SAU_ASO.asoNroReg}=" & iVarImp
        ' Formula slots 0 to 4 carry the emission date, the three masks and the UsoCadFuncoes
        ' flag.
        Call Report1.SetFormula("DtAtual= '" & Me.txeDataEmissao.FormattedText & "'", 0)
        Call Report1.SetFormula("MaskImpIdentidade= '" & mIdent & "'", 1)
        Call Report1.SetFormula("maskImpFilial= '" & mCgc & "'", 2)
        Call Report1.SetFormula("maskImpCEI= '" & mCei & "'", 3)

        ' UsoCadFuncoes is 1 when CadastroFuncoes is on and 2 otherwise.
        If O_SAU.O_Opcoes.CadastroFuncoes = 1 Then
            Call Report1.SetFormula("UsoCadFuncoes= 1", 4)
        Else
            Call Report1.SetFormula("UsoCadFuncoes= 2", 4)
        End If

        ' The customer ID chooses between two report files.
        If HSIS.CustomID = "CST0080" Then
            Report1.ReportFileName = CR_f76MontaNomeExterno("rorasc", False, 0)
        Else
            Report1.ReportFileName = CR_f76MontaNomeExterno("roraso", False, 0)
        End If
        Dim nSubRel As Short = Report1.GetNSubreports()
        For iCont1 = 0 To nSubRel - 1
            sNomeSub = Report1.GetNthSubreportName(iCont1)
            Report1.SubreportToChange = sNomeSub
            Call Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        Next
        ' When Action(1) returns False, the report's own CodErro and MsgErro are shown.
        If Report1.Action(1) = False Then
            iRet = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

' The batch stays in place after printing and is removed on the next print or when the form
' unloads.
Sai_Sub:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        iRet = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Emissão Ficha Avaliação")
        ' On retry, execution resumes at the statement that failed.
        If iRet = CR_ACAO.CR_RETRY Then
            Resume
        Else
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Writes one row of the current batch for the person the oSauASO cursor is on. Every
    ''' type-specific field is reset first, so values from another row type never carry over. Then
    ''' only the block for iTpReg is filled from the record the matching object is positioned on:
    ''' oSauLtCrg for 1, oSauMpRsc for 2, oExMdPes for 3. Callers must therefore call it before
    ''' LeProximo. iNroReg is the caller's counter and gains one per call.
    ''' </summary>
    Private Sub GravaReg(ByRef iNroReg As Short, ByVal iTpReg As Short)

        With oSauASO
            .CodEmpresa = HSIS.CodEmpresa
            .CodPessoa = oSauASO.CodPessoa
            .CodExameMedico = Me.txCodExameMedico.Text
            .DataExame = Me.txeData.FormattedText
            .DataAso = Me.txeDataEmissao.FormattedText
            iNroReg = iNroReg + 1
            .NroReg = iVarImp
            .TipoReg = iTpReg
            .Tipo1 = 0
            .CodFuncao = 0
            .DenomFuncao = ""
            .Tipo2 = 0
            .CodGrupoRisco = 0
            .CodRisco = 0
            .DenomRisco = ""
            .Tipo3 = 0
            .CodExameMedicoCompl = "0"
            .DenomExame = ""
            .DataExameCompl = ""

            ' Denominations are cut to 40 or 50 characters before saving.
            If iTpReg = 1 Then
                .Tipo1 = 1
                .CodFuncao = oSauLtCrg.CodFuncao
                .DenomFuncao = Microsoft.VisualBasic.Left(oSauLtCrg.DenominacaoFuncao, 40)
            ElseIf iTpReg = 2 Then
                .Tipo2 = 1
                .CodGrupoRisco = oSauMpRsc.CodGrupoRisco
                .CodRisco = oSauMpRsc.CodRisco
                ' The zero pair is the blank risk row written by sImprime when a person has no
                ' risk.
                If .CodGrupoRisco = 0 And .CodRisco = 0 Then
                    .DenomRisco = ""
                Else
                    .DenomRisco = Microsoft.VisualBasic.Left(oSauMpRsc.DenomRisco, 50)
                End If
            ElseIf iTpReg = 3 Then
                .Tipo3 = 1
                .CodExameMedicoCompl = oExMdPes.CodExameMedico
                .DenomExame = Microsoft.VisualBasic.Left(oExMdPes.Denominacao, 40)
                .DataExameCompl = oExMdPes.DataExame
                .ESprocRealizado = oExMdPes.ESProcRealizado
            End If

            ' The row is saved only when BuscaChave finds no row with its key, so reaching the
            ' same key through another branch, prefix or cargo pass does not store it twice.
            If Not .BuscaChave() Then
                .Salva(1)
            End If
            '* Grava ctrl de reg. gerador de evento Alt
            oModObj.CR_f77CtrGerEventoAlt("S-2220")
        End With

    End Sub

    ''' <summary>
    ''' Toolbar dispatch: 'SAI' closes the form and 'IMPRIME' runs sImprime; errors not handled
    ''' inside are shown here.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim iRet As Short
        On Error GoTo Trata_Err
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                Call sImprime()
        End Select
        Exit Sub
Trata_Err:
        iRet = oErr.CR_ExibeErros(Err.Number, Err.Description(), 16, "Operação", 0)
    End Sub

    ''' <summary>
    ''' Connects all four data objects before any query, which sImprime relies on.
    ''' I_ProcGeracaoAtivo is raised here and lowered in Form_Unload, so the two must stay paired.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Top = 200
        Me.Left = 2500
        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("0000001")
        With oSauLtCrg
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oExMdPes
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oSauMpRsc
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oSauASO
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        Me.lblExibeNome.Caption = ""
        Me.lblNomeLotacao.Caption = ""
        Me.lblNomeCargo.Caption = ""
        Me.lblDenomExame.Caption = ""

        iVarImp = 0
        Call oModObj.CR_sCarregaFiliais(Me.cbFilial, 0)
        Call oModObj.CR_sCarregaTpPess(Me.cbTpPess, 4)
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, Me.Caption)
        CR77Lib.I_ProcGeracaoAtivo += 1 '*** Retirar ao desabilitar no f77Move()

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored so the counter decrement at the end still runs if deleting the batch
        ' fails.
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        If iVarImp <> 0 Then
            With oSauASO
                .CodEmpresa = HSIS.CodEmpresa
                .NroReg = iVarImp
                .ExcluiImpressao()
            End With
            iVarImp = 0
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        CR77Lib.I_ProcGeracaoAtivo -= 1 '*** Retirar ao desabilitar no f77Move()
    End Sub

    ''' <summary>
    ''' Status False means the pick list returned nothing, so the fields for that Index are cleared;
    ''' index 2 keeps its values. Otherwise Retorno1 carries the code and Retorno2 the description.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = False Then
            Select Case Indice
                Case 0
                    Me.txCodLotacao.Text = ""
                    Me.lblNomeLotacao.Caption = ""
                    Me.txSubDvLot.Text = ""
                Case 1
                    Me.txCodExameMedico.Text = ""
                    Me.lblDenomExame.Caption = ""
                Case 3
                    Me.txCodCargo.Text = ""
                    Me.lblNomeCargo.Caption = ""
                Case 4
                    Me.txNroMatric.Text = ""
                    Me.lblExibeNome.Caption = ""
            End Select
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        Select Case Indice
            Case 0 'LOTACAO
                Me.txCodLotacao.Text = Me.PL1.Retorno1
                Me.lblNomeLotacao.Caption = Me.PL1.Retorno2
            Case 1
                Me.txCodExameMedico.Text = Me.PL1.Retorno1
                Me.lblDenomExame.Caption = Me.PL1.Retorno2
            Case 2
                ' For index 2, Retorno1 is the structure level kept in iNroPrm, and the
                ' description goes to txSubDvLot.
                iNroPrm = Me.PL1.Retorno1
                Me.txSubDvLot.Text = Me.PL1.Retorno2
            Case 3
                Me.txCodCargo.Text = Me.PL1.Retorno1
                Me.lblNomeCargo.Caption = Me.PL1.Retorno2
            Case 4
                Me.txNroMatric.Text = Me.PL1.Retorno1
                Me.lblExibeNome.Caption = Me.PL1.Retorno2
                ' lCodPessoa is refreshed from the picked matrícula so later steps use the same
                ' person.
                lCodPessoa = oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, If(P_InsNumMatr = CRModObj.TipoInsercaoNumMatricula.Automatica, 0, Val(Me.cbFilial.Text)), sCodAgrupMatr, 0, Me.txNroMatric.Text, CRModObj.TipoBusPessoaOuMatricula.Pessoa, 2)
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Pick list errors go to the common handler, and the pointer is reset because the pick list
    ''' was opened with the hourglass on.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Enter in the matrícula field validates branch, person type and number, then shows the
    ''' person's name or a not-found message.
    ''' </summary>
    Private Sub txNroMatric_KeyPress(ByRef KeyAscii As Short) Handles txNroMatric.KeyPress
        Dim iRet As Short
        ' Only Enter (13) triggers the lookup; other keys pass through unchanged.
        If KeyAscii = 13 Then
            If (P_InsNumMatr <> CRModObj.TipoInsercaoNumMatricula.Automatica) And Me.cbFilial.Text = "TODAS" Then
                iRet = oErr.CR_Msg(134, 64, "Crítica")
                Me.lblExibeNome.Caption = ""
                Me.cbFilial.SetFocus()
                Exit Sub
            End If
            If Me.cbTpPess.Text = "TODOS" Then
                iRet = oErr.CR_Msg(264, 64, "Crítica")
                Me.lblExibeNome.Caption = ""
                Me.cbTpPess.SetFocus()
                Exit Sub
            End If
            If Not VBLibrary.VB6Methods.IsNumeric6(Trim(Me.txNroMatric.Text)) Then
                iRet = oErr.CR_Msg(24, 64, "Crítica")
                Me.lblExibeNome.Caption = ""
                Me.txNroMatric.SetFocus()
                Exit Sub
            End If

            lCodPessoa = oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, If(P_InsNumMatr = CRModObj.TipoInsercaoNumMatricula.Automatica, 0, Val(Me.cbFilial.Text)), sCodAgrupMatr, 0, Me.txNroMatric.Text, CRModObj.TipoBusPessoaOuMatricula.Matricula, 2)
            If lCodPessoa < 0 Then
                iRet = oErr.CR_Msg(128, 16, "Matrícula")
                Me.lblExibeNome.Caption = ""
                Me.txNroMatric.SetFocus()
                Exit Sub
            End If
            Me.lblExibeNome.Caption = oModObj.CR_fGetNomePessoa(lCodPessoa)
        End If

    End Sub
End Class
