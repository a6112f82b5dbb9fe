' Maps rows of table SAU_CTL_EML_EXAME onto properties and back. Callers set the key properties,
' pass an ADODB connection through BDConexao and a database type through BDClasse, then call
' Inclui to insert or MontaSet to query, followed by LeProximo. Each SQL text is built with $[ ],
' % and @ markers and passed through oSQL.CR_Traduz, and only its CR_SQLGerado output runs on the
' connection. MoveDados copies the current recordset row back into the same fields the queries
' read, so a successful read replaces the caller's key values. Retorno holds the code left by the
' last call: 0 for success, 1 for no row or end of set, 2 for a build or read failure, and 15 for
' a runtime error in Inclui.
Option Strict Off
Option Explicit On

Imports VBLibrary

''' <summary>
''' Dispose goes through Class_Terminate_VB6, which closes the recordset but only drops the
''' reference to the connection.
''' </summary>
Friend Class o77SAU_CTL_EML_EXAME
    Implements System.IDisposable
    '-------------------------------------------------------------------------------
    ' Esta classe é destinada a manipular registros da tabela SAU_CTL_EML_EXAME
    ' Maiores informações help online Opções Técnicas.
    '-------------------------------------------------------------------------------

    Const ctObj As String = "o77SAU_CTL_EML_EXAME"

    '#Uso Interno - Inicio
    Private mCnx As ADODB.Connection
    ''' <summary>
    ''' Holds the set from the last MontaSet; LeProximo and MoveDados read its cursor, and each
    ''' MontaSet replaces it.
    ''' </summary>
    Private mRst As ADODB.Recordset
    Private mRetorno As Integer
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' The constructor sets -1, which MontaSet treats as not configured until BDClasse assigns
    ''' another value.
    ''' </summary>
    Private mTipoBanco As Short

    'atributos para conter as propriedades
    Private mTipoEmail As Short
    Private mP_EmpExMed As String
    Private mCodExameMedico As String
    Private mCodPessoa As Integer
    Private mDataExame As String
    ''' <summary>
    ''' A nonzero value also adds DataExame to MontaSet's filter.
    ''' </summary>
    Private mTipoVcto As Short

    '#Uso Interno - Fim

    Public Property TipoEmail() As Short
        Get
            TipoEmail = mTipoEmail
        End Get
        Set(ByVal Value As Short)
            mTipoEmail = Value
        End Set
    End Property

    Public Property P_EmpExMed() As String
        Get
            P_EmpExMed = mP_EmpExMed
        End Get
        Set(ByVal Value As String)
            mP_EmpExMed = Value
        End Set
    End Property

    Public Property CodExameMedico() As String
        Get
            CodExameMedico = mCodExameMedico
        End Get
        Set(ByVal Value As String)
            mCodExameMedico = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mCodPessoa = Value
        End Set
    End Property

    Public Property DataExame() As String
        Get
            DataExame = mDataExame
        End Get
        Set(ByVal Value As String)
            mDataExame = Value
        End Set
    End Property

    Public Property TipoVcto() As Short
        Get
            TipoVcto = mTipoVcto
        End Get
        Set(ByVal Value As Short)
            mTipoVcto = Value
        End Set
    End Property

    'Variavel: mCnx
    'Retorno : Conexao ativa
    'Uso     : Conexao com o banco de dados.
    Public Property BDConexao() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mCnx = New ADODB.Connection
            ' The field keeps the caller's own connection object, and this class never closes it,
            ' so its lifetime stays with the caller.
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
    'Assinatura: Public Sub Inclui()
    '--------------------------------------------------------------------------------
    'Objetivo: Inclui um novo registro
    'Parametros: Nenhum
    '-------------------------------------------------------------------------------
    Public Sub Inclui()
        Dim lErrNum As Short

        On Error GoTo vbError

        Dim lSQL As String
        ' Markers are chosen by type: text fields go inside $[ ] after oLib.CR_fCheckTexto,
        ' integers take %, and the date string takes @.
        lSQL = "INSERT INTO SAU_CTL_EML_EXAME "
        lSQL = lSQL & "("
        lSQL = lSQL & "P_EmpExMed,"
        lSQL = lSQL & "CodExameMedico,"
        lSQL = lSQL & "CodPessoa,"
        lSQL = lSQL & "DataExame,"
        lSQL = lSQL & "TipoVcto"
        lSQL = lSQL & ")"
        lSQL = lSQL & " VALUES "
        lSQL = lSQL & "("
        lSQL = lSQL & "$[" & oLib.CR_fCheckTexto(CStr(mP_EmpExMed)) & "],"
        lSQL = lSQL & "$[" & oLib.CR_fCheckTexto(CStr(mCodExameMedico)) & "],"
        lSQL = lSQL & "%" & CStr(mCodPessoa) & ","
        ' DataExame is appended as is, without passing through CR_fCheckTexto as the text fields
        ' do.
        lSQL = lSQL & "@" & CStr(mDataExame) & ","
        lSQL = lSQL & "%" & CStr(mTipoVcto)
        lSQL = lSQL & ")"

        'Executa a Sql
        If oSQL.CR_Traduz(lSQL, False) Then
            ' Retorno becomes 0 only when Execute raises no error; otherwise control jumps to
            ' vbError.
            mCnx.Execute(oSQL.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
            mRetorno = 0
        Else
            ' A translation failure shows error 1019 with the message and the generated SQL, then
            ' leaves Retorno at 2.
            lErrNum = oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: Inclui", 0)
            mRetorno = 2
        End If

vbEnd:
        Exit Sub

vbError:
        ' Any runtime error, including a missing connection, sets 15 without showing a message,
        ' unlike MontaSet and MoveDados.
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

        ' Errors are ignored here, so Retorno keeps whatever the last statement that ran left in
        ' it.
        On Error Resume Next

        ' Calling this before any MontaSet reports 1, the same code as reaching the end of the
        ' set.
        If mRst Is Nothing Then
            mRetorno = 1
        Else
            mRst.MoveNext()
            ' The usual loop is MontaSet, then read the properties and call LeProximo while
            ' Retorno is 0.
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

        ' Starts at 2 so that every early exit below reports failure.
        mRetorno = 2

        If mCnx Is Nothing Then
            lErrNum = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", olErro.Critico)
            GoTo vbEnd
        End If

        If mTipoBanco = -1 Then
            lErrNum = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", olErro.Critico)
            GoTo vbEnd
        End If

        'Excluir a instancia das Recordset para poder montar nova
        If Not mRst Is Nothing AndAlso mRst.State <> ADODB.ObjectStateEnum.adStateClosed Then mRst.Close()
        ' The old recordset is closed before it is dropped, so each call starts from a fresh set.
        mRst = Nothing

        'Criar nova instancia
        mRst = New ADODB.Recordset

        lSQL = "SELECT *"
        lSQL = lSQL & " FROM "
        lSQL = lSQL & "SAU_CTL_EML_EXAME"
        lSQL = lSQL & " WHERE "
        lSQL = lSQL & "P_EmpExMed = $[" & oLib.CR_fCheckTexto(CStr(mP_EmpExMed)) & "]"
        lSQL = lSQL & " AND "
        lSQL = lSQL & "CodExameMedico = $[" & oLib.CR_fCheckTexto(CStr(mCodExameMedico)) & "]"
        lSQL = lSQL & " AND "
        lSQL = lSQL & "CodPessoa = %" & CStr(mCodPessoa)
        ' A Short used as a condition is true when nonzero. For example, TipoVcto 0 matches any
        ' DataExame with TipoVcto = 0, while TipoVcto 2 also requires DataExame to match.
        If mTipoVcto Then
            lSQL = lSQL & " AND "
            lSQL = lSQL & "DataExame = @" & CStr(mDataExame)
        End If
        lSQL = lSQL & " AND "
        lSQL = lSQL & "TipoVcto = %" & CStr(mTipoVcto)

        'Executa a Sql
        If oSQL.CR_Traduz(lSQL, False) Then

            mRst = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
            ' Stays 1 when the query returns no row; MoveDados sets 0 when a first row exists.
            mRetorno = 1
            If mRst.EOF = False Then
                ' Overwrites the key properties with the first row's values.
                MoveDados()
            End If

        Else
            lErrNum = oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: MontaSet", 0)
        End If
vbEnd:
        Exit Sub

vbError:
        ' Retorno stays 2 unless the error happens after it was set to 1.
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

        ' Starts at 1 so that a missing or exhausted recordset reports no row.
        mRetorno = 1

        If mRst Is Nothing Then Exit Sub

        If mRst.EOF Then Exit Sub

        ' Concatenating with "" turns a Null field into an empty string.
        mP_EmpExMed = "" & mRst.Fields("P_EmpExMed").Value
        mCodExameMedico = "" & mRst.Fields("CodExameMedico").Value
        ' 0 & value builds a string that is converted back to a number under Option Strict Off.
        ' For example, 123 gives "0123", then 123, and Null gives "0", then 0.
        mCodPessoa = 0 & mRst.Fields("CodPessoa").Value
        mDataExame = "" & mRst.Fields("DataExame").Value
        mTipoVcto = 0 & mRst.Fields("TipoVcto").Value

        mRetorno = 0

vbEnd:
        Exit Sub

vbError:
        lErrNum = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        ' A failed conversion, such as a value too large for Short, ends here with 2.
        mRetorno = 2
        Resume vbEnd

    End Sub

    '#Uso Interno - Inicio

    Private Sub Class_Initialize_VB6()

    End Sub

    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        ' Only an open recordset is closed. Errors are ignored so that cleanup always reaches the
        ' lines that drop both references.
        If Not mRst Is Nothing AndAlso mRst.State <> ADODB.ObjectStateEnum.adStateClosed Then mRst.Close()
        mRst = Nothing
        mCnx = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        mCnx = Nothing
        mRst = Nothing
        ' -1 marks the database type as unset until BDClasse is called.
        mTipoBanco = -1
        mP_EmpExMed = ""
        mCodExameMedico = ""
        mDataExame = ""
        Call Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' The object is already cleaned up, so the runtime is told not to finalize it.
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        '# Efetuar aqui toda a rotina de limpeza do objeto...
        Call Class_Terminate_VB6()
    End Sub

End Class
