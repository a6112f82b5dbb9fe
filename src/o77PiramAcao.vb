' Holds one row of SAU_PIRAM_ACAO, keyed by CodEmpresa, CodPiramide and NroControle, in private
' fields and moves it to and from the database. Each statement is written as a template in which
' text values sit inside $[...], numbers follow % and dates follow @. A statement runs only after
' oSQL.CR_Traduz accepts it, and the text executed is CR_SQLGerado. The caller sets BDConexao and
' BDClasse and fills the key. To read, it then calls MontaSet and LeProximo; to write, it calls
' BuscaChave followed by Salva, which depends on the lookup's result. Outcomes go to Retorno as 0,
' 1 or 2, and messages are shown through oErr.CR_ExibeErros.
Imports ADODB
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6VariantMethods


Friend Class o77PiramAcao
    Implements System.IDisposable
	
	Private Const ctObj As String = "o77PiramAcao"
	
	''' <summary>
	''' Set by BuscaChave when the key row exists and cleared by Exclui; Salva uses it to choose
	''' between insert and update.
	''' </summary>
	Private mChaveExiste As Boolean
	''' <summary>
	''' True only after BuscaChave has completed its query; until then Salva refuses to write.
	''' </summary>
	Private mBuscaChave As Boolean
	
    Private mCnx As Connection
    ''' <summary>
    ''' Cursor opened by MontaSet and advanced by LeProximo. BuscaChave declares a local recordset
    ''' with the same name, so it never touches this one.
    ''' </summary>
    Private mDset As Recordset
	
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	
	''' <summary>
	''' Starts at -1; MontaSet and BuscaChave refuse to run until BDClasse assigns another value.
	''' </summary>
	Private mTipoBanco As Short
	
	' Variaveis para armazenar os dados da tabela
	Private mCodEmpresa As String
	Private mCodPiramide As String
	Private mNroControle As Integer
    ''' <summary>
    ''' Prazo and DataExec are Object so they can hold either a date read from the table or an empty
    ''' string standing for NULL, which Salva writes back as NULL.
    ''' </summary>
    Private mPrazo As Object
    Private mDataExec As Object
	Private mStatus As Short
	Private mObs1 As String
	Private mObs2 As String
    Private mCodPesResp As Integer
	
	' Propriedades publicas que mapeiam campos da tabela
	
	Public Property CodEmpresa() As String
		Get 
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodPiramide() As String
		Get 
			CodPiramide = mCodPiramide
		End Get
		Set(ByVal Value As String)
			mCodPiramide = Value
		End Set
	End Property
	
	Public Property NroControle() As Integer
		Get 
            NroControle = mNroControle
		End Get
        Set(ByVal Value As Integer)
            mNroControle = Value
        End Set
	End Property
	
	Public Property Prazo() As Object
		Get 
			Prazo = mPrazo
		End Get
		Set(ByVal Value As Object)
			mPrazo = Value
		End Set
	End Property
	
	Public Property DataExec() As Object
		Get 
			DataExec = mDataExec
		End Get
		Set(ByVal Value As Object)
			mDataExec = Value
		End Set
	End Property
	
	Public Property Status() As Short
		Get 
			Status = mStatus
		End Get
		Set(ByVal Value As Short)
			mStatus = Value
		End Set
	End Property
	
	Public Property Obs1() As String
		Get 
			Obs1 = mObs1
		End Get
		Set(ByVal Value As String)
			mObs1 = Value
		End Set
	End Property
	
	Public Property Obs2() As String
		Get 
			Obs2 = mObs2
		End Get
		Set(ByVal Value As String)
			mObs2 = Value
		End Set
	End Property
	
	Public Property CodPesResp() As Integer
		Get 
            CodPesResp = mCodPesResp
		End Get
        Set(ByVal Value As Integer)
            mCodPesResp = Value
        End Set
    End Property

    ''' <summary>
    ''' Storing the connection also sets TotalSet to True.
    ''' </summary>
    Public WriteOnly Property BDConexao() As Connection
        Set(ByVal Value As Connection)
            mCnx = New Connection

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
    ''' Reads the rows matching all three key fields, closing any earlier cursor first, and loads
    ''' the first one through sMoveDados. A missing connection, or BDClasse still at -1, ends with
    ''' Retorno 2 before any query runs. No match gives Retorno 1.
    ''' </summary>
    Public Sub MontaSet()
        Dim vSQLStr As String
        vSQLStr = ""
        On Error GoTo TrataErro

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet Acao", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet Acao", 1)
            mRetorno = 2
            Exit Sub
        End If

        If Not mDset Is Nothing Then
            ' Only an open recordset is closed, since ADO raises an error when Close is called on
            ' one already closed.
            If mDset.State = ObjectStateEnum.adStateOpen Then mDset.Close()
        End If
        mDset = Nothing

        mDset = New Recordset

        vSQLStr = "SELECT * FROM SAU_PIRAM_ACAO"

        vSQLStr = vSQLStr & " WHERE "

        vSQLStr = vSQLStr & " CodEmpresa =$[" & mCodEmpresa & "]"

        vSQLStr = vSQLStr & " AND CodPiramide =$[" & mCodPiramide & "]"

        vSQLStr = vSQLStr & " AND NroControle = %" & mNroControle


        With oSQL
            ' When the template is rejected, the translator's message and generated text are shown
            ' and Retorno becomes 2 without running anything.
            If .CR_Traduz(vSQLStr, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        If mDset.EOF Then
            mRetorno = 1
        Else
            Call sMoveDados()
        End If
        Exit Sub

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet Acao", 0)

        mRetorno = 2

        Exit Sub

    End Sub

    ''' <summary>
    ''' Tests whether a row with the current key exists, without loading it. It returns True when
    ''' the row is found and also stores the answer in mChaveExiste. mBuscaChave becomes True only
    ''' when the query ran, so a failed lookup leaves Salva blocked. Retorno is not changed here.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim mDset As Recordset
        Dim vSQLStr As String

        On Error GoTo TrataErro

        mBuscaChave = False

        BuscaChave = False

        vSQLStr = ""

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If


        vSQLStr = "SELECT * FROM SAU_PIRAM_ACAO"

        vSQLStr = vSQLStr & " WHERE "

        vSQLStr = vSQLStr & " CodEmpresa =$[" & mCodEmpresa & "]"

        vSQLStr = vSQLStr & " AND CodPiramide =$[" & mCodPiramide & "]"

        vSQLStr = vSQLStr & " AND NroControle = %" & mNroControle


        With oSQL
            If .CR_Traduz(vSQLStr, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo SaidaFuncao
            End If
        End With


        If mDset.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        mBuscaChave = True

SaidaFuncao:
        ' Errors while closing are ignored so the function always reaches Exit Function with its
        ' result intact.
        On Error Resume Next
        If Not mDset Is Nothing Then
            If mDset.State = ObjectStateEnum.adStateOpen Then mDset.Close()
        End If
        mDset = Nothing
        Exit Function

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume SaidaFuncao

    End Function


    ''' <summary>
    ''' pModo 1 asks for an insert and any other value for an update. It is checked against the last
    ''' BuscaChave result rather than a fresh query. With mChaveExiste True and pModo 1, message 15
    ''' is shown and Retorno is 2. With mChaveExiste False and pModo 2, message 45 is shown and
    ''' Retorno is 2.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim vIncluir As Short
        Dim vSQLStr As String

        vSQLStr = ""

        On Error GoTo TrataErro

        If Not mBuscaChave Then
            Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mChaveExiste Then
            If pModo = 1 Then
                Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
            ' Assigning False to the Short leaves vIncluir at 0, so the update branch is taken
            ' below.
            vIncluir = False
        Else
            If pModo = 1 Then
                vIncluir = 1
            Else
                Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End If


