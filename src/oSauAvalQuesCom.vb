' Reads and writes one long-text answer for each key of person, medical exam, exam date,
' evaluation group and question in SAU_AVALIACAO_QUISITOS_COM, and keeps a matching companion row
' in SAU_AVALIACAO_QUISITOS. Callers set BD and TipoBanco, then the key properties. MontaSet runs
' a query joined to SAU_QUESITOS and SAU_TPQUESTAO and loads the first row into the properties
' through sMoveDados, and LeProximo walks the remaining rows. Writes go through BuscaChave, which
' records whether the key exists, and then Salva, which inserts or updates by that result; Exclui
' deletes the key from both tables. Outcomes are read from Retorno, while BuscaChave also returns
' its answer.
Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods
Imports CR77Lib.oLib
Imports CR77Lib.oErr

Friend Class oSauAvalQuesCom
	Implements System.IDisposable
	
	''' <summary>
	''' Set by BuscaChave to True when the key row was found; Salva reads it to choose between
	''' INSERT and UPDATE.
	''' </summary>
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' Becomes True only after a BuscaChave query runs without error, and Salva refuses to write
	''' while it is False.
	''' </summary>
	Private mvarBuscaChave As Boolean
	
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Opened by MontaSet and walked by LeProximo; it is closed before each new query and again on
	''' Dispose or finalization.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	
	''' <summary>
	''' Status of the last operation: 0 success, 1 no row or end of the recordset, 2 error, and 15
	''' or 45 for Salva mode mismatches.
	''' </summary>
	Private mvarRetorno As Short
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	
	
	''' <summary>
	''' New sets this to -1, which MontaSet and BuscaChave reject. The value is also passed to
	''' CR_FormatData and CR_FormatDataEdit whenever a date is written into SQL.
	''' </summary>
	Private mvarTipoBanco As Short
	
	
	Private msacCodPessoa As Integer
	Private msacCodExameMedico As String
	''' <summary>
	''' Declared as Object so it can hold either a date or an empty string. sMoveDados stores "" for
	''' a NULL column, and the filters and Salva turn "" back into NULL.
	''' </summary>
	Private msacDataExame As Object
	Private msacCodGrupoAval As String
	Private msacCodQuesito As String
	Private msacRespTextoLongo As String
	
	''' <summary>
	''' Used by MontaSet only when IdHstAvl is 1. When it is empty, no date range is applied and
	''' DataFinal is ignored.
	''' </summary>
	Private msavDataInicio As Object
	
	Public WriteOnly Property DataFinal() As Object
		Set(ByVal Value As Object)
			msavDataFinal = Value
		End Set
	End Property
	
	
	Public WriteOnly Property DataInicio() As Object
		Set(ByVal Value As Object)
			msavDataInicio = Value
		End Set
	End Property
	
	Private msavDataFinal As Object
	
	''' <summary>
	''' Chooses the MontaSet query. A value of 1 lists every row of the person, optionally limited
	''' to a date range; any other value, including the default 0, filters on the full key.
	''' </summary>
	Private msavIdHstAvl As Short
	
	Public WriteOnly Property IdHstAvl() As Short
		Set(ByVal Value As Short)
			msavIdHstAvl = Value
		End Set
	End Property
	
	''' <summary>
	''' Filled from the joined SAU_QUESITOS row by sMoveDados, so it has a value only after MontaSet
	''' or LeProximo has loaded a row.
	''' </summary>
	Private msqsTipoQuestao As Short
	
	Public ReadOnly Property TipoQuestao() As Short
		Get
			TipoQuestao = msqsTipoQuestao
		End Get
	End Property
	
	Private mstqTipoResposta As Short
	
	Public ReadOnly Property TipoResposta() As Short
		Get
			TipoResposta = mstqTipoResposta
		End Get
	End Property
	
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = msacCodPessoa
		End Get
		Set(ByVal Value As Integer)
			msacCodPessoa = Value
		End Set
	End Property
	
	
	Public Property CodExameMedico() As String
		Get
			CodExameMedico = msacCodExameMedico
		End Get
		Set(ByVal Value As String)
			msacCodExameMedico = Value
		End Set
	End Property
	
	
	Public Property DataExame() As Object
		Get
			DataExame = msacDataExame
		End Get
		Set(ByVal Value As Object)
			msacDataExame = Value
		End Set
	End Property
	
	
	Public Property CodGrupoAval() As String
		Get
			CodGrupoAval = msacCodGrupoAval
		End Get
		Set(ByVal Value As String)
			msacCodGrupoAval = Value
		End Set
	End Property
	
	
	Public Property CodQuesito() As String
		Get
			CodQuesito = msacCodQuesito
		End Get
		Set(ByVal Value As String)
			msacCodQuesito = Value
		End Set
	End Property
	
	
	Public Property RespTextoLongo() As String
		Get
			RespTextoLongo = msacRespTextoLongo
		End Get
		Set(ByVal Value As String)
			msacRespTextoLongo = Value
		End Set
	End Property
	
	''' <summary>
	''' The connection is only borrowed: Class_Terminate_VB6 closes the recordset and never closes
	''' this connection.
	''' </summary>
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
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
	
	''' <summary>
	''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example,
	''' D'Avila becomes D''Avila.
	''' </summary>
	Private Function fSqlTexto(ByVal pTexto As String) As String
		fSqlTexto = Replace(pTexto, "'", "''")
	End Function
	
	''' <summary>
	''' The exam date filter: a blank exam date, stored as NULL by Salva, is matched with IS NULL.
	''' </summary>
	Private Function sFiltroDataExame(ByVal pColuna As String) As String
		' An exam date that was never assigned is Nothing, and Trim turns it into "", so it also
		' matches IS NULL.
		If Trim(msacDataExame) = "" Then
			sFiltroDataExame = " AND " & pColuna & " IS NULL"
		Else
			sFiltroDataExame = " AND " & pColuna & " = " & CR_FormatData(msacDataExame, mvarTipoBanco)
		End If
	End Function
	
	''' <summary>
	''' Leaves Retorno at 0 when a row was loaded, 1 when the query returns nothing, and 2 when the
	''' connection or TipoBanco is missing or the query fails. A loaded row overwrites the key
	''' properties with the values read.
	''' </summary>
	Public Sub MontaSet()
        Dim wSQL As String
        wSQL = ""

        If mvarCn Is Nothing Then
            MsgBox6("oSauAvalQuisCom:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            MsgBox6("oSauAvalQuisCom:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        ' Closing the previous recordset first lets MontaSet be called repeatedly without leaving
        ' cursors open.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        wSQL = "SELECT * FROM SAU_AVALIACAO_QUISITOS_COM, SAU_QUESITOS, SAU_TPQUESTAO"
        wSql = wSql & " WHERE "
        wSql = wSql & " sacCodPessoa = " & msacCodPessoa
        ' These are inner joins, so an answer row whose question or question type has no match is
        ' left out of the result.
        wSql = wSql & " AND sacCodGrupoAval = sqsCodGrupoAval"
        wSql = wSql & " AND sacCodQuesito = sqsCodQuisito"
        wSql = wSql & " AND sqsTipoQuestao = stqTipoQuestao"
        ' Example in key mode: with CodPessoa 10, exam "A", a blank date, group "G" and question
        ' "Q", the filter ends in sacCodPessoa = 10 AND sacCodExameMedico ='A' AND sacDataExame IS
        ' NULL AND sacCodGrupoAval ='G' AND sacCodQuesito ='Q'.
        If msavIdHstAvl <> 1 Then
            wSql = wSql & " AND sacCodExameMedico ='" & fSqlTexto(msacCodExameMedico) & "'"
            wSql = wSql & sFiltroDataExame("sacDataExame")
            wSql = wSql & " AND sacCodGrupoAval ='" & fSqlTexto(msacCodGrupoAval) & "'"
            wSql = wSql & " AND sacCodQuesito ='" & fSqlTexto(msacCodQuesito) & "'"
        Else
            ' History mode ignores exam, group and question and returns the whole person; BETWEEN
            ' includes both the start and the end dates.
            If CStr(msavDataInicio) <> "" Then
                wSql = wSql & " AND sacDataExame BETWEEN " & CR_FormatData(msavDataInicio, mvarTipoBanco)
                wSql = wSql & " AND " & CR_FormatData(msavDataFinal, mvarTipoBanco)
            End If
            ' Sorting by group, then question, then date keeps the history of each question
            ' together in date order for LeProximo.
            wSql = wSql & " ORDER BY sacCodGrupoAval, sacCodQuesito, sacDataExame ASC"
        End If


        mvarDset = mvarCn.Execute(wSQL, , 0)

        ' An empty result returns 1 and leaves the properties holding what the caller set.
        If mvarDset.EOF Then
            mvarRetorno = 1
            GoTo CloseDb
        End If

        sMoveDados()

        GoTo CloseDb
Trata_Erro:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
CloseDb:
    End Sub
	
	Private msqsDenomQuisito As String
	
	Public ReadOnly Property DenomQuisito() As String
		Get
			DenomQuisito = msqsDenomQuisito
		End Get
	End Property
	
	''' <summary>
	''' Returns whether a row with the current key exists and stores that answer for Salva. A query
	''' error returns False and clears the flag Salva needs. An unset TipoBanco returns False
	''' without touching either flag.
	''' </summary>
	Public Function BuscaChave() As Boolean
        Dim wSQL As String
        Dim Tabela As ADODB.Recordset
        wSQL = ""

        If mvarTipoBanco = -1 Then
            MsgBox6("oSauAvalQuisCom:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Trata_Erro

        wSQL = "SELECT * FROM SAU_AVALIACAO_QUISITOS_COM"
        wSql = wSql & " WHERE "
        wSql = wSql & " sacCodPessoa = " & msacCodPessoa
        wSql = wSql & " AND sacCodExameMedico ='" & fSqlTexto(msacCodExameMedico) & "'"
        wSql = wSql & sFiltroDataExame("sacDataExame")
        wSql = wSql & " AND sacCodGrupoAval ='" & fSqlTexto(msacCodGrupoAval) & "'"
        wSql = wSql & " AND sacCodQuesito ='" & fSqlTexto(msacCodQuesito) & "'"

        Tabela = mvarCn.Execute(wSQL, , 0)

        If Tabela.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        mvarBuscaChave = True
        GoTo CloseDb
Trata_Erro:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume CloseDb
CloseDb:
        ' The recordset is used only to test EOF, so it is closed on both the success path and the
        ' error path.
        If Not Tabela Is Nothing Then Tabela.Close()
        Tabela = Nothing
    End Function
	
	
	''' <summary>
	''' A pModo of 1 requests an insert and any other value requests an update. The request must
	''' agree with the last BuscaChave: an insert on an existing key gives Retorno 15, an update on
	''' a missing key gives 45, and nothing is written in either case.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
        Dim wSQL As String
        Dim zModo As Short
        wSQL = ""

        If Not mvarBuscaChave Then
            MsgBox6("oSauAvalQuisCom:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        If mvarChaveExiste Then
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo CloseDb
            End If
            zModo = 0
        Else
            If pModo <> 1 Then
                mvarRetorno = 45
                GoTo CloseDb
            End If

            zModo = 1
        End If

        If zModo = 1 Then

            ' Each insert writes two rows for the same key. Because any error jumps to Trata_Erro,
            ' the second statement runs only after the first one succeeds.
            wSQL = "INSERT INTO SAU_AVALIACAO_QUISITOS_COM("
            wSQL = wSQL & "sacCodPessoa,"
            wSQL = wSQL & "sacCodExameMedico,"
            wSQL = wSQL & "sacDataExame,"
            wSQL = wSQL & "sacCodGrupoAval,"
            wSQL = wSQL & "sacCodQuesito,"
            wSQL = wSQL & "sacRespTextoLongo)"
            wSQL = wSQL & " VALUES ("
            wSQL = wSQL & msacCodPessoa & ","
            wSQL = wSQL & "'" & fSqlTexto(msacCodExameMedico) & "',"
            If Trim(msacDataExame) = "" Then
                wSQL = wSQL & "NULL,"
            Else
                wSQL = wSQL & CR_FormatDataEdit(msacDataExame, mvarTipoBanco, "") & ","
            End If
            wSQL = wSQL & "'" & fSqlTexto(msacCodGrupoAval) & "',"
            wSQL = wSQL & "'" & fSqlTexto(msacCodQuesito) & "',"
            wSQL = wSQL & "'" & CR_fCheckTexto(msacRespTextoLongo) & "')"


            mvarCn.Execute(wSQL)


            ' The companion row repeats the key, leaves every response column NULL, and sets
            ' saqIdRespLongo to 1.
            wSQL = "INSERT INTO SAU_AVALIACAO_QUISITOS("
            wSQL = wSQL & "saqCodPessoa,"
            wSQL = wSQL & "saqCodExameMedico,"
            wSQL = wSQL & "saqDataExame,"
            wSQL = wSQL & "saqCodGrupoAval,"
            wSQL = wSQL & "saqCodQuesito,"
            wSQL = wSQL & "saqRespCodigo,"
            wSQL = wSQL & "saqRespTextoCurta,"
            wSQL = wSQL & "saqRespInteiro,"
            wSQL = wSQL & "saqRespDecimal,"
            wSQL = wSQL & "saqRespData,"
            wSQL = wSQL & "saqIdRespLongo)"
            wSQL = wSQL & " VALUES ("
            wSQL = wSQL & msacCodPessoa & ","
            wSQL = wSQL & "'" & fSqlTexto(msacCodExameMedico) & "',"
            If Trim(msacDataExame) = "" Then
                wSQL = wSQL & "NULL,"
            Else
                wSQL = wSQL & CR_FormatDataEdit(msacDataExame, mvarTipoBanco, "") & ","
            End If
            wSQL = wSQL & "'" & fSqlTexto(msacCodGrupoAval) & "',"
            wSQL = wSQL & "'" & fSqlTexto(msacCodQuesito) & "',"
            wSQL = wSQL & "Null,"
            wSQL = wSQL & "Null,"
            wSQL = wSQL & "Null,"
            wSQL = wSQL & "Null,"
            wSQL = wSQL & "NULL,"
            wSQL = wSQL & "1)"


            mvarCn.Execute(wSQL)

        Else

            ' Only the long text changes. The WHERE clause uses the current key, so moving an
            ' answer to another key requires Exclui followed by an insert.
            wSQL = "UPDATE SAU_AVALIACAO_QUISITOS_COM SET "
            wSQL = wSQL & "sacRespTextoLongo ='" & CR_fCheckTexto(msacRespTextoLongo) & "'"
            wSql = wSql & " WHERE "
            wSql = wSql & " sacCodPessoa = " & msacCodPessoa
            wSql = wSql & " AND sacCodExameMedico ='" & fSqlTexto(msacCodExameMedico) & "'"
            wSql = wSql & sFiltroDataExame("sacDataExame")
            wSql = wSql & " AND sacCodGrupoAval ='" & fSqlTexto(msacCodGrupoAval) & "'"
            wSql = wSql & " AND sacCodQuesito ='" & fSqlTexto(msacCodQuesito) & "'"


            mvarCn.Execute(wSQL)
        End If

        mvarRetorno = 0
CloseDb:
        Exit Sub
Trata_Erro:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume CloseDb
    End Sub
	
	''' <summary>
	''' Copies the current row into the fields, turning NULL text and dates into "" and NULL numbers
	''' into 0. It reads columns that only the joined MontaSet query returns.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo Trata_Erro
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mvarDset.Fields("sacCodPessoa").Value) Then
			msacCodPessoa = 0
		Else
			msacCodPessoa = mvarDset.Fields("sacCodPessoa").Value
		End If
		
		If IsDBNull(mvarDset.Fields("sacCodExameMedico").Value) Then
			msacCodExameMedico = ""
		Else
			msacCodExameMedico = mvarDset.Fields("sacCodExameMedico").Value
		End If
		
		If IsDBNull(mvarDset.Fields("sacDataExame").Value) Then
			msacDataExame = ""
		Else
			msacDataExame = mvarDset.Fields("sacDataExame").Value
		End If
		
		If IsDBNull(mvarDset.Fields("sacCodGrupoAval").Value) Then
			msacCodGrupoAval = ""
		Else
			msacCodGrupoAval = mvarDset.Fields("sacCodGrupoAval").Value
		End If
		
		If IsDBNull(mvarDset.Fields("sacCodQuesito").Value) Then
			msacCodQuesito = ""
		Else
			msacCodQuesito = mvarDset.Fields("sacCodQuesito").Value
		End If
		
		If IsDBNull(mvarDset.Fields("sacRespTextoLongo").Value) Then
			msacRespTextoLongo = ""
		Else
			msacRespTextoLongo = mvarDset.Fields("sacRespTextoLongo").Value
		End If
		
		
		If IsDBNull(mvarDset.Fields("sqsDenomQuisito").Value) Then
			msqsDenomQuisito = ""
		Else
			msqsDenomQuisito = mvarDset.Fields("sqsDenomQuisito").Value
		End If
		
		If IsDBNull(mvarDset.Fields("stqTipoResposta").Value) Then
			mstqTipoResposta = 0
		Else
			mstqTipoResposta = mvarDset.Fields("stqTipoResposta").Value
		End If
		
		If IsDBNull(mvarDset.Fields("sqsTipoQuestao").Value) Then
			msqsTipoQuestao = 0
		Else
			msqsTipoQuestao = mvarDset.Fields("sqsTipoQuestao").Value
		End If
		
		mvarRetorno = 0
		Exit Sub
		
