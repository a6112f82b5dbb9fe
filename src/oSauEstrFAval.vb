''' <summary>
''' Reads and writes rows of SAU_ESTRUT_FICHA_AVAL, keyed by company, form, evaluation group and
''' question. Errors are caught and reported through Retorno rather than raised to the caller.
''' </summary>
Friend Class oSauEstrFAval
	Implements IDisposable
	
	''' <summary>
	''' Set by BuscaChave and read by Salva. mvarChaveExiste records whether the key was found;
	''' mvarBuscaChave records that the lookup ran.
	''' </summary>
	Private mvarChaveExiste As Boolean
	Private mvarBuscaChave As Boolean
	Private mvarCn As ADODB.Connection
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Holds the result of the last call: 0 success, 1 no row or end of list, 2 error or missing
	''' setup. 15 and 45 mean Salva refused the call because of the key state.
	''' </summary>
	Private mvarRetorno As Short
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' -1 marks a database type not yet given. MontaSet, MontaSetEsp and BuscaChave refuse to run
	''' while it holds.
	''' </summary>
	Private mvarTipoBanco As Short
	
	Private msfaCodEmpresa As String
	Private msfaCodFicha As String
	Private msfaDenomFicha As String
	Private msfaCodAvaliacao As String
	Private msfaCodQuesito As String
	Private msfaTipoQuestao As Short
	Private msfaPartExmAdm As Short
	Private msfaPartExmDem As Short
	Private msfaPartExmPer As Short
	Private msfaPartExmRet As Short
	Private msfaPartExmTrc As Short
	Private msfaPartExmEve As Short
	Private msfaSexo As Short
	
	Private mcadDenomGrupoAval As String
	Private msqsDenomQuisito As String
	Private mstqDenomTpQuestao As String
	Private mstqTipoResposta As Short
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = msfaCodEmpresa
		End Get
		Set(ByVal Value As String)
			msfaCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodFicha() As String
		Get
			CodFicha = msfaCodFicha
		End Get
		Set(ByVal Value As String)
			msfaCodFicha = Value
		End Set
	End Property
	
	Public Property DenomFicha() As String
		Get
			DenomFicha = msfaDenomFicha
		End Get
		Set(ByVal Value As String)
			msfaDenomFicha = Value
		End Set
	End Property
	
	Public ReadOnly Property DenomGrupoAval() As String
		Get
			DenomGrupoAval = mcadDenomGrupoAval
		End Get
	End Property
	
	Public ReadOnly Property DenomQuisito() As String
		Get
			DenomQuisito = msqsDenomQuisito
		End Get
	End Property
	
	Public ReadOnly Property DenomTpQuestao() As String
		Get
			DenomTpQuestao = mstqDenomTpQuestao
		End Get
	End Property
	
	Public Property CodAvaliacao() As String
		Get
			CodAvaliacao = msfaCodAvaliacao
		End Get
		Set(ByVal Value As String)
			msfaCodAvaliacao = Value
		End Set
	End Property
	
	Public Property CodQuesito() As String
		Get
			CodQuesito = msfaCodQuesito
		End Get
		Set(ByVal Value As String)
			msfaCodQuesito = Value
		End Set
	End Property
	
	''' <summary>
	''' Loads the rows of one form. The first row is copied into the properties, and LeProximo reads
	''' the rest.
	''' </summary>
	Public Sub MontaSetEsp()
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="092D9481-5FF6-4AAE-8418-5BC0B8438346"'
		Dim msql As String
		msql = ""
		
		' The connection and database type are checked before the error handler is armed. A
		' missing setup shows a message box and sets Retorno 2 without going through
		' CR_TrataErros.
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oSauEstrFAval:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oSauEstrFAval:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo TrataErro
		
		' The previous recordset is closed before a new query. Only one list is open per instance,
		' so a new MontaSet ends any LeProximo loop in progress.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		' SELECT * spans four tables, and sMoveDados reads columns by name. The table prefixes
		' keep each name it uses distinct.
		msql = "SELECT * FROM SAU_ESTRUT_FICHA_AVAL, GRUPAVAL, SAU_QUESITOS,"
		msql = msql & " SAU_TPQUESTAO"
		' Doubling single quotes keeps the code inside the SQL literal; a code A'B is sent as
		' 'A''B'.
		msql = msql & " WHERE sfaCodEmpresa = '" & Replace(msfaCodEmpresa, "'", "''") & "'"
		' These WHERE conditions act as inner joins. A question row with no matching group,
		' question or question type is left out of the result, while BuscaChave reads the base
		' table alone and can still find it.
		msql = msql & " AND sfaCodAvaliacao = cadCodDetAssunto"
		msql = msql & " AND sfaCodAvaliacao = sqsCodGrupoAval"
		msql = msql & " AND sfaCodQuesito = sqsCodQuisito"
		msql = msql & " AND sfaTipoQuestao = stqTipoQuestao"
		msql = msql & " AND sfaCodFicha ='" & Replace(msfaCodFicha, "'", "''") & "'"
		
		' Unlike MontaSet, the form filter above applies in both modes. List mode therefore
		' returns only the questions of one form, ordered by group and question.
		If Not mvarTotalSet Then
			msql = msql & " AND sfaCodAvaliacao ='" & Replace(msfaCodAvaliacao, "'", "''") & "'"
			msql = msql & " AND sfaCodQuesito ='" & Replace(msfaCodQuesito, "'", "''") & "'"
		Else
			msql = msql & " ORDER BY sfaCodFicha, sfaCodAvaliacao, sfaCodQuesito ASC"
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mvarDset = mvarCn.Execute(msql, , 0)
		
		' An empty result gives Retorno 1 and leaves the properties with their previous values.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' Fills the properties from the first row. Retorno becomes 0 unless the copy fails.
		Call sMoveDados()
		
