Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Friend Class o77PiramLocal
	Implements IDisposable
	
	'local variable(s) to hold property value(s)
	Private mCodigo As Short 'local copy
	Private mDescricao As String = "" 'local copy
	Private mHabilitado As Short 'local copy

	'------------------------------------------------------------------------------
	' DADOS DA CLASSE
	'------------------------------------------------------------------------------
	
	'Estrutural
	Private Const ctObj As String = "o77PiramLocal"
	''' <summary>
	''' Set by BuscaChave to whether a row with the current Codigo was found; Salva uses it to
	''' choose between INSERT and UPDATE.
	''' </summary>
	Private mChaveExiste As Boolean = False
	''' <summary>
	''' True only after a BuscaChave whose query ran without error; Salva refuses to run while it is
	''' False, so BuscaChave must come before each save.
	''' </summary>
	Private mBuscaChave As Boolean = False
	Private mCnx As ADODB.Connection = Nothing
	''' <summary>
	''' Holds the result of the last MontaSet; LeProximo advances it and sMoveDados copies its
	''' current row into the property fields.
	''' </summary>
	Private mDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Status read through Retorno: 0 after success, 1 when no row was found or the set has ended,
	''' 2 after any error.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' When True MontaSet reads the whole table; when False it adds a condition on Codigo.
	''' </summary>
	Private mTotalSet As Boolean 'indica se sera gerado registro total ou parcial
	Private mOrdemSet As Short
	''' <summary>
	''' -1 means BDClasse was never set, and MontaSet and BuscaChave then stop with error 1020.
	''' </summary>
	Private mTipoBanco As Short = -1
	Private mAtivo As Boolean
	
	
	'------------------------------------------------------------------------------
	' PROPRIEDADES
	'------------------------------------------------------------------------------
	
	Public Property Codigo() As Short
		Get
			Codigo = mCodigo
		End Get
		Set(Value As Short)
			mCodigo = Value
		End Set
	End Property


	Public Property Descricao() As String
		Get
			Descricao = mDescricao
		End Get
		Set(Value As String)
			mDescricao = Value
		End Set
	End Property


	Public Property Habilitado() As Short
		Get
			Habilitado = mHabilitado
		End Get
		Set(Value As Short)
			mHabilitado = Value
		End Set
	End Property


	''' <summary>
	''' Assigning a connection also resets mTotalSet to True, so TotalSet = False must be set after
	''' BDConexao for MontaSet to filter by Codigo.
	''' </summary>
	Public WriteOnly Property BDConexao() As ADODB.Connection
		Set(Value As ADODB.Connection)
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
        Set(Value As Boolean)
            mTotalSet = Value
        End Set
    End Property

	Public WriteOnly Property Ativo() As Boolean
		Set(Value As Boolean)
			mAtivo = Value
		End Set
	End Property

	Public WriteOnly Property BDClasse() As Short
		Set(Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	''' <summary>
	''' Opens the set and loads its first row into Codigo, Descricao and Habilitado; callers then
	''' step with LeProximo until Retorno becomes 1.
	''' </summary>
	Public Sub MontaSet()
		
		Dim sSql As String
		
		On Error GoTo sErro
		
		sSql = ""

		'Testa conexao
		If mCnx Is Nothing Then

			Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub

		End If

		'Testa tipo banco
		If mTipoBanco = - 1 Then

			Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub

		End If

		' Closes a set left open by a previous MontaSet before replacing it.
		If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		mDset = Nothing
		mDset = New ADODB.Recordset

		sSql = "SELECT * FROM SAU_PIRAM_LOCAL"
        If mAtivo = True Then
            sSql = sSql & " WHERE habilitado =%0 "
        End If

        ' Example: with Ativo True, TotalSet False and Codigo 5 the text becomes "SELECT * FROM
        ' SAU_PIRAM_LOCAL WHERE habilitado =%0  and Codigo = %5"; the joiner is AND only when the
        ' habilitado clause was already added.
        If mTotalSet = False Then
			If mAtivo = True Then
				sSql = sSql & " and Codigo = %" & CStr(mCodigo)
			Else
				sSql = sSql & " WHERE Codigo = %" & CStr(mCodigo)
			End If
		End If

		With oSQL
			' Only the text CR_Traduz leaves in CR_SQLGerado is executed; when translation fails,
			' its message and the generated text are reported and Retorno becomes 2.
			If .CR_Traduz(sSql, False) = True Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With

		' An empty result leaves the property fields untouched and sets Retorno to 1.
		If mDset.EOF = True Then
			mRetorno = 1
			Exit Sub
		Else
			Call sMoveDados()
			Exit Sub
		End If
		
		Exit Sub
		
sErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Returns True when a row with the current Codigo exists; False comes back both for a missing
	''' row and on every error path, so only mBuscaChave tells the two apart.
	''' </summary>
	Public Function BuscaChave() As Boolean
		
		Dim sSql As String
		Dim rsChave As ADODB.Recordset
		
		' Cleared first so that any early exit or error leaves Salva blocked.
		mBuscaChave = False
		BuscaChave = False
		
		On Error GoTo sErro
		
		sSql = ""
		
		'Testa conexao
		If mCnx Is Nothing Then
			
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
			
		End If
		
		'Testa tipo banco
		If mTipoBanco = - 1 Then
			
			Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
			
		End If
		
		sSql = "SELECT * FROM SAU_PIRAM_LOCAL"
 		
		sSql = sSql & " WHERE "
 		
		sSql = sSql & " Codigo = %" & CStr(mCodigo)
		
		With oSQL
			If .CR_Traduz(sSql, False) = True Then
				rsChave = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				' Jumping to sSai skips setting mBuscaChave, so Salva stays blocked after a
				' translation failure.
				GoTo sSai
			End If
		End With
		
		If rsChave.EOF = True Then
			
			mChaveExiste = False
			BuscaChave = False
		Else
			
			mChaveExiste = True
			BuscaChave = True
			
		End If
		
		mBuscaChave = True
		
' Reached on success, on failure and, through Resume, after errors, so the lookup set is closed on
' every path.
sSai: 
		If Not rsChave Is Nothing AndAlso rsChave.State = ADODB.ObjectStateEnum.adStateOpen Then rsChave.Close()
		rsChave = Nothing
		
		Exit Function
		
sErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume sSai
		
	End Function
	
	''' <summary>
	''' Inserts when pModo is 1 and BuscaChave found no row, updates when pModo is anything else and
	''' the row exists; the two mismatched cases report error 45 or 15 and set Retorno to 2.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		Dim sSql As String
		
		On Error GoTo sErro
		
 		sSql = ""
		
		'Se nao foi Buscado a chave pelo programa cliente
		If mBuscaChave = False Then
			
			Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
			
		End If
		
		'Se a chave nao e automatica verifica se a chave esta sendo duplicada
		Dim iModo As Short
		' Example: BuscaChave returned True and Salva(1) is called, so error 15 is reported and
		' nothing is written; Salva(0) in the same state builds an UPDATE.
		If mChaveExiste = False Then
			
			If pModo = 1 Then
				
				'Seta modo para adicao
				iModo = 1
				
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
				'Seta modo para alteracao
				iModo = 0
				
			End If
		End If
		
