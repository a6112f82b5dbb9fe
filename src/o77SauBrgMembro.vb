Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary
Imports Saude.CR77Lib
''' <summary>
''' Holds one row of SAU_BRGDI_MEMBRO in its fields and moves it to and from the database over an
''' ADO connection that the caller supplies. SQL text is built with markers and passed through
''' oSQL.CR_Traduz, and only its CR_SQLGerado output is executed. Results come back through Retorno
''' rather than exceptions: 0 for success, 1 when no row is available and 2 on an error.
''' </summary>
Friend Class o77SauBrgMembro
	Implements IDisposable
	
	Private Const ctObj As String = "o77SauBrgMembro"
	
	''' <summary>
	''' Set by BuscaChave to True when a row with the current five key fields was found; Salva uses
	''' it to choose between INSERT and UPDATE.
	''' </summary>
	Private mChaveExiste As Boolean
	''' <summary>
	''' True only after BuscaChave finished its query without error; Salva refuses to run while it
	''' is False.
	''' </summary>
	Private mBuscaChave As Boolean
	
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	Private mRetorno As Short
	''' <summary>
	''' When True, MontaSet filters only by company, branch and brigade, so the recordset can hold
	''' several members. When False it also filters on dtEngajamento and CodPessoa and targets one
	''' row.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Starts at -1 in the constructor; MontaSet and BuscaChave refuse to query until BDClasse sets
	''' another value.
	''' </summary>
	Private mTipoBanco As Short
	
	'Dados da Tabela
	Private mCodEmpresa As String
	Private mNroFilial As Short
	Private mCodBrigada As String
	''' <summary>
	''' Declared as Object so it can hold either a date read from the table or the empty string that
	''' sMoveDados stores for NULL.
	''' </summary>
	Private mdtEngajamento As Object
	Private mCodPessoa As Integer
	Private mCodFuncao As String
	Private mCodMotSaida As String
	Private mdtsaida As Object
	Private mObs1 As String
	Private mObs2 As String
	Private mObs3 As String
	Private mObs4 As String

    Public Property CodEmpresa() As String
        Get
            Return mCodEmpresa
        End Get
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            Return mNroFilial
        End Get
        Set(ByVal Value As Short)
            mNroFilial = Value
        End Set
    End Property

    Public Property CodBrigada() As String
        Get
            Return mCodBrigada
        End Get
        Set(ByVal Value As String)
            mCodBrigada = Value
        End Set
    End Property

    Public Property dtEngajamento() As Object
        Get
            Return mdtEngajamento
        End Get
        Set(ByVal Value As Object)
            mdtEngajamento = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            Return mCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mCodPessoa = Value
        End Set
    End Property

    Public Property CodFuncao() As String
        Get
            Return mCodFuncao
        End Get
        Set(ByVal Value As String)
            mCodFuncao = Value
        End Set
    End Property

    Public Property CodMotSaida() As String
        Get
            Return mCodMotSaida
        End Get
        Set(ByVal Value As String)
            mCodMotSaida = Value
        End Set
    End Property

    Public Property dtsaida() As Object
        Get
            Return mdtsaida
        End Get
        Set(ByVal Value As Object)
            mdtsaida = Value
        End Set
    End Property

    Public Property Obs1() As String
        Get
            Return mObs1
        End Get
        Set(ByVal Value As String)
            mObs1 = Value
        End Set
    End Property

    Public Property Obs2() As String
        Get
            Return mObs2
        End Get
        Set(ByVal Value As String)
            mObs2 = Value
        End Set
    End Property

    Public Property Obs3() As String
        Get
            Return mObs3
        End Get
        Set(ByVal Value As String)
            mObs3 = Value
        End Set
    End Property

    Public Property Obs4() As String
        Get
            Return mObs4
        End Get
        Set(ByVal Value As String)
            mObs4 = Value
        End Set
    End Property
	
	'Objetos Internos
	

	Public WriteOnly Property BDConexao() As ADODB.Connection
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			' Supplying a connection also switches to all-rows mode, so TotalSet(False) has to be
			' set after BDConexao when MontaSet should fetch a single key.
			mTotalSet = True
		End Set
	End Property
	
	
	''' <summary>
	''' 0 after a successful read or write, 1 when a query found no row or LeProximo passed the last
	''' one, 2 after any reported error.
	''' </summary>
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
    ''' Opens mDset on the rows matching the key fields and loads the first one into the properties;
    ''' LeProximo then walks through the rest. A recordset left open by an earlier call is closed
    ''' first.
    ''' </summary>
    Public Sub MontaSet(Optional ByVal pSomenteAtivos As String = "")
        On Error GoTo vbErrHandler
        Dim xSql As String = ""
        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, vbNullString, vbCritical Or vbOKOnly, "Método: MontaSet", 1)

            mRetorno = 2
            Exit Sub
        End If
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, vbNullString, vbCritical Or vbOKOnly, "Método: MontaSet", 1)

            mRetorno = 2
            Exit Sub
        End If
        If Not mDset Is Nothing Then
            If mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
        End If
        mDset = Nothing
        mDset = New ADODB.Recordset
        xSql = "SELECT * FROM SAU_BRGDI_MEMBRO"
        xSql = xSql & " WHERE "
        ' String values are wrapped in $[...], numeric ones are prefixed with % and dates with @;
        ' CR_Traduz turns these markers into the SQL it returns in CR_SQLGerado.
        xSql = xSql & " CodEmpresa =$[" & mCodEmpresa & "]"
        xSql = xSql & " AND NroFilial = %" & mNroFilial
        xSql = xSql & " AND CodBrigada =$[" & mCodBrigada & "]"
        If (Not mTotalSet) Then
            xSql = xSql & " AND dtEngajamento = @" & mdtEngajamento
            xSql = xSql & " AND CodPessoa = %" & mCodPessoa
        End If
        ' Only the exact value "x" restricts the result to members without an exit date; the
        ' default empty string and any other value leave this filter off.
        If pSomenteAtivos = "x" Then
            xSql = xSql & " AND dtsaida is null "
        End If

        With oSQL
            If .CR_Traduz(xSql) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical Or vbOKOnly, "Método: MontaSet", 0)

                mRetorno = 2
                Exit Sub
            End If
        End With

        ' An empty result sets Retorno to 1 and leaves the properties holding whatever values they
        ' had before.
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        Else
            sMoveDados()
        End If

        Exit Sub