' The error handler can resume here, so the statement is rebuilt from the current fields and run
' again.
TratarIncDes:

        If vIncluir = 1 Then

            vSQLStr = "INSERT INTO SAU_PIRAM_ACAO("

            vSQLStr = vSQLStr & "CodEmpresa,"

            vSQLStr = vSQLStr & "CodPiramide,"

            vSQLStr = vSQLStr & "NroControle,"

            vSQLStr = vSQLStr & "Prazo,"

            vSQLStr = vSQLStr & "DataExec,"

            vSQLStr = vSQLStr & "Status,"

            vSQLStr = vSQLStr & "Obs1,"

            vSQLStr = vSQLStr & "Obs2,"

            vSQLStr = vSQLStr & "CodPesResp)"

            vSQLStr = vSQLStr & " VALUES ("

            vSQLStr = vSQLStr & "$[" & mCodEmpresa & "],"

            vSQLStr = vSQLStr & "$[" & mCodPiramide & "],"

            vSQLStr = vSQLStr & "%" & mNroControle & ","

            ' On insert, a date that is blank after Trim is written as NULL. sMoveDados stores
            ' NULL dates as empty strings, so a row read and then inserted keeps its NULLs.
            If Trim(mPrazo) = "" Then
                vSQLStr = vSQLStr & "NULL,"
            Else
                vSQLStr = vSQLStr & "@" & mPrazo & ","
            End If

            If Trim(mDataExec) = "" Then
                vSQLStr = vSQLStr & "NULL,"
            Else
                vSQLStr = vSQLStr & "@" & mDataExec & ","
            End If

            vSQLStr = vSQLStr & "%" & mStatus & ","

            vSQLStr = vSQLStr & "$[" & mObs1 & "],"

            vSQLStr = vSQLStr & "$[" & mObs2 & "],"

            vSQLStr = vSQLStr & "%" & mCodPesResp & ")"

        Else

            vSQLStr = "UPDATE SAU_PIRAM_ACAO SET "

            ' On update the test is IsDate6 instead, so any value it does not accept as a date is
            ' written as NULL.
            If Not IsDate6(mPrazo) Then
                vSQLStr = vSQLStr & "Prazo = NULL,"
            Else
                vSQLStr = vSQLStr & "Prazo = @" & mPrazo & ","
            End If

            If Not IsDate6(mDataExec) Then
                vSQLStr = vSQLStr & "DataExec = NULL,"
            Else
                vSQLStr = vSQLStr & "DataExec = @" & mDataExec & ","
            End If

            vSQLStr = vSQLStr & "Status = %" & mStatus & ","

            vSQLStr = vSQLStr & "Obs1 =$[" & mObs1 & "],"

            vSQLStr = vSQLStr & "Obs2 =$[" & mObs2 & "],"

            vSQLStr = vSQLStr & "CodPesResp = %" & mCodPesResp

            vSQLStr = vSQLStr & " WHERE "

            vSQLStr = vSQLStr & " CodEmpresa =$[" & mCodEmpresa & "]"

            vSQLStr = vSQLStr & " AND CodPiramide =$[" & mCodPiramide & "]"

            ' The key fields appear only in the WHERE clause, so an update never changes the key.
            vSQLStr = vSQLStr & " AND NroControle = %" & mNroControle

        End If

        With oSQL
            If .CR_Traduz(vSQLStr, False) Then
                mCnx.Execute(.CR_SQLGerado, , ExecuteOptionEnum.adOptionUnspecified)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With


        mRetorno = 0

