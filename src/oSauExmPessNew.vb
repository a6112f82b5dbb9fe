' Loads, checks, inserts, updates and deletes rows of EXAME_MEDICO_PESSOA for one person and exam,
' keeping one row's columns in private fields that are exposed as properties. The caller hands
' over an open ADODB connection through BD and a database type through TipoBanco. MontaSet then
' opens a recordset joined with EXAME_MEDICO and copies its first row into the fields through
' sMoveDados, and LeProximo advances that same recordset. Writing needs BuscaChave before Salva,
' because Salva chooses between INSERT and UPDATE from the flags BuscaChave leaves behind. Each
' operation reports through Retorno instead of raising: 0 done, 1 no row, 2 error or missing
' setup, and 15 or 45 from Salva.
Imports VBLibrary

''' <summary>
''' Keeps at most one open recordset, in mvarDset. It is closed when MontaSet reopens it and when
''' Dispose runs. The connection in mvarCn is never closed by this class, so its lifetime stays with
''' the caller that assigned BD. CodPessoa, CodExameMedico and DataExame together form the key that
''' GetObserv, BuscaChave, Salva's UPDATE and Exclui use to pick a single row.
''' </summary>
Friend Class oSauExmPessNew
    Implements IDisposable

#Region "DECLARAÇÕES DE PROPRIEDADES INTERNAS"
    ''' <summary>
    ''' Result of the last BuscaChave: True when a row with the key at that moment was found. Salva
    ''' reads it without querying again, so it describes the old key if CodPessoa, CodExameMedico or
    ''' DataExame change afterwards.
    ''' </summary>
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' Set True only by a BuscaChave whose query ran, and set False by one that failed with an
    ''' error. Salva never clears it, so one BuscaChave allows any number of later Salva calls.
    ''' </summary>
    Private mvarBuscaChave As Boolean
    ''' <summary>
    ''' Connection supplied through BD that every query runs on. Only MontaSet tests it for Nothing
    ''' before use.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Recordset left open between MontaSet and the following LeProximo calls. sMoveDados always
    ''' reads its current row.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Status of the last operation, read through Retorno. 0 means done. 1 means no row or end of
    ''' the recordset. 2 means error or missing setup. 15 means an insert was asked for an existing
    ''' key, and 45 means an update was asked for a missing key.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When False, MontaSet narrows its query to the current key and adds no ORDER BY. When True,
    ''' it returns every matching exam of the person, sorted by date. Assigning BD sets it True.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 marks the database type as not set; MontaSet and BuscaChave stop with a message box while
    ''' it stays -1. The value is passed to every CR_FormatData and CR_FormatDataEdit call, so it
    ''' shapes how each date reaches the SQL text.
    ''' </summary>
    Private mvarTipoBanco As Short = -1

    'Propriedades da Entidade
    Private mexpCodPessoa As Integer
    ''' <summary>
    ''' Together with mexpCodPessoa and mexpDataExame, forms the key of one EXAME_MEDICO_PESSOA row.
    ''' In SQL its quotes are doubled by Replace.
    ''' </summary>
    Private mexpCodExameMedico As String = ""
    ''' <summary>
    ''' Typed Object so it can hold either the database date or "" after a null read. Salva's INSERT
    ''' writes NULL when its trimmed text is empty.
    ''' </summary>
    Private mexpDataExame As Object
    Private mexpTipoExameOcup As Short
    Private mexpParecer As String = ""
    Private mexpInterCpl As Short
    ''' <summary>
    ''' Read through CR_fFormataValor in sMoveDados and written through CR_DesformatVlr in Salva, so
    ''' a round trip passes the value through both helpers.
    ''' </summary>
    Private mexpCustoExame As Double
    Private mexpObservacao As String = ""
    ''' <summary>
    ''' This field and mexmTipoExame come from the EXAME_MEDICO side of MontaSet's join. They are
    ''' only read back through read-only properties, and Salva never writes them.
    ''' </summary>
    Private mexmDenominacao As String = ""
    Private mexmTipoExame As Short
    Private mexpCodEmpresa As String = ""
    Private mexpNroFilial As Short
    Private mexpCodLotacao As String = ""

    Private mexpNroMatrExterno As Integer
    Private mexpNroRegistro As Integer
    Private mexpIdRelRisco As Short
    Private mexpAnalise As String = ""
    Private mexpMatBiologico As String = ""
    Private mexpExameRefSeq As Short
    Private mexpResNorAlt As Short
    Private mexpResEstAgr As Short
    Private mexpResOcupNaoOcup As Short
    Private mexpReTesteCompl As Short
    Private mvarCodCustom As String = ""

    ''' <summary>
    ''' Like the other Object date fields below, holds "" after a null read. Salva writes NULL for
    ''' it whenever IsDate6 rejects the value.
    ''' </summary>
    Private mexpDataVecto As Object
    Private mexpObservacao1 As String = ""
    Private mexpObservacao2 As String = ""
    Private mexpObservacao3 As String = ""
    Private mexpObservacao4 As String = ""
    Private mexpObservacao5 As String = ""
    Private mexpProcMedicos1 As String = ""
    Private mexpProcMedicos2 As String = ""
    Private mexpProcMedicos3 As String = ""
    Private mexpProcMedicos4 As String = ""
    Private mexpProcMedicos5 As String = ""
    Private mexpProcMedicos6 As String = ""
    Private mexpOrientacao As Short
    Private mexpAberturaCAT As Short
    Private mexpEncamTratamento As Short
    Private mexpEncamPrevSocial As Short
    ''' <summary>
    ''' Maps to column expRetorno. It is separate from mvarRetorno, which is the status code behind
    ''' the Retorno property.
    ''' </summary>
    Private mexpRetornoExm As Short
    Private mexpObservacaoASO1 As String = ""
    Private mexpObservacaoASO2 As String = ""
    Private mexpObservacaoASO3 As String = ""
    Private mexpObservacaoASO4 As String = ""
    Private mexpObservacaoASO5 As String = ""
    Private mexpObservacaoASO6 As String = ""
    ''' <summary>
    ''' Loaded from the EXAME_MEDICO column of the join and exposed read-only. Nothing in Salva
    ''' writes it.
    ''' </summary>
    Private mexmExmASOVincGHECargos As Short

    Private mexpExpExcessiva As Short

    Private mexpDtIniMonitoracao As Object
    Private mexpDtFimMonitoracao As Object

    Private mexpESProcRealizado As String = ""
    Private mexpESCodCNES As String = ""

    ''' <summary>
    ''' Held as one string but stored across four columns, expObsProcMedTerap to
    ''' expObsProcMedTerap3, in slices of 250 characters. Salva splits it and sMoveDados joins it
    ''' back.
    ''' </summary>
    Private mexpObsProcMedTerap As String = ""
#End Region

