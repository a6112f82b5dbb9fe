Imports VBLibrary.VB6Methods

''' <summary>
''' Keeps one RELDOC_DETAL row in its fields and moves it between those fields and the database over
''' the ADO connection assigned through BD. Read methods load the current recordset row through
''' sMoveDados, and write methods build SQL from the fields. MontaSet, Salva, Exclui and LeProximo
''' report through Retorno instead of raising: 0 for success, 1 for no row, 2 for an error, and 15
''' or 45 from Salva.
''' </summary>
Friend Class o77RelDocUsuarioDetalhe
	Implements IDisposable

	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Holds the open result of the last MontaSet. LeProximo walks it and sMoveDados copies its
	''' current row into the fields, so it must stay open between those calls.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	Private mvarRetorno As Short
	Private mvarTipoBanco As Short
	''' <summary>
	''' When True, MontaSet with TpAcesso 0 returns every detail of CodIdent instead of a single
	''' row. Assigning BD also sets it True.
	''' </summary>
	Private mvarTotalSet As Boolean
	''' <summary>
	''' Zero selects the plain key lookup in MontaSet; any other value switches to the Escopo
	''' visibility filter.
	''' </summary>
	Private mvarTpAcesso As Short
	
	Private mrldCodIdent As String
	Public Property CodIdent() As String
		Get
            CodIdent = mrldCodIdent
        End Get
        Set(ByVal Value As String)
            mrldCodIdent = Value
        End Set
    End Property
    Private mrldCodDetal As String
	Public Property CodDetal() As String
		Get
            CodDetal = mrldCodDetal
        End Get
        Set(ByVal Value As String)
            mrldCodDetal = Value
        End Set
    End Property
    Private mrldDenominacao As String
	Public Property Denominacao() As String
		Get
            Denominacao = mrldDenominacao
        End Get
        Set(ByVal Value As String)
            mrldDenominacao = Value
        End Set
    End Property
    Private mrldNomeExt As String
	Public Property NomeExt() As String
		Get
            NomeExt = mrldNomeExt
        End Get
        Set(ByVal Value As String)
            mrldNomeExt = Value
        End Set
    End Property
    Private mrldNroTabelas As Short
	Public Property NroTabelas() As Short
		Get
            NroTabelas = mrldNroTabelas
        End Get
        Set(ByVal Value As Short)
            mrldNroTabelas = Value
        End Set
    End Property
    Private mrldReserva As String
	Public Property Reserva() As String
		Get
            Reserva = mrldReserva
        End Get
        Set(ByVal Value As String)
            mrldReserva = Value
        End Set
    End Property
    Private mrldEscopo As Short
	Public Property Escopo() As Short
		Get
            Escopo = mrldEscopo
        End Get
        Set(ByVal Value As Short)
            mrldEscopo = Value
        End Set
    End Property
    Private mrldNroModulo As Short
	Public Property NroModulo() As Short
		Get
            NroModulo = mrldNroModulo
        End Get
        Set(ByVal Value As Short)
            mrldNroModulo = Value
        End Set
    End Property
    Private mrldNivelAcesso As Short
	Public Property NivelAcesso() As Short
		Get
            NivelAcesso = mrldNivelAcesso
        End Get
        Set(ByVal Value As Short)
            mrldNivelAcesso = Value
        End Set
    End Property
    Private mrldIdDono As String
	Public Property IdDono() As String
		Get
            IdDono = mrldIdDono
        End Get
        Set(ByVal Value As String)
            ' The value is stored upper-case here. sMoveDados assigns the field directly, so after
            ' a load it holds the database text unchanged.
            mrldIdDono = UCase(Value)
        End Set
    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' The connection belongs to the caller and is never closed by this class. Setting it
            ' also forces TotalSet to True, so a caller who wants the single-row lookup in
            ' MontaSet must set TotalSet False after assigning BD.
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
		End Get
	End Property
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	Public WriteOnly Property TpAcesso() As Short
		Set(ByVal Value As Short)
			mvarTpAcesso = Value
		End Set
	End Property
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	''' <summary>
	''' Returns how many detail rows exist for pCodIndent: 0 when there are none, and -1 when no
	''' connection is set or the query fails. It does not touch Retorno or the loaded recordset.
	''' </summary>
	Function NroRegistros(ByVal pCodIndent As String) As Integer
		Dim lsSql As String
		Dim lrdset As ADODB.Recordset
		lsSql = ""
		If mvarCn Is Nothing Then
			MsgBox6("oRelatDetalhe:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			NroRegistros = -1
			Exit Function
		End If
		On Error GoTo L_CR_ERRO
		NroRegistros = 0
		lsSql = "SELECT count(*) as C FROM RELDOC_DETAL "
		' Single quotes in the key are doubled, so ab'c becomes ab''c and stays one SQL literal.
		lsSql = lsSql & " WHERE rldCodIdent='" & Replace(pCodIndent, "'", "''") & "'"
		
		lrdset = mvarCn.Execute(lsSql)
		' Prefixing "0" and converting back gives a number even from a Null. A count of 7 becomes
		' "07" and then 7, and a Null becomes "0" and then 0.
		NroRegistros = 0 & lrdset.Fields.Item("c").Value

L_Final: 
		'UPGRADE_NOTE: O objeto lrdset não pode ser destruído. Clique aqui para obter mais informações.
		If Not lrdset Is Nothing Then
			lrdset.Close()
		End If
		'UPGRADE_NOTE: O objeto lrdset não pode ser destruído. Clique aqui para obter mais informações.
		lrdset = Nothing
		Exit Function
		
L_CR_ERRO: 
		' The error goes to the shared handler and the function reports -1, which keeps 0 meaning
		' an empty match.
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: NroRegistros")
		NroRegistros = -1
		Resume L_Final
	End Function
	
	''' <summary>
	''' Opens the recordset for CodIdent and loads its first row into the fields. Retorno is 0 when
	''' a row was loaded, 1 when none matched, and 2 when there is no connection or the query fails.
	''' psLstPrfl is used only when TpAcesso is not 0.
	''' </summary>
	Sub MontaSet(Optional ByVal psLstPrfl As String = "")
		Dim lsSql As String
		
		On Error GoTo L_CR_ERRO
		
		
		lsSql = ""
		If mvarCn Is Nothing Then
			MsgBox6("oRelatDetalhe:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		' Any previous result is closed first, so calling MontaSet again discards the position
		' reached with LeProximo.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		lsSql = "SELECT * FROM RELDOC_DETAL "
		lsSql = lsSql & " WHERE rldCodIdent = '" & Replace(mrldCodIdent, "'", "''") & "'"
		' With TpAcesso 0, TotalSet False fetches the one row keyed by CodIdent and CodDetal.
		' TotalSet True fetches all details of CodIdent, ordered by CodDetal.
		If mvarTpAcesso = 0 Then
			If Not mvarTotalSet Then
				lsSql = lsSql & " AND rldCodDetal = '" & Replace(mrldCodDetal, "'", "''") & "'"
			Else
                lsSql = lsSql & " ORDER BY rldCodDetal"
            End If
        Else
            ' Within the CodIdent, rows with Escopo 0 or Null are returned to any caller. Escopo 1
            ' rows are returned only when their owner is in psLstPrfl and their module equals
            ' NroModulo. Escopo 2 rows are returned only when the owner equals IdDono.
            lsSql = lsSql & " AND ((rldEscopo=0 OR rldEscopo is NULL) "
		    ' psLstPrfl is inserted unchanged, so it must already be a non-empty comma-separated
		    ' list of SQL literals, for example 'ADM','GER'.
		    lsSql = lsSql & " OR (rldEscopo=1 AND rldIdDono IN (" & psLstPrfl & ")"
		    lsSql = lsSql & " AND rldNroModulo=" & mrldNroModulo & ")"
            lsSql = lsSql & " OR (rldEscopo=2 AND rldIdDono='" & Replace(UCase(mrldIdDono), "'", "''") & "'))"
            lsSql = lsSql & " ORDER BY rldCodDetal"
        End If
        'UPGRADE_WARNING: O objeto mvarDset pode ter que ser definido com (Set). Clique aqui para obter mais informações.
        mvarDset = mvarCn.Execute(lsSql)
		' An empty result leaves the previous field values in place; only Retorno 1 signals that
		' nothing was loaded.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		sMoveDados()
		
L_Final: 
		Exit Sub
L_CR_ERRO: 
		' There is no Resume here, so the sub simply ends after the handler with Retorno 2.
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' pModo 1 inserts a new row from the fields; any other value updates the existing row with the
	''' same CodIdent and CodDetal. The row is looked up first. With pModo 1, an existing row gives
	''' Retorno 15; with another mode, a missing row gives Retorno 45. Nothing is written in either
	''' case.
	''' </summary>
	Sub Salva(ByVal pModo As Short)
		Dim lsSql As String
		Dim ltDSet As ADODB.Recordset
		Dim liInc As Short
		
		On Error GoTo L_CR_ERRO
		
		lsSql = "SELECT * FROM RELDOC_DETAL"
		lsSql = lsSql & " WHERE "
		lsSql = lsSql & " rldCodIdent ='" & Replace(mrldCodIdent, "'", "''") & "'"
		lsSql = lsSql & " AND rldCodDetal ='" & Replace(mrldCodDetal, "'", "''") & "'"
		'UPGRADE_WARNING: O objeto ltDSet pode ter que ser definido com (Set). Clique aqui para obter mais informações.
		ltDSet = mvarCn.Execute(lsSql)
		If ltDSet.EOF Then
			If pModo = 1 Then
				liInc = 1
			Else
				mvarRetorno = 45
				GoTo L_Final
			End If
		Else
			If pModo <> 1 Then
				liInc = 0
			Else
				mvarRetorno = 15
				GoTo L_Final
			End If
		End If
		
		
		If liInc = 1 Then
			lsSql = "INSERT INTO RELDOC_DETAL("
			lsSql = lsSql & " rldCodIdent,"
			lsSql = lsSql & " rldCodDetal,"
			lsSql = lsSql & " rldDenominacao,"
			lsSql = lsSql & " rldNomeExt,"
			lsSql = lsSql & " rldNroTabelas,"
			lsSql = lsSql & " rldReserva,"
			lsSql = lsSql & " rldEscopo,"
			lsSql = lsSql & " rldNroModulo,"
			lsSql = lsSql & " rldNivelAcesso,"
			lsSql = lsSql & "rldIdDono)"
			lsSql = lsSql & " VALUES ("
			lsSql = lsSql & "'" & Replace(mrldCodIdent, "'", "''") & "',"
			lsSql = lsSql & "'" & Replace(mrldCodDetal, "'", "''") & "',"
			' Free-text fields pass through CR77Lib.oLib.CR_fCheckTexto, while the key columns
			' have their quotes doubled with Replace. Numeric fields are written as bare numbers.
			lsSql = lsSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mrldDenominacao) & "',"
			lsSql = lsSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mrldNomeExt) & "',"
			lsSql = lsSql & mrldNroTabelas & ","
			lsSql = lsSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mrldReserva) & "',"
			lsSql = lsSql & mrldEscopo & ","
			lsSql = lsSql & mrldNroModulo & ","
			lsSql = lsSql & mrldNivelAcesso & ","
			lsSql = lsSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mrldIdDono) & "')"
		Else
			' The key columns appear only in the WHERE clause, so an update cannot move a row to
			' another CodIdent or CodDetal.
			lsSql = "UPDATE RELDOC_DETAL SET "
			lsSql = lsSql & "rldDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(mrldDenominacao) & "',"
			lsSql = lsSql & "rldNomeExt ='" & CR77Lib.oLib.CR_fCheckTexto(mrldNomeExt) & "',"
			lsSql = lsSql & "rldNroTabelas = " & mrldNroTabelas & ","
			lsSql = lsSql & "rldReserva ='" & CR77Lib.oLib.CR_fCheckTexto(mrldReserva) & "',"
			lsSql = lsSql & "rldEscopo = " & mrldEscopo & ","
			lsSql = lsSql & "rldNroModulo = " & mrldNroModulo & ","
			lsSql = lsSql & "rldNivelAcesso = " & mrldNivelAcesso & ","
			lsSql = lsSql & "rldIdDono ='" & CR77Lib.oLib.CR_fCheckTexto(mrldIdDono) & "'"
			lsSql = lsSql & " WHERE "
			lsSql = lsSql & " rldCodIdent ='" & Replace(mrldCodIdent, "'", "''") & "'"
			lsSql = lsSql & " AND rldCodDetal ='" & Replace(mrldCodDetal, "'", "''") & "'"
			
		End If
		
		
		mvarCn.Execute(lsSql, , -1)
		' Retorno is set only after Execute returns. A failing statement jumps to the handler and
		' leaves Retorno 2.
		mvarRetorno = 0
		
L_Final: 
		'UPGRADE_NOTE: O objeto ltDSet não pode ser destruído. Clique aqui para obter mais informações.
		If Not ltDSet Is Nothing Then
			ltDSet.Close()
		End If
		'UPGRADE_NOTE: O objeto ltDSet não pode ser destruído. Clique aqui para obter mais informações.
		ltDSet = Nothing
		Exit Sub
		
L_CR_ERRO: 
		' With no connection assigned, the first Execute raises and this handler reports Retorno
		' 2.
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume L_Final
	End Sub
	
	''' <summary>
	''' Copies the current recordset row into the backing fields and replaces Null with a default:
	''' empty text for strings, 0 for NroTabelas and Escopo, and -1 for NroModulo and NivelAcesso.
	''' Retorno is 1 when there is no recordset or it is at EOF.
	''' </summary>
	Private Sub sMoveDados()

		On Error GoTo L_CR_ERRO
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mvarDset.Fields.Item("rldCodIdent").Value) Then
			mrldCodIdent = ""
		Else
            mrldCodIdent = mvarDset.Fields.Item("rldCodIdent").Value
        End If
        If IsDBNull(mvarDset.Fields.Item("rldCodDetal").Value) Then
            mrldCodDetal = ""
        Else
            mrldCodDetal = mvarDset.Fields.Item("rldCodDetal").Value
        End If
        If IsDBNull(mvarDset.Fields.Item("rldDenominacao").Value) Then
            mrldDenominacao = ""
        Else
            mrldDenominacao = mvarDset.Fields.Item("rldDenominacao").Value
        End If
        If IsDBNull(mvarDset.Fields.Item("rldNomeExt").Value) Then
            mrldNomeExt = ""
        Else
            mrldNomeExt = mvarDset.Fields.Item("rldNomeExt").Value
        End If
        If IsDBNull(mvarDset.Fields.Item("rldNroTabelas").Value) Then
            mrldNroTabelas = 0
        Else
            mrldNroTabelas = mvarDset.Fields.Item("rldNroTabelas").Value
        End If
        If IsDBNull(mvarDset.Fields.Item("rldReserva").Value) Then
            mrldReserva = ""
        Else
            mrldReserva = mvarDset.Fields.Item("rldReserva").Value
        End If
        ' This uses the same "0" prefix as NroRegistros: a Null becomes 0, and a stored 2 becomes
        ' "02" and then 2.
        mrldEscopo = 0 & mvarDset.Fields.Item("rldEscopo").Value
        If IsDBNull(mvarDset.Fields.Item("rldNroModulo").Value) Then
            mrldNroModulo = -1
        Else
            mrldNroModulo = mvarDset.Fields.Item("rldNroModulo").Value
        End If
        If IsDBNull(mvarDset.Fields.Item("rldNivelAcesso").Value) Then
            mrldNivelAcesso = -1
        Else
            mrldNivelAcesso = mvarDset.Fields.Item("rldNivelAcesso").Value
        End If
        ' Concatenating with "" turns a Null into an empty string. The upper-casing in the IdDono
        ' setter is bypassed here.
        mrldIdDono = "" & mvarDset.Fields.Item("rldIdDono").Value
        mvarRetorno = 0
		
