' Maps rows of the SAU_CONSULTA table to an in-memory object, keyed by person code, consultation
' date and consultation time, over an ADO connection the caller supplies. A caller assigns BD and
' TipoBanco and fills the key properties. It then either loads rows with MontaSet or
' MontaSetAfastamento and walks them with LeProximo, or calls BuscaChave before Salva to insert or
' update, or calls Exclui to delete the consultation together with its rows in two related tables.
' sMoveDados copies each loaded row into the private fields, so after a load the properties hold
' the current row of one shared recordset. Outcomes are reported through Retorno, not exceptions.
Option Strict Off
Option Explicit On

Imports CR77Lib.oLib
Imports CR77Lib.oErr
Imports CR77Lib.oModObj
Imports VBLibrary.VB6Methods

''' <summary>
''' Holds one consultation at a time. It closes the recordset it opens when disposed, but it never
''' closes the connection assigned through BD, which stays with the caller.
''' </summary>
Friend Class oSauConsulta
    Implements IDisposable


    '--> Variáveis obrigatórias
    Private mvarChaveExiste As Boolean = False
    ''' <summary>
    ''' Set only by BuscaChave, and only after its query ran. Salva refuses to run while it is
    ''' False. Nothing resets it after a save, so a later Salva on the same object reuses the
    ''' earlier lookup unless BuscaChave is called again.
    ''' </summary>
    Private mvarBuscaChave As Boolean = False
    ''' <summary>
    ''' Connection assigned through BD. Every query in the class runs on it, and MontaSet and
    ''' MontaSetAfastamento refuse to run while it is Nothing.
    ''' </summary>
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Recordset opened by MontaSet or MontaSetAfastamento and advanced by LeProximo. Each new load
    ''' closes the previous one first.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Status code read through Retorno: 0 success, 1 no (more) rows, 2 missing setup or a caught
    ''' error, 15 insert of an existing key, 45 update of a missing key. It is not cleared at the
    ''' start of a call, so early exits that set nothing leave the previous value.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet and MontaSetAfastamento list all of a person's consultations, newest
    ''' first. When False, they look up one key. Assigning BD sets it to True, so TotalSet False
    ''' must be assigned after BD.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means the database type was never assigned. Every query builder checks for it because
    ''' CR_FormatData and CR_FormatDataEdit need a real type. In Exclui, the value 2 skips the
    ''' explicit transaction.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    '
    '--> Variáveis para propriedades
    Private mcslCodPessoa As Integer
    Private mcslDataConsulta As String
    Private mcslHoraConsulta As String = ""
    Private mcslMotivo As String = ""
    Private mcslDiagnostico As String = ""
    Private mcslProcClinicos As String = ""
    Private mcslObservacao As String = ""
    Private mcslCodEncaminhamento As String = ""
    Private mcslAfastamento As Short
    Private mcslDataAfastamento As String
    Private mcslNroDiasAfastamento As Short
    Private mcslTipoAfastamento As String = ""
    Private mcslEmissaoCAT As Short
    Private mcslEmissaoAtestado As Short
    Private mcslCodMedico As Integer
    Private mcslInternacao As Short
    Private mcslUnidAtendMedico As String = ""
    Private mcslRestrRet1 As String = ""
    Private mcslRestrRet2 As String = ""
    Private mcslTipoAtendimento As Short
    Private mcslESCodCNES As String = ""
    Private mcslMotivo1 As String = ""
    Private mcslMotivo2 As String = ""
    Private mcslMotivo3 As String = ""
    Private mcslDiagnostico1 As String = ""
    Private mcslDiagnostico2 As String = ""
    Private mcslDiagnostico3 As String = ""
    Private mcslProcClinicos1 As String = ""
    Private mcslProcClinicos2 As String = ""
    Private mcslProcClinicos3 As String = ""
    Private mcslObservacao1 As String = ""
    Private mcslObservacao2 As String = ""
    Private mcslObservacao3 As String = ""
    Private mcslDescComplLesao As String = ""
    Private mcslCNESTelefone As String = ""
    Private mcslCNESEmail As String = ""
    ''' <summary>
    ''' Number parsed from the database version text when BD is assigned. It stays 0 when the text
    ''' has no "SP". The query builders, Salva and sMoveDados touch cslAtestado only when it is at
    ''' least 24.
    ''' </summary>
    Dim mvarNrSP As Short
    Private mcslAtestado As Short


    ''' <summary>
    ''' Returns True when the same person already has a different consultation, one whose date or
    ''' time differs from the current key, with the same absence date and absence type. The OR
    ''' inside the parentheses excludes only the row whose date and time both match the current key.
    ''' When TipoBanco is unset it shows a message and returns the default False. It never changes
    ''' mvarBuscaChave or Retorno.
    ''' </summary>
    Function BuscaChaveAfast() As Boolean
        Dim vSQL As String
        Dim Rst As ADODB.Recordset
        '
        vSQL = ""
        If mvarTipoBanco = -1 Then
            MsgBox6("oSauConsulta:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChaveAfast")
            Exit Function
        End If


        ' Error handling starts only after the type check, so failures from the query go to the
        ' label below, which reports the error and returns False.
        On Error GoTo BuscaChaveAfast_Err
        '
        '--> Montagem do SQL
        vSQL = "SELECT * FROM SAU_CONSULTA"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " cslCodPessoa = " & mcslCodPessoa
        ' The dates go through CR_FormatData with the database type so the literal matches that
        ' database's date syntax. Text values get their single quotes doubled before being quoted.
        vSQL = vSQL & " AND cslDataAfastamento = " & CR_FormatData(mcslDataAfastamento, mvarTipoBanco)
        vSQL = vSQL & " AND cslTipoAfastamento ='" & Replace(mcslTipoAfastamento, "'", "''") & "'"

        vSQL = vSQL & " AND (cslDataConsulta <> " & CR_FormatData(mcslDataConsulta, mvarTipoBanco)
        vSQL = vSQL & " OR cslHoraConsulta <>'" & Replace(mcslHoraConsulta, "'", "''") & "')"

        ' Only EOF is tested, so the selected columns are never read. Any matching row makes the
        ' result True.
        Rst = mvarCn.Execute(vSQL, , 0)

        If Rst.EOF Then
            BuscaChaveAfast = False
        Else
            BuscaChaveAfast = True
        End If

