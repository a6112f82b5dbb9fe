''' <summary>
''' Reads, inserts, updates and deletes rows of the SAU_PERFIL_PROF_EXAMES table through an ADO
''' connection, holding one row's columns in private fields exposed as properties. Callers first set
''' BD, TipoBanco, BDEsquema and the key properties (company, person, branch, initial date, exam
''' date, exam type). MontaSet runs a SELECT, keeps the recordset open and copies the first row into
''' the fields through sMoveDados; LeProximo then advances through that recordset the same way.
''' BuscaChave must run before Salva, because Salva uses the existence flag it leaves behind to
''' choose between INSERT and UPDATE or to refuse. Results come back through Retorno rather than
''' exceptions: 0 success, 1 no row, 2 error, and 15 or 45 from Salva's mode checks.
''' </summary>
Friend Class oSauPPPExames
    Implements IDisposable

    'local variable(s) to hold property value(s)
    Private mvarChaveExiste As Boolean 'local copy
    ''' <summary>
    ''' Set True only when BuscaChave finishes its query, and False when BuscaChave fails with an
    ''' error; Salva stops with Retorno 2 unless this is True.
    ''' </summary>
    Private mvarBuscaChave As Boolean 'local copy
    Private mvarCn As ADODB.Connection 'local copy
    ''' <summary>
    ''' Recordset opened by MontaSet and kept open so LeProximo can move through it; it is closed
    ''' before each new MontaSet and on Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset 'local copy
    ''' <summary>
    ''' Status read through Retorno: 0 success, 1 no row or end of recordset, 2 error or missing
    ''' setup, 15 when Salva is asked to insert an existing key, 45 when Salva is asked to update a
    ''' missing key.
    ''' </summary>
    Private mvarRetorno As Short 'local copy
    ''' <summary>
    ''' When True, MontaSet filters only by company, person and optionally IdGer, and returns every
    ''' matching row in a fixed order instead of one exact key.
    ''' </summary>
    Private mvarTotalSet As Boolean 'local copy
    ''' <summary>
    ''' Only the value 9 is special: MontaSet then sorts exam dates descending; any other value
    ''' sorts them ascending.
    ''' </summary>
    Private mvarOrdemSet As Short 'local copy
    ''' <summary>
    ''' The constructor sets -1, which MontaSet and BuscaChave treat as "not informed"; otherwise it
    ''' is passed to the date formatting routines to build dates for the target database.
    ''' </summary>
    Private mvarTipoBanco As Short 'local copy
    ''' <summary>
    ''' Schema prefix placed directly before the table name; the setter guarantees it ends with a
    ''' dot when not empty.
    ''' </summary>
    Private mvarBDEsquema As String 'local copy

    'local variable(s) to hold property value(s)
    Private mspxCodEmpresa As String 'local copy
    Private mspxCodPessoa As Integer 'local copy
    Private mspxNroFilial As Short 'local copy
    ''' <summary>
    ''' Declared as Object because it holds a date read from the database or an empty string when
    ''' the column was null; the same applies to DataFinal and DataExame.
    ''' </summary>
    Private mspxDataInicial As Object 'local copy
    Private mspxDataFinal As Object 'local copy
    Private mspxDataExame As Object 'local copy
    Private mspxTipoExame As String 'local copy
    Private mspxDescrResultados As String 'local copy
    ''' <summary>
    ''' Kept as a string, but Salva writes it through Val, so the database column receives a number;
    ''' sMoveDados stores 0 here for a null column, which becomes "0".
    ''' </summary>
    Private mspxTipoExameOcup As String 'local copy
    Private mspxAnalise As String 'local copy
    Private mspxMatBiologico As String    'local copy
    Private mspxExameRefSeq As Short                    'local copy
    Private mspxResNorAlt As Short                      'local copy
    Private mspxResEstAgr As Short                      'local copy
    Private mspxResOcupNaoOcup As Short                 'local copy
    ''' <summary>
    ''' Controls the spxIdGer column: 0 leaves it out of INSERT and UPDATE, and 9 adds an extra
    ''' filter in MontaSet.
    ''' </summary>
    Private mspxIdGer As Short                          'local copy

    ''' <summary>
    ''' The string value is converted to Short on assignment, so "9" is stored as 9 and enables
    ''' MontaSet's IdGer filter.
    ''' </summary>
    Public WriteOnly Property IdGer() As String
        Set(ByVal Value As String)
            mspxIdGer = Value
        End Set
    End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mspxCodEmpresa
        End Get
        Set(ByVal Value As String)
            mspxCodEmpresa = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mspxCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mspxCodPessoa = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = mspxNroFilial
        End Get
        Set(ByVal Value As Short)
            mspxNroFilial = Value
        End Set
    End Property

    Public Property DataInicial() As Object
        Get
            DataInicial = mspxDataInicial
        End Get
        Set(ByVal Value As Object)
            mspxDataInicial = Value
        End Set
    End Property

    Public Property DataFinal() As Object
        Get
            DataFinal = mspxDataFinal
        End Get
        Set(ByVal Value As Object)
            mspxDataFinal = Value
        End Set
    End Property

    Public Property DataExame() As Object
        Get
            DataExame = mspxDataExame
        End Get
        Set(ByVal Value As Object)
            mspxDataExame = Value
        End Set
    End Property

    Public Property Analise() As String
        Get
            Analise = mspxAnalise
        End Get
        Set(ByVal Value As String)
            mspxAnalise = Value
        End Set
    End Property
    Public Property MatBiologico() As String
        Get
            MatBiologico = mspxMatBiologico
        End Get
        Set(ByVal Value As String)
            mspxMatBiologico = Value
        End Set
    End Property
    Public Property ExameRefSeq() As Short
        Get
            ExameRefSeq = mspxExameRefSeq
        End Get
        Set(ByVal Value As Short)
            mspxExameRefSeq = Value
        End Set
    End Property
    Public Property ResEstAgr() As Short
        Get
            ResEstAgr = mspxResEstAgr
        End Get
        Set(ByVal Value As Short)
            mspxResEstAgr = Value
        End Set
    End Property
    Public Property ResNorAlt() As Short
        Get
            ResNorAlt = mspxResNorAlt
        End Get
        Set(ByVal Value As Short)
            mspxResNorAlt = Value
        End Set
    End Property

    Public Property ResOcupNaoOcup() As Short
        Get
            ResOcupNaoOcup = mspxResOcupNaoOcup
        End Get
        Set(ByVal Value As Short)
            mspxResOcupNaoOcup = Value
        End Set
    End Property
    Public Property TipoExame() As String
        Get
            TipoExame = mspxTipoExame
        End Get
        Set(ByVal Value As String)
            mspxTipoExame = Value
        End Set
    End Property
    Public Property TipoExameOcup() As String
        Get
            TipoExameOcup = mspxTipoExameOcup
        End Get
        Set(ByVal Value As String)
            mspxTipoExameOcup = Value
        End Set
    End Property
    Public Property DescrResultados() As String
        Get
            DescrResultados = mspxDescrResultados
        End Get
        Set(ByVal Value As String)
            mspxDescrResultados = Value
        End Set
    End Property

    '------------------------------------------------------------------
    Public Property BD() As ADODB.Connection
        'used when retrieving value of a property, on the right side of an assignment.
        Get
            BD = mvarCn
        End Get
        'used when assigning a value to the property, on the left side of an assignment.
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property

    ''' <summary>
    ''' Read after each call to learn the outcome; methods set it instead of raising errors to the
    ''' caller.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    ''' <summary>
    ''' Must be set before MontaSet to choose between the exact-key query and the list of all rows
    ''' for one company and person.
    ''' </summary>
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
    ''' Appends a trailing dot so the prefix joins the table name: "dbo" becomes "dbo." and the
    ''' table reads dbo.SAU_PERFIL_PROF_EXAMES; an empty value leaves the table name unqualified.
    ''' </summary>
    Public WriteOnly Property BDEsquema() As String
        Set(ByVal Value As String)
            mvarBDEsquema = Value
            If mvarBDEsquema <> "" Then
                If Right$(mvarBDEsquema, 1) <> "." Then mvarBDEsquema += "."
            End If
        End Set
    End Property


    ''' <summary>
    ''' Builds and runs a SELECT, stores the recordset in mvarDset for LeProximo, and loads the
    ''' first row into the fields; Retorno ends as 1 when nothing matches, otherwise as sMoveDados
    ''' sets it.
    ''' </summary>
    Public Sub MontaSet()
        Dim mSQL As String
        mSQL = ""
        ' Both setup checks run before the error handler is armed, so they report through a
        ' message box and Retorno 2 instead of the error routine.
        If mvarCn Is Nothing Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauPPPExames:Banco de Dados não informado!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauPPPExames:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo MontaSet_Err

        'close the dataset if already in use
        If Not (mvarDset Is Nothing) Then
            ' Closing the previous recordset first keeps a repeated MontaSet from leaving an
            ' earlier result open.
            mvarDset.Close()
            mvarDset = Nothing
        End If

        mSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_EXAMES"
        mSQL = mSQL & " WHERE "
        ' Single quotes are doubled so text values stay inside the SQL literal, for example O'Neil
        ' becomes O''Neil.
        mSQL = mSQL & " spxCodEmpresa ='" & Replace(mspxCodEmpresa, "'", "''") & "'"
        mSQL = mSQL & " AND spxCodPessoa = " & mspxCodPessoa
        ' With IdGer 9 the query keeps rows whose spxIdGer is null or is neither 1 nor 2.
        If mspxIdGer = 9 Then
            mSQL = mSQL & " AND (spxIdGer Is Null Or (spxIdGer <> 1 And spxIdGer <>2))"
        End If
        ' Without TotalSet the WHERE clause repeats the full six-column key, so at most the rows
        ' with that key are returned; with TotalSet the other key columns are not filtered and an
        ' ORDER BY is appended instead.
        If Not mvarTotalSet Then
            mSQL = mSQL & " AND spxNroFilial = " & mspxNroFilial
            mSQL = mSQL & " AND spxDataInicial = " & CR77Lib.oLib.CR_FormatData(mspxDataInicial, mvarTipoBanco)
            mSQL = mSQL & " AND spxDataExame = " & CR77Lib.oLib.CR_FormatData(mspxDataExame, mvarTipoBanco)
            mSQL = mSQL & " AND spxTipoExame ='" & Replace(mspxTipoExame, "'", "''") & "'"
        Else
            Select Case mvarOrdemSet
                Case 9
                    mSQL = mSQL & " ORDER BY spxNroFilial ASC, spxDataInicial ASC, spxDataExame DESC, spxTipoExame ASC"
                Case Else
                    mSQL = mSQL & " ORDER BY spxNroFilial ASC, spxDataInicial ASC, spxDataExame ASC, spxTipoExame ASC"
            End Select
        End If

        ' The recordset returned here replaces mvarDset and stays open until the next MontaSet or
        ' Dispose.
        mvarDset = mvarCn.Execute(mSQL, , 0)

        ' An empty result sets Retorno 1 and leaves the fields holding the values the caller set.
        If mvarDset.EOF() Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If
        Exit Sub

MontaSet_Err:
        ' Any failure after the handler is armed, including a query error, reports through the
        ' shared error routine and sets Retorno 2.
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Checks whether a row with the current six-column key exists and records the answer for
    ''' Salva; it returns the same answer and does not load the row's data.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim mSQL As String
        Dim mvarDS As ADODB.Recordset
        mSQL = ""

        ' Exiting here returns False without touching mvarBuscaChave or mvarChaveExiste, so an
        ' earlier result stays in effect for Salva.
        If mvarTipoBanco = -1 Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauPPPExames:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo BuscaChave_Err

        mSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_EXAMES"
        mSQL = mSQL & " WHERE "
        mSQL = mSQL & " spxCodEmpresa ='" & Replace(mspxCodEmpresa, "'", "''") & "'"
        mSQL = mSQL & " AND spxCodPessoa = " & mspxCodPessoa
        mSQL = mSQL & " AND spxNroFilial = " & mspxNroFilial
        mSQL = mSQL & " AND spxDataInicial = " & CR77Lib.oLib.CR_FormatData(mspxDataInicial, mvarTipoBanco)
        mSQL = mSQL & " AND spxDataExame = " & CR77Lib.oLib.CR_FormatData(mspxDataExame, mvarTipoBanco)
        mSQL = mSQL & " AND spxTipoExame ='" & Replace(mspxTipoExame, "'", "''") & "'"

        ' This query uses a local recordset so it does not disturb the one MontaSet keeps open for
        ' LeProximo.
        mvarDS = mvarCn.Execute(mSQL, , 0)

        If mvarDS.EOF() Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' Marks that a key lookup completed, which Salva requires before it writes.
        mvarBuscaChave = True

' Both the normal path and the error path pass through here, so the local recordset is closed
' either way.
BuscaChave_Exit:
        If Not (mvarDS Is Nothing) Then mvarDS.Close()
        mvarDS = Nothing
        Exit Function

BuscaChave_Err:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' After an error, including a connection that was never set, Salva will refuse to write
        ' until BuscaChave succeeds.
        mvarBuscaChave = False
        BuscaChave = False
        Resume BuscaChave_Exit
    End Function

    ''' <summary>
    ''' pModo 1 asks for an insert and any other value for an update; the request is checked against
    ''' the existence flag left by BuscaChave.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim mSQL As String
        Dim mModo As Short
        mSQL = ""

        If mvarBuscaChave = False Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauPPPExames:Método BuscaChave não executado!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Salva_Err

        ' Decision, for example: key missing and pModo 1 inserts; key missing and pModo 2 returns
        ' 45; key present and pModo 1 returns 15; key present and pModo 2 updates.
        If mvarChaveExiste = False Then
            If pModo = 1 Then
                mModo = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                mModo = 0
            End If
        End If

' Target of the retry: when the error routine returns 4, execution resumes here and the statement
' is rebuilt and executed again.
Salva_Monta:
        If mModo = 1 Then
            mSQL = "INSERT INTO " & mvarBDEsquema & "SAU_PERFIL_PROF_EXAMES("
            mSQL = mSQL & "spxCodEmpresa,"
            mSQL = mSQL & "spxCodPessoa,"
            mSQL = mSQL & "spxNroFilial,"
            mSQL = mSQL & "spxDataInicial,"
            mSQL = mSQL & "spxDataFinal,"
            mSQL = mSQL & "spxDataExame,"
            mSQL = mSQL & "spxTipoExame,"
            mSQL = mSQL & "spxDescrResultados,"
            mSQL = mSQL & "spxTipoExameOcup,"
            mSQL = mSQL & "spxAnalise,"
            mSQL = mSQL & "spxMatBiologico,"
            mSQL = mSQL & "spxExameRefSeq,"
            mSQL = mSQL & "spxResNorAlt,"
            mSQL = mSQL & "spxResEstAgr,"
            ' With IdGer 0 the spxIdGer column is left out, so the column list and the value list
            ' below must change together to stay the same length.
            If mspxIdGer = 0 Then
                mSQL = mSQL & "spxResOcupNaoOcup)"
            Else
                mSQL = mSQL & "spxResOcupNaoOcup, spxIdGer)"
            End If
            mSQL = mSQL & " VALUES ("
            mSQL = mSQL & "'" & Replace(mspxCodEmpresa, "'", "''") & "',"
            mSQL = mSQL & mspxCodPessoa & ","
            mSQL = mSQL & mspxNroFilial & ","
            ' Trim on the Object value treats an empty string from sMoveDados or the caller as a
            ' missing date and writes NULL.
            If Trim(mspxDataInicial) = "" Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & CR77Lib.oLib.CR_FormatDataEdit(mspxDataInicial, mvarTipoBanco, "") & ","
            End If
            If Trim(mspxDataFinal) = "" Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & CR77Lib.oLib.CR_FormatDataEdit(mspxDataFinal, mvarTipoBanco, "") & ","
            End If
            If Trim(mspxDataExame) = "" Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & CR77Lib.oLib.CR_FormatDataEdit(mspxDataExame, mvarTipoBanco, "") & ","
            End If
            mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mspxTipoExame) & "',"
            mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mspxDescrResultados) & "',"
            ' Val turns the text into a number: "3" gives 3 and an empty string gives 0.
            mSQL = mSQL & Val(mspxTipoExameOcup) & ","
            mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mspxAnalise) & "',"
            mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mspxMatBiologico) & "',"
            mSQL = mSQL & mspxExameRefSeq & ","
            mSQL = mSQL & mspxResNorAlt & ","
            mSQL = mSQL & mspxResEstAgr & ","
            If mspxIdGer = 0 Then
                mSQL = mSQL & mspxResOcupNaoOcup & ")"
            Else
                mSQL = mSQL & mspxResOcupNaoOcup & ","
                mSQL = mSQL & mspxIdGer & ")"
            End If
        Else
            ' Only non-key columns are changed; the six key columns appear only in the WHERE
            ' clause, so changing a key through Salva is not possible.
            mSQL = "UPDATE " & mvarBDEsquema & "SAU_PERFIL_PROF_EXAMES SET "
            ' Unlike the insert, the final date is checked with IsDate6, so any value that is not
            ' a date, blank or not, is written as NULL.
            If Not VBLibrary.VB6Methods.IsDate6(mspxDataFinal) Then
                mSQL = mSQL & "spxDataFinal = NULL,"
            Else
                mSQL = mSQL & "spxDataFinal = " & CR77Lib.oLib.CR_FormatDataEdit(mspxDataFinal, mvarTipoBanco, "") & ","
            End If
            mSQL = mSQL & "spxDescrResultados ='" & CR77Lib.oLib.CR_fCheckTexto(mspxDescrResultados) & "',"
            mSQL = mSQL & "spxTipoExameOcup= " & Val(mspxTipoExameOcup) & ","
            mSQL = mSQL & "spxAnalise ='" & CR77Lib.oLib.CR_fCheckTexto(mspxAnalise) & "',"
            mSQL = mSQL & "spxMatBiologico = '" & CR77Lib.oLib.CR_fCheckTexto(mspxMatBiologico) & "',"
            mSQL = mSQL & "spxExameRefSeq = " & mspxExameRefSeq & ","
            mSQL = mSQL & "spxResNorAlt = " & mspxResNorAlt & ","
            mSQL = mSQL & "spxResEstAgr = " & mspxResEstAgr & ","
            If mspxIdGer = 0 Then
                mSQL = mSQL & "spxResOcupNaoOcup = " & mspxResOcupNaoOcup
            Else
                mSQL = mSQL & "spxResOcupNaoOcup = " & mspxResOcupNaoOcup & ","
                mSQL = mSQL & "spxIdGer =" & mspxIdGer
            End If
            ' The WHERE clause uses the same six key columns as BuscaChave, so it targets the row
            ' whose existence was checked.
            mSQL = mSQL & " WHERE "
            mSQL = mSQL & " spxCodEmpresa ='" & Replace(mspxCodEmpresa, "'", "''") & "'"
            mSQL = mSQL & " AND spxCodPessoa = " & mspxCodPessoa
            mSQL = mSQL & " AND spxNroFilial = " & mspxNroFilial
            mSQL = mSQL & " AND spxDataInicial = " & CR77Lib.oLib.CR_FormatData(mspxDataInicial, mvarTipoBanco)
            mSQL = mSQL & " AND spxDataExame = " & CR77Lib.oLib.CR_FormatData(mspxDataExame, mvarTipoBanco)
            mSQL = mSQL & " AND spxTipoExame ='" & Replace(mspxTipoExame, "'", "''") & "'"
        End If

        ' Retorno is set to 0 only after the statement runs without raising an error.
        mvarCn.Execute(mSQL)
        mvarRetorno = 0

Salva_Exit:
        Exit Sub

Salva_Err:
        ' The failed SQL text is passed to the error routine for its message; only a return of 4
        ' retries, every other result ends with Retorno 2.
        If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva (SAU_PERFIL_PROF_EXAMES) " & mSQL) = 4 Then
            Resume Salva_Monta
        End If
        mvarRetorno = 2
        Resume Salva_Exit
    End Sub

    ''' <summary>
    ''' Copies the current recordset row into the fields, replacing null columns with an empty
    ''' string for text and dates or 0 for numbers, so later reads never see DBNull.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo MoveDados_Err

        ' Guards let LeProximo and MontaSet call this without checking the recordset first; both
        ' cases report Retorno 1.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF() Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("spxCodEmpresa").Value) Then
            mspxCodEmpresa = ""
        Else
            mspxCodEmpresa = mvarDset.Fields("spxCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("spxCodPessoa").Value) Then
            mspxCodPessoa = 0
        Else
            mspxCodPessoa = mvarDset.Fields("spxCodPessoa").Value
        End If

        If IsDBNull(mvarDset.Fields("spxNroFilial").Value) Then
            mspxNroFilial = 0
        Else
            mspxNroFilial = mvarDset.Fields("spxNroFilial").Value
        End If

        If IsDBNull(mvarDset.Fields("spxDataInicial").Value) Then
            mspxDataInicial = ""
        Else
            mspxDataInicial = mvarDset.Fields("spxDataInicial").Value
        End If

        If IsDBNull(mvarDset.Fields("spxDataFinal").Value) Then
            mspxDataFinal = ""
        Else
            mspxDataFinal = mvarDset.Fields("spxDataFinal").Value
        End If

        If IsDBNull(mvarDset.Fields("spxDataExame").Value) Then
            mspxDataExame = ""
        Else
            mspxDataExame = mvarDset.Fields("spxDataExame").Value
        End If

        If IsDBNull(mvarDset.Fields("spxTipoExame").Value) Then
            mspxTipoExame = ""
        Else
            mspxTipoExame = mvarDset.Fields("spxTipoExame").Value
        End If

        If IsDBNull(mvarDset.Fields("spxDescrResultados").Value) Then
            mspxDescrResultados = ""
        Else
            mspxDescrResultados = mvarDset.Fields("spxDescrResultados").Value
        End If

        If IsDBNull(mvarDset.Fields("spxTipoExameOcup").Value) Then
            mspxTipoExameOcup = 0
        Else
            mspxTipoExameOcup = mvarDset.Fields("spxTipoExameOcup").Value
        End If

        If IsDBNull(mvarDset.Fields("spxAnalise").Value) Then
            mspxAnalise = ""
        Else
            mspxAnalise = mvarDset.Fields("spxAnalise").Value
        End If

        If IsDBNull(mvarDset.Fields("spxMatBiologico").Value) Then
            mspxMatBiologico = ""
        Else
            mspxMatBiologico = mvarDset.Fields("spxMatBiologico").Value
        End If

        If IsDBNull(mvarDset.Fields("spxExameRefSeq").Value) Then
            mspxExameRefSeq = 0
        Else
            mspxExameRefSeq = mvarDset.Fields("spxExameRefSeq").Value
        End If

        If IsDBNull(mvarDset.Fields("spxResNorAlt").Value) Then
            mspxResNorAlt = 0
        Else
            mspxResNorAlt = mvarDset.Fields("spxResNorAlt").Value
        End If

        If IsDBNull(mvarDset.Fields("spxResEstAgr").Value) Then
            mspxResEstAgr = 0
        Else
            mspxResEstAgr = mvarDset.Fields("spxResEstAgr").Value
        End If

        If IsDBNull(mvarDset.Fields("spxResOcupNaoOcup").Value) Then
            mspxResOcupNaoOcup = 0
        Else
            mspxResOcupNaoOcup = mvarDset.Fields("spxResOcupNaoOcup").Value
        End If

        mvarRetorno = 0
        Exit Sub

' When the error routine returns 5, Resume Next skips the failing assignment and continues with
' the next column, so the row can still end with Retorno 0; any other result stops the copy with
' Retorno 2.
MoveDados_Err:
        Dim mErr As Short
        mErr = CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        If mErr = 5 Then
            Resume Next
        End If
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes by the full six-column key without needing BuscaChave; Retorno is 0 whenever the
    ''' statement runs, even if no row matched.
    ''' </summary>
    Public Sub Exclui()
        Dim mSQL As String
        mSQL = ""

        On Error GoTo Exclui_Err

        mSQL = "DELETE FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_EXAMES"
        mSQL = mSQL & " WHERE "
        mSQL = mSQL & " spxCodEmpresa ='" & Replace(mspxCodEmpresa, "'", "''") & "'"
        mSQL = mSQL & " AND spxCodPessoa = " & mspxCodPessoa
        mSQL = mSQL & " AND spxNroFilial = " & mspxNroFilial
        mSQL = mSQL & " AND spxDataInicial = " & CR77Lib.oLib.CR_FormatData(mspxDataInicial, mvarTipoBanco)
        mSQL = mSQL & " AND spxDataExame = " & CR77Lib.oLib.CR_FormatData(mspxDataExame, mvarTipoBanco)
        mSQL = mSQL & " AND spxTipoExame ='" & Replace(mspxTipoExame, "'", "''") & "'"

        mvarCn.Execute(mSQL)

        mvarRetorno = 0
        Exit Sub

Exclui_Err:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Advances the recordset opened by MontaSet and loads the next row; Retorno 1 marks the end,
    ''' which callers use to stop looping.
    ''' </summary>
    Public Sub LeProximo()
        ' With On Error Resume Next, a failing statement here is skipped instead of reaching the
        ' caller, so only the Retorno values set below report the outcome.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()
        If mvarDset.EOF() Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes the recordset kept open by MontaSet; called from Dispose, and errors during the close
    ''' are ignored.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        mvarDset = Nothing

    End Sub

    ''' <summary>
    ''' Starts with TipoBanco at -1 and no connection, so MontaSet refuses to run until both are
    ''' set, and with both key-lookup flags False so Salva refuses until BuscaChave runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1
        mvarBDEsquema = ""
        mspxCodEmpresa = ""
        mspxTipoExame = ""
        mspxDescrResultados = ""
        mspxTipoExameOcup = ""
        mspxAnalise = ""
        mspxMatBiologico = ""
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Releases the open recordset through Class_Terminate_VB6 and suppresses finalization, since
    ''' cleanup has already run.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not checked; each call runs the same recordset cleanup.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
