Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6VariantMethods

''' <summary>
''' Holds one row of SAU_CUP_DET, keyed by CodEmpresa, CodCUP and NroControle, in its properties.
''' Callers must set BDConexao and BDClasse first. They read rows with MontaSet and then LeProximo,
''' and must call BuscaChave before Salva. Each operation reports through Retorno: 0 means success,
''' 1 means no row or end of set, and 2 means an error.
''' </summary>
Friend Class o77CUPDet
    Implements IDisposable
    '------------------------------------------------------------------------------------------
    '   BO do Objeto
    '------------------------------------------------------------------------------------------
    Const ctObj As String = "o77CUPDet"
    '
    Private mChaveExiste As Boolean = False
    ''' <summary>
    ''' True only after a BuscaChave call that reached the query result. Salva refuses to run while
    ''' it is False.
    ''' </summary>
    Private mBuscaChave As Boolean = False
    ''' <summary>
    ''' The connection handed in through BDConexao. The class runs every statement on it but never
    ''' opens or closes it.
    ''' </summary>
    Private mCnx As ADODB.Connection = Nothing
    ''' <summary>
    ''' The set opened by MontaSet, whose cursor LeProximo advances. It is closed by the next
    ''' MontaSet call or by Dispose.
    ''' </summary>
    Private mDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Outcome of the last MontaSet, Salva, Exclui, LeProximo or row load: 0 means done, 1 means no
    ''' row or end of set, and 2 means an error was shown. BuscaChave does not touch it.
    ''' </summary>
    Private mRetorno As Short
    ''' <summary>
    ''' When True, MontaSet drops NroControle from its filter and reads every row of the CUP.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' -1 means BDClasse was never set, and MontaSet and BuscaChave then refuse to run. Other
    ''' values are not read in this class.
    ''' </summary>
    Private mTipoBanco As Short = -1
    Private mCodEmpresa As String = ""
    Private mCodCUP As Integer
    Private mNroControle As Integer
    Private mCodPesEmitente As Integer
    Private mCodOrigem As Short
    Private mCodTipoPlano As Short
    Private mCodResp As Short
    ''' <summary>
    ''' Either the DataCad value read by sMoveDados or "" when that column is null. Salva turns ""
    ''' into NULL.
    ''' </summary>
    Private mData As Object
    ''' <summary>
    ''' Same convention as mData, for the PrazoExec column.
    ''' </summary>
    Private mPrazoExec As Object
    Private mCodPesResponsavel As Integer
    Private mAcaoRealizar1 As String = ""
    Private mAcaoRealizar2 As String = ""
    Private mjustificativa As String = ""
    '
    Public Property CodEmpresa() As String
        Get
            Return mCodEmpresa
        End Get
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property
    '
    Public Property CodCUP() As Int32
        Get
            Return mCodCUP
        End Get
        Set(ByVal Value As Int32)
            mCodCUP = Value
        End Set
    End Property
    '
    Public Property NroControle() As Int32
        Get
            Return mNroControle
        End Get
        Set(ByVal Value As Int32)
            mNroControle = Value
        End Set
    End Property
    '
    Public Property CodPesEmitente() As Int32
        Get
            Return mCodPesEmitente
        End Get
        Set(ByVal Value As Int32)
            mCodPesEmitente = Value
        End Set
    End Property
    '
    Public Property CodOrigem() As Short
        Get
            Return mCodOrigem
        End Get
        Set(ByVal Value As Short)
            mCodOrigem = Value
        End Set
    End Property
    '
    Public Property CodTipoPlano() As Short
        Get
            Return mCodTipoPlano
        End Get
        Set(ByVal Value As Short)
            mCodTipoPlano = Value
        End Set
    End Property
    '
    Public Property CodResp() As Short
        Get
            Return mCodResp
        End Get
        Set(ByVal Value As Short)
            mCodResp = Value
        End Set
    End Property
    '
    Public Property Data() As Object
        Get
            Return mData
        End Get
        Set(ByVal Value As Object)
            mData = Value
        End Set
    End Property
    '
    Public Property PrazoExec() As Object
        Get
            Return mPrazoExec
        End Get
        Set(ByVal Value As Object)
            mPrazoExec = Value
        End Set
    End Property
    '
    Public Property CodPesResponsavel() As Int32
        Get
            Return mCodPesResponsavel
        End Get
        Set(ByVal Value As Int32)
            mCodPesResponsavel = Value
        End Set
    End Property
    '
    Public Property AcaoRealizar1() As String
        Get
            Return mAcaoRealizar1
        End Get
        Set(ByVal Value As String)
            mAcaoRealizar1 = Value
        End Set
    End Property
    '
    Public Property AcaoRealizar2() As String
        Get
            Return mAcaoRealizar2
        End Get
        Set(ByVal Value As String)
            mAcaoRealizar2 = Value
        End Set
    End Property
    '
    Public Property justificativa() As String
        Get
            Return mjustificativa
        End Get
        Set(ByVal Value As String)
            mjustificativa = Value
        End Set
    End Property
    '
    Public WriteOnly Property BDConexao() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mCnx = New ADODB.Connection
            mCnx = Value
            ' Assigning a connection switches to whole-CUP reads. To filter MontaSet by
            ' NroControle, set TotalSet to False after BDConexao, not before.
            mTotalSet = True
        End Set
    End Property
    '
    Public ReadOnly Property Retorno() As Short
        Get
            Return mRetorno
        End Get
    End Property
    '
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value
        End Set
    End Property
    '
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property
    '
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property
    '
    '-> Metodo que monta o SET
    Public Sub MontaSet()

        ' Queries SAU_CUP_DET for the current CodEmpresa and CodCUP, adding NroControle unless
        ' mTotalSet is True. It keeps the result in mDset and loads the first row into the
        ' properties; later rows come from LeProximo.
        On Error GoTo TrataErros
        '
        Dim sSql As String = ""
        '
        If mCnx Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        '
        If mTipoBanco = -1 Then
            CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        '
        '-> Deleta o recordset se ele ja existir
        If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
        mDset = Nothing
        mDset = New ADODB.Recordset
        '
        sSql = "SELECT * FROM SAU_CUP_DET"
        sSql = sSql & " WHERE "
        sSql = sSql & " CodEmpresa =$[" & mCodEmpresa & "]"
        sSql = sSql & " AND CodCUP =%" & CStr(mCodCUP)
        ' For example, with TotalSet True, CodEmpresa "01" and CodCUP 5, every NroControle of CUP
        ' 5 is returned. With TotalSet False and NroControle 3, at most that one key is returned.
        If Not mTotalSet Then
            sSql = sSql & " AND NroControle = %" & CStr(mNroControle)
        End If
        '
        Dim osql As CRSql80.CRSql = CR77Lib.oSQL

        ' The statement is written with the $[ ], % and @ markers and passed to CR_Traduz. Only
        ' the CR_SQLGerado text it produces is executed. If translation fails, its message and
        ' generated text are shown and Retorno becomes 2.
        If Not osql.CR_Traduz(sSql, False) Then
            CR77Lib.oErr.CR_ExibeErros(1019, osql.CR_MsgErro & vbNewLine & osql.CR_SQLGerado, 16, "Método: MontaSet", 0)
            mRetorno = 2
            Exit Sub
        End If
        '
        mDset = mCnx.Execute(osql.CR_SQLGerado, , 0)
        osql = Nothing
        '
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If
        '
        '-> Carrega os dados
        sMoveDados()
        '
        Exit Sub
        '
TrataErros:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2
        '
    End Sub

    '-> Metodo que busca a chave
    Public Function BuscaChave() As Boolean

        ' Checks whether the exact key (CodEmpresa, CodCUP, NroControle) exists and returns that
        ' as the result. It also stores the answer in mChaveExiste, which Salva reads next. It
        ' returns False both when the row is missing and on failure; only a successful run sets
        ' mBuscaChave.
        On Error GoTo TrataErros
        '
        Dim rset As ADODB.Recordset
        Dim sSql As String = ""
        '
        '-> Assume que não achou a chave
        mBuscaChave = False
        BuscaChave = False
        '
        If mCnx Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If
        '
        If mTipoBanco = -1 Then
            CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If
        '
        sSql = "SELECT * FROM SAU_CUP_DET"
        sSql = sSql & " WHERE "
        sSql = sSql & " CodEmpresa =$[" & mCodEmpresa & "]"
        sSql = sSql & " AND CodCUP =%" & CStr(mCodCUP)
        sSql = sSql & " AND NroControle = %" & CStr(mNroControle)
        '
        Dim osql As CRSql80.CRSql = CR77Lib.oSQL

        If Not osql.CR_Traduz(sSql, False) Then
            CR77Lib.oErr.CR_ExibeErros(1019, osql.CR_MsgErro & vbNewLine & osql.CR_SQLGerado, 16, "Método: BuscaChave", 0)
            ' Goes through TrataFim rather than exiting, so the recordset cleanup runs on this
            ' path too.
            GoTo TrataFim
        End If
        '
        rset = mCnx.Execute(osql.CR_SQLGerado, , 0)
        osql = Nothing
        '
        If rset.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If
        '
        mBuscaChave = True
        '
TrataFim:
        ' Shared exit for the normal path, the translation-failure path and the error handler (via
        ' Resume TrataFim). It closes the recordset if it was opened.
        If Not rset Is Nothing AndAlso rset.State = ADODB.ObjectStateEnum.adStateOpen Then rset.Close()
        rset = Nothing
        Exit Function
        '
TrataErros:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume TrataFim
        '
    End Function

    '-> Método que salva um objeto
    Public Sub Salva(ByVal pModo As Short)

        ' pModo 1 asks for an insert; any other value asks for an update. The request is checked
        ' against the last BuscaChave result, and only matching pairs write anything.
        On Error GoTo TrataErros
        '
        Dim sSql As String = ""
        Dim nModoSaida As Short
        '
        '-> Verifica o Modo Solicitado
        If Not mBuscaChave Then
            CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If
        '
        If mChaveExiste Then
            ' Key found with pModo 1 is rejected with code 15, while key found with any other
            ' pModo (for example 2) becomes an UPDATE.
            Select Case pModo
                Case 1
                    CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                    mRetorno = 2
                    Exit Sub
                Case Else
                    nModoSaida = 0
            End Select
        Else
            ' Key absent with pModo 1 becomes an INSERT, while key absent with any other pModo is
            ' rejected with code 45.
            Select Case pModo
                Case 1
                    nModoSaida = 1
                Case Else
                    CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                    mRetorno = 2
                    Exit Sub
            End Select
        End If
        '
Repeat: '
        '-> Moldando as colunas
        If nModoSaida = 1 Then 'INSERT
            sSql = "INSERT INTO SAU_CUP_DET("
            sSql = sSql & "CodEmpresa,"
            sSql = sSql & "CodCUP,"
            sSql = sSql & "NroControle,"
            sSql = sSql & "CodPesEmitente,"
            sSql = sSql & "CodTipoPlano,"
            sSql = sSql & "CodOrigem,"
            sSql = sSql & "CodResp,"
            sSql = sSql & "DataCad,"
            sSql = sSql & "PrazoExec,"
            sSql = sSql & "CodPesResponsavel,"
            sSql = sSql & "AcaoRealizar1,"
            sSql = sSql & "AcaoRealizar2,"
            sSql = sSql & "justificativa)"
            sSql = sSql & " VALUES ("
            sSql = sSql & "$[" & mCodEmpresa & "],"
            sSql = sSql & "%" & CStr(mCodCUP) & ","
            sSql = sSql & "%" & CStr(mNroControle) & ","
            sSql = sSql & "%" & CStr(mCodPesEmitente) & ","
            sSql = sSql & "%" & CStr(mCodTipoPlano) & ","
            sSql = sSql & "%" & CStr(mCodOrigem) & ","
            sSql = sSql & "%" & CStr(mCodResp) & ","
            ' On insert, an empty or blank date becomes NULL and any other value is written after
            ' the @ marker. The update branch tests IsDate6 instead, so there a non-empty value
            ' that is not a date also becomes NULL.
            If Trim(mData) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & "@" & mData & ","
            End If
            If Trim(mPrazoExec) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & "@" & mPrazoExec & ","
            End If
            sSql = sSql & "%" & CStr(mCodPesResponsavel) & ","
            sSql = sSql & "$[" & mAcaoRealizar1 & "],"
            sSql = sSql & "$[" & mAcaoRealizar2 & "],"
            sSql = sSql & "$[" & mjustificativa & "])"
            '
        Else 'UPDATE
            ' Key columns appear only in the WHERE clause, so an update never changes CodEmpresa,
            ' CodCUP or NroControle.
            sSql = "UPDATE SAU_CUP_DET SET "
            sSql = sSql & "CodPesEmitente = %" & CStr(mCodPesEmitente) & ","
            sSql = sSql & "CodTipoPlano  = %" & CStr(mCodTipoPlano) & ","
            sSql = sSql & "CodOrigem = %" & CStr(mCodOrigem) & ","
            sSql = sSql & "CodResp = %" & CStr(mCodResp) & ","
            If Not IsDate6(mData) Then
                sSql = sSql & "DataCad = NULL,"
            Else
                sSql = sSql & "DataCad = @" & mData & ","
            End If
            If Not IsDate6(mPrazoExec) Then
                sSql = sSql & "PrazoExec = NULL,"
            Else
                sSql = sSql & "PrazoExec = @" & mPrazoExec & ","
            End If
            sSql = sSql & "CodPesResponsavel = %" & CStr(mCodPesResponsavel) & ","
            sSql = sSql & "AcaoRealizar1 =$[" & mAcaoRealizar1 & "],"
            sSql = sSql & "AcaoRealizar2 =$[" & mAcaoRealizar2 & "],"
            sSql = sSql & "justificativa =$[" & mjustificativa & "]"
            sSql = sSql & " WHERE "
            sSql = sSql & " CodEmpresa =$[" & mCodEmpresa & "]"
            sSql = sSql & " AND CodCUP =%" & CStr(mCodCUP)
            sSql = sSql & " AND NroControle = %" & CStr(mNroControle)
        End If
        ' 
        Dim osql As CRSql80.CRSql = CR77Lib.oSQL
        '
        If osql.CR_Traduz(sSql, False) Then
            mCnx.Execute(osql.CR_SQLGerado)
        Else
            CR77Lib.oErr.CR_ExibeErros(1019, osql.CR_MsgErro & vbNewLine & osql.CR_SQLGerado, 16, "Método: Salva", 0)
            mRetorno = 2
            Exit Sub
        End If

        osql = Nothing
        ' Set to 0 only after the statement has executed without raising an error.
        mRetorno = 0
        '
TrataFim:
        Exit Sub
        '
TrataErros:
        ' When the error routine returns 4, the statement is retried from Repeat. Any other answer
        ' sets Retorno to 2 and leaves through TrataFim.
        If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume Repeat
        End If
        mRetorno = 2
        Resume TrataFim
        '
    End Sub

    '-> Método que move os dados para os atributos
    Private Sub sMoveDados()

        ' Copies the current row of mDset into the fields, turning nulls into 0 for numbers and ""
        ' for text and dates. MontaSet calls it for the first row and LeProximo for each later
        ' row.
        On Error GoTo TrataErros
        '
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        '
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        If IsNull6(mDset.Fields("CodEmpresa").Value) Then
            mCodEmpresa = ""
        Else
            ' The column values are assigned without explicit conversion under Option Strict Off,
            ' so values outside a field's type range raise an error. The handler then sets Retorno
            ' to 2.
            mCodEmpresa = mDset.Fields("CodEmpresa").Value
        End If

        If IsNull6(mDset.Fields("CodCUP").Value) Then
            mCodCUP = 0
        Else
            mCodCUP = mDset.Fields("CodCUP").Value
        End If

        If IsNull6(mDset.Fields("NroControle").Value) Then
            mNroControle = 0
        Else
            mNroControle = mDset.Fields("NroControle").Value
        End If

        If IsNull6(mDset.Fields("CodPesEmitente").Value) Then
            mCodPesEmitente = 0
        Else
            mCodPesEmitente = mDset.Fields("CodPesEmitente").Value
        End If

        If IsNull6(mDset.Fields("CodTipoPlano").Value) Then
            mCodTipoPlano = 0
        Else
            mCodTipoPlano = mDset.Fields("CodTipoPlano").Value
        End If

        If IsNull6(mDset.Fields("CodOrigem").Value) Then
            mCodOrigem = 0
        Else
            mCodOrigem = mDset.Fields("CodOrigem").Value
        End If

        If IsNull6(mDset.Fields("CodResp").Value) Then
            mCodResp = 0
        Else
            mCodResp = mDset.Fields("CodResp").Value
        End If

        ' A null date is stored as "", which Salva later writes back as NULL.
        If IsNull6(mDset.Fields("DataCad").Value) Then
            mData = ""
        Else
            mData = mDset.Fields("DataCad").Value
        End If

        If IsNull6(mDset.Fields("PrazoExec").Value) Then
            mPrazoExec = ""
        Else
            mPrazoExec = mDset.Fields("PrazoExec").Value
        End If

        If IsNull6(mDset.Fields("CodPesResponsavel").Value) Then
            mCodPesResponsavel = 0
        Else
            mCodPesResponsavel = mDset.Fields("CodPesResponsavel").Value
        End If

        If IsNull6(mDset.Fields("AcaoRealizar1").Value) Then
            mAcaoRealizar1 = ""
        Else
            mAcaoRealizar1 = mDset.Fields("AcaoRealizar1").Value
        End If

        If IsNull6(mDset.Fields("AcaoRealizar2").Value) Then
            mAcaoRealizar2 = ""
        Else
            mAcaoRealizar2 = mDset.Fields("AcaoRealizar2").Value
        End If

        If IsNull6(mDset.Fields("justificativa").Value) Then
            mjustificativa = ""
        Else
            mjustificativa = mDset.Fields("justificativa").Value
        End If

        '
        mRetorno = 0
        '
        Exit Sub
        '
TrataErros:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
        '
    End Sub

    '-> Metodo para excluir um objeto
    Public Sub Exclui()

        ' Deletes by CodEmpresa and CodCUP, and adds NroControle only when it is above 0. For
        ' example, CodCUP 7 with NroControle 0 removes every detail row of CUP 7, while
        ' NroControle 2 removes just that row.
        On Error GoTo TrataErros
        Dim sSql As String

        '-> Monta o Sql de exclusão do objeto
        sSql = "DELETE FROM SAU_CUP_DET"
        sSql = sSql & " WHERE "
        sSql = sSql & " CodEmpresa =$[" & mCodEmpresa & "]"
        sSql = sSql & " AND CodCUP =%" & CStr(mCodCUP)
        ' Zero or negative control numbers widen the delete to the whole CUP.
        If mNroControle > 0 Then
            sSql = sSql & " AND NroControle = %" & CStr(mNroControle)
        End If
        '
        Dim osql As CRSql80.CRSql = CR77Lib.oSQL

        ' Unlike the other methods, this one does not check mCnx, mTipoBanco or BuscaChave before
        ' executing.
        If osql.CR_Traduz(sSql, False) Then
            mCnx.Execute(osql.CR_SQLGerado)
        Else
            CR77Lib.oErr.CR_ExibeErros(1019, osql.CR_MsgErro & vbNewLine & osql.CR_SQLGerado, 16, "Método: Exclui", 0)
            mRetorno = 2
            Exit Sub
        End If

        osql = Nothing
        mRetorno = 0
        Exit Sub
        '
TrataErros:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
        '
    End Sub

    '-> Metodo para ler o proximo objeto do SET
    Public Sub LeProximo()

        ' Errors are suppressed here rather than shown. A typical loop is to call MontaSet, use
        ' the properties while Retorno is 0, and call LeProximo to advance.
        On Error Resume Next
        '
        If mDset Is Nothing Then
            ' Without a prior MontaSet there is no set, so the call just reports end of data.
            mRetorno = 1
            Exit Sub
        End If
        '
        mDset.MoveNext()
        '
        If mDset.EOF Then
            mRetorno = 1
        Else
            ' sMoveDados sets Retorno to 0 after a successful load, so the loop continues.
            sMoveDados()
        End If
        '
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Runs the empty initialisation hook; all fields start from their declared defaults, with
    ''' mTipoBanco at -1.
    ''' </summary>
    Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes the open set and drops both references. The connection, supplied by the caller, is
    ''' released here but never closed.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        '
        If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
        mDset = Nothing
        mCnx = Nothing
        '
    End Sub
#Region "IDisposable Support"
    ''' <summary>
    ''' Runs the cleanup and suppresses finalisation. The class declares no finalizer, so cleanup
    ''' happens only when Dispose is called.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not examined; every call runs the same cleanup.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
