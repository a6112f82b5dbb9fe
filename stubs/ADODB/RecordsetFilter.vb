' Stand-in for ADO's Recordset.Filter criteria: "Field op value" joined by AND / OR, with parentheses;
' op is = <> < > <= >= or LIKE ('*' or '%' at either end); value is 'text', #date#, a number or NULL.
Imports System.Globalization

Namespace ADODB

    Friend Class RecordsetFilter

        Private ReadOnly mRecordset As Recordset
        Private ReadOnly mTokens As New List(Of String)
        Private mNext As Integer
        Private ReadOnly mTest As Func(Of Object(), Boolean)

        Friend Sub New(Criteria As String, Owner As Recordset)
            mRecordset = Owner
            Tokenize(Criteria)
            mTest = ParseOr()
            If mNext < mTokens.Count Then Throw AdoError.Raise(3001)
        End Sub

        Friend Function Matches(Row As Object()) As Boolean
            Return mTest(Row)
        End Function

        ' Quoted text keeps its opening mark (' # [) as the token's first character.
        Private Sub Tokenize(Text As String)
            Dim I = 0
            Do While I < Text.Length
                Dim C = Text(I)
                If Char.IsWhiteSpace(C) Then
                    I += 1
                ElseIf C = "(" OrElse C = ")" Then
                    mTokens.Add(C) : I += 1
                ElseIf C = "'" OrElse C = "#" OrElse C = "[" Then
                    Dim Closing = If(C = "[", "]"c, C)
                    Dim Word As New Text.StringBuilder(C)
                    I += 1
                    Do
                        If I >= Text.Length Then Throw AdoError.Raise(3001)
                        If Text(I) = Closing Then
                            If C = "'" AndAlso I + 1 < Text.Length AndAlso Text(I + 1) = "'" Then
                                Word.Append("'"c) : I += 2 : Continue Do
                            End If
                            I += 1 : Exit Do
                        End If
                        Word.Append(Text(I)) : I += 1
                    Loop
                    mTokens.Add(Word.ToString())
                ElseIf "<>=".IndexOf(C) >= 0 Then
                    Dim Op = CStr(C)
                    If I + 1 < Text.Length AndAlso (Op & Text(I + 1) = "<=" OrElse Op & Text(I + 1) = ">=" OrElse Op & Text(I + 1) = "<>") Then Op &= Text(I + 1)
                    mTokens.Add(Op) : I += Op.Length
                Else
                    Dim Start = I
                    Do While I < Text.Length AndAlso Not Char.IsWhiteSpace(Text(I)) AndAlso "()<>='#[".IndexOf(Text(I)) < 0
                        I += 1
                    Loop
                    mTokens.Add(Text.Substring(Start, I - Start))
                End If
            Loop
        End Sub

        Private Function Take() As String
            If mNext >= mTokens.Count Then Throw AdoError.Raise(3001)
            mNext += 1
            Return mTokens(mNext - 1)
        End Function

        Private Function NextIs(Word As String) As Boolean
            If mNext < mTokens.Count AndAlso String.Equals(mTokens(mNext), Word, StringComparison.OrdinalIgnoreCase) Then
                mNext += 1
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Here AND binds tighter than OR, and parentheses nest freely. ADO gives AND and OR no
        ''' precedence, and rejects a group of clauses joined by OR that is then joined to another
        ''' clause by AND.
        ''' </summary>
        Private Function ParseOr() As Func(Of Object(), Boolean)
            Dim Left = ParseAnd()
            Do While NextIs("OR")
                Dim A = Left, B = ParseAnd()
                Left = Function(Row) A(Row) OrElse B(Row)
            Loop
            Return Left
        End Function

        Private Function ParseAnd() As Func(Of Object(), Boolean)
            Dim Left = ParseTerm()
            Do While NextIs("AND")
                Dim A = Left, B = ParseTerm()
                Left = Function(Row) A(Row) AndAlso B(Row)
            Loop
            Return Left
        End Function

        Private Function ParseTerm() As Func(Of Object(), Boolean)
            If NextIs("(") Then
                Dim Inner = ParseOr()
                If Not NextIs(")") Then Throw AdoError.Raise(3001)
                Return Inner
            End If
            Dim Name = Take()
            Dim Col = mRecordset.FieldIndex(If(Name.StartsWith("["), Name.Substring(1), Name))
            If Col < 0 Then Throw AdoError.Raise(3265)
            Dim Op = UCase(Take())
            If Array.IndexOf({"=", "<>", "<", ">", "<=", ">=", "LIKE"}, Op) < 0 Then Throw AdoError.Raise(3001)
            Dim Literal = ParseValue(Take())
            Return Function(Row) Test(Row(Col), Op, Literal)
        End Function

        Private Shared Function ParseValue(Token As String) As Object
            If Token.StartsWith("'") Then Return Token.Substring(1)
            If Token.StartsWith("#") Then Return Date.Parse(Token.Substring(1), CultureInfo.InvariantCulture)
            If UCase(Token) = "NULL" Then Return DBNull.Value
            Dim Number As Double
            If Not Double.TryParse(Token, NumberStyles.Float, CultureInfo.InvariantCulture, Number) Then Throw AdoError.Raise(3001)
            Return Number
        End Function

        Private Shared Function Test(Value As Object, Op As String, Literal As Object) As Boolean
            If IsDBNull(Literal) Then
                If Op = "=" Then Return IsDBNull(Value)
                If Op = "<>" Then Return Not IsDBNull(Value)
                Return False
            End If
            If IsDBNull(Value) Then Return False
            If Op = "LIKE" Then
                Dim Pattern = CStr(Literal), Text = CStr(Value)
                Dim Head = Pattern.StartsWith("*") OrElse Pattern.StartsWith("%")
                Dim Tail = Pattern.Length > 1 AndAlso (Pattern.EndsWith("*") OrElse Pattern.EndsWith("%"))
                Dim Core = Pattern.Substring(If(Head, 1, 0), Pattern.Length - If(Head, 1, 0) - If(Tail, 1, 0))
                Dim How = StringComparison.CurrentCultureIgnoreCase
                If Head AndAlso Tail Then Return Text.IndexOf(Core, How) >= 0
                ' This stub accepts a wildcard only at the start and matches it against the end of
                ' the text. ADO allows a LIKE wildcard only at the end of the pattern or at both
                ' ends.
                If Head Then Return Text.EndsWith(Core, How)
                If Tail Then Return Text.StartsWith(Core, How)
                Return String.Equals(Text, Core, How)
            End If
            Dim Order = AdoValues.Compare(Value, Literal)
            Select Case Op
                Case "=" : Return Order = 0
                Case "<>" : Return Order <> 0
                Case "<" : Return Order < 0
                Case ">" : Return Order > 0
                Case "<=" : Return Order <= 0
                Case Else : Return Order >= 0
            End Select
        End Function

    End Class

End Namespace
