Option Strict Off
Option Explicit On
''' <summary>
''' Data access for SAU_TPQUESTAO rows keyed by stqTipoQuestao. Set BD and TipoBanco before calling
''' MontaSet, ProximoRegistro or BuscaChave. Read each method's status back through Retorno.
''' </summary>
Friend Class oSauTpQuestao
	Implements IDisposable
	
	
	'Subclasse correspondente a tabela SAU_TPQUESTAO
	
	
	'=========================================================
	'Tabela de variáveis internas
	'=========================================================
	Private mvarChaveExiste As Boolean = False ' Indica se o valor da chave existe no BD
	''' <summary>
	''' Salva refuses to run until BuscaChave has completed. Changing TipoQuestao afterwards does
	''' not clear this flag, so call BuscaChave again for a new key.
	''' </summary>
	Private mvarBuscaChave As Boolean = False ' Indica se a busca por chave foi executada
	Private mvarCn As ADODB.Connection = Nothing ' Conexão com o BD
	Private mvarDset As ADODB.Recordset = Nothing ' Cursor firehose
	Private mvarRetorno As Short ' Endereço de retorno de rotinas Erro de retorno
	Private mvarTotalSet As Boolean ' Indica se o método MontaSet será total ou parcial
	Private mvarOrdemSet As Short ' Ordem de retorno do Set
	
	''' <summary>
	''' -1 means not informed. While it stays -1, MontaSet, ProximoRegistro and BuscaChave stop
	''' before querying.
	''' </summary>
	Private mvarTipoBanco As Short = -1
	
	
	'=========================================================
	'Declaração das propriedades locais
	'=========================================================
	Private mstqTipoQuestao As Short
	Private mstqDenominacao As String = ""
	Private mstqTipoResposta As Short
	Private mstqNroColunas As Short
	
	
	'+-----------------------------------------------------------------------------+
	'| Propriedades Públicas de Preenchimento Obrigatório                          |
	'+-----------------------------------------------------------------------------+
	
	' Propriedade      : TipoQuestao
	' Tipo             : Inteiro de 2 bytes
	' Descrição        : Tipo de questão
	' Restrições       : Nenhuma
	Public Property TipoQuestao() As Short
		Get
			TipoQuestao = mstqTipoQuestao
		End Get
		Set(ByVal Value As Short)
			mstqTipoQuestao = Value
		End Set
	End Property
	
	' Propriedade      : Denominacao
	' Tipo             : Caracter de 60 bytes
	' Descrição        : Cabeçalho da questão
	' Restrições       : Nenhuma
	Public Property Denominacao() As String
		Get
			Denominacao = mstqDenominacao
		End Get
		Set(ByVal Value As String)
			mstqDenominacao = Value
		End Set
	End Property
	
	' Propriedade      : TipoResposta
	' Tipo             : Inteiro de 2 bytes
	' Descrição        : Campo indicador do tipo de resposta da questão
	' Restrições       : "0" : Normal
	'                    "1" : Uma resposta por linha de total
	Public Property TipoResposta() As Short
		Get
			TipoResposta = mstqTipoResposta
		End Get
		Set(ByVal Value As Short)
			mstqTipoResposta = Value
		End Set
	End Property
	
	' Propriedade      : NroColunas
	' Tipo             : Inteiro de 2 bytes
	' Descrição        : Número de colunas que possui a questão
	' Restrições       : Nenhuma
	Public Property NroColunas() As Short
		Get
			NroColunas = mstqNroColunas
		End Get
		Set(ByVal Value As Short)
			mstqNroColunas = Value
		End Set
	End Property
	
	
	'+-----------------------------------------------------------------------------+
	'| Propriedade de Conexão com o BD                                             |
	'+-----------------------------------------------------------------------------+
	
	' Propriedade      : BD
	' Tipo             : Tabela de variáveis
	' Descrição        : Informa a conexão com o banco de dados a ser utilizada
	'                    pelo objeto
	' Observações      : Propriedade na qual o usuário informa o banco de
	'                    dados a ser utilizada pelo objeto
	' Uso correto      : set objeto.BD = <conexão>
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal vNewValue As ADODB.Connection)
			mvarCn = vNewValue
			' Assigning the connection turns TotalSet back on. Set TotalSet = False after BD, not
			' before, or MontaSet loads the whole table.
			mvarTotalSet = True
		End Set
	End Property
	
	
	'+-----------------------------------------------------------------------------+
	'| Propriedades de Somente Leitura                                             |
	'+-----------------------------------------------------------------------------+
	
	' Propriedade      : Retorno
	' Tipo             : Inteiro
	' Descrição        : Código de erro / advertência gerada pelo objeto
	' Restrições       : Não definido
	' Precauções       : Caso o objeto retorne o Status de "OK" (0), as
	'                    propriedades do objeto estão válidas.
	'                    Caso o objeto retorne um Status maior que "0",
	'                    o determinado método houve erro.
	'                    Caso o objeto retorne um Status menor que "0",
	'                    o determinado método houve advertência.
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
		
	End Property
	
	
	' Propriedade      : TotalSet
	' Tipo             : Valor lógico (Boolean)
	' Descrição        : Informa se a construção de uma determinada propriedade
	'                    SET será total ou parcial
	'                    TRUE - SET total
	'                    FALSE - SET parcial (apenas o campo chave)
	' Restrições       : Propriedade somente de gravação
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal vNewValue As Boolean)
			mvarTotalSet = vNewValue
		End Set
	End Property
	
	
	' Propriedade      : TipoBanco
	' Tipo             : Valor numérico (Short)
	' Descrição        : Informa o tipo do banco de dados utilizado
	' Restrições       : Propriedade somente de gravação
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal vNewValue As Short)
			mvarTipoBanco = vNewValue
		End Set
	End Property
	
	
	' Propriedade      : OrdemSet
	' Tipo             : Valor numérico (Short)
	' Descrição        : Informa o tipo de ordenação do retorno do Set
	' Restrições       : Nenhuma
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal vNewValue As Short)
			mvarOrdemSet = vNewValue
		End Set
	End Property
	
	
	' Método       : MontaSet
	' Tipo         : Subrotina
	' Formato      : <objeto>.MontaSet
	' Descrição    : Esta rotina traz para o objeto um conjunto de valores,
	'                sobre a forma de cursor firehose, ordenados por stqTipoQuestao
	' Retornos     : Código de erro / advertência gerada pelo método:
	'                0         Método executado sem erro ou advertência
	'                1         Não existe registro para satisfazer os dados informados
	'                2         Método abortado devido a um erro fatal
	'                Ver descrição >> Retorno
	' Precauções   : Caso o método retorne Ok, dados retornados pelo cursor,
	'                serão carregados para as suas respectivas propriedades,
	'                através da subrotina sMoveDados()
	Public Sub MontaSet()
		Dim Sql As String
		
		Insert_Sql:
		sql = ""
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oSauTpQuestao:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oSauTpQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		' The handler is armed only after the checks above, so those two failures show a message
		' box instead of going through CR_TrataErros.
		On Error GoTo Err_Renamed
		
		
		' A cursor from an earlier MontaSet is closed before it is replaced, so LeProximo always
		' walks the newest result.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		Sql = "SELECT * FROM SAU_TPQUESTAO"
		' A partial set returns only the row whose key equals TipoQuestao. A total set returns
		' every row in key order, to be walked with LeProximo.
		If Not mvarTotalSet Then
			Sql = Sql & " WHERE "
			Sql = Sql & " stqTipoQuestao = " & CStr(mstqTipoQuestao)
		Else
			Sql = Sql & " ORDER BY stqTipoQuestao"
		End If
		mvarDset = mvarCn.Execute(Sql, , 0)
		
		' On an empty result the properties keep the values they had before the call.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		
		Exit Sub
		
		Err_Renamed: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		
	End Sub
	
	' Método       : AtualizaNroColunas
	' Tipo         : Subrotina
	' Formato      : <objeto>.AtualizaNroColunas(<pTipo>, <pNroColunas>)
	' Descrição    : Esta rotina atualiza o número de colunas
	' Parâmetros   : Tipo da Questão
	'                Numero de colunas
	Public Sub AtualizaNroColunas(ByVal pTipo As Short, ByVal pNroColunas As Short)
		
		Dim Sql As String
		
		Insert_Sql:
		sql = ""
		On Error GoTo Err_Renamed
		
		
		' Writes only stqNroColunas for pTipo. NroColunas in memory and Retorno are left
		' unchanged, and an unknown pTipo updates no row without raising an error.
		Sql = "UPDATE SAU_TPQUESTAO "
		
		Sql = Sql & " SET stqNroColunas = " & CStr(pNroColunas)
		
		Sql = Sql & " WHERE "
		Sql = Sql & " stqTipoQuestao = " & CStr(pTipo)
		
		Call mvarCn.Execute(Sql, , -1)
		
		Exit Sub
		
		Err_Renamed: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: AtualizaNroColunas")
		
	End Sub
	
	
	' Método       : ProximoRegistro
	' Tipo         : Função
	' Formato      : <retorno> = <objeto>.ProximoRegistro()
	' Descrição    : Retorna o último código existente acrescido de 1
	' Parâmetros   : Nenhum
	' Retorno      : Inteiro, indicando o próximo número a ser inserido
	'                na tabela SAU_TPQUESTAO. Será retornado -1 caso ocorra
	'                um erro no método
	Public Function ProximoRegistro() As Short
		Dim rs As ADODB.Recordset
		Dim Sql As String
		
		Insert_Sql:
		sql = ""
		' While TipoBanco is -1 the function returns 0, not -1, and sends no query.
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oSauTpQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: ProximoRegistro")
			Exit Function
		End If
		
		On Error GoTo Err_Renamed
		
		' Max over an empty table yields NULL, which gives 1, and an empty result is treated the
		' same way. Example: keys 1, 2 and 7 give 8; gaps are not reused.
		Sql = "SELECT Max(stqTipoQuestao) as M "
		Sql = Sql & " FROM SAU_TPQUESTAO"
		
		' The connection is not checked here. With BD unset the call fails into the handler and
		' the result is -1.
		rs = mvarCn.Execute(Sql, , 0)
		
		If rs.EOF Then
			ProximoRegistro = 1
		Else
			If IsDbNull(rs.Fields("M").Value) Then
				ProximoRegistro = 1
			Else
				' A maximum of 32767 cannot be followed within Short. The overflow goes to the
				' handler and the result is -1.
				ProximoRegistro = rs.Fields("M").Value + 1
			End If
		End If
		
		GoTo Saida
		
		Err_Renamed: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ProximoRegistro")
		
		ProximoRegistro = -1
		
		' Resume clears the pending error and joins the normal exit, so the recordset is closed on
		' both paths.
		Resume Saida
		Saida: 
		If Not rs Is Nothing Then rs.Close()
		rs = Nothing
	End Function
	
	' Método       : BuscaChave
	' Tipo         : Função
	' Formato      : <retorno> = <objeto>.BuscaChave()
	' Descrição    : Esta rotina verifica se existe uma código já cadastrado
	' Parâmetros   : Nenhum
	' Retorno      : Valor lógico
	' Retornos     : Erro    -  Ver descrição >> método Salva()
	' Observações  : Essa função não é omissível sobre hipótese alguma,
	'                pois trata-se da chave do arquivo
	Public Function BuscaChave() As Boolean
		Dim rs As ADODB.Recordset
		Dim Sql As String
		
		Insert_Sql:
		sql = ""
		' While TipoBanco is -1 the function returns False and leaves both flags as they were.
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oSauTpQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		
		On Error GoTo Err_Renamed
		
		
		Sql = "SELECT * FROM SAU_TPQUESTAO"
		Sql = Sql & " WHERE "
		Sql = Sql & " stqTipoQuestao = " & CStr(mstqTipoQuestao)
		
		rs = mvarCn.Execute(Sql, , 0)
		
		If rs.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		
		' Only a query that completed marks the search as done. The handler below clears the mark,
		' so Salva will then refuse.
		mvarBuscaChave = True
		
		GoTo Saida
		
		Err_Renamed: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		
		Resume Saida
		Saida: 
		If Not rs Is Nothing Then rs.Close()
		rs = Nothing
	End Function
	
	' Método       : Salva
	' Tipo         : Subrotina
	' Formato      : <objeto>.Salva (<pModo>)
	' Descrição    : Esta rotina efetua a inserção / atualização de um
	'                registro
	' Parâmetros   : pModo (letra minúscula) - Inteiro
	'                Modo de acesso à gravação dos dados
	'                Podendo ser:
	'                1         Inclusão   - Krito 15 - "Tipo de questão já cadastrado"
	'                                       Caso já exista
	'                Outro     Alteração  - Krito 45 - "Registro não cadastrado"
	'                                       Caso não exista
	' Retornos     : Código de erro / advertência gerada pelo método
	'                0         Método executado sem erro ou advertência
	'                2         Método abortado devido a um erro fatal
	'                Ver descrição >> Retorno
	' Precauções   : Método BuscaChave() deve ser executado antes
	Public Sub Salva(ByVal pModo As Short)
		
		Dim Sql As String
		Dim vIncluir As Short
		
		Insert_Sql:
		sql = ""
		' The choice below uses the result of the last BuscaChave, not the current table. Salva
		' does not update mvarChaveExiste, so a second Salva(1) on the same object sends another
		' INSERT.
		If Not mvarBuscaChave Then
			VBLibrary.VB6Methods.MsgBox6("oSauTpQuestao:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo Err_Renamed
		
		
		' pModo 1 inserts only a new key and gives 15 if the key exists. Any other value updates
		' only an existing key and gives 45 if it is missing. On 15 or 45 no SQL is sent.
		If Not mvarChaveExiste Then
			If pModo = 1 Then
				vIncluir = 1
			Else
				' Registro não cadastrado
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				'Registro já cadastrado"
				mvarRetorno = 15
				Exit Sub
			Else
				vIncluir = 0
			End If
		End If
		
		If vIncluir = 1 Then
			Sql = "INSERT INTO SAU_TPQUESTAO("
			Sql = Sql & "stqTipoQuestao,"
			Sql = Sql & "stqDenominacao,"
			Sql = Sql & "stqTipoResposta,"
			Sql = Sql & "stqNroColunas)"
			Sql = Sql & " VALUES ("
			
			Sql = Sql & CStr(mstqTipoQuestao) & ","
			' Text goes through CR_fCheckTexto and between single quotes. Numbers are written with
			' CStr, unquoted.
			Sql = Sql & "'" & CR77Lib.oLib.CR_fCheckTexto(mstqDenominacao) & "',"
			Sql = Sql & CStr(mstqTipoResposta) & ","
			Sql = Sql & CStr(mstqNroColunas) & ")"
		Else
			' The key is not in the SET list; it only selects the row, so an update cannot move a
			' record to another TipoQuestao.
			Sql = "UPDATE SAU_TPQUESTAO SET "
			
			Sql = Sql & "stqDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(mstqDenominacao) & "',"
			Sql = Sql & "stqTipoResposta = " & CStr(mstqTipoResposta) & ","
			Sql = Sql & "stqNroColunas = " & CStr(mstqNroColunas)
			
			Sql = Sql & " WHERE "
			Sql = Sql & " stqTipoQuestao = " & CStr(mstqTipoQuestao)
		End If
		
		mvarCn.Execute(Sql, , -1)
		
		mvarRetorno = 0
		
		Exit Sub
		
		Err_Renamed: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
	End Sub
	
	
	' Método       : sMoveDados
	' Tipo         : Subrotina
	' Formato      : sMoveDados
	' Descrição    : Esta rotina carrega as propriedades da classe
	'                através dos valores obtidos no cursor
	'                mvarDset, trazido pelo método MontaSet()
	' Retornos     : Retorno -  Ver descrição >> Retorno
	' Precauções   : Caso ocorra erro, então nenhum valor previamente carregado
	'                pelo método,será exibido
	Private Sub sMoveDados()
		
		On Error GoTo Err_Renamed
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		Else
			If mvarDset.EOF Then
				mvarRetorno = 1
				Exit Sub
			End If
		End If
		
		' Each column is read on its own: NULL numbers become 0 and NULL text becomes "". If a
		' read fails midway, the columns read before it already hold the new row's values and
		' Retorno is 2.
		If IsDbNull(mvarDset.Fields("stqTipoQuestao").Value) Then
			mstqTipoQuestao = 0
		Else
			mstqTipoQuestao = mvarDset.Fields("stqTipoQuestao").Value
		End If
		If IsDbNull(mvarDset.Fields("stqDenominacao").Value) Then
			mstqDenominacao = ""
		Else
			mstqDenominacao = mvarDset.Fields("stqDenominacao").Value
		End If
		If IsDbNull(mvarDset.Fields("stqTipoResposta").Value) Then
			mstqTipoResposta = 0
		Else
			mstqTipoResposta = mvarDset.Fields("stqTipoResposta").Value
		End If
		If IsDbNull(mvarDset.Fields("stqNroColunas").Value) Then
			mstqNroColunas = 0
		Else
			mstqNroColunas = mvarDset.Fields("stqNroColunas").Value
		End If
		
		mvarRetorno = 0
		
		Exit Sub
		
		Err_Renamed: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	
	' Método       : Exclui
	' Tipo         : Subrotina
	' Formato      : <objeto>.Exclui
	' Descrição    : Efetua a exclusão do registro na instância atual
	' Parâmetros   : Nenhum
	' Retornos     : Código de erro / advertência gerada pelo método:
	'                0         Método executado sem erro ou advertência
	'                2         Método abortado devido a um erro fatal
	'                Ver descrição >> Retorno
	Public Sub Exclui()
		
		Dim Sql As String
		
		Insert_Sql:
		sql = ""
		On Error GoTo Err_Renamed
		
		' Deletes by key without checking existence, so a missing row still gives Retorno 0. Only
		' SAU_TPQUESTAO is touched; the column titles of the type are removed by
		' oSauTitColuna.Exclui with a mode other than 1.
		Sql = "DELETE FROM SAU_TPQUESTAO"
		Sql = Sql & " WHERE "
		Sql = Sql & " stqTipoQuestao = " & CStr(mstqTipoQuestao)
		
		mvarCn.Execute(Sql, , -1)
		
		mvarRetorno = 0
		
		Exit Sub
		
		Err_Renamed: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	
	' Método       : LeProximo
	' Tipo         : Subrotina
	' Formato      : <objeto>.LeProximo
	' Descrição    : Lê o próximo registro do cursor aberto pela rotina
	'                MontaSet
	' Parâmetros   : Nenhum
	' Retornos     : Retorno -  Ver descrição >> Retorno
	' Precauções   : Caso ocorra erro, então nenhum valor previamente
	'                carregado pelo método, será exibido
	Public Sub LeProximo()
		' Errors raised here are not reported. sMoveDados has its own handler, so a failed load
		' still ends in Retorno 2.
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
		Else
			mvarDset.MoveNext()
			' Retorno 1 marks the end of the cursor; the properties keep the last row read.
			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				Call sMoveDados()
			End If
		End If
	End Sub
	
	
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		' Only the cursor is closed. The connection given through BD belongs to the caller and
		' stays open.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	
	
	' <---------------------------------------------------------------------->
	' <> Método: Destrutor
	' <---------------------------------------------------------------------->
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		' A second call finds mvarDset Nothing and closes nothing more.
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	' <---------------------------------------------------------------------->
	' <> Método: Dispose
	' <---------------------------------------------------------------------->
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		' The same cleanup runs whatever disposing is. The class has no Finalize, so this runs
		' only through Dispose().
		Class_Terminate_VB6()
	End Sub
End Class
