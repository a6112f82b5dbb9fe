''' <summary>
''' Reads, saves and deletes the minutes text of a committee meeting, kept in
''' SAU_CIPA_REUNIAO_EXTR_ATA as numbered pieces under a company code, committee code and meeting
''' date. Callers set the key properties, BDConexao and BDClasse before calling any method. Salva
''' replaces every piece for the key with fresh 250-character pieces numbered from 1, and MontaSet
''' joins the pieces back into TextoAta in sequence order. BuscaChave and Exclui build SQL with $[
''' ], @ and % markers that CR77Lib.oSQL.CR_Traduz turns into the executed statement, while MontaSet
''' and Salva quote and format values themselves. Results come back in Retorno: 0 on success, 1 when
''' no row was read, 2 on error.
''' </summary>
Friend Class o77SauCipaReuExtrAta
	Implements IDisposable
	
	Private Const ctObj As String = "o77SauCipaReuExtrAta"
	''' <summary>
	''' Set by BuscaChave: True when its last lookup found a row.
	''' </summary>
	Private mChaveExiste As Boolean
	''' <summary>
	''' True only after BuscaChave's query ran to completion, whether or not it found a row.
	''' </summary>
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	Private mDSet As ADODB.Recordset
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Database type code passed to CR_FormatData; -1 means BDClasse was never set, and MontaSet
	''' and BuscaChave refuse to run then.
	''' </summary>
	Private mTipoBanco As Short
	
	'Campos da tabela SAU_CIPA_REUNIAO_EXTR_ATA
	Private mcreCodEmpresa As String
	Private mcreCodCIPA As String
	''' <summary>
	''' Holds a date, or an empty string after sMoveDados reads a null; every use converts it with
	''' CStr before formatting.
	''' </summary>
	Private mcreDataReuniao As Object
	Private mcreNroSeql As Short
	Private mcreTextoAta As String 
	
	'DEFINICAO DAS PROPRIEDADES DA CLASSE
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mcreCodEmpresa
		End Get
		Set(ByVal Value As String)
			mcreCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodCIPA() As String
		Get
			CodCIPA = mcreCodCIPA
		End Get
		Set(ByVal Value As String)
			mcreCodCIPA = Value
		End Set
	End Property
	
	Public Property DataReuniao() As Object
		Get
			DataReuniao = mcreDataReuniao
		End Get
		Set(ByVal Value As Object)
			mcreDataReuniao = Value
		End Set
	End Property
	
	Public Property NroSeql() As Short
		Get
			NroSeql = mcreNroSeql
		End Get
		Set(ByVal Value As Short)
			mcreNroSeql = Value
		End Set
	End Property
	
	Public Property TextoAta() As String
		Get
			TextoAta = mcreTextoAta
		End Get
		Set(ByVal Value As String)
			mcreTextoAta = Value
		End Set
	End Property
	
	Public Property BDConexao() As ADODB.Connection 
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			' Assigning a connection also switches MontaSet to reading every date, so a caller who
			' wants one date must set TotalSet to False after BDConexao, not before.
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
	''' Fills TextoAta by running one SELECT and appending creTextoAta from each row in creNroSeql
	''' order, undoing the splitting done by Salva.
	''' </summary>
	Public Sub MontaSet()
		'**************************************************************
		'Objetivo: Realizar a leitura dos registros e montar o texto
		'          da ata
		'Entrada : Objeto do tipo Connection
		'Parâmetros: mTotalSet
		'Saída   : Texto da ata na propriedade TextoAta
		'**************************************************************
		On Error GoTo MontaSet_Err
		
		Dim sSQL As String
		Dim sTextoAta As String
		Dim sConcat As String
		Dim dSet As ADODB.Recordset
		
		' Without a connection or database type it reports an error and stops with Retorno 2
		' before any SQL is built.
		If mCnx Is Nothing Then
			CR77Lib.oErr.CR_ExibeErros( 1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mTipoBanco = - 1 Then
			CR77Lib.oErr.CR_ExibeErros( 1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		dSet = Nothing
		dSet = New ADODB.Recordset
		
		sSQL = "SELECT * FROM SAU_CIPA_REUNIAO_EXTR_ATA"

		' Single quotes are doubled so a code like O'B becomes O''B inside the literal.
		sSQL = sSQL &  " WHERE creCodEmpresa ='" &  Replace(mcreCodEmpresa, "'", "''") & "'"

		sSQL = sSQL &  " AND creCodCIPA ='" &  Replace(mcreCodCIPA, "'", "''") & "'"

		' The two branches filter differently. With mTotalSet False, rows are limited to one
		' meeting date, sorted by sequence. With it True, every date for the company and
		' committee is read, sorted by sequence.
		If mTotalSet = False Then
			sSQL = sSQL &  " AND creDataReuniao = " &  CR77Lib.oLib.CR_FormatData(CStr(mcreDataReuniao), mTipoBanco)
			sSQL = sSQL &  " ORDER BY creNroSeql ASC "
		Else
			sSQL = sSQL &  " ORDER BY creNroSeql ASC "
		End If
		
		dSet = mCnx.Execute(sSQL, , 0)
		' With no rows TextoAta is cleared, so an earlier value never survives a read that found
		' nothing.
		If dSet.EOF = True Then
			mcreTextoAta = ""
			mRetorno = 1
			Exit Sub
		End If
		
		
		sTextoAta = ""
		Do While Not dSet.EOF
			' Prefixing "" makes the concatenation yield a string from the field value.
			sConcat = "" & dSet.Fields("creTextoAta").Value
			sTextoAta = sTextoAta & sConcat
			dSet.MoveNext()
		Loop
		
		mcreTextoAta = sTextoAta
		mRetorno = 0
		Exit Sub
		
MontaSet_Err: 
		CR77Lib.oErr.CR_ExibeErros( Err.Number, Err.Description, 16, "Método: MontaSet")
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Returns True when a row exists for the full key, including the sequence number, and records
	''' the outcome in mChaveExiste and mBuscaChave; Retorno is not changed.
	''' </summary>
	Public Function BuscaChave() As Boolean 
		'**************************************************************
		'Objetivo: Realizar a leitura para determinada chave
		'          candidata primária da tabela.
		'Esse método faz uso do objeto oSQL.
		'Entrada : Objeto do tipo Connection
		'Parâmetros: Campos que compõem a chave primária
		'Retorno : Boolean
		'**************************************************************
		On Error GoTo BuscaChave_Err
		
		Dim sSQL As String
		
		mBuscaChave = False
		BuscaChave = False
		
		If mCnx Is Nothing Then
			CR77Lib.oErr.CR_ExibeErros( 1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		If mTipoBanco = - 1 Then
			CR77Lib.oErr.CR_ExibeErros( 1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		sSQL = "SELECT * FROM SAU_CIPA_REUNIAO_EXTR_ATA"

		sSQL = sSQL &  " WHERE " 

		' The marker values are passed unquoted; CR_Traduz turns them into the dialect-specific
		' SQL read back from CR_SQLGerado.
		sSQL = sSQL &  " creCodEmpresa =$[" &  mcreCodEmpresa & "]"

		sSQL = sSQL &  " AND creCodCIPA =$[" &  mcreCodCIPA & "]"

		sSQL = sSQL &  " AND creDataReuniao = @" &  mcreDataReuniao
		sSQL = sSQL &  " AND creNroSeql = %" &  mcreNroSeql
		
		Dim dSet As ADODB.Recordset
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) = True Then
				dSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				CR77Lib.oErr.CR_ExibeErros( 1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave")
				' A failed translation skips setting mBuscaChave, so it stays False and the
				' function returns False.
				GoTo BuscaChave_Exit
			End If
		End With
		
		If dSet.EOF = True Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		mBuscaChave = True
		
BuscaChave_Exit: 
		dSet = Nothing
		Exit Function
		
BuscaChave_Err: 
		CR77Lib.oErr.CR_ExibeErros( Err.Number, Err.Description, 16, "Método: BuscaChave")
		
		mBuscaChave = False
		BuscaChave = False
		' Errors leave both flags False and still pass through the exit label so the recordset
		' reference is dropped.
		Resume BuscaChave_Exit
	End Function
	
	''' <summary>
	''' Rewrites the minutes for one company, committee and date: every existing piece for that date
	''' is deleted first, so a shorter new text leaves no stale pieces behind.
	''' </summary>
	Public Sub Salva()
		'**************************************************************
		'Objetivo: Incluir um novo registro / Atualizar o registro corrente
		'Entrada : Objeto do tipo Connection
		'Parâmetros: Campos que compõem o registro
		'**************************************************************
		On Error GoTo Salva_Err
		
		Dim sSQL As String
		Dim iTamanhoString As Integer
		Dim i As Integer
		Dim iNumeroPartes As Integer
		
		
		sSQL = "DELETE FROM SAU_CIPA_REUNIAO_EXTR_ATA"

		sSQL = sSQL &  " WHERE creCodEmpresa ='" &  Replace(mcreCodEmpresa, "'", "''") & "'"

		sSQL = sSQL &  " AND creCodCIPA ='" &  Replace(mcreCodCIPA, "'", "''") & "'"

		sSQL = sSQL &  " AND creDataReuniao = " &  CR77Lib.oLib.CR_FormatData(CStr(mcreDataReuniao), mTipoBanco)

		mCnx.Execute(sSQL)

		'Grava Ata
		iTamanhoString = VBLibrary.VB6Methods.Len6(mcreTextoAta)
		
		' An empty text still inserts one row with empty text, so the date keeps a stored record.
		If iTamanhoString = 0 Then
			mcreTextoAta = ""
			iNumeroPartes = 1
		Else
			' Rounds up. For 600 characters: 600 \ 250 = 2, 600 Mod 250 = 100 > 0, so 3 pieces.
			iNumeroPartes = iTamanhoString \ 250
			If iTamanhoString Mod 250 > 0 Then
				iNumeroPartes = iNumeroPartes + 1
			End If
		End If
		
		' Piece i takes characters i*250+1 to i*250+250 with sequence i+1; for 600 characters that
		' gives 1 to 250, 251 to 500 and 501 to 600 under sequences 1, 2 and 3.
		For i = 0 To iNumeroPartes - 1
			
			sSQL = "INSERT INTO SAU_CIPA_REUNIAO_EXTR_ATA("

			sSQL = sSQL & "creCodEmpresa,"

			sSQL = sSQL & "creCodCIPA,"

			sSQL = sSQL & "creDataReuniao,"

			sSQL = sSQL & "creNroSeql,"

			sSQL = sSQL & "creTextoAta)"

			sSQL = sSQL & " VALUES ("

			sSQL = sSQL &  "'" &  Replace(mcreCodEmpresa, "'", "''") & "',"

			sSQL = sSQL &  "'" &  Replace(mcreCodCIPA, "'", "''") & "',"

			sSQL = sSQL &  CR77Lib.oLib.CR_FormatData(CStr(mcreDataReuniao), mTipoBanco) & ","

			sSQL = sSQL &  CStr(i + 1) & ","

			' The text is cut into 250-character pieces before CR_fCheckTexto is applied, so the
			' limit counts characters of the original text.
			sSQL = sSQL &  "'" &  CR77Lib.oLib.CR_fCheckTexto(Mid(mcreTextoAta, i * 250 + 1, 250)) & "')"

			mCnx.Execute(sSQL)
		Next i
		
		mRetorno = 0
		
Salva_Exit: 
		Exit Sub
		
Salva_Err: 
		CR77Lib.oErr.CR_ExibeErros( Err.Number, Err.Description, 16, "Método: Salva")
		' Rows already deleted or inserted before the error stay as they are; only Retorno reports
		' the failure.
		mRetorno = 2
		Resume Salva_Exit
	End Sub
	
	''' <summary>
	''' Copies the key columns of the current mDSet row into the fields, using "" or 0 for nulls;
	''' creTextoAta is not copied, so TextoAta keeps its value.
	''' </summary>
	Private Sub sMoveDados()
		'**************************************************************
		'Objetivo: Atribuir para as propriedades da classe o valor dos
		'          campos do objeto Recordset lido do banco de dados
		'Entrada : Objeto do tipo Recordset
		'Parâmetros: Recordset em Leitura
		'Retorno : Conteúdo das propriedades
		'**************************************************************
		On Error GoTo MoveDados_Err
		
		If mDSet Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDSet.EOF = True Then
			mRetorno = 1
			Exit Sub
		End If


		If IsDBNull(mDSet.Fields("creCodEmpresa").Value) = True Then
			mcreCodEmpresa = ""
		Else
			mcreCodEmpresa = mDSet.Fields("creCodEmpresa").Value
		End If

		If IsDBNull(mDSet.Fields("creCodCIPA").Value) = True Then
			mcreCodCIPA = ""
		Else
			mcreCodCIPA = mDSet.Fields("creCodCIPA").Value
		End If

		If IsDBNull(mDSet.Fields("creDataReuniao").Value) = True Then
			mcreDataReuniao = ""
		Else
			mcreDataReuniao = mDSet.Fields("creDataReuniao").Value
		End If

		If IsDBNull(mDSet.Fields("creNroSeql").Value) = True Then
			mcreNroSeql = 0
		Else
			mcreNroSeql = mDSet.Fields("creNroSeql").Value
		End If
		mRetorno = 0
		
MoveDados_Exit: 
		Exit Sub
		
MoveDados_Err: 
		CR77Lib.oErr.CR_ExibeErros( Err.Number, Err.Description, 16, "Método: MoveDados")
		mRetorno = 2
		Resume MoveDados_Exit
		
	End Sub
	
	
	''' <summary>
	''' Deletes every sequence row for the company, committee and date, not only the row named by
	''' NroSeql.
	''' </summary>
	Public Sub Exclui()
		'**************************************************************
		'Objetivo: Excluir um registro da tabela
		'Entrada : Objeto do tipo Connection
		'Parâmetros: Valores correntes nas propriedades
		'**************************************************************
		On Error GoTo Exclui_Err
		
		Dim sSQL As String
		
		sSQL = "DELETE FROM SAU_CIPA_REUNIAO_EXTR_ATA"
		sSQL = sSQL &  " WHERE " 

		sSQL = sSQL &  " creCodEmpresa =$[" &  mcreCodEmpresa & "]"

		sSQL = sSQL &  " AND creCodCIPA =$[" &  mcreCodCIPA & "]"

		sSQL = sSQL &  " AND creDataReuniao = @" &  mcreDataReuniao
		
		With CR77Lib.oSQL
			' A translation failure reports error 1019 and returns Retorno 2 without running any
			' DELETE.
			If .CR_Traduz(sSQL, False) = True Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				CR77Lib.oErr.CR_ExibeErros( 1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui")
				mRetorno = 2
				Exit Sub
			End If
		End With
		mRetorno = 0
		
Exclui_Exit: 
		Exit Sub
		
Exclui_Err: 
		CR77Lib.oErr.CR_ExibeErros( Err.Number, Err.Description, 16, "Método: Exclui")
		mRetorno = 2
		Resume Exclui_Exit
	End Sub
	
	'Rotinas para manipulação em coleções conforme o tipo de leitura
	Public Sub LeProximo()
		'**************************************************************
		'Objetivo: Realizar a leitura dos registros
		'          Posicionar no próximo registro da lista
		'Saída   : Acesso às propriedades da classe para atribuição
		'          nas variáveis de tela
		'**************************************************************
		On Error Resume Next
		
		
		If mDSet Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		mDSet.MoveNext()
		If mDSet.EOF = True Then
			mRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Drops the recordset and connection references; it runs from Dispose or from Finalize.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		
		mDSet = Nothing
		mCnx = Nothing
	End Sub
	
	Public Sub New()
		MyBase.New()
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDSet = Nothing
		' Starts the database type as unset so methods that check it fail until BDClasse is
		' assigned.
		mTipoBanco = -1
		
		mcreCodEmpresa = ""
		mcreCodCIPA = ""
		mcreTextoAta = ""
		Class_Initialize_VB6()
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_VB6()
		MyBase.Finalize()
	End Sub
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		' After Dispose the finalizer is suppressed, so the cleanup does not run a second time.
		GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
