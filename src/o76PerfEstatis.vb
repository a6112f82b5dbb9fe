' Maintains rows of SAU_PERFIL_ESTATISTICO, identified by six key properties (CodEmpresa,
' NroFilial, CodArea, CodLotacao, TipoCampo, NroSequencia) and carrying Descricao, Quantidade and
' Percentual. Every statement is built as text with a marker character before each value and
' passed to CR77Lib.oSQL.CR_Traduz; only the CR_SQLGerado it yields is run on the connection set
' through BDConexao. MontaSet looks up the row matching the current key and copies it into the
' properties, and LeProximo advances through that result. BuscaChave only tests whether the row
' exists, Salva inserts or updates, and Exclui deletes. Outcomes go to Retorno, with errors shown
' through CR77Lib.oErr.CR_ExibeErros.
Option Strict Off
Option Explicit On

Imports ADODB

Friend Class o76PerfEstatis
    Implements System.IDisposable

    Private Const ctObj As String = "o76PerfEstatis"

    ''' <summary>
    ''' Set by BuscaChave: True when the last completed lookup found a row.
    ''' </summary>
    Private mChaveExiste As Boolean = False
    ''' <summary>
    ''' True only when the last BuscaChave ran its query to the end, whether or not a row was found.
    ''' </summary>
    Private mBuscaChave As Boolean = False

    Private mCnx As ADODB.Connection = Nothing
    Private mDset As ADODB.Recordset = Nothing

    ''' <summary>
    ''' 0 on success, 1 when there is no matching or further row, 2 on error.
    ''' </summary>
    Private mRetorno As Short
    ''' <summary>
    ''' When True, Exclui filters on CodEmpresa alone. Assigning BDConexao turns it on, so TotalSet
    ''' must be set False afterwards to delete a single row.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short

    ''' <summary>
    ''' -1 means BDClasse was never assigned; MontaSet and BuscaChave refuse to run with error 1020
    ''' while it stays -1.
    ''' </summary>
    Private mTipoBanco As Short = -1

    'variaveis que guardam o nome do campo
    Private mCodEmpresa As String = ""
    Private mNroFilial As Short
    Private mCodArea As String = ""
    Private mCodLotacao As String = ""
    Private mTipoCampo As Short
    Private mNroSequencia As Short
    Private mDescricao As String = ""
    Private mQuantidade As Integer
    Private mPercentual As Double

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

    Public Property CodArea() As String
        Get
            CodArea = mCodArea
        End Get
        Set(ByVal Value As String)
            mCodArea = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mCodLotacao
        End Get
        Set(ByVal Value As String)
            mCodLotacao = Value
        End Set
    End Property

    Public Property TipoCampo() As Short
        Get
            TipoCampo = mTipoCampo
        End Get
        Set(ByVal Value As Short)
            mTipoCampo = Value
        End Set
    End Property

    Public Property NroSequencia() As Short
        Get
            NroSequencia = mNroSequencia
        End Get
        Set(ByVal Value As Short)
            mNroSequencia = Value
        End Set
    End Property

    Public Property Descricao() As String
        Get
            Descricao = mDescricao
        End Get
        Set(ByVal Value As String)
            mDescricao = Value
        End Set
    End Property

    Public Property Quantidade() As Integer
        Get
            Quantidade = mQuantidade
        End Get
        Set(ByVal Value As Integer)
            mQuantidade = Value
        End Set
    End Property

    Public Property Percentual() As Double
        Get
            Percentual = mPercentual
        End Get
        Set(ByVal Value As Double)
            mPercentual = Value
        End Set
    End Property

    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnx = New ADODB.Connection
            mCnx = Value
            mTotalSet = True 'sempre que trocar a conexao tb o conjunto de dados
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
    ''' Both guards run before any query: without a connection the error is 1002, without BDClasse
    ''' it is 1020, and either one leaves Retorno at 2.
    ''' </summary>
    Public Sub MontaSet()
        On Error GoTo TrataErro
        Dim vSql As String
        vSql = ""

        If mCnx Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, _
            "", 16, "Método: MontaSet", 1)

            mRetorno = 2

            Exit Sub
        End If

        If mTipoBanco = -1 Then
            CR77Lib.oErr.CR_ExibeErros(1020, _
            "", 16, "Método: MontaSet", 1)

            mRetorno = 2

            Exit Sub
        End If

        ' Any earlier recordset is closed and dropped, so LeProximo always continues from this query.
        If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
        mDset = Nothing
        mDset = New ADODB.Recordset

        vSql = "SELECT * FROM SAU_PERFIL_ESTATISTICO"

        vSql = vSql & " WHERE "
        ' Text values are wrapped in brackets after one marker character, and numeric values
        ' follow a different marker. CR_Traduz receives this form and produces the statement that
        ' is actually run.
        vSql = vSql & " CodEmpresa =" & Chr(36) & "[" & mCodEmpresa & "]"
        vSql = vSql & " AND NroFilial = " & Chr(37) & mNroFilial
        vSql = vSql & " AND CodArea =" & Chr(36) & "[" & mCodArea & "]"
        vSql = vSql & " AND CodLotacao =" & Chr(36) & "[" & mCodLotacao & "]"
        vSql = vSql & " AND TipoCampo = " & Chr(37) & mTipoCampo
        vSql = vSql & " AND NroSequencia = " & Chr(37) & mNroSequencia

        With CR77Lib.oSQL
            If .CR_Traduz(vSql, False) Then
                ' The result replaces the empty recordset created above, so mDset is whatever
                ' Execute returns.
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, _
                16, "Método: MontaSet", 0)

                mRetorno = 2

                Exit Sub
            End If
        End With

        ' An empty result leaves the properties holding the key that was searched, with Retorno 1
        ' and nothing copied.
        If mDset.EOF Then
            mRetorno = 1

            Exit Sub
        End If

        ' The matched row is copied over every property, key fields included, and sMoveDados sets
        ' Retorno to 0.
        Call sMoveDados()

        Exit Sub
TrataErro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, _
        16, "Método: MontaSet", 0)

        mRetorno = 2

        Exit Sub
    End Sub

    ''' <summary>
    ''' Reports whether a row exists for the current key without copying any column; the properties
    ''' and mDset are left untouched.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo TrataErro

        Dim vSql As String
        Dim rst As ADODB.Recordset
        vSql = ""
        mBuscaChave = False

        BuscaChave = False

        ' BuscaChave reports guard failures only through the message and a False result; Retorno
        ' is not changed.
        If mCnx Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, _
            "", 16, "Método: BuscaChave", 1)

            Exit Function
        End If

        If mTipoBanco = -1 Then
            CR77Lib.oErr.CR_ExibeErros(1020, _
            "", 16, "Método: BuscaChave", 1)

            Exit Function
        End If

        vSql = "SELECT * FROM SAU_PERFIL_ESTATISTICO"

        vSql = vSql & " WHERE "
        vSql = vSql & " CodEmpresa =" & Chr(36) & "[" & mCodEmpresa & "]"
        vSql = vSql & " AND NroFilial = " & Chr(37) & mNroFilial
        vSql = vSql & " AND CodArea =" & Chr(36) & "[" & mCodArea & "]"
        vSql = vSql & " AND CodLotacao =" & Chr(36) & "[" & mCodLotacao & "]"
        vSql = vSql & " AND TipoCampo = " & Chr(37) & mTipoCampo
        vSql = vSql & " AND NroSequencia = " & Chr(37) & mNroSequencia

        With CR77Lib.oSQL
            If .CR_Traduz(vSql, False) Then
                rst = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, _
                16, "Método: BuscaChave", 0)

                ' A translation failure skips setting the flags, so mBuscaChave stays False as set
                ' at the start.
                GoTo TrataSaida
            End If
        End With

        If rst.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        mBuscaChave = True

