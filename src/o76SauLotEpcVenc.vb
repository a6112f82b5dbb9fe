''' <summary>
''' Maps one row of table SAU_LOT_EPC_VENC onto public properties and writes it through an ADO
''' connection. Callers fill the properties and assign BDConexao, then call Salva to build an INSERT
''' from the fields or Exclui to build a DELETE keyed by the company code. Both methods pass their
''' SQL text through the CRSql translator held in oSQL, execute the translated text on mCnx, and
''' report through oErr. The outcome is left in Retorno. Dispose drops the connection and recordset
''' references.
''' </summary>
Friend Class o76SauLotEpcVenc
    Implements IDisposable

    'Versão.: 8.0.7881.35925

    'Define os valores das propriedades, como foi definido no componente xml.
    Private Const ctObj As String = "o76SauLotEpcVenc"
    'Declaração de Variaveis.
    Private mChaveExiste As Boolean = False        ' Informa se o objeto mantem um registro.
    Private mBuscaChave As Boolean = False         ' Informa se o objeto foi setado e pode ser usado os valores das propriedades. (Busca realizada através de uma chave).
    ''' <summary>
    ''' Salva and Exclui execute on this connection, so BDConexao must be assigned before either is
    ''' called.
    ''' </summary>
    Private mCnx As ADODB.Connection = Nothing       ' Herdados de uma outra classe.
    Private mDset As ADODB.Recordset = Nothing       ' Herdados de uma outra classe.
    ''' <summary>
    ''' Salva and Exclui set this to 0 on success and 2 on any failure. Before any call it reads as
    ''' the Short default, 0.
    ''' </summary>
    Private mRetorno As Short              ' Retorno de erro interno.
    Private mTotalSet As Boolean           ' Total de tabela no SET..
    Private mOrdemSet As Short             ' Ordem para carregas as colecoes.
    Private mTipoBanco As Short = -1            ' Guarda o tipo de conexao (folha/corporativo).


    ' Objetos declarados das tabela.


    Private mlevCodEmpresa As String = ""   ' ATRIBUTO: Código da Empresa
    Private mlevNroFilial As Short   ' ATRIBUTO: Número da Filial
    Private mlevCodLotacao As String = ""   ' ATRIBUTO: Código da lotação
    Private mlevCodEquipamento As String = ""   ' ATRIBUTO: Código do Equipamento
    Private mlevCodOperacao As Short   ' ATRIBUTO: Código da Operacao
    ''' <summary>
    ''' Typed Object so it can hold either a date or an empty value. Salva turns blank text into SQL
    ''' NULL.
    ''' </summary>
    Private mlevDataOperacao As Object   ' ATRIBUTO: Data da Operação
    Private mlevDataVecto As Object    ' ATRIBUTO: Data de Vencimento
    Private mlevCodSituacao As Short   ' ATRIBUTO: Código da Situação
    Private mlevDenomSituacao As String = ""   ' ATRIBUTO: Descrição desta situação

    'implementação das propriedades

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mlevCodEmpresa
        End Get
        Set(ByVal pValor As String)
            mlevCodEmpresa = pValor
        End Set
    End Property
    Public Property NroFilial() As Short
        Get
            NroFilial = mlevNroFilial
        End Get
        Set(ByVal pValor As Short)
            mlevNroFilial = pValor
        End Set
    End Property
    Public Property CodLotacao() As String
        Get
            CodLotacao = mlevCodLotacao
        End Get
        Set(ByVal pValor As String)
            mlevCodLotacao = pValor
        End Set
    End Property
    Public Property CodEquipamento() As String
        Get
            CodEquipamento = mlevCodEquipamento
        End Get
        Set(ByVal pValor As String)
            mlevCodEquipamento = pValor
        End Set
    End Property
    Public Property CodOperacao() As Short
        Get
            CodOperacao = mlevCodOperacao
        End Get
        Set(ByVal pValor As Short)
            mlevCodOperacao = pValor
        End Set
    End Property
    Public Property DataOperacao() As Object
        Get
            DataOperacao = mlevDataOperacao
        End Get
        Set(ByVal pValor As Object)
            mlevDataOperacao = pValor
        End Set
    End Property
    Public Property DataVecto() As Object
        Get
            DataVecto = mlevDataVecto
        End Get
        Set(ByVal pValor As Object)
            mlevDataVecto = pValor
        End Set
    End Property
    Public Property CodSituacao() As Short
        Get
            CodSituacao = mlevCodSituacao
        End Get
        Set(ByVal pValor As Short)
            mlevCodSituacao = pValor
        End Set
    End Property
    Public Property DenomSituacao() As String
        Get
            DenomSituacao = mlevDenomSituacao
        End Get
        Set(ByVal pValor As String)
            mlevDenomSituacao = pValor
        End Set
    End Property

    '################################################################
    '## PROPRIEDADES UTILIZADAS INTERNAMENTE PELO SELRETOR            ##
    '################################################################
    '
    Public Property BDConexao() As ADODB.Connection ' Propriedade para conexao com banco de dados.
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal vData As ADODB.Connection) ' Propriedade para conexao com o banco de dados.
            mCnx = New ADODB.Connection
            mCnx = vData
            ' Assigning a connection also sets mTotalSet to True. A later TotalSet assignment can
            ' change it again.
            mTotalSet = True
        End Set
    End Property
    '###########################################################
    '## FIM
    '###########################################################
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property
    Public WriteOnly Property TotalSet() As Boolean ' Total de tabelas resultantes a gerar.
        Set(ByVal pValor As Boolean)
            mTotalSet = pValor
        End Set
    End Property
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal pValor As Short)
            mTipoBanco = pValor ' Local ou Corporativo (ORACLE POWER OBJECT)
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal pValor As Short)
            mOrdemSet = pValor
        End Set
    End Property

    ''' <summary>
    ''' Inserts the current field values as a new row. On success Retorno is 0. If translation
    ''' fails, error 1019 is shown with the generated text and Retorno becomes 2. Runtime errors go
    ''' to L2, which may retry the whole build and execute.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo L2

        Dim cSQL As String = ""

