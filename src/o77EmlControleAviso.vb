''' <summary>
''' Reads, checks, inserts and deletes rows of the EML_CONTROLE_AVISO table through a
''' caller-supplied ADODB connection, with each column held in a backing field exposed as a
''' property. Callers assign BDConexao and then BDClasse, because BDClasse immediately probes the
''' table with fVerificaTabela and stores the result that Salva depends on. Every statement is built
''' as marked-up SQL and handed to CR77Lib.oSQL.CR_Traduz, and the text it reports in CR_SQLGerado
''' is what runs on the connection. MontaSet opens a result set and loads its first row into the
''' fields through sMoveDados, LeProximo walks the remaining rows the same way, and each call leaves
''' its outcome in Retorno.
''' </summary>
Friend Class o77EmlControleAviso
    Implements IDisposable

    Const ctObj As String = "o77EmlControleAviso"
    ''' <summary>
    ''' Outcome of the last BuscaChave: mBuscaChave is True only when that query actually ran, and
    ''' mChaveExiste records whether it found a matching row.
    ''' </summary>
    Private mChaveExiste As Boolean
    Private mBuscaChave As Boolean
    Private mCnx As ADODB.Connection    'Conexao
    Private mDset As ADODB.Recordset    'Data Set
    Private mRetorno As Short       'Retorno do metodo MontaSet ( -1= Adic 0=Ok, 1=EOF, 2=Erro )
    Private mTotalSet As Boolean       'Flag para controlar se a montagem do SET deve ser total ou especifica
    Private mOrdemSet As Short       'Ordem do resultado do SET ( 0=Default DBEngine 1=Ordem Decrescente )
    ''' <summary>
    ''' Starts at -1 in New, meaning BDClasse has not been assigned; MontaSet, BuscaChave and
    ''' fVerificaTabela report error 1020 and stop while it is still -1.
    ''' </summary>
    Private mTipoBanco As Short       '  False = Comum True = Isolam

    Private mecaTipoAviso As Short
    Private mecaDataAviso As String
    Private mecaHoraAviso As String
    Private mecaCodUsuario As String
    Private mecaCodIsolam As Integer
    Private mecaCodPessoa As Integer
    Private mecaCodUsuarioNovo As String
    Private mecaTextoMens As String
    Private mecaSituacao As Short
    Public Property TipoAviso() As Short
        Get
            TipoAviso = mecaTipoAviso
        End Get
        Set(ByVal Value As Short)
            mecaTipoAviso = Value
        End Set
    End Property

    Public Property DataAviso() As String
        Get
            DataAviso = mecaDataAviso
        End Get
        Set(ByVal Value As String)
            mecaDataAviso = Value
        End Set
    End Property

    Public Property HoraAviso() As String
        Get
            HoraAviso = mecaHoraAviso
        End Get
        Set(ByVal Value As String)
            mecaHoraAviso = Value
        End Set
    End Property

    Public Property CodUsuario() As String
        Get
            CodUsuario = mecaCodUsuario
        End Get
        Set(ByVal Value As String)
            mecaCodUsuario = Value
        End Set
    End Property

    Public Property CodIsolam() As Integer
        Get
            CodIsolam = mecaCodIsolam
        End Get
        Set(ByVal Value As Integer)
            mecaCodIsolam = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mecaCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mecaCodPessoa = Value
        End Set
    End Property

    Public Property CodUsuarioNovo() As String
        Get
            CodUsuarioNovo = mecaCodUsuarioNovo
        End Get
        Set(ByVal Value As String)
            mecaCodUsuarioNovo = Value
        End Set
    End Property

    Public Property TextoMens() As String
        Get
            TextoMens = mecaTextoMens
        End Get
        Set(ByVal Value As String)
            mecaTextoMens = Value
        End Set
    End Property

    Public Property Situacao() As Short
        Get
            Situacao = mecaSituacao
        End Get
        Set(ByVal Value As Short)
            mecaSituacao = Value
        End Set
    End Property

    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' Assigning a connection also turns TotalSet back on, so a filtered MontaSet needs
            ' TotalSet = False assigned after this property, not before.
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
        Set(ByVal Value As Short)
            ' Must come after BDConexao: storing the value runs fVerificaTabela at once, and with
            ' no connection the probe fails, mExisteTabela stays False, and Salva then returns
            ' without inserting.
            mTipoBanco = Value
            mExisteTabela = fVerificaTabela()
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Opens the result set that LeProximo walks and copies its first row into the fields. Retorno
    ''' ends as 2 on a missing connection, missing BDClasse, translation failure or runtime error, 1
    ''' when no row matches, and otherwise whatever sMoveDados sets.
    ''' </summary>
    Public Sub MontaSet()
        Dim lSQL As String
        On Error GoTo Trata_Erro

        lSQL = ""

        If mCnx Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mTipoBanco = -1 Then
            CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' Any earlier result set is replaced, so a walk with LeProximo restarts from this query.
        mDset = Nothing
        mDset = New ADODB.Recordset

        lSQL = "SELECT ecaTipoAviso, ecaDataAviso, ecaHoraAviso, ecaCodUsuario, "
        lSQL = lSQL & " ecaCodIsolam, ecaCodPessoa, ecaCodUsuarioNovo, ecaTextoMens, ecaSituacao "
        lSQL = lSQL & " FROM EML_CONTROLE_AVISO"
        ' With TotalSet off, ecaTipoAviso is always filtered; the date is added only when
        ' CR_fIsDate accepts DataAviso, and the user only when CodUsuario is not blank. For
        ' example, with DataAviso empty and CodUsuario "ABC", the clause tests ecaTipoAviso and
        ' ecaCodUsuario only.
        If mTotalSet = False Then
            lSQL = lSQL & " WHERE "
            lSQL = lSQL & " ecaTipoAviso = %" & mecaTipoAviso
            If CR77Lib.oLib.CR_fIsDate(mecaDataAviso) Then
                lSQL = lSQL & " AND ecaDataAviso = @" & mecaDataAviso
            End If
            If Trim(mecaCodUsuario) <> "" Then
                lSQL = lSQL & " AND ecaCodUsuario =$[" & mecaCodUsuario & "]"
            End If

        End If
        ' Only the value 1 adds a descending sort on the five key columns; any other value leaves
        ' the order to the database.
        If mOrdemSet = 1 Then
            lSQL = lSQL & " ORDER BY ecaTipoAviso DESC, ecaDataAviso DESC, ecaHoraAviso DESC, ecaCodUsuario DESC, ecaCodIsolam DESC"
        End If

        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) = True Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()
        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2
        Exit Sub
    End Sub


    ''' <summary>
    ''' Checks whether a row exists for the key TipoAviso, DataAviso, HoraAviso, CodUsuario and
    ''' CodIsolam, the same key Exclui deletes by. It does not load the row into the fields, and it
    ''' returns False both when nothing is found and on any failure.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim lSQL As String
        On Error GoTo Trata_Erro
        lSQL = ""
        mBuscaChave = False
        BuscaChave = False

        If mCnx Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        lSQL = "SELECT * FROM EML_CONTROLE_AVISO"
        lSQL = lSQL & " WHERE "
        lSQL = lSQL & " ecaTipoAviso = %" & mecaTipoAviso
        lSQL = lSQL & " AND ecaDataAviso = @" & mecaDataAviso
        lSQL = lSQL & " AND ecaHoraAviso =$[" & mecaHoraAviso & "]"
        lSQL = lSQL & " AND ecaCodUsuario =$[" & mecaCodUsuario & "]"
        lSQL = lSQL & " AND ecaCodIsolam = %" & mecaCodIsolam

        Dim lRst As ADODB.Recordset

        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) = True Then
                lRst = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                ' Jumping here leaves lRst as Nothing, which the cleanup below tolerates, and the
                ' function returns False.
                GoTo Encerrar
            End If
        End With

        If lRst.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        mBuscaChave = True
' Reached on success, on translation failure and through Resume from the error handler, so the
' local result set is closed on every path.
Encerrar:
        If Not lRst Is Nothing Then
            If lRst.State = ADODB.ObjectStateEnum.adStateOpen Then lRst.Close()
        End If
        lRst = Nothing

        Exit Function
Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume Encerrar
    End Function


    ''' <summary>
    ''' Probes the table with a plain SELECT and discards the returned set; True means the statement
    ''' translated and ran, so a missing table or a failing connection yields False.
    ''' </summary>
    Private Function fVerificaTabela() As Boolean
        Dim lSQL As String

        On Error GoTo Trata_Erro

        lSQL = ""
        fVerificaTabela = False

        If mCnx Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: VerificaTabela", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: VerificaTabela", 1)
            Exit Function
        End If

        lSQL = "SELECT * FROM EML_CONTROLE_AVISO"

        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) = True Then
                mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: VerificaTabela", 0)
                Exit Function
            End If
        End With

        fVerificaTabela = True

        Exit Function
Trata_Erro:
        fVerificaTabela = False
        Resume Encerrar
Encerrar:
    End Function

    ''' <summary>
    ''' Inserts a row from the current fields, except that the date and time come from the clock and
    ''' ecaCodIsolam is generated, so the DataAviso, HoraAviso and CodIsolam properties are not
    ''' used. Retorno is 2 only when CR_Traduz rejects the statement.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo Trava
        Dim lSQL As String

        Dim ldata As Date
        Dim lHora As String = ""
        Dim Timer_Comp As Integer
        Dim lCont As Short

        lSQL = ""

        ' When the probe run by BDClasse failed, nothing is written and Retorno still reports 0.
        If mExisteTabela = False Then
            mRetorno = 0
            Exit Sub
        End If

        ldata = CDate(VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0))
        lHora = VBLibrary.VB6Methods.Format6(TimeOfDay, "hh:mm:ss", 0, 0)

        ' Generated ecaCodIsolam is the timer value times 100, rounded by CInt; for example,
        ' 45296.37 becomes 4529637.
        Timer_Comp = CInt(VBLibrary.VB6Methods.Timer6() * 100)

Tenta:
        ' Each retry rebuilds the whole statement so that the incremented Timer_Comp is used.
        lSQL = "INSERT INTO EML_CONTROLE_AVISO("
        lSQL = lSQL & "ecaTipoAviso,"
        lSQL = lSQL & "ecaDataAviso,"
        lSQL = lSQL & "ecaHoraAviso,"
        lSQL = lSQL & "ecaCodUsuario,"
        lSQL = lSQL & "ecaCodIsolam,"
        lSQL = lSQL & "ecaCodPessoa,"
        lSQL = lSQL & "ecaCodUsuarioNovo,"
        lSQL = lSQL & "ecaTextoMens,"
        lSQL = lSQL & "ecaSituacao)"
        lSQL = lSQL & " VALUES ("
        lSQL = lSQL & "%" & mecaTipoAviso & ","
        lSQL = lSQL & "@" & ldata & ","
        lSQL = lSQL & "$[" & lHora & "],"
        lSQL = lSQL & "$[" & mecaCodUsuario & "],"
        lSQL = lSQL & "%" & Timer_Comp & ","
        lSQL = lSQL & "%" & mecaCodPessoa & ","
        lSQL = lSQL & "$[" & mecaCodUsuarioNovo & "],"
        lSQL = lSQL & "$[" & mecaTextoMens & "],"
        lSQL = lSQL & "%" & mecaSituacao & ")"

        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) = True Then
                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0

Encerrar:
        Exit Sub

Trava:
        ' Any runtime error during the insert, such as a collision on the generated value, bumps
        ' Timer_Comp by one and retries. lCont counts failures, so up to 21 attempts run (4529637
        ' to 4529657 in the example) before giving up with Retorno 0 and no row written.
        lCont = lCont + 1
        If lCont > 20 Then
            mRetorno = 0
            Resume Encerrar
        End If

        Timer_Comp = Timer_Comp + 1
        Resume Tenta
    End Sub

    ''' <summary>
    ''' Copies the current row of mDset into the backing fields, turning database NULLs into 0 for
    ''' numbers and an empty string for text. Retorno becomes 1 when there is no current row, 2 on a
    ''' field or conversion error (fields already copied keep their new values), and 0 otherwise.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Trata_Erro
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If


        If IsDBNull(mDset.Fields("ecaTipoAviso").Value) Then
            mecaTipoAviso = CShort(0)
        Else
            mecaTipoAviso = mDset.Fields("ecaTipoAviso").Value
        End If

        If IsDBNull(mDset.Fields("ecaDataAviso").Value) Then
            mecaDataAviso = ""
        Else
            mecaDataAviso = mDset.Fields("ecaDataAviso").Value
        End If

        If IsDBNull(mDset.Fields("ecaHoraAviso").Value) Then
            mecaHoraAviso = ""
        Else
            mecaHoraAviso = mDset.Fields("ecaHoraAviso").Value
        End If

        If IsDBNull(mDset.Fields("ecaCodUsuario").Value) Then
            mecaCodUsuario = ""
        Else
            mecaCodUsuario = mDset.Fields("ecaCodUsuario").Value
        End If

        If IsDBNull(mDset.Fields("ecaCodIsolam").Value) Then
            mecaCodIsolam = CShort(0)
        Else
            mecaCodIsolam = mDset.Fields("ecaCodIsolam").Value
        End If

        If IsDBNull(mDset.Fields("ecaCodPessoa").Value) Then
            mecaCodPessoa = CInt(0)
        Else
            mecaCodPessoa = mDset.Fields("ecaCodPessoa").Value
        End If


        If IsDBNull(mDset.Fields("ecaCodUsuarioNovo").Value) Then
            mecaCodUsuarioNovo = ""
        Else
            mecaCodUsuarioNovo = mDset.Fields("ecaCodUsuarioNovo").Value
        End If


        If IsDBNull(mDset.Fields("ecaTextoMens").Value) Then
            mecaTextoMens = ""
        Else
            mecaTextoMens = mDset.Fields("ecaTextoMens").Value
        End If

        If IsDBNull(mDset.Fields("ecaSituacao").Value) Then
            mecaSituacao = CShort(0)
        Else
            mecaSituacao = mDset.Fields("ecaSituacao").Value
        End If

        mRetorno = 0
        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Deletes by the same five-column key as BuscaChave without first checking the connection or
    ''' BDClasse; a missing connection surfaces as a runtime error in the handler, giving Retorno 2.
    ''' Deleting a key that has no row still ends with Retorno 0.
    ''' </summary>
    Public Sub Exclui()
        Dim lSQL As String
        On Error GoTo Trata_Erro
        lSQL = "DELETE FROM EML_CONTROLE_AVISO"
        lSQL = lSQL & " WHERE "
        lSQL = lSQL & " ecaTipoAviso = %" & mecaTipoAviso
        lSQL = lSQL & " AND ecaDataAviso = @" & mecaDataAviso
        lSQL = lSQL & " AND ecaHoraAviso =$[" & mecaHoraAviso & "]"
        lSQL = lSQL & " AND ecaCodUsuario =$[" & mecaCodUsuario & "]"
        lSQL = lSQL & " AND ecaCodIsolam = %" & mecaCodIsolam
        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) = True Then
                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        mRetorno = 0
        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Advances the set opened by MontaSet and loads the next row. Retorno becomes 1 past the last
    ''' row or when MontaSet never opened a set, and errors raised here are skipped rather than
    ''' displayed.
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

        Call sMoveDados()
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Drops the references to the result set and to the connection supplied through BDConexao;
    ''' neither is closed here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        mDset = Nothing
        mCnx = Nothing
    End Sub

    ''' <summary>
    ''' Set only by the BDClasse setter; Salva inserts only when it is True.
    ''' </summary>
    Private mExisteTabela As Boolean

    Public Sub New()
        MyBase.New()
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        ' The -1 marker keeps queries refused until BDClasse is assigned.
        mTipoBanco = -1


        mecaHoraAviso = ""
        mecaCodUsuario = ""
        mecaCodUsuarioNovo = ""
        mecaTextoMens = ""

        Class_Initialize_VB6()
    End Sub

#Region "IDisposable Support"
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is not consulted; every path releases the same references.
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
