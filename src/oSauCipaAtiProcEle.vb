Imports ADODB
Imports VBLibrary.VB6Methods

Friend Class oSauCipaAtiProcEle
    Implements System.IDisposable

    Const ctObj As String = "oSauCipaAtiProcEle"

    ''' <summary>
    ''' Both flags are written by BuscaChave and read by Salva: mBuscaChave says a lookup finished,
    ''' mChaveExiste says whether it found the row.
    ''' </summary>
    Dim mChaveExiste As Boolean = False
    Dim mBuscaChave As Boolean = False
    Dim mvarTipoBanco As Short
    Dim mCnx As ADODB.Connection = Nothing
    Dim mDset As ADODB.Recordset = Nothing
    Dim mRetorno As Short
    Dim mTotalSet As Boolean
    Dim mOrdemSet As Short
    ''' <summary>
    ''' -1 means BDClasse was never set; MontaSet and BuscaChave refuse to run while it stays -1.
    ''' </summary>
    Dim mTipoBanco As Short = -1

    Dim mcaeCodEmpresa As String = ""
    Dim mcaeCodCIPA As String = ""
    Dim mcaeCodAtividade As Short
    ''' <summary>
    ''' Holds a date read from the table, or "" when the column was NULL, which is why it is Object
    ''' and not Date.
    ''' </summary>
    Dim mcaeDataPrevInicio As Object
    Dim mcaeDataPrevFinal As Object
    Dim mcaeNomeAtividade As String = ""
    Dim mcaeAtivRealizada As Short

    '#######################################
    'SETORES DAS PROPRIEDADES
    '#######################################

    Public Property CodEmpresa() As String
        Set(ByVal Value As String)
            mcaeCodEmpresa = Value
        End Set
        Get
            CodEmpresa = mcaeCodEmpresa
        End Get
    End Property

    Public Property CodCIPA() As String
        Set(ByVal Value As String)
            mcaeCodCIPA = Value
        End Set
        Get
            CodCIPA = mcaeCodCIPA
        End Get
    End Property

    Public Property CodAtividade() As Short
        Set(ByVal Value As Short)
            mcaeCodAtividade = Value
        End Set
        Get
            CodAtividade = mcaeCodAtividade
        End Get
    End Property

    Public ReadOnly Property NomeAtividade() As String
        Get
            NomeAtividade = mcaeNomeAtividade
        End Get
    End Property

    Public Property DataPrevInicio() As Object
        Set(ByVal Value As Object)
            mcaeDataPrevInicio = Value
        End Set
        Get
            DataPrevInicio = mcaeDataPrevInicio
        End Get
    End Property

    Public Property DataPrevFinal() As Object
        Set(ByVal Value As Object)
            mcaeDataPrevFinal = Value
        End Set
        Get
            DataPrevFinal = mcaeDataPrevFinal
        End Get
    End Property

    Public Property AtivRealizada() As Short
        Set(ByVal Value As Short)
            mcaeAtivRealizada = Value
        End Set
        Get
            AtivRealizada = mcaeAtivRealizada
        End Get
    End Property

    '#####################################################

    Public Property BDConexao() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mCnx = New ADODB.Connection
            mCnx = Value
            ' Assigning a connection also switches MontaSet to whole-set mode; set TotalSet to
            ' False afterwards to query a single activity.
            mTotalSet = True
        End Set
        Get
            BDConexao = mCnx
        End Get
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

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    Public Sub MontaSet()

        On Error GoTo trata_erro

        Dim lRetorno As Short
        Dim sSQL As String = ""

        If mCnx Is Nothing Then
            lRetorno = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mTipoBanco = -1 Then
            lRetorno = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        'mDset é private do objeto, então, deixo o método de montar set livre pra montar o que quiser
        If Not mDset Is Nothing Then
            ' Close is called only when the adStateOpen bit is set, because closing a recordset
            ' that is already closed raises an error.
            If (mDset.State And ObjectStateEnum.adStateOpen) <> 0 Then mDset.Close()
        End If
        mDset = Nothing
        mDset = New Recordset

        ' The join to SAU_CAD_ATIV_ELEIT supplies sceNomeAtividade, the only source of
        ' NomeAtividade; BuscaChave queries the main table alone.
        sSQL = "SELECT * FROM SAU_CIPA_ATIV_PROC_ELEIT, SAU_CAD_ATIV_ELEIT"

        sSQL = sSQL & " WHERE SAU_CIPA_ATIV_PROC_ELEIT.caeCodAtividade = SAU_CAD_ATIV_ELEIT.sceCodAtividade "

        ' Key values are wrapped in $[ ] or prefixed with % in the text given to CR_Traduz, and
        ' only CR_SQLGerado is executed, and only when CR_Traduz returns True.
        sSQL = sSQL & " AND caeCodEmpresa =$[" & mcaeCodEmpresa & "]"

        sSQL = sSQL & " AND caeCodCIPA =$[" & mcaeCodCIPA & "]"

        ' With mTotalSet False the query is narrowed to the one activity in CodAtividade;
        ' otherwise it returns every activity of the company and CIPA in ascending code order, for
        ' LeProximo to walk.
        If Not mTotalSet Then

            sSQL = sSQL & " AND caeCodAtividade = %" & CStr(mcaeCodAtividade)

        Else

            sSQL = sSQL & "Order by caeCodAtividade ASC "

        End If

        With CR77Lib.oSQL
            If .CR_Traduz(sSQL, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                lRetorno = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        ' An empty result sets Retorno to 1 and leaves the fields untouched; otherwise the first
        ' row is loaded and Retorno becomes 0.
        If mDset.EOF Then
            mRetorno = 1
        Else
            sMoveDados()
        End If

Sai:
        Exit Sub
trata_erro:
        ' Any runtime error in the method, including a failed Execute, is shown and turns Retorno
        ' into 2.
        lRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2
        GoTo Sai
    End Sub

    Public Function BuscaChave() As Boolean

        On Error GoTo trata_erro

        Dim lRetorno As Short
        Dim sSQL As String = ""
        Dim fsBuscaChave As ADODB.Recordset

        ' Both results are reset first, so a lookup that fails partway leaves Salva refusing to
        ' save until a later BuscaChave succeeds.
        mBuscaChave = False
        BuscaChave = False

        If mCnx Is Nothing Then
            lRetorno = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            lRetorno = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        sSQL = "SELECT * FROM SAU_CIPA_ATIV_PROC_ELEIT"

        sSQL = sSQL & " WHERE "

        sSQL = sSQL & " caeCodEmpresa =$[" & mcaeCodEmpresa & "]"

        sSQL = sSQL & " AND caeCodCIPA =$[" & mcaeCodCIPA & "]"

        sSQL = sSQL & " AND caeCodAtividade = %" & CStr(mcaeCodAtividade)

        With CR77Lib.oSQL
            If .CR_Traduz(sSQL, False) Then
                ' This recordset is local to the call and is closed at Sai, so it never disturbs
                ' the set opened by MontaSet.
                fsBuscaChave = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                lRetorno = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo Sai
            End If
        End With

        If fsBuscaChave.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        ' Only reached once the lookup has finished; the error paths leave this flag False.
        mBuscaChave = True

Sai:
        If Not fsBuscaChave Is Nothing Then
            If (fsBuscaChave.State And ObjectStateEnum.adStateOpen) <> 0 Then fsBuscaChave.Close()
        End If
        fsBuscaChave = Nothing
        Exit Function
trata_erro:
        lRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        ' Resume Sai, rather than GoTo, clears the error state so the cleanup at Sai runs
        ' normally.
        Resume Sai

    End Function

    Public Sub Salva(ByVal pModo As Short)

        On Error GoTo trata_erro


        Dim lRetorno As Short
        Dim lAcao As Short
        Dim sSQL As String = ""


        'INICIO VALIDAÇÂO DADOS

        If Not mBuscaChave Then
            lRetorno = CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' Example: BuscaChave returned False and pModo is 1 (Inclui), so lAcao becomes 1 and the
        ' row is inserted. Not found with any other mode raises error 45. Found with Inclui
        ' reports that the row already exists. Found with any other mode updates it.
        If Not mChaveExiste Then
            If pModo = eModoPersistencia.Inclui Then
                lAcao = 1
            Else
                lRetorno = CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = eModoPersistencia.Inclui Then
                lRetorno = CR77Lib.oErr.CR_ExibeErros(15, " Registro já existe!", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                lAcao = 0
            End If
        End If

' The error handler can jump back here, rebuilding the statement and executing it again.
Grava:
        If lAcao = 1 Then

            sSQL = "INSERT INTO SAU_CIPA_ATIV_PROC_ELEIT("

            sSQL = sSQL & "caeCodEmpresa,"
            sSQL = sSQL & "caeCodCIPA,"
            sSQL = sSQL & "caeCodAtividade,"
            sSQL = sSQL & "caeDataPrevInicio,"
            sSQL = sSQL & "caeDataPrevFinal,"
            sSQL = sSQL & "caeAtivRealizada)"

            sSQL = sSQL & " VALUES ("

            sSQL = sSQL & "$[" & mcaeCodEmpresa & "],"
            sSQL = sSQL & "$[" & mcaeCodCIPA & "],"
            sSQL = sSQL & "%" & CStr(mcaeCodAtividade) & ","

            ' On insert a blank or empty date is written as NULL, and any other value is sent with
            ' an @ prefix.
            If Trim(mcaeDataPrevInicio) = "" Then
                sSQL = sSQL & "NULL,"
            Else
                sSQL = sSQL & "@" & mcaeDataPrevInicio & ","
            End If

            If Trim(mcaeDataPrevFinal) = "" Then
                sSQL = sSQL & "NULL,"
            Else
                sSQL = sSQL & "@" & mcaeDataPrevFinal & ","
            End If

            sSQL = sSQL & "%" & CStr(mcaeAtivRealizada) & ")"

        Else

            sSQL = "UPDATE SAU_CIPA_ATIV_PROC_ELEIT SET "

            ' On update IsDate6 decides instead of Trim, so a value that fails that check is
            ' stored as NULL rather than sent.
            If Not IsDate6(mcaeDataPrevInicio) Then
                sSQL = sSQL & "caeDataPrevInicio = NULL,"
            Else
                sSQL = sSQL & "caeDataPrevInicio = @" & mcaeDataPrevInicio & ","
            End If

            If Not IsDate6(mcaeDataPrevFinal) Then
                sSQL = sSQL & "caeDataPrevFinal = NULL,"
            Else
                sSQL = sSQL & "caeDataPrevFinal = @" & mcaeDataPrevFinal & ","
            End If

            ' The three key columns are never rewritten; they only select the row in the WHERE
            ' clause.
            sSQL = sSQL & "caeAtivRealizada = %" & CStr(mcaeAtivRealizada)

            sSQL = sSQL & " WHERE "

            sSQL = sSQL & " caeCodEmpresa =$[" & mcaeCodEmpresa & "]"

            sSQL = sSQL & " AND caeCodCIPA =$[" & mcaeCodCIPA & "]"

            sSQL = sSQL & " AND caeCodAtividade = %" & CStr(mcaeCodAtividade)

        End If

        With CR77Lib.oSQL
            If .CR_Traduz(sSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                lRetorno = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0

Sai:
        Exit Sub
trata_erro:
        ' When CR_ExibeErros returns 4 the save is retried from Grava; any other answer ends with
        ' Retorno 2.
        If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume Grava
        End If
        mRetorno = 2
        Resume Sai
    End Sub

    Private Sub sMoveDados()

        On Error GoTo trata_erro

        Dim lRetorno As Short

        ' Both a missing recordset and end of file give Retorno 1, so callers can treat them as no
        ' row.
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        ' NULL text columns become "", NULL numeric columns 0 and NULL dates "", so the date
        ' properties may hand back "" instead of a date.
        If IsDBNull(mDset.Fields("caeCodEmpresa").Value) Then
            mcaeCodEmpresa = ""
        Else
            mcaeCodEmpresa = mDset.Fields("caeCodEmpresa").Value
        End If

        If IsDBNull(mDset.Fields("caeCodCIPA").Value) Then
            mcaeCodCIPA = ""
        Else
            mcaeCodCIPA = mDset.Fields("caeCodCIPA").Value
        End If

        If IsDBNull(mDset.Fields("caeCodAtividade").Value) Then
            mcaeCodAtividade = 0
        Else
            mcaeCodAtividade = mDset.Fields("caeCodAtividade").Value
        End If

        If IsDBNull(mDset.Fields("caeDataPrevInicio").Value) Then
            mcaeDataPrevInicio = ""
        Else
            mcaeDataPrevInicio = mDset.Fields("caeDataPrevInicio").Value
        End If

        If IsDBNull(mDset.Fields("caeDataPrevFinal").Value) Then
            mcaeDataPrevFinal = ""
        Else
            mcaeDataPrevFinal = mDset.Fields("caeDataPrevFinal").Value
        End If

        If IsDBNull(mDset.Fields("caeAtivRealizada").Value) Then
            mcaeAtivRealizada = 0
        Else
            mcaeAtivRealizada = mDset.Fields("caeAtivRealizada").Value
        End If

        ' This column exists only in the joined query from MontaSet; after any other query,
        ' reading it raises an error and Retorno becomes 2.
        If IsDBNull(mDset.Fields("sceNomeAtividade").Value) Then
            mcaeNomeAtividade = ""
        Else
            mcaeNomeAtividade = mDset.Fields("sceNomeAtividade").Value
        End If


        mRetorno = 0

Sai:
        Exit Sub
trata_erro:
        lRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
        GoTo Sai
    End Sub
    Public Sub Exclui()

        On Error GoTo trata_erro

        Dim lRetorno As Short
        Dim sSQL As String = ""

        ' No BuscaChave is needed before a delete; the row is chosen only by the three key
        ' properties as they stand.
        sSQL = "DELETE FROM SAU_CIPA_ATIV_PROC_ELEIT"

        sSQL = sSQL & " WHERE "

        sSQL = sSQL & " caeCodEmpresa =$[" & mcaeCodEmpresa & "]"
        sSQL = sSQL & " AND caeCodCIPA =$[" & mcaeCodCIPA & "]"
        sSQL = sSQL & " AND caeCodAtividade = %" & CStr(mcaeCodAtividade)

        With CR77Lib.oSQL
            If .CR_Traduz(sSQL, False) Then
                ' Unlike MontaSet, mCnx is not checked first; if it is Nothing, Execute raises an
                ' error, the handler catches it and Retorno becomes 2.
                mCnx.Execute(.CR_SQLGerado)
            Else
                lRetorno = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0

Sai:
        Exit Sub
trata_erro:
        lRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
        GoTo Sai

    End Sub

    Public Sub LeProximo()

        ' Errors in this method are skipped rather than reported, so Retorno shows only the EOF
        ' outcome or whatever sMoveDados sets.
        On Error Resume Next

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        mDset.MoveNext()

        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        ' The fields are overwritten with the new current row, and sMoveDados sets Retorno to 0 or
        ' 2.
        sMoveDados()

    End Sub
    Private Sub Class_Initialize_VB6()
    End Sub
    Private Sub Class_Terminate_VB6()

        On Error Resume Next

        ' Resume Next covers Close on a recordset that is already closed. The connection reference
        ' is dropped but not closed, since it came from the caller through BDConexao.
        If Not mDset Is Nothing Then mDset.Close()
        mDset = Nothing
        mCnx = Nothing

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ' IDisposable
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        ' The disposing flag is ignored; both calls end in Class_Terminate_VB6, which releases the
        ' recordset and the connection reference.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)

        Class_Terminate_VB6()

    End Sub

    ''' <summary>
    ''' Mode of Salva that adds a row; any other mode rewrites it.
    ''' </summary>
    Private Enum eModoPersistencia
        Inclui = 1
    End Enum

End Class
