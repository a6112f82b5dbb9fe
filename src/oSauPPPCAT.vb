Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms

''' <summary>
''' Wraps one table of work-accident report entries. Set BD, TipoBanco and the key properties, then
''' call a method and read Retorno: 0 means OK, 1 means no more rows, 2 means error. Salva also
''' returns 15 and 45.
''' </summary>
Friend Class oSauPPPCAT
	Implements IDisposable

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Tabela   : SAU_PERFIL_PROF_CAT
	'
	' cAtributos ....: mvar* -  Atributos da classe 
	'
	' cMétodos      : Retorno - Retorna a situação resultante do comando executado
	'                           0 - OK
	'                           1 - FIM DO DATASET
	'                           2 - ERRO
	'                 BD      - Define o objeto de conexão
	'                 TotalSet- Seta todos os registros da tabela ou não (boolean)
	'                 OrdemSet- Define com base em qual campo o Set será ordenado (inteiro - 1,2,3...)
	'                 TipoBanco- Informa o tipo do banco de dados (SQL Server, Oracle, etc.)
	'                 Salva   - inclui se o dado não existir para o código informado ou atuliza se existir
	'                 BuscaChave - fornece VERDADEIRO se o dado existir para a chave informada (.CodEmpresa, .CodPessoa e .EmissaoCAT)
	'                           no caso de <> fornece FALSO se o código não for encontrado
	'                 MontaSet - associa o Dataset ao recordset
	'                 Exclui  - exclui se a chave informada existir - requer .CodEmpresa, .CodPessoa, .NroFilial, .DataInicial e .EmissaoCAT
	'                 LeProximo-Move o ponteiro do DSet para o proximo
	'
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

	'Seta o valor local da propriedade
	Private mvarChaveExiste As Boolean
	'Seta o valor local da propriedade
	Private mvarBuscaChave As Boolean
	'Objeto de conexão com o banco
	Private mvarCn As ADODB.Connection
	'Recordset para uso nas buscas
	Private mvarDset As ADODB.Recordset
	'Retorno - Retorna a situação resultante do comando executado
	Private mvarRetorno As Short
	'Informa para o MontaSet se ele deve montar o Set com todos (ou não) (boolean)
	Private mvarTotalSet As Boolean
	'Informa para o MontaSet em qual ordem o Recordset sera montado
	Private mvarOrdemSet As Short
	'Tipo de Banco de dados
	Private mvarTipoBanco As Short
	'Nome do esquema em Oracle ou em DB2 ou DB-Name em SQLSERVER
	Private mvarBDEsquema As String

	Private mspcCodEmpresa As String
	Private mspcCodPessoa As Integer
	Private mspcNroFilial As Short
	Private mspcDataInicial As Object
	Private mspcDataFinal As Object
	Private mspcEmissaoCAT As Object
	Private mspcNroCAT As String

    Private mspcIdGer As Short


    Public WriteOnly Property IdGer() As String
        Set(ByVal Value As String)
            ' With Option Strict Off the string is converted to Short, so a value that is not
            ' numeric raises an error here.
            mspcIdGer = Value
        End Set

    End Property


	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mspcCodEmpresa
		End Get
		Set(ByVal Value As String)
			mspcCodEmpresa = Value

		End Set
	End Property

	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mspcCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mspcCodPessoa = Value

		End Set
	End Property

	Public Property NroFilial() As Short
		Get
			NroFilial = mspcNroFilial
		End Get
		Set(ByVal Value As Short)
			mspcNroFilial = Value

		End Set
	End Property

	Public Property DataInicial() As Object
		Get
			DataInicial = mspcDataInicial
		End Get
		Set(ByVal Value As Object)
			mspcDataInicial = Value

		End Set
	End Property

	Public Property DataFinal() As Object
		Get
			DataFinal = mspcDataFinal
		End Get
		Set(ByVal Value As Object)
			mspcDataFinal = Value

		End Set
	End Property

	Public Property EmissaoCAT() As Object
		Get
			EmissaoCAT = mspcEmissaoCAT
		End Get
		Set(ByVal Value As Object)
			mspcEmissaoCAT = Value
		End Set
	End Property



	Public Property NroCAT() As String
		Get
			NroCAT = mspcNroCAT
		End Get
		Set(ByVal Value As String)
			mspcNroCAT = Value

		End Set
	End Property

	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Setting BD turns TotalSet back on, so TotalSet = False only takes effect when it is
			' set after BD.
			mvarTotalSet = True
		End Set
	End Property

	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property

	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property

	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property

	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mvarOrdemSet = Value
		End Set
	End Property

	Public WriteOnly Property BDEsquema() As String
		Set(ByVal Value As String)
			mvarBDEsquema = Value
			' A schema is always given a trailing dot so it can be put straight in front of the
			' table name: "RH" becomes "RH." and "RH." stays as it is. An empty schema leaves the
			' table name unqualified.
			If mvarBDEsquema <> "" Then
				If VB.Right(mvarBDEsquema, 1) <> "." Then
					mvarBDEsquema = mvarBDEsquema & "."
				End If
			End If
		End Set
	End Property

	Public Sub MontaSet()
		Dim MSQL As String
		'Verifica se o Banco de Dados foi informada
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oSauCAT:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If

		' -1 is the value New sets, meaning TipoBanco was never given; the date formatting needs a
		' real database type.
		If mvarTipoBanco = (-1) Then
			VBLibrary.VB6Methods.MsgBox6("oSauCAT:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo TRATA_ERRO

		' The previous recordset is closed first so that LeProximo always walks the latest query.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		MSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_CAT"

		MSQL = MSQL & " WHERE "
		MSQL = MSQL & " spcCodEmpresa ='" & Replace(mspcCodEmpresa, "'", "''") & "'"
		MSQL = MSQL & " AND spcCodPessoa = " & mspcCodPessoa

		' When TotalSet is True this lists every entry for the company and person; when False it
		' is narrowed to the single EmissaoCAT.
		If mvarTotalSet = False Then
			MSQL = MSQL & " AND spcEmissaoCAT = " & CR77Lib.oLib.CR_FormatData(mspcEmissaoCAT, mvarTipoBanco)
        End If

        ' IdGer 9 keeps only rows whose spcIdGer is null or is neither 1 nor 2.
        If mspcIdGer = 9 Then
            MSQL = MSQL & " AND (spcIdGer Is Null Or (spcIdGer <> 1 And spcIdGer <>2))"
        End If

        MSQL = MSQL & " ORDER BY spcEmissaoCAT ASC"


		mvarDset = mvarCn.Execute(MSQL, , 0)
		' On an empty result the properties keep their earlier values and only Retorno changes to
		' 1.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		Else
			sMoveDados()
		End If
		Exit Sub

TRATA_ERRO: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub

	''' <summary>
	''' Sets the flag and the existence result that Salva depends on. It must run before Salva.
	''' </summary>
	Public Function BuscaChave() As Boolean
		Dim MSQL As String
		Dim objRS As ADODB.Recordset

		'Verifica se o Banco de Dados foi informado
		If mvarTipoBanco = (-1) Then
			VBLibrary.VB6Methods.MsgBox6("oSauCAT:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			' Returns False without touching mvarBuscaChave, so an earlier successful search still
			' lets Salva run.
			Exit Function
		End If

		On Error GoTo TRATA_ERRO

		MSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_CAT"

		MSQL = MSQL & " WHERE "
		MSQL = MSQL & " spcCodEmpresa ='" & Replace(mspcCodEmpresa, "'", "''") & "'"
		MSQL = MSQL & " AND spcCodPessoa = " & mspcCodPessoa
		' The key checked here is only company, person and issue date. The UPDATE in Salva and
		' Exclui also match on branch and start date.
		MSQL = MSQL & " AND spcEmissaoCAT = " & CR77Lib.oLib.CR_FormatData(mspcEmissaoCAT, mvarTipoBanco)

        objRS = mvarCn.Execute(MSQL, , 0)
		If objRS.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		mvarBuscaChave = True
TRATA_SAIDA: 
		If Not objRS Is Nothing Then
			objRS.Close()
		End If
		objRS = Nothing
		Exit Function

TRATA_ERRO: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume TRATA_SAIDA

	End Function


	''' <summary>
	''' pModo 1 inserts and gives Retorno 15 when the key already exists. Any other pModo updates
	''' and gives Retorno 45 when the key is missing. Nothing here resets the BuscaChave flags, so a
	''' later Salva reuses the last search result.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim MSQL As String
		Dim ModoAcao As Short

		'Verifica se a buscaChave foi executado
		If Not mvarBuscaChave Then
			VBLibrary.VB6Methods.MsgBox6("oSauCAT:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo TRATA_ERRO

		If mvarChaveExiste = False Then
			If pModo = 1 Then
				ModoAcao = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				ModoAcao = 0
			End If
		End If


TRATA_REPETE: 
		If ModoAcao = 1 Then
			'Insert Command
			MSQL = "INSERT INTO " & mvarBDEsquema & "SAU_PERFIL_PROF_CAT("
			MSQL = MSQL & "spcCodEmpresa,"
			MSQL = MSQL & "spcCodPessoa,"
			MSQL = MSQL & "spcNroFilial,"
			MSQL = MSQL & "spcDataInicial,"
			MSQL = MSQL & "spcDataFinal,"
			MSQL = MSQL & "spcEmissaoCAT,"

            ' With IdGer 0 the spcIdGer column is left out of the INSERT entirely.
            If mspcIdGer = 0 Then
                MSQL = MSQL & "spcNroCAT)"
            Else
                MSQL = MSQL & "spcNroCAT, spcIdGer)"
            End If

			MSQL = MSQL & " VALUES ("
			MSQL = MSQL & "'" & Replace(mspcCodEmpresa, "'", "''") & "',"
			MSQL = MSQL & mspcCodPessoa & ","
			MSQL = MSQL & mspcNroFilial & ","

			' A blank date is written as NULL. sMoveDados turns NULL dates into "", so a row that
			' is read and then saved keeps its NULLs.
			If VB.Trim(mspcDataInicial) = "" Then
				MSQL = MSQL & "NULL,"
			Else
				MSQL = MSQL & CR77Lib.oLib.CR_FormatDataEdit(mspcDataInicial, mvarTipoBanco, "") & ","
			End If
			If VB.Trim(mspcDataFinal) = "" Then
				MSQL = MSQL & "NULL,"
			Else
				MSQL = MSQL & CR77Lib.oLib.CR_FormatDataEdit(mspcDataFinal, mvarTipoBanco, "") & ","
			End If
			If VB.Trim(mspcEmissaoCAT) = "" Then
				MSQL = MSQL & "NULL,"
			Else
				MSQL = MSQL & CR77Lib.oLib.CR_FormatDataEdit(mspcEmissaoCAT, mvarTipoBanco, "") & ","
			End If

            If mspcIdGer = 0 Then
                MSQL = MSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mspcNroCAT) & "')"
            Else
                MSQL = MSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mspcNroCAT) & "',"
                MSQL = MSQL & mspcIdGer & ")"
            End If
        Else
			'Update Command
			MSQL = "UPDATE " & mvarBDEsquema & "SAU_PERFIL_PROF_CAT SET "
			' Only DataFinal and NroCAT are changed. A DataFinal that is not a date clears the
			' column.
			If Not VBLibrary.VB6Methods.IsDate6(mspcDataFinal) Then
				MSQL = MSQL & "spcDataFinal = NULL,"
			Else
				MSQL = MSQL & "spcDataFinal = " & CR77Lib.oLib.CR_FormatDataEdit(mspcDataFinal, mvarTipoBanco, "") & ","
			End If

            If mspcIdGer = 0 Then
                MSQL = MSQL & "spcNroCAT ='" & CR77Lib.oLib.CR_fCheckTexto(mspcNroCAT) & "'"
            Else
                MSQL = MSQL & "spcNroCAT ='" & CR77Lib.oLib.CR_fCheckTexto(mspcNroCAT) & "',"
                MSQL = MSQL & "spcIdGer =" & mspcIdGer
            End If

			MSQL = MSQL & " WHERE "
			MSQL = MSQL & " spcCodEmpresa ='" & Replace(mspcCodEmpresa, "'", "''") & "'"
			MSQL = MSQL & " AND spcCodPessoa = " & mspcCodPessoa
			MSQL = MSQL & " AND spcNroFilial = " & mspcNroFilial
			MSQL = MSQL & " AND spcDataInicial = " & CR77Lib.oLib.CR_FormatData(mspcDataInicial, mvarTipoBanco)
			MSQL = MSQL & " AND spcEmissaoCAT = " & CR77Lib.oLib.CR_FormatData(mspcEmissaoCAT, mvarTipoBanco)

        End If

		mvarCn.Execute(MSQL)

		mvarRetorno = 0
