Option Strict Off
Option Explicit On
Imports ADODB
Imports VBLibrary.VB6Methods
Friend Class o76SauConsRiscos
	Implements System.IDisposable
	'------------------------------------------------------------------------------------------------------------
	' Objetivo .................: Matrículas externas
	' Portal ...................: Sistema de Saúde
	' Nome do Objeto ...........: O76SauConsRiscos
	' Nome físico ..............: o76SauConsRiscos.cls
	' Tabela Principal .........: SAU_CONS_RISCOS
	' Tabelas Acessadas ........: SAU_CONS_RISCOS, MATRICULA_EXTERNA, PESSOA_PESS, PESSOA_FUNC, PESSOA_FIS_FUNC, HIST_LOTACAO, RGL_HISTORICO_SALARIAL
	'------------------------------------------------------------------------------------------------------------
	'------------------------------------------------------------------------------------------------------------
	' VARIAVEIS PARA USO INTERNO DA CLASSE
	'------------------------------------------------------------------------------------------------------------
	' Constante para identificação da classe e usada como origem nos erros 
	Private Const ctObj As String = "o76SauConsRiscos"
	Private mChaveExiste As Boolean
	Private mBuscaChave As Boolean
	' Conexão para a utilização do (Microsoft ou MySql) Pooling com OLE DB Services 
	Private mCnx As Connection
	' Objeto para retorno de consultas feitas através da String SQL 
	Private mDset As Recordset
	' Variável mRetorno -> valor da propriedade Retorno: diz se tudo ocorreu bem (0) com os métodos, se não encontrou registro etc... (1-Não Achou, 2-Erro)  
	Private mRetorno As Short
	' Variável mTotalSet -> se True (.TotalSet = True), o Objeto é limpo quando DestroiClasse acontece 
	Private mTotalSet As Boolean
	' Variável mOrdemSet -> ordenação (Nome = 0, Matr. Integra = 1, Matr. Folha = 2) 
	Private mOrdemSet As Short
	' Tipo do Banco de Dados (0-Microsoft, 1-MySql) para diferenciação das Sintaxes SQL
	Private mTipoBanco As Short
	'------------------------------------------------------------------------------------------------------------
	' VARIÁVEIS DE PROPRIEDADES DA CLASSE
	'------------------------------------------------------------------------------------------------------------
	' Código da Empresa 
	Private mCodEmpresa As String
	' Código da Pessoa 
	Private mCodPessoa As Integer
	' Código da Lotação 
	Private mCodLotacao As String
	' Nome da Lotação 
	Private mNomeLotacao As String
	' Código do Cargo 
	Private mCodCargo As String
	' Nome do Cargo 
	Private mNomeCargo As String
	'DatasVigência
	Private mvarDtIniVig As Object
	Private mvarDtFimVig As Object

	'Tipos de pessoa a listar para buscar
	Private mvarListaTpPessoas As String
	' Número da Filial
	Private mNroFilial As Short
	'------------------------------------------------------------------------------------------------------------
	' FINAL das Variáveis de Propriedades
	'------------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------------
    ' A propriedade ListaTpPessoas recebe/passa uma Lista de Tipos de Pessoas
    '------------------------------------------------------------------------------------------------------------
    Public WriteOnly Property ListaTpPessoas() As String
        Set(ByVal Value As String)
            mvarListaTpPessoas = Value
        End Set
    End Property
    Public Property CodEmpresa() As String
        Get

            ' A propriedade CodEmpresa retorna o código da empresa
            CodEmpresa = mCodEmpresa

        End Get

        Set(ByVal Value As String)

            ' A propriedade CodEmpresa recebe o código da empresa
            mCodEmpresa = Value

        End Set
    End Property

    '------------------------------------------------------------------------------------------------------------
    ' A propriedade DtIniVig armazena a data inicio de vigência
    '------------------------------------------------------------------------------------------------------------
    Public WriteOnly Property DtIniVig() As Object
        Set(ByVal Value As Object)
            mvarDtIniVig = Value
        End Set
    End Property

    '------------------------------------------------------------------------------------------------------------
    ' A propriedade DtFimVig armazena a data fim de vigência
    '------------------------------------------------------------------------------------------------------------
    Public WriteOnly Property DtFimVig() As Object
        Set(ByVal Value As Object)
            mvarDtFimVig = Value
        End Set
    End Property
    Public Property CodPessoa() As Integer
        Get

            ' A propriedade CodPessoa retorna o código da pessoa
            CodPessoa = mCodPessoa

        End Get

        Set(ByVal Value As Integer)

            ' A propriedade CodPessoa recebe o código da pessoa
            mCodPessoa = Value

        End Set
    End Property
    Public ReadOnly Property NroFilial() As Short
        Get

            ' A propriedade NroFilial retorna o código da filial
            NroFilial = mNroFilial

        End Get
    End Property
    Public Property CodLotacao() As String
        Get

            ' A propriedade CodLotacao retorna o código da lotação
            CodLotacao = mCodLotacao

        End Get

        Set(ByVal Value As String)

            ' A propriedade CodLotacao recebe o código da lotação
            mCodLotacao = Value

        End Set
    End Property
    Public Property NomeLotacao() As String
        Get

            ' A propriedade NomeLotacao retorna o nome da lotação
            NomeLotacao = mNomeLotacao

        End Get

        Set(ByVal Value As String)

            ' A propriedade NomeLotacao recebe o nome da lotação
            mNomeLotacao = Value

        End Set
    End Property
    Public Property CodCargo() As String
        Get

            ' A propriedade CodCargo retorna o código do cargo
            CodCargo = mCodCargo

        End Get

        Set(ByVal Value As String)

            ' A propriedade CodCargo recebe o código do cargo
            mCodCargo = Value

        End Set
    End Property
    Public Property NomeCargo() As String
        Get

            ' A propriedade NomeCargo retorna o nome do cargo
            NomeCargo = mNomeCargo

        End Get

        Set(ByVal Value As String)

            ' A propriedade NomeCargo recebe o nome do cargo
            mNomeCargo = Value

        End Set
    End Property

    '------------------------------------------------------------------------------------------------------------
    ' A Connection armazena a conexão vinda de uma outra classe
    ' que está utilizando o OLE DB Services 
    '------------------------------------------------------------------------------------------------------------
    Public Property BDConexao() As Connection
        Get

            'retorna a conexão com o banco utilizada na Classe
            BDConexao = mCnx

        End Get

        Set(ByVal Value As Connection)

            'indica a conexão com o banco a ser utilizada na Classe
            mCnx = New ADODB.Connection
            mCnx = Value
            mTotalSet = True

        End Set
    End Property

    '------------------------------------------------------------------------------------------------------------
    ' Retorno da Classe (0 - Ok, 1 - Não encontrou Registro, 2 - Algum erro ocorreu)
    '------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Retorno() As Short
        Get

            ' A propriedade mRetorno retorna se em um método ou função foi encontrado ou não o registro,
            ' deu algum erro (não previsto) ou executou corretamente (Ok)
            Retorno = mRetorno

        End Get
    End Property

    '------------------------------------------------------------------------------------------------------------
    ' Variável de controle do programador (Classe - Propriedades - .TotalSet)
    ' True: Destroi Classe / False: NÃO destroi classe
    '------------------------------------------------------------------------------------------------------------
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)

            ' A propriedade mTotalSet recebe True ou False para que seja destruida a classe ou não
            mTotalSet = Value

        End Set
    End Property

	Public Function CalcNroRegs() As Integer
		'----------------------------------------------------------------------------------------------------------
		' Comentários : Calcula o número de registros conforme filtro atual
		' Parâmetros  : 
		'----------------------------------------------------------------------------------------------------------
        On Error GoTo TrataErro
        Dim xSql As String
		Dim vDsetNrRg As ADODB.Recordset
		' String SQL que será utilizada para montar o Recordset
		xSql = "SELECT  COUNT(*) AS C"
		CalcNroRegs = 0

        xSql = xSql & " FROM ((((("
        xSql = xSql & " MATRICULA_EXTERNA ME INNER JOIN PESSOA_PESS PES ON "
        xSql = xSql & " ME.mteCodPessoa=PES.pesCodPessoa)"
        xSql = xSql & " INNER JOIN PESSOA_FUNC PFU"
        xSql = xSql & " ON ME.mteCodPessoa=PFU.pfuCodPessoa)"
        xSql = xSql & " INNER JOIN PESSOA_FIS_FUNC PFF"
        xSql = xSql & " ON ME.mteCodPessoa=PFF.pffCodPessoa)"
        xSql = xSql & " LEFT JOIN HIST_LOTACAO HL"
        xSql = xSql & " ON ME.mteCodPessoa=HL.hltCodPessoa NULL)"
        xSql = xSql & " LEFT JOIN RGL_HISTORICO_SALARIAL HS"
        xSql = xSql & " ON ME.mteCodPessoa=HS.CodPessoa NULL)"

        xSql = xSql & " WHERE "

		'Empresa
		xSql = xSql & " ME.mteCodEmpresa=$[" & mCodEmpresa & "]"

		'TipoPessoaGestor
		If Not Trim(mvarListaTpPessoas) = "" Then
            xSql = xSql & " AND PES.pesTipoPessoa  IN LIST (" & mvarListaTpPessoas & ")"
        End If

        'Vigência
        If IsDate6(mvarDtFimVig) Then

            xSql = xSql & " AND ((HL.hltDataEntrada <= @" & mvarDtFimVig
            xSql = xSql & "AND HL.hltDataEntrada >= @" & mvarDtIniVig & ")"
            xSql = xSql & " OR HL.hltDataEntrada IS NULL)"

            xSql = xSql & " AND ((HS.DataAlteracao <= @" & mvarDtFimVig
            xSql = xSql & "AND HS.DataAlteracao >= @" & mvarDtIniVig & ")"
            xSql = xSql & " OR HS.DataAlteracao IS NULL)"

        End If

		With oSQL
			If .CR_Traduz(xSql, False) Then
                vDsetNrRg = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Função: CalcNroRegs", 0)
                mRetorno = 2
                Exit Function
            End If
        End With

        If Not vDsetNrRg.EOF Then
            CalcNroRegs = 0 & vDsetNrRg.Fields("c").Value
        End If

		'Destruição do Obj. Recordset utilizado na Função
