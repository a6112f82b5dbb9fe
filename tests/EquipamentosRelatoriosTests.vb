Imports Xunit

''' <summary>
''' Equipamentos (EPI deliveries, EPI and EPC maps), Primeiros Socorros and Relatórios, each job
''' run from its menu entry. Test rows use codes with 21 (equipment E21xx/C21xx, material 21xx).
''' </summary>
Public Class EquipamentosRelatoriosTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance for each test and calls Dispose after each one, so every test
    ''' starts from BaseDaClasse and ends with the deletes below.
    ''' </summary>
    Public Sub New()
        Sessao.BaseDaClasse(Me)
    End Sub


    ''' <summary>
    ''' Takes the rows of these tests out again, so that other tests' lists and counts (units,
    ''' EPI maps and deliveries, absences, evaluations, exams) stay as the seed has them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Each statement matches only the rows these tests add (codes with 21, the parameter 2050,
        ' the kit name, the 2021 absence, the 2024-01-01 risk), so Dispose can run after any
        ' single test; detail rows are deleted before their group, header or question rows, and
        ' the unit delete removes every unit row of company 001, filial 1, including those added
        ' with INSERT IGNORE.
        For Each sSQL As String In {
            "DELETE FROM EQUIPAMENTO WHERE eqiCodEquipamento LIKE 'E21%' OR eqiCodEquipamento = 'C2101'",
            "DELETE FROM SAU_LOT_CARGO_EPI WHERE lciCodEquipamento LIKE 'E21%'",
            "DELETE FROM EQUIPAMENTO_PESSOA WHERE eqpCodEquipamento LIKE 'E21%'",
            "DELETE FROM EQUIP_VENC WHERE eqvCodEquipamento LIKE 'E21%'",
            "DELETE FROM SAU_LOT_CARGO_RISCO_EQUIP WHERE sreCodEquipamento LIKE 'E21%'",
            "DELETE FROM SAU_LOT_CARGO_RISCO WHERE slrCodRisco = 21 AND slrDataRegistro = '2024-01-01'",
            "DELETE FROM SAU_LOTACAO_LOCAL WHERE sllCodEmpresa = '001' AND sllNroFilial = 1",
            "DELETE FROM SIS_PARAMETRO WHERE CodEmpresa = '001' AND NroFilial = 0 AND CodParametro = '2050'",
            "DELETE FROM DOCUMENTO_DETALHE WHERE CodGrupo = 'G21'",
            "DELETE FROM DOCUMENTO_GRUPO WHERE CodGrupo = 'G21'",
            "DELETE FROM SAU_LOT_EPC WHERE lcpCodEquipamento = 'C2101'",
            "DELETE FROM SAU_LOT_EPC_HIST WHERE lemCodEquipamento = 'C2101'",
            "DELETE FROM SAU_LOT_EPC_VENC WHERE levCodEquipamento = 'C2101'",
            "DELETE FROM SAU_MEDICAMENTO WHERE mdcCodMedicamento IN (2101, 2121)",
            "DELETE FROM SAU_MEDICAM_FARMACIA WHERE smfCodMedicamento IN (2101, 2121)",
            "DELETE FROM SAU_MEDICAMENTO_MOVIM WHERE mmvCodMedicamento = 2101",
            "DELETE FROM SAU_LOCAL_MEDICAMENTO WHERE slmDenominacao = 'Kit da producao'",
            "DELETE FROM HIST_AFASTAMENTO WHERE hafCodPessoa = 1 AND hafDataInicioAfast = '2021-03-01'",
            "DELETE FROM SAU_CONVOCACAO WHERE scnCodExameMedico = 'X21'",
            "DELETE FROM EXAME_MEDICO WHERE exmCodExameMedico IN ('X21', 'X22')",
            "DELETE FROM RELDOC_DETAL WHERE rldCodIdent = 'SAU21'",
            "DELETE FROM RELDOC_HEADER WHERE rlhCodident = 'SAU21'",
            "DELETE FROM SAU_AVALIACAO_QUISITOS WHERE saqCodQuesito IN ('Q21', 'Q22')",
            "DELETE FROM SAU_AVALIACAO WHERE savCodFicha = 'F21'",
            "DELETE FROM SAU_ESTRUT_FICHA_AVAL WHERE sfaCodFicha = 'F21'",
            "DELETE FROM SAU_QUESITOS WHERE sqsCodQuisito IN ('Q21', 'Q22')",
            "DELETE FROM SAU_TITCOL WHERE sttTipoQuestao = 2101",
            "DELETE FROM SAU_TPQUESTAO WHERE stqTipoQuestao IN (2101, 2102)"}
            ' A statement that matches no row deletes nothing, so this loop runs the same way
            ' whichever test came before it.
            Executa(sSQL)
        Next
    End Sub

    ' ---- Equipamentos por Colaborador ---------------------------------------------------------

    <Fact>
    Public Sub EntregaDeEpiSugeridaPeloMapaDeEpiExigeDataEExclui()
        Dim m = Sessao.MDI()
        ' E2111 has validity 6 with type 2, and the map row links it to lotação 02, cargo 002, so
        ' person 2 (that lotação and cargo) gets it as a suggestion even with no delivery.
        Executa("INSERT INTO EQUIPAMENTO (eqiCodEmpresa, eqiCodEquipamento, eqiDenominacao, eqiTipoEquipamento, eqiNroCA, eqiEquipDescartavel, eqiValidadeEquipamento, eqiTpValidade) VALUES ('001', 'E2111', 'Luva 21', 'EPI', '2111', 0, 6, 2)")
        Executa("INSERT INTO SAU_LOT_CARGO_EPI (lciCodEmpresa, lciNroFilial, lciCodLotacao, lciCodCargo, lciCodEquipamento) VALUES ('001', 1, '02', '002', 'E2111')")
        Dim f = Tela(Of Saude.f76EquipSegPessoaCadastro)(Sub() m.mnuEquipOpc(0).PerformClick())
        f.CRMATR1.CR_SetPessoa(2)
        Dim iLinha As Integer = Linha(f.grEquip, 0, "E2111")
        ' Column 4 shows where the suggestion came from and column 5 its status; with no delivery
        ' yet the status is "Ausente".
        Assert.Equal("Mapa|Ausente", f.grEquip.TextMatrix(iLinha, 4) & "|" & f.grEquip.TextMatrix(iLinha, 5))

        ' Two months back stays inside the 6-month validity, so once this delivery is saved the
        ' status turns to "OK".
        Dim sEntrega As String = Today.AddMonths(-2).ToString("dd/MM/yyyy")
        ' Clica selects the suggested row, so the editor opened by Include starts from equipment
        ' E2111.
        Clica(f.grEquip, iLinha)
        ' Closing the editor by its window, not by Save, records nothing.
        Sessao.AoAbrir(Of Saude.f76EquipSegPessoaEdita)(
            Sub(e)
                e.txQuantidade.Text = "2"
                e.txeData.Text = sEntrega
            End Sub)
        f.cmdIncluiEquip.PerformClick()
        Assert.Equal("", Texto("SELECT eqpCodPessoa FROM EQUIPAMENTO_PESSOA WHERE eqpCodEquipamento = 'E2111'"))
        CRStubs.DialogAnswers.Shown.Clear()
        ' The editor's bounds are copied inside the handler because the window is closed by the
        ' time the assertion runs.
        Dim rEdita As System.Drawing.Rectangle
        Sessao.AoAbrir(Of Saude.f76EquipSegPessoaEdita)(
            Sub(e)
                rEdita = e.Bounds
                e.txQuantidade.Text = "2"
                ' The first Save has a quantity but no date and must be refused; the second, with
                ' the date, stores the delivery.
                e.CRTBAR1.CR_ClicaBotao(SALVA)
                e.txeData.Text = sEntrega
                e.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        f.cmdIncluiEquip.PerformClick()
        ' Form_Load centres it on the screen.
        Assert.True(Screen.PrimaryScreen.Bounds.Contains(rEdita))
        ' Comparing the whole list proves the refused save showed exactly one critique and the
        ' successful save showed no dialog.
        Assert.Equal({"Crítica: Campo obrigatório não informado ou com valor inválido!"}, CRStubs.DialogAnswers.Shown)
        ' One row holds person 2, the date typed (read back as dd/mm/yyyy) and quantity 2, so the
        ' cancelled editor before did not leave a row.
        Assert.Equal("2|" & sEntrega & "|2", Texto("SELECT CONCAT(eqpCodPessoa, '|', DATE_FORMAT(eqpDataEntrega, '%d/%m/%Y'), '|', eqpQuantidade) FROM EQUIPAMENTO_PESSOA WHERE eqpCodEquipamento = 'E2111'"))
        Assert.Equal("OK", f.grEquip.TextMatrix(Linha(f.grEquip, 0, "E2111"), 5))
        ' The delivery grid lists the saved delivery in row 1, date in column 1.
        Assert.Equal(sEntrega, f.grCot.TextMatrix(1, 1))

        ' Selecting that delivery and answering 6 (Yes) to the confirmation deletes it, so the
        ' query finds no row afterwards.
        Clica(f.grCot, 1)
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.cmdExclui.PerformClick()
        Assert.Equal("", Texto("SELECT eqpCodPessoa FROM EQUIPAMENTO_PESSOA WHERE eqpCodEquipamento = 'E2111'"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub EntregaSugeridaPeloMapaDeRiscosQuandoOControleDeEpiEPorRisco()
        Dim m = Sessao.MDI()
        Executa("INSERT INTO EQUIPAMENTO (eqiCodEmpresa, eqiCodEquipamento, eqiDenominacao, eqiTipoEquipamento, eqiEquipDescartavel, eqiValidadeEquipamento, eqiTpValidade) VALUES ('001', 'E2112', 'Mascara 21', 'EPI', 0, 0, 2)")
        ' Risk 21 of group 1 is registered for lotação 01, cargo 001 on 2024-01-01 and not marked
        ' eliminated; the next insert ties E2112 to that risk.
        Executa("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado) VALUES ('001', 1, '01', '001', 1, 21, '2024-01-01', 0)")
        Executa("INSERT INTO SAU_LOT_CARGO_RISCO_EQUIP (sreCodEmpresa, sreNroFilial, sreCodLotacao, sreCodCargo, sreCodGrupoRisco, sreCodRisco, sreDataRegistro, sreCodEquipamento) VALUES ('001', 1, '01', '001', 1, 21, '2024-01-01', 'E2112')")
        ' With ControleEPI set to 2, suggestions come from the risk map rather than the EPI map;
        ' Finally puts back 1 so the other tests run with the map mode whether this one passes or
        ' fails.
        Saude.O_SAU.O_Opcoes.ControleEPI = 2
        Try
            Dim f = Tela(Of Saude.f76EquipSegPessoaCadastro)(Sub() m.mnuEquipOpc(0).PerformClick())
            f.CRMATR1.CR_SetPessoa(1)
            Dim iLinha As Integer = Linha(f.grEquip, 0, "E2112")
            ' Person 1 is in lotação 01, cargo 001, so E2112 shows with its name and the same
            ' "Mapa"/"Ausente" pair as an EPI-map suggestion.
            Assert.Equal("Mascara 21|Mapa|Ausente", f.grEquip.TextMatrix(iLinha, 1) & "|" & f.grEquip.TextMatrix(iLinha, 4) & "|" & f.grEquip.TextMatrix(iLinha, 5))
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            Saude.O_SAU.O_Opcoes.ControleEPI = 1
        End Try
    End Sub

    <Fact>
    Public Sub ReciboDeEntregaDeEpiDoColaboradorCriticaAData()
        Dim m = Sessao.MDI()
        Dim f = Tela(Of Saude.f76EquipSegPessoaCadastro)(Sub() m.mnuEquipOpc(0).PerformClick())
        f.CRMATR1.CR_SetPessoa(2)
        Dim r = Tela(Of Saude.f76EntregaEpiImprime)(Sub() f.cmdEntregaEPI.PerformClick())
        r.CRMATR1.CR_SetPessoa(2)
        r.txeDataInicio.Text = "01/03/2024"
        r.txeDataFinal.Text = "31/03/2024"
        ' The emission date is emptied so that the print has to be refused with "Data inválida!".
        r.txeData.Text = ""
        CRStubs.DialogAnswers.Shown.Clear()
        ' UltimoArquivo is reset so that an empty value afterwards proves the refused print wrote
        ' no report request.
        CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo = ""
        r.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Equal({"Crítica: Data inválida!"}, CRStubs.DialogAnswers.Shown)
        Assert.Equal("", CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)

        r.txeData.Text = "02/04/2024"
        r.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim s As String = Relatorio()
        Assert.Contains("roeneq.rpt", s)
        ' The March period is written as a range of Date(y,m,d) values, and the person filter
        ' comes first while a person is chosen.
        Assert.Contains("{MATRICULA_EXTERNA.mteCodPessoa} = 2 AND {EQUIPAMENTO_PESSOA.eqpDataEntrega} in Date(2024,3,1) to  Date(2024,3,31)", s)
        Assert.Contains("DataEmissao= '02/04/2024'", s)
        ' A later matrícula search that finds no one drops the per-person filter.
        r.CRMATR1.CR_SetPessoa(99)
        r.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.DoesNotContain("mteCodPessoa", Relatorio())
        VBLibrary.VB6Methods.Unload6(r)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub EpiVencidoEAusenteDoColaborador()
        Dim m = Sessao.MDI()
        ' E2113 has validity 1 and E2114 validity 12, both in months (type 2), and both are mapped
        ' to lotação 02, cargo 002.
        Executa("INSERT INTO EQUIPAMENTO (eqiCodEmpresa, eqiCodEquipamento, eqiDenominacao, eqiTipoEquipamento, eqiEquipDescartavel, eqiValidadeEquipamento, eqiTpValidade) VALUES ('001', 'E2113', 'Avental 21', 'EPI', 0, 1, 2), ('001', 'E2114', 'Botina 21', 'EPI', 0, 12, 2)")
        Executa("INSERT INTO SAU_LOT_CARGO_EPI (lciCodEmpresa, lciNroFilial, lciCodLotacao, lciCodCargo, lciCodEquipamento) VALUES ('001', 1, '02', '002', 'E2113'), ('001', 1, '02', '002', 'E2114')")
        Dim dEntrega As Date = Today.AddMonths(-3)
        ' Only E2113 is delivered, three months ago; with a one-month validity it is past its due
        ' date, while E2114 stays undelivered.
        Executa("INSERT INTO EQUIPAMENTO_PESSOA (eqpCodPessoa, eqpCodEquipamento, eqpDataEntrega, eqpQuantidade) VALUES (3, 'E2113', '" & dEntrega.ToString("yyyy-MM-dd") & "', 1)")
        ' An EPI without validity, delivered after E2113 and outside the map, comes after it.
        Executa("INSERT INTO EQUIPAMENTO (eqiCodEmpresa, eqiCodEquipamento, eqiDenominacao, eqiTipoEquipamento, eqiEquipDescartavel, eqiValidadeEquipamento, eqiTpValidade) VALUES ('001', 'E2119', 'Capuz 21', 'EPI', 0, 0, 2)")
        Executa("INSERT INTO EQUIPAMENTO_PESSOA (eqpCodPessoa, eqpCodEquipamento, eqpDataEntrega, eqpQuantidade) VALUES (3, 'E2119', '" & dEntrega.AddMonths(1).ToString("yyyy-MM-dd") & "', 1)")
        Dim f = Tela(Of Saude.f76EquipSegPessoaCadastro)(Sub() m.mnuEquipOpc(0).PerformClick())
        f.CRMATR1.CR_SetPessoa(3)
        Dim v = Tela(Of Saude.f76EquipSegPessoaVcto)(Sub() f.cmdEqpVcdo.PerformClick())
        ' A row left by an earlier run is cleared with the whole company's before the new rows.
        Executa("INSERT INTO EQUIP_VENC (eqvCodEmpresa, eqvCodPessoa, eqvCodEquipamento, eqvCodSituacao, eqvDenomSituacao) VALUES ('001', 2, 'E2118', 2, 'Vencido')")
        ' Option 2 limits the run to the chosen person, which is why the report selection ends
        ' with person 3.
        v.optOpc(2).Value = True
        v.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Equal("0", Texto("SELECT COUNT(*) FROM EQUIP_VENC WHERE eqvCodEquipamento = 'E2118'"))
        ' GROUP_CONCAT in code order gives E2113 as situation 2 "Vencido" and E2114 as situation 1
        ' "Ausente", one row each.
        Assert.Equal("E2113|2|Vencido, E2114|1|Ausente",
                     Texto("SELECT GROUP_CONCAT(CONCAT(eqvCodEquipamento, '|', eqvCodSituacao, '|', eqvDenomSituacao) ORDER BY eqvCodEquipamento SEPARATOR ', ') FROM EQUIP_VENC WHERE eqvCodPessoa = 3 AND eqvCodEquipamento IN ('E2113', 'E2114')"))
        ' The due date is the delivery plus the validity months minus one day: delivered 10/01,
        ' validity 1 month, due 09/02.
        Assert.Equal(dEntrega.AddMonths(1).AddDays(-1).ToString("dd/MM/yyyy"), Texto("SELECT DATE_FORMAT(eqvDataVcto, '%d/%m/%Y') FROM EQUIP_VENC WHERE eqvCodPessoa = 3 AND eqvCodEquipamento = 'E2113'"))
        ' The absent one has no due date (not the row before's).
        Assert.Equal("", Texto("SELECT eqvDataVcto FROM EQUIP_VENC WHERE eqvCodPessoa = 3 AND eqvCodEquipamento = 'E2114'"))
        ' Nor E2113's delivery and return dates.
        Assert.Equal("", Texto("SELECT CONCAT_WS('|', eqvDataEntrega, eqvDataDevolucao) FROM EQUIP_VENC WHERE eqvCodPessoa = 3 AND eqvCodEquipamento = 'E2114'"))
        ' The EPI without validity is OK with no due date (not E2113's).
        Assert.Equal("6|OK|", Texto("SELECT CONCAT_WS('|', eqvCodSituacao, eqvDenomSituacao, IFNULL(eqvDataVcto, '')) FROM EQUIP_VENC WHERE eqvCodPessoa = 3 AND eqvCodEquipamento = 'E2119'"))
        Dim s As String = Relatorio()
        Assert.Contains("roeqvc.rpt", s)
        Assert.Contains("And {MATRICULA_EXTERNA.mteCodPessoa} = 3", s)
        VBLibrary.VB6Methods.Unload6(v)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub ImpressaoDeEquipamentosDoColaborador()
        Dim m = Sessao.MDI()
        Dim f = Tela(Of Saude.f76EquipSegPessoaCadastro)(Sub() m.mnuEquipOpc(0).PerformClick())
        f.CRMATR1.CR_SetPessoa(2)
        Dim p = Tela(Of Saude.f76EquipSegPessoaImprime)(Sub() f.CRTBAR1.CR_ClicaBotao(IMPRIME))
        ' Option 2 prints the person's equipment for agrupamento 'EMP' and person 2, both
        ' appearing in the selection.
        p.optOpc(2).Value = True
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim s As String = Relatorio()
        Assert.Contains("roeqcl.rpt", s)
        Assert.Contains("{MATRICULA_EXTERNA.mteCodAgrupMatr} = 'EMP'", s)
        Assert.Contains("{MATRICULA_EXTERNA.mteCodPessoa} = 2", s)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub DocumentoAssinadoVinculadoAoColaboradorEListado()
        Dim m = Sessao.MDI()
        ' The folder is deleted and created again so that Assert.Single below counts only the file
        ' this test links.
        Dim sPasta As String = IO.Path.Combine(IO.Path.GetTempPath(), "saude21docs") & IO.Path.DirectorySeparatorChar
        If IO.Directory.Exists(sPasta) Then IO.Directory.Delete(sPasta, True)
        IO.Directory.CreateDirectory(sPasta)
        ' The screen reads the chosen name in capitals (a Windows path): a capital name relative
        ' to the working folder reaches the same file here.
        Dim sOrigem As String = "TERMO21.PDF"
        IO.File.WriteAllText(sOrigem, "assinado")
        Executa("INSERT INTO DOCUMENTO_GRUPO (CodGrupo, Denominacao) VALUES ('G21', 'Termos')")
        ' The document's Localizacao points at the temp folder, so linking a document of this
        ' group copies the chosen file there; the identification "EPI" starts the new file's name.
        Executa("INSERT INTO DOCUMENTO_DETALHE (CodGrupo, CodDocumento, Denominacao, Localizacao, CodIdentificacao) VALUES ('G21', 'D21', 'termo de entrega', '" & sPasta & "', 'EPI')")
        Dim f = Tela(Of Saude.f76EquipSegPessoaCadastro)(Sub() m.mnuEquipOpc(0).PerformClick())
        f.CRMATR1.CR_SetPessoa(2)
        ' The shown person places [Documentos] in twips (Top = 6480): it stays inside the form.
        Assert.True(f.ClientRectangle.Contains(f.cmdDocumentos.Bounds))
        Dim sLista As String = Nothing
        Sessao.AoAbrir(Of Saude.f77CadDocumentoNew)(
            Sub(d)
                d.cboTpDoc.ListIndex = 0
                d.lstDenomDocumento.ListIndex = 0
                ' The queued text answers the file-open dialog, giving the relative path of the
                ' file written above.
                CRStubs.DialogAnswers.Queue.Enqueue(sOrigem)
                d.cmdVincula.PerformClick()
                ' Each list entry is trimmed and joined with "|", so the check below can read the
                ' denomination and the file name in order.
                sLista = String.Join("|", Enumerable.Range(0, d.lstDocsColab.ListCount).Select(Function(i) d.lstDocsColab.List(i).Trim()))
            End Sub)
        f.cmdDocumentos.PerformClick()
        Dim vArquivos As String() = IO.Directory.GetFiles(sPasta)
        Assert.Single(vArquivos)
        ' The copy is renamed to the identification, person code 2, matrícula 102 and today's date
        ' as yyyyMMdd, and keeps the original contents.
        Assert.StartsWith("EPI2_102_" & Today.ToString("yyyyMMdd"), IO.Path.GetFileName(vArquivos(0)))
        Assert.Equal("assinado", IO.File.ReadAllText(vArquivos(0)))
        Assert.StartsWith("- Termo De Entrega|Epi2_102_", sLista)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>
    ''' The customers' jobs of the screen: the delivery export line that saving a delivery writes
    ''' for CST0178, and the admission document of the delivery picked in the grid (CST0152).
    ''' </summary>
    <Fact>
    Public Sub ExportacaoDaEntregaEDocumentoAdmissionalDosClientes()
        Dim m = Sessao.MDI()
        Dim sPasta As String = IO.Path.Combine(IO.Path.GetTempPath(), "saude21epi") & IO.Path.DirectorySeparatorChar
        If IO.Directory.Exists(sPasta) Then IO.Directory.Delete(sPasta, True)
        IO.Directory.CreateDirectory(sPasta)
        ' Any earlier row for parameter 2050 is removed first so that the INSERT sets exactly the
        ' temp folder as its value.
        Executa("DELETE FROM SIS_PARAMETRO WHERE CodEmpresa = '001' AND NroFilial = 0 AND CodParametro = '2050'")
        Executa("INSERT INTO SIS_PARAMETRO (CodEmpresa, NroFilial, CodParametro, Valor) VALUES ('001', 0, '2050', '" & sPasta & "')")
        Executa("INSERT INTO EQUIPAMENTO (eqiCodEmpresa, eqiCodEquipamento, eqiDenominacao, eqiTipoEquipamento, eqiEquipDescartavel, eqiValidadeEquipamento, eqiTpValidade) VALUES ('001', 'E2115', 'Abafador 21', 'EPI', 0, 0, 2)")
        Try
            ' Sessao.Cliente switches the customer the screens act for; Finally sets it back to
            ' "0" so the other tests run without these customers' jobs.
            Sessao.Cliente("CST0178")
            Dim f = Tela(Of Saude.f76EquipSegPessoaCadastro)(Sub() m.mnuEquipOpc(0).PerformClick())
            f.CRMATR1.CR_SetPessoa(2)
            Sessao.AoAbrir(Of Saude.f76EquipSegPessoaEdita)(
                Sub(e)
                    ' AutoEscolha answers the pick list that the button opens with the E2115 row;
                    ' it is cleared right after so that no later pick list takes the same answer.
                    CRPLst80.PL.AutoEscolha = Escolhe("eqiCodEquipamento", "E2115")
                    e.cmdPlst(1).PerformClick()
                    CRPLst80.PL.AutoEscolha = Nothing
                    e.txeData.Text = "10/04/2024"
                    e.txQuantidade.Text = "3"
                    e.CRTBAR1.CR_ClicaBotao(SALVA)
                End Sub)
            f.cmdInclui.PerformClick()
            Assert.Equal("10/04/2024", Texto("SELECT DATE_FORMAT(eqpDataEntrega, '%d/%m/%Y') FROM EQUIPAMENTO_PESSOA WHERE eqpCodPessoa = 2 AND eqpCodEquipamento = 'E2115'"))
            ' The file name carries today's date as dd_MM_yyyy and a variable ending, so a pattern
            ' is used, and Single fails if none or more than one file was written.
            Dim sArquivo As String = IO.Directory.GetFiles(sPasta, "EPI_MITADEX_" & Today.ToString("dd_MM_yyyy") & "_*.txt").Single()
            ' The file is read as code page 1252; the line lists matrícula, name, lotação,
            ' equipment code and name, and quantity 3, each followed by a semicolon.
            Assert.Equal("102;Bruno Lima;02;E2115;Abafador 21;3;", IO.File.ReadAllText(sArquivo, Text.Encoding.GetEncoding(1252)).TrimEnd())
            VBLibrary.VB6Methods.Unload6(f)

            Sessao.Cliente("CST0152")
            f = Tela(Of Saude.f76EquipSegPessoaCadastro)(Sub() m.mnuEquipOpc(0).PerformClick())
            f.CRMATR1.CR_SetPessoa(2)
            ' Selecting the equipment row fills the delivery grid, and selecting its row 1 picks
            ' the delivery whose person, equipment and date go into the admission report filter.
            Clica(f.grEquip, Linha(f.grEquip, 0, "E2115"))
            Clica(f.grCot, 1)
            f.cmdEPIAdmisssionais.PerformClick()
            Dim s As String = Relatorio()
            Assert.Contains("roadeq.rpt", s)
            ' Date 10/04/2024 appears as Date(2024,4,10) in the selection, joined with And to the
            ' person and equipment.
            Assert.Contains("{MATRICULA_EXTERNA.mteCodPessoa} = 2 And {EQUIPAMENTO_PESSOA.eqpCodEquipamento} = 'E2115' And {EQUIPAMENTO_PESSOA.eqpDataEntrega} = Date(2024,4,10)", s)
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            Sessao.Cliente("0")
        End Try
    End Sub

    ' ---- Mapas de EPI e EPC ------------------------------------------------------------------

    <Fact>
    Public Sub MapaDeEpiExigeEquipamentoIncluiImprimeEExclui()
        Dim m = Sessao.MDI()
        Executa("INSERT INTO EQUIPAMENTO (eqiCodEmpresa, eqiCodEquipamento, eqiDenominacao, eqiTipoEquipamento, eqiNroCA, eqiEquipDescartavel) VALUES ('001', 'E2116', 'Protetor auricular 21', 'EPI', '2116', 0)")
        ' INSERT IGNORE adds lotação 02 to filial 1's units if it is missing and leaves any
        ' existing row as it is, so the pick list can offer it.
        Executa("INSERT IGNORE INTO SAU_LOTACAO_LOCAL (sllCodEmpresa, sllNroFilial, sllCodLotacao) VALUES ('001', 1, '02')")
        Dim f = Tela(Of Saude.f76MapaEpi)(Sub() m.mnuEquipOpc(1).PerformClick())
        CRStubs.DialogAnswers.Shown.Clear()
        Sessao.AoAbrir(Of Saude.f76MapaEpiEdita)(
            Sub(e)
                CRPLst80.PL.AutoEscolha = Escolhe("lotCodLotacao", "02")
                e.cmdPlst(0).PerformClick()
                CRPLst80.PL.AutoEscolha = Escolhe("CodCargo", "002")
                e.cmdPlst(3).PerformClick()
                ' Saving with lotação and cargo but no equipment must give the single critique;
                ' the Save after picking E2116 stores the map row.
                e.CRTBAR1.CR_ClicaBotao(SALVA)
                CRPLst80.PL.AutoEscolha = Escolhe("eqiCodEquipamento", "E2116")
                e.cmdPlst(1).PerformClick()
                CRPLst80.PL.AutoEscolha = Nothing
                e.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        Assert.Equal({"Crítica: Campo obrigatório não informado ou com valor inválido!"}, CRStubs.DialogAnswers.Shown)
        ' The stored row carries filial 1, so the lotação chosen in the editor was taken under
        ' filial 1.
        Assert.Equal("1", Texto("SELECT lciNroFilial FROM SAU_LOT_CARGO_EPI WHERE lciCodLotacao = '02' AND lciCodCargo = '002' AND lciCodEquipamento = 'E2116'"))

        Dim p = Tela(Of Saude.f76MapaEpiImprime)(Sub() f.CRTBAR1.CR_ClicaBotao(IMPRIME))
        ' Option 3 filters the map report by filial, lotação and cargo, as the selection checked
        ' below shows.
        p.optOpc(3).Value = True
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim s As String = Relatorio()
        Assert.Contains("rorepi.rpt", s)
        Assert.Contains("{SAU_LOT_CARGO_EPI.lciNroFilial} = 1 AND {SAU_LOT_CARGO_EPI.lciCodLotacao} = '02' AND {SAU_LOT_CARGO_EPI.lciCodCargo} = '002'", s)
        VBLibrary.VB6Methods.Unload6(p)

        ' The tree key chains filial 1, lotação 02, cargo 002 and equipment E2116, so this node is
        ' the map row just saved; answering 6 (Yes) deletes it.
        f.TWMpEpi.ClickNode(f.TWMpEpi.Nodes("F1@02$002+E2116"))
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Equal("", Texto("SELECT lciNroFilial FROM SAU_LOT_CARGO_EPI WHERE lciCodEquipamento = 'E2116'"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub MapaDeEpcHistoricoCriticaDataEVencimentoPelaValidade()
        Dim m = Sessao.MDI()
        ' C2101 is an EPC with validity 12 in months (type 2), which gives the due date checked
        ' after the expiry run.
        Executa("INSERT INTO EQUIPAMENTO (eqiCodEmpresa, eqiCodEquipamento, eqiDenominacao, eqiTipoEquipamento, eqiEquipDescartavel, eqiValidadeEquipamento, eqiTpValidade) VALUES ('001', 'C2101', 'Exaustor 21', 'EPC', 0, 12, 2)")
        Executa("INSERT IGNORE INTO SAU_LOTACAO_LOCAL (sllCodEmpresa, sllNroFilial, sllCodLotacao) VALUES ('001', 1, '01')")
        Dim f = Tela(Of Saude.f76MapaEpc)(Sub() m.mnuEquipOpc(2).PerformClick())
        Sessao.AoAbrir(Of Saude.f76MapaEpcEdita)(
            Sub(e)
                CRPLst80.PL.AutoEscolha = Escolhe("lotCodLotacao", "01")
                e.cmdPlst(0).PerformClick()
                CRPLst80.PL.AutoEscolha = Escolhe("eqiCodEquipamento", "C2101")
                e.cmdPlst(1).PerformClick()
                CRPLst80.PL.AutoEscolha = Nothing
                e.txObservacao.Text = "Sala de maquinas"
                e.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        ' The tree key is filial 1, lotação 01 and equipment C2101, and clicking it loads the
        ' notes saved from the editor.
        f.TWMpEpc.ClickNode(f.TWMpEpc.Nodes("F1@01+C2101"))
        Assert.Equal("Sala de maquinas", f.txObservacao.Text)
        f.txObservacao.Text = "Sala de maquinas 2"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("Sala de maquinas 2", Texto("SELECT lcpObservacao1 FROM SAU_LOT_EPC WHERE lcpCodEquipamento = 'C2101' AND lcpNroFilial = 1 AND lcpCodLotacao = '01'"))
        ' The location clicked next leaves Save off, so the equipment's notes are not blanked.
        f.TWMpEpc.ClickNode(f.TWMpEpc.Nodes("F1@01"))
        ' Save is clicked only if it is still on, so the check that follows holds whether the
        ' location node turned Save off or left it on without effect.
        If f.CRTBAR1.CR_BotaoAtivo(SALVA) Then f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("Sala de maquinas 2", Texto("SELECT lcpObservacao1 FROM SAU_LOT_EPC WHERE lcpCodEquipamento = 'C2101' AND lcpNroFilial = 1 AND lcpCodLotacao = '01'"))
        f.TWMpEpc.ClickNode(f.TWMpEpc.Nodes("F1@01+C2101"))

        Dim dOperacao As Date = Today.AddMonths(-1)
        Dim sAvisos As String = Nothing, sStatus As String = Nothing
        Sessao.AoAbrir(Of Saude.f76MapaEpcHistorico)(
            Sub(h)
                Sessao.AoAbrir(Of Saude.f76MapaEpcHistoricoEdita)(
                    Sub(e)
                        ' 31 February is not a date, so the first Save is refused and its critique
                        ' is kept in sAvisos.
                        e.txeDataRegistro.Text = "31/02/2024"
                        CRStubs.DialogAnswers.Shown.Clear()
                        e.CRTBAR1.CR_ClicaBotao(SALVA)
                        sAvisos = String.Join(" | ", CRStubs.DialogAnswers.Shown)
                        e.txeDataRegistro.Text = dOperacao.ToString("dd/MM/yyyy")
                        e.txeDataOperacao.Text = dOperacao.ToString("dd/MM/yyyy")
                        e.cbTpPess.ListIndex = 0
                        ' Person type 0, responsible filial index 1 and matrícula 101 make a
                        ' responsible that resolves to person code 1, which the history row
                        ' stores.
                        e.cbFilialResp.ListIndex = 1
                        CRPLst80.PL.AutoEscolha = Escolhe("mteNroMatrExterno", "101")
                        e.cmdPLst(0).PerformClick()
                        CRPLst80.PL.AutoEscolha = Nothing
                        CRStubs.DialogAnswers.Shown.Clear()
                        e.CRTBAR1.CR_ClicaBotao(SALVA)
                        ' The text after " / " is the second save's messages followed by the
                        ' matrícula, so "/ 101" proves that save showed no message and kept
                        ' matrícula 101.
                        sAvisos &= " / " & String.Join(" | ", CRStubs.DialogAnswers.Shown) & e.txMatr.Text
                    End Sub)
                h.CRTBAR1.CR_ClicaBotao(INCLUI)
                ' The status bar and the history grid's row 1 show the validity operation just
                ' recorded, with code 7.
                sStatus = h.StatusBar1.Panels(1).Text & "|" & h.grHsEpc.TextMatrix(1, 1)
            End Sub)
        f.cmdHistMov.PerformClick()
        Assert.Equal("Crítica: Data inválida! / 101", sAvisos)
        Assert.Equal("Validade: OK|7-Validade", sStatus)
        Assert.Equal("7|" & dOperacao.ToString("dd/MM/yyyy") & "|1", Texto("SELECT CONCAT(lemOperacao, '|', DATE_FORMAT(lemDataOperacao, '%d/%m/%Y'), '|', lemCodResponsavel) FROM SAU_LOT_EPC_HIST WHERE lemCodEquipamento = 'C2101'"))

        Dim v = Tela(Of Saude.f76MapaEpcVcto)(Sub() f.cmdEqpVcdo.PerformClick())
        v.optOpc(2).Value = True
        v.chkExtCil.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        v.chkMangTH.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        v.CRTBAR1.CR_ClicaBotao(IMPRIME)
        ' The due date is the operation date plus 12 months, e.g. an operation on 15/05/2024 gives
        ' 15/05/2025, with situation 1.
        Assert.Equal("7|" & dOperacao.AddMonths(12).ToString("dd/MM/yyyy") & "|1", Texto("SELECT CONCAT(levCodOperacao, '|', DATE_FORMAT(levDataVecto, '%d/%m/%Y'), '|', levCodSituacao) FROM SAU_LOT_EPC_VENC WHERE levCodEquipamento = 'C2101'"))
        Dim s As String = Relatorio()
        Assert.Contains("roeqcv.rpt", s)
        ' Option 2 filters the expiry report by filial 1 and lotação 01.
        Assert.Contains("{SAU_LOT_EPC.lcpNroFilial} = 1 AND {SAU_LOT_EPC.lcpCodLotacao} = '01'", s)
        VBLibrary.VB6Methods.Unload6(v)

        Dim p = Tela(Of Saude.f76MapaEpcImprime)(Sub() f.CRTBAR1.CR_ClicaBotao(IMPRIME))
        ' With the history box checked, the map print uses the history report file.
        p.chkHist.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Contains("roreph.rpt", Relatorio())
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ' ---- Primeiros Socorros -------------------------------------------------------------------

    <Fact>
    Public Sub KitDePrimeirosSocorrosComposicaoMovimentoEImpressao()
        Dim m = Sessao.MDI()
        Executa("INSERT INTO SAU_MEDICAMENTO (mdcCodEmpresa, mdcCodMedicamento, mdcDenomMedicamento, mdcTipoMedicamento, mdcTipoQuantidade) VALUES ('001', 2101, 'Atadura 21', '01', 'UN')")
        Dim f = Tela(Of Saude.f76PSLocalizacaoKits)(Sub() m.mnuPrimSocOpc(0).PerformClick())
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        ' ListIndex 1 of the filial list is filial 1, and the lotação picked is 02, so the kit row
        ' is keyed by filial 1, lotação 02.
        f.cbFilial.ListIndex = 1
        CRPLst80.PL.AutoEscolha = Escolhe("lotCodLotacao", "02")
        f.cmdPLst(0).PerformClick()
        f.cbTpPess.ListIndex = 1
        f.cbFilialResp.ListIndex = 1
        ' Matrícula 101 is picked for the responsible, and the stored slmCodPessoaResp is person
        ' code 1.
        CRPLst80.PL.AutoEscolha = Escolhe("mteNroMatrExterno", "101")
        f.cmdPLst(2).PerformClick()
        CRPLst80.PL.AutoEscolha = Nothing
        f.txDenominacao.Text = "Kit da producao"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("1|Kit da producao", Texto("SELECT CONCAT(slmCodPessoaResp, '|', slmDenominacao) FROM SAU_LOCAL_MEDICAMENTO WHERE slmNroFilial = 1 AND slmCodLotacao = '02'"))

        ' The stored kit is clicked in a freshly opened screen, then edited.
        VBLibrary.VB6Methods.Unload6(f)
        ' A new screen is opened so that the data comes from the stored row and not from what the
        ' first screen still held.
        f = Tela(Of Saude.f76PSLocalizacaoKits)(Sub() m.mnuPrimSocOpc(0).PerformClick())
        f.TWUnidade.ClickNode(f.TWUnidade.Nodes("F1@02"))
        ' Clicking node "F1@02" reloads filial, person type and responsible filial; the person
        ' type must match item 1 of its own list.
        Assert.Equal("1|" & f.cbTpPess.List(1) & "|1", f.cbFilial.Text & "|" & f.cbTpPess.Text & "|" & f.cbFilialResp.Text)
        f.txObserv.Text = "Revisado"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("1|Revisado", Texto("SELECT CONCAT(slmCodPessoaResp, '|', slmObservacao) FROM SAU_LOCAL_MEDICAMENTO WHERE slmNroFilial = 1 AND slmCodLotacao = '02'"))
        Sessao.AoAbrir(Of Saude.f76PSComposicao)(
            Sub(c)
                Sessao.AoAbrir(Of Saude.f76PSComposicaoEdita)(
                    Sub(e)
                        CRPLst80.PL.AutoEscolha = Escolhe("mdcCodMedicamento", "2101")
                        e.cmdPlst(0).PerformClick()
                        CRPLst80.PL.AutoEscolha = Nothing
                        ' Five units of material 2101 go into this kit's composition.
                        e.txQtde.Text = "5"
                        e.CRTBAR1.CR_ClicaBotao(SALVA)
                    End Sub)
                c.CRTBAR1.CR_ClicaBotao(INCLUI)
            End Sub)
        f.cmdComposicao.PerformClick()
        Assert.Equal("5", Texto("SELECT smfQuantidade FROM SAU_MEDICAM_FARMACIA WHERE smfNroFilial = 1 AND smfCodLotacao = '02' AND smfCodMedicamento = 2101"))

        Sessao.AoAbrir(Of Saude.f76PSHistorico)(
            Sub(c)
                Sessao.AoAbrir(Of Saude.f76PSHistoricoEdita)(
                    Sub(e)
                        CRPLst80.PL.AutoEscolha = Escolhe("mdcCodMedicamento", "2101")
                        e.cmdPlst(0).PerformClick()
                        CRPLst80.PL.AutoEscolha = Nothing
                        e.txeDataRegistro.Text = "10/03/2024"
                        ' Option 1 of the operation records a stock exit, stored as "S".
                        e.opOper(1).Value = True
                        e.txQtde.Text = "2"
                        e.CRTBAR1.CR_ClicaBotao(SALVA)
                    End Sub)
                c.CRTBAR1.CR_ClicaBotao(INCLUI)
            End Sub)
        f.cmdHistMov.PerformClick()
        Assert.Equal("S|2|10/03/2024", Texto("SELECT CONCAT(mmvOperacao, '|', mmvQtdeMovimentada, '|', DATE_FORMAT(mmvDataRegistro, '%d/%m/%Y')) FROM SAU_MEDICAMENTO_MOVIM WHERE mmvNroFilial = 1 AND mmvCodMedicamento = 2101"))
        ' The exit of 2 takes the composition from 5 to 3; GROUP_CONCAT over all rows of material
        ' 2101 shows only one row holds it.
        Assert.Equal("3", Texto("SELECT GROUP_CONCAT(smfQuantidade) FROM SAU_MEDICAM_FARMACIA WHERE smfCodMedicamento = 2101"))

        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim p = Application.OpenForms.OfType(Of Saude.f76PSImprime)().First()
        ' Report option 2 with filter option 2 prints the movements of filial 1, lotação 02
        ' between the two dates.
        p.oprel(2).Value = True
        p.optOpc(2).Value = True
        p.cbFilial.ListIndex = 1
        p.txCodLotacao.Text = "02"
        p.txeDataInicio.Text = "01/03/2024"
        p.txeDataFinal.Text = "31/03/2024"
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim s As String = Relatorio()
        Assert.Contains("romvfr.rpt", s)
        ' The date range uses In ... To with Date(y,m,d) values, so 01/03/2024 to 31/03/2024 gives
        ' Date(2024,3,1) To Date(2024,3,31).
        Assert.Contains("{SAU_LOCAL_MEDICAMENTO.slmNroFilial} = 1 AND {SAU_LOCAL_MEDICAMENTO.slmCodLotacao} = '02' AND {SAU_MEDICAMENTO_MOVIM.mmvDataRegistro} In Date(2024,3,1) To Date(2024,3,31)", s)
        VBLibrary.VB6Methods.Unload6(p)
        ' Answering 6 (Yes) deletes the kit, so no kit row for lotação 02 remains.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Equal("", Texto("SELECT slmDenominacao FROM SAU_LOCAL_MEDICAMENTO WHERE slmCodLotacao = '02'"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>
    ''' Localização dos Kits: a matrícula typed over the responsible's, with no Enter or pick to find
    ''' its person, is refused on save instead of saving the former responsible under it.
    ''' </summary>
    <Fact>
    Public Sub KitRecusaMatriculaDigitadaSemPessoa()
        Dim m = Sessao.MDI()
        Executa("INSERT INTO SAU_LOCAL_MEDICAMENTO (slmCodEmpresa, slmNroFilial, slmCodLotacao, slmDenominacao, slmCodPessoaResp) VALUES ('001', 1, '01', 'Kit da producao', 1)")
        Dim f = Tela(Of Saude.f76PSLocalizacaoKits)(Sub() m.mnuPrimSocOpc(0).PerformClick())
        f.TWUnidade.ClickNode(f.TWUnidade.Nodes("F1@01"))
        CRStubs.DialogAnswers.Shown.Clear()
        f.txMatr.Text = "102"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' The form is unloaded before the message check, and Sessao.Vistos must still equal the
        ' one critique, so closing the screen adds no dialog.
        VBLibrary.VB6Methods.Unload6(f)
        Assert.Equal("Crítica: Campo obrigatório não informado ou com valor inválido!", Sessao.Vistos())
        ' The refused save leaves the responsible as person 1.
        Assert.Equal("1", Texto("SELECT slmCodPessoaResp FROM SAU_LOCAL_MEDICAMENTO WHERE slmNroFilial = 1 AND slmCodLotacao = '01'"))
    End Sub

    <Fact>
    Public Sub MaterialDePrimeirosSocorrosExigeDenominacaoEExclusaoRecusadaQuandoUsado()
        Dim m = Sessao.MDI()
        Dim f = Tela(Of Saude.f76PSMateriais)(Sub() m.mnuPrimSocOpc(1).PerformClick())
        Dim sAvisos As String = Nothing
        Sessao.AoAbrir(Of Saude.f76PSMateriaisEdita)(
            Sub(e)
                e.txCodMedicamento.Text = "2121"
                CRStubs.DialogAnswers.Shown.Clear()
                ' Saving with only the code must show the missing-name critique, kept in sAvisos
                ' for the check after Include.
                e.CRTBAR1.CR_ClicaBotao(SALVA)
                sAvisos = String.Join(" | ", CRStubs.DialogAnswers.Shown)
                e.txDenomMedicamento.Text = "Gaze 21"
                CRPLst80.PL.AutoEscolha = Escolhe("cadCodDetAssunto", "02")
                ' The two pick lists give type "02" and unit "CX", which the stored row holds with
                ' the name.
                e.cmdPlst(2).PerformClick()
                CRPLst80.PL.AutoEscolha = Escolhe("cadCodDetAssunto", "CX")
                e.cmdPlst(1).PerformClick()
                CRPLst80.PL.AutoEscolha = Nothing
                e.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        Assert.Equal("Crítica: Denominação não informada!", sAvisos)
        Assert.Equal("Gaze 21|02|CX", Texto("SELECT CONCAT(mdcDenomMedicamento, '|', mdcTipoMedicamento, '|', mdcTipoQuantidade) FROM SAU_MEDICAMENTO WHERE mdcCodMedicamento = 2121"))

        ' A kit row using material 2121 makes it in use, so the next Exclui is refused and the
        ' material row stays.
        Executa("INSERT INTO SAU_MEDICAM_FARMACIA (smfCodEmpresa, smfNroFilial, smfCodLotacao, smfCodMedicamento, smfQuantidade) VALUES ('001', 1, '01', 2121, 1)")
        ' Setting Row selects the material row that Exclui acts on.
        f.grMedicam.Row = Linha(f.grMedicam, 0, "2121")
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Equal({"Exclusão: Exclusão não permitida: o registro está em uso em Material(Primeiros Socorros)!"}, CRStubs.DialogAnswers.Shown)
        Assert.Equal("Gaze 21", Texto("SELECT mdcDenomMedicamento FROM SAU_MEDICAMENTO WHERE mdcCodMedicamento = 2121"))

        ' Once the kit row is gone the material is no longer in use, and answering 6 (Yes) deletes
        ' it.
        Executa("DELETE FROM SAU_MEDICAM_FARMACIA WHERE smfCodMedicamento = 2121")
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Equal("", Texto("SELECT mdcDenomMedicamento FROM SAU_MEDICAMENTO WHERE mdcCodMedicamento = 2121"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ' ---- Relatórios ---------------------------------------------------------------------------

    <Fact>
    Public Sub EstatisticaDeAcidentesRelatorioEGraficoPorLotacao()
        Dim m = Sessao.MDI()
        Dim f = Tela(Of Saude.f76EstatisticaAcidDoencaNew)(Sub() m.mnuRelOpc(0).PerformClick())
        ' A person type and a period are set but no statistic type, so the print is refused with
        ' that critique.
        f.lstTpPes.Selected(0) = True
        f.txeDataInicial.Text = "01/01/2024"
        f.txeDataFinal.Text = "30/06/2024"
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Equal({"Crítica: Nenhum Tipo de Estatística/Gráfico foi selecionado!"}, CRStubs.DialogAnswers.Shown)

        ' Selecting index 2 of the statistic list gives the formula TpEst= 3, one more than the
        ' index.
        f.lstTpEst.Selected(2) = True
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim s As String = Relatorio()
        Assert.Contains("roestc.rpt", s)
        ' An absence counts when it starts by the period's end and either has no return or returns
        ' on or after the period's start, i.e. it overlaps the period.
        Assert.Contains("{HIST_AFASTAMENTO.hafDataInicioAfast} <= Date(2024,6,30) AND (IsNull({HIST_AFASTAMENTO.hafDataRetorno}) OR {HIST_AFASTAMENTO.hafDataRetorno} >= Date(2024,1,1)) AND {HIST_ACIDTRAB_DOENCA_OCUP.hacAcidDoenca} = 1", s)
        Assert.Contains("TpEst= 3", s)

        ' Option 1 switches to the graph by lotação, and the lotação 02 picked adds filial 1 and
        ' that lotação to the selection.
        f.opEstGrf(1).Value = True
        CRPLst80.PL.AutoEscolha = Escolhe("lotCodLotacao", "02")
        f.cmdPLst(1).PerformClick()
        CRPLst80.PL.AutoEscolha = Nothing
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        s = Relatorio()
        Assert.Contains("roesgl.rpt", s)
        Assert.Contains("{HIST_AFASTAMENTO.hafNroFilial} = 1 AND {HIST_ACIDTRAB_DOENCA_OCUP.hacLotacaoAcidTrabalho} = '02' AND", s)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub EstatisticasMedicasFiltroRelatorioEArquivoDeQualidadeDeVida()
        Dim m = Sessao.MDI()
        ' The evaluation form F21 and its two evaluations are added before the screen opens so
        ' that its pick list can offer F21.
        FichaDeAvaliacaoF21()
        Dim f = Tela(Of Saude.f76EstatisMedic)(Sub() m.mnuRelOpc(1).PerformClick())
        CRPLst80.PL.AutoEscolha = Escolhe("sfaCodFicha", "F21")
        f.cmdPList(2).PerformClick()
        CRPLst80.PL.AutoEscolha = Nothing
        f.cbFilial.ListIndex = 0
        f.mskDtInicio.Text = "01/01/2024"
        f.mskDtFim.Text = "31/12/2024"
        f.SSTab1.Tab = 1
        ' Field index 2 is "Idade" and condition index 2 is "Maior que"; with 35 typed, Registra
        ' adds that filter as grid row 1.
        f.cbCampo.ListIndex = 2
        f.cbCond1.ListIndex = 2
        f.txOpcao1(3).Text = "35"
        f.cmdRegistra.PerformClick()
        Assert.Equal("Idade|Maior que|35", f.grCot.TextMatrix(1, 0) & "|" & f.grCot.TextMatrix(1, 1) & "|" & f.grCot.TextMatrix(1, 2))
        f.optRel(0).Value = True
        ' Items 2 and 8 of the question list give the two columns, Idade and Fumante.
        f.LstQuesitos.Selected(2) = True
        f.LstQuesitos.Selected(8) = True
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        ' Only person 1 (age 39) passes "greater than 35"; person 2 is 34, so one row with the two
        ' columns is written.
        Assert.Equal("1|Idade=39|Fumante=Sim", Texto("SELECT GROUP_CONCAT(CONCAT(CodPessoa, '|', NomeColuna1, '=', ValorColuna1, '|', NomeColuna2, '=', ValorColuna2)) FROM SAU_ESTATIS_MEDICA"))
        Assert.Contains("roemed.rpt", Relatorio())

        Dim sArquivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "qualid21.txt")
        IO.File.Delete(sArquivo)
        ' The queued path answers the save dialog; File.Delete before it does nothing when the
        ' file is missing, so the read below sees only this run's file.
        CRStubs.DialogAnswers.Queue.Enqueue(sArquivo)
        f.optRel(1).Value = True
        f.LstQuesitos.Selected(2) = True
        f.LstQuesitos.Selected(8) = True
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim vLinhas As String() = IO.File.ReadAllLines(sArquivo, Text.Encoding.GetEncoding(1252))
        ' Five lines come before the column header, then one data line, seven in all, so only the
        ' one person who passed the filter is exported.
        Assert.Equal("Seq;RE;Nome;Filial;CodArea;Area;CodLotac;Lotação;Afast;Idade;Fumante;", vLinhas(5))
        Assert.Equal("1;101;Ana Souza;1;;;01;Administração;Ativo;39;Sim;", vLinhas(6))
        Assert.Equal(7, vLinhas.Length)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub PerfilEstatisticoContaOsNiveisEGrafico()
        Dim m = Sessao.MDI()
        FichaDeAvaliacaoF21()
        Dim f = Tela(Of Saude.f76EstatisMedic)(Sub() m.mnuRelOpc(1).PerformClick())
        CRPLst80.PL.AutoEscolha = Escolhe("sfaCodFicha", "F21")
        f.cmdPList(2).PerformClick()
        f.cbFilial.ListIndex = 0
        f.mskDtInicio.Text = "01/01/2024"
        f.mskDtFim.Text = "31/12/2024"
        f.optRel(2).Value = True
        CRPLst80.PL.AutoEscolha = Escolhe("sqsCodQuisito", "Q21")
        ' Pick list 5 takes Q21 and pick list 6 takes Q22; AutoEscolha stays on Q22 for pick lists
        ' 7 and 8, so they get the same question.
        f.cmdPList(5).PerformClick()
        CRPLst80.PL.AutoEscolha = Escolhe("sqsCodQuisito", "Q22")
        f.cmdPList(6).PerformClick()
        f.cmdPList(7).PerformClick()
        f.cmdPList(8).PerformClick()
        CRPLst80.PL.AutoEscolha = Nothing
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        ' Ana: F, 39 years, 70 kg, 1,75 m, 120x80, smoker, 180; Bruno: M, 34, 95 kg, 1,80 m, 140x95,
        ' non-smoker, 250 (the same answer for cholesterol, triglycerides and glycaemia).
        Assert.Equal("1.1=1 1.2=1 2.1=1 2.2=2 3.3=2 4.2=1 4.3=1 5.4=1 5.7=1 6.1=1 6.2=1 7.2=1 7.3=1",
                     Texto("SELECT GROUP_CONCAT(CONCAT(TipoCampo, '.', NroSequencia, '=', Quantidade) ORDER BY TipoCampo, NroSequencia SEPARATOR ' ') FROM SAU_PERFIL_ESTATISTICO WHERE Quantidade > 0"))
        ' Sequence 3 of field type 3 is the age band covering 34 to 39, which counts both
        ' evaluated people (2 in the list above).
        Assert.Equal("34 a 39 Anos", Texto("SELECT Descricao FROM SAU_PERFIL_ESTATISTICO WHERE TipoCampo = 3 AND NroSequencia = 3"))
        Assert.Contains("roperf.rpt", Relatorio())

        f.optRel(3).Value = True
        f.chkGraf(1).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        f.chkGraf(3).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim s As String = Relatorio()
        Assert.Contains("ropfgr.rpt", s)
        ' Graph boxes 1 and 3 turn into the field types 1 and 3 in the selection.
        Assert.Contains("{SAU_PERFIL_ESTATISTICO.TipoCampo} In [1,3]", s)
        ' Person 2 is moved to lotação 01 only for this print and moved back before the asserts,
        ' so a failed check cannot leave the change behind.
        Executa("UPDATE PESSOA_FUNC SET pfuCodLotacao = '01' WHERE pfuCodPessoa = 2")
        f.SSTab1.Tab = 0
        CRPLst80.PL.AutoEscolha = Escolhe("lotCodLotacao", "01")
        f.cmdPList(4).PerformClick()
        CRPLst80.PL.AutoEscolha = Nothing
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Executa("UPDATE PESSOA_FUNC SET pfuCodLotacao = '02' WHERE pfuCodPessoa = 2")
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        ' With lotação 01 as filter, every row of the profile table has filial 1, an empty area
        ' and lotação 01.
        Assert.Equal("1//01", Texto("SELECT GROUP_CONCAT(DISTINCT CONCAT(NroFilial, '/', CodArea, '/', CodLotacao)) FROM SAU_PERFIL_ESTATISTICO"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub ControleDeAbsenteismoRelatorioEArquivo()
        Dim m = Sessao.MDI()
        ' Person 1 is away from 01/03/2021 to 05/03/2021 with absence type 01, inside the period
        ' used below.
        Executa("INSERT INTO HIST_AFASTAMENTO (hafCodEmpresa, hafCodPessoa, hafDataInicioAfast, hafDataRetorno, hafTipoAfastamento) VALUES ('001', 1, '2021-03-01', '2021-03-05', '01')")
        Dim f = Tela(Of Saude.f76RelAbsenteismo)(Sub() m.mnuRelOpc(2).PerformClick())
        f.lstTpPes.Selected(0) = True
        f.lstTpAfast.Selected(0) = True
        f.txeDataInicial.Text = "01/01/2021"
        f.txeDataFinal.Text = "31/12/2021"
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim s As String = Relatorio()
        Assert.Contains("roctab.rpt", s)
        ' The person-type and absence-type selections become "in" lists, and the period's end
        ' limits the start of the absence.
        Assert.Contains("{PESSOA_PESS.pesTipoPessoa} in ['01'] AND {HIST_AFASTAMENTO.hafTipoAfastamento} in ['01'] AND {HIST_AFASTAMENTO.hafDataInicioAfast} <= Date(2021,12,31)", s)

        Dim sArquivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "ctabsent21.txt")
        IO.File.Delete(sArquivo)
        CRStubs.DialogAnswers.Queue.Enqueue(sArquivo)
        f.cmdExporta(0).PerformClick()
        Dim vLinhas As String() = IO.File.ReadAllLines(sArquivo, Text.Encoding.GetEncoding(1252))
        ' The file holds a header line and one data line for the only absence in 2021.
        Assert.Equal(2, vLinhas.Length)
        ' The day count is inclusive: 01/03 to 05/03 gives 5.
        Assert.Equal("1;001;Empresa Modelo Ltda;1;Matriz;;;01;Administração;101;Ana Souza;01;01;Doença;;01/03/2021;05/03/2021;5;;;;", vLinhas(1))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub RequisicaoDeExamePeriodicoDoColaboradorCriticaAEmissao()
        Dim m = Sessao.MDI()
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame) VALUES ('001', 'X21', 'Audiometria 21', 1), ('001', 'X22', 'Glicemia 21', 1)")
        ' Only X21 has a convocation for person 1, so the exam list holds one entry and X22 is not
        ' offered.
        Executa("INSERT INTO SAU_CONVOCACAO (scnCodPessoa, scnCodExameMedico, scnDataExame) VALUES (1, 'X21', '2024-02-01')")
        Dim f = Tela(Of Saude.f77RelRequisaoExame)(Sub() m.mnuRelOpc(6).PerformClick())
        f.CRMATR1.CR_SetPessoa(1)
        Assert.Equal(1, f.lstExames(1).ListCount)
        f.lstExames(1).Selected(0) = True
        f.txtValidade.Text = "30"
        ' Day 32 makes the emission date invalid, so the print is refused and no report request is
        ' written.
        f.mskData(2).Text = "32/01/2024"
        CRStubs.DialogAnswers.Shown.Clear()
        CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo = ""
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Equal({"Crítica: Data inválida!"}, CRStubs.DialogAnswers.Shown)
        Assert.Equal("", CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)

        f.mskData(2).Text = "15/01/2024"
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim s As String = Relatorio()
        Assert.Contains("rorqex.rpt", s)
        ' Line endings are turned into line feeds so the check proves the selection line ends
        ' right after the person filter.
        Assert.Contains("Seleção: {MATRICULA_EXTERNA.MTECODEMPRESA} = '001' AND {MATRICULA_EXTERNA.MTECODPESSOA} = 1" & vbLf, s.Replace(vbCrLf, vbLf))
        Assert.Contains("ExamesOcupacionais = 'X21 - Audiometria 21'", s)
        Assert.Contains("DataEmissao = CDate('15/01/2024')", s)
        Assert.Contains("Validade = 30", s)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>
    ''' Relatórios › Auditoria PPCA, an entry of CST0152's main window: the company's tabs and the
    ''' report request.
    ''' </summary>
    <Fact>
    Public Sub AuditoriaPpcaAbasDaEmpresaEImpressao()
        Try
            Sessao.Cliente("CST0152")
            ' The main window is rebuilt so that its menu follows the customer set just before;
            ' Finally rebuilds it for customer "0" so the other tests see the usual menu.
            Dim m = Principal.Reabre()
            Assert.True(m.mnuRelOpc(8).Visible)
            Dim f = Tela(Of Saude.F77AuditoriaPPCA)(Sub() m.mnuRelOpc(8).PerformClick())
            f.lstEmpresa.Selected(0) = True
            f.SSTab1.Tab = 1
            Assert.Equal("001 - 0001 - Matriz", f.lstFilial.List(0))
            Assert.Equal(2, f.lstLotac.ListCount)
            Assert.Equal(2, f.lstCargo.ListCount)
            f.lstLotac.Selected(1) = True
            ' The EPI type is found by its text, starting with "EPI ", rather than by a fixed
            ' position in the list.
            f.lstTpEquipamento.Selected(Enumerable.Range(0, f.lstTpEquipamento.ListCount).First(Function(i) f.lstTpEquipamento.List(i).StartsWith("EPI "))) = True
            f.CRTBAR1.CR_ClicaBotao(IMPRIME)
            Dim s As String = Relatorio()
            Assert.Contains("roaadq.rpt", s)
            ' The company list, the lotação chosen per company and the equipment type each become
            ' one part of the selection.
            Assert.Contains("{MATRICULA_EXTERNA.mteCodEmpresa} in ['001'] AND (({MATRICULA_EXTERNA.mteCodEmpresa} = '001' AND {PESSOA_FUNC.pfuCodLotacao} = '02')) AND {EQUIPAMENTO.eqiTipoEquipamento} in ['EPI']", s)
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            Sessao.Cliente("0")
            Principal.Reabre()
        End Try
    End Sub

    <Fact>
    Public Sub RelatorioEspecialDaCategoriaESemArquivo()
        Dim m = Sessao.MDI()
        Executa("INSERT INTO RELDOC_HEADER (rlhCodident, rlhDenominacao) VALUES ('SAU21', 'Saude 21')")
        Executa("INSERT INTO RELDOC_DETAL (rldCodIdent, rldCodDetal, rldDenominacao, rldNomeExt, rldEscopo) VALUES ('SAU21', 'R1', 'Lista especial', 'esp21', 0), ('SAU21', 'R2', 'Sem arquivo', '', 0)")
        Dim f = Tela(Of Saude.f77DlgRelatEspecial)(Sub() m.mnuRelOpc(10).PerformClick())
        CRPLst80.PL.AutoEscolha = Escolhe("rlhCodident", "SAU21")
        f.cmdPlist(0).PerformClick()
        CRPLst80.PL.AutoEscolha = Nothing
        ' Choosing header SAU21 lists its two details by name, in the order inserted.
        Assert.Equal("Lista especial|Sem arquivo", f.lstRelEsp.List(0) & "|" & f.lstRelEsp.List(1))
        f.lstRelEsp.ListIndex = 0
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim s As String = Relatorio()
        Assert.Contains("esp21.rpt", s)
        ' The report named by detail R1 (esp21) is printed with the company in formula P_EmpEquip.
        Assert.Contains("P_EmpEquip= '001'", s)

        f.lstRelEsp.ListIndex = 1
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        ' Detail R2 has an empty file name, so printing it shows the not-found message.
        Assert.Equal({"Impressão: Arquivo do relatório não encontrado!"}, CRStubs.DialogAnswers.Shown)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>
    ''' An evaluation form F21 with two questions (smoker, yes/no; cholesterol, a number) and the
    ''' 2024 evaluations of Ana (39, smoker, 180) and Bruno (34, non-smoker, 250).
    ''' </summary>
    Private Shared Sub FichaDeAvaliacaoF21()
        ' Type 2101 answers by column (S or N, two columns) and type 2102 by value; the answers
        ' use saqRespCodigo 1 or 2 for the columns in that order and saqRespInteiro for values, so
        ' person 1 answers Sim and 180, person 2 Nao and 250.
        Executa("INSERT INTO SAU_TPQUESTAO (stqTipoQuestao, stqDenominacao, stqTipoResposta, stqNroColunas) VALUES (2101, 'Sim/Nao', 0, 2), (2102, 'Valor', 3, 0)")
        Executa("INSERT INTO SAU_TITCOL (sttTipoQuestao, sttNroOrdem, sttTituloColuna, sttDenomColuna) VALUES (2101, 1, 'S', 'Sim'), (2101, 2, 'N', 'Nao')")
        Executa("INSERT INTO SAU_QUESITOS (sqsCodGrupoAval, sqsCodQuisito, sqsDenomQuisito, sqsTipoQuestao) VALUES ('01', 'Q21', 'Fumante', 2101), ('01', 'Q22', 'Colesterol total', 2102)")
        Executa("INSERT INTO SAU_ESTRUT_FICHA_AVAL (sfaCodEmpresa, sfaCodFicha, sfaDenomFicha, sfaCodAvaliacao, sfaCodQuesito, sfaTipoQuestao) VALUES ('001', 'F21', 'Ficha 21', '01', 'Q21', 2101), ('001', 'F21', 'Ficha 21', '01', 'Q22', 2102)")
        Executa("INSERT INTO SAU_AVALIACAO (savCodPessoa, savCodExameMedico, savDataExame, savCodFicha, savPeso, savAltura, savIdade, savTArtA, savTArtB) VALUES (1, 'E1', '2024-05-10', 'F21', 70, 1.75, 39, 120, 80), (2, 'E1', '2024-06-10', 'F21', 95, 1.80, 34, 140, 95)")
        Executa("INSERT INTO SAU_AVALIACAO_QUISITOS (saqCodPessoa, saqCodExameMedico, saqDataExame, saqCodGrupoAval, saqCodQuesito, saqRespCodigo, saqRespInteiro) VALUES (1, 'E1', '2024-05-10', '01', 'Q21', 1, NULL), (1, 'E1', '2024-05-10', '01', 'Q22', NULL, 180), (2, 'E1', '2024-06-10', '01', 'Q21', 2, NULL), (2, 'E1', '2024-06-10', '01', 'Q22', NULL, 250)")
    End Sub

    ' ---- what the tests do as a user, and what they read back ---------------------------------


    ''' <summary>The visible form of type T after pAcao (a menu entry or a button) opened it.</summary>
    Private Shared Function Tela(Of T As Form)(ByVal pAcao As Action) As T
        ' DoEvents lets the opening finish before the search; only a visible form is taken, and
        ' First throws if none opened, which fails the test.
        pAcao()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().First(Function(x) x.Visible)
    End Function

    ''' <summary>Sessao.Valor as text: "" for no row or NULL.</summary>
    Private Shared Function Texto(ByVal pSQL As String) As String
        ' A missing row or a NULL both read as "", and a number such as COUNT(*) comes back as its
        ' text, e.g. "0".
        Dim v As Object = Sessao.Valor(pSQL)
        Return If(v Is Nothing OrElse TypeOf v Is DBNull, "", CStr(v))
    End Function

    ''' <summary>The last report request (report file, selection, formulas).</summary>
    Private Shared Function Relatorio() As String
        ' An empty or missing file gives "", so a print that made no request can be told apart
        ' from one that did.
        Dim s As String = CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo
        Return If(s <> "" AndAlso IO.File.Exists(s), IO.File.ReadAllText(s), "")
    End Function

    ''' <summary>A user's click on a grid row.</summary>
    Private Shared Sub Clica(ByVal pGrid As VBLibrary.VB6MSFlexGrid, ByVal pLinha As Integer)
        pGrid.Row = pLinha
        pGrid.Col = 0
        ' Setting Row alone raises no Click, so the protected Control.OnClick is called through
        ' reflection to run the grid's Click handlers as a user's click would.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pGrid, {EventArgs.Empty})
    End Sub

    ''' <summary>A pick list answer: the row whose column pColuna holds pValor.</summary>
    Private Shared Function Escolhe(ByVal pColuna As String, ByVal pValor As String) As Func(Of DataTable, Integer)
        ' The table is the pick list's rows; the answer is the index of the first row whose
        ' column, trimmed, equals pValor, and First throws when no row matches, which fails the
        ' test.
        Return Function(t) t.Rows.IndexOf(t.Rows.Cast(Of DataRow)().First(Function(r) CStr(r(pColuna)).Trim() = pValor))
    End Function

End Class
