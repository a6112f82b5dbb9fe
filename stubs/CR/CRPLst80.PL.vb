' Stand-in for CRPLst80.PL (the maker's pick-list control): Ativa lists rows from the database and raises Change(Indice, Status) with Retorno1..4 set to the row chosen.
' What Ativa lists:
' - Tipo 3 (crEnumTipoPickList lotação kinds): the lotações of CodEmpresa; Tipo 4: its matrículas
'   (NroFilial, CodAgrupMatriculas and ModoSituacao narrow them); Sql is not read.
' - Otherwise Sql: "TABLE [WHERE ...]" (columns Campo1..4), a whole "SELECT ...", or the bare name of a
'   code table (a table with cadCodDetAssunto/cadDenominacao, listed by those two whatever Campo1..4 hold,
'   since the screens reuse one PL and its old Campo values stay). SqlOrdCod/SqlOrdAlfa order it.
' Cancelling raises Change(Indice, False) with the Retornos empty; a failing query raises TrapError.
' Test support: PL.AutoEscolha, when set, replaces the window: it gets the rows (a DataTable, in code
' order) and returns the index of the row to choose, or -1 to cancel. CRSelMat80.CRMATR's list uses it too.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace CRPLst80

    Public Class PL
        Inherits VBLibrary.VB6UserControl
        Implements ISupportInitialize

        Public Shared Property AutoEscolha As Func(Of DataTable, Integer)

        Public Event Change(Indice As Short, Status As Boolean)
        Public Event TrapError(Tipo As Short, CodErro As Integer, Descricao As String, OndeOcorreu As String)

        Public Property Sql As String = ""
        Public Property Titulo As String = ""
        Public Property Tipo As Integer
        Public Property SqlOrdCod As String = ""
        Public Property SqlOrdAlfa As String = ""
        Public Property Campo1 As String = ""
        Public Property Campo2 As String = ""
        Public Property Campo3 As String = ""
        Public Property Campo4 As String = ""
        Public Property TituloCol1 As String = ""
        Public Property TituloCol2 As String = ""
        Public Property TituloCol3 As String = ""
        Public Property TituloCol4 As String = ""
        Public Property Indice As Short
        Public Property DBClasse As Integer
        Public Property DBConexao As ADODB.Connection
        Public Property CodEmpresa As String = ""
        Public Property NroFilial As Integer
        Public Property Restricao As Object
        Public Property UserGrupo As Object
        Public Property UserID As Object
        Public Property ModoSituacao As Integer
        Public Property PermiteSelecao As Boolean
        Public Property CodAgrupMatriculas As String = ""

        Private ReadOnly mRetorno(3) As String

        Public ReadOnly Property Retorno1 As String
            Get
                Return mRetorno(0)
            End Get
        End Property

        Public ReadOnly Property Retorno2 As String
            Get
                Return mRetorno(1)
            End Get
        End Property

        Public ReadOnly Property Retorno3 As String
            Get
                Return mRetorno(2)
            End Get
        End Property

        Public ReadOnly Property Retorno4 As String
            Get
                Return mRetorno(3)
            End Get
        End Property

        ' Columns of each table asked about (lower_case_table_names=1: names are kept in lower case).
        Private Shared ReadOnly Colunas As New Dictionary(Of String, HashSet(Of String))(StringComparer.OrdinalIgnoreCase)

        Public Sub New()
            For i As Integer = 0 To 3
                mRetorno(i) = ""
            Next
        End Sub

        Public Sub Ativa()
            Dim Linha As DataRow
            Try
                Dim Titulos() As String = {TituloCol1, TituloCol2, TituloCol3, TituloCol4}
                Dim Consulta As Func(Of Boolean, DataTable)
                Dim TemAlfa As Boolean = True
                Select Case Tipo
                    Case crEnumTipoPickList.crLotacao
                        Consulta = AddressOf Lotacoes
                        Titulos = {"Código", "Lotação"}
                    Case crEnumTipoPickList.pMatr
                        Consulta = AddressOf Matriculas
                        Titulos = {"Matrícula", "Nome", "Filial", "Cód. Pessoa"}
                    Case Else
                        Dim Comando As String = Nothing, Alfa As String = Nothing
                        MontaSql(Comando, Alfa, Titulos)
                        TemAlfa = (Alfa <> Comando)
                        Consulta = Function(bAlfa) Executa(If(bAlfa, Alfa, Comando))
                End Select
                Linha = ListaEscolha.Escolhe(FindForm(), Titulo, Titulos, Consulta, TemAlfa)
            Catch ex As Exception
                RaiseEvent TrapError(1, If(Err.Number <> 0, Err.Number, 5), ex.Message, "PL.Ativa (" & Titulo & ")")
                Return
            End Try
            For i As Integer = 0 To 3
                mRetorno(i) = If(Linha IsNot Nothing AndAlso i < Linha.Table.Columns.Count, ListaEscolha.Texto(Linha(i)), "")
            Next
            RaiseEvent Change(Indice, Linha IsNot Nothing)
        End Sub

        ' The query from Sql, Campo1..4 and the orders (Alfa = Comando when there is no second order).
        Private Sub MontaSql(ByRef Comando As String, ByRef Alfa As String, ByRef Titulos() As String)
            Dim Fonte As String = If(Sql, "").Trim()
            Dim OrdCod As String = If(SqlOrdCod, "").Trim(), OrdAlfa As String = If(SqlOrdAlfa, "").Trim()
            If Regex.IsMatch(Fonte, "^select\s", RegexOptions.IgnoreCase) Then
                If Regex.IsMatch(Fonte, "\border\s+by\b", RegexOptions.IgnoreCase) Then OrdCod = "" : OrdAlfa = ""
                Comando = Fonte & " " & OrdCod
                Alfa = If(OrdAlfa = "", Comando, Fonte & " " & OrdAlfa)
                Return
            End If
            Dim Campos As New List(Of String)
            For Each c As String In {Campo1, Campo2, Campo3, Campo4}
                If If(c, "").Trim() <> "" Then Campos.Add(c.Trim())
            Next
            ' A single table (with or without WHERE): its columns tell a code table apart and drop
            ' Campo values left over from an earlier list of the same PL.
            Dim Tabela As Match = Regex.Match(Fonte, "^(\w+)(\s+where\b.*)?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Tabela.Success Then
                Dim Existentes As HashSet(Of String) = ColunasDe(Tabela.Groups(1).Value)
                If Existentes.Contains("cadcoddetassunto") AndAlso (Campos.Count = 0 OrElse Not Existentes.Contains(NomeBase(Campos(0)))) Then
                    Comando = "SELECT cadCodDetAssunto, cadDenominacao FROM " & Fonte & " ORDER BY cadCodDetAssunto"
                    Alfa = "SELECT cadCodDetAssunto, cadDenominacao FROM " & Fonte & " ORDER BY cadDenominacao"
                    Titulos = {If(TituloCol1 <> "", TituloCol1, "Código"), If(TituloCol2 <> "", TituloCol2, "Descrição")}
                    Return
                End If
                ' So is an order left over from an earlier list, one that names a column of another table.
                If Existentes.Count > 0 Then
                    If Not OrdemDaTabela(OrdCod, Existentes) Then OrdCod = ""
                    If Not OrdemDaTabela(OrdAlfa, Existentes) Then OrdAlfa = ""
                End If
                If Existentes.Count > 0 AndAlso Campos.Count > 0 Then
                    Dim Primeiro As String = Campos(0)
                    Campos = Campos.Skip(1).Where(Function(c) Existentes.Contains(NomeBase(c))).ToList()
                    ' The first stays unless it is a plain column of another table (left over).
                    If Not Regex.IsMatch(Primeiro, "^\w+$") OrElse Existentes.Contains(NomeBase(Primeiro)) Then Campos.Insert(0, Primeiro)
                End If
            End If
            If Campos.Count = 0 Then
                ' No columns named: the ones the orders name (e.g. a matrícula list ordered by number and name).
                For Each Ordem As String In {OrdCod, OrdAlfa}
                    Dim m As Match = Regex.Match(Ordem, "order\s+by\s+([\w.]+)", RegexOptions.IgnoreCase)
                    If m.Success AndAlso Not Campos.Contains(m.Groups(1).Value, StringComparer.OrdinalIgnoreCase) Then Campos.Add(m.Groups(1).Value)
                Next
                If Campos.Count = 0 Then Campos.Add("*")
            End If
            If Regex.IsMatch(Fonte, "\border\s+by\b", RegexOptions.IgnoreCase) Then OrdCod = "" : OrdAlfa = ""
            Dim Base As String = "SELECT " & String.Join(", ", Campos) & " FROM " & Fonte
            Comando = Base & " " & OrdCod
            Alfa = If(OrdAlfa = "", Comando, Base & " " & OrdAlfa)
        End Sub

        ' An order that names no plain column (none, or an expression) or one of the table's columns.
        Private Shared Function OrdemDaTabela(Ordem As String, Existentes As HashSet(Of String)) As Boolean
            Dim m As Match = Regex.Match(Ordem, "order\s+by\s+([\w.]+)\b(?!\s*\()", RegexOptions.IgnoreCase)
            Return Not m.Success OrElse Existentes.Contains(NomeBase(m.Groups(1).Value))
        End Function

        ' "DISTINCT X.Col AS Y" -> "col": the column a Campo names.
        Private Shared Function NomeBase(Campo As String) As String
            Dim s As String = Regex.Replace(Campo.Trim(), "^distinct\s+", "", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\s+as\s+\w+$", "", RegexOptions.IgnoreCase)
            s = s.Replace("[", "").Replace("]", "")
            If s.Contains(".") Then s = s.Substring(s.LastIndexOf("."c) + 1)
            Return s.Trim().ToLowerInvariant()
        End Function

        Private Function ColunasDe(Tabela As String) As HashSet(Of String)
            Dim Conjunto As HashSet(Of String) = Nothing
            If Colunas.TryGetValue(Tabela, Conjunto) Then Return Conjunto
            Conjunto = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim rs As ADODB.Recordset = CRStubs.BD.Consulta("SELECT COLUMN_NAME FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = ?", Tabela.ToLowerInvariant())
            Do While Not rs.EOF
                Conjunto.Add(CStr(rs.Fields(0).Value).ToLowerInvariant())
                rs.MoveNext()
            Loop
            rs.Close()
            If Conjunto.Count > 0 Then Colunas(Tabela) = Conjunto
            Return Conjunto
        End Function

        Private Function Executa(Comando As String) As DataTable
            Dim cn As ADODB.Connection = If(DBConexao, CR77LibLogin.HSIS.BDConexao)
            Return ListaEscolha.Tabela(cn.Execute(Comando))
        End Function

        Private Function Empresa() As String
            Return If(If(CodEmpresa, "") <> "", CodEmpresa, CR77LibLogin.HSIS.CodEmpresa)
        End Function

        Private Function Lotacoes(bAlfa As Boolean) As DataTable
            Return ListaEscolha.Tabela(CRStubs.BD.Consulta("SELECT lotCodLotacao, lotDenominacao FROM LOTACAO WHERE lotCodEmpresa = ? AND (lotHabilitado IS NULL OR lotHabilitado = 0) ORDER BY " &
                                                           If(bAlfa, "lotDenominacao", "lotCodLotacao"), Empresa()))
        End Function

        Private Function Matriculas(bAlfa As Boolean) As DataTable
            Dim Comando As String = "SELECT mteNroMatrExterno, mteNomeExtenso, mteNroFilial, mteCodPessoa FROM MATRICULA_EXTERNA WHERE mteCodEmpresa = ? AND mteCandidato = ?"
            Dim Valores As New List(Of Object) From {Empresa(), 0}
            If NroFilial <> 0 Then Comando &= " AND mteNroFilial = ?" : Valores.Add(NroFilial)
            If If(CodAgrupMatriculas, "") <> "" Then Comando &= " AND mteCodAgrupMatr = ?" : Valores.Add(CodAgrupMatriculas)
            If ModoSituacao = crEnumPLModoSituacao.crModoAtivo Then Comando &= " AND (mteUltSituacao IS NULL OR mteUltSituacao <> ?)" : Valores.Add("3")
            Comando &= " ORDER BY " & If(bAlfa, "mteNomeExtenso", "mteNroMatrExterno")
            Return ListaEscolha.Tabela(CRStubs.BD.Consulta(Comando, Valores.ToArray()))
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
