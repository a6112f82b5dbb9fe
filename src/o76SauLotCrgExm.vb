' Reads and writes rows of the SAU_LOT_CARGO_EXAME table, each keyed by company, branch, lotação,
' cargo and medical exam code, through an ADO connection that the caller supplies. A caller sets
' BD and TipoBanco and fills the key properties. It can then call BuscaChave followed by Salva to
' insert or update one row, or call Exclui to delete that row. It can also open a cursor with one
' of the MontaSet variants and walk it with LeProximo or LeProximoGHE, while the properties show
' the row last copied from the cursor. Status comes back through Retorno rather than exceptions: 0
' success, 1 no row or end of cursor, 2 error, and 15 or 45 for key conflicts in Salva.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports VBLibrary.VB6Methods


Friend Class o76SauLotCrgExm
	
	Implements System.IDisposable
	''' <summary>
	''' Set by BuscaChave to tell Salva whether the five-part key already has a row; Salva uses it
	''' to choose between INSERT and UPDATE.
	''' </summary>
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' True only after a BuscaChave call that ran its query without error; Salva refuses to run
	''' while it is False, and nothing resets it when the key properties change later.
	''' </summary>
	Private mvarBuscaChave As Boolean
	''' <summary>
	''' Connection owned by the caller; the class runs commands on it but never opens or closes it.
	''' </summary>
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Cursor opened by the MontaSet variants and advanced by LeProximo/LeProximoGHE; each MontaSet
	''' variant closes the previous one before replacing it, and Dispose closes the last one.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Status code read through Retorno: 0 success, 1 empty result or end of cursor, 2 failure or
	''' missing precondition, 15 and 45 set only by Salva.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' When False, MontaSet and MontaSet2 filter by the whole key held in the properties; when
	''' True, they list the company and add ORDER BY. Assigning BD sets this to True, so a False
	''' value must be written after BD.
	''' </summary>
	Private mvarTotalSet As Boolean
	''' <summary>
	''' The value 9 makes the MontaSet variants join CES_CARGO and sort by its Denominacao column;
	''' any other value leaves that table out.
	''' </summary>
	Private mvarOrdemSet As Short
	''' <summary>
	''' Starts at -1 from the constructor; the lookups and loaders treat -1 as "not set" and stop,
	''' so TipoBanco must be assigned before any query method.
	''' </summary>
	Private mvarTipoBanco As Short
	''' <summary>
	''' Starts at 0; with 0 the key-filtered loaders also filter by exam code, and any other value
	''' returns every exam of the lotação and cargo.
	''' </summary>
	Private mvarExclExMed As Short
	''' <summary>
	''' With 1, the TotalSet=True listing in the MontaSet variants is restricted to the current
	''' CodLotacao; any other value keeps the whole company.
	''' </summary>
	Private mvarHablLotacSql As Short
	'--------------------------------------------------------------
	'Propriedades e Variáveis relacionadas com o campo SLE_COD_EMPRESA
	'--------------------------------------------------------------
	Private msleCodEmpresa As String
	'--------------------------------------------------------------
	'Propriedades e Variáveis relacionadas com o campo SLE_NRO_FILIAL
	'--------------------------------------------------------------
	Private msleNroFilial As Short
	'--------------------------------------------------------------
	'Propriedades e Variáveis relacionadas com o campo SLE_COD_LOTACAO
	'--------------------------------------------------------------
	Private msleCodLotacao As String
	'--------------------------------------------------------------
	'Propriedades e Variáveis relacionadas com o campo SLE_COD_CARGO
	'--------------------------------------------------------------
	Private msleCodCargo As String
	'--------------------------------------------------------------
	'Propriedades e Variáveis relacionadas com o campo SLE_COD_EX_MED
	'--------------------------------------------------------------
	Private msleCodExameMedico As String
	'--------------------------------------------------------------
	'Propriedades e Variáveis relacionadas com o campo SLE_PER_EX_COMPL
	'--------------------------------------------------------------
	Private mslePeriodExCompl As Short
	'--------------------------------------------------------------
	'Propriedades e Variáveis relacionadas com o campo SLE_COMPL_PART_EX_ADM
	'--------------------------------------------------------------
	Private msleComplPartExAdm As Short
	'--------------------------------------------------------------
	'Propriedades e Variáveis relacionadas com o campo SLE_COMPL_PART_EX_DEM
	'--------------------------------------------------------------
	Private msleComplPartExDem As Short
	'--------------------------------------------------------------
	'Propriedades e Variáveis relacionadas com o campo SLE_COMPL_PART_EX_PER
	'--------------------------------------------------------------
	Private msleComplPartExPer As Short
	'--------------------------------------------------------------
	'Propriedades e Variáveis relacionadas com o campo SLE_COMPL_PART_EX_RET
	'--------------------------------------------------------------
	Private msleComplPartExRet As Short
	'--------------------------------------------------------------
	'Propriedades e Variáveis relacionadas com o campo SLE_COMPL_PART_EX_TRC
	'--------------------------------------------------------------
	Private msleComplPartExTrc As Short
	'--------------------------------------------------------------
	'Propriedades e Variáveis relacionadas com o campo LOT_DENOMINACAO
	'--------------------------------------------------------------
	Private mslrLDenominacao As String
	
	'--------------------------------------------------------------
	'Propriedades e Variáveis relacionadas com o campo EXM_DENOMINACAO
	'--------------------------------------------------------------
	Private mexmDenomExame As String
	''' <summary>
	''' Copied from the EXAME_MEDICO join by sMoveDados and exposed read-only; a NULL column becomes
	''' 0.
	''' </summary>
	Private mexmTipoExame As Short
	Private mexmSexo As Short
	
	''' <summary>
	''' The three age-band values are written by Salva on both INSERT and UPDATE and reloaded by
	''' sMoveDados, with NULL read as 0.
	''' </summary>
	Private msleExmMedCplMenor18 As Short
	Private msleExmMedCpl18a45 As Short
	Private msleExmMedCplMaior45 As Short

    '__________________________________________________________________
    'Propriedades e Variáveis relacionadas com o campo codGSE e DenominaçãoGSE
    '________________________________________________________________________________
    Private mCodGSE As String
    ''' <summary>
    ''' Filled only by sMoveDadosGHE, so it carries a value only after MontaSet1 or LeProximoGHE;
    ''' the other loaders leave whatever was there.
    ''' </summary>
    Public ReadOnly Property CodGSE() As String
        Get
            CodGSE = mCodGSE
        End Get
    End Property
    Private mDenominacaoGSE As String
    ''' <summary>
    ''' Like CodGSE, loaded only from the Denominacao column of the MontaSet1 query.
    ''' </summary>
    Public ReadOnly Property DenominacaoGSE() As String
        Get
            DenominacaoGSE = mDenominacaoGSE
        End Get
    End Property

    Public Property ExmMedCplMenor18() As Short
        Get
            ExmMedCplMenor18 = msleExmMedCplMenor18
        End Get
        Set(ByVal Value As Short)
            msleExmMedCplMenor18 = Value
        End Set
    End Property

    Public Property ExmMedCplMaior45() As Short
        Get
            ExmMedCplMaior45 = msleExmMedCplMaior45
        End Get
        Set(ByVal Value As Short)
            msleExmMedCplMaior45 = Value
        End Set
    End Property
	Public Property ExmMedCpl18a45() As Short
		Get
			ExmMedCpl18a45 = msleExmMedCpl18a45
		End Get
		Set(ByVal Value As Short)
			msleExmMedCpl18a45 = Value
		End Set
	End Property
	''' <summary>
	''' Only affects the listing branches of the MontaSet variants (TotalSet True); it has no effect
	''' on the key-filtered branch.
	''' </summary>
	Public WriteOnly Property HablLotacSql() As Short
		Set(ByVal Value As Short)
			mvarHablLotacSql = Value
		End Set
	End Property
	''' <summary>
	''' Loaded from lotDenominacao by both sMoveDados and sMoveDadosGHE, so it is valid after any
	''' loader.
	''' </summary>
	Public ReadOnly Property LDenominacao() As String
		Get
			LDenominacao = mslrLDenominacao
		End Get
	End Property
	
	''' <summary>
	''' First part of the key used by every query; it is always escaped through fTextoSql except in
	''' MontaSet1, which hands it to CR_Traduz inside a $[...] placeholder.
	''' </summary>
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = msleCodEmpresa
		End Get
		Set(ByVal Value As String)
			msleCodEmpresa = Value
		End Set
	End Property
	
	
	''' <summary>
	''' Branch number; the value 0 is matched by BuscaChaveMapa and BuscaMapaFilialGenerica as the
	''' row that applies to any branch, and MontaSet2/MontaSet3 skip a branch filter of 0 unless
	''' pCtrlFilial is True.
	''' </summary>
	Public Property NroFilial() As Short
		Get
			NroFilial = msleNroFilial
		End Get
		Set(ByVal Value As Short)
			msleNroFilial = Value
		End Set
	End Property
	
	Public Property CodLotacao() As String
		Get
			CodLotacao = msleCodLotacao
		End Get
		Set(ByVal Value As String)
			msleCodLotacao = Value
		End Set
	End Property
	
	''' <summary>
	''' Filled only by sMoveDados from the EXAME_MEDICO join; after a MontaSet1 cursor it still
	''' holds the previous value.
	''' </summary>
	Public ReadOnly Property DenomExame() As String
		Get
			DenomExame = mexmDenomExame
		End Get
	End Property
	
	''' <summary>
	''' A cargo code of '0' is what BuscaChaveMapa and BuscaMapaCargoGenerico look for as the row
	''' that applies to any cargo.
	''' </summary>
	Public Property CodCargo() As String
		Get
			CodCargo = msleCodCargo
		End Get
		Set(ByVal Value As String)
			msleCodCargo = Value
		End Set
	End Property
	
	Public ReadOnly Property TipoExame() As Short
		Get
			TipoExame = mexmTipoExame
		End Get
	End Property
	
	''' <summary>
	''' Last part of the five-part key; MontaSet and MontaSet2/3 drop it from the filter when
	''' ExclExMed is not 0, and BuscaChaveMapa never uses it.
	''' </summary>
	Public Property CodExameMedico() As String
		Get
			CodExameMedico = msleCodExameMedico
		End Get
		Set(ByVal Value As String)
			msleCodExameMedico = Value
		End Set
	End Property
	
	Public Property PeriodExCompl() As Short
		Get
			PeriodExCompl = mslePeriodExCompl
		End Get
		Set(ByVal Value As Short)
			mslePeriodExCompl = Value
		End Set
	End Property
	
	Public Property ComplPartExAdm() As Short
		Get
			ComplPartExAdm = msleComplPartExAdm
		End Get
		Set(ByVal Value As Short)
			msleComplPartExAdm = Value
		End Set
	End Property
	
	Public Property ComplPartExDem() As Short
		Get
			ComplPartExDem = msleComplPartExDem
		End Get
		Set(ByVal Value As Short)
			msleComplPartExDem = Value
		End Set
	End Property
	
	Public Property ComplPartExPer() As Short
		Get
			ComplPartExPer = msleComplPartExPer
		End Get
		Set(ByVal Value As Short)
			msleComplPartExPer = Value
		End Set
	End Property
	
	Public Property ComplPartExRet() As Short
		Get
			ComplPartExRet = msleComplPartExRet
		End Get
		Set(ByVal Value As Short)
			msleComplPartExRet = Value
		End Set
	End Property
	
	Public Property ComplPartExTrc() As Short
		Get
			ComplPartExTrc = msleComplPartExTrc
		End Get
		Set(ByVal Value As Short)
			msleComplPartExTrc = Value
		End Set
	End Property
	
	''' <summary>
	''' Setting the connection also switches TotalSet to True, so callers that want a key-filtered
	''' cursor must set TotalSet = False afterwards.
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
	
	''' <summary>
	''' Write-only; see BD for the order in which it must be assigned.
	''' </summary>
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	Public WriteOnly Property ExclExMed() As Short
		Set(ByVal Value As Short)
			mvarExclExMed = Value
		End Set
	End Property
	
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	
	''' <summary>
	''' Only the value 9 changes the query; see the field for its effect.
	''' </summary>
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mvarOrdemSet = Value
		End Set
	End Property
	
	''' <summary>
	''' Loaded from exmSexo of the EXAME_MEDICO join; NULL is read as 0.
	''' </summary>
	Public ReadOnly Property Sexo() As Short
		Get
			Sexo = mexmSexo
		End Get
	End Property
	
	''' <summary>
	''' Doubles every single quote so the value can sit inside a quoted SQL literal, e.g. a'b
	''' becomes a''b; it is used for every text key in the queries below.
	''' </summary>
	Private Function fTextoSql(ByVal pTexto As String) As String
		fTextoSql = Replace(pTexto, "'", "''")
	End Function
	
	''' <summary>
	''' Checks whether a row exists for the exact five-part key and records the answer for Salva. If
	''' TipoBanco was never set, it shows a message and returns False without touching either flag.
	''' </summary>
	Public Function BuscaChave() As Boolean
		Dim wSql As String
        wSql = ""

        If mvarTipoBanco = - 1  Then
            MsgBox6("oSauLotCrgExm:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        ' The handler is armed only after the TipoBanco check, so that check can never route into
        ' ErrorHandler.
        On Error GoTo ErrorHandler

        wSql = "SELECT * FROM SAU_LOT_CARGO_EXAME"
        wSql = wSql & " WHERE "
        wSql = wSql & " sleCodEmpresa =" & Chr(39) & fTextoSql(msleCodEmpresa) & Chr(39)
        wSql = wSql & " AND sleNroFilial = " & msleNroFilial
        wSql = wSql & " AND sleCodLotacao =" & Chr(39) & fTextoSql(msleCodLotacao) & Chr(39)
        wSql = wSql & " AND sleCodCargo = '" & fTextoSql(msleCodCargo) & "'"
        wSql = wSql & " AND sleCodExameMedico =" & Chr(39) & fTextoSql(msleCodExameMedico) & Chr(39)

        Dim dsetSql As ADODB.Recordset
        ' Execute with a single-statement text returns an open forward cursor; only EOF is
        ' examined, so the columns are never read.
        dsetSql = mvarCn.Execute(wSql, , 0)

        If dsetSql.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' Marks that a key check completed; an error skips this line and the handler sets the flag
        ' to False instead.
        mvarBuscaChave = True

' Reached both on success and through Resume from the handler; if Execute failed, dsetSql is still
' Nothing and the Close is skipped.
ErrorHandlerExit: 
        'Fechar o recordset
        If Not dsetSql Is Nothing Then
            dsetSql.Close()
        End If
        dsetSql = Nothing
        Exit Function

ErrorHandler: 
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume ErrorHandlerExit
	End Function
	''' <summary>
	''' Looks for a mapping that covers the current company and lotação, accepting either the
	''' current branch or branch 0 and either the current cargo or cargo '0'. It ignores the exam
	''' code and does not change mvarBuscaChave or mvarChaveExiste, so it cannot prepare a Salva.
	''' </summary>
	Public Function BuscaChaveMapa() As Boolean
		Dim wSql As String
        wSql = ""

        If mvarTipoBanco = -1  Then
            MsgBox6("oSauLotCrgExm:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo ErrorHandler

        wSql = "SELECT * FROM SAU_LOT_CARGO_EXAME"
        wSql = wSql & " WHERE "
        wSql = wSql & " sleCodEmpresa =" & Chr(39) & fTextoSql(msleCodEmpresa) & Chr(39)
		' Example: with NroFilial 3 this matches rows of branch 3 and rows of branch 0.
		wSql = wSql & " AND (sleNroFilial = " & msleNroFilial & " OR sleNroFilial = 0)"
        wSql = wSql & " AND sleCodLotacao =" & Chr(39) & fTextoSql(msleCodLotacao) & Chr(39)
		wSql = wSql & " AND (sleCodCargo = '" & fTextoSql(msleCodCargo) & "' OR sleCodCargo = '0')"
		Dim dsetSql As ADODB.Recordset
		dsetSql = mvarCn.Execute(wSql, , 0)

		If dsetSql.EOF Then
			BuscaChaveMapa = False
		Else
			BuscaChaveMapa = True
		End If

ErrorHandlerExit:
		'Fechar o recordset
		If Not dsetSql Is Nothing Then
			dsetSql.Close()
		End If
		dsetSql = Nothing
		Exit Function
		
ErrorHandler: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChaveMapa")
		BuscaChaveMapa = False
		Resume ErrorHandlerExit
	End Function
	''' <summary>
	''' Returns True when the company has at least one row with branch 0, whatever lotação, cargo or
	''' exam it holds.
	''' </summary>
	Public Function BuscaMapaFilialGenerica() As Boolean
		Dim wSql As String
        wSql = ""

        If mvarTipoBanco = - 1  Then
            MsgBox6("oSauLotCrgExm:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaMapaFilialGenerica")
            Exit Function
        End If

        On Error GoTo ErrorHandler

        wSql = "SELECT * FROM SAU_LOT_CARGO_EXAME"
        wSql = wSql & " WHERE "
        wSql = wSql & " sleCodEmpresa =" & Chr(39) & fTextoSql(msleCodEmpresa) & Chr(39)
        wSql = wSql & " AND sleNroFilial = 0"
        Dim dsetSql As ADODB.Recordset
        dsetSql = mvarCn.Execute(wSql, , 0)

        If dsetSql.EOF Then
            BuscaMapaFilialGenerica = False
        Else
            BuscaMapaFilialGenerica = True
        End If

ErrorHandlerExit: 
        'Fechar o recordset
        If Not dsetSql Is Nothing Then
            dsetSql.Close()
        End If
        dsetSql = Nothing
        Exit Function

ErrorHandler: 
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaMapaFilialGenerica")
        BuscaMapaFilialGenerica = False
        Resume ErrorHandlerExit
	End Function
	
	''' <summary>
	''' Returns True when the company has at least one row with cargo code '0', across all branches
	''' and lotações.
	''' </summary>
	Public Function BuscaMapaCargoGenerico() As Boolean
		Dim wSql As String
        wSql = ""

        If mvarTipoBanco = - 1  Then
            MsgBox6("oSauLotCrgExm:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaMapaCargoGenerico")
            Exit Function
        End If

        On Error GoTo ErrorHandler

        wSql = "SELECT * FROM SAU_LOT_CARGO_EXAME"
        wSql = wSql & " WHERE "
        wSql = wSql & " sleCodEmpresa =" & Chr(39) & fTextoSql(msleCodEmpresa) & Chr(39)
        wSql = wSql & " AND sleCodCargo = '0'"
        Dim dsetSql As ADODB.Recordset
        dsetSql = mvarCn.Execute(wSql, , 0)

        If dsetSql.EOF Then
            BuscaMapaCargoGenerico = False
        Else
            BuscaMapaCargoGenerico = True
        End If

ErrorHandlerExit: 
        'Fechar o recordset
        If Not dsetSql Is Nothing Then
            dsetSql.Close()
        End If
        dsetSql = Nothing
        Exit Function

ErrorHandler: 
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaMapaCargoGenerico")
        BuscaMapaCargoGenerico = False
        Resume ErrorHandlerExit

    End Function

	''' <summary>
	''' Writes the current property values as one row, choosing INSERT or UPDATE from the result of
	''' the latest BuscaChave. pModo = 1 asks for an insert; any other value asks for an update.
	''' Retorno reports 0 on success, 2 if BuscaChave was not run or the command failed, and 15 or
	''' 45 on key conflicts.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim wSql As String
		
		wSql = ""
		
		If mvarBuscaChave = False Then 
			MsgBox6("oSauLotCrgExm:Método BuscaChave não executado!",  MsgBoxStyle.Critical,  "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If

        Dim iModo As Short

        On Error GoTo ErrorHandler

        'Verificar se o registro já existe
        If Not mvarChaveExiste Then
            If pModo = 1 Then
                iModo = 1 'INCLUSÃO
            Else
                'Erro de PK não encontrado
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo <> 1 Then
                iModo = 0 'SUBSTITUIÇÃO
            Else
                'Erro de PK existente
                mvarRetorno = 15
                Exit Sub
            End If
        End If

        If iModo = 1 Then
            'INSERT

            wSql = "INSERT INTO SAU_LOT_CARGO_EXAME("
            wSql = wSql & "sleCodEmpresa,"
            wSql = wSql & "sleNroFilial,"
            wSql = wSql & "sleCodLotacao,"
            wSql = wSql & "sleCodCargo,"
            wSql = wSql & "sleCodExameMedico,"
            wSql = wSql & "slePeriodExCompl,"
            wSql = wSql & "sleComplPartExAdm,"
            wSql = wSql & "sleComplPartExDem,"
            wSql = wSql & "sleComplPartExPer,"
            wSql = wSql & "sleComplPartExRet,"
            wSql = wSql & "sleComplPartExTrc,"

            ' The three age-band columns are listed last and must stay in the same order as their
            ' values at the end of VALUES.
            wSql = wSql & "sleExmMedCplMenor18,sleExmMedCpl18a45,sleExmMedCplMaior45)"

            wSql = wSql & " VALUES ("
            wSql = wSql & Chr(39) & fTextoSql(msleCodEmpresa) & "',"
            ' Numeric Short values are appended as plain digits, without quotes.
            wSql = wSql & msleNroFilial & ","
            ' The lotação code here goes through CR77Lib.oLib.CR_fCheckTexto, while the other text
            ' keys use fTextoSql.
            wSql = wSql & Chr(39) & CR77Lib.oLib.CR_fCheckTexto(msleCodLotacao) & "',"
            wSql = wSql & Chr(39) & fTextoSql(msleCodCargo) & "',"
            wSql = wSql & Chr(39) & fTextoSql(msleCodExameMedico) & "',"
            wSql = wSql & mslePeriodExCompl & ","
            wSql = wSql & msleComplPartExAdm & ","
            wSql = wSql & msleComplPartExDem & ","
            wSql = wSql & msleComplPartExPer & ","
            wSql = wSql & msleComplPartExRet & ","
            wSql = wSql & msleComplPartExTrc & ","
			
			wSql = wSql & msleExmMedCplMenor18 & ","
			wSql = wSql & msleExmMedCpl18a45 & ","
			wSql = wSql & msleExmMedCplMaior45 & ")"
			
        Else
            'UPDATE
            wSql = "UPDATE SAU_LOT_CARGO_EXAME SET "
            wSql = wSql & "slePeriodExCompl = " & mslePeriodExCompl & ","
            wSql = wSql & "sleComplPartExAdm = " & msleComplPartExAdm & ","
            wSql = wSql & "sleComplPartExDem = " & msleComplPartExDem & ","
            wSql = wSql & "sleComplPartExPer = " & msleComplPartExPer & ","
            wSql = wSql & "sleComplPartExRet = " & msleComplPartExRet & ","
            wSql = wSql & "sleComplPartExTrc = " & msleComplPartExTrc & ","
			wSql = wSql & "sleExmMedCplMenor18 = " & msleExmMedCplMenor18 & ","
			wSql = wSql & "sleExmMedCpl18a45 = " & msleExmMedCpl18a45 & ","
			wSql = wSql & "sleExmMedCplMaior45 = " & msleExmMedCplMaior45
			
            wSql = wSql & " WHERE "
            wSql = wSql & " sleCodEmpresa =" & Chr(39) & fTextoSql(msleCodEmpresa) & Chr(39)
            wSql = wSql & " AND sleNroFilial = " & msleNroFilial
            wSql = wSql & " AND sleCodLotacao =" & Chr(39) & fTextoSql(msleCodLotacao) & Chr(39)
            wSql = wSql & " AND sleCodCargo = '" & fTextoSql(msleCodCargo) & "'"
            wSql = wSql & " AND sleCodExameMedico =" & Chr(39) & fTextoSql(msleCodExameMedico) & Chr(39)
        End If

        ' Retorno becomes 0 only if this Execute returns without raising; any database error goes
        ' to the handler and sets 2.
        mvarCn.Execute(wSql)
        mvarRetorno = 0

ErrorHandlerExit: 
        Exit Sub

ErrorHandler: 
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume ErrorHandlerExit

    End Sub
	''' <summary>
	''' Copies the current cursor row into the private fields, mapping NULL text to "" and NULL
	''' numbers to 0. It needs the columns produced by the joins in MontaSet, MontaSetCompl,
	''' MontaSet2 and MontaSet3, including lotDenominacao and the exm* columns; run on another
	''' recordset, the first missing column raises an error and Retorno becomes 2.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo ErrorHandler
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' An exhausted cursor gives Retorno 1 and leaves every field at its previous value.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If IsDbNull(mvarDset.Fields("sleCodEmpresa").value) Then
			msleCodEmpresa = ""
		Else
			msleCodEmpresa = mvarDset.Fields("sleCodEmpresa").value
		End If
		
		If IsDbNull(mvarDset.Fields("sleNroFilial").value) Then
			msleNroFilial = 0
		Else
			' Numeric columns are assigned to Short through implicit conversion; a value outside
			' -32768..32767 raises an overflow. The handler then sets Retorno 2, and the fields
			' copied before it keep their new values.
			msleNroFilial = mvarDset.Fields("sleNroFilial").value
		End If
		
		If IsDbNull(mvarDset.Fields("sleCodLotacao").value) Then
			msleCodLotacao = ""
		Else
			msleCodLotacao = mvarDset.Fields("sleCodLotacao").value
		End If
		
		If IsDbNull(mvarDset.Fields("sleCodCargo").value) Then
			msleCodCargo = ""
		Else
			msleCodCargo = mvarDset.Fields("sleCodCargo").value
		End If
		
		If IsDbNull(mvarDset.Fields("sleCodExameMedico").value) Then
			msleCodExameMedico = ""
		Else
			msleCodExameMedico = mvarDset.Fields("sleCodExameMedico").value
		End If
		
		If IsDbNull(mvarDset.Fields("slePeriodExCompl").value) Then
			mslePeriodExCompl = 0
		Else
			mslePeriodExCompl = mvarDset.Fields("slePeriodExCompl").value
		End If
		
		If IsDbNull(mvarDset.Fields("sleComplPartExAdm").value) Then
			msleComplPartExAdm = 0
		Else
			msleComplPartExAdm = mvarDset.Fields("sleComplPartExAdm").value
		End If
		
		If IsDbNull(mvarDset.Fields("sleComplPartExDem").value) Then
			msleComplPartExDem = 0
		Else
			msleComplPartExDem = mvarDset.Fields("sleComplPartExDem").value
		End If
		
		If IsDbNull(mvarDset.Fields("sleComplPartExPer").value) Then
			msleComplPartExPer = 0
		Else
			msleComplPartExPer = mvarDset.Fields("sleComplPartExPer").value
		End If
		
		If IsDbNull(mvarDset.Fields("sleComplPartExRet").value) Then
			msleComplPartExRet = 0
		Else
			msleComplPartExRet = mvarDset.Fields("sleComplPartExRet").value
		End If
		
		If IsDbNull(mvarDset.Fields("sleComplPartExTrc").value) Then
			msleComplPartExTrc = 0
		Else
			msleComplPartExTrc = mvarDset.Fields("sleComplPartExTrc").value
		End If
		
		If IsDbNull(mvarDset.Fields("lotDenominacao").value) Then
			mslrLDenominacao = ""
		Else
			mslrLDenominacao = mvarDset.Fields("lotDenominacao").value
		End If
		
		If IsDbNull(mvarDset.Fields("exmDenominacao").value) Then
			mexmDenomExame = ""
		Else
			mexmDenomExame = mvarDset.Fields("exmDenominacao").value
		End If
		
		If IsDbNull(mvarDset.Fields("exmTipoExame").value) Then
			mexmTipoExame = 0
		Else
			mexmTipoExame = mvarDset.Fields("exmTipoExame").value
		End If
		
		If IsDbNull(mvarDset.Fields("exmSexo").value) Then
			mexmSexo = 0
		Else
			mexmSexo = mvarDset.Fields("exmSexo").value
		End If
		
		If IsDbNull(mvarDset.Fields("sleExmMedCplMenor18").value) Then 
			msleExmMedCplMenor18 = 0
		Else
            msleExmMedCplMenor18 = mvarDset.Fields("sleExmMedCplMenor18").value
        End If

        If IsDbNull(mvarDset.Fields("sleExmMedCpl18a45").value) Then
            msleExmMedCpl18a45 = 0
        Else
            msleExmMedCpl18a45 = mvarDset.Fields("sleExmMedCpl18a45").value
        End If
        If IsDbNull(mvarDset.Fields("sleExmMedCplMaior45").value) Then
            msleExmMedCplMaior45 = 0
        Else
            msleExmMedCplMaior45 = mvarDset.Fields("sleExmMedCplMaior45").value
        End If

        ' Reached only after every column was copied, so 0 here means the whole row is loaded.
        mvarRetorno = 0
		Exit Sub
		
ErrorHandler: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
    ''' <summary>
    ''' Loader for the DISTINCT projection of MontaSet1; it copies only branch, lotação, its
    ''' denomination and the CodGSE/Denominacao pair. Company, cargo, exam and the numeric settings
    ''' keep whatever values they had before.
    ''' </summary>
    Private Sub sMoveDadosGHE()
        On Error GoTo ErrorHandler
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        If IsDbNull(mvarDset.Fields("sleNroFilial").value) Then
            msleNroFilial = 0
        Else
            msleNroFilial = mvarDset.Fields("sleNroFilial").value
        End If
        If IsDbNull(mvarDset.Fields("sleCodLotacao").value) Then
            msleCodLotacao = ""
        Else
            msleCodLotacao = mvarDset.Fields("sleCodLotacao").value
        End If
        If IsDbNull(mvarDset.Fields("lotDenominacao").value) Then
            mslrLDenominacao = ""
        Else
            mslrLDenominacao = mvarDset.Fields("lotDenominacao").value
        End If
        If IsDbNull(mvarDset.Fields("CodGSE").value) Then
            mCodGSE = ""
        Else
            mCodGSE = mvarDset.Fields("CodGSE").value
        End If
        If IsDbNull(mvarDset.Fields("Denominacao").value) Then
            mDenominacaoGSE = ""
        Else
            mDenominacaoGSE = mvarDset.Fields("Denominacao").value
        End If
        mvarRetorno = 0

        Exit Sub
ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Deletes the row with the exact five-part key in the properties. It needs no BuscaChave first
    ''' and does not check TipoBanco; a key with no row still gives Retorno 0, because a DELETE that
    ''' matches nothing does not raise.
    ''' </summary>
    Public Sub Exclui()

        Dim wSql As String
		
		wSql = ""
		
		On Error GoTo ErrorHandler
		
		wSql = "DELETE FROM SAU_LOT_CARGO_EXAME"
		wSql = wSql & " WHERE "
		wSql = wSql & " sleCodEmpresa =" & Chr(39) & fTextoSql(msleCodEmpresa) & Chr(39)
		wSql = wSql & " AND sleNroFilial = " & msleNroFilial
		wSql = wSql & " AND sleCodLotacao =" & Chr(39) & fTextoSql(msleCodLotacao) & Chr(39)
		wSql = wSql & " AND sleCodCargo = '" & fTextoSql(msleCodCargo) & "'"
		wSql = wSql & " AND sleCodExameMedico =" & Chr(39) & fTextoSql(msleCodExameMedico) & Chr(39)
		
		mvarCn.Execute(wSql)
		
		mvarRetorno = 0
		
ErrorHandlerExit: 
        Exit Sub

ErrorHandler: 
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        GoTo ErrorHandlerExit

    End Sub
    ''' <summary>
    ''' Advances the cursor opened by MontaSet, MontaSetCompl, MontaSet2 or MontaSet3 and loads the
    ''' next row. A caller loops while Retorno is 0; Retorno 1 marks the end.
    ''' </summary>
    Public Sub LeProximo()

        ' With Resume Next, a failure in MoveNext or EOF does not stop the method; errors inside
        ' sMoveDados are still caught by that routine's own handler and give Retorno 2.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Retorno is set inside sMoveDados, to 0 when the row loads and to 2 on failure.
        sMoveDados()

    End Sub
    ''' <summary>
    ''' Counterpart of LeProximo for the MontaSet1 cursor; mixing the two would hit columns that
    ''' cursor does not have.
    ''' </summary>
    Public Sub LeProximoGHE()

        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        sMoveDadosGHE()

    End Sub
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes the cursor if one is open. Resume Next keeps a failing Close from stopping the
    ''' clean-up, and clearing the reference makes a second call do nothing.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not (mvarDset Is Nothing) Then mvarDset.Close()
		mvarDset = Nothing
	End Sub
	''' <summary>
	''' Opens a cursor over the company's mappings joined to LOTACAO, EXAME_MEDICO and
	''' EMPRESA_DESCRITOR, and loads the first row. It needs BD and TipoBanco; either one missing
	''' shows a message and sets Retorno 2. The filter comes from TotalSet, ExclExMed, HablLotacSql
	''' and OrdemSet, and pEmpLotac and pEmpExMed are not read.
	''' </summary>
	Public Sub MontaSet(ByVal pEmpLotac As String, ByVal pEmpExMed As String)
		Dim wSql As String
		
		wSql = ""
		
		If mvarCn Is Nothing Then
			MsgBox6("oSauLotCrgExm:Banco de Dados não informado!",  MsgBoxStyle.Critical,  "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = - 1  Then
			MsgBox6("oSauLotCrgExm:Tipo do Banco de Dados não informado!",  MsgBoxStyle.Critical,  "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo ErrorHandler
		
		' Any earlier cursor is closed before it is replaced, so a caller never walks a mix of two
		' result sets.
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		If mvarOrdemSet = 9 Then
			wSql = "SELECT * FROM SAU_LOT_CARGO_EXAME, LOTACAO, EXAME_MEDICO,EMPRESA_DESCRITOR, CES_CARGO"
		Else
			wSql = "SELECT * FROM SAU_LOT_CARGO_EXAME, LOTACAO, EXAME_MEDICO,EMPRESA_DESCRITOR"
		End If
		
		wSql = wSql & " WHERE "
		' EMPRESA_DESCRITOR for the mapping's company supplies the company codes against which
		' lotações, exams and, with OrdemSet 9, cargos are joined. lotHabilitado=0 keeps only the
		' lotações with that flag at 0.
		wSql = wSql & " sleCodEmpresa =" & Chr(39) & fTextoSql(msleCodEmpresa) & Chr(39)
		wSql = wSql & " AND dcrCodEmpresa = sleCodEmpresa"
		wSql = wSql & " AND sleCodLotacao = lotCodLotacao AND lotHabilitado=0"
		wSql = wSql & " AND lotCodEmpresa = dcrCodEmpLotac"
		wSql = wSql & " AND sleCodExameMedico = exmCodExameMedico"
		wSql = wSql & " AND exmCodEmpresa = dcrCodEmpExMed"
		If mvarOrdemSet = 9 Then
			wSql = wSql & " AND sleCodCargo = CES_CARGO.CodCargo"
			wSql = wSql & " AND CES_CARGO.CodEmpresa = dcrCodEmpCargo"
		End If
		' Key-filtered branch example: company "01", branch 2, lotação "A", cargo "C", ExclExMed 1
		' yields every exam mapped to A/C in branch 2, with no ORDER BY.
		If Not mvarTotalSet Then
			wSql = wSql & " AND sleCodLotacao =" & Chr(39) & fTextoSql(msleCodLotacao) & Chr(39)
			wSql = wSql & " AND sleNroFilial = " & msleNroFilial
			wSql = wSql & " AND sleCodCargo = '" & fTextoSql(msleCodCargo) & "'"
			If mvarExclExMed = 0 Then
				wSql = wSql & " AND sleCodExameMedico =" & Chr(39) & fTextoSql(msleCodExameMedico) & Chr(39)
			End If
		Else
            If mvarHablLotacSql = 1 Then
                wSql = wSql & " AND sleCodLotacao =" & Chr(39) & fTextoSql(msleCodLotacao) & Chr(39)
            End If
            If mvarOrdemSet = 9 Then
                wSql = wSql & " ORDER BY sleNroFilial, sleCodLotacao, CES_CARGO.Denominacao,sleCodCargo, sleCodExameMedico ASC"
            Else
                wSql = wSql & " ORDER BY sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico ASC"

            End If
		End If
        mvarDset = mvarCn.Execute(wSql, , 0)
        ' An empty result leaves Retorno 1 and the fields untouched; otherwise the first row is
        ' copied and sMoveDados sets Retorno.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If
ErrorHandlerExit:
        Exit Sub
ErrorHandler: 
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        GoTo ErrorHandlerExit
    End Sub
    ''' <summary>
    ''' Opens a distinct list of branch and lotação pairs that have mappings, each with the group
    ''' code and name linked to the lotação, and loads the first row through sMoveDadosGHE. The SQL
    ''' is written with a $[...] placeholder and passed through CR_Traduz before it runs.
    ''' </summary>
    Public Sub MontaSet1(ByVal pEmpLotac As String, ByVal pEmpExMed As String)
        Dim wSql As String
		Dim iOpcMat As Short
		Dim sOpcMat As String
		Dim iRetorno As Short
        wSql = ""
        If mvarCn Is Nothing Then
            MsgBox6("oSauLotCrgExm:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSetP")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = - 1  Then
            MsgBox6("oSauLotCrgExm:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSetP")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo ErrorHandler
        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
		iOpcMat = 1
		sOpcMat = ""
		' The option text decides which link table joins lotações to GSE_LOTACAO: an empty value
		' or 1 picks GSE_LOTACAO_VINC, and any other number picks GHE_LOTACAO_CARGO. Val turns
		' non-numeric text into 0, so such text also picks the second table.
		iRetorno = CR77Lib.oFAD.CR_fGetOpcaoModulo(7, 18,  sOpcMat)
		If sOpcMat = "" Then 
			iOpcMat = 1
		Else 
			iOpcMat = Val(sOpcMat)
		End If
        wSql = "SELECT Distinct SLCE.sleNroFilial, SLCE.sleCodLotacao, L.lotDenominacao,  GL.CodGSE, GL.Denominacao"
        wSql = wSql & " FROM (((((SAU_LOT_CARGO_EXAME SLCE INNER JOIN  LOTACAO L"
        wSql = wSql & " ON SLCE.sleCodLotacao = L.lotCodLotacao)"
        wSql = wSql & "  INNER JOIN EXAME_MEDICO EM"
        wSql = wSql & "  ON SLCE.sleCodExameMedico = EM.exmCodExameMedico)"
        wSql = wSql & "  INNER JOIN EMPRESA_DESCRITOR ED"
        wSql = wSql & "  ON SLCE.sleCodEmpresa = ED.dcrCodEmpresa)"
		If iOpcMat = 1 Then 
			' LEFT JOINs keep lotações that have no group link; the matching "Is Null"
			' alternatives in the WHERE clause keep those rows, and CodGSE and Denominacao are
			' then NULL, read as "".
			wSql = wSql & "  LEFT JOIN GSE_LOTACAO_VINC GLV"
			wSql = wSql & "  ON SLCE.sleCodLotacao = GLV.CodLotacao NULL)"
			wSql = wSql & "  LEFT JOIN GSE_LOTACAO GL"
			wSql = wSql & "  ON GLV.CodGSE=GL.CodGSE NULL)"
		Else 
			wSql = wSql & "  LEFT JOIN GHE_LOTACAO_CARGO GLC"
			wSql = wSql & "  ON SLCE.sleCodLotacao = GLC.CodLotacao NULL)"
			wSql = wSql & "  LEFT JOIN GSE_LOTACAO GL"
			wSql = wSql & "  ON GLC.CodGHE=GL.CodGSE NULL)"
		End If
        wSql = wSql & " WHERE "
        ' The company code is placed inside $[...] for CR_Traduz to turn into a literal; it does
        ' not go through fTextoSql like the other queries.
        wSql = wSql & " SLCE.sleCodEmpresa =$[" & msleCodEmpresa & "]"
        wSql = wSql & " AND EM.exmCodEmpresa = ED.dcrCodEmpExMed"
        wSql = wSql & " AND L.lotCodEmpresa = ED.dcrCodEmpLotac"
		If iOpcMat = 1 Then 
			wSql = wSql & "  AND (L.lotCodEmpresa = GLV.CodEmpresa OR GLV.CodEmpresa Is Null)"
		Else 
			wSql = wSql & "  AND (L.lotCodEmpresa = GLC.CodEmpLotacao OR GLC.CodEmpLotacao Is Null)"
		End If
        wSql = wSql & "  AND (L.lotCodEmpresa = GL.CodEmpresa OR GL.CodEmpresa Is Null)"
        wSql = wSql & " ORDER BY sleNroFilial, sleCodLotacao ASC"
        Dim oSQL As CRSql80.CRSql
        oSQL = CR77Lib.oSQL
        ' When translation fails, the message and generated SQL are shown, Retorno becomes 2 and
        ' no cursor is open, since the old one was closed above; LeProximoGHE then returns 1.
        If oSQL.CR_Traduz(wSql, False) Then
            mvarDset = mvarCn.Execute(oSQL.CR_SQLGerado, , 0)
        Else
            iRetorno = CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: MontaSetPr", 0)
            mvarRetorno = 2
            Exit Sub
        End If
        oSQL = Nothing
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDadosGHE()
        End If
ErrorHandlerExit:
        Exit Sub
ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSetP")
        mvarRetorno = 2
        GoTo ErrorHandlerExit

    End Sub

	''' <summary>
	''' Opens every mapping of the current lotação and branch, across all cargos and exams, and
	''' loads the first row. Unlike MontaSet, TotalSet and ExclExMed do not change the filter;
	''' TotalSet True only adds ORDER BY, so with False the row order is left to the database.
	''' </summary>
	Public Sub MontaSetCompl(ByVal pEmpLotac As String, ByVal pEmpExMed As String)
		Dim wSql As String
		
		wSql = ""
		
		If mvarCn Is Nothing Then
			MsgBox6("oSauLotCrgExm:Banco de Dados não informado!",  MsgBoxStyle.Critical,  "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = - 1  Then
			MsgBox6("oSauLotCrgExm:Tipo do Banco de Dados não informado!",  MsgBoxStyle.Critical,  "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo ErrorHandler
		
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		If mvarOrdemSet = 9 Then
			wSql = "SELECT * FROM SAU_LOT_CARGO_EXAME, LOTACAO, EXAME_MEDICO,EMPRESA_DESCRITOR, CES_CARGO"
		Else
			wSql = "SELECT * FROM SAU_LOT_CARGO_EXAME, LOTACAO, EXAME_MEDICO,EMPRESA_DESCRITOR"
		End If
		
		wSql = wSql & " WHERE "
		wSql = wSql & " sleCodEmpresa =" & Chr(39) & fTextoSql(msleCodEmpresa) & Chr(39)
		wSql = wSql & " AND dcrCodEmpresa = sleCodEmpresa"
		wSql = wSql & " AND sleCodLotacao = lotCodLotacao AND lotHabilitado=0"
		wSql = wSql & " AND lotCodEmpresa = dcrCodEmpLotac"
		wSql = wSql & " AND sleCodExameMedico = exmCodExameMedico"
		wSql = wSql & " AND exmCodEmpresa = dcrCodEmpExMed"
		If mvarOrdemSet = 9 Then
			wSql = wSql & " AND sleCodCargo = CES_CARGO.CodCargo"
			wSql = wSql & " AND CES_CARGO.CodEmpresa = dcrCodEmpCargo"
		End If
		' These two conditions are added unconditionally, so CodLotacao and NroFilial must be set
		' before the call.
		wSql = wSql & " AND sleCodLotacao =" & Chr(39) & fTextoSql(msleCodLotacao) & Chr(39)
		wSql = wSql & " AND sleNroFilial = " & msleNroFilial
		
		If mvarTotalSet Then
			If mvarHablLotacSql = 1 Then
				wSql = wSql & " AND sleCodLotacao =" & Chr(39) & fTextoSql(msleCodLotacao) & Chr(39)
			End If
			If mvarOrdemSet = 9 Then
				wSql = wSql & " ORDER BY sleNroFilial, sleCodLotacao, CES_CARGO.Denominacao,sleCodCargo, sleCodExameMedico ASC"
			Else 
				wSql = wSql & " ORDER BY sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico ASC"
			End If
		End If
		
		mvarDset = mvarCn.Execute(wSql, , 0)
		
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		
ErrorHandlerExit: 
		Exit Sub
		
ErrorHandler: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		GoTo ErrorHandlerExit
	End Sub
	''' <summary>
	''' Opens the mappings matching the lotação, cargo, branch and exam passed as arguments, ANDed
	''' with the conditions from the properties, and loads the first row. If the arguments and
	''' properties disagree, e.g. pCodFilial 1 with NroFilial 2 and pCtrlFilial True, no row matches
	''' and Retorno is 1.
	''' </summary>
	Public Sub MontaSet2(ByVal pCodLotac As String, ByVal pCodCargo As String, ByVal pCodFilial As Short, ByVal pCodExameMedico As String, Optional ByVal pCtrlFilial As Boolean = False)
		Dim wSql As String
		
		wSql = ""
		
		If mvarCn Is Nothing Then
			MsgBox6("oSauLotCrgExm:Banco de Dados não informado!",  MsgBoxStyle.Critical,  "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = - 1  Then
			MsgBox6("oSauLotCrgExm:Tipo do Banco de Dados não informado!",  MsgBoxStyle.Critical,  "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo ErrorHandler
		
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		If mvarOrdemSet = 9 Then
			wSql = "SELECT * FROM SAU_LOT_CARGO_EXAME, LOTACAO, EXAME_MEDICO,EMPRESA_DESCRITOR, CES_CARGO"
		Else
			wSql = "SELECT * FROM SAU_LOT_CARGO_EXAME, LOTACAO, EXAME_MEDICO,EMPRESA_DESCRITOR"
		End If
		
		wSql = wSql & " WHERE "
		wSql = wSql & " sleCodEmpresa =" & Chr(39) & fTextoSql(msleCodEmpresa) & Chr(39)
		wSql = wSql & " AND dcrCodEmpresa = sleCodEmpresa"
		wSql = wSql & " AND sleCodLotacao = '" & fTextoSql(pCodLotac) & "'"
		wSql = wSql & " AND sleCodCargo = '" & fTextoSql(pCodCargo) & "'"
		wSql = wSql & " AND sleNroFilial = " & pCodFilial
		wSql = wSql & " AND sleCodExameMedico = '" & fTextoSql(pCodExameMedico) & "'"
		wSql = wSql & " AND sleCodLotacao = lotCodLotacao AND lotHabilitado=0"
		wSql = wSql & " AND lotCodEmpresa = dcrCodEmpLotac"
		wSql = wSql & " AND sleCodExameMedico = exmCodExameMedico"
		wSql = wSql & " AND exmCodEmpresa = dcrCodEmpExMed"
		If mvarOrdemSet = 9 Then
			wSql = wSql & " AND sleCodCargo = CES_CARGO.CodCargo"
			wSql = wSql & " AND CES_CARGO.CodEmpresa = dcrCodEmpCargo"
		End If
		
		' pCtrlFilial True filters on any branch from 0 upward, so branch 0 is matched exactly;
		' False skips the property's branch when it is 0 and filters only on positive values.
		If pCtrlFilial Then
			If Val(msleNroFilial) > - 1 Then 
				wSql = wSql & " AND sleNroFilial = " & msleNroFilial
			End If
		Else 
			If Val(msleNroFilial) > 0 Then 
				wSql = wSql & " AND sleNroFilial = " & msleNroFilial
			End If
		End If
		
		' Empty lotação or cargo properties add no condition here, but when TotalSet is False the
		' block below adds them anyway, so an empty cargo there requires sleCodCargo = ''.
		If msleCodLotacao <> "" Then 
			wSql = wSql & " AND sleCodLotacao =" & Chr(39) & fTextoSql(msleCodLotacao) & Chr(39)
		End If
		
		If msleCodCargo <> "" Then 
			wSql = wSql & " AND sleCodCargo = '" & fTextoSql(msleCodCargo) & "'"
		End If
		
		If Not mvarTotalSet Then
			wSql = wSql & " AND sleCodLotacao =" & Chr(39) & fTextoSql(msleCodLotacao) & Chr(39)
			wSql = wSql & " AND sleCodCargo = '" & fTextoSql(msleCodCargo) & "'"
			wSql = wSql & " AND sleNroFilial = " & msleNroFilial
			If mvarExclExMed = 0 Then
				wSql = wSql & " AND sleCodExameMedico =" & Chr(39) & fTextoSql(msleCodExameMedico) & Chr(39)
			End If
		Else
            If mvarHablLotacSql = 1 Then
                wSql = wSql & " AND sleCodLotacao =" & Chr(39) & fTextoSql(msleCodLotacao) & Chr(39)
            End If
            If mvarOrdemSet = 9 Then
                wSql = wSql & " ORDER BY sleNroFilial, sleCodLotacao, CES_CARGO.Denominacao,sleCodCargo, sleCodExameMedico ASC"
            Else
                wSql = wSql & " ORDER BY sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico ASC"
            End If
		End If
		
		mvarDset = mvarCn.Execute(wSql, , 0)
		
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		
ErrorHandlerExit: 
		Exit Sub
ErrorHandler: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		GoTo ErrorHandlerExit
		Resume 
	End Sub
	''' <summary>
	''' Same query as MontaSet2 without the argument filters: the company's mappings narrowed by
	''' whichever properties are set, then by TotalSet and ExclExMed. Example: pCtrlFilial False,
	''' NroFilial 0, empty lotação and cargo, TotalSet True and HablLotacSql 0 give every enabled
	''' mapping of the company, sorted.
	''' </summary>
	Public Sub MontaSet3(ByVal pEmpLotac As String, ByVal pEmpExMed As String, Optional ByVal pCtrlFilial As Boolean = False)
		Dim wSql As String
		
		wSql = ""
		
		If mvarCn Is Nothing Then
			MsgBox6("oSauLotCrgExm:Banco de Dados não informado!",  MsgBoxStyle.Critical,  "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = - 1 Then 
			MsgBox6("oSauLotCrgExm:Tipo do Banco de Dados não informado!",  MsgBoxStyle.Critical,  "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo ErrorHandler
		
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		If mvarOrdemSet = 9 Then
			wSql = "SELECT * FROM SAU_LOT_CARGO_EXAME, LOTACAO, EXAME_MEDICO,EMPRESA_DESCRITOR, CES_CARGO"
		Else
			wSql = "SELECT * FROM SAU_LOT_CARGO_EXAME, LOTACAO, EXAME_MEDICO,EMPRESA_DESCRITOR"
		End If
		
		wSql = wSql & " WHERE "
		wSql = wSql & " sleCodEmpresa =" & Chr(39) & fTextoSql(msleCodEmpresa) & Chr(39)
		wSql = wSql & " AND dcrCodEmpresa = sleCodEmpresa"
		wSql = wSql & " AND sleCodLotacao = lotCodLotacao AND lotHabilitado=0"
		wSql = wSql & " AND lotCodEmpresa = dcrCodEmpLotac"
		wSql = wSql & " AND sleCodExameMedico = exmCodExameMedico"
		wSql = wSql & " AND exmCodEmpresa = dcrCodEmpExMed"
		If mvarOrdemSet = 9 Then
			wSql = wSql & " AND sleCodCargo = CES_CARGO.CodCargo"
			wSql = wSql & " AND CES_CARGO.CodEmpresa = dcrCodEmpCargo"
		End If
		
		If pCtrlFilial Then
			If Val(msleNroFilial) > - 1 Then 
				wSql = wSql & " AND sleNroFilial = " & msleNroFilial
			End If
		Else 
			If Val(msleNroFilial) > 0 Then 
				wSql = wSql & " AND sleNroFilial = " & msleNroFilial
			End If
		End If
		
		If msleCodLotacao <> "" Then 
			wSql = wSql & " AND sleCodLotacao =" & Chr(39) & fTextoSql(msleCodLotacao) & Chr(39)
		End If
		
		If msleCodCargo <> "" Then 
			wSql = wSql & " AND sleCodCargo = '" & fTextoSql(msleCodCargo) & "'"
		End If
		
		' The key-filtered branch here adds lotação, cargo and optionally exam, but not the
		' branch; the branch comes only from the pCtrlFilial block above.
		If Not mvarTotalSet Then
			wSql = wSql & " AND sleCodLotacao =" & Chr(39) & fTextoSql(msleCodLotacao) & Chr(39)
			wSql = wSql & " AND sleCodCargo = '" & fTextoSql(msleCodCargo) & "'"
			If mvarExclExMed = 0 Then
				wSql = wSql & " AND sleCodExameMedico =" & Chr(39) & fTextoSql(msleCodExameMedico) & Chr(39)
			End If
		Else
			If mvarHablLotacSql = 1 Then
				wSql = wSql & " AND sleCodLotacao =" & Chr(39) & fTextoSql(msleCodLotacao) & Chr(39)
			End If
			If mvarOrdemSet = 9 Then
				wSql = wSql & " ORDER BY sleNroFilial, sleCodLotacao, CES_CARGO.Denominacao,sleCodCargo, sleCodExameMedico ASC"
			Else 
				wSql = wSql & " ORDER BY sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico ASC"
			End If
		End If
		mvarDset = mvarCn.Execute(wSql, , 0)
		
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		
ErrorHandlerExit: 
		Exit Sub
		
ErrorHandler: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		GoTo ErrorHandlerExit
	End Sub

    ''' <summary>
    ''' Fields not listed keep their type defaults: TotalSet False, OrdemSet, ExclExMed and
    ''' HablLotacSql 0, and numeric row values 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        ' -1 is the "not set" value checked by every lookup and loader except Exclui and Salva.
        mvarTipoBanco = - 1
        msleCodEmpresa = ""
        msleCodLotacao = ""
        msleCodCargo = ""
        msleCodExameMedico = ""
        mslrLDenominacao = ""
        mexmDenomExame = ""
        mCodGSE = ""
        mDenominacaoGSE = ""
        Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Closes the cursor whether called from Dispose or not; the connection set through BD stays
    ''' open for its owner.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class

''' <summary>
''' Values of ExclExMed: eBasTodos lists every exam of the lotação and cargo, not only CodExameMedico.
''' </summary>
Public Enum oSauLotExaCarg
    ''' <summary>
    ''' MontaSetCompl never reads ExclExMed, so this value affects only MontaSet, MontaSet2 and
    ''' MontaSet3.
    ''' </summary>
    eBasTodos = 1
End Enum
