Imports Saude.Tests.AuxExames
Imports Xunit

''' <summary>
''' Jobs of Mapas/Exames: exams per employee, ASO, consultations, absences and
''' accidents, certificates and clinical history, each opened from its menu entry or toolbar
''' button and checked in the database or the report request.
''' </summary>
Public Class ExamesAfastamentosTests
    ''' <summary>
    ''' xUnit creates a new instance of the class for each test, so BaseDaClasse runs once before
    ''' every test here.
    ''' </summary>
    Public Sub New()
        Sessao.BaseDaClasse(Me)
    End Sub


    ''' <summary>
    ''' The whole inclusion happens inside the editor opened by INCLUI; the checks read the database
    ''' and the grid after it closes, then the exam is deleted with a cost row attached.
    ''' </summary>
    <Fact>
    Public Sub ExamesPorColaboradorIncluiListaEExcluiComCusto()
        Dim m = Sessao.MDI()
        ' The exam is inserted first so the pick list answered by Escolhe("19EX") has a row to
        ' return.
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmSexo) VALUES ('001', '19EX', 'Exame 19', 1, 3)")
        m.Toolbar.Buttons("EXAM_INDIV").PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76ExamePorColaboradorNew
        ' The option and the person are set before any toolbar click, because the inclusion, the
        ' grid and the checks all work on person 1 chosen here.
        f.opCand(0).Value = True
        f.CRMATR1.CR_SetPessoa(1)
        ' The handler is registered before INCLUI: the editor opens during that click, and its
        ' fields must be filled and saved while it is open.
        Sessao.AoAbrir(Of Saude.f76ExamePorColabEditaNew)(
            Sub(d)
                ' Each Escolhe must come right before the button whose pick list it answers: 19EX
                ' goes to cmdPLst(0), then 0281 to cmdPLst(3), whose value the check below finds
                ' in expESProcRealizado.
                ExA.Escolhe("19EX")
                d.cmdPLst(0).PerformClick()
                ExA.Escolhe("0281")
                d.cmdPLst(3).PerformClick()
                Ctl(Of VBLibrary.VB6MaskEdBox)(d, "txeData").Text = "10/01/2024"
                ' ListIndex 2 is stored as expTipoExameOcup 3, as the "3 0281" check below shows.
                Ctl(Of VBLibrary.VB6ComboBox)(d, "cbTpExmOcup").ListIndex = 2
                Ctl(Of VBLibrary.VB6TextBox)(d, "txParecer").Text = "1"
                ' Saving inside the handler writes the row; the dialogs it raises are still in
                ' Shown when Vistos() is checked after INCLUI returns.
                d.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        ' Shown is cleared just before the click, so the empty Vistos() check covers only the
        ' dialogs of this inclusion and its editor.
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        ' The last Escolhe stays in force until cleared, and would otherwise answer later pick
        ' lists in this test or the next.
        CRPLst80.PL.AutoEscolha = Nothing
        Assert.Equal("", Vistos())
        ' CONCAT_WS puts a space between the two columns, so type 3 and procedure 0281 read as "3
        ' 0281".
        Assert.Equal("3 0281", Sessao.Valor("SELECT CONCAT_WS(' ', expTipoExameOcup, expESProcRealizado) FROM EXAME_MEDICO_PESSOA WHERE expCodPessoa=1 AND expCodExameMedico='19EX'"))
        ' The row is looked up by the code in column 0 rather than taken by position, so other
        ' exams of person 1 in the grid don't shift it.
        Dim r = Linha(f.grExmPess, 0, "19EX")
        ' Column 3 holds the date typed in txeData, shown in the same dd/MM/yyyy form.
        Assert.Equal("10/01/2024", f.grExmPess.TextMatrix(r, 3))

        ' The cost row is added only after the exam exists, with the same company, exam, person
        ' and date, so the deletion must remove it too; both counts below are checked for zero.
        Executa("INSERT INTO SAU_EXAME_MEDICO_CUSTO_PESSOA (P_EmpExMed, CodExameMedico, CodPessoa, DataExame) VALUES ('001', '19EX', 1, '2024-01-10')")
        ' Clicking the row makes it the exam EXCLUI acts on.
        f.grExmPess.ClickCell(r, 0)
        ' The answer is queued before EXCLUI so it is waiting when the delete's confirmation asks
        ' for one.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM EXAME_MEDICO_PESSOA WHERE expCodExameMedico='19EX'")))
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_EXAME_MEDICO_CUSTO_PESSOA WHERE CodExameMedico='19EX'")))
        ' Unloading keeps the form out of Application.OpenForms, where other tests look forms up
        ' with Single() and would fail on two of a kind.
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>
    ''' Editing an existing exam, with its cost entered in a cost form opened from the editor; the
    ''' value flows to both the cost table and the exam row.
    ''' </summary>
    <Fact>
    Public Sub ExamePorColaboradorEditaComCustoDetalhado()
        Dim m = Sessao.MDI()
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmSexo) VALUES ('001', '19CU', 'Exame 19 custo', 1, 3)")
        ' The exam row exists beforehand so EDITA has a row of person 2 to open.
        Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodPessoa, expCodExameMedico, expDataExame, expCodEmpresa, expNroFilial, expTipoExameOcup, expParecer) VALUES (2, '19CU', '2024-02-05', '001', 1, 1, '1')")
        m.Toolbar.Buttons("EXAM_INDIV").PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76ExamePorColaboradorNew
        f.opCand(0).Value = True
        f.CRMATR1.CR_SetPessoa(2)
        ' The row must be selected before EDITA, which opens the editor on the selected exam.
        f.grExmPess.ClickCell(Linha(f.grExmPess, 0, "19CU"), 0)
        ' sCusto is filled inside the handler and checked after EDITA returns, when the editor is
        ' gone.
        Dim sCusto As String = Nothing
        Sessao.AoAbrir(Of Saude.f76ExamePorColabEditaNew)(
            Sub(d)
                ' Registered inside the editor's handler, so it waits for the cost form that
                ' cmdCustoExame opens from the editor, not for a form opened earlier.
                Sessao.AoAbrir(Of Saude.f77CadCustoExamePessoa)(
                    Sub(c)
                        c.CRTBAR1.CR_ClicaBotao(INCLUI)
                        Ctl(Of VBLibrary.VB6TextBox)(c, "txtDescricao").Text = "Consulta"
                        ' Only Text is set, so the control is fetched as a plain Control; "25,50"
                        ' uses a comma as decimal separator and reads back as 25.5.
                        Ctl(Of Control)(c, "mskValor").Text = "25,50"
                        c.CRTBAR1.CR_ClicaBotao(SALVA)
                        ' SAI closes the cost form so control returns to the editor before
                        ' txCustoExame is read.
                        c.CRTBAR1.CR_ClicaBotao(SAI)
                    End Sub)
                Ctl(Of VBLibrary.VB6CommandButton)(d, "cmdCustoExame").PerformClick()
                ' Read after the cost form closes, when the editor shows the value taken from it.
                sCusto = Ctl(Of VBLibrary.VB6TextBox)(d, "txCustoExame").Text
                Ctl(Of VBLibrary.VB6TextBox)(d, "txAnalise").Text = "Revisto"
                d.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(EDITA)
        Assert.Equal("", Vistos())
        Assert.Equal("25,50", sCusto)
        ' The same 25,50 lands in the cost row and in expCustoExame of the exam, as the next check
        ' shows.
        Assert.Equal(25.5, CDbl(Sessao.Valor("SELECT Valor FROM SAU_EXAME_MEDICO_CUSTO_PESSOA WHERE CodExameMedico='19CU' AND CodPessoa=2")))
        Assert.Equal(25.5, CDbl(Sessao.Valor("SELECT expCustoExame FROM EXAME_MEDICO_PESSOA WHERE expCodExameMedico='19CU'")))
        Assert.Equal("Revisto", Sessao.Valor("SELECT expAnalise FROM EXAME_MEDICO_PESSOA WHERE expCodExameMedico='19CU'"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>
    ''' Fills an evaluation of exam 19AV for person 1 with a ficha of four quesitos, answers one of
    ''' them, and checks which quesitos the tree shows by sex.
    ''' </summary>
    <Fact>
    Public Sub FichaDeAvaliacaoMedicaSalvaDadosEResposta()
        Dim m = Sessao.MDI()
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmSexo) VALUES ('001', '19AV', 'Exame 19 aval', 1, 3)")
        Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodPessoa, expCodExameMedico, expDataExame, expCodEmpresa, expNroFilial, expTipoExameOcup, expParecer) VALUES (1, '19AV', '2024-03-04', '001', 1, 1, '1')")
        Executa("INSERT INTO SAU_MEDICO (smdCodEmpresa, smdCodMedico, smdNomeMedico) VALUES ('001', 19, 'Dra. Dezenove')")
        ' Type 19, quesito 19Q and ficha F19 chain together: F19 lists 19Q under evaluation 01
        ' with type 19, and the form is given F19 in txCodFicha below.
        Executa("INSERT INTO SAU_TPQUESTAO (stqTipoQuestao, stqDenominacao, stqNroColunas, stqTipoResposta) VALUES (19, 'Texto curto', 1, 1)")
        Executa("INSERT INTO SAU_QUESITOS (sqsCodGrupoAval, sqsCodQuisito, sqsDenomQuisito, sqsTipoQuestao) VALUES ('01', '19Q', 'Fumante', 19)")
        Executa("INSERT INTO SAU_ESTRUT_FICHA_AVAL (sfaCodEmpresa, sfaCodFicha, sfaDenomFicha, sfaCodAvaliacao, sfaCodQuesito, sfaTipoQuestao, sfaPartExmAdm, sfaSexo) VALUES ('001', 'F19', 'Ficha 19', '01', '19Q', 19, 1, 3)")
        ' Quesitos for both sexes (0), male only (1) and female only (2): Ana (sex 0 = F) sees the first and the last.
        Executa("INSERT INTO SAU_QUESITOS (sqsCodGrupoAval, sqsCodQuisito, sqsDenomQuisito, sqsTipoQuestao) VALUES ('01', '19R', 'Alergias', 19), ('01', '19S', 'Prostata', 19), ('01', '19T', 'Gestante', 19)")
        Executa("INSERT INTO SAU_ESTRUT_FICHA_AVAL (sfaCodEmpresa, sfaCodFicha, sfaDenomFicha, sfaCodAvaliacao, sfaCodQuesito, sfaTipoQuestao, sfaPartExmAdm, sfaSexo) VALUES ('001', 'F19', 'Ficha 19', '01', '19R', 19, 1, 0), ('001', 'F19', 'Ficha 19', '01', '19S', 19, 1, 1), ('001', 'F19', 'Ficha 19', '01', '19T', 19, 1, 2)")
        m.Toolbar.Buttons("EXAM_INDIV").PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76ExamePorColaboradorNew
        f.opCand(0).Value = True
        f.CRMATR1.CR_SetPessoa(1)
        ' The flag is saved and forced True so cmdParExmOcup is enabled, as checked; Finally
        ' restores the saved value so later tests see it unchanged even if an assertion fails.
        Dim bMedico = Saude.O_SAU.O_UsuarioMedico
        Saude.O_SAU.O_UsuarioMedico = True
        Try
            ' The exam row is selected first, since cmdParExmOcup works on it.
            f.grExmPess.ClickCell(Linha(f.grExmPess, 0, "19AV"), 0)
            Assert.True(f.cmdParExmOcup.Enabled)
            ' These locals are set inside the handler and asserted only after cmdParExmOcup
            ' returns.
            Dim sNo As String = Nothing
            Dim sQuesitos As String = Nothing
            Dim bNaAba As Boolean
            Sessao.AoAbrir(Of Saude.f76AvalClinica)(
                Sub(a)
                    Ctl(Of VBLibrary.VB6TextBox)(a, "txCodFuncao").Text = "1"
                    ' Comma decimal separator: 1,70 is 1.7.
                    Ctl(Of VBLibrary.VB6TextBox)(a, "txAltura").Text = "1,70"
                    Ctl(Of VBLibrary.VB6TextBox)(a, "txPeso").Text = "65"
                    Ctl(Of VBLibrary.VB6TextBox)(a, "txCodMedico").Text = "19"
                    Ctl(Of VBLibrary.VB6TextBox)(a, "txCodFicha").Text = "F19"
                    ' The evaluation is saved before tab 1 is opened, where each quesito's answer
                    ' is given and saved on its own with cmdSalvaAvl.
                    a.CRTBAR1.CR_ClicaBotao(SALVA)
                    Ctl(Of VBLibrary.VB6SSTab)(a, "SSTab1").Tab = 1
                    Dim tw = Ctl(Of VBLibrary.VB6TreeView)(a, "TWFuncao")
                    ' The node is kept so its text can be read after the answer is saved; the
                    ' check below expects it to start with Fumante.
                    Dim no = tw.Nodes.Item(3)
                    ' Each node's text is cut at its first '.' or ':' and trimmed, leaving just
                    ' the quesito name, and the names are joined with '|' for the whole-name
                    ' checks below.
                    sQuesitos = String.Join("|", tw.Nodes.Cast(Of VBLibrary.VB6Node)().Select(Function(n) n.Text.Split("."c, ":"c)(0).Trim()))
                    tw.ClickNode(no)
                    Dim b = Ctl(Of VBLibrary.VB6CommandButton)(a, "cmdSalvaAvl")
                    ' Whether cmdSalvaAvl's bounds lie within its parent's client area is recorded
                    ' here, while the form is open, and asserted later.
                    bNaAba = b.Parent.ClientRectangle.Contains(b.Bounds)
                    Ctl(Of VBLibrary.VB6TextBox)(a, "txRespTextoCurta").Text = "Não"
                    ' The text typed in txRespTextoCurta is saved as saqRespTextoCurta of quesito
                    ' 19Q.
                    Ctl(Of VBLibrary.VB6CommandButton)(a, "cmdSalvaAvl").PerformClick()
                    sNo = no.Text
                End Sub)
            CRStubs.DialogAnswers.Shown.Clear()
            ' This click opens f76AvalClinica, which runs the handler registered above.
            f.cmdParExmOcup.PerformClick()
            Assert.Equal("", Vistos())
            Assert.StartsWith("Fumante", sNo)
            ' A '|' is appended so the last name also has a separator after it: a join ending in
            ' "…|Alergias|Gestante" becomes "…|Gestante|", which the check then finds.
            Assert.Contains("|Alergias|", sQuesitos & "|")
            Assert.Contains("|Gestante|", sQuesitos & "|")
            Assert.DoesNotContain("Prostata", sQuesitos)
            ' The node places [Salvar] in twips (Left = 7020): it stays on its tab page.
            Assert.True(bNaAba)
            Assert.Equal("001", Sessao.Valor("SELECT savCodCargo FROM SAU_AVALIACAO WHERE savCodPessoa=1 AND savCodExameMedico='19AV'"))
            Assert.Equal(19, CInt(Sessao.Valor("SELECT savCodMedico FROM SAU_AVALIACAO WHERE savCodExameMedico='19AV'")))
            Assert.Equal("Não", Sessao.Valor("SELECT saqRespTextoCurta FROM SAU_AVALIACAO_QUISITOS WHERE saqCodExameMedico='19AV' AND saqCodQuesito='19Q'"))
        Finally
            Saude.O_SAU.O_UsuarioMedico = bMedico
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    ''' <summary>
    ''' Emits an ASO from one exam of person 3 who has a second exam, and checks the SAU_ASO rows
    ''' written and the report request.
    ''' </summary>
    <Fact>
    Public Sub EmissaoDoASOGravaOsRegistrosEPedeORelatorio()
        Dim m = Sessao.MDI()
        ' Two exams of different types for person 3: 19AS is the one the ASO is emitted from and
        ' 19HM the other, which must show up in its rows.
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmSexo) VALUES ('001', '19AS', 'Clínico 19', 1, 3), ('001', '19HM', 'Hemograma 19', 4, 3)")
        Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodPessoa, expCodExameMedico, expDataExame, expCodEmpresa, expNroFilial, expTipoExameOcup, expParecer) VALUES (3, '19AS', '2024-04-08', '001', 1, 3, '1'), (3, '19HM', '2024-04-01', '001', 1, 3, '1')")
        m.Toolbar.Buttons("EXAM_INDIV").PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76ExamePorColaboradorNew
        f.opCand(0).Value = True
        f.CRMATR1.CR_SetPessoa(3)
        ' The ASO is emitted from the selected row, 19AS.
        f.grExmPess.ClickCell(Linha(f.grExmPess, 0, "19AS"), 0)
        f.cmdEmissaoAso.PerformClick()
        ' Single() throws when no form or more than one of the type is open, so this also checks
        ' that cmdEmissaoAso opened exactly one.
        Dim a = Application.OpenForms.OfType(Of Saude.f76ExColAtestSauOcupNew)().Single()
        Ctl(Of VBLibrary.VB6TextBox)(a, "txNroDias").Text = "30"
        Ctl(Of VBLibrary.VB6MaskEdBox)(a, "txeDataEmissao").Text = "09/04/2024"
        CRStubs.DialogAnswers.Shown.Clear()
        ' One IMPRIME both writes the SAU_ASO rows and makes the report request read by
        ' Relatorio().
        a.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Equal("", Vistos())
        ' The asoTipoReg 3 row of the 19AS ASO carries the denomination of the person's other
        ' exam, Hemograma 19.
        Assert.Equal("Hemograma 19", Sessao.Valor("SELECT asoDenomExame FROM SAU_ASO WHERE asoCodPessoa=3 AND asoCodExameMedico='19AS' AND asoTipoReg=3"))
        ' #4/9/2024# is a VB date literal in month/day order, so 9 April 2024, the 09/04/2024
        ' typed in txeDataEmissao.
        Assert.Equal(#4/9/2024#, CDate(Sessao.Valor("SELECT MAX(asoESDtAso) FROM SAU_ASO WHERE asoCodPessoa=3 AND asoCodExameMedico='19AS'")))
        Dim sRel = Relatorio()
        Assert.Contains("roraso", sRel)
        ' The request's filter picks person 3, the person of this ASO.
        Assert.Contains("{SAU_ASO.asoCodPessoa} = 3", sRel)
        ' The ASO form is unloaded before the form that opened it.
        VBLibrary.VB6Methods.Unload6(a)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>
    ''' Saves an audiometric exam, opens its graph and history and prints both, with the doctor flag
    ''' forced on as in the evaluation test.
    ''' </summary>
    <Fact>
    Public Sub ExameAudiometricoSalvaGraficoEHistoricoImprimem()
        Dim m = Sessao.MDI()
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmSexo) VALUES ('001', '19AU', 'Audiometria 19', 5, 3)")
        Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodPessoa, expCodExameMedico, expDataExame, expCodEmpresa, expNroFilial, expTipoExameOcup, expParecer) VALUES (2, '19AU', '2024-05-06', '001', 1, 3, '1')")
        m.Toolbar.Buttons("EXAM_INDIV").PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76ExamePorColaboradorNew
        f.opCand(0).Value = True
        f.CRMATR1.CR_SetPessoa(2)
        Dim bMedico = Saude.O_SAU.O_UsuarioMedico
        ' Restored in Finally, so a failed check doesn't leave the flag on for later tests.
        Saude.O_SAU.O_UsuarioMedico = True
        Try
            f.grExmPess.ClickCell(Linha(f.grExmPess, 0, "19AU"), 0)
            f.cmdExmAudiometrico.PerformClick()
            Dim a = Application.OpenForms.OfType(Of Saude.f76ExameAudiometricoIndividual)().Single()
            ' Cleared once here, so the Vistos() checks after the save and again after the history
            ' print cover everything from the save on.
            CRStubs.DialogAnswers.Shown.Clear()
            a.txeHoraExame.Text = "08:30"
            ' The 25 typed here is read back from seaODLimAereo10 and then from the print row with
            ' CodOrelha 1 and Frequencia 1.
            a.txLAOD(2).Text = "25"
            a.txIntODAtual.Text = "1"
            a.CRTBAR1.CR_ClicaBotao(SALVA)
            Assert.Equal("", Vistos())
            Assert.Equal(25, CInt(Sessao.Valor("SELECT seaODLimAereo10 FROM SAU_EXAME_AUDIOMETRICO WHERE seaCodPessoa=2 AND seaCodExameMedico='19AU'")))
            ' After the save the graph button is enabled, as checked.
            Assert.True(a.cmdGrafico.Enabled)

            a.cmdGrafico.PerformClick()
            Dim g = Application.OpenForms.OfType(Of Saude.f76ExameAudiometricoGrafico)().Single()
            ' The print table is already filled when the graph form opens, before any IMPRIME,
            ' with the same 25.
            Assert.Equal(25, CInt(Sessao.Valor("SELECT LimiarAereo FROM SAU_EXAME_AUDIO_IMPRESSAO WHERE CodPessoa=2 AND CodExameMedico='19AU' AND CodOrelha=1 AND Frequencia=1")))
            g.CRTBAR1.CR_ClicaBotao(IMPRIME)
            ' Relatorio() reads the file named by UltimoArquivo, so calling it twice with no
            ' request between reads the same request.
            Assert.Contains("rogfad", Relatorio())
            Assert.Contains("{MATRICULA_EXTERNA.mteCodPessoa} = 2", Relatorio())
            VBLibrary.VB6Methods.Unload6(g)

            ' It opens at its 14685 x 7485 twips, and its Form_Resize doesn't resize it over and over.
            Dim h = Saude.My.MyProject.Forms.f76ExameAudiometricoHistorico
            Dim nResize As Integer = 0
            AddHandler h.Resize, Sub() nResize += 1
            a.cmdHistorico.PerformClick()
            ' Twips become pixels at 15 per pixel: 14685 \ 15 is 979 and 7485 \ 15 is 499, so the
            ' form must be 979 x 499.
            Assert.Equal(New System.Drawing.Size(14685 \ 15, 7485 \ 15), h.Size)
            ' Up to two resizes pass; a count above that means Form_Resize kept changing the size.
            Assert.InRange(nResize, 0, 2)
            h.CRTBAR1.CR_ClicaBotao(IMPRIME)
            Assert.Contains("rohsad", Relatorio())
            Assert.Equal("", Vistos())
            VBLibrary.VB6Methods.Unload6(h)
            ' Each child form is unloaded before the one that opened it, and f goes in Finally so
            ' it is unloaded even after a failure.
            VBLibrary.VB6Methods.Unload6(a)
        Finally
            Saude.O_SAU.O_UsuarioMedico = bMedico
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the signed-ASO documents of exam 19DC from a folder holding one file for that exam and
    ''' one for another code.
    ''' </summary>
    <Fact>
    Public Sub ASOAssinadoListaODocumentoDoExame()
        Dim m = Sessao.MDI()
        ' A trailing "/" lets sPasta & name form a full path; the expected lbldoc caption below is
        ' built the same way.
        Dim sPasta = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "i19docs") & "/"
        ' CreateDirectory does nothing when the folder already exists, so reruns reuse it.
        System.IO.Directory.CreateDirectory(sPasta)
        System.IO.File.WriteAllText(sPasta & "ASO_3_103_19DC_07052024_20240507_101010.PDF", "pdf")
        ' The second file differs only in the exam code, 19XX, and must stay out of the list,
        ' which shows just the 19DC file.
        System.IO.File.WriteAllText(sPasta & "ASO_3_103_19XX_07052024_20240507_101010.PDF", "pdf")
        Executa("INSERT INTO DOCUMENTO_GRUPO (CodGrupo, Denominacao) VALUES ('19G', 'Saúde 19')")
        ' Localizacao points the document type at the temp folder; the file names start with the
        ' ASO_ of CodIdentificacao.
        Executa("INSERT INTO DOCUMENTO_DETALHE (CodGrupo, CodDocumento, CodIdentificacao, Denominacao, Localizacao) VALUES ('19G', '19D', 'ASO_', 'aso assinado', '" & sPasta & "')")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmSexo) VALUES ('001', '19DC', 'Clínico 19 doc', 1, 3)")
        Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodPessoa, expCodExameMedico, expDataExame, expCodEmpresa, expNroFilial, expTipoExameOcup, expParecer) VALUES (3, '19DC', '2024-05-07', '001', 1, 3, '1')")
        m.Toolbar.Buttons("EXAM_INDIV").PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76ExamePorColaboradorNew
        f.opCand(0).Value = True
        f.CRMATR1.CR_SetPessoa(3)
        f.grExmPess.ClickCell(Linha(f.grExmPess, 0, "19DC"), 0)
        Dim sItens As String = Nothing, sDoc As String = Nothing
        Sessao.AoAbrir(Of Saude.f77CadDocumentoNew)(
            Sub(d)
                ' Each list entry is cut to 199 characters and trimmed, so padding doesn't enter
                ' the comparison; the three entries give "heading|file|" with an empty last one.
                sItens = String.Join("|", Enumerable.Range(0, d.lstDocsColab.ListCount).Select(Function(i) Trim(Left(d.lstDocsColab.List(i), 199))))
                ' Entry 1 is the file, after the "- Aso Assinado" heading at 0; selecting it fills
                ' lbldoc.
                d.lstDocsColab.Selected(1) = True
                sDoc = d.lbldoc.Caption
            End Sub)
        CRStubs.DialogAnswers.Shown.Clear()
        f.cmdDocumentos.PerformClick()
        Assert.Equal("", Vistos())
        ' The list shows the file name re-cased, as "Aso_…pdf", while lbldoc below keeps the name
        ' as written on disk.
        Assert.Equal("- Aso Assinado|Aso_3_103_19dc_07052024_20240507_101010.pdf|", sItens)
        Assert.Equal(sPasta & "ASO_3_103_19DC_07052024_20240507_101010.PDF", Trim(sDoc))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>
    ''' Prints exams of person 2 over a period, first with the period reversed, which must be
    ''' refused without a request, then corrected.
    ''' </summary>
    <Fact>
    Public Sub ImpressaoDeExamesPorColaboradorFiltraEPedeORelatorio()
        Dim m = Sessao.MDI()
        m.Toolbar.Buttons("EXAM_INDIV").PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76ExamePorColaboradorNew
        f.opCand(0).Value = True
        f.CRMATR1.CR_SetPessoa(2)
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim p = Application.OpenForms.OfType(Of Saude.f76ExamePorColaboradorImprime)().Single()
        p.optOpc(2).Value = True
        p.mskDataInicio.Text = "01/02/2024"
        ' The end date is set before the start date, 01/01 against 01/02, to trigger the refusal.
        p.mskDataFinal.Text = "01/01/2024"
        CRStubs.DialogAnswers.Shown.Clear()
        ' The last request's file is noted so an unchanged UltimoArquivo shows the refused print
        ' made no request.
        Dim sAntes = CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Contains("A data inicial é maior que a data final!", Vistos())
        Assert.Equal(sAntes, CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)

        ' With the end moved to 31/12/2024 the same print goes through.
        p.mskDataFinal.Text = "31/12/2024"
        CRStubs.DialogAnswers.Shown.Clear()
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Equal("", Vistos())
        Dim sRel = Relatorio()
        Assert.Contains("roexcl", sRel)
        ' Dates typed as dd/MM/yyyy reach the formula as Date(year,month,day): 01/02/2024 gives
        ' Date(2024,2,1).
        Assert.Contains("{MATRICULA_EXTERNA.mteCandidato} = 0 AND {MATRICULA_EXTERNA.mteCodPessoa} = 2 AND {EXAME_MEDICO_PESSOA.expDataExame} >= Date(2024,2,1) AND {EXAME_MEDICO_PESSOA.expDataExame} <= Date(2024,12,31)", sRel)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>
    ''' One editor session tries three saves, each refused for a different reason, and the table
    ''' keeps only the row inserted up front.
    ''' </summary>
    <Fact>
    Public Sub EditorDeExameRecusaSemExameDataInvalidaEExameRepetido()
        Dim m = Sessao.MDI()
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmSexo) VALUES ('001', '19RP', 'Exame 19 repetido', 1, 3)")
        Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodPessoa, expCodExameMedico, expDataExame, expCodEmpresa, expNroFilial, expTipoExameOcup, expParecer) VALUES (1, '19RP', '2024-06-03', '001', 1, 1, '1')")
        m.Toolbar.Buttons("EXAM_INDIV").PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76ExamePorColaboradorNew
        f.opCand(0).Value = True
        f.CRMATR1.CR_SetPessoa(1)
        ' Each save's dialogs are copied here and Shown cleared, so each entry holds only the
        ' messages of its own save.
        Dim vVistos As New List(Of String)
        Sessao.AoAbrir(Of Saude.f76ExamePorColabEditaNew)(
            Sub(d)
                Dim txeData = Ctl(Of VBLibrary.VB6MaskEdBox)(d, "txeData")
                txeData.Text = "03/06/2024"
                ' First save with no exam chosen yet: the refusal asks for the code.
                d.CRTBAR1.CR_ClicaBotao(SALVA)
                vVistos.Add(Vistos())
                CRStubs.DialogAnswers.Shown.Clear()
                ExA.Escolhe("19RP")
                d.cmdPLst(0).PerformClick()
                ' 31/02/2024 is not a real date, so the second save, with the exam now chosen, is
                ' refused as invalid.
                txeData.Text = "31/02/2024"
                d.CRTBAR1.CR_ClicaBotao(SALVA)
                vVistos.Add(Vistos())
                CRStubs.DialogAnswers.Shown.Clear()
                ' The third save uses 03/06/2024, the date of the 19RP row inserted above, so it
                ' is refused as a duplicate.
                txeData.Text = "03/06/2024"
                d.CRTBAR1.CR_ClicaBotao(SALVA)
                vVistos.Add(Vistos())
                CRStubs.DialogAnswers.Queue.Enqueue(7)
            End Sub)
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        ' Cleared here because Escolhe("19RP") from the handler is still in force.
        CRPLst80.PL.AutoEscolha = Nothing
        ' Exactly three entries show each save raised its own dialogs.
        Assert.Equal(3, vVistos.Count)
        Assert.Contains("Código não informado", vVistos(0))
        Assert.Contains("Data inválida", vVistos(1))
        Assert.Contains("já cadastrado", vVistos(2))
        ' Still one row: none of the three saves added the exam again.
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM EXAME_MEDICO_PESSOA WHERE expCodExameMedico='19RP'")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>
    ''' Emits ASOs for everybody who took exam 19AO on a date, first without an exam, which must be
    ''' refused.
    ''' </summary>
    <Fact>
    Public Sub AtestadoDeSaudeOcupacionalEmiteParaQuemFezOExame()
        Dim m = Sessao.MDI()
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmSexo) VALUES ('001', '19AO', 'Periódico 19', 1, 3)")
        ' Persons 1 and 2 took the exam on 2024-07-01 and person 3 a day later, so the date below
        ' picks only the first two.
        Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodPessoa, expCodExameMedico, expDataExame, expCodEmpresa, expNroFilial, expTipoExameOcup, expParecer) VALUES " &
             "(1, '19AO', '2024-07-01', '001', 1, 3, '1'), (2, '19AO', '2024-07-01', '001', 1, 3, '1'), (3, '19AO', '2024-07-02', '001', 1, 3, '1')")
        m.Toolbar.Buttons("ASO").PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76AtestSauOcupNew)().Single()
        f.cbFilial.ListIndex = 0
        ' 01/07/2024 matches persons 1 and 2; the "1,2" check below shows person 3, on 02/07, was
        ' left out.
        f.txeData.Text = "01/07/2024"
        f.txeDataEmissao.Text = "02/07/2024"
        CRStubs.DialogAnswers.Shown.Clear()
        ' No exam chosen yet: printing stops on the required-field message.
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Contains("Campo obrigatório", Vistos())

        ExA.Escolhe("19AO")
        ' cmdPLst(1) takes 19AO from the pick list answered by Escolhe.
        f.cmdPLst(1).PerformClick()
        CRPLst80.PL.AutoEscolha = Nothing
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Equal("", Vistos())
        ' DISTINCT with ORDER BY gives each person once, in order, whatever the number of rows
        ' written per person.
        Assert.Equal("1,2", Sessao.Valor("SELECT GROUP_CONCAT(DISTINCT asoCodPessoa ORDER BY asoCodPessoa) FROM SAU_ASO WHERE asoCodExameMedico='19AO'"))
        ' #7/2/2024# is month/day, so 2 July 2024, the emission date typed above; MIN shows no row
        ' got an earlier date.
        Assert.Equal(#7/2/2024#, CDate(Sessao.Valor("SELECT MIN(asoESDtAso) FROM SAU_ASO WHERE asoCodExameMedico='19AO'")))
        ' The highest asoNroReg of these rows is the number the report filter must carry.
        Dim iLote = CInt(Sessao.Valor("SELECT MAX(asoNroReg) FROM SAU_ASO WHERE asoCodExameMedico='19AO'"))
        Dim sRel = Relatorio()
        Assert.Contains("roraso", sRel)
        Assert.Contains("{SAU_ASO.asoNroReg}=" & iLote, sRel)
        VBLibrary.VB6Methods.Unload6(f)
        ' After unloading, the rows' highest asoNroReg is 0, so the number used for the report
        ' doesn't remain on them.
        Assert.Equal(0, CInt(Sessao.Valor("SELECT MAX(asoNroReg) FROM SAU_ASO WHERE asoCodExameMedico='19AO'")))
    End Sub

    ''' <summary>
    ''' A consultation of person 2 goes through inclusion, the grid, three reports and deletion, all
    ''' in the doctor's main window.
    ''' </summary>
    <Fact>
    Public Sub ConsultaIncluiListaImprimeEExclui()
        ' ComoMedico runs the steps on a main window reopened with the session user as doctor and
        ' reopens it plainly afterwards.
        ComoMedico(
            Sub(m)
                m.mnuExmOpc(8).PerformClick()
                Dim f = Application.OpenForms.OfType(Of Saude.f76ConsultaAgenda)().Single()
                f.CRMATR1.CR_SetPessoa(2)
                f.CRTBAR1.CR_ClicaBotao(INCLUI)
                f.txeDataConsulta.Text = "05/08/2024"
                ' 09:15 is stored without the colon, as '0915', which the checks below filter on.
                f.txeHorario.Text = "09:15"
                ' opTpAtend(0) is stored as cslTipoAtendimento 1, as checked below.
                f.opTpAtend(0).Value = True
                f.txMotivo.Text = "Dor lombar"
                ' Cleared once, so the Vistos() checks after the save and after the consultation
                ' report cover every step between.
                CRStubs.DialogAnswers.Shown.Clear()
                f.CRTBAR1.CR_ClicaBotao(SALVA)
                Assert.Equal("", Vistos())
                Assert.Equal("Dor lombar", Sessao.Valor("SELECT cslMotivo FROM SAU_CONSULTA WHERE cslCodPessoa=2 AND cslHoraConsulta='0915'"))
                Assert.Equal(1, CInt(Sessao.Valor("SELECT cslTipoAtendimento FROM SAU_CONSULTA WHERE cslCodPessoa=2 AND cslHoraConsulta='0915'")))

                ' The consultation is found by its date in column 0 and selected; the same row
                ' shows the hour with the colon again in column 1.
                f.grConslt.ClickCell(Linha(f.grConslt, 0, "05/08/2024"), 0)
                Assert.Equal("09:15", f.grConslt.TextMatrix(Linha(f.grConslt, 0, "05/08/2024"), 1))
                f.cmdAtestado.PerformClick()
                Assert.Contains("roates", Relatorio())
                ' The atestado request filters on person, day and the '0915' hour, so it prints
                ' just this consultation.
                Assert.Contains("{SAU_CONSULTA.cslCodPessoa} = 2 AND {SAU_CONSULTA.cslDataConsulta} = Date(2024,8,5) AND {SAU_CONSULTA.cslHoraConsulta} = '0915'", Relatorio())
                f.cmdReceita.PerformClick()
                Assert.Contains("rorcmd", Relatorio())
                ' The toolbar's IMPRIME opens the print form; only that form's own IMPRIME makes
                ' the request.
                f.CRTBAR1.CR_ClicaBotao(IMPRIME)
                Dim p = Application.OpenForms.OfType(Of Saude.f76ConsultaImprime)().Single()
                p.CRTBAR1.CR_ClicaBotao(IMPRIME)
                Assert.Contains("rocons", Relatorio())
                Assert.Contains("cslCodPessoa} = 2", Relatorio())
                VBLibrary.VB6Methods.Unload6(p)
                Assert.Equal("", Vistos())

                ' The answer is queued for the delete's confirmation before EXCLUI is clicked.
                CRStubs.DialogAnswers.Queue.Enqueue(6)
                f.CRTBAR1.CR_ClicaBotao(EXCLUI)
                Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_CONSULTA WHERE cslCodPessoa=2 AND cslHoraConsulta='0915'")))
                VBLibrary.VB6Methods.Unload6(f)
            End Sub)
    End Sub

    ''' <summary>
    ''' Adds and removes a providência, then dispenses a medicine from a stock of 10, checking the
    ''' stock and the day's movement rows after each step.
    ''' </summary>
    <Fact>
    Public Sub ConsultaProvidenciasEMedicamentosMovemOEstoque()
        ' Two consultations of person 3, on 6 and 7 August; the second is used for the last
        ' dispense.
        Executa("INSERT INTO SAU_CONSULTA (cslCodPessoa, cslDataConsulta, cslHoraConsulta, cslMotivo) VALUES (3, '2024-08-06', '1030', 'Cefaleia'), (3, '2024-08-07', '0900', 'Retorno')")
        Executa("INSERT INTO SAU_LOCAL_MEDICAMENTO (slmCodEmpresa, slmNroFilial, slmCodLotacao, slmDenominacao) VALUES ('001', 1, '01', 'Ambulatório 19')")
        Executa("INSERT INTO SAU_MEDICAMENTO (mdcCodEmpresa, mdcCodMedicamento, mdcDenomMedicamento, mdcTipoMedicamento, mdcTipoQuantidade) VALUES ('001', 1901, 'Dipirona 19', '01', 'CX')")
        ' The pharmacy holds 10 of medicine 1901 at the start; the checks below track it as 10, 7,
        ' 10 and 8.5.
        Executa("INSERT INTO SAU_MEDICAM_FARMACIA (smfCodEmpresa, smfNroFilial, smfCodLotacao, smfCodMedicamento, smfQuantidade) VALUES ('001', 1, '01', 1901, 10)")
        ' Movement rows carry the system date, so their checks filter on today's date, quoted for
        ' the SQL.
        Dim sHoje = "'" & Today.ToString("yyyy-MM-dd") & "'"
        ComoMedico(
            Sub(m)
                m.mnuExmOpc(8).PerformClick()
                Dim f = Application.OpenForms.OfType(Of Saude.f76ConsultaAgenda)().Single()
                f.CRMATR1.CR_SetPessoa(3)
                f.grConslt.ClickCell(Linha(f.grConslt, 0, "06/08/2024"), 0)
                ' Cleared here, so the "Registro já cadastrado" check further down looks at
                ' everything since this point.
                CRStubs.DialogAnswers.Shown.Clear()

                ' The providências are on tab 2 and the medicines on tab 3; the tab is set before
                ' the buttons on it are used.
                f.SSTab1.Tab = 2
                ExA.Escolhe("02")
                f.cmdIncProvid.PerformClick()
                Assert.Equal("02", Sessao.Valor("SELECT cspCodProvidencia FROM SAU_CONSULTA_PROVID WHERE cspCodPessoa=3 AND cspHoraConsulta='1030'"))
                ' The list shows code and name joined by " - ".
                Assert.Equal("02 - Encaminhamento", f.lstProvid.List(0))
                f.lstProvid.ListIndex = 0
                CRStubs.DialogAnswers.Queue.Enqueue(6)
                f.cmdExcProvid.PerformClick()
                Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_CONSULTA_PROVID WHERE cspCodPessoa=3")))

                f.SSTab1.Tab = 3
                Sessao.AoAbrir(Of Saude.f77ConsultaAgendaMedicam)(
                    Sub(d)
                        ' Escolhe("1") answers cmdPlst(0) here and stays in force for the second
                        ' dialog and for f.cmdPlst(4) below.
                        ExA.Escolhe("1")
                        d.cmdPlst(0).PerformClick()
                        ' The medicine is chosen by its code in the grid's column 0.
                        d.grComposFarm.ClickCell(Linha(d.grComposFarm, 0, "1901"), 0)
                        d.txQtde.Text = "3"
                        d.CRTBAR1.CR_ClicaBotao(SALVA)
                    End Sub)
                f.cmdInclMedic.PerformClick()
                Assert.Equal(3.0, CDbl(Sessao.Valor("SELECT scmQuantidade FROM SAU_CONSULTA_MEDICAMENTO WHERE scmCodPessoa=3 AND scmCodMedicamento=1901")))
                ' 10 less the 3 given is 7 in stock, and an outgoing 'S' movement of 3 is written
                ' for today.
                Assert.Equal(7.0, CDbl(Sessao.Valor("SELECT smfQuantidade FROM SAU_MEDICAM_FARMACIA WHERE smfCodMedicamento=1901")))
                Assert.Equal(3.0, CDbl(Sessao.Valor("SELECT mmvQtdeMovimentada FROM SAU_MEDICAMENTO_MOVIM WHERE mmvCodMedicamento=1901 AND mmvOperacao='S' AND mmvDataRegistro=" & sHoje)))

                ' The second dialog calls no Escolhe: the "1" set earlier still answers
                ' cmdPlst(0).
                Sessao.AoAbrir(Of Saude.f77ConsultaAgendaMedicam)(
                    Sub(d)
                        d.cmdPlst(0).PerformClick()
                        d.grComposFarm.ClickCell(Linha(d.grComposFarm, 0, "1901"), 0)
                        d.txQtde.Text = "2"
                        d.CRTBAR1.CR_ClicaBotao(SALVA)
                    End Sub)
                f.cmdInclMedic.PerformClick()
                ' The same medicine again on the same consultation is refused, and the stock stays
                ' at 7.
                Assert.Contains("Registro já cadastrado", Vistos())
                Assert.Equal(7.0, CDbl(Sessao.Valor("SELECT smfQuantidade FROM SAU_MEDICAM_FARMACIA WHERE smfCodMedicamento=1901")))
                CRStubs.DialogAnswers.Shown.Clear()

                f.grComposFarm.ClickCell(Linha(f.grComposFarm, 0, "1901"), 0)
                f.cmdExcMedic.PerformClick()
                ' The farmácia of f itself has not been chosen yet, so the deletion is refused
                ' until cmdPlst(4) picks one.
                Assert.Contains("Informe a farmácia", Vistos())
                f.cmdPlst(4).PerformClick()
                CRStubs.DialogAnswers.Shown.Clear()
                CRStubs.DialogAnswers.Queue.Enqueue(6)
                f.cmdExcMedic.PerformClick()
                CRPLst80.PL.AutoEscolha = Nothing
                ' With Shown cleared before the second try, the confirmation is the only dialog.
                Assert.Equal("Exclusão: Confirma a exclusão?", Vistos())
                Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_CONSULTA_MEDICAMENTO WHERE scmCodMedicamento=1901")))
                ' 7 plus the 3 returned is 10 again, recorded as an incoming 'E' movement of 3 for
                ' today.
                Assert.Equal(10.0, CDbl(Sessao.Valor("SELECT smfQuantidade FROM SAU_MEDICAM_FARMACIA WHERE smfCodMedicamento=1901")))
                Assert.Equal(3.0, CDbl(Sessao.Valor("SELECT mmvQtdeMovimentada FROM SAU_MEDICAMENTO_MOVIM WHERE mmvCodMedicamento=1901 AND mmvOperacao='E' AND mmvDataRegistro=" & sHoje)))

                ' Another consultation's dispense on the same day, of a fraction, adds to today's outgoing movement.
                f.grConslt.ClickCell(Linha(f.grConslt, 0, "07/08/2024"), 0)
                f.SSTab1.Tab = 3
                Sessao.AoAbrir(Of Saude.f77ConsultaAgendaMedicam)(
                    Sub(d)
                        ExA.Escolhe("1")
                        d.cmdPlst(0).PerformClick()
                        d.grComposFarm.ClickCell(Linha(d.grComposFarm, 0, "1901"), 0)
                        ' 1,5 is 1.5 with a comma decimal separator.
                        d.txQtde.Text = "1,5"
                        d.CRTBAR1.CR_ClicaBotao(SALVA)
                    End Sub)
                f.cmdInclMedic.PerformClick()
                CRPLst80.PL.AutoEscolha = Nothing
                Assert.Equal(1.5, CDbl(Sessao.Valor("SELECT scmQuantidade FROM SAU_CONSULTA_MEDICAMENTO WHERE scmCodPessoa=3 AND scmCodMedicamento=1901")))
                ' 10 less 1.5 is 8.5 in stock, and today's 'S' row grows from 3 to 4.5, since the
                ' deletion added an 'E' row instead of reducing it.
                Assert.Equal(8.5, CDbl(Sessao.Valor("SELECT smfQuantidade FROM SAU_MEDICAM_FARMACIA WHERE smfCodMedicamento=1901")))
                Assert.Equal(4.5, CDbl(Sessao.Valor("SELECT mmvQtdeMovimentada FROM SAU_MEDICAMENTO_MOVIM WHERE mmvCodMedicamento=1901 AND mmvOperacao='S' AND mmvDataRegistro=" & sHoje)))
                VBLibrary.VB6Methods.Unload6(f)
            End Sub)
    End Sub

    ''' <summary>
    ''' Adds a disease to a consultation's record and deletes it again inside the record form.
    ''' </summary>
    <Fact>
    Public Sub ProntuarioDaConsultaIncluiEExcluiDiagnostico()
        Executa("INSERT INTO SAU_CONSULTA (cslCodPessoa, cslDataConsulta, cslHoraConsulta, cslMotivo) VALUES (1, '2024-08-07', '1400', 'Febre')")
        Executa("INSERT INTO SAU_DOENCA (sdcCodEmpresa, sdcCodDoenca, sdcDenomDoenca, sdcCID) VALUES ('001', 1919, 'Gripe 19', 'J11')")
        ComoMedico(
            Sub(m)
                m.mnuExmOpc(8).PerformClick()
                Dim f = Application.OpenForms.OfType(Of Saude.f76ConsultaAgenda)().Single()
                f.CRMATR1.CR_SetPessoa(1)
                f.grConslt.ClickCell(Linha(f.grConslt, 0, "07/08/2024"), 0)
                Dim sLinha As String = Nothing
                Sessao.AoAbrir(Of Saude.f76ConsultaProntuario)(
                    Sub(d)
                        ' Escolhe is set before INCLUI because the inclusion itself takes the
                        ' disease from a pick list, and it is cleared right after.
                        ExA.Escolhe("1919")
                        d.CRTBAR1.CR_ClicaBotao(INCLUI)
                        CRPLst80.PL.AutoEscolha = Nothing
                        ' The new row is found by the code in column 2; its first five columns are
                        ' joined for the check after the form closes.
                        Dim r = Linha(d.grDcPess, 2, "1919")
                        sLinha = String.Join("|", Enumerable.Range(0, 5).Select(Function(c) d.grDcPess.TextMatrix(r, c)))
                        ' Counted while the record form is still open, before the deletion removes
                        ' the row.
                        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_DOENCA_PESSOA WHERE sdpCodPessoa=1 AND sdpCodDoenca=1919 AND sdpHoraConsulta='1400'")))
                        d.grDcPess.ClickCell(r, 0)
                        CRStubs.DialogAnswers.Queue.Enqueue(6)
                        d.CRTBAR1.CR_ClicaBotao(EXCLUI)
                    End Sub)
                CRStubs.DialogAnswers.Shown.Clear()
                f.cmdDoencas.PerformClick()
                ' The confirmation of the deletion is the only dialog since the clear.
                Assert.Equal("Confirmação: Confirma a exclusão?", Vistos())
                ' Date and hour come from the consultation, the hour '1400' shown as 14:00,
                ' followed by the disease's code, name and CID.
                Assert.Equal("07/08/2024|14:00|1919|Gripe 19|J11", sLinha)
                Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_DOENCA_PESSOA WHERE sdpCodDoenca=1919")))
                VBLibrary.VB6Methods.Unload6(f)
            End Sub)
    End Sub

    ''' <summary>
    ''' An absence of a fresh employee is refused with its return before its start, then saved,
    ''' edited and deleted; saving also writes a situation row.
    ''' </summary>
    <Fact>
    Public Sub AfastamentoIncluiEditaEExclui()
        Dim m = Sessao.MDI()
        ' Dates come from the first of the current month, so they move with the day the test runs:
        ' in March, dIni is 1 March and the return dIni+2 is 3 March.
        Dim dIni = New Date(Today.Year, Today.Month, 1)
        m.mnuExmOpc(9).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76HistoricoAfastamentosNv)().Single()
        ' Pessoa(1901) creates an employee whose matrícula is 1901 + 100 = 2001, checked below in
        ' hafNroMatrExterno.
        f.CRMATR1.CR_SetPessoa(Pessoa(1901))
        Dim sRecusa As String = Nothing
        Sessao.AoAbrir(Of Saude.f76HistoricoAfastEditaNv)(
            Sub(d)
                ExA.Escolhe("01")
                d.cmdPlst1(0).PerformClick()
                ' Cleared right after the type is chosen, so no later pick list gets "01".
                CRPLst80.PL.AutoEscolha = Nothing
                ' Start dIni+3 and return dIni+2 put the start after the return, so the first save
                ' is refused.
                d.txeData.Text = dIni.AddDays(3).ToString("dd/MM/yyyy")
                d.txeDataRetorno.Text = dIni.AddDays(2).ToString("dd/MM/yyyy")
                d.txNroRegistro.Text = "1902"
                d.CRTBAR1.CR_ClicaBotao(SALVA)
                sRecusa = Vistos()
                CRStubs.DialogAnswers.Shown.Clear()
                ' Moving the start to dIni puts it before the return, and the second save goes
                ' through.
                d.txeData.Text = dIni.ToString("dd/MM/yyyy")
                d.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        ' The refusal's title and text, as Vistos() returns them, were saved from inside the
        ' editor.
        Assert.Equal("Crítica: A data inicial é maior que a data final!", sRecusa)
        Assert.Equal("", Vistos())
        Dim sChave = " FROM HIST_AFASTAMENTO WHERE hafCodPessoa=1901 AND hafTipoAfastamento='01' AND hafDataInicioAfast='" & dIni.ToString("yyyy-MM-dd") & "'"
        Assert.Equal(dIni.AddDays(2), CDate(Sessao.Valor("SELECT hafDataRetorno" & sChave)))
        Assert.Equal(2001, CInt(Sessao.Valor("SELECT hafNroMatrExterno" & sChave)))
        ' The situation row runs from dIni to the return date with code 4; CONCAT brings the time
        ' part of sitDataFim along, as " 00:00:00".
        Assert.Equal("4|" & dIni.AddDays(2).ToString("yyyy-MM-dd") & " 00:00:00", Sessao.Valor("SELECT CONCAT(sitCodSituacao, '|', sitDataFim) FROM SITUACAO_PESSOA WHERE sitCodPessoa=1901 AND sitDataInicio='" & dIni.ToString("yyyy-MM-dd") & "'"))
        Dim r = Linha(f.grCot, 0, dIni.ToString("dd/MM/yyyy"))
        ' Type 01 shows as "Doença" in column 2.
        Assert.Equal("Doença", f.grCot.TextMatrix(r, 2))

        ' The row must be selected before EDITA, which opens the editor on it.
        f.grCot.ClickCell(r, 0)
        Sessao.AoAbrir(Of Saude.f76HistoricoAfastEditaNv)(
            Sub(d)
                d.txeDataRetorno.Text = dIni.AddDays(4).ToString("dd/MM/yyyy")
                d.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(EDITA)
        Assert.Equal(dIni.AddDays(4), CDate(Sessao.Valor("SELECT hafDataRetorno" & sChave)))

        ' The row is looked up again by date before EXCLUI rather than reusing the index r from
        ' before the edit.
        f.grCot.ClickCell(Linha(f.grCot, 0, dIni.ToString("dd/MM/yyyy")), 0)
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*)" & sChave)))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>
    ''' Completes the accident record of an existing type-02 absence: injured part, a text of 303
    ''' characters, a cost, and the CAT print.
    ''' </summary>
    <Fact>
    Public Sub ComplementacaoDoAcidenteSalvaCustosEEmiteCAT()
        Dim m = Sessao.MDI()
        Executa("INSERT INTO HIST_AFASTAMENTO (hafCodPessoa, hafDataInicioAfast, hafTipoAfastamento, hafDataRetorno, hafCodEmpresa, hafNroFilial, hafNroMatrExterno) VALUES (3, '2024-09-02', '02', '2024-09-10', '001', 1, 103)")
        m.mnuExmOpc(9).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76HistoricoAfastamentosNv)().Single()
        f.CRMATR1.CR_SetPessoa(3)
        Dim r = Linha(f.grCot, 0, "02/09/2024")
        ' Column 21 reads "Sim" for this absence.
        Assert.Equal("Sim", f.grCot.TextMatrix(r, 21))
        f.grCot.ClickCell(r, 0)
        ' The costs tab is CST0068's.
        ComoCliente("CST0068", Sub() f.cmdComplem.PerformClick())
        Dim c = Application.OpenForms.OfType(Of Saude.f76HistoricoAfastComplemento)().Single()
        CRStubs.DialogAnswers.Shown.Clear()
        ' Escolhe("1") answers both cmdPlst(1) and cmdPlst(4); the "1|1|…" check below finds the 1
        ' in hacCodAcidTrabalho and hacGravidade.
        ExA.Escolhe("1")
        c.SSTab1.Tab = 2
        c.cmdPlst(1).PerformClick()
        c.cmdPlst(4).PerformClick()
        ' The part code is set before cmdIncPAtg, and the laterality form is registered so its OK
        ' runs when the next click opens it.
        ExA.Escolhe("753030000")
        Sessao.AoAbrir(Of Saude.f77InfLatPartAtingida)(
            Sub(l)
                l.opESLateralidade(1).Value = True
                l.cmdOK.PerformClick()
            End Sub)
        c.SSTab1.Tab = 3
        c.cmdIncPAtg.PerformClick()
        CRPLst80.PL.AutoEscolha = Nothing
        ' The entry joins the part code, the laterality chosen and the part name.
        Assert.Equal("753030000(Lat.:E)-Cabeça", c.lstPartAtg.List(0))
        ' A text past 250 characters is stored in rows of 250; the space that ends the first row stays.
        Dim sTexto = String.Concat(Enumerable.Repeat("Trabalhador sem sequelas ", 12)) & "fim"
        c.txtTipoTexto(1).Text = sTexto
        c.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("", Vistos())
        Assert.Equal(sTexto, Sessao.Valor("SELECT GROUP_CONCAT(TextoSequencia ORDER BY NumeroSequencia SEPARATOR '') FROM SAU_POS_ACIDENTE_TRABALHO WHERE CodPessoa=3 AND TipoTexto=1"))
        Dim sChave = " FROM HIST_ACIDTRAB_DOENCA_OCUP WHERE hacCodPessoa=3 AND hacTipoAfastamento='02' AND hacDataInicioAfast='2024-09-02'"
        ' hacLocalAtingido holds the list entry followed by "&".
        Assert.Equal("1|1|753030000(Lat.:E)-Cabeça&", Sessao.Valor("SELECT CONCAT(hacCodAcidTrabalho, '|', hacGravidade, '|', hacLocalAtingido)" & sChave))

        ' The cost form is registered before cmdCustos, whose click on tab 6 opens it.
        Sessao.AoAbrir(Of Saude.f77CadCustoAcidente)(
            Sub(k)
                k.CRTBAR1.CR_ClicaBotao(INCLUI)
                ' The cost date, code 02 from the pick list and value 80,00 are saved; SAI then
                ' closes the form and returns to the complement.
                k.txeDataOcorrencia.Text = "03/09/2024"
                ExA.Escolhe("02")
                k.cmdCodigoCusto.PerformClick()
                k.txValorCusto.Text = "80,00"
                k.CRTBAR1.CR_ClicaBotao(SALVA)
                k.CRTBAR1.CR_ClicaBotao(SAI)
            End Sub)
        c.SSTab1.Tab = 6
        c.SSTab2.Tab = 0
        c.cmdCustos.PerformClick()
        ' Cleared after cmdCustos so "02" doesn't answer later pick lists.
        CRPLst80.PL.AutoEscolha = Nothing
        Assert.Equal(80.0, CDbl(Sessao.Valor("SELECT ValorCusto FROM SAU_POS_ACID_TRAB_CUSTO WHERE CodPessoa=3 AND TipoAfastamento='02' AND CodigoCusto='02'")))
        ' Row 1, column 1 of grGrid shows the cost code just saved.
        Assert.Equal("02", Ctl(Of VBLibrary.VB6MSFlexGrid)(c, "grGrid").TextMatrix(1, 1))

        c.cmdImprime.PerformClick()
        Dim p = Application.OpenForms.OfType(Of Saude.fCatImp)().Single()
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Equal("", Vistos())
        Assert.Contains("rorcat", Relatorio())
        ' Date(2024,9,2) is the absence's start, 2024-09-02.
        Assert.Contains("{HIST_ACIDTRAB_DOENCA_OCUP.hacCodPessoa} = 3 AND {HIST_ACIDTRAB_DOENCA_OCUP.hacDataInicioAfast} = Date(2024,9,2)", Relatorio())
        Assert.Contains("CNAE= '8610101'", Relatorio())
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>
    ''' Prints the absence history with no type, which is refused, then with one type; then the
    ''' protocol print and the costs print, each run as the customer whose job it is.
    ''' </summary>
    <Fact>
    Public Sub AfastamentosImprimeHistoricoEProtocolo()
        Dim m = Sessao.MDI()
        Executa("INSERT INTO HIST_AFASTAMENTO (hafCodPessoa, hafDataInicioAfast, hafTipoAfastamento, hafDataRetorno, hafCodEmpresa, hafNroFilial, hafNroMatrExterno) VALUES (1, '2024-10-01', '01', '2024-10-03', '001', 1, 101)")
        m.mnuExmOpc(9).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76HistoricoAfastamentosNv)().Single()
        f.CRMATR1.CR_SetPessoa(1)
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim p = Application.OpenForms.OfType(Of Saude.f76HistoricoAfastImp)().Single()
        ' All types are cleared, so the first print is refused for having none.
        p.cmdDesmTpAfTodos.PerformClick()
        CRStubs.DialogAnswers.Shown.Clear()
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Contains("Nenhum Tipo de Afastamente foi selecionado", Vistos())
        ' Selecting entry 0 puts '01', the inserted absence's type, into the filter.
        p.lstTpAfast.Selected(0) = True
        p.optOpc(2).Value = True
        p.txeDataInicio.Text = "01/10/2024"
        p.txeDataFinal.Text = "31/10/2024"
        CRStubs.DialogAnswers.Shown.Clear()
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Equal("", Vistos())
        Dim sRel = Relatorio()
        Assert.Contains("rahsaf", sRel)
        ' Person 1's matrícula 101 is the one on the absence inserted above.
        Assert.Contains("{MATRICULA_EXTERNA.mteNroMatrExterno} = 101", sRel)
        Assert.Contains("{HIST_AFASTAMENTO.hafDataInicioAfast} In Date(2024,10,1) To Date(2024,10,31) AND {HIST_AFASTAMENTO.hafTipoAfastamento} in ['01']", sRel)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)

        ' The protocol number is set straight in the table, before the protocol print looks for
        ' it.
        Executa("UPDATE HIST_AFASTAMENTO SET hafNroProtocolo = '2024-101' WHERE hafCodPessoa = 1 AND hafDataInicioAfast = '2024-10-01'")
        ComoCliente("CST0132",
            Sub()
                m.mnuExmOpc(9).PerformClick()
                ' f is taken again because the form was unloaded above and the menu opens a new
                ' one.
                f = Application.OpenForms.OfType(Of Saude.f76HistoricoAfastamentosNv)().Single()
                f.CRMATR1.CR_SetPessoa(1)
                f.grCot.ClickCell(Linha(f.grCot, 0, "01/10/2024"), 0)
                f.cmdNroProtocolo.PerformClick()
                Assert.Contains("pratme", Relatorio())
                Assert.Contains("{MATRICULA_EXTERNA.mtecodPessoa}=1 AND {HIST_AFASTAMENTO.HAFDATAINICIOAFAST}=Date(2024,10,1) AND {HIST_AFASTAMENTO.HAFTIPOAFASTAMENTO}='01'", Relatorio())
                VBLibrary.VB6Methods.Unload6(f)
            End Sub)

        ComoCliente("CST0068",
            Sub()
                m.mnuExmOpc(9).PerformClick()
                f = Application.OpenForms.OfType(Of Saude.f76HistoricoAfastamentosNv)().Single()
                f.CRMATR1.CR_SetPessoa(1)
                f.CRTBAR1.CR_ClicaBotao(IMPRIME)
                ' As customer CST0068 the same IMPRIME opens f76HistoricoAfastImpNew instead of
                ' f76HistoricoAfastImp.
                Dim n = Application.OpenForms.OfType(Of Saude.f76HistoricoAfastImpNew)().Single()
                n.opAfast(1).Value = True
                n.chkCustos.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
                n.CRTBAR1.CR_ClicaBotao(IMPRIME)
                Assert.Equal("", Vistos())
                Assert.Contains("racsac", Relatorio())
                VBLibrary.VB6Methods.Unload6(n)
                VBLibrary.VB6Methods.Unload6(f)
            End Sub)
    End Sub

    ''' <summary>
    ''' An absence noted on a consultation is registered from the consultation's absence window and
    ''' printed.
    ''' </summary>
    <Fact>
    Public Sub AfastamentosDaConsultaIncluiEImprime()
        Dim dIni = New Date(Today.Year, Today.Month, 1)
        ' The consultation is flagged with an absence of type 01 starting dIni; Pessoa(1902) below
        ' creates the employee it belongs to.
        Executa("INSERT INTO SAU_CONSULTA (cslCodPessoa, cslDataConsulta, cslHoraConsulta, cslMotivo, cslAfastamento, cslDataAfastamento, cslTipoAfastamento) VALUES (1902, '2024-08-08', '0800', 'Entorse', 1, '" & dIni.ToString("yyyy-MM-dd") & "', '01')")
        ComoMedico(
            Sub(m)
                m.mnuExmOpc(8).PerformClick()
                Dim f = Application.OpenForms.OfType(Of Saude.f76ConsultaAgenda)().Single()
                f.CRMATR1.CR_SetPessoa(Pessoa(1902))
                f.grConslt.ClickCell(Linha(f.grConslt, 0, "08/08/2024"), 0)
                f.cmdAfastamentos.PerformClick()
                Dim a = Application.OpenForms.OfType(Of Saude.f76HistoricoAfastamentosConsNv)().Single()
                ' The handler only sets the register number and saves; the type 01 and date dIni
                ' found below come from the consultation.
                Sessao.AoAbrir(Of Saude.f76HistoricoAfastEditaNv)(
                    Sub(d)
                        d.txNroRegistro.Text = "1903"
                        d.CRTBAR1.CR_ClicaBotao(SALVA)
                    End Sub)
                CRStubs.DialogAnswers.Shown.Clear()
                a.CRTBAR1.CR_ClicaBotao(INCLUI)
                Assert.Equal("", Vistos())
                Assert.Equal(1903, CInt(Sessao.Valor("SELECT hafNroRegistro FROM HIST_AFASTAMENTO WHERE hafCodPessoa=1902 AND hafTipoAfastamento='01' AND hafDataInicioAfast='" & dIni.ToString("yyyy-MM-dd") & "'")))
                ' Column 1 of the row found by date shows the type, 01.
                Assert.Equal("01", a.grCot.TextMatrix(Linha(a.grCot, 0, dIni.ToString("dd/MM/yyyy")), 1))

                a.CRTBAR1.CR_ClicaBotao(IMPRIME)
                Dim p = Application.OpenForms.OfType(Of Saude.f76HistoricoAfastImpConsNv)().Single()
                p.opAfast(0).Value = True
                p.CRTBAR1.CR_ClicaBotao(IMPRIME)
                Assert.Equal("", Vistos())
                Assert.Contains("rahsaf", Relatorio())
                Assert.Contains("{MATRICULA_EXTERNA.mteCodPessoa} = 1902", Relatorio())
                VBLibrary.VB6Methods.Unload6(p)
                VBLibrary.VB6Methods.Unload6(a)
                VBLibrary.VB6Methods.Unload6(f)
            End Sub)
    End Sub

    ''' <summary>
    ''' Only consultations with an atestado are listed; one is edited and its atestado printed.
    ''' </summary>
    <Fact>
    Public Sub RegistroDeAtestadosEditaEImprime()
        Dim m = Sessao.MDI()
        ' Two consultations of person 2 at the same hour, only the first with cslAtestado 1.
        Executa("INSERT INTO SAU_CONSULTA (cslCodPessoa, cslDataConsulta, cslHoraConsulta, cslMotivo, cslAtestado) VALUES (2, '2024-08-09', '1115', 'Atestado 19', 1), (2, '2024-08-10', '1115', 'Sem atestado', 0)")
        m.mnuExmOpc(10).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f77Atestado)().Single()
        f.CRMATR1.CR_SetPessoa(2)
        ' Row 1 holds the 09/08 consultation and row 2 is empty, so the one without atestado is
        ' not listed.
        Assert.Equal("09/08/2024", f.grConslt.TextMatrix(1, 0))
        Assert.Equal("", f.grConslt.TextMatrix(2, 0))
        f.grConslt.ClickCell(1, 0)
        f.CRTBAR1.CR_ClicaBotao(EDITA)
        f.txNroDiasAfast.Text = "3"
        f.txObservacao.Text = "Repouso de 3 dias"
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("", Vistos())
        ' cslMotivo keeps its "Atestado 19", so the edit changes only days and observation.
        Assert.Equal("3|Repouso de 3 dias|Atestado 19", Sessao.Valor("SELECT CONCAT(cslNroDiasAfastamento, '|', cslObservacao, '|', cslMotivo) FROM SAU_CONSULTA WHERE cslCodPessoa=2 AND cslHoraConsulta='1115' AND cslAtestado=1"))

        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim p = Application.OpenForms.OfType(Of Saude.f77AtestadosImprime)().Single()
        p.optOpc(1).Value = True
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Equal("", Vistos())
        Assert.Contains("rocoat", Relatorio())
        Assert.Contains("{SAU_CONSULTA.cslCodPessoa} = 2 AND {SAU_CONSULTA.cslDataConsulta} = Date(2024,8,9) AND {SAU_CONSULTA.cslHoraConsulta} = '1115' AND {SAU_CONSULTA.cslAtestado}=1", Relatorio())
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>
    ''' Shows the chosen quesitos of a person's clinical evaluations, one column per exam date, then
    ''' switches to another person.
    ''' </summary>
    <Fact>
    Public Sub HistoricoDeAvaliacaoClinicaMostraRespostasPorData()
        Executa("INSERT INTO SAU_TPQUESTAO (stqTipoQuestao, stqDenominacao, stqNroColunas, stqTipoResposta) VALUES (91, 'Texto 19', 1, 1)")
        ' Group 18 has no quesitos and 19 has one, so 19H is the only quesito of these groups the
        ' list can offer.
        Executa("INSERT INTO GRUPAVAL (cadCodDetAssunto, cadDenominacao) VALUES ('18', 'Grupo sem quesitos'), ('19', 'Hábitos')")
        Executa("INSERT INTO SAU_QUESITOS (sqsCodGrupoAval, sqsCodQuisito, sqsDenomQuisito, sqsTipoQuestao) VALUES ('19', '19H', 'Pratica esporte', 91)")
        ' Person 2 has two evaluations and person 3 one; only person 2's 2024 evaluation has an
        ' answer.
        Executa("INSERT INTO SAU_AVALIACAO (savCodPessoa, savCodExameMedico, savDataExame, savPeso, savAltura) VALUES (2, '19HA', '2023-03-01', 70.5, 1.8), (2, '19HA', '2024-03-01', 72, 1.8), (3, '19HA', '2022-05-01', 80, 1.7)")
        Executa("INSERT INTO SAU_AVALIACAO_QUISITOS (saqCodPessoa, saqCodExameMedico, saqDataExame, saqCodGrupoAval, saqCodQuesito, saqRespTextoCurta, saqIdRespLongo) VALUES (2, '19HA', '2024-03-01', '19', '19H', 'Futebol', 0)")
        ComoMedico(
            Sub(m)
                m.Toolbar.Buttons("HIST_AVAL").PerformClick()
                Dim f = Application.OpenForms.OfType(Of Saude.f76HistAvalClinica)().Single()
                ' Entries are found by their trimmed text, so the selections below don't depend on
                ' where the list places them.
                Dim vItens = Enumerable.Range(0, f.lstQuesitos.ListCount).Select(Function(i) Trim(f.lstQuesitos.List(i))).ToList()
                f.lstQuesitos.Selected(vItens.IndexOf("Peso")) = True
                f.lstQuesitos.Selected(vItens.IndexOf("Pratica esporte")) = True
                CRStubs.DialogAnswers.Shown.Clear()
                ' The quesitos are selected before the person is set, since the grid is built when
                ' the person is loaded.
                f.CRMATR1.CR_SetPessoa(2)
                Assert.Equal("", Vistos())
                Dim g = f.grExmPess
                ' Rows 0 to 2 and columns 3 to 5 hold the quesito name and one column per date,
                ' each cell trimmed.
                Dim vLinhas = Enumerable.Range(0, 3).Select(Function(r) String.Join("|", Enumerable.Range(3, 3).Select(Function(c) Trim(g.TextMatrix(r, c))))).ToArray()
                Assert.Equal("Denominação|01/03/2023|01/03/2024", vLinhas(0))
                ' The 70.5 and 72 stored show with two decimals and a comma: 70,50 and 72,00.
                Assert.Equal("Peso|70,50|72,00", vLinhas(1))
                ' The 2023 cell is empty, with no answer on that date, and the 2024 cell holds a
                ' prompt text followed by the answer.
                Assert.Equal("Pratica esporte||Clique Aqui        Futebol", vLinhas(2))
                ' Clicking the 2024 answer cell shows the answer in txObserv.
                g.ClickCell(2, 5)
                Assert.Equal("Futebol", f.txObserv.Text)
                ' A second patient, with one date and no answers: nothing of the first one stays.
                f.CRMATR1.CR_SetPessoa(3)
                ' Person 3 has one date, so column 5 is empty in every row, with nothing left from
                ' person 2.
                Assert.Equal("Denominação|01/05/2022||Peso|80,00||Pratica esporte||", String.Join("|", Enumerable.Range(0, 3).SelectMany(Function(r) Enumerable.Range(3, 3).Select(Function(c) Trim(g.TextMatrix(r, c))))))
                VBLibrary.VB6Methods.Unload6(f)
            End Sub)
    End Sub

