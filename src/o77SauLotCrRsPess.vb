' Maps one row of SAU_LOT_CARGO_RISCO_PESS, keyed by slrCodEmpresa, slrNroFilial, slrCodLotacao,
' slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro and slrCodPessoa, to private fields,
' and reads, inserts, updates and deletes it over an ADODB connection. Callers set BDConexao and
' BDClasse and fill the key properties. They then call MontaSet and LeProximo to walk matching
' rows, which sMoveDados copies into the fields one at a time, or BuscaChave and then Salva to
' write, or Exclui to delete. Except in fBuscaRscFisico, statements mark text values with $[...],
' numbers with % and dates with @, and only the CR_SQLGerado text from oSQL.CR_Traduz is executed.
' The Subs report their outcome through Retorno: 0 for success, 1 for no row or end of set, and 2
' for an error.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
''' <summary>
''' Implements IDisposable so that Dispose closes the recordset left open by MontaSet.
''' </summary>
Friend Class o77SauLotCrRsPess
	Implements IDisposable
	
	' PROPRIEDADES PRIVADAS DESTA CLASSE:
	
	Private Const ctObj As String = "o77SauLotCrRsPess"
	''' <summary>
	''' Result of the last BuscaChave that completed its query; Salva uses it to choose between
	''' INSERT and UPDATE.
	''' </summary>
	Private mChaveExiste As Boolean
	''' <summary>
	''' True only after BuscaChave has queried without error, and Salva refuses to run while it is
	''' False. Salva does not clear it, and neither does changing a key property, so BuscaChave must
	''' run again whenever the key changes.
	''' </summary>
	Private mBuscaChave As Boolean
	''' <summary>
	''' Connection received through BDConexao. Only MontaSet and BuscaChave check it for Nothing
	''' before use.
	''' </summary>
	Private mCnx As ADODB.Connection 
	''' <summary>
	''' Recordset opened by MontaSet and advanced by LeProximo; sMoveDados reads its current row.
	''' </summary>
	Private mDSet As ADODB.Recordset 
	''' <summary>
	''' Status read through Retorno: 0 for success, 1 for no row or end of set, 2 for an error
	''' already passed to oErr.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' False makes MontaSet filter on slrCodPessoa; True lists every person for the remaining key,
	''' ordered by mteNomeExtenso. Assigning BDConexao sets it to True.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Set to -1 by New. MontaSet, BuscaChave and fBuscaRscFisico stop at once while it is still
	''' -1, so BDClasse must be assigned first.
	''' </summary>
	Private mTipoBanco As Short
	
	' GUARDAM O VALOR DAS COLUNAS DA TABELA
	Private mslrCodEmpresa As String
	Private mslrNroFilial As Short
	Private mslrCodLotacao As String
	Private mslrCodCargo As String
	Private mslrCodGrupoRisco As Short
	Private mslrCodRisco As Short
	''' <summary>
	''' Object rather than Date so it can hold a column value or "" for a null column. It is part of
	''' every key filter, where it is concatenated after the @ marker.
	''' </summary>
	Private mslrDataRegistro As Object
	Private mslrCodPessoa As Integer
	Private mslrGerTipoExposicao As Short
	Private mslrGerRiscoEliminado As Short
	''' <summary>
	''' Holds "" when the column is null. Salva writes NULL for it when it is blank (insert) or
	''' fails IsDate6 (update).
	''' </summary>
	Private mslrGerDataEliminacaoRisco As Object
	Private mslrGerProtecaoEpiEpc As Short
	Private mslrGerIntensConcentracao As String
	Private mslrGerTecnicaUtilizada As String
	Private mslrGerDescricaoRisco As String
	Private mslrGerDescricaoRisco1 As String
	Private mslrGerDescricaoRisco2 As String
	Private mslrGerDescricaoRisco3 As String
	Private mslrGerDescricaoRisco4 As String
	Private mslrGerDescricaoRisco5 As String
	Private mslrGerCausa As String
	Private mslrGerCausa1 As String
	Private mslrGerCausa2 As String
	Private mslrGerCausa3 As String
	Private mslrGerCausa4 As String
	Private mslrGerCausa5 As String
	Private mslrGerObservacao As String
	Private mslrGerObservacao1 As String
	Private mslrGerObservacao2 As String
	Private mslrGerObservacao3 As String
	Private mslrGerObservacao4 As String
	Private mslrGerObservacao5 As String
	Private mslrGerEpiNaoUsado As Short
	Private mslrInsalubridade As Short
	Private mslrPericulosidade As Short
	Private mslrAposEspecial As Short
	
	''' <summary>
	''' Filled only by sMoveDados from srsDenominacao in the SAU_CAD_RISCO row that MontaSet joins.
	''' No property setter writes it.
	''' </summary>
	Private mslrDenomRisco As String 
	
	' -----------------------------------------
	' PROPRIEDADES PÚBLICAS DESTA CLASSE:
	' -----------------------------------------
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mslrCodEmpresa
		End Get
		Set(Value As String)
			mslrCodEmpresa = Value
		End Set
	End Property
	
	Public Property NroFilial() As Short
		Get
			NroFilial = mslrNroFilial
		End Get
		Set(Value As Short)
			mslrNroFilial = Value
		End Set
	End Property
	
	Public Property CodLotacao() As String
		Get
			CodLotacao = mslrCodLotacao
		End Get
		Set(Value As String)
			mslrCodLotacao = Value
		End Set
	End Property
	
	Public Property CodCargo() As String
		Get
			CodCargo = mslrCodCargo
		End Get
		Set(Value As String)
			mslrCodCargo = Value
		End Set
	End Property
	
	Public Property CodGrupoRisco() As Short
		Get
			CodGrupoRisco = mslrCodGrupoRisco
		End Get
		Set(Value As Short)
			mslrCodGrupoRisco = Value
		End Set
	End Property
	
	Public Property CodRisco() As Short
		Get
			CodRisco = mslrCodRisco
		End Get
		Set(Value As Short)
			mslrCodRisco = Value
		End Set
	End Property
	
	''' <summary>
	''' Exposed as Object so that callers can pass "" or leave Nothing for a missing date; the
	''' INSERT path turns both into NULL.
	''' </summary>
	Public Property DataRegistro() As Object
		Get
			DataRegistro = mslrDataRegistro
		End Get
		Set(Value As Object)
			mslrDataRegistro = Value
		End Set
	End Property
	
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mslrCodPessoa
		End Get
		Set(Value As Integer)
			mslrCodPessoa = Value
		End Set
	End Property
	
	Public Property GerTipoExposicao() As Short
		Get
			GerTipoExposicao = mslrGerTipoExposicao
		End Get
		Set(Value As Short)
			mslrGerTipoExposicao = Value
		End Set
	End Property
	
	Public Property GerRiscoEliminado() As Short
		Get
			GerRiscoEliminado = mslrGerRiscoEliminado
		End Get
		Set(Value As Short)
			mslrGerRiscoEliminado = Value
		End Set
	End Property
	
	Public Property GerDataEliminacaoRisco() As Object
		Get
			GerDataEliminacaoRisco = mslrGerDataEliminacaoRisco
		End Get
		Set(Value As Object)
			mslrGerDataEliminacaoRisco = Value
		End Set
	End Property
	
	Public Property GerProtecaoEpiEpc() As Short
		Get
			GerProtecaoEpiEpc = mslrGerProtecaoEpiEpc
		End Get
		Set(Value As Short)
			mslrGerProtecaoEpiEpc = Value
		End Set
	End Property
	
	Public Property GerIntensConcentracao() As String
		Get
			GerIntensConcentracao = mslrGerIntensConcentracao
		End Get
		Set(Value As String)
			mslrGerIntensConcentracao = Value
		End Set
	End Property
	
	Public Property GerTecnicaUtilizada() As String
		Get
			GerTecnicaUtilizada = mslrGerTecnicaUtilizada
		End Get
		Set(Value As String)
			mslrGerTecnicaUtilizada = Value
		End Set
	End Property
	
	Public Property GerDescricaoRisco() As String
		Get
			GerDescricaoRisco = mslrGerDescricaoRisco
		End Get
		Set(Value As String)
			mslrGerDescricaoRisco = Value
		End Set
	End Property
	
	Public Property GerDescricaoRisco1() As String
		Get
			GerDescricaoRisco1 = mslrGerDescricaoRisco1
		End Get
		Set(Value As String)
			mslrGerDescricaoRisco1 = Value
		End Set
	End Property
	
	Public Property GerDescricaoRisco2() As String
		Get
			GerDescricaoRisco2 = mslrGerDescricaoRisco2
		End Get
		Set(Value As String)
			mslrGerDescricaoRisco2 = Value
		End Set
	End Property
	
	Public Property GerDescricaoRisco3() As String
		Get
			GerDescricaoRisco3 = mslrGerDescricaoRisco3
		End Get
		Set(Value As String)
			mslrGerDescricaoRisco3 = Value
		End Set
	End Property
	
	Public Property GerDescricaoRisco4() As String
		Get
			GerDescricaoRisco4 = mslrGerDescricaoRisco4
		End Get
		Set(Value As String)
			mslrGerDescricaoRisco4 = Value
		End Set
	End Property
	
	Public Property GerDescricaoRisco5() As String
		Get
			GerDescricaoRisco5 = mslrGerDescricaoRisco5
		End Get
		Set(Value As String)
			mslrGerDescricaoRisco5 = Value
		End Set
	End Property
	
	Public Property GerCausa() As String
		Get
			GerCausa = mslrGerCausa
		End Get
		Set(Value As String)
			mslrGerCausa = Value
		End Set
	End Property
	
	Public Property GerCausa1() As String
		Get
			GerCausa1 = mslrGerCausa1
		End Get
		Set(Value As String)
			mslrGerCausa1 = Value
		End Set
	End Property
	
	Public Property GerCausa2() As String
		Get
			GerCausa2 = mslrGerCausa2
		End Get
		Set(Value As String)
			mslrGerCausa2 = Value
		End Set
	End Property
	
	Public Property GerCausa3() As String
		Get
			GerCausa3 = mslrGerCausa3
		End Get
		Set(Value As String)
			mslrGerCausa3 = Value
		End Set
	End Property
	
	Public Property GerCausa4() As String
		Get
			GerCausa4 = mslrGerCausa4
		End Get
		Set(Value As String)
			mslrGerCausa4 = Value
		End Set
	End Property
	
	Public Property GerCausa5() As String
		Get
			GerCausa5 = mslrGerCausa5
		End Get
		Set(Value As String)
			mslrGerCausa5 = Value
		End Set
	End Property
	
	Public Property GerObservacao() As String
		Get
			GerObservacao = mslrGerObservacao
		End Get
		Set(Value As String)
			mslrGerObservacao = Value
		End Set
	End Property
	
	Public Property GerObservacao1() As String
		Get
			GerObservacao1 = mslrGerObservacao1
		End Get
		Set(Value As String)
			mslrGerObservacao1 = Value
		End Set
	End Property
	
	Public Property GerObservacao2() As String
		Get
			GerObservacao2 = mslrGerObservacao2
		End Get
		Set(Value As String)
			mslrGerObservacao2 = Value
		End Set
	End Property
	
	Public Property GerObservacao3() As String
		Get
			GerObservacao3 = mslrGerObservacao3
		End Get
		Set(Value As String)
			mslrGerObservacao3 = Value
		End Set
	End Property
	
	Public Property GerObservacao4() As String
		Get
			GerObservacao4 = mslrGerObservacao4
		End Get
		Set(Value As String)
			mslrGerObservacao4 = Value
		End Set
	End Property
	
	Public Property GerObservacao5() As String
		Get
			GerObservacao5 = mslrGerObservacao5
		End Get
		Set(Value As String)
			mslrGerObservacao5 = Value
		End Set
	End Property
	
	Public Property GerEpiNaoUsado() As Short
		Get
			GerEpiNaoUsado = mslrGerEpiNaoUsado
		End Get
		Set(Value As Short)
			mslrGerEpiNaoUsado = Value
		End Set
	End Property
	
	Public Property Insalubridade() As Short
		Get
			Insalubridade = mslrInsalubridade
		End Get
		Set(Value As Short)
			mslrInsalubridade = Value
		End Set
	End Property
	
	Public Property Periculosidade() As Short
		Get
			Periculosidade = mslrPericulosidade
		End Get
		Set(Value As Short)
			mslrPericulosidade = Value
		End Set
	End Property
	
	Public Property AposEspecial() As Short
		Get
			AposEspecial = mslrAposEspecial
		End Get
		Set(Value As Short)
			mslrAposEspecial = Value
		End Set
	End Property
	
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			' The connection is used as given, not copied. This setter also sets mTotalSet to
			' True, so TotalSet = False must be written after BDConexao to make MontaSet filter by
			' person.
			mTotalSet = True
		End Set
	End Property
	
	Public ReadOnly Property Retorno() As Short
		Get
			' Check this after MontaSet, LeProximo, Salva and Exclui; BuscaChave and
			' fBuscaRscFisico do not change it.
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
			' Any value other than -1 lets the guarded methods run.
			mTipoBanco = Value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(Value As Short)  
			mOrdemSet = Value 
		End Set
	End Property
	
	' ------------------------------------------------------------------------------------------
	' MODO DE USAR: MontaSet
	' ------------------------------------------------------------------------------------------
	' FINALIDADE: Este método é usado para montar o set de dados da tabela posicionando no
	' 			   primeiro registro de acordo com os parâmetros.
	' ATENÇÃO:    Lembre-se de verificar o valor da variável mretorno para ver se ocorreu
	'             algum erro! Se o retorno = 0 Ok, caso contrário deu erro.
	' ------------------------------------------------------------------------------------------
	Public Sub MontaSet()
		' Every exit path sets mRetorno. A runtime error anywhere below ends in trataerro with 2,
		' and the fields keep their earlier values.
		On Error GoTo trataerro
		
		Dim vSQL As String
		
		' Without a connection nothing is queried and the fields are left untouched.
		If mCnx Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mTipoBanco = -1 Then
			Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Closes the set from an earlier call before replacing it, so repeated MontaSet calls do
		' not leave cursors open.
		If Not mDSet Is Nothing Then
			If mDSet.State <> ADODB.ObjectStateEnum.adStateClosed Then mDSet.Close()
		End If
		mDSet = Nothing
		mDSet = New ADODB.Recordset
		
		' CR-SQL: montagem das colunas a serem trazidas pela select
		vSQL = "SELECT * FROM SAU_LOT_CARGO_RISCO_PESS, MATRICULA_EXTERNA,SAU_CAD_RISCO, EMPRESA_DESCRITOR"
		' Inner joins: EMPRESA_DESCRITOR supplies dcrCodEmpExMed, which selects the SAU_CAD_RISCO
		' company, and MATRICULA_EXTERNA matches on the person. A row in the main table with no
		' partner in any of these tables is not returned, even though BuscaChave would still find
		' it.
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " slrCodEmpresa =$[" & mslrCodEmpresa & "]"
		vSQL = vSQL & " AND slrNroFilial = %" & mslrNroFilial
		vSQL = vSQL & " AND slrCodLotacao =$[" & mslrCodLotacao & "]"
		vSQL = vSQL & " AND slrCodCargo =$[" & mslrCodCargo & "]"
		vSQL = vSQL & " AND dcrCodEmpresa = slrCodEmpresa"
		vSQL = vSQL & " AND srsCodEmpresa = dcrCodEmpExMed"
		vSQL = vSQL & " AND srsCodGrupoRisco = slrCodGrupoRisco"
		vSQL = vSQL & " AND srsCodRisco = slrCodRisco"
		vSQL = vSQL & " AND slrCodPessoa = mteCodPessoa"

		' The date is concatenated through its default string conversion, so that text is what
		' follows the @ marker for CR_Traduz.
		vSQL = vSQL & " AND slrDataRegistro = @" & mslrDataRegistro
		vSQL = vSQL & " AND slrCodGrupoRisco = %" & mslrCodGrupoRisco
		vSQL = vSQL & " AND slrCodRisco = %" & mslrCodRisco
		' Example: with mTotalSet False and CodPessoa 123, only that person's row for the key is
		' selected. With True, every person recorded under the same company, branch,
		' slrCodLotacao, slrCodCargo, date and risk comes back sorted by mteNomeExtenso.
		If mTotalSet = False Then  
			vSQL = vSQL & " AND slrCodPessoa = %" & mslrCodPessoa
		Else
			vSQL = vSQL & " Order By mteNomeExtenso  ASC"
		End If
		
		' Executa o select acima
		With oSQL
			' When translation fails, the message and the generated text are shown, nothing is
			' executed, and mRetorno becomes 2.
			If .CR_Traduz(vSQL, False) = True Then
				mDSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2 
				Exit Sub
			End If
		End With
		
		' On an empty set mRetorno is 1 and the fields keep their earlier values. Otherwise
		' sMoveDados loads the first row and sets mRetorno itself.
		If mDSet.EOF Then
			mRetorno = 1
		Else
			Call sMoveDados()
		End If
		Exit Sub
trataerro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
	End Sub
	
	
	
	
	' ------------------------------------------------------------------------------------------
	' PROPRIEDADE: DENOMINAÇÃO DE RISCO -- REQUER O CAMPO "Descrição do Risco"
	' ------------------------------------------------------------------------------------------
	Public ReadOnly Property DenomRisco() As String
		Get
			DenomRisco = mslrDenomRisco
		End Get
	End Property
	
	' ------------------------------------------------------------------------------------------
	' MODO DE USAR: BuscaChave
	' ------------------------------------------------------------------------------------------
	' FINALIDADE: Este método serve para verificar se a chave informada já existe na tabela.
	' ATENÇÃO:    Retorna True se a chave existir, False caso contrário ou em caso de erro.
	' ------------------------------------------------------------------------------------------
	Public Function BuscaChave() As Boolean
		' Uses a local recordset, so a set already opened by MontaSet in mDSet stays where it is.
		On Error GoTo trataerro
		
		Dim vSQL As String
		Dim vDSet As ADODB.Recordset 
		
		' Both flags are cleared before any check, so a call that exits early leaves Salva
		' blocked.
		mBuscaChave = False
		BuscaChave = False

		If mCnx Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			
			Exit Function
		End If

		If mTipoBanco = -1 Then
			Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			
			Exit Function
		End If

		' CR-SQL: montagem das colunas a serem trazidas pela select
		
		vSQL = "SELECT * FROM SAU_LOT_CARGO_RISCO_PESS"
		' Matches all eight key columns of the main table alone, without MontaSet's joins.
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " slrCodEmpresa =$[" & mslrCodEmpresa & "]"
		vSQL = vSQL & " AND slrNroFilial = %" & mslrNroFilial
		vSQL = vSQL & " AND slrCodLotacao =$[" & mslrCodLotacao & "]"
		vSQL = vSQL & " AND slrCodCargo =$[" & mslrCodCargo & "]"
		vSQL = vSQL & " AND slrCodGrupoRisco = %" & mslrCodGrupoRisco
		vSQL = vSQL & " AND slrCodRisco = %" & mslrCodRisco
		vSQL = vSQL & " AND slrDataRegistro = @" & mslrDataRegistro
		vSQL = vSQL & " AND slrCodPessoa = %" & mslrCodPessoa
		
		With oSQL
			If .CR_Traduz(vSQL, False) = True Then
				vDSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				' Jumps to the cleanup label so the local set is released; mBuscaChave stays
				' False.
				GoTo TerminoFunc
			End If
		End With
		
		' A single returned row is enough to count the key as existing.
		If vDSet.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		' Reached only after the query ran, which unlocks Salva.
		mBuscaChave = True
		
TerminoFunc: 
		' Cleanup shared by the normal path, the translation failure and, through Resume, the
		' error handler.
		If Not vDSet Is Nothing Then
			If vDSet.State <> ADODB.ObjectStateEnum.adStateClosed Then vDSet.Close()
		End If
		vDSet = Nothing
		Exit Function
		
trataerro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		
		mBuscaChave = False
		BuscaChave = False
		
		' Resume clears the error state before the cleanup runs, and the function returns False.
		Resume TerminoFunc
	End Function
	
	' ------------------------------------------------------------------------------------------
	' MODO DE USAR: Salva
	' ------------------------------------------------------------------------------------------
	' FINALIDADE: Este método serve para salvar o registro na tabela. Recebe como parâmetro
	'             o valor 1 para o caso deste registro ter que ser criado, outro valor para
	'             quando ele já existe.
	' ATENÇÃO:    Lembre-se de verificar o valor da variável mretorno para ver se ocorreu
	'             algum erro! Se o retorno = 0 Ok, caso contrário deu erro.
	' ------------------------------------------------------------------------------------------
	Public Sub Salva(pModo As Short)
		' A runtime error goes to trataerro, which may rebuild and retry the statement.
		On Error GoTo trataerro
		
		Dim vSQL As String
		Dim vModo As Short
		
		' BuscaChave must have completed its query first, because mChaveExiste is only meaningful
		' after that.
		If mBuscaChave = False Then
			Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' pModo 1 with the key absent inserts, and any other pModo with the key present updates.
		' Example: pModo 1 after BuscaChave found the row raises error 15; pModo 2 on a missing
		' key raises error 45. Both leave mRetorno at 2 and write nothing.
		If mChaveExiste = False Then
			If pModo = 1 Then
				vModo = 1
			Else
				' CR-ERRO: erro 45: registro não existente
				Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo <> 1 Then
				vModo = 0
			Else
				' CR-ERRO: erro 15: Registro já existente
				Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End If
		
' Resume target used when CR_ExibeErros returns 4. vModo is already decided, so the same kind of
' statement is rebuilt from the current fields and run again.
MontaComando: 
		' MONTA COMANDO INSERT CASO SEJA PARA INCLUIR
		If vModo = 1 Then
			' The column list and the VALUES list below must stay in the same order. A new column
			' also needs an entry in the UPDATE branch and in sMoveDados.
			vSQL = "INSERT INTO SAU_LOT_CARGO_RISCO_PESS("
			vSQL = vSQL & "slrCodEmpresa,"
			vSQL = vSQL & "slrNroFilial,"
			vSQL = vSQL & "slrCodLotacao,"
			vSQL = vSQL & "slrCodCargo,"
			vSQL = vSQL & "slrCodGrupoRisco,"
			vSQL = vSQL & "slrCodRisco,"
			vSQL = vSQL & "slrDataRegistro,"
			vSQL = vSQL & "slrCodPessoa,"
			vSQL = vSQL & "slrGerTipoExposicao,"
			vSQL = vSQL & "slrGerRiscoEliminado,"
			vSQL = vSQL & "slrGerDataEliminacaoRisco,"
			vSQL = vSQL & "slrGerProtecaoEpiEpc,"
			vSQL = vSQL & "slrGerIntensConcentracao,"
			vSQL = vSQL & "slrGerTecnicaUtilizada,"
			vSQL = vSQL & "slrGerDescricaoRisco,"
			vSQL = vSQL & "slrGerDescricaoRisco1,"
			vSQL = vSQL & "slrGerDescricaoRisco2,"
			vSQL = vSQL & "slrGerDescricaoRisco3,"
			vSQL = vSQL & "slrGerDescricaoRisco4,"
			vSQL = vSQL & "slrGerDescricaoRisco5,"
			vSQL = vSQL & "slrGerCausa,"
			vSQL = vSQL & "slrGerCausa1,"
			vSQL = vSQL & "slrGerCausa2,"
			vSQL = vSQL & "slrGerCausa3,"
			vSQL = vSQL & "slrGerCausa4,"
			vSQL = vSQL & "slrGerCausa5,"
			vSQL = vSQL & "slrGerObservacao,"
			vSQL = vSQL & "slrGerObservacao1,"
			vSQL = vSQL & "slrGerObservacao2,"
			vSQL = vSQL & "slrGerObservacao3,"
			vSQL = vSQL & "slrGerObservacao4,"
			vSQL = vSQL & "slrGerObservacao5,"
			vSQL = vSQL & "slrGerEpiNaoUsado,"
			vSQL = vSQL & "slrInsalubridade,"
			vSQL = vSQL & "slrPericulosidade," 
			vSQL = vSQL & "slrAposEspecial)" 
			vSQL = vSQL & " VALUES ("
			
			vSQL = vSQL & "$[" & mslrCodEmpresa & "],"
			vSQL = vSQL & "%" & mslrNroFilial & ","
			vSQL = vSQL & "$[" & mslrCodLotacao & "],"
			vSQL = vSQL & "$[" & mslrCodCargo & "],"
			vSQL = vSQL & "%" & mslrCodGrupoRisco & ","
			vSQL = vSQL & "%" & mslrCodRisco & ","
			' A blank value, including the "" set by sMoveDados for a null column, is written as
			' NULL instead of an @ date.
			If Trim(mslrDataRegistro) = "" Then
				vSQL = vSQL & "NULL" & ","
			Else
				vSQL = vSQL & "@" & mslrDataRegistro & ","
			End If

			vSQL = vSQL & "%" & mslrCodPessoa & ","
			
			vSQL = vSQL & "%" & mslrGerTipoExposicao & ","
			vSQL = vSQL & "%" & mslrGerRiscoEliminado & ","
			' Same blank-to-NULL rule as the registration date. The UPDATE branch decides with
			' IsDate6 instead, so non-blank text that IsDate6 rejects is treated differently by
			' the two branches.
			If Trim(mslrGerDataEliminacaoRisco) = "" Then
				vSQL = vSQL & "NULL" & ","
			Else
				vSQL = vSQL & "@" & mslrGerDataEliminacaoRisco & ","
			End If

			vSQL = vSQL & "%" & mslrGerProtecaoEpiEpc & ","
			vSQL = vSQL & "$[" & mslrGerIntensConcentracao & "],"
			vSQL = vSQL & "$[" & mslrGerTecnicaUtilizada & "],"
			vSQL = vSQL & "$[" & mslrGerDescricaoRisco & "],"
			vSQL = vSQL & "$[" & mslrGerDescricaoRisco1 & "],"
			vSQL = vSQL & "$[" & mslrGerDescricaoRisco2 & "],"
			vSQL = vSQL & "$[" & mslrGerDescricaoRisco3 & "],"
			vSQL = vSQL & "$[" & mslrGerDescricaoRisco4 & "],"
			vSQL = vSQL & "$[" & mslrGerDescricaoRisco5 & "],"
			vSQL = vSQL & "$[" & mslrGerCausa & "],"
			vSQL = vSQL & "$[" & mslrGerCausa1 & "],"
			vSQL = vSQL & "$[" & mslrGerCausa2 & "],"
			vSQL = vSQL & "$[" & mslrGerCausa3 & "],"
			vSQL = vSQL & "$[" & mslrGerCausa4 & "],"
			vSQL = vSQL & "$[" & mslrGerCausa5 & "],"
			vSQL = vSQL & "$[" & mslrGerObservacao & "],"
			vSQL = vSQL & "$[" & mslrGerObservacao1 & "],"
			vSQL = vSQL & "$[" & mslrGerObservacao2 & "],"
			vSQL = vSQL & "$[" & mslrGerObservacao3 & "],"
			vSQL = vSQL & "$[" & mslrGerObservacao4 & "],"
			vSQL = vSQL & "$[" & mslrGerObservacao5 & "],"
			vSQL = vSQL & "%" & mslrGerEpiNaoUsado & ","
			
			vSQL = vSQL & "%" & mslrInsalubridade & ","
			vSQL = vSQL & "%" & mslrPericulosidade & "," 
			vSQL = vSQL & "%" & mslrAposEspecial & ")" 
		Else
			' The key columns appear only in WHERE, so Salva cannot change a key. Changing one
			' means Exclui followed by an insert.
			vSQL = "UPDATE SAU_LOT_CARGO_RISCO_PESS SET "
			
			vSQL = vSQL & "slrGerTipoExposicao = %" & mslrGerTipoExposicao & ","
			vSQL = vSQL & "slrGerRiscoEliminado = %" & mslrGerRiscoEliminado & ","
			' When IsDate6 returns False for the held value, the column is cleared to NULL.
			If Not IsDate6(mslrGerDataEliminacaoRisco) Then
				vSQL = vSQL & "slrGerDataEliminacaoRisco = NULL,"
			Else
				vSQL = vSQL & "slrGerDataEliminacaoRisco = @" & mslrGerDataEliminacaoRisco & ","
			End If
			
			vSQL = vSQL & "slrGerProtecaoEpiEpc = %" & mslrGerProtecaoEpiEpc & ","
			vSQL = vSQL & "slrGerIntensConcentracao =$[" & mslrGerIntensConcentracao & "],"
			vSQL = vSQL & "slrGerTecnicaUtilizada =$[" & mslrGerTecnicaUtilizada & "],"
			vSQL = vSQL & "slrGerDescricaoRisco =$[" & mslrGerDescricaoRisco & "],"
			vSQL = vSQL & "slrGerDescricaoRisco1 =$[" & mslrGerDescricaoRisco1 & "],"
			vSQL = vSQL & "slrGerDescricaoRisco2 =$[" & mslrGerDescricaoRisco2 & "],"
			vSQL = vSQL & "slrGerDescricaoRisco3 =$[" & mslrGerDescricaoRisco3 & "],"
			vSQL = vSQL & "slrGerDescricaoRisco4 =$[" & mslrGerDescricaoRisco4 & "],"
			vSQL = vSQL & "slrGerDescricaoRisco5 =$[" & mslrGerDescricaoRisco5 & "],"
			vSQL = vSQL & "slrGerCausa =$[" & mslrGerCausa & "],"
			vSQL = vSQL & "slrGerCausa1 =$[" & mslrGerCausa1 & "],"
			vSQL = vSQL & "slrGerCausa2 =$[" & mslrGerCausa2 & "],"
			vSQL = vSQL & "slrGerCausa3 =$[" & mslrGerCausa3 & "],"
			vSQL = vSQL & "slrGerCausa4 =$[" & mslrGerCausa4 & "],"
			vSQL = vSQL & "slrGerCausa5 =$[" & mslrGerCausa5 & "],"
			vSQL = vSQL & "slrGerObservacao =$[" & mslrGerObservacao & "],"
			vSQL = vSQL & "slrGerObservacao1 =$[" & mslrGerObservacao1 & "],"
			vSQL = vSQL & "slrGerObservacao2 =$[" & mslrGerObservacao2 & "],"
			vSQL = vSQL & "slrGerObservacao3 =$[" & mslrGerObservacao3 & "],"
			vSQL = vSQL & "slrGerObservacao4 =$[" & mslrGerObservacao4 & "],"
			vSQL = vSQL & "slrGerObservacao5 =$[" & mslrGerObservacao5 & "],"
			vSQL = vSQL & "slrGerEpiNaoUsado = %" & mslrGerEpiNaoUsado & ","
			
			vSQL = vSQL & "slrInsalubridade = %" & mslrInsalubridade & ","
			vSQL = vSQL & "slrPericulosidade = %" & mslrPericulosidade & "," 
			vSQL = vSQL & "slrAposEspecial = %" & mslrAposEspecial 

			' The same eight-column key that BuscaChave tested, so the row updated is the one
			' whose existence was confirmed.
			vSQL = vSQL & " WHERE "
			vSQL = vSQL & " slrCodEmpresa =$[" & mslrCodEmpresa & "]"
			vSQL = vSQL & " AND slrNroFilial = %" & mslrNroFilial
			vSQL = vSQL & " AND slrCodLotacao =$[" & mslrCodLotacao & "]"
			vSQL = vSQL & " AND slrCodCargo =$[" & mslrCodCargo & "]"
			vSQL = vSQL & " AND slrCodGrupoRisco = %" & mslrCodGrupoRisco
			vSQL = vSQL & " AND slrCodRisco = %" & mslrCodRisco
			vSQL = vSQL & " AND slrDataRegistro = @" & mslrDataRegistro
			vSQL = vSQL & " AND slrCodPessoa = %" & mslrCodPessoa
		End If
		
		With oSQL
			If .CR_Traduz(vSQL, False) = True Then
				' The number of affected rows is not checked, so mRetorno 0 means only that the
				' statement ran without raising.
				Call mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
TerminoProc: 
		Exit Sub
		
trataerro: 
		' A return of 4 from CR_ExibeErros rebuilds and retries the statement; any other value
		' ends with mRetorno 2.
		If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
			Resume MontaComando
		End If
		mRetorno = 2
		Resume TerminoProc
	End Sub
	
	''' <summary>
	''' Relies on Option Strict Off to convert each field Value to the field's type. Null columns
	''' become "" for text and dates and 0 for numbers, so a null cannot be told apart from a stored
	''' 0 or empty string.
	''' </summary>
	Private Sub sMoveDados()
		' Move os dados do DSet para as propriedades do objeto
		' -----------------------------------------------------
		On Error GoTo trataerro
		
		' Verifica se há dados a serem movidos. Pois, se não há dados no DSET,
		' houve problema posicionando no registro! Logo, dá erro.
		If mDSet Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDSet.EOF Then
			mRetorno = 1
			Exit Sub
		End If

		' Como entrou, então move os dados!
		
		
		' SET DAS COLUNAS
		If IsDBNull(mDSet.Fields("slrCodEmpresa").Value) Then
			mslrCodEmpresa = ""
		Else
			mslrCodEmpresa = mDSet.Fields("slrCodEmpresa").Value
		End If
		If IsDBNull(mDSet.Fields("slrNroFilial").Value) Then
			mslrNroFilial = 0
		Else
			mslrNroFilial = mDSet.Fields("slrNroFilial").Value
		End If
		If IsDBNull(mDSet.Fields("slrCodLotacao").Value) Then
			mslrCodLotacao = ""
		Else
			mslrCodLotacao = mDSet.Fields("slrCodLotacao").Value
		End If
		If IsDBNull(mDSet.Fields("slrCodCargo").Value) Then
			mslrCodCargo = ""
		Else
			mslrCodCargo = mDSet.Fields("slrCodCargo").Value
		End If
		If IsDBNull(mDSet.Fields("slrCodGrupoRisco").Value) Then
			mslrCodGrupoRisco = 0
		Else
			mslrCodGrupoRisco = mDSet.Fields("slrCodGrupoRisco").Value
		End If
		If IsDBNull(mDSet.Fields("slrCodRisco").Value) Then
			mslrCodRisco = 0
		Else
			mslrCodRisco = mDSet.Fields("slrCodRisco").Value
		End If
		' A null date becomes "", which a later INSERT in Salva writes back as NULL.
		If IsDBNull(mDSet.Fields("slrDataRegistro").Value) Then
			mslrDataRegistro = ""
		Else
			mslrDataRegistro = mDSet.Fields("slrDataRegistro").Value
		End If
		If IsDBNull(mDSet.Fields("slrCodPessoa").Value) Then
			mslrCodPessoa = 0
		Else
			mslrCodPessoa = mDSet.Fields("slrCodPessoa").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerTipoExposicao").Value) Then
			mslrGerTipoExposicao = 0
		Else
			mslrGerTipoExposicao = mDSet.Fields("slrGerTipoExposicao").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerRiscoEliminado").Value) Then
			mslrGerRiscoEliminado = 0
		Else
			mslrGerRiscoEliminado = mDSet.Fields("slrGerRiscoEliminado").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerDataEliminacaoRisco").Value) Then
			mslrGerDataEliminacaoRisco = ""
		Else
			mslrGerDataEliminacaoRisco = mDSet.Fields("slrGerDataEliminacaoRisco").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerProtecaoEpiEpc").Value) Then
			mslrGerProtecaoEpiEpc = 0
		Else
			mslrGerProtecaoEpiEpc = mDSet.Fields("slrGerProtecaoEpiEpc").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerIntensConcentracao").Value) Then
			mslrGerIntensConcentracao = ""
		Else
			mslrGerIntensConcentracao = mDSet.Fields("slrGerIntensConcentracao").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerTecnicaUtilizada").Value) Then
			mslrGerTecnicaUtilizada = ""
		Else
			mslrGerTecnicaUtilizada = mDSet.Fields("slrGerTecnicaUtilizada").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerDescricaoRisco").Value) Then
			mslrGerDescricaoRisco = ""
		Else
			mslrGerDescricaoRisco = mDSet.Fields("slrGerDescricaoRisco").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerDescricaoRisco1").Value) Then
			mslrGerDescricaoRisco1 = ""
		Else
			mslrGerDescricaoRisco1 = mDSet.Fields("slrGerDescricaoRisco1").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerDescricaoRisco2").Value) Then
			mslrGerDescricaoRisco2 = ""
		Else
			mslrGerDescricaoRisco2 = mDSet.Fields("slrGerDescricaoRisco2").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerDescricaoRisco3").Value) Then
			mslrGerDescricaoRisco3 = ""
		Else
			mslrGerDescricaoRisco3 = mDSet.Fields("slrGerDescricaoRisco3").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerDescricaoRisco4").Value) Then
			mslrGerDescricaoRisco4 = ""
		Else
			mslrGerDescricaoRisco4 = mDSet.Fields("slrGerDescricaoRisco4").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerDescricaoRisco5").Value) Then
			mslrGerDescricaoRisco5 = ""
		Else
			mslrGerDescricaoRisco5 = mDSet.Fields("slrGerDescricaoRisco5").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerCausa").Value) Then
			mslrGerCausa = ""
		Else
			mslrGerCausa = mDSet.Fields("slrGerCausa").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerCausa1").Value) Then
			mslrGerCausa1 = ""
		Else
			mslrGerCausa1 = mDSet.Fields("slrGerCausa1").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerCausa2").Value) Then
			mslrGerCausa2 = ""
		Else
			mslrGerCausa2 = mDSet.Fields("slrGerCausa2").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerCausa3").Value) Then
			mslrGerCausa3 = ""
		Else
			mslrGerCausa3 = mDSet.Fields("slrGerCausa3").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerCausa4").Value) Then
			mslrGerCausa4 = ""
		Else
			mslrGerCausa4 = mDSet.Fields("slrGerCausa4").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerCausa5").Value) Then
			mslrGerCausa5 = ""
		Else
			mslrGerCausa5 = mDSet.Fields("slrGerCausa5").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerObservacao").Value) Then
			mslrGerObservacao = ""
		Else
			mslrGerObservacao = mDSet.Fields("slrGerObservacao").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerObservacao1").Value) Then
			mslrGerObservacao1 = ""
		Else
			mslrGerObservacao1 = mDSet.Fields("slrGerObservacao1").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerObservacao2").Value) Then
			mslrGerObservacao2 = ""
		Else
			mslrGerObservacao2 = mDSet.Fields("slrGerObservacao2").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerObservacao3").Value) Then
			mslrGerObservacao3 = ""
		Else
			mslrGerObservacao3 = mDSet.Fields("slrGerObservacao3").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerObservacao4").Value) Then
			mslrGerObservacao4 = ""
		Else
			mslrGerObservacao4 = mDSet.Fields("slrGerObservacao4").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerObservacao5").Value) Then
			mslrGerObservacao5 = ""
		Else
			mslrGerObservacao5 = mDSet.Fields("slrGerObservacao5").Value
		End If
		If IsDBNull(mDSet.Fields("slrGerEpiNaoUsado").Value) Then
			mslrGerEpiNaoUsado = 0
		Else
			mslrGerEpiNaoUsado = mDSet.Fields("slrGerEpiNaoUsado").Value
		End If
		If IsDBNull(mDSet.Fields("slrInsalubridade").Value) Then
			mslrInsalubridade = 0
		Else
			mslrInsalubridade = mDSet.Fields("slrInsalubridade").Value 
		End If
		If IsDBNull(mDSet.Fields("slrPericulosidade").Value) Then
			mslrPericulosidade = 0
		Else
			mslrPericulosidade = mDSet.Fields("slrPericulosidade").Value 
		End If
		If IsDBNull(mDSet.Fields("slrAposEspecial").Value) Then
			mslrAposEspecial = 0
		Else
			mslrAposEspecial = mDSet.Fields("slrAposEspecial").Value
		End If
		
		' srsDenominacao exists only in MontaSet's joined result. A recordset without it raises
		' here and leaves mRetorno at 2.
		If IsDBNull(mDSet.Fields("srsDenominacao").Value) Then
			mslrDenomRisco = ""
		Else
			mslrDenomRisco = mDSet.Fields("srsDenominacao").Value
		End If
		
		' 0 is set only after every column has been copied, so a partial copy never reports
		' success.
		mRetorno = 0
		
		Exit Sub
		
