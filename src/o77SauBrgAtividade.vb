Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Friend Class o77SauBrgAtividade
	
	' ----------------------------------------------------------------------
	' Declaração de variáveis, objetos, eventos e métodos.
	
	Implements IDisposable
	
	' ---
	Private Const ctObj As String = "o77SauBrgAtividade"
	
	' ---
	Private mChaveExiste As Boolean = False
	Private mBuscaChave As Boolean = False
	
	' ---
	Private mCnx As ADODB.Connection = Nothing 'Conexão ativa
	Private mDset As ADODB.Recordset = Nothing 'Resultados de consultas
	
	' ---
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	Private mTipoBanco As Short = -1
	
	' --- Variáveis auxiliares - propriedades do objeto
	Private mCodEmpresa As String = ""
	Private mNroFilial As Short
	Private mCodBrigada As String = ""
	Private mCodAtividade As String = ""
	Private mdtInicio As Object
	Private mdtFim As Object
	Private mhrInicio As String = ""
	Private mhrFim As String = ""
	Private mdtRegistro As Object
	Private mCodPessoaResp As Integer
	Private mLocal As String = ""
	Private mCusto As Double
	Private mObs1 As String = ""
	Private mObs2 As String = ""
	Private mObs3 As String = ""
	Private mObs4 As String = ""
	Private mAtivConcluida As Short
	
	' ----------------------------------------------------------------------
	' Propriedades públicas
	' ...Chave
	Public Property CodEmpresa() As String
		Get
			'---
			Return mCodEmpresa
		End Get
		Set(ByVal Value As String)
			'---
			mCodEmpresa = Value
		End Set
	End Property
	Public Property NroFilial() As Short
		Get
			'---
			Return mNroFilial
		End Get
		Set(ByVal Value As Short)
			'---
			mNroFilial = Value
		End Set
	End Property
	Public Property CodBrigada() As String
		Get
			'---
			Return mCodBrigada
		End Get
		Set(ByVal Value As String)
			'---
			mCodBrigada = Value
		End Set
	End Property
	Public Property CodAtividade() As String
		Get
			'---
			Return mCodAtividade
		End Get
		Set(ByVal Value As String)
			'---
			mCodAtividade = Value
		End Set
	End Property
	Public Property dtInicio() As Object
		Get
			'---
			Return mdtInicio
		End Get
		Set(ByVal Value As Object)
			'---
			mdtInicio = Value
		End Set
	End Property
	
	' ..Propriedades
	Public Property dtFim() As Object
		Get
			'---
			Return mdtFim
		End Get
		Set(ByVal Value As Object)
			'---
			mdtFim = Value
		End Set
	End Property
	Public Property hrInicio() As String
		Get
			'---
			Return mhrInicio
		End Get
		Set(ByVal Value As String)
			'---
			mhrInicio = Value
		End Set
	End Property
	Public Property hrFim() As String
		Get
			'---
			Return mhrFim
		End Get
		Set(ByVal Value As String)
			'---
			mhrFim = Value
		End Set
	End Property
	Public Property dtRegistro() As Object
		Get
			'---
			Return mdtRegistro
		End Get
		Set(ByVal Value As Object)
			'---
			mdtRegistro = Value
		End Set
	End Property
	Public Property CodPessoaResp() As Integer
		Get
			'---
			Return mCodPessoaResp
		End Get
		Set(ByVal Value As Integer)
			'---
			mCodPessoaResp = Value
		End Set
	End Property
	Public Property lLocal() As String
		Get
			'---
			Return mLocal
		End Get
		Set(ByVal Value As String)
			'---
			mLocal = Value
		End Set
	End Property
	Public Property Custo() As Double
		Get
			'---
			Return mCusto
		End Get
		Set(ByVal Value As Double)
			'---
			mCusto = Value
		End Set
	End Property
	Public Property Obs1() As String
		Get
			'---
			Return mObs1
		End Get
		Set(ByVal Value As String)
			'---
			mObs1 = Value
		End Set
	End Property
	Public Property Obs2() As String
		Get
			'---
			Return mObs2
		End Get
		Set(ByVal Value As String)
			'---
			mObs2 = Value
		End Set
	End Property
	Public Property Obs3() As String
		Get
			'---
			Return mObs3
		End Get
		Set(ByVal Value As String)
			'---
			mObs3 = Value
		End Set
	End Property
	Public Property Obs4() As String
		Get
			'---
			Return mObs4
		End Get
		Set(ByVal Value As String)
			'---
			mObs4 = Value
		End Set
	End Property
	Public Property AtivConcluida() As Short
		Get
			'---
			Return mAtivConcluida
		End Get
		Set(ByVal Value As Short)
			'---
			mAtivConcluida = Value
		End Set
	End Property
	
	' ----------------------------------------------------------------------
	Public WriteOnly Property BDConexao() As ADODB.Connection
		Set(ByVal Value As ADODB.Connection)
			' ---
			mCnx = New ADODB.Connection
			mCnx = Value
			mTotalSet = True
		End Set
	End Property
	Public ReadOnly Property Retorno() As Short
		Get
			' ---
			Return mRetorno
		End Get
	End Property
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			'---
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
	
	' ----------------------------------------------------------------------
	Public Sub MontaSet()
		On Error GoTo Err_Renamed
		' ---
		Dim I As String = ""
		' ---
		
		' ---
		If mCnx Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		' ---
		If mTipoBanco = - 1 Then
			Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		' ---
		
		' ---
		'UPGRADE_NOTE: Object mDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		If Not mDset Is Nothing Then
			If mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
		End If
		mDset = Nothing
		' ---
		'UPGRADE_NOTE: Object mDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mDset = New ADODB.Recordset
		' ---
		I = "SELECT * FROM SAU_BRGDI_ATIVIDADE"
		' ---
		I = I & " WHERE "
		I = I & " CodEmpresa =$[" & mCodEmpresa & "]"
		I = I & " AND NroFilial = %" & CStr(mNroFilial)
		I = I & " AND CodBrigada =$[" & mCodBrigada & "]"
		If Not mTotalSet Then
			I = I & " AND CodAtividade =$[" & mCodAtividade & "]"
			I = I & " AND dtInicio = @" & mdtInicio
		End If
		I = I & " ORDER BY dtInicio DESC"
		' ---
		With oSQL
			If .CR_Traduz(I, False) = True Then
				'UPGRADE_WARNING: Couldn't resolve default property of object mDset. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		' ---
		
		' ---
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		sMoveDados()
		
		' ---
		Exit Sub
