' Maps one row of the SAU_CIPA_ATIVIDADES table to properties, and reads, checks, inserts, updates
' and deletes that row through an ADO connection the caller supplies. Each statement uses type
' markers: $[...] around text, % before whole numbers, @ before dates and # before the cost. It is
' then passed to oSQL.CR_Traduz, and the CR_SQLGerado text it produces is what runs. MontaSet
' loads the first matching row, joined with SAU_CAD_ATIV_CIPA, into the fields, and LeProximo
' walks the remaining rows. BuscaChave records whether the four-part key (company, CIPA, activity,
' forecast date) exists, and Salva refuses to run until BuscaChave has done so.
Option Strict Off
Option Explicit On

Imports VB6 = VBLibrary.VB6Methods

Friend Class o77SauCipaAtividades
	Implements IDisposable

	' -------------------------------------------------------------------------------------------
	' Tabela: SAU_CIPA_ATIVIDADES
	' -------------------------------------------------------------------------------------------

	' Nome da classe
	Const ctObj As String = "o77SauCipaAtividades"

	' Estado de existência da chave
	Dim mChaveExiste As Boolean

	' Se conseguiu buscar o registro no banco
	Dim mBuscaChave As Boolean

	' Conexão com o Banco de Dados
	Private mCnx As ADODB.Connection

	' Result set a ser manipulado
	Private mDSet As ADODB.Recordset

	' Exposição de erro
	Private mRetorno As Short

	' Monta COMPLETA ?
	Private mTotalSet As Boolean

	' Ordem de Montagem
	Private mOrdemSet As Short

	' Tipo do Banco de Dados
	Private mTipoBanco As Short

	' Declaração de Variáveis correspondentes aos campos
	Private mcsaCodEmpresa As String
	Private mcsaCodCIPA As String
	Private mcsaCodAtividade As Short
	''' <summary>
	''' The three date fields are Object so they can hold either a date from the database or the
	''' empty string that sMoveDados stores for NULL; Salva turns such values into SQL NULL.
	''' </summary>
	Private mcsaDataRegistro As Object
	Private mcsaDataPrevisao As Object
	Private mcsaHoraPrevisao As String
	Private mcsaDataRealizacao As Object
	Private mcsaHoraRealizacao As String
	Private mcsaLocal As String
	''' <summary>
	''' Read back through oLib.CR_fFormataValor in sMoveDados and written with the # marker,
	''' distinct from the % used for the Short and Integer columns.
	''' </summary>
	Private mcsaCustoAtividade As Double
	Private mcsaObs1 As String
	Private mcsaObs2 As String
	Private mcsaObs3 As String
	Private mcsaObs4 As String
	''' <summary>
	''' Short flag written with the % marker; a NULL column reads back as 0, as does
	''' csaAtividadeConcluida.
	''' </summary>
	Private mcsaEntraPauta As Short
    Private mcsaCodPessoa As Integer
	''' <summary>
	''' Filled only from sccNomeAtividade of the joined SAU_CAD_ATIV_CIPA table, so only MontaSet's
	''' query sets it and Salva never writes it.
	''' </summary>
	Private mcsaNomeAtividade As String
	Private mcsaAtividadeConcluida As Short

	' Propriedades -------------------------------------------------------------------------------

	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mcsaCodEmpresa
		End Get
		Set(ByVal Value As String)
			mcsaCodEmpresa = Value
		End Set
	End Property

	Public Property CodCIPA() As String
		Get
			CodCIPA = mcsaCodCIPA
		End Get
		Set(ByVal Value As String)
			mcsaCodCIPA = Value
		End Set
	End Property

	Public Property CodAtividade() As Short
		Get
			CodAtividade = mcsaCodAtividade
		End Get
		Set(ByVal Value As Short)
			mcsaCodAtividade = Value
		End Set
	End Property

	Public Property DataRegistro() As Object
		Get
			DataRegistro = mcsaDataRegistro
		End Get
		Set(ByVal Value As Object)
			mcsaDataRegistro = Value
		End Set
	End Property

	Public Property DataPrevisao() As Object
		Get
			DataPrevisao = mcsaDataPrevisao
		End Get
		Set(ByVal Value As Object)
			mcsaDataPrevisao = Value
		End Set
	End Property

	Public Property HoraPrevisao() As String
		Get
			HoraPrevisao = mcsaHoraPrevisao
		End Get
		Set(ByVal Value As String)
			mcsaHoraPrevisao = Value
		End Set
	End Property

	Public Property DataRealizacao() As Object
		Get
			DataRealizacao = mcsaDataRealizacao
		End Get
		Set(ByVal Value As Object)
			mcsaDataRealizacao = Value
		End Set
	End Property

	Public Property HoraRealizacao() As String
		Get
			HoraRealizacao = mcsaHoraRealizacao
		End Get
		Set(ByVal Value As String)
			mcsaHoraRealizacao = Value
		End Set
	End Property

	Public Property xLocal() As String
		Get
			xLocal = mcsaLocal
		End Get
		Set(ByVal Value As String)
			mcsaLocal = Value
		End Set
	End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mcsaCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mcsaCodPessoa = Value
        End Set
    End Property

	Public Property CustoAtividade() As Double
		Get
			CustoAtividade = mcsaCustoAtividade
		End Get
		Set(ByVal Value As Double)
			mcsaCustoAtividade = Value
		End Set
	End Property

	Public Property Obs1() As String
		Get
			Obs1 = mcsaObs1
		End Get
		Set(ByVal Value As String)
			mcsaObs1 = Value
		End Set
	End Property

	Public Property Obs2() As String
		Get
			Obs2 = mcsaObs2
		End Get
		Set(ByVal Value As String)
			mcsaObs2 = Value
		End Set
	End Property

	Public Property Obs3() As String
		Get
			Obs3 = mcsaObs3
		End Get
		Set(ByVal Value As String)
			mcsaObs3 = Value
		End Set
	End Property

	Public Property Obs4() As String
		Get
			Obs4 = mcsaObs4
		End Get
		Set(ByVal Value As String)
			mcsaObs4 = Value
		End Set
	End Property

	Public Property EntraPauta() As Short
		Get
			EntraPauta = mcsaEntraPauta
		End Get
		Set(ByVal Value As Short)
			mcsaEntraPauta = Value
		End Set
	End Property

    Public Property AtividadeConcluida() As Short
        Get
            AtividadeConcluida = mcsaAtividadeConcluida
        End Get
        Set(ByVal Value As Short)
            mcsaAtividadeConcluida = Value
        End Set
    End Property

	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			' The new Connection is immediately replaced by Value, so the stored reference is the
			' caller's object; the class never opens or closes it.
			mCnx = New ADODB.Connection
			mCnx = Value
			' Assigning a connection switches MontaSet to the full, ordered listing; to fetch a
			' single row, set TotalSet to False after this property, not before.
			mTotalSet = True
		End Set
	End Property

	''' <summary>
	''' 0 when the last operation succeeded, 1 when MontaSet or LeProximo found no row, 2 on any
	''' error; BuscaChave leaves it untouched and returns its result instead.
	''' </summary>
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

	''' <summary>
	''' Must be set before MontaSet or BuscaChave, which refuse to run while it still holds the -1
	''' the constructor assigns.
	''' </summary>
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

	' Para propriedades relacionadas

	Public Property NomeAtividade() As String
		Get
			NomeAtividade = mcsaNomeAtividade
		End Get
		Set(ByVal Value As String)
			mcsaNomeAtividade = Value
		End Set
	End Property

	' Métodos públicos ---------------------------------------------------------------------------

	Public Sub MontaSet()
		' Prepara Dataset de Atividades

		On Error GoTo Erro_Inclusao

		Dim sSql As String

		sSql = ""
		' Both guards exit with Retorno 2 and leave any earlier recordset in place.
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

		' The previous recordset is dropped without being closed, and the empty Recordset created
		' here is replaced by the one Execute returns below.
		mDSet = Nothing
		mDSet = New ADODB.Recordset

		sSql = "SELECT * FROM SAU_CIPA_ATIVIDADES, SAU_CAD_ATIV_CIPA"

		sSql = sSql & " WHERE "
		sSql = sSql & " csaCodEmpresa =$[" & mcsaCodEmpresa & "]"
		' Joins each activity row to its catalog row so sMoveDados can read sccNomeAtividade.
		sSql = sSql & " AND csaCodAtividade = sccCodAtividade "
		sSql = sSql & " AND csaCodCIPA =$[" & mcsaCodCIPA & "]"

		' With TotalSet False the query narrows to one key: for CodEmpresa "01", CodCIPA "A" and
		' CodAtividade 3 it appends " AND csaCodAtividade = %3 AND csaDataPrevisao =@" plus the
		' date. With TotalSet True every activity of that company and CIPA comes back sorted by
		' forecast date.
		If Not mTotalSet Then
			sSql = sSql & " AND csaCodAtividade = %" & CStr(mcsaCodAtividade)
            sSql = sSql & " AND csaDataPrevisao =@" & mcsaDataPrevisao
		Else
			sSql = sSql & " Order By csaDataPrevisao ASC"
		End If

		With oSQL
			' CR_Traduz returns False when it cannot turn the marked text into SQL; its message
			' and generated text are shown and Retorno becomes 2.
			If .CR_Traduz(sSql, False) Then
				mDSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With

		' An empty result leaves the fields with their old values; only a found row is copied in,
		' and sMoveDados then sets Retorno to 0.
		If mDSet.EOF Then
			mRetorno = 1
		Else
			Call sMoveDados()
		End If

		Exit Sub