TerminaCalcNroRegs: 
		vDsetNrRg = Nothing

		Exit Function

		'Monta a Struct de erro DError e dispara a rotina que tratará o erro
TrataErro: 
		oErr.CR_TrataErros((Err().Number), Err().Description, 0, "Método: CalcNroRegs")
		CalcNroRegs = 0
		Resume TerminaCalcNroRegs
	End Function

	'-------------------------------------------------------------------
	' Classe - Propriedades - .BDClasse
	' 0: Microsoft / 1: MySql
	'-------------------------------------------------------------------
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property

	' Classe - Propriedades - .OrdemSet
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property

    Public Sub MontaSet()
        '----------------------------------------------------------------------------------------------------------
        ' Comentários : Popula o Recordset da Classe (Utilizado para não ter que usar o método BD de Consulta)
        ' Parâmetros  : 
        '----------------------------------------------------------------------------------------------------------
        On Error GoTo TrataErro

        Dim xSql As String

        xSql = ""

        'Antes de fazer qualquer coisa, verifica se a conexão está aberta
        If mCnx Is Nothing Then

            oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub

        End If

        'Antes de fazer qualquer coisa, verifica se a mTipoBanco está setada (-1 é o valor padrão!)
        If mTipoBanco = -1 Then

            oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub

        End If

        mDset = Nothing
        mDset = New Recordset

        'Monta a String de Consulta do Recordset
        xSql = "SELECT  ME.mteCodEmpresa, ME.mteNroFilial, ME.mteCodPessoa, HL.hltCodLotacao,"
        xSql = xSql & " PFU.pfuCodLotacao, HS.CodCargo, PFF.pffCodCargo FROM ((((("
        xSql = xSql & " MATRICULA_EXTERNA ME INNER JOIN PESSOA_PESS PES ON "
        xSql = xSql & " ME.mteCodPessoa=PES.pesCodPessoa)"
        xSql = xSql & " INNER JOIN PESSOA_FUNC PFU"
        xSql = xSql & " ON ME.mteCodPessoa=PFU.pfuCodPessoa)"
        xSql = xSql & " INNER JOIN PESSOA_FIS_FUNC PFF"
        xSql = xSql & " ON ME.mteCodPessoa=PFF.pffCodPessoa)" 
        xSql = xSql & " LEFT JOIN HIST_LOTACAO HL"
        xSql = xSql & " ON ME.mteCodPessoa=HL.hltCodPessoa NULL)"
        xSql = xSql & " LEFT JOIN RGL_HISTORICO_SALARIAL HS"
        xSql = xSql & " ON ME.mteCodPessoa=HS.CodPessoa NULL)"

        xSql = xSql & " WHERE "

        'Empresa
        xSql = xSql & " ME.mteCodEmpresa=$[" & mCodEmpresa & "]"

        'TipoPessoaGestor
        If Not Trim(mvarListaTpPessoas) = "" Then
            xSql = xSql & " AND PES.pesTipoPessoa  IN LIST (" & mvarListaTpPessoas & ")"
        End If

        'Vigência
        If IsDate6(mvarDtFimVig) Then

            xSql = xSql & " AND ((HL.hltDataEntrada <= @" & mvarDtFimVig
            xSql = xSql & "AND HL.hltDataEntrada >= @" & mvarDtIniVig & ")"
            xSql = xSql & " OR HL.hltDataEntrada IS NULL)"

            xSql = xSql & " AND ((HS.DataAlteracao <= @" & mvarDtFimVig
            xSql = xSql & "AND HS.DataAlteracao >= @" & mvarDtIniVig & ")"
            xSql = xSql & " OR HS.DataAlteracao IS NULL)"

        End If

        xSql = xSql & " ORDER BY ME.mteCodEmpresa, ME.mteNroFilial, ME.mteNomeExtenso ASC"

        With oSQL

            If .CR_Traduz(xSql, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)

            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub

            End If

        End With

        If mDset.EOF Then

            mRetorno = 1
            Exit Sub

        End If

        'Monta os dados para a Classe
        sMoveDados()

