' Reads and writes rows of the table SAU_CUP_TIPOPLANO (Codigo, Descricao, Habilitado) and keeps
' one row's fields in properties. The caller first passes a connection through BDConexao and a
' value through BDClasse. It then either calls MontaSet and walks the rows with LeProximo, which
' copy each row into the properties via sMoveDados, or sets Codigo, calls BuscaChave and then
' Salva or Exclui. Each statement is built as text, passed through oSQL's CR_Traduz, and run on
' the connection only when that returns True. Results go to Retorno: 0 for success, 1 for no row,
' 2 for error.
Option Strict Off
Option Explicit On

Friend Class o77CUPTipoPlano
	Implements System.IDisposable
	'------------------------------------------------------------------------------------
	'ATENCAO: ESTA CLASSE DEVE SER COMPATIVEL COM A o77BD (PRECISAM TER A MESMA INTERFACE)
	'------------------------------------------------------------------------------------
	
	' objetos de DATA ACCESS
    Private Const ctObj As String = "o77CUPTipoPlano"
	''' <summary>
	''' BuscaChave sets both flags. Salva refuses to run until mBuscaChave is True, then uses
	''' mChaveExiste to choose between INSERT and UPDATE.
	''' </summary>
	Private mChaveExiste As Boolean
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	''' <summary>
	''' Holds 0 after success, 1 when there is no row or the end of the recordset is reached, and 2
	''' after any error shown through oErr.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' True makes MontaSet read every row; False restricts it to the row whose Codigo equals
	''' mCodigo.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Stays at -1 from New until BDClasse is assigned; MontaSet and BuscaChave stop with error
	''' 1020 while it is -1.
	''' </summary>
	Private mTipoBanco As Short
	''' <summary>
	''' When True, MontaSet keeps only rows with habilitado = 0.
	''' </summary>
	Private mAtivo As Boolean
	
	'------------------------------------------------------------------------------------
	'ATENCAO: TODAS AS PROPS. DEVEM SER LET/GET - PARA MANTER A COMPATIBILIDADE ENTRE
	' VERSOES DAS CLASSES (O77BD é set/GET)
	'------------------------------------------------------------------------------------
	
	'variaveis locais para armazenar valores de property
	'campos da tabela
	Private mCodigo As Short
    Public Property Codigo() As Short
        Get
            Codigo = mCodigo
        End Get
        Set(ByVal Value As Short)
            mCodigo = Value
        End Set
    End Property
	Private mDescricao As String
    Public Property Descricao() As String
        Get
            Descricao = mDescricao
        End Get
        Set(ByVal Value As String)
            mDescricao = Value
        End Set
    End Property
	Private mHabilitado As Short
    Public Property Habilitado() As Short
        Get
            Habilitado = mHabilitado
        End Get
        Set(ByVal Value As Short)
            mHabilitado = Value
        End Set
    End Property
    ''' <summary>
    ''' Assigning the connection also sets mTotalSet to True, so TotalSet = False must be assigned
    ''' after BDConexao, not before, for MontaSet to filter by Codigo.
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
    Public WriteOnly Property Ativo() As Boolean
        Set(ByVal Value As Boolean)
            mAtivo = Value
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
    ''' Replaces mDset with a fresh query result. On an empty result it sets Retorno to 1; otherwise
    ''' it loads the first row into the properties.
    ''' </summary>
    Public Sub MontaSet()
        '********************************************************************************
        'monta recordset 
        '********************************************************************************
        On Error GoTo MontaSet_Error

        Dim vNmTabela As String = ""
        Dim vSQL As String = ""
        Dim SQL As CRSql80.CRSql


        If mCnx Is Nothing Then
            oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If


        If mTipoBanco = -1 Then
            oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        mDset = Nothing
        mDset = New ADODB.Recordset

        '*** endereço da tabela para montagem do SELECT
        '*** Variável vNmTabela pode ser usada para mudar o nome da tabela conforme tipo de banco
        vSQL = "SELECT * FROM SAU_CUP_TIPOPLANO"

        ' Example: with mAtivo True, mTotalSet False and mCodigo 5, the text becomes "SELECT *
        ' FROM SAU_CUP_TIPOPLANO WHERE habilitado =%0  and Codigo = %5". With mAtivo False, the
        ' code condition needs its own WHERE.
        If mAtivo = True Then
            vSQL = vSQL & " WHERE habilitado =%0 "
        End If

        If mTotalSet = False Then
            If mAtivo = True Then
                vSQL = vSQL & " and Codigo = %" & mCodigo
            Else
                vSQL = vSQL & " WHERE Codigo = %" & mCodigo
            End If

        End If

        SQL = oSQL
        If SQL.CR_Traduz(vSQL) Then
            mDset = mCnx.Execute(SQL.CR_SQLGerado)
        Else
            oErr.CR_ExibeErros(1019, SQL.CR_MsgErro & vbNewLine & SQL.CR_SQLGerado, 16, "Método: MontaSet", 0)
            mRetorno = 2
            Exit Sub
        End If

        SQL = Nothing

        ' Loading the first row here lets the caller read it right away; each later row comes from
        ' LeProximo.
        If mDset.EOF Then
            mRetorno = 1
        Else
            sMoveDados()
        End If

        Exit Sub

' Any runtime error above ends with Retorno 2, and mDset may remain the new, unopened Recordset.
MontaSet_Error:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2


    End Sub
    ''' <summary>
    ''' Only tests whether a row with mCodigo exists. It loads no fields and never changes mRetorno;
    ''' the answer is the return value and mChaveExiste.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        '********************************************************************************
        'busca a chave principal 
        '********************************************************************************
        On Error GoTo BuscaChave_Error
        Dim lSql As String = ""
        Dim rs As ADODB.Recordset
        Dim SQL As CRSql80.CRSql

        mBuscaChave = False
        BuscaChave = False

        If mCnx Is Nothing Then
            oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        lSql = "SELECT * FROM SAU_CUP_TIPOPLANO"
        lSql = lSql & " WHERE "
        lSql = lSql & " Codigo = %" & mCodigo

        SQL = oSQL
        If SQL.CR_Traduz(lSql) Then
            rs = mCnx.Execute(SQL.CR_SQLGerado)
        Else
            oErr.CR_ExibeErros(1019, SQL.CR_MsgErro & vbNewLine & SQL.CR_SQLGerado, 16, "Método: BuscaChave", 0)
            GoTo BuscaChave_Sai
        End If

        SQL = Nothing

        ' mBuscaChave becomes True only after the query actually ran. Salva then trusts
        ' mChaveExiste until the next BuscaChave, even if Codigo changes in between.
        If rs.EOF Then mChaveExiste = False : BuscaChave = False Else mChaveExiste = True : BuscaChave = True

        mBuscaChave = True

