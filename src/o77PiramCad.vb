' Maps one row of SAU_PIRAM_CADASTRO, keyed by company code plus pyramid code, onto six
' properties, and reads, inserts, updates or deletes that row through an ADODB connection supplied
' by the caller. Each statement is built as text, with text values wrapped in $[ ] and numbers
' prefixed by %, and handed to oSQL.CR_Traduz; only the translated CR_SQLGerado is executed. The
' caller must set BDConexao and BDClasse first. MontaSet loads the first row and LeProximo walks
' the rest, while Salva needs an earlier BuscaChave to choose between INSERT and UPDATE. MontaSet,
' Salva, Exclui and LeProximo report through Retorno, while BuscaChave returns its answer instead.
Imports VBLibrary

Class o77PiramCad
	Implements System.IDisposable
	Private Const ctObj As String = "o77PiramCad"
	''' <summary>
	''' BuscaChave sets both flags: mBuscaChave records that a lookup completed, and mChaveExiste
	''' records whether the key row was found. Salva refuses to run until mBuscaChave is True and
	''' uses mChaveExiste to pick INSERT or UPDATE. Salva changes neither flag, so both keep
	''' describing the last lookup.
	''' </summary>
	Private mChaveExiste As Boolean = False
	Private mBuscaChave As Boolean = False
	Private mCnx As ADODB.Connection = Nothing
	Private mDset As ADODB.Recordset = Nothing
	''' <summary>
	''' A value of 0 means success, 1 means no row or no more rows, and 2 means an error that
	''' oErr.CR_ExibeErros has already shown.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' When True, MontaSet returns every row of the company instead of the single CodPiramide row.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' A value of -1 means BDClasse was never set, and MontaSet and BuscaChave then stop with error
	''' 1020.
	''' </summary>
	Private mTipoBanco As Short = -1
	
	Private mCodEmpresa As String = ""
	Private mCodPiramide As String = ""
	Private mNome As String = ""
	Private mNroFilial As Short
	Private mCodTime As String = ""
	Private mCodLotacao As String = ""
	
	Property CodEmpresa() As String
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
		Get
			CodEmpresa = mCodEmpresa
		End Get
	End Property
	
	Property CodPiramide() As String
		Set(ByVal Value As String)
			mCodPiramide = Value
		End Set
		Get
			CodPiramide = mCodPiramide
		End Get
	End Property
	
	Property Nome() As String
		Set(ByVal Value As String)
			mNome = Value
		End Set
		Get
			Nome = mNome
		End Get
	End Property
	
	Property NroFilial() As Short
		Set(ByVal Value As Short)
			mNroFilial = Value
		End Set
		Get
			NroFilial = mNroFilial
		End Get
	End Property
	
	Property CodTime() As String
		Set(ByVal Value As String)
			mCodTime = Value
		End Set
		Get
			CodTime = mCodTime
		End Get
	End Property
	
	Property CodLotacao() As String
		Set(ByVal Value As String)
			mCodLotacao = Value
		End Set
		Get
			CodLotacao = mCodLotacao
		End Get
	End Property
	
	Public WriteOnly Property BDConexao() As ADODB.Connection
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			' Assigning a connection also switches MontaSet to whole-company listing, so a caller
			' who wants a single-key MontaSet must set TotalSet = False after BDConexao, not
			' before.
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
	
	Sub MontaSet()
		On Error GoTo MontaSet_Err
		
		Dim sSql As String
		sSql = ""
		If mCnx Is Nothing Then
			Dim sErr As Short
			sErr = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet Cad", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mTipoBanco = -1 Then
			Dim sErr As Short
			sErr = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet Cad", 1)
			mRetorno = 2
			Exit Sub
		End If
		Dim Ok As Boolean
		' Closes any set left open by an earlier MontaSet before replacing it, so repeated calls
		' do not keep the old cursor open.
		If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		mDset = Nothing
		mDset = New ADODB.Recordset
		sSql = "SELECT * FROM SAU_PIRAM_CADASTRO"
		' With CodEmpresa "01", CodPiramide "A" and TotalSet False, the text becomes SELECT * FROM
		' SAU_PIRAM_CADASTRO WHERE CodEmpresa =$[01] AND CodPiramide = $[A], which CR_Traduz then
		' rewrites.
		sSql = sSql & " WHERE CodEmpresa =$[" & mCodEmpresa & "]"
		If Not (mTotalSet) Then
			sSql = sSql & " AND CodPiramide = " & "$[" & mCodPiramide & "]"
		End If
		With oSQL
			Ok = .CR_Traduz(sSql, False)
			If Ok Then
				' The executed result replaces the Recordset created above. If translation fails,
				' nothing is executed and Retorno is 2.
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Dim sErr As Short
				sErr = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		' On an empty result sMoveDados is not called, so the properties keep whatever values they
		' held before.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		sMoveDados()
		Exit Sub
MontaSet_Err: 
		Select Case Err.Number
			
			Case Else
				Dim sErr As Short
				sErr = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet Cad", 0)
				mRetorno = 2
				Exit Sub
				
		End Select
		
	End Sub
	
	''' <summary>
	''' Checks only whether the CodEmpresa + CodPiramide row exists and does not load its columns
	''' into the properties. Both flags are cleared first, so a lookup that fails leaves Salva
	''' refusing to run.
	''' </summary>
	Function BuscaChave() As Boolean
		On Error GoTo BuscaChave_Err
		Dim Tabela As ADODB.Recordset
		Dim sSql As String
		Dim Ok As Boolean
		sSql = ""
		mBuscaChave = False
		BuscaChave = False
		If mCnx Is Nothing Then
			Dim sErr As Short
			sErr = oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		If mTipoBanco = -1 Then
			Dim sErr As Short
			sErr = oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		sSql = "SELECT * FROM SAU_PIRAM_CADASTRO"
		sSql = sSql & " WHERE "
		sSql = sSql & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSql = sSql & " AND CodPiramide = " & "$[" & mCodPiramide & "]"
		With oSQL
			Ok = .CR_Traduz(sSql, False)
			If Ok Then
				Tabela = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Dim sErr As Short
				sErr = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				GoTo BuscaChave_Exit
			End If
		End With
		If Tabela.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		mBuscaChave = True
