' Reads and writes rows of the SAU_ESTATIS_MEDICA table through one object. Each row has a
' six-part key, two further values and fifteen name/value column pairs. The caller first sets
' BDConexao and TipoBanco or BDClasse, then fills the key properties. It can then call MontaSet
' and LeProximo to load rows, BuscaChave to test existence, Salva to insert or update, or Exclui
' to delete. Each statement is built as text with $[ ], % and @ markers and passed to
' CR77Lib.oSQL.CR_Traduz, and only its CR_SQLGerado output is executed. MontaSet, Salva and Exclui
' report through the shared mRetorno field (0 OK, 1 empty, 2 error), and Option Strict Off is what
' lets untyped recordset values be assigned straight to typed fields.
Option Strict Off
Option Explicit On

Imports ADODB
''' <summary>
''' Implements IDisposable so that Dispose can drop the recordset and connection references this
''' object holds.
''' </summary>
Friend Class o76SauEstMed
    Implements IDisposable

    Private Const ctObj As String = "o76SauEstMed"
    
    '--> Variáveis para armazenar as propriedades
    Private mChaveExiste As Boolean
    ''' <summary>
    ''' Set True only after BuscaChave has run its query to completion, and mChaveExiste above then
    ''' tells whether a row matched. Both start False from New and are reset at the start of each
    ''' BuscaChave call.
    ''' </summary>
    Private mBuscaChave As Boolean
    ''' <summary>
    ''' Connection supplied by the caller through BDConexao. MontaSet and BuscaChave stop with error
    ''' 1002 while it is Nothing, and Salva and Exclui call Execute on it directly.
    ''' </summary>
    Private mCnx As ADODB.Connection
    ''' <summary>
    ''' Recordset opened by MontaSet and advanced by LeProximo. sMoveDados copies its current row
    ''' into the fields below, so it is the only source of loaded data.
    ''' </summary>
    Private mDset As ADODB.Recordset
    ''' <summary>
    ''' Outcome of the last MontaSet, LeProximo, Salva or Exclui. BuscaChave never writes it, so
    ''' reading Retorno after BuscaChave still shows an earlier call's result.
    ''' </summary>
    Private mRetorno As Short
    ''' <summary>
    ''' Decides how wide Exclui deletes: True keeps only the CodEmpresa condition, False adds the
    ''' rest of the key. Default is False, but assigning BDConexao sets it to True.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' Holds -1 after New, meaning no database type has been chosen. MontaSet and BuscaChave report
    ''' error 1020 until TipoBanco or BDClasse stores another value.
    ''' </summary>
    Private mTipoBanco As Short

    ''' <summary>
    ''' CodPessoa, DataFicha, CodEmpresa, NroFilial, CodArea and CodLotacao together form the key
    ''' repeated in every WHERE clause below. An UPDATE never changes them.
    ''' </summary>
    Private mCodPessoa As Integer
    ''' <summary>
    ''' Declared as Object so it can hold either the recordset's value or an empty string. It is
    ''' appended as-is after the @ marker, and Salva's insert writes NULL when it is blank.
    ''' </summary>
    Private mDataFicha As Object
    Private mCodEmpresa As String
    Private mNroFilial As Short
    Private mCodArea As String
    Private mCodLotacao As String
    ''' <summary>
    ''' TipoPessoa and Situacao are plain values: INSERT and UPDATE write them, but no WHERE clause
    ''' uses them to find a row.
    ''' </summary>
    Private mTipoPessoa As String
    Private mSituacao As String
    ''' <summary>
    ''' Fifteen name/value pairs, all stored as text. Salva writes all thirty on every INSERT and
    ''' UPDATE, so a pair still holding an older value is written back as it stands.
    ''' </summary>
    Private mNomeColuna1 As String
    Private mValorColuna1 As String
    Private mNomeColuna2 As String
    Private mValorColuna2 As String
    Private mNomeColuna3 As String
    Private mValorColuna3 As String
    Private mNomeColuna4 As String
    Private mValorColuna4 As String
    Private mNomeColuna5 As String
    Private mValorColuna5 As String
    Private mNomeColuna6 As String
    Private mValorColuna6 As String
    Private mNomeColuna7 As String
    Private mValorColuna7 As String
    Private mNomeColuna8 As String
    Private mValorColuna8 As String
    Private mNomeColuna9 As String
    Private mValorColuna9 As String
    Private mNomeColuna10 As String
    Private mValorColuna10 As String
    Private mNomeColuna11 As String
    Private mValorColuna11 As String
    Private mNomeColuna12 As String
    Private mValorColuna12 As String
    Private mNomeColuna13 As String
    Private mValorColuna13 As String
    Private mNomeColuna14 As String
    Private mValorColuna14 As String
    Private mNomeColuna15 As String
    Private mValorColuna15 As String

    '--> Assinaturas Públicas

    '-- Atributos de Campos
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes the same field as BDClasse, so either property clears the -1 guard.
    ''' </summary>
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property

    ''' <summary>
    ''' Part of the key. MontaSet and LeProximo overwrite it with the value from the loaded row.
    ''' </summary>
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mCodPessoa = Value
        End Set
    End Property

    ''' <summary>
    ''' Whatever is stored here is concatenated into the SQL in its default text form, so a date is
    ''' rendered by the runtime's conversion, not by a fixed format.
    ''' </summary>
    Public Property DataFicha() As Object
        Get
            DataFicha = mDataFicha
        End Get
        Set(ByVal Value As Object)
            mDataFicha = Value
        End Set
    End Property

    Public Property CodArea() As String
        Get
            CodArea = mCodArea
        End Get
        Set(ByVal Value As String)
            mCodArea = Value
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

    Public Property NroFilial() As Short
        Get
            NroFilial = mNroFilial
        End Get
        Set(ByVal Value As Short)
            mNroFilial = Value
        End Set
    End Property

    Public Property TipoPessoa() As String
        Get
            TipoPessoa = mTipoPessoa
        End Get
        Set(ByVal Value As String)
            mTipoPessoa = Value
        End Set
    End Property

    Public Property Situacao() As String
        Get
            Situacao = mSituacao
        End Get
        Set(ByVal Value As String)
            mSituacao = Value
        End Set
    End Property

    Public Property NomeColuna1() As String
        Get
            NomeColuna1 = mNomeColuna1
        End Get
        Set(ByVal Value As String)
            mNomeColuna1 = Value
        End Set
    End Property

    Public Property ValorColuna1() As String
        Get
            ValorColuna1 = mValorColuna1
        End Get
        Set(ByVal Value As String)
            mValorColuna1 = Value
        End Set
    End Property

    Public Property NomeColuna2() As String
        Get
            NomeColuna2 = mNomeColuna2
        End Get
        Set(ByVal Value As String)
            mNomeColuna2 = Value
        End Set
    End Property

    Public Property ValorColuna2() As String
        Get
            ValorColuna2 = mValorColuna2
        End Get
        Set(ByVal Value As String)
            mValorColuna2 = Value
        End Set
    End Property

    Public Property NomeColuna3() As String
        Get
            NomeColuna3 = mNomeColuna3
        End Get
        Set(ByVal Value As String)
            mNomeColuna3 = Value
        End Set
    End Property

    Public Property ValorColuna3() As String
        Get
            ValorColuna3 = mValorColuna3
        End Get
        Set(ByVal Value As String)
            mValorColuna3 = Value
        End Set
    End Property

    Public Property NomeColuna4() As String
        Get
            NomeColuna4 = mNomeColuna4
        End Get
        Set(ByVal Value As String)
            mNomeColuna4 = Value
        End Set
    End Property

    Public Property ValorColuna4() As String
        Get
            ValorColuna4 = mValorColuna4
        End Get
        Set(ByVal Value As String)
            mValorColuna4 = Value
        End Set
    End Property

    Public Property NomeColuna5() As String
        Get
            NomeColuna5 = mNomeColuna5
        End Get
        Set(ByVal Value As String)
            mNomeColuna5 = Value
        End Set
    End Property

    Public Property ValorColuna5() As String
        Get
            ValorColuna5 = mValorColuna5
        End Get
        Set(ByVal Value As String)
            mValorColuna5 = Value
        End Set
    End Property

    Public Property NomeColuna6() As String
        Get
            NomeColuna6 = mNomeColuna6
        End Get
        Set(ByVal Value As String)
            mNomeColuna6 = Value
        End Set
    End Property

    Public Property ValorColuna6() As String
        Get
            ValorColuna6 = mValorColuna6
        End Get
        Set(ByVal Value As String)
            mValorColuna6 = Value
        End Set
    End Property

    Public Property NomeColuna7() As String
        Get
            NomeColuna7 = mNomeColuna7
        End Get
        Set(ByVal Value As String)
            mNomeColuna7 = Value
        End Set
    End Property

    Public Property ValorColuna7() As String
        Get
            ValorColuna7 = mValorColuna7
        End Get
        Set(ByVal Value As String)
            mValorColuna7 = Value
        End Set
    End Property

    Public Property NomeColuna8() As String
        Get
            NomeColuna8 = mNomeColuna8
        End Get
        Set(ByVal Value As String)
            mNomeColuna8 = Value
        End Set
    End Property

    Public Property ValorColuna8() As String
        Get
            ValorColuna8 = mValorColuna8
        End Get
        Set(ByVal Value As String)
            mValorColuna8 = Value
        End Set
    End Property

    Public Property NomeColuna9() As String
        Get
            NomeColuna9 = mNomeColuna9
        End Get
        Set(ByVal Value As String)
            mNomeColuna9 = Value
        End Set
    End Property

    Public Property ValorColuna9() As String
        Get
            ValorColuna9 = mValorColuna9
        End Get
        Set(ByVal Value As String)
            mValorColuna9 = Value
        End Set
    End Property

    Public Property NomeColuna10() As String
        Get
            NomeColuna10 = mNomeColuna10
        End Get
        Set(ByVal Value As String)
            mNomeColuna10 = Value
        End Set
    End Property

    Public Property ValorColuna10() As String
        Get
            ValorColuna10 = mValorColuna10
        End Get
        Set(ByVal Value As String)
            mValorColuna10 = Value
        End Set
    End Property

    Public Property NomeColuna11() As String
        Get
            NomeColuna11 = mNomeColuna11
        End Get
        Set(ByVal Value As String)
            mNomeColuna11 = Value
        End Set
    End Property

    Public Property ValorColuna11() As String
        Get
            ValorColuna11 = mValorColuna11
        End Get
        Set(ByVal Value As String)
            mValorColuna11 = Value
        End Set
    End Property

    Public Property NomeColuna12() As String
        Get
            NomeColuna12 = mNomeColuna12
        End Get
        Set(ByVal Value As String)
            mNomeColuna12 = Value
        End Set
    End Property

    Public Property ValorColuna12() As String
        Get
            ValorColuna12 = mValorColuna12
        End Get
        Set(ByVal Value As String)
            mValorColuna12 = Value
        End Set
    End Property

    Public Property NomeColuna13() As String
        Get
            NomeColuna13 = mNomeColuna13
        End Get
        Set(ByVal Value As String)
            mNomeColuna13 = Value
        End Set
    End Property

    Public Property ValorColuna13() As String
        Get
            ValorColuna13 = mValorColuna13
        End Get
        Set(ByVal Value As String)
            mValorColuna13 = Value
        End Set
    End Property

    Public Property NomeColuna14() As String
        Get
            NomeColuna14 = mNomeColuna14
        End Get
        Set(ByVal Value As String)
            mNomeColuna14 = Value
        End Set
    End Property

    Public Property ValorColuna14() As String
        Get
            ValorColuna14 = mValorColuna14
        End Get
        Set(ByVal Value As String)
            mValorColuna14 = Value
        End Set
    End Property

    Public Property NomeColuna15() As String
        Get
            NomeColuna15 = mNomeColuna15
        End Get
        Set(ByVal Value As String)
            mNomeColuna15 = Value
        End Set
    End Property

    Public Property ValorColuna15() As String
        Get
            ValorColuna15 = mValorColuna15
        End Get
        Set(ByVal Value As String)
            mValorColuna15 = Value
        End Set
    End Property


    '-- Atributos

    '--> Conexão a ser usada 
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' The New connection made here is replaced by the caller's object on the next line, so
            ' this object shares the caller's connection and does not own it.
            mCnx = New ADODB.Connection
            mCnx = Value
            ' Side effect: assigning a connection switches Exclui to a company-wide delete. Set
            ' TotalSet to False afterwards to delete a single keyed row.
            mTotalSet = True
        End Set
    End Property

    '--> Valor de retorno
    '0-OK, 1-Set Vazio, 2-Erro
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    '--> Atribui se o set é um Set todo ou de Browse
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            ' Must be assigned after BDConexao, because that setter overwrites this flag with
            ' True.
            mTotalSet = Value
        End Set
    End Property

    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            ' Shares mTipoBanco with TipoBanco; whichever was assigned last wins.
            mTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property

    '--> Assinaturas dos métodos
    Public Sub MontaSet()
        ' Loads every row matching the full key into mDset and copies the first one into the
        ' properties. Retorno ends as 0 with data, 1 when nothing matched, and 2 on any error or
        ' failed guard.
        On Error GoTo ErrorHandler

        Dim vSql As String = ""

        ' The connection check comes before the database-type check, so with neither set only
        ' error 1002 is shown.
        If mCnx Is Nothing Then
            Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' This type guard is present here and in BuscaChave only. Salva and Exclui run regardless
        ' of mTipoBanco.
        If mTipoBanco = -1 Then
            Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' The previous recordset reference is dropped, not closed, before the new one replaces it.
        ' From here on LeProximo walks only the new result.
        mDset = Nothing
        mDset = New ADODB.Recordset

        'Monta Select
        vSql = "SELECT * FROM SAU_ESTATIS_MEDICA"

        'Monta WHERE para select do Dset
        vSql = vSql & " WHERE "
        ' With CodEmpresa "01" and NroFilial 3, the text so far reads WHERE  CodEmpresa =$[01] AND
        ' NroFilial =%3. Text values go inside $[ ], numbers follow %, and the date follows @; all
        ' markers are left for CR_Traduz.
        vSql = vSql & " CodEmpresa =$[" & mCodEmpresa & "]"

        vSql = vSql & " AND NroFilial =%" & CStr(mNroFilial)

        'Monta WHERE para select do Dset
        vSql = vSql & " AND CodArea =$[" & mCodArea & "]"

        'Monta WHERE para select do Dset
        vSql = vSql & " AND CodLotacao =$[" & mCodLotacao & "]"

        vSql = vSql & " AND CodPessoa = %" & CStr(mCodPessoa)

        ' mDataFicha is appended in whatever text form its current value converts to. Unlike
        ' Salva's insert, there is no NULL branch here.
        vSql = vSql & " AND DataFicha = @" & mDataFicha

        With CR77Lib.oSQL 'Traduz SQL
            ' The generated text is executed only when translation succeeds. On failure, the
            ' translator's message and the text it produced are shown together under code 1019.
            If .CR_Traduz(vSql, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        ' An empty result leaves every property holding its previous value, so callers must check
        ' for Retorno 1 before reading them.
        If mDset.EOF Then 'Nenhum registro
            mRetorno = 1
            Exit Sub
        End If

        ' sMoveDados is what sets Retorno to 0 on success; MontaSet itself never writes 0.
        Call sMoveDados()
        Exit Sub

ErrorHandler:
        ' Any runtime error reaches this handler, including one raised by Execute or by a field
        ' read inside sMoveDados. The result is always Retorno 2.
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2
    End Sub


    ''' <summary>
    ''' Returns True when at least one row matches the full key. It uses its own local recordset, so
    ''' mDset, the properties and mRetorno are all left unchanged.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo ErrorHandler

        Dim vSql As String = ""
        Dim vDset As ADODB.Recordset

        ' Both results start False, so every early exit, such as a missing connection, reads as
        ' "not found".
        mBuscaChave = False
        BuscaChave = False

        If mCnx Is Nothing Then
            Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        '--> Monta Select
        vSql = "SELECT * FROM SAU_ESTATIS_MEDICA"

        '--> Monta WHERE para select do Dset
        vSql = vSql & " WHERE "

        ' Builds the same WHERE clause as MontaSet, so a True result here means MontaSet would
        ' find at least one row.
        vSql = vSql & " CodEmpresa = $[" & mCodEmpresa & "]"

        vSql = vSql & " AND NroFilial =%" & CStr(mNroFilial)

        'Monta WHERE para select do Dset
        vSql = vSql & " AND CodArea =$[" & mCodArea & "]"

        'Monta WHERE para select do Dset
        vSql = vSql & " AND CodLotacao =$[" & mCodLotacao & "]"

        vSql = vSql & " AND CodPessoa = %" & CStr(mCodPessoa)

        vSql = vSql & " AND DataFicha = @" & mDataFicha

        With CR77Lib.oSQL 'Traduz SQL
            If .CR_Traduz(vSql, False) Then
                vDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo EndFunction
            End If
        End With

        ' Only EOF is tested; the matching row's values are never read.
        If vDset.EOF Then 'Nenhum registro
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        ' Reached only when the query actually ran. A caller can then tell a real "not found"
        ' (mBuscaChave True, mChaveExiste False) from a failed check (mBuscaChave False).
        mBuscaChave = True

EndFunction:
        ' Reached from success, from translation failure and from the error handler. The local
        ' recordset is therefore released on every path that gets past the two guards.
        vDset = Nothing
        Exit Function

ErrorHandler:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        ' Resume, unlike GoTo, clears the active error before jumping to cleanup, so the handler
        ' is not left armed.
        Resume EndFunction

    End Function

    ''' <summary>
    ''' Requires BDConexao to be set: Execute is called on mCnx without a prior check, and a missing
    ''' connection surfaces through the handler as Retorno 2. The method first queries the key to
    ''' confirm that the row is absent for an insert or present for an edit. It then builds and runs
    ''' one INSERT or UPDATE.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        '1-Inclusão, 0-Edição
        On Error GoTo ErrorHandler

        Dim vSql As String
        Dim vModo As Short
        Dim vDset As ADODB.Recordset

        ' This existence query has the same shape as BuscaChave's, but its result also chooses
        ' vModo below.
        vSql = "SELECT * FROM SAU_ESTATIS_MEDICA"

        '--> Monta WHERE para select do Dset
        vSql = vSql & " WHERE "
        vSql = vSql & " CodEmpresa =$[" & mCodEmpresa & "]"

        vSql = vSql & " AND NroFilial =%" & CStr(mNroFilial)

        'Monta WHERE para select do Dset
        vSql = vSql & " AND CodArea =$[" & mCodArea & "]"

        'Monta WHERE para select do Dset
        vSql = vSql & " AND CodLotacao =$[" & mCodLotacao & "]"

        vSql = vSql & " AND CodPessoa = %" & CStr(mCodPessoa)

        vSql = vSql & " AND DataFicha = @" & mDataFicha

        With CR77Lib.oSQL 'Traduz SQL
            If .CR_Traduz(vSql, False) Then
                vDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        ' Four outcomes: row absent with pModo 1 gives vModo 1 (insert); absent with any other
        ' pModo reports error 45; present with an edit gives vModo 0 (update); present with pModo
        ' 1 reports error 15. For example, pModo 2 on an existing row leads to an update, because
        ' only 1 means insert.
        If vDset.EOF Then 'Registro não existe
            If pModo = 1 Then
                '->Inclui e não achou!
                vModo = 1
            Else
                '->Edita e não achou!
                Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
                mRetorno = 2
                Exit Sub
            End If
        Else 'Registro já existe
            If pModo <> 1 Then
                '->Edita e achou!
                vModo = 0
            Else
                '->Inclui e já existe!
                Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
                mRetorno = 2
                Exit Sub
            End If
        End If

' The error handler resumes here, so everything from this label on must be rebuilt from vModo and
' the fields alone. vSql is overwritten from scratch for that reason.
MontaComando:
        If vModo = 1 Then
            'Monta Insert
            vSql = "INSERT INTO SAU_ESTATIS_MEDICA("
            ' The column order here must match the value order below, 38 columns in all: the key
            ' fields, TipoPessoa, Situacao and the thirty pair columns.
            vSql = vSql & "CodPessoa,"
            vSql = vSql & "DataFicha,"
            vSql = vSql & "CodEmpresa,"
            vSql = vSql & "NroFilial,"
            vSql = vSql & "CodArea,"
            vSql = vSql & "CodLotacao,"
            vSql = vSql & "TipoPessoa,"
            vSql = vSql & "Situacao,"
            vSql = vSql & "NomeColuna1,"
            vSql = vSql & "ValorColuna1,"
            vSql = vSql & "NomeColuna2,"
            vSql = vSql & "ValorColuna2,"
            vSql = vSql & "NomeColuna3,"
            vSql = vSql & "ValorColuna3,"
            vSql = vSql & "NomeColuna4,"
            vSql = vSql & "ValorColuna4,"
            vSql = vSql & "NomeColuna5,"
            vSql = vSql & "ValorColuna5,"
            vSql = vSql & "NomeColuna6,"
            vSql = vSql & "ValorColuna6,"
            vSql = vSql & "NomeColuna7,"
            vSql = vSql & "ValorColuna7,"
            vSql = vSql & "NomeColuna8,"
            vSql = vSql & "ValorColuna8,"
            vSql = vSql & "NomeColuna9,"
            vSql = vSql & "ValorColuna9,"
            vSql = vSql & "NomeColuna10,"
            vSql = vSql & "ValorColuna10,"
            vSql = vSql & "NomeColuna11,"
            vSql = vSql & "ValorColuna11,"
            vSql = vSql & "NomeColuna12,"
            vSql = vSql & "ValorColuna12,"
            vSql = vSql & "NomeColuna13,"
            vSql = vSql & "ValorColuna13,"
            vSql = vSql & "NomeColuna14,"
            vSql = vSql & "ValorColuna14,"
            vSql = vSql & "NomeColuna15,"
            vSql = vSql & "ValorColuna15)"
            vSql = vSql & " VALUES ("

            ' Values follow the column list one-for-one. Moving a line here without moving its
            ' column name above would store data in the wrong column.
            vSql = vSql & "%" & CStr(mCodPessoa) & ","
            ' A blank DataFicha, such as the empty string sMoveDados stores for a NULL column, is
            ' inserted as SQL NULL rather than as an @ value.
            If Trim(CStr(mDataFicha)) = "" Then
                vSql = vSql & "NULL,"
            Else
                vSql = vSql & "@" & CStr(mDataFicha) & ","
            End If
            vSql = vSql & "$[" & mCodEmpresa & "],"
            vSql = vSql & "%" & CStr(mNroFilial) & ","
            vSql = vSql & "$[" & mCodArea & "],"
            vSql = vSql & "$[" & mCodLotacao & "],"
            vSql = vSql & "$[" & mTipoPessoa & "],"
            vSql = vSql & "$[" & mSituacao & "],"
            vSql = vSql & "$[" & mNomeColuna1 & "],"
            vSql = vSql & "$[" & mValorColuna1 & "],"
            vSql = vSql & "$[" & mNomeColuna2 & "],"
            vSql = vSql & "$[" & mValorColuna2 & "],"
            vSql = vSql & "$[" & mNomeColuna3 & "],"
            vSql = vSql & "$[" & mValorColuna3 & "],"
            vSql = vSql & "$[" & mNomeColuna4 & "],"
            vSql = vSql & "$[" & mValorColuna4 & "],"
            vSql = vSql & "$[" & mNomeColuna5 & "],"
            vSql = vSql & "$[" & mValorColuna5 & "],"
            vSql = vSql & "$[" & mNomeColuna6 & "],"
            vSql = vSql & "$[" & mValorColuna6 & "],"
            vSql = vSql & "$[" & mNomeColuna7 & "],"
            vSql = vSql & "$[" & mValorColuna7 & "],"
            vSql = vSql & "$[" & mNomeColuna8 & "],"
            vSql = vSql & "$[" & mValorColuna8 & "],"
            vSql = vSql & "$[" & mNomeColuna9 & "],"
            vSql = vSql & "$[" & mValorColuna9 & "],"
            vSql = vSql & "$[" & mNomeColuna10 & "],"
            vSql = vSql & "$[" & mValorColuna10 & "],"
            vSql = vSql & "$[" & mNomeColuna11 & "],"
            vSql = vSql & "$[" & mValorColuna11 & "],"
            vSql = vSql & "$[" & mNomeColuna12 & "],"
            vSql = vSql & "$[" & mValorColuna12 & "],"
            vSql = vSql & "$[" & mNomeColuna13 & "],"
            vSql = vSql & "$[" & mValorColuna13 & "],"
            vSql = vSql & "$[" & mNomeColuna14 & "],"
            vSql = vSql & "$[" & mValorColuna14 & "],"
            vSql = vSql & "$[" & mNomeColuna15 & "],"
            vSql = vSql & "$[" & mValorColuna15 & "])"
        Else

            'Monta Update
            vSql = "UPDATE SAU_ESTATIS_MEDICA SET "
            vSql = vSql & " TipoPessoa =$[" & mTipoPessoa & "],"
            vSql = vSql & " Situacao =$[" & mSituacao & "],"
            vSql = vSql & " NomeColuna1 =$[" & mNomeColuna1 & "],"
            vSql = vSql & " ValorColuna1 =$[" & mValorColuna1 & "],"
            vSql = vSql & " NomeColuna2 =$[" & mNomeColuna2 & "],"
            vSql = vSql & " ValorColuna2 =$[" & mValorColuna2 & "],"
            vSql = vSql & " NomeColuna3 =$[" & mNomeColuna3 & "],"
            vSql = vSql & " ValorColuna3 =$[" & mValorColuna3 & "],"
            vSql = vSql & " NomeColuna4 =$[" & mNomeColuna4 & "],"
            vSql = vSql & " ValorColuna4 =$[" & mValorColuna4 & "],"
            vSql = vSql & " NomeColuna5 =$[" & mNomeColuna5 & "],"
            vSql = vSql & " ValorColuna5 =$[" & mValorColuna5 & "],"
            vSql = vSql & " NomeColuna6 =$[" & mNomeColuna6 & "],"
            vSql = vSql & " ValorColuna6 =$[" & mValorColuna6 & "],"
            vSql = vSql & " NomeColuna7 =$[" & mNomeColuna7 & "],"
            vSql = vSql & " ValorColuna7 =$[" & mValorColuna7 & "],"
            vSql = vSql & " NomeColuna8 =$[" & mNomeColuna8 & "],"
            vSql = vSql & " ValorColuna8 =$[" & mValorColuna8 & "],"
            vSql = vSql & " NomeColuna9 =$[" & mNomeColuna9 & "],"
            vSql = vSql & " ValorColuna9 =$[" & mValorColuna9 & "],"
            vSql = vSql & " NomeColuna10 =$[" & mNomeColuna10 & "],"
            vSql = vSql & " ValorColuna10 =$[" & mValorColuna10 & "],"
            vSql = vSql & " NomeColuna11 =$[" & mNomeColuna11 & "],"
            vSql = vSql & " ValorColuna11 =$[" & mValorColuna11 & "],"
            vSql = vSql & " NomeColuna12 =$[" & mNomeColuna12 & "],"
            vSql = vSql & " ValorColuna12 =$[" & mValorColuna12 & "],"
            vSql = vSql & " NomeColuna13 =$[" & mNomeColuna13 & "],"
            vSql = vSql & " ValorColuna13 =$[" & mValorColuna13 & "],"
            vSql = vSql & " NomeColuna14 =$[" & mNomeColuna14 & "],"
            vSql = vSql & " ValorColuna14 =$[" & mValorColuna14 & "],"
            vSql = vSql & " NomeColuna15 =$[" & mNomeColuna15 & "],"
            vSql = vSql & " ValorColuna15 =$[" & mValorColuna15 & "]"

            'Monta WHERE para select do Dset
            vSql = vSql & " WHERE "

            vSql = vSql & " CodEmpresa = $[" & mCodEmpresa & "]"

            vSql = vSql & " AND NroFilial =%" & CStr(mNroFilial)

            'Monta WHERE para select do Dset
            vSql = vSql & " AND CodArea =$[" & mCodArea & "]"

            'Monta WHERE para select do Dset
            vSql = vSql & " AND CodLotacao =$[" & mCodLotacao & "]"

            vSql = vSql & " AND CodPessoa = %" & CStr(mCodPessoa)

            ' Uses the same six-part key as the existence check, so the update targets the row
            ' found there.
            vSql = vSql & " AND DataFicha = @" & mDataFicha

        End If


        With CR77Lib.oSQL 'Traduz SQL
            If .CR_Traduz(vSql, False) Then
                ' The command's result is not inspected; success is judged only by the absence of
                ' an error before Retorno is set to 0.
                mCnx.Execute(.CR_SQLGerado, , -1)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0
EndFunction:
        Exit Sub

ErrorHandler:
        ' The value returned by CR_ExibeErros chooses the recovery. A return of 4 rebuilds and
        ' reruns the command from MontaComando with the same vModo and field values; any other
        ' value ends with Retorno 2.
        Select Case CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
            Case 4 'Chave Duplicada - provocado pelo RDBMS
                Resume MontaComando
            Case Else
                mRetorno = 2
                Resume EndFunction
        End Select

    End Sub

    '--> Move dados do Recordset para os atributos
    Private Sub sMoveDados()
        ' Copies the current mDset row into all 38 fields. Each DBNull becomes 0 for numeric
        ' fields and an empty string for the rest, so no field keeps a previous row's value.
        ' Retorno is 1 when there is no recordset or no current row, 0 after a full copy, and 2 if
        ' any read or conversion fails.
        On Error GoTo ErrorHandler

        If mDset Is Nothing Then
            mRetorno = 1
        Else
            If mDset.EOF Then
                mRetorno = 1
            Else
                'Move campos do Recordset ao objeto
                If IsDBNull(mDset.Fields("CodPessoa").Value) Then
                    mCodPessoa = 0
                Else
                    mCodPessoa = (mDset.Fields("CodPessoa").Value)
                End If

                If IsDBNull(mDset.Fields("DataFicha").Value) Then
                    ' An empty string rather than Nothing is stored here; Salva later treats it as
                    ' blank and inserts NULL.
                    mDataFicha = ""
                Else
                    mDataFicha = (mDset.Fields("DataFicha").Value)
                End If

                If IsDBNull(mDset.Fields("CodEmpresa").Value) Then
                    mCodEmpresa = ""
                Else
                    mCodEmpresa = (mDset.Fields("CodEmpresa").Value)
                End If

                If IsDBNull(mDset.Fields("NroFilial").Value) Then
                    mNroFilial = 0
                Else
                    ' The value is converted implicitly to Short. A value outside -32768 to 32767,
                    ' such as 40000, raises an error and the handler sets Retorno 2.
                    mNroFilial = (mDset.Fields("NroFilial").Value)
                End If

                If IsDBNull(mDset.Fields("CodArea").Value) Then
                    mCodArea = ""
                Else
                    mCodArea = (mDset.Fields("CodArea").Value)
                End If

                If IsDBNull(mDset.Fields("CodLotacao").Value) Then
                    mCodLotacao = ""
                Else
                    mCodLotacao = (mDset.Fields("CodLotacao").Value)
                End If

                If IsDBNull(mDset.Fields("TipoPessoa").Value) Then
                    mTipoPessoa = ""
                Else
                    mTipoPessoa = (mDset.Fields("TipoPessoa").Value)
                End If

                If IsDBNull(mDset.Fields("Situacao").Value) Then
                    mSituacao = ""
                Else
                    mSituacao = (mDset.Fields("Situacao").Value)
                End If

                ' Each pair column is read by its exact name, so a renamed table column raises an
                ' error here rather than being skipped.
                If IsDBNull(mDset.Fields("NomeColuna1").Value) Then
                    mNomeColuna1 = ""
                Else
                    mNomeColuna1 = (mDset.Fields("NomeColuna1").Value)
                End If

                If IsDBNull(mDset.Fields("ValorColuna1").Value) Then
                    mValorColuna1 = ""
                Else
                    mValorColuna1 = (mDset.Fields("ValorColuna1").Value)
                End If

                If IsDBNull(mDset.Fields("NomeColuna2").Value) Then
                    mNomeColuna2 = ""
                Else
                    mNomeColuna2 = (mDset.Fields("NomeColuna2").Value)
                End If

                If IsDBNull(mDset.Fields("ValorColuna2").Value) Then
                    mValorColuna2 = ""
                Else
                    mValorColuna2 = (mDset.Fields("ValorColuna2").Value)
                End If

                If IsDBNull(mDset.Fields("NomeColuna3").Value) Then
                    mNomeColuna3 = ""
                Else
                    mNomeColuna3 = (mDset.Fields("NomeColuna3").Value)
                End If

                If IsDBNull(mDset.Fields("ValorColuna3").Value) Then
                    mValorColuna3 = ""
                Else
                    mValorColuna3 = (mDset.Fields("ValorColuna3").Value)
                End If

                If IsDBNull(mDset.Fields("NomeColuna4").Value) Then
                    mNomeColuna4 = ""
                Else
                    mNomeColuna4 = (mDset.Fields("NomeColuna4").Value)
                End If

                If IsDBNull(mDset.Fields("ValorColuna4").Value) Then
                    mValorColuna4 = ""
                Else
                    mValorColuna4 = (mDset.Fields("ValorColuna4").Value)
                End If

                If IsDBNull(mDset.Fields("NomeColuna5").Value) Then
                    mNomeColuna5 = ""
                Else
                    mNomeColuna5 = (mDset.Fields("NomeColuna5").Value)
                End If

                If IsDBNull(mDset.Fields("ValorColuna5").Value) Then
                    mValorColuna5 = ""
                Else
                    mValorColuna5 = (mDset.Fields("ValorColuna5").Value)
                End If

                If IsDBNull(mDset.Fields("NomeColuna6").Value) Then
                    mNomeColuna6 = ""
                Else
                    mNomeColuna6 = (mDset.Fields("NomeColuna6").Value)
                End If

                If IsDBNull(mDset.Fields("ValorColuna6").Value) Then
                    mValorColuna6 = ""
                Else
                    mValorColuna6 = (mDset.Fields("ValorColuna6").Value)
                End If

                If IsDBNull(mDset.Fields("NomeColuna7").Value) Then
                    mNomeColuna7 = ""
                Else
                    mNomeColuna7 = (mDset.Fields("NomeColuna7").Value)
                End If

                If IsDBNull(mDset.Fields("ValorColuna7").Value) Then
                    mValorColuna7 = ""
                Else
                    mValorColuna7 = (mDset.Fields("ValorColuna7").Value)
                End If

                If IsDBNull(mDset.Fields("NomeColuna8").Value) Then
                    mNomeColuna8 = ""
                Else
                    mNomeColuna8 = (mDset.Fields("NomeColuna8").Value)
                End If

                If IsDBNull(mDset.Fields("ValorColuna8").Value) Then
                    mValorColuna8 = ""
                Else
                    mValorColuna8 = (mDset.Fields("ValorColuna8").Value)
                End If

                If IsDBNull(mDset.Fields("NomeColuna9").Value) Then
                    mNomeColuna9 = ""
                Else
                    mNomeColuna9 = (mDset.Fields("NomeColuna9").Value)
                End If

                If IsDBNull(mDset.Fields("ValorColuna9").Value) Then
                    mValorColuna9 = ""
                Else
                    mValorColuna9 = (mDset.Fields("ValorColuna9").Value)
                End If

                If IsDBNull(mDset.Fields("NomeColuna10").Value) Then
                    mNomeColuna10 = ""
                Else
                    mNomeColuna10 = (mDset.Fields("NomeColuna10").Value)
                End If

                If IsDBNull(mDset.Fields("ValorColuna10").Value) Then
                    mValorColuna10 = ""
                Else
                    mValorColuna10 = (mDset.Fields("ValorColuna10").Value)
                End If

                If IsDBNull(mDset.Fields("NomeColuna11").Value) Then
                    mNomeColuna11 = ""
                Else
                    mNomeColuna11 = (mDset.Fields("NomeColuna11").Value)
                End If

                If IsDBNull(mDset.Fields("ValorColuna11").Value) Then
                    mValorColuna11 = ""
                Else
                    mValorColuna11 = (mDset.Fields("ValorColuna11").Value)
                End If

                If IsDBNull(mDset.Fields("NomeColuna12").Value) Then
                    mNomeColuna12 = ""
                Else
                    mNomeColuna12 = (mDset.Fields("NomeColuna12").Value)
                End If

                If IsDBNull(mDset.Fields("ValorColuna12").Value) Then
                    mValorColuna12 = ""
                Else
                    mValorColuna12 = (mDset.Fields("ValorColuna12").Value)
                End If

                If IsDBNull(mDset.Fields("NomeColuna13").Value) Then
                    mNomeColuna13 = ""
                Else
                    mNomeColuna13 = (mDset.Fields("NomeColuna13").Value)
                End If

                If IsDBNull(mDset.Fields("ValorColuna13").Value) Then
                    mValorColuna13 = ""
                Else
                    mValorColuna13 = (mDset.Fields("ValorColuna13").Value)
                End If

                If IsDBNull(mDset.Fields("NomeColuna14").Value) Then
                    mNomeColuna14 = ""
                Else
                    mNomeColuna14 = (mDset.Fields("NomeColuna14").Value)
                End If

                If IsDBNull(mDset.Fields("ValorColuna14").Value) Then
                    mValorColuna14 = ""
                Else
                    mValorColuna14 = (mDset.Fields("ValorColuna14").Value)
                End If

                If IsDBNull(mDset.Fields("NomeColuna15").Value) Then
                    mNomeColuna15 = ""
                Else
                    mNomeColuna15 = (mDset.Fields("NomeColuna15").Value)
                End If

                If IsDBNull(mDset.Fields("ValorColuna15").Value) Then
                    mValorColuna15 = ""
                Else
                    mValorColuna15 = (mDset.Fields("ValorColuna15").Value)
                End If

                ' Reached only after every field has been read, so 0 means the whole row was
                ' copied.
                mRetorno = 0
            End If
        End If

        Exit Sub

ErrorHandler:
        ' Reported under the name MoveDados. Fields copied before the failing one keep their new
        ' values, while the rest still hold the previous row's.
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Blanks only the fifteen pairs and leaves the key, TipoPessoa and Situacao untouched. The
    ''' same key can then be refilled with new pairs before Salva, which writes whatever is left
    ''' here.
    ''' </summary>
    Public Sub LimpaCols()
        mNomeColuna1 = ""
        mValorColuna1 = ""
        mNomeColuna2 = ""
        mValorColuna2 = ""
        mNomeColuna3 = ""
        mValorColuna3 = ""
        mNomeColuna4 = ""
        mValorColuna4 = ""
        mNomeColuna5 = ""
        mValorColuna5 = ""
        mNomeColuna6 = ""
        mValorColuna6 = ""
        mNomeColuna7 = ""
        mValorColuna7 = ""
        mNomeColuna8 = ""
        mValorColuna8 = ""
        mNomeColuna9 = ""
        mValorColuna9 = ""
        mNomeColuna10 = ""
        mValorColuna10 = ""
        mNomeColuna11 = ""
        mValorColuna11 = ""
        mNomeColuna12 = ""
        mValorColuna12 = ""
        mNomeColuna13 = ""
        mValorColuna13 = ""
        mNomeColuna14 = ""
        mValorColuna14 = ""
        mNomeColuna15 = ""
        mValorColuna15 = ""
    End Sub

    Public Sub Exclui()
        ' Retorno 0 means the DELETE ran without error, not that any row existed to delete.
        On Error GoTo ErrorHandler

        Dim vSql As String

        '--> Monta DELETE
        vSql = "DELETE FROM SAU_ESTATIS_MEDICA"

        ' With CodEmpresa "01" and mTotalSet True, the statement is DELETE FROM SAU_ESTATIS_MEDICA
        ' WHERE CodEmpresa =$[01], which removes every row of that company.
        vSql = vSql & " WHERE CodEmpresa =$[" & mCodEmpresa & "]"
        ' With mTotalSet False, the full six-part key is added, matching the WHERE used by
        ' MontaSet, BuscaChave and Salva.
        If Not mTotalSet Then

            vSql = vSql & " AND NroFilial =%" & CStr(mNroFilial)

            'Monta WHERE para select do Dset
            vSql = vSql & " AND CodArea =$[" & mCodArea & "]"

            'Monta WHERE para select do Dset
            vSql = vSql & " AND CodLotacao =$[" & mCodLotacao & "]"

            vSql = vSql & " AND CodPessoa = %" & CStr(mCodPessoa)

            vSql = vSql & " AND DataFicha = @" & mDataFicha

        End If

        With CR77Lib.oSQL 'Traduz SQL
            If .CR_Traduz(vSql, False) Then
                ' Like Salva, this calls Execute on mCnx without checking it first, so a missing
                ' connection ends in the handler with Retorno 2.
                mCnx.Execute(.CR_SQLGerado, , -1)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0

        Exit Sub

ErrorHandler:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
    End Sub

    Public Sub LeProximo()
        ' Advances mDset by one row and loads it through sMoveDados; Retorno 1 signals no
        ' recordset or end of data. Because of On Error Resume Next, runtime errors raised
        ' directly in this method are neither reported nor turned into Retorno 2.
        On Error Resume Next

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        ' Must follow a MontaSet that returned 0. The first row has already been loaded there, so
        ' the first LeProximo moves to the second row.
        mDset.MoveNext()

        ' Checked after the move, so calling again at end of data keeps returning 1.
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        Else
            Call sMoveDados()
        End If
    End Sub

    '--> Rotina de Evento de inicialização do Obj
    Private Sub Class_Initialize_VB6()
    End Sub

    '--> Rotina de Evento de término da instância do Obj
    Private Sub Class_Terminate_VB6()
        ' Drops the references to the recordset and to the caller's connection; Close is not
        ' called on either here.
        On Error Resume Next

        mDset = Nothing
        mCnx = Nothing

    End Sub

    ''' <summary>
    ''' Every string field starts empty and mTipoBanco starts at -1, which keeps MontaSet and
    ''' BuscaChave from running until a database type is set. mCodPessoa and mNroFilial keep their
    ''' default 0, mDataFicha stays Nothing and mTotalSet stays False.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        '--> Atribui valor a todas as variáveis
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        mTipoBanco = -1
        mCodEmpresa = ""
        mCodArea = ""
        mCodLotacao = ""
        mTipoPessoa = ""
        mSituacao = ""
        mNomeColuna1 = ""
        mValorColuna1 = ""
        mNomeColuna2 = ""
        mValorColuna2 = ""
        mNomeColuna3 = ""
        mValorColuna3 = ""
        mNomeColuna4 = ""
        mValorColuna4 = ""
        mNomeColuna5 = ""
        mValorColuna5 = ""
        mNomeColuna6 = ""
        mValorColuna6 = ""
        mNomeColuna7 = ""
        mValorColuna7 = ""
        mNomeColuna8 = ""
        mValorColuna8 = ""
        mNomeColuna9 = ""
        mValorColuna9 = ""
        mNomeColuna10 = ""
        mValorColuna10 = ""
        mNomeColuna11 = ""
        mValorColuna11 = ""
        mNomeColuna12 = ""
        mValorColuna12 = ""
        mNomeColuna13 = ""
        mValorColuna13 = ""
        mNomeColuna14 = ""
        mValorColuna14 = ""
        mNomeColuna15 = ""
        mValorColuna15 = ""
        ' Called last so that it runs after every field has its starting value.
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Runs the cleanup through Dispose(True), then tells the garbage collector no finalization is
    ''' needed for this instance.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Runs the same cleanup whether disposing is True or False, because the flag is never
    ''' consulted.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
