Imports Xunit

Partial Public Class MapasTests
    ''' <summary>
    ''' Mapa de Exames › INCLUI: an occupational exam (type 1) for a lotação/cargo with its
    ''' intervals by age (tab 1) writes the map and the periods.
    ''' </summary>
    <Fact>
    Public Sub ExameIncluiOcupacionalComPeriodos()
        ' Sessao.MDI returns the main form whose menu opens the exam-map screen, and each test
        ' here starts from it.
        Dim m = Sessao.MDI()
        ' Shown is cleared first so that later checks of it, here through Mapas.SemDialogos, see
        ' only the dialogs raised by this test.
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Unidades()
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1810', 'Clínico 1810', 1, 0)")
        ' Menu option 2 opens the exam-map form, which is then fetched from the open forms by its
        ' type.
        m.mnuExmOpc(2).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExame)().First()
        Dim sErro As String = ""
        ' The handler is registered before INCLUI is clicked, because the edit form it drives
        ' opens from that click.
        Sessao.AoAbrir(Of Saude.f76MapaExameEdita)(
            Sub(e)
                ' Any exception is kept as text so it can be handed to Mapas.SemDialogos after the
                ' map form has been unloaded.
                Try
                    Mapas.Escolhe(e.cmdPLst(0), "01")
                    Mapas.Escolhe(e.cmdPLst(3), "001")
                    Mapas.Escolhe(e.cmdPLst(1), "X1810")
                    e.txMenor18.Text = "6"
                    e.tx18a45.Text = "12"
                    e.txMaior45.Text = "6"
                    e.CRTBAR1.CR_ClicaBotao(SALVA)
                Catch ex As Exception
                    sErro = ex.ToString()
                End Try
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        VBLibrary.VB6Methods.Unload6(f)
        ' The check comes after Unload6, so the map form is closed even when the handler failed.
        Mapas.SemDialogos(sErro)
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_LOT_CARGO_EXAME WHERE sleNroFilial = 1 AND sleCodLotacao = '01' AND sleCodCargo = '001' AND sleCodExameMedico = 'X1810'")))
        Assert.Equal(12, CInt(Sessao.Valor("SELECT slpExmMedPer18a45 FROM SAU_LOT_CARGO_EX_PER WHERE slpCodLotacao = '01' AND slpCodCargo = '001' AND slpCodExameMedico = 'X1810'")))
    End Sub

    ''' <summary>
    ''' Mapa de Exames › INCLUI refuses a save without an exam and of an exam the lotação/cargo
    ''' already requires.
    ''' </summary>
    <Fact>
    Public Sub ExameInclusaoRecusaSemExameERepetido()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Unidades()
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1816', 'Urina 1816', 2, 0)")
        ' The pair 01/001 already requires X1816 with periodicity 5. The second save below is
        ' meant to collide with this row.
        Executa("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico, slePeriodExCompl) VALUES ('001', 1, '01', '001', 'X1816', 5)")
        m.mnuExmOpc(2).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExame)().First()
        Dim vMsg As New List(Of String)
        Sessao.AoAbrir(Of Saude.f76MapaExameEdita)(
            Sub(e)
                ' No exam is chosen before this first SALVA, which gives the first expected
                ' message, the "Crítica" text.
                Mapas.Escolhe(e.cmdPLst(0), "01")
                Mapas.Escolhe(e.cmdPLst(3), "001")
                e.CRTBAR1.CR_ClicaBotao(SALVA)
                Mapas.Escolhe(e.cmdPLst(1), "X1816")
                e.cbPeriodicidade.ListIndex = 3
                e.CRTBAR1.CR_ClicaBotao(SALVA)
                vMsg.AddRange(CRStubs.DialogAnswers.Shown)
                e.CRTBAR1.CR_ClicaBotao(CANCELA)
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        VBLibrary.VB6Methods.Unload6(f)
        Assert.Equal(2, vMsg.Count)
        Assert.Equal("Crítica: Campo obrigatório não informado ou com valor inválido!", vMsg(0))
        Assert.Contains("Registro já cadastrado!", vMsg(1))
        ' The row keeps periodicity 5 even though ListIndex 3 was chosen, which elsewhere saves 4.
        ' This shows the refused save wrote nothing.
        Assert.Equal(5, CInt(Sessao.Valor("SELECT slePeriodExCompl FROM SAU_LOT_CARGO_EXAME WHERE sleCodExameMedico = 'X1816'")))
    End Sub

    ''' <summary>
    ''' Mapa de Exames › EDITA on an exam node: the periodicity is changed and saved; then this
    ''' exam alone is copied to a new cargo (cmdConfirma) and all exams of the cargo to another one
    ''' (cmdConfirmaGeral).
    ''' </summary>
    <Fact>
    Public Sub ExameEditaECopiaParaCargo()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Unidades()
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1811', 'Hemograma 1811', 2, 0)")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1817', 'Creatinina 1817', 2, 0)")
        ' Lotação 02, cargo 002 requires two exams. Only X1811 is edited and copied singly, while
        ' X1817 shows the difference between the two copy buttons.
        Executa("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico, slePeriodExCompl) VALUES ('001', 1, '02', '002', 'X1811', 5), ('001', 1, '02', '002', 'X1817', 5)")
        Executa("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '011', 'Almoxarife 11', 0)")
        m.mnuExmOpc(2).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExame)().First()
        ' The lotação node F1@02 is clicked before the exam node is looked up.
        f.TWMpExm.ClickNode(f.TWMpExm.Nodes("F1@02"))
        ' The key is built from the inserted row's filial 1, lotação 02, cargo 002 and exam X1811.
        Dim nExame = f.TWMpExm.Nodes("F1@02$002+X1811")
        f.TWMpExm.SelectedItem = nExame
        f.TWMpExm.ClickNode(nExame)
        Dim sErro As String = ""
        Sessao.AoAbrir(Of Saude.f76MapaExameEdita)(
            Sub(e)
                Try
                    e.cbPeriodicidade.ListIndex = 3
                    e.CRTBAR1.CR_ClicaBotao(SALVA)
                    Mapas.Escolhe(e.cmdPLst(2), "011")
                    e.cmdConfirma.PerformClick()
                    Mapas.Escolhe(e.cmdPLst(2), "001")
                    e.cmdConfirmaGeral.PerformClick()
                Catch ex As Exception
                    sErro = ex.ToString()
                End Try
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(EDITA)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos(sErro)
        Assert.Equal(4, CInt(Sessao.Valor("SELECT slePeriodExCompl FROM SAU_LOT_CARGO_EXAME WHERE sleCodLotacao = '02' AND sleCodCargo = '002' AND sleCodExameMedico = 'X1811'")))
        Assert.Equal(4, CInt(Sessao.Valor("SELECT slePeriodExCompl FROM SAU_LOT_CARGO_EXAME WHERE sleCodLotacao = '02' AND sleCodCargo = '011' AND sleCodExameMedico = 'X1811'")))
        Assert.Null(Sessao.Valor("SELECT sleCodExameMedico FROM SAU_LOT_CARGO_EXAME WHERE sleCodCargo = '011' AND sleCodExameMedico = 'X1817'"))
        ' Where keeps the codes that have a row under 02/001, and Join spaces them. Equality with
        ' "X1811 X1817" fails if either copy is missing.
        Assert.Equal("X1811 X1817", String.Join(" ", {"X1811", "X1817"}.Where(Function(x) Sessao.Valor("SELECT sleCodExameMedico FROM SAU_LOT_CARGO_EXAME WHERE sleCodLotacao = '02' AND sleCodCargo = '001' AND sleCodExameMedico = '" & x & "'") IsNot Nothing)))
    End Sub

    ''' <summary>
    ''' Mapa de Exames: an exam node of a department selects the entry; EXCLUI, confirmed, deletes
    ''' it with its periods.
    ''' </summary>
    <Fact>
    Public Sub ExameExcluiPeloMapa()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1812', 'Clínico 1812', 1, 0)")
        Executa("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico) VALUES ('001', 1, '01', '002', 'X1812')")
        Executa("INSERT INTO SAU_LOT_CARGO_EX_PER (slpCodEmpresa, slpNroFilial, slpCodLotacao, slpCodCargo, slpCodExameMedico, slpExmMedPer18a45) VALUES ('001', 1, '01', '002', 'X1812', 12)")
        m.mnuExmOpc(2).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExame)().First()
        ' The lotação node is clicked first, then the exam node F1@01$002+X1812 is selected and
        ' clicked so that EXCLUI acts on it.
        f.TWMpExm.ClickNode(f.TWMpExm.Nodes("F1@01"))
        Dim nExame = f.TWMpExm.Nodes("F1@01$002+X1812")
        f.TWMpExm.SelectedItem = nExame
        f.TWMpExm.ClickNode(nExame)
        ' The queued answer 6 is taken by the confirmation dialog. The asserts below expect the
        ' delete to go through after it.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        VBLibrary.VB6Methods.Unload6(f)
        ' Joining Shown with " | " and comparing for equality proves the confirmation was the only
        ' dialog.
        Assert.Equal("Confirmação: Confirma a exclusão?", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Null(Sessao.Valor("SELECT sleCodExameMedico FROM SAU_LOT_CARGO_EXAME WHERE sleCodExameMedico = 'X1812'"))
        Assert.Null(Sessao.Valor("SELECT slpCodExameMedico FROM SAU_LOT_CARGO_EX_PER WHERE slpCodExameMedico = 'X1812'"))
    End Sub

    ''' <summary>
    ''' Mapa de Exames › IMPRIME with "lotação" chosen asks for report rompex of the department
    ''' clicked in the tree.
    ''' </summary>
    <Fact>
    Public Sub ExameImprimeDaLotacao()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1813', 'Raio X 1813', 2, 0)")
        Executa("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico) VALUES ('001', 1, '02', '0', 'X1813')")
        m.mnuExmOpc(2).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExame)().First()
        f.TWMpExm.ClickNode(f.TWMpExm.Nodes("F1@02"))
        ' IMPRIME on the map form opens the print form, which is then fetched by type.
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim p = Application.OpenForms.OfType(Of Saude.f76MapaExameImprime)().First()
        p.optOpc(2).Value = True
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos("")
        ' UltimoArquivo names the file of the latest report request, and its text holds the report
        ' name and the selection formula.
        Dim s = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        Assert.Contains("rompex", s)
        Assert.Contains("{SAU_LOT_CARGO_Exame.sleNroFilial} = 1 AND {SAU_LOT_CARGO_Exame.sleCodLotacao} = '02'", s)
    End Sub

    ''' <summary>
    ''' Mapa de Exames › [Verificação Mapa Exames] (CST0080) lists the employees whose
    ''' lotação/cargo has no exam map (report rovrme).
    ''' </summary>
    <Fact>
    Public Sub ExameVerificacaoListaQuemNaoTemMapa()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Executa("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '028', 'Eletricista 28', 0), ('001', '029', 'Mecânico 29', 0)")
        Mapas.Colaborador(1828, "01", "028")
        Mapas.Colaborador(1829, "02", "029")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1814', 'Clínico 1814', 1, 0)")
        Executa("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico) VALUES ('001', 1, '02', '029', 'X1814')")
        ' The client code is switched so that cmdAusenciaMapaExames can be used. The Finally block
        ' sets it back to "0" even if a step throws, so other tests run under the default.
        Sessao.Cliente("CST0080")
        Try
            m.mnuExmOpc(2).PerformClick()
            Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExame)().First()
            f.cmdAusenciaMapaExames.PerformClick()
            Dim p = Application.OpenForms.OfType(Of Saude.f77AusenciaMapaExamesImprime)().First()
            ' The first person type is selected before printing.
            p.lstTpPess.Selected(0) = True
            p.CRTBAR1.CR_ClicaBotao(IMPRIME)
            VBLibrary.VB6Methods.Unload6(p)
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            Sessao.Cliente("0")
        End Try
        Mapas.SemDialogos("")
        Assert.Contains("rovrme", IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo))
        ' 1828 is written to SAU_CONS_EXAMES with the cargo's name. 1829 is left out because its
        ' lotação/cargo has an exam.
        Assert.Equal("Eletricista 28", Sessao.Valor("SELECT NomeCargo FROM SAU_CONS_EXAMES WHERE CodPessoa = 1828 AND CodLotacao = '01' AND CodCargo = '028'"))
        Assert.Null(Sessao.Valor("SELECT CodPessoa FROM SAU_CONS_EXAMES WHERE CodPessoa = 1829"))
    End Sub

    ''' <summary>
    ''' Mapa de Exames › [Relatório de Inconsistências]: an employee without an exam for his
    ''' lotação/cargo (nor for the whole lotação, cargo "0") is listed (report mapexam_o).
    ''' </summary>
    <Fact>
    Public Sub ExameInconsistencias()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Executa("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '030', 'Caldeireiro 30', 0), ('001', '031', 'Motorista 31', 0)")
        Mapas.Colaborador(1830, "02", "030")
        Mapas.Colaborador(1831, "01", "031")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1815', 'Clínico 1815', 1, 0)")
        Executa("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico) VALUES ('001', 1, '02', '030', 'X1815')")
        m.mnuExmOpc(2).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExame)().First()
        f.cmdInconsistencia.PerformClick()
        Dim p = Application.OpenForms.OfType(Of Saude.f77MapaExameIncons)().First()
        ' The first entry of the first list is selected and a period is typed before IMPRIME.
        p.lstDados(0).Selected(0) = True
        p.mskData.Text = "2024/05"
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos("")
        Assert.Contains("mapexam_o", IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo))
        ' Only the employee without a map is written, with his cargo 031.
        Assert.Equal("031", Sessao.Valor("SELECT CodCargo FROM SAU_CONSIST_MAPA_EXAME WHERE CodPessoa = 1831"))
        Assert.Null(Sessao.Valor("SELECT CodPessoa FROM SAU_CONSIST_MAPA_EXAME WHERE CodPessoa = 1830"))

        ' 1831's job gets its exam; run again, the company's earlier rows are cleared first.
        Executa("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico) VALUES ('001', 1, '01', '031', 'X1815')")
        ' The whole form flow is repeated on fresh instances, because both forms were unloaded
        ' above.
        m.mnuExmOpc(2).PerformClick()
        f = Application.OpenForms.OfType(Of Saude.f76MapaExame)().First()
        f.cmdInconsistencia.PerformClick()
        p = Application.OpenForms.OfType(Of Saude.f77MapaExameIncons)().First()
        p.lstDados(0).Selected(0) = True
        p.mskData.Text = "2024/05"
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos("")
        ' Now that 01/031 has X1815, 1831 is absent, so the second run did not keep the first
        ' run's row.
        Assert.Null(Sessao.Valor("SELECT CodPessoa FROM SAU_CONSIST_MAPA_EXAME WHERE CodPessoa = 1831"))
    End Sub

    ''' <summary>
    ''' Mapeamento Individual de Exames: the employee is found by name; INCLUI gives him an exam
    ''' with a periodicity of his own, which then shows under him in the list.
    ''' </summary>
    <Fact>
    Public Sub ExameIndividualIncluiParaQuemAchouPeloNome()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Colaborador(1840, "01", "001")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1840', 'Espirometria 1840', 2, 0)")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1840A', 'Audiometria 1840', 2, 0)")
        Executa("INSERT INTO SAU_EXAME_INDIV (seiCodPessoa, seiCodExameMedico, seiPeriodExCompl) VALUES (1840, 'X1840A', 5)")
        m.mnuExmOpc(3).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExameIndiv)().First()
        ' A block of one row still lists every exam of the last person in it.
        Dim sQuantos As String = f.txQuantos.Text
        f.txQuantos.Text = "1"
        ' Tab 2 is selected before the name is typed and cmdBuscaNome runs the search by name.
        f.SSTab1.Tab = 2
        f.txArgumento.Text = "Colaborador 1840"
        f.cmdBuscaNome.PerformClick()
        Dim sErro As String = ""
        Sessao.AoAbrir(Of Saude.f76MapaExameIndivEdita)(
            Sub(e)
                Try
                    ' The edit form is given person 1840 directly before the exam is chosen.
                    e.CRMATR1.CR_SetPessoa(1840)
                    Mapas.Escolhe(e.cmdPLst, "X1840")
                    e.cbPeriodicidade.ListIndex = 4
                    e.CRTBAR1.CR_ClicaBotao(SALVA)
                Catch ex As Exception
                    sErro = ex.ToString()
                End Try
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        ' The check is made while the form is still loaded. Keys are "P" plus person plus "@" plus
        ' exam, and both the new X1840 and the older X1840A must be present.
        Dim bNo As Boolean = f.LWMatr.Nodes.Cast(Of VBLibrary.VB6Node)().Any(Function(n) n.Key = "P1840@X1840") AndAlso f.LWMatr.Nodes.Cast(Of VBLibrary.VB6Node)().Any(Function(n) n.Key = "P1840@X1840A")
        f.txQuantos.Text = sQuantos
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos(sErro)
        Assert.Equal(5, CInt(Sessao.Valor("SELECT seiPeriodExCompl FROM SAU_EXAME_INDIV WHERE seiCodPessoa = 1840 AND seiCodExameMedico = 'X1840'")))
        Assert.True(bNo)
    End Sub

    ''' <summary>
    ''' Mapeamento Individual de Exames: an employee's exam node, EXCLUI confirmed, deletes it.
    ''' </summary>
    <Fact>
    Public Sub ExameIndividualExclui()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Colaborador(1841, "01", "001")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1841', 'Clínico 1841', 1, 0)")
        Executa("INSERT INTO SAU_EXAME_INDIV (seiCodPessoa, seiCodExameMedico, seiPeriodExCompl) VALUES (1841, 'X1841', 5)")
        Executa("INSERT INTO SAU_EXAME_PER_INDIV (sepCodPessoa, sepCodExameMedico, sepExmMedPer18a45) VALUES (1841, 'X1841', 12)")
        m.mnuExmOpc(3).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExameIndiv)().First()
        ' Searching from matrícula 1841 fills LWMatr, and only then can node P1841@X1841 be
        ' clicked.
        f.txMatrInicial.Text = "1841"
        f.cmdBusca.PerformClick()
        f.LWMatr.ClickNode(f.LWMatr.Nodes("P1841@X1841"))
        ' The queued 6 answers the confirmation that the first assert expects as the only dialog.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        VBLibrary.VB6Methods.Unload6(f)
        Assert.Equal("Confirmação: Confirma a exclusão?", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Null(Sessao.Valor("SELECT seiCodPessoa FROM SAU_EXAME_INDIV WHERE seiCodPessoa = 1841"))
        Assert.Null(Sessao.Valor("SELECT sepCodPessoa FROM SAU_EXAME_PER_INDIV WHERE sepCodPessoa = 1841"))
    End Sub

    ''' <summary>
    ''' Mapeamento Individual de Exames › IMPRIME for one employee (type and matrícula) asks for
    ''' report rompin of that person.
    ''' </summary>
    <Fact>
    Public Sub ExameIndividualImprimeDoColaborador()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        m.mnuExmOpc(3).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExameIndiv)().First()
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim p = Application.OpenForms.OfType(Of Saude.f76MapaExameIndivImprime)().First()
        ' Type TODOS, the default, selects every grouping.
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.DoesNotContain("mteCodAgrupMatr", IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo))
        p.cbTpPess.ListIndex = 1
        p.optOpc(3).Value = True
        p.txNroMatric.Text = "102"
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos("")
        Dim s = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        Assert.Contains("rompin", s)
        Assert.Contains("{MATRICULA_EXTERNA.mteCodAgrupMatr} = 'EMP'", s)
        Assert.Contains("{MATRICULA_EXTERNA.mteCodPessoa} = 2", s)
    End Sub
End Class