Trata_Erro: 
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Deletes the key from both tables, mirroring the two rows written by Salva's insert.
	''' BuscaChave is not required first, and a missing key deletes nothing while still returning 0.
	''' </summary>
	Public Sub Exclui()
        Dim wSQL As String
        wSQL = ""

        On Error GoTo Trata_Erro

        wSQL = "DELETE FROM SAU_AVALIACAO_QUISITOS_COM"
        wSql = wSql & " WHERE "
        wSql = wSql & " sacCodPessoa = " & msacCodPessoa
        wSql = wSql & " AND sacCodExameMedico ='" & fSqlTexto(msacCodExameMedico) & "'"
        wSql = wSql & sFiltroDataExame("sacDataExame")
        wSql = wSql & " AND sacCodGrupoAval ='" & fSqlTexto(msacCodGrupoAval) & "'"
        wSql = wSql & " AND sacCodQuesito ='" & fSqlTexto(msacCodQuesito) & "'"

        mvarCn.Execute(wSQL)

        wSQL = "DELETE FROM SAU_AVALIACAO_QUISITOS"
        wSql = wSql & " WHERE "
        wSql = wSql & " saqCodPessoa = " & msacCodPessoa
        wSql = wSql & " AND saqCodExameMedico ='" & fSqlTexto(msacCodExameMedico) & "'"
        ' The column name is passed in so the same blank-date rule applies to the saq table.
        wSql = wSql & sFiltroDataExame("saqDataExame")
        wSql = wSql & " AND saqCodGrupoAval ='" & fSqlTexto(msacCodGrupoAval) & "'"
        wSql = wSql & " AND saqCodQuesito ='" & fSqlTexto(msacCodQuesito) & "'"

        mvarCn.Execute(wSQL)

        mvarRetorno = 0
        Exit Sub
Trata_Erro:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub
	
	''' <summary>
	''' Sets Retorno to 1 at the end of the recordset; otherwise sMoveDados sets Retorno. Errors are
	''' skipped by Resume Next, so Retorno can keep an earlier value.
	''' </summary>
	Public Sub LeProximo()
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
	''' <summary>
	''' Starting the key texts as empty strings keeps early SQL literals well formed. Setting
	''' TipoBanco to -1 forces the caller to set it before querying.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mvarChaveExiste = False
		mvarBuscaChave = False
		
		mvarCn = Nothing
		mvarDset = Nothing
		
		mvarTipoBanco = -1
		msacCodExameMedico = ""
		msacCodGrupoAval = ""
		msacCodQuesito = ""
		msacRespTextoLongo = ""
		msqsDenomQuisito = ""
		Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Closes only the recordset, leaving the connection from BD open for its owner.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
		
		
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_VB6()
		MyBase.Finalize()
	End Sub
	
	''' <summary>
	''' Dispose and the finalizer share Class_Terminate_VB6, and SuppressFinalize stops the close
	''' from running a second time.
	''' </summary>
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
