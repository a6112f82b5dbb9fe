' Loads, saves and deletes a person's medical exam records in table EXAME_MEDICO_PESSOA, one row
' at a time, through string-built SQL run on an ADODB connection. Before any database call the
' caller sets BD and TipoBanco and fills the key properties CodPessoa, CodExameMedico and
' DataExame. MontaSet opens a recordset, joined to EXAME_MEDICO, and copies its first row into the
' fields through sMoveDados; LeProximo then walks the remaining rows. Salva only works after
' BuscaChave has recorded whether the key exists, and it then picks INSERT or UPDATE. Every
' operation reports its outcome in Retorno instead of raising errors.
Option Strict Off
Option Explicit On

Imports ADODB
Imports CR77Lib.oLib
Imports CR77Lib.oErr
Imports VBLibrary.VB6Methods
''' <summary>
''' Holds one exam row as private fields. MontaSet and LeProximo fill them, Salva and Exclui read
''' them, and the open recordset mvarDset persists between calls, so the class keeps state across
''' calls.
''' </summary>
Friend Class oSauExmPess
	Implements System.IDisposable
	
	'Controle de revisão automático do VisualSourceSafe
	'$Revision: 1 $
	
	'##MODELID=6BC81D49029E
	'##ModelId=38C64FDC0260
    Private mvarChaveExiste As Boolean
    '##ModelId=38C65034023E
    Private mvarBuscaChave As Boolean
    '##ModelId=38C64FFE01F4
    Private mvarCn As ADODB.Connection
    '##ModelId=38C65023017A
    Private mvarDset As ADODB.Recordset
    '##ModelId=38C64FDC0280
    Private mvarRetorno As Short
    '##ModelId=38C64FDC02E4
    Private mvarTotalSet As Boolean
    '##ModelId=38C64FDC034E
    Private mvarOrdemSet As Short
    '##ModelId=38C64FDD000A
    Private mvarTipoBanco As Short
	
	'------------------------------------
	'Copiar estas rotinas para as Classes
	'------------------------------------
	'##ModelId=38C64FDD002A
    Private mexpCodPessoa As Integer
    '##ModelId=38C64FDD004E
    Private mexpCodExameMedico As String
    '##ModelId=38C64FDD0072
    Private mexpDataExame As String
    '##ModelId=38C64FDD008E
    Private mexpTipoExameOcup As Short
    '##ModelId=38C64FDD00B2
    Private mexpParecer As String
    '##ModelId=38C64FDD00D6
    Private mexpInterCpl As Short
    '##ModelId=38C64FDD00F0
    Private mexpCustoExame As Double
    '##ModelId=38C64FDD0114
    Private mexpObservacao As String
    '##ModelId=38C64FDD0140
    Private mexmDenominacao As String
    '##ModelId=38C64FDD0164
    Private mexmTipoExame As Short
    '##ModelId=38C64FDD0182
    Private mexpCodEmpresa As String
    '##ModelId=38C64FDD01CA
    Private mexpNroFilial As Short
    '##ModelId=38C64FDD01FA
    Private mexpCodLotacao As String
    '##ModelId=3D6ADE840226
    Private mexpNroMatrExterno As Integer
    '##ModelId=3EA5348D00DA
    Private mexpNroRegistro As Integer
    '##ModelId=3F7611870006
    Private mexpIdRelRisco As Short
    '##ModelId=40139BAE0204
    Private mexpAnalise As String
    '##ModelId=40139BC400C2
    Private mexpMatBiologico As String
    '##ModelId=428462070366
    Private mexpExameRefSeq As Short
    '##ModelId=428462530096
    Private mexpResNorAlt As Short
    '##ModelId=4284625301A2
    Private mexpResEstAgr As Short
    '##ModelId=428D30A900AA
    Private mexpResOcupNaoOcup As Short
    '##ModelId=42CD2A8802A8
    Private mexpReTesteCompl As Short
    '##ModelId=44C91B6A009E
    Private mvarCodCustom As String
    '##ModelId=44C91B6B0010
    Private mexpDataVecto As String
    Public Property ExameRefSeq() As Short
        Get
            ExameRefSeq = mexpExameRefSeq
        End Get
        Set(ByVal Value As Short)
            mexpExameRefSeq = Value
        End Set
    End Property
    Public Property ResNorAlt() As Short
        Get
            ResNorAlt = mexpResNorAlt
        End Get
        Set(ByVal Value As Short)
            mexpResNorAlt = Value
        End Set
    End Property
    Public Property ResOcupNaoOcup() As Short
        Get
            ResOcupNaoOcup = mexpResOcupNaoOcup
        End Get
        Set(ByVal Value As Short)
            mexpResOcupNaoOcup = Value
        End Set
    End Property
    Public Property ResEstAgr() As Short
        Get
            ResEstAgr = mexpResEstAgr
        End Get
        Set(ByVal Value As Short)
            mexpResEstAgr = Value
        End Set
    End Property
    Public Property IdRelRisco() As Short
        Get
            IdRelRisco = mexpIdRelRisco
        End Get
        Set(ByVal Value As Short)
            mexpIdRelRisco = Value
        End Set
    End Property
    Public Property Analise() As String
        Get
            Analise = mexpAnalise
        End Get
        Set(ByVal Value As String)
            mexpAnalise = Value
        End Set
    End Property
    Public Property MatBiologico() As String
        Get
            MatBiologico = mexpMatBiologico
        End Get
        Set(ByVal Value As String)
            mexpMatBiologico = Value
        End Set
    End Property
    Public Property CodEmpresa() As String
		Get
			CodEmpresa = mexpCodEmpresa
		End Get
		Set(ByVal Value As String)
			mexpCodEmpresa = Value
		End Set
    End Property

    ''' <summary>
    ''' Write-only property, and the class reads it only in its "CST0080" comparisons.
    ''' </summary>
    Public WriteOnly Property CodCustom() As String
        Set(ByVal Value As String)
            mvarCodCustom = Value
        End Set
    End Property

    Public Property CodLotacao() As String
		Get
			CodLotacao = mexpCodLotacao
		End Get
		Set(ByVal Value As String)
			mexpCodLotacao = Value
		End Set
	End Property
    Public Property NroFilial() As Short
		Get
			NroFilial = mexpNroFilial
		End Get
		Set(ByVal Value As Short)
			mexpNroFilial = Value
		End Set
	End Property
    '-- Solicitacao 27/03/01 - Opcao para PRORURAL
    Public Property NroMatrExterno() As Integer
        Get
            NroMatrExterno = mexpNroMatrExterno
        End Get
        Set(ByVal Value As Integer)
            mexpNroMatrExterno = Value
        End Set
    End Property

    Public Property NroRegistro() As Integer
		Get
			NroRegistro = mexpNroRegistro
		End Get
		Set(ByVal Value As Integer)
			mexpNroRegistro = Value
		End Set
	End Property
	'---------------------------------------------
	
	Function GetObserv() As String
        Dim sSql As String = ""
        On Error GoTo GetErr

        Dim rs As ADODB.Recordset

        GetObserv = ""
		
		sSql = "SELECT * FROM EXAME_MEDICO_PESSOA "
        sSql = sSql & " WHERE expCodPessoa = " & mexpCodPessoa
        ' The date is formatted per database type, which is why TipoBanco must be set before this
        ' call.
        sSql = sSql & " AND expDataExame=" & CR_FormatData(mexpDataExame, mvarTipoBanco)
        sSql = sSql & " AND expCodExameMedico='" & fSqlTexto(mexpCodExameMedico) & "'"

        rs = mvarCn.Execute(sSql, , 0)
        If Not rs.EOF Then
            If Not IsDBNull(rs.Fields("expObservacao").Value) Then
                GetObserv = rs.Fields("expObservacao").Value
            End If
        End If

