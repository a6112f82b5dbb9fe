' Reads, inserts, updates and deletes rows of the SAU_CIPA table through an ADODB connection that
' the caller supplies, and exposes one row's columns as properties. The caller first assigns BD
' and TipoBanco and fills CodEmpresa, plus CodCIPA where needed. To read, it calls MontaSet and
' then LeProximo repeatedly, and each call copies a row into the properties. To write, it calls
' BuscaChave and then Salva, which inserts or updates; Exclui removes the row together with the
' matching rows of the related SAU_CIPA_* tables. Every operation reports through Retorno: 0
' success, 1 no row, 2 error, and also 15 or 45 from Salva's key checks.
Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods

''' <summary>
''' Holds at most one open recordset at a time, in mvarDset; disposal closes it but leaves the
''' connection open, since the caller supplies that connection through BD.
''' </summary>
Friend Class o77CIPACadastroNew
    Implements System.IDisposable

	''' <summary>
	''' Set by BuscaChave and read by Salva to choose between insert and update. Neither flag is
	''' reset when CodEmpresa or CodCIPA change, so both describe the key as of the last BuscaChave
	''' call.
	''' </summary>
	Private mvarChaveExiste As Boolean = False
	''' <summary>
	''' True only after a BuscaChave whose query ran without error; Salva stops with Retorno 2 while
	''' it is False.
	''' </summary>
	Private mvarBuscaChave As Boolean = False
	
	'Variaveis utilizadas na Montagem do Set de Dados
	Private mvarCn As ADODB.Connection = Nothing 'local copy
	''' <summary>
	''' Recordset opened by MontaSet and advanced by LeProximo; sMoveDados reads its current row
	''' into the member fields.
	''' </summary>
	Private mvarDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Result code of the last operation: 0 success, 1 no row or end of set, 2 error, and 15 or 45
	''' from Salva's key checks.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' When True, MontaSet filters by company only and returns every row of that company; when
	''' False it also filters by CodCIPA. Assigning BD switches it to True.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	
	''' <summary>
	''' -1 means not yet assigned; MontaSet and BuscaChave show a message and stop while it holds
	''' this value. Otherwise the value is passed to the date formatter when SQL is built.
	''' </summary>
	Private mvarTipoBanco As Short = -1
	
	Dim mcipCodEmpresa As String = ""
	Dim mcipCodCIPA As String = ""
	Dim mcipDenominacao As String = ""
	''' <summary>
	''' Dates are kept as Object so they can hold either a date read from the database or the empty
	''' string that sMoveDados stores for a NULL column.
	''' </summary>
	Dim mcipDataInicio As Object
	Dim mcipDataFim As Object
	Dim mcipDataVotacao As Object
	Dim mcipNroFilial As Short
	Dim mcipCodLotacao As String = ""
    Dim mcipCodAnteriorCIPA As String = ""
    Dim mcipVotosBrancos As Integer
    Dim mcipVotosNulos As Integer

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mcipCodEmpresa
        End Get
        Set(ByVal Value As String)
            mcipCodEmpresa = Value
        End Set
    End Property

    Public Property VotosBrancos() As Integer
        Get
            VotosBrancos = mcipVotosBrancos
        End Get
        Set(ByVal Value As Integer)
            mcipVotosBrancos = Value
        End Set
    End Property

    Public Property VotosNulos() As Integer
        Get
            VotosNulos = mcipVotosNulos
        End Get
        Set(ByVal Value As Integer)
            mcipVotosNulos = Value
        End Set
    End Property

    Public Property CodCIPA() As String
        Get
            CodCIPA = mcipCodCIPA
        End Get
        Set(ByVal Value As String)
            mcipCodCIPA = Value
        End Set
    End Property

    Public Property CodAnteriorCIPA() As String
        Get
            CodAnteriorCIPA = mcipCodAnteriorCIPA
        End Get
        Set(ByVal Value As String)
            mcipCodAnteriorCIPA = Value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = mcipDenominacao
        End Get
        Set(ByVal Value As String)
            mcipDenominacao = Value
        End Set
    End Property

    Public Property DataInicio() As Object
        Get
            DataInicio = mcipDataInicio
        End Get
        Set(ByVal Value As Object)
            mcipDataInicio = Value
        End Set
    End Property

    Public Property DataFim() As Object
        Get
            DataFim = mcipDataFim
        End Get
        Set(ByVal Value As Object)
            mcipDataFim = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = mcipNroFilial
        End Get
        Set(ByVal Value As Short)
            mcipNroFilial = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mcipCodLotacao
        End Get
        Set(ByVal Value As String)
            mcipCodLotacao = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting the connection also sets TotalSet to True, so TotalSet = False must be assigned
    ''' after BD for MontaSet to filter by CodCIPA.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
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
            mvarTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs a SELECT on SAU_CIPA and, if any row comes back, loads the first row through
    ''' sMoveDados, which sets Retorno to 0. Later rows are read with LeProximo. Retorno is not
    ''' cleared at the start, so on success only sMoveDados sets it.
    ''' </summary>
    Public Sub MontaSet()
        On Error GoTo MontaSet_Erro

        Dim mvarWhere As String

        mvarWhere = ""

        If mvarCn Is Nothing Then
            MsgBox6("oCadCIPAs:Banco de Dados não informado!", vbCritical, "Método: MontaSet")
            mvarRetorno = 2 'Erro
            GoTo MontaSet_Sair
        End If

        If mvarTipoBanco = -1 Then
            MsgBox6("oCadCIPAs:Tipo do Banco de Dados não informado!", vbCritical, "Método: MontaSet")
            mvarRetorno = 2 'Erro
            GoTo MontaSet_Sair
        End If

        ' Closes the recordset left by an earlier call before replacing it, so repeated calls
        ' don't leave cursors open.
        If Not mvarDset Is Nothing AndAlso mvarDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mvarDset.Close()
        mvarDset = Nothing

        mvarWhere = "SELECT * FROM SAU_CIPA"
        mvarWhere = mvarWhere & " WHERE "

        mvarWhere = mvarWhere & " cipCodEmpresa ='" & fTextoSQL(mcipCodEmpresa) & "'"

        ' Example: with TotalSet False, CodEmpresa 01 and CodCIPA A, the filter reads
        ' cipCodEmpresa ='01' AND cipCodCIPA ='A'. With TotalSet True only the company condition
        ' remains.
        If Not mvarTotalSet Then
            mvarWhere = mvarWhere & " AND cipCodCIPA ='" & fTextoSQL(mcipCodCIPA) & "'"
        End If

        'Monta o set com as condições selecionadas  ***************************************************
        mvarDset = mvarCn.Execute(mvarWhere, , 0)

        ' On an empty result the properties keep their previous values and Retorno becomes 1.
        If mvarDset.EOF Then
            mvarRetorno = 1 'não encontrou
        Else
            sMoveDados()
        End If

        GoTo MontaSet_Sair

' Errors from the connection or the query are passed to oErr and end as Retorno 2.
MontaSet_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2 'Erro

MontaSet_Sair:
    End Sub

    ''' <summary>
    ''' Checks whether a row with the current CodEmpresa and CodCIPA exists and stores the answer
    ''' for Salva. It uses its own recordset and closes it, so mvarDset, Retorno and the other
    ''' properties are not touched.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo BuscaChave_Erro

        'função retorna TRUE se achou o registro com chave informada ou FALSE se não achou
        Dim mvarWhere As String

        mvarWhere = ""

        ' Returns False here while mvarBuscaChave keeps whatever value an earlier call left in it.
        If mvarTipoBanco = -1 Then
            MsgBox6("oCadCIPAs:Tipo do Banco de Dados não informado!", vbCritical, "Método: BuscaChave")
            Exit Function
        End If

        mvarWhere = "SELECT * FROM SAU_CIPA"
        mvarWhere = mvarWhere & " WHERE "

        mvarWhere = mvarWhere & " cipCodEmpresa ='" & fTextoSQL(mcipCodEmpresa) & "'"
        mvarWhere = mvarWhere & " AND cipCodCIPA ='" & fTextoSQL(mcipCodCIPA) & "'"

        Dim rsChave As ADODB.Recordset
        rsChave = mvarCn.Execute(mvarWhere, , 0)
        If rsChave.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        rsChave.Close()

        mvarBuscaChave = True

        GoTo BuscaChave_Sair

BuscaChave_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        ' On error mvarBuscaChave is cleared, so a following Salva stops with Retorno 2.
        Resume BuscaChave_Sair

BuscaChave_Sair:
    End Function

    ''' <summary>
    ''' Writes the current property values to SAU_CIPA. BuscaChave must run first. pModo 1 asks for
    ''' an insert and any other value asks for an update.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo Salva_Erro

        '[Sub/Function/Property] Salva
        '-------------------------------------------------------------------------------------------------
        'Objetivo .....: Inclusão/Alteração de Registros
        'Parâmetros....: pModo - Indica se a inclusão é automatica ou apresenta crítica
        '-------------------------------------------------------------------------------------------------
        Dim mvarSQL As String
        Dim mvarWhere As String
        Dim mvarModo As Short

        mvarSQL = ""
        mvarWhere = ""

        If mvarBuscaChave = False Then
            MsgBox6("oCadCIPAs:Método BuscaChave não executado!", vbCritical, "Método: Salva")
            mvarRetorno = 2
            GoTo Salva_Sair
        End If

        ' If the key is absent and pModo is 1, the row is inserted; if absent with another pModo,
        ' Retorno becomes 45 and nothing is written. If the key exists and pModo is 1, Retorno
        ' becomes 15 and nothing is written; if it exists with another pModo, the row is updated.
        If mvarChaveExiste = False Then
            If pModo = 1 Then
                mvarModo = 1
            Else
                mvarRetorno = 45
                GoTo Salva_Sair
            End If
        Else

            If pModo = 1 Then
                mvarRetorno = 15
                GoTo Salva_Sair
            Else
                mvarModo = 0
            End If

        End If

