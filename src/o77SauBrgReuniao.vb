''' <summary>
''' Reads and writes rows of table SAU_BRGDI_REUNIAO. The public properties hold the five key
''' columns CodEmpresa, NroFilial, CodBrigada, DataReuniao and NroReuniao, plus TipoReuniao, and
''' every method builds its SQL from them. BDConexao and BDClasse must be set before MontaSet or
''' BuscaChave, or those methods report an error and stop. MontaSet opens a recordset and loads its
''' first row through sMoveDados, and LeProximo walks the remaining rows. Salva needs a completed
''' BuscaChave first, because the key existence it records decides whether Salva inserts or updates.
''' The outcome is left in Retorno: 0 for success, 1 for no row, 2 for error.
''' </summary>
Class o77SauBrgReuniao
Implements IDisposable
Const ctObj = "o77SauBrgReuniao"
' Parametros do Objeto
    Private mChaveExiste As Boolean = False
    ''' <summary>
    ''' True only after BuscaChave ran its query without error; Salva does not clear it, so the
    ''' recorded existence result stands until BuscaChave runs again.
    ''' </summary>
    Private mBuscaChave As Boolean = False
    Private mCnx As ADODB.Connection = Nothing
    Private mDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Result of the last MontaSet, Salva, Exclui, LeProximo or sMoveDados: 0 success, 1 no row or
    ''' end of recordset, 2 error.
    ''' </summary>
    Private mRetorno As Short
    ''' <summary>
    ''' When True, MontaSet filters only by company, branch and brigade, returning all meetings of
    ''' the brigade; when False it also matches DataReuniao and NroReuniao. Assigning BDConexao
    ''' turns it on.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' -1 means BDClasse was never assigned; MontaSet and BuscaChave report error 1020 in that
    ''' case.
    ''' </summary>
    Private mTipoBanco As Short = -1
' Atributos da Tabela 
Private mCodEmpresa As String = ""
Private mNroFilial As Short
Private mCodBrigada As String = ""
''' <summary>
''' Declared as Object so it can hold the date read from the table or "" when that column was NULL.
''' </summary>
Private mDataReuniao As Object
Private mNroReuniao As Short
Private mTipoReuniao As Short
' Propriedades de Acesso aos Atributos da Tabela
    Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(pValue As String)
            mCodEmpresa = pValue
        End Set
    End Property
    Property NroFilial() As Short
        Get
            NroFilial = mNroFilial
        End Get
        Set(pValue As Short)
            mNroFilial = pValue
        End Set
    End Property
    Property CodBrigada() As String
        Get
            CodBrigada = mCodBrigada
        End Get
        Set(pValue As String)
            mCodBrigada = pValue
        End Set
    End Property
    Property DataReuniao() As Object
        Get
            DataReuniao = mDataReuniao
        End Get
        Set(pValue As Object)
            mDataReuniao = pValue
        End Set
    End Property
    Property NroReuniao() As Short
        Get
            NroReuniao = mNroReuniao
        End Get
        Set(pValue As Short)
            mNroReuniao = pValue
        End Set
    End Property
    Property TipoReuniao() As Short
        Get
            TipoReuniao = mTipoReuniao
        End Get
        Set(pValue As Short)
            mTipoReuniao = pValue
        End Set
    End Property
    WriteOnly Property BDConexao() As ADODB.Connection
        Set(pValue As ADODB.Connection)
            mCnx = New ADODB.Connection
            ' The caller's connection object is the one stored and used by every query of this
            ' class.
            mCnx = pValue
            ' se passou o objeto de conexão na 
            ' assume que os dados serão buscados por filtros
            mTotalSet = True
        End Set
    End Property

    ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property
    WriteOnly Property TotalSet() As Boolean
        Set(pValue As Boolean)
            mTotalSet = pValue
        End Set
    End Property
    WriteOnly Property BDClasse() As Short
        Set(pValue As Short)
            mTipoBanco = pValue
        End Set
    End Property
    WriteOnly Property OrdemSet() As Short
        Set(pValue As Short)
            mOrdemSet = pValue
        End Set
    End Property
    ''' <summary>
    ''' pFiltro "O" keeps only TipoReuniao 0 and "E" only TipoReuniao 1; any other value adds no
    ''' type condition. Rows are ordered newest DataReuniao first, so after success the properties
    ''' hold the most recent matching meeting.
    ''' </summary>
    Public Sub MontaSet(Optional pFiltro As String = "")
        On Error GoTo TrataErro
        Dim wSql As String
        wSql = ""
        ' Testa se o objeto conexão foi carregado
        If mCnx Is Nothing Then
            ' A missing connection is reported as error 1002 and the method stops with Retorno 2.
            If oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1) Then
            End If
            mRetorno = 2
            Exit Sub
        End If
        ' Testa se a classe do banco foi carregada
        If mTipoBanco = -1 Then
            If oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1) Then
            End If
            mRetorno = 2
            Exit Sub
        End If
        ' Define o objeto disponível
        mDset = Nothing
        mDset = New ADODB.Recordset
        ' Example: with TotalSet False and pFiltro "E", the text ends "AND DataReuniao = @date AND
        ' NroReuniao = %n AND TipoReuniao = %1 ORDER BY DataReuniao DESC".
        wSql = "SELECT * FROM SAU_BRGDI_REUNIAO"
        ' Controi filtro da tabela
        wSql = wSql & " WHERE "
        ' Text values are wrapped in $[ ], numbers prefixed with % and the date with @;
        ' oSQL.CR_Traduz turns this text into CR_SQLGerado, which is what gets executed.
        wSql = wSql & " CodEmpresa =$[" & mCodEmpresa & "]"
        wSql = wSql & " AND NroFilial = %" & CStr(mNroFilial)
        wSql = wSql & " AND CodBrigada =$[" & mCodBrigada & "]"
        ' Se não for pedido um total set, filtra também pela chave total
        If Not mTotalSet Then
            wSql = wSql & " AND DataReuniao = @" & mDataReuniao
            wSql = wSql & " AND NroReuniao = %" & CStr(mNroReuniao)
        End If
        If pFiltro = "O" Then
            wSql = wSql & " AND TipoReuniao = %" & "0"
        ElseIf pFiltro = "E" Then
            wSql = wSql & " AND TipoReuniao = %" & "1"
        End If
        wSql = wSql & " ORDER BY DataReuniao DESC"
        With oSQL
            ' A translation failure is reported as error 1019 together with the generated text,
            ' and nothing is executed.
            If .CR_Traduz(wSql, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                ' Erro ao traduzir SQL
                If oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0) Then
                End If
                mRetorno = 2
                Exit Sub
            End If
        End With
        ' Se nada foi encontrado
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If
        ' Carrega parametros locais
        sMoveDados()
        Exit Sub
TrataErro:
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0) Then
        End If
        mRetorno = 2
    End Sub
    ''' <summary>
    ''' Checks whether a row exists for the full key and records the answer in mChaveExiste. It
    ''' returns True only when the row is found; both a missing row and an error return False. It
    ''' does not change Retorno or the MontaSet recordset.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo TrataErro
        Dim vSql As String
        mBuscaChave = False
        BuscaChave = False
        ' Testa se o objeto conexão foi carregado
        If mCnx Is Nothing Then
            If oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1) Then
            End If
            BuscaChave = False
            Exit Function
        End If
        ' Testa se a classe do banco foi carregada
        If mTipoBanco = -1 Then
            If oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1) Then
            End If
            BuscaChave = False
            Exit Function
        End If
        ' Define o objeto disponível
        vSql = "SELECT * FROM SAU_BRGDI_REUNIAO"
        ' Controi filtro da tabela
        vSql = vSql & " WHERE "
        vSql = vSql & " CodEmpresa =$[" & mCodEmpresa & "]"
        vSql = vSql & " AND NroFilial = %" & CStr(mNroFilial)
        vSql = vSql & " AND CodBrigada =$[" & mCodBrigada & "]"
        vSql = vSql & " AND DataReuniao = @" & mDataReuniao
        vSql = vSql & " AND NroReuniao = %" & CStr(mNroReuniao)
        Dim Rst As ADODB.Recordset
        With oSQL
            If .CR_Traduz(vSql, False) Then
                Rst = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                ' Erro ao traduzir SQL
                If oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0) Then
                End If
                ' Leaving here keeps mBuscaChave False, so a following Salva will refuse to run.
                GoTo Sair
            End If
        End With
        ' Avalia resultado da operação
        If Rst.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If
        mBuscaChave = True
Sair:
        ' Sair is reached on the normal path and through Resume Sair after errors, so the
        ' temporary recordset is closed in both cases.
        If Not Rst Is Nothing Then
            If Rst.State = ADODB.ObjectStateEnum.adStateOpen Then Rst.Close()
        End If
        Rst = Nothing
        Exit Function
TrataErro:
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0) Then
        End If
        mBuscaChave = False
        BuscaChave = False
        Resume Sair
    End Function
    ''' <summary>
    ''' pModo 1 asks for an INSERT and any other value for an UPDATE. For example, pModo 1 with
    ''' mChaveExiste True gives error 15, and pModo 0 with mChaveExiste False gives error 45; both
    ''' end with Retorno 2.
    ''' </summary>
    Public Sub Salva(pModo As Short)
        On Error GoTo TrataErro
        Dim vSql As String
        vSql = ""
        ' Testa se o BuscaChave foi executado para posicionar a chave
        If Not mBuscaChave Then
            If oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1) Then
            End If
            mRetorno = 2
            Exit Sub
        End If
        'Verifica se o registro ja existe e inclui ou altera de acordo com 
        If Not mChaveExiste Then
            ' Registro não existe na base
            If pModo = 1 Then
                ' Definir Insert
                pModo = 1
            Else
                ' Definir Update, mas registro não existe
                If oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0) Then
                End If
                mRetorno = 2
                Exit Sub
            End If
        Else
            ' Definir Update
            If pModo = 1 Then
                ' Definir Insert, mas chave já existe
                If oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0) Then
                End If
                mRetorno = 2
                Exit Sub
            Else
                ' Definir Update
                pModo = 0
            End If
        End If
