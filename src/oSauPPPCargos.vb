Option Strict Off
Option Explicit On
Friend Class oSauPPPCargos
	Implements IDisposable
	
	'=========================================================================
	'= INFORMAÇÕES SOBRE ESTE CÓDIGO (NÃO COPIAR ESTE TEXTO COM A CLASSE!!!) =
	'=                                                                       =
	'= 1)  Esta classe manipula os dados da tabela SAU_PERFIL_PROF_CARGOS.   =
	'=                                                                       =
	'= 2)  Para armazenar dados do registro, deve-se popular cada propriedade=
	'=     Depois de popular, deve-se chamar o método Salva.                 =
	'=                                                                       =
	'= 3)  Para ler dados de um registro, deve-se popular as propriedades    =
	'=     que formam a chave, após isto chamar o método BuscaChave.         =
	'=                                                                       =
	'= 4)  Para conhecer os dados armazenados no registro lido, devem-se     =
	'=     ler as propriedades da classe.                                    =
	'=                                                                       =
	'= 5)  Para ler os proximos registros, chamar o método LeProximo.        =
	'=                                                                       =
	'= 6)  Caso algum erro ocorra durante algum método, o numero do erro será=
	'=     armazenado na propriedade Retorno e a descrição do erro na        =
	'=     mensagem. As telas que chamam este módulo devem tratar o erro.    =
	'=                                                                       =
	'= 8)  Ao utilizar esta classe junto com datas, seja na Query, ou popu-  =
	'=     lando as propriedades, deve-se utilizar as funções oLib.CR_Format-=
	'=     Data() para popular as propriedades e oLib.CR_FormatData() para  =
	'=     compor a query.                                                   =
	'=                                                                       =
	'=========================================================================
	
	'---------------------------------------------------------------------
	'--- Declaracoes de dados locais para armazenar valores das
	'--- propriedades
	'---------------------------------------------------------------------
	Private mvarChaveExiste As Boolean ' indica se o registro existe ou não no banco
	Private mvarBuscaChave As Boolean ' indica se o método buscachave foi executado (atenção para não tratar pela
	'--- propriedade chaveexiste, pois a mesma é alterada por outros métodos/propriedades
	Private mvarCn As ADODB.Connection
	Private mvarDset As ADODB.Recordset
	Private mvarRetorno As Short
	Private mvarTotalSet As Boolean 
	Private mvarOrdemSet As Short 
	Private mvarTipoBanco As Short
	Private mvarBDEsquema As String
	
	'--- Variaveis para armazenar os valores das propriedades
	Private mspfCodEmpresa As String
	Private mspfCodPessoa As Integer
	Private mspfNroFilial As Short
	Private msfpDataInicial As Object
	Private msfpDataFinal As Object
	Private msfpDataCargo As Object
	Private msfpCodCargo As String
    Private msfpDenomCargo As String
    Private msfpIdGer As Short


    ''' <summary>
    ''' The string is converted to Short on assignment because Option Strict is Off. 0 leaves
    ''' sfpIdGer out of the INSERT and the UPDATE in Salva. 9 makes MontaSet keep only rows whose
    ''' sfpIdGer is null or neither 1 nor 2. Any other value is written as is.
    ''' </summary>
    Public WriteOnly Property IdGer() As String
        Set(value As String)
            msfpIdGer = value
        End Set
    End Property
	'---------------------------------------------------------------------
	'--- Declaracao das propriedades previstas para esta tabela
	'---------------------------------------------------------------------
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mspfCodEmpresa
		End Get
		Set(ByVal Value As String)
			mspfCodEmpresa = Value
		End Set
	End Property
	
	
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mspfCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mspfCodPessoa = Value
		End Set
	End Property
	
	
	''' <summary>
	''' Unlike Exclui, this removes only the position row and leaves its SAU_PERFIL_PROF_DESCR rows.
	''' </summary>
	Public Sub ExcluiCargo()
		'--- Declaracao de variaveis
		Dim vSQL As String
		
		On Error GoTo TrataErro
		
		vSQL = "DELETE FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_CARGOS"
		vSQL = vSQL & " WHERE "
		' Text values have their single quotes doubled inside the literal. Numbers are joined
		' without quotes, and dates are formatted for TipoBanco.
		vSQL = vSQL & " spfCodEmpresa ='" & Replace(mspfCodEmpresa, "'", "''") & "'"
		vSQL = vSQL & " AND spfCodPessoa = " & mspfCodPessoa
		vSQL = vSQL & " AND spfNroFilial = " & mspfNroFilial
		vSQL = vSQL & " AND sfpDataInicial = " & CR77Lib.oLib.CR_FormatData(msfpDataInicial, mvarTipoBanco)
		vSQL = vSQL & " AND sfpDataCargo = " & CR77Lib.oLib.CR_FormatData(msfpDataCargo, mvarTipoBanco)
        vSQL = vSQL & " AND sfpCodCargo = '" & Replace(msfpCodCargo, "'", "''") & "'"
		mvarCn.Execute(vSQL)
		
		'--- Tratamento do Retorno para a execução dos métodos OK
		mvarRetorno = 0
		Exit Sub
		
