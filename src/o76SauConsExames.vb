Option Strict Off
Option Explicit On
Imports System.Reflection
Imports VBLibrary.VB6Methods
''' <summary>
''' Reads and writes SAU_CONS_EXAMES rows keyed by company, person, lotacao and cargo, and builds a
''' browsing set of external registrations joined with person, function and history tables. Callers
''' set BDConexao and BDClasse first, then either call MontaSet followed by LeProximo until Retorno
''' is 1, or fill the key properties, call BuscaChave and then Salva. Retorno reports the outcome: 0
''' success, 1 no row or no more rows, 2 error.
''' </summary>
Friend Class o76SauConsExames
	Implements IDisposable
	
	Private Const ctObj As String = "o76SauConsExames"
	
	''' <summary>
	''' Set by BuscaChave: true when a row with the full four-field key exists; Salva uses it to
	''' choose between INSERT and UPDATE.
	''' </summary>
	Private mChaveExiste As Boolean
	''' <summary>
	''' True only after a BuscaChave that reached the end of its query; Salva refuses to run while
	''' it is false.
	''' </summary>
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	''' <summary>
	''' Outcome code read through Retorno: 0 success, 1 empty set or end of set, 2 error. BuscaChave
	''' never changes it.
	''' </summary>
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Holds -1 from the constructor until BDClasse is set; MontaSet and BuscaChave stop with an
	''' error while it is still -1.
	''' </summary>
	Private mTipoBanco As Short
	
	Private mCodEmpresa As String
	Private mCodPessoa As Integer
	Private mCodLotacao As String
	Private mNomeLotacao As String
	Private mCodCargo As String
	Private mNomeCargo As String
	
	''' <summary>
	''' End of the validity window; only when IsDate6 accepts this value do MontaSet and CalcNroRegs
	''' add the date filter, which also uses DtIniVig without checking it.
	''' </summary>
	Public WriteOnly Property DtFimVig() As Object
		Set(ByVal Value As Object)
			mvarDtFimVig = Value
		End Set
	End Property
	
	Public WriteOnly Property DtIniVig() As Object
		Set(ByVal Value As Object)
			mvarDtIniVig = Value
		End Set
	End Property
	
	'-------------------------------------------------------------------------------------------------------
	Private mvarDtIniVig As Object
	Private mvarDtFimVig As Object
	
	''' <summary>
	''' Text is placed as is inside IN LIST (...); an empty or blank value leaves the person-type
	''' filter out.
	''' </summary>
	Public WriteOnly Property ListaTpPessoas() As String
		Set(ByVal Value As String)
			mvarListaTpPessoas = Value
		End Set
	End Property
	
	
	'-------------------------------------------------------------------------------------------------------
	Private mvarListaTpPessoas As String
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa = Value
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
	
	Public Property NomeLotacao() As String
		Get
			NomeLotacao = mNomeLotacao
		End Get
		Set(ByVal Value As String)
			mNomeLotacao = Value
		End Set
	End Property
	
	Public Property CodCargo() As String
		Get
			CodCargo = mCodCargo
		End Get
		Set(ByVal Value As String)
			mCodCargo = Value
		End Set
	End Property
	
	Public Property NomeCargo() As String
		Get
			NomeCargo = mNomeCargo
		End Get
		Set(ByVal Value As String)
			mNomeCargo = Value
		End Set
	End Property
	
	'Property para definir uma nova conexao
	'-------------------------------------------------------------------------------------------------------
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			' mCnx ends up referring to the connection passed in Value; setting the property also
			' turns mTotalSet on.
			mCnx = New ADODB.Connection
			mCnx = Value
			mTotalSet = True
		End Set
	End Property
	
	'Property Get para acessar o retorno
	'-------------------------------------------------------------------------------------------------------
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property
	
	'Property Let para forçar o total set (posicionar no primeiro registro), automatico como default = true
	'-------------------------------------------------------------------------------------------------------
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	
	'Property Set para definir o tipo de banco: 0 - Access,  1-Sql Server
	'-------------------------------------------------------------------------------------------------------
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	'Property Set para definar a ordem de geração do set (default do banco)
	''0-ordem da tabela 1- ordem decrescente de chaves
	'-------------------------------------------------------------------------------------------------------
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	'Monta o set de dados a partir dos parâmetros passados
	'------------------------------------------------------------------------------------
	Public Sub MontaSet()
		' Any runtime error jumps to Trata_Erro, which reports it and leaves Retorno at 2.
		On Error GoTo Trata_Erro
		
		
		Dim comandoSQL As String
		Dim dbEfetuaConsulta As Boolean
		Dim consultaSQLObj As CRSql80.CRSql
		
		comandoSQL = ""
		
		'definicao da conexao
		If mCnx Is Nothing Then
			' Stops before the previous set is touched, so an earlier set stays as it was.
			oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		'definicao do tipo de banco
		If mTipoBanco = - 1 Then
			oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		'efetua a consulta a tabela
		
		If Not mDset Is Nothing Then
			' An open set from an earlier call is closed before it is replaced, so repeated
			' MontaSet calls leave no recordset open.
			If mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		End If
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		' The two LEFT JOINs keep a person who has no lotacao or salary-history row; those columns
		' come back NULL and sMoveDados falls back to pfuCodLotacao and pffCodCargo. Each of the
		' five opening parentheses is closed after one join.
		comandoSQL = "SELECT  ME.mteCodEmpresa, ME.mteNroFilial, ME.mteCodPessoa, HL.hltCodLotacao,"
		comandoSQL = comandoSQL & " PFU.pfuCodLotacao, HS.CodCargo, PFF.pffCodCargo FROM ((((("
		comandoSQL = comandoSQL & " MATRICULA_EXTERNA ME INNER JOIN PESSOA_PESS PES ON "
		comandoSQL = comandoSQL & " ME.mteCodPessoa=PES.pesCodPessoa)"
		comandoSQL = comandoSQL & " INNER JOIN PESSOA_FUNC PFU"
		comandoSQL = comandoSQL & " ON ME.mteCodPessoa=PFU.pfuCodPessoa)"
		comandoSQL = comandoSQL & " INNER JOIN PESSOA_FIS_FUNC PFF"
		comandoSQL = comandoSQL & " ON ME.mteCodPessoa=PFF.pffCodPessoa)"
		comandoSQL = comandoSQL & " LEFT JOIN HIST_LOTACAO HL"
		comandoSQL = comandoSQL & " ON ME.mteCodPessoa=HL.hltCodPessoa NULL)"
		comandoSQL = comandoSQL & " LEFT JOIN RGL_HISTORICO_SALARIAL HS"
		comandoSQL = comandoSQL & " ON ME.mteCodPessoa=HS.CodPessoa NULL)"
		comandoSQL = comandoSQL & " WHERE "
		
		' $[...] marks a string value and % a numeric one in the command notation that CR_Traduz
		' turns into the SQL of the connected database.
		comandoSQL = comandoSQL & " ME.mteCodEmpresa=$[" & mCodEmpresa & "]"
		
		If Trim(mvarListaTpPessoas) <> "" Then
			comandoSQL = comandoSQL & " AND PES.pesTipoPessoa  IN LIST (" & mvarListaTpPessoas & ")"
		End If
		
		' For each history table a row passes only if its date lies between DtIniVig and DtFimVig
		' inclusive, or if the left join found no row, so the IS NULL branch keeps people without
		' history.
		If IsDate6((mvarDtFimVig)) Then
			comandoSQL = comandoSQL & " AND ((HL.hltDataEntrada <= @" & mvarDtFimVig & "AND HL.hltDataEntrada >= @" & mvarDtIniVig & ")"
			comandoSQL = comandoSQL & " OR HL.hltDataEntrada IS NULL)"
			comandoSQL = comandoSQL & " AND ((HS.DataAlteracao <= @" & mvarDtFimVig & "AND HS.DataAlteracao >= @" & mvarDtIniVig & ")"
			comandoSQL = comandoSQL & " OR HS.DataAlteracao IS NULL)"
		End If
		
		comandoSQL = comandoSQL & " ORDER BY ME.mteCodEmpresa, ME.mteNroFilial, ME.mteNomeExtenso ASC"
		
		
		consultaSQLObj = CR77Lib.oSQL
		' On success CR_SQLGerado holds the translated text that is executed; on failure
		' CR_MsgErro explains why and nothing runs.
		dbEfetuaConsulta = consultaSQLObj.CR_Traduz(comandoSQL, False)
		
		If dbEfetuaConsulta = True Then
			
			' The recordset returned by Execute replaces the empty one created above and becomes
			' the set LeProximo walks.
			mDset = mCnx.Execute(consultaSQLObj.CR_SQLGerado, Missing.Value, 0)
		Else
			oErr.CR_ExibeErros(1019, consultaSQLObj.CR_MsgErro & Chr(13) & Chr(10) & consultaSQLObj.CR_SQLGerado, 16, "Método: MontaSet", 0)
			mRetorno = 2
			Exit Sub
		End If
		
		consultaSQLObj = Nothing
		
		'testando chave existente
		If mDset.EOF Then
			mRetorno = 1
		Else
			Call sMoveDados()
		End If
		
		Exit Sub
Trata_Erro: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		Exit Sub
		
	End Sub
	
	'Faz a busca de uma chave
	'------------------------------------------------------------------------------------
	Public Function BuscaChave() As Boolean
		' Returns True only when a SAU_CONS_EXAMES row matches company, person, lotacao and cargo
		' together. The result is also kept in mChaveExiste, and mBuscaChave is set for Salva.
		On Error GoTo Trata_Erro
		
		Dim dbEfetuaConsulta As Boolean
		Dim chSet As ADODB.Recordset
		Dim comandoSQL As String
		Dim consultaSQLObj As CRSql80.CRSql
		
		comandoSQL = ""
		
		'teste buscachave
		mBuscaChave = False
		BuscaChave = False
		
		
		'definicao da conexao
		If mCnx Is Nothing Then
			oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		'definicao do tipo de banco
		If mTipoBanco = - 1 Then
			oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		
		comandoSQL = "SELECT * FROM SAU_CONS_EXAMES"
		comandoSQL = comandoSQL & " WHERE "
		
		'chave completa
		comandoSQL = comandoSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		
		' CodPessoa is sent as a numeric literal; for example, 123 becomes "%123".
		comandoSQL = comandoSQL & " AND CodPessoa = %" & CStr(mCodPessoa)
		
		comandoSQL = comandoSQL & " AND CodLotacao =$[" & mCodLotacao & "]"
		
		comandoSQL = comandoSQL & " AND CodCargo =$[" & mCodCargo & "]"
		
		consultaSQLObj = CR77Lib.oSQL
		dbEfetuaConsulta = consultaSQLObj.CR_Traduz(comandoSQL, False)
		
		If dbEfetuaConsulta = True Then
			
			chSet = mCnx.Execute(consultaSQLObj.CR_SQLGerado, Missing.Value, 0)
		Else
			oErr.CR_ExibeErros(1019, consultaSQLObj.CR_MsgErro & Chr(13) & Chr(10) & consultaSQLObj.CR_SQLGerado, 16, "Método: BuscaChave", 0)
			' Jumping past the flag assignment keeps mBuscaChave False, so a failed translation
			' also blocks Salva.
			GoTo Trata_Saida
		End If
		
		consultaSQLObj = Nothing
		
		'testando chave existente
		If chSet.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		mBuscaChave = True
		
' Reached on success, after a translation failure and through Resume from the error handler, so
' the key-check set is always released.
Trata_Saida: 
		'fechando o SET
		If Not chSet Is Nothing Then
			If chSet.State = ADODB.ObjectStateEnum.adStateOpen Then chSet.Close()
		End If
		chSet = Nothing
		
		Exit Function
Trata_Erro: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		' Resume clears the error state and runs the cleanup code, so the function returns False.
		Resume Trata_Saida
		
	End Function
	
	
	
	'faz a gravacao da tabela
	'------------------------------------------------------------------------------------
	Public Sub Salva(ByVal pModo As Short)
		' pModo 1 asks for an insert and any other value for an update. With no key and pModo 1 it
		' inserts. With no key and another mode it fails with 45. With an existing key and pModo 1
		' it fails with 15. With an existing key and another mode it updates. Each failure leaves
		' Retorno 2.
		On Error GoTo Trata_Erro
		
		Dim comandoSQL As String
		Dim dbEfetuaConsulta As Boolean
		Dim pNovo As Short
		Dim consultaSQLObj As CRSql80.CRSql
		
		comandoSQL = ""
		
		'teste chave
		If mBuscaChave = False Then
			oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		Else
			If mChaveExiste = False Then
				If pModo = 1 Then
					pNovo = 1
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
					pNovo = 0
				End If
			End If
		End If
		
' Target of the retry in the error handler: the command is rebuilt from the current property
' values with the pNovo already chosen.
Monta_Comando: 
		If pNovo = 1 Then
			
			comandoSQL = "INSERT INTO SAU_CONS_EXAMES("
			comandoSQL = comandoSQL & "CodEmpresa,"
			comandoSQL = comandoSQL & "CodPessoa,"
			comandoSQL = comandoSQL & "CodLotacao,"
			comandoSQL = comandoSQL & "NomeLotacao,"
			comandoSQL = comandoSQL & "CodCargo,"
			comandoSQL = comandoSQL & "NomeCargo)"
			comandoSQL = comandoSQL & " VALUES ("
			
			comandoSQL = comandoSQL & "$[" & mCodEmpresa & "],"
			comandoSQL = comandoSQL & "%" & CStr(mCodPessoa) & ","
			comandoSQL = comandoSQL & "$[" & mCodLotacao & "],"
			comandoSQL = comandoSQL & "$[" & mNomeLotacao & "],"
			comandoSQL = comandoSQL & "$[" & mCodCargo & "],"
			comandoSQL = comandoSQL & "$[" & mNomeCargo & "])"
			
		Else
			
			' The WHERE uses only CodEmpresa and CodPessoa, so the new lotacao and cargo values go
			' to every row of that company and person.
			comandoSQL = "UPDATE SAU_CONS_EXAMES SET "
			
			comandoSQL = comandoSQL & "CodLotacao =$[" & mCodLotacao & "],"
			comandoSQL = comandoSQL & "NomeLotacao =$[" & mNomeLotacao & "],"
			comandoSQL = comandoSQL & "CodCargo =$[" & mCodCargo & "],"
			comandoSQL = comandoSQL & "NomeCargo =$[" & mNomeCargo & "]"
			
			comandoSQL = comandoSQL & " WHERE "
			
			'chave completa
			comandoSQL = comandoSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
			
			comandoSQL = comandoSQL & " AND CodPessoa = %" & CStr(mCodPessoa)
			
		End If
		
		
		consultaSQLObj = CR77Lib.oSQL
		dbEfetuaConsulta = consultaSQLObj.CR_Traduz(comandoSQL, False)
		
		If dbEfetuaConsulta = True Then
			
			' The command returns no rows, so the result of Execute is not kept.
			mCnx.Execute(consultaSQLObj.CR_SQLGerado, Missing.Value, - 1)
		Else
			oErr.CR_ExibeErros(1019, consultaSQLObj.CR_MsgErro & Chr(13) & Chr(10) & consultaSQLObj.CR_SQLGerado, 16, "Método: Salva", 0)
			mRetorno = 2
			Exit Sub
		End If
		
		consultaSQLObj = Nothing
		
		' Retorno is 0 only after Execute returned without raising an error.
		mRetorno = 0
		
		Exit Sub
Trata_Erro: 
		' If CR_ExibeErros returns 4, the command is built and executed again from Monta_Comando.
		' Any other answer ends the call with Retorno 2.
		Select Case oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
			Case 4
				Resume Monta_Comando
		End Select
		mRetorno = 2
		Resume Trata_Saida
		
' Empty label that gives Resume a target; reaching it simply ends the sub.
Trata_Saida: 
	End Sub
	
	'move os dados do set para as variáveis internas
	'------------------------------------------------------------------------------------
	Private Sub sMoveDados()
		' Copies the current row of mDset into the key properties and NroFilial. NomeLotacao and
		' NomeCargo are not loaded, so they keep whatever value they had.
		On Error GoTo Trata_Erro
		
		'testando set vazio
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		'verificando chave de acesso
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		' NULL columns become "" for text fields and 0 for numeric ones, so the properties never
		' hold DBNull.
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
		
		' Prefers the lotacao from the history join and otherwise uses the current pfuCodLotacao.
		' The "" & prefix turns a NULL into "". For example, if hltCodLotacao is NULL and
		' pfuCodLotacao is "A1", the result is "A1"; if both are NULL, it is "".
		If IsDBNull(mDset.Fields("hltCodLotacao").Value) Then
			mCodLotacao = "" & mDset.Fields("pfuCodLotacao").Value
		Else
			mCodLotacao = mDset.Fields("hltCodLotacao").Value
		End If
		
		' Same fallback for cargo: salary-history CodCargo first, then pffCodCargo.
		If IsDBNull(mDset.Fields("CodCargo").Value) Then
			mCodCargo = "" & mDset.Fields("pffCodCargo").Value
		Else
			mCodCargo = mDset.Fields("CodCargo").Value
		End If
		
		mRetorno = 0
		Exit Sub
Trata_Erro: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		Exit Sub
		
	End Sub
	
	'Retona o número de resgistros do set
	'--------------------------------------------------------------------------
	Public Function CalcNroRegs() As Integer
		' Counts the rows MontaSet would return, using the same FROM and WHERE text without ORDER
		' BY. A change to either query must be copied to the other or the count will not match.
		' Returns 0 on error or when there are no rows.
		On Error GoTo Trata_Erro
		
		Dim consultaSQLObj As CRSql80.CRSql
		Dim NroSet As ADODB.Recordset
		Dim comandoSQL As String
		comandoSQL = "SELECT  COUNT(*) AS C"
		CalcNroRegs = 0
		
		comandoSQL = comandoSQL & " FROM ((((("
		comandoSQL = comandoSQL & " MATRICULA_EXTERNA ME INNER JOIN PESSOA_PESS PES ON "
		comandoSQL = comandoSQL & " ME.mteCodPessoa=PES.pesCodPessoa)"
		comandoSQL = comandoSQL & " INNER JOIN PESSOA_FUNC PFU"
		comandoSQL = comandoSQL & " ON ME.mteCodPessoa=PFU.pfuCodPessoa)"
		comandoSQL = comandoSQL & " INNER JOIN PESSOA_FIS_FUNC PFF"
		comandoSQL = comandoSQL & " ON ME.mteCodPessoa=PFF.pffCodPessoa)"
		comandoSQL = comandoSQL & " LEFT JOIN HIST_LOTACAO HL"
		comandoSQL = comandoSQL & " ON ME.mteCodPessoa=HL.hltCodPessoa NULL)"
		comandoSQL = comandoSQL & " LEFT JOIN RGL_HISTORICO_SALARIAL HS"
		comandoSQL = comandoSQL & " ON ME.mteCodPessoa=HS.CodPessoa NULL)"
		comandoSQL = comandoSQL & " WHERE "
		
		comandoSQL = comandoSQL & " ME.mteCodEmpresa=$[" & mCodEmpresa & "]"
		
		If Trim(mvarListaTpPessoas) <> "" Then
			comandoSQL = comandoSQL & " AND PES.pesTipoPessoa  IN LIST (" & mvarListaTpPessoas & ")"
		End If
		
		If IsDate6((mvarDtFimVig)) Then
			comandoSQL = comandoSQL & " AND ((HL.hltDataEntrada <= @" & mvarDtFimVig & "AND HL.hltDataEntrada >= @" & mvarDtIniVig & ")"
			comandoSQL = comandoSQL & " OR HL.hltDataEntrada IS NULL)"
			comandoSQL = comandoSQL & " AND ((HS.DataAlteracao <= @" & mvarDtFimVig & "AND HS.DataAlteracao >= @" & mvarDtIniVig & ")"
			comandoSQL = comandoSQL & " OR HS.DataAlteracao IS NULL)"
		End If
		
		consultaSQLObj = CR77Lib.oSQL
		If consultaSQLObj.CR_Traduz(comandoSQL, False) = True Then
			NroSet = mCnx.Execute(consultaSQLObj.CR_SQLGerado, Missing.Value, 0)
		Else
			oErr.CR_ExibeErros(1019, consultaSQLObj.CR_MsgErro & Chr(13) & Chr(10) & consultaSQLObj.CR_SQLGerado, 16, "Função: CalcNroRegs", 0)
			mRetorno = 2
			GoTo Trata_Saida
		End If
		
		consultaSQLObj = Nothing
		
		If NroSet.EOF = False Then
			' Concatenating onto 0 makes a string that converts back to Integer: a count of 42
			' gives "042", which becomes 42, and a NULL gives "0", which becomes 0.
			CalcNroRegs = 0 & NroSet.Fields("c").Value
		End If
		
Trata_Saida: 
		If Not NroSet Is Nothing Then
			If NroSet.State = ADODB.ObjectStateEnum.adStateOpen Then NroSet.Close()
		End If
		NroSet = Nothing
		
		Exit Function
Trata_Erro: 
		' This path reports through CR_TrataErros, returns 0 and leaves Retorno unchanged.
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: CalcNroRegs")
		CalcNroRegs = 0
		Resume Trata_Saida
		
	End Function
	
	'property PARA ACESSO O VALOR DA CHAVE NroFilial
	'--------------------------------------------------------------------------
	Private mNroFilial As Short
	''' <summary>
	''' Filled only by sMoveDados from mteNroFilial; there is no setter.
	''' </summary>
	Public ReadOnly Property NroFilial() As Short
		Get
			NroFilial = mNroFilial
		End Get
	End Property
	
	'Exclui os registros da empresa da tabela SAU_CONS_EXAMES
	'-------------------------------------------------------------------------------------------------------
	Public Sub Exclui()
		' Deletes every SAU_CONS_EXAMES row of CodEmpresa, whatever the person, lotacao or cargo.
		' Retorno is 0 on success and 2 on a translation or runtime failure.
		On Error GoTo Trata_Erro
		
		Dim dbEfetuaConsulta As Boolean
		Dim comandoSQL As String
		Dim consultaSQLObj As CRSql80.CRSql
		
		comandoSQL = "DELETE FROM SAU_CONS_EXAMES"
		comandoSQL = comandoSQL & " WHERE "
		
		comandoSQL = comandoSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		
		
		consultaSQLObj = CR77Lib.oSQL
		dbEfetuaConsulta = consultaSQLObj.CR_Traduz(comandoSQL, False)
		
		If dbEfetuaConsulta = True Then
			mCnx.Execute(consultaSQLObj.CR_SQLGerado, Missing.Value, - 1)
		Else
			oErr.CR_ExibeErros(1019, consultaSQLObj.CR_MsgErro & Chr(13) & Chr(10) & consultaSQLObj.CR_SQLGerado, 16, "Método: Exclui", 0)
			mRetorno = 2
			Exit Sub
		End If
		
		consultaSQLObj = Nothing
		
		mRetorno = 0
		
		Exit Sub