vbErrHandler:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical Or vbOKOnly, "Método: MontaSet", 0)

        mRetorno = 2
    End Sub
	
	
	''' <summary>
	''' Checks whether a row with all five key fields exists, always filtering on dtEngajamento and
	''' CodPessoa regardless of TotalSet. It uses its own recordset, closed at Saida, so the cursor
	''' opened by MontaSet stays where it was. Salva depends on it having run first.
	''' </summary>
	Public Function BuscaChave() As Boolean
		On Error GoTo vbErrHandler
		
		Dim xSql As String = ""
		Dim rst As ADODB.Recordset
		
		mBuscaChave = False
		BuscaChave = False
		
		If mCnx Is Nothing Then
			Call oErr.CR_ExibeErros(1002, vbNullString, vbCritical Or vbOKOnly, "Método: BuscaChave", 1)

			' Retorno is left unchanged here; the caller sees only the False result, and
			' mBuscaChave stays False.
			Exit Function
		End If
		
		If mTipoBanco = -1 Then
			Call oErr.CR_ExibeErros(1020, vbNullString, vbCritical Or vbOKOnly, "Método: BuscaChave", 1)

			Exit Function
		End If
		
		xSql = "SELECT * FROM SAU_BRGDI_MEMBRO"
		xSql = xSql & " WHERE "
		xSql = xSql & " CodEmpresa =$[" & mCodEmpresa & "]"
		xSql = xSql & " AND NroFilial = %" & mNroFilial
		xSql = xSql & " AND CodBrigada =$[" & mCodBrigada & "]"
		xSql = xSql & " AND dtEngajamento = @" & mdtEngajamento
		xSql = xSql & " AND CodPessoa = %" & mCodPessoa

		With oSQL
			If .CR_Traduz(xSql) Then
				rst = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical Or vbOKOnly, "Método: BuscaChave", 0)

				' Jumps to cleanup with mBuscaChave still False, so a following Salva is refused.
				GoTo Saida
			End If
		End With
		
		If (rst.EOF) Then 
			mChaveExiste = False
			BuscaChave = False
		Else 
			mChaveExiste = True
			BuscaChave = True
		End If
		
		mBuscaChave = True
		
Saida: 
		
		' Cleanup runs both on the normal path and after the handler's Resume Saida, and errors
		' while closing are ignored.
		On Error Resume Next
		If Not rst Is Nothing Then
			If rst.State = ADODB.ObjectStateEnum.adStateOpen Then rst.Close()
		End If
		rst = Nothing
		
		Exit Function
vbErrHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical Or vbOKOnly, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume Saida
	End Function
	
	'Parâmetros Válidos:
	'
	'1 - Inclusão
	'2 - Alteração
	
	Public Sub Salva(ByVal pModo As Short)
		
		' Writes the current properties as a row, based on the result of the last BuscaChave. If
		' the key is absent and pModo is 1, it inserts. If the key is present and pModo is
		' anything other than 1, it updates; for example, pModo 2 on a found key gives nModo 0.
		' The other two combinations report an error and set Retorno to 2.
		On Error GoTo vbErrHandler
		
		
		Dim xSql As String = ""
		Dim nModo As Short
		
		If (Not mBuscaChave) Then
			Call oErr.CR_ExibeErros(1024, vbNullString, vbCritical Or vbOKOnly, "Método: Salva", 1)

			mRetorno = 2
			Exit Sub
		End If
		
		If (Not mChaveExiste) Then 
			If (pModo = 1) Then 
				nModo = 1
			Else 
				Call oErr.CR_ExibeErros(45, vbNullString, vbCritical Or vbOKOnly, "Método: Salva", 0)


				mRetorno = 2
				Exit Sub
			End If
		Else 
			If (pModo = 1) Then 
				Call oErr.CR_ExibeErros(15, vbNullString, vbCritical Or vbOKOnly, "Método: Salva", 0)


				mRetorno = 2
				Exit Sub
			Else 
				nModo = 0
			End If
		End If
		
' The error handler jumps back to this label to retry, so the statement is rebuilt and executed
' again.
MontaSql: 
		If (nModo = 1) Then 
			xSql = "INSERT INTO SAU_BRGDI_MEMBRO("
			xSql = xSql & "CodEmpresa,"
			xSql = xSql & "NroFilial,"
			xSql = xSql & "CodBrigada,"
			xSql = xSql & "dtEngajamento,"
			xSql = xSql & "CodPessoa,"
			xSql = xSql & "CodFuncao,"
			xSql = xSql & "CodMotSaida,"
			xSql = xSql & "dtsaida,"
			xSql = xSql & "Obs1,"
			xSql = xSql & "Obs2,"
			xSql = xSql & "Obs3,"
			xSql = xSql & "Obs4)"
			xSql = xSql & " VALUES ("
			xSql = xSql & "$[" & mCodEmpresa & "],"
			xSql = xSql & "%" & mNroFilial & ","
			xSql = xSql & "$[" & mCodBrigada & "],"
			' A dtEngajamento that VB6Methods.IsDate6 does not accept is written as NULL instead
			' of as an @ date marker; dtsaida is treated the same way below.
			If Not VB6Methods.IsDate6(mdtEngajamento) Then 
				xSql = xSql & "NULL,"
			Else 
				xSql = xSql & "@" & mdtEngajamento & ","
			End If
			xSql = xSql & "%" & mCodPessoa & ","
			xSql = xSql & "$[" & mCodFuncao & "],"
			xSql = xSql & "$[" & mCodMotSaida & "],"
			If Not VB6Methods.IsDate6(mdtsaida) Then 
				xSql = xSql & "NULL,"
			Else 
				xSql = xSql & "@" & mdtsaida & ","
			End If
			xSql = xSql & "$[" & mObs1 & "],"
			xSql = xSql & "$[" & mObs2 & "],"
			xSql = xSql & "$[" & mObs3 & "],"
			xSql = xSql & "$[" & mObs4 & "])"
		Else 
			' The five key columns appear only in the WHERE clause, so this branch never changes
			' which key the row has.
			xSql = "UPDATE SAU_BRGDI_MEMBRO SET "
			xSql = xSql & "CodFuncao =$[" & mCodFuncao & "],"
			xSql = xSql & "CodMotSaida =$[" & mCodMotSaida & "],"
			If Not VB6Methods.IsDate6(mdtsaida) Then 
				xSql = xSql & "dtsaida = NULL,"
			Else 
				xSql = xSql & "dtsaida = @" & mdtsaida & ","
			End If
			xSql = xSql & "Obs1 =$[" & mObs1 & "],"
			xSql = xSql & "Obs2 =$[" & mObs2 & "],"
			xSql = xSql & "Obs3 =$[" & mObs3 & "],"
			xSql = xSql & "Obs4 =$[" & mObs4 & "]"
			xSql = xSql & " WHERE "
			xSql = xSql & " CodEmpresa =$[" & mCodEmpresa & "]"
			xSql = xSql & " AND NroFilial = %" & mNroFilial
			xSql = xSql & " AND CodBrigada =$[" & mCodBrigada & "]"
			xSql = xSql & " AND dtEngajamento = @" & mdtEngajamento
			xSql = xSql & " AND CodPessoa = %" & mCodPessoa
		End If
		
		With oSQL
			If .CR_Traduz(xSql) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical Or vbOKOnly, "Método: Salva", 0)
				mRetorno = 2

				Exit Sub
			End If
		End With
		
		' mBuscaChave and mChaveExiste keep the values set by the last BuscaChave.
		mRetorno = 0
		
Saida: 
		Exit Sub

vbErrHandler: 

        ' When CR_ExibeErros returns 4, the handler goes back to MontaSql and repeats the
        ' statement; any other return ends with Retorno 2.
        If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical Or vbOKOnly, "Método: Salva", 0) = 4 Then
            Resume MontaSql
        Else
            mRetorno = 2
            Resume Saida
        End If
    End Sub
	
	
	''' <summary>
	''' Copies the current mDset row into the fields. NULL becomes "" for text and date fields and 0
	''' for numeric ones. MontaSet and LeProximo call it only after checking EOF, but it repeats the
	''' checks for Nothing and EOF itself.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo vbErrHandler
		
		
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
			mNroFilial = 0
		Else
			' Assigning the field's Value directly relies on Option Strict Off for the implicit
			' conversion to Short.
			mNroFilial = mDset.Fields("NroFilial").Value
		End If
		
		If IsDBNull(mDset.Fields("CodBrigada").Value) Then
			mCodBrigada = ""
		Else
			mCodBrigada = mDset.Fields("CodBrigada").Value
		End If
		
		If IsDBNull(mDset.Fields("dtEngajamento").Value) Then
			mdtEngajamento = ""
		Else
			mdtEngajamento = mDset.Fields("dtEngajamento").Value
		End If
		
		If IsDBNull(mDset.Fields("CodPessoa").Value) Then
			mCodPessoa = 0
		Else
			mCodPessoa = mDset.Fields("CodPessoa").Value
		End If
		
		If IsDBNull(mDset.Fields("CodFuncao").Value) Then
			mCodFuncao = ""
		Else
			mCodFuncao = mDset.Fields("CodFuncao").Value
		End If
		
		If IsDBNull(mDset.Fields("CodMotSaida").Value) Then
			mCodMotSaida = ""
		Else
			mCodMotSaida = mDset.Fields("CodMotSaida").Value
		End If
		
		If IsDBNull(mDset.Fields("dtsaida").Value) Then
			mdtsaida = ""
		Else
			mdtsaida = mDset.Fields("dtsaida").Value
		End If
		
		If IsDBNull(mDset.Fields("Obs1").Value) Then
			mObs1 = ""
		Else
			mObs1 = mDset.Fields("Obs1").Value
		End If
		
		If IsDBNull(mDset.Fields("Obs2").Value) Then
			mObs2 = ""
		Else
			mObs2 = mDset.Fields("Obs2").Value
		End If
		
		If IsDBNull(mDset.Fields("Obs3").Value) Then
			mObs3 = ""
		Else
			mObs3 = mDset.Fields("Obs3").Value
		End If
		
		If IsDBNull(mDset.Fields("Obs4").Value) Then
			mObs4 = ""
		Else
			mObs4 = mDset.Fields("Obs4").Value
		End If
		
		mRetorno = 0
		
		Exit Sub
		
vbErrHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical Or vbOKOnly, "Método: MoveDados", 0)
		mRetorno = 2
	End Sub
	
	
	''' <summary>
	''' Deletes the row that matches all five key fields, regardless of TotalSet and of any earlier
	''' BuscaChave.
	''' </summary>
	Public Sub Exclui()
		
		On Error GoTo vbErrHandler
		
		
		Dim xSql As String = ""
		
		xSql = "DELETE FROM SAU_BRGDI_MEMBRO"
		xSql = xSql & " WHERE "
		xSql = xSql & " CodEmpresa =$[" & mCodEmpresa & "]"
		xSql = xSql & " AND NroFilial = %" & mNroFilial
		xSql = xSql & " AND CodBrigada =$[" & mCodBrigada & "]"
		xSql = xSql & " AND dtEngajamento = @" & mdtEngajamento
		xSql = xSql & " AND CodPessoa = %" & mCodPessoa
		
		With oSQL
			If .CR_Traduz(xSql) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical Or vbOKOnly, "Método: Exclui", 0)

				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
		Exit Sub
		
vbErrHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical Or vbOKOnly, "Método: Exclui", 0)
		mRetorno = 2
	End Sub
	
	'Move o cursor para o próximo registro
	
	Public Sub LeProximo()
		On Error GoTo vbErrHandler
		
		' Without a prior MontaSet there is no recordset, and this is reported as Retorno 1, the
		' same as reaching the end.
		If mDset Is Nothing Then
			mRetorno = 1
		Else
			'vai para o próximo registro
			mDset.MoveNext()
			
			'se encontrar o final do recordset -> fim
			If mDset.EOF Then
				' Callers can loop on LeProximo until Retorno becomes 1; the properties then still
				' hold the last row read.
				mRetorno = 1
			Else
				sMoveDados()
			End If
		End If
		Exit Sub
vbErrHandler:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical Or vbOKOnly, "Método: LeProximo", 0)
		mRetorno = 2
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	
	''' <summary>
	''' Closes the member recordset if it is open. For the connection, only this object's reference
	''' is dropped; the connection itself is not closed here.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
        'UPGRADE_NOTE: Object mDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        If Not mDset Is Nothing Then
            If mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
        End If
        mDset = Nothing
        'UPGRADE_NOTE: Object mCnx may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mCnx = Nothing
		
	End Sub
	
	
    ''' <summary>
    ''' Starts with no connection or recordset and with mTipoBanco at -1, so both BDConexao and
    ''' BDClasse must be set before MontaSet or BuscaChave will query. Numeric and date fields keep
    ''' their default values.
    ''' </summary>
    Public Sub New()
        MyBase.New()
		
		mChaveExiste = False
		mBuscaChave = False
		
        'UPGRADE_NOTE: Object mCnx may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mCnx = Nothing
        'UPGRADE_NOTE: Object mDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mDset = Nothing
		
		mTipoBanco = -1
		
		'Inicialização de Variáveis
		mCodEmpresa = ""
		mCodBrigada = ""
		mCodFuncao = ""
		mCodMotSaida = ""
		mObs1 = ""
		mObs2 = ""
		mObs3 = ""
		mObs4 = ""
		
        Class_Initialize_VB6()
    End Sub
	
	
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
	
	
    ''' <summary>
    ''' Both dispose paths run the same cleanup, and the disposing flag is not consulted.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