End Class

''' <summary>
''' Small helpers of the exam and absence tests.
''' </summary>
Namespace AuxExames
Friend Module ExA

    ''' <summary>
    ''' An employee of filial 1 (lotação 02) of this test file's own, whose absences no other test
    ''' touches; the matrícula is pCodigo + 100.
    ''' </summary>
    Public Function Pessoa(ByVal pCodigo As Integer) As Integer
        Dim sCod = CStr(pCodigo)
        ' The matrícula is pCodigo + 100, 1901 giving 2001; the same number goes into
        ' HIST_LOTACAO.
        Executa("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteCodAgrupMatr, mteCandidato, mteUltSituacao) VALUES (" & sCod & ", '001', 1, " & (pCodigo + 100) & ", 'Pessoa " & sCod & "', 'EMP', 0, '1')")
        ' Each call inserts the rows anew, so this file calls it once per code, with 1901 and
        ' 1902.
        Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa) VALUES (" & sCod & ", '01')")
        Executa("INSERT INTO PESSOA_FISICA (pfiCodPessoa, pfiDataNascim, pfiSexo) VALUES (" & sCod & ", '1980-01-01', 1)")
        Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuDtInicioContrato) VALUES (" & sCod & ", '02', '2019-01-02')")
        Executa("INSERT INTO HIST_LOTACAO (hltCodPessoa, hltCodLotacao, hltDataEntrada, hltCodEmpresa, hltNroFilial, hltNroMatrExterno) VALUES (" & sCod & ", '02', '2019-01-02', '001', 1, " & (pCodigo + 100) & ")")
        ' The code is returned so a call can go straight into CR_SetPessoa.
        Return pCodigo
    End Function

    ''' <summary>
    ''' Pick lists answer with the row whose first column is pCodigo.
    ''' </summary>
    Public Sub Escolhe(ByVal pCodigo As String)
        ' Select() with no filter returns every row; FirstOrDefault gives Nothing when no trimmed
        ' first column equals pCodigo, and IndexOf then returns -1. pCodigo is captured, so the
        ' choice stays until AutoEscolha is set to Nothing.
        CRPLst80.PL.AutoEscolha = Function(t As DataTable) t.Rows.IndexOf(t.Select().FirstOrDefault(Function(x) Trim(CStr(x(0))) = pCodigo))
    End Sub

    ''' <summary>
    ''' Runs pAcao on the main window started with the session's user a doctor of the company (a
    ''' SAU_MEDICO row with his login), which opens the doctors' menu entries and toolbar buttons
    ''' (Consultas, Histórico de Avaliação Clínica); then starts it again without the row.
    ''' </summary>
    Public Sub ComoMedico(ByVal pAcao As Action(Of Saude.MDISaude))
        ' The row is inserted before Reabre so the reopened main window already sees it.
        Executa("INSERT INTO SAU_MEDICO (smdCodEmpresa, smdCodMedico, smdCodigoUsr) VALUES ('001', 1999, 'SAUDE')")
        Try
            ' Reabre's result, the reopened main window, is what pAcao works on.
            pAcao(Principal.Reabre())
        Finally
            ' Finally removes the row and reopens again, so later tests get a main window without
            ' the doctor entries even when pAcao fails.
            Executa("DELETE FROM SAU_MEDICO WHERE smdCodMedico = 1999")
            Principal.Reabre()
        End Try
    End Sub

    ''' <summary>
    ''' Runs pAcao with pId as the installation's customer id (the settings file's), for the jobs
    ''' behind one, then puts the file's own back.
    ''' </summary>
    Public Sub ComoCliente(ByVal pId As String, ByVal pAcao As Action)
        Sessao.Cliente(pId)
        Try
            pAcao()
        Finally
            ' Finally sets "0" back even when pAcao throws.
            Sessao.Cliente("0")
        End Try
    End Sub

    ''' <summary>
    ''' The text of the last report request.
    ''' </summary>
    Public Function Relatorio() As String
        ' Reads the file whose path UltimoArquivo holds, so two calls with no request between read
        ' the same text.
        Return System.IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
    End Function

    ''' <summary>
    ''' The control named pNome on pForm (for the designer's private fields).
    ''' </summary>
    Public Function Ctl(Of T As Control)(ByVal pForm As Form, ByVal pNome As String) As T
        ' Find with True searches nested containers, such as tab pages, too; Single throws unless
        ' exactly one control has the name, and CType throws when its type isn't T.
        Return CType(pForm.Controls.Find(pNome, True).Single(), T)
    End Function

End Module
End Namespace
