' Reads and writes rows of SAU_LOT_CARGO_EPI, keyed by company, branch number, lotacao, cargo and
' equipment code, by building SQL text and running it over an ADODB connection. To read, callers
' set BD and TipoBanco and the key properties, then call MontaSet, which loads the first row into
' the fields through sMoveDados; LeProximo then walks the remaining rows. To write, callers run
' BuscaChave before Salva, because Salva chooses between INSERT and UPDATE from what BuscaChave
' found; Exclui deletes by the full key. Each public action reports through Retorno, where 0 is
' success, 1 is no row and 2 is an error, and Salva adds codes 15 and 45.
Option Strict Off
Option Explicit On

Friend Class oSauLotCargoEpi
	Implements IDisposable
	
	''' <summary>
	''' Set by BuscaChave to whether a row with the current five key values exists; Salva uses it to
	''' decide between INSERT and UPDATE.
	''' </summary>
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' True once BuscaChave has finished without error, and Salva refuses to run while it is False.
	''' Changing the key properties does not clear it, so Salva relies on the result for whichever
	''' key BuscaChave last checked.
	''' </summary>
	Private mvarBuscaChave As Boolean
	
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Recordset opened by MontaSet and kept open so LeProximo can move through it; it is closed on
	''' the next MontaSet, Dispose or finalization.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	Private mvarRetorno As Short
	''' <summary>
	''' When True, MontaSet lists every row of the company in the order chosen by OrdemSet; when
	''' False, it filters by the full key instead.
	''' </summary>
	Private mvarTotalSet As Boolean
	''' <summary>
	''' Selects the ORDER BY in MontaSet's listing mode: 0, 1 and 2 are distinct orders, and any
	''' other value orders by eqiNroCA.
	''' </summary>
	Private mvarOrdemSet As Short
	''' <summary>
	''' -1 means "not informed", and MontaSet and BuscaChave stop when they see it; no other value
	''' is read in this class.
	''' </summary>
	Private mvarTipoBanco As Short
	Private mvarBDEsquema As String
	''' <summary>
	''' Only the value "CST0042" is tested; it adds CES_CARGO to MontaSet's join and ordering.
	''' </summary>
	Private mvarCdCustom As String
	
	'---------------------------------------------------------------
	' Colunas da tabela SAU_LOT_CARGO_EPI
	'---------------------------------------------------------------
	Private mlciCodEmpresa As String
	Private mlciNroFilial As Short
	Private mlciCodLotacao As String
	Private mlciCodCargo As String
	Private mlciCodEquipamento As String
	''' <summary>
	''' Filled from lotDenominacao of the joined LOTACAO row, so it is only set by MontaSet or
	''' LeProximo.
	''' </summary>
	Private mslrLDenominacao As String
	Private meqiDenomEquip As String
	Private meqiTipoEquip As String
	Private meqiNroCA As String
	
	Public ReadOnly Property TipoEquip() As String
		Get
			TipoEquip = meqiTipoEquip
		End Get
	End Property
	
	Public ReadOnly Property LDenominacao() As String
		Get
			LDenominacao = mslrLDenominacao
		End Get
	End Property
	
	Public ReadOnly Property DenomEquip() As String
		Get
			DenomEquip = meqiDenomEquip
		End Get
	End Property
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mlciCodEmpresa
		End Get
		Set(ByVal Value As String)
			mlciCodEmpresa = Value
		End Set
	End Property
	
	Public Property NroFilial() As Short
		Get
			NroFilial = mlciNroFilial
		End Get
		Set(ByVal Value As Short)
			mlciNroFilial = Value
		End Set
	End Property
	
	Public Property CodLotacao() As String
		Get
			CodLotacao = mlciCodLotacao
		End Get
		Set(ByVal Value As String)
			mlciCodLotacao = Value
		End Set
	End Property
	
	Public Property CodCargo() As String
		Get
			CodCargo = mlciCodCargo
		End Get
		Set(ByVal Value As String)
			mlciCodCargo = Value
		End Set
	End Property
	
	Public Property CodEquipamento() As String
		Get
			CodEquipamento = mlciCodEquipamento
		End Get
		Set(ByVal Value As String)
			mlciCodEquipamento = Value
		End Set
	End Property
	
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			' Assigning a connection also switches TotalSet on, so a keyed lookup must set
			' TotalSet to False after BD, not before.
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
	
	Public WriteOnly Property CdCustom() As String
		Set(ByVal Value As String)
			mvarCdCustom = Value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mvarOrdemSet = Value
		End Set
	End Property
	
	Public WriteOnly Property BDEsquema() As String
		Set(ByVal Value As String)
			mvarBDEsquema = Value
			' Normalises the prefix placed before every table name: "dbo" becomes "dbo.", "dbo."
			' stays as is, and an empty value leaves the tables unqualified.
			If mvarBDEsquema <> "" Then
				If Right(mvarBDEsquema, 1) <> "." Then
					mvarBDEsquema = mvarBDEsquema & "."
				End If
			End If
		End Set
	End Property
	
	Private Function fAspas(ByVal pTexto As String) As String
		' Doubles single quotes so a value such as O'Neil is written as O''Neil and stays inside
		' the quoted SQL literal.
		fAspas = Replace(pTexto, "'", "''")
	End Function
	
	Public Sub MontaSet()
		' ---------------------------------------------------------------------------------------
		' Funcao.....: MontaSet
		' Parametros.: Nenhum
		' Retorno....: Nenhum
		' Observacoes: Monta uma Clausula WHERE e executa um comando SQL atraves da conexao
		' em um objeto Recordset
		' ---------------------------------------------------------------------------------------
		
		Dim wSQL As String
		
		wSQL = ""
		
		' Both checks set Retorno to 2 and leave any previously opened recordset and loaded fields
		' untouched.
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oSauLotCargoEpi:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oSauLotCargoEpi:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo ErrorHandler
		
		' Closes the recordset from an earlier call so that only one stays open per instance.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
        ' The tables are joined in the WHERE clause rather than with JOIN syntax, so the FROM list
        ' and the conditions below must stay in step.
        If mvarCdCustom = "CST0042" Then
            wSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_LOT_CARGO_EPI, " & mvarBDEsquema & "LOTACAO, " & mvarBDEsquema & "EQUIPAMENTO, " & mvarBDEsquema & "EMPRESA_DESCRITOR, " & mvarBDEsquema & "CES_CARGO"
        Else
            wSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_LOT_CARGO_EPI, " & mvarBDEsquema & "LOTACAO, " & mvarBDEsquema & "EQUIPAMENTO, " & mvarBDEsquema & "EMPRESA_DESCRITOR"
        End If
		wSQL = wSQL & " WHERE "
		wSQL = wSQL & " lciCodEmpresa ='" & fAspas(mlciCodEmpresa) & "'"
		wSQL = wSQL & " AND dcrCodEmpresa = lciCodEmpresa"
		' lotHabilitado=0 keeps only lotacao rows with that flag value, so an entry whose lotacao
		' does not match is not returned even though it exists in SAU_LOT_CARGO_EPI.
		wSQL = wSQL & " AND lciCodLotacao = lotCodLotacao AND lotHabilitado=0"
		wSQL = wSQL & " AND lotCodEmpresa = dcrCodEmpLotac"
		wSQL = wSQL & " AND lciCodEquipamento = eqiCodEquipamento"
        wSQL = wSQL & " AND eqiCodEmpresa = dcrCodEmpEquip"
        If mvarCdCustom = "CST0042" Then
            wSQL = wSQL & " AND lciCodCargo = CES_CARGO.CodCargo"
            wSQL = wSQL & " AND CES_CARGO.CodEmpresa = dcrCodEmpCargo"
        End If
		
		' The keyed filter gets no ORDER BY. An empty CodEquipamento drops the equipment condition
		' and returns every equipment for that branch, lotacao and cargo.
		If Not mvarTotalSet Then
			wSQL = wSQL & " AND lciNroFilial = " & CStr(mlciNroFilial)
			wSQL = wSQL & " AND lciCodLotacao ='" & fAspas(mlciCodLotacao) & "'"
			wSQL = wSQL & " AND lciCodCargo = '" & fAspas(mlciCodCargo) & "'"
			
			If mlciCodEquipamento <> "" Then
				wSQL = wSQL & " AND lciCodEquipamento ='" & fAspas(mlciCodEquipamento) & "'"
			End If
		Else
            ' Under CST0042, each order inserts the cargo name (CES_CARGO.Denominacao) before the
            ' cargo code.
            If mvarCdCustom = "CST0042" Then
                If mvarOrdemSet = 0 Then
                    wSQL = wSQL & " ORDER BY lciNroFilial, lciCodLotacao, CES_CARGO.Denominacao, lciCodCargo, lciCodEquipamento ASC"
                ElseIf mvarOrdemSet = 1 Then
                    wSQL = wSQL & " ORDER BY lciNroFilial, lciCodLotacao, CES_CARGO.Denominacao, lciCodCargo, eqiDenominacao ASC, eqiCodEquipamento ASC"
                ElseIf mvarOrdemSet = 2 Then
                    wSQL = wSQL & " ORDER BY lciNroFilial, lciCodLotacao, CES_CARGO.Denominacao, lciCodCargo, eqiTipoEquipamento ASC, eqiCodEquipamento ASC"
                Else
                    wSQL = wSQL & " ORDER BY lciNroFilial, lciCodLotacao, CES_CARGO.Denominacao, lciCodCargo, eqiNroCA ASC, eqiCodEquipamento ASC"
                End If
            Else
                If mvarOrdemSet = 0 Then
                    wSQL = wSQL & " ORDER BY lciNroFilial, lciCodLotacao, lciCodCargo, lciCodEquipamento ASC"
                ElseIf mvarOrdemSet = 1 Then
                    wSQL = wSQL & " ORDER BY lciNroFilial, lciCodLotacao, lciCodCargo, eqiDenominacao ASC, eqiCodEquipamento ASC"
                ElseIf mvarOrdemSet = 2 Then
                    wSQL = wSQL & " ORDER BY lciNroFilial, lciCodLotacao, lciCodCargo, eqiTipoEquipamento ASC, eqiCodEquipamento ASC"
                Else
                    wSQL = wSQL & " ORDER BY lciNroFilial, lciCodLotacao, lciCodCargo, eqiNroCA ASC, eqiCodEquipamento ASC"
                End If
            End If
		End If
		
		mvarDset = mvarCn.Execute(wSQL, , 0)
		
		' Only the first row is copied into the fields here; the rest are reached through
		' LeProximo.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		Else
			sMoveDados()
		End If
		Exit Sub
		
ErrorHandler: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub
	
	Public ReadOnly Property NroCA() As String
		Get
			NroCA = meqiNroCA
		End Get
	End Property
	
	''' <summary>
	''' Checks for an exact match on all five key values and returns True when one exists. Unlike
	''' MontaSet it does not check BD first, so a missing connection shows up only through the error
	''' handler.
	''' </summary>
	Public Function BuscaChave() As Boolean
		Dim wSQL As String
		Dim Dset As ADODB.Recordset
		
		wSQL = ""
		
		' Returns False without touching mvarBuscaChave, so Salva still sees the result of the
		' previous successful check.
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oSauLotCargoEpi:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		
		On Error GoTo ErrorHandler
		
		wSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_LOT_CARGO_EPI"
		wSQL = wSQL & " WHERE "
		wSQL = wSQL & " lciCodEmpresa ='" & fAspas(mlciCodEmpresa) & "'"
		wSQL = wSQL & " AND lciNroFilial = " & CStr(mlciNroFilial)
		wSQL = wSQL & " AND lciCodLotacao ='" & fAspas(mlciCodLotacao) & "'"
		wSQL = wSQL & " AND lciCodCargo = '" & fAspas(mlciCodCargo) & "'"
		wSQL = wSQL & " AND lciCodEquipamento ='" & fAspas(mlciCodEquipamento) & "'"
		
		Dset = mvarCn.Execute(wSQL, , 0)
		
		If Dset.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		
		mvarBuscaChave = True
		
