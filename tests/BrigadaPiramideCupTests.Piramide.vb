Imports Xunit

''' <summary>
''' Safety pyramid and action plan (F77Piram_Cadastro, f77Piram_Imprime) from Cadastros ›
''' Pirâmide de Segurança - Plano de Ação.
''' </summary>
Partial Public Class BrigadaPiramideCupTests

    <Fact>
    Public Sub PiramideOcorrenciaWithPendingPlanMailsTheResponsibleAndOpensACupItem()
        Bpc.CodigosPiramide()
        ' Person 1702 gets a registration and a person row with an e-mail address, so the
        ' responsible chosen below can be mailed.
        Executa("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteCodAgrupMatr, mteCandidato, mteUltSituacao) VALUES (1702, '001', 1, 1702, 'Responsável 17', 'EMP', 0, '1')")
        Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa, pesEmail) VALUES (1702, '01', 'resp17@empresa.com')")
        Dim f As Saude.F77Piram_Cadastro = Bpc.AbrePiramide()
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.txCodPiram.Text = "17PA"
        f.txNomePiram.Text = "Pirâmide 17"
        ' ListIndex 0 of cbFilial is saved as NroFilial 1.
        f.cbFilial.ListIndex = 0
        f.mskData.Text = "05/03/2024"
        f.txDescricao.Text = "Piso escorregadio no galpão"
        Bpc.Seleciona(f.cbLocal, 1701)
        Bpc.Seleciona(f.cbNatureza, 1701)
        Bpc.Seleciona(f.cbClassificacao, 1701)
        f.CRMATR1.CR_SetPessoa(1)
        f.CRMATR2.CR_SetPessoa(1702)
        f.SSTab2.Tab = 1
        f.cbStatus.ListIndex = 0
        f.mskPrazo.Text = "30/03/2024"
        ' CRMATR3 on the action tab gives the action's responsible, stored as CodPesResp, while
        ' CRMATR1 and CRMATR2 fill CodPesEmitente and CodPesResponsavel.
        f.CRMATR3.CR_SetPessoa(1702)
        ' Taken a second before the save and passed with the code to Bpc.Mensagem to find the mail
        ' this save sends; the margin keeps a send time in the same second from falling before it.
        Dim dAntes As Date = Now.AddSeconds(-1)
        ' 6 (VB6's vbYes) answers the question the save asks; the checks below expect a CUP item
        ' to have been generated.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Contains("Controle Único de Pendência gerado", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal("Pirâmide 17|1", Sessao.Valor("SELECT CONCAT(Nome, '|', NroFilial) FROM SAU_PIRAM_CADASTRO WHERE CodPiramide = '17PA'"))
        Assert.Equal("1|1701|1701|1701|1|1702", Sessao.Valor("SELECT CONCAT(NroControle, '|', CodLocal, '|', CodNatureza, '|', CodClassificacao, '|', CodPesEmitente, '|', CodPesResponsavel) FROM SAU_PIRAM_DET WHERE CodPiramide = '17PA'"))
        ' Status ListIndex 0 is saved as Status 0, and mskPrazo as the DATE of Prazo.
        Assert.Equal("0|1702|2024-03-30", Sessao.Valor("SELECT CONCAT(Status, '|', CodPesResp, '|', DATE(Prazo)) FROM SAU_PIRAM_ACAO WHERE CodPiramide = '17PA' AND NroControle = 1"))
        Dim sMensagem As String = Bpc.Mensagem("17PA", dAntes)
        Assert.Contains("Para: resp17@empresa.com", sMensagem)
        ' The generated CUP item takes the pyramid's name, the origin Pirâmide de Segurança (code
        ' 1, locked in the CUP tests), the occurrence description as its action and status 0; plan
        ' type and responsible are checked through their code tables.
        Assert.Equal("Pirâmide 17|Pirâmide de Segurança|Corretivo|Segurança do Trabalho|1|1702|Piso escorregadio no galpão|0", Sessao.Valor("SELECT CONCAT(C.Nome, '|', O.Descricao, '|', T.Descricao, '|', R.Descricao, '|', D.CodPesEmitente, '|', D.CodPesResponsavel, '|', D.AcaoRealizar1, '|', A.Status) FROM SAU_CUP_CADASTRO C JOIN SAU_CUP_DET D ON D.CodCUP = C.CodCUP JOIN SAU_CUP_ACAO A ON A.CodCUP = D.CodCUP AND A.NroControle = D.NroControle JOIN SAU_CUP_ORIGEM O ON O.Codigo = D.CodOrigem JOIN SAU_CUP_TIPOPLANO T ON T.Codigo = D.CodTipoPlano JOIN SAU_CUP_RESP R ON R.Codigo = D.CodResp WHERE C.Nome = 'Pirâmide 17'"))
        ' With a prazo that is no date (31/04), the pending item's line is not written, and its
        ' insert is not audited as done.
        f = Bpc.AbrePiramide()
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.txCodPiram.Text = "17PD"
        f.txNomePiram.Text = "Pirâmide 17 prazo"
        f.cbFilial.ListIndex = 0
        f.mskData.Text = "05/03/2024"
        f.txDescricao.Text = "Degrau solto"
        Bpc.Seleciona(f.cbLocal, 1701)
        Bpc.Seleciona(f.cbNatureza, 1701)
        Bpc.Seleciona(f.cbClassificacao, 1701)
        f.CRMATR1.CR_SetPessoa(1)
        f.CRMATR2.CR_SetPessoa(1702)
        f.SSTab2.Tab = 1
        f.cbStatus.ListIndex = 0
        f.mskPrazo.Text = "31/04/2024"
        f.CRMATR3.CR_SetPessoa(1702)
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' The CUP header is still written under the pyramid's name; its code is read to check the
        ' detail and the audit.
        Dim sCup As String = CStr(Sessao.Valor("SELECT CodCUP FROM SAU_CUP_CADASTRO WHERE Nome = 'Pirâmide 17 prazo'"))
        Assert.Null(Sessao.Valor("SELECT CodCUP FROM SAU_CUP_DET WHERE CodCUP = " & sCup))
        ' CLng makes the count comparable with 0L whatever numeric type Valor returns.
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SIS_AUDITORIA WHERE Texto = 'Controle Único de Pendências/Inclui/Cód.: " & sCup & "'")))
    End Sub

    <Fact>
    Public Sub PiramideSaveNeedsDescriptionAndResponsible()
        Bpc.CodigosPiramide()
        Dim f As Saude.F77Piram_Cadastro = Bpc.AbrePiramide()
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.txCodPiram.Text = "17PB"
        f.mskData.Text = "05/03/2024"
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' With only code and date filled, the save is expected to show exactly one message.
        Assert.Single(CRStubs.DialogAnswers.Shown)
        f.txDescricao.Text = "Sem responsável"
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' Once the description is given, the next complaint is the missing responsible.
        Assert.Contains("Responsável pelo cadastro não informado", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Null(Sessao.Valor("SELECT Nome FROM SAU_PIRAM_CADASTRO WHERE CodPiramide = '17PB'"))
        ' Typed into a screen just opened, with no local, classification or nature chosen, nothing
        ' is saved.
        f = Bpc.AbrePiramide()
        f.txCodPiram.Text = "17PB"
        f.mskData.Text = "05/03/2024"
        f.txDescricao.Text = "Sem local"
        f.CRMATR1.CR_SetPessoa(1)
        f.CRMATR2.CR_SetPessoa(2)
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Contains("não informado", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Null(Sessao.Valor("SELECT Nome FROM SAU_PIRAM_CADASTRO WHERE CodPiramide = '17PB'"))
    End Sub

    <Fact>
    Public Sub PiramideCadastroAuxiliarAddsEditsAndRemovesANatureza()
        Dim f As Saude.F77Piram_Cadastro = Bpc.AbrePiramide()
        f.SSTab2.Tab = 3
        ' On this screen opTipo(1) points the auxiliary tab at SAU_PIRAM_NATUREZA, the table the
        ' queries below read.
        f.opTipo(1).Value = True
        Dim sCod As String = f.txtCodDescAux.Text
        f.txtDescAux.Text = "Queda 17"
        f.cmdAdicionarAux.PerformClick()
        Assert.Equal("Queda 17|0", Sessao.Valor("SELECT CONCAT(Descricao, '|', Habilitado) FROM SAU_PIRAM_NATUREZA WHERE Codigo = " & sCod))
        Assert.Contains("Queda 17", f.cbNatureza.Items.Cast(Of Object)().Select(Function(o) o.ToString()))
        f.grdCadAux.ClickCell(Linha(f.grdCadAux, 0, sCod), 0)
        ' With the row selected, the same add button updates it: the description stays and
        ' Habilitado goes from 0 to 1 under the same code.
        f.chkHabilitado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        f.cmdAdicionarAux.PerformClick()
        Assert.Equal("Queda 17|1", Sessao.Valor("SELECT CONCAT(Descricao, '|', Habilitado) FROM SAU_PIRAM_NATUREZA WHERE Codigo = " & sCod))
        f.grdCadAux.ClickCell(Linha(f.grdCadAux, 0, sCod), 0)
        ' 6 (vbYes) confirms the removal.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.cmdRemoverAux.PerformClick()
        Assert.Null(Sessao.Valor("SELECT Descricao FROM SAU_PIRAM_NATUREZA WHERE Codigo = " & sCod))
    End Sub

    <Fact>
    Public Sub PiramideImagemIsAttachedShownExportedAndRemoved()
        ' The attachment query below expects this pyramid to have detail line NroControle 1.
        Bpc.Piramide("17PI", 1)
        Dim f As Saude.F77Piram_Cadastro = Bpc.AbrePiramide()
        f.grdPiramide.ClickCell(Linha(f.grdPiramide, 0, "17PI"), 0)
        ' Row 1 of the detail grid is clicked so the attachment is tied to a detail line.
        f.grdPiramideSeq.ClickCell(1, 0)
        f.SSTab2.Tab = 2
        Dim sOrigem As String = Bpc.Imagem("local17.bmp")
        CRStubs.DialogAnswers.Queue.Enqueue(sOrigem)
        f.cmdAdicAnexoReu.PerformClick()
        Assert.Equal("01-local17.bmp", f.lstReuAnexos.List(0))
        Assert.Equal(1L, Sessao.Valor("SELECT COUNT(*) FROM SAU_PIRAM_ANEXO A JOIN SAU_PIRAM_ARQUIVO Q ON Q.ChavePrincipal = A.ChavePrincipal WHERE A.CodPiram = '17PI' AND A.NroControle = 1"))
        f.lstReuAnexos.ListIndex = 0
        Assert.NotNull(f.picBoxReunioes.Image)
        Dim sDestino As String = IO.Path.Combine(IO.Path.GetTempPath(), "piramide17.bmp")
        ' Exported over a larger file of that name.
        IO.File.WriteAllBytes(sDestino, New Byte(9999) {})
        CRStubs.DialogAnswers.Queue.Enqueue(sDestino)
        f.Command1.PerformClick()
        ' Equal bytes after the 10000-byte file was written first show the export replaced the
        ' whole file.
        Assert.Equal(IO.File.ReadAllBytes(sOrigem), IO.File.ReadAllBytes(sDestino))
        f.cmdRemovAnexoReu.PerformClick()
        ' No stored file may remain under keys starting 001_17PI_ once the attachment is removed.
        Assert.Equal(0L, Sessao.Valor("SELECT COUNT(*) FROM SAU_PIRAM_ARQUIVO WHERE ChavePrincipal LIKE '001_17PI_%'"))
    End Sub

    <Fact>
    Public Sub PiramideImprimeFiltersTheChosenOccurrence()
        Bpc.Piramide("17PR", 1)
        ' Two pyramids exist and only 17PS is selected, so the formula must name it and not 17PR.
        Bpc.Piramide("17PS", 1)
        Dim f As Saude.F77Piram_Cadastro = Bpc.AbrePiramide()
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim p As Saude.f77Piram_Imprime = Application.OpenForms.OfType(Of Saude.f77Piram_Imprime)().First()
        p.mskDataIni.Text = "01/01/2024"
        p.mskDataFim.Text = "31/12/2024"
        p.lstPiramide.Selected(p.lstPiramide.Items.Cast(Of Object)().ToList().FindIndex(Function(o) o.ToString().StartsWith("17PS "))) = True
        p.cbStatus.ListIndex = 0
        ' opTipoRelat(3) picks the layout: index 3 gives sauCadPiram4.rpt.
        p.opTipoRelat(3).Value = True
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim sPedido As String = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        Assert.Contains("sauCadPiram4.rpt", sPedido)
        Assert.Contains("{SAU_PIRAM_DET.DATACAD} In Date(2024,1,1) To Date(2024,12,31)", sPedido)
        Assert.Contains("AND (({SAU_PIRAM_CADASTRO.CODPIRAMIDE} = '17PS' AND {SAU_PIRAM_DET.NROCONTROLE} = 1))", sPedido)
        ' cbStatus ListIndex 0 becomes STATUS = 0.
        Assert.Contains("{SAU_PIRAM_ACAO.STATUS} = 0", sPedido)
    End Sub

    <Fact>
    Public Sub PiramideExcluiRemovesItsOccurrencesActionsAndImages()
        Bpc.Piramide("17PX", 1)
        ' An attachment and its stored file are inserted by hand under key 001_17PX_1_1, so the
        ' exclusion has something to remove.
        Executa("INSERT INTO SAU_PIRAM_ANEXO (ChavePrincipal, CodEmpresa, CodPiram, NroControle, Sequencial, NomeArquivo, ExtArquivo) VALUES ('001_17PX_1_1', '001', '17PX', 1, 1, 'a', 'bmp')")
        Executa("INSERT INTO SAU_PIRAM_ARQUIVO (ChavePrincipal, Arquivo) VALUES ('001_17PX_1_1', 'x')")
        Dim f As Saude.F77Piram_Cadastro = Bpc.AbrePiramide()
        f.grdPiramide.ClickCell(Linha(f.grdPiramide, 0, "17PX"), 0)
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        ' All five counts are 0: unlike the CUP exclusion, which keeps its header, this one
        ' removes the SAU_PIRAM_CADASTRO row along with detail, action, attachment and stored
        ' file.
        Assert.Equal("0|0|0|0|0", Sessao.Valor("SELECT CONCAT((SELECT COUNT(*) FROM SAU_PIRAM_CADASTRO WHERE CodPiramide = '17PX'), '|', (SELECT COUNT(*) FROM SAU_PIRAM_DET WHERE CodPiramide = '17PX'), '|', (SELECT COUNT(*) FROM SAU_PIRAM_ACAO WHERE CodPiramide = '17PX'), '|', (SELECT COUNT(*) FROM SAU_PIRAM_ANEXO WHERE CodPiram = '17PX'), '|', (SELECT COUNT(*) FROM SAU_PIRAM_ARQUIVO WHERE ChavePrincipal = '001_17PX_1_1'))"))
        ' Linha fails with an xunit assertion when no row matches, so this shows the grid was
        ' refilled without 17PX.
        Assert.Throws(Of Xunit.Sdk.XunitException)(Function() Linha(f.grdPiramide, 0, "17PX"))
    End Sub

    <Fact>
    Public Sub PiramideExcluiIsRefusedWithoutTheDeletePrivilege()
        Bpc.Piramide("17PN", 1)
        ' The privilege string and UsrNivel are global, so both are restored in Finally to keep
        ' them from leaking into other tests.
        Dim sPriv As String = Saude.O_SAU.O_Priv.Brigada
        Saude.O_SAU.O_Priv.Brigada = "1101"
        Dim f As Saude.F77Piram_Cadastro = Bpc.AbrePiramide()
        CR77LibLogin.HSIS.UsrNivel = 1
        Try
            f.grdPiramide.ClickCell(Linha(f.grdPiramide, 0, "17PN"), 0)
            CRStubs.DialogAnswers.Shown.Clear()
            ' A yes is queued anyway; the unchanged detail count then shows that the privilege
            ' check, not a declined confirmation, stopped the exclusion.
            CRStubs.DialogAnswers.Queue.Enqueue(6)
            f.CRTBAR1.CR_ClicaBotao(EXCLUI)
            Assert.Contains("sem privilégio", String.Join(" | ", CRStubs.DialogAnswers.Shown))
            Assert.Equal(1L, Sessao.Valor("SELECT COUNT(*) FROM SAU_PIRAM_DET WHERE CodPiramide = '17PN'"))
        Finally
            CR77LibLogin.HSIS.UsrNivel = 0
            Saude.O_SAU.O_Priv.Brigada = sPriv
        End Try
    End Sub

End Class
