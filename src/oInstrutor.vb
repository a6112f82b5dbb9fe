' Keeps one row of TRN_INSTRUTOR in private fields behind properties, and reads, inserts, updates
' and deletes that row through an ADODB connection handed in via BD. MontaSet builds a SELECT
' limited to the company: either one instructor code, or, when TotalSet is true, every instructor
' ordered by code or name depending on OrdemSet. It keeps the recordset open, copies the current
' row into the fields through sMoveDados, and LeProximo walks the remaining rows. Salva first
' checks whether the key exists, then inserts or updates; Exclui deletes the instructor and its
' TRN_DADO_INSTRUTOR rows. Outcomes come back through Retorno rather than exceptions, and setting
' BD switches list mode on, so a single lookup needs TotalSet set to False after BD.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class oInstrutor
    Implements IDisposable


    ''' <summary>
    ''' Connection shared by every query; only MontaSet tests it for Nothing, elsewhere a missing
    ''' connection ends in the error handler with Retorno 2.
    ''' </summary>
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Recordset from the last MontaSet, left open so LeProximo can continue from the current row;
    ''' it is replaced on the next MontaSet and closed on termination.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Result code read through Retorno: 0 success, 1 no row or end of rows, 2 error; Salva also
    ''' uses 15 and 45.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet drops the instructor-code filter and returns all instructors of the
    ''' company.
    ''' </summary>
    Private mvarTotalSet As Boolean

    ''' <summary>
    ''' Sort choice for list mode only: 0 orders by itrCodInstrutor, any other value by itrNome.
    ''' </summary>
    Private mvarOrdemSet As Short

    ''' <summary>
    ''' Together with CodInstrutor this forms the key used in the WHERE clause of MontaSet, Salva
    ''' and Exclui.
    ''' </summary>
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mitrCodEmpresa
        End Get
        Set(Value As String)
            mitrCodEmpresa = Value
        End Set
    End Property

    Public Property CodInstrutor() As String
        Get
            CodInstrutor = mitrCodInstrutor
        End Get
        Set(Value As String)
            mitrCodInstrutor = Value
        End Set
    End Property

    Public Property Nome() As String
        Get
            Nome = mitrNome
        End Get
        Set(Value As String)
            mitrNome = Value
        End Set
    End Property

    Public Property Origem() As Short
        Get
            Origem = mitrOrigem
        End Get
        Set(Value As Short)
            mitrOrigem = Value
        End Set
    End Property

    Public Property CodEmpOrigem() As String
        Get
            CodEmpOrigem = mitrCodEmpOrigem
        End Get
        Set(Value As String)
            mitrCodEmpOrigem = Value
        End Set
    End Property

    Public Property NroFilialOrigem() As Short
        Get
            NroFilialOrigem = mitrNroFilialOrigem
        End Get
        Set(Value As Short)
            mitrNroFilialOrigem = Value
        End Set
    End Property

    Public Property TipoPessoa() As String
        Get
            TipoPessoa = mitrTipoPessoa
        End Get
        Set(Value As String)
            mitrTipoPessoa = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mitrCodPessoa
        End Get
        Set(Value As Integer)
            mitrCodPessoa = Value
        End Set
    End Property

    Public Property NroMatricula() As Integer
        Get
            NroMatricula = mitrNroMatricula
        End Get
        Set(Value As Integer)
            mitrNroMatricula = Value
        End Set
    End Property

    ''' <summary>
    ''' Read through CR_fFormataValor and written through CR_DesformatVlr, so the value passes
    ''' through those library conversions in both directions.
    ''' </summary>
    Public Property ValorHoraAula() As Double
        Get
            ValorHoraAula = mitrValorHoraAula
        End Get
        Set(Value As Double)
            mitrValorHoraAula = Value
        End Set
    End Property

    Public Property Conceito() As String
        Get
            Conceito = mitrConceito
        End Get
        Set(Value As String)
            mitrConceito = Value
        End Set
    End Property

    Public Property EndEMail() As String
        Get
            EndEMail = mitrEndEMail
        End Get
        Set(Value As String)
            mitrEndEMail = Value
        End Set
    End Property

    Public Property formProf() As String
        Get
            formProf = mitrformProf
        End Get
        Set(Value As String)
            mitrformProf = Value
        End Set
    End Property

    Public Property NacProf() As Short
        Get
            NacProf = mitrNacProf
        End Get
        Set(Value As Short)
            mitrNacProf = Value
        End Set
    End Property

    Public Property EndInternet() As String
        Get
            EndInternet = mitrEndInternet
        End Get
        Set(Value As String)
            mitrEndInternet = Value
        End Set
    End Property

    Public Property CurriculoBreve() As String
        Get
            CurriculoBreve = mitrCurriculoBreve
        End Get
        Set(Value As String)
            mitrCurriculoBreve = Value
        End Set
    End Property
    ''' <summary>
    ''' Columns itrCurriculoBreve1 to 5 are stored and loaded one by one, each in the same position
    ''' as its property number.
    ''' </summary>
    Public Property CurriculoBreve1() As String
        Get
            CurriculoBreve1 = mitrCurriculoBreve1
        End Get
        Set(Value As String)
            mitrCurriculoBreve1 = Value
        End Set
    End Property

    Public Property CurriculoBreve2() As String
        Get
            CurriculoBreve2 = mitrCurriculoBreve2
        End Get
        Set(Value As String)
            mitrCurriculoBreve2 = Value
        End Set
    End Property
    Public Property CurriculoBreve3() As String
        Get
            CurriculoBreve3 = mitrCurriculoBreve3
        End Get
        Set(Value As String)
            mitrCurriculoBreve3 = Value
        End Set
    End Property
    Public Property CurriculoBreve4() As String
        Get
            CurriculoBreve4 = mitrCurriculoBreve4
        End Get
        Set(Value As String)
            mitrCurriculoBreve4 = Value
        End Set
    End Property
    Public Property CurriculoBreve5() As String
        Get
            CurriculoBreve5 = mitrCurriculoBreve5
        End Get
        Set(Value As String)
            mitrCurriculoBreve5 = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a connection also sets mvarTotalSet to True, so the order is BD first, then
    ''' TotalSet = False for a lookup by code.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property

    ''' <summary>
    ''' Holds the code of the last MontaSet, Salva, Exclui or LeProximo call; each call overwrites
    ''' it.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    ''' <summary>
    ''' Write-only switch between single-record lookup (False) and company-wide list (True) for
    ''' MontaSet.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only; ignored unless TotalSet is True.
    ''' </summary>
    Public WriteOnly Property OrdemSet() As Short
        Set(Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' These defaults are also what sMoveDados writes when a column is NULL, so an empty string or
    ''' 0 cannot be told apart from NULL after loading.
    ''' </summary>
    Private mitrCodEmpresa As String = ""
    Private mitrCodInstrutor As String = ""
    Private mitrNome As String = ""
    Private mitrOrigem As Short
    Private mitrCodEmpOrigem As String = ""
    Private mitrNroFilialOrigem As Short
    Private mitrTipoPessoa As String = ""
    Private mitrCodPessoa As Integer
    Private mitrNroMatricula As Integer
    Private mitrValorHoraAula As Double
    Private mitrConceito As String = ""
    Private mitrEndEMail As String = ""
    Private mitrEndInternet As String = ""

    Private mitrCurriculoBreve As String = ""
    Private mitrCurriculoBreve1 As String = ""
    Private mitrCurriculoBreve2 As String = ""
    Private mitrCurriculoBreve3 As String = ""
    Private mitrCurriculoBreve4 As String = ""
    Private mitrCurriculoBreve5 As String = ""
    Private mitrformProf As String = ""

    Private mitrNacProf As Short

    ''' <summary>
    ''' Runs the SELECT and loads the first row; Retorno is 0 if a row was copied, 1 if none
    ''' matched, 2 on a missing connection or an error.
    ''' </summary>
    Public Sub MontaSet()

        Dim sSQL As String

        ' This check runs before On Error is set, so a missing connection is reported by message
        ' box and code 2 without reaching CR_TrataErros.
        If mvarCn Is Nothing Then
            Call VBLibrary.VB6Methods.MsgBox6("oInstrutor:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Erro_MontaSet

        ' The previous recordset is closed first so LeProximo always walks the result of the
        ' latest query.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            'UPGRADE_NOTE: O objeto mvarDset não pode ser destruído até que o pool de objetos seja esvaziado. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
            mvarDset = Nothing
        End If

        sSQL = "SELECT * FROM TRN_INSTRUTOR "

        ' Single quotes are doubled before embedding, e.g. a code A'B becomes 'A''B' in the
        ' statement.
        sSQL = sSQL & " WHERE itrCodEmpresa='" & Replace(mitrCodEmpresa, "'", "''") & "'"

        ' Example: TotalSet False gives WHERE itrCodEmpresa='X' AND itrCodInstrutor='Y'; TotalSet
        ' True with OrdemSet 1 gives WHERE itrCodEmpresa='X' ORDER BY itrNome ASC.
        If Not (mvarTotalSet) Then
            sSQL = sSQL & " AND itrCodInstrutor ='" & Replace(mitrCodInstrutor, "'", "''") & "'"
        Else
            If mvarOrdemSet = 0 Then
                sSQL = sSQL & " ORDER BY itrCodInstrutor ASC"
            Else
                sSQL = sSQL & " ORDER BY itrNome ASC"
            End If
        End If

        mvarDset = mvarCn.Execute(sSQL, , 0)
        ' On an empty result the fields keep whatever values they held before, and the recordset
        ' stays assigned at EOF.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        ' sMoveDados sets Retorno to 0 on success, so no assignment follows here.
        Call sMoveDados()
        Exit Sub

' Reached for query failures; the recordset may still hold the previous query's object if the
' error came after closing it.
Erro_MontaSet:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' pModo 1 means insert, any other value means update; Retorno is 15 if an insert finds the key
    ''' already present, 45 if an update finds no such key, 0 after a successful write and 2 on
    ''' error.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        Dim sSQL As String
        Dim vExec As Short
        Dim rSet As ADODB.Recordset

        On Error GoTo Erro_Salva

        sSQL = "SELECT * FROM TRN_INSTRUTOR"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " itrCodEmpresa ='" & Replace(mitrCodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND itrCodInstrutor ='" & Replace(mitrCodInstrutor, "'", "''") & "'"

        ' Existence check on the same key the write will use, so insert and update are chosen from
        ' the current table contents.
        rSet = mvarCn.Execute(sSQL, , 0)
        ' Four cases: missing and insert runs the INSERT, missing and update returns 45, present
        ' and insert returns 15, present and update runs the UPDATE.
        If rSet.EOF Then
            If pModo = 1 Then
                vExec = 1
            Else
                mvarRetorno = 45
                GoTo Sair_Salva
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo Sair_Salva
            Else
                vExec = 0
            End If
        End If

        ' vExec 1 builds the INSERT, 0 the UPDATE.
        If vExec = 1 Then
            sSQL = "INSERT INTO TRN_INSTRUTOR("
            sSQL = sSQL & " itrCodEmpresa,"
            sSQL = sSQL & " itrCodInstrutor,"
            sSQL = sSQL & " itrNome,"
            sSQL = sSQL & " itrOrigem,"
            sSQL = sSQL & " itrCodEmpOrigem,"
            sSQL = sSQL & " itrNroFilialOrigem,"
            sSQL = sSQL & " itrTipoPessoa,"
            sSQL = sSQL & " itrCodPessoa,"
            sSQL = sSQL & " itrNroMatricula,"
            sSQL = sSQL & " itrValorHoraAula,"
            sSQL = sSQL & " itrConceito,"
            sSQL = sSQL & " itrEndEMail,"
            sSQL = sSQL & " itrEndInternet,"
            ' Column order here must match the order of the values appended below, twenty-one
            ' columns in all.
            sSQL = sSQL & "itrCurriculoBreve,itrCurriculoBreve1,itrCurriculoBreve2,itrCurriculoBreve3,itrCurriculoBreve4,itrCurriculoBreve5,itrformProf, itrNacProf)"
            sSQL = sSQL & " VALUES ("
            sSQL = sSQL & "'" & Replace(mitrCodEmpresa, "'", "''") & "',"
            sSQL = sSQL & "'" & Replace(mitrCodInstrutor, "'", "''") & "',"
            ' Free-text fields go through CR_fCheckTexto, while codes and short fields go through
            ' the quote-doubling Replace.
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mitrNome) & "',"
            ' Numeric fields are embedded unquoted as their CStr text.
            sSQL = sSQL & CStr(mitrOrigem) & ","
            sSQL = sSQL & "'" & Replace(mitrCodEmpOrigem, "'", "''") & "',"
            sSQL = sSQL & CStr(mitrNroFilialOrigem) & ","
            sSQL = sSQL & "'" & Replace(mitrTipoPessoa, "'", "''") & "',"
            sSQL = sSQL & CStr(mitrCodPessoa) & ","
            sSQL = sSQL & CStr(mitrNroMatricula) & ","
            ' The hour rate is turned to text with CStr and then passed through CR_DesformatVlr
            ' before being placed unquoted in the statement.
            sSQL = sSQL & CR77Lib.oLib.CR_DesformatVlr(CStr(mitrValorHoraAula)) & ","
            sSQL = sSQL & "'" & Replace(mitrConceito, "'", "''") & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mitrEndEMail) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mitrEndInternet) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mitrCurriculoBreve) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mitrCurriculoBreve1) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mitrCurriculoBreve2) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mitrCurriculoBreve3) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mitrCurriculoBreve4) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mitrCurriculoBreve5) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mitrformProf) & "',"
            sSQL = sSQL & CStr(mitrNacProf) & ")"


        Else


            ' The update never touches itrCodEmpresa or itrCodInstrutor; they only appear in the
            ' WHERE clause.
            sSQL = "UPDATE TRN_INSTRUTOR SET "
            sSQL = sSQL & "itrNome ='" & CR77Lib.oLib.CR_fCheckTexto(mitrNome) & "',"
            sSQL = sSQL & "itrOrigem = " & CStr(mitrOrigem) & ","
            sSQL = sSQL & "itrCodEmpOrigem ='" & Replace(mitrCodEmpOrigem, "'", "''") & "',"
            sSQL = sSQL & "itrNroFilialOrigem = " & CStr(mitrNroFilialOrigem) & ","
            sSQL = sSQL & "itrTipoPessoa ='" & Replace(mitrTipoPessoa, "'", "''") & "',"
            sSQL = sSQL & "itrCodPessoa = " & CStr(mitrCodPessoa) & ","
            sSQL = sSQL & "itrNroMatricula = " & CStr(mitrNroMatricula) & ","
            sSQL = sSQL & "itrValorHoraAula = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mitrValorHoraAula)) & ","
            sSQL = sSQL & "itrConceito ='" & Replace(mitrConceito, "'", "''") & "',"
            sSQL = sSQL & "itrEndEMail ='" & CR77Lib.oLib.CR_fCheckTexto(mitrEndEMail) & "',"
            sSQL = sSQL & "itrEndInternet ='" & CR77Lib.oLib.CR_fCheckTexto(mitrEndInternet) & "',"
            sSQL = sSQL & "itrCurriculoBreve ='" & CR77Lib.oLib.CR_fCheckTexto(mitrCurriculoBreve) & "',"
            sSQL = sSQL & "itrCurriculoBreve1 ='" & CR77Lib.oLib.CR_fCheckTexto(mitrCurriculoBreve1) & "',"
            sSQL = sSQL & "itrCurriculoBreve2 ='" & CR77Lib.oLib.CR_fCheckTexto(mitrCurriculoBreve2) & "',"
            sSQL = sSQL & "itrCurriculoBreve3 ='" & CR77Lib.oLib.CR_fCheckTexto(mitrCurriculoBreve3) & "',"
            sSQL = sSQL & "itrCurriculoBreve4 ='" & CR77Lib.oLib.CR_fCheckTexto(mitrCurriculoBreve4) & "',"
            sSQL = sSQL & "itrCurriculoBreve5 ='" & CR77Lib.oLib.CR_fCheckTexto(mitrCurriculoBreve5) & "',"
            sSQL = sSQL & "itrformProf ='" & CR77Lib.oLib.CR_fCheckTexto(mitrformProf) & "',"
            sSQL = sSQL & "itrNacProf =" & CStr(mitrNacProf)

            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " itrCodEmpresa ='" & Replace(mitrCodEmpresa, "'", "''") & "'"
            sSQL = sSQL & " AND itrCodInstrutor ='" & Replace(mitrCodInstrutor, "'", "''") & "'"
        End If

        ' Retorno becomes 0 only after this call returns; a failing statement jumps to Erro_Salva
        ' instead.
        mvarCn.Execute(sSQL)

        mvarRetorno = 0

' Common exit for success, the 15 and 45 cases and the error path; rSet is Nothing here if the
' existence query itself failed.
Sair_Salva:
        If Not rSet Is Nothing Then
            rSet.Close()
        End If
        'UPGRADE_NOTE: O objeto rSet não pode ser destruído até que o pool de objetos seja esvaziado. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        rSet = Nothing
        Exit Sub

' Resume Sair_Salva clears the error state and still closes the existence-check recordset.
Erro_Salva:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Sair_Salva
    End Sub

    ''' <summary>
    ''' Copies the recordset's current row into the fields, replacing NULL columns with "" or 0, and
    ''' sets Retorno to 0 when all columns are read.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo Erro_MoveDados

        ' Guards allow LeProximo and MontaSet to call this without rechecking; both cases give
        ' Retorno 1 and leave the fields untouched.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset("itrCodEmpresa").Value) Then
            mitrCodEmpresa = ""
        Else
            mitrCodEmpresa = mvarDset("itrCodEmpresa").Value
        End If

        If IsDBNull(mvarDset("itrCodInstrutor").Value) Then
            mitrCodInstrutor = ""
        Else
            mitrCodInstrutor = mvarDset("itrCodInstrutor").Value
        End If

        If IsDBNull(mvarDset("itrNome").Value) Then
            mitrNome = ""
        Else
            mitrNome = mvarDset("itrNome").Value
        End If

        If IsDBNull(mvarDset("itrOrigem").Value) Then
            mitrOrigem = 0
        Else
            ' With Option Strict Off the column value is converted implicitly to the field's type;
            ' a value that does not fit raises an error handled below.
            mitrOrigem = mvarDset("itrOrigem").Value
        End If

        If IsDBNull(mvarDset("itrCodEmpOrigem").Value) Then
            mitrCodEmpOrigem = ""
        Else
            mitrCodEmpOrigem = mvarDset("itrCodEmpOrigem").Value
        End If

        If IsDBNull(mvarDset("itrNroFilialOrigem").Value) Then
            mitrNroFilialOrigem = 0
        Else
            mitrNroFilialOrigem = mvarDset("itrNroFilialOrigem").Value
        End If

        If IsDBNull(mvarDset("itrTipoPessoa").Value) Then
            mitrTipoPessoa = ""
        Else
            mitrTipoPessoa = mvarDset("itrTipoPessoa").Value
        End If

        If IsDBNull(mvarDset("itrCodPessoa").Value) Then
            mitrCodPessoa = 0
        Else
            mitrCodPessoa = mvarDset("itrCodPessoa").Value
        End If

        If IsDBNull(mvarDset("itrNroMatricula").Value) Then
            mitrNroMatricula = 0
        Else
            mitrNroMatricula = mvarDset("itrNroMatricula").Value
        End If

        If IsDBNull(mvarDset("itrValorHoraAula").Value) Then
            mitrValorHoraAula = 0
        Else
            ' The stored rate is passed through CR_fFormataValor and the result converted to
            ' Double.
            mitrValorHoraAula = CR77Lib.oLib.CR_fFormataValor(mvarDset("itrValorHoraAula").Value)
        End If

        If IsDBNull(mvarDset("itrConceito").Value) Then
            mitrConceito = ""
        Else
            mitrConceito = mvarDset("itrConceito").Value
        End If

        If IsDBNull(mvarDset("itrEndEMail").Value) Then
            mitrEndEMail = ""
        Else
            mitrEndEMail = mvarDset("itrEndEMail").Value
        End If

        If IsDBNull(mvarDset("itrEndInternet").Value) Then
            mitrEndInternet = ""
        Else
            mitrEndInternet = mvarDset("itrEndInternet").Value
        End If

        If IsDBNull(mvarDset("itrCurriculoBreve").Value) Then
            mitrCurriculoBreve = ""
        Else
            mitrCurriculoBreve = mvarDset("itrCurriculoBreve").Value
        End If

        If IsDBNull(mvarDset("itrCurriculoBreve1").Value) Then
            mitrCurriculoBreve1 = ""
        Else
            mitrCurriculoBreve1 = mvarDset("itrCurriculoBreve1").Value
        End If

        If IsDBNull(mvarDset("itrCurriculoBreve2").Value) Then
            mitrCurriculoBreve2 = ""
        Else
            mitrCurriculoBreve2 = mvarDset("itrCurriculoBreve2").Value
        End If
        If IsDBNull(mvarDset("itrCurriculoBreve3").Value) Then
            mitrCurriculoBreve3 = ""
        Else
            mitrCurriculoBreve3 = mvarDset("itrCurriculoBreve3").Value
        End If
        If IsDBNull(mvarDset("itrCurriculoBreve4").Value) Then
            mitrCurriculoBreve4 = ""
        Else
            mitrCurriculoBreve4 = mvarDset("itrCurriculoBreve4").Value
        End If
        If IsDBNull(mvarDset("itrCurriculoBreve5").Value) Then
            mitrCurriculoBreve5 = ""
        Else
            mitrCurriculoBreve5 = mvarDset("itrCurriculoBreve5").Value
        End If

        If IsDBNull(mvarDset("itrformProf").Value) Then
            mitrformProf = ""
        Else
            mitrformProf = mvarDset("itrformProf").Value
        End If

        If IsDBNull(mvarDset("itrNacProf").Value) Then
            mitrNacProf = 0
        Else
            mitrNacProf = mvarDset("itrNacProf").Value
        End If


        ' Reached only after every column has been copied.
        mvarRetorno = 0
        Exit Sub

