' Reads and writes rows of the SAU_BRGDI_SIMULADO table for one company, branch and brigade, with
' SeqSimulado as the last part of the key. Callers set the connection (BDConexao), a database type
' other than -1 (BDClasse) and the key properties. MontaSet opens a result set and copies its
' first row into the fields, and LeProximo steps through the rest. BuscaChave must run before
' Salva, because Salva picks INSERT or UPDATE from the existence flag that BuscaChave records.
' Each statement is built with markers, passed to oSQL.CR_Traduz, and only the text it generates
' is executed. Results go to Retorno: 0 success, 1 no row, 2 error reported through
' oErr.CR_ExibeErros.
Option Strict Off
Option Explicit On

Imports ADODB


Friend Class o77SauBrgSimulado
	Implements System.IDisposable
	
	' Constantes auxiliares
	Private Const ctObj As String = "o77SauBrgSimulado"
	
	
	' Propriedades não persistentes
	Private mChaveExiste As Boolean
	''' <summary>
	''' True only after a BuscaChave that finished its query. Salva refuses to run while this is
	''' False. The constructor clears it, and BuscaChave clears it again when it starts.
	''' </summary>
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	''' <summary>
	''' Status read through Retorno by callers: 0 means done, 1 means no row or the end of the set,
	''' and 2 means an error that has already been shown. BuscaChave never sets it and reports
	''' through its return value.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' When True, MontaSet leaves SeqSimulado out of its filter and returns every simulation of the
	''' brigade. When False it returns only the one sequence.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Starts at -1 in the constructor. MontaSet and BuscaChave reject that value with error 1020,
	''' so BDClasse must be assigned before either is called.
	''' </summary>
	Private mTipoBanco As Short
	
	
	' Propriedades da Tabela
	Private mCodEmpresa As String
	Private mNroFilial As Short
	Private mCodBrigada As String
	Private mSeqSimulado As Short
	Private mCodSimulado As String
	''' <summary>
	''' Declared as Object so it can hold a database date or an empty string. sMoveDados stores ""
	''' when the column is null.
	''' </summary>
	Private mDataRealiz As Object
	Private mDescricao1 As String
	Private mDescricao2 As String
	Private mDescricao3 As String
	Private mDescricao4 As String
	Private mDescricao5 As String
	Private mDescricao6 As String
	Private mDescricao7 As String
	Private mDescricao8 As String
	Private mDescricao9 As String
	Private mDescricao10 As String
	Private mDescricao11 As String
	Private mDescricao12 As String
	
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	
	Public Property NroFilial() As Short
		Get
			NroFilial = mNroFilial
		End Get
		Set(ByVal Value As Short)
			mNroFilial = Value
		End Set
	End Property
	
	
	Public Property CodBrigada() As String
		Get
			CodBrigada = mCodBrigada
		End Get
		Set(ByVal Value As String)
			mCodBrigada = Value
		End Set
	End Property
	
	
	Public Property SeqSimulado() As Short
		Get
			SeqSimulado = mSeqSimulado
		End Get
		Set(ByVal Value As Short)
			mSeqSimulado = Value
		End Set
	End Property
	
	
	Public Property CodSimulado() As String
		Get
			CodSimulado = mCodSimulado
		End Get
		Set(ByVal Value As String)
			mCodSimulado = Value
		End Set
	End Property
	
	
	Public Property DataRealiz() As Object
		Get
			DataRealiz = mDataRealiz
		End Get
		Set(ByVal Value As Object)
			mDataRealiz = Value
		End Set
	End Property
	
	
	Public Property Descricao1() As String
		Get
			Descricao1 = mDescricao1
		End Get
		Set(ByVal Value As String)
			mDescricao1 = Value
		End Set
	End Property
	
	
	Public Property Descricao2() As String
		Get
			Descricao2 = mDescricao2
		End Get
		Set(ByVal Value As String)
			mDescricao2 = Value
		End Set
	End Property
	
	
	Public Property Descricao3() As String
		Get
			Descricao3 = mDescricao3
		End Get
		Set(ByVal Value As String)
			mDescricao3 = Value
		End Set
	End Property
	
	
	Public Property Descricao4() As String
		Get
			Descricao4 = mDescricao4
		End Get
		Set(ByVal Value As String)
			mDescricao4 = Value
		End Set
	End Property
	
	
	Public Property Descricao5() As String
		Get
			Descricao5 = mDescricao5
		End Get
		Set(ByVal Value As String)
			mDescricao5 = Value
		End Set
	End Property
	
	
	Public Property Descricao6() As String
		Get
			Descricao6 = mDescricao6
		End Get
		Set(ByVal Value As String)
			mDescricao6 = Value
		End Set
	End Property
	
	
	Public Property Descricao7() As String
		Get
			Descricao7 = mDescricao7
		End Get
		Set(ByVal Value As String)
			mDescricao7 = Value
		End Set
	End Property
	
	
	Public Property Descricao8() As String
		Get
			Descricao8 = mDescricao8
		End Get
		Set(ByVal Value As String)
			mDescricao8 = Value
		End Set
	End Property
	
	
	Public Property Descricao9() As String
		Get
			Descricao9 = mDescricao9
		End Get
		Set(ByVal Value As String)
			mDescricao9 = Value
		End Set
	End Property
	
	
	Public Property Descricao10() As String
		Get
			Descricao10 = mDescricao10
		End Get
		Set(ByVal Value As String)
			mDescricao10 = Value
		End Set
	End Property
	
	
	Public Property Descricao11() As String
		Get
			Descricao11 = mDescricao11
		End Get
		Set(ByVal Value As String)
			mDescricao11 = Value
		End Set
	End Property
	
	
	Public Property Descricao12() As String
		Get
			Descricao12 = mDescricao12
		End Get
		Set(ByVal Value As String)
			mDescricao12 = Value
		End Set
	End Property
	
	
	''' <summary>
	''' Assigning the connection also sets mTotalSet to True. A caller who wants a single sequence
	''' must set TotalSet to False after this property, not before.
	''' </summary>
	Public WriteOnly Property BDConexao() As ADODB.Connection
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			mTotalSet = True
		End Set
	End Property
	
	
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	
	
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	
	''' <summary>
	''' Opens the member result set on the connection and loads its first row into the properties
	''' through sMoveDados. Retorno is 1 when no row matches. Later rows are read with LeProximo.
	''' </summary>
	Public Sub MontaSet()
		
		On Error GoTo Err_Rotina
		
		Dim sSQL As String
		
		' Verifica objetos abertos pelo programa
		If mCnx Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mTipoBanco = -1 Then
			Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Closes any set left open by an earlier call before a new one replaces it, so repeated
		' calls do not leave open recordsets behind.
		If Not mDset Is Nothing Then
			If mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		End If
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		'--- Decide os dados que vão no SET
		sSQL = "SELECT * FROM SAU_BRGDI_SIMULADO"
		' Text values are wrapped in $[ ] and numbers are prefixed with %. CR_Traduz receives this
		' marked text rather than finished SQL.
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
		sSQL = sSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
		' Example: with company "01", branch 2 and brigade "B1", TotalSet True returns every
		' sequence of that brigade. TotalSet False adds the SeqSimulado filter, so at most one row
		' comes back.
		If Not mTotalSet Then
			sSQL = sSQL & " AND SeqSimulado = %" & CStr(mSeqSimulado)
		End If
		'-----------------------------------------------
		sSQL = sSQL & " ORDER BY DataRealiz DESC"
		
		' Rows are ordered by DataRealiz descending, so the most recent simulation is loaded
		' first. If CR_Traduz returns False, its message and the generated text are shown and
		' Retorno becomes 2.
		With oSQL
			If .CR_Traduz(sSQL) Then
				mDset = mCnx.Execute(.CR_SQLGerado)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		' On success Retorno is set by sMoveDados: 0 when the row loaded, 2 when copying failed.
		If mDset.EOF Then
			mRetorno = 1
		Else
			Call sMoveDados()
		End If
		
		Exit Sub
		
' Any runtime error in the query or in reading the set is shown here with its own number, and
' Retorno becomes 2.
Err_Rotina: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		Exit Sub
	End Sub
	
	
	''' <summary>
	''' Checks whether a row exists for the full key: company, branch, brigade and SeqSimulado. It
	''' uses a local recordset and does not change the loaded properties or mDset. The result is
	''' both returned and kept in mChaveExiste, which Salva reads later.
	''' </summary>
	Public Function BuscaChave() As Boolean
		
		On Error GoTo Err_Rotina
		
		Dim sSQL As String
		
		Dim Rst As ADODB.Recordset
		
		
		' Both flags are cleared first, so every early exit leaves Salva blocked and the function
		' returning False.
		mBuscaChave = False
		BuscaChave = False
		
		' Verifica objetos abertos pelo programa
		If mCnx Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		If mTipoBanco = -1 Then
			Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		'--- Identifica os dados que compõem o SET para o banco corrente
		sSQL = "SELECT * FROM SAU_BRGDI_SIMULADO"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
		sSQL = sSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
		sSQL = sSQL & " AND SeqSimulado = %" & CStr(mSeqSimulado)
		'------------------------------------------------
		
		With oSQL
			If .CR_Traduz(sSQL) Then
				Rst = mCnx.Execute(.CR_SQLGerado)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				' When translation fails, the code jumps straight to cleanup without setting
				' mBuscaChave, so Salva will still refuse to run.
				GoTo Err_Sucesso
			End If
		End With
		
		' Whether a row exists is judged by EOF alone. No field of the row is read.
		If Rst.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		mBuscaChave = True
		
