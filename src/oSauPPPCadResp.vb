' Reads, inserts, updates and deletes rows of SAU_PERFIL_PROF_RESP over an ADODB connection, keyed
' by company code, branch number, responsible type and start date. The caller assigns BD and
' TipoBanco, optionally BDEsquema, and the key properties. MontaSet then loads the first matching
' row into the fields through sMoveDados, and LeProximo walks the remaining rows. Salva needs a
' prior BuscaChave, which records whether the key already exists, and Exclui deletes by key. Every
' operation reports through Retorno: 0 success, 1 no row, 2 error, and 15 or 45 from Salva's mode
' checks.
Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

''' <summary>
''' Holds one row's column values and, after MontaSet, the open recordset that later LeProximo calls
''' keep advancing.
''' </summary>
Friend Class oSauPPPCadResp : Implements IDisposable
	
	''' <summary>
	''' Set by BuscaChave and read by Salva to choose between INSERT and UPDATE; Salva never
	''' refreshes it, so repeated saves act on the last lookup.
	''' </summary>
	Private mvarChaveExiste As Boolean = False
	''' <summary>
	''' Gate for Salva; it stays True after one successful BuscaChave and returns to False only when
	''' a later BuscaChave fails.
	''' </summary>
	Private mvarBuscaChave As Boolean = False
	Private mvarCn As ADODB.Connection = Nothing
	Private mvarDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Result code of the last operation: 0 success, 1 no row, 2 error, 15 key exists in mode 1, 45
	''' key absent in update-only mode.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' When True, MontaSet ignores branch and start date and returns every row for the company and
	''' responsible type.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' -1 means the database type was never assigned, and MontaSet and BuscaChave refuse to run in
	''' that case; the value is passed to the CR77Lib date formatters.
	''' </summary>
	Private mvarTipoBanco As Short = -1
	''' <summary>
	''' Schema prefix placed before the table name, kept with a trailing dot by the BDEsquema
	''' setter.
	''' </summary>
	Private mvarBDEsquema As String = ""
	Private mscrCodEmpresa As String = ""
	Private mscrNroFilial As Short
	Private mscrTipoResponsavel As Short
	Private mscrNomeResponsavel As String = ""
	Private mscrCRMCREA As String = ""
	Private mscrDenomCargo As String = ""
	''' <summary>
	''' Typed Object so it can hold a date from the recordset, or "" when the column is null.
	''' </summary>
	Private mscrDataInicio As Object
	Private mscrNIT As String = ""
	Private mscrCodEmpMedico As String = ""
	Private mscrCodMedico As Integer
	Private mscrUfOC As String = ""
    Private mscrTpProfis As Short
    Private mscrdscoc As String = ""
    Private mscrCPF As String = ""
    ''' <summary>
    ''' Concatenated unquoted into INSERT and UPDATE, so it must hold a numeric value.
    ''' </summary>
    Private mscrHabilitado As Object

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mscrCodEmpresa
        End Get
        Set(ByVal Value As String)
            mscrCodEmpresa = Value
        End Set
    End Property

    Public Property CodEmpMedico() As String
        Get
            CodEmpMedico = mscrCodEmpMedico
        End Get
        Set(ByVal Value As String)
            mscrCodEmpMedico = Value
        End Set
    End Property
    Public Property CodMedico() As Integer
        Get
            CodMedico = mscrCodMedico
        End Get
        Set(ByVal Value As Integer)
            mscrCodMedico = Value
        End Set
    End Property
    Public Property DataInicio() As Object
        Get
            DataInicio = mscrDataInicio
        End Get
        Set(ByVal Value As Object)
            mscrDataInicio = Value
        End Set
    End Property
    Public Property CPF() As String
        Get
            CPF = mscrCPF
        End Get
        Set(ByVal Value As String)
            mscrCPF = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = mscrNroFilial
        End Get
        Set(ByVal Value As Short)
            mscrNroFilial = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter converts the Object field to Short; a field never assigned reads as 0.
    ''' </summary>
    Public Property Habilitado() As Short
        Get
            Habilitado = mscrHabilitado
        End Get
        Set(ByVal Value As Short)
            mscrHabilitado = Value
        End Set
    End Property
    Public Property TpProfis() As Short
        Get
            TpProfis = mscrTpProfis
        End Get
        Set(ByVal Value As Short)
            mscrTpProfis = Value
        End Set
    End Property
    Public Property TipoResponsavel() As Short
        Get
            TipoResponsavel = mscrTipoResponsavel
        End Get
        Set(ByVal Value As Short)
            mscrTipoResponsavel = Value
        End Set
    End Property

    Public Property NIT() As String
        Get
            NIT = mscrNIT
        End Get
        Set(ByVal Value As String)
            mscrNIT = Value
        End Set
    End Property
    Public Property UfOC() As String
        Get
            UfOC = mscrUfOC
        End Get
        Set(ByVal Value As String)
            mscrUfOC = Value
        End Set
    End Property
    Public Property NomeResponsavel() As String
        Get
            NomeResponsavel = mscrNomeResponsavel
        End Get
        Set(ByVal Value As String)
            mscrNomeResponsavel = Value
        End Set
    End Property
    Public Property dscOC() As String
        Get
            dscOC = mscrdscoc
        End Get
        Set(ByVal Value As String)
            mscrdscoc = Value
        End Set
    End Property
    Public Property CRMCREA() As String
        Get
            CRMCREA = mscrCRMCREA
        End Get
        Set(ByVal Value As String)
            mscrCRMCREA = Value
        End Set
    End Property
    Public Property DenomCargo() As String
        Get
            DenomCargo = mscrDenomCargo
        End Get
        Set(ByVal Value As String)
            mscrDenomCargo = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a connection also switches TotalSet on, so TotalSet = False must be set after BD
    ''' for a key-filtered MontaSet.
    ''' </summary>
    Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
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
	''' Normalises the prefix: "dbo" becomes "dbo.", "dbo." is kept as is, and "" leaves the table
	''' name unqualified.
	''' </summary>
	Public WriteOnly Property BDEsquema() As String
		Set(ByVal Value As String)
			mvarBDEsquema = Value
			If mvarBDEsquema <> "" Then
				If VB.Right(mvarBDEsquema,1) <> "." Then mvarBDEsquema = mvarBDEsquema & "."
			End If
		End Set
	End Property
	
	''' <summary>
	''' Opens the row set described by the key properties and loads its first row; Retorno is 2 on a
	''' missing connection or database type, 1 when nothing matches, 0 once a row is loaded.
	''' </summary>
	Public Sub MontaSet()
		Dim strSQL As String
		strSQL = ""
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oSauPPPCadResp:Banco de Dados não informado!", Microsoft.VisualBasic.MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
		Else
			If mvarTipoBanco = -1 Then
				VBLibrary.VB6Methods.MsgBox6("oSauPPPCadResp:Tipo do Banco de Dados não informado!", Microsoft.VisualBasic.MsgBoxStyle.Critical, "Método: MontaSet")
				mvarRetorno = 2
			Else
				' The handler is armed only after the argument checks, so those checks report
				' through a message box rather than CR_TrataErros.
				On Error GoTo TrataErro
				' Closes the previous recordset so that a new MontaSet replaces any row set
				' LeProximo was walking.
				If Not mvarDset Is Nothing Then
					mvarDset.Close()
					mvarDset = Nothing
				End If
				strSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_RESP"
				strSQL = strSQL & " WHERE "
				' Single quotes are doubled so that a company code containing a quote stays inside
				' its SQL literal.
				strSQL = strSQL & " scrCodEmpresa ='" & Replace(mscrCodEmpresa, "'", "''") & "'"
				strSQL = strSQL & " AND scrTipoResponsavel = " & CStr(mscrTipoResponsavel)
				' With TotalSet off, the query matches the full key and returns at most the rows
				' with that exact start date. With it on, the query returns all branches, ordered
				' by branch ascending and the newest start date first.
				If Not mvarTotalSet Then
					strSQL = strSQL & " AND scrNroFilial = " & CStr(mscrNroFilial)
					strSQL = strSQL & " AND scrDataInicio = " & CR77Lib.oLib.CR_FormatData(mscrDataInicio, mvarTipoBanco)
				Else
					strSQL = strSQL & " ORDER BY scrNroFilial, scrDataInicio DESC"
				End If
				mvarDset = mvarCn.Execute(strSQL, , 0)
				' sMoveDados sets Retorno to 0 after copying the row; an empty result leaves the
				' fields unchanged and Retorno at 1.
				If mvarDset.EOF Then
					mvarRetorno = 1
				Else
					Call sMoveDados()
				End If
			End If
		End If
		Exit Sub
		
