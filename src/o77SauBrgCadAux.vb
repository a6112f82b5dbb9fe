Option Explicit On
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Reads and writes rows of table SAU_BRGDI_CADAUX, keyed by TipoCad, CodDesc and Sequencial,
''' through the connection given in BDConexao. The public properties hold one row's values: the
''' query methods fill them, and Salva and Exclui send them back. Statements put $[...] around text
''' values and % before numbers, pass through oSQL.CR_Traduz, and only its CR_SQLGerado text is
''' executed. Results go to Retorno rather than being raised: 0 for success, 1 for no row or end of
''' data, 2 for an error already shown through oErr.CR_ExibeErros.
''' </summary>
Friend Class o77SauBrgCadAux
    Implements System.IDisposable

    Private Const ctObj As String = "o77SauBrgCadAux"

    ''' <summary>
    ''' True when the last BuscaChave query found a row with the current key; Salva uses it to
    ''' choose between INSERT and UPDATE.
    ''' </summary>
    Private mChaveExiste As Boolean
    ''' <summary>
    ''' Set True only once BuscaChave has run its query to the end, whether or not a row was found,
    ''' and Salva refuses to run while it is False. Salva does not reset it, so it and mChaveExiste
    ''' keep describing the last BuscaChave call until the next one.
    ''' </summary>
    Private mBuscaChave As Boolean
    Private mCnx As ADODB.Connection
    ''' <summary>
    ''' Recordset opened by MontaSet and walked by LeProximo; sMoveDados copies its current row into
    ''' the fields below.
    ''' </summary>
    Private mDset As ADODB.Recordset
    ''' <summary>
    ''' Status read through Retorno: 0 done, 1 no row or end of recordset, 2 failure. BuscaChave
    ''' never sets it.
    ''' </summary>
    Private mRetorno As Short
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' Set through BDClasse; it starts at -1, and MontaSet and BuscaChave stop with error 1020
    ''' while it is still -1.
    ''' </summary>
    Private mTipoBanco As Short
    Private mTipoCad As String
    Private mCodDesc As String
    Private mSequencial As Short
    Private mDescCadAux As String
    Private mDescSum1 As String
    Private mDescSum2 As String
    Private mDescSum3 As String
    Private mDescSum4 As String
    Private mDescSum5 As String
    Private mDescSum6 As String
    Private mDescSum7 As String
    Private mDescSum8 As String
    Private mDescSum9 As String
    Private mDescSum10 As String
    Private mDescSum11 As String
    Private mDescSum12 As String

    Public Property TipoCad() As String
        Get
            TipoCad = mTipoCad
        End Get
        Set(ByVal Value As String)
            mTipoCad = Value
        End Set
    End Property
    Public Property CodDesc() As String
        Get
            CodDesc = mCodDesc
        End Get
        Set(ByVal Value As String)
            mCodDesc = Value
        End Set
    End Property
    Public Property Sequencial() As Short
        Get
            Sequencial = mSequencial
        End Get
        Set(ByVal Value As Short)
            mSequencial = Value
        End Set
    End Property
    Public Property DescCadAux() As String
        Get
            DescCadAux = mDescCadAux
        End Get
        Set(ByVal Value As String)
            mDescCadAux = Value
        End Set
    End Property
    Public Property DescSum1() As String
        Get
            DescSum1 = mDescSum1
        End Get
        Set(ByVal Value As String)
            mDescSum1 = Value
        End Set
    End Property
    Public Property DescSum2() As String
        Get
            DescSum2 = mDescSum2
        End Get
        Set(ByVal Value As String)
            mDescSum2 = Value
        End Set
    End Property
    Public Property DescSum3() As String
        Get
            DescSum3 = mDescSum3
        End Get
        Set(ByVal Value As String)
            mDescSum3 = Value
        End Set
    End Property
    Public Property DescSum4() As String
        Get
            DescSum4 = mDescSum4
        End Get
        Set(ByVal Value As String)
            mDescSum4 = Value
        End Set
    End Property
    Public Property DescSum5() As String
        Get
            DescSum5 = mDescSum5
        End Get
        Set(ByVal Value As String)
            mDescSum5 = Value
        End Set
    End Property
    Public Property DescSum6() As String
        Get
            DescSum6 = mDescSum6
        End Get
        Set(ByVal Value As String)
            mDescSum6 = Value
        End Set
    End Property
    Public Property DescSum7() As String
        Get
            DescSum7 = mDescSum7
        End Get
        Set(ByVal Value As String)
            mDescSum7 = Value
        End Set
    End Property
    Public Property DescSum8() As String
        Get
            DescSum8 = mDescSum8
        End Get
        Set(ByVal Value As String)
            mDescSum8 = Value
        End Set
    End Property
    Public Property DescSum9() As String
        Get
            DescSum9 = mDescSum9
        End Get
        Set(ByVal Value As String)
            mDescSum9 = Value
        End Set
    End Property
    Public Property DescSum10() As String
        Get
            DescSum10 = mDescSum10
        End Get
        Set(ByVal Value As String)
            mDescSum10 = Value
        End Set
    End Property
    Public Property DescSum11() As String
        Get
            DescSum11 = mDescSum11
        End Get
        Set(ByVal Value As String)
            mDescSum11 = Value
        End Set
    End Property
    Public Property DescSum12() As String
        Get
            DescSum12 = mDescSum12
        End Get
        Set(ByVal Value As String)
            mDescSum12 = Value
        End Set
    End Property
    ''' <summary>
    ''' Stores the caller's connection; this class never opens or closes it, and cleanup only drops
    ''' the reference.
    ''' </summary>
    Public WriteOnly Property BDConexao() As ADODB.Connection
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
    ''' Opens the browse recordset and loads its first row into the properties. It takes every row
    ''' when TipoCad is empty, otherwise only rows with that TipoCad. With no rows, Retorno becomes
    ''' 1 and the properties keep whatever they held before. Call LeProximo afterwards to step
    ''' through the rest.
    ''' </summary>
    Public Sub MontaSet()

        On Error GoTo L0


        Dim vSQL As String
        vSQL = ""
        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        ' An earlier recordset is closed before being replaced, so repeated calls do not leave the
        ' previous one open.
        If Not mDset Is Nothing Then
            If mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
        End If
        mDset = Nothing
        mDset = New ADODB.Recordset
        vSQL = "SELECT * FROM SAU_BRGDI_CADAUX"
        If mTipoCad <> "" Then
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " TipoCad =$[" & mTipoCad & "]"
        End If
        With oSQL
            If .CR_Traduz(vSQL, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, Options:=0)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & VB.vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        With mDset
            If .EOF Then
                mRetorno = 1
                Exit Sub
            End If
            Call sMoveDados()
        End With

        Exit Sub