' Retry target: the error handler resumes here to rebuild and run the statement again.
MontaSql:
        ' Controi SQL para inserir um registro
        If pModo = 1 Then
            vSql = "INSERT INTO SAU_BRGDI_REUNIAO("
            vSql = vSql & "CodEmpresa,"
            vSql = vSql & "NroFilial,"
            vSql = vSql & "CodBrigada,"
            vSql = vSql & "DataReuniao,"
            vSql = vSql & "NroReuniao,"
            vSql = vSql & "TipoReuniao)"
            vSql = vSql & " VALUES ("
            vSql = vSql & "$[" & mCodEmpresa & "],"
            vSql = vSql & "%" & CStr(mNroFilial) & ","
            vSql = vSql & "$[" & mCodBrigada & "],"
            ' Only the INSERT turns a blank DataReuniao into SQL NULL; the UPDATE filter and the
            ' other queries always emit @ followed by the value.
            If Trim(CStr(mDataReuniao)) = "" Then
                vSql = vSql & "NULL,"
            Else
                vSql = vSql & "@" & mDataReuniao & ","
            End If
            vSql = vSql & "%" & CStr(mNroReuniao) & ","
            vSql = vSql & "%" & CStr(mTipoReuniao) & ")"
        Else
            vSql = "UPDATE SAU_BRGDI_REUNIAO SET "
            ' Only TipoReuniao is changed; the five key columns select the row to update.
            vSql = vSql & "TipoReuniao = %" & CStr(mTipoReuniao)
            ' Controi filtro para update de um registro
            vSql = vSql & " WHERE "
            vSql = vSql & " CodEmpresa =$[" & mCodEmpresa & "]"
            vSql = vSql & " AND NroFilial = %" & CStr(mNroFilial)
            vSql = vSql & " AND CodBrigada =$[" & mCodBrigada & "]"
            vSql = vSql & " AND DataReuniao = @" & mDataReuniao
            vSql = vSql & " AND NroReuniao = %" & CStr(mNroReuniao)
        End If
        With oSQL
            If .CR_Traduz(vSql, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                ' Erro ao traduzir SQL
                If oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0) Then
                End If
                mRetorno = 2
                Exit Sub
            End If
        End With
        ' Retorno padrão
        mRetorno = 0
