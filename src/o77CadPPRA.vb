Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class o77CadPPRA
	Implements System.IDisposable
	
	''' <summary>
	''' Passed as the Source prefix of every Err.Raise in this class, with the method name appended,
	''' such as "o77CadPPRA:Carrega".
	''' </summary>
	Const ctObj As String = "o77CadPPRA:" 'Constante com o nome do objeto
	Const ctErr As String = "MITADEX" 'Constante com o nome do sistema
	' Variáveis para manter os valores das propriedades
	Private mCnx As ADODB.Connection 'Conexao direta com o banco
	''' <summary>
	''' Only Carrega uses this field, and it is closed and set to Nothing before Carrega returns, so
	''' between calls it holds no open recordset.
	''' </summary>
	Private mDset As ADODB.Recordset 'Recordset gravado dentro da classe
	''' <summary>
	''' Rebuilt by each Carrega call. It stays Nothing when the query returns no rows, and also when
	''' Carrega raises after clearing it.
	''' </summary>
	Private mPPRAs As Microsoft.VisualBasic.Collection 'Coleção de registros de PPRAs
	' Método Carrega
	Public Sub Carrega(ByVal pCodEmpresa As String, ByVal pNroFilial As Short, ByVal pAnoCompetencia As Integer, ByVal pTipoDescricao As Short, ByVal pNroSegmento As Short)
		
		Dim lPPRA As o77PPRA
		Dim lSql As String = ""
		Dim oSql As CRSql80.CRSql
		' Carrega, Inclui and Exclui all need BDConexao and BDClasse to be set first. BDClasse
		' must be any value other than the -1 placed by New, otherwise error 1020 is raised.
		If mCnx Is Nothing Then
			VB.Information.Err.Raise(1002, ctObj & "Carrega", Nothing, ctErr, Nothing)
		End If
		If mTipoBanco = -1 Then
			VB.Information.Err.Raise(1020, ctObj & "Carrega", Nothing, ctErr, Nothing)
		End If
		mDset = Nothing
		mDset = New ADODB.Recordset
		' Cleared before the query runs, so a failed translation or an empty result never leaves
		' rows from an earlier call visible through PPRAs or Item.
		mPPRAs = Nothing
		VB.Information.Err.Clear()
		lSql = "SELECT *"
		lSql = lSql & " FROM "
		lSql = lSql & "SAU_PPRA"
		lSql = lSql & " WHERE "
		' CodEmpresa always filters. The other filters apply only when given: NroFilial when it is
		' -1 or more, so 0 selects branch 0, and the rest when above 0. For example, Carrega("X",
		' -1, 0, 0, 0) returns every row of company X.
		lSql = lSql & "CodEmpresa = $[" & pCodEmpresa & "]"
		If pNroFilial > -1 Then
			lSql = lSql & " AND NroFilial = %" & CStr(pNroFilial)
		End If
		If pAnoCompetencia > 0 Then
			lSql = lSql & " AND AnoCompetencia = %" & CStr(pAnoCompetencia)
		End If
		If pTipoDescricao > 0 Then
			lSql = lSql & " AND TipoDescricao = %" & CStr(pTipoDescricao)
		End If
		If pNroSegmento > 0 Then
			lSql = lSql & " AND NroSegmento = %" & CStr(pNroSegmento)
		End If
		lSql = lSql & " ORDER BY "
		lSql = lSql & "CodEmpresa ASC, NroFilial ASC, AnoCompetencia ASC, TipoDescricao ASC, NroSegmento ASC"
		
		oSql = CR77Lib.oSQL
		' The text with its $[ ] and % markers goes through CR_Traduz, and only CR_SQLGerado's
		' output is executed. When CR_Traduz returns False, error 1019 carries CR_MsgErro and the
		' generated SQL.
		If oSql.CR_Traduz(lSql) Then
			mDset = mCnx.Execute(oSql.CR_SQLGerado(), , 0)
		Else
			VB.Information.Err.Raise(1019, ctObj & "Carrega", oSql.CR_MsgErro & VB.vbNewLine & oSql.CR_SQLGerado, ctErr, Nothing)
		End If
		oSql = Nothing
		'Verificando se existem registros de PPRA para esta Empresa
		If mDset.EOF = False Then
			'Criando a coleção
			mPPRAs = New Microsoft.VisualBasic.Collection
			Do While mDset.EOF = False
				lPPRA = New o77PPRA
				' Concatenating with "" or 0 turns a database Null into an empty string or "0".
				' With Option Strict Off, 0 & 5 gives "05", which converts back to 5 on
				' assignment.
				lPPRA.CodEmpresa = "" & mDset.Fields("CodEmpresa").Value
				lPPRA.NroFilial = 0 & mDset.Fields("NroFilial").Value
				lPPRA.AnoCompetencia = 0 & mDset.Fields("AnoCompetencia").Value
				lPPRA.TipoDescricao = 0 & mDset.Fields("TipoDescricao").Value
				lPPRA.NroSegmento = 0 & mDset.Fields("NroSegmento").Value
				lPPRA.TextoSegmento = "" & mDset.Fields("TextoSegmento").Value
				
				' Each stored row becomes its own item, so text split by Inclui comes back as one
				' object per segment, in NroSegmento order.
				mPPRAs.Add(lPPRA)
				mDset.MoveNext()
				' Lets pending UI events run between rows, so other code may execute while the
				' recordset is still open.
				VBLibrary.VB6Methods.DoEvents6()
			Loop 
		End If
		mDset.Close()
		mDset = Nothing
	End Sub
	' Método Inclui
	Public Sub Inclui(ByVal pObjeto As o77PPRA)
		
		Dim i As Integer
		Dim ii As Short
		Dim lSql As String = ""
		Dim oSql As CRSql80.CRSql
		If mCnx Is Nothing Then
			VB.Information.Err.Raise(1002, ctObj & "Inclui", Nothing, ctErr, Nothing)
		End If
		If mTipoBanco = -1 Then
			VB.Information.Err.Raise(1020, ctObj & "Inclui", Nothing, ctErr, Nothing)
		End If
		' The checked and trimmed text is written back into the caller's object before it is used.
		pObjeto.TextoSegmento = Trim(CR77Lib.oLib.CR_fCheckTexto(pObjeto.TextoSegmento))
		
		With pObjeto
			If VBLibrary.VB6Methods.Len6(.TextoSegmento) > 0 Then
				' Splits the text into 250-character chunks, one row each. For example, 600
				' characters gives 600 \ 250 = 2 with remainder 100, so 3 rows with NroSegmento 0,
				' 1 and 2, holding characters 1-250, 251-500 and 501-600.
				i = VBLibrary.VB6Methods.Len6(.TextoSegmento) \ 250
				If VBLibrary.VB6Methods.Len6(.TextoSegmento) Mod 250 > 0 Then i = i + 1
				For ii = 0 To i - 1
					lSql = "INSERT INTO SAU_PPRA"
					lSql = lSql & "("
					lSql = lSql & "CodEmpresa"
					lSql = lSql & ","
					lSql = lSql & "NroFilial"
					lSql = lSql & ","
					lSql = lSql & "AnoCompetencia"
					lSql = lSql & ","
					lSql = lSql & "TipoDescricao"
					lSql = lSql & ","
					lSql = lSql & "NroSegmento"
					lSql = lSql & ","
					lSql = lSql & "TextoSegmento"
					lSql = lSql & ")"
					lSql = lSql & " VALUES "
					lSql = lSql & "("
					lSql = lSql & "$[" & .CodEmpresa & "]"
					lSql = lSql & ","
					lSql = lSql & "%" & CStr(.NroFilial)
					lSql = lSql & ","
					lSql = lSql & "%" & CStr(.AnoCompetencia)
					lSql = lSql & ","
					lSql = lSql & "%" & CStr(.TipoDescricao)
					lSql = lSql & ","
					' The segment number comes from the loop counter, and the object's own
					' NroSegmento is not used in this branch.
					lSql = lSql & "%" & CStr(ii)
					lSql = lSql & ","
					lSql = lSql & "$[" & Mid(.TextoSegmento, (ii * 250) + 1, 250) & "]"
					lSql = lSql & ")"
					oSql = CR77Lib.oSQL
					' Each chunk runs as a separate statement with no transaction here. A raise on
					' a later chunk leaves the earlier chunks already inserted.
					If oSql.CR_Traduz(lSql) Then
						mCnx.Execute((oSql.CR_SQLGerado()), , ADODB.ExecuteOptionEnum.adOptionUnspecified)
					Else
						VB.Information.Err.Raise(1019, ctObj & "Inclui", oSql.CR_MsgErro & VB.vbNewLine & oSql.CR_SQLGerado, ctErr, Nothing)
					End If
					oSql = Nothing
				Next ii
			Else
				' Empty text after trimming still inserts one row, using the object's own
				' NroSegmento and an empty TextoSegmento.
				lSql = "INSERT INTO SAU_PPRA"
				lSql = lSql & "("
				lSql = lSql & "CodEmpresa"
				lSql = lSql & ","
				lSql = lSql & "NroFilial"
				lSql = lSql & ","
				lSql = lSql & "AnoCompetencia"
				lSql = lSql & ","
				lSql = lSql & "TipoDescricao"
				lSql = lSql & ","
				lSql = lSql & "NroSegmento"
				lSql = lSql & ","
				lSql = lSql & "TextoSegmento"
				lSql = lSql & ")"
				lSql = lSql & " VALUES "
				lSql = lSql & "("
				lSql = lSql & "$[" & .CodEmpresa & "]"
				lSql = lSql & ","
				lSql = lSql & "%" & CStr(.NroFilial)
				lSql = lSql & ","
				lSql = lSql & "%" & CStr(.AnoCompetencia)
				lSql = lSql & ","
				lSql = lSql & "%" & CStr(.TipoDescricao)
				lSql = lSql & ","
				lSql = lSql & "%" & CStr(.NroSegmento)
				lSql = lSql & ","
				lSql = lSql & "$[" & .TextoSegmento & "]"
				lSql = lSql & ")"
				oSql = CR77Lib.oSQL
				If oSql.CR_Traduz(lSql) Then
					mCnx.Execute((oSql.CR_SQLGerado()), , ADODB.ExecuteOptionEnum.adOptionUnspecified)
				Else
					VB.Information.Err.Raise(1019, ctObj & "Inclui", oSql.CR_MsgErro & VB.vbNewLine & oSql.CR_SQLGerado, ctErr, Nothing)
				End If
				oSql = Nothing
			End If
		End With
	End Sub
	' Método Exclui
	Public Sub Exclui(ByVal pObjeto As o77PPRA)
		
		Dim lSql As String = ""
		Dim oSql As CRSql80.CRSql
		If mCnx Is Nothing Then
			VB.Information.Err.Raise(1002, ctObj & "Exclui", Nothing, ctErr, Nothing)
		End If
		If mTipoBanco = -1 Then
			VB.Information.Err.Raise(1020, ctObj & "Exclui", Nothing, ctErr, Nothing)
		End If
		' NroSegmento is never part of the condition, so every segment row of the matching record
		' is deleted. A TipoDescricao of 0 or less removes all description types for that company,
		' branch and year.
		With pObjeto
			lSql = "DELETE FROM SAU_PPRA"
			lSql = lSql & " WHERE "
			lSql = lSql & "CodEmpresa =$[" & .CodEmpresa & "]"
			lSql = lSql & " AND "
			lSql = lSql & "NroFilial = %" & CStr(.NroFilial)
			lSql = lSql & " AND "
			lSql = lSql & "AnoCompetencia = %" & CStr(.AnoCompetencia)
			If .TipoDescricao > 0 Then
				lSql = lSql & " AND "
				lSql = lSql & "TipoDescricao = %" & CStr(.TipoDescricao)
			End If
		End With
		oSql = CR77Lib.oSQL
		If oSql.CR_Traduz(lSql) Then
			mCnx.Execute((oSql.CR_SQLGerado()), , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		Else
			VB.Information.Err.Raise(1019, ctObj & "Exclui", oSql.CR_MsgErro & VB.vbNewLine & oSql.CR_SQLGerado, ctErr, Nothing)
		End If
		oSql = Nothing
	End Sub
	''' <summary>
	''' True when at least one row matches the company, branch and year, whatever its type or
	''' segment. It assumes BDConexao is set, because it does not perform the 1002 check.
	''' </summary>
	Public Function ExistePPRA(ByVal pCodEmpresa As String, ByVal pNroFilial As Short, ByVal pAnoCompetencia As Integer) As Boolean
		
		Dim lSql As String = "SELECT *"
		Dim oSql As CRSql80.CRSql
		Dim lDset As ADODB.Recordset
		lSql = lSql & " FROM "
		lSql = lSql & "SAU_PPRA"
		lSql = lSql & " WHERE "
		lSql = lSql & "CodEmpresa = $[" & pCodEmpresa & "]"
		lSql = lSql & " AND "
		lSql = lSql & "NroFilial = %" & CStr(pNroFilial)
		lSql = lSql & " AND "
		lSql = lSql & "AnoCompetencia = %" & CStr(pAnoCompetencia)
		oSql = CR77Lib.oSQL
		If oSql.CR_Traduz(lSql) Then
			lDset = mCnx.Execute((oSql.CR_SQLGerado()), , 0)
		Else
			VB.Information.Err.Raise(1019, ctObj & "ExistePPRA", oSql.CR_MsgErro & VB.vbNewLine & oSql.CR_SQLGerado, ctErr, Nothing)
		End If
		oSql = Nothing
		'Verificando se existe PPRA para esta Empresa
		If lDset.EOF = False Then
			ExistePPRA = True
		End If
		lDset.Close()
		lDset = Nothing
		ExistePPRA = ExistePPRA
	End Function
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	Private Sub Class_Terminate_VB6()
		' Only drops references. The connection belongs to the caller and is never opened or
		' closed by this class.
		On Error Resume Next
		mDset = Nothing
		mCnx = Nothing
	End Sub
	
	Public Sub New()
		MyBase.New()
		mCnx = Nothing
		mDset = Nothing
		' -1 is the marker for "BDClasse not set" that the other methods test against.
		mTipoBanco = -1 'NAO FOI SETADO A PROPRIEDADE
		Class_Initialize_VB6()
	End Sub
	
	Public Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub
	
	''' <summary>
	''' Runs the same cleanup whatever the disposing flag is.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	
	Private mOrdemSet As Short
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			'O Cliente indica qual campo será usado para a ordenação do Recordset
			mOrdemSet = Value
		End Set
	End Property
	Private mTipoBanco As Short
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			'Setando o tipo de banco
			mTipoBanco = Value
		End Set
	End Property
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			' The new Connection is replaced at once by the caller's object, which is stored as
			' given.
			mCnx = New ADODB.Connection
			mCnx = Value
		End Set
	End Property
	''' <summary>
	''' Nothing before any Carrega call, or after a Carrega call that found no rows.
	''' </summary>
	Public ReadOnly Property PPRAs() As Microsoft.VisualBasic.Collection
		Get
			'Retornando uma coleção de Objetos
			PPRAs = mPPRAs
		End Get
	End Property
	''' <summary>
	''' VB Collection indexes start at 1. This raises an error when mPPRAs is Nothing.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77PPRA
		Get
			Item = mPPRAs.Item(pIndice)
		End Get
	End Property
	Public ReadOnly Property Contador() As Short
		Get
			' Returns 0 when no collection exists, because the Short result keeps its default
			' value.
			If Not mPPRAs Is Nothing Then Contador = mPPRAs.Count
		End Get
	End Property
End Class
