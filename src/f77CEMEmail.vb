' Screen that scans employees' medical exams and sends type 7 e-mail notices for exams that the
' person's exam lookup does not find, exams due within 45 days and exams overdue by 15 days or
' more. The combos and the shared PL1 pick list fill the filters: cbTpPess_Click sets
' sCodAgrupMatr, PL1_Change writes codes into the text boxes and the structure level into iNroPrm,
' and sEnviaEmail reads them when cmdEmail is clicked. sEnviaEmail walks the people returned by
' oSauVerifExm. For each person it tests the exams assigned to that person and the exams required
' by the person's lotação and cargo, taking due dates from age tables or from
' fRetornaDataAuxiliar. Each notice is appended to one of three arrays in CR77Email and stored at
' once as a control row, and one CR_s77EnviaEmail call at the end sends what was gathered.
Option Strict Off
Option Explicit On

Friend Class f77CEMEmail
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Filial number picked in cbFilial, 0 for the "TODAS" item. Only the lotação pick list reads
    ''' it, both as its NroFilial and as the check that a single filial was chosen. The person scan
    ''' in sEnviaEmail takes the filial from cbFilial.ItemData instead.
    ''' </summary>
    Private iNroFilial As Short
    ''' <summary>
    ''' Sequence number of the lotação structure level chosen in pick list 2, set by PL1_Change.
    ''' sEnviaEmail passes it to CR_f76LotacaoNroPosicoes to get the position count it hands to the
    ''' person filter. It stays 0 until a level is picked, and cancelling pick list 2 does not reset
    ''' it.
    ''' </summary>
    Private iNroPrm As Short

    Private sCodAgrupMatr As String = ""

    ''' <summary>
    ''' Keeps iNroFilial in step with the filial combo. The value 0 makes the lotação pick list
    ''' refuse to open.
    ''' </summary>
    Private Sub cbFilial_Click() Handles cbFilial.Click
        If cbFilial.Text = "TODAS" Then
            iNroFilial = 0
        Else
            ' Under Option Strict Off the item text is converted implicitly to Short, so every
            ' item other than "TODAS" has to read as a number. Non-numeric text or a value above
            ' 32767 raises a conversion error in this handler.
            iNroFilial = cbFilial.Text
        End If
    End Sub

    Private Sub cbTpPess_Click() Handles cbTpPess.Click
        '------------------------------------------------------------------
        ' Observacao: carrega agrupamento de tipo de pessoa para nro filial
        '------------------------------------------------------------------
        On Error GoTo L1

        ' The hourglass set here is cleared at L0, which both the normal path and the error path
        ' reach.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Cleared before the lookup, so a failed lookup or an item without a code cannot leave the
        ' grouping of the previously chosen person type in place.
        sCodAgrupMatr = ""

        Dim nRetorno As Short
        ' The code is the text before the first hyphen; an item without one ("TODOS") leaves
        ' sCodAgrupMatr empty.
        If InStr(1, cbTpPess.Text, "-") > 0 Then nRetorno = CR77Lib.oFAD.CR_fGetAgrupMatricula(Mid(cbTpPess.Text, 1, InStr(1, cbTpPess.Text, "-") - 1), sCodAgrupMatr)

L0:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' The error is reported with the procedure name, and Resume L0 then restores the pointer and
' leaves the handler.
L1:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "cbTpPess_Click")
        Resume L0
    End Sub

    ''' <summary>
    ''' The whole scan and send runs inside this click, and the form stays busy until sEnviaEmail
    ''' returns.
    ''' </summary>
    Private Sub cmdEmail_Click() Handles cmdEmail.Click
        Call sEnviaEmail()
    End Sub

    ''' <summary>
    ''' Sets up the shared PL1 pick list for the button at Index and opens it with Ativa. PL1_Change
    ''' switches on Indice with the same cases: 0 lotação, 1 exam, 2 structure level, 3 cargo. The
    ''' hourglass set here is put back by PL1_Change or PL1_TrapError, or directly on the early exit
    ''' for a missing filial.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim nRetorno As Short

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Connection, database class and index are set on each call because the four lists share
        ' the one PL1 control.
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Indice = Index
        Select Case Index
            Case 0
                '-------------------------------------
                '-- Lotação
                '-------------------------------------
                If iNroFilial = 0 Then
                    nRetorno = CR77Lib.oErr.CR_Msg(577, 16, "Crítica")
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    cbFilial.SetFocus()
                    Exit Sub
                End If

                ' This list is of the Framework type and is narrowed by company, filial,
                ' restriction type and the user's group and name, not by an SQL fragment as the
                ' other three lists are.
                PL1.Tipo = CRPLst80.crEnumTipoPickList.Framework
                PL1.Titulo = "Lotação"
                PL1.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                PL1.NroFilial = iNroFilial
                PL1.Restricao = CR77Lib.oModObj.CR_TipoRestricao
                PL1.UserGrupo = CR77LibLogin.HSIS.UsrNivel
                PL1.UserID = CR77LibLogin.HSIS.UsrNome

            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.AlfaNumerico
                PL1.Titulo = "Exames Médicos"
                PL1.Campo1 = "exmCodExameMedico"
                PL1.Campo2 = "exmDenominacao"
                nRetorno = cmbTpExame.ItemData(cmbTpExame.ListIndex)
                ' From pack 24 on, the list also keeps only exams whose exmHabilitado is 0 or
                ' null. Earlier packs get only the company and type conditions.
                If CR77Lib.oModObj.fGetNroPackAtual() >= 24 Then
                    PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa = '" & CR77Lib.P_EmpExMed & "' AND (exmHabilitado = 0 OR exmHabilitado Is Null)" & If(nRetorno <> 0, " AND exmTipoExame = " & CStr(nRetorno), "")
                Else
                    PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa = '" & CR77Lib.P_EmpExMed & "'" & If(nRetorno <> 0, " AND exmTipoExame = " & CStr(nRetorno), "")
                End If
                ' Only a code ordering is given for exams, while lists 2 and 3 also set an
                ' alphabetical one.
                PL1.SqlOrdCod = "ORDER BY exmCodExameMedico ASC"

            Case 2
                PL1.Tipo = CRPLst80.crEnumTipoPickList.AlfaNumerico
                PL1.Titulo = "Estrutura Lotação"
                PL1.Campo1 = "eslLotacaoNroSeql"
                PL1.Campo2 = "eslLotacaoDenominacao"
                ' The structure list has no WHERE clause, so every level in ESTRUTURA_LOTACAO is
                ' offered. Its Retorno1, eslLotacaoNroSeql, becomes iNroPrm.
                PL1.Sql = "ESTRUTURA_LOTACAO"
                PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
                PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"

            Case 3
                PL1.Tipo = CRPLst80.crEnumTipoPickList.AlfaNumerico
                PL1.Titulo = "Cargos"
                PL1.Campo1 = "CodCargo"
                PL1.Campo2 = "Denominacao"
                ' Only cargos of the cargo company P_EmpCargo with Habilitado = 0 are listed.
                PL1.Sql = "CES_CARGO WHERE CodEmpresa = '" & CR77Lib.P_EmpCargo & "' AND Habilitado = 0"
                ' When cargo codes are numeric, the code ordering converts them, so "10" sorts
                ' after "9" rather than before "2". Each BDClasse gets the conversion function of
                ' its SQL dialect, and TO_NUMBER is also the fallback for classes not listed.
                If CR77Lib.oModObj.CR_f76CodCargoNumerico() Then
                    Select Case CR77LibLogin.HSIS.BDClasse
                        Case 0
                            PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
                        Case 1
                            PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                        Case 2, 3, 4
                            PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
                        Case Else
                            PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    End Select
                Else
                    ' Text ordering for non-numeric cargo codes, the same on every database class.
                    PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
                End If
                PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
        End Select

        PL1.Ativa()

    End Sub

    ''' <summary>
    ''' Only the "SAI" key does anything: it unloads the form. Other keys fall through the Select
    ''' without effect.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        '-----------------------------------------------------------------------
        '-- EVENTO Clicado ------------------------
        '-----------------------------------------------------------------------
        On Error GoTo Err_Clicado

        Dim nRetorno As Short

        Select Case Button.Key

            Case "SAI"
                Call VBLibrary.VB6Methods.Unload6(Me)

        End Select

        Exit Sub
' Errors are shown through CR_ExibeErros and the handler ends. Unlike sEnviaEmail, it never
' resumes.
Err_Clicado:

        nRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "CRTBAR1_Clicado", 0)

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CType(CR77LibView.FMDI, VBLibrary.VB6Form).Icon
        Me.Top = 200
        Me.Left = 2500

        Call CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        Call CRTBAR1.CR_SetBarra("000000000")

        ' The three description labels start empty and are filled only by PL1_Change.
        lblNomeLotacao.Caption = ""
        lblNomeCargo.Caption = ""
        lblDenomExame.Caption = ""

        ' Filiais and person types come from the shared loaders, each called with its own option
        ' value.
        Call CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 1)
        Call CR77Lib.oModObj.CR_sCarregaTpPess(cbTpPess, 5)
        cbTpPess.ListIndex = 0

        cmbTpExame.AddItem("Todos", -1)
        cmbTpExame.ItemData(cmbTpExame.NewIndex) = 0
        ' The exam types are loaded into the same combo, and the ItemData of each becomes
        ' exmTipoExame in the exam pick list and nTpExCpl in the scan.
        Call O_SAU.T_sCarregaTpExames(cmbTpExame)

        ' Custom CST0080 starts at list index 1, and every other installation starts at index 0,
        ' so the initial exam-type filter differs between them.
        Select Case CR77LibLogin.HSIS.CustomID
            Case "CST0080"
                cmbTpExame.ListIndex = 1
            Case Else
                cmbTpExame.ListIndex = 0
        End Select
    End Sub

    ''' <summary>
    ''' Only the pointer is changed. Cancel is not set, so this handler does not block the unload.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' With Status False, the code and description of lists 0, 1 and 3 are cleared. List 2 has no
    ''' clearing case, so iNroPrm and txtSubDivLot keep the last chosen level. With Status True,
    ''' Retorno1 and Retorno2, matching Campo1 and Campo2 of the list, go into the controls of the
    ''' list named by Indice.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = False Then

            Select Case Indice

                Case 0
                    '---------------------------------------
                    '-- Lotação ------------------------
                    '---------------------------------------
                    txtCodLotacao.Text = ""
                    lblNomeLotacao.Caption = ""

                Case 1
                    '---------------------------------------
                    '-- Exame Médico ------------------------
                    '---------------------------------------
                    txCodExameMedico.Text = ""
                    lblDenomExame.Caption = ""

                Case 3
                    '---------------------------------------
                    '-- Cargo ------------------------
                    '---------------------------------------
                    txCodCargo.Text = ""
                    lblNomeCargo.Caption = ""

            End Select

            ' Both paths restore the pointer that cmdPLst_Click left as an hourglass.
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice

            Case 0
                '-------------------------------------
                '-- Lotação
                '-------------------------------------
                txtCodLotacao.Text = PL1.Retorno1
                lblNomeLotacao.Caption = PL1.Retorno2

            Case 1
                '-------------------------------------
                '-- Exames Médicos
                '-------------------------------------
                txCodExameMedico.Text = PL1.Retorno1
                lblDenomExame.Caption = PL1.Retorno2

            Case 2
                '-------------------------------------
                '-- estrutura lotação
                '-------------------------------------
                iNroPrm = PL1.Retorno1
                ' sEnviaEmail checks this text box to see that a level was picked whenever a
                ' lotação code is filled.
                txtSubDivLot.Text = PL1.Retorno2

            Case 3
                ' The cargo choice fills only these two controls. The scan in sEnviaEmail uses
                ' each person's own cargo from CR_f76GetCodCargoPessoa.
                txCodCargo.Text = PL1.Retorno1
                lblNomeCargo.Caption = PL1.Retorno2

        End Select

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Reports the pick list's error under the name "Picklist" and puts back the pointer set by
    ''' cmdPLst_Click.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Returns the next due date for periodicity code pPeriodic, from the last exam date pdtUltExam
    ''' and the admission date pdtAdm. Codes 1 to 7 add a fixed 1, 2, 3, 6, 12, 24 or 36 months.
    ''' Codes 8, 9, 11 and 12 choose between two intervals depending on admission. Any other code,
    ''' 10 included, leaves the result Nothing; sEnviaEmail takes code 10 from the exam's own age
    ''' table and gives no notice for an exam left without a due date.
    ''' </summary>
    Private Function fRetornaDataAuxiliar(ByVal pdtUltExam As Object, ByVal pPeriodic As Object, ByVal pdtAdm As Object) As Object
        ' Stays Nothing unless a case below assigns it. Callers test Is Nothing to skip an exam
        ' that has no due date.
        Dim dtAuxiliar As Object = Nothing

        '-- Altera Data do Proximo Exame -------------
        Select Case pPeriodic

            ' Codes 1 to 7 use only the last exam date and ignore pdtAdm. Example: code 4 with an
            ' exam on the 10th of a month gives the 10th of the month six months later.
            Case 1
                dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 1, pdtUltExam)

            Case 2
                dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 2, pdtUltExam)

            Case 3
                dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 3, pdtUltExam)

            Case 4
                dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 6, pdtUltExam)

            Case 5
                dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 12, pdtUltExam)

            Case 6
                dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 24, pdtUltExam)

            Case 7
                dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 36, pdtUltExam)

            ' Code 8 compares today, not the exam date, with the first anniversary of admission.
            ' Once the anniversary has passed (positive day count), the interval is 6 months. On
            ' or before that day it is 12. Example: admitted 14 months ago, anniversary 2 months
            ' ago, last exam 3 months ago, so the exam is due 3 months from now.
            Case 8
                '-- 1 ano e 6 meses apos data proximo exame para funcionarios com 1 ano de contrato de trabalho...
                dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 12, pdtAdm)
                '-- data original da admissao
                If CShort(VBLibrary.VB6VariantMethods.DateDiff6("d", dtAuxiliar, Today, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) > 0 Then
                    ' Past the anniversary: every 6 months.
                    dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 6, pdtUltExam)
                Else
                    ' Anniversary not reached yet, or reached today: 12 months.
                    dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 12, pdtUltExam)
                End If

            ' Code 9 compares the exam date with six months after admission. An exam on or after
            ' that mark (day count 0 or more) gives 12 months, and an earlier one gives 6.
            ' Example: an exam at month 4 of the contract is due at month 10, and an exam at month
            ' 7 is due at month 19.
            Case 9
                '-- 6 meses apos a admissao... tolerancia de mais de 15 dias...
                dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 6, pdtAdm)
                ' -- data original da admissao
                If CShort(VBLibrary.VB6VariantMethods.DateDiff6("d", dtAuxiliar, pdtUltExam, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) >= 0 Then
                    ' Exam on or after the six-month mark: 12 months.
                    dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 12, pdtUltExam)
                Else
                    ' Exam before the six-month mark: 6 months.
                    dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 6, pdtUltExam)
                End If

            ' Same test as code 9, but the interval once past the mark is 24 months. Both dates go
            ' through CDate here, so each has to convert to a date. Example: an exam at month 8 is
            ' due at month 32.
            Case 11
                '-- Funcionarios com contrato de 6 meses
                dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 6, CDate(pdtAdm))
                ' -- data original da admissao
                If CShort(VBLibrary.VB6VariantMethods.DateDiff6("d", dtAuxiliar, CDate(pdtUltExam), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) >= 0 Then
                    ' On or after the mark: 24 months.
                    dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 24, CDate(pdtUltExam))
                Else
                    dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 6, CDate(pdtUltExam))
                End If

            ' Same test with 36 months after the mark. An exam at exactly month 6 gives a day
            ' count of 0, counts as on the mark, and is due at month 42.
            Case 12
                '-- Funcionarios com contrato de 6 meses
                dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 6, CDate(pdtAdm))
                ' -- data original da admissao
                If CShort(VBLibrary.VB6VariantMethods.DateDiff6("d", dtAuxiliar, CDate(pdtUltExam), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) >= 0 Then
                    ' On or after the mark: 36 months.
                    dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 36, CDate(pdtUltExam))
                Else
                    dtAuxiliar = VBLibrary.VB6VariantMethods.DateAdd6("m", 6, CDate(pdtUltExam))
                End If

        End Select

        ' Any code without a case, such as 0, 10 or 13, returns Nothing.
        fRetornaDataAuxiliar = dtAuxiliar

    End Function

    ''' <summary>
    ''' Runs in one pass. It checks the e-mail setup and the user's rights, resolves the lotação
    ''' levels, then for each selected person gathers up to three addresses and tests each relevant
    ''' exam. A notice is added only when its control lookup answers 1 and at least one address is
    ''' known. Each added notice is stored with Inclui straight away, before anything is sent.
    ''' </summary>
    Private Sub sEnviaEmail()
        '----------------------------------------------------------------------------------------------------
        ' OBS: Funcao responsavel pela verificacao dos vencimentos de exames medicos e envio de email do
        '      controle...
        '----------------------------------------------------------------------------------------------------
        On Error GoTo errError

        Dim oEmailAEnviar As o77CadCadastroEmail
        Dim oCadastroEmail As o77CadastroEmail
        Dim oVerificacaoExame As oSauVerifExm
        Dim oExameIndividual As oSauExmIndiv
        Dim oExamePessoa As oSauExmPess
        Dim oExamePeriodIndiv As oSauExmPerIndiv
        Dim oTpCargoEx As o76SauLotCrgExm
        Dim oTpCargoExPer As o76SauLotCrgExmPer
        Dim oPessoas As oPesPes
        Dim oMedResp As oSauMedResp
        Dim oMedico As oSauMedico
        Dim oControleEnvioEmail As o77SAU_CTL_EML_EXAME
        ' vCodDifAuxiliar(k) holds the lotação prefix length used for break k in the lotação and
        ' cargo scan. Slots are filled from 1 to nNroQuebras, and slot 0 is not used.
        Dim vCodDifAuxiliar() As Short
        ' dtAux3M holds the date of the record with Parecer "1", and dtAux6M holds its computed
        ' due date. Both are Objects, so Nothing can mark an exam that has no due date.
        Dim dtAux3M As Object = Nothing
        Dim dtAux6M As Object = Nothing
        ' nNroRegistros, ni and nPercent drive the progress display: the person count, the persons
        ' processed so far, and the percentage each person is worth.
        Dim nNroRegistros As Integer
        Dim ni As Integer
        Dim nPercent As Single

        Dim nNroPosLotac As Short
        Dim nNroQuebras As Short
        Dim nNroPrmExMed As Short
        Dim nTpExCpl As Short
        Dim nIdade As Short
        Dim nMeses As Short
        ' nAcum, nContador and nAux count the entries in vEmailExameAusente, vEmailVencido15 and
        ' vEmailaVencer45. Each entry sits at its count, starting at 1.
        Dim nContador As Short
        Dim nAux As Short
        Dim nAcum As Short
        ' nLinAux, nTpMatr and nTpCargo also serve as the filial, break and cargo loop counters of
        ' the lotação and cargo scan.
        Dim nLinAux As Short
        Dim nTpMatr As Short
        Dim nTpCargo As Short
        Dim nRetorno As Short
        Dim sEmailSup As String = ""
        Dim sEmailMed As String = ""
        Dim sCodCargo As String = ""
        Dim sNomeCampoEmailAlterna As String = ""
        Dim sNroPrmExMed As String = ""

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' The counters are still 0 here, so each array is reset to a single empty slot 0, and
        ' entries left in CR77Email from an earlier run are dropped, even when no one is found.
        ' CR77Email.CR_s77EnviaEmail reads these arrays at the end, so they must be filled before
        ' that call.
        ReDim CR77Email.vEmailExameAusente(nAcum)
        ReDim CR77Email.vEmailVencido15(nContador)
        ReDim CR77Email.vEmailaVencer45(nAux)

        ' Email type 7 has to be enabled in the e-mail register. When CarregaHabilitado(7) returns
        ' Nothing, a message is shown and nothing is scanned or sent.
        oEmailAEnviar = New o77CadCadastroEmail(CR77LibLogin.HSIS.BDConexao)
        With oEmailAEnviar
            oCadastroEmail = .CarregaHabilitado(7)

            If oCadastroEmail Is Nothing Then
                VBLibrary.VB6Methods.MsgBox6("Nenhum tipo de e-mail habilitado para o tipo de Email (7 - Vencimento Exame)!", MsgBoxStyle.Critical, "Crítica")
            ElseIf CR77LibLogin.HSIS.UsrNivel = 0 Or CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.ConvExMd, CRSegMgr80.crEnumPrivilegios.Ler, 1) Then
                '-- Verifica Lotacao
                If Trim(txtCodLotacao.Text) <> "" And Trim(txtSubDivLot.Text) = "" Then
                    nRetorno = CR77Lib.oErr.CR_Msg(449, 64, "Crítica")
                    cmdPLst(2).SetFocus()
                    GoTo L1
                End If

                ' Position count for the chosen level. It is passed to the person filter below
                ' even when no lotação code is filled.
                nNroPosLotac = CR77Lib.oModObj.CR_f76LotacaoNroPosicoes(iNroPrm)
                nNroQuebras = CR77Lib.oModObj.CR_f76LotacaoNroQuebras()
                ' With no lotação breaks configured, the lotação and cargo scan has nothing to
                ' walk, so message 606 stops the run before any person is read.
                If nNroQuebras = 0 Then
                    nRetorno = CR77Lib.oErr.CR_Msg(606, 16, "Crítica")
                    GoTo L1
                End If
                ' Filled in reverse level order. Example: with 3 breaks, slot 1 gets the positions
                ' of level 3, slot 2 those of level 2 and slot 3 those of level 1. If those were
                ' 6, 4 and 2, the lotação "010203" would be tried as "010203", "0102" and "01".
                ReDim vCodDifAuxiliar(nNroQuebras)
                For nLinAux = 1 To nNroQuebras
                    vCodDifAuxiliar(nLinAux) = CR77Lib.oModObj.CR_f76LotacaoNroPosicoes((nNroQuebras - nLinAux) + 1)
                Next nLinAux

                nTpExCpl = cmbTpExame.ItemData(cmbTpExame.ListIndex)

                ' Person query, narrowed by company, filial, person-type grouping and lotação
                ' prefix. Its current row supplies the person and supervisor used throughout the
                ' loop.
                oVerificacaoExame = New oSauVerifExm()

                With oVerificacaoExame
                    .BD = CR77LibLogin.HSIS.BDConexao
                    .TipoBanco = CR77LibLogin.HSIS.BDClasse
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    ' The filial comes from the ItemData of the current cbFilial item, not from
                    ' iNroFilial.
                    .NroFilial = cbFilial.ItemData(cbFilial.ListIndex)
                    .CodAgrupMatr = If(cbTpPess.Text = "TODOS", "", sCodAgrupMatr)
                    .CodLotac = txtCodLotacao.Text
                    .nroPosLot = nNroPosLotac

                    ' With no people, the loop is skipped, but the send call below still runs with
                    ' the three arrays holding only their empty slot 0.
                    nNroRegistros = .NroRegistros()

                    If nNroRegistros > 0 Then

                        ' NroRegistros is called a second time here. Each processed person adds
                        ' nPercent to the progress value.
                        nPercent = (100 / .NroRegistros())

                        ' OrdemSet 1 sets the order of the set that MontaSet opens. The loop ends
                        ' when Retorno is no longer 0 after LeProximo.
                        .OrdemSet = 1
                        .MontaSet()

                        Do While .Retorno = 0

                            ' Parameter 41 is read again for each person, using
                            ' oVerificacaoExame.NroFilial. Val turns a blank or non-numeric value
                            ' into 0.
                            Call CR77Lib.oFAD.CR_fGetParametrosSistema(CRLibFAD80.crEnumFAD_TipoGEF.SAU, CR77LibLogin.HSIS.CodEmpresa, .NroFilial, 41, sNroPrmExMed)

                            nNroPrmExMed = Val(sNroPrmExMed)

                            ' A zero value ends the whole person loop, not just this person, after
                            ' message 608.
                            If nNroPrmExMed = 0 Then
                                nRetorno = CR77Lib.oErr.CR_Msg(608, 16, "Crítica")
                                Exit Do
                            End If

                            '-- captura email do superior direto
                            sEmailSup = ""
                            ' Supervisor address from the person record of CodPessoaSuperv.
                            ' Concatenating "" turns a Nothing value into an empty string, so the
                            ' address gate can compare with "".
                            oPessoas = New oPesPes
                            With oPessoas
                                .BD = CR77LibLogin.HSIS.BDConexao
                                .CodPessoa = oVerificacaoExame.CodPessoaSuperv
                                .BuscaPessoa()
                                sEmailSup = .Email & ""
                            End With
                            oPessoas = Nothing
                            '-- captura email do medico responsavel pelo complemento dos exames
                            '-- e-mail medico responsavel pela filial, se existir...
                            sEmailMed = ""
                            ' The doctor address takes two lookups: the responsible doctor of the
                            ' filial under company P_EmpExMed, then that doctor's own record. If
                            ' either Retorno is not 0, sEmailMed stays empty.
                            oMedResp = New oSauMedResp
                            With oMedResp
                                .BD = CR77LibLogin.HSIS.BDConexao
                                .TipoBanco = CR77LibLogin.HSIS.BDClasse
                                .CodEmpresa = oVerificacaoExame.CodEmpresa
                                .NroFilial = oVerificacaoExame.NroFilial
                                .TotalSet = False
                                .MontaSet(CR77Lib.P_EmpExMed)
                                If .Retorno = 0 Then
                                    '-- verificando email do medico responsavel
                                    oMedico = New oSauMedico
                                    ' The doctor is read under P_EmpExMed, the same company as the
                                    ' exam tables.
                                    With oMedico
                                        .BD = CR77LibLogin.HSIS.BDConexao
                                        .TipoBanco = CR77LibLogin.HSIS.BDClasse
                                        .CodEmpresa = CR77Lib.P_EmpExMed
                                        .CodMedico = oMedResp.CodMedico
                                        .TotalSet = False
                                        .MontaSet()
                                        If .Retorno = 0 Then
                                            sEmailMed = .Email & ""
                                        End If
                                    End With
                                    oMedico = Nothing
                                End If
                            End With
                            oMedResp = Nothing

                            ' Reset for each person, because CR_fGetCampoUsuario writes into this
                            ' variable.
                            sNomeCampoEmailAlterna = ""
                            ' User field 2000 of the supervisor is used as a third address. It
                            ' goes into EmailSupervAlter and counts for the address gate like the
                            ' other two.
                            nRetorno = CR77Lib.oModObj.CR_fGetCampoUsuario(oVerificacaoExame.CodPessoaSuperv, 2000, sNomeCampoEmailAlterna)
                            ' Read once per person. It is used both in the notice text and as the
                            ' first cargo tried in the lotação and cargo scan.
                            sCodCargo = CR77Lib.oModObj.CR_f76GetCodCargoPessoa(oVerificacaoExame.CodPessoa)
                            '-----------------------------------------------------------------------------------------
                            '-- inicio scan tabela de Exames Medicos (Individual)
                            '-----------------------------------------------------------------------------------------
                            oExameIndividual = New oSauExmIndiv
                            ' First scan: exams assigned to this person individually.
                            With oExameIndividual
                                .BD = CR77LibLogin.HSIS.BDConexao
                                .TipoBanco = CR77LibLogin.HSIS.BDClasse
                                ' With the exam box blank, TotalSet is True and every exam of the
                                ' person is read. Otherwise only the typed code is read.
                                If Trim(txCodExameMedico.Text) = "" Then
                                    .TotalSet = True
                                Else
                                    .TotalSet = False
                                    .CodExameMedico = txCodExameMedico.Text
                                End If
                                .MontaSet_15487(CR77Lib.P_EmpExMed, nTpExCpl, oVerificacaoExame.CodPessoa)
                                Do While .Retorno = 0
                                    ' Type 1 exams always count, and other types count only when
                                    ' ComplPartExPer is 1. Because the second part already
                                    ' excludes type 1, the test equals TipoExame = 1 Or
                                    ' ComplPartExPer = 1.
                                    If oExameIndividual.TipoExame = 1 Or (oExameIndividual.TipoExame <> 1 And oExameIndividual.ComplPartExPer = 1) Then
                                        '-----------------------------------------------------------------------------------------
                                        '-- inicio scan tabela de Exames Medicos (Pessoa)
                                        '-----------------------------------------------------------------------------------------
                                        oExamePessoa = New oSauExmPess
                                        ' Reads this person's history for the exam with TotalSet
                                        ' True. A Retorno of 1 from MontaSet leads to the absence
                                        ' list. Otherwise the records are walked in search of one
                                        ' with Parecer "1".
                                        With oExamePessoa
                                            .BD = CR77LibLogin.HSIS.BDConexao
                                            .TipoBanco = CR77LibLogin.HSIS.BDClasse
                                            .CodCustom = CR77LibLogin.HSIS.CustomID
                                            .CodPessoa = oVerificacaoExame.CodPessoa
                                            .TotalSet = True
                                            .MontaSet(CR77Lib.P_EmpExMed, oExameIndividual.CodExameMedico, 0, 0)
                                            If .Retorno = 1 Then
                                                ' Control lookup for an absence: TipoVcto 0, with
                                                ' today's date as dd/mm/yyyy text in DataExame.
                                                oControleEnvioEmail = New o77SAU_CTL_EML_EXAME
                                                With oControleEnvioEmail
                                                    .BDConexao = CR77LibLogin.HSIS.BDConexao
                                                    .BDClasse = CR77LibLogin.HSIS.BDClasse
                                                    .P_EmpExMed = CR77Lib.P_EmpExMed
                                                    .CodExameMedico = oExameIndividual.CodExameMedico
                                                    .CodPessoa = oVerificacaoExame.CodPessoa
                                                    .DataExame = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                                    .TipoVcto = 0
                                                    .MontaSet()
                                                    ' With all three addresses empty there is nobody to
                                                    ' write to, so neither a notice nor a control row is
                                                    ' added, even when the lookup answered 1.
                                                    If .Retorno = 1 And _
                                                       (sEmailSup <> "" Or sEmailMed <> "" Or sNomeCampoEmailAlterna <> "") Then
                                                        ' The counter is raised before ReDim Preserve, so
                                                        ' entries land at 1, 2, 3 and so on. Slot 0 from the
                                                        ' reset at the start stays empty.
                                                        nAcum = nAcum + 1
                                                        ReDim Preserve CR77Email.vEmailExameAusente(nAcum)
                                                        With CR77Email.vEmailExameAusente(nAcum)
                                                            .P_EmpExMed = CR77Lib.P_EmpExMed
                                                            .CodExameMedico = oExameIndividual.CodExameMedico
                                                            .TipoEmail = 7 ' Email por vencimentoi do exame
                                                            .CodPessoaSuperv = oVerificacaoExame.CodPessoaSuperv
                                                            .CodPessoa = oVerificacaoExame.CodPessoa
                                                            .Matricula = oVerificacaoExame.NroMatrExterno
                                                            .Nome = oVerificacaoExame.NomeExtenso
                                                            .Empresa = oVerificacaoExame.CodEmpresa
                                                            .Filial = oVerificacaoExame.NroFilial
                                                            .P_EmpLotac = CR77Lib.P_EmpLotac
                                                            .CodLotacao = oVerificacaoExame.CodLotacao
                                                            ' The lotação and cargo names are looked up again
                                                            ' for each notice, under the companies P_EmpLotac
                                                            ' and P_EmpCargo.
                                                            .DenLotacao = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, oVerificacaoExame.CodLotacao)
                                                            .P_EmpCargo = CR77Lib.P_EmpCargo
                                                            .CodCargo = sCodCargo
                                                            .DenCargo = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, sCodCargo)
                                                            .EmailSuperv = sEmailSup & ""
                                                            .EmailSupervAlter = sNomeCampoEmailAlterna & ""
                                                            .EmailMedico = sEmailMed & ""
                                                            ' An absence has no exam date, so DataExame is
                                                            ' empty. DataProcesso is the run date.
                                                            .DataExame = ""
                                                            .DataProcesso = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                                        End With
                                                        ' The control row is stored as soon as the entry is
                                                        ' filled, well before CR_s77EnviaEmail runs.
                                                        Call oControleEnvioEmail.Inclui()
                                                    End If
                                                End With
                                                oControleEnvioEmail = Nothing
                                            Else

                                                ' Walks the person's records, in the order MontaSet
                                                ' returned them, up to the first one with Parecer
                                                ' "1". Every branch below ends with Exit Do, so that
                                                ' record alone decides the notice. If no record has
                                                ' Parecer "1", this exam gives no notice.
                                                Do While .Retorno = 0

                                                    If Trim(.Parecer) = "1" Then
                                                        ' The date of that record is the base for every
                                                        ' interval below.
                                                        dtAux3M = .DataExame
                                                        ' Type 1 takes its interval from an age-based period
                                                        ' table. Every other type uses PeriodExCompl through
                                                        ' fRetornaDataAuxiliar, or for code 10 the exam's own
                                                        ' complementary age table.
                                                        Select Case oExameIndividual.TipoExame
                                                            Case 1
                                                                '-----------------------------------------------------------------------------------------
                                                                '-- inicio scan tabela de Exames Medicos do Cargo (Periodicidade)
                                                                '-----------------------------------------------------------------------------------------
                                                                oExamePeriodIndiv = New oSauExmPerIndiv
                                                                ' Age table of this person and exam. If no row is
                                                                ' found (Retorno not 0), no notice is given and the
                                                                ' record walk still ends.
                                                                With oExamePeriodIndiv
                                                                    .BD = CR77LibLogin.HSIS.BDConexao
                                                                    .TipoBanco = CR77LibLogin.HSIS.BDClasse
                                                                    .CodPessoa = oVerificacaoExame.CodPessoa
                                                                    .CodExameMedico = oExameIndividual.CodExameMedico
                                                                    .TotalSet = False
                                                                    .MontaSet()
                                                                    If .Retorno = 0 Then
                                                                        ' The age in completed years.
                                                                        nIdade = fIdadeAnos(oVerificacaoExame.DataNascim, Today)
                                                                        ' Bands are under 18, 18 to 45, and 46 and over.
                                                                        ' Example: a person aged 46 with ExmMedPerMaior45 =
                                                                        ' 12 and a last exam 11 months ago gets a due date
                                                                        ' about one month ahead.
                                                                        Select Case nIdade
                                                                            Case Is < 18
                                                                                dtAux6M = VBLibrary.VB6VariantMethods.DateAdd6("m", .ExmMedPerMenor18, dtAux3M)
                                                                            Case Is < 46
                                                                                dtAux6M = VBLibrary.VB6VariantMethods.DateAdd6("m", .ExmMedPer18a45, dtAux3M)
                                                                            Case Else
                                                                                dtAux6M = VBLibrary.VB6VariantMethods.DateAdd6("m", .ExmMedPerMaior45, dtAux3M)
                                                                        End Select
                                                                        ' Days from today to the due date: positive means
                                                                        ' still ahead, negative means past. 1 to 45 gives an
                                                                        ' "a vencer" notice (TipoVcto 2), -15 or less gives
                                                                        ' an overdue notice (TipoVcto 1), and 0 or -1 to -14
                                                                        ' gives none. Example: due in 30 days gives 30, an
                                                                        ' "a vencer" notice; due 20 days ago gives -20,
                                                                        ' overdue; due 10 days ago gives no notice yet.
                                                                        nRetorno = VBLibrary.VB6VariantMethods.DateDiff6("d", Today, dtAux6M, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                                                                        If nRetorno > 0 And nRetorno <= 45 Then ' a vencer em 45 dias
                                                                            oControleEnvioEmail = New o77SAU_CTL_EML_EXAME
                                                                            With oControleEnvioEmail
                                                                                .BDConexao = CR77LibLogin.HSIS.BDConexao
                                                                                .BDClasse = CR77LibLogin.HSIS.BDClasse
                                                                                .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                                .CodExameMedico = oExameIndividual.CodExameMedico
                                                                                .CodPessoa = oVerificacaoExame.CodPessoa
                                                                                ' For due notices, the control lookup gets the due
                                                                                ' date itself in DataExame, where the absence lookup
                                                                                ' gets today's date.
                                                                                .DataExame = dtAux6M
                                                                                .TipoVcto = 2
                                                                                .MontaSet()
                                                                                If .Retorno = 1 And _
                                                                                   (sEmailSup <> "" Or sEmailMed <> "" Or sNomeCampoEmailAlterna <> "") Then

                                                                                    ' Same append pattern as for absences, into
                                                                                    ' vEmailaVencer45 with the counter nAux.
                                                                                    nAux = nAux + 1
                                                                                    ReDim Preserve CR77Email.vEmailaVencer45(nAux)
                                                                                    With CR77Email.vEmailaVencer45(nAux)
                                                                                        .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                                        .CodExameMedico = oExameIndividual.CodExameMedico
                                                                                        .TipoEmail = 7 ' Email por vencimentoi do exame
                                                                                        .CodPessoaSuperv = oVerificacaoExame.CodPessoaSuperv
                                                                                        .CodPessoa = oVerificacaoExame.CodPessoa
                                                                                        .Matricula = oVerificacaoExame.NroMatrExterno
                                                                                        .Nome = oVerificacaoExame.NomeExtenso
                                                                                        .Empresa = oVerificacaoExame.CodEmpresa
                                                                                        .Filial = oVerificacaoExame.NroFilial
                                                                                        .P_EmpLotac = CR77Lib.P_EmpLotac
                                                                                        .CodLotacao = oVerificacaoExame.CodLotacao
                                                                                        .DenLotacao = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, oVerificacaoExame.CodLotacao)
                                                                                        .P_EmpCargo = CR77Lib.P_EmpCargo
                                                                                        .CodCargo = sCodCargo
                                                                                        .DenCargo = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, sCodCargo)
                                                                                        .EmailSuperv = sEmailSup & ""
                                                                                        .EmailSupervAlter = sNomeCampoEmailAlterna & ""
                                                                                        .EmailMedico = sEmailMed & ""
                                                                                        ' Due notices carry the due date as dd/mm/yyyy in
                                                                                        ' DataExame.
                                                                                        .DataExame = VBLibrary.VB6Methods.Format6(dtAux6M, "dd/mm/yyyy", 0, 0)
                                                                                        .DataProcesso = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                                                                    End With
                                                                                    Call oControleEnvioEmail.Inclui()
                                                                                End If
                                                                            End With
                                                                            oControleEnvioEmail = Nothing
                                                                        End If
                                                                        ' Tested separately from the 45-day range. The two
                                                                        ' ranges cannot overlap, so this record yields at
                                                                        ' most one of the two notices.
                                                                        If nRetorno <= -15 Then ' vencido
                                                                            oControleEnvioEmail = New o77SAU_CTL_EML_EXAME
                                                                            With oControleEnvioEmail
                                                                                .BDConexao = CR77LibLogin.HSIS.BDConexao
                                                                                .BDClasse = CR77LibLogin.HSIS.BDClasse
                                                                                .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                                .CodExameMedico = oExameIndividual.CodExameMedico
                                                                                .CodPessoa = oVerificacaoExame.CodPessoa
                                                                                .DataExame = dtAux6M
                                                                                .TipoVcto = 1
                                                                                .MontaSet()
                                                                                If .Retorno = 1 And _
                                                                                   (sEmailSup <> "" Or sEmailMed <> "" Or sNomeCampoEmailAlterna <> "") Then
                                                                                    ' nContador numbers the overdue entries, starting at
                                                                                    ' 1.
                                                                                    nContador = nContador + 1
                                                                                    ReDim Preserve CR77Email.vEmailVencido15(nContador)
                                                                                    With CR77Email.vEmailVencido15(nContador)
                                                                                        .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                                        .CodExameMedico = oExameIndividual.CodExameMedico
                                                                                        .TipoEmail = 7 ' Email por vencimentoi do exame
                                                                                        .CodPessoaSuperv = oVerificacaoExame.CodPessoaSuperv
                                                                                        .CodPessoa = oVerificacaoExame.CodPessoa
                                                                                        .Matricula = oVerificacaoExame.NroMatrExterno
                                                                                        .Nome = oVerificacaoExame.NomeExtenso
                                                                                        .Empresa = oVerificacaoExame.CodEmpresa
                                                                                        .Filial = oVerificacaoExame.NroFilial
                                                                                        .P_EmpLotac = CR77Lib.P_EmpLotac
                                                                                        .CodLotacao = oVerificacaoExame.CodLotacao
                                                                                        .DenLotacao = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, oVerificacaoExame.CodLotacao)
                                                                                        .P_EmpCargo = CR77Lib.P_EmpCargo
                                                                                        .CodCargo = sCodCargo
                                                                                        .DenCargo = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, sCodCargo)
                                                                                        .EmailSuperv = sEmailSup & ""
                                                                                        .EmailSupervAlter = sNomeCampoEmailAlterna & ""
                                                                                        .EmailMedico = sEmailMed & ""
                                                                                        .DataExame = VBLibrary.VB6Methods.Format6(dtAux6M, "dd/mm/yyyy", 0, 0)
                                                                                        .DataProcesso = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                                                                    End With
                                                                                    Call oControleEnvioEmail.Inclui()
                                                                                End If
                                                                            End With
                                                                            oControleEnvioEmail = Nothing
                                                                        End If
                                                                    End If
                                                                End With
                                                                ' Released here because a new period object is
                                                                ' created for every matching record.
                                                                oExamePeriodIndiv = Nothing
                                                                '-----------------------------------------------------------------------------------------
                                                                '-- fim scan tabela de Exames Medicos do Cargo (Periodicidade)
                                                                '-----------------------------------------------------------------------------------------
                                                                Exit Do
                                                            Case Else
                                                                ' DtInicioContrato serves as the admission date for
                                                                ' codes 8, 9, 11 and 12.
                                                                dtAux6M = fRetornaDataAuxiliar(dtAux3M, oExameIndividual.PeriodExCompl, oVerificacaoExame.DtInicioContrato)
                                                                ' Code 10 varies with age: the months come from the exam's
                                                                ' complementary age table (under 18, 18 to 45, 46 or
                                                                ' over), and a band of 0 months means no exam at that age.
                                                                If oExameIndividual.PeriodExCompl = 10 Then
                                                                    ' Same age bands as the type 1 path: under 18, under
                                                                    ' 46, and 46 or over.
                                                                    nIdade = fIdadeAnos(oVerificacaoExame.DataNascim, Today)
                                                                    nMeses = If(nIdade < 18, oExameIndividual.ExmMedCplMenor18, If(nIdade < 46, oExameIndividual.ExmMedCpl18a45, oExameIndividual.ExmMedCplMaior45))
                                                                    If nMeses <> 0 Then dtAux6M = VBLibrary.VB6VariantMethods.DateAdd6("m", nMeses, dtAux3M)
                                                                End If
                                                                ' Without a due date (an unknown or blank code, or 0 months
                                                                ' at this age) the exam gives no notice.
                                                                If dtAux6M Is Nothing Then Exit Do

                                                                ' Same day count and the same 45-day and 15-day
                                                                ' thresholds as the type 1 path.
                                                                nRetorno = VBLibrary.VB6VariantMethods.DateDiff6("d", Today, dtAux6M, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

                                                                ' Due within 1 to 45 days: TipoVcto 2 and
                                                                ' vEmailaVencer45.
                                                                If nRetorno > 0 And nRetorno <= 45 Then ' a vencer em 45 dias
                                                                    oControleEnvioEmail = New o77SAU_CTL_EML_EXAME
                                                                    With oControleEnvioEmail
                                                                        .BDConexao = CR77LibLogin.HSIS.BDConexao
                                                                        .BDClasse = CR77LibLogin.HSIS.BDClasse
                                                                        .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                        .CodExameMedico = oExameIndividual.CodExameMedico
                                                                        .CodPessoa = oVerificacaoExame.CodPessoa
                                                                        .DataExame = dtAux6M
                                                                        .TipoVcto = 2
                                                                        .MontaSet()
                                                                        If .Retorno = 1 And _
                                                                           (sEmailSup <> "" Or sEmailMed <> "" Or sNomeCampoEmailAlterna <> "") Then
                                                                            nAux = nAux + 1
                                                                            ReDim Preserve CR77Email.vEmailaVencer45(nAux)
                                                                            With CR77Email.vEmailaVencer45(nAux)
                                                                                .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                                .CodExameMedico = oExameIndividual.CodExameMedico
                                                                                .TipoEmail = 7 ' Email por vencimentoi do exame
                                                                                .CodPessoaSuperv = oVerificacaoExame.CodPessoaSuperv
                                                                                .CodPessoa = oVerificacaoExame.CodPessoa
                                                                                .Matricula = oVerificacaoExame.NroMatrExterno
                                                                                .Nome = oVerificacaoExame.NomeExtenso
                                                                                .Empresa = oVerificacaoExame.CodEmpresa
                                                                                .Filial = oVerificacaoExame.NroFilial
                                                                                .P_EmpLotac = CR77Lib.P_EmpLotac
                                                                                .CodLotacao = oVerificacaoExame.CodLotacao
                                                                                .DenLotacao = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, oVerificacaoExame.CodLotacao)
                                                                                .P_EmpCargo = CR77Lib.P_EmpCargo
                                                                                .CodCargo = sCodCargo
                                                                                .DenCargo = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, sCodCargo)
                                                                                .EmailSuperv = sEmailSup & ""
                                                                                .EmailSupervAlter = sNomeCampoEmailAlterna & ""
                                                                                .EmailMedico = sEmailMed & ""
                                                                                .DataExame = VBLibrary.VB6Methods.Format6(dtAux6M, "dd/mm/yyyy", 0, 0)
                                                                                .DataProcesso = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                                                            End With
                                                                            Call oControleEnvioEmail.Inclui()
                                                                        End If
                                                                    End With
                                                                    oControleEnvioEmail = Nothing
                                                                End If
                                                                ' Overdue by 15 days or more: TipoVcto 1 and
                                                                ' vEmailVencido15.
                                                                If nRetorno <= -15 Then ' vencido
                                                                    oControleEnvioEmail = New o77SAU_CTL_EML_EXAME
                                                                    With oControleEnvioEmail
                                                                        .BDConexao = CR77LibLogin.HSIS.BDConexao
                                                                        .BDClasse = CR77LibLogin.HSIS.BDClasse
                                                                        .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                        .CodExameMedico = oExameIndividual.CodExameMedico
                                                                        .CodPessoa = oVerificacaoExame.CodPessoa
                                                                        .DataExame = dtAux6M
                                                                        .TipoVcto = 1
                                                                        .MontaSet()
                                                                        If .Retorno = 1 And _
                                                                           (sEmailSup <> "" Or sEmailMed <> "" Or sNomeCampoEmailAlterna <> "") Then
                                                                            nContador = nContador + 1
                                                                            ReDim Preserve CR77Email.vEmailVencido15(nContador)
                                                                            With CR77Email.vEmailVencido15(nContador)
                                                                                .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                                .CodExameMedico = oExameIndividual.CodExameMedico
                                                                                .TipoEmail = 7 ' Email por vencimentoi do exame
                                                                                .CodPessoaSuperv = oVerificacaoExame.CodPessoaSuperv
                                                                                .CodPessoa = oVerificacaoExame.CodPessoa
                                                                                .Matricula = oVerificacaoExame.NroMatrExterno
                                                                                .Nome = oVerificacaoExame.NomeExtenso
                                                                                .Empresa = oVerificacaoExame.CodEmpresa
                                                                                .Filial = oVerificacaoExame.NroFilial
                                                                                .P_EmpLotac = CR77Lib.P_EmpLotac
                                                                                .CodLotacao = oVerificacaoExame.CodLotacao
                                                                                .DenLotacao = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, oVerificacaoExame.CodLotacao)
                                                                                .P_EmpCargo = CR77Lib.P_EmpCargo
                                                                                .CodCargo = sCodCargo
                                                                                .DenCargo = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, sCodCargo)
                                                                                .EmailSuperv = sEmailSup & ""
                                                                                .EmailSupervAlter = sNomeCampoEmailAlterna & ""
                                                                                .EmailMedico = sEmailMed & ""
                                                                                .DataExame = VBLibrary.VB6Methods.Format6(dtAux6M, "dd/mm/yyyy", 0, 0)
                                                                                .DataProcesso = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                                                            End With
                                                                            Call oControleEnvioEmail.Inclui()
                                                                        End If
                                                                    End With
                                                                    oControleEnvioEmail = Nothing
                                                                    Exit Do
                                                                End If
                                                                ' Reached when the due date lies in neither range,
                                                                ' so no later record of this exam is looked at.
                                                                Exit Do
                                                        End Select
                                                    End If
                                                    ' Only records whose Parecer is not "1" get here,
                                                    ' because every Parecer "1" branch leaves the loop
                                                    ' first.
                                                    Call oExamePessoa.LeProximo()
                                                Loop
                                            End If
                                        End With
                                        '-----------------------------------------------------------------------------------------
                                        '-- fim scan tabela de Exames Medicos (Pessoa)
                                        '-----------------------------------------------------------------------------------------
                                        oExamePessoa = Nothing
                                    End If

                                    ' Next individually assigned exam of the person.
                                    Call oExameIndividual.LeProximo()
                                Loop

                                '-----------------------------------------------------------------------------------------
                                '-- fim scan tabela de Exames Medicos (Individual)
                                '-----------------------------------------------------------------------------------------
                            End With
                            oExameIndividual = Nothing

                            ' Second scan: exams required for the person's place, looked up in
                            ' o76SauLotCrgExm by filial, lotação prefix and cargo. Each
                            ' combination is queried separately, so with n breaks there are 2 × n
                            ' × 2 MontaSet calls per person. With 3 breaks, that makes 12.
                            oTpCargoEx = New o76SauLotCrgExm
                            With oTpCargoEx
                                .BD = CR77LibLogin.HSIS.BDConexao
                                .TipoBanco = CR77LibLogin.HSIS.BDClasse
                                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                                For nLinAux = 1 To 2
                                    ' The person's filial first, then filial 0, so rows registered
                                    ' under filial 0 are matched as well.
                                    .NroFilial = If(nLinAux = 1, oVerificacaoExame.NroFilial, 0)
                                    For nTpMatr = 1 To nNroQuebras
                                        ' Cuts the person's lotação to the prefix length of break
                                        ' nTpMatr, from the level stored in slot 1 to the level
                                        ' stored in slot nNroQuebras.
                                        .CodLotacao = Strings.Left(oVerificacaoExame.CodLotacao, vCodDifAuxiliar(nTpMatr))
                                        For nTpCargo = 1 To 2
                                            ' The person's cargo first, then cargo "0", so rows
                                            ' with cargo "0" match too.
                                            .CodCargo = If(nTpCargo = 1, sCodCargo, "0")
                                            .TotalSet = False
                                            ' The exam code typed on the form, possibly blank.
                                            .CodExameMedico = txCodExameMedico.Text
                                            ' ExclExMed is 0 when an exam code was typed and 1
                                            ' when the box is blank, matching the choice the
                                            ' individual scan makes through TotalSet.
                                            .ExclExMed = If(Trim(txCodExameMedico.Text) <> "", 0, 1)
                                            ' Reopened for each filial, prefix and cargo
                                            ' combination, with the lotação and exam companies.
                                            .MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)
                                            Do While .Retorno = 0
                                                ' Same test as in the individual scan, applied to
                                                ' the requirement row's own type and flag.
                                                If .TipoExame = 1 Or (.TipoExame <> 1 And .ComplPartExPer = 1) Then
                                                    '-----------------------------------------------------------------------------------------
                                                    '-- inicio scan tabela de Exames Medicos (Pessoa)
                                                    '-----------------------------------------------------------------------------------------
                                                    oExamePessoa = New oSauExmPess
                                                    ' Same history lookup as in the individual scan,
                                                    ' keyed by the exam of the requirement row.
                                                    With oExamePessoa
                                                        .BD = CR77LibLogin.HSIS.BDConexao
                                                        .TipoBanco = CR77LibLogin.HSIS.BDClasse
                                                        .CodCustom = CR77LibLogin.HSIS.CustomID
                                                        .CodPessoa = oVerificacaoExame.CodPessoa
                                                        .TotalSet = True
                                                        .MontaSet(CR77Lib.P_EmpExMed, oTpCargoEx.CodExameMedico, 0, 0)
                                                        ' Retorno 1 leads to an absence notice, built like
                                                        ' the individual one but with the exam code from
                                                        ' oTpCargoEx.
                                                        If .Retorno = 1 Then
                                                            oControleEnvioEmail = New o77SAU_CTL_EML_EXAME
                                                            With oControleEnvioEmail
                                                                .BDConexao = CR77LibLogin.HSIS.BDConexao
                                                                .BDClasse = CR77LibLogin.HSIS.BDClasse
                                                                .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                .CodExameMedico = oTpCargoEx.CodExameMedico
                                                                .CodPessoa = oVerificacaoExame.CodPessoa
                                                                .DataExame = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                                                .TipoVcto = 0
                                                                .MontaSet()
                                                                If .Retorno = 1 And _
                                                                   (sEmailSup <> "" Or sEmailMed <> "" Or sNomeCampoEmailAlterna <> "") Then
                                                                    nAcum = nAcum + 1
                                                                    ReDim Preserve CR77Email.vEmailExameAusente(nAcum)
                                                                    With CR77Email.vEmailExameAusente(nAcum)
                                                                        .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                        .CodExameMedico = oTpCargoEx.CodExameMedico
                                                                        .TipoEmail = 7 ' Email por vencimentoi do exame
                                                                        .CodPessoaSuperv = oVerificacaoExame.CodPessoaSuperv
                                                                        .CodPessoa = oVerificacaoExame.CodPessoa
                                                                        .Matricula = oVerificacaoExame.NroMatrExterno
                                                                        .Nome = oVerificacaoExame.NomeExtenso
                                                                        .Empresa = oVerificacaoExame.CodEmpresa
                                                                        ' The notice carries the person's filial, even when
                                                                        ' the requirement row matched under filial 0.
                                                                        .Filial = oVerificacaoExame.NroFilial
                                                                        .P_EmpLotac = CR77Lib.P_EmpLotac
                                                                        .CodLotacao = oVerificacaoExame.CodLotacao
                                                                        .DenLotacao = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, oVerificacaoExame.CodLotacao)
                                                                        .P_EmpCargo = CR77Lib.P_EmpCargo
                                                                        .CodCargo = sCodCargo
                                                                        .DenCargo = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, sCodCargo)
                                                                        .EmailSuperv = sEmailSup & ""
                                                                        .EmailSupervAlter = sNomeCampoEmailAlterna & ""
                                                                        .EmailMedico = sEmailMed & ""
                                                                        ' No exam date for an absence, as in the individual
                                                                        ' scan.
                                                                        .DataExame = ""
                                                                        .DataProcesso = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                                                    End With
                                                                    Call oControleEnvioEmail.Inclui()
                                                                End If
                                                            End With
                                                            oControleEnvioEmail = Nothing
                                                        Else
                                                            ' Same walk to the first record with Parecer "1".
                                                            ' Every branch below ends with Exit Do.
                                                            Do While .Retorno = 0
                                                                If Trim(.Parecer) = "1" Then
                                                                    dtAux3M = .DataExame
                                                                    ' Type and periodicity come from the requirement
                                                                    ' row, not from the individually assigned exam.
                                                                    Select Case oTpCargoEx.TipoExame
                                                                        Case 1
                                                                            '-----------------------------------------------------------------------------------------
                                                                            '-- inicio scan tabela de Exames Medicos do Cargo (Periodicidade)
                                                                            '-----------------------------------------------------------------------------------------
                                                                            oTpCargoExPer = New o76SauLotCrgExmPer
                                                                            ' The period table is keyed by the filial, lotação
                                                                            ' prefix and cargo of the combination that matched,
                                                                            ' so the age intervals come from the same level
                                                                            ' where the requirement was found.
                                                                            With oTpCargoExPer
                                                                                .BD = CR77LibLogin.HSIS.BDConexao
                                                                                .TipoBanco = CR77LibLogin.HSIS.BDClasse
                                                                                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                                                                                .NroFilial = oTpCargoEx.NroFilial
                                                                                .CodLotacao = oTpCargoEx.CodLotacao
                                                                                .CodCargo = oTpCargoEx.CodCargo
                                                                                .CodExameMedico = oTpCargoEx.CodExameMedico
                                                                                .TotalSet = False
                                                                                .MontaSet()
                                                                                ' With no period row (Retorno not 0), no notice is
                                                                                ' given, and the Exit Do after this block still ends
                                                                                ' the record walk.
                                                                                If .Retorno = 0 Then
                                                                                    ' Same age bands as the individual path.
                                                                                    nIdade = fIdadeAnos(oVerificacaoExame.DataNascim, Today)
                                                                                    Select Case nIdade
                                                                                        Case Is < 18
                                                                                            dtAux6M = VBLibrary.VB6VariantMethods.DateAdd6("m", .ExmMedPerMenor18, dtAux3M)
                                                                                        Case Is < 46
                                                                                            dtAux6M = VBLibrary.VB6VariantMethods.DateAdd6("m", .ExmMedPer18a45, dtAux3M)
                                                                                        Case Else
                                                                                            dtAux6M = VBLibrary.VB6VariantMethods.DateAdd6("m", .ExmMedPerMaior45, dtAux3M)
                                                                                    End Select
                                                                                    ' Same thresholds: 1 to 45 days ahead gives "a
                                                                                    ' vencer", 15 or more days past gives overdue, and
                                                                                    ' anything between gives nothing.
                                                                                    nRetorno = VBLibrary.VB6VariantMethods.DateDiff6("d", Today, dtAux6M, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                                                                                    If nRetorno > 0 And nRetorno <= 45 Then ' a vencer em 45 dias
                                                                                        oControleEnvioEmail = New o77SAU_CTL_EML_EXAME
                                                                                        With oControleEnvioEmail
                                                                                            .BDConexao = CR77LibLogin.HSIS.BDConexao
                                                                                            .BDClasse = CR77LibLogin.HSIS.BDClasse
                                                                                            .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                                            .CodExameMedico = oTpCargoEx.CodExameMedico
                                                                                            .CodPessoa = oVerificacaoExame.CodPessoa
                                                                                            ' The due date goes to the control lookup, as in the
                                                                                            ' individual scan.
                                                                                            .DataExame = dtAux6M
                                                                                            .TipoVcto = 2
                                                                                            .MontaSet()
                                                                                            If .Retorno = 1 And _
                                                                                               (sEmailSup <> "" Or sEmailMed <> "" Or sNomeCampoEmailAlterna <> "") Then
                                                                                                nAux = nAux + 1
                                                                                                ReDim Preserve CR77Email.vEmailaVencer45(nAux)
                                                                                                With CR77Email.vEmailaVencer45(nAux)
                                                                                                    .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                                                    .CodExameMedico = oTpCargoEx.CodExameMedico
                                                                                                    .TipoEmail = 7 ' Email por vencimentoi do exame
                                                                                                    .CodPessoaSuperv = oVerificacaoExame.CodPessoaSuperv
                                                                                                    .CodPessoa = oVerificacaoExame.CodPessoa
                                                                                                    .Matricula = oVerificacaoExame.NroMatrExterno
                                                                                                    .Nome = oVerificacaoExame.NomeExtenso
                                                                                                    .Empresa = oVerificacaoExame.CodEmpresa
                                                                                                    .Filial = oVerificacaoExame.NroFilial
                                                                                                    .P_EmpLotac = CR77Lib.P_EmpLotac
                                                                                                    .CodLotacao = oVerificacaoExame.CodLotacao
                                                                                                    .DenLotacao = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, oVerificacaoExame.CodLotacao)
                                                                                                    .P_EmpCargo = CR77Lib.P_EmpCargo
                                                                                                    .CodCargo = sCodCargo
                                                                                                    .DenCargo = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, sCodCargo)
                                                                                                    .EmailSuperv = sEmailSup & ""
                                                                                                    .EmailSupervAlter = sNomeCampoEmailAlterna & ""
                                                                                                    .EmailMedico = sEmailMed & ""
                                                                                                    .DataExame = VBLibrary.VB6Methods.Format6(dtAux6M, "dd/mm/yyyy", 0, 0)
                                                                                                    .DataProcesso = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                                                                                End With
                                                                                                Call oControleEnvioEmail.Inclui()
                                                                                            End If
                                                                                        End With
                                                                                        oControleEnvioEmail = Nothing
                                                                                    End If
                                                                                    ' Overdue by 15 days or more: TipoVcto 1.
                                                                                    If nRetorno <= -15 Then ' vencido
                                                                                        oControleEnvioEmail = New o77SAU_CTL_EML_EXAME
                                                                                        With oControleEnvioEmail
                                                                                            .BDConexao = CR77LibLogin.HSIS.BDConexao
                                                                                            .BDClasse = CR77LibLogin.HSIS.BDClasse
                                                                                            .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                                            .CodExameMedico = oTpCargoEx.CodExameMedico
                                                                                            .CodPessoa = oVerificacaoExame.CodPessoa
                                                                                            .DataExame = dtAux6M
                                                                                            .TipoVcto = 1
                                                                                            .MontaSet()
                                                                                            If .Retorno = 1 And _
                                                                                               (sEmailSup <> "" Or sEmailMed <> "" Or sNomeCampoEmailAlterna <> "") Then
                                                                                                ' nContador keeps rising across both scans and all
                                                                                                ' persons, so the overdue entries of the whole run
                                                                                                ' share one array.
                                                                                                nContador = nContador + 1

                                                                                                ReDim Preserve CR77Email.vEmailVencido15(nContador)

                                                                                                With CR77Email.vEmailVencido15(nContador)
                                                                                                    .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                                                    .CodExameMedico = oTpCargoEx.CodExameMedico
                                                                                                    .TipoEmail = 7 ' Email por vencimentoi do exame
                                                                                                    .CodPessoaSuperv = oVerificacaoExame.CodPessoaSuperv
                                                                                                    .CodPessoa = oVerificacaoExame.CodPessoa
                                                                                                    .Matricula = oVerificacaoExame.NroMatrExterno
                                                                                                    .Nome = oVerificacaoExame.NomeExtenso
                                                                                                    .Empresa = oVerificacaoExame.CodEmpresa
                                                                                                    .Filial = oVerificacaoExame.NroFilial
                                                                                                    .P_EmpLotac = CR77Lib.P_EmpLotac
                                                                                                    .CodLotacao = oVerificacaoExame.CodLotacao
                                                                                                    .DenLotacao = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, oVerificacaoExame.CodLotacao)
                                                                                                    .P_EmpCargo = CR77Lib.P_EmpCargo
                                                                                                    .CodCargo = sCodCargo
                                                                                                    .DenCargo = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, sCodCargo)
                                                                                                    .EmailSuperv = sEmailSup & ""
                                                                                                    .EmailSupervAlter = sNomeCampoEmailAlterna & ""
                                                                                                    .EmailMedico = sEmailMed & ""
                                                                                                    .DataExame = VBLibrary.VB6Methods.Format6(dtAux6M, "dd/mm/yyyy", 0, 0)
                                                                                                    .DataProcesso = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                                                                                End With
                                                                                                Call oControleEnvioEmail.Inclui()
                                                                                            End If
                                                                                        End With
                                                                                        oControleEnvioEmail = Nothing
                                                                                    End If
                                                                                End If
                                                                            End With
                                                                            ' Released before the record walk ends, since a new
                                                                            ' object is created for each matching record.
                                                                            oTpCargoExPer = Nothing
                                                                            '-----------------------------------------------------------------------------------------
                                                                            '-- fim scan tabela de Exames Medicos do Cargo (Periodicidade)
                                                                            '-----------------------------------------------------------------------------------------
                                                                            Exit Do
                                                                        Case Else
                                                                            ' Same rules as in the individual scan, using the
                                                                            ' requirement row's PeriodExCompl and the person's
                                                                            ' contract start.
                                                                            dtAux6M = fRetornaDataAuxiliar(dtAux3M, oTpCargoEx.PeriodExCompl, oVerificacaoExame.DtInicioContrato)
                                                                            ' Code 10 takes the row's own age table in the same way.
                                                                            If oTpCargoEx.PeriodExCompl = 10 Then
                                                                                ' Age bands taken from the requirement row's
                                                                                ' complementary table.
                                                                                nIdade = fIdadeAnos(oVerificacaoExame.DataNascim, Today)
                                                                                nMeses = If(nIdade < 18, oTpCargoEx.ExmMedCplMenor18, If(nIdade < 46, oTpCargoEx.ExmMedCpl18a45, oTpCargoEx.ExmMedCplMaior45))
                                                                                If nMeses <> 0 Then dtAux6M = VBLibrary.VB6VariantMethods.DateAdd6("m", nMeses, dtAux3M)
                                                                            End If
                                                                            ' No due date: the record walk ends without a
                                                                            ' notice.
                                                                            If dtAux6M Is Nothing Then Exit Do

                                                                            ' Days from today to the due date, tested against
                                                                            ' the same two ranges.
                                                                            nRetorno = VBLibrary.VB6VariantMethods.DateDiff6("d", Today, dtAux6M, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

                                                                            ' Due within 1 to 45 days: TipoVcto 2.
                                                                            If nRetorno > 0 And nRetorno <= 45 Then ' a vencer em 45 dias
                                                                                oControleEnvioEmail = New o77SAU_CTL_EML_EXAME
                                                                                With oControleEnvioEmail
                                                                                    .BDConexao = CR77LibLogin.HSIS.BDConexao
                                                                                    .BDClasse = CR77LibLogin.HSIS.BDClasse
                                                                                    .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                                    .CodExameMedico = oTpCargoEx.CodExameMedico
                                                                                    .CodPessoa = oVerificacaoExame.CodPessoa
                                                                                    .DataExame = dtAux6M
                                                                                    .TipoVcto = 2
                                                                                    .MontaSet()
                                                                                    If .Retorno = 1 And _
                                                                                       (sEmailSup <> "" Or sEmailMed <> "" Or sNomeCampoEmailAlterna <> "") Then
                                                                                        nAux = nAux + 1

                                                                                        ReDim Preserve CR77Email.vEmailaVencer45(nAux)

                                                                                        With CR77Email.vEmailaVencer45(nAux)
                                                                                            .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                                            .CodExameMedico = oTpCargoEx.CodExameMedico
                                                                                            .TipoEmail = 7 ' Email por vencimentoi do exame
                                                                                            .CodPessoaSuperv = oVerificacaoExame.CodPessoaSuperv
                                                                                            .CodPessoa = oVerificacaoExame.CodPessoa
                                                                                            .Matricula = oVerificacaoExame.NroMatrExterno
                                                                                            .Nome = oVerificacaoExame.NomeExtenso
                                                                                            .Empresa = oVerificacaoExame.CodEmpresa
                                                                                            .Filial = oVerificacaoExame.NroFilial
                                                                                            .P_EmpLotac = CR77Lib.P_EmpLotac
                                                                                            .CodLotacao = oVerificacaoExame.CodLotacao
                                                                                            .DenLotacao = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, oVerificacaoExame.CodLotacao)
                                                                                            .P_EmpCargo = CR77Lib.P_EmpCargo
                                                                                            .CodCargo = sCodCargo
                                                                                            .DenCargo = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, sCodCargo)
                                                                                            .EmailSuperv = sEmailSup & ""
                                                                                            .EmailSupervAlter = sNomeCampoEmailAlterna & ""
                                                                                            .EmailMedico = sEmailMed & ""
                                                                                            .DataExame = VBLibrary.VB6Methods.Format6(dtAux6M, "dd/mm/yyyy", 0, 0)
                                                                                            .DataProcesso = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                                                                        End With
                                                                                        Call oControleEnvioEmail.Inclui()
                                                                                    End If
                                                                                End With
                                                                                oControleEnvioEmail = Nothing
                                                                            End If
                                                                            ' Overdue by 15 days or more: TipoVcto 1.
                                                                            If nRetorno <= -15 Then ' vencido
                                                                                oControleEnvioEmail = New o77SAU_CTL_EML_EXAME
                                                                                With oControleEnvioEmail
                                                                                    .BDConexao = CR77LibLogin.HSIS.BDConexao
                                                                                    .BDClasse = CR77LibLogin.HSIS.BDClasse
                                                                                    .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                                    .CodExameMedico = oTpCargoEx.CodExameMedico
                                                                                    .CodPessoa = oVerificacaoExame.CodPessoa
                                                                                    .DataExame = dtAux6M
                                                                                    .TipoVcto = 1
                                                                                    .MontaSet()
                                                                                    If .Retorno = 1 And _
                                                                                       (sEmailSup <> "" Or sEmailMed <> "" Or sNomeCampoEmailAlterna <> "") Then
                                                                                        ' nContador numbers overdue entries across both
                                                                                        ' scans.
                                                                                        nContador = nContador + 1

                                                                                        ReDim Preserve CR77Email.vEmailVencido15(nContador)

                                                                                        With CR77Email.vEmailVencido15(nContador)
                                                                                            .P_EmpExMed = CR77Lib.P_EmpExMed
                                                                                            .CodExameMedico = oTpCargoEx.CodExameMedico
                                                                                            .TipoEmail = 7 ' Email por vencimentoi do exame
                                                                                            .CodPessoaSuperv = oVerificacaoExame.CodPessoaSuperv
                                                                                            .CodPessoa = oVerificacaoExame.CodPessoa
                                                                                            .Matricula = oVerificacaoExame.NroMatrExterno
                                                                                            .Nome = oVerificacaoExame.NomeExtenso
                                                                                            .Empresa = oVerificacaoExame.CodEmpresa
                                                                                            .Filial = oVerificacaoExame.NroFilial
                                                                                            .P_EmpLotac = CR77Lib.P_EmpLotac
                                                                                            .CodLotacao = oVerificacaoExame.CodLotacao
                                                                                            .DenLotacao = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, oVerificacaoExame.CodLotacao)
                                                                                            .P_EmpCargo = CR77Lib.P_EmpCargo
                                                                                            .CodCargo = sCodCargo
                                                                                            .DenCargo = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, sCodCargo)
                                                                                            .EmailSuperv = sEmailSup & ""
                                                                                            .EmailSupervAlter = sNomeCampoEmailAlterna & ""
                                                                                            .EmailMedico = sEmailMed & ""
                                                                                            .DataExame = VBLibrary.VB6Methods.Format6(dtAux6M, "dd/mm/yyyy", 0, 0)
                                                                                            .DataProcesso = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                                                                        End With
                                                                                        Call oControleEnvioEmail.Inclui()
                                                                                    End If
                                                                                End With
                                                                                oControleEnvioEmail = Nothing
                                                                                ' Ends the record walk after an overdue notice.
                                                                                Exit Do
                                                                            End If
                                                                            ' Due date outside both ranges: no later record of
                                                                            ' this exam is looked at.
                                                                            Exit Do
                                                                    End Select
                                                                End If
                                                                ' Only records whose Parecer is not "1" reach this
                                                                ' read.
                                                                Call oExamePessoa.LeProximo()
                                                            Loop
                                                        End If
                                                    End With
                                                    '-----------------------------------------------------------------------------------------
                                                    '-- fim scan tabela de Exames Medicos (Pessoa)
                                                    '-----------------------------------------------------------------------------------------
                                                    oExamePessoa = Nothing
                                                End If

                                                ' Next requirement row for this filial, prefix and
                                                ' cargo combination.
                                                Call oTpCargoEx.LeProximo()
                                            Loop
                                        Next nTpCargo
                                    Next nTpMatr
                                Next nLinAux
                            End With
                            ' Released once the 2 × n × 2 combinations have been queried for this
                            ' person.
                            oTpCargoEx = Nothing

                            ' ni counts the persons processed so far.
                            ni += 1
                            ' The value sent is ni × nPercent. Example: with 40 persons nPercent
                            ' is 2.5, so the 10th person reports 25 and the 40th reports 100.
                            nRetorno = CR77LibView.CR_fSetProgresso("Exames Médicos (Email)", 1, "Controle Vencimento Exames...", "", (ni * nPercent))
                            ' Moves to the next person. The outer Do While ends when Retorno is no
                            ' longer 0.
                            Call oVerificacaoExame.LeProximo()
                        Loop
                    End If

                End With

                ' Sends everything gathered in the three CR77Email arrays as type 7. A jump to L1
                ' skips this call: a lotação without a hierarchy level or no lotação breaks, before
                ' anything is gathered. A zero parameter 41 ends the loop, so what was gathered is sent.
                Call CR77Email.CR_s77EnviaEmail(My.Forms.MDISaude, 0, 0, 7, False, "", "")
            End If
        End With

