' Stores and reads multi-part description text in SAU_LOTACAO_LOCAL_DESCRICAO, keyed by
' CodEmpresa, NroFilial, CodLotacao and TipoDescricao. Inclui splits TextoSegmento into numbered
' 250-character rows and Exclui removes rows for the key. MontaSet reads rows back ordered by type
' and segment, and LeProximo then delivers them one at a time through the properties. Each
' statement is built with $[...] text markers and % numeric markers, passed through oSQL.CR_Traduz
' and run on the caller's connection. BDConexao and BDClasse must be set before MontaSet, and
' Retorno afterwards holds 0, 1 or 2, or 15 from Inclui's error handler.
Option Strict Off
Option Explicit On
Friend Class o77SauLotacaoLocalDesc
    Implements System.IDisposable

    '===============================================================================================
    '   Constantes da Classe
    '===============================================================================================
    Private Const ctObj As String = "o77SauLotacaoLocalDesc"

    '===============================================================================================
    '   Propriedades Internas da Classe
    '===============================================================================================
    'Objetos
    Private mCnx As ADODB.Connection
    ''' <summary>
    ''' Recordset opened by MontaSet and advanced by LeProximo. MoveDados reads its current row.
    ''' </summary>
    Private mRst As ADODB.Recordset

    'Controle
    Private mRetorno As Integer
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' Holds -1 from the constructor until BDClasse is assigned. MontaSet is the method that checks
    ''' it.
    ''' </summary>
    Private mTipoBanco As Short

    '===============================================================================================
    '   Variáveis
    '===============================================================================================
    Private mCodEmpresa As String
    ''' <summary>
    ''' The Short fields are not set in the constructor and so start at 0. A TipoDescricao of 0
    ''' means MontaSet and Exclui apply no type filter.
    ''' </summary>
    Private mNroFilial As Short
    Private mCodLotacao As String
    Private mTipoDescricao As Short
    Private mNroSegmento As Short
    ''' <summary>
    ''' Holds the whole text for Inclui. After MontaSet or LeProximo it holds only the current row's
    ''' segment.
    ''' </summary>
    Private mTextoSegmento As String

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

    ''' <summary>
    ''' Values above 0 narrow MontaSet and Exclui to one type, while 0 or less covers every type.
    ''' Inclui writes the value as it is.
    ''' </summary>
    Public Property TipoDescricao() As Short
        Get
            TipoDescricao = mTipoDescricao
        End Get
        Set(ByVal Value As Short)
            mTipoDescricao = Value
        End Set
    End Property

    ''' <summary>
    ''' Written by MoveDados. Inclui numbers segments itself starting from 1 and does not use this
    ''' value.
    ''' </summary>
    Public Property NroSegmento() As Short
        Get
            NroSegmento = mNroSegmento
        End Get
        Set(ByVal Value As Short)
            mNroSegmento = Value
        End Set
    End Property

    Public Property TextoSegmento() As String
        Get
            TextoSegmento = mTextoSegmento
        End Get
        Set(ByVal Value As String)
            mTextoSegmento = Value
        End Set
    End Property


    ''' <summary>
    ''' Stores the caller's connection, which Exclui, Inclui and MontaSet execute against, and sets
    ''' TotalSet to True.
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

    'Funções do Banco de Dados {Exclui/Inclui}
    Public Sub Exclui()
        ' Deletes every segment row for the company, branch and CodLotacao, limited to one type
        ' only when TipoDescricao is above 0. Inclui always numbers segments from 1, so rows
        ' already present for the same type stay alongside new ones unless removed here first.
        On Error GoTo ErrorHandler

        Dim bSQLGerado As Boolean
        Dim sSQL As String

        sSQL = "DELETE FROM SAU_LOTACAO_LOCAL_DESCRICAO"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & "SAU_LOTACAO_LOCAL_DESCRICAO.CodEmpresa = " & Chr(36) & "[" & mCodEmpresa & "]"
        sSQL = sSQL & " AND "
        ' Chr(37) is % and Chr(36) is $, giving the same markers Inclui writes literally: a %
        ' prefix for numbers and a $[...] wrapper for text.
        sSQL = sSQL & "SAU_LOTACAO_LOCAL_DESCRICAO.NroFilial = " & Chr(37) & mNroFilial
        sSQL = sSQL & " AND "
        sSQL = sSQL & "SAU_LOTACAO_LOCAL_DESCRICAO.CodLotacao = " & Chr(36) & "[" & mCodLotacao & "]"
        If mTipoDescricao > 0 Then
            sSQL = sSQL & " AND "
            sSQL = sSQL & "SAU_LOTACAO_LOCAL_DESCRICAO.TipoDescricao = " & Chr(37) & mTipoDescricao
        End If

        With oSQL
            bSQLGerado = .CR_Traduz(sSQL, False)
            If bSQLGerado = True Then
                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
                mRetorno = 0
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
            End If
        End With

