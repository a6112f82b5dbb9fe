' Reads and writes rows of the SAU_CUP_CADASTRO table, keyed by CodEmpresa plus CodCUP, through an
' ADO connection supplied from outside. The public properties hold one row's column values.
' MontaSet and LeProximo fill those properties from a recordset, BuscaChave records whether the
' key exists, and Salva and Exclui write the properties back. Every statement is built with $[...]
' and % markers and passed through oSQL.CR_Traduz, and only the translated CR_SQLGerado text is
' executed. Callers must set BDConexao and BDClasse first and then read Retorno, which is 0 on
' success, 1 when no row is found and 2 on error.
Option Strict Off
Option Explicit On

Friend Class o77CUPCad
	Implements System.IDisposable
	
	Private Const ctObj As String = "o77CUPCad"
	
	'--------------------------------------------------------------------------------
	'- Versão Vb   : 6.8.063                                                        -
	'- Versão Net  :                                                               -
	'- CASE        :                                                               -
	'- TABELA(s)   : SAU_CUP_Cadastro                                              -
	'--------------------------------------------------------------------------------
	'- Classe padrão  +
	'--------------------------------------------------------------------------------
	
	
	'- Variável(eis) interna(s) da Classe
	'--------------------------------------
	Dim mChaveExiste As Boolean
	''' <summary>
	''' Set to True only when BuscaChave finishes its lookup; Salva refuses to run until then.
	''' </summary>
	Dim mBuscaChave As Boolean
	Dim mCnx As ADODB.Connection
	''' <summary>
	''' Holds the open set from MontaSet so that LeProximo can go on reading from it.
	''' </summary>
	Dim mDset As ADODB.Recordset
	
	''' <summary>
	''' Result code read through Retorno: 0 means done, 1 means no row or end of set, 2 means error.
	''' </summary>
	Dim mRetorno As Short
	''' <summary>
	''' When True, MontaSet filters on CodEmpresa only and returns every CUP of the company.
	''' </summary>
	Dim mTotalSet As Boolean
	Dim mOrdemSet As Short
	''' <summary>
	''' Holds -1 from construction until BDClasse is set; MontaSet and BuscaChave stop with error
	''' 1020 while it is still -1.
	''' </summary>
	Dim mTipoBanco As Short
	
	'- Definição da Classe
	'-----------------------
	' Propriedades
	' RETORNO               : Retorno da leitura do conjunto de registros
	' TOTALSET              : Leitura de todos os registros : [True/False]
	' ORDEMSET              : Campo de ordenação do conjunto
	' CODEMPRESA            : Campo(s) Chave da Classe
	' CODCUP                : Campo(s) Chave da Classe
	' NOME                  : NOME
	' NROFILIAL             : codigo da filial
	' CODTIME               : CODIGO DO TIME
	' CODLOTACAO            : Codigo da lotação
	
	'- Classe ......... : o77CUPCad
	'- Sistema ........ : SAU_CUP_Cadastro
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	
	
	Public Property CodCUP() As Integer
		Get
			CodCUP = mCodCUP
		End Get
		Set(ByVal Value As Integer)
			mCodCUP = Value
		End Set
	End Property
	
	
	Public Property Nome() As String
		Get
			Nome = mNome
		End Get
		Set(ByVal Value As String)
			mNome = Value
		End Set
	End Property
	
	
	Public Property NroFilial() As Short
		Get
			NroFilial = mNroFilial
		End Get
		Set(ByVal Value As Short)
			mNroFilial = Value
		End Set
	End Property
	
	
	Public Property CodTime() As String
		Get
			CodTime = mCodTime
		End Get
		Set(ByVal Value As String)
			mCodTime = Value
		End Set
	End Property
	
	
	Public Property CodLotacao() As String
		Get
			CodLotacao = mCodLotacao
		End Get
		Set(ByVal Value As String)
			mCodLotacao = Value
		End Set
	End Property
	
	Private mCodEmpresa As String
	Private mCodCUP As Integer
	Private mNome As String
	Private mNroFilial As Short
	Private mCodTime As String
	Private mCodLotacao As String
	
	'------------------------------------------
	'- Propriedades de Uso Específico da Classe
	'------------------------------------------
	' pBDClasse .......: Base de dados acesso da classe CR_Constantes
	'-----------------------------------------------------------------
	
	Public WriteOnly Property BDConexao() As ADODB.Connection
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			' Setting the connection switches TotalSet back on, so TotalSet = False must be
			' assigned after BDConexao.
			mTotalSet = True
		End Set
	End Property
	
	
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property
	
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	
	
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	
	''' <summary>
	''' Opens the set for CodEmpresa, or for a single CodEmpresa plus CodCUP row when TotalSet is
	''' False, and loads its first row into the properties. Retorno becomes 1 when nothing matches
	''' and 2 on any error.
	''' </summary>
	Public Sub MontaSet()
		
		On Error GoTo Trata_Erro
		
		Dim vSql As String
		
		'- Verifica campos obrigatórios setados
		'--------------------------------------
		'- Conexão direta ODBC/OLEDB
		'---------------------------
		If mCnx Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		'- Classe
		'---------
		If mTipoBanco = - 1 Then
			Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		'# Monta SQL
		'------------------------------
		mDset = Nothing
		' Each call replaces the earlier set, so LeProximo then walks the new one from its start.
		mDset = New ADODB.Recordset
		
		'- Monta SQL
		'------------
		vSql = "SELECT * FROM SAU_CUP_CADASTRO"
		
		'- Campos Chave Primária
		'------------------------
		vSql = vSql & " WHERE CodEmpresa =$[" & mCodEmpresa & "]"
		
		'- Leitura determinada
		'----------------------
		If mTotalSet = False Then
			vSql = vSql & " AND CodCUP = %" & mCodCUP
		End If
		
		With oSQL
			If .CR_Traduz(vSql, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		'- Sai se o registro buscado não existe
		'---------------------------------------
		If mDset.EOF Then
			' The properties keep their earlier values here, so check Retorno before reading them.
			mRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		
		Exit Sub
Trata_Erro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
	End Sub
	
	
	''' <summary>
	''' Returns True when a row with the current CodEmpresa and CodCUP exists and stores that answer
	''' for Salva. It does not change Retorno, and on failure Salva stays blocked.
	''' </summary>
	Public Function BuscaChave() As Boolean
		
		On Error GoTo Trata_Erro
		
		Dim vSql As String
		Dim vSet As ADODB.Recordset
		
		mBuscaChave = False
		BuscaChave = False
		
		'- Verifica campos obrigatórios setados
		'--------------------------------------
		'- Conexão direta ODBC/OLEDB
		'---------------------------
		If mCnx Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		'- Classe
		'---------
		If mTipoBanco = - 1 Then
			Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		'# Monta SQL
		'------------------------------
		vSql = "SELECT * FROM SAU_CUP_CADASTRO"
		
		'- Monta SQL
		'------------
		vSql = vSql & " WHERE "
		
		'- Campos Chaves
		'----------------
		vSql = vSql & " CodEmpresa =$[" & mCodEmpresa & "]"
		vSql = vSql & " AND CodCUP = %" & mCodCUP
		
		'- Atribui ao set o conjunto com 1 registro com os dados da chave pesquisada
		'-----------------------------------------------------------
		With oSQL
			If .CR_Traduz(vSql, False) Then
				vSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				' vSet is still Nothing on this path, and the cleanup at Saida allows for that.
				GoTo Saida
			End If
		End With
		
		If vSet.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		' Reached only after a successful query, so a failed lookup leaves Salva blocked.
		mBuscaChave = True
		
Saida: 
		' Runs on every exit path, including after an error, so the one-row set is never left
		' open.
		If Not vSet Is Nothing Then
			If vSet.State <> ADODB.ObjectStateEnum.adStateClosed Then vSet.Close()
		End If
		vSet = Nothing
		
		Exit Function
Trata_Erro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume Saida
	End Function
	
	
	''' <summary>
	''' Chooses INSERT or UPDATE from pModo and the last BuscaChave result. Key absent with
	''' SQL_INSERT gives INSERT; key absent with any other mode raises error 45; key present with
	''' SQL_INSERT raises error 15; key present with any other mode, for example 2, gives UPDATE.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		On Error GoTo Trata_Erro
		
		Dim vSql As String
		Dim vModo As Short
		
		If mBuscaChave = False Then
			Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		'- Verifica consistencia da chave antes de salvar
		'-------------------------------------------------
		If mChaveExiste = False Then
			If pModo = eSQL.SQL_INSERT Then
				vModo = eSQL.SQL_INSERT
			Else
				Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = eSQL.SQL_INSERT Then
				Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				vModo = eSQL.SQL_UPDATE
			End If
		End If
		
		'# Monta SQL
		'------------------------------
		
		'- Monta SQL
		'------------
Monta_Sql: 
		If vModo = eSQL.SQL_INSERT Then
			
			vSql = "INSERT INTO SAU_CUP_CADASTRO("
			vSql = vSql & "CodEmpresa,"
			vSql = vSql & "CodCUP,"
			vSql = vSql & "Nome,"
			vSql = vSql & "NroFilial,"
			vSql = vSql & "CodTime,"
			vSql = vSql & "CodLotacao)"
			vSql = vSql & " VALUES ("
			vSql = vSql & "$[" & mCodEmpresa & "],"
			vSql = vSql & "%" & mCodCUP & ","
			vSql = vSql & "$[" & mNome & "],"
			' NroFilial is a Short and is widened to Integer before being joined into the text.
			vSql = vSql & "%" & CInt(mNroFilial) & ","
			vSql = vSql & "$[" & mCodTime & "],"
			vSql = vSql & "$[" & mCodLotacao & "])"
			
		Else
			
			' The key columns are left out of SET and appear only in the WHERE clause, so an
			' update cannot change a row's key.
			vSql = "UPDATE SAU_CUP_CADASTRO SET "
			vSql = vSql & "Nome =$[" & mNome & "],"
			vSql = vSql & "NroFilial = %" & CInt(mNroFilial) & ","
			vSql = vSql & "CodTime =$[" & mCodTime & "],"
			vSql = vSql & "CodLotacao =$[" & mCodLotacao & "]"
			
			'- Monta Filtro UPDATE
			'----------------------
			vSql = vSql & " WHERE "
			
			vSql = vSql & " CodEmpresa =$[" & mCodEmpresa & "]"
			vSql = vSql & " AND CodCUP = %" & mCodCUP
			
		End If
		
		With oSQL
			If .CR_Traduz(vSql, False) Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
Saida: 
		Exit Sub
Trata_Erro: 
		' When the error dialog returns 4, control goes back to Monta_Sql, where the statement is
		' rebuilt and run again.
		If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then Resume Monta_Sql
		mRetorno = 2
		Resume Saida
	End Sub
	
	
	''' <summary>
	''' Copies the current row of mDset into the fields and sets Retorno to 0. A NULL text column
	''' becomes "" and a NULL number becomes 0; for example, a NULL NroFilial is loaded as 0.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo Trata_Erro
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		'# Carrega os Valores das Colunas
		'------------------------------
		
		
		If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("CodEmpresa").Value) Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = mDset.Fields("CodEmpresa").Value
		End If
		
		
		If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("CodCUP").Value) Then
			mCodCUP = 0
		Else
			mCodCUP = mDset.Fields("CodCUP").Value
		End If
		
		
		If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("Nome").Value) Then
			mNome = ""
		Else
			mNome = mDset.Fields("Nome").Value
		End If
		
		
		If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("NroFilial").Value) Then
			mNroFilial = 0
		Else
			mNroFilial = mDset.Fields("NroFilial").Value
		End If
		
		
		If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("CodTime").Value) Then
			mCodTime = ""
		Else
			mCodTime = mDset.Fields("CodTime").Value
		End If
		
		
		If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("CodLotacao").Value) Then
			mCodLotacao = ""
		Else
			mCodLotacao = mDset.Fields("CodLotacao").Value
		End If
		
		mRetorno = 0
		
		Exit Sub
