''' <summary>
''' Reads and writes medical exam convocation rows in SAU_CONVOCACAO through an ADO connection.
''' Listing methods join these rows with MATRICULA_EXTERNA, EXAME_MEDICO and PESSOA_FUNC, keep the
''' open recordset in mvarDset, and copy the current row into the private fields through sMoveDados;
''' LeProximo then steps forward. Writes depend on call order: BuscaChave must run first, because it
''' records whether the key (person, exam code, exam date) exists, and Salva uses that result to
''' choose between INSERT and UPDATE. Outcomes are reported through Retorno rather than raised: 0
''' for success, 1 for no row, 2 for error, and 15 or 45 when Salva rejects the requested mode.
''' </summary>
Friend Class oSauConvoc
	Implements IDisposable

	''' <summary>
	''' Set by BuscaChave and read only by Salva to decide between INSERT and UPDATE for the current
	''' key.
	''' </summary>
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' True only after a BuscaChave that did not fail; Salva refuses to run while it is False, and
	''' only a failing BuscaChave sets it back.
	''' </summary>
	Private mvarBuscaChave As Boolean

	Private mvarCn As ADODB.Connection
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Result code of the last operation: 0 success, 1 no row, 2 error, 15 insert asked for an
	''' existing key, 45 update asked for a missing key.
	''' </summary>
	Private mvarRetorno As Short

	''' <summary>
	''' When True, MontaSet lists every convocation; when False, it fetches only the row matching
	''' the current key. Assigning BD resets it to True.
	''' </summary>
	Private mvarTotalSet As Boolean
	''' <summary>
	''' A value of 1 orders listings by person name; any other value orders them by
	''' mteNroMatrExterno.
	''' </summary>
	Private mvarOrdemSet As Short
	''' <summary>
	''' Starts at -1, which MontaSet and BuscaChave reject; it is passed to the date formatting
	''' calls, and a value of 0 makes MontaSetAlfa skip UPPER on the name column.
	''' </summary>
	Private mvarTipoBanco As Short
	Private mvarBuscaBloco As Boolean

  'tabela de SAU_CONVOCACAO
  Private mscnCodPessoa As Integer
  Private mscnCodExameMedico As String
  Private mscnTipoExameOcup As Short
  ''' <summary>
  ''' Object because sMoveDados stores "" for a NULL column and the database value otherwise; Salva
  ''' inserts NULL when its trimmed text is empty.
  ''' </summary>
  Private mscnDataExame As Object
  Private mscnHoraExame As String
  Private mscnLocalExame As String
  Private mscnObservacao As String

  'tabela de MATRICULA_EXTERNA
  Private mmteCodEmpresa As String
  Private mscnCodCNES As String
  Private mmteCodAgrupMatr As String
  Private mmteNroFilial As Short
  Private mmteNroFilialChave As Short
  Private mmteNroMatrExterno As Integer
  Private mmteNomeExtenso As String
  Private mmteNroMatrExtFinal As Integer

  'Campos de uso auxliar
  Private mscnDataInicio As Object
  ''' <summary>
  ''' Upper bound of the MontaSetEsp date range; the range is applied only when DataInicio is not
  ''' empty.
  ''' </summary>
  Private mscnDataFinal As Object

  'tabela de LOTACAO_FUNC
  Private mscnCodLotacao As String

  'tabela de EXAME_MEDICO
  Private mexmTipoExame As Short

  'tabela de EXAME_MEDICO
  Private mexmDenomExame As String

  'Campo alter para efetivar o exame de onde fora gerada a convocacao
  '===================================================================
  Private mscnCodFicha As String

  ''' <summary>
  ''' Written to scnCodFicha by both the INSERT and the UPDATE in Salva, and reloaded by sMoveDados.
  ''' </summary>
  Public Property CodFicha() As String
    Get
      CodFicha = mscnCodFicha
    End Get
    Set(ByVal Value As String)
      mscnCodFicha = Value
    End Set
  End Property

  ''' <summary>
  ''' Deletes all convocations of every person who has a MATRICULA_EXTERNA row for the current
  ''' CodEmpresa; no other property affects which rows are deleted.
  ''' </summary>
  Public Sub ExcluiGeral()
    Dim sSQL As String

    On Error GoTo Erro_Exclui

    sSQL = "DELETE FROM SAU_CONVOCACAO"
    sSQL = sSQL & " WHERE "
    sSQL = sSQL & " scnCodPessoa in"
    sSQL = sSQL & " (SELECT mteCodPessoa FROM MATRICULA_EXTERNA"
    ' Doubling single quotes keeps the company code inside the SQL literal.
    sSQL = sSQL & " WHERE mteCodEmpresa = '" & Replace(mmteCodEmpresa, "'", "''") & "')"

    mvarCn.Execute(sSQL)

    mvarRetorno = 0

    Exit Sub

