Imports Xunit

''' <summary>
''' Pending-items control (F77CUP_Cadastro, f77CUP_Imprime) from Cadastros › Controle Único de
''' Pendências.
''' </summary>
Partial Public Class BrigadaPiramideCupTests

    <Fact>
    Public Sub PendenciaIsSavedWithItsExecution()
        Bpc.CodigosCup()
        Dim f As Saude.F77CUP_Cadastro = Bpc.AbreCup()
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.txNomeCUP.Text = "Pendência 17"
        f.cbFilial.ListIndex = 0
        f.mskData.Text = "04/03/2024"
        f.mskPrazo.Text = "29/03/2024"
        ' Bpc.Seleciona picks by code: 1701 chosen for plan type, origin and responsible comes
        ' back as D.CodTipoPlano, D.CodOrigem and D.CodResp.
        Bpc.Seleciona(f.cbTipoPlano, 1701)
        Bpc.Seleciona(f.cbOrigem, 1701)
        Bpc.Seleciona(f.cbResp, 1701)
        ' CRMATR1 gives the emitter and CRMATR2 the responsible; codes 1 and 3 come back as
        ' D.CodPesEmitente and D.CodPesResponsavel.
        f.CRMATR1.CR_SetPessoa(1)
        f.CRMATR2.CR_SetPessoa(3)
        f.txAcao.Text = "Trocar o corrimão"
        f.cbStatus1.ListIndex = 2
        ' The tab is switched before the conclusion fields are typed, as a user would; those
        ' fields and the status (ListIndex 2, saved as A.Status 2) land in the SAU_CUP_ACAO row.
        f.SSTab2.Tab = 1
        f.mskConclusao.Text = "20/03/2024"
        f.txDescricao.Text = "Corrimão trocado"
        ' Cleared right before the save so the check below sees only the messages this save
        ' raises.
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' An empty join means the save showed no dialog at all; any message would appear in the
        ' failure text.
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        ' Header, detail and action are joined by CodCUP and NroControle; NroControle 1 is the
        ' entry's first line, mskPrazo becomes D.PrazoExec (compared as DATE), and mskData is not
        ' among the checked fields.
        Assert.Equal("1|1701|1701|1701|1|3|Trocar o corrimão|2024-03-29|2|2024-03-20|Corrimão trocado",
                     Sessao.Valor("SELECT CONCAT(D.NroControle, '|', D.CodTipoPlano, '|', D.CodOrigem, '|', D.CodResp, '|', D.CodPesEmitente, '|', D.CodPesResponsavel, '|', D.AcaoRealizar1, '|', DATE(D.PrazoExec), '|', A.Status, '|', DATE(A.Conclusao), '|', A.Obs1) FROM SAU_CUP_CADASTRO C JOIN SAU_CUP_DET D ON D.CodCUP = C.CodCUP JOIN SAU_CUP_ACAO A ON A.CodCUP = D.CodCUP AND A.NroControle = D.NroControle WHERE C.Nome = 'Pendência 17'"))
    End Sub

    <Fact>
    Public Sub PendenciaSaveNeedsActionAndACancellationNeedsItsReason()
        Bpc.CodigosCup()
        Dim f As Saude.F77CUP_Cadastro = Bpc.AbreCup()
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.txNomeCUP.Text = "Pendência 17 cancelada"
        f.mskData.Text = "04/03/2024"
        f.mskPrazo.Text = "29/03/2024"
        f.CRMATR1.CR_SetPessoa(1)
        f.CRMATR2.CR_SetPessoa(3)
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' With no action text, the save is expected to show exactly one message, and the Null
        ' check below confirms it wrote nothing.
        Assert.Single(CRStubs.DialogAnswers.Shown)
        f.txAcao.Text = "Cancelar a compra"
        ' ListIndex 3 is the status whose save asks for a cancellation reason; none is given, so
        ' the save stops with that message.
        f.cbStatus1.ListIndex = 3
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Contains("justificativa para o cancelamento", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Null(Sessao.Valor("SELECT CodCUP FROM SAU_CUP_CADASTRO WHERE Nome = 'Pendência 17 cancelada'"))
        ' Typed into a screen just opened, with no plan type, origin or responsible chosen, nothing
        ' is saved.
        f = Bpc.AbreCup()
        f.txNomeCUP.Text = "Pendência 17 cancelada"
        f.mskData.Text = "04/03/2024"
        f.mskPrazo.Text = "29/03/2024"
        f.CRMATR1.CR_SetPessoa(1)
        f.CRMATR2.CR_SetPessoa(3)
        f.txAcao.Text = "Cancelar a compra"
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Contains("não informado", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Null(Sessao.Valor("SELECT CodCUP FROM SAU_CUP_CADASTRO WHERE Nome = 'Pendência 17 cancelada'"))
    End Sub

    <Fact>
    Public Sub CupCadastroAuxiliarAddsAnOrigemAndKeepsOrigemOneLocked()
        Bpc.CodigosCup()
        Dim f As Saude.F77CUP_Cadastro = Bpc.AbreCup()
        ' With tab 3 and opTipo(1), the auxiliary edits go to SAU_CUP_ORIGEM, as the queries below
        ' show.
        f.SSTab2.Tab = 3
        f.opTipo(1).Value = True
        ' Read before the add: the code shown here is the one the new row takes, and the queries
        ' use it.
        Dim sCod As String = f.txtCodDescAux.Text
        f.txtDescAux.Text = "Auditoria 17"
        f.cmdAdicionarAux.PerformClick()
        ' A new origin added without touching chkHabilitado is stored with Habilitado 0.
        Assert.Equal("Auditoria 17|0", Sessao.Valor("SELECT CONCAT(Descricao, '|', Habilitado) FROM SAU_CUP_ORIGEM WHERE Codigo = " & sCod))
        Assert.Contains("Auditoria 17", f.cbOrigem.Items.Cast(Of Object)().Select(Function(o) o.ToString()))
        ' Origin 1 is selected, and adding over it must be refused with Registro Bloqueado,
        ' leaving its description unchanged.
        f.grdCadAux.ClickCell(Linha(f.grdCadAux, 0, "1"), 0)
        f.txtDescAux.Text = "Outra origem"
        CRStubs.DialogAnswers.Shown.Clear()
        f.cmdAdicionarAux.PerformClick()
        Assert.Contains("Registro Bloqueado", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal("Pirâmide de Segurança", Sessao.Valor("SELECT Descricao FROM SAU_CUP_ORIGEM WHERE Codigo = 1"))
        f.grdCadAux.ClickCell(Linha(f.grdCadAux, 0, sCod), 0)
        ' 6 is VB6's vbYes and answers the removal confirmation.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.cmdRemoverAux.PerformClick()
        Assert.Null(Sessao.Valor("SELECT Descricao FROM SAU_CUP_ORIGEM WHERE Codigo = " & sCod))
    End Sub

    <Fact>
    Public Sub CupAnexoIsAddedShownExportedAndRemoved()
        Dim iCod As Integer = Bpc.Cup("Pendência 17 anexo")
        Dim f As Saude.F77CUP_Cadastro = Bpc.AbreCup()
        f.grdCUP.ClickCell(Linha(f.grdCUP, 0, CStr(iCod)), 0)
        f.SSTab2.Tab = 2
        ' The queued path is the file the add button receives when it asks for one.
        Dim sOrigem As String = Bpc.Imagem("cup17.bmp")
        CRStubs.DialogAnswers.Queue.Enqueue(sOrigem)
        f.cmdAdicAnexoReu.PerformClick()
        ' The list shows a two-digit sequence, a dash and the file name; the count joins
        ' SAU_CUP_ANEXO to its stored SAU_CUP_ARQUIVO content.
        Assert.Equal("01-cup17.bmp", f.lstReuAnexos.List(0))
        Assert.Equal(1L, Sessao.Valor("SELECT COUNT(*) FROM SAU_CUP_ANEXO A JOIN SAU_CUP_ARQUIVO Q ON Q.ChavePrincipal = A.ChavePrincipal WHERE A.CodCUP = " & iCod & " AND A.NroControle = 1"))
        f.lstReuAnexos.ListIndex = 0
        Assert.NotNull(f.picBoxReunioes.Image)
        Dim sDestino As String = IO.Path.Combine(IO.Path.GetTempPath(), "cup17exportado.bmp")
        ' Exported over a larger file of that name.
        IO.File.WriteAllBytes(sDestino, New Byte(9999) {})
        CRStubs.DialogAnswers.Queue.Enqueue(sDestino)
        f.Command1.PerformClick()
        ' The 10000 zero bytes written first are longer than the bitmap, so equal bytes show the
        ' export replaced the file instead of writing over its start and leaving the tail.
        Assert.Equal(IO.File.ReadAllBytes(sOrigem), IO.File.ReadAllBytes(sDestino))
        f.cmdRemovAnexoReu.PerformClick()
        ' Stored files are keyed 001_<code>_<line>_<sequence>; in the LIKE, \_ is a literal
        ' underscore, so every file of this entry is counted and none may be left.
        Assert.Equal(0L, Sessao.Valor("SELECT COUNT(*) FROM SAU_CUP_ARQUIVO WHERE ChavePrincipal LIKE '001\_" & iCod & "\_%'"))
    End Sub

    <Fact>
    Public Sub CupImprimeFiltersTheChosenItemAndOrigem()
        Dim iCod As Integer = Bpc.Cup("Pendência 17 impressa")
        ' A second entry exists so the print filter has to single out the first.
        Bpc.Cup("Pendência 17 fora")
        Dim f As Saude.F77CUP_Cadastro = Bpc.AbreCup()
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim p As Saude.f77CUP_Imprime = Application.OpenForms.OfType(Of Saude.f77CUP_Imprime)().First()
        p.mskDataIni.Text = "01/01/2024"
        p.mskDataFim.Text = "31/12/2024"
        ' List items start with the code and a space, so StartsWith finds the entry's row.
        p.lstCUP.Selected(p.lstCUP.Items.Cast(Of Object)().ToList().FindIndex(Function(o) o.ToString().StartsWith(CStr(iCod) & " "))) = True
        p.lstOrigem.Selected(p.lstOrigem.Items.Cast(Of Object)().ToList().FindIndex(Function(o) o.ToString().StartsWith("1701 "))) = True
        ' ListIndex 1 comes out as STATUS = 1 in the formula checked below.
        p.cbStatus.ListIndex = 1
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        ' UltimoArquivo names the file holding the last report request; the layout and selection
        ' formula are read from it.
        Dim sPedido As String = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        Assert.Contains("sauCadCUP.rpt", sPedido)
        Assert.Contains("{SAU_CUP_DET.DATACAD} In Date(2024,1,1) To Date(2024,12,31)", sPedido)
        Assert.Contains("AND (({SAU_CUP_CADASTRO.CODCUP} = " & iCod & " AND {SAU_CUP_DET.NROCONTROLE} = 1))", sPedido)
        Assert.Contains("{SAU_CUP_DET.CodOrigem} IN [1701]", sPedido)
        Assert.Contains("{SAU_CUP_ACAO.STATUS} = 1", sPedido)
    End Sub

    <Fact>
    Public Sub CupExcluiRemovesTheChosenEntryAndItsAnexos()
        Dim iCod As Integer = Bpc.Cup("Pendência 17 excluída")
        ' An attachment and its stored file are inserted by hand under key 001_<code>_1_1, so the
        ' exclusion has something to remove.
        Executa("INSERT INTO SAU_CUP_ANEXO (ChavePrincipal, CodEmpresa, CodCUP, NroControle, Sequencial, NomeArquivo, ExtArquivo) VALUES ('001_" & iCod & "_1_1', '001', " & iCod & ", 1, 1, 'a', 'bmp')")
        Executa("INSERT INTO SAU_CUP_ARQUIVO (ChavePrincipal, Arquivo) VALUES ('001_" & iCod & "_1_1', 'x')")
        Dim f As Saude.F77CUP_Cadastro = Bpc.AbreCup()
        f.grdCUP.ClickCell(Linha(f.grdCUP, 0, CStr(iCod)), 0)
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        ' 1|0|0|0: the SAU_CUP_CADASTRO header stays, while its detail, action and attachment rows
        ' are gone.
        Assert.Equal("1|0|0|0", Sessao.Valor("SELECT CONCAT((SELECT COUNT(*) FROM SAU_CUP_CADASTRO WHERE CodCUP = " & iCod & "), '|', (SELECT COUNT(*) FROM SAU_CUP_DET WHERE CodCUP = " & iCod & "), '|', (SELECT COUNT(*) FROM SAU_CUP_ACAO WHERE CodCUP = " & iCod & "), '|', (SELECT COUNT(*) FROM SAU_CUP_ANEXO WHERE CodCUP = " & iCod & "))"))
    End Sub

    <Fact>
    Public Sub CupExcluiIsRefusedWithoutTheDeletePrivilege()
        Dim iCod As Integer = Bpc.Cup("Pendência 17 sem exclusão")
        ' The Brigada privilege string and HSIS.UsrNivel are shared global state, so both are
        ' saved and restored in Finally to keep this test from affecting others.
        Dim sPriv As String = Saude.O_SAU.O_Priv.Brigada
        Saude.O_SAU.O_Priv.Brigada = "1101"
        Dim f As Saude.F77CUP_Cadastro = Bpc.AbreCup()
        CR77LibLogin.HSIS.UsrNivel = 1
        Try
            f.grdCUP.ClickCell(Linha(f.grdCUP, 0, CStr(iCod)), 0)
            CRStubs.DialogAnswers.Shown.Clear()
            ' A yes is queued anyway, so if a confirmation were asked it would pass; the unchanged
            ' detail count then shows that the privilege check refused the exclusion.
            CRStubs.DialogAnswers.Queue.Enqueue(6)
            f.CRTBAR1.CR_ClicaBotao(EXCLUI)
            Assert.Contains("sem privilégio", String.Join(" | ", CRStubs.DialogAnswers.Shown))
            Assert.Equal(1L, Sessao.Valor("SELECT COUNT(*) FROM SAU_CUP_DET WHERE CodCUP = " & iCod))
        Finally
            CR77LibLogin.HSIS.UsrNivel = 0
            Saude.O_SAU.O_Priv.Brigada = sPriv
        End Try
    End Sub

End Class
