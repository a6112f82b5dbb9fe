Option Strict Off
Option Explicit On

Imports VB6 = VBLibrary.VB6Methods

Friend Class oSauMedMovim
	Implements System.IDisposable
	
	'Dados deste objeto
	Const mcNomeTabela As String = "oSauMedMovim"
	
	''' <summary>
	''' Set by BuscaChave to whether a row with the full six-column key exists. Salva reads it to
	''' choose between INSERT and UPDATE.
	''' </summary>
	Private mvarChaveExiste As Boolean
	
	''' <summary>
	''' Becomes True only when BuscaChave finishes without error. Salva refuses to run while it is
	''' False.
	''' </summary>
	Private mvarBuscaChave As Boolean
	
	''' <summary>
	''' The connection assigned through BD. Every query method executes on it.
	''' </summary>
	Private mvarCn As ADODB.Connection
	
	''' <summary>
	''' MontaSet opens this result set and LeProximo walks it. sMoveDados copies its current row
	''' into the fields.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	
	''' <summary>
	''' Result code of the last call: 0 success, 1 no row, 2 error or missing setup. Salva also sets
	''' 15 when an insert meets an existing key and 45 when an update finds no key.
	''' </summary>
	Private mvarRetorno As Short
	
	''' <summary>
	''' When True, MontaSet lists every matching movement in order. When False, it narrows to the
	''' single date and operation held in the fields.
	''' </summary>
	Private mvarTotalSet As Boolean
	
	Private mvarOrdemSet As Short
	
	''' <summary>
	''' Passed to the CR77Lib date formatting calls so date literals suit the database in use.
	''' </summary>
	Private mvarTipoBanco As Short
	
	'Dados dessa tabela
	Private mmmvCodEmpresa As String
	Private mmmvNroFilial As Short
	Private mmmvCodLotacao As String
	''' <summary>
	''' In MontaSet, 0 means no medicine filter. The other query methods use it as part of the key.
	''' </summary>
	Private mmmvCodMedicamento As Integer
	''' <summary>
	''' Declared as Object so it can hold either the date read from the row or "" when that column
	''' is NULL.
	''' </summary>
	Private mmmvDataRegistro As Object
	Private mmmvOperacao As String
	Private mmmvValorAquisicao As Double
	Private mmmvQtdeMovimentada As Double
	
	'Campos adicionais
	Private mmdcDenomMedicamento As String
	''' <summary>
	''' Both additional fields come only from the columns MontaSet joins in. BuscaChave never fills
	''' them.
	''' </summary>
	Private mmdcNomeQtdeMedicamento As String
	
	Public ReadOnly Property DenomMedicamento() As String
		Get
			DenomMedicamento = mmdcDenomMedicamento
		End Get
	End Property
	
	Public ReadOnly Property NomeQtdeMedicamento() As String
		Get
			NomeQtdeMedicamento = mmdcNomeQtdeMedicamento
		End Get
	End Property
	
	'Dados dessa tabela
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mmmvCodEmpresa
		End Get
		Set(ByVal value As String)
			mmmvCodEmpresa = Value
		End Set
	End Property
	
	Public Property NroFilial() As Short
		Get
			NroFilial = mmmvNroFilial
		End Get
		Set(ByVal value As Short)
			mmmvNroFilial = Value
		End Set
	End Property
	
	Public Property CodLotacao() As String
		Get
			CodLotacao = mmmvCodLotacao
		End Get
		Set(ByVal value As String)
			mmmvCodLotacao = Value
		End Set
	End Property
	
	''' <summary>
	''' Any value, 0 included, is used literally as a key by BuscaChave, Salva and Exclui.
	''' </summary>
	Public Property CodMedicamento() As Integer
		Get
			CodMedicamento = mmmvCodMedicamento
		End Get
		Set(ByVal value As Integer)
			mmmvCodMedicamento = Value
		End Set
	End Property
	
	''' <summary>
	''' Salva writes NULL for a blank value. BuscaChave, Exclui and the UPDATE path instead format
	''' it with CR_FormatData.
	''' </summary>
	Public Property DataRegistro() As Object
		Get
			DataRegistro = mmmvDataRegistro
		End Get
		Set(ByVal value As Object)
			mmmvDataRegistro = Value
		End Set
	End Property
	
	Public Property Operacao() As String
		Get
			Operacao = mmmvOperacao
		End Get
		Set(ByVal value As String)
			mmmvOperacao = Value
		End Set
	End Property
	
	Public Property ValorAquisicao() As Double
		Get
			ValorAquisicao = mmmvValorAquisicao
		End Get
		Set(ByVal value As Double)
			mmmvValorAquisicao = Value
		End Set
	End Property
	
	Public Property QtdeMovimentada() As Double
		Get
			QtdeMovimentada = mmmvQtdeMovimentada
		End Get
		Set(ByVal value As Double)
			mmmvQtdeMovimentada = Value
		End Set
	End Property
	
	'Dados da classe
	
	
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Setting BD also switches MontaSet to list mode, so a caller wanting one movement
			' must set TotalSet to False after assigning BD, not before.
			mvarTotalSet = True
		End Set
	End Property
	
	''' <summary>
	''' Read this after each call to MontaSet, BuscaChave, Salva, Exclui or LeProximo to learn the
	''' outcome.
	''' </summary>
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
	''' Builds a join of movements, quantity types and medicines, opens it on mvarDset and loads the
	''' first row. For example, with TotalSet True and CodMedicamento 0, it returns every movement
	''' of the company, branch and lotacao, newest date first.
	''' </summary>
	Public Sub MontaSet(ByVal pEmpExMed As String)
		Dim sSql As String
		'
		sSql = ""
		'
		If (mvarCn Is Nothing) Then
			' These checks come before On Error, so a missing setup shows a message and sets
			' Retorno 2 without reaching the error handler.
			Call VB6.MsgBox6(mcNomeTabela & ":Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		'
		If mvarTipoBanco = -1 Then
			Call VB6.MsgBox6(mcNomeTabela & ":Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		'
		On Error GoTo MontaSet_Err
		'
        If Not (mvarDset Is Nothing) Then
            ' Closing the previous result set lets MontaSet be called repeatedly with new filters.
            mvarDset.Close()
            mvarDset = Nothing
        End If
        '
        sSql = "SELECT SAU_MEDICAMENTO_MOVIM.*,"
		' The alias TPQ is the field name sMoveDados reads for the quantity unit name.
		sSql = sSql & " TPQTDE.cadDenominacao as TPQ, SAU_MEDICAMENTO.*"
		' The three tables are joined by the conditions in the WHERE clause rather than by JOIN
		' syntax.
		sSql = sSql & " FROM SAU_MEDICAMENTO_MOVIM, TPQTDE, SAU_MEDICAMENTO"
		sSql = sSql & " WHERE "
		'
		sSql = sSql & " mmvCodEmpresa ='" & Replace(mmmvCodEmpresa, "'", "''") & "'"
		sSql = sSql & " AND mmvNroFilial = " & mmmvNroFilial
		sSql = sSql & " AND mmvCodLotacao ='" & Replace(mmmvCodLotacao, "'", "''") & "'"
		'
		If mmmvCodMedicamento <> 0 Then
			sSql = sSql & " AND mmvCodMedicamento = " & mmmvCodMedicamento
		End If
		'
		sSql = sSql & " AND mmvCodMedicamento = mdcCodMedicamento"
		' pEmpExMed is the company whose medicine catalogue is joined, which need not be the
		' company of the movement.
		sSql = sSql & " AND mdcCodEmpresa = '" & Replace(pEmpExMed, "'", "''") & "'"
		sSql = sSql & " AND mdcTipoQuantidade = TPQTDE.cadCodDetAssunto"
		'
		If mvarTotalSet = False Then
			' The date is formatted for mvarTipoBanco, which the earlier check guarantees is no
			' longer -1.
			sSql = sSql & " AND mmvDataRegistro = " & CR77Lib.oLib.CR_FormatData(mmmvDataRegistro, mvarTipoBanco)
			sSql = sSql & " AND mmvOperacao ='" & Replace(mmmvOperacao, "'", "''") & "'"
		Else
			sSql = sSql & " ORDER BY mmvDataRegistro DESC, mmvOperacao ASC, mmvCodMedicamento ASC"
		End If
		'
        mvarDset = mvarCn.Execute(sSql, , 0)
        '
        If mvarDset.EOF Then
            ' Retorno 1 means no rows matched; the properties keep their previous values.
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If
		'
		Exit Sub
		'
MontaSet_Err: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub
	
	
    ''' <summary>
    ''' Looks up the full key in a separate recordset, so the position of mvarDset is untouched.
    ''' Returns True when the row exists and sets the flags Salva depends on.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim sSql As String = ""

        Dim rdSet As ADODB.Recordset

        ' TipoBanco is -1 until set, and the date literal cannot be formatted without it. This
        ' exit leaves the result False and the BuscaChave flag unchanged, and Retorno is not set
        ' here.
        If mvarTipoBanco = -1 Then
            Call VB6.MsgBox6(mcNomeTabela & ":Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo BuscaChave_Err

        sSql = "SELECT * FROM SAU_MEDICAMENTO_MOVIM"
        sSql = sSql & " WHERE "
        '
        sSql = sSql & " mmvCodEmpresa ='" & Replace(mmmvCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND mmvNroFilial = " & mmmvNroFilial
        sSql = sSql & " AND mmvCodLotacao ='" & Replace(mmmvCodLotacao, "'", "''") & "'"
        '
        sSql = sSql & " AND mmvCodMedicamento = " & mmmvCodMedicamento
        '
        sSql = sSql & " AND mmvDataRegistro = " & CR77Lib.oLib.CR_FormatData(mmmvDataRegistro, mvarTipoBanco)
        '
        sSql = sSql & " AND mmvOperacao ='" & Replace(mmmvOperacao, "'", "''") & "'"

        '
        rdSet = mvarCn.Execute(sSql, , 0)
        '
        If rdSet.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' Set on both the found and not-found paths, since either answer lets Salva decide.
        mvarBuscaChave = True

BuscaChave_Fim:
        ' rdSet is still Nothing if Execute failed, so it is only closed when it was opened.
        If Not rdSet Is Nothing Then
            rdSet.Close()
        End If

        rdSet = Nothing

        Exit Function

BuscaChave_Err: 
        ' After reporting, control resumes at BuscaChave_Fim so the recordset is still closed.
        ' Clearing mvarBuscaChave makes a later Salva stop with Retorno 2.
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False

        Resume BuscaChave_Fim

    End Function
	
	
	''' <summary>
	''' pModo 1 requests an insert and any other value an update, matched against the result of the
	''' last BuscaChave. For example, a found key with pModo 2 produces an UPDATE, while the same
	''' key with pModo 1 returns 15 and writes nothing.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		Dim lNovo As Boolean
		Dim sSql As String
		'
		sSql = ""
		'
		If mvarBuscaChave = False Then
			Call VB6.MsgBox6(mcNomeTabela & ":Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo Salva_Err
		'
		If mvarChaveExiste = False Then
			If pModo <> 1 Then
				' Update requested, but no row with this key exists.
				mvarRetorno = 45
				Exit Sub
			Else
				lNovo = True
			End If
		Else
			If pModo = 1 Then
				' Insert requested, but the key already exists.
				mvarRetorno = 15
				Exit Sub
			Else
				lNovo = False
			End If
		End If
		'
		If lNovo = True Then
			'
			sSql = "INSERT INTO SAU_MEDICAMENTO_MOVIM("
			'
			sSql = sSql & "mmvCodEmpresa,"
			sSql = sSql & "mmvNroFilial,"
			sSql = sSql & "mmvCodLotacao,"
			sSql = sSql & "mmvCodMedicamento,"
			sSql = sSql & "mmvDataRegistro,"
			sSql = sSql & "mmvOperacao,"
			sSql = sSql & "mmvValorAquisicao,"
			sSql = sSql & "mmvQtdeMovimentada)"
			sSql = sSql & " VALUES ("
			'
			sSql = sSql & "'" & Replace(mmmvCodEmpresa, "'", "''") & "',"
			sSql = sSql & mmmvNroFilial & ","
			sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mmmvCodLotacao) & "',"
			sSql = sSql & mmmvCodMedicamento & ","
			' A blank date, which sMoveDados stores when the column is NULL, is written as NULL
			' instead of a formatted date.
			If Trim(CStr(mmmvDataRegistro)) = "" Then
				sSql = sSql & "NULL,"
			Else
				sSql = sSql & CR77Lib.oLib.CR_FormatDataEdit(mmmvDataRegistro, mvarTipoBanco, "") & ","
			End If
			sSql = sSql & "'" & Replace(mmmvOperacao, "'", "''") & "',"
			' Numeric values pass through CR_DesformatVlr before being concatenated into the
			' statement.
			sSql = sSql & CR77Lib.oLib.CR_DesformatVlr(mmmvValorAquisicao) & ","
			sSql = sSql & CR77Lib.oLib.CR_DesformatVlr(mmmvQtdeMovimentada) & ")"
			'
		Else
			'
			sSql = "UPDATE SAU_MEDICAMENTO_MOVIM SET "
			'
			sSql = sSql & "mmvValorAquisicao = " & CR77Lib.oLib.CR_DesformatVlr(mmmvValorAquisicao) & ","
			sSql = sSql & "mmvQtdeMovimentada = " & CR77Lib.oLib.CR_DesformatVlr(mmmvQtdeMovimentada)
			sSql = sSql & " WHERE "
			
			sSql = sSql & " mmvCodEmpresa ='" & Replace(mmmvCodEmpresa, "'", "''") & "'"
			sSql = sSql & " AND mmvNroFilial = " & mmmvNroFilial
			sSql = sSql & " AND mmvCodLotacao ='" & Replace(mmmvCodLotacao, "'", "''") & "'"
			'
			sSql = sSql & " AND mmvCodMedicamento = " & mmmvCodMedicamento
			'
			sSql = sSql & " AND mmvDataRegistro = " & CR77Lib.oLib.CR_FormatData(mmmvDataRegistro, mvarTipoBanco)
			'
			sSql = sSql & " AND mmvOperacao ='" & Replace(mmmvOperacao, "'", "''") & "'"
			'
		End If
        ' Retorno becomes 0 only after Execute returns. A failure jumps to Salva_Err, which sets
        ' 2.
        mvarCn.Execute(sSql)
		'
		mvarRetorno = 0
		'
Salva_Fim: 
		Exit Sub
		'
Salva_Err: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume Salva_Fim
	End Sub
	
	
	''' <summary>
	''' Copies the current row into the properties, turning NULL into "" for text and the date, and
	''' 0 for numbers. A caller can check for an empty DataRegistro to spot a missing date.
	''' </summary>
	Private Sub sMoveDados()
		'
		On Error GoTo sMoveDados_Err
		'
		If (mvarDset Is Nothing) Then
			' Guards also cover calls from LeProximo, which reach here only on a non-EOF row.
			mvarRetorno = 1
			GoTo SaiClasse
		End If
		'
		If mvarDset.EOF Then
			mvarRetorno = 1
			GoTo SaiClasse
		End If
		'
		If IsDBNull(mvarDset.Fields("mmvCodEmpresa").Value) Then
			mmmvCodEmpresa = ""
		Else
			mmmvCodEmpresa = mvarDset.Fields("mmvCodEmpresa").Value
		End If
		If IsDBNull(mvarDset.Fields("mmvNroFilial").Value) Then
			mmmvNroFilial = 0
		Else
			mmmvNroFilial = mvarDset.Fields("mmvNroFilial").Value
		End If
		If IsDBNull(mvarDset.Fields("mmvCodLotacao").Value) Then
			mmmvCodLotacao = ""
		Else
			mmmvCodLotacao = mvarDset.Fields("mmvCodLotacao").Value
		End If
		If IsDBNull(mvarDset.Fields("mmvCodMedicamento").Value) Then
			mmmvCodMedicamento = 0
		Else
			mmmvCodMedicamento = mvarDset.Fields("mmvCodMedicamento").Value
		End If
		If IsDBNull(mvarDset.Fields("mmvDataRegistro").Value) Then
			mmmvDataRegistro = ""
		Else
			mmmvDataRegistro = mvarDset.Fields("mmvDataRegistro").Value
		End If
		If IsDBNull(mvarDset.Fields("mmvOperacao").Value) Then
			mmmvOperacao = ""
		Else
			mmmvOperacao = mvarDset.Fields("mmvOperacao").Value
		End If
		If IsDBNull(mvarDset.Fields("mmvValorAquisicao").Value) Then
			mmmvValorAquisicao = 0
		Else
			' Stored values pass through CR_fFormataValor before being assigned to the Double
			' fields.
			mmmvValorAquisicao = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("mmvValorAquisicao").Value)
		End If
		If IsDBNull(mvarDset.Fields("mmvQtdeMovimentada").Value) Then
			mmmvQtdeMovimentada = 0
		Else
			mmmvQtdeMovimentada = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("mmvQtdeMovimentada").Value)
		End If
		
		'Campos adicionais criados
		If IsDBNull(mvarDset.Fields("TPQ").Value) Then
			mmdcNomeQtdeMedicamento = ""
		Else
			mmdcNomeQtdeMedicamento = mvarDset.Fields("TPQ").Value
		End If
		If IsDBNull(mvarDset.Fields("mdcDenomMedicamento").Value) Then
			mmdcDenomMedicamento = ""
		Else
			mmdcDenomMedicamento = mvarDset.Fields("mdcDenomMedicamento").Value
		End If
		'
		mvarRetorno = 0
		'
