' Holds the settings of one email type in memory: identifying codes and a description, flags that
' govern sending, an attachment name and ten separate text blocks. There is no database access and
' no validation; each property stores and returns its field directly, except TipoEmail, which
' converts between a string and a Short.
Option Strict Off

Public Class o77CadastroEmail
  Private Const ctObj As String = "o77CadastroEmail"

  ''' <summary>
  ''' String fields start as empty strings, so their getters return Nothing only if Nothing is
  ''' assigned.
  ''' </summary>
  Private mCodTipoEmail As String = ""
  Private mDescricao As String = ""
  Private mCodEmailCorp As String = ""
  Private mCodAssinatura As Integer 'Codigo da assinatura que será utilizada
  Private mTipoEmail As Short 'Representante ou Cliente
  Private mHabilitado As Short 'Habilitado ou não no momento do envio
  Private mAutomatico As Short 'Indica que o processamento do email é automático e não gera a tela de interação com o usuário
  Private mAnexoEmail As String = "" 'Nome do anexo a ser colocado no email 

  ''' <summary>
  ''' Ten independent text blocks, each with its own property. Nothing here joins them or limits
  ''' their length.
  ''' </summary>
  Private mTextoEmail1 As String = ""
  Private mTextoEmail2 As String = ""
  Private mTextoEmail3 As String = ""
  Private mTextoEmail4 As String = ""
  Private mTextoEmail5 As String = ""
  Private mTextoEmail6 As String = ""
  Private mTextoEmail7 As String = ""
  Private mTextoEmail8 As String = ""
  Private mTextoEmail9 As String = ""
  Private mTextoEmail10 As String = ""

  Property CodTipoEmail() As String
    Set(ByVal Value As String)
      mCodTipoEmail = Value
    End Set
    Get
      CodTipoEmail = mCodTipoEmail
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

  Property CodEmailCorp() As String
    Set(ByVal Value As String)
      mCodEmailCorp = Value
    End Set
    Get
      CodEmailCorp = mCodEmailCorp
    End Get
  End Property

  Property CodAssinatura() As Integer
    Set(ByVal Value As Integer)
      mCodAssinatura = Value
    End Set
    Get
      CodAssinatura = mCodAssinatura
    End Get
  End Property


  ''' <summary>
  ''' Stored as a Short but exposed as a String: setting "2" stores 2 and reading it back returns
  ''' "2". A non-numeric value such as "abc" makes CShort throw InvalidCastException, and "40000"
  ''' overflows Short and throws OverflowException, leaving the old value in place.
  ''' </summary>
  Property TipoEmail() As String
    Set(ByVal Value As String)
      mTipoEmail = CShort(Value)
    End Set
    Get
      TipoEmail = CStr(mTipoEmail)
    End Get
  End Property

  ''' <summary>
  ''' Habilitado and Automatico accept any Short; no range is checked here.
  ''' </summary>
  Property Habilitado() As Short
    Set(ByVal Value As Short)
      mHabilitado = Value
    End Set
    Get
      Habilitado = mHabilitado
    End Get
  End Property

  Property Automatico() As Short
    Set(ByVal Value As Short)
      mAutomatico = Value
    End Set
    Get
      Automatico = mAutomatico
    End Get
  End Property

  Property AnexoEmail() As String
    Set(ByVal Value As String)
      mAnexoEmail = Value
    End Set
    Get
      AnexoEmail = mAnexoEmail
    End Get
  End Property


  Property TextoEmail1() As String
    Set(ByVal Value As String)
      mTextoEmail1 = Value
    End Set
    Get
      TextoEmail1 = mTextoEmail1
    End Get
  End Property
  Property TextoEmail2() As String
    Set(ByVal Value As String)
      mTextoEmail2 = Value
    End Set
    Get
      TextoEmail2 = mTextoEmail2
    End Get
  End Property
  Property TextoEmail3() As String
    Set(ByVal Value As String)
      mTextoEmail3 = Value
    End Set
    Get
      TextoEmail3 = mTextoEmail3
    End Get
  End Property
  Property TextoEmail4() As String
    Set(ByVal Value As String)
      mTextoEmail4 = Value
    End Set
    Get
      TextoEmail4 = mTextoEmail4
    End Get
  End Property
  Property TextoEmail5() As String
    Set(ByVal Value As String)
      mTextoEmail5 = Value
    End Set
    Get
      TextoEmail5 = mTextoEmail5
    End Get
  End Property
  Property TextoEmail6() As String
    Set(ByVal Value As String)
      mTextoEmail6 = Value
    End Set
    Get
      TextoEmail6 = mTextoEmail6
    End Get
  End Property
  Property TextoEmail7() As String
    Set(ByVal Value As String)
      mTextoEmail7 = Value
    End Set
    Get
      TextoEmail7 = mTextoEmail7
    End Get
  End Property
  Property TextoEmail8() As String
    Set(ByVal Value As String)
      mTextoEmail8 = Value
    End Set
    Get
      TextoEmail8 = mTextoEmail8
    End Get
  End Property
  Property TextoEmail9() As String
    Set(ByVal Value As String)
      mTextoEmail9 = Value
    End Set
    Get
      TextoEmail9 = mTextoEmail9
    End Get
  End Property
  Property TextoEmail10() As String
    Set(ByVal Value As String)
      mTextoEmail10 = Value
    End Set
    Get
      TextoEmail10 = mTextoEmail10
    End Get
  End Property

End Class