L_Final: 
		Exit Sub
		
L_CR_ERRO: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Deletes the row keyed by CodIdent and CodDetal without checking that it exists, so Retorno 0
	''' does not prove a row was removed. The loaded fields are left as they were.
	''' </summary>
	Sub Exclui()
		Dim lsSql As String
		
		On Error GoTo L_CR_ERRO
		
L_Exclui: 
		lsSql = "DELETE FROM RELDOC_DETAL "
		lsSql = lsSql & " WHERE rldCodIdent='" & Replace(mrldCodIdent, "'", "''") & "'"
		lsSql = lsSql & " AND rldCodDetal ='" & Replace(mrldCodDetal, "'", "''") & "'"
		
		mvarCn.Execute(lsSql, , -1)
		mvarRetorno = 0
		Exit Sub
		
L_CR_ERRO: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Advances the recordset opened by MontaSet and loads the next row. Retorno 1 means the end
	''' was reached or MontaSet was never run. Errors raised inside this sub are not reported.
	''' </summary>
	Sub LeProximo()
		
		On Error Resume Next
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
        End If
        'UPGRADE_WARNING: O objeto mvarDset.MoveNext Método pode ter porções de comportamento tendenciosas. Clique aqui para obter mais informações.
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
    ''' Closes only the recordset this object opened; the connection passed in through BD stays open
    ''' for its owner.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        'UPGRADE_NOTE: O objeto mvarDset não pode ser destruído. Clique aqui para obter mais informações.
        mvarDset = Nothing
		
	End Sub
	
	''' <summary>
	''' Text fields start empty and numeric fields at 0, so TpAcesso 0 and TotalSet False are the
	''' defaults until they are set.
	''' </summary>
	Sub New()
		mvarCn = Nothing
		mvarDset = Nothing
        mrldCodIdent = ""
		mrldCodDetal = ""
		mrldDenominacao = ""
		mrldNomeExt = ""
		mrldReserva = ""
		mrldIdDono = ""
        Class_Initialize_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not used; both paths run the same cleanup.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