Exit Sub
TrataErro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, (0), "Método: MontaSet")
		mvarRetorno = 2
		
	End Sub
	
	Public Property TipoQuestao() As Short
		Get
			TipoQuestao = msfaTipoQuestao
		End Get
		Set(ByVal Value As Short)
			msfaTipoQuestao = Value
		End Set
	End Property
	
	Public ReadOnly Property TipoResposta() As Short
		Get
			TipoResposta = mstqTipoResposta
		End Get
	End Property
	
	Public Property PartExmAdm() As Short
		Get
			PartExmAdm = msfaPartExmAdm
		End Get
		Set(ByVal Value As Short)
			msfaPartExmAdm = Value
		End Set
	End Property
	
	Public Property PartExmDem() As Short
		Get
			PartExmDem = msfaPartExmDem
		End Get
		Set(ByVal Value As Short)
			msfaPartExmDem = Value
		End Set
	End Property
	
	Public Property PartExmPer() As Short
		Get
			PartExmPer = msfaPartExmPer
		End Get
		Set(ByVal Value As Short)
			msfaPartExmPer = Value
		End Set
	End Property
	
	Public Property PartExmRet() As Short
		Get
			PartExmRet = msfaPartExmRet
		End Get
		Set(ByVal Value As Short)
			msfaPartExmRet = Value
		End Set
	End Property
	
	Public Property PartExmTrc() As Short
		Get
			PartExmTrc = msfaPartExmTrc
		End Get
		Set(ByVal Value As Short)
			msfaPartExmTrc = Value
		End Set
	End Property
	
	Public Property PartExmEve() As Short
		Get
			PartExmEve = msfaPartExmEve
		End Get
		Set(ByVal Value As Short)
			msfaPartExmEve = Value
		End Set
	End Property
	
	Public Property Sexo() As Short
		Get
			Sexo = msfaSexo
		End Get
		Set(ByVal Value As Short)
			msfaSexo = Value
		End Set
	End Property
	
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Setting the connection also switches on list mode, so a TotalSet False given earlier
			' is lost. Set BD first, then set TotalSet to False when a single row is wanted.
			mvarTotalSet = True
		End Set
	End Property
	
	''' <summary>
	''' Check this after every call, since failures are reported here and not raised.
	''' </summary>
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	''' <summary>
	''' True returns every row for the company, or for the form in MontaSetEsp; False returns the
	''' one row matching the key. Setting BD turns it back to True.
	''' </summary>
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
	''' Loads the matching rows joined with their group, question and question type names. The first
	''' row is copied into the properties, and LeProximo reads the rest.
	''' </summary>
	Public Sub MontaSet()
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="092D9481-5FF6-4AAE-8418-5BC0B8438346"'
		Dim msql As String
		msql = ""
		
		' The connection and database type are checked before the error handler is armed. A
		' missing setup shows a message box and sets Retorno 2 without going through
		' CR_TrataErros.
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oSauEstrFAval:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oSauEstrFAval:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo TrataErro
		
		' The previous recordset is closed before a new query. Only one list is open per instance,
		' so a new MontaSet ends any LeProximo loop in progress.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		msql = "SELECT * FROM SAU_ESTRUT_FICHA_AVAL, GRUPAVAL, SAU_QUESITOS,"
		msql = msql & " SAU_TPQUESTAO"
		msql = msql & " WHERE sfaCodEmpresa = '" & Replace(msfaCodEmpresa, "'", "''") & "'"
		msql = msql & " AND sfaCodAvaliacao = cadCodDetAssunto"
		msql = msql & " AND sfaCodAvaliacao = sqsCodGrupoAval"
		msql = msql & " AND sfaCodQuesito = sqsCodQuisito"
		msql = msql & " AND sfaTipoQuestao = stqTipoQuestao"
		' In single-row mode all key parts filter the query. In list mode the company is the only
		' filter, and rows come ordered by form, group and question for reading with LeProximo.
		If Not mvarTotalSet Then
			msql = msql & " AND sfaCodFicha ='" & Replace(msfaCodFicha, "'", "''") & "'"
			msql = msql & " AND sfaCodAvaliacao ='" & Replace(msfaCodAvaliacao, "'", "''") & "'"
			msql = msql & " AND sfaCodQuesito ='" & Replace(msfaCodQuesito, "'", "''") & "'"
		Else
			msql = msql & " ORDER BY sfaCodFicha, sfaCodAvaliacao, sfaCodQuesito ASC"
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mvarDset = mvarCn.Execute(msql, , 0)
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		
Exit Sub
TrataErro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, (0), "Método: MontaSet")
		mvarRetorno = 2
		
	End Sub
	
	
	''' <summary>
	''' Reads the sex of a person from PESSOA_FISICA. It does not use or change the loaded row, and
	''' it needs BD to be set.
	''' </summary>
	Public Function fGetSexo(ByRef pCodPessoa As Object) As Short
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="092D9481-5FF6-4AAE-8418-5BC0B8438346"'
		Dim msql As String
		msql = ""
		
		On Error GoTo TrataErro
		
		' CLng writes the person code as a number without quotes. A value that cannot be converted
		' raises an error and ends in the -1 result.
		msql = "SELECT pfiSexo FROM PESSOA_FISICA WHERE pfiCodPessoa = " & CLng(pCodPessoa)
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_NOTE: Object rs may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Dim rs As ADODB.Recordset
		rs = mvarCn.Execute(msql, , 0)
		
		' -1 is returned when the person is not found, when the query fails, and when pfiSexo is
		' NULL, because assigning a NULL value to Short raises an error.
		If rs.EOF Then
			'UPGRADE_WARNING: Couldn't resolve default property of object fGetSexo. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			fGetSexo = -1
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object rs().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rs.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			fGetSexo = rs.Fields("pfiSexo").Value
		End If
		
