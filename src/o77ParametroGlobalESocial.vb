' Reads and writes rows of the PARAMETRO_ESOCIAL_GLOBAL table through an ADODB connection supplied
' in BD, keeping one row's three columns in the Glo* properties. MontaSet opens a recordset held
' by the instance and copies its first row into the properties through sMoveDados. LeProximo then
' steps that same recordset forward. Salva and Exclui act on the row whose sequence number is in
' GloNroSequencial. Each public operation reports in Retorno: 0 for success, 1 when no row is
' found or the cursor is at its end, 2 for an error; Salva also uses 15 and 45.
Imports ADODB
Imports VBLibrary.VB6Methods


Friend Class o77ParametroGlobalESocial
    Implements IDisposable

    ''' <summary>
    ''' Connection used by every query; the class only assigns it through BD and never opens or
    ''' closes it.
    ''' </summary>
    Private mvarCn As Connection
    ''' <summary>
    ''' Recordset opened by MontaSet and walked by LeProximo; it stays open between calls until the
    ''' next MontaSet or disposal closes it.
    ''' </summary>
    Private mvarDset As Recordset

    Private mvarRetorno As Short
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' Decides in MontaSet whether a sequence number of 0 means row 0 or the whole table.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mparGloNroSequencial As Short
    Private mparGloNomeParametro As String
    Private mparGloConteudoParam As String


    Public Property GloNroSequencial() As Short
        Get
            GloNroSequencial = mparGloNroSequencial
        End Get
        Set(ByVal Value As Short)
            mparGloNroSequencial = Value
        End Set
    End Property


    Public Property GloNomeParametro() As String
        Get
            GloNomeParametro = mparGloNomeParametro
        End Get
        Set(ByVal Value As String)
            mparGloNomeParametro = Value
        End Set
    End Property


    Public Property GloConteudoParam() As String
        Get
            GloConteudoParam = mparGloConteudoParam
        End Get
        Set(ByVal Value As String)
            mparGloConteudoParam = Value
        End Set
    End Property

    Public Property BD() As Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As Connection)
            mvarCn = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the query from TotalSet and GloNroSequencial. With TotalSet False only the matching
    ''' row is read, so sequence 0 looks for row 0. With TotalSet True and sequence 5 the filter on
    ''' 5 is kept, and with sequence 0 every row comes back ordered by sequence number. The first
    ''' row found is loaded into the properties.
    ''' </summary>
    Public Sub MontaSet()
        Dim vSQLStr As String
        vSQLStr = ""
        If mvarCn Is Nothing Then
            MsgBox6("oParamGlobal:Banco de Dados não informado!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        ' Closes the recordset of an earlier MontaSet so each instance holds only one cursor at a
        ' time.
        If Not mvarDset Is Nothing Then mvarDset.Close()

        mvarDset = Nothing


        vSQLStr = "SELECT * FROM PARAMETRO_ESOCIAL_GLOBAL"
        If mvarTotalSet = False Then
            vSQLStr = vSQLStr & " WHERE parGloNroSequencial = " & mparGloNroSequencial
        Else
            If mparGloNroSequencial <> 0 Then
                vSQLStr = vSQLStr & " WHERE parGloNroSequencial = " & mparGloNroSequencial
            Else
                vSQLStr = vSQLStr & " ORDER BY parGloNroSequencial"
            End If
        End If

        ' The returned recordset becomes the instance's cursor, positioned on its first row unless
        ' the result is empty.
        mvarDset = mvarCn.Execute(vSQLStr, , 0)

        ' An empty result leaves the properties holding their previous values and only sets
        ' Retorno to 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If
        Exit Sub

TrataErro:
        ' An ADO error while closing or executing is passed to the shared error routine and turned
        ' into Retorno 2.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")

        mvarRetorno = 2

        Exit Sub
    End Sub

    ''' <summary>
    ''' pModo 1 means insert and any other value means update. The existing row is looked up first.
    ''' Inserting an existing sequence number gives Retorno 15, and updating a missing one gives
    ''' Retorno 45; in both cases nothing is written.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim vSQLStr As String
        Dim mvarIncluir As Short
        ' Local recordset used only for the existence check; every exit passes through SaidaSub,
        ' which closes it.
        Dim mDset As Recordset
        vSQLStr = ""
        On Error GoTo TrataErro

        vSQLStr = "SELECT * FROM PARAMETRO_ESOCIAL_GLOBAL"
        vSQLStr = vSQLStr & " WHERE "
        vSQLStr = vSQLStr & " parGloNroSequencial = " & mparGloNroSequencial
        mDset = mvarCn.Execute(vSQLStr, , 0)

        If mDset.EOF Then
            If pModo = 1 Then
                mvarIncluir = 1
            Else
                mvarRetorno = 45
                GoTo SaidaSub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo SaidaSub
            Else
                mvarIncluir = 0
            End If
        End If


        If mvarIncluir = 1 Then
            vSQLStr = "INSERT INTO PARAMETRO_ESOCIAL_GLOBAL("
            vSQLStr = vSQLStr & " parGloNroSequencial,"
            vSQLStr = vSQLStr & " parGloNomeParametro,"
            vSQLStr = vSQLStr & "parGloConteudoParam)"
            vSQLStr = vSQLStr & " VALUES ("
            vSQLStr = vSQLStr & mparGloNroSequencial & ","
            ' Both text values go through oLib.CR_fCheckTexto before being placed between single
            ' quotes, while the sequence number is written unquoted.
            vSQLStr = vSQLStr & "'" & oLib.CR_fCheckTexto(mparGloNomeParametro) & "',"
            vSQLStr = vSQLStr & "'" & oLib.CR_fCheckTexto(mparGloConteudoParam) & "')"
        Else
            vSQLStr = "UPDATE PARAMETRO_ESOCIAL_GLOBAL SET "
            vSQLStr = vSQLStr & "parGloNomeParametro ='" & oLib.CR_fCheckTexto(mparGloNomeParametro) & "',"
            vSQLStr = vSQLStr & "parGloConteudoParam ='" & oLib.CR_fCheckTexto(mparGloConteudoParam) & "'"
            vSQLStr = vSQLStr & " WHERE "
            vSQLStr = vSQLStr & " parGloNroSequencial = " & mparGloNroSequencial
        End If

        ' Retorno 0 is set only after the write returns without raising an error.
        mvarCn.Execute(vSQLStr, , ExecuteOptionEnum.adOptionUnspecified)

        mvarRetorno = 0

SaidaSub:
        If Not mDset Is Nothing Then mDset.Close()
        mDset = Nothing

        Exit Sub
TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")

        mvarRetorno = 2
        ' Resuming at SaidaSub makes the error path close the lookup recordset as well.
        Resume SaidaSub

    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the three fields, turning NULL into 0 or an empty
    ''' string and trimming the text columns. It is shared by MontaSet and LeProximo and sets
    ''' Retorno to 0 when all three are copied.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo TrataErro
        'Inicializa Retorno
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If


        If IsDBNull(mvarDset.Fields("parGloNroSequencial").Value) Then
            mparGloNroSequencial = 0
        Else
            mparGloNroSequencial = mvarDset.Fields("parGloNroSequencial").Value
        End If

        If IsDBNull(mvarDset.Fields("parGloNomeParametro").Value) Then
            mparGloNomeParametro = ""
        Else
            mparGloNomeParametro = Trim(mvarDset.Fields("parGloNomeParametro").Value)
        End If

        If IsDBNull(mvarDset.Fields("parGloConteudoParam").Value) Then
            mparGloConteudoParam = ""
        Else
            mparGloConteudoParam = Trim(mvarDset.Fields("parGloConteudoParam").Value)
        End If

        mvarRetorno = 0

        Exit Sub

TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")

        mvarRetorno = 2

        Exit Sub
    End Sub

    ''' <summary>
    ''' Deletes by GloNroSequencial alone; a sequence number that matches no row still ends with
    ''' Retorno 0.
    ''' </summary>
    Public Sub Exclui()
        Dim vSQLStr As String
        vSQLStr = ""

        On Error GoTo TrataErro

        vSQLStr = "DELETE FROM PARAMETRO_ESOCIAL_GLOBAL "
        vSQLStr = vSQLStr & " WHERE parGloNroSequencial = " & mparGloNroSequencial

        mvarCn.Execute(vSQLStr, , ExecuteOptionEnum.adOptionUnspecified)

        mvarRetorno = 0

        Exit Sub
TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")

        mvarRetorno = 2

        Exit Sub

    End Sub


    ''' <summary>
    ''' Advances the cursor opened by MontaSet and loads the new row. Reaching the end, or calling
    ''' this before MontaSet, gives Retorno 1. Errors are skipped here, so a failing MoveNext falls
    ''' through to the EOF test.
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
        mvarCn = Nothing
        mvarDset = Nothing
        mparGloNomeParametro = ""
        mparGloConteudoParam = ""
    End Sub

    ''' <summary>
    ''' Closes any open recordset, with errors ignored so that disposal itself does not raise.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub

#Region " IDisposable Support "
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Disposal runs Class_Terminate_VB6 through the overload below, which closes the open
    ''' recordset.
    ''' </summary>
    Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
