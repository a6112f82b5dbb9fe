Option Strict Off

''' <summary>
''' Holds one cost of a work accident (SAU_POS_ACID_TRAB_CUSTO with its TPCUSTAC description), as o77CadCustoAcidente reads and writes it. It has no data access of its own.
''' </summary>
Public Class o77CustoAcidente

  ''' <summary>
  ''' Until a setter runs, the numeric fields hold 0 and the Date fields hold the Date default of 1
  ''' January of year 1, so the class cannot tell an unset date from that value.
  ''' </summary>
  Private mCodPessoa As Integer
  Private mDataInicioAfast As Date
  ''' <summary>
  ''' The string fields start as "" rather than Nothing, so a getter read before any set returns an
  ''' empty string.
  ''' </summary>
  Private mTipoAfastamento As String = ""
  Private mDataOcorrencia As Date
  Private mCodigoCusto As String = ""
  Private mDescrCusto As String = ""
  Private mValorCusto As Double

  ''' <summary>
  ''' Each property stores and returns its value as given, with no checks or conversion, so any
  ''' range or required value is up to the caller.
  ''' </summary>
  Property CodPessoa() As Integer
    Set(ByVal Value As Integer)
      mCodPessoa = Value
    End Set
    Get
      CodPessoa = mCodPessoa
    End Get
  End Property

  Property DataInicioAfast() As Date
    Set(ByVal Value As Date)
      mDataInicioAfast = Value
    End Set
    Get
      DataInicioAfast = mDataInicioAfast
    End Get
  End Property

  Property TipoAfastamento() As String
    Set(ByVal Value As String)
      mTipoAfastamento = Value
    End Set
    Get
      TipoAfastamento = mTipoAfastamento
    End Get
  End Property

  Property DataOcorrencia() As Date
    Set(ByVal Value As Date)
      mDataOcorrencia = Value
    End Set
    Get
      DataOcorrencia = mDataOcorrencia
    End Get
  End Property

  Property CodigoCusto() As String
    Set(ByVal Value As String)
      mCodigoCusto = Value
    End Set
    Get
      CodigoCusto = mCodigoCusto
    End Get
  End Property

  Property DescrCusto() As String
    Set(ByVal Value As String)
      mDescrCusto = Value
    End Set
    Get
      DescrCusto = mDescrCusto
    End Get
  End Property

  ''' <summary>
  ''' ValorCusto is a Double, so a sum such as 0.1 + 0.2 is held as 0.30000000000000004, not as an
  ''' exact decimal.
  ''' </summary>
  Property ValorCusto() As Double
    Set(ByVal Value As Double)
      mValorCusto = Value
    End Set
    Get
      ValorCusto = mValorCusto
    End Get
  End Property

End Class
