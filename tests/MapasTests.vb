Imports Xunit

Public Class MapasTests
    ''' <summary>
    ''' Mapa de Riscos › INCLUI: lotação, cargo, group, risk and date picked as a user does, then
    ''' SALVA writes the record.
    ''' </summary>
    <Fact>
    Public Sub RiscoIncluiPeloMapa()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Unidades()
        Mapas.Exec("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado) VALUES ('001', 2, 1801, 'Poeira 1801', 0)")
        m.mnuExmOpc(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
        Dim sErro As String = ""
        Sessao.AoAbrir(Of Saude.f76MapaRiscoEditaNew)(
            Sub(e)
                Try
                    Mapas.Escolhe(e.cmdPLst(0), "01")
                    Mapas.Escolhe(e.cmdPLst(3), "001")
                    e.cbGrupoRisco.ListIndex = 1
                    Mapas.Escolhe(e.cmdPLst(1), "1801")
                    e.txeData.Text = "10/01/2024"
                    e.txNomeAmbiente.Text = "Galpão 18"
                    e.CRTBAR1.CR_ClicaBotao(6)
                Catch ex As Exception
                    sErro = ex.ToString()
                End Try
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(3)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos(sErro)
        Assert.Equal("Galpão 18", Sessao.Valor("SELECT slrGerNomeAmbiente FROM SAU_LOT_CARGO_RISCO WHERE slrCodRisco = 1801 AND slrNroFilial = 1 AND slrCodLotacao = '01' AND slrCodCargo = '001' AND slrCodGrupoRisco = 2 AND slrDataRegistro = '2024-01-10'"))
    End Sub

    ''' <summary>
    ''' Mapa de Riscos: a department opens its cargos and risks; a date node selects the record
    ''' and EXCLUI, confirmed, deletes it.
    ''' </summary>
    <Fact>
    Public Sub RiscoExcluiPeloMapa()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Exec("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado) VALUES ('001', 1, 1802, 'Ruído 1802', 0)")
        Mapas.Exec("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado) VALUES ('001', 1, '02', '002', 1, 1802, '2024-02-01', 0)")
        m.mnuExmOpc(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
        f.TWMpRsc.ClickNode(f.TWMpRsc.Nodes("F1@02"))
        Dim nData = f.TWMpRsc.Nodes.Cast(Of VBLibrary.VB6Node)().First(Function(n) ("" & n.Tag).StartsWith("+") AndAlso ("" & n.Tag).Contains("*1802%"))
        f.TWMpRsc.SelectedItem = nData
        f.TWMpRsc.ClickNode(nData)
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(5)
        VBLibrary.VB6Methods.Unload6(f)
        Assert.Equal("Confirmação: Confirma a exclusão?", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_LOT_CARGO_RISCO WHERE slrCodRisco = 1802")))
    End Sub

    ''' <summary>
    ''' Mapa de Riscos › EDITA on a date node: an EPI (f76MapaRiscoEquip) and an exam are linked,
    ''' the environment is changed and saved; then every risk of the cargo is copied to another
    ''' cargo (cmdConfirmaGeral) with its equipment and exams.
    ''' </summary>
    <Fact>
    Public Sub RiscoEditaEquipamentoExameECopiaParaCargo()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Unidades()
        Mapas.Exec("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado) VALUES ('001', 1, 1803, 'Ruído 1803', 0)")
        Mapas.Exec("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado) VALUES ('001', 1, '01', '001', 1, 1803, '2024-03-01', 0)")
        Mapas.Exec("INSERT INTO EQUIPAMENTO (eqiCodEmpresa, eqiCodEquipamento, eqiDenominacao, eqiTipoEquipamento, eqiNroCA, eqiEquipDescartavel) VALUES ('001', 'E1803', 'Protetor auricular', 'EPI', '18031', 0)")
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1803', 'Audiometria 1803', 1, 0)")
        m.mnuExmOpc(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
        f.TWMpRsc.ClickNode(f.TWMpRsc.Nodes("F1@01"))
        Dim nData = f.TWMpRsc.Nodes.Cast(Of VBLibrary.VB6Node)().First(Function(n) ("" & n.Tag).StartsWith("+") AndAlso ("" & n.Tag).Contains("*1803%"))
        f.TWMpRsc.SelectedItem = nData
        f.TWMpRsc.ClickNode(nData)
        Dim sErro As String = ""
        Sessao.AoAbrir(Of Saude.f76MapaRiscoEditaNew)(
            Sub(e)
                Try
                    Sessao.AoAbrir(Of Saude.f76MapaRiscoEquip)(
                        Sub(q)
                            Mapas.Escolhe(q.cmdPlst(1), "E1803")
                            q.CRTBAR1.CR_ClicaBotao(6)
                        End Sub)
                    e.SSTab1.Tab = 13
                    e.cmdInclui.PerformClick()
                    ' The exams tab is hidden by Form_Load; shown here to reach its handler.
                    e.SSTab1.TabVisible(14) = True
                    e.SSTab1.Tab = 14
                    Mapas.Escolhe(e.cmdIncluiExame, "X1803")
                    e.SSTab1.Tab = 12
                    e.txObserv.Text = "Caldeiraria"
                    e.CRTBAR1.CR_ClicaBotao(6)
                    Mapas.Escolhe(e.cmdPLst(4), "002")
                    e.txeDataRegNovo.Text = "05/03/2024"
                    e.cmdConfirmaGeral.PerformClick()
                Catch ex As Exception
                    sErro = ex.ToString()
                End Try
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(4)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos(sErro)
        Assert.Equal("Caldeiraria", Sessao.Valor("SELECT slrGerObservacao FROM SAU_LOT_CARGO_RISCO WHERE slrCodRisco = 1803 AND slrCodCargo = '001'"))
        Assert.Equal("18031", Sessao.Valor("SELECT sreNroCaEpi FROM SAU_LOT_CARGO_RISCO_EQUIP WHERE sreCodRisco = 1803 AND sreCodCargo = '001' AND sreCodEquipamento = 'E1803'"))
        Assert.Equal("Caldeiraria", Sessao.Valor("SELECT slrGerObservacao FROM SAU_LOT_CARGO_RISCO WHERE slrCodRisco = 1803 AND slrCodCargo = '002' AND slrDataRegistro = '2024-03-05'"))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_LOT_CARGO_RISCO_EQUIP WHERE sreCodRisco = 1803 AND sreCodCargo = '002'")))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_LOT_CARGO_RISCO_EXAME WHERE sreCodRisco = 1803 AND sreCodCargo = '002'")))
    End Sub

    ''' <summary>
    ''' Mapa de Riscos › EDITA › [Mapeamento Individual]: INCLUI for an employee saves the person's
    ''' risk; the employee's node then takes an EPI through f76MapaRiscoEquipIndiv.
    ''' </summary>
    <Fact>
    Public Sub RiscoMapeamentoIndividualComEquipamento()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Unidades()
        Mapas.Exec("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado) VALUES ('001', 4, 1804, 'Postura 1804', 0)")
        Mapas.Exec("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado) VALUES ('001', 1, '02', '002', 4, 1804, '2024-04-01', 0)")
        Mapas.Exec("INSERT INTO EQUIPAMENTO (eqiCodEmpresa, eqiCodEquipamento, eqiDenominacao, eqiTipoEquipamento, eqiNroCA, eqiEquipDescartavel) VALUES ('001', 'E1804', 'Cinta lombar', 'EPI', '18041', 0)")
        m.mnuExmOpc(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
        f.TWMpRsc.ClickNode(f.TWMpRsc.Nodes("F1@02"))
        Dim nData = f.TWMpRsc.Nodes.Cast(Of VBLibrary.VB6Node)().First(Function(n) ("" & n.Tag).StartsWith("+") AndAlso ("" & n.Tag).Contains("*1804%"))
        f.TWMpRsc.SelectedItem = nData
        f.TWMpRsc.ClickNode(nData)
        Dim sErro As String = ""
        Sessao.AoAbrir(Of Saude.f76MapaRiscoEditaNew)(
            Sub(e)
                Sessao.AoAbrir(Of Saude.f77MapaRiscoIndivEditaNew)(
                    Sub(i)
                        Try
                            i.CRTBAR1.CR_ClicaBotao(3)
                            i.CRMATR1.CR_SetPessoa(2)
                            i.SSTab1.Tab = 12
                            i.txObserv.Text = "Trabalha sentado"
                            i.CRTBAR1.CR_ClicaBotao(6)
                            Dim nPes = i.TWMpRsc.Nodes("P2")
                            i.TWMpRsc.SelectedItem = nPes
                            i.TWMpRsc.ClickNode(nPes)
                            i.CRTBAR1.CR_ClicaBotao(4)
                            Sessao.AoAbrir(Of Saude.f76MapaRiscoEquipIndiv)(
                                Sub(q)
                                    Mapas.Escolhe(q.cmdPlst(1), "E1804")
                                    q.CRTBAR1.CR_ClicaBotao(6)
                                End Sub)
                            i.SSTab1.Tab = 13
                            i.cmdInclui.PerformClick()
                        Catch ex As Exception
                            sErro = ex.ToString()
                        End Try
                    End Sub)
                e.cmdMapaRiscoIndiv.PerformClick()
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(4)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos(sErro)
        Assert.Equal("Trabalha sentado", Sessao.Valor("SELECT slrGerObservacao FROM SAU_LOT_CARGO_RISCO_PESS WHERE slrCodRisco = 1804 AND slrCodPessoa = 2 AND slrCodCargo = '002'"))
        Assert.Equal("18041", Sessao.Valor("SELECT sreNroCaEpi FROM SAU_LOT_CARGO_RISCO_EQUIP_PESS WHERE sreCodRisco = 1804 AND sreCodPessoa = 2 AND sreCodEquipamento = 'E1804'"))
    End Sub

    ''' <summary>
    ''' Mapa de Riscos › [Verificação Mapa Riscos] (CST0080): lists the employees whose
    ''' lotação/cargo has no risk map and asks for report rovrmr.
    ''' </summary>
    <Fact>
    Public Sub RiscoVerificacaoListaQuemNaoTemMapa()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Exec("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '018', 'Soldador 18', 0), ('001', '019', 'Pintor 19', 0)")
        Mapas.Colaborador(1818, "02", "018")
        Mapas.Colaborador(1819, "01", "019")
        Mapas.Exec("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado) VALUES ('001', 2, 1805, 'Tinta 1805', 0)")
        Mapas.Exec("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado) VALUES ('001', 1, '01', '019', 2, 1805, '2024-05-01', 0)")
        Mapas.Cliente("CST0080")
        Try
            m.mnuExmOpc(0).PerformClick()
            Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
            f.cmdAusenciaMapaRiscos.PerformClick()
            Dim p = Application.OpenForms.OfType(Of Saude.f77AusenciaMapaRiscosImprime)().First()
            p.cmdSelTpPess.PerformClick()
            p.CRTBAR1.CR_ClicaBotao(9)
            VBLibrary.VB6Methods.Unload6(p)
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            Mapas.Cliente("0")
        End Try
        Mapas.SemDialogos("")
        Assert.Contains("rovrmr", IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo))
        Assert.Equal("Soldador 18", Sessao.Valor("SELECT NomeCargo FROM SAU_CONS_RISCOS WHERE CodPessoa = 1818 AND CodLotacao = '02' AND CodCargo = '018'"))
        Assert.Null(Sessao.Valor("SELECT CodPessoa FROM SAU_CONS_RISCOS WHERE CodPessoa = 1819"))
    End Sub

    ''' <summary>
    ''' Mapa de Riscos › [Relatório de Inconsistências] for a month: with the cargo in the
    ''' environment code (option 15), an employee whose lotação/cargo has no current risk is listed,
    ''' one whose lotação/cargo has is not; the report maprisc_o is asked for.
    ''' </summary>
    <Fact>
    Public Sub RiscoInconsistenciasDoMes()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Exec("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '020', 'Torneiro 20', 0), ('001', '021', 'Fresador 21', 0)")
        Mapas.Colaborador(1820, "02", "020")
        Mapas.Colaborador(1821, "01", "021")
        Mapas.Exec("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado, srsCodAgente) VALUES ('001', 5, 1806, 'Torno 1806', 0, '05.01.001')")
        Mapas.Exec("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado, slrGerRiscoIntESocial) VALUES ('001', 1, '02', '020', 5, 1806, '2024-04-01', 0, 0)")
        Mapas.Exec("UPDATE SIS_MODULO_OPCAO SET Valor = '2' WHERE NroModulo = 7 AND NroOpcao = 15")
        Try
            m.mnuExmOpc(0).PerformClick()
            Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
            f.cmdInconsistencia.PerformClick()
            Dim p = Application.OpenForms.OfType(Of Saude.f77MapaRiscoIncons)().First()
            p.lstDados(0).Selected(0) = True
            p.mskData.Text = "2024/05"
            p.CRTBAR1.CR_ClicaBotao(9)
            VBLibrary.VB6Methods.Unload6(p)
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            Mapas.Exec("UPDATE SIS_MODULO_OPCAO SET Valor = '1' WHERE NroModulo = 7 AND NroOpcao = 15")
        End Try
        Mapas.SemDialogos("")
        Assert.Contains("maprisc_o", IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo))
        Assert.Equal("021", Sessao.Valor("SELECT CodCargoMp FROM SAU_CONSIST_MAPA_RISCO WHERE CodPessoa = 1821"))
        Assert.Null(Sessao.Valor("SELECT CodPessoa FROM SAU_CONSIST_MAPA_RISCO WHERE CodPessoa = 1820"))
    End Sub

    ''' <summary>
    ''' Mapa de Riscos › IMPRIME asks for report romprs of the company.
    ''' </summary>
    <Fact>
    Public Sub RiscoImprime()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        m.mnuExmOpc(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
        f.CRTBAR1.CR_ClicaBotao(9)
        Dim p = Application.OpenForms.OfType(Of Saude.f76MapaRiscoImprime)().First()
        p.CRTBAR1.CR_ClicaBotao(9)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos("")
        Dim s = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        Assert.Contains("romprs", s)
        Assert.Contains("{SAU_LOT_CARGO_RISCO.slrCodEmpresa} = '001'", s)
    End Sub
    ''' <summary>
    ''' Mapa de Exames › INCLUI: an occupational exam (type 1) for a lotação/cargo with its
    ''' intervals by age (tab 1) writes the map and the periods.
    ''' </summary>
    <Fact>
    Public Sub ExameIncluiOcupacionalComPeriodos()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Unidades()
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1810', 'Clínico 1810', 1, 0)")
        m.mnuExmOpc(2).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExame)().First()
        Dim sErro As String = ""
        Sessao.AoAbrir(Of Saude.f76MapaExameEdita)(
            Sub(e)
                Try
                    Mapas.Escolhe(e.cmdPLst(0), "01")
                    Mapas.Escolhe(e.cmdPLst(3), "001")
                    Mapas.Escolhe(e.cmdPLst(1), "X1810")
                    e.txMenor18.Text = "6"
                    e.tx18a45.Text = "12"
                    e.txMaior45.Text = "6"
                    e.CRTBAR1.CR_ClicaBotao(6)
                Catch ex As Exception
                    sErro = ex.ToString()
                End Try
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(3)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos(sErro)
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_LOT_CARGO_EXAME WHERE sleNroFilial = 1 AND sleCodLotacao = '01' AND sleCodCargo = '001' AND sleCodExameMedico = 'X1810'")))
        Assert.Equal(12, CInt(Sessao.Valor("SELECT slpExmMedPer18a45 FROM SAU_LOT_CARGO_EX_PER WHERE slpCodLotacao = '01' AND slpCodCargo = '001' AND slpCodExameMedico = 'X1810'")))
    End Sub

    ''' <summary>
    ''' Mapa de Exames › EDITA on an exam node: the periodicity is changed and saved; then all
    ''' exams of the cargo are copied to another cargo (cmdConfirmaGeral).
    ''' </summary>
    <Fact>
    Public Sub ExameEditaECopiaParaCargo()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Unidades()
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1811', 'Hemograma 1811', 2, 0)")
        Mapas.Exec("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico, slePeriodExCompl) VALUES ('001', 1, '02', '002', 'X1811', 5)")
        m.mnuExmOpc(2).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExame)().First()
        f.TWMpExm.ClickNode(f.TWMpExm.Nodes("F1@02"))
        Dim nExame = f.TWMpExm.Nodes("F1@02$002+X1811")
        f.TWMpExm.SelectedItem = nExame
        f.TWMpExm.ClickNode(nExame)
        Dim sErro As String = ""
        Sessao.AoAbrir(Of Saude.f76MapaExameEdita)(
            Sub(e)
                Try
                    e.cbPeriodicidade.ListIndex = 3
                    e.CRTBAR1.CR_ClicaBotao(6)
                    Mapas.Escolhe(e.cmdPLst(2), "001")
                    e.cmdConfirmaGeral.PerformClick()
                Catch ex As Exception
                    sErro = ex.ToString()
                End Try
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(4)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos(sErro)
        Assert.Equal(4, CInt(Sessao.Valor("SELECT slePeriodExCompl FROM SAU_LOT_CARGO_EXAME WHERE sleCodLotacao = '02' AND sleCodCargo = '002' AND sleCodExameMedico = 'X1811'")))
        Assert.Equal(4, CInt(Sessao.Valor("SELECT slePeriodExCompl FROM SAU_LOT_CARGO_EXAME WHERE sleCodLotacao = '02' AND sleCodCargo = '001' AND sleCodExameMedico = 'X1811'")))
    End Sub

    ''' <summary>
    ''' Mapa de Exames: an exam node of a department selects the entry; EXCLUI, confirmed, deletes
    ''' it with its periods.
    ''' </summary>
    <Fact>
    Public Sub ExameExcluiPeloMapa()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1812', 'Clínico 1812', 1, 0)")
        Mapas.Exec("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico) VALUES ('001', 1, '01', '002', 'X1812')")
        Mapas.Exec("INSERT INTO SAU_LOT_CARGO_EX_PER (slpCodEmpresa, slpNroFilial, slpCodLotacao, slpCodCargo, slpCodExameMedico, slpExmMedPer18a45) VALUES ('001', 1, '01', '002', 'X1812', 12)")
        m.mnuExmOpc(2).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExame)().First()
        f.TWMpExm.ClickNode(f.TWMpExm.Nodes("F1@01"))
        Dim nExame = f.TWMpExm.Nodes("F1@01$002+X1812")
        f.TWMpExm.SelectedItem = nExame
        f.TWMpExm.ClickNode(nExame)
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(5)
        VBLibrary.VB6Methods.Unload6(f)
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
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1813', 'Raio X 1813', 2, 0)")
        Mapas.Exec("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico) VALUES ('001', 1, '02', '0', 'X1813')")
        m.mnuExmOpc(2).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExame)().First()
        f.TWMpExm.ClickNode(f.TWMpExm.Nodes("F1@02"))
        f.CRTBAR1.CR_ClicaBotao(9)
        Dim p = Application.OpenForms.OfType(Of Saude.f76MapaExameImprime)().First()
        p.optOpc(2).Value = True
        p.CRTBAR1.CR_ClicaBotao(9)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos("")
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
        Mapas.Exec("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '028', 'Eletricista 28', 0), ('001', '029', 'Mecânico 29', 0)")
        Mapas.Colaborador(1828, "01", "028")
        Mapas.Colaborador(1829, "02", "029")
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1814', 'Clínico 1814', 1, 0)")
        Mapas.Exec("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico) VALUES ('001', 1, '02', '029', 'X1814')")
        Mapas.Cliente("CST0080")
        Try
            m.mnuExmOpc(2).PerformClick()
            Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExame)().First()
            f.cmdAusenciaMapaExames.PerformClick()
            Dim p = Application.OpenForms.OfType(Of Saude.f77AusenciaMapaExamesImprime)().First()
            p.lstTpPess.Selected(0) = True
            p.CRTBAR1.CR_ClicaBotao(9)
            VBLibrary.VB6Methods.Unload6(p)
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            Mapas.Cliente("0")
        End Try
        Mapas.SemDialogos("")
        Assert.Contains("rovrme", IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo))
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
        Mapas.Exec("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '030', 'Caldeireiro 30', 0), ('001', '031', 'Motorista 31', 0)")
        Mapas.Colaborador(1830, "02", "030")
        Mapas.Colaborador(1831, "01", "031")
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1815', 'Clínico 1815', 1, 0)")
        Mapas.Exec("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico) VALUES ('001', 1, '02', '030', 'X1815')")
        m.mnuExmOpc(2).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExame)().First()
        f.cmdInconsistencia.PerformClick()
        Dim p = Application.OpenForms.OfType(Of Saude.f77MapaExameIncons)().First()
        p.lstDados(0).Selected(0) = True
        p.mskData.Text = "2024/05"
        p.CRTBAR1.CR_ClicaBotao(9)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos("")
        Assert.Contains("mapexam_o", IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo))
        Assert.Equal("031", Sessao.Valor("SELECT CodCargo FROM SAU_CONSIST_MAPA_EXAME WHERE CodPessoa = 1831"))
        Assert.Null(Sessao.Valor("SELECT CodPessoa FROM SAU_CONSIST_MAPA_EXAME WHERE CodPessoa = 1830"))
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
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1840', 'Espirometria 1840', 2, 0)")
        m.mnuExmOpc(3).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExameIndiv)().First()
        f.SSTab1.Tab = 2
        f.txArgumento.Text = "Colaborador 1840"
        f.cmdBuscaNome.PerformClick()
        Dim sErro As String = ""
        Sessao.AoAbrir(Of Saude.f76MapaExameIndivEdita)(
            Sub(e)
                Try
                    e.CRMATR1.CR_SetPessoa(1840)
                    Mapas.Escolhe(e.cmdPLst, "X1840")
                    e.cbPeriodicidade.ListIndex = 4
                    e.CRTBAR1.CR_ClicaBotao(6)
                Catch ex As Exception
                    sErro = ex.ToString()
                End Try
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(3)
        Dim bNo As Boolean = f.LWMatr.Nodes.Cast(Of VBLibrary.VB6Node)().Any(Function(n) n.Key = "P1840@X1840")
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
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1841', 'Clínico 1841', 1, 0)")
        Mapas.Exec("INSERT INTO SAU_EXAME_INDIV (seiCodPessoa, seiCodExameMedico, seiPeriodExCompl) VALUES (1841, 'X1841', 5)")
        Mapas.Exec("INSERT INTO SAU_EXAME_PER_INDIV (sepCodPessoa, sepCodExameMedico, sepExmMedPer18a45) VALUES (1841, 'X1841', 12)")
        m.mnuExmOpc(3).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExameIndiv)().First()
        f.txMatrInicial.Text = "1841"
        f.cmdBusca.PerformClick()
        f.LWMatr.ClickNode(f.LWMatr.Nodes("P1841@X1841"))
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(5)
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
        f.CRTBAR1.CR_ClicaBotao(9)
        Dim p = Application.OpenForms.OfType(Of Saude.f76MapaExameIndivImprime)().First()
        p.cbTpPess.ListIndex = 1
        p.optOpc(3).Value = True
        p.txNroMatric.Text = "102"
        p.CRTBAR1.CR_ClicaBotao(9)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos("")
        Dim s = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        Assert.Contains("rompin", s)
        Assert.Contains("{MATRICULA_EXTERNA.mteCodAgrupMatr} = 'EMP'", s)
        Assert.Contains("{MATRICULA_EXTERNA.mteCodPessoa} = 2", s)
    End Sub

    ''' <summary>
    ''' Convocação Individual: INCLUI for an employee (exam, date, place) writes the convocation,
    ''' which shows under him; its node and EXCLUI, confirmed, delete it.
    ''' </summary>
    <Fact>
    Public Sub ConvocacaoIncluiEExclui()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Colaborador(1850, "01", "001")
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado, exmSexo) VALUES ('001', 'X1850', 'Glicemia 1850', 2, 0, 3)")
        m.mnuExmOpcConv(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76CEMConvocacao)().First()
        f.CRTBAR1.CR_ClicaBotao(3)
        f.CRMATR1.CR_SetPessoa(1850)
        Mapas.Escolhe(f.cmdPLst(1), "X1850")
        f.txeData.Text = "10/06/2024"
        f.txLocal.Text = "Ambulatório"
        f.CRTBAR1.CR_ClicaBotao(6)
        Dim sLocal = Sessao.Valor("SELECT scnLocalExame FROM SAU_CONVOCACAO WHERE scnCodPessoa = 1850 AND scnCodExameMedico = 'X1850' AND scnDataExame = '2024-06-10'")
        f.txMatrInicial.Text = "1850"
        f.cmdBusca.PerformClick()
        Dim nConv = f.LWMatr.Nodes.Cast(Of VBLibrary.VB6Node)().First(Function(n) n.Key.StartsWith("P1850@X1850%"))
        f.LWMatr.ClickNode(nConv)
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(5)
        VBLibrary.VB6Methods.Unload6(f)
        Assert.Equal("Confirmação: Confirma a exclusão?", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal("Ambulatório", sLocal)
        Assert.Null(Sessao.Valor("SELECT scnCodPessoa FROM SAU_CONVOCACAO WHERE scnCodPessoa = 1850"))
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
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1851', 'Clínico 1851', 2, 0)")
        Mapas.Exec("INSERT INTO SAU_CONVOCACAO (scnCodPessoa, scnCodExameMedico, scnDataExame) VALUES (1851, 'X1851', '2024-07-01'), (2, 'X1851', '2024-07-02')")
        m.mnuExmOpcConv(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76CEMConvocacao)().First()
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.cmdExclGeral.PerformClick()
        VBLibrary.VB6Methods.Unload6(f)
        Assert.Equal("Confirmação: Confirma a exclusão?", String.Join(" | ", CRStubs.DialogAnswers.Shown))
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
        f.CRTBAR1.CR_ClicaBotao(3)
        f.CRMATR1.CR_SetPessoa(3)
        f.CRTBAR1.CR_ClicaBotao(7)
        f.CRTBAR1.CR_ClicaBotao(9)
        Dim p = Application.OpenForms.OfType(Of Saude.f76CEMConvocImprime)().First()
        p.optOpc(3).Value = True
        p.opRel(0).Value = True
        p.CRTBAR1.CR_ClicaBotao(9)
        Dim sCartas = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        p.optOpc(0).Value = True
        p.opRel(1).Value = True
        p.txeDataInicio.Text = "01/06/2024"
        p.txeDataFinal.Text = "30/06/2024"
        p.CRTBAR1.CR_ClicaBotao(9)
        Dim sVencidos = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos("")
        Assert.Contains("roconv", sCartas)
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
        Mapas.Exec("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '060', 'Pedreiro 60', 0)")
        Mapas.Colaborador(1860, "02", "060")
        Mapas.Colaborador(1861, "02", "060")
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado, exmSexo) VALUES ('001', 'X1860', 'Raio X 1860', 2, 0, 3)")
        Mapas.Exec("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico, slePeriodExCompl, sleComplPartExPer) VALUES ('001', 1, '02', '060', 'X1860', 5, 1)")
        Mapas.Exec("INSERT INTO EXAME_MEDICO_PESSOA (expCodEmpresa, expCodPessoa, expCodExameMedico, expDataExame, expParecer) VALUES ('001', 1860, 'X1860', '2023-06-15', '1'), ('001', 1861, 'X1860', '2023-06-15', '1')")
        Mapas.Exec("INSERT INTO HIST_AFASTAMENTO (hafCodPessoa, hafDataInicioAfast, hafTipoAfastamento) VALUES (1861, '2024-05-01', '01')")
        Mapas.Exec("INSERT INTO SAU_ESTRUT_FICHA_AVAL (sfaCodEmpresa, sfaCodFicha, sfaDenomFicha) VALUES ('001', 'F18', 'Ficha 18')")
        m.mnuExmOpcConv(1).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76CEMControleVenctoNew)().First()
        f.cbFilial.ListIndex = 1
        Mapas.Escolhe(f.cmdPLst(3), "060")
        Mapas.Escolhe(f.cmdPLst(4), "F18")
        f.txeDataInicio.Text = "01/06/2024"
        f.txeDataFinal.Text = "30/06/2024"
        f.txeData.Text = "20/06/2024"
        f.lstTpAfast.Selected(0) = True
        f.cmdContrlVcto.PerformClick()
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos("")
        Assert.StartsWith("Últ.Exame: 15/06/2023  Vencto.: 15/06/2024", "" & Sessao.Valor("SELECT scnObservacao FROM SAU_CONVOCACAO WHERE scnCodPessoa = 1860 AND scnCodExameMedico = 'X1860' AND scnDataExame = '2024-06-20'"))
        Assert.Null(Sessao.Valor("SELECT scnCodPessoa FROM SAU_CONVOCACAO WHERE scnCodPessoa = 1861"))
    End Sub

    ''' <summary>
    ''' Controle de Vencimentos › [Executa Controle Direto no Vencimento do Exame] (CST0080):
    ''' convokes by the due date stored with the last exam, whatever the map says.
    ''' </summary>
    <Fact>
    Public Sub VencimentosConvocaPeloVencimentoGravado()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Exec("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '062', 'Vigia 62', 0)")
        Mapas.Colaborador(1862, "01", "062")
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1862', 'Acuidade 1862', 2, 0)")
        Mapas.Exec("INSERT INTO EXAME_MEDICO_PESSOA (expCodEmpresa, expCodPessoa, expCodExameMedico, expDataExame, expDataVecto, expParecer) VALUES ('001', 1862, 'X1862', '2024-01-10', '2024-07-10', '1')")
        Mapas.Exec("INSERT IGNORE INTO SAU_ESTRUT_FICHA_AVAL (sfaCodEmpresa, sfaCodFicha, sfaDenomFicha) VALUES ('001', 'F18', 'Ficha 18')")
        Mapas.Cliente("CST0080")
        Try
            m.mnuExmOpcConv(1).PerformClick()
            Dim f = Application.OpenForms.OfType(Of Saude.f76CEMControleVenctoNew)().First()
            f.cbFilial.ListIndex = 1
            Mapas.Escolhe(f.cmdPLst(3), "062")
            Mapas.Escolhe(f.cmdPLst(4), "F18")
            f.txeDataInicio.Text = "01/07/2024"
            f.txeDataFinal.Text = "31/07/2024"
            f.txeData.Text = "05/07/2024"
            f.cmdContrlDiretoVcto.PerformClick()
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            Mapas.Cliente("0")
        End Try
        Mapas.SemDialogos("")
        Assert.StartsWith("Últ.Exame: 10/01/2024  Vencto.: 10/07/2024", "" & Sessao.Valor("SELECT scnObservacao FROM SAU_CONVOCACAO WHERE scnCodPessoa = 1862 AND scnCodExameMedico = 'X1862' AND scnDataExame = '2024-07-05'"))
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
        Mapas.Exec("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '070', 'Soldador 70', 0)")
        Mapas.Colaborador(1870, "02", "070")
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1870', 'Periódico 1870', 1, 0)")
        Mapas.Exec("INSERT INTO SAU_CONVOCACAO (scnCodPessoa, scnCodExameMedico, scnDataExame) VALUES (1870, 'X1870', '2024-08-05')")
        Mapas.Exec("INSERT INTO SAU_LOTACAO_CARGO (slcCodEmpresa, slcNroFilial, slcCodLotacao, slcCodCargo, slcCodFuncao, slcDenominacaoFuncao) VALUES ('001', 1, '02', '070', 7, 'Solda MIG')")
        Mapas.Exec("INSERT INTO SAU_MEDICO (smdCodEmpresa, smdCodMedico, smdNomeMedico) VALUES ('001', 18, 'Dra. Lúcia')")
        m.mnuExmOpcConv(2).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76CEMFichaMedica)().First()
        f.cbFilial.ListIndex = 1
        Mapas.Escolhe(f.cmdPLst(1), "X1870")
        f.txeData.Text = "05/08/2024"
        Mapas.Escolhe(f.cmdPLst(5), "18")
        f.CRTBAR1.CR_ClicaBotao(9)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos("")
        Assert.Equal(7, CInt(Sessao.Valor("SELECT sfaCodFuncao FROM SAU_FICHA_AVAL WHERE sfaCodPessoa = 1870 AND sfaCodExameMedico = 'X1870' AND sfaDataExame = '2024-08-05'")))
        Dim s = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        Assert.Contains("rofich", s)
        Assert.Contains("NomeMedico= 'Dra. Lúcia'", s)
    End Sub

    ''' <summary>
    ''' Convocação › Via Email (CST0080) › [Processa]: an employee whose individual exam was never
    ''' done gets a "not done" notice to his supervisor in the outbox, and the notice is recorded
    ''' (SAU_CTL_EML_EXAME) so it is not sent again the same day.
    ''' </summary>
    <Fact>
    Public Sub EmailAvisaSupervisorDoExameNaoRealizado()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Colaborador(1881, "01", "001")
        Mapas.Colaborador(1880, "01", "001")
        Mapas.Exec("UPDATE PESSOA_PESS SET pesEmail = 'chefe1881@empresa.test' WHERE pesCodPessoa = 1881")
        Mapas.Exec("UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = 1881 WHERE pfuCodPessoa = 1880")
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1880', 'Periódico 1880', 1, 0)")
        Mapas.Exec("INSERT INTO SAU_EXAME_INDIV (seiCodPessoa, seiCodExameMedico, seiComplPartExPer) VALUES (1880, 'X1880', 1)")
        Mapas.Exec("INSERT INTO EML_CADASTRO_EMAIL (CodTipoEmail, Descricao, Habilitado) VALUES ('7', 'Vencimento de exame', 1)")
        Dim sPasta = CStr(GetType(CRRelMgr80.CRGerenciadorRelatorios).Assembly.GetType("CRStubs.StubSettings").GetProperty("PastaEmail", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing))
        Dim vAntes = IO.Directory.GetFiles(sPasta)
        Mapas.Cliente("CST0080")
        Try
            m.mnuExmOpcConv(3).PerformClick()
            Dim f = Application.OpenForms.OfType(Of Saude.f77CEMEmail)().First()
            f.cbFilial.ListIndex = 1
            f.cmdEmail.PerformClick()
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            Mapas.Cliente("0")
        End Try
        Mapas.SemDialogos("")
        Dim sNovo = IO.Directory.GetFiles(sPasta).Except(vAntes).Select(Function(a) IO.File.ReadAllText(a)).Where(Function(t) t.Contains("Colaborador 1880")).ToList()
        Assert.Single(sNovo)
        Assert.StartsWith("Para: chefe1881@empresa.test", sNovo(0))
        Assert.Contains("Exame médico não realizado", sNovo(0))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_CTL_EML_EXAME WHERE CodPessoa = 1880 AND CodExameMedico = 'X1880'")))
    End Sub

    ''' <summary>
    ''' Mapa de Riscos › INCLUI refuses a save without lotação, with a bad date, and of a record
    ''' already there (same lotação, cargo, risk and date); nothing is written.
    ''' </summary>
    <Fact>
    Public Sub RiscoInclusaoRecusaFaltasDataInvalidaERepetido()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Unidades()
        Mapas.Exec("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado) VALUES ('001', 2, 1807, 'Vapor 1807', 0)")
        Mapas.Exec("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado) VALUES ('001', 1, '01', '001', 2, 1807, '2024-09-01', 0)")
        m.mnuExmOpc(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
        Dim vMsg As New List(Of String)
        Sessao.AoAbrir(Of Saude.f76MapaRiscoEditaNew)(
            Sub(e)
                e.CRTBAR1.CR_ClicaBotao(6)
                Mapas.Escolhe(e.cmdPLst(0), "01")
                Mapas.Escolhe(e.cmdPLst(3), "001")
                e.cbGrupoRisco.ListIndex = 1
                Mapas.Escolhe(e.cmdPLst(1), "1807")
                e.txeData.Text = "31/02/2024"
                e.CRTBAR1.CR_ClicaBotao(6)
                e.txeData.Text = "01/09/2024"
                e.CRTBAR1.CR_ClicaBotao(6)
                vMsg.AddRange(CRStubs.DialogAnswers.Shown)
                e.CRTBAR1.CR_ClicaBotao(7)
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(3)
        VBLibrary.VB6Methods.Unload6(f)
        Assert.Equal({"Crítica: Campo obrigatório não informado ou com valor inválido!", "Crítica: Data inválida!"}, vMsg.Take(2))
        Assert.Contains("Registro já cadastrado!", vMsg.Last())
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_LOT_CARGO_RISCO WHERE slrCodRisco = 1807")))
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
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1816', 'Urina 1816', 2, 0)")
        Mapas.Exec("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico, slePeriodExCompl) VALUES ('001', 1, '01', '001', 'X1816', 5)")
        m.mnuExmOpc(2).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaExame)().First()
        Dim vMsg As New List(Of String)
        Sessao.AoAbrir(Of Saude.f76MapaExameEdita)(
            Sub(e)
                Mapas.Escolhe(e.cmdPLst(0), "01")
                Mapas.Escolhe(e.cmdPLst(3), "001")
                e.CRTBAR1.CR_ClicaBotao(6)
                Mapas.Escolhe(e.cmdPLst(1), "X1816")
                e.cbPeriodicidade.ListIndex = 3
                e.CRTBAR1.CR_ClicaBotao(6)
                vMsg.AddRange(CRStubs.DialogAnswers.Shown)
                e.CRTBAR1.CR_ClicaBotao(7)
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(3)
        VBLibrary.VB6Methods.Unload6(f)
        Assert.Equal(2, vMsg.Count)
        Assert.Equal("Crítica: Campo obrigatório não informado ou com valor inválido!", vMsg(0))
        Assert.Contains("Registro já cadastrado!", vMsg(1))
        Assert.Equal(5, CInt(Sessao.Valor("SELECT slePeriodExCompl FROM SAU_LOT_CARGO_EXAME WHERE sleCodExameMedico = 'X1816'")))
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
        Mapas.Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado, exmSexo) VALUES ('001', 'X1852', 'Glicemia 1852', 2, 0, 3)")
        Mapas.Exec("INSERT INTO SAU_CONVOCACAO (scnCodPessoa, scnCodExameMedico, scnDataExame, scnLocalExame) VALUES (1852, 'X1852', '2024-06-11', 'Clínica')")
        m.mnuExmOpcConv(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76CEMConvocacao)().First()
        f.CRTBAR1.CR_ClicaBotao(3)
        f.CRMATR1.CR_SetPessoa(1852)
        Mapas.Escolhe(f.cmdPLst(1), "X1852")
        f.txeData.Text = "32/06/2024"
        f.CRTBAR1.CR_ClicaBotao(6)
        f.txeData.Text = "11/06/2024"
        f.CRTBAR1.CR_ClicaBotao(6)
        VBLibrary.VB6Methods.Unload6(f)
        Assert.Equal("Crítica: Data inválida! | Crítica: Registro já cadastrado!", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal("Clínica", Sessao.Valor("SELECT scnLocalExame FROM SAU_CONVOCACAO WHERE scnCodPessoa = 1852"))
    End Sub

    ''' <summary>
    ''' Controle de Vencimentos refuses to run without the evaluation form (ficha) and with a final
    ''' date before the initial one; no convocation is made.
    ''' </summary>
    <Fact>
    Public Sub VencimentosRecusaSemFichaEPeriodoInvertido()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Exec("INSERT IGNORE INTO SAU_ESTRUT_FICHA_AVAL (sfaCodEmpresa, sfaCodFicha, sfaDenomFicha) VALUES ('001', 'F18', 'Ficha 18')")
        Dim nAntes = CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_CONVOCACAO"))
        m.mnuExmOpcConv(1).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76CEMControleVenctoNew)().First()
        f.cbFilial.ListIndex = 1
        f.txeData.Text = "20/06/2024"
        f.cmdContrlVcto.PerformClick()
        Mapas.Escolhe(f.cmdPLst(4), "F18")
        f.txeDataInicio.Text = "30/06/2024"
        f.txeDataFinal.Text = "01/06/2024"
        f.cmdContrlVcto.PerformClick()
        VBLibrary.VB6Methods.Unload6(f)
        Assert.Equal("Crítica: Campo obrigatório não informado ou com valor inválido! | Crítica: A data inicial é maior que a data final!", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal(nAntes, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_CONVOCACAO")))
    End Sub

End Class

Friend Module Mapas
    ''' <summary>
    ''' No error caught (pErro) and no dialog shown since Shown was cleared.
    ''' </summary>
    Public Sub SemDialogos(ByVal pErro As String)
        Dim s As String = pErro & String.Join(" | ", CRStubs.DialogAnswers.Shown)
        Assert.True(s = "", s)
    End Sub

    ''' <summary>
    ''' An active employee of filial 1 (code pCod, matrícula pCod) in lotação pLot and cargo pCargo
    ''' since 2020.
    ''' </summary>
    Public Sub Colaborador(ByVal pCod As Integer, ByVal pLot As String, ByVal pCargo As String)
        Exec("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteCodAgrupMatr, mteCandidato, mteUltSituacao) VALUES (" & pCod & ", '001', 1, " & pCod & ", 'Colaborador " & pCod & "', 'EMP', 0, '01')")
        Exec("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa) VALUES (" & pCod & ", '01')")
        Exec("INSERT INTO PESSOA_FISICA (pfiCodPessoa, pfiDataNascim, pfiSexo) VALUES (" & pCod & ", '1980-01-01', 1)")
        Exec("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuDtInicioContrato) VALUES (" & pCod & ", '" & pLot & "', '2020-01-01')")
        Exec("INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo) VALUES (" & pCod & ", '" & pCargo & "')")
        Exec("INSERT INTO HIST_LOTACAO (hltCodPessoa, hltCodLotacao, hltDataEntrada, hltCodEmpresa, hltNroFilial, hltNroMatrExterno) VALUES (" & pCod & ", '" & pLot & "', '2020-01-01', '001', 1, " & pCod & ")")
        Exec("INSERT INTO RGL_HISTORICO_SALARIAL (CodPessoa, CodEmpresa, CodCargo, DataAlteracao) VALUES (" & pCod & ", '001', '" & pCargo & "', '2020-01-01')")
        Exec("INSERT INTO SITUACAO_PESSOA (sitCodPessoa, sitDataInicio, sitCodSituacao) VALUES (" & pCod & ", '2020-01-01', '01')")
    End Sub

    ''' <summary>
    ''' The customer id of the session (the settings file's), for the jobs behind one.
    ''' </summary>
    Public Sub Cliente(ByVal pId As String)
        GetType(CR77LibLogin.HSIS).GetField("mCustomID", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, pId)
    End Sub

    Public Sub Exec(ByVal pSQL As String)
        CR77LibLogin.HSIS.BDConexao.Execute(pSQL)
    End Sub

    ''' <summary>
    ''' Both lotações placed in filial 1's units (the seed's option 13 uses units), once.
    ''' </summary>
    Public Sub Unidades()
        Exec("INSERT IGNORE INTO SAU_LOTACAO_LOCAL (sllCodEmpresa, sllNroFilial, sllCodLotacao) VALUES ('001', 1, '01'), ('001', 1, '02')")
    End Sub

    ''' <summary>
    ''' Clicks pBotao with the pick list answering the row whose first column is pCodigo.
    ''' </summary>
    Public Sub Escolhe(ByVal pBotao As Object, ByVal pCodigo As String)
        CRPLst80.PL.AutoEscolha = Function(t As DataTable) t.Rows.IndexOf(t.Rows.Cast(Of DataRow)().FirstOrDefault(Function(r) Trim(CStr(r(0))) = pCodigo))
        Try
            pBotao.PerformClick()
        Finally
            CRPLst80.PL.AutoEscolha = Nothing
        End Try
    End Sub
End Module
