' Reads and writes rows of SAU_EXAME_INDIV over an ADODB connection, joined with MATRICULA_EXTERNA
' and EXAME_MEDICO when reading. The caller first sets BD and, for some methods, TipoBanco, then
' sets filter properties and calls one of the MontaSet variants. Each variant builds a SELECT,
' opens mvarDset and copies the first row into the private fields through sMoveDados; LeProximo
' then advances one row at a time. Writes go through BuscaChave, then Salva, which uses the
' key-exists flag to choose between INSERT and UPDATE; Exclui deletes by the current key. Outcomes
' are reported in Retorno: 0 means loaded or written, 1 means no row or end of set, 2 means error,
' and 15 or 45 mean Salva rejected the mode.
Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods

Friend Class oSauExmIndiv
	Implements System.IDisposable
	'-----------------------------------------------
	'Declaracao de variaveis do nivel de modulo
	'-----------------------------------------------
	Private mvarChaveExiste As Boolean = False
	''' <summary>
	''' Guard flag for Salva, which refuses to run until BuscaChave has completed without error.
	''' </summary>
	Private mvarBuscaChave As Boolean = False
	''' <summary>
	''' Connection supplied by the caller through BD and used by every query; the class never closes
	''' it.
	''' </summary>
	Private mvarCn As ADODB.Connection = Nothing
	''' <summary>
	''' Current result set, replaced by each MontaSet variant and read by sMoveDados and LeProximo.
	''' </summary>
	Private mvarDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Status of the last operation: 0 done, 1 no row or end of set, 2 error, and 15/45 for modes
	''' that Salva rejects.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' When False, MontaSet and MontaSet_15487 narrow the query to the current exam key; setting BD
	''' resets it to True.
	''' </summary>
	Private mvarTotalSet As Boolean
	''' <summary>
	''' Ordering for MontaSetAlfa and MontaSetEsp: 1 sorts by name, any other value sorts by
	''' mteNroMatrExterno.
	''' </summary>
	Private mvarOrdemSet As Short
	''' <summary>
	''' The value -1 means "not informed"; MontaSet, MontaSet_15487 and BuscaChave refuse to run
	''' while it holds -1.
	''' </summary>
	Private mvarTipoBanco As Short = -1
	Private mvarBuscaBloco As Boolean
	'-----------------------------------------------
	'Propriedades do objeto
	'-----------------------------------------------
	Private mseiCodPessoa As Integer
	Private mseiCodExameMedico As String = ""
	Private mseiPeriodExCompl As Short
	Private mseiComplPartExAdm As Short
	Private mseiComplPartExDem As Short
	Private mseiComplPartExPer As Short
	Private mseiComplPartExRet As Short
	Private mseiComplPartExTrc As Short
	Private mmteCodEmpresa As String = ""
	Private mmteCodAgrupMatr As String = ""
	''' <summary>
	''' A value above 0 adds a filial filter in MontaSetAlfa and MontaSetEsp, and 0 means all
	''' filiais; sMoveDados overwrites it with the loaded row's value, so the next search uses that
	''' filial.
	''' </summary>
	Private mmteNroFilial As Short
	Private mmteNroFilialChave As Short
	''' <summary>
	''' Starting or exact number for MontaSetEsp; it is also overwritten by each row that sMoveDados
	''' loads.
	''' </summary>
	Private mmteNroMatrExterno As Integer
	Private mmteNomeExtenso As String = ""
	Private mmteNroMatrExtFinal As Integer
	Private mexmDenomExame As String = ""
	Private mexmTipoExame As Short
	Private mexmSexo As Short
	Private mseiExmMedCplMenor18 As Short
	Private mseiExmMedCpl18a45 As Short
	Private mseiExmMedCplMaior45 As Short
	Public Property ExmMedCpl18a45() As Short
		Get
			
			ExmMedCpl18a45 = mseiExmMedCpl18a45
			
		End Get
		Set(ByVal Value As Short)
			
			mseiExmMedCpl18a45 = Value
			
		End Set
	End Property
	
	Public Property ExmMedCplMaior45() As Short
		Get
			
			ExmMedCplMaior45 = mseiExmMedCplMaior45
			
		End Get
		Set(ByVal Value As Short)
			
			mseiExmMedCplMaior45 = Value
			
		End Set
	End Property
	
	Public Property ExmMedCplMenor18() As Short
		Get
			
			ExmMedCplMenor18 = mseiExmMedCplMenor18
			
		End Get
		Set(ByVal Value As Short)
			
			mseiExmMedCplMenor18 = Value
			
		End Set
	End Property
	
	Public ReadOnly Property TipoExame() As Short
		Get
			
			TipoExame = mexmTipoExame
			
		End Get
	End Property
	
	
	Public ReadOnly Property NomeExtenso() As String
		Get
			
			NomeExtenso = mmteNomeExtenso
			
		End Get
	End Property
	
	
	Public WriteOnly Property NroFilialChave() As Short
		Set(ByVal Value As Short)
			
			mmteNroFilialChave = Value
			
		End Set
	End Property
	
	
	Public Property NroFilial() As Short
		Get
			
			NroFilial = mmteNroFilial
			
		End Get
		Set(ByVal Value As Short)
			
			mmteNroFilial = Value
			
		End Set
	End Property
	
	
	Public ReadOnly Property DenomExame() As String
		Get
			
			DenomExame = mexmDenomExame
			
		End Get
	End Property
	
	
	Public WriteOnly Property CodAgrupMatr() As String
		Set(ByVal Value As String)
			
			mmteCodAgrupMatr = Value
			
		End Set
	End Property
	
	Public WriteOnly Property BuscaBloco() As Boolean
		Set(ByVal Value As Boolean)
			
			mvarBuscaBloco = Value
			
		End Set
	End Property
	
	'-----------------------------------------------
	' Prepara um texto para uso entre aspas no SQL
	'-----------------------------------------------
	Private Function fSqlTexto(ByVal pValor As String) As String
		' Doubles single quotes so a value stays inside its SQL literal; for example, O'Neil
		' becomes O''Neil.
		fSqlTexto = Replace(pValor, "'", "''")
	End Function
	
	
	''' <summary>
	''' Searches people by name. pModo 0 matches names that start with pArg, and any other mode
	''' matches names that contain it; pTamBloco caps how many rows are fetched. Example: pArg "sil"
	''' with pModo 0 yields UPPER(mteNomeExtenso) like 'SIL%', and with pModo 1 it yields like
	''' '%SIL%'.
	''' </summary>
	Public Sub MontaSetAlfa(ByVal pTamBloco As Short, ByVal pArg As String, ByVal pModo As Short, ByVal pEmpExMed As String)
		Dim sSQL As String = ""
		
		
		' The connection check runs before the error handler is armed, so this path shows a
		' message box instead of calling the error routine.
		If mvarCn Is Nothing Then
			MsgBox6("oMatrExterna:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
			
		End If
		
		On Error GoTo TrataErro
		' Closes any open previous set before it is discarded, so a new search never leaves the
		' old cursor open.
		If Not (mvarDset Is Nothing) Then
			If mvarDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mvarDset.Close()
		End If
		mvarDset = Nothing
		'Monta o SELECT
		mvarDset = New ADODB.Recordset
		sSQL = "SELECT * FROM SAU_EXAME_INDIV, MATRICULA_EXTERNA, EXAME_MEDICO"
		sSQL = sSQL & " WHERE mteCodEmpresa = '" & fSqlTexto(mmteCodEmpresa) & "'"
		sSQL = sSQL & " AND seiCodPessoa = mteCodPessoa"
		sSQL = sSQL & " AND seiCodExameMedico = exmCodExameMedico"
		sSQL = sSQL & " AND exmCodEmpresa = '" & fSqlTexto(pEmpExMed) & "'"
		' The filial filter is added only for positive values; with 0, rows from every filial
		' match.
		If mmteNroFilial > 0 Then
			sSQL = sSQL & " AND mteNroFilial = " & mmteNroFilial
		End If
		sSQL = sSQL & " AND mteCodAgrupMatr = '" & fSqlTexto(mmteCodAgrupMatr) & "'"
		' Only rows with mteCandidato = 0 and mteUltSituacao other than '3' are returned.
		sSQL = sSQL & " AND mteCandidato = 0"
		sSQL = sSQL & " AND mteUltSituacao <> '3'"
		sSQL = sSQL & " AND UPPER(mteNomeExtenso) "
		If pModo = 0 Then
			' pArg is upper-cased to match UPPER() on the column, so the comparison ignores letter
			' case.
			sSQL = sSQL & " like '" & fSqlTexto(UCase(pArg)) & "%'"
		Else
			sSQL = sSQL & " like '%" & fSqlTexto(UCase(pArg)) & "%'"
		End If
		
		'Ordena o SELECT
		If mvarOrdemSet = 1 Then
			sSQL = sSQL & " ORDER BY mteNomeExtenso ASC"
		Else
			sSQL = sSQL & " ORDER BY mteNroMatrExterno ASC"
		End If
		
		'Monta o SET
		With mvarDset
			' In ADO, MaxRecords limits the rows returned, and 0 means no limit.
			.MaxRecords = pTamBloco
			' Opens with cursor type 0 (adOpenForwardOnly) and lock type -1 (adLockUnspecified);
			' the set can only move forward, which matches LeProximo's MoveNext.
			.Open(sSQL, mvarCn, 0, -1)
		End With
		
		' An empty result sets Retorno to 1 and leaves the fields unchanged; otherwise sMoveDados
		' loads the first row and sets Retorno.
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		
		Exit Sub
		
TrataErro: 
		' Passes the error number and description to the shared error routine, then reports
		' failure through Retorno 2.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSetAlfa")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	Public Property NroMatrExterno() As Integer
		Get
			
			NroMatrExterno = mmteNroMatrExterno
			
		End Get
		Set(ByVal Value As Integer)
			
			mmteNroMatrExterno = Value
			
		End Set
	End Property
	
	
	Public WriteOnly Property NroMatrExtFinal() As Integer
		Set(ByVal Value As Integer)
			
			mmteNroMatrExtFinal = Value
			
		End Set
	End Property
	
	
	''' <summary>
	''' Searches by mteNroMatrExterno. pModo 2 finds only that exact number, and any other mode
	''' finds that number and every higher one. Example: with NroMatrExterno 100 and pModo 1, rows
	''' for 100, 101 and so on are returned, up to pTamBloco rows.
	''' </summary>
	Public Sub MontaSetEsp(ByVal pTamBloco As Short, ByVal pModo As Short, ByVal pEmpExMed As String)
		Dim sSQL As String = ""
		
		If mvarCn Is Nothing Then
			MsgBox6("oMatrExterna:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo TrataErro
		
		'Monta o SELECT
		If Not (mvarDset Is Nothing) Then
			If mvarDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mvarDset.Close()
		End If
		mvarDset = New ADODB.Recordset
		sSQL = "SELECT * FROM SAU_EXAME_INDIV, MATRICULA_EXTERNA, EXAME_MEDICO"
		sSQL = sSQL & " WHERE mteCodEmpresa = '" & fSqlTexto(mmteCodEmpresa) & "'"
		sSQL = sSQL & " AND seiCodPessoa = mteCodPessoa"
		sSQL = sSQL & " AND seiCodExameMedico = exmCodExameMedico"
		sSQL = sSQL & " AND exmCodEmpresa = '" & fSqlTexto(pEmpExMed) & "'"
		If mmteNroFilial > 0 Then
			sSQL = sSQL & " AND mteNroFilial = " & mmteNroFilial
		End If
		sSQL = sSQL & " AND mteCodAgrupMatr = '" & fSqlTexto(mmteCodAgrupMatr) & "'"
		sSQL = sSQL & " AND mteCandidato = 0"
		sSQL = sSQL & " AND mteUltSituacao <> '3'"
		If pModo = 2 Then
			sSQL = sSQL & " AND mteNroMatrExterno = " & mmteNroMatrExterno
		Else
			sSQL = sSQL & " AND mteNroMatrExterno >= " & mmteNroMatrExterno
		End If
		
		'Ordena o SELECT
		If mvarOrdemSet = 1 Then
			' seiCodExameMedico is the secondary sort key, so each person's exams stay next to
			' each other.
			sSQL = sSQL & " ORDER BY mteNomeExtenso, seiCodExameMedico ASC"
		Else
			sSQL = sSQL & " ORDER BY mteNroMatrExterno, seiCodExameMedico ASC"
		End If
		
		'Monta o SET
		With mvarDset
			.MaxRecords = pTamBloco
			.Open(sSQL, mvarCn, 0, -1)
		End With
		
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		
		Exit Sub
		
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	
	Public WriteOnly Property CodEmpresa() As String
		Set(ByVal Value As String)
			
			mmteCodEmpresa = Value
			
		End Set
	End Property
	
	Public Property CodPessoa() As Integer
		Get
			
			CodPessoa = mseiCodPessoa
			
		End Get
		Set(ByVal Value As Integer)
			
			mseiCodPessoa = Value
			
		End Set
	End Property
	
	Public Property CodExameMedico() As String
		Get
			
			CodExameMedico = mseiCodExameMedico
			
		End Get
		Set(ByVal Value As String)
			
			mseiCodExameMedico = Value
			
		End Set
	End Property
	
	Public Property PeriodExCompl() As Short
		Get
			
			PeriodExCompl = mseiPeriodExCompl
			
		End Get
		Set(ByVal Value As Short)
			
			mseiPeriodExCompl = Value
			
		End Set
	End Property
	
	Public Property ComplPartExAdm() As Short
		Get
			
			ComplPartExAdm = mseiComplPartExAdm
			
		End Get
		Set(ByVal Value As Short)
			
			mseiComplPartExAdm = Value
			
		End Set
	End Property
	
	Public Property ComplPartExDem() As Short
		Get
			
			ComplPartExDem = mseiComplPartExDem
			
		End Get
		Set(ByVal Value As Short)
			
			mseiComplPartExDem = Value
			
		End Set
	End Property
	
	Public Property ComplPartExPer() As Short
		Get
			
			ComplPartExPer = mseiComplPartExPer
			
		End Get
		Set(ByVal Value As Short)
			
			mseiComplPartExPer = Value
			
		End Set
	End Property
	
	Public Property ComplPartExRet() As Short
		Get
			
			ComplPartExRet = mseiComplPartExRet
			
		End Get
		Set(ByVal Value As Short)
			
			mseiComplPartExRet = Value
			
		End Set
	End Property
	
	Public Property ComplPartExTrc() As Short
		Get
			
			ComplPartExTrc = mseiComplPartExTrc
			
		End Get
		Set(ByVal Value As Short)
			
			mseiComplPartExTrc = Value
			
		End Set
	End Property
	
	''' <summary>
	''' Setting the connection also resets TotalSet to True, so a caller that wants a single-key
	''' MontaSet must set TotalSet to False after BD.
	''' </summary>
	Public Property BD() As ADODB.Connection
		Get
			
			BD = mvarCn
			
		End Get
		Set(ByVal Value As ADODB.Connection)
			
			mvarCn = Value
			mvarTotalSet = True
			mvarBuscaBloco = False
			
		End Set
	End Property
	
	Public ReadOnly Property Retorno() As Short
		Get
			
			Retorno = mvarRetorno
			
		End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			
			mvarTotalSet = Value
			
		End Set
	End Property
	
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			
			mvarTipoBanco = Value
			
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			
			mvarOrdemSet = Value
			
		End Set
	End Property
	
	''' <summary>
	''' Loads exam rows for the company pEmpExMed. A pCodPessoa above 0 restricts the set to that
	''' person. When TotalSet is False, the set is further narrowed to the
	''' mseiCodPessoa/mseiCodExameMedico pair with no ORDER BY; when it is True, all rows are sorted
	''' by name, then exam. Example: TotalSet False with pCodPessoa 5 and CodPessoa 7 matches
	''' nothing, so Retorno becomes 1.
	''' </summary>
	Public Sub MontaSet(ByVal pEmpExMed As String, ByVal pCodPessoa As Integer)
		Dim sSQL As String = ""
		
		If mvarCn Is Nothing Then
			MsgBox6("oSauExmIndiv:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = -1 Then
			MsgBox6("oSauExmIndiv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo TrataErro
		
		' Close is called without a state check while the error handler is armed, so an error
		' raised here ends the call with Retorno 2.
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		sSQL = "SELECT * FROM SAU_EXAME_INDIV, MATRICULA_EXTERNA, EXAME_MEDICO"
		sSQL = sSQL & " WHERE seiCodPessoa = mteCodPessoa"
		sSQL = sSQL & " AND seiCodExameMedico = exmCodExameMedico"
		sSQL = sSQL & " AND exmCodEmpresa = '" & fSqlTexto(pEmpExMed) & "'"
		
		If pCodPessoa > 0 Then
			sSQL = sSQL & " AND seiCodPessoa =" & pCodPessoa
		End If
		
		
		If mvarTotalSet = False Then
			sSQL = sSQL & " AND seiCodPessoa =" & mseiCodPessoa
			sSQL = sSQL & " AND seiCodExameMedico ='" & fSqlTexto(mseiCodExameMedico) & "'"
		Else
			sSQL = sSQL & " ORDER BY mteNomeExtenso, seiCodExameMedico ASC"
		End If
		
		' Execute returns the default ADO recordset, which is read through forward moves only.
		mvarDset = mvarCn.Execute(sSQL)
		
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			sMoveDados()
		End If
		
		Exit Sub
		
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	
	Public ReadOnly Property Sexo() As Short
		Get
			
			Sexo = mexmSexo
			
		End Get
	End Property
	
	
	''' <summary>
	''' Works like MontaSet but uses explicit nested INNER JOINs. It also filters on exmTipoExame
	''' when pTipoExame is above 0. When TotalSet is False, it narrows by the exam code alone, and
	''' the person comes only from pCodPessoa. Rows are sorted by person, then exam.
	''' </summary>
	Public Sub MontaSet_15487(ByVal pEmpExMed As String, ByVal pTipoExame As Short, ByVal pCodPessoa As Integer)
		Dim sSQL As String = ""
		
		' The error handler is armed before the validation checks, but those checks leave through
		' Exit Sub and do not raise.
		On Error GoTo TrataErro
		
		If mvarCn Is Nothing Then
			MsgBox6("oSauExmIndiv:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet_15487")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = -1 Then
			MsgBox6("oSauExmIndiv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet_15487")
			mvarRetorno = 2
			Exit Sub
		End If
		
		
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		sSQL = "SELECT *"
		sSQL = sSQL & " FROM "
		sSQL = sSQL & "("
		sSQL = sSQL & "("
		sSQL = sSQL & "EXAME_MEDICO INNER JOIN SAU_EXAME_INDIV ON EXAME_MEDICO.exmCodExameMedico = SAU_EXAME_INDIV.seiCodExameMedico"
		sSQL = sSQL & ") "
		sSQL = sSQL & "INNER JOIN MATRICULA_EXTERNA ON SAU_EXAME_INDIV.seiCodPessoa = MATRICULA_EXTERNA.mteCodPessoa"
		sSQL = sSQL & ") "
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & "EXAME_MEDICO.exmCodEmpresa = '" & fSqlTexto(pEmpExMed) & "'"
		
		' A pTipoExame of 0 or less leaves the exam type unfiltered.
		If pTipoExame > 0 Then
			sSQL = sSQL & " AND EXAME_MEDICO.exmTipoExame = " & pTipoExame
		End If
		
		If pCodPessoa > 0 Then
			sSQL = sSQL & " AND SAU_EXAME_INDIV.seiCodPessoa = " & pCodPessoa
		End If
		
		If mvarTotalSet = False Then
			sSQL = sSQL & " AND SAU_EXAME_INDIV.seiCodExameMedico = '" & fSqlTexto(mseiCodExameMedico) & "'"
		End If
		
		sSQL = sSQL & " ORDER BY seiCodPessoa ASC, seiCodExameMedico ASC"
		
		mvarDset = mvarCn.Execute(sSQL)
		
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			sMoveDados()
		End If
		
		Exit Sub
		
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet_15487")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	
	''' <summary>
	''' Checks whether a row exists for the current CodPessoa/CodExameMedico pair and records the
	''' answer for Salva. If TipoBanco is unset, it returns False and leaves both flags unchanged.
	''' </summary>
	Public Function BuscaChave() As Boolean
		Dim sSQL As String = ""
		Dim Rst As ADODB.Recordset
		
		If mvarTipoBanco = -1 Then
			MsgBox6("oSauExmIndiv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		
		On Error GoTo TrataErro
		
		sSQL = "SELECT * FROM SAU_EXAME_INDIV"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " seiCodPessoa =" & mseiCodPessoa
		sSQL = sSQL & " AND seiCodExameMedico ='" & fSqlTexto(mseiCodExameMedico) & "'"
		
		' This temporary recordset is used only for the existence test and does not replace
		' mvarDset.
		Rst = mvarCn.Execute(sSQL)
		
		If Rst.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		
		mvarBuscaChave = True
		
' Reached from both the success path and the error path (through Resume TrataFim), so the
' temporary recordset is closed either way.
TrataFim: 
		If Not (Rst Is Nothing) Then
			Rst.Close()
		End If
		Rst = Nothing
		Exit Function
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		' Clearing the flag after an error makes a following Salva refuse to run.
		mvarBuscaChave = False
		BuscaChave = False
		Resume TrataFim
	End Function
	
	''' <summary>
	''' pModo 1 requests an insert, and any other value requests an update. If the key exists and
	''' pModo is 1, Retorno becomes 15 with no write. If the key is missing and pModo is not 1,
	''' Retorno becomes 45. Example: BuscaChave found the row, then Salva(2) runs an UPDATE.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim sSQL As String = ""
		Dim lModo As Short
		
		If mvarBuscaChave = False Then
			MsgBox6("oSauExmIndiv:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo TrataErro
		
		' Neither flag is changed by the write below, so both still describe the state at the last
		' BuscaChave call.
		If mvarChaveExiste = True Then
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				lModo = 0
			End If
		Else
			If pModo = 1 Then
				lModo = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		End If
		
		' The value list must follow the same order as the eleven columns named above it.
		If lModo = 1 Then
			'Monta comando de insert
			'-----------------------------------------------
			sSQL = "INSERT INTO SAU_EXAME_INDIV("
			sSQL = sSQL & "seiCodPessoa,"
			sSQL = sSQL & "seiCodExameMedico,"
			sSQL = sSQL & "seiPeriodExCompl,"
			sSQL = sSQL & "seiComplPartExAdm,"
			sSQL = sSQL & "seiComplPartExDem,"
			sSQL = sSQL & "seiComplPartExPer,"
			sSQL = sSQL & "seiComplPartExRet,"
			sSQL = sSQL & "seiComplPartExTrc,"
			sSQL = sSQL & "seiExmMedCplMenor18,seiExmMedCpl18a45,seiExmMedCplMaior45)"
			
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & mseiCodPessoa & ","
			sSQL = sSQL & "'" & fSqlTexto(mseiCodExameMedico) & "',"
			sSQL = sSQL & mseiPeriodExCompl & ","
			sSQL = sSQL & mseiComplPartExAdm & ","
			sSQL = sSQL & mseiComplPartExDem & ","
			sSQL = sSQL & mseiComplPartExPer & ","
			sSQL = sSQL & mseiComplPartExRet & ","
			sSQL = sSQL & mseiComplPartExTrc & ","
			sSQL = sSQL & mseiExmMedCplMenor18 & ","
			sSQL = sSQL & mseiExmMedCpl18a45 & ","
			sSQL = sSQL & mseiExmMedCplMaior45 & ")"
		Else
			'Monta comando de update
			'-----------------------------------------------
			sSQL = "UPDATE SAU_EXAME_INDIV SET "
			sSQL = sSQL & "seiPeriodExCompl = " & mseiPeriodExCompl & ","
			sSQL = sSQL & "seiComplPartExAdm = " & mseiComplPartExAdm & ","
			sSQL = sSQL & "seiComplPartExDem = " & mseiComplPartExDem & ","
			sSQL = sSQL & "seiComplPartExPer = " & mseiComplPartExPer & ","
			sSQL = sSQL & "seiComplPartExRet = " & mseiComplPartExRet & ","
			sSQL = sSQL & "seiComplPartExTrc = " & mseiComplPartExTrc & ","
			sSQL = sSQL & "seiExmMedCplMenor18 = " & mseiExmMedCplMenor18 & ","
			sSQL = sSQL & "seiExmMedCpl18a45 = " & mseiExmMedCpl18a45 & ","
			sSQL = sSQL & "seiExmMedCplMaior45 = " & mseiExmMedCplMaior45
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " seiCodPessoa =" & mseiCodPessoa
			sSQL = sSQL & " AND seiCodExameMedico ='" & fSqlTexto(mseiCodExameMedico) & "'"
		End If
		
		' Retorno 0 is set only when Execute raises no error; a failure jumps to TrataErro and
		' sets 2.
		mvarCn.Execute(sSQL)
		mvarRetorno = 0
		
TrataFim: 
		Exit Sub
		
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume TrataFim
	End Sub
	
	'-----------------------------------------------
	' Move os valores da tabela para as
	' propriedades do objeto oSauExmIndiv
	'-----------------------------------------------
	Private Sub sMoveDados()
		On Error GoTo TrataErro
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF = True Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' With Option Strict Off, each Value is converted implicitly; a value that does not fit a
		' Short field raises an error, which leads to Retorno 2.
		If IsDbNull(mvarDset.Fields("seiCodPessoa").Value) = True Then
			mseiCodPessoa = 0
		Else
			mseiCodPessoa = mvarDset.Fields("seiCodPessoa").Value
		End If
		
		If IsDbNull(mvarDset.Fields("seiCodExameMedico").Value) = True Then
			mseiCodExameMedico = ""
		Else
			mseiCodExameMedico = mvarDset.Fields("seiCodExameMedico").Value
		End If
		
		If IsDbNull(mvarDset.Fields("seiPeriodExCompl").Value) = True Then
			mseiPeriodExCompl = 0
		Else
			mseiPeriodExCompl = mvarDset.Fields("seiPeriodExCompl").Value
		End If
		
		If IsDbNull(mvarDset.Fields("seiComplPartExAdm").Value) = True Then
			mseiComplPartExAdm = 0
		Else
			mseiComplPartExAdm = mvarDset.Fields("seiComplPartExAdm").Value
		End If
		
		If IsDbNull(mvarDset.Fields("seiComplPartExDem").Value) = True Then
			mseiComplPartExDem = 0
		Else
			mseiComplPartExDem = mvarDset.Fields("seiComplPartExDem").Value
		End If
		
		If IsDbNull(mvarDset.Fields("seiComplPartExPer").Value) = True Then
			mseiComplPartExPer = 0
		Else
			mseiComplPartExPer = mvarDset.Fields("seiComplPartExPer").Value
		End If
		
		If IsDbNull(mvarDset.Fields("seiComplPartExRet").Value) = True Then
			mseiComplPartExRet = 0
		Else
			mseiComplPartExRet = mvarDset.Fields("seiComplPartExRet").Value
		End If
		
		If IsDbNull(mvarDset.Fields("seiComplPartExTrc").Value) = True Then
			mseiComplPartExTrc = 0
		Else
			mseiComplPartExTrc = mvarDset.Fields("seiComplPartExTrc").Value
		End If
		
		If IsDbNull(mvarDset.Fields("mteNroMatrExterno").Value) = True Then
			mmteNroMatrExterno = 0
		Else
			mmteNroMatrExterno = mvarDset.Fields("mteNroMatrExterno").Value
		End If
		
		If IsDbNull(mvarDset.Fields("mteNroFilial").Value) = True Then
			mmteNroFilial = 0
		Else
			mmteNroFilial = mvarDset.Fields("mteNroFilial").Value
		End If
		
		If IsDbNull(mvarDset.Fields("mteNomeExtenso").Value) = True Then
			mmteNomeExtenso = ""
		Else
			mmteNomeExtenso = mvarDset.Fields("mteNomeExtenso").Value
		End If
		
		' The DenomExame property is filled from the column exmDenominacao.
		If IsDbNull(mvarDset.Fields("exmDenominacao").Value) = True Then
			mexmDenomExame = ""
		Else
			mexmDenomExame = mvarDset.Fields("exmDenominacao").Value
		End If
		
		If IsDbNull(mvarDset.Fields("exmTipoExame").Value) = True Then
			mexmTipoExame = 0
		Else
			mexmTipoExame = mvarDset.Fields("exmTipoExame").Value
		End If
		
		If IsDbNull(mvarDset.Fields("exmSexo").Value) = True Then
			mexmSexo = 0
		Else
			mexmSexo = mvarDset.Fields("exmSexo").Value
		End If
		
		If IsDbNull(mvarDset.Fields("seiExmMedCplMenor18").Value) = True Then
			mseiExmMedCplMenor18 = 0
		Else
			mseiExmMedCplMenor18 = mvarDset.Fields("seiExmMedCplMenor18").Value
		End If
		
		If IsDbNull(mvarDset.Fields("seiExmMedCpl18a45").Value) = True Then
			mseiExmMedCpl18a45 = 0
		Else
			mseiExmMedCpl18a45 = mvarDset.Fields("seiExmMedCpl18a45").Value
		End If
		
		If IsDbNull(mvarDset.Fields("seiExmMedCplMaior45").Value) = True Then
			mseiExmMedCplMaior45 = 0
		Else
			mseiExmMedCplMaior45 = mvarDset.Fields("seiExmMedCplMaior45").Value
		End If
		
		' Retorno 0 is set only after every field is copied; an error partway through leaves the
		' earlier fields updated and sets Retorno 2.
		mvarRetorno = 0
		
		Exit Sub
		
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Deletes the row for the current CodPessoa/CodExameMedico pair without requiring BuscaChave
	''' first. Retorno becomes 0 after Execute whether or not a row matched.
	''' </summary>
	Public Sub Exclui()
		Dim sSQL As String = ""
		
		On Error GoTo TrataErro
		
		sSQL = "DELETE FROM SAU_EXAME_INDIV"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " seiCodPessoa =" & mseiCodPessoa
		sSQL = sSQL & " AND seiCodExameMedico ='" & fSqlTexto(mseiCodExameMedico) & "'"
		
		mvarCn.Execute(sSQL)
		mvarRetorno = 0
		
		Exit Sub
		
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Advances the set opened by the last MontaSet variant and loads the new row; reaching the end
	''' or having no set gives Retorno 1.
	''' </summary>
	Public Sub LeProximo()
		
		' Errors in this method continue with the next statement; sMoveDados arms its own handler
		' for the row copy.
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
		Else
			mvarDset.MoveNext()
			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				Call sMoveDados()
			End If
		End If
		
		Exit Sub
		
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	''' <summary>
	''' The constructor runs the empty Class_Initialize_VB6, so construction sets only the field
	''' initializers.
	''' </summary>
	Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	
	
	''' <summary>
	''' Closes only the recordset, ignoring errors such as closing an already-closed set; the
	''' connection set through BD is left open for the caller.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		'-----------------------------------------------
		' Destroi os objetos criados no nivel de modulo
		'-----------------------------------------------
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
		
	End Sub
	''' <summary>
	''' The finalizer runs the same cleanup as Dispose when the object is collected without being
	''' disposed.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_VB6()
		MyBase.Finalize()
	End Sub
	''' <summary>
	''' Suppressing finalization after Dispose keeps the cleanup from running a second time when the
	''' object is collected.
	''' </summary>
	Public Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	''' <summary>
	''' The disposing flag is not consulted; both paths perform the same recordset cleanup.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
