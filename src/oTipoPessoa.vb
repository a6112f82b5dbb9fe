' Maps rows of the TIPO_PESSOA table onto a single in-memory record held in private fields, and
' writes that record back with SQL text built over an ADODB connection. The caller assigns BD
' first, then either reads with MontaSet followed by repeated LeProximo calls, or fills the
' properties and calls Salva, SalvaEsp or Exclui. Every operation reports its outcome in Retorno
' instead of throwing: 0 on success, 1 when no row is available, 2 after an error, and 15 or 45
' from the save methods. CodCustom decides whether tppCodEspAgrupMatr is read and written.
' Disposing closes the open recordset but never the connection.
Imports CR77Lib.oErr
Imports CR77Lib.oLib
Imports VBLibrary.VB6Methods

Friend Class oTipoPessoa
    Implements IDisposable
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Connection supplied by the caller through BD; this class runs every statement on it but
    ''' never closes it.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Result of the last MontaSet, walked forward by LeProximo; closed before each new query and
    ''' on Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet loads every row ordered by code; when False, it loads only the row whose
    ''' code equals CodTipoPessoa.
    ''' </summary>
    Private mvarSetTotal As Boolean

    Private mtppCodTipoPessoa As String
    Private mtppDenominacao As String
    Private mtppTipoFisJur As Short
    Private mtppPesFisCadastro As Short
    Private mtppCodAgrupMatr As String
    Private mtppCodRetencao As String
    Private mtppReserva As String
    Private mtppCodEspAgrupMatr As String
    ''' <summary>
    ''' Compared against one fixed literal in Salva and sMoveDados to decide whether
    ''' tppCodEspAgrupMatr takes part; starts empty, so by default the column is skipped.
    ''' </summary>
    Private mtppCodCustom As String

