Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
''' <summary>
''' Holds one HIST_LOTACAO entry at a time. MontaSet and LeProximo fill the properties from the
''' database, and Salva and Exclui write them back by key. Each operation reports its outcome
''' through Retorno.
''' </summary>
Friend Class o76HistoricoLotacao
	Implements IDisposable
	
	'##ModelId=3D6415BF0155
	Private mvarCn As ADODB.Connection 'local copy
	'##ModelId=3D6415BF0150
	Private mvarDset As ADODB.Recordset 'local copy
	'##ModelId=3D6415BF014B
	Private mvarRetorno As Short 'local copy
	'##ModelId=3D6415BF0146
	Private mvarTotalSet As Boolean 'local copy
	'##ModelId=3D6415BF0145
	Private mvarTipoBanco As Short 'local copy
	'##ModelId=3D6415BF0140
	Private mvarOrdemSet As Short
	
	'=========
	'Propriedades
	'=========
	'identificação do cliente
	'##ModelId=3D6415BE03CA
	Private mCustomID As String
	'##ModelId=3D6415BE03C9
	Private mhltCodPessoa As Integer
	'##ModelId=3D6415BE03B9
	Private mhltDataEntrada As Object
	'##ModelId=3D6415BE03A9
	Private mhltCodLotacao As String
	'##ModelId=3D6415BE0399
	Private mhltCodEmpresa As String
	'##ModelId=3D6415BE0389
	Private mhltNroFilial As Short
	'##ModelId=3D6415BE0379
	Private mhltNroMatrExterno As Integer
	'##ModelId=3D6415BE0378
	Private mhltNroRegistro As Integer
	'##ModelId=3D6415BE0368
	Private mlotDenominacao As String
	'##ModelId=3D6415BE0367
	Private mhltReserva As String
	'##ModelId=3D6415BE0357
	Private mhltNroDocumento As String
	'##ModelId=3D6415BE0347
	Private mhltTipoDocumento As String
	'##ModelId=3D6415BE0337
	Private mhltDataDocumento As String
	'##ModelId=3D6415BE0327
	Private mhltObservacaoDocumento As String
	'##ModelId=3D6415BE0317
	Private mhltEndCobranca As String
	'##ModelId=3D6415BE0307
	Private mhltEndCobranca1 As String
	
	
	Public Property CustomID() As String
		Get
			
			CustomID = mCustomID
		End Get
		Set(ByVal Value As String)
			
			mCustomID = Value
		End Set
	End Property
	
	
	Public Property CodPessoa() As Integer
		Get
			
			CodPessoa = mhltCodPessoa
		End Get
		Set(ByVal Value As Integer)
			
			mhltCodPessoa = Value
		End Set
	End Property
	
	
	Public Property DataEntrada() As Object
		Get
			
			DataEntrada = mhltDataEntrada
		End Get
		Set(ByVal Value As Object)
			
			mhltDataEntrada = Value
		End Set
	End Property
	
	
	Public Property CodLotacao() As String
		Get
			
			CodLotacao = mhltCodLotacao
		End Get
		Set(ByVal Value As String)
			
			mhltCodLotacao = Value
		End Set
	End Property
	
	
	Public Property CodEmpresa() As String
		Get
			
			CodEmpresa = mhltCodEmpresa
		End Get
		Set(ByVal Value As String)
			
			mhltCodEmpresa = Value
		End Set
	End Property
	
	
	Public Property NroFilial() As Short
		Get
			
			NroFilial = mhltNroFilial
		End Get
		Set(ByVal Value As Short)
			
			mhltNroFilial = Value
		End Set
	End Property
	
	
	Public Property NroMatrExterno() As Integer
		Get
			
			NroMatrExterno = mhltNroMatrExterno
		End Get
		Set(ByVal Value As Integer)
			
			mhltNroMatrExterno = Value
		End Set
	End Property
	
	
	Public Property NroRegistro() As Integer
		Get
			
			NroRegistro = mhltNroRegistro
		End Get
		Set(ByVal Value As Integer)
			
			mhltNroRegistro = Value
		End Set
	End Property
	
	
	''' <summary>
	''' Read-only; it is filled only from the joined unit table when entries are loaded.
	''' </summary>
	Public ReadOnly Property Denominacao() As String
		Get
			
			Denominacao = mlotDenominacao
		End Get
	End Property
	
	
	Public Property Reserva() As String
		Get
			
			Reserva = mhltReserva
		End Get
		Set(ByVal Value As String)
			
			mhltReserva = Value
		End Set
	End Property
	
	
	Public Property NroDocumento() As String
		Get
			
			NroDocumento = mhltNroDocumento
		End Get
		Set(ByVal Value As String)
			
			mhltNroDocumento = Value
		End Set
	End Property
	
	
	Public Property TipoDocumento() As String
		Get
			
			TipoDocumento = mhltTipoDocumento
		End Get
		Set(ByVal Value As String)
			
			mhltTipoDocumento = Value
		End Set
	End Property
	
	
	Public Property DataDocumento() As String
		Get
			
			DataDocumento = mhltDataDocumento
		End Get
		Set(ByVal Value As String)
			
			mhltDataDocumento = Value
		End Set
	End Property
	
	
	Public Property ObservacaoDocumento() As String
		Get
			
			ObservacaoDocumento = mhltObservacaoDocumento
		End Get
		Set(ByVal Value As String)
			
			mhltObservacaoDocumento = Value
		End Set
	End Property
	
	
	Public Property EndCobranca() As String
		Get
			
			EndCobranca = mhltEndCobranca
		End Get
		Set(ByVal Value As String)
			
			mhltEndCobranca = Value
		End Set
	End Property
	
	
	Public Property EndCobranca1() As String
		Get
			
			EndCobranca1 = mhltEndCobranca1
		End Get
		Set(ByVal Value As String)
			
			mhltEndCobranca1 = Value
		End Set
	End Property
	
	'=========
	'Métodos
	'=========
	
	
	
	'##ModelId=3D6415BE02F5
	Public Property BD() As ADODB.Connection
		Get
			
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			
			mvarCn = Value
			' Assigning a connection also switches MontaSet to loading every entry of the person.
			' To load a single entry, TotalSet must be set to False after BD, not before.
			mvarTotalSet = True
		End Set
	End Property
	
	
	'##ModelId=3D6415BE02F3
	Public ReadOnly Property Retorno() As Short
		Get
			
			' 0 means success, 1 means no row found or end of the recordset, and 2 means an error
			' or a refused operation.
			Retorno = mvarRetorno
		End Get
	End Property
	
	
	'##ModelId=3D6415BE02E9
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			
			' True makes MontaSet load all entries of the person; False makes it load the one
			' matching DataEntrada and CodLotacao.
			mvarTotalSet = Value
		End Set
	End Property
	
	
	'##ModelId=3D6415BE02E7
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			
			mvarTipoBanco = Value
		End Set
	End Property
	
	
	'##ModelId=3D6415BE02DF
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			
			mvarOrdemSet = Value
		End Set
	End Property
	
	
	'##ModelId=3D6415BE02DD
	Public Sub MontaSet()
		On Error GoTo TrataErro
		
		'Declara variaveis
		Dim sSQL As String
		Dim R As Short
		
		' Without a connection no query runs and Retorno becomes 2.
		If mvarCn Is Nothing Then
			R = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mvarRetorno = 2
			Exit Sub
		End If
		
		'Inicializa recordset para retornar dependentes
		mvarDset = Nothing
		
		sSQL = "SELECT HL.*,L.lotDenominacao"
		sSQL = sSQL & " FROM HIST_LOTACAO HL, LOTACAO L"
		' Only units of the company in P_EmpLotac are joined, so entries whose unit belongs to
		' another company are never loaded here.
		sSQL = sSQL & " WHERE HL.hltCodLotacao= L.lotCodLotacao AND L.lotCodEmpresa = '" & Replace(P_EmpLotac, "'", "''") & "'"
		sSQL = sSQL & " AND HL.hltCodPessoa = " & mhltCodPessoa
		' With TotalSet False the query is narrowed to one key (person, entry date, unit code) and
		' has no ORDER BY. With it True, every entry of the person comes back ordered by entry
		' date.
		If Not mvarTotalSet Then
			'UPGRADE_WARNING: Couldn't resolve default property of object DataEntrada. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			sSQL = sSQL & " AND HL.hltDataEntrada = " & oLib.CR_FormatData(mhltDataEntrada, mvarTipoBanco)
			sSQL = sSQL & " AND HL.hltCodLotacao = '" & Replace(mhltCodLotacao, "'", "''") & "'"
		Else
			'Customização por Ordem
			If mvarOrdemSet = 9 Then 'Data_Entrada
				' OrdemSet 9 gives the oldest entry first. Any other value, including the default
				' 0, gives the newest first.
				sSQL = sSQL & "  ORDER BY HL.hltDataEntrada ASC"
			Else
				sSQL = sSQL & "  ORDER BY HL.hltDataEntrada DESC"
			End If
		End If
		
		
		'Retorna registros do banco
		mvarDset = mvarCn.Execute(sSQL, , 0)
		' Retorno 1 means nothing matched, and the properties keep their previous values.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		Else
			'Move os dados do recordset para o objeto
			sMoveDados()
		End If
		Exit Sub
		
