' Keeps one medication line of a consultation in memory and moves it to and from
' SAU_CONSULTA_MEDICAMENTO through an ADODB connection that the caller supplies. The caller sets
' the connection, the database type and the key properties (person, date, time and medication
' code). MontaSet runs a join and loads the first row into the properties through sMoveDados, and
' LeProximo steps through the remaining rows. BuscaChave must run before Salva, which uses its
' result to choose between INSERT and UPDATE, while Exclui deletes by the same four-part key.
' Results come back through Retorno: 0 for success, 1 for no row, 2 for an error, and 15 or 45
' when the requested mode clashes with the key lookup.
Option Strict Off
Option Explicit On
Friend Class o77SauConsMedicam
	Implements IDisposable
	
	''' <summary>
	''' Set by BuscaChave to show whether a row with the current key was found. Salva reads it to
	''' choose between insert and update.
	''' </summary>
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' True only after BuscaChave ran its query without error. Salva refuses to run while it is
	''' False.
	''' </summary>
	Private mvarBuscaChave As Boolean
	Private mvarCn As ADODB.Connection
	Private mvarDset As ADODB.Recordset
	Private mvarRetorno As Short
	''' <summary>
	''' When False, MontaSet filters on the current CodMedicamento. When True, it returns every
	''' medication of the consultation ordered by code.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' Holds -1 until the caller sets it, because the constructor starts it there. MontaSet and
	''' BuscaChave stop with a message while it is still -1.
	''' </summary>
	Private mvarTipoBanco As Short 'Tipo do DB para formatação de datas
	
	Private mscmCodPessoa As Integer
	''' <summary>
	''' Declared as Object so it can hold a database date or the empty string that sMoveDados stores
	''' for a null date. Salva writes NULL when this value trims to empty.
	''' </summary>
	Private mscmDataConsulta As Object
	Private mscmHoraConsulta As String
	Private mscmCodMedicamento As Integer
	Private mscmQuantidade As Double
	
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mscmCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mscmCodPessoa = Value
		End Set
	End Property
	
	Public Property DataConsulta() As Object
		Get
			DataConsulta = mscmDataConsulta
		End Get
		Set(ByVal Value As Object)
			mscmDataConsulta = Value
		End Set
	End Property
	
	Public Property HoraConsulta() As String
		Get
			HoraConsulta = mscmHoraConsulta
		End Get
		Set(ByVal Value As String)
			mscmHoraConsulta = Value
		End Set
	End Property
	
	Public Property CodMedicamento() As Integer
		Get
			CodMedicamento = mscmCodMedicamento
		End Get
		Set(ByVal Value As Integer)
			mscmCodMedicamento = Value
		End Set
	End Property
	
	Public Property Quantidade() As Double
		Get
			Quantidade = mscmQuantidade
		End Get
		Set(ByVal Value As Double)
			mscmQuantidade = Value
		End Set
	End Property
	
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Assigning the connection switches to full-set mode, so a key-only MontaSet needs
			' TotalSet = False to be set after BD, not before it.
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
	''' pEmpExMed filters SAU_MEDICAMENTO by mdcCodEmpresa. If the connection or the database type
	''' is missing, nothing is loaded and Retorno is 2.
	''' </summary>
	Public Sub MontaSet(ByVal pEmpExMed As String)
		
		Dim sSql As String
		
		sSql = ""
		
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oSauConsProv:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		ElseIf mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oSauConsProv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo ErrorHandler
		' Closing any earlier result first lets MontaSet be called again without leaving the
		' previous recordset open.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		'sql padrão para este objeto
		sSql = "SELECT SAU_CONSULTA_MEDICAMENTO.*, TPQTDE.cadDenominacao as TPQ, SAU_MEDICAMENTO.* "
		sSql = sSql & " FROM SAU_CONSULTA_MEDICAMENTO, SAU_MEDICAMENTO,TPQTDE"
		sSql = sSql & " WHERE "
		sSql = sSql & " scmCodPessoa = " & mscmCodPessoa
		sSql = sSql & " AND scmDataConsulta = " & CR77Lib.oLib.CR_FormatData(mscmDataConsulta, mvarTipoBanco)
		' Single quotes are doubled, so a value like 08'30 is sent as '08''30' and stays inside
		' the literal.
		sSql = sSql & " AND scmHoraConsulta ='" & Replace(mscmHoraConsulta, "'", "''") & "'"
		sSql = sSql & " AND scmCodMedicamento = mdcCodMedicamento"
		sSql = sSql & " AND mdcCodEmpresa = '" & Replace(pEmpExMed, "'", "''") & "'"
		' Joining on the quantity type produces the TPQ alias that sMoveDados reads into
		' NomeQtdeMedicamento.
		sSql = sSql & " AND mdcTipoQuantidade = TPQTDE.cadCodDetAssunto"
		
		'Verifica qual o totalset - se = False, retorna somente a chave
		If Not mvarTotalSet Then
			sSql = sSql & " AND scmCodMedicamento =" & mscmCodMedicamento
		Else
			sSql = sSql & " ORDER BY scmCodMedicamento ASC"
		End If
		
		mvarDset = mvarCn.Execute(sSql, , 0)
		
		' An empty result only sets Retorno to 1 and leaves the properties with their previous
		' values.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		Else
			Call sMoveDados()
		End If
		
		Exit Sub
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		
	End Sub
	
	Private mmdcDenomMedicamento As String
	Private mmdcNomeQtdeMedicamento As String

	Public ReadOnly Property NomeQtdeMedicamento() As String
		Get
			NomeQtdeMedicamento = mmdcNomeQtdeMedicamento
		End Get
	End Property

	Public ReadOnly Property DenomMedicamento() As String
		Get
			DenomMedicamento = mmdcDenomMedicamento
		End Get
	End Property

	''' <summary>
	''' Checks for an exact match on the four-part key and returns True when a row exists. The local
	''' recordset is closed at ErrorHandlerExit on both the normal path and the error path.
	''' </summary>
	Public Function BuscaChave() As Boolean
		
		Dim sSql As String
		Dim mRs As ADODB.Recordset
		
		sSql = ""
		
		' Reset first, so a failed lookup leaves Salva blocked instead of acting on an older
		' result.
		mvarBuscaChave = False
		
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oSauConsProv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			BuscaChave = False
			Exit Function
		End If
		
		On Error GoTo ErrorHandler
		sSql = "SELECT * FROM SAU_CONSULTA_MEDICAMENTO"
		
		sSql = sSql & " WHERE "
		sSql = sSql & " scmCodPessoa = " & mscmCodPessoa
		sSql = sSql & " AND scmDataConsulta = " & CR77Lib.oLib.CR_FormatData(mscmDataConsulta, mvarTipoBanco)
		sSql = sSql & " AND scmHoraConsulta ='" & Replace(mscmHoraConsulta, "'", "''") & "'"
		sSql = sSql & " AND scmCodMedicamento =" & mscmCodMedicamento
		mRs = mvarCn.Execute(sSql, , 0)
		
		If mRs.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		
		mvarBuscaChave = True
		
