' Reads and writes rows of the CES_CARGO_ATV_PEINAP table for one company, branch, lotação, cargo
' and activity code, holding the current row in its properties. A caller sets BDConexao and
' BDClasse first, then either calls MontaSet to open a result set and step through it with
' LeProximo, or fills the key properties and calls BuscaChave before Salva or Exclui. Each SQL
' statement is written with $[...], % and @ markers, and CR77Lib.oSQL.CR_Traduz turns it into the
' CR_SQLGerado text that the connection runs. Retorno reports the outcome: 0 for success, 1 for no
' row or end of data, and 2 for an error already shown through CR_ExibeErros.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.vb.CBLong
Imports VBLibrary.vb.CBDateTime
Imports ADODB
Imports CRSql80
Imports CRErro80
Imports CRCadPes80

Friend Class o77CrgAtivPeInAp
	Implements IDisposable
	
	Private Const ctObj As String = "o77CrgAtivPeInAp"
	
	
	''' <summary>
	''' Set by BuscaChave to show whether the current key matched a row. Salva uses it to choose
	''' between INSERT and UPDATE.
	''' </summary>
	Private mChaveExiste As Boolean
	''' <summary>
	''' True only after BuscaChave has run its query without error. Salva refuses to run while this
	''' is False.
	''' </summary>
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset 
	''' <summary>
	''' Result code read through Retorno: 0 for success, 1 for no row, 2 for an error.
	''' </summary>
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short 
	''' <summary>
	''' New sets this to -1, so MontaSet and BuscaChave stop with error 1020 until BDClasse assigns
	''' a value.
	''' </summary>
	Private mTipoBanco As Short 
	
	Private mCodEmpresa As String 
	Private mNroFilial As Short 
	Private mCodLotacao As String 
	Private mCodCargo As String 
	Private mCodAtvPeinap As String 
	Private mDtVinculacao As String 
	Private mHabilitado As Short 
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal vCodEmpresa As String)
			mCodEmpresa = vCodEmpresa
		End Set
	End Property

	
	Public Property NroFilial() As Short
		Get
			NroFilial = mNroFilial
		End Get
		Set(ByVal vNroFilial As Short)
			mNroFilial = vNroFilial
		End Set
	End Property

	
	Public Property CodLotacao() As String
		Get
			CodLotacao = mCodLotacao
		End Get
		Set(ByVal vCodLotacao As String)
			mCodLotacao = vCodLotacao
		End Set
	End Property

	
	Public Property CodCargo() As String
		Get
			CodCargo = mCodCargo
		End Get
		Set(ByVal vCodCargo As String)
			mCodCargo = vCodCargo
		End Set
	End Property

	
	Public Property CodAtvPeInAp() As String
		Get
			CodAtvPeInAp = mCodAtvPeinap
		End Get
		Set(ByVal vCodAtvPeInAp As String)
			mCodAtvPeinap = vCodAtvPeInAp
		End Set
	End Property

	
	Public Property DtVinculacao() As String
		Get
			DtVinculacao = mDtVinculacao
		End Get
		Set(ByVal vDtVinculacao As String)
			mDtVinculacao = vDtVinculacao
		End Set
	End Property

	
	Public Property Habilitado() As Short
		Get
			Habilitado = mHabilitado
		End Get
		Set(ByVal vHabilitado As Short)
			mHabilitado = vHabilitado
		End Set
	End Property

	
	''' <summary>
	''' Stores the caller's connection for all later queries and also sets mTotalSet to True.
	''' </summary>
	Public WriteOnly Property BDConexao() As ADODB.Connection
		Set(ByVal vConexao As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = vConexao
			
			mTotalSet = True
		End Set
	End Property
	
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property
	
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal vTotalSet As Boolean)
			mTotalSet = vTotalSet
		End Set
	End Property
	
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal vTipoBanco As Short)
			mTipoBanco = vTipoBanco
		End Set
	End Property
	
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal vOrdemSet As Short)
			mOrdemSet = vOrdemSet
		End Set
	End Property
	
	''' <summary>
	''' Opens mDset with the rows chosen by pModo and loads the first row into the properties.
	''' Retorno becomes 1 when nothing matches.
	''' </summary>
	Public Sub MontaSet(ByVal pModo As Short)
		
		On Error GoTo Trata_Erro
		
		Dim sSQL As String
		Dim lConn As Short
		
		
		sSQL = ""
		
		' Both guards set Retorno to 2 and leave before any query runs, so the earlier result set
		' stays in place.
		If mCnx Is Nothing Then
			lConn = CR77Lib.oErr.CR_ExibeErros(1002, "", vbCritical + vbOKOnly, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mTipoBanco = -1 Then
			lConn = CR77Lib.oErr.CR_ExibeErros(1020, "", vbCritical + vbOKOnly, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		mDset = Nothing
		mDset = New ADODB.Recordset 
		
		
		sSQL = "SELECT * FROM"
		sSQL = sSQL & " CES_CARGO_ATV_PEINAP"
		
		' pModo 0 filters by company only, 1 by the full five-part key, 2 by the key without the
		' activity code, and 3 adds to mode 2 the rows whose Habilitado is Null or 0. Any other
		' value adds no WHERE clause and returns every row.
		If pModo = 0 Then
			
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
			
		ElseIf pModo = 1 Then 
			
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
			sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
			sSQL = sSQL & " AND CodLotacao =$[" & mCodLotacao & "]"
			sSQL = sSQL & " AND CodCargo =$[" & mCodCargo & "]"
			sSQL = sSQL & " AND CodAtvPeInAp =$[" & mCodAtvPeinap & "]"
			
		ElseIf pModo = 2 Then 
			
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
			sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
			sSQL = sSQL & " AND CodLotacao =$[" & mCodLotacao & "]"
			sSQL = sSQL & " AND CodCargo =$[" & mCodCargo & "]"
			
		ElseIf pModo = 3 Then 
			
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
			sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
			sSQL = sSQL & " AND CodLotacao =$[" & mCodLotacao & "]"
			sSQL = sSQL & " AND CodCargo =$[" & mCodCargo & "]"
			sSQL = sSQL & " AND (Habilitado Is Null OR Habilitado = %0)"
			
		End If
		
		
		' Every mode sorts by branch, lotação and cargo, so LeProximo walks rows in that order.
		sSQL = sSQL & " ORDER BY" 
		sSQL = sSQL & " NroFilial,CodLotacao,CodCargo" 
		sSQL = sSQL & " ASC"
		
		With CR77Lib.oSQL
			' When CR_Traduz returns False, the generated text and its message go into error 1019,
			' and nothing is sent to the database.
			If .CR_Traduz(sSQL, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				lConn = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical + vbOKOnly, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		If mDset.EOF = True Then
			mRetorno = 1
			Exit Sub
		End If
		
		' sMoveDados copies the first row into the properties and sets Retorno to 0.
		sMoveDados()
		
		Exit Sub
		
Trata_Erro: 
		
		lConn = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Método: MontaSet", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Checks whether a row with the current five key values exists. It returns True only when the
	''' query finds one and records the outcome for Salva. It does not change Retorno.
	''' </summary>
	Public Function BuscaChave() As Boolean
		
		On Error GoTo Trata_Erro
		
		Dim sSQL As String
		Dim dset As Recordset
		Dim lConn As Short
		
		sSQL = ""
		mBuscaChave = False
		BuscaChave = False
		
		If mCnx Is Nothing Then
			lConn = CR77Lib.oErr.CR_ExibeErros(1002, "", vbCritical + vbOKOnly, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		If mTipoBanco = -1 Then
			lConn = CR77Lib.oErr.CR_ExibeErros(1020, "", vbCritical + vbOKOnly, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		
		sSQL = "SELECT * FROM"
		sSQL = sSQL & " CES_CARGO_ATV_PEINAP"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
		sSQL = sSQL & " AND CodLotacao =$[" & mCodLotacao & "]"
		sSQL = sSQL & " AND CodCargo =$[" & mCodCargo & "]"
		sSQL = sSQL & " AND CodAtvPeInAp =$[" & mCodAtvPeinap & "]"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then
				dset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				lConn = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical + vbOKOnly, "Método: BuscaChave", 0)
				GoTo BuscaChave_Fim
			End If
		End With
		
		' An empty result means the key is new, and any row at all means it exists.
		If dset.EOF = True Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		' Reached only when the query ran, so a translation failure or runtime error leaves
		' mBuscaChave False and blocks Salva.
		mBuscaChave = True
		
		
' Both the normal path and the error handler end here so the local recordset reference is
' released.
BuscaChave_Fim: 
		
		dset = Nothing
		
		Exit Function
		
Trata_Erro: 
		
		lConn = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume BuscaChave_Fim
		
	End Function
	
	''' <summary>
	''' Inserts or updates the row for the current key. pModo 1 asks for an insert and any other
	''' value for an update, and the choice must agree with the last BuscaChave result. For example,
	''' when the key is not found, pModo 1 inserts, while pModo 0 fails with error 45 and Retorno 2.
	''' When the key exists, pModo 1 fails with error 15.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		On Error GoTo Trata_Erro
		
		Dim sSQL As String
		Dim lCriterio As Short
		Dim lConn As Short
		
		sSQL = ""
		
		If mBuscaChave = False Then
			lConn = CR77Lib.oErr.CR_ExibeErros(1024, "", vbCritical + vbOKOnly, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mChaveExiste = False Then
			If pModo = 1 Then
				lCriterio = 1
			Else
				lConn = CR77Lib.oErr.CR_ExibeErros(45, "", vbCritical + vbOKOnly, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				lConn = CR77Lib.oErr.CR_ExibeErros(15, "", vbCritical + vbOKOnly, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
				
			Else
				lCriterio = 0
			End If
		End If
		
' Reached again when the user answers Retry in the error handler, so the statement is rebuilt from
' the current property values and run again.
Salva_Executa: 
		
		If lCriterio = 1 Then
			
			sSQL = "INSERT INTO CES_CARGO_ATV_PEINAP("
			sSQL = sSQL & "CodEmpresa,"
			sSQL = sSQL & "NroFilial,"
			sSQL = sSQL & "CodLotacao,"
			sSQL = sSQL & "CodCargo,"
			sSQL = sSQL & "CodAtvPeInAp,"
			sSQL = sSQL & "DtVinculacao,"
			sSQL = sSQL & "Habilitado)"
			
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "$[" & mCodEmpresa & "],"
			sSQL = sSQL & "%" & CStr(mNroFilial) & ","
			sSQL = sSQL & "$[" & mCodLotacao & "],"
			sSQL = sSQL & "$[" & mCodCargo & "],"
			sSQL = sSQL & "$[" & mCodAtvPeinap & "],"
			' A blank or all-space date is stored as NULL. Any other text is passed on with the @
			' marker.
			If Trim(mDtVinculacao) = "" Then
				sSQL = sSQL & "NULL,"
			Else
				sSQL = sSQL & "@" & mDtVinculacao & ","
			End If
			sSQL = sSQL & "%" & CStr(mHabilitado) & ")"
			
		Else
			sSQL = "UPDATE CES_CARGO_ATV_PEINAP SET "
			' On update, any text that IsDate6 does not accept as a date clears the column to
			' NULL. Only Habilitado and DtVinculacao are changed, while the key columns stay in
			' the WHERE clause.
			If Not VB6Methods.IsDate6(mDtVinculacao) Then
				sSQL = sSQL & "DtVinculacao = NULL,"
			Else
				sSQL = sSQL & "DtVinculacao = @" & mDtVinculacao & ","
			End If
			sSQL = sSQL & "Habilitado = %" & CStr(mHabilitado)
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
			sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
			sSQL = sSQL & " AND CodLotacao =$[" & mCodLotacao & "]"
			sSQL = sSQL & " AND CodCargo =$[" & mCodCargo & "]"
			sSQL = sSQL & " AND CodAtvPeInAp =$[" & mCodAtvPeinap & "]"
			
		End If
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				lConn = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical + vbOKOnly, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
Salva_Fim: 
		
		
		Exit Sub
		
Trata_Erro: 
		
		' CR_ExibeErros returns the button the user chose, and only vbRetry repeats the statement.
		' Any other choice sets Retorno to 2.
		lConn = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Método: Salva", 0)
		Select Case lConn
			Case vbRetry
				Resume Salva_Executa
				
			Case Else
				mRetorno = 2
				Resume Salva_Fim
		End Select
		
	End Sub
	
	''' <summary>
	''' Copies the current mDset row into the fields, including the key fields, so a later Salva or
	''' Exclui acts on that row. A null column becomes an empty string or 0.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo Trata_Erro
		
		Dim lConn As Short
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF = True Then
			mRetorno = 1
			Exit Sub
		End If
		
		' A null check runs on each column before assignment, since a DBNull value cannot be
		' assigned to these string and Short fields.
		If IsDBNull(mDset.Fields("CodEmpresa").Value) = True Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = mDset.Fields("CodEmpresa").Value
		End If
		If IsDBNull(mDset.Fields("NroFilial").Value) = True Then
			mNroFilial = 0
		Else
			mNroFilial = mDset.Fields("NroFilial").Value
		End If
		If IsDBNull(mDset.Fields("CodLotacao").Value) = True Then
			mCodLotacao = ""
		Else
			mCodLotacao = mDset.Fields("CodLotacao").Value
		End If
		If IsDBNull(mDset.Fields("CodCargo").Value) = True Then
			mCodCargo = ""
		Else
			mCodCargo = mDset.Fields("CodCargo").Value
		End If
		If IsDBNull(mDset.Fields("CodAtvPeInAp").Value) = True Then
			mCodAtvPeinap = ""
		Else
			mCodAtvPeinap = mDset.Fields("CodAtvPeInAp").Value
		End If
		If IsDBNull(mDset.Fields("DtVinculacao").Value) = True Then
			mDtVinculacao = ""
		Else
			mDtVinculacao = mDset.Fields("DtVinculacao").Value
		End If
		If IsDBNull(mDset.Fields("Habilitado").Value) = True Then
			mHabilitado = 0
		Else
			mHabilitado = mDset.Fields("Habilitado").Value
		End If
		
		mRetorno = 0
		
		Exit Sub
		
Trata_Erro: 
		
		lConn = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Método: MoveDados", 0)
		mRetorno = 2
		
	End Sub
	

	
	''' <summary>
	''' Deletes the row whose five key values match the current properties. It does not call
	''' BuscaChave first, so a key that matches nothing still ends with Retorno 0.
	''' </summary>
	Public Sub Exclui()
		
		On Error GoTo Trata_Erro
		
		Dim sSQL As String
		Dim lConn As Short
		
		sSQL = "DELETE FROM CES_CARGO_ATV_PEINAP"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
		sSQL = sSQL & " AND CodLotacao =$[" & mCodLotacao & "]"
		sSQL = sSQL & " AND CodCargo =$[" & mCodCargo & "]"
		sSQL = sSQL & " AND CodAtvPeInAp =$[" & mCodAtvPeinap & "]"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				lConn = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical + vbOKOnly, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
		Exit Sub
		
Trata_Erro: 
		
		lConn = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Método: Exclui", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Advances mDset and loads the next row, or sets Retorno to 1 at the end. Because On Error
	''' Resume Next is in force, a failure here shows no message.
	''' </summary>
	Public Sub LeProximo()
		
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
		Else
			mDset.MoveNext()
			
			If mDset.EOF = True Then
				mRetorno = 1
			Else
				sMoveDados()
			End If
		End If
		
	End Sub

	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	''' <summary>
	''' Drops the references to the result set and the connection.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		mDset = Nothing
		mCnx = Nothing
		
	End Sub

	''' <summary>
	''' Starts with no connection, no result set and mTipoBanco at -1, so BDConexao and BDClasse
	''' must be set before any query can run.
	''' </summary>
	Public Sub New()
		MyBase.New()
		
		mChaveExiste = False
		mBuscaChave = False
		
		mCnx = Nothing
		mDset = Nothing
		
		mTipoBanco = -1
		mCodEmpresa = ""
		mCodLotacao = ""
		mCodCargo = ""
		mCodAtvPeinap = ""
		
		Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Releases the held references through Class_Terminate_VB6 and suppresses finalization, since
	''' cleanup has already run.
	''' </summary>
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(False)
		GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	
End Class
