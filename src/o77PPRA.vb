''' <summary>
''' Holds one set of company code, branch number, competence year, description type, segment number
''' and segment text as plain read/write properties. Setters assign without validation, and the
''' class has no database access or other logic, so any reading or writing of these values happens
''' in the code that uses it.
''' </summary>
Friend Class o77PPRA
	'
	'---------------------------------------------------------
	Private Const ctObj As String = "o77PPRA"
	'---------------------------------------------------------
	'Tabela de mapeamento da PPRA
	'----------------------------------------------------------------
	'VARIÁVEIS LOCAIS COM AS PROPRIEDADES
	'----------------------------------------------------------------
	Private mCodEmpresa As String
	''' <summary>
	''' The numeric fields are not set in New and start at 0 until assigned.
	''' </summary>
	Private mNroFilial As Short
	Private mAnoCompetencia As Integer
	Private mTipoDescricao As Short
	Private mNroSegmento As Short
	Private mTextoSegmento As String
    '
    '----------------------------------------------------------------
    'New: Inicializa a classe
    '----------------------------------------------------------------
    Public Sub New()
        ' The two strings start as "" instead of Nothing, so reading CodEmpresa or TextoSegmento
        ' before assignment yields an empty string.
        mCodEmpresa = ""
        mTextoSegmento = ""

    End Sub

    Public Property CodEmpresa() As String
        Get
            '
            CodEmpresa = mCodEmpresa
            '
        End Get
        Set(ByVal Value As String)
            '
            mCodEmpresa = Value
            '
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            '
            NroFilial = mNroFilial
            '
        End Get
        Set(ByVal Value As Short)
            '
            mNroFilial = Value
            '
        End Set
    End Property

    Public Property AnoCompetencia() As Integer
        Get
            '
            AnoCompetencia = mAnoCompetencia
            '
        End Get
        Set(ByVal Value As Integer)
            '
            mAnoCompetencia = Value
            '
        End Set
    End Property

    Public Property TipoDescricao() As Short
        Get
            '
            TipoDescricao = mTipoDescricao
            '
        End Get
        Set(ByVal Value As Short)
            '
            mTipoDescricao = Value
            '
        End Set
    End Property

    Public Property NroSegmento() As Short
        Get
            '
            NroSegmento = mNroSegmento
            '
        End Get
        Set(ByVal Value As Short)
            '
            mNroSegmento = Value
            '
        End Set
    End Property

    Public Property TextoSegmento() As String
        Get
            '
            TextoSegmento = mTextoSegmento
            '
        End Get
        Set(ByVal Value As String)
            '
            mTextoSegmento = Value
            '
        End Set
    End Property
End Class