ErrorHandlerExit: 
		If Not mRs Is Nothing Then
			mRs.Close()
		End If
		mRs = Nothing
		Exit Function
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume ErrorHandlerExit
		
	End Function
	
	''' <summary>
	''' pModo 1 means insert and any other value means update. For example, if BuscaChave found the
	''' row and Salva(2) is called, iModo keeps its default of 0 and the UPDATE branch runs.
	''' Salva(1) on the same key returns 15 instead.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		Dim sSql As String
		Dim iModo As Short
		
		sSql = ""
		
		'Indica qual tipo de operação executar
		If Not mvarBuscaChave Then
			VBLibrary.VB6Methods.MsgBox6("oSauConsProv:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo ErrorHandler
		' When the key was not found and pModo is not 1, Salva ends with Retorno 45 and sends no
		' SQL.
		If Not mvarChaveExiste Then
			If pModo = 1 Then
				iModo = 1
			Else
				mvarRetorno = 45 'Registro não existe
				Exit Sub
			End If
		ElseIf pModo = 1 Then
			mvarRetorno = 15 'Registro já existe
			Exit Sub
		End If
		
		If iModo = 1 Then
			sSql = "INSERT INTO SAU_CONSULTA_MEDICAMENTO("
			sSql = sSql & "scmCodPessoa,"
			sSql = sSql & "scmDataConsulta,"
			sSql = sSql & "scmHoraConsulta,"
			sSql = sSql & "scmCodMedicamento,"
			sSql = sSql & "scmQuantidade)"
			sSql = sSql & " VALUES ("
			sSql = sSql & CStr(mscmCodPessoa) & ","
			If Trim(CStr(mscmDataConsulta)) = "" Then
				sSql = sSql & "NULL" & ","
			Else
				sSql = sSql & CR77Lib.oLib.CR_FormatDataEdit(mscmDataConsulta, mvarTipoBanco) & ","
			End If
			sSql = sSql & "'" & Replace(mscmHoraConsulta, "'", "''") & "',"
			sSql = sSql & CStr(mscmCodMedicamento) & ","
			' Invariant culture keeps the decimal point, so 2.5 is written as 2.5 and not 2,5
			' under a comma-decimal locale.
			sSql = sSql & CDbl(mscmQuantidade).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
		Else
			sSql = "UPDATE SAU_CONSULTA_MEDICAMENTO SET "
			sSql = sSql & "scmCodMedicamento = " & CStr(mscmCodMedicamento) & ","
			sSql = sSql & "scmQuantidade = " & CR77Lib.oLib.CR_DesformatVlr(mscmQuantidade)
			sSql = sSql & " WHERE "
			sSql = sSql & " scmCodPessoa = " & mscmCodPessoa
			sSql = sSql & " AND scmDataConsulta = " & CR77Lib.oLib.CR_FormatData(mscmDataConsulta, mvarTipoBanco)
			sSql = sSql & " AND scmHoraConsulta ='" & Replace(mscmHoraConsulta, "'", "''") & "'"
			sSql = sSql & " AND scmCodMedicamento ='" & CStr(mscmCodMedicamento) & "'"
		End If
		
		mvarCn.Execute(sSql, , -1)
		mvarRetorno = 0
		
ErrorHandlerExit: 
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume ErrorHandlerExit
		
	End Sub
	
	''' <summary>
	''' Copies the current row into the properties and overwrites the key values the caller set.
	''' Nulls become 0 or an empty string. It reads mdcDenomMedicamento and TPQ, which only the
	''' MontaSet join supplies.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo ErrorHandler
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		If IsDBNull(mvarDset.Fields("scmCodPessoa").Value) Then
			mscmCodPessoa = 0
		Else
			mscmCodPessoa = CInt(mvarDset.Fields("scmCodPessoa").Value)
		End If
		If IsDBNull(mvarDset.Fields("scmDataConsulta").Value) Then
			mscmDataConsulta = ""
		Else
			mscmDataConsulta = mvarDset.Fields("scmDataConsulta").Value
		End If
		If IsDBNull(mvarDset.Fields("scmHoraConsulta").Value) Then
			mscmHoraConsulta = ""
		Else
			mscmHoraConsulta = mvarDset.Fields("scmHoraConsulta").Value
		End If
		If IsDBNull(mvarDset.Fields("scmCodMedicamento").Value) Then
			mscmCodMedicamento = 0
		Else
			mscmCodMedicamento = CInt(mvarDset.Fields("scmCodMedicamento").Value)
		End If
		If IsDBNull(mvarDset.Fields("scmQuantidade").Value) Then
			mscmQuantidade = 0
		Else
			mscmQuantidade = CDbl(mvarDset.Fields("scmQuantidade").Value)
		End If
		
		If IsDBNull(mvarDset.Fields("mdcDenomMedicamento").Value) Then
			mmdcDenomMedicamento = ""
		Else
			mmdcDenomMedicamento = CStr(mvarDset.Fields("mdcDenomMedicamento").Value)
		End If
		If IsDBNull(mvarDset.Fields("TPQ").Value) Then
			mmdcNomeQtdeMedicamento = ""
		Else
			mmdcNomeQtdeMedicamento = CStr(mvarDset.Fields("TPQ").Value)
		End If

		mvarRetorno = 0
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		
	End Sub
	
	Public Sub Exclui()
		
		Dim sSql As String
		
		sSql = ""
		
		On Error GoTo ErrorHandler
		sSql = "DELETE FROM SAU_CONSULTA_MEDICAMENTO"
		
		sSql = sSql & " WHERE "
		sSql = sSql & " scmCodPessoa = " & mscmCodPessoa
		sSql = sSql & " AND scmDataConsulta = " & CR77Lib.oLib.CR_FormatData(mscmDataConsulta, mvarTipoBanco)
		sSql = sSql & " AND scmHoraConsulta ='" & Replace(mscmHoraConsulta, "'", "''") & "'"
		sSql = sSql & " AND scmCodMedicamento =" & mscmCodMedicamento
		mvarCn.Execute(sSql, , -1)
		mvarRetorno = 0
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Advances the MontaSet result one row and reloads the properties. Retorno 1 means there is no
	''' further row. Under On Error Resume Next, a failing MoveNext does not raise to the caller.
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
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Closes only the recordset. The connection belongs to the caller and is left open.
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
		mvarTipoBanco = -1
		mscmHoraConsulta = ""
		mmdcDenomMedicamento = ""
		mmdcNomeQtdeMedicamento = ""
		Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Runs the terminate routine, which closes the recordset opened by MontaSet.
	''' </summary>
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