TrataSaida:
        rst = Nothing
        Exit Function
TrataErro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, _
        16, "Método: BuscaChave", 0)

        mBuscaChave = False
        BuscaChave = False

        ' Resuming at TrataSaida clears the error state and releases rst before the False result
        ' is returned.
        Resume TrataSaida
    End Function

    ''' <summary>
    ''' pModo 1 asks for an insert and needs the key to be absent; any other value asks for an
    ''' update and needs the key to exist. For example, pModo 1 on a key already stored shows
    ''' message 15 and leaves Retorno at 2, while pModo 0 on a missing key shows message 45. Unlike
    ''' MontaSet, Salva makes no check for a missing connection or BDClasse, and such a failure
    ''' reaches TrataErro.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo TrataErro

        Dim vSql As String
        Dim vModoSalva As Short
        Dim rst As ADODB.Recordset = Nothing

        vSql = "SELECT * FROM SAU_PERFIL_ESTATISTICO"

        vSql = vSql & " WHERE "
        vSql = vSql & " CodEmpresa =" & Chr(36) & "[" & mCodEmpresa & "]"
        vSql = vSql & " AND NroFilial = " & Chr(37) & mNroFilial
        vSql = vSql & " AND CodArea =" & Chr(36) & "[" & mCodArea & "]"
        vSql = vSql & " AND CodLotacao =" & Chr(36) & "[" & mCodLotacao & "]"
        vSql = vSql & " AND TipoCampo = " & Chr(37) & mTipoCampo
        vSql = vSql & " AND NroSequencia = " & Chr(37) & mNroSequencia

        With CR77Lib.oSQL
            If .CR_Traduz(vSql, False) Then
                rst = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, _
                16, "Método: Salva", 0)

                mRetorno = 2

                Exit Sub
            End If
        End With

        If rst.EOF Then

            If pModo = 1 Then
                vModoSalva = 1
            Else
                CR77Lib.oErr.CR_ExibeErros(45, _
                "", 16, "Método: Salva", 1)

                mRetorno = 2

                GoTo TrataSaida
            End If
        Else
            If pModo = 1 Then
                CR77Lib.oErr.CR_ExibeErros(15, _
                "", 16, "Método: Salva", 1)

                mRetorno = 2

                GoTo TrataSaida
            End If

            vModoSalva = 0
        End If

