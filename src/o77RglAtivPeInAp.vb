Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VB6Methods

''' <summary>
''' Holds one row of RGL_ATV_PEINAP_INDIV in its fields. MontaSet and LeProximo fill the fields from
''' a recordset, BuscaChave checks whether the key CodPessoa, CodCargo and CodAtvPeInAp exists, and
''' Salva and Exclui write through the connection. Retorno reports the outcome of the last call: 0
''' for success, 1 for no row, 2 for an error.
''' </summary>
Friend Class o77RglAtivPeInAp
    Implements IDisposable
    
    Const ctObj As String = "o77RglAtivPeInAp"
    
    ''' <summary>
    ''' BuscaChave sets these two flags and Salva reads them to choose between INSERT and UPDATE.
    ''' mBuscaChave stays False until a lookup has finished.
    ''' </summary>
    Private mChaveExiste As Boolean = False
    Private mBuscaChave As Boolean = False
    Private mCnx As ADODB.Connection = Nothing
    ''' <summary>
    ''' MontaSet opens this recordset and LeProximo walks it. sMoveDados copies its current row into
    ''' the fields below.
    ''' </summary>
    Private mDset As ADODB.Recordset = Nothing
    Private mRetorno As Short
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' -1 means BDClasse has not been set, and MontaSet and BuscaChave refuse to run while it stays
    ''' -1.
    ''' </summary>
    Private mTipoBanco As Short = -1
    
    Private mCodPessoa As Integer
    Private mCodCargo As String = ""
    Private mCodAtvPeinap As String = ""
    ''' <summary>
    ''' This is an Object because sMoveDados stores an empty string for a NULL column. Salva then
    ''' tests the value for blank or for a date before writing it.
    ''' </summary>
    Private mDtVinculacao As Object
    Private mHabilitado As Short
    

Public Property CodPessoa() As Integer
	
	Get
		CodPessoa = mCodPessoa
	End Get

	Set(pCodPessoa As Integer)
		mCodPessoa = pCodPessoa
	End Set
	
End Property

Public Property CodCargo() As String
	
	Get
		CodCargo = mCodCargo
	End Get

	Set(pCodCargo As String)
		mCodCargo = pCodCargo
	End Set
	
End Property

Public Property CodAtvPeInAp() As String
	
	Get
		CodAtvPeInAp = mCodAtvPeinap
	End Get

	Set(pCodAtvPeInAp As String)
		mCodAtvPeinap = pCodAtvPeInAp
	End Set
	
End Property

Public Property DtVinculacao() As Object
	
	Get
		DtVinculacao = mDtVinculacao
	End Get

	Set(pDtVinculacao As Object)
		mDtVinculacao = pDtVinculacao
	End Set
	
End Property

Public Property Habilitado() As Short
	
	Get
		Habilitado = mHabilitado
	End Get

	Set(pHabilitado As Short)
		mHabilitado = pHabilitado
	End Set
	
End Property


''' <summary>
''' Stores the caller's connection. MontaSet and BuscaChave report error 1002 while no connection
''' has been given.
''' </summary>
Public WriteOnly Property BDConexao() As ADODB.Connection
	

	Set(Cnx As ADODB.Connection)
		mCnx = New ADODB.Connection
		mCnx = Cnx
		mTotalSet = True
	End Set
	
End Property


Public ReadOnly Property Retorno() As Short
	
	Get
		Retorno = mRetorno
	End Get
	
End Property


Public WriteOnly Property TotalSet() As Boolean
	
	Set(vTot As Boolean)
		mTotalSet = vTot
	End Set
	
End Property


Public WriteOnly Property BDClasse() As Short
	

	Set(vBD As Short)
		mTipoBanco = vBD
	End Set
	
End Property


Public WriteOnly Property OrdemSet() As Short
	
	Set(vOrd As Short)
		mOrdemSet = vOrd
	End Set
	
End Property