#Region "Métodos"

    ''' <summary>
    ''' Only sMoveDados sets the backing field, so this stays 0 until MontaSet or LeProximo loads a
    ''' row.
    ''' </summary>
    Public ReadOnly Property ExmASOVincGHECargos() As Short
        Get
            ExmASOVincGHECargos = mexmExmASOVincGHECargos
        End Get
    End Property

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

    ''' <summary>
    ''' Stored in expAnalise. Salva doubles its single quotes with Replace rather than passing it
    ''' through CR_fCheckTexto.
    ''' </summary>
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

    ''' <summary>
    ''' Text of any length can be kept here, but Salva stores only the first 1000 characters, split
    ''' over four columns.
    ''' </summary>
    Public Property ObsProcMedTerap() As String
        Get
            ObsProcMedTerap = mexpObsProcMedTerap
        End Get
        Set(ByVal Value As String)
            mexpObsProcMedTerap = Value
        End Set
    End Property

    ''' <summary>
    ''' Written to expCodEmpresa of the person row. MontaSet does not filter on this value; it
    ''' filters exmCodEmpresa with its own pEmpExMed argument.
    ''' </summary>
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mexpCodEmpresa
        End Get
        Set(ByVal Value As String)
            mexpCodEmpresa = Value
        End Set
    End Property

    Public Property ESProcRealizado() As String
        Get
            ESProcRealizado = mexpESProcRealizado
        End Get
        Set(ByVal Value As String)
            mexpESProcRealizado = Value
        End Set
    End Property

    Public Property ESCodCNES() As String
        Get
            ESCodCNES = mexpESCodCNES
        End Get
        Set(ByVal Value As String)
            mexpESCodCNES = Value
        End Set
    End Property

    ''' <summary>
    ''' ProcMedicos1 to ProcMedicos6 each map to their own column, expProcMedicos1 to 6, and pass
    ''' through CR_fCheckTexto when Salva builds the SQL.
    ''' </summary>
    Public Property ProcMedicos1() As String
        Get
            ProcMedicos1 = mexpProcMedicos1
        End Get
        Set(ByVal Value As String)
            mexpProcMedicos1 = Value
        End Set
    End Property

    Public Property ProcMedicos2() As String
        Get
            ProcMedicos2 = mexpProcMedicos2
        End Get
        Set(ByVal Value As String)
            mexpProcMedicos2 = Value
        End Set
    End Property

    Public Property ProcMedicos3() As String
        Get
            ProcMedicos3 = mexpProcMedicos3
        End Get
        Set(ByVal Value As String)
            mexpProcMedicos3 = Value
        End Set
    End Property

    Public Property ProcMedicos4() As String
        Get
            ProcMedicos4 = mexpProcMedicos4
        End Get
        Set(ByVal Value As String)
            mexpProcMedicos4 = Value
        End Set
    End Property

    Public Property ProcMedicos5() As String
        Get
            ProcMedicos5 = mexpProcMedicos5
        End Get
        Set(ByVal Value As String)
            mexpProcMedicos5 = Value
        End Set
    End Property

    Public Property ProcMedicos6() As String
        Get
            ProcMedicos6 = mexpProcMedicos6
        End Get
        Set(ByVal Value As String)
            mexpProcMedicos6 = Value
        End Set
    End Property

    Public WriteOnly Property CodCustom() As String
        Set(ByVal Value As String)
            mvarCodCustom = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored in expCodLotacao, with quotes doubled by Replace in both INSERT and UPDATE.
    ''' </summary>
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

    ''' <summary>
    ''' This integer and NroRegistro are written unquoted into the SQL with the default
    ''' number-to-text conversion.
    ''' </summary>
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

    ''' <summary>
    ''' Reads the stored row for the current key straight from the database, not from the fields. It
    ''' returns expObservacao followed by expObservacao1 to expObservacao5, joined with no
    ''' separator. The result is "" when no row matches or when an error was handled. Neither
    ''' Retorno nor the loaded fields change.
    ''' </summary>
    Public Function GetObserv() As String
        Dim lvarSQL As String = ""
        Dim lvarRset As ADODB.Recordset

        On Error GoTo Err_Renamed

        GetObserv = ""

        ' SELECT * fetches every column, though only the six observation columns are used.
        lvarSQL = "SELECT * FROM EXAME_MEDICO_PESSOA "
        lvarSQL = lvarSQL & " WHERE expCodPessoa = " & mexpCodPessoa
        ' The date goes through CR_FormatData with the database type, as in every key WHERE clause
        ' of the class. TipoBanco must therefore be set first, although this method does not check
        ' it.
        lvarSQL = lvarSQL & " AND expDataExame=" & CR77Lib.oLib.CR_FormatData(mexpDataExame, mvarTipoBanco)
        ' Single quotes are doubled, e.g. a'b becomes a''b, so the value stays inside the SQL
        ' string literal.
        lvarSQL = lvarSQL & " AND expCodExameMedico='" & Replace(mexpCodExameMedico, "'", "''") & "'"
        lvarRset = mvarCn.Execute(lvarSQL, , 0)
        If Not lvarRset.EOF Then
            ' The six columns are joined in fixed order with nothing between them, e.g. "abc" and
            ' "def" in the first two give "abcdef".
            GetObserv = "" & lvarRset.Fields("expObservacao").Value & _
                              lvarRset.Fields("expObservacao1").Value & _
                              lvarRset.Fields("expObservacao2").Value & _
                              lvarRset.Fields("expObservacao3").Value & _
                              lvarRset.Fields("expObservacao4").Value & _
                              lvarRset.Fields("expObservacao5").Value
        End If

Err_Exit:
        ' Reached both after success and through Resume from the handler, so the recordset is
        ' closed on either path.
        If Not lvarRset Is Nothing Then
            lvarRset.Close()
        End If
        lvarRset = Nothing
        Exit Function

Err_Renamed:
        ' The error number, description and method label go to CR_TrataErros. The return value
        ' stays at the "" assigned on entry.
        CR77Lib.oErr.CR_TrataErros(Err().Number, Err().Description, 0, "Método: GetObserv")
        Resume Err_Exit

    End Function

    ''' <summary>
    ''' Read-only; sMoveDados fills it from the exam definition in EXAME_MEDICO.
    ''' </summary>
    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mexmDenominacao
        End Get
    End Property

    ''' <summary>
    ''' The exam definition's exmTipoExame, which is also the column that MontaSet's pTipoExame
    ''' argument filters on.
    ''' </summary>
    Public ReadOnly Property TipoExame() As Short
        Get
            TipoExame = mexmTipoExame
        End Get
    End Property

    'Propriedades do Relacionamento
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mexpCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mexpCodPessoa = Value
        End Set
    End Property

    ''' <summary>
    ''' Key field. Changing it after BuscaChave leaves mvarChaveExiste describing the previous key,
    ''' so run BuscaChave again before Salva.
    ''' </summary>
    Public Property CodExameMedico() As String
        Get
            CodExameMedico = mexpCodExameMedico
        End Get
        Set(ByVal Value As String)
            mexpCodExameMedico = Value
        End Set
    End Property

    ''' <summary>
    ''' Key field typed Object. After sMoveDados it holds the database value, or "" when the column
    ''' was null.
    ''' </summary>
    Public Property DataExame() As Object
        Get
            DataExame = mexpDataExame
        End Get
        Set(ByVal Value As Object)
            mexpDataExame = Value
        End Set
    End Property

    ''' <summary>
    ''' Object date. Salva writes NULL unless IsDate6 accepts the value, so "" or any non-date text
    ''' clears the column.
    ''' </summary>
    Public Property DtIniMonitoracao() As Object
        Get
            DtIniMonitoracao = mexpDtIniMonitoracao
        End Get
        Set(ByVal Value As Object)
            mexpDtIniMonitoracao = Value
        End Set
    End Property

    Public Property DtFimMonitoracao() As Object
        Get
            DtFimMonitoracao = mexpDtFimMonitoracao
        End Get
        Set(ByVal Value As Object)
            mexpDtFimMonitoracao = Value
        End Set
    End Property

    ''' <summary>
    ''' Same rule as the monitoring dates: Salva writes a formatted date only when IsDate6 accepts
    ''' the value, and NULL otherwise.
    ''' </summary>
    Public Property DataVecto() As Object
        Get
            DataVecto = mexpDataVecto
        End Get
        Set(ByVal Value As Object)
            mexpDataVecto = Value
        End Set
    End Property

    ''' <summary>
    ''' Person-level exam type stored in expTipoExameOcup. It is separate from the read-only
    ''' TipoExame that comes from the exam definition.
    ''' </summary>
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

    ''' <summary>
    ''' Status code of the last call; see mvarRetorno for its values. Read it after each MontaSet,
    ''' LeProximo, Salva and Exclui, since those methods report only here.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Return mvarRetorno
        End Get
    End Property

    Public Property InterCpl() As Short
        Get
            InterCpl = mexpInterCpl
        End Get
        Set(ByVal Value As Short)
            mexpInterCpl = Value
        End Set
    End Property

    Public Property Orientacao() As Short
        Get
            Orientacao = mexpOrientacao
        End Get
        Set(ByVal Value As Short)
            mexpOrientacao = Value
        End Set
    End Property

    Public Property AberturaCAT() As Short
        Get
            AberturaCAT = mexpAberturaCAT
        End Get
        Set(ByVal Value As Short)
            mexpAberturaCAT = Value
        End Set
    End Property

    Public Property ExpExcessiva() As Short
        Get
            ExpExcessiva = mexpExpExcessiva
        End Get
        Set(ByVal Value As Short)
            mexpExpExcessiva = Value
        End Set
    End Property

    Public Property EncamTratamento() As Short
        Get
            EncamTratamento = mexpEncamTratamento
        End Get
        Set(ByVal Value As Short)
            mexpEncamTratamento = Value
        End Set
    End Property

    Public Property EncamPrevSocial() As Short
        Get
            EncamPrevSocial = mexpEncamPrevSocial
        End Get
        Set(ByVal Value As Short)
            mexpEncamPrevSocial = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes column expRetorno. It has no link to the Retorno status property.
    ''' </summary>
    Public Property RetornoExm() As Short
        Get
            RetornoExm = mexpRetornoExm
        End Get
        Set(ByVal Value As Short)
            mexpRetornoExm = Value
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

    ''' <summary>
    ''' Double that Salva writes through CR_DesformatVlr, unquoted.
    ''' </summary>
    Public Property CustoExame() As Double
        Get
            CustoExame = mexpCustoExame
        End Get
        Set(ByVal Value As Double)
            mexpCustoExame = Value
        End Set
    End Property

    ''' <summary>
    ''' GetObserv reads this column and the five numbered observation columns from the database and
    ''' joins them. These properties only hold the values in memory.
    ''' </summary>
    Public Property Observacao() As String
        Get
            Observacao = mexpObservacao
        End Get
        Set(ByVal Value As String)
            mexpObservacao = Value
        End Set
    End Property

    Public Property Observacao1() As String
        Get
            Observacao1 = mexpObservacao1
        End Get
        Set(ByVal Value As String)
            mexpObservacao1 = Value
        End Set
    End Property
    ''' <summary>
    ''' ObservacaoASO1 to ObservacaoASO6 map to expObservacaoASO1 to 6 and pass through
    ''' CR_fCheckTexto in Salva.
    ''' </summary>
    Public Property ObservacaoASO1() As String
        Get
            ObservacaoASO1 = mexpObservacaoASO1
        End Get
        Set(ByVal Value As String)
            mexpObservacaoASO1 = Value
        End Set
    End Property
    Public Property ObservacaoASO2() As String
        Get
            ObservacaoASO2 = mexpObservacaoASO2
        End Get
        Set(ByVal Value As String)
            mexpObservacaoASO2 = Value
        End Set
    End Property
    Public Property ObservacaoASO3() As String
        Get
            ObservacaoASO3 = mexpObservacaoASO3
        End Get
        Set(ByVal Value As String)
            mexpObservacaoASO3 = Value
        End Set
    End Property
    Public Property ObservacaoASO4() As String
        Get
            ObservacaoASO4 = mexpObservacaoASO4
        End Get
        Set(ByVal Value As String)
            mexpObservacaoASO4 = Value
        End Set
    End Property
    Public Property ObservacaoASO5() As String
        Get
            ObservacaoASO5 = mexpObservacaoASO5
        End Get
        Set(ByVal Value As String)
            mexpObservacaoASO5 = Value
        End Set
    End Property
    Public Property ObservacaoASO6() As String
        Get
            ObservacaoASO6 = mexpObservacaoASO6
        End Get
        Set(ByVal Value As String)
            mexpObservacaoASO6 = Value
        End Set
    End Property

    Public Property Observacao2() As String
        Get
            Observacao2 = mexpObservacao2
        End Get
        Set(ByVal Value As String)
            mexpObservacao2 = Value
        End Set
    End Property

    Public Property Observacao3() As String
        Get
            Observacao3 = mexpObservacao3
        End Get
        Set(ByVal Value As String)
            mexpObservacao3 = Value
        End Set
    End Property

    Public Property Observacao4() As String
        Get
            Observacao4 = mexpObservacao4
        End Get
        Set(ByVal Value As String)
            mexpObservacao4 = Value
        End Set
    End Property

    Public Property Observacao5() As String
        Get
            Observacao5 = mexpObservacao5
        End Get
        Set(ByVal Value As String)
            mexpObservacao5 = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting the connection also sets mvarTotalSet to True. To get MontaSet's single-key query,
    ''' set TotalSet to False after BD, not before.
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
    ''' False makes MontaSet load only the row of the current key; see mvarTotalSet.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before MontaSet or BuscaChave, because the default -1 makes both stop.
    ''' </summary>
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
    ''' Opens mvarDset on EXAME_MEDICO joined to EXAME_MEDICO_PESSOA for the current CodPessoa and
    ''' the exams of company pEmpExMed. It loads the first row into the fields and leaves the
    ''' recordset open for LeProximo. pCodExame filters only when not blank and pTipoExame only when
    ''' not 0, while pOrdem 9 flips the date order to ascending. Retorno is 1 when nothing matches,
    ''' 2 on missing setup or error, and 0 from sMoveDados on success.
    ''' </summary>
    Public Sub MontaSet(ByVal pEmpExMed As String, ByVal pCodExame As String, Optional ByVal pTipoExame As Short = 0, Optional ByVal pOrdem As Short = 0)

        Dim lvarSQL As String = ""

        ' Both checks run before On Error is set, so they report with a message box and Retorno 2
        ' rather than through CR_TrataErros.
        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oSauExmPess:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oSauExmPess:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Err_Renamed

        ' Closes the recordset left by an earlier call, so only one stays open at a time.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        lvarSQL = "SELECT * FROM EXAME_MEDICO,EXAME_MEDICO_PESSOA"
        lvarSQL = lvarSQL & " WHERE "
        lvarSQL = lvarSQL & " exmCodEmpresa = '" & Replace(pEmpExMed, "'", "''") & "'"
        ' Join condition that pairs each person exam with its exam definition. The definition
        ' supplies exmDenominacao, exmTipoExame and exmExmASOVincGHECargos, which sMoveDados
        ' reads.
        lvarSQL = lvarSQL & " AND exmCodExameMedico = expCodExameMedico"
        lvarSQL = lvarSQL & " AND expCodPessoa = " & mexpCodPessoa
        ' Trim makes a value of only spaces count as blank, so such a pCodExame adds no filter.
        If Trim(pCodExame) <> "" Then
            lvarSQL = lvarSQL & " AND expCodExameMedico ='" & Replace(pCodExame, "'", "''") & "'"
        End If
        If pTipoExame <> 0 Then
            lvarSQL = lvarSQL & " AND exmTipoExame =" & pTipoExame
        End If
        ' Single-row mode. If pCodExame was also given, both code conditions must hold. For
        ' example, pCodExame "A" with CodExameMedico "B" matches nothing, and Retorno becomes 1.
        If mvarTotalSet = False Then
            lvarSQL = lvarSQL & " AND expCodExameMedico ='" & Replace(mexpCodExameMedico, "'", "''") & "'"
            lvarSQL = lvarSQL & " AND expDataExame = " & CR77Lib.oLib.CR_FormatData(mexpDataExame, mvarTipoBanco)
        Else
            ' Any pOrdem other than 9, including the default 0, puts the newest exams first, and 9
            ' puts the oldest first. Rows with the same date are ordered by exam code ascending in
            ' both cases.
            If pOrdem <> 9 Then
                lvarSQL = lvarSQL & " ORDER BY expDataExame DESC, expCodExameMedico  ASC"
            Else
                lvarSQL = lvarSQL & " ORDER BY expDataExame ASC, expCodExameMedico  ASC"
            End If
        End If

        mvarDset = mvarCn.Execute(lvarSQL, , 0)

        ' An empty result keeps mvarDset open at EOF. A later LeProximo on it also ends with
        ' Retorno 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        ' Copies the first row; sMoveDados then sets Retorno to 0 or 2.
        Call sMoveDados()


