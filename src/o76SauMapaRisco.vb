' Wraps one row of SAU_LOT_CARGO_RISCO as properties backed by private fields. The row's key is
' company, branch, lotação, cargo, risk group, risk and registration date. The caller assigns BD
' and TipoBanco and fills the key properties. It then either reads with MontaSet followed by
' repeated LeProximo calls, writes with BuscaChave followed by Salva, or deletes with Exclui. Each
' read copies the current recordset row into the fields through sMoveDados, so the properties show
' the row last loaded or the values last assigned. Outcomes come back through Retorno instead of
' exceptions: 0 after a load or write, 1 when no row remains, 2 after a failed precondition or an
' error, and 15 or 45 when Salva's mode does not match whether the key exists.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = VBLibrary.VB6Methods

''' <summary>
''' Disposing closes only the recordset this object opened through MontaSet; the connection handed
''' in through BD is left open for its owner.
''' </summary>
Friend Class o76SauMapaRisco
	Implements System.IDisposable
	'--------------------------------------------------------------------------------------------
	' Arquivo Físico:
	'           f76sal00.cls
	'---------------------------------------------------------------------------------------------
	' Versao           : 1
	' Criacao          : Em 14 de marco de 2005 as 00:00
	'---------------------------------------------------------------------------------------------
	'-----------------------------------------------------------------------------------
	' Status do Programador
	'-----------------------------------------------------------------------------------
	
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' Becomes True only after BuscaChave's query runs without error, and Salva refuses to write
	''' while it is False. Only a failed BuscaChave clears it, so after a key property changes,
	''' BuscaChave must be called again to refresh the existence answer Salva relies on.
	''' </summary>
	Private mvarBuscaChave As Boolean
	''' <summary>
	''' Connection supplied by the caller through BD; every statement in the class runs on it, and
	''' the class never opens or closes it.
	''' </summary>
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Recordset opened by MontaSet and advanced by LeProximo; sMoveDados reads its current row,
	''' and it is closed when MontaSet runs again or the object is disposed.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Result code of the last operation that set it. 0 means success, 1 means no row or end of the
	''' recordset, and 2 means a precondition failed or an error was trapped. Salva also uses 15 for
	''' an existing key in mode 1 and 45 for a missing key in other modes.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' False restricts MontaSet to one branch, lotação and cargo, and True lists the whole company.
	''' Assigning BD sets it to True, so TotalSet = False has to be assigned after BD to get the
	''' filtered query.
	''' </summary>
	Private mvarTotalSet As Boolean
	''' <summary>
	''' Only the value 9 has an effect: it adds CES_CARGO to the query and sorts by its Denominacao.
	''' Any other value, including the starting 0, keeps the four-table query.
	''' </summary>
	Private mvarOrdemSet As Short
	''' <summary>
	''' Passed with every key or record date to the CR77Lib date formatters, so each generated date
	''' literal follows the database type given here.
	''' </summary>
	Private mvarTipoBanco As Short
	''' <summary>
	''' Starts at 0, which makes the filtered MontaSet query match one exact key; it is read only
	''' when mvarTotalSet is False.
	''' </summary>
	Private mvarExclExRsc As Short
	''' <summary>
	''' Starts at 0, so company-wide queries carry no lotação filter until this is set to exactly 1.
	''' </summary>
	Private mvarHablLotSql As Short
	
	'-----------------------------------------------------------------------------------
	' Colunas do set
	'-----------------------------------------------------------------------------------
	
	Private mslrCodEmpresa As String
	Private mslrNroFilial As Short
	Private mslrCodLotacao As String
	Private mslrCodCargo As String
	Private mslrCodGrupoRisco As Short
	Private mslrCodRisco As Short
	''' <summary>
	''' Part of the key. It holds a date read from the database, "" when the column was null, or
	''' Nothing until assigned. Salva's insert writes NULL for both of the last two, since Trim of
	''' each gives "".
	''' </summary>
	Private mslrDataRegistro As Object
	Private mslrGerTipoExposicao As Short
	''' <summary>
	''' The Double measurement fields, this one and the Calor and Quimico ones alike, go through
	''' CR77Lib.oLib.CR_fFormataValor when read and CR_DesformatVlr when written.
	''' </summary>
	Private mslrGerNiveisMedidos As Double
	Private mslrGerNiveisTolerados As Double
	Private mslrGerDescricaoRisco As String
	Private mslrGerCausa As String
	Private mslrGerRiscoEliminado As Short
	Private mslrGerObservacao As String
	Private mslrRuidoImpacto As Short
	Private mslrRuidoTempoMaxExp As String
	Private mslrCalorDescanso As Short
	Private mslrCalorAtividade As Short
	Private mslrCalorIBUTG As Double
	Private mslrCalorTG As Double
	Private mslrCalorTU As Double
	Private mslrQuimicoPPM As Double
	Private mslrQuimicoMgm As Double
	Private mslrAcidPotencial As Short
	''' <summary>
	''' Filled only by sMoveDados from the joined SAU_CAD_RISCO and LOTACAO columns, which is why
	''' the matching properties have no setter.
	''' </summary>
	Private mslrDenomRisco As String
	Private mslrLDenominacao As String
	''' <summary>
	''' Holds a date, "" for a null column, or Nothing. On insert, Salva writes NULL when the
	''' trimmed value is blank. On update, it writes NULL for anything IsDate6 rejects.
	''' </summary>
	Private mslrGerDataEliminacaoRisco As Object
	Private mslrGerProtecaoEpiEpc As Short
	Private mslrGerIntensConcentracao As String
	Private mslrGerTecnicaUtilizada As String
	Private mslrGerRiscoIntPPP As Short
	
	''' <summary>
	''' Stored as text and written through CR_fCheckTexto, unlike the numeric Quimico fields.
	''' </summary>
	Private mslrQuimicoSubsAtiva As String
	
	Public Property GerDataEliminacaoRisco() As Object
		Get
			
			GerDataEliminacaoRisco = mslrGerDataEliminacaoRisco
			
		End Get
		Set(ByVal Value As Object)
			
			mslrGerDataEliminacaoRisco = Value
			
		End Set
	End Property
	Public Property GerProtecaoEpiEpc() As Short
		Get
			
			GerProtecaoEpiEpc = mslrGerProtecaoEpiEpc
			
		End Get
		Set(ByVal Value As Short)
			
			mslrGerProtecaoEpiEpc = Value
			
		End Set
	End Property
	Public Property GerIntensConcentracao() As String
		Get
			
			GerIntensConcentracao = mslrGerIntensConcentracao
			
		End Get
		Set(ByVal Value As String)
			
			mslrGerIntensConcentracao = Value
			
		End Set
	End Property
	Public Property GerTecnicaUtilizada() As String
		Get
			
			GerTecnicaUtilizada = mslrGerTecnicaUtilizada
			
		End Get
		Set(ByVal Value As String)
			
			mslrGerTecnicaUtilizada = Value
			
		End Set
	End Property
	Public Property GerRiscoIntPPP() As Short
		Get
			
			GerRiscoIntPPP = mslrGerRiscoIntPPP
			
		End Get
		Set(ByVal Value As Short)
			
			mslrGerRiscoIntPPP = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public WriteOnly Property HablLotSql() As Short
		Set(ByVal Value As Short)
			
			' Indica se o SQL de Execucao da Mapaa ira ou nao conter Lotacao
			mvarHablLotSql = Value '--- 0 Nao habilita a Lotacao
			'                      1 habilita a Lotacao
			
		End Set
	End Property
	
	'-----------------------------------------------------------------------------------
	Public Property QuimicoSubsAtiva() As String
		Get
			
			QuimicoSubsAtiva = mslrQuimicoSubsAtiva
			
		End Get
		Set(ByVal Value As String)
			
			' Campo Texto de 30 Caracteres , Indica o Percentual de Substancia Ativa
			mslrQuimicoSubsAtiva = Value
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public WriteOnly Property ExclExRsc() As Short
		Set(ByVal Value As Short)
			
			' Indica quando um Risco foi Excluido para nao retornar os Riscos anteriores
			mvarExclExRsc = Value '--- 0 Caso de Exclusao
			'                      1 Segue select normal
			
		End Set
	End Property
	
	'-----------------------------------------------------------------------------------
	Public ReadOnly Property LDenominacao() As String
		Get
			'Campo só de Leitura de 40 caracteres
			LDenominacao = mslrLDenominacao
			
		End Get
	End Property
	
	'-----------------------------------------------------------------------------------
	Public ReadOnly Property DenomRisco() As String
		Get
			'Campo só de Leitura de 40 Caracteres , que contem o nome do Risco
			DenomRisco = mslrDenomRisco
			
		End Get
	End Property
	
	
	
	'-----------------------------------------------------------------------------------
	Public Property CodEmpresa() As String
		Get
			
			CodEmpresa = mslrCodEmpresa
			
		End Get
		Set(ByVal Value As String)
			
			mslrCodEmpresa = Value
			
		End Set
	End Property
	
	'-----------------------------------------------------------------------------------
	Public Property NroFilial() As Short
		Get
			
			NroFilial = mslrNroFilial
			
		End Get
		Set(ByVal Value As Short)
			
			mslrNroFilial = Value
			
		End Set
	End Property
	
	'-----------------------------------------------------------------------------------
	Public Property CodLotacao() As String
		Get
			
			CodLotacao = mslrCodLotacao
			
		End Get
		Set(ByVal Value As String)
			
			mslrCodLotacao = Value
			
		End Set
	End Property
	
	'-----------------------------------------------------------------------------------
	Public Property CodCargo() As String
		Get
			
			CodCargo = mslrCodCargo
			
		End Get
		Set(ByVal Value As String)
			
			mslrCodCargo = Value
			
		End Set
	End Property
	
	'-----------------------------------------------------------------------------------
	Public Property CodGrupoRisco() As Short
		Get
			
			CodGrupoRisco = mslrCodGrupoRisco
			
		End Get
		Set(ByVal Value As Short)
			
			mslrCodGrupoRisco = Value
			
		End Set
	End Property
	
	'-----------------------------------------------------------------------------------
	Public Property CodRisco() As Short
		Get
			
			CodRisco = mslrCodRisco
			
		End Get
		Set(ByVal Value As Short)
			
			mslrCodRisco = Value
			
		End Set
	End Property
	
	'-----------------------------------------------------------------------------------
	Public Property DataRegistro() As Object
		Get
			
			DataRegistro = mslrDataRegistro
			
		End Get
		Set(ByVal Value As Object)
			
			mslrDataRegistro = Value
			
		End Set
	End Property
	
	'-----------------------------------------------------------------------------------
	Public Property GerTipoExposicao() As Short
		Get
			
			GerTipoExposicao = mslrGerTipoExposicao
			
		End Get
		Set(ByVal Value As Short)
			
			mslrGerTipoExposicao = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public Property GerNiveisMedidos() As Double
		Get
			
			GerNiveisMedidos = mslrGerNiveisMedidos
			
		End Get
		Set(ByVal Value As Double)
			
			mslrGerNiveisMedidos = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public Property GerNiveisTolerados() As Double
		Get
			
			GerNiveisTolerados = mslrGerNiveisTolerados
			
		End Get
		Set(ByVal Value As Double)
			
			mslrGerNiveisTolerados = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public Property GerDescricaoRisco() As String
		Get
			
			GerDescricaoRisco = mslrGerDescricaoRisco
			
		End Get
		Set(ByVal Value As String)
			
			mslrGerDescricaoRisco = Value
			
		End Set
	End Property
	
	'-----------------------------------------------------------------------------------
	Public Property GerCausa() As String
		Get
			
			GerCausa = mslrGerCausa
			
		End Get
		Set(ByVal Value As String)
			
			mslrGerCausa = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public Property GerRiscoEliminado() As Short
		Get
			
			GerRiscoEliminado = mslrGerRiscoEliminado
			
		End Get
		Set(ByVal Value As Short)
			
			mslrGerRiscoEliminado = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public Property GerObservacao() As String
		Get
			
			GerObservacao = mslrGerObservacao
			
		End Get
		Set(ByVal Value As String)
			
			mslrGerObservacao = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public Property RuidoImpacto() As Short
		Get
			
			RuidoImpacto = mslrRuidoImpacto
			
		End Get
		Set(ByVal Value As Short)
			
			mslrRuidoImpacto = Value
			
		End Set
	End Property
	
	'-----------------------------------------------------------------------------------
	Public Property RuidoTempoMaxExp() As String
		Get
			
			RuidoTempoMaxExp = mslrRuidoTempoMaxExp
			
		End Get
		Set(ByVal Value As String)
			
			mslrRuidoTempoMaxExp = Value
			
		End Set
	End Property
	
	'-----------------------------------------------------------------------------------
	Public Property CalorDescanso() As Short
		Get
			
			CalorDescanso = mslrCalorDescanso
			
		End Get
		Set(ByVal Value As Short)
			
			mslrCalorDescanso = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public Property CalorAtividade() As Short
		Get
			
			CalorAtividade = mslrCalorAtividade
			
		End Get
		Set(ByVal Value As Short)
			
			mslrCalorAtividade = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public Property CalorIBUTG() As Double
		Get
			
			CalorIBUTG = mslrCalorIBUTG
			
		End Get
		Set(ByVal Value As Double)
			
			mslrCalorIBUTG = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public Property CalorTG() As Double
		Get
			
			CalorTG = mslrCalorTG
			
		End Get
		Set(ByVal Value As Double)
			
			mslrCalorTG = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public Property CalorTU() As Double
		Get
			
			CalorTU = mslrCalorTU
			
		End Get
		Set(ByVal Value As Double)
			
			mslrCalorTU = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public Property QuimicoPPM() As Double
		Get
			
			QuimicoPPM = mslrQuimicoPPM
			
		End Get
		Set(ByVal Value As Double)
			
			mslrQuimicoPPM = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public Property QuimicoMgm() As Double
		Get
			
			QuimicoMgm = mslrQuimicoMgm
			
		End Get
		Set(ByVal Value As Double)
			
			mslrQuimicoMgm = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public Property AcidPotencial() As Short
		Get
			
			AcidPotencial = mslrAcidPotencial
			
		End Get
		Set(ByVal Value As Short)
			
			mslrAcidPotencial = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public Property BD() As ADODB.Connection
		Get
			
			BD = mvarCn
			
		End Get
		Set(ByVal Value As ADODB.Connection)
			
			mvarCn = Value
			' Assigning a connection also switches MontaSet to the company-wide query as a side
			' effect.
			mvarTotalSet = True
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public ReadOnly Property Retorno() As Short
		Get
			
			' Not cleared on entry to any method. BuscaChave never sets it, so after BuscaChave
			' this still shows the code of the previous operation.
			Retorno = mvarRetorno
			
		End Get
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			
			mvarTotalSet = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			
			mvarTipoBanco = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			
			mvarOrdemSet = Value
			
		End Set
	End Property
	
	
	'-----------------------------------------------------------------------------------
	' Duplica as aspas simples de um texto colocado entre aspas no SQL
	Private Function fSqlTexto(ByVal pTexto As String) As String
		' For example, D'Agua becomes D''Agua, so the value stays one literal inside the quotes
		' the callers add around it.
		fSqlTexto = Replace(pTexto, "'", "''")
	End Function
	
	
	'-----------------------------------------------------------------------------------
	Public Sub MontaSet(ByVal pEmpLotac As String, ByVal pEmpExMed As String)
		' Loads the first matching row into the fields and leaves mvarDset open so LeProximo can
		' walk the rest.
		Dim vSql As String
		
		vSql = ""
		
		' Both checks show a message box and return 2 before the error handler is armed, so no
		' query is attempted.
		If mvarCn Is Nothing Then
			VB6.MsgBox6("oSauMapRisco:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = - 1 Then
			VB6.MsgBox6("oSauMapRisco:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		
		On Error GoTo MontaSet_Err
		
		' Closing the previous recordset lets one object be reused for a new query; LeProximo then
		' walks only the new result.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		' With 9 the cargo table joins in so its Denominacao can drive the sort order further
		' down.
		If mvarOrdemSet = 9 Then
			vSql = "SELECT * FROM SAU_LOT_CARGO_RISCO, SAU_CAD_RISCO,LOTACAO,EMPRESA_DESCRITOR, CES_CARGO"
		Else
			vSql = "SELECT * FROM SAU_LOT_CARGO_RISCO, SAU_CAD_RISCO,LOTACAO,EMPRESA_DESCRITOR"
		End If
		
		' The joins tie each risk row to its SAU_CAD_RISCO entry and its LOTACAO entry. They do so
		' through dcrCodEmpExMed and dcrCodEmpLotac, read from the EMPRESA_DESCRITOR row of
		' slrCodEmpresa. A row lacking either match is not returned.
		vSql = vSql & " WHERE "
		vSql = vSql & " " & "slrCodEmpresa ='" & fSqlTexto(mslrCodEmpresa) & "'"
		vSql = vSql & " AND dcrCodEmpresa = slrCodEmpresa"
		vSql = vSql & " AND srsCodEmpresa = dcrCodEmpExMed"
		
		vSql = vSql & " AND slrCodGrupoRisco = srsCodGrupoRisco"
		vSql = vSql & " AND slrCodRisco = srsCodRisco"
		vSql = vSql & " AND slrCodLotacao = lotCodLotacao"
		vSql = vSql & " AND lotCodEmpresa = dcrCodEmpLotac"
		If mvarOrdemSet = 9 Then
			vSql = vSql & " AND slrCodCargo = CES_CARGO.CodCargo"
			vSql = vSql & " AND CES_CARGO.CodEmpresa = dcrCodEmpCargo"
		End If
		' The filtered branch always fixes branch, lotação and cargo from the current field
		' values.
		If mvarTotalSet = False Then
			vSql = vSql & " AND slrNroFilial = " & CStr(mslrNroFilial)
			vSql = vSql & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
			vSql = vSql & " AND slrCodCargo ='" & fSqlTexto(mslrCodCargo) & "'"
			
			' 0 narrows the query to the row with the exact seven-part key, with no ORDER BY. Any
			' other value lists every risk for this branch, lotação and cargo, grouped by risk
			' with the newest registration date first.
			If mvarExclExRsc = 0 Then
				vSql = vSql & " AND slrCodGrupoRisco = " & CStr(mslrCodGrupoRisco)
				vSql = vSql & " AND slrCodRisco = " & CStr(mslrCodRisco)
				' The CR_FormatData result is appended without surrounding quotes, so it must
				' supply the whole date literal for the database type.
				vSql = vSql & " AND slrDataRegistro = " & CR77Lib.oLib.CR_FormatData(mslrDataRegistro, mvarTipoBanco)
			Else
				vSql = vSql & " ORDER BY slrCodGrupoRisco,"
				vSql = vSql & " slrCodRisco ASC, slrDataRegistro DESC"
			End If
		Else
			' No branch filter applies here, so rows from every branch come back, sorted by branch
			' first; only HablLotSql = 1 narrows them to one lotação.
			If mvarHablLotSql = 1 Then
				vSql = vSql & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
			End If
			
			' With 9, rows inside a lotação are sorted by cargo denomination before cargo code.
			' Otherwise they are sorted by cargo code directly.
			If mvarOrdemSet = 9 Then
				vSql = vSql & " ORDER BY slrNroFilial, slrCodLotacao, CES_CARGO.Denominacao, slrCodCargo, slrCodGrupoRisco,"
				vSql = vSql & " slrCodRisco ASC, slrDataRegistro DESC"
			Else
				vSql = vSql & " ORDER BY slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco,"
				vSql = vSql & " slrCodRisco ASC, slrDataRegistro DESC"
			End If
		End If
		' An empty result sets 1 and leaves the fields holding whatever they held before the call.
		mvarDset = mvarCn.Execute(vSql, , 0)
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		' sMoveDados copies the first row and sets Retorno to 0, or to 2 if a column read fails.
		Call sMoveDados()
		Exit Sub
		
MontaSet_Err: 
		' Errors from closing the old recordset or running the query end here with 2. sMoveDados
		' handles its own errors and does not jump here.
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		Exit Sub
	End Sub
	
	'-----------------------------------------------------------------------------------
	Public Function BuscaChave() As Boolean
		' Checks whether a row with the full seven-part key exists and stores the answer in
		' mvarChaveExiste for Salva. It returns the same Boolean and leaves Retorno and the
		' MontaSet recordset untouched.
		Dim Sql As String
		Dim rsrec As ADODB.Recordset
		
		'---------------------------------------------------------------------
		
		Sql = ""
		
		' Returning here leaves mvarBuscaChave unchanged and the function result False.
		If mvarTipoBanco = - 1 Then
			VB6.MsgBox6("oClasse:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		
		On Error GoTo BuscaChave_ERR
		
		' Only the base table is queried, because just the presence of a row matters here.
		Sql = "SELECT * FROM SAU_LOT_CARGO_RISCO"
		Sql = Sql & " WHERE "
		Sql = Sql & " " & "slrCodEmpresa ='" & fSqlTexto(mslrCodEmpresa) & "'"
		Sql = Sql & " AND slrNroFilial = " & CStr(mslrNroFilial)
		Sql = Sql & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
		Sql = Sql & " AND slrCodCargo = '" & fSqlTexto(mslrCodCargo) & "'"
		Sql = Sql & " AND slrCodGrupoRisco = " & CStr(mslrCodGrupoRisco)
		Sql = Sql & " AND slrCodRisco = " & CStr(mslrCodRisco)
		Sql = Sql & " AND slrDataRegistro = " & CR77Lib.oLib.CR_FormatData(mslrDataRegistro, mvarTipoBanco)
		
		' The recordset is used only for its EOF state and is closed on the shared exit path
		' below.
		rsrec = mvarCn.Execute(Sql, , 0)
		If rsrec.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		' Set only once a query has run, which is the condition Salva checks before writing.
		mvarBuscaChave = True
BuscaChave_SAIDA: 
		'UPGRADE_NOTE: O objeto rsrec não pode ser destruído até que a coleta de lixo ocorra. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		If Not rsrec Is Nothing Then rsrec.Close()
		'UPGRADE_NOTE: O objeto rsrec não pode ser destruído até que a coleta de lixo ocorra. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		rsrec = Nothing
		Exit Function
BuscaChave_ERR: 
		' A failed query, including one on a connection never assigned, clears mvarBuscaChave so
		' Salva refuses to write; mvarChaveExiste keeps its earlier value.
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		' Resuming at the shared exit closes rsrec on the error path too.
		Resume BuscaChave_SAIDA
	End Function
	
	
	'-----------------------------------------------------------------------------------
	Public Sub Salva(ByVal pModo As Short)
		'pModo deve ser com o valor
		'1 - Salvar sem verificar a existencia (cuidado com o modo de
		'    utilizacao)
		'2 - O sistema verifica antes automicamente por ser o procedimento
		'    mais seguro
		Dim lExec As Short
		' Chooses INSERT or UPDATE from pModo and the mvarChaveExiste answer of the last
		' BuscaChave. Mode 1 inserts only a new key. Any other mode updates only an existing key.
		Dim sSql As String
		
		sSql = ""
		
		' Without a completed BuscaChave the existence flag has not been set for this key, so the
		' write is refused with 2.
		If mvarBuscaChave = False Then
			VB6.MsgBox6("oClasse:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo Salva_ERR
		
		' For example, after BuscaChave returned False, Salva(1) inserts and Salva(2) returns 45.
		' After it returned True, Salva(1) returns 15 and Salva(2) updates.
		If mvarChaveExiste = False Then
			If pModo = 1 Then
				lExec = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				lExec = 0
			End If
		End If
		
		If lExec = 1 Then
			' Insercao do registro
			sSql = "INSERT INTO SAU_LOT_CARGO_RISCO("
			' The 30 columns listed here must stay in the same order as the values appended below;
			' a new column needs an entry in both lists.
			sSql = sSql & "slrCodEmpresa,"
			sSql = sSql & "slrNroFilial,"
			sSql = sSql & "slrCodLotacao,"
			sSql = sSql & "slrCodCargo,"
			sSql = sSql & "slrCodGrupoRisco,"
			sSql = sSql & "slrCodRisco,"
			sSql = sSql & "slrDataRegistro,"
			sSql = sSql & "slrGerTipoExposicao,"
			sSql = sSql & "slrGerNiveisMedidos,"
			sSql = sSql & "slrGerNiveisTolerados,"
			sSql = sSql & "slrGerDescricaoRisco,"
			sSql = sSql & "slrGerCausa,"
			sSql = sSql & "slrGerRiscoEliminado,"
			sSql = sSql & "slrGerObservacao,"
			sSql = sSql & "slrRuidoImpacto,"
			sSql = sSql & "slrRuidoTempoMaxExp,"
			sSql = sSql & "slrCalorDescanso,"
			sSql = sSql & "slrCalorAtividade,"
			sSql = sSql & "slrCalorIBUTG,"
			sSql = sSql & "slrCalorTG,"
			sSql = sSql & "slrCalorTU,"
			sSql = sSql & "slrQuimicoPPM,"
			sSql = sSql & "slrQuimicoMgm,"
			sSql = sSql & "slrAcidPotencial,"
			sSql = sSql & "slrGerDataEliminacaoRisco,"
			sSql = sSql & "slrGerProtecaoEpiEpc,"
			sSql = sSql & "slrGerIntensConcentracao,"
			sSql = sSql & "slrGerTecnicaUtilizada,"
			sSql = sSql & "slrGerRiscoIntPPP,"
			sSql = sSql & "slrQuimicoSubsAtiva)"
			sSql = sSql & " VALUES ("
			
			' The quotes around text values are added here. Company and cargo pass through
			' fSqlTexto, while lotação and the free-text fields pass through
			' CR77Lib.oLib.CR_fCheckTexto instead.
			sSql = sSql & "'" & fSqlTexto(mslrCodEmpresa) & "',"
			sSql = sSql & CStr(mslrNroFilial) & ","
			sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto((mslrCodLotacao)) & "',"
			sSql = sSql & "'" & fSqlTexto(mslrCodCargo) & "',"
			sSql = sSql & CStr(mslrCodGrupoRisco) & ","
			sSql = sSql & CStr(mslrCodRisco) & ","
			
			' A blank or unset registration date is written as NULL. Any other value goes through
			' CR_FormatDataEdit with mvarTipoBanco, and its result is spliced in as the literal.
			If Trim(mslrDataRegistro) = "" Then
				sSql = sSql & "NULL" & ","
			Else
				sSql = sSql & CR77Lib.oLib.CR_FormatDataEdit(mslrDataRegistro, mvarTipoBanco, "") & ","
			End If
			sSql = sSql & CStr(mslrGerTipoExposicao) & ","
			' Double fields pass through CR_DesformatVlr and are appended unquoted, so its output
			' must be a valid numeric literal.
			sSql = sSql & CR77Lib.oLib.CR_DesformatVlr(mslrGerNiveisMedidos) & ","
			sSql = sSql & CR77Lib.oLib.CR_DesformatVlr(mslrGerNiveisTolerados) & ","
			sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto((mslrGerDescricaoRisco)) & "',"
			sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto((mslrGerCausa)) & "',"
			sSql = sSql & CStr(mslrGerRiscoEliminado) & ","
			sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto((mslrGerObservacao)) & "',"
			sSql = sSql & CStr(mslrRuidoImpacto) & ","
			sSql = sSql & "'" & fSqlTexto(mslrRuidoTempoMaxExp) & "',"
			sSql = sSql & CStr(mslrCalorDescanso) & ","
			sSql = sSql & CStr(mslrCalorAtividade) & ","
			sSql = sSql & CR77Lib.oLib.CR_DesformatVlr(mslrCalorIBUTG) & ","
			sSql = sSql & CR77Lib.oLib.CR_DesformatVlr(mslrCalorTG) & ","
			sSql = sSql & CR77Lib.oLib.CR_DesformatVlr(mslrCalorTU) & ","
			sSql = sSql & CR77Lib.oLib.CR_DesformatVlr(mslrQuimicoPPM) & ","
			sSql = sSql & CR77Lib.oLib.CR_DesformatVlr(mslrQuimicoMgm) & ","
			sSql = sSql & CStr(mslrAcidPotencial) & ","
			
			' Same blank rule as the registration date: Nothing or whitespace-only text becomes
			' NULL.
			If Trim(mslrGerDataEliminacaoRisco) = "" Then
				sSql = sSql & "NULL" & ","
			Else
				sSql = sSql & CR77Lib.oLib.CR_FormatDataEdit(mslrGerDataEliminacaoRisco, mvarTipoBanco, "") & ","
			End If
			sSql = sSql & CStr(mslrGerProtecaoEpiEpc) & ","
			sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto((mslrGerIntensConcentracao)) & "',"
			sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto((mslrGerTecnicaUtilizada)) & "',"
			sSql = sSql & CStr(mslrGerRiscoIntPPP) & ","
			
			sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto((mslrQuimicoSubsAtiva)) & "')"
		Else
			' The update never changes the seven key columns; they appear only in the WHERE
			' clause, so editing a key property and saving targets another row rather than
			' renaming this one.
			sSql = "UPDATE SAU_LOT_CARGO_RISCO SET "
			sSql = sSql & "slrGerTipoExposicao = " & CStr(mslrGerTipoExposicao) & ","
			sSql = sSql & "slrGerNiveisMedidos = " & CR77Lib.oLib.CR_DesformatVlr(mslrGerNiveisMedidos) & ","
			sSql = sSql & "slrGerNiveisTolerados = " & CR77Lib.oLib.CR_DesformatVlr(mslrGerNiveisTolerados) & ","
			sSql = sSql & "slrGerDescricaoRisco ='" & CR77Lib.oLib.CR_fCheckTexto((mslrGerDescricaoRisco)) & "',"
			sSql = sSql & "slrGerCausa ='" & CR77Lib.oLib.CR_fCheckTexto((mslrGerCausa)) & "',"
			sSql = sSql & "slrGerRiscoEliminado = " & CStr(mslrGerRiscoEliminado) & ","
			sSql = sSql & "slrGerObservacao ='" & CR77Lib.oLib.CR_fCheckTexto((mslrGerObservacao)) & "',"
			sSql = sSql & "slrRuidoImpacto = " & CStr(mslrRuidoImpacto) & ","
			sSql = sSql & "slrRuidoTempoMaxExp ='" & fSqlTexto(mslrRuidoTempoMaxExp) & "',"
			sSql = sSql & "slrCalorDescanso = " & CStr(mslrCalorDescanso) & ","
			sSql = sSql & "slrCalorAtividade = " & CStr(mslrCalorAtividade) & ","
			sSql = sSql & "slrCalorIBUTG = " & CR77Lib.oLib.CR_DesformatVlr(mslrCalorIBUTG) & ","
			sSql = sSql & "slrCalorTG = " & CR77Lib.oLib.CR_DesformatVlr(mslrCalorTG) & ","
			sSql = sSql & "slrCalorTU = " & CR77Lib.oLib.CR_DesformatVlr(mslrCalorTU) & ","
			sSql = sSql & "slrQuimicoPPM = " & CR77Lib.oLib.CR_DesformatVlr(mslrQuimicoPPM) & ","
			sSql = sSql & "slrQuimicoMgm = " & CR77Lib.oLib.CR_DesformatVlr(mslrQuimicoMgm) & ","
			sSql = sSql & "slrAcidPotencial = " & CStr(mslrAcidPotencial) & ","
			
			' Here the test is IsDate6: any value it does not accept as a date, including "" and
			' Nothing, is written as NULL.
			If Not VB6.IsDate6(mslrGerDataEliminacaoRisco) Then
				sSql = sSql & "slrGerDataEliminacaoRisco = NULL,"
			Else 
				sSql = sSql & "slrGerDataEliminacaoRisco = " & CR77Lib.oLib.CR_FormatDataEdit(mslrGerDataEliminacaoRisco, mvarTipoBanco, "") & ","
			End If
			
			sSql = sSql & "slrGerProtecaoEpiEpc = " & CStr(mslrGerProtecaoEpiEpc) & ","
			sSql = sSql & "slrGerIntensConcentracao ='" & CR77Lib.oLib.CR_fCheckTexto((mslrGerIntensConcentracao)) & "',"
			sSql = sSql & "slrGerTecnicaUtilizada ='" & CR77Lib.oLib.CR_fCheckTexto((mslrGerTecnicaUtilizada)) & "',"
			sSql = sSql & "slrGerRiscoIntPPP = " & CStr(mslrGerRiscoIntPPP) & ","
			
			sSql = sSql & "slrQuimicoSubsAtiva ='" & CR77Lib.oLib.CR_fCheckTexto((mslrQuimicoSubsAtiva)) & "'"
			sSql = sSql & " WHERE "
			sSql = sSql & " " & "slrCodEmpresa ='" & fSqlTexto(mslrCodEmpresa) & "'"
			sSql = sSql & " AND slrNroFilial = " & CStr(mslrNroFilial)
			sSql = sSql & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
			sSql = sSql & " AND slrCodCargo ='" & fSqlTexto(mslrCodCargo) & "'"
			sSql = sSql & " AND slrCodGrupoRisco = " & CStr(mslrCodGrupoRisco)
			sSql = sSql & " AND slrCodRisco = " & CStr(mslrCodRisco)
			' The key date uses CR_FormatData, the same formatter as BuscaChave and Exclui, so all
			' three build the same key condition.
			sSql = sSql & " AND slrDataRegistro = " & CR77Lib.oLib.CR_FormatData(mslrDataRegistro, mvarTipoBanco)
		End If
		' The affected row count is not read, so an update matching no row still ends with Retorno
		' 0.
		mvarCn.Execute(sSql)
		' Marking the key as existing means a following Salva(1) returns 15, while a Salva with
		' any other mode updates the row just inserted.
		mvarChaveExiste = True
		mvarRetorno = 0
Salva_SAIDA: 
		On Error GoTo 0
		Exit Sub
Salva_ERR: 
		' Any failure while building or running the statement ends with 2, and mvarChaveExiste
		' keeps its value because the line that sets it was not reached.
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume Salva_SAIDA
		
		
	End Sub
	
	'-----------------------------------------------------------------------------------
	Private Sub sMoveDados()
		' Copies every column of the current mvarDset row into the fields and then sets Retorno to
		' 0. Database nulls become "" for text and dates, and 0 for numbers.
		On Error GoTo MoveDados_ERR
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' Columns are looked up by name, so the recordset must come from MontaSet, whose joins
		' supply lotDenominacao and srsDenominacao as well.
		If IsDBNull(mvarDset.Fields("slrCodEmpresa").Value) Then
			mslrCodEmpresa = ""
		Else
			mslrCodEmpresa = mvarDset.Fields("slrCodEmpresa").Value
		End If
		If IsDBNull(mvarDset.Fields("slrNroFilial").Value) Then
			mslrNroFilial = 0
		Else
			mslrNroFilial = mvarDset.Fields("slrNroFilial").Value
		End If
		If IsDBNull(mvarDset.Fields("slrCodLotacao").Value) Then
			mslrCodLotacao = ""
		Else
			mslrCodLotacao = mvarDset.Fields("slrCodLotacao").Value
		End If
		If IsDBNull(mvarDset.Fields("slrCodCargo").Value) Then
			mslrCodCargo = ""
		Else
			mslrCodCargo = mvarDset.Fields("slrCodCargo").Value
		End If
		If IsDBNull(mvarDset.Fields("slrCodGrupoRisco").Value) Then
			mslrCodGrupoRisco = 0
		Else
			mslrCodGrupoRisco = mvarDset.Fields("slrCodGrupoRisco").Value
		End If
		If IsDBNull(mvarDset.Fields("slrCodRisco").Value) Then
			mslrCodRisco = 0
		Else
			mslrCodRisco = mvarDset.Fields("slrCodRisco").Value
		End If
		
		' A null registration date becomes "", which Salva's insert writes back as NULL.
		If IsDBNull(mvarDset.Fields("slrDataRegistro").Value) Then
			mslrDataRegistro = ""
		Else
			mslrDataRegistro = mvarDset.Fields("slrDataRegistro").Value
		End If
		
		If IsDBNull(mvarDset.Fields("slrGerTipoExposicao").Value) Then
			mslrGerTipoExposicao = 0
		Else
			mslrGerTipoExposicao = mvarDset.Fields("slrGerTipoExposicao").Value
		End If
		If IsDBNull(mvarDset.Fields("slrGerNiveisMedidos").Value) Then
			mslrGerNiveisMedidos = 0
		Else
			' Decimal columns go through CR_fFormataValor before landing in the Double fields; the
			' same applies to the other measurement columns below.
			mslrGerNiveisMedidos = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("slrGerNiveisMedidos").Value)
		End If
		If IsDBNull(mvarDset.Fields("slrGerNiveisTolerados").Value) Then
			mslrGerNiveisTolerados = 0
		Else
			mslrGerNiveisTolerados = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("slrGerNiveisTolerados").Value)
		End If
		If IsDBNull(mvarDset.Fields("slrGerDescricaoRisco").Value) Then
			mslrGerDescricaoRisco = ""
		Else
			mslrGerDescricaoRisco = mvarDset.Fields("slrGerDescricaoRisco").Value
		End If
		If IsDBNull(mvarDset.Fields("slrGerCausa").Value) Then
			mslrGerCausa = ""
		Else
			mslrGerCausa = mvarDset.Fields("slrGerCausa").Value
		End If
		If IsDBNull(mvarDset.Fields("slrGerRiscoEliminado").Value) Then
			mslrGerRiscoEliminado = 0
		Else
			mslrGerRiscoEliminado = mvarDset.Fields("slrGerRiscoEliminado").Value
		End If
		If IsDBNull(mvarDset.Fields("slrGerObservacao").Value) Then
			mslrGerObservacao = ""
		Else
			mslrGerObservacao = mvarDset.Fields("slrGerObservacao").Value
		End If
		If IsDBNull(mvarDset.Fields("slrRuidoImpacto").Value) Then
			mslrRuidoImpacto = 0
		Else
			mslrRuidoImpacto = mvarDset.Fields("slrRuidoImpacto").Value
		End If
		If IsDBNull(mvarDset.Fields("slrRuidoTempoMaxExp").Value) Then
			mslrRuidoTempoMaxExp = ""
		Else
			mslrRuidoTempoMaxExp = mvarDset.Fields("slrRuidoTempoMaxExp").Value
		End If
		If IsDBNull(mvarDset.Fields("slrCalorDescanso").Value) Then
			mslrCalorDescanso = 0
		Else
			mslrCalorDescanso = mvarDset.Fields("slrCalorDescanso").Value
		End If
		If IsDBNull(mvarDset.Fields("slrCalorAtividade").Value) Then
			mslrCalorAtividade = 0
		Else
			mslrCalorAtividade = mvarDset.Fields("slrCalorAtividade").Value
		End If
		If IsDBNull(mvarDset.Fields("slrCalorIBUTG").Value) Then
			mslrCalorIBUTG = 0
		Else
			mslrCalorIBUTG = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("slrCalorIBUTG").Value)
		End If
		If IsDBNull(mvarDset.Fields("slrCalorTG").Value) Then
			mslrCalorTG = 0
		Else
			mslrCalorTG = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("slrCalorTG").Value)
		End If
		If IsDBNull(mvarDset.Fields("slrCalorTU").Value) Then
			mslrCalorTU = 0
		Else
			mslrCalorTU = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("slrCalorTU").Value)
		End If
		If IsDBNull(mvarDset.Fields("slrQuimicoPPM").Value) Then
			mslrQuimicoPPM = 0
		Else
			mslrQuimicoPPM = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("slrQuimicoPPM").Value)
		End If
		If IsDBNull(mvarDset.Fields("slrQuimicoMgm").Value) Then
			mslrQuimicoMgm = 0
		Else
			mslrQuimicoMgm = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("slrQuimicoMgm").Value)
		End If
		If IsDBNull(mvarDset.Fields("slrAcidPotencial").Value) Then
			mslrAcidPotencial = 0
		Else
			mslrAcidPotencial = mvarDset.Fields("slrAcidPotencial").Value
		End If
		' These two come from the joined LOTACAO and SAU_CAD_RISCO tables and are the only sources
		' for LDenominacao and DenomRisco.
		If IsDBNull(mvarDset.Fields("lotDenominacao").Value) Then
			mslrLDenominacao = ""
		Else
			mslrLDenominacao = mvarDset.Fields("lotDenominacao").Value
		End If
		If IsDBNull(mvarDset.Fields("srsDenominacao").Value) Then
			mslrDenomRisco = ""
		Else
			mslrDenomRisco = mvarDset.Fields("srsDenominacao").Value
		End If
		If IsDBNull(mvarDset.Fields("slrGerDataEliminacaoRisco").Value) Then
			mslrGerDataEliminacaoRisco = ""
		Else
			mslrGerDataEliminacaoRisco = mvarDset.Fields("slrGerDataEliminacaoRisco").Value
		End If
		If IsDBNull(mvarDset.Fields("slrGerProtecaoEpiEpc").Value) Then
			mslrGerProtecaoEpiEpc = 0
		Else
			mslrGerProtecaoEpiEpc = mvarDset.Fields("slrGerProtecaoEpiEpc").Value
		End If
		If IsDBNull(mvarDset.Fields("slrGerIntensConcentracao").Value) Then
			mslrGerIntensConcentracao = ""
		Else
			mslrGerIntensConcentracao = mvarDset.Fields("slrGerIntensConcentracao").Value
		End If
		If IsDBNull(mvarDset.Fields("slrGerTecnicaUtilizada").Value) Then
			mslrGerTecnicaUtilizada = ""
		Else
			mslrGerTecnicaUtilizada = mvarDset.Fields("slrGerTecnicaUtilizada").Value
		End If
		
		If IsDBNull(mvarDset.Fields("slrGerRiscoIntPPP").Value) Then
			mslrGerRiscoIntPPP = 0
		Else
			mslrGerRiscoIntPPP = mvarDset.Fields("slrGerRiscoIntPPP").Value
		End If
		
		If IsDBNull(mvarDset.Fields("slrQuimicoSubsAtiva").Value) Then
			mslrQuimicoSubsAtiva = ""
		Else
			mslrQuimicoSubsAtiva = mvarDset.Fields("slrQuimicoSubsAtiva").Value
		End If
		
		mvarRetorno = 0
		Exit Sub
