Option Strict Off

''' <summary>
''' Wraps the job functions of SAU_LOTACAO_CARGO: one function (slcCodFuncao, its name and a
''' 1000-character activity description kept in four 250-character parts) per company, branch,
''' lotação and cargo. MontaSet lists them with the lotação (LOTACAO) and cargo (CES_CARGO) names;
''' Retorno is 0 while a row is loaded, 1 when none is left, 2 on error, and Salva gives 15 for an
''' insert of an existing key and 45 for an update of a missing one.
''' </summary>
Friend Class o76SauLotacCargo
    Private mCnx As ADODB.Connection
    Private mDset As ADODB.Recordset
    Private mTipoBanco As Short = -1
    Private mRetorno As Short
    Private mTotalSet As Boolean
    ' Salva refuses to run until BuscaChave has run; mChaveExiste is what it found.
    Private mBuscaChave As Boolean
    Private mChaveExiste As Boolean

    Private mCodEmpresa As String = ""
    Private mNroFilial As Short
    Private mCodLotacao As String = ""
    Private mCodCargo As String = ""
    Private mCodFuncao As Short
    Private mDenominacaoFuncao As String = ""
    Private mDescricaoAtividade As String = ""
    Private mDescricaoAtividade1 As String = ""
    Private mDescricaoAtividade2 As String = ""
    Private mDescricaoAtividade3 As String = ""
    Private mObservacao As String = ""
    Private mLDenominacao As String = ""
    Private mCDenominacao As String = ""

    Public WriteOnly Property BD() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mCnx = Value
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property

    ''' <summary>
    ''' True lists every function of the company; False only those of NroFilial, CodLotacao and
    ''' CodCargo.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value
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

    Public Property NroFilial() As Short
        Get
            NroFilial = mNroFilial
        End Get
        Set(ByVal Value As Short)
            mNroFilial = Value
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

    Public Property CodCargo() As String
        Get
            CodCargo = mCodCargo
        End Get
        Set(ByVal Value As String)
            mCodCargo = Value
        End Set
    End Property

    Public Property CodFuncao() As Short
        Get
            CodFuncao = mCodFuncao
        End Get
        Set(ByVal Value As Short)
            mCodFuncao = Value
        End Set
    End Property

    Public Property DenominacaoFuncao() As String
        Get
            DenominacaoFuncao = mDenominacaoFuncao
        End Get
        Set(ByVal Value As String)
            mDenominacaoFuncao = Value
        End Set
    End Property

    Public Property DescricaoAtividade() As String
        Get
            DescricaoAtividade = mDescricaoAtividade
        End Get
        Set(ByVal Value As String)
            mDescricaoAtividade = Value
        End Set
    End Property

    Public Property DescricaoAtividade1() As String
        Get
            DescricaoAtividade1 = mDescricaoAtividade1
        End Get
        Set(ByVal Value As String)
            mDescricaoAtividade1 = Value
        End Set
    End Property

    Public Property DescricaoAtividade2() As String
        Get
            DescricaoAtividade2 = mDescricaoAtividade2
        End Get
        Set(ByVal Value As String)
            mDescricaoAtividade2 = Value
        End Set
    End Property

    Public Property DescricaoAtividade3() As String
        Get
            DescricaoAtividade3 = mDescricaoAtividade3
        End Get
        Set(ByVal Value As String)
            mDescricaoAtividade3 = Value
        End Set
    End Property

    Public Property Observacao() As String
        Get
            Observacao = mObservacao
        End Get
        Set(ByVal Value As String)
            mObservacao = Value
        End Set
    End Property

    ''' <summary>
    ''' Name of the lotação (LOTACAO.lotDenominacao), filled by MontaSet and LeProximo only.
    ''' </summary>
    Public ReadOnly Property LDenominacao() As String
        Get
            LDenominacao = mLDenominacao
        End Get
    End Property

    ''' <summary>
    ''' Name of the cargo (CES_CARGO.Denominacao), filled by MontaSet and LeProximo only.
    ''' </summary>
    Public ReadOnly Property CDenominacao() As String
        Get
            CDenominacao = mCDenominacao
        End Get
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    ''' <summary>
    ''' Opens the set ordered by branch, lotação and cargo and loads its first row. The lotação
    ''' and cargo names come from the companies that share those tables (P_EmpLotac, P_EmpCargo);
    ''' a row whose lotação or cargo is missing there is still listed, with an empty name.
    ''' </summary>
    Public Sub MontaSet(ByVal pEmpLotac As String, ByVal pEmpCargo As String)
        Dim sSQL As String

        If mCnx Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("o76SauLotacCargo:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mRetorno = 2
            Exit Sub
        End If
        If Not mDset Is Nothing Then
            mDset.Close()
            mDset = Nothing
        End If

        sSQL = "SELECT S.*, L.lotDenominacao, C.Denominacao AS crgDenominacao FROM SAU_LOTACAO_CARGO S"
        sSQL = sSQL & " LEFT JOIN LOTACAO L ON L.lotCodLotacao = S.slcCodLotacao AND L.lotCodEmpresa = ?"
        sSQL = sSQL & " LEFT JOIN CES_CARGO C ON C.CodCargo = S.slcCodCargo AND C.CodEmpresa = ?"
        sSQL = sSQL & " WHERE S.slcCodEmpresa = ?"
        If mTotalSet Then
            sSQL = sSQL & " ORDER BY S.slcNroFilial, S.slcCodLotacao, S.slcCodCargo"
            mDset = O_SAU.O_fAbreConsulta(mCnx, sSQL, pEmpLotac, pEmpCargo, mCodEmpresa)
        Else
            sSQL = sSQL & " AND S.slcNroFilial = ? AND S.slcCodLotacao = ? AND S.slcCodCargo = ?"
            sSQL = sSQL & " ORDER BY S.slcCodFuncao"
            mDset = O_SAU.O_fAbreConsulta(mCnx, sSQL, pEmpLotac, pEmpCargo, mCodEmpresa, mNroFilial, mCodLotacao, mCodCargo)
        End If
        sMoveDados()
    End Sub

    Public Sub LeProximo()
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        If Not mDset.EOF Then mDset.MoveNext()
        sMoveDados()
    End Sub

    ''' <summary>
    ''' Whether a function exists for CodEmpresa, NroFilial, CodLotacao and CodCargo; Salva
    ''' relies on its answer.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim vRds As ADODB.Recordset = O_SAU.O_fAbreConsulta(mCnx, "SELECT slcCodFuncao FROM SAU_LOTACAO_CARGO WHERE slcCodEmpresa = ? AND slcNroFilial = ? AND slcCodLotacao = ? AND slcCodCargo = ?",
                                                            mCodEmpresa, mNroFilial, mCodLotacao, mCodCargo)
        mChaveExiste = Not vRds.EOF
        vRds.Close()
        mBuscaChave = True
        BuscaChave = mChaveExiste
    End Function

    ''' <summary>
    ''' Whether the function code CodFuncao is already used anywhere in the company.
    ''' </summary>
    Public Function BuscaChaveFuncao() As Boolean
        Dim vRds As ADODB.Recordset = O_SAU.O_fAbreConsulta(mCnx, "SELECT slcCodFuncao FROM SAU_LOTACAO_CARGO WHERE slcCodEmpresa = ? AND slcCodFuncao = ?", mCodEmpresa, mCodFuncao)
        BuscaChaveFuncao = Not vRds.EOF
        vRds.Close()
    End Function

    ''' <summary>
    ''' The next free function code of the company: the highest one plus 1, or 1 for the first.
    ''' </summary>
    Public Function ProximoRegistro() As Short
        Dim vRds As ADODB.Recordset = O_SAU.O_fAbreConsulta(mCnx, "SELECT MAX(slcCodFuncao) AS Ultimo FROM SAU_LOTACAO_CARGO WHERE slcCodEmpresa = ?", mCodEmpresa)
        ProximoRegistro = CShort(Val("" & vRds.Fields("Ultimo").Value) + 1)
        vRds.Close()
    End Function

    ''' <summary>
    ''' pModo 1 inserts the row; any other value updates the name, description and observation of
    ''' the existing key (the function code stays). BuscaChave must run first.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        If Not mBuscaChave Then
            VBLibrary.VB6Methods.MsgBox6("o76SauLotacCargo:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mRetorno = 2
            Exit Sub
        End If
        If pModo = 1 And mChaveExiste Then
            mRetorno = 15
            Exit Sub
        End If
        If pModo <> 1 And Not mChaveExiste Then
            mRetorno = 45
            Exit Sub
        End If
        Try
            If pModo = 1 Then
                O_SAU.O_fAbreConsulta(mCnx, "INSERT INTO SAU_LOTACAO_CARGO (slcCodEmpresa, slcNroFilial, slcCodLotacao, slcCodCargo, slcCodFuncao, slcDenominacaoFuncao," &
                                      " slcDescricaoAtividade, slcDescricaoAtividade1, slcDescricaoAtividade2, slcDescricaoAtividade3, slcObservacao) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                                      mCodEmpresa, mNroFilial, mCodLotacao, mCodCargo, mCodFuncao, mDenominacaoFuncao,
                                      mDescricaoAtividade, mDescricaoAtividade1, mDescricaoAtividade2, mDescricaoAtividade3, mObservacao)
            Else
                O_SAU.O_fAbreConsulta(mCnx, "UPDATE SAU_LOTACAO_CARGO SET slcDenominacaoFuncao = ?, slcDescricaoAtividade = ?, slcDescricaoAtividade1 = ?," &
                                      " slcDescricaoAtividade2 = ?, slcDescricaoAtividade3 = ?, slcObservacao = ?" &
                                      " WHERE slcCodEmpresa = ? AND slcNroFilial = ? AND slcCodLotacao = ? AND slcCodCargo = ?",
                                      mDenominacaoFuncao, mDescricaoAtividade, mDescricaoAtividade1, mDescricaoAtividade2, mDescricaoAtividade3, mObservacao,
                                      mCodEmpresa, mNroFilial, mCodLotacao, mCodCargo)
            End If
            mRetorno = 0
        Catch ex As Exception
            CR77Lib.oErr.CR_TrataErros(Err.Number, ex.Message, 0, "Método: Salva")
            mRetorno = 2
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the function CodFuncao of CodEmpresa, NroFilial, CodLotacao and CodCargo.
    ''' </summary>
    Public Sub Exclui()
        Try
            O_SAU.O_fAbreConsulta(mCnx, "DELETE FROM SAU_LOTACAO_CARGO WHERE slcCodEmpresa = ? AND slcNroFilial = ? AND slcCodLotacao = ? AND slcCodCargo = ? AND slcCodFuncao = ?",
                                  mCodEmpresa, mNroFilial, mCodLotacao, mCodCargo, mCodFuncao)
            mRetorno = 0
        Catch ex As Exception
            CR77Lib.oErr.CR_TrataErros(Err.Number, ex.Message, 0, "Método: Exclui")
            mRetorno = 2
        End Try
    End Sub

    ''' <summary>
    ''' Fills a branch combo with the branches that have work places (SAU_LOTACAO_LOCAL) in the
    ''' company: branch 0 as "TODAS", the others as bare numbers, in number order; ItemData holds
    ''' the number. An empty combo means no lotação has been placed yet.
    ''' </summary>
    Public Sub sCarregaFiliais(ByVal pCodEmpresa As String, ByVal pCombo As VBLibrary.VB6ComboBox)
        Dim vRds As ADODB.Recordset = O_SAU.O_fAbreConsulta(mCnx, "SELECT DISTINCT sllNroFilial FROM SAU_LOTACAO_LOCAL WHERE sllCodEmpresa = ? ORDER BY sllNroFilial", pCodEmpresa)
        Dim iNro As Integer
        pCombo.Clear()
        Do While Not vRds.EOF
            iNro = CInt(Val("" & vRds.Fields("sllNroFilial").Value))
            pCombo.AddItem(If(iNro = 0, "TODAS", CStr(iNro)))
            pCombo.ItemData(pCombo.NewIndex) = iNro
            vRds.MoveNext()
        Loop
        vRds.Close()
    End Sub

    Private Sub sMoveDados()
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If
        mCodEmpresa = "" & mDset.Fields("slcCodEmpresa").Value
        mNroFilial = CShort(Val("" & mDset.Fields("slcNroFilial").Value))
        mCodLotacao = "" & mDset.Fields("slcCodLotacao").Value
        mCodCargo = "" & mDset.Fields("slcCodCargo").Value
        mCodFuncao = CShort(Val("" & mDset.Fields("slcCodFuncao").Value))
        mDenominacaoFuncao = "" & mDset.Fields("slcDenominacaoFuncao").Value
        mDescricaoAtividade = "" & mDset.Fields("slcDescricaoAtividade").Value
        mDescricaoAtividade1 = "" & mDset.Fields("slcDescricaoAtividade1").Value
        mDescricaoAtividade2 = "" & mDset.Fields("slcDescricaoAtividade2").Value
        mDescricaoAtividade3 = "" & mDset.Fields("slcDescricaoAtividade3").Value
        mObservacao = "" & mDset.Fields("slcObservacao").Value
        mLDenominacao = "" & mDset.Fields("lotDenominacao").Value
        mCDenominacao = "" & mDset.Fields("crgDenominacao").Value
        mRetorno = 0
    End Sub
End Class