TerminaTrataErro: 
		' The recordset is closed on both the normal and the error path. rs is still Nothing when
		' Execute itself failed, hence the check.
		If Not rs Is Nothing Then
			rs.Close()
		End If
		rs = Nothing
		Exit Function
TrataErro: 
		'UPGRADE_WARNING: Couldn't resolve default property of object fGetSexo. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		fGetSexo = -1
		Resume TerminaTrataErro
		
	End Function
	
Public Function BuscaChave() As Boolean
'********************************************************************************
'*** MÉTODO: BuscaChave
'*** Verifica se a chave já se encontra cadastrada na tabela
'********************************************************************************
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="092D9481-5FF6-4AAE-8418-5BC0B8438346"'
		Dim sSql As String
		sSql = ""
		
		' Without a database type the function returns False without setting mvarBuscaChave, so a
		' following Salva stops with Retorno 2.
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oSauEstrFAval:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		
		On Error GoTo TrataErro
		
		sSql = "SELECT * FROM SAU_ESTRUT_FICHA_AVAL"
		sSql = sSql & " WHERE "
		sSql = sSql & " sfaCodEmpresa ='" & Replace(msfaCodEmpresa, "'", "''") & "'"
		sSql = sSql & " AND sfaCodFicha ='" & Replace(msfaCodFicha, "'", "''") & "'"
		sSql = sSql & " AND sfaCodAvaliacao ='" & Replace(msfaCodAvaliacao, "'", "''") & "'"
		sSql = sSql & " AND sfaCodQuesito ='" & Replace(msfaCodQuesito, "'", "''") & "'"
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_NOTE: Object rs may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		Dim rs As ADODB.Recordset
		rs = mvarCn.Execute(sSql, , 0)
		
		If rs.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		
		' Recorded only after the query succeeds. A failed lookup clears it below, and Salva
		' refuses to run while it is False.
		mvarBuscaChave = True
		