TRATA_SAIDA: 
		Exit Sub

TRATA_ERRO: 
		' When the error handler returns 4, the whole statement is rebuilt and executed again from
		' TRATA_REPETE.
		If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva (SAU_PERFIL_PROF_CAT) " & MSQL) = 4 Then
			Resume TRATA_REPETE
		End If
		mvarRetorno = 2
		Resume TRATA_SAIDA

	End Sub

	Private Sub sMoveDados()

		On Error GoTo TRATA_ERRO

		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If

		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If

		' Null columns are mapped to "" or 0 so that the properties never hold DBNull.
		If IsDBNull(mvarDset.Fields("spcCodEmpresa").Value) Then
			mspcCodEmpresa = ""
		Else
			mspcCodEmpresa = mvarDset.Fields("spcCodEmpresa").Value
		End If

		If IsDBNull(mvarDset.Fields("spcCodPessoa").Value) Then
			mspcCodPessoa = 0
		Else
			mspcCodPessoa = mvarDset.Fields("spcCodPessoa").Value
		End If

		If IsDBNull(mvarDset.Fields("spcNroFilial").Value) Then
			mspcNroFilial = 0
		Else
			mspcNroFilial = mvarDset.Fields("spcNroFilial").Value
		End If

		If IsDBNull(mvarDset.Fields("spcDataInicial").Value) Then
			mspcDataInicial = ""
		Else
			mspcDataInicial = mvarDset.Fields("spcDataInicial").Value
		End If

		If IsDBNull(mvarDset.Fields("spcDataFinal").Value) Then
			mspcDataFinal = ""
		Else
			mspcDataFinal = mvarDset.Fields("spcDataFinal").Value
		End If

		If IsDBNull(mvarDset.Fields("spcEmissaoCAT").Value) Then
			mspcEmissaoCAT = ""
		Else
			mspcEmissaoCAT = mvarDset.Fields("spcEmissaoCAT").Value
		End If

		If IsDBNull(mvarDset.Fields("spcNroCAT").Value) Then
			mspcNroCAT = ""
		Else
			mspcNroCAT = mvarDset.Fields("spcNroCAT").Value
		End If

		mvarRetorno = 0

