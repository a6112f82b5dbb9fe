Imports Xunit

Partial Public Class MapasTests
    ''' <summary>
    ''' Convocação Individual: INCLUI for an employee (exam, date, place) writes the convocation,
    ''' which shows under him; its node and EXCLUI, confirmed, delete it.
    ''' </summary>
    <Fact>
    Public Sub ConvocacaoIncluiEExclui()
        ' Every test opens the forms through the main window's menu, so `mnuExmOpcConv` indexes 0
        ' to 3 reach Convocação Individual, Controle de Vencimentos, Ficha and Via Email in that
        ' order.
        Dim m = Sessao.MDI()
        ' The dialog log is shared by all tests, so it is emptied first; otherwise the joined text
        ' checked at the end would also hold messages from earlier tests.
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Colaborador(1850, "01", "001")
        ' The exam code carries the person's number (X1850), so its rows cannot collide with those
        ' of other tests that share the same database.
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado, exmSexo) VALUES ('001', 'X1850', 'Glicemia 1850', 2, 0, 3)")
        m.mnuExmOpcConv(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76CEMConvocacao)().First()
        ' INCLUI must come before the fields are filled, because it puts the form in insert mode;
        ' SALVA then writes a new SAU_CONVOCACAO row rather than changing one.
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.CRMATR1.CR_SetPessoa(1850)
        Mapas.Escolhe(f.cmdPLst(1), "X1850")
        ' The date is typed as dd/MM/yyyy, and the query below looks for it stored as 2024-06-10.
        f.txeData.Text = "10/06/2024"
        f.txLocal.Text = "Ambulatório"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' The place is read right after SALVA and before EXCLUI removes the row; it proves the
        ' save wrote every field, not only the key.
        Dim sLocal = Sessao.Valor("SELECT scnLocalExame FROM SAU_CONVOCACAO WHERE scnCodPessoa = 1850 AND scnCodExameMedico = 'X1850' AND scnDataExame = '2024-06-10'")
        f.txMatrInicial.Text = "1850"
        f.cmdBusca.PerformClick()
        ' Node keys begin with "P", the person code, "@", the exam code and "%", so this prefix
        ' finds the node of this one convocation; `First` throws if the search did not list it.
        Dim nConv = f.LWMatr.Nodes.Cast(Of VBLibrary.VB6Node)().First(Function(n) n.Key.StartsWith("P1850@X1850%"))
        f.LWMatr.ClickNode(nConv)
        ' One answer is queued for the confirmation that EXCLUI raises; 6 is the Yes result of a
        ' VB message box, so the deletion goes ahead.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        VBLibrary.VB6Methods.Unload6(f)
        ' Only the confirmation appears, which also shows that the earlier SALVA raised no
        ' critique.
        Assert.Equal("Confirmação: Confirma a exclusão?", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal("Ambulatório", sLocal)
        ' `Sessao.Valor` gives Nothing when no row matches, so this proves that no convocation of
        ' 1850 remains.
        Assert.Null(Sessao.Valor("SELECT scnCodPessoa FROM SAU_CONVOCACAO WHERE scnCodPessoa = 1850"))
    End Sub

    ''' <summary>
    ''' Convocação Individual refuses a convocation without a valid date and one that is already
    ''' there (same employee, exam and date).
    ''' </summary>
    <Fact>
    Public Sub ConvocacaoRecusaDataInvalidaERepetida()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Colaborador(1852, "01", "001")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado, exmSexo) VALUES ('001', 'X1852', 'Glicemia 1852', 2, 0, 3)")
        ' This row already holds person, exam and 11/06/2024, so the second save below must clash
        ' with it.
        Executa("INSERT INTO SAU_CONVOCACAO (scnCodPessoa, scnCodExameMedico, scnDataExame, scnLocalExame) VALUES (1852, 'X1852', '2024-06-11', 'Clínica')")
        m.mnuExmOpcConv(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76CEMConvocacao)().First()
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.CRMATR1.CR_SetPessoa(1852)
        Mapas.Escolhe(f.cmdPLst(1), "X1852")
        ' Day 32 does not exist, so the first save stops on the date critique before any check for
        ' a duplicate.
        f.txeData.Text = "32/06/2024"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' With a valid date the save gets past the date check and reaches the duplicate check
        ' against the row inserted above.
        f.txeData.Text = "11/06/2024"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        VBLibrary.VB6Methods.Unload6(f)
        ' Both critiques show in order, each from its own SALVA; nothing else was asked, so
        ' neither save got as far as a confirmation.
        Assert.Equal("Crítica: Data inválida! | Crítica: Registro já cadastrado!", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        ' The stored place is still "Clínica", so the refused save did not overwrite the row that
        ' already existed.
        Assert.Equal("Clínica", Sessao.Valor("SELECT scnLocalExame FROM SAU_CONVOCACAO WHERE scnCodPessoa = 1852"))
    End Sub

    ''' <summary>
    ''' Convocação Individual › [Inicialização da Lista de Convocados], confirmed, clears every
    ''' convocation of the company.
    ''' </summary>
    <Fact>
    Public Sub ConvocacaoInicializaALista()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Colaborador(1851, "01", "001")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1851', 'Clínico 1851', 2, 0)")
        ' The second row belongs to person 2, not to the test's employee, so the clear must reach
        ' beyond one person to pass.
        Executa("INSERT INTO SAU_CONVOCACAO (scnCodPessoa, scnCodExameMedico, scnDataExame) VALUES (1851, 'X1851', '2024-07-01'), (2, 'X1851', '2024-07-02')")
        m.mnuExmOpcConv(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76CEMConvocacao)().First()
        ' The Yes answer is queued before the click, because the confirmation is asked while the
        ' click runs.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.cmdExclGeral.PerformClick()
        VBLibrary.VB6Methods.Unload6(f)
        Assert.Equal("Confirmação: Confirma a exclusão?", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        ' The whole table is counted, not only these two rows: the clear leaves no convocation at
        ' all.
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_CONVOCACAO")))
    End Sub

    ''' <summary>
    ''' Convocação Individual › IMPRIME: the letters of the chosen employee (roconv) and the due
    ''' exams of a period (roexvc).
    ''' </summary>
    <Fact>
    Public Sub ConvocacaoImprimeCartasEVencimentos()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        m.mnuExmOpcConv(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76CEMConvocacao)().First()
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        ' Person 3 is chosen in insert mode and then cancelled; the letter filter below still
        ' names person 3, so the choice outlives CANCELA and IMPRIME uses it.
        f.CRMATR1.CR_SetPessoa(3)
        f.CRTBAR1.CR_ClicaBotao(CANCELA)
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        ' IMPRIME on the first form opens the print options form; both are unloaded at the end,
        ' the child first.
        Dim p = Application.OpenForms.OfType(Of Saude.f76CEMConvocImprime)().First()
        p.optOpc(3).Value = True
        p.opRel(0).Value = True
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        ' The report manager keeps only the last generated file, so each output is read before the
        ' next IMPRIME replaces it.
        Dim sCartas = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        ' Both option groups are switched for the second report, and a period is given; 01/06/2024
        ' to 30/06/2024 becomes Date(2024,6,1) To Date(2024,6,30) in the selection formula.
        p.optOpc(0).Value = True
        p.opRel(1).Value = True
        p.txeDataInicio.Text = "01/06/2024"
        p.txeDataFinal.Text = "30/06/2024"
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim sVencidos = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos("")
        Assert.Contains("roconv", sCartas)
        ' The letters are filtered by the external registration's person code, the person 3 chosen
        ' above.
        Assert.Contains("{MATRICULA_EXTERNA.mteCodPessoa} = 3", sCartas)
        Assert.Contains("roexvc", sVencidos)
        Assert.Contains("{SAU_CONVOCACAO.scnDataExame} In Date(2024,6,1) To Date(2024,6,30)", sVencidos)
    End Sub

    ''' <summary>
    ''' Controle de Vencimentos: for a period, an employee whose annual exam of the map falls due
    ''' in it is convoked on the chosen date; one away (an absence type checked) is not.
    ''' </summary>
    <Fact>
    Public Sub VencimentosConvocaPelaPeriodicidadeExcetoAfastados()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        ' A new cargo is needed so that the map row below applies only to this test's employees.
        Executa("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '060', 'Pedreiro 60', 0)")
        Mapas.Colaborador(1860, "02", "060")
        Mapas.Colaborador(1861, "02", "060")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado, exmSexo) VALUES ('001', 'X1860', 'Raio X 1860', 2, 0, 3)")
        ' The map row ties lotação 02, cargo 060 and filial 1 to exam X1860; the summary calls its
        ' interval annual.
        Executa("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico, slePeriodExCompl, sleComplPartExPer) VALUES ('001', 1, '02', '060', 'X1860', 5, 1)")
        ' Both employees did the exam on 15/06/2023, so a yearly interval makes it fall due on
        ' 15/06/2024, inside the period given below; only the absence tells them apart.
        Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodEmpresa, expCodPessoa, expCodExameMedico, expDataExame, expParecer) VALUES ('001', 1860, 'X1860', '2023-06-15', '1'), ('001', 1861, 'X1860', '2023-06-15', '1')")
        ' 1861's absence began before the period and is of type '01'; ticking an absence type
        ' below is what excludes him.
        Executa("INSERT INTO HIST_AFASTAMENTO (hafCodPessoa, hafDataInicioAfast, hafTipoAfastamento) VALUES (1861, '2024-05-01', '01')")
        ' An exam whose interval varies with age (12 months up to 45, 6 after): 1863 turns 46 only
        ' on 31/12/2024, so on 20/06/2024 he is 45 and his exam of 15/06/2023 falls due on 15/06/2024.
        Mapas.Colaborador(1863, "02", "060")
        Executa("UPDATE PESSOA_FISICA SET pfiDataNascim = '1978-12-31' WHERE pfiCodPessoa = 1863")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado, exmSexo) VALUES ('001', 'X1863', 'Audiometria 1863', 2, 0, 3)")
        ' The last three columns hold the months for under 18, 18 to 45 and over 45 (12, 12 and
        ' 6); code 10 in the period column makes the age band choose among them.
        Executa("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico, slePeriodExCompl, sleComplPartExPer, sleExmMedCplMenor18, sleExmMedCpl18a45, sleExmMedCplMaior45) VALUES ('001', 1, '02', '060', 'X1863', 10, 1, 12, 12, 6)")
        Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodEmpresa, expCodPessoa, expCodExameMedico, expDataExame, expParecer) VALUES ('001', 1863, 'X1863', '2023-06-15', '1')")
        ' A ficha must exist, because the run refuses to start without one; the next test shows
        ' that refusal.
        Executa("INSERT INTO SAU_ESTRUT_FICHA_AVAL (sfaCodEmpresa, sfaCodFicha, sfaDenomFicha) VALUES ('001', 'F18', 'Ficha 18')")
        m.mnuExmOpcConv(1).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76CEMControleVenctoNew)().First()
        ' It opens inside the main window's client area (Top = 200, Left = 2500 twips).
        Assert.True(m.ClientRectangle.Contains(f.Location))
        ' Index 1 picks the first real filial entry of the combo list.
        f.cbFilial.ListIndex = 1
        Mapas.Escolhe(f.cmdPLst(3), "060")
        Mapas.Escolhe(f.cmdPLst(4), "F18")
        f.txeDataInicio.Text = "01/06/2024"
        f.txeDataFinal.Text = "30/06/2024"
        ' This is the convocation date to be written; the check below looks for scnDataExame
        ' 2024-06-20, not for the due date.
        f.txeData.Text = "20/06/2024"
        ' Ticking the first absence type makes employees with an absence of that type drop out of
        ' the run.
        f.lstTpAfast.Selected(0) = True
        f.cmdContrlVcto.PerformClick()
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos("")
        ' Prefixing "" turns a missing value into text, so the check fails on the assertion rather
        ' than on a null argument; the note gives the last exam and the due date, each as
        ' dd/MM/yyyy.
        Assert.StartsWith("Últ.Exame: 15/06/2023  Vencto.: 15/06/2024", "" & Sessao.Valor("SELECT scnObservacao FROM SAU_CONVOCACAO WHERE scnCodPessoa = 1860 AND scnCodExameMedico = 'X1860' AND scnDataExame = '2024-06-20'"))
        ' 1861 gets no convocation at all, not even on another date.
        Assert.Null(Sessao.Valor("SELECT scnCodPessoa FROM SAU_CONVOCACAO WHERE scnCodPessoa = 1861"))
        ' No date is fixed here; the note alone shows that the age band gave 12 months, for with 6
        ' the due date would have been 15/12/2023.
        Assert.StartsWith("Últ.Exame: 15/06/2023  Vencto.: 15/06/2024", "" & Sessao.Valor("SELECT scnObservacao FROM SAU_CONVOCACAO WHERE scnCodPessoa = 1863 AND scnCodExameMedico = 'X1863'"))
    End Sub

    ''' <summary>
    ''' Controle de Vencimentos › [Executa Controle Direto no Vencimento do Exame] (CST0080):
    ''' convokes by the due date stored with the last exam, whatever the map says.
    ''' </summary>
    <Fact>
    Public Sub VencimentosConvocaPeloVencimentoGravado()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Executa("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '062', 'Vigia 62', 0)")
        Mapas.Colaborador(1862, "01", "062")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1862', 'Acuidade 1862', 2, 0)")
        ' The due date is stored with the exam (expDataVecto), and no SAU_LOT_CARGO_EXAME row
        ' exists for cargo 062, so only that stored date can lead to a convocation.
        Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodEmpresa, expCodPessoa, expCodExameMedico, expDataExame, expDataVecto, expParecer) VALUES ('001', 1862, 'X1862', '2024-01-10', '2024-07-10', '1')")
        ' INSERT IGNORE lets this test run whether or not another test has already added ficha
        ' F18.
        Executa("INSERT IGNORE INTO SAU_ESTRUT_FICHA_AVAL (sfaCodEmpresa, sfaCodFicha, sfaDenomFicha) VALUES ('001', 'F18', 'Ficha 18')")
        ' Setting the client code turns on this option; the Finally block sets it back to "0" even
        ' if the run throws, so later tests do not run with it.
        Sessao.Cliente("CST0080")
        Try
            m.mnuExmOpcConv(1).PerformClick()
            Dim f = Application.OpenForms.OfType(Of Saude.f76CEMControleVenctoNew)().First()
            f.cbFilial.ListIndex = 1
            Mapas.Escolhe(f.cmdPLst(3), "062")
            Mapas.Escolhe(f.cmdPLst(4), "F18")
            f.txeDataInicio.Text = "01/07/2024"
            f.txeDataFinal.Text = "31/07/2024"
            f.txeData.Text = "05/07/2024"
            ' This button is the direct run; the plain `cmdContrlVcto` of the other tests would
            ' use the map and find no exam.
            f.cmdContrlDiretoVcto.PerformClick()
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            Sessao.Cliente("0")
        End Try
        Mapas.SemDialogos("")
        ' 10/07/2024 lies inside July, so the employee is convoked on 05/07/2024, the date typed
        ' above, and the note repeats the stored due date.
        Assert.StartsWith("Últ.Exame: 10/01/2024  Vencto.: 10/07/2024", "" & Sessao.Valor("SELECT scnObservacao FROM SAU_CONVOCACAO WHERE scnCodPessoa = 1862 AND scnCodExameMedico = 'X1862' AND scnDataExame = '2024-07-05'"))
    End Sub

    ''' <summary>
    ''' Controle de Vencimentos refuses to run without the evaluation form (ficha) and with a final
    ''' date before the initial one; no convocation is made.
    ''' </summary>
    <Fact>
    Public Sub VencimentosRecusaSemFichaEPeriodoInvertido()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Executa("INSERT IGNORE INTO SAU_ESTRUT_FICHA_AVAL (sfaCodEmpresa, sfaCodFicha, sfaDenomFicha) VALUES ('001', 'F18', 'Ficha 18')")
        ' The count before is kept because other tests leave convocations behind; the check
        ' compares against it, not against zero.
        Dim nAntes = CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_CONVOCACAO"))
        m.mnuExmOpcConv(1).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76CEMControleVenctoNew)().First()
        f.cbFilial.ListIndex = 1
        f.txeData.Text = "20/06/2024"
        ' The first run has no ficha and no period, and it stops on the required field critique.
        f.cmdContrlVcto.PerformClick()
        Mapas.Escolhe(f.cmdPLst(4), "F18")
        ' The ficha is now given but the dates are inverted, so the second run gets past the
        ' required check and stops on the order of the dates.
        f.txeDataInicio.Text = "30/06/2024"
        f.txeDataFinal.Text = "01/06/2024"
        f.cmdContrlVcto.PerformClick()
        VBLibrary.VB6Methods.Unload6(f)
        ' Exactly these two critiques, one for each run; nothing else was shown.
        Assert.Equal("Crítica: Campo obrigatório não informado ou com valor inválido! | Crítica: A data inicial é maior que a data final!", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        ' Neither refused run wrote a convocation.
        Assert.Equal(nAntes, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_CONVOCACAO")))
    End Sub

    ''' <summary>
    ''' Emissão da Ficha do Exame Ocupacional: the forms of the employees convoked for an exam on
    ''' a date are prepared with their function (SAU_FICHA_AVAL) and report rofich is asked for
    ''' with the doctor chosen.
    ''' </summary>
    <Fact>
    Public Sub FichaDoExameDosConvocados()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Executa("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '070', 'Soldador 70', 0)")
        Mapas.Colaborador(1870, "02", "070")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1870', 'Periódico 1870', 1, 0)")
        ' The convocation that drives the ficha: person 1870, exam X1870 on 05/08/2024, the exam
        ' and date chosen on the form below.
        Executa("INSERT INTO SAU_CONVOCACAO (scnCodPessoa, scnCodExameMedico, scnDataExame) VALUES (1870, 'X1870', '2024-08-05')")
        ' The function code 7 comes from this lotação/cargo row for filial 1, lotação 02 and cargo
        ' 070; the ficha row must copy it.
        Executa("INSERT INTO SAU_LOTACAO_CARGO (slcCodEmpresa, slcNroFilial, slcCodLotacao, slcCodCargo, slcCodFuncao, slcDenominacaoFuncao) VALUES ('001', 1, '02', '070', 7, 'Solda MIG')")
        ' Doctor 18 is chosen through the picker below, and her name must reach the report's
        ' formula.
        Executa("INSERT INTO SAU_MEDICO (smdCodEmpresa, smdCodMedico, smdNomeMedico) VALUES ('001', 18, 'Dra. Lúcia')")
        ' A form row of an earlier run is cleared with the whole company's, so the report leaves it out.
        Executa("INSERT INTO SAU_FICHA_AVAL (sfaCodEmpresa, sfaCodPessoa, sfaCodExameMedico, sfaDataExame, sfaCodFuncao) VALUES ('001', 1870, 'X1869', '2024-07-01', 7)")
        m.mnuExmOpcConv(2).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76CEMFichaMedica)().First()
        f.cbFilial.ListIndex = 1
        Mapas.Escolhe(f.cmdPLst(1), "X1870")
        f.txeData.Text = "05/08/2024"
        Mapas.Escolhe(f.cmdPLst(5), "18")
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos("")
        ' The prepared ficha row carries the convocation's key and the function found for the
        ' employee's lotação and cargo.
        Assert.Equal(7, CInt(Sessao.Valor("SELECT sfaCodFuncao FROM SAU_FICHA_AVAL WHERE sfaCodPessoa = 1870 AND sfaCodExameMedico = 'X1870' AND sfaDataExame = '2024-08-05'")))
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_FICHA_AVAL WHERE sfaCodExameMedico = 'X1869'")))
        Dim s = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        Assert.Contains("rofich", s)
        ' The doctor goes to the report as a quoted formula value, NomeMedico= 'name'.
        Assert.Contains("NomeMedico= 'Dra. Lúcia'", s)
    End Sub

    ''' <summary>
    ''' Convocação › Via Email (CST0080) › [Processa]: an employee whose individual exam was never
    ''' done gets a "not done" notice to his supervisor in the outbox, and the notice is recorded
    ''' (SAU_CTL_EML_EXAME) so it is not sent again the same day; one whose yearly exam fell due
    ''' 20 days ago gets an overdue notice that gives the due date as such; one whose exam is due by
    ''' age (code 10) gets a due-soon notice from his age band's months.
    ''' </summary>
    <Fact>
    Public Sub EmailAvisaSupervisorDoExameNaoRealizado()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Colaborador(1881, "01", "001")
        Mapas.Colaborador(1880, "01", "001")
        Mapas.Colaborador(1882, "01", "001")
        Executa("UPDATE PESSOA_PESS SET pesEmail = 'chefe1881@empresa.test' WHERE pesCodPessoa = 1881")
        ' 1881 supervises 1880 and 1882; his e-mail, set above, is the address their notices go
        ' to.
        Executa("UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = 1881 WHERE pfuCodPessoa IN (1880, 1882)")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1880', 'Periódico 1880', 1, 0)")
        ' An individual exam with no EXAME_MEDICO_PESSOA row is one that was never done, which
        ' gives the "not done" notice.
        Executa("INSERT INTO SAU_EXAME_INDIV (seiCodPessoa, seiCodExameMedico, seiComplPartExPer) VALUES (1880, 'X1880', 1)")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1882', 'Audiometria 1882', 2, 0)")
        Executa("INSERT INTO SAU_EXAME_INDIV (seiCodPessoa, seiCodExameMedico, seiComplPartExPer, seiPeriodExCompl) VALUES (1882, 'X1882', 1, 5)")
        ' The exam was done one year and 20 days ago; with a yearly interval it fell due 20 days
        ' ago, the date the notice must print.
        Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodPessoa, expCodExameMedico, expDataExame, expCodEmpresa, expNroFilial, expParecer) VALUES (1882, 'X1882', ?, '001', 1, '1')", Today.AddDays(-20).AddYears(-1))
        Mapas.Colaborador(1886, "01", "001")
        Executa("UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = 1881 WHERE pfuCodPessoa = 1886")
        ' Born exactly 30 years ago, 1886 is 30, in the 18 to 45 band whose column holds 12.
        Executa("UPDATE PESSOA_FISICA SET pfiDataNascim = ? WHERE pfiCodPessoa = 1886", Today.AddYears(-30))
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1886', 'Espirometria 1886', 2, 0)")
        ' Code 10 with bands 6, 12 and 24 makes the interval depend on age; 1886's band gives 12
        ' months.
        Executa("INSERT INTO SAU_EXAME_INDIV (seiCodPessoa, seiCodExameMedico, seiComplPartExPer, seiPeriodExCompl, seiExmMedCplMenor18, seiExmMedCpl18a45, seiExmMedCplMaior45) VALUES (1886, 'X1886', 1, 10, 6, 12, 24)")
        ' The exam is 12 months old less 20 days, so twelve months later it falls due in 20 days,
        ' which makes the notice a due-soon one.
        Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodPessoa, expCodExameMedico, expDataExame, expCodEmpresa, expNroFilial, expParecer) VALUES (1886, 'X1886', ?, '001', 1, '1')", Today.AddMonths(-12).AddDays(20))
        ' E-mail type '7' must exist and be enabled for the run to produce notices.
        Executa("INSERT INTO EML_CADASTRO_EMAIL (CodTipoEmail, Descricao, Habilitado) VALUES ('7', 'Vencimento de exame', 1)")
        ' The stub keeps its outbox folder in a non-public static property, so it is read by
        ' reflection from the report manager's assembly.
        Dim sPasta = CStr(GetType(CRRelMgr80.CRGerenciadorRelatorios).Assembly.GetType("CRStubs.StubSettings").GetProperty("PastaEmail", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing))
        ' The folder keeps files from earlier runs; this snapshot lets only the files written by
        ' this run be checked.
        Dim vAntes = IO.Directory.GetFiles(sPasta)
        Sessao.Cliente("CST0080")
        Try
            m.mnuExmOpcConv(3).PerformClick()
            Dim f = Application.OpenForms.OfType(Of Saude.f77CEMEmail)().First()
            f.cbFilial.ListIndex = 1
            ' Index 0 picks the first exam type in the list.
            f.cmbTpExame.ListIndex = 0
            f.cmdEmail.PerformClick()
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            Sessao.Cliente("0")
        End Try
        Mapas.SemDialogos("")
        ' Exactly one new file mentions 1880, so the run sent him one notice, not one per pass or
        ' per exam.
        Dim sNovo = IO.Directory.GetFiles(sPasta).Except(vAntes).Select(Function(a) IO.File.ReadAllText(a)).Where(Function(t) t.Contains("Colaborador 1880")).ToList()
        Assert.Single(sNovo)
        Assert.StartsWith("Para: chefe1881@empresa.test", sNovo(0))
        Assert.Contains("Exame médico não realizado", sNovo(0))
        Dim sVencido = IO.Directory.GetFiles(sPasta).Except(vAntes).Select(Function(a) IO.File.ReadAllText(a)).Single(Function(t) t.Contains("Colaborador 1882"))
        Assert.Contains("Exame médico vencido", sVencido)
        Assert.Contains("Exame: X1882  vencimento em " & Today.AddDays(-20).ToString("dd/MM/yyyy"), sVencido)
        Dim sAVencer = IO.Directory.GetFiles(sPasta).Except(vAntes).Select(Function(a) IO.File.ReadAllText(a)).Single(Function(t) t.Contains("Colaborador 1886"))
        Assert.Contains("Exame médico a vencer", sAVencer)
        ' The expected date is built the same way as the exam date plus 12 months, which matches
        ' the program's arithmetic even when a month end moves the day.
        Assert.Contains("Exame: X1886  vencimento em " & Today.AddMonths(-12).AddDays(20).AddMonths(12).ToString("dd/MM/yyyy"), sAVencer)
        ' The control row that stops a second notice the same day is written for 1880 and his
        ' exam.
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_CTL_EML_EXAME WHERE CodPessoa = 1880 AND CodExameMedico = 'X1880'")))
    End Sub

    ''' <summary>
    ''' Via Email: a run that stops on an error (answered Abort) still sends the notices it has
    ''' recorded before it, as their control rows keep later runs from sending them.
    ''' </summary>
    <Fact>
    Public Sub EmailEnviaOsAvisosGravadosAntesDeUmErro()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Colaborador(1883, "01", "001")
        Mapas.Colaborador(1884, "01", "001")
        Mapas.Colaborador(1885, "01", "001")
        Executa("UPDATE PESSOA_PESS SET pesEmail = 'chefe1883@empresa.test' WHERE pesCodPessoa = 1883")
        Executa("UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = 1883 WHERE pfuCodPessoa IN (1884, 1885)")
        ' 1884 never did his exam; 1885's exam is due by the time since admission (code 9), but he
        ' has no contract start, which stops the run with an error.
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1884', 'Periódico 1884', 1, 0), ('001', 'X1885', 'Audiometria 1885', 2, 0)")
        ' 1884's NULL interval and missing exam give a "not done" notice; 1885's code 9 needs a
        ' contract start.
        Executa("INSERT INTO SAU_EXAME_INDIV (seiCodPessoa, seiCodExameMedico, seiComplPartExPer, seiPeriodExCompl) VALUES (1884, 'X1884', 1, NULL), (1885, 'X1885', 1, 9)")
        ' Clearing the contract start is what makes the code 9 calculation fail when the run
        ' reaches 1885.
        Executa("UPDATE PESSOA_FUNC SET pfuDtInicioContrato = NULL WHERE pfuCodPessoa = 1885")
        Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodPessoa, expCodExameMedico, expDataExame, expCodEmpresa, expNroFilial, expParecer) VALUES (1885, 'X1885', ?, '001', 1, '1')", Today.AddMonths(-6))
        Executa("INSERT IGNORE INTO EML_CADASTRO_EMAIL (CodTipoEmail, Descricao, Habilitado) VALUES ('7', 'Vencimento de exame', 1)")
        ' The file list is taken before the run so that only new notices are compared.
        Dim vAntes = Principal.Arquivos()
        Sessao.Cliente("CST0080")
        Try
            m.mnuExmOpcConv(3).PerformClick()
            Dim f = Application.OpenForms.OfType(Of Saude.f77CEMEmail)().First()
            f.cbFilial.ListIndex = 1
            f.cmbTpExame.ListIndex = 0
            f.cmdEmail.PerformClick()
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            Sessao.Cliente("0")
            ' These rows are removed even when the test fails; 1885's exam would stop every later
            ' e-mail run, and type '7' would be left enabled.
            Executa("DELETE FROM SAU_EXAME_INDIV WHERE seiCodPessoa = 1885")
            Executa("DELETE FROM EML_CADASTRO_EMAIL WHERE CodTipoEmail = '7'")
        End Try
        ' The error dialog was shown and answered, and the run stopped there.
        Assert.StartsWith("Erro: Erro 13", Sessao.Vistos())
        ' 1884's control row, written before the failure, remains.
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_CTL_EML_EXAME WHERE CodPessoa = 1884")))
        ' Even though the run aborted, the notice recorded for 1884 was still sent, once.
        Dim sNovo = Principal.Arquivos().Except(vAntes).Select(Function(a) IO.File.ReadAllText(a)).Single(Function(t) t.Contains("Colaborador 1884"))
        Assert.Contains("Exame médico não realizado", sNovo)
    End Sub
End Class
