' Stand-in for CRPLst80's enums (the maker's pick-list library): crEnumTipoPickList, the kind of list PL.Ativa opens; crEnumPLModoSituacao, which matrículas a matrícula list offers.
' PL reads a bare code-table name in Sql the same whatever the kind; only the lotação and matrícula lists
' (3 and 4, the numbers the screens also write as literals) ignore Sql and run their own query.
Namespace CRPLst80

    Public Enum crEnumTipoPickList
        ' 0: the rows of Sql (a table with its WHERE, or a query) in the columns Campo1..4
        AlfaNumerico = 0
        Basica = 0
        COD_P = 0
        CR_PLTab = 0
        crCodigo = 0
        crePLTabelaLookup = 0
        crIndefinido = 0
        crListaPrincipal = 0
        crNone = 0
        crNormal = 0
        crPckPesquisaSimples = 0
        crPickCodigo = 0
        crPickFixas = 0
        crPicklist = 0
        crPickTable = 0
        crPkTabCod = 0
        crPL_LOCAL = 0
        crPL_Norm = 0
        crPLCodDen = 0
        crPLFixList = 0
        crPListCodigo = 0
        crPListSQL = 0
        crPLListaCodNome = 0
        crPLListaMatricula = 0
        crPLPadrao = 0
        crPLSimples = 0
        CRPLst2Colunas = 0
        crPLST_MOSTRASQL = 0
        crPLstCR = 0
        crpLstModelo = 0
        crPLstSQL = 0
        crPLstTabela = 0
        crPLstTipo0 = 0
        crPLstTipoTabela = 0
        crPLTabela = 0
        crPLTabelada = 0
        crPLTipoSQLFixo = 0
        crPLTPListaBD = 0
        crpOrdenadaCodigo = 0
        CRSQLPL = 0
        crTabela = 0
        crTIPO_DBCOMBO = 0
        crTipoCodigoRazaoSocial = 0
        crTipoNormal = 0
        crTipoPickListCodigogeral = 0
        eTPPickListTabela = 0
        lglDB = 0
        lglUser = 0
        Normal = 0
        Pchave = 0
        pl_Detalhe = 0
        pl_Normal = 0
        PL_SEL2PASSOS = 0
        PLCod_Alfa = 0
        PLIdentificacao = 0
        plNormal = 0
        PLstDb = 0
        PPessoa = 0
        ' 1: a code table (cadCodDetAssunto, cadDenominacao)
        c_crTipoGenerico = 1
        CR_PL_RESTRITIVO = 1
        crListaEstendida = 1
        crLookup = 1
        crPHLPSEEK = 1
        crPkTabela = 1
        crPLCadastral = 1
        crPLCaracteristica = 1
        crPLCodDescri = 1
        crPLEstado = 1
        crPListabela = 1
        crPLstCarac = 1
        crPLstChar = 1
        crPLstComando = 1
        crPLstLista = 1
        crPLstTipo1 = 1
        crPLstTipoPickList = 1
        crPLTipoTabelaCarac = 1
        crPLTPSistema = 1
        crpTpNatural = 1
        crTipoCodigoDescricao = 1
        DES_P = 1
        eTPPickListView = 1
        PickListSimples = 1
        PLstSA = 1
        ' 3: the company's lotações (CodEmpresa)
        crLista = 3
        crLotacao = 3
        crLtc = 3
        crPL_Mult = 3
        crPLstLotacao = 3
        crTIPO_TABELA = 3
        Framework = 3
        plMatricLotacao = 3
        pLotac = 3
        ' 4: the company's matrículas (CodEmpresa, NroFilial, CodAgrupMatriculas, ModoSituacao)
        plMatriculas = 4
        pMatr = 4
    End Enum

    Public Enum crEnumPLModoSituacao
        ' every matrícula
        plSituMatr = 0
        ' only those not dismissed
        crModoAtivo = 1
    End Enum

End Namespace
