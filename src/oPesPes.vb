Option Strict Off

''' <summary>
''' Reads a person's e-mail address from PESSOA_PESS: BuscaPessoa fills Email for CodPessoa, or
''' leaves it Nothing when the person has no row.
''' </summary>
Friend Class oPesPes
    Private mCnx As ADODB.Connection
    Private mCodPessoa As Integer
    Private mEmail As String

    Public WriteOnly Property BD() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mCnx = Value
        End Set
    End Property

    Public WriteOnly Property CodPessoa() As Integer
        Set(ByVal Value As Integer)
            mCodPessoa = Value
        End Set
    End Property

    Public ReadOnly Property Email() As String
        Get
            Email = mEmail
        End Get
    End Property

    Public Sub BuscaPessoa()
        Dim vRds As ADODB.Recordset = O_SAU.O_fAbreConsulta(mCnx, "SELECT pesEmail FROM PESSOA_PESS WHERE pesCodPessoa = ?", mCodPessoa)
        mEmail = Nothing
        If Not vRds.EOF Then mEmail = "" & vRds.Fields("pesEmail").Value
    End Sub
End Class
