' Holds one SAU_LOT_EPC_HIST row in private fields exposed as properties, and moves it to and from
' the database over an ADO connection supplied by the caller. The caller sets the six-part key
' first: CodEmpresa, NroFilial, CodLotacao, CodEquipamento, DataRegistro and Operacao. BuscaChave
' then records whether that row exists, Salva uses that result to choose INSERT or UPDATE, and
' Exclui deletes by the same key. MontaSet opens a recordset joined with EQUIPAMENTO, holding
' either the single keyed row or the whole history newest first, and LeProximo walks it, with
' sMoveDados copying each row into the fields. Every statement is written with $[ ], % and @ value
' markers and passed through CR77Lib.oSQL.CR_Traduz before it is executed. BuscaChave answers
' through its return value, and the other methods answer through Retorno.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Friend Class o76SauLotEpcHist
	Implements System.IDisposable

	'------------------------------------------------------------------------------------
	' Programa.: o76SauLotEpcHist.cls
	' Objetivo.: Rotina de acesso ao arquivo de SAU_LOT_EPC_HIST
	' Criacao..: Janeiro de 2001
	'------------------------------------------------------------------------------------

	Private Const ctObj As String = "o76SauLotEpcHist"
	''' <summary>
	''' Set by BuscaChave to True when the keyed row was found; Salva reads it to choose between
	''' INSERT (False) and UPDATE (True).
	''' </summary>
	Private mChaveExiste As Boolean
	''' <summary>
	''' True only after BuscaChave has run its query without error; Salva refuses to run while it is
	''' False.
	''' </summary>
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	''' <summary>
	''' Recordset opened by MontaSet and advanced by LeProximo; sMoveDados copies its current row
	''' into the fields.
	''' </summary>
	Private mDset As ADODB.Recordset
	''' <summary>
	''' Outcome code read through Retorno: 0 success, 1 no row (EOF or no recordset), 2 error or an
	''' unmet precondition.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' When False, MontaSet filters on DataRegistro and Operacao to fetch one row; when True it
	''' returns every history row of the equipment. Assigning BDConexao sets it to True.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Starts at -1 in New; MontaSet and BuscaChave refuse to run until BDClasse gives it another
	''' value.
	''' </summary>
	Private mTipoBanco As Short
	''' <summary>
	''' Row columns with the lem prefix. The first six form the key used by BuscaChave, Salva's
	''' UPDATE, Exclui and MontaSet's single-row filter, and sMoveDados overwrites all of them from
	''' the current recordset row.
	''' </summary>
	Private mlemCodEmpresa As String
	Private mlemNroFilial As Short
	Private mlemCodLotacao As String
	Private mlemCodEquipamento As String
	Private mlemDataRegistro As String
	Private mlemOperacao As Short
	Private mlemDataSaida As String
	Private mlemDataOperacao As String
	Private mlemDataRetorno As String
	Private mlemCodResponsavel As Integer
	Private mlemObservacao As String
	''' <summary>
	''' Columns of the joined EQUIPAMENTO row, filled by sMoveDados; until a row is read they keep
	''' their defaults, an empty string or 0.
	''' </summary>
	Private meqiTipoEquipamento As String
	Private meqiValidadeEquipamento As Short
	Private meqiTpValidade As Short
    Private meqiExtValidadeCil As Short
    Private meqiExtTpValidadeCil As Short
    Private meqiExtValidadeTH As Short
    Private meqiExtTpValidadeTH As Short
    Private meqiExtValidadeInspecao As Short
    Private meqiExtTpValidadeInspecao As Short
	Private meqiMangValidadeTH As Short
	Private meqiMangTpValidadeTH As Short
	Private meqiMangValidadeInspecao As Short
	Private meqiMangTpValidadeInspecao As Short
	Private meqiExtDataFabricacao As String
	Private mlevDataVecto As Object
    Private mlevCodSituacao As Short
    Private mlevDenomSituacao As String

    Public WriteOnly Property DataVecto() As Object
        Set(ByVal Value As Object)
            mlevDataVecto = Value
        End Set
    End Property

    Public WriteOnly Property CodSituacao() As Short
        Set(ByVal Value As Short)
            mlevCodSituacao = Value
        End Set
    End Property

    Public WriteOnly Property DenomSituacao() As String
        Set(ByVal Value As String)
            mlevDenomSituacao = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other EQUIPAMENTO values this one can also be assigned, but Salva never writes
    ''' it, and the next row read by MontaSet or LeProximo replaces it.
    ''' </summary>
    Public Property ExtDataFabricacao() As String
		Get
			ExtDataFabricacao = meqiExtDataFabricacao
		End Get
		
		Set(ByVal Value As String)
			meqiExtDataFabricacao = Value
		End Set
	End Property
	
	Public ReadOnly Property TipoEquipamento() As String
		Get
			
			TipoEquipamento = meqiTipoEquipamento
			
		End Get
	End Property
	
	Public ReadOnly Property ValidadeEquipamento() As Short
		Get
			
			ValidadeEquipamento = meqiValidadeEquipamento
			
		End Get
	End Property
	
	Public ReadOnly Property ExtValidadeCil() As Short
		Get
			
			ExtValidadeCil = meqiExtValidadeCil
			
		End Get
	End Property
	
	Public ReadOnly Property ExtValidadeTH() As Short
		Get
			
			ExtValidadeTH = meqiExtValidadeTH
			
		End Get
	End Property
	
    Public ReadOnly Property ExtValidadeInspecao() As Short
        Get

            ExtValidadeInspecao = meqiExtValidadeInspecao

        End Get
    End Property

	Public ReadOnly Property MangValidadeInspecao() As Short
		Get
			
			MangValidadeInspecao = meqiMangValidadeInspecao
			
		End Get
	End Property
	
	Public ReadOnly Property MangValidadeTH() As Short
		Get
			
			MangValidadeTH = meqiMangValidadeTH
			
		End Get
	End Property
	
	Public ReadOnly Property TpValidade() As Short
		Get
			
			TpValidade = meqiTpValidade
			
		End Get
	End Property
	
	
	
    Public ReadOnly Property ExtTpValidadeCil() As Short
        Get

            ExtTpValidadeCil = meqiExtTpValidadeCil

        End Get
    End Property

    Public ReadOnly Property ExtTpValidadeTH() As Short
        Get

            ExtTpValidadeTH = meqiExtTpValidadeTH

        End Get
    End Property

    Public ReadOnly Property ExtTpValidadeInspecao() As Short
        Get

            ExtTpValidadeInspecao = meqiExtTpValidadeInspecao

        End Get
    End Property

	
	Public ReadOnly Property MangTpValidadeInspecao() As Short
		Get
			
			MangTpValidadeInspecao = meqiMangTpValidadeInspecao
			
		End Get
	End Property
	
	Public ReadOnly Property MangTpValidadeTH() As Short
		Get
			
			MangTpValidadeTH = meqiMangTpValidadeTH
			
		End Get
	End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mlemCodEmpresa
        End Get

        Set(ByVal Value As String)
            mlemCodEmpresa = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = mlemNroFilial
        End Get

        Set(ByVal Value As Short)
            mlemNroFilial = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mlemCodLotacao
        End Get

        Set(ByVal Value As String)
            mlemCodLotacao = Value
        End Set
    End Property

    Public Property CodEquipamento() As String
        Get
            CodEquipamento = mlemCodEquipamento
        End Get

        Set(ByVal Value As String)
            mlemCodEquipamento = Value
        End Set
    End Property

    Public Property DataRegistro() As String
        Get
            DataRegistro = mlemDataRegistro
        End Get

        Set(ByVal Value As String)
            mlemDataRegistro = Value
        End Set
    End Property

    Public Property Operacao() As Short
        Get
            Operacao = mlemOperacao
        End Get

        Set(ByVal Value As Short)
            mlemOperacao = Value
        End Set
    End Property

    Public Property DataSaida() As String
        Get
            DataSaida = mlemDataSaida
        End Get

        Set(ByVal Value As String)
            mlemDataSaida = Value
        End Set
    End Property

    Public Property DataOperacao() As String
        Get
            DataOperacao = mlemDataOperacao
        End Get

        Set(ByVal Value As String)
            mlemDataOperacao = Value
        End Set
    End Property

    Public Property DataRetorno() As String
        Get
            DataRetorno = mlemDataRetorno
        End Get

        Set(ByVal Value As String)
            mlemDataRetorno = Value
        End Set
    End Property

    Public Property CodResponsavel() As Integer
        Get
            CodResponsavel = mlemCodResponsavel
        End Get

        Set(ByVal Value As Integer)
            mlemCodResponsavel = Value
        End Set
    End Property

    Public Property Observacao() As String
        Get
            Observacao = mlemObservacao
        End Get

        Set(ByVal Value As String)
            mlemObservacao = Value
        End Set
    End Property
	''' <summary>
	''' Stores the caller's connection reference and also switches MontaSet to full-history mode, so
	''' set TotalSet to False afterwards to fetch a single keyed row.
	''' </summary>
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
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
	
    ''' <summary>
    ''' Any value other than -1 lets MontaSet and BuscaChave pass their precondition check.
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
	
	
	''' <summary>
	''' pEmpEquip is the company code matched against EQUIPAMENTO, which can differ from CodEmpresa,
	''' the value used for the history row. Retorno ends as 0 with the first row loaded, 1 when no
	''' row matches, or 2 on a missing connection, an unset BDClasse, a translation failure or a
	''' runtime error.
	''' </summary>
	Public Sub MontaSet(ByVal pEmpEquip As String)
		'------------------------------------------------------------------------------------
		' Versao: 1 - 27/01/2001
		' Objetivo: Monta a tabela a partir do arquivo
		'------------------------------------------------------------------------------------
		
		Dim sSQL As String
		
		'Verifica a conexão
		On Error GoTo MontaSet_Error
		
		If mCnx Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mTipoBanco = - 1 Then
			Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Any previous recordset is dropped, so a LeProximo loop in progress cannot continue after
		' a new MontaSet.
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		sSQL = "SELECT * FROM SAU_LOT_EPC_HIST, EQUIPAMENTO "
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " lemCodEmpresa =$[" & mlemCodEmpresa & "]"
        sSQL = sSQL & " AND lemCodEquipamento =$[" & mlemCodEquipamento & "]"
        ' Join condition: each history row is paired with its EQUIPAMENTO row, whose columns
        ' sMoveDados reads, and a history row with no matching equipment row is not returned.
        sSQL = sSQL & " AND lemCodEquipamento = eqiCodEquipamento"
        sSQL = sSQL & " AND eqiCodEmpresa =$[" & pEmpEquip & "]"
		sSQL = sSQL & " AND lemNroFilial =%" & CStr(mlemNroFilial)
		sSQL = sSQL & " AND lemCodLotacao =$[" & mlemCodLotacao & "]"
		' Example: with TotalSet False and the key set to one registration with Operacao 2, at
		' most that row comes back. With TotalSet True both conditions are dropped and rows come
		' back with the newest DataRegistro first.
		If mTotalSet = False Then
			sSQL = sSQL & " AND lemDataRegistro = @" & mlemDataRegistro
			sSQL = sSQL & " AND lemOperacao = %" & CStr(mlemOperacao)
		Else
			sSQL = sSQL & " ORDER BY lemDataRegistro DESC"
		End If
		
		Dim argSQL = CR77Lib.oSQL
		' CR_Traduz turns the marked values into the final SQL held in CR_SQLGerado; on failure
		' its message and the generated text are shown and nothing is executed.
		If argSQL.CR_Traduz(sSQL, False) Then
			Dim argCnx = mCnx
			Dim argTexto = argSQL.CR_SQLGerado
			Dim argParam = CType(System.Reflection.Missing.Value, Object)
			mDset = argCnx.Execute(argTexto, argParam, 0)
		Else
			Call oErr.CR_ExibeErros(1019, argSQL.CR_MsgErro & vbNewLine & argSQL.CR_SQLGerado, 16, "Método: MontaSet", 0)
			mRetorno = 2
			Exit Sub
		End If
		argSQL = Nothing
		
		' Only the first row is copied here; the following rows are read with LeProximo.
		With mDset
			
			If .EOF Then
				mRetorno = 1
			Else
				Call sMoveDados()
			End If
			
		End With
		
		Exit Sub
MontaSet_Error: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		Exit Sub
	End Sub
	''' <summary>
	''' Queries SAU_LOT_EPC_HIST alone by the full six-part key and leaves mChaveExiste and
	''' mBuscaChave for Salva; the row's values are not loaded into the fields. It returns False
	''' both when the row is absent and on any failure, and only mBuscaChave tells the two cases
	''' apart.
	''' </summary>
	Public Function BuscaChave() As Boolean
		'------------------------------------------------------------------------------------
		' Versao: 1 - 27/01/2001
		' Objetivo: Monta a tabela a partir da chave
		'------------------------------------------------------------------------------------
		
		Dim sSQL As String
		Dim dSet As ADODB.Recordset
		
		On Error GoTo BuscaChave_Error
		
		' Cleared first so that a refused or failed call leaves Salva blocked instead of reusing
		' an older result.
		mBuscaChave = False
		BuscaChave = False
		
		If mCnx Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			BuscaChave = False
			Exit Function
		End If
		If mTipoBanco = - 1 Then
			Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			BuscaChave = False
			Exit Function
		End If
		
		sSQL = "SELECT * FROM SAU_LOT_EPC_HIST"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " lemCodEmpresa =$[" & mlemCodEmpresa & "]"
		sSQL = sSQL & " AND lemNroFilial = %" & CStr(mlemNroFilial)
		sSQL = sSQL & " AND lemCodLotacao =$[" & mlemCodLotacao & "]"
		sSQL = sSQL & " AND lemCodEquipamento =$[" & mlemCodEquipamento & "]"
		sSQL = sSQL & " AND lemDataRegistro = @" & mlemDataRegistro
		sSQL = sSQL & " AND lemOperacao = %" & CStr(mlemOperacao)
		
		Dim argSQL = CR77Lib.oSQL
		If argSQL.CR_Traduz(sSQL, False) Then
			Dim argCnx = mCnx
			Dim argTexto = argSQL.CR_SQLGerado
			Dim argParam = CType(System.Reflection.Missing.Value, Object)
			dSet = argCnx.Execute(argTexto, argParam, 0)
		Else
			Call oErr.CR_ExibeErros(1019, argSQL.CR_MsgErro & vbNewLine & argSQL.CR_SQLGerado, 16, "Método: BuscaChave", 0)
			' The exit label releases the local recordset, and mBuscaChave stays False, so Salva
			' will refuse.
			GoTo BuscaChave_Exit
		End If
		argSQL = Nothing
		
		With dSet
			
			If .EOF Then
				mChaveExiste = False
				BuscaChave = False
			Else
				mChaveExiste = True
				BuscaChave = True
			End If
			
		End With
		
		mBuscaChave = True
		
BuscaChave_Exit: 
		dSet = Nothing
		Exit Function
BuscaChave_Error: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume BuscaChave_Exit
	End Function
	''' <summary>
	''' pModo 1 inserts and any other value updates, but only when the request agrees with the last
	''' BuscaChave: an insert needs the key to be absent and an update needs it present. A mismatch
	''' shows an error and sets Retorno to 2 without touching the table. Neither flag is refreshed
	''' here, so call BuscaChave again before another Salva.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		'---------------------------------------------------------------------
		' Versao: 1 - 18/01/2000
		' modo 1 -> inclusão, modo 2->alteração
		'---------------------------------------------------------------------
		
		Dim sSQL As String
		Dim iModo As Short
		
		
		On Error GoTo Salva_Error
		
		If mBuscaChave = False Then
			Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Example: key found with pModo 2 gives iModo 0 (UPDATE), key absent with pModo 1 gives
		' iModo 1 (INSERT), and the other two combinations stop here.
		If mChaveExiste = False Then
			If pModo <> 1 Then
				Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
				mRetorno = 2
				Exit Sub
			Else
				iModo = 1
			End If
		Else
			If pModo = 1 Then
				Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
				mRetorno = 2
				Exit Sub
			Else
				iModo = 0
			End If
		End If
		