SaiClasse: 
		Exit Sub
		'
sMoveDados_Err: 
		' Errors are reported under the name MoveDados, and Retorno 2 tells the caller the fields
		' may be partly filled.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	
	
	''' <summary>
	''' Deletes by the full key without requiring BuscaChave. Retorno becomes 0 whenever Execute
	''' does not raise, even if no row matched.
	''' </summary>
	Public Sub Exclui()
		
		Dim sSql As String
		'
		sSql = ""
		'
		On Error GoTo Exclui_Err
		'
		sSql = "DELETE FROM SAU_MEDICAMENTO_MOVIM"
		sSql = sSql & " WHERE "
		'
		sSql = sSql & " mmvCodEmpresa ='" & Replace(mmmvCodEmpresa, "'", "''") & "'"
		sSql = sSql & " AND mmvNroFilial = " & mmmvNroFilial
		sSql = sSql & " AND mmvCodLotacao ='" & Replace(mmmvCodLotacao, "'", "''") & "'"
		'
		sSql = sSql & " AND mmvCodMedicamento = " & mmmvCodMedicamento
		'
		sSql = sSql & " AND mmvDataRegistro = " & CR77Lib.oLib.CR_FormatData(mmmvDataRegistro, mvarTipoBanco)
		'
		sSql = sSql & " AND mmvOperacao ='" & Replace(mmmvOperacao, "'", "''") & "'"
        mvarCn.Execute(sSql)
		'
		mvarRetorno = 0
		'
		Exit Sub
		'
