''' <summary>
''' Maps rows of the table SAU_PIRAM_DET onto public properties and moves them to and from the
''' database through an ADO connection that the caller supplies. Each SQL text is written with
''' markers: $[...] around strings, % before numbers and @ before dates. It is passed to
''' oSQL.CR_Traduz, and the CR_SQLGerado text that comes back is what runs. A caller sets BDConexao
''' and BDClasse and fills the key properties. It then calls MontaSet and LeProximo to read rows,
''' BuscaChave and then Salva to insert or update, or Exclui to delete. Outcomes are reported
''' through Retorno and errors are shown through oErr.CR_ExibeErros.
''' </summary>
Friend Class o77PiramDet
	
	Implements IDisposable
	Private Const ctObj As String = "o77PiramDet"
    ''' <summary>
    ''' Set by BuscaChave to whether a row with the current full key exists; Salva uses it to decide
    ''' whether an insert or an update is allowed.
    ''' </summary>
    Private mChaveExiste As Boolean
	''' <summary>
	''' True only after BuscaChave has finished its query, and Salva refuses to run while it is
	''' False. Changing the key properties does not clear it, so BuscaChave must be called again
	''' after a key changes.
	''' </summary>
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
    ''' <summary>
    ''' Recordset opened by MontaSet and walked by LeProximo; sMoveDados copies its current row into
    ''' the fields.
    ''' </summary>
    Private mDset As ADODB.Recordset
	''' <summary>
	''' Status read through Retorno: 0 for success, 1 when no row (or no further row) exists, 2 for
	''' any error.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' When True, MontaSet leaves out the NroControle filter and loads every row for the CodEmpresa
	''' and CodPiramide pair.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Holds -1 from New until BDClasse is set; MontaSet and BuscaChave stop with an error while it
	''' is -1.
	''' </summary>
	Private mTipoBanco As Short
	
	Private mCodEmpresa As String
	Private mCodPiramide As String
	Private mNroControle As Integer
	Private mCodPesEmitente As Integer
	Private mCodTime As String
	Private mCodLocal As Short
	Private mCodClassificacao As Short
	Private mCodNatureza As Short
	''' <summary>
	''' Holds the raw DataCad value, or "" when that column is NULL; Salva turns an empty value back
	''' into SQL NULL.
	''' </summary>
	Private mData As Object
	Private mCodPesResponsavel As Integer
	Private mDescricao1 As String
	Private mDescricao2 As String
	Private mRecomendacao As String
	Private mHorario As String
	Private mTurno As Short
	Private mAcaoImplementada1 As String
	Private mAcaoImplementada2 As String
	Private mPrioridade As Short
	
    Public Property CodEmpresa As String
        Get
            Return mCodEmpresa
        End Get
        Set(ByVal Value As String)

            mCodEmpresa = Value

        End Set
    End Property
    Public Property CodPiramide As String
        Get
            Return mCodPiramide
        End Get
        Set(ByVal Value As String)

            mCodPiramide = Value

        End Set
    End Property
    Public Property NroControle As Integer
        Get
            Return mNroControle
        End Get
        Set(ByVal Value As Integer)

            mNroControle = Value

        End Set
    End Property
    Public Property CodPesEmitente As Integer
        Get
            Return mCodPesEmitente
        End Get
        Set(ByVal Value As Integer)

            mCodPesEmitente = Value

        End Set
    End Property
    Public Property CodTime As String
        Get
            Return mCodTime
        End Get
        Set(ByVal Value As String)

            mCodTime = Value

        End Set
    End Property
    Public Property CodLocal As Short
        Get
            Return mCodLocal
        End Get
        Set(ByVal Value As Short)

            mCodLocal = Value

        End Set
    End Property
    Public Property CodClassificacao As Short
        Get
            Return mCodClassificacao
        End Get
        Set(ByVal Value As Short)

            mCodClassificacao = Value

        End Set
    End Property
    Public Property CodNatureza As Short
        Get
            Return mCodNatureza
        End Get
        Set(ByVal Value As Short)

            mCodNatureza = Value

        End Set
    End Property
    Public Property Data As Object
        Get
            Return mData
        End Get
        Set(ByVal Value As Object)

            mData = Value

        End Set
    End Property
    Public Property CodPesResponsavel As Integer
        Get
            Return mCodPesResponsavel
        End Get
        Set(ByVal Value As Integer)

            mCodPesResponsavel = Value

        End Set
    End Property
    Public Property Descricao1 As String
        Get
            Return mDescricao1
        End Get
        Set(ByVal Value As String)

            mDescricao1 = Value

        End Set
    End Property
    Public Property Descricao2 As String
        Get
            Return mDescricao2
        End Get
        Set(ByVal Value As String)

            mDescricao2 = Value

        End Set
    End Property
    Public Property Recomendacao As String
        Get
            Return mRecomendacao
        End Get
        Set(ByVal Value As String)

            mRecomendacao = Value

        End Set
    End Property
    Public Property Horario As String
        Get
            Return mHorario
        End Get
        Set(ByVal Value As String)

            mHorario = Value

        End Set
    End Property
    Public Property Turno As Short
        Get
            Return mTurno
        End Get
        Set(ByVal Value As Short)

            mTurno = Value

        End Set
    End Property
    Public Property AcaoImplementada1 As String
        Get
            Return mAcaoImplementada1
        End Get
        Set(ByVal Value As String)

            mAcaoImplementada1 = Value

        End Set
    End Property
    Public Property AcaoImplementada2 As String
        Get
            Return mAcaoImplementada2
        End Get
        Set(ByVal Value As String)

            mAcaoImplementada2 = Value

        End Set
    End Property
    Public Property Prioridade As Short
        Get
            Return mPrioridade
        End Get
        Set(ByVal Value As Short)

            mPrioridade = Value

        End Set
    End Property
    ''' <summary>
    ''' Besides storing the caller's connection, this turns TotalSet on. When MontaSet should load a
    ''' single NroControle, TotalSet must be set to False after this property, not before it.
    ''' </summary>
    Public WriteOnly Property BDConexao As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			mTotalSet = True
		End Set
	End Property
	Public ReadOnly Property Retorno As Short
		Get
			Retorno = CShort(mRetorno)
		End Get
	End Property
	Public WriteOnly Property TotalSet As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	Public WriteOnly Property BDClasse As Short
		Set(ByVal Value As Short)

			mTipoBanco = Value

		End Set
	End Property
	Public WriteOnly Property OrdemSet As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	''' <summary>
	''' Loads the matching rows into mDset and copies the first one into the properties. Example:
	''' with CodEmpresa "01", CodPiramide "A", NroControle 5 and TotalSet False, the query filters
	''' on all three columns. With TotalSet True it filters only on the first two, and LeProximo
	''' walks the remaining rows.
	''' </summary>
	Sub MontaSet()
		
		On Error GoTo MontaSet_Error
		
		Dim mCMD As String
		
		' Both guards run before any SQL is built: without a connection or a database type,
		' Retorno becomes 2 and mDset keeps whatever an earlier call loaded.
		If mCnx Is Nothing Then
			Dim tstCR_ExibeErros_1 As Short = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet Det", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mTipoBanco = - 1 Then
			Dim tstCR_ExibeErros_2 As Short = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet Det", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Closes any recordset left by an earlier call before a new one replaces it.
		If Not mDset Is Nothing Then
			If mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		End If
		mDset = Nothing
		mDset = New ADODB.Recordset
		'com a chave identidade, não é possível carregar mais de um registro
		mCMD = "SELECT * FROM SAU_PIRAM_DET"
		mCMD = mCMD & " WHERE "
		mCMD = mCMD & " CodEmpresa =$[" & mCodEmpresa & "]"
		mCMD = mCMD & " AND CodPiramide =$[" & mCodPiramide & "]"
		
		' With TotalSet True, the NroControle property is ignored and every row of the pair is
		' returned.
		If Not mTotalSet Then
			mCMD = mCMD & " AND NroControle = %" & CStr(mNroControle)
		End If
		
		With oSQL
			If .CR_Traduz(mCMD, False) Then
				' Execute returns its own recordset, which replaces the empty one created above.
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Dim tstCR_ExibeErros_3 As Short = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		' No matching row gives Retorno 1, and the properties keep their current values.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		
		Exit Sub
		
