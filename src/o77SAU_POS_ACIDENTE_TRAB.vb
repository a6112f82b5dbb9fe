Option Strict Off
Option Explicit On

Imports VBLibrary

''' <summary>
''' Holds follow-up text for a work-accident leave. The key is CodPessoa, DataInicioAfast,
''' TipoAfastamento and TipoTexto, and each text is stored as rows of up to 250 characters numbered
''' from 1 in NumeroSequencia.
''' </summary>
Friend Class o77SAU_POS_ACIDENTE_TRAB
    Implements System.IDisposable
    '-------------------------------------------------------------------------------
    ' Esta classe é destinada a manipular registros da tabela SAU_POS_ACIDENTE_TRABALHO
    ' Maiores informações help online Opções Técnicas.
    '-------------------------------------------------------------------------------

    Const ctObj As String = "o77SAU_POS_ACIDENTE_TRAB"

    '#Uso Interno - Inicio
    Private mCnx As ADODB.Connection
    Private mRst As ADODB.Recordset
    Private mRetorno As Integer
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    Private mTipoBanco As Short

    'atributos para conter as propriedades
    Private mCodPessoa As Integer '4 - Chave Prim
    Private mDataInicioAfast As String '6 - Chave Prim
    Private mTipoAfastamento As String '7 - Chave Prim
    Private mTipoTexto As Short '2 - Chave Prim
    Private mNumeroSequencia As Short
    Private mTextoSequencia As String

    '#Uso Interno - Fim

    'Chave Prim - Codigo da Pessoa
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mCodPessoa = Value
        End Set
    End Property

    'Chave Prim - Data de inicio do afastamento
    Public Property DataInicioAfast() As String
        Get
            DataInicioAfast = mDataInicioAfast
        End Get
        Set(ByVal Value As String)
            mDataInicioAfast = Value
        End Set
    End Property

    'Chave Prim - Tipo de Afastamento
    Public Property TipoAfastamento() As String
        Get
            TipoAfastamento = mTipoAfastamento
        End Get
        Set(ByVal Value As String)
            mTipoAfastamento = Value
        End Set
    End Property

    'Chave Prim - Tipo Texto
    Public Property TipoTexto() As Short
        Get
            TipoTexto = mTipoTexto
        End Get
        Set(ByVal Value As Short)
            mTipoTexto = Value
        End Set
    End Property

    'Numero da Sequencia do Texto
    Public ReadOnly Property NumeroSequencia() As Short
        Get
            NumeroSequencia = mNumeroSequencia
        End Get
    End Property

    'Texto da Sequencia
    Public Property TextoSequencia() As String
        Get
            TextoSequencia = mTextoSequencia
        End Get
        Set(ByVal Value As String)
            mTextoSequencia = Value
        End Set
    End Property

    'Variavel: mCnx
    'Retorno : Conexao ativa
    'Uso     : Conexao com o banco de dados.
    Public Property BDConexao() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mCnx = New ADODB.Connection
            mCnx = Value
            mTotalSet = True
        End Set
        Get
            BDConexao = mCnx

        End Get
    End Property

    'Variavel: mRetorno
    'Retorno : Codigo de retorno
    'Uso     : Codigo de retorno dos métodos e funções. (Trata-se de variável
    '          interna)
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    'Variavel: mTotalSet.
    'Retorno : Nenhum
    'Uso     : Remonta FindSet quando for modificada
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value

        End Set
    End Property

    'Variavel: BDClasse
    'Retorno : Nenhum
    'Uso     : Tipo de banco de dados.
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value

        End Set
    End Property

    'Variavel: OrdemSet
    'Retorno : Nenhum
    'Uso     : Ordem do FindSet.
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value

        End Set
    End Property

    '--------------------------------------------------------------------------------
    'Assinatura: Public Sub Exclui()
    '--------------------------------------------------------------------------------
    'Objetivo: Exclui o registro através da chave primária.
    'Parametros: Nenhum
    '-------------------------------------------------------------------------------
    Public Sub Exclui()
        Dim lErrNum As Short

        On Error GoTo vbError

        Dim lSQL As String
        lSQL = "DELETE FROM SAU_POS_ACIDENTE_TRABALHO"
        lSQL = lSQL & " WHERE "

        'Monta a Sql para caso a chave tenha propriedades obrigatórias
        lSQL = lSQL & "SAU_POS_ACIDENTE_TRABALHO.CodPessoa = %" & CStr(mCodPessoa)
        lSQL = lSQL & " AND "
        ' The %, @ and $[...] markers tag numeric, date and text values for oSQL.CR_Traduz, which
        ' builds the SQL that is executed (CR_SQLGerado). Only $[...] values pass through
        ' CR_fCheckTexto.
        lSQL = lSQL & "SAU_POS_ACIDENTE_TRABALHO.DataInicioAfast = @" & mDataInicioAfast
        lSQL = lSQL & " AND "
        lSQL = lSQL & "SAU_POS_ACIDENTE_TRABALHO.TipoAfastamento = $[" & oLib.CR_fCheckTexto(mTipoAfastamento) & "]"
        ' A TipoTexto of zero or less drops this filter, so every text type for the leave is
        ' deleted.
        If mTipoTexto > 0 Then
            lSQL = lSQL & " AND "
            lSQL = lSQL & "SAU_POS_ACIDENTE_TRABALHO.TipoTexto = %" & CStr(mTipoTexto)
        End If

        'Executa a Sql
        If oSQL.CR_Traduz(lSQL, False) Then
            mCnx.Execute(oSQL.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
            mRetorno = 0
        Else
            ' A failed translation raises no exception; callers must check Retorno, which is 2
            ' here.
            lErrNum = oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: Exclui", 0)
            mRetorno = 2
        End If

vbEnd:
        Exit Sub

vbError:
        lErrNum = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
        Resume vbEnd

    End Sub

    '--------------------------------------------------------------------------------
    'Assinatura: Public Sub Inclui()
    '--------------------------------------------------------------------------------
    'Objetivo: Inclui um novo registro
    'Parametros: Nenhum
    '-------------------------------------------------------------------------------
    Public Sub Inclui()
        Dim lErrNum As Short

        On Error GoTo vbError

        Dim lSQL As String
        Dim wTexto As String
        Dim lLoop As Short
        Dim wLen As Integer
        Dim wLoop As Integer
        wLen = 0
        lSQL = ""
        ' Empty text inserts nothing and leaves Retorno at whatever value the last call set.
        If VB6Methods.Len6(mTextoSequencia) <= 0 Then Exit Sub
        wLen = VB6Methods.Len6(mTextoSequencia)
        ' Rounds up to whole rows. For example, 600 characters gives 600 \ 250 = 2 with 100 left
        ' over, so 3 rows; 500 characters gives exactly 2.
        wLoop = wLen \ 250
        If wLen Mod 250 > 0 Then
            wLoop = wLoop + 1
        End If
        mRetorno = 0
        For lLoop = 0 To wLoop - 1
            lSQL = "INSERT INTO SAU_POS_ACIDENTE_TRABALHO"
            lSQL = lSQL & "("
            lSQL = lSQL & "CodPessoa,"
            lSQL = lSQL & "DataInicioAfast,"
            lSQL = lSQL & "TipoAfastamento,"
            lSQL = lSQL & "TipoTexto,"
            lSQL = lSQL & "NumeroSequencia,"
            lSQL = lSQL & "TextoSequencia"
            lSQL = lSQL & ")"
            lSQL = lSQL & " VALUES "
            lSQL = lSQL & "("
            lSQL = lSQL & "%" & CStr(mCodPessoa) & ","
            lSQL = lSQL & "@" & CStr(mDataInicioAfast) & ","
            lSQL = lSQL & "$[" & oLib.CR_fCheckTexto(CStr(mTipoAfastamento)) & "],"
            lSQL = lSQL & "%" & CStr(mTipoTexto) & ","
            ' Row numbers start at 1 so that MontaSet's ORDER BY NumeroSequencia returns the
            ' chunks in text order.
            lSQL = lSQL & "%" & CStr(lLoop + 1) & ","
            ' Mid is 1-based: row 0 takes characters 1-250, row 1 takes 251-500, and the last row
            ' may be shorter.
            wTexto = Mid(mTextoSequencia, (lLoop * 250) + 1, 250)
            ' Each chunk is stored as is, so spaces at either end of a 250-character slice are
            ' kept.
            lSQL = lSQL & "$[" & oLib.CR_fCheckTexto(wTexto) & "]"
            lSQL = lSQL & ")"

            'Executa a Sql
            If oSQL.CR_Traduz(lSQL, False) Then
                mCnx.Execute(oSQL.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
            Else
                ' A failed row does not stop the loop, and Retorno stays 2 even if later rows
                ' succeed.
                lErrNum = oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: Inclui", 0)
                mRetorno = 2
            End If
        Next lLoop
vbEnd:
        Exit Sub

vbError:
        lErrNum = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Inclui", 0)
        ' A runtime error leaves the loop, so any remaining rows are not inserted, and Retorno is
        ' 15.
        mRetorno = 15
        Resume vbEnd

    End Sub

    '--------------------------------------------------------------------------------
    'Assinatura: Public Sub LeProximo()
    '--------------------------------------------------------------------------------
    'Objetivo: Le o próximo recordset montado na ordem de FindSet
    'Parametros: Nenhum
    '-------------------------------------------------------------------------------
    Public Sub LeProximo()

        ' Errors from MoveNext are ignored here; Retorno 1 means no further row.
        On Error Resume Next

        If mRst Is Nothing Then
            mRetorno = 1
        Else
            mRst.MoveNext()
            If mRst.EOF Then
                mRetorno = 1
            Else
                MoveDados()
            End If
        End If

    End Sub

    '--------------------------------------------------------------------------------
    'Assinatura: Public Sub MontaSet()
    '--------------------------------------------------------------------------------
    'Objetivo: Faz a leitura e Monta o FindSet por ordem de chave
    'Parametros: Nenhum
    '-------------------------------------------------------------------------------
    Public Sub MontaSet()
        Dim lErrNum As Short

        On Error GoTo vbError

        Dim lSQL As String
        lSQL = ""

        ' Starts at 2 so the early exits below report failure.
        mRetorno = 2

        If mCnx Is Nothing Then
            lErrNum = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", olErro.Critico)
            GoTo vbEnd
        End If

        ' -1 is the value New assigns; the set cannot be built until BDClasse has been assigned.
        If mTipoBanco = -1 Then
            lErrNum = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", olErro.Critico)
            GoTo vbEnd
        End If

        'Excluir a instancia das Recordset para poder montar nova
        mRst = Nothing

        'Criar nova instancia
        mRst = New ADODB.Recordset

        lSQL = "SELECT *"
        lSQL = lSQL & " FROM "
        lSQL = lSQL & "SAU_POS_ACIDENTE_TRABALHO"
        lSQL = lSQL & " WHERE "
        lSQL = lSQL & "SAU_POS_ACIDENTE_TRABALHO.CodPessoa = %" & CStr(mCodPessoa)
        lSQL = lSQL & " AND "
        lSQL = lSQL & "SAU_POS_ACIDENTE_TRABALHO.DataInicioAfast = @" & CStr(mDataInicioAfast)
        lSQL = lSQL & " AND "
        lSQL = lSQL & "SAU_POS_ACIDENTE_TRABALHO.TipoAfastamento = $[" & oLib.CR_fCheckTexto(CStr(mTipoAfastamento)) & "]"
        If mTipoTexto > 0 Then
            lSQL = lSQL & " AND "
            lSQL = lSQL & "SAU_POS_ACIDENTE_TRABALHO.TipoTexto = %" & CStr(mTipoTexto)
        End If
        ' The caller rebuilds each text by joining TextoSequencia in this order, grouped by
        ' TipoTexto.
        lSQL = lSQL & " ORDER BY TipoTexto ASC, NumeroSequencia ASC"

        'Executa a Sql
        If oSQL.CR_Traduz(lSQL, False) Then
            mRst = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
            ' 1 means an empty result; MoveDados changes it to 0 when a row is loaded.
            mRetorno = 1
            If mRst.EOF = False Then
                MoveDados()
            End If
        Else
            lErrNum = oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: MontaSet", 0)
        End If

vbEnd:
        Exit Sub

vbError:
        lErrNum = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        Resume vbEnd

    End Sub

    '--------------------------------------------------------------------------------
    'Assinatura: Private Sub MoveDados()
    '--------------------------------------------------------------------------------
    'Objetivo: Retorna valores do Recordset para as propriedades
    'Parametros: Nenhum
    '-------------------------------------------------------------------------------
    Private Sub MoveDados()
        Dim lErrNum As Short

        On Error GoTo vbError

        ' Stays 1 when there is no current row.
        mRetorno = 1

        If mRst Is Nothing Then Exit Sub

        If mRst.EOF Then Exit Sub

        ' Prefixing "0" turns a Null field into "0" and then 0, and leaves numbers unchanged. For
        ' example, 57 becomes "057" and then 57. The implicit conversion relies on Option Strict
        ' Off.
        mCodPessoa = 0 & mRst.Fields("CodPessoa").Value
        ' Concatenating with "" turns a Null field into an empty string.
        mDataInicioAfast = "" & mRst.Fields("DataInicioAfast").Value
        mTipoAfastamento = "" & mRst.Fields("TipoAfastamento").Value
        mTipoTexto = 0 & mRst.Fields("TipoTexto").Value
        mNumeroSequencia = 0 & mRst.Fields("NumeroSequencia").Value
        mTextoSequencia = "" & mRst.Fields("TextoSequencia").Value

        mRetorno = 0

vbEnd:
        Exit Sub

vbError:
        lErrNum = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
        Resume vbEnd

    End Sub

    '#Uso Interno - Inicio

    Private Sub Class_Initialize_VB6()

    End Sub

    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        mRst = Nothing
        mCnx = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        mCnx = Nothing
        mRst = Nothing
        ' -1 marks the database type as unset; MontaSet checks for it.
        mTipoBanco = -1
        mDataInicioAfast = ""
        mTipoAfastamento = ""
        mTextoSequencia = ""
        Call Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is ignored. Only the references are released; the connection is not
    ''' closed here.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        '# Efetuar aqui toda a rotina de limpeza do objeto...
        Call Class_Terminate_VB6()
    End Sub


End Class