TrataErro: 
		R = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mvarRetorno = 2
	End Sub
	
	
	''' <summary>
	''' Loads every entry of the person across all companies, without ordering, regardless of
	''' TotalSet, DataEntrada or CodLotacao.
	''' </summary>
	Public Sub MontaSet_14904()
		On Error GoTo TrataErro
		
		'Declara variaveis
		Dim sSQL As String
		Dim R As Short
		
		If mvarCn Is Nothing Then
			R = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet_14904", 1)
			mvarRetorno = 2
			Exit Sub
		End If
		
		'Inicializa recordset para retornar dependentes
		mvarDset = Nothing
		
		sSQL = "SELECT HL.*,L.lotDenominacao"
		
		sSQL = sSQL & " FROM "
		sSQL = sSQL & "HIST_LOTACAO HL, LOTACAO L"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & "HL.hltCodLotacao= L.lotCodLotacao"
		sSQL = sSQL & " AND "
		sSQL = sSQL & "HL.hltCodPessoa = " & mhltCodPessoa
		
		'Retorna registros do banco
		mvarDset = mvarCn.Execute(sSQL, , 0)
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		Else
			'Move os dados do recordset para o objeto
			sMoveDados()
		End If
		
		Exit Sub
		
TrataErro: 
		R = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet_14904", 0)
		mvarRetorno = 2
	End Sub
	
	
	
	'##ModelId=3D6415BE02CB
	Public Function CalcNroRegistros() As Integer
		On Error GoTo Erro_Renamed
		
		Dim Rst As ADODB.Recordset
		Dim sSQL As String
		Dim vTotal As Object
		Dim R As Short
		
		' Counts rows for the person in every company, so the count can be larger than the number
		' of rows MontaSet returns for P_EmpLotac.
		sSQL = "SELECT count(hltCodPessoa) As C"
		CalcNroRegistros = 0
		
		'Monta a string SQL
		sSQL = sSQL & " FROM HIST_LOTACAO"
		sSQL = sSQL & " WHERE hltCodPessoa = " & mhltCodPessoa
		'Obtem o RecordSet
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarcn.Execute(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Rst = mvarCn.Execute(sSQL, , 0)
		
		If Not Rst.EOF Then
			'UPGRADE_WARNING: Couldn't resolve default property of object vTotal. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object Rst(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			vTotal = 0 & Rst.Fields("c").Value
			' The leading 0 turns a null count into "0". A count of 5 becomes "05" and converts
			' back to 5 on assignment.
			CalcNroRegistros = vTotal
		End If
		'Libera o objeto
Sair: 
		Rst = Nothing
		Exit Function
Erro_Renamed: 
		R = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcNroRegistros", 0)
		' -1 marks a failure, including a connection that was never set, so it can be told apart
		' from a real count of zero.
		CalcNroRegistros = -1
		Resume Sair
	End Function
	
	
	'##ModelId=3D6415BF00D7
	Public Sub Salva(ByVal pModo As Short)
		' pModo 1 inserts a new entry and any other value updates an existing one. A lookup by the
		' key (person, entry date, unit code) decides whether the request is allowed.
		On Error GoTo TrataErro
		
		'Declara objetos e variaveis
		Dim Rst As ADODB.Recordset
		Dim sSQL As String
		Dim iModo As Short 'Modo 1 - Inclui / Modo 2 - Atualiza
		Dim R As Short
		
		'Monta sql para buscar registro na tabela
		sSQL = "SELECT * FROM HIST_LOTACAO"
		sSQL = sSQL & " WHERE hltCodPessoa = " & mhltCodPessoa
		'UPGRADE_WARNING: Couldn't resolve default property of object mhltDataEntrada. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		sSQL = sSQL & " AND hltDataEntrada = " & oLib.CR_FormatData(mhltDataEntrada, mvarTipoBanco)
		sSQL = sSQL & " AND hltCodLotacao ='" & Replace(mhltCodLotacao, "'", "''") & "'"
		
		'Executa sql e adiciona o Rst
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Rst = mvarCn.Execute(sSQL, , 0)
		
		'Verifica se encontrou algum Registro
		If Rst.EOF Then
			If pModo = 1 Then
				iModo = 1
			Else
				' An update was requested but no row with that key exists.
				R = oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
				mvarRetorno = 2
				GoTo Sair
			End If
		Else
			If pModo = 1 Then
				' An insert was requested but the key already exists, so the duplicate is refused
				' before any INSERT runs.
				R = oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
				mvarRetorno = 2
				GoTo Sair
			Else
				' Any value other than 1 in iModo builds the UPDATE below.
				iModo = 0
			End If
		End If
		
		If iModo = 1 Then
			sSQL = "INSERT INTO HIST_LOTACAO("
			sSQL = sSQL & " hltCodPessoa,"
			sSQL = sSQL & " hltDataEntrada,"
			sSQL = sSQL & " hltCodLotacao,"
			sSQL = sSQL & " hltCodEmpresa,"
			sSQL = sSQL & " hltNroFilial,"
			sSQL = sSQL & " hltNroMatrExterno,"
			sSQL = sSQL & " hltNroRegistro,"
			sSQL = sSQL & " hltReserva"
			
			' The document and billing columns are written only for this customer. The check reads
			' the global HSIS.CustomID, not this object's CustomID property. The column list here
			' and the value list below must stay in the same order.
			If HSIS.CustomID = "CST0139" Then
				sSQL = sSQL & ", hltNroDocumento"
				sSQL = sSQL & ", hltTipoDocumento"
				sSQL = sSQL & ", hltDataDocumento"
				sSQL = sSQL & ", hltObservacaoDocumento"
				sSQL = sSQL & ", hltEndCobranca"
				sSQL = sSQL & ", hltEndCobranca1"
			End If
			
			sSQL = sSQL & ") VALUES ("
			
			sSQL = sSQL & mhltCodPessoa & ","
			
			' A blank entry date is stored as NULL.
			If Trim(mhltDataEntrada) = "" Then
				sSQL = sSQL & "NULL,"
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object mhltDataEntrada. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				sSQL = sSQL & oLib.CR_FormatDataEdit(mhltDataEntrada, mvarTipoBanco, "") & ","
			End If
			
			sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mhltCodLotacao) & "',"
			
			sSQL = sSQL & "'" & Replace(mhltCodEmpresa, "'", "''") & "'" & ","
			
			sSQL = sSQL & mhltNroFilial & ","
			
			sSQL = sSQL & mhltNroMatrExterno & ","
			
			sSQL = sSQL & mhltNroRegistro & ","
			
			sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mhltReserva) & "'"
			
			If HSIS.CustomID = "CST0139" Then
				
				sSQL = sSQL & "," & "'" & Replace(mhltNroDocumento, "'", "''") & "'"
				sSQL = sSQL & "," & "'" & Replace(mhltTipoDocumento, "'", "''") & "'"
				
				'Se não estiver em branco
				If IsDate6(mhltDataDocumento) Then
					' Only a value IsDate6 accepts is formatted; a blank or other text goes in as
					' NULL instead.
					sSQL = sSQL & "," & oLib.CR_FormatData(mhltDataDocumento, mvarTipoBanco)
				Else
					sSQL = sSQL & ", " & "null"
				End If
				
				sSQL = sSQL & "," & "'" & oLib.CR_fCheckTexto(mhltObservacaoDocumento) & "'"
				sSQL = sSQL & "," & "'" & oLib.CR_fCheckTexto(mhltEndCobranca) & "'"
				sSQL = sSQL & "," & "'" & oLib.CR_fCheckTexto(mhltEndCobranca1) & "'"
			End If
			
			sSQL = sSQL & ")"
		Else
			'Monta sql para alterar dados
			sSQL = "UPDATE HIST_LOTACAO SET "
			
			sSQL = sSQL & "hltCodEmpresa =" & "'" & Replace(mhltCodEmpresa, "'", "''") & "',"
			sSQL = sSQL & "hltNroFilial = " & mhltNroFilial & ","
			sSQL = sSQL & "hltNroMatrExterno = " & mhltNroMatrExterno & ","
			sSQL = sSQL & "hltNroRegistro = " & mhltNroRegistro & ","
			sSQL = sSQL & "hltReserva =" & "'" & oLib.CR_fCheckTexto(mhltReserva) & "'"
			
			If HSIS.CustomID = "CST0139" Then
				sSQL = sSQL & ", hltNroDocumento =" & "'" & Replace(mhltNroDocumento, "'", "''") & "'"
				sSQL = sSQL & ", hltTipoDocumento =" & "'" & Replace(mhltTipoDocumento, "'", "''") & "'"
				If IsDate6(mhltDataDocumento) Then
					sSQL = sSQL & ", hltDataDocumento = " & oLib.CR_FormatData(mhltDataDocumento, mvarTipoBanco)
				Else
					sSQL = sSQL & ", hltDataDocumento = null"
				End If
				sSQL = sSQL & ", hltEndCobranca =" & "'" & oLib.CR_fCheckTexto(mhltEndCobranca) & "'"
				sSQL = sSQL & ", hltEndCobranca1 =" & "'" & oLib.CR_fCheckTexto(mhltEndCobranca1) & "'"
				sSQL = sSQL & ", hltObservacaoDocumento =" & "'" & oLib.CR_fCheckTexto(mhltObservacaoDocumento) & "'"
			End If
			
			' The key columns only locate the row. The UPDATE never changes person, entry date or
			' unit code, so moving an entry to another key needs Exclui and a new insert.
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " hltCodPessoa = " & mhltCodPessoa
			'UPGRADE_WARNING: Couldn't resolve default property of object mhltDataEntrada. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			sSQL = sSQL & " AND hltDataEntrada = " & oLib.CR_FormatData(mhltDataEntrada, mvarTipoBanco)
			sSQL = sSQL & " AND hltCodLotacao ='" & Replace(mhltCodLotacao, "'", "''") & "'"
		End If
		
		'Executa sql
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mvarCn.Execute(sSQL, , -1)
		
		' Reached only after the statement ran; the refusal paths jump past it to Sair with
		' Retorno 2.
		mvarRetorno = 0