GetFim:
        ' rs stays Nothing when Execute failed, and the check skips Close in that case.
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing
        Exit Function
GetErr:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: GetObserv")

        Resume GetFim

    End Function
    ''' <summary>
    ''' Filled only from the EXAME_MEDICO side of MontaSet's join, so it stays empty until MontaSet
    ''' has loaded a row.
    ''' </summary>
    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mexmDenominacao
        End Get
    End Property
    Public ReadOnly Property TipoExame() As Short
        Get
            TipoExame = mexmTipoExame
        End Get
    End Property
    Public Property CodPessoa() As Integer
		Get
			CodPessoa = mexpCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mexpCodPessoa = Value
		End Set
    End Property
    Public Property CodExameMedico() As String
		Get
			CodExameMedico = mexpCodExameMedico
		End Get
		Set(ByVal Value As String)
			mexpCodExameMedico = Value
		End Set
    End Property
    Public Property DataExame() As String
        Get
            DataExame = mexpDataExame
        End Get
        Set(ByVal Value As String)
            mexpDataExame = Value
        End Set
    End Property
    Public Property DataVecto() As String
        Get
            DataVecto = mexpDataVecto
        End Get
        Set(ByVal Value As String)
            mexpDataVecto = Value
        End Set
    End Property
    Public Property TipoExameOcup() As Short
		Get
			TipoExameOcup = mexpTipoExameOcup
		End Get
		Set(ByVal Value As Short)
			mexpTipoExameOcup = Value
		End Set
    End Property
    Public Property Parecer() As String
		Get
			Parecer = mexpParecer
		End Get
		Set(ByVal Value As String)
			mexpParecer = Value
		End Set
    End Property
    Public Property InterCpl() As Short
		Get
			InterCpl = mexpInterCpl
		End Get
		Set(ByVal Value As Short)
			mexpInterCpl = Value
		End Set
    End Property
    Public Property ReTesteCompl() As Short
        Get
            ReTesteCompl = mexpReTesteCompl
        End Get
        Set(ByVal Value As Short)
            mexpReTesteCompl = Value
        End Set
    End Property
    Public Property CustoExame() As Double
		Get
			CustoExame = mexpCustoExame
		End Get
		Set(ByVal Value As Double)
			mexpCustoExame = Value
		End Set
    End Property
    Public Property Observacao() As String
		Get
			Observacao = mexpObservacao
		End Get
		Set(ByVal Value As String)
			mexpObservacao = Value
		End Set
    End Property

    '-----------------------------------
    'Rotinas de controle da classe
    '-----------------------------------
    'Conexão com o banco de dados
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' A connection assignment also switches the class to whole-set mode (see TotalSet).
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
	'Cria conjunto de dados
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property
    '##ModelId=38C64FDD0222
    Public Sub MontaSet(ByVal pEmpExMed As String, ByVal pCodExame As String, Optional ByVal pTipoExame As Short = 0, Optional ByVal pOrdem As Short = 0)
        Dim sSql As String = ""

        ' These checks run before the error handler is armed, so they report by message box and
        ' return 2 directly.
        If mvarCn Is Nothing Then
            MsgBox6("oSauExmPess:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            MsgBox6("oSauExmPess:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo MontaSetErr

        ' Any set from an earlier call is closed first, so only one recordset is ever held in
        ' mvarDset.
        If Not mvarDset Is Nothing Then

            mvarDset.Close()

            mvarDset = Nothing

        End If
        ' The join through exmCodExameMedico = expCodExameMedico supplies exmDenominacao and
        ' exmTipoExame, which sMoveDados reads. A query without EXAME_MEDICO would make sMoveDados
        ' fail.
        sSql = "SELECT * FROM EXAME_MEDICO,EXAME_MEDICO_PESSOA"

        sSql = sSql & " WHERE "
        sSql = sSql & " exmCodEmpresa = '" & fSqlTexto(pEmpExMed) & "'"
        sSql = sSql & " AND exmCodExameMedico = expCodExameMedico"
        sSql = sSql & " AND expCodPessoa = " & mexpCodPessoa

        ' An empty or blank pCodExame adds no filter, so every exam of the person is returned. A
        ' pTipoExame of 0 likewise skips the type filter.
        If Trim(pCodExame) <> "" Then
            sSql = sSql & " AND expCodExameMedico ='" & fSqlTexto(pCodExame) & "'"
        End If
        If pTipoExame <> 0 Then
            sSql = sSql & " AND exmTipoExame =" & pTipoExame
        End If

        ' In single-record mode the stored key pins one row and no ORDER BY is added. In whole-set
        ' mode rows are ordered by date; pOrdem = 9 gives oldest first, and any other value,
        ' including the default 0, gives newest first.
        If Not mvarTotalSet Then
            sSql = sSql & " AND expCodExameMedico ='" & fSqlTexto(mexpCodExameMedico) & "'"
            sSql = sSql & " AND expDataExame = " & CR_FormatData(mexpDataExame, mvarTipoBanco)
        Else
            If pOrdem <> 9 Then
                sSql = sSql & " ORDER BY expDataExame DESC, expCodExameMedico  ASC"
            Else
                sSql = sSql & " ORDER BY expDataExame ASC, expCodExameMedico  ASC"
            End If
        End If

        mvarDset = mvarCn.Execute(sSql, , 0)

        ' On an empty result mvarDset is left open at EOF. LeProximo then also returns 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDados()

        Exit Sub

MontaSetErr:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")

        mvarRetorno = 2

    End Sub
    '##ModelId=38C650240000
    Public Function BuscaChave() As Boolean
        Dim sSql As String = ""
        Dim Conjunto As ADODB.Recordset

        ' On an early exit the function returns False, but mvarBuscaChave keeps its earlier value.
        ' A first call that ends here therefore still leaves Salva blocked.
        If mvarTipoBanco = -1 Then
            MsgBox6("oSauExmPess:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo BuscaErr

        sSql = "SELECT * FROM EXAME_MEDICO_PESSOA"

        sSql = sSql & " WHERE "
        sSql = sSql & " expCodPessoa = " & mexpCodPessoa
        sSql = sSql & " AND expCodExameMedico ='" & fSqlTexto(mexpCodExameMedico) & "'"
        sSql = sSql & " AND expDataExame = " & CR_FormatData(mexpDataExame, mvarTipoBanco)

        Conjunto = mvarCn.Execute(sSql, , 0)

        If Conjunto.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' Set only on a successful lookup. A query error reaches BuscaErr, which clears it, so
        ' Salva will not act on an uncertain lookup.
        mvarBuscaChave = True

BuscaChaveFim:
        If Conjunto Is Nothing = False Then
            Conjunto.Close()
        End If
        Conjunto = Nothing
        Exit Function

BuscaErr:

        CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")

        mvarBuscaChave = False
        BuscaChave = False
        Resume BuscaChaveFim

    End Function
    '##ModelId=38C65031002A
    Public Sub Salva(ByVal pModo As Short)
        'Conjunto para manipulação dos dados
        Dim sSql As String = ""
        Dim iModo As Short

        ' Salva never resets mvarBuscaChave or mvarChaveExiste. After an insert, BuscaChave must
        ' run again before another Salva for the class to see the new row and choose update.
        If mvarBuscaChave = False Then
            MsgBox6("olixo:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo SalvaErr

        If mvarChaveExiste = False Then
            If pModo = 1 Then
                iModo = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                iModo = 0
            End If
        End If

        ' The column list and the VALUES list are built in the same order and must stay aligned.
        ' Adding a column means adding it at the same position in both lists, including the
        ' "CST0080" branch that appends expDataVecto to each.
        If iModo = 1 Then
            sSql = "INSERT INTO EXAME_MEDICO_PESSOA("
            sSql = sSql & "expCodPessoa,"
            sSql = sSql & "expCodExameMedico,"
            sSql = sSql & "expDataExame,"
            sSql = sSql & "expTipoExameOcup,"
            sSql = sSql & "expParecer,"
            sSql = sSql & "expInterCpl,"
            sSql = sSql & "expCustoExame,"
            sSql = sSql & "expObservacao,"
            sSql = sSql & "expCodEmpresa,"
            sSql = sSql & "expNroFilial,"
            sSql = sSql & "expCodLotacao,"
            sSql = sSql & "expNroMatrExterno,"
            sSql = sSql & "expNroRegistro,"
            sSql = sSql & "expIdRelRisco,"
            sSql = sSql & "expAnalise,"
            sSql = sSql & "expMatBiologico,"
            sSql = sSql & "expExameRefSeq,"
            sSql = sSql & "expResNorAlt,"
            sSql = sSql & "expResEstAgr,"
            If mvarCodCustom <> "CST0080" Then
                sSql = sSql & "expResOcupNaoOcup, expReTesteCompl)"
            Else
                sSql = sSql & "expResOcupNaoOcup, expReTesteCompl, expDataVecto)"
            End If
            sSql = sSql & " VALUES ("
            sSql = sSql & mexpCodPessoa & ","
            sSql = sSql & "'" & fSqlTexto(mexpCodExameMedico) & "',"

            ' An empty DataExame is stored as NULL. Formatting a blank date is avoided this way.
            If Trim(mexpDataExame) = "" Then
                sSql = sSql & "NULL" & ","
            Else
                sSql = sSql & CR_FormatDataEdit(mexpDataExame, mvarTipoBanco, "") & ","
            End If

            sSql = sSql & mexpTipoExameOcup & ","
            sSql = sSql & "'" & fSqlTexto(mexpParecer) & "',"
            sSql = sSql & mexpInterCpl & ","
            ' CR_DesformatVlr turns the Double into the numeric text used in the SQL. sMoveDados
            ' reverses this with CR_fFormataValor when reading.
            sSql = sSql & CR_DesformatVlr(mexpCustoExame) & ","
            sSql = sSql & "'" & CR_fCheckTexto(mexpObservacao) & "',"
            sSql = sSql & "'" & fSqlTexto(mexpCodEmpresa) & "',"
            sSql = sSql & mexpNroFilial & ","
            sSql = sSql & "'" & fSqlTexto(mexpCodLotacao) & "',"
            sSql = sSql & mexpNroMatrExterno & ","
            sSql = sSql & mexpNroRegistro & ","
            sSql = sSql & mexpIdRelRisco & ","
            sSql = sSql & "'" & fSqlTexto(mexpAnalise) & "',"
            sSql = sSql & "'" & fSqlTexto(mexpMatBiologico) & "',"
            sSql = sSql & mexpExameRefSeq & ","
            sSql = sSql & mexpResNorAlt & ","
            sSql = sSql & mexpResEstAgr & ","
            sSql = sSql & mexpResOcupNaoOcup & ","
            If mvarCodCustom <> "CST0080" Then
                sSql = sSql & mexpReTesteCompl & ")"
            Else
                sSql = sSql & mexpReTesteCompl & ","

                ' A DataVecto that IsDate6 rejects, such as an empty string, is written as NULL
                ' instead of failing the insert.
                If IsDate6(mexpDataVecto) Then
                    sSql = sSql & CR_FormatDataEdit(mexpDataVecto, mvarTipoBanco, "") & ")"
                Else
                    sSql = sSql & "NULL" & ")"
                End If
            End If
        Else
            ' The key columns are absent from SET and used only in WHERE. An update therefore
            ' cannot move a record to another person, exam or date; that takes Exclui followed by
            ' an insert.
            sSql = "UPDATE EXAME_MEDICO_PESSOA SET "
            sSql = sSql & "expTipoExameOcup = " & mexpTipoExameOcup & ","
            sSql = sSql & "expParecer ='" & fSqlTexto(mexpParecer) & "',"
            sSql = sSql & "expInterCpl = " & mexpInterCpl & ","
            sSql = sSql & "expCustoExame = " & CR_DesformatVlr(mexpCustoExame) & ","
            sSql = sSql & "expObservacao ='" & CR_fCheckTexto(mexpObservacao) & "',"
            sSql = sSql & "expCodEmpresa ='" & fSqlTexto(mexpCodEmpresa) & "',"
            sSql = sSql & "expNroFilial = " & mexpNroFilial & ","
            sSql = sSql & "expCodLotacao ='" & fSqlTexto(mexpCodLotacao) & "',"
            sSql = sSql & "expNroMatrExterno = " & mexpNroMatrExterno & ","
            sSql = sSql & "expNroRegistro = " & mexpNroRegistro & ","
            sSql = sSql & "expIdRelRisco = " & mexpIdRelRisco & ","
            sSql = sSql & "expAnalise ='" & fSqlTexto(mexpAnalise) & "',"
            sSql = sSql & "expMatBiologico ='" & fSqlTexto(mexpMatBiologico) & "',"
            sSql = sSql & "expExameRefSeq = " & mexpExameRefSeq & ","
            sSql = sSql & "expResNorAlt = " & mexpResNorAlt & ","
            sSql = sSql & "expResEstAgr = " & mexpResEstAgr & ","
            sSql = sSql & "expResOcupNaoOcup = " & mexpResOcupNaoOcup & ","
            ' The trailing comma is added only when another assignment follows. Without "CST0080"
            ' the SET list must end at expReTesteCompl.
            If mvarCodCustom <> "CST0080" Then
                sSql = sSql & "expReTesteCompl = " & mexpReTesteCompl
            Else
                sSql = sSql & "expReTesteCompl = " & mexpReTesteCompl & ","
                If IsDate6(mexpDataVecto) Then
                    sSql = sSql & "expDataVecto = " & CR_FormatDataEdit(mexpDataVecto, mvarTipoBanco, "")
                Else
                    sSql = sSql & "expDataVecto = " & "NULL"
                End If
            End If

            sSql = sSql & " WHERE "
            sSql = sSql & " expCodPessoa = " & mexpCodPessoa
            sSql = sSql & " AND expCodExameMedico ='" & fSqlTexto(mexpCodExameMedico) & "'"
            sSql = sSql & " AND expDataExame = " & CR_FormatData(mexpDataExame, mvarTipoBanco)
        End If

        ' Retorno is set to 0 only after Execute returns. A database error jumps to SalvaErr first
        ' and gives 2.
        mvarCn.Execute(sSql)
        mvarRetorno = 0

SalvaFim:
        Exit Sub

SalvaErr:

        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume SalvaFim

    End Sub
    '##ModelId=38C65011033C
    Private Sub sMoveDados()

        On Error GoTo MoveDadosErr

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Assigning Value directly to a Short or Integer field relies on Option Strict Off for the
        ' conversion. A value out of range for the field's type raises an error that is handled
        ' below.
        If IsDBNull(mvarDset.Fields("expCodPessoa").Value) Then
            mexpCodPessoa = 0
        Else
            mexpCodPessoa = mvarDset.Fields("expCodPessoa").Value
        End If
        If IsDBNull(mvarDset.Fields("expCodExameMedico").Value) Then
            mexpCodExameMedico = ""
        Else
            mexpCodExameMedico = mvarDset.Fields("expCodExameMedico").Value
        End If

        If IsDBNull(mvarDset.Fields("expDataExame").Value) Then
            mexpDataExame = ""
        Else
            ' The date is stored as whatever text the Field value converts to. That text is later
            ' passed back through CR_FormatData for key lookups.
            mexpDataExame = mvarDset.Fields("expDataExame").Value
        End If

        If IsDBNull(mvarDset.Fields("expTipoExameOcup").Value) Then
            mexpTipoExameOcup = 0
        Else
            mexpTipoExameOcup = mvarDset.Fields("expTipoExameOcup").Value
        End If

        If IsDBNull(mvarDset.Fields("expParecer").Value) Then
            mexpParecer = ""
        Else
            mexpParecer = mvarDset.Fields("expParecer").Value
        End If

        If IsDBNull(mvarDset.Fields("expInterCpl").Value) Then
            mexpInterCpl = 0
        Else
            mexpInterCpl = mvarDset.Fields("expInterCpl").Value
        End If

        If IsDBNull(mvarDset.Fields("expCustoExame").Value) Then
            mexpCustoExame = 0
        Else
            mexpCustoExame = CR_fFormataValor(mvarDset.Fields("expCustoExame").Value)
        End If

        If IsDBNull(mvarDset.Fields("expObservacao").Value) Then
            mexpObservacao = ""
        Else
            mexpObservacao = mvarDset.Fields("expObservacao").Value
        End If

        If IsDBNull(mvarDset.Fields("exmDenominacao").Value) Then
            mexmDenominacao = ""
        Else
            mexmDenominacao = mvarDset.Fields("exmDenominacao").Value
        End If

        If IsDBNull(mvarDset.Fields("exmTipoExame").Value) Then
            mexmTipoExame = 0
        Else
            mexmTipoExame = mvarDset.Fields("exmTipoExame").Value
        End If

        If IsDBNull(mvarDset.Fields("expCodEmpresa").Value) Then
            mexpCodEmpresa = ""
        Else
            mexpCodEmpresa = mvarDset.Fields("expCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("expNroFilial").Value) Then
            mexpNroFilial = 0
        Else
            mexpNroFilial = mvarDset.Fields("expNroFilial").Value
        End If

        If IsDBNull(mvarDset.Fields("expCodLotacao").Value) Then
            mexpCodLotacao = ""
        Else
            mexpCodLotacao = mvarDset.Fields("expCodLotacao").Value
        End If

        If IsDBNull(mvarDset.Fields("expNroMatrExterno").Value) Then
            mexpNroMatrExterno = 0
        Else
            mexpNroMatrExterno = mvarDset.Fields("expNroMatrExterno").Value
        End If

        If IsDBNull(mvarDset.Fields("expNroRegistro").Value) Then
            mexpNroRegistro = 0
        Else
            mexpNroRegistro = mvarDset.Fields("expNroRegistro").Value
        End If

        If IsDBNull(mvarDset.Fields("expIdRelRisco").Value) Then
            mexpIdRelRisco = 0
        Else
            mexpIdRelRisco = mvarDset.Fields("expIdRelRisco").Value
        End If

        If IsDBNull(mvarDset.Fields("expAnalise").Value) Then
            mexpAnalise = ""
        Else
            mexpAnalise = mvarDset.Fields("expAnalise").Value
        End If

        If IsDBNull(mvarDset.Fields("expMatBiologico").Value) Then
            mexpMatBiologico = ""
        Else
            mexpMatBiologico = mvarDset.Fields("expMatBiologico").Value
        End If

        If IsDBNull(mvarDset.Fields("expExameRefSeq").Value) Then
            mexpExameRefSeq = 0
        Else
            mexpExameRefSeq = mvarDset.Fields("expExameRefSeq").Value
        End If

        If IsDBNull(mvarDset.Fields("expResNorAlt").Value) Then
            mexpResNorAlt = 0
        Else
            mexpResNorAlt = mvarDset.Fields("expResNorAlt").Value
        End If

        If IsDBNull(mvarDset.Fields("expResEstAgr").Value) Then
            mexpResEstAgr = 0
        Else
            mexpResEstAgr = mvarDset.Fields("expResEstAgr").Value
        End If

        If IsDBNull(mvarDset.Fields("expResOcupNaoOcup").Value) Then
            mexpResOcupNaoOcup = 0
        Else
            mexpResOcupNaoOcup = mvarDset.Fields("expResOcupNaoOcup").Value
        End If

        If IsDBNull(mvarDset.Fields("expReTesteCompl").Value) Then
            mexpReTesteCompl = 0
        Else
            mexpReTesteCompl = mvarDset.Fields("expReTesteCompl").Value
        End If

        ' expDataVecto is read only under "CST0080". Otherwise the field is cleared and the column
        ' is never touched, so without that setting the query does not need to return the column.
        If mvarCodCustom <> "CST0080" Then
            mexpDataVecto = ""
        Else
            If IsDBNull(mvarDset.Fields("expDataVecto").Value) Then
                mexpDataVecto = ""
            Else
                mexpDataVecto = mvarDset.Fields("expDataVecto").Value
            End If
        End If


        mvarRetorno = 0

        Exit Sub

MoveDadosErr:

        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub
    '##ModelId=38C650380046
    Public Sub Exclui()
        Dim sSql As String = ""

        On Error GoTo ExcluiErr

        'EXAME_MEDICO_PESSOA
        sSql = "DELETE FROM EXAME_MEDICO_PESSOA"

        sSql = sSql & " WHERE "
        sSql = sSql & " expCodPessoa = " & mexpCodPessoa
        sSql = sSql & " AND expCodExameMedico ='" & fSqlTexto(mexpCodExameMedico) & "'"
        sSql = sSql & " AND expDataExame = " & CR_FormatData(mexpDataExame, mvarTipoBanco)

        ' The four statements run one after another with no transaction in this method. If one
        ' fails, control jumps to ExcluiErr, the later deletes are skipped, and the deletes
        ' already executed remain.
        mvarCn.Execute(sSql)

        'SAU_AVALIACAO
        sSql = "DELETE FROM SAU_AVALIACAO"

        sSql = sSql & " WHERE "
        sSql = sSql & " savCodPessoa = " & mexpCodPessoa
        sSql = sSql & " AND savCodExameMedico ='" & fSqlTexto(mexpCodExameMedico) & "'"
        sSql = sSql & " AND savDataExame = " & CR_FormatData(mexpDataExame, mvarTipoBanco)

        mvarCn.Execute(sSql)

        'SAU_AVALIACAO_QUISITOS
        sSql = "DELETE FROM SAU_AVALIACAO_QUISITOS"

        sSql = sSql & " WHERE "
        sSql = sSql & " saqCodPessoa = " & mexpCodPessoa
        sSql = sSql & " AND saqCodExameMedico ='" & fSqlTexto(mexpCodExameMedico) & "'"
        sSql = sSql & " AND saqDataExame = " & CR_FormatData(mexpDataExame, mvarTipoBanco)

        mvarCn.Execute(sSql)

        'SAU_AVALIACAO_QUISITOS_COM
        sSql = "DELETE FROM SAU_AVALIACAO_QUISITOS_COM"

        sSql = sSql & " WHERE "
        sSql = sSql & " sacCodPessoa = " & mexpCodPessoa
        sSql = sSql & " AND sacCodExameMedico ='" & fSqlTexto(mexpCodExameMedico) & "'"
        sSql = sSql & " AND sacDataExame = " & CR_FormatData(mexpDataExame, mvarTipoBanco)

        mvarCn.Execute(sSql)

        mvarRetorno = 0

        Exit Sub

ExcluiErr:

        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub
    '##ModelId=38C6506700A0
    Public Sub LeProximo()

        ' With Resume Next, a failure in MoveNext is not reported, and execution continues to the
        ' EOF check. sMoveDados uses its own handler.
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
    'Duplica apóstrofos de um valor texto usado em comando SQL
    Private Function fSqlTexto(ByVal pTexto As String) As String
        fSqlTexto = Replace(pTexto, "'", "''")
    End Function
	Private Sub Class_Initialize_VB6() 'Substitui Class_Initialize
	End Sub
	Public Sub New()
		MyBase.New()

        'Inicializações obrigatórias
        mvarChaveExiste = False       'Verifica se a chave existe
        mvarBuscaChave = False        'Indica se a procura pela chave já foi realizada
        mvarCn = Nothing              'Conexão com o Banco de Dados
        mvarDset = Nothing            'Data Set
        ' -1 is the "not set" marker that MontaSet and BuscaChave test for. A valid TipoBanco must
        ' be set before any query.
        mvarTipoBanco = -1            'Tipo do Banco de Dados

        'Inicializações específicas
        mexpCodExameMedico = ""          'Varchar 20 Código do exame médico
        mexpParecer = ""                 'Varchar 20 Parecer médico após ter realizado o exame
        mexpObservacao = ""              'Varchar 100 Observação
        mexmDenominacao = ""             'Varchar 35 Denominação
        mexpCodEmpresa = ""              'Código da Empresa
        mexpCodLotacao = ""              'Código da Lotacao
        mexpAnalise = ""
        mexpMatBiologico = ""
        mvarCodCustom = ""

		Class_Initialize_VB6()
	End Sub
    Private Sub Class_Terminate_VB6() 'Substitui Class_Terminate
        ' Errors from closing the recordset are ignored, so disposal always completes.
        On Error Resume Next

        'Fecha dset se estiver aberto
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        ' Only the recordset is released here. The connection in mvarCn is not closed by this
        ' class.
        mvarDset = Nothing

    End Sub
    ''' <summary>
    ''' Runs the cleanup once and stops finalization, because the class has no finalizer work left
    ''' after that.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is ignored; both paths run the same recordset cleanup.
        Class_Terminate_VB6()
    End Sub
End Class