TerminaTrataErro: 
		If Not rs Is Nothing Then
			rs.Close()
		End If
		rs = Nothing
		Exit Function
TrataErro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, (0), "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume TerminaTrataErro
		
	End Function
	
	''' <summary>
	''' Inserts or updates the current values, depending on pModo and the last BuscaChave result.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="092D9481-5FF6-4AAE-8418-5BC0B8438346"'
		Dim msql As String
		msql = ""
		
		' BuscaChave must have run successfully first, since it is the only place that sets this
		' flag. Neither flag is reset here, so a second Salva for another key still uses the
		' earlier lookup unless BuscaChave is called again.
		If Not mvarBuscaChave Then
			VBLibrary.VB6Methods.MsgBox6("oSauEstrFAval:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo TrataErro
		
		Dim iModo As Short
		
		' The requested mode is checked against the last BuscaChave result. pModo 1 means insert
		' and needs a missing key; any other value means update and needs an existing key. An
		' update of a missing key gives Retorno 45, an insert of an existing key gives 15, and
		' nothing is written in either case.
		If Not mvarChaveExiste Then
			If pModo <> 1 Then
				mvarRetorno = 45
				Exit Sub
			Else
				iModo = 1
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				iModo = 0
			End If
		End If
		
		If iModo = 1 Then
			msql = "INSERT INTO SAU_ESTRUT_FICHA_AVAL("
			msql = msql & "sfaCodEmpresa,"
			msql = msql & "sfaCodFicha,"
			msql = msql & "sfaDenomFicha,"
			msql = msql & "sfaCodAvaliacao,"
			msql = msql & "sfaCodQuesito,"
			msql = msql & "sfaTipoQuestao,"
			msql = msql & "sfaPartExmAdm,"
			msql = msql & "sfaPartExmDem,"
			msql = msql & "sfaPartExmPer,"
			msql = msql & "sfaPartExmRet,"
			msql = msql & "sfaPartExmTrc,"
			msql = msql & "sfaPartExmEve,"
			msql = msql & "sfaSexo)"
			msql = msql & " VALUES ("
			msql = msql & "'" & Replace(msfaCodEmpresa, "'", "''") & "',"
			msql = msql & "'" & Replace(msfaCodFicha, "'", "''") & "',"
			msql = msql & "'" & CR77Lib.oLib.CR_fCheckTexto(msfaDenomFicha) & "',"
			msql = msql & "'" & Replace(msfaCodAvaliacao, "'", "''") & "',"
			msql = msql & "'" & Replace(msfaCodQuesito, "'", "''") & "',"
			' Numeric fields are written as plain numbers without quotes.
			msql = msql & msfaTipoQuestao & ","
			msql = msql & msfaPartExmAdm & ","
			msql = msql & msfaPartExmDem & ","
			msql = msql & msfaPartExmPer & ","
			msql = msql & msfaPartExmRet & ","
			msql = msql & msfaPartExmTrc & ","
			msql = msql & msfaPartExmEve & ","
			msql = msql & msfaSexo & ")"
		Else
			' The key columns stay out of SET, so an update never moves a row to another key. To
			' do that, delete the row and insert it again.
			msql = "UPDATE SAU_ESTRUT_FICHA_AVAL SET "
			msql = msql & "sfaDenomFicha ='" & CR77Lib.oLib.CR_fCheckTexto(msfaDenomFicha) & "',"
			msql = msql & "sfaTipoQuestao = " & msfaTipoQuestao & ","
			msql = msql & "sfaPartExmAdm = " & msfaPartExmAdm & ","
			msql = msql & "sfaPartExmDem = " & msfaPartExmDem & ","
			msql = msql & "sfaPartExmPer = " & msfaPartExmPer & ","
			msql = msql & "sfaPartExmRet = " & msfaPartExmRet & ","
			msql = msql & "sfaPartExmTrc = " & msfaPartExmTrc & ","
			msql = msql & "sfaPartExmEve = " & msfaPartExmEve & ","
			msql = msql & "sfaSexo = " & msfaSexo
			msql = msql & " WHERE "
			msql = msql & " sfaCodEmpresa ='" & Replace(msfaCodEmpresa, "'", "''") & "'"
			msql = msql & " AND sfaCodFicha ='" & Replace(msfaCodFicha, "'", "''") & "'"
			msql = msql & " AND sfaCodAvaliacao ='" & Replace(msfaCodAvaliacao, "'", "''") & "'"
			msql = msql & " AND sfaCodQuesito ='" & Replace(msfaCodQuesito, "'", "''") & "'"
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mvarCn.Execute(msql)
		
		' Retorno 0 is set only after Execute returns. An error sends control to TrataErro and
		' leaves Retorno at 2.
		mvarRetorno = 0
		
TerminaSalva: 
		Exit Sub
TrataErro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, (0), "Método: Salva")
		mvarRetorno = 2
		Resume TerminaSalva
		
	End Sub
	
	''' <summary>
	''' Copies the current row into the fields. NULL text columns become "" and NULL numeric columns
	''' become 0, so a stored NULL cannot be told apart from an empty or zero value. The key
	''' properties are overwritten too, so during a list read they hold the current row's key.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo TrataErro
		
		' LeProximo and the Monta methods both call this. With no recordset or no current row,
		' nothing is copied and Retorno becomes 1.
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("sfaCodEmpresa").Value) Then
			msfaCodEmpresa = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			msfaCodEmpresa = mvarDset.Fields("sfaCodEmpresa").Value
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("sfaCodFicha").Value) Then
			msfaCodFicha = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			msfaCodFicha = mvarDset.Fields("sfaCodFicha").Value
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("sfaDenomFicha").Value) Then
			msfaDenomFicha = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			msfaDenomFicha = mvarDset.Fields("sfaDenomFicha").Value
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("sfaCodAvaliacao").Value) Then
			msfaCodAvaliacao = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			msfaCodAvaliacao = mvarDset.Fields("sfaCodAvaliacao").Value
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("sfaCodQuesito").Value) Then
			msfaCodQuesito = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			msfaCodQuesito = mvarDset.Fields("sfaCodQuesito").Value
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("sfaTipoQuestao").Value) Then
			msfaTipoQuestao = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			msfaTipoQuestao = mvarDset.Fields("sfaTipoQuestao").Value
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("sfaPartExmAdm").Value) Then
			msfaPartExmAdm = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			msfaPartExmAdm = mvarDset.Fields("sfaPartExmAdm").Value
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("sfaPartExmDem").Value) Then
			msfaPartExmDem = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			msfaPartExmDem = mvarDset.Fields("sfaPartExmDem").Value
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("sfaPartExmPer").Value) Then
			msfaPartExmPer = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			msfaPartExmPer = mvarDset.Fields("sfaPartExmPer").Value
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("sfaPartExmRet").Value) Then
			msfaPartExmRet = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			msfaPartExmRet = mvarDset.Fields("sfaPartExmRet").Value
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("sfaPartExmTrc").Value) Then
			msfaPartExmTrc = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			msfaPartExmTrc = mvarDset.Fields("sfaPartExmTrc").Value
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("sfaPartExmEve").Value) Then
			msfaPartExmEve = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			msfaPartExmEve = mvarDset.Fields("sfaPartExmEve").Value
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("sfaSexo").Value) Then
			msfaSexo = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			msfaSexo = mvarDset.Fields("sfaSexo").Value
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("cadDenominacao").Value) Then
			mcadDenomGrupoAval = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mcadDenomGrupoAval = mvarDset.Fields("cadDenominacao").Value
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("sqsDenomQuisito").Value) Then
			msqsDenomQuisito = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			msqsDenomQuisito = mvarDset.Fields("sqsDenomQuisito").Value
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("stqDenominacao").Value) Then
			mstqDenomTpQuestao = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mstqDenomTpQuestao = mvarDset.Fields("stqDenominacao").Value
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("stqTipoResposta").Value) Then
			mstqTipoResposta = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().Value. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset.Fields(). Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mstqTipoResposta = mvarDset.Fields("stqTipoResposta").Value
		End If
		
		' Retorno 0 tells the caller a row was loaded.
		mvarRetorno = 0
		
		Exit Sub