BuscaChaveAfast_End:
        ' Rst can still be Nothing when Execute itself failed, so it is checked before Close.
        If Not Rst Is Nothing Then Rst.Close()
        Rst = Nothing
        Exit Function

BuscaChaveAfast_Err:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        BuscaChaveAfast = False
        Resume BuscaChaveAfast_End
    End Function

    '
    '--> Rotinas para manipular as propriedades do objeto
    Public Property UnidAtendMedico() As String
        Get
            UnidAtendMedico = mcslUnidAtendMedico
        End Get
        Set(ByVal Value As String)
            mcslUnidAtendMedico = Value
        End Set
    End Property
    Public Property Diagnostico() As String
        Get
            Diagnostico = mcslDiagnostico
        End Get
        Set(ByVal Value As String)
            mcslDiagnostico = Value
        End Set
    End Property
    Public Property DescComplLesao() As String
        Get
            DescComplLesao = mcslDescComplLesao
        End Get
        Set(ByVal Value As String)
            mcslDescComplLesao = Value
        End Set
    End Property
    Public Property CNESEmail() As String
        Get
            CNESEmail = mcslCNESEmail
        End Get
        Set(ByVal Value As String)
            mcslCNESEmail = Value
        End Set
    End Property
    Public Property CNESTelefone() As String
        Get
            CNESTelefone = mcslCNESTelefone
        End Get
        Set(ByVal Value As String)
            mcslCNESTelefone = Value
        End Set
    End Property

    '
    Public Property Diagnostico1() As String
        Get
            Diagnostico1 = mcslDiagnostico1
        End Get
        Set(ByVal Value As String)
            mcslDiagnostico1 = Value
        End Set
    End Property
    '
    Public Property Diagnostico2() As String
        Get
            Diagnostico2 = mcslDiagnostico2
        End Get
        Set(ByVal Value As String)
            mcslDiagnostico2 = Value
        End Set
    End Property
    '
    Public Property Diagnostico3() As String
        Get
            Diagnostico3 = mcslDiagnostico3
        End Get
        Set(ByVal Value As String)
            mcslDiagnostico3 = Value
        End Set
    End Property
    Public Property Internação() As Short
        Get
            Internação = mcslInternacao
        End Get
        Set(ByVal Value As Short)
            mcslInternacao = Value
        End Set
    End Property
    Public Property TipoAtendimento() As Short
        Get
            TipoAtendimento = mcslTipoAtendimento
        End Get
        Set(ByVal Value As Short)
            mcslTipoAtendimento = Value
        End Set
    End Property
    Public Property Observacao() As String
        Get
            Observacao = mcslObservacao
        End Get
        Set(ByVal Value As String)
            mcslObservacao = Value
        End Set
    End Property
    Public Property Observacao1() As String
        Get
            Observacao1 = mcslObservacao1
        End Get
        Set(ByVal Value As String)
            mcslObservacao1 = Value
        End Set
    End Property
    '
    Public Property Observacao2() As String
        Get
            Observacao2 = mcslObservacao2
        End Get
        Set(ByVal Value As String)
            mcslObservacao2 = Value
        End Set
    End Property
    '
    Public Property Observacao3() As String
        Get
            Observacao3 = mcslObservacao3
        End Get
        Set(ByVal Value As String)
            mcslObservacao3 = Value
        End Set
    End Property
    ''' <summary>
    ''' Together with DataConsulta and HoraConsulta, forms the key used by MontaSet (single-row
    ''' mode), BuscaChave, the UPDATE in Salva and Exclui.
    ''' </summary>
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mcslCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mcslCodPessoa = Value
        End Set
    End Property
    ''' <summary>
    ''' Kept as text. An empty or blank value is written as NULL by the INSERT in Salva, but in a
    ''' WHERE clause it is always passed through CR_FormatData.
    ''' </summary>
    Public Property DataConsulta() As String
        Get
            DataConsulta = mcslDataConsulta
        End Get
        Set(ByVal Value As String)
            mcslDataConsulta = Value
        End Set
    End Property
    ''' <summary>
    ''' Compared as a quoted string in every WHERE clause, so it must match the stored text exactly,
    ''' including its format.
    ''' </summary>
    Public Property HoraConsulta() As String
        Get
            HoraConsulta = mcslHoraConsulta
        End Get
        Set(ByVal Value As String)
            mcslHoraConsulta = Value
        End Set
    End Property
    Public Property RestrRet1() As String
        Get
            RestrRet1 = mcslRestrRet1
        End Get
        Set(ByVal Value As String)
            mcslRestrRet1 = Value
        End Set
    End Property
    '
    Public Property RestrRet2() As String
        Get
            RestrRet2 = mcslRestrRet2
        End Get
        Set(ByVal Value As String)
            mcslRestrRet2 = Value
        End Set
    End Property
    '
    Public Property Motivo() As String
        Get
            Motivo = mcslMotivo
        End Get
        Set(ByVal Value As String)
            mcslMotivo = Value
        End Set
    End Property
    '
    Public Property Motivo1() As String
        Get
            Motivo1 = mcslMotivo1
        End Get
        Set(ByVal Value As String)
            mcslMotivo1 = Value
        End Set
    End Property
    '
    Public Property Motivo2() As String
        Get
            Motivo2 = mcslMotivo2
        End Get
        Set(ByVal Value As String)
            mcslMotivo2 = Value
        End Set
    End Property
    '
    Public Property Motivo3() As String
        Get
            Motivo3 = mcslMotivo3
        End Get
        Set(ByVal Value As String)
            mcslMotivo3 = Value
        End Set
    End Property
    Public Property ProcClinicos() As String
        Get
            ProcClinicos = mcslProcClinicos
        End Get
        Set(ByVal Value As String)
            mcslProcClinicos = Value
        End Set
    End Property
    Public Property ProcClinicos1() As String
        Get
            ProcClinicos1 = mcslProcClinicos1
        End Get
        Set(ByVal Value As String)
            mcslProcClinicos1 = Value
        End Set
    End Property
    '
    Public Property ProcClinicos2() As String
        Get
            ProcClinicos2 = mcslProcClinicos2
        End Get
        Set(ByVal Value As String)
            mcslProcClinicos2 = Value
        End Set
    End Property
    '
    Public Property ProcClinicos3() As String
        Get
            ProcClinicos3 = mcslProcClinicos3
        End Get
        Set(ByVal Value As String)
            mcslProcClinicos3 = Value
        End Set
    End Property
    Public Property CodEncaminhamento() As String
        Get
            CodEncaminhamento = mcslCodEncaminhamento
        End Get
        Set(ByVal Value As String)
            mcslCodEncaminhamento = Value
        End Set
    End Property
    Public Property ESCodCNES() As String
        Get
            ESCodCNES = mcslESCodCNES
        End Get
        Set(ByVal Value As String)
            mcslESCodCNES = Value
        End Set
    End Property
    Public Property Afastamento() As Short
        Get
            Afastamento = mcslAfastamento
        End Get
        Set(ByVal Value As Short)
            mcslAfastamento = Value
        End Set
    End Property
    ''' <summary>
    ''' Together with CodPessoa and TipoAfastamento, forms the lookup key of MontaSetAfastamento and
    ''' BuscaChaveAfast. In Salva, the UPDATE writes NULL when IsDate6 rejects it, and the INSERT
    ''' writes NULL only when it is blank.
    ''' </summary>
    Public Property DataAfastamento() As String
        Get
            DataAfastamento = mcslDataAfastamento
        End Get
        Set(ByVal Value As String)
            mcslDataAfastamento = Value
        End Set
    End Property
    Public Property NroDiasAfastamento() As Short
        Get
            NroDiasAfastamento = mcslNroDiasAfastamento
        End Get
        Set(ByVal Value As Short)
            mcslNroDiasAfastamento = Value
        End Set
    End Property
    ''' <summary>
    ''' Chooses which rows MontaSet returns when the version number is at least 24. A value of 1
    ''' selects rows with cslAtestado = 1, and any other value selects rows where it is NULL or 0.
    ''' It is saved only in that same case.
    ''' </summary>
    Public Property Atestado() As Short
        Get
            Atestado = mcslAtestado
        End Get
        Set(ByVal Value As Short)
            mcslAtestado = Value
        End Set
    End Property
    Public Property TipoAfastamento() As String
        Get
            TipoAfastamento = mcslTipoAfastamento
        End Get
        Set(ByVal Value As String)
            mcslTipoAfastamento = Value
        End Set
    End Property
    Public Property EmissaoCAT() As Short
        Get
            EmissaoCAT = mcslEmissaoCAT
        End Get
        Set(ByVal Value As Short)
            mcslEmissaoCAT = Value
        End Set
    End Property
    Public Property EmissaoAtestado() As Short
        Get
            EmissaoAtestado = mcslEmissaoAtestado
        End Get
        Set(ByVal Value As Short)
            mcslEmissaoAtestado = Value
        End Set
    End Property
    Public Property CodMedico() As Integer
        Get
            CodMedico = mcslCodMedico
        End Get
        Set(ByVal Value As Integer)
            mcslCodMedico = Value
        End Set
    End Property
    '
    '--> Rotinas obrigatórias
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            Dim vSP As String
            Dim nPosSP As Short
            Dim nPosSPFim As Short

            vSP = ""
            mvarCn = Value
            mvarTotalSet = True

            ' Example: for the text "X (SP24)", nPosSP is 4 and the closing parenthesis is found
            ' at 8. Mid then takes 8 - 6 = 2 characters starting at 6, which gives "24", and
            ' mvarNrSP becomes 24.
            vSP = CR_f76GetDBVersao()
            nPosSP = InStr(vSP, "SP")
            If nPosSP > 0 Then nPosSPFim = InStr(nPosSP, vSP, ")")
            ' The end search starts at the "SP" position, so the first ")" after it bounds the
            ' digits. When there is no "SP", the previous mvarNrSP is kept.
            If nPosSP > 0 Then mvarNrSP = Val(Mid(vSP, nPosSP + 2, nPosSPFim - (nPosSP + 2)))
        End Set
    End Property
    ''' <summary>
    ''' Callers read this after each public method to learn the outcome, since none of them raises
    ''' errors to the caller.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    '
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property
    '
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property
    '
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property
    '
    Public Sub MontaSet()
        Dim vSQL As String
        '
        vSQL = ""
        '
        If mvarCn Is Nothing Then
            MsgBox6("oSauConsulta:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            GoTo MontaSet_End
        End If
        '
        If mvarTipoBanco = -1 Then
            MsgBox6("oSauConsulta:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            GoTo MontaSet_End
        End If
        '
        On Error GoTo MontaSet_Err
        '
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        '
        '--> Montagem do SQL
        vSQL = "SELECT * FROM SAU_CONSULTA"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " cslCodPessoa = " & mcslCodPessoa
        ' The cslAtestado filter applies in both modes. With a version number of 23 or less the
        ' column is never referenced, whatever Atestado holds.
        If mvarNrSP >= 24 Then     '--> v80R24_052021 - Melhorias relacionadas à emissão da CAT
            If mcslAtestado = 1 Then
                vSQL = vSQL & " AND cslAtestado = 1"
            Else
                vSQL = vSQL & " AND (cslAtestado Is Null or cslAtestado = 0)"
            End If
        End If

        ' With TotalSet True the key date and time are ignored. The ORDER BY is appended directly
        ' after the WHERE conditions, which is valid because no further condition follows.
        If mvarTotalSet = False Then
            vSQL = vSQL & " AND cslDataConsulta = " & CR_FormatData(mcslDataConsulta, mvarTipoBanco)
            vSQL = vSQL & " AND cslHoraConsulta ='" & Replace(mcslHoraConsulta, "'", "''") & "'"
        Else
            vSQL = vSQL & " ORDER BY cslDataConsulta desc, cslHoraConsulta DESC"
        End If
        '
        mvarDset = mvarCn.Execute(vSQL, , 0)
        '
        If mvarDset.EOF Then
            mvarRetorno = 1
            GoTo MontaSet_End
        End If
        '
        Call sMoveDados()
MontaSet_End:
        Exit Sub
        '
MontaSet_Err:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Resume MontaSet_End
    End Sub
    '
    Public Sub MontaSetAfastamento()
        Dim vSQL As String
        '
        vSQL = ""
        '
        If mvarCn Is Nothing Then
            MsgBox6("oSauConsulta:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            GoTo MontaSetAfastamento_End
        End If
        '
        If mvarTipoBanco = -1 Then
            MsgBox6("oSauConsulta:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            GoTo MontaSetAfastamento_End
        End If
        '
        On Error GoTo MontaSetAfastamento_Err
        '
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        '
        '--> Montagem do SQL
        vSQL = "SELECT * FROM SAU_CONSULTA"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " cslCodPessoa = " & mcslCodPessoa

        If mvarTotalSet = False Then
            vSQL = vSQL & " AND cslDataAfastamento = " & CR_FormatData(mcslDataAfastamento, mvarTipoBanco)
            vSQL = vSQL & " AND cslTipoAfastamento ='" & Replace(mcslTipoAfastamento, "'", "''") & "'"
        Else
            vSQL = vSQL & " ORDER BY cslDataConsulta desc, cslHoraConsulta DESC"
        End If
        '
        mvarDset = mvarCn.Execute(vSQL, , 0)
        '
        If mvarDset.EOF Then
            mvarRetorno = 1
            GoTo MontaSetAfastamento_End
        End If
        '
        Call sMoveDados()
MontaSetAfastamento_End:
        Exit Sub
        '
MontaSetAfastamento_Err:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Resume MontaSetAfastamento_End
    End Sub

    ''' <summary>
    ''' Checks whether a row with the current person, date and time key exists. It records the
    ''' answer in mvarChaveExiste and sets mvarBuscaChave so Salva may run. With TipoBanco unset it
    ''' exits early and returns False without touching either flag. On a query error both the flag
    ''' and the result become False.
    ''' </summary>
    Function BuscaChave() As Boolean
        Dim vSQL As String
        Dim Rst As ADODB.Recordset
        '
        vSQL = ""
        If mvarTipoBanco = -1 Then
            MsgBox6("oSauConsulta:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If
        '
        On Error GoTo BuscaChave_Err
        '
        '--> Montagem do SQL
        vSQL = "SELECT * FROM SAU_CONSULTA"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " cslCodPessoa = " & mcslCodPessoa
        vSQL = vSQL & " AND cslDataConsulta = " & CR_FormatData(mcslDataConsulta, mvarTipoBanco)
        vSQL = vSQL & " AND cslHoraConsulta ='" & Replace(mcslHoraConsulta, "'", "''") & "'"
        '
        Rst = mvarCn.Execute(vSQL, , 0)
        '
        If Rst.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        ' Set only after a successful query, so a failed lookup also blocks the next Salva.
        mvarBuscaChave = True

BuscaChave_End:
        If Not Rst Is Nothing Then Rst.Close()
        Rst = Nothing
        Exit Function
        '
BuscaChave_Err:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume BuscaChave_End
    End Function
    '
    Public Sub Salva(ByVal pModo As Short)
        Dim vSQL As String
        Dim vModo As Short
        '
        vSQL = ""
        '
        If Not mvarBuscaChave Then
            MsgBox6("oSauConsulta:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            GoTo Salva_End
        End If
        '
        On Error GoTo Salva_Err
        '
        If mvarChaveExiste Then
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo Salva_End
            End If
            vModo = 0
        Else
            If pModo <> 1 Then
                mvarRetorno = 45
                GoTo Salva_End
            End If
            vModo = 1
        End If
        '
        If vModo = 1 Then
            '--> Montagem do SQL
            vSQL = "INSERT INTO SAU_CONSULTA("
            vSQL = vSQL & "cslCodPessoa,"
            vSQL = vSQL & "cslDataConsulta,"
            vSQL = vSQL & "cslHoraConsulta,"
            vSQL = vSQL & "cslMotivo,"
            vSQL = vSQL & "cslDiagnostico,"
            vSQL = vSQL & "cslProcClinicos,"
            vSQL = vSQL & "cslObservacao,"
            vSQL = vSQL & "cslCodEncaminhamento,"
            vSQL = vSQL & "cslAfastamento,"
            vSQL = vSQL & "cslDataAfastamento,"
            vSQL = vSQL & "cslNroDiasAfastamento,"
            vSQL = vSQL & "cslTipoAfastamento,"
            vSQL = vSQL & "cslEmissaoCAT,"
            vSQL = vSQL & "cslEmissaoAtestado,"
            vSQL = vSQL & "cslCodMedico,"
            vSQL = vSQL & "cslInternacao,"
            vSQL = vSQL & "cslUnidAtendMedico, cslRestrRet1, cslRestrRet2, cslTipoAtendimento, cslESCodCNES,"
            vSQL = vSQL & "cslMotivo1,"
            vSQL = vSQL & "cslMotivo2,"
            vSQL = vSQL & "cslMotivo3,"
            vSQL = vSQL & "cslDiagnostico1,"
            vSQL = vSQL & "cslDiagnostico2,"
            vSQL = vSQL & "cslDiagnostico3,"
            vSQL = vSQL & "cslProcClinicos1,"
            vSQL = vSQL & "cslProcClinicos2,"
            vSQL = vSQL & "cslProcClinicos3,"
            vSQL = vSQL & "cslObservacao1,"
            vSQL = vSQL & "cslObservacao2,"
            vSQL = vSQL & "cslObservacao3, cslDescComplLesao, cslCNESTelefone, cslCNESEmail"
            If mvarNrSP >= 24 Then
                vSQL = vSQL & ", cslAtestado"
            End If
            vSQL = vSQL & ")"
            vSQL = vSQL & " VALUES ("
            vSQL = vSQL & CStr(mcslCodPessoa) & ","
            ' A blank date becomes NULL. Otherwise CR_FormatDataEdit produces the literal for the
            ' configured database type.
            If Trim(mcslDataConsulta) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & CR_FormatDataEdit(mcslDataConsulta, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "'" & Replace(mcslHoraConsulta, "'", "''") & "',"
            ' Free-text fields go through CR_fCheckTexto, while code, time, phone and e-mail
            ' fields only get single quotes doubled. Both kinds are wrapped in quotes here.
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslMotivo) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslDiagnostico) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslProcClinicos) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslObservacao) & "',"
            vSQL = vSQL & "'" & Replace(mcslCodEncaminhamento, "'", "''") & "',"
            vSQL = vSQL & CStr(mcslAfastamento) & ","
            If Trim(mcslDataAfastamento) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & CR_FormatDataEdit(mcslDataAfastamento, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & CStr(mcslNroDiasAfastamento) & ","
            vSQL = vSQL & "'" & Replace(mcslTipoAfastamento, "'", "''") & "',"
            vSQL = vSQL & CStr(mcslEmissaoCAT) & ","
            vSQL = vSQL & CStr(mcslEmissaoAtestado) & ","
            vSQL = vSQL & CStr(mcslCodMedico) & ","
            vSQL = vSQL & CStr(mcslInternacao) & ","
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslUnidAtendMedico) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslRestrRet1) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslRestrRet2) & "',"
            vSQL = vSQL & CStr(mcslTipoAtendimento) & ","
            vSQL = vSQL & "'" & Replace(mcslESCodCNES, "'", "''") & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslMotivo1) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslMotivo2) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslMotivo3) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslDiagnostico1) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslDiagnostico2) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslDiagnostico3) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslProcClinicos1) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslProcClinicos2) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslProcClinicos3) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslObservacao1) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslObservacao2) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslObservacao3) & "',"
            vSQL = vSQL & "'" & CR_fCheckTexto(mcslDescComplLesao) & "',"
            vSQL = vSQL & "'" & Replace(mcslCNESTelefone, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(mcslCNESEmail, "'", "''") & "'"
            If mvarNrSP >= 24 Then
                vSQL = vSQL & "," & CStr(mcslAtestado)
            End If
            vSQL = vSQL & ")"
        Else
            '--> Montagem do SQL
            vSQL = "UPDATE SAU_CONSULTA SET "
            vSQL = vSQL & "cslMotivo ='" & CR_fCheckTexto(mcslMotivo) & "',"
            vSQL = vSQL & "cslDiagnostico ='" & CR_fCheckTexto(mcslDiagnostico) & "',"
            vSQL = vSQL & "cslProcClinicos ='" & CR_fCheckTexto(mcslProcClinicos) & "',"
            vSQL = vSQL & "cslObservacao ='" & CR_fCheckTexto(mcslObservacao) & "',"
            vSQL = vSQL & "cslCodEncaminhamento ='" & Replace(mcslCodEncaminhamento, "'", "''") & "',"
            vSQL = vSQL & "cslAfastamento = " & mcslAfastamento & ","
            ' Unlike the INSERT, which tests only for blank text, the UPDATE writes NULL for any
            ' value IsDate6 does not accept as a date.
            If Not IsDate6(mcslDataAfastamento) Then
                vSQL = vSQL & "cslDataAfastamento = NULL,"
            Else
                vSQL = vSQL & "cslDataAfastamento = " & CR_FormatDataEdit(mcslDataAfastamento, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "cslNroDiasAfastamento = " & mcslNroDiasAfastamento & ","
            vSQL = vSQL & "cslTipoAfastamento ='" & Replace(mcslTipoAfastamento, "'", "''") & "',"
            vSQL = vSQL & "cslEmissaoCAT = " & mcslEmissaoCAT & ","
            vSQL = vSQL & "cslEmissaoAtestado = " & mcslEmissaoAtestado & ","
            vSQL = vSQL & "cslCodMedico = " & mcslCodMedico & ","
            vSQL = vSQL & "cslInternacao = " & mcslInternacao & ","
            vSQL = vSQL & "cslUnidAtendMedico ='" & CR_fCheckTexto(mcslUnidAtendMedico) & "',"
            vSQL = vSQL & "cslRestrRet1 ='" & CR_fCheckTexto(mcslRestrRet1) & "',"
            vSQL = vSQL & "cslRestrRet2 ='" & CR_fCheckTexto(mcslRestrRet2) & "',"
            vSQL = vSQL & "cslTipoAtendimento = " & mcslTipoAtendimento & ","
            vSQL = vSQL & "cslESCodCNES = '" & Replace(mcslESCodCNES, "'", "''") & "',"
            vSQL = vSQL & "cslMotivo1 ='" & CR_fCheckTexto(mcslMotivo1) & "',"
            vSQL = vSQL & "cslMotivo2 ='" & CR_fCheckTexto(mcslMotivo2) & "',"
            vSQL = vSQL & "cslMotivo3 ='" & CR_fCheckTexto(mcslMotivo3) & "',"
            vSQL = vSQL & "cslDiagnostico1 ='" & CR_fCheckTexto(mcslDiagnostico1) & "',"
            vSQL = vSQL & "cslDiagnostico2 ='" & CR_fCheckTexto(mcslDiagnostico2) & "',"
            vSQL = vSQL & "cslDiagnostico3 ='" & CR_fCheckTexto(mcslDiagnostico3) & "',"
            vSQL = vSQL & "cslProcClinicos1 ='" & CR_fCheckTexto(mcslProcClinicos1) & "',"
            vSQL = vSQL & "cslProcClinicos2 ='" & CR_fCheckTexto(mcslProcClinicos2) & "',"
            vSQL = vSQL & "cslProcClinicos3 ='" & CR_fCheckTexto(mcslProcClinicos3) & "',"
            vSQL = vSQL & "cslObservacao1 ='" & CR_fCheckTexto(mcslObservacao1) & "',"
            vSQL = vSQL & "cslObservacao2 ='" & CR_fCheckTexto(mcslObservacao2) & "',"
            vSQL = vSQL & "cslObservacao3 ='" & CR_fCheckTexto(mcslObservacao3) & "',"
            vSQL = vSQL & "cslDescComplLesao ='" & CR_fCheckTexto(mcslDescComplLesao) & "',"
            vSQL = vSQL & "cslCNESTelefone = '" & Replace(mcslCNESTelefone, "'", "''") & "',"
            vSQL = vSQL & "cslCNESEmail = '" & Replace(mcslCNESEmail, "'", "''") & "'"
            If mvarNrSP >= 24 Then
                vSQL = vSQL & ",cslAtestado = " & CStr(mcslAtestado)
            End If
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " cslCodPessoa = " & mcslCodPessoa
            vSQL = vSQL & " AND cslDataConsulta = " & CR_FormatData(mcslDataConsulta, mvarTipoBanco)
            vSQL = vSQL & " AND cslHoraConsulta ='" & Replace(mcslHoraConsulta, "'", "''") & "'"
        End If
        '
        mvarCn.Execute(vSQL)
        '
        mvarRetorno = 0
Salva_End:
        Exit Sub
        '
Salva_Err:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Salva_End
    End Sub
    '
    Private Sub sMoveDados()
        On Error GoTo MoveDados_Err
        '
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            GoTo MoveDados_End
        End If
        '
        If mvarDset.EOF Then
            mvarRetorno = 1
            GoTo MoveDados_End
        End If
        '
        If IsDBNull(mvarDset.Fields("cslCodPessoa").Value) Then
            mcslCodPessoa = 0
        Else
            mcslCodPessoa = mvarDset.Fields("cslCodPessoa").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslDataConsulta").Value) Then
            mcslDataConsulta = ""
        Else
            mcslDataConsulta = mvarDset.Fields("cslDataConsulta").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslHoraConsulta").Value) Then
            mcslHoraConsulta = ""
        Else
            mcslHoraConsulta = mvarDset.Fields("cslHoraConsulta").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslMotivo").Value) Then
            mcslMotivo = ""
        Else
            mcslMotivo = mvarDset.Fields("cslMotivo").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslDiagnostico").Value) Then
            mcslDiagnostico = ""
        Else
            mcslDiagnostico = mvarDset.Fields("cslDiagnostico").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslProcClinicos").Value) Then
            mcslProcClinicos = ""
        Else
            mcslProcClinicos = mvarDset.Fields("cslProcClinicos").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslObservacao").Value) Then
            mcslObservacao = ""
        Else
            mcslObservacao = mvarDset.Fields("cslObservacao").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslCodEncaminhamento").Value) Then
            mcslCodEncaminhamento = ""
        Else
            mcslCodEncaminhamento = mvarDset.Fields("cslCodEncaminhamento").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslAfastamento").Value) Then
            mcslAfastamento = 0
        Else
            mcslAfastamento = mvarDset.Fields("cslAfastamento").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslDataAfastamento").Value) Then
            mcslDataAfastamento = ""
        Else
            mcslDataAfastamento = mvarDset.Fields("cslDataAfastamento").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslNroDiasAfastamento").Value) Then
            mcslNroDiasAfastamento = 0
        Else
            mcslNroDiasAfastamento = mvarDset.Fields("cslNroDiasAfastamento").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslTipoAfastamento").Value) Then
            mcslTipoAfastamento = ""
        Else
            mcslTipoAfastamento = mvarDset.Fields("cslTipoAfastamento").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslEmissaoCAT").Value) Then
            mcslEmissaoCAT = 0
        Else
            mcslEmissaoCAT = mvarDset.Fields("cslEmissaoCAT").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslEmissaoAtestado").Value) Then
            mcslEmissaoAtestado = 0
        Else
            mcslEmissaoAtestado = mvarDset.Fields("cslEmissaoAtestado").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslCodMedico").Value) Then
            mcslCodMedico = 0
        Else
            mcslCodMedico = mvarDset.Fields("cslCodMedico").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslInternacao").Value) Then
            mcslInternacao = 0
        Else
            mcslInternacao = mvarDset.Fields("cslInternacao").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslUnidAtendMedico").Value) Then
            mcslUnidAtendMedico = ""
        Else
            mcslUnidAtendMedico = mvarDset.Fields("cslUnidAtendMedico").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslRestrRet1").Value) Then
            mcslRestrRet1 = ""
        Else
            mcslRestrRet1 = mvarDset.Fields("cslRestrRet1").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslRestrRet2").Value) Then
            mcslRestrRet2 = ""
        Else
            mcslRestrRet2 = mvarDset.Fields("cslRestrRet2").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslTipoAtendimento").Value) Then
            mcslTipoAtendimento = 0
        Else
            mcslTipoAtendimento = mvarDset.Fields("cslTipoAtendimento").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslESCodCNES").Value) Then
            mcslESCodCNES = ""
        Else
            mcslESCodCNES = mvarDset.Fields("cslESCodCNES").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslMotivo1").Value) Then
            mcslMotivo1 = ""
        Else
            mcslMotivo1 = mvarDset.Fields("cslMotivo1").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslMotivo2").Value) Then
            mcslMotivo2 = ""
        Else
            mcslMotivo2 = mvarDset.Fields("cslMotivo2").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslMotivo3").Value) Then
            mcslMotivo3 = ""
        Else
            mcslMotivo3 = mvarDset.Fields("cslMotivo3").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslDiagnostico1").Value) Then
            mcslDiagnostico1 = ""
        Else
            mcslDiagnostico1 = mvarDset.Fields("cslDiagnostico1").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslDiagnostico2").Value) Then
            mcslDiagnostico2 = ""
        Else
            mcslDiagnostico2 = mvarDset.Fields("cslDiagnostico2").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslDiagnostico3").Value) Then
            mcslDiagnostico3 = ""
        Else
            mcslDiagnostico3 = mvarDset.Fields("cslDiagnostico3").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslProcClinicos1").Value) Then
            mcslProcClinicos1 = ""
        Else
            mcslProcClinicos1 = mvarDset.Fields("cslProcClinicos1").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslProcClinicos2").Value) Then
            mcslProcClinicos2 = ""
        Else
            mcslProcClinicos2 = mvarDset.Fields("cslProcClinicos2").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslProcClinicos3").Value) Then
            mcslProcClinicos3 = ""
        Else
            mcslProcClinicos3 = mvarDset.Fields("cslProcClinicos3").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslObservacao1").Value) Then
            mcslObservacao1 = ""
        Else
            mcslObservacao1 = mvarDset.Fields("cslObservacao1").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslObservacao2").Value) Then
            mcslObservacao2 = ""
        Else
            mcslObservacao2 = mvarDset.Fields("cslObservacao2").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslObservacao3").Value) Then
            mcslObservacao3 = ""
        Else
            mcslObservacao3 = mvarDset.Fields("cslObservacao3").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslDescComplLesao").Value) Then
            mcslDescComplLesao = ""
        Else
            mcslDescComplLesao = mvarDset.Fields("cslDescComplLesao").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslCNESTelefone").Value) Then
            mcslCNESTelefone = ""
        Else
            mcslCNESTelefone = mvarDset.Fields("cslCNESTelefone").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("cslCNESEmail").Value) Then
            mcslCNESEmail = ""
        Else
            mcslCNESEmail = mvarDset.Fields("cslCNESEmail").Value
        End If
        ' cslAtestado is read only under the same version test used when querying and saving.
        ' Below 24, the field keeps whatever value it held before.
        If mvarNrSP >= 24 Then     '--> v80R24_052021 - Melhorias relacionadas à emissão da CAT
            If IsDBNull(mvarDset.Fields("cslAtestado").Value) Then
                mcslAtestado = 0
            Else
                mcslAtestado = mvarDset.Fields("cslAtestado").Value
            End If
        End If
        ' Reached only after every field was copied, so Retorno 0 means the whole row loaded.
        mvarRetorno = 0
MoveDados_End:
        Exit Sub
        '
MoveDados_Err:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Resume MoveDados_End
    End Sub
    '
    Public Sub Exclui()
        Dim vSQL As String
        '
        vSQL = ""
        '
        On Error GoTo Exclui_Err
        '
        If mvarTipoBanco <> 2 Then
            mvarCn.BeginTrans()
        End If
        '
        '--> Montagem do SQL SAUDE
        vSQL = "DELETE FROM SAU_CONSULTA"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " cslCodPessoa = " & mcslCodPessoa
        vSQL = vSQL & " AND cslDataConsulta = " & CR_FormatData(mcslDataConsulta, mvarTipoBanco)
        vSQL = vSQL & " AND cslHoraConsulta ='" & Replace(mcslHoraConsulta, "'", "''") & "'"
        '
        mvarCn.Execute(vSQL)
        '
        vSQL = "DELETE FROM SAU_CONSULTA_PROVID"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " cspCodPessoa = " & mcslCodPessoa
        vSQL = vSQL & " AND cspDataConsulta = " & CR_FormatData(mcslDataConsulta, mvarTipoBanco)
        vSQL = vSQL & " AND cspHoraConsulta ='" & Replace(mcslHoraConsulta, "'", "''") & "'"
        mvarCn.Execute(vSQL)

        '--> Montagem do SQL DOENCA PESSOA
        vSQL = "DELETE FROM SAU_DOENCA_PESSOA"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " sdpCodPessoa = " & mcslCodPessoa
        vSQL = vSQL & " AND sdpDataConsulta = " & CR_FormatData(mcslDataConsulta, mvarTipoBanco)
        vSQL = vSQL & " AND sdpHoraConsulta ='" & Replace(mcslHoraConsulta, "'", "''") & "'"
        '
        mvarCn.Execute(vSQL)
        '
        mvarRetorno = 0
        ' With type 2 no transaction was opened, so the commit is skipped and each delete stands
        ' as soon as it runs.
        If mvarTipoBanco = 2 Then
            GoTo Exclui_End
        End If
        '
        mvarCn.CommitTrans()
Exclui_End:
        Exit Sub
        '
Exclui_Err:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        If mvarTipoBanco <> 2 Then
            mvarCn.RollbackTrans()
        End If
    End Sub
    '
    Public Sub LeProximo()
        '
        On Error Resume Next
        '
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        '
        mvarDset.MoveNext()
        '
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        '
        Call sMoveDados()
        '
    End Sub
    '
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes only the recordset and ignores errors from an already closed one. The connection from
    ''' BD is left open for its owner.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        '
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub
    ''' <summary>
    ''' The constructor runs the empty initializer, so every field starts at its declared default,
    ''' including TipoBanco -1 and a version number of 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Releases the recordset through Class_Terminate_VB6 and tells the garbage collector not to
    ''' finalize this object.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Ignores the disposing flag and always runs the same cleanup, so it behaves the same whether
    ''' it is called from Dispose or elsewhere.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