TrataSaida:
        Exit Sub

TrataErro:
        ' If the error routine returns 4, the statement is rebuilt and retried from TratarIncDes.
        ' Any other answer sets Retorno to 2 and leaves through TrataSaida.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume TratarIncDes
        End If

        mRetorno = 2

        Resume TrataSaida

    End Sub

    ''' <summary>
    ''' Copies every column of the current row into the fields, replacing NULL with 0 or an empty
    ''' string. Each assignment carries a numbered label, so Erl in the error message identifies the
    ''' step that failed; for example, 19000 marks the Prazo assignment.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo TrataErro

        'Inicializa Retorno
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

1000:   If IsNull6(mDset.Fields("CodEmpresa").Value) Then
2000:       mCodEmpresa = ""
3000:   Else
4000:       mCodEmpresa = mDset.Fields("CodEmpresa").Value
5000:   End If

6000:   If IsNull6(mDset.Fields("CodPiramide").Value) Then
7000:       mCodPiramide = ""
8000:   Else
9000:       mCodPiramide = mDset.Fields("CodPiramide").Value
10000:  End If

11000:  If IsNull6(mDset.Fields("NroControle").Value) Then
12000:      mNroControle = 0
13000:  Else
14000:      mNroControle = mDset.Fields("NroControle").Value
15000:  End If