NormalExit:
        Exit Sub

ErrorHandler:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
        Resume NormalExit

    End Sub

    Public Sub Inclui()
        ' Empty text exits at once without touching Retorno, so Retorno keeps the value from the
        ' previous call.
        On Error GoTo ErrorHandler

        Dim bSQLGerado As Boolean
        Dim sSQL As String
        Dim i As Short
        Dim nQtde As Integer

        If VBLibrary.VB6Methods.Len6(mTextoSegmento) <= 0 Then
            Exit Sub
        End If

        ' Example: 600 characters gives Fix(2.4) = 2, and 600 Mod 250 = 100 adds a third segment.
        ' 500 characters gives exactly 2, with no remainder.
        nQtde = CInt(Fix(VBLibrary.VB6Methods.Len6(mTextoSegmento) / 250))  'Calcula número de segmentos de 250 caracteres a serem inseridos
        If VBLibrary.VB6Methods.Len6(mTextoSegmento) Mod 250 > 0 Then nQtde = nQtde + 1 'Se houver resto, avança mais um segmento

        ' Segment i covers characters i*250+1 through i*250+250 and is stored as NroSegmento i+1.
        ' For 600 characters, the last Mid returns only characters 501 to 600.
        For i = 0 To nQtde - 1

            sSQL = "INSERT INTO SAU_LOTACAO_LOCAL_DESCRICAO"
            sSQL = sSQL & "("
            sSQL = sSQL & "CodEmpresa,"
            sSQL = sSQL & "NroFilial,"
            sSQL = sSQL & "CodLotacao,"
            sSQL = sSQL & "TipoDescricao,"
            sSQL = sSQL & "NroSegmento,"
            sSQL = sSQL & "TextoSegmento"
            sSQL = sSQL & ")"
            sSQL = sSQL & " VALUES "
            sSQL = sSQL & "("
            sSQL = sSQL & "$[" & mCodEmpresa & "],"
            sSQL = sSQL & "%" & mNroFilial & ","
            sSQL = sSQL & "$[" & mCodLotacao & "],"
            sSQL = sSQL & "%" & mTipoDescricao & ","
            sSQL = sSQL & "%" & i + 1 & ","
            ' Each segment is passed through CR_fCheckTexto untrimmed, so spaces at a 250-character
            ' boundary are kept when the segments are joined again.
            sSQL = sSQL & "$[" & oLib.CR_fCheckTexto(Mid(mTextoSegmento, i * 250 + 1, 250)) & "]"
            sSQL = sSQL & ")"

            With oSQL
                bSQLGerado = .CR_Traduz(sSQL, False)
                ' A failed translation stops the loop. Later segments are not tried, and Retorno
                ' stays 2.
                If bSQLGerado = True Then
                    mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
                    ' Retorno is set to 0 after each row, so a later failure overwrites it. A run
                    ' that stops partway leaves the earlier segments inserted.
                    mRetorno = 0
                Else
                    Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Inclui", 0)
                    mRetorno = 2
                    Exit For
                End If
            End With

        Next

NormalExit:
        Exit Sub

