' Reads and writes rows of the EMPRESA_DESCRITOR table, keyed by dcrCodEmpresa, through fourteen
' string properties that mirror its columns. The caller assigns BD (and DBEsquema if the table
' needs a prefix), sets CodEmpresa, and then calls MontaSet to load the first matching row into
' the fields or Salva to insert or update from them. LeProximo walks any further rows of the set
' that MontaSet opened, and sMoveDados copies each row. Methods report outcomes through Retorno
' rather than by raising errors. Disposing closes only the recordset and leaves the connection
' open.
Option Strict Off
Option Explicit On
Imports CR77Lib.oErr
Imports CR77LibLogin
Imports VBLibrary.VB6Methods
Friend Class oEmpDescritorX
  Implements IDisposable
	Private mvarCn As ADODB.Connection = Nothing ' Variável que armazena a conexão recebida da classe de controle
	Private mvarDset As ADODB.Recordset = Nothing ' Conjunto de Registros que armazena os dados do BD
	''' <summary>
	''' Result codes set by the methods below: 0 success, 1 no row or end of set, 2 error, 15 insert
	''' refused because the key exists, 45 update refused because the key is missing.
	''' </summary>
	Private mvarRetorno As Short ' Variável que define o tipo de retorno da classe para o controle
	''' <summary>
	''' Concatenated directly in front of the table name, so it must carry its own separator:
	''' "SCHEMA." yields "SCHEMA.EMPRESA_DESCRITOR", and the empty default leaves the name
	''' unqualified.
	''' </summary>
	Private mvarEsquema As String = ""

	Private mvarTotalSet As Boolean ' Define se o Select será total ou seja por Chaves ou Total

	'-> PROPRIEDADES DA CLASSE
	

Private mdcrCodEmpresa As String = ""
''' <summary>
''' Key for the WHERE clause in MontaSet and Salva. Loading a row overwrites it with the stored
''' value.
''' </summary>
Public Property CodEmpresa() As String 
  Get 
    CodEmpresa = mdcrCodEmpresa
  End Get 
  Set (ByVal Value as String)
    mdcrCodEmpresa = Value
  End Set 
End Property 


Private mdcrCodEmpLotac As String = ""
Public Property CodEmpLotac() As String 
  Get 
    CodEmpLotac = mdcrCodEmpLotac
  End Get 
  Set (ByVal Value as String)
    mdcrCodEmpLotac = Value
  End Set 
End Property 


Private mdcrCodEmpCCusto As String = ""
Public Property CodEmpCCusto() As String 
  Get 
    CodEmpCCusto = mdcrCodEmpCCusto
  End Get 
  Set (ByVal Value as String)
    mdcrCodEmpCCusto = Value
  End Set 
End Property 


Private mdcrCodEmpCargo As String = ""
Public Property CodEmpCargo() As String 
  Get 
    CodEmpCargo = mdcrCodEmpCargo
  End Get 
  Set (ByVal Value as String)
    mdcrCodEmpCargo = Value
  End Set 
End Property 


Private mdcrCodEmpTabSal As String = ""
Public Property CodEmpTabSal() As String 
  Get 
    CodEmpTabSal = mdcrCodEmpTabSal
  End Get 
  Set (ByVal Value as String)
    mdcrCodEmpTabSal = Value
  End Set 
End Property 


Private mdcrCodEmpCurso As String = ""
Public Property CodEmpCurso() As String 
  Get 
    CodEmpCurso = mdcrCodEmpCurso
  End Get 
  Set (ByVal Value as String)
    mdcrCodEmpCurso = Value
  End Set 
End Property 


Private mdcrCodEmpPrest As String = ""
Public Property CodEmpPrest() As String 
  Get 
    CodEmpPrest = mdcrCodEmpPrest
  End Get 
  Set (ByVal Value as String)
    mdcrCodEmpPrest = Value
  End Set 
End Property 


Private mdcrCodEmpPlnContbl As String = ""
Public Property CodEmpPlnContbl() As String 
  Get 
    CodEmpPlnContbl = mdcrCodEmpPlnContbl
  End Get 
  Set (ByVal Value as String)
    mdcrCodEmpPlnContbl = Value
  End Set 
End Property 


Private mdcrCodEmpRubrica As String = ""
Public Property CodEmpRubrica() As String 
  Get 
    CodEmpRubrica = mdcrCodEmpRubrica
  End Get 
  Set (ByVal Value as String)
    mdcrCodEmpRubrica = Value
  End Set 
End Property 


Private mdcrCodEmpTpFolha As String = ""
Public Property CodEmpTpFolha() As String 
  Get 
    CodEmpTpFolha = mdcrCodEmpTpFolha
  End Get 
  Set (ByVal Value as String)
    mdcrCodEmpTpFolha = Value
  End Set 
End Property 


Private mdcrCodEmpHorar As String = ""
Public Property CodEmpHorar() As String 
  Get 
    CodEmpHorar = mdcrCodEmpHorar
  End Get 
  Set (ByVal Value as String)
    mdcrCodEmpHorar = Value
  End Set 
End Property 


Private mdcrCodEmpBenef As String = ""
Public Property CodEmpBenef() As String 
  Get 
    CodEmpBenef = mdcrCodEmpBenef
  End Get 
  Set (ByVal Value as String)
    mdcrCodEmpBenef = Value
  End Set 
End Property 


Private mdcrCodEmpEquip As String = ""
Public Property CodEmpEquip() As String 
  Get 
    CodEmpEquip = mdcrCodEmpEquip
  End Get 
  Set (ByVal Value as String)
    mdcrCodEmpEquip = Value
  End Set 
End Property 


Private mdcrCodEmpExMed As String = ""
Public Property CodEmpExMed() As String 
  Get 
    CodEmpExMed = mdcrCodEmpExMed
  End Get 
  Set (ByVal Value as String)
    mdcrCodEmpExMed = Value
  End Set 
End Property 

	'-> FIM DAS PROPRIEDADES DA CLASSE

	' Propriedade de Conexão do BD
	Public Property BD As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(value As ADODB.Connection)
			mvarCn = value
			mvarTotalSet = True
		End Set
	End Property

	' Propriedade que retorna o Valor da Retorno ao Controle
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property

	Public WriteOnly Property DBEsquema() As String
		Set(value As String)
			mvarEsquema = value
		End Set
	End Property

	' Define a Método de Pesquisa por Chaves ou Total
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property

	' Duplica as aspas simples de um texto usado em comando SQL
	Private Function fSQLTexto(ByVal pTexto As String) As String
		' Doubling quotes keeps the value inside its SQL literal: D'AGUA becomes D''AGUA and is
		' written as 'D''AGUA'. Every string built into SQL in this class goes through here.
		fSQLTexto = Replace(pTexto, "'", "''")
	End Function

	Public Sub MontaSet()
		Dim vSQL As String = "" ' Sql Statement
    Dim vObjeto As Object ' COMMAND

		' Checked before the error handler is armed, so a missing connection shows a message box
		' and returns 2 without going through CR_TrataErros.
		If mvarCn Is Nothing Then
			MsgBox6("oEmpDescritor:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo Trata_Erro

		' Closing the earlier set keeps repeated calls from leaving recordsets open. After this,
		' LeProximo walks only the new result.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If

		vSQL = "SELECT * FROM " & mvarEsquema & "EMPRESA_DESCRITOR"

		vSQL = vSQL & " WHERE "

    vSQL = vSQL & " dcrCodEmpresa =" & "'" & fSQLTexto(mdcrCodEmpresa) & "'"

		' Options 0 run the text as a plain command and return the rows matching the key. Only the
		' first row is copied here.
		mvarDset = mvarCn.Execute(vSQL, vObjeto, 0)

		' Se o conjunto estiver vazio, retorna ao controle o aviso de não encontrado
		If mvarDset.EOF Then
			' The fields are left untouched on a miss, so the properties still hold whatever the
			' caller assigned before the call.
			mvarRetorno = 1
			Exit Sub
		Else
			' Both branches exit so control cannot fall into Trata_Erro. Retorno then comes from
			' sMoveDados (0, or 2 if a column read fails).
			Call sMoveDados()
			Exit Sub
		End If

Trata_Erro:
		' When HSIS.BDClasse is 1 and the message contains ORA-00942 (Oracle's
		' table-or-view-does-not-exist error), the code returns 2 without reporting. Any other
		' failure goes through CR_TrataErros.
		If HSIS.BDClasse = 1 AndAlso InStr(Err.Description, "ORA-00942") <> 0 Then
			mvarRetorno = 2
		Else
			Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
			mvarRetorno = 2
		End If

	End Sub

	' Rotina que salva os dados na tabela
	Public Sub Salva(pModo As Short)
		Dim vSQL As String = "" ' Sql Statement
    Dim vObjeto As Object ' COMMAND

		' Variáveis que armazenam o conjunto para testes, e o tipo do comando
		Dim vCS As ADODB.Recordset
		' 1 selects the INSERT branch and 0 the UPDATE branch.
		Dim vTamanho As Short

		' With no BD connection, the Execute below raises an error, the handler runs, and Retorno
		' becomes 2.
		On Error GoTo Trata_Erro

		vSQL = "SELECT * FROM " & mvarEsquema & "EMPRESA_DESCRITOR"
		vSQL = vSQL & " WHERE "
    vSQL = vSQL & " dcrCodEmpresa =" & "'" & fSQLTexto(mdcrCodEmpresa) & "'"

		' Verifica se o registro ja foi incluido
		vCS = mvarCn.Execute(vSQL, vObjeto, 0)

		' Outcomes for each pModo: key missing with pModo 1 or -1 inserts; key missing with any
		' other value gives 45; key present with pModo 1 gives 15; key present with any other
		' value updates. So -1 inserts or updates as needed, and 1 inserts only.
		If vCS.EOF Then
			' Registro nao encontrado
			If pModo = 1 Or pModo = -1 Then
				vTamanho = 1
			Else
				mvarRetorno = 45
				GoTo Sair
			End If
		Else
			' Registro Encontrado
			If pModo = 1 Then
				mvarRetorno = 15
				GoTo Sair
			Else
				vTamanho = 0
			End If
		End If

		If vTamanho = 1 Then
			' Column list and VALUES list must stay in the same order. Every value is written as a
			' quoted string, so an empty property stores '' rather than NULL.
			vSQL = "INSERT INTO " & mvarEsquema & "EMPRESA_DESCRITOR("
			vSQL = vSQL & "dcrCodEmpresa,"
			vSQL = vSQL & "dcrCodEmpLotac,"
			vSQL = vSQL & "dcrCodEmpCCusto,"
			vSQL = vSQL & "dcrCodEmpCargo,"
			vSQL = vSQL & "dcrCodEmpTabSal,"
			vSQL = vSQL & "dcrCodEmpCurso,"
			vSQL = vSQL & "dcrCodEmpPrest,"
			vSQL = vSQL & "dcrCodEmpPlnContbl,"
			vSQL = vSQL & "dcrCodEmpRubrica,"
			vSQL = vSQL & "dcrCodEmpTpFolha,"
			vSQL = vSQL & "dcrCodEmpHorar,"
			vSQL = vSQL & "dcrCodEmpBenef,"
			vSQL = vSQL & "dcrCodEmpEquip,"
			vSQL = vSQL & "dcrCodEmpExMed)"
			vSQL = vSQL & " VALUES ("
      vSQL = vSQL & "'" & fSQLTexto(mdcrCodEmpresa) & "',"
      vSQL = vSQL & "'" & fSQLTexto(mdcrCodEmpLotac) & "',"
      vSQL = vSQL & "'" & fSQLTexto(mdcrCodEmpCCusto) & "',"
      vSQL = vSQL & "'" & fSQLTexto(mdcrCodEmpCargo) & "',"
      vSQL = vSQL & "'" & fSQLTexto(mdcrCodEmpTabSal) & "',"
      vSQL = vSQL & "'" & fSQLTexto(mdcrCodEmpCurso) & "',"
      vSQL = vSQL & "'" & fSQLTexto(mdcrCodEmpPrest) & "',"
      vSQL = vSQL & "'" & fSQLTexto(mdcrCodEmpPlnContbl) & "',"
      vSQL = vSQL & "'" & fSQLTexto(mdcrCodEmpRubrica) & "',"
      vSQL = vSQL & "'" & fSQLTexto(mdcrCodEmpTpFolha) & "',"
      vSQL = vSQL & "'" & fSQLTexto(mdcrCodEmpHorar) & "',"
      vSQL = vSQL & "'" & fSQLTexto(mdcrCodEmpBenef) & "',"
      vSQL = vSQL & "'" & fSQLTexto(mdcrCodEmpEquip) & "',"
      vSQL = vSQL & "'" & fSQLTexto(mdcrCodEmpExMed) & "')"
		Else
			' The key column is not in the SET list, so Salva can never change dcrCodEmpresa. It
			' only selects the row to update.
			vSQL = "UPDATE " & mvarEsquema & "EMPRESA_DESCRITOR SET "
      vSQL = vSQL & "dcrCodEmpLotac =" & "'" & fSQLTexto(mdcrCodEmpLotac) & "',"
      vSQL = vSQL & "dcrCodEmpCCusto =" & "'" & fSQLTexto(mdcrCodEmpCCusto) & "',"
      vSQL = vSQL & "dcrCodEmpCargo =" & "'" & fSQLTexto(mdcrCodEmpCargo) & "',"
      vSQL = vSQL & "dcrCodEmpTabSal =" & "'" & fSQLTexto(mdcrCodEmpTabSal) & "',"
      vSQL = vSQL & "dcrCodEmpCurso =" & "'" & fSQLTexto(mdcrCodEmpCurso) & "',"
      vSQL = vSQL & "dcrCodEmpPrest =" & "'" & fSQLTexto(mdcrCodEmpPrest) & "',"
      vSQL = vSQL & "dcrCodEmpPlnContbl =" & "'" & fSQLTexto(mdcrCodEmpPlnContbl) & "',"
      vSQL = vSQL & "dcrCodEmpRubrica =" & "'" & fSQLTexto(mdcrCodEmpRubrica) & "',"
      vSQL = vSQL & "dcrCodEmpTpFolha =" & "'" & fSQLTexto(mdcrCodEmpTpFolha) & "',"
      vSQL = vSQL & "dcrCodEmpHorar =" & "'" & fSQLTexto(mdcrCodEmpHorar) & "',"
      vSQL = vSQL & "dcrCodEmpBenef =" & "'" & fSQLTexto(mdcrCodEmpBenef) & "',"
      vSQL = vSQL & "dcrCodEmpEquip =" & "'" & fSQLTexto(mdcrCodEmpEquip) & "',"
      vSQL = vSQL & "dcrCodEmpExMed =" & "'" & fSQLTexto(mdcrCodEmpExMed) & "'"
			vSQL = vSQL & " WHERE "
      vSQL = vSQL & " dcrCodEmpresa =" & "'" & fSQLTexto(mdcrCodEmpresa) & "'"
		End If

		' Executa o comando
		mvarCn.Execute(vSQL, vObjeto, -1)

		' Reached only when the INSERT or UPDATE ran without error. The early exits for codes 15
		' and 45 jump past it.
		mvarRetorno = 0

' Shared exit for success, the refusal codes and errors, so the lookup recordset is closed on
' every path.
Sair:
		' vCS is still Nothing if the failure happened before the lookup returned, so the Close is
		' skipped in that case.
		If Not vCS Is Nothing Then vCS.Close()
		vCS = Nothing

		Exit Sub

Trata_Erro:
		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		' Resume clears the error state and runs the cleanup at Sair while keeping Retorno at 2.
		Resume Sair

	End Sub

	''' <summary>
	''' Copies the current row of mvarDset into the fields. MontaSet and LeProximo call it only
	''' after they have checked for EOF, and the guards below repeat that check for direct use.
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

    ' Database NULL becomes an empty string for each column, so the properties never hold DBNull.
    ' Non-null values rely on Option Strict Off to convert to String.
    If IsDBNull(mvarDset.Fields("dcrCodEmpresa").Value) Then
      mdcrCodEmpresa = ""
    Else
      mdcrCodEmpresa = mvarDset.Fields("dcrCodEmpresa").Value
    End If
    If IsDBNull(mvarDset.Fields("dcrCodEmpLotac").Value) Then
      mdcrCodEmpLotac = ""
    Else
      mdcrCodEmpLotac = mvarDset.Fields("dcrCodEmpLotac").Value
    End If
    If IsDBNull(mvarDset.Fields("dcrCodEmpCCusto").Value) Then
      mdcrCodEmpCCusto = ""
    Else
      mdcrCodEmpCCusto = mvarDset.Fields("dcrCodEmpCCusto").Value
    End If
    If IsDBNull(mvarDset.Fields("dcrCodEmpCargo").Value) Then
      mdcrCodEmpCargo = ""
    Else
      mdcrCodEmpCargo = mvarDset.Fields("dcrCodEmpCargo").Value
    End If
    If IsDBNull(mvarDset.Fields("dcrCodEmpTabSal").Value) Then
      mdcrCodEmpTabSal = ""
    Else
      mdcrCodEmpTabSal = mvarDset.Fields("dcrCodEmpTabSal").Value
    End If
    If IsDBNull(mvarDset.Fields("dcrCodEmpCurso").Value) Then
      mdcrCodEmpCurso = ""
    Else
      mdcrCodEmpCurso = mvarDset.Fields("dcrCodEmpCurso").Value
    End If
    If IsDBNull(mvarDset.Fields("dcrCodEmpPrest").Value) Then
      mdcrCodEmpPrest = ""
    Else
      mdcrCodEmpPrest = mvarDset.Fields("dcrCodEmpPrest").Value
    End If
    If IsDBNull(mvarDset.Fields("dcrCodEmpPlnContbl").Value) Then
      mdcrCodEmpPlnContbl = ""
    Else
      mdcrCodEmpPlnContbl = mvarDset.Fields("dcrCodEmpPlnContbl").Value
    End If
    If IsDBNull(mvarDset.Fields("dcrCodEmpRubrica").Value) Then
      mdcrCodEmpRubrica = ""
    Else
      mdcrCodEmpRubrica = mvarDset.Fields("dcrCodEmpRubrica").Value
    End If
    If IsDBNull(mvarDset.Fields("dcrCodEmpTpFolha").Value) Then
      mdcrCodEmpTpFolha = ""
    Else
      mdcrCodEmpTpFolha = mvarDset.Fields("dcrCodEmpTpFolha").Value
    End If
    If IsDBNull(mvarDset.Fields("dcrCodEmpHorar").Value) Then
      mdcrCodEmpHorar = ""
    Else
      mdcrCodEmpHorar = mvarDset.Fields("dcrCodEmpHorar").Value
    End If
    If IsDBNull(mvarDset.Fields("dcrCodEmpBenef").Value) Then
      mdcrCodEmpBenef = ""
    Else
      mdcrCodEmpBenef = mvarDset.Fields("dcrCodEmpBenef").Value
    End If
    If IsDBNull(mvarDset.Fields("dcrCodEmpEquip").Value) Then
      mdcrCodEmpEquip = ""
    Else
      mdcrCodEmpEquip = mvarDset.Fields("dcrCodEmpEquip").Value
    End If
    If IsDBNull(mvarDset.Fields("dcrCodEmpExMed").Value) Then
      mdcrCodEmpExMed = ""
    Else
      mdcrCodEmpExMed = mvarDset.Fields("dcrCodEmpExMed").Value
    End If

		' Reached only after all fourteen columns were copied. A failure partway leaves earlier
		' fields updated and later ones unchanged, with Retorno 2.
		mvarRetorno = 0
		Exit Sub

