' Maps one row of the SAU_EXAME_PER_INDIV table to properties, keyed by a person code and a
' medical exam code, and reads, inserts, updates and deletes that row over an ADO connection given
' through BD. The caller sets BD and TipoBanco and fills the key properties. It then calls
' MontaSet to load the row, BuscaChave followed by Salva to write it, or Exclui to remove it.
' Methods report their outcome in Retorno rather than by raising: 0 for success, 1 when no row is
' found, 2 for a missing setting or a handled error, and 15 or 45 when the save mode clashes with
' whether the key exists. The recordset opened by MontaSet is kept so LeProximo can step through
' it, and it is closed on Dispose.
Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Friend Class oSauExmPerIndiv
	Implements System.IDisposable
	
	'DEFINIÇÃO DAS PROPRIEDADES -------------------------------------------------------------------
	'propriedades particulares
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' Set to True only by a BuscaChave whose query ran to completion; Salva refuses to run while
	''' this is False, and mvarChaveExiste holds that query's answer.
	''' </summary>
	Private mvarBuscaChave As Boolean
	
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Recordset opened by MontaSet and advanced by LeProximo; sMoveDados copies its current row
	''' into the property fields.
	''' </summary>
	Private mvarDset As ADODB.Recordset 'local copy
	''' <summary>
	''' Status code read through Retorno; the values each method sets are given in the overview.
	''' </summary>
	Private mvarRetorno As Short 'local copy
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' Starts at -1 from New, and MontaSet and BuscaChave stop with a message while it is still -1,
	''' so TipoBanco must be set before either is called.
	''' </summary>
	Private mvarTipoBanco As Short
	
	'propriedades públicas
	Private msepCodPessoa As Integer
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = msepCodPessoa
		End Get
		Set(ByVal value As Integer)
			msepCodPessoa = value
		End Set
	End Property
	
	Private msepCodExameMedico As String
	Public Property CodExameMedico() As String
		Get
			
			CodExameMedico = msepCodExameMedico
		End Get
		Set(ByVal value As String)
			
			msepCodExameMedico = value
		End Set
	End Property
	
	Private msepExmMedPerMenor18 As Short
	Public Property ExmMedPerMenor18() As Short
		Get
			
			ExmMedPerMenor18 = msepExmMedPerMenor18
		End Get
		Set(ByVal value As Short)
			
			msepExmMedPerMenor18 = value
		End Set
	End Property
	
	Private msepExmMedPer18a45 As Short
	Public Property ExmMedPer18a45() As Short
		Get
			
			ExmMedPer18a45 = msepExmMedPer18a45
		End Get
		Set(ByVal value As Short)
			
			msepExmMedPer18a45 = value
		End Set
	End Property
	
	Private msepExmMedPerMaior45 As Short
	Public Property ExmMedPerMaior45() As Short
		Get
			
			ExmMedPerMaior45 = msepExmMedPerMaior45
		End Get
		Set(ByVal value As Short)
			
			msepExmMedPerMaior45 = value
		End Set
	End Property
	
	Private msepExmMedRetorno As Short
	Public Property ExmMedRetorno() As Short
		Get
			
			ExmMedRetorno = msepExmMedRetorno
		End Get
		Set(ByVal value As Short)
			
			msepExmMedRetorno = value
		End Set
	End Property
	
	Private msepExmMedDemRsc1e2 As Short
	Public Property ExmMedDemRsc1e2() As Short
		Get
			
			ExmMedDemRsc1e2 = msepExmMedDemRsc1e2
		End Get
		Set(ByVal value As Short)
			
			msepExmMedDemRsc1e2 = value
		End Set
	End Property
	
	Private msepExmMedDemRsc3e4 As Short
	Public Property ExmMedDemRsc3e4() As Short
		Get
			
			ExmMedDemRsc3e4 = msepExmMedDemRsc3e4
		End Get
		Set(ByVal value As Short)
			
			msepExmMedDemRsc3e4 = value
		End Set
	End Property
	
	'propriedades públicas sem campo na tabela
	Private mexmDenomExame As String
	''' <summary>
	''' Setting the connection also sets mvarTotalSet to True. The connection is only stored;
	''' Dispose closes the recordset but not this connection.
	''' </summary>
	Public Property BD() As ADODB.Connection
		Set(ByVal Value As ADODB.Connection)
			
			mvarCn = Value
			'seta indicação de "todos"
			mvarTotalSet = True
		End Set
		Get
			
			BD = mvarCn
		End Get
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
	
	
	'MÉTODOS ----------------------------------------------------------------------------------
	
	Public Sub MontaSet()
		
		Dim SQL As String
		
		SQL = ""
		
		' Without a connection, show a message and report 2 without touching any earlier
		' recordset.
		If mvarCn Is Nothing Then
			Call MsgBox6("oSauExmPerIndiv:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = -1 Then
			Call MsgBox6("oSauExmPerIndiv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo MontaSet_err
		
		' Close the recordset from a previous MontaSet before replacing it, so one instance keeps
		' at most one open.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		SQL = "SELECT * FROM SAU_EXAME_PER_INDIV"
		SQL = SQL & " WHERE "
		SQL = SQL & " sepCodPessoa =" & msepCodPessoa
		' Single quotes in the exam code are doubled so the value stays one SQL literal, e.g. A'1
		' is sent as 'A''1'. The person code is numeric and is concatenated unquoted.
		SQL = SQL & " AND sepCodExameMedico ='" & Replace(msepCodExameMedico, "'", "''") & "'"
		
		mvarDset = mvarCn.Execute(SQL,  , 0)
		
		' No match sets Retorno to 1, and the property fields keep their current values.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' On a match sMoveDados copies the first row and sets Retorno to 0, or to 1 or 2 if it
		' cannot.
		sMoveDados()
		
		'dispara erro
		If False Then
' The label sits inside a block that is never entered in normal flow, so it is reached only by the
' On Error jump; the error goes to the shared handler and Retorno becomes 2.
MontaSet_err: 
			Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
			mvarRetorno = 2
		End If
		
	End Sub
	
	''' <summary>
	''' Checks whether a row exists for the current CodPessoa and CodExameMedico, records the answer
	''' for Salva and returns it. It does not change Retorno.
	''' </summary>
	Public Function BuscaChave() As Boolean
		
		Dim rsa As ADODB.Recordset
		Dim SQL As String
		
		SQL = ""
		
		' Leaving here returns False and leaves mvarBuscaChave as it was, so an earlier successful
		' search still lets Salva run.
		If mvarTipoBanco = -1 Then
			Call MsgBox6("oSauExmPerIndiv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		
		On Error GoTo BuscaChave_err
		
		SQL = "SELECT * FROM SAU_EXAME_PER_INDIV"
		SQL = SQL & " WHERE "
		SQL = SQL & " sepCodPessoa =" & msepCodPessoa
		SQL = SQL & " AND sepCodExameMedico ='" & Replace(msepCodExameMedico, "'", "''") & "'"
		
		rsa = mvarCn.Execute(SQL,  , 0)
		
		If rsa.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		
		' Marks the search as done only after the query ran without error; the error path sets it
		' back to False.
		mvarBuscaChave = True
		
' Reached both on success and, through Resume, on error, so the temporary recordset is closed on
' either path.
BuscaChave_sair: 
		If Not rsa Is Nothing Then
			rsa.Close()
		End If
		rsa = Nothing
		Exit Function
		
		'TRATAMENTO DE ERRO
BuscaChave_err: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume BuscaChave_sair
		
	End Function
	
	''' <summary>
	''' pModo 1 asks for an insert and any other value asks for an update. The choice is checked
	''' against the answer of the last BuscaChave, so call BuscaChave after setting the key
	''' properties and before Salva.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		Dim SQL As String
		Dim IncAlt As Short '1 - Inclusão 0 - Alteração
		SQL = ""
		
		If mvarBuscaChave = False Then
			Call MsgBox6("oSauExmPerIndiv:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo Salva_err
		
		'verifica se já existe
        If mvarChaveExiste = False Then
            ' Key absent: mode 1 inserts, and any other mode returns 45 with nothing written.
            If pModo = 1 Then
                IncAlt = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            ' Key present: mode 1 returns 15 with nothing written, and any other mode updates the
            ' row.
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                IncAlt = 0
            End If
        End If
		
		' The insert writes all eight columns. The update below sets the six exam fields and keeps
		' the key pair in the WHERE clause, so Salva never changes the key itself.
		If IncAlt = 1 Then 'inclusao
			SQL = "INSERT INTO SAU_EXAME_PER_INDIV("
			SQL = SQL & "sepCodPessoa,"
			SQL = SQL & "sepCodExameMedico,"
			SQL = SQL & "sepExmMedPerMenor18,"
			SQL = SQL & "sepExmMedPer18a45,"
			SQL = SQL & "sepExmMedPerMaior45,"
			SQL = SQL & "sepExmMedRetorno,"
			SQL = SQL & "sepExmMedDemRsc1e2,"
			SQL = SQL & "sepExmMedDemRsc3e4)"
			SQL = SQL & " VALUES ("
			
			SQL = SQL & msepCodPessoa & ","
			SQL = SQL & "'" & Replace(msepCodExameMedico, "'", "''") & "',"
			SQL = SQL & msepExmMedPerMenor18 & ","
			SQL = SQL & msepExmMedPer18a45 & ","
			SQL = SQL & msepExmMedPerMaior45 & ","
			SQL = SQL & msepExmMedRetorno & ","
			SQL = SQL & msepExmMedDemRsc1e2 & ","
			SQL = SQL & msepExmMedDemRsc3e4 & ")"
		Else
			
			SQL = "UPDATE SAU_EXAME_PER_INDIV SET "
			
			SQL = SQL & "sepExmMedPerMenor18 = " & msepExmMedPerMenor18 & ","
			SQL = SQL & "sepExmMedPer18a45 = " & msepExmMedPer18a45 & ","
			SQL = SQL & "sepExmMedPerMaior45 = " & msepExmMedPerMaior45 & ","
			SQL = SQL & "sepExmMedRetorno = " & msepExmMedRetorno & ","
			SQL = SQL & "sepExmMedDemRsc1e2 = " & msepExmMedDemRsc1e2 & ","
			SQL = SQL & "sepExmMedDemRsc3e4 = " & msepExmMedDemRsc3e4
			SQL = SQL & " WHERE "
			SQL = SQL & " sepCodPessoa =" & msepCodPessoa
			SQL = SQL & " AND sepCodExameMedico ='" & Replace(msepCodExameMedico, "'", "''") & "'"
			
		End If
		
		'executa
		Call mvarCn.Execute(SQL,  , ADODB.CommandTypeEnum.adCmdUnspecified)
		
		' Success is reported once Execute returns. mvarChaveExiste is not updated here, so a
		' second Salva with mode 1 still sees the key as absent until BuscaChave runs again.
		mvarRetorno = 0
		
Salva_sair: 
		Exit Sub
		
		'trata o erro
Salva_err: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume Salva_sair
		
	End Sub
	
	''' <summary>
	''' Copies the current recordset row into the property fields and sets Retorno to 0, or to 1
	''' when there is no recordset or it is at EOF.
	''' </summary>
	Private Sub sMoveDados()
		
		'trata o erro
		On Error GoTo MoveDados_err
		
		'verifica se existe
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		'verifica se está no fim do arquivo
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		'carrega os valores
		If IsDBNull(mvarDset.Fields("sepCodPessoa").Value) = True Then
			msepCodPessoa = ""
		Else
			msepCodPessoa = mvarDset.Fields("sepCodPessoa").Value
		End If
		
		If IsDBNull(mvarDset.Fields("sepCodExameMedico").Value) = True Then
			msepCodExameMedico = ""
		Else
			msepCodExameMedico = mvarDset.Fields("sepCodExameMedico").Value
		End If
		
		' A null in any of the six exam columns loads as 0, since False converts to 0 for a Short
		' field.
		If IsDBNull(mvarDset.Fields("sepExmMedPerMenor18").Value) = True Then
			msepExmMedPerMenor18 = False
		Else
			msepExmMedPerMenor18 = mvarDset.Fields("sepExmMedPerMenor18").Value
		End If
		
		If IsDBNull(mvarDset.Fields("sepExmMedPer18a45").Value) = True Then
			msepExmMedPer18a45 = False
		Else
			msepExmMedPer18a45 = mvarDset.Fields("sepExmMedPer18a45").Value
		End If
		
		If IsDBNull(mvarDset.Fields("sepExmMedPerMaior45").Value) = True Then
			msepExmMedPerMaior45 = False
		Else
			msepExmMedPerMaior45 = mvarDset.Fields("sepExmMedPerMaior45").Value
		End If
		
		If IsDBNull(mvarDset.Fields("sepExmMedRetorno").Value) = True Then
			msepExmMedRetorno = False
		Else
			msepExmMedRetorno = mvarDset.Fields("sepExmMedRetorno").Value
		End If
		
		If IsDBNull(mvarDset.Fields("sepExmMedDemRsc1e2").Value) = True Then
			msepExmMedDemRsc1e2 = False
		Else
			msepExmMedDemRsc1e2 = mvarDset.Fields("sepExmMedDemRsc1e2").Value
		End If
		
		If IsDBNull(mvarDset.Fields("sepExmMedDemRsc3e4").Value) = True Then
			msepExmMedDemRsc3e4 = False
		Else
			msepExmMedDemRsc3e4 = mvarDset.Fields("sepExmMedDemRsc3e4").Value
		End If
		
		'retorno de OK
		mvarRetorno = 0
		
		Exit Sub
		
		'trata o erro
MoveDados_err: 
		' Any error while reading fields leaves Retorno at 2, and fields copied before the error
		' keep their new values.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Deletes the row matching the current key properties without a prior BuscaChave. Retorno is 0
	''' whenever the statement runs without error, even if no row matched.
	''' </summary>
	Public Sub Exclui()
		
		Dim SQL As String
		
		'trata o erro
		
		On Error GoTo Exclui_err
		
		SQL = "DELETE FROM SAU_EXAME_PER_INDIV"
		SQL = SQL & " WHERE "
		SQL = SQL & " sepCodPessoa =" & msepCodPessoa
		SQL = SQL & " AND sepCodExameMedico ='" & Replace(msepCodExameMedico, "'", "''") & "'"
		
		Call mvarCn.Execute(SQL,  , ADODB.CommandTypeEnum.adCmdUnspecified)
		
		mvarRetorno = 0
		
		Exit Sub
		
		'trata o erro
Exclui_err: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Moves the MontaSet recordset to its next row and loads it through sMoveDados, reporting 1 at
	''' the end.
	''' </summary>
	Public Sub LeProximo()
		
		' Errors here are passed over, so a failed MoveNext falls through to the EOF check.
		On Error Resume Next
		
		'verifica se existe o Dataset
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		mvarDset.MoveNext()
		
		'verifica se está no fim do arquivo
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		sMoveDados()
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
		
	End Sub

	''' <summary>
	''' Closes the recordset kept by MontaSet; errors from Close are ignored so disposal can finish.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
		
	End Sub
	
	'UPGRADE_NOTE: class_terminate for class module was converted to IDispose interface. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub


	'UPGRADE_NOTE: class_initialize for class module was converted to new. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public Sub New()
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		mvarTipoBanco = -1
		
		msepCodExameMedico = ""
		
		'inicializa
		mexmDenomExame = ""
		Class_Initialize_VB6()
	End Sub

	''' <summary>
	''' The public Dispose and this overload run the same cleanup, whatever the value of disposing.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