trataerro: 
		' The label in the message names MoveDados, not sMoveDados.
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		
		mRetorno = 2
	End Sub
	
	' ------------------------------------------------------------------------------------------
	' MODO DE USAR: Exclui
	' ------------------------------------------------------------------------------------------
	' FINALIDADE: Exclui da tabela o registro correspondente à chave atual.
	' ATENÇÃO:    Lembre-se de verificar o valor da variável mretorno para ver se ocorreu
	'             algum erro! Se o retorno = 0 Ok, caso contrário deu erro.
	' ------------------------------------------------------------------------------------------
	Public Sub Exclui()
		' Neither mCnx nor mTipoBanco is checked. A Nothing connection raises at Execute, and the
		' handler sets mRetorno to 2.
		On Error GoTo trataerro
		
		Dim vSQL As String
		
		' Deletes by the full eight-column key. A key that matches no row still ends with mRetorno
		' 0.
		vSQL = "DELETE FROM SAU_LOT_CARGO_RISCO_PESS"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " slrCodEmpresa =$[" & mslrCodEmpresa & "]"
		vSQL = vSQL & " AND slrNroFilial = %" & mslrNroFilial
		vSQL = vSQL & " AND slrCodLotacao =$[" & mslrCodLotacao & "]"
		vSQL = vSQL & " AND slrCodCargo =$[" & mslrCodCargo & "]"
		vSQL = vSQL & " AND slrCodGrupoRisco = %" & mslrCodGrupoRisco
		vSQL = vSQL & " AND slrCodRisco = %" & mslrCodRisco
		vSQL = vSQL & " AND slrDataRegistro = @" & mslrDataRegistro
		vSQL = vSQL & " AND slrCodPessoa = %" & mslrCodPessoa
		
		With oSQL
			If .CR_Traduz(vSQL, False) = True Then
				Call mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		Exit Sub
		