' Reached after a normal run, after each validation stop and from the error handler.
L1:
        ' Clears the progress display before the lookup objects are released and the pointer is
        ' restored.
        Call CR77Lib.CR_sResetProgresso()

        ' The lookup objects are set to Nothing on this shared exit, whichever way the run ended.
        oVerificacaoExame = Nothing
        oExameIndividual = Nothing
        oExamePessoa = Nothing
        oExamePeriodIndiv = Nothing
        oTpCargoEx = Nothing
        oTpCargoExPer = Nothing
        oPessoas = Nothing
        oMedResp = Nothing
        oMedico = Nothing
        oControleEnvioEmail = Nothing

        ' The hourglass set at the start of sEnviaEmail is put back here.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
errError:
        ' The error is shown with the procedure name and Erl() appended. The value it returns
        ' decides below whether the run goes on.
        nRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sEnviaEmail - Linha: " & Erl(), 0)
        ' A return of 5 resumes at the statement after the one that failed. Any other answer
        ' abandons the run through L1, after sending what was gathered: those notices already
        ' have their control rows, so no later run would send them.
        If nRetorno = 5 Then Resume Next
        Call CR77Email.CR_s77EnviaEmail(My.Forms.MDISaude, 0, 0, 7, False, "", "")
        Resume L1

    End Sub
End Class
