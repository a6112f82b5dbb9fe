' Maps rows of table GSE_LOTACAO_VINC onto three key strings (CodEmpresa, CodLotacao, CodGSE) and
' reads, inserts, updates and deletes them. A caller first assigns a connection through BDConexao
' and a database type other than -1 through BDClasse. MontaSet opens a recordset in mDset and
' copies its first row into the properties through sMoveDados, and LeProximo then steps through
' the rest. Salva and Exclui write whatever the properties currently hold. Each statement is built
' with $[...] placeholders and run only after oSQL.CR_Traduz accepts it, using the text from
' CR_SQLGerado; errors go through oErr.CR_ExibeErros, and most methods report 0, 1 or 2 through
' Retorno.
Option Strict Off
Option Explicit On


Friend Class o77GSELotacaoVinc
	Implements System.IDisposable

	Const ctObj As String = "o76AreaLot"

	''' <summary>
	''' Set by BuscaChave to True when a row exists for the current CodEmpresa and CodLotacao,
	''' whatever its CodGSE.
	''' </summary>
	Private mChaveExiste As Boolean = False
	''' <summary>
	''' True only after BuscaChave's query ran to completion; any failure leaves it False.
	''' </summary>
	Private mBuscaChave As Boolean = False
	Private mCnx As ADODB.Connection = Nothing
	Private mDset As ADODB.Recordset = Nothing
	Private mRetorno As Short
	''' <summary>
	''' When True, MontaSet filters by CodEmpresa alone and Exclui ignores CodGSE; when False, both
	''' use all three keys.
	''' </summary>
	Private mTotalSet As Boolean
    Private mOrdemSet As Short

	''' <summary>
	''' -1 means no database type was given; MontaSet and BuscaChave then stop with error 1020.
	''' </summary>
	Private mTipoBanco As Short = -1

	Private mCodEmpresa As String = ""
	Private mCodLotacao As String = ""
	Private mCodGSE As String = ""

	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(Value As String)
			mCodEmpresa = Value
		End Set
	End Property

	Public Property CodLotacao() As String
		Get
			CodLotacao = mCodLotacao
		End Get
		Set(Value As String)
			mCodLotacao = Value
		End Set
	End Property

	Public Property CodGSE() As String
		Get
			CodGSE = mCodGSE
		End Get
		Set(Value As String)
			mCodGSE = Value
		End Set
	End Property

	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			' Assigning a connection switches to company-wide mode, so a caller who wants a
			' single-key MontaSet must set TotalSet to False after BDConexao, not before.
			mTotalSet = True
		End Set
	End Property

	''' <summary>
	''' 0 means success, 1 means no row (empty result or end of the set), and 2 means an error was
	''' already shown; BuscaChave leaves it untouched.
	''' </summary>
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
	''' Monta Objeto Set do Banco de dados
	''' </summary>
	''' <remarks></remarks>
	Public Sub MontaSet()
		On Error GoTo SQLError
		Dim sSQL As String
        Dim vParam As Short

		sSQL = ""

		If mCnx Is Nothing Then
			vParam = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If

		If mTipoBanco = -1 Then
			vParam = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If

		' An open recordset from an earlier MontaSet is closed before a new one replaces it.
		If Not mDset Is Nothing Then
			If mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		End If
		mDset = Nothing
		mDset = New ADODB.Recordset

		sSQL = "SELECT * FROM GSE_LOTACAO_VINC"

		'Define se o set setara o objeto com o total de registros de indeterminado?
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"

		' With TotalSet False and keys "01", "L1", "G2", the text becomes WHERE CodEmpresa =$[01]
		' AND CodLotacao =$[L1] AND CodGSE =$[G2] ORDER BY CodGSE, CodLotacao ASC.
		If Not mTotalSet Then
			'Chaave Primaria
			sSQL = sSQL & " AND CodLotacao =$[" & mCodLotacao & "]"
			sSQL = sSQL & " AND CodGSE =$[" & mCodGSE & "]"
		End If

		sSQL = sSQL & " ORDER BY CodGSE, CodLotacao ASC"

		With oSQL
			If .CR_Traduz(sSQL, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				vParam = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With

		' An empty result gives Retorno 1 and leaves the properties unchanged; otherwise
		' sMoveDados loads the first row and sets Retorno itself.
		If mDset.EOF Then
			mRetorno = 1
		Else
			sMoveDados()
		End If

		Exit Sub

SQLError:
		vParam = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
	End Sub

	''' <summary>
	''' Busca registro
	''' </summary>
	''' <returns>booleano indicando se a busca foi executada</returns>
    ''' <remarks>Não traz registro caso localizado</remarks>
	Public Function BuscaChave() As Boolean
		On Error GoTo SQLError
		Dim sSQL As String
        Dim vParam As Short
        Dim oSet As ADODB.Recordset

		sSQL = ""
		' Both flags start False so that an early exit reports that the search did not run.
		mBuscaChave = False
		BuscaChave = False

		If mCnx Is Nothing Then
			vParam = oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If

		If mTipoBanco = -1 Then
			vParam = oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If

		sSQL = "SELECT * FROM GSE_LOTACAO_VINC"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		' CodGSE is left out, so the lookup treats CodEmpresa plus CodLotacao as the key.
		sSQL = sSQL & " AND CodLotacao =$[" & mCodLotacao & "]"

		With oSQL
			If .CR_Traduz(sSQL, False) Then
				oSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				vParam = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				' Jumping to CPF_Fim still releases oSet before the function returns False.
				GoTo CPF_Fim
			End If
		End With

		If oSet.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If

		' The result is forced to True here, so the return value means the lookup ran, not that a
		' row matched; the match is kept in mChaveExiste.
		mBuscaChave = True
		BuscaChave = True