' Both the normal path and the error handler reach this cleanup, so the temporary recordset is
' closed either way.
BuscaChave_Sai:
        If Not rs Is Nothing Then If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        rs = Nothing
        Exit Function

BuscaChave_Error:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False

        Resume BuscaChave_Sai

    End Function

	''' <summary>
	''' Needs a prior BuscaChave. A missing key with pModo 1 inserts; an existing key with any other
	''' pModo updates. The two mismatches stop with errors 45 and 15 and Retorno 2.
	''' </summary>
	Public Sub Salva(pModo As Short)
		'pModo = gInclusao (1) ou gAlteracao (0)
		'********************************************************************************
		'Salva Registro
		'********************************************************************************
		On Error GoTo Salva_Error
		
		Dim lSql As String = ""
		
		If Not mBuscaChave Then
			oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If

        Dim lTipoOp As Short
		
		' Example: Codigo 7 not found and pModo 0 gives error 45; Codigo 7 found and pModo 1 gives
		' error 15, so nothing is written.
		If Not mChaveExiste Then 
            If pModo = 1 Then
                lTipoOp = 1
            Else
                oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
		Else 
            If pModo <> 1 Then
                lTipoOp = 0
            Else
                oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End If


        If lTipoOp = 1 Then 'Inclui o registro
            lSql = "INSERT INTO SAU_CUP_TIPOPLANO("
            lSql = lSql & "Codigo,"
            lSql = lSql & "Descricao,"
            lSql = lSql & "Habilitado)"
            lSql = lSql & " VALUES ("
            lSql = lSql & "%" & mCodigo & ","
            ' Text values are wrapped in $[ ] and numbers prefixed with %, the markers that
            ' CR_Traduz receives in every statement here.
            lSql = lSql & "$[" & mDescricao & "],"
            lSql = lSql & "%" & mHabilitado & ")"
        Else 'Atualiza o registro
            ' The row is located by mCodigo, so Codigo itself can't be changed through an update.
            lSql = "UPDATE SAU_CUP_TIPOPLANO SET "
            lSql = lSql & "Descricao =$[" & mDescricao & "],"
            lSql = lSql & "Habilitado = %" & mHabilitado
            lSql = lSql & " WHERE "
            lSql = lSql & " Codigo = %" & mCodigo

        End If

        Dim SQL As CRSql80.CRSql
        SQL = oSQL
        If SQL.CR_Traduz(lSql) Then
            mCnx.Execute(SQL.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adExecuteNoRecords)
        Else
            oErr.CR_ExibeErros(1019, SQL.CR_MsgErro & vbNewLine & SQL.CR_SQLGerado, 16, "Método: Salva", 0)
            mRetorno = 2
 
            Exit Sub
        End If

        SQL = Nothing
		mRetorno = 0
		