Sair: 
		If Not Rst Is Nothing AndAlso Rst.State = ADODB.ObjectStateEnum.adStateOpen Then Rst.Close()
		Rst = Nothing
		Exit Sub
		
TrataErro: 
		R = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		mvarRetorno = 2
		Resume Sair
		Resume
		
	End Sub
	
	
	'##ModelId=3D6415BF014D
	Private Sub sMoveDados()
		' Copies the current recordset row into the fields. Null numeric columns become 0 and null
		' text columns become an empty string. The unit name is concatenated with "" for the same
		' effect.
		On Error GoTo TrataErro
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		'////////////////////////////////////////////////
		'Retorna o valor de cada campo do recordset
		'para propriedade correspondente dentro do objeto
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltCodPessoa. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("hltCodPessoa").Value) Then
			mhltCodPessoa = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltCodPessoa. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mhltCodPessoa = mvarDset.Fields("hltCodPessoa").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltDataEntrada. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("hltDataEntrada").Value) Then
			mhltDataEntrada = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltDataEntrada. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mhltDataEntrada = mvarDset.Fields("hltDataEntrada").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltCodLotacao. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("hltCodLotacao").Value) Then
			mhltCodLotacao = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltCodLotacao. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mhltCodLotacao = mvarDset.Fields("hltCodLotacao").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltCodEmpresa. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("hltCodEmpresa").Value) Then
			mhltCodEmpresa = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltCodEmpresa. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mhltCodEmpresa = mvarDset.Fields("hltCodEmpresa").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltNroFilial. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("hltNroFilial").Value) Then
			mhltNroFilial = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltNroFilial. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mhltNroFilial = mvarDset.Fields("hltNroFilial").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltNroMatrExterno. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("hltNroMatrExterno").Value) Then
			mhltNroMatrExterno = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltNroMatrExterno. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mhltNroMatrExterno = mvarDset.Fields("hltNroMatrExterno").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltNroRegistro. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("hltNroRegistro").Value) Then
			mhltNroRegistro = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltNroRegistro. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mhltNroRegistro = mvarDset.Fields("hltNroRegistro").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().lotDenominacao. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mlotDenominacao = "" & mvarDset.Fields("lotDenominacao").Value
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltReserva. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mvarDset.Fields("hltReserva").Value) Then
			mhltReserva = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltReserva. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mhltReserva = mvarDset.Fields("hltReserva").Value
		End If
		' For other customers these fields are not read, so they keep whatever values they held
		' before.
		If HSIS.CustomID = "CST0139" Then
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltNroDocumento. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If IsDBNull(mvarDset.Fields("hltNroDocumento").Value) Then
				mhltNroDocumento = ""
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltNroDocumento. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				mhltNroDocumento = "" & mvarDset.Fields("hltNroDocumento").Value
			End If
			
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltTipoDocumento. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If IsDBNull(mvarDset.Fields("hltTipoDocumento").Value) Then
				mhltTipoDocumento = ""
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltTipoDocumento. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				mhltTipoDocumento = "" & mvarDset.Fields("hltTipoDocumento").Value
			End If
			
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltDataDocumento. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If IsDBNull(mvarDset.Fields("hltDataDocumento").Value) Then
				mhltDataDocumento = ""
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltDataDocumento. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				mhltDataDocumento = "" & mvarDset.Fields("hltDataDocumento").Value
			End If
			
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltObservacaoDocumento. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If IsDBNull(mvarDset.Fields("hltObservacaoDocumento").Value) Then
				mhltObservacaoDocumento = ""
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltObservacaoDocumento. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				mhltObservacaoDocumento = "" & mvarDset.Fields("hltObservacaoDocumento").Value
			End If
			
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltEndCobranca. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If IsDBNull(mvarDset.Fields("hltEndCobranca").Value) Then
				mhltEndCobranca = ""
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltEndCobranca. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				mhltEndCobranca = "" & mvarDset.Fields("hltEndCobranca").Value
			End If
			
			'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltEndCobranca1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If IsDBNull(mvarDset.Fields("hltEndCobranca1").Value) Then
				mhltEndCobranca1 = ""
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object mvarDset().hltEndCobranca1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				mhltEndCobranca1 = "" & mvarDset.Fields("hltEndCobranca1").Value
			End If
		End If
		
		
		'seta o retorno
		mvarRetorno = 0
		
		Exit Sub
		