Err_Renamed: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		
	End Sub
	
	' ----------------------------------------------------------------------
	Public Function BuscaChave() As Boolean
		On Error GoTo Err_Renamed
		' ---
		Dim I As String = ""
		Dim J As ADODB.Recordset
		
		' ---
		mBuscaChave = False
		BuscaChave = False
		
		' ---
		If mCnx Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		' ---
		If mTipoBanco = - 1 Then
			Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		' ---
		
		' ---
		I = "SELECT * FROM SAU_BRGDI_ATIVIDADE"
		' ---
		I = I & " WHERE "
		I = I & " CodEmpresa =$[" & mCodEmpresa & "]"
		I = I & " AND NroFilial = %" & CStr(mNroFilial)
		I = I & " AND CodBrigada =$[" & mCodBrigada & "]"
		I = I & " AND CodAtividade =$[" & mCodAtividade & "]"
		I = I & " AND dtInicio = @" & mdtInicio
		' ---
		With oSQL
			If .CR_Traduz(I, False) = True Then
				J = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				GoTo Exit_Function
			End If
		End With
		' ---
		
		' ---
		If J.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		' ---
		mBuscaChave = True
		
Exit_Function: 
		If Not J Is Nothing Then
			If J.State <> ADODB.ObjectStateEnum.adStateClosed Then J.Close()
		End If
		J = Nothing
		
		' ---
		Exit Function
Err_Renamed: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume Exit_Function
	End Function
	
	' ----------------------------------------------------------------------
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo Err_Renamed
		' ---
		Dim I As String = ""
		Dim pFlag As Short
		
		' ---
		If Not mBuscaChave Then
			Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' ---
		If mChaveExiste = False Then
			If pModo = 1 Then
				pFlag = 1
			Else
				Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				pFlag = 0
			End If
		End If
		' ---
		
		' ---