BuscaChave_Exit: 
		' Every path out of the lookup comes through here (success, translation failure, and the
		' error handler via Resume), so the temporary set is always released.
		If Not Tabela Is Nothing AndAlso Tabela.State = ADODB.ObjectStateEnum.adStateOpen Then Tabela.Close()
		Tabela = Nothing
		Exit Function
BuscaChave_Err: 
		Select Case Err.Number
			
			Case Else
				Dim sErr As Short
				sErr = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
				mBuscaChave = False
				BuscaChave = False
				Resume BuscaChave_Exit
				
		End Select
		
	End Function
	
	''' <summary>
	''' A pModo of 1 inserts and is allowed only when BuscaChave found no row, otherwise error 15 is
	''' shown. Any other pModo updates and needs the row to exist, otherwise error 45 is shown.
	''' </summary>
	Sub Salva(ByVal pModo As Short)
		On Error GoTo Salva_Err
		Dim sSql As String
		Dim sModo As Short
		sSql = ""
		If Not (mBuscaChave) Then
			Dim sErr As Short
			sErr = oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		If Not (mChaveExiste) Then
			If pModo = 1 Then
				sModo = 1
			Else
				Dim sErr As Short
				sErr = oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				Dim sErr As Short
				sErr = oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				sModo = 0
			End If
		End If
' This is the retry point: when oErr.CR_ExibeErros returns 4 for a failed statement, the same kind
' of statement is rebuilt from the current property values and run again.
Salva_1: 
		If sModo = 1 Then
			sSql = "INSERT INTO SAU_PIRAM_CADASTRO("
			sSql = sSql & "CodEmpresa,"
			sSql = sSql & "CodPiramide,"
			sSql = sSql & "Nome,"
			sSql = sSql & "NroFilial,"
			sSql = sSql & "CodTime,"
			sSql = sSql & "CodLotacao)"
			sSql = sSql & " VALUES ("
			sSql = sSql & "$[" & mCodEmpresa & "],"
			sSql = sSql & "$[" & mCodPiramide & "],"
			sSql = sSql & "$[" & mNome & "],"
			' NroFilial is numeric, so it takes the % prefix instead of $[ ] wrapping.
			sSql = sSql & "%" & CStr(mNroFilial) & ","
			sSql = sSql & "$[" & mCodTime & "],"
			sSql = sSql & "$[" & mCodLotacao & "])"
		Else
			' The key columns only select the row, so an UPDATE never changes CodEmpresa or
			' CodPiramide.
			sSql = "UPDATE SAU_PIRAM_CADASTRO SET "
			sSql = sSql & "Nome =$[" & mNome & "],"
			sSql = sSql & "NroFilial = %" & CStr(mNroFilial) & ","
			sSql = sSql & "CodTime =$[" & mCodTime & "],"
			sSql = sSql & "CodLotacao =$[" & mCodLotacao & "]"
			sSql = sSql & " WHERE "
			sSql = sSql & " CodEmpresa =$[" & mCodEmpresa & "]"
			sSql = sSql & " AND CodPiramide = " & "$[" & mCodPiramide & "]"
		End If
		With oSQL
			If .CR_Traduz(sSql, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Dim sErr As Short
				sErr = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		mRetorno = 0
Salva_Exit: 
		Exit Sub
Salva_Err: 
		Select Case CShort(oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0))
			
			Case 4
				Resume Salva_1
			Case Else
				mRetorno = 2
				Resume Salva_Exit
				
		End Select
	End Sub
    ''' <summary>
    ''' Copies the current row into the six fields, turning NULL text columns into "" and a NULL
    ''' NroFilial into 0. The numbered lines let Erl put the failing field's position into the error
    ''' text.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo sMoveDados_err
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        If mDset.EOF Then
            mRetorno = 1
        Else