Erro_Exclui:

    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
    mvarRetorno = 2

  End Sub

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

  ''' <summary>
  ''' Used as a filter by MontaSetEsp and MontaSetAlfa only when above 0, and overwritten by
  ''' sMoveDados with each row read, so a later listing filters by the last row's branch.
  ''' </summary>
  Public Property NroFilial() As Short
    Get
      NroFilial = mmteNroFilial
    End Get
    Set(ByVal Value As Short)
      mmteNroFilial = Value
    End Set
  End Property

  Public WriteOnly Property CodAgrupMatr() As String
    Set(ByVal Value As String)
      mmteCodAgrupMatr = Value
    End Set
  End Property

  ''' <summary>
  ''' Overwritten by sMoveDados with each row read, so calling MontaSetEsp again with a mode other
  ''' than 2 resumes from the last number read, inclusively.
  ''' </summary>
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

  Public WriteOnly Property CodEmpresa() As String
    Set(ByVal Value As String)
      mmteCodEmpresa = Value
    End Set
  End Property

  Public WriteOnly Property CodLotacao() As String
    Set(ByVal Value As String)
      mscnCodLotacao = Value
    End Set
  End Property

  ''' <summary>
  ''' Lists convocations for a company and matriculation grouping, capped at pTamBloco rows. With
  ''' NroMatrExterno 100, pModo 2 adds "= 100", and any other mode adds "&gt;= 100".
  ''' </summary>
  Public Sub MontaSetEsp(ByVal pTamBloco As Short, ByVal pModo As Short, ByVal pEmpExMed As String)

    Dim sSQL As String

    If mvarCn Is Nothing Then
      Call VBLibrary.VB6Methods.MsgBox6("oSauConvoc:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
      mvarRetorno = 2
      Exit Sub
    End If

    On Error GoTo Erro_MonstaSet

    ' The previous cursor is closed before a new recordset replaces it, so only one open recordset
    ' is held in mvarDset.
    If Not mvarDset Is Nothing AndAlso mvarDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mvarDset.Close()
    mvarDset = New ADODB.Recordset

    sSQL = "SELECT * FROM SAU_CONVOCACAO, MATRICULA_EXTERNA, EXAME_MEDICO, PESSOA_FUNC"
    sSQL = sSQL & " WHERE mteCodEmpresa = '" & Replace(mmteCodEmpresa, "'", "''") & "'"
    sSQL = sSQL & " AND scnCodPessoa = mteCodPessoa"
    sSQL = sSQL & " AND scnCodPessoa = pfuCodPessoa"
    sSQL = sSQL & " AND scnCodExameMedico = exmCodExameMedico"
    sSQL = sSQL & " AND exmCodEmpresa = '" & Replace(pEmpExMed, "'", "''") & "'"
    ' A branch of 0 or less leaves the branch out of the filter, so every branch is listed.
    If mmteNroFilial > 0 Then sSQL = sSQL & " AND mteNroFilial = " & mmteNroFilial
    sSQL = sSQL & " AND mteCodAgrupMatr = '" & Replace(mmteCodAgrupMatr, "'", "''") & "'"
    ' Only rows with mteCandidato = 0 are listed.
    sSQL = sSQL & " AND mteCandidato = 0"

    If pModo = 2 Then
      sSQL = sSQL & " AND mteNroMatrExterno = " & mmteNroMatrExterno
    Else
      sSQL = sSQL & " AND mteNroMatrExterno >= " & mmteNroMatrExterno
    End If

    If mscnCodLotacao <> "" Then
      sSQL = sSQL & " AND pfuCodLotacao = '" & Replace(mscnCodLotacao, "'", "''") & "'"
    End If

    'Se pelo menos uma das DATAS for diferente de ZERO...
    If mscnDataInicio <> "" Then
      ' BETWEEN includes both end dates, and each date is turned into a literal by CR_FormatData
      ' using the database type.
      sSQL = sSQL & " AND scnDataExame BETWEEN " & CR77Lib.oLib.CR_FormatData(mscnDataInicio, mvarTipoBanco)
      sSQL = sSQL & " AND " & CR77Lib.oLib.CR_FormatData(mscnDataFinal, mvarTipoBanco)
    End If

    If mvarOrdemSet = 1 Then
      sSQL = sSQL & " ORDER BY mteNomeExtenso ASC, mteCodPessoa ASC, scnCodExameMedico ASC, scnDataExame DESC"
    Else
      sSQL = sSQL & " ORDER BY mteNroMatrExterno ASC, mteCodPessoa ASC, scnCodExameMedico, scnDataExame DESC"
    End If

    With mvarDset
      ' MaxRecords limits the block size; in ADO a value of 0 means no limit.
      .MaxRecords = pTamBloco
      ' A forward-only cursor can be moved only forward, which LeProximo does.
      .Open(sSQL, mvarCn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockUnspecified, -1)

      'Verifica se o Set possui registros
      If .EOF Then
        ' With no rows, the fields keep the values they had before this call.
        mvarRetorno = 1
      Else
        Call sMoveDados()
      End If
    End With

    Exit Sub

Erro_MonstaSet:

    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
    mvarRetorno = 2

  End Sub

  Public ReadOnly Property DenomExame() As String
    Get
      DenomExame = mexmDenomExame
    End Get
  End Property

  ''' <summary>
  ''' Searches by person name under the same company, grouping and branch filters as MontaSetEsp.
  ''' With pArg "ana", pModo 0 matches LIKE 'ANA%', and any other mode matches LIKE '%ANA%'.
  ''' </summary>
  Public Sub MontaSetAlfa(ByVal pTamBloco As Short, ByVal pArg As String, ByVal pModo As Short, ByVal pEmpExMed As String)

    Dim sSQL As String

    If mvarCn Is Nothing Then
      Call VBLibrary.VB6Methods.MsgBox6("oSauConvoc:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
      mvarRetorno = 2
      Exit Sub
    End If

    On Error GoTo Erro_MonstaSet

    If Not mvarDset Is Nothing AndAlso mvarDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mvarDset.Close()
    mvarDset = New ADODB.Recordset

    sSQL = "SELECT * FROM SAU_CONVOCACAO, MATRICULA_EXTERNA, EXAME_MEDICO, PESSOA_FUNC"
    sSQL = sSQL & " WHERE mteCodEmpresa = '" & Replace(mmteCodEmpresa, "'", "''") & "'"
    sSQL = sSQL & " AND scnCodPessoa = mteCodPessoa"
    sSQL = sSQL & " AND scnCodPessoa = pfuCodPessoa"
    sSQL = sSQL & " AND scnCodExameMedico = exmCodExameMedico"
    sSQL = sSQL & " AND exmCodEmpresa = '" & Replace(pEmpExMed, "'", "''") & "'"
    If mmteNroFilial > 0 Then sSQL = sSQL & " AND mteNroFilial = " & mmteNroFilial
    sSQL = sSQL & " AND mteCodAgrupMatr = '" & Replace(mmteCodAgrupMatr, "'", "''") & "'"
    sSQL = sSQL & " AND mteCandidato = 0"

    ' The pattern is always upper-cased by UCase; for database type 0 the column is compared as
    ' stored, so whether case is ignored depends on the database's own comparison.
    If mvarTipoBanco = 0 Then
      sSQL = sSQL & " AND mteNomeExtenso "
    Else
      sSQL = sSQL & " AND UPPER(mteNomeExtenso) "
    End If

    If pModo = 0 Then
      'Somente os iniciados por
      sSQL = sSQL & " like '" & UCase(Replace(pArg, "'", "''")) & "%'"
    Else
      'Todos que Contenham
      sSQL = sSQL & " like '%" & UCase(Replace(pArg, "'", "''")) & "%'"
    End If

    If mvarOrdemSet = 1 Then
      sSQL = sSQL & " ORDER BY mteNomeExtenso ASC, mteCodPessoa ASC, scnCodExameMedico ASC, scnDataExame DESC"
    Else
      sSQL = sSQL & " ORDER BY mteNroMatrExterno ASC, mteCodPessoa ASC, scnCodExameMedico ASC, scnDataExame DESC"
    End If

    With mvarDset
      .MaxRecords = pTamBloco
      .Open(sSQL, mvarCn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockUnspecified, -1)

      'Verifica se o Set possui registros
      If .EOF Then
        mvarRetorno = 1
      Else
        Call sMoveDados()
      End If
    End With

    Exit Sub

Erro_MonstaSet:

    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSetAlfa")
    mvarRetorno = 2

  End Sub


  ''' <summary>
  ''' CodPessoa, CodExameMedico and DataExame together form the key used by BuscaChave, Exclui,
  ''' Salva's UPDATE and the keyed MontaSet.
  ''' </summary>
  Public Property CodPessoa() As Integer
    Get
      CodPessoa = mscnCodPessoa
    End Get
    Set(ByVal Value As Integer)
      mscnCodPessoa = Value
    End Set
  End Property

  Public Property CodExameMedico() As String
    Get
      CodExameMedico = mscnCodExameMedico
    End Get
    Set(ByVal Value As String)
      mscnCodExameMedico = Value
    End Set
  End Property

  Public Property TipoExameOcup() As Short
    Get
      TipoExameOcup = mscnTipoExameOcup
    End Get
    Set(ByVal Value As Short)
      mscnTipoExameOcup = Value
    End Set
  End Property

  ''' <summary>
  ''' Only a non-empty DataInicio turns on the date range in MontaSetEsp.
  ''' </summary>
  Public WriteOnly Property DataInicio() As Object
    Set(ByVal Value As Object)
      mscnDataInicio = Value
    End Set
  End Property

  Public WriteOnly Property DataFinal() As Object
    Set(ByVal Value As Object)
      mscnDataFinal = Value
    End Set
  End Property

  Public Property DataExame() As Object
    Get
      DataExame = mscnDataExame
    End Get
    Set(ByVal Value As Object)
      mscnDataExame = Value
    End Set
  End Property

  Public Property HoraExame() As String
    Get
      HoraExame = mscnHoraExame
    End Get
    Set(ByVal Value As String)
      mscnHoraExame = Value
    End Set
  End Property

  Public Property LocalExame() As String
    Get
      LocalExame = mscnLocalExame
    End Get
    Set(ByVal Value As String)
      mscnLocalExame = Value
    End Set
  End Property

  Public Property codCNES() As String
    Get
      codCNES = mscnCodCNES
    End Get
    Set(ByVal Value As String)
      mscnCodCNES = Value
    End Set
  End Property

	Public Property Observacao() As String
		Get
			Observacao = mscnObservacao
		End Get
		Set(ByVal Value As String)
			mscnObservacao = Value
		End Set
	End Property

	''' <summary>
	''' Assigning a connection sets TotalSet to True and BuscaBloco to False, so TotalSet must be
	''' set to False after BD when a keyed MontaSet is wanted.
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

	Public WriteOnly Property BuscaBloco() As Boolean
		Set(ByVal Value As Boolean)
			mvarBuscaBloco = Value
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

	''' <summary>
	''' Must be set before MontaSet or BuscaChave, because the constructor leaves -1, which both
	''' methods reject.
	''' </summary>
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
	''' Filters only by the exam's company. With TotalSet True it returns every convocation ordered
	''' by name, exam and newest date; with TotalSet False it returns the row matching the current
	''' key.
	''' </summary>
	Public Sub MontaSet(ByVal pEmpExMed As String)

		Dim sSQL As String

		If mvarCn Is Nothing Then
			Call VBLibrary.VB6Methods.MsgBox6("oSauConvoc:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If

		If mvarTipoBanco = -1 Then
			Call VBLibrary.VB6Methods.MsgBox6("oSauConvoc:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo Erro_MonstaSet

		' The previous recordset is closed and released before Execute supplies a new one.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If

		sSQL = "SELECT * FROM SAU_CONVOCACAO, MATRICULA_EXTERNA, EXAME_MEDICO, PESSOA_FUNC"
		sSQL = sSQL & " WHERE scnCodPessoa = mteCodPessoa"
		sSQL = sSQL & " AND scnCodPessoa = pfuCodPessoa"
		sSQL = sSQL & " AND scnCodExameMedico = exmCodExameMedico"
		sSQL = sSQL & " AND exmCodEmpresa = '" & Replace(pEmpExMed, "'", "''") & "'"

		If Not mvarTotalSet Then
			sSQL = sSQL & " AND scnCodPessoa =" & mscnCodPessoa
			sSQL = sSQL & " AND scnCodExameMedico ='" & Replace(mscnCodExameMedico, "'", "''") & "'"
			sSQL = sSQL & " AND scnDataExame = " & CR77Lib.oLib.CR_FormatData(mscnDataExame, mvarTipoBanco)
		Else
			' ORDER BY is added only in the full listing; the keyed query has no ordering.
			sSQL = sSQL & " ORDER BY mteNomeExtenso ASC, scnCodExameMedico ASC, scnDataExame DESC"
		End If

		' Execute returns the recordset directly, and MaxRecords is not set here, so no row cap
		' applies.
		mvarDset = mvarCn.Execute(sSQL, , 0)

		'Verifica se o Set possui registros
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If

		Exit Sub

Erro_MonstaSet: 

		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2

	End Sub

	''' <summary>
	''' Returns True when a row with the current key exists and stores that answer for Salva. If
	''' TipoBanco is unset it returns False without touching mvarBuscaChave; it never sets Retorno.
	''' </summary>
	Public Function BuscaChave() As Boolean

		Dim sSQL As String
		Dim RdoSet As ADODB.Recordset

		If mvarTipoBanco = -1 Then
			Call VBLibrary.VB6Methods.MsgBox6("oSauConvoc:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If

		On Error GoTo Erro_BuscaChave

		sSQL = "SELECT * FROM SAU_CONVOCACAO"
		sSQL = sSQL & " WHERE "
    sSQL = sSQL & " scnCodPessoa = " & mscnCodPessoa
    sSQL = sSQL & " AND scnCodExameMedico ='" & Replace(mscnCodExameMedico, "'", "''") & "'"
    sSQL = sSQL & " AND scnDataExame = " & CR77Lib.oLib.CR_FormatData(mscnDataExame, mvarTipoBanco)

    RdoSet = mvarCn.Execute(sSQL, , 0)

		If RdoSet.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If

		mvarBuscaChave = True

Fim_BuscaChave: 

		' Both the normal path and the error path, through Resume, reach this cleanup, so the
		' lookup recordset is always closed.
		If Not RdoSet Is Nothing Then RdoSet.Close()
		RdoSet = Nothing

    Exit Function

Erro_BuscaChave:

		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		' A failed lookup clears the flag, so Salva refuses until BuscaChave succeeds again.
		mvarBuscaChave = False
		BuscaChave = False
		Resume Fim_BuscaChave

	End Function

	''' <summary>
	''' pModo 1 requests an insert and any other value an update. A missing key with pModo 1
	''' inserts, and with any other mode gives 45. An existing key with pModo 1 gives 15, and with
	''' any other mode updates. The key is not checked again here, so changing it after BuscaChave
	''' is not detected.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)

		Dim sSQL As String
		Dim bModoAux As Short

		If Not mvarBuscaChave Then
			Call VBLibrary.VB6Methods.MsgBox6("oSauConvoc:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo Erro_Salva

		If mvarChaveExiste = False Then
			If pModo = 1 Then
				bModoAux = 1
			Else
				mvarRetorno = 45
        Exit Sub
      End If
    Else
      If pModo = 1 Then
        mvarRetorno = 15
        Exit Sub
      Else
        bModoAux = 0
      End If
    End If

    'Salva os Dados no Banco de Dados
    If bModoAux = 1 Then

      sSQL = "INSERT INTO SAU_CONVOCACAO("
      sSQL = sSQL & "scnCodPessoa,"
      sSQL = sSQL & "scnCodExameMedico,"
      sSQL = sSQL & "scnTipoExameOcup,"
      sSQL = sSQL & "scnDataExame,"
      sSQL = sSQL & "scnHoraExame,"
      sSQL = sSQL & "scnLocalExame,"
      sSQL = sSQL & "scnObservacao,"
      sSQL = sSQL & "scnCodFicha,"
      sSQL = sSQL & "scnCodCNES)"

      sSQL = sSQL & " VALUES ("
      sSQL = sSQL & mscnCodPessoa & ","
      sSQL = sSQL & "'" & Replace(mscnCodExameMedico, "'", "''") & "',"
      sSQL = sSQL & mscnTipoExameOcup & ","

      ' A blank or empty exam date is stored as NULL; otherwise CR_FormatDataEdit builds the date
      ' literal.
      If Trim(mscnDataExame) = "" Then
        sSQL = sSQL & "NULL,"
      Else
        sSQL = sSQL & CR77Lib.oLib.CR_FormatDataEdit(mscnDataExame, mvarTipoBanco, "") & ","
      End If

      sSQL = sSQL & "'" & Replace(mscnHoraExame, "'", "''") & "',"
      ' Location and observation text go through CR_fCheckTexto instead of the quote doubling used
      ' for the other text columns.
      sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mscnLocalExame) & "',"
      sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mscnObservacao) & "',"
      sSQL = sSQL & "'" & Replace(mscnCodFicha, "'", "''") & "',"
      sSQL = sSQL & "'" & Replace(mscnCodCNES, "'", "''") & "')" 'sempre por ultimo, por razao da virgula na SQL acima

    Else

      ' The key columns are not updated; they only identify the row in the WHERE clause.
      sSQL = "UPDATE SAU_CONVOCACAO SET "
      sSQL = sSQL & "scnTipoExameOcup = " & mscnTipoExameOcup & ","
      sSQL = sSQL & "scnHoraExame ='" & Replace(mscnHoraExame, "'", "''") & "',"
      sSQL = sSQL & "scnLocalExame ='" & CR77Lib.oLib.CR_fCheckTexto(mscnLocalExame) & "',"
      sSQL = sSQL & "scnObservacao ='" & CR77Lib.oLib.CR_fCheckTexto(mscnObservacao) & "',"
      sSQL = sSQL & "scnCodFicha ='" & Replace(mscnCodFicha, "'", "''") & "',"
      sSQL = sSQL & "scnCodCNES ='" & Replace(mscnCodCNES, "'", "''") & "'"

      sSQL = sSQL & " WHERE "
      sSQL = sSQL & " scnCodPessoa = " & mscnCodPessoa
      sSQL = sSQL & " AND scnCodExameMedico ='" & Replace(mscnCodExameMedico, "'", "''") & "'"
      sSQL = sSQL & " AND scnDataExame = " & CR77Lib.oLib.CR_FormatData(mscnDataExame, mvarTipoBanco)

    End If

    mvarCn.Execute(sSQL)

    mvarRetorno = 0

Fim_Salva:

    Exit Sub

Erro_Salva:

		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		' The error exits through Fim_Salva with Retorno left at 2.
		Resume Fim_Salva

	End Sub

	''' <summary>
	''' Copies the current row of mvarDset into the fields. Every column named here must be present
	''' in the result; the SELECT * joins in the listing methods provide them, and a missing column
	''' leads to the error path with Retorno 2.
	''' </summary>
	Private Sub sMoveDados()

		On Error GoTo Erro_MoveDados

		'Verifica se o Dset Existe
    If mvarDset Is Nothing Then
      mvarRetorno = 1
      Exit Sub
    End If

		'Verifica se o Dset esta vazio
    If mvarDset.EOF Then
			mvarRetorno = 1
      Exit Sub
    End If

    'Tabela SAU_CONVOCACAO
    If IsDBNull(mvarDset.Fields("scnCodPessoa").Value) Then mscnCodPessoa = 0 Else mscnCodPessoa = mvarDset.Fields("scnCodPessoa").Value
    ' Each NULL column becomes 0 for numeric fields and "" for text fields and for the date.
    If IsDBNull(mvarDset.Fields("scnCodExameMedico").Value) Then mscnCodExameMedico = "" Else mscnCodExameMedico = mvarDset.Fields("scnCodExameMedico").Value
    If IsDBNull(mvarDset.Fields("scnTipoExameOcup").Value) Then mscnTipoExameOcup = 0 Else mscnTipoExameOcup = mvarDset.Fields("scnTipoExameOcup").Value
    If IsDBNull(mvarDset.Fields("scnDataExame").Value) Then mscnDataExame = "" Else mscnDataExame = mvarDset.Fields("scnDataExame").Value
    If IsDBNull(mvarDset.Fields("scnHoraExame").Value) Then mscnHoraExame = "" Else mscnHoraExame = mvarDset.Fields("scnHoraExame").Value
    If IsDBNull(mvarDset.Fields("scnLocalExame").Value) Then mscnLocalExame = "" Else mscnLocalExame = mvarDset.Fields("scnLocalExame").Value
    If IsDBNull(mvarDset.Fields("scnObservacao").Value) Then mscnObservacao = "" Else mscnObservacao = mvarDset.Fields("scnObservacao").Value
    If IsDBNull(mvarDset.Fields("scnCodFicha").Value) Then mscnCodFicha = "" Else mscnCodFicha = mvarDset.Fields("scnCodFicha").Value
    If IsDBNull(mvarDset.Fields("scnCodCNES").Value) Then mscnCodCNES = "" Else mscnCodCNES = mvarDset.Fields("scnCodCNES").Value

    'Tabela MATRICULA_EXTERNA
    If IsDBNull(mvarDset.Fields("mteNroMatrExterno").Value) Then mmteNroMatrExterno = 0 Else mmteNroMatrExterno = mvarDset.Fields("mteNroMatrExterno").Value
    ' Branch and matriculation number are replaced here, which also changes the filters used by
    ' the next listing.
    If IsDBNull(mvarDset.Fields("mteNroFilial").Value) Then mmteNroFilial = 0 Else mmteNroFilial = mvarDset.Fields("mteNroFilial").Value
    If IsDBNull(mvarDset.Fields("mteNomeExtenso").Value) Then mmteNomeExtenso = "" Else mmteNomeExtenso = mvarDset.Fields("mteNomeExtenso").Value

    'Tabela EXAME_MEDICO
    If IsDBNull(mvarDset.Fields("exmDenominacao").Value) Then mexmDenomExame = "" Else mexmDenomExame = mvarDset.Fields("exmDenominacao").Value
    ' Exam type and name come from EXAME_MEDICO and are read-only outside this method.
    If IsDBNull(mvarDset.Fields("exmTipoExame").Value) Then mexmTipoExame = 0 Else mexmTipoExame = mvarDset.Fields("exmTipoExame").Value

    mvarRetorno = 0

    Exit Sub

Erro_MoveDados:

    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
    mvarRetorno = 2

  End Sub

  ''' <summary>
  ''' Deletes the rows matching the current key; it does not require BuscaChave to have run.
  ''' </summary>
  Public Sub Exclui()

    Dim sSQL As String

    On Error GoTo Erro_Exclui

    sSQL = "DELETE FROM SAU_CONVOCACAO"
    sSQL = sSQL & " WHERE "
    sSQL = sSQL & " scnCodPessoa = " & mscnCodPessoa
    sSQL = sSQL & " AND scnCodExameMedico ='" & Replace(mscnCodExameMedico, "'", "''") & "'"
    sSQL = sSQL & " AND scnDataExame = " & CR77Lib.oLib.CR_FormatData(mscnDataExame, mvarTipoBanco)

    mvarCn.Execute(sSQL)

    mvarRetorno = 0

    Exit Sub

Erro_Exclui:

    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
    mvarRetorno = 2

  End Sub

  ''' <summary>
  ''' Advances the cursor and loads the next row. Errors are ignored here, and Retorno becomes 1
  ''' once the end of the rows, or of the MaxRecords block, is reached, or when no listing has been
  ''' made.
  ''' </summary>
  Public Sub LeProximo()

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

  End Sub

  Private Sub Class_Initialize_VB6()

  End Sub

  ''' <summary>
  ''' Errors are ignored, so closing a recordset that is already closed does not propagate an error.
  ''' </summary>
  Private Sub Class_Terminate_VB6()

    On Error Resume Next
    If Not mvarDset Is Nothing Then mvarDset.Close()
    mvarDset = Nothing

  End Sub

  ''' <summary>
  ''' Text fields start as "", and TipoBanco starts at -1 so that the caller has to set it before
  ''' any query.
  ''' </summary>
  Public Sub New()
    MyBase.New()

    mvarChaveExiste = False
    mvarBuscaChave = False

    mvarCn = Nothing
    mvarDset = Nothing
    mvarTipoBanco = -1

    mscnCodExameMedico = ""
    mscnHoraExame = ""
    mscnLocalExame = ""
    mscnObservacao = ""

    mmteCodEmpresa = ""
    mscnCodCNES = ""
    mmteCodAgrupMatr = ""
    mmteNomeExtenso = ""

    mscnCodLotacao = ""

    mexmDenomExame = ""
    mscnCodFicha = ""

    Class_Initialize_VB6()
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

  ''' <summary>
  ''' Releases the recordset through Class_Terminate_VB6 whatever the value of disposing.
  ''' </summary>
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    Class_Terminate_VB6()
  End Sub

End Class
