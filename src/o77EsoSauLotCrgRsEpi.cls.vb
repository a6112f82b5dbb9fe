''' <summary>
''' Maps rows of table ESO_SAU_LOT_CARGO_RISCO_EPI onto private fields and back, keyed by company,
''' environment, risk group, risk and equipment codes. A caller sets BDConexao and BDClasse and
''' fills the key properties. It then either calls MontaSet and walks further rows with LeProximo,
''' each row being copied into the fields by sMoveDados, or calls BuscaChave followed by Salva to
''' insert or update, or calls Exclui to delete. Each SQL text is built by concatenating field
''' values around $[...] and % markers and passed to oSQL.CR_Traduz, and only its CR_SQLGerado text
''' is executed on the caller's connection. MontaSet, LeProximo, Salva and Exclui report through
''' Retorno, and errors are shown through oErr.CR_ExibeErros.
''' </summary>
Friend Class o77EsoSauLotCrgRsEpi
    Implements IDisposable
    '
    Private Const ctObj As String = "o77EsoSauLotCrgRsEpi" 'local
    ''' <summary>
    ''' Result of the last completed BuscaChave: True when a row with the full five-part key exists.
    ''' Salva reads it to choose between INSERT and UPDATE.
    ''' </summary>
    Private mChaveExiste As Boolean
    ''' <summary>
    ''' True only after BuscaChave ran its query without error, and Salva refuses to run while it is
    ''' False. Nothing resets it after Salva or after the key properties change.
    ''' </summary>
    Private mBuscaChave As Boolean
    ''' <summary>
    ''' Connection supplied by the caller through BDConexao. It is used for every query here but is
    ''' never opened or closed by this class.
    ''' </summary>
    Private mCnx As ADODB.Connection
    ''' <summary>
    ''' Recordset opened by MontaSet and advanced by LeProximo. Its current row is what sMoveDados
    ''' copies into the fields.
    ''' </summary>
    Private mDset As ADODB.Recordset
    ''' <summary>
    ''' Status read through Retorno: 0 after a row was loaded or a write succeeded, 1 when no row is
    ''' available, and 2 after an error or a refused call.
    ''' </summary>
    Private mRetorno As Short
    ''' <summary>
    ''' When False, MontaSet filters by equipment code. When True, it returns every equipment for
    ''' the company and environment, ordered by equipment code. Setting BDConexao also sets this to
    ''' True.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short 'local
    ''' <summary>
    ''' Starts at -1 in New. MontaSet and BuscaChave refuse to run until BDClasse has stored another
    ''' value.
    ''' </summary>
    Private mTipoBanco As Short
    '
    Private memeCodEmpresa As String
    Private memeCodAmbiente As String
    ''' <summary>
    ''' Together with memeCodRisco, this filters MontaSet only when both are nonzero. BuscaChave,
    ''' Salva and Exclui always use both.
    ''' </summary>
    Private memeCodGrupoRisco As Short
    Private memeCodRisco As Short
    Private memeCodEquipamento As String
    Private memeNroCA As String
    Private memeESeficaciaEpi As String
    Private memeESReqEPIMedProtecao As Short
    Private memeESReqEPICodFuncionamento As Short
    Private memeESReqEPIPrazoValidade As Short
    Private memeESReqEPIPeriodoTroca As Short
    Private memeESReqEPIHigienizacao As Short
    Private memeEStpEpiEpc As Short
    Private memeESdscEpc As String
    Private memeESeficaciaEpc As String
    ''' <summary>
    ''' Not part of the key. Salva writes it, and it is exposed both through CodAgente and through
    ''' the read-only emeCodAgente.
    ''' </summary>
    Private memeCodAgente As String
    Private memeESReqEPIManutencao As Short
    Private memeESReqEPIUsoIninterrupto As Short
    Private memeESdscEpi1 As String
    Private memeESdscEpi2 As String
    Private memeESdscEpi3 As String
    Private memeESdscEpi4 As String
    '
    Public Property EStpEpiEpc() As Short
        Get
            EStpEpiEpc = memeEStpEpiEpc
        End Get
        Set(ByVal Value As Short)
            memeEStpEpiEpc = Value
        End Set
    End Property
    '
    Public Property ESdscEpc() As String
        Get
            ESdscEpc = memeESdscEpc
        End Get
        Set(ByVal Value As String)
            memeESdscEpc = Value
        End Set
    End Property
    '
    Public Property ESdscEpi1() As String
        Get
            ESdscEpi1 = memeESdscEpi1
        End Get
        Set(ByVal Value As String)
            memeESdscEpi1 = Value
        End Set
    End Property
    '
    Public Property ESdscEpi2() As String
        Get
            ESdscEpi2 = memeESdscEpi2
        End Get
        Set(ByVal Value As String)
            memeESdscEpi2 = Value
        End Set
    End Property
    '
    Public Property ESdscEpi3() As String
        Get
            ESdscEpi3 = memeESdscEpi3
        End Get
        Set(ByVal Value As String)
            memeESdscEpi3 = Value
        End Set
    End Property
    '
    Public Property ESdscEpi4() As String
        Get
            ESdscEpi4 = memeESdscEpi4
        End Get
        Set(ByVal Value As String)
            memeESdscEpi4 = Value
        End Set
    End Property
    '
    Public Property ESeficaciaEpc() As String
        Get
            ESeficaciaEpc = memeESeficaciaEpc
        End Get
        Set(ByVal Value As String)
            memeESeficaciaEpc = Value
        End Set
    End Property
    '
    Public ReadOnly Property emeCodAgente() As String
        Get
            ' Returns the same field as CodAgente. There is no setter here, so writes go through
            ' CodAgente.
            emeCodAgente = memeCodAgente
        End Get
        '
    End Property
    '
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = memeCodEmpresa
        End Get
        Set(ByVal Value As String)
            memeCodEmpresa = Value
        End Set
    End Property
    '
    Public Property CodAmbiente() As String
        Get
            CodAmbiente = memeCodAmbiente
        End Get
        Set(ByVal Value As String)
            memeCodAmbiente = Value
        End Set
    End Property
    '
    Public Property CodAgente() As String
        Get
            CodAgente = memeCodAgente
        End Get
        Set(ByVal Value As String)
            memeCodAgente = Value
        End Set
    End Property
    '
    Public Property CodGrupoRisco() As Short
        Get
            CodGrupoRisco = memeCodGrupoRisco
        End Get
        Set(ByVal Value As Short)
            memeCodGrupoRisco = Value
        End Set
    End Property
    '
    Public Property CodRisco() As Short
        Get
            CodRisco = memeCodRisco
        End Get
        Set(ByVal Value As Short)
            memeCodRisco = Value
        End Set
    End Property
    '
    Public Property CodEquipamento() As String
        Get
            CodEquipamento = memeCodEquipamento
        End Get
        Set(ByVal Value As String)
            memeCodEquipamento = Value
        End Set
    End Property
    '
    Public Property NroCA() As String
        Get
            NroCA = memeNroCA
        End Get
        Set(ByVal Value As String)
            memeNroCA = Value
        End Set
    End Property
    '
    Public Property ESeficaciaEpi() As String
        Get
            ESeficaciaEpi = memeESeficaciaEpi
        End Get
        Set(ByVal Value As String)
            memeESeficaciaEpi = Value
        End Set
    End Property
    '
    Public Property ESReqEPIMedProtecao() As Short
        Get
            ESReqEPIMedProtecao = memeESReqEPIMedProtecao
        End Get
        Set(ByVal Value As Short)
            memeESReqEPIMedProtecao = Value
        End Set
    End Property
    '
    Public Property ESReqEPICodFuncionamento() As Short
        Get
            ESReqEPICodFuncionamento = memeESReqEPICodFuncionamento
        End Get
        Set(ByVal Value As Short)
            memeESReqEPICodFuncionamento = Value
        End Set
    End Property
    '
    Public Property ESReqEPIPrazoValidade() As Short
        Get
            ESReqEPIPrazoValidade = memeESReqEPIPrazoValidade
        End Get
        Set(ByVal Value As Short)
            memeESReqEPIPrazoValidade = Value
        End Set
    End Property
    '
    Public Property ESReqEPIPeriodoTroca() As Short
        Get
            ESReqEPIPeriodoTroca = memeESReqEPIPeriodoTroca
        End Get
        Set(ByVal Value As Short)
            memeESReqEPIPeriodoTroca = Value
        End Set
    End Property
    '
    Public Property ESReqEPIHigienizacao() As Short
        Get
            ESReqEPIHigienizacao = memeESReqEPIHigienizacao
        End Get
        Set(ByVal Value As Short)
            memeESReqEPIHigienizacao = Value
        End Set
    End Property
    '
    Public Property ESReqEPIManutencao() As Short
        Get
            ESReqEPIManutencao = memeESReqEPIManutencao
        End Get
        Set(ByVal Value As Short)
            memeESReqEPIManutencao = Value
        End Set
    End Property
    '
    Public Property ESReqEPIUsoIninterrupto() As Short
        Get
            ESReqEPIUsoIninterrupto = memeESReqEPIUsoIninterrupto
        End Get
        Set(ByVal Value As Short)
            memeESReqEPIUsoIninterrupto = Value
        End Set
    End Property
    '
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnx = New ADODB.Connection
            mCnx = Value
            ' Assigning a connection switches MontaSet to the unfiltered, ordered listing. Set
            ' TotalSet to False after BDConexao to filter by equipment code.
            mTotalSet = True
        End Set
    End Property
    '
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property
    '
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            ' Must be written after BDConexao to take effect as False, because the BDConexao
            ' setter overwrites it with True.
            mTotalSet = Value
        End Set
    End Property
    '
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            ' Any value other than -1 lets MontaSet and BuscaChave proceed. The value itself is
            ' not read anywhere else in this class.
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
    Public Sub MontaSet()
        Dim xSQL As String
        On Error GoTo MontaSetErro
        'Tratamento de Conexão
        If (mCnx Is Nothing) Then
            Call oErr.CR_ExibeErros(1002, "", vbCritical, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", vbCritical, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        'Recordset
        If Not mDset Is Nothing AndAlso mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
        mDset = Nothing
        mDset = New ADODB.Recordset
        xSQL = "SELECT * FROM ESO_SAU_LOT_CARGO_RISCO_EPI"
        xSQL = xSQL & " WHERE "
        ' Company and environment are always filters. Their values sit inside $[...] markers, and
        ' like all SQL here they reach the database only after CR_Traduz returns True.
        xSQL = xSQL & " emeCodEmpresa =$[" & memeCodEmpresa & "]"
        xSQL = xSQL & " AND emeCodAmbiente =$[" & memeCodAmbiente & "]"
        '
        If memeCodGrupoRisco <> 0 And memeCodRisco <> 0 Then
            xSQL = xSQL & " AND emeCodGrupoRisco = %" & memeCodGrupoRisco
            xSQL = xSQL & " AND emeCodRisco = %" & memeCodRisco
        End If
        '
        If mTotalSet = False Then
            xSQL = xSQL & " AND emeCodEquipamento =$[" & memeCodEquipamento & "]"
        Else
            xSQL = xSQL & " ORDER BY emeCodEquipamento ASC"
        End If
        With oSQL
            If .CR_Traduz(xSQL, False) = True Then
                ' Execute returns the recordset that becomes mDset and that LeProximo later
                ' advances.
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        ' An empty result leaves every field as it was and sets Retorno 1. Otherwise sMoveDados
        ' copies the first row and sets Retorno to 0 or 2; MontaSet itself never sets 0.
        If mDset.EOF = True Then
            mRetorno = 1
        Else
            Call sMoveDados()
        End If
        Exit Sub
MontaSetErro:
        ' Any runtime error, including a failing Execute, is shown and ends with Retorno 2.
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MontaSet", 0)
        mRetorno = 2
    End Sub
    '
    Public Function BuscaChave() As Boolean
        Dim xSQL As String
        Dim xRsAux2 As ADODB.Recordset
        On Error GoTo BuscaChaveErro
        ' Both flags start False, so an early exit leaves Salva blocked.
        mBuscaChave = False
        BuscaChave = False
        ' These refusals return False without touching mChaveExiste and without setting Retorno.
        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", vbCritical, "Método: BuscaChave", 1)
            Exit Function
        End If
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", vbCritical, "Método: BuscaChave", 1)
            Exit Function
        End If
        xSQL = "SELECT * FROM ESO_SAU_LOT_CARGO_RISCO_EPI"
        xSQL = xSQL & " WHERE "
        xSQL = xSQL & " emeCodEmpresa =$[" & memeCodEmpresa & "]"
        xSQL = xSQL & " AND emeCodAmbiente =$[" & memeCodAmbiente & "]"
        ' Unlike MontaSet, all five key columns are used here, even when the group or risk code is
        ' 0.
        xSQL = xSQL & " AND emeCodGrupoRisco = %" & memeCodGrupoRisco
        xSQL = xSQL & " AND emeCodRisco = %" & memeCodRisco
        xSQL = xSQL & " AND emeCodEquipamento =$[" & memeCodEquipamento & "]"
        With oSQL
            If .CR_Traduz(xSQL, False) = True Then
                ' A separate recordset is used, so the listing held in mDset and its current
                ' position are not disturbed.
                xRsAux2 = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: BuscaChave", 0)
                GoTo BuscaChaveFim
            End If
        End With
        ' Only whether at least one row came back matters. No field is loaded from it.
        If xRsAux2.EOF = True Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If
        ' Reached only when the query ran, which is the condition Salva checks.
        mBuscaChave = True
BuscaChaveFim:
        ' Shared exit for success, translation failure and errors: the auxiliary recordset is
        ' closed here on every path that reaches this label.
        If Not xRsAux2 Is Nothing AndAlso xRsAux2.State <> ADODB.ObjectStateEnum.adStateClosed Then xRsAux2.Close()
        xRsAux2 = Nothing
        Exit Function
BuscaChaveErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        ' Resume clears the error state and jumps to the cleanup, so the function returns False.
        Resume BuscaChaveFim
    End Function
    '
    Public Sub Salva(ByVal pModo As Short)
        Dim xSQL As String
        Dim lModo As Short
        Dim lResposta As Short
        On Error GoTo SalvaErro
        ' BuscaChave must have completed first, because mChaveExiste decides the mode below.
        If mBuscaChave = False Then
            lResposta = oErr.CR_ExibeErros(1024, "", vbCritical, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If
        ' pModo 1 asks for an insert and is accepted only when the key is absent. Any other pModo
        ' asks for an update and is accepted only when the key exists. For example, key present
        ' with pModo 1 shows error 15, and key absent with pModo 0 shows error 45; both end with
        ' Retorno 2.
        If mChaveExiste = False Then
            If pModo = 1 Then
                lModo = 1
            Else
                lResposta = oErr.CR_ExibeErros(45, "", vbCritical, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                lResposta = oErr.CR_ExibeErros(15, "", vbCritical, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                lModo = 0
            End If
        End If
' Target of the error handler, so the statement can be rebuilt from the current fields and
' executed again.
SalvaStatement:
        If lModo = 1 Then
            ' The 22 column names and the 22 values below are listed in the same order. A new
            ' column must be added to both lists at the same position.
            xSQL = "INSERT INTO ESO_SAU_LOT_CARGO_RISCO_EPI("
            xSQL = xSQL & "emeCodEmpresa,"
            xSQL = xSQL & "emeCodAmbiente,"
            xSQL = xSQL & "emeCodGrupoRisco,"
            xSQL = xSQL & "emeCodRisco,"
            xSQL = xSQL & "emeCodEquipamento,"
            xSQL = xSQL & "emeEStpEpiEpc,"
            xSQL = xSQL & "emeESdscEpc,"
            xSQL = xSQL & "emeESeficaciaEpc,"
            xSQL = xSQL & "emeCodAgente,"
            xSQL = xSQL & "emeNroCA,"
            xSQL = xSQL & "emeESeficaciaEpi,"
            xSQL = xSQL & "emeESReqEPIMedProtecao,"
            xSQL = xSQL & "emeESReqEPICodFuncionamento,"
            xSQL = xSQL & "emeESReqEPIPrazoValidade,"
            xSQL = xSQL & "emeESReqEPIPeriodoTroca,"
            xSQL = xSQL & "emeESReqEPIHigienizacao,"
            xSQL = xSQL & "emeESReqEPIManutencao, emeESReqEPIUsoIninterrupto,emeESdscEpi1,emeESdscEpi2,emeESdscEpi3,emeESdscEpi4)"
            xSQL = xSQL & " VALUES ("
            xSQL = xSQL & "$[" & memeCodEmpresa & "],"
            xSQL = xSQL & "$[" & memeCodAmbiente & "],"
            xSQL = xSQL & "%" & memeCodGrupoRisco & ","
            xSQL = xSQL & "%" & memeCodRisco & ","
            xSQL = xSQL & "$[" & memeCodEquipamento & "],"
            xSQL = xSQL & "%" & memeEStpEpiEpc & ","
            xSQL = xSQL & "$[" & memeESdscEpc & "],"
            xSQL = xSQL & "$[" & memeESeficaciaEpc & "],"
            xSQL = xSQL & "$[" & memeCodAgente & "],"
            xSQL = xSQL & "$[" & memeNroCA & "],"
            xSQL = xSQL & "$[" & memeESeficaciaEpi & "],"
            xSQL = xSQL & "%" & memeESReqEPIMedProtecao & ","
            xSQL = xSQL & "%" & memeESReqEPICodFuncionamento & ","
            xSQL = xSQL & "%" & memeESReqEPIPrazoValidade & ","
            xSQL = xSQL & "%" & memeESReqEPIPeriodoTroca & ","
            xSQL = xSQL & "%" & memeESReqEPIHigienizacao & ","
            xSQL = xSQL & "%" & memeESReqEPIManutencao & ","
            xSQL = xSQL & "%" & memeESReqEPIUsoIninterrupto & ","
            xSQL = xSQL & "$[" & memeESdscEpi1 & "],"
            xSQL = xSQL & "$[" & memeESdscEpi2 & "],"
            xSQL = xSQL & "$[" & memeESdscEpi3 & "],"
            xSQL = xSQL & "$[" & memeESdscEpi4 & "])"
        Else
            ' The five key columns appear only in the WHERE clause, so an update never moves a row
            ' to another key. Changing a key takes Exclui followed by an insert.
            xSQL = "UPDATE ESO_SAU_LOT_CARGO_RISCO_EPI SET "
            xSQL = xSQL & "emeEStpEpiEpc = %" & memeEStpEpiEpc & ","
            xSQL = xSQL & "emeESdscEpc =$[" & memeESdscEpc & "],"
            xSQL = xSQL & "emeESeficaciaEpc =$[" & memeESeficaciaEpc & "],"
            xSQL = xSQL & "emeCodAgente =$[" & memeCodAgente & "],"
            xSQL = xSQL & "emeNroCA =$[" & memeNroCA & "],"
            xSQL = xSQL & "emeESeficaciaEpi =$[" & memeESeficaciaEpi & "],"
            xSQL = xSQL & "emeESReqEPIMedProtecao = %" & memeESReqEPIMedProtecao & ","
            xSQL = xSQL & "emeESReqEPICodFuncionamento = %" & memeESReqEPICodFuncionamento & ","
            xSQL = xSQL & "emeESReqEPIPrazoValidade = %" & memeESReqEPIPrazoValidade & ","
            xSQL = xSQL & "emeESReqEPIPeriodoTroca = %" & memeESReqEPIPeriodoTroca & ","
            xSQL = xSQL & "emeESReqEPIHigienizacao = %" & memeESReqEPIHigienizacao & ","
            xSQL = xSQL & "emeESReqEPIManutencao = %" & memeESReqEPIManutencao & ","
            xSQL = xSQL & "emeESReqEPIUsoIninterrupto = %" & memeESReqEPIUsoIninterrupto & ","
            xSQL = xSQL & "emeESdscEpi1 =$[" & memeESdscEpi1 & "],"
            xSQL = xSQL & "emeESdscEpi2 =$[" & memeESdscEpi2 & "],"
            xSQL = xSQL & "emeESdscEpi3 =$[" & memeESdscEpi3 & "],"
            xSQL = xSQL & "emeESdscEpi4 =$[" & memeESdscEpi4 & "]"
            xSQL = xSQL & " WHERE "
            xSQL = xSQL & " emeCodEmpresa =$[" & memeCodEmpresa & "]"
            xSQL = xSQL & " AND emeCodAmbiente =$[" & memeCodAmbiente & "]"
            xSQL = xSQL & " AND emeCodGrupoRisco = %" & memeCodGrupoRisco
            xSQL = xSQL & " AND emeCodRisco = %" & memeCodRisco
            xSQL = xSQL & " AND emeCodEquipamento =$[" & memeCodEquipamento & "]"
        End If
        With oSQL
            If .CR_Traduz(xSQL, False) = True Then
                ' No affected-row count is checked. Retorno becomes 0 whenever Execute returns
                ' without raising.
                Call mCnx.Execute(.CR_SQLGerado)
            Else
                lResposta = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        ' mChaveExiste and mBuscaChave stay unchanged, so after an insert a further Salva still
        ' sees the key as absent until BuscaChave runs again.
        mRetorno = 0
SalvaFim:
        Exit Sub
SalvaErro:
        lResposta = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Salva", 0)
        ' When CR_ExibeErros returns 4, control goes back to SalvaStatement and the statement is
        ' rebuilt and re-executed. Any other answer ends with Retorno 2.
        If lResposta = 4 Then Resume SalvaStatement
        mRetorno = 2
        Resume SalvaFim
        Resume
    End Sub
    '
    Private Sub sMoveDados()
        On Error GoTo MoveDadosErro
        ' Called by MontaSet and LeProximo. These guards let the routine also handle being reached
        ' without a current row, setting Retorno 1.
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        If mDset.EOF = True Then
            mRetorno = 1
            Exit Sub
        End If
        ' Every column, key columns included, overwrites its field. After a listing, the key
        ' properties therefore describe the current row, and BuscaChave, Salva and Exclui act on
        ' that row. NULL text becomes an empty string and NULL numbers become 0.
        If IsDBNull(mDset("emeCodEmpresa").Value) = True Then
            memeCodEmpresa = ""
        Else
            memeCodEmpresa = mDset("emeCodEmpresa").Value
        End If
        '
        If IsDBNull(mDset("emeCodAmbiente").Value) = True Then
            memeCodAmbiente = ""
        Else
            memeCodAmbiente = mDset("emeCodAmbiente").Value
        End If
        '
        If IsDBNull(mDset("emeCodGrupoRisco").Value) = True Then
            memeCodGrupoRisco = 0
        Else
            ' The column value is converted to Short implicitly. A value outside -32768 to 32767
            ' raises an error, which the handler below turns into Retorno 2.
            memeCodGrupoRisco = mDset("emeCodGrupoRisco").Value
        End If
        '
        If IsDBNull(mDset("emeCodRisco").Value) = True Then
            memeCodRisco = 0
        Else
            memeCodRisco = mDset("emeCodRisco").Value
        End If
        '
        If IsDBNull(mDset("emeCodEquipamento").Value) = True Then
            memeCodEquipamento = ""
        Else
            memeCodEquipamento = mDset("emeCodEquipamento").Value
        End If
        If IsDBNull(mDset("emeEStpEpiEpc").Value) = True Then
            memeEStpEpiEpc = 0 ' 0=Epi e 1=Epc
        Else
            memeEStpEpiEpc = mDset("emeEStpEpiEpc").Value
        End If
        If IsDBNull(mDset("emeESdscEpc").Value) = True Then
            memeESdscEpc = ""
        Else
            memeESdscEpc = mDset("emeESdscEpc").Value
        End If
        If IsDBNull(mDset("emeESeficaciaEpc").Value) = True Then
            memeESeficaciaEpc = ""
        Else
            memeESeficaciaEpc = mDset("emeESeficaciaEpc").Value
        End If
        '
        If IsDBNull(mDset("emeCodAgente").Value) = True Then
            memeCodAgente = ""
        Else
            memeCodAgente = mDset("emeCodAgente").Value
        End If
        '
        If IsDBNull(mDset("emeNroCA").Value) = True Then
            memeNroCA = ""
        Else
            memeNroCA = mDset("emeNroCA").Value
        End If
        '
        If IsDBNull(mDset("emeESeficaciaEpi").Value) = True Then
            memeESeficaciaEpi = ""
        Else
            memeESeficaciaEpi = mDset("emeESeficaciaEpi").Value
        End If
        '
        If IsDBNull(mDset("emeESReqEPIMedProtecao").Value) = True Then
            memeESReqEPIMedProtecao = 0
        Else
            memeESReqEPIMedProtecao = mDset("emeESReqEPIMedProtecao").Value
        End If
        '
        If IsDBNull(mDset("emeESReqEPICodFuncionamento").Value) = True Then
            memeESReqEPICodFuncionamento = 0
        Else
            memeESReqEPICodFuncionamento = mDset("emeESReqEPICodFuncionamento").Value
        End If
        '
        If IsDBNull(mDset("emeESReqEPIPrazoValidade").Value) = True Then
            memeESReqEPIPrazoValidade = 0
        Else
            memeESReqEPIPrazoValidade = mDset("emeESReqEPIPrazoValidade").Value
        End If
        '
        If IsDBNull(mDset("emeESReqEPIPeriodoTroca").Value) = True Then
            memeESReqEPIPeriodoTroca = 0
        Else
            memeESReqEPIPeriodoTroca = mDset("emeESReqEPIPeriodoTroca").Value
        End If
        '
        If IsDBNull(mDset("emeESReqEPIHigienizacao").Value) = True Then
            memeESReqEPIHigienizacao = 0
        Else
            memeESReqEPIHigienizacao = mDset("emeESReqEPIHigienizacao").Value
        End If
        '
        If IsDBNull(mDset("emeESReqEPIManutencao").Value) = True Then
            memeESReqEPIManutencao = 0
        Else
            memeESReqEPIManutencao = mDset("emeESReqEPIManutencao").Value
        End If
        '
        If IsDBNull(mDset("emeESReqEPIUsoIninterrupto").Value) = True Then
            memeESReqEPIUsoIninterrupto = 0
        Else
            memeESReqEPIUsoIninterrupto = mDset("emeESReqEPIUsoIninterrupto").Value
        End If
        If IsDBNull(mDset("emeESdscEpi1").Value) = True Then
            memeESdscEpi1 = ""
        Else
            memeESdscEpi1 = mDset("emeESdscEpi1").Value
        End If
        If IsDBNull(mDset("emeESdscEpi2").Value) = True Then
            memeESdscEpi2 = ""
        Else
            memeESdscEpi2 = mDset("emeESdscEpi2").Value
        End If
        If IsDBNull(mDset("emeESdscEpi3").Value) = True Then
            memeESdscEpi3 = ""
        Else
            memeESdscEpi3 = mDset("emeESdscEpi3").Value
        End If
        If IsDBNull(mDset("emeESdscEpi4").Value) = True Then
            memeESdscEpi4 = ""
        Else
            memeESdscEpi4 = mDset("emeESdscEpi4").Value
        End If
        '
        mRetorno = 0
        '
        Exit Sub
MoveDadosErro:
        ' An error stops the copy partway. Fields already assigned hold the new row, while the
        ' rest keep their previous values.
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MoveDados", 0)
        mRetorno = 2
    End Sub
    '
    Public Sub Exclui()
        Dim xSQL As String
        On Error GoTo ExcluiErro
        ' Deletes by the full five-part key without requiring BuscaChave first. Deleting a key
        ' that does not exist still ends with Retorno 0, and a missing connection raises inside
        ' Execute and ends with Retorno 2.
        xSQL = "DELETE FROM ESO_SAU_LOT_CARGO_RISCO_EPI"
        xSQL = xSQL & " WHERE "
        xSQL = xSQL & " emeCodEmpresa =$[" & memeCodEmpresa & "]"
        xSQL = xSQL & " AND emeCodAmbiente =$[" & memeCodAmbiente & "]"
        xSQL = xSQL & " AND emeCodGrupoRisco = %" & memeCodGrupoRisco
        xSQL = xSQL & " AND emeCodRisco = %" & memeCodRisco
        xSQL = xSQL & " AND emeCodEquipamento =$[" & memeCodEquipamento & "]"
        With oSQL
            If .CR_Traduz(xSQL, False) = True Then
                Call mCnx.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        mRetorno = 0
        Exit Sub
ExcluiErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Exclui", 0)
        mRetorno = 2
    End Sub
    '
    Public Sub LeProximo()
        ' Errors here are ignored rather than reported, so a failing MoveNext falls through to the
        ' EOF check. sMoveDados keeps its own handler.
        On Error Resume Next
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        mDset.MoveNext()
        ' Reaching the end sets Retorno 1 and leaves the fields holding the last row. Callers
        ' detect the end of a MontaSet listing this way.
        If mDset.EOF = True Then
            mRetorno = 1
            Exit Sub
        End If
        Call sMoveDados()
    End Sub
    '
    Private Sub Class_Initialize_VB6()
    End Sub
    '
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        ' Only the recordset this class opened is closed. The connection reference is dropped
        ' without closing it, so the connection stays open for whoever supplied it.
        If Not mDset Is Nothing AndAlso mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
        mDset = Nothing
        mCnx = Nothing
    End Sub
    '
    Public Sub New()
        MyBase.New()
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        ' -1 marks the database class as unset. Short fields start at 0, so the group and risk
        ' filters in MontaSet are off and mTotalSet is False until BDConexao is set.
        mTipoBanco = -1
        memeCodEmpresa = ""
        memeCodAmbiente = ""
        memeCodEquipamento = ""
        memeNroCA = ""
        memeESeficaciaEpi = ""
        memeESdscEpc = ""
        memeESeficaciaEpc = ""
        memeCodAgente = ""
        memeESdscEpi1 = ""
        memeESdscEpi2 = ""
        memeESdscEpi3 = ""
        memeESdscEpi4 = ""
        '
        Call Class_Initialize_VB6()
    End Sub
    '
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Disposal closes the recordset through Class_Terminate_VB6. The disposing argument is not
        ' read there.
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