Sair:
        Exit Sub
TrataErro:
        ' If the error dialog returns Retry, control resumes at MontaSql and runs the same
        ' statement again; any other answer ends with Retorno 2.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = MsgBoxResult.Retry Then
            Resume MontaSql
        End If
        mRetorno = 2
        Resume Sair
    End Sub
    ''' <summary>
    ''' Copies the current row of mDset into the properties. A DBNull becomes "" for text and date
    ''' columns and 0 for numeric ones. Sets Retorno 0 on success, 1 when there is no recordset or
    ''' it is at EOF, and 2 when reading or converting a field fails.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo TrataErro
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        If mDset.EOF() Then
            mRetorno = 1
            Exit Sub
        End If
        ' CodEmpresa
        If IsDBNull(mDset.Fields("CodEmpresa").Value) Then
            mCodEmpresa = ""
        Else
            mCodEmpresa = CStr(mDset.Fields("CodEmpresa").Value)
        End If
        ' NroFilial
        If IsDBNull(mDset.Fields("NroFilial").Value) Then
            mNroFilial = 0
        Else
            ' CShort raises an overflow outside -32768..32767, which TrataErro turns into Retorno
            ' 2.
            mNroFilial = CShort(mDset.Fields("NroFilial").Value)
        End If
        ' CodBrigada
        If IsDBNull(mDset.Fields("CodBrigada").Value) Then
            mCodBrigada = ""
        Else
            mCodBrigada = CStr(mDset.Fields("CodBrigada").Value)
        End If
        ' DataReuniao
        If IsDBNull(mDset.Fields("DataReuniao").Value) Then
            mDataReuniao = ""
        Else
            mDataReuniao = mDset.Fields("DataReuniao").Value
        End If
        ' NroReuniao
        If IsDBNull(mDset.Fields("NroReuniao").Value) Then
            mNroReuniao = 0
        Else
            mNroReuniao = CShort(mDset.Fields("NroReuniao").Value)
        End If
        ' TipoReuniao
        If IsDBNull(mDset.Fields("TipoReuniao").Value) Then
            mTipoReuniao = 0
        Else
            mTipoReuniao = CShort(mDset.Fields("TipoReuniao").Value)
        End If

        mRetorno = 0
        Exit Sub