' Retry point: the error handler jumps back here to rebuild the statement from the properties and
' run it again.
Salva_Monta:
        If mvarModo = 1 Then
            mvarSQL = "INSERT INTO SAU_CIPA("
            mvarSQL = mvarSQL & "cipCodEmpresa,"
            mvarSQL = mvarSQL & "cipCodCIPA,"
            mvarSQL = mvarSQL & "cipDenominacao,"
            mvarSQL = mvarSQL & "cipDataInicio,"
            mvarSQL = mvarSQL & "cipDataFim,"
            mvarSQL = mvarSQL & "cipDataVotacao,"
            mvarSQL = mvarSQL & "cipNroFilial,"
            mvarSQL = mvarSQL & "cipCodLotacao, cipCodAnteriorCIPA, cipVotosBrancos, cipVotosNulos)"

            mvarSQL = mvarSQL & " VALUES ("
            mvarSQL = mvarSQL & "'" & fTextoSQL(mcipCodEmpresa) & "',"
            mvarSQL = mvarSQL & "'" & fTextoSQL(mcipCodCIPA) & "',"
            ' Denominacao and CodLotacao go through oLib.CR_fCheckTexto, while the key and the
            ' previous code go through fTextoSQL; every result is wrapped in single quotes.
            mvarSQL = mvarSQL & "'" & oLib.CR_fCheckTexto(mcipDenominacao) & "',"

            ' INSERT writes NULL when the value trims to an empty string, which is what sMoveDados
            ' stores for a NULL date. Any other value is handed as text to the date formatter.
            If Trim(mcipDataInicio) = "" Then
                mvarSQL = mvarSQL & "NULL,"
            Else
                mvarSQL = mvarSQL & oLib.CR_FormatDataEdit(CStr(mcipDataInicio), mvarTipoBanco, "") & ","
            End If

            If Trim(mcipDataFim) = "" Then
                mvarSQL = mvarSQL & "NULL,"
            Else
                mvarSQL = mvarSQL & oLib.CR_FormatDataEdit(CStr(mcipDataFim), mvarTipoBanco, "") & ","
            End If

            If Trim(mcipDataVotacao) = "" Then
                mvarSQL = mvarSQL & "NULL,"
            Else
                mvarSQL = mvarSQL & oLib.CR_FormatDataEdit(CStr(mcipDataVotacao), mvarTipoBanco, "") & ","
            End If

            ' Numbers are appended without quotes; for example, NroFilial 3 adds the text 3
            ' followed by a comma.
            mvarSQL = mvarSQL & mcipNroFilial & ","
            mvarSQL = mvarSQL & "'" & oLib.CR_fCheckTexto(mcipCodLotacao) & "',"
            mvarSQL = mvarSQL & "'" & fTextoSQL(mcipCodAnteriorCIPA) & "',"
            mvarSQL = mvarSQL & mcipVotosBrancos & ","
            mvarSQL = mvarSQL & mcipVotosNulos & ")"

        Else
            mvarSQL = "UPDATE SAU_CIPA SET "
            mvarSQL = mvarSQL & "cipDenominacao ='" & oLib.CR_fCheckTexto(mcipDenominacao) & "',"

            ' UPDATE uses IsDate6 instead of the empty-string test, so any value for which IsDate6
            ' returns False, not only an empty one, sets the column to NULL.
            If Not IsDate6(mcipDataInicio) Then
                mvarSQL = mvarSQL & "cipDataInicio = NULL,"
            Else
                mvarSQL = mvarSQL & "cipDataInicio = " & oLib.CR_FormatDataEdit(CStr(mcipDataInicio), mvarTipoBanco, "") & ","
            End If

            If Not IsDate6(mcipDataFim) Then
                mvarSQL = mvarSQL & "cipDataFim = NULL,"
            Else
                mvarSQL = mvarSQL & "cipDataFim = " & oLib.CR_FormatDataEdit(CStr(mcipDataFim), mvarTipoBanco, "") & ","
            End If

            If Not IsDate6(mcipDataVotacao) Then
                mvarSQL = mvarSQL & "cipDataVotacao = NULL,"
            Else
                mvarSQL = mvarSQL & "cipDataVotacao = " & oLib.CR_FormatDataEdit(CStr(mcipDataVotacao), mvarTipoBanco, "") & ","
            End If

            mvarSQL = mvarSQL & "cipNroFilial = " & mcipNroFilial & ","
            mvarSQL = mvarSQL & "cipCodLotacao ='" & oLib.CR_fCheckTexto(mcipCodLotacao) & "',"
            mvarSQL = mvarSQL & "cipCodAnteriorCIPA ='" & fTextoSQL(mcipCodAnteriorCIPA) & "',"
            mvarSQL = mvarSQL & "cipVotosBrancos = " & mcipVotosBrancos & ","
            mvarSQL = mvarSQL & "cipVotosNulos = " & mcipVotosNulos

            ' The key columns appear only in this WHERE and never in the SET list, so an UPDATE
            ' never changes a row's key.
            mvarWhere = " WHERE "
            mvarWhere = mvarWhere & " cipCodEmpresa ='" & fTextoSQL(mcipCodEmpresa) & "'"
            mvarWhere = mvarWhere & " AND cipCodCIPA ='" & fTextoSQL(mcipCodCIPA) & "'"

            mvarSQL = mvarSQL & mvarWhere

        End If

        ' Retorno becomes 0 only after Execute returns without error.
        mvarCn.Execute(mvarSQL)

        mvarRetorno = 0

        GoTo Salva_Sair