' The success path, the translation-failure path and the error handler (through Resume) all end
' here, so the local recordset is always closed and released.
Err_Sucesso: 
		If Not Rst Is Nothing Then
			If Rst.State = ADODB.ObjectStateEnum.adStateOpen Then Rst.Close()
		End If
		Rst = Nothing
		Exit Function
		
Err_Rotina: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume Err_Sucesso
	End Function
	
	
	''' <summary>
	''' Writes the current properties to the table. pModo 1 asks for an insert, and any other value
	''' asks for an update. The request must match what the last BuscaChave found, or the write is
	''' refused with Retorno 2.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		On Error GoTo Err_Rotina
		
		Dim sSQL As String
		Dim sOperador As String
		
		
		If Not mBuscaChave Then
			Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Example: if BuscaChave found no row and pModo is 2, error 45 is shown. If it found a row
		' and pModo is 1, error 15 is shown. Only "no row + 1" inserts and "row + not 1" updates.
		If Not mChaveExiste Then
			If pModo = 1 Then
				sOperador = "I"
			Else
				Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo <> 1 Then
				sOperador = "U"
			Else
				Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End If
		
		If sOperador = "I" Then
			
			'--- Monta o INSERT
			sSQL = "INSERT INTO SAU_BRGDI_SIMULADO("
			sSQL = sSQL & "CodEmpresa,"
			sSQL = sSQL & "NroFilial,"
			sSQL = sSQL & "CodBrigada,"
			sSQL = sSQL & "SeqSimulado,"
			sSQL = sSQL & "CodSimulado,"
			sSQL = sSQL & "DataRealiz,"
			sSQL = sSQL & "Descricao1,"
			sSQL = sSQL & "Descricao2,"
			sSQL = sSQL & "Descricao3,"
			sSQL = sSQL & "Descricao4,"
			sSQL = sSQL & "Descricao5,"
			sSQL = sSQL & "Descricao6,"
			sSQL = sSQL & "Descricao7,"
			sSQL = sSQL & "Descricao8,"
			sSQL = sSQL & "Descricao9,"
			sSQL = sSQL & "Descricao10,"
			sSQL = sSQL & "Descricao11,"
			sSQL = sSQL & "Descricao12)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "$[" & mCodEmpresa & "],"
			sSQL = sSQL & "%" & CStr(mNroFilial) & ","
			sSQL = sSQL & "$[" & mCodBrigada & "],"
			sSQL = sSQL & "%" & CStr(mSeqSimulado) & ","
			sSQL = sSQL & "$[" & mCodSimulado & "],"
			' A blank date, including the "" that sMoveDados stores for a null column, becomes
			' NULL. Any other text goes after the @ marker as it stands.
			If Trim(mDataRealiz) = "" Then
				sSQL = sSQL & "NULL,"
			Else
				sSQL = sSQL & "@" & mDataRealiz & ","
			End If
			sSQL = sSQL & "$[" & mDescricao1 & "],"
			sSQL = sSQL & "$[" & mDescricao2 & "],"
			sSQL = sSQL & "$[" & mDescricao3 & "],"
			sSQL = sSQL & "$[" & mDescricao4 & "],"
			sSQL = sSQL & "$[" & mDescricao5 & "],"
			sSQL = sSQL & "$[" & mDescricao6 & "],"
			sSQL = sSQL & "$[" & mDescricao7 & "],"
			sSQL = sSQL & "$[" & mDescricao8 & "],"
			sSQL = sSQL & "$[" & mDescricao9 & "],"
			sSQL = sSQL & "$[" & mDescricao10 & "],"
			sSQL = sSQL & "$[" & mDescricao11 & "],"
			sSQL = sSQL & "$[" & mDescricao12 & "])"
			
		Else
			
			'--- Monta o UPDATE
			sSQL = "UPDATE SAU_BRGDI_SIMULADO SET "
			sSQL = sSQL & "CodSimulado =$[" & mCodSimulado & "],"
			' The UPDATE tests for a real date instead of blank text. A value such as "abc"
			' becomes NULL here, while the insert branch would send it after @.
			If Not VBLibrary.VB6Methods.IsDate6(mDataRealiz) Then
				sSQL = sSQL & "DataRealiz = NULL,"
			Else
				sSQL = sSQL & "DataRealiz = @" & mDataRealiz & ","
			End If
			sSQL = sSQL & "Descricao1 =$[" & mDescricao1 & "],"
			sSQL = sSQL & "Descricao2 =$[" & mDescricao2 & "],"
			sSQL = sSQL & "Descricao3 =$[" & mDescricao3 & "],"
			sSQL = sSQL & "Descricao4 =$[" & mDescricao4 & "],"
			sSQL = sSQL & "Descricao5 =$[" & mDescricao5 & "],"
			sSQL = sSQL & "Descricao6 =$[" & mDescricao6 & "],"
			sSQL = sSQL & "Descricao7 =$[" & mDescricao7 & "],"
			sSQL = sSQL & "Descricao8 =$[" & mDescricao8 & "],"
			sSQL = sSQL & "Descricao9 =$[" & mDescricao9 & "],"
			sSQL = sSQL & "Descricao10 =$[" & mDescricao10 & "],"
			sSQL = sSQL & "Descricao11 =$[" & mDescricao11 & "],"
			sSQL = sSQL & "Descricao12 =$[" & mDescricao12 & "]"
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
			sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
			sSQL = sSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
			sSQL = sSQL & " AND SeqSimulado = %" & CStr(mSeqSimulado)
			
		End If
		
		With oSQL
			If .CR_Traduz(sSQL) Then
				' The key columns appear only in the WHERE clause, so an update never changes the
				' row's key.
				mCnx.Execute(.CR_SQLGerado,  ,  - 1)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