' Resume Retry lands here, so a retry rebuilds the statement from the fields as they stand at that
' moment.
Retry:

        cSQL = "INSERT INTO SAU_LOT_EPC_VENC("
        cSQL = cSQL & "levCodEmpresa,"
        cSQL = cSQL & "levNroFilial,"
        cSQL = cSQL & "levCodLotacao,"
        cSQL = cSQL & "levCodEquipamento,"
        cSQL = cSQL & "levCodOperacao,"
        cSQL = cSQL & "levDataOperacao,"
        cSQL = cSQL & "levDataVecto,"
        cSQL = cSQL & "levCodSituacao,"
        cSQL = cSQL & "levDenomSituacao)"
        cSQL = cSQL & " VALUES ("
        ' String fields are wrapped in $[ ], Short fields are prefixed with % and date fields with
        ' @. CR_Traduz turns these markers into the final SQL.
        cSQL = cSQL & "$[" & CStr(mlevCodEmpresa) & "],"
        cSQL = cSQL & "%" & CStr(mlevNroFilial) & ","
        cSQL = cSQL & "$[" & CStr(mlevCodLotacao) & "],"
        cSQL = cSQL & "$[" & CStr(mlevCodEquipamento) & "],"
        cSQL = cSQL & "%" & CStr(mlevCodOperacao) & ","
        ' Example: if DataOperacao holds only spaces, Trim gives "" and the column receives NULL
        ' instead of an @ value.
        If Trim(mlevDataOperacao) = "" Then
            cSQL = cSQL & "NULL,"
        Else
            cSQL = cSQL & ("@" & mlevDataOperacao & ",")
        End If
        If Trim(mlevDataVecto) = "" Then
            cSQL = cSQL & "NULL,"
        Else
            cSQL = cSQL & ("@" & mlevDataVecto & ",")
        End If


        cSQL = cSQL & "%" & CStr(mlevCodSituacao) & ","
        cSQL = cSQL & "$[" & CStr(mlevDenomSituacao) & "])"

        Dim vCR_Traducao As CRSql80.CRSql

        vCR_Traducao = oSQL

        ' When CR_Traduz returns True, the translated statement in CR_SQLGerado is what runs. The
        ' untranslated cSQL is never executed directly.
        If vCR_Traducao.CR_Traduz(cSQL, False) Then
            mCnx.Execute(vCR_Traducao.CR_SQLGerado)
        Else
            Call oErr.CR_ExibeErros(1019, vCR_Traducao.CR_MsgErro & vbCrLf & vCR_Traducao.CR_SQLGerado, 16, "Método: Salva", 0)
            mRetorno = 2
            ' Leaving here skips the line that resets mRetorno to 0, so the failure code 2 is
            ' kept.
            Exit Sub
        End If

        vCR_Traducao = Nothing

        mRetorno = 0

Retorno:

        Exit Sub

L2:

        ' Only a return value of 4 from CR_ExibeErros jumps back to Retry. Any other value records
        ' failure.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume Retry
        End If
        mRetorno = 2
        ' Resume, rather than Exit Sub, closes the active error state before leaving through the
        ' Retorno label.
        Resume Retorno
    End Sub

    ''' <summary>
    ''' Deletes every row whose levCodEmpresa equals CodEmpresa. The other fields are not part of
    ''' the WHERE clause, so all rows for that company are removed.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo L0

        Dim cSQL As String

        cSQL = "DELETE FROM SAU_LOT_EPC_VENC"
        cSQL = cSQL & " WHERE "
        cSQL = cSQL & " levCodEmpresa =$[" & mlevCodEmpresa & "]"

        Dim vCR_Traducao As CRSql80.CRSql
        vCR_Traducao = oSQL

        If vCR_Traducao.CR_Traduz(cSQL, False) Then
            mCnx.Execute(vCR_Traducao.CR_SQLGerado)
        Else
            Call oErr.CR_ExibeErros(1019, vCR_Traducao.CR_MsgErro & vbCrLf & vCR_Traducao.CR_SQLGerado, 16, "Método: Exclui", 0)
            mRetorno = 2
            Exit Sub
        End If

        vCR_Traducao = Nothing

        mRetorno = 0
        Exit Sub

L0:
        ' Unlike Salva, there is no retry path. The error is shown once and Retorno is set to 2.
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
        Exit Sub
    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub
    ''' <summary>
    ''' On Error Resume Next keeps releasing these references from raising during Dispose.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        mDset = Nothing
        mCnx = Nothing

    End Sub

    ''' <summary>
    ''' Runs the empty initialization routine. Every field keeps its declared default until the
    ''' caller sets it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not checked, so the same teardown runs however this overload is
    ''' reached.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