Monta_SQL: 
		If pFlag = 1 Then
			I = "INSERT INTO SAU_BRGDI_ATIVIDADE("
			I = I & "CodEmpresa,"
			I = I & "NroFilial,"
			I = I & "CodBrigada,"
			I = I & "CodAtividade,"
			I = I & "dtInicio,"
			I = I & "dtFim,"
			I = I & "hrInicio,"
			I = I & "hrFim,"
			I = I & "dtRegistro,"
			I = I & "CodPessoaResp,"
			I = I & "Local,"
			I = I & "Custo,"
			I = I & "AtivConcluida,"
			I = I & "Obs1,"
			I = I & "Obs2,"
			I = I & "Obs3,"
			I = I & "Obs4)"
			I = I & " VALUES ("
			I = I & "$[" & mCodEmpresa & "],"
			I = I & "%" & CStr(mNroFilial) & ","
			I = I & "$[" & mCodBrigada & "],"
			I = I & "$[" & mCodAtividade & "],"
			If Trim(mdtInicio) = "" Then
				I = I & "NULL,"
			Else
				I = I & "@" & mdtInicio & ","
			End If
			If Trim("" & mdtFim) = "" Then
				I = I & "NULL,"
			Else
				I = I & "@" & mdtFim & ","
			End If
			I = I & "$[" & mhrInicio & "],"
			I = I & "$[" & mhrFim & "],"
			If Trim("" & mdtRegistro) = "" Then
				I = I & "NULL,"
			Else
				I = I & "@" & mdtRegistro & ","
			End If
			I = I & "%" & CStr(mCodPessoaResp) & ","
			I = I & "$[" & mLocal & "],"
			I = I & "#" & CStr(mCusto) & ","
			I = I & "%" & CStr(mAtivConcluida) & ","
			I = I & "$[" & mObs1 & "],"
			I = I & "$[" & mObs2 & "],"
			I = I & "$[" & mObs3 & "],"
			I = I & "$[" & mObs4 & "])"
			' ---
		Else
			I = "UPDATE SAU_BRGDI_ATIVIDADE SET "
			I = I & If(IsDate6(mdtFim), "dtFim = @" & mdtFim & ",", "dtFim = NULL,")
			I = I & "hrInicio =$[" & mhrInicio & "],"
			I = I & "hrFim =$[" & mhrFim & "],"
			I = I & If(IsDate6(mdtRegistro), "dtRegistro = @" & mdtRegistro & ",", "dtRegistro = NULL,")
			I = I & "CodPessoaResp = %" & CStr(mCodPessoaResp) & ","
			I = I & "Local =$[" & mLocal & "],"
			I = I & "Custo = #" & CStr(mCusto) & ","
			I = I & "AtivConcluida = %" & CStr(mAtivConcluida) & ","
			I = I & "Obs1 =$[" & mObs1 & "],"
			I = I & "Obs2 =$[" & mObs2 & "],"
			I = I & "Obs3 =$[" & mObs3 & "],"
			I = I & "Obs4 =$[" & mObs4 & "]"
			' ---
			I = I & " WHERE "
			I = I & " CodEmpresa =$[" & mCodEmpresa & "]"
			I = I & " AND NroFilial = %" & CStr(mNroFilial)
			I = I & " AND CodBrigada =$[" & mCodBrigada & "]"
			I = I & " AND CodAtividade =$[" & mCodAtividade & "]"
			I = I & " AND dtInicio = @" & mdtInicio
		End If
		' ---
		
		' ---
		With oSQL
			If .CR_Traduz(I, False) = True Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		' ---
		
		' ---
		mRetorno = 0
		
Exit_Sub: 
		
		' ---
		Exit Sub
