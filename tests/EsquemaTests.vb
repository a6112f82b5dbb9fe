Imports CR77LibLogin
Imports Xunit

Public Class EsquemaTests
    ''' <summary>
    ''' dados/tabelas.txt lists, a line per table, each table and the columns the code names.
    ''' </summary>
    <Fact>
    Public Sub EveryTableAndColumnTheCodeNamesExists()
        Sessao.Abre()
        Dim vExiste As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        ' Only columns of the connected schema are read, since DATABASE() names it; the set
        ' ignores case, so a name in the file matches whatever casing the server reports.
        Dim vRds As ADODB.Recordset = HSIS.BDConexao.Execute("SELECT TABLE_NAME, COLUMN_NAME FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE()")
        Do While Not vRds.EOF
            ' Each table also goes in as its name plus a dot, which is the key a line with no
            ' columns is checked against.
            vExiste.Add(vRds.Fields(0).Value & ".")
            vExiste.Add(vRds.Fields(0).Value & "." & vRds.Fields(1).Value)
            vRds.MoveNext()
        Loop
        Dim vFaltam As New List(Of String)
        For Each sLinha As String In IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dados", "tabelas.txt"))
            Dim vNomes() As String = sLinha.Split(" "c)
            ' DefaultIfEmpty gives one empty column when a line holds only a table name: "T a b"
            ' checks "T.a" and "T.b", while "T" checks "T." and so only the table.
            For Each sColuna As String In vNomes.Skip(1).DefaultIfEmpty("")
                If Not vExiste.Contains(vNomes(0) & "." & sColuna) Then vFaltam.Add(vNomes(0) & "." & sColuna)
            Next
        Next
        ' All missing names are gathered first, so a failure lists every one of them rather than
        ' only the first.
        Assert.Empty(vFaltam)
    End Sub
End Class
