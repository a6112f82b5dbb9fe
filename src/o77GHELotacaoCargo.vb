Option Strict Off
Option Explicit On

Imports ADODB


''' <summary>
''' Holds one link of GHE_LOTACAO_CARGO in its properties. BDConexao and BDClasse must be set before
''' any query. Retorno reads 0 for success, 1 for no row and 2 for error.
''' </summary>
Friend Class o77GHELotacaoCargo
	Implements IDisposable
	
	'**********************************************************************************
	' Declaracoes
	'----------------------------------------------------------------------------------
	' Definição do nome deste objeto
	Private Const ctObj As String = "o77GHELotacaoCargo"
	
	'atributos
	Dim mChaveExiste As Boolean = False
	Dim mBuscaChave As Boolean = False
	Dim mCnx As adodb.Connection = Nothing
	Dim mDset As adodb.Recordset = Nothing
	Dim mRetorno As Short
	Dim mTotalSet As Boolean
	Dim mOrdemSet As Short
	Dim mTipoBanco As Short = -1
	
	Dim mCodEmpLotacao As String = ""
	Dim mCodlotacao As String = ""
	Dim mCodEmpCargo As String = ""
	Dim mCodCargo As String = ""
	Dim mCodGHE As String = ""
	
	'**********************************************************************************
	' Metodos de propriedade do Objeto
	'----------------------------------------------------------------------------------
	
	'---- Seta codigo da empresa da lotação
	Public Property CodEmpLotacao() As String
		Get
			CodEmpLotacao = mCodEmpLotacao
		End Get
		Set(ByVal Value As String)
			mCodEmpLotacao = Value
		End Set
	End Property
	
	'---- Seta codigo da empresa do cargo
	Public Property CodEmpCargo() As String
		Get
			CodEmpCargo = mCodEmpCargo
		End Get
		Set(ByVal Value As String)
			mCodEmpCargo = Value
		End Set
	End Property
	
	'---- Seta codigo da Lotacao
	Public Property CodLotacao() As String
		Get
			CodLotacao = mCodlotacao
		End Get
		Set(ByVal Value As String)
			mCodlotacao = Value
		End Set
	End Property
	
	'---- Seta codigo da cargo
	Public Property CodCargo() As String
		Get
			CodCargo = mCodCargo
		End Get
		Set(ByVal Value As String)
			mCodCargo = Value
		End Set
	End Property
	
	'---- Seta codigo da GHE
	Public Property CodGHE() As String
		Get
			CodGHE = mCodGHE
		End Get
		Set(ByVal Value As String)
			mCodGHE = Value
		End Set
	End Property
	
	'---- Seta conexao a ser usada pelo objeto
	Public WriteOnly Property BDConexao() As ADODB.Connection
		Set(ByVal Value As adodb.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			' Setting the connection also turns TotalSet on, so TotalSet must be assigned after
			' BDConexao to take effect.
			mTotalSet = True
		End Set
	End Property
	
	'---- Retorno da rotina
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property
	
	'---- Seta se é para ler toda a tabela ou nao
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	
	'---- Classe de acesso ao Banco de Dados
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	' Seta Tipo do Set
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	'Monta o recordset, de acordo com a pesquisa.
	'* pTipo
	'   1 = monta set com as lotações
	'   2 = monta set com os cargos
	'   3 = monta set com lotação, cargo e GHE
	Public Sub MontaSet(ByVal pTipo As Short)
		' The first row found is copied into CodLotacao, CodCargo and CodGHE, the same properties
		' used as filters. Clear them before calling MontaSet again, or the next search is
		' narrowed to that row.
		On Error GoTo TrataErro
		
		Dim sSql As String
		sSql = ""
		
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' -1 means BDClasse was never set, so no SQL is built.
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		Call sFechaSet(mDset)
		mDset = Nothing
		mDset = New adodb.Recordset
		
		' Types 1 and 2 return one distinct column, so a department or position linked to several
		' groups appears once. Type 3 returns every row with all three codes.
		If pTipo = 3 Then
			sSql = "SELECT codlotacao, CodCargo, CodGHE "
		Else
			sSql = "SELECT distinct "
			If pTipo = 1 Then
				sSql = sSql & "codlotacao "
			End If
			If pTipo = 2 Then
				sSql = sSql & "CodCargo "
			End If
		End If
		
		sSql = sSql & " FROM GHE_LOTACAO_CARGO"
		' Both company codes are always compared, even when empty, while GHE, department and
		' position filter only when filled in.
		sSql = sSql & " WHERE CodEmpLotacao =$[" & mCodEmpLotacao & "]"
		sSql = sSql & " AND CodEmpCargo =$[" & mCodEmpCargo & "]"
		
		If mCodGHE <> "" Then
			sSql = sSql & " AND CodGHE =$[" & mCodGHE & "]"
		End If
		If mCodlotacao <> "" Then
			sSql = sSql & " AND CodLotacao =$[" & mCodlotacao & "]"
		End If
		If mCodCargo <> "" Then
			sSql = sSql & " AND CodCargo =$[" & mCodCargo & "]"
		End If
		
		' As linhas abaixo resolvem 90% dos problemans de traducao banco->VB
		With CR77Lib.oSQL
			If Not .CR_Traduz(sSql, False) Then
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
			' Only the translated CR_SQLGerado is executed; sSql with its $[ ] markers is never
			' sent as it stands.
			mDset = mCnx.Execute(.CR_SQLGerado, , 0)
		End With
		
		' With no rows the properties keep their previous values.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		'Move dados para atributos
		Call sMoveDados(pTipo)
		
		Exit Sub
TrataErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		
	End Sub
	
	'Verifica se chave existe no banco de dados.
	'  Retorno em p/ Chave existe = True , senao = False
	'  Conforme campos para pesquisa informados.
	Public Function BuscaChave() As Boolean
		On Error GoTo TrataErro
		Dim sSql As String
		Dim mDsetAux As adodb.Recordset
		
		sSql = ""
		
		' mBuscaChave turns True only when the query actually ran, found or not, so False means
		' the check did not run.
		mBuscaChave = False
		BuscaChave = False
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		' All five columns are compared, unset ones included, rather than skipped as in MontaSet.
		sSql = "SELECT * FROM GHE_LOTACAO_CARGO"
		sSql = sSql & " WHERE CodEmpLotacao =$[" & mCodEmpLotacao & "]"
		sSql = sSql & " AND CodLotacao =$[" & mCodlotacao & "]"
		
		sSql = sSql & " AND CodEmpCargo =$[" & mCodEmpCargo & "]"
		sSql = sSql & " AND CodCargo =$[" & mCodCargo & "]"
		
		sSql = sSql & " AND CodGHE =$[" & mCodGHE & "]"
		
		' As linhas abaixo resolvem 90% dos problemans de traducao banco->VB
		With CR77Lib.oSQL
			If Not .CR_Traduz(sSql, False) Then
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				GoTo Sai
			End If
			mDsetAux = mCnx.Execute(.CR_SQLGerado, , 0)
		End With
		
		If mDsetAux.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		
		mBuscaChave = True
Sai: 
		Call sFechaSet(mDsetAux)
		mDsetAux = Nothing
		
		Exit Function
TrataErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		
		Resume Sai
		
	End Function
	
	
	'Verifica se a lotação já não existe em outro GHE
	'  Retorno em p/ Chave existe = True , senao = False
	'  Conforme campos para pesquisa informados.
	Public Function VerficaExistenciaGHE() As Boolean
		On Error GoTo TrataErro
		Dim sSql As String
		Dim mDsetAux As adodb.Recordset
		
		sSql = ""
		
		VerficaExistenciaGHE = False
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: VerficaExistenciaGHE", 1)
			Exit Function
		End If
		
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: VerficaExistenciaGHE", 1)
			Exit Function
		End If
		
		sSql = "SELECT * FROM GHE_LOTACAO_CARGO"
		
		' The GHE condition is always present, while the other filters apply only when filled in.
		' For example, with only the department set, the result is True if that department is
		' linked to another GHE under any position.
		sSql = sSql & " WHERE CodGHE <>$[" & mCodGHE & "]"
		
		If mCodEmpLotacao <> "" Then
			sSql = sSql & " AND CodEmpLotacao =$[" & mCodEmpLotacao & "]"
		End If
		If mCodlotacao <> "" Then
			sSql = sSql & " AND CodLotacao =$[" & mCodlotacao & "]"
		End If
		If mCodEmpCargo <> "" Then
			sSql = sSql & " AND CodEmpCargo =$[" & mCodEmpCargo & "]"
		End If
		If mCodCargo <> "" Then
			sSql = sSql & " AND CodCargo =$[" & mCodCargo & "]"
		End If
		
		' As linhas abaixo resolvem 90% dos problemans de traducao banco->VB
		With CR77Lib.oSQL
			If Not .CR_Traduz(sSql, False) Then
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: VerficaExistenciaGHE", 0)
				GoTo Sai
			End If
			mDsetAux = mCnx.Execute(.CR_SQLGerado, , 0)
		End With
		
		If mDsetAux.EOF Then
			VerficaExistenciaGHE = False
		Else
			VerficaExistenciaGHE = True
		End If
		
Sai: 
		Call sFechaSet(mDsetAux)
		mDsetAux = Nothing
		
		Exit Function
TrataErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: VerficaExistenciaGHE", 0)
		VerficaExistenciaGHE = False
		
		Resume Sai
		
	End Function
	
	'acrescenta um GHE ao banco de dados de acordo com a lotacao ja existente
	Public Sub Salva()
		On Error GoTo TrataErro
		Dim sSql As String
		
		' The connection and BDClasse must already be set; this method does not check them.
		sSql = "INSERT INTO GHE_LOTACAO_CARGO("
		
		sSql = sSql & "CodEmpLotacao,"
		sSql = sSql & "CodLotacao,"
		
		sSql = sSql & "CodEmpCargo,"
		sSql = sSql & "CodCargo,"
		
		sSql = sSql & "CodGHE)"
		
		sSql = sSql & " VALUES ("
		
		sSql = sSql & "$[" & mCodEmpLotacao & "],"
		sSql = sSql & "$[" & mCodlotacao & "],"
		
		sSql = sSql & "$[" & mCodEmpCargo & "],"
		sSql = sSql & "$[" & mCodCargo & "],"
		
		sSql = sSql & "$[" & mCodGHE & "])"
		
		' As linhas abaixo resolvem 90% dos problemans de traducao banco->VB
		With CR77Lib.oSQL
			If Not .CR_Traduz(sSql, False) Then
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
			mCnx.Execute(.CR_SQLGerado)
		End With
		
		' Retorno becomes 0 only after Execute returns; a database error goes to TrataErro and
		' gives 2.
		mRetorno = 0
Sai: 
		Exit Sub
TrataErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		mRetorno = 2
		Resume Sai
		
	End Sub
	
	
	'Move os dados para atributos do objeto.
	Private Sub sMoveDados(ByRef pTipo As Short)
		On Error GoTo TrataErro
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		' Se não encontrou não retorna
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		
		' Only the columns selected for this pTipo are read and the others keep their old values,
		' so LeProximo must get the same pTipo given to MontaSet. A NULL column becomes "".
		If pTipo = 1 Or pTipo = 3 Then
			If IsDBNull(mDset.Fields("CodLotacao").Value) Then
				mCodlotacao = ""
			Else
				mCodlotacao = mDset.Fields("CodLotacao").Value
			End If
		End If
		
		If pTipo = 2 Or pTipo = 3 Then
			If IsDBNull(mDset.Fields("CodCargo").Value) Then
				mCodCargo = ""
			Else
				mCodCargo = mDset.Fields("CodCargo").Value
			End If
		End If
		
		If pTipo = 3 Then
			If IsDBNull(mDset.Fields("CodGHE").Value) Then
				mCodGHE = ""
			Else
				mCodGHE = mDset.Fields("CodGHE").Value
			End If
		End If
		
		mRetorno = 0
		
		Exit Sub
TrataErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' pTipo 1 deletes the links of the department, 2 those of the position and 3 the exact pair,
	''' always within CodGHE. Any other value leaves only the GHE condition, so every link of that
	''' group is deleted.
	''' </summary>
	Public Sub Exclui(ByRef pTipo As Short)
		On Error GoTo TrataErro
		Dim sSql As String
		
		sSql = "DELETE FROM GHE_LOTACAO_CARGO"
		sSql = sSql & " WHERE CodGHE =$[" & mCodGHE & "]"
		
		If pTipo = 1 Or pTipo = 3 Then
			sSql = sSql & " AND CodEmpLotacao =$[" & mCodEmpLotacao & "]"
			sSql = sSql & " AND CodLotacao =$[" & mCodlotacao & "]"
		End If
		
		If pTipo = 2 Or pTipo = 3 Then
			sSql = sSql & " AND CodEmpCargo =$[" & mCodEmpCargo & "]"
			sSql = sSql & " AND CodCargo =$[" & mCodCargo & "]"
		End If
		
		' As linhas abaixo resolvem 90% dos problemans de traducao banco->VB
		With CR77Lib.oSQL
			If Not .CR_Traduz(sSql, False) Then
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
			mCnx.Execute(.CR_SQLGerado)
		End With
		
		mRetorno = 0
		Exit Sub
TrataErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		
	End Sub
	
	
	'Leitura do proximo registro do recordset montado (Necessita utilizar o MontaSet para poder funcionar.
	Public Sub LeProximo(ByRef pTipo As Short)
		' Errors from MoveNext are ignored; sMoveDados reports its own.
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		mDset.MoveNext()
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados(pTipo)
		
	End Sub
	
	
	'**********************************************************************************
	'Inicializacao da Classe
	'----------------------------------------------------------------------------------
	Private Sub Class_Initialize_VB6()
	End Sub
	
	'Fecha o recordset informado, se estiver aberto.
	Private Sub sFechaSet(ByVal pSet As ADODB.Recordset)
		On Error Resume Next
		If Not pSet Is Nothing Then
			If pSet.State <> ADODB.ObjectStateEnum.adStateClosed Then pSet.Close()
		End If
	End Sub
	
	'**********************************************************************************
	'Termino da Classe - Elimina atributos da memoria
	'----------------------------------------------------------------------------------
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		' The recordset is closed and the references are dropped. Close is never called on the
		' connection, so it stays open for whoever supplied it.
		Call sFechaSet(mDset)
		mDset = Nothing
		mCnx = Nothing
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
