Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
''' <summary>
''' Data-access object for the SAU_MEDICAMENTO catalogue, keyed by CodEmpresa plus CodMedicamento.
''' NomeTipoMedicamento and NomeQtdeMedicamento are read-only names looked up in TPMEDICA and TPQTDE
''' by the type and unit codes.
''' </summary>
Friend Class oSauMedicam
		Implements IDisposable
	'=========================================================
	' Medicamentos
	'=========================================================
	' objeto de conexao ao banco (ADO)
	Private mvarCn As ADODB.Connection
	' objeto record_set ado
	Private mvarDset As ADODB.Recordset
	' variavel de retorno 0=conectado;1=registro inexistente;
	'2=erro de conexao;
	Private mvarRetorno As Short
	' variaveis internas
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' Only a BuscaChave that runs without error sets this to True. Salva refuses to run while it
	''' is False.
	''' </summary>
	Private mvarBuscaChave As Boolean
	' define se o montaset busca todos registros ou apenas
	' um
	Private mvarTotalSet As Boolean
	' define a ordenacao do set
	Private mvarOrdemSet As Short
	' tipo do banco de dados utilizado
	Private mvarTipoBanco As Short
	' dados deste objeto
	Private mmdcCodEmpresa As String
	Private mmdcCodMedicamento As Integer
	Private mmdcDenomMedicamento As String
	Private mmdcTipoMedicamento As String
	Private mmdcTipoQuantidade As String
	' Tabelas Agregadas
	Private mmdcNomeTipoMedicamento As String
	Private mmdcNomeQtdeMedicamento As String
	
	''' <summary>
	''' Returns the next medication code for CodEmpresa, which is the highest existing code plus one
	''' (41 gives 42). It returns 1 when the company has no rows, because Max is then NULL. It
	''' returns -1 on error and 0 when TipoBanco is unset.
	''' </summary>
	Public Function ProximoRegistro() As Short
		Dim RdoTab As ADODB.Recordset
		'BuscaChave SQL
		'    Tema   :Mostra resultado de Query - Cursor servidor
		'    Retorna: Logico
		'    Erros  : Propagados
		'    Int.Err: cria class Erro1.cls com CR77Lib.crErro_TrataErros
		Dim sSQL As String
		
		' verifica se existe objeto de conexao
		If mvarTipoBanco = - 1 Then
			VB6Methods.MsgBox6("oSauMedicam:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: ProximoRegistro")
			Exit Function
		End If
		On Error GoTo Erro_ProximoRegistro
		' monta string de SELECT SQL
		'Tabela marcada para leitura
		sSQL = "SELECT Max(mdcCodMedicamento) as M "
		sSQL = sSQL & " FROM SAU_MEDICAMENTO"
		sSQL = sSQL & " WHERE mdcCodEmpresa = '" & fAspas(mmdcCodEmpresa) & "'"
		' executa comando SQL passado
		RdoTab = mvarCn.Execute(sSQL, , 0)
		' No code is reserved here. A code counts as taken only once Salva inserts it, and from
		' then on BuscaChave reports it as existing.
		If RdoTab.EOF Then
			ProximoRegistro = 1
		Else
			If IsDbNull(RdoTab.Fields("M").Value) Then
				ProximoRegistro = 1
			Else
				' The result is a Short, so a maximum of 32767 cannot be incremented. That case
				' ends in the error path and returns -1.
				ProximoRegistro = RdoTab.Fields("M").Value + 1
			End If
		End If
Fechando: 
		If Not (RdoTab Is Nothing) Then
			RdoTab.Close()
		End If
		RdoTab = Nothing
		Exit Function