' Any runtime error, including a failed Execute, lands here with Retorno 2.
Erro_Inclusao: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2

	End Sub

	Public Function BuscaChave() As Boolean

		On Error GoTo Erro_Geral
		' Inicializa Variáveis
		Dim sSql As String
		' This local recordset hides the class field, so the recordset MontaSet opened for
		' LeProximo is left untouched.
		Dim mDSet As ADODB.Recordset

		' Both flags start False so that a guard exit or an error leaves Salva blocked.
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

		mDSet = Nothing

		' Monta Instrução SQL

		sSql = "SELECT * FROM SAU_CIPA_ATIVIDADES"

		sSql = sSql & " WHERE "
		sSql = sSql & " csaCodEmpresa =$[" & mcsaCodEmpresa & "]"
		sSql = sSql & " AND csaCodCIPA =$[" & mcsaCodCIPA & "]"
		sSql = sSql & " AND csaCodAtividade = %" & CStr(mcsaCodAtividade)
        ' Uses the same four key columns as Salva's UPDATE and Exclui, so the check matches the
        ' row those statements touch.
        sSql = sSql & " AND csaDataPrevisao = @" & mcsaDataPrevisao

		With oSQL
			If .CR_Traduz(sSql, False) Then
				mDSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				GoTo Erro_BuscaChave
			End If
		End With

		If mDSet.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If

		' Set only when the query actually ran, whether or not a row was found; Salva reads it as
		' proof that mChaveExiste is current.
		mBuscaChave = True