Err_Renamed: 
		Select Case oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
			Case 4
				Resume Monta_SQL
			Case Else
		End Select
		mRetorno = 2
		Resume Exit_Sub
		
	End Sub
	
	' ----------------------------------------------------------------------
	Private Sub sMoveDados()
		On Error GoTo Err_Renamed
		' ---
		
		' ---
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		' ---
		
		' ---
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!CodEmpresa.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("CodEmpresa").Value) Then
			mCodEmpresa = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!CodEmpresa.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mCodEmpresa = mDset.Fields("CodEmpresa").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!NroFilial.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("NroFilial").Value) Then
			mNroFilial = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!NroFilial.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mNroFilial = mDset.Fields("NroFilial").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!CodBrigada.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("CodBrigada").Value) Then
			mCodBrigada = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!CodBrigada.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mCodBrigada = mDset.Fields("CodBrigada").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!CodAtividade.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("CodAtividade").Value) Then
			mCodAtividade = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!CodAtividade.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mCodAtividade = mDset.Fields("CodAtividade").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!dtInicio.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("dtInicio").Value) Then
			mdtInicio = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!dtInicio.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mdtInicio = mDset.Fields("dtInicio").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!dtFim.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("dtFim").Value) Then
			mdtFim = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!dtFim.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mdtFim = mDset.Fields("dtFim").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!hrInicio.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("hrInicio").Value) Then
			mhrInicio = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!hrInicio.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mhrInicio = mDset.Fields("hrInicio").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!hrFim.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("hrFim").Value) Then
			mhrFim = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!hrFim.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mhrFim = mDset.Fields("hrFim").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!dtRegistro.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("dtRegistro").Value) Then
			mdtRegistro = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!dtRegistro.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mdtRegistro = mDset.Fields("dtRegistro").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!CodPessoaResp.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("CodPessoaResp").Value) Then
			mCodPessoaResp = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!CodPessoaResp.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mCodPessoaResp = mDset.Fields("CodPessoaResp").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!Local.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("Local").Value) Then
			mLocal = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!Local.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mLocal = mDset.Fields("Local").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!Custo.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("Custo").Value) Then
			mCusto = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!Custo.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mCusto = oLib.CR_fFormataValor(mDset.Fields("Custo").Value)
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!AtivConcluida.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("AtivConcluida").Value) Then
			mAtivConcluida = 0
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!AtivConcluida.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mAtivConcluida = mDset.Fields("AtivConcluida").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!Obs1.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("Obs1").Value) Then
			mObs1 = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!Obs1.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mObs1 = mDset.Fields("Obs1").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!Obs2.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("Obs2").Value) Then
			mObs2 = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!Obs2.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mObs2 = mDset.Fields("Obs2").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!Obs3.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("Obs3").Value) Then
			mObs3 = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!Obs3.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mObs3 = mDset.Fields("Obs3").Value
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object mDset!Obs4.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If IsDBNull(mDset.Fields("Obs4").Value) Then
			mObs4 = ""
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object mDset!Obs4.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mObs4 = mDset.Fields("Obs4").Value
		End If
		
		' ---
		mRetorno = 0
		
Exit_Sub: 
		
		' ---
		Exit Sub
Err_Renamed: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		GoTo Exit_Sub
		
	End Sub
	
	' ----------------------------------------------------------------------
	Public Sub Exclui()
		On Error GoTo Err_Renamed
		' ---
		Dim I As String
		
		' ---
		I = "DELETE FROM SAU_BRGDI_ATIVIDADE"
		' ---
		I = I & " WHERE "
		I = I & " CodEmpresa =$[" & mCodEmpresa & "]"
		I = I & " AND NroFilial = %" & CStr(mNroFilial)
		I = I & " AND CodBrigada =$[" & mCodBrigada & "]"
		I = I & " AND CodAtividade =$[" & mCodAtividade & "]"
		I = I & " AND dtInicio = @" & mdtInicio
		' ---
		
		' ---
		With oSQL
			If .CR_Traduz(I, False) = True Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		' ---
		
		' ---
		mRetorno = 0
		
Exit_Sub: 
		
		' ---
		Exit Sub
Err_Renamed: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		GoTo Exit_Sub

	End Sub
	
	' ----------------------------------------------------------------------
	Public Sub LeProximo()
		' ---
		On Error Resume Next
		
		' ---
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		' ===
		
		' ---
		mDset.MoveNext()
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		Else
			sMoveDados()
		End If
	End Sub
	
	' &---------------------------------------------------------------------
	' &
	' & Conteúdo....: Eventos
	' &---------------------------------------------------------------------
	
	' ----------------------------------------------------------------------
	Private Sub Class_Initialize_VB6()
	End Sub
	
	' ----------------------------------------------------------------------
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		' ---
		
		' ---
		'UPGRADE_NOTE: Object mDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mDset = Nothing
		' ---
		'UPGRADE_NOTE: Object mCnx may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mCnx = Nothing
	End Sub
	
	' --- Objeto ou classe disponíveis publicamente.
	'UPGRADE_NOTE: Class_Initialize was upgraded to Class_Initialize_VB6. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public Sub New()
		MyBase.New()
		
		' --- Força a execução do evento Initialize.
		Class_Initialize_VB6()
	End Sub
	
	' --- Objeto ou classe disponíveis publicamente.
	
	'UPGRADE_NOTE: Class_Terminate was upgraded to Class_Terminate_VB6. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	' --- Objeto ou classe disponíveis publicamente.
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		
		' --- Força a execução do evento Terminate.
		Class_Terminate_VB6()
	End Sub
	
End Class
