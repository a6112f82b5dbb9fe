Option Strict Off
Option Explicit On

Imports VB6 = VBLibrary.VB6Methods

Friend Class oSauFabrEqEq
	Implements System.IDisposable
	
	Private mvarChaveExiste As Boolean = False
	Private mvarBuscaChave As Boolean = False
	Private mvarCn As ADODB.Connection = Nothing
	Private mvarDset As ADODB.Recordset = Nothing
	''' <summary>
	''' 0 means success, 1 means no row found and 2 means an error; Salva also uses 45 and 15.
	''' </summary>
	Private mvarRetorno As Short 'Indica o resultado de métodos
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' The value -1 marks the database type as not set; MontaSet and BuscaChave stop with a message
	''' while it is.
	''' </summary>
	Private mvarTipoBanco As Short = -1
	Private mvarBDEsquema As String = ""
	
	
	Private mfeeCodEmpresa As String = ""
	Private mfeeCodFabricante As String = ""
	Private mfeeCodEquipamento As String = ""
	Private meqiDenomEquipamento As String = ""
	
	
	'Métodos e Propriedades específicas desta classe
	
	Public Property CodEmpresa() As String
		Get
			
			CodEmpresa = mfeeCodEmpresa
			
		End Get
		Set(Value As String)
			
			mfeeCodEmpresa = Value
			
		End Set
	End Property
	
	Public Property CodFabricante() As String
		Get
			
			CodFabricante = mfeeCodFabricante
			
		End Get
		Set(Value As String)
			
			mfeeCodFabricante = Value
			
		End Set
	End Property
	
	Public Property CodEquipamento() As String
		Get
			
			CodEquipamento = mfeeCodEquipamento
			
		End Get
		Set(Value As String)
			
			mfeeCodEquipamento = Value
			
		End Set
	End Property
	
	Public ReadOnly Property DenomEquipamento As String
		Get
			
			DenomEquipamento = meqiDenomEquipamento
			
		End Get
	End Property
	
	
	'Métodos e Propriedades padrões
	
	'Seta a Conexão com o Banco de Dados
	Public Property BD() As ADODB.Connection
		Get
			
			BD = mvarCn
			
		End Get
		Set(Value As ADODB.Connection)
			
			mvarCn = Value
			' Setting the connection also turns TotalSet back on, so a partial set needs TotalSet
			' = False assigned after BD, not before.
			mvarTotalSet = True
			
		End Set
	End Property
	
	'Retorno de métodos
	Public ReadOnly Property Retorno As Short
		Get
			
			Retorno = mvarRetorno
			
		End Get
	End Property
	
	
	'SET com opção de setagem TOTAL (SEM WHERE) ou parcial
	'ob: Para que a setagem total seja feita, deve-se setar
	'opção TotalSet = True antes de chamar o método MontaSet
	Public WriteOnly Property TotalSet As Boolean
		Set(Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	
	'Tipo do Banco de Dados (SQL, Oracle,...)
	Public WriteOnly Property TipoBanco As Short
		Set(Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet As Short
		Set(Value As Short)
			mvarOrdemSet = Value
		End Set
	End Property
	
	Public WriteOnly Property BDEsquema As String
		Set(Value As String)
			mvarBDEsquema = Value
			If mvarBDEsquema <> "" Then
				' A schema such as "dbo" becomes "dbo." so it can be put straight before table
				' names; an empty schema stays empty and leaves the table names unqualified.
				If Right(mvarBDEsquema, 1) <> "." Then
					mvarBDEsquema = mvarBDEsquema & "."
				End If
			End If
		End Set
	End Property
	
	
	'Duplica os apóstrofos de um valor texto usado no SQL
	Private Function fTrataAspas(pValor As String) As String
		' Doubling apostrophes keeps a value inside its SQL quotes, e.g. "a'b" becomes "a''b".
		fTrataAspas = Replace(pValor, "'", "''")
	End Function
	
	
	'Executa setagem a partir das propriedades p/ busca
	Public Sub MontaSet()
		
		
		Dim mSQL As String
		
		mSQL = ""
		
		If mvarCn Is Nothing Then
			VB6.MsgBox6("oSauFabrEqEq:Banco de Dados não informado!", vbCritical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		ElseIf mvarTipoBanco = -1 Then 
			VB6.MsgBox6("oSauFabrEqEq:Tipo do Banco de Dados não informado!", vbCritical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		'TRATAMENTO DE ERROS
		On Error GoTo Erro_MontaSet
		
		'Monta o Set
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			'UPGRADE_NOTE: O objeto mvarDset não pode ser destruído até que ele tenha sido recuperado pelo coletor de lixo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
			mvarDset = Nothing
		End If
		
		mSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_FABREQUIP_EQUIP, " & mvarBDEsquema & "EQUIPAMENTO"
		mSQL = mSQL & " WHERE "
		mSQL = mSQL & " feeCodEmpresa ='" & fTrataAspas(mfeeCodEmpresa) & "'"
		mSQL = mSQL & " AND feeCodEmpresa = eqiCodEmpresa"
		mSQL = mSQL & " AND feeCodEquipamento = eqiCodEquipamento"
		mSQL = mSQL & " AND feeCodFabricante ='" & fTrataAspas(mfeeCodFabricante) & "'"
		' With TotalSet on, the equipment filter is left out and the set lists every equipment of
		' this maker for the company; otherwise it holds at most the one link named by all three
		' codes.
		If mvarTotalSet = False Then
			mSQL = mSQL & " AND feeCodEquipamento ='" & fTrataAspas(mfeeCodEquipamento) & "'"
		End If

		mvarDset = mvarCn.Execute(mSQL)

		' On an empty result the key properties and DenomEquipamento keep their previous values
		' and Retorno is 1.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
			'Não existem dados na tabela com os parâmetros informados
		End If
		
		'Manda mover os dados
		sMoveDados()
		
		Exit Sub
		
Erro_MontaSet: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	
	'Executa busca por chave primária
	Public Function BuscaChave() As Boolean
		
		Dim rdoBusca As ADODB.Recordset
		Dim mSQL As String
		
		mSQL = ""
		
		' Here the method returns False and leaves the earlier BuscaChave flag and result as they
		' were.
		If mvarTipoBanco = -1 Then 
			VB6.MsgBox6("oSauFabrEqEq:Tipo do Banco de Dados não informado!", vbCritical, "Método: BuscaChave")
			Exit Function
		End If
		
		'TRATAMENTO DE ERROS
		On Error GoTo Erro_BuscaChave
		
		mSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_FABREQUIP_EQUIP"
		mSQL = mSQL & " WHERE "
		mSQL = mSQL & " feeCodEmpresa ='" & fTrataAspas(mfeeCodEmpresa) & "'"
		mSQL = mSQL & " AND feeCodFabricante ='" & fTrataAspas(mfeeCodFabricante) & "'"
		mSQL = mSQL & " AND feeCodEquipamento ='" & fTrataAspas(mfeeCodEquipamento) & "'"
		rdoBusca = mvarCn.Execute(mSQL)
		
		If rdoBusca.EOF = True Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		
		' This flag is set only when the search ran without error, and Salva refuses to run until
		' it is.
		mvarBuscaChave = True
		
Sai_BuscaChave: 
		If Not rdoBusca Is Nothing Then
			rdoBusca.Close()
		End If
		'UPGRADE_NOTE: O objeto rdoBusca não pode ser destruído até que ele tenha sido recuperado pelo coletor de lixo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		rdoBusca = Nothing
		
		Exit Function
Erro_BuscaChave: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume Sai_BuscaChave
		
	End Function
	
	
	'Inclui ou grava uma tupla
	Public Sub Salva(pModo As Short)
		
		Dim mSQL As String
		Dim mvarInsert As Short
		
		mSQL = ""
		
		If mvarBuscaChave = False Then
			VB6.MsgBox6("oSauFabrEqEq:Método BuscaChave não executado!", vbCritical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		
		'TRATAMENTO DE ERROS
		On Error GoTo Erro_Salva
		
		'Verificar o tipo do INSERT
		If mvarChaveExiste = False Then
			If pModo = 1 Then
				mvarInsert = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo <> 1 Then
				mvarInsert = 0
			Else
				mvarRetorno = 15
				Exit Sub
			End If
		End If
		
		If mvarInsert = 1 Then
			mSQL = "INSERT INTO " & mvarBDEsquema & "SAU_FABREQUIP_EQUIP("
			mSQL = mSQL & "feeCodEmpresa,"
			mSQL = mSQL & "feeCodFabricante,"
			mSQL = mSQL & "feeCodEquipamento)"
			mSQL = mSQL & " VALUES ("
			
			mSQL = mSQL & "'" & fTrataAspas(mfeeCodEmpresa) & "',"
			mSQL = mSQL & "'" & fTrataAspas(mfeeCodFabricante) & "',"
			mSQL = mSQL & "'" & fTrataAspas(mfeeCodEquipamento) & "')"
		Else
			mSQL = "UPDATE " & mvarBDEsquema & "SAU_FABREQUIP_EQUIP SET feeCodEquipamento = feeCodEquipamento"
			mSQL = mSQL & " WHERE "
			mSQL = mSQL & " feeCodEmpresa ='" & fTrataAspas(mfeeCodEmpresa) & "'"
			mSQL = mSQL & " AND feeCodFabricante ='" & fTrataAspas(mfeeCodFabricante) & "'"
			mSQL = mSQL & " AND feeCodEquipamento ='" & fTrataAspas(mfeeCodEquipamento) & "'"
		End If
		
		mvarCn.Execute(mSQL, , ADODB.CommandTypeEnum.adCmdUnspecified)
		
		mvarRetorno = 0

Sai_Salva: 
		Exit Sub
Erro_Salva: 
		' A handler result of 4 resumes at the statement after the one that failed.
		If oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = 4 Then
			Resume Next
		End If
		mvarRetorno = 2
		Resume Sai_Salva
		
	End Sub
	
	
	'Move dados do recordset para o registro corrente
	Private Sub sMoveDados()
		
		'TRATAMENTO DE ERROS
		On Error GoTo Erro_MoveDados
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' A null column is loaded as an empty string, so callers never see DBNull.
		If IsDBNull(mvarDset.Fields("feeCodEmpresa").Value) Then
			mfeeCodEmpresa = ""
		Else
			mfeeCodEmpresa = mvarDset.Fields("feeCodEmpresa").Value
		End If
		If IsDBNull(mvarDset.Fields("feeCodFabricante").Value) Then
			mfeeCodFabricante = ""
		Else
			mfeeCodFabricante = mvarDset.Fields("feeCodFabricante").Value
		End If
		If IsDBNull(mvarDset.Fields("feeCodEquipamento").Value) Then
			mfeeCodEquipamento = ""
		Else
			mfeeCodEquipamento = mvarDset.Fields("feeCodEquipamento").Value
		End If

		If IsDBNull(mvarDset.Fields("eqiDenominacao").Value) Then
			meqiDenomEquipamento = ""
		Else
			meqiDenomEquipamento = mvarDset.Fields("eqiDenominacao").Value
		End If
		
		mvarRetorno = 0
		Exit Sub
		
Erro_MoveDados: 
		' A handler result of 5 skips only the field that failed and goes on with the next one.
		If oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados") = 5 Then
			Resume Next
		End If
		mvarRetorno = 2
		
	End Sub
	
	
	'Exclui a tupla corrente
	Public Sub Exclui()
		
		Dim mSQL As String
		
		mSQL = ""
		
		'TRATAMENTO DE ERROS
		On Error GoTo Erro_Exclui
		
		mSQL = "DELETE FROM " & mvarBDEsquema & "SAU_FABREQUIP_EQUIP"
		mSQL = mSQL & " WHERE "
		mSQL = mSQL & " feeCodEmpresa ='" & fTrataAspas(mfeeCodEmpresa) & "'"
		mSQL = mSQL & " AND feeCodFabricante ='" & fTrataAspas(mfeeCodFabricante) & "'"
		mSQL = mSQL & " AND feeCodEquipamento ='" & fTrataAspas(mfeeCodEquipamento) & "'"
		
		mvarCn.Execute(mSQL, , ADODB.CommandTypeEnum.adCmdUnspecified)
		
		mvarRetorno = 0
		Exit Sub
		
Erro_Exclui: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		
	End Sub
	
	
	'Lê o próximo registro de um SET definido através do método MontaSet
	Public Sub LeProximo()
		
		'TRATAMENTO DE ERROS
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		' Errors are ignored here, so a failed move shows up only through EOF or the values left
		' unchanged.
		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		sMoveDados()
		
	End Sub
	
	'Construtores deste drv
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	'Destrutores deste drv
	Private Sub Class_Terminate_VB6()
		
		'TRATAMENTO DE ERROS
		'UPGRADE_NOTE: Foi desativada a atualização do bloco Erro_Class_Terminate On Error GoTo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
		On Error Resume Next
		' Only the recordset is closed; the connection given through BD is left open for its
		' owner.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		'UPGRADE_NOTE: O objeto mvarDset não pode ser destruído até que ele tenha sido recuperado pelo coletor de lixo. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mvarDset = Nothing
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	
	Public Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Sub Dispose(disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