TrataErro: 
		CR77Lib.oErr.CR_TrataErros(Err().Number, Err().Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	
	Public Property NroFilial() As Short
		Get
			NroFilial = mspfNroFilial
		End Get
		Set(ByVal Value As Short)
			mspfNroFilial = Value
		End Set
	End Property
	
	
	Public Property DataInicial() As Object
		Get
			DataInicial = msfpDataInicial
		End Get
		Set(v As Object)
			msfpDataInicial = v
		End Set
	End Property
	
	
	Public Property DataFinal() As Object
		Get
			DataFinal = msfpDataFinal
		End Get
		Set(v As Object)
			msfpDataFinal = v
		End Set
	End Property
	
	
	Public Property DataCargo() As Object
		Get
			DataCargo = msfpDataCargo
		End Get
		Set(v As Object)
			msfpDataCargo = v
		End Set
	End Property

	
	Public Property CodCargo() As String
		Get
			CodCargo = msfpCodCargo
		End Get
		Set(ByVal Value As String)
			msfpCodCargo = Value
		End Set
	End Property
	
	
	Public Property DenomCargo() As String
		Get
			DenomCargo = msfpDenomCargo
		End Get
		Set(ByVal Value As String)
			msfpDenomCargo = Value
		End Set
	End Property
	
	'---------------------------------------------------------------------
	'--- Declaracao das propriedades genericas para o funcionamento
	'--- desta classe
	'---------------------------------------------------------------------
	Public Property BD() As ADODB.Connection
		'--- Conexao com o banco de dados
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			' Setting the connection also turns TotalSet on, so TotalSet = False must be set after
			' BD for MontaSet to filter by the full key.
			mvarCn = Value
			mvarTotalSet = True
		End Set
	End Property
	
	
	''' <summary>
	''' Salva can also leave 15 (insert over an existing key) or 45 (update of a missing key).
	''' </summary>
	Public ReadOnly Property Retorno() As Short
		'--- 0 = Execução do método OK
		'--- 1 = Registro não encontrado
		'--- 2 = Erros diversos (consulte mensagem de erro)
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	
	Public WriteOnly Property TotalSet() As Boolean
		'--- Uso : [TRUE/FALSE]
		'--- Determina se a classe ira montar o set
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	
	Public WriteOnly Property TipoBanco() As Short
		'--- Tipos Oracle = [0], SQLServer = [1], Sybase = [2]
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	
	
	Public WriteOnly Property OrdemSet() As Short
		'--- Ordem de montagem do set
		Set(ByVal Value As Short)
			mvarOrdemSet = Value
		End Set
	End Property
	
	
	''' <summary>
	''' An empty schema leaves table names unqualified. For example, "SAUDE" becomes "SAUDE.", which
	''' gives "SAUDE.SAU_PERFIL_PROF_CARGOS".
	''' </summary>
	Public WriteOnly Property BDEsquema() As String
		'--- Esquema do banco. Sempre terminar com um ponto.
		Set(ByVal Value As String)
			mvarBDEsquema = Value
			'--- verifica se a última letra é um [.]
			If mvarBDEsquema <> "" Then
				If Right(mvarBDEsquema, 1) <> "." Then
					mvarBDEsquema = mvarBDEsquema & "."
				End If 
			End If 
		End Set
	End Property
	
	'********************************************************************
	'* ROTINAS PADRÃO DE MANIPULAÇÃO DESTA CLASSE                       *
	'********************************************************************
	Public Sub MontaSet()
		'--- Declaracao de variaveis
		Dim vSQL As String
		
		'--- Valida as propriedades preenchidas
        If (mvarCn Is Nothing) Then
			' These checks run before error trapping is on. They show a message box and stop
			' without running any query.
			VB6.MsgBox6("oSauPPPCargos:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If 
		' -1 is the value the constructor sets, meaning TipoBanco was never given. The
		' CR_FormatData calls need 0, 1 or 2.
		If mvarTipoBanco = - 1 Then
			VB6.MsgBox6("oSauPPPCargos:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If 
		
		On Error GoTo TrataErro
		
		'--- Destroi o dset caso o mesmo já tenha sido criado
		If Not (mvarDset Is Nothing) Then
            ' Only one set is open per instance. A new MontaSet drops the rows of the previous
            ' one.
            mvarDset.Close()
            mvarDset = Nothing
		End If 
		
		'--- Monta o comando SQL
		vSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_CARGOS"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " spfCodEmpresa ='" & Replace(mspfCodEmpresa, "'", "''") & "'"
		vSQL = vSQL & " AND spfCodPessoa = " & mspfCodPessoa
		' With TotalSet on, only company and person filter the set, so every position of the
		' person is listed across all branches and dates.
		If Not (mvarTotalSet) Then 
			vSQL = vSQL & " AND spfNroFilial = " & mspfNroFilial
			vSQL = vSQL & " AND sfpDataInicial = " & CR77Lib.oLib.CR_FormatData(msfpDataInicial, mvarTipoBanco)
			vSQL = vSQL & " AND sfpDataCargo = " & CR77Lib.oLib.CR_FormatData(msfpDataCargo, mvarTipoBanco)
            vSQL = vSQL & " AND sfpCodCargo = '" & Replace(msfpCodCargo, "'", "''") & "'"
        End If

        ' This filter is added in both list and single-key mode, and only for the value 9.
        If msfpIdGer = 9 Then
            vSQL = vSQL & " AND (sfpIdGer Is Null Or (sfpIdGer <> 1 And sfpIdGer <>2))"
        End If
		' 9 lists the newest sfpDataCargo first. Every other value, including the default 0, lists
		' the oldest first.
		If mvarOrdemSet = 9 Then
			vSQL = vSQL & " ORDER BY sfpDataCargo DESC"
		Else
			vSQL = vSQL & " ORDER BY sfpDataCargo ASC"
		End If 

		'--- Cria o objeto Dset com as informações retornadas do banco
		mvarDset = mvarCn.Execute(vSQL)

        '--- Tratamento do Retorno para o Set Montado     
        If mvarDset.EOF Then
            ' When nothing matches, the properties keep whatever values they had before the call.
            mvarRetorno = 1
            Exit Sub
        End If
		
		'--- Tratamento do Retorno para a execução dos métodos OK
		sMoveDados()
		
		Exit Sub
		
TrataErro: 
		CR77Lib.oErr.CR_TrataErros(Err().Number, Err().Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub
	
	
	''' <summary>
	''' This must run before Salva, because it sets the two flags that Salva checks. It does not set
	''' Retorno. If TipoBanco is unset, it returns False and leaves both flags as they were.
	''' </summary>
	Public Function BuscaChave() As Boolean
        '--- Declaracao de variaveis
        Dim vSQL As String
        Dim vSetTeste As ADODB.Recordset

        '--- Valida as propriedades preenchidas
        If mvarTipoBanco = -1 Then
            VB6.MsgBox6("oSauPPPCargos:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo TrataErro

        '--- Monta o comando SQL
        vSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_CARGOS"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " spfCodEmpresa ='" & Replace(mspfCodEmpresa, "'", "''") & "'"
		vSQL = vSQL & " AND spfCodPessoa = " & mspfCodPessoa
		vSQL = vSQL & " AND spfNroFilial = " & mspfNroFilial
		vSQL = vSQL & " AND sfpDataInicial = " & CR77Lib.oLib.CR_FormatData(msfpDataInicial, mvarTipoBanco)
		vSQL = vSQL & " AND sfpDataCargo = " & CR77Lib.oLib.CR_FormatData(msfpDataCargo, mvarTipoBanco)
        vSQL = vSQL & " AND sfpCodCargo = '" & Replace(msfpCodCargo, "'", "''") & "'"
		
		'--- Cria o objeto Dset com as informações retornadas do banco
		vSetTeste = mvarCn.Execute(vSQL)
		
		'--- Tratamento do Retorno para o BuscaChave
		If (vSetTeste.EOF) Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If 
		mvarBuscaChave = True
		
Fim: 
		' vSetTeste is still Nothing when Execute failed.
		If Not (vSetTeste Is Nothing) Then
            vSetTeste.Close()
        End If
        vSetTeste = Nothing
		
		Exit Function
		
TrataErro: 
		CR77Lib.oErr.CR_TrataErros(Err().Number, Err().Description, 0, "Método: BuscaChave")
		' A failed lookup makes Salva refuse to run until BuscaChave succeeds.
		mvarBuscaChave = False
        BuscaChave = False
		Resume Fim
	End Function
	
	
	''' <summary>
	''' pModo 1 inserts. Any other value updates. The choice is checked against the last BuscaChave:
	''' an update with no stored row gives Retorno 45, an insert over an existing row gives Retorno
	''' 15, and neither runs any SQL.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		'--- Armazena os dados no banco [1-Inclusao / 2-Alteracao]
		'--- Declaracao de variaveis
		Dim vSQL As String
		Dim vModoTemp As Short
		
		'--- Valida o busca chave
		If Not (mvarBuscaChave) Then
			VB6.MsgBox6("oSauPPPCargos:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If 

		On Error GoTo TrataErro

		'--- Verifica qual operação será executada [Updade/Insert]
		If Not (mvarChaveExiste) Then
			' This relies on mvarChaveExiste from the last BuscaChave. The flag is not refreshed
			' after a save.
			If pModo = 1 Then
				vModoTemp = 1 ' INCLUSAO
			Else
				mvarRetorno = 45
				Exit Sub
			End If 
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				vModoTemp = 0 ' ALTERACAO
			End If 
		End If

		If vModoTemp = 1 Then 
			vSQL = "INSERT INTO " & mvarBDEsquema & "SAU_PERFIL_PROF_CARGOS("
			vSQL = vSQL & "spfCodEmpresa,"
			vSQL = vSQL & "spfCodPessoa,"
			vSQL = vSQL & "spfNroFilial,"
			vSQL = vSQL & "sfpDataInicial,"
			vSQL = vSQL & "sfpDataFinal,"
			vSQL = vSQL & "sfpDataCargo,"
            vSQL = vSQL & "sfpCodCargo,"
            ' The same IdGer test chooses both the column list and the value list, so the two
            ' always have the same count.
            If msfpIdGer = 0 Then
                vSQL = vSQL & "sfpDenomCargo)"
            Else
                vSQL = vSQL & "sfpDenomCargo, sfpIdGer)"
            End If

			vSQL = vSQL & " VALUES ("
			vSQL = vSQL & "'" & Replace(mspfCodEmpresa, "'", "''") & "',"
			vSQL = vSQL & mspfCodPessoa & ","
			vSQL = vSQL & mspfNroFilial & ","
			
			' A blank date becomes NULL. sMoveDados turns NULL dates into "", so a read row saved
			' back keeps its NULLs.
			If Trim(msfpDataInicial) = "" Then
				vSQL = vSQL & "NULL,"
			Else
				vSQL = vSQL & CR77Lib.oLib.CR_FormatDataEdit(msfpDataInicial, mvarTipoBanco) & ","
			End If 
			
			If Trim(msfpDataFinal) = "" Then
				vSQL = vSQL & "NULL,"
			Else
				vSQL = vSQL & CR77Lib.oLib.CR_FormatDataEdit(msfpDataFinal, mvarTipoBanco) & ","
			End If 
			
			If Trim(msfpDataCargo) = "" Then
				vSQL = vSQL & "NULL,"
			Else
				vSQL = vSQL & CR77Lib.oLib.CR_FormatDataEdit(msfpDataCargo, mvarTipoBanco) & ","
			End If 
			
            vSQL = vSQL & "'" & Replace(msfpCodCargo, "'", "''") & "',"
            If msfpIdGer = 0 Then
                vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msfpDenomCargo) & "')"
            Else
                vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msfpDenomCargo) & "',"
                vSQL = vSQL & msfpIdGer & ")"
            End If
			
			
		Else
			vSQL = "UPDATE " & mvarBDEsquema & "SAU_PERFIL_PROF_CARGOS SET "

			' Any value that is not a date, blank included, clears sfpDataFinal. Only
			' sfpDataFinal, sfpDenomCargo and sfpIdGer are updated; the six key columns are never
			' changed.
			If IsDate6(msfpDataFinal) = False Then
				vSQL = vSQL & "sfpDataFinal = NULL,"
			Else
				vSQL = vSQL & "sfpDataFinal = " & CR77Lib.oLib.CR_FormatDataEdit(msfpDataFinal, mvarTipoBanco) & ","
			End If
            If msfpIdGer = 0 Then
                vSQL = vSQL & "sfpDenomCargo ='" & CR77Lib.oLib.CR_fCheckTexto(msfpDenomCargo) & "'"
            Else
                vSQL = vSQL & "sfpDenomCargo ='" & CR77Lib.oLib.CR_fCheckTexto(msfpDenomCargo) & "',"
                vSQL = vSQL & "sfpIdGer =" & msfpIdGer
            End If

			'--- Determina o registro a ser Alterado
			vSQL = vSQL & " WHERE "
			vSQL = vSQL & " spfCodEmpresa ='" & Replace(mspfCodEmpresa, "'", "''") & "'"
			vSQL = vSQL & " AND spfCodPessoa = " & mspfCodPessoa
			vSQL = vSQL & " AND spfNroFilial = " & mspfNroFilial
			vSQL = vSQL & " AND sfpDataInicial = " & CR77Lib.oLib.CR_FormatData(msfpDataInicial, mvarTipoBanco)
			vSQL = vSQL & " AND sfpDataCargo = " & CR77Lib.oLib.CR_FormatData(msfpDataCargo, mvarTipoBanco)
            vSQL = vSQL & " AND sfpCodCargo = '" & Replace(msfpCodCargo, "'", "''") & "'"

		End If 


		'--- Executa os SQL montados acima
		mvarCn.Execute(vSQL)
		
		'--- Tratamento do Retorno para a execução dos métodos OK
		mvarRetorno = 0
		
		Exit Sub
TrataErro: 
		' A handler result of 4 re-runs the failing statement. The built SQL is added to the
		' message so the failing command can be seen.
		If CR77Lib.oErr.CR_TrataErros(Err().Number, Err().Description, 0, "Método: Salva (SAU_PERFIL_PROF_CARGOS) " & vSQL) = 4 Then
			Resume 
		End If 
		mvarRetorno = 2
		
	End Sub
	
	Private Sub sMoveDados()
		'--- Cria as variaveis das propriedades e passa os valores do recordset
		'--- para as variaveis locais
		On Error GoTo TrataErro
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If 
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If 
		
		If IsDBNull(mvarDset.Fields("spfCodEmpresa").Value) Then
			mspfCodEmpresa = ""
		Else
            mspfCodEmpresa = CType(mvarDset.Fields("spfCodEmpresa").Value, String)
		End If 
		If IsDBNull(mvarDset.Fields("spfCodPessoa").Value) Then
            mspfCodPessoa = 0
        Else
            mspfCodPessoa = CType(mvarDset.Fields("spfCodPessoa").Value, Integer)
        End If
		If IsDBNull(mvarDset.Fields("spfNroFilial").Value) Then
            mspfNroFilial = 0
        Else
            mspfNroFilial = CType(mvarDset.Fields("spfNroFilial").Value, Short)
        End If
		' NULL dates become "" rather than Nothing, so the Trim tests in Salva see them as blank.
		If IsDBNull(mvarDset.Fields("sfpDataInicial").Value) Then
			msfpDataInicial = ""
		Else
			msfpDataInicial = mvarDset.Fields("sfpDataInicial").Value
		End If 
		
		If IsDBNull(mvarDset.Fields("sfpDataFinal").Value) Then
			msfpDataFinal = ""
		Else
			msfpDataFinal = mvarDset.Fields("sfpDataFinal").Value
		End If 
		 
		If IsDBNull(mvarDset.Fields("sfpDataCargo").Value) Then
			msfpDataCargo = ""
		Else
			msfpDataCargo = mvarDset.Fields("sfpDataCargo").Value
		End If 
		
		If IsDBNull(mvarDset.Fields("sfpCodCargo").Value) Then
            msfpCodCargo = ""
        Else
            msfpCodCargo = CType(mvarDset.Fields("sfpCodCargo").Value, String)
        End If
		If IsDBNull(mvarDset.Fields("sfpDenomCargo").Value) Then
            msfpDenomCargo = ""
        Else
            msfpDenomCargo = CType(mvarDset.Fields("sfpDenomCargo").Value, String)
        End If
		'--- Tratamento do Retorno para a execução dos métodos OK
		mvarRetorno = 0
		
		Exit Sub
		
TrataErro: 
		Dim vRetorno As Short
		vRetorno = CR77Lib.oErr.CR_TrataErros(Err().Number, Err().Description, 0, "Método: MoveDados")
		' A handler result of 5 skips the failed field assignment and goes on with the next one.
		' That field keeps its previous value, and Retorno still ends as 0.
		If vRetorno = 5 Then
			Resume Next
		End If 
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' The position row is deleted first, then the SAU_PERFIL_PROF_DESCR rows with the same key.
	''' Both run as separate statements. If the second fails, the first stays done and Retorno is 2.
	''' </summary>
	Public Sub Exclui()
		'--- Declaracao de variaveis
		Dim vSQL As String
		
		On Error GoTo TrataErro
		
		vSQL = "DELETE FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_CARGOS"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " spfCodEmpresa ='" & Replace(mspfCodEmpresa, "'", "''") & "'"
		vSQL = vSQL & " AND spfCodPessoa = " & mspfCodPessoa
		vSQL = vSQL & " AND spfNroFilial = " & mspfNroFilial
		vSQL = vSQL & " AND sfpDataInicial = " & CR77Lib.oLib.CR_FormatData(msfpDataInicial, mvarTipoBanco)
		vSQL = vSQL & " AND sfpDataCargo = " & CR77Lib.oLib.CR_FormatData(msfpDataCargo, mvarTipoBanco)
        vSQL = vSQL & " AND sfpCodCargo = '" & Replace(msfpCodCargo, "'", "''") & "'"
		
		'--- Executa os comando SQL montados acima
		mvarCn.Execute(vSQL)
		
        vSQL = "DELETE FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_DESCR"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " spdCodEmpresa ='" & Replace(mspfCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND spdCodPessoa = " & mspfCodPessoa
        vSQL = vSQL & " AND spdNroFilial = " & mspfNroFilial
        vSQL = vSQL & " AND spdDataInicial = " & CR77Lib.oLib.CR_FormatData(msfpDataInicial, mvarTipoBanco)
        vSQL = vSQL & " AND spdDataCargo = " & CR77Lib.oLib.CR_FormatData(msfpDataCargo, mvarTipoBanco)
        vSQL = vSQL & " AND spdCodCargo = '" & Replace(msfpCodCargo, "'", "''") & "'"

        '--- Executa os comando SQL montados acima
        mvarCn.Execute(vSQL)

        '--- Tratamento do Retorno para a execução dos métodos OK
        mvarRetorno = 0
		
		Exit Sub
		
TrataErro: 
		CR77Lib.oErr.CR_TrataErros(Err().Number, Err().Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	
	''' <summary>
	''' Errors are ignored here. After the last row, EOF stays true, so repeated calls keep giving
	''' Retorno 1.
	''' </summary>
	Public Sub LeProximo()
		'--- Le o proximo registro do set e move os dados para as variaveis
		'--- Chamar este método APENAS APÓS realizar o método MontaSet()
		
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If 
		
		' A closed or missing set gives Retorno 1, and the properties keep the last row read.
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
	''' Only the recordset is closed. The connection given through BD is not closed here, so the
	''' caller keeps ownership of it.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		'--- finalização dos objetos utilizados por este módulo
        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
	End Sub
	
#Region " Designer generated code "

    Public Sub New()
        MyBase.New()

		'--- inicializacao dos objetos utilizados por este módulo
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		mvarTipoBanco = - 1
		mvarBDEsquema = ""
		mspfCodEmpresa = ""
		msfpCodCargo = ""
		msfpDenomCargo = ""

        Class_Initialize_VB6()

    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose

        Dispose(True)
        GC.SuppressFinalize(Me)

    End Sub

    ''' <summary>
    ''' The disposing flag is not used. Both paths close the recordset the same way.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)

        'perform VB6 class termination
        Class_Terminate_VB6()

    End Sub

#End Region
	
End Class