''' <summary>
''' pModo selects the filter: 1 uses the full key, 2 uses CodPessoa only, and 3 uses CodPessoa and
''' CodCargo with Habilitado null or zero. Any other value reads the whole table ordered by
''' CodPessoa. On a hit, the first row is loaded into the fields.
''' </summary>
Public Sub MontaSet(pModo As Short)
	
	On Error GoTo ErrorHandler
	
	Dim SQL As String = ""
	Dim ret As Short
	
	
	If mCnx Is Nothing Then
		ret = oErr.CR_ExibeErros(1002, "", 16, "Método: " & "MontaSet", 1)
		mRetorno = 2
		Exit Sub
	End If
	
	
	If mTipoBanco = -1 Then
		ret = oErr.CR_ExibeErros(1020, "", 16, "Método: " & "MontaSet", 1)
		mRetorno = 2
		Exit Sub
	End If
	
	
	' Each call replaces the previous recordset, so a LeProximo loop starts again from the new
	' result.
	mDset = Nothing
	mDset = New ADODB.Recordset
	
	SQL = "SELECT * FROM RGL_ATV_PEINAP_INDIV ORDER BY Codpessoa ASC"
	
	If pModo = 1 Then
		
		SQL = "SELECT * FROM RGL_ATV_PEINAP_INDIV"
		SQL = SQL & " WHERE "
		' The markers around each value are passed through to oSQL.CR_Traduz. The text it produces
		' in CR_SQLGerado is what is executed.
		SQL = SQL & " CodPessoa = %" & mCodPessoa
		SQL = SQL & " AND CodCargo =$[" & mCodCargo & "]"
		SQL = SQL & " AND CodAtvPeInAp =$[" & mCodAtvPeinap & "]"
	End If
	
	If pModo = 2 Then
		
		SQL = "SELECT * FROM RGL_ATV_PEINAP_INDIV"
		SQL = SQL & " WHERE "
		SQL = SQL & " CodPessoa = %" & mCodPessoa
	End If
	
	If pModo = 3 Then
		
		SQL = "SELECT * FROM RGL_ATV_PEINAP_INDIV"
		SQL = SQL & " WHERE "
		SQL = SQL & " CodPessoa = %" & mCodPessoa
		SQL = SQL & " AND CodCargo =$[" & mCodCargo & "]"
		SQL = SQL & " AND (Habilitado Is Null OR Habilitado = %0)"
	End If
	
	With oSQL
		If .CR_Traduz(SQL) Then
			
			mDset = mCnx.Execute(.CR_SQLGerado, , 0)
		Else
			
			ret = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: " & "MontaSet", 0)
			
			mRetorno = 2
			Exit Sub
		End If
	End With
	
	
	' When the result is empty, Retorno becomes 1 and the fields keep the values they had before
	' the call.
	If mDset.EOF Then
		mRetorno = 1
	Else
		
		sMoveDados()
	End If
	
	Exit Sub
	
ErrorHandler: 
	ret = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "MontaSet", 0)
	mRetorno = 2
End Sub


''' <summary>
''' Returns True when a row with the current three key fields exists, and records the answer for
''' Salva. A missing connection or database type returns False without setting mBuscaChave, so Salva
''' will then refuse to run.
''' </summary>
Public Function BuscaChave() As Boolean
	
	On Error GoTo ErrorHandler
	
	Dim SQL As String = ""
	Dim RS As ADODB.Recordset
	Dim ret As Short
	
	mBuscaChave = False
	BuscaChave = False
	
	
	If mCnx Is Nothing Then
		ret = oErr.CR_ExibeErros(1002, "", 16, "Método: " & "BuscaChave", 1)
		Exit Function
	End If
	
	
	If mTipoBanco = -1 Then
		ret = oErr.CR_ExibeErros(1020, "", 16, "Método: " & "BuscaChave", 1)
		Exit Function
	End If
	
	SQL = "SELECT * FROM RGL_ATV_PEINAP_INDIV"
	SQL = SQL & " WHERE "
	SQL = SQL & " CodPessoa = %" & mCodPessoa
	SQL = SQL & " AND CodCargo =$[" & mCodCargo & "]"
	SQL = SQL & " AND CodAtvPeInAp =$[" & mCodAtvPeinap & "]"
	
	With oSQL
		If .CR_Traduz(SQL) Then
			
			RS = mCnx.Execute(.CR_SQLGerado, , 0)
		Else
			
			ret = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: " & "BuscaChave", 0)
			
			GoTo Done
		End If
	End With
	
	
	If RS.EOF Then
		mChaveExiste = False
		BuscaChave = False
	Else
		mChaveExiste = True
		BuscaChave = True
	End If
	
	mBuscaChave = True
	