Trata_Erro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
	End Sub
	
	
	''' <summary>
	''' Deletes the row that matches the current CodEmpresa and CodCUP. Unlike Salva, it does not
	''' need BuscaChave to have run, and a key with no row still leaves Retorno at 0.
	''' </summary>
	Public Sub Exclui()
		
		On Error GoTo Trata_Erro
		
		Dim vSql As String
		
		'# Monta SQL
		'------------
		vSql = "DELETE FROM SAU_CUP_CADASTRO"
		
		'- Monta Filtro DELETE
		'----------------------
		
		vSql = vSql & " WHERE "
		
		vSql = vSql & " CodEmpresa =$[" & mCodEmpresa & "]"
		vSql = vSql & " AND CodCUP = %" & mCodCUP
		
		'- Executa SQL - DELETE
		'----------------------
		With oSQL
			If .CR_Traduz(vSql, False) Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
		Exit Sub
Trata_Erro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
	End Sub
	
	
	''' <summary>
	''' Moves to the next row of the set opened by MontaSet and loads it. Retorno becomes 1 when no
	''' set is open or the end is reached, so callers loop until Retorno is not 0.
	''' </summary>
	Public Sub LeProximo()
		
		' Errors raised by MoveNext or the EOF test are ignored here, and Retorno keeps its
		' earlier value in that case.
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
		Else
			
			'- Carrega o próximo registro
			'-----------------------------
			mDset.MoveNext()
			
			If mDset.EOF Then
				mRetorno = 1
			Else
				sMoveDados()
			End If
		End If
		
	End Sub
	
	
	''' <summary>
	''' Runs from New, so every instance starts unconnected, with mTipoBanco at -1 and empty text
	''' fields; CodCUP and NroFilial keep their default of 0.
	''' </summary>
	Private Sub Class_Initialize_VB6()
		
		'- Inicializa as Variaveis
		'-----------------------------
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDset = Nothing
		
		' -1 is the "BDClasse not set" value that MontaSet and BuscaChave check for.
		mTipoBanco = - 1
		mCodEmpresa = ""
		mNome = ""
		mCodTime = ""
		mCodLotacao = ""
	End Sub
	
	
	''' <summary>
	''' Releases only the references to the set and the connection; it does not close them.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		'- Finaliza as variáveis de instância
		'--------------------------------------
		mDset = Nothing
		mCnx = Nothing
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_VB6()
		MyBase.Finalize()
	End Sub
	
	
	Public Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		' Class_Terminate_VB6 has already run here, so the finalizer is switched off to stop a
		' second run.
		GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	''' <summary>
	''' Modes of Salva: SQL_INSERT adds a row, SQL_UPDATE rewrites it.
	''' </summary>
	Private Enum eSQL
		''' <summary>
		''' Salva compares pModo only against SQL_INSERT, so any other value, not just SQL_UPDATE,
		''' asks for an update.
		''' </summary>
		SQL_INSERT = 1
		SQL_UPDATE = 2
	End Enum

End Class
