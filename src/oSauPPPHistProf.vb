' Reads and writes rows of the SAU_PERFIL_PROF_LOTAC table through an ADO connection supplied by
' the caller, keeping one row's columns in private fields exposed as properties. A row is
' identified by company, person, branch, start date and position start date. MontaSet queries and
' loads the first row, LeProximo walks the rest, BuscaChave checks whether the key exists, Salva
' inserts or updates, and Exclui deletes. Salva reads the flags left by the latest BuscaChave, so
' that call must come first. Except BuscaChave, which returns a Boolean, the public methods report
' through Retorno: 0 success, 1 no row, 2 error, 15 or 45 for a rejected save mode.
Option Strict Off
Option Explicit On

Imports CR77Lib.oLib
Imports CR77Lib.oErr
Imports VBLibrary.VB6Methods

Friend Class oSauPPPHistProf
    Implements IDisposable

    '*****************************************************************
    '*** Nome Objeto de Acesso a Dados: clsSauPPPHistProf  (Tabela: SAU_PERFIL_PROF_LOTAC)
    '*** Versao Gerador Codigo: 7.02
    '*** Gerado em: 05/06/2012 17:08:51
    '*****************************************************************


    '** Variaveis locais para propriedades **
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' Both flags are set by BuscaChave; Salva refuses to run while mvarBuscaChave is False and
    ''' uses mvarChaveExiste to choose between INSERT and UPDATE.
    ''' </summary>
    Private mvarBuscaChave As Boolean
    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset    '** Objeto Recordset para retorno de consultas SQL
    ''' <summary>
    ''' Values used in this class: 0 success, 1 no row or end of set, 2 error or missing setup, 15
    ''' insert over an existing key, 45 update of a missing key.
    ''' </summary>
    Private mvarRetorno As Short            '** Indica se método teve erro na execução
    ''' <summary>
    ''' When True, MontaSet filters only by company and person and returns every matching row; when
    ''' False it also filters by branch and both start dates.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' 1 sorts MontaSet by spgDataInicialCargo ascending; any other value, including the default 0,
    ''' sorts descending.
    ''' </summary>
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' Starts as -1 in New, which MontaSet and BuscaChave treat as not informed; it is also passed
    ''' to the date-formatting helpers.
    ''' </summary>
    Private mvarTipoBanco As Short
    Private mvarBDEsquema As String

    '*** Variáveis locais para propriedades deste objeto ***
    Private mspgCodEmpresa As String
    Private mspgCodPessoa As Integer
    Private mspgNroFilial As Short
    ''' <summary>
    ''' The four date fields are Object because sMoveDados stores either the column value or an
    ''' empty string for NULL, and Salva tests both forms.
    ''' </summary>
    Private mspgDataInicial As Object
    Private mspgDataFinal As Object
    Private mspgDataInicialCargo As Object
    Private mspgDataFinalCargo As Object
    Private mspgCodLotacao As String
    Private mspgDenomLotacao As String
    Private mspgNroFilialLotacao As Short
    Private mspgCodCargo As String
    Private mspgDenomCargo As String
    Private mspgCodFuncao As Short
    Private mspgDenomFuncao As String
    Private mspgCBO As String
    Private mspgCnpjCeiEfetivo As String
    Private mspgCodigoGfip As String
    ''' <summary>
    ''' 9 makes MontaSet add a filter on spgIdGer, 0 makes Salva leave the spgIdGer column out;
    ''' sMoveDados never loads it, so it keeps whatever the caller set.
    ''' </summary>
    Private mspgIdGer As Short

    ' Propriedades para receber parametros do objeto
    Public WriteOnly Property IdGer As String
        Set(ByVal Value As String)
            ' Under Option Strict Off the string is converted to Short here; text that is not
            ' numeric raises a conversion error at assignment.
            mspgIdGer = Value
        End Set
    End Property


    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mspgCodEmpresa
        End Get
        Set(ByVal Value As String)
            mspgCodEmpresa = Value
        End Set
    End Property

    Public Property CnpjCeiEfetivo() As String
        Get
            CnpjCeiEfetivo = mspgCnpjCeiEfetivo
        End Get
        Set(ByVal Value As String)
            mspgCnpjCeiEfetivo = Value
        End Set
    End Property

    Public Property CodigoGfip() As String
        Get
            CodigoGfip = mspgCodigoGfip
        End Get
        Set(ByVal Value As String)
            mspgCodigoGfip = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mspgCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mspgCodPessoa = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = mspgNroFilial
        End Get
        Set(ByVal Value As Short)
            mspgNroFilial = Value
        End Set
    End Property

    Public Property DataInicial() As Object
        Get
            DataInicial = mspgDataInicial
        End Get
        Set(ByVal Value As Object)
            mspgDataInicial = Value
        End Set
    End Property

    Public Property DataFinal() As Object
        Get
            DataFinal = mspgDataFinal
        End Get
        Set(ByVal Value As Object)
            mspgDataFinal = Value
        End Set
    End Property

    Public Property DataInicialCargo() As Object
        Get
            DataInicialCargo = mspgDataInicialCargo
        End Get
        Set(ByVal Value As Object)
            mspgDataInicialCargo = Value
        End Set
    End Property

    Public Property DataFinalCargo() As Object
        Get
            DataFinalCargo = mspgDataFinalCargo
        End Get
        Set(ByVal Value As Object)
            mspgDataFinalCargo = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mspgCodLotacao
        End Get
        Set(ByVal Value As String)
            mspgCodLotacao = Value
        End Set
    End Property

    Public Property DenomLotacao() As String
        Get
            DenomLotacao = mspgDenomLotacao
        End Get
        Set(ByVal Value As String)
            mspgDenomLotacao = Value
        End Set
    End Property

    Public Property NroFilialLotacao() As Short
        Get
            NroFilialLotacao = mspgNroFilialLotacao
        End Get
        Set(ByVal Value As Short)
            mspgNroFilialLotacao = Value
        End Set
    End Property

    Public Property CodCargo() As String
        Get
            CodCargo = mspgCodCargo
        End Get
        Set(ByVal Value As String)
            mspgCodCargo = Value
        End Set
    End Property

    Public Property DenomCargo() As String
        Get
            DenomCargo = mspgDenomCargo
        End Get
        Set(ByVal Value As String)
            mspgDenomCargo = Value
        End Set
    End Property

    Public Property CodFuncao() As Short
        Get
            CodFuncao = mspgCodFuncao
        End Get
        Set(ByVal Value As Short)
            mspgCodFuncao = Value
        End Set
    End Property

    Public Property DenomFuncao() As String
        Get
            DenomFuncao = mspgDenomFuncao
        End Get
        Set(ByVal Value As String)
            mspgDenomFuncao = Value
        End Set
    End Property

    Public Property CBO() As String
        Get
            CBO = mspgCBO
        End Get
        Set(ByVal Value As String)
            mspgCBO = Value
        End Set
    End Property

    ' Propriedades para acesso a variaveis locais
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' Assigning the connection also turns TotalSet on, so a caller wanting the
            ' key-restricted query must set TotalSet to False after setting BD, not before.
            mvarCn = Value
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

    Public WriteOnly Property BDEsquema() As String
        Set(ByVal Value As String)
            mvarBDEsquema = Value
            ' Ensures the schema ends with a dot so it can be prefixed to the table name: "abc"
            ' becomes "abc.", "abc." is kept, and an empty value leaves the table unqualified.
            If mvarBDEsquema <> "" Then
                If Right(mvarBDEsquema, 1) <> "." Then
                    mvarBDEsquema = mvarBDEsquema & "."
                End If
            End If
        End Set
    End Property


    ''' <summary>
    ''' Runs the query built from the current properties and, if any row comes back, loads the first
    ''' one into the fields; the recordset stays open in mvarDset for LeProximo.
    ''' </summary>
    Public Sub MontaSet()
        '*** Declaração de Variáveis Locais ***
        Dim str_sql As String

        str_sql = ""

        '*** Verifica se Banco foi informado ***
        If mvarCn Is Nothing Then
            ' These setup checks run before the error handler is installed, so they report by
            ' message box and Retorno 2 without going through CR_TrataErros.
            MsgBox6("oSauPPPHistProf:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub

            '*** Verifica se o tipo do banco de dados foi informado ***
        ElseIf mvarTipoBanco = -1 Then
            MsgBox6("oSauPPPHistProf:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If


        On Error GoTo T_MontaSet

        '*** Fecha recordset, caso ja esteja sendo utilizado ***
        If Not mvarDset Is Nothing Then
            ' Closing the previous set first lets the same object run MontaSet repeatedly without
            ' leaving recordsets open.
            mvarDset.Close()
            mvarDset = Nothing
        End If

        '*** Monta string para consulta ***
        str_sql = "SELECT * FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_LOTAC"
        str_sql = str_sql & " WHERE "
        ' Single quotes in text values are doubled so they stay inside the SQL string literal.
        str_sql = str_sql & " spgCodEmpresa ='" & Replace(mspgCodEmpresa, "'", "''") & "'"
        str_sql = str_sql & " AND spgCodPessoa = " & mspgCodPessoa
        If Not mvarTotalSet Then
            str_sql = str_sql & " AND spgNroFilial = " & CStr(mspgNroFilial)
            str_sql = str_sql & " AND spgDataInicial = " & CR_FormatData(mspgDataInicial, mvarTipoBanco)
            str_sql = str_sql & " AND spgDataInicialCargo = " & CR_FormatData(mspgDataInicialCargo, mvarTipoBanco)
        End If

        If mspgIdGer = 9 Then
            ' Keeps rows whose spgIdGer is NULL or any value other than 1 and 2.
            str_sql = str_sql & " AND (spgIdGer Is Null Or (spgIdGer <> 1 And spgIdGer <>2))"
        End If

        '*** Ordena Recordset ***
        If mvarOrdemSet = 1 Then
            'ordem ascendente
            str_sql = str_sql & " ORDER BY spgDataInicialCargo ASC"
        Else
            str_sql = str_sql & " ORDER BY spgDataInicialCargo DESC"
        End If

        mvarDset = mvarCn.Execute(str_sql, , 0)

        If mvarDset.EOF Then
            ' Retorno is not cleared at the start of MontaSet; on the success path it becomes 0
            ' only inside sMoveDados.
            mvarRetorno = 1
            Exit Sub
        Else
            '*** Exibe dados do Recordset no objeto local ***
            sMoveDados()
        End If

        Exit Sub
        '-----------------
T_MontaSet:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Probes the full key without touching the loaded fields or mvarDset, using a local recordset
    ''' that is always closed on the way out, and records the outcome in the flags Salva needs.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        '*** Declaração de Variáveis Locais ***
        Dim str_sql As String
        Dim r_dset As ADODB.Recordset       '** Recordset local

        str_sql = ""

        '*** Verifica se o tipo do banco de dados foi informado ***
        If mvarTipoBanco = -1 Then
            MsgBox6("oSauPPPHistProf:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            ' This early exit returns False but leaves mvarBuscaChave and mvarChaveExiste as they
            ' were from any earlier call.
            Exit Function
        End If


        On Error GoTo T_BuscaChave

        str_sql = "SELECT * FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_LOTAC"
        str_sql = str_sql & " WHERE "
        str_sql = str_sql & " spgCodEmpresa ='" & Replace(mspgCodEmpresa, "'", "''") & "'"
        str_sql = str_sql & " AND spgCodPessoa = " & mspgCodPessoa
        str_sql = str_sql & " AND spgNroFilial = " & CStr(mspgNroFilial)
        str_sql = str_sql & " AND spgDataInicial = " & CR_FormatData(mspgDataInicial, mvarTipoBanco)
        str_sql = str_sql & " AND spgDataInicialCargo = " & CR_FormatData(mspgDataInicialCargo, mvarTipoBanco)

        r_dset = mvarCn.Execute(str_sql, , 0)

        If r_dset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' Marks that a lookup completed; nothing in this class sets it back to False except a
        ' later failing BuscaChave.
        mvarBuscaChave = True

T_BuscaChave_Bye:
        '*** Destroi objeto recordset ***
        If Not r_dset Is Nothing Then
            r_dset.Close()
        End If
        r_dset = Nothing

        Exit Function
        '----------------
T_BuscaChave:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        ' After an error the flag is False, so Salva will refuse to run until a BuscaChave
        ' succeeds.
        Resume T_BuscaChave_Bye

    End Function

    ''' <summary>
    ''' Chooses INSERT or UPDATE from pModo and the last BuscaChave result: missing key with mode 1
    ''' inserts, existing key with any other mode updates, missing key with another mode gives
    ''' Retorno 45, existing key with mode 1 gives Retorno 15.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        '*** pModo 1=Inclusão
        '          0=Alteração

        '*** Declaração de Variáveis Locais ***
        Dim str_sql As String
        Dim tpbLocal As Short

        str_sql = ""

        ' The check uses the flags from the latest BuscaChave; key properties changed after that
        ' call are not rechecked here.
        If mvarBuscaChave = False Then
            MsgBox6("oSauPPPHistProf:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo T_Salva

        '** Verifica se Chave existe (Caso em que Inclusão será alterada para Alteração) **
        If mvarChaveExiste = False Then
            If pModo = 1 Then
                tpbLocal = 1
            Else
                mvarRetorno = 45     'Chave não encontrada para a Alteração
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15     'Iclusão - Registro ja existe
                Exit Sub
            Else
                tpbLocal = 0
            End If
        End If

' Label used by the error handler to rebuild and re-execute the statement when CR_TrataErros
' returns 4.
T_Salva_Monta:
        If tpbLocal = 1 Then
            str_sql = "INSERT INTO " & mvarBDEsquema & "SAU_PERFIL_PROF_LOTAC("
            str_sql = str_sql & "spgCodEmpresa,"
            str_sql = str_sql & "spgCodPessoa,"
            str_sql = str_sql & "spgNroFilial,"
            str_sql = str_sql & "spgDataInicial,"
            str_sql = str_sql & "spgDataFinal,"
            str_sql = str_sql & "spgDataInicialCargo,"
            str_sql = str_sql & "spgDataFinalCargo,"
            str_sql = str_sql & "spgCodLotacao,"
            str_sql = str_sql & "spgDenomLotacao,"
            str_sql = str_sql & "spgNroFilialLotacao,"
            str_sql = str_sql & "spgCodCargo,"
            str_sql = str_sql & "spgDenomCargo,"
            str_sql = str_sql & "spgCodFuncao,"
            str_sql = str_sql & "spgDenomFuncao,"
            str_sql = str_sql & "spgCBO,"
            str_sql = str_sql & "spgCnpjCeiEfetivo,"
            ' With IdGer 0 the column is left out of the insert, so the database supplies its
            ' default for spgIdGer.
            If mspgIdGer = 0 Then
                str_sql = str_sql & "spgCodigoGFIP)"
            Else
                str_sql = str_sql & "spgCodigoGFIP, spgIdGer)"
            End If
            str_sql = str_sql & " VALUES ("
            str_sql = str_sql & "'" & Replace(mspgCodEmpresa, "'", "''") & "',"
            str_sql = str_sql & mspgCodPessoa & ","
            str_sql = str_sql & CStr(mspgNroFilial) & ","
            ' Blank dates, including the empty string sMoveDados stores for NULL, are written as
            ' SQL NULL instead of being formatted.
            If Trim(mspgDataInicial) = "" Then
                str_sql = str_sql & "NULL,"
            Else
                str_sql = str_sql & CR_FormatDataEdit(mspgDataInicial, mvarTipoBanco, "") & ","
            End If
            If Trim(mspgDataFinal) = "" Then
                str_sql = str_sql & "NULL,"
            Else
                str_sql = str_sql & CR_FormatDataEdit(mspgDataFinal, mvarTipoBanco, "") & ","
            End If
            If Trim(mspgDataInicialCargo) = "" Then
                str_sql = str_sql & "NULL,"
            Else
                str_sql = str_sql & CR_FormatDataEdit(mspgDataInicialCargo, mvarTipoBanco, "") & ","
            End If
            If Trim(mspgDataFinalCargo) = "" Then
                str_sql = str_sql & "NULL,"
            Else
                str_sql = str_sql & CR_FormatDataEdit(mspgDataFinalCargo, mvarTipoBanco, "") & ","
            End If
            str_sql = str_sql & "'" & CR_fCheckTexto(mspgCodLotacao) & "',"
            str_sql = str_sql & "'" & CR_fCheckTexto(mspgDenomLotacao) & "',"
            str_sql = str_sql & CStr(mspgNroFilialLotacao) & ","
            str_sql = str_sql & "'" & Replace(mspgCodCargo, "'", "''") & "',"
            str_sql = str_sql & "'" & CR_fCheckTexto(mspgDenomCargo) & "',"
            str_sql = str_sql & CStr(mspgCodFuncao) & ","
            str_sql = str_sql & "'" & CR_fCheckTexto(mspgDenomFuncao) & "',"
            str_sql = str_sql & "'" & Replace(mspgCBO, "'", "''") & "',"
            str_sql = str_sql & "'" & Replace(mspgCnpjCeiEfetivo, "'", "''") & "',"
            If mspgIdGer = 0 Then
                str_sql = str_sql & "'" & Replace(mspgCodigoGfip, "'", "''") & "')"
            Else
                str_sql = str_sql & "'" & Replace(mspgCodigoGfip, "'", "''") & "',"
                str_sql = str_sql & CStr(mspgIdGer) & ")"
            End If

        Else
            ' The five key columns are only used in the WHERE clause, so an update never changes
            ' the key of the row.
            str_sql = "UPDATE " & mvarBDEsquema & "SAU_PERFIL_PROF_LOTAC SET "
            ' The update path tests with IsDate6 instead of Trim, so any value that is not a date,
            ' not only a blank one, clears the column.
            If IsDate6(mspgDataFinal) = False Then
                str_sql = str_sql & "spgDataFinal = NULL,"
            Else
                str_sql = str_sql & "spgDataFinal = " & CR_FormatDataEdit(mspgDataFinal, mvarTipoBanco, "") & ","
            End If
            If IsDate6(mspgDataFinalCargo) = False Then
                str_sql = str_sql & "spgDataFinalCargo = NULL,"
            Else
                str_sql = str_sql & "spgDataFinalCargo = " & CR_FormatDataEdit(mspgDataFinalCargo, mvarTipoBanco, "") & ","
            End If
            str_sql = str_sql & "spgCodLotacao ='" & CR_fCheckTexto(mspgCodLotacao) & "',"
            str_sql = str_sql & "spgDenomLotacao ='" & CR_fCheckTexto(mspgDenomLotacao) & "',"
            str_sql = str_sql & "spgNroFilialLotacao = " & CStr(mspgNroFilialLotacao) & ","
            str_sql = str_sql & "spgCodCargo = '" & Replace(mspgCodCargo, "'", "''") & "',"
            str_sql = str_sql & "spgDenomCargo ='" & CR_fCheckTexto(mspgDenomCargo) & "',"
            str_sql = str_sql & "spgCodFuncao = " & CStr(mspgCodFuncao) & ","
            str_sql = str_sql & "spgDenomFuncao ='" & CR_fCheckTexto(mspgDenomFuncao) & "',"
            str_sql = str_sql & "spgCBO ='" & Replace(mspgCBO, "'", "''") & "',"
            str_sql = str_sql & "spgCnpjCeiEfetivo ='" & Replace(mspgCnpjCeiEfetivo, "'", "''") & "',"
            ' With IdGer 0 the update leaves the stored spgIdGer untouched.
            If mspgIdGer = 0 Then
                str_sql = str_sql & "spgCodigoGfip ='" & Replace(mspgCodigoGfip, "'", "''") & "'"
            Else
                str_sql = str_sql & "spgCodigoGfip ='" & Replace(mspgCodigoGfip, "'", "''") & "',"
                str_sql = str_sql & "spgIdGer =" & CStr(mspgIdGer)
            End If
            str_sql = str_sql & " WHERE "
            str_sql = str_sql & " spgCodEmpresa ='" & Replace(mspgCodEmpresa, "'", "''") & "'"
            str_sql = str_sql & " AND spgCodPessoa = " & mspgCodPessoa
            str_sql = str_sql & " AND spgNroFilial = " & CStr(mspgNroFilial)
            str_sql = str_sql & " AND spgDataInicial = " & CR_FormatData(mspgDataInicial, mvarTipoBanco)
            str_sql = str_sql & " AND spgDataInicialCargo = " & CR_FormatData(mspgDataInicialCargo, mvarTipoBanco)
        End If

        mvarCn.Execute(str_sql, , -1)

        mvarRetorno = 0

T_Salva_Fim:
        Exit Sub
        '--------------
T_Salva:
        ' The SQL text is passed to the error handler for its message; a return of 4 rebuilds and
        ' runs the statement again, any other value ends with Retorno 2.
        If CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva (SAU_PERFIL_PROF_LOTAC) " & str_sql) = 4 Then
            Resume T_Salva_Monta
        End If

        mvarRetorno = 2
        Resume T_Salva_Fim
    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the fields, turning NULL text and date columns into
    ''' "" and NULL numeric columns into 0; spgIdGer is not read.
    ''' </summary>
    Private Sub sMoveDados()
        '*** Coloca dados do RecordSet nas variáveis do Objeto ***
        On Error GoTo T_sMoveDados

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("spgCodEmpresa").Value) Then
            mspgCodEmpresa = ""
        Else
            mspgCodEmpresa = mvarDset.Fields("spgCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("spgCodPessoa").Value) Then
            mspgCodPessoa = 0
        Else
            mspgCodPessoa = mvarDset.Fields("spgCodPessoa").Value
        End If

        If IsDBNull(mvarDset.Fields("spgNroFilial").Value) Then
            mspgNroFilial = 0
        Else
            mspgNroFilial = mvarDset.Fields("spgNroFilial").Value
        End If

        If IsDBNull(mvarDset.Fields("spgDataInicial").Value) Then
            mspgDataInicial = ""
        Else
            mspgDataInicial = mvarDset.Fields("spgDataInicial").Value
        End If

        If IsDBNull(mvarDset.Fields("spgDataFinal").Value) Then
            mspgDataFinal = ""
        Else
            mspgDataFinal = mvarDset.Fields("spgDataFinal").Value
        End If

        If IsDBNull(mvarDset.Fields("spgDataInicialCargo").Value) Then
            mspgDataInicialCargo = ""
        Else
            mspgDataInicialCargo = mvarDset.Fields("spgDataInicialCargo").Value
        End If

        If IsDBNull(mvarDset.Fields("spgDataFinalCargo").Value) Then
            mspgDataFinalCargo = ""
        Else
            mspgDataFinalCargo = mvarDset.Fields("spgDataFinalCargo").Value
        End If

        If IsDBNull(mvarDset.Fields("spgCodLotacao").Value) Then
            mspgCodLotacao = ""
        Else
            mspgCodLotacao = mvarDset.Fields("spgCodLotacao").Value
        End If

        If IsDBNull(mvarDset.Fields("spgDenomLotacao").Value) Then
            mspgDenomLotacao = ""
        Else
            mspgDenomLotacao = mvarDset.Fields("spgDenomLotacao").Value
        End If

        If IsDBNull(mvarDset.Fields("spgNroFilialLotacao").Value) Then
            mspgNroFilialLotacao = 0
        Else
            mspgNroFilialLotacao = mvarDset.Fields("spgNroFilialLotacao").Value
        End If

        If IsDBNull(mvarDset.Fields("spgCodCargo").Value) Then
            mspgCodCargo = ""
        Else
            mspgCodCargo = mvarDset.Fields("spgCodCargo").Value
        End If

        If IsDBNull(mvarDset.Fields("spgDenomCargo").Value) Then
            mspgDenomCargo = ""
        Else
            mspgDenomCargo = mvarDset.Fields("spgDenomCargo").Value
        End If

        If IsDBNull(mvarDset.Fields("spgCodFuncao").Value) Then
            mspgCodFuncao = 0
        Else
            mspgCodFuncao = mvarDset.Fields("spgCodFuncao").Value
        End If

        If IsDBNull(mvarDset.Fields("spgDenomFuncao").Value) Then
            mspgDenomFuncao = ""
        Else
            mspgDenomFuncao = mvarDset.Fields("spgDenomFuncao").Value
        End If

        If IsDBNull(mvarDset.Fields("spgCBO").Value) Then
            mspgCBO = ""
        Else
            mspgCBO = mvarDset.Fields("spgCBO").Value
        End If

        If IsDBNull(mvarDset.Fields("spgCnpjCeiEfetivo").Value) Then
            ' These two go through the public properties rather than the fields, which has the
            ' same effect since the setters only assign.
            CnpjCeiEfetivo = ""
        Else
            CnpjCeiEfetivo = mvarDset.Fields("spgCnpjCeiEfetivo").Value
        End If

        If IsDBNull(mvarDset.Fields("spgCodigoGfip").Value) Then
            CodigoGfip = ""
        Else
            CodigoGfip = mvarDset.Fields("spgCodigoGfip").Value
        End If

        mvarRetorno = 0

        Exit Sub
        '----------------
T_sMoveDados:
        Dim iRetErro As Short
        iRetErro = CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        ' A return of 5 continues with the statement after the failing one, so a single bad column
        ' does not stop the remaining fields from loading.
        If iRetErro = 5 Then Resume Next

        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes the row matching the full five-part key; unlike MontaSet it does not check that a
    ''' connection or database type was set before building the statement.
    ''' </summary>
    Public Sub Exclui()
        '*** Declaração de Variáveis Locais ***
        Dim str_sql As String

        str_sql = ""

        On Error GoTo T_Exclui

        str_sql = "DELETE FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_LOTAC"
        str_sql = str_sql & " WHERE "
        str_sql = str_sql & " spgCodEmpresa ='" & Replace(mspgCodEmpresa, "'", "''") & "'"
        str_sql = str_sql & " AND spgCodPessoa = " & mspgCodPessoa
        str_sql = str_sql & " AND spgNroFilial = " & CStr(mspgNroFilial)
        str_sql = str_sql & " AND spgDataInicial = " & CR_FormatData(mspgDataInicial, mvarTipoBanco)
        str_sql = str_sql & " AND spgDataInicialCargo = " & CR_FormatData(mspgDataInicialCargo, mvarTipoBanco)
        mvarCn.Execute(str_sql, , -1)

        mvarRetorno = 0

        Exit Sub
        '-----------------
T_Exclui:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Intended for a loop after MontaSet returned 0: call LeProximo and stop when Retorno becomes
    ''' 1, otherwise the fields hold the next row.
    ''' </summary>
    Public Sub LeProximo()
        '*** Lê próximo registro do RecordSet (Deve ser chamado a partir do 
        '    Ponto onde o código inicia: Do While True) ***

        On Error Resume Next

        '*** Verifica se Recordset foi criado ***
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        Else
            '*** Move para o próximo registro ***
            mvarDset.MoveNext()

            '*** Verifica se terminou ***
            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            Else
                sMoveDados()
            End If
        End If

    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Sets defaults the other methods rely on: TipoBanco -1 so queries are refused until it is
    ''' set, empty schema, empty text fields and no connection or recordset.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1
        mvarBDEsquema = ""

        mspgCodEmpresa = ""
        mspgCodLotacao = ""
        mspgDenomLotacao = ""
        mspgCodCargo = ""
        mspgDenomCargo = ""
        mspgDenomFuncao = ""
        mspgCBO = ""
        mspgCnpjCeiEfetivo = ""
        mspgCodigoGfip = ""
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Releases only the recordset this object opened; the connection in mvarCn is not closed here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        '*** Fecha conjunto de registros e destroi objeto ***
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub
    ''' <summary>
    ''' Both Dispose overloads end in Class_Terminate_VB6 regardless of the disposing flag.
    ''' </summary>
    Protected Overloads Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#Region " IDisposable Support "
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
