' Maps rows of the TREINAM_NR table, keyed by tnrCodPessoa plus tnrNroSequencial, onto the
' properties of one in-memory record and writes that record back. MontaSet opens a recordset for
' one person (every sequence, or a single one when TotalSet is False) and loads the first row
' through sMoveDados; LeProximo advances the same recordset and reloads. Salva checks whether the
' key exists and then issues an INSERT or an UPDATE, Exclui deletes by key, and BuscaProxRegistro
' computes the next free sequence for a person. Every operation reports through Retorno: 0
' success, 1 no row, 2 error, 15 key already exists on insert, 45 key missing on update. BD must
' be assigned first, and assigning it turns TotalSet on, so a single-row read needs TotalSet =
' False after BD.
Option Strict Off
Option Explicit On

Friend Class oTreinNr
    Implements System.IDisposable
    'local variable(s) to hold property value(s)
    Private mvarCn As ADODB.Connection 'Local copy
    ''' <summary>
    ''' Recordset shared by MontaSet, LeProximo and sMoveDados; it stays open between calls and is
    ''' closed by MontaSet before reopening and by Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset 'Local copy
    ''' <summary>
    ''' Status code of the last operation, read through Retorno; callers must check it because the
    ''' methods raise no errors to the caller.
    ''' </summary>
    Private mvarRetorno As Short
    Private mvarBookMark As Object
    ''' <summary>
    ''' When True, MontaSet ignores NroSequencial and returns all rows of the person; set to True by
    ''' the BD setter.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' Passed to CR_FormatDataEdit so Salva formats the date literal for the database in use; never
    ''' set by this class itself.
    ''' </summary>
    Private mvarTipoBanco As Short 'Local copy
    'Atributos
    Private mtnrCodPessoa As Integer
    Private mtnrNroSequencial As Short
    Private mtnrCodNorRegul As String
    Private mtnrDenominacao As String
    Private mtnrIntExt As Short
    Private mtnrEntidade As String
    Private mtnrCidade As String
    Private mtnrEstado As String
    Private mtnrCargaHoraria As Short
    ''' <summary>
    ''' Held as Object: sMoveDados stores the date as a string, and Salva treats a blank value as
    ''' SQL NULL.
    ''' </summary>
    Private mtnrData As Object
    Private mtnrObservacao As String
    Private mtnrReserva As String
    Private mtnrcodTreiCap As String
    Private mtnrmodTreiCap As Short
    Private mtnrtpTreiCap As Short
    Private mtnrObservacao1 As String
    Private mtnrObservacao2 As String
    Private mtnrObservacao3 As String
    Private mtnrCargaHorariaDec As Double
    Private mtnrCodInstrutor1 As String
    Private mtnrCodInstrutor2 As String
    Private mtnrCodInstrutor3 As String


    Public Property CodInstrutor1() As String
        Get
            CodInstrutor1 = mtnrCodInstrutor1
        End Get
        Set(ByVal Value As String)
            mtnrCodInstrutor1 = Value
        End Set
    End Property
    Public Property CodInstrutor2() As String
        Get
            CodInstrutor2 = mtnrCodInstrutor2
        End Get
        Set(ByVal Value As String)
            mtnrCodInstrutor2 = Value
        End Set
    End Property
    Public Property CodInstrutor3() As String
        Get
            CodInstrutor3 = mtnrCodInstrutor3
        End Get
        Set(ByVal Value As String)
            mtnrCodInstrutor3 = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mtnrCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mtnrCodPessoa = Value
        End Set
    End Property

    Public Property NroSequencial() As Short
        Get
            NroSequencial = mtnrNroSequencial
        End Get
        Set(ByVal Value As Short)
            mtnrNroSequencial = Value
        End Set
    End Property
    Public Property CodNorRegul() As String
        Get
            CodNorRegul = mtnrCodNorRegul
        End Get
        Set(ByVal Value As String)
            mtnrCodNorRegul = Value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = mtnrDenominacao
        End Get
        Set(ByVal Value As String)
            mtnrDenominacao = Value
        End Set
    End Property

    Public Property IntExt() As Short
        Get
            IntExt = mtnrIntExt
        End Get
        Set(ByVal Value As Short)
            mtnrIntExt = Value
        End Set
    End Property
    Public Property Entidade() As String
        Get
            Entidade = mtnrEntidade
        End Get
        Set(ByVal Value As String)
            mtnrEntidade = Value
        End Set
    End Property

    Public Property cidade() As String
        Get
            cidade = mtnrCidade
        End Get
        Set(ByVal Value As String)
            mtnrCidade = Value
        End Set
    End Property
    Public Property Estado() As String
        Get
            Estado = mtnrEstado
        End Get
        Set(ByVal Value As String)
            mtnrEstado = Value
        End Set
    End Property

    Public Property CargaHoraria() As Short
        Get
            CargaHoraria = mtnrCargaHoraria
        End Get
        Set(ByVal Value As Short)
            mtnrCargaHoraria = Value
        End Set
    End Property
    Public Property Data() As Object
        Get
            Data = mtnrData
        End Get
        Set(ByVal Value As Object)
            mtnrData = Value
        End Set
    End Property

    Public Property codTreiCap() As String
        Get
            codTreiCap = mtnrcodTreiCap
        End Get
        Set(ByVal Value As String)
            mtnrcodTreiCap = Value
        End Set
    End Property

    Public Property CargaHorariaDec() As Double
        Get
            CargaHorariaDec = mtnrCargaHorariaDec
        End Get
        Set(ByVal Value As Double)
            mtnrCargaHorariaDec = Value
        End Set
    End Property
    Public Property modTreiCap() As Short
        Get
            modTreiCap = mtnrmodTreiCap
        End Get
        Set(ByVal Value As Short)
            mtnrmodTreiCap = Value
        End Set
    End Property
    Public Property tpTreiCap() As Short
        Get
            tpTreiCap = mtnrtpTreiCap
        End Get
        Set(ByVal Value As Short)
            mtnrtpTreiCap = Value
        End Set
    End Property
    Public Property Observacao1() As String
        Get
            Observacao1 = mtnrObservacao1
        End Get
        Set(ByVal Value As String)
            mtnrObservacao1 = Value
        End Set
    End Property
    Public Property Observacao2() As String
        Get
            Observacao2 = mtnrObservacao2
        End Get
        Set(ByVal Value As String)
            mtnrObservacao2 = Value
        End Set
    End Property
    Public Property Observacao3() As String
        Get
            Observacao3 = mtnrObservacao3
        End Get
        Set(ByVal Value As String)
            mtnrObservacao3 = Value
        End Set
    End Property

    Public Property Observacao() As String
        Get
            Observacao = mtnrObservacao
        End Get
        Set(ByVal Value As String)
            mtnrObservacao = Value
        End Set
    End Property
    Public Property Reserva() As String
        Get
            Reserva = mtnrReserva
        End Get
        Set(ByVal Value As String)
            mtnrReserva = Value
        End Set
    End Property
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' Ordering matters: assigning BD after TotalSet = False silently switches MontaSet
            ' back to reading every row of the person.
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
        Set(ByVal value As Boolean)
            mvarTotalSet = value
        End Set
    End Property
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal value As Short)
            mvarTipoBanco = value
        End Set
    End Property

    ''' <summary>
    ''' Loads the first matching row into the properties; follow with LeProximo while Retorno is 0
    ''' to walk the rest.
    ''' </summary>
    Public Sub MontaSet()
        Dim sSQL As String
        sSQL = ""
        ' Without a connection nothing is queried; a message box is shown and Retorno becomes 2.
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oTreinNr:Banco de Dados não informado!", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        ' Closes a recordset left from an earlier call so each MontaSet starts a fresh cursor.
        If mvarDset Is Nothing = False Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        sSQL = "SELECT * FROM TREINAM_NR "
        sSQL = sSQL & " WHERE tnrCodPessoa=" & mtnrCodPessoa
        ' Example: CodPessoa 10, NroSequencial 3, TotalSet False gives "... WHERE tnrCodPessoa=10
        ' AND tnrNroSequencial=3 ORDER BY tnrNroSequencial ASC"; with TotalSet True the AND clause
        ' is dropped.
        If mvarTotalSet = False Then
            sSQL = sSQL & " AND tnrNroSequencial=" & CStr(mtnrNroSequencial)
        End If
        sSQL = sSQL & " ORDER BY tnrNroSequencial ASC"
        'Abre o Recordset
        mvarDset = mvarCn.Execute(sSQL, , 0)
        ' Empty result sets Retorno to 1 and leaves the properties unchanged; otherwise sMoveDados
        ' sets 0, or 2 on a read failure.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If

        Exit Sub

