Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
''' <summary>
''' Data-access object for SAU_MEDICO_RESP, which holds one row per company and branch naming the
''' responsible doctor. The key is CodEmpresa plus NroFilial. NomeMedico and NroCRM are read-only
''' because they come from the joined SAU_MEDICO row and are never written here.
''' </summary>
Friend Class oSauMedResp
		Implements IDisposable
	'=========================================================
	' DADOS DA TABELA --> SAU_MEDICO_RESP (Cadastro de Médico na Fichas de Inspeção)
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
	Private msmrCodEmpresa As String
	Private msmrNroFilial As Short
	Private msmrCodMedico As Integer
	' dados tabela assinaturas
	Private msmdNomeMedico As String
	Private msmdNroCRM As String
	
	Public ReadOnly Property NomeMedico() As String
		Get
			NomeMedico = msmdNomeMedico
		End Get
	End Property

	Public Property CodEmpresa() As String
		Get
			CodEmpresa = msmrCodEmpresa
		End Get
		Set(ByVal Value As String)
			If Value <> msmrCodEmpresa Then mvarBuscaChave = False
			msmrCodEmpresa = Value
		End Set
	End Property

	Public ReadOnly Property NroCRM() As String
		Get
			NroCRM = msmdNroCRM
		End Get
	End Property

	Public Property NroFilial() As Short
		Get
			NroFilial = msmrNroFilial
		End Get
		Set(ByVal Value As Short)
			If Value <> msmrNroFilial Then mvarBuscaChave = False
			msmrNroFilial = Value
		End Set
	End Property

	Public Property CodMedico() As Integer
		Get
			CodMedico = msmrCodMedico
		End Get
		Set(ByVal Value As Integer)
			msmrCodMedico = Value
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
	''' Loads the doctor for one branch, or for every branch ordered by branch when TotalSet is
	''' True, and copies the first row into the properties. pEmpExMed filters the doctor table by
	''' its own company code, which need not equal CodEmpresa.
	''' </summary>
	Public Sub MontaSet(ByVal pEmpExMed As String)
		' MontaSet SQL
		'    Tema   :Mostra resultado de Query - Cursor servidor
		'    Retorna: Recordset
		'    Erros  : Propagados
		'    Int.Err: cria class Erro1.cls com CR77Lib.crErro_TrataErros
		Dim sSQL As String
		
		' verifica se existe objeto de conexao
		If mvarCn Is Nothing Then
			VB6Methods.MsgBox6("oSauMedResp:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		' verifica se informou o tipo do banco
		If mvarTipoBanco = - 1 Then
			VB6Methods.MsgBox6("oSauMedResp:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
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
		sSQL = "SELECT * FROM SAU_MEDICO_RESP, SAU_MEDICO"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " smrCodEmpresa ='" & fAspas(msmrCodEmpresa) & "'"
		sSQL = sSQL & " AND smrCodMedico = smdCodMedico"
		sSQL = sSQL & " AND smdCodEmpresa = '" & fAspas(pEmpExMed) & "'"
		' traz apenas a chave passada ou todas
		' as chaves relacionadas
		If Not mvarTotalSet Then
			sSQL = sSQL & " AND smrNroFilial = " & CStr(msmrNroFilial)
		Else
			sSQL = sSQL & " ORDER BY smrNroFilial"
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
	''' Checks whether CodEmpresa plus NroFilial already has a row and caches the answer for Salva.
	''' When TipoBanco is unset it returns False and leaves the cached flags as they were.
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
			VB6Methods.MsgBox6("oSauMedResp:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		On Error GoTo Erro_BuscaChave
		' monta string de SELECT SQL
		sSQL = "SELECT * FROM SAU_MEDICO_RESP"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " smrCodEmpresa ='" & fAspas(msmrCodEmpresa) & "'"
		sSQL = sSQL & " AND smrNroFilial = " & CStr(msmrNroFilial)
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
			VB6Methods.MsgBox6("oSauMedResp:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		On Error GoTo Erro_Salva
		' se a chave ja existe e o cara quer inserir = erro
		If mvarChaveExiste Then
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
			sSQL = "INSERT INTO SAU_MEDICO_RESP("
			sSQL = sSQL & "smrCodEmpresa,"
			sSQL = sSQL & "smrNroFilial,"
			sSQL = sSQL & "smrCodMedico)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "'" & fAspas(msmrCodEmpresa) & "',"
			sSQL = sSQL & CStr(msmrNroFilial) & ","
			sSQL = sSQL & CStr(msmrCodMedico) & ")"
		Else
			' Only the doctor changes. Company and branch are the key and stay in the WHERE
			' clause.
			sSQL = "UPDATE SAU_MEDICO_RESP SET "
			sSQL = sSQL & "smrCodMedico = " & CStr(msmrCodMedico)
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " smrCodEmpresa ='" & fAspas(msmrCodEmpresa) & "'"
			sSQL = sSQL & " AND smrNroFilial = " & CStr(msmrNroFilial)
		End If
		mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdUnspecified)
		mvarChaveExiste = True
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
		If IsDbNull(mvarDset.Fields("smrCodEmpresa").Value) Then
			msmrCodEmpresa = ""
		Else
			msmrCodEmpresa = CStr(mvarDset.Fields("smrCodEmpresa").Value)
		End If
		If IsDbNull(mvarDset.Fields("smrNroFilial").Value) Then
			msmrNroFilial = 0
		Else
			msmrNroFilial = CShort(mvarDset.Fields("smrNroFilial").Value)
		End If
		If IsDbNull(mvarDset.Fields("smrCodMedico").Value) Then
			msmrCodMedico = 0
		Else
			msmrCodMedico = CInt(mvarDset.Fields("smrCodMedico").Value)
		End If
		' These two fields exist only in the joined SAU_MEDICO row, so this routine works only on
		' sets built by MontaSet.
		If IsDbNull(mvarDset.Fields("smdNomeMedico").Value) Then
			msmdNomeMedico = ""
		Else
			msmdNomeMedico = CStr(mvarDset.Fields("smdNomeMedico").Value)
		End If
		If IsDbNull(mvarDset.Fields("smdNroCRM").Value) Then
			msmdNroCRM = ""
		Else
			msmdNroCRM = CStr(mvarDset.Fields("smdNroCRM").Value)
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
		' inicia transacao
		mvarCn.BeginTrans()
		' string sql
		sSQL = "DELETE FROM SAU_MEDICO_RESP"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " smrCodEmpresa ='" & fAspas(msmrCodEmpresa) & "'"
		sSQL = sSQL & " AND smrNroFilial = " & CStr(msmrNroFilial)
		' Deleting a key that has no row is not an error, and Retorno is still 0.
		mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdUnspecified)
		' pode apagar, remove os arquivos
		' string sql
		sSQL = "DELETE FROM SAU_MEDICO_EXAM"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " smeCodEmpresa ='" & fAspas(msmrCodEmpresa) & "'"
		sSQL = sSQL & " AND smeNroFilial = " & CStr(msmrNroFilial)
		mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdUnspecified)
		mvarCn.CommitTrans()
		mvarRetorno = 0
		Exit Sub
Erro_Exclui: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		mvarCn.RollbackTrans()
		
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
		' -1 means TipoBanco was never set. MontaSet and BuscaChave stop with a message until it
		' is.
		mvarTipoBanco = - 1
		msmrCodEmpresa = ""
		msmdNomeMedico = ""
		msmdNroCRM = ""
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