' Done closes the local recordset on every path, including when the error handler resumes here.
Done: 
	If Not RS Is Nothing AndAlso RS.State = ADODB.ObjectStateEnum.adStateOpen Then RS.Close()
	RS = Nothing
	Exit Function
	
ErrorHandler: 
	ret = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "BuscaChave", 0)
	mBuscaChave = False
	BuscaChave = False
	Resume Done
End Function

''' <summary>
''' pModo 1 asks for an insert and any other value asks for an update. The choice must agree with
''' the last BuscaChave result: pModo 1 after BuscaChave found the key stops with error 15, and
''' pModo 2 for a key that is missing stops with error 45.
''' </summary>
Public Sub Salva(pModo As Short)
	
	On Error GoTo ErrorHandler
	
	Dim SQL As String = ""
	Dim NumOp As Short
	Dim ret As Short
	
	If Not mBuscaChave Then
		ret = oErr.CR_ExibeErros(1024, "", 16, "Método: " & "Salva", 1)
		mRetorno = 2
		Exit Sub
	End If
	
	If Not mChaveExiste Then
		
		
		If pModo <> 1 Then
			ret = oErr.CR_ExibeErros(45, "", 16, "Método: " & "Salva", 0)
			mRetorno = 2
			Exit Sub
		End If
		NumOp = 1
	Else
		
		
		If pModo = 1 Then
			ret = oErr.CR_ExibeErros(15, "", 16, "Método: " & "Salva", 0)
			mRetorno = 2
			Exit Sub
		End If
		NumOp = 0
	End If
	
	
' The error handler resumes at this label to rebuild the statement from the current fields and run
' it again.
MontaSQL: 
	If NumOp = 1 Then
		
		SQL = "INSERT INTO RGL_ATV_PEINAP_INDIV("
		SQL = SQL & "CodPessoa,"
		SQL = SQL & "CodCargo,"
		SQL = SQL & "CodAtvPeInAp,"
		SQL = SQL & "DtVinculacao,"
		SQL = SQL & "Habilitado)"
		SQL = SQL & " VALUES ("
		SQL = SQL & "%" & mCodPessoa & ","
		SQL = SQL & "$[" & mCodCargo & "],"
		SQL = SQL & "$[" & mCodAtvPeinap & "],"
		' On insert, a blank date is written as NULL. The update branch instead writes NULL for
		' any value that IsDate6 does not accept.
		If Trim(mDtVinculacao) = "" Then
			SQL = SQL & "NULL,"
		Else
			SQL = SQL & "@" & mDtVinculacao & ","
		End If
		SQL = SQL & "%" & mHabilitado & ")"
	Else
		
		SQL = "UPDATE RGL_ATV_PEINAP_INDIV SET "
		If Not IsDate6(mDtVinculacao) Then
			SQL = SQL & "DtVinculacao = NULL,"
		Else
			SQL = SQL & "DtVinculacao = @" & mDtVinculacao & ","
		End If
		
		SQL = SQL & "Habilitado = %" & mHabilitado
		SQL = SQL & " WHERE "
		SQL = SQL & " CodPessoa = %" & mCodPessoa
		SQL = SQL & " AND CodCargo =$[" & mCodCargo & "]"
		SQL = SQL & " AND CodAtvPeInAp =$[" & mCodAtvPeinap & "]"
	End If
	
	With oSQL
		If .CR_Traduz(SQL) Then
			
			mCnx.Execute(.CR_SQLGerado, , -1)
		Else
			
			ret = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: " & "Salva", 0)
			mRetorno = 2
			Exit Sub
		End If
	End With
	
	mRetorno = 0
	
Done: 
	Exit Sub
	
ErrorHandler: 
	' When CR_ExibeErros returns 4, the statement is rebuilt and executed again. Any other answer
	' ends with Retorno 2.
	If CShort(oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "Salva", 0)) = 4 Then
		Resume MontaSQL
	End If
	mRetorno = 2
	Resume Done
End Sub


''' <summary>
''' Copies the current recordset row into the fields. A NULL becomes 0 for the numeric columns and
''' an empty string for the text and date columns.
''' </summary>
Private Sub sMoveDados()
	
	On Error GoTo ErrorHandler
	
	If mDset Is Nothing Then
		mRetorno = 1
		Exit Sub
	End If
	
	If mDset.EOF Then
		mRetorno = 1
		Exit Sub
	End If
	
	If IsDBNull(mDset.Fields("CodPessoa").Value) Then
		mCodPessoa = 0
	Else
		mCodPessoa = mDset.Fields("CodPessoa").Value
	End If
	
	If IsDBNull(mDset.Fields("CodCargo").Value) Then
		mCodCargo = ""
	Else
		mCodCargo = mDset.Fields("CodCargo").Value
	End If
	
	If IsDBNull(mDset.Fields("CodAtvPeInAp").Value) Then
		mCodAtvPeinap = ""
	Else
		mCodAtvPeinap = mDset.Fields("CodAtvPeInAp").Value
	End If
	
	If IsDBNull(mDset.Fields("DtVinculacao").Value) Then
		mDtVinculacao = ""
	Else
		mDtVinculacao = mDset.Fields("DtVinculacao").Value
	End If
	
	If IsDBNull(mDset.Fields("Habilitado").Value) Then
		mHabilitado = 0
	Else
		mHabilitado = mDset.Fields("Habilitado").Value
	End If
	
	mRetorno = 0
	
	Exit Sub
	
ErrorHandler: 
	Dim ret As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "MoveDados", 0)
	mRetorno = 2
End Sub

''' <summary>
''' Runs the same checks as sMoveDados but loads only CodPessoa, leaving the other fields unchanged.
''' </summary>
Private Sub sMoveDados2()
	
	On Error GoTo ErrorHandler
	
	If mDset Is Nothing Then
		mRetorno = 1
		Exit Sub
	End If
	
	If mDset.EOF Then
		mRetorno = 1
		Exit Sub
	End If
	
	If IsDBNull(mDset.Fields("CodPessoa").Value) Then
		mCodPessoa = 0
	Else
		mCodPessoa = mDset.Fields("CodPessoa").Value
	End If
	
	mRetorno = 0
	
	Exit Sub
	
