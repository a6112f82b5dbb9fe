Imports Xunit
Imports Saude.Tests.ExA

''' <summary>
''' Jobs of Mapas/Exames, part 2 (issue 19): exams per employee, ASO, consultations, absences and
''' accidents, certificates and clinical history, each opened from its menu entry or toolbar
''' button and checked in the database or the report request.
''' </summary>
Public Class ExamesAfastamentosTests

    <Fact>
    Public Sub ExamesPorColaboradorIncluiListaEExcluiComCusto()
        Dim m = Sessao.MDI()
        Exec("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame, exmSexo) VALUES ('001', '19EX', 'Exame 19', 1, 3)")
        m.Toolbar.Buttons("EXAM_INDIV").PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76ExamePorColaboradorNew
        f.opCand(0).Value = True
        f.CRMATR1.CR_SetPessoa(1)
        Sessao.AoAbrir(Of Saude.f76ExamePorColabEditaNew)(
            Sub(d)
                Escolhe("19EX")
                d.cmdPLst(0).PerformClick()
                Ctl(Of VBLibrary.VB6MaskEdBox)(d, "txeData").Text = "10/01/2024"
                Ctl(Of VBLibrary.VB6ComboBox)(d, "cbTpExmOcup").ListIndex = 2
                Ctl(Of VBLibrary.VB6TextBox)(d, "txParecer").Text = "1"
                d.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        CRPLst80.PL.AutoEscolha = Nothing
        Assert.Equal("", Vistos())
        Assert.Equal(3, CInt(Sessao.Valor("SELECT expTipoExameOcup FROM EXAME_MEDICO_PESSOA WHERE expCodPessoa=1 AND expCodExameMedico='19EX'")))
        Dim r = Linha(f.grExmPess, 0, "19EX")
        Assert.Equal("10/01/2024", f.grExmPess.TextMatrix(r, 3))

        Exec("INSERT INTO SAU_EXAME_MEDICO_CUSTO_PESSOA (P_EmpExMed, CodExameMedico, CodPessoa, DataExame) VALUES ('001', '19EX', 1, '2024-01-10')")
        f.grExmPess.ClickCell(r, 0)
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM EXAME_MEDICO_PESSOA WHERE expCodExameMedico='19EX'")))
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_EXAME_MEDICO_CUSTO_PESSOA WHERE CodExameMedico='19EX'")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class

''' <summary>
''' Small helpers of the tests of issue 19.
''' </summary>
Friend Module ExA
    ' The toolbar's buttons (CRTBAR.CR_ClicaBotao).
    Public Const SAI As Integer = 1, INCLUI As Integer = 3, EDITA As Integer = 4, EXCLUI As Integer = 5
    Public Const SALVA As Integer = 6, CANCELA As Integer = 7, IMPRIME As Integer = 9

    ''' <summary>
    ''' Every dialog text seen since Shown was last cleared.
    ''' </summary>
    Public Function Vistos() As String
        System.IO.File.AppendAllText("/tmp/i19/vistos.txt", String.Join(" | ", CRStubs.DialogAnswers.Shown) & vbLf) 'DEBUG
        Return String.Join(" | ", CRStubs.DialogAnswers.Shown)
    End Function

    ''' <summary>
    ''' Runs a statement that returns no rows (test data).
    ''' </summary>
    Public Sub Exec(ByVal pSQL As String)
        CR77LibLogin.HSIS.BDConexao.Execute(pSQL)
    End Sub

    ''' <summary>
    ''' Pick lists answer with the row whose first column is pCodigo.
    ''' </summary>
    Public Sub Escolhe(ByVal pCodigo As String)
        CRPLst80.PL.AutoEscolha = Function(t As DataTable) t.Rows.IndexOf(t.Select().FirstOrDefault(Function(x) Trim(CStr(x(0))) = pCodigo))
    End Sub

    ''' <summary>
    ''' The control named pNome on pForm (for the designer's private fields).
    ''' </summary>
    Public Function Ctl(Of T As Control)(ByVal pForm As Form, ByVal pNome As String) As T
        Return CType(pForm.Controls.Find(pNome, True).Single(), T)
    End Function

    ''' <summary>
    ''' The first row of pGrid whose column pCol holds pTexto (fails when there is none).
    ''' </summary>
    Public Function Linha(ByVal pGrid As VBLibrary.VB6MSFlexGrid, ByVal pCol As Integer, ByVal pTexto As String) As Integer
        For r As Integer = 0 To pGrid.Rows - 1
            If Trim(pGrid.TextMatrix(r, pCol)) = pTexto Then Return r
        Next
        Assert.Fail("'" & pTexto & "' is not in " & pGrid.Name)
        Return -1
    End Function
End Module
