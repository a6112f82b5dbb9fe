' Maps one row of SAU_PIRAM_CLASSIFICACAO, keyed by the numeric Codigo, onto Codigo, Descricao and
' Habilitado, and reads, inserts, updates or deletes that row through an ADODB connection supplied
' by the caller. Statement text marks text values with $[ ] and numbers with %, goes through
' oSQL.CR_Traduz, and only CR_SQLGerado is executed. Callers set BDConexao and BDClasse, then
' either list rows with MontaSet followed by LeProximo, or call BuscaChave before Salva so it can
' choose INSERT or UPDATE. Retorno holds 0 for done, 1 for no row and 2 for an error already shown
' by oErr, except for BuscaChave, which returns its answer.
Imports VBLibrary

Class o77PiramClas
	Implements System.IDisposable
	Private Const ctObj As String = "o77PiramClas"
	''' <summary>
	''' BuscaChave sets these flags, and Salva reads them to refuse an unchecked save and to choose
	''' between INSERT and UPDATE.
	''' </summary>
	Private mChaveExiste As Boolean = False
	Private mBuscaChave As Boolean = False
	Private mCnx As ADODB.Connection = Nothing
	Private mDset As ADODB.Recordset = Nothing
	Private mRetorno As Short
	''' <summary>
	''' This becomes True whenever BDConexao is set. Setting it to False afterwards makes MontaSet
	''' filter on Codigo.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' A value of -1 means BDClasse was never set, and MontaSet and BuscaChave then stop with error
	''' 1020.
	''' </summary>
	Private mTipoBanco As Short = -1
	''' <summary>
	''' When True, MontaSet adds a habilitado =%0 filter ahead of any Codigo filter.
	''' </summary>
	Private mAtivo As Boolean
	
	Private mCodigo As Short
	Private mDescricao As String = ""
	Private mHabilitado As Short
	
	Property Codigo() As Short
		Set(ByVal Value As Short)
			mCodigo = Value
		End Set
		Get
			Codigo = mCodigo
		End Get
	End Property
	
	Property Descricao() As String
		Set(ByVal Value As String)
			mDescricao = Value
		End Set
		Get
			Descricao = mDescricao
		End Get
	End Property
	
	Property Habilitado() As Short
		Set(ByVal Value As Short)
			mHabilitado = Value
		End Set
		Get
			Habilitado = mHabilitado
		End Get
	End Property
	
	Public WriteOnly Property BDConexao() As ADODB.Connection
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			' Setting the connection forces a full listing, so TotalSet = False must be assigned
			' after BDConexao.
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
	
	Public WriteOnly Property Ativo() As Boolean
		Set(ByVal Value As Boolean)
			mAtivo = Value
		End Set
	End Property
	
	Sub MontaSet()
		On Error GoTo MontaSet_Err
		
		Dim sSql As String
		sSql = ""
		If mCnx Is Nothing Then
			Dim sErr As Short
			sErr = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mTipoBanco = -1 Then
			Dim sErr As Short
			sErr = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		Dim Ok As Boolean
		' Tests the open bit rather than comparing State for equality, so a set whose State
		' carries the open flag together with another flag is still closed.
		If Not mDset Is Nothing Then
			If (mDset.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then mDset.Close()
		End If
		mDset = Nothing
		mDset = New ADODB.Recordset
		sSql = "SELECT * FROM SAU_PIRAM_CLASSIFICACAO"
		' The WHERE keyword is written by whichever filter comes first. With Ativo True, TotalSet
		' False and Codigo 5 the text is ... WHERE habilitado =%0  and Codigo = %5. With Ativo
		' False it is ... WHERE Codigo = %5, and with both off there is no WHERE at all.
		If mAtivo Then
			sSql = sSql & " WHERE habilitado =%0 "
		End If
		If Not (mTotalSet) Then
			If mAtivo Then
				sSql = sSql & " and Codigo = %" & CStr(mCodigo)
			Else
				sSql = sSql & " WHERE Codigo = %" & CStr(mCodigo)
			End If
		End If
        With oSQL
            Ok = .CR_Traduz(sSql, False)
            If Ok Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Dim sErr As Short
                sErr = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        ' An empty result skips sMoveDados, so the properties keep their earlier values.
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
                sErr = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
                
        End Select
        
    End Sub
	
	''' <summary>
	''' Only tests whether a row with the current Codigo exists and does not load Descricao or
	''' Habilitado. Both flags are cleared first, so any failure leaves Salva refusing to run.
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
		sSql = "SELECT * FROM SAU_PIRAM_CLASSIFICACAO"
		sSql = sSql & " WHERE "
        sSql = sSql & " Codigo = %" & CStr(mCodigo)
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
		' Errors while closing the temporary set are ignored here, so a failure during cleanup
		' cannot send control back into BuscaChave_Err.
		On Error Resume Next
		If Not Tabela Is Nothing Then
			If (Tabela.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then Tabela.Close()
		End If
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
	''' A pModo of 1 inserts and requires that the key was not found (error 15 otherwise). Any other
	''' value updates and requires that the key exists (error 45 otherwise).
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
' This is the retry point: a reply of 4 from oErr.CR_ExibeErros in Salva_Err resumes here and
' rebuilds and reruns the same kind of statement from the current properties.
Salva_1: 
        If sModo = 1 Then
            sSql = "INSERT INTO SAU_PIRAM_CLASSIFICACAO("
            sSql = sSql & "Codigo,"
            sSql = sSql & "Descricao,"
            sSql = sSql & "Habilitado)"
            sSql = sSql & " VALUES ("
            sSql = sSql & "%" & CStr(mCodigo) & ","
            sSql = sSql & "$[" & mDescricao & "],"
            ' Codigo and Habilitado are numeric and take the % prefix, while Descricao is wrapped
            ' in $[ ].
            sSql = sSql & "%" & CStr(mHabilitado) & ")"
        Else
            sSql = "UPDATE SAU_PIRAM_CLASSIFICACAO SET "
            sSql = sSql & "Descricao =$[" & mDescricao & "],"
            sSql = sSql & "Habilitado = %" & CStr(mHabilitado)
            sSql = sSql & " WHERE "
            ' Codigo appears only in the WHERE clause, so an UPDATE cannot change the key.
            sSql = sSql & " Codigo = %" & CStr(mCodigo)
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
    ''' Loads the current row into the three fields, mapping a NULL Codigo or Habilitado to 0 and a
    ''' NULL Descricao to "". Retorno is 0 after a load, 1 when there is no row, and 2 when a field
    ''' read fails.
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
            If VB6VariantMethods.IsNull6(mDset.Fields("Codigo").Value) Then mCodigo = 0 Else mCodigo = mDset.Fields("Codigo").Value
            If VB6VariantMethods.IsNull6(mDset.Fields("Descricao").Value) Then mDescricao = "" Else mDescricao = mDset.Fields("Descricao").Value
            If VB6VariantMethods.IsNull6(mDset.Fields("Habilitado").Value) Then mHabilitado = 0 Else mHabilitado = mDset.Fields("Habilitado").Value
            mRetorno = 0
        End If
        Exit Sub
sMoveDados_err:
        Select Case Err.Number

            Case Else
                Dim sErr As Short
                sErr = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
                mRetorno = 2
                Exit Sub

        End Select

    End Sub

    ''' <summary>
    ''' Deletes by the current Codigo without needing BuscaChave, and leaves the lookup flags as
    ''' they were.
    ''' </summary>
    Sub Exclui()
        On Error GoTo Exclui_err
        Dim sSql As String
        sSql = "DELETE FROM SAU_PIRAM_CLASSIFICACAO"
        sSql = sSql & " WHERE "
        sSql = sSql & " Codigo = %" & CStr(mCodigo)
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
    ''' MoveNext errors are swallowed by On Error Resume Next, and the EOF test then sets Retorno to
    ''' 1 or loads the next row.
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
	''' Closes this object's own recordset and drops its references. The connection is not closed here.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
        If Not mDset Is Nothing Then
            If (mDset.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then mDset.Close()
        End If
        mDset = Nothing
        mCnx = Nothing
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Both overloads end in Class_Terminate_VB6, whatever the disposing argument is.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
