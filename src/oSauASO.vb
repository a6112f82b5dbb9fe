Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.VB6Methods
Friend Class oSauASO
	Implements IDisposable
	
	'Atributos do Layout
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' Set to True only after a BuscaChave whose query succeeded, and Salva refuses to run while it
	''' is False. No method resets it, so every later Salva reuses this flag and mvarChaveExiste
	''' from the most recent successful lookup.
	''' </summary>
	Private mvarBuscaChave As Boolean
	''' <summary>
	''' Connection supplied by the caller through BD. Every query runs on it, and the cleanup closes
	''' only mvarDset, never this connection.
	''' </summary>
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Shared cursor. MontaSet, MontaSetSau, MontaSetSauExames and NroRegistros each replace it,
	''' and the LeProximo methods advance whatever it currently holds, so the LeProximo variant used
	''' must match the method that opened the set.
	''' </summary>
	Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Status read through Retorno: 0 after a row was loaded or a write ran, 1 when there is no set
    ''' or no more rows, 2 on a missing connection, missing database type or caught error, and 15 or
    ''' 45 when Salva refuses the requested mode.
    ''' </summary>
    Dim mvarRetorno As Short
	''' <summary>
	''' When True, the Sau set builders drop the function, risk-group, risk and complementary-exam
	''' filters and return every matching row in a fixed order. Assigning BD also sets it to True.
	''' </summary>
	Dim mvarTotalSet As Boolean
	''' <summary>
	''' Only the value 9 has an effect: MontaSetSauExames then sorts by asoDataExameCompl
	''' descending, and any other value sorts ascending.
	''' </summary>
	Dim mvarOrdemSet As Short
	''' <summary>
	''' The value -1 from the constructor means not yet set, and MontaSet, NroRegistros, BuscaChave
	''' and the Sau set builders stop when they see it. Any other value is passed to the
	''' CR_FormatData helpers to format date literals.
	''' </summary>
	Dim mvarTipoBanco As Short
	''' <summary>
	''' When non-empty, its first mvarNroPosLot characters become a LIKE prefix on pfuCodLotacao in
	''' MontaSet and NroRegistros.
	''' </summary>
	Dim mvarCodLotac As String
	''' <summary>
	''' Starts at 0, so unless it is set, Left returns an empty prefix and the lotação filter
	''' becomes LIKE '%', which matches every non-null pfuCodLotacao.
	''' </summary>
	Dim mvarNroPosLot As Short
	
	'Propriedades do Layout
	Private masoCodEmpresa As String
	''' <summary>
	''' Filled from asoCodPessoa by the Sau loaders. The CodPessoa property reads mmteCodPessoa
	''' instead, and every SAU_ASO query and write takes its company and person key from the mmte
	''' fields.
	''' </summary>
	Private masoCodPessoa As Integer
	Private masoCodExameMedico As String
	Private masoDataExame As String
	Private masoNroReg As Short
	Private masoTipoReg As Short
	Private masoTipo1 As Short
	Private masoCodFuncao As Short
	Private masoTipo2 As Short
	Private masoCodGrupoRisco As Short
	Private masoCodRisco As Short
	Private masoTipo3 As Short
	Private masoCodExameMedicoCompl As String
	Private masoDataExameCompl As String
	Private masoDenomRisco As String
	Private masoDenomFuncao As String
	Private masoDenomExame As String
	
	'Retorno de joins
	
	Private mmteCodEmpresa As String
	''' <summary>
	''' The fields from here to mexpTipoExameOcup are loaded by sMoveDados from the MontaSet join.
	''' </summary>
	Private mmteNroFilialChave As Short
	Private mmteCodAgrupMatr As String
	Private mmteCandidato As Short
	Private mmteNroMatrExterno As Integer
	Private mmteCodPessoa As Integer
	Private mmteNomeExtenso As String
	Private mmteNroFilial As Short
	Private mmteUltSituacao As String
	Private mmteReserva As String
	Private mpfuCodLotacao As String
	Private mexpTipoExameOcup As Short
	
	''' <summary>
	''' Mapped to the column asoESDtAso in both loads and writes.
	''' </summary>
	Private masoDataAso As String
    ''' <summary>
    ''' Only sMoveDadosSau fills it, from the srs columns joined in MontaSetSau, and it is exposed
    ''' read-only through codAgente.
    ''' </summary>
    Private msrsCodAgente As String
	Private masoESprocRealizado As String
	
	''' <summary>
	''' Filled only from expTipoExameOcup by sMoveDados and never written to SAU_ASO.
	''' </summary>
	Public Property TipoExameOcup() As Short
		Get
			TipoExameOcup = mexpTipoExameOcup
		End Get
		Set(ByVal Value As Short)
			mexpTipoExameOcup = Value
		End Set
	End Property
	
	Public Property DenomExame() As String
		Get
			DenomExame = masoDenomExame
		End Get
		Set(ByVal Value As String)
			masoDenomExame = Value
		End Set
	End Property
	
	Public Property DenomFuncao() As String
		Get
			DenomFuncao = masoDenomFuncao
		End Get
		Set(ByVal Value As String)
			masoDenomFuncao = Value
		End Set
	End Property
	
	Public Property DenomRisco() As String
		Get
			DenomRisco = masoDenomRisco
		End Get
		Set(ByVal Value As String)
			masoDenomRisco = Value
		End Set
	End Property
	
	Public Property NroReg() As Short
		Get
			NroReg = masoNroReg
		End Get
		Set(ByVal Value As Short)
			masoNroReg = Value
		End Set
	End Property
	
    ''' <summary>
    ''' Length of the CodLotac prefix used in the LIKE filter. For example, CodLotac "010203" with
    ''' nroPosLot 4 filters on pfuCodLotacao LIKE '0102%'.
    ''' </summary>
    Public WriteOnly Property nroPosLot() As Short
        Set(ByVal Value As Short)
            mvarNroPosLot = Value
        End Set
    End Property
	''' <summary>
	''' Write-only filter. An empty string, the constructor default, leaves the lotação filter out.
	''' </summary>
	Public WriteOnly Property CodLotac() As String
		Set(ByVal Value As String)
			mvarCodLotac = Value
		End Set
	End Property		
	''' <summary>
	''' Backed by mmteCodEmpresa, the company key used by every query, BuscaChave, Salva and the
	''' delete methods.
	''' </summary>
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mmteCodEmpresa
		End Get
		Set(ByVal Value As String)
			mmteCodEmpresa = Value
		End Set
	End Property
	
	Public Property NroFilialChave() As Short
		Get
			NroFilialChave = mmteNroFilialChave
		End Get
		Set(ByVal Value As Short)
			mmteNroFilialChave = Value
		End Set
	End Property
	
	Public Property CodAgrupMatr() As String
		Get
			CodAgrupMatr = mmteCodAgrupMatr
		End Get
		Set(ByVal Value As String)
			mmteCodAgrupMatr = Value
		End Set
	End Property
	
	Public Property Candidato() As Short
		Get
			Candidato = mmteCandidato
		End Get
		Set(ByVal Value As Short)
			mmteCandidato = Value
		End Set
	End Property
	
	Public Property NroMatrExterno() As Integer
		Get
			NroMatrExterno = mmteNroMatrExterno
		End Get
		Set(ByVal Value As Integer)
			mmteNroMatrExterno = Value
		End Set
	End Property
	
	''' <summary>
	''' Zero means no person filter in MontaSet and NroRegistros. BuscaChave, Salva, ExcluiPessoa
	''' and the Sau set builders, however, always compare asoCodPessoa with it, 0 included.
	''' </summary>
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mmteCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mmteCodPessoa = Value
		End Set
	End Property
	
	Public Property NomeExtenso() As String
		Get
			NomeExtenso = mmteNomeExtenso
		End Get
		Set(ByVal Value As String)
			mmteNomeExtenso = Value
		End Set
	End Property
	
	Public Property CodLotacao() As String
		Get
			CodLotacao = mpfuCodLotacao
		End Get
		Set(ByVal Value As String)
			mpfuCodLotacao = Value
		End Set
	End Property
	
	''' <summary>
	''' Zero leaves the branch filter out of MontaSet and NroRegistros.
	''' </summary>
	Public Property NroFilial() As Short
		Get
			NroFilial = mmteNroFilial
		End Get
		Set(ByVal Value As Short)
			mmteNroFilial = Value
		End Set
	End Property
	
	''' <summary>
	''' Used as a filter or key in every query except the deletes and ExcluiImpressao. When it is
	''' empty, MontaSetSauExames drops both the exam code and the exam date filters.
	''' </summary>
	Public Property CodExameMedico() As String
		Get
			CodExameMedico = masoCodExameMedico
		End Get
		Set(ByVal Value As String)
			masoCodExameMedico = Value
		End Set
	End Property
	
	Public Property ESprocRealizado() As String
		Get
			ESprocRealizado = masoESprocRealizado
		End Get
		Set(ByVal Value As String)
			masoESprocRealizado = Value
		End Set
	End Property
	
	''' <summary>
	''' Empty until a MontaSetSau row is loaded, and sMoveDadosSauExames leaves it unchanged.
	''' </summary>
	Public ReadOnly Property codAgente() As String
		Get
			codAgente = msrsCodAgente
		End Get
	End Property
	
	''' <summary>
	''' Kept as text. Queries format it through CR_FormatData or CR_FormatDataEdit for the database
	''' type, and Salva inserts NULL when it is blank.
	''' </summary>
	Public Property DataExame() As String
		Get
			DataExame = masoDataExame
		End Get
		Set(ByVal Value As String)
			masoDataExame = Value
		End Set
	End Property
	
	Public Property DataAso() As String
		Get
			DataAso = masoDataAso
		End Get
		Set(ByVal Value As String)
			masoDataAso = Value
		End Set
	End Property
	
	Public Property TipoReg() As Short
		Get
			TipoReg = masoTipoReg
		End Get
		Set(ByVal Value As Short)
			masoTipoReg = Value
		End Set
	End Property
	
	Public Property Tipo1() As Short
		Get
			Tipo1 = masoTipo1
		End Get
		Set(ByVal Value As Short)
			masoTipo1 = Value
		End Set
	End Property
	
	Public Property CodFuncao() As Short
		Get
			CodFuncao = masoCodFuncao
		End Get
		Set(ByVal Value As Short)
			masoCodFuncao = Value
		End Set
	End Property
	
	Public Property Tipo2() As Short
		Get
			Tipo2 = masoTipo2
		End Get
		Set(ByVal Value As Short)
			masoTipo2 = Value
		End Set
	End Property
	
	Public Property CodGrupoRisco() As Short
		Get
			CodGrupoRisco = masoCodGrupoRisco
		End Get
		Set(ByVal Value As Short)
			masoCodGrupoRisco = Value
		End Set
	End Property
	
	Public Property CodRisco() As Short
		Get
			CodRisco = masoCodRisco
		End Get
		Set(ByVal Value As Short)
			masoCodRisco = Value
		End Set
	End Property
	
	Public Property Tipo3() As Short
		Get
			Tipo3 = masoTipo3
		End Get
		Set(ByVal Value As Short)
			masoTipo3 = Value
		End Set
	End Property
	
	Public Property CodExameMedicoCompl() As String
		Get
			CodExameMedicoCompl = masoCodExameMedicoCompl
		End Get
		Set(ByVal Value As String)
			masoCodExameMedicoCompl = Value
		End Set
	End Property
	
	Public Property DataExameCompl() As String
		Get
			DataExameCompl = masoDataExameCompl
		End Get
		Set(ByVal Value As String)
			masoDataExameCompl = Value
		End Set
	End Property
	
	''' <summary>
	''' Assigning a connection also switches TotalSet on, so a caller who wants the single-key Sau
	''' queries must set TotalSet to False after BD, not before.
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
	
	''' <summary>
	''' The codes are listed at mvarRetorno.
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
	''' Doubles each single quote so the value can sit between quotes in the SQL text; for example,
	''' D'AVILA becomes D''AVILA. All other characters pass through unchanged.
	''' </summary>
	Private Function fTextoSQL(ByVal pTexto As String) As String
		fTextoSQL = Replace(pTexto, "'", "''")
	End Function
	
	''' <summary>
	''' Opens the MATRICULA_EXTERNA/PESSOA_FUNC/EXAME_MEDICO_PESSOA join for one company, exam code
	''' and exam date. It loads the first row through sMoveDados and leaves the remaining rows for
	''' LeProximo.
	''' </summary>
	Public Sub MontaSet()
		Dim mvarSQL As String
		
		mvarSQL = ""
		' These checks run before On Error is active. They report through a message box and return
		' 2 without touching the current set.
		If mvarCn Is Nothing Then
			MsgBox6("oSauASO:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = - 1 Then
			MsgBox6("oSauASO:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo ErrorHandler
		
		' Close runs under the error handler, so a failure while closing the old set ends the call
		' with Retorno 2 and no new query.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		mvarSQL = "SELECT MATRICULA_EXTERNA.*, PESSOA_FUNC.pfuCodLotacao,EXAME_MEDICO_PESSOA.*"
		mvarSQL = mvarSQL & " FROM MATRICULA_EXTERNA, PESSOA_FUNC, EXAME_MEDICO_PESSOA"
		mvarSQL = mvarSQL & " WHERE "
        ' The three tables are joined only through these equalities on the person code.
        mvarSQL = mvarSQL & " mteCodPessoa = pfuCodPessoa"
        mvarSQL = mvarSQL & " AND pfuCodPessoa = expCodPessoa"
		mvarSQL = mvarSQL & " AND mteCodEmpresa ='" & fTextoSQL(mmteCodEmpresa) & "'"
		mvarSQL = mvarSQL & " AND expCodExameMedico ='" & fTextoSQL(masoCodExameMedico) & "'"
		mvarSQL = mvarSQL & " AND expDataExame = " & CR77Lib.oLib.CR_FormatData(masoDataExame, mvarTipoBanco)
		
		' Optional filters: a value of 0 or an empty lotação means the criterion is left out.
		If mmteNroFilial <> 0 Then
			mvarSQL = mvarSQL & " AND mteNroFilial = " & mmteNroFilial
		End If
		
		If mmteCodPessoa <> 0 Then
			mvarSQL = mvarSQL & " AND mteCodPessoa =" & mmteCodPessoa
		End If
		
		If mvarCodLotac <> "" Then
			' Left clips at the string's length, so a nroPosLot larger than the length of CodLotac
			' uses the whole code.
			mvarSQL = mvarSQL & " AND pfuCodLotacao like '" & fTextoSQL(VB.Left(mvarCodLotac, mvarNroPosLot)) & "%'"
		End If
		
		' The returned recordset becomes the shared cursor that LeProximo advances.
		mvarDset = mvarCn.Execute(mvarSQL, , 0)
		
		' An empty result gives 1 and changes no fields, so the properties keep the previous row's
		' values.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		' sMoveDados sets Retorno to 0, or to 2 if a field read fails.
		sMoveDados()
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Copies the current row of a MontaSetSau set into the aso fields and codAgente. DBNull
	''' becomes "" for text and 0 for numbers.
	''' </summary>
	Private Sub sMoveDadosSau()
		On Error GoTo ErrorHandler
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' Each column must exist in the set. A missing name raises an error that jumps to the
		' handler, and the fields read up to that point have already been replaced.
		If IsDbNull(mvarDset.Fields("asoCodEmpresa").Value) Then
			masoCodEmpresa = ""
		Else
			masoCodEmpresa = CStr(mvarDset.Fields("asoCodEmpresa").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoCodPessoa").Value) Then
			masoCodPessoa = 0
		Else
			masoCodPessoa = CInt(mvarDset.Fields("asoCodPessoa").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoCodExameMedico").Value) Then
			masoCodExameMedico = ""
		Else
			masoCodExameMedico = CStr(mvarDset.Fields("asoCodExameMedico").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoDataExame").Value) Then
			masoDataExame = ""
		Else
			masoDataExame = CStr(mvarDset.Fields("asoDataExame").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoNroReg").Value) Then
			masoNroReg = 0
		Else
			' CShort raises an overflow error for values outside -32768..32767, which also ends
			' with Retorno 2.
			masoNroReg = CShort(mvarDset.Fields("asoNroReg").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoTipoReg").Value) Then
			masoTipoReg = 0
		Else
			masoTipoReg = CShort(mvarDset.Fields("asoTipoReg").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoTipo1").Value) Then
			masoTipo1 = 0
		Else
			masoTipo1 = CShort(mvarDset.Fields("asoTipo1").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoCodFuncao").Value) Then
			masoCodFuncao = 0
		Else
			masoCodFuncao = CShort(mvarDset.Fields("asoCodFuncao").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoDenomFuncao").Value) Then
			masoDenomFuncao = ""
		Else
			masoDenomFuncao = CStr(mvarDset.Fields("asoDenomFuncao").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoTipo2").Value) Then
			masoTipo2 = 0
		Else
			masoTipo2 = CShort(mvarDset.Fields("asoTipo2").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoCodGrupoRisco").Value) Then
			masoCodGrupoRisco = 0
		Else
			masoCodGrupoRisco = CShort(mvarDset.Fields("asoCodGrupoRisco").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoCodRisco").Value) Then
			masoCodRisco = 0
		Else
			masoCodRisco = CShort(mvarDset.Fields("asoCodRisco").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoDenomRisco").Value) Then
			masoDenomRisco = ""
		Else
			masoDenomRisco = CStr(mvarDset.Fields("asoDenomRisco").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoTipo3").Value) Then
			masoTipo3 = 0
		Else
			masoTipo3 = CShort(mvarDset.Fields("asoTipo3").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoCodExameMedicoCompl").Value) Then
			masoCodExameMedicoCompl = ""
		Else
			masoCodExameMedicoCompl = CStr(mvarDset.Fields("asoCodExameMedicoCompl").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoDenomExame").Value) Then
			masoDenomExame = ""
		Else
			masoDenomExame = CStr(mvarDset.Fields("asoDenomExame").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoDataExameCompl").Value) Then
			masoDataExameCompl = ""
		Else
			masoDataExameCompl = CStr(mvarDset.Fields("asoDataExameCompl").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoESDtAso").Value) Then
			masoDataAso = ""
		Else
			masoDataAso = CStr(mvarDset.Fields("asoESDtAso").Value)
		End If
		If IsDbNull(mvarDset.Fields("asoESprocRealizado").Value) Then
			masoESprocRealizado = ""
		Else
			masoESprocRealizado = CStr(mvarDset.Fields("asoESprocRealizado").Value)
		End If
        ' This column comes only from the tables joined in MontaSetSau, so this loader fits sets
        ' opened by MontaSetSau and not those opened by MontaSetSauExames.
        If IsDbNull(mvarDset.Fields("srsCodAgente").Value) Then
            msrsCodAgente = ""
        Else
            msrsCodAgente = CStr(mvarDset.Fields("srsCodAgente").Value)
        End If

		' Reached only when every column was read and converted.
		mvarRetorno = 0
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mvarRetorno = 2
	End Sub

    ''' <summary>
    ''' Performs the same copy as sMoveDadosSau but skips srsCodAgente, because MontaSetSauExames
    ''' selects from SAU_ASO alone.
    ''' </summary>
    Private Sub sMoveDadosSauExames()
        On Error GoTo ErrorHandler

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDbNull(mvarDset.Fields("asoCodEmpresa").Value) Then
            masoCodEmpresa = ""
        Else
            masoCodEmpresa = CStr(mvarDset.Fields("asoCodEmpresa").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoCodPessoa").Value) Then
            masoCodPessoa = 0
        Else
            masoCodPessoa = CInt(mvarDset.Fields("asoCodPessoa").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoCodExameMedico").Value) Then
            masoCodExameMedico = ""
        Else
            masoCodExameMedico = CStr(mvarDset.Fields("asoCodExameMedico").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoDataExame").Value) Then
            masoDataExame = ""
        Else
            masoDataExame = CStr(mvarDset.Fields("asoDataExame").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoNroReg").Value) Then
            masoNroReg = 0
        Else
            masoNroReg = CShort(mvarDset.Fields("asoNroReg").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoTipoReg").Value) Then
            masoTipoReg = 0
        Else
            masoTipoReg = CShort(mvarDset.Fields("asoTipoReg").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoTipo1").Value) Then
            masoTipo1 = 0
        Else
            masoTipo1 = CShort(mvarDset.Fields("asoTipo1").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoCodFuncao").Value) Then
            masoCodFuncao = 0
        Else
            masoCodFuncao = CShort(mvarDset.Fields("asoCodFuncao").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoDenomFuncao").Value) Then
            masoDenomFuncao = ""
        Else
            masoDenomFuncao = CStr(mvarDset.Fields("asoDenomFuncao").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoTipo2").Value) Then
            masoTipo2 = 0
        Else
            masoTipo2 = CShort(mvarDset.Fields("asoTipo2").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoCodGrupoRisco").Value) Then
            masoCodGrupoRisco = 0
        Else
            masoCodGrupoRisco = CShort(mvarDset.Fields("asoCodGrupoRisco").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoCodRisco").Value) Then
            masoCodRisco = 0
        Else
            masoCodRisco = CShort(mvarDset.Fields("asoCodRisco").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoDenomRisco").Value) Then
            masoDenomRisco = ""
        Else
            masoDenomRisco = CStr(mvarDset.Fields("asoDenomRisco").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoTipo3").Value) Then
            masoTipo3 = 0
        Else
            masoTipo3 = CShort(mvarDset.Fields("asoTipo3").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoCodExameMedicoCompl").Value) Then
            masoCodExameMedicoCompl = ""
        Else
            masoCodExameMedicoCompl = CStr(mvarDset.Fields("asoCodExameMedicoCompl").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoDenomExame").Value) Then
            masoDenomExame = ""
        Else
            masoDenomExame = CStr(mvarDset.Fields("asoDenomExame").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoDataExameCompl").Value) Then
            masoDataExameCompl = ""
        Else
            masoDataExameCompl = CStr(mvarDset.Fields("asoDataExameCompl").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoESDtAso").Value) Then
            masoDataAso = ""
        Else
            masoDataAso = CStr(mvarDset.Fields("asoESDtAso").Value)
        End If
        If IsDbNull(mvarDset.Fields("asoESprocRealizado").Value) Then
            masoESprocRealizado = ""
        Else
            masoESprocRealizado = CStr(mvarDset.Fields("asoESprocRealizado").Value)
        End If

        mvarRetorno = 0
        Exit Sub

ErrorHandler:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mvarRetorno = 2
    End Sub
	
	''' <summary>
	''' Advances a set opened by MontaSetSau. Under On Error Resume Next a failing MoveNext does not
	''' stop the EOF test, and errors during the copy are reported by sMoveDadosSau's own handler.
	''' </summary>
	Public Sub LeProximoSau()
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		mvarDset.MoveNext()
		' Past the last row Retorno becomes 1, and the properties keep the last row's values.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		sMoveDadosSau()
	End Sub

    ''' <summary>
    ''' Counterpart of LeProximoSau for sets opened by MontaSetSauExames.
    ''' </summary>
    Public Sub LeProximoSauExames()
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        sMoveDadosSauExames()
    End Sub
	
	''' <summary>
	''' Checks whether a SAU_ASO row with the full key exists. The result goes both to the return
	''' value and to mvarChaveExiste for use by Salva.
	''' </summary>
	Public Function BuscaChave() As Boolean
		Dim mvarRs As ADODB.Recordset
		Dim mvarSQL As String
		
		mvarSQL = ""
		
		' Returns False here without touching mvarBuscaChave, so a flag left True by an earlier
		' call still lets Salva run.
		If mvarTipoBanco = - 1 Then
			MsgBox6("oSauASO:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		
		On Error GoTo ErrorHandler1
		
		' The key is company, person, exam code, exam date, function, risk group, risk,
		' complementary exam code and NroReg. Salva's UPDATE uses the same WHERE clause.
		mvarSQL = "SELECT * FROM SAU_ASO"
		mvarSQL = mvarSQL & " WHERE "
		mvarSQL = mvarSQL & " asoCodEmpresa ='" & fTextoSQL(mmteCodEmpresa) & "'"
		mvarSQL = mvarSQL & " AND asoCodPessoa = " & mmteCodPessoa
		mvarSQL = mvarSQL & " AND asoCodExameMedico ='" & fTextoSQL(masoCodExameMedico) & "'"
		mvarSQL = mvarSQL & " AND asoDataExame = " & CR77Lib.oLib.CR_FormatData(masoDataExame, mvarTipoBanco)
		mvarSQL = mvarSQL & " AND asoCodFuncao = " & masoCodFuncao
		mvarSQL = mvarSQL & " AND asoCodGrupoRisco = " & masoCodGrupoRisco
		mvarSQL = mvarSQL & " AND asoCodRisco = " & masoCodRisco
		mvarSQL = mvarSQL & " AND asoCodExameMedicoCompl ='" & fTextoSQL(masoCodExameMedicoCompl) & "'"
		mvarSQL = mvarSQL & " AND asoNroReg = " & masoNroReg
		
		' mvarCn is not checked first here, so a missing connection raises an error that
		' ErrorHandler1 handles.
		mvarRs = mvarCn.Execute(mvarSQL, , 0)
		
		If mvarRs.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		' Set only after the query succeeded.
		mvarBuscaChave = True
		
' The success path falls through into this label, so the temporary recordset is closed after both
' success and error.
ErrorHandler: 
		If Not mvarRs Is Nothing Then
			mvarRs.Close()
		End If
		mvarRs = Nothing
		Exit Function
		
' On error it reports the problem and clears mvarBuscaChave so that Salva refuses to run. It then
' resumes at ErrorHandler to release mvarRs.
ErrorHandler1: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume ErrorHandler
	End Function
	
	''' <summary>
	''' A pModo of 1 requests an INSERT, and any other value requests an UPDATE. The request must
	''' agree with the result of the last BuscaChave.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim mvarModo As Short
		Dim mvarSQL As String
		mvarSQL = ""
		
		' BuscaChave must have completed successfully at least once before this call.
		If Not mvarBuscaChave Then
			MsgBox6("olixo:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo ErrorHandler1
		
		' With no existing row, pModo 1 inserts and any other mode returns 45. With an existing
		' row, a mode other than 1 updates and pModo 1 returns 15. Neither refusal writes
		' anything.
		If Not mvarChaveExiste Then
			If pModo = 1 Then
				mvarModo = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo <> 1 Then
				mvarModo = 0
			Else
				mvarRetorno = 15
				Exit Sub
			End If
		End If
		
		' The column list and the VALUES list must stay in the same order, with exactly one value
		' built below for each column named here.
		If mvarModo = 1 Then
			mvarSQL = "INSERT INTO SAU_ASO("
			
			mvarSQL = mvarSQL & "asoCodEmpresa,"
			mvarSQL = mvarSQL & "asoCodPessoa,"
			mvarSQL = mvarSQL & "asoCodExameMedico,"
			mvarSQL = mvarSQL & "asoDataExame,"
			mvarSQL = mvarSQL & "asoNroReg,"
			mvarSQL = mvarSQL & "asoTipoReg,"
			mvarSQL = mvarSQL & "asoTipo1,"
			mvarSQL = mvarSQL & "asoCodFuncao,"
			mvarSQL = mvarSQL & "asoDenomFuncao,"
			mvarSQL = mvarSQL & "asoTipo2,"
			mvarSQL = mvarSQL & "asoCodGrupoRisco,"
			mvarSQL = mvarSQL & "asoCodRisco,"
			mvarSQL = mvarSQL & "asoDenomRisco,"
			mvarSQL = mvarSQL & "asoTipo3,"
			mvarSQL = mvarSQL & "asoCodExameMedicoCompl,"
			mvarSQL = mvarSQL & "asoDenomExame,"
			mvarSQL = mvarSQL & "asoDataExameCompl, asoESDtAso, asoESprocRealizado)"
			
			mvarSQL = mvarSQL & " VALUES ("
			
			mvarSQL = mvarSQL & "'" & fTextoSQL(mmteCodEmpresa) & "',"
			mvarSQL = mvarSQL & mmteCodPessoa & ","
			mvarSQL = mvarSQL & "'" & fTextoSQL(masoCodExameMedico) & "',"
			' A blank date is written as NULL, and any other text goes through CR_FormatDataEdit
			' for the current database type.
			If Trim(masoDataExame) = "" Then
				mvarSQL = mvarSQL & "NULL,"
			Else
				mvarSQL = mvarSQL & CR77Lib.oLib.CR_FormatDataEdit(masoDataExame, mvarTipoBanco, "") & ","
			End If
			mvarSQL = mvarSQL & masoNroReg & ","
			mvarSQL = mvarSQL & masoTipoReg & ","
			mvarSQL = mvarSQL & masoTipo1 & ","
			mvarSQL = mvarSQL & masoCodFuncao & ","
			' Denominations are passed through CR_fCheckTexto, while codes and asoESprocRealizado
			' are passed through fTextoSQL.
			mvarSQL = mvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(masoDenomFuncao) & "',"
			mvarSQL = mvarSQL & masoTipo2 & ","
			mvarSQL = mvarSQL & masoCodGrupoRisco & ","
			mvarSQL = mvarSQL & masoCodRisco & ","
			mvarSQL = mvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(masoDenomRisco) & "',"
			mvarSQL = mvarSQL & masoTipo3 & ","
			mvarSQL = mvarSQL & "'" & fTextoSQL(masoCodExameMedicoCompl) & "',"
			mvarSQL = mvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(masoDenomExame) & "',"
			If Trim(masoDataExameCompl) = "" Then
				mvarSQL = mvarSQL & "NULL,"
			Else
				mvarSQL = mvarSQL & CR77Lib.oLib.CR_FormatDataEdit(masoDataExameCompl, mvarTipoBanco, "") & ","
			End If
			If Trim(masoDataAso) = "" Then
				mvarSQL = mvarSQL & "NULL,"
			Else
				mvarSQL = mvarSQL & CR77Lib.oLib.CR_FormatDataEdit(masoDataAso, mvarTipoBanco, "") & ","
			End If
			mvarSQL = mvarSQL & "'" & fTextoSQL(masoESprocRealizado) & "')"
			
		Else
			' The update changes only non-key columns; the key columns appear only in the WHERE
			' clause.
			mvarSQL = "UPDATE SAU_ASO SET "
			
			mvarSQL = mvarSQL & "asoTipoReg = " & masoTipoReg & ","
			mvarSQL = mvarSQL & "asoTipo1 = " & masoTipo1 & ","
			mvarSQL = mvarSQL & "asoDenomFuncao ='" & CR77Lib.oLib.CR_fCheckTexto(masoDenomFuncao) & "',"
			mvarSQL = mvarSQL & "asoTipo2 = " & masoTipo2 & ","
			mvarSQL = mvarSQL & "asoDenomRisco ='" & CR77Lib.oLib.CR_fCheckTexto(masoDenomRisco) & "',"
			mvarSQL = mvarSQL & "asoTipo3 = " & masoTipo3 & ","
			mvarSQL = mvarSQL & "asoDenomExame ='" & CR77Lib.oLib.CR_fCheckTexto(masoDenomExame) & "',"
			' Here the test is IsDate6 rather than a blank check, so text that is not a valid date
			' is also stored as NULL.
			If Not IsDate6(masoDataExameCompl) Then
				mvarSQL = mvarSQL & "asoDataExameCompl = NULL,"
			Else
				mvarSQL = mvarSQL & "asoDataExameCompl = " & CR77Lib.oLib.CR_FormatDataEdit(masoDataExameCompl, mvarTipoBanco, "") & ","
			End If
			If Not IsDate6(masoDataAso) Then
				mvarSQL = mvarSQL & "asoESDtAso = NULL"
			Else
				mvarSQL = mvarSQL & "asoESDtAso = " & CR77Lib.oLib.CR_FormatDataEdit(masoDataAso, mvarTipoBanco, "")
			End If
			mvarSQL = mvarSQL & ", asoESprocRealizado ='" & fTextoSQL(masoESprocRealizado) & "'"
			
			' Uses the same key as BuscaChave. If key properties change between BuscaChave and
			' Salva, the update may match no row and Retorno is still 0.
			mvarSQL = mvarSQL & " WHERE "
			mvarSQL = mvarSQL & " asoCodEmpresa ='" & fTextoSQL(mmteCodEmpresa) & "'"
			mvarSQL = mvarSQL & " AND asoCodPessoa = " & mmteCodPessoa
			mvarSQL = mvarSQL & " AND asoCodExameMedico ='" & fTextoSQL(masoCodExameMedico) & "'"
			mvarSQL = mvarSQL & " AND asoDataExame = " & CR77Lib.oLib.CR_FormatData(masoDataExame, mvarTipoBanco)
			mvarSQL = mvarSQL & " AND asoCodFuncao = " & masoCodFuncao
			mvarSQL = mvarSQL & " AND asoCodGrupoRisco = " & masoCodGrupoRisco
			mvarSQL = mvarSQL & " AND asoCodRisco = " & masoCodRisco
			mvarSQL = mvarSQL & " AND asoCodExameMedicoCompl ='" & fTextoSQL(masoCodExameMedicoCompl) & "'"
			mvarSQL = mvarSQL & " AND asoNroReg = " & masoNroReg
		End If
		
		' Retorno becomes 0 only when Execute does not raise an error.
		mvarCn.Execute(mvarSQL)
		mvarRetorno = 0
		
' Shared exit label; the error path resumes here after setting Retorno to 2.
ErrorHandler: 
		Exit Sub
		
ErrorHandler1: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume ErrorHandler
	End Sub
	
	''' <summary>
	''' Copies the current row of a MontaSet set into the mte, pfu and exp fields, turning DBNull
	''' into "" or 0.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo ErrorHandler
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' Overwrites the company and person filter fields with the row's values. A later MontaSet
		' or NroRegistros that does not reset them therefore filters on the last loaded row.
		If IsDbNull(mvarDset.Fields("mteCodEmpresa").Value) Then
			mmteCodEmpresa = ""
		Else
			mmteCodEmpresa = CStr(mvarDset.Fields("mteCodEmpresa").Value)
		End If
		If IsDbNull(mvarDset.Fields("mteNroFilialChave").Value) Then
			mmteNroFilialChave = 0
		Else
			mmteNroFilialChave = CShort(mvarDset.Fields("mteNroFilialChave").Value)
		End If
		If IsDbNull(mvarDset.Fields("mteCodAgrupMatr").Value) Then
			mmteCodAgrupMatr = ""
		Else
			mmteCodAgrupMatr = CStr(mvarDset.Fields("mteCodAgrupMatr").Value)
		End If
		If IsDbNull(mvarDset.Fields("mteCandidato").Value) Then
			mmteCandidato = 0
		Else
			mmteCandidato = CShort(mvarDset.Fields("mteCandidato").Value)
		End If
		If IsDbNull(mvarDset.Fields("mteNroMatrExterno").Value) Then
			mmteNroMatrExterno = 0
		Else
			mmteNroMatrExterno = CInt(mvarDset.Fields("mteNroMatrExterno").Value)
		End If
		If IsDbNull(mvarDset.Fields("mteCodPessoa").Value) Then
			mmteCodPessoa = 0
		Else
			mmteCodPessoa = CInt(mvarDset.Fields("mteCodPessoa").Value)
		End If
		If IsDbNull(mvarDset.Fields("mteNomeExtenso").Value) Then
			mmteNomeExtenso = ""
		Else
			mmteNomeExtenso = CStr(mvarDset.Fields("mteNomeExtenso").Value)
		End If
		If IsDbNull(mvarDset.Fields("mteNroFilial").Value) Then
			mmteNroFilial = 0
		Else
			mmteNroFilial = CShort(mvarDset.Fields("mteNroFilial").Value)
		End If
		If IsDbNull(mvarDset.Fields("mteUltSituacao").Value) Then
			mmteUltSituacao = ""
		Else
			mmteUltSituacao = CStr(mvarDset.Fields("mteUltSituacao").Value)
		End If
		If IsDbNull(mvarDset.Fields("mteReserva").Value) Then
			mmteReserva = ""
		Else
			mmteReserva = CStr(mvarDset.Fields("mteReserva").Value)
		End If
		If IsDbNull(mvarDset.Fields("pfuCodLotacao").Value) Then
			mpfuCodLotacao = ""
		Else
			mpfuCodLotacao = CStr(mvarDset.Fields("pfuCodLotacao").Value)
		End If
		' This column comes from EXAME_MEDICO_PESSOA.*, which MontaSet selects alongside the join.
		If IsDbNull(mvarDset.Fields("expTipoExameOcup").Value) Then
			mexpTipoExameOcup = 0
		Else
			mexpTipoExameOcup = CShort(mvarDset.Fields("expTipoExameOcup").Value)
		End If
		
		' Reached only when every column read succeeded.
		mvarRetorno = 0
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Counts the rows MontaSet would return with the same filters. It returns 0 when the
	''' connection or database type is missing or the query fails.
	''' </summary>
	Public Function NroRegistros() As Integer
		Dim mvarSQL As String
		Dim mvarRs As ADODB.Recordset
		
		NroRegistros = 0
		mvarSQL = ""
		If mvarCn Is Nothing Then
			MsgBox6("oSauASO:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: NroRegistros")
			mvarRetorno = 2
			Exit Function
		End If
		
		If mvarTipoBanco = - 1 Then
			MsgBox6("oSauASO:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: NroRegistros")
			mvarRetorno = 2
			Exit Function
		End If
		
		On Error GoTo ErrorHandler
		
		' The count query reuses mvarDset, so any set opened by MontaSet is closed here, and a
		' following LeProximo would move past the single count row.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		' The WHERE clause mirrors MontaSet, so both must be changed together when filters change.
		mvarSQL = "SELECT count(*) AS C"
		mvarSQL = mvarSQL & " FROM MATRICULA_EXTERNA, PESSOA_FUNC, EXAME_MEDICO_PESSOA"
		mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " mteCodPessoa = pfuCodPessoa"
        mvarSQL = mvarSQL & " AND pfuCodPessoa = expCodPessoa"
		mvarSQL = mvarSQL & " AND mteCodEmpresa ='" & fTextoSQL(mmteCodEmpresa) & "'"
		mvarSQL = mvarSQL & " AND expCodExameMedico ='" & fTextoSQL(masoCodExameMedico) & "'"
		mvarSQL = mvarSQL & " AND expDataExame = " & CR77Lib.oLib.CR_FormatData(masoDataExame, mvarTipoBanco)
		
		If mmteNroFilial <> 0 Then
			mvarSQL = mvarSQL & " AND mteNroFilial = " & mmteNroFilial
		End If
		
		If mmteCodPessoa <> 0 Then
			mvarSQL = mvarSQL & " AND mteCodPessoa =" & mmteCodPessoa
		End If
		
		If mvarCodLotac <> "" Then
			mvarSQL = mvarSQL & " AND pfuCodLotacao like '" & fTextoSQL(VB.Left(mvarCodLotac, mvarNroPosLot)) & "%'"
		End If
		
		mvarDset = mvarCn.Execute(mvarSQL, , 0)
		
		' Success does not set Retorno, so it keeps whatever value an earlier call left.
		NroRegistros = mvarDset.Fields("c").Value
		Exit Function
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: NroRegistros")
		mvarRetorno = 2
	End Function
	
	''' <summary>
	''' Deletes every SAU_ASO row of the company in CodEmpresa, regardless of person or exam.
	''' </summary>
	Public Sub Exclui()
		Dim mvarSQL As String
		
		mvarSQL = ""
		On Error GoTo ErrorHandler
		
		mvarSQL = "DELETE FROM SAU_ASO"
		mvarSQL = mvarSQL & " WHERE "
		mvarSQL = mvarSQL & " asoCodEmpresa ='" & fTextoSQL(mmteCodEmpresa) & "'"
		mvarCn.Execute(mvarSQL)
		mvarRetorno = 0
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Deletes every SAU_ASO row of one company and person, and a person code of 0 is compared
	''' literally.
	''' </summary>
	Public Sub ExcluiPessoa()
		Dim mvarSQL As String
		
		mvarSQL = ""
		On Error GoTo ErrorHandler
		
		mvarSQL = "DELETE FROM SAU_ASO"
		mvarSQL = mvarSQL & " WHERE "
		mvarSQL = mvarSQL & " asoCodEmpresa ='" & fTextoSQL(mmteCodEmpresa) & "'"
		mvarSQL = mvarSQL & " AND asoCodPessoa = " & mmteCodPessoa
		mvarCn.Execute(mvarSQL)
		mvarRetorno = 0
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Sets asoNroReg to 0 on every company row that carries the current NroReg. For example, with
	''' NroReg 12 every row of the company numbered 12 becomes 0, while with NroReg 0 the update
	''' changes nothing.
	''' </summary>
	Public Sub ExcluiImpressao()
		Dim mvarSQL As String
		
		mvarSQL = ""
		On Error GoTo ErrorHandler
		
		mvarSQL = "UPDATE SAU_ASO SET "
		mvarSQL = mvarSQL & "asoNroReg = 0"
		
		mvarSQL = mvarSQL & " WHERE "
		mvarSQL = mvarSQL & " asoCodEmpresa ='" & fTextoSQL(mmteCodEmpresa) & "'"
		mvarSQL = mvarSQL & " AND asoNroReg = " & masoNroReg
		
		mvarCn.Execute(mvarSQL)
		' Success leaves Retorno unchanged.
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ExcluiImpressão")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Builds the SAU_ASO/SAU_CAD_RISCO/EMPRESA_DESCRITOR query in marked text and passes it to
	''' CR_Traduz. It runs the generated SQL and loads the first row through sMoveDadosSau.
	''' </summary>
	Public Sub MontaSetSau()
		On Error GoTo ErrorHandler
		Dim mvarSQL As String
		
		mvarSQL = ""
		If mvarCn Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = - 1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mvarRetorno = 2
			Exit Sub
		End If
		
		' Closes the old set only if it is open, then starts from a fresh Recordset, which the
		' Execute below replaces with the returned one.
		If Not mvarDset Is Nothing AndAlso mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
		mvarDset = New ADODB.Recordset
		
		mvarSQL = "SELECT * FROM SAU_ASO, SAU_CAD_RISCO, EMPRESA_DESCRITOR"
		mvarSQL = mvarSQL & " WHERE "
		' Values are written unescaped between markers: $[...] around text, % before numbers and @
		' before the date. The whole text goes to CR_Traduz, and only its CR_SQLGerado output is
		' executed.
		mvarSQL = mvarSQL & " asoCodEmpresa =$[" & mmteCodEmpresa & "]"
		mvarSQL = mvarSQL & " AND asoCodPessoa = %" & mmteCodPessoa
        ' The risk row is reached through the company descriptor: srsCodEmpresa must equal
        ' dcrCodEmpExMed of the ASO's company, and the risk group and risk must also match.
        mvarSQL = mvarSQL & " AND asoCodEmpresa = dcrCodEmpresa"
        mvarSQL = mvarSQL & " AND srsCodEmpresa = dcrCodEmpExMed"
		mvarSQL = mvarSQL & " AND srsCodGrupoRisco =  asoCodGrupoRisco"
		mvarSQL = mvarSQL & " AND srsCodRisco =  asoCodRisco"
		mvarSQL = mvarSQL & " AND asoCodExameMedico =$[" & masoCodExameMedico & "]"
		mvarSQL = mvarSQL & " AND asoDataExame = @" & masoDataExame
		' Without TotalSet, the filters pin down one function, risk and complementary exam. With
		' TotalSet, every row for the exam date comes back ordered by asoTipoReg.
		If Not mvarTotalSet Then
			mvarSQL = mvarSQL & " AND asoCodFuncao = %" & masoCodFuncao
			mvarSQL = mvarSQL & " AND asoCodGrupoRisco = %" & masoCodGrupoRisco
			mvarSQL = mvarSQL & " AND asoCodRisco = %" & masoCodRisco
			mvarSQL = mvarSQL & " AND asoCodExameMedicoCompl =$[" & masoCodExameMedicoCompl & "]"
		Else
			mvarSQL = mvarSQL & " Order By asoTipoReg ASC"
		End If

        Dim mvarCRSql As CRSql80.CRSql
        mvarCRSql = CR77Lib.oSQL

        With mvarCRSql
            ' When CR_Traduz returns False, the error message and the generated text are shown and
            ' Retorno is set to 2.
            If .CR_Traduz(mvarSQL, False) Then
                mvarDset = mvarCn.Execute(.CR_SQLGerado, , 0)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, mvarCRSql.CR_MsgErro & vbNewLine & mvarCRSql.CR_SQLGerado, 16, "Método: MontaSet", 0)
                mvarRetorno = 2
                Exit Sub
            End If
        End With
        mvarCRSql = Nothing

        ' No rows gives 1; otherwise sMoveDadosSau sets Retorno to 0 or 2.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        sMoveDadosSau()
        Exit Sub
ErrorHandler:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mvarRetorno = 2
	End Sub

    ''' <summary>
    ''' Works like MontaSetSau but reads SAU_ASO alone and loads rows through sMoveDadosSauExames,
    ''' so codAgente is not refreshed.
    ''' </summary>
    Public Sub MontaSetSauExames()
        On Error GoTo ErrorHandler
        Dim mvarSQL As String

        mvarSQL = ""
        If mvarCn Is Nothing Then
            Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If

        If Not mvarDset Is Nothing AndAlso mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
        mvarDset = New ADODB.Recordset

        mvarSQL = "SELECT * FROM SAU_ASO"
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " asoCodEmpresa =$[" & mmteCodEmpresa & "]"
        mvarSQL = mvarSQL & " AND asoCodPessoa = %" & mmteCodPessoa
        ' An empty exam code drops both the exam and date filters, returning every ASO row of the
        ' person.
        If masoCodExameMedico <> "" Then
            mvarSQL = mvarSQL & " AND asoCodExameMedico =$[" & masoCodExameMedico & "]"
            mvarSQL = mvarSQL & " AND asoDataExame = @" & masoDataExame
        End If
        If Not mvarTotalSet Then
            mvarSQL = mvarSQL & " AND asoCodFuncao = %" & masoCodFuncao
            mvarSQL = mvarSQL & " AND asoCodGrupoRisco = %" & masoCodGrupoRisco
            mvarSQL = mvarSQL & " AND asoCodRisco = %" & masoCodRisco
            mvarSQL = mvarSQL & " AND asoCodExameMedicoCompl =$[" & masoCodExameMedicoCompl & "]"
        Else
            ' For example, OrdemSet 9 lists the latest complementary exam date first, while 0, the
            ' default, lists the oldest first.
            If mvarOrdemSet = 9 Then
                mvarSQL = mvarSQL & " Order By asoDataExameCompl DESC"
            Else
				mvarSQL = mvarSQL & " Order By asoDataExameCompl ASC"
			End If
        End If

        Dim mvarCRSql As CRSql80.CRSql
        mvarCRSql = CR77Lib.oSQL

        With mvarCRSql
            If .CR_Traduz(mvarSQL, False) Then
                mvarDset = mvarCn.Execute(.CR_SQLGerado, , 0)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, mvarCRSql.CR_MsgErro & vbNewLine & mvarCRSql.CR_SQLGerado, 16, "Método: MontaSet", 0)
                mvarRetorno = 2
                Exit Sub
            End If
        End With
        mvarCRSql = Nothing

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        sMoveDadosSauExames()
        Exit Sub
ErrorHandler:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mvarRetorno = 2
    End Sub
	
	''' <summary>
	''' Advances a set opened by MontaSet and reloads the properties through sMoveDados.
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
			Exit Sub
		End If
		sMoveDados()
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Called from both Finalize and Dispose. On Error Resume Next ignores a failing Close, and the
	''' connection is left untouched.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	''' <summary>
	''' TipoBanco starts at -1 so that queries refuse to run until it is set. Numeric fields not
	''' listed here start at 0, and TotalSet starts at False.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		mvarTipoBanco = - 1
		mvarCodLotac = ""
		masoCodEmpresa = ""
		masoCodExameMedico = ""
		masoCodExameMedicoCompl = ""
		masoDenomRisco = ""
		masoDenomFuncao = ""
		masoDenomExame = ""
		mmteCodEmpresa = ""
		mmteCodAgrupMatr = ""
		mmteNomeExtenso = ""
		mmteUltSituacao = ""
		mmteReserva = ""
		mpfuCodLotacao = ""
		msrsCodAgente = ""
		masoESprocRealizado = ""
		Class_Initialize_VB6()
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_VB6()
		MyBase.Finalize()
	End Sub
#Region "IDisposable_Support "
	''' <summary>
	''' Runs the cleanup once and suppresses the finalizer so the garbage collector does not repeat
	''' Class_Terminate_VB6.
	''' </summary>
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(False)
		GC.SuppressFinalize(Me)
	End Sub
	
	''' <summary>
	''' The disposing flag is ignored, and both paths only close the recordset.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
#End Region 
End Class
