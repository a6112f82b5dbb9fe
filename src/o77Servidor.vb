''' <summary>
''' Plain read/write container for one server configuration record, including SMTP host, port and
''' SSL settings, with no validation, database access or other logic; each getter returns the last
''' value assigned or the field's initial value.
''' </summary>
Public Class o77Servidor
    Private Const ctObj As String = "o77Servidor"

    'PROPRIEDADES    *******************************************************************************
    Private mCodServidor As String = ""
    Public Property CodServidor() As String
        Get
            CodServidor = mCodServidor
        End Get
        Set(ByVal Value As String)
            mCodServidor = Value
        End Set
    End Property

    Private mDescricao As String = ""
    Public Property Descricao() As String
        Get
            Descricao = mDescricao
        End Get
        Set(ByVal Value As String)
            mDescricao = Value
        End Set
    End Property

    Private mAbrangencia As Short
    Public Property Abrangencia() As Short
        Get
            Abrangencia = mAbrangencia
        End Get
        Set(ByVal Value As Short)
            mAbrangencia = Value
        End Set
    End Property

    Private mCodEmpresa As String = ""
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property

    Private mNroFilial As Short
    Public Property NroFilial() As Short
        Get
            NroFilial = mNroFilial
        End Get
        Set(ByVal Value As Short)
            mNroFilial = Value
        End Set
    End Property

    ''' <summary>
    ''' Habilitado, SSL and Abrangencia are stored as Short rather than Boolean and start at 0 until
    ''' assigned.
    ''' </summary>
    Private mHabilitado As Short
    Public Property Habilitado() As Short
        Get
            Habilitado = mHabilitado
        End Get
        Set(ByVal Value As Short)
            mHabilitado = Value
        End Set
    End Property

    Private mSMTP As String = ""
    Public Property SMTP() As String
        Get
            SMTP = mSMTP
        End Get
        Set(ByVal Value As String)
            mSMTP = Value
        End Set
    End Property

    ''' <summary>
    ''' The port is kept as text, so any string is accepted and a caller that needs a number has to
    ''' convert it.
    ''' </summary>
    Private mPorta As String = ""
    Public Property Porta() As String
        Get
            Porta = mPorta
        End Get
        Set(ByVal Value As String)
            mPorta = Value
        End Set
    End Property

    Private mSSL As Short
    Public Property SSL() As Short
        Get
            SSL = mSSL
        End Get
        Set(ByVal Value As Short)
            mSSL = Value
        End Set
    End Property

End Class
