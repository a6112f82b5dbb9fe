Option Strict Off

''' <summary>
''' Reads the e-mail types of table EML_CADASTRO_EMAIL (one column for each property of
''' o77CadastroEmail) into o77CadastroEmail objects.
''' </summary>
Friend Class o77CadCadastroEmail
    Private mCnx As ADODB.Connection

    Public Sub New(ByVal pCnx As ADODB.Connection)
        mCnx = pCnx
    End Sub

    ''' <summary>
    ''' Gives the e-mail type pCodTipoEmail when it is enabled (Habilitado = 1), else Nothing.
    ''' </summary>
    Public Function CarregaHabilitado(ByVal pCodTipoEmail As Short) As o77CadastroEmail
        Dim vRds As ADODB.Recordset = O_SAU.O_fAbreConsulta(mCnx, "SELECT * FROM EML_CADASTRO_EMAIL WHERE CodTipoEmail = ? AND Habilitado = 1", pCodTipoEmail)
        If vRds.EOF Then Return Nothing
        CarregaHabilitado = New o77CadastroEmail
        O_SAU.O_sCopiaCampos(vRds, CarregaHabilitado)
    End Function
End Class
