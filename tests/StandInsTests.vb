Imports CR77LibLogin
Imports Xunit

''' <summary>
''' The stand-ins of the migration runtime and of ADO, through the program's own forms and
''' classes.
''' </summary>
Public Class StandInsTests
    ''' <summary>
    ''' The constructor runs before each test; BaseDaClasse reseeds and closes leftover screens only
    ''' when the class changes, so tests here can see rows that earlier tests of this class left.
    ''' </summary>
    Public Sub New()
        Sessao.BaseDaClasse(Me)
    End Sub

    <Fact>
    Public Sub ModalFormRunsLoadThenUnloadWithItsOptionArray()
        Sessao.MDI()
        ' Seeding 9 lets the 0 checked after the show prove the form's load reset the value before
        ' the handler ran.
        CR77Lib.P_LatPartAtingida = 9
        Dim iNaCarga As Integer = -1
        ' Registered before Show because Show(1, ...) is modal and blocks; the timer fires inside
        ' the modal loop, picks option 2 and clicks OK, which should leave 2 in P_LatPartAtingida.
        Sessao.AoAbrir(Of Saude.f77InfLatPartAtingida)(
            Sub(f)
                iNaCarga = CR77Lib.P_LatPartAtingida
                f.opESLateralidade(2).Value = True
                f.cmdOK.PerformClick()
            End Sub)
        Saude.My.MyProject.Forms.f77InfLatPartAtingida.Show(1, Nothing)
        Assert.Equal(0, iNaCarga)
        Assert.Equal(2, CR77Lib.P_LatPartAtingida)
    End Sub

    <Fact>
    Public Sub ListScreenFillsItsGridAndFollowsClicksToolbarAndTyping()
        Dim m As Saude.MDISaude = Sessao.MDI()
        ' Removes T5 rows that an earlier run may have left, since the seed is restored only when
        ' the class changes.
        HSIS.BDConexao.Execute("DELETE FROM GSE_CARGO WHERE CodGSE LIKE 'T5%'")
        HSIS.BDConexao.Execute("INSERT INTO GSE_CARGO (CodEmpresa, CodGSE, Denominacao) VALUES ('" & CR77Lib.P_EmpCargo & "', 'T5A', 'Grupo T5')")
        m.mnuCadGSEOpc(1).PerformClick()
        Dim f As Saude.f77GSECargo = Saude.My.MyProject.Forms.f77GSECargo
        ' The search starts at row 1, so row 0 is left out; First throws when no row holds T5A.
        Dim iLinha As Integer = Enumerable.Range(1, f.grArea.Rows - 1).First(Function(i) f.grArea.TextMatrix(i, 0) = "T5A")
        f.grArea.ClickCell(iLinha, 1)
        Assert.Equal(iLinha, f.grArea.Row)
        Assert.Equal("Grupo T5", f.grArea.TextMatrix(f.grArea.Row, 1))
        Assert.True(f.cmdVcLotac.Enabled)
        ' In insert mode the code field is enabled, but Salva stays off until the description gets
        ' text.
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        Assert.True(f.txCodArea.Enabled)
        Assert.False(f.CRTBAR1.CR_BotaoAtivo(SALVA))
        f.txDenomArea.Text = "Novo"
        Assert.True(f.CRTBAR1.CR_BotaoAtivo(SALVA))
        f.CRTBAR1.CR_ClicaBotao(CANCELA)
        VBLibrary.VB6Methods.Unload6(f)
        Assert.False(f.Visible)
        HSIS.BDConexao.Execute("DELETE FROM GSE_CARGO WHERE CodGSE LIKE 'T5%'")
    End Sub

    <Fact>
    Public Sub DataClassWritesReadsAndRollsBackAFailedDelete()
        Sessao.Abre()
        Dim o As New Saude.oExmMedicoPCNew
        o.BD = HSIS.BDConexao
        o.TipoBanco = HSIS.BDClasse
        o.CodEmpresa = CR77Lib.P_EmpExMed
        o.CodExameMedico = "T6X"
        o.Denominacao = "Exame T6"
        ' False confirms T6X is absent before Salva(1) writes it; Retorno 0 is taken as success.
        Assert.False(o.BuscaChave())
        o.Salva(1)
        Assert.Equal(0, CInt(o.Retorno))
        Assert.Equal("Exame T6", Sessao.Valor("SELECT exmDenominacao FROM EXAME_MEDICO WHERE exmCodExameMedico = 'T6X'"))
        ' The renamed table makes Exclui fail partway; Finally restores the name even if Exclui
        ' throws, and Retorno 2 with the row still present shows nothing was deleted.
        HSIS.BDConexao.Execute("RENAME TABLE SAU_EXM_COMPL_QII TO SAU_EXM_COMPL_QII_T6")
        Try
            o.Exclui()
        Finally
            HSIS.BDConexao.Execute("RENAME TABLE SAU_EXM_COMPL_QII_T6 TO SAU_EXM_COMPL_QII")
        End Try
        Assert.Equal(2, CInt(o.Retorno))
        Assert.Equal("Exame T6", Sessao.Valor("SELECT exmDenominacao FROM EXAME_MEDICO WHERE exmCodExameMedico = 'T6X'"))
        ' With the table back, the same object's delete succeeds and the row is gone.
        o.Exclui()
        Assert.Equal(0, CInt(o.Retorno))
        Assert.Null(Sessao.Valor("SELECT exmDenominacao FROM EXAME_MEDICO WHERE exmCodExameMedico = 'T6X'"))
    End Sub
End Class