Exclui_Err: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	
	''' <summary>
	''' Errors are ignored here; Retorno 1 means there are no more rows or no result set exists, and
	''' on any other row the properties are refilled.
	''' </summary>
	Public Sub LeProximo()
		'
		On Error Resume Next
		'
		If (mvarDset Is Nothing) Then
			mvarRetorno = 1
			Exit Sub
		End If
		'
		mvarDset.MoveNext()
		'
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		'
	End Sub
	
	''' <summary>
	''' Runs from New and puts the object in its initial state: no connection, no result set, no key
	''' search done.
	''' </summary>
	Private Sub Class_Initialize_VB6()
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		' -1 marks the database type as not yet given, so MontaSet and BuscaChave refuse to build
		' date literals until TipoBanco is set.
		mvarTipoBanco = -1
		mmmvCodEmpresa = ""
		mmmvCodLotacao = ""
		mmmvOperacao = ""
		mmdcDenomMedicamento = ""
		mmdcNomeQtdeMedicamento = ""
	End Sub
	
	
	Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Only the result set is closed; the connection assigned through BD is left open.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		'
		On Error Resume Next
		'
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
		'
	End Sub
	
	
	''' <summary>
	''' SuppressFinalize stops the finalizer from running the same cleanup a second time.
	''' </summary>
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub

	''' <summary>
	''' The disposing flag is ignored, so explicit disposal and finalization perform the same
	''' result-set cleanup.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
    Protected Overrides Sub Finalize()
        ' Reached only when Dispose was never called, and still closes any open result set.
        Dispose(False)
        MyBase.Finalize()
    End Sub

End Class
