' Reads, inserts, updates and deletes SITUACAO_PESSOA rows, keyed by person code plus start date.
' The caller sets BD and TipoBanco, then CodPessoa and usually DataInicio. MontaSet fetches either
' the single row matching that key or, when TotalSet is True, every row for the person with the
' newest first. LeProximo walks those rows, loading each into the properties. Salva and Exclui act
' on the key currently held in the properties. Dates are turned into SQL text by oLib according to
' TipoBanco, and results come back through Retorno.
Imports VB = Microsoft.VisualBasic
Imports VB6 = VBLibrary.VB6Methods
Imports ADODB
Imports CR77Lib

Friend Class oSitPessoa
    Implements IDisposable

    Private mvarCn As ADODB.Connection = Nothing
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' 0 success, 1 no row or end of rows, 2 handled error; Salva also uses 15 and 45.
    ''' </summary>
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' Passed to the oLib date formatters. Unlike the other class, there is no check that it was
    ''' set.
    ''' </summary>
    Private mvarTipoBanco As Short
    Private mvarNroRegs As Integer

    Private msitCodPessoa As Integer
    ''' <summary>
    ''' Untyped dates. They hold "" when the column is NULL, and Salva treats a blank DataFim as SQL
    ''' NULL.
    ''' </summary>
    Private msitDataInicio 'data
    Private msitDataFim 'data
    Private msitCodSituacao As String = ""


    Public Property CodPessoa() As Integer
        Get
            CodPessoa = msitCodPessoa
        End Get
        Set(ByVal Value As Integer)
            msitCodPessoa = Value
        End Set
    End Property


    Public Property DataInicio() As Object
        Get
            DataInicio = msitDataInicio
        End Get
        Set(ByVal Value As Object)
            msitDataInicio = Value
        End Set
    End Property


    Public Property DataFim() As Object
        Get
            DataFim = msitDataFim
        End Get
        Set(ByVal Value As Object)
            msitDataFim = Value
        End Set
    End Property


    Public Property CodSituacao() As String
        Get
            CodSituacao = msitCodSituacao
        End Get
        Set(ByVal Value As String)
            msitCodSituacao = Value
        End Set
    End Property


    ''' <summary>
    ''' Setting the connection also sets TotalSet to True, so TotalSet False must be set after BD to
    ''' get a single-row lookup.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property


    Public ReadOnly Property NroRegistros() As Integer
        Get
            NroRegistros = mvarNroRegs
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


    ''' <summary>
    ''' Only the connection is checked before querying.
    ''' </summary>
    Public Sub MontaSet()
        Dim sSQL As String = ""

        If mvarCn Is Nothing Then
            Call VB6.MsgBox6("oSitPessoa:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo MoveErro

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        sSQL = "SELECT * FROM SITUACAO_PESSOA "
        sSQL = sSQL & " WHERE sitCodPessoa = " & msitCodPessoa
        ' False looks up the one row whose start date equals DataInicio. True lists every row for
        ' the person, newest start first.
        If Not mvarTotalSet Then
            sSQL = sSQL & " AND sitDataInicio = " & oLib.CR_FormatData(msitDataInicio, mvarTipoBanco)
        Else
            sSQL = sSQL & " ORDER BY sitDataInicio DESC"
        End If

        mvarDset = mvarCn.Execute(sSQL, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else
            Call sMoveDados()
        End If

        Exit Sub

MoveErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' pModo 1 inserts a new row; any other value updates the existing row with the same key. A row
    ''' that already exists in mode 1 gives Retorno 15 with nothing written. A missing row in any
    ''' other mode gives 45.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim sSQL As String = ""
        On Error GoTo MoveErro

        sSQL = "SELECT * FROM SITUACAO_PESSOA "
        sSQL = sSQL & " WHERE sitCodPessoa =" & msitCodPessoa
        sSQL = sSQL & " AND sitDataInicio = " & oLib.CR_FormatData(msitDataInicio, mvarTipoBanco)

        Dim Existe As Short
        ' This recordset only tests whether the key exists, and it is closed at SaiSalva on every
        ' path.
        Dim Rst As ADODB.Recordset = mvarCn.Execute(sSQL, , 0)
        If Rst.EOF Then
            If pModo = 1 Then
                Existe = 1
            Else
                mvarRetorno = 45
                GoTo SaiSalva
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo SaiSalva
            Else
                Existe = 0
            End If
        End If

        If Existe = 1 Then
            sSQL = "INSERT INTO SITUACAO_PESSOA"
            sSQL = sSQL & "(sitCodPessoa,sitDataInicio,sitDataFim,"
            sSQL = sSQL & "sitCodSituacao) VALUES ("
            sSQL = sSQL & msitCodPessoa & ","
            sSQL = sSQL & oLib.CR_FormatDataEdit(msitDataInicio, mvarTipoBanco) & ","
            ' Trim turns a date into text, so an empty DataFim is written as NULL and a real date
            ' is formatted.
            If Trim(msitDataFim) = "" Then
                sSQL = sSQL + "NULL,"
            Else
                sSQL = sSQL & oLib.CR_FormatDataEdit(msitDataFim, mvarTipoBanco) & ","
            End If
            sSQL = sSQL & "'" & Replace(msitCodSituacao, "'", "''") & "')"
        Else
            sSQL = "UPDATE SITUACAO_PESSOA "
            If Trim(msitDataFim) = "" Then
                sSQL = sSQL & "SET sitDataFim=NULL,"
            Else
                sSQL = sSQL & "SET sitDataFim=" & oLib.CR_FormatDataEdit(msitDataFim, mvarTipoBanco) & ","
            End If
            sSQL = sSQL & " sitCodSituacao='" & Replace(msitCodSituacao, "'", "''") & "'"
            ' The key comes from the current properties, so an update can change only the end date
            ' and situation. A different DataInicio targets a different row.
            sSQL = sSQL & " WHERE sitCodPessoa =" & msitCodPessoa
            sSQL = sSQL & " AND sitDataInicio = " & oLib.CR_FormatData(msitDataInicio, mvarTipoBanco)
        End If
        mvarCn.Execute(sSQL)
        mvarRetorno = 0

SaiSalva:

        If Not Rst Is Nothing Then
            Rst.Close()
        End If
        Rst = Nothing


        Exit Sub

MoveErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Salva")
        mvarRetorno = 2
        ' Resume, rather than Exit Sub, sends errors through SaiSalva so the existence recordset
        ' is still closed.
        Resume SaiSalva

    End Sub
    ''' <summary>
    ''' Copies the current row into the fields, turning NULL into 0 or "". This also replaces
    ''' CodPessoa and DataInicio, so a later Salva or Exclui acts on the row just loaded.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo MoveErro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("sitCodPessoa").Value) Then
            msitCodPessoa = 0
        Else
            msitCodPessoa = mvarDset.Fields("sitCodPessoa").Value
        End If

        If IsDBNull(mvarDset.Fields("sitDatainicio").Value) Then
            msitDataInicio = ""
        Else
            msitDataInicio = mvarDset.Fields("sitDatainicio").Value
        End If

        If IsDBNull(mvarDset.Fields("sitDataFim").Value) Then
            msitDataFim = ""
        Else
            msitDataFim = mvarDset.Fields("sitDataFim").Value
        End If

        If IsDBNull(mvarDset.Fields("sitCodSituacao").Value) Then
            msitCodSituacao = ""
        Else
            msitCodSituacao = mvarDset.Fields("sitCodSituacao").Value
        End If

        mvarRetorno = 0

        Exit Sub

MoveErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub
    End Sub
    ''' <summary>
    ''' Deletes by the current key. Retorno is 0 whether or not a row matched, and the connection is
    ''' not checked first.
    ''' </summary>
    Public Sub Exclui()
        Dim sSQL As String = ""
        On Error GoTo MoveErro


        sSQL = "DELETE FROM SITUACAO_PESSOA "
        sSQL = sSQL & " WHERE sitCodPessoa =" & msitCodPessoa & ""
        sSQL = sSQL & " AND sitDataInicio = " & oLib.CR_FormatData(msitDataInicio, mvarTipoBanco)
        mvarCn.Execute(sSQL)
        mvarRetorno = 0
        Exit Sub

MoveErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Exclui")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Errors are suppressed; Retorno reflects the EOF check or what sMoveDados sets.
    ''' </summary>
    Public Sub LeProximo()

        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else
            Call sMoveDados()
        End If
    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Closes the recordset and ignores errors, so it can run from both Dispose and Finalize. The
    ''' connection from BD is left open.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub

#Region "IDisposable Support"
    ''' <summary>
    ''' Runs the cleanup once and suppresses the finalizer, so the recordset is not closed a second
    ''' time by the garbage collector.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Não altere este código. Coloque o código de limpeza em Dispose(ByVal disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