trataerro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		
		mRetorno = 2
	End Sub
	
	' --------------------------------------------------------------------------------------
	' PROCEDIMENTO: LeProximo
	' FINALIDADE : Ler o próximo registro da tabela
	' CRIAÇÃO    : 07/09/2006 - 13:26:12
	' VERIFICAÇÃO DE "ERRO NÃO FATAL" "DEVE" SER FEITA APÓS CHAMADA DO MÉTODO "MontaSet"
	' --------------------------------------------------------------------------------------
	Public Sub LeProximo()
		' Errors in this Sub are skipped rather than reported, so mRetorno here reflects only the
		' Nothing check, EOF, or sMoveDados.
		On Error Resume Next
		
		If mDSet Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		' Typical loop: MontaSet, then while Retorno is 0 read the properties and call LeProximo.
		' Moving past the last row gives EOF and mRetorno 1.
		mDSet.MoveNext()
		
		If mDSet.EOF Then
			mRetorno = 1
		Else
			Call sMoveDados()
		End If
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	
	''' <summary>
	''' Closes the recordset if it is open and drops the connection reference without closing it,
	''' since the caller supplied it. Errors are ignored so disposal always finishes.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mDSet Is Nothing Then
			If mDSet.State <> ADODB.ObjectStateEnum.adStateClosed Then mDSet.Close()
		End If
		mDSet = Nothing
		mCnx = Nothing
	End Sub
	
	''' <summary>
	''' Reads one SAU_CAD_RISCO row by company, risk group and risk code, and returns the id column
	''' chosen by pTpRisco. It returns 0 for no row, a null column, a pTpRisco outside 1 to 6, or
	''' any error.
	''' </summary>
	Public Function fBuscaRscFisico(ByVal pEmpExMed As String, ByVal pGrupoRisco As Object, ByVal pCodRisco As Object, ByVal pTpRisco As Short, Optional ByRef pIdCalorFrio As Short = 0) As Short
		' pTpRisco: Ruído = 1/ Calor(sobrecarga e Frio) = 2 / Radiacao Ionizante= 3/ Umidade= 4 / Vibracao = 5/ Pressao= 6
		
		Dim mSQL As String
		
		mSQL = ""
		
		' Returns the default 0 and shows a message box instead of calling oErr, and pIdCalorFrio
		' is left as the caller passed it.
		If mTipoBanco = -1 Then
			Call MsgBox6("oClasse:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaRscFisico")
			Exit Function
		End If
		
		On Error GoTo TrataErro
		
		' Reset before the query so that only the type 2 branch can leave a non-zero value in it.
		pIdCalorFrio = 0
		
		mSQL = "SELECT * FROM SAU_CAD_RISCO"
		mSQL = mSQL & " WHERE "
		
		' Plain SQL, not translated by oSQL. Apostrophes in the company code are doubled, while
		' pGrupoRisco and pCodRisco are concatenated unquoted and must therefore be numeric text.
		mSQL = mSQL & " srsCodEmpresa ='" & Replace(pEmpExMed, "'", "''") & "'"
		mSQL = mSQL & " AND srsCodGrupoRisco = " & pGrupoRisco
		mSQL = mSQL & " AND srsCodRisco = " & pCodRisco
		
		' This local recordset hides the field of the same name, so the MontaSet cursor in the
		' field is not disturbed.
		Dim mDSet As ADODB.Recordset
		mDSet = mCnx.Execute(mSQL, , 0)
		
		If mDSet.EOF Then
			fBuscaRscFisico = 0
		Else
			
			' Ruído = 1/ Calor(sobrecarga e Frio) = 2 / Radiacao Ionizante= 3/ Umidade= 4 / Vibracao = 5/ Pressao= 6
			If pTpRisco = 1 Then
				If Not IsDBNull(mDSet.Fields("srsIdRuido").Value) Then
					fBuscaRscFisico = mDSet.Fields("srsIdRuido").Value
				Else
					fBuscaRscFisico = 0
				End If
			ElseIf pTpRisco = 2 Then
				If Not IsDBNull(mDSet.Fields("srsIdCalor").Value) Then
					fBuscaRscFisico = mDSet.Fields("srsIdCalor").Value
					' pIdCalorFrio is filled only when srsIdCalor is not null and srsIdCalorFrio
					' is not null.
					If Not IsDBNull(mDSet.Fields("srsIdCalorFrio").Value) Then pIdCalorFrio = mDSet.Fields("srsIdCalorFrio").Value
				Else
					fBuscaRscFisico = 0
				End If
			ElseIf pTpRisco = 3 Then
				If Not IsDBNull(mDSet.Fields("srsIdRadiacao").Value) Then
					fBuscaRscFisico = mDSet.Fields("srsIdRadiacao").Value
				Else
					fBuscaRscFisico = 0
				End If
			ElseIf pTpRisco = 4 Then
				If Not IsDBNull(mDSet.Fields("srsIdUmidade").Value) Then
					fBuscaRscFisico = mDSet.Fields("srsIdUmidade").Value
				Else
					fBuscaRscFisico = 0
				End If
			ElseIf pTpRisco = 5 Then
				If Not IsDBNull(mDSet.Fields("srsIdVibracao").Value) Then
					fBuscaRscFisico = mDSet.Fields("srsIdVibracao").Value
				Else
					fBuscaRscFisico = 0
				End If
			ElseIf pTpRisco = 6 Then
				If Not IsDBNull(mDSet.Fields("srsIdPressao").Value) Then
					fBuscaRscFisico = mDSet.Fields("srsIdPressao").Value
				Else
					fBuscaRscFisico = 0
				End If
			End If
		End If
		