' Reached on both the success and the error path, so the temporary recordset is always released.
ErrorHandlerExit: 
		If Not Dset Is Nothing Then
			Dset.Close()
		End If
		Dset = Nothing
		Exit Function
		
ErrorHandler: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume ErrorHandlerExit
	End Function
	
	''' <summary>
	''' pModo 1 requests an insert, and any other value an update. Example: if the key already
	''' exists, pModo 1 sets Retorno to 15; if the key is missing, pModo 0 sets Retorno to 45.
	''' Neither case runs any SQL.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
        Dim wSQL As String
        Dim wModo As Short

        wSQL = ""

		If mvarBuscaChave = False Then
			VBLibrary.VB6Methods.MsgBox6("oSauLotCargoEpi:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo ErrorHandler
		
		If mvarChaveExiste = False Then
			If pModo = 1 Then
				wModo = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				wModo = 0
			End If
		End If
		
' Target of the retry in the error handler, which rebuilds the statement from the current field
' values and runs it again.
MontaComando: 
		If wModo = 1 Then
			wSQL = "INSERT INTO " & mvarBDEsquema & "SAU_LOT_CARGO_EPI("
			wSQL = wSQL & "lciCodEmpresa,"
			wSQL = wSQL & "lciNroFilial,"
			wSQL = wSQL & "lciCodLotacao,"
			wSQL = wSQL & "lciCodCargo,"
			wSQL = wSQL & "lciCodEquipamento)"
			wSQL = wSQL & " VALUES ("
			wSQL = wSQL & "'" & fAspas(mlciCodEmpresa) & "',"
			wSQL = wSQL & CStr(mlciNroFilial) & ","
			wSQL = wSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mlciCodLotacao) & "',"
			wSQL = wSQL & "'" & fAspas(mlciCodCargo) & "',"
			wSQL = wSQL & "'" & fAspas(mlciCodEquipamento) & "')"
		Else
			' The only column set is lciCodEquipamento, to its own value, and the same column is
			' matched in the WHERE clause, so the row keeps its key values.
			wSQL = "UPDATE " & mvarBDEsquema & "SAU_LOT_CARGO_EPI SET "
			wSQL = wSQL & "lciCodEquipamento = lciCodEquipamento"
			wSQL = wSQL & " WHERE "
			wSQL = wSQL & " lciCodEmpresa ='" & fAspas(mlciCodEmpresa) & "'"
			wSQL = wSQL & " AND lciNroFilial = " & CStr(mlciNroFilial)
			wSQL = wSQL & " AND lciCodLotacao ='" & fAspas(mlciCodLotacao) & "'"
			wSQL = wSQL & " AND lciCodCargo = '" & fAspas(mlciCodCargo) & "'"
			wSQL = wSQL & " AND lciCodEquipamento ='" & fAspas(mlciCodEquipamento) & "'"
		End If
		
		mvarCn.Execute(wSQL)
		
		mvarRetorno = 0
		