Salva_Sai: 
		Exit Sub
		
Salva_Error: 
		' If CR_ExibeErros returns 4, Resume re-runs the statement that failed; any other answer
		' gives Retorno 2.
		If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then Resume 
		mRetorno = 2
		Resume Salva_Sai
		
	End Sub
	''' <summary>
	''' Copies the current mDset row into the fields, turning a database null into 0 or an empty
	''' string.
	''' </summary>
	Private Sub sMoveDados()
		'********************************************************************************
		'move dados para propriedades
		'********************************************************************************
		On Error GoTo sMoveDados_Error
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		
		' mCodigo is overwritten as well, so after MontaSet or LeProximo, BuscaChave, Salva and
		' Exclui act on the row just read.
		If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("Codigo").Value) Then mCodigo = 0 Else mCodigo = mDset.Fields("Codigo").Value
		If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("Descricao").Value) Then mDescricao = "" Else mDescricao = mDset.Fields("Descricao").Value
		If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("Habilitado").Value) Then mHabilitado = 0 Else mHabilitado = mDset.Fields("Habilitado").Value
		
		mRetorno = 0
		
sMoveDados_Sai: 
		Exit Sub
		
sMoveDados_Error: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		
	End Sub
	''' <summary>
	''' Deletes by mCodigo without requiring BuscaChave. Retorno is 0 once the statement runs,
	''' whether or not any row matched.
	''' </summary>
	Public Sub Exclui()
		'********************************************************************************
		'Exlui registro
		'********************************************************************************
		On Error GoTo Exclui_Error
		
		Dim lSql As String = ""

        Dim SQL As CRSql80.CRSql
		
        lSql = "DELETE FROM SAU_CUP_TIPOPLANO"
		lSql = lSql & " WHERE "
		lSql = lSql & " Codigo = %" & mCodigo
        SQL = oSQL
        If SQL.CR_Traduz(lSql) Then

            mCnx.Execute(SQL.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adExecuteNoRecords)

        Else

            oErr.CR_ExibeErros(1019, SQL.CR_MsgErro & vbNewLine & SQL.CR_SQLGerado, 16, "Método: Exclui", 0)
            mRetorno = 2

            Exit Sub

        End If

        SQL = Nothing

        mRetorno = 0
Exclui_Sai:
		Exit Sub
		
Exclui_Error: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		Resume Exclui_Sai
		
	End Sub
	''' <summary>
	''' Errors are suppressed here. Retorno becomes 1 at the end of the recordset or when MontaSet
	''' was never run; otherwise sMoveDados sets it.
	''' </summary>
	Public Sub LeProximo()
		'********************************************************************************
		'posiciona no próximo registro do recordset
		'********************************************************************************
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
		Else
			mDset.MoveNext()
			If mDset.EOF Then
				mRetorno = 1
			Else
				sMoveDados()
			End If
		End If
	End Sub
	Private Sub Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Only drops the references held in mDset and mCnx; the connection is not closed here.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		'limpa instâncias
		On Error Resume Next
		mDset = Nothing
		mCnx = Nothing
		
	End Sub
	''' <summary>
	''' mTipoBanco starts at -1 so data access is refused until BDClasse is assigned.
	''' </summary>
	Sub New()
		MyBase.New()
		' inicializações 
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDset = Nothing
		mTipoBanco = -1
		mDescricao = ""
		Class_Initialize_VB6()
	End Sub
	
	
    ''' <summary>
    ''' Releases the recordset and connection references through Class_Terminate_VB6 and skips
    ''' finalization.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
