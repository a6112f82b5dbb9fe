' Maintains rows of SAU_BRGDI_SIMULAPART, each identified by company, branch, brigade, simulation
' sequence and person, over an ADO connection supplied by the caller. SQL is written with $[ ] and
' % markers and passed through CR77Lib.oSQL.CR_Traduz, and the statement actually executed is the
' one it exposes in CR_SQLGerado. MontaSet and LeProximo load rows into the properties through
' sMoveDados. Salva depends on BuscaChave having run first, because it reads the existence flags
' BuscaChave leaves behind. Outcomes go to Retorno (0 success, 1 no row, 2 error), and errors are
' shown through CR_ExibeErros.
Option Strict Off
Option Explicit On
Friend Class o77SauBrgSimulPart
    Implements IDisposable

    Const ctObj As String = "o77SauBrgSimulPart"

	''' <summary>
	''' Set by BuscaChave to whether the five-part key was found; Salva chooses insert or update
	''' from it.
	''' </summary>
	Private mChaveExiste As Boolean = False
	''' <summary>
	''' True only once BuscaChave has finished its query without error; Salva refuses to run while
	''' it is False.
	''' </summary>
	Private mBuscaChave As Boolean = False

	Private mCnx As ADODB.Connection = Nothing
	Private mDset As ADODB.Recordset = Nothing
	Private mRetorno As Short

	'local variable(s) to hold property value(s)
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' -1 means not yet set; MontaSet and BuscaChave stop with error 1020 until BDClasse assigns
	''' another value.
	''' </summary>
	Private mTipoBanco As Short = -1

    Private mCodEmpresa As String = ""
    Private mNroFilial As Short
    Private mCodBrigada As String = ""
    Private mSeqSimulado As Short
    Private mCodPessoa As Integer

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

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mCodPessoa = Value
        End Set
    End Property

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
	
	''' <summary>
	''' The value stored here is used by this class only in the -1 checks of MontaSet and
	''' BuscaChave.
	''' </summary>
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
	''' Looks up the row matching all five key properties and loads it. Checks run in order
	''' (connection, database type, then translation), and each failure shows its error number and
	''' sets Retorno = 2.
	''' </summary>
	Public Sub MontaSet()
		On Error GoTo ErrorHandler
		
		Dim lSql As String = ""

		If mCnx Is Nothing Then
			CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: " & "MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mTipoBanco = -1 Then
			CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: " & "MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If Not mDset Is Nothing Then
			' Close is called only on an open recordset, since ADO raises an error when closing
			' one that is already closed.
			If mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
		End If
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		lSql = "SELECT * FROM " & "SAU_BRGDI_SIMULAPART"
		lSql = lSql & " WHERE "
        ' Text keys are wrapped in $[ ] and numeric keys follow %, the notation handed to
        ' CR_Traduz; CodEmpresa and CodBrigada are strings, the other three are numbers.
        lSql = lSql & " CodEmpresa =$[" & mCodEmpresa & "]"
        lSql = lSql & " AND NroFilial = %" & mNroFilial
        lSql = lSql & " AND CodBrigada =$[" & mCodBrigada & "]"
        lSql = lSql & " AND SeqSimulado = %" & mSeqSimulado
        lSql = lSql & " AND CodPessoa = %" & mCodPessoa

        With CR77Lib.oSQL
            ' When translation fails, the generated SQL is appended to the error message so the
            ' rejected statement can be seen.
            If .CR_Traduz(lSql, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: " & "MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
		
		' An empty result sets Retorno = 1 and leaves the properties as the caller set them.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
        sMoveDados()
		Exit Sub

ErrorHandler:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "MontaSet", 0)
		mRetorno = 2
		Exit Sub
	End Sub

	''' <summary>
	''' Checks whether a row with the current five-part key exists, storing the answer in
	''' mChaveExiste and recording in mBuscaChave that the check completed. It returns False both
	''' for a missing row and for any failure, so only mBuscaChave tells the two apart.
	''' </summary>
	Public Function BuscaChave() As Boolean
		On Error GoTo ErrorHandler
		
		Dim lSql As String = ""
		Dim lDset As ADODB.Recordset

        mBuscaChave = False
		BuscaChave = False
		
		If mCnx Is Nothing Then
			CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: " & "BuscaChave", 1)
			Exit Function
		End If
		
		If mTipoBanco = -1 Then
			CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: " & "BuscaChave", 1)
			Exit Function
		End If
		
		lSql = "SELECT * FROM " & "SAU_BRGDI_SIMULAPART"
		lSql = lSql & " WHERE "
        lSql = lSql & " CodEmpresa =$[" & mCodEmpresa & "]"
        lSql = lSql & " AND NroFilial = %" & mNroFilial
        lSql = lSql & " AND CodBrigada =$[" & mCodBrigada & "]"
        lSql = lSql & " AND SeqSimulado = %" & mSeqSimulado
        lSql = lSql & " AND CodPessoa = %" & mCodPessoa
        With CR77Lib.oSQL
            If .CR_Traduz(lSql, False) Then
                lDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: " & "BuscaChave", 0)
                GoTo TrataSaida
            End If
        End With

		' Only EOF matters here; no fields are copied into the properties.
		If lDset.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		mBuscaChave = True
		
		' Jumps past the handler to the shared cleanup; the handler is entered only through On
		' Error.
		GoTo TrataSaida

ErrorHandler:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume TrataSaida
		
TrataSaida: 
		' Resume Next keeps a failing Close from re-entering the handler, which would send control
		' back to this same cleanup.
		On Error Resume Next
		If Not lDset Is Nothing Then
			If lDset.State <> ADODB.ObjectStateEnum.adStateClosed Then lDset.Close()
		End If
		lDset = Nothing
    End Function

    ''' <summary>
    ''' pModo = 1 means insert and any other value means update, matched against the flags from the
    ''' last BuscaChave: a missing key with update shows error 45 and an existing key with insert
    ''' shows error 15, both with Retorno = 2. Error 1024 is shown when BuscaChave has not
    ''' completed.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo ErrorHandler

        Dim lclsSql As String = ""
        Dim lModo As Short

        If Not mBuscaChave Then
            CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: " & "Salva", 1)
            mRetorno = 2
            Exit Sub
        End If
        If Not mChaveExiste Then
            If pModo <> 1 Then 'objDecl.add mode
                CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: " & "Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                lModo = 1
            End If
        Else
            If pModo <> 1 Then 'objDecl.edit mode
                lModo = 0
            Else
                CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: " & "Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End If
