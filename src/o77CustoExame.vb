Option Strict Off

''' <summary>
''' Holds one cost item of a medical exam (SAU_EXAME_MEDICO_CUSTO), as o77CadCustoExame reads and writes it. It has no data access of its own.
''' </summary>
Public Class o77CustoExame

  Private mP_EmpExMed As String = ""
  Private mCodExameMedico As String = ""
  Private mCodigoItem As Short
  Private mDescricao As String = ""
  Private mValor As Double

  Property P_EmpExMed() As String
    Set(ByVal Value As String)
      mP_EmpExMed = Value
    End Set
    Get
      P_EmpExMed = mP_EmpExMed
    End Get
  End Property

  Property CodExameMedico() As String
    Set(ByVal Value As String)
      mCodExameMedico = Value
    End Set
    Get
      CodExameMedico = mCodExameMedico
    End Get
  End Property

  Property CodigoItem() As Short
    Set(ByVal Value As Short)
      mCodigoItem = Value
    End Set
    Get
      CodigoItem = mCodigoItem
    End Get
  End Property

  Property Descricao() As String
    Set(ByVal Value As String)
      mDescricao = Value
    End Set
    Get
      Descricao = mDescricao
    End Get
  End Property

  Property Valor() As Double
    Set(ByVal Value As Double)
      mValor = Value
    End Set
    Get
      Valor = mValor
    End Get
  End Property

End Class
