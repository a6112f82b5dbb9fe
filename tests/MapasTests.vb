Imports Xunit

''' <summary>
''' Mapas/Exames: the jobs of the risk map (this file), of the exam maps
''' (MapasTests.Exames.vb) and of the convocations (MapasTests.Convocacao.vb), driven from MDISaude's
''' menus. Test rows use codes from 18.. (risks 18xx, exams X18xx, employees 18xx).
''' </summary>
Partial Public Class MapasTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so this call runs before every Fact
    ''' in all parts of the partial class.
    ''' </summary>
    Public Sub New()
        Sessao.BaseDaClasse(Me)
    End Sub

    ''' <summary>
    ''' Mapa de Riscos › INCLUI: lotação, cargo, group, a noise risk and date picked as a user does;
    ''' the noise tab opens for the measured level, and SALVA writes the record.
    ''' </summary>
    <Fact>
    Public Sub RiscoIncluiPeloMapa()
        Dim m = Sessao.MDI()
        ' Shown is cleared first so that the later checks (SemDialogos, or the message lists) see
        ' only the dialogs raised by this test.
        CRStubs.DialogAnswers.Shown.Clear()
        ' The edit form is reached through lotações 01 and 02, so both are first placed in filial
        ' 1's units; the later tests that include or edit do the same, while the delete test does
        ' not.
        Mapas.Unidades()
        ' Risk 1801 gets srsIdRuido = 1 on the next line; that flag is what lets the noise tab's
        ' measured and tolerated levels be typed and saved.
        Executa("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado) VALUES ('001', 1, 1801, 'Ruído 1801', 0)")
        Executa("UPDATE SAU_CAD_RISCO SET srsIdRuido = 1 WHERE srsCodRisco = 1801")
        ' A heat risk whose heat/cold kind is not filled in.
        Executa("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado, srsIdCalor) VALUES ('001', 1, 1808, 'Calor 1808', 0, 1)")
        ' The first option of this menu opens f76MapaRiscoNew; the next line takes the open
        ' instance so its toolbar can be driven.
        m.mnuExmOpc(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
        Dim sErro As String = ""
        Dim bCalor As Boolean
        ' The handler is registered before INCLUI is clicked because the edit form is driven from
        ' inside it once it opens; exceptions are caught into sErro so they surface through
        ' SemDialogos after the map form is unloaded.
        Sessao.AoAbrir(Of Saude.f76MapaRiscoEditaNew)(
            Sub(e)
                Try
                    ' Each pick list is answered by code: cmdPLst(0) takes lotação 01 and
                    ' cmdPLst(3) takes cargo 001, the same keys the final query reads back.
                    Mapas.Escolhe(e.cmdPLst(0), "01")
                    Mapas.Escolhe(e.cmdPLst(3), "001")
                    e.cbGrupoRisco.ListIndex = 0
                    ' Heat risk 1808 is picked only to read whether tab 0 of SSTab3 turns on for
                    ' it; risk 1801 is then picked in its place, so 1808 is never saved.
                    Mapas.Escolhe(e.cmdPLst(1), "1808")
                    bCalor = e.SSTab3.TabEnabled(0)
                    Mapas.Escolhe(e.cmdPLst(1), "1801")
                    ' The date is typed day first: 10/01/2024 comes back as slrDataRegistro
                    ' '2024-01-10' in the final assert.
                    e.txeData.Text = "10/01/2024"
                    ' Tab 2 of SSTab1 and then tab 1 of SSTab3 must be selected before the level
                    ' boxes are filled, as a user would open them.
                    e.SSTab1.Tab = 2
                    e.SSTab3.Tab = 1
                    ' The measured level 88 is above the tolerated 85; the assert at the end reads
                    ' 88.0 from slrGerNiveisMedidos.
                    e.txFRNivMed.Text = "88"
                    e.txFRNivToler.Text = "85"
                    e.CRTBAR1.CR_ClicaBotao(SALVA)
                Catch ex As Exception
                    sErro = ex.ToString()
                End Try
            End Sub)
        ' This click opens f76MapaRiscoEditaNew, which runs the handler above; the map form is
        ' unloaded only after it returns.
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos(sErro)
        Assert.True(bCalor)
        ' The query pins every key of the new row (filial 1, lotação 01, cargo 001, group 1, risk
        ' 1801, date), so a save under any other key makes the value missing and the test fail.
        Assert.Equal(88.0, CDbl(Sessao.Valor("SELECT slrGerNiveisMedidos FROM SAU_LOT_CARGO_RISCO WHERE slrCodRisco = 1801 AND slrNroFilial = 1 AND slrCodLotacao = '01' AND slrCodCargo = '001' AND slrCodGrupoRisco = 1 AND slrDataRegistro = '2024-01-10'")))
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
        ' Risk 1807 belongs to group 2, and the row inserted next is the one the third save must
        ' collide with.
        Executa("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado) VALUES ('001', 2, 1807, 'Vapor 1807', 0)")
        ' This existing record has the date 2024-09-01, which the third save repeats as
        ' 01/09/2024.
        Executa("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado) VALUES ('001', 1, '01', '001', 2, 1807, '2024-09-01', 0)")
        m.mnuExmOpc(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
        Dim vMsg As New List(Of String)
        Sessao.AoAbrir(Of Saude.f76MapaRiscoEditaNew)(
            Sub(e)
                ' SALVA is clicked before anything is filled, to draw the first message, "Campo
                ' obrigatório não informado ou com valor inválido!".
                e.CRTBAR1.CR_ClicaBotao(SALVA)
                Mapas.Escolhe(e.cmdPLst(0), "01")
                Mapas.Escolhe(e.cmdPLst(3), "001")
                e.cbGrupoRisco.ListIndex = 1
                Mapas.Escolhe(e.cmdPLst(1), "1807")
                ' 31/02/2024 is not a real date, so the second save draws "Data inválida!" instead
                ' of writing.
                e.txeData.Text = "31/02/2024"
                e.CRTBAR1.CR_ClicaBotao(SALVA)
                ' This date equals the row inserted above for lotação 01, cargo 001, group 2 and
                ' risk 1807, so the third save draws "Registro já cadastrado!".
                e.txeData.Text = "01/09/2024"
                e.CRTBAR1.CR_ClicaBotao(SALVA)
                ' The messages are copied before CANCELA so that any dialog raised by cancelling
                ' is not part of what is checked.
                vMsg.AddRange(CRStubs.DialogAnswers.Shown)
                e.CRTBAR1.CR_ClicaBotao(CANCELA)
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        VBLibrary.VB6Methods.Unload6(f)
        ' The first two messages are compared in order; the duplicate message is checked only by
        ' containment, as the last one shown.
        Assert.Equal({"Crítica: Campo obrigatório não informado ou com valor inválido!", "Crítica: Data inválida!"}, vMsg.Take(2))
        Assert.Contains("Registro já cadastrado!", vMsg.Last())
        ' A count of 1 means that none of the three saves wrote a row beside the one inserted at
        ' the start.
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_LOT_CARGO_RISCO WHERE slrCodRisco = 1807")))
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
        Executa("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado) VALUES ('001', 1, 1803, 'Ruído 1803', 0)")
        Executa("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado) VALUES ('001', 1, '01', '001', 1, 1803, '2024-03-01', 0)")
        ' The equipment's CA number 18031 is what the asserts later expect in sreNroCaEpi, so it
        ' is carried from EQUIPAMENTO into the link row.
        Executa("INSERT INTO EQUIPAMENTO (eqiCodEmpresa, eqiCodEquipamento, eqiDenominacao, eqiTipoEquipamento, eqiNroCA, eqiEquipDescartavel) VALUES ('001', 'E1803', 'Protetor auricular', 'EPI', '18031', 0)")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmHabilitado) VALUES ('001', 'X1803', 'Audiometria 1803', 1, 0)")
        m.mnuExmOpc(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
        ' Clicking the lotação node F1@01 first expands its cargos and risks, so that the date
        ' node of risk 1803 exists to be found.
        f.TWMpRsc.ClickNode(f.TWMpRsc.Nodes("F1@01"))
        ' The date node is found by its Tag: it starts with "+" and contains "*1803%"; "" & n.Tag
        ' turns a missing Tag into an empty string so the test does not throw.
        Dim nData = f.TWMpRsc.Nodes.Cast(Of VBLibrary.VB6Node)().First(Function(n) ("" & n.Tag).StartsWith("+") AndAlso ("" & n.Tag).Contains("*1803%"))
        ' The node is made the selected item and then clicked, so that EDITA acts on this record.
        f.TWMpRsc.SelectedItem = nData
        f.TWMpRsc.ClickNode(nData)
        Dim sErro As String = ""
        Sessao.AoAbrir(Of Saude.f76MapaRiscoEditaNew)(
            Sub(e)
                Try
                    ' The equipment form opens from cmdInclui on tab 13, so its handler is
                    ' registered before that click and picks E1803 before saving.
                    Sessao.AoAbrir(Of Saude.f76MapaRiscoEquip)(
                        Sub(q)
                            Mapas.Escolhe(q.cmdPlst(1), "E1803")
                            q.CRTBAR1.CR_ClicaBotao(SALVA)
                        End Sub)
                    e.SSTab1.Tab = 13
                    e.cmdInclui.PerformClick()
                    ' The exams tab is hidden by Form_Load; shown here to reach its handler.
                    e.SSTab1.TabVisible(14) = True
                    e.SSTab1.Tab = 14
                    ' With tab 14 shown and selected, cmdIncluiExame's pick list is answered with
                    ' exam X1803.
                    Mapas.Escolhe(e.cmdIncluiExame, "X1803")
                    e.SSTab1.Tab = 12
                    ' Tab 12 holds the observation; "Caldeiraria" is saved and then expected both
                    ' on cargo 001 and on the copy made for cargo 002.
                    e.txObserv.Text = "Caldeiraria"
                    e.CRTBAR1.CR_ClicaBotao(SALVA)
                    ' cmdPLst(4) picks the target cargo 002, and the new date 05/03/2024 becomes
                    ' '2024-03-05' on the copied record.
                    Mapas.Escolhe(e.cmdPLst(4), "002")
                    e.txeDataRegNovo.Text = "05/03/2024"
                    ' The copy runs after SALVA, so what it copies already holds the new
                    ' observation, EPI and exam; the asserts count one equipment row and one exam
                    ' row for cargo 002.
                    e.cmdConfirmaGeral.PerformClick()
                Catch ex As Exception
                    sErro = ex.ToString()
                End Try
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(EDITA)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos(sErro)
        Assert.Equal("Caldeiraria", Sessao.Valor("SELECT slrGerObservacao FROM SAU_LOT_CARGO_RISCO WHERE slrCodRisco = 1803 AND slrCodCargo = '001'"))
        Assert.Equal("18031", Sessao.Valor("SELECT sreNroCaEpi FROM SAU_LOT_CARGO_RISCO_EQUIP WHERE sreCodRisco = 1803 AND sreCodCargo = '001' AND sreCodEquipamento = 'E1803'"))
        Assert.Equal("Caldeiraria", Sessao.Valor("SELECT slrGerObservacao FROM SAU_LOT_CARGO_RISCO WHERE slrCodRisco = 1803 AND slrCodCargo = '002' AND slrDataRegistro = '2024-03-05'"))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_LOT_CARGO_RISCO_EQUIP WHERE sreCodRisco = 1803 AND sreCodCargo = '002'")))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_LOT_CARGO_RISCO_EXAME WHERE sreCodRisco = 1803 AND sreCodCargo = '002'")))
    End Sub

    ''' <summary>
    ''' Mapa de Riscos › EDITA: an EPI spread over the lotações of the GHE stops at one that has it
    ''' already ("Registro já cadastrado"); the edit then still saves to the record on screen.
    ''' </summary>
    <Fact>
    Public Sub RiscoEquipamentoNoGheRecusadoMantemORegistro()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Mapas.Unidades()
        ' GHE 18G1 joins lotações 01 and 02, so an EPI added on one is spread to the other lotação
        ' of the group.
        Executa("INSERT INTO GSE_LOTACAO (CodEmpresa, CodGSE, Denominacao) VALUES ('001', '18G1', 'GHE 18')")
        Executa("INSERT INTO GSE_LOTACAO_VINC (CodEmpresa, CodGSE, CodLotacao) VALUES ('001', '18G1', '01'), ('001', '18G1', '02')")
        Executa("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado) VALUES ('001', 1, 1810, 'Ruído 1810', 0)")
        Executa("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado) VALUES ('001', 1, '01', '001', 1, 1810, '2024-06-01', 0), ('001', 1, '02', '001', 1, 1810, '2024-06-01', 0)")
        Executa("INSERT INTO EQUIPAMENTO (eqiCodEmpresa, eqiCodEquipamento, eqiDenominacao, eqiTipoEquipamento, eqiNroCA, eqiEquipDescartavel) VALUES ('001', 'E1810', 'Abafador', 'EPI', '18101', 0)")
        ' Lotação 02 already has E1810, which is where the spread meets "Registro já cadastrado".
        Executa("INSERT INTO SAU_LOT_CARGO_RISCO_EQUIP (sreCodEmpresa, sreNroFilial, sreCodLotacao, sreCodCargo, sreCodGrupoRisco, sreCodRisco, sreDataRegistro, sreCodEquipamento) VALUES ('001', 1, '02', '001', 1, 1810, '2024-06-01', 'E1810')")
        m.mnuExmOpc(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
        f.TWMpRsc.ClickNode(f.TWMpRsc.Nodes("F1@01"))
        Dim nData = f.TWMpRsc.Nodes.Cast(Of VBLibrary.VB6Node)().First(Function(n) ("" & n.Tag).StartsWith("+") AndAlso ("" & n.Tag).Contains("*1810%"))
        f.TWMpRsc.SelectedItem = nData
        f.TWMpRsc.ClickNode(nData)
        Dim sErro As String = ""
        Sessao.AoAbrir(Of Saude.f76MapaRiscoEditaNew)(
            Sub(e)
                Try
                    Sessao.AoAbrir(Of Saude.f76MapaRiscoEquip)(
                        Sub(q)
                            Mapas.Escolhe(q.cmdPlst(1), "E1810")
                            q.CRTBAR1.CR_ClicaBotao(SALVA)
                        End Sub)
                    e.SSTab1.Tab = 13
                    ' Answer 6 is queued for the prompt raised by cmdInclui; the message shown and
                    ' the single equipment row on lotação 01 are checked at the end.
                    CRStubs.DialogAnswers.Queue.Enqueue(6)
                    e.cmdInclui.PerformClick()
                    e.SSTab1.Tab = 12
                    e.txObserv.Text = "Prensas"
                    ' Answer 7 is queued for the prompt raised by SALVA; the final assert finds
                    ' "Prensas" on lotação 01 only and not on lotação 02.
                    CRStubs.DialogAnswers.Queue.Enqueue(7)
                    e.CRTBAR1.CR_ClicaBotao(SALVA)
                Catch ex As Exception
                    sErro = ex.ToString()
                End Try
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(EDITA)
        VBLibrary.VB6Methods.Unload6(f)
        ' Dialogs are expected here, so only sErro is checked as empty instead of calling
        ' SemDialogos.
        Assert.Equal("", sErro)
        Assert.Contains("Registro já cadastrado", Sessao.Vistos())
        ' Lotação 01 must hold exactly one row for risk 1810 with the EPI, even though the spread
        ' to lotação 02 was refused.
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_LOT_CARGO_RISCO_EQUIP WHERE sreCodRisco = 1810 AND sreCodLotacao = '01'")))
        ' GROUP_CONCAT yields "01" only when lotação 01 alone carries the new observation; "01,02"
        ' would mean the save also reached lotação 02.
        Assert.Equal("01", Sessao.Valor("SELECT GROUP_CONCAT(slrCodLotacao) FROM SAU_LOT_CARGO_RISCO WHERE slrCodRisco = 1810 AND slrGerObservacao = 'Prensas'"))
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
        Executa("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado) VALUES ('001', 4, 1804, 'Postura 1804', 0)")
        Executa("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado) VALUES ('001', 1, '02', '002', 4, 1804, '2024-04-01', 0)")
        Executa("INSERT INTO EQUIPAMENTO (eqiCodEmpresa, eqiCodEquipamento, eqiDenominacao, eqiTipoEquipamento, eqiNroCA, eqiEquipDescartavel) VALUES ('001', 'E1804', 'Cinta lombar', 'EPI', '18041', 0)")
        m.mnuExmOpc(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
        ' Lotação 02 is opened here because the risk record of this test is for lotação 02, cargo
        ' 002.
        f.TWMpRsc.ClickNode(f.TWMpRsc.Nodes("F1@02"))
        Dim nData = f.TWMpRsc.Nodes.Cast(Of VBLibrary.VB6Node)().First(Function(n) ("" & n.Tag).StartsWith("+") AndAlso ("" & n.Tag).Contains("*1804%"))
        f.TWMpRsc.SelectedItem = nData
        f.TWMpRsc.ClickNode(nData)
        Dim sErro As String = ""
        Sessao.AoAbrir(Of Saude.f76MapaRiscoEditaNew)(
            Sub(e)
                ' The individual form opens from cmdMapaRiscoIndiv inside the edit form, so both
                ' handlers are registered, one inside the other, before the buttons that open them
                ' are clicked.
                Sessao.AoAbrir(Of Saude.f77MapaRiscoIndivEditaNew)(
                    Sub(i)
                        Try
                            i.CRTBAR1.CR_ClicaBotao(INCLUI)
                            ' Employee 2 is set on the matrícula control, and the saved row is
                            ' then found in SAU_LOT_CARGO_RISCO_PESS under slrCodPessoa = 2.
                            i.CRMATR1.CR_SetPessoa(2)
                            i.SSTab1.Tab = 12
                            i.txObserv.Text = "Trabalha sentado"
                            i.CRTBAR1.CR_ClicaBotao(SALVA)
                            ' After the save the tree has a node keyed "P2" for that employee; it
                            ' is selected and clicked so that EDITA acts on the person's record.
                            Dim nPes = i.TWMpRsc.Nodes("P2")
                            i.TWMpRsc.SelectedItem = nPes
                            i.TWMpRsc.ClickNode(nPes)
                            i.CRTBAR1.CR_ClicaBotao(EDITA)
                            ' Registered before tab 13's cmdInclui, which opens
                            ' f76MapaRiscoEquipIndiv; E1804's CA number 18041 is expected in the
                            ' person's equipment row.
                            Sessao.AoAbrir(Of Saude.f76MapaRiscoEquipIndiv)(
                                Sub(q)
                                    Mapas.Escolhe(q.cmdPlst(1), "E1804")
                                    q.CRTBAR1.CR_ClicaBotao(SALVA)
                                End Sub)
                            i.SSTab1.Tab = 13
                            i.cmdInclui.PerformClick()
                        Catch ex As Exception
                            sErro = ex.ToString()
                        End Try
                    End Sub)
                ' This click opens the individual form and so runs the handler above; it has no
                ' Try of its own, so the individual handler catches its own errors.
                e.cmdMapaRiscoIndiv.PerformClick()
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(EDITA)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos(sErro)
        Assert.Equal("Trabalha sentado", Sessao.Valor("SELECT slrGerObservacao FROM SAU_LOT_CARGO_RISCO_PESS WHERE slrCodRisco = 1804 AND slrCodPessoa = 2 AND slrCodCargo = '002'"))
        Assert.Equal("18041", Sessao.Valor("SELECT sreNroCaEpi FROM SAU_LOT_CARGO_RISCO_EQUIP_PESS WHERE sreCodRisco = 1804 AND sreCodPessoa = 2 AND sreCodEquipamento = 'E1804'"))
    End Sub

    ''' <summary>
    ''' Mapa de Riscos: a department opens its cargos and risks; a date node selects the record
    ''' and EXCLUI, confirmed, deletes it.
    ''' </summary>
    <Fact>
    Public Sub RiscoExcluiPeloMapa()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Executa("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado) VALUES ('001', 1, 1802, 'Ruído 1802', 0)")
        ' The record sits on lotação 02, cargo 002, so node F1@02 is expanded to reach its date
        ' node.
        Executa("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado) VALUES ('001', 1, '02', '002', 1, 1802, '2024-02-01', 0)")
        m.mnuExmOpc(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
        f.TWMpRsc.ClickNode(f.TWMpRsc.Nodes("F1@02"))
        Dim nData = f.TWMpRsc.Nodes.Cast(Of VBLibrary.VB6Node)().First(Function(n) ("" & n.Tag).StartsWith("+") AndAlso ("" & n.Tag).Contains("*1802%"))
        f.TWMpRsc.SelectedItem = nData
        f.TWMpRsc.ClickNode(nData)
        ' One answer is queued for the confirmation that EXCLUI raises; the count of 0 afterwards
        ' shows that it confirmed.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        VBLibrary.VB6Methods.Unload6(f)
        ' Joining all dialogs shown and comparing with a single message proves that the
        ' confirmation was the only one.
        Assert.Equal("Confirmação: Confirma a exclusão?", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_LOT_CARGO_RISCO WHERE slrCodRisco = 1802")))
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
        ' The toolbar's IMPRIME opens f76MapaRiscoImprime, whose own IMPRIME then sends the report
        ' request.
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim p = Application.OpenForms.OfType(Of Saude.f76MapaRiscoImprime)().First()
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
        Mapas.SemDialogos("")
        ' The report manager keeps the path of the last file it wrote; the test reads it for the
        ' report name and the selection formula limited to company '001'.
        Dim s = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        Assert.Contains("romprs", s)
        Assert.Contains("{SAU_LOT_CARGO_RISCO.slrCodEmpresa} = '001'", s)
    End Sub

    ''' <summary>
    ''' Mapa de Riscos › [Verificação Mapa Riscos] (CST0080): lists the employees whose
    ''' lotação/cargo has no risk map and asks for report rovrmr.
    ''' </summary>
    <Fact>
    Public Sub RiscoVerificacaoListaQuemNaoTemMapa()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        ' Cargo 018 has no risk map, and cargo 019 gets one on lotação 01 below, so only employee
        ' 1818 should be listed.
        Executa("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '018', 'Soldador 18', 0), ('001', '019', 'Pintor 19', 0)")
        Mapas.Colaborador(1818, "02", "018")
        Mapas.Colaborador(1819, "01", "019")
        Executa("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado) VALUES ('001', 2, 1805, 'Tinta 1805', 0)")
        Executa("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado) VALUES ('001', 1, '01', '019', 2, 1805, '2024-05-01', 0)")
        ' The client code is switched so the verification button applies; Finally puts back "0",
        ' so that a failing click does not leave the setting for later tests.
        Sessao.Cliente("CST0080")
        Try
            m.mnuExmOpc(0).PerformClick()
            Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
            f.cmdAusenciaMapaRiscos.PerformClick()
            Dim p = Application.OpenForms.OfType(Of Saude.f77AusenciaMapaRiscosImprime)().First()
            ' This button is clicked on the print form before IMPRIME sends the report.
            p.cmdSelTpPess.PerformClick()
            p.CRTBAR1.CR_ClicaBotao(IMPRIME)
            VBLibrary.VB6Methods.Unload6(p)
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            Sessao.Cliente("0")
        End Try
        Mapas.SemDialogos("")
        Assert.Contains("rovrmr", IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo))
        ' The listing is read from SAU_CONS_RISCOS: 1818 at 02/018 has a row with its cargo name,
        ' and 1819 at 01/019, covered by risk 1805, has none.
        Assert.Equal("Soldador 18", Sessao.Valor("SELECT NomeCargo FROM SAU_CONS_RISCOS WHERE CodPessoa = 1818 AND CodLotacao = '02' AND CodCargo = '018'"))
        Assert.Null(Sessao.Valor("SELECT CodPessoa FROM SAU_CONS_RISCOS WHERE CodPessoa = 1819"))
    End Sub

    ''' <summary>
    ''' Mapa de Riscos › [Relatório de Inconsistências] for a month, with the cargo out of the
    ''' environment code (the seed's option 15 = 1) and in it (2): an employee whose lotação/cargo
    ''' has no current risk is listed, one whose lotação/cargo has is not; maprisc_o is asked for.
    ''' An employee of a second company checked in the list is checked against that company's
    ''' environments: the current company's environment of the same lotação/cargo does not count.
    ''' </summary>
    <Fact>
    Public Sub RiscoInconsistenciasDoMes()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Executa("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '020', 'Torneiro 20', 0), ('001', '021', 'Fresador 21', 0)")
        Mapas.Colaborador(1820, "02", "020")
        Mapas.Colaborador(1821, "01", "021")
        ' A second company is made and employee 1824 is moved to it in the three tables the next
        ' lines update, keeping lotação 02 and cargo 020, which have a risk in company '001' only.
        Executa("INSERT INTO EMPRESA (empCodEmpresa, empRazaoSocial) VALUES ('002', 'Empresa Dois')")
        Mapas.Colaborador(1824, "02", "020")
        Executa("UPDATE MATRICULA_EXTERNA SET mteCodEmpresa = '002' WHERE mteCodPessoa = 1824")
        Executa("UPDATE HIST_LOTACAO SET hltCodEmpresa = '002' WHERE hltCodPessoa = 1824")
        Executa("UPDATE RGL_HISTORICO_SALARIAL SET CodEmpresa = '002' WHERE CodPessoa = 1824")
        Executa("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado, srsCodAgente) VALUES ('001', 5, 1806, 'Torno 1806', 0, '05.01.001')")
        ' Risk 1806 covers lotação 02 with cargo 020, so employee 1820 must be absent and employee
        ' 1821 at 01/021 listed.
        Executa("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado, slrGerRiscoIntESocial) VALUES ('001', 1, '02', '020', 5, 1806, '2024-04-01', 0, 0)")
        ' The same report runs once with option 15 set to 1 and once set to 2; the asserts are the
        ' same for both values.
        For Each sOpcao In {"1", "2"}
            ' The Finally below sets option 15 back to 1 after each pass, so the second pass and
            ' later tests start from the same value.
            Executa("UPDATE SIS_MODULO_OPCAO SET Valor = '" & sOpcao & "' WHERE NroModulo = 7 AND NroOpcao = 15")
            Try
                m.mnuExmOpc(0).PerformClick()
                Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
                f.cmdInconsistencia.PerformClick()
                Dim p = Application.OpenForms.OfType(Of Saude.f77MapaRiscoIncons)().First()
                ' The first two entries of lstDados(0) are selected, which takes in the second
                ' company beside the current one.
                p.lstDados(0).Selected(0) = True
                p.lstDados(0).Selected(1) = True
                ' The month is typed as year/month; 2024/05 is after every placement and risk date
                ' seeded, which are all in 2020 or April 2024.
                p.mskData.Text = "2024/05"
                p.CRTBAR1.CR_ClicaBotao(IMPRIME)
                VBLibrary.VB6Methods.Unload6(p)
                VBLibrary.VB6Methods.Unload6(f)
            Finally
                Executa("UPDATE SIS_MODULO_OPCAO SET Valor = '1' WHERE NroModulo = 7 AND NroOpcao = 15")
            End Try
            Mapas.SemDialogos("")
            Assert.Contains("maprisc_o", IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo))
            Assert.Equal("021", Sessao.Valor("SELECT CodCargoMp FROM SAU_CONSIST_MAPA_RISCO WHERE CodPessoa = 1821"))
            Assert.Null(Sessao.Valor("SELECT CodPessoa FROM SAU_CONSIST_MAPA_RISCO WHERE CodPessoa = 1820"))
            ' Employee 1824 is listed with cargo 020 although 02/020 has a risk in company '001',
            ' because that company's environment does not count for an employee of company '002'.
            Assert.Equal("020", Sessao.Valor("SELECT CodCargoMp FROM SAU_CONSIST_MAPA_RISCO WHERE CodPessoa = 1824 AND CodEmpresa = '001'"))
        Next
    End Sub

    ''' <summary>
    ''' Mapa de Riscos › [Relatório de Inconsistências], with the cargo in the environment code: an
    ''' employee hired in the month, into a lotação/cargo that has its risk, is checked from the
    ''' placement of the hiring and not listed; one whose lotação changes on day 10 and cargo on day
    ''' 20 is listed for days 10-19, the new lotação with the old cargo, which alone has no risk.
    ''' </summary>
    <Fact>
    Public Sub RiscoInconsistenciasAdmitidoNoMes()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        Executa("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '023', 'Ajustador 23', 0)")
        Mapas.Colaborador(1823, "01", "023")
        ' Contract, lotação and cargo history all start on 2024-05-10, inside the month checked,
        ' so the check must begin from the placement of the hiring.
        Executa("UPDATE PESSOA_FUNC SET pfuDtInicioContrato = '2024-05-10' WHERE pfuCodPessoa = 1823")
        Executa("UPDATE HIST_LOTACAO SET hltDataEntrada = '2024-05-10' WHERE hltCodPessoa = 1823")
        Executa("UPDATE RGL_HISTORICO_SALARIAL SET DataAlteracao = '2024-05-10' WHERE CodPessoa = 1823")
        Executa("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado, srsCodAgente) VALUES ('001', 5, 1811, 'Esmeril 1811', 0, '05.01.001')")
        Executa("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado, slrGerRiscoIntESocial) VALUES ('001', 1, '01', '023', 5, 1811, '2024-04-01', 0, 0)")
        ' In lotação 02 and cargo 024 until lotação 01 on May 10 and cargo 023 on May 20; 02/024 and
        ' 01/023 have the risk, 01/024 has none.
        Mapas.Colaborador(1825, "01", "023")
        ' The first placement of 1825 becomes lotação 02 from 2020, and the next insert adds
        ' lotação 01 from 2024-05-10.
        Executa("UPDATE HIST_LOTACAO SET hltCodLotacao = '02' WHERE hltCodPessoa = 1825")
        Executa("INSERT INTO HIST_LOTACAO (hltCodPessoa, hltCodLotacao, hltDataEntrada, hltCodEmpresa, hltNroFilial, hltNroMatrExterno) VALUES (1825, '01', '2024-05-10', '001', 1, 1825)")
        ' The first cargo becomes 024, and the next insert adds cargo 023 from 2024-05-20: May 1-9
        ' is 02/024, May 10-19 is 01/024 and May 20 onward is 01/023.
        Executa("UPDATE RGL_HISTORICO_SALARIAL SET CodCargo = '024' WHERE CodPessoa = 1825")
        Executa("INSERT INTO RGL_HISTORICO_SALARIAL (CodPessoa, CodEmpresa, CodCargo, DataAlteracao) VALUES (1825, '001', '023', '2024-05-20')")
        ' 02/024 gets risk 1811, and 01/023 has it from the earlier insert, so only the middle
        ' stretch, 01/024, has no risk.
        Executa("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado, slrGerRiscoIntESocial) VALUES ('001', 1, '02', '024', 5, 1811, '2024-04-01', 0, 0)")
        ' Option 15 set to 2 puts the cargo in the environment code, so the cargo change on May 20
        ' is a change of environment.
        Executa("UPDATE SIS_MODULO_OPCAO SET Valor = '2' WHERE NroModulo = 7 AND NroOpcao = 15")
        Try
            m.mnuExmOpc(0).PerformClick()
            Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
            f.cmdInconsistencia.PerformClick()
            Dim p = Application.OpenForms.OfType(Of Saude.f77MapaRiscoIncons)().First()
            p.lstDados(0).Selected(0) = True
            ' Each entry of lstDados(5) is set, selected when its text starts with "023" and
            ' cleared otherwise.
            For i As Integer = 0 To p.lstDados(5).ListCount - 1
                p.lstDados(5).Selected(i) = p.lstDados(5).List(i).StartsWith("023")
            Next
            p.mskData.Text = "2024/05"
            p.CRTBAR1.CR_ClicaBotao(IMPRIME)
            VBLibrary.VB6Methods.Unload6(p)
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            Executa("UPDATE SIS_MODULO_OPCAO SET Valor = '1' WHERE NroModulo = 7 AND NroOpcao = 15")
        End Try
        Mapas.SemDialogos("")
        Assert.Null(Sessao.Valor("SELECT CodPessoa FROM SAU_CONSIST_MAPA_RISCO WHERE CodPessoa = 1823"))
        ' COALESCE turns "no rows" into "", so the assert fails in the same way whether 1825 is
        ' missing or listed with other pairs; only the single pair "01/024" passes.
        Assert.Equal("01/024", Sessao.Valor("SELECT COALESCE(GROUP_CONCAT(CONCAT(CodLotacaoMp, '/', CodCargoMp)), '') FROM SAU_CONSIST_MAPA_RISCO WHERE CodPessoa = 1825"))
    End Sub

    ''' <summary>
    ''' Mapa de Riscos › [Relatório de Inconsistências] with the cargo in the environment code: a
    ''' risk of branch 0 and cargo "0" becomes one environment per branch and each of that branch's
    ''' cargos (branch 1 holds more cargos than branch 2).
    ''' </summary>
    <Fact>
    Public Sub RiscoInconsistenciasFilialZeroAbreCadaFilial()
        Dim m = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        ' INSERT IGNORE adds filial 2 only if it is not there already.
        Executa("INSERT IGNORE INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('001', 2, 'Filial 2', 0)")
        Executa("INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, Habilitado) VALUES ('001', '022', 'Caldeireiro 22', 0)")
        Mapas.Colaborador(1822, "02", "022")
        ' Employee 1822 is moved to filial 2 in the matrícula and lotação history, giving branch 2
        ' a cargo, 022, on lotação 02.
        Executa("UPDATE MATRICULA_EXTERNA SET mteNroFilial = 2 WHERE mteCodPessoa = 1822")
        Executa("UPDATE HIST_LOTACAO SET hltNroFilial = 2 WHERE hltCodPessoa = 1822")
        Executa("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado, srsCodAgente) VALUES ('001', 5, 1809, 'Prensa 1809', 0, '05.01.001')")
        ' Branch 0 with cargo "0" is the record that the report must open into one environment per
        ' branch and per cargo of that branch.
        Executa("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado, slrGerRiscoIntESocial) VALUES ('001', 0, '02', '0', 5, 1809, '2024-04-01', 0, 0)")
        Executa("UPDATE SIS_MODULO_OPCAO SET Valor = '2' WHERE NroModulo = 7 AND NroOpcao = 15")
        Try
            m.mnuExmOpc(0).PerformClick()
            Dim f = Application.OpenForms.OfType(Of Saude.f76MapaRiscoNew)().First()
            f.cmdInconsistencia.PerformClick()
            Dim p = Application.OpenForms.OfType(Of Saude.f77MapaRiscoIncons)().First()
            p.lstDados(0).Selected(0) = True
            p.mskData.Text = "2024/05"
            p.CRTBAR1.CR_ClicaBotao(IMPRIME)
            VBLibrary.VB6Methods.Unload6(p)
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            Executa("UPDATE SIS_MODULO_OPCAO SET Valor = '1' WHERE NroModulo = 7 AND NroOpcao = 15")
        End Try
        Mapas.SemDialogos("")
        ' Three environment codes are expected, two for branch 1's cargos and one for branch 2's
        ' cargo 022; a count of 3 means each was written for risk 1809.
        Assert.Equal(3L, CLng(Sessao.Valor("SELECT COUNT(*) FROM ESO_SAU_LOT_CARGO_RISCO WHERE emrCodRisco = 1809 AND emrCodAmbiente IN ('000102_001', '000102_002', '000202_022')")))
        ' No environment row of risk 1809 may be left with an empty or null cargo after the
        ' expansion.
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM ESO_SAU_LOT_CARGO_RISCO WHERE emrCodRisco = 1809 AND (emrCodCargo IS NULL OR emrCodCargo = '')")))
    End Sub
End Class

Friend Module Mapas
    ''' <summary>
    ''' No error caught (pErro) and no dialog shown since Shown was cleared.
    ''' </summary>
    Public Sub SemDialogos(ByVal pErro As String)
        ' The caught error and every dialog are joined into one string, which is also the assert's
        ' message; with pErro "" and one dialog "Crítica: X", the test fails showing "Crítica: X".
        Dim s As String = pErro & String.Join(" | ", CRStubs.DialogAnswers.Shown)
        Assert.True(s = "", s)
    End Sub

    ''' <summary>
    ''' An active employee of filial 1 (code pCod, matrícula pCod) in lotação pLot and cargo pCargo
    ''' since 2020.
    ''' </summary>
    Public Sub Colaborador(ByVal pCod As Integer, ByVal pLot As String, ByVal pCargo As String)
        ' pCod is used both as the person code and as the matrícula; every row is for company
        ' '001', filial 1, with 2020-01-01 as the start of contract, lotação, cargo and situation.
        Executa("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteCodAgrupMatr, mteCandidato, mteUltSituacao) VALUES (" & pCod & ", '001', 1, " & pCod & ", 'Colaborador " & pCod & "', 'EMP', 0, '1')")
        Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa) VALUES (" & pCod & ", '01')")
        Executa("INSERT INTO PESSOA_FISICA (pfiCodPessoa, pfiDataNascim, pfiSexo) VALUES (" & pCod & ", '1980-01-01', 1)")
        ' The lotação is written in PESSOA_FUNC and in HIST_LOTACAO, and the cargo in
        ' PESSOA_FIS_FUNC and in RGL_HISTORICO_SALARIAL, so tests that move a person must update
        ' the history tables themselves, as the inconsistency tests do.
        Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuDtInicioContrato) VALUES (" & pCod & ", '" & pLot & "', '2020-01-01')")
        Executa("INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo) VALUES (" & pCod & ", '" & pCargo & "')")
        Executa("INSERT INTO HIST_LOTACAO (hltCodPessoa, hltCodLotacao, hltDataEntrada, hltCodEmpresa, hltNroFilial, hltNroMatrExterno) VALUES (" & pCod & ", '" & pLot & "', '2020-01-01', '001', 1, " & pCod & ")")
        Executa("INSERT INTO RGL_HISTORICO_SALARIAL (CodPessoa, CodEmpresa, CodCargo, DataAlteracao) VALUES (" & pCod & ", '001', '" & pCargo & "', '2020-01-01')")
        Executa("INSERT INTO SITUACAO_PESSOA (sitCodPessoa, sitDataInicio, sitCodSituacao) VALUES (" & pCod & ", '2020-01-01', '1')")
    End Sub

    ''' <summary>
    ''' Both lotações placed in filial 1's units (the seed's option 13 uses units), once.
    ''' </summary>
    Public Sub Unidades()
        ' INSERT IGNORE lets several tests call this on the same database without the second call
        ' failing on rows already there.
        Executa("INSERT IGNORE INTO SAU_LOTACAO_LOCAL (sllCodEmpresa, sllNroFilial, sllCodLotacao) VALUES ('001', 1, '01'), ('001', 1, '02')")
    End Sub

    ''' <summary>
    ''' Clicks pBotao with the pick list answering the row whose first column is pCodigo.
    ''' </summary>
    Public Sub Escolhe(ByVal pBotao As Object, ByVal pCodigo As String)
        ' The pick list is answered with the index of the first row whose trimmed first column
        ' equals pCodigo, so codes padded with spaces in the table still match.
        CRPLst80.PL.AutoEscolha = Function(t As DataTable) t.Rows.IndexOf(t.Rows.Cast(Of DataRow)().FirstOrDefault(Function(r) Trim(CStr(r(0))) = pCodigo))
        Try
            pBotao.PerformClick()
        Finally
            ' AutoEscolha is reset in Finally so that a later pick list, even after a failed
            ' click, is not answered with this code.
            CRPLst80.PL.AutoEscolha = Nothing
        End Try
    End Sub
End Module