Err_Exit:
        Exit Sub

Err_Renamed:
        ' The error is reported through CR_TrataErros and Retorno becomes 2. The fields keep
        ' whatever they held before.
        CR77Lib.oErr.CR_TrataErros(Err().Number, Err().Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        GoTo Err_Exit

    End Sub

    ''' <summary>
    ''' Checks whether EXAME_MEDICO_PESSOA already holds a row for the current CodPessoa,
    ''' CodExameMedico and DataExame, returning True if so and storing the answer in
    ''' mvarChaveExiste. It also sets mvarBuscaChave, which Salva requires. It leaves Retorno and
    ''' the loaded fields alone. It returns False when TipoBanco is unset or an error is handled.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        Dim lvarSQL As String = ""
        Dim lvarRset As ADODB.Recordset

        ' Returns the default False without setting mvarBuscaChave, so a Salva that follows is
        ' refused unless an earlier BuscaChave already set the flag.
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oSauExmPess:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Err_Renamed

        lvarSQL = "SELECT * FROM EXAME_MEDICO_PESSOA"
        lvarSQL = lvarSQL & " WHERE "
        lvarSQL = lvarSQL & " expCodPessoa = " & mexpCodPessoa
        lvarSQL = lvarSQL & " AND expCodExameMedico ='" & Replace(mexpCodExameMedico, "'", "''") & "'"
        lvarSQL = lvarSQL & " AND expDataExame = " & CR77Lib.oLib.CR_FormatData(mexpDataExame, mvarTipoBanco)
        lvarRset = mvarCn.Execute(lvarSQL, , 0)

        ' Only whether a row exists matters here; no column is read.
        If lvarRset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' Set only after a query that ran, so the mvarChaveExiste that Salva reads comes from a
        ' real lookup.
        mvarBuscaChave = True

Err_Exit:
        If Not lvarRset Is Nothing Then
            lvarRset.Close()
        End If
        lvarRset = Nothing
        Exit Function


Err_Renamed:
        CR77Lib.oErr.CR_TrataErros(Err().Number, Err().Description, 0, "Método: BuscaChave")
        ' Clearing the flag blocks Salva until a later BuscaChave succeeds.
        mvarBuscaChave = False
        BuscaChave = False
        Resume Err_Exit

    End Function

    ''' <summary>
    ''' Writes the current fields to EXAME_MEDICO_PESSOA. pModo 1 inserts a new row, and any other
    ''' value updates the row with the current key. The mode is checked against mvarChaveExiste from
    ''' the last BuscaChave, and a mismatch returns 15 or 45 without running any SQL. Retorno is 0
    ''' once the statement runs, and 2 on error or when BuscaChave has not run.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim lvarOpcao As Short
        Dim lvarSQL As String = ""

        ' Checked before On Error is set, so the refusal appears as a message box instead of going
        ' through CR_TrataErros.
        If mvarBuscaChave = False Then
            VB6Methods.MsgBox6("olixo:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Err_Renamed

        ' There are four cases. Key missing with pModo 1 inserts. Key missing with another mode
        ' returns 45. Key present with pModo 1 returns 15. Key present with another mode updates.
        If Not mvarChaveExiste Then
            If pModo = 1 Then

                lvarOpcao = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                lvarOpcao = 0
            End If
        End If

        If lvarOpcao = 1 Then

            ' Column list of the INSERT. The VALUES list below is matched by position, so both
            ' lists must keep the same order when a column is added or moved.
            lvarSQL = "INSERT INTO EXAME_MEDICO_PESSOA("
            lvarSQL = lvarSQL & "expCodPessoa,"
            lvarSQL = lvarSQL & "expCodExameMedico,"
            lvarSQL = lvarSQL & "expDataExame,"
            lvarSQL = lvarSQL & "expTipoExameOcup,"
            lvarSQL = lvarSQL & "expParecer,"
            lvarSQL = lvarSQL & "expInterCpl,"
            lvarSQL = lvarSQL & "expCustoExame,"
            lvarSQL = lvarSQL & "expObservacao,"
            lvarSQL = lvarSQL & "expCodEmpresa,"
            lvarSQL = lvarSQL & "expNroFilial,"
            lvarSQL = lvarSQL & "expCodLotacao,"
            lvarSQL = lvarSQL & "expNroMatrExterno,"
            lvarSQL = lvarSQL & "expNroRegistro,"
            lvarSQL = lvarSQL & "expIdRelRisco,"
            lvarSQL = lvarSQL & "expAnalise,"
            lvarSQL = lvarSQL & "expMatBiologico,"
            lvarSQL = lvarSQL & "expExameRefSeq,"
            lvarSQL = lvarSQL & "expResNorAlt,"
            lvarSQL = lvarSQL & "expResEstAgr,"
            lvarSQL = lvarSQL & "expResOcupNaoOcup,"
            lvarSQL = lvarSQL & "expReTesteCompl,"
            lvarSQL = lvarSQL & "expDataVecto,"
            lvarSQL = lvarSQL & "expObservacao1,"
            lvarSQL = lvarSQL & "expObservacao2,"
            lvarSQL = lvarSQL & "expObservacao3,"
            lvarSQL = lvarSQL & "expObservacao4,"
            lvarSQL = lvarSQL & "expObservacao5,"
            lvarSQL = lvarSQL & "expProcMedicos1,"
            lvarSQL = lvarSQL & "expProcMedicos2,"
            lvarSQL = lvarSQL & "expProcMedicos3,"
            lvarSQL = lvarSQL & "expProcMedicos4,"
            lvarSQL = lvarSQL & "expProcMedicos5,"
            lvarSQL = lvarSQL & "expProcMedicos6,"
            lvarSQL = lvarSQL & "expOrientacao,"
            lvarSQL = lvarSQL & "expAberturaCAT,"
            lvarSQL = lvarSQL & "expEncamTratamento,"
            lvarSQL = lvarSQL & "expEncamPrevSocial,"
            lvarSQL = lvarSQL & "expRetorno,"
            lvarSQL = lvarSQL & "expObservacaoASO1,"
            lvarSQL = lvarSQL & "expObservacaoASO2,"
            lvarSQL = lvarSQL & "expObservacaoASO3,"
            lvarSQL = lvarSQL & "expObservacaoASO4,"
            lvarSQL = lvarSQL & "expObservacaoASO5,"
            ' The four expObsProcMedTerap columns receive consecutive 250-character slices of the
            ' single ObsProcMedTerap field.
            lvarSQL = lvarSQL & "expObservacaoASO6, expExpExcessiva, expDtIniMonitoracao, expDtFimMonitoracao,expESProcRealizado, expESCodCNES, expObsProcMedTerap, expObsProcMedTerap1, expObsProcMedTerap2, expObsProcMedTerap3)"
            lvarSQL = lvarSQL & " VALUES ("
            lvarSQL = lvarSQL & mexpCodPessoa & ","
            lvarSQL = lvarSQL & "'" & Replace(mexpCodExameMedico, "'", "''") & "',"
            ' Trim of the Object value: the "" left by a null read gives NULL, and any other text
            ' goes to CR_FormatDataEdit.
            If Trim(mexpDataExame) = "" Then
                lvarSQL = lvarSQL & "NULL,"
            Else
                lvarSQL = lvarSQL & CR77Lib.oLib.CR_FormatDataEdit(mexpDataExame, mvarTipoBanco, "") & ","
            End If
            lvarSQL = lvarSQL & mexpTipoExameOcup & ","
            lvarSQL = lvarSQL & "'" & Replace(mexpParecer, "'", "''") & "',"
            lvarSQL = lvarSQL & mexpInterCpl & ","
            ' The cost passes through CR_DesformatVlr and is placed in the SQL without quotes.
            lvarSQL = lvarSQL & CR77Lib.oLib.CR_DesformatVlr(mexpCustoExame) & ","
            ' Observation, procedure and ASO texts go through CR_fCheckTexto between the quotes.
            ' The other text fields double their single quotes with Replace instead.
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacao) & "',"
            lvarSQL = lvarSQL & "'" & Replace(mexpCodEmpresa, "'", "''") & "',"
            ' Numeric fields are concatenated unquoted using VB's default number-to-text
            ' conversion.
            lvarSQL = lvarSQL & mexpNroFilial & ","
            lvarSQL = lvarSQL & "'" & Replace(mexpCodLotacao, "'", "''") & "',"
            lvarSQL = lvarSQL & mexpNroMatrExterno & ","
            lvarSQL = lvarSQL & mexpNroRegistro & ","
            lvarSQL = lvarSQL & mexpIdRelRisco & ","
            lvarSQL = lvarSQL & "'" & Replace(mexpAnalise, "'", "''") & "',"
            lvarSQL = lvarSQL & "'" & Replace(mexpMatBiologico, "'", "''") & "',"
            lvarSQL = lvarSQL & mexpExameRefSeq & ","
            lvarSQL = lvarSQL & mexpResNorAlt & ","
            lvarSQL = lvarSQL & mexpResEstAgr & ","
            lvarSQL = lvarSQL & mexpResOcupNaoOcup & ","
            lvarSQL = lvarSQL & mexpReTesteCompl & ","
            ' IsDate6 decides: a value it accepts is formatted for the database type, and anything
            ' else, including "", becomes NULL.
            If VB6Methods.IsDate6(mexpDataVecto) = True Then
                lvarSQL = lvarSQL & CR77Lib.oLib.CR_FormatDataEdit(mexpDataVecto, mvarTipoBanco, "") & ","
            Else
                lvarSQL = lvarSQL & "NULL,"
            End If
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacao1) & "',"
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacao2) & "',"
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacao3) & "',"
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacao4) & "',"
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacao5) & "',"
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpProcMedicos1) & "',"
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpProcMedicos2) & "',"
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpProcMedicos3) & "',"
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpProcMedicos4) & "',"
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpProcMedicos5) & "',"
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpProcMedicos6) & "',"
            lvarSQL = lvarSQL & mexpOrientacao & ","
            lvarSQL = lvarSQL & mexpAberturaCAT & ","
            lvarSQL = lvarSQL & mexpEncamTratamento & ","
            lvarSQL = lvarSQL & mexpEncamPrevSocial & ","
            lvarSQL = lvarSQL & mexpRetornoExm & ","
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacaoASO1) & "',"
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacaoASO2) & "',"
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacaoASO3) & "',"
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacaoASO4) & "',"
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacaoASO5) & "',"
            lvarSQL = lvarSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacaoASO6) & "',"
            lvarSQL = lvarSQL & mexpExpExcessiva & ","
            ' Both monitoring dates follow the same IsDate6 rule independently, so either one can
            ' be NULL while the other holds a date.
            If VB6Methods.IsDate6(mexpDtIniMonitoracao) = True Then
                lvarSQL = lvarSQL & CR77Lib.oLib.CR_FormatDataEdit(mexpDtIniMonitoracao, mvarTipoBanco, "") & ","
            Else
                lvarSQL = lvarSQL & "NULL,"
            End If
            If VB6Methods.IsDate6(mexpDtFimMonitoracao) = True Then
                lvarSQL = lvarSQL & CR77Lib.oLib.CR_FormatDataEdit(mexpDtFimMonitoracao, mvarTipoBanco, "") & ","
            Else
                lvarSQL = lvarSQL & "NULL,"
            End If
            lvarSQL = lvarSQL & "'" & Replace(mexpESProcRealizado, "'", "''") & "',"
            lvarSQL = lvarSQL & "'" & Replace(mexpESCodCNES, "'", "''") & "',"
            ' Mid splits the text into characters 1-250, 251-500, 501-750 and 751-1000. For
            ' example, 600 characters give slices of 250, 250, 100 and "", and anything past
            ' character 1000 is not stored. Quotes are doubled within each slice.
            lvarSQL = lvarSQL & "'" & Replace(Mid(mexpObsProcMedTerap, 1, 250), "'", "''") & "',"
            lvarSQL = lvarSQL & "'" & Replace(Mid(mexpObsProcMedTerap, 251, 250), "'", "''") & "',"
            lvarSQL = lvarSQL & "'" & Replace(Mid(mexpObsProcMedTerap, 501, 250), "'", "''") & "',"
            lvarSQL = lvarSQL & "'" & Replace(Mid(mexpObsProcMedTerap, 751, 250), "'", "''") & "')"
        Else

            ' The UPDATE leaves the three key columns out of SET and uses them only in WHERE, so
            ' the key of an existing row is never changed here.
            lvarSQL = "UPDATE EXAME_MEDICO_PESSOA SET "
            lvarSQL = lvarSQL & "expTipoExameOcup = " & mexpTipoExameOcup & ","
            lvarSQL = lvarSQL & "expParecer ='" & Replace(mexpParecer, "'", "''") & "',"
            lvarSQL = lvarSQL & "expInterCpl = " & mexpInterCpl & ","
            ' The same helpers as the INSERT convert each value, so a field is written identically
            ' in both modes.
            lvarSQL = lvarSQL & "expCustoExame = " & CR77Lib.oLib.CR_DesformatVlr(mexpCustoExame) & ","
            lvarSQL = lvarSQL & "expObservacao ='" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacao) & "',"
            lvarSQL = lvarSQL & "expCodEmpresa ='" & Replace(mexpCodEmpresa, "'", "''") & "',"
            lvarSQL = lvarSQL & "expNroFilial = " & mexpNroFilial & ","
            lvarSQL = lvarSQL & "expCodLotacao ='" & Replace(mexpCodLotacao, "'", "''") & "',"
            lvarSQL = lvarSQL & "expNroMatrExterno = " & mexpNroMatrExterno & ","
            lvarSQL = lvarSQL & "expNroRegistro = " & mexpNroRegistro & ","
            lvarSQL = lvarSQL & "expIdRelRisco = " & mexpIdRelRisco & ","
            lvarSQL = lvarSQL & "expAnalise ='" & Replace(mexpAnalise, "'", "''") & "',"
            lvarSQL = lvarSQL & "expMatBiologico ='" & Replace(mexpMatBiologico, "'", "''") & "',"
            lvarSQL = lvarSQL & "expExameRefSeq = " & mexpExameRefSeq & ","
            lvarSQL = lvarSQL & "expResNorAlt = " & mexpResNorAlt & ","
            lvarSQL = lvarSQL & "expResEstAgr = " & mexpResEstAgr & ","
            lvarSQL = lvarSQL & "expResOcupNaoOcup = " & mexpResOcupNaoOcup & ","
            lvarSQL = lvarSQL & "expReTesteCompl = " & mexpReTesteCompl & ","
            ' Same IsDate6 rule as the INSERT: a non-date clears the column to NULL.
            If VB6Methods.IsDate6(mexpDataVecto) = True Then
                lvarSQL = lvarSQL & "expDataVecto = " & CR77Lib.oLib.CR_FormatDataEdit(mexpDataVecto, mvarTipoBanco, "") & ","
            Else
                lvarSQL = lvarSQL & "expDataVecto = NULL,"
            End If
            lvarSQL = lvarSQL & "expObservacao1 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacao1) & "',"
            lvarSQL = lvarSQL & "expObservacao2 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacao2) & "',"
            lvarSQL = lvarSQL & "expObservacao3 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacao3) & "',"
            lvarSQL = lvarSQL & "expObservacao4 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacao4) & "',"
            lvarSQL = lvarSQL & "expObservacao5 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacao5) & "',"
            lvarSQL = lvarSQL & "expProcMedicos1 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpProcMedicos1) & "',"
            lvarSQL = lvarSQL & "expProcMedicos2 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpProcMedicos2) & "',"
            lvarSQL = lvarSQL & "expProcMedicos3 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpProcMedicos3) & "',"
            lvarSQL = lvarSQL & "expProcMedicos4 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpProcMedicos4) & "',"
            lvarSQL = lvarSQL & "expProcMedicos5 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpProcMedicos5) & "',"
            lvarSQL = lvarSQL & "expProcMedicos6 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpProcMedicos6) & "',"
            lvarSQL = lvarSQL & "expOrientacao = " & mexpOrientacao & ","
            lvarSQL = lvarSQL & "expAberturaCAT = " & mexpAberturaCAT & ","
            lvarSQL = lvarSQL & "expEncamTratamento = " & mexpEncamTratamento & ","
            lvarSQL = lvarSQL & "expEncamPrevSocial = " & mexpEncamPrevSocial & ","
            lvarSQL = lvarSQL & "expRetorno = " & mexpRetornoExm & ","
            lvarSQL = lvarSQL & "expObservacaoASO1 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacaoASO1) & "',"
            lvarSQL = lvarSQL & "expObservacaoASO2 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacaoASO2) & "',"
            lvarSQL = lvarSQL & "expObservacaoASO3 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacaoASO3) & "',"
            lvarSQL = lvarSQL & "expObservacaoASO4 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacaoASO4) & "',"
            lvarSQL = lvarSQL & "expObservacaoASO5 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacaoASO5) & "',"
            lvarSQL = lvarSQL & "expObservacaoASO6 ='" & CR77Lib.oLib.CR_fCheckTexto(mexpObservacaoASO6) & "',"
            lvarSQL = lvarSQL & "expExpExcessiva = " & mexpExpExcessiva & ","
            If VB6Methods.IsDate6(mexpDtIniMonitoracao) = True Then
                lvarSQL = lvarSQL & "expDtIniMonitoracao = " & CR77Lib.oLib.CR_FormatDataEdit(mexpDtIniMonitoracao, mvarTipoBanco, "") & ","
            Else
                lvarSQL = lvarSQL & "expDtIniMonitoracao = NULL,"
            End If
            If VB6Methods.IsDate6(mexpDtFimMonitoracao) = True Then
                lvarSQL = lvarSQL & "expDtFimMonitoracao = " & CR77Lib.oLib.CR_FormatDataEdit(mexpDtFimMonitoracao, mvarTipoBanco, "") & ","
            Else
                lvarSQL = lvarSQL & "expDtFimMonitoracao = NULL,"
            End If
            lvarSQL = lvarSQL & "expESProcRealizado ='" & Replace(mexpESProcRealizado, "'", "''") & "',"
            lvarSQL = lvarSQL & "expESCodCNES ='" & Replace(mexpESCodCNES, "'", "''") & "',"
            lvarSQL = lvarSQL & "expObsProcMedTerap ='" & Replace(Mid(mexpObsProcMedTerap, 1, 250), "'", "''") & "',"
            lvarSQL = lvarSQL & "expObsProcMedTerap1 ='" & Replace(Mid(mexpObsProcMedTerap, 251, 250), "'", "''") & "',"
            lvarSQL = lvarSQL & "expObsProcMedTerap2 ='" & Replace(Mid(mexpObsProcMedTerap, 501, 250), "'", "''") & "',"
            ' The last SET item has no trailing comma, so the WHERE clause follows directly.
            lvarSQL = lvarSQL & "expObsProcMedTerap3 ='" & Replace(Mid(mexpObsProcMedTerap, 751, 250), "'", "''") & "'"

            lvarSQL = lvarSQL & " WHERE "
            lvarSQL = lvarSQL & " expCodPessoa = " & mexpCodPessoa
            lvarSQL = lvarSQL & " AND expCodExameMedico ='" & Replace(mexpCodExameMedico, "'", "''") & "'"
            ' The WHERE clause uses CR_FormatData, while the values use CR_FormatDataEdit. The key
            ' date is matched the same way as in BuscaChave, GetObserv and Exclui.
            lvarSQL = lvarSQL & " AND expDataExame = " & CR77Lib.oLib.CR_FormatData(mexpDataExame, mvarTipoBanco)

        End If

        ' Runs without checking how many rows changed. Retorno 0 means only that no error was
        ' raised.
        mvarCn.Execute(lvarSQL)
        mvarRetorno = 0

