' Reads and writes rows of SAU_LOT_CARGO_RISCO_EXAME. Each row is keyed by company, filial,
' lotação, cargo, risk group, risk, registration date and exam code, and the work goes through the
' ADO connection given in BD. Callers fill the key properties. They then either open a cursor with
' MontaSet or MontaSetMpEpi and walk it with LeProximo, with each row copied by sMoveDados into
' the same fields the properties expose, or they check a key with BuscaChave before calling Salva
' or Exclui. Outcomes are reported through Retorno rather than raised. TipoBanco must be set
' first, because New leaves it at -1 and the four lookup methods refuse to run while it stays
' there.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class oSauMpRsExm
        Implements System.IDisposable

    Private mvarCn     As ADODB.Connection 'local copy
    Private mvarDset   As ADODB.Recordset 'local copy
    ''' <summary>
    ''' Outcome of the last call: 0 done, 1 no row or end of cursor, 2 error or missing
    ''' connection/TipoBanco. Salva adds 15 (key already exists in insert mode) and 45 (key absent
    ''' in any other mode).
    ''' </summary>
    Private mvarRetorno As Short 'local copy
    ''' <summary>
    ''' When True, the cursor methods drop their single-record filters and add an ORDER BY instead.
    ''' Assigning BD also sets it to True, so TotalSet = False has to be assigned after BD.
    ''' </summary>
    Private mvarTotalSet As Boolean 'local copy
    ''' <summary>
    ''' Read only by MontaSetMpEpi, and only when mvarTotalSet is True.
    ''' </summary>
    Private mvarOrdemSet As Short 'local copy
    ''' <summary>
    ''' -1 (set in New) marks the database type as not yet given.
    ''' </summary>
    Private mvarTipoBanco As Short 'local copy
    ''' <summary>
    ''' Schema prefix, either empty or ending in "."; only BuscaChave, Salva and Exclui put it in
    ''' front of the table name.
    ''' </summary>
    Private mvarBDEsquema As String 'local copy
    ''' <summary>
    ''' 0, the Short default, makes MontaSet match the whole parent key; any other value leaves
    ''' company and lotação as the only key filters.
    ''' </summary>
    Private mvarHablLotSql As Short 'local copy

    'estrutura da tabela SAU_LOT_CARGO_RISCO_EXAME
    'PK  sreCodEmpresa                C(8)
    'PK  sreNroFilial                 N(4)
    'PK  sreCodLotacao                C(8)
    'PK  sreCodCargo                  C(5)
    'PK  sreCodGrupoRisco             N(4)
    'PK  sreCodRisco                  N(4)
    'PK  sreDataRegistro              D(8)
    'PK  sreCodExameMedico            C(8)

    Private msreCodEmpresa           As String 'local copy
    Private msreNroFilial            As Short 'local copy
    Private msreCodLotacao           As String 'local copy
    Private msreCodCargo             As String 'local copy
    Private msreCodGrupoRisco        As Short 'local copy
    Private msreCodRisco             As Short 'local copy
    ''' <summary>
    ''' Object so it can hold either a database date or the "" that sMoveDados stores for a null
    ''' column; Salva writes SQL NULL when it trims to empty.
    ''' </summary>
    Private msreDataRegistro         As Object 'local copy
    Private msreCodExame             As String 'local copy
    ''' <summary>
    ''' Filled only from the EXAME_MEDICO join in sMoveDados; Salva and Exclui never use it.
    ''' </summary>
    Private mexmDenominacao          As String 'local copy

    ''' <summary>
    ''' Written by BuscaChave and read by Salva: mvarBuscaChave says a lookup finished without
    ''' error, and mvarChaveExiste says whether the full eight-column key was found.
    ''' </summary>
    Private mvarChaveExiste    As Boolean 'local copy
    Private mvarBuscaChave     As Boolean 'local copy
    Private mvarChavePrincExiste As Boolean 'local copy

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a quoted SQL literal, e.g. O'X becomes
    ''' O''X.
    ''' </summary>
    Private Function fSqlTexto(pTexto As String) As String
        fSqlTexto = Replace(pTexto, "'", "''")
    End Function

    ''' <summary>
    ''' Opens the object's cursor over exam rows joined to their parent risk row, lotação, company
    ''' descriptor and exam, and loads the first row into the fields. Rows whose parent risk has
    ''' slrGerRiscoEliminado other than 0 are left out.
    ''' </summary>
    Public Sub MontaSetMpEpi()

        Dim mvarSQL       As String

        mvarSQL = ""
        If mvarCn Is Nothing Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauMpRsEqp:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
        ElseIf mvarTipoBanco = -1 Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauMpRsEqp:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
        Else
            On Error GoTo ErrorHandler

            ' Only one cursor is kept per object, so any earlier one is closed before being
            ' replaced.
            If Not (mvarDset Is Nothing) Then
                mvarDset.Close()
                mvarDset = Nothing
            End If

            mvarSQL = "SELECT * FROM SAU_LOT_CARGO_RISCO_EXAME,SAU_LOT_CARGO_RISCO, LOTACAO, EMPRESA_DESCRITOR, EXAME_MEDICO"
            mvarSQL = mvarSQL & " WHERE "
            mvarSQL = mvarSQL & " sreCodEmpresa ='" & fSqlTexto(msreCodEmpresa) & "'"
            mvarSQL = mvarSQL & " AND sreCodExameMedico =exmCodExameMedico"

            ' EMPRESA_DESCRITOR maps the company to the company codes used by the exam and lotação
            ' tables, so both joins go through its dcr columns.
            mvarSQL = mvarSQL & " AND sreCodEmpresa =dcrCodEmpresa"
            mvarSQL = mvarSQL & " AND exmCodEmpresa =dcrCodEmpExMed"

            mvarSQL = mvarSQL & " AND sreCodLotacao = lotCodLotacao"
            mvarSQL = mvarSQL & " AND lotCodEmpresa = dcrCodEmpLotac"

            mvarSQL = mvarSQL & " AND sreCodEmpresa = slrCodEmpresa"
            mvarSQL = mvarSQL & " AND sreNroFilial = slrNroFilial"
            mvarSQL = mvarSQL & " AND sreCodLotacao = slrCodLotacao"
            mvarSQL = mvarSQL & " AND sreCodCargo = slrCodCargo"
            mvarSQL = mvarSQL & " AND sreCodGrupoRisco = slrCodGrupoRisco"
            mvarSQL = mvarSQL & " AND sreCodRisco = slrCodRisco"
            mvarSQL = mvarSQL & " AND sreDataRegistro = slrDataRegistro"
            mvarSQL = mvarSQL & " AND slrGerRiscoEliminado = 0"

            ' A single-record query filters by filial, lotação and cargo and has no ORDER BY; the
            ' full listing keeps only the company filter and is sorted instead.
            If Not mvarTotalSet Then
                mvarSQL = mvarSQL & " AND sreNroFilial = " & msreNroFilial
                mvarSQL = mvarSQL & " AND sreCodLotacao ='" & fSqlTexto(msreCodLotacao) & "'"
                mvarSQL = mvarSQL & " AND sreCodCargo = '" & fSqlTexto(msreCodCargo) & "'"
                ' An empty exam code leaves the exam unfiltered, so every exam for that
                ' filial/lotação/cargo is returned.
                If Me.msreCodExame <> "" Then
                    mvarSQL = mvarSQL & " AND sreCodExameMedico ='" & fSqlTexto(msreCodExame) & "'"
                End If
            Else
                ' OrdemSet 0 sorts by exam code, 1 by exam name and then code; any other value
                ' sorts by exmCodExameMedico, which the join makes equal to the exam code.
                If mvarOrdemSet = 0 Then
                    mvarSQL = mvarSQL & " ORDER BY sreNroFilial, sreCodLotacao, sreCodCargo, sreCodExameMedico ASC"
                ElseIf mvarOrdemSet = 1 Then
                    mvarSQL = mvarSQL & " ORDER BY sreNroFilial, sreCodLotacao, sreCodCargo, exmDenominacao ASC, exmCodExameMedico ASC"
                Else
                    mvarSQL = mvarSQL & " ORDER BY sreNroFilial, sreCodLotacao, sreCodCargo, exmCodExameMedico ASC"
                End If
            End If

            ' The cursor stays open in mvarDset so that LeProximo can keep moving through it.
            mvarDset = mvarCn.Execute(mvarSQL, , 0)

            ' An empty result gives Retorno 1 and leaves the fields as they were; otherwise
            ' sMoveDados copies the first row and sets Retorno to 0.
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If

        End If

        Exit Sub

ErrorHandler:
        ' Errors from building or running the query are passed to the shared handler and reported
        ' as Retorno 2.
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub
    Public Property Denominacao() As String
        Get
            Denominacao = mexmDenominacao
        End Get
        Set(Value As String)
            mexmDenominacao = Value
        End Set
    End Property
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = msreCodEmpresa
        End Get
        Set(Value As String)

            msreCodEmpresa = Value
        End Set
    End Property
    ''' <summary>
    ''' Takes a String but stores it in a Short, so the text is converted when assigned; text that
    ''' is not numeric raises a conversion error here.
    ''' </summary>
    Public WriteOnly Property HablLotSql() As String

        Set(Value As String)

            mvarHablLotSql = Value
        End Set

    End Property
    Public Property NroFilial() As Short
        Get
            NroFilial = msreNroFilial
        End Get
        Set(Value As Short)
            msreNroFilial = Value

        End Set
    End Property
    Public Property CodLotacao() As String
        Get
            CodLotacao = msreCodLotacao
        End Get
        Set(Value As String)

            msreCodLotacao = Value
        End Set
    End Property
    Public Property CodCargo() As String
        Get
            CodCargo = msreCodCargo
        End Get
        Set(Value As String)

            msreCodCargo = Value
        End Set
    End Property
    Public Property CodGrupoRisco() As Short
        Get
            CodGrupoRisco = msreCodGrupoRisco
        End Get
        Set(Value As Short)
            msreCodGrupoRisco = Value

        End Set
    End Property
    Public Property CodRisco() As Short
        Get
            CodRisco = msreCodRisco
        End Get
        Set(Value As Short)
            msreCodRisco = Value

        End Set
    End Property


    Public Property DataRegistro() As Object
        Get
            DataRegistro = msreDataRegistro
        End Get
        Set(Value As Object)
            msreDataRegistro = Value

        End Set
    End Property
    Public Property CodExame() As String
        Get
            CodExame = msreCodExame
        End Get
        Set(Value As String)

            msreCodExame = Value
        End Set

    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(Value As ADODB.Connection)
            mvarCn = Value
            ' Giving a connection switches the cursor methods to listing mode until TotalSet is
            ' assigned again.
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get

    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property
    Public WriteOnly Property TipoBanco() As Short
        Set(Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    Public WriteOnly Property BDEsquema() As String
        Set(Value As String)

            mvarBDEsquema = Value
            ' Empty means no prefix; otherwise a missing dot is added, e.g. "dbo" becomes "dbo.".
            If mvarBDEsquema = "" Then Exit Property
            If VB.Right(mvarBDEsquema, 1) <> "." Then mvarBDEsquema = mvarBDEsquema & "."
        End Set
    End Property


    ''' <summary>
    ''' Opens the cursor over exam rows joined only to the company descriptor and the exam table,
    ''' always filtered by company and lotação. With HablLotSql 0 and TotalSet False, the full key
    ''' is used, so at most the one matching row comes back.
    ''' </summary>
    Public Sub MontaSet()

        Dim mvarSQL       As String

        mvarSQL = ""
        If mvarCn Is Nothing Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauMpRsEqp:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
        ElseIf mvarTipoBanco = -1 Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauMpRsEqp:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
        Else
            On Error GoTo ErrorHandler

            If Not (mvarDset Is Nothing) Then
                mvarDset.Close()
                mvarDset = Nothing
            End If

            mvarSQL = "SELECT * FROM SAU_LOT_CARGO_RISCO_EXAME,EMPRESA_DESCRITOR,EXAME_MEDICO"
            mvarSQL = mvarSQL & " WHERE "
            mvarSQL = mvarSQL & " sreCodEmpresa ='" & fSqlTexto(msreCodEmpresa) & "'"
            mvarSQL = mvarSQL & " AND sreCodExameMedico =exmCodExameMedico"
            mvarSQL = mvarSQL & " AND sreCodEmpresa =dcrCodEmpresa"
            mvarSQL = mvarSQL & " AND exmCodEmpresa =dcrCodEmpExMed"
            mvarSQL = mvarSQL & " AND sreCodLotacao ='" & fSqlTexto(msreCodLotacao) & "'"
            ' Filial, cargo, risk group, risk and date are added only when HablLotSql is 0;
            ' otherwise the cursor spans every cargo and risk of the lotação.
            If mvarHablLotSql = 0 Then
                mvarSQL = mvarSQL & " AND sreNroFilial = " & msreNroFilial
                mvarSQL = mvarSQL & " AND sreCodCargo = '" & fSqlTexto(msreCodCargo) & "'"
                mvarSQL = mvarSQL & " AND sreCodGrupoRisco = " & msreCodGrupoRisco
                mvarSQL = mvarSQL & " AND sreCodRisco = " & msreCodRisco
                ' The date literal is formatted by CR_FormatData for the database type in
                ' mvarTipoBanco.
                mvarSQL = mvarSQL & " AND sreDataRegistro = " & CR77Lib.oLib.CR_FormatData(msreDataRegistro, mvarTipoBanco)

            End If
            ' TotalSet False pins the exam code, even when it is empty; TotalSet True lists every
            ' exam, ordered by code.
            If Not mvarTotalSet Then
                mvarSQL = mvarSQL & " AND sreCodExameMedico ='" & fSqlTexto(msreCodExame) & "'"
            Else
                mvarSQL = mvarSQL & " ORDER BY sreCodExameMedico"
            End If

            mvarDset = mvarCn.Execute(mvarSQL, , 0)

            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If

        End If

        Exit Sub

