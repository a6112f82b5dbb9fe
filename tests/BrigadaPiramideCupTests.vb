Imports Xunit

''' <summary>
''' Fire brigade (f77BRGDI_Cadastro, f77BRGDI_Ata, f77BRGDI_Simulado), driven from Cadastros ›
''' Gestão da Brigada de Incêndio. Test rows use codes starting with 17.
''' </summary>
Public Class BrigadaPiramideCupTests

    <Fact>
    Public Sub BrigadaIsSavedFromItsScreen()
        CRStubs.DialogAnswers.Shown.Clear()
        Dim m As Saude.MDISaude = Sessao.MDI()
        m.mnuCadOpc(25).PerformClick()
        Dim f As Saude.f77BRGDI_Cadastro = Application.OpenForms.OfType(Of Saude.f77BRGDI_Cadastro)().First()
        f.CRTBAR1.CR_ClicaBotao(3)
        f.txCodBrigada.Text = "17A"
        f.txDescricao.Text = "Brigada 17"
        f.txeDataInicio.Text = "01/01/2024"
        f.txeDataFim.Text = "31/12/2024"
        f.txtDataFormacao.Text = "15/12/2023"
        f.cbFilial.ListIndex = 0
        f.CRTBAR1.CR_ClicaBotao(6)
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal("Brigada 17|1|2024-12-31", Sessao.Valor("SELECT CONCAT(DescBrigada, '|', NroFilial, '|', DATE(dtVigFim)) FROM SAU_BRGDI_CADASTRO WHERE CodBrigada = '17A'"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub BrigadaSaveRefusesMissingCodeAndBadDate()
        Dim m As Saude.MDISaude = Sessao.MDI()
        m.mnuCadOpc(25).PerformClick()
        Dim f As Saude.f77BRGDI_Cadastro = Application.OpenForms.OfType(Of Saude.f77BRGDI_Cadastro)().First()
        f.CRTBAR1.CR_ClicaBotao(3)
        f.txDescricao.Text = "Brigada sem código"
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(6)
        Assert.Single(CRStubs.DialogAnswers.Shown)
        f.txCodBrigada.Text = "17X"
        f.txeDataInicio.Text = "31/02/2024"
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(6)
        Assert.Single(CRStubs.DialogAnswers.Shown)
        Assert.Null(Sessao.Valor("SELECT CodBrigada FROM SAU_BRGDI_CADASTRO WHERE CodBrigada = '17X'"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub CadastroAuxiliarIsAddedAndRemoved()
        Dim f As Saude.f77BRGDI_Cadastro = Brg.Abre("17C")
        f.SSTab2.Tab = 6
        f.lstTpCad.ListIndex = 1
        Dim sCod As String = f.txtCodDescAux.Text
        Assert.StartsWith("MDS", sCod)
        f.txtDescAux.Text = "Transferência 17"
        f.CRTBAR1.CR_ClicaBotao(6)
        Assert.Equal("Motivo da Saída", Sessao.Valor("SELECT TipoCad FROM SAU_BRGDI_CADAUX WHERE DescCadAux = 'Transferência 17'"))
        f.grdCadAux.ClickCell(Brg.Linha(f.grdCadAux, sCod), 0)
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(5)
        Assert.Null(Sessao.Valor("SELECT TipoCad FROM SAU_BRGDI_CADAUX WHERE DescCadAux = 'Transferência 17'"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub MembroIsSavedAndAnAwayEmployeeIsRefused()
        Brg.Executa("INSERT INTO SAU_BRGDI_CADAUX (TipoCad, CodDesc, Sequencial, DescCadAux) VALUES ('Função/Cargo do Brigadista', 'FCB1701', 1701, 'Líder 17')")
        Brg.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteCodAgrupMatr, mteCandidato, mteUltSituacao) VALUES (1701, '001', 1, 1701, 'Pessoa Afastada 17', 'EMP', 0, '02')")
        Brg.Executa("INSERT INTO SITUACAO_PESSOA (sitCodPessoa, sitDataInicio, sitDataFim, sitCodSituacao) VALUES (1701, '2020-01-01', NULL, '02')")
        Dim f As Saude.f77BRGDI_Cadastro = Brg.Abre("17M")
        f.CRMATR1.CR_SetPessoa(2)
        Brg.Escolhe("FCB1701")
        f.cmdPlst(2).PerformClick()
        f.mskEngaj.Text = "01/02/2024"
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(6)
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal("FCB1701", Sessao.Valor("SELECT CodFuncao FROM SAU_BRGDI_MEMBRO WHERE CodBrigada = '17M' AND CodPessoa = 2"))

        f.CRMATR1.CR_SetPessoa(1701)
        f.cmdPlst(2).PerformClick()
        f.mskEngaj.Text = "01/02/2024"
        f.CRTBAR1.CR_ClicaBotao(6)
        Assert.Contains("afastamento de (Afastado)", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Null(Sessao.Valor("SELECT CodFuncao FROM SAU_BRGDI_MEMBRO WHERE CodBrigada = '17M' AND CodPessoa = 1701"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class

''' <summary>
''' Test data and steps shared by the brigade, pyramid and pending-items tests.
''' </summary>
Friend Module Brg

    Public Sub Executa(ByVal pSQL As String)
        CR77LibLogin.HSIS.BDConexao.Execute(pSQL)
    End Sub

    ''' <summary>
    ''' The row of pGrade whose first column holds pTexto.
    ''' </summary>
    Public Function Linha(ByVal pGrade As VBLibrary.VB6MSFlexGrid, ByVal pTexto As String) As Integer
        For i As Integer = 1 To pGrade.Rows - 1
            If pGrade.TextMatrix(i, 0) = pTexto Then Return i
        Next
        Throw New Xunit.Sdk.XunitException("no row " & pTexto)
    End Function

    ''' <summary>
    ''' Answers the next pick lists with the row whose first column is pValor.
    ''' </summary>
    Public Sub Escolhe(ByVal pValor As String)
        CRPLst80.PL.AutoEscolha = Function(t As DataTable) t.Rows.Cast(Of DataRow)().ToList().FindIndex(Function(r) Convert.ToString(r(0)).Trim() = pValor)
    End Sub

    ''' <summary>
    ''' A brigade of filial 1 (inserted here), its screen opened from the menu with the brigade
    ''' chosen in the grid.
    ''' </summary>
    Public Function Abre(ByVal pCodBrigada As String) As Saude.f77BRGDI_Cadastro
        Executa("INSERT INTO SAU_BRGDI_CADASTRO (CodEmpresa, NroFilial, CodBrigada, DescBrigada, dtVigIni, dtVigFim, dtFormacao) VALUES ('001', 1, '" & pCodBrigada & "', 'Brigada " & pCodBrigada & "', '2024-01-01', '2024-12-31', '2023-12-15')")
        CRPLst80.PL.AutoEscolha = Nothing
        Dim m As Saude.MDISaude = Sessao.MDI()
        m.mnuCadOpc(25).PerformClick()
        Dim f As Saude.f77BRGDI_Cadastro = Application.OpenForms.OfType(Of Saude.f77BRGDI_Cadastro)().First()
        f.grdBrigada.ClickCell(Linha(f.grdBrigada, pCodBrigada), 0)
        Return f
    End Function

End Module
