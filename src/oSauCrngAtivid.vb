''' <summary>
''' Reads and writes rows of the SAU_CRONOGR_ATIVID table, keyed by company code, branch number and
''' program code, by building SQL strings and running them on an ADODB connection the caller
''' supplies. The caller sets BD and TipoBanco first. MontaSet opens a recordset, sMoveDados copies
''' its current row into the properties, and LeProximo advances it. Salva decides between INSERT and
''' UPDATE from the existence flag left by an earlier BuscaChave call. Exclui deletes a row together
''' with its rows in SAU_CRONOGR_ATIVID_ACOMP. Every outcome is reported through Retorno: 0 ok, 1 no
''' row, 2 error or missing setup, 15 and 45 for mode/existence conflicts.
''' </summary>
Friend Class oSauCrngAtivid
    Implements IDisposable

    ''' <summary>
    ''' Result of the last successful BuscaChave; Salva uses it to choose between inserting and
    ''' updating.
    ''' </summary>
    Private mvarChaveExiste As Boolean = False
    ''' <summary>
    ''' Becomes True after BuscaChave completes and stays True afterwards; Salva refuses to run
    ''' until it is set.
    ''' </summary>
    Private mvarBuscaChave As Boolean = False
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Recordset owned by this object; MontaSet closes it before reopening it, and Dispose closes
    ''' it.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Status code read through Retorno: 0 success, 1 no row, 2 error or missing setup, 15 insert
    ''' of an existing key, 45 update of a missing key.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' True loads every program of the company/branch, False loads only the one matching
    ''' CodPrograma; setting BD also forces it to True.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means not set; ProximoRegistro, MontaSet and BuscaChave stop while it is -1, and Salva
    ''' passes it to CR_FormatDataEdit to format dates.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    '
    Private mscaCodEmpresa As String = ""
    Private mscaNroFilial As Short
    Private mscaCodPrograma As Integer
    Private mscaDenomPrograma As String = ""
    ''' <summary>
    ''' The date fields hold either a value read from the column or "" when the column was NULL;
    ''' Salva writes NULL for them in those cases.
    ''' </summary>
    Private mscaDataRegistro As Object
    Private mscaDtPrevInicio As Object
    Private mscaDtPrevFinal As Object
    Private mscaCustoEstimado As Double
    Private mscaObservacao1 As String = ""
    Private mscaObservacao2 As String = ""
    '
    ' OBS.: Aqui FICA o comando que BUSCA o Próximo Registro disponível!
    '
    Public Function ProximoRegistro() As Short

        Dim sSql As String
        Dim dRsHist As ADODB.Recordset

        sSql = ""

        ' Testa se a Unidade de Banco está setada
        '
        If mvarTipoBanco = -1 Then
            ' Exit Function here leaves the result at the Short default of 0, not -1, so callers
            ' see 0 when TipoBanco is missing.
            VBLibrary.VB6Methods.MsgBox6("oSauMedicam:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: ProximoRegistro")
            Exit Function
        End If

        ' Atualiza o Comando Sql
        '
        On Error GoTo TrataErro
        ' Takes the highest program code within the current company and branch; for example, with
        ' a max of 17 the function returns 18.
        sSql = "SELECT Max(scaCodPrograma) as M "
        sSql = sSql & " FROM SAU_CRONOGR_ATIVID"
        sSql = sSql & " WHERE scaCodEmpresa = '" & Replace(mscaCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND scaNroFilial = " & mscaNroFilial
        '
        dRsHist = mvarCn.Execute(sSql)
        '
        If dRsHist.EOF Then
            ' MAX normally returns one row even with no matches, holding NULL; both this branch
            ' and the IsDBNull test below start numbering at 1.
            ProximoRegistro = 1
        Else
            ' Achou o ultimo numero. Incrementar para inserir novo
            '
            If IsDBNull(dRsHist.Fields("M").Value) Then
                ProximoRegistro = 1
            Else
                ProximoRegistro = dRsHist.Fields("M").Value + 1
            End If
        End If

TrataFim:

        ' Cleanup runs on both the success and the error path; errors are ignored so that closing
        ' a recordset that never opened does not raise.
        On Error Resume Next
        If Not dRsHist Is Nothing Then dRsHist.Close()
        dRsHist = Nothing
        Exit Function

TrataErro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ProximoRegistro")
        ' -1 tells the caller no number could be obtained, which keeps it apart from the valid
        ' results 1 and above.
        ProximoRegistro = -1
        Resume TrataFim

    End Function

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mscaCodEmpresa
        End Get
        Set(ByVal Value As String)
            mscaCodEmpresa = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = mscaNroFilial
        End Get
        Set(ByVal Value As Short)
            mscaNroFilial = Value
        End Set
    End Property

    Public Property CodPrograma() As Integer
        Get
            CodPrograma = mscaCodPrograma
        End Get
        Set(ByVal Value As Integer)
            mscaCodPrograma = Value
        End Set
    End Property

    Public Property DenomPrograma() As String
        Get
            DenomPrograma = mscaDenomPrograma
        End Get
        Set(ByVal Value As String)
            mscaDenomPrograma = Value
        End Set
    End Property

    Public Property DataRegistro() As Object
        Get
            DataRegistro = mscaDataRegistro
        End Get
        Set(ByVal Value As Object)
            mscaDataRegistro = Value
        End Set
    End Property

    Public Property DtPrevInicio() As Object
        Get
            DtPrevInicio = mscaDtPrevInicio
        End Get
        Set(ByVal Value As Object)
            mscaDtPrevInicio = Value
        End Set
    End Property

    Public Property DtPrevFinal() As Object
        Get
            DtPrevFinal = mscaDtPrevFinal
        End Get
        Set(ByVal Value As Object)
            mscaDtPrevFinal = Value
        End Set
    End Property

    Public Property CustoEstimado() As Double
        Get
            CustoEstimado = mscaCustoEstimado
        End Get
        Set(ByVal Value As Double)
            mscaCustoEstimado = Value
        End Set
    End Property

    Public Property Observacao1() As String
        Get
            Observacao1 = mscaObservacao1
        End Get
        Set(ByVal Value As String)
            mscaObservacao1 = Value
        End Set
    End Property

    Public Property Observacao2() As String
        Get
            Observacao2 = mscaObservacao2
        End Get
        Set(ByVal Value As String)
            mscaObservacao2 = Value
        End Set
    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning the connection switches to full-set mode, so TotalSet = False must be set
            ' after BD for MontaSet to load a single key.
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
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

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    Public Sub MontaSet()

        Dim sSql As String

        sSql = ""

        ' Both setup checks set Retorno to 2 and leave mvarDset as it was.
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oSauCrngAtivid:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        ' Testa se a Unidade de Banco está setada
        '
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oSauCrngAtivid:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro
        ' An earlier recordset is closed first, so repeated MontaSet calls do not leave cursors
        ' open.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        '
        ' Atualiza o Comando Sql
        '
        sSql = "SELECT * FROM SAU_CRONOGR_ATIVID"
        sSql = sSql & " WHERE "
        sSql = sSql & " scaCodEmpresa ='" & Replace(mscaCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND scaNroFilial = " & mscaNroFilial
        ' In single-key mode the filter adds CodPrograma and no ordering. In full mode the rows
        ' come back in ascending program code, the order LeProximo then walks.
        If mvarTotalSet = False Then
            sSql = sSql & " AND scaCodPrograma = " & mscaCodPrograma
        Else
            sSql = sSql & " ORDER BY scaCodPrograma ASC"
        End If
        '
        mvarDset = mvarCn.Execute(sSql)
        '
        If mvarDset.EOF Then
            ' Retorno 1 means no matching row, and the properties keep whatever values they held
            ' before.
            mvarRetorno = 1
            Exit Sub
        Else
            ' MOVE OS DADOS DO RECORDSET PARA OS CAMPOS DA CLASSE...
            '
            sMoveDados()
        End If

        Exit Sub

TrataErro:
        ' On error Retorno becomes 2, and any recordset that was opened stays in mvarDset until
        ' the next MontaSet or Dispose.
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub


    ''' <summary>
    ''' Only tests whether the exact key exists and does not load the row into the properties. The
    ''' result is recorded for Salva, so call this after setting the key and before saving.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        Dim sSql As String

        sSql = ""

        ' Testa se a Unidade de Banco está setada
        '
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oSauCrngAtivid:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            ' Returns False without setting mvarBuscaChave, so a later Salva still reports that
            ' BuscaChave was not executed.
            Exit Function
        End If

        ' Atualiza o Comando Sql
        '
        On Error GoTo TrataErro
        sSql = "SELECT * FROM SAU_CRONOGR_ATIVID"
        sSql = sSql & " WHERE "
        sSql = sSql & " scaCodEmpresa ='" & Replace(mscaCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND scaNroFilial = " & mscaNroFilial
        sSql = sSql & " AND scaCodPrograma = " & mscaCodPrograma
        '
        Dim dRs As ADODB.Recordset
        dRs = mvarCn.Execute(sSql)
        '
        If dRs.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        mvarBuscaChave = True

TrataFim:

        On Error Resume Next
        If Not dRs Is Nothing Then dRs.Close()
        dRs = Nothing
        Exit Function

TrataErro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' A failed lookup clears the flag so that Salva cannot act on a stale existence result.
        mvarBuscaChave = False
        BuscaChave = False
        Resume TrataFim

    End Function

    ' pModo = 1 = Inclusão
    '         2 = Alteração
    '
    Public Sub Salva(ByVal pModo As Short)

        ' bAcao 1 means INSERT and 0 means UPDATE; only these two values are produced by the
        ' checks below.
        Dim bAcao As Short
        Dim sSql As String

        sSql = ""

        If mvarBuscaChave = False Then
            VBLibrary.VB6Methods.MsgBox6("oSauCrngAtivid:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        ' Tratamento de ERRO
        '
        On Error GoTo TrataErro

        ' Testa se o Registro existe (padrão é sempre alterar se existir!)
        '
        If mvarChaveExiste = False Then
            ' Decision by key existence and mode: missing key with mode 1 inserts, missing with
            ' mode 2 gives 45, existing with mode 1 gives 15, and existing with mode 2 updates.
            ' Example: BuscaChave found the key and Salva(1) is called, so Retorno becomes 15 and
            ' nothing is written.
            If pModo = 1 Then
                bAcao = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                bAcao = 0
            End If
        End If

        ' Monta o Comando SQL
        '
        If bAcao = 1 Then
            ' Text fields pass through CR_fCheckTexto, the company code has its quotes doubled,
            ' and the numeric keys are concatenated as they are.
            sSql = "INSERT INTO SAU_CRONOGR_ATIVID("
            sSql = sSql & "scaCodEmpresa,"
            sSql = sSql & "scaNroFilial,"
            sSql = sSql & "scaCodPrograma,"
            sSql = sSql & "scaDenomPrograma,"
            sSql = sSql & "scaDataRegistro,"
            sSql = sSql & "scaDtPrevInicio,"
            sSql = sSql & "scaDtPrevFinal,"
            sSql = sSql & "scaCustoEstimado,"
            sSql = sSql & "scaObservacao1,"
            sSql = sSql & "scaObservacao2)"
            sSql = sSql & " VALUES ("
            sSql = sSql & "'" & Replace(mscaCodEmpresa, "'", "''") & "',"
            sSql = sSql & "" & mscaNroFilial & ","
            sSql = sSql & "" & mscaCodPrograma & ","
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mscaDenomPrograma) & "',"
            ' The insert path tests for blank text, so an empty or space-only date goes to the
            ' column as NULL.
            If Trim(CStr(mscaDataRegistro)) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & "" & CR77Lib.oLib.CR_FormatDataEdit(CStr(mscaDataRegistro), mvarTipoBanco, "") & ","
            End If
            If Trim(CStr(mscaDtPrevInicio)) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & "" & CR77Lib.oLib.CR_FormatDataEdit(CStr(mscaDtPrevInicio), mvarTipoBanco, "") & ","
            End If
            If Trim(CStr(mscaDtPrevFinal)) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & "" & CR77Lib.oLib.CR_FormatDataEdit(CStr(mscaDtPrevFinal), mvarTipoBanco, "") & ","
            End If
            ' The cost is converted to a string and passed through CR_DesformatVlr before being
            ' placed unquoted in the SQL.
            sSql = sSql & "" & CR77Lib.oLib.CR_DesformatVlr(CStr(mscaCustoEstimado)) & ","
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mscaObservacao1) & "',"
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mscaObservacao2) & "')"
        Else
            ' The key columns are only in the WHERE clause, never in SET, so an update cannot
            ' change a row's key.
            sSql = "UPDATE SAU_CRONOGR_ATIVID SET "
            sSql = sSql & "scaDenomPrograma ='" & CR77Lib.oLib.CR_fCheckTexto(mscaDenomPrograma) & "',"
            ' The update path uses IsDate6 instead of the blank test, so any value that is not a
            ' date, not just an empty one, is stored as NULL.
            If VBLibrary.VB6Methods.IsDate6(mscaDataRegistro) = False Then
                sSql = sSql & "scaDataRegistro = NULL,"
            Else
                sSql = sSql & "scaDataRegistro = " & CR77Lib.oLib.CR_FormatDataEdit(CStr(mscaDataRegistro), mvarTipoBanco, "") & ","
            End If
            If VBLibrary.VB6Methods.IsDate6(mscaDtPrevInicio) = False Then
                sSql = sSql & "scaDtPrevInicio = NULL,"
            Else
                sSql = sSql & "scaDtPrevInicio = " & CR77Lib.oLib.CR_FormatDataEdit(CStr(mscaDtPrevInicio), mvarTipoBanco, "") & ","
            End If
            If VBLibrary.VB6Methods.IsDate6(mscaDtPrevFinal) = False Then
                sSql = sSql & "scaDtPrevFinal = NULL,"
            Else
                sSql = sSql & "scaDtPrevFinal = " & CR77Lib.oLib.CR_FormatDataEdit(CStr(mscaDtPrevFinal), mvarTipoBanco, "") & ","
            End If
            sSql = sSql & "scaCustoEstimado = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mscaCustoEstimado)) & ","
            sSql = sSql & "scaObservacao1 ='" & CR77Lib.oLib.CR_fCheckTexto(mscaObservacao1) & "',"
            sSql = sSql & "scaObservacao2 ='" & CR77Lib.oLib.CR_fCheckTexto(mscaObservacao2) & "'"
            sSql = sSql & " WHERE "
            sSql = sSql & " scaCodEmpresa ='" & Replace(mscaCodEmpresa, "'", "''") & "'"
            sSql = sSql & " AND scaNroFilial = " & mscaNroFilial
            sSql = sSql & " AND scaCodPrograma = " & mscaCodPrograma
        End If
        '
        mvarCn.Execute(sSql)
        ' Retorno is set to 0 only after Execute returns without error; any failure jumps to
        ' TrataErro and sets 2.
        mvarRetorno = 0

