' Reads and writes health-evaluation rows of SAU_AVALIACAO, keyed by person code, medical-exam
' code and exam date, through an ADODB connection supplied by the caller. The caller first sets BD
' and TipoBanco. MontaSet_Com or MontaSet_Qst then opens a joined query for one person, keeps it
' in mvarDset and copies the first row into the msav fields through sMoveDados. LeProximo steps
' through the rest of that query. Salva needs BuscaChave to run first, because it decides between
' insert and update from the flags BuscaChave leaves. Every outcome is reported through Retorno
' rather than by raising errors.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VB6Methods
Friend Class oSauHistAvl
	
	'Model Selecionado: SQL Server
	'Mantis #51066 e #51536
	
	'@VERIFICAR   CR_CNX@-Obrigatório
	'||AMBIENTE||(CR_AMB)
	'||ULTIMA ATUALIZACAO||(CR_DATA)
	
	Implements System.IDisposable
	'ASP||Propriedades e métodos para serem utilizados na camada de negócios da Internet
	Private mvarChaveExiste As Boolean = False
	Private mvarBuscaChave As Boolean = False
	''' <summary>
	''' Assigned through BD, and that setter also sets mvarTotalSet to True. Every query and command
	''' in the class runs on this connection.
	''' </summary>
	Private mvarCn As ADODB.Connection = Nothing
	''' <summary>
	''' Shared cursor: MontaSet_Com and MontaSet_Qst open it, sMoveDados reads it, and LeProximo
	''' advances it. It stays open between calls and is closed by the next MontaSet call or by
	''' Dispose.
	''' </summary>
	Private mvarDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Status of the last operation: 0 for success, 1 when no row is available, 2 for a missing
	''' setting or a trapped error. Salva also uses 15 and 45 for a mode that does not match the
	''' lookup.
	''' </summary>
	Private mvarRetorno As Short
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	Private mvarTipoBanco As Short = -1 '0-ORACLE; 1-ACCESS; 2-SQLSERVER
	Private msavCodPessoa As Integer
	Private msavCodExameMedico As String = ""
	''' <summary>
	''' Holds a date read from the database, or "" when that column was NULL. Salva writes NULL on
	''' insert when the trimmed value is empty.
	''' </summary>
	Private msavDataExame As Object
	Private msavTipoExameOcup As Short
	Private msavCodLotacao As String = ""
	Private msavCodCargo As Short
	Private msavCodFuncao As Short
	Private msavAltura As Single
	Private msavPeso As Single
	Private msavIdade As Short
	Private msavTArtA As Short
	Private msavTArtB As Short
	Private msavPulso As Short
	Private msavTemperatura As Single
	Private msavCodMedico As Integer
	Private msavCodFicha As String = ""
	Private msavObservacao As String = ""
	''' <summary>
	''' DataInicio and DataFinal are only used by the MontaSet methods, and only when DataInicio is
	''' not empty.
	''' </summary>
	Private msavDataInicio As Object
	Private msavDataFinal As Object
	
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = msavCodPessoa
		End Get
		Set(ByVal Value As Integer)
			msavCodPessoa = Value
		End Set
	End Property
	
	Public Property CodExameMedico() As String
		Get
			CodExameMedico = msavCodExameMedico
		End Get
		Set(ByVal Value As String)
			msavCodExameMedico = Value
		End Set
	End Property
	
	Public WriteOnly Property DataInicio() As Object
		Set(ByVal Value As Object)
			msavDataInicio = Value
		End Set
	End Property
	
	Public WriteOnly Property DataFinal() As Object
		Set(ByVal Value As Object)
			msavDataFinal = Value
		End Set
	End Property
	
	Public Property DataExame() As Object
		Get
			DataExame = msavDataExame
		End Get
		Set(ByVal Value As Object)
			msavDataExame = Value
		End Set
	End Property
	
	''' <summary>
	''' Loads a person's evaluations joined with their QUISITOS and COM rows. One exam with 3
	''' QUISITOS rows and 2 COM rows yields 3 x 2 = 6 rows, each repeating the same SAU_AVALIACAO
	''' values. An exam with no COM rows yields none.
	''' </summary>
	Public Sub MontaSet_Com()
		Dim mvarSql As String
		
		'@CR_E0@

		mvarSql = ""
		
		' Both checks run before the error trap and leave any previous cursor untouched.
		If mvarCn Is Nothing Then
			Call MsgBox6("oSauHistAvl:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = -1 Then
			Call MsgBox6("oSauHistAvl:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo TRATA_ERRO
		' Closes the earlier cursor so that a repeated call replaces it instead of leaving it
		' open.
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		mvarSql = "SELECT * FROM SAU_AVALIACAO, SAU_AVALIACAO_QUISITOS, SAU_AVALIACAO_QUISITOS_COM"
		mvarSql = mvarSql & " WHERE "
		mvarSql = mvarSql & " savCodPessoa = " & msavCodPessoa
		' BETWEEN includes both ends. With an empty DataInicio the date filter is left out and
		' every exam of the person is returned.
		If msavDataInicio <> "" Then
			mvarSql = mvarSql & " AND savDataExame BETWEEN " & CR77Lib.oLib.CR_FormatData(CStr(msavDataInicio), mvarTipoBanco)
			mvarSql = mvarSql & " AND " & CR77Lib.oLib.CR_FormatData(CStr(msavDataFinal), mvarTipoBanco)
		End If
		mvarSql = mvarSql & " AND savCodPessoa = saqCodPessoa"
		mvarSql = mvarSql & " AND savCodExameMedico = saqCodExameMedico"
		mvarSql = mvarSql & " AND savDataExame = saqDataExame"
		mvarSql = mvarSql & " AND savCodPessoa = sacCodPessoa"
		mvarSql = mvarSql & " AND savCodExameMedico = sacCodExameMedico"
		mvarSql = mvarSql & " AND savDataExame = sacDataExame"
		mvarDset = mvarCn.Execute(mvarSql,  , 0)
		
		' On an empty result the msav fields keep their previous values. Otherwise sMoveDados
		' loads the first row and sets Retorno.
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		
		Exit Sub
		
' The trap sets status 2 and ends the method.
TRATA_ERRO: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		'< Não alterar a linha !! Altere os TEXTOS
	End Sub
	
	Public Property TipoExameOcup() As Short
		Get
			TipoExameOcup = msavTipoExameOcup
		End Get
		Set(ByVal Value As Short)
			msavTipoExameOcup = Value
		End Set
	End Property
	
	Public Property CodLotacao() As String
		Get
			CodLotacao = msavCodLotacao
		End Get
		Set(ByVal Value As String)
			msavCodLotacao = Value
		End Set
	End Property
	
	Public Property CodCargo() As Short
		Get
			CodCargo = msavCodCargo
		End Get
		Set(ByVal Value As Short)
			msavCodCargo = Value
		End Set
	End Property
	
	Public Property CodFuncao() As Short
		Get
			CodFuncao = msavCodFuncao
		End Get
		Set(ByVal Value As Short)
			msavCodFuncao = Value
		End Set
	End Property
	
	Public Property Altura() As Single
		Get
			Altura = msavAltura
		End Get
		Set(ByVal Value As Single)
			msavAltura = Value
		End Set
	End Property
	
	Public Property Peso() As Single
		Get
			Peso = msavPeso
		End Get
		Set(ByVal Value As Single)
			msavPeso = Value
		End Set
	End Property
	
	Public Property Idade() As Short
		Get
			Idade = msavIdade
		End Get
		Set(ByVal Value As Short)
			msavIdade = Value
		End Set
	End Property
	
	Public Property TArtA() As Short
		Get
			TArtA = msavTArtA
		End Get
		Set(ByVal Value As Short)
			msavTArtA = Value
		End Set
	End Property
	
	Public Property TArtB() As Short
		Get
			TArtB = msavTArtB
		End Get
		Set(ByVal Value As Short)
			msavTArtB = Value
		End Set
	End Property
	
	Public Property Pulso() As Short
		Get
			Pulso = msavPulso
		End Get
		Set(ByVal Value As Short)
			msavPulso = Value
		End Set
	End Property
	
	Public Property Temperatura() As Single
		Get
			Temperatura = msavTemperatura
		End Get
		Set(ByVal Value As Single)
			msavTemperatura = Value
		End Set
	End Property
	
	Public Property CodMedico() As Integer
		Get
			CodMedico = msavCodMedico
		End Get
		Set(ByVal Value As Integer)
			msavCodMedico = Value
		End Set
	End Property
	
	Public Property CodFicha() As String
		Get
			CodFicha = msavCodFicha
		End Get
		Set(ByVal Value As String)
			msavCodFicha = Value
		End Set
	End Property
	
	Public Property Observacao() As String
		Get
			Observacao = msavObservacao
		End Get
		Set(ByVal Value As String)
			msavObservacao = Value
		End Set
	End Property
	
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
	''' Same as MontaSet_Com but joins only QUISITOS. It returns one row per QUISITOS row and
	''' includes exams that have no COM rows.
	''' </summary>
	Public Sub MontaSet_Qst()
		Dim mvarSql As String
		
		'@CR_E0@

		mvarSql = ""
		
		If mvarCn Is Nothing Then
			Call MsgBox6("oSauHistAvl:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = -1 Then
			Call MsgBox6("oSauHistAvl:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo TRATA_ERRO
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		mvarSql = "SELECT * FROM SAU_AVALIACAO, SAU_AVALIACAO_QUISITOS"
		mvarSql = mvarSql & " WHERE "
		mvarSql = mvarSql & " savCodPessoa = " & msavCodPessoa
		If msavDataInicio <> "" Then
			mvarSql = mvarSql & " AND savDataExame BETWEEN " & CR77Lib.oLib.CR_FormatData(CStr(msavDataInicio), mvarTipoBanco)
			mvarSql = mvarSql & " AND " & CR77Lib.oLib.CR_FormatData(CStr(msavDataFinal), mvarTipoBanco)
		End If
		mvarSql = mvarSql & " AND savCodPessoa = saqCodPessoa"
		mvarSql = mvarSql & " AND savCodExameMedico = saqCodExameMedico"
		mvarSql = mvarSql & " AND savDataExame = saqDataExame"
		mvarDset = mvarCn.Execute(mvarSql,  , 0)
		
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		
		Exit Sub
		
TRATA_ERRO: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		'< Não alterar a linha !! Altere os TEXTOS
	End Sub
	
	''' <summary>
	''' Checks whether a row with the current key exists. The local recordset hides the field of the
	''' same name, so an open MontaSet cursor is not disturbed.
	''' </summary>
	Public Function BuscaChave() As Boolean
		Dim mvarSql As String
		Dim mvarDset As ADODB.Recordset
		'@CR_E@

		mvarSql = ""
		
		
		
		' This early exit returns False but leaves mvarBuscaChave and mvarChaveExiste as they
		' were. Retorno is never set by this method.
		If mvarTipoBanco = -1 Then
			Call MsgBox6("oSauHistAvl:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If

		' No connection check is made here. If mvarCn is Nothing, the Execute call raises an error
		' that goes to TRATA_ERRO.
		On Error GoTo TRATA_ERRO

		mvarSql = "SELECT * FROM SAU_AVALIACAO"
		mvarSql = mvarSql & " WHERE "
		mvarSql = mvarSql & " savCodPessoa = " & msavCodPessoa
		mvarSql = mvarSql & " AND savCodExameMedico ='" & Replace(msavCodExameMedico, "'", "''") & "'"
		mvarSql = mvarSql & " AND savDataExame = " & CR77Lib.oLib.CR_FormatData(CStr(msavDataExame), mvarTipoBanco)
		mvarDset = mvarCn.Execute(mvarSql,  , 0)
		If mvarDset.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		' Allows Salva to proceed. The flag is set whether or not the key was found.
		mvarBuscaChave = True

' Reached both on success and, through Resume, after an error, so the local recordset is always
' closed.
L_Exit: 
		If Not (mvarDset Is Nothing) Then mvarDset.Close()
		mvarDset = Nothing
		Exit Function
		
TRATA_ERRO: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		' Clearing the flag after a failed lookup makes a following Salva stop with status 2.
		mvarBuscaChave = False
		BuscaChave = False
		Resume L_Exit
		'< Não alterar a linha !! Altere os TEXTOS
	End Function
	
	''' <summary>
	''' pModo 1 requests an insert and any other value an update. With no existing key, mode 1
	''' inserts and mode 0 returns 45. With an existing key, mode 1 returns 15 and mode 0 updates.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		'Descrição: Se não existir a chave - Inclui um novo Item
		'           Se existir - Atualiza todos os campos baseados na chave
		Dim mvarSql As String
		Dim mvarModo As Short
		
		'@CR_E0@

		mvarSql = ""
		
		' Salva trusts the lookup result, so it needs BuscaChave to have run on the same key.
		If mvarBuscaChave = False Then
			Call MsgBox6("oSauHistAvl:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo TRATA_ERRO
		If mvarChaveExiste = False Then
			If pModo = 1 Then
				mvarModo = 1 '1-Insert
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				mvarModo = 0 '0-Update
			End If
		End If
		
		If mvarModo = 1 Then
			
			mvarSql = "INSERT INTO SAU_AVALIACAO("
			mvarSql = mvarSql & "savCodPessoa,"
			mvarSql = mvarSql & "savCodExameMedico,"
			mvarSql = mvarSql & "savDataExame,"
			mvarSql = mvarSql & "savTipoExameOcup,"
			mvarSql = mvarSql & "savCodLotacao,"
			mvarSql = mvarSql & "savCodCargo,"
			mvarSql = mvarSql & "savCodFuncao,"
			mvarSql = mvarSql & "savAltura,"
			mvarSql = mvarSql & "savPeso,"
			mvarSql = mvarSql & "savIdade,"
			mvarSql = mvarSql & "savTArtA,"
			mvarSql = mvarSql & "savTArtB,"
			mvarSql = mvarSql & "savPulso,"
			mvarSql = mvarSql & "savTemperatura,"
			mvarSql = mvarSql & "savCodMedico,"
			mvarSql = mvarSql & "savCodFicha,"
			mvarSql = mvarSql & "savObservacao)"
			mvarSql = mvarSql & " VALUES ("
			mvarSql = mvarSql & msavCodPessoa & ","
			mvarSql = mvarSql & "'" & Replace(msavCodExameMedico, "'", "''") & "',"
			' The date is written with CR_FormatDataEdit here, while the update's WHERE clause and
			' the other methods use CR_FormatData.
			If Trim(msavDataExame) = "" Then
				mvarSql = mvarSql & "NULL,"
			Else
				mvarSql = mvarSql & CR77Lib.oLib.CR_FormatDataEdit(CStr(msavDataExame), mvarTipoBanco, "") & ","
			End If
			mvarSql = mvarSql & CStr(msavTipoExameOcup) & ","
			mvarSql = mvarSql & "'" & CR77Lib.oLib.CR_fCheckTexto(msavCodLotacao) & "',"
			mvarSql = mvarSql & CStr(msavCodCargo) & ","
			mvarSql = mvarSql & CStr(msavCodFuncao) & ","
			' Single values are turned to text and passed through CR_DesformatVlr, then placed in
			' the statement without quotes.
			mvarSql = mvarSql & CR77Lib.oLib.CR_DesformatVlr(CStr(msavAltura)) & ","
			mvarSql = mvarSql & CR77Lib.oLib.CR_DesformatVlr(CStr(msavPeso)) & ","
			mvarSql = mvarSql & CStr(msavIdade) & ","
			mvarSql = mvarSql & CStr(msavTArtA) & ","
			mvarSql = mvarSql & CStr(msavTArtB) & ","
			mvarSql = mvarSql & CStr(msavPulso) & ","
			mvarSql = mvarSql & CR77Lib.oLib.CR_DesformatVlr(CStr(msavTemperatura)) & ","
			mvarSql = mvarSql & msavCodMedico & ","
			mvarSql = mvarSql & "'" & Replace(msavCodFicha, "'", "''") & "',"
			mvarSql = mvarSql & "'" & CR77Lib.oLib.CR_fCheckTexto(msavObservacao) & "')"
			
		Else
			' The key columns are never changed by the update. The current key properties only
			' select the row in the WHERE clause.
			mvarSql = "UPDATE SAU_AVALIACAO SET "
			mvarSql = mvarSql & "savTipoExameOcup = " & CStr(msavTipoExameOcup) & ","
			mvarSql = mvarSql & "savCodLotacao ='" & CR77Lib.oLib.CR_fCheckTexto(msavCodLotacao) & "',"
			mvarSql = mvarSql & "savCodCargo = " & CStr(msavCodCargo) & ","
			mvarSql = mvarSql & "savCodFuncao = " & CStr(msavCodFuncao) & ","
			mvarSql = mvarSql & "savAltura = " & CR77Lib.oLib.CR_DesformatVlr(CStr(msavAltura)) & ","
			mvarSql = mvarSql & "savPeso = " & CR77Lib.oLib.CR_DesformatVlr(CStr(msavPeso)) & ","
			mvarSql = mvarSql & "savIdade = " & CStr(msavIdade) & ","
			mvarSql = mvarSql & "savTArtA = " & CStr(msavTArtA) & ","
			mvarSql = mvarSql & "savTArtB = " & CStr(msavTArtB) & ","
			mvarSql = mvarSql & "savPulso = " & CStr(msavPulso) & ","
			mvarSql = mvarSql & "savTemperatura = " & CR77Lib.oLib.CR_DesformatVlr(CStr(msavTemperatura)) & ","
			mvarSql = mvarSql & "savCodMedico = " & msavCodMedico & ","
			mvarSql = mvarSql & "savCodFicha ='" & Replace(msavCodFicha, "'", "''") & "',"
			mvarSql = mvarSql & "savObservacao ='" & CR77Lib.oLib.CR_fCheckTexto(msavObservacao) & "'"
			mvarSql = mvarSql & " WHERE "
			mvarSql = mvarSql & " savCodPessoa = " & msavCodPessoa
			mvarSql = mvarSql & " AND savCodExameMedico ='" & Replace(msavCodExameMedico, "'", "''") & "'"
			mvarSql = mvarSql & " AND savDataExame = " & CR77Lib.oLib.CR_FormatData(CStr(msavDataExame), mvarTipoBanco)
			
		End If
		' Status 0 is reached only if Execute raised no error.
		mvarCn.Execute(mvarSql,  , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		
		mvarRetorno = 0
		
L_Exit: 
		Exit Sub
		
' Resume L_Exit clears the error state before leaving with status 2.
TRATA_ERRO: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume L_Exit
		'< Não alterar a linha !! Altere os TEXTOS
	End Sub
	
	''' <summary>
	''' Copies the current row into the msav fields. A NULL numeric column becomes 0, while a NULL
	''' text or date column becomes "". Only SAU_AVALIACAO columns are read, so joined columns are
	''' not exposed.
	''' </summary>
	Private Sub sMoveDados()
		'Descrição: Seta todos os atributos do objeto com os valores do Recordset
		'           Caso algum campo contenha NULL, será atribuído o valor ""
		
		'@CR_E0@
		
		On Error GoTo TRATA_ERRO
		' Both guards report 1, so a caller looping on Retorno stops at the end of the cursor.
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If IsDbNull(mvarDset.Fields("savCodPessoa").Value) Then
			msavCodPessoa = 0
		Else
			msavCodPessoa = mvarDset.Fields("savCodPessoa").Value
		End If
		If IsDbNull(mvarDset.Fields("savCodExameMedico").Value) Then
			msavCodExameMedico = ""
		Else
			msavCodExameMedico = mvarDset.Fields("savCodExameMedico").Value
		End If
		If IsDbNull(mvarDset.Fields("savDataExame").Value) Then
			msavDataExame = ""
		Else
			msavDataExame = mvarDset.Fields("savDataExame").Value
		End If
		If IsDbNull(mvarDset.Fields("savTipoExameOcup").Value) Then
			msavTipoExameOcup = 0
		Else
			msavTipoExameOcup = mvarDset.Fields("savTipoExameOcup").Value
		End If
		If IsDbNull(mvarDset.Fields("savCodLotacao").Value) Then
			msavCodLotacao = ""
		Else
			msavCodLotacao = mvarDset.Fields("savCodLotacao").Value
		End If
		If IsDbNull(mvarDset.Fields("savCodCargo").Value) Then
			msavCodCargo = 0
		Else
			msavCodCargo = mvarDset.Fields("savCodCargo").Value
		End If
		If IsDbNull(mvarDset.Fields("savCodFuncao").Value) Then
			msavCodFuncao = 0
		Else
			msavCodFuncao = mvarDset.Fields("savCodFuncao").Value
		End If
		If IsDbNull(mvarDset.Fields("savAltura").Value) Then
			msavAltura = 0
		Else
			' Altura, Peso and Temperatura go through CR_fFormataValor before being stored as
			' Single. The other numeric columns are assigned directly.
			msavAltura = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("savAltura").Value)
		End If
		If IsDbNull(mvarDset.Fields("savPeso").Value) Then
			msavPeso = 0
		Else
			msavPeso = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("savPeso").Value)
		End If
		If IsDbNull(mvarDset.Fields("savIdade").Value) Then
			msavIdade = 0
		Else
			msavIdade = mvarDset.Fields("savIdade").Value
		End If
		If IsDbNull(mvarDset.Fields("savTArtA").Value) Then
			msavTArtA = 0
		Else
			msavTArtA = mvarDset.Fields("savTArtA").Value
		End If
		If IsDbNull(mvarDset.Fields("savTArtB").Value) Then
			msavTArtB = 0
		Else
			msavTArtB = mvarDset.Fields("savTArtB").Value
		End If
		If IsDbNull(mvarDset.Fields("savPulso").Value) Then
			msavPulso = 0
		Else
			msavPulso = mvarDset.Fields("savPulso").Value
		End If
		If IsDbNull(mvarDset.Fields("savTemperatura").Value) Then
			msavTemperatura = 0
		Else
			msavTemperatura = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("savTemperatura").Value)
		End If
		If IsDbNull(mvarDset.Fields("savCodMedico").Value) Then
			msavCodMedico = 0
		Else
			msavCodMedico = mvarDset.Fields("savCodMedico").Value
		End If
		If IsDbNull(mvarDset.Fields("savCodFicha").Value) Then
			msavCodFicha = ""
		Else
			msavCodFicha = mvarDset.Fields("savCodFicha").Value
		End If
		If IsDbNull(mvarDset.Fields("savObservacao").Value) Then
			msavObservacao = ""
		Else
			msavObservacao = mvarDset.Fields("savObservacao").Value
		End If
		' Status 0 is set only after every field has been copied. An error midway leaves the
		' earlier fields updated and sets status 2.
		mvarRetorno = 0
		
		Exit Sub
		
