Imports Microsoft.VisualBasic
Imports VBLibrary
Imports ADODB
Imports CRObjetos80
Imports CRLib80
Imports CR77Lib
Imports CR77LibLogin
Imports CR77LibView
Imports CRAgBco80
Imports CR77LibNomeSet
Imports CR77Email

Partial Class MDISaude
    Inherits VBLibrary.VB6MdiForm

    ' Names this screen uses unqualified: Retorno of a data object when a row was read; the e-mail check's privilege (edit).
    Private Const ROTINA_SUCESSO As Integer = 0
    ''' <summary>
    ''' Taken from the Alterar member of CRSegMgr80's privilege enumeration, so its value follows
    ''' that library; sEnviaEmail passes it to CR_f76ChecaUsrPriv together with the ConvExMd
    ''' privilege code and the argument 1.
    ''' </summary>
    Private Const crEditar As Integer = CRSegMgr80.crEnumPrivilegios.Alterar

    ''' <summary>
    ''' For each employee, checks individually assigned exams and then exams required by lotation
    ''' and cargo. Queues missing notices into vEmailExameAusente, due-soon notices (1 to 45 days
    ''' ahead) into vEmailaVencer45, and overdue notices (15 or more days past) into
    ''' vEmailVencido15. Writes one control record per queued notice, then sends the type 7 e-mails
    ''' once at the end.
    ''' </summary>
    Private Sub sEnviaEmail()
        '---------------------------------------------------------------------------------------
        'Envia email de vencimento de exame (7)
        '---------------------------------------------------------------------------------------
        On Error GoTo L8

        ' Holds the lotation prefix lengths that Strings.Left uses in the lotation/cargo pass. It
        ' is filled from index 1 up to vidigequicodpessoas; index 0 is allocated but never read.
        Dim vCodPessoas() As Short
        ' Employees processed so far. It starts at 0 and rises by one after both passes of each
        ' employee; multiplied by vfPercent, it gives the value passed to the progress display.
        Dim viqticodpessoas As Integer
        ' Count returned by CR_fNroQbrLot and read once per run. It is the upper bound of
        ' vCodPessoas and of the prefix loop; when it is 0, the lotation/cargo pass reads no rows
        ' at all.
        Dim vidigequicodpessoas As Short
        ' Set to 0 before the employee loop and not changed afterwards, so MontaSet_15487 receives
        ' 0 as its second argument for every employee.
        Dim vicodpessoas As Short
        ' Counter and top index of vEmailExameAusente, the list of missing-exam notices.
        Dim visomaqtis As Short
        ' Counter and top index of vEmailVencido15, the list of exams overdue by 15 days or more.
        Dim viVencido15 As Short
        ' Counter and top index of vEmailaVencer45, the list of exams due within the next 45 days.
        Dim viaVencer45 As Short

        ' Used only to fetch the enabled setting for e-mail type 7; nothing else is read from it
        ' in this method.
        Dim vo77CadastroEmail As o77CadCadastroEmail
        ' Result of CarregaHabilitado(7); the only thing tested is whether it is Nothing.
        Dim vo77EmailVwHab As o77CadastroEmail
        ' The employee row set that drives the outer loop. Its current row supplies the employee
        ' and supervisor codes, branch, lotation, birth date, contract start, registration number
        ' and name used by every notice.
        Dim vo76SauVerifExm As oSauVerifExm
        ' Exams assigned to the current employee individually, walked in the first pass; a new
        ' object is created for each employee.
        Dim vo76SauExmIndiv As oSauExmIndiv
        ' Exam history of the current employee for one exam. A new object is built for each exam
        ' that passes the type filter, in both passes.
        Dim vo76SauExmPess As oSauExmPess
        ' Periodicity in months per age band for a type 1 individual exam, keyed by employee and
        ' exam.
        Dim vo76SauExmPerIndiv As oSauExmPerIndiv
        ' Exams required for one combination of branch, lotation prefix and cargo, walked in the
        ' second pass; the same object is reused for every combination of one employee.
        Dim vo76SauLotCrgExm As o76SauLotCrgExm
        ' Periodicity in months per age band for a type 1 lotation/cargo exam, keyed by the
        ' branch, lotation and cargo of the row returned in the second pass.
        Dim vo76SauLotCrgExmPer As o76SauLotCrgExmPer
        ' Person lookup used to read the supervisor's e-mail address.
        Dim voOutPesPes As oPesPes
        ' Responsible physician for the employee's company and branch; only its CodMedico is
        ' passed on, to the physician lookup.
        Dim vo76SauMedResp As oSauMedResp
        ' Physician record, read only for its e-mail address.
        Dim vo76SauMedico As oSauMedico
        ' Control record for one notice key. Every check creates its own instance, looks it up
        ' with MontaSet and writes it with Inclui only when a notice is queued.
        Dim vo77SAU_CTL_EML_EXAME As o77SAU_CTL_EML_EXAME
        ' Exam date of the first history record with Parecer "1", kept as text; every due date is
        ' computed from it.
        Dim vsDataExame As String
        ' Due date of the current exam, as text. In the non-periodic branch an empty value means
        ' there is no due date, and the history walk ends.
        Dim vsDataExameVencido As String
        ' Number of employee rows reported by NroRegistros; the only test made on it is whether it
        ' is above 0.
        Dim viLinhas As Integer
        Dim vfPercent As Single
        ' Parameter 41 of the employee's branch, as a number. Only the zero test on it changes the
        ' flow; the 45-day and 15-day windows below are fixed in the code.
        Dim viDiasAntecPadrao As Short
        ' Holds the age in completed years computed below.
        Dim viDiasVencimento As Short
        ' Months of the exam's age band, for periodicity code 10.
        Dim viMeses As Short
        ' Days until the due date; negative once it has passed. Being a Short, it limits the gap
        ' that can be stored.
        Dim viVctoPeriod As Short
        ' Receives the results of CR_Msg, CR_fGetCampoUsuario, CR_fSetProgresso and CR_ExibeErros.
        ' Only the last one, in the error handler, is tested.
        Dim viRetorno As Short
        ' Runs from 1 to 2 in the second pass: 1 uses the employee's own branch and 2 uses branch
        ' 0.
        Dim viFilial As Short
        ' Used twice: first as the index that fills vCodPessoas, then as the index into it in the
        ' prefix loop of the second pass.
        Dim viLoc As Short
        ' Runs from 1 to 2 in the second pass: 1 uses the employee's cargo and 2 uses cargo "0".
        Dim viCargo As Short
        ' Supervisor address of the current employee; it is reset to "" before each lookup.
        Dim vsEmailPessSuperv As String = ""
        ' Address of the responsible physician for the current employee's company and branch.
        Dim vsEmailMedico As String = ""
        ' Cargo code of the current employee, filled once per employee before either pass reads
        ' it.
        Dim vsCodCargoSuperv As String = ""
        ' Alternate address, read from a user field of the supervisor. It starts as "" and is
        ' reset for each employee.
        Dim vsEmailPessAlter As String = ""
        ' Text of parameter 41 for the employee's branch, before Val turns it into
        ' viDiasAntecPadrao.
        Dim vsEmailFilial As String = ""

        ' The hourglass is reset at L7, which every exit path reaches, including the error
        ' handler.
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' The three counters are still 0 here, so each list is reset to a single element at index
        ' 0. ReDim without Preserve discards whatever the lists held before, even when no employee
        ' is found. Entries are stored from index 1 on, because each counter is raised before its
        ' ReDim Preserve.
        ReDim vEmailExameAusente(visomaqtis)
        ' Like vEmailExameAusente, these two lists are declared outside this method. After the
        ' run, each holds its entries at indexes 1 up to its counter.
        ReDim vEmailVencido15(viVencido15)
        ReDim vEmailaVencer45(viaVencer45)

        ' MDIForm_Load calls this method for customers DMS0000, CST0080 and CST0092 when GEF
        ' parameter 3000 reads 1, so it runs before the load clears lfLoading. Every data object
        ' here works on HSIS.BDConexao, which MDIForm_Unload closes.
        vo77CadastroEmail = New o77CadCadastroEmail(HSIS.BDConexao)
        With vo77CadastroEmail
            ' E-mail type 7 must be enabled. Without it, the run stops before any employee is
            ' read.
            vo77EmailVwHab = .CarregaHabilitado(7) 'Exame Médico - Vencimento de Exame
        End With
        ' Any object other than Nothing lets the run continue; the returned setting is not read
        ' any further here.
        If vo77EmailVwHab Is Nothing Then
            ' The message names type 7. After it, the run skips both the privilege test and the
            ' send.
            Call VB6Methods.MsgBox6("Nenhum tipo de e-mail habilitado para o tipo de Email (7 - Vencimento Exame)!", vbCritical, "Crítica")
            ' Jumping to L7 also skips CR_s77EnviaEmail, so nothing is sent. The three lists stay
            ' as the ReDims above left them, each holding only index 0.
            GoTo L7
        End If

        ' Only level 0 users, or users with edit privilege on ConvExMd, run the check. Anyone else
        ' falls through to L7 with no message. VB's Or evaluates both sides, so the privilege
        ' check is called for level 0 users too.
        If HSIS.UsrNivel = 0 Or CR_f76ChecaUsrPriv(O_SAU.O_Priv.ConvExMd, crEditar, 1) Then

            ' This is the only assignment to vicodpessoas in the method.
            vicodpessoas = 0

            ' Read once per run rather than once per employee, so every employee's lotation code
            ' is cut at the same set of lengths.
            vidigequicodpessoas = oModObj.CR_fNroQbrLot()
            ' Sized to the count, which gives indexes 0 to n; both loops over the array start at
            ' 1.
            ReDim vCodPessoas(vidigequicodpessoas)
            ' Fills the lengths in reverse: with n = 3, index 1 gets CR_fNroPosLot(3), index 2
            ' gets CR_fNroPosLot(2) and index 3 gets CR_fNroPosLot(1).
            For viLoc = 1 To vidigequicodpessoas
                ' n - viLoc + 1 runs from n down to 1 while viLoc runs from 1 up to n, so the
                ' prefix loop later visits the positions starting from the highest.
                vCodPessoas(viLoc) = oModObj.CR_fNroPosLot(vidigequicodpessoas - viLoc + 1)
            Next

            ' Created once for the run. Its rows are the employees of the company in
            ' HSIS.CodEmpresa at the time of the call, with the filter properties set just below,
            ' before NroRegistros is read.
            vo76SauVerifExm = New oSauVerifExm
            With vo76SauVerifExm
                .BD = HSIS.BDConexao
                .TipoBanco = HSIS.BDClasse
                ' The filter uses the session's company, while the physician lookup and the queued
                ' notices use the CodEmpresa reported by each employee row.
                .CodEmpresa = HSIS.CodEmpresa

                ' NroRegistros > 0 guards the division below. With no employees the loop is
                ' skipped, and CR_s77EnviaEmail below sends the lists emptied above.
                viLinhas = .NroRegistros

                If viLinhas > 0 Then
                    ' Progress share per employee: with 40 employees each one adds 2.5, so the
                    ' 40th reaches 100.
                    vfPercent = 100 / .NroRegistros
                    ' Ordering 1 is set before MontaSet opens the rows. Because a zero parameter
                    ' 41 ends the loop, this order also decides which employees are left unchecked
                    ' in that case.
                    .OrdemSet = 1
                    ' Opens the employee rows. Retorno then shows whether there is a current row,
                    ' and the LeProximo at the end of the loop body moves to the next one.
                    .MontaSet()

                    ' Each pass handles one employee. The branch parameter, the three recipient
                    ' addresses and the cargo are read first, then come the individual pass, the
                    ' lotation/cargo pass and the progress update.
                    Do While .Retorno = ROTINA_SUCESSO
                        ' Parameter 41 is read for each employee's own branch (.NroFilial), so
                        ' employees in different branches can get different values. Val returns 0
                        ' for empty or non-numeric text.
                        Call oFAD.CR_fGetParametrosSistema(2, HSIS.CodEmpresa, .NroFilial, 41, vsEmailFilial)
                        ' Text "30" gives 30 and lets the employee through. Text such as "30 dias"
                        ' also gives 30, because Val reads the leading digits and stops at the
                        ' first letter.
                        viDiasAntecPadrao = Val(vsEmailFilial)
                        ' A zero value stops the whole run at the first such employee. Message 608
                        ' is shown, and the loop is left, so whatever was queued so far is still sent.
                        If viDiasAntecPadrao = 0 Then
                            ' The answer is stored in viRetorno but not tested, so the loop is
                            ' left whichever button the user picks.
                            viRetorno = oErr.CR_Msg(608, _
                            vbCritical, _
                            "Crítica")
                            ' This leaves the employee loop, not just this employee. The progress
                            ' display is not advanced for this employee or for any later one.
                            Exit Do

                        End If

                        ' Reset for each employee so that a failed lookup never leaves the
                        ' previous supervisor's address in place.
                        vsEmailPessSuperv = ""
                        ' A new person object per employee, keyed by the supervisor code of the
                        ' current employee row, not by the employee's own code.
                        voOutPesPes = New oPesPes
                        With voOutPesPes
                            .BD = HSIS.BDConexao
                            .CodPessoa = vo76SauVerifExm.CodPessoaSuperv
                            ' No result code is checked here; a failed search shows up only as an
                            ' empty or Nothing Email.
                            .BuscaPessoa()
                            ' A Nothing address becomes "", so the recipient tests below can
                            ' compare with "".
                            vsEmailPessSuperv = IIf(.Email Is Nothing, "", .Email)
                        End With
                        ' Only the address string is kept; the person object is released right
                        ' away.
                        voOutPesPes = Nothing

                        ' The physician address comes from the responsible physician of the
                        ' employee's company and branch, then from that physician's record. It
                        ' stays "" unless both lookups return ROTINA_SUCESSO.
                        vsEmailMedico = ""
                        ' A new object per employee, so no filter from the previous employee's
                        ' lookup is left in place.
                        vo76SauMedResp = New oSauMedResp
                        With vo76SauMedResp
                            .BD = HSIS.BDConexao
                            .TipoBanco = HSIS.BDClasse
                            .CodEmpresa = vo76SauVerifExm.CodEmpresa
                            .NroFilial = vo76SauVerifExm.NroFilial
                            ' TotalSet is False for both physician lookups and True for the exam
                            ' and history lookups. Each object is new, so the value is set every
                            ' time before MontaSet.
                            .TotalSet = False
                            ' P_EmpExMed goes in as the argument, while CodEmpresa and NroFilial
                            ' carry the employee row's company and branch.
                            .MontaSet(P_EmpExMed)
                            If .Retorno = ROTINA_SUCESSO Then
                                vo76SauMedico = New oSauMedico
                                With vo76SauMedico
                                    .BD = HSIS.BDConexao
                                    .TipoBanco = HSIS.BDClasse
                                    ' The physician record is keyed by P_EmpExMed and the
                                    ' CodMedico found above, not by the employee row's company.
                                    .CodEmpresa = P_EmpExMed
                                    .CodMedico = vo76SauMedResp.CodMedico
                                    .TotalSet = False
                                    .MontaSet()
                                    If .Retorno = ROTINA_SUCESSO Then
                                        vsEmailMedico = IIf(.Email Is Nothing, "", .Email)
                                    End If
                                End With
                                vo76SauMedico = Nothing
                            End If
                        End With
                        vo76SauMedResp = Nothing

                        ' The alternate address is read from user field 2000 of the supervisor. It
                        ' is cleared first so the previous employee's value is not carried over.
                        vsEmailPessAlter = ""
                        ' The result code goes to viRetorno and is not tested. The recipient tests
                        ' below see only the text left in vsEmailPessAlter, which started as ""
                        ' for this employee.
                        viRetorno = oModObj.CR_fGetCampoUsuario(vo76SauVerifExm.CodPessoaSuperv, _
                                    2000, _
                                    vsEmailPessAlter)

                        ' Cargo code of the employee (CodPessoa). It fills CodCargo and DenCargo
                        ' of every notice and is the first cargo tried in the lotation/cargo pass.
                        vsCodCargoSuperv = oModObj.CR_f76GetCodCargoPessoa(vo76SauVerifExm.CodPessoa)

                        ' First pass: exams assigned to the employee individually.
                        vo76SauExmIndiv = New oSauExmIndiv
                        ' Created after the three addresses and the cargo are known, because every
                        ' notice of the first pass copies them.
                        With vo76SauExmIndiv
                            .BD = HSIS.BDConexao
                            .TipoBanco = HSIS.BDClasse
                            .TotalSet = True
                            ' The arguments are P_EmpExMed, vicodpessoas (0) and the current
                            ' employee's code; TotalSet is set to True just before the call.
                            .MontaSet_15487(P_EmpExMed, vicodpessoas, vo76SauVerifExm.CodPessoa)

                            ' Each pass handles one individual exam. The LeProximo at the bottom
                            ' is outside the type filter, so rejected exams are stepped over too.
                            Do While .Retorno = ROTINA_SUCESSO
                                ' Only type 1 exams, or other types flagged ComplPartExPer = 1,
                                ' are checked. All other exams are skipped entirely.
                                If .TipoExame = 1 Or (.TipoExame <> 1 And .ComplPartExPer = 1) Then

                                    ' Carries HSIS.CustomID as CodCustom and the current
                                    ' employee's code, so the history read is the employee's own
                                    ' record for this exam.
                                    vo76SauExmPess = New oSauExmPess
                                    With vo76SauExmPess
                                        .BD = HSIS.BDConexao
                                        .TipoBanco = HSIS.BDClasse
                                        .CodCustom = HSIS.CustomID
                                        .CodPessoa = vo76SauVerifExm.CodPessoa
                                        .TotalSet = True
                                        ' The last two arguments are 0 for every exam in both
                                        ' passes; TotalSet is set to True before the call.
                                        .MontaSet(P_EmpExMed, _
                                            vo76SauExmIndiv.CodExameMedico, 0, 0)
                                        ' A history lookup result of 1 is treated as no exam on
                                        ' record, and a missing-exam notice (TipoVcto 0) is
                                        ' queued. Any other result leads to the history walk
                                        ' below.
                                        If .Retorno = 1 Then

                                            ' A new control object per check, so no key field from
                                            ' an earlier check is carried into this lookup.
                                            vo77SAU_CTL_EML_EXAME = New o77SAU_CTL_EML_EXAME
                                            With vo77SAU_CTL_EML_EXAME
                                                .BDConexao = HSIS.BDConexao
                                                .BDClasse = HSIS.BDClasse
                                                .P_EmpExMed = P_EmpExMed
                                                .CodExameMedico = vo76SauExmIndiv.CodExameMedico
                                                .CodPessoa = vo76SauVerifExm.CodPessoa
                                                ' For a missing exam, the control key carries
                                                ' today's date as the exam date.
                                                .DataExame = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                                .TipoVcto = 0
                                                ' Only Retorno is read after this lookup. The key is
                                                ' the exam company, exam, employee, date and
                                                ' TipoVcto set above.
                                                .MontaSet()
                                                ' A notice is queued only when the control lookup
                                                ' returns 1 and at least one of the three addresses
                                                ' is filled. Inclui then stores the control record,
                                                ' which keeps the same notice from being queued
                                                ' again. When all three addresses are empty, nothing
                                                ' is queued and no control record is written, so the
                                                ' exam is checked again on the next run.
                                                If .Retorno = 1 And _
                                                    (vsEmailPessSuperv <> "" Or _
                                                    vsEmailMedico <> "" Or vsEmailPessAlter <> "") Then

                                                    ' The counter is raised first, so after ReDim
                                                    ' Preserve the new entry lands at the new top index
                                                    ' and index 0 is never filled. The counters are
                                                    ' Short, so a list past 32767 entries overflows and
                                                    ' goes to L8.
                                                    visomaqtis = visomaqtis + 1
                                                    ' Preserve keeps indexes 1 to visomaqtis - 1. The
                                                    ' first missing-exam entry of the run turns the
                                                    ' bounds from 0..0 into 0..1.
                                                    ReDim Preserve vEmailExameAusente(visomaqtis)

                                                    ' The same set of fields is written in all ten
                                                    ' queueing blocks of this method, five per pass, so
                                                    ' a field added to one entry must be filled in every
                                                    ' block that queues that list.
                                                    With vEmailExameAusente(visomaqtis)
                                                        .P_EmpExMed = P_EmpExMed
                                                        .CodExameMedico = vo76SauExmIndiv.CodExameMedico
                                                        ' Type 7 matches the setting checked by
                                                        ' CarregaHabilitado(7) and the type passed to
                                                        ' CR_s77EnviaEmail.
                                                        .TipoEmail = 7
                                                        .CodPessoaSuperv = vo76SauVerifExm.CodPessoaSuperv
                                                        .CodPessoa = vo76SauVerifExm.CodPessoa
                                                        ' Matricula comes from the employee row's
                                                        ' NroMatrExterno.
                                                        .Matricula = vo76SauVerifExm.NroMatrExterno
                                                        .Nome = vo76SauVerifExm.NomeExtenso
                                                        .Empresa = vo76SauVerifExm.CodEmpresa
                                                        .Filial = vo76SauVerifExm.NroFilial
                                                        .P_EmpLotac = P_EmpLotac
                                                        .CodLotacao = vo76SauVerifExm.CodLotacao
                                                        ' The lotation name is looked up again for each
                                                        ' queued entry, using the employee's full lotation
                                                        ' code, not a prefix.
                                                        .DenLotacao = oModObj.CR_fGetNomeLotacao(P_EmpLotac, vo76SauVerifExm.CodLotacao)
                                                        .P_EmpCargo = P_EmpCargo
                                                        .CodCargo = vsCodCargoSuperv
                                                        .DenCargo = oModObj.CR_f76GetNomeCargo(P_EmpCargo, vsCodCargoSuperv)
                                                        ' An entry can carry an empty supervisor address,
                                                        ' because the test above requires only one of the
                                                        ' three addresses to be filled.
                                                        .EmailSuperv = IIf(vsEmailPessSuperv Is Nothing, "", vsEmailPessSuperv)
                                                        .EmailSupervAlter = IIf(vsEmailPessAlter Is Nothing, "", vsEmailPessAlter)
                                                        .EmailMedico = IIf(vsEmailMedico Is Nothing, "", vsEmailMedico)
                                                        ' There is no exam on record, so the notice carries
                                                        ' an empty date.
                                                        .DataExame = ""
                                                        ' Every entry of this run gets the same processing
                                                        ' date: today, as dd/mm/yyyy.
                                                        .DataProcesso = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                                    End With
                                                    ' The control record is written only after the entry
                                                    ' is queued, and only when the recipient test above
                                                    ' passed.
                                                    vo77SAU_CTL_EML_EXAME.Inclui()
                                                End If

                                            End With
                                            ' Released whether or not a notice was queued.
                                            vo77SAU_CTL_EML_EXAME = Nothing
                                        Else
                                            ' Walks the exam history and acts only on the first
                                            ' record whose trimmed Parecer is "1". Exit Do below
                                            ' stops the walk there, whether or not a notice came
                                            ' out of it. If no record has Parecer "1", this exam
                                            ' yields no notice at all.
                                            Do While vo76SauExmPess.Retorno = ROTINA_SUCESSO

                                                ' Trim lets " 1 " match, but a value such as "01"
                                                ' does not.
                                                If Trim(vo76SauExmPess.Parecer) = "1" Then
                                                    ' The base date is the exam date of the history
                                                    ' record, never today.
                                                    vsDataExame = vo76SauExmPess.DataExame
                                                    ' Type 1 uses the periodicity tables. Any other type
                                                    ' that reaches here passed the filter through
                                                    ' ComplPartExPer = 1, so it goes to Case Else.
                                                    Select Case vo76SauExmIndiv.TipoExame

                                                        Case 1
                                                            ' Type 1 exams take their interval from the
                                                            ' employee's own periodicity record. If that lookup
                                                            ' fails, no notice is produced for this exam.
                                                            vo76SauExmPerIndiv = New oSauExmPerIndiv
                                                            With vo76SauExmPerIndiv
                                                                .BD = HSIS.BDConexao
                                                                .TipoBanco = HSIS.BDClasse
                                                                .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                .CodExameMedico = vo76SauExmIndiv.CodExameMedico
                                                                .TotalSet = False
                                                                ' Keyed by employee and exam, with TotalSet False.
                                                                .MontaSet()
                                                                If .Retorno = ROTINA_SUCESSO Then
                                                                    ' viDiasVencimento holds the age in completed years.
                                                                    viDiasVencimento = fIdadeAnos(vo76SauVerifExm.DataNascim, Today)
                                                                    ' Age bands: under 18 uses ExmMedPerMenor18, 18
                                                                    ' through 45 uses ExmMedPer18a45 (Case Is < 46), and
                                                                    ' 46 and over uses ExmMedPerMaior45. Someone aged 45
                                                                    ' is still in the middle band.
                                                                    Select Case viDiasVencimento
                                                                        Case Is < 18
                                                                            ' Adds the band's interval in months to the last
                                                                            ' approved exam date. An exam on 10/03/2023 with a
                                                                            ' 12-month interval is due 10/03/2024.
                                                                            vsDataExameVencido = VB6VariantMethods.DateAdd6("m", .ExmMedPerMenor18, vsDataExame)
                                                                        Case Is < 46
                                                                            ' Age 30 lands here: it is not below 18 but is below
                                                                            ' 46.
                                                                            vsDataExameVencido = VB6VariantMethods.DateAdd6("m", .ExmMedPer18a45, vsDataExame)
                                                                        Case Else
                                                                            ' For example, age 52 adds ExmMedPerMaior45 months
                                                                            ' to the approved exam date.
                                                                            vsDataExameVencido = VB6VariantMethods.DateAdd6("m", .ExmMedPerMaior45, vsDataExame)
                                                                    End Select

                                                                    ' Days from today to the due date: positive while it
                                                                    ' lies ahead, negative once it has passed. With
                                                                    ' today 01/06/2024, a due date of 10/07/2024 gives
                                                                    ' 39, which is a due-soon notice. A due date of
                                                                    ' 10/05/2024 gives -22, which is an overdue notice.
                                                                    ' Values from -14 through 0, and anything above 45,
                                                                    ' produce nothing on this run. The result is held in
                                                                    ' a Short, so a gap outside its range raises an
                                                                    ' overflow that is handled at L8.
                                                                    viVctoPeriod = VB6VariantMethods.DateDiff6("d", Today, vsDataExameVencido, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

                                                                    ' The due-soon window is 1 to 45 days ahead. A due
                                                                    ' date of today (0) matches neither this test nor
                                                                    ' the overdue test below, so at most one of the two
                                                                    ' can ever match.
                                                                    If viVctoPeriod > 0 And viVctoPeriod <= 45 Then

                                                                        ' Built only when the due date falls 1 to 45 days
                                                                        ' ahead.
                                                                        vo77SAU_CTL_EML_EXAME = New o77SAU_CTL_EML_EXAME
                                                                        With vo77SAU_CTL_EML_EXAME
                                                                            .BDConexao = HSIS.BDConexao
                                                                            .BDClasse = HSIS.BDClasse
                                                                            .P_EmpExMed = P_EmpExMed
                                                                            .CodExameMedico = vo76SauExmIndiv.CodExameMedico
                                                                            .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                            ' The control record stores the due date as
                                                                            ' computed; the queued entry gets it formatted as
                                                                            ' dd/mm/yyyy.
                                                                            .DataExame = vsDataExameVencido
                                                                            .TipoVcto = 2
                                                                            ' Looks up the due-soon key: exam company, exam,
                                                                            ' employee, computed due date and TipoVcto 2.
                                                                            .MontaSet()
                                                                            ' Same rule as for a missing exam: a control result
                                                                            ' of 1 and at least one address.
                                                                            If .Retorno = 1 And _
                                                                                (vsEmailPessSuperv <> "" Or _
                                                                                vsEmailMedico <> "" Or vsEmailPessAlter <> "") Then

                                                                                ' The first due-soon entry of the run goes to index
                                                                                ' 1, because the counter rises from 0 to 1 before
                                                                                ' the array grows.
                                                                                viaVencer45 = viaVencer45 + 1
                                                                                ReDim Preserve vEmailaVencer45(viaVencer45)

                                                                                ' Same fields as the missing-exam entry, except that
                                                                                ' DataExame carries the due date.
                                                                                With vEmailaVencer45(viaVencer45)
                                                                                    .P_EmpExMed = P_EmpExMed
                                                                                    .CodExameMedico = vo76SauExmIndiv.CodExameMedico
                                                                                    .TipoEmail = 7
                                                                                    .CodPessoaSuperv = vo76SauVerifExm.CodPessoaSuperv
                                                                                    .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                                    .Matricula = vo76SauVerifExm.NroMatrExterno
                                                                                    .Nome = vo76SauVerifExm.NomeExtenso
                                                                                    .Empresa = vo76SauVerifExm.CodEmpresa
                                                                                    .Filial = vo76SauVerifExm.NroFilial
                                                                                    .P_EmpLotac = P_EmpLotac
                                                                                    .CodLotacao = vo76SauVerifExm.CodLotacao
                                                                                    .DenLotacao = oModObj.CR_fGetNomeLotacao(P_EmpLotac, vo76SauVerifExm.CodLotacao)
                                                                                    .P_EmpCargo = P_EmpCargo
                                                                                    .CodCargo = vsCodCargoSuperv
                                                                                    .DenCargo = oModObj.CR_f76GetNomeCargo(P_EmpCargo, vsCodCargoSuperv)
                                                                                    .EmailSuperv = IIf(vsEmailPessSuperv Is Nothing, "", vsEmailPessSuperv)
                                                                                    .EmailSupervAlter = IIf(vsEmailPessAlter Is Nothing, "", vsEmailPessAlter)
                                                                                    .EmailMedico = IIf(vsEmailMedico Is Nothing, "", vsEmailMedico)
                                                                                    .DataExame = VB6Methods.Format6(vsDataExameVencido, "dd/mm/yyyy", 0, 0)
                                                                                    .DataProcesso = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                                                                End With
                                                                                ' Writes the key with TipoVcto 2. An overdue check
                                                                                ' of the same exam uses TipoVcto 1, so it forms a
                                                                                ' different key.
                                                                                vo77SAU_CTL_EML_EXAME.Inclui()
                                                                            End If
                                                                        End With
                                                                        vo77SAU_CTL_EML_EXAME = Nothing
                                                                    End If

                                                                    ' Overdue by 15 days or more. Here the control
                                                                    ' lookup is keyed with the computed due date and
                                                                    ' TipoVcto 1. TipoVcto 2 marks the due-soon case and
                                                                    ' 0 the missing-exam case.
                                                                    If viVctoPeriod <= -15 Then

                                                                        ' Built only when the due date lies 15 or more days
                                                                        ' in the past.
                                                                        vo77SAU_CTL_EML_EXAME = New o77SAU_CTL_EML_EXAME
                                                                        With vo77SAU_CTL_EML_EXAME
                                                                            .BDConexao = HSIS.BDConexao
                                                                            .BDClasse = HSIS.BDClasse
                                                                            .P_EmpExMed = P_EmpExMed
                                                                            .CodExameMedico = vo76SauExmIndiv.CodExameMedico
                                                                            .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                            .DataExame = vsDataExameVencido
                                                                            .TipoVcto = 1
                                                                            ' Looks up the overdue key: exam company, exam,
                                                                            ' employee, past due date and TipoVcto 1.
                                                                            .MontaSet()
                                                                            If .Retorno = 1 And _
                                                                                (vsEmailPessSuperv <> "" Or _
                                                                                vsEmailMedico <> "" Or vsEmailPessAlter <> "") Then

                                                                                ' The first overdue entry of the run lands at index
                                                                                ' 1, in the same way as the due-soon list.
                                                                                viVencido15 = viVencido15 + 1
                                                                                ReDim Preserve vEmailVencido15(viVencido15)

                                                                                ' The overdue entry has the same fields as the
                                                                                ' due-soon one; DataExame holds the past due date as
                                                                                ' dd/mm/yyyy.
                                                                                With vEmailVencido15(viVencido15)
                                                                                    .P_EmpExMed = P_EmpExMed
                                                                                    .CodExameMedico = vo76SauExmIndiv.CodExameMedico
                                                                                    .TipoEmail = 7
                                                                                    .CodPessoaSuperv = vo76SauVerifExm.CodPessoaSuperv
                                                                                    .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                                    .Matricula = vo76SauVerifExm.NroMatrExterno
                                                                                    .Nome = vo76SauVerifExm.NomeExtenso
                                                                                    .Empresa = vo76SauVerifExm.CodEmpresa
                                                                                    .Filial = vo76SauVerifExm.NroFilial
                                                                                    .P_EmpLotac = P_EmpLotac
                                                                                    .CodLotacao = vo76SauVerifExm.CodLotacao
                                                                                    .DenLotacao = oModObj.CR_fGetNomeLotacao(P_EmpLotac, vo76SauVerifExm.CodLotacao)
                                                                                    .P_EmpCargo = P_EmpCargo
                                                                                    .CodCargo = vsCodCargoSuperv
                                                                                    .DenCargo = oModObj.CR_f76GetNomeCargo(P_EmpCargo, vsCodCargoSuperv)
                                                                                    .EmailSuperv = IIf(vsEmailPessSuperv Is Nothing, "", vsEmailPessSuperv)
                                                                                    .EmailSupervAlter = IIf(vsEmailPessAlter Is Nothing, "", vsEmailPessAlter)
                                                                                    .EmailMedico = IIf(vsEmailMedico Is Nothing, "", vsEmailMedico)
                                                                                    .DataExame = VB6Methods.Format6(vsDataExameVencido, "dd/mm/yyyy", 0, 0)
                                                                                    .DataProcesso = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)

                                                                                End With
                                                                                ' The overdue key is stored only after its entry is
                                                                                ' queued.
                                                                                vo77SAU_CTL_EML_EXAME.Inclui()
                                                                            End If
                                                                        End With
                                                                        vo77SAU_CTL_EML_EXAME = Nothing
                                                                    End If
                                                                End If
                                                            End With
                                                            ' Released after both window checks, whether or not
                                                            ' the periodicity lookup found a row.
                                                            vo76SauExmPerIndiv = Nothing

                                                        ' Other types get their due date from
                                                        ' fRetornaDataAuxiliar, using the last approved exam
                                                        ' date, PeriodExCompl and the contract start date;
                                                        ' code 10 adds the months of the exam's own age band.
                                                        ' The same 45-day and 15-day windows then apply.
                                                        Case Else
                                                            ' The result is text. For code 10 it may be replaced
                                                            ' just below.
                                                            vsDataExameVencido = fRetornaDataAuxiliar(vsDataExame, _
                                                                                vo76SauExmIndiv.PeriodExCompl, _
                                                                                vo76SauVerifExm.DtInicioContrato)
                                                            ' Code 10 varies with age: under 18, 18 through 45 and
                                                            ' 46 and over each have their months in the exam's
                                                            ' complementary age table, and 0 months means no exam
                                                            ' at that age.
                                                            If vo76SauExmIndiv.PeriodExCompl = 10 Then
                                                                ' Age in completed years, as for the type 1 bands.
                                                                viDiasVencimento = fIdadeAnos(vo76SauVerifExm.DataNascim, Today)
                                                                ' Age 17 takes ExmMedCplMenor18, age 30 takes
                                                                ' ExmMedCpl18a45 and age 50 takes ExmMedCplMaior45.
                                                                viMeses = If(viDiasVencimento < 18, vo76SauExmIndiv.ExmMedCplMenor18, If(viDiasVencimento < 46, vo76SauExmIndiv.ExmMedCpl18a45, vo76SauExmIndiv.ExmMedCplMaior45))
                                                                ' With an exam on 15/01/2024 and 6 months, the due
                                                                ' date becomes 15/07/2024. With 0 months, the value
                                                                ' from fRetornaDataAuxiliar stays.
                                                                If viMeses <> 0 Then vsDataExameVencido = VB6VariantMethods.DateAdd6("m", viMeses, vsDataExame)
                                                            End If
                                                            ' Without a due date (an unknown or blank code, or 0
                                                            ' months at this age) the exam gives no notice.
                                                            If vsDataExameVencido = "" Then Exit Do

                                                            ' Same day count as for type 1: positive ahead,
                                                            ' negative past, Short range.
                                                            viVctoPeriod = VB6VariantMethods.DateDiff6("d", Today, vsDataExameVencido, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

                                                            ' Same window and queueing as the type 1 branch;
                                                            ' only the source of the due date differs.
                                                            If viVctoPeriod > 0 And viVctoPeriod <= 45 Then

                                                                ' Control check for the due-soon case of a
                                                                ' non-periodic exam.
                                                                vo77SAU_CTL_EML_EXAME = New o77SAU_CTL_EML_EXAME
                                                                With vo77SAU_CTL_EML_EXAME
                                                                    .BDConexao = HSIS.BDConexao
                                                                    .BDClasse = HSIS.BDClasse
                                                                    .P_EmpExMed = P_EmpExMed
                                                                    .CodExameMedico = vo76SauExmIndiv.CodExameMedico
                                                                    .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                    .DataExame = vsDataExameVencido
                                                                    .TipoVcto = 2
                                                                    ' Only Retorno is read after the lookup.
                                                                    .MontaSet()
                                                                    If .Retorno = 1 And _
                                                                        (vsEmailPessSuperv <> "" Or _
                                                                        vsEmailMedico <> "" Or vsEmailPessAlter <> "") Then

                                                                        ' Shares the due-soon counter with the type 1
                                                                        ' branch, so both kinds of exam end up in one list.
                                                                        viaVencer45 = viaVencer45 + 1
                                                                        ReDim Preserve vEmailaVencer45(viaVencer45)

                                                                        With vEmailaVencer45(viaVencer45)
                                                                            .P_EmpExMed = P_EmpExMed
                                                                            .CodExameMedico = vo76SauExmIndiv.CodExameMedico
                                                                            .TipoEmail = 7
                                                                            .CodPessoaSuperv = vo76SauVerifExm.CodPessoaSuperv
                                                                            .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                            .Matricula = vo76SauVerifExm.NroMatrExterno
                                                                            .Nome = vo76SauVerifExm.NomeExtenso
                                                                            .Empresa = vo76SauVerifExm.CodEmpresa
                                                                            .Filial = vo76SauVerifExm.NroFilial
                                                                            .P_EmpLotac = P_EmpLotac
                                                                            .CodLotacao = vo76SauVerifExm.CodLotacao
                                                                            .DenLotacao = oModObj.CR_fGetNomeLotacao(P_EmpLotac, vo76SauVerifExm.CodLotacao)
                                                                            .P_EmpCargo = P_EmpCargo
                                                                            .CodCargo = vsCodCargoSuperv
                                                                            .DenCargo = oModObj.CR_f76GetNomeCargo(P_EmpCargo, vsCodCargoSuperv)
                                                                            .EmailSuperv = IIf(vsEmailPessSuperv Is Nothing, "", vsEmailPessSuperv)
                                                                            .EmailSupervAlter = IIf(vsEmailPessAlter Is Nothing, "", vsEmailPessAlter)
                                                                            .EmailMedico = IIf(vsEmailMedico Is Nothing, "", vsEmailMedico)
                                                                            ' The entry gets the due date formatted as
                                                                            ' dd/mm/yyyy, while the control key keeps the
                                                                            ' unformatted value.
                                                                            .DataExame = VB6Methods.Format6(vsDataExameVencido, "dd/mm/yyyy", 0, 0)
                                                                            .DataProcesso = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)

                                                                        End With
                                                                        ' Stores the due-soon key after its entry is queued.
                                                                        vo77SAU_CTL_EML_EXAME.Inclui()
                                                                    End If
                                                                End With
                                                                vo77SAU_CTL_EML_EXAME = Nothing
                                                            End If

                                                            ' Overdue by 15 days or more, keyed with TipoVcto 1,
                                                            ' as for type 1.
                                                            If viVctoPeriod <= -15 Then

                                                                ' Control check for the overdue case of a
                                                                ' non-periodic exam.
                                                                vo77SAU_CTL_EML_EXAME = New o77SAU_CTL_EML_EXAME
                                                                With vo77SAU_CTL_EML_EXAME
                                                                    .BDConexao = HSIS.BDConexao
                                                                    .BDClasse = HSIS.BDClasse
                                                                    .P_EmpExMed = P_EmpExMed
                                                                    .CodExameMedico = vo76SauExmIndiv.CodExameMedico
                                                                    .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                    .DataExame = vsDataExameVencido
                                                                    .TipoVcto = 1
                                                                    ' Looks up the overdue key with the computed due
                                                                    ' date and TipoVcto 1.
                                                                    .MontaSet()
                                                                    If .Retorno = 1 And _
                                                                        (vsEmailPessSuperv <> "" Or _
                                                                        vsEmailMedico <> "" Or vsEmailPessAlter <> "") Then

                                                                        ' Shares the overdue counter with the type 1 branch.
                                                                        viVencido15 = viVencido15 + 1
                                                                        ReDim Preserve vEmailVencido15(viVencido15)
                                                                        ' Same fields as the other overdue entries.
                                                                        With vEmailVencido15(viVencido15)
                                                                            .P_EmpExMed = P_EmpExMed
                                                                            .CodExameMedico = vo76SauExmIndiv.CodExameMedico
                                                                            .TipoEmail = 7
                                                                            .CodPessoaSuperv = vo76SauVerifExm.CodPessoaSuperv
                                                                            .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                            .Matricula = vo76SauVerifExm.NroMatrExterno
                                                                            .Nome = vo76SauVerifExm.NomeExtenso
                                                                            .Empresa = vo76SauVerifExm.CodEmpresa
                                                                            .Filial = vo76SauVerifExm.NroFilial
                                                                            .P_EmpLotac = P_EmpLotac
                                                                            .CodLotacao = vo76SauVerifExm.CodLotacao
                                                                            .DenLotacao = oModObj.CR_fGetNomeLotacao(P_EmpLotac, vo76SauVerifExm.CodLotacao)
                                                                            .P_EmpCargo = P_EmpCargo
                                                                            .CodCargo = vsCodCargoSuperv
                                                                            .DenCargo = oModObj.CR_f76GetNomeCargo(P_EmpCargo, vsCodCargoSuperv)
                                                                            .EmailSuperv = IIf(vsEmailPessSuperv Is Nothing, "", vsEmailPessSuperv)
                                                                            .EmailSupervAlter = IIf(vsEmailPessAlter Is Nothing, "", vsEmailPessAlter)
                                                                            .EmailMedico = IIf(vsEmailMedico Is Nothing, "", vsEmailMedico)
                                                                            .DataExame = VB6Methods.Format6(vsDataExameVencido, "dd/mm/yyyy", 0, 0)
                                                                            .DataProcesso = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)

                                                                        End With
                                                                        ' Stores the overdue key after its entry is queued.
                                                                        vo77SAU_CTL_EML_EXAME.Inclui()
                                                                    End If

                                                                End With
                                                                vo77SAU_CTL_EML_EXAME = Nothing
                                                            End If
                                                    End Select
                                                    ' Only the first Parecer "1" record counts, so the
                                                    ' order in which MontaSet returns the history
                                                    ' decides which exam date is used.
                                                    Exit Do

                                                End If

                                                ' Reached only for records whose Parecer is not "1".
                                                vo76SauExmPess.LeProximo()

                                            Loop
                                        End If

                                    End With
                                    ' Released for each accepted exam; the next one gets a new
                                    ' history object.
                                    vo76SauExmPess = Nothing
                                End If
                                ' Moves to the next individual exam. When Retorno is no longer
                                ' ROTINA_SUCESSO, the first pass ends.
                                vo76SauExmIndiv.LeProximo()
                            Loop
                        End With
                        ' Released before the second pass begins.
                        vo76SauExmIndiv = Nothing

                        ' Second pass: exams required by the employee's lotation and cargo. The
                        ' filters, history walk, windows and control lookup follow the individual
                        ' pass.
                        vo76SauLotCrgExm = New o76SauLotCrgExm
                        With vo76SauLotCrgExm
                            .BD = HSIS.BDConexao
                            .TipoBanco = HSIS.BDClasse
                            ' The session's company; branch, lotation and cargo are set per
                            ' combination in the loops below.
                            .CodEmpresa = HSIS.CodEmpresa

                            ' The lotation/cargo pass first tries the employee's branch, then
                            ' branch 0. Within each branch it tries every lotation prefix length
                            ' from vCodPessoas, and for each prefix the employee's cargo and then
                            ' cargo "0". Every combination is queried, so the same exam can come
                            ' back more than once. The control lookup keeps a repeated key from
                            ' being queued twice, including keys already queued in the individual
                            ' pass.
                            For viFilial = 1 To 2
                                ' An employee whose own branch is 0 gets branch 0 in both rounds,
                                ' so every row set is read a second time.
                                .NroFilial = If(viFilial = 1, vo76SauVerifExm.NroFilial, 0)
                                ' With three prefix lengths, each employee gets 2 × 3 × 2 = 12 row
                                ' sets of vo76SauLotCrgExm in this pass.
                                For viLoc = 1 To vidigequicodpessoas

                                    ' Left keeps the first vCodPessoas(viLoc) characters of the
                                    ' lotation code. A length equal to or greater than the code's
                                    ' length gives the whole code.
                                    .CodLotacao = Strings.Left(vo76SauVerifExm.CodLotacao, vCodPessoas(viLoc))

                                    ' Cargo is the innermost loop, so both cargos are queried for
                                    ' a prefix before the next prefix is tried.
                                    For viCargo = 1 To 2

                                        ' An employee whose own cargo is "0" gets "0" in both
                                        ' rounds, so the second round reads the same rows again.
                                        .CodCargo = If(viCargo = 1, vsCodCargoSuperv, "0")
                                        ' The same object is reused for every combination, so
                                        ' TotalSet and ExclExMed are set again before each
                                        ' MontaSet.
                                        .TotalSet = False
                                        .ExclExMed = 1
                                        ' P_EmpLotac and P_EmpExMed go in as arguments. Branch,
                                        ' lotation prefix, cargo, TotalSet and ExclExMed come from
                                        ' the properties set above.
                                        .MontaSet(P_EmpLotac, _
                                            P_EmpExMed)

                                        ' Rows of the current combination; the .LeProximo at the
                                        ' bottom of this loop advances them.
                                        Do While .Retorno = ROTINA_SUCESSO

                                            ' Same type filter as the individual pass.
                                            If .TipoExame = 1 Or (.TipoExame <> 1 And .ComplPartExPer = 1) Then

                                                ' As in the first pass, a new history object for
                                                ' each accepted row.
                                                vo76SauExmPess = New oSauExmPess
                                                With vo76SauExmPess
                                                    .BD = HSIS.BDConexao
                                                    .TipoBanco = HSIS.BDClasse
                                                    .CodCustom = HSIS.CustomID
                                                    .CodPessoa = vo76SauVerifExm.CodPessoa
                                                    .TotalSet = True
                                                    ' Same history lookup as the individual pass, keyed
                                                    ' by the exam of the current lotation/cargo row.
                                                    .MontaSet(P_EmpExMed, vo76SauLotCrgExm.CodExameMedico, 0, 0)
                                                    ' A result of 1 again means no exam on record, which
                                                    ' queues a missing-exam notice with an empty date.
                                                    If .Retorno = 1 Then

                                                        ' Missing-exam control check for the row's exam,
                                                        ' keyed with today's date and TipoVcto 0.
                                                        vo77SAU_CTL_EML_EXAME = New o77SAU_CTL_EML_EXAME
                                                        With vo77SAU_CTL_EML_EXAME
                                                            .BDConexao = HSIS.BDConexao
                                                            .BDClasse = HSIS.BDClasse
                                                            .P_EmpExMed = P_EmpExMed
                                                            .CodExameMedico = vo76SauLotCrgExm.CodExameMedico
                                                            .CodPessoa = vo76SauVerifExm.CodPessoa
                                                            .DataExame = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                                            .TipoVcto = 0
                                                            .MontaSet()

                                                            ' Same queueing rule as in the first pass: a control
                                                            ' result of 1 and any one address.
                                                            If .Retorno = 1 And _
                                                                 (vsEmailPessSuperv <> "" Or _
                                                                 vsEmailMedico <> "" Or vsEmailPessAlter <> "") Then

                                                                ' Shares its counter with the first pass, so entries
                                                                ' from both passes sit in one list, in the order
                                                                ' they were found.
                                                                visomaqtis = visomaqtis + 1
                                                                ReDim Preserve vEmailExameAusente(visomaqtis)

                                                                ' Same fields as the first pass's missing-exam
                                                                ' entry, with the exam code taken from the
                                                                ' lotation/cargo row.
                                                                With vEmailExameAusente(visomaqtis)
                                                                    .P_EmpExMed = P_EmpExMed
                                                                    .CodExameMedico = vo76SauLotCrgExm.CodExameMedico
                                                                    .TipoEmail = 7
                                                                    .CodPessoaSuperv = vo76SauVerifExm.CodPessoaSuperv
                                                                    .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                    .Matricula = vo76SauVerifExm.NroMatrExterno
                                                                    .Nome = vo76SauVerifExm.NomeExtenso
                                                                    .Empresa = vo76SauVerifExm.CodEmpresa
                                                                    .Filial = vo76SauVerifExm.NroFilial
                                                                    .P_EmpLotac = P_EmpLotac
                                                                    .CodLotacao = vo76SauVerifExm.CodLotacao
                                                                    .DenLotacao = oModObj.CR_fGetNomeLotacao(P_EmpLotac, vo76SauVerifExm.CodLotacao)
                                                                    .P_EmpCargo = P_EmpCargo
                                                                    .CodCargo = vsCodCargoSuperv
                                                                    .DenCargo = oModObj.CR_f76GetNomeCargo(P_EmpCargo, vsCodCargoSuperv)
                                                                    .EmailSuperv = IIf(vsEmailPessSuperv Is Nothing, "", vsEmailPessSuperv)
                                                                    .EmailSupervAlter = IIf(vsEmailPessAlter Is Nothing, "", vsEmailPessAlter)
                                                                    .EmailMedico = IIf(vsEmailMedico Is Nothing, "", vsEmailMedico)
                                                                    .DataExame = ""
                                                                    .DataProcesso = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)

                                                                End With
                                                                ' Stores the missing-exam key only after the entry
                                                                ' is queued.
                                                                vo77SAU_CTL_EML_EXAME.Inclui()
                                                            End If
                                                        End With
                                                        vo77SAU_CTL_EML_EXAME = Nothing
                                                    Else
                                                        ' The walk ends when Retorno stops being
                                                        ' ROTINA_SUCESSO, or at the Exit Do after the first
                                                        ' approved record.
                                                        Do While vo76SauExmPess.Retorno = ROTINA_SUCESSO

                                                            ' As in the individual pass, only the first record
                                                            ' with Parecer "1" is used.
                                                            If Trim(vo76SauExmPess.Parecer) = "1" Then
                                                                vsDataExame = vo76SauExmPess.DataExame
                                                                ' Type of the current lotation/cargo row. As in the
                                                                ' first pass, types other than 1 reach Case Else
                                                                ' only through ComplPartExPer = 1.
                                                                Select Case vo76SauLotCrgExm.TipoExame

                                                                    Case 1
                                                                        ' The periodicity lookup uses the branch, lotation
                                                                        ' and cargo of the returned row, not the prefix
                                                                        ' built in the loop above.
                                                                        vo76SauLotCrgExmPer = New o76SauLotCrgExmPer
                                                                        With vo76SauLotCrgExmPer
                                                                            .BD = HSIS.BDConexao
                                                                            .TipoBanco = HSIS.BDClasse
                                                                            .CodEmpresa = HSIS.CodEmpresa
                                                                            .NroFilial = vo76SauLotCrgExm.NroFilial
                                                                            .CodLotacao = vo76SauLotCrgExm.CodLotacao
                                                                            .CodCargo = vo76SauLotCrgExm.CodCargo
                                                                            .CodExameMedico = vo76SauLotCrgExm.CodExameMedico
                                                                            .TotalSet = False
                                                                            ' If no periodicity is stored for that branch,
                                                                            ' lotation, cargo and exam, Retorno is not
                                                                            ' ROTINA_SUCESSO and this exam yields no notice.
                                                                            .MontaSet()
                                                                            If .Retorno = ROTINA_SUCESSO Then
                                                                                ' Same age calculation as the individual pass:
                                                                                ' completed years.
                                                                                viDiasVencimento = fIdadeAnos(vo76SauVerifExm.DataNascim, Today)
                                                                                ' Same bands as the first pass: under 18, 18 through
                                                                                ' 45, and 46 and over.
                                                                                Select Case viDiasVencimento
                                                                                    Case Is < 18
                                                                                        vsDataExameVencido = VB6VariantMethods.DateAdd6("m", .ExmMedPerMenor18, vsDataExame)
                                                                                    Case Is < 46
                                                                                        vsDataExameVencido = VB6VariantMethods.DateAdd6("m", .ExmMedPer18a45, vsDataExame)
                                                                                    Case Else
                                                                                        vsDataExameVencido = VB6VariantMethods.DateAdd6("m", .ExmMedPerMaior45, vsDataExame)
                                                                                End Select

                                                                                ' Same windows as the individual pass: 1 to 45 days
                                                                                ' ahead, or 15 or more days past.
                                                                                viVctoPeriod = VB6VariantMethods.DateDiff6("d", Today, vsDataExameVencido, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

                                                                                ' Due-soon window from 1 to 45 days ahead.
                                                                                If viVctoPeriod > 0 And viVctoPeriod <= 45 Then

                                                                                    ' Control check for a due-soon type 1 lotation/cargo
                                                                                    ' exam.
                                                                                    vo77SAU_CTL_EML_EXAME = New o77SAU_CTL_EML_EXAME
                                                                                    With vo77SAU_CTL_EML_EXAME
                                                                                        .BDConexao = HSIS.BDConexao
                                                                                        .BDClasse = HSIS.BDClasse
                                                                                        .P_EmpExMed = P_EmpExMed
                                                                                        .CodExameMedico = vo76SauLotCrgExm.CodExameMedico
                                                                                        .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                                        .DataExame = vsDataExameVencido
                                                                                        ' TipoVcto 2 marks the due-soon key, as in the first
                                                                                        ' pass.
                                                                                        .TipoVcto = 2
                                                                                        .MontaSet()
                                                                                        If .Retorno = 1 And _
                                                                                            (vsEmailPessSuperv <> "" Or _
                                                                                            vsEmailMedico <> "" Or vsEmailPessAlter <> "") Then

                                                                                            ' Shares the due-soon counter with the first pass.
                                                                                            viaVencer45 = viaVencer45 + 1
                                                                                            ReDim Preserve vEmailaVencer45(viaVencer45)

                                                                                            ' The exam code comes from the lotation/cargo row;
                                                                                            ' the other fields come from the employee row and
                                                                                            ' the addresses read earlier.
                                                                                            With vEmailaVencer45(viaVencer45)
                                                                                                .P_EmpExMed = P_EmpExMed
                                                                                                .CodExameMedico = vo76SauLotCrgExm.CodExameMedico
                                                                                                .TipoEmail = 7
                                                                                                .CodPessoaSuperv = vo76SauVerifExm.CodPessoaSuperv
                                                                                                .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                                                .Matricula = vo76SauVerifExm.NroMatrExterno
                                                                                                .Nome = vo76SauVerifExm.NomeExtenso
                                                                                                .Empresa = vo76SauVerifExm.CodEmpresa
                                                                                                .Filial = vo76SauVerifExm.NroFilial
                                                                                                .P_EmpLotac = P_EmpLotac
                                                                                                .CodLotacao = vo76SauVerifExm.CodLotacao
                                                                                                .DenLotacao = oModObj.CR_fGetNomeLotacao(P_EmpLotac, vo76SauVerifExm.CodLotacao)
                                                                                                .P_EmpCargo = P_EmpCargo
                                                                                                .CodCargo = vsCodCargoSuperv
                                                                                                .DenCargo = oModObj.CR_f76GetNomeCargo(P_EmpCargo, vsCodCargoSuperv)
                                                                                                .EmailSuperv = IIf(vsEmailPessSuperv Is Nothing, "", vsEmailPessSuperv)
                                                                                                .EmailSupervAlter = IIf(vsEmailPessAlter Is Nothing, "", vsEmailPessAlter)
                                                                                                .EmailMedico = IIf(vsEmailMedico Is Nothing, "", vsEmailMedico)
                                                                                                .DataExame = VB6Methods.Format6(vsDataExameVencido, "dd/mm/yyyy", 0, 0)
                                                                                                .DataProcesso = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)

                                                                                            End With
                                                                                            ' Stores the due-soon key after its entry is queued.
                                                                                            vo77SAU_CTL_EML_EXAME.Inclui()
                                                                                        End If
                                                                                    End With
                                                                                    vo77SAU_CTL_EML_EXAME = Nothing
                                                                                End If

                                                                                ' Overdue by 15 days or more; for example, a due
                                                                                ' date 20 days ago gives -20 and passes.
                                                                                If viVctoPeriod <= -15 Then

                                                                                    vo77SAU_CTL_EML_EXAME = New o77SAU_CTL_EML_EXAME
                                                                                    With vo77SAU_CTL_EML_EXAME
                                                                                        .BDConexao = HSIS.BDConexao
                                                                                        .BDClasse = HSIS.BDClasse
                                                                                        .P_EmpExMed = P_EmpExMed
                                                                                        .CodExameMedico = vo76SauLotCrgExm.CodExameMedico
                                                                                        .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                                        .DataExame = vsDataExameVencido
                                                                                        ' TipoVcto 1 marks the overdue key.
                                                                                        .TipoVcto = 1
                                                                                        .MontaSet()
                                                                                        If .Retorno = 1 And _
                                                                                             (vsEmailPessSuperv <> "" Or _
                                                                                             vsEmailMedico <> "" Or vsEmailPessAlter <> "") Then

                                                                                            ' Shares the overdue counter with the first pass.
                                                                                            viVencido15 = viVencido15 + 1
                                                                                            ReDim Preserve vEmailVencido15(viVencido15)

                                                                                            With vEmailVencido15(viVencido15)
                                                                                                .P_EmpExMed = P_EmpExMed
                                                                                                .CodExameMedico = vo76SauLotCrgExm.CodExameMedico
                                                                                                .TipoEmail = 7
                                                                                                .CodPessoaSuperv = vo76SauVerifExm.CodPessoaSuperv
                                                                                                .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                                                .Matricula = vo76SauVerifExm.NroMatrExterno
                                                                                                .Nome = vo76SauVerifExm.NomeExtenso
                                                                                                .Empresa = vo76SauVerifExm.CodEmpresa
                                                                                                .Filial = vo76SauVerifExm.NroFilial
                                                                                                .P_EmpLotac = P_EmpLotac
                                                                                                .CodLotacao = vo76SauVerifExm.CodLotacao
                                                                                                .DenLotacao = oModObj.CR_fGetNomeLotacao(P_EmpLotac, vo76SauVerifExm.CodLotacao)
                                                                                                .P_EmpCargo = P_EmpCargo
                                                                                                .CodCargo = vsCodCargoSuperv
                                                                                                .DenCargo = oModObj.CR_f76GetNomeCargo(P_EmpCargo, vsCodCargoSuperv)
                                                                                                .EmailSuperv = IIf(vsEmailPessSuperv Is Nothing, "", vsEmailPessSuperv)
                                                                                                .EmailSupervAlter = IIf(vsEmailPessAlter Is Nothing, "", vsEmailPessAlter)
                                                                                                .EmailMedico = IIf(vsEmailMedico Is Nothing, "", vsEmailMedico)
                                                                                                .DataExame = VB6Methods.Format6(vsDataExameVencido, "dd/mm/yyyy", 0, 0)
                                                                                                .DataProcesso = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)

                                                                                            End With
                                                                                            ' Stores the overdue key after its entry is queued.
                                                                                            vo77SAU_CTL_EML_EXAME.Inclui()
                                                                                        End If

                                                                                    End With
                                                                                    vo77SAU_CTL_EML_EXAME = Nothing

                                                                                End If
                                                                            End If

                                                                        End With
                                                                        ' Released after both windows, whether or not the
                                                                        ' periodicity lookup found a row.
                                                                        vo76SauLotCrgExmPer = Nothing

                                                                    Case Else
                                                                        ' Non-periodic types use fRetornaDataAuxiliar with
                                                                        ' the row's PeriodExCompl and the employee's
                                                                        ' contract start, or for code 10 the row's own age
                                                                        ' table, as in the individual pass.
                                                                        vsDataExameVencido = fRetornaDataAuxiliar(vsDataExame, _
                                                                                        vo76SauLotCrgExm.PeriodExCompl, _
                                                                                        vo76SauVerifExm.DtInicioContrato)
                                                                        ' For code 10 the months come from the age table of
                                                                        ' the lotation/cargo row, not of an individual exam.
                                                                        If vo76SauLotCrgExm.PeriodExCompl = 10 Then
                                                                            viDiasVencimento = fIdadeAnos(vo76SauVerifExm.DataNascim, Today)
                                                                            ' Age 17 takes ExmMedCplMenor18, age 45 takes
                                                                            ' ExmMedCpl18a45 and age 46 takes ExmMedCplMaior45.
                                                                            viMeses = If(viDiasVencimento < 18, vo76SauLotCrgExm.ExmMedCplMenor18, If(viDiasVencimento < 46, vo76SauLotCrgExm.ExmMedCpl18a45, vo76SauLotCrgExm.ExmMedCplMaior45))
                                                                            ' Adds the band's months to the approved exam date;
                                                                            ' 0 months leaves the value from
                                                                            ' fRetornaDataAuxiliar.
                                                                            If viMeses <> 0 Then vsDataExameVencido = VB6VariantMethods.DateAdd6("m", viMeses, vsDataExame)
                                                                        End If
                                                                        ' Ends the history walk for this row, like the Exit
                                                                        ' Do after the Select, so no later history record is
                                                                        ' tried.
                                                                        If vsDataExameVencido = "" Then Exit Do

                                                                        ' Day count from today: with today 01/06/2024, a due
                                                                        ' date of 11/06/2024 gives 10, which falls in the
                                                                        ' due-soon window.
                                                                        viVctoPeriod = VB6VariantMethods.DateDiff6("d", Today, vsDataExameVencido, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

                                                                        ' Same window as the type 1 branch of this pass.
                                                                        If viVctoPeriod > 0 And viVctoPeriod <= 45 Then

                                                                            ' Control check for a due-soon non-periodic
                                                                            ' lotation/cargo exam.
                                                                            vo77SAU_CTL_EML_EXAME = New o77SAU_CTL_EML_EXAME
                                                                            With vo77SAU_CTL_EML_EXAME
                                                                                .BDConexao = HSIS.BDConexao
                                                                                .BDClasse = HSIS.BDClasse
                                                                                .P_EmpExMed = P_EmpExMed
                                                                                .CodExameMedico = vo76SauLotCrgExm.CodExameMedico
                                                                                .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                                .DataExame = vsDataExameVencido
                                                                                .TipoVcto = 2
                                                                                .MontaSet()
                                                                                If .Retorno = 1 And _
                                                                                    (vsEmailPessSuperv <> "" Or _
                                                                                    vsEmailMedico <> "" Or vsEmailPessAlter <> "") Then

                                                                                    ' Shares the due-soon counter with every other
                                                                                    ' branch.
                                                                                    viaVencer45 = viaVencer45 + 1
                                                                                    ReDim Preserve vEmailaVencer45(viaVencer45)

                                                                                    With vEmailaVencer45(viaVencer45)
                                                                                        .P_EmpExMed = P_EmpExMed
                                                                                        .CodExameMedico = vo76SauLotCrgExm.CodExameMedico
                                                                                        .TipoEmail = 7
                                                                                        .CodPessoaSuperv = vo76SauVerifExm.CodPessoaSuperv
                                                                                        .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                                        .Matricula = vo76SauVerifExm.NroMatrExterno
                                                                                        .Nome = vo76SauVerifExm.NomeExtenso
                                                                                        .Empresa = vo76SauVerifExm.CodEmpresa
                                                                                        .Filial = vo76SauVerifExm.NroFilial
                                                                                        .P_EmpLotac = P_EmpLotac
                                                                                        .CodLotacao = vo76SauVerifExm.CodLotacao
                                                                                        .DenLotacao = oModObj.CR_fGetNomeLotacao(P_EmpLotac, vo76SauVerifExm.CodLotacao)
                                                                                        .P_EmpCargo = P_EmpCargo
                                                                                        .CodCargo = vsCodCargoSuperv
                                                                                        .DenCargo = oModObj.CR_f76GetNomeCargo(P_EmpCargo, vsCodCargoSuperv)
                                                                                        .EmailSuperv = IIf(vsEmailPessSuperv Is Nothing, "", vsEmailPessSuperv)
                                                                                        .EmailSupervAlter = IIf(vsEmailPessAlter Is Nothing, "", vsEmailPessAlter)
                                                                                        .EmailMedico = IIf(vsEmailMedico Is Nothing, "", vsEmailMedico)
                                                                                        .DataExame = VB6Methods.Format6(vsDataExameVencido, "dd/mm/yyyy", 0, 0)
                                                                                        .DataProcesso = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)

                                                                                    End With
                                                                                    ' Stores the due-soon key after its entry is queued.
                                                                                    vo77SAU_CTL_EML_EXAME.Inclui()
                                                                                End If
                                                                            End With
                                                                            vo77SAU_CTL_EML_EXAME = Nothing
                                                                        End If

                                                                        ' Same overdue threshold as every other branch.
                                                                        If viVctoPeriod <= -15 Then

                                                                            ' Control check for an overdue non-periodic
                                                                            ' lotation/cargo exam.
                                                                            vo77SAU_CTL_EML_EXAME = New o77SAU_CTL_EML_EXAME
                                                                            With vo77SAU_CTL_EML_EXAME
                                                                                .BDConexao = HSIS.BDConexao
                                                                                .BDClasse = HSIS.BDClasse
                                                                                .P_EmpExMed = P_EmpExMed
                                                                                .CodExameMedico = vo76SauLotCrgExm.CodExameMedico
                                                                                .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                                .DataExame = vsDataExameVencido
                                                                                .TipoVcto = 1
                                                                                .MontaSet()
                                                                                If .Retorno = 1 And _
                                                                                    (vsEmailPessSuperv <> "" Or _
                                                                                    vsEmailMedico <> "" Or vsEmailPessAlter <> "") Then

                                                                                    ' Shares the overdue counter with every other
                                                                                    ' branch.
                                                                                    viVencido15 = viVencido15 + 1
                                                                                    ReDim Preserve vEmailVencido15(viVencido15)

                                                                                    With vEmailVencido15(viVencido15)
                                                                                        .P_EmpExMed = P_EmpExMed
                                                                                        .CodExameMedico = vo76SauLotCrgExm.CodExameMedico
                                                                                        .TipoEmail = 7
                                                                                        .CodPessoaSuperv = vo76SauVerifExm.CodPessoaSuperv
                                                                                        .CodPessoa = vo76SauVerifExm.CodPessoa
                                                                                        .Matricula = vo76SauVerifExm.NroMatrExterno
                                                                                        .Nome = vo76SauVerifExm.NomeExtenso
                                                                                        .Empresa = vo76SauVerifExm.CodEmpresa
                                                                                        .Filial = vo76SauVerifExm.NroFilial
                                                                                        .P_EmpLotac = P_EmpLotac
                                                                                        .CodLotacao = vo76SauVerifExm.CodLotacao
                                                                                        .DenLotacao = oModObj.CR_fGetNomeLotacao(P_EmpLotac, vo76SauVerifExm.CodLotacao)
                                                                                        .P_EmpCargo = P_EmpCargo
                                                                                        .CodCargo = vsCodCargoSuperv
                                                                                        .DenCargo = oModObj.CR_f76GetNomeCargo(P_EmpCargo, vsCodCargoSuperv)
                                                                                        .EmailSuperv = IIf(vsEmailPessSuperv Is Nothing, "", vsEmailPessSuperv)
                                                                                        .EmailSupervAlter = IIf(vsEmailPessAlter Is Nothing, "", vsEmailPessAlter)
                                                                                        .EmailMedico = IIf(vsEmailMedico Is Nothing, "", vsEmailMedico)
                                                                                        .DataExame = VB6Methods.Format6(vsDataExameVencido, "dd/mm/yyyy", 0, 0)
                                                                                        .DataProcesso = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)

                                                                                    End With
                                                                                    ' Stores the overdue key after its entry is queued.
                                                                                    vo77SAU_CTL_EML_EXAME.Inclui()
                                                                                End If
                                                                            End With
                                                                            vo77SAU_CTL_EML_EXAME = Nothing
                                                                        End If
                                                                End Select
                                                                ' Ends the history walk after the first Parecer "1"
                                                                ' record, whether or not a notice was queued.
                                                                Exit Do

                                                            End If

                                                            ' Reached for history records whose Parecer is not
                                                            ' "1"; the walk then tests the next record.
                                                            vo76SauExmPess.LeProximo()

                                                        Loop
                                                    End If

                                                End With
                                                ' Released for each accepted row; the next accepted
                                                ' row builds a new history object.
                                                vo76SauExmPess = Nothing
                                            End If
                                            ' The With on vo76SauExmPess ended above, so this
                                            ' advances vo76SauLotCrgExm, the row set opened for
                                            ' the current branch, lotation prefix and cargo.
                                            .LeProximo()
                                        Loop

                                    Next
                                Next
                            Next
                        End With
                        ' Released once per employee, after all branch, prefix and cargo
                        ' combinations.
                        vo76SauLotCrgExm = Nothing

                        ' Progress is counted once per employee, after both passes. With 40
                        ' employees at 2.5 each, the bar reads 100 after the last one.
                        viqticodpessoas = viqticodpessoas + 1
                        ' With 40 employees, the 10th call passes 25 as the last argument. The
                        ' result goes to viRetorno and is not tested.
                        viRetorno = CR_fSetProgresso("Exames Médicos (Email)", _
                            1, _
                            "Controle Vencimento Exames...", _
                            "", _
                            viqticodpessoas * vfPercent)

                        ' This closes the outer With, so the call advances vo76SauVerifExm to the
                        ' next employee. The inner With blocks have all ended by here. Placed
                        ' inside one of them, it would advance a different object.
                        .LeProximo()
                    Loop
                End If

            End With

            ' Sends the type 7 e-mails once, after every employee has been processed. It runs only
            ' when the privilege test passed, also after a zero parameter 41 has ended the loop.
            Call CR_s77EnviaEmail(Me, _
                0, _
                0, _
                7, _
                False, _
                "", _
                "")

        End If