FimMetodo: 
		
		' Skipped when Execute failed and left the local set as Nothing.
		If Not mDSet Is Nothing Then
			mDSet.Close()
		End If
		mDSet = Nothing
		Exit Function
		
TrataErro: 
		' Uses CR_TrataErros rather than CR_ExibeErros, and Resume runs the cleanup before the
		' function returns 0.
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaTipoRiscoFísico")
		fBuscaRscFisico = 0
		Resume FimMetodo
	End Function
	
	
	''' <summary>
	''' Strings start as "" and mTipoBanco as -1. Numeric fields keep their default 0 and the two
	''' date fields stay Nothing, which the INSERT path writes as NULL.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDSet = Nothing
		mTipoBanco = -1
		
		mslrCodEmpresa = ""
		mslrCodLotacao = ""
		mslrCodCargo = ""
		mslrGerIntensConcentracao = ""
		mslrGerTecnicaUtilizada = ""
		mslrGerDescricaoRisco = ""
		mslrGerDescricaoRisco1 = ""
		mslrGerDescricaoRisco2 = ""
		mslrGerDescricaoRisco3 = ""
		mslrGerDescricaoRisco4 = ""
		mslrGerDescricaoRisco5 = ""
		mslrGerCausa = ""
		mslrGerCausa1 = ""
		mslrGerCausa2 = ""
		mslrGerCausa3 = ""
		mslrGerCausa4 = ""
		mslrGerCausa5 = ""
		mslrGerObservacao = ""
		mslrGerObservacao1 = ""
		mslrGerObservacao2 = ""
		mslrGerObservacao3 = ""
		mslrGerObservacao4 = ""
		mslrGerObservacao5 = ""
		
		mslrDenomRisco = ""
		Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Runs the recordset cleanup and suppresses finalization. The overload below ignores its
	''' Boolean argument.
	''' </summary>
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(False)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' The Disposing flag is not consulted, so both paths run the same cleanup.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal Disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