Sair_MontaSet:
        Exit Sub

        'Monta a Struct de erro DError e dispara a rotina que tratará o erro
TrataErro:
        oErr.CR_ExibeErros((Err().Number), Err().Description, 16, "Método: MontaSet", 0)
        mRetorno = 2
        Exit Sub

    End Sub

	'---------------------------------------------------------------------------------
	' Busca se Chave da Classe existe ou não
	'---------------------------------------------------------------------------------
	Public Function BuscaChave() As Boolean
		'---------------------------------------------------------------------------------------------------------
		' Comentários : Busca o registro de acordo com a chave passada
		' Parâmetros  : 
		'---------------------------------------------------------------------------------------------------------
		On Error GoTo TrataErro
        
		Dim xSql As String
        Dim vDset As Recordset

        xSql = ""

        mBuscaChave = False
        BuscaChave = False

        'Antes de fazer qualquer coisa, verifica se a conexão está aberta
        If mCnx Is Nothing Then

            oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function

        End If

        'Antes de fazer qualquer coisa, verifica se a mTipoBanco está setada (-1 é o valor padrão!)
        If mTipoBanco = -1 Then

            oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function

        End If

        xSql = "SELECT *"
        xSql = xSql & " FROM SAU_CONS_RISCOS"
        xSql = xSql & " WHERE "
        xSql = xSql & " CodEmpresa =$[" & mCodEmpresa & "]"
        xSql = xSql & " AND CodPessoa = %" & mCodPessoa
        xSql = xSql & " AND CodLotacao =$[" & mCodLotacao & "]"
        xSql = xSql & " AND CodCargo =$[" & mCodCargo & "]"
        
        With oSQL

            If .CR_Traduz(xSql, False) Then
                vDset = mCnx.Execute(.CR_SQLGerado, , 0)

            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                Exit Function

            End If

        End With

        If vDset.EOF Then

            mChaveExiste = False
            BuscaChave = False

        Else
            mChaveExiste = True
            BuscaChave = True

        End If

        mBuscaChave = True

