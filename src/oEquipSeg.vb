' Maps rows of the EQUIPAMENTO table to in-memory fields through ADO and reports each outcome in
' Retorno instead of raising errors. MontaSet queries one company, optionally narrowed to one
' equipment code, and sMoveDados copies the current row into the fields; LeProximo advances the
' recordset and reloads the fields. BuscaChave checks whether the key exists and records the
' answer that Salva needs to choose between INSERT and UPDATE, so BuscaChave must run first;
' Exclui deletes by key. Every statement is built by concatenating field values, with the table
' prefixed by BDEsquema. BD and TipoBanco must be set before reading or probing.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports CR77Lib

''' <summary>
''' Holds the values of one EQUIPAMENTO row at a time. Each successful read overwrites every field,
''' so an instance stands for the current record of a walk and not for a list.
''' </summary>
Friend Class oEquipSeg
    Implements IDisposable

    '**********************************************************************************
    '* Class: oEquipSegClass
    '*
    '* Visão Geral: Realiza a Integração com o Banco de Dados
    '**********************************************************************************

    '*-- Variaveis Internas
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' Set True only by a BuscaChave whose query ran, and set False when that query fails; Salva
    ''' checks it before anything else. Salva never clears it or mvarChaveExiste, which holds the
    ''' query's answer, so several Salva calls can run on one BuscaChave result.
    ''' </summary>
    Private mvarBuscaChave As Boolean

    '*-- Variaveis para guardar os valores das propriedades
    Private mvarCn As ADODB.Connection 'local copia
    ''' <summary>
    ''' The recordset opened by MontaSet, which sMoveDados and LeProximo read. MontaSet closes it
    ''' before replacing it, and so does Class_Terminate_VB6. BuscaChave uses a local recordset
    ''' instead, so a probe leaves this one and its position untouched.
    ''' </summary>
    Private mvarDset As ADODB.Recordset 'local copia
    ''' <summary>
    ''' Status of the last operation. 0 means success, 1 means no current row (empty result, end of
    ''' the walk or no recordset), and 2 means failure or missing setup. Salva returns 15 when asked
    ''' to insert a key that exists and 45 when asked to update a key that does not. BuscaChave
    ''' reports through its Boolean result and leaves this value untouched.
    ''' </summary>
    Private mvarRetorno As Short 'local copia
    ''' <summary>
    ''' False narrows MontaSet to the single CodEquipamento, and True lists every equipment of the
    ''' company. Assigning BD switches it to True, so a caller that wants one row must set TotalSet
    ''' to False after BD.
    ''' </summary>
    Private mvarTotalSet As Boolean 'local copia
    ''' <summary>
    ''' Selects the ORDER BY clause in MontaSet. New does not set it, so it starts at 0, which
    ''' orders by code.
    ''' </summary>
    Private mvarOrdemSet As Short 'local copia
    ''' <summary>
    ''' New sets -1 to mean the database type was not given, and that value blocks MontaSet and
    ''' BuscaChave. Any other value is only passed on to oLib.CR_FormatDataEdit when Salva formats
    ''' date literals.
    ''' </summary>
    Private mvarTipoBanco As Short 'local copia

    ' Variaveis para propriedades de inicializacao do ambiente
    Private mvarBDEsquema As String 'local copia

    ' Controle de propriedades exclusivas desta classe 
    Private meqiCodEmpresa As String
    ''' <summary>
    ''' Together with meqiCodEmpresa this forms the key in every WHERE clause. Salva's UPDATE never
    ''' sets these two columns, so the key of a stored row cannot be changed through this class.
    ''' </summary>
    Private meqiCodEquipamento As String
    Private meqiDenominacao As String
    Private meqiTipoEquipamento As String
    Private meqiValidadeEquipamento As Short
    Private meqiReserva As String
    Private meqiTpValidade As Short
    Private meqiNroCA As String
    ''' <summary>
    ''' The three Validade fields and meqiExtDataFabricacao are Object so they can hold either a
    ''' date read from the table or an empty string. sMoveDados stores "" for a NULL column, and
    ''' Salva turns a blank value (on insert) or a non-date value (on update) back into NULL. New
    ''' does not set them, so they start as Nothing.
    ''' </summary>
    Private meqiValidadeCA As Object
    Private meqiNroCRF As String
    Private meqiValidadeCRF As Object
    Private meqiNroCRI As String
    Private meqiValidadeCRI As Object
    Private meqiDescrEquipamento1 As String
    Private meqiDescrEquipamento2 As String
    Private meqiDescrEquipamento3 As String
    Private meqiDescrEquipamento4 As String
    Private meqiExtNroCilindro As String
    ''' <summary>
    ''' This field and meqiValorUnitario are read through oLib.CR_fFormataValor and written through
    ''' oLib.CR_DesformatVlr. The Short fields, by contrast, are concatenated directly.
    ''' </summary>
    Private meqiExtCapacidade As Double
    Private meqiExtTipoCapacidade As String
    Private meqiExtDataFabricacao As Object
    Private meqiExtTipoAgente As String
    Private meqiExtClasseUso As String
    Private meqiMangDiametro As String
    Private meqiObs1 As String
    Private meqiObs2 As String
    Private meqiObs3 As String
    Private meqiObs4 As String
    Private meqiValorUnitario As Double
    Private meqiCodFabricante As String
    Private meqiEquipDescartavel As Short
    Private meqiGrupoEquipamento As Short
    Private meqiExtValidadeCil As Short
    Private meqiExtTpValidadeCil As Short
    Private meqiExtValidadeTH As Short
    Private meqiExtTpValidadeTH As Short
    Private meqiExtValidadeInspecao As Short
    Private meqiExtTpValidadeInspecao As Short
    Private meqiMangValidadeTH As Short
    Private meqiMangTpValidadeTH As Short
    Private meqiMangValidadeInspecao As Short
    Private meqiMangTpValidadeInspecao As Short
    ''' <summary>
    ''' Every LimAereo and LimOsseo field uses 9999 for a NULL column. sMoveDados stores 9999 when
    ''' the column is NULL, and Salva writes NULL whenever the field equals 9999. New leaves these
    ''' fields at 0, so a fresh object saved without setting them writes 0, not NULL.
    ''' </summary>
    Private meqiLimAereo025 As Short
    Private meqiLimAereo05 As Short
    Private meqiLimAereo10 As Short
    Private meqiLimAereo20 As Short
    Private meqiLimAereo30 As Short
    Private meqiLimAereo40 As Short
    Private meqiLimAereo60 As Short
    Private meqiLimAereo80 As Short
    Private meqiLimAereo120 As Short
    Private meqiLimAereo160 As Short
    Private meqiLimOsseo025 As Short
    Private meqiLimOsseo05 As Short
    Private meqiLimOsseo10 As Short
    Private meqiLimOsseo20 As Short
    Private meqiLimOsseo30 As Short
    Private meqiLimOsseo40 As Short
    Private meqiLimOsseo60 As Short
    Private meqiLimOsseo80 As Short
    Private meqiLimOsseo120 As Short
    Private meqiLimOsseo160 As Short
    ''' <summary>
    ''' The ESReqEPI fields are written as plain numbers, and a NULL column is read as 0. A stored
    ''' NULL therefore becomes 0 after one read followed by a save.
    ''' </summary>
    Private meqiESReqEPIMedProtecao As Short
    Private meqiESReqEPICodFuncionamento As Short
    Private meqiESReqEPIPrazoValidade As Short
    Private meqiESReqEPIPeriodoTroca As Short
    Private meqiESReqEPIHigienizacao As Short

    '-- Propriedades Exclusivas desta Classe
    Public Property ESReqEPIMedProtecao() As Short
        Get
            ESReqEPIMedProtecao = meqiESReqEPIMedProtecao
        End Get
        Set(ByVal Value As Short)
            meqiESReqEPIMedProtecao = Value
        End Set
    End Property
    Public Property ESReqEPICodFuncionamento() As Short
        Get
            ESReqEPICodFuncionamento = meqiESReqEPICodFuncionamento
        End Get
        Set(ByVal Value As Short)
            meqiESReqEPICodFuncionamento = Value
        End Set
    End Property
    Public Property ESReqEPIPrazoValidade() As Short
        Get
            ESReqEPIPrazoValidade = meqiESReqEPIPrazoValidade
        End Get
        Set(ByVal Value As Short)
            meqiESReqEPIPrazoValidade = Value
        End Set
    End Property
    Public Property ESReqEPIPeriodoTroca() As Short
        Get
            ESReqEPIPeriodoTroca = meqiESReqEPIPeriodoTroca
        End Get
        Set(ByVal Value As Short)
            meqiESReqEPIPeriodoTroca = Value
        End Set
    End Property
    Public Property ESReqEPIHigienizacao() As Short
        Get
            ESReqEPIHigienizacao = meqiESReqEPIHigienizacao
        End Get
        Set(ByVal Value As Short)
            meqiESReqEPIHigienizacao = Value
        End Set
    End Property
    ''' <summary>
    ''' Part of the key in every query. fTextoSQL doubles each apostrophe before the value is
    ''' embedded, so a value such as D'Agua stays inside its quotes.
    ''' </summary>
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = meqiCodEmpresa
        End Get
        Set(ByVal Value As String)
            meqiCodEmpresa = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before BuscaChave, Salva, Exclui, and any MontaSet run with TotalSet False.
    ''' After a MontaSet or LeProximo read it holds the code of the current row.
    ''' </summary>
    Public Property CodEquipamento() As String
        Get
            CodEquipamento = meqiCodEquipamento
        End Get
        Set(ByVal Value As String)
            meqiCodEquipamento = Value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = meqiDenominacao
        End Get
        Set(ByVal Value As String)
            meqiDenominacao = Value
        End Set
    End Property

    Public Property TipoEquipamento() As String
        Get
            TipoEquipamento = meqiTipoEquipamento
        End Get
        Set(ByVal Value As String)
            meqiTipoEquipamento = Value
        End Set
    End Property

    Public Property ValidadeEquipamento() As Short
        Get
            ValidadeEquipamento = meqiValidadeEquipamento
        End Get
        Set(ByVal Value As Short)
            meqiValidadeEquipamento = Value
        End Set
    End Property

    ''' <summary>
    ''' Assign 9999 to store NULL in this column. A NULL read from the table also appears here as
    ''' 9999.
    ''' </summary>
    Public Property LimAereo025() As Short
        Get
            LimAereo025 = meqiLimAereo025
        End Get
        Set(ByVal Value As Short)
            meqiLimAereo025 = Value
        End Set
    End Property

    Public Property LimAereo05() As Short
        Get
            LimAereo05 = meqiLimAereo05
        End Get
        Set(ByVal Value As Short)
            meqiLimAereo05 = Value
        End Set
    End Property

    Public Property LimAereo10() As Short
        Get
            LimAereo10 = meqiLimAereo10
        End Get
        Set(ByVal Value As Short)
            meqiLimAereo10 = Value
        End Set
    End Property

    Public Property LimAereo20() As Short
        Get
            LimAereo20 = meqiLimAereo20
        End Get
        Set(ByVal Value As Short)
            meqiLimAereo20 = Value
        End Set
    End Property

    Public Property LimAereo30() As Short
        Get
            LimAereo30 = meqiLimAereo30
        End Get
        Set(ByVal Value As Short)
            meqiLimAereo30 = Value
        End Set
    End Property

    Public Property LimAereo40() As Short
        Get
            LimAereo40 = meqiLimAereo40
        End Get
        Set(ByVal Value As Short)
            meqiLimAereo40 = Value
        End Set
    End Property

    Public Property LimAereo60() As Short
        Get
            LimAereo60 = meqiLimAereo60
        End Get
        Set(ByVal Value As Short)
            meqiLimAereo60 = Value
        End Set
    End Property

    Public Property LimAereo80() As Short
        Get
            LimAereo80 = meqiLimAereo80
        End Get
        Set(ByVal Value As Short)
            meqiLimAereo80 = Value
        End Set
    End Property

    ''' <summary>
    ''' Follows the same rule as the LimAereo properties: 9999 here means NULL in the table, in both
    ''' directions.
    ''' </summary>
    Public Property LimOsseo025() As Short
        Get
            LimOsseo025 = meqiLimOsseo025
        End Get
        Set(ByVal Value As Short)
            meqiLimOsseo025 = Value
        End Set
    End Property

    Public Property LimOsseo05() As Short
        Get
            LimOsseo05 = meqiLimOsseo05
        End Get
        Set(ByVal Value As Short)
            meqiLimOsseo05 = Value
        End Set
    End Property

    Public Property LimOsseo10() As Short
        Get
            LimOsseo10 = meqiLimOsseo10
        End Get
        Set(ByVal Value As Short)
            meqiLimOsseo10 = Value
        End Set
    End Property

    Public Property LimOsseo20() As Short
        Get
            LimOsseo20 = meqiLimOsseo20
        End Get
        Set(ByVal Value As Short)
            meqiLimOsseo20 = Value
        End Set
    End Property

    Public Property LimOsseo30() As Short
        Get
            LimOsseo30 = meqiLimOsseo30
        End Get
        Set(ByVal Value As Short)
            meqiLimOsseo30 = Value
        End Set
    End Property

    Public Property LimOsseo40() As Short
        Get
            LimOsseo40 = meqiLimOsseo40
        End Get
        Set(ByVal Value As Short)
            meqiLimOsseo40 = Value
        End Set
    End Property

    Public Property LimOsseo60() As Short
        Get
            LimOsseo60 = meqiLimOsseo60
        End Get
        Set(ByVal Value As Short)
            meqiLimOsseo60 = Value
        End Set
    End Property

    Public Property LimOsseo80() As Short
        Get
            LimOsseo80 = meqiLimOsseo80
        End Get
        Set(ByVal Value As Short)
            meqiLimOsseo80 = Value
        End Set
    End Property

    Public Property LimOsseo120() As Short
        Get
            LimOsseo120 = meqiLimOsseo120
        End Get
        Set(ByVal Value As Short)
            meqiLimOsseo120 = Value
        End Set
    End Property

    Public Property LimOsseo160() As Short
        Get
            LimOsseo160 = meqiLimOsseo160
        End Get
        Set(ByVal Value As Short)
            meqiLimOsseo160 = Value
        End Set
    End Property

    ''' <summary>
    ''' LimAereo120 and LimAereo160 follow the same 9999-for-NULL rule as the other LimAereo
    ''' properties.
    ''' </summary>
    Public Property LimAereo120() As Short
        Get
            LimAereo120 = meqiLimAereo120
        End Get
        Set(ByVal Value As Short)
            meqiLimAereo120 = Value
        End Set
    End Property

    Public Property LimAereo160() As Short
        Get
            LimAereo160 = meqiLimAereo160
        End Get
        Set(ByVal Value As Short)
            meqiLimAereo160 = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a plain number, and a NULL column reads as 0. The same applies to every Ext and
    ''' Mang validity and type property below.
    ''' </summary>
    Public Property ExtValidadeCil() As Short
        Get
            ExtValidadeCil = meqiExtValidadeCil
        End Get
        Set(ByVal Value As Short)
            meqiExtValidadeCil = Value
        End Set
    End Property

    Public Property ExtValidadeTH() As Short
        Get
            ExtValidadeTH = meqiExtValidadeTH
        End Get
        Set(ByVal Value As Short)
            meqiExtValidadeTH = Value
        End Set
    End Property

    Public Property ExtValidadeInspecao() As Short
        Get
            ExtValidadeInspecao = meqiExtValidadeInspecao
        End Get
        Set(ByVal Value As Short)
            meqiExtValidadeInspecao = Value
        End Set
    End Property

    Public Property MangValidadeInspecao() As Short
        Get
            MangValidadeInspecao = meqiMangValidadeInspecao
        End Get
        Set(ByVal Value As Short)
            meqiMangValidadeInspecao = Value
        End Set
    End Property

    Public Property MangValidadeTH() As Short
        Get
            MangValidadeTH = meqiMangValidadeTH
        End Get
        Set(ByVal Value As Short)
            meqiMangValidadeTH = Value
        End Set
    End Property

    Public Property Reserva() As String
        Get
            Reserva = meqiReserva
        End Get
        Set(ByVal Value As String)
            meqiReserva = Value
        End Set
    End Property

    Public Property TpValidade() As Short
        Get
            TpValidade = meqiTpValidade
        End Get
        Set(ByVal Value As Short)
            meqiTpValidade = Value
        End Set
    End Property

    Public Property ExtTpValidadeCil() As Short
        Get
            ExtTpValidadeCil = meqiExtTpValidadeCil
        End Get
        Set(ByVal Value As Short)
            meqiExtTpValidadeCil = Value
        End Set
    End Property

    Public Property ExtTpValidadeTH() As Short
        Get
            ExtTpValidadeTH = meqiExtTpValidadeTH
        End Get
        Set(ByVal Value As Short)
            meqiExtTpValidadeTH = Value
        End Set
    End Property

    Public Property ExtTpValidadeInspecao() As Short
        Get
            ExtTpValidadeInspecao = meqiExtTpValidadeInspecao
        End Get
        Set(ByVal Value As Short)
            meqiExtTpValidadeInspecao = Value
        End Set
    End Property

    Public Property MangTpValidadeInspecao() As Short
        Get
            MangTpValidadeInspecao = meqiMangTpValidadeInspecao
        End Get
        Set(ByVal Value As Short)
            meqiMangTpValidadeInspecao = Value
        End Set
    End Property

    Public Property MangTpValidadeTH() As Short
        Get
            MangTpValidadeTH = meqiMangTpValidadeTH
        End Get
        Set(ByVal Value As Short)
            meqiMangTpValidadeTH = Value
        End Set
    End Property


    Public Property NroCA() As String
        Get
            NroCA = meqiNroCA
        End Get
        Set(ByVal Value As String)
            meqiNroCA = Value
        End Set
    End Property

    ''' <summary>
    ''' Accepts any value. On insert, Salva stores NULL when the trimmed value is blank and
    ''' otherwise formats the value with oLib.CR_FormatDataEdit for the current TipoBanco. On
    ''' update, Salva stores NULL for any value that VB6Methods.IsDate6 does not accept.
    ''' </summary>
    Public Property ValidadeCA() As Object
        Get
            ValidadeCA = meqiValidadeCA
        End Get
        Set(ByVal Value As Object)
            meqiValidadeCA = Value
        End Set
    End Property

    Public Property NroCRF() As String
        Get
            NroCRF = meqiNroCRF
        End Get
        Set(ByVal Value As String)
            meqiNroCRF = Value
        End Set
    End Property

    Public Property ValidadeCRF() As Object
        Get
            ValidadeCRF = meqiValidadeCRF
        End Get
        Set(ByVal Value As Object)
            meqiValidadeCRF = Value
        End Set
    End Property

    Public Property NroCRI() As String
        Get
            NroCRI = meqiNroCRI
        End Get
        Set(ByVal Value As String)
            meqiNroCRI = Value
        End Set
    End Property

    Public Property ValidadeCRI() As Object
        Get
            ValidadeCRI = meqiValidadeCRI
        End Get
        Set(ByVal Value As Object)
            meqiValidadeCRI = Value
        End Set
    End Property

    Public Property DescrEquipamento1() As String
        Get
            DescrEquipamento1 = meqiDescrEquipamento1
        End Get
        Set(ByVal Value As String)
            meqiDescrEquipamento1 = Value
        End Set
    End Property

    Public Property DescrEquipamento2() As String
        Get
            DescrEquipamento2 = meqiDescrEquipamento2
        End Get
        Set(ByVal Value As String)
            meqiDescrEquipamento2 = Value
        End Set
    End Property

    Public Property DescrEquipamento3() As String
        Get
            DescrEquipamento3 = meqiDescrEquipamento3
        End Get
        Set(ByVal Value As String)
            meqiDescrEquipamento3 = Value
        End Set
    End Property

    Public Property DescrEquipamento4() As String
        Get
            DescrEquipamento4 = meqiDescrEquipamento4
        End Get
        Set(ByVal Value As String)
            meqiDescrEquipamento4 = Value
        End Set
    End Property

    Public Property ExtNroCilindro() As String
        Get
            ExtNroCilindro = meqiExtNroCilindro
        End Get
        Set(ByVal Value As String)
            meqiExtNroCilindro = Value
        End Set
    End Property

    Public Property ExtCapacidade() As Double
        Get
            ExtCapacidade = meqiExtCapacidade
        End Get
        Set(ByVal Value As Double)
            meqiExtCapacidade = Value
        End Set
    End Property

    Public Property ExtTipoCapacidade() As String
        Get
            ExtTipoCapacidade = meqiExtTipoCapacidade
        End Get
        Set(ByVal Value As String)
            meqiExtTipoCapacidade = Value
        End Set
    End Property

    ''' <summary>
    ''' Uses the same NULL handling as ValidadeCA, both when read and when saved.
    ''' </summary>
    Public Property ExtDataFabricacao() As Object
        Get
            ExtDataFabricacao = meqiExtDataFabricacao
        End Get
        Set(ByVal Value As Object)
            meqiExtDataFabricacao = Value
        End Set
    End Property

    Public Property ExtTipoAgente() As String
        Get
            ExtTipoAgente = meqiExtTipoAgente
        End Get
        Set(ByVal Value As String)
            meqiExtTipoAgente = Value
        End Set
    End Property

    Public Property ExtClasseUso() As String
        Get
            ExtClasseUso = meqiExtClasseUso
        End Get
        Set(ByVal Value As String)
            meqiExtClasseUso = Value
        End Set
    End Property

    Public Property MangDiametro() As String
        Get
            MangDiametro = meqiMangDiametro
        End Get
        Set(ByVal Value As String)
            meqiMangDiametro = Value
        End Set
    End Property

    Public Property Obs1() As String
        Get
            Obs1 = meqiObs1
        End Get
        Set(ByVal Value As String)
            meqiObs1 = Value
        End Set
    End Property

    Public Property Obs2() As String
        Get
            Obs2 = meqiObs2
        End Get
        Set(ByVal Value As String)
            meqiObs2 = Value
        End Set
    End Property

    Public Property Obs3() As String
        Get
            Obs3 = meqiObs3
        End Get
        Set(ByVal Value As String)
            meqiObs3 = Value
        End Set
    End Property

    Public Property Obs4() As String
        Get
            Obs4 = meqiObs4
        End Get
        Set(ByVal Value As String)
            meqiObs4 = Value
        End Set
    End Property

    ''' <summary>
    ''' Written unquoted after oLib.CR_DesformatVlr. It is read through oLib.CR_fFormataValor, and a
    ''' NULL column reads as 0.
    ''' </summary>
    Public Property ValorUnitario() As Double
        Get
            ValorUnitario = meqiValorUnitario
        End Get
        Set(ByVal Value As Double)
            meqiValorUnitario = Value
        End Set
    End Property

    Public Property CodFabricante() As String
        Get
            CodFabricante = meqiCodFabricante
        End Get
        Set(ByVal Value As String)
            meqiCodFabricante = Value
        End Set
    End Property

    Public Property EquipDescartavel() As Short
        Get
            EquipDescartavel = meqiEquipDescartavel
        End Get
        Set(ByVal Value As Short)
            meqiEquipDescartavel = Value
        End Set
    End Property

    Public Property GrupoEquipamento() As Short
        Get
            GrupoEquipamento = meqiGrupoEquipamento
        End Get
        Set(ByVal Value As Short)
            meqiGrupoEquipamento = Value
        End Set
    End Property

    '-- Propriedades Genericas desta Classe
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' The connection is held by reference only. This class never closes it;
            ' Class_Terminate_VB6 releases only the recordset it opened.
            mvarCn = Value
            ' Because of this line, assigning a connection also makes MontaSet list the whole
            ' company. To fetch one item, set TotalSet to False after setting BD.
            mvarTotalSet = True
        End Set
    End Property

    ''' <summary>
    ''' Check this after each MontaSet, LeProximo, Salva and Exclui. BuscaChave answers through its
    ''' Boolean result and leaves this value as it was.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            'a propriedade Retorno só pode ser lida externamente
            Retorno = mvarRetorno
        End Get
    End Property

    ''' <summary>
    ''' False restricts MontaSet to CodEquipamento. The order of assignments matters, because a
    ''' later assignment to BD turns this back to True.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before MontaSet and BuscaChave, which refuse to run while it still holds -1 from
    ''' New.
    ''' </summary>
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            'OrdemSet:Recebe a ordem de leitura do Set:
            '         0=Código
            '         1=Denominação
            '         2=Tipo do Equipamento
            '         outros=Nro CA
            mvarOrdemSet = Value
        End Set
    End Property

    Public WriteOnly Property BDEsquema() As String
        Set(ByVal Value As String)
            'o nome do proprietário das tabelas pode ser em qq
            '     letra maiuscula/minuscula e pode (ou não) terminar com .
            '     se a posição não estiver em branco e a última letra
            '     não for . , concatena um ponto no final
            mvarBDEsquema = Value
            ' For example, "sch" becomes "sch." and "sch." is kept as it is. An empty value stays
            ' empty, so the queries name EQUIPAMENTO without a prefix.
            If mvarBDEsquema <> "" Then
                If Right(mvarBDEsquema, 1) <> "." Then
                    mvarBDEsquema = mvarBDEsquema & "."
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Call after setting BD, TipoBanco and CodEmpresa, plus CodEquipamento when TotalSet is False.
    ''' On success the first row is already loaded into the properties, and LeProximo walks the
    ''' remaining rows.
    ''' </summary>
    Public Sub MontaSet()
        ' montar um conjunto de registros para possibilitar navegar
        '               à frente ou para trás nele (forward/backward)
        Dim vSQL As String

        ' Both guards show a message box and return 2 before any recordset is touched. A recordset
        ' opened by an earlier MontaSet therefore stays open at its current position.
        If mvarCn Is Nothing Then
            Call VB6Methods.MsgBox6("oEquipSeg:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            'abandona a sub imediatamente
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            Call VB6Methods.MsgBox6("oEquipSeg:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            'Abandona a sub imediatamente
            Exit Sub
        End If

        ' From here on, an ADO error jumps to Trata_Erro, which reports it and sets 2. Fields
        ' already loaded keep their values.
        On Error GoTo Trata_Erro
        'verifica se existe um objeto recordset aberto, se existir, fecha
        ' descarta a referencia ao objeto
        If mvarDset Is Nothing = False Then
            ' The old recordset is released before the new query runs. If Execute then fails,
            ' mvarDset stays Nothing, and a later LeProximo just returns 1.
            mvarDset.Close()
            mvarDset = Nothing
        End If

        '-------------------
        'monta a sql
        vSQL = "SELECT * FROM " & mvarBDEsquema & "EQUIPAMENTO"

        vSQL = vSQL & " WHERE "
        ' Example: with CodEmpresa "01", TotalSet False and CodEquipamento "A'1", the clause
        ' becomes WHERE eqiCodEmpresa ='01' AND eqiCodEquipamento ='A''1'.
        vSQL = vSQL & " eqiCodEmpresa ='" & fTextoSQL(meqiCodEmpresa) & "'"
        'verifica se está localizando um determinado Equip ou uma lista de equips
        If mvarTotalSet = False Then
            vSQL = vSQL & " AND eqiCodEquipamento ='" & fTextoSQL(meqiCodEquipamento) & "'"
        End If

        'monta a claúsula Order de Acordo com a propriedade OrdemSet
        If mvarOrdemSet = 0 Then
            'por código
            vSQL = vSQL & " ORDER BY eqiCodEquipamento ASC"
        ElseIf mvarOrdemSet = 1 Then
            'por Denominação
            vSQL = vSQL & " ORDER BY eqiDenominacao ASC, eqiCodEquipamento ASC"
        ElseIf mvarOrdemSet = 2 Then
            'por tipo
            vSQL = vSQL & " ORDER BY eqiTipoEquipamento ASC, eqiCodEquipamento ASC"
        Else
            'por NRo CA
            vSQL = vSQL & " ORDER BY eqiNroCA ASC, eqiCodEquipamento ASC"
        End If
        ' Every ORDER BY ends with eqiCodEquipamento, so rows with the same name, type or CA
        ' number still come in a fixed order. An OrdemSet of 3 or any other unlisted value sorts
        ' by CA number.
        mvarDset = mvarCn.Execute(vSQL, , 0)
        '-------------------
        If mvarDset.EOF Then
            ' An empty result leaves every field as it was, so callers must test Retorno before
            ' trusting the properties.
            mvarRetorno = 1
        Else
            ' sMoveDados sets Retorno to 0 once the row is copied, and that is the only way
            ' MontaSet reports success.
            Call sMoveDados()
        End If
        Exit Sub

Trata_Erro:
        ' Unlike Salva and sMoveDados, this handler does not inspect the value CR_TrataErros
        ' returns. Any error ends MontaSet with Retorno 2.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Returns True when a row with the current CodEmpresa and CodEquipamento exists, and stores
    ''' that answer in mvarChaveExiste for Salva. mvarBuscaChave becomes True only after the query
    ''' has run, and False when the query fails.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim vSQL As String
        Dim dset As ADODB.Recordset

        ' This early exit returns False without changing mvarBuscaChave or mvarChaveExiste. An
        ' answer from an earlier call therefore still governs Salva.
        If mvarTipoBanco = -1 Then
            Call VB6Methods.MsgBox6("oEquipSeg:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Trata_Erro
        '-------------------
        'monta a sql
        vSQL = "SELECT * FROM " & mvarBDEsquema & "EQUIPAMENTO"

        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " eqiCodEmpresa ='" & fTextoSQL(meqiCodEmpresa) & "'"
        vSQL = vSQL & " AND eqiCodEquipamento ='" & fTextoSQL(meqiCodEquipamento) & "'"

        ' Uses a local recordset, so the walk started by MontaSet and its current row are not
        ' disturbed.
        dset = mvarCn.Execute(vSQL, , 0)

        If dset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        ' Reached only after Execute succeeded. The normal path then falls through into
        ' Libera_Recursos, so the probe recordset is closed on both the success and the error
        ' path.
        mvarBuscaChave = True

Libera_Recursos:
        ' dset is still Nothing when Execute itself failed, and in that case Close is skipped.
        If dset Is Nothing = False Then
            dset.Close()
        End If
        dset = Nothing
        '-------------------
        Exit Function

Trata_Erro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        ' Resume Libera_Recursos clears the error state and jumps to the cleanup block, which
        ' closes the recordset and exits with False.
        Resume Libera_Recursos
    End Function

    'Essa função verifica se o registro já existe,
    ' se ele já existir, faz um Update, ou seja,
    ' altera o registro
    ' Se o registro não existir realiza um Insert
    ' isto é, inclui um novo registro na tabela
    ' lembrando que para verificar se já existe
    ' ele vai procurar pela chave
    Public Sub Salva(ByVal pModo As Short)
        ' pModo 1 asks for an insert, and any other value asks for an update; the request is
        ' checked against the last BuscaChave answer. A missing key with 1 inserts, and an
        ' existing key with another value updates. An existing key with 1 returns 15, and a
        ' missing key with another value returns 45; in both cases the table is not touched.
        Dim vSQL As String
        Dim vModoPadr As Short

        ' verifica se essa função está sendo executada totalmente
        If mvarBuscaChave = False Then
            ' Without a completed BuscaChave there is no key state to check against, so Salva
            ' stops here with 2.
            Call VB6Methods.MsgBox6("oEquipSeg:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            'abandona a sub imediatamente
            Exit Sub
        End If

        On Error GoTo Trata_Erro
        '-------------------
        ' verifica se a chave já existe
        ' 0=Registro Existe - faz Update
        ' 1=Registro Não Existe - faz Insert
        If mvarChaveExiste = False Then
            If pModo = 1 Then
                vModoPadr = 1
            Else
                '-- 45=Indica que o Registro Não Existe
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                vModoPadr = 0
            End If
        End If

        'verifica o tipo de modo para montar o sql
        If vModoPadr = 1 Then
            '-- A montagem do SQL-Insert Obedeceu a Ordem da Tabela
            vSQL = "INSERT INTO " & mvarBDEsquema & "EQUIPAMENTO("
            ' Columns and VALUES are matched only by position. A column added here must be added
            ' at the same position in the VALUES list, and the last entry of each list ends with a
            ' parenthesis instead of a comma.
            vSQL = vSQL & "eqiCodEmpresa,"
            vSQL = vSQL & "eqiCodEquipamento,"
            vSQL = vSQL & "eqiDenominacao,"
            vSQL = vSQL & "eqiTipoEquipamento,"
            vSQL = vSQL & "eqiValidadeEquipamento,"
            vSQL = vSQL & "eqiReserva,"
            vSQL = vSQL & "eqiTpValidade,"
            vSQL = vSQL & "eqiNroCA,"
            vSQL = vSQL & "eqiValidadeCA,"
            vSQL = vSQL & "eqiNroCRF,"
            vSQL = vSQL & "eqiValidadeCRF,"
            vSQL = vSQL & "eqiNroCRI,"
            vSQL = vSQL & "eqiValidadeCRI,"
            vSQL = vSQL & "eqiDescrEquipamento1,"
            vSQL = vSQL & "eqiDescrEquipamento2,"
            vSQL = vSQL & "eqiDescrEquipamento3,"
            vSQL = vSQL & "eqiDescrEquipamento4,"
            vSQL = vSQL & "eqiExtNroCilindro,"
            vSQL = vSQL & "eqiExtCapacidade,"
            vSQL = vSQL & "eqiExtTipoCapacidade,"
            vSQL = vSQL & "eqiExtDataFabricacao,"
            vSQL = vSQL & "eqiExtTipoAgente,"
            vSQL = vSQL & "eqiExtClasseUso,"
            vSQL = vSQL & "eqiMangDiametro,"
            vSQL = vSQL & "eqiObs1,"
            vSQL = vSQL & "eqiObs2,"
            vSQL = vSQL & "eqiObs3,"
            vSQL = vSQL & "eqiObs4,"
            vSQL = vSQL & "eqiValorUnitario,"
            vSQL = vSQL & "eqiCodFabricante,"
            vSQL = vSQL & "eqiEquipDescartavel,"
            vSQL = vSQL & "eqiGrupoEquipamento,"
            vSQL = vSQL & "eqiExtValidadeCil,"
            vSQL = vSQL & "eqiExtTpValidadeCil,"
            vSQL = vSQL & "eqiExtValidadeTH,"
            vSQL = vSQL & "eqiExtTpValidadeTH,"
            vSQL = vSQL & "eqiExtValidadeInspecao,"
            vSQL = vSQL & "eqiExtTpValidadeInspecao,"
            vSQL = vSQL & "eqiMangValidadeTH,"
            vSQL = vSQL & "eqiMangTpValidadeTH,"
            vSQL = vSQL & "eqiMangValidadeInspecao,"
            vSQL = vSQL & "eqiMangTpValidadeInspecao,"
            vSQL = vSQL & "eqiLimAereo025,"
            vSQL = vSQL & "eqiLimAereo05,"
            vSQL = vSQL & "eqiLimAereo10,"
            vSQL = vSQL & "eqiLimAereo20,"
            vSQL = vSQL & "eqiLimAereo30,"
            vSQL = vSQL & "eqiLimAereo40,"
            vSQL = vSQL & "eqiLimAereo60,"
            vSQL = vSQL & "eqiLimAereo80,"
            vSQL = vSQL & "eqiLimAereo120,"
            vSQL = vSQL & "eqiLimAereo160,"
            vSQL = vSQL & "eqiLimOsseo025,"
            vSQL = vSQL & "eqiLimOsseo05,"
            vSQL = vSQL & "eqiLimOsseo10,"
            vSQL = vSQL & "eqiLimOsseo20,"
            vSQL = vSQL & "eqiLimOsseo30,"
            vSQL = vSQL & "eqiLimOsseo40,"
            vSQL = vSQL & "eqiLimOsseo60,"
            vSQL = vSQL & "eqiLimOsseo80,"
            vSQL = vSQL & "eqiLimOsseo120,"
            vSQL = vSQL & "eqiLimOsseo160,"
            vSQL = vSQL & "eqiESReqEPIMedProtecao,"
            vSQL = vSQL & "eqiESReqEPICodFuncionamento,"
            vSQL = vSQL & "eqiESReqEPIPrazoValidade,"
            vSQL = vSQL & "eqiESReqEPIPeriodoTroca,"
            vSQL = vSQL & "eqiESReqEPIHigienizacao)"
            vSQL = vSQL & " VALUES ("
            vSQL = vSQL & "'" & fTextoSQL(meqiCodEmpresa) & "',"
            vSQL = vSQL & "'" & fTextoSQL(meqiCodEquipamento) & "',"
            ' Some text fields pass through oLib.CR_fCheckTexto and others through fTextoSQL.
            ' Either way, the returned text becomes the content of a single-quoted literal.
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meqiDenominacao) & "',"
            vSQL = vSQL & "'" & fTextoSQL(meqiTipoEquipamento) & "',"
            ' Short fields are concatenated as plain decimal text without quotes; a value of 12
            ' adds 12 followed by a comma.
            vSQL = vSQL & meqiValidadeEquipamento & ","
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meqiReserva) & "',"
            vSQL = vSQL & meqiTpValidade & ","
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meqiNroCA) & "',"
            ' A value that is blank after trimming writes NULL, and this includes the "" that
            ' sMoveDados stores for a NULL column. Any other value is formatted as a date literal
            ' for the database type in TipoBanco.
            If Trim(meqiValidadeCA) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & oLib.CR_FormatDataEdit(meqiValidadeCA, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meqiNroCRF) & "',"
            If Trim(meqiValidadeCRF) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & oLib.CR_FormatDataEdit(meqiValidadeCRF, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meqiNroCRI) & "',"
            If Trim(meqiValidadeCRI) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & oLib.CR_FormatDataEdit(meqiValidadeCRI, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meqiDescrEquipamento1) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meqiDescrEquipamento2) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meqiDescrEquipamento3) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meqiDescrEquipamento4) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meqiExtNroCilindro) & "',"
            ' The Double is passed through oLib.CR_DesformatVlr and concatenated without quotes.
            ' ValorUnitario is handled the same way further down.
            vSQL = vSQL & oLib.CR_DesformatVlr(meqiExtCapacidade) & ","
            vSQL = vSQL & "'" & fTextoSQL(meqiExtTipoCapacidade) & "',"
            If Trim(meqiExtDataFabricacao) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & oLib.CR_FormatDataEdit(meqiExtDataFabricacao, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "'" & fTextoSQL(meqiExtTipoAgente) & "',"
            vSQL = vSQL & "'" & fTextoSQL(meqiExtClasseUso) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meqiMangDiametro) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meqiObs1) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meqiObs2) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meqiObs3) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meqiObs4) & "',"
            vSQL = vSQL & oLib.CR_DesformatVlr(meqiValorUnitario) & ","
            vSQL = vSQL & "'" & fTextoSQL(meqiCodFabricante) & "',"
            vSQL = vSQL & meqiEquipDescartavel & ","
            vSQL = vSQL & meqiGrupoEquipamento & ","
            vSQL = vSQL & meqiExtValidadeCil & ","
            vSQL = vSQL & meqiExtTpValidadeCil & ","
            vSQL = vSQL & meqiExtValidadeTH & ","
            vSQL = vSQL & meqiExtTpValidadeTH & ","
            vSQL = vSQL & meqiExtValidadeInspecao & ","
            vSQL = vSQL & meqiExtTpValidadeInspecao & ","
            vSQL = vSQL & meqiMangValidadeTH & ","
            vSQL = vSQL & meqiMangTpValidadeTH & ","
            vSQL = vSQL & meqiMangValidadeInspecao & ","
            vSQL = vSQL & meqiMangTpValidadeInspecao & ","
            ' 9999 writes NULL and any other value is written as it is: LimAereo025 = 9999 adds
            ' NULL, while 25 adds 25. The next nineteen blocks repeat this rule for each LimAereo
            ' and LimOsseo column.
            If meqiLimAereo025 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimAereo025 & ","
            End If
            If meqiLimAereo05 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimAereo05 & ","
            End If
            If meqiLimAereo10 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimAereo10 & ","
            End If
            If meqiLimAereo20 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimAereo20 & ","
            End If
            If meqiLimAereo30 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimAereo30 & ","
            End If
            If meqiLimAereo40 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimAereo40 & ","
            End If
            If meqiLimAereo60 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimAereo60 & ","
            End If
            If meqiLimAereo80 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimAereo80 & ","
            End If
            If meqiLimAereo120 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimAereo120 & ","
            End If
            If meqiLimAereo160 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimAereo160 & ","
            End If
            If meqiLimOsseo025 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimOsseo025 & ","
            End If
            If meqiLimOsseo05 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimOsseo05 & ","
            End If
            If meqiLimOsseo10 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimOsseo10 & ","
            End If
            If meqiLimOsseo20 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimOsseo20 & ","
            End If
            If meqiLimOsseo30 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimOsseo30 & ","
            End If
            If meqiLimOsseo40 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimOsseo40 & ","
            End If
            If meqiLimOsseo60 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimOsseo60 & ","
            End If
            If meqiLimOsseo80 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimOsseo80 & ","
            End If
            If meqiLimOsseo120 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimOsseo120 & ","
            End If
            If meqiLimOsseo160 = 9999 Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & meqiLimOsseo160 & ","
            End If
            vSQL = vSQL & meqiESReqEPIMedProtecao & ","
            vSQL = vSQL & meqiESReqEPICodFuncionamento & ","
            vSQL = vSQL & meqiESReqEPIPrazoValidade & ","
            vSQL = vSQL & meqiESReqEPIPeriodoTroca & ","
            ' The final value closes the VALUES list with a parenthesis instead of a comma.
            vSQL = vSQL & meqiESReqEPIHigienizacao & ")"
        Else
            ' The key columns appear only in the WHERE clause below. An update therefore rewrites
            ' every other column of exactly the row that BuscaChave found.
            vSQL = "UPDATE " & mvarBDEsquema & "EQUIPAMENTO SET "
            vSQL = vSQL & "eqiDenominacao ='" & oLib.CR_fCheckTexto(meqiDenominacao) & "',"
            vSQL = vSQL & "eqiTipoEquipamento ='" & fTextoSQL(meqiTipoEquipamento) & "',"
            vSQL = vSQL & "eqiValidadeEquipamento = " & meqiValidadeEquipamento & ","
            vSQL = vSQL & "eqiReserva ='" & oLib.CR_fCheckTexto(meqiReserva) & "',"
            vSQL = vSQL & "eqiTpValidade = " & meqiTpValidade & ","
            vSQL = vSQL & "eqiNroCA ='" & oLib.CR_fCheckTexto(meqiNroCA) & "',"
            ' Here a value is written as NULL unless VB6Methods.IsDate6 accepts it. This test
            ' replaces the Trim blank check that the insert branch uses.
            If Not VB6Methods.IsDate6(meqiValidadeCA) Then
                vSQL = vSQL & "eqiValidadeCA = NULL,"
            Else
                vSQL = vSQL & "eqiValidadeCA = " & oLib.CR_FormatDataEdit(meqiValidadeCA, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "eqiNroCRF ='" & oLib.CR_fCheckTexto(meqiNroCRF) & "',"
            If Not VB6Methods.IsDate6(meqiValidadeCRF) Then
                vSQL = vSQL & "eqiValidadeCRF = NULL,"
            Else
                vSQL = vSQL & "eqiValidadeCRF = " & oLib.CR_FormatDataEdit(meqiValidadeCRF, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "eqiNroCRI ='" & oLib.CR_fCheckTexto(meqiNroCRI) & "',"
            If Not VB6Methods.IsDate6(meqiValidadeCRI) Then
                vSQL = vSQL & "eqiValidadeCRI = NULL,"
            Else
                vSQL = vSQL & "eqiValidadeCRI = " & oLib.CR_FormatDataEdit(meqiValidadeCRI, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "eqiDescrEquipamento1 ='" & oLib.CR_fCheckTexto(meqiDescrEquipamento1) & "',"
            vSQL = vSQL & "eqiDescrEquipamento2 ='" & oLib.CR_fCheckTexto(meqiDescrEquipamento2) & "',"
            vSQL = vSQL & "eqiDescrEquipamento3 ='" & oLib.CR_fCheckTexto(meqiDescrEquipamento3) & "',"
            vSQL = vSQL & "eqiDescrEquipamento4 ='" & oLib.CR_fCheckTexto(meqiDescrEquipamento4) & "',"
            vSQL = vSQL & "eqiExtNroCilindro ='" & oLib.CR_fCheckTexto(meqiExtNroCilindro) & "',"
            vSQL = vSQL & "eqiExtCapacidade = " & oLib.CR_DesformatVlr(meqiExtCapacidade) & ","
            vSQL = vSQL & "eqiExtTipoCapacidade ='" & fTextoSQL(meqiExtTipoCapacidade) & "',"
            If Not VB6Methods.IsDate6(meqiExtDataFabricacao) Then
                vSQL = vSQL & "eqiExtDataFabricacao = NULL,"
            Else
                vSQL = vSQL & "eqiExtDataFabricacao = " & oLib.CR_FormatDataEdit(meqiExtDataFabricacao, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "eqiExtTipoAgente ='" & fTextoSQL(meqiExtTipoAgente) & "',"
            vSQL = vSQL & "eqiExtClasseUso ='" & fTextoSQL(meqiExtClasseUso) & "',"
            vSQL = vSQL & "eqiMangDiametro = '" & oLib.CR_fCheckTexto(meqiMangDiametro) & "',"
            vSQL = vSQL & "eqiObs1 ='" & oLib.CR_fCheckTexto(meqiObs1) & "',"
            vSQL = vSQL & "eqiObs2 ='" & oLib.CR_fCheckTexto(meqiObs2) & "',"
            vSQL = vSQL & "eqiObs3 ='" & oLib.CR_fCheckTexto(meqiObs3) & "',"
            vSQL = vSQL & "eqiObs4 ='" & oLib.CR_fCheckTexto(meqiObs4) & "',"
            vSQL = vSQL & "eqiValorUnitario = " & oLib.CR_DesformatVlr(meqiValorUnitario) & ","
            vSQL = vSQL & "eqiCodFabricante ='" & fTextoSQL(meqiCodFabricante) & "',"
            vSQL = vSQL & "eqiEquipDescartavel = " & meqiEquipDescartavel & ","
            vSQL = vSQL & "eqiGrupoEquipamento = " & meqiGrupoEquipamento & ","
            vSQL = vSQL & "eqiExtValidadeCil = " & meqiExtValidadeCil & ","
            vSQL = vSQL & "eqiExtTpValidadeCil = " & meqiExtTpValidadeCil & ","
            vSQL = vSQL & "eqiExtValidadeTH = " & meqiExtValidadeTH & ","
            vSQL = vSQL & "eqiExtTpValidadeTH = " & meqiExtTpValidadeTH & ","
            vSQL = vSQL & "eqiExtValidadeInspecao = " & meqiExtValidadeInspecao & ","
            vSQL = vSQL & "eqiExtTpValidadeInspecao = " & meqiExtTpValidadeInspecao & ","
            vSQL = vSQL & "eqiMangValidadeTH = " & meqiMangValidadeTH & ","
            vSQL = vSQL & "eqiMangTpValidadeTH = " & meqiMangTpValidadeTH & ","
            vSQL = vSQL & "eqiMangValidadeInspecao = " & meqiMangValidadeInspecao & ","
            vSQL = vSQL & "eqiMangTpValidadeInspecao = " & meqiMangTpValidadeInspecao & ","
            ' Uses the same 9999-to-NULL mapping as the insert branch, written here as column =
            ' NULL.
            If meqiLimAereo025 = 9999 Then
                vSQL = vSQL & "eqiLimAereo025 = NULL,"
            Else
                vSQL = vSQL & "eqiLimAereo025 = " & meqiLimAereo025 & ","
            End If
            If meqiLimAereo05 = 9999 Then
                vSQL = vSQL & "eqiLimAereo05 = NULL,"
            Else
                vSQL = vSQL & "eqiLimAereo05 = " & meqiLimAereo05 & ","
            End If
            If meqiLimAereo10 = 9999 Then
                vSQL = vSQL & "eqiLimAereo10 = NULL,"
            Else
                vSQL = vSQL & "eqiLimAereo10 = " & meqiLimAereo10 & ","
            End If
            If meqiLimAereo20 = 9999 Then
                vSQL = vSQL & "eqiLimAereo20 = NULL,"
            Else
                vSQL = vSQL & "eqiLimAereo20 = " & meqiLimAereo20 & ","
            End If
            If meqiLimAereo30 = 9999 Then
                vSQL = vSQL & "eqiLimAereo30 = NULL,"
            Else
                vSQL = vSQL & "eqiLimAereo30 = " & meqiLimAereo30 & ","
            End If
            If meqiLimAereo40 = 9999 Then
                vSQL = vSQL & "eqiLimAereo40 = NULL,"
            Else
                vSQL = vSQL & "eqiLimAereo40 = " & meqiLimAereo40 & ","
            End If
            If meqiLimAereo60 = 9999 Then
                vSQL = vSQL & "eqiLimAereo60 = NULL,"
            Else
                vSQL = vSQL & "eqiLimAereo60 = " & meqiLimAereo60 & ","
            End If
            If meqiLimAereo80 = 9999 Then
                vSQL = vSQL & "eqiLimAereo80 = NULL,"
            Else
                vSQL = vSQL & "eqiLimAereo80 = " & meqiLimAereo80 & ","
            End If
            If meqiLimAereo120 = 9999 Then
                vSQL = vSQL & "eqiLimAereo120 = NULL,"
            Else
                vSQL = vSQL & "eqiLimAereo120 = " & meqiLimAereo120 & ","
            End If
            If meqiLimAereo160 = 9999 Then
                vSQL = vSQL & "eqiLimAereo160 = NULL,"
            Else
                vSQL = vSQL & "eqiLimAereo160 = " & meqiLimAereo160 & ","
            End If
            If meqiLimOsseo025 = 9999 Then
                vSQL = vSQL & "eqiLimOsseo025 = NULL,"
            Else
                vSQL = vSQL & "eqiLimOsseo025 = " & meqiLimOsseo025 & ","
            End If
            If meqiLimOsseo05 = 9999 Then
                vSQL = vSQL & "eqiLimOsseo05 = NULL,"
            Else
                vSQL = vSQL & "eqiLimOsseo05 = " & meqiLimOsseo05 & ","
            End If
            If meqiLimOsseo10 = 9999 Then
                vSQL = vSQL & "eqiLimOsseo10 = NULL,"
            Else
                vSQL = vSQL & "eqiLimOsseo10 = " & meqiLimOsseo10 & ","
            End If
            If meqiLimOsseo20 = 9999 Then
                vSQL = vSQL & "eqiLimOsseo20 = NULL,"
            Else
                vSQL = vSQL & "eqiLimOsseo20 = " & meqiLimOsseo20 & ","
            End If
            If meqiLimOsseo30 = 9999 Then
                vSQL = vSQL & "eqiLimOsseo30 = NULL,"
            Else
                vSQL = vSQL & "eqiLimOsseo30 = " & meqiLimOsseo30 & ","
            End If
            If meqiLimOsseo40 = 9999 Then
                vSQL = vSQL & "eqiLimOsseo40 = NULL,"
            Else
                vSQL = vSQL & "eqiLimOsseo40 = " & meqiLimOsseo40 & ","
            End If
            If meqiLimOsseo60 = 9999 Then
                vSQL = vSQL & "eqiLimOsseo60 = NULL,"
            Else
                vSQL = vSQL & "eqiLimOsseo60 = " & meqiLimOsseo60 & ","
            End If
            If meqiLimOsseo80 = 9999 Then
                vSQL = vSQL & "eqiLimOsseo80 = NULL,"
            Else
                vSQL = vSQL & "eqiLimOsseo80 = " & meqiLimOsseo80 & ","
            End If
            If meqiLimOsseo120 = 9999 Then
                vSQL = vSQL & "eqiLimOsseo120 = NULL,"
            Else
                vSQL = vSQL & "eqiLimOsseo120 = " & meqiLimOsseo120 & ","
            End If
            If meqiLimOsseo160 = 9999 Then
                vSQL = vSQL & "eqiLimOsseo160 = NULL,"
            Else
                vSQL = vSQL & "eqiLimOsseo160 = " & meqiLimOsseo160 & ","
            End If
            vSQL = vSQL & "eqiESReqEPIMedProtecao = " & meqiESReqEPIMedProtecao & ","
            vSQL = vSQL & "eqiESReqEPICodFuncionamento = " & meqiESReqEPICodFuncionamento & ","
            vSQL = vSQL & "eqiESReqEPIPrazoValidade = " & meqiESReqEPIPrazoValidade & ","
            vSQL = vSQL & "eqiESReqEPIPeriodoTroca = " & meqiESReqEPIPeriodoTroca & ","
            ' The last assignment has no trailing comma because the WHERE clause follows directly.
            vSQL = vSQL & "eqiESReqEPIHigienizacao = " & meqiESReqEPIHigienizacao
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " eqiCodEmpresa ='" & fTextoSQL(meqiCodEmpresa) & "'"
            vSQL = vSQL & " AND eqiCodEquipamento ='" & fTextoSQL(meqiCodEquipamento) & "'"
        End If

        ' A single Execute runs either statement, and no recordset is kept.
        mvarCn.Execute(vSQL)

        ' Reached on success. It is also reached after the handler resumes past a failed Execute,
        ' when CR_TrataErros returns 4.
        mvarRetorno = 0

Libera_Recursos:
        '-------------------
        Exit Sub

Trata_Erro:
        ' When CR_TrataErros returns 4, execution resumes at the statement after the one that
        ' failed. Any other result sets 2 and leaves through Libera_Recursos.
        If oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = 4 Then
            Resume Next
        Else
            mvarRetorno = 2
            Resume Libera_Recursos
        End If
    End Sub

    ''' <summary>
    ''' Copies each column of the current mvarDset row into its field. NULL becomes "" for text and
    ''' the date Objects, 0 for most numbers, and 9999 for the LimAereo and LimOsseo columns.
    ''' MontaSet and LeProximo call it only after confirming a row exists.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Trata_Erro
        '-------------------
        If mvarDset Is Nothing = True Then
            ' Repeats the callers' checks, so a call made without a current row only sets Retorno
            ' to 1.
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        ' Fields are filled one at a time in column order. If an assignment fails and the handler
        ' does not resume, the fields already copied hold the new row while the rest keep the
        ' previous row's values.
        If IsDBNull(mvarDset.Fields("eqiCodEmpresa").Value) Then
            meqiCodEmpresa = ""
        Else
            meqiCodEmpresa = mvarDset.Fields("eqiCodEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiCodEquipamento").Value) Then
            meqiCodEquipamento = ""
        Else
            meqiCodEquipamento = mvarDset.Fields("eqiCodEquipamento").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiDenominacao").Value) Then
            meqiDenominacao = ""
        Else
            meqiDenominacao = mvarDset.Fields("eqiDenominacao").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiTipoEquipamento").Value) Then
            meqiTipoEquipamento = ""
        Else
            meqiTipoEquipamento = mvarDset.Fields("eqiTipoEquipamento").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiValidadeEquipamento").Value) Then
            meqiValidadeEquipamento = 0
        Else
            ' With Option Strict Off, the column value is converted implicitly to the field's
            ' type. A value that does not fit, such as a number above 32767 for a Short field,
            ' raises an error that goes to Trata_Erro.
            meqiValidadeEquipamento = mvarDset.Fields("eqiValidadeEquipamento").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiReserva").Value) Then
            meqiReserva = ""
        Else
            meqiReserva = mvarDset.Fields("eqiReserva").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiTpValidade").Value) Then
            meqiTpValidade = 0
        Else
            meqiTpValidade = mvarDset.Fields("eqiTpValidade").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiNroCA").Value) Then
            meqiNroCA = ""
        Else
            meqiNroCA = mvarDset.Fields("eqiNroCA").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiValidadeCA").Value) Then
            ' NULL becomes "" rather than Nothing, which is the blank value that Salva's insert
            ' branch turns back into NULL.
            meqiValidadeCA = ""
        Else
            meqiValidadeCA = mvarDset.Fields("eqiValidadeCA").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiNroCRF").Value) Then
            meqiNroCRF = ""
        Else
            meqiNroCRF = mvarDset.Fields("eqiNroCRF").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiValidadeCRF").Value) Then
            meqiValidadeCRF = ""
        Else
            meqiValidadeCRF = mvarDset.Fields("eqiValidadeCRF").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiNroCRI").Value) Then
            meqiNroCRI = ""
        Else
            meqiNroCRI = mvarDset.Fields("eqiNroCRI").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiValidadeCRI").Value) Then
            meqiValidadeCRI = ""
        Else
            meqiValidadeCRI = mvarDset.Fields("eqiValidadeCRI").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiDescrEquipamento1").Value) Then
            meqiDescrEquipamento1 = ""
        Else
            meqiDescrEquipamento1 = mvarDset.Fields("eqiDescrEquipamento1").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiDescrEquipamento2").Value) Then
            meqiDescrEquipamento2 = ""
        Else
            meqiDescrEquipamento2 = mvarDset.Fields("eqiDescrEquipamento2").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiDescrEquipamento3").Value) Then
            meqiDescrEquipamento3 = ""
        Else
            meqiDescrEquipamento3 = mvarDset.Fields("eqiDescrEquipamento3").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiDescrEquipamento4").Value) Then
            meqiDescrEquipamento4 = ""
        Else
            meqiDescrEquipamento4 = mvarDset.Fields("eqiDescrEquipamento4").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiExtNroCilindro").Value) Then
            meqiExtNroCilindro = ""
        Else
            meqiExtNroCilindro = mvarDset.Fields("eqiExtNroCilindro").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiExtCapacidade").Value) Then
            meqiExtCapacidade = 0
        Else
            ' The two Double columns go through oLib.CR_fFormataValor instead of a direct
            ' assignment.
            meqiExtCapacidade = oLib.CR_fFormataValor(mvarDset.Fields("eqiExtCapacidade").Value)
        End If
        If IsDBNull(mvarDset.Fields("eqiExtTipoCapacidade").Value) Then
            meqiExtTipoCapacidade = ""
        Else
            meqiExtTipoCapacidade = mvarDset.Fields("eqiExtTipoCapacidade").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiExtDataFabricacao").Value) Then
            meqiExtDataFabricacao = ""
        Else
            meqiExtDataFabricacao = mvarDset.Fields("eqiExtDataFabricacao").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiExtTipoAgente").Value) Then
            meqiExtTipoAgente = ""
        Else
            meqiExtTipoAgente = mvarDset.Fields("eqiExtTipoAgente").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiExtClasseUso").Value) Then
            meqiExtClasseUso = ""
        Else
            meqiExtClasseUso = mvarDset.Fields("eqiExtClasseUso").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiMangDiametro").Value) Then
            meqiMangDiametro = ""
        Else
            meqiMangDiametro = mvarDset.Fields("eqiMangDiametro").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiObs1").Value) Then
            meqiObs1 = ""
        Else
            meqiObs1 = mvarDset.Fields("eqiObs1").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiObs2").Value) Then
            meqiObs2 = ""
        Else
            meqiObs2 = mvarDset.Fields("eqiObs2").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiObs3").Value) Then
            meqiObs3 = ""
        Else
            meqiObs3 = mvarDset.Fields("eqiObs3").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiObs4").Value) Then
            meqiObs4 = ""
        Else
            meqiObs4 = mvarDset.Fields("eqiObs4").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiValorUnitario").Value) Then
            meqiValorUnitario = 0
        Else
            meqiValorUnitario = oLib.CR_fFormataValor(mvarDset.Fields("eqiValorUnitario").Value)
        End If
        If IsDBNull(mvarDset.Fields("eqiCodFabricante").Value) Then
            meqiCodFabricante = ""
        Else
            meqiCodFabricante = mvarDset.Fields("eqiCodFabricante").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiEquipDescartavel").Value) Then
            meqiEquipDescartavel = 0
        Else
            meqiEquipDescartavel = mvarDset.Fields("eqiEquipDescartavel").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiGrupoEquipamento").Value) Then
            meqiGrupoEquipamento = 0
        Else
            meqiGrupoEquipamento = mvarDset.Fields("eqiGrupoEquipamento").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiExtValidadeCil").Value) Then
            meqiExtValidadeCil = 0
        Else
            meqiExtValidadeCil = mvarDset.Fields("eqiExtValidadeCil").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiExtTpValidadeCil").Value) Then
            meqiExtTpValidadeCil = 0
        Else
            meqiExtTpValidadeCil = mvarDset.Fields("eqiExtTpValidadeCil").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiExtValidadeTH").Value) Then
            meqiExtValidadeTH = 0
        Else
            meqiExtValidadeTH = mvarDset.Fields("eqiExtValidadeTH").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiExtTpValidadeTH").Value) Then
            meqiExtTpValidadeTH = 0
        Else
            meqiExtTpValidadeTH = mvarDset.Fields("eqiExtTpValidadeTH").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiExtValidadeInspecao").Value) Then
            meqiExtValidadeInspecao = 0
        Else
            meqiExtValidadeInspecao = mvarDset.Fields("eqiExtValidadeInspecao").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiExtTpValidadeInspecao").Value) Then
            meqiExtTpValidadeInspecao = 0
        Else
            meqiExtTpValidadeInspecao = mvarDset.Fields("eqiExtTpValidadeInspecao").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiMangValidadeTH").Value) Then
            meqiMangValidadeTH = 0
        Else
            meqiMangValidadeTH = mvarDset.Fields("eqiMangValidadeTH").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiMangTpValidadeTH").Value) Then
            meqiMangTpValidadeTH = 0
        Else
            meqiMangTpValidadeTH = mvarDset.Fields("eqiMangTpValidadeTH").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiMangValidadeInspecao").Value) Then
            meqiMangValidadeInspecao = 0
        Else
            meqiMangValidadeInspecao = mvarDset.Fields("eqiMangValidadeInspecao").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiMangTpValidadeInspecao").Value) Then
            meqiMangTpValidadeInspecao = 0
        Else
            meqiMangTpValidadeInspecao = mvarDset.Fields("eqiMangTpValidadeInspecao").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimAereo025").Value) Then
            ' NULL is kept as 9999 so that Salva writes it back as NULL. A column that actually
            ' holds 9999 reads the same way and is therefore also saved as NULL.
            meqiLimAereo025 = 9999
        Else
            meqiLimAereo025 = mvarDset.Fields("eqiLimAereo025").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimAereo05").Value) Then
            meqiLimAereo05 = 9999
        Else
            meqiLimAereo05 = mvarDset.Fields("eqiLimAereo05").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimAereo10").Value) Then
            meqiLimAereo10 = 9999
        Else
            meqiLimAereo10 = mvarDset.Fields("eqiLimAereo10").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimAereo20").Value) Then
            meqiLimAereo20 = 9999
        Else
            meqiLimAereo20 = mvarDset.Fields("eqiLimAereo20").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimAereo30").Value) Then
            meqiLimAereo30 = 9999
        Else
            meqiLimAereo30 = mvarDset.Fields("eqiLimAereo30").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimAereo40").Value) Then
            meqiLimAereo40 = 9999
        Else
            meqiLimAereo40 = mvarDset.Fields("eqiLimAereo40").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimAereo60").Value) Then
            meqiLimAereo60 = 9999
        Else
            meqiLimAereo60 = mvarDset.Fields("eqiLimAereo60").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimAereo80").Value) Then
            meqiLimAereo80 = 9999
        Else
            meqiLimAereo80 = mvarDset.Fields("eqiLimAereo80").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimAereo120").Value) Then
            meqiLimAereo120 = 9999
        Else
            meqiLimAereo120 = mvarDset.Fields("eqiLimAereo120").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimAereo160").Value) Then
            meqiLimAereo160 = 9999
        Else
            meqiLimAereo160 = mvarDset.Fields("eqiLimAereo160").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimOsseo025").Value) Then
            meqiLimOsseo025 = 9999
        Else
            meqiLimOsseo025 = mvarDset.Fields("eqiLimOsseo025").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimOsseo05").Value) Then
            meqiLimOsseo05 = 9999
        Else
            meqiLimOsseo05 = mvarDset.Fields("eqiLimOsseo05").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimOsseo10").Value) Then
            meqiLimOsseo10 = 9999
        Else
            meqiLimOsseo10 = mvarDset.Fields("eqiLimOsseo10").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimOsseo20").Value) Then
            meqiLimOsseo20 = 9999
        Else
            meqiLimOsseo20 = mvarDset.Fields("eqiLimOsseo20").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimOsseo30").Value) Then
            meqiLimOsseo30 = 9999
        Else
            meqiLimOsseo30 = mvarDset.Fields("eqiLimOsseo30").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimOsseo40").Value) Then
            meqiLimOsseo40 = 9999
        Else
            meqiLimOsseo40 = mvarDset.Fields("eqiLimOsseo40").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimOsseo60").Value) Then
            meqiLimOsseo60 = 9999
        Else
            meqiLimOsseo60 = mvarDset.Fields("eqiLimOsseo60").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimOsseo80").Value) Then
            meqiLimOsseo80 = 9999
        Else
            meqiLimOsseo80 = mvarDset.Fields("eqiLimOsseo80").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimOsseo120").Value) Then
            meqiLimOsseo120 = 9999
        Else
            meqiLimOsseo120 = mvarDset.Fields("eqiLimOsseo120").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiLimOsseo160").Value) Then
            meqiLimOsseo160 = 9999
        Else
            meqiLimOsseo160 = mvarDset.Fields("eqiLimOsseo160").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiESReqEPIMedProtecao").Value) Then
            meqiESReqEPIMedProtecao = 0
        Else
            meqiESReqEPIMedProtecao = mvarDset.Fields("eqiESReqEPIMedProtecao").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiESReqEPICodFuncionamento").Value) Then
            meqiESReqEPICodFuncionamento = 0
        Else
            meqiESReqEPICodFuncionamento = mvarDset.Fields("eqiESReqEPICodFuncionamento").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiESReqEPIPrazoValidade").Value) Then
            meqiESReqEPIPrazoValidade = 0
        Else
            meqiESReqEPIPrazoValidade = mvarDset.Fields("eqiESReqEPIPrazoValidade").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiESReqEPIPeriodoTroca").Value) Then
            meqiESReqEPIPeriodoTroca = 0
        Else
            meqiESReqEPIPeriodoTroca = mvarDset.Fields("eqiESReqEPIPeriodoTroca").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiESReqEPIHigienizacao").Value) Then
            meqiESReqEPIHigienizacao = 0
        Else
            meqiESReqEPIHigienizacao = mvarDset.Fields("eqiESReqEPIHigienizacao").Value
        End If

        ' Only a full copy reaches this line, so 0 tells callers that a whole row is loaded.
        mvarRetorno = 0

Libera_Recursos:
        '-------------------
        Exit Sub

Trata_Erro:
        '3021=BOF or NO CURRENT RECORD
        If oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados") = 5 Then
            ' When CR_TrataErros returns 5, the failing assignment is skipped and copying
            ' continues with the next column, leaving that one field at its previous value.
            Resume Next
        Else
            mvarRetorno = 2
            Resume Libera_Recursos
        End If
    End Sub

    ''' <summary>
    ''' Deletes the row that matches CodEmpresa and CodEquipamento without consulting BuscaChave.
    ''' mvarChaveExiste stays as the last BuscaChave set it, and the properties keep their values.
    ''' </summary>
    Public Sub Exclui()
        Dim vSQL As String

        On Error GoTo Trata_Erro
        '-------------------
        vSQL = "DELETE FROM " & mvarBDEsquema & "EQUIPAMENTO"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " eqiCodEmpresa ='" & fTextoSQL(meqiCodEmpresa) & "'"
        vSQL = vSQL & " AND eqiCodEquipamento ='" & fTextoSQL(meqiCodEquipamento) & "'"
        ' A DELETE that matches no row still completes without error, so Retorno 0 does not prove
        ' that a row was removed.
        mvarCn.Execute(vSQL)
        mvarRetorno = 0

Libera_Recursos:
        '-------------------
        Exit Sub

Trata_Erro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        ' On failure the error is reported and 2 is returned. No cleanup is needed because no
        ' recordset was opened.
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Moves the MontaSet recordset forward one row and loads that row. A caller can loop while
    ''' Retorno is 0, because both MontaSet and LeProximo end with 0 only after sMoveDados has
    ''' loaded a row.
    ''' </summary>
    Public Sub LeProximo()
        'verifica se o conjunto está aberto
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Under On Error Resume Next, a failing MoveNext raises nothing, and execution goes on to
        ' the EOF test.
        mvarDset.MoveNext()

        ' At the end the fields still hold the last row, and only Retorno 1 signals that the walk
        ' is over.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If
    End Sub

    ' duplica os apóstrofos de um texto colocado entre aspas simples no sql
    Private Function fTextoSQL(ByVal pTexto As String) As String
        ' Example: D'Agua becomes D''Agua, which the database reads back as D'Agua inside the
        ' quotes.
        fTextoSQL = Replace(pTexto, "'", "''")
    End Function

    ''' <summary>
    ''' Empty, but New still calls it last, after every default has been set.
    ''' </summary>
    Private Sub Class_Initialize_VB6()
    End Sub

    Private Sub Class_Terminate_VB6()
        ' Errors are ignored here, so a failing Close does not stop disposal.
        On Error Resume Next
        If mvarDset Is Nothing = False Then
            mvarDset.Close()
        End If
        ' Only the recordset is released; the connection assigned through BD is left as it is.
        mvarDset = Nothing
    End Sub

    ''' <summary>
    ''' Sets the defaults the other methods rely on: TipoBanco -1 as the marker for a type not
    ''' given, empty strings for every text field, and no connection or recordset. Numeric fields,
    ''' including LimAereo and LimOsseo, stay at 0, and the date Objects stay Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1
        mvarBDEsquema = ""
        meqiCodEmpresa = ""
        meqiCodEquipamento = ""
        meqiDenominacao = ""
        meqiTipoEquipamento = ""
        meqiReserva = ""
        meqiNroCA = ""
        meqiNroCRF = ""
        meqiNroCRI = ""
        meqiDescrEquipamento1 = ""
        meqiDescrEquipamento2 = ""
        meqiDescrEquipamento3 = ""
        meqiDescrEquipamento4 = ""
        meqiExtNroCilindro = ""
        meqiExtTipoCapacidade = ""
        meqiExtTipoAgente = ""
        meqiExtClasseUso = ""
        meqiMangDiametro = ""
        meqiObs1 = ""
        meqiObs2 = ""
        meqiObs3 = ""
        meqiObs4 = ""
        meqiCodFabricante = ""
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Runs the cleanup in Class_Terminate_VB6 through the Boolean overload, then stops the runtime
    ''' from finalizing this object. The overload ignores its argument, so passing False still
    ''' closes the recordset.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' não mude este código para o bloco do dispose
        ' coloque-o no método Class_Terminate_VB6
        Dispose(False)

        ' o coletor de lixo do VB (garbage collector) não desaloca
        '-- objetos da memória assim que são destruídos assim como o 
        '-- VB6 fazia. Se precisar desalocar algo da memória quando 
        '-- o objeto for destruído, chame este método no destrutor (método
        '-- Finalize na programação em .Net ou Class_Terminate_VB6 na 
        '-- programação em VB6)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Always runs Class_Terminate_VB6 whatever disposing is. Because the recordset is set to
        ' Nothing after the first run, a repeated Dispose skips the Close.
        Class_Terminate_VB6()
    End Sub
End Class