' Target of the error handler when CR_ExibeErros returns 4, so the statement is rebuilt and
' executed again.
MontaComando:
        If lModo = 1 Then
            lclsSql = "INSERT INTO " & "SAU_BRGDI_SIMULAPART("
            lclsSql = lclsSql & "CodEmpresa,"
            lclsSql = lclsSql & "NroFilial,"
            lclsSql = lclsSql & "CodBrigada,"
            lclsSql = lclsSql & "SeqSimulado,"
            lclsSql = lclsSql & "CodPessoa)"

            lclsSql = lclsSql & " VALUES ("
            lclsSql = lclsSql & "$[" & mCodEmpresa & "],"
            lclsSql = lclsSql & "%" & mNroFilial & ","
            lclsSql = lclsSql & "$[" & mCodBrigada & "],"
            lclsSql = lclsSql & "%" & mSeqSimulado & ","
            lclsSql = lclsSql & "%" & mCodPessoa & ")"

        Else
            ' CodPessoa appears in SET and in WHERE with the same value, so the statement
            ' addresses the row whose full five-part key equals the current properties.
            lclsSql = "UPDATE " & "SAU_BRGDI_SIMULAPART" & " SET "
            lclsSql = lclsSql & " CodPessoa = %" & mCodPessoa
            lclsSql = lclsSql & " WHERE "
            lclsSql = lclsSql & " CodEmpresa =$[" & mCodEmpresa & "]"
            lclsSql = lclsSql & " AND NroFilial = %" & mNroFilial
            lclsSql = lclsSql & " AND CodBrigada =$[" & mCodBrigada & "]"
            lclsSql = lclsSql & " AND SeqSimulado = %" & mSeqSimulado
            lclsSql = lclsSql & " AND CodPessoa = %" & mCodPessoa
        End If

        With CR77Lib.oSQL
            If .CR_Traduz(lclsSql, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: " & "Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        mRetorno = 0
TrataSaida:
        Exit Sub

ErrorHandler:
        ' The return value of CR_ExibeErros chooses the path: 4 resumes at MontaComando to build
        ' and run the statement again, and any other value ends with Retorno = 2.
        Select Case CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "Salva", 0)
            Case 4
                Resume MontaComando
        End Select

        mRetorno = 2
		Resume TrataSaida
		
	End Sub
	
	''' <summary>
	''' Copies the current row into the key properties without moving the cursor; a null CodEmpresa
	''' or CodBrigada becomes an empty string and a null SeqSimulado or CodPessoa becomes 0.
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
		
        If IsDBNull(mDset.Fields("CodEmpresa").Value) Then
            mCodEmpresa = ""
        Else
            mCodEmpresa = mDset.Fields("CodEmpresa").Value
		End If
		
		If IsDBNull(mDset.Fields("NroFilial").Value) Then
			mNroFilial = ""
		Else
			mNroFilial = mDset.Fields("NroFilial").Value
		End If

        If IsDBNull(mDset.Fields("CodBrigada").Value) Then
            mCodBrigada = ""
        Else
            mCodBrigada = mDset.Fields("CodBrigada").Value
        End If

        If IsDBNull(mDset.Fields("SeqSimulado").Value) Then
			mSeqSimulado = 0
		Else
			mSeqSimulado = mDset.Fields("SeqSimulado").Value
        End If

        If IsDBNull(mDset.Fields("CodPessoa").Value) Then
            mCodPessoa = 0
        Else
            mCodPessoa = mDset.Fields("CodPessoa").Value
        End If
        mRetorno = 0
		
		Exit Sub

ErrorHandler:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "MoveDados", 0)
		mRetorno = 2
		
	End Sub

	''' <summary>
	''' Filters by company, branch, brigade and simulation sequence only, so every row of that
	''' simulation is removed whatever CodPessoa holds.
	''' </summary>
	Public Sub Exclui()
		On Error GoTo ErrorHandler

		Dim lclsSql As String
		
        lclsSql = "DELETE FROM " & "SAU_BRGDI_SIMULAPART"
        lclsSql = lclsSql & " WHERE "
        lclsSql = lclsSql & " CodEmpresa =$[" & mCodEmpresa & "]"
        lclsSql = lclsSql & " AND NroFilial = %" & mNroFilial
        lclsSql = lclsSql & " AND CodBrigada =$[" & mCodBrigada & "]"
        lclsSql = lclsSql & " AND SeqSimulado = %" & mSeqSimulado
        With CR77Lib.oSQL
            If .CR_Traduz(lclsSql, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: " & "Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        mRetorno = 0

		Exit Sub

ErrorHandler:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "Exclui", 0)
		mRetorno = 2
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Advances the recordset opened by MontaSet and reloads the properties; Retorno = 1 marks the
	''' end of the rows or a missing recordset.
	''' </summary>
	Public Sub LeProximo()
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		mDset.MoveNext()
		
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        sMoveDados()
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Drops the references to the recordset and to the connection; the connection object itself
	''' was supplied by the caller through BDConexao.
	''' </summary>
	Private Sub Class_Terminate_VB6()
        On Error Resume Next
        mDset = Nothing
        mCnx = Nothing
    End Sub
	
#Region "IDisposable Support"
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Class_Terminate_VB6.
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ' Métodos substituíveis
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
