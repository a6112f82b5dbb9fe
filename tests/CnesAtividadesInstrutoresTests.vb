Imports Saude.Tests.AuxCadastros
Imports Xunit

''' <summary>
''' Jobs of the Cadastros menu: CNES, activities of the cargos and employees, instructors.
''' </summary>
Public Class CnesAtividadesInstrutoresTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test method, so Sessao.BaseDaClasse runs
    ''' before every test here and gets that test's instance.
    ''' </summary>
    Public Sub New()
        Sessao.BaseDaClasse(Me)
    End Sub


    <Fact>
    Public Sub CNESIncluiEditaEExclui()
        Dim m = Sessao.MDI()
        m.mnuCadOpc(19).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f77CNES)().First()
        ' Vistos() reports the dialogs shown, joined with " | " as the instructor test's check
        ' shows, so the list is cleared first and only this test's messages are compared.
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.txCodCNES.Text = "1515151"
        ' Saving with only the code filled must be refused by the mandatory-field check and store
        ' nothing; the name, street type and street given next are what make the record valid.
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("Crítica: Campo obrigatório não informado ou com valor inválido!", Vistos())
        f.txNomeCNES.Text = "UBS 15"
        Cad.EscolheNaLista("AV", Sub() f.cmdPList(4).PerformClick())
        f.txEndRua.Text = "Paulista"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' CONCAT_WS joins with single spaces, so the expected text proves the name, the picked
        ' code "AV", the street-type text that came with it and the street were all stored in the
        ' one row.
        Assert.Equal("UBS 15 AV Avenida Paulista", Sessao.Valor("SELECT CONCAT_WS(' ', NomeUnidade, CodTipoLogradouro, TipoLogradouro, EndRua) FROM CAD_CNES WHERE codCNES = '1515151'"))

        ' Clicking the row whose column 0 holds the code loads that unit for editing, so the next
        ' Save updates the same row; the telephone check proves it changed rather than a second
        ' row appearing.
        f.grCNES.ClickCell(Linha(f.grCNES, 0, "1515151"), 0, True)
        f.txTelefone.Text = "1133334444"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("1133334444", Sessao.Valor("SELECT Telefone FROM CAD_CNES WHERE codCNES = '1515151'"))

        ' The stub answers the deletion confirmation with 6, the Visual Basic value for Yes, so
        ' Exclui goes ahead and the count below drops to zero.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        ' COUNT(*) is turned into a Long so that Assert.Equal compares it with 0L as numbers of
        ' the same type.
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CAD_CNES WHERE codCNES = '1515151'")))
        ' The form is unloaded because each test finds its form with OfType(...).First(), and a
        ' form left open could be picked up by a later test.
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub AtividadesDoCargoVinculaRecusaDataInvalidaEImprime()
        Dim m = Sessao.MDI()
        m.mnuCadOpcAtvPeInAp(0).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f77AtvCargosPeInAp)().First()
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        Cad.Escolhe(f.cbFilial, "1")
        Cad.EscolheNaLista("01", Sub() f.cmdPLst(0).PerformClick())
        Cad.EscolheNaLista("001", Sub() f.cmdPLst(3).PerformClick())
        Cad.EscolheNaLista("02", Sub() f.cmdPLst(2).PerformClick())
        ' Month 13 makes the date invalid, so Save must stop at the critique even with filial,
        ' lotação, cargo and activity all chosen.
        f.mskDtVinculacao.Text = "31/13/2024"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("Crítica: Campo obrigatório não informado ou com valor inválido!", Vistos())
        f.mskDtVinculacao.Text = "01/03/2024"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' DATE() drops the time part, so the check reads "2024-03-01" followed by Habilitado,
        ' which a new link stores as 0.
        Assert.Equal("2024-03-01 0", Sessao.Valor("SELECT CONCAT_WS(' ', DATE(DtVinculacao), Habilitado) FROM CES_CARGO_ATV_PEINAP WHERE NroFilial = 1 AND CodLotacao = '01' AND CodCargo = '001' AND CodAtvPeInAp = '02'"))
        ' Row 0 of the grid is its header, so row 1 holds the first linked activity, here the one
        ' just saved.
        Assert.Equal("02", f.grAtv.TextMatrix(1, 0))

        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim p = Application.OpenForms.OfType(Of Saude.f77AtvCargosImprime)().First()
        p.optOpc(3).Checked = True
        Dim r = Cad.Relatorio(Sub() p.CRTBAR1.CR_ClicaBotao(IMPRIME))
        Assert.Contains("SauVincAtvCargos", r)
        ' Option 3 of the print form filters by the current filial, lotação and cargo, which are
        ' the values chosen for the saved link.
        Assert.Contains("{CES_CARGO_ATV_PEINAP.NroFilial} = 1 AND {CES_CARGO_ATV_PEINAP.CodLotacao} = '01' AND {CES_CARGO_ATV_PEINAP.CodCargo} = '001'", r)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub AtividadesIndividuaisVinculaAoColaboradorEImprime()
        Dim m = Sessao.MDI()
        m.mnuCadOpcAtvPeInAp(1).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f77AtvIndivPeInAp)().First()
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        ' Person 2 is chosen through the matrícula control; the print form later finds the same
        ' person through matrícula 102.
        f.CRMATR1.CR_SetPessoa(2)
        Cad.EscolheNaLista("01", Sub() f.cmdPLst(0).PerformClick())
        Cad.EscolheNaLista("002", Sub() f.cmdPLst(1).PerformClick())
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' Here the date is left empty rather than invalid, and the same mandatory-field critique
        ' must block the save.
        Assert.Equal("Crítica: Campo obrigatório não informado ou com valor inválido!", Vistos())
        f.mskDtVinculacao.Text = "15/04/2024"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("2024-04-15 0", Sessao.Valor("SELECT CONCAT_WS(' ', DATE(DtVinculacao), Habilitado) FROM RGL_ATV_PEINAP_INDIV WHERE CodPessoa = 2 AND CodCargo = '002' AND CodAtvPeInAp = '01'"))
        ' The tree key is "P" followed by the person code, so node "P2" loads person 2's
        ' activities into the grid, whose column 2 shows the activity code.
        f.TWAtvIndiv.ClickNode(f.TWAtvIndiv.Nodes("P2"))
        Assert.Equal("01", f.grAtv.TextMatrix(1, 2))

        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim p = Application.OpenForms.OfType(Of Saude.f77AtvIndivImprime)().First()
        Cad.Escolhe(p.cbFilial, "1")
        Cad.Escolhe(p.cbTpPess, "01-")
        p.txNroMatric.Text = "102"
        p.optOpc(3).Checked = True
        Dim r = Cad.Relatorio(Sub() p.CRTBAR1.CR_ClicaBotao(IMPRIME))
        Assert.Contains("SauVincAtvIndiv", r)
        ' Filial 1, person type "01-" and matrícula 102 resolve to person 2, and the report
        ' selection carries that person code.
        Assert.Contains("{MATRICULA_EXTERNA.mteCodPessoa} = 2", r)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub InstrutoresExternoComDadosRecusaExcluirEmUsoEImprime()
        Dim m = Sessao.MDI()
        m.mnuCadOpc(23).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.fInstrutorGuia)().First()
        CRStubs.DialogAnswers.Shown.Clear()
        ' The handlers are registered before the Include click, so they fill each window as it
        ' opens; the data-form handler is registered inside the editor handler because that form
        ' only opens from the editor's button.
        Sessao.AoAbrir(Of Saude.fInstrutorEdita)(
            Sub(d)
                d.txCdInstr.Text = "15I"
                d.optOrigInstr(1).Checked = True
                ' Saving before the name is typed must show "Denominação não informada!", which is
                ' why the check after Include expects that critique first.
                d.CRTBAR1.CR_ClicaBotao(SALVA)
                d.txNome.Text = "Prof. Quinze"
                d.txValorHora.Text = "50"
                d.CRTBAR1.CR_ClicaBotao(SALVA)
                Sessao.AoAbrir(Of Saude.fInstrutorDados)(
                    Sub(x)
                        x.txMunic.Text = "Campinas"
                        ' The state is typed in lower case and read back as "SP", so the screen
                        ' stores it in capitals.
                        x.txUF.Text = "sp"
                        x.CRTBAR1.CR_ClicaBotao(SALVA)
                        ' The screen keeps Salvar on after saving and asks again on leaving: No.
                        CRStubs.DialogAnswers.Queue.Enqueue(7)
                        x.CRTBAR1.CR_ClicaBotao(SAI)
                    End Sub)
                d.cmdDadosInstr.PerformClick()
                d.CRTBAR1.CR_ClicaBotao(SAI)
            End Sub)
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        ' StartsWith is used because more messages may follow the critique and the success notice
        ' in the same list.
        Assert.StartsWith("Crítica: Denominação não informada! | Aviso: Operação realizada com sucesso!", Vistos())
        Assert.Equal("Prof. Quinze 1 50", Sessao.Valor("SELECT CONCAT_WS(' ', itrNome, itrOrigem, itrValorHoraAula) FROM TRN_INSTRUTOR WHERE itrCodInstrutor = '15I'"))
        Assert.Equal("Campinas SP", Sessao.Valor("SELECT CONCAT_WS(' ', ddiEndMunicipio, ddiEndEstado) FROM TRN_DADO_INSTRUTOR WHERE ddiCodInstrutor = '15I'"))

        ' A link row in the event-instructor table puts instructor 15I in use, under the company
        ' that CR77Lib.P_EmpCurso returns, so the exclusion below must be refused.
        Executa("INSERT INTO TRN_EVENTO_INSTRUTOR (ievCodEmpresa, ievCodInstrutor) VALUES ('" & CR77Lib.P_EmpCurso & "', '15I')")
        f.TWInstr.ClickNode(f.TWInstr.Nodes("I15I"))
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Contains("em uso em Instrutores do Evento", Vistos())
        ' The refused exclusion leaves exactly one row for the instructor.
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM TRN_INSTRUTOR WHERE itrCodInstrutor = '15I'")))

        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim p = Application.OpenForms.OfType(Of Saude.f76InstrutorImprime)().First()
        p.optOpc(1).Checked = True
        Dim r = Cad.Relatorio(Sub() p.cmdImprime.PerformClick())
        Assert.Contains("rtinst", r)
        ' Option 1 of the print form narrows the report to the instructor selected in the tree,
        ' which is 15I.
        Assert.Contains("{TRN_INSTRUTOR.itrCodInstrutor} = '15I'", r)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
