' Reads external registration rows (MATRICULA_EXTERNA joined to PESSOA_FUNC) for one company
' through an ADO connection, and maintains EQUIP_VENC rows keyed by company, person and equipment.
' Callers first set BD and TipoBanco, and BDEsquema if the EQUIP_VENC statements need a prefix. To
' read, they may count with NroRegistros, then open the set with MontaSet and step through it with
' LeProximo; sMoveDados copies each row into the properties. To write, they set the key
' properties, call BuscaChave and then Salva, or they call Exclui. Outcomes are reported through
' Retorno: 0 ok, 1 no row or end of set, 2 error, and 15 or 45 for a refused save.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VB6Methods

Friend Class oSauEqpVenc
    Implements IDisposable


    ''' <summary>
    ''' Set by BuscaChave to show whether the EQUIP_VENC key was found. Salva uses it to choose
    ''' between insert and update.
    ''' </summary>
    Private mvarChaveExiste As Boolean = False 'cópia da propriedade
    ''' <summary>
    ''' Becomes True once BuscaChave finishes its query and False when that query fails, and Salva
    ''' refuses to run while it is False. Salva does not clear it, so later Salva calls reuse the
    ''' last found or not-found result.
    ''' </summary>
    Private mvarBuscaChave As Boolean = False 'cópia da propriedade
    ''' <summary>
    ''' The caller supplies this connection through BD; Dispose does not close it.
    ''' </summary>
    Private mvarCn As ADODB.Connection = Nothing 'cópia da propriedade
    ''' <summary>
    ''' Shared cursor. MontaSet and NroRegistros each close it and replace it, LeProximo and
    ''' sMoveDados read from it, and Class_Terminate_VB6 closes it.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing 'cópia da propriedade
    ''' <summary>
    ''' Read through Retorno. Only some paths assign it: a successful NroRegistros and every
    ''' BuscaChave call leave it alone, so it can still hold an earlier call's code.
    ''' </summary>
    Private mvarRetorno As Short

    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means not set, and NroRegistros, MontaSet and BuscaChave stop at that value. Salva passes
    ''' the value to CR_FormatDataEdit when it writes dates.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    ''' <summary>
    ''' Either empty or ending in "."; only the EQUIP_VENC statements in BuscaChave, Salva and
    ''' Exclui use it as a prefix.
    ''' </summary>
    Private mvarBDEsquema As String = ""
    ''' <summary>
    ''' Filters the reads and is the first EQUIP_VENC key column; sMoveDados overwrites it with each
    ''' row's mteCodEmpresa.
    ''' </summary>
    Private meqvCodEmpresa As String = "" 'local copy
    ''' <summary>
    ''' Filters reads when Opcao is 3 and is the second key column; sMoveDados overwrites it from
    ''' MteCodPessoa.
    ''' </summary>
    Private meqvCodPessoa As Integer 'local copy
    Private meqvCodEquipamento As String = "" 'local copy
    ''' <summary>
    ''' The three date fields are Objects that start as Nothing. Salva writes NULL for them when
    ''' they are blank (insert) or are not dates (update).
    ''' </summary>
    Private meqvDataEntrega As Object 'local copy
    Private meqvDataVcto As Object 'local copy
    Private meqvCodSituacao As Short 'local copy
    Private meqvDenomSituacao As String = "" 'local copy
    Private meqvDataDevolucao As Object 'local copy

    ''' <summary>
    ''' The mmte and mpfu fields hold the current joined row as sMoveDados loads it; this class
    ''' never writes them to the database.
    ''' </summary>
    Private mmteNroFilialChave As Short
    Private mmteCodAgrupMatr As String = ""
    Private mmteCandidato As Short
    Private mmteNroMatrExterno As Integer
    Private mmteNomeExtenso As String = ""
    Private mmteNroFilial As Short
    Private mmteUltSituacao As String = ""
    Private mmteReserva As String = ""
    ''' <summary>
    ''' A value of 2 adds a branch filter and 3 adds branch and person filters; any other value
    ''' filters by company alone.
    ''' </summary>
    Private mvarOpcao As Short
    Private mvarNroFilial As Short
    ''' <summary>
    ''' Holds the contract start date as text, or "" when the column is NULL.
    ''' </summary>
    Private mpfuDtInicioContrato As String = ""
    Private mpfuCodLotacao As String = ""

    Public ReadOnly Property DtInicioContrato() As Object
        Get
            DtInicioContrato = mpfuDtInicioContrato
        End Get
    End Property

    Public Property Candidato() As Short
        Get
            Candidato = mmteCandidato
        End Get
        Set(ByVal Value As Short)
            mmteCandidato = Value
        End Set
    End Property

    Public ReadOnly Property CodLotacao() As String
        Get
            CodLotacao = mpfuCodLotacao
        End Get
    End Property


    ''' <summary>
    ''' Counts rows using the same join and filters as MontaSet, and returns 0 when the connection
    ''' or TipoBanco is missing or on error. It closes and replaces the shared recordset, so calling
    ''' it after MontaSet drops the read cursor and the next LeProximo reaches the end at once; call
    ''' it before MontaSet.
    ''' </summary>
    Public Function NroRegistros() As Integer

        Dim mvarSql As String

        mvarSql = ""
        NroRegistros = 0

        If mvarCn Is Nothing Then 'objeto não foi instanciado
            MsgBox6("oSauVerifExm:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: NroRegistros")
            mvarRetorno = 2
            Exit Function
        End If

        If mvarTipoBanco = -1 Then 'Tipo do Banco de Dados não informado
            MsgBox6("oSauVerifExm:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: NroRegistros")
            mvarRetorno = 2
            Exit Function
        End If

        On Error GoTo TrataErro

        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' PESSOA_FUNC is joined as in MontaSet, so only listed people are counted. Tables are
        ' not prefixed with BDEsquema.
        mvarSql = "SELECT count(mteCodPessoa) AS C FROM MATRICULA_EXTERNA, PESSOA_FUNC "

        ' Doubling single quotes keeps a code such as O'K inside the literal, as 'O''K'.
        mvarSql = mvarSql & "  WHERE " & "mteCodEmpresa = '" & Replace(meqvCodEmpresa, "'", "''") & "' "

        mvarSql = mvarSql & "  AND mteCodPessoa = pfuCodPessoa"

        ' The branch and person numbers are joined in without quotes: Opcao 3, branch 2 and person
        ' 150 add "AND mteNroFilial = 2 AND mteCodPessoa = 150".
        If mvarOpcao = 2 Then 'Busca pela Filial 
            mvarSql = mvarSql & "  AND " & "mteNroFilial = " & mvarNroFilial
        End If

        If mvarOpcao = 3 Then 'Busca pela Matricula
            mvarSql = mvarSql & "  AND " & "mteNroFilial = " & mvarNroFilial
            mvarSql = mvarSql & "  AND " & "mteCodPessoa = " & meqvCodPessoa
        End If

        ' Rows whose last status is '3' are left out of both the count and MontaSet.
        mvarSql = mvarSql & " AND mteUltSituacao <> '3'"

        'cria set com recordcount <> -1
        mvarDset = mvarCn.Execute(mvarSql)
        ' The column alias is C; ADO looks up field names without regard to case, so "c" finds it.
        NroRegistros = mvarDset.Fields("c").Value

CSE:

        Exit Function

TrataErro:

        ' After CR_TrataErros reports the error, Retorno becomes 2 and the function returns the 0
        ' it started with.
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: NroRegistros")

        mvarRetorno = 2

        Resume CSE

    End Function


    Public WriteOnly Property Opcao() As Short
        Set(ByVal Value As Short)
            mvarOpcao = Value
        End Set
    End Property

    Public WriteOnly Property Filial() As Short
        Set(ByVal Value As Short)
            mvarNroFilial = Value
        End Set
    End Property


    Public Property CodEmpresa() As String
        Get
            CodEmpresa = meqvCodEmpresa
        End Get
        Set(ByVal Value As String)
            meqvCodEmpresa = Value
        End Set
    End Property


    Public Property CodPessoa() As Integer
        Get
            CodPessoa = meqvCodPessoa
        End Get
        Set(ByVal Value As Integer)
            meqvCodPessoa = Value
        End Set
    End Property


    Public Property CodEquipamento() As String
        Get
            CodEquipamento = meqvCodEquipamento
        End Get
        Set(ByVal Value As String)
            meqvCodEquipamento = Value
        End Set
    End Property


    Public Property DataEntrega() As Object
        Get
            DataEntrega = meqvDataEntrega
        End Get
        Set(ByVal Value As Object)
            meqvDataEntrega = Value
        End Set
    End Property


    Public Property DataVcto() As Object
        Get
            DataVcto = meqvDataVcto
        End Get
        Set(ByVal Value As Object)
            meqvDataVcto = Value
        End Set
    End Property


    Public Property CodAgrupMatr() As String
        Get
            CodAgrupMatr = mmteCodAgrupMatr
        End Get
        Set(ByVal Value As String)
            mmteCodAgrupMatr = Value
        End Set
    End Property

    Public Property NomeExtenso() As String
        Get
            NomeExtenso = mmteNomeExtenso
        End Get
        Set(ByVal Value As String)
            mmteNomeExtenso = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = mmteNroFilial
        End Get
        Set(ByVal Value As Short)
            mmteNroFilial = Value
        End Set
    End Property

    Public Property NroFilialChave() As Short
        Get
            NroFilialChave = mmteNroFilialChave
        End Get
        Set(ByVal Value As Short)
            mmteNroFilialChave = Value
        End Set
    End Property


    Public Property NroMatrExterno() As Integer
        Get
            NroMatrExterno = mmteNroMatrExterno
        End Get
        Set(ByVal Value As Integer)
            mmteNroMatrExterno = Value
        End Set
    End Property


    Public Property Reserva() As String
        Get
            Reserva = mmteReserva
        End Get
        Set(ByVal Value As String)
            mmteReserva = Value
        End Set
    End Property


    Public Property UltSituacao() As String
        Get
            UltSituacao = mmteUltSituacao
        End Get
        Set(ByVal Value As String)
            mmteUltSituacao = Value
        End Set
    End Property

    Public Property CodSituacao() As Short
        Get
            CodSituacao = meqvCodSituacao
        End Get
        Set(ByVal Value As Short)
            meqvCodSituacao = Value
        End Set
    End Property


    Public Property DenomSituacao() As String
        Get
            DenomSituacao = meqvDenomSituacao
        End Get
        Set(ByVal Value As String)
            meqvDenomSituacao = Value
        End Set
    End Property


    Public Property DataDevolucao() As Object
        Get
            DataDevolucao = meqvDataDevolucao
        End Get
        Set(ByVal Value As Object)
            meqvDataDevolucao = Value
        End Set
    End Property


    Public Property BD() As ADODB.Connection 'Executa metodos utilizando o objeto abaixo
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            'usado ao atribuir um objeto à propriedade, no lado esquerdo de uma instrução SET.,
            mvarCn = Value 'guarda a ref. ao objeto creado ou aberto
            ' Assigning a connection also sets the TotalSet flag.
            mvarTotalSet = True
        End Set
    End Property


    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property


    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)

            'Tipo de Banco de Dados (ORACLE, SQL Svr., etc...)

            mvarTipoBanco = Value

        End Set
    End Property


    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)

            'Tipo de ordem para se obter os dados

            mvarOrdemSet = Value

        End Set
    End Property


    Public WriteOnly Property BDEsquema() As String
        Set(ByVal Value As String)
            'Nome do Banco de Dados

            mvarBDEsquema = Value

            'verifica o ultimo caracter, se não for ponto, acrescenta '.'
            If mvarBDEsquema <> "" Then
                ' "RH" becomes "RH.", so the table reads RH.EQUIP_VENC; "RH." is kept as it is,
                ' and an empty value stays empty.
                If Right(mvarBDEsquema, 1) <> "." Then
                    mvarBDEsquema = mvarBDEsquema & "."
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Opens the read set in person order and loads its first row into the properties, so Retorno
    ''' is 0 from sMoveDados, 1 with no rows or 2 on error. LeProximo then walks the remaining rows.
    ''' </summary>
    Public Sub MontaSet()

        '*** Monta o SET de retorno com os registros da tabela

        Dim mvarSql As String

        mvarSql = ""

        If mvarCn Is Nothing Then 'objeto não foi instanciado
            MsgBox6("oSauEqpVenc:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then 'Tipo do Banco de Dados não informado
            MsgBox6("oSauEqpVenc:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' Takes every registration column plus the two PESSOA_FUNC columns that sMoveDados reads;
        ' these tables get no schema prefix.
        mvarSql = "SELECT MATRICULA_EXTERNA.*, PESSOA_FUNC.pfuCodLotacao,PESSOA_FUNC.pfuDtInicioContrato"
        mvarSql = mvarSql & " FROM MATRICULA_EXTERNA, PESSOA_FUNC"

        mvarSql = mvarSql & "  WHERE " & "mteCodEmpresa = '" & Replace(meqvCodEmpresa, "'", "''") & "' "

        mvarSql = mvarSql & "  AND mteCodPessoa = pfuCodPessoa"

        If mvarOpcao = 2 Then 'Busca pela Filial
            mvarSql = mvarSql & "  AND " & "mteNroFilial = " & mvarNroFilial
        End If

        If mvarOpcao = 3 Then 'Busca pela Matricula
            mvarSql = mvarSql & "  AND " & "mteNroFilial = " & mvarNroFilial
            mvarSql = mvarSql & "  AND " & "mteCodPessoa = " & meqvCodPessoa
        End If

        mvarSql = mvarSql & " AND mteUltSituacao <> '3'"

        mvarSql = mvarSql & "  ORDER BY " & "mteCodPessoa ASC"

        'cria set
        mvarDset = mvarCn.Execute(mvarSql)

        ' With no rows the empty set stays open, nothing is loaded, and the properties keep their
        ' earlier values.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' The loaded row replaces CodEmpresa and CodPessoa, so later BuscaChave, Salva or Exclui
        ' calls use that row's company and person unless the caller resets them.
        sMoveDados()

CSE:

        Exit Sub

TrataErro:

        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

        Resume CSE

    End Sub

    ''' <summary>
    ''' Returns True when at least one EQUIP_VENC row matches the full key, and sets the flags Salva
    ''' needs. It does not check the connection: a missing one raises an error that the handler
    ''' turns into False with the ready flag cleared. A missing TipoBanco returns False and leaves
    ''' both flags unchanged.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        Dim mvarSql As String

        mvarSql = ""

        If mvarTipoBanco = -1 Then 'Tipo do Banco de Dados não informado
            MsgBox6("oSauEqpVenc:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo TrataErro

        mvarSql = "SELECT * FROM " & mvarBDEsquema & "EQUIP_VENC"
        mvarSql = mvarSql & " WHERE "
        mvarSql = mvarSql & " eqvCodEmpresa ='" & Replace(meqvCodEmpresa, "'", "''") & "'"
        mvarSql = mvarSql & " AND eqvCodPessoa = " & meqvCodPessoa
        mvarSql = mvarSql & " AND eqvCodEquipamento ='" & Replace(meqvCodEquipamento, "'", "''") & "'"

        ' This local variable hides the field of the same name, so the read cursor from MontaSet
        ' is not touched.
        Dim mvarDset As ADODB.Recordset

        'cria set
        mvarDset = mvarCn.Execute(mvarSql)

        If mvarDset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        mvarBuscaChave = True

Fecha:

        ' Runs after both success and error; after an error the local set may be Nothing, and then
        ' nothing is closed.
        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        mvarDset = Nothing

        Exit Function

TrataErro:

        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")

        BuscaChave = False

        mvarBuscaChave = False


        Resume Fecha

    End Function

    ''' <summary>
    ''' A pModo of 1 means insert only, and any other value means update only. A missing key with
    ''' pModo 1 inserts, a missing key otherwise sets 45, a found key with pModo 1 sets 15, and a
    ''' found key otherwise updates.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        '+-----------------------------------+
        '| Efetua a inclusão ou atualização  |
        '| de um registro na tabela          |
        '+-----------------------------------+

        Dim mvarSql As String
        Dim mvarInclusao As Short

        mvarSql = ""

        If mvarBuscaChave = False Then
            MsgBox6("oSauEqpVenc:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro


        If mvarChaveExiste = False Then
            If pModo = 1 Then 'Só permite inclusão
                mvarInclusao = 1
            Else
                mvarRetorno = 45 'Registro não cadastrado
                Exit Sub
            End If
        Else
            If pModo = 1 Then 'Inclusão
                mvarRetorno = 15 'Registro já existe
                Exit Sub
            End If

            mvarInclusao = 0
        End If

' Retry target. Each branch builds mvarSql from scratch, so a retry rebuilds the statement instead
' of appending to it.
MontaComando:

        If mvarInclusao = 1 Then
            mvarSql = "INSERT INTO " & mvarBDEsquema & "EQUIP_VENC("

            mvarSql = mvarSql & "eqvCodEmpresa,"
            mvarSql = mvarSql & "eqvCodPessoa,"
            mvarSql = mvarSql & "eqvCodEquipamento,"
            mvarSql = mvarSql & "eqvDataEntrega,"
            mvarSql = mvarSql & "eqvDataVcto,"
            mvarSql = mvarSql & "eqvCodSituacao,"
            mvarSql = mvarSql & "eqvDenomSituacao,"
            mvarSql = mvarSql & "eqvDataDevolucao)"

            mvarSql = mvarSql & " VALUES ("
            'eqvCodEmpresa - cpo 1 chave - tipo C(4)
            mvarSql = mvarSql & "'" & Replace(meqvCodEmpresa, "'", "''") & "',"
            'eqvCodPessoa - cpo 2 chave - tipo N(6)
            mvarSql = mvarSql & meqvCodPessoa & ","
            'eqvCodEquipamento - cpo 3 chave - tipo C(10)
            mvarSql = mvarSql & "'" & Replace(meqvCodEquipamento, "'", "''") & "',"
            'eqvDataEntrega - tipo D
            If VB.Trim(meqvDataEntrega) = "" Then
                ' VB.Trim turns Nothing into "", so an unset date becomes NULL. Any value that is
                ' not blank, date or not, goes to CR_FormatDataEdit along with the database type.
                mvarSql = mvarSql & "NULL,"
            Else
                mvarSql = mvarSql & CR77Lib.oLib.CR_FormatDataEdit(meqvDataEntrega, mvarTipoBanco, "") & ","
            End If
            'eqvDataVcto - tipo D
            If VB.Trim(meqvDataVcto) = "" Then
                mvarSql = mvarSql & "NULL,"
            Else
                mvarSql = mvarSql & CR77Lib.oLib.CR_FormatDataEdit(meqvDataVcto, mvarTipoBanco, "") & ","
            End If
            'eqvCodSituação - tipo N(1)
            mvarSql = mvarSql & meqvCodSituacao & ","
            'eqvDenomSituação - tipo C(15)
            mvarSql = mvarSql & "'" & CR77Lib.oLib.CR_fCheckTexto(meqvDenomSituacao) & "',"
            'eqvDataDevolução - tipo D
            If VB.Trim(meqvDataDevolucao) = "" Then
                mvarSql = mvarSql & "NULL)"
            Else
                mvarSql = mvarSql & CR77Lib.oLib.CR_FormatDataEdit(meqvDataDevolucao, mvarTipoBanco, "") & ")"
            End If
        Else 'alteracao
            ' Only the dates, the status code and the status name are rewritten; the key columns
            ' appear only in WHERE.
            mvarSql = "UPDATE " & mvarBDEsquema & "EQUIP_VENC SET "

            'eqvDataEntrega - tipo D
            If Not (IsDate6(meqvDataEntrega)) Then
                ' Unlike the insert branch, any value that IsDate6 rejects, blank or not, is
                ' written as NULL.
                mvarSql = mvarSql & "eqvDataEntrega = NULL,"
            Else
                mvarSql = mvarSql & "eqvDataEntrega = " & CR77Lib.oLib.CR_FormatDataEdit(meqvDataEntrega, mvarTipoBanco, "") & ","
            End If
            'eqvDataVcto - tipo D
            If Not (IsDate6(meqvDataVcto)) Then
                mvarSql = mvarSql & "eqvDataVcto = NULL,"
            Else
                mvarSql = mvarSql & "eqvDataVcto = " & CR77Lib.oLib.CR_FormatDataEdit(meqvDataVcto, mvarTipoBanco, "") & ","
            End If

            'eqvCodSituação - tipo N(1)
            mvarSql = mvarSql & "eqvCodSituacao = " & meqvCodSituacao & ","
            'eqvDenomSituação - tipo C(15)
            mvarSql = mvarSql & "eqvDenomSituacao ='" & CR77Lib.oLib.CR_fCheckTexto(meqvDenomSituacao) & "',"
            'eqvDataDevolução - tipo D
            If Not (IsDate6(meqvDataDevolucao)) Then
                mvarSql = mvarSql & "eqvDataDevolucao = NULL"
            Else
                mvarSql = mvarSql & "eqvDataDevolucao = " & CR77Lib.oLib.CR_FormatDataEdit(meqvDataDevolucao, mvarTipoBanco, "")
            End If

            mvarSql = mvarSql & " WHERE "
            mvarSql = mvarSql & " eqvCodEmpresa ='" & Replace(meqvCodEmpresa, "'", "''") & "'"
            mvarSql = mvarSql & " AND eqvCodPessoa = " & meqvCodPessoa
            mvarSql = mvarSql & " AND eqvCodEquipamento ='" & Replace(meqvCodEquipamento, "'", "''") & "'"
        End If

        'atrib. e executa comando
        mvarCn.Execute(mvarSql, , ADODB.CommandTypeEnum.adCmdUnspecified)

        'recupera propriedade retorno
        mvarRetorno = 0

CSE:

        Exit Sub

TrataErro:

        ' A return of 4 from CR_TrataErros jumps back to MontaComando and runs the statement
        ' again; any other value gives Retorno 2.
        If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = 4 Then
            Resume MontaComando
        End If

        mvarRetorno = 2

        Resume CSE

    End Sub

    ''' <summary>
    ''' Copies the current row into the fields, turning DBNull into "" or 0, with implicit
    ''' conversions under Option Strict Off. Retorno is 1 when there is no set or it is at EOF, and
    ''' 0 after a full load.
    ''' </summary>
    Private Sub sMoveDados()

        '*** Move dados do recordset de leitura para as propriedades da classe

        On Error GoTo TrataErro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        Else
            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            End If
        End If

        If IsDBNull(mvarDset.Fields("mteCodEmpresa").Value) Then
            meqvCodEmpresa = ""
        Else
            meqvCodEmpresa = mvarDset.Fields("mteCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("mteNroFilialChave").Value) Then
            mmteNroFilialChave = 0
        Else
            mmteNroFilialChave = mvarDset.Fields("mteNroFilialChave").Value
        End If
        If IsDBNull(mvarDset.Fields("mteCodAgrupMatr").Value) Then
            mmteCodAgrupMatr = ""
        Else
            mmteCodAgrupMatr = mvarDset.Fields("mteCodAgrupMatr").Value
        End If
        If IsDBNull(mvarDset.Fields("mteCandidato").Value) Then
            mmteCandidato = 0
        Else
            mmteCandidato = mvarDset.Fields("mteCandidato").Value
        End If
        If IsDBNull(mvarDset.Fields("mteNroMatrExterno").Value) Then
            mmteNroMatrExterno = 0
        Else
            mmteNroMatrExterno = mvarDset.Fields("mteNroMatrExterno").Value
        End If
        ' The capital M differs from the other names, but ADO still finds the column regardless of
        ' case.
        If IsDBNull(mvarDset.Fields("MteCodPessoa").Value) Then
            meqvCodPessoa = 0
        Else
            meqvCodPessoa = mvarDset.Fields("MteCodPessoa").Value
        End If
        If IsDBNull(mvarDset.Fields("mteNomeExtenso").Value) Then
            mmteNomeExtenso = ""
        Else
            mmteNomeExtenso = mvarDset.Fields("mteNomeExtenso").Value
        End If
        If IsDBNull(mvarDset.Fields("mteNroFilial").Value) Then
            mmteNroFilial = 0
        Else
            mmteNroFilial = mvarDset.Fields("mteNroFilial").Value
        End If
        If IsDBNull(mvarDset.Fields("mteUltSituacao").Value) Then
            mmteUltSituacao = ""
        Else
            mmteUltSituacao = mvarDset.Fields("mteUltSituacao").Value
        End If
        If IsDBNull(mvarDset.Fields("mteReserva").Value) Then
            mmteReserva = ""
        Else
            mmteReserva = mvarDset.Fields("mteReserva").Value
        End If
        If IsDBNull(mvarDset.Fields("pfuCodLotacao").Value) Then
            mpfuCodLotacao = ""
        Else
            mpfuCodLotacao = mvarDset.Fields("pfuCodLotacao").Value
        End If
        If IsDBNull(mvarDset.Fields("pfuDtInicioContrato").Value) Then
            mpfuDtInicioContrato = ""
        Else
            ' The date column goes into a String field, so it is kept in its text form.
            mpfuDtInicioContrato = mvarDset.Fields("pfuDtInicioContrato").Value
        End If

        mvarRetorno = 0

        Exit Sub

TrataErro:

        Dim mvarErrRet As Short

        mvarErrRet = CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")

        ' A return of 5 resumes after the failing statement, so the rest of the columns still
        ' load. Any other value stops the copy with Retorno 2, with the earlier fields already
        ' replaced and the later ones not.
        If mvarErrRet = 5 Then
            Resume Next
        End If

        mvarRetorno = 2

        Exit Sub

    End Sub

    ''' <summary>
    ''' Deletes every EQUIP_VENC row of the current company, whatever its person or equipment. It
    ''' needs no BuscaChave and checks neither the connection nor TipoBanco; any failure gives
    ''' Retorno 2.
    ''' </summary>
    Public Sub Exclui()

        Dim mvarSql As String

        mvarSql = ""

        On Error GoTo TrataErro

        mvarSql = "DELETE FROM " & mvarBDEsquema & "EQUIP_VENC"
        mvarSql = mvarSql & " WHERE "
        mvarSql = mvarSql & " eqvCodEmpresa ='" & Replace(meqvCodEmpresa, "'", "''") & "'"

        'atrib. e executa comando
        mvarCn.Execute(mvarSql, , ADODB.CommandTypeEnum.adCmdUnspecified)

        mvarRetorno = 0

CSE:

        Exit Sub

TrataErro:

        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

        Resume CSE

    End Sub

    ''' <summary>
    ''' Moves to the next row and loads it, setting Retorno 1 at the end. On Error Resume Next skips
    ''' errors raised here, so this method never sets Retorno 2 itself.
    ''' </summary>
    Public Sub LeProximo()

        '*** Lê próximo registro na tabela

        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()

            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If
        End If

        Exit Sub

    End Sub


    Private Sub Class_Initialize_VB6()

        '*** quando a classe é criada


    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub


    ''' <summary>
    ''' Closes only the recordset and ignores errors, such as a set that is already closed; the
    ''' caller still owns the connection.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        '*** quando a classe é liberada da memória


        On Error Resume Next

        If Not (mvarDset Is Nothing) Then mvarDset.Close()

        mvarDset = Nothing

    End Sub


    ''' <summary>
    ''' The Disposing flag is ignored, and both paths close the recordset.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal Disposing As Boolean)
        Call Class_Terminate_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