sair_BuscaChave: 
        vDset = Nothing
        Exit Function

        'Monta a Struct de erro DError e dispara a rotina que tratará o erro
TrataErro: 
        oErr.CR_ExibeErros((Err().Number), Err().Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume sair_BuscaChave

    End Function

    'Salva os dados da Classe
    Public Sub Salva(ByVal pModo As Short)
		'---------------------------------------------------------------------------------------------------------
		' Comentários : Salva os dados da Classe
		' Parâmetros  : pModo -> 1 = Inclusão
		'---------------------------------------------------------------------------------------------------------
		On Error GoTo TrataErro
        
		Dim xSql As String
		Dim xModo As Short

        xSql = ""

		'Primeiro acerta o valor do modo que define Inclusão ou Alteração
		If mChaveExiste = False Then

			If pModo = 1 Then
				xModo = 1

			Else
                oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub

			End If

		Else

			If pModo = 1 Then
                oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub

			Else
				xModo = 0

			End If

		End If

		'Comando sql para gravação
INICIO_Salva: 
		If xModo = 1 Then
            xSql = "INSERT INTO SAU_CONS_RISCOS("
            xSql = xSql & "CodEmpresa,"
            xSql = xSql & "CodPessoa,"
            xSql = xSql & "CodLotacao,"
            xSql = xSql & "NomeLotacao,"
            xSql = xSql & "CodCargo,"
            xSql = xSql & "NomeCargo)"
            xSql = xSql & " VALUES ("
            xSql = xSql & "$[" & mCodEmpresa & "],"
            xSql = xSql & "%" & mCodPessoa & ","
            xSql = xSql & "$[" & mCodLotacao & "],"
            xSql = xSql & "$[" & mNomeLotacao & "],"
            xSql = xSql & "$[" & mCodCargo & "],"
            xSql = xSql & "$[" & mNomeCargo & "])"

        End If

		With oSQL

            If .CR_Traduz(xSql, False) Then
                mCnx.Execute(.CR_SQLGerado, , -1)

            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub

            End If

        End With
		mRetorno = 0
Sair_Salva: 
		Exit Sub

		' Trata o erro e, se o usuário pedir, tenta novamente.
TrataErro: 
		Select Case oErr.CR_ExibeErros((Err().Number), Err().Description, 16, "Método: Salva", 0)
			Case vbRetry
				Resume INICIO_Salva

			Case Else
				mRetorno = 2
				Resume Sair_Salva

		End Select

	End Sub

    '------------------------------------------------------------------------------------------------------------
    ' Classe - Excluir os registros da tabela principal da empresa atual
    '------------------------------------------------------------------------------------------------------------
    Public Sub Exclui()

        On Error GoTo TrataErro

        'Monta a String de Exclusão
        Dim xSql As String
        xSql = "DELETE FROM SAU_CONS_RISCOS"
        xSql = xSql & " WHERE "
        xSql = xSql & " CodEmpresa =$[" & mCodEmpresa & "]"

        With oSQL

            If .CR_Traduz(xSql, False) Then
                mCnx.Execute(.CR_SQLGerado, , -1)

            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub

            End If

        End With

        mRetorno = 0
        Exit Sub

        'Monta a Struct de erro DError e dispara a rotina que tratará o erro
TrataErro:
        oErr.CR_ExibeErros((Err().Number), Err().Description, 16, "Método: Exclui", 0)
        mRetorno = 2

    End Sub

    '------------------------------------------------------------------------------------------------------------
    ' Classe - Vai para o Próximo Registro da RecordSet
    '------------------------------------------------------------------------------------------------------------
    Public Sub LeProximo()

        On Error Resume Next

        If mDset Is Nothing Then

            mRetorno = 1
            Exit Sub

        Else

            mDset.MoveNext()

            If mDset.EOF Then

                ' Retorno 1 - Não encontrou o registro.
                mRetorno = 1
                Exit Sub

            End If

        End If

        ' Então Preenche as Propriedades da Classe com a Leitura do Recordset
        sMoveDados()

    End Sub

    Private Sub sMoveDados()
        '---------------------------------------------------------------------------------------------------
        ' Monta os dados da Classe com a leitura do Recordset
        '---------------------------------------------------------------------------------------------------

        On Error GoTo TrataErro
        ' Se não Há dados também sai da Rotina
        If mDset Is Nothing Then

            mRetorno = 1
            Exit Sub

        End If

        If mDset.EOF Then

            mRetorno = 1
            Exit Sub

        End If

        ' Então Preenche as Propriedades da Classe com a Leitura do Recordset
        If IsDBNull(mDset.Fields("mteCodEmpresa").Value) Then
            mCodEmpresa = ""
        Else
            mCodEmpresa = mDset.Fields("mteCodEmpresa").Value
        End If

        If IsDBNull(mDset.Fields("mteNroFilial").Value) Then
            mNroFilial = 0
        Else
            mNroFilial = mDset.Fields("mteNroFilial").Value
        End If

        If IsDBNull(mDset.Fields("mteCodPessoa").Value) Then
            mCodPessoa = 0
        Else
            mCodPessoa = mDset.Fields("mteCodPessoa").Value
        End If

        If IsDBNull(mDset.Fields("hltCodLotacao").Value) Then
            mCodLotacao = "" & mDset.Fields("pfuCodLotacao").Value
        Else
            mCodLotacao = mDset.Fields("hltCodLotacao").Value
        End If

        If IsDBNull(mDset.Fields("CodCargo").Value) Then
            mCodCargo = "" & mDset.Fields("pffCodCargo").Value
        Else
            mCodCargo = mDset.Fields("CodCargo").Value
        End If

        mRetorno = 0
        Exit Sub

TrataErro:
        ' Monta a Struct de erro DError e dispara a rotina que tratará o erro
        oErr.CR_ExibeErros((Err().Number), Err().Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
        Exit Sub

    End Sub


#Region "Inicialização da Classe"
    Private Sub Class_Initialize_VB6()

    End Sub
#End Region

#Region "Destruição da Classe"
    Private Sub Class_Terminate_VB6()

        ' Destroi fisicamente os objetos criados pela classe.
        On Error Resume Next

        mDset = Nothing
        mCnx = Nothing

    End Sub
#End Region


#Region " IDisposable Support "

    Public Sub New()
        MyBase.New()

        ' Inicializa as variáveis de Classe e do Sistema.
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        mTipoBanco = -1
        mCodEmpresa = ""
        mCodLotacao = ""
        mNomeLotacao = ""
        mCodCargo = ""
        mNomeCargo = ""
        mvarListaTpPessoas = ""
        Class_Initialize_VB6()

    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region


End Class
