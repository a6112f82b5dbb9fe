Option Strict Off
Option Explicit On
Imports CR77Lib.oErr
Imports CR77Lib.oLib
Imports VBLibrary.VB6Methods
''' <summary>
''' Holds EQUIPAMENTO_PESSOA rows, keyed by person, equipment code and delivery date. Retorno gives
''' 0 done, 1 no row or end of set, 2 error, and 15 or 45 from Salva.
''' </summary>
Friend Class oEqpPessoa
  Implements IDisposable

	'-> Estrutura da Tabela:
	Dim mvarCn As ADODB.Connection = Nothing ' Variável que armazena a conexão recebida da classe de controle
	Dim mvarDset As ADODB.Recordset = Nothing ' Conjunto de Registros que armazena os dados do BD
	Dim mvarRetorno As Short ' Variável que define o tipo de retorno da classe para o controle

	' Propriedades a Armazenar
	Dim meqpCodPessoa As Integer
	Dim meqpCodEquipamento As String = ""
	''' <summary>
	''' Object rather than Date, so it can hold text set by the caller or DBNull read from a NULL
	''' column.
	''' </summary>
	Dim meqpDataEntrega As Object
	Dim meqpRecibo As String = ""
	Dim meqpQuantidade As Single
	Dim meqpReserva As String = ""
	Dim mvarTipoBanco As Short

  '-> PROPRIEDADES DA CLASSE

	'-> FIM DAS PROPRIEDADES DA CLASSE

	Public Property CodPessoa As Integer
		Get
			CodPessoa = meqpCodPessoa
		End Get
		Set(value As Integer)
			meqpCodPessoa = value
		End Set
	End Property

	Public Property CodEquipamento As String
		Get
			CodEquipamento = meqpCodEquipamento
		End Get
		Set(value As String)
			meqpCodEquipamento = value
		End Set
	End Property

	Public Property DataEntrega As Object
		Get
			DataEntrega = meqpDataEntrega
		End Get
		Set(value As Object)
			meqpDataEntrega = value
		End Set
	End Property

	Public Property Recibo As String
		Get
			Recibo = meqpRecibo
		End Get
		Set(value As String)
			meqpRecibo = value
		End Set
	End Property

	Public Property Quantidade As Single
		Get
			Quantidade = meqpQuantidade
		End Get
		Set(value As Single)
			meqpQuantidade = value
		End Set
	End Property

	Public Property Reserva As String
		Get
			Reserva = meqpReserva
		End Get
		Set(value As String)
			meqpReserva = value
		End Set
	End Property

	' Propriedade de Conexão do BD**************************************************
	Public Property BD As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(value As ADODB.Connection)
			mvarCn = value
		End Set
	End Property

	' Propriedade que retorna o Valor da Retorno ao Controle***************************
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property

	' Tipo do Banco de Dados para o Foramto da Data************************************
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			' Passed to CR_FormatData and CR_FormatDataEdit whenever DataEntrega is written into
			' SQL, so it must be set before Salva or Exclui.
			mvarTipoBanco = Value
		End Set
	End Property

	' Duplica as aspas simples de um texto usado em comando SQL
	Private Function fSQLTexto(ByVal pTexto As String) As String
		fSQLTexto = Replace(pTexto, "'", "''")
	End Function

	''' <summary>
	''' Loads every row for CodPessoa, latest delivery first and then by equipment code ascending
	''' within a date, and copies the first row into the properties.
	''' </summary>
	Public Sub MontaSet()
		Dim vSQL As String = "" ' Sql Statement
    Dim vObjeto As Object ' COMMAND

		If mvarCn Is Nothing Then
			MsgBox6("oEqpPessoa:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo Trata_Erro

		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If

		vSQL = "SELECT * FROM EQUIPAMENTO_PESSOA"

		vSQL = vSQL & " WHERE eqpCodPessoa = " & meqpCodPessoa

		vSQL = vSQL & " ORDER BY eqpDataEntrega DESC, eqpCodEquipamento  ASC"

		mvarDset = mvarCn.Execute(vSQL, vObjeto, 0)

		' Se o conjunto estiver vazio, retorna ao controle o aviso de não encontrado
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		Else
			Call sMoveDados()
			Exit Sub
		End If

Trata_Erro:
		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub

	' pModo Define se o Comando sera um insert ou um Update
	Public Sub Salva(pModo As Short)
		' Only pModo 1 inserts, and any other value updates an existing row. If pModo 1 finds the
		' row, Salva returns 15. If another mode finds none, it returns 45.
		Dim vSQL As String = "" ' Sql Statement
    Dim vObjeto As Object ' COMMAND

		' Variáveis que armazenam o conjunto para testes, e o tipo do comando
		Dim Rst As ADODB.Recordset
		Dim vTamanho As Short

		On Error GoTo Trata_Erro

		vSQL = "SELECT * FROM EQUIPAMENTO_PESSOA"

		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " eqpCodPessoa = " & meqpCodPessoa
		vSQL = vSQL & " AND eqpCodEquipamento ='" & fSQLTexto(meqpCodEquipamento) & "'"
    vSQL = vSQL & " AND eqpDataEntrega = " & CR_FormatData(CStr(meqpDataEntrega), mvarTipoBanco)

		' Verifica se o registro ja foi incluido
		Rst = mvarCn.Execute(vSQL, vObjeto, 0)

		If Rst.EOF Then
			' Registro nao encontrado
			If pModo = 1 Then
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

Grava:
		If vTamanho = 1 Then
			vSQL = "INSERT INTO EQUIPAMENTO_PESSOA("
			vSQL = vSQL & " eqpCodPessoa,"
			vSQL = vSQL & " eqpCodEquipamento,"
			vSQL = vSQL & " eqpDataEntrega,"
			vSQL = vSQL & " eqpRecibo,"
			vSQL = vSQL & " eqpQuantidade,"
			vSQL = vSQL & "eqpReserva)"
			vSQL = vSQL & " VALUES ("
			vSQL = vSQL & meqpCodPessoa & ","
			vSQL = vSQL & "'" & fSQLTexto(meqpCodEquipamento) & "',"
      ' A blank DataEntrega is written as NULL instead of a formatted date.
      If Trim(meqpDataEntrega) = "" Then
        vSQL = vSQL & "NULL,"
      Else
        vSQL = vSQL & CR_FormatDataEdit(CStr(meqpDataEntrega), mvarTipoBanco, "") & ","
      End If
      vSQL = vSQL & "'" & CR_fCheckTexto(meqpRecibo) & "',"
			vSQL = vSQL & CR_DesformatVlr(CStr(meqpQuantidade)) & ","
      vSQL = vSQL & "'" & CR_fCheckTexto(meqpReserva) & "')"
		Else
			' Only Recibo, Quantidade and Reserva change. The three key columns locate the row and
			' stay as they are.
			vSQL = "UPDATE EQUIPAMENTO_PESSOA SET "
      vSQL = vSQL & "eqpRecibo ='" & CR_fCheckTexto(meqpRecibo) & "',"
			vSQL = vSQL & "eqpQuantidade = " & CR_DesformatVlr(CStr(meqpQuantidade)) & ","
      vSQL = vSQL & "eqpReserva ='" & CR_fCheckTexto(meqpReserva) & "'"

			vSQL = vSQL & " WHERE "

			vSQL = vSQL & " eqpCodPessoa = " & meqpCodPessoa
			vSQL = vSQL & " AND eqpCodEquipamento ='" & fSQLTexto(meqpCodEquipamento) & "'"
      vSQL = vSQL & " AND eqpDataEntrega = " & CR_FormatData(CStr(meqpDataEntrega), mvarTipoBanco)
		End If

		' Executa o comando
		mvarCn.Execute(vSQL, vObjeto, -1)

		mvarRetorno = 0

Sair:
		If Not Rst Is Nothing Then Rst.Close()
		Rst = Nothing

		Exit Sub

Trata_Erro:
		' When CR_TrataErros returns 4, execution resumes at Grava and runs the write with
		' whatever vTamanho holds at that moment.
		If CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = 4 Then
			Resume Grava
		Else
			mvarRetorno = 2
			Resume Sair
		End If

	End Sub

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

    ' A NULL in eqpCodPessoa, eqpCodEquipamento, eqpRecibo or eqpReserva cannot be converted to
    ' its field. It ends in Trata_Erro with Retorno 2, and the fields already read stay changed.
    ' eqpDataEntrega goes into an Object and arrives as DBNull.
    meqpCodPessoa = mvarDset.Fields("eqpCodPessoa").Value
    meqpCodEquipamento = mvarDset.Fields("eqpCodEquipamento").Value
    meqpDataEntrega = mvarDset.Fields("eqpDataEntrega").Value
    meqpRecibo = mvarDset.Fields("eqpRecibo").Value
    meqpQuantidade = CR_fFormataValor(mvarDset.Fields("eqpQuantidade").Value)
    meqpReserva = mvarDset.Fields("eqpReserva").Value

		mvarRetorno = 0
		Exit Sub

Trata_Erro:
		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2

	End Sub

	' Rotina de Exclusa
	Public Sub Exclui()
		Dim vSQL As String = "" 'variável para armazenar SQL Statement
    Dim vObjeto As Object ' COMMAND

		On Error GoTo Trata_Erro

		' Removes only the row matching all three key fields. A key that matches nothing still
		' returns 0.
		vSQL = "DELETE FROM EQUIPAMENTO_PESSOA"
		vSQL = vSQL & " WHERE eqpCodPessoa = " & meqpCodPessoa
		vSQL = vSQL & " AND eqpCodEquipamento='" & fSQLTexto(meqpCodEquipamento) & "'"
    vSQL = vSQL & " AND eqpDataEntrega=" & CR_FormatData(CStr(meqpDataEntrega), mvarTipoBanco)
		' Executa o comando
		mvarCn.Execute(vSQL, vObjeto, -1)

		mvarRetorno = 0
		Exit Sub

Trata_Erro:
		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2

	End Sub

	' Lê o proximo registro do Conjunto de Dados
	Public Sub LeProximo()

		' Errors are skipped here instead of reported, so Retorno comes only from the branches
		' below or from sMoveDados.
		On Error Resume Next

		If mvarDset Is Nothing Then
			mvarRetorno = 1
		Else
			mvarDset.MoveNext()
			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				Call sMoveDados()
			End If
		End If

	End Sub

  private sub Class_Initialize_VB6()
  End Sub

  ' Evento Destrutor de Classe******************************************
  private sub Class_Terminate_VB6()

    ' Fecha o conjunto de Registros
    ' caso ele ainda esteja aberto
    If Not mvarDset Is Nothing Then mvarDset.Close()

    ' Destroi o conjunto de registros
    mvarDset = Nothing

  End sub

  sub new()
    MyBase.New()
    Class_Initialize_VB6()
  End sub

  public sub Dispose() implements IDisposable.Dispose
    ' nao alterar este código. Coloque o código para a limpeza no método Dispose(ByVal disposing as Boolean).
    Dispose(True)
    GC.SuppressFinalize(Me)
  End sub

  Protected overridable sub Dispose(ByVal disposing as Boolean)
    Class_Terminate_VB6()
  End sub

End Class
