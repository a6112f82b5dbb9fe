Option Strict Off
Option Explicit On
Imports ADODB
Friend Class o77HstCondDifer
	Implements System.IDisposable
	
	'277----------------------------------------------------------------------
	'Class/Objeto: o77HstCondDifer
	'       Banco: SQLServer
	'  Alteração : 99/99/9999
	'-----------------------------------------------------------------------
	'

	Private Const ctObj As String = "o77HstCondDifer"
	'Atributos
	Private mChaveExiste As Boolean = False
	''' <summary>
	''' Both flags are set by BuscaChave: mBuscaChave records that a key lookup finished and
	''' mChaveExiste records whether it found a row. Salva refuses to run until mBuscaChave is True,
	''' then uses mChaveExiste to choose between insert and update.
	''' </summary>
	Private mBuscaChave As Boolean = False

	''' <summary>
	''' Connection used by every statement. MontaSet and BuscaChave check it for Nothing; Salva and
	''' Exclui call Execute on it without that check.
	''' </summary>
	Private mCnx As ADODB.Connection = Nothing
	''' <summary>
	''' Result set opened by MontaSet and advanced by LeProximo. It stays open between calls so the
	''' caller can step through rows, and it is closed by the next MontaSet or by Dispose.
	''' </summary>
	Private mDset As ADODB.Recordset = Nothing

	''' <summary>
	''' Status after MontaSet, LeProximo, Salva and Exclui: 0 when data was loaded or the statement
	''' ran, 1 when there are no more rows, 2 on an error. BuscaChave reports through its return
	''' value and leaves this field untouched.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' When True, MontaSet selects every row of the person instead of one exact key. Assigning
	''' BDConexao turns it on, so TotalSet = False must be assigned after the connection to get the
	''' single-key query.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' -1 means BDClasse was never assigned, and MontaSet and BuscaChave stop with error 1020 in
	''' that case. No other value is examined in this class.
	''' </summary>
	Private mTipoBanco As Short = -1

	''' <summary>
	''' Together with DataInicio and TpCondicao, this forms the key used in the WHERE clause of
	''' MontaSet, BuscaChave, the update in Salva, and Exclui.
	''' </summary>
	Private mhcdCodPessoa As Integer 'Local copy
	''' <summary>
	''' Object, so it can carry either a date read from the row or the "" that sMoveDados stores for
	''' a NULL column; Salva writes a blank value as SQL NULL.
	''' </summary>
	Private mhcdDataInicio As Object 'Local copy
	Private mhcdTpCondicao As Short 'Local copy
	''' <summary>
	''' Same convention as DataInicio: a date, or "" after loading a NULL column.
	''' </summary>
	Private mhcdDataTermino As Object 'Local copy
	Private mhcdCodEmpresa As String = "" 'Local copy
	Private mhcdNroFilial As Short 'Local copy
	Private mhcdNroMatrExterno As Integer 'Local copy
	Private mhcdNroRegistro As Integer 'Local copy
	Private mhcdReserva As String = "" 'Local copy
    '
    '  Propriedades
    '
    Public Property CodPessoa() As Integer
        Get
            '
            CodPessoa = mhcdCodPessoa
            '
        End Get
        Set(ByVal Value As Integer)
            '
            mhcdCodPessoa = Value
            '
        End Set
    End Property

    Public Property DataInicio() As Object
        Get
            '
            DataInicio = mhcdDataInicio
            '
        End Get
        Set(ByVal Value As Object)
            '
            mhcdDataInicio = Value
            '
        End Set
    End Property

    Public Property TpCondicao() As Short
        Get
            '
            TpCondicao = mhcdTpCondicao
            '
        End Get
        Set(ByVal Value As Short)
            '
            mhcdTpCondicao = Value
            '
        End Set
    End Property

    Public Property DataTermino() As Object
        Get
            '
            DataTermino = mhcdDataTermino
            '
        End Get
        Set(ByVal Value As Object)
            '
            mhcdDataTermino = Value
            '
        End Set
    End Property

    Public Property CodEmpresa() As String
        Get
            '
            CodEmpresa = mhcdCodEmpresa
            '
        End Get
        Set(ByVal Value As String)
            '
            mhcdCodEmpresa = Value
            '
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            '
            NroFilial = mhcdNroFilial
            '
        End Get
        Set(ByVal Value As Short)
            '
            mhcdNroFilial = Value
            '
        End Set
    End Property

    Public Property NroMatrExterno() As Integer
        Get
            '
            NroMatrExterno = mhcdNroMatrExterno
            '
        End Get
        Set(ByVal Value As Integer)
            '
            mhcdNroMatrExterno = Value
            '
        End Set
    End Property

    Public Property NroRegistro() As Integer
        Get
            '
            NroRegistro = mhcdNroRegistro
            '
        End Get
        Set(ByVal Value As Integer)
            '
            mhcdNroRegistro = Value
            '
        End Set
    End Property

    Public Property Reserva() As String
        Get
            '
            Reserva = mhcdReserva
            '
        End Get
        Set(ByVal Value As String)
            '
            mhcdReserva = Value
            '
        End Set
    End Property

    ''' <summary>
    ''' Besides storing the connection, the setter sets mTotalSet to True, which switches MontaSet
    ''' to the all-rows query until TotalSet is assigned again.
    ''' </summary>
    Public Property BDConexao() As ADODB.Connection
        Get
            '
            BDConexao = mCnx
            '
        End Get
        Set(ByVal Value As ADODB.Connection)
            '
            mCnx = New ADODB.ConnectionClass
            mCnx = Value
            '
            mTotalSet = True
            '
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            '
            Retorno = mRetorno
            '
        End Get
    End Property

    ''' <summary>
    ''' Overrides the flag that BDConexao sets, so it only takes effect when assigned after
    ''' BDConexao.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            '
            mTotalSet = Value
            '
        End Set
    End Property

    ''' <summary>
    ''' Only compared against -1 before querying.
    ''' </summary>
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            '
            mTipoBanco = Value
            '
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            '
            mOrdemSet = Value
            '
        End Set
    End Property
    '
    '  Montagem de SET
    '
    Public Sub MontaSet()

        '
        On Error GoTo MontaSet_Erro
        '
        Dim vSQL As String
        vSQL = ""
        '
        If mCnx Is Nothing Then
            ' Without a connection nothing is queried, and Retorno 2 tells the caller that no row
            ' was loaded.
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        '
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        '
        If Not mDset Is Nothing Then
            ' Closes any recordset left from an earlier MontaSet, so each call starts from a fresh
            ' result set and LeProximo follows the new one.
            If (mDset.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then mDset.Close()
        End If
        mDset = Nothing
        'Instância
        mDset = New ADODB.Recordset
        '
        vSQL = "SELECT * FROM HIST_COND_DIFER"
        '
        vSQL = vSQL & " WHERE "
        ' The %, @ and $[...] prefixes mark numeric, date and text values for oSQL.CR_Traduz. The
        ' text actually executed is oSQL.CR_SQLGerado, never vSQL itself.
        vSQL = vSQL & " hcdCodPessoa = %" & mhcdCodPessoa
        ' Single-key mode adds the start date and condition type, so only rows matching the full
        ' key come back.
        If Not mTotalSet Then
            vSQL = vSQL & " AND hcdDataInicio = @" & mhcdDataInicio
            vSQL = vSQL & " AND hcdTpCondicao = %" & mhcdTpCondicao
        End If
        If mTotalSet Then
            ' All-rows mode sorts by newest start date first, so the row loaded now is the
            ' person's latest start, and each LeProximo moves to the next older one.
            vSQL = vSQL & " Order By hcdDataInicio DESC"
        End If
        '
        With oSQL
            If Not .CR_Traduz(vSQL, False) Then
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        '
        mDset = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
        '
        If mDset.EOF() Then
            ' No match gives Retorno 1, and the properties keep whatever values they had before
            ' the call.
            mRetorno = 1
            Exit Sub
        End If
        '
        Call sMoveDados()
        '
        '
        Exit Sub
        '
MontaSet_Erro:
        '
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        ' Any runtime error, including a failing Execute, lands here. It is reported through oErr
        ' before Retorno becomes 2.
        mRetorno = 2
        '
        Exit Sub
        '
    End Sub
    '
    '  Busca chave
    '
    Public Function BuscaChave() As Boolean

        '
        On Error GoTo BuscaChave_Erro
        '
        Dim vSQL As String
        vSQL = ""
        '
        Dim rsTemp As Recordset
        '
        mBuscaChave = False
        ' Both results are cleared first, so a failed lookup leaves Salva blocked until a later
        ' lookup succeeds.
        BuscaChave = False
        '
        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If
        '
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If
        '
        vSQL = "SELECT * FROM HIST_COND_DIFER"
        '
        vSQL = vSQL & " WHERE "
        ' Always uses the full key, whatever mTotalSet holds.
        vSQL = vSQL & " hcdCodPessoa = %" & mhcdCodPessoa
        vSQL = vSQL & " AND hcdDataInicio = @" & mhcdDataInicio
        vSQL = vSQL & " AND hcdTpCondicao = %" & mhcdTpCondicao
        '
        With oSQL
            If Not .CR_Traduz(vSQL, False) Then
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo BuscaChave_Sair
            End If
        End With
        '
        rsTemp = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
        ' Only the presence of a row matters. No values are copied into the properties, so the
        ' caller's edits survive for Salva.
        If (rsTemp.EOF()) Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If
        '
        mBuscaChave = True
        '
BuscaChave_Sair:
        '
        If Not rsTemp Is Nothing Then
            ' Reached on success, after a CR_Traduz failure, and through Resume after a runtime
            ' error, so every path that ran the query closes the temporary recordset here.
            If (rsTemp.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rsTemp.Close()
        End If
        rsTemp = Nothing
        '
        Exit Function
        '
BuscaChave_Erro:
        '
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        '
        mBuscaChave = False
        ' A runtime error returns False and clears mBuscaChave, which makes a following Salva stop
        ' with error 1024.
        BuscaChave = False
        '
        Resume BuscaChave_Sair
        '
    End Function
    '
    '  Grava
    '
    Public Sub Salva(ByVal pModo As Short)

        '
        Dim iOperacao As Short
        '
        On Error GoTo Salva_Erro
        '
        Dim vSQL As String
        vSQL = ""
        '
        If Not mBuscaChave Then
            ' BuscaChave must have run for this key first. Otherwise nothing is written and
            ' Retorno is 2.
            Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' pModo 1 asks for an insert and any other value asks for an update; the request must
        ' agree with what BuscaChave found. Inserting an existing key gives error 15, and updating
        ' a missing key gives error 45.
        If Not mChaveExiste Then
            If pModo = 1 Then 'INSERT
                iOperacao = 1
            Else
                Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else ' update
                iOperacao = 0
            End If
        End If
        '
Salva_Monta:
        ' Salva_Monta is also the retry point: when oErr.CR_ExibeErros answers 4, the error
        ' handler resumes here and rebuilds the statement from the current fields.
        If iOperacao = 1 Then
            vSQL = "INSERT INTO HIST_COND_DIFER("
            vSQL = vSQL & "hcdCodPessoa,"
            vSQL = vSQL & "hcdDataInicio,"
            vSQL = vSQL & "hcdTpCondicao,"
            vSQL = vSQL & "hcdDataTermino,"
            vSQL = vSQL & "hcdCodEmpresa,"
            vSQL = vSQL & "hcdNroFilial,"
            vSQL = vSQL & "hcdNroMatrExterno,"
            vSQL = vSQL & "hcdNroRegistro,"
            vSQL = vSQL & "hcdReserva)"
            vSQL = vSQL & " VALUES ("
            '
            vSQL = vSQL & "%" & mhcdCodPessoa & ","
            ' A blank start date, such as the "" that sMoveDados stores for a NULL column, is
            ' inserted as NULL instead of a date literal.
            If Trim(mhcdDataInicio) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & "@" & mhcdDataInicio & ","
            End If
            vSQL = vSQL & "%" & mhcdTpCondicao & ","
            If Trim(mhcdDataTermino) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & "@" & mhcdDataTermino & ","
            End If
            vSQL = vSQL & "$[" & mhcdCodEmpresa & "],"
            vSQL = vSQL & "%" & mhcdNroFilial & ","
            vSQL = vSQL & "%" & mhcdNroMatrExterno & ","
            vSQL = vSQL & "%" & mhcdNroRegistro & ","
            vSQL = vSQL & "$[" & mhcdReserva & "])"
        Else
            ' The three key columns appear only in the WHERE clause, so an update never moves a
            ' row to another key.
            vSQL = "UPDATE HIST_COND_DIFER SET "
            ' The test here is whether the value is a date, not whether it is blank, so any end
            ' date that IsDate6 rejects is written as NULL.
            If Not VBLibrary.VB6Methods.IsDate6(mhcdDataTermino) Then
                vSQL = vSQL & "hcdDataTermino = NULL,"
            Else
                vSQL = vSQL & "hcdDataTermino = @" & mhcdDataTermino & ","
            End If
            vSQL = vSQL & "hcdCodEmpresa =$[" & mhcdCodEmpresa & "],"
            vSQL = vSQL & "hcdNroFilial = %" & mhcdNroFilial & ","
            vSQL = vSQL & "hcdNroMatrExterno = %" & mhcdNroMatrExterno & ","
            vSQL = vSQL & "hcdNroRegistro = %" & mhcdNroRegistro & ","
            vSQL = vSQL & "hcdReserva =$[" & mhcdReserva & "]"
            '
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " hcdCodPessoa = %" & mhcdCodPessoa
            vSQL = vSQL & " AND hcdDataInicio = @" & mhcdDataInicio
            vSQL = vSQL & " AND hcdTpCondicao = %" & mhcdTpCondicao
            '
        End If
        '
        With oSQL
            If Not .CR_Traduz(vSQL, False) Then
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        '
        mCnx.Execute(oSQL.CR_SQLGerado)
        '
        mRetorno = 0
        '
Salva_Fim:
        '
        Exit Sub
        '
Salva_Erro:

        ' Any answer other than 4 leaves Retorno at 2 and ends the call without retrying.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume Salva_Monta
        Else
            mRetorno = 2
            Resume Salva_Fim
        End If
        '
    End Sub
    '
    '  Move os dados pros atributos
    '
    Private Sub sMoveDados()

        '
        On Error GoTo MoveDados_Erro

        '
        'Se Dset vier nothing -> provoca invalid use of null
        If mDset Is Nothing Then
            ' These guards repeat the caller's checks, so a missing or exhausted recordset gives
            ' Retorno 1 instead of a runtime error.
            mRetorno = 1
            Exit Sub
        End If
        '
        If mDset.EOF() Then
            mRetorno = 1
            Exit Sub
        End If
        '
        If IsDBNull(mDset("hcdCodPessoa").Value) Then
            ' Each NULL column becomes 0 for numbers and "" for text and dates, so none of the
            ' nine fields is left holding DBNull.
            mhcdCodPessoa = 0
        Else
            mhcdCodPessoa = mDset("hcdCodPessoa").Value
        End If
        '
        If IsDBNull(mDset("hcdDataInicio").Value) Then
            ' This "" is what Salva later treats as a blank date.
            mhcdDataInicio = ""
        Else
            mhcdDataInicio = mDset("hcdDataInicio").Value
        End If
        '
        If IsDBNull(mDset("hcdTpCondicao").Value) Then
            mhcdTpCondicao = 0
        Else
            mhcdTpCondicao = mDset("hcdTpCondicao").Value
        End If
        '
        If IsDBNull(mDset("hcdDataTermino").Value) Then
            mhcdDataTermino = ""
        Else
            mhcdDataTermino = mDset("hcdDataTermino").Value
        End If
        '
        If IsDBNull(mDset("hcdCodEmpresa").Value) Then
            mhcdCodEmpresa = ""
        Else
            mhcdCodEmpresa = mDset("hcdCodEmpresa").Value
        End If
        '
        If IsDBNull(mDset("hcdNroFilial").Value) Then
            mhcdNroFilial = 0
        Else
            mhcdNroFilial = mDset("hcdNroFilial").Value
        End If
        '
        If IsDBNull(mDset("hcdNroMatrExterno").Value) Then
            mhcdNroMatrExterno = 0
        Else
            mhcdNroMatrExterno = mDset("hcdNroMatrExterno").Value
        End If
        '
        If IsDBNull(mDset("hcdNroRegistro").Value) Then
            mhcdNroRegistro = 0
        Else
            mhcdNroRegistro = mDset("hcdNroRegistro").Value
        End If
        '
        If IsDBNull(mDset("hcdReserva").Value) Then
            mhcdReserva = ""
        Else
            mhcdReserva = mDset("hcdReserva").Value
        End If
        '
        mRetorno = 0
        '
MoveDados_Fim:
        '
        Exit Sub
        '
MoveDados_Erro:

        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        ' A failed conversion, for example a column value too large for the Short NroFilial, ends
        ' here with Retorno 2; fields copied before it have already been overwritten.
        mRetorno = 2
        Resume MoveDados_Fim
        '
    End Sub
    '
    '  Exclui
    '
    Public Sub Exclui()

        '
        On Error GoTo Exclui_Erro
        '
        Dim vSQL As String
        vSQL = "DELETE FROM HIST_COND_DIFER"
        '
        vSQL = vSQL & " WHERE "
        ' Deletes by the current key without needing BuscaChave. Retorno becomes 0 once Execute
        ' returns, whether or not a row matched.
        vSQL = vSQL & " hcdCodPessoa = %" & mhcdCodPessoa
        vSQL = vSQL & " AND hcdDataInicio = @" & mhcdDataInicio
        vSQL = vSQL & " AND hcdTpCondicao = %" & mhcdTpCondicao
        '
        With oSQL
            If Not .CR_Traduz(vSQL, False) Then
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        '
        mCnx.Execute(oSQL.CR_SQLGerado)
        '
        mRetorno = 0
        '
        Exit Sub
        '
Exclui_Erro:
        '
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
        '
        Exit Sub
        '
    End Sub
    '
    '  Próximo registro
    '
    Public Sub LeProximo()

        '
        On Error Resume Next
        '
        If mDset Is Nothing Then
            ' Meant for use after a MontaSet that returned 0: each call advances one row and
            ' reloads the properties. Because of Resume Next, a failure in MoveNext is skipped
            ' rather than reported.
            mRetorno = 1
            Exit Sub
        End If
        '
        mDset.MoveNext()
        If mDset.EOF Then
            ' At the end, the properties keep the last row's values.
            mRetorno = 1
            Exit Sub
        End If
        '
        Call sMoveDados()
        '
    End Sub

    Private Sub Class_Initialize_VB6()
        '
    End Sub
	
    Private Sub Class_Terminate_VB6()
        '
        On Error Resume Next

        '
        If Not mDset Is Nothing Then
            ' Closes the recordset if it is still open. The connection reference is dropped but
            ' Close is never called on it.
            If (mDset.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then mDset.Close()
        End If
        mDset = Nothing
        mCnx = Nothing
        '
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
    ''' The disposing argument is not examined, so every call runs the same cleanup in
    ''' Class_Terminate_VB6.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