MontaSet_Error: 
		
		Dim tstCR_ExibeErros_4 As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet Det", 0)
		mRetorno = 2
		Exit Sub
		
	End Sub
	''' <summary>
	''' Checks whether a row with the full key (CodEmpresa, CodPiramide, NroControle) exists,
	''' ignoring TotalSet, and records the answer for Salva. It returns False both for a missing row
	''' and for a failure; mBuscaChave tells the two apart, because it is True only when the query
	''' ran. Retorno is not changed here.
	''' </summary>
	Function BuscaChave() As Boolean
		
		On Error GoTo BuscaChave_Error
		
		Dim rs As ADODB.Recordset
		Dim mCMD As String
		
		mBuscaChave = False
		BuscaChave = False
		
		If mCnx Is Nothing Then
			Dim tstCR_ExibeErros_5 As Short = oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		If mTipoBanco = - 1 Then
			Dim tstCR_ExibeErros_6 As Short = oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		mCMD = "SELECT * FROM SAU_PIRAM_DET"
		mCMD = mCMD & " WHERE "
		mCMD = mCMD & " CodEmpresa =$[" & mCodEmpresa & "]"
		mCMD = mCMD & " AND CodPiramide =$[" & mCodPiramide & "]"
		mCMD = mCMD & " AND NroControle = %" & CStr(mNroControle)
		
		With oSQL
			If .CR_Traduz(mCMD, False) Then
				rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Dim tstCR_ExibeErros_7 As Short = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				' A translation failure skips setting mBuscaChave, so a later Salva is refused.
				GoTo BuscaChave_Resume
			End If
		End With
		
		' Only the presence of a row matters; its values are not copied into the properties.
		If rs.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		mBuscaChave = True
		
