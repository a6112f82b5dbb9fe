Option Strict Off

''' <summary>
''' Reads the corporate addresses of table EML_EMAIL_CORPOR (CodEmailCorp, Sequencia, Email).
''' </summary>
Friend Class o77CadEmailCorpor
    Private mCnx As ADODB.Connection
    Private mEmailsCorpor As Collection

    Public Sub New(ByVal pCnx As ADODB.Connection)
        mCnx = pCnx
    End Sub

    ''' <summary>
    ''' The addresses of the last Carrega, or Nothing when it found none.
    ''' </summary>
    Public ReadOnly Property EmailsCorpor() As Collection
        Get
            EmailsCorpor = mEmailsCorpor
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal pIndice As Short) As String
        Get
            Item = mEmailsCorpor.Item(pIndice)
        End Get
    End Property

    Public Sub Carrega(ByVal pCodEmailCorp As String)
        Dim vRds As ADODB.Recordset = O_SAU.O_fAbreConsulta(mCnx, "SELECT Email FROM EML_EMAIL_CORPOR WHERE CodEmailCorp = ? ORDER BY Sequencia", pCodEmailCorp)
        mEmailsCorpor = Nothing
        Do While Not vRds.EOF
            If mEmailsCorpor Is Nothing Then mEmailsCorpor = New Collection
            mEmailsCorpor.Add("" & vRds.Fields("Email").Value)
            vRds.MoveNext()
        Loop
    End Sub
End Class