TrataErro: 
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description,,"Método: MontaSet")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Checks whether a row with the current four-part key exists and records the answer for Salva;
	''' it returns False when no row matches or on error.
	''' </summary>
	Public Function BuscaChave() As Boolean
		Dim rdoSau_Perfil_Prof_Resp As ADODB.Recordset
		Dim strSQL As String
		
		strSQL = ""
		' Returns False without touching mvarBuscaChave, so a Salva that never had a successful
		' lookup still refuses to run.
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oSauPPPCadResp:Tipo do Banco de Dados não informado!", Microsoft.VisualBasic.MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		On Error GoTo TrataErro
		strSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_RESP"
		strSQL = strSQL & " WHERE "
		strSQL = strSQL & " scrCodEmpresa ='" & Replace(mscrCodEmpresa, "'", "''") & "'"
		strSQL = strSQL & " AND scrNroFilial = " & CStr(mscrNroFilial)
		strSQL = strSQL & " AND scrTipoResponsavel = " & CStr(mscrTipoResponsavel)
		strSQL = strSQL & " AND scrDataInicio = " & CR77Lib.oLib.CR_FormatData(mscrDataInicio, mvarTipoBanco)
		rdoSau_Perfil_Prof_Resp = mvarCn.Execute(strSQL, , 0)
		If rdoSau_Perfil_Prof_Resp.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		' Only this success path opens the gate for Salva.
		mvarBuscaChave = True