' A runtime error, such as one raised by Execute, gives Retorno 15 rather than 2. Segments already
' written stay in the table.
ErrorHandler:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Inclui", 0)
        mRetorno = 15
        Resume NormalExit

    End Sub

    '===============================================================================================
    '   Navegação no DataSet
    '===============================================================================================
    Public Sub LeProximo() 'NOVO 13/01/2003
        ' Errors are ignored so that a failing MoveNext still reaches the EOF test. MoveDados sets
        ' Retorno to 1 and then to 0 once the row is read.
        On Error Resume Next

        If mRst Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        mRst.MoveNext()
        If mRst.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        MoveDados()

    End Sub

    '===============================================================================================
    '   Montagem de Querys
    '===============================================================================================
    Public Sub MontaSet()
        On Error GoTo ErrorHandler

        ' Retorno is preset to 2 just below, so every early exit and the error path report failure
        ' without setting it again.
        Dim bSQLGerado As Boolean
        Dim sSQL As String

        'Inicializa retorno
        mRetorno = 2

        'Verifica se a conexão foi consistida e ajustada
        If mCnx Is Nothing Then
            '=====================================================
            'ATENCAO: Para garantir a integridade das constantes,
            'todos os erros 1000 são REAIS de preogramação.
            '=====================================================
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            GoTo NormalExit
        End If

        'Verifica se o tipo da classe já foi setada
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            GoTo NormalExit
        End If

        ' The previous recordset is closed before a new query replaces it.
        If Not mRst Is Nothing Then
            If mRst.State = ADODB.ObjectStateEnum.adStateOpen Then mRst.Close()
        End If
        mRst = Nothing
        mRst = New ADODB.Recordset

        'Monta a query de acesso
        sSQL = "SELECT " & "*"
        sSQL = sSQL & " FROM "
        sSQL = sSQL & "SAU_LOTACAO_LOCAL_DESCRICAO"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & "CodEmpresa = " & Chr(36) & "[" & mCodEmpresa & "]"
        sSQL = sSQL & " AND "
        sSQL = sSQL & "NroFilial = " & Chr(37) & mNroFilial
        sSQL = sSQL & " AND "
        sSQL = sSQL & "CodLotacao = " & Chr(36) & "[" & mCodLotacao & "]"

        ' Same TipoDescricao rule as Exclui: a value of 0 returns every type.
        If mTipoDescricao > 0 Then
            sSQL = sSQL & " AND "
            sSQL = sSQL & "TipoDescricao = " & Chr(37) & mTipoDescricao
        End If

        ' Ordering by type and then segment puts each text's pieces in NroSegmento order. A caller
        ' that appends TextoSegmento row by row through LeProximo therefore rebuilds the text
        ' Inclui split.
        sSQL = sSQL & " ORDER BY TipoDescricao ASC, NroSegmento ASC"

        With oSQL
            bSQLGerado = .CR_Traduz(sSQL, False)
            If bSQLGerado = True Then
                mRst = mCnx.Execute(.CR_SQLGerado, , 0)
                ' 1 marks an empty result. MoveDados turns it into 0 when the first row loads, or
                ' into 2 if reading fails.
                mRetorno = 1
                If Not mRst.EOF Then MoveDados()
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
            End If
        End With

        '---------------
NormalExit:
        '---------------
        Exit Sub

        '----------------
ErrorHandler:
        '----------------
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        Resume NormalExit
    End Sub

    '===============================================================================================
    '   Move os dados para o objeto
    '===============================================================================================
    Private Sub MoveDados()
        ' Retorno starts at 1 below, so the exits for a missing or finished recordset report no
        ' data.
        On Error GoTo LDefaultErr

        'Inicializa retorno
        mRetorno = 1

        If mRst Is Nothing Then
            Exit Sub
        End If

        If mRst.EOF Then
            Exit Sub
        End If

        mCodEmpresa = "" & mRst.Fields("CodEmpresa").Value
        ' Prefixing "0" gives text that converts to a Short under Option Strict Off. For example,
        ' NroFilial 7 becomes "07" and then 7.
        mNroFilial = 0 & mRst.Fields("NroFilial").Value
        mCodLotacao = "" & mRst.Fields("CodLotacao").Value
        mTipoDescricao = 0 & mRst.Fields("TipoDescricao").Value
        mNroSegmento = 0 & mRst.Fields("NroSegmento").Value
        mTextoSegmento = "" & mRst.Fields("TextoSegmento").Value

        mRetorno = 0

        '---------------
NormalExit:
        '---------------
        Exit Sub

        '-------------------
LDefaultErr:
        '-------------------
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
        Resume NormalExit
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes the recordset and drops the references. The caller's connection is not closed here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        'Fecha o dataset, destroi o objeto e fecha o alerta
        On Error Resume Next
        mRst.Close()
        mRst = Nothing
        mCnx = Nothing
    End Sub

    Public Sub New()
        MyBase.New()

        'Inicializa as propriedades
        mCnx = Nothing
        mRst = Nothing
        ' -1 is the marker MontaSet checks for the database type not yet set. The Short fields are
        ' left at their default of 0.
        mTipoBanco = -1
        mCodEmpresa = ""
        mCodLotacao = ""
        mTextoSegmento = ""

        Call Class_Initialize_VB6()

    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose

        Call Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Runs the same cleanup whatever the value of disposing.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Call Class_Terminate_VB6()
    End Sub

End Class