1000:       If VB6VariantMethods.IsNull6(mDset.Fields("CodEmpresa").Value) Then
2000:           mCodEmpresa = ""
3000:       Else
4000:           mCodEmpresa = mDset.Fields("CodEmpresa").Value
5000:       End If
6000:       If VB6VariantMethods.IsNull6(mDset.Fields("CodPiramide").Value) Then
7000:           mCodPiramide = ""
8000:       Else
9000:           mCodPiramide = mDset.Fields("CodPiramide").Value
10000:      End If
11000:      If VB6VariantMethods.IsNull6(mDset.Fields("Nome").Value) Then
12000:          mNome = ""
13000:      Else
14000:          mNome = mDset.Fields("Nome").Value
15000:      End If
16000:      If VB6VariantMethods.IsNull6(mDset.Fields("NroFilial").Value) Then
17000:          mNroFilial = 0
18000:      Else
19000:          mNroFilial = mDset.Fields("NroFilial").Value
20000:      End If
21000:      If VB6VariantMethods.IsNull6(mDset.Fields("CodTime").Value) Then
22000:          mCodTime = ""
23000:      Else
24000:          mCodTime = mDset.Fields("CodTime").Value
25000:      End If
26000:      If VB6VariantMethods.IsNull6(mDset.Fields("CodLotacao").Value) Then
27000:          mCodLotacao = ""
28000:      Else
29000:          mCodLotacao = mDset.Fields("CodLotacao").Value
30000:      End If
            mRetorno = 0
        End If
        Exit Sub
sMoveDados_err:
        Select Case Err.Number

            Case Else
                Dim sErr As Short
                sErr = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados Cad:" & Erl, 0)
                mRetorno = 2
                Exit Sub

        End Select

    End Sub
	
	''' <summary>
	''' Deletes the row for the current CodEmpresa and CodPiramide. It neither needs nor updates the
	''' BuscaChave flags.
	''' </summary>
	Sub Exclui()
		On Error GoTo Exclui_err
		Dim sSql As String
		sSql = "DELETE FROM SAU_PIRAM_CADASTRO"
		sSql = sSql & " WHERE "
		sSql = sSql & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSql = sSql & " AND CodPiramide = " & "$[" & mCodPiramide & "]"
		With oSQL
			If .CR_Traduz(sSql, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Dim sErr As Short
				sErr = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		mRetorno = 0
Exclui_Exit: 
		Exit Sub
Exclui_err: 
		Select Case Err.Number
			
			Case Else
				Dim sErr As Short
				sErr = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
				
		End Select
		
	End Sub
	
	''' <summary>
	''' Because of On Error Resume Next, a failing MoveNext does not raise to the caller, and the
	''' EOF test decides the outcome. Past the last row Retorno becomes 1; otherwise the next row is
	''' loaded.
	''' </summary>
	Sub LeProximo()
		On Error Resume Next
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		mDset.MoveNext()
		If mDset.EOF Then
			mRetorno = 1
		Else
			sMoveDados()
		End If
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Closes the open set and drops this object's references. The connection is not closed here.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		mDset = Nothing
		mCnx = Nothing
	End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Both Dispose overloads end in Class_Terminate_VB6, and the disposing flag is not used.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