' This is the target of a retry from TrataErro, so the statement is rebuilt from the current
' property values each time.
TrataGravacao:
        If vModoSalva = 1 Then
            vSql = "INSERT INTO SAU_PERFIL_ESTATISTICO("
            vSql = vSql & "CodEmpresa,"
            vSql = vSql & "NroFilial,"
            vSql = vSql & "CodArea,"
            vSql = vSql & "CodLotacao,"
            vSql = vSql & "TipoCampo,"
            vSql = vSql & "NroSequencia,"
            vSql = vSql & "Descricao,"
            vSql = vSql & "Quantidade,"
            vSql = vSql & "Percentual)"
            vSql = vSql & " VALUES ("
            vSql = vSql & Chr(36) & "[" & mCodEmpresa & "],"
            vSql = vSql & Chr(37) & mNroFilial & ","
            vSql = vSql & Chr(36) & "[" & mCodArea & "],"
            vSql = vSql & Chr(36) & "[" & mCodLotacao & "],"
            vSql = vSql & Chr(37) & mTipoCampo & ","
            vSql = vSql & Chr(37) & mNroSequencia & ","
            vSql = vSql & Chr(36) & "[" & mDescricao & "],"
            vSql = vSql & Chr(37) & mQuantidade & ","
            ' Percentual is concatenated with its own marker, distinct from the one used for the
            ' integer fields.
            vSql = vSql & Chr(35) & mPercentual & ")"
        Else
            ' An update touches only the three data columns; the WHERE clause uses the same key
            ' the lookup found.
            vSql = "UPDATE SAU_PERFIL_ESTATISTICO SET"
            vSql = vSql & " Descricao =" & Chr(36) & "[" & mDescricao & "],"
            vSql = vSql & " Quantidade = " & Chr(37) & mQuantidade & ","
            vSql = vSql & " Percentual = " & Chr(35) & mPercentual

            vSql = vSql & " WHERE "
            vSql = vSql & " CodEmpresa =" & Chr(36) & "[" & mCodEmpresa & "]"
            vSql = vSql & " AND NroFilial = " & Chr(37) & mNroFilial
            vSql = vSql & " AND CodArea =" & Chr(36) & "[" & mCodArea & "]"
            vSql = vSql & " AND CodLotacao =" & Chr(36) & "[" & mCodLotacao & "]"
            vSql = vSql & " AND TipoCampo = " & Chr(37) & mTipoCampo
            vSql = vSql & " AND NroSequencia = " & Chr(37) & mNroSequencia
        End If

        With CR77Lib.oSQL
            If .CR_Traduz(vSql, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, _
                16, "Método: Salva", 0)

                mRetorno = 2

                GoTo TrataSaida
            End If
        End With

        ' Retorno 0 is set only after the translated write ran without raising an error.
        mRetorno = 0

TrataSaida:
        ' Every exit that follows a successful lookup passes here, so the open lookup recordset is
        ' closed before leaving.
        If Not rst Is Nothing AndAlso rst.State = ADODB.ObjectStateEnum.adStateOpen Then rst.Close()
        rst = Nothing
        Exit Sub
