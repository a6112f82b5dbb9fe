Option Strict Off
Option Explicit On

''' <summary>
''' Holds the key of one meeting record in SAU_BRGDI_ATA (company, branch, brigade, meeting date and
''' number) and reads, saves or deletes its minutes text, which is stored as several rows of up to
''' 250 characters ordered by Sequencial.
''' </summary>
Friend Class o77SauBrgAta
	Implements IDisposable

	'--- padrões de Coleção 
	Private Const ctObj As String = "o77SauBrgAta"
	
	''' <summary>
	''' Set by BuscaChave to whether a row with the full key, including Sequencial, was found.
	''' </summary>
	Private mChaveExiste As Boolean = False
	''' <summary>
	''' True only after BuscaChave has run its query to the end; every other path through BuscaChave
	''' leaves it False.
	''' </summary>
	Private mBuscaChave As Boolean = False
	
	Private mCnx As ADODB.Connection = Nothing
	Private mDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Status of the last operation: 0 success, 1 no current row (sMoveDados, LeProximo), 2 error
	''' already shown through CR_ExibeErros.
	''' </summary>
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' -1 means no database type was given through BDClasse, and MontaSet and BuscaChave then stop
	''' with error 1020; Salva passes it to the date formatters.
	''' </summary>
	Private mTipoBanco As Short = -1
	
	
	'--- Atributos --- 
	Private mCodEmpresa As String = ""
	Private mNroFilial As Short
	Private mCodBrigada As String = ""
	''' <summary>
	''' Declared as Object because sMoveDados stores an empty string here when the column is null.
	''' Otherwise it holds the column value. The value is written into SQL text after "@" or through
	''' CR_FormatData/CR_FormatDataEdit.
	''' </summary>
	Private mDataReuniao As Object
	Private mNroReuniao As Short
	Private mSequencial As Short
	Private mTextoAta As String = ""
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	
	Public Property NroFilial() As Short
		Get
			NroFilial = mNroFilial
		End Get
		Set(ByVal Value As Short)
			mNroFilial = Value
		End Set
	End Property
	
	Public Property CodBrigada() As String
		Get
			CodBrigada = mCodBrigada
		End Get
		Set(ByVal Value As String)
			mCodBrigada = Value
		End Set
	End Property
	
	Public Property DataReuniao() As Object
		Get
			DataReuniao = mDataReuniao
		End Get
		Set(ByVal Value As Object)
			mDataReuniao = Value
		End Set
	End Property
	
	Public Property NroReuniao() As Short
		Get
			NroReuniao = mNroReuniao
		End Get
		Set(ByVal Value As Short)
			mNroReuniao = Value
		End Set
	End Property
	
	Public Property Sequencial() As Short
		Get
			Sequencial = mSequencial
		End Get
		Set(ByVal Value As Short)
			mSequencial = Value
		End Set
	End Property
	
	Public Property TextoAta() As String
		Get
			TextoAta = mTextoAta
		End Get
		Set(ByVal Value As String)
			mTextoAta = Value
		End Set
	End Property
	
	''' <summary>
	''' The caller's connection is kept by reference; Class_Terminate_VB6 only drops that reference
	''' and does not close it.
	''' </summary>
	Public WriteOnly Property BDConexao() As ADODB.Connection
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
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
	''' Rebuilds the whole minutes text for the meeting key, without Sequencial, by joining every
	''' row's TextoAta in Sequencial order. This undoes the split done by Salva. For example, rows
	''' of 250 and 40 characters give a 290-character TextoAta. The recordset is left at EOF.
	''' </summary>
	Public Sub MontaSet()
		On Error GoTo TrataErro
		
		Dim sSQL As String
		Dim sTMP As String
		Dim sTextoTMP As String
		
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Any recordset from an earlier call is closed before it is replaced, so only one stays
		' open per instance.
		If Not mDset Is Nothing Then
			If mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
		End If
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		sSQL = "SELECT *" & " FROM SAU_BRGDI_ATA"
		sSQL = sSQL & " WHERE "
		
		' The $[ ], % and @ prefixes mark string, numeric and date values for CR_Traduz, and the
		' SQL it returns in CR_SQLGerado is what gets executed.
		sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
		sSQL = sSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
		sSQL = sSQL & " AND DataReuniao = @" & mDataReuniao
		sSQL = sSQL & " AND NroReuniao = %" & CStr(mNroReuniao)
		
		sSQL = sSQL & " ORDER BY Sequencial"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		sTextoTMP = ""
		
		Do While Not mDset.EOF
			' Concatenating with "" lets a null TextoAta add nothing instead of failing the string
			' join.
			sTMP = "" & mDset.Fields("TextoAta").Value
			sTextoTMP = sTextoTMP & sTMP
			mDset.MoveNext()
		Loop 
		
		' With no matching rows the loop never runs and TextoAta becomes empty, still with Retorno
		' 0.
		mTextoAta = sTextoTMP
		mRetorno = 0
		
		Exit Sub
		
TrataErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Returns True when a row with the full six-part key exists. Missing connection or database
	''' type returns False without touching mChaveExiste. A query error is shown and also gives
	''' False.
	''' </summary>
	Public Function BuscaChave() As Boolean
		On Error GoTo TrataErro
		
		Dim sSQL As String
		
		'muda o estado para evitar Loop de chamada entre o método e a propriedade 
		mBuscaChave = False
		BuscaChave = False
		
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		sSQL = "SELECT *" & " FROM SAU_BRGDI_ATA"
		sSQL = sSQL & " WHERE "
		
		sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
		sSQL = sSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
		sSQL = sSQL & " AND DataReuniao = @" & mDataReuniao
		sSQL = sSQL & " AND NroReuniao = %" & CStr(mNroReuniao)
		sSQL = sSQL & " AND Sequencial = %" & CStr(mSequencial)
		
		Dim dset As ADODB.Recordset
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then
				dset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				' dset was never assigned on this path, so the cleanup below has nothing to close
				' and mBuscaChave stays False.
				GoTo Finaliza
			End If
		End With
		
		If dset.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		mBuscaChave = True
Finaliza: 
		' Reached both on the normal path and through Resume Finaliza after an error, so the
		' lookup recordset is always released.
		If Not dset Is Nothing Then
			If dset.State <> ADODB.ObjectStateEnum.adStateClosed Then dset.Close()
		End If
		dset = Nothing
		Exit Function
		
TrataErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		
		Resume Finaliza
	End Function
	
	''' <summary>
	''' Replaces the minutes by deleting every row of the meeting and inserting the text again in
	''' 250-character chunks numbered 1 to N. An error stops the loop, leaving the rows already
	''' deleted gone and only the earlier chunks inserted.
	''' </summary>
	Public Sub Salva()
		On Error GoTo TrataErro
		
		Dim sSQL As String
		Dim TamanhoTexto As Integer
		Dim NumeroLinhas As Integer
		Dim i As Integer
		
		sSQL = "DELETE FROM SAU_BRGDI_ATA"
		' The ? markers take CodEmpresa and CodBrigada in the order they are passed to
		' sExecutaComando. The other values are written straight into the text.
		sSQL = sSQL & " WHERE CodEmpresa = ?"
		sSQL = sSQL & " AND NroFilial ='" & CStr(mNroFilial) & "'"
		sSQL = sSQL & " AND CodBrigada = ?"
		sSQL = sSQL & " AND DataReuniao = " & CR77Lib.oLib.CR_FormatData(mDataReuniao, mTipoBanco)
		sSQL = sSQL & " AND NroReuniao = " & CStr(mNroReuniao)
		Call sExecutaComando(sSQL, mCodEmpresa, mCodBrigada)
		
		'Separar o Texto da Ata de 250 em 250 caracteres...
		TamanhoTexto = VBLibrary.VB6Methods.Len6(mTextoAta)
		If TamanhoTexto = 0 Then
			mTextoAta = ""
			NumeroLinhas = 1
		Else
			' For 600 characters, Fix gives 2 and the remainder of 100 adds a third row. Empty
			' text still gets one row so the meeting keeps a record.
			NumeroLinhas = Fix(TamanhoTexto / 250)
			If TamanhoTexto Mod 250 > 0 Then
				NumeroLinhas = NumeroLinhas + 1
			End If
		End If
		
		For i = 0 To NumeroLinhas - 1
			sSQL = "INSERT INTO SAU_BRGDI_ATA("
			sSQL = sSQL & "CodEmpresa,"
			sSQL = sSQL & "NroFilial,"
			sSQL = sSQL & "CodBrigada,"
			sSQL = sSQL & "DataReuniao,"
			sSQL = sSQL & "NroReuniao,"
			sSQL = sSQL & "Sequencial,"
			sSQL = sSQL & "TextoAta)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "?,"
			sSQL = sSQL & CStr(mNroFilial) & ","
			sSQL = sSQL & "?,"
			sSQL = sSQL & CR77Lib.oLib.CR_FormatDataEdit(mDataReuniao, mTipoBanco, "") & ","
			sSQL = sSQL & CStr(mNroReuniao) & ","
			sSQL = sSQL & CStr(i + 1) & ","
			' Chunk i starts at character i*250+1; the last chunk is shorter when the text runs
			' out, and CR_fCheckTexto processes each chunk before it is quoted.
			sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mTextoAta, (i * 250) + 1, 250)) & "')"
			
			Call sExecutaComando(sSQL, mCodEmpresa, mCodBrigada)
			
		Next i
		
		mRetorno = 0
		
Finaliza: 
		Exit Sub
		
TrataErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		mRetorno = 2
		Resume Finaliza
	End Sub
	
	''' <summary>
	''' Runs a text command on mCnx with one adVarChar input parameter per value, bound to the ?
	''' markers by position. Size is at least 1 so an empty value still gets a valid parameter. No
	''' handler here, so errors go to the caller's TrataErro.
	''' </summary>
	Private Sub sExecutaComando(ByVal sSQL As String, ByVal ParamArray vValores() As String)
		Dim cmd As New ADODB.Command
		Dim sValor As String
		cmd.ActiveConnection = mCnx
		cmd.CommandText = sSQL
		cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
		For Each v As String In vValores
			sValor = "" & v
			cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(sValor)), sValor))
		Next
		Call cmd.Execute()
	End Sub
	
	''' <summary>
	''' Copies the recordset's current row into the fields, turning nulls into "" or 0; called by
	''' LeProximo.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo TrataErro
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mDset.Fields("CodEmpresa").Value) Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = CStr(mDset.Fields("CodEmpresa").Value)
		End If
		If IsDBNull(mDset.Fields("NroFilial").Value) Then
			mNroFilial = 0
		Else
			mNroFilial = CShort(mDset.Fields("NroFilial").Value)
		End If
		If IsDBNull(mDset.Fields("CodBrigada").Value) Then
			mCodBrigada = ""
		Else
			mCodBrigada = CStr(mDset.Fields("CodBrigada").Value)
		End If
		If IsDBNull(mDset.Fields("DataReuniao").Value) Then
			mDataReuniao = ""
		Else
			mDataReuniao = mDset.Fields("DataReuniao").Value
		End If
		If IsDBNull(mDset.Fields("NroReuniao").Value) Then
			mNroReuniao = 0
		Else
			mNroReuniao = CShort(mDset.Fields("NroReuniao").Value)
		End If
		If IsDBNull(mDset.Fields("Sequencial").Value) Then
			mSequencial = 0
		Else
			mSequencial = CShort(mDset.Fields("Sequencial").Value)
		End If
		If IsDBNull(mDset.Fields("TextoAta").Value) Then
			mTextoAta = ""
		Else
			mTextoAta = CStr(mDset.Fields("TextoAta").Value)
		End If
		
		mRetorno = 0
		
		Exit Sub
		
TrataErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Deletes only the single row matching the full key, including Sequencial, unlike Salva, which
	''' clears every row of the meeting.
	''' </summary>
	Public Sub Exclui()
		On Error GoTo TrataErro
		
		Dim sSQL As String
		
		sSQL = "DELETE FROM SAU_BRGDI_ATA"
		sSQL = sSQL & " WHERE "
		
		sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
		sSQL = sSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
		sSQL = sSQL & " AND DataReuniao = @" & mDataReuniao
		sSQL = sSQL & " AND NroReuniao = %" & CStr(mNroReuniao)
		sSQL = sSQL & " AND Sequencial = %" & CStr(mSequencial)
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then
				Call mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
		Exit Sub
		
TrataErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
	End Sub
	
	Public Sub LeProximo()
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		' The recordset moves before reading, so the row it was on is skipped. After MontaSet it
		' is already at EOF, the MoveNext error is ignored, and Retorno becomes 1.
		mDset.MoveNext()
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		Else
			Call sMoveDados()
		End If
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		
		If Not mDset Is Nothing Then mDset.Close()
		mDset = Nothing
		mCnx = Nothing
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' The disposing flag is not checked, so both Dispose paths run the same cleanup.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