Salva_Erro:
        ' If the handler returns vbRetry, the statement is rebuilt and executed again; otherwise
        ' Retorno becomes 2 and the method exits.
        If oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = vbRetry Then
            Resume Salva_Monta
        Else
            mvarRetorno = 2
        End If
        Resume Salva_Sair
Salva_Sair:
    End Sub

    Public Property DataVotacao() As Object
        Get
            DataVotacao = mcipDataVotacao
        End Get
        Set(ByVal Value As Object)
            mcipDataVotacao = Value
        End Set
    End Property

    ''' <summary>
    ''' Copies the current row of mvarDset into the member fields, turning NULL text and date
    ''' columns into empty strings and NULL numbers into 0, then sets Retorno to 0. MontaSet and
    ''' LeProximo call it only after checking for EOF.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo sMoveDados_Erro

        '-------------------------------------------------------------------------------------------------
        'Objetivo .....: Carrega as propriedades com os dados do recordset
        '-------------------------------------------------------------------------------------------------

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            GoTo sMoveDados_Sair
        End If

        ' Both callers already test for these cases before calling, so these checks matter only if
        ' sMoveDados is reached some other way.
        If mvarDset.EOF Then
            mvarRetorno = 1
            GoTo sMoveDados_Sair
        End If

        If IsDBNull(mvarDset.Fields("cipCodEmpresa").Value) Then
            mcipCodEmpresa = ""
        Else
            mcipCodEmpresa = mvarDset.Fields("cipCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("cipCodCipa").Value) Then
            mcipCodCIPA = ""
        Else
            mcipCodCIPA = mvarDset.Fields("cipCodCipa").Value
        End If

        If IsDBNull(mvarDset.Fields("cipDenominacao").Value) Then
            mcipDenominacao = ""
        Else
            mcipDenominacao = mvarDset.Fields("cipDenominacao").Value
        End If

        If IsDBNull(mvarDset.Fields("cipDataInicio").Value) Then
            mcipDataInicio = ""
        Else
            mcipDataInicio = mvarDset.Fields("cipDataInicio").Value
        End If

        If IsDBNull(mvarDset.Fields("cipDataFim").Value) Then
            mcipDataFim = ""
        Else
            mcipDataFim = mvarDset.Fields("cipDataFim").Value
        End If

        If IsDBNull(mvarDset.Fields("cipNroFilial").Value) Then
            mcipNroFilial = 0
        Else
            ' The column value is assigned to a Short with no explicit conversion, relying on
            ' Option Strict Off.
            mcipNroFilial = mvarDset.Fields("cipNroFilial").Value
        End If

        If IsDBNull(mvarDset.Fields("cipCodLotacao").Value) Then
            mcipCodLotacao = ""
        Else
            mcipCodLotacao = mvarDset.Fields("cipCodLotacao").Value
        End If

        If IsDBNull(mvarDset.Fields("cipCodAnteriorCIPA").Value) Then
            mcipCodAnteriorCIPA = ""
        Else
            mcipCodAnteriorCIPA = mvarDset.Fields("cipCodAnteriorCIPA").Value
        End If

        If IsDBNull(mvarDset.Fields("cipVotosBrancos").Value) Then
            mcipVotosBrancos = 0
        Else
            mcipVotosBrancos = mvarDset.Fields("cipVotosBrancos").Value
        End If

        If IsDBNull(mvarDset.Fields("cipVotosNulos").Value) Then
            mcipVotosNulos = 0
        Else
            mcipVotosNulos = mvarDset.Fields("cipVotosNulos").Value
        End If

        ' DataVotacao is read last but follows the same NULL-to-empty-string rule as the other
        ' dates.
        If IsDBNull(mvarDset.Fields("cipDataVotacao").Value) Then
            mcipDataVotacao = ""
        Else
            mcipDataVotacao = mvarDset.Fields("cipDataVotacao").Value
        End If

        mvarRetorno = 0

        GoTo sMoveDados_Sair

sMoveDados_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

sMoveDados_Sair:

    End Sub

    ''' <summary>
    ''' Deletes the SAU_CIPA row for CodEmpresa and CodCIPA, then the rows with the same company and
    ''' code in each related table. Each DELETE runs as its own statement and no transaction is
    ''' opened here. If one fails, Retorno becomes 2, the remaining deletes are skipped and those
    ''' already run stay applied. Neither BuscaChave nor MontaSet needs to run first.
    ''' </summary>
    Public Sub Exclui()
        Dim strSQL As String = ""
        On Error GoTo Exclui_Erro

        strSQL = "DELETE FROM SAU_CIPA"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & " cipCodEmpresa ='" & fTextoSQL(mcipCodEmpresa) & "'"
        strSQL = strSQL & " AND cipCodCIPA ='" & fTextoSQL(mcipCodCIPA) & "'"

        mvarCn.Execute(strSQL)


        'Exlui Ativ a Processar no Eleit.
        strSQL = "DELETE FROM SAU_CIPA_ATIV_PROC_ELEIT"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & " caeCodEmpresa ='" & fTextoSQL(mcipCodEmpresa) & "'"
        strSQL = strSQL & " AND caeCodCipa ='" & fTextoSQL(mcipCodCIPA) & "'"

        mvarCn.Execute(strSQL)


        'Exlui Atividades da CIPA
        strSQL = "DELETE FROM SAU_CIPA_ATIVIDADES"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & " csaCodEmpresa ='" & fTextoSQL(mcipCodEmpresa) & "'"
        strSQL = strSQL & " AND csaCodCipa ='" & fTextoSQL(mcipCodCIPA) & "'"

        mvarCn.Execute(strSQL)


        'Exlui Colaboradores da CIPA 
        strSQL = "DELETE FROM SAU_CIPA_COLABORADORES"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & " cclCodEmpresa ='" & fTextoSQL(mcipCodEmpresa) & "'"
        strSQL = strSQL & " AND cclCodCipa ='" & fTextoSQL(mcipCodCIPA) & "'"

        mvarCn.Execute(strSQL)


        'Exlui Comissao de Eleicao da CIPA 
        strSQL = "DELETE FROM SAU_CIPA_COMIS_ELEIT"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & " cceCodEmpresa ='" & fTextoSQL(mcipCodEmpresa) & "'"
        strSQL = strSQL & " AND cceCodCipa ='" & fTextoSQL(mcipCodCIPA) & "'"

        mvarCn.Execute(strSQL)


        'Exlui Membro da CIPA 
        strSQL = "DELETE FROM SAU_CIPA_MEMBRO"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & " cipCodEmpresa ='" & fTextoSQL(mcipCodEmpresa) & "'"
        strSQL = strSQL & " AND cipCodCipa ='" & fTextoSQL(mcipCodCIPA) & "'"

        mvarCn.Execute(strSQL)


        'Exlui Reunioes 
        strSQL = "DELETE FROM SAU_CIPA_REUNIAO_CONVOC"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & " crcCodEmpresa ='" & fTextoSQL(mcipCodEmpresa) & "'"
        strSQL = strSQL & " AND crcCodCipa ='" & fTextoSQL(mcipCodCIPA) & "'"

        mvarCn.Execute(strSQL)


        'Exlui Ata extraordinaria 
        strSQL = "DELETE FROM SAU_CIPA_REUNIAO_EXTR_ATA"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & " creCodEmpresa ='" & fTextoSQL(mcipCodEmpresa) & "'"
        strSQL = strSQL & " AND creCodCipa ='" & fTextoSQL(mcipCodCIPA) & "'"

        mvarCn.Execute(strSQL)

        'Exlui Ordem 
        strSQL = "DELETE FROM SAU_CIPA_REUNIAO_ORD"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & " croCodEmpresa ='" & fTextoSQL(mcipCodEmpresa) & "'"
        strSQL = strSQL & " AND croCodCipa ='" & fTextoSQL(mcipCodCIPA) & "'"

        mvarCn.Execute(strSQL)

        'Exlui Ata Ordinaria 
        strSQL = "DELETE FROM SAU_CIPA_REUNIAO_ORD_ATA"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & " craCodEmpresa ='" & fTextoSQL(mcipCodEmpresa) & "'"
        strSQL = strSQL & " AND craCodCipa ='" & fTextoSQL(mcipCodCIPA) & "'"

        mvarCn.Execute(strSQL)


        'Exlui SIPAT
        strSQL = "DELETE FROM SAU_CIPA_SIPAT"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & " csiCodEmpresa ='" & fTextoSQL(mcipCodEmpresa) & "'"
        strSQL = strSQL & " AND csiCodCipa ='" & fTextoSQL(mcipCodCIPA) & "'"

        mvarCn.Execute(strSQL)
        ' Retorno 0 is reached only when every DELETE has run without error.
        mvarRetorno = 0
        GoTo Exclui_Sair

Exclui_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

Exclui_Sair:
    End Sub

    ''' <summary>
    ''' Advances mvarDset after MontaSet and loads the next row into the properties. Retorno 1 marks
    ''' the end, so callers loop until they see it. Because of On Error Resume Next, a failing
    ''' MoveNext is not reported and execution goes on to the EOF test.
    ''' </summary>
    Public Sub LeProximo()
        On Error Resume Next

        '[Sub/Function/Property] LeProximo
        '---------------------------------------------------------------------------------------------------------
        'Objetivo .....: Lê o próximo registro escolhido
        '---------------------------------------------------------------------------------------------------------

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
    End Sub

    'Duplica as aspas simples de um texto usado em comandos SQL
    Private Function fTextoSQL(ByVal pTexto As String) As String
        ' Concatenating with an empty string turns Nothing into an empty string before Replace.
        ' Each single quote is then doubled so the value fits inside a quoted SQL literal; for
        ' example, D'Agua becomes D''Agua.
        fTextoSQL = (pTexto & "").Replace("'", "''")
    End Function

    'inicialização da classe
    Private Sub Class_Initialize_VB6()
    End Sub

    'termino da classe
    Private Sub Class_Terminate_VB6()
        ' Errors while closing are ignored, so disposal runs to the end.
        On Error Resume Next
        If Not mvarDset Is Nothing AndAlso mvarDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mvarDset.Close()
        mvarDset = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Releases the recordset through Class_Terminate_VB6; the connection assigned through BD stays
    ''' open for the caller that supplied it.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


    ''' <summary>
    ''' The disposing flag is not read; both paths run the same cleanup.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