ErrorHandler:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Checks whether a row with the full eight-column key exists and records the answer for Salva.
    ''' Returns False both when no row is found and when the query fails.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        BuscaChave = False
        Dim mvarSQL As String
        ' This local hides the field of the same name, so the cursor opened by MontaSet is left
        ' untouched.
        Dim mvarDset As ADODB.Recordset

        mvarSQL = ""
        If mvarTipoBanco = -1 Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauMpRsEqp:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo ErrorHandler

        mvarSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_LOT_CARGO_RISCO_EXAME"
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " sreCodEmpresa ='" & fSqlTexto(msreCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND sreNroFilial = " & msreNroFilial
        mvarSQL = mvarSQL & " AND sreCodLotacao ='" & fSqlTexto(msreCodLotacao) & "'"
        mvarSQL = mvarSQL & " AND sreCodCargo = '" & fSqlTexto(msreCodCargo) & "'"
        mvarSQL = mvarSQL & " AND sreCodGrupoRisco = " & msreCodGrupoRisco
        mvarSQL = mvarSQL & " AND sreCodRisco = " & msreCodRisco
        mvarSQL = mvarSQL & " AND sreDataRegistro = " & CR77Lib.oLib.CR_FormatData(msreDataRegistro, mvarTipoBanco)
        mvarSQL = mvarSQL & " AND sreCodExameMedico ='" & fSqlTexto(msreCodExame) & "'"


        mvarDset = mvarCn.Execute(mvarSQL, , 0)

        If mvarDset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' Set only when the query ran, so Salva refuses to continue after a failed lookup.
        mvarBuscaChave = True

' Reached after both success and error, so the lookup recordset is always closed before returning.
ErrorHandlerExit:
        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        mvarDset = Nothing

        Exit Function

ErrorHandler:

        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume ErrorHandlerExit

    End Function

    ''' <summary>
    ''' Checks whether the parent row exists in SAU_LOT_CARGO_RISCO under the same seven leading key
    ''' columns, without the exam code. It neither uses the schema prefix nor changes the state
    ''' Salva reads.
    ''' </summary>
    Public Function BuscaChavePrinc() As Boolean

        Dim mvarSQL As String
        Dim mvarDset As ADODB.Recordset

        BuscaChavePrinc = False
        mvarSQL = ""
        If mvarTipoBanco = -1 Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauMpRsEqp:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo ErrorHandler

        mvarSQL = "SELECT * FROM SAU_LOT_CARGO_RISCO"
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " slrCodEmpresa ='" & fSqlTexto(msreCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND slrNroFilial = " & msreNroFilial
        mvarSQL = mvarSQL & " AND slrCodLotacao ='" & fSqlTexto(msreCodLotacao) & "'"
        mvarSQL = mvarSQL & " AND slrCodCargo = '" & fSqlTexto(msreCodCargo) & "'"
        mvarSQL = mvarSQL & " AND slrCodGrupoRisco = " & msreCodGrupoRisco
        mvarSQL = mvarSQL & " AND slrCodRisco = " & msreCodRisco
        mvarSQL = mvarSQL & " AND slrDataRegistro = " & CR77Lib.oLib.CR_FormatData(msreDataRegistro, mvarTipoBanco)


        mvarDset = mvarCn.Execute(mvarSQL, , 0)

        If mvarDset.EOF Then
            BuscaChavePrinc = False
        Else
            BuscaChavePrinc = True
        End If

ErrorHandlerExit:
        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        mvarDset = Nothing

        Exit Function

ErrorHandler:

        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChavePrinc")
        BuscaChavePrinc = False
        Resume ErrorHandlerExit

    End Function

    ''' <summary>
    ''' Saves the current fields using the result of the preceding BuscaChave. pModo 1 means insert.
    ''' </summary>
    Public Sub Salva(pModo As Short)

        Dim mvarSQL     As String
        Dim mvarInsert  As Short

        mvarSQL = ""

        If Not mvarBuscaChave Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauMpRsEqp:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo ErrorHandler

        ' Insert mode with an existing key gives 15, and any other mode with a missing key gives
        ' 45. No SQL runs in either case.
        If Not mvarChaveExiste Then

            If pModo = 1 Then
                mvarInsert = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If

        Else

            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                mvarInsert = False
            End If

        End If

' The error handler jumps back here to rebuild and re-run the statement.
MontaInsert:
        If mvarInsert = 1 Then

            mvarSQL = "INSERT INTO " & mvarBDEsquema & "SAU_LOT_CARGO_RISCO_EXAME("
            mvarSQL = mvarSQL & "sreCodEmpresa,"
            mvarSQL = mvarSQL & "sreNroFilial,"
            mvarSQL = mvarSQL & "sreCodLotacao,"
            mvarSQL = mvarSQL & "sreCodCargo,"
            mvarSQL = mvarSQL & "sreCodGrupoRisco,"
            mvarSQL = mvarSQL & "sreCodRisco,"
            mvarSQL = mvarSQL & "sreDataRegistro,"
            mvarSQL = mvarSQL & "sreCodExameMedico)"
            mvarSQL = mvarSQL & " VALUES ("
            mvarSQL = mvarSQL & "'" & fSqlTexto(msreCodEmpresa) & "',"
            mvarSQL = mvarSQL & "" & msreNroFilial & ","
            mvarSQL = mvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msreCodLotacao) & "',"
            mvarSQL = mvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msreCodCargo) & "',"
            mvarSQL = mvarSQL & "" & msreCodGrupoRisco & ","
            mvarSQL = mvarSQL & "" & msreCodRisco & ","

            ' A date that trims to empty, such as the "" stored by sMoveDados for a null column,
            ' is written as SQL NULL.
            If Trim(msreDataRegistro) = "" Then
                mvarSQL = mvarSQL & "NULL,"
            Else
                ' Inserts format the date with CR_FormatDataEdit, while the lookups and Exclui use
                ' CR_FormatData.
                mvarSQL = mvarSQL & CR77Lib.oLib.CR_FormatDataEdit(msreDataRegistro, mvarTipoBanco, "") & ","
            End If
            mvarSQL = mvarSQL & "'" & fSqlTexto(msreCodExame) & "')"

        End If

        mvarCn.Execute(mvarSQL)

        mvarRetorno = 0

ErrorHandlerExit:
        Exit Sub

ErrorHandler:

        ' When the shared handler returns 4, the insert is built and executed again. Any other
        ' answer ends with Retorno 2.
        If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = 4 Then Resume MontaInsert
        mvarRetorno = 2
        Resume ErrorHandlerExit

    End Sub

    ''' <summary>
    ''' Copies the current cursor row into the property fields. Null columns become "" or 0, and a
    ''' cursor that is missing or at EOF gives Retorno 1.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo ErrorHandler

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("sreCodEmpresa").Value) Then
            msreCodEmpresa = ""
        Else
            msreCodEmpresa = mvarDset.Fields("sreCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("sreNroFilial").Value) Then
            msreNroFilial = 0
        Else
            msreNroFilial = mvarDset.Fields("sreNroFilial").Value
        End If

        If IsDBNull(mvarDset.Fields("sreCodLotacao").Value) Then
            msreCodLotacao = ""
        Else
            msreCodLotacao = mvarDset.Fields("sreCodLotacao").Value
        End If

        If IsDBNull(mvarDset.Fields("sreCodCargo").Value) Then
            msreCodCargo = ""
        Else
            msreCodCargo = mvarDset.Fields("sreCodCargo").Value
        End If

        If IsDBNull(mvarDset.Fields("sreCodGrupoRisco").Value) Then
            msreCodGrupoRisco = 0
        Else
            msreCodGrupoRisco = mvarDset.Fields("sreCodGrupoRisco").Value
        End If

        If IsDBNull(mvarDset.Fields("sreCodRisco").Value) Then
            msreCodRisco = 0
        Else
            msreCodRisco = mvarDset.Fields("sreCodRisco").Value
        End If

        ' After a null date, DataRegistro returns "" instead of a date.
        If IsDBNull(mvarDset.Fields("sreDataRegistro").Value) Then
            msreDataRegistro = ""
        Else
            msreDataRegistro = mvarDset.Fields("sreDataRegistro").Value
        End If

        If IsDBNull(mvarDset.Fields("sreCodExameMedico").Value) Then
            msreCodExame = ""
        Else
            msreCodExame = mvarDset.Fields("sreCodExameMedico").Value
        End If

        ' exmDenominacao comes from the EXAME_MEDICO join, which both cursor queries include.
        If IsDBNull(mvarDset.Fields("exmDenominacao").Value) Then
            mexmDenominacao = ""
        Else
            mexmDenominacao = mvarDset.Fields("exmDenominacao").Value
        End If

        mvarRetorno = 0

        Exit Sub

ErrorHandler:

        Dim mvarReturn As Short
        mvarReturn = CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        ' A handler answer of 5 skips the failing field and carries on with the next one. Any
        ' other answer stops the copy with Retorno 2, leaving the fields partly updated.
        If mvarReturn = 5 Then Resume Next
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Deletes the row matching all eight key fields. Unlike the lookups, it does not check the
    ''' connection or the database type first.
    ''' </summary>
    Public Sub Exclui()

        Dim mvarSQL     As String

        On Error GoTo ErrorHandler
        mvarSQL = "DELETE FROM " & mvarBDEsquema & "SAU_LOT_CARGO_RISCO_EXAME"
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " sreCodEmpresa ='" & fSqlTexto(msreCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND sreNroFilial = " & msreNroFilial
        mvarSQL = mvarSQL & " AND sreCodLotacao ='" & fSqlTexto(msreCodLotacao) & "'"
        mvarSQL = mvarSQL & " AND sreCodCargo = '" & fSqlTexto(msreCodCargo) & "'"
        mvarSQL = mvarSQL & " AND sreCodGrupoRisco = " & msreCodGrupoRisco
        mvarSQL = mvarSQL & " AND sreCodRisco = " & msreCodRisco
        mvarSQL = mvarSQL & " AND sreDataRegistro = " & CR77Lib.oLib.CR_FormatData(msreDataRegistro, mvarTipoBanco)
        mvarSQL = mvarSQL & " AND sreCodExameMedico ='" & fSqlTexto(msreCodExame) & "'"

        mvarCn.Execute(mvarSQL)

        ' Retorno 0 means the statement ran, not that a row was removed; a key matching nothing
        ' deletes nothing and raises no error.
        mvarRetorno = 0

        Exit Sub

ErrorHandler:

        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Moves the open cursor one row ahead and loads it. Retorno 1 signals the end, so callers loop
    ''' until Retorno is no longer 0.
    ''' </summary>
    Public Sub LeProximo()

        ' With Resume Next, a failing MoveNext or EOF test is ignored instead of being reported
        ' through Retorno.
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
            sMoveDados()
        End If

    End Sub
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes any open cursor and ignores errors, so a cursor that is already closed does no harm.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        On Error Resume Next

        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub
    ''' <summary>
    ''' Key strings start empty and TipoBanco at -1, which forces callers to set the database type
    ''' before any lookup.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1
        mvarBDEsquema = ""
        msreCodEmpresa = ""
        msreCodLotacao = ""
        msreCodCargo = ""
        msreCodExame = ""
        mexmDenominacao = ""
        Class_Initialize_VB6()
    End Sub
#Region "IDisposable Support"
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
    ''' <summary>
    ''' Closes the cursor through Class_Terminate_VB6 whatever the value of disposing.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        Call Class_Terminate_VB6()
    End Sub
End Class