' Reached after success and from both failure paths, so the local recordset is closed on every
' path that opened it.
Erro_BuscaChave: 
		If Not mDSet Is Nothing AndAlso (mDSet.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then mDSet.Close()
		mDSet = Nothing
		Exit Function

' Resume, not GoTo, clears the error state before the cleanup label runs.
Erro_Geral: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume Erro_BuscaChave

	End Function

	Public Sub Salva(ByVal pModo As Short)
		' Se Pmodo = 1 (inclusão) então Grava
		' 				 0 (alteração) então Atualiza

		On Error GoTo Erro_Inclusao
		Dim sSql As String

		sSql = ""

		' BuscaChave must have run first. Salva never calls it and never changes mBuscaChave or
		' mChaveExiste, so after an insert call BuscaChave again before saving the same key in
		' update mode.
		If Not mBuscaChave Then
			oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If

		' The requested mode is checked against the key search: a missing key with pModo 1
		' inserts, and an existing key with any other pModo updates. The two mismatches (updating
		' a missing row, inserting an existing one) are reported and end with Retorno 2.
		Dim mModo As Short
		If Not mChaveExiste Then
			If pModo = 1 Then
				mModo = 1
			Else
				oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				oErr.CR_ExibeErros(15, " Registro já existe! ", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				mModo = 0
			End If
		End If

' Target of the error handler's retry, so a rebuild starts from the mode already chosen.
Monta_Instrucao: 
		If mModo = 1 Then
			sSql = ""

			' Monta Instrução de Inclusão
			sSql = "INSERT INTO SAU_CIPA_ATIVIDADES("
			sSql = sSql & "csaCodEmpresa,"
			sSql = sSql & "csaCodCIPA,"
			sSql = sSql & "csaCodAtividade,"
			sSql = sSql & "csaDataRegistro,"
			sSql = sSql & "csaDataPrevisao,"
			sSql = sSql & "csaHoraPrevisao,"
			sSql = sSql & "csaDataRealizacao,"
			sSql = sSql & "csaHoraRealizacao,"
			sSql = sSql & "csaLocal,"
			sSql = sSql & "csaCustoAtividade,"
			sSql = sSql & "csaObs1,"
			sSql = sSql & "csaObs2,"
			sSql = sSql & "csaObs3,"
			sSql = sSql & "csaObs4,"
			sSql = sSql & "csaEntraPauta,"
			sSql = sSql & "csaAtividadeConcluida, "
			sSql = sSql & "csaCodPessoa)"

			sSql = sSql & " VALUES ("
			sSql = sSql & "$[" & mcsaCodEmpresa & "],"
			sSql = sSql & "$[" & mcsaCodCIPA & "],"
			sSql = sSql & "%" & CStr(mcsaCodAtividade) & ","

			' sMoveDados stores NULL dates as the empty string, so blank dates are written back as
			' NULL rather than as an empty date literal.
			If Trim(CStr(mcsaDataRegistro)) = "" Then
				sSql = sSql & "NULL,"
			Else
				sSql = sSql & ("@" & mcsaDataRegistro & ",")
			End If

			If Trim(CStr(mcsaDataPrevisao)) = "" Then
				sSql = sSql & "NULL,"
			Else
				sSql = sSql & ("@" & mcsaDataPrevisao & ",")
			End If

			sSql = sSql & "$[" & mcsaHoraPrevisao & "],"

			If Trim(CStr(mcsaDataRealizacao)) = "" Then
				sSql = sSql & "NULL,"
			Else
				sSql = sSql & ("@" & mcsaDataRealizacao & ",")
			End If

			sSql = sSql & "$[" & mcsaHoraRealizacao & "],"
			sSql = sSql & "$[" & mcsaLocal & "],"

			sSql = sSql & "#" & CStr(mcsaCustoAtividade) & ","

			sSql = sSql & "$[" & mcsaObs1 & "],"
			sSql = sSql & "$[" & mcsaObs2 & "],"
			sSql = sSql & "$[" & mcsaObs3 & "],"
			sSql = sSql & "$[" & mcsaObs4 & "],"
			sSql = sSql & "%" & CStr(mcsaEntraPauta) & ","
            sSql = sSql & "%" & CStr(mcsaAtividadeConcluida) & ","
            sSql = sSql & "%" & CStr(mcsaCodPessoa) & ")"
		Else
			' Monta Instrução de Atualização
			sSql = "UPDATE SAU_CIPA_ATIVIDADES SET "
			' The UPDATE tests with IsDate6 instead of a blank check, so any value that is not a
			' recognisable date, not only an empty one, is written as NULL.
			If Not VB6.IsDate6(mcsaDataRegistro) Then
				sSql = sSql & "csaDataRegistro = NULL,"
			Else
				sSql = sSql & ("csaDataRegistro = @" & mcsaDataRegistro & ",")
			End If
			If Not VB6.IsDate6(mcsaDataPrevisao) Then
				sSql = sSql & "csaDataPrevisao = NULL,"
			Else
				sSql = sSql & ("csaDataPrevisao = @" & mcsaDataPrevisao & ",")
			End If
			sSql = sSql & "csaHoraPrevisao =$[" & mcsaHoraPrevisao & "],"

			If Not VB6.IsDate6(mcsaDataRealizacao) Then
				sSql = sSql & "csaDataRealizacao = NULL,"
			Else
				sSql = sSql & ("csaDataRealizacao = @" & mcsaDataRealizacao & ",")
			End If
			sSql = sSql & "csaHoraRealizacao =$[" & mcsaHoraRealizacao & "],"
			sSql = sSql & "csaLocal =$[" & mcsaLocal & "],"

			sSql = sSql & "csaCustoAtividade = #" & CStr(mcsaCustoAtividade) & ","

			sSql = sSql & "csaObs1 =$[" & mcsaObs1 & "],"
			sSql = sSql & "csaObs2 =$[" & mcsaObs2 & "],"
			sSql = sSql & "csaObs3 =$[" & mcsaObs3 & "],"
			sSql = sSql & "csaObs4 =$[" & mcsaObs4 & "],"
			sSql = sSql & "csaEntraPauta = %" & CStr(mcsaEntraPauta) & ","
            sSql = sSql & "csaAtividadeConcluida = %" & CStr(mcsaAtividadeConcluida) & ","
            sSql = sSql & "csaCodPessoa = %" & CStr(mcsaCodPessoa)

            ' Company, CIPA and activity are only matched here, never set, and a valid forecast
            ' date is set to the same value it is matched on, so the update rewrites the row's
            ' other columns in place.
            sSql = sSql & " WHERE "
            sSql = sSql & " csaCodEmpresa =$[" & mcsaCodEmpresa & "]"
            sSql = sSql & " AND csaCodCIPA =$[" & mcsaCodCIPA & "]"
            sSql = sSql & " AND csaCodAtividade = %" & CStr(mcsaCodAtividade)
            sSql = sSql & " AND csaDataPrevisao = @" & mcsaDataPrevisao
		End If

		With oSQL
			If .CR_Traduz(sSql, False) Then
				' The affected row count is not read, so an update that matches no row still ends
				' with Retorno 0.
				mCnx.Execute(.CR_SQLGerado, , ADODB.CommandTypeEnum.adCmdUnspecified)
			Else
				oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With

		mRetorno = 0

Erro_Salva: 
		Exit Sub

' When CR_ExibeErros returns 4 the statement is rebuilt and run again from Monta_Instrucao; any
' other result ends with Retorno 2.
Erro_Inclusao: 
		If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then Resume Monta_Instrucao
		mRetorno = 2
		Resume Erro_Salva

	End Sub


	' Privadas -----------------------------------------------------------------------------------

	Private Sub sMoveDados()
		' Atribui campos do result set para variáveis membro

		On Error GoTo Erro_MoveDados

		' Called by MontaSet and LeProximo; both guards set Retorno 1 so a caller's loop sees the
		' end of data.
		If mDSet Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If

		If mDSet.EOF Then
			mRetorno = 1
			Exit Sub
		End If

		' Popula as Variáveis Membro

		If IsDBNull(mDSet.Fields("csaCodEmpresa").Value) Then
			mcsaCodEmpresa = ""
		Else
			mcsaCodEmpresa = mDSet.Fields("csaCodEmpresa").Value
		End If

		If IsDBNull(mDSet.Fields("csaCodCIPA").Value) Then
			mcsaCodCIPA = ""
		Else
			mcsaCodCIPA = mDSet.Fields("csaCodCIPA").Value
		End If

		If IsDBNull(mDSet.Fields("csaCodAtividade").Value) Then
			mcsaCodAtividade = 0
		Else
			mcsaCodAtividade = mDSet.Fields("csaCodAtividade").Value
		End If

		' Date columns read as NULL become the empty string, which Salva's INSERT turns back into
		' NULL.
		If IsDBNull(mDSet.Fields("csaDataRegistro").Value) Then
			mcsaDataRegistro = ""
		Else
			mcsaDataRegistro = mDSet.Fields("csaDataRegistro").Value
		End If

		If IsDBNull(mDSet.Fields("csaDataPrevisao").Value) Then
			mcsaDataPrevisao = ""
		Else
			mcsaDataPrevisao = mDSet.Fields("csaDataPrevisao").Value
		End If

		If IsDBNull(mDSet.Fields("csaHoraPrevisao").Value) Then
			mcsaHoraPrevisao = ""
		Else
			mcsaHoraPrevisao = mDSet.Fields("csaHoraPrevisao").Value
		End If

		If IsDBNull(mDSet.Fields("csaDataRealizacao").Value) Then
			mcsaDataRealizacao = ""
		Else
			mcsaDataRealizacao = mDSet.Fields("csaDataRealizacao").Value
		End If

		If IsDBNull(mDSet.Fields("csaHoraRealizacao").Value) Then
			mcsaHoraRealizacao = ""
		Else
			mcsaHoraRealizacao = mDSet.Fields("csaHoraRealizacao").Value
		End If

		If IsDBNull(mDSet.Fields("csaLocal").Value) Then
			mcsaLocal = ""
		Else
			mcsaLocal = mDSet.Fields("csaLocal").Value
		End If

		' The cost is normalised through oLib.CR_fFormataValor before it is stored as Double; NULL
		' becomes 0.
		If IsDBNull(mDSet.Fields("csaCustoAtividade").Value) Then
			mcsaCustoAtividade = 0
		Else
			mcsaCustoAtividade = oLib.CR_fFormataValor(mDSet.Fields("csaCustoAtividade").Value)
		End If

		If IsDBNull(mDSet.Fields("csaObs1").Value) Then
			mcsaObs1 = ""
		Else
			mcsaObs1 = mDSet.Fields("csaObs1").Value
		End If

		If IsDBNull(mDSet.Fields("csaObs2").Value) Then
			mcsaObs2 = ""
		Else
			mcsaObs2 = mDSet.Fields("csaObs2").Value
		End If

		If IsDBNull(mDSet.Fields("csaObs3").Value) Then
			mcsaObs3 = ""
		Else
			mcsaObs3 = mDSet.Fields("csaObs3").Value
		End If

		If IsDBNull(mDSet.Fields("csaObs4").Value) Then
			mcsaObs4 = ""
		Else
			mcsaObs4 = mDSet.Fields("csaObs4").Value
		End If

		If IsDBNull(mDSet.Fields("csaEntraPauta").Value) Then
			mcsaEntraPauta = 0
		Else
			mcsaEntraPauta = mDSet.Fields("csaEntraPauta").Value
		End If

		If IsDBNull(mDSet.Fields("csaAtividadeConcluida").Value) Then
			mcsaAtividadeConcluida = 0
		Else
			mcsaAtividadeConcluida = mDSet.Fields("csaAtividadeConcluida").Value
        End If

        If IsDBNull(mDSet.Fields("csaCodPessoa").Value) Then
            mcsaCodPessoa = 0
        Else
            mcsaCodPessoa = mDSet.Fields("csaCodPessoa").Value
        End If

        ' sccNomeAtividade exists only in MontaSet's joined query, so the recordset read here must
        ' come from MontaSet.
        If IsDBNull(mDSet.Fields("sccNomeAtividade").Value) Then
			mcsaNomeAtividade = ""
		Else
			mcsaNomeAtividade = mDSet.Fields("sccNomeAtividade").Value
		End If

		mRetorno = 0

		Exit Sub

' A missing column or a value that cannot convert to its field's type ends here with Retorno 2,
' leaving the fields read so far updated and the rest unchanged.
Erro_MoveDados: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2

	End Sub

	Public Sub Exclui()
		' Excluir registro

		On Error GoTo Erro_Exclui

		Dim sSql As String

		' Neither BuscaChave nor the connection is checked here; with no connection, Execute
		' raises an error that the handler turns into Retorno 2.
		sSql = "DELETE FROM SAU_CIPA_ATIVIDADES"
		sSql = sSql & " WHERE "
		sSql = sSql & " csaCodEmpresa =$[" & mcsaCodEmpresa & "]"
		sSql = sSql & " AND csaCodCIPA =$[" & mcsaCodCIPA & "]"
		sSql = sSql & " AND csaCodAtividade = %" & CStr(mcsaCodAtividade)
        ' Deletes by the same four key columns BuscaChave checks, so all four properties must be
        ' set first.
        sSql = sSql & " AND csaDataPrevisao = @" & mcsaDataPrevisao

		With oSQL
			If .CR_Traduz(sSql, False) Then
				mCnx.Execute(.CR_SQLGerado, , ADODB.CommandTypeEnum.adCmdUnspecified)
			Else
				oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With

		' Retorno is 0 even when no row matched, since the affected count is not read.
		mRetorno = 0
		Exit Sub

Erro_Exclui: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2

	End Sub

	Public Sub LeProximo()

		' Errors are skipped here, so a failed move or EOF check does not change Retorno by
		' itself; sMoveDados reports its own errors.
		On Error Resume Next
		' Walks the recordset MontaSet opened; the usual sequence is MontaSet, then LeProximo
		' until Retorno becomes 1.
		If mDSet Is Nothing Then
			mRetorno = 1
		Else
			mDSet.MoveNext()
			If mDSet.EOF Then
				mRetorno = 1
			Else
				Call sMoveDados()
			End If
		End If
	End Sub

	' ---------------------------------------------------------------------------------------------
	' Classe

	Private Sub Class_Initialize_VB6()
	End Sub

	Public Sub New()
		MyBase.New()
		'Inicializa tipo do Banco de Dados

		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDSet = Nothing
		' -1 marks the database type as unset; MontaSet and BuscaChave refuse to run until
		' BDClasse changes it.
		mTipoBanco = -1

		' Text fields start empty; numeric fields keep their default 0 and the date Objects stay
		' Nothing until assigned.
		mcsaCodEmpresa = ""
		mcsaCodCIPA = ""
		mcsaHoraPrevisao = ""
		mcsaHoraRealizacao = ""
		mcsaLocal = ""
		mcsaObs1 = ""
		mcsaObs2 = ""
		mcsaObs3 = ""
		mcsaObs4 = ""
		mcsaNomeAtividade = ""
		Class_Initialize_VB6()
	End Sub

	''' <summary>
	''' Only the references are released; neither the recordset nor the caller's connection is
	''' closed here.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		mDSet = Nothing
		mCnx = Nothing
	End Sub

#Region "IDisposable Support"
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not consulted; every call runs the same release of references.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