16000:  If IsNull6(mDset.Fields("Prazo").Value) Then
17000:      mPrazo = ""
18000:  Else
19000:      mPrazo = mDset.Fields("Prazo").Value
20000:  End If

21000:  If IsNull6(mDset.Fields("DataExec").Value) Then
22000:      mDataExec = ""
23000:  Else
24000:      mDataExec = mDset.Fields("DataExec").Value
25000:  End If

26000:  If IsNull6(mDset.Fields("Status").Value) Then
27000:      mStatus = 0
28000:  Else
29000:      mStatus = mDset.Fields("Status").Value
30000:  End If

31000:  If IsNull6(mDset.Fields("Obs1").Value) Then
32000:      mObs1 = ""
33000:  Else
34000:      mObs1 = mDset.Fields("Obs1").Value
35000:  End If

36000:  If IsNull6(mDset.Fields("Obs2").Value) Then
37000:      mObs2 = ""
38000:  Else
39000:      mObs2 = mDset.Fields("Obs2").Value
40000:  End If

41000:  If IsNull6(mDset.Fields("CodPesResp").Value) Then
42000:      mCodPesResp = 0
43000:  Else
44000:      mCodPesResp = mDset.Fields("CodPesResp").Value
45000:  End If

        ' Retorno 0 is reached only when all nine columns were copied.
        mRetorno = 0

        Exit Sub


TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados Acao:" & Erl, 0)

        mRetorno = 2

        Exit Sub

    End Sub

    ''' <summary>
    ''' Deletes by CodEmpresa and CodPiramide, adding NroControle only when it is above zero. With
    ''' NroControle 0, every row with that CodEmpresa and CodPiramide is removed; with 7, only the
    ''' row numbered 7 is removed.
    ''' </summary>
    Public Sub Exclui()
        Dim vSQLStr As String

        vSQLStr = ""
        On Error GoTo TrataErro

        vSQLStr = "DELETE FROM SAU_PIRAM_ACAO"
        vSQLStr = vSQLStr & " WHERE "
        vSQLStr = vSQLStr & " CodEmpresa =$[" & mCodEmpresa & "]"
        vSQLStr = vSQLStr & " AND CodPiramide =$[" & mCodPiramide & "]"
        If mNroControle > 0 Then
            vSQLStr = vSQLStr & " AND NroControle = %" & mNroControle
        End If

        With oSQL
            If .CR_Traduz(vSQLStr, False) Then
                mCnx.Execute(.CR_SQLGerado, , ExecuteOptionEnum.adOptionUnspecified)
                ' Clearing mChaveExiste lets a following Salva with pModo 1 insert the key again,
                ' provided an earlier BuscaChave has run, without a new lookup.
                mChaveExiste = False
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0

        Exit Sub

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2

        Exit Sub

    End Sub


    ''' <summary>
    ''' Moves the MontaSet cursor forward and loads the next row. With no cursor, or at the end, it
    ''' sets Retorno 1, and errors are skipped by Resume Next.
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
        Else
            Call sMoveDados()
        End If

    End Sub

    ''' <summary>
    ''' Puts the instance into its unconfigured state: no connection, no lookup done and BDClasse at
    ''' -1. Reads and Salva are refused until the caller sets these.
    ''' </summary>
    Private Sub Class_Initialize_VB6()

        mChaveExiste = False

        mBuscaChave = False

        mCnx = Nothing

        mDset = Nothing

        mTipoBanco = -1

        mCodEmpresa = ""

        mCodPiramide = ""

        mObs1 = ""

        mObs2 = ""
    End Sub


    ''' <summary>
    ''' Drops the references to the cursor and the connection, with errors ignored.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        mDset = Nothing

        mCnx = Nothing

    End Sub

#Region " IDisposable Support "
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Disposal runs Class_Terminate_VB6 through the overload below.
    ''' </summary>
    Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