ErrorHandlerExit: 
		Exit Sub
		
ErrorHandler: 
		' A retry answer from the error routine loops back to MontaComando with no limit; any
		' other answer sets Retorno to 2.
		If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = vbRetry Then
			Resume MontaComando
		End If
		mvarRetorno = 2
		Resume ErrorHandlerExit
	End Sub
	
	''' <summary>
	''' Copies the current recordset row into the fields, turning database nulls into "" for text
	''' columns and 0 for the branch number.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo ErrorHandler
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
		Else
			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				If IsDBNull(mvarDset.Fields("lciCodEmpresa").Value) Then
					mlciCodEmpresa = ""
				Else
					mlciCodEmpresa = mvarDset.Fields("lciCodEmpresa").Value
				End If
				If IsDBNull(mvarDset.Fields("lciNroFilial").Value) Then
					mlciNroFilial = 0
				Else
					mlciNroFilial = mvarDset.Fields("lciNroFilial").Value
				End If
				If IsDBNull(mvarDset.Fields("lciCodLotacao").Value) Then
					mlciCodLotacao = ""
				Else
					mlciCodLotacao = mvarDset.Fields("lciCodLotacao").Value
				End If
				If IsDBNull(mvarDset.Fields("lciCodCargo").Value) Then
					mlciCodCargo = ""
				Else
					mlciCodCargo = mvarDset.Fields("lciCodCargo").Value
				End If
				If IsDBNull(mvarDset.Fields("lciCodEquipamento").Value) Then
					mlciCodEquipamento = ""
				Else
					mlciCodEquipamento = mvarDset.Fields("lciCodEquipamento").Value
				End If
				If IsDBNull(mvarDset.Fields("lotDenominacao").Value) Then
					mslrLDenominacao = ""
				Else
					mslrLDenominacao = mvarDset.Fields("lotDenominacao").Value
				End If
				If IsDBNull(mvarDset.Fields("eqiDenominacao").Value) Then
					meqiDenomEquip = ""
				Else
					meqiDenomEquip = mvarDset.Fields("eqiDenominacao").Value
				End If
				If IsDBNull(mvarDset.Fields("eqiTipoEquipamento").Value) Then
					meqiTipoEquip = ""
				Else
					meqiTipoEquip = mvarDset.Fields("eqiTipoEquipamento").Value
				End If
				If IsDBNull(mvarDset.Fields("eqiNroCA").Value) Then
					meqiNroCA = ""
				Else
					meqiNroCA = mvarDset.Fields("eqiNroCA").Value
				End If
				
				mvarRetorno = 0
			End If
		End If
		Exit Sub
		
ErrorHandler: 
		' A return of 5 resumes at the next statement, so the failing column keeps its previous
		' value and copying continues; any other answer sets Retorno to 2 and stops.
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
			Case 5
				Resume Next
			Case Else
				mvarRetorno = 2
		End Select
	End Sub
	
	''' <summary>
	''' Deletes the row matching all five key values without checking the connection first. A key
	''' that matches no row still ends with Retorno 0.
	''' </summary>
	Public Sub Exclui()
		Dim wSQL As String

        wSQL = ""

        On Error GoTo ErrorHandler
		
		wSQL = "DELETE FROM " & mvarBDEsquema & "SAU_LOT_CARGO_EPI"
		wSQL = wSQL & " WHERE "
		wSQL = wSQL & " lciCodEmpresa ='" & fAspas(mlciCodEmpresa) & "'"
		wSQL = wSQL & " AND lciNroFilial = " & CStr(mlciNroFilial)
		wSQL = wSQL & " AND lciCodLotacao ='" & fAspas(mlciCodLotacao) & "'"
		wSQL = wSQL & " AND lciCodCargo = '" & fAspas(mlciCodCargo) & "'"
		wSQL = wSQL & " AND lciCodEquipamento ='" & fAspas(mlciCodEquipamento) & "'"
		
		mvarCn.Execute(wSQL)
		
		mvarRetorno = 0
		Exit Sub
		
ErrorHandler: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	Public Sub LeProximo()
		' Errors are ignored here, so a failed MoveNext leaves Retorno unchanged unless the EOF
		' test then sets it.
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
		Else
			' Advances before loading, so the first call after MontaSet loads the second row.
			mvarDset.MoveNext()
			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				sMoveDados()
			End If
		End If
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	Private Sub Class_Terminate_VB6()
		' Errors are ignored here so that closing an already closed or broken recordset does not
		' raise during disposal or finalization.
		On Error Resume Next
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	''' <summary>
	''' Starts with no connection, TipoBanco at -1 and empty keys (branch number 0), so BD and
	''' TipoBanco must be set before any query.
	''' </summary>
	Public Sub New()
		MyBase.New()
		
		mvarChaveExiste = False

        mvarBuscaChave = False
		
		mvarCn = Nothing
		mvarDset = Nothing
		
		mvarTipoBanco = -1
		
		mvarBDEsquema = ""
		mvarCdCustom = ""
		
		mlciCodEmpresa = ""
		
		mlciCodLotacao = ""
		mlciCodCargo = ""
		mlciCodEquipamento = ""
		
		mslrLDenominacao = ""
		
		meqiDenomEquip = ""
		meqiTipoEquip = ""
		meqiNroCA = ""
		
		Class_Initialize_VB6()
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_VB6()
		MyBase.Finalize()
	End Sub
	''' <summary>
	''' Closes the kept recordset and suppresses finalization so the same cleanup does not run a
	''' second time.
	''' </summary>
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
