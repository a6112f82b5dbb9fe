Option Strict Off

''' <summary>
''' Reads the mail servers of table EML_SERVIDOR (one column for each property of o77Servidor).
''' </summary>
Friend Class o77CadServidor
    Private mCnx As ADODB.Connection

    Public Sub New(ByVal pCnx As ADODB.Connection)
        mCnx = pCnx
    End Sub

    ''' <summary>
    ''' Gives the first enabled server (Habilitado = 1), or Nothing when there is none.
    ''' </summary>
    Public Function CarregaHabilitado() As o77Servidor
        Dim vRds As ADODB.Recordset = O_SAU.O_fAbreConsulta(mCnx, "SELECT * FROM EML_SERVIDOR WHERE Habilitado = 1 ORDER BY CodServidor")
        If vRds.EOF Then Return Nothing
        CarregaHabilitado = New o77Servidor
        O_SAU.O_sCopiaCampos(vRds, CarregaHabilitado)
    End Function
End Class