Trata_Erro:

        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub


    ''' <summary>
    ''' Any pModo other than 1 is handled as an update, so 2 is the value callers pass but not the
    ''' only one accepted.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        'pModo = 1 / Inclusao
        'pModo = 2 / Alteracao
        Dim sSQL As String
        Dim lStatus As Short
        Dim Rst As ADODB.Recordset

        sSQL = ""
        On Error GoTo Trata_Erro

        sSQL = "SELECT * FROM TREINAM_NR"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " tnrCodPessoa = " & mtnrCodPessoa
        sSQL = sSQL & " AND tnrNroSequencial = " & CStr(mtnrNroSequencial)

        Rst = mvarCn.Execute(sSQL, , 0)

        ' Decision: missing row with pModo 1 inserts; missing row otherwise returns 45; existing
        ' row with pModo 1 returns 15; existing row otherwise updates. Both refusals skip the
        ' write and go to ErrFim.
        If Rst.EOF Then  'nao existe, logo faz inclusao
            If pModo <> 1 Then
                'Incluindo: Nao existe Registro!
                mvarRetorno = 45
                GoTo ErrFim
            Else
                lStatus = 1
            End If
        Else
            If pModo = 1 Then
                'Cod de Erro 15, Retorno = Ja existe
                mvarRetorno = 15
                GoTo ErrFim
            Else
                lStatus = 0
            End If

        End If
L0:  'Monta Strings de Insert Ou Update"

        If lStatus = 1 Then
            sSQL = "INSERT INTO TREINAM_NR("
            sSQL = sSQL & " tnrCodPessoa,"
            sSQL = sSQL & " tnrNroSequencial,"
            sSQL = sSQL & " tnrCodNorRegul,"
            sSQL = sSQL & " tnrDenominacao,"
            sSQL = sSQL & " tnrIntExt,"
            sSQL = sSQL & " tnrEntidade,"
            sSQL = sSQL & " tnrCidade,"
            sSQL = sSQL & " tnrEstado,"
            sSQL = sSQL & " tnrCargaHoraria,"
            sSQL = sSQL & " tnrData,"
            sSQL = sSQL & " tnrObservacao,"
            sSQL = sSQL & "tnrReserva,"
            sSQL = sSQL & "tnrcodTreiCap,"
            sSQL = sSQL & "tnrCargaHorariaDec,"
            sSQL = sSQL & "tnrmodTreiCap,"
            sSQL = sSQL & "tnrtpTreiCap,"
            sSQL = sSQL & "tnrObservacao1,"
            sSQL = sSQL & "tnrObservacao2,"
            sSQL = sSQL & "tnrObservacao3,"
            sSQL = sSQL & "tnrCodInstrutor1,"
            sSQL = sSQL & "tnrCodInstrutor2,"
            sSQL = sSQL & "tnrCodInstrutor3)"
            sSQL = sSQL & " VALUES ("
            sSQL = sSQL & mtnrCodPessoa & ","
            sSQL = sSQL & CStr(mtnrNroSequencial) & ","
            ' Each text value goes through CR_fCheckTexto before being wrapped in single quotes;
            ' numeric values are concatenated unquoted.
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtnrCodNorRegul) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtnrDenominacao) & "',"
            sSQL = sSQL & CStr(mtnrIntExt) & ","
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtnrEntidade) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtnrCidade) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtnrEstado) & "',"
            sSQL = sSQL & CStr(mtnrCargaHoraria) & ","

            ' A blank or unset Data writes NULL; otherwise CR_FormatDataEdit supplies the complete
            ' literal, so no quotes are added here.
            If Trim(CStr(mtnrData)) = "" Then
                sSQL = sSQL & "NULL,"
            Else
                sSQL = sSQL & CR77Lib.oLib.CR_FormatDataEdit(CStr(mtnrData), mvarTipoBanco, "") & ","
            End If
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtnrObservacao) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtnrReserva) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtnrcodTreiCap) & "',"
            ' The Double is converted with CStr and then passed through CR_DesformatVlr before
            ' being placed unquoted in the statement.
            sSQL = sSQL & CR77Lib.oLib.CR_DesformatVlr(CStr(mtnrCargaHorariaDec)) & ","
            sSQL = sSQL & CStr(mtnrmodTreiCap) & ","
            sSQL = sSQL & CStr(mtnrtpTreiCap) & ","
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtnrObservacao1) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtnrObservacao2) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtnrObservacao3) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtnrCodInstrutor1) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtnrCodInstrutor2) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtnrCodInstrutor3) & "')"
        Else
            ' The key columns are not in the SET list; they only select the row in the WHERE
            ' clause, so an update never moves a record to another key.
            sSQL = "UPDATE TREINAM_NR SET "
            sSQL = sSQL & "tnrCodNorRegul ='" & CR77Lib.oLib.CR_fCheckTexto(mtnrCodNorRegul) & "',"
            sSQL = sSQL & "tnrDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(mtnrDenominacao) & "',"
            sSQL = sSQL & "tnrIntExt = " & CStr(mtnrIntExt) & ","
            sSQL = sSQL & "tnrEntidade ='" & CR77Lib.oLib.CR_fCheckTexto(mtnrEntidade) & "',"
            sSQL = sSQL & "tnrCidade ='" & CR77Lib.oLib.CR_fCheckTexto(mtnrCidade) & "',"
            sSQL = sSQL & "tnrEstado ='" & CR77Lib.oLib.CR_fCheckTexto(mtnrEstado) & "',"
            sSQL = sSQL & "tnrCargaHoraria = " & CStr(mtnrCargaHoraria) & ","
            If Trim(CStr(mtnrData)) = "" Then
                sSQL = sSQL & "tnrData=NULL,"
            Else
                sSQL = sSQL & "tnrData =" & CR77Lib.oLib.CR_FormatDataEdit(CStr(mtnrData), mvarTipoBanco, "") & ","
            End If

            sSQL = sSQL & "tnrObservacao ='" & CR77Lib.oLib.CR_fCheckTexto(mtnrObservacao) & "',"
            sSQL = sSQL & "tnrReserva ='" & CR77Lib.oLib.CR_fCheckTexto(mtnrReserva) & "',"
            sSQL = sSQL & "tnrcodTreiCap ='" & CR77Lib.oLib.CR_fCheckTexto(mtnrcodTreiCap) & "',"
            sSQL = sSQL & "tnrCargaHorariaDec =" & CR77Lib.oLib.CR_DesformatVlr(CStr(mtnrCargaHorariaDec)) & ","
            sSQL = sSQL & "tnrmodTreiCap =" & CStr(mtnrmodTreiCap) & ","
            sSQL = sSQL & "tnrtpTreiCap =" & CStr(mtnrtpTreiCap) & ","
            sSQL = sSQL & "tnrObservacao1 ='" & CR77Lib.oLib.CR_fCheckTexto(mtnrObservacao1) & "',"
            sSQL = sSQL & "tnrObservacao2 ='" & CR77Lib.oLib.CR_fCheckTexto(mtnrObservacao2) & "',"
            sSQL = sSQL & "tnrObservacao3 ='" & CR77Lib.oLib.CR_fCheckTexto(mtnrObservacao3) & "',"
            sSQL = sSQL & "tnrCodInstrutor1 ='" & CR77Lib.oLib.CR_fCheckTexto(mtnrCodInstrutor1) & "',"
            sSQL = sSQL & "tnrCodInstrutor2 ='" & CR77Lib.oLib.CR_fCheckTexto(mtnrCodInstrutor2) & "',"
            sSQL = sSQL & "tnrCodInstrutor3 ='" & CR77Lib.oLib.CR_fCheckTexto(mtnrCodInstrutor3) & "'"

            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " tnrCodPessoa = " & mtnrCodPessoa
            sSQL = sSQL & " AND tnrNroSequencial = " & CStr(mtnrNroSequencial)
        End If

        mvarCn.Execute(sSQL)

        ' Reached only when Execute succeeded; a failure jumps to Trata_Erro, which sets 2.
        mvarRetorno = 0 ' Inclusao OK

' Shared exit for success, both refusal codes and the error handler (via Resume), so the lookup
' recordset is closed on every path.
ErrFim:
        If Not Rst Is Nothing Then
            Rst.Close()
        End If
        Rst = Nothing

        Exit Sub

Trata_Erro:

        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume ErrFim

    End Sub

''' <summary>
''' Copies the current row into the fields; the string fields are prefixed with "" so a database
''' NULL becomes an empty string.
''' </summary>
Private Sub sMoveDados()

    On Error GoTo Trata_Erro

    If mvarDset Is Nothing Then
        mvarRetorno = 1
        Exit Sub
    End If

    If mvarDset.EOF Then
        mvarRetorno = 1
        Exit Sub
    End If

    ' Key and IntExt are assigned directly, so a NULL in these columns raises an error and ends
    ' with Retorno 2.
    mtnrCodPessoa =     mvarDset.Fields("tnrCodPessoa").Value
    mtnrNroSequencial = mvarDset.Fields("tnrNroSequencial").Value
    mtnrCodNorRegul = "" & mvarDset.Fields("tnrCodNorRegul").Value
    mtnrDenominacao = "" & mvarDset.Fields("tnrDenominacao").Value
    mtnrIntExt = mvarDset.Fields("tnrIntExt").Value
    mtnrEntidade = "" & mvarDset.Fields("tnrEntidade").Value
    mtnrCidade = "" & mvarDset.Fields("tnrCidade").Value
    mtnrEstado = "" & mvarDset.Fields("tnrEstado").Value
    ' Stored as text; a NULL date becomes "", which Salva writes back as NULL, so an empty date
    ' round-trips.
    mtnrData = "" & mvarDset.Fields("tnrData").Value
    mtnrObservacao = "" & mvarDset.Fields("tnrObservacao").Value
    mtnrReserva = "" & mvarDset.Fields("tnrReserva").Value
    mtnrcodTreiCap = "" & mvarDset.Fields("tnrcodTreiCap").Value
    ' NULL hours become 0; any other value is passed through CR_fFormataValor first.
    If IsDBNull(mvarDset.Fields("tnrCargaHorariaDec").Value) Then
        mtnrCargaHorariaDec = 0
    Else
        mtnrCargaHorariaDec = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("tnrCargaHorariaDec").Value)
    End If
    ' Concatenating with 0 turns NULL into "0"; a value of 3 becomes "03", which the implicit
    ' conversion allowed by Option Strict Off turns back into 3.
    mtnrmodTreiCap = 0 & mvarDset.Fields("tnrmodTreiCap").Value
    mtnrtpTreiCap = 0 & mvarDset.Fields("tnrtpTreiCap").Value
    mtnrObservacao1 = "" & mvarDset.Fields("tnrObservacao1").Value
    mtnrObservacao2 = "" & mvarDset.Fields("tnrObservacao2").Value
    mtnrObservacao3 = "" & mvarDset.Fields("tnrObservacao3").Value
    mtnrCodInstrutor1 = "" & mvarDset.Fields("tnrCodInstrutor1").Value
    mtnrCodInstrutor2 = "" & mvarDset.Fields("tnrCodInstrutor2").Value
    mtnrCodInstrutor3 = "" & mvarDset.Fields("tnrCodInstrutor3").Value

    mvarRetorno = 0
    Exit Sub

Trata_Erro:

    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
    mvarRetorno = 2

End Sub

    ''' <summary>
    ''' Deletes the single row matching CodPessoa and NroSequencial; Retorno is 0 even when no row
    ''' matched, since the affected count is not read.
    ''' </summary>
    Public Sub Exclui()
        Dim sSQL As String

        sSQL = ""
        On Error GoTo Trata_Erro

        sSQL = "DELETE FROM TREINAM_NR "
        sSQL = sSQL & " WHERE tnrCodPessoa=" & mtnrCodPessoa
        sSQL = sSQL & " AND tnrNroSequencial=" & CStr(mtnrNroSequencial)

        mvarCn.Execute(sSQL)
        mvarRetorno = 0

        Exit Sub

Trata_Erro:

        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Steps the recordset opened by MontaSet; Retorno 1 means the end was reached or MontaSet
    ''' never opened one, otherwise sMoveDados sets the code.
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
            Exit Sub
        End If

        Call sMoveDados()

    End Sub
    Private Sub Class_Initialize_Renamed()

    End Sub


    ''' <summary>
    ''' Releases the recordset only; the connection passed in through BD is never closed by this
    ''' class.
    ''' </summary>
    Private Sub Class_Terminate_Renamed()

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub
    ''' <summary>
    ''' Returns the highest tnrNroSequencial of the person plus one, e.g. sequences 1, 2 and 5 give
    ''' 6; returns -1 when the query cannot be translated or run.
    ''' </summary>
    Public Function BuscaProxRegistro(ByVal pCodPess As Integer) As Short
        Dim SQL As String
        Dim Rst As ADODB.Recordset
        On Error GoTo TrataErro

        SQL = "SELECT MAX(tnrNroSequencial) as M FROM TREINAM_NR"

        BuscaProxRegistro = -1

        ' The statement is written for CR_Traduz, and only its translated CR_SQLGerado text is
        ' executed against the connection.
        SQL = SQL & " WHERE tnrCodPessoa = %" & CStr(pCodPess)

        Dim oSQL As CRSql80.CRSql
        oSQL = CR77Lib.oSQL
        If oSQL.CR_Traduz(SQL, False) = True Then

            Rst = mvarCn.Execute(oSQL.CR_SQLGerado, , 0)
        Else
            ' On a translation failure the error is shown and the function exits at L0 with the -1
            ' set above.
            CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: BuscaProxRegistro", 0)
            GoTo L0
        End If

        oSQL = Nothing

        ' No rows, or a NULL MAX because the person has no records yet, both give 1 as the first
        ' sequence.
        If Rst.EOF Then
            BuscaProxRegistro = 1
        Else
            If IsDBNull(Rst.Fields("m").Value) Then
                BuscaProxRegistro = 1
            Else
                BuscaProxRegistro = Rst.Fields("m").Value + 1
            End If
        End If
L0:
        If Not Rst Is Nothing Then
            Rst.Close()
        End If
        Rst = Nothing
        Exit Function
TrataErro:

        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaProxRegistro", 0)
        Resume L0
    End Function
    ''' <summary>
    ''' Starts every text field as "" so a record saved without setting them writes empty strings;
    ''' numeric fields start at 0 and Data stays unset, which Salva writes as NULL.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mtnrCodNorRegul = ""
        mtnrDenominacao = ""
        mtnrEntidade = ""
        mtnrCidade = ""
        mtnrEstado = ""
        mtnrObservacao = ""
        mtnrReserva = ""
        mtnrcodTreiCap = ""
        mtnrObservacao1 = ""
        mtnrObservacao2 = ""
        mtnrObservacao3 = ""
        mtnrCodInstrutor1 = ""
        mtnrCodInstrutor2 = ""
        mtnrCodInstrutor3 = ""

        Class_Initialize_Renamed()
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is not consulted; the recordset is closed on every call.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_Renamed()
    End Sub
End Class
