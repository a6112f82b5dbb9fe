' Wraps one row of SAU_LOTACAO_LOCAL, keyed by company, branch number and lotacao code, and reads
' and writes it through an ADO connection. The caller sets BD and TipoBanco first. MontaSet then
' opens a recordset joined with LOTACAO and EMPRESA_DESCRITOR, sMoveDados copies the current row
' into the private fields, and LeProximo walks the remaining rows. Salva needs BuscaChave to have
' run on the current key, because it uses the recorded existence flag to choose between INSERT and
' UPDATE. Outcomes are reported through Retorno: 0 means ok, 1 means no row or end of set, and 2
' means error. Salva also uses 15 and 45.
Imports System.Reflection
Imports CR77Lib.oErr
Imports CR77Lib.oLib
Imports VBLibrary.VB6Methods

Class oSauLotacLocal
	Implements IDisposable
	' local de trabalho
	' dados da classe
	'-local
	Public Property DescricaoLocal1() As String
		Get
			Return msllDescricaoLocal1
		End Get
		Set(ByVal Value As String)
			msllDescricaoLocal1 = Value
		End Set
	End Property
	Public Property DescricaoLocal2() As String
		Get
			Return msllDescricaoLocal2
		End Get
		Set(ByVal Value As String)
			msllDescricaoLocal2 = Value
		End Set
	End Property
	Public Property DescricaoLocal3() As String
		Get
			Return msllDescricaoLocal3
		End Get
		Set(ByVal Value As String)
			msllDescricaoLocal3 = Value
		End Set
	End Property
	Public Property CodEmpresa() As String
		Get
			Return msllCodEmpresa
		End Get
		Set(ByVal Value As String)
			' Any change to a key part clears mvarBuscaChave, so Salva refuses to write until
			' BuscaChave checks the new key again. This applies equally to the NroFilial and
			' CodLotacao setters.
			If Value <> msllCodEmpresa Then mvarBuscaChave = False
			msllCodEmpresa = Value
		End Set
	End Property
	Public WriteOnly Property HablLotSql() As Integer
		Set(ByVal Value As Integer)
			' CShort raises an overflow for values outside -32768..32767, and this setter has no
			' error handler. A value of 0 makes a filtered MontaSet also match the branch number.
			mvarHablLotSql = CShort(Value)
		End Set
	End Property
	Public Property NroFilial() As Short
		Get
			Return msllNroFilial
		End Get
		Set(ByVal Value As Short)
			If Value <> msllNroFilial Then mvarBuscaChave = False
			msllNroFilial = Value
		End Set
	End Property
	Public Property CodLotacao() As String
		Get
			Return msllCodLotacao
		End Get
		Set(ByVal Value As String)
			If Value <> msllCodLotacao Then mvarBuscaChave = False
			msllCodLotacao = Value
		End Set
	End Property
	Public Property DescricaoLocal() As String
		Get
			Return msllDescricaoLocal
		End Get
		Set(ByVal Value As String)
			msllDescricaoLocal = Value
		End Set
	End Property
	Public Property NivelHierarquico() As Short
		Get
			Return msllNivelHierarquico
		End Get
		Set(ByVal Value As Short)
			msllNivelHierarquico = Value
		End Set
	End Property
	Public Property CodPessoaResp() As Integer
		Get
			Return msllCodPessoaResp
		End Get
		Set(ByVal Value As Integer)
			msllCodPessoaResp = Value
		End Set
	End Property
	Public Property Observacao() As String
		Get
			Return msllObservacao
		End Get
		Set(ByVal Value As String)
			msllObservacao = Value
		End Set
	End Property
	Public Property BD() As ADODB.Connection
		Get
			Return mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Assigning a connection switches MontaSet to the all-rows mode. To filter by key, set
			' TotalSet to False after BD, not before.
			mvarTotalSet = True
		End Set
	End Property
	'-lotacao
	Public ReadOnly Property LDenominacao() As String
		Get
			Return mlotLDenominacao
		End Get
	End Property
	'-outros
	Public ReadOnly Property Retorno() As Short
		Get
			Return mvarRetorno
		End Get
	End Property
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			' MontaSet and BuscaChave refuse to run while this is still -1, the value set in New.
			mvarTipoBanco = Value
		End Set
	End Property
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mvarOrdemSet = Value
		End Set
	End Property
	'as funcoes
	Public Sub MontaSet(ByVal pEmpLotac As String)
		Dim sSQL As String
		
		sSQL = ""
		' verifica se o Banco de Dados foi informado
		If mvarCn Is Nothing Then
			' The connection is checked before the database type. Either failure shows a message
			' and leaves Retorno at 2 without touching the recordset.
			MsgBox6("oSauLotacLocal:Banco de Dados não informado!", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Método: MontaSet")
			mvarRetorno = 2
		ElseIf mvarTipoBanco = -1 Then 
			' verifica se o mvarTipoBanco foi informado
			MsgBox6("oSauLotacLocal:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Método: MontaSet")
			mvarRetorno = 2
		Else
			On Error GoTo TrataErro
			' se o conjunto estiver aberto fecha
			If Not mvarDset Is Nothing Then
				' Any recordset from an earlier MontaSet is closed first, so each call replaces
				' the set that LeProximo walks.
				mvarDset.Close()
				'limpar
				mvarDset = Nothing
			End If '
			'inicializando o sql
			sSQL = "SELECT * FROM SAU_LOTACAO_LOCAL,LOTACAO,EMPRESA_DESCRITOR"
			sSQL = sSQL & " WHERE "
			'total
			sSQL = sSQL & " sllCodEmpresa ='" & Replace(msllCodEmpresa, "'", "''") & "'"
			sSQL = sSQL & " AND dcrCodEmpresa = sllCodEmpresa"
			' Only rows whose lotacao joins to a LOTACAO row with lotHabilitado=0 are returned.
			' Any other row is left out even if its key matches.
			sSQL = sSQL & " AND sllCodLotacao = lotCodLotacao AND lotHabilitado=0"
			sSQL = sSQL & " AND lotCodEmpresa = dcrCodEmpLotac"
			'se nao for total
			If Not mvarTotalSet Then 
				' In filtered mode the branch is matched only when HablLotSql is 0. With
				' HablLotSql=1, the lotacao code is matched across every branch of the company.
				If mvarHablLotSql = 0 Then 
					sSQL = sSQL & " AND sllNroFilial = " & CStr(msllNroFilial)
				End If
				'
				sSQL = sSQL & " AND sllCodLotacao ='" & Replace(msllCodLotacao, "'", "''") & "'"
			End If '
			' acrescentar a ordem de classificação para o ADO neste campo
			If mvarTotalSet Then 
				' Ordering is added only in all-rows mode, so LeProximo visits rows by branch and
				' then by lotacao code.
				sSQL = sSQL & " ORDER BY sllNroFilial, sllCodLotacao ASC"
			End If '
			' abrindo o arquivo
			mvarDset = CType(mvarCn.Execute(sSQL, Missing.Value, 0), ADODB.Recordset)
			If mvarDset.EOF Then 
				' On an empty result the fields keep their earlier values. Callers must check
				' Retorno before reading them.
				mvarRetorno = 1
				Exit Sub
			Else
				sMoveDados()
			End If
		End If '
Fim: 
		Exit Sub
TrataErro: 
		'
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		' After an error, Retorno is 2 and the fields may hold a mix of old and new values.
		mvarRetorno = 2
		Resume Fim
		'
	End Sub
	
	Public Function BuscaChave() As Boolean
		Dim sSQL As String
		Dim rsBusca As ADODB.Recordset
		
		sSQL = ""
		' verifica se o mvarTipoBanco foi informado
		If mvarTipoBanco = -1 Then
			MsgBox6("oSauLotacLocal:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Método: BuscaChave")
		Else
			On Error GoTo TrataErro
			sSQL = "SELECT * FROM SAU_LOTACAO_LOCAL"
			sSQL = sSQL & " WHERE "
			'chave
			sSQL = sSQL & " sllCodEmpresa ='" & Replace(msllCodEmpresa, "'", "''") & "'"
			' The lookup always uses the full three-part key, including the branch, whatever
			' HablLotSql holds.
			sSQL = sSQL & " AND sllNroFilial = " & CStr(msllNroFilial)
			sSQL = sSQL & " AND sllCodLotacao ='" & Replace(msllCodLotacao, "'", "''") & "'"
			rsBusca = mvarCn.Execute(sSQL, Missing.Value, 0)
			If rsBusca.EOF Then
				mvarChaveExiste = False
				BuscaChave = False
			Else
				mvarChaveExiste = True
				BuscaChave = True
			End If
			' This flag, set only after a completed lookup, is what Salva requires before it will
			' write.
			mvarBuscaChave = True
Fim:
			' This cleanup runs on both the success path and the error path. On the error path
			' rsBusca may still be Nothing.
			If Not rsBusca Is Nothing Then
				rsBusca.Close()
			End If
			rsBusca = Nothing
			Exit Function
TrataErro:
			'
			CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
			mvarBuscaChave = False
			BuscaChave = False
			Resume Fim
			'
		End If
	End Function
	
	''' <summary>
	''' pModo 1 asks for an insert and any other value asks for an update. A missing key with 1
	''' inserts, and a missing key otherwise returns 45. An existing key with 1 returns 15, and an
	''' existing key otherwise updates.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim iModo As Short
		Dim sSQL As String
		
		On Error GoTo TrataErro
		
		sSQL = "" ' inicializar o sql
		' verificar se foi executado o busca chave antes!
		If Not mvarBuscaChave Then 
			MsgBox6("oSauLotacLocal:Método BuscaChave não executado!", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If '
		'se foi inclusao modo é 1
		
		'se tiver registro -> erro ao incluir
		If Not mvarChaveExiste Then 
			'nao achou registro, entao deixa inluir
			If pModo = 1 Then 
				iModo = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			' achou registro, alterar, logo pModo tem q ser 2
			If pModo = 1 Then 
				' erro, pois jah existe e nao pode incluir
				mvarRetorno = 15
				Exit Sub
			Else
				' bOk. existe e quer altera
				iModo = 0
			End If
		End If '
		If iModo = 1 Then 
			'se for inclusao
			
			sSQL = "INSERT INTO SAU_LOTACAO_LOCAL("
			sSQL = sSQL & "sllCodEmpresa,"
			sSQL = sSQL & "sllNroFilial,"
			sSQL = sSQL & "sllCodLotacao,"
			sSQL = sSQL & "sllDescricaoLocal,"
			sSQL = sSQL & "sllNivelHierarquico,"
			sSQL = sSQL & "sllCodPessoaResp,"
			sSQL = sSQL & "sllObservacao,"
			sSQL = sSQL & "sllDescricaoLocal1,"
			sSQL = sSQL & "sllDescricaoLocal2,"
			sSQL = sSQL & "sllDescricaoLocal3)"
			sSQL = sSQL & " VALUES ("
			'codigo
			sSQL = sSQL & "'" & Replace(msllCodEmpresa, "'", "''") & "',"
			sSQL = sSQL & CStr(msllNroFilial) & ","
			sSQL = sSQL & "'" & CR_fCheckTexto(msllCodLotacao) & "',"
			sSQL = sSQL & "'" & CR_fCheckTexto(msllDescricaoLocal) & "',"
			sSQL = sSQL & CStr(msllNivelHierarquico) & ","
			' Numeric fields are concatenated as text without quotes.
			sSQL = sSQL & msllCodPessoaResp & ","
			sSQL = sSQL & "'" & CR_fCheckTexto(msllObservacao) & "',"
			sSQL = sSQL & "'" & CR_fCheckTexto(msllDescricaoLocal1) & "',"
			sSQL = sSQL & "'" & CR_fCheckTexto(msllDescricaoLocal2) & "',"
			sSQL = sSQL & "'" & CR_fCheckTexto(msllDescricaoLocal3) & "')"
		Else
			' se for alteracao
			sSQL = "UPDATE SAU_LOTACAO_LOCAL SET "
			sSQL = sSQL & "sllDescricaoLocal ='" & CR_fCheckTexto(msllDescricaoLocal) & "',"
			sSQL = sSQL & "sllNivelHierarquico = " & msllNivelHierarquico & ","
			sSQL = sSQL & "sllCodPessoaResp = " & msllCodPessoaResp & ","
			sSQL = sSQL & "sllObservacao ='" & CR_fCheckTexto(msllObservacao) & "',"
			sSQL = sSQL & "sllDescricaoLocal1 ='" & CR_fCheckTexto(msllDescricaoLocal1) & "',"
			sSQL = sSQL & "sllDescricaoLocal2 ='" & CR_fCheckTexto(msllDescricaoLocal2) & "',"
			sSQL = sSQL & "sllDescricaoLocal3 ='" & CR_fCheckTexto(msllDescricaoLocal3) & "'"
			' The update changes only non-key columns. The WHERE clause uses the current key
			' fields, so the key must not change between BuscaChave and Salva.
			sSQL = sSQL & " WHERE "
			'chave
			sSQL = sSQL & " sllCodEmpresa ='" & Replace(msllCodEmpresa, "'", "''") & "'"
			sSQL = sSQL & " AND sllNroFilial = " & CStr(msllNroFilial)
			sSQL = sSQL & " AND sllCodLotacao ='" & Replace(msllCodLotacao, "'", "''") & "'"
		End If '
		
		mvarCn.Execute(sSQL, Missing.Value, -1)
		' After a successful write the key is marked as existing. A following Salva with pModo 1
		' therefore returns 15 unless BuscaChave is run again.
		mvarChaveExiste = True
		mvarRetorno = 0 ' ok
Fim: 
		Exit Sub
TrataErro: 
		'
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume Fim
		'
	End Sub
	
	'
	' ROTINAS INTERNAS DA CLASSE
	'
	Private Sub sMoveDados()
		'
		On Error GoTo TrataErro
		'
		If mvarDset Is Nothing Then
			' With no recordset, or at its end, the fields are left unchanged and Retorno becomes
			' 1.
			mvarRetorno = 1
			Exit Sub
		End If '
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If '
		' codigo da empresa
		If IsDBNull(mvarDset.Fields("sllCodEmpresa").Value) Then
			' Every NULL column becomes "" for text fields or 0 for numeric ones, so readers never
			' see DBNull.
			msllCodEmpresa = ""
		Else
			msllCodEmpresa = mvarDset.Fields("sllCodEmpresa").Value
		End If
		
		' nro filial
		If IsDBNull(mvarDset.Fields("sllNroFilial").Value) Then
			msllNroFilial = 0
		Else
			msllNroFilial = mvarDset.Fields("sllNroFilial").Value
		End If
		
		'codigo lotacao
		If IsDBNull(mvarDset.Fields("sllCodLotacao").Value) Then
			msllCodLotacao = ""
		Else
			msllCodLotacao = mvarDset.Fields("sllCodLotacao").Value
		End If
		
		' descricao lotacao
		If IsDBNull(mvarDset.Fields("sllDescricaoLocal").Value) Then
			msllDescricaoLocal = ""
		Else
			msllDescricaoLocal = mvarDset.Fields("sllDescricaoLocal").Value
		End If
		
		' nivel hierarquico
		If IsDBNull(mvarDset.Fields("sllNivelHierarquico").Value) Then
			msllNivelHierarquico = 0
		Else
			msllNivelHierarquico = mvarDset.Fields("sllNivelHierarquico").Value
		End If
		
		' codigo pessoa responsavel
		If IsDBNull(mvarDset.Fields("sllCodPessoaResp").Value) Then
			msllCodPessoaResp = 0
		Else
			msllCodPessoaResp = mvarDset.Fields("sllCodPessoaResp").Value
		End If
		
		' observação
		If IsDBNull(mvarDset.Fields("sllObservacao").Value) Then
			msllObservacao = ""
		Else
			msllObservacao = mvarDset.Fields("sllObservacao").Value
		End If
		
		' lotacao - denominacao - tabela Lotacao
		If IsDBNull(mvarDset.Fields("lotDenominacao").Value) Then
			' lotDenominacao exists only in the joined MontaSet query. That is why this routine is
			' reached only from MontaSet and LeProximo, and not from BuscaChave.
			mlotLDenominacao = ""
		Else
			mlotLDenominacao = mvarDset.Fields("lotDenominacao").Value
		End If
		
		'----------------------------------------------------------------
		If IsDBNull(mvarDset.Fields("sllDescricaoLocal1").Value) Then
			msllDescricaoLocal1 = ""
		Else
			msllDescricaoLocal1 = mvarDset.Fields("sllDescricaoLocal1").Value
		End If
		
		If IsDBNull(mvarDset.Fields("sllDescricaoLocal2").Value) Then
			msllDescricaoLocal2 = ""
		Else
			msllDescricaoLocal2 = mvarDset.Fields("sllDescricaoLocal2").Value
		End If
		
		If IsDBNull(mvarDset.Fields("sllDescricaoLocal3").Value) Then
			msllDescricaoLocal3 = ""
		Else
			msllDescricaoLocal3 = mvarDset.Fields("sllDescricaoLocal3").Value
		End If
		'----------------------------------------------------------------
		mvarRetorno = 0
		
Fim: 
		Exit Sub
TrataErro: 
		'
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		' A failure partway through leaves the fields copied so far from the new row and the rest
		' from the previous one.
		mvarRetorno = 2
		Resume Fim
		'
	End Sub
	
	' implementacao para IMPORT EXPORT
	Public Sub Exclui()
		Dim sSQL As String
		On Error GoTo TrataErro
		' No BuscaChave is required here. The delete uses the current key fields, and Retorno is 0
		' even when no row matched.
		sSQL = "DELETE FROM SAU_LOTACAO_LOCAL"
		sSQL = sSQL & " WHERE "
		'chave
		sSQL = sSQL & " sllCodEmpresa ='" & Replace(msllCodEmpresa, "'", "''") & "'"
		sSQL = sSQL & " AND sllNroFilial = " & CStr(msllNroFilial)
		sSQL = sSQL & " AND sllCodLotacao ='" & Replace(msllCodLotacao, "'", "''") & "'"
		mvarCn.Execute(sSQL, Missing.Value, -1)
		' Clearing the flag means a following Salva with pModo 1 inserts the row again if
		' mvarBuscaChave is still set.
		mvarChaveExiste = False
		mvarRetorno = 0 ' ok
Fim: 
		Exit Sub
TrataErro: 
		'
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		Resume Fim
		'
	End Sub
	
	''' <summary>
	''' Errors raised by MoveNext are reported through Retorno as 2.
	''' </summary>
	Public Sub LeProximo()
		'apenas movimenta para o proximo registro ja carregado
		On Error Resume Next
		' se naum existe recordset
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If '
		'move o ponteiro
		Err.Clear()
		' Err is cleared just before the move, so the check below sees only errors raised by
		' MoveNext.
		mvarDset.MoveNext()
		If Err.Number <> 0 Then
			mvarRetorno = 2
			Exit Sub
		End If
		' verifica se esta no final do arquivo
		If mvarDset.EOF Then
			' At the end of the set the fields keep the last row read and Retorno becomes 1.
			mvarRetorno = 1
			Exit Sub
		Else
			' move os dados
			sMoveDados()
		End If '
	End Sub
	
	'local de trabalho
	Private Sub Class_Initialize_VB6()
	End Sub
	
	Private Sub Class_Terminate_VB6()
		' fechar recordset caso esteja aberto!
		On Error Resume Next
		' Errors are ignored here so that closing an already closed recordset does not interrupt
		' disposal.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If '
		mvarDset = Nothing
	End Sub
	
	Private mvarChaveExiste As Boolean ' controla a existencia do registro
	Private mvarBuscaChave As Boolean ' verifica se o busca chave foi executado
	Private mvarCn As ADODB.Connection ' conexão com o banco de dados
	Private mvarDset As ADODB.Recordset ' conjunto de registros
	Private mvarRetorno As Short ' código do retorno
	Private mvarTotalSet As Boolean ' controla se retornara um conjunto ou todos os registros
	Private mvarOrdemSet As Short ' ordem do set
	Private mvarTipoBanco As Short ' Tipo de Banco de Dados
	''' <summary>
	''' A value of 0 makes a filtered MontaSet also compare the branch number.
	''' </summary>
	Private mvarHablLotSql As Short
	
	Private msllCodEmpresa As String
	Private msllNroFilial As Short
	Private msllCodLotacao As String
	Private msllDescricaoLocal As String
	Private msllNivelHierarquico As Short
	Private msllCodPessoaResp As Integer
	Private msllObservacao As String
	Private mlotLDenominacao As String
	
	Private msllDescricaoLocal1 As String
	Private msllDescricaoLocal2 As String
	Private msllDescricaoLocal3 As String
	
	Public Sub New()
		
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		
		' The value -1 marks the database type as not yet given. Retorno, TotalSet and HablLotSql
		' keep their defaults of 0 or False.
		mvarTipoBanco = - 1
		msllCodEmpresa = ""
		msllCodLotacao = ""
		msllDescricaoLocal = ""
		msllObservacao = ""
		
		mlotLDenominacao = ""
		
		msllDescricaoLocal1 = ""
		msllDescricaoLocal2 = ""
		msllDescricaoLocal3 = ""
		Class_Initialize_VB6()
	End Sub
	Public Sub Dispose() Implements IDisposable.Dispose
		' Disposal only closes and releases the recordset. The connection passed in through BD is
		' left open.
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