ErrorHandler: 
	Dim ret As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "MoveDados", 0)
	mRetorno = 2
End Sub


''' <summary>
''' pModo 1 deletes every row for CodPessoa. Any other value deletes only the row that matches all
''' three key fields, and no prior BuscaChave is required.
''' </summary>
Public Sub Exclui(pModo As Short)
	
	On Error GoTo ErrorHandler
	
	Dim SQL As String = ""
	Dim ret As Short
	
	If pModo = 1 Then
		SQL = "DELETE FROM RGL_ATV_PEINAP_INDIV"
		SQL = SQL & " WHERE "
		SQL = SQL & " CodPessoa = %" & mCodPessoa
	Else
		SQL = "DELETE FROM RGL_ATV_PEINAP_INDIV"
		SQL = SQL & " WHERE "
		SQL = SQL & " CodPessoa = %" & mCodPessoa
		SQL = SQL & " AND CodCargo =$[" & mCodCargo & "]"
		SQL = SQL & " AND CodAtvPeInAp =$[" & mCodAtvPeinap & "]"
	End If
	
	With oSQL
		If .CR_Traduz(SQL) Then
			
			mCnx.Execute(.CR_SQLGerado, , -1)
		Else
			
			
			ret = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: " & "Exclui", 0)
			
			mRetorno = 2
			Exit Sub
		End If
	End With
	
	mRetorno = 0
	
	Exit Sub
	
ErrorHandler: 
	ret = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "Exclui", 0)
	mRetorno = 2
End Sub


''' <summary>
''' Advances the recordset opened by MontaSet. Retorno becomes 1 at the end of the rows or when no
''' recordset exists, so a loop over the rows can stop when Retorno is nonzero.
''' </summary>
Public Sub LeProximo()
	
	On Error GoTo ErrorHandler
	
	If mDset Is Nothing Then
		mRetorno = 1
	Else
		
		mDset.MoveNext()
		If mDset.EOF Then
			mRetorno = 1
		Else
			
			sMoveDados()
		End If
	End If
	
	Exit Sub
	
ErrorHandler: 
	Dim ret As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "LeProximo", 0)
	mRetorno = 2
End Sub


	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Only releases this object's references. The connection passed in through BDConexao is not
	''' closed here.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		mDset = Nothing
		mCnx = Nothing
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Runs the same cleanup as Class_Terminate_VB6 and then suppresses finalization.
	''' </summary>
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(False)
		GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