Trata_Erro:
		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2

	End Sub

	' Rotina de Exclusao
	Public Sub Exclui()

		On Error GoTo Trata_Erro

		mvarRetorno = 0
		Exit Sub

Trata_Erro:
		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2

	End Sub

	' Runtina que lê o próximo registro da tabela
	Public Sub LeProximo()

		' Errors here are skipped rather than reported, so a failed MoveNext or read does not go
		' through CR_TrataErros.
		On Error Resume Next

		If mvarDset Is Nothing Then
			mvarRetorno = 1
		Else
			mvarDset.MoveNext()
			' Past the last row the fields keep the values of the row read before, and only
			' Retorno signals the end.
			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				Call sMoveDados()
			End If
		End If

	End Sub

	' Evento Construtor de Classe
	Private Sub Class_Initialize_VB6()
  End Sub

	' Evento Destrutor de Classe
	Private Sub Class_Terminate_VB6()

		' A failing Close is ignored so the reference is still released below.
		On Error Resume Next

		' Fecha o conjunto de Registros
		' caso ele ainda esteja aberto
		If Not mvarDset Is Nothing Then mvarDset.Close()

		' Destroi o conjunto de registros
		mvarDset = Nothing

	End Sub

  sub new()
    MyBase.New()
    Class_Initialize_VB6()
  End sub

  public sub Dispose() implements IDisposable.Dispose
    ' nao alterar este código. Coloque o código para a limpeza no método Dispose(ByVal disposing as Boolean).
    Dispose(True)
    ' Dispose(True) runs the terminate routine. That routine does not look at the disposing flag.
    GC.SuppressFinalize(Me)
  End sub

  Protected overridable sub Dispose(ByVal disposing as Boolean)
    ' Releases only the recordset. The connection received through BD is not closed here and stays
    ' with whoever supplied it.
    Class_Terminate_VB6()
  End sub

End Class