MoveDados_ERR: 
		' An error part way through leaves the fields already copied holding the new row while the
		' rest keep the old row's values; Retorno 2 marks that state.
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	
	
	Public Sub Exclui()
		' Deletes the row with the current seven-part key, then the SAU_LOT_CARGO_RISCO_EQUIP rows
		' that share that key. It leaves mvarChaveExiste as it was, so BuscaChave has to run again
		' before a later Salva.
		Dim vSql As String
		
		vSql = ""
		
		On Error GoTo Exclui_ERR
		
		vSql = "DELETE FROM SAU_LOT_CARGO_RISCO"
		vSql = vSql & " WHERE "
		vSql = vSql & " " & "slrCodEmpresa ='" & fSqlTexto(mslrCodEmpresa) & "'"
		vSql = vSql & " AND slrNroFilial = " & CStr(mslrNroFilial)
		vSql = vSql & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
		vSql = vSql & " AND slrCodCargo = '" & fSqlTexto(mslrCodCargo) & "'"
		vSql = vSql & " AND slrCodGrupoRisco = " & CStr(mslrCodGrupoRisco)
		vSql = vSql & " AND slrCodRisco = " & CStr(mslrCodRisco)
		vSql = vSql & " AND slrDataRegistro = " & CR77Lib.oLib.CR_FormatData(mslrDataRegistro, mvarTipoBanco)
		
		' The risk row goes first. An error here skips the equipment delete, while an error in the
		' second statement leaves the first deletion done; both cases end with 2.
		mvarCn.Execute(vSql)
		
		' The equipment table uses its own sre column prefix but the same key values and the same
		' date formatting as the statement above.
		vSql = "DELETE FROM SAU_LOT_CARGO_RISCO_EQUIP"
		vSql = vSql & " WHERE "
		vSql = vSql & " " & "sreCodEmpresa ='" & fSqlTexto(mslrCodEmpresa) & "'"
		vSql = vSql & " AND sreNroFilial = " & CStr(mslrNroFilial)
		vSql = vSql & " AND sreCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
		vSql = vSql & " AND sreCodCargo = '" & fSqlTexto(mslrCodCargo) & "'"
		vSql = vSql & " AND sreCodGrupoRisco = " & CStr(mslrCodGrupoRisco)
		vSql = vSql & " AND sreCodRisco = " & CStr(mslrCodRisco)
		vSql = vSql & " AND sreDataRegistro = " & CR77Lib.oLib.CR_FormatData(mslrDataRegistro, mvarTipoBanco)
		
		mvarCn.Execute(vSql)
		
		mvarRetorno = 0
		Exit Sub
