' Keeps the SAU_MEDICAM_FARMACIA row for one medicine at a company, branch and lotação, holding
' its quantity, and reads it alongside descriptive data. MontaSet joins that table with
' SAU_MEDICAMENTO and the TPMEDICA and TPQTDE lookup tables, keeps the result open in mvarDset and
' copies its first row into the properties through sMoveDados; LeProximo steps through the
' remaining rows. BuscaChave checks whether the four-part key exists and sets the flags that Salva
' needs before it picks INSERT or UPDATE. Outcomes go to Retorno: 0 for success, 2 for a failed
' precondition or database error, and 1 from MontaSet and LeProximo when no row is left.
Option Strict Off
Option Explicit On

Friend Class oSauMedFarm
	Implements System.IDisposable
	
	''' <summary>
	''' Written only by BuscaChave: True when the last lookup found the key. Salva uses it to choose
	''' between INSERT and UPDATE.
	''' </summary>
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' Becomes True after a BuscaChave without error and is not cleared by Salva or by key changes,
	''' so Salva keeps trusting the last lookup until BuscaChave runs again.
	''' </summary>
	Private mvarBuscaChave As Boolean
	
	
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Recordset from the last MontaSet, walked by LeProximo and closed on the next MontaSet or on
	''' Dispose.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	
	Private mvarRetorno As Short
	
	''' <summary>
	''' False makes MontaSet look up the single medicine in CodMedicamento; True lists every
	''' medicine of the lotação ordered by code.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' -1 marks the type as not informed; MontaSet and BuscaChave refuse to run while it stays -1.
	''' </summary>
	Private mvarTipoBanco As Short
	
	Private msmfCodEmpresa As String
	Private msmfNroFilial As Short
	''' <summary>
	''' Part of the four-column key with company, branch and medicine code; every query in this
	''' class filters on it.
	''' </summary>
	Private msmfCodLotacao As String
	Private msmfCodMedicamento As Integer
	''' <summary>
	''' Passes through CR77Lib's CR_DesformatVlr on the way into SQL and through CR_fFormataValor
	''' when read back.
	''' </summary>
	Private msmfQuantidade As Double
	''' <summary>
	''' These three names come only from MontaSet's joins and have no setters; Salva never writes
	''' them.
	''' </summary>
	Private mmdcDenomMedicamento As String
	Private mmdcNomeTipoMedicamento As String
	Private mmdcNomeQtdeMedicamento As String
	
	
	'**************************************************************
	'* Indica o Valor da propriedade mdcDenomMedicamento
	'**************************************************************
	Public ReadOnly Property DenomMedicamento() As String
		Get
			DenomMedicamento = mmdcDenomMedicamento
		End Get
	End Property
	
	'**************************************************************
	'* Indica o Valor da propriedade mdcNomeQtdeMedicamento
	'**************************************************************
	Public ReadOnly Property NomeQtdeMedicamento() As String
		Get
			NomeQtdeMedicamento = mmdcNomeQtdeMedicamento
		End Get
	End Property
	
	'**************************************************************
	'* Indica o Valor da propriedade mdcNomeTipoMedicamento
	'**************************************************************
	Public ReadOnly Property NomeTipoMedicamento() As String
		Get
			NomeTipoMedicamento = mmdcNomeTipoMedicamento
		End Get
	End Property
	
	'**************************************************************
	'* Preenche/Indica o Valor da propriedade smfCodEmpresa
	'**************************************************************
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = msmfCodEmpresa
		End Get
		Set(ByVal Value As String)
			msmfCodEmpresa = Value
		End Set
	End Property
	
	'**************************************************************
	'* Preenche/Indica o Valor da propriedade smfNroFilial
	'**************************************************************
	Public Property NroFilial() As Short
		Get
			NroFilial = msmfNroFilial
		End Get
		Set(ByVal Value As Short)
			msmfNroFilial = Value
		End Set
	End Property
	
	'**************************************************************
	'* Preenche/Indica o Valor da propriedade smfCodLotacao
	'**************************************************************
	Public Property CodLotacao() As String
		Get
			CodLotacao = msmfCodLotacao
		End Get
		Set(ByVal Value As String)
			msmfCodLotacao = Value
		End Set
	End Property
	
	'**************************************************************
	'* Preenche/Indica o Valor da propriedade smfCodMedicamento
	'**************************************************************
	Public Property CodMedicamento() As Integer
		Get
			CodMedicamento = msmfCodMedicamento
		End Get
		Set(ByVal Value As Integer)
			msmfCodMedicamento = Value
		End Set
	End Property
	
	'**************************************************************
	'* Preenche/Indica o Valor da propriedade smfQuantidade
	'**************************************************************
	Public Property Quantidade() As Double
		Get
			Quantidade = msmfQuantidade
		End Get
		Set(ByVal Value As Double)
			msmfQuantidade = Value
		End Set
	End Property
	
	'**************************************************************
	'* Preenche/Indica a conexão com o banco de dados a ser utilizada
	'**************************************************************
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			' Setting the connection turns on the full listing, so TotalSet False must be assigned
			' after BD to get a single medicine.
			mvarCn = Value
			mvarTotalSet = True
		End Set
	End Property
	
	'**************************************************************
	'* Informa o resultado da execução de um método
	'**************************************************************
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	'**************************************************************
	'* Informa se o Set é Total ou parcial
	'**************************************************************
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	'**************************************************************
	'* Informa o Tipo do Banco de Dados utilizado
	'**************************************************************
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	
	'**************************************************************
	'* Informa o campo pela qual o Select deve ser ordenado
	'**************************************************************
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mvarOrdemSet = Value
		End Set
	End Property
	'**************************************************************
	'* Monta o Recordset do Método
	'**************************************************************
	Public Sub MontaSet(ByVal pEmpExMed As String)
		
		Dim sSQL As String
		
		' pEmpExMed selects the company whose SAU_MEDICAMENTO rows are joined, independent of
		' CodEmpresa, which filters the pharmacy rows.
		sSQL = ""
		' Both checks exit with Retorno 2 before the error trap is armed and keep any earlier
		' recordset open.
		If mvarCn Is Nothing Then 
			VBLibrary.VB6Methods.MsgBox6("oSauMedFarm:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = -1 Then 
			VBLibrary.VB6Methods.MsgBox6("oSauMedFarm:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		
		On Error GoTo TrataErro
		' The old recordset is released before the new query. An empty new result leaves the
		' properties holding the last row read.
		If Not mvarDset Is Nothing Then 
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		' TPMEDICA and TPQTDE both provide a cadDenominacao column, so the aliases TPM and TPQ let
		' sMoveDados read the medicine-type name and the quantity-unit name separately.
		sSQL = "SELECT SAU_MEDICAM_FARMACIA.*, TPMEDICA.cadDenominacao as TPM,"
		
		sSQL = sSQL & " TPQTDE.cadDenominacao as TPQ, SAU_MEDICAMENTO.*"
		
		sSQL = sSQL & " FROM SAU_MEDICAM_FARMACIA, TPMEDICA, TPQTDE, SAU_MEDICAMENTO"
		
		sSQL = sSQL & " WHERE "
		
		sSQL = sSQL & " smfCodEmpresa ='" & Replace(msmfCodEmpresa, "'", "''") & "'"
		
		sSQL = sSQL & " AND smfNroFilial = " & msmfNroFilial
		
		sSQL = sSQL & " AND smfCodLotacao ='" & Replace(msmfCodLotacao, "'", "''") & "'"
		
		' Each result row needs a SAU_MEDICAMENTO row under company pEmpExMed plus matching
		' TPMEDICA and TPQTDE rows, so a pharmacy row missing any of them is left out.
		sSQL = sSQL & " AND smfCodMedicamento = mdcCodMedicamento"
		
		sSQL = sSQL & " AND mdcCodEmpresa = '" & Replace(pEmpExMed, "'", "''") & "'"
		
		sSQL = sSQL & " AND mdcTipoMedicamento = TPMEDICA.cadCodDetAssunto"
		
		sSQL = sSQL & " AND mdcTipoQuantidade = TPQTDE.cadCodDetAssunto"
		
		' Example with TotalSet False and medicine 120: the filter "AND smfCodMedicamento = 120"
		' is added and no ORDER BY. With True, the query instead ends in "ORDER BY
		' smfCodMedicamento".
		If mvarTotalSet = False Then 
			
			sSQL = sSQL & " AND smfCodMedicamento = " & msmfCodMedicamento
		Else 
			
			sSQL = sSQL & " ORDER BY smfCodMedicamento"
		End If 
		
		' Kept in mvarDset so that LeProximo continues from the row loaded here.
		mvarDset = mvarCn.Execute(sSQL,  , 0)
		
		' No row gives Retorno 1 with the properties untouched; otherwise sMoveDados copies the
		' first row and sets Retorno itself.
		If mvarDset.EOF = True Then 
			mvarRetorno = 1
		Else 
			sMoveDados()
		End If 
		Exit Sub
		
' ADO errors are reported through the CR77Lib handler and turned into Retorno 2.
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub
	'**************************************************************
	'* Busca as informações do objeto pela chave primária
	'**************************************************************
	Public Function BuscaChave() As Boolean
		
		Dim sSQL As String
		Dim rss As ADODB.Recordset
		
		' Checks existence in SAU_MEDICAM_FARMACIA alone by the four key properties, leaving the
		' properties and mvarDset unchanged.
		sSQL = ""
		' This exit sets neither Retorno nor the flags, so it returns False while any earlier
		' lookup result stays valid for Salva.
		If mvarTipoBanco = -1 Then 
			VBLibrary.VB6Methods.MsgBox6("oSauMedFarm:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		
		
		On Error GoTo TrataErro
		sSQL = "SELECT * FROM SAU_MEDICAM_FARMACIA"
		
		sSQL = sSQL & " WHERE "
		
		sSQL = sSQL & " smfCodEmpresa ='" & Replace(msmfCodEmpresa, "'", "''") & "'"
		
		sSQL = sSQL & " AND smfNroFilial = " & msmfNroFilial
		
		sSQL = sSQL & " AND smfCodLotacao ='" & Replace(msmfCodLotacao, "'", "''") & "'"
		
		sSQL = sSQL & " AND smfCodMedicamento = " & msmfCodMedicamento
		
		' BD is not checked here; a missing connection raises an error that TrataErro turns into
		' False.
		rss = mvarCn.Execute(sSQL,  , 0)
		
		If rss.EOF = True Then 
			mvarChaveExiste = False
			BuscaChave = False
		Else 
			mvarChaveExiste = True
			BuscaChave = True
		End If 
		' Records that a lookup completed, found or not.
		mvarBuscaChave = True
		
' Shared exit for success and error, so the temporary recordset is closed whenever it was opened.
SaiFuncao: 
		If Not rss Is Nothing Then 
			rss.Close()
		End If 
		rss = Nothing
		Exit Function
		
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		' An error withdraws Salva's permission, while mvarChaveExiste keeps the value from the
		' previous lookup.
		mvarBuscaChave = False
		BuscaChave = False
		Resume SaiFuncao
	End Function
	'**************************************************************
	'* Salva as informações do objeto
	'**************************************************************
	Public Sub Salva(ByVal pModo As Short)
		
		Dim sSQL As String
		Dim iInc As Short
		
		sSQL = ""
		' Without a completed BuscaChave, Salva shows a message, sets Retorno 2 and writes
		' nothing.
		If mvarBuscaChave = False Then 
			VBLibrary.VB6Methods.MsgBox6("oSauMedFarm:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		
		
		On Error GoTo TrataErro
		' pModo 1 means insert and any other value means update. A missing key with pModo 1
		' inserts, a missing key otherwise sets Retorno 45, a present key with pModo 1 sets
		' Retorno 15, and a present key otherwise updates. The 45 and 15 exits run no SQL.
		If mvarChaveExiste = False Then 
			If pModo = 1 Then 
				iInc = 1
			Else 
				mvarRetorno = 45
				Exit Sub
			End If 
		ElseIf pModo = 1 Then 
			mvarRetorno = 15
			Exit Sub
		Else 
			iInc = 0
		End If 
		
		If iInc = 1 Then 
			sSQL = "INSERT INTO SAU_MEDICAM_FARMACIA("
			sSQL = sSQL & "smfCodEmpresa,"
			
			sSQL = sSQL & "smfNroFilial,"
			
			sSQL = sSQL & "smfCodLotacao,"
			
			sSQL = sSQL & "smfCodMedicamento,"
			
			sSQL = sSQL & "smfQuantidade)"
			
			sSQL = sSQL & " VALUES ("
			
			sSQL = sSQL & "'" & Replace(msmfCodEmpresa, "'", "''") & "',"
			sSQL = sSQL & msmfNroFilial & ","
			
			' The lotação text goes through CR77Lib's CR_fCheckTexto before being wrapped in
			' quotes.
			sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msmfCodLotacao) & "',"
			sSQL = sSQL & msmfCodMedicamento & ","
			
			' The Double quantity is turned into SQL text by CR_DesformatVlr, the same helper the
			' UPDATE uses.
			sSQL = sSQL & CR77Lib.oLib.CR_DesformatVlr(msmfQuantidade) & ")"
			
		Else 
			
			' An update changes only smfQuantidade; the four key columns identify the row and are
			' not rewritten.
			sSQL = "UPDATE SAU_MEDICAM_FARMACIA SET "
			
			sSQL = sSQL & "smfQuantidade = " & CR77Lib.oLib.CR_DesformatVlr(msmfQuantidade)
			
			sSQL = sSQL & " WHERE "
			
			sSQL = sSQL & " smfCodEmpresa ='" & Replace(msmfCodEmpresa, "'", "''") & "'"
			sSQL = sSQL & " AND smfNroFilial = " & msmfNroFilial
			sSQL = sSQL & " AND smfCodLotacao ='" & Replace(msmfCodLotacao, "'", "''") & "'"
			sSQL = sSQL & " AND smfCodMedicamento = " & msmfCodMedicamento
		End If 
		
		
		' An error here goes to TrataErro, so Retorno 0 means the statement ran.
		mvarCn.Execute(sSQL)
		mvarRetorno = 0
SaiSub: 
		Exit Sub
		
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume SaiSub
	End Sub
	'**************************************************************
	'* Move os dados do recordset para as propriedades do objeto
	'**************************************************************
	Private Sub sMoveDados()
		
		
		' Copies the current row into the private fields, mapping nulls to empty strings or 0. It
		' reads TPM, TPQ and mdcDenomMedicamento, which only MontaSet's query provides.
		On Error GoTo TrataErro
		' Both guards set Retorno 1 and change no field.
		If mvarDset Is Nothing Then 
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF = True Then 
			mvarRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mvarDset.Fields("smfCodEmpresa").Value) Then 
			msmfCodEmpresa = ""
		Else 
			msmfCodEmpresa = mvarDset.Fields("smfCodEmpresa").Value
		End If 
		
		
		If IsDBNull(mvarDset.Fields("smfNroFilial").Value) Then 
			msmfNroFilial = 0
		Else 
			msmfNroFilial = mvarDset.Fields("smfNroFilial").Value
		End If 
		
		
		If IsDBNull(mvarDset.Fields("smfCodLotacao").Value) Then 
			msmfCodLotacao = ""
		Else 
			msmfCodLotacao = mvarDset.Fields("smfCodLotacao").Value
		End If 
		
		
		If IsDBNull(mvarDset.Fields("smfCodMedicamento").Value) Then 
			msmfCodMedicamento = 0
		Else 
			msmfCodMedicamento = mvarDset.Fields("smfCodMedicamento").Value
		End If 
		
		
		If IsDBNull(mvarDset.Fields("smfQuantidade").Value) Then 
			msmfQuantidade = 0
		Else 
			' The stored quantity is the Double result of CR_fFormataValor on the raw column
			' value.
			msmfQuantidade = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("smfQuantidade").Value)
		End If 
		
		If IsDBNull(mvarDset.Fields("TPM").Value) Then 
			mmdcNomeTipoMedicamento = ""
		Else 
			mmdcNomeTipoMedicamento = mvarDset.Fields("TPM").Value
		End If 
		
		If IsDBNull(mvarDset.Fields("TPQ").Value) Then 
			mmdcNomeQtdeMedicamento = ""
		Else 
			mmdcNomeQtdeMedicamento = mvarDset.Fields("TPQ").Value
		End If 
		
		If IsDBNull(mvarDset.Fields("mdcDenomMedicamento").Value) Then 
			mmdcDenomMedicamento = ""
		Else 
			mmdcDenomMedicamento = mvarDset.Fields("mdcDenomMedicamento").Value
		End If 
		
		mvarRetorno = 0
		Exit Sub
		
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		' A conversion or field error lands here with Retorno 2. Fields copied before the failing
		' column hold the new row and the rest keep earlier values.
		mvarRetorno = 2
	End Sub
	'**************************************************************
	'* Exclui um registro do banco de dados
	'**************************************************************
	Public Sub Exclui()
		
		Dim sSQL As String
		
		sSQL = ""
		
		' Deletes by the four-column key with no check of BD, TipoBanco or BuscaChave. Errors give
		' Retorno 2, and a key matching no row still gives 0.
		On Error GoTo TrataErro
		
		sSQL = "DELETE FROM SAU_MEDICAM_FARMACIA"
		
		sSQL = sSQL & " WHERE "
		
		sSQL = sSQL & " smfCodEmpresa ='" & Replace(msmfCodEmpresa, "'", "''") & "'"
		
		sSQL = sSQL & " AND smfNroFilial = " & msmfNroFilial
		
		sSQL = sSQL & " AND smfCodLotacao ='" & Replace(msmfCodLotacao, "'", "''") & "'"
		
		sSQL = sSQL & " AND smfCodMedicamento = " & msmfCodMedicamento
		
		
		mvarCn.Execute(sSQL)
		mvarRetorno = 0
		Exit Sub
		
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	'**************************************************************
	'* Lê próximo registro
	'**************************************************************
	Public Sub LeProximo()
		
		
		' Errors are skipped, not trapped, so a failing MoveNext continues to the EOF test;
		' sMoveDados traps its own errors.
		On Error Resume Next
		If mvarDset Is Nothing Then 
			mvarRetorno = 1
			Exit Sub
		End If
		
		' Expects a MontaSet that found a row; callers repeat LeProximo until Retorno becomes 1.
		mvarDset.MoveNext()
		
		If mvarDset.EOF = True Then 
			mvarRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		
	End Sub
	
	
	
	Private Sub Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Sets TipoBanco to -1 and both lookup flags to False and clears the text fields, so MontaSet
	''' needs BD and TipoBanco, BuscaChave needs TipoBanco, and Salva needs BuscaChave.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		mvarTipoBanco = -1
		msmfCodEmpresa = ""
		msmfCodLotacao = ""
		mmdcDenomMedicamento = ""
		mmdcNomeTipoMedicamento = ""
		mmdcNomeQtdeMedicamento = ""
		Class_Initialize_VB6()
	End Sub
	
	
	''' <summary>
	''' Releases only the recordset; the connection from BD stays open for its owner.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mvarDset Is Nothing Then 
			mvarDset.Close()
		End If 
		mvarDset = Nothing
	End Sub
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' Ignores the disposing argument and always runs the same recordset cleanup.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