' Reached both after a normal lookup and through Resume from the handler, so the recordset is
' closed on either path.
FechaTabela: 
		If Not rdoSau_Perfil_Prof_Resp Is Nothing Then
			rdoSau_Perfil_Prof_Resp.Close()
		End If
		rdoSau_Perfil_Prof_Resp = Nothing
		Exit Function
		
' On error, the function returns False and the Salva gate closes again.
TrataErro: 
        CR77Lib.oErr.CR_TrataErros( Err.Number, Err.Description,,"Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume FechaTabela
	End Function
	
	Public Sub Salva(ByVal pModo As Short)
		
		'pModo = 1 - Inclui caso não exista
		'      = 2 - Inclui caso não exista ou altera caso exista
		
		Dim intIncluir As Short
		Dim strSQL As String
		
		strSQL = ""
		' Salva depends on mvarChaveExiste, so a successful BuscaChave must run first; otherwise
		' Retorno is 2 and nothing is written.
		If Not mvarBuscaChave Then
			VBLibrary.VB6Methods.MsgBox6("oSauPPPCadResp:Método BuscaChave não executado!", Microsoft.VisualBasic.MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		On Error GoTo TrataErro
		' Mode 1 inserts only when the key is absent and returns 15 when it exists. Mode 2 inserts
		' when the key is absent and updates when it exists. Any other mode updates only when the
		' key exists and returns 45 when it is absent.
		If Not mvarChaveExiste Then
			If pModo = 1 Or pModo = 2 Then
				intIncluir = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				intIncluir = 0
			End If
		End If
' The handler resumes here when CR_TrataErros returns 4, rebuilding and re-executing the same
' statement.
MontaSQL: 
		If intIncluir = 1 Then
			strSQL = "INSERT INTO " & mvarBDEsquema & "SAU_PERFIL_PROF_RESP("
			strSQL = strSQL & "scrCodEmpresa,"
			strSQL = strSQL & "scrNroFilial,"
			strSQL = strSQL & "scrTipoResponsavel,"
			strSQL = strSQL & "scrDataInicio,"
			strSQL = strSQL & "scrNomeResponsavel,"
			strSQL = strSQL & "scrCRMCREA,"
			strSQL = strSQL & "scrDenomCargo,"
			strSQL = strSQL & "scrNIT, scrCodEmpMedico, scrCodMedico, scrTpProfis, scrdscoc, scrCPF, scrUfOC,scrHabilitado )"
			strSQL = strSQL & " VALUES ("
			strSQL = strSQL & "'" & Replace(mscrCodEmpresa, "'", "''") & "',"
			strSQL = strSQL & CStr(mscrNroFilial) & ","
			strSQL = strSQL & CStr(mscrTipoResponsavel) & ","
			' The INSERT formats the start date with CR_FormatDataEdit on its string form, while
			' every WHERE clause uses CR_FormatData on the raw value.
			strSQL = strSQL & CR77Lib.oLib.CR_FormatDataEdit(CStr(mscrDataInicio), mvarTipoBanco, "") & ","
			' Name, CRMCREA and position pass through CR_fCheckTexto before being wrapped in
			' quotes, whereas the other text columns only have their quotes doubled.
			strSQL = strSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mscrNomeResponsavel) & "',"
			strSQL = strSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mscrCRMCREA) & "',"
			strSQL = strSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mscrDenomCargo) & "',"
			strSQL = strSQL & "'" & Replace(mscrNIT, "'", "''") & "',"
			strSQL = strSQL & "'" & Replace(mscrCodEmpMedico, "'", "''") & "',"
			strSQL = strSQL & CStr(mscrCodMedico) & ","
			strSQL = strSQL & CStr(mscrTpProfis) & ","
			strSQL = strSQL & "'" & Replace(mscrdscoc, "'", "''") & "',"
			strSQL = strSQL & "'" & Replace(mscrCPF, "'", "''") & "',"
			strSQL = strSQL & "'" & Replace(mscrUfOC, "'", "''") & "',"
			strSQL = strSQL & (mscrHabilitado & ")")
		Else
			' Key columns are only matched in WHERE, never changed; an UPDATE changes every
			' non-key column to the current field values.
			strSQL = "UPDATE " & mvarBDEsquema & "SAU_PERFIL_PROF_RESP SET "
			strSQL = strSQL & "scrNomeResponsavel ='" & CR77Lib.oLib.CR_fCheckTexto(mscrNomeResponsavel) & "',"
			strSQL = strSQL & "scrCRMCREA ='" & CR77Lib.oLib.CR_fCheckTexto(mscrCRMCREA) & "',"
			strSQL = strSQL & "scrDenomCargo ='" & CR77Lib.oLib.CR_fCheckTexto(mscrDenomCargo) & "',"
			strSQL = strSQL & "scrNIT ='" & Replace(mscrNIT, "'", "''") & "',"
			strSQL = strSQL & "scrCodEmpMedico ='" & Replace(mscrCodEmpMedico, "'", "''") & "',"
			strSQL = strSQL & "scrCodMedico =" & CStr(mscrCodMedico) & ","
			strSQL = strSQL & "scrTpProfis =" & CStr(mscrTpProfis) & ","
			strSQL = strSQL & "scrdscoc ='" & Replace(mscrdscoc, "'", "''") & "',"
			strSQL = strSQL & "scrCPF ='" & Replace(mscrCPF, "'", "''") & "',"
			strSQL = strSQL & "scrUfOC ='" & Replace(mscrUfOC, "'", "''") & "',"
			strSQL = strSQL & ("scrHabilitado =" & mscrHabilitado)
			strSQL = strSQL & " WHERE "
			strSQL = strSQL & " scrCodEmpresa ='" & Replace(mscrCodEmpresa, "'", "''") & "'"
			strSQL = strSQL & " AND scrNroFilial = " & CStr(mscrNroFilial)
			strSQL = strSQL & " AND scrTipoResponsavel = " & CStr(mscrTipoResponsavel)
			strSQL = strSQL & " AND scrDataInicio = " & CR77Lib.oLib.CR_FormatData(mscrDataInicio, mvarTipoBanco)
		End If
		' Retorno becomes 0 only when Execute completes without raising an error.
		mvarCn.Execute(strSQL, , -1)
		mvarRetorno = 0