TrataErro:
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0) Then
        End If
        mRetorno = 2
    End Sub
    ''' <summary>
    ''' Deletes by the full key taken from the current properties. It checks neither the connection
    ''' nor BuscaChave, so a missing connection surfaces through TrataErro. Retorno is 0 even when
    ''' no row matched, since the affected count is not read.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo TrataErro
        Dim vSql As String
        vSql = "DELETE FROM SAU_BRGDI_REUNIAO"
        ' Monta filtro
        vSql = vSql & " WHERE "
        vSql = vSql & " CodEmpresa =$[" & mCodEmpresa & "]"
        vSql = vSql & " AND NroFilial = %" & CStr(mNroFilial)
        vSql = vSql & " AND CodBrigada =$[" & mCodBrigada & "]"
        vSql = vSql & " AND DataReuniao = @" & mDataReuniao
        vSql = vSql & " AND NroReuniao = %" & CStr(mNroReuniao)
        With oSQL
            If .CR_Traduz(vSql, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                ' Erro ao traduzir SQL
                If oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0) Then
                End If
                mRetorno = 2
                Exit Sub
            End If
        End With
        mRetorno = 0
        Exit Sub
TrataErro:
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0) Then
        End If
        mRetorno = 2
    End Sub
    ''' <summary>
    ''' Moves to the next row of the recordset opened by MontaSet and loads it, leaving Retorno 1 at
    ''' the end. On Error Resume Next lets a failing MoveNext fall through to the EOF test.
    ''' </summary>
    Public Sub LeProximo()
        On Error Resume Next
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        mDset.MoveNext()
        If mDset.EOF() Then
            mRetorno = 1
            Exit Sub
        End If
        sMoveDados()
    End Sub
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Drops the references to the recordset and the connection; Dispose calls it whatever the
    ''' value of disposing.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        ' Destrói os Objetos Abertos
        On Error Resume Next
        mDset = Nothing
        mCnx = Nothing
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
#Region "IDisposable Support"
    ''' <summary>
    ''' Runs the cleanup in Class_Terminate_VB6 and suppresses finalization, so callers can release
    ''' the references with a Using block.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