' Retry point: the error handler resumes here when the error routine returns 4, and the same
' statement is rebuilt from the current field values and executed again.
Retenta: 
		If iModo = 1 Then
			sSQL = "INSERT INTO SAU_LOT_EPC_HIST("
			sSQL = sSQL & "lemCodEmpresa,"
			sSQL = sSQL & "lemNroFilial,"
			sSQL = sSQL & "lemCodLotacao,"
			sSQL = sSQL & "lemCodEquipamento,"
			sSQL = sSQL & "lemDataRegistro,"
			sSQL = sSQL & "lemOperacao,"
			sSQL = sSQL & "lemDataSaida,"
			sSQL = sSQL & "lemDataOperacao,"
			sSQL = sSQL & "lemDataRetorno,"
			sSQL = sSQL & "lemCodResponsavel,"
			sSQL = sSQL & "lemObservacao)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "$[" & mlemCodEmpresa & "]" & ","
			sSQL = sSQL & "%" & CStr(mlemNroFilial) & ","
			sSQL = sSQL & "$[" & mlemCodLotacao & "]" & ","
			sSQL = sSQL & "$[" & mlemCodEquipamento & "]" & ","
			' A blank or all-space date is stored as NULL, and any other date gets the @ marker;
			' an unassigned date string is Nothing, which Trim also treats as blank.
			If Trim(mlemDataRegistro) = "" Then
				sSQL = sSQL & "NULL" & ","
			Else
				sSQL = sSQL & "@" & mlemDataRegistro & ","
			End If
			sSQL = sSQL & "%" & CStr(mlemOperacao) & ","
			If Trim(mlemDataSaida) = "" Then
				sSQL = sSQL & "NULL" & ","
			Else
				sSQL = sSQL & "@" & mlemDataSaida & ","
			End If
			If Trim(mlemDataOperacao) = "" Then
				sSQL = sSQL & "NULL" & ","
			Else
				sSQL = sSQL & "@" & mlemDataOperacao & ","
			End If
			If Trim(mlemDataRetorno) = "" Then
				sSQL = sSQL & "NULL" & ","
			Else
				sSQL = sSQL & "@" & mlemDataRetorno & ","
			End If
			sSQL = sSQL & "%" & CStr(mlemCodResponsavel) & ","
			' Only the free-text Observacao passes through oLib.CR_fCheckTexto before it is
			' embedded in the statement.
			sSQL = sSQL & "$[" & oLib.CR_fCheckTexto(mlemObservacao) & "])"
		Else
			' The UPDATE changes only the non-key columns. The six key columns select the row, so
			' changing a key value through the properties targets a different row instead of
			' renaming this one.
			sSQL = "UPDATE SAU_LOT_EPC_HIST SET "
			sSQL = sSQL & " lemDataSaida = " & IIf(Trim(mlemDataSaida) = "", "NULL", "@" & mlemDataSaida) & ","
			sSQL = sSQL & " lemDataOperacao = " & IIf(Trim(mlemDataOperacao) = "", "NULL", "@" & mlemDataOperacao) & ","
			sSQL = sSQL & " lemDataRetorno = " & IIf(Trim(mlemDataRetorno) = "", "NULL", "@" & mlemDataRetorno) & ","
			sSQL = sSQL & " lemCodResponsavel = %" & CStr(mlemCodResponsavel) & ","
			sSQL = sSQL & " lemObservacao =$[" & oLib.CR_fCheckTexto(mlemObservacao) & "]"
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " lemCodEmpresa =$[" & mlemCodEmpresa & "]"
			sSQL = sSQL & " AND lemNroFilial = %" & CStr(mlemNroFilial)
			sSQL = sSQL & " AND lemCodLotacao =$[" & mlemCodLotacao & "]"
			sSQL = sSQL & " AND lemCodEquipamento =$[" & mlemCodEquipamento & "]"
			sSQL = sSQL & " AND lemDataRegistro = @" & mlemDataRegistro
			sSQL = sSQL & " AND lemOperacao = %" & CStr(mlemOperacao)
		End If
		
		Dim argSQL = CR77Lib.oSQL
		If argSQL.CR_Traduz(sSQL, False) Then
			Dim argCnx = mCnx
			Dim argTexto = argSQL.CR_SQLGerado
			Dim argParam = CType(System.Reflection.Missing.Value, Object)
			' No recordset is kept for the INSERT or UPDATE, and a runtime error jumps to
			' Salva_Error.
			argCnx.Execute(argTexto, argParam, -1)
		Else
			Call oErr.CR_ExibeErros(1019, argSQL.CR_MsgErro & vbNewLine & argSQL.CR_SQLGerado, 16, "Método: Salva", 0)
			mRetorno = 2
			Exit Sub
		End If
		argSQL = Nothing
		
        mRetorno = 0

