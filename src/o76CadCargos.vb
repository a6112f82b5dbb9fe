' Reads and writes rows of the CES_CARGO table of job positions through an ADO connection. Callers
' set the key and filter properties, assign BD and TipoBanco, then call MontaSet or
' MontaSetESocial to open a recordset; its current row is copied into the private fields, and
' LeProximo walks the rest. For writes, BuscaChave must run first: it records whether the
' company/position key exists, and Salva uses that result to choose INSERT or UPDATE, or to
' refuse. Exclui deletes by the same key, and every operation reports through Retorno. Which
' optional columns are read and written depends on column checks made at construction and on
' customer identifiers.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VB6Methods
Friend Class o76CadCargos
	Implements IDisposable
	''' <summary>
	''' Set by BuscaChave to record whether the current CodEmpresa/CodCargo pair was found; Salva
	''' reads it to pick insert or update.
	''' </summary>
	Private mvarChaveExiste As Boolean = False
	''' <summary>
	''' True only after BuscaChave has finished without error, and only BuscaChave changes it. Salva
	''' refuses to run while it is False, so changing the key without a new BuscaChave reuses the
	''' earlier result.
	''' </summary>
	Private mvarBuscaChave As Boolean = False
	Private mvarCn As ADODB.Connection = Nothing
	''' <summary>
	''' Recordset opened by MontaSet or MontaSetESocial and advanced by LeProximo; it is closed and
	''' released before each new query and on Dispose.
	''' </summary>
	Private mvarDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Result code of the last operation: 0 success, 1 nothing found or end reached, 2 error, and
	''' 15 or 45 from a Salva mode mismatch.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' When True, MontaSet lists every position of the company; when False, it fetches only the row
	''' for CodCargo.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarTodosCargos As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' -1 means the database kind was never given, and MontaSet, MontaSetESocial and BuscaChave
	''' stop before building SQL while it keeps that value. Otherwise it selects the numeric sort
	''' expression and the date literal format.
	''' </summary>
	Private mvarTipoBanco As Short = -1
	Private mSomenteCargoPublico As Boolean
	Private mCodEmpresa As String = ""
	Private mCodCargo As String = ""
	Private mDenominacao As String = ""
	Private mCodCBO As String = ""
	Private mDenomEstrangeira As String = ""
	Private mHabilitado As Short
	''' <summary>
	''' Only the value 1 makes list ordering numeric; any other value sorts CodCargo as text.
	''' </summary>
	Private mvarCargoNumerico As Short
	Private mCodCBO2002 As String = ""
	Private mMenorAprendiz As Short
	Private mIdSecretaria As Short
    Private mNomeJobId As String = ""
    Public Property NomeJobId() As String
        Get
            NomeJobId = mNomeJobId
        End Get
        Set(ByVal Value As String)
            mNomeJobId = Value
        End Set
    End Property
	''' <summary>
	''' Per-instance customer id, compared with fixed ids to decide the secretariat/job and IDCARGO1
	''' columns; the foreign-name column depends on HSIS.CustomID instead.
	''' </summary>
	Private mCustomID As String = ""
	Private mCodigoJobId As Integer
	Private mESindCargoPublico As Short
	Private mESacumCargo As Short
	Private mEScontagemEsp As Short
	Private mESdedicExcl As Short
	Private mESnrLei As String = ""
	Private mESdtLei As String
	Private mESsitCargo As Short
	Private mIDCARGO1 As Short
	Private mElegivelFuncConf As Short
	''' <summary>
	''' Set at construction when CES_CARGO has an ElegivelFuncConf column, and it gates both reading
	''' and writing that column.
	''' </summary>
	Private bElegFuncConf As Boolean
    ''' <summary>
    ''' Maps to the column named CES_CARGO in reads, inserts and updates; MontaSetESocial keeps only
    ''' rows where that column is 0 or null.
    ''' </summary>
    Private mNIntegraESocial As Short

	'Indicador de carreira
	Dim mElegivelAvalCompet As Short
	Dim mElegivelAvalMetas As Short
	''' <summary>
	''' Set at construction when ElegivelAvalCompet exists; ElegivelAvalCompet and ElegivelAvalMetas
	''' are then read and written together, so the second column is taken as present along with the
	''' first.
	''' </summary>
	Dim bElegivelAvalCompet As Boolean
	Dim mCodCarreira As String = ""
	'Fim - Indicador de carreira
	Public WriteOnly Property SomenteCargoPublico() As Boolean
		Set(ByVal Value As Boolean)
			mSomenteCargoPublico = Value
		End Set
	End Property
	Public WriteOnly Property TodosCargos() As Boolean
		Set(ByVal Value As Boolean)
			mvarTodosCargos = Value
		End Set
	End Property
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	Public WriteOnly Property CustomID() As String
		Set(ByVal Value As String)
			' Uppercasing makes the comparisons with the uppercase ids independent of the caller's
			' casing, e.g. "cst0003" matches "CST0003".
			mCustomID = UCase(Value)
		End Set
	End Property
	Public Property DenomEstrangeira() As String
		Get
			DenomEstrangeira = mDenomEstrangeira
		End Get
		Set(ByVal Value As String)
			mDenomEstrangeira = Value
		End Set
	End Property
	Public Property Denominacao() As String
		Get
			Denominacao = mDenominacao
		End Get
		Set(ByVal Value As String)
			mDenominacao = Value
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
    Public Property CodCarreira() As String
        Get
            CodCarreira = mCodCarreira
        End Get
        Set(ByVal Value As String)
            mCodCarreira = Value
        End Set
    End Property

	Public Property CodCBO() As String
		Get
			CodCBO = mCodCBO
		End Get
		Set(ByVal Value As String)
			mCodCBO = Value
		End Set
	End Property
	Public Property CodCBO2002() As String
		Get
			CodCBO2002 = mCodCBO2002
		End Get
		Set(ByVal Value As String)
			mCodCBO2002 = Value
		End Set
	End Property
	Public WriteOnly Property CargoNumerico() As Short
		Set(ByVal Value As Short)
			mvarCargoNumerico = Value
		End Set
	End Property
	''' <summary>
	''' In list mode the value 9 is read as a filter request by MontaSet rather than as a value to
	''' store.
	''' </summary>
	Public Property Habilitado() As Short
		Get
			Habilitado = mHabilitado
		End Get
		Set(ByVal Value As Short)
			mHabilitado = Value
		End Set
	End Property
	Public Property ESindCargoPublico() As Short
		Get
			ESindCargoPublico = mESindCargoPublico
		End Get
		Set(ByVal Value As Short)
			mESindCargoPublico = Value
		End Set
	End Property
	Public Property ESacumCargo() As Short
		Get
			ESacumCargo = mESacumCargo
		End Get
		Set(ByVal Value As Short)
			mESacumCargo = Value
		End Set
	End Property
	Public Property EScontagemEsp() As Short
		Get
			EScontagemEsp = mEScontagemEsp
		End Get
		Set(ByVal Value As Short)
			mEScontagemEsp = Value
		End Set
	End Property
	Public Property ESdedicExcl() As Short
		Get
			ESdedicExcl = mESdedicExcl
		End Get
		Set(ByVal Value As Short)
			mESdedicExcl = Value
		End Set
	End Property
	Public Property ESnrLei() As String
		Get
			ESnrLei = mESnrLei
		End Get
		Set(ByVal Value As String)
			mESnrLei = Value
		End Set
	End Property
	Public Property ESdtLei() As String
		Get
			ESdtLei = mESdtLei
		End Get
		Set(ByVal Value As String)
			mESdtLei = Value
		End Set
	End Property
	Public Property ESsitCargo() As Short
		Get
			ESsitCargo = mESsitCargo
		End Get
		Set(ByVal Value As Short)
			mESsitCargo = Value
		End Set
	End Property

	Public Property MenorAprendiz() As Short
		Get
			MenorAprendiz = mMenorAprendiz
		End Get
		Set(ByVal Value As Short)
			mMenorAprendiz = Value
		End Set
	End Property
	Public Property IDCARGO1() As Short
		Get
			IDCARGO1 = mIDCARGO1
		End Get
		Set(ByVal Value As Short)
			mIDCARGO1 = Value
		End Set
	End Property
	Public Property IdSecretaria() As Short
		Get
			IdSecretaria = mIdSecretaria
		End Get
		Set(ByVal Value As Short)
			mIdSecretaria = Value
		End Set
	End Property
	Public Property CodigoJobId() As Integer
		Get
			CodigoJobId = mCodigoJobId
		End Get
		Set(ByVal Value As Integer)
			mCodigoJobId = Value
		End Set
	End Property
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Any new connection switches to list mode, so a single-record read needs TotalSet =
			' False set after BD.
			mvarTotalSet = True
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
    Public Property ElegivelFuncConf() As Short
        Get
            ElegivelFuncConf = mElegivelFuncConf
        End Get
        Set(ByVal Value As Short)
            mElegivelFuncConf = Value
        End Set
    End Property
    Public Property ElegivelAvalCompet() As Short
        Get
            ElegivelAvalCompet = mElegivelAvalCompet
        End Get
        Set(ByVal Value As Short)
            mElegivelAvalCompet = Value
        End Set
    End Property
    Public Property ElegivelAvalMetas() As Short
        Get
            ElegivelAvalMetas = mElegivelAvalMetas
        End Get
        Set(ByVal Value As Short)
            mElegivelAvalMetas = Value
        End Set
    End Property

    Public Property NIntegraESocial() As Short
        Get
            NIntegraESocial = mNIntegraESocial
        End Get
        Set(ByVal Value As Short)
            mNIntegraESocial = Value
        End Set
    End Property
	''' <summary>
	''' Opens the position recordset for the current company and loads its first row into the
	''' properties; Retorno is 1 when nothing matches and 2 on error.
	''' </summary>
	Public Sub MontaSet()
		On Error GoTo TrataErro
		Dim Sql As String
		Sql = ""
		' Both checks run before the old recordset is closed, so a failed precondition leaves any
		' open set untouched.
		If mvarCn Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mvarRetorno = 2
			Exit Sub
		End If
		If mvarTipoBanco = -1 Then
			Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mvarRetorno = 2
			Exit Sub
		End If
		' Closes the previous recordset; its own Resume Next handler ignores the error raised when
		' none is open yet.
		Class_Terminate_VB6()
		mvarDset = New ADODB.Recordset
		Sql = "SELECT * FROM CES_CARGO"
		Sql = Sql & " WHERE CodEmpresa ='" & fTextoSql(mCodEmpresa) & "'"
		If Not mvarTodosCargos Then
			If mSomenteCargoPublico Then
				Sql = Sql & " And ESindCargoPublico = 2"
			Else
				Sql = Sql & " And (ESindCargoPublico is null or ESindCargoPublico = 0 or ESindCargoPublico = 1)"
			End If
		End If
		' Single-key mode filters by CodCargo and adds no ORDER BY, while list mode may filter on
		' Habilitado and always sorts.
		If Not mvarTotalSet Then
			Sql = Sql & " AND CodCargo ='" & fTextoSql(mCodCargo) & "'"
		Else
			' 9 works as a sentinel: it selects rows whose Habilitado is 0 or null, so a row
			' stored with 1 is left out.
			If mHabilitado = 9 Then
				Sql = Sql & " AND (Habilitado = 0 OR Habilitado Is Null)"
			End If
			If mvarOrdemSet = 0 Then
				' Text sorting would place "10" before "2", and the numeric expression chosen per
				' TipoBanco puts 2 before 10. The third branch also fires when HSIS.BDClasse is 3
				' or 4, as long as TipoBanco is neither 0 nor 1.
				If mvarCargoNumerico = 1 Then
					If mvarTipoBanco = 0 Then
						Sql = Sql & " ORDER BY Val(Codcargo) ASC"
					ElseIf mvarTipoBanco = 1 Then
						Sql = Sql & " ORDER BY TO_NUMBER(Codcargo) ASC"
					ElseIf mvarTipoBanco = 2 Or HSIS.BDClasse = 3 Or HSIS.BDClasse = 4 Then
						Sql = Sql & " ORDER BY Cast(Codcargo as int) ASC"
					Else
						Sql = Sql & " ORDER BY TO_NUMBER(Codcargo) ASC"
					End If
				Else
					Sql = Sql & " ORDER BY CodCargo ASC"
				End If
			Else
				Sql = Sql & " ORDER BY Denominacao ASC"
			End If
		End If
		' Only the first row is copied now; later rows arrive through LeProximo.
		mvarDset = mvarCn.Execute(Sql, , 0)
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		Exit Sub
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mvarRetorno = 2
		Exit Sub
		Resume 
	End Sub
    ''' <summary>
    ''' Builds the same query as MontaSet with one extra filter: only rows whose CES_CARGO column,
    ''' the NIntegraESocial value, is 0 or null. Its error messages carry the MontaSet method name.
    ''' </summary>
    Public Sub MontaSetESocial()
        On Error GoTo TrataErro
        Dim Sql As String
        Sql = ""
        If mvarCn Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        Class_Terminate_VB6()
        mvarDset = New ADODB.Recordset
        Sql = "SELECT * FROM CES_CARGO"
        Sql = Sql & " WHERE CodEmpresa ='" & fTextoSql(mCodEmpresa) & "'"
        Sql = Sql & " AND (CES_CARGO = 0 OR CES_CARGO Is Null)"
        If Not mvarTodosCargos Then
            If mSomenteCargoPublico Then
                Sql = Sql & " And ESindCargoPublico = 2"
            Else
                Sql = Sql & " And (ESindCargoPublico is null or ESindCargoPublico = 0 or ESindCargoPublico = 1)"
            End If
        End If
        If Not mvarTotalSet Then
            Sql = Sql & " AND CodCargo ='" & fTextoSql(mCodCargo) & "'"
        Else
            If mHabilitado = 9 Then
                Sql = Sql & " AND (Habilitado = 0 OR Habilitado Is Null)"
            End If
            If mvarOrdemSet = 0 Then
                If mvarCargoNumerico = 1 Then
                    If mvarTipoBanco = 0 Then
                        Sql = Sql & " ORDER BY Val(Codcargo) ASC"
                    ElseIf mvarTipoBanco = 1 Then
                        Sql = Sql & " ORDER BY TO_NUMBER(Codcargo) ASC"
                    ElseIf mvarTipoBanco = 2 Or HSIS.BDClasse = 3 Or HSIS.BDClasse = 4 Then
                        Sql = Sql & " ORDER BY Cast(Codcargo as int) ASC"
                    Else
                        Sql = Sql & " ORDER BY TO_NUMBER(Codcargo) ASC"
                    End If
                Else
                    Sql = Sql & " ORDER BY CodCargo ASC"
                End If
            Else
                Sql = Sql & " ORDER BY Denominacao ASC"
            End If
        End If
        mvarDset = mvarCn.Execute(Sql, , 0)
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If
        Exit Sub
TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mvarRetorno = 2
    End Sub
	''' <summary>
	''' Checks whether the CodEmpresa/CodCargo pair exists, using a local recordset so that a
	''' listing open in mvarDset stays positioned. It must precede Salva and returns False on any
	''' error.
	''' </summary>
	Public Function BuscaChave() As Boolean
		On Error GoTo TrataErro
		Dim Sql As String
		Sql = ""
		If mvarCn Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			mvarRetorno = 2
			Exit Function
		End If
		' Unlike the connection check, this exit leaves Retorno and both search flags unchanged,
		' so Salva still blocks if no earlier search succeeded.
		If mvarTipoBanco = -1 Then
			Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		Sql = "SELECT * FROM CES_CARGO"
		Sql = Sql & " WHERE "
		Sql = Sql & " CodEmpresa ='" & fTextoSql(mCodEmpresa) & "'"
		Sql = Sql & " AND CodCargo ='" & fTextoSql(mCodCargo) & "'"
		Dim rsChave As ADODB.Recordset
		rsChave = mvarCn.Execute(Sql, , 0)
		If rsChave.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		rsChave.Close()
		' Set only after the query has run without error.
		mvarBuscaChave = True
TrataFim: 
		Exit Function
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mvarBuscaChave = False
        BuscaChave = False
		Resume TrataFim
	End Function

	''' <summary>
	''' pModo 1 means insert, and any other value means update. The mode is checked against the
	''' BuscaChave result: inserting an existing key gives Retorno 15, updating a missing key gives
	''' 45, and in both cases nothing is written.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
        On Error GoTo TrataErro
        Dim vTipoSave As Short
        Dim Sql As String
        Dim CustomId As String
        Dim CustomId2 As String
        Dim CustomId3 As String
        Sql = ""

        If Not mvarBuscaChave Then
            Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mvarRetorno = 2
            Exit Sub
        End If

        If Not mvarChaveExiste Then 'Inserir
            If pModo = 1 Then
                vTipoSave = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                vTipoSave = 0
            End If
        End If

' The error handler can jump back here to rebuild and re-execute the same statement.
Repete:
        ' The INSERT column list and VALUES list are built under identical conditions and in
        ' identical order. Any optional column added to one must be added to the other at the same
        ' position.
        If vTipoSave = 1 Then
            Sql = "INSERT INTO CES_CARGO "
            Sql = Sql & "("
            Sql = Sql & "CodEmpresa"
            Sql = Sql & ",CodCargo"
            Sql = Sql & ",Denominacao"
            Sql = Sql & ",CodCBO"
            Sql = Sql & ",CodCBO2002"
            ' The foreign-name column depends on the global HSIS.CustomID, whereas the
            ' secretariat/job and IDCARGO1 columns below depend on the instance CustomID.
            CustomId = HSIS.CustomID
            If CustomId = "CST0023" Or CustomId = "CST0047" Or CustomId = "CST0097" Then
                Sql = Sql & ",Habilitado"
                Sql = Sql & ",DenomEstrangeira"
            Else
                Sql = Sql & ",Habilitado"
            End If
            Sql = Sql & ",IdCotaMenorAprendiz"
            If mCustomID = "CST0003" Then
                Sql = Sql & ",IdSecretaria, IdJobId"
            End If
            Sql = Sql & ",ESindCargoPublico"
            Sql = Sql & ",ESacumCargo"
            Sql = Sql & ",EScontagemEsp"
            Sql = Sql & ",ESdedicExcl"
            Sql = Sql & ",ESnrLei"
            Sql = Sql & ",ESdtLei"
            Sql = Sql & ",ESsitCargo"
            If bElegFuncConf Then
                Sql = Sql & ",ElegivelFuncConf"
            End If
            'BB 214
            If mCustomID = "CST0146" Then
                Sql = Sql & ",IDCARGO1"
            End If
            Sql = Sql & ",CES_CARGO"
            If bElegivelAvalCompet Then
                Sql = Sql & ",ElegivelAvalCompet,ElegivelAvalMetas"
            End If
            Sql = Sql & ",CodCarreira"
            Sql = Sql & ")"
            Sql = Sql & " VALUES "
            Sql = Sql & "("
            Sql = Sql & "'" & fTextoSql(mCodEmpresa) & "'"
            Sql = Sql & ",'" & fTextoSql(mCodCargo) & "'"
            Sql = Sql & ",'" & oLib.CR_fCheckTexto(mDenominacao) & "'"
            Sql = Sql & ",'" & fTextoSql(mCodCBO) & "','" & fTextoSql(mCodCBO2002) & "'"
            Sql = Sql & "," & mHabilitado
            CustomId2 = HSIS.CustomID
            If CustomId2 = "CST0023" Or CustomId2 = "CST0047" Or CustomId2 = "CST0097" Then
                Sql = Sql & ",'" & oLib.CR_fCheckTexto(mDenomEstrangeira) & "'"
            End If

            Sql = Sql & "," & mMenorAprendiz

            If mCustomID = "CST0003" Then
                Sql = Sql & "," & mIdSecretaria
                Sql = Sql & "," & mCodigoJobId
            End If

            Sql = Sql & "," & mESindCargoPublico
            Sql = Sql & "," & mESacumCargo
            Sql = Sql & "," & mEScontagemEsp
            Sql = Sql & "," & mESdedicExcl
            Sql = Sql & ",'" & fTextoSql(mESnrLei) & "'"
            ' A value that IsDate6 rejects is stored as NULL; otherwise CR_FormatDataEdit renders
            ' it as a literal for the database kind held in TipoBanco.
            If Not IsDate6(mESdtLei) Then
                Sql = Sql & ",NULL"
            Else
                Sql = Sql & "," & oLib.CR_FormatDataEdit(mESdtLei, mvarTipoBanco, "")
            End If
            Sql = Sql & "," & mESsitCargo
            If bElegFuncConf Then
                Sql = Sql & "," & mElegivelFuncConf
            End If
            'BB 214
            If mCustomID = "CST0146" Then
                Sql = Sql & "," & mIDCARGO1
            End If
            ' This value fills the CES_CARGO column named in the list above.
            Sql = Sql & "," & mNIntegraESocial

            If bElegivelAvalCompet Then
                Sql = Sql & "," & mElegivelAvalCompet
                Sql = Sql & "," & mElegivelAvalMetas
            End If

            Sql = Sql & ",'" & fTextoSql(mCodCarreira) & "'"

            Sql = Sql & ")"
        Else
            ' The key columns are not changed here; they only select the row in the WHERE clause.
            Sql = "UPDATE CES_CARGO SET "
            Sql = Sql & "Denominacao ='" & oLib.CR_fCheckTexto(mDenominacao) & "'"
            Sql = Sql & ",CodCBO ='" & fTextoSql(mCodCBO) & "'"
            Sql = Sql & ",CodCBO2002 ='" & fTextoSql(mCodCBO2002) & "'"
            Sql = Sql & ",Habilitado = " & mHabilitado
            CustomId3 = HSIS.CustomID
            If CustomId3 = "CST0023" Or CustomId3 = "CST0047" Or CustomId3 = "CST0097" Then
                Sql = Sql & ",DenomEstrangeira = '" & oLib.CR_fCheckTexto(mDenomEstrangeira) & "'"
            End If

            Sql = Sql & ",IdCotaMenorAprendiz = " & mMenorAprendiz

            If mCustomID = "CST0003" Then
                Sql = Sql & ",IdSecretaria = " & mIdSecretaria
                Sql = Sql & ",IdJobId = " & mCodigoJobId
            End If

            Sql = Sql & ",ESindCargoPublico = " & mESindCargoPublico
            Sql = Sql & ",ESacumCargo = " & mESacumCargo
            Sql = Sql & ",EScontagemEsp = " & mEScontagemEsp
            Sql = Sql & ",ESdedicExcl = " & mESdedicExcl
            Sql = Sql & ",ESnrLei ='" & fTextoSql(mESnrLei) & "'"
            If IsDate6(mESdtLei) Then
                Sql = Sql & ",ESdtLei = " & oLib.CR_FormatDataEdit(mESdtLei, mvarTipoBanco, "")
            Else
                Sql = Sql & ",ESdtLei = NULL"
            End If
            Sql = Sql & ",ESsitCargo = " & mESsitCargo
            If bElegFuncConf Then
                Sql = Sql & ",ElegivelFuncConf = " & mElegivelFuncConf
            End If
            'BB 214
            If mCustomID = "CST0146" Then
                Sql = Sql & ",IDCARGO1 = " & mIDCARGO1
            End If
            Sql = Sql & ",CES_CARGO = " & mNIntegraESocial

            If bElegivelAvalCompet Then
                Sql = Sql & ",ElegivelAvalCompet = " & mElegivelAvalCompet
                Sql = Sql & ",ElegivelAvalMetas = " & mElegivelAvalMetas
            End If

            Sql = Sql & ",CodCarreira ='" & fTextoSql(mCodCarreira) & "'"

            Sql = Sql & " WHERE "
            Sql = Sql & " CodEmpresa ='" & fTextoSql(mCodEmpresa) & "'"
            Sql = Sql & " AND CodCargo ='" & fTextoSql(mCodCargo) & "'"
        End If
        mvarCn.Execute(Sql, , -1)
        mvarRetorno = 0
Rstmp:
        Exit Sub
TrataErro:
        ' A return value of 4 from the error display sends control back to Repete to retry; any
        ' other value leaves Retorno at 2.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume Repete
        End If
        mvarRetorno = 2
        Resume Rstmp
    End Sub
	''' <summary>
	''' Copies the current row of mvarDset into the fields, turning nulls into "" or 0. The key
	''' fields are overwritten too, so after a list read CodEmpresa and CodCargo describe the
	''' current row, and Salva or Exclui act on that row.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo TrataErro
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		If IsDBNull(mvarDset.Fields("CodEmpresa").Value) Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = mvarDset.Fields("CodEmpresa").Value
		End If
		If IsDBNull(mvarDset.Fields("CodCargo").Value) Then
			mCodCargo = ""
		Else
			mCodCargo = mvarDset.Fields("CodCargo").Value
		End If
		If IsDBNull(mvarDset.Fields("Denominacao").Value) Then
			mDenominacao = ""
		Else
			mDenominacao = mvarDset.Fields("Denominacao").Value
		End If
		If IsDBNull(mvarDset.Fields("CodCBO").Value) Then
			mCodCBO = ""
		Else
			mCodCBO = mvarDset.Fields("CodCBO").Value
		End If
		If IsDBNull(mvarDset.Fields("CodCBO2002").Value) Then
			mCodCBO2002 = ""
		Else
			mCodCBO2002 = mvarDset.Fields("CodCBO2002").Value
		End If
		If IsDBNull(mvarDset.Fields("Habilitado").Value) Then
			mHabilitado = 0
		Else
			mHabilitado = mvarDset.Fields("Habilitado").Value
		End If
		mDenomEstrangeira = ""
		' Concatenating with "" turns a null value into an empty string without an IsDBNull test.
		If HSIS.CustomID = "CST0023" Or HSIS.CustomID = "CST0047" Or HSIS.CustomID = "CST0097" Then
			mDenomEstrangeira = "" & mvarDset.Fields("DenomEstrangeira").Value
		End If
		
		If IsDBNull(mvarDset.Fields("IdCotaMenorAprendiz").Value) Then
			mMenorAprendiz = 0
		Else
			mMenorAprendiz = mvarDset.Fields("IdCotaMenorAprendiz").Value
		End If
		' Columns tied to a customer are read only when the matching CustomID is set; otherwise
		' the fields are zeroed so that values from an earlier row do not remain.
		If mCustomID = "CST0003" Then
			If IsDBNull(mvarDset.Fields("IdSecretaria").Value) Then
				mIdSecretaria = 0
			Else
				mIdSecretaria = mvarDset.Fields("IdSecretaria").Value
			End If
			If IsDBNull(mvarDset.Fields("IdJobId").Value) Then
				mCodigoJobId = 0
			Else
				mCodigoJobId = mvarDset.Fields("IdJobId").Value
			End If
		Else
			mIdSecretaria = 0
			mCodigoJobId = 0
		End If
		'BB 214
		If mCustomID = "CST0146" Then
			If IsDBNull(mvarDset.Fields("IDCARGO1").Value) Then
				mIDCARGO1 = 0
			Else
				mIDCARGO1 = mvarDset.Fields("IDCARGO1").Value
			End If
		Else
			mIDCARGO1 = 0
		End If
		If IsDBNull(mvarDset.Fields("ESindCargoPublico").Value) Then
			mESindCargoPublico = 0
		Else
			mESindCargoPublico = mvarDset.Fields("ESindCargoPublico").Value
		End If
		If IsDBNull(mvarDset.Fields("ESacumCargo").Value) Then
			mESacumCargo = 0
		Else
			mESacumCargo = mvarDset.Fields("ESacumCargo").Value
		End If
		If IsDBNull(mvarDset.Fields("EScontagemEsp").Value) Then
			mEScontagemEsp = 0
		Else
			mEScontagemEsp = mvarDset.Fields("EScontagemEsp").Value
		End If
		If IsDBNull(mvarDset.Fields("ESdedicExcl").Value) Then
			mESdedicExcl = 0
		Else
			mESdedicExcl = mvarDset.Fields("ESdedicExcl").Value
		End If
		If IsDBNull(mvarDset.Fields("ESnrLei").Value) Then
			mESnrLei = ""
		Else
			mESnrLei = mvarDset.Fields("ESnrLei").Value
		End If
		If IsDBNull(mvarDset.Fields("ESdtLei").Value) Then
			mESdtLei = ""
		Else
			mESdtLei = mvarDset.Fields("ESdtLei").Value
		End If
		If IsDBNull(mvarDset.Fields("ESsitCargo").Value) Then
			mESsitCargo = 0
		Else
			mESsitCargo = mvarDset.Fields("ESsitCargo").Value
		End If
        ' When the column is absent, the field is not reset and keeps its previous value.
        If bElegFuncConf Then
            If IsDBNull(mvarDset.Fields("ElegivelFuncConf").Value) Then
                    mElegivelFuncConf = 0
                Else
                    mElegivelFuncConf = mvarDset.Fields("ElegivelFuncConf").Value
                End If
        End If

        If IsDBNull(mvarDset.Fields("CES_CARGO").Value) Then
            mNIntegraESocial = 0
        Else
            mNIntegraESocial = mvarDset.Fields("CES_CARGO").Value
        End If

		If bElegivelAvalCompet Then
			' With Option Strict Off, "0" & value yields a string that is converted back to Short:
			' null gives "0", which becomes 0, and 1 gives "01", which becomes 1.
			mElegivelAvalCompet = 0 & mvarDset.Fields("ElegivelAvalCompet").Value
			mElegivelAvalMetas = 0 & mvarDset.Fields("ElegivelAvalMetas").Value
		End If

		If IsDBNull(mvarDset.Fields("CodCarreira").Value) Then
			mCodCarreira = ""
		Else
			mCodCarreira = mvarDset.Fields("CodCarreira").Value
		End If
		mvarRetorno = 0
		Exit Sub
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mvarRetorno = 2
	End Sub
	''' <summary>
	''' Deletes the row for the current key without BuscaChave or a connection check; a missing
	''' connection ends in the error handler with Retorno 2.
	''' </summary>
	Public Sub Exclui()
		On Error GoTo TrataErro
		Dim Sql As String
		Sql = ""
		Sql = "DELETE FROM CES_CARGO"
		Sql = Sql & " WHERE "
		Sql = Sql & " CodEmpresa ='" & fTextoSql(mCodEmpresa) & "'"
		Sql = Sql & " AND CodCargo ='" & fTextoSql(mCodCargo) & "'"
		mvarCn.Execute(Sql, , -1)
		mvarRetorno = 0
TrataFim: 
		Exit Sub
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mvarRetorno = 2
	End Sub
	''' <summary>
	''' Advances the open recordset and loads the next row, setting Retorno to 1 when no set is open
	''' or the end is passed. Errors from MoveNext are ignored under Resume Next.
	''' </summary>
	Public Sub LeProximo()
		On Error Resume Next
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		Call sMoveDados()
	End Sub
	''' <summary>
	''' Doubles single quotes so values fit inside quoted SQL literals, e.g. D'Agua becomes D''Agua.
	''' </summary>
	Private Function fTextoSql(ByVal pTexto As String) As String
		fTextoSql = Replace(pTexto, "'", "''")
	End Function
	''' <summary>
	''' Probes the table once per instance, so oModObj must be usable before any instance is
	''' constructed. The results fix the optional columns for the object's lifetime.
	''' </summary>
	Private Sub Class_Initialize_VB6()
        If oModObj.CR_f77ExisteColunaTabela("CES_CARGO", "ElegivelFuncConf") Then
            bElegFuncConf = True
        Else
            bElegFuncConf = False
        End If

        If oModObj.CR_f77ExisteColunaTabela("CES_CARGO", "ElegivelAvalCompet") Then
            bElegivelAvalCompet = True
        Else
            bElegivelAvalCompet = False
        End If

    End Sub
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		mvarDset.Close()
		mvarDset = Nothing
	End Sub
	''' <summary>
	''' The constructor runs the column probes that set bElegFuncConf and bElegivelAvalCompet.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
#Region "IDisposable Support"

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Closes and releases the recordset only; the connection is not closed here.
        Class_Terminate_VB6()
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
