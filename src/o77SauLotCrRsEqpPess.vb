' Maps one row of SAU_LOT_CARGO_RISCO_EQUIP_PESS onto properties and reads, inserts, updates and
' deletes that row through an ADO connection. A row links a piece of equipment to a person under a
' company, branch, lotação, cargo, risk group, risk and registration date. Callers first set
' BDConexao and BDClasse and fill the key properties. To read, they call MontaSet and then
' LeProximo to walk rows joined with EMPRESA_DESCRITOR and EQUIPAMENTO. To write, they call
' BuscaChave before Salva so Salva can choose between insert and update. Statements are built as
' text with $[ ], % and @ markers and run only when oSQL.CR_Traduz returns True. Retorno reports 0
' for success, 1 for no row and 2 for failure, and errors are reported through oErr rather than
' raised to the caller.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VB6Methods


''' <summary>
''' Disposing clears this object's references to its recordset and connection; it does not close
''' either of them.
''' </summary>
Friend Class o77SauLotCrRsEqpPess
    Implements IDisposable



    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'Propriedades Ligadas as colunas do banco de dados (Tabela: SAU_LOT_CARGO_RISCO_EQUIP_PESS)
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'sreCodEmpresa(Ccc): Código da Empresa
    '                   (NOT NULL)
    'sreNroFilial(Fxx): Numero da Filial
    '                    (NOT NULL)
    'sreCodLotacao: Codigo da Lotação
    '              (NOT NULL)
    'sreCodCargo(Ccc): Código do Cargo
    '                 (NOT NULL)
    'sreCodGrupoRisco: Código do Grupo de Risco
    '             (FK_1:SAU_LOT_CARGO_RISCO_PESS)
    'sreCodRisco: Código do Risco
    '             (FK_1:SAU_LOT_CARGO_RISCO_PESS)
    'sreDataRegistro(Dat): Data de Registro
    '                   (NOT NULL)
    'sreCodPessoa(Inx): Código da pessoa
    '                  (NOT NULL)
    'sreCodEquipamento(Ccc): codigo do equipamento
    '                       (NOT NULL)
    'sreNroCaEpi(Ccc): Numero do CA para o EPI
    '                 (ALLOW ZERO LENGTH)
    'sreESReqEPIMedProtecao(Inx): equipamento serve como medida de protecao
    'sreESReqEPICodFuncionamento(Inx): codigo de funcionamento (CA)
    'sreESReqEPIPrazoValidade(Inx): prazo de validade (dias)
    'sreESReqEPIPeriodoTroca(Inx): periodo de troca preconizado (dias)
    'sreESReqEPIHigienizacao(Inx): higienizacao do equipamento
    'sreESEficaciaEpiEpc: eficacia equipamento
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Dim msreCodEmpresa As String
    ''' <summary>
    ''' Key and data members below are filled by the property setters or by sMoveDados. They are
    ''' read by every SQL builder, so the key members must be set before any query method is called.
    ''' </summary>
    Dim msreNroFilial As Short
    Dim msreCodLotacao As String
    Dim msreCodCargo As String
    Dim msreCodGrupoRisco As Short
    Dim msreCodRisco As Short
    ''' <summary>
    ''' Held as Object because sMoveDados stores either the column's date value or an empty string
    ''' when the column is null. Salva checks for that blank value to write NULL.
    ''' </summary>
    Dim msreDataRegistro As Object
    ''' <summary>
    ''' Short, like the other numeric key members, so a value read from the database that exceeds
    ''' the Short range fails in sMoveDados and sets Retorno to 2.
    ''' </summary>
    Dim msreCodPessoa As Short
    Dim msreCodEquipamento As String
    Dim msreNroCaEpi As String
    Dim msreESReqEPIMedProtecao As Short
    Dim msreESReqEPICodFuncionamento As Short
    Dim msreESReqEPIPrazoValidade As Short
    Dim msreESReqEPIPeriodoTroca As Short
    Dim msreESReqEPIHigienizacao As Short
    Dim msreESEficaciaEpiEpc As Short

    ''' <summary>
    ''' These equipment columns come only from the EQUIPAMENTO join in MontaSet. Salva and Exclui
    ''' never write them back, so setting them changes nothing in the database.
    ''' </summary>
    Dim meqiDenominacao As String
    Dim meqiTipoEquipamento As String
    Dim msreESReqEPIManutencao As Short
    Dim msreESReqEPIUsoIninterrupto As Short
    Dim meqiDescrEquipamento1 As String
    Dim meqiDescrEquipamento2 As String
    Dim meqiDescrEquipamento3 As String
    Dim meqiDescrEquipamento4 As String
    Const ctObj As String = "o77SauLotCrRsEqpPess"


    ''' <summary>
    ''' Set by BuscaChave: True when a row with the full key exists. Salva uses it to choose between
    ''' insert and update.
    ''' </summary>
    Dim mChaveExiste As Boolean
    ''' <summary>
    ''' True only after BuscaChave ran its query to the end without error. Salva refuses to run
    ''' while it is False, and Salva itself never resets either flag.
    ''' </summary>
    Dim mBuscaChave As Boolean
    ''' <summary>
    ''' Supplied by the caller through BDConexao and used by every query method.
    ''' </summary>
    Dim mCnx As ADODB.Connection
    ''' <summary>
    ''' Holds the open result of MontaSet. LeProximo advances it, and sMoveDados copies the current
    ''' row into the members.
    ''' </summary>
    Dim mDSet As ADODB.Recordset
    ''' <summary>
    ''' Result code read through Retorno: 0 means success, 1 means no row or end of rows, 2 means
    ''' error.
    ''' </summary>
    Dim mRetorno As Short
    ''' <summary>
    ''' When True, MontaSet returns every equipment row for the key ordered by code. When False, it
    ''' filters on CodEquipamento and returns at most that equipment's rows.
    ''' </summary>
    Dim mTotalSet As Boolean
    Dim mOrdemSet As Short
    ''' <summary>
    ''' Starts at -1, meaning the database type is not set. MontaSet, BuscaChave and BuscaChavePrinc
    ''' refuse to run until BDClasse sets another value.
    ''' </summary>
    Dim mTipoBanco As Short

    Public Property DescrEquipamento1() As String
        Get
            DescrEquipamento1 = meqiDescrEquipamento1
        End Get
        Set(ByVal Value As String)
            meqiDescrEquipamento1 = Value
        End Set
    End Property

    Public Property DescrEquipamento2() As String
        Get
            DescrEquipamento2 = meqiDescrEquipamento2
        End Get
        Set(ByVal Value As String)
            meqiDescrEquipamento2 = Value
        End Set
    End Property

    Public Property DescrEquipamento3() As String
        Get
            DescrEquipamento3 = meqiDescrEquipamento3
        End Get
        Set(ByVal Value As String)
            meqiDescrEquipamento3 = Value
        End Set
    End Property

    Public Property DescrEquipamento4() As String
        Get
            DescrEquipamento4 = meqiDescrEquipamento4
        End Get
        Set(ByVal Value As String)
            meqiDescrEquipamento4 = Value
        End Set
    End Property

    Public Property ESReqEPIUsoIninterrupto() As Short
        Get
            ESReqEPIUsoIninterrupto = msreESReqEPIUsoIninterrupto
        End Get
        Set(ByVal Value As Short)
            msreESReqEPIUsoIninterrupto = Value
        End Set
    End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = msreCodEmpresa
        End Get
        Set(ByVal Value As String)
            msreCodEmpresa = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = msreNroFilial
        End Get
        Set(ByVal Value As Short)
            msreNroFilial = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = msreCodLotacao
        End Get
        Set(ByVal Value As String)
            msreCodLotacao = Value
        End Set
    End Property

    Public Property CodCargo() As String
        Get
            CodCargo = msreCodCargo
        End Get
        Set(ByVal Value As String)
            msreCodCargo = Value
        End Set
    End Property

    Public Property CodGrupoRisco() As Short
        Get
            CodGrupoRisco = msreCodGrupoRisco
        End Get
        Set(ByVal Value As Short)
            msreCodGrupoRisco = Value
        End Set
    End Property

    Public Property CodRisco() As Short
        Get
            CodRisco = msreCodRisco
        End Get
        Set(ByVal Value As Short)
            msreCodRisco = Value
        End Set
    End Property

    ''' <summary>
    ''' Accepts either a date or an empty string. Salva writes an empty or blank value as NULL on
    ''' insert.
    ''' </summary>
    Public Property DataRegistro() As Object
        Get
            DataRegistro = msreDataRegistro
        End Get
        Set(ByVal Value As Object)
            msreDataRegistro = Value
        End Set
    End Property

    Public Property CodPessoa() As Short
        Get
            CodPessoa = msreCodPessoa
        End Get
        Set(ByVal Value As Short)
            msreCodPessoa = Value
        End Set
    End Property

    Public Property CodEquipamento() As String
        Get
            CodEquipamento = msreCodEquipamento
        End Get
        Set(ByVal Value As String)
            msreCodEquipamento = Value
        End Set
    End Property

    Public Property NroCaEpi() As String
        Get
            NroCaEpi = msreNroCaEpi
        End Get
        Set(ByVal Value As String)
            msreNroCaEpi = Value
        End Set
    End Property

    Public Property ESReqEPIMedProtecao() As Short
        Get
            ESReqEPIMedProtecao = msreESReqEPIMedProtecao
        End Get
        Set(ByVal Value As Short)
            msreESReqEPIMedProtecao = Value
        End Set
    End Property

    Public Property ESReqEPICodFuncionamento() As Short
        Get
            ESReqEPICodFuncionamento = msreESReqEPICodFuncionamento
        End Get
        Set(ByVal Value As Short)
            msreESReqEPICodFuncionamento = Value
        End Set
    End Property

    Public Property ESReqEPIPrazoValidade() As Short
        Get
            ESReqEPIPrazoValidade = msreESReqEPIPrazoValidade
        End Get
        Set(ByVal Value As Short)
            msreESReqEPIPrazoValidade = Value
        End Set
    End Property

    Public Property ESReqEPIPeriodoTroca() As Short
        Get
            ESReqEPIPeriodoTroca = msreESReqEPIPeriodoTroca
        End Get
        Set(ByVal Value As Short)
            msreESReqEPIPeriodoTroca = Value
        End Set
    End Property

    Public Property ESReqEPIHigienizacao() As Short
        Get
            ESReqEPIHigienizacao = msreESReqEPIHigienizacao
        End Get
        Set(ByVal Value As Short)
            msreESReqEPIHigienizacao = Value
        End Set
    End Property

    Public Property ESReqEPIManutencao() As Short
        Get
            ESReqEPIManutencao = msreESReqEPIManutencao
        End Get
        Set(ByVal Value As Short)
            msreESReqEPIManutencao = Value
        End Set
    End Property

    Public Property ESEficaciaEpiEpc() As Short
        Get
            ESEficaciaEpiEpc = msreESEficaciaEpiEpc
        End Get
        Set(ByVal Value As Short)
            msreESEficaciaEpiEpc = Value
        End Set
    End Property

    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' Assigning the connection also switches mTotalSet on. A caller that wants one
            ' equipment's row from MontaSet must set TotalSet to False after setting BDConexao,
            ' not before, or the setting is overwritten.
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

    ''' <summary>
    ''' Stores the database type code. BuscaChavePrinc passes it to oLib.CR_FormatData for the date
    ''' literal, and any value other than -1 lets the query methods run.
    ''' </summary>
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
    ''' Opens the recordset for the current key and loads its first row into the members. Retorno
    ''' ends as 0 when a row was loaded, 1 when none matched and 2 on a missing connection, a
    ''' missing BDClasse, a rejected SQL text or a runtime error.
    ''' </summary>
    Public Sub MontaSet()

        On Error GoTo TrataErro
        Dim ssql As String = ""

        ' Both guards leave mDSet as it was, so a later LeProximo would still walk any earlier
        ' result.
        If mCnx Is Nothing Then
            oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mTipoBanco = -1 Then
            oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' Closes the previous result before replacing it, so repeated calls do not leave an open
        ' recordset behind.
        If Not mDSet Is Nothing Then
            If mDSet.State = ADODB.ObjectStateEnum.adStateOpen Then mDSet.Close()
        End If
        'UPGRADE_NOTE: Object mDSet may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.10.0/DFCTobject/cnxup1_2?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mDSet = Nothing
        mDSet = New ADODB.Recordset

        ' The three tables are joined on equipment code and on the company descriptor. A person
        ' row whose equipment or company descriptor has no match is therefore not returned.
        ssql = "SELECT * FROM SAU_LOT_CARGO_RISCO_EQUIP_PESS,EMPRESA_DESCRITOR,EQUIPAMENTO"
        ssql = ssql & " WHERE "
        ssql = ssql & " sreCodEmpresa =$[" & msreCodEmpresa & "]"
        ssql = ssql & " AND sreCodEquipamento =eqiCodEquipamento"
        ssql = ssql & " AND sreCodEmpresa =dcrCodEmpresa"
        ssql = ssql & " AND eqiCodEmpresa =dcrCodEmpEquip"
        ssql = ssql & " AND sreCodPessoa = %" & msreCodPessoa
        ssql = ssql & " AND sreNroFilial = %" & msreNroFilial
        ssql = ssql & " AND sreCodLotacao =$[" & msreCodLotacao & "]"
        ssql = ssql & " AND sreCodCargo =$[" & msreCodCargo & "]"
        ssql = ssql & " AND sreDataRegistro = @" & msreDataRegistro
        ssql = ssql & " AND sreCodGrupoRisco = %" & msreCodGrupoRisco
        ssql = ssql & " AND sreCodRisco = %" & msreCodRisco
        ' Example: with BDConexao just set and TotalSet left alone, mTotalSet is True. In that
        ' case the equipment filter is skipped and all equipment for the person, lotação, cargo,
        ' risk and date comes back sorted by sreCodEquipamento.
        If Not mTotalSet Then
            ' Single quotes in the code are doubled here, unlike the $[ ] marker used for the
            ' other text keys.
            ssql = ssql & " AND sreCodEquipamento ='" & Replace(msreCodEquipamento, "'", "''") & "'"
        Else
            ssql = ssql & " ORDER BY sreCodEquipamento"
        End If

        With oSQL
            ' Only the text CR_Traduz produces, exposed as CR_SQLGerado, is executed. When it
            ' returns False, its message and generated text are shown, and Retorno becomes 2.
            If .CR_Traduz(ssql, False) Then
                mDSet = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If

        End With


        ' Retorno is not reset before this point, so it becomes 0 only through sMoveDados loading
        ' the first row.
        If mDSet.EOF Then
            mRetorno = 1
        Else
            sMoveDados()
        End If

        Exit Sub
TrataErro:

        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Checks whether a row with the full nine-column key already exists and records the answer for
    ''' Salva. It returns True only when the row exists. On any failure it returns False and leaves
    ''' mBuscaChave False, which makes a following Salva stop with error 1024.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        On Error GoTo TrataErro
        Dim ssql As String = ""
        ' Cleared up front so that any early exit leaves Salva blocked until a successful search.
        mBuscaChave = False
        BuscaChave = False

        If mCnx Is Nothing Then
            oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        ssql = "SELECT * FROM SAU_LOT_CARGO_RISCO_EQUIP_PESS"
        ssql = ssql & " WHERE "
        ssql = ssql & " sreCodEmpresa =$[" & msreCodEmpresa & "]"
        ssql = ssql & " AND sreNroFilial = %" & msreNroFilial
        ssql = ssql & " AND sreCodLotacao =$[" & msreCodLotacao & "]"
        ssql = ssql & " AND sreCodCargo =$[" & msreCodCargo & "]"
        ssql = ssql & " AND sreCodGrupoRisco = %" & msreCodGrupoRisco
        ssql = ssql & " AND sreCodRisco = %" & msreCodRisco
        ssql = ssql & " AND sreDataRegistro = @" & msreDataRegistro
        ssql = ssql & " AND sreCodPessoa = %" & msreCodPessoa
        ' Unlike MontaSet, the equipment code is always part of the key here, whatever TotalSet
        ' says.
        ssql = ssql & " AND sreCodEquipamento =$[" & msreCodEquipamento & "]"

        Dim rs As ADODB.Recordset
        With oSQL
            If .CR_Traduz(ssql, False) Then
                rs = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                ' Jumping to the cleanup with rs never assigned is harmless because the Nothing
                ' check skips Close.
                GoTo LimpaRecordSet
            End If

        End With


        If rs.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        ' Reached only after the query ran, whether or not a row was found. This is what allows
        ' Salva to proceed.
        mBuscaChave = True

' Shared exit for success, rejected SQL and runtime errors; the error handler resumes here so the
' recordset is always closed.
LimpaRecordSet:
        If Not rs Is Nothing Then
            rs.Close()
        End If
        'UPGRADE_NOTE: Object rs may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.10.0/DFCTobject/cnxup1_2?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        rs = Nothing
        Exit Function
TrataErro:

        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume LimpaRecordSet


    End Function

    ''' <summary>
    ''' Writes the current members as an insert or an update, depending on pModo and on the last
    ''' BuscaChave result. Retorno is 0 after the statement runs and 2 when the search was not done,
    ''' the mode conflicts with the key's existence, the SQL is rejected or an error occurs.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        'pModo = 1 => inclusão
        'pModo = 2 => alteração

        On Error GoTo TrataErro
        Dim ssql As String = ""

        If Not mBuscaChave Then
            oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If

        Dim tModo As Short

        ' Example: BuscaChave found no row and pModo is 1, so the code inserts. BuscaChave found
        ' no row and pModo is 2, so error 45 is shown. The row exists and pModo is 1, so error 15
        ' is shown. The row exists and pModo is anything but 1, so the code updates.
        If Not mChaveExiste Then
            If pModo = 1 Then 'Inclusão
                tModo = 1
            Else
                oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo <> 1 Then 'Alteração
                tModo = 0
            Else
                oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End If

' Target of Resume from the error handler, so a retry rebuilds the statement from the current
' members.
MontaSql:
        If tModo = 1 Then
            'Monta Insert

            ssql = "INSERT INTO SAU_LOT_CARGO_RISCO_EQUIP_PESS("
            ssql = ssql & "sreCodEmpresa,"
            ssql = ssql & "sreNroFilial,"
            ssql = ssql & "sreCodLotacao,"
            ssql = ssql & "sreCodCargo,"
            ssql = ssql & "sreCodGrupoRisco,"
            ssql = ssql & "sreCodRisco,"
            ssql = ssql & "sreDataRegistro,"
            ssql = ssql & "sreCodPessoa,"
            ssql = ssql & "sreCodEquipamento,"
            ssql = ssql & "sreNroCaEpi,"
            ssql = ssql & "sreESReqEPIMedProtecao,"
            ssql = ssql & "sreESReqEPICodFuncionamento,"
            ssql = ssql & "sreESReqEPIPrazoValidade,"
            ssql = ssql & "sreESReqEPIPeriodoTroca,"
            ssql = ssql & "sreESReqEPIHigienizacao,"
            ssql = ssql & "sreESEficaciaEpiEpc, sreESReqEPIManutencao,sreESReqEPIUsoIninterrupto)"
            ssql = ssql & " VALUES ("
            ssql = ssql & "$[" & msreCodEmpresa & "],"
            ssql = ssql & "%" & msreNroFilial & ","
            ssql = ssql & "$[" & msreCodLotacao & "],"
            ssql = ssql & "$[" & msreCodCargo & "],"
            ssql = ssql & "%" & msreCodGrupoRisco & ","
            ssql = ssql & "%" & msreCodRisco & ","
            ' Blank dates become NULL in the insert. The WHERE clauses in BuscaChave, the update
            ' and Exclui always append the @ marker, even when the date is blank.
            If Trim(msreDataRegistro) = "" Then
                ssql = ssql & "NULL,"
            Else
                ssql = ssql & "@" & msreDataRegistro & ","
            End If
            ssql = ssql & "%" & msreCodPessoa & ","
            ssql = ssql & "$[" & msreCodEquipamento & "],"
            ssql = ssql & "$[" & msreNroCaEpi & "],"
            ssql = ssql & "%" & msreESReqEPIMedProtecao & ","
            ssql = ssql & "%" & msreESReqEPICodFuncionamento & ","
            ssql = ssql & "%" & msreESReqEPIPrazoValidade & ","
            ssql = ssql & "%" & msreESReqEPIPeriodoTroca & ","
            ssql = ssql & "%" & msreESReqEPIHigienizacao & ","
            ssql = ssql & "%" & msreESEficaciaEpiEpc & ","
            ssql = ssql & "%" & msreESReqEPIManutencao & ","
            ssql = ssql & "%" & msreESReqEPIUsoIninterrupto & ")"
        Else
            'Monta Update
            ssql = "UPDATE SAU_LOT_CARGO_RISCO_EQUIP_PESS SET "
            ' Only the non-key columns are changed. The nine key columns are used solely in the
            ' WHERE clause to pick the row.
            ssql = ssql & "sreNroCaEpi =$[" & msreNroCaEpi & "],"
            ssql = ssql & "sreESReqEPIMedProtecao = %" & msreESReqEPIMedProtecao & ","
            ssql = ssql & "sreESReqEPICodFuncionamento = %" & msreESReqEPICodFuncionamento & ","
            ssql = ssql & "sreESReqEPIPrazoValidade = %" & msreESReqEPIPrazoValidade & ","
            ssql = ssql & "sreESReqEPIPeriodoTroca = %" & msreESReqEPIPeriodoTroca & ","
            ssql = ssql & "sreESReqEPIHigienizacao = %" & msreESReqEPIHigienizacao & ","
            ssql = ssql & "sreESEficaciaEpiEpc = %" & msreESEficaciaEpiEpc & ","
            ssql = ssql & "sreESReqEPIManutencao = %" & msreESReqEPIManutencao & ","
            ssql = ssql & "sreESReqEPIUsoIninterrupto = %" & msreESReqEPIUsoIninterrupto
            ssql = ssql & " WHERE "
            ssql = ssql & " sreCodEmpresa =$[" & msreCodEmpresa & "]"
            ssql = ssql & " AND sreNroFilial = %" & msreNroFilial
            ssql = ssql & " AND sreCodLotacao =$[" & msreCodLotacao & "]"
            ssql = ssql & " AND sreCodCargo =$[" & msreCodCargo & "]"
            ssql = ssql & " AND sreCodGrupoRisco = %" & msreCodGrupoRisco
            ssql = ssql & " AND sreCodRisco = %" & msreCodRisco
            ssql = ssql & " AND sreDataRegistro = @" & msreDataRegistro
            ssql = ssql & " AND sreCodPessoa = %" & msreCodPessoa
            ssql = ssql & " AND sreCodEquipamento =$[" & msreCodEquipamento & "]"

        End If

        With oSQL
            If .CR_Traduz(ssql, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If

        End With

        mRetorno = 0

SaiProc:

        Exit Sub
TrataErro:

        ' When CR_ExibeErros returns 4, the statement is rebuilt and executed again. Any other
        ' answer sets Retorno to 2 and leaves through SaiProc.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume MontaSql 'Continua execução
        End If
        mRetorno = 2
        Resume SaiProc


    End Sub


    ''' <summary>
    ''' Copies the current row of mDSet into every member. Database nulls become "" for text, 0 for
    ''' numbers and "" for the date. It sets Retorno to 0 when a row was copied and to 1 when there
    ''' is no recordset or it is at EOF.
    ''' </summary>
    Private Sub sMoveDados()


        On Error GoTo TrataErro

        If mDSet Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        If mDSet.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        ' Members are filled in order, so a conversion error partway through leaves earlier
        ' members updated and later ones unchanged, with Retorno set to 2.
        If IsDBNull(mDSet.Fields("sreCodEmpresa").Value) Then
            msreCodEmpresa = ""
        Else
            msreCodEmpresa = mDSet.Fields("sreCodEmpresa").Value
        End If
        If IsDBNull(mDSet.Fields("sreNroFilial").Value) Then
            msreNroFilial = 0
        Else
            msreNroFilial = mDSet.Fields("sreNroFilial").Value
        End If

        If IsDBNull(mDSet.Fields("sreCodLotacao").Value) Then
            msreCodLotacao = ""
        Else
            msreCodLotacao = mDSet.Fields("sreCodLotacao").Value
        End If

        If IsDBNull(mDSet.Fields("sreCodCargo").Value) Then
            msreCodCargo = ""
        Else
            msreCodCargo = mDSet.Fields("sreCodCargo").Value
        End If

        If IsDBNull(mDSet.Fields("sreCodGrupoRisco").Value) Then
            msreCodGrupoRisco = 0
        Else
            msreCodGrupoRisco = mDSet.Fields("sreCodGrupoRisco").Value
        End If

        If IsDBNull(mDSet.Fields("sreCodRisco").Value) Then
            msreCodRisco = 0
        Else
            msreCodRisco = mDSet.Fields("sreCodRisco").Value
        End If

        If IsDBNull(mDSet.Fields("sreDataRegistro").Value) Then
            msreDataRegistro = ""
        Else
            msreDataRegistro = mDSet.Fields("sreDataRegistro").Value
        End If

        If IsDBNull(mDSet.Fields("sreCodPessoa").Value) Then
            msreCodPessoa = 0
        Else
            msreCodPessoa = mDSet.Fields("sreCodPessoa").Value
        End If

        If IsDBNull(mDSet.Fields("sreCodEquipamento").Value) Then
            msreCodEquipamento = ""
        Else
            msreCodEquipamento = mDSet.Fields("sreCodEquipamento").Value
        End If

        If IsDBNull(mDSet.Fields("sreNroCaEpi").Value) Then
            msreNroCaEpi = ""
        Else
            msreNroCaEpi = mDSet.Fields("sreNroCaEpi").Value
        End If
        If IsDBNull(mDSet.Fields("sreESReqEPIMedProtecao").Value) Then
            msreESReqEPIMedProtecao = 0
        Else
            msreESReqEPIMedProtecao = mDSet.Fields("sreESReqEPIMedProtecao").Value
        End If
        If IsDBNull(mDSet.Fields("sreESReqEPICodFuncionamento").Value) Then
            msreESReqEPICodFuncionamento = 0
        Else
            msreESReqEPICodFuncionamento = mDSet.Fields("sreESReqEPICodFuncionamento").Value
        End If

        If IsDBNull(mDSet.Fields("sreESReqEPIPrazoValidade").Value) Then
            msreESReqEPIPrazoValidade = 0
        Else
            msreESReqEPIPrazoValidade = mDSet.Fields("sreESReqEPIPrazoValidade").Value
        End If
        If IsDBNull(mDSet.Fields("sreESReqEPIPeriodoTroca").Value) Then
            msreESReqEPIPeriodoTroca = 0
        Else
            msreESReqEPIPeriodoTroca = mDSet.Fields("sreESReqEPIPeriodoTroca").Value
        End If
        If IsDBNull(mDSet.Fields("sreESReqEPIHigienizacao").Value) Then
            msreESReqEPIHigienizacao = 0
        Else
            msreESReqEPIHigienizacao = mDSet.Fields("sreESReqEPIHigienizacao").Value
        End If
        If IsDBNull(mDSet.Fields("sreESEficaciaEpiEpc").Value) Then
            msreESEficaciaEpiEpc = 0
        Else
            msreESEficaciaEpiEpc = mDSet.Fields("sreESEficaciaEpiEpc").Value
        End If

        ' The eqi columns exist only in the joined result of MontaSet, so this routine cannot read
        ' a recordset queried from SAU_LOT_CARGO_RISCO_EQUIP_PESS alone.
        If IsDBNull(mDSet.Fields("eqiDenominacao").Value) Then
            meqiDenominacao = ""
        Else
            meqiDenominacao = mDSet.Fields("eqiDenominacao").Value
        End If

        If IsDBNull(mDSet.Fields("eqiTipoEquipamento").Value) Then
            meqiTipoEquipamento = ""
        Else
            meqiTipoEquipamento = mDSet.Fields("eqiTipoEquipamento").Value
        End If

        If IsDBNull(mDSet.Fields("sreESReqEPIManutencao").Value) Then
            msreESReqEPIManutencao = 0
        Else
            msreESReqEPIManutencao = mDSet.Fields("sreESReqEPIManutencao").Value
        End If

        If IsDBNull(mDSet.Fields("sreESReqEPIUsoIninterrupto").Value) Then
            msreESReqEPIUsoIninterrupto = 0
        Else
            msreESReqEPIUsoIninterrupto = mDSet.Fields("sreESReqEPIUsoIninterrupto").Value
        End If

        If IsDBNull(mDSet.Fields("eqiDescrEquipamento1").Value) Then
            meqiDescrEquipamento1 = ""
        Else
            meqiDescrEquipamento1 = mDSet.Fields("eqiDescrEquipamento1").Value
        End If
        If IsDBNull(mDSet.Fields("eqiDescrEquipamento2").Value) Then
            meqiDescrEquipamento2 = ""
        Else
            meqiDescrEquipamento2 = mDSet.Fields("eqiDescrEquipamento2").Value
        End If
        If IsDBNull(mDSet.Fields("eqiDescrEquipamento3").Value) Then
            meqiDescrEquipamento3 = ""
        Else
            meqiDescrEquipamento3 = mDSet.Fields("eqiDescrEquipamento3").Value
        End If
        If IsDBNull(mDSet.Fields("eqiDescrEquipamento4").Value) Then
            meqiDescrEquipamento4 = ""
        Else
            meqiDescrEquipamento4 = mDSet.Fields("eqiDescrEquipamento4").Value
        End If

        mRetorno = 0
        Exit Sub
TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Read-only because the value comes only from the EQUIPAMENTO join loaded by sMoveDados.
    ''' </summary>
    Public ReadOnly Property TipoEquipamento() As String
        Get
            TipoEquipamento = meqiTipoEquipamento
        End Get
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = meqiDenominacao
        End Get
        Set(ByVal Value As String)
            meqiDenominacao = Value
        End Set
    End Property

    ''' <summary>
    ''' Deletes the row matching all nine key members. It needs no prior BuscaChave and no check for
    ''' an existing row, and Retorno becomes 0 once the statement runs, even when no row matched.
    ''' </summary>
    Public Sub Exclui()

        On Error GoTo TrataErro
        Dim ssql As String = ""

        ssql = "DELETE FROM SAU_LOT_CARGO_RISCO_EQUIP_PESS"
        ssql = ssql & " WHERE "
        ssql = ssql & " sreCodEmpresa =$[" & msreCodEmpresa & "]"
        ssql = ssql & " AND sreNroFilial = %" & msreNroFilial
        ssql = ssql & " AND sreCodLotacao =$[" & msreCodLotacao & "]"
        ssql = ssql & " AND sreCodCargo =$[" & msreCodCargo & "]"
        ssql = ssql & " AND sreCodGrupoRisco = %" & msreCodGrupoRisco
        ssql = ssql & " AND sreCodRisco = %" & msreCodRisco
        ssql = ssql & " AND sreDataRegistro = @" & msreDataRegistro
        ssql = ssql & " AND sreCodPessoa = %" & msreCodPessoa
        ssql = ssql & " AND sreCodEquipamento =$[" & msreCodEquipamento & "]"
        With oSQL
            If .CR_Traduz(ssql, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If

        End With


        mRetorno = 0
        Exit Sub
TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Advances the MontaSet result and loads the next row. Callers loop while Retorno is 0 and
    ''' stop at 1.
    ''' </summary>
    Public Sub LeProximo()

        ' Errors raised by MoveNext are ignored. With Resume Next, Retorno then depends only on
        ' the EOF test that follows.
        On Error Resume Next

        If mDSet Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        mDSet.MoveNext()

        If mDSet.EOF Then
            mRetorno = 1
        Else
            sMoveDados()
        End If

    End Sub

    ''' <summary>
    ''' Left empty; the constructor calls it after setting the defaults.
    ''' </summary>
    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Drops the references only. Closing the recordset or the caller's connection is left to
    ''' whoever owns them.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        'UPGRADE_NOTE: Object mDSet may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.10.0/DFCTobject/cnxup1_2?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mDSet = Nothing
        'UPGRADE_NOTE: Object mCnx may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.10.0/DFCTobject/cnxup1_2?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mCnx = Nothing

    End Sub

    ''' <summary>
    ''' Checks whether the parent row exists in SAU_LOT_CARGO_RISCO_PESS, the table the header names
    ''' as FK_1. It uses the same key minus the equipment code and returns True when a row exists.
    ''' </summary>
    Public Function BuscaChavePrinc() As Boolean

        Dim ssql As String = ""
        ' Without a database type it shows a message and returns the default False without
        ' querying.
        If mTipoBanco = -1 Then
            MsgBox6("oSauMpRsEqp:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
        Else
            On Error GoTo trata_erro

            ' This query bypasses oSQL.CR_Traduz. It writes literals directly, doubling quotes in
            ' text keys and formatting the date with oLib.CR_FormatData for the type set in
            ' BDClasse.
            ssql = "SELECT * FROM SAU_LOT_CARGO_RISCO_PESS"
            ssql = ssql & " WHERE "
            ssql = ssql & " slrCodEmpresa ='" & Replace(msreCodEmpresa, "'", "''") & "'"
            ssql = ssql & " AND slrNroFilial = " & msreNroFilial
            ssql = ssql & " AND slrCodLotacao ='" & Replace(msreCodLotacao, "'", "''") & "'"
            ssql = ssql & " AND slrCodCargo = '" & Replace(msreCodCargo, "'", "''") & "'"
            ssql = ssql & " AND slrCodGrupoRisco = " & msreCodGrupoRisco
            ssql = ssql & " AND slrCodRisco = " & msreCodRisco
            ssql = ssql & " AND slrDataRegistro = " & oLib.CR_FormatData(msreDataRegistro, mTipoBanco)
            ssql = ssql & " AND slrCodPessoa =" & msreCodPessoa
            Dim rs As ADODB.Recordset
            rs = mCnx.Execute(ssql, , 0)

            If rs.EOF Then
                BuscaChavePrinc = False
            Else
                BuscaChavePrinc = True
            End If
LimpaRecordSet:
            If Not rs Is Nothing Then
                rs.Close()
            End If

            'UPGRADE_NOTE: Object rs may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.10.0/DFCTobject/cnxup1_2?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
            rs = Nothing
            Exit Function
trata_erro:
            ' Errors here go to CR_TrataErros instead of CR_ExibeErros, and the handler resumes at
            ' LimpaRecordSet so the recordset is still closed.
            oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChavePrinc")
            BuscaChavePrinc = False
            Resume LimpaRecordSet
        End If

    End Function

    ''' <summary>
    ''' Sets defaults that the query methods rely on. There is no connection, both search flags are
    ''' False, mTipoBanco is -1, and text members are "" so SQL building never meets Nothing in
    ''' them.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDSet = Nothing
        mTipoBanco = -1

        msreCodEmpresa = ""
        msreCodLotacao = ""
        msreCodCargo = ""
        msreCodEquipamento = ""
        msreNroCaEpi = ""
        meqiDenominacao = ""
        meqiTipoEquipamento = ""
        meqiDescrEquipamento1 = ""
        meqiDescrEquipamento2 = ""
        meqiDescrEquipamento3 = ""
        meqiDescrEquipamento4 = ""

        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Standard dispose pattern: the disposing flag is ignored and both paths run the same cleanup.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
