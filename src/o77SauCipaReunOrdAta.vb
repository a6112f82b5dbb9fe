' Stores one long text (TextoAta) split across rows of table SAU_CIPA_REUNIAO_ORD_ATA. The rows
' are keyed by company code, CIPA code and meeting date, and numbered by craNroSeql. Callers set
' BDConexao, BDClasse and the key properties first. MontaSet then joins the rows in sequence order
' into TextoAta, and Salva replaces all rows for that key with 250-character pieces of TextoAta.
' BuscaChave and Exclui address a single row that also matches NroSeql; they build their SQL with
' markers handed to oSQL.CR_Traduz. Outcomes come back through Retorno, and errors are shown with
' oErr.CR_ExibeErros.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class o77SauCipaReunOrdAta
    Implements IDisposable
	
    Private Const ctObj As String = "o77SauCipaReunOrdAta"
    '---------------------------------------------
    Private mChaveExiste As Boolean
    Private mBuscaChave As Boolean

    Private mCnx As ADODB.Connection
    ''' <summary>
    ''' Recordset walked by LeProximo and sMoveDados; MontaSet resets it to a fresh Recordset and
    ''' reads the table through a separate local recordset.
    ''' </summary>
    Private mDSet As ADODB.Recordset
	
    ''' <summary>
    ''' Outcome of the last MontaSet, Salva, Exclui, sMoveDados or LeProximo call: 0 for success, 1
    ''' for no rows or end of data, 2 for an error.
    ''' </summary>
    Private mRetorno As Short
    Private mTotalSet As Boolean
    Private mOrdemSet As Short

    ''' <summary>
    ''' Database type passed to the date formatting helpers; -1, set in New, means not configured,
    ''' and MontaSet and BuscaChave reject it with error 1020.
    ''' </summary>
    Private mTipoBanco As Short
	
    Private mcraCodEmpresa As String
    Private mcraCodCIPA As String
    ''' <summary>
    ''' Held as Object; the SQL builders pass it through CStr, and sMoveDados stores an empty string
    ''' when the column is DBNull.
    ''' </summary>
    Private mcraDataReuniao As Object
    Private mcraNroSeql As Short
    Private mcraTextoAta As String

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mcraCodEmpresa
        End Get
        Set(ByVal Value As String)
            mcraCodEmpresa = Value
        End Set
    End Property
    Public Property CodCIPA() As String
        Get
            CodCIPA = mcraCodCIPA
        End Get
        Set(ByVal Value As String)
            mcraCodCIPA = Value
        End Set
    End Property
    Public Property DataReuniao() As Object
        Get
            DataReuniao = mcraDataReuniao
        End Get
        Set(ByVal Value As Object)
            mcraDataReuniao = Value
        End Set
    End Property
    Public Property NroSeql() As Short
        Get
            NroSeql = mcraNroSeql
        End Get
        Set(ByVal Value As Short)
            mcraNroSeql = Value
        End Set
    End Property
    Public Property TextoAta() As String
        Get
            TextoAta = mcraTextoAta
        End Get
        Set(ByVal Value As String)
            mcraTextoAta = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a connection also sets mTotalSet to True.
    ''' </summary>
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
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
            mTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property
    ''' <summary>
    ''' Loads every row for company, CIPA and date, ordered by craNroSeql, and concatenates their
    ''' craTextoAta values into mcraTextoAta. For example, rows 1 to 3 holding 250, 250 and 100
    ''' characters rebuild a 600-character text. When no row matches, it clears the text and sets
    ''' mRetorno to 1.
    ''' </summary>
    Public Sub MontaSet()
        On Error GoTo Trata_Erro
		
        Dim mSQL As String
        Dim mTexto As String
        Dim mDSet2 As ADODB.Recordset
        Dim mTextoTot As String
        Dim xret As Short

        mTexto = ""

        ' Both guards exit with mRetorno 2 before any SQL runs, because the query needs the
        ' connection and needs the database type to build the date literal.
        If mCnx Is Nothing Then
            xret = oErr.CR_ExibeErros(1002, "", vbCritical, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
		
        If mTipoBanco = -1 Then
            xret = oErr.CR_ExibeErros(1020, "", vbCritical, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        mDSet = Nothing
        mDSet = New ADODB.Recordset
		
        mSQL = "SELECT * FROM SAU_CIPA_REUNIAO_ORD_ATA"
        ' Single quotes are doubled so that codes containing an apostrophe still form a valid
        ' string literal.
        mSQL = mSQL & " WHERE craCodEmpresa =" & "'" & Replace(mcraCodEmpresa, "'", "''") & "'"
        mSQL = mSQL & " AND craCodCIPA =" & "'" & Replace(mcraCodCIPA, "'", "''") & "'"
        ' The format of the date literal depends on mTipoBanco, so BDClasse must be set first.
        mSQL = mSQL & " AND craDataReuniao = " & CR77Lib.oLib.CR_FormatData(CStr(mcraDataReuniao), mTipoBanco)
        ' Ordering by sequence number keeps the pieces in the order Salva numbered them.
        mSQL = mSQL & " ORDER BY craNroSeql ASC "
		
        mDSet2 = mCnx.Execute(mSQL, , 0)
		
        If mDSet2.EOF Then
            mcraTextoAta = ""
            mRetorno = 1
            Exit Sub
        Else
            mTextoTot = ""
            Do While Not mDSet2.EOF
                ' Prefixing with an empty string turns the field value into a string before it is
                ' appended.
                mTexto = "" & mDSet2.Fields("craTextoAta").Value
                mTextoTot = mTextoTot & mTexto
                mDSet2.MoveNext()
            Loop
            mcraTextoAta = mTextoTot
        End If

        mRetorno = 0
        Exit Sub

Trata_Erro: 
        xret = oErr.CR_ExibeErros(VB.Err.Number, VB.Err.Description, vbCritical, "Método: MontaSet", 0)

        mRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns True when a row matches all four key fields, NroSeql included. False covers both no
    ''' match and any failure, so mBuscaChave tells the two apart.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo Trata_Erro

        Dim mSQL As String
        Dim xret As Short

        mBuscaChave = False

        BuscaChave = False

        If mCnx Is Nothing Then
            xret = oErr.CR_ExibeErros(1002, "", vbCritical, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            xret = oErr.CR_ExibeErros(1020, "", vbCritical, "Método: BuscaChave", 1)
            Exit Function
        End If
		
        mSQL = "SELECT * FROM SAU_CIPA_REUNIAO_ORD_ATA"
        mSQL = mSQL & " WHERE "
        ' Values are concatenated as they stand inside the markers; CR_Traduz turns this text into
        ' CR_SQLGerado, which is what gets executed.
        mSQL = mSQL & " craCodEmpresa =$[" & mcraCodEmpresa & "]"
        mSQL = mSQL & " AND craCodCIPA =$[" & mcraCodCIPA & "]"
        mSQL = mSQL & " AND craDataReuniao = @" & mcraDataReuniao
        mSQL = mSQL & " AND craNroSeql = %" & mcraNroSeql
		
        Dim mDSet2 As ADODB.Recordset
		
        With oSQL
            ' When translation fails, error 1019 shows the message and the generated SQL, and
            ' control jumps to Saida with the function still False.
            If .CR_Traduz(mSQL, False) Then
                mDSet2 = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                xret = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: BuscaChave", 0)
                GoTo Saida
            End If
        End With
		
        If mDSet2.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If


        mBuscaChave = True

Saida: 
        ' Reached after the query, after a failed translation and via Resume from Trata_Erro, so
        ' the local recordset is released in each of those cases.
        mDSet2 = Nothing
        Exit Function

Trata_Erro: 
        xret = oErr.CR_ExibeErros(VB.Err.Number, VB.Err.Description, vbCritical, "Método: BuscaChave", 0)

        mBuscaChave = False
        BuscaChave = False
        Resume Saida

    End Function

    ''' <summary>
    ''' Replaces the whole text for company, CIPA and date. It deletes every row for that key
    ''' regardless of sequence number, then inserts TextoAta in 250-character pieces numbered from
    ''' 1.
    ''' </summary>
    Public Sub Salva()
        On Error GoTo Trata_Err
		
        Dim mSQL As String
        Dim x As Integer
        Dim len_x As Integer
        Dim len_z As Integer
        Dim xret As Short

        mSQL = "DELETE FROM SAU_CIPA_REUNIAO_ORD_ATA"
        mSQL = mSQL & " WHERE craCodEmpresa =" & "'" & Replace(mcraCodEmpresa, "'", "''") & "'"
        mSQL = mSQL & " AND craCodCIPA =" & "'" & Replace(mcraCodCIPA, "'", "''") & "'"
        mSQL = mSQL & " AND craDataReuniao = " & CR77Lib.oLib.CR_FormatData(CStr(mcraDataReuniao), mTipoBanco)
        ' Each statement runs on its own through mCnx.Execute; an error jumps to Trata_Err and
        ' leaves the statements already run in effect.
        mCnx.Execute(mSQL)
		
        '-----------------------------
        '  Insere os Registros 
        len_x = VBLibrary.VB6Methods.Len6(mcraTextoAta)
        ' Empty text still gets one row: len_z is 1 and Mid returns an empty piece, so the key
        ' keeps a row with sequence 1.
        If len_x = 0 Then
            mcraTextoAta = ""
            len_z = 1
        Else
            ' The piece count rounds up: 600 characters give 600 \ 250 = 2, plus 1 for the 100
            ' left over, so 3 rows.
            len_z = len_x \ 250
            If len_x Mod 250 > 0 Then
                len_z += 1
            End If
        End If
        For x = 0 To len_z - 1
            mSQL = "INSERT INTO SAU_CIPA_REUNIAO_ORD_ATA("
            mSQL = mSQL & "craCodEmpresa,"
            mSQL = mSQL & "craCodCIPA,"
            mSQL = mSQL & "craDataReuniao,"
            mSQL = mSQL & "craNroSeql,"
            mSQL = mSQL & "craTextoAta)"
            mSQL = mSQL & " VALUES ("
            mSQL = mSQL & "'" & Replace(mcraCodEmpresa, "'", "''") & "',"
            mSQL = mSQL & "'" & Replace(mcraCodCIPA, "'", "''") & "',"
            mSQL = mSQL & CR77Lib.oLib.CR_FormatDataEdit(CStr(mcraDataReuniao), mTipoBanco, "") & ","
            ' craNroSeql is x + 1, so the pieces are numbered 1, 2, 3 in text order.
            mSQL = mSQL & CStr(x + 1) & ","
			
            ' Mid is 1-based, so piece x starts at x * 250 + 1 (251 for the second piece), and the
            ' last piece may be shorter. Each piece passes through CR_fCheckTexto before being
            ' quoted.
            mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mcraTextoAta, x * 250 + 1, 250)) & "')"
            mCnx.Execute(mSQL)
        Next x

        mRetorno = 0

Saida: 
        Exit Sub
		
Trata_Err: 
        xret = oErr.CR_ExibeErros(VB.Err.Number, VB.Err.Description, vbCritical, "Método: Salva", 0)

        mRetorno = 2
        Resume Saida
    End Sub

    ''' <summary>
    ''' Runs the same delete-then-insert as Salva, but for the text passed in, and reports True or
    ''' False instead of setting mRetorno. An empty text leaves the key with no rows at all.
    ''' </summary>
    Private Function fSalvaClausula(ByVal ptexto As String) As Boolean
        On Error GoTo Trata_Err

        Dim mSQL As String
        Dim len_x As Integer
        Dim x, len_z As Integer
        Dim xret As Short

        len_x = VBLibrary.VB6Methods.Len6(ptexto)
        mSQL = "DELETE FROM SAU_CIPA_REUNIAO_ORD_ATA"
        fSalvaClausula = False
        mSQL = mSQL & " WHERE craCodEmpresa =" & "'" & Replace(mcraCodEmpresa, "'", "''") & "'"
        mSQL = mSQL & " AND craCodCIPA =" & "'" & Replace(mcraCodCIPA, "'", "''") & "'"
        mSQL = mSQL & " AND craDataReuniao = " & CR77Lib.oLib.CR_FormatDataEdit(CStr(mcraDataReuniao), mTipoBanco, "")
        mCnx.Execute(mSQL)
		
        '-----------------------------

        '  Insere os Registros 
        If len_x = 0 Then
            fSalvaClausula = True
            GoTo Saida
        Else
            len_z = len_x \ 250
            If len_x Mod 250 > 0 Then len_z = len_z + 1
        End If

        For x = 0 To len_z - 1
            mSQL = "INSERT INTO SAU_CIPA_REUNIAO_ORD_ATA("
            mSQL = mSQL & "craCodEmpresa,"
            mSQL = mSQL & "craCodCIPA,"
            mSQL = mSQL & "craDataReuniao,"
            mSQL = mSQL & "craNroSeql,"
            mSQL = mSQL & "craTextoAta)"
            mSQL = mSQL & " VALUES ("
            mSQL = mSQL & "'" & Replace(mcraCodEmpresa, "'", "''") & "',"
            mSQL = mSQL & "'" & Replace(mcraCodCIPA, "'", "''") & "',"
            mSQL = mSQL & CR77Lib.oLib.CR_FormatDataEdit(CStr(mcraDataReuniao), mTipoBanco, "") & ","
            mSQL = mSQL & CStr(x + 1) & ","
			
            mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(ptexto, x * 250 + 1, 250)) & "')"
            mCnx.Execute(mSQL)
        Next x
		
        fSalvaClausula = True

Saida: 
        Exit Function
		
Trata_Err: 
        xret = oErr.CR_ExibeErros(VB.Err.Number, VB.Err.Description, vbCritical, "Método: Salva - fSalvaClausula", 0)
        fSalvaClausula = False
        Resume Saida
    End Function

    ''' <summary>
    ''' Reads the same rows as MontaSet but returns the joined text through ByRef ptexto along with
    ''' a True or False result. The local mDSet here shadows the class field, which stays untouched.
    ''' </summary>
    Private Function fBuscaClausula(ByRef ptexto As String) As Boolean
        On Error GoTo Trata_Err
		
        Dim mSQL As String
        Dim mDSet As ADODB.Recordset
        Dim xret As Short

        mSQL = "SELECT * FROM SAU_CIPA_REUNIAO_ORD_ATA"
        fBuscaClausula = False
        mSQL = mSQL & " WHERE craCodEmpresa =" & "'" & Replace(mcraCodEmpresa, "'", "''") & "'"
        mSQL = mSQL & " AND craCodCIPA =" & "'" & Replace(mcraCodCIPA, "'", "''") & "'"
        mSQL = mSQL & " AND craDataReuniao = " & CR77Lib.oLib.CR_FormatDataEdit(CStr(mcraDataReuniao), mTipoBanco, "")
        mSQL = mSQL & " ORDER BY craNroSeql ASC "

        mDSet = mCnx.Execute(mSQL, , 0)

        ptexto = ""
        Do While Not mDSet.EOF
            ptexto = ptexto & mDSet.Fields("craTextoAta").Value
            mDSet.MoveNext()
        Loop

        fBuscaClausula = True
Saida: 
        mDSet = Nothing
        Exit Function
		
Trata_Err: 
        xret = oErr.CR_ExibeErros(VB.Err.Number, VB.Err.Description, vbCritical, "Método: BuscaDescricao", 0)
        fBuscaClausula = False
        Resume Saida

    End Function

    ''' <summary>
    ''' Copies the current row of the class recordset into the fields, replacing DBNull with an
    ''' empty string or 0. Sets mRetorno to 1 when there is no recordset or it is at EOF.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Trata_Erro

        Dim xret As Short
		
        If mDSet Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
		
        If mDSet.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        If VB.IsDBNull(mDSet.Fields("craCodEmpresa").Value) Then
            mcraCodEmpresa = ""
        Else
            mcraCodEmpresa = mDSet.Fields("craCodEmpresa").Value
        End If

        If VB.IsDBNull(mDSet.Fields("craCodCIPA").Value) Then
            mcraCodCIPA = ""
        Else
            mcraCodCIPA = mDSet.Fields("craCodCIPA").Value
        End If

        If VB.IsDBNull(mDSet.Fields("craDataReuniao").Value) Then
            mcraDataReuniao = ""
        Else
            mcraDataReuniao = mDSet.Fields("craDataReuniao").Value
        End If

        If VB.IsDBNull(mDSet.Fields("craNroSeql").Value) Then
            mcraNroSeql = 0
        Else
            mcraNroSeql = mDSet.Fields("craNroSeql").Value
        End If

        If VB.IsDBNull(mDSet.Fields("craTextoAta").Value) Then
            mcraTextoAta = ""
        Else
            mcraTextoAta = mDSet.Fields("craTextoAta").Value
        End If

        mRetorno = 0
        Exit Sub

Trata_Erro: 
        xret = oErr.CR_ExibeErros(VB.Err.Number, VB.Err.Description, vbCritical, "Método: MoveDados", 0)
        mRetorno = 2
        Exit Sub
	End Sub
	
    ''' <summary>
    ''' Deletes the single row matching all four key fields, NroSeql included, through the same
    ''' CR_Traduz path as BuscaChave.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo Trata_Erro
        Dim mSQL As String
        Dim xret As Short

        mSQL = "DELETE FROM SAU_CIPA_REUNIAO_ORD_ATA"
        mSQL = mSQL & " WHERE "
        mSQL = mSQL & " craCodEmpresa =$[" & mcraCodEmpresa & "]"
        mSQL = mSQL & " AND craCodCIPA =$[" & mcraCodCIPA & "]"
        mSQL = mSQL & " AND craDataReuniao = @" & mcraDataReuniao
        mSQL = mSQL & " AND craNroSeql = %" & mcraNroSeql
        With oSQL
            If .CR_Traduz(mSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                xret = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0
        Exit Sub

Trata_Erro: 
        xret = oErr.CR_ExibeErros(VB.Err.Number, VB.Err.Description, vbCritical, "Método: Exclui", 0)
        mRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Advances the class recordset and loads the new row with sMoveDados. Because of On Error
    ''' Resume Next, a failing MoveNext does not stop the call, and mRetorno 1 signals the end of
    ''' data.
    ''' </summary>
    Public Sub LeProximo()
        On Error Resume Next
        If mDSet Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        mDSet.MoveNext()
        If mDSet.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub
    Public Sub New()
        MyBase.New()
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDSet = Nothing
        ' -1 marks the database type as not set until BDClasse is assigned.
        mTipoBanco = -1
        mcraCodEmpresa = ""
        mcraCodCIPA = ""
        mcraTextoAta = ""
        Class_Initialize_VB6()
    End Sub

    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        mDSet = Nothing
        mCnx = Nothing
    End Sub

#Region "IDisposable Support"
    ''' <summary>
    ''' Releases the references through Class_Terminate_VB6; GC.SuppressFinalize tells the runtime
    ''' that no finalizer call is needed.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Runs the same cleanup whatever the value of the disposing flag.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