' Reached on success, after a translation failure, and through Resume after a runtime error, so
' the temporary recordset is closed on each of these paths.
BuscaChave_Resume: 
		
		If Not rs Is Nothing Then
			If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
		End If
		rs = Nothing
		Exit Function
		
BuscaChave_Error: 
		
		Dim tstCR_ExibeErros_8 As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume BuscaChave_Resume
		
	End Function
	''' <summary>
	''' Inserts or updates the current properties, based on pModo and on what BuscaChave found. A
	''' pModo of 1 asks for an insert and needs the key to be absent; any other value asks for an
	''' update and needs the key to be present. Example: if BuscaChave returned True and pModo is 1,
	''' error 15 is shown and Retorno becomes 2 without touching the table.
	''' </summary>
	Sub Salva(ByVal pModo As Short)
		
		On Error GoTo Salva_Error
		
		Dim mPModo As Short
		Dim mCMD As String
		
		If Not mBuscaChave Then
			Dim tstCR_ExibeErros_9 As Short = oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If Not mChaveExiste Then
			If pModo = 1 Then
				mPModo = 1
			Else
				Dim tstCR_ExibeErros_10 As Short = oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				Dim tstCR_ExibeErros_11 As Short = oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				mPModo = 0
			End If
		End If
		
' Retry point: the error handler jumps back here to rebuild and re-run the statement.
Salva_Comando: 
		
		If mPModo = 1 Then
			mCMD = "INSERT INTO SAU_PIRAM_DET("
			mCMD = mCMD & "CodEmpresa,"
			mCMD = mCMD & "CodPiramide,"
			mCMD = mCMD & "NroControle,"
			mCMD = mCMD & "CodPesEmitente,"
			mCMD = mCMD & "CodTime,"
			mCMD = mCMD & "CodLocal,"
			mCMD = mCMD & "CodClassificacao ,"
			mCMD = mCMD & "CodNatureza,"
			mCMD = mCMD & "DataCad,"
			mCMD = mCMD & "CodPesResponsavel,"
			mCMD = mCMD & "Descricao1,"
			mCMD = mCMD & "Descricao2,"
			mCMD = mCMD & "Recomendacao,"
			mCMD = mCMD & "Horario,"
			mCMD = mCMD & "Turno,"
			mCMD = mCMD & "AcaoImplementada1,"
			mCMD = mCMD & "AcaoImplementada2,"
			mCMD = mCMD & "Prioridade)"
			mCMD = mCMD & " VALUES ("
			mCMD = mCMD & "$[" & mCodEmpresa & "],"
			mCMD = mCMD & "$[" & mCodPiramide & "],"
			mCMD = mCMD & "%" & CStr(mNroControle) & ","
			mCMD = mCMD & "%" & CStr(mCodPesEmitente) & ","
			mCMD = mCMD & "$[" & mCodTime & "],"
			mCMD = mCMD & "%" & CStr(mCodLocal) & ","
			mCMD = mCMD & "%" & CStr(mCodClassificacao) & ","
			mCMD = mCMD & "%" & CStr(mCodNatureza) & ","
			' An empty or blank date becomes SQL NULL; any other value is emitted after the @ date
			' marker.
			If Trim(CStr(mData)) = "" Then
				mCMD = mCMD & "NULL" & ","
			Else
				mCMD = mCMD & "@" & mData & ","
			End If
			mCMD = mCMD & "%" & CStr(mCodPesResponsavel) & ","
			mCMD = mCMD & "$[" & mDescricao1 & "],"
			mCMD = mCMD & "$[" & mDescricao2 & "],"
			mCMD = mCMD & "$[" & mRecomendacao & "],"
			mCMD = mCMD & "$[" & mHorario & "],"
			mCMD = mCMD & "%" & CStr(mTurno) & ","
			mCMD = mCMD & "$[" & mAcaoImplementada1 & "],"
			mCMD = mCMD & "$[" & mAcaoImplementada2 & "],"
			mCMD = mCMD & "%" & CStr(mPrioridade) & ")"
		Else
			' The key columns appear only in the WHERE clause, so an update cannot change
			' CodEmpresa, CodPiramide or NroControle.
			mCMD = "UPDATE SAU_PIRAM_DET SET "
			mCMD = mCMD & "CodPesEmitente = %" & CStr(mCodPesEmitente) & ","
			mCMD = mCMD & "CodTime =$[" & mCodTime & "],"
			mCMD = mCMD & "CodLocal = %" & CStr(mCodLocal) & ","
			mCMD = mCMD & "CodClassificacao  = %" & CStr(mCodClassificacao) & ","
			mCMD = mCMD & "CodNatureza = %" & CStr(mCodNatureza) & ","
			' The update path tests IsDate6 rather than emptiness, so any value that is not a
			' date, including the "" set for a NULL column, is written as NULL.
			If Not VBLibrary.VB6Methods.IsDate6(mData) Then
				mCMD = mCMD & "DataCad = NULL" & ","
			Else
				mCMD = mCMD & "DataCad = @" & mData & ","
			End If
			mCMD = mCMD & "CodPesResponsavel = %" & CStr(mCodPesResponsavel) & ","
			mCMD = mCMD & "Descricao1 =$[" & mDescricao1 & "],"
			mCMD = mCMD & "Descricao2 =$[" & mDescricao2 & "],"
			mCMD = mCMD & "Recomendacao =$[" & mRecomendacao & "],"
			mCMD = mCMD & "Horario =$[" & mHorario & "],"
			mCMD = mCMD & "Turno = %" & CStr(mTurno) & ","
			mCMD = mCMD & "AcaoImplementada1 =$[" & mAcaoImplementada1 & "],"
			mCMD = mCMD & "AcaoImplementada2 =$[" & mAcaoImplementada2 & "],"
			mCMD = mCMD & "Prioridade = %" & CStr(mPrioridade)
			mCMD = mCMD & " WHERE "
			mCMD = mCMD & " CodEmpresa =$[" & mCodEmpresa & "]"
			mCMD = mCMD & " AND CodPiramide =$[" & mCodPiramide & "]"
			mCMD = mCMD & " AND NroControle = %" & CStr(mNroControle)
		End If
		
		With oSQL
			If .CR_Traduz(mCMD, False) Then
				mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Dim tstCR_ExibeErros_12 As Short = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		' Retorno becomes 0 only after Execute returns without raising an error.
		mRetorno = 0
		
