' Maps one row of table TRN_DADO_INSTRUTOR, keyed by company code and instructor code, onto a set
' of properties for reading and writing. The caller supplies an open ADO connection through BD and
' the database type through TipoBanco, then fills CodEmpresa and CodInstrutor before calling
' MontaSet or Salva. MontaSet and LeProximo share the recordset in mvarDset and copy its current
' row into the fields through sMoveDados. Salva builds an INSERT or an UPDATE from the fields.
' Every public operation reports its outcome only through Retorno, and Dispose closes the shared
' recordset but leaves the connection open.
Option Strict Off
Option Explicit On
Imports ADODB
Imports VBLibrary.VB6Methods
Imports CR77Lib.oErr
Imports CR77Lib.oLib
Friend Class oDadoInstrutor
	Implements IDisposable
	
	'---> Variáveis auxiliares
	Private mvarCn As Connection = Nothing
	''' <summary>
	''' Open result of the last MontaSet query; LeProximo moves through it, sMoveDados reads from
	''' it, and it stays open until the next MontaSet or Dispose.
	''' </summary>
	Private mvarDset As Recordset = Nothing
	''' <summary>
	''' Status of the last call: 0 on success, 1 when no row was found or the end was reached, 2 on
	''' error, and 15 or 45 for the Salva cases in which the row's existence does not match the
	''' mode.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' Passed to CR_FormatDataEdit so the agreement date is written as a literal suited to the
	''' target database.
	''' </summary>
	Private mvarTipoBanco As Short
	
	
	'---> Variáveis locais com os valores das propriedades
	Private mddiCodEmpresa As String = ""
	Private mddiCodInstrutor As String = ""
	Private mddiTipoPessoa As Short
	Private mddiNumeroCPF As String = ""
	Private mddiNumeroCGC As String = ""
	Private mddiInscrEstadual As String = ""
	Private mddiInscrMunicipal As String = ""
	Private mddiEndRua As String = ""
	Private mddiEndNumero As String = ""
	Private mddiEndComplem As String = ""
	Private mddiEndBairro As String = ""
	Private mddiEndMunicipio As String = ""
	Private mddiEndEstado As String = ""
	Private mddiEndPais As String = ""
	Private mddiEndCEP As String = ""
	Private mddiTelefone As String = ""
	Private mddiFax As String = ""
	Private mddiConveniado As Short
	Private mddiNroConvenio As String = ""
	''' <summary>
	''' Has no initializer, so it is Nothing until set or loaded; Salva treats Nothing, an empty
	''' string and a string of spaces alike and writes NULL.
	''' </summary>
	Private mddiDataConvenio As String
	Private mddiRazaoSocial As String = ""
	Private mddiCodCBO As String = ""
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mddiCodEmpresa
		End Get
		Set(ByVal Value As String)
			mddiCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodCBO() As String
		Get
			CodCBO = mddiCodCBO
		End Get
		Set(ByVal Value As String)
			mddiCodCBO = Value
		End Set
	End Property
	
	Public Property CodInstrutor() As String
		Get
			CodInstrutor = mddiCodInstrutor
		End Get
		Set(ByVal Value As String)
			mddiCodInstrutor = Value
		End Set
	End Property
	
	Public Property TipoPessoa() As Short
		Get
			TipoPessoa = mddiTipoPessoa
		End Get
		Set(ByVal Value As Short)
			mddiTipoPessoa = Value
		End Set
	End Property
	
	Public Property NumeroCPF() As String
		Get
			NumeroCPF = mddiNumeroCPF
		End Get
		Set(ByVal Value As String)
			mddiNumeroCPF = Value
		End Set
	End Property
	
	Public Property NumeroCGC() As String
		Get
			NumeroCGC = mddiNumeroCGC
		End Get
		Set(ByVal Value As String)
			mddiNumeroCGC = Value
		End Set
	End Property
	
	Public Property InscrEstadual() As String
		Get
			InscrEstadual = mddiInscrEstadual
		End Get
		Set(ByVal Value As String)
			mddiInscrEstadual = Value
		End Set
	End Property
	
	Public Property InscrMunicipal() As String
		Get
			InscrMunicipal = mddiInscrMunicipal
		End Get
		Set(ByVal Value As String)
			mddiInscrMunicipal = Value
		End Set
	End Property
	
	Public Property EndRua() As String
		Get
			EndRua = mddiEndRua
		End Get
		Set(ByVal Value As String)
			mddiEndRua = Value
		End Set
	End Property
	
	Public Property EndNumero() As String
		Get
			EndNumero = mddiEndNumero
		End Get
		Set(ByVal Value As String)
			mddiEndNumero = Value
		End Set
	End Property
	
	Public Property EndComplem() As String
		Get
			EndComplem = mddiEndComplem
		End Get
		Set(ByVal Value As String)
			mddiEndComplem = Value
		End Set
	End Property
	
	Public Property EndBairro() As String
		Get
			EndBairro = mddiEndBairro
		End Get
		Set(ByVal Value As String)
			mddiEndBairro = Value
		End Set
	End Property
	
	Public Property EndMunicipio() As String
		Get
			EndMunicipio = mddiEndMunicipio
		End Get
		Set(ByVal Value As String)
			mddiEndMunicipio = Value
		End Set
	End Property
	
	Public Property EndEstado() As String
		Get
			EndEstado = mddiEndEstado
		End Get
		Set(ByVal Value As String)
			mddiEndEstado = Value
		End Set
	End Property
	
	Public Property EndPais() As String
		Get
			EndPais = mddiEndPais
		End Get
		Set(ByVal Value As String)
			mddiEndPais = Value
		End Set
	End Property
	
	Public Property EndCEP() As String
		Get
			EndCEP = mddiEndCEP
		End Get
		Set(ByVal Value As String)
			mddiEndCEP = Value
		End Set
	End Property
	
	Public Property Telefone() As String
		Get
			Telefone = mddiTelefone
		End Get
		Set(ByVal Value As String)
			mddiTelefone = Value
		End Set
	End Property
	
	Public Property Fax() As String
		Get
			Fax = mddiFax
		End Get
		Set(ByVal Value As String)
			mddiFax = Value
		End Set
	End Property
	
	Public Property Conveniado() As Short
		Get
			Conveniado = mddiConveniado
		End Get
		Set(ByVal Value As Short)
			mddiConveniado = Value
		End Set
	End Property
	
	Public Property NroConvenio() As String
		Get
			NroConvenio = mddiNroConvenio
		End Get
		Set(ByVal Value As String)
			mddiNroConvenio = Value
		End Set
	End Property
	
	''' <summary>
	''' Typed Object so that callers can pass a date or a string; with Option Strict Off the value
	''' is converted to the String field on assignment, and a blank value means NULL on save.
	''' </summary>
	Public Property DataConvenio() As Object
		Get
			DataConvenio = mddiDataConvenio
		End Get
		Set(ByVal Value As Object)
			mddiDataConvenio = Value
		End Set
	End Property
	
	Public Property RazaoSocial() As String
		Get
			RazaoSocial = mddiRazaoSocial
		End Get
		Set(ByVal Value As String)
			mddiRazaoSocial = Value
		End Set
	End Property
	
	''' <summary>
	''' Must be set before MontaSet or Salva is called; the class never opens or closes this
	''' connection.
	''' </summary>
	Public WriteOnly Property BD() As Connection
		Set(ByVal vData As Connection)
			mvarCn = vData
		End Set
	End Property
	
	''' <summary>
	''' Read this after each MontaSet, LeProximo or Salva call, because none of them raises errors
	''' to the caller.
	''' </summary>
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal vData As Short)
			mvarTipoBanco = vData
		End Set
	End Property
	
	''' <summary>
	''' Loads the row that matches CodEmpresa and CodInstrutor into the properties, leaving the
	''' recordset open for LeProximo.
	''' </summary>
	Public Sub MontaSet()
		Dim strSQL As String
		
		
		' Checked before the error handler is installed, so a missing connection produces a
		' message box and Retorno 2 instead of passing through CR_TrataErros.
		If mvarCn Is Nothing Then
			Call MsgBox6("oDadoInstrutor:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo Erro_Rotina
		
		' Closes the previous result first, so calling MontaSet again with new keys does not leave
		' the old recordset open.
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		'FormataComandoSQL
		strSQL = "SELECT * FROM TRN_DADO_INSTRUTOR"
		' Single quotes in the key are doubled so that they stay inside the SQL literal; for
		' example, a code of A'B becomes 'A''B'.
		strSQL = strSQL & " WHERE ddiCodEmpresa='" & Replace(mddiCodEmpresa, "'", "''") & "'"
		strSQL = strSQL & " AND ddiCodInstrutor='" & Replace(mddiCodInstrutor, "'", "''") & "'"
		
		mvarDset = mvarCn.Execute(strSQL, , 0)
		
		' EOF directly after the query means no row matches, giving Retorno 1 while the properties
		' keep their current values; otherwise the first row is copied and Retorno becomes 0.
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			sMoveDados()
		End If
		
		Exit Sub
		
Erro_Rotina: 
		' Any ADO or conversion failure is reported through CR_TrataErros, and Retorno becomes 2.
		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Writes the current field values. A pModo of 1 asks for an insert and any other value asks
	''' for an update, so the existing row is looked up first to check that the request fits.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim rs As Recordset
		Dim strSQL As String
		Dim pbInsert As Short
		
		On Error GoTo Erro_Rotina
		
		strSQL = "SELECT * FROM TRN_DADO_INSTRUTOR"
		strSQL = strSQL & " WHERE "
		strSQL = strSQL & " ddiCodEmpresa ='" & Replace(mddiCodEmpresa, "'", "''") & "'"
		strSQL = strSQL & " AND ddiCodInstrutor ='" & Replace(mddiCodInstrutor, "'", "''") & "'"
		
		' Needs BD to have been set; with no connection the call fails, the handler sets Retorno
		' 2, and nothing is written.
		rs = mvarCn.Execute(strSQL, , 0)
		
		' Decision table: no row with mode 1 inserts; no row with another mode gives 45; a row
		' with mode 1 gives 15; a row with another mode updates. Both refusals jump to Bye and
		' execute no statement.
		If rs.EOF Then
			If pModo = 1 Then
				pbInsert = 1
			Else
				mvarRetorno = 45
				GoTo Bye
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				GoTo Bye
			Else
				pbInsert = 0
			End If
		End If
		
		If pbInsert = 1 Then
			strSQL = "INSERT INTO TRN_DADO_INSTRUTOR("
			strSQL = strSQL & " ddiCodEmpresa,"
			strSQL = strSQL & " ddiCodInstrutor,"
			strSQL = strSQL & " ddiTipoPessoa,"
			strSQL = strSQL & " ddiNumeroCPF,"
			strSQL = strSQL & " ddiNumeroCGC,"
			strSQL = strSQL & " ddiInscrEstadual,"
			strSQL = strSQL & " ddiInscrMunicipal,"
			strSQL = strSQL & " ddiEndRua,"
			strSQL = strSQL & " ddiEndNumero,"
			strSQL = strSQL & " ddiEndComplem,"
			strSQL = strSQL & " ddiEndBairro,"
			strSQL = strSQL & " ddiEndMunicipio,"
			strSQL = strSQL & " ddiEndEstado,"
			strSQL = strSQL & " ddiEndPais,"
			strSQL = strSQL & " ddiEndCEP,"
			strSQL = strSQL & " ddiTelefone,"
			strSQL = strSQL & " ddiFax,"
			strSQL = strSQL & " ddiConveniado,"
			strSQL = strSQL & " ddiNroConvenio,"
			strSQL = strSQL & " ddiDataConvenio,"
			strSQL = strSQL & " ddiRazaoSocial, ddiCodCBO)"
			strSQL = strSQL & " VALUES ("
			strSQL = strSQL & "'" & Replace(mddiCodEmpresa, "'", "''") & "',"
			strSQL = strSQL & "'" & Replace(mddiCodInstrutor, "'", "''") & "',"
			' TipoPessoa and Conveniado are numeric, so they are appended without quotes.
			strSQL = strSQL & mddiTipoPessoa & ","
			' Free-text fields go through Cr_fCheckTexto, while keys, number, state, CEP and CBO
			' only have their single quotes doubled with Replace.
			strSQL = strSQL & "'" & Cr_fCheckTexto(mddiNumeroCPF) & "',"
			strSQL = strSQL & "'" & Cr_fCheckTexto(mddiNumeroCGC) & "',"
			strSQL = strSQL & "'" & Cr_fCheckTexto(mddiInscrEstadual) & "',"
			strSQL = strSQL & "'" & Cr_fCheckTexto(mddiInscrMunicipal) & "',"
			strSQL = strSQL & "'" & Cr_fCheckTexto(mddiEndRua) & "',"
			strSQL = strSQL & "'" & Replace(mddiEndNumero, "'", "''") & "',"
			strSQL = strSQL & "'" & Cr_fCheckTexto(mddiEndComplem) & "',"
			strSQL = strSQL & "'" & Cr_fCheckTexto(mddiEndBairro) & "',"
			strSQL = strSQL & "'" & Cr_fCheckTexto(mddiEndMunicipio) & "',"
			strSQL = strSQL & "'" & Replace(mddiEndEstado, "'", "''") & "',"
			strSQL = strSQL & "'" & Cr_fCheckTexto(mddiEndPais) & "',"
			strSQL = strSQL & "'" & Replace(mddiEndCEP, "'", "''") & "',"
			strSQL = strSQL & "'" & Cr_fCheckTexto(mddiTelefone) & "',"
			strSQL = strSQL & "'" & Cr_fCheckTexto(mddiFax) & "',"
			strSQL = strSQL & mddiConveniado & ","
			strSQL = strSQL & "'" & Cr_fCheckTexto(mddiNroConvenio) & "',"
			' An empty or whitespace-only date is stored as NULL; any other value is formatted by
			' CR_FormatDataEdit and appended without surrounding quotes added here.
			If Trim(mddiDataConvenio) = "" Then
				strSQL = strSQL & "NULL,"
			Else
				strSQL = strSQL & CR_FormatDataEdit(mddiDataConvenio, mvarTipoBanco, "") & ","
			End If
			strSQL = strSQL & "'" & Cr_fCheckTexto(mddiRazaoSocial) & "',"
			strSQL = strSQL & "'" & Replace(mddiCodCBO, "'", "''") & "')"
		Else
			' The update never changes the key columns; they only appear in the WHERE clause, so
			' renaming a key requires a different path.
			strSQL = "UPDATE TRN_DADO_INSTRUTOR SET "
			strSQL = strSQL & "ddiTipoPessoa = " & mddiTipoPessoa & ","
			strSQL = strSQL & "ddiNumeroCPF ='" & Cr_fCheckTexto(mddiNumeroCPF) & "',"
			strSQL = strSQL & "ddiNumeroCGC ='" & Cr_fCheckTexto(mddiNumeroCGC) & "',"
			strSQL = strSQL & "ddiInscrEstadual ='" & Cr_fCheckTexto(mddiInscrEstadual) & "',"
			strSQL = strSQL & "ddiInscrMunicipal ='" & Cr_fCheckTexto(mddiInscrMunicipal) & "',"
			strSQL = strSQL & "ddiEndRua ='" & Cr_fCheckTexto(mddiEndRua) & "',"
			strSQL = strSQL & "ddiEndNumero ='" & Replace(mddiEndNumero, "'", "''") & "',"
			strSQL = strSQL & "ddiEndComplem ='" & Cr_fCheckTexto(mddiEndComplem) & "',"
			strSQL = strSQL & "ddiEndBairro ='" & Cr_fCheckTexto(mddiEndBairro) & "',"
			strSQL = strSQL & "ddiEndMunicipio ='" & Cr_fCheckTexto(mddiEndMunicipio) & "',"
			strSQL = strSQL & "ddiEndEstado ='" & Replace(mddiEndEstado, "'", "''") & "',"
			strSQL = strSQL & "ddiEndPais ='" & Cr_fCheckTexto(mddiEndPais) & "',"
			strSQL = strSQL & "ddiEndCEP ='" & Replace(mddiEndCEP, "'", "''") & "',"
			strSQL = strSQL & "ddiTelefone ='" & Cr_fCheckTexto(mddiTelefone) & "',"
			strSQL = strSQL & "ddiFax ='" & Cr_fCheckTexto(mddiFax) & "',"
			strSQL = strSQL & "ddiConveniado = " & mddiConveniado & ","
			strSQL = strSQL & "ddiNroConvenio ='" & Cr_fCheckTexto(mddiNroConvenio) & "',"
			If Trim(mddiDataConvenio) = "" Then
				strSQL = strSQL & "ddiDataConvenio = NULL,"
			Else
				strSQL = strSQL & "ddiDataConvenio = " & CR_FormatDataEdit(mddiDataConvenio, mvarTipoBanco, "") & ","
			End If
			strSQL = strSQL & "ddiRazaoSocial='" & Cr_fCheckTexto(mddiRazaoSocial) & "',"
			strSQL = strSQL & "ddiCodCBO='" & Replace(mddiCodCBO, "'", "''") & "'"
			strSQL = strSQL & " WHERE "
			strSQL = strSQL & " ddiCodEmpresa ='" & Replace(mddiCodEmpresa, "'", "''") & "'"
			strSQL = strSQL & " AND ddiCodInstrutor ='" & Replace(mddiCodInstrutor, "'", "''") & "'"
			
		End If
		
		' Runs either statement on the caller's connection; if it fails, control goes to the
		' handler and Retorno becomes 2 instead of 0.
		mvarCn.Execute(strSQL)
		
		mvarRetorno = 0
		
' Reached after success, after either refusal and after an error, so the lookup recordset is
' closed on every path out of Salva.
Bye: 
		If Not (rs Is Nothing) Then
			rs.Close()
		End If
		rs = Nothing
		
		Exit Sub
		
Erro_Rotina: 
		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		' Resume clears the error state and sends control through the cleanup at Bye, instead of
		' leaving the lookup recordset open.
		Resume Bye
		
	End Sub
	
	''' <summary>
	''' Copies the current row of mvarDset into the fields, turning each NULL into an empty string,
	''' or into 0 for the two numeric fields, so callers never see DBNull.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo Erro_Rotina
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If IsDbNull(mvarDset.Fields("ddiCodEmpresa").Value) Then
			mddiCodEmpresa = ""
		Else
			mddiCodEmpresa = mvarDset.Fields("ddiCodEmpresa").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiCodInstrutor").Value) Then
			mddiCodInstrutor = ""
		Else
			mddiCodInstrutor = mvarDset.Fields("ddiCodInstrutor").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiTipoPessoa").Value) Then
			mddiTipoPessoa = 0
		Else
			' With Option Strict Off the field value is converted implicitly to Short, so a value
			' out of range raises an error that the handler reports as Retorno 2.
			mddiTipoPessoa = mvarDset.Fields("ddiTipoPessoa").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiNumeroCPF").Value) Then
			mddiNumeroCPF = ""
		Else
			mddiNumeroCPF = mvarDset.Fields("ddiNumeroCPF").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiNumeroCGC").Value) Then
			mddiNumeroCGC = ""
		Else
			mddiNumeroCGC = mvarDset.Fields("ddiNumeroCGC").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiInscrEstadual").Value) Then
			mddiInscrEstadual = ""
		Else
			mddiInscrEstadual = mvarDset.Fields("ddiInscrEstadual").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiInscrMunicipal").Value) Then
			mddiInscrMunicipal = ""
		Else
			mddiInscrMunicipal = mvarDset.Fields("ddiInscrMunicipal").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiEndRua").Value) Then
			mddiEndRua = ""
		Else
			mddiEndRua = mvarDset.Fields("ddiEndRua").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiEndNumero").Value) Then
			mddiEndNumero = ""
		Else
			mddiEndNumero = mvarDset.Fields("ddiEndNumero").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiEndComplem").Value) Then
			mddiEndComplem = ""
		Else
			mddiEndComplem = mvarDset.Fields("ddiEndComplem").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiEndBairro").Value) Then
			mddiEndBairro = ""
		Else
			mddiEndBairro = mvarDset.Fields("ddiEndBairro").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiEndMunicipio").Value) Then
			mddiEndMunicipio = ""
		Else
			mddiEndMunicipio = mvarDset.Fields("ddiEndMunicipio").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiEndEstado").Value) Then
			mddiEndEstado = ""
		Else
			mddiEndEstado = mvarDset.Fields("ddiEndEstado").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiEndPais").Value) Then
			mddiEndPais = ""
		Else
			mddiEndPais = mvarDset.Fields("ddiEndPais").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiEndCEP").Value) Then
			mddiEndCEP = ""
		Else
			mddiEndCEP = mvarDset.Fields("ddiEndCEP").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiTelefone").Value) Then
			mddiTelefone = ""
		Else
			mddiTelefone = mvarDset.Fields("ddiTelefone").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiFax").Value) Then
			mddiFax = ""
		Else
			mddiFax = mvarDset.Fields("ddiFax").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiConveniado").Value) Then
			mddiConveniado = 0
		Else
			mddiConveniado = mvarDset.Fields("ddiConveniado").Value
		End If
		If IsDbNull(mvarDset.Fields("ddiNroConvenio").Value) Then
			mddiNroConvenio = ""
		Else
			mddiNroConvenio = mvarDset.Fields("ddiNroConvenio").Value
		End If
		' A NULL date becomes an empty string, so saving the row again writes NULL back instead of
		' a date.
		If IsDbNull(mvarDset.Fields("ddiDataConvenio").Value) Then
			mddiDataConvenio = ""
		Else
			mddiDataConvenio = mvarDset.Fields("ddiDataConvenio").Value
		End If
		
		' Concatenating with an empty string turns a DBNull into an empty string, the same effect
		' as the explicit checks above.
		mddiRazaoSocial = "" & mvarDset.Fields("ddiRazaoSocial").Value
		
		mddiCodCBO = "" & mvarDset.Fields("ddiCodCBO").Value
		
		mvarRetorno = 0
		
		Exit Sub
		
Erro_Rotina: 
		' Errors here are labelled MoveDados; Retorno 2 overwrites any status the caller had.
		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		
	End Sub
	
	Public Sub Exclui()
		
		On Error GoTo Erro_Rotina
		
		mvarRetorno = 0
		Exit Sub
		
Erro_Rotina: 
		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Advances to the next row of the last MontaSet result and loads it. Because MontaSet's query
	''' filters on both keys, there is usually at most one row to move through.
	''' </summary>
	Public Sub LeProximo()
		
		' Errors are ignored here, so a failed MoveNext still falls through to the EOF test below,
		' and Retorno may keep its previous value.
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		mvarDset.MoveNext()
		
		' Past the last row, the properties keep the previous row's values and Retorno is 1.
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			sMoveDados()
		End If
		
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Errors are suppressed so that closing a recordset that was never opened or already closed
	''' cannot stop the cleanup.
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
		Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Releases the recordset held by the instance, and finalization is suppressed because the
	''' class has no finalizer work left to do.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(False)
		GC.SuppressFinalize(Me)
	End Sub
	
	''' <summary>
	''' Both Dispose paths run the same cleanup, which touches only mvarDset and never the
	''' caller-owned connection.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