TRATA_ERRO: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		'< Não alterar a linha !! Altere os TEXTOS
	End Sub
	
	''' <summary>
	''' Deletes by the three key properties. It does not need BuscaChave and does not check the
	''' connection or database type, so a missing connection ends in status 2.
	''' </summary>
	Public Sub Exclui()
		'Descrição: Exclui o item corrente baseado na chave primária
		Dim mvarSql As String
		
		'@CR_E0@

		mvarSql = ""
		
		On Error GoTo TRATA_ERRO
		mvarSql = "DELETE FROM SAU_AVALIACAO"
		mvarSql = mvarSql & " WHERE "
		mvarSql = mvarSql & " savCodPessoa = " & msavCodPessoa
		mvarSql = mvarSql & " AND savCodExameMedico ='" & Replace(msavCodExameMedico, "'", "''") & "'"
		mvarSql = mvarSql & " AND savDataExame = " & CR77Lib.oLib.CR_FormatData(CStr(msavDataExame), mvarTipoBanco)
		' A DELETE that matches no row still raises no error and gives status 0.
		mvarCn.Execute(mvarSql,  , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		
		mvarRetorno = 0
		
		Exit Sub
		
TRATA_ERRO: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		'< Não alterar a linha !! Altere os TEXTOS
	End Sub
	
	''' <summary>
	''' Intended to follow a MontaSet call: while Retorno is 0, read the properties and call
	''' LeProximo again.
	''' </summary>
	Public Sub LeProximo()
		' Errors here are ignored, so a failing MoveNext does not stop the method from reaching
		' the EOF check or sMoveDados.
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
		' sMoveDados sets Retorno to 0 for the new row.
		sMoveDados()
		'< Não alterar a linha !! Altere os TEXTOS
	End Sub
	
	'Eventos Class

	Private Sub Class_Initialize_VB6()
	End Sub

	''' <summary>
	''' Closes any open cursor and ignores errors from an already closed one.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next

		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
		End If

		mvarDset = Nothing
		
	End Sub
	''' <summary>
	''' Runs the initialization routine, which is empty.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	''' <summary>
	''' The disposing argument is not used, so the same cleanup runs on either path.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