Final: 
		Exit Sub
		
' A result of 4 retries the statement; any other result sets Retorno to 2 and leaves through
' Final.
TrataErro: 
		If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description,,"Método: Salva") = 4 Then
			Resume MontaSQL
		End If
		mvarRetorno = 2
		Resume Final
	End Sub
	
	''' <summary>
	''' Copies the recordset's current row into the fields, turning nulls into "" for text, 0 for
	''' numbers and "" for the start date.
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
		If IsDBNull(mvarDset.Fields("scrCodEmpresa").Value) Then
			mscrCodEmpresa = ""
		Else
			mscrCodEmpresa = mvarDset.Fields("scrCodEmpresa").Value
		End If
		If IsDBNull(mvarDset.Fields("scrNroFilial").Value) Then
			mscrNroFilial = 0
		Else
			' The column value is converted implicitly to Short; a value out of range raises an
			' error and goes to the handler.
			mscrNroFilial = mvarDset.Fields("scrNroFilial").Value
		End If
		If IsDBNull(mvarDset.Fields("scrTipoResponsavel").Value) Then
			mscrTipoResponsavel = 0
		Else
			mscrTipoResponsavel = mvarDset.Fields("scrTipoResponsavel").Value
		End If
		If IsDBNull(mvarDset.Fields("scrNomeResponsavel").Value) Then
			mscrNomeResponsavel = ""
		Else
			mscrNomeResponsavel = mvarDset.Fields("scrNomeResponsavel").Value
		End If
		If IsDBNull(mvarDset.Fields("scrCRMCREA").Value) Then
			mscrCRMCREA = ""
		Else
			mscrCRMCREA = mvarDset.Fields("scrCRMCREA").Value
		End If
		If IsDBNull(mvarDset.Fields("scrDenomCargo").Value) Then
			mscrDenomCargo = ""
		Else
			mscrDenomCargo = mvarDset.Fields("scrDenomCargo").Value
		End If
		If IsDBNull(mvarDset.Fields("scrDataInicio").Value) Then
			' The date field becomes an empty string here, not a date, so a later save or query
			' formats "" as the date.
			mscrDataInicio = ""
		Else
			mscrDataInicio = mvarDset.Fields("scrDataInicio").Value
		End If
		If IsDBNull(mvarDset.Fields("scrNIT").Value) Then
			mscrNIT = ""
		Else
			mscrNIT = mvarDset.Fields("scrNIT").Value
		End If
        If IsDBNull(mvarDset.Fields("scrCodEmpMedico").Value) Then
            mscrCodEmpMedico = ""
        Else
            mscrCodEmpMedico = mvarDset.Fields("scrCodEmpMedico").Value
        End If
        If IsDBNull(mvarDset.Fields("scrCodMedico").Value) Then
            mscrCodMedico = 0
        Else
            mscrCodMedico = mvarDset.Fields("scrCodMedico").Value
        End If
        If IsDBNull(mvarDset.Fields("scrTpProfis").Value) Then
            mscrTpProfis = 0
        Else
            mscrTpProfis = mvarDset.Fields("scrTpProfis").Value
        End If
        If IsDBNull(mvarDset.Fields("scrHabilitado").Value) Then
            mscrHabilitado = 0
        Else
            mscrHabilitado = mvarDset.Fields("scrHabilitado").Value
        End If
        If IsDBNull(mvarDset.Fields("scrdscOC").Value) Then
            mscrdscoc = ""
        Else
            mscrdscoc = mvarDset.Fields("scrdscOC").Value
        End If
        If IsDBNull(mvarDset.Fields("scrCPF").Value) Then
            mscrCPF = ""
        Else
            mscrCPF = mvarDset.Fields("scrCPF").Value
        End If
        If IsDBNull(mvarDset.Fields("scrUfOC").Value) Then
            mscrUfOC = ""
        Else
            mscrUfOC = mvarDset.Fields("scrUfOC").Value
        End If
        mvarRetorno = 0
		Exit Sub
		
' A result of 5 resumes at the statement after the one that failed, so that one field keeps its
' previous value and copying goes on. Any other result sets Retorno to 2 and abandons the row.
TrataErro: 
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description,,"Método: MoveDados")
			Case 5
				Resume Next
			Case Else
		End Select
		mvarRetorno = 2
		Exit Sub
		Resume
	End Sub
	
	''' <summary>
	''' Deletes every row that matches the four key properties, which may be the values loaded by
	''' the last sMoveDados. It checks neither the connection nor the database type first, so a
	''' missing one ends in the handler with Retorno 2.
	''' </summary>
	Public Sub Exclui()
		Dim strSQL As String
		
		strSQL = ""
		On Error GoTo TrataErro
		strSQL = "DELETE FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_RESP"
		strSQL = strSQL & " WHERE "
		strSQL = strSQL & " scrCodEmpresa ='" & Replace(mscrCodEmpresa, "'", "''") & "'"
		strSQL = strSQL & " AND scrNroFilial = " & CStr(mscrNroFilial)
		strSQL = strSQL & " AND scrTipoResponsavel = " & CStr(mscrTipoResponsavel)
		strSQL = strSQL & " AND scrDataInicio = " & CR77Lib.oLib.CR_FormatData(mscrDataInicio, mvarTipoBanco)
		mvarCn.Execute(strSQL, , -1)
		mvarRetorno = 0
		Exit Sub
		
TrataErro: 
        CR77Lib.oErr.CR_TrataErros( Err.Number, Err.Description,,"Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Advances the row set opened by MontaSet and loads the next row; Retorno is 1 when there is
	''' no recordset or the end is reached.
	''' </summary>
	Public Sub LeProximo()
		' Errors are ignored here, so a failed MoveNext leaves Retorno at its previous value
		' unless EOF is seen.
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
	''' Closes only the recordset, ignoring errors; the connection assigned through BD is left open.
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
	''' Releases the recordset through Class_Terminate_VB6 and suppresses finalization; the
	''' disposing flag is not consulted.
	''' </summary>
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(False)
		GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Call Class_Terminate_VB6()
	End Sub
End Class
