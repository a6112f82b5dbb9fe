' Reads and writes SAU_MEDICO_EXAM rows, keyed by company, branch and doctor code, through an
' ADODB connection the caller supplies in BD. MontaSet runs a join with SAU_MEDICO, keeps the
' result open in mvarDset and copies its first row into the properties through sMoveDados.
' LeProximo then advances that same recordset one row per call. BuscaChave checks whether the
' current key exists and records the answer in two flags, which Salva must have before it chooses
' INSERT or UPDATE. Outcomes go to Retorno: 0 for success, 2 for a failed precondition or database
' error, and 1 from MontaSet and LeProximo when no row is left.
Option Strict Off
Option Explicit On

Friend Class oSauMedExam
	Implements System.IDisposable
	
	''' <summary>
	''' Set only by BuscaChave: True when the last key lookup found a row. Salva reads it to choose
	''' INSERT or UPDATE.
	''' </summary>
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' True once BuscaChave has finished a lookup without error, and Salva refuses to run while it
	''' is False. Nothing in this class clears it after Salva or after a key property changes, so a
	''' new key needs a new BuscaChave call.
	''' </summary>
	Private mvarBuscaChave As Boolean
	
	
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Left open by MontaSet so that LeProximo can walk it. It is closed and replaced on each
	''' MontaSet and closed on Dispose.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	
	''' <summary>
	''' Outcome code of the last MontaSet, Salva, Exclui, LeProximo or sMoveDados call, read through
	''' Retorno.
	''' </summary>
	Private mvarRetorno As Short
	
	''' <summary>
	''' False limits MontaSet to the doctor in CodMedico; True returns every doctor of the branch in
	''' ascending code order.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' -1 means not informed: MontaSet and BuscaChave stop with a message until the caller sets
	''' TipoBanco.
	''' </summary>
	Private mvarTipoBanco As Short
	
	Private msmeCodEmpresa As String
	Private msmeNroFilial As Short
	Private msmeCodMedico As Integer
	''' <summary>
	''' Filled only from the SAU_MEDICO side of MontaSet's join; it has no setter and Salva never
	''' writes it.
	''' </summary>
	Private msmdNomeMedico As String
	
	
	'**************************************************************
	'* Indica o Valor da propriedade smdNomeMedico
	'**************************************************************
	Public ReadOnly Property NomeMedico() As String
		Get
			NomeMedico = msmdNomeMedico
		End Get
	End Property
	
	'**************************************************************
	'* Preenche/Indica o Valor da propriedade smeCodEmpresa
	'**************************************************************
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = msmeCodEmpresa
		End Get
		Set(ByVal Value As String)
			msmeCodEmpresa = Value
		End Set
	End Property
	
	'**************************************************************
	'* Preenche/Indica o Valor da propriedade smeNroFilial
	'**************************************************************
	Public Property NroFilial() As Short
		Get
			NroFilial = msmeNroFilial
		End Get
		Set(ByVal Value As Short)
			msmeNroFilial = Value
		End Set
	End Property
	
	'**************************************************************
	'* Preenche/Indica o Valor da propriedade smeCodMedico
	'**************************************************************
	Public Property CodMedico() As Integer
		Get
			CodMedico = msmeCodMedico
		End Get
		Set(ByVal Value As Integer)
			msmeCodMedico = Value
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
			' Assigning the connection also switches to the full set. A caller who wants a single
			' doctor from MontaSet must therefore set TotalSet to False after BD, not before.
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
		
		' pEmpExMed is the company code used to match SAU_MEDICO rows, separate from CodEmpresa,
		' which filters the exam rows.
		Dim sSQL As String
		
		sSQL = ""
		' Both precondition checks return with Retorno 2 before the error trap is armed, and they
		' leave any earlier recordset in place.
		If mvarCn Is Nothing Then 
			VBLibrary.VB6Methods.MsgBox6("oSauMedExam:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = -1 Then 
			VBLibrary.VB6Methods.MsgBox6("oSauMedExam:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		
		On Error GoTo TrataErro
		' The old recordset is released before the new query. If the new result is empty, the
		' properties still hold the last row read.
		If Not mvarDset Is Nothing Then 
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		sSQL = "SELECT * FROM SAU_MEDICO_EXAM, SAU_MEDICO"
		
		sSQL = sSQL & " WHERE "
		
		' Quotes in text keys are doubled so the value stays inside its SQL string literal;
		' numeric keys are appended as their text form.
		sSQL = sSQL & " smeCodEmpresa ='" & Replace(msmeCodEmpresa, "'", "''") & "'"
		sSQL = sSQL & " AND smeCodMedico = smdCodMedico"
		
		sSQL = sSQL & " AND smdCodEmpresa = '" & Replace(pEmpExMed, "'", "''") & "'"
		
		sSQL = sSQL & " AND smeNroFilial = " & msmeNroFilial
		' Example with TotalSet False, branch 3 and doctor 42: the WHERE clause ends in "AND
		' smeNroFilial = 3 AND smeCodMedico = 42", so only that doctor's rows come back and no
		' ORDER BY is added.
		If mvarTotalSet = False Then 
			
			sSQL = sSQL & " AND smeCodMedico = " & msmeCodMedico
		Else 
			
			sSQL = sSQL & " ORDER BY smeCodMedico ASC"
		End If 
		
		' The returned recordset is kept in mvarDset so that later LeProximo calls continue from
		' the first row loaded here.
		mvarDset = mvarCn.Execute(sSQL,  , 0)
		
		' An empty result sets Retorno 1 and leaves the properties unchanged; otherwise sMoveDados
		' loads the first row and sets Retorno.
		If mvarDset.EOF = True Then 
			mvarRetorno = 1
		Else 
			sMoveDados()
		End If 
		Exit Sub
		
' Any ADO error goes to the shared CR77Lib handler and is reported as Retorno 2.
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
		
		' Queries SAU_MEDICO_EXAM alone on CodEmpresa, NroFilial and CodMedico, and changes
		' neither the properties nor mvarDset.
		sSQL = ""
		' Unlike MontaSet, this exit sets neither Retorno nor the flags. The function returns
		' False, and an earlier BuscaChave result stays in effect for Salva.
		If mvarTipoBanco = -1 Then 
			VBLibrary.VB6Methods.MsgBox6("oSauMedExam:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		
		
		On Error GoTo TrataErro
		sSQL = "SELECT * FROM SAU_MEDICO_EXAM"
		
		sSQL = sSQL & " WHERE "
		
		sSQL = sSQL & " smeCodEmpresa ='" & Replace(msmeCodEmpresa, "'", "''") & "'"
		
		sSQL = sSQL & " AND smeNroFilial = " & msmeNroFilial
		
		sSQL = sSQL & " AND smeCodMedico = " & msmeCodMedico
		
		' The connection is not checked first; if BD was never set, the call fails into TrataErro,
		' which returns False.
		rss = mvarCn.Execute(sSQL,  , 0)
		
		If rss.EOF = True Then 
			mvarChaveExiste = False
			BuscaChave = False
		Else 
			mvarChaveExiste = True
			BuscaChave = True
		End If 
		' Marks that a lookup ran, whether or not the key was found.
		mvarBuscaChave = True
		
' Reached after both success and error, so the temporary recordset is closed whenever it was
' created.
SaiFuncao: 
		If Not rss Is Nothing Then 
			rss.Close()
		End If 
		rss = Nothing
		Exit Function
		
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		' A failed lookup withdraws Salva's permission, but mvarChaveExiste keeps its earlier
		' value.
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
		' Salva depends on BuscaChave having run; without it, Salva shows a message and sets
		' Retorno 2.
		If mvarBuscaChave = False Then 
			VBLibrary.VB6Methods.MsgBox6("oSauMedExam:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		
		
		On Error GoTo TrataErro
		' pModo 1 asks for an insert and any other value for an update. Key missing with pModo 1
		' gives INSERT; key missing with pModo 2 sets Retorno 45; key found with pModo 1 sets
		' Retorno 15; key found with pModo 2 gives UPDATE. The 45 and 15 exits run no SQL.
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
			sSQL = "INSERT INTO SAU_MEDICO_EXAM("
			sSQL = sSQL & "smeCodEmpresa,"
			
			sSQL = sSQL & "smeNroFilial,"
			
			sSQL = sSQL & "smeCodMedico)"
			
			sSQL = sSQL & " VALUES ("
			
			sSQL = sSQL & "'" & Replace(msmeCodEmpresa, "'", "''") & "',"
			sSQL = sSQL & msmeNroFilial & ","
			
			sSQL = sSQL & msmeCodMedico & ")"
			
		Else 
			
			sSQL = "UPDATE SAU_MEDICO_EXAM SET smeCodMedico = " & msmeCodMedico
			
			sSQL = sSQL & " WHERE "
			
			sSQL = sSQL & " smeCodEmpresa ='" & Replace(msmeCodEmpresa, "'", "''") & "'"
			sSQL = sSQL & " AND smeNroFilial = " & msmeNroFilial
			sSQL = sSQL & " AND smeCodMedico = " & msmeCodMedico
		End If 
		
		
		' An error here jumps to TrataErro, so Retorno is set to 0 only after the statement has
		' run.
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
		
		
		' Copies the current row of mvarDset into the private fields, turning database nulls into
		' empty strings or 0. It reads smdNomeMedico, which only MontaSet's join supplies, so it
		' relies on the recordset built by MontaSet.
		On Error GoTo TrataErro
		' Both guards set Retorno 1 and leave the fields as they were.
		If mvarDset Is Nothing Then 
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF = True Then 
			mvarRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mvarDset.Fields("smeCodEmpresa").Value) Then 
			msmeCodEmpresa = ""
		Else 
			msmeCodEmpresa = mvarDset.Fields("smeCodEmpresa").Value
		End If 
		
		
		If IsDBNull(mvarDset.Fields("smeNroFilial").Value) Then 
			msmeNroFilial = 0
		Else 
			msmeNroFilial = mvarDset.Fields("smeNroFilial").Value
		End If 
		
		
		If IsDBNull(mvarDset.Fields("smeCodMedico").Value) Then 
			msmeCodMedico = 0
		Else 
			msmeCodMedico = mvarDset.Fields("smeCodMedico").Value
		End If 
		
		If IsDBNull(mvarDset.Fields("smdNomeMedico").Value) Then 
			msmdNomeMedico = ""
		Else 
			msmdNomeMedico = mvarDset.Fields("smdNomeMedico").Value
		End If 
		
		mvarRetorno = 0
		Exit Sub
		
TrataErro: 
		' Under Option Strict Off the fields are converted implicitly. A conversion error, such as
		' a branch value outside the Short range, lands here. The columns copied before it keep
		' the new row's values and the rest keep the old ones.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	'**************************************************************
	'* Exclui um registro do banco de dados
	'**************************************************************
	Public Sub Exclui()
		
		Dim sSQL As String
		
		sSQL = ""
		
		' Deletes by the full key without checking BD, TipoBanco or BuscaChave. Any error,
		' including a missing connection, gives Retorno 2, while a key that matches no row still
		' gives 0.
		On Error GoTo TrataErro
		
		sSQL = "DELETE FROM SAU_MEDICO_EXAM"
		
		sSQL = sSQL & " WHERE "
		
		sSQL = sSQL & " smeCodEmpresa ='" & Replace(msmeCodEmpresa, "'", "''") & "'"
		sSQL = sSQL & " AND smeNroFilial = " & msmeNroFilial
		sSQL = sSQL & " AND smeCodMedico = " & msmeCodMedico
		
		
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
		
		
		' Errors are ignored rather than trapped, so a failing MoveNext falls through to the EOF
		' test; sMoveDados has its own handler.
		On Error Resume Next
		If mvarDset Is Nothing Then 
			mvarRetorno = 1
			Exit Sub
		End If
		
		' Meant to follow a MontaSet that found a row: call LeProximo until Retorno is 1.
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
	''' Starts with no connection or recordset, TipoBanco at -1 and both lookup flags False.
	''' MontaSet needs BD and TipoBanco set first, BuscaChave needs TipoBanco, and Salva needs a
	''' BuscaChave call.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		mvarTipoBanco = -1
		msmeCodEmpresa = ""
		msmdNomeMedico = ""
		Class_Initialize_VB6()
	End Sub
	
	
	''' <summary>
	''' Closes only the recordset; the connection given in BD belongs to the caller and stays open.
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
	''' The disposing flag is not consulted, so every path runs the same cleanup.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