' Retry point: rebuilding from iModo makes a resumed attempt repeat the same INSERT or UPDATE.
sMontaSql: 
 		If iModo = 1 Then
 			
 			sSql = "INSERT INTO SAU_PIRAM_LOCAL("
 			sSql = sSql & "Codigo,"
            sSql = sSql & "Descricao,"
            sSql = sSql & "Habilitado)"
 			
 			sSql = sSql & " VALUES ("
 			sSql = sSql & "%" & CStr(mCodigo) & ","
            sSql = sSql & "$[" & mDescricao & "],"
            sSql = sSql & "%" & CStr(mHabilitado) & ")"
 			
 		Else
 			
 			sSql = "UPDATE SAU_PIRAM_LOCAL SET "
            sSql = sSql & "Descricao =$[" & mDescricao & "],"
            sSql = sSql & "Habilitado = %" & CStr(mHabilitado)
            sSql = sSql & " WHERE "
 			sSql = sSql & " Codigo = %" & CStr(mCodigo)
 			
 		End If
 		
		With oSQL
			If .CR_Traduz(sSql, False) = True Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
 		
 		mRetorno = 0
		
sSai: 
		
		Exit Sub
		
sErro: 
		' When the error dialog returns 4, the statement is rebuilt and run again; any other
		' result ends with Retorno 2.
		If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
			Resume sMontaSql
		End If
		mRetorno = 2
		Resume sSai
	End Sub
	
	''' <summary>
	''' Copies the current row of mDset into the fields, turning NULL columns into 0 or an empty
	''' string; Retorno is 1 with no current row and 2 if a read fails.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo sErro
		
		If mDset Is Nothing Then
			
			mRetorno = 1
			Exit Sub
			
		End If
		
		If mDset.EOF = True Then
			
			mRetorno = 1
			Exit Sub
			
		End If
				
		If VB6VariantMethods.IsNull6(mDset.Fields("Codigo").Value) = True Then
			mCodigo = 0
		Else
			mCodigo = mDset.Fields("Codigo").Value
		End If
		
		If VB6VariantMethods.IsNull6(mDset.Fields("Descricao").Value) = True Then
			mDescricao = ""
		Else
			mDescricao = mDset.Fields("Descricao").Value
		End If
		
		If VB6VariantMethods.IsNull6(mDset.Fields("Habilitado").Value) = True Then
			mHabilitado = 0
		Else
			mHabilitado = mDset.Fields("Habilitado").Value
		End If
		
		mRetorno = 0
		
		Exit Sub
		
sErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Deletes the row matching the current Codigo; Retorno is 0 once the statement runs and 2 on a
	''' translation or execution error.
	''' </summary>
	Public Sub Exclui()
		
		Dim sSql As String
		
		On Error GoTo sErro
        sSql = "DELETE FROM SAU_PIRAM_LOCAL"
 		sSql = sSql & " WHERE "
		sSql = sSql & " Codigo = %" & CStr(mCodigo)

		With oSQL
			If .CR_Traduz(sSql, False) = True Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
 		
		mRetorno = 0
		
		Exit Sub
		
sErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Advances mDset and loads the next row; Retorno becomes 1 at the end of the set or when
	''' MontaSet never created one.
	''' </summary>
	Public Sub LeProximo()
		
		' Errors here are not reported; the EOF test after MoveNext still decides between Retorno
		' 1 and loading the row.
		On Error Resume Next
		
		If mDset Is Nothing Then
			
			mRetorno = 1
			Exit Sub
			
		End If
		
		mDset.MoveNext()
		
		If mDset.EOF = True Then
			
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
		
		mDset = Nothing
		mCnx = Nothing
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
    ''' <summary>
    ''' Releases the record set and connection references through Class_Terminate_VB6 whatever the
    ''' value of disposing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