Salva_Resume: 
		
		Exit Sub
		
Salva_Error: 
		
		Dim tstCR_ExibeErros_13 As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		
		' If CR_ExibeErros returns 4, control resumes at Salva_Comando and the statement is
		' retried; any other result ends with Retorno 2.
		If tstCR_ExibeErros_13 = 4 Then
			Resume Salva_Comando
		End If
		
		mRetorno = 2
		Resume Salva_Resume
		
	End Sub
	''' <summary>
	''' Copies the current mDset row into the fields, turning NULL text columns into "" and NULL
	''' numeric columns into 0. The numbered labels feed Erl(), so the error message carries the
	''' label of the failing step, for example 29000 when a CodLocal value does not fit a Short. A
	''' failure leaves the fields read before it already overwritten.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo MoveDados_Error
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		Else
			If mDset.EOF Then
				mRetorno = 1
				Exit Sub
			End If
		End If
		
1000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("CodEmpresa").Value) Then
2000: 	mCodEmpresa = ""
3000: Else
4000: 	mCodEmpresa = CStr(mDset.Fields("CodEmpresa").Value)
5000: End If
		
6000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("CodPiramide").Value) Then
7000: 	mCodPiramide = ""
8000: Else
9000: 	mCodPiramide = CStr(mDset.Fields("CodPiramide").Value)
10000: End If
		
11000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("NroControle").Value) Then
12000: 	mNroControle = 0
13000: Else
14000: 	mNroControle = CInt(mDset.Fields("NroControle").Value)
15000: End If
		
16000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("CodPesEmitente").Value) Then
17000: 	mCodPesEmitente = 0
18000: Else
19000: 	mCodPesEmitente = CInt(mDset.Fields("CodPesEmitente").Value)
20000: End If
		
21000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("CodTime").Value) Then
22000: 	mCodTime = ""
23000: Else
24000: 	mCodTime = CStr(mDset.Fields("CodTime").Value)
25000: End If
		
26000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("CodLocal").Value) Then
27000: 	mCodLocal = 0
28000: Else
29000: 	mCodLocal = CShort(mDset.Fields("CodLocal").Value)
30000: End If
		
31000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("CodClassificacao").Value) Then
32000: 	mCodClassificacao = 0
33000: Else
34000: 	mCodClassificacao = CShort(mDset.Fields("CodClassificacao").Value)
35000: End If
		
36000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("CodNatureza").Value) Then
37000: 	mCodNatureza = 0
38000: Else
39000: 	mCodNatureza = CShort(mDset.Fields("CodNatureza").Value)
40000: End If
		
41000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("DataCad").Value) Then
42000: 	mData = ""
43000: Else
44000: 	mData = mDset.Fields("DataCad").Value
45000: End If
		
46000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("CodPesResponsavel").Value) Then
47000: 	mCodPesResponsavel = 0
48000: Else
49000: 	mCodPesResponsavel = CInt(mDset.Fields("CodPesResponsavel").Value)
50000: End If
		
51000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("Descricao1").Value) Then
52000: 	mDescricao1 = ""
53000: Else
54000: 	mDescricao1 = CStr(mDset.Fields("Descricao1").Value)
55000: End If
		
56000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("Descricao2").Value) Then
57000: 	mDescricao2 = ""
58000: Else
59000: 	mDescricao2 = CStr(mDset.Fields("Descricao2").Value)
60000: End If
		
61000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("Recomendacao").Value) Then
62000: 	mRecomendacao = ""
63000: Else
64000: 	mRecomendacao = CStr(mDset.Fields("Recomendacao").Value)
65000: End If
		
66000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("Horario").Value) Then
67000: 	mHorario = ""
68000: Else
69000: 	mHorario = CStr(mDset.Fields("Horario").Value)
70000: End If
		
71000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("Turno").Value) Then
72000: 	mTurno = 0
73000: Else
74000: 	mTurno = CShort(mDset.Fields("Turno").Value)
75000: End If
		
76000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("AcaoImplementada1").Value) Then
77000: 	mAcaoImplementada1 = ""
78000: Else
79000: 	mAcaoImplementada1 = CStr(mDset.Fields("AcaoImplementada1").Value)
80000: End If
		
81000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("AcaoImplementada2").Value) Then
82000: 	mAcaoImplementada2 = ""
83000: Else
84000: 	mAcaoImplementada2 = CStr(mDset.Fields("AcaoImplementada2").Value)
85000: End If
		
86000: If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("Prioridade").Value) Then
87000: 	mPrioridade = 0
88000: Else
89000: 	mPrioridade = CShort(mDset.Fields("Prioridade").Value)
90000: End If
		
		mRetorno = 0
		
		Exit Sub
		
MoveDados_Error: 
		
		Dim tstCR_ExibeErros_14 As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados Det:" & CStr(Erl()), 0)
		mRetorno = 2
		Exit Sub
		
	End Sub
	''' <summary>
	''' Deletes rows for CodEmpresa and CodPiramide, narrowed to one NroControle only when it is
	''' above 0. Example: a NroControle of 0 removes every detail row of that pair, while 7 removes
	''' just that row. Neither BuscaChave nor BDClasse is checked first; any error raised by Execute
	''' lands in Exclui_Error and sets Retorno 2.
	''' </summary>
	Sub Exclui()
		
		On Error GoTo Exclui_Error
		
		Dim mCMD As String
		
		mCMD = "DELETE FROM SAU_PIRAM_DET"
		mCMD = mCMD & " WHERE "
		mCMD = mCMD & " CodEmpresa =$[" & mCodEmpresa & "]"
		mCMD = mCMD & " AND CodPiramide =$[" & mCodPiramide & "]"
		If mNroControle > 0 Then
			mCMD = mCMD & " AND NroControle = %" & CStr(mNroControle)
		End If
		
		With oSQL
			If .CR_Traduz(mCMD, False) Then
				mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Dim tstCR_ExibeErros_15 As Short = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		mRetorno = 0
		
		Exit Sub
		
Exclui_Error: 
		
		Dim tstCR_ExibeErros_16 As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Reading a result means calling MontaSet once and then calling LeProximo until Retorno is no
	''' longer 0. Because of On Error Resume Next, an error from MoveNext is ignored, and Retorno
	''' then comes only from the EOF check or from sMoveDados.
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
			Exit Sub
		End If
		
		Call sMoveDados()
		
	End Sub
	Private Sub Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Closes the recordset this class opened. For the connection it only drops the reference
	''' without closing it, because that object came from the caller through BDConexao.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		If Not mDset Is Nothing Then
			If mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		End If
		mDset = Nothing
		mCnx = Nothing
		
	End Sub
	Public Sub New()
		MyBase.New()
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDset = Nothing
		' -1 marks the database type as unset until BDClasse assigns a value.
		mTipoBanco = - 1
		mCodEmpresa = ""
		mCodPiramide = ""
		mCodTime = ""
		mDescricao1 = ""
		mDescricao2 = ""
		mRecomendacao = ""
		mHorario = ""
		mAcaoImplementada1 = ""
		mAcaoImplementada2 = ""
		Class_Initialize_VB6()
	End Sub
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' The disposing flag is not read, so both Dispose paths run the same cleanup in
	''' Class_Terminate_VB6.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
