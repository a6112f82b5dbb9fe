''' <summary>
''' Maps one row of the EXAME_MEDICO table, keyed by company code and exam code, onto properties,
''' and moves it to and from an ADODB connection with hand-built SQL. A caller assigns BD and
''' TipoBanco and fills the key properties. It then either loads data through one of the MontaSet
''' variants and walks further rows with LeProximo, or calls BuscaChave followed by Salva to insert
''' or update, or calls Exclui to delete the exam with its dependent rows. The open recordset is
''' shared by the MontaSet variants, sMoveDados and LeProximo, and outcomes are reported through
''' Retorno rather than raised. A service-pack number parsed when BD is assigned decides whether the
''' exmHabilitado column is read and written.
''' </summary>
Friend Class oExmMedicoPCNew
    Implements System.IDisposable

    ''' <summary>
    ''' BuscaChave sets both flags and Salva reads them. mvarBuscaChave says a key lookup finished
    ''' without error, and mvarChaveExiste says whether that lookup found a row, which makes Salva
    ''' choose between INSERT and UPDATE.
    ''' </summary>
    Private mvarChaveExiste As Boolean = False 'local copy
    Private mvarBuscaChave As Boolean = False 'local copy
    ''' <summary>
    ''' The connection is only borrowed: it is assigned through BD and never closed by this class.
    ''' The recordset in mvarDset is opened by the MontaSet variants, read by sMoveDados, advanced
    ''' by LeProximo, and closed on reopening or termination.
    ''' </summary>
    Private mvarCn As ADODB.Connection = Nothing 'local copy
    Private mvarDset As ADODB.Recordset = Nothing 'local copy
    ''' <summary>
    ''' Status of the last operation; see Retorno for the values each method leaves here.
    ''' </summary>
    Private mvarRetorno As Short 'local copy
    ''' <summary>
    ''' When True, the MontaSet variants list every exam of the company; when False, they add the
    ''' exam code from CodExameMedico to the filter. Assigning BD resets it to True.
    ''' </summary>
    Private mvarTotalSet As Boolean 'local copy
    Private mvarOrdemSet As Short 'local copy
    ''' <summary>
    ''' -1 means not yet assigned, and the MontaSet variants and BuscaChave refuse to run while it
    ''' holds. The value is also handed to CR_FormatData, and when it equals 2, Exclui runs without
    ''' a transaction.
    ''' </summary>
    Private mvarTipoBanco As Short = -1 'local copy

    Private mexmCodEmpresa As String = "" 'local copy
    Private mexmCodExameMedico As String = "" 'local copy
    Private mexmDenominacao As String = "" 'local copy
    Private mexmTipoExame As Short 'local copy
    Private mexmPeriodicidade As Short 'local copy
    Private mexmComplPartExAdm As Short 'local copy
    Private mexmComplPartExDem As Short 'local copy
    Private mexmComplPartExPer As Short 'local copy
    Private mexmComplPartExRet As Short 'local copy
    Private mexmComplPartExTrc As Short 'local copy
    Private mexmSexo As Short 'local copy
    Private mexmMenores As Short 'local copy
    Private mexmSubNormal As Short 'local copy
    Private mexmCustoExame As Double 'local copy
    Private mexmObservacao As String = "" 'local copy
    Private mexmValidade As Short 'local copy
    Private mexmIdRelAnual As Short 'local copy
    Private mexmExmASOVincGHECargos As Short 'local copy
    Private mexmExameNaoIntASO As Short 'local copy
    Private mexmExameNaoIntPPP As Short 'local copy
    Private mexmExmMedCplMenor18 As Short
    Private mexmExmMedCpl18a45 As Short
    Private mexmExmMedCplMaior45 As Short

    Private mExmHabilitado As Short
    ''' <summary>
    ''' Number parsed after "SP" in the database version string when BD is assigned. It stays 0 on a
    ''' fresh object when no "SP" is found, and only values of 24 or more make Salva and sMoveDados
    ''' include the exmHabilitado column.
    ''' </summary>
    Private iNrSP As Short
    Private mexpESProcRealizado As String = ""

    ''' <summary>
    ''' Persisted in the exmReserva column rather than in a column of its own name; sMoveDados reads
    ''' it back from there.
    ''' </summary>
    Public Property ESprocRealizado() As String
        Get
            ESprocRealizado = mexpESProcRealizado
        End Get
        Set(ByVal Value As String)
            mexpESProcRealizado = Value
        End Set
    End Property
    ''' <summary>
    ''' Together with CodExameMedico it forms the key used in every WHERE clause of this class,
    ''' always passed through fSQLTexto before being quoted.
    ''' </summary>
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mexmCodEmpresa
        End Get
        Set(ByVal Value As String)
            mexmCodEmpresa = Value
        End Set
    End Property

    Public Property CodExameMedico() As String
        Get
            CodExameMedico = mexmCodExameMedico
        End Get
        Set(ByVal Value As String)
            mexmCodExameMedico = Value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = mexmDenominacao
        End Get
        Set(ByVal Value As String)
            mexmDenominacao = Value
        End Set
    End Property

    ''' <summary>
    ''' The value 1 is the one selected when pExameOcupacional is True in MontaSet_15446 and
    ''' MontaSet_DY00002421, and any other value is selected when it is False.
    ''' </summary>
    Public Property TipoExame() As Short
        Get
            TipoExame = mexmTipoExame
        End Get
        Set(ByVal Value As Short)
            mexmTipoExame = Value
        End Set
    End Property

    Public Property Periodicidade() As Short
        Get
            Periodicidade = mexmPeriodicidade
        End Get
        Set(ByVal Value As Short)
            mexmPeriodicidade = Value
        End Set
    End Property

    Public Property ComplPartExAdm() As Short
        Get
            ComplPartExAdm = mexmComplPartExAdm
        End Get
        Set(ByVal Value As Short)
            mexmComplPartExAdm = Value
        End Set
    End Property
    Public Property ExmMedCplMenor18() As Short
        Get
            ExmMedCplMenor18 = mexmExmMedCplMenor18
        End Get
        Set(ByVal Value As Short)
            mexmExmMedCplMenor18 = Value
        End Set
    End Property
    Public Property ExmMedCpl18a45() As Short
        Get
            ExmMedCpl18a45 = mexmExmMedCpl18a45
        End Get
        Set(ByVal Value As Short)
            mexmExmMedCpl18a45 = Value
        End Set
    End Property
    Public Property ExmMedCplMaior45() As Short
        Get
            ExmMedCplMaior45 = mexmExmMedCplMaior45
        End Get
        Set(ByVal Value As Short)
            mexmExmMedCplMaior45 = Value
        End Set
    End Property

    ''' <summary>
    ''' Only stored and loaded when iNrSP is 24 or more. Otherwise Salva leaves the column out and
    ''' sMoveDados keeps whatever value the property already held.
    ''' </summary>
    Public Property ExmHabilitado() As Short
        Get
            ExmHabilitado = mExmHabilitado
        End Get
        Set(ByVal Value As Short)
            mExmHabilitado = Value
        End Set
    End Property

    Public Property ComplPartExDem() As Short
        Get
            ComplPartExDem = mexmComplPartExDem
        End Get
        Set(ByVal Value As Short)
            mexmComplPartExDem = Value
        End Set
    End Property
    Public Property ComplPartExPer() As Short
        Get
            ComplPartExPer = mexmComplPartExPer
        End Get
        Set(ByVal Value As Short)
            mexmComplPartExPer = Value
        End Set
    End Property
    Public Property ComplPartExRet() As Short
        Get
            ComplPartExRet = mexmComplPartExRet
        End Get
        Set(ByVal Value As Short)
            mexmComplPartExRet = Value
        End Set
    End Property
    Public Property ComplPartExTrc() As Short
        Get
            ComplPartExTrc = mexmComplPartExTrc
        End Get
        Set(ByVal Value As Short)
            mexmComplPartExTrc = Value
        End Set
    End Property
    Public Property Sexo() As Short
        Get
            Sexo = mexmSexo
        End Get
        Set(ByVal Value As Short)
            mexmSexo = Value
        End Set
    End Property
    Public Property Menores() As Short
        Get
            Menores = mexmMenores
        End Get
        Set(ByVal Value As Short)
            mexmMenores = Value
        End Set
    End Property
    Public Property SubNormal() As Short
        Get
            SubNormal = mexmSubNormal
        End Get
        Set(ByVal Value As Short)
            mexmSubNormal = Value
        End Set
    End Property

    ''' <summary>
    ''' Salva writes it through CR_DesformatVlr, and sMoveDados reads it back through
    ''' CR_fFormataValor and CDbl. The SQL text therefore carries the library's rendering of the
    ''' number, not the raw Double.
    ''' </summary>
    Public Property CustoExame() As Double
        Get
            CustoExame = mexmCustoExame
        End Get
        Set(ByVal Value As Double)
            mexmCustoExame = Value
        End Set
    End Property

    Public Property Observacao() As String
        Get
            Observacao = mexmObservacao
        End Get
        Set(ByVal Value As String)
            mexmObservacao = Value
        End Set
    End Property

    Public Property Validade() As Short
        Get
            Validade = mexmValidade
        End Get
        Set(ByVal Value As Short)
            mexmValidade = Value
        End Set
    End Property

    Public Property IdRelAnual() As Short
        Get
            IdRelAnual = mexmIdRelAnual
        End Get
        Set(ByVal Value As Short)
            mexmIdRelAnual = Value
        End Set
    End Property

    Public Property ExmASOVincGHECargos() As Short
        Get
            ExmASOVincGHECargos = mexmExmASOVincGHECargos
        End Get
        Set(ByVal Value As Short)
            mexmExmASOVincGHECargos = Value
        End Set
    End Property

    Public Property ExameNaoIntASO() As Short
        Get
            ExameNaoIntASO = mexmExameNaoIntASO
        End Get
        Set(ByVal Value As Short)
            mexmExameNaoIntASO = Value
        End Set
    End Property

    Public Property ExameNaoIntPPP() As Short
        Get
            ExameNaoIntPPP = mexmExameNaoIntPPP
        End Get
        Set(ByVal Value As Short)
            mexmExameNaoIntPPP = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a connection also switches the object to full-company listing mode and reads the
    ''' database version once to derive iNrSP.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            Dim sSP As Short, sVersao As String, iFim As Short

            mvarCn = Value
            ' Because of this, a caller that wants a single exam from a MontaSet variant must set
            ' TotalSet to False after assigning BD, not before.
            mvarTotalSet = True

            ' Example: if the string contains "SP24)" with "S" at position 10, sSP is 10 and iFim
            ' finds the ")" at 14. Mid then takes 14 - 12 = 2 characters from position 12, and Val
            ' turns "24" into 24.
            sVersao = CR77Lib.oModObj.CR_f76GetDBVersao()
            sSP = InStr(sVersao, "SP")
            ' When the string has no "SP", iNrSP keeps its previous value.
            If sSP > 0 Then
                iFim = InStr(sSP, sVersao, ")")
                iNrSP = Val(Mid(sVersao, sSP + 2, iFim - (sSP + 2)))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 0 after a row was loaded or a save or delete succeeded. 1 when a query returned no rows or
    ''' LeProximo ran past the end. 2 after a missing setting or a trapped error. 15 when Salva was
    ''' asked to insert an existing key, and 45 when asked to update a missing one. BuscaChave does
    ''' not change it.
    ''' </summary>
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

    ''' <summary>
    ''' Doubling each apostrophe keeps a quote inside a value from ending the SQL literal early. For
    ''' example, A'B becomes A''B, which the database reads back as A'B.
    ''' </summary>
    Private Function fSQLTexto(ByVal pValor As String) As String
        'Duplica os apóstrofos para uso seguro do texto dentro do SQL
        fSQLTexto = Replace(pValor, "'", "''")
    End Function

    ''' <summary>
    ''' Closes any earlier recordset and runs one SELECT on EXAME_MEDICO for the current company,
    ''' filtered either by the current exam code or by nothing more. It then loads the first row
    ''' into the properties, and LeProximo steps through the remaining rows.
    ''' </summary>
    Public Sub MontaSet()
        '**********************************************************************************
        'Descrição: Retorna o dataset de acordo com o caminho informado que é o seguinte:
        '           1 - pelo código do exame
        '           2 - chave total (empresa)
        'Parametros: Nenhum
        '**********************************************************************************
        Dim vSQL As String

        vSQL = ""

        'Verifica se os parametros foram informados
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oExmMedicoPC:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oExmMedicoPC:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        'Verifica se já tem DataSet aberto, e fecha-o se estiver
        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        vSQL = "SELECT * FROM EXAME_MEDICO"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " exmCodEmpresa ='" & fSQLTexto(mexmCodEmpresa) & "'"

        ' With TotalSet True the rows come sorted by exam code, which is also the order LeProximo
        ' delivers them in.
        If Not mvarTotalSet Then
            vSQL = vSQL & " AND exmCodExameMedico ='" & fSQLTexto(mexmCodExameMedico) & "'"
        Else
            vSQL = vSQL & " ORDER BY exmCodExameMedico"
        End If
        mvarDset = mvarCn.Execute(vSQL, , 0)

        ' An empty result leaves the properties as they were and sets Retorno to 1. Otherwise
        ' sMoveDados copies the first row and sets Retorno itself.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

        Exit Sub

TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Same flow as MontaSet with an extra filter on exmTipoExame: True keeps only rows whose type
    ''' is 1, and False keeps rows of any other type. Under SQL comparison rules, a row whose
    ''' exmTipoExame is NULL matches neither branch.
    ''' </summary>
    Public Sub MontaSet_15446(ByVal pExameOcupacional As Boolean)
        '**********************************************************************************
        'Descrição: Retorna o dataset de acordo com o tipo do exame
        '           1 - pelo código do exame
        '           2 - chave total (empresa)
        'Parametros: Nenhum
        '**********************************************************************************
        On Error GoTo TrataErro

        Dim vSQL As String

        vSQL = ""

        'Verifica se os parametros foram informados
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oExmMedicoPC:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oExmMedicoPC:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        'Verifica se já tem DataSet aberto, e fecha-o se estiver
        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        vSQL = "SELECT * FROM EXAME_MEDICO"
        vSQL = vSQL & " WHERE "
        vSQL &= "exmCodEmpresa = '" & fSQLTexto(mexmCodEmpresa) & "'"
        If pExameOcupacional Then
            vSQL &= " AND exmTipoExame = 1"
        Else
            vSQL &= " AND exmTipoExame <> 1"
        End If

        If Not mvarTotalSet Then
            vSQL = vSQL & " AND exmCodExameMedico = '" & fSQLTexto(mexmCodExameMedico) & "'"
        Else
            vSQL = vSQL & " ORDER BY exmCodExameMedico"
        End If
        mvarDset = mvarCn.Execute(vSQL, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

        Exit Sub

TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet_15446")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Lists exams of the current company that are linked to rows in SAU_CONVOCACAO, with the same
    ''' type split as MontaSet_15446 and an optional range on scnDataExame. Because of the inner
    ''' join, an exam without any convocation is left out. An exam with several matching
    ''' convocations appears once per convocation, so LeProximo can deliver the same exam code more
    ''' than once.
    ''' </summary>
    Public Sub MontaSet_DY00002421(ByVal pExameOcupacional As Boolean, ByVal pDataExameInicio As String, ByVal pDataExameFim As String)
        '**********************************************************************************
        'Descrição: Retorna o dataset de acordo com o tipo do exame
        '           1 - pelo código do exame
        '           2 - chave total (empresa)
        'Parametros: Nenhum
        '**********************************************************************************
        On Error GoTo TrataErro

        Dim vSQL As String

        vSQL = ""

        'Verifica se os parametros foram informados
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oExmMedicoPC:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oExmMedicoPC:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        'Verifica se já tem DataSet aberto, e fecha-o se estiver
        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' Only EXAME_MEDICO columns are selected, so sMoveDados finds the same field names it
        ' reads for the other MontaSet variants.
        vSQL = "SELECT EXAME_MEDICO.*"
        vSQL &= " FROM "
        vSQL &= "EXAME_MEDICO INNER JOIN SAU_CONVOCACAO ON EXAME_MEDICO.exmCodExameMedico = SAU_CONVOCACAO.scnCodExameMedico"
        vSQL &= " WHERE "
        vSQL &= "EXAME_MEDICO.exmCodEmpresa = '" & fSQLTexto(mexmCodEmpresa) & "'"
        If pExameOcupacional Then
            vSQL &= " AND EXAME_MEDICO.exmTipoExame = 1"
        Else
            vSQL &= " AND EXAME_MEDICO.exmTipoExame <> 1"
        End If


        ' The range applies only when both dates are filled; if either is empty, no date filter is
        ' used at all. BETWEEN includes both ends, and the CR_FormatData result is placed in the
        ' SQL without quotes added by this code.
        If pDataExameInicio <> "" And pDataExameFim <> "" Then
            vSQL &= " AND SAU_CONVOCACAO.scnDataExame BETWEEN " & CR77Lib.oLib.CR_FormatData(pDataExameInicio, mvarTipoBanco)
            vSQL &= " AND " & CR77Lib.oLib.CR_FormatData(pDataExameFim, mvarTipoBanco)
        End If

        If Not mvarTotalSet Then
            vSQL = vSQL & " AND EXAME_MEDICO.exmCodExameMedico = '" & fSQLTexto(mexmCodExameMedico) & "'"
        Else
            vSQL = vSQL & " ORDER BY EXAME_MEDICO.exmCodExameMedico ASC"
        End If
        mvarDset = mvarCn.Execute(vSQL, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

        Exit Sub

TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet_DY00002421")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Runs a SELECT on the full key and records whether a row came back. The flags describe the
    ''' key as it was at this call, so changing CodEmpresa or CodExameMedico afterwards leaves Salva
    ''' deciding on the old key.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        '**********************************************************************************
        'Descrição: Serve para verificar se a chave já existe
        'Parametros:  Nenhum
        'Retorno: True ou False
        '**********************************************************************************
        Dim xDset As ADODB.Recordset
        Dim vSQL As String

        vSQL = ""

        ' Returning here leaves the result False and mvarBuscaChave unchanged, and Retorno is not
        ' touched.
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oExmMedicoPC:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo TrataErro

        vSQL = "SELECT * FROM EXAME_MEDICO"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " exmCodEmpresa ='" & fSQLTexto(mexmCodEmpresa) & "'"
        vSQL = vSQL & " AND exmCodExameMedico ='" & fSQLTexto(mexmCodExameMedico) & "'"

        ' Uses its own local recordset, so the cursor in mvarDset that LeProximo walks is not
        ' disturbed.
        xDset = mvarCn.Execute(vSQL, , 0)

        If xDset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        ' Set only after the query succeeded. The error path below clears it, so Salva refuses to
        ' run after a failed lookup.
        mvarBuscaChave = True

' Reached from the normal path and, through Resume, from the error path, so the local recordset is
' closed in both cases.
TrataSaida:
        If Not xDset Is Nothing Then xDset.Close()
        xDset = Nothing
        Exit Function

TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume TrataSaida
    End Function

    ''' <summary>
    ''' pModo 1 asks for an insert and any other value for an update, and the request is checked
    ''' against mvarChaveExiste from the last BuscaChave. Key absent with pModo 1 gives INSERT, and
    ''' key present with pModo 2 gives UPDATE. Key absent with pModo 2 returns 45, key present with
    ''' pModo 1 returns 15, and neither mismatch sends any SQL.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        '**********************************************************************************
        'Descrição: Insere ou altere o registro no banco de dados
        'Parametros:  Nenhum
        '**********************************************************************************
        Dim vSQL As String
        Dim vOperacao As Short

        vSQL = ""

        'Só salva se o método de buscachave tiver sido executado
        If Not mvarBuscaChave Then
            VBLibrary.VB6Methods.MsgBox6("oExmMedicoPC:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        If Not mvarChaveExiste Then
            If pModo <> 1 Then
                mvarRetorno = 45
                Exit Sub
            End If
            ' vOperacao 1 selects the INSERT branch below and 0 the UPDATE branch.
            vOperacao = 1
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            End If
            vOperacao = 0
        End If

        ' The column list and the VALUES list must stay in the same order. exmReserva is the 24th
        ' column and receives ESprocRealizado, and exmHabilitado is appended to both lists under
        ' the same iNrSP test, so adding a column means editing both halves in step.
        If vOperacao = 1 Then
            vSQL = "INSERT INTO EXAME_MEDICO("
            vSQL = vSQL & "exmCodEmpresa,"
            vSQL = vSQL & "exmCodExameMedico,"
            vSQL = vSQL & "exmDenominacao,"
            vSQL = vSQL & "exmTipoExame,"
            vSQL = vSQL & "exmPeriodicidade,"
            vSQL = vSQL & "exmComplPartExAdm,"
            vSQL = vSQL & "exmComplPartExDem,"
            vSQL = vSQL & "exmComplPartExPer,"
            vSQL = vSQL & "exmComplPartExRet,"
            vSQL = vSQL & "exmComplPartExTrc,"
            vSQL = vSQL & "exmSexo,"
            vSQL = vSQL & "exmMenores,"
            vSQL = vSQL & "exmSubNormal,"
            vSQL = vSQL & "exmCustoExame,"
            vSQL = vSQL & "exmObservacao,"
            vSQL = vSQL & "exmValidade,"
            vSQL = vSQL & "exmIdRelAnual, exmExmASOVincGHECargos,exmExameNaoIntASO,exmExameNaoIntPPP,"
            vSQL = vSQL & "exmExmMedCplMenor18,exmExmMedCpl18a45,exmExmMedCplMaior45"
            vSQL = vSQL & ",exmReserva"
            If iNrSP >= 24 Then vSQL = vSQL & ",exmHabilitado"
            vSQL = vSQL & ")"
            vSQL = vSQL & " VALUES ("
            vSQL = vSQL & "'" & fSQLTexto(mexmCodEmpresa) & "',"
            vSQL = vSQL & "'" & fSQLTexto(mexmCodExameMedico) & "',"
            ' Denominacao and Observacao go through CR_fCheckTexto, key and reserve text go
            ' through fSQLTexto, and the Short fields are concatenated as bare numbers.
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexmDenominacao) & "',"
            vSQL = vSQL & mexmTipoExame & ","
            vSQL = vSQL & mexmPeriodicidade & ","
            vSQL = vSQL & mexmComplPartExAdm & ","
            vSQL = vSQL & mexmComplPartExDem & ","
            vSQL = vSQL & mexmComplPartExPer & ","
            vSQL = vSQL & mexmComplPartExRet & ","
            vSQL = vSQL & mexmComplPartExTrc & ","
            vSQL = vSQL & mexmSexo & ","
            vSQL = vSQL & mexmMenores & ","
            vSQL = vSQL & mexmSubNormal & ","
            vSQL = vSQL & CR77Lib.oLib.CR_DesformatVlr(mexmCustoExame) & ","
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexmObservacao) & "',"
            vSQL = vSQL & mexmValidade & ","
            vSQL = vSQL & mexmIdRelAnual & ","
            vSQL = vSQL & mexmExmASOVincGHECargos & ","
            vSQL = vSQL & mexmExameNaoIntASO & ","
            vSQL = vSQL & mexmExameNaoIntPPP & ","
            vSQL = vSQL & mexmExmMedCplMenor18 & ","
            vSQL = vSQL & mexmExmMedCpl18a45 & ","
            vSQL = vSQL & mexmExmMedCplMaior45 & ","
            ' Last value before the optional exmHabilitado, so it carries no trailing comma; the
            ' comma for exmHabilitado is added together with that value.
            vSQL = vSQL & "'" & fSQLTexto(mexpESProcRealizado) & "'"
            If iNrSP >= 24 Then vSQL = vSQL & "," & mExmHabilitado
            vSQL = vSQL & ")"

        Else
            ' The key columns appear only in the WHERE clause, so an update never changes
            ' CodEmpresa or CodExameMedico of a stored row.
            vSQL = "UPDATE EXAME_MEDICO SET "
            vSQL = vSQL & "exmDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(mexmDenominacao) & "',"
            vSQL = vSQL & "exmTipoExame = " & mexmTipoExame & ","
            vSQL = vSQL & "exmPeriodicidade = " & mexmPeriodicidade & ","
            vSQL = vSQL & "exmComplPartExAdm = " & mexmComplPartExAdm & ","
            vSQL = vSQL & "exmComplPartExDem = " & mexmComplPartExDem & ","
            vSQL = vSQL & "exmComplPartExPer = " & mexmComplPartExPer & ","
            vSQL = vSQL & "exmComplPartExRet = " & mexmComplPartExRet & ","
            vSQL = vSQL & "exmComplPartExTrc = " & mexmComplPartExTrc & ","
            vSQL = vSQL & "exmSexo = " & mexmSexo & ","
            vSQL = vSQL & "exmMenores = " & mexmMenores & ","
            vSQL = vSQL & "exmSubNormal = " & mexmSubNormal & ","
            vSQL = vSQL & "exmCustoExame = " & CR77Lib.oLib.CR_DesformatVlr(mexmCustoExame) & ","
            vSQL = vSQL & "exmObservacao ='" & CR77Lib.oLib.CR_fCheckTexto(mexmObservacao) & "',"
            vSQL = vSQL & "exmValidade = " & mexmValidade & ","
            vSQL = vSQL & "exmIdRelAnual = " & mexmIdRelAnual & ","
            vSQL = vSQL & "exmExmASOVincGHECargos = " & mexmExmASOVincGHECargos & ","
            vSQL = vSQL & "exmExameNaoIntASO = " & mexmExameNaoIntASO & ","
            vSQL = vSQL & "exmExameNaoIntPPP = " & mexmExameNaoIntPPP & ","
            vSQL = vSQL & "exmReserva ='" & fSQLTexto(mexpESProcRealizado) & "',"
            vSQL = vSQL & "exmExmMedCplMenor18 = " & mexmExmMedCplMenor18 & ","
            vSQL = vSQL & "exmExmMedCpl18a45 = " & mexmExmMedCpl18a45 & ","
            ' No trailing comma here, because exmHabilitado, when present, brings its own leading
            ' comma.
            vSQL = vSQL & "exmExmMedCplMaior45 = " & mexmExmMedCplMaior45
            If iNrSP >= 24 Then vSQL = vSQL & ",exmHabilitado = " & mExmHabilitado
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " exmCodEmpresa ='" & fSQLTexto(mexmCodEmpresa) & "'"
            vSQL = vSQL & " AND exmCodExameMedico ='" & fSQLTexto(mexmCodExameMedico) & "'"

        End If
        mvarCn.Execute(vSQL)

        mvarRetorno = 0

TrataSaida:
        Exit Sub

TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume TrataSaida
    End Sub

    ''' <summary>
    ''' Copies each column of the current row of mvarDset into the backing fields, turning NULL into
    ''' an empty string for text and 0 for numbers, then sets Retorno to 0. Each MontaSet variant
    ''' and LeProximo call it after positioning the cursor.
    ''' </summary>
    Private Sub sMoveDados()
        '**********************************************************************************
        'Descrição: Fica responsável por passar os dados do DataSet para as variaveis do objeto
        'Parametros:  Nenhum
        'Retorno: Nenhum
        '**********************************************************************************
        On Error GoTo TrataErro

        'Verifica se o DataSet é vazio
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        'Verifica se o DataSet é vazio
        If (mvarDset).EOF Then
            mvarRetorno = 1
            Exit Sub
        End If


        ' Columns are looked up by name, so a missing column raises an error that lands in
        ' TrataErro with Retorno 2. Fields read before that point keep their new values, and the
        ' rest keep their previous ones.
        If IsDBNull((mvarDset("exmCodEmpresa").Value)) Then
            mexmCodEmpresa = ""
        Else
            mexmCodEmpresa = CStr(mvarDset("exmCodEmpresa").Value)
        End If

        If IsDBNull((mvarDset("exmCodExameMedico").Value)) Then
            mexmCodExameMedico = ""
        Else
            mexmCodExameMedico = CStr(mvarDset("exmCodExameMedico").Value)
        End If

        If IsDBNull((mvarDset("exmDenominacao").Value)) Then
            mexmDenominacao = ""
        Else
            mexmDenominacao = CStr(mvarDset("exmDenominacao").Value)
        End If

        If IsDBNull((mvarDset("exmTipoExame").Value)) Then
            mexmTipoExame = 0
        Else
            mexmTipoExame = CShort(mvarDset("exmTipoExame").Value)
        End If

        If IsDBNull((mvarDset("exmPeriodicidade").Value)) Then
            mexmPeriodicidade = 0
        Else
            mexmPeriodicidade = CShort(mvarDset("exmPeriodicidade").Value)
        End If

        If IsDBNull((mvarDset("exmComplPartExAdm").Value)) Then
            mexmComplPartExAdm = 0
        Else
            mexmComplPartExAdm = CShort(mvarDset("exmComplPartExAdm").Value)
        End If

        If IsDBNull((mvarDset("exmComplPartExDem").Value)) Then
            mexmComplPartExDem = 0
        Else
            mexmComplPartExDem = CShort(mvarDset("exmComplPartExDem").Value)
        End If

        If IsDBNull((mvarDset("exmComplPartExPer").Value)) Then
            mexmComplPartExPer = 0
        Else
            mexmComplPartExPer = CShort(mvarDset("exmComplPartExPer").Value)
        End If

        If IsDBNull((mvarDset("exmComplPartExRet").Value)) Then
            mexmComplPartExRet = 0
        Else
            mexmComplPartExRet = CShort(mvarDset("exmComplPartExRet").Value)
        End If

        If IsDBNull((mvarDset("exmComplPartExTrc").Value)) Then
            mexmComplPartExTrc = 0
        Else
            mexmComplPartExTrc = CShort(mvarDset("exmComplPartExTrc").Value)
        End If

        If IsDBNull((mvarDset("exmSexo").Value)) Then
            mexmSexo = 0
        Else
            mexmSexo = CShort(mvarDset("exmSexo").Value)
        End If

        If IsDBNull((mvarDset("exmMenores").Value)) Then
            mexmMenores = 0
        Else
            mexmMenores = CShort(mvarDset("exmMenores").Value)
        End If

        If IsDBNull((mvarDset("exmSubNormal").Value)) Then
            mexmSubNormal = 0
        Else
            mexmSubNormal = CShort(mvarDset("exmSubNormal").Value)
        End If

        If IsDBNull((mvarDset("exmCustoExame").Value)) Then
            mexmCustoExame = 0
        Else
            mexmCustoExame = CDbl(CR77Lib.oLib.CR_fFormataValor(mvarDset("exmCustoExame").Value))
        End If

        If IsDBNull((mvarDset("exmObservacao").Value)) Then
            mexmObservacao = ""
        Else
            mexmObservacao = CStr(mvarDset("exmObservacao").Value)
        End If

        If IsDBNull((mvarDset("exmValidade").Value)) Then
            mexmValidade = 0
        Else
            mexmValidade = CShort(mvarDset("exmValidade").Value)
        End If

        If IsDBNull((mvarDset("exmIdRelAnual").Value)) Then
            mexmIdRelAnual = 0
        Else
            mexmIdRelAnual = CShort(mvarDset("exmIdRelAnual").Value)
        End If

        If IsDBNull((mvarDset("exmExmASOVincGHECargos").Value)) Then
            mexmExmASOVincGHECargos = 0
        Else
            mexmExmASOVincGHECargos = CShort(mvarDset("exmExmASOVincGHECargos").Value)
        End If

        ' Starting from 0 means a NULL value and a value that IsDate accepts both end as 0. A
        ' date-like value only triggers the warning box and is not converted.
        mexmExameNaoIntASO = 0
        If Not IsDBNull(mvarDset("exmExameNaoIntASO").Value) Then
            If IsDate(mvarDset("exmExameNaoIntASO").Value) Then
                MessageBox.Show("O campo exmExameNaoIntASO foi criado como tipo Data. Contate o suporte.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                mexmExameNaoIntASO = CShort(mvarDset("exmExameNaoIntASO").Value)
            End If

        End If

        mexmExameNaoIntPPP = 0
        If Not IsDBNull(mvarDset("exmExameNaoIntPPP").Value) Then
            If IsDate(mvarDset("exmExameNaoIntPPP").Value) Then
                MessageBox.Show("O campo exmExameNaoIntPPP foi criado como tipo Data. Contate o suporte.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                mexmExameNaoIntPPP = CShort(mvarDset("exmExameNaoIntPPP").Value)
            End If

        End If

        If IsDBNull((mvarDset("exmExmMedCplMenor18").Value)) Then
            mexmExmMedCplMenor18 = 0
        Else
            mexmExmMedCplMenor18 = CShort(mvarDset("exmExmMedCplMenor18").Value)
        End If

        If IsDBNull((mvarDset("exmExmMedCpl18a45").Value)) Then
            mexmExmMedCpl18a45 = 0
        Else
            mexmExmMedCpl18a45 = CShort(mvarDset("exmExmMedCpl18a45").Value)
        End If

        If IsDBNull((mvarDset("exmExmMedCplMaior45").Value)) Then
            mexmExmMedCplMaior45 = 0
        Else
            mexmExmMedCplMaior45 = CShort(mvarDset("exmExmMedCplMaior45").Value)
        End If

        ' This is where the value Salva writes from ESprocRealizado is read back.
        If IsDBNull((mvarDset("exmreserva").Value)) Then
            mexpESProcRealizado = ""
        Else
            mexpESProcRealizado = CStr(mvarDset("exmreserva").Value)
        End If

        ' The column is read only when iNrSP is 24 or more. Otherwise mExmHabilitado is left as it
        ' was, so a value from a previous row or assignment can remain.
        If iNrSP >= 24 Then
            If IsDBNull((mvarDset("ExmHabilitado").Value)) Then
                mExmHabilitado = 0
            Else
                mExmHabilitado = CShort(mvarDset("ExmHabilitado").Value)
            End If
        End If

        mvarRetorno = 0

        Exit Sub

TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes the exam row for the current key, together with its rows in SAU_EXM_COMPL_QI,
    ''' SAU_EXM_COMPL_QII and SAU_PER_EXM_OCUP, matching each table's company and exam-code columns.
    ''' It works from the key properties alone, not from the open recordset.
    ''' </summary>
    Public Sub Exclui()
        '**********************************************************************************
        'Descrição: Excluir o registro corrente
        'Parametros:  Nenhum
        'Retorno: Nenhum
        '**********************************************************************************
        Dim vSQL As String

        vSQL = ""

        On Error GoTo TrataErro

        'Inicializa a transação
        If mvarTipoBanco <> 2 Then mvarCn.BeginTrans()

        vSQL = "DELETE FROM EXAME_MEDICO"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " exmCodEmpresa ='" & fSQLTexto(mexmCodEmpresa) & "'"
        vSQL = vSQL & " AND exmCodExameMedico ='" & fSQLTexto(mexmCodExameMedico) & "'"
        mvarCn.Execute(vSQL)


        vSQL = "DELETE FROM SAU_EXM_COMPL_QI"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " sq1CodEmpresa ='" & fSQLTexto(mexmCodEmpresa) & "'"
        vSQL = vSQL & " AND sq1CodExameMedico ='" & fSQLTexto(mexmCodExameMedico) & "'"
        mvarCn.Execute(vSQL)

        vSQL = "DELETE FROM SAU_EXM_COMPL_QII"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " sq2CodEmpresa ='" & fSQLTexto(mexmCodEmpresa) & "'"
        vSQL = vSQL & " AND sq2CodExameMedico ='" & fSQLTexto(mexmCodExameMedico) & "'"
        mvarCn.Execute(vSQL)

        vSQL = "DELETE FROM SAU_PER_EXM_OCUP"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " seoCodEmpresa ='" & fSQLTexto(mexmCodEmpresa) & "'"
        vSQL = vSQL & " AND seoCodExameMedico ='" & fSQLTexto(mexmCodExameMedico) & "'"
        mvarCn.Execute(vSQL)

        'Confirma a transação
        If mvarTipoBanco <> 2 Then mvarCn.CommitTrans()

        mvarRetorno = 0

        Exit Sub

TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        ' The rollback is only attempted under the same TipoBanco test that opened the transaction
        ' above.
        If mvarTipoBanco <> 2 Then mvarCn.RollbackTrans()
    End Sub

    ''' <summary>
    ''' Advances the recordset opened by the last MontaSet call and loads the new row, with Retorno
    ''' 1 marking the end. On Error Resume Next makes errors raised in this method skip to the next
    ''' statement instead of reaching a handler.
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
        Else
            sMoveDados()
        End If
    End Sub


    ''' <summary>
    ''' Empty; it is the initialization hook that New calls.
    ''' </summary>
    Private Sub Class_Initialize_VB6()
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes and releases only the recordset; the connection assigned through BD stays open for
    ''' its owner. Errors while closing are ignored by On Error Resume Next.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        mvarDset = Nothing
    End Sub
    ''' <summary>
    ''' Runs the same recordset cleanup when the object is collected without Dispose having been
    ''' called.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub
    ''' <summary>
    ''' Runs the cleanup and then suppresses finalization, so the cleanup is not repeated by
    ''' Finalize for this object.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Call Class_Terminate_VB6()
    End Sub
End Class