Erro_ProximoRegistro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ProximoRegistro")
		ProximoRegistro = - 1
		Resume Fechando
	End Function
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mmdcCodEmpresa
		End Get
		Set(ByVal Value As String)
			mmdcCodEmpresa = Value
		End Set
	End Property

	Public Property CodMedicamento() As Integer
		Get
			CodMedicamento = mmdcCodMedicamento
		End Get
		Set(ByVal Value As Integer)
			mmdcCodMedicamento = Value
		End Set
	End Property

	Public Property DenomMedicamento() As String
		Get
			DenomMedicamento = mmdcDenomMedicamento
		End Get
		Set(ByVal Value As String)
			mmdcDenomMedicamento = Value
		End Set
	End Property

	Public ReadOnly Property NomeTipoMedicamento() As String
		Get
			NomeTipoMedicamento = mmdcNomeTipoMedicamento
		End Get
	End Property

	Public ReadOnly Property NomeQtdeMedicamento() As String
		Get
			NomeQtdeMedicamento = mmdcNomeQtdeMedicamento
		End Get
	End Property

	Public Property TipoMedicamento() As String
		Get
			TipoMedicamento = mmdcTipoMedicamento
		End Get
		Set(ByVal Value As String)
			mmdcTipoMedicamento = Value
		End Set
	End Property

	Public Property TipoQuantidade() As String
		Get
			TipoQuantidade = mmdcTipoQuantidade
		End Get
		Set(ByVal Value As String)
			mmdcTipoQuantidade = Value
		End Set
	End Property
	
	' PROPRIEDADES PUBLICAS DA CLASSE
	Public Property BD() As ADODB.Connection
		Get
			' retorna valor da propriedade
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			' atribui objeto de conexao
			mvarCn = Value
			'seta a propriedade c/ true pois novo banco = reiniciar
			mvarTotalSet = True
		End Set
	End Property
	
	''' <summary>
	''' 0 = success, 1 = no row or end of set, 2 = error or missing connection or setup, 15 = insert
	''' refused because the key exists, 45 = update refused because the key is missing.
	''' </summary>
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			' define se carrega todos registros das tabelas
			' associadas ou apenas registros com chaves iguais
			mvarTotalSet = Value
		End Set
	End Property
	
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			' atribui o tipo de banco a variavel interna
			mvarTipoBanco = Value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			' seta a ordem do set
			mvarOrdemSet = Value
		End Set
	End Property
	
	''' <summary>
	''' Loads one medication, or the whole catalogue of CodEmpresa ordered by code when TotalSet is
	''' True, together with the names of its type and unit. The first row is copied into the
	''' properties.
	''' </summary>
	Public Sub MontaSet()
		' MontaSet SQL
		'    Tema   :Mostra resultado de Query - Cursor servidor
		'    Retorna: Recordset
		'    Erros  : Propagados
		'    Int.Err: cria class Erro1.cls com CR77Lib.crErro_TrataErros
		Dim sSQL As String
		
		' verifica se existe objeto de conexao
		If mvarCn Is Nothing Then
			VB6Methods.MsgBox6("oSauMedicam:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		' verifica se informou o tipo do banco
		If mvarTipoBanco = - 1 Then
			VB6Methods.MsgBox6("oSauMedicam:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		On Error GoTo Erro_MontaSet
		' The previous set is closed first, so each object keeps one open cursor. LeProximo
		' continues from whatever set this call assigns.
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		' monta string de SELECT SQL
		sSQL = "SELECT SAU_MEDICAMENTO.*, TPMEDICA.cadDenominacao as TPM,"
		sSQL = sSQL & " TPQTDE.cadDenominacao as TPQ"
		sSQL = sSQL & " FROM SAU_MEDICAMENTO, TPMEDICA, TPQTDE"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " mdcCodEmpresa ='" & fAspas(mmdcCodEmpresa) & "'"
		' These are inner joins. A medication whose type or unit code has no match in TPMEDICA or
		' TPQTDE is left out here, while BuscaChave, which reads SAU_MEDICAMENTO alone, still
		' finds it.
		sSQL = sSQL & " AND mdcTipoMedicamento = TPMEDICA.cadCodDetAssunto"
		sSQL = sSQL & " AND mdcTipoQuantidade = TPQTDE.cadCodDetAssunto"
		' traz apenas a chave passada ou todas
		' as chaves relacionadas
		If Not mvarTotalSet Then
			sSQL = sSQL & " AND mdcCodMedicamento = " & CStr(mmdcCodMedicamento)
		Else
			sSQL = sSQL & " ORDER BY mdcCodMedicamento"
		End If
		' executa comando SQL passado
		mvarDset = mvarCn.Execute(sSQL, , 0)
		' An empty result leaves the properties holding their previous values.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		' AQUI DEVE-SE MOVER OS DADOS PARA AS PROPRIEDADES
		Call sMoveDados()
		Exit Sub
Erro_MontaSet: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Checks whether CodEmpresa plus CodMedicamento already has a row and caches the answer for
	''' Salva. When TipoBanco is unset it returns False and leaves the cached flags as they were.
	''' </summary>
	Public Function BuscaChave() As Boolean
		Dim RdoTab As ADODB.Recordset
		'BuscaChave SQL
		'    Tema   :Mostra resultado de Query - Cursor servidor
		'    Retorna: Logico
		'    Erros  : Propagados
		'    Int.Err: cria class Erro1.cls com CR77Lib.crErro_TrataErros
		Dim sSQL As String
		
		' verifica se existe objeto de conexao
		If mvarTipoBanco = - 1 Then
			VB6Methods.MsgBox6("oSauMedicam:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		On Error GoTo Erro_BuscaChave
		' monta string de SELECT SQL
		sSQL = "SELECT * FROM SAU_MEDICAMENTO"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " mdcCodEmpresa ='" & fAspas(mmdcCodEmpresa) & "'"
		sSQL = sSQL & " AND mdcCodMedicamento = " & CStr(mmdcCodMedicamento)
		' executa comando SQL passado
		RdoTab = mvarCn.Execute(sSQL, , 0)
		If RdoTab.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		mvarBuscaChave = True
Fechando: 
		If Not (RdoTab Is Nothing) Then
			RdoTab.Close()
		End If
		RdoTab = Nothing
		Exit Function
Erro_BuscaChave: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume Fechando
	End Function
	
	Public Sub Salva(ByVal pModo As Short)
		'Salva SQL
		'    Tema   :Modifica/Inclui dados em tabelas
		'    Retorna: Nada
		'    Erros  : Propagados
		'    Int.Err: cria class Erro1.cls com CR77Lib.crErro_TrataErros
		Dim sSQL As String
		Dim lInsere As Short ' 0 = modificacao; 1 = inclusao
		
		' verifica se o usuario fez a conferencia de chaves
		If Not mvarBuscaChave Then
			VB6Methods.MsgBox6("oSauMedicam:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		On Error GoTo Erro_Salva
		' se a chave ja existe e o cara quer inserir = erro
		If mvarChaveExiste Then
			' pModo 1 means insert, and any other value means update.
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				' modificacao
				lInsere = 0
			End If
		Else
			If pModo = 1 Then
				' inclusao
				lInsere = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		End If
		If lInsere = 1 Then
			sSQL = "INSERT INTO SAU_MEDICAMENTO("
			sSQL = sSQL & "mdcCodEmpresa,"
			sSQL = sSQL & "mdcCodMedicamento,"
			sSQL = sSQL & "mdcDenomMedicamento,"
			sSQL = sSQL & "mdcTipoMedicamento,"
			sSQL = sSQL & "mdcTipoQuantidade)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "'" & fAspas(mmdcCodEmpresa) & "',"
			sSQL = sSQL & CStr(mmdcCodMedicamento) & ","
			sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mmdcDenomMedicamento) & "',"
			sSQL = sSQL & "'" & fAspas(mmdcTipoMedicamento) & "',"
			sSQL = sSQL & "'" & fAspas(mmdcTipoQuantidade) & "')"
		Else
			' Company and code are the key and stay in the WHERE clause, while name, type and unit
			' are rewritten.
			sSQL = "UPDATE SAU_MEDICAMENTO SET "
			sSQL = sSQL & "mdcDenomMedicamento ='" & CR77Lib.oLib.CR_fCheckTexto(mmdcDenomMedicamento) & "',"
			sSQL = sSQL & "mdcTipoMedicamento ='" & fAspas(mmdcTipoMedicamento) & "',"
			sSQL = sSQL & "mdcTipoQuantidade ='" & fAspas(mmdcTipoQuantidade) & "'"
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " mdcCodEmpresa ='" & fAspas(mmdcCodEmpresa) & "'"
			sSQL = sSQL & " AND mdcCodMedicamento = " & CStr(mmdcCodMedicamento)
		End If
		mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdUnspecified)
		mvarRetorno = 0
Saida_Salva: 
		Exit Sub
Erro_Salva: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume Saida_Salva
	End Sub
	
	Private Sub sMoveDados()
		' rotina que move os dados do recordset para
		' as propriedades
		On Error GoTo Erro_sMoveDados
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		' dados da temp
		If IsDbNull(mvarDset.Fields("mdcCodEmpresa").Value) Then
			mmdcCodEmpresa = ""
		Else
			mmdcCodEmpresa = mvarDset.Fields("mdcCodEmpresa").Value
		End If
		If IsDbNull(mvarDset.Fields("mdcCodMedicamento").Value) Then
			mmdcCodMedicamento = 0
		Else
			mmdcCodMedicamento = mvarDset.Fields("mdcCodMedicamento").Value
		End If
		If IsDbNull(mvarDset.Fields("mdcDenomMedicamento").Value) Then
			mmdcDenomMedicamento = ""
		Else
			mmdcDenomMedicamento = mvarDset.Fields("mdcDenomMedicamento").Value
		End If
		If IsDbNull(mvarDset.Fields("mdcTipoMedicamento").Value) Then
			mmdcTipoMedicamento = ""
		Else
			mmdcTipoMedicamento = mvarDset.Fields("mdcTipoMedicamento").Value
		End If
		If IsDbNull(mvarDset.Fields("mdcTipoQuantidade").Value) Then
			mmdcTipoQuantidade = ""
		Else
			mmdcTipoQuantidade = mvarDset.Fields("mdcTipoQuantidade").Value
		End If
		' dados da tabelas agregadas
		If IsDbNull(mvarDset.Fields("TPM").Value) Then
			mmdcNomeTipoMedicamento = ""
		Else
			mmdcNomeTipoMedicamento = CStr(mvarDset.Fields("TPM").Value)
		End If
		If IsDbNull(mvarDset.Fields("TPQ").Value) Then
			mmdcNomeQtdeMedicamento = ""
		Else
			mmdcNomeQtdeMedicamento = CStr(mvarDset.Fields("TPQ").Value)
		End If
		
		mvarRetorno = 0
		Exit Sub
Erro_sMoveDados: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		Exit Sub
	End Sub
	
	Public Sub Exclui()
		' excluir
		Dim sSQL As String
		
		On Error GoTo Erro_Exclui
		' string sql
		sSQL = "DELETE FROM SAU_MEDICAMENTO"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " mdcCodEmpresa ='" & fAspas(mmdcCodEmpresa) & "'"
		sSQL = sSQL & " AND mdcCodMedicamento = " & CStr(mmdcCodMedicamento)
		mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdUnspecified)
		mvarRetorno = 0
		Exit Sub
Erro_Exclui: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Advances before reading because MontaSet already loaded the first row. To loop, call
	''' MontaSet, then call LeProximo until Retorno is 1. On Error Resume Next swallows any error
	''' raised here.
	''' </summary>
	Public Sub LeProximo()
		'Le proximo -->procedimento que traz o proximo registro em relacao
		'a posicao atual.
		'UTILIZAR O  .MoveFirst ,se necessario.
		On Error Resume Next
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		Else
			Call sMoveDados()
		End If
	End Sub
	
	' duplica apostrofos para uso em literais SQL
	Private Function fAspas(ByVal pTexto As String) As String
		' Example: D'Avila becomes D''Avila, which the database reads back with a single
		' apostrophe.
		fAspas = Replace(pTexto, "'", "''")
	End Function
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Only the recordset is closed. The connection given through BD is left open for its owner.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		' encerra objeto
		On Error Resume Next
		
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	
	Public Sub New()
		MyBase.New()
		' inicia variaveis - ou assume valores padrao
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		' -1 means TipoBanco was never set. MontaSet, BuscaChave and ProximoRegistro stop with a
		' message until it is.
		mvarTipoBanco = - 1
		mmdcCodEmpresa = ""
		mmdcDenomMedicamento = ""
		mmdcTipoMedicamento = ""
		mmdcTipoQuantidade = ""
		mmdcNomeTipoMedicamento = ""
		mmdcNomeQtdeMedicamento = ""
		Class_Initialize_VB6()
	End Sub
	
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