#Enable Warning IDE1006 ' Naming Styles

    Public Property CodEspAgrupMatr() As String
        Get
            CodEspAgrupMatr = mtppCodEspAgrupMatr
        End Get
        Set(ByVal value As String)
            mtppCodEspAgrupMatr = value
        End Set
    End Property

    Public Property CodTipoPessoa() As String
        Get
            CodTipoPessoa = mtppCodTipoPessoa
        End Get
        Set(ByVal value As String)
            mtppCodTipoPessoa = value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = mtppDenominacao
        End Get
        Set(ByVal value As String)
            mtppDenominacao = value
        End Set
    End Property

    Public Property TipoFisJur() As Short
        Get
            TipoFisJur = mtppTipoFisJur
        End Get
        Set(ByVal value As Short)
            mtppTipoFisJur = value
        End Set
    End Property

    Public Property PesFisCadastro() As Short
        Get
            PesFisCadastro = mtppPesFisCadastro
        End Get
        Set(ByVal value As Short)
            mtppPesFisCadastro = value
        End Set
    End Property

    Public Property CodAgrupMatr() As String
        Get
            CodAgrupMatr = mtppCodAgrupMatr
        End Get
        Set(ByVal value As String)
            mtppCodAgrupMatr = value
        End Set
    End Property

    Public Property CodRetencao() As String
        Get
            CodRetencao = mtppCodRetencao
        End Get
        Set(ByVal value As String)
            mtppCodRetencao = value
        End Set
    End Property

    Public Property Reserva() As String
        Get
            Reserva = mtppReserva
        End Get
        Set(ByVal value As String)
            mtppReserva = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a connection also sets SetTotal to True, so a single-row read needs SetTotal =
    ''' False after BD, not before.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal value As ADODB.Connection)
            mvarCn = value
            mvarSetTotal = True
        End Set
    End Property
    Public WriteOnly Property CodCustom() As String
        Set(ByVal value As String)
            mtppCodCustom = value
        End Set
    End Property
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    Public WriteOnly Property SetTotal() As Boolean
        Set(ByVal value As Boolean)
            mvarSetTotal = value
        End Set
    End Property
    ''' <summary>
    ''' Runs the query and loads the first row into the fields; if no row comes back, Retorno is 1
    ''' and the fields keep their previous values. Example with SetTotal False and code O'K: the
    ''' filter becomes tppCodTipoPessoa = 'O''K'.
    ''' </summary>
    Public Sub MontaSet()
        Dim mSql As String
        mSql = ""
        If mvarCn Is Nothing Then
            MsgBox6("oTipoPessoa:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo TrataErro
        ' Closing the previous recordset lets MontaSet be called repeatedly without leaving
        ' earlier results open.
        If mvarDset IsNot Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        mSql = "SELECT * FROM TIPO_PESSOA"
        If Not mvarSetTotal Then
            mSql = mSql & " WHERE tppCodTipoPessoa = '" & Replace(mtppCodTipoPessoa, "'", "''") & "'"
        Else
            mSql = mSql & " ORDER BY tppCodTipoPessoa"
        End If
        mvarDset = mvarCn.Execute(mSql, , 0)

        ' An empty result is reported as 1, not as an error, so callers can tell "not found" apart
        ' from failure (2).
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        sMoveDados()
        Exit Sub
TrataErro:
        CR_TrataErros(Err.Number, Err.Description, , "Método: MontaSet")
        mvarRetorno = 2
    End Sub
    'pModo = 1 novo
    Public Sub Salva(ByVal pModo As Short)

        Dim mSql As String
        ' 1 selects the INSERT branch and 0 the UPDATE branch, decided by the existence check
        ' below.
        Dim mFlagNovo As Short
        Dim mDsetVerifica As ADODB.Recordset
        mSql = ""

        On Error GoTo TrataErro

        mSql = "SELECT * FROM TIPO_PESSOA"
        mSql = mSql & " WHERE "
        mSql = mSql & " tppCodTipoPessoa ='" & Replace(mtppCodTipoPessoa, "'", "''") & "'"
        mDsetVerifica = mvarCn.Execute(mSql, , 0)
        ' Decision table: row absent and pModo 1 inserts; row absent and any other pModo gives 45;
        ' row present and pModo 1 gives 15; row present and any other pModo updates.
        If mDsetVerifica.EOF Then
            If pModo = 1 Then
                mFlagNovo = 1
            Else
                mvarRetorno = 45
                GoTo SaidaSalva
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo SaidaSalva
            Else
                mFlagNovo = 0
            End If
        End If

        ' The INSERT never writes tppCodEspAgrupMatr, whatever CodCustom holds; SalvaEsp can set
        ' it afterwards.
        If mFlagNovo = 1 Then 'Insert
            mSql = "INSERT INTO TIPO_PESSOA("
            mSql = mSql & " tppCodTipoPessoa,"
            mSql = mSql & " tppDenominacao,"
            mSql = mSql & " tppTipoFisJur,"
            mSql = mSql & " tppPesFisCadastro,"
            mSql = mSql & " tppCodAgrupMatr,"
            mSql = mSql & " tppCodRetencao,"
            mSql = mSql & "tppReserva)"

            mSql = mSql & " VALUES ("
            mSql = mSql & "'" & Replace(mtppCodTipoPessoa, "'", "''") & "',"
            mSql = mSql & "'" & CR_fCheckTexto(mtppDenominacao) & "',"
            ' Numeric fields are concatenated without quotes, so TipoFisJur 2 appears as the bare
            ' value 2.
            mSql = mSql & (mtppTipoFisJur) & ","
            mSql = mSql & (mtppPesFisCadastro) & ","
            mSql = mSql & "'" & Replace(mtppCodAgrupMatr, "'", "''") & "',"
            mSql = mSql & "'" & Replace(mtppCodRetencao, "'", "''") & "',"
            mSql = mSql & "'" & CR_fCheckTexto(mtppReserva) & "')"

        Else 'Update

            mSql = "UPDATE TIPO_PESSOA SET "
            mSql = mSql & "tppDenominacao ='" & CR_fCheckTexto(mtppDenominacao) & "',"
            mSql = mSql & "tppTipoFisJur = " & (mtppTipoFisJur) & ","
            mSql = mSql & "tppPesFisCadastro = " & (mtppPesFisCadastro) & ","
            mSql = mSql & "tppCodAgrupMatr ='" & Replace(mtppCodAgrupMatr, "'", "''") & "',"
            mSql = mSql & "tppCodRetencao ='" & Replace(mtppCodRetencao, "'", "''") & "',"
            ' The comma placement matters: tppReserva ends the SET list unless CodCustom matches
            ' the literal, in which case a comma and tppCodEspAgrupMatr follow it.
            If mtppCodCustom <> "CST0007" Then
                mSql = mSql & "tppReserva ='" & CR_fCheckTexto(mtppReserva) & "'"
            Else
                mSql = mSql & "tppReserva ='" & CR_fCheckTexto(mtppReserva) & "',"
                mSql = mSql & "tppCodEspAgrupMatr ='" & Replace(mtppCodEspAgrupMatr, "'", "''") & "'"
            End If
            mSql = mSql & " WHERE "
            mSql = mSql & " tppCodTipoPessoa ='" & Replace(mtppCodTipoPessoa, "'", "''") & "'"
        End If

        mvarCn.Execute(mSql)
        mvarRetorno = 0

' Shared exit for success, the 15/45 outcomes and errors (via Resume), so the check recordset is
' closed on every path.
SaidaSalva:
        If mDsetVerifica IsNot Nothing Then
            mDsetVerifica.Close()
        End If
        mDsetVerifica = Nothing
        Exit Sub
TrataErro:
        CR_TrataErros(Err.Number, Err.Description,, "Método: Salva")
        mvarRetorno = 2
        Resume SaidaSalva
    End Sub

    ''' <summary>
    ''' Updates only tppCodEspAgrupMatr for the current code, regardless of CodCustom; Retorno is 45
    ''' when the row does not exist.
    ''' </summary>
    Public Sub SalvaEsp()

        Dim mSql As String
        Dim mDsetVerifica As ADODB.Recordset
        mSql = ""

        On Error GoTo TrataErro

        mSql = "SELECT * FROM TIPO_PESSOA"
        mSql = mSql & " WHERE "
        mSql = mSql & " tppCodTipoPessoa ='" & Replace(mtppCodTipoPessoa, "'", "''") & "'"
        mDsetVerifica = mvarCn.Execute(mSql, ADODB.CursorTypeEnum.adOpenForwardOnly)
        If mDsetVerifica.EOF Then
            mvarRetorno = 45
            GoTo SaidaSalva
        End If

' Target of the retry path: when the error handler answers vbRetry, execution resumes here and the
' UPDATE is rebuilt and run again, skipping the existence check.
ContinuaSalva:
        mSql = "UPDATE TIPO_PESSOA SET "
        mSql = mSql & "tppCodEspAgrupMatr ='" & Replace(mtppCodEspAgrupMatr, "'", "''") & "'"
        mSql = mSql & " WHERE "
        mSql = mSql & " tppCodTipoPessoa ='" & Replace(mtppCodTipoPessoa, "'", "''") & "'"

        mvarCn.Execute(mSql)
        mvarRetorno = 0

SaidaSalva:
        ' The check recordset may still be Nothing when an error hit the SELECT, hence the test
        ' before closing.
        If mDsetVerifica IsNot Nothing Then
            mDsetVerifica.Close()
        End If
        mDsetVerifica = Nothing
        Exit Sub
TrataErro:
        If CR_TrataErros(Err.Number, Err.Description,, "Método: Salva") = vbRetry Then
            Resume ContinuaSalva
        End If
        mvarRetorno = 2
        Resume SaidaSalva
    End Sub
    ''' <summary>
    ''' Copies the current row of mvarDset into the fields and sets Retorno to 0; it relies on
    ''' MontaSet or LeProximo having already positioned the recordset.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo TrataErro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        mtppCodTipoPessoa = mvarDset.Fields("tppCodTipoPessoa").Value
        mtppDenominacao = mvarDset.Fields("tppDenominacao").Value
        mtppTipoFisJur = mvarDset.Fields("tppTipoFisJur").Value

        mtppPesFisCadastro = mvarDset.Fields("tppPesFisCadastro").Value
        mtppCodAgrupMatr = mvarDset.Fields("tppCodAgrupMatr").Value
        ' Only tppCodRetencao, tppReserva and tppCodEspAgrupMatr are checked for NULL; a NULL
        ' there becomes an empty string.
        If IsDBNull(mvarDset.Fields("tppCodRetencao").Value) Then
            mtppCodRetencao = ""
        Else
            mtppCodRetencao = mvarDset.Fields("tppCodRetencao").Value
        End If
        If IsDBNull(mvarDset.Fields("tppReserva").Value) Then
            mtppReserva = ""
        Else
            mtppReserva = mvarDset.Fields("tppReserva").Value
        End If

        ' tppCodEspAgrupMatr is read only when CodCustom matches the literal; otherwise it is
        ' cleared, so a stale value from an earlier row never survives.
        If mtppCodCustom = "CST0007" Then
            If IsDBNull(mvarDset.Fields("tppCodEspAgrupMatr").Value) Then
                mtppCodEspAgrupMatr = ""
            Else
                mtppCodEspAgrupMatr = mvarDset.Fields("tppCodEspAgrupMatr").Value
            End If
        Else
            mtppCodEspAgrupMatr = ""
        End If
        mvarRetorno = 0
        Exit Sub
TrataErro:
        ' On vbIgnore, Resume Next moves on to the next field assignment, leaving the failed field
        ' with its previous value; any other answer stops loading with Retorno 2.
        Select Case CR_TrataErros(Err.Number, Err.Description,, "Método: MoveDados")
            Case vbIgnore
                Resume Next
        End Select

        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Deletes by CodTipoPessoa and sets Retorno to 0 without checking how many rows were affected,
    ''' so a code with no row still reports success.
    ''' </summary>
    Public Sub Exclui()

        Dim mSql As String
        mSql = ""

        On Error GoTo TrataErro

        mSql = "DELETE FROM TIPO_PESSOA"
        mSql = mSql & " WHERE tppCodTipoPessoa = '" & Replace(mtppCodTipoPessoa, "'", "''") & "'"

        mvarCn.Execute(mSql)

        mvarRetorno = 0
        Exit Sub
TrataErro:
        CR_TrataErros(Err.Number, Err.Description,, "Método: Exclui")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Requires a prior MontaSet; advances one row and loads it, or sets Retorno to 1 once past the
    ''' last row.
    ''' </summary>
    Public Sub LeProximo()

        ' Errors here are suppressed rather than reported, so Retorno may keep the value from the
        ' previous call.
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
        sMoveDados()

    End Sub
    Private Sub Class_Initialize_VB6()
    End Sub
    Private Sub Class_Terminate_VB6()
        ' Errors while closing are suppressed so Dispose always completes.
        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub

    ''' <summary>
    ''' String fields start empty rather than Nothing, so the SQL builders and literal comparisons
    ''' see an empty string; the Short fields start at 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing

        mtppCodTipoPessoa = ""
        mtppDenominacao = ""
        mtppCodAgrupMatr = ""
        mtppCodRetencao = ""
        mtppReserva = ""
        mtppCodEspAgrupMatr = ""
        mtppCodCustom = ""
        Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not consulted; both paths close only the recordset.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