' Fields assigned before the failing column keep their new values and the rest keep their old
' ones, so the object can hold a mix of two rows.
Erro_MoveDados:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Deletes by the current CodEmpresa and CodInstrutor without checking existence, so Retorno is
    ''' 0 even when no row matched.
    ''' </summary>
    Public Sub Exclui()

        Dim sSQL As String

        On Error GoTo Erro_Exclui

        ' The instructor row is removed first; if this statement fails, the handler runs and the
        ' TRN_DADO_INSTRUTOR delete is not attempted.
        sSQL = "DELETE FROM TRN_INSTRUTOR "
        sSQL = sSQL & " WHERE itrCodEmpresa='" & Replace(mitrCodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND itrCodInstrutor ='" & Replace(mitrCodInstrutor, "'", "''") & "'"
        mvarCn.Execute(sSQL)

        ' Second delete clears rows of TRN_DADO_INSTRUTOR with the same company and instructor
        ' code; the two statements are not wrapped in a transaction here.
        sSQL = "DELETE FROM TRN_DADO_INSTRUTOR"
        sSQL = sSQL & " WHERE ddiCodEmpresa='" & Replace(mitrCodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND ddiCodInstrutor='" & Replace(mitrCodInstrutor, "'", "''") & "'"

        mvarCn.Execute(sSQL)
        mvarRetorno = 0
        Exit Sub

Erro_Exclui:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Advances the recordset opened by MontaSet and loads the next row; Retorno 1 signals the end
    ''' or that MontaSet was not called.
    ''' </summary>
    Public Sub LeProximo()

        ' With Resume Next, an error in MoveNext or the EOF test does not stop the method and is
        ' not reported through Retorno.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        ' Retorno is set by sMoveDados from here on.
        Call sMoveDados()
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' The constructor runs the empty initialization routine; no connection or recordset exists
    ''' until BD and MontaSet are used.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes only the recordset; the connection came from the caller through BD and is left open.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        ' Errors from closing an already closed recordset are ignored by Resume Next, and mvarDset
        ' is set to Nothing so a second call does nothing.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        'UPGRADE_NOTE: O objeto mvarDset não pode ser destruído até que o pool de objetos seja esvaziado. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mvarDset = Nothing
    End Sub
    ''' <summary>
    ''' Runs the same cleanup when the object is collected without Dispose.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub
#Region "IDisposable Support"
    ''' <summary>
    ''' Runs the cleanup once and stops Finalize from repeating it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not consulted; both paths run the same cleanup.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub


#End Region
End Class
