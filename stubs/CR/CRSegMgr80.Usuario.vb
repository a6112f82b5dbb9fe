' Stand-in for CRSegMgr80.Usuario (maker's security library): the access profiles of a user,
' read from SIS_USUARIO_PERFIL on the session connection. BuscaPerfil positions on the first
' profile of Codigo, BuscaProximoPerfil on the next; Retorno 0 = on a profile, 1 = no more,
' 2 = the read failed.
Namespace CRSegMgr80

    Public Class Usuario

        Private ReadOnly mPerfis As New List(Of String)
        Private mPos As Integer

        Public Property Codigo As String = ""
        Public ReadOnly Property Retorno As Integer
            Get
                If mPos < 0 Then Return crEnumDBRetorno.crDBErro
                Return If(mPos < mPerfis.Count, crEnumDBRetorno.crDBOK, crEnumDBRetorno.crDBEOF)
            End Get
        End Property

        Public ReadOnly Property CodPerfil As String
            Get
                Return If(mPos >= 0 AndAlso mPos < mPerfis.Count, mPerfis(mPos), "")
            End Get
        End Property

        ' Todos is the caller's "every profile" flag; a user's profiles are always read whole.
        Public Sub BuscaPerfil(Optional Todos As Boolean = True)
            mPerfis.Clear()
            mPos = 0
            If Not CRStubs.BD.Conectado Then
                mPos = -1
                Return
            End If
            Dim rs As ADODB.Recordset = CRStubs.BD.Consulta("SELECT CodPerfil FROM SIS_USUARIO_PERFIL WHERE CodUsuario = ? ORDER BY CodPerfil", Trim(Codigo))
            Do While Not rs.EOF
                mPerfis.Add(CRStubs.BD.Campo(rs, "CodPerfil"))
                rs.MoveNext()
            Loop
            rs.Close()
        End Sub

        Public Sub BuscaProximoPerfil()
            If mPos >= 0 AndAlso mPos < mPerfis.Count Then mPos += 1
        End Sub

    End Class

End Namespace
