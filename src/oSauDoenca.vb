' Maps rows of the SAU_DOENCA table for one company onto properties through a caller-supplied
' ADODB connection, with reading, key lookup, insert/update and delete. The caller sets BD,
' TipoBanco and key properties. MontaSet then opens a recordset and sMoveDados copies its current
' row into the properties, with LeProximo advancing through it. Salva depends on a prior
' BuscaChave or BuscaChaveCodCID, whose result it reads from shared flags. Outcomes are reported
' through Retorno rather than exceptions, and failures also go to CR_TrataErros.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB 'OLE DB Data Source
Imports CR77Lib.oErr
Imports VBLibrary.VB6Methods

Friend Class oSauDoenca
	Implements IDisposable

	'- Variaveis locais
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' Set True only by a completed BuscaChave or BuscaChaveCodCID; Salva refuses to run while it
	''' is False, and a failed lookup resets it.
	''' </summary>
	Private mvarBuscaChave As Boolean
	Private mvarCn As ADODB.Connection
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Outcome of the last operation: 0 success, 1 no row or end of recordset, 2 error, and in
	''' Salva 15 or 45 when the requested mode conflicts with whether the key exists.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' True makes MontaSet list every row of the company instead of the single CodDoenca row.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' -1 (set in New) means not informed; MontaSet, ProximoRegistro, BuscaChave and
	''' BuscaChaveCodCID stop while it stays -1.
	''' </summary>
	Private mvarTipoBanco As Short

	'- Variaveis públicas
	Private msdcCodEmpresa As String
	Private msdcCodDoenca As Integer
	Private msdcDenomDoenca As String
	Private msdcCID As String
	Private msdcObservacao As String

	Public Property CodEmpresa() As String
		Get
			CodEmpresa = msdcCodEmpresa
		End Get
		Set(ByVal Value As String)
			msdcCodEmpresa = Value
		End Set
	End Property

	Public Property CodDoenca() As Integer
		Get
			CodDoenca = msdcCodDoenca
		End Get
		Set(ByVal Value As Integer)
			msdcCodDoenca = Value
		End Set
	End Property

	Public Property DenomDoenca() As String
		Get
			DenomDoenca = msdcDenomDoenca
		End Get
		Set(ByVal Value As String)
			msdcDenomDoenca = Value
		End Set
	End Property

	Public Property CID() As String
		Get
			CID = msdcCID
		End Get
		Set(ByVal Value As String)
			msdcCID = Value
		End Set
	End Property

	Public Property Observacao() As String
		Get
			Observacao = msdcObservacao
		End Get
		Set(ByVal Value As String)
			msdcObservacao = Value
		End Set
	End Property

	'-- Parâmetros do sistema
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Assigning a connection switches to whole-company listing, so a caller wanting a
			' single-row MontaSet must set TotalSet False after BD, not before.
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

	''' <summary>
	''' Ordering for the full listing: 0 by code, 1 by name, any other value by CID.
	''' </summary>
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mvarOrdemSet = Value
		End Set
	End Property

	'-- Rotinas pertinentes ao recordset filtrado
	Public Sub MontaSet()
		Dim mSQL As String

		mSQL = ""

		' These validation exits run before the error handler is armed; Retorno 2 tells the caller
		' nothing was queried.
		If mvarCn Is Nothing Then
			MsgBox6("oSauDoenca:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
		ElseIf mvarTipoBanco = -1 Then 
			MsgBox6("oSauDoenca:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
		Else

			On Error GoTo MontaSet_Err

			' A previous recordset is closed first so repeated calls do not leave it open.
			If Not mvarDset Is Nothing Then
				mvarDset.Close()
				mvarDset = Nothing
			End If

			mSQL = "SELECT * FROM SAU_DOENCA"
			mSQL = mSQL & " WHERE "
			mSQL = mSQL & " sdcCodEmpresa ='" & Replace(msdcCodEmpresa, "'", "''") & "'"
			' Example: TotalSet False and CodDoenca 12 give one row for that code; TotalSet True
			' with OrdemSet 1 gives all company rows sorted by name.
			If Not mvarTotalSet Then
				mSQL = mSQL & " AND sdcCodDoenca = " & msdcCodDoenca
			Else 
				If mvarOrdemSet = 0 Then 
					mSQL = mSQL & " ORDER BY sdcCodDoenca ASC"
				ElseIf mvarOrdemSet = 1 Then 
					mSQL = mSQL & " ORDER BY sdcDenomDoenca ASC"
				Else
					mSQL = mSQL & " ORDER BY sdcCID ASC"
				End If
			End If

			mvarDset = mvarCn.Execute(mSQL, , 0)

			' An empty result leaves the properties untouched and sets Retorno 1; otherwise the
			' first row is loaded.
			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				sMoveDados()
			End If
		End If

		Exit Sub

MontaSet_Err: 
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub

	Public Function ProximoRegistro() As Integer
		Dim mRs As ADODB.Recordset
		Dim mSQL As String

		mSQL = ""

		' Here the function returns its default 0, whereas a database error returns -1.
		If mvarTipoBanco = -1 Then 
			MsgBox6("oSauMedico:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: ProximoRegistro")
			Exit Function
		End If

		On Error GoTo ProximoRegistro_Err

		mSQL = "SELECT Max(sdcCodDoenca) as M "
		mSQL = mSQL & " FROM SAU_DOENCA"
		mSQL = mSQL & " WHERE "
		mSQL = mSQL & " sdcCodEmpresa = '" & Replace(msdcCodEmpresa, "'", "''") & "'"

		mRs = mvarCn.Execute(mSQL, , 0)

		' Max over no rows yields NULL, so both checks give 1 for a company without diseases; if
		' the maximum is 7 the result is 8.
		If mRs.EOF Then
			ProximoRegistro = 1
		ElseIf IsDBNull(mRs.Fields("m").Value) Then 
			ProximoRegistro = 1
		Else
			ProximoRegistro = mRs.Fields("m").Value + 1
		End If

ProximoRegistro_Exit: 
		' On error mRs may still be Nothing if Execute failed, hence the check before closing.
		If Not mRs Is Nothing Then
			mRs.Close()
		End If

		mRs = Nothing

		Exit Function

ProximoRegistro_Err: 
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: ProximoRegistro")
		ProximoRegistro = - 1
		Resume ProximoRegistro_Exit
	End Function

	Public Function BuscaChave() As Boolean
		Dim mRs As ADODB.Recordset
		Dim mSQL As String

		mSQL = ""

		If mvarTipoBanco = -1 Then 
			MsgBox6("oSauDoenca:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If

		On Error GoTo BuscaChave_Err

		mSQL = "SELECT * FROM SAU_DOENCA"
		mSQL = mSQL & " WHERE "
		mSQL = mSQL & " sdcCodEmpresa ='" & Replace(msdcCodEmpresa, "'", "''") & "'"
		mSQL = mSQL & " AND sdcCodDoenca = " & msdcCodDoenca

		mRs = mvarCn.Execute(mSQL, , 0)

		' Only existence is recorded; the row is not copied into the properties.
		If mRs.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If

		mvarBuscaChave = True

BuscaChave_Exit: 
		If Not mRs Is Nothing Then
			mRs.Close()
		End If

		mRs = Nothing

		Exit Function

BuscaChave_Err: 
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume BuscaChave_Exit

	End Function

	''' <summary>
	''' Same as BuscaChave but matches on CID within the company, and sets the same flags that Salva
	''' relies on.
	''' </summary>
	Public Function BuscaChaveCodCID() As Boolean
		Dim mRs As ADODB.Recordset
		Dim mSQL As String

		mSQL = ""

		If mvarTipoBanco = -1 Then 
			MsgBox6("oSauDoenca:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If

		On Error GoTo BuscaChave_Err

		mSQL = "SELECT * FROM SAU_DOENCA"
		mSQL = mSQL & " WHERE "
		mSQL = mSQL & " sdcCodEmpresa ='" & Replace(msdcCodEmpresa, "'", "''") & "'"
		mSQL = mSQL & " AND sdcCid = '" & Replace(msdcCID, "'", "''") & "'"

		mRs = mvarCn.Execute(mSQL, , 0)

		If mRs.EOF Then
			mvarChaveExiste = False
			BuscaChaveCodCID = False
		Else
			mvarChaveExiste = True
			BuscaChaveCodCID = True
		End If

		mvarBuscaChave = True

BuscaChave_Exit: 
		If Not mRs Is Nothing Then
			mRs.Close()
		End If

		mRs = Nothing

		Exit Function

BuscaChave_Err: 
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChaveCodCID = False
		Resume BuscaChave_Exit

	End Function

	Public Sub Salva(ByVal pModo As Short)
		Dim mSQL As String
		Dim vModo As Short

		mSQL = ""

		'-- Verifica se o método BuscaChave foi executado
		If mvarBuscaChave = False Then 
			MsgBox6("oSauDoenca:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo Salva_Err

		'-- Determina se é INSERT ou UPDATE
		If mvarChaveExiste Then 
			' pModo 1 requests an insert, any other value an update; an insert over an existing
			' key returns 15 and an update of a missing key returns 45, both without touching the
			' database.
			If pModo = 1 Then 
				mvarRetorno = 15
				Exit Sub
			Else
				vModo = 0
			End If
		Else
			If pModo = 1 Then 
				vModo = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		End If

		If vModo = 1 Then 
			mSQL = "INSERT INTO SAU_DOENCA("
			mSQL = mSQL & "sdcCodEmpresa,"
			mSQL = mSQL & "sdcCodDoenca,"
			mSQL = mSQL & "sdcDenomDoenca,"
			mSQL = mSQL & "sdcCID,"
			mSQL = mSQL & "sdcObservacao)"
			mSQL = mSQL & " VALUES ("
			' Code fields are quoted by doubling apostrophes, while text fields go through
			' CR_fCheckTexto; CodDoenca is concatenated as a number.
			mSQL = mSQL & "'" & Replace(msdcCodEmpresa, "'", "''") & "',"
			mSQL = mSQL & msdcCodDoenca & ","
			mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msdcDenomDoenca) & "',"
			mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msdcCID) & "',"
			mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msdcObservacao) & "')"
		Else
			mSQL = "UPDATE SAU_DOENCA SET "
			mSQL = mSQL & "sdcDenomDoenca ='" & CR77Lib.oLib.CR_fCheckTexto(msdcDenomDoenca) & "',"
			mSQL = mSQL & "sdcCID ='" & CR77Lib.oLib.CR_fCheckTexto(msdcCID) & "',"
			mSQL = mSQL & "sdcObservacao ='" & CR77Lib.oLib.CR_fCheckTexto(msdcObservacao) & "'"
			mSQL = mSQL & " WHERE "
			mSQL = mSQL & " sdcCodEmpresa ='" & Replace(msdcCodEmpresa, "'", "''") & "'"
			mSQL = mSQL & " AND sdcCodDoenca = " & msdcCodDoenca
		End If

		'-- Executa a sql de atualização
		mvarCn.Execute(mSQL)
		' After a successful insert the key now exists, so another Salva with pModo 1 would return
		' 15 unless a new lookup is made.
		mvarChaveExiste = True

		mvarRetorno = 0

Salva_Exit: 
		Exit Sub

Salva_Err: 
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume Salva_Exit

	End Sub

	''' <summary>
	''' Copies the current recordset row into the properties, turning NULL into an empty string or
	''' 0; CodEmpresa is overwritten too.
	''' </summary>
	Private Sub sMoveDados()
		'-- No error do VB
		On Error GoTo MoveDados_Err

		'-- Se o Recordset estiver vazio
		If mvarDset Is Nothing Then 
			mvarRetorno = 1
			Exit Sub
		End If

		'-- Checa o final do arquivo
		If mvarDset.EOF Then 
			mvarRetorno = 1
			Exit Sub
		End If

		'-- Codigo da Empresa
		If IsDBNull(mvarDset.Fields("sdcCodEmpresa").Value) Then 
			msdcCodEmpresa = ""
		Else
			msdcCodEmpresa = mvarDset.Fields("sdcCodEmpresa").Value
		End If

		'-- Codigo da Doenca
		If IsDBNull(mvarDset.Fields("sdcCodDoenca").Value) Then 
			msdcCodDoenca = 0
		Else
			msdcCodDoenca = mvarDset.Fields("sdcCodDoenca").Value
		End If

		'-- Denominação da doença
		If IsDBNull(mvarDset.Fields("sdcDenomDoenca").Value) Then 
			msdcDenomDoenca = ""
		Else
			msdcDenomDoenca = mvarDset.Fields("sdcDenomDoenca").Value
		End If

		'-- CID
		If IsDBNull(mvarDset.Fields("sdcCID").Value) Then 
			msdcCID = ""
		Else
			msdcCID = mvarDset.Fields("sdcCID").Value
		End If

		'-- Observação
		If IsDBNull(mvarDset.Fields("sdcObservacao").Value) Then 
			msdcObservacao = ""
		Else
			msdcObservacao = mvarDset.Fields("sdcObservacao").Value
		End If

		mvarRetorno = 0

		Exit Sub

MoveDados_Err: 
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub

	''' <summary>
	''' No connection or TipoBanco check is made here; a missing connection ends in the error
	''' handler with Retorno 2. The lookup flags are left unchanged.
	''' </summary>
	Public Sub Exclui()
		Dim mSQL As String

		mSQL = ""

		On Error GoTo Exclui_Err

		'-- Exclui
		mSQL = "DELETE FROM SAU_DOENCA"
		mSQL = mSQL & " WHERE "
		mSQL = mSQL & " sdcCodEmpresa ='" & Replace(msdcCodEmpresa, "'", "''") & "'"
		mSQL = mSQL & " AND sdcCodDoenca = " & msdcCodDoenca

		'-- Executa a sql de exclusão
		mvarCn.Execute(mSQL)

		mvarRetorno = 0

		Exit Sub

Exclui_Err: 
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub

	Public Sub LeProximo()

		' With Resume Next, errors from MoveNext or the EOF test skip CR_TrataErros and execution
		' continues to the following statement.
		On Error Resume Next

		If mvarDset Is Nothing Then 
			mvarRetorno = 1
			Exit Sub
		End If

		mvarDset.MoveNext()

		If mvarDset.EOF Then 
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
	End Sub

	Private Sub Class_Initialize_VB6()
	End Sub

	''' <summary>
	''' Closes only the recordset; the connection stays with whoever supplied it through BD.
	''' </summary>
	Private Sub Class_Terminate_VB6()

		On Error Resume Next

		If Not mvarDset Is Nothing Then 
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	Public Sub New()
		MyBase.New()
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		' -1 marks the database type as not informed until TipoBanco is assigned.
		mvarTipoBanco = - 1
		msdcCodEmpresa = ""
		msdcDenomDoenca = ""
		msdcCID = ""
		msdcObservacao = ""
		Class_Initialize_VB6()
	End Sub
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' Runs the cleanup whether or not disposing is True.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