TrataFim:

        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume TrataFim

    End Sub


    ''' <summary>
    ''' Copies the recordset's current row into the fields, replacing NULL columns with "" for text
    ''' and dates and 0 for numbers. Both MontaSet and LeProximo rely on it.
    ''' </summary>
    Private Sub sMoveDados()

        ' Tratamento de ERRO
        '
        On Error GoTo TrataErro

        ' Testa se o RecordSet está
        ' Vazio (Tudo já feito e nada a fazer)
        '
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        '
        If mvarDset.EOF Then
            ' Same code as "no row" in MontaSet, so callers loop until Retorno becomes 1.
            mvarRetorno = 1
            Exit Sub
        End If

        ' Passagem de Dados (Do RecordSet para os Campos da Classe)
        '
        If IsDBNull(mvarDset.Fields("scaCodEmpresa").Value) Then
            mscaCodEmpresa = ""
        Else
            mscaCodEmpresa = mvarDset.Fields("scaCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("scaNroFilial").Value) Then
            mscaNroFilial = 0
        Else
            mscaNroFilial = mvarDset.Fields("scaNroFilial").Value
        End If

        If IsDBNull(mvarDset.Fields("scaCodPrograma").Value) Then
            mscaCodPrograma = 0
        Else
            mscaCodPrograma = mvarDset.Fields("scaCodPrograma").Value
        End If

        If IsDBNull(mvarDset.Fields("scaDenomPrograma").Value) Then
            mscaDenomPrograma = ""
        Else
            mscaDenomPrograma = mvarDset.Fields("scaDenomPrograma").Value
        End If

        If IsDBNull(mvarDset.Fields("scaDataRegistro").Value) Then
            mscaDataRegistro = ""
        Else
            mscaDataRegistro = mvarDset.Fields("scaDataRegistro").Value
        End If

        If IsDBNull(mvarDset.Fields("scaDtPrevInicio").Value) Then
            mscaDtPrevInicio = ""
        Else
            mscaDtPrevInicio = mvarDset.Fields("scaDtPrevInicio").Value
        End If

        If IsDBNull(mvarDset.Fields("scaDtPrevFinal").Value) Then
            mscaDtPrevFinal = ""
        Else
            mscaDtPrevFinal = mvarDset.Fields("scaDtPrevFinal").Value
        End If

        If IsDBNull(mvarDset.Fields("scaCustoEstimado").Value) Then
            mscaCustoEstimado = 0
        Else
            ' Unlike the other columns, the cost passes through CR_fFormataValor before being
            ' stored in the Double field.
            mscaCustoEstimado = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("scaCustoEstimado").Value)
        End If

        If IsDBNull(mvarDset.Fields("scaObservacao1").Value) Then
            mscaObservacao1 = ""
        Else
            mscaObservacao1 = mvarDset.Fields("scaObservacao1").Value
        End If

        If IsDBNull(mvarDset.Fields("scaObservacao2").Value) Then
            mscaObservacao2 = ""
        Else
            mscaObservacao2 = mvarDset.Fields("scaObservacao2").Value
        End If

        ' Success is only signaled after every column has been copied; an error partway leaves
        ' some fields updated and Retorno at 2.
        mvarRetorno = 0

        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Works on the current key properties and does not require BuscaChave; a key with no row still
    ''' ends with Retorno 0.
    ''' </summary>
    Public Sub Exclui()

        Dim sSql As String

        ' Tratamento de ERRO
        '
        On Error GoTo TrataErro

        ' Both deletes run inside one transaction, so the main row and its follow-up rows are
        ' removed together or not at all.
        mvarCn.BeginTrans()

        ' Monta Comando SQL
        '
        sSql = "DELETE FROM SAU_CRONOGR_ATIVID"
        sSql = sSql & " WHERE "
        sSql = sSql & " scaCodEmpresa ='" & Replace(mscaCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND scaNroFilial = " & mscaNroFilial
        sSql = sSql & " AND scaCodPrograma = " & mscaCodPrograma
        mvarCn.Execute(sSql)

        ' Follow-up rows are matched through their own saa-prefixed columns, using the same
        ' company, branch and program values.
        sSql = "DELETE FROM SAU_CRONOGR_ATIVID_ACOMP"
        sSql = sSql & " WHERE "
        sSql = sSql & " saaCodEmpresa ='" & Replace(mscaCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND saaNroFilial = " & mscaNroFilial
        sSql = sSql & " AND saaCodPrograma = " & mscaCodPrograma
        mvarCn.Execute(sSql)

        mvarCn.CommitTrans()

        mvarRetorno = 0

        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        ' Rolls back whatever part of the transaction ran, after the error has been reported and
        ' Retorno set to 2.
        mvarCn.RollbackTrans()

    End Sub

    ''' <summary>
    ''' Advances the set opened by MontaSet and loads the next row. Errors are ignored here; the end
    ''' of the set is signaled by Retorno 1, and the properties keep the last row read.
    ''' </summary>
    Public Sub LeProximo()

        ' Tratamento de ERRO
        '
        On Error Resume Next

        ' Testa se o RecordSet está
        ' Vazio (Tudo já feito e nada a fazer)
        '
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        '
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else
            sMoveDados()
        End If

    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Releases only the recordset; the connection belongs to the caller and is neither closed nor
    ''' cleared.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        ' Destruição de Variáveis
        '
        On Error Resume Next

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

    End Sub

#Region "Class_New / Class_Initialize_VB6 / Class_Terminate_VB6 / Class_Destroy"
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' The disposing flag is not checked; cleanup is the same whichever way this is reached.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' The finalizer is suppressed after cleanup, so the recordset release does not run a
        ' second time during garbage collection.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
