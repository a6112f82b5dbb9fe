' Wraps one row of table SAU_EXM_COMPL_QII, keyed by company code and medical exam code, and
' exposes its columns as properties. It reads, inserts, updates and deletes that row with SQL
' built from those properties over the ADODB connection given in BD. Outcomes are reported through
' Retorno rather than by raising errors. Callers set BD and TipoBanco and fill the key properties,
' then call MontaSet and LeProximo to read, or BuscaChave followed by Salva to write, because
' Salva depends on flags that BuscaChave leaves behind. Two lookup functions read descriptions
' from other tables through HSIS.BDConexao instead of BD.
Option Strict Off
Option Explicit On

Imports CR77Lib
Imports CR77Lib.oLib
Imports CR77LibLogin
Imports VBLibrary

Friend Class oSauExmQuadroII
	Implements IDisposable
	
	' // ***********************************************************************************
	' // Menssagem de Retorno
	' // 0 - Tudo OK.
	' // 1 - EOF ou BOF Reached
	' // 2 - Outros tipos de erros "Veja Log de erros"
	' // 15 - Registro já existe
	' // 45 - Nenhum registro para atualizar
	' // ***********************************************************************************
	
	' // Local variable to hold property value(s)
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' Set True only after BuscaChave has run its query without error, and mvarChaveExiste then
	''' records whether the key was found; Salva refuses to run until this flag is set.
	''' </summary>
	Private mvarBuscaChave As Boolean
	Private mvarCn As ADODB.Connection ' // local copy
	''' <summary>
	''' Stays open after MontaSet so that LeProximo can walk further rows; BuscaChave, GetDescTuss
	''' and GetDescRA declare local variables with the same name and leave this one untouched.
	''' </summary>
	Private mvarDset As ADODB.Recordset ' // local copy
	Private mvarRetorno As Short ' // Var de controle de retorno
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short ' // Ordem da montagem do Set
	''' <summary>
	''' The constructor sets -1, meaning not set, and MontaSet and BuscaChave refuse to run at that
	''' value; no other value is interpreted in this class.
	''' </summary>
	Private mvarTipoBanco As Short ' // Testar o Tipo de Banco
	
	' // Atributos Internos
	Private msq2CodEmpresa As String
	Private msq2CodExameMedico As String
	Private msq2DenominacaoRisco As String
	Private msq2MetExec As String
	Private msq2CritInterpretacao As String
	Private msq2Observacao As String
	Private msq2CodMonitBiologica As String
	''' <summary>
	''' Numeric column: it is written into SQL without quotes, and a NULL read from the database
	''' becomes 0.
	''' </summary>
	Private msq2TipoMonitBiologica As Short
	Public Property sq2TipoMonitBiologica() As Short
		Get
			sq2TipoMonitBiologica = msq2TipoMonitBiologica
		End Get
		Set(ByVal Value As Short)
			msq2TipoMonitBiologica = Value
		End Set
	End Property
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = msq2CodEmpresa
		End Get
		Set(ByVal Value As String)
			msq2CodEmpresa = Value
		End Set
	End Property
	Public Property CodExameMedico() As String
		Get
			CodExameMedico = msq2CodExameMedico
		End Get
		Set(ByVal Value As String)
			msq2CodExameMedico = Value
		End Set
	End Property
	Public Property DenominacaoRisco() As String
		Get
			DenominacaoRisco = msq2DenominacaoRisco
		End Get
		Set(ByVal Value As String)
			msq2DenominacaoRisco = Value
		End Set
	End Property
	Public Property MetExec() As String
		Get
			MetExec = msq2MetExec
		End Get
		Set(ByVal Value As String)
			msq2MetExec = Value
		End Set
	End Property
	Public Property CritInterpretacao() As String
		Get
			CritInterpretacao = msq2CritInterpretacao
		End Get
		Set(ByVal Value As String)
			msq2CritInterpretacao = Value
		End Set
	End Property
	Public Property Observacao() As String
		Get
			Observacao = msq2Observacao
		End Get
		Set(ByVal Value As String)
			msq2Observacao = Value
		End Set
	End Property
	Public Property CodMonitBiologica() As String
		Get
			CodMonitBiologica = msq2CodMonitBiologica
		End Get
		Set(ByVal Value As String)
			msq2CodMonitBiologica = Value
		End Set
	End Property
	
	''' <summary>
	''' Assigning a connection also sets mvarTotalSet to True.
	''' </summary>
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal vData As ADODB.Connection)
			mvarCn = vData
			mvarTotalSet = True
		End Set
	End Property
	
	''' <summary>
	''' Holds the code of the last operation, using the values listed in the header comment; each
	''' method overwrites it.
	''' </summary>
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal vData As Boolean)
			mvarTotalSet = vData
		End Set
	End Property
	
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal vData As Short)
			mvarTipoBanco = vData
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal vData As Short)
			mvarOrdemSet = vData
		End Set
	End Property
	
	''' <summary>
	''' Loads the row matching both key properties into the properties through sMoveDados, and keeps
	''' the recordset open so LeProximo can continue from it.
	''' </summary>
	Public Sub MontaSet()
		
		Dim mvarQuery As String
		
		' Checks the connection first and the database type second; either failure shows a
		' message, sets Retorno 2 and runs no query.
		If mvarCn Is Nothing Then
			VB6Methods.MsgBox6("oSauExmQuadroII:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			
			mvarRetorno = 2
			
		ElseIf mvarTipoBanco = - 1 Then 
			
			VB6Methods.MsgBox6("oSauExmQuadroII:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			
			mvarRetorno = 2
			
		Else 
			
			' The error handler is armed only in this branch, so the two checks above never reach
			' Erro_Definitivo.
			On Error GoTo Erro_Definitivo
			
			' Closes the recordset from an earlier call before replacing it, so calling MontaSet
			' again doesn't leave the previous cursor open.
			If (Not mvarDset Is Nothing) Then
				mvarDset.Close()
				mvarDset = Nothing
			End If
			
			mvarQuery = "SELECT * FROM SAU_EXM_COMPL_QII"
			
			mvarQuery = mvarQuery & " WHERE "
			
			' Single quotes are doubled inside the literal, so a key such as A'B is written as
			' 'A''B'.
			mvarQuery = mvarQuery & " sq2CodEmpresa ='" & Replace(msq2CodEmpresa, "'", "''") & "'" 
			mvarQuery = mvarQuery & " AND sq2CodExameMedico ='" & Replace(msq2CodExameMedico, "'", "''") & "'" 
			
			mvarDset = mvarCn.Execute(mvarQuery, , 0)
			
			' No matching row gives Retorno 1, and the properties keep whatever values the caller
			' set.
			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				sMoveDados()
			End If
			
			Exit Sub
Erro_Definitivo: 
			
			oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
			
			mvarRetorno = 2
			
		End If
		
	End Sub
	
	''' <summary>
	''' Tests only whether the key exists, without loading any columns, and stores the answer for
	''' Salva; with no connection set, the Execute call fails into the handler, which logs the error
	''' and returns False.
	''' </summary>
	Public Function BuscaChave() As Boolean
		
		Dim mvarDset As ADODB.Recordset
		Dim mvarQuery As String
		
		' On this path the function returns False and leaves both flags as they were, so results
		' from an earlier call still count.
		If mvarTipoBanco = - 1 Then
			VB6Methods.MsgBox6("oSauExmQuadroII:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
		Else
			
			On Error GoTo Erro_BuscaChave
			
			mvarQuery = "SELECT * FROM SAU_EXM_COMPL_QII"
			
			mvarQuery = mvarQuery & " WHERE "
			
			mvarQuery = mvarQuery & " sq2CodEmpresa ='" & Replace(msq2CodEmpresa, "'", "''") & "'" 
			mvarQuery = mvarQuery & " AND sq2CodExameMedico ='" & Replace(msq2CodExameMedico, "'", "''") & "'" 
			
			mvarDset = mvarCn.Execute(mvarQuery, , 0)
			
			If mvarDset.EOF Then
				mvarChaveExiste = False
				BuscaChave = False
			Else
				mvarChaveExiste = True
				BuscaChave = True
			End If
			
			mvarBuscaChave = True
			
' The success path and the error path (through Resume) both end here, so the local recordset is
' closed either way.
SaiDaFuncao: 
			
			If (Not mvarDset Is Nothing) Then
				mvarDset.Close()
			End If
			mvarDset = Nothing
			
			Exit Function
			
Erro_BuscaChave: 
			
			oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
			
			mvarBuscaChave = False
			
			BuscaChave = False
			
			Resume SaiDaFuncao
			
		End If
		
	End Function
	
	''' <summary>
	''' pModo 1 asks for an insert and any other value asks for an update. Key absent with pModo 2
	''' gives 45, key present with pModo 1 gives 15, and key present with pModo 2 runs an UPDATE.
	''' Salva doesn't refresh the BuscaChave flags, so they reflect the last BuscaChave call.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		Dim mvarInclui As Short
		Dim mvarQuery As String
		
		If Not mvarBuscaChave Then
			VB6Methods.MsgBox6("oSauExmQuadroII:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			
			mvarRetorno = 2
			
		Else 
			
			On Error GoTo Erro_Salva
			
			If Not mvarChaveExiste Then
				If pModo <> 1 Then
					mvarRetorno = 45
					
					Exit Sub
				Else
					mvarInclui = 1
				End If
			Else
				If pModo = 1 Then
					mvarRetorno = 15
					
					Exit Sub
				Else
					mvarInclui = 0
				End If
			End If
			
			If mvarInclui = 1 Then
				mvarQuery = "INSERT INTO SAU_EXM_COMPL_QII("
				mvarQuery = mvarQuery & "sq2CodEmpresa,"
				mvarQuery = mvarQuery & "sq2CodExameMedico,"
				mvarQuery = mvarQuery & "sq2DenominacaoRisco,"
				mvarQuery = mvarQuery & "sq2MetExec,"
				mvarQuery = mvarQuery & "sq2CritInterpretacao,"
				mvarQuery = mvarQuery & "sq2Observacao, sq2CodMonitBiologica, sq2TipoMonitBiologica)"
				mvarQuery = mvarQuery & " VALUES ("
				mvarQuery = mvarQuery & "'" & Replace(msq2CodEmpresa, "'", "''") & "',"
				mvarQuery = mvarQuery & "'" & Replace(msq2CodExameMedico, "'", "''") & "',"
				' The free-text columns go through CR_fCheckTexto, while the key and code columns
				' use quote doubling.
				mvarQuery = mvarQuery & "'" & CR_fCheckTexto(msq2DenominacaoRisco) & "',"
				mvarQuery = mvarQuery & "'" & CR_fCheckTexto(msq2MetExec) & "',"
				mvarQuery = mvarQuery & "'" & CR_fCheckTexto(msq2CritInterpretacao) & "',"
				mvarQuery = mvarQuery & "'" & CR_fCheckTexto(msq2Observacao) & "',"
				mvarQuery = mvarQuery & "'" & Replace(msq2CodMonitBiologica, "'", "''") & "',"
				' The numeric value is appended without quotes and closes the VALUES list.
				mvarQuery = mvarQuery & msq2TipoMonitBiologica & ")"
			Else
				mvarQuery = "UPDATE SAU_EXM_COMPL_QII SET "
				mvarQuery = mvarQuery & "sq2DenominacaoRisco ='" & CR_fCheckTexto(msq2DenominacaoRisco) & "',"
				mvarQuery = mvarQuery & "sq2MetExec ='" & CR_fCheckTexto(msq2MetExec) & "',"
				mvarQuery = mvarQuery & "sq2CritInterpretacao ='" & CR_fCheckTexto(msq2CritInterpretacao) & "',"
				mvarQuery = mvarQuery & "sq2Observacao ='" & CR_fCheckTexto(msq2Observacao) & "',"
				mvarQuery = mvarQuery & "sq2CodMonitBiologica ='" & Replace(msq2CodMonitBiologica, "'", "''") & "',"
				mvarQuery = mvarQuery & "sq2TipoMonitBiologica =" & msq2TipoMonitBiologica
				mvarQuery = mvarQuery & " WHERE "
				
				mvarQuery = mvarQuery & " sq2CodEmpresa ='" & Replace(msq2CodEmpresa, "'", "''") & "'" 
				mvarQuery = mvarQuery & " AND sq2CodExameMedico ='" & Replace(msq2CodExameMedico, "'", "''") & "'" 
				
			End If
			
			' The result of Execute isn't inspected, so an UPDATE that matches no row still sets
			' Retorno 0.
			mvarCn.Execute(mvarQuery, , - 1)
			mvarRetorno = 0
			
SaiSalva: 
			
			Exit Sub
			
Erro_Salva: 
			
			oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
			
			mvarRetorno = 2
			
			Resume SaiSalva
			
		End If
		
	End Sub
	
	''' <summary>
	''' Copies the current row into the backing fields, turning NULL into "" for text and 0 for the
	''' numeric column; both MontaSet and LeProximo call it after they have checked for EOF.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo Erro_sMoveDados
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
		ElseIf mvarDset.EOF Then 
			mvarRetorno = 1
		Else
			
			If IsDBNull(mvarDset.Fields("sq2CodEmpresa").Value) Then msq2CodEmpresa = "" Else msq2CodEmpresa = mvarDset.Fields("sq2CodEmpresa").Value
			
			If IsDBNull(mvarDset.Fields("sq2CodExameMedico").Value) Then msq2CodExameMedico = "" Else msq2CodExameMedico = mvarDset.Fields("sq2CodExameMedico").Value
			
			If IsDBNull(mvarDset.Fields("sq2DenominacaoRisco").Value) Then msq2DenominacaoRisco = "" Else msq2DenominacaoRisco = mvarDset.Fields("sq2DenominacaoRisco").Value
			
			If IsDBNull(mvarDset.Fields("sq2MetExec").Value) Then msq2MetExec = "" Else msq2MetExec = mvarDset.Fields("sq2MetExec").Value
			
			If IsDBNull(mvarDset.Fields("sq2CritInterpretacao").Value) Then msq2CritInterpretacao = "" Else msq2CritInterpretacao = mvarDset.Fields("sq2CritInterpretacao").Value
			
			If IsDBNull(mvarDset.Fields("sq2Observacao").Value) Then msq2Observacao = "" Else msq2Observacao = mvarDset.Fields("sq2Observacao").Value
			
			If IsDBNull(mvarDset.Fields("sq2CodMonitBiologica").Value) Then msq2CodMonitBiologica = "" Else msq2CodMonitBiologica = mvarDset.Fields("sq2CodMonitBiologica").Value
			
			' Option Strict Off lets the field value be converted implicitly to Short here.
			If IsDBNull(mvarDset.Fields("sq2TipoMonitBiologica").Value) Then msq2TipoMonitBiologica = 0 Else msq2TipoMonitBiologica = mvarDset.Fields("sq2TipoMonitBiologica").Value
			
			mvarRetorno = 0
		End If
		
		
		Exit Sub
		
Erro_sMoveDados: 
		
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		
		mvarRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Deletes by the two keys without calling BuscaChave or checking the connection, and sets
	''' Retorno 0 even when no row matched.
	''' </summary>
	Public Sub Exclui()
		
		On Error GoTo Erro_Exclui
		
		Dim mvarQuery As String
		
		mvarQuery = "DELETE FROM SAU_EXM_COMPL_QII"
		
		mvarQuery = mvarQuery & " WHERE "
		
		mvarQuery = mvarQuery & " sq2CodEmpresa ='" & Replace(msq2CodEmpresa, "'", "''") & "'" 
		mvarQuery = mvarQuery & " AND sq2CodExameMedico ='" & Replace(msq2CodExameMedico, "'", "''") & "'" 
		
		mvarCn.Execute(mvarQuery, , - 1)
		
		mvarRetorno = 0
		
		Exit Sub
		
Erro_Exclui: 
		
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		
		mvarRetorno = 2
	End Sub
	
	Public Sub LeProximo()
		' Errors here are logged and give Retorno 2; otherwise Retorno reflects Nothing, EOF, or
		' the outcome of sMoveDados.
		On Error GoTo Erro_LeProximo
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' Depends on the recordset opened by MontaSet; once it is already at EOF, ADO raises an
		' error on MoveNext, which ends with Retorno 2.
		mvarDset.MoveNext()
		
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			
			sMoveDados() ' // Move os dados para as variaveis do Objeto
			
		End If
		
		Exit Sub
		
Erro_LeProximo: 
		
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: LeProximo")
		
		mvarRetorno = 2
	End Sub
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	''' <summary>
	''' Starts with no connection and TipoBanco -1, so callers must set both BD and TipoBanco before
	''' calling MontaSet or BuscaChave.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		mvarTipoBanco = - 1
		msq2CodEmpresa = ""
		msq2CodExameMedico = ""
		msq2DenominacaoRisco = ""
		msq2MetExec = ""
		msq2CritInterpretacao = ""
		msq2Observacao = ""
		msq2CodMonitBiologica = ""
		Class_Initialize_VB6()
	End Sub
	
	Private Sub Class_Terminate_VB6()
		' Errors are ignored so that closing an already-closed recordset can't escape from
		' Dispose.
		On Error Resume Next
		
		If (Not mvarDset Is Nothing) Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	
	
	''' <summary>
	''' Reads the description from PROCDIAG; prefixing "" &amp; turns a NULL value into "", and any
	''' error also yields "".
	''' </summary>
	Public Function GetDescTuss(ByVal pCodAssunto As String) As String
		
		Dim mvarDset As ADODB.Recordset
		Dim mvarQuery As String
		
		On Error GoTo Erro
		
		GetDescTuss = ""
		mvarQuery = "SELECT * FROM PROCDIAG"
		mvarQuery = mvarQuery & " WHERE cadCodDetAssunto='" & Replace(pCodAssunto, "'", "''") & "'"
		
		mvarDset = HSIS.BDConexao.Execute(mvarQuery, , 0)
		
		If Not mvarDset.EOF Then
			GetDescTuss = "" & mvarDset.Fields("cadDenominacao").Value
		End If
		
SaiDaFuncao: 
		
		If (Not mvarDset Is Nothing) Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
		
		Exit Function
		
Erro: 
		
		GetDescTuss = ""
		
		Resume SaiDaFuncao
		
	End Function

	Public Function GetDescRA(ByVal pCodAssunto As String) As String

		Dim mvarDset As ADODB.Recordset
		Dim mvarQuery As String

		On Error GoTo Erro

		GetDescRA = ""
		mvarQuery = "SELECT * FROM SAU_TUSS"
		' Val converts the code to a number before it goes into the query, so "12abc" becomes 12
		' and "abc" becomes 0.
		mvarQuery = mvarQuery & " WHERE Codigo=" & Val(pCodAssunto)

		mvarDset = HSIS.BDConexao.Execute(mvarQuery, , 0)

		If Not mvarDset.EOF Then
			GetDescRA = mvarDset.Fields("DescRolAns").Value
		End If

SaiDaFuncao:

		If (Not mvarDset Is Nothing) Then
			mvarDset.Close()
		End If
		mvarDset = Nothing

		Exit Function

Erro:

		GetDescRA = ""

		Resume SaiDaFuncao

	End Function
	
	''' <summary>
	''' Dispose(False) still runs Class_Terminate_VB6, which closes only the recordset; the
	''' connection passed in BD is not closed here.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(False)
		GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