Err_Sucesso: 
		Exit Sub
		
Err_Rotina: 
		' Error number 4 resumes at the statement after the failing one, so the write continues.
		' Every other error is shown, sets Retorno to 2 and leaves through Err_Sucesso.
		Select Case Err.Number
			Case 4
				Resume Next
			Case Else
				Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
				mRetorno = 2
				Resume Err_Sucesso
		End Select
	End Sub
	
	
	''' <summary>
	''' Copies the current row of mDset into the fields, turning null columns into "" for text and
	''' the date, and 0 for numbers. CShort raises an error if a numeric value does not fit in a
	''' Short, which ends up in the handler with Retorno 2.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo Err_Rotina
		
		
		' Verifica objetos abertos pelo programa
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		
		'--- Move dados para as propriedades
		If IsDbNull(mDset.Fields("CodEmpresa").Value) Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = CStr(mDset.Fields("CodEmpresa").Value)
		End If
		
		If IsDbNull(mDset.Fields("NroFilial").Value) Then
			mNroFilial = 0
		Else
			mNroFilial = CShort(mDset.Fields("NroFilial").Value)
		End If
		
		If IsDbNull(mDset.Fields("CodBrigada").Value) Then
			mCodBrigada = ""
		Else
			mCodBrigada = CStr(mDset.Fields("CodBrigada").Value)
		End If
		
		If IsDbNull(mDset.Fields("SeqSimulado").Value) Then
			mSeqSimulado = 0
		Else
			mSeqSimulado = CShort(mDset.Fields("SeqSimulado").Value)
		End If
		
		If IsDbNull(mDset.Fields("CodSimulado").Value) Then
			mCodSimulado = ""
		Else
			mCodSimulado = CStr(mDset.Fields("CodSimulado").Value)
		End If
		
		If IsDbNull(mDset.Fields("DataRealiz").Value) Then
			mDataRealiz = ""
		Else
			mDataRealiz = mDset.Fields("DataRealiz").Value
		End If
		
		If IsDbNull(mDset.Fields("Descricao1").Value) Then
			mDescricao1 = ""
		Else
			mDescricao1 = CStr(mDset.Fields("Descricao1").Value)
		End If
		
		If IsDbNull(mDset.Fields("Descricao2").Value) Then
			mDescricao2 = ""
		Else
			mDescricao2 = CStr(mDset.Fields("Descricao2").Value)
		End If
		
		If IsDbNull(mDset.Fields("Descricao3").Value) Then
			mDescricao3 = ""
		Else
			mDescricao3 = CStr(mDset.Fields("Descricao3").Value)
		End If
		
		If IsDbNull(mDset.Fields("Descricao4").Value) Then
			mDescricao4 = ""
		Else
			mDescricao4 = CStr(mDset.Fields("Descricao4").Value)
		End If
		
		If IsDbNull(mDset.Fields("Descricao5").Value) Then
			mDescricao5 = ""
		Else
			mDescricao5 = CStr(mDset.Fields("Descricao5").Value)
		End If
		
		If IsDbNull(mDset.Fields("Descricao6").Value) Then
			mDescricao6 = ""
		Else
			mDescricao6 = CStr(mDset.Fields("Descricao6").Value)
		End If
		
		If IsDbNull(mDset.Fields("Descricao7").Value) Then
			mDescricao7 = ""
		Else
			mDescricao7 = CStr(mDset.Fields("Descricao7").Value)
		End If
		
		If IsDbNull(mDset.Fields("Descricao8").Value) Then
			mDescricao8 = ""
		Else
			mDescricao8 = CStr(mDset.Fields("Descricao8").Value)
		End If
		
		If IsDbNull(mDset.Fields("Descricao9").Value) Then
			mDescricao9 = ""
		Else
			mDescricao9 = CStr(mDset.Fields("Descricao9").Value)
		End If
		
		If IsDbNull(mDset.Fields("Descricao10").Value) Then
			mDescricao10 = ""
		Else
			mDescricao10 = CStr(mDset.Fields("Descricao10").Value)
		End If
		
		If IsDbNull(mDset.Fields("Descricao11").Value) Then
			mDescricao11 = ""
		Else
			mDescricao11 = CStr(mDset.Fields("Descricao11").Value)
		End If
		
		If IsDbNull(mDset.Fields("Descricao12").Value) Then
			mDescricao12 = ""
		Else
			mDescricao12 = CStr(mDset.Fields("Descricao12").Value)
		End If
		
		' Retorno 0 is set only after all eighteen columns have been copied. A failure part-way
		' leaves earlier fields updated and later ones unchanged.
		mRetorno = 0
		Exit Sub
		
