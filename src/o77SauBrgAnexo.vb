Option Strict Off
Option Explicit On

Imports ADODB
Friend Class o77SauBrgAnexo
    Implements System.IDisposable
    Const ctObj As String = "o77SauBrgAnexo"

    ''' <summary>
    ''' Set by BuscaChave when its lookup finds a row for the current seven key values; Salva reads
    ''' it to choose between INSERT and UPDATE.
    ''' </summary>
    Private mChaveExiste As Boolean
    ''' <summary>
    ''' True only after a BuscaChave lookup has actually run; Salva refuses to write while this is
    ''' False, so BuscaChave must be called first.
    ''' </summary>
    Private mBuscaChave As Boolean
    Private mCnx As ADODB.Connection
    Private mDset As ADODB.Recordset
    ''' <summary>
    ''' Result of the last MontaSet, Salva, Exclui, sMoveDados or LeProximo call: 0 means success, 1
    ''' means no row or end of rows, 2 means an error that has already been reported through oErr.
    ''' </summary>
    Private mRetorno As Short

    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' Starts at -1 in Class_Initialize_VB6; MontaSet and BuscaChave stop with error 1020 until
    ''' BDClasse assigns another value.
    ''' </summary>
    Private mTipoBanco As Short
    Private mCodEmpresa As String
    Private mNroFilial As Short
    Private mCodBrigada As String
    ''' <summary>
    ''' Held as Object because sMoveDados may store either the column value or an empty string when
    ''' the column is DBNull.
    ''' </summary>
    Private mDataReuniao As Object
    Private mNroReuSimu As Short
    Private mTelaOrigem As String
    Private mSequencial As Short
    Private mNomeArquivo As String
    Private mExtArquivo As String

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

    Public Property DataReuniao() As Object
        Get
            DataReuniao = mDataReuniao
        End Get
        Set(ByVal Value As Object)
            mDataReuniao = Value
        End Set
    End Property

    Public Property NroReuSimu() As Short
        Get
            NroReuSimu = mNroReuSimu
        End Get
        Set(ByVal Value As Short)
            mNroReuSimu = Value
        End Set
    End Property

    Public Property TelaOrigem() As String
        Get
            TelaOrigem = mTelaOrigem
        End Get
        Set(ByVal Value As String)
            mTelaOrigem = Value
        End Set
    End Property

    Public Property Sequencial() As Short
        Get
            Sequencial = mSequencial
        End Get
        Set(ByVal Value As Short)
            mSequencial = Value
        End Set
    End Property

    Public Property NomeArquivo() As String
        Get
            NomeArquivo = mNomeArquivo
        End Get
        Set(ByVal Value As String)
            mNomeArquivo = Value
        End Set
    End Property

    Public Property ExtArquivo() As String
        Get
            ExtArquivo = mExtArquivo
        End Get
        Set(ByVal Value As String)
            mExtArquivo = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores the caller's connection object; the class runs every statement on it but never opens
    ''' or closes it.
    ''' </summary>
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


    Public WriteOnly Property BDClasse() As Short
        Set(rhs As Short)
            mTipoBanco = rhs
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(rhs As Short)
            mOrdemSet = rhs
        End Set
    End Property

    ''' <summary>
    ''' Loads the row whose seven key columns match the current properties and copies its values
    ''' back into the properties. Retorno ends at 0 when a row was loaded, 1 when none matched, and
    ''' 2 on a missing connection, unset BDClasse, translation failure or runtime error.
    ''' </summary>
    Public Sub MontaSet()
        On Error GoTo ErrorHandler
        Dim SQL As String
        Dim mvarRetorno As Short
        SQL = ""
        If (mCnx Is Nothing) Then
            mvarRetorno = oErr.CR_ExibeErros(1002, "", vbCritical, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        If mTipoBanco = -1 Then
            mvarRetorno = oErr.CR_ExibeErros(1020, "", vbCritical, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        ' Any recordset from an earlier call is closed before it is replaced, so calling MontaSet
        ' again does not leave a cursor open.
        If Not mDset Is Nothing Then
            If (mDset.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then mDset.Close()
        End If
        mDset = Nothing
        mDset = New ADODB.Recordset
        ' The query text uses $[, % and @ markers in front of values; oSQL.CR_Traduz turns it into
        ' CR_SQLGerado, and only that translated text is executed.
        SQL = "SELECT" & " * " & "FROM SAU_BRGDI_ANEXO"
        SQL = SQL & " WHERE "
        SQL = SQL & " CodEmpresa =$[" & mCodEmpresa & "]"
        SQL = SQL & " AND NroFilial = %" & CStr(mNroFilial)
        SQL = SQL & " AND CodBrigada =$[" & mCodBrigada & "]"
        SQL = SQL & " AND DataReuniao = @" & mDataReuniao
        SQL = SQL & " AND NroReuSimu = %" & CStr(mNroReuSimu)
        SQL = SQL & " AND TelaOrigem =$[" & mTelaOrigem & "]"
        SQL = SQL & " AND Sequencial = %" & CStr(mSequencial)

        With oSQL
            If .CR_Traduz(SQL, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                mvarRetorno = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        ' The recordset stays open in mDset after a hit, so LeProximo can step through any further
        ' matching rows.
        If mDset.EOF Then
            mRetorno = 1
        Else
            sMoveDados()
        End If
        Exit Sub
ErrorHandler:
        mvarRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MontaSet", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Checks whether a row with the current seven key values exists and records the answer in
    ''' mChaveExiste for Salva. A temporary recordset is used, so an open cursor from MontaSet is
    ''' left alone.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo ErrorHandler
        Dim SQL As String
        Dim mvarDSet As ADODB.Recordset
        Dim mvarRetorno As Short

        mBuscaChave = False
        BuscaChave = False
        SQL = ""
        If (mCnx Is Nothing) Then
            mvarRetorno = oErr.CR_ExibeErros(1002, "", vbCritical, "Método: BuscaChave", 1)
            Exit Function
        End If
        If mTipoBanco = -1 Then
            mvarRetorno = oErr.CR_ExibeErros(1020, "", vbCritical, "Método: BuscaChave", 1)
            Exit Function
        End If
        SQL = "SELECT" & " * " & "FROM SAU_BRGDI_ANEXO"
        SQL = SQL & " WHERE "
        SQL = SQL & " CodEmpresa =$[" & mCodEmpresa & "]"
        SQL = SQL & " AND NroFilial = %" & CStr(mNroFilial)
        SQL = SQL & " AND CodBrigada =$[" & mCodBrigada & "]"
        SQL = SQL & " AND DataReuniao = @" & mDataReuniao
        SQL = SQL & " AND NroReuSimu = %" & CStr(mNroReuSimu)
        SQL = SQL & " AND TelaOrigem =$[" & mTelaOrigem & "]"
        SQL = SQL & " AND Sequencial = %" & CStr(mSequencial)

        With oSQL
            If .CR_Traduz(SQL, False) Then
                mvarDSet = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                mvarRetorno = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: BuscaChave", 0)
                ' A translation failure skips the line that sets mBuscaChave to True, so Salva
                ' will still refuse to write afterwards.
                GoTo Final
            End If
        End With
        If mvarDSet.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        mBuscaChave = True
' Reached on success, on translation failure and, through Resume Final, from the error handler, so
' the temporary recordset is closed on every path.
Final:
        If Not mvarDSet Is Nothing Then
            If (mvarDSet.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then mvarDSet.Close()
        End If
        mvarDSet = Nothing
        Exit Function
ErrorHandler:
        mvarRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume Final
    End Function

    ''' <summary>
    ''' Writes the record. pModo 1 asks for an insert and any other value asks for an update, and
    ''' the request must agree with the last BuscaChave result. For example, if the lookup found no
    ''' row, Salva(1) builds an INSERT, while Salva(0) reports error 45 and sets Retorno to 2.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo ErrorHandler
        Dim SQL As String
        Dim mvarDSet As Recordset 'ADODB.Recordset
        Dim mvarModo As Short
        Dim mvarRetorno As Short
        SQL = ""
        If Not mBuscaChave Then
            mvarRetorno = oErr.CR_ExibeErros(1024, "", vbCritical, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If
        If Not mChaveExiste Then
            If pModo = 1 Then
                mvarModo = 1
            Else
                mvarRetorno = oErr.CR_ExibeErros(45, "", vbCritical, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        Else
            ' The key already exists, so an insert request is refused with error 15 rather than
            ' trying to add a duplicate key.
            If pModo = 1 Then
                mvarRetorno = oErr.CR_ExibeErros(15, "", vbCritical, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                mvarModo = 0
            End If
        End If

' The error handler can jump back to this label, which rebuilds the statement from the current
' field values and runs it again.
MontaSQL:
        If mvarModo = 1 Then
            SQL = "INSERT INTO SAU_BRGDI_ANEXO("
            SQL = SQL & "CodEmpresa,"
            SQL = SQL & "NroFilial,"
            SQL = SQL & "CodBrigada,"
            SQL = SQL & "DataReuniao,"
            SQL = SQL & "NroReuSimu,"
            SQL = SQL & "TelaOrigem,"
            SQL = SQL & "Sequencial,"
            SQL = SQL & "NomeArquivo,"
            SQL = SQL & "ExtArquivo)"
            SQL = SQL & " VALUES ("
            SQL = SQL & "$[" & mCodEmpresa & "],"
            SQL = SQL & "%" & CStr(mNroFilial) & ","
            SQL = SQL & "$[" & mCodBrigada & "],"
            ' An empty or blank date is written as NULL here. The WHERE clauses in the other
            ' statements always add the date after the @ marker.
            If Trim(mDataReuniao) = "" Then
                SQL = SQL & "NULL,"
            Else
                SQL = SQL & "@" & mDataReuniao & ","
            End If
            SQL = SQL & "%" & CStr(mNroReuSimu) & ","
            SQL = SQL & "$[" & mTelaOrigem & "],"
            SQL = SQL & "%" & CStr(mSequencial) & ","
            SQL = SQL & "$[" & mNomeArquivo & "],"
            SQL = SQL & "$[" & mExtArquivo & "])"
        Else
            ' Only NomeArquivo and ExtArquivo are changed; the seven key columns serve only to
            ' find the row.
            SQL = "UPDATE SAU_BRGDI_ANEXO" & " SET "
            SQL = SQL & "NomeArquivo =$[" & mNomeArquivo & "],"
            SQL = SQL & "ExtArquivo =$[" & mExtArquivo & "]"
            SQL = SQL & " WHERE "
            SQL = SQL & " CodEmpresa =$[" & mCodEmpresa & "]"
            SQL = SQL & " AND NroFilial = %" & CStr(mNroFilial)
            SQL = SQL & " AND CodBrigada =$[" & mCodBrigada & "]"
            SQL = SQL & " AND DataReuniao = @" & mDataReuniao
            SQL = SQL & " AND NroReuSimu = %" & CStr(mNroReuSimu)
            SQL = SQL & " AND TelaOrigem =$[" & mTelaOrigem & "]"
            SQL = SQL & " AND Sequencial = %" & CStr(mSequencial)
        End If

        With oSQL
            If .CR_Traduz(SQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                mvarRetorno = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        mRetorno = 0
Final:
        Exit Sub
ErrorHandler:
        mvarRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Salva", 0)
        ' When CR_ExibeErros returns 4 the statement is rebuilt and run again from MontaSQL. Any
        ' other return sets Retorno to 2 and leaves the method.
        Select Case mvarRetorno
            Case 4
                Resume MontaSQL
            Case Else
                mRetorno = 2
                Resume Final
        End Select
    End Sub

    ''' <summary>
    ''' Copies the current row of mDset into the property fields, replacing DBNull with "" for text
    ''' and the date, and with 0 for numbers. This overwrites the key values the caller had set with
    ''' the values read from the database.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo ErrorHandler
        Dim mvarRetorno As Short
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        ' Guards against being called past the last row. Both MontaSet and LeProximo check EOF
        ' before calling, but this keeps the method safe to call on its own.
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
            mNroFilial = mDset.Fields("NroFilial").Value
        End If
        If IsDBNull(mDset.Fields("CodBrigada").Value) Then
            mCodBrigada = ""
        Else
            mCodBrigada = mDset.Fields("CodBrigada").Value
        End If
        If IsDBNull(mDset.Fields("DataReuniao").Value) Then
            mDataReuniao = ""
        Else
            mDataReuniao = mDset.Fields("DataReuniao").Value
        End If
        If IsDBNull(mDset.Fields("NroReuSimu").Value) Then
            mNroReuSimu = 0
        Else
            mNroReuSimu = mDset.Fields("NroReuSimu").Value
        End If
        If IsDBNull(mDset.Fields("TelaOrigem").Value) Then
            mTelaOrigem = ""
        Else
            mTelaOrigem = mDset.Fields("TelaOrigem").Value
        End If
        If IsDBNull(mDset.Fields("Sequencial").Value) Then
            mSequencial = 0
        Else
            mSequencial = mDset.Fields("Sequencial").Value
        End If
        If IsDBNull(mDset.Fields("NomeArquivo").Value) Then
            mNomeArquivo = ""
        Else
            mNomeArquivo = mDset.Fields("NomeArquivo").Value
        End If
        If IsDBNull(mDset.Fields("ExtArquivo").Value) Then
            mExtArquivo = ""
        Else
            mExtArquivo = mDset.Fields("ExtArquivo").Value
        End If
        mRetorno = 0
        Exit Sub
ErrorHandler:
        mvarRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MoveDados", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes every row matching the seven key values. Unlike Salva, it needs no earlier
    ''' BuscaChave call and does not check the connection or BDClasse first.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo ErrorHandler
        Dim SQL As String
        Dim mvarRetorno As Short
        SQL = "DELETE" & " FROM SAU_BRGDI_ANEXO"
        SQL = SQL & " WHERE "
        SQL = SQL & " CodEmpresa =$[" & mCodEmpresa & "]"
        SQL = SQL & " AND NroFilial = %" & CStr(mNroFilial)
        SQL = SQL & " AND CodBrigada =$[" & mCodBrigada & "]"
        SQL = SQL & " AND DataReuniao = @" & mDataReuniao
        SQL = SQL & " AND NroReuSimu = %" & CStr(mNroReuSimu)
        SQL = SQL & " AND TelaOrigem =$[" & mTelaOrigem & "]"
        SQL = SQL & " AND Sequencial = %" & CStr(mSequencial)

        With oSQL
            If .CR_Traduz(SQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                mvarRetorno = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        mRetorno = 0
        Exit Sub
ErrorHandler:
        mvarRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Exclui", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Moves to the next row of the recordset opened by MontaSet. With On Error Resume Next, a
    ''' failure here is skipped without being reported, so Retorno keeps whatever value an earlier
    ''' step left.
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

    ''' <summary>
    ''' Called by New. The empty strings and the -1 database type give the checks in MontaSet and
    ''' BuscaChave known starting values.
    ''' </summary>
    Private Sub Class_Initialize_VB6()
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        mTipoBanco = -1
        mCodEmpresa = ""
        mCodBrigada = ""
        mTelaOrigem = ""
        mNomeArquivo = ""
        mExtArquivo = ""
    End Sub

    ''' <summary>
    ''' Closes the recordset if it is open and drops both references; the connection itself is not
    ''' closed, because it belongs to the caller.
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
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The clean-up runs whatever the value of disposing.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