' Any runtime error above, including one raised by Execute, is shown and becomes Retorno 2.
L0:

        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)

        mRetorno = 2
    End Sub
    ''' <summary>
    ''' Checks whether a row exists with the current TipoCad, CodDesc and Sequencial, and returns
    ''' True only in that case. It must run before Salva: it records the answer in mChaveExiste and
    ''' sets mBuscaChave once the query completes. It works on a local recordset, so the MontaSet
    ''' browse is not disturbed, and it leaves Retorno unchanged.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        On Error GoTo L2


        Dim vResult As Boolean
        Dim vSQL As String
        Dim vRst As ADODB.Recordset

        vSQL = ""
        mBuscaChave = False
        vResult = False

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            BuscaChave = vResult
            Exit Function
        End If
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            BuscaChave = vResult
            Exit Function
        End If

        ' Unlike MontaSet, the filter is always applied, so an empty TipoCad or CodDesc is
        ' searched as an empty value rather than ignored.
        vSQL = "SELECT * FROM SAU_BRGDI_CADAUX"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " TipoCad =$[" & mTipoCad & "]"
        vSQL = vSQL & " AND CodDesc =$[" & mCodDesc & "]"
        vSQL = vSQL & " AND Sequencial = %" & mSequencial

        With oSQL
            If .CR_Traduz(vSQL, False) Then
                vRst = mCnx.Execute(.CR_SQLGerado, Options:=0)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & VB.vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                ' A failed translation skips to L1 with mBuscaChave still False, so a following
                ' Salva stops with error 1024.
                GoTo L1
            End If
        End With

        With vRst
            If .EOF Then
                mChaveExiste = False
                vResult = False
            Else
                mChaveExiste = True
                vResult = True
            End If
        End With

        mBuscaChave = True

' Shared exit that closes the local recordset if it was opened. vRst is still Nothing when
' translation failed, which the check handles.
L1:

        If Not vRst Is Nothing Then
            If vRst.State <> ADODB.ObjectStateEnum.adStateClosed Then vRst.Close()
        End If
        vRst = Nothing
        BuscaChave = vResult
        Exit Function
' Errors show the message, clear both results and resume at L1, so the recordset is still released
' and the function returns False.
L2:

        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)

        mBuscaChave = False
        vResult = False
        Resume L1
    End Function

    ''' <summary>
    ''' Writes the current properties under the key held in TipoCad, CodDesc and Sequencial. pModo 1
    ''' asks for an insert and any other value for an update, and the request must match what the
    ''' last BuscaChave found. Key absent with pModo 1 inserts, and key absent with another pModo
    ''' stops with error 45. Key present with pModo 1 stops with error 15, and key present with
    ''' another value, for example 2, updates. Retorno is 0 once the statement has run.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        On Error GoTo L3


        Dim vSQL As String
        vSQL = ""
        If mBuscaChave = False Then
            Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If
        Dim vInsert As Short
        If mChaveExiste = False Then
            If pModo = 1 Then
                vInsert = 1
            Else
                Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                vInsert = 0
            End If
        End If

' Retry point: the error handler can resume here, which rebuilds and re-runs the same statement.
L1:

        If vInsert = 1 Then
            vSQL = "INSERT INTO SAU_BRGDI_CADAUX("
            vSQL = vSQL & "TipoCad,"
            vSQL = vSQL & "CodDesc,"
            vSQL = vSQL & "Sequencial,"
            vSQL = vSQL & "DescCadAux,"
            vSQL = vSQL & "DescSum1,"
            vSQL = vSQL & "DescSum2,"
            vSQL = vSQL & "DescSum3,"
            vSQL = vSQL & "DescSum4,"
            vSQL = vSQL & "DescSum5,"
            vSQL = vSQL & "DescSum6,"
            vSQL = vSQL & "DescSum7,"
            vSQL = vSQL & "DescSum8,"
            vSQL = vSQL & "DescSum9,"
            vSQL = vSQL & "DescSum10,"
            vSQL = vSQL & "DescSum11,"
            vSQL = vSQL & "DescSum12)"
            vSQL = vSQL & " VALUES ("
            vSQL = vSQL & "$[" & mTipoCad & "],"
            vSQL = vSQL & "$[" & mCodDesc & "],"
            vSQL = vSQL & "%" & mSequencial & ","
            vSQL = vSQL & "$[" & mDescCadAux & "],"
            vSQL = vSQL & "$[" & mDescSum1 & "],"
            vSQL = vSQL & "$[" & mDescSum2 & "],"
            vSQL = vSQL & "$[" & mDescSum3 & "],"
            vSQL = vSQL & "$[" & mDescSum4 & "],"
            vSQL = vSQL & "$[" & mDescSum5 & "],"
            vSQL = vSQL & "$[" & mDescSum6 & "],"
            vSQL = vSQL & "$[" & mDescSum7 & "],"
            vSQL = vSQL & "$[" & mDescSum8 & "],"
            vSQL = vSQL & "$[" & mDescSum9 & "],"
            vSQL = vSQL & "$[" & mDescSum10 & "],"
            vSQL = vSQL & "$[" & mDescSum11 & "],"
            vSQL = vSQL & "$[" & mDescSum12 & "])"
        Else
            ' The key columns appear only in the WHERE clause, so an update never changes the key;
            ' moving a row to another key needs Exclui followed by an insert.
            vSQL = "UPDATE SAU_BRGDI_CADAUX SET "
            vSQL = vSQL & "DescCadAux =$[" & mDescCadAux & "],"
            vSQL = vSQL & "DescSum1 =$[" & mDescSum1 & "],"
            vSQL = vSQL & "DescSum2 =$[" & mDescSum2 & "],"
            vSQL = vSQL & "DescSum3 =$[" & mDescSum3 & "],"
            vSQL = vSQL & "DescSum4 =$[" & mDescSum4 & "],"
            vSQL = vSQL & "DescSum5 =$[" & mDescSum5 & "],"
            vSQL = vSQL & "DescSum6 =$[" & mDescSum6 & "],"
            vSQL = vSQL & "DescSum7 =$[" & mDescSum7 & "],"
            vSQL = vSQL & "DescSum8 =$[" & mDescSum8 & "],"
            vSQL = vSQL & "DescSum9 =$[" & mDescSum9 & "],"
            vSQL = vSQL & "DescSum10 =$[" & mDescSum10 & "],"
            vSQL = vSQL & "DescSum11 =$[" & mDescSum11 & "],"
            vSQL = vSQL & "DescSum12 =$[" & mDescSum12 & "]"
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " TipoCad =$[" & mTipoCad & "]"
            vSQL = vSQL & " AND CodDesc =$[" & mCodDesc & "]"
            vSQL = vSQL & " AND Sequencial = %" & mSequencial
        End If
        With oSQL
            If .CR_Traduz(vSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & VB.vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        mRetorno = 0

L2:

        Exit Sub


' When CR_ExibeErros returns 4 the statement is tried again from L1; any other answer ends with
' Retorno 2. Resume also clears the pending error before the jump.
L3:
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume L1
        End If
        mRetorno = 2
        Resume L2
    End Sub
    ''' <summary>
    ''' Copies the recordset's current row into the fields, turning a database Null into an empty
    ''' string, or 0 for Sequencial, so the properties never hold DBNull. It sets Retorno to 0 on
    ''' success and to 1 when there is no current row. It sets Retorno to 2 on an error, for example
    ''' a Sequencial outside the Short range -32768..32767, whose conversion fails. A failure
    ''' partway leaves the earlier fields from the new row and the later ones from the previous row.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo L0


        With mDset

            ' A Nothing recordset is caught here, before .EOF is read through the With block.
            If mDset Is Nothing Then
                mRetorno = 1
                Exit Sub
            End If

            If .EOF Then
                mRetorno = 1
                Exit Sub
            End If

            If VB.IsDBNull(mDset.Fields("TipoCad").Value) Then
                mTipoCad = ""
            Else
                mTipoCad = mDset.Fields("TipoCad").Value
            End If
            If VB.IsDBNull(mDset.Fields("CodDesc").Value) Then
                mCodDesc = ""
            Else
                mCodDesc = mDset.Fields("CodDesc").Value
            End If
            If VB.IsDBNull(mDset.Fields("Sequencial").Value) Then
                mSequencial = 0
            Else
                mSequencial = mDset.Fields("Sequencial").Value
            End If
            If VB.IsDBNull(mDset.Fields("DescCadAux").Value) Then
                mDescCadAux = ""
            Else
                mDescCadAux = mDset.Fields("DescCadAux").Value
            End If
            If VB.IsDBNull(mDset.Fields("DescSum1").Value) Then
                mDescSum1 = ""
            Else
                mDescSum1 = mDset.Fields("DescSum1").Value
            End If
            If VB.IsDBNull(mDset.Fields("DescSum2").Value) Then
                mDescSum2 = ""
            Else
                mDescSum2 = mDset.Fields("DescSum2").Value
            End If
            If VB.IsDBNull(mDset.Fields("DescSum3").Value) Then
                mDescSum3 = ""
            Else
                mDescSum3 = mDset.Fields("DescSum3").Value
            End If
            If VB.IsDBNull(mDset.Fields("DescSum4").Value) Then
                mDescSum4 = ""
            Else
                mDescSum4 = mDset.Fields("DescSum4").Value
            End If
            If VB.IsDBNull(mDset.Fields("DescSum5").Value) Then
                mDescSum5 = ""
            Else
                mDescSum5 = mDset.Fields("DescSum5").Value
            End If
            If VB.IsDBNull(mDset.Fields("DescSum6").Value) Then
                mDescSum6 = ""
            Else
                mDescSum6 = mDset.Fields("DescSum6").Value
            End If
            If VB.IsDBNull(mDset.Fields("DescSum7").Value) Then
                mDescSum7 = ""
            Else
                mDescSum7 = mDset.Fields("DescSum7").Value
            End If
            If VB.IsDBNull(mDset.Fields("DescSum8").Value) Then
                mDescSum8 = ""
            Else
                mDescSum8 = mDset.Fields("DescSum8").Value
            End If
            If VB.IsDBNull(mDset.Fields("DescSum9").Value) Then
                mDescSum9 = ""
            Else
                mDescSum9 = mDset.Fields("DescSum9").Value
            End If
            If VB.IsDBNull(mDset.Fields("DescSum10").Value) Then
                mDescSum10 = ""
            Else
                mDescSum10 = mDset.Fields("DescSum10").Value
            End If
            If VB.IsDBNull(mDset.Fields("DescSum11").Value) Then
                mDescSum11 = ""
            Else
                mDescSum11 = mDset.Fields("DescSum11").Value
            End If
            If VB.IsDBNull(mDset.Fields("DescSum12").Value) Then
                mDescSum12 = ""
            Else
                mDescSum12 = mDset.Fields("DescSum12").Value
            End If
            mRetorno = 0

        End With


        Exit Sub


L0:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
    End Sub
    ''' <summary>
    ''' Deletes the row whose key is in TipoCad, CodDesc and Sequencial. It needs no BuscaChave call
    ''' beforehand and does not check mTipoBanco. The number of affected rows is not checked, so
    ''' deleting an absent key still gives Retorno 0. Without a connection, the Execute call raises
    ''' an error that ends at L0 with Retorno 2.
    ''' </summary>
    Public Sub Exclui()

        On Error GoTo L0


        Dim vSQL As String
        vSQL = "DELETE FROM SAU_BRGDI_CADAUX"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " TipoCad =$[" & mTipoCad & "]"
        vSQL = vSQL & " AND CodDesc =$[" & mCodDesc & "]"
        vSQL = vSQL & " AND Sequencial = %" & mSequencial
        With oSQL
            If .CR_Traduz(vSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & VB.vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        mRetorno = 0

        Exit Sub


L0:

        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
    End Sub
    ''' <summary>
    ''' Advances the MontaSet recordset by one row and loads it through sMoveDados. Past the last
    ''' row, Retorno becomes 1 and the properties keep the last row's values. Before any MontaSet,
    ''' mDset is Nothing and Retorno is 1.
    ''' </summary>
    Public Sub LeProximo()
        ' Errors in this method are skipped over, while sMoveDados reports its own through
        ' Retorno.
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

        Call sMoveDados()
    End Sub

    ''' <summary>
    ''' Sets the starting state: no connection, no recordset, database class -1 and empty text
    ''' fields. So MontaSet and BuscaChave refuse to run until BDConexao and BDClasse are set.
    ''' Sequencial and Retorno keep their default of 0.
    ''' </summary>
    Private Sub Class_Initialize_VB6()


        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        mTipoBanco = -1

        mTipoCad = ""
        mCodDesc = ""
        mDescCadAux = ""
        mDescSum1 = ""
        mDescSum2 = ""
        mDescSum3 = ""
        mDescSum4 = ""
        mDescSum5 = ""
        mDescSum6 = ""
        mDescSum7 = ""
        mDescSum8 = ""
        mDescSum9 = ""
        mDescSum10 = ""
        mDescSum11 = ""
        mDescSum12 = ""

    End Sub
    ''' <summary>
    ''' Closes the browse recordset, ignoring any error, and drops both references; the connection
    ''' belongs to the caller and is not closed here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        On Error Resume Next

        If Not mDset Is Nothing Then
            If mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
        End If
        mDset = Nothing
        mCnx = Nothing

    End Sub

    ''' <summary>
    ''' Runs the field setup at construction, which gives mTipoBanco its -1 starting value.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' The class declares no Finalize, so this cleanup runs only when a caller disposes the object.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is not consulted, so every call runs the same cleanup.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
