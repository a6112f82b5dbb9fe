Imports CR77LibLogin
Imports Xunit

' P.C.M.S.O. and P.P.R.A. screens, opened from their menus; helpers shared with the P.P.P. part.
Partial Public Class PcmsoPpraPppTests
    ''' <summary>
    ''' xUnit creates a new instance of the class for each test, so Sessao.BaseDaClasse runs before
    ''' every test in both parts of this class.
    ''' </summary>
    Public Sub New()
        Sessao.BaseDaClasse(Me)
    End Sub


    ''' <summary>
    ''' Reads the file recorded by the last print. File.ReadAllText throws on an empty path, so it
    ''' is only called after a print has produced a file.
    ''' </summary>
    Private Shared Function Relatorio() As String
        Return IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
    End Function

    ''' <summary>
    ''' Returns a function that takes a picker's table and gives the index of the first row whose
    ''' first column, as text, equals sCodigo. First throws when no row matches, so a missing code
    ''' fails the test.
    ''' </summary>
    Private Shared Function Escolhe(sCodigo As String) As Func(Of DataTable, Integer)
        Return Function(t) Enumerable.Range(0, t.Rows.Count).First(Function(i) CStr(t.Rows(i)(0)) = sCodigo)
    End Function

    <Fact>
    Public Sub ObjetivoSavesTheLongTextAndPrintsIt()
        Dim m = Sessao.MDI()
        m.mnuPCMOpc(0).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76PCMSOObjetivo
        ' The 1203 characters are more than one column holds. The text is split over sbjObjetivo1
        ' to 3 and read back with CONCAT, and the closing "fim" shows any truncation.
        Dim sTexto As String = New String("a"c, 1200) & "fim"
        f.txPrograma.Text = sTexto
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal(sTexto, CStr(Sessao.Valor("SELECT CONCAT(sbjObjetivo1, sbjObjetivo2, sbjObjetivo3) FROM SAU_OBJETIVO WHERE sbjCodEmpresa = '001' AND sbjNroFilial = 0")))
        ' The successful save is audited.
        Assert.Equal(1, CInt(Sessao.Valor("SELECT COUNT(*) FROM SIS_AUDITORIA WHERE Texto = 'Objetivos do PCMSO/Manutenção'")))
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        ' The report file must name the objectives report and select company 001.
        Assert.Contains("roobpc", Relatorio())
        Assert.Contains("{SAU_OBJETIVO.sbjCodEmpresa} = '001'", Relatorio())
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub PlanoAnualAddsAYearPerFilialAndPrintsIt()
        Dim m = Sessao.MDI()
        m.mnuPCMOpc(1).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76PCMSOPlanoAnual
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.cbFilial.ListIndex = 1
        f.txObserv.Text = "Plano de 2020"
        CRStubs.DialogAnswers.Shown.Clear()
        ' Branch and notes are filled but not the year, so this save is refused with the
        ' required-field criticism.
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("Crítica: Campo obrigatório não informado ou com valor inválido!", String.Join("|", CRStubs.DialogAnswers.Shown))
        f.txAnoCompet.Text = "2020"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("Plano de 2020", CStr(Sessao.Valor("SELECT splDescrPlano1 FROM SAU_PLANO_ANUAL WHERE splCodEmpresa = '001' AND splNroFilial = 1 AND splAnoCompet = 2020")))
        ' The node key "F12020" is built from branch 1 and year 2020. Clicking it must reload the
        ' saved notes.
        f.TWPlAnual.ClickNode(f.TWPlAnual.Nodes("F12020"))
        Assert.Equal("Plano de 2020", f.txObserv.Text)
        f.txObserv.Text = "Plano revisto"
        ' Saving after the node click updates the same branch 1, year 2020 row. It does not add a
        ' new one.
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("Plano revisto", CStr(Sessao.Valor("SELECT splDescrPlano1 FROM SAU_PLANO_ANUAL WHERE splCodEmpresa = '001' AND splNroFilial = 1 AND splAnoCompet = 2020")))
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim d = Saude.My.MyProject.Forms.f76PCMSOPlanoAnualImp
        ' Option 2 of the print dialog prints only the selected plan, so the formula names branch
        ' 1 and year 2020.
        d.optOpc(2).Value = True
        d.CRTBAR1.CR_ClicaBotao(IMPRIME)
        VBLibrary.VB6Methods.Unload6(d)
        Assert.Contains("roplan", Relatorio())
        Assert.Contains("{SAU_PLANO_ANUAL.splNroFilial} = 1 AND {SAU_PLANO_ANUAL.splAnoCompet} = 2020", Relatorio())
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        ' After the delete, the Null result shows the plan row is gone.
        Assert.Null(Sessao.Valor("SELECT splAnoCompet FROM SAU_PLANO_ANUAL WHERE splCodEmpresa = '001' AND splNroFilial = 1 AND splAnoCompet = 2020"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub MedicoRespNamesTheFilialDoctorAndExaminersAndPrints()
        Dim m = Sessao.MDI()
        ' Two doctors are inserted so the pickers can return 2001 as the responsible and 2002 as
        ' the examiner.
        HSIS.BDConexao.Execute("INSERT INTO SAU_MEDICO (smdCodEmpresa, smdCodMedico, smdNomeMedico) VALUES ('001', 2001, 'Dra. Responsável'), ('001', 2002, 'Dr. Examinador')")
        m.mnuPCMOpc(2).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76PCMSOMedicoResp
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.cbFilial.ListIndex = 1
        ' The whole sequence sits inside Try, so AutoEscolha is reset even if an assert in it
        ' fails.
        CRPLst80.PL.AutoEscolha = Escolhe("2001")
        Try
            f.cmdPLst(0).PerformClick()
            Assert.Equal("Dra. Responsável", f.lblNomeMedico.Caption)
            f.CRTBAR1.CR_ClicaBotao(SALVA)
            Assert.Equal(2001, CInt(Sessao.Valor("SELECT smrCodMedico FROM SAU_MEDICO_RESP WHERE smrCodEmpresa = '001' AND smrNroFilial = 1")))
            ' Node "F1" is branch 1. Clicking it loads the saved responsible back into
            ' txCodMedico.
            f.TWMedicos.ClickNode(f.TWMedicos.Nodes("F1"))
            Assert.Equal("2001", f.txCodMedico.Text)
            CRPLst80.PL.AutoEscolha = Escolhe("2002")
            ' The same picker mechanism, now set to 2002, adds the examiner to SAU_MEDICO_EXAM.
            f.cmdIncMed.PerformClick()
        Finally
            CRPLst80.PL.AutoEscolha = Nothing
        End Try
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_MEDICO_EXAM WHERE smeCodEmpresa = '001' AND smeNroFilial = 1 AND smeCodMedico = 2002")))
        ' Examiners are listed as "code - name".
        Assert.Equal("2002 - Dr. Examinador", f.lstMed.List(0))
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim d = Saude.My.MyProject.Forms.f76PCMSOMedicoRespImp
        d.optOpc(1).Value = True
        d.CRTBAR1.CR_ClicaBotao(IMPRIME)
        VBLibrary.VB6Methods.Unload6(d)
        Assert.Contains("romdrp", Relatorio())
        Assert.Contains("{SAU_MEDICO_RESP.smrNroFilial} = 1", Relatorio())
        ' The examiner is selected in the list before cmdExcMed, which deletes the examiner.
        f.lstMed.ListIndex = 0
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.cmdExcMed.PerformClick()
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_MEDICO_EXAM WHERE smeCodEmpresa = '001' AND smeNroFilial = 1")))
        ' The answer 6 is queued again, this time for the delete of the responsible row.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Null(Sessao.Valor("SELECT smrCodMedico FROM SAU_MEDICO_RESP WHERE smrCodEmpresa = '001' AND smrNroFilial = 1"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub ProgramaAddsAProgramItsFollowUpAndPrints()
        Dim m = Sessao.MDI()
        m.mnuPCMOpc(3).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76PCMSOPrograma
        f.cbFilial.ListIndex = 1
        ' The edit screen's actions are registered before INCLUI opens it.
        Sessao.AoAbrir(Of Saude.f76PCMSOProgramaEdita)(Sub(e)
                                                         e.txDenomPrograma.Text = "Audiometria anual"
                                                         e.txeDataRegistro.Text = "10022020"
                                                         e.txeDtPrevInicio.Text = "01032020"
                                                         e.txCustoEstimado.Text = "1500"
                                                         e.txObservacao.Text = "Todos os setores"
                                                         e.CRTBAR1.CR_ClicaBotao(SALVA)
                                                     End Sub)
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        ' The program code is read from the table rather than typed. It is then used to build
        ' every later query and the expected report formula.
        Dim sCod As String = CStr(Sessao.Valor("SELECT scaCodPrograma FROM SAU_CRONOGR_ATIVID WHERE scaCodEmpresa = '001' AND scaNroFilial = 1 AND scaDenomPrograma = 'Audiometria anual'"))
        ' Dates typed as ddMMyyyy come back as yyyy-MM-dd through DATE(), so "10022020" reads as
        ' 2020-02-10.
        Assert.Equal("2020-02-10 2020-03-01 1500", CStr(Sessao.Valor("SELECT CONCAT(DATE(scaDataRegistro), ' ', DATE(scaDtPrevInicio), ' ', scaCustoEstimado) FROM SAU_CRONOGR_ATIVID WHERE scaCodEmpresa = '001' AND scaNroFilial = 1 AND scaCodPrograma = " & sCod)))
        Assert.Equal(sCod, f.grProgPC.TextMatrix(1, 0))
        f.grProgPC.ClickCell(1, 1)
        Assert.Equal("Todos os setores", f.txObserv.Text)
        Dim sLinha As String = ""
        Dim sMsgs As String = ""
        Sessao.AoAbrir(Of Saude.f76PCMSOProgAcomp)(Sub(a)
                                                     Sessao.AoAbrir(Of Saude.f76PCMSOProgAcompEdita)(Sub(e)
                                                                                                        e.txeDataRegistro.Text = "15052020"
                                                                                                        e.txValorGasto.Text = "300"
                                                                                                        ' 140 percent is refused with the required-field
                                                                                                        ' criticism. The second save with 40 is the one
                                                                                                        ' recorded.
                                                                                                        e.txPercRealizado.Text = "140"
                                                                                                        e.cbSituacao.ListIndex = 0
                                                                                                        e.txObservacao.Text = "Primeira etapa"
                                                                                                        CRStubs.DialogAnswers.Shown.Clear()
                                                                                                        e.CRTBAR1.CR_ClicaBotao(SALVA)
                                                                                                        sMsgs = String.Join("|", CRStubs.DialogAnswers.Shown)
                                                                                                        e.txPercRealizado.Text = "40"
                                                                                                        e.CRTBAR1.CR_ClicaBotao(SALVA)
                                                                                                    End Sub)
                                                     a.CRTBAR1.CR_ClicaBotao(INCLUI)
                                                     ' Column 2 shows the percentage with a "%" sign, so
                                                     ' the row reads "15/05/2020 40%".
                                                     sLinha = a.grProgPC.TextMatrix(1, 0) & " " & a.grProgPC.TextMatrix(1, 2)
                                                 End Sub)
        f.cmdHistorico.PerformClick()
        Assert.Equal("Crítica: Campo obrigatório não informado ou com valor inválido!", sMsgs)
        Assert.Equal("15/05/2020 40%", sLinha)
        ' Situation index 0 is stored as saaSituacao 1.
        Assert.Equal("2020-05-15 300 40 1 Primeira etapa", CStr(Sessao.Valor("SELECT CONCAT(DATE(saaDataRegistro), ' ', saaValorGasto, ' ', saaPercRealizado, ' ', saaSituacao, ' ', saaObservacao1) FROM SAU_CRONOGR_ATIVID_ACOMP WHERE saaCodEmpresa = '001' AND saaNroFilial = 1 AND saaCodPrograma = " & sCod)))
        f.grProgPC.ClickCell(1, 1)
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim d = Saude.My.MyProject.Forms.f76PCMSOProgramaImprime
        d.optOpc(2).Value = True
        d.CRTBAR1.CR_ClicaBotao(IMPRIME)
        VBLibrary.VB6Methods.Unload6(d)
        Assert.Contains("roprpc", Relatorio())
        Assert.Contains("{SAU_CRONOGR_ATIVID.scaNroFilial} = 1 AND {SAU_CRONOGR_ATIVID.scaCodPrograma} = " & sCod, Relatorio())
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        ' Deleting the program also removes its follow-up rows, which the two checks below
        ' confirm.
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_CRONOGR_ATIVID_ACOMP WHERE saaCodEmpresa = '001' AND saaCodPrograma = " & sCod)))
        Assert.Null(Sessao.Valor("SELECT scaCodPrograma FROM SAU_CRONOGR_ATIVID WHERE scaCodEmpresa = '001' AND scaCodPrograma = " & sCod))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub RelatorioAnualPrintsThePeriodAndRefusesAnEndBeforeTheStart()
        Dim m = Sessao.MDI()
        m.mnuPCMOpc(4).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76PCMSORelatorioAnual
        ' This picker takes row 0, whatever it holds, which fills txSubDvLot with "Departamento".
        CRPLst80.PL.AutoEscolha = Function(t) 0
        Try
            f.cmdPLst(2).PerformClick()
        Finally
            CRPLst80.PL.AutoEscolha = Nothing
        End Try
        Assert.Equal("Departamento", f.txSubDvLot.Text)
        f.cbFilial.ListIndex = 1
        f.txeDataInicio.Text = "01012020"
        ' The end date, 2019-12-31, falls before the start, 2020-01-01, so the print is refused.
        ' UltimoArquivo stays empty.
        f.txeDataFinal.Text = "31122019"
        f.txPerc.Text = "10"
        f.txeData.Text = "15012021"
        CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo = ""
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Equal("", CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        Assert.Contains(CRStubs.DialogAnswers.Shown, Function(x) x.Contains("data inicial é maior"))
        f.txeDataFinal.Text = "31122020"
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Contains("rorlan", Relatorio())
        ' The dates are passed to the report as Date(year,month,day), covering the whole of 2020.
        Assert.Contains("{EXAME_MEDICO_PESSOA.expNroFilial}=1 AND {EXAME_MEDICO_PESSOA.expDataExame} In Date(2020,1,1) To Date(2020,12,31)", Relatorio())
        Assert.Contains("Perc= 10", Relatorio())
        ' Picking the first row of the third picker above is what sets EstrLot to 1.
        Assert.Contains("EstrLot= 1", Relatorio())
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub PpraCreatesTheTenSectionsEditsOneAndPrintsTheYear()
        Dim m = Sessao.MDI()
        m.mnuPPROpc(0).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f77CadPPRA
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.cmbFilial.ListIndex = 1
        f.txtAnoCompetencia.Text = "2021"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' Saving one branch and year creates ten section rows at once.
        Assert.Equal(10L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_PPRA WHERE CodEmpresa = '001' AND NroFilial = 1 AND AnoCompetencia = 2021")))
        ' The node key is built from branch 0001, year 2021 and type 4. Type 4 is the
        ' TipoDescricao checked below, and its caption is "04 - Objetivo Geral".
        f.TWPPRA.ClickNode(f.TWPPRA.Nodes("F0001A2021T4"))
        Assert.Equal("04 - Objetivo Geral", f.fraTipoDescricao.Caption)
        ' The 304 characters are stored in segments. GROUP_CONCAT, ordered by NroSegmento with no
        ' separator, joins them back for the comparison.
        Dim sTexto As String = New String("x"c, 300) & " fim"
        f.txtDescricao.Text = sTexto
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal(sTexto, CStr(Sessao.Valor("SELECT GROUP_CONCAT(TextoSegmento ORDER BY NroSegmento SEPARATOR '') FROM SAU_PPRA WHERE CodEmpresa = '001' AND NroFilial = 1 AND AnoCompetencia = 2021 AND TipoDescricao = 4")))
        f.TWPPRA.ClickNode(f.TWPPRA.Nodes("F0001A2021T4"))
        Assert.Equal(sTexto, f.txtDescricao.Text)
        CRStubs.DialogAnswers.Shown.Clear()
        ' A second insert for the same branch and year is refused with "Registro já existente".
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.cmbFilial.ListIndex = 1
        f.txtAnoCompetencia.Text = "2021"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Contains("Crítica: Registro já existente", CRStubs.DialogAnswers.Shown)
        ' The tree's last node, the year's last section, is printed.
        f.TWPPRA.ClickNode(f.TWPPRA.Nodes(f.TWPPRA.Nodes.Count))
        Assert.Equal("10 - Relação dos Anexos", f.fraTipoDescricao.Caption)
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim d = Saude.My.MyProject.Forms.f77RelPPRA
        d.CRTBAR1.CR_ClicaBotao(IMPRIME)
        VBLibrary.VB6Methods.Unload6(d)
        Assert.Contains("roppra", Relatorio())
        Assert.Contains("{SAU_PPRA.CodEmpresa} = '001' AND {SAU_PPRA.NroFilial} = 1 AND {SAU_PPRA.AnoCompetencia} = 2021", Relatorio())
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        ' The count covers every branch for 2021, so the delete must leave no 2021 section behind.
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_PPRA WHERE CodEmpresa = '001' AND AnoCompetencia = 2021")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub
End Class