TrataErro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, (0), "Método: MoveDados")
		mvarRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Deletes without a BuscaChave check. Removing a row that does not exist still ends with
	''' Retorno 0.
	''' </summary>
	Public Sub Exclui()
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="092D9481-5FF6-4AAE-8418-5BC0B8438346"'
		Dim msql As String
		msql = ""
		
		On Error GoTo TrataErro
		
		msql = "DELETE FROM SAU_ESTRUT_FICHA_AVAL"
		msql = msql & " WHERE "
		msql = msql & " sfaCodEmpresa ='" & Replace(msfaCodEmpresa, "'", "''") & "'"
		msql = msql & " AND sfaCodFicha ='" & Replace(msfaCodFicha, "'", "''") & "'"
		msql = msql & " AND sfaCodAvaliacao ='" & Replace(msfaCodAvaliacao, "'", "''") & "'"
		msql = msql & " AND sfaCodQuesito ='" & Replace(msfaCodQuesito, "'", "''") & "'"
		' Rows are matched on company, form, group, question and question type, so TipoQuestao must hold
		' the stored type. With another value no row is removed and Retorno is still 0.
		msql = msql & " AND sfaTipoQuestao = " & msfaTipoQuestao
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mvarCn.Execute(msql)
		
		mvarRetorno = 0
		
		Exit Sub
TrataErro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, (0), "Método: Exclui")
		mvarRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Advances a list opened by MontaSet or MontaSetEsp. Call it in a loop until Retorno is 1.
	''' </summary>
	Public Sub LeProximo()
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset. Click for more: 'ms-help://MS.VSCC.v100/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mvarDset.MoveNext()
		
		If mvarDset.EOF Then
			' At the end of the list the properties keep the values of the last row read.
			mvarRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Errors are ignored so that cleanup still runs when the recordset is already closed. The
	''' connection is never closed here; it belongs to whoever set BD.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	
	''' <summary>
	''' Text fields start as "" and the database type as -1, so TipoBanco must be set before any
	''' query runs. mvarTotalSet starts False, but setting BD turns it on.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		mvarTipoBanco = -1
		msfaCodEmpresa = ""
		msfaCodFicha = ""
		msfaDenomFicha = ""
		msfaCodAvaliacao = ""
		msfaCodQuesito = ""
		mcadDenomGrupoAval = ""
		msqsDenomQuisito = ""
		mstqDenomTpQuestao = ""
		Class_Initialize_VB6()
	End Sub
	
#Region "IDisposable Support"
    ''' <summary>
    ''' Only the recordset is released; the connection stays open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