CPF_Fim:
		oSet = Nothing
		Exit Function

SQLError:
		vParam = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume CPF_Fim
    End Function

    ''' <summary>
    ''' Salva registro atual
    ''' </summary>
    ''' <param name="pModo"></param>
    ''' <remarks></remarks>
    Public Sub Salva(pModo As Short)
        On Error GoTo SQLError
        Dim vParam As Short
        Dim sSQL As String
        Dim oSet As ADODB.Recordset
        Dim bOperacao As Short
        Dim bVazio As Boolean

        bOperacao = -1

        ' The existence check uses only CodEmpresa and CodLotacao, so CodGSE is the one column an
        ' update can change.
        sSQL = "SELECT * FROM GSE_LOTACAO_VINC"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
        sSQL = sSQL & " AND CodLotacao =$[" & mCodLotacao & "]"

        With oSQL
            If .CR_Traduz(sSQL, False) Then
                oSet = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                vParam = oErr.CR_ExibeErros(1019, .CR_MsgErro, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        bVazio = oSet.EOF
        oSet.Close()
        oSet = Nothing
        ' pModo 1 asks for an insert and fails with error 15 if the row exists; any other pModo
        ' asks for an update and fails with error 45 if it is missing. For example, pModo 1 with
        ' no row sets bOperacao to 1 and builds the INSERT.
        If bVazio Then
            If pModo = 1 Then
                bOperacao = 1
            Else
                vParam = oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                vParam = oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
                mRetorno = 2
                Exit Sub
            Else
                bOperacao = 0
            End If
        End If

SaveGrava:
        If bOperacao = 1 Then
            sSQL = "INSERT INTO GSE_LOTACAO_VINC("
            sSQL = sSQL & "CodEmpresa,"
            sSQL = sSQL & "CodGSE,"
            sSQL = sSQL & "CodLotacao)"
            sSQL = sSQL & " VALUES ("
            sSQL = sSQL & "$[" & mCodEmpresa & "],"
            sSQL = sSQL & "$[" & mCodGSE & "],"
            sSQL = sSQL & "$[" & mCodLotacao & "])"
        Else
            sSQL = "UPDATE GSE_LOTACAO_VINC SET "
            sSQL = sSQL & "CodGSE =$[" & mCodGSE & "]"
            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
            sSQL = sSQL & " AND CodLotacao =$[" & mCodLotacao & "]"
        End If

        With oSQL
            If .CR_Traduz(sSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                vParam = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0
SaveFim:
        Exit Sub

SQLError:
        ' A handler result of 4 jumps back to SaveGrava, which rebuilds and re-runs the write with
        ' the bOperacao already chosen. Before bOperacao is chosen, the failing statement is retried.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            If bOperacao = -1 Then Resume
            Resume SaveGrava
        End If

        ' Any other handler result ends with Retorno 2 and no write done.
        mRetorno = 2
        Resume SaveFim
    End Sub

	''' <summary>
	''' Move dados do Set para Objeto
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo SQLError
        Dim vParam As Short

		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If

		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If

		' DBNull columns become empty strings, so the properties never hold DBNull. All three keys
		' are overwritten, which is why Salva and Exclui then act on the current row.
		If IsDBNull(mDset.Fields("CodEmpresa").Value) Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = mDset.Fields("CodEmpresa").Value
		End If
		If IsDBNull(mDset.Fields("CodLotacao").Value) Then
			mCodLotacao = ""
		Else
			mCodLotacao = mDset.Fields("CodLotacao").Value
		End If
		If IsDBNull(mDset.Fields("CodGSE").Value) Then
			mCodGSE = ""
		Else
			mCodGSE = mDset.Fields("CodGSE").Value
		End If
		mRetorno = 0

		Exit Sub

SQLError:
		vParam = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
    End Sub

    ''' <summary>
    ''' Exclui registro atual
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo SQLError
        Dim vParam As Short
        Dim sSQL As String

        sSQL = "DELETE FROM GSE_LOTACAO_VINC"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
        ' With TotalSet True, every row for the company and lotação is deleted whatever its
        ' CodGSE. Retorno is 0 even when no row matched, because nothing checks for the row first.
        If Not mTotalSet Then
            sSQL = sSQL & " AND CodGSE =$[" & mCodGSE & "]"
        End If
        sSQL = sSQL & " AND CodLotacao =$[" & mCodLotacao & "]"

        With oSQL
            If .CR_Traduz(sSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                vParam = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0
        Exit Sub

SQLError:
        vParam = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
    End Sub

	''' <summary>
	''' Le próximo registro do banco
	''' </summary>
	''' <remarks></remarks>
	Public Sub LeProximo()
		On Error Resume Next

		' MontaSet must have run first; without a recordset the result is just Retorno 1.
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If

		mDset.MoveNext()

		' Past the last row, Retorno becomes 1 and the properties keep the last row's values;
		' errors from MoveNext are ignored by Resume Next.
		If mDset.EOF Then
			mRetorno = 1
		Else
			sMoveDados()
		End If
	End Sub

	Private Sub Class_Initialize_VB6()
	End Sub

	''' <summary>
	''' Both Dispose and Finalize route here, and this step only drops the references to the
	''' recordset and the connection.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		mDset = Nothing
		mCnx = Nothing
	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub

	Protected Overrides Sub Finalize()
		Class_Terminate_VB6()
		MyBase.Finalize()
	End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is not read, so an explicit Dispose and the finalizer do the same work.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