Trata_Erro: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		Exit Sub
	End Sub
	
	'le do proximo registro do set
	'------------------------------------------------------------------------------------
	Public Sub LeProximo()
		' Errors from MoveNext or EOF are ignored here. Retorno becomes 1 when there is no set or
		' the end is reached; otherwise sMoveDados sets it to 0 or 2.
		On Error Resume Next
		
		'testando set vazio
		If mDset Is Nothing Then
			mRetorno = 1
		Else
			Call mDset.MoveNext()
			
			'verificando eof
			If mDset.EOF Then
				mRetorno = 1
			Else
				Call sMoveDados()
			End If
		End If
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Resume Next lets cleanup go on when mDset is Nothing or already closed. The connection
	''' reference is only dropped, not closed, because it belongs to the caller.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		mDset.Close()
		
		'fechando o SET
		mDset = Nothing
		
		'fechando a conexão
		mCnx = Nothing
	End Sub
	
	''' <summary>
	''' Sets the starting state. mTipoBanco -1 forces BDClasse to be set before MontaSet or
	''' BuscaChave, and both key flags are False, so Salva needs a BuscaChave first.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDset = Nothing
		mTipoBanco =  - 1 'sem banco de dados definido!
		mCodEmpresa = ""
		mCodLotacao = ""
		mNomeLotacao = ""
		mCodCargo = ""
		mNomeCargo = ""
		
		mvarListaTpPessoas = ""
		Class_Initialize_VB6()
	End Sub
	
#Region "IDisposable Support"
    ' Código adicionado por Visual Basic para implementar corretamente o padrão Descartável.
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Não altere esse código. Coloque o código de limpeza no Dispose(ByVal disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ' IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Both Dispose() and the protected overload run the same cleanup, whatever the value of
        ' disposing.
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