TRATA_SAIDA: 
		Exit Sub

TRATA_ERRO: 
		' When the handler returns 5, only the failing field is skipped and that property keeps
		' its previous value.
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
			Case 5
				Resume Next
		End Select
		mvarRetorno = 2
		GoTo TRATA_SAIDA

	End Sub

	''' <summary>
	''' This does not check the connection or BuscaChave first. Deleting no row still gives Retorno
	''' 0.
	''' </summary>
	Public Sub Exclui()
		Dim MSQL As String

		On Error GoTo TRATA_ERRO

		MSQL = "DELETE FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_CAT"
		MSQL = MSQL & " WHERE "
		MSQL = MSQL & " spcCodEmpresa ='" & Replace(mspcCodEmpresa, "'", "''") & "'"
		MSQL = MSQL & " AND spcCodPessoa = " & mspcCodPessoa
		MSQL = MSQL & " AND spcNroFilial = " & mspcNroFilial
		MSQL = MSQL & " AND spcDataInicial = " & CR77Lib.oLib.CR_FormatData(mspcDataInicial, mvarTipoBanco)
		MSQL = MSQL & " AND spcEmissaoCAT = " & CR77Lib.oLib.CR_FormatData(mspcEmissaoCAT, mvarTipoBanco)

        mvarCn.Execute(MSQL)

		mvarRetorno = 0