Err_Exit:
        Exit Sub

Err_Renamed:
        ' The error is reported through CR_TrataErros and Retorno becomes 2. Resume clears the
        ' error before leaving.
        CR77Lib.oErr.CR_TrataErros(Err().Number, Err().Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Err_Exit

    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the private fields. Each database null becomes ""
    ''' for text and date fields or 0 for numeric ones. It also reads EXAME_MEDICO columns, so it
    ''' depends on the join in MontaSet's query. Retorno is 0 when every field is copied, 1 when
    ''' there is no current row, and 2 on error.
    ''' </summary>
    Private Sub sMoveDados()


        On Error GoTo Err_Renamed

        ' Guards for the calls that come from LeProximo. MontaSet has already checked for EOF
        ' before calling.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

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

        ' A null date becomes "", which Salva's INSERT turns back into NULL.
        If IsDBNull(mvarDset.Fields("expDataExame").Value) Then
            mexpDataExame = ""
        Else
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
            ' A non-null cost goes through CR_fFormataValor before being assigned to the Double
            ' field.
            mexpCustoExame = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("expCustoExame").Value)
        End If

        If IsDBNull(mvarDset.Fields("expObservacao").Value) Then
            mexpObservacao = ""
        Else
            mexpObservacao = mvarDset.Fields("expObservacao").Value
        End If

        ' Columns from EXAME_MEDICO. They are available only because MontaSet's query joins that
        ' table.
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

        ' Null gives "", which IsDate6 in Salva rejects, so the column is written back as NULL.
        If IsDBNull(mvarDset.Fields("expDataVecto").Value) Then
            mexpDataVecto = ""
        Else
            mexpDataVecto = mvarDset.Fields("expDataVecto").Value
        End If

        If IsDBNull(mvarDset.Fields("expObservacao1").Value) Then
            mexpObservacao1 = ""
        Else
            mexpObservacao1 = mvarDset.Fields("expObservacao1").Value
        End If

        If IsDBNull(mvarDset.Fields("expObservacao2").Value) Then
            mexpObservacao2 = ""
        Else
            mexpObservacao2 = mvarDset.Fields("expObservacao2").Value
        End If

        If IsDBNull(mvarDset.Fields("expObservacao3").Value) Then
            mexpObservacao3 = ""
        Else
            mexpObservacao3 = mvarDset.Fields("expObservacao3").Value
        End If

        If IsDBNull(mvarDset.Fields("expObservacao4").Value) Then
            mexpObservacao4 = ""
        Else
            mexpObservacao4 = mvarDset.Fields("expObservacao4").Value
        End If

        If IsDBNull(mvarDset.Fields("expObservacao5").Value) Then
            mexpObservacao5 = ""
        Else
            mexpObservacao5 = mvarDset.Fields("expObservacao5").Value
        End If

        If IsDBNull(mvarDset.Fields("expProcMedicos1").Value) Then
            mexpProcMedicos1 = ""
        Else
            mexpProcMedicos1 = mvarDset.Fields("expProcMedicos1").Value
        End If

        If IsDBNull(mvarDset.Fields("expProcMedicos2").Value) Then
            mexpProcMedicos2 = ""
        Else
            mexpProcMedicos2 = mvarDset.Fields("expProcMedicos2").Value
        End If

        If IsDBNull(mvarDset.Fields("expProcMedicos3").Value) Then
            mexpProcMedicos3 = ""
        Else
            mexpProcMedicos3 = mvarDset.Fields("expProcMedicos3").Value
        End If

        If IsDBNull(mvarDset.Fields("expProcMedicos4").Value) Then
            mexpProcMedicos4 = ""
        Else
            mexpProcMedicos4 = mvarDset.Fields("expProcMedicos4").Value
        End If

        If IsDBNull(mvarDset.Fields("expProcMedicos5").Value) Then
            mexpProcMedicos5 = ""
        Else
            mexpProcMedicos5 = mvarDset.Fields("expProcMedicos5").Value
        End If

        If IsDBNull(mvarDset.Fields("expProcMedicos6").Value) Then
            mexpProcMedicos6 = ""
        Else
            mexpProcMedicos6 = mvarDset.Fields("expProcMedicos6").Value
        End If

        If IsDBNull(mvarDset.Fields("expOrientacao").Value) Then
            mexpOrientacao = 0
        Else
            mexpOrientacao = mvarDset.Fields("expOrientacao").Value
        End If

        If IsDBNull(mvarDset.Fields("expAberturaCAT").Value) Then
            mexpAberturaCAT = 0
        Else
            mexpAberturaCAT = mvarDset.Fields("expAberturaCAT").Value
        End If

        If IsDBNull(mvarDset.Fields("expEncamTratamento").Value) Then
            mexpEncamTratamento = 0
        Else
            mexpEncamTratamento = mvarDset.Fields("expEncamTratamento").Value
        End If

        If IsDBNull(mvarDset.Fields("expEncamPrevSocial").Value) Then
            mexpEncamPrevSocial = 0
        Else
            mexpEncamPrevSocial = mvarDset.Fields("expEncamPrevSocial").Value
        End If

        ' Column expRetorno goes into mexpRetornoExm, not into the status field.
        If IsDBNull(mvarDset.Fields("expRetorno").Value) Then
            mexpRetornoExm = 0
        Else
            mexpRetornoExm = mvarDset.Fields("expRetorno").Value
        End If

        If IsDBNull(mvarDset.Fields("expObservacaoAso1").Value) Then
            mexpObservacaoASO1 = ""
        Else
            mexpObservacaoASO1 = mvarDset.Fields("expObservacaoAso1").Value
        End If
        If IsDBNull(mvarDset.Fields("expObservacaoAso2").Value) Then
            mexpObservacaoASO2 = ""
        Else
            mexpObservacaoASO2 = mvarDset.Fields("expObservacaoAso2").Value
        End If
        If IsDBNull(mvarDset.Fields("expObservacaoAso3").Value) Then
            mexpObservacaoASO3 = ""
        Else
            mexpObservacaoASO3 = mvarDset.Fields("expObservacaoAso3").Value
        End If
        If IsDBNull(mvarDset.Fields("expObservacaoAso4").Value) Then
            mexpObservacaoASO4 = ""
        Else
            mexpObservacaoASO4 = mvarDset.Fields("expObservacaoAso4").Value
        End If
        If IsDBNull(mvarDset.Fields("expObservacaoAso5").Value) Then
            mexpObservacaoASO5 = ""
        Else
            mexpObservacaoASO5 = mvarDset.Fields("expObservacaoAso5").Value
        End If
        If IsDBNull(mvarDset.Fields("expObservacaoAso6").Value) Then
            mexpObservacaoASO6 = ""
        Else
            mexpObservacaoASO6 = mvarDset.Fields("expObservacaoAso6").Value
        End If

        ' Comes from EXAME_MEDICO and feeds the read-only ExmASOVincGHECargos.
        If IsDBNull(mvarDset.Fields("exmExmASOVincGHECargos").Value) Then
            mexmExmASOVincGHECargos = 0
        Else
            mexmExmASOVincGHECargos = mvarDset.Fields("exmExmASOVincGHECargos").Value
        End If

        If IsDBNull(mvarDset.Fields("expExpExcessiva").Value) Then
            mexpExpExcessiva = 0
        Else
            mexpExpExcessiva = mvarDset.Fields("expExpExcessiva").Value
        End If

        ' The monitoring dates follow the same pattern: "" on null, which Salva later writes back
        ' as NULL.
        If IsDBNull(mvarDset.Fields("expDtIniMonitoracao").Value) Then
            mexpDtIniMonitoracao = ""
        Else
            mexpDtIniMonitoracao = mvarDset.Fields("expDtIniMonitoracao").Value
        End If

        If IsDBNull(mvarDset.Fields("expDtFimMonitoracao").Value) Then
            mexpDtFimMonitoracao = ""
        Else
            mexpDtFimMonitoracao = mvarDset.Fields("expDtFimMonitoracao").Value
        End If

        If IsDBNull(mvarDset.Fields("expESProcRealizado").Value) Then
            mexpESProcRealizado = ""
        Else
            mexpESProcRealizado = mvarDset.Fields("expESProcRealizado").Value
        End If

        If IsDBNull(mvarDset.Fields("expESCodCNES").Value) Then
            mexpESCodCNES = ""
        Else
            mexpESCodCNES = mvarDset.Fields("expESCodCNES").Value
        End If

        ' Only the first column is tested for null. When it is null, the other three are ignored
        ' and the field becomes "". Otherwise all four are joined in order, e.g. slices of 250,
        ' 250 and 100 characters plus an empty fourth give back the 600-character text Salva
        ' split.
        If IsDBNull(mvarDset.Fields("expObsProcMedTerap").Value) Then
            mexpObsProcMedTerap = ""
        Else
            mexpObsProcMedTerap = mvarDset.Fields("expObsProcMedTerap").Value & "" & mvarDset.Fields("expObsProcMedTerap1").Value & "" & mvarDset.Fields("expObsProcMedTerap2").Value & "" & mvarDset.Fields("expObsProcMedTerap3").Value
        End If

        ' Reached only when every assignment succeeded. A conversion error jumps to the handler
        ' and leaves the fields before it already overwritten with the new row.
        mvarRetorno = 0

