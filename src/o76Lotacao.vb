Option Strict Off

''' <summary>
''' Lists the lotações (LOTACAO: lotCodLotacao, lotDenominacao, lotHabilitado) of a company and
''' checks their codes against the lotação structure (ESTRUTURA_LOTACAO, through the library's
''' level lengths). Retorno is 0 while a row is loaded and 1 when none is left; the checks give 0
''' when the codes fit and 1 when one does not.
''' </summary>
Friend Class o76Lotacao
    Private mCnx As ADODB.Connection
    Private mDset As ADODB.Recordset
    Private mBDClasse As Short
    Private mRetorno As Short
    Private mTotalSet As Boolean
    Private mLotAtiva As Short = 1
    Private mOrdemSet As Short
    Private mOrdemChave As Short
    Private mCodEmpresa As String = ""
    Private mCodLotacao As String = ""
    Private mDenominacao As String = ""

    ''' <summary>
    ''' The connection; when none is given the session's (HSIS.BDConexao) is used.
    ''' </summary>
    Public WriteOnly Property BD() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mCnx = Value
        End Set
    End Property

    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mBDClasse = Value
        End Set
    End Property

    ''' <summary>
    ''' True lists the lotações of the company; False only the one in CodLotacao.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value
        End Set
    End Property

    ''' <summary>
    ''' 1 lists enabled lotações (lotHabilitado 0 or null), 0 disabled ones; any other value both.
    ''' </summary>
    Public WriteOnly Property LotAtiva() As Short
        Set(ByVal Value As Short)
            mLotAtiva = Value
        End Set
    End Property

    ''' <summary>
    ''' 0 orders the set by code, 1 by name.
    ''' </summary>
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Nonzero forces the order by code whatever OrdemSet says; 0 leaves the choice to OrdemSet.
    ''' </summary>
    Public WriteOnly Property OrdemChave() As Short
        Set(ByVal Value As Short)
            mOrdemChave = Value
        End Set
    End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mCodLotacao
        End Get
        Set(ByVal Value As String)
            mCodLotacao = Value
        End Set
    End Property

    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mDenominacao
        End Get
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    ''' <summary>
    ''' Opens the set and loads its first row. Only cr0Lotacao (the lotações themselves) is
    ''' served; the other selections give Retorno 2.
    ''' </summary>
    Public Sub MontaSet(ByVal pTipo As crEnumLotSelectSet)
        Dim sSQL As String

        If Not mDset Is Nothing Then
            mDset.Close()
            mDset = Nothing
        End If
        If pTipo <> crEnumLotSelectSet.cr0Lotacao Then
            mRetorno = 2
            Exit Sub
        End If

        sSQL = "SELECT lotCodLotacao, lotDenominacao FROM LOTACAO WHERE lotCodEmpresa = ?"
        If mLotAtiva = 1 Then
            sSQL = sSQL & " AND (lotHabilitado = 0 OR lotHabilitado IS NULL)"
        ElseIf mLotAtiva = 0 Then
            sSQL = sSQL & " AND lotHabilitado <> 0"
        End If
        If mTotalSet Then
            If mOrdemChave = 0 And mOrdemSet = 1 Then
                sSQL = sSQL & " ORDER BY lotDenominacao, lotCodLotacao"
            Else
                sSQL = sSQL & " ORDER BY lotCodLotacao"
            End If
            mDset = O_SAU.O_fAbreConsulta(fConexao(), sSQL, mCodEmpresa)
        Else
            mDset = O_SAU.O_fAbreConsulta(fConexao(), sSQL & " AND lotCodLotacao = ?", mCodEmpresa, mCodLotacao)
        End If
        sMoveDados()
    End Sub

    ''' <summary>
    ''' Number of rows in the set opened by MontaSet.
    ''' </summary>
    Public Function NroRegs() As Integer
        If mDset Is Nothing Then Return 0
        NroRegs = mDset.RecordCount
    End Function

    Public Sub LeProximo(ByVal pTipo As crEnumLotSelectSet)
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        If Not mDset.EOF Then mDset.MoveNext()
        sMoveDados()
    End Sub

    ''' <summary>
    ''' Checks that every upper level of each structured lotação code of the company exists as a
    ''' lotação itself (the parent nodes of the tree). Retorno 0 when all do, or when no structure
    ''' is defined; 1 when one is missing.
    ''' </summary>
    Public Sub VerificaNodos()
        Dim lCodigos As List(Of String) = fCodigos()
        Dim vCodigos As New HashSet(Of String)(lCodigos)
        Dim iNivel, iTam As Integer
        Dim iQuebras As Integer = CR77Lib.oModObj.CR_f76LotacaoNroQuebras()

        mRetorno = 0
        For Each sCod As String In lCodigos
            For iNivel = 1 To iQuebras - 1
                iTam = CR77Lib.oModObj.CR_f76LotacaoNroPosicoes(iNivel)
                If sCod.Length > iTam AndAlso Not vCodigos.Contains(sCod.Substring(0, iTam)) Then
                    mRetorno = 1
                    Exit Sub
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Checks that the lotação codes of the company fit the structured format: a structure must be
    ''' defined and the length of each code must end exactly on one of its levels. Retorno 0 when
    ''' they fit, 1 when they do not.
    ''' </summary>
    Public Sub VerificaCompatibilidade()
        Dim vTamanhos As New HashSet(Of Integer)
        Dim iNivel As Integer
        Dim iQuebras As Integer = CR77Lib.oModObj.CR_f76LotacaoNroQuebras()

        mRetorno = 1
        If iQuebras = 0 Then Exit Sub
        For iNivel = 1 To iQuebras
            vTamanhos.Add(CR77Lib.oModObj.CR_f76LotacaoNroPosicoes(iNivel))
        Next
        For Each sCod As String In fCodigos()
            If Not vTamanhos.Contains(sCod.Length) Then Exit Sub
        Next
        mRetorno = 0
    End Sub

    ''' <summary>
    ''' The trimmed codes of every lotação of the company, enabled or not.
    ''' </summary>
    Private Function fCodigos() As List(Of String)
        Dim lCodigos As New List(Of String)
        Dim vRds As ADODB.Recordset = O_SAU.O_fAbreConsulta(fConexao(), "SELECT lotCodLotacao FROM LOTACAO WHERE lotCodEmpresa = ?", mCodEmpresa)
        Do While Not vRds.EOF
            lCodigos.Add(Trim("" & vRds.Fields("lotCodLotacao").Value))
            vRds.MoveNext()
        Loop
        vRds.Close()
        fCodigos = lCodigos
    End Function

    Private Function fConexao() As ADODB.Connection
        If mCnx Is Nothing Then mCnx = CR77LibLogin.HSIS.BDConexao
        fConexao = mCnx
    End Function

    Private Sub sMoveDados()
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If
        mCodLotacao = "" & mDset.Fields("lotCodLotacao").Value
        mDenominacao = "" & mDset.Fields("lotDenominacao").Value
        mRetorno = 0
    End Sub
End Class