Salva_Exit: 
		Exit Sub
Salva_Error: 
		' For any other answer from the error routine, Salva returns through Salva_Exit with
		' Retorno set to 2.
		If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
			Resume Retenta
		End If
		mRetorno = 2
		Resume Salva_Exit
	End Sub
	''' <summary>
	''' Copies the current row into every lem and eqi field, replacing DBNull with an empty string
	''' or 0. The key fields are overwritten too, so after LeProximo a following Exclui or Salva
	''' acts on the row just read. It expects the EQUIPAMENTO columns, so it suits only MontaSet's
	''' recordset; a missing column raises an error and Retorno becomes 2.
	''' </summary>
	Private Sub sMoveDados()
		'-----------------------------------------------------------------------------
		' versão:4 - 01/08/2000
		' Objetivo: Move os dados do dset para as propriedades da classe
		'-----------------------------------------------------------------------------
		
		On Error GoTo sMoveDados_Error
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
		Else
			
			With mDset
				
                If IsDBNull(.Fields("lemCodEmpresa").Value) Then
                    mlemCodEmpresa = ""
                Else
                    ' Non-null values are converted through Option Strict Off late binding. A
                    ' value that does not fit the field type, for example above 32767 for a Short,
                    ' raises an error that the handler below catches.
                    mlemCodEmpresa = .Fields("lemCodEmpresa").Value
                End If
                If IsDBNull(.Fields("lemNroFilial").Value) Then
                    mlemNroFilial = 0
                Else
                    mlemNroFilial = .Fields("lemNroFilial").Value
                End If
                If IsDBNull(.Fields("lemCodLotacao").Value) Then
                    mlemCodLotacao = ""
                Else
                    mlemCodLotacao = .Fields("lemCodLotacao").Value
                End If
                If IsDBNull(.Fields("lemCodEquipamento").Value) Then
                    mlemCodEquipamento = ""
                Else
                    mlemCodEquipamento = .Fields("lemCodEquipamento").Value
                End If
                If IsDBNull(.Fields("lemDataRegistro").Value) Then
                    mlemDataRegistro = ""
                Else
                    mlemDataRegistro = .Fields("lemDataRegistro").Value
                End If
                If IsDBNull(.Fields("lemOperacao").Value) Then
                    mlemOperacao = 0
                Else
                    mlemOperacao = .Fields("lemOperacao").Value
                End If
                If IsDBNull(.Fields("lemDataSaida").Value) Then
                    mlemDataSaida = ""
                Else
                    mlemDataSaida = .Fields("lemDataSaida").Value
                End If
                If IsDBNull(.Fields("lemDataOperacao").Value) Then
                    mlemDataOperacao = ""
                Else
                    mlemDataOperacao = .Fields("lemDataOperacao").Value
                End If
                If IsDBNull(.Fields("lemDataRetorno").Value) Then
                    mlemDataRetorno = ""
                Else
                    mlemDataRetorno = .Fields("lemDataRetorno").Value
                End If
                If IsDBNull(.Fields("lemCodResponsavel").Value) Then
                    mlemCodResponsavel = 0
                Else
                    mlemCodResponsavel = .Fields("lemCodResponsavel").Value
                End If
                If IsDBNull(.Fields("lemObservacao").Value) Then
                    mlemObservacao = ""
                Else
                    mlemObservacao = .Fields("lemObservacao").Value
                End If
                If IsDBNull(.Fields("eqiTipoEquipamento").Value) Then
                    meqiTipoEquipamento = ""
                Else
                    meqiTipoEquipamento = .Fields("eqiTipoEquipamento").Value
                End If
                If IsDBNull(.Fields("eqiValidadeEquipamento").Value) Then
                    meqiValidadeEquipamento = 0
                Else
                    meqiValidadeEquipamento = .Fields("eqiValidadeEquipamento").Value
                End If
                If IsDBNull(.Fields("eqiTpValidade").Value) Then
                    meqiTpValidade = 0
                Else
                    meqiTpValidade = .Fields("eqiTpValidade").Value
                End If
                If IsDBNull(.Fields("eqiExtValidadeCil").Value) Then
                    meqiExtValidadeCil = 0
                Else
                    meqiExtValidadeCil = .Fields("eqiExtValidadeCil").Value
                End If
                If IsDBNull(.Fields("eqiExtTpValidadeCil").Value) Then
                    meqiExtTpValidadeCil = 0
                Else
                    meqiExtTpValidadeCil = .Fields("eqiExtTpValidadeCil").Value
                End If
                If IsDBNull(.Fields("eqiExtValidadeTH").Value) Then
                    meqiExtValidadeTH = 0
                Else
                    meqiExtValidadeTH = .Fields("eqiExtValidadeTH").Value
                End If
                If IsDBNull(.Fields("eqiExtTpValidadeTH").Value) Then
                    meqiExtTpValidadeTH = 0
                Else
                    meqiExtTpValidadeTH = .Fields("eqiExtTpValidadeTH").Value
                End If
                If IsDBNull(.Fields("eqiExtValidadeInspecao").Value) Then
                    meqiExtValidadeInspecao = 0
                Else
                    meqiExtValidadeInspecao = .Fields("eqiExtValidadeInspecao").Value
                End If
                If IsDBNull(.Fields("eqiExtTpValidadeInspecao").Value) Then
                    meqiExtTpValidadeInspecao = 0
                Else
                    meqiExtTpValidadeInspecao = .Fields("eqiExtTpValidadeInspecao").Value
                End If
                If IsDBNull(.Fields("eqiMangValidadeTH").Value) Then
                    meqiMangValidadeTH = 0
                Else
                    meqiMangValidadeTH = .Fields("eqiMangValidadeTH").Value
                End If
                If IsDBNull(.Fields("eqiMangTpValidadeTH").Value) Then
                    meqiMangTpValidadeTH = 0
                Else
                    meqiMangTpValidadeTH = .Fields("eqiMangTpValidadeTH").Value
                End If
                If IsDBNull(.Fields("eqiMangValidadeInspecao").Value) Then
                    meqiMangValidadeInspecao = 0
                Else
                    meqiMangValidadeInspecao = .Fields("eqiMangValidadeInspecao").Value
                End If
                If IsDBNull(.Fields("eqiMangTpValidadeInspecao").Value) Then
                    meqiMangTpValidadeInspecao = 0
                Else
                    meqiMangTpValidadeInspecao = .Fields("eqiMangTpValidadeInspecao").Value
                End If
                If IsDBNull(.Fields("eqiExtDataFabricacao").Value) Then
                    meqiExtDataFabricacao = ""
                Else
                    meqiExtDataFabricacao = .Fields("eqiExtDataFabricacao").Value
                End If
				
			End With
			
			' Set only after all fields are copied; an error partway through leaves some fields
			' from the new row and the rest from the previous one.
			mRetorno = 0
			
		End If
		
		Exit Sub
		