Err_Exit:
        Exit Sub

Err_Renamed:
        CR77Lib.oErr.CR_TrataErros(Err().Number, Err().Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        GoTo Err_Exit

    End Sub

    ''' <summary>
    ''' Deletes the row with the current key from EXAME_MEDICO_PESSOA, then the rows with the same
    ''' person, exam code and date from SAU_AVALIACAO, SAU_AVALIACAO_QUISITOS and
    ''' SAU_AVALIACAO_QUISITOS_COM. It needs neither BuscaChave nor a TipoBanco check, and a key
    ''' with no rows simply deletes nothing. Retorno is 0 after all four statements and 2 on error.
    ''' </summary>
    Public Sub Exclui()
        Dim lvarSQL As String = ""

        On Error GoTo Err_Renamed

        lvarSQL = "DELETE FROM EXAME_MEDICO_PESSOA"
        lvarSQL = lvarSQL & " WHERE "
        lvarSQL = lvarSQL & " expCodPessoa = " & mexpCodPessoa
        lvarSQL = lvarSQL & " AND expCodExameMedico ='" & Replace(mexpCodExameMedico, "'", "''") & "'"
        lvarSQL = lvarSQL & " AND expDataExame = " & CR77Lib.oLib.CR_FormatData(mexpDataExame, mvarTipoBanco)
        ' Each DELETE is sent on its own. An error in any of them jumps to the handler, so the
        ' later statements are not sent while the earlier ones have already run.
        mvarCn.Execute(lvarSQL)

        ' The related tables use their own column prefixes, but they are matched on the same three
        ' key values.
        lvarSQL = "DELETE FROM SAU_AVALIACAO"
        lvarSQL = lvarSQL & " WHERE "
        lvarSQL = lvarSQL & " savCodPessoa = " & mexpCodPessoa
        lvarSQL = lvarSQL & " AND savCodExameMedico ='" & Replace(mexpCodExameMedico, "'", "''") & "'"
        lvarSQL = lvarSQL & " AND savDataExame = " & CR77Lib.oLib.CR_FormatData(mexpDataExame, mvarTipoBanco)
        mvarCn.Execute(lvarSQL)

        lvarSQL = "DELETE FROM SAU_AVALIACAO_QUISITOS"
        lvarSQL = lvarSQL & " WHERE "
        lvarSQL = lvarSQL & " saqCodPessoa = " & mexpCodPessoa
        lvarSQL = lvarSQL & " AND saqCodExameMedico ='" & Replace(mexpCodExameMedico, "'", "''") & "'"
        lvarSQL = lvarSQL & " AND saqDataExame = " & CR77Lib.oLib.CR_FormatData(mexpDataExame, mvarTipoBanco)
        mvarCn.Execute(lvarSQL)

        lvarSQL = "DELETE FROM SAU_AVALIACAO_QUISITOS_COM"
        lvarSQL = lvarSQL & " WHERE "
        lvarSQL = lvarSQL & " sacCodPessoa = " & mexpCodPessoa
        lvarSQL = lvarSQL & " AND sacCodExameMedico ='" & Replace(mexpCodExameMedico, "'", "''") & "'"
        lvarSQL = lvarSQL & " AND sacDataExame = " & CR77Lib.oLib.CR_FormatData(mexpDataExame, mvarTipoBanco)
        mvarCn.Execute(lvarSQL)

        mvarRetorno = 0

Err_Exit:
        Exit Sub

Err_Renamed:
        CR77Lib.oErr.CR_TrataErros(Err().Number, Err().Description, 0, "Método: Exclui")
        mvarRetorno = 2
        GoTo Err_Exit

    End Sub

    ''' <summary>
    ''' Moves mvarDset to the next row and loads it through sMoveDados. Retorno 1 marks the end of
    ''' the set or the absence of an open recordset. A typical loop calls MontaSet once, then
    ''' LeProximo while Retorno stays 0.
    ''' </summary>
    Public Sub LeProximo()

        ' Errors are ignored here, e.g. MoveNext on a recordset already at EOF. The EOF test that
        ' follows then reports Retorno 1.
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

        Call sMoveDados()


    End Sub

#End Region

    ''' <summary>
    ''' Called from New. It sets nothing, so the fields start from their declared defaults, such as
    ''' mvarTipoBanco -1 and empty strings.
    ''' </summary>
    Private Sub Class_Initialize_VB6()
        'Inicia variaveis
    End Sub


    ''' <summary>
    ''' Closes only the recordset; the connection stays open for the caller that supplied it. Errors
    ''' while closing are ignored.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes the open recordset through the overload below, then suppresses finalization for this
    ''' object.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <param name="disposing"></param>
    '''
    ''' <remarks>Enquanto não houver recursos não gerenciados, sub deve conter apenas o comando:
    '''             Class_Terminate_VB6
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)

        ' Runs whatever the disposing flag is. A second call finds mvarDset already Nothing and
        ' closes nothing.
        Class_Terminate_VB6()

    End Sub


End Class