TrataErro:
        Select Case CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, _
        16, "Método: Salva", 0)
            ' When the user chooses to retry from the error dialog, a failed lookup runs again;
            ' otherwise the same insert or update is built again and run again.
            Case vbRetry
                ' rst is still Nothing only when the lookup query itself failed, which is how the
                ' two retry cases are told apart.
                If rst Is Nothing Then Resume
                Resume TrataGravacao

            Case Else
                mRetorno = 2

                Resume TrataSaida
        End Select
    End Sub

    ''' <summary>
    ''' Copies the current row of mDset into every property. Retorno is 1 when there is no current
    ''' row, 0 after a full copy, and 2 if any column fails to convert.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo TrataErro

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        ' Each column is tested for DBNull before assignment, so a Null becomes an empty string or
        ' zero instead of failing the conversion into the typed field.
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

        If IsDBNull(mDset.Fields("CodArea").Value) Then
            mCodArea = ""
        Else
            mCodArea = mDset.Fields("CodArea").Value
        End If

        If IsDBNull(mDset.Fields("CodLotacao").Value) Then
            mCodLotacao = ""
        Else
            mCodLotacao = mDset.Fields("CodLotacao").Value
        End If

        If IsDBNull(mDset.Fields("TipoCampo").Value) Then
            mTipoCampo = 0
        Else
            mTipoCampo = mDset.Fields("TipoCampo").Value
        End If

        If IsDBNull(mDset.Fields("NroSequencia").Value) Then
            mNroSequencia = 0
        Else
            mNroSequencia = mDset.Fields("NroSequencia").Value
        End If

        If IsDBNull(mDset.Fields("Descricao").Value) Then
            mDescricao = ""
        Else
            mDescricao = mDset.Fields("Descricao").Value
        End If

        If IsDBNull(mDset.Fields("Quantidade").Value) Then
            mQuantidade = 0
        Else
            mQuantidade = mDset.Fields("Quantidade").Value
        End If

        If IsDBNull(mDset.Fields("Percentual").Value) Then
            mPercentual = 0
        Else
            ' Percentual alone goes through CR_fFormataValor before being stored as a Double.
            mPercentual = CR77Lib.oLib.CR_fFormataValor(mDset.Fields("Percentual").Value)
        End If

        mRetorno = 0
        Exit Sub
TrataErro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, _
        16, "Método: MoveDados", 0)

        mRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' With TotalSet True, only the CodEmpresa condition is written, so every row of that company
    ''' is deleted. For example, right after BDConexao is assigned, Exclui removes the whole
    ''' company's profile rather than one row.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo TrataErro

        Dim vSql As String
        vSql = "DELETE FROM SAU_PERFIL_ESTATISTICO"
        vSql = vSql & " WHERE "
        vSql = vSql & " CodEmpresa =" & Chr(36) & "[" & mCodEmpresa & "]"

        If Not mTotalSet Then
            vSql = vSql & " AND NroFilial = " & Chr(37) & mNroFilial
            vSql = vSql & " AND CodArea =" & Chr(36) & "[" & mCodArea & "]"
            vSql = vSql & " AND CodLotacao =" & Chr(36) & "[" & mCodLotacao & "]"
            vSql = vSql & " AND TipoCampo = " & Chr(37) & mTipoCampo
            vSql = vSql & " AND NroSequencia = " & Chr(37) & mNroSequencia
        End If

        With CR77Lib.oSQL
            If .CR_Traduz(vSql, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, _
                16, "Método: Exclui", 0)

                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0
        Exit Sub
' Any database error, including a missing connection, ends here with the message shown and Retorno
' 2.
TrataErro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, _
        16, "Método: Exclui", 0)

        mRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Must follow a MontaSet that returned 0, which already copied the first row; this is why the
    ''' move comes before the read.
    ''' </summary>
    Public Sub LeProximo()
        ' Errors are skipped rather than reported: if MoveNext fails once the end is passed, the
        ' EOF test still returns 1.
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

        Exit Sub
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Both references are dropped without calling Close on either object.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        mDset = Nothing
        mCnx = Nothing
    End Sub

#Region "Dispose"

    Sub New()
        Class_Initialize_VB6()
    End Sub


    ' Esta rotina é chamada para liberar os recursos não serão usados.
    '    Porém será garantido o Dispose caso ele não seja chamado explicitamente
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is not read; cleanup is the same either way.
        Class_Terminate_VB6()
    End Sub

#Region " IDisposable Support "

    ' Visual Basic adicionou este código para permitir a detecção correta da chamada de Dispose.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region
#End Region

End Class