sMoveDados_Error: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Deletes by the six-part key without checking the connection, BDClasse or BuscaChave. Retorno
	''' is 0 whenever the statement runs, including when no row matched, and 2 on a translation
	''' failure or runtime error.
	''' </summary>
	Public Sub Exclui()
		'----------------------------------------------------------------------------------
		'versão:1 - 19/01/2001
		'----------------------------------------------------------------------------------
		Dim sSQL As String
		
		On Error GoTo Exclui_Error
		
		sSQL = "DELETE FROM SAU_LOT_EPC_HIST"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " lemCodEmpresa =$[" & mlemCodEmpresa & "]"
		sSQL = sSQL & " AND lemNroFilial = %" & CStr(mlemNroFilial)
		sSQL = sSQL & " AND lemCodLotacao =$[" & mlemCodLotacao & "]"
		sSQL = sSQL & " AND lemCodEquipamento =$[" & mlemCodEquipamento & "]"
		sSQL = sSQL & " AND lemDataRegistro = @" & mlemDataRegistro
		sSQL = sSQL & " AND lemOperacao = %" & CStr(mlemOperacao)
		
		Dim argSQL = CR77Lib.oSQL
		If argSQL.CR_Traduz(sSQL, False) Then
			Dim argCnx = mCnx
			Dim argTexto = argSQL.CR_SQLGerado
			Dim argParam = CType(System.Reflection.Missing.Value, Object)
			argCnx.Execute(argTexto, argParam, -1)
		Else
			Call oErr.CR_ExibeErros(1019, argSQL.CR_MsgErro & vbNewLine & argSQL.CR_SQLGerado, 16, "Método: Exclui", 0)
			mRetorno = 2
			Exit Sub
		End If
		argSQL = Nothing
		
		mRetorno = 0
		
		Exit Sub
Exclui_Error: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Advances the MontaSet recordset and loads the next row, leaving Retorno at 1 at the end; a
	''' caller loops with MontaSet followed by LeProximo until Retorno is no longer 0.
	''' </summary>
	Public Sub LeProximo()
		'------------------------------------------------------------------------------------
		' Versao: 1 - 01/08/2000
		'------------------------------------------------------------------------------------
		
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		' Under On Error Resume Next a failing MoveNext, for example one already past the last
		' row, is skipped, and the EOF test below still reports 1.
		mDset.MoveNext()
		
		With mDset
			
			If .EOF Then
				mRetorno = 1
			Else
				Call sMoveDados()
			End If
			
		End With
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Only releases this object's references to the recordset and the connection; Close is not
	''' called on either of them.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		'------------------------------------------------------------------------------------
		' Versao: 1 - 08-01-2000
		' Objetivo: Encerra a classe fechando as conexões
		'------------------------------------------------------------------------------------
		
		On Error Resume Next
		
		mDset = Nothing
		
		mCnx = Nothing
		
	End Sub
	
	''' <summary>
	''' Setting mTipoBanco to -1 makes MontaSet and BuscaChave refuse to run until BDClasse is
	''' assigned. The numeric fields stay at 0 and the date strings stay Nothing, which Salva writes
	''' as NULL.
	''' </summary>
	Public Sub New()
		MyBase.New()
		'------------------------------------------------------------------------------------
		' Versao: 1 - 13/07/99
		' Objetivo: Inicializa as variáveis da classe
		'------------------------------------------------------------------------------------
		
		mChaveExiste = False
		mBuscaChave = False
		
		mCnx = Nothing
		
		mDset = Nothing
		
		mTipoBanco = - 1
		
		mlemCodEmpresa = ""
		mlemCodLotacao = ""
		mlemCodEquipamento = ""
		mlemObservacao = ""
		meqiTipoEquipamento = ""
        mlevDenomSituacao = ""

		Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Runs the cleanup from the finalizer when Dispose was not called.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_VB6()
		MyBase.Finalize()
	End Sub
	
	''' <summary>
	''' SuppressFinalize stops the finalizer from running the cleanup a second time.
	''' </summary>
	Public Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' The disposing flag is not consulted, so both the Dispose and finalizer paths run the same
	''' cleanup.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
