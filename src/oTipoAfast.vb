Option Strict Off

''' <summary>
''' Lists the absence types of TIPO_AFASTAMENTO (tafTipoAfastamento, tafDenominacao) in code
''' order. Retorno is 0 while a row is loaded and 1 when no row is left.
''' </summary>
Friend Class oTipoAfast
    Private mCnx As ADODB.Connection
    Private mDset As ADODB.Recordset
    Private mRetorno As Short
    Private mTotalSet As Boolean
    Private mTipoAfastamento As String = ""
    Private mDenominacao As String = ""

    Public WriteOnly Property BD() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mCnx = Value
        End Set
    End Property

    ''' <summary>
    ''' True lists every type; False only the one in TipoAfastamento.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value
        End Set
    End Property

    Public Property TipoAfastamento() As String
        Get
            TipoAfastamento = mTipoAfastamento
        End Get
        Set(ByVal Value As String)
            mTipoAfastamento = Value
        End Set
    End Property

    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mDenominacao
        End Get
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    Public Sub MontaSet()
        If mTotalSet Then
            mDset = O_SAU.O_fAbreConsulta(mCnx, "SELECT * FROM TIPO_AFASTAMENTO ORDER BY tafTipoAfastamento")
        Else
            mDset = O_SAU.O_fAbreConsulta(mCnx, "SELECT * FROM TIPO_AFASTAMENTO WHERE tafTipoAfastamento = ?", mTipoAfastamento)
        End If
        sMoveDados()
    End Sub

    Public Sub LeProximo()
        mDset.MoveNext()
        sMoveDados()
    End Sub

    Private Sub sMoveDados()
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If
        mTipoAfastamento = "" & mDset.Fields("tafTipoAfastamento").Value
        mDenominacao = "" & mDset.Fields("tafDenominacao").Value
        mRetorno = 0
    End Sub
End Class