Err_Rotina: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		Exit Sub
	End Sub
	
	
	''' <summary>
	''' Deletes the row that matches the full key in the current properties. Unlike Salva, it needs
	''' no earlier BuscaChave, and a missing row still gives Retorno 0.
	''' </summary>
	Public Sub Exclui()
		
		On Error GoTo Err_Rotina
		
		Dim sSQL As String
		
		
		'--- Monta o DELETE
		sSQL = "DELETE FROM SAU_BRGDI_SIMULADO"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
		sSQL = sSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
		sSQL = sSQL & " AND SeqSimulado = %" & CStr(mSeqSimulado)
		'-------------------
		
		With oSQL
			If .CR_Traduz(sSQL) Then
				mCnx.Execute(.CR_SQLGerado,  ,  - 1)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		Exit Sub
		
Err_Rotina: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		Exit Sub
	End Sub
	
	
	''' <summary>
	''' Advances the set opened by MontaSet and loads the next row. Retorno becomes 1 once the end
	''' is reached or when MontaSet was never called.
	''' </summary>
	Public Sub LeProximo()
		
		' Verifica objetos abertos pelo programa
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		' Errors from MoveNext are ignored. EOF then decides between loading the row and reporting
		' the end.
		On Error Resume Next
		mDset.MoveNext()
		
		If mDset.EOF Then
			mRetorno = 1
		Else
			Call sMoveDados()
		End If
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Called by Dispose and by Finalize. It closes the member recordset but only drops the
	''' reference to the connection. The connection stays open for the caller that supplied it.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		If Not mDset Is Nothing Then
			If mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		End If
		mDset = Nothing
		mCnx = Nothing
	End Sub
	''' <summary>
	''' Sets the starting state: no connection, no set, key not searched, database type -1, and text
	''' fields "". NroFilial, SeqSimulado, mTotalSet and DataRealiz keep their type defaults.
	''' </summary>
	Public Sub New()
		MyBase.New()
		
		' Inicia Propriedades
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDset = Nothing
		mTipoBanco = -1
		
		
		' Propriedades da Tabela
		mCodEmpresa = ""
		mCodBrigada = ""
		mCodSimulado = ""
		mDescricao1 = ""
		mDescricao2 = ""
		mDescricao3 = ""
		mDescricao4 = ""
		mDescricao5 = ""
		mDescricao6 = ""
		mDescricao7 = ""
		mDescricao8 = ""
		mDescricao9 = ""
		mDescricao10 = ""
		mDescricao11 = ""
		mDescricao12 = ""
		Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Runs the same cleanup as Dispose when the object is collected without being disposed.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_VB6()
		MyBase.Finalize()
	End Sub
#Region "IDisposable Support"
	''' <summary>
	''' GC.SuppressFinalize stops Finalize from running the cleanup a second time after an explicit
	''' Dispose.
	''' </summary>
	Public Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub

	''' <summary>
	''' The cleanup runs whatever the value of disposing, because it only releases this object's ADO
	''' references.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
#End Region
End Class