Exclui_ERR: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	'-----------------------------------------------------------------------------------
	Public Sub LeProximo()
		' Errors are suppressed here; sMoveDados has its own handler and reports a failed copy as
		' 2 through Retorno.
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
		Else
			' Reaching the end sets 1 and leaves the fields with the last row's values, which is
			' the caller's signal to stop looping.
			mvarDset.MoveNext()
			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				Call sMoveDados()
			End If
		End If
	End Sub
	
	''' <summary>
	''' Called last from New, after all fields have their starting values.
	''' </summary>
	Private Sub Class_Initialize_VB6()
	End Sub
	
	
	'-----------------------------------------------------------------------------------
	' Fim da Classe.
	'-----------------------------------------------------------------------------------
	
	Private Sub Class_Terminate_VB6()
		' Destruição da Classe.
		On Error Resume Next
		
		' Only the recordset is closed; the connection from BD stays open. On Error Resume Next
		' keeps an already closed recordset from raising here.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		'UPGRADE_NOTE: O objeto mvarDset não pode ser destruído até que a coleta de lixo ocorra. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mvarDset = Nothing
	End Sub
	
	'UPGRADE_NOTE: A classe foi atualizada para implementar System.IDisposable. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A198CBEC-AC55-47A4-9D8B-4DBEF5724A40"'
	Public Sub New()
		' Text fields start as "". The Object date fields stay Nothing, and numeric fields and
		' flags keep their defaults, so TotalSet starts False and ExclExRsc, HablLotSql and
		' OrdemSet start at 0.
		MyBase.New()
		' Inicializacao da Classe
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		' -1 marks the database type as not yet informed; MontaSet and BuscaChave refuse to run
		' until TipoBanco replaces it.
		mvarTipoBanco = - 1
		mslrCodEmpresa = ""
		mslrCodLotacao = ""
		mslrCodCargo = ""
		mslrGerDescricaoRisco = ""
		mslrGerCausa = ""
		mslrGerObservacao = ""
		mslrRuidoTempoMaxExp = ""
		mslrDenomRisco = ""
		mslrLDenominacao = ""
		mslrGerIntensConcentracao = ""
		mslrGerTecnicaUtilizada = ""
		mslrQuimicoSubsAtiva = ""
		Class_Initialize_VB6()
	End Sub
	
	'UPGRADE_NOTE: A classe foi atualizada para implementar System.IDisposable. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A198CBEC-AC55-47A4-9D8B-4DBEF5724A40"'
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		' A second call is harmless, because the close is guarded by the Nothing check and the
		' field is cleared afterwards.
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	'UPGRADE_NOTE: A classe foi atualizada para implementar System.IDisposable. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A198CBEC-AC55-47A4-9D8B-4DBEF5724A40"'
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		' The disposing flag is not consulted; both paths run the same recordset cleanup.
		Class_Terminate_VB6()
	End Sub
End Class
