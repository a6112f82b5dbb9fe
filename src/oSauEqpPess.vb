' Reads, inserts, updates and deletes rows of EQUIPAMENTO_PESSOA, each keyed by person code,
' equipment code and delivery date, over an ADODB connection the caller supplies through BD. The
' caller sets BD and TipoBanco, and optionally BDEsquema. To write, it fills the key, calls
' BuscaChave, then calls Salva. To read a list, it calls MontaSet, then LeProximo repeatedly over
' a cursor joined to EQUIPAMENTO and EMPRESA_DESCRITOR. sMoveDados copies the current cursor row
' into the property fields, so after each read the properties describe that row. Results go to
' Retorno: 0 done, 1 no row or end of cursor, 2 error, and Salva also returns 15 or 45.
Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Imports CR77Lib.oLib
Imports CR77Lib.oErr
Friend Class oSauEqpPess
	Implements System.IDisposable
	
	'*************************************************
	'* VARIAVEIS LOCAIS
	'*************************************************
	Private mvarChaveExiste As Boolean
	Private mvarBuscaChave As Boolean
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Cursor opened by MontaSet and advanced by LeProximo. It stays open between calls and is
	''' closed on the next MontaSet or on Dispose.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	Private mvarRetorno As Short
	''' <summary>
	''' True lists every matching row; False narrows MontaSet to the single row of the current key.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' The value -1, set in New, means "not informed", and MontaSet and BuscaChave stop on it.
	''' </summary>
	Private mvarTipoBanco As Short
	Private mvarBDEsquema As String
	'*************************************************
	'* VARIAVEIS DE PROPRIEDADES
	'*************************************************
	Private meqpCodPessoa As Integer
	Private meqpCodEquipamento As String
	''' <summary>
	''' Holds either the value read from the database or an empty string when the column was NULL.
	''' </summary>
	Private meqpDataEntrega As Object
	Private meqpRecibo As String
	Private meqpQuantidade As Single
	Private meqpReserva As String
	Private meqpDataDevolucao As Object
    Private meqiDenomEquip As String
    Private mvarCodEmpresa As String
    Private meqiValidadeEquipamento As Short
    Private meqiTpValidade As Short
    Private meqiTipoEquip As String
    ''' <summary>
    ''' When 2, MontaSet filters by equipment type instead of by equipment code.
    ''' </summary>
    Private meqiVerifVctoEpi As Short
	
	
    Public ReadOnly Property ValidadeEquipamento() As Short
        Get
            ValidadeEquipamento = meqiValidadeEquipamento
        End Get
    End Property

    Public ReadOnly Property TpValidade() As Short
        Get
            TpValidade = meqiTpValidade
        End Get
    End Property

	Public ReadOnly Property DenomEquip() As String
		Get
            DenomEquip = meqiDenomEquip
		End Get
	End Property
	
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = meqpCodPessoa
		End Get
		Set(ByVal Value As Integer)
			meqpCodPessoa = Value
		End Set
	End Property
    Public WriteOnly Property CodEmpresa() As String
        Set(ByVal Value As String)
            mvarCodEmpresa = Value
        End Set
    End Property
	
	Public Property CodEquipamento() As String
		Get
			CodEquipamento = meqpCodEquipamento
		End Get
		Set(ByVal Value As String)
			meqpCodEquipamento = Value
		End Set
	End Property
	
	Public Property TipoEquip() As String
		Get
            TipoEquip = meqiTipoEquip
		End Get
		Set(ByVal Value As String)
            meqiTipoEquip = Value
		End Set
	End Property
	
	Public Property DataEntrega() As Object
		Get
			DataEntrega = meqpDataEntrega
		End Get
		Set(ByVal Value As Object)
			meqpDataEntrega = Value
		End Set
	End Property
	
	Public Property Recibo() As String
		Get
			Recibo = meqpRecibo
		End Get
		Set(ByVal Value As String)
			meqpRecibo = Value
		End Set
	End Property
	
	Public Property Quantidade() As Single
		Get
			Quantidade = meqpQuantidade
		End Get
		Set(ByVal Value As Single)
			meqpQuantidade = Value
		End Set
	End Property
	
	Public Property Reserva() As String
		Get
			Reserva = meqpReserva
		End Get
		Set(ByVal Value As String)
			meqpReserva = Value
		End Set
	End Property
	
	Public Property DataDevolucao() As Object
		Get
			DataDevolucao = meqpDataDevolucao
		End Get
		Set(ByVal Value As Object)
			meqpDataDevolucao = Value
		End Set
	End Property
	
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			' Assigning BD switches TotalSet back on, so TotalSet = False only sticks if it is set
			' after BD.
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
	
	Public WriteOnly Property VerifVctoEpi() As Short
		Set(ByVal Value As Short)
			meqiVerifVctoEpi = Value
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
			' Appends a dot so the schema can be prefixed directly to table names, for example
			' "dbo" becomes "dbo.". An empty value leaves table names unqualified.
			If mvarBDEsquema <> "" Then
				If Right(mvarBDEsquema, 1) <> "." Then
					mvarBDEsquema = mvarBDEsquema & "."
				End If
			End If
		End Set
	End Property
	
	'*************************************************
	'* MONTA SET
	'*************************************************
	Public Sub MontaSet()
		Dim mvarSQL As String
		
		mvarSQL = ""
		
		If mvarCn Is Nothing Then
			MsgBox6("oSauEqpPess:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
		Else
			If mvarTipoBanco = -1 Then
				MsgBox6("oSauEqpPess:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
				mvarRetorno = 2
			Else
				On Error GoTo TrataErro
				
				' Closes a cursor left by an earlier MontaSet before replacing it.
				If mvarDset Is Nothing = False Then
					mvarDset.Close()
					mvarDset = Nothing
				End If
				
                ' Joins each person's equipment row to its equipment record and to the company
                ' descriptor rows of the company given in CodEmpresa.
                mvarSQL = "SELECT * FROM " & mvarBDEsquema & "EQUIPAMENTO_PESSOA, EQUIPAMENTO, EMPRESA_DESCRITOR"
				mvarSQL = mvarSQL & " WHERE "
                mvarSQL = mvarSQL & " eqpCodPessoa = " & CStr(meqpCodPessoa)
                mvarSQL = mvarSQL & " AND eqpCodEquipamento =  eqiCodEquipamento"
                mvarSQL = mvarSQL & " AND eqiCodEmpresa = dcrCodEmpEquip"
                ' Single quotes are doubled so the value stays one SQL string literal, for example
                ' O'Neil becomes 'O''Neil'. The same rule applies to every quoted key below.
                mvarSQL = mvarSQL & " AND dcrCodEmpresa = '" & Replace(mvarCodEmpresa, "'", "''") & "'"
				' The equipment-type filter takes precedence, so a non-empty CodEquipamento is
				' ignored here when VerifVctoEpi is 2.
				If meqiVerifVctoEpi = 2 Then
                    mvarSQL = mvarSQL & " AND eqiTipoEquipamento = '" & Replace(meqiTipoEquip, "'", "''") & "'"
				ElseIf meqpCodEquipamento <> "" Then 
					mvarSQL = mvarSQL & " AND eqpCodEquipamento ='" & Replace(meqpCodEquipamento, "'", "''") & "'"
				End If
				' Single-row mode adds the full key and no ORDER BY. Listing mode sorts by
				' delivery date, newest first only when OrdemSet is 2, with equipment code
				' ascending as the tie-break.
				If Not mvarTotalSet Then
					mvarSQL = mvarSQL & " AND eqpCodEquipamento ='" & Replace(meqpCodEquipamento, "'", "''") & "'"
					mvarSQL = mvarSQL & " AND eqpDataEntrega = " & CR_FormatData(CStr(meqpDataEntrega), mvarTipoBanco)
				Else
					If mvarOrdemSet = 2 Then
						mvarSQL = mvarSQL & " ORDER BY eqpDataEntrega DESC, eqpCodEquipamento  ASC"
					Else
						mvarSQL = mvarSQL & " ORDER BY eqpDataEntrega ASC, eqpCodEquipamento  ASC"
					End If
				End If
				mvarDset = mvarCn.Execute(mvarSQL,  , 0)
				
				' An empty result sets Retorno to 1 and keeps the property values. Otherwise the
				' first row is loaded at once, so callers read it before calling LeProximo.
				If mvarDset.EOF Then
					mvarRetorno = 1
				Else
					sMoveDados()
				End If
				Exit Sub
TrataErro: 
				CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
				mvarRetorno = 2
			End If
		End If
		
	End Sub
	
	'*************************************************
	'* BUSCA CHAVE
	'*************************************************
	Public Function BuscaChave() As Boolean
		Dim mvarSQL As String
		' This local recordset shadows the class cursor, so a key lookup does not disturb a list
		' opened by MontaSet.
		Dim mvarDset As ADODB.Recordset
		
		mvarSQL = ""
		
		If mvarTipoBanco = -1 Then
			MsgBox6("oSauEqpPess:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
		Else
			
			On Error GoTo TrataErro
            mvarSQL = "SELECT * FROM " & mvarBDEsquema & "EQUIPAMENTO_PESSOA"
			mvarSQL = mvarSQL & " WHERE "
			mvarSQL = mvarSQL & " eqpCodPessoa = " & CStr(meqpCodPessoa)
			mvarSQL = mvarSQL & " AND eqpCodEquipamento ='" & Replace(meqpCodEquipamento, "'", "''") & "'"
			mvarSQL = mvarSQL & " AND eqpDataEntrega = " & CR_FormatData(CStr(meqpDataEntrega), mvarTipoBanco)
			
			' The three key columns must match exactly, so a different delivery date counts as a
			' different row.
			mvarDset = mvarCn.Execute(mvarSQL,  , 0)
			
			If mvarDset.EOF Then
				mvarChaveExiste = False
				BuscaChave = False
			Else
				mvarChaveExiste = True
				BuscaChave = True
			End If
			
			' When TipoBanco is -1, this point is never reached and both flags keep their previous
			' values.
			mvarBuscaChave = True
Fecha: 
			If mvarDset Is Nothing = False Then
				mvarDset.Close()
			End If
			mvarDset = Nothing
			Exit Function
TrataErro: 
			CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
			mvarBuscaChave = False
			BuscaChave = False
			' Jumps back so the lookup cursor is closed even after an error.
			Resume Fecha
		End If
		
	End Function
	
	'*************************************************
	'* SALVA
	'*************************************************
	Public Sub Salva(ByVal pModo As Short)
		Dim mvarModo As Short
		Dim mvarSQL As String
		mvarSQL = ""
		
		If Not mvarBuscaChave Then
			MsgBox6("oSauEqpPess:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
		Else
			
			On Error GoTo TrataErro
			
			' pModo 1 means insert and any other value means update. An insert on an existing key
			' returns 15, and an update on a missing key returns 45, both without touching the
			' database.
			If mvarChaveExiste = False Then
				If pModo = 1 Then
					mvarModo = 1
				Else
					mvarRetorno = 45
					Exit Sub
				End If
			Else
				If pModo = 1 Then
					mvarRetorno = 15
					Exit Sub
				Else
					mvarModo = 0
				End If
			End If
			
' Target of the retry in TrataErro; the whole statement is rebuilt from the current fields.
Repete: 
			If mvarModo = 1 Then
                mvarSQL = "INSERT INTO " & mvarBDEsquema & "EQUIPAMENTO_PESSOA("
				mvarSQL = mvarSQL & "eqpCodPessoa,"
				mvarSQL = mvarSQL & "eqpCodEquipamento,"
				mvarSQL = mvarSQL & "eqpDataEntrega,"
				mvarSQL = mvarSQL & "eqpRecibo,"
				mvarSQL = mvarSQL & "eqpQuantidade,"
				mvarSQL = mvarSQL & "eqpReserva,"
				mvarSQL = mvarSQL & "eqpDataDevolucao)"
				mvarSQL = mvarSQL & " VALUES ("
				mvarSQL = mvarSQL & CStr(meqpCodPessoa) & ","
				mvarSQL = mvarSQL & "'" & Replace(meqpCodEquipamento, "'", "''") & "',"
				' An empty or blank date is written as NULL instead of being formatted.
				If Trim(CStr(meqpDataEntrega)) = "" Then
					mvarSQL = mvarSQL & "NULL,"
				Else
					mvarSQL = mvarSQL & CR_FormatDataEdit(CStr(meqpDataEntrega), mvarTipoBanco, "") & ","
				End If
				' Free-text columns pass through CR_fCheckTexto, while key values only have their
				' quotes doubled.
				mvarSQL = mvarSQL & "'" & CR_fCheckTexto(meqpRecibo) & "',"
				mvarSQL = mvarSQL & CR_DesformatVlr(CStr(meqpQuantidade)) & ","
				mvarSQL = mvarSQL & "'" & CR_fCheckTexto(meqpReserva) & "',"
				If Trim(CStr(meqpDataDevolucao)) = "" Then
					mvarSQL = mvarSQL & "NULL)"
				Else
					mvarSQL = mvarSQL & CR_FormatDataEdit(CStr(meqpDataDevolucao), mvarTipoBanco, "") & ")"
				End If
				
			Else
                ' The update never changes key columns; the key only selects the row. The return
                ' date becomes NULL whenever IsDate6 rejects it.
                mvarSQL = "UPDATE " & mvarBDEsquema & "EQUIPAMENTO_PESSOA SET "
				mvarSQL = mvarSQL & "eqpRecibo ='" & CR_fCheckTexto(meqpRecibo) & "',"
				mvarSQL = mvarSQL & "eqpQuantidade = " & CR_DesformatVlr(CStr(meqpQuantidade)) & ","
				mvarSQL = mvarSQL & "eqpReserva ='" & CR_fCheckTexto(meqpReserva) & "',"
				If Not IsDate6(meqpDataDevolucao) Then
					mvarSQL = mvarSQL & "eqpDataDevolucao = NULL"
				Else
					mvarSQL = mvarSQL & "eqpDataDevolucao = " & CR_FormatDataEdit(CStr(meqpDataDevolucao), mvarTipoBanco, "")
				End If
				mvarSQL = mvarSQL & " WHERE "
				mvarSQL = mvarSQL & " eqpCodPessoa = " & CStr(meqpCodPessoa)
				mvarSQL = mvarSQL & " AND eqpCodEquipamento ='" & Replace(meqpCodEquipamento, "'", "''") & "'"
				mvarSQL = mvarSQL & " AND eqpDataEntrega = " & CR_FormatData(CStr(meqpDataEntrega), mvarTipoBanco)
			End If
			
			mvarCn.Execute(mvarSQL,  , -1)
			mvarRetorno = 0
Sai: 
			Exit Sub
TrataErro: 
			' A handler result of 4 rebuilds and reruns the statement; any other result ends with
			' Retorno 2.
			If CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = 4 Then
				Resume Repete
			End If
			mvarRetorno = 2
			Resume Sai
		End If
		
	End Sub
	
	'*************************************************
	'* ROTINAS PRIVADAS
	'*************************************************
	
	'*************************************************
	'* MOVE OS DADOS
	'*************************************************
	Private Sub sMoveDados()
		On Error GoTo TrataErro
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' A NULL column becomes 0 or an empty string, so properties never hold DBNull.
		If IsDBNull(mvarDset.Fields("eqpCodPessoa").Value) Then
			meqpCodPessoa = 0
		Else
			meqpCodPessoa = mvarDset.Fields("eqpCodPessoa").Value
		End If
		If IsDBNull(mvarDset.Fields("eqpCodEquipamento").Value) Then
			meqpCodEquipamento = ""
		Else
			meqpCodEquipamento = mvarDset.Fields("eqpCodEquipamento").Value
		End If
		If IsDBNull(mvarDset.Fields("eqpDataEntrega").Value) Then
			meqpDataEntrega = ""
		Else
			meqpDataEntrega = mvarDset.Fields("eqpDataEntrega").Value
		End If
		If IsDBNull(mvarDset.Fields("eqpRecibo").Value) Then
			meqpRecibo = ""
		Else
			meqpRecibo = mvarDset.Fields("eqpRecibo").Value
		End If
		If IsDBNull(mvarDset.Fields("eqpQuantidade").Value) Then
			meqpQuantidade = 0
		Else
			' The quantity passes through CR_fFormataValor before being stored as a Single.
			meqpQuantidade = CR_fFormataValor(mvarDset.Fields("eqpQuantidade").Value)
		End If
		If IsDBNull(mvarDset.Fields("eqpReserva").Value) Then
			meqpReserva = ""
		Else
			meqpReserva = mvarDset.Fields("eqpReserva").Value
		End If
		If IsDBNull(mvarDset.Fields("eqpDataDevolucao").Value) Then
			meqpDataDevolucao = ""
		Else
			meqpDataDevolucao = mvarDset.Fields("eqpDataDevolucao").Value
		End If
		
		' These equipment columns come from the EQUIPAMENTO join, which only MontaSet's query
		' provides.
		If IsDBNull(mvarDset.Fields("eqiDenominacao").Value) Then
            meqiDenomEquip = ""
		Else
            meqiDenomEquip = mvarDset.Fields("eqiDenominacao").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiValidadeEquipamento").Value) Then
            meqiValidadeEquipamento = 0
        Else
            meqiValidadeEquipamento = mvarDset.Fields("eqiValidadeEquipamento").Value
        End If
        If IsDBNull(mvarDset.Fields("eqiTpValidade").Value) Then
            meqiTpValidade = 0
        Else
            meqiTpValidade = mvarDset.Fields("eqiTpValidade").Value
        End If
		If IsDBNull(mvarDset.Fields("eqiTipoEquipamento").Value) Then
            meqiTipoEquip = ""
		Else
            meqiTipoEquip = mvarDset.Fields("eqiTipoEquipamento").Value
		End If
		
		mvarRetorno = 0
		
		Exit Sub
TrataErro: 
		' A handler result of 5 skips the failing assignment and continues with the next column,
		' and Retorno can still end at 0. Any other result stops with Retorno 2.
		If CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados") = 5 Then
			Resume Next
		End If
		mvarRetorno = 2
	End Sub
	
	'*************************************************
	'* EXCLUI
	'*************************************************
	Public Sub Exclui()
		Dim mvarSQL As String
		mvarSQL = ""
		
		On Error GoTo TrataErro
		
        ' Deletes by the full key without needing BuscaChave, and reports 0 even when no row
        ' matched.
        mvarSQL = "DELETE FROM " & mvarBDEsquema & "EQUIPAMENTO_PESSOA"
		mvarSQL = mvarSQL & " WHERE "
		mvarSQL = mvarSQL & " eqpCodPessoa = " & CStr(meqpCodPessoa)
		mvarSQL = mvarSQL & " AND eqpCodEquipamento ='" & Replace(meqpCodEquipamento, "'", "''") & "'"
		mvarSQL = mvarSQL & " AND eqpDataEntrega = " & CR_FormatData(CStr(meqpDataEntrega), mvarTipoBanco)
		
		mvarCn.Execute(mvarSQL,  , -1)
		mvarRetorno = 0
		Exit Sub
TrataErro: 
		CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	'*************************************************
	'* LE PROXIMO REGISTRO
	'*************************************************
	Public Sub LeProximo()
		' Errors are silently ignored here. A cursor that is missing or past its end yields
		' Retorno 1, and otherwise the next row is loaded.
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
	''' Only the cursor is closed. The connection from BD is never closed by this class and stays
	''' with the caller.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If mvarDset Is Nothing = False Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	Public Sub New()
		MyBase.New()
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		' Sentinel that MontaSet and BuscaChave check for.
		mvarTipoBanco = -1
		mvarBDEsquema = ""
        meqpCodEquipamento = ""
        meqpRecibo = ""
        meqpReserva = ""
        meqiDenomEquip = ""
        mvarCodEmpresa = ""
        meqiTipoEquip = ""
		Class_Initialize_VB6()
	End Sub
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' Both the explicit Dispose and this overload run the same cleanup, whatever the value of
	''' disposing.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
