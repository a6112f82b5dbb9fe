' Stand-in for CRSegMgr80.RecursoSistema (maker's security library): the individual privileges of
' a user on the resources of a module, the rows of SIS_USUARIO_PRIVILEGIO (NroModulo, CodUsuario,
' CodRecurso, Privilegio: 4 characters, see crEnumPrivilegios) that CR77Lib.CR_f76BuscaPrivilegios
' reads one at a time. BuscaRecurso(crBuscaTotal) reads every row of NroModulo and CodUsuario and
' positions on the first; BuscaProximo moves on. Retorno: crDBOK on a row, crDBEOF past the last,
' crDBErro when the read failed.
Namespace CRSegMgr80

    Public Class RecursoSistema

        Private ReadOnly mItens As New List(Of KeyValuePair(Of String, String))
        Private mPos As Integer
        Private mErro As Boolean

        Public Property NroModulo As Integer
        Public Property CodUsuario As String = ""

        Public ReadOnly Property Retorno As crEnumDBRetorno
            Get
                If mErro Then Return crEnumDBRetorno.crDBErro
                Return If(mPos < mItens.Count, crEnumDBRetorno.crDBOK, crEnumDBRetorno.crDBEOF)
            End Get
        End Property

        Public ReadOnly Property ItemID As String
            Get
                Return If(mPos < mItens.Count, mItens(mPos).Key, "")
            End Get
        End Property

        Public ReadOnly Property PrivilegioIndividual As String
            Get
                Return If(mPos < mItens.Count, mItens(mPos).Value, "")
            End Get
        End Property

        Public Sub BuscaRecurso(Modo As crEnumModoBusca)
            mItens.Clear()
            mPos = 0
            mErro = False
            Try
                Dim rs As ADODB.Recordset = CRStubs.BD.Consulta("SELECT CodRecurso, Privilegio FROM SIS_USUARIO_PRIVILEGIO WHERE NroModulo = ? AND CodUsuario = ? ORDER BY CodRecurso",
                                                                NroModulo, UCase(Trim(CodUsuario)))
                Do While Not rs.EOF
                    mItens.Add(New KeyValuePair(Of String, String)(UCase(Trim(CRStubs.BD.Campo(rs, "CodRecurso"))), CRStubs.BD.Campo(rs, "Privilegio")))
                    rs.MoveNext()
                Loop
                rs.Close()
            Catch ex As Exception
                mErro = True
            End Try
        End Sub

        Public Sub BuscaProximo(Modo As crEnumModoBusca)
            If Not mErro AndAlso mPos < mItens.Count Then mPos += 1
        End Sub

    End Class

End Namespace