TRATA_SAIDA: 
		Exit Sub

TRATA_ERRO: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub

	Public Sub LeProximo()

		' Errors from MoveNext or from reading the row are ignored here, and Retorno keeps
		' whatever value it had before.
		On Error Resume Next
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			sMoveDados()
		End If
	End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    Private Sub Class_Terminate_VB6()
        'Verifica se o recordset está aberto e se está fecha.
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub

    Public Sub New()
        MyBase.New()
		'Seta o valor default da propriedade "boolean"
		mvarChaveExiste = False
		'Seta o valor default da propriedade "boolean"
		mvarBuscaChave = False
		'Objeto de conexão com o banco - Default = Nothing
		mvarCn = Nothing
		'Recordset para uso nas buscas - Default = Nothing
		mvarDset = Nothing
		'Tipo de Banco de dados - Inicialmente nao informado.
		mvarTipoBanco = -1
		'Nome do esquema da base de dados usado no Oracle ou DB2 ou DB-NAME no SQLSERVER
		mvarBDEsquema = ""

		'Inicialização de campos principais
		mspcCodEmpresa = ""
        mspcNroCAT = ""
        Class_Initialize_VB6()
    End Sub
#Region " IDisposable Support "
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Only the recordset is closed here. The connection given through BD is not closed.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
