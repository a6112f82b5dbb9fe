' Maps one row of SAU_CRONOGR_ATIVID_ACOMP, keyed by company, branch, program and registration
' date, onto properties and builds literal SQL to read, save and delete it over an ADODB
' connection given through BD. Callers set BD and TipoBanco first. MontaSet then opens a
' recordset, sMoveDados copies its current row into the fields, and LeProximo moves forward
' through it. Saving needs BuscaChave first, because Salva chooses INSERT or UPDATE from the
' key-exists flag that BuscaChave records. Outcomes are reported through Retorno: 0 success, 1 no
' rows, 2 error, plus 15 and 45 from Salva.
Imports VBLibrary.VB6Methods
Imports CR77Lib.oLib
Imports CR77Lib.oErr

Friend Class oSauCrngAtvAcp
'Classe para a tabela SAU_CRONOGR_ATIVID_ACOMP
	
    Implements IDisposable

	' -----------------------------------------------------------------------------------------------
	' Declaracao de variáveis LOCAIS
	Dim mvarChaveExiste As Boolean = False
	''' <summary>
	''' This flag is True only after BuscaChave ran without error, and Salva refuses to run until it
	''' is. The flag above holds whether that lookup found the key; Salva also sets it True after
	''' any successful write.
	''' </summary>
	Dim mvarBuscaChave As Boolean = False
	Dim mvarCn As ADODB.Connection = Nothing
	Dim mvarDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Code of the last operation: 0 success, 1 no row found or end of recordset, 2 error or
	''' missing setup, 15 when Salva is asked to insert an existing key, 45 when it is asked to
	''' update a missing key.
	''' </summary>
	Dim mvarRetorno As Short
	''' <summary>
	''' When True, MontaSet returns every record of the company, branch and program, ordered by
	''' date. When False, it filters on the single DataRegistro. Setting BD also turns this on, so a
	''' single-record read needs TotalSet = False after BD.
	''' </summary>
	Dim mvarTotalSet As Boolean
	Dim mvarOrdemSet As Short
	''' <summary>
	''' -1 marks the database type as not set, and MontaSet and BuscaChave stop at that value.
	''' Otherwise it is only passed to the date formatting helpers.
	''' </summary>
	Dim mvarTipoBanco As Short = -1

	' -----------------------------------------------------------------------------------------------
	' Declaracao das PROPRIEDADES da tabela SAU_CRONOGR_ATIVID_ACOMP
	Private msaaCodEmpresa As String = ""
	Private msaaNroFilial As Short
	Private msaaCodPrograma As Integer
	''' <summary>
	''' Object because sMoveDados stores either the database value or "" for a NULL date; Salva
	''' inserts NULL when its trimmed text is empty.
	''' </summary>
	Private msaaDataRegistro As Object
	Private msaaValorGasto As Double
	Private msaaPercRealizado As Short
	Private msaaSituacao As Short
	Private msaaObservacao1 As String = ""
	Private msaaObservacao2 As String = ""

	' -----------------------------------------------------------------------------------------------
	' Declaracao das PROPRIEDADES de OUTRAS tabelas
	Private mscaDenomPrograma As String = ""

	''' <summary>
	''' Filled only from the joined SAU_CRONOGR_ATIVID row in MontaSet results; Salva never writes
	''' it.
	''' </summary>
	Public ReadOnly Property DenomPrograma() As String
		Get
			DenomPrograma = mscaDenomPrograma
		End Get
	End Property

	Public Property CodEmpresa() As String
		Get
			CodEmpresa = msaaCodEmpresa
		End Get
		Set(ByVal Value As String)
			msaaCodEmpresa = Value
		End Set
	End Property

	Public Property NroFilial() As Short
		Get
			NroFilial = msaaNroFilial
		End Get
		Set(ByVal Value As Short)
			msaaNroFilial = Value
		End Set
	End Property

	Public Property CodPrograma() As Integer
		Get
			CodPrograma = msaaCodPrograma
		End Get
		Set(ByVal Value As Integer)
			msaaCodPrograma = Value
		End Set
	End Property

	Public Property DataRegistro() As Object
		Get
			DataRegistro = msaaDataRegistro
		End Get
		Set(ByVal Value As Object)
			msaaDataRegistro = Value
		End Set
	End Property

	Public Property ValorGasto() As Double
		Get
			ValorGasto = msaaValorGasto
		End Get
		Set(ByVal Value As Double)
			msaaValorGasto = Value
		End Set
	End Property

	Public Property PercRealizado() As Short
		Get
			PercRealizado = msaaPercRealizado
		End Get
		Set(ByVal Value As Short)
			msaaPercRealizado = Value
		End Set
	End Property

	Public Property Situacao() As Short
		Get
			Situacao = msaaSituacao
		End Get
		Set(ByVal Value As Short)
			msaaSituacao = Value
		End Set
	End Property

	Public Property Observacao1() As String
		Get
			Observacao1 = msaaObservacao1
		End Get
		Set(ByVal Value As String)
			msaaObservacao1 = Value
		End Set
	End Property

	Public Property Observacao2() As String
		Get
			Observacao2 = msaaObservacao2
		End Get
		Set(ByVal Value As String)
			msaaObservacao2 = Value
		End Set
	End Property

	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			' Assigning a connection also switches MontaSet to full-set mode, overriding any
			' earlier TotalSet = False.
			mvarCn = Value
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

	
	''' <summary>
	''' Reloads the recordset for the current key fields and copies its first row into the
	''' properties. Example: with TotalSet True, CodEmpresa "A", NroFilial 1 and CodPrograma 7,
	''' every dated entry of program 7 comes back oldest first for LeProximo to walk. With TotalSet
	''' False, only the row at DataRegistro matches.
	''' </summary>
	Public Sub MontaSet()
		Dim mvarSql As String = ""
		
		' These checks come before On Error, so a missing connection or database type gives a
		' message and Retorno 2 without going through CR_TrataErros.
		If mvarCn Is Nothing Then
			MsgBox6("oSauCrngAtvAcp:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If

		If mvarTipoBanco = -1 Then
			MsgBox6("oSauCrngAtvAcp:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo ErrorHandler

		' Closes the previous recordset so LeProximo never keeps walking rows from an earlier
		' query.
		If mvarDset Is Nothing = False Then
			mvarDset.Close()
			mvarDset = Nothing
		End If

		
		mvarSql = "SELECT * FROM SAU_CRONOGR_ATIVID_ACOMP, SAU_CRONOGR_ATIVID"
		mvarSql = mvarSql & " WHERE "
		' Quotes are doubled, so a code such as O'X becomes 'O''X' inside the literal.
		mvarSql = mvarSql & " saaCodEmpresa ='" & Replace(msaaCodEmpresa, "'", "''") & "'"
		mvarSql = mvarSql & " AND saaNroFilial = " & msaaNroFilial
		mvarSql = mvarSql & " AND saaCodPrograma = " & msaaCodPrograma
		' Inner join to SAU_CRONOGR_ATIVID on the three key columns; scaDenomPrograma comes from
		' here, so a follow-up row with no matching program row is not returned.
		mvarSql = mvarSql & " AND saaCodEmpresa = scaCodEmpresa"
		mvarSql = mvarSql & " AND saaNroFilial = scaNroFilial"
		mvarSql = mvarSql & " AND saaCodPrograma = scaCodPrograma"
		If mvarTotalSet = False Then
			mvarSql = mvarSql & " AND saaDataRegistro = " & CR_FormatData(CStr(msaaDataRegistro), mvarTipoBanco)
		Else
			mvarSql = mvarSql & " ORDER BY saaDataRegistro"
		End If
		

		
		mvarDset = mvarCn.Execute(mvarSql, , 0)

		' When nothing matches, the properties keep their earlier values; only Retorno changes, to
		' 1.
		If mvarDset.EOF = True Then
			mvarRetorno = 1 'Tabela não possui registros
			Exit Sub
		End If

		sMoveDados()

		Exit Sub

ErrorHandler: 
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub

	''' <summary>
	''' Checks whether the full four-part key exists without loading any data; Salva depends on the
	''' flags it leaves. A missing connection raises an error caught below, which reports it and
	''' returns False.
	''' </summary>
	Public Function BuscaChave() As Boolean
		Dim vDset As ADODB.Recordset
		Dim vSql As String = ""

		If mvarTipoBanco = -1 Then
			MsgBox6("oSauCrngAtvAcp:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			BuscaChave = False
			Exit Function
		End If

		On Error GoTo ErrorHandler

		
		vSql = "SELECT * FROM SAU_CRONOGR_ATIVID_ACOMP"
		vSql = vSql & " WHERE "
		vSql = vSql & " saaCodEmpresa ='" & Replace(msaaCodEmpresa, "'", "''") & "'"
		vSql = vSql & " AND saaNroFilial = " & msaaNroFilial
		vSql = vSql & " AND saaCodPrograma = " & msaaCodPrograma
		vSql = vSql & " AND saaDataRegistro = " & CR_FormatData(CStr(msaaDataRegistro), mvarTipoBanco)
		
		vDset = mvarCn.Execute(vSql, , 0)

		If vDset.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If

		mvarBuscaChave = True

ProcExit: 
		' If the error happened at Execute, vDset is still Nothing, so it is closed only when it
		' was opened.
		If vDset Is Nothing = False Then
			vDset.Close()
		End If
		vDset = Nothing

		Exit Function

ErrorHandler: 
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume ProcExit

	End Function

	''' <summary>
	''' pModo 1 means insert; any other value means update. Key absent with pModo 1 inserts, and key
	''' present with pModo 2 updates. Key present with pModo 1 gives 15, and key absent with pModo 2
	''' gives 45; both leave the database untouched.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim mvarSql As String = ""
		Dim mvarInsert As Short

		If mvarBuscaChave = False Then
			MsgBox6("oSauCrngAtvAcp:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo ErrorHandler

		If mvarChaveExiste = False Then
			If pModo = 1 Then
				mvarInsert = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo = 1 Then 'Em situação de INCLUSAO, registro ja existe...
				mvarRetorno = 15
				Exit Sub
			Else
				mvarInsert = 0
			End If
		End If

		If mvarInsert = 1 Then
			
			mvarSql = "INSERT INTO SAU_CRONOGR_ATIVID_ACOMP("
			mvarSql = mvarSql & "saaCodEmpresa,"
			mvarSql = mvarSql & "saaNroFilial,"
			mvarSql = mvarSql & "saaCodPrograma,"
			mvarSql = mvarSql & "saaDataRegistro,"
			mvarSql = mvarSql & "saaValorGasto,"
			mvarSql = mvarSql & "saaPercRealizado,"
			mvarSql = mvarSql & "saaSituacao,"
			mvarSql = mvarSql & "saaObservacao1,"
			mvarSql = mvarSql & "saaObservacao2)"
			mvarSql = mvarSql & " VALUES ("
			mvarSql = mvarSql & "'" & Replace(msaaCodEmpresa, "'", "''") & "',"
			mvarSql = mvarSql & msaaNroFilial & ","
			mvarSql = mvarSql & msaaCodPrograma & ","
			' A blank date is written as NULL instead of being passed to the date formatter.
			If Trim(CStr(msaaDataRegistro)) = "" Then
				mvarSql = mvarSql & "NULL,"
			Else
				mvarSql = mvarSql & CR_FormatDataEdit(CStr(msaaDataRegistro), mvarTipoBanco, "") & ","
			End If
			mvarSql = mvarSql & CR_DesformatVlr(CStr(msaaValorGasto)) & ","
			mvarSql = mvarSql & msaaPercRealizado & ","
			mvarSql = mvarSql & msaaSituacao & ","
			mvarSql = mvarSql & "'" & CR_fCheckTexto(msaaObservacao1) & "',"
			mvarSql = mvarSql & "'" & CR_fCheckTexto(msaaObservacao2) & "')"
			
		Else
			
			' The key columns appear only in the WHERE clause, so an update changes values and
			' notes but never moves a record to another key.
			mvarSql = "UPDATE SAU_CRONOGR_ATIVID_ACOMP SET "
			mvarSql = mvarSql & "saaValorGasto = " & CR_DesformatVlr(CStr(msaaValorGasto)) & ","
			mvarSql = mvarSql & "saaPercRealizado = " & msaaPercRealizado & ","
			mvarSql = mvarSql & "saaSituacao = " & msaaSituacao & ","
			mvarSql = mvarSql & "saaObservacao1 ='" & CR_fCheckTexto(msaaObservacao1) & "',"
			mvarSql = mvarSql & "saaObservacao2 ='" & CR_fCheckTexto(msaaObservacao2) & "'"
			mvarSql = mvarSql & " WHERE "
			mvarSql = mvarSql & " saaCodEmpresa ='" & Replace(msaaCodEmpresa, "'", "''") & "'"
			mvarSql = mvarSql & " AND saaNroFilial = " & msaaNroFilial
			mvarSql = mvarSql & " AND saaCodPrograma = " & msaaCodPrograma
			mvarSql = mvarSql & " AND saaDataRegistro = " & CR_FormatData(CStr(msaaDataRegistro), mvarTipoBanco)
			
		End If

		
		mvarCn.Execute(mvarSql, , -1)

		mvarRetorno = 0
		' Marks the key as existing, so a repeated Salva on the same object updates rather than
		' inserting, and another insert attempt returns 15.
		mvarChaveExiste = True

ProcExit: 
		Exit Sub

ErrorHandler: 
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume ProcExit

	End Sub

	''' <summary>
	''' Copies the current recordset row into the fields, replacing DBNull with "" for text and the
	''' date and with 0 for numbers. It reads scaDenomPrograma, so it needs the joined recordset
	''' that MontaSet opens.
	''' </summary>
	Private Sub sMoveDados()

		On Error GoTo ErrorHandler

		If mvarDset Is Nothing = True Then
			mvarRetorno = 1 'Tabela não possui registros
			Exit Sub
		End If

		If mvarDset.EOF Then
			mvarRetorno = 1 'Tabela não possui registros
			Exit Sub
		End If

		If IsDBNull(mvarDset.Fields("saaCodEmpresa").Value) = True Then
			msaaCodEmpresa = ""
		Else
			msaaCodEmpresa = CStr(mvarDset.Fields("saaCodEmpresa").Value)
		End If

		If IsDBNull(mvarDset.Fields("saaNroFilial").Value) = True Then
			msaaNroFilial = 0
		Else
			msaaNroFilial = CShort(mvarDset.Fields("saaNroFilial").Value)
		End If

		If IsDBNull(mvarDset.Fields("saaCodPrograma").Value) = True Then
			msaaCodPrograma = 0
		Else
			msaaCodPrograma = CInt(mvarDset.Fields("saaCodPrograma").Value)
		End If

		If IsDBNull(mvarDset.Fields("saaDataRegistro").Value) = True Then
			msaaDataRegistro = ""
		Else
			msaaDataRegistro = mvarDset.Fields("saaDataRegistro").Value
		End If

		If IsDBNull(mvarDset.Fields("saaValorGasto").Value) = True Then
			msaaValorGasto = 0
		Else
			' The stored amount passes through CR_fFormataValor before CDbl, so the resulting
			' Double depends on that helper's output.
			msaaValorGasto = CDbl(CR_fFormataValor(mvarDset.Fields("saaValorGasto").Value))
		End If

		If IsDBNull(mvarDset.Fields("saaPercRealizado").Value) = True Then
			msaaPercRealizado = 0
		Else
			msaaPercRealizado = CShort(mvarDset.Fields("saaPercRealizado").Value)
		End If

		If IsDBNull(mvarDset.Fields("saaSituacao").Value) = True Then
			msaaSituacao = 0
		Else
			msaaSituacao = CShort(mvarDset.Fields("saaSituacao").Value)
		End If

		If IsDBNull(mvarDset.Fields("saaObservacao1").Value) = True Then
			msaaObservacao1 = ""
		Else
			msaaObservacao1 = CStr(mvarDset.Fields("saaObservacao1").Value)
		End If

		If IsDBNull(mvarDset.Fields("saaObservacao2").Value) = True Then
			msaaObservacao2 = ""
		Else
			msaaObservacao2 = CStr(mvarDset.Fields("saaObservacao2").Value)
		End If

		If IsDBNull(mvarDset.Fields("scaDenomPrograma").Value) = True Then
			mscaDenomPrograma = ""
		Else
			mscaDenomPrograma = CStr(mvarDset.Fields("scaDenomPrograma").Value)
		End If

		mvarRetorno = 0

		Exit Sub

ErrorHandler: 
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub

	''' <summary>
	''' Deletes by the four-part key with no BuscaChave or connection check first. It leaves the
	''' key-exists flag as it was and sets Retorno 0 after the statement runs, whether or not a row
	''' matched.
	''' </summary>
	Public Sub Exclui()
		Dim mvarSql As String = ""

		On Error GoTo ErrorHandler

		
		mvarSql = "DELETE FROM SAU_CRONOGR_ATIVID_ACOMP"
		mvarSql = mvarSql & " WHERE "
		mvarSql = mvarSql & " saaCodEmpresa ='" & Replace(msaaCodEmpresa, "'", "''") & "'"
		mvarSql = mvarSql & " AND saaNroFilial = " & msaaNroFilial
		mvarSql = mvarSql & " AND saaCodPrograma = " & msaaCodPrograma
		mvarSql = mvarSql & " AND saaDataRegistro = " & CR_FormatData(CStr(msaaDataRegistro), mvarTipoBanco)
		
		mvarCn.Execute(mvarSql, , -1)

		mvarRetorno = 0

		Exit Sub

ErrorHandler: 
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub

	''' <summary>
	''' Moves to the next row of the recordset from MontaSet and loads it, with Retorno 1 marking
	''' the end. Because of On Error Resume Next, failures here are skipped instead of being
	''' reported through CR_TrataErros.
	''' </summary>
	Public Sub LeProximo()
		On Error Resume Next

		If mvarDset Is Nothing = True Then
			mvarRetorno = 1
			Exit Sub
		End If

        mvarDset.MoveNext()

        If mvarDset.EOF = True Then
			mvarRetorno = 1
			Exit Sub
		End If

		sMoveDados()

	End Sub

	Private Sub Class_Initialize_VB6()

	End Sub

	''' <summary>
	''' Closes the recordset and ignores any close error; the BD connection is not closed here.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next

		If mvarDset Is Nothing = False Then
			mvarDset.Close()
		End If
		mvarDset = Nothing

	End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Disposing runs Class_Terminate_VB6, so it closes only the open recordset and leaves the BD
    ''' connection open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