' Reached on a normal end, on the early exits and after the error handler's Resume L7. Progress
' and cursor are reset on every path.
L7:     'limpeza de variaveis
        ' Clears the progress display on every exit path.
        Call CR_sResetProgresso()

        ' The references are cleared here too, because an early exit or an error can leave any of
        ' them set.
        vo76SauVerifExm = Nothing
        vo76SauExmIndiv = Nothing
        vo76SauExmPess = Nothing
        vo76SauExmPerIndiv = Nothing
        vo76SauLotCrgExm = Nothing
        vo76SauLotCrgExmPer = Nothing
        voOutPesPes = Nothing
        vo76SauMedResp = Nothing
        vo76SauMedico = Nothing
        vo77SAU_CTL_EML_EXAME = Nothing

        ' Restores the cursor set to the hourglass at the start.
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        ' Keeps the normal path from running into the handler at L8.
        Exit Sub
' Target of the On Error GoTo at the start of the method.
L8:
        ' Shows the error with the caption "sEnviaEmail - Linha: " followed by Erl(); the button
        ' chosen comes back in viRetorno.
        viRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "sEnviaEmail - Linha: " & Erl(), 0)
        ' Ignore continues at the statement after the failed one, so the loops go on with whatever
        ' that statement left unset. Any other answer runs the cleanup, after sending what was
        ' queued: those notices already have their control records, so no later run would send them.
        If viRetorno = vbIgnore Then Resume Next
        ' An error raised by this call is not handled at L8, because the handler is still active.
        ' It passes to the caller; for the call in MDIForm_Load that is TrataErro, which then
        ' unloads the form.
        Call CR_s77EnviaEmail(Me, 0, 0, 7, False, "", "")
        ' Resume L7 clears the error and then runs the cleanup.
        Resume L7


    End Sub

End Class