TrataErro: 
		' Errors here go to CR_TrataErros rather than CR_ExibeErros, and Retorno becomes 2.
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	
	
	'##ModelId=3D6415BE02AB
	Public Sub Exclui()
		' Deletes by the full key. No check is made that the row existed, so Retorno is 0 even
		' when nothing matched.
		On Error GoTo TrataErro
		
		'Monta sql delete
		Dim sSQL As String
		
		sSQL = "DELETE FROM HIST_LOTACAO WHERE hltCodPessoa = " & mhltCodPessoa
		'UPGRADE_WARNING: Couldn't resolve default property of object mhltDataEntrada. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		sSQL = sSQL & " AND hltDataEntrada = " & oLib.CR_FormatData(mhltDataEntrada, mvarTipoBanco)
		sSQL = sSQL & " AND hltCodLotacao = '" & Replace(mhltCodLotacao, "'", "''") & "'"
		
		'Executa sql
		'UPGRADE_WARNING: Couldn't resolve default property of object mvarCn.Execute(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mvarCn.Execute(sSQL, , -1)
		
		mvarRetorno = 0
		
		Exit Sub
		
TrataErro: 
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	
	'##ModelId=3D6415BE0272
	Public Sub LeProximo()
		' Errors are ignored here, so Retorno is the only signal. MontaSet must have run first;
		' Retorno 1 means there is no recordset or the last row was passed.
		On Error Resume Next
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		'Vai para o próximo registro
		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		'Move dados para o objeto
		sMoveDados()
		
	End Sub
	
	'##ModelId=3D6415BE0262
	Private Sub Class_Initialize_VB6()
	End Sub
	
	'##ModelId=3D6415BE025E
	Private Sub Class_Terminate_VB6()
		' Only the recordset is closed; the connection set through BD is left open for its owner.
		On Error Resume Next
		If Not mvarDset Is Nothing Then mvarDset.Close()
		mvarDset = Nothing
	End Sub
	
	''' <summary>
	''' Text fields start empty so a new object builds SQL with '' rather than missing values.
	''' DataEntrada is not initialised here.
	''' </summary>
	Public Sub New()
		mvarCn = Nothing
		mvarDset = Nothing
		
		mCustomID = ""
		mhltCodLotacao = ""
		mhltCodEmpresa = ""
		mlotDenominacao = ""
		mhltReserva = ""
		mhltNroDocumento = ""
		mhltTipoDocumento = ""
		mhltDataDocumento = ""
		mhltObservacaoDocumento = ""
		mhltEndCobranca = ""
		mhltEndCobranca1 = ""
		Class_Initialize_VB6()
	End Sub
	
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	''' <summary>
	''' The disposing flag is not checked; both paths close the recordset.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
