Imports VBLibrary.VB6Methods
Imports CR77Lib.oErr
Imports CR77Lib.oLib

''' <summary>
''' Holds one row of the SAU_MEDICO table in private fields exposed as properties, and moves it to
''' and from the database through an ADO connection the caller supplies. The data methods report
''' their outcome through Retorno instead of raising exceptions: 0 for success, 1 for no row, 2 for
''' an error, and 15 or 45 when the Salva mode does not match whether the key exists.
''' </summary>
Friend Class oSauMedico
    Implements IDisposable

    ''' <summary>
    ''' True when the last BuscaChave found a row for the current CodEmpresa and CodMedico, and
    ''' Salva reads it to choose UPDATE over INSERT. Nothing else in the class resets it, so it
    ''' keeps its value from the previous lookup until BuscaChave runs again.
    ''' </summary>
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' Gate for Salva. It starts False in New, becomes True once BuscaChave completes its query,
    ''' and goes back to False only when BuscaChave fails, so Salva refuses to run until at least
    ''' one lookup has succeeded.
    ''' </summary>
    Private mvarBuscaChave As Boolean

    ''' <summary>
    ''' Set only through the BD property, and every query in the class runs on it. The class never
    ''' closes this connection, which leaves that to whoever supplied it.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Result of MontaSet, kept open between calls so LeProximo can walk it row by row. MontaSet
    ''' closes any earlier one before reopening, and Class_Terminate_VB6 closes the last one.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    '
    Private mvarRetorno As Short
    ''' <summary>
    ''' Chooses the shape of MontaSet: False reads only the row for the current key, and True reads
    ''' every row of the company. Assigning BD sets it to True, so a single-row read needs TotalSet
    ''' = False assigned after BD.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' Used only when MontaSet lists all rows: 0 sorts by smdTpProfis then smdCodMedico, and any
    ''' other value sorts by smdTpProfis then smdNomeMedico.
    ''' </summary>
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' Starts at -1 in New, meaning not informed. MontaSet, BuscaChave and ProximoRegistro stop
    ''' with a message while it is -1, and Salva passes it to CR_FormatDataEdit when writing dates.
    ''' </summary>
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' Together with msmdCodMedico it forms the key every WHERE clause in the class filters on, and
    ''' it limits the Max in ProximoRegistro to one company.
    ''' </summary>
    Private msmdCodEmpresa As String
    Private msmdCodMedico As Integer
    Private msmdNomeMedico As String
    Private msmdSexoMedico As String
    ''' <summary>
    ''' Typed Object so it can hold either a date read from the table or the empty string that
    ''' sMoveDados stores for a NULL column. Salva writes NULL back for the empty case.
    ''' </summary>
    Private msmdDtNascimento As Object
    Private msmdNacionalidade As String
    Private msmdDINumero As String
    ''' <summary>
    ''' Same Object handling as msmdDtNascimento: a date, or an empty string standing for NULL.
    ''' </summary>
    Private msmdDIDtEmissao As Object
    Private msmdDIOrgaoEmissor As String
    Private msmdDIEstado As String
    Private msmdCPFNumeroDigito As String
    Private msmdMatricMT As String
    Private msmdNroCRM As String
    Private msmdEndRua As String
    Private msmdEndNumero As String
    Private msmdEndComplem As String
    Private msmdEndBairro As String
    Private msmdEndCidade As String
    Private msmdEndEstado As String
    Private msmdEndCEP As String
    Private msmdTelefone As String
    Private msmdRamal As String
    Private msmdEMail As String
    Private msmdInternet As String
    Private msmdObservacao As String
    Private msmdFax As String
    Private msmdCodigoUsr As String
    Private msmdSenhaUsr As String
    Private msmdUFCRM As String
    ''' <summary>
    ''' First sort key of MontaSet's full listings and, apart from the code, the only numeric
    ''' column; a NULL column reads back as 0.
    ''' </summary>
    Private msmdTpProfis As Short
    '
    Private msmdEspMedica As String
    Private msmdNIS As String
    '
    Public Property Fax() As String
        Get
            Fax = msmdFax
        End Get
        Set(ByVal Value As String)
            msmdFax = Value
        End Set
    End Property
    '
    '
    Public Function ProximoRegistro() As Integer

        Dim mvSQL As String
        ' Temporary recordset owned by this call and closed at Sair, separate from the listing
        ' kept in mvarDset.
        Dim rT As ADODB.Recordset

        ' Without a database type the function exits before querying and returns the Integer
        ' default 0, which differs from both the normal results and the -1 of a failed query.
        If mvarTipoBanco = -1 Then
            Call MsgBox6("oSauMedico:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: ProximoRegistro")
            Exit Function
        End If

        On Error GoTo Trata_Erro

        ' Computes the next doctor code for the current company as its largest smdCodMedico plus
        ' one; codes belonging to other companies do not count.
        mvSQL = "SELECT Max(smdCodMedico) as M "
        mvSQL = mvSQL & " FROM SAU_MEDICO"
        mvSQL = mvSQL & " WHERE "
        mvSQL = mvSQL & " smdCodEmpresa = '" & fTrocaAspas(msmdCodEmpresa) & "'"
        '
        rT = mvarCn.Execute(mvSQL, , 0)
        '
        If rT.EOF Then
            ' Max over no rows gives one row holding NULL, handled below, but an empty result is
            ' covered too; either way numbering starts at 1.
            ProximoRegistro = 1
        Else
            ' The field is read as "m" although the alias is M, which works because ADO looks up
            ' field names without regard to case.
            If IsDBNull(rT.Fields("m").Value) Then
                ProximoRegistro = 1
            Else
                ' Example: if the company's highest code is 41, the function returns 42. If that
                ' code has been taken by the time it is saved, Salva with pModo 1 returns 15.
                ProximoRegistro = rT.Fields("m").Value + 1
            End If
        End If

Sair:
        ' Reached both after success and from the error handler, so the temporary recordset is
        ' closed on either path; it is still Nothing if Execute itself failed.
        If rT Is Nothing = False Then
            rT.Close()
        End If
        rT = Nothing

        Exit Function
Trata_Erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: ProximoRegistro")
        ' -1 marks a failed query, distinct from the 1 returned for a company with no doctors.
        ProximoRegistro = -1
        Resume Sair
    End Function

    '
    '
    '
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = msmdCodEmpresa
        End Get
        Set(ByVal Value As String)
            msmdCodEmpresa = Value
        End Set
    End Property
    '
    '
    '
    Public Property UFCRM() As String
        Get
            UFCRM = msmdUFCRM
        End Get
        Set(ByVal Value As String)
            msmdUFCRM = Value
        End Set
    End Property
    '
    '
    '
    Public Property CodigoUsr() As String
        Get
            CodigoUsr = msmdCodigoUsr
        End Get
        Set(ByVal Value As String)
            msmdCodigoUsr = Value
        End Set
    End Property
    '
    '
    '
    Public Property SenhaUsr() As String
        Get
            SenhaUsr = msmdSenhaUsr
        End Get
        Set(ByVal Value As String)
            msmdSenhaUsr = Value
        End Set
    End Property
    '
    '
    '
    Public Property CodMedico() As Integer
        Get
            CodMedico = msmdCodMedico
        End Get
        Set(ByVal Value As Integer)
            msmdCodMedico = Value
        End Set
    End Property
    '
    '
    '
    Public Property NomeMedico() As String
        Get
            NomeMedico = msmdNomeMedico
        End Get
        Set(ByVal Value As String)
            msmdNomeMedico = Value
        End Set
    End Property

    '
    '
    '
    Public Property EspMedico() As String
        Get
            EspMedico = msmdEspMedica
        End Get
        Set(ByVal Value As String)
            msmdEspMedica = Value
        End Set
    End Property


    Public Property NIS() As String
        Get
            NIS = msmdNIS
        End Get
        Set(ByVal Value As String)
            msmdNIS = Value
        End Set
    End Property

    '
    '
    '
    Public Property SexoMedico() As String
        Get
            SexoMedico = msmdSexoMedico
        End Get
        Set(ByVal Value As String)
            msmdSexoMedico = Value
        End Set
    End Property
    '
    '
    '
    Public Property DtNascimento() As Object
        Get
            DtNascimento = msmdDtNascimento
        End Get
        Set(ByVal Value As Object)
            msmdDtNascimento = Value
        End Set
    End Property
    '
    '
    '
    Public Property Nacionalidade() As String
        Get
            Nacionalidade = msmdNacionalidade
        End Get
        Set(ByVal Value As String)
            msmdNacionalidade = Value
        End Set
    End Property
    '
    '
    '
    Public Property DINumero() As String
        Get
            DINumero = msmdDINumero
        End Get
        Set(ByVal Value As String)
            msmdDINumero = Value
        End Set
    End Property
    '
    '
    '
    Public Property DIDtEmissao() As Object
        Get
            DIDtEmissao = msmdDIDtEmissao
        End Get
        Set(ByVal Value As Object)
            msmdDIDtEmissao = Value
        End Set
    End Property
    '
    '
    '
    Public Property DIOrgaoEmissor() As String
        Get
            DIOrgaoEmissor = msmdDIOrgaoEmissor
        End Get
        Set(ByVal Value As String)
            msmdDIOrgaoEmissor = Value
        End Set
    End Property
    '
    '
    '
    Public Property DIEstado() As String
        Get
            DIEstado = msmdDIEstado
        End Get
        Set(ByVal Value As String)
            msmdDIEstado = Value
        End Set
    End Property
    '
    '
    '
    Public Property TpProfis() As Short
        Get
            TpProfis = msmdTpProfis
        End Get
        Set(ByVal Value As Short)
            msmdTpProfis = Value
        End Set
    End Property
    '
    '
    '
    Public Property CPFNumeroDigito() As String
        Get
            CPFNumeroDigito = msmdCPFNumeroDigito
        End Get
        Set(ByVal Value As String)
            msmdCPFNumeroDigito = Value
        End Set
    End Property
    '
    '
    '
    Public Property MatricMT() As String
        Get
            MatricMT = msmdMatricMT
        End Get
        Set(ByVal Value As String)
            msmdMatricMT = Value
        End Set
    End Property
    '
    '
    '
    Public Property NroCRM() As String
        Get
            NroCRM = msmdNroCRM
        End Get
        Set(ByVal Value As String)
            msmdNroCRM = Value
        End Set
    End Property
    '
    '
    '
    Public Property EndRua() As String
        Get
            EndRua = msmdEndRua
        End Get
        Set(ByVal Value As String)
            msmdEndRua = Value
        End Set
    End Property
    '
    '
    '
    Public Property EndNumero() As String
        Get
            EndNumero = msmdEndNumero
        End Get
        Set(ByVal Value As String)
            msmdEndNumero = Value
        End Set
    End Property
    '
    '
    '
    Public Property EndComplem() As String
        Get
            EndComplem = msmdEndComplem
        End Get
        Set(ByVal Value As String)
            msmdEndComplem = Value
        End Set
    End Property
    '
    '
    '
    Public Property EndBairro() As String
        Get
            EndBairro = msmdEndBairro
        End Get
        Set(ByVal Value As String)
            msmdEndBairro = Value
        End Set
    End Property
    '
    '
    '
    Public Property EndCidade() As String
        Get
            EndCidade = msmdEndCidade
        End Get
        Set(ByVal Value As String)
            msmdEndCidade = Value
        End Set
    End Property
    '
    '
    '
    Public Property EndEstado() As String
        Get
            EndEstado = msmdEndEstado
        End Get
        Set(ByVal Value As String)
            msmdEndEstado = Value
        End Set
    End Property
    '
    '
    '
    Public Property EndCEP() As String
        Get
            EndCEP = msmdEndCEP
        End Get
        Set(ByVal Value As String)
            msmdEndCEP = Value
        End Set
    End Property
    '
    '
    '
    Public Property Telefone() As String
        Get
            Telefone = msmdTelefone
        End Get
        Set(ByVal Value As String)
            msmdTelefone = Value
        End Set
    End Property
    '
    '
    '
    Public Property Ramal() As String
        Get
            Ramal = msmdRamal
        End Get
        Set(ByVal Value As String)
            msmdRamal = Value
        End Set
    End Property
    '
    '
    '
    Public Property Email() As String
        Get
            Email = msmdEMail
        End Get
        Set(ByVal Value As String)
            msmdEMail = Value
        End Set
    End Property
    '
    '
    '
    Public Property Internet() As String
        Get
            Internet = msmdInternet
        End Get
        Set(ByVal Value As String)
            msmdInternet = Value
        End Set
    End Property
    '
    '
    '
    Public Property Observacao() As String
        Get
            Observacao = msmdObservacao
        End Get
        Set(ByVal Value As String)
            msmdObservacao = Value
        End Set
    End Property
    '
    '
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning a connection also switches MontaSet to listing all rows. When a single-row
            ' read is wanted, set TotalSet after BD, because this line overwrites it.
            mvarTotalSet = True
        End Set
    End Property
    '
    '
    Public ReadOnly Property Retorno() As Short
        Get
            ' Status of the last MontaSet, LeProximo, Salva or Exclui: 0 success, 1 no row, 2
            ' error or missing connection or type, 15 insert requested for an existing key, 45
            ' update requested for a missing key. ProximoRegistro and BuscaChave return their
            ' results directly and leave it untouched.
            Retorno = mvarRetorno
        End Get
    End Property
    '
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)

            ' Must be assigned after BD when a single-row MontaSet is needed, because the BD
            ' setter forces it to True.
            mvarTotalSet = Value

        End Set
    End Property
    '
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            ' Any value other than -1 lets the query methods run; the same value is handed to
            ' CR_FormatDataEdit for date literals.
            mvarTipoBanco = Value
        End Set
    End Property
    '
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)

            ' Has effect only while TotalSet is True; in single-row mode MontaSet adds no ORDER
            ' BY.
            mvarOrdemSet = Value

        End Set
    End Property
    '
    Public Sub MontaSet()

        Dim mvSQL As String

        mvSQL = ""

        If mvarCn Is Nothing Then
            ' These checks run before the error handler is armed, so the failures return 2 without
            ' passing through CR_TrataErros.
            Call MsgBox6("oSauMedico:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            Call MsgBox6("oSauMedico:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro
        '
        If mvarDset Is Nothing = False Then
            ' The previous listing is closed before the new query, so each instance keeps only one
            ' recordset open and LeProximo then walks the new one.
            mvarDset.Close()
            mvarDset = Nothing
        End If


        ' Every listing is restricted to the current CodEmpresa.
        mvSQL = "SELECT * FROM SAU_MEDICO"
        mvSQL = mvSQL & " WHERE "
        mvSQL = mvSQL & " smdCodEmpresa ='" & fTrocaAspas(msmdCodEmpresa) & "'"
        '
        If mvarTotalSet = False Then
            ' Single-row mode also filters on the current CodMedico, so at most one row is
            ' expected and no ordering is added.
            mvSQL = mvSQL & " AND smdCodMedico = " & msmdCodMedico
        Else
            ' Example: with rows of types 2 and 1, OrdemSet 0 returns all type-1 rows by code and
            ' then the type-2 rows by code, while OrdemSet 1 orders each type's rows by name.
            If mvarOrdemSet = 0 Then
                mvSQL = mvSQL & " ORDER BY smdTpProfis, smdCodMedico ASC"
            Else
                mvSQL = mvSQL & " ORDER BY smdTpProfis, smdNomeMedico ASC"
            End If
        End If

        mvarDset = mvarCn.Execute(mvSQL, , 0)

        ' An empty result sets 1 and leaves the properties holding their earlier values, because
        ' sMoveDados is not called.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            ' Copies the first row into the fields; sMoveDados then sets Retorno to 0 or 2.
            Call sMoveDados()
        End If

        Exit Sub
Trata_Erro:
        ' A failure in the query itself ends here with 2, and the properties keep what they held
        ' before the call.
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub
    '
    Public Function BuscaChave() As Boolean

        Dim mvSQL As String
        Dim rT As ADODB.Recordset

        ' Exits returning False without touching mvarBuscaChave or mvarChaveExiste, so Salva stays
        ' in whatever state the last successful lookup left it.
        If mvarTipoBanco = -1 Then
            Call MsgBox6("oSauMedico:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Trata_Erro

        mvSQL = "SELECT * FROM SAU_MEDICO"
        mvSQL = mvSQL & " WHERE "
        mvSQL = mvSQL & " smdCodEmpresa ='" & fTrocaAspas(msmdCodEmpresa) & "'"
        ' Looks up the exact key that Salva uses, so CodEmpresa and CodMedico must be set before
        ' this call and left unchanged until Salva.
        mvSQL = mvSQL & " AND smdCodMedico = " & msmdCodMedico
        '
        rT = mvarCn.Execute(mvSQL, , 0)

        ' Only existence matters here; unlike MontaSet, the row's columns are not copied into the
        ' properties.
        If rT.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        '
        mvarBuscaChave = True
        '
Sair:
        ' Closes the lookup recordset on both the normal path and the error path.
        If rT Is Nothing = False Then
            rT.Close()
        End If
        rT = Nothing

        Exit Function
Trata_Erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' A failed lookup blocks Salva again but leaves mvarChaveExiste as it was.
        mvarBuscaChave = False
        BuscaChave = False
        Resume Sair
    End Function
    '
    'Salva registro
    Public Sub Salva(ByVal pModo As Short)

        Dim mvOperacao As Short
        Dim mvSQL As String

        mvSQL = ""

        'Verifica se o método Chave foi executado
        If mvarBuscaChave = False Then
            ' Salva depends on BuscaChave having run for the current key, because the
            ' insert-or-update choice below comes from that lookup.
            Call MsgBox6("olixo:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If


        On Error GoTo Trata_Erro

        ' Decision table: an existing key with pModo 1 returns 15 and writes nothing, and an
        ' existing key with any other pModo updates. A missing key with pModo 1 inserts, and a
        ' missing key with any other pModo returns 45, so 1 means insert and every other value
        ' means update.
        If mvarChaveExiste Then
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                mvOperacao = 0
            End If
        Else
            If pModo = 1 Then
                mvOperacao = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        End If

        If mvOperacao = 1 Then

            ' The column list and the VALUES list below match by position, so a new column must go
            ' at the same place in both and also be added to the UPDATE branch.
            mvSQL = "INSERT INTO SAU_MEDICO("
            mvSQL = mvSQL & "smdCodEmpresa,"
            mvSQL = mvSQL & "smdCodMedico,"
            mvSQL = mvSQL & "smdNomeMedico,"
            mvSQL = mvSQL & "smdSexoMedico,"
            mvSQL = mvSQL & "smdDtNascimento,"
            mvSQL = mvSQL & "smdNacionalidade,"
            mvSQL = mvSQL & "smdDINumero,"
            mvSQL = mvSQL & "smdDIDtEmissao,"
            mvSQL = mvSQL & "smdDIOrgaoEmissor,"
            mvSQL = mvSQL & "smdDIEstado,"
            mvSQL = mvSQL & "smdCPFNumeroDigito,"
            mvSQL = mvSQL & "smdMatricMT,"
            mvSQL = mvSQL & "smdNroCRM,"
            mvSQL = mvSQL & "smdEndRua,"
            mvSQL = mvSQL & "smdEndNumero,"
            mvSQL = mvSQL & "smdEndComplem,"
            mvSQL = mvSQL & "smdEndBairro,"
            mvSQL = mvSQL & "smdEndCidade,"
            mvSQL = mvSQL & "smdEndEstado,"
            mvSQL = mvSQL & "smdEndCEP,"
            mvSQL = mvSQL & "smdTelefone,"
            mvSQL = mvSQL & "smdRamal,"
            mvSQL = mvSQL & "smdEMail,"
            mvSQL = mvSQL & "smdInternet,"
            mvSQL = mvSQL & "smdObservacao,"
            mvSQL = mvSQL & "smdFax,"
            mvSQL = mvSQL & "smdCodigoUsr,"
            mvSQL = mvSQL & "smdSenhaUsr, smdUFCRM, smdTpProfis, smdEspMedica, smdNIS)"
            '
            mvSQL = mvSQL & " VALUES ("
            ' Text values are wrapped in quotes and passed through either fTrocaAspas or
            ' CR_fCheckTexto, while the two numeric columns, smdCodMedico and smdTpProfis, go in
            ' unquoted.
            mvSQL = mvSQL & "'" & fTrocaAspas(msmdCodEmpresa) & "',"
            mvSQL = mvSQL & msmdCodMedico & ","
            mvSQL = mvSQL & "'" & CR_fCheckTexto(msmdNomeMedico) & "',"
            mvSQL = mvSQL & "'" & fTrocaAspas(msmdSexoMedico) & "',"
            '
            If Trim(CStr(msmdDtNascimento)) = "" Then
                ' A blank date is written as NULL instead of being formatted. This includes the
                ' empty string that sMoveDados stores for a NULL column, so NULL survives a read
                ' followed by a save.
                mvSQL = mvSQL & "NULL,"
            Else
                ' CR_FormatDataEdit receives the database type, and its result is appended as the
                ' complete literal, with no quotes added here.
                mvSQL = mvSQL & CR_FormatDataEdit(CStr(msmdDtNascimento), mvarTipoBanco, "") & ","
            End If
            '
            mvSQL = mvSQL & "'" & fTrocaAspas(msmdNacionalidade) & "',"
            mvSQL = mvSQL & "'" & CR_fCheckTexto(msmdDINumero) & "',"
            '
            If Trim(CStr(msmdDIDtEmissao)) = "" Then
                mvSQL = mvSQL & "NULL,"
            Else
                mvSQL = mvSQL & CR_FormatDataEdit(CStr(msmdDIDtEmissao), mvarTipoBanco, "") & ","
            End If
            '
            mvSQL = mvSQL & "'" & fTrocaAspas(msmdDIOrgaoEmissor) & "',"
            mvSQL = mvSQL & "'" & fTrocaAspas(msmdDIEstado) & "',"
            mvSQL = mvSQL & "'" & CR_fCheckTexto(msmdCPFNumeroDigito) & "',"
            mvSQL = mvSQL & "'" & CR_fCheckTexto(msmdMatricMT) & "',"
            mvSQL = mvSQL & "'" & CR_fCheckTexto(msmdNroCRM) & "',"
            mvSQL = mvSQL & "'" & CR_fCheckTexto(msmdEndRua) & "',"
            mvSQL = mvSQL & "'" & fTrocaAspas(msmdEndNumero) & "',"
            mvSQL = mvSQL & "'" & CR_fCheckTexto(msmdEndComplem) & "',"
            mvSQL = mvSQL & "'" & CR_fCheckTexto(msmdEndBairro) & "',"
            mvSQL = mvSQL & "'" & CR_fCheckTexto(msmdEndCidade) & "',"
            mvSQL = mvSQL & "'" & fTrocaAspas(msmdEndEstado) & "',"
            mvSQL = mvSQL & "'" & fTrocaAspas(msmdEndCEP) & "',"
            mvSQL = mvSQL & "'" & CR_fCheckTexto(msmdTelefone) & "',"
            mvSQL = mvSQL & "'" & fTrocaAspas(msmdRamal) & "',"
            mvSQL = mvSQL & "'" & CR_fCheckTexto(msmdEMail) & "',"
            mvSQL = mvSQL & "'" & CR_fCheckTexto(msmdInternet) & "',"
            mvSQL = mvSQL & "'" & CR_fCheckTexto(msmdObservacao) & "',"
            mvSQL = mvSQL & "'" & CR_fCheckTexto(msmdFax) & "',"
            mvSQL = mvSQL & "'" & fTrocaAspas(msmdCodigoUsr) & "',"
            mvSQL = mvSQL & "'" & fTrocaAspas(msmdSenhaUsr) & "',"
            mvSQL = mvSQL & "'" & fTrocaAspas(msmdUFCRM) & "',"
            mvSQL = mvSQL & msmdTpProfis & ","
            mvSQL = mvSQL & "'" & fTrocaAspas(msmdEspMedica) & "',"
            mvSQL = mvSQL & "'" & fTrocaAspas(msmdNIS) & "')"
            '
        Else
            ' The key columns smdCodEmpresa and smdCodMedico stay out of the SET list and appear
            ' only in the WHERE clause, so an update never moves a row to another key.
            mvSQL = "UPDATE SAU_MEDICO SET "
            mvSQL = mvSQL & "smdNomeMedico ='" & CStr(CR_fCheckTexto(msmdNomeMedico)) & "',"
            mvSQL = mvSQL & "smdSexoMedico ='" & fTrocaAspas(msmdSexoMedico) & "',"
            '
            If IsDate6(msmdDtNascimento) = False Then
                ' This branch decides NULL with IsDate6 instead of testing for a blank string, so
                ' any value IsDate6 rejects is stored as NULL.
                mvSQL = mvSQL & "smdDtNascimento = NULL,"
            Else
                mvSQL = mvSQL & "smdDtNascimento = " & CR_FormatDataEdit(CStr(msmdDtNascimento), mvarTipoBanco, "") & ","
            End If
            '
            mvSQL = mvSQL & "smdNacionalidade ='" & fTrocaAspas(msmdNacionalidade) & "',"
            mvSQL = mvSQL & "smdDINumero ='" & CR_fCheckTexto(CStr(msmdDINumero)) & "',"
            '
            If IsDate6(msmdDIDtEmissao) = False Then
                mvSQL = mvSQL & "smdDIDtEmissao = NULL,"
            Else
                mvSQL = mvSQL & "smdDIDtEmissao = " & CR_FormatDataEdit(CStr(msmdDIDtEmissao), mvarTipoBanco, "") & ","
            End If
            '
            mvSQL = mvSQL & "smdDIOrgaoEmissor ='" & fTrocaAspas(msmdDIOrgaoEmissor) & "',"
            mvSQL = mvSQL & "smdDIEstado ='" & fTrocaAspas(msmdDIEstado) & "',"
            mvSQL = mvSQL & "smdCPFNumeroDigito ='" & CR_fCheckTexto(CStr(msmdCPFNumeroDigito)) & "',"
            mvSQL = mvSQL & "smdMatricMT ='" & CR_fCheckTexto(CStr(msmdMatricMT)) & "',"
            mvSQL = mvSQL & "smdNroCRM ='" & CR_fCheckTexto(CStr(msmdNroCRM)) & "',"
            mvSQL = mvSQL & "smdEndRua ='" & CR_fCheckTexto(CStr(msmdEndRua)) & "',"
            mvSQL = mvSQL & "smdEndNumero ='" & fTrocaAspas(msmdEndNumero) & "',"
            mvSQL = mvSQL & "smdEndComplem ='" & CR_fCheckTexto(CStr(msmdEndComplem)) & "',"
            mvSQL = mvSQL & "smdEndBairro ='" & CR_fCheckTexto(CStr(msmdEndBairro)) & "',"
            mvSQL = mvSQL & "smdEndCidade ='" & CR_fCheckTexto(msmdEndCidade) & "',"
            mvSQL = mvSQL & "smdEndEstado ='" & fTrocaAspas(msmdEndEstado) & "',"
            mvSQL = mvSQL & "smdEndCEP ='" & fTrocaAspas(msmdEndCEP) & "',"
            mvSQL = mvSQL & "smdTelefone ='" & CR_fCheckTexto(msmdTelefone) & "',"
            mvSQL = mvSQL & "smdRamal ='" & fTrocaAspas(msmdRamal) & "',"
            mvSQL = mvSQL & "smdEMail ='" & CR_fCheckTexto(msmdEMail) & "',"
            mvSQL = mvSQL & "smdInternet ='" & CR_fCheckTexto(msmdInternet) & "',"
            mvSQL = mvSQL & "smdObservacao ='" & CR_fCheckTexto(msmdObservacao) & "',"
            mvSQL = mvSQL & "smdFax ='" & CR_fCheckTexto(msmdFax) & "',"
            mvSQL = mvSQL & "smdCodigoUsr ='" & fTrocaAspas(msmdCodigoUsr) & "',"
            mvSQL = mvSQL & "smdSenhaUsr ='" & fTrocaAspas(msmdSenhaUsr) & "',"
            mvSQL = mvSQL & "smdUFCRM ='" & fTrocaAspas(msmdUFCRM) & "',"
            mvSQL = mvSQL & "smdTpProfis ='" & msmdTpProfis & "',"
            mvSQL = mvSQL & "smdEspMedica ='" & fTrocaAspas(msmdEspMedica) & "',"
            mvSQL = mvSQL & "smdNIS ='" & fTrocaAspas(msmdNIS) & "'"
            ''
            mvSQL = mvSQL & " WHERE "
            ' Same key filter as BuscaChave, so the update touches the row that lookup found.
            mvSQL = mvSQL & " smdCodEmpresa ='" & fTrocaAspas(msmdCodEmpresa) & "'"
            mvSQL = mvSQL & " AND smdCodMedico = " & CStr(msmdCodMedico)
            ''
        End If
        '
        mvarCn.Execute(mvSQL, , -1)
        ' 0 is set only after Execute returns without raising an error.
        mvarRetorno = 0
        '
Sair:
        Exit Sub
Trata_Erro:
        ' Any database error, such as a duplicate key or a value the column rejects, leaves
        ' Retorno at 2 with nothing written by this call.
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Sair
    End Sub
    '
    Private Sub sMoveDados()


        On Error GoTo Trata_Erro

        ' MontaSet and LeProximo already test EOF before calling; these guards make a call with no
        ' current row report 1 instead of reading fields.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF() Then
            mvarRetorno = 1
            Exit Sub
        End If


        ' Every column follows the same pattern: NULL becomes "" for text and dates and 0 for the
        ' numeric columns, so the properties never hold DBNull.
        If IsDBNull(mvarDset.Fields("smdCodEmpresa").Value) Then
            msmdCodEmpresa = ""
        Else
            msmdCodEmpresa = mvarDset.Fields("smdCodEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("smdCodMedico").Value) Then
            msmdCodMedico = 0
        Else
            ' The key fields are overwritten too, so after LeProximo the CodEmpresa and CodMedico
            ' properties point at the current row, and BuscaChave, Salva or Exclui act on that
            ' row.
            msmdCodMedico = mvarDset.Fields("smdCodMedico").Value
        End If
        If IsDBNull(mvarDset.Fields("smdNomeMedico").Value) Then
            msmdNomeMedico = ""
        Else
            msmdNomeMedico = mvarDset.Fields("smdNomeMedico").Value
        End If
        If IsDBNull(mvarDset.Fields("smdSexoMedico").Value) Then
            msmdSexoMedico = ""
        Else
            msmdSexoMedico = mvarDset.Fields("smdSexoMedico").Value
        End If
        If IsDBNull(mvarDset.Fields("smdDtNascimento").Value) Then
            ' The empty string stored here is what Salva later recognizes when it writes NULL
            ' back.
            msmdDtNascimento = ""
        Else
            msmdDtNascimento = mvarDset.Fields("smdDtNascimento").Value
        End If
        If IsDBNull(mvarDset.Fields("smdNacionalidade").Value) Then
            msmdNacionalidade = ""
        Else
            msmdNacionalidade = mvarDset.Fields("smdNacionalidade").Value
        End If
        If IsDBNull(mvarDset.Fields("smdDINumero").Value) Then
            msmdDINumero = ""
        Else
            msmdDINumero = mvarDset.Fields("smdDINumero").Value
        End If
        If IsDBNull(mvarDset.Fields("smdDIDtEmissao").Value) Then
            msmdDIDtEmissao = ""
        Else
            msmdDIDtEmissao = mvarDset.Fields("smdDIDtEmissao").Value
        End If
        If IsDBNull(mvarDset.Fields("smdDIOrgaoEmissor").Value) Then
            msmdDIOrgaoEmissor = ""
        Else
            msmdDIOrgaoEmissor = mvarDset.Fields("smdDIOrgaoEmissor").Value
        End If
        If IsDBNull(mvarDset.Fields("smdDIEstado").Value) Then
            msmdDIEstado = ""
        Else
            msmdDIEstado = mvarDset.Fields("smdDIEstado").Value
        End If
        If IsDBNull(mvarDset.Fields("smdCPFNumeroDigito").Value) Then
            msmdCPFNumeroDigito = ""
        Else
            msmdCPFNumeroDigito = mvarDset.Fields("smdCPFNumeroDigito").Value
        End If
        If IsDBNull(mvarDset.Fields("smdMatricMT").Value) Then
            msmdMatricMT = ""
        Else
            msmdMatricMT = mvarDset.Fields("smdMatricMT").Value
        End If
        If IsDBNull(mvarDset.Fields("smdNroCRM").Value) Then
            msmdNroCRM = ""
        Else
            msmdNroCRM = mvarDset.Fields("smdNroCRM").Value
        End If
        If IsDBNull(mvarDset.Fields("smdEndRua").Value) Then
            msmdEndRua = ""
        Else
            msmdEndRua = mvarDset.Fields("smdEndRua").Value
        End If
        If IsDBNull(mvarDset.Fields("smdEndNumero").Value) Then
            msmdEndNumero = ""
        Else
            msmdEndNumero = mvarDset.Fields("smdEndNumero").Value
        End If
        If IsDBNull(mvarDset.Fields("smdEndComplem").Value) Then
            msmdEndComplem = ""
        Else
            msmdEndComplem = mvarDset.Fields("smdEndComplem").Value
        End If

        If IsDBNull(mvarDset.Fields("smdEndBairro").Value) Then
            msmdEndBairro = ""
        Else
            msmdEndBairro = mvarDset.Fields("smdEndBairro").Value
        End If

        If IsDBNull(mvarDset.Fields("smdEndCidade").Value) Then
            msmdEndCidade = ""
        Else
            msmdEndCidade = mvarDset.Fields("smdEndCidade").Value
        End If

        If IsDBNull(mvarDset.Fields("smdEndEstado").Value) Then
            msmdEndEstado = ""
        Else
            msmdEndEstado = mvarDset.Fields("smdEndEstado").Value
        End If

        If IsDBNull(mvarDset.Fields("smdEndCEP").Value) Then
            msmdEndCEP = ""
        Else
            msmdEndCEP = mvarDset.Fields("smdEndCEP").Value
        End If
        If IsDBNull(mvarDset.Fields("smdTelefone").Value) Then
            msmdTelefone = ""
        Else
            msmdTelefone = mvarDset.Fields("smdTelefone").Value
        End If
        If IsDBNull(mvarDset.Fields("smdRamal").Value) Then
            msmdRamal = ""
        Else
            msmdRamal = mvarDset.Fields("smdRamal").Value
        End If
        If IsDBNull(mvarDset.Fields("smdEMail").Value) Then
            msmdEMail = ""
        Else
            msmdEMail = mvarDset.Fields("smdEMail").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("smdInternet").Value) Then
            msmdInternet = ""
        Else
            msmdInternet = mvarDset.Fields("smdInternet").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("smdObservacao").Value) Then
            msmdObservacao = ""
        Else
            msmdObservacao = mvarDset.Fields("smdObservacao").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("smdFax").Value) Then
            msmdFax = ""
        Else
            msmdFax = mvarDset.Fields("smdFax").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("smdCodigoUsr").Value) Then
            msmdCodigoUsr = ""
        Else
            msmdCodigoUsr = mvarDset.Fields("smdCodigoUsr").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("smdSenhaUsr").Value) Then
            msmdSenhaUsr = ""
        Else
            msmdSenhaUsr = mvarDset.Fields("smdSenhaUsr").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("smdUFCRM").Value) Then
            msmdUFCRM = ""
        Else
            msmdUFCRM = mvarDset.Fields("smdUFCRM").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("smdTpProfis").Value) Then
            ' The numeric type column defaults to 0, matching the Short field, instead of an empty
            ' string.
            msmdTpProfis = 0
        Else
            msmdTpProfis = mvarDset.Fields("smdTpProfis").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("smdEspMedica").Value) Then
            msmdEspMedica = ""
        Else
            msmdEspMedica = mvarDset.Fields("smdEspMedica").Value
        End If
        '
        If IsDBNull(mvarDset.Fields("smdNIS").Value) Then
            msmdNIS = ""
        Else
            msmdNIS = mvarDset.Fields("smdNIS").Value
        End If
        '
        mvarRetorno = 0

        Exit Sub
Trata_Erro:
        ' A failure partway through leaves the earlier fields from the new row and the later ones
        ' from before, with Retorno 2.
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub
    '
    '
    Public Sub Exclui()
        '
        Dim mvSQL As String
        '
        On Error GoTo Trata_Erro
        '
        mvSQL = "DELETE FROM SAU_MEDICO"
        mvSQL = mvSQL & " WHERE "
        mvSQL = mvSQL & " smdCodEmpresa ='" & fTrocaAspas(msmdCodEmpresa) & "'"
        ' Deletes by the same key that BuscaChave and Salva use. No lookup is required first, and
        ' the flags from an earlier BuscaChave are left as they were.
        mvSQL = mvSQL & " AND smdCodMedico = " & msmdCodMedico
        '
        mvarCn.Execute(mvSQL, , -1)
        ' The affected-row count is not read, so deleting a key that has no row also reports 0.
        mvarRetorno = 0
        '
        Exit Sub
Trata_Erro:
        ' Errors from the DELETE, including a missing connection, end here with 2.
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        '
    End Sub
    '
    Public Sub LeProximo()
        '
        On Error GoTo Trata_Erro
        '
        If mvarDset Is Nothing Then
            ' Before any MontaSet there is no recordset, and this is reported as 1, the same as
            ' the end of the list.
            mvarRetorno = 1
            Exit Sub
        End If
        '
        mvarDset.MoveNext()
        '
        If mvarDset.EOF Then
            ' 1 marks the end of the listing, so callers loop while Retorno is 0. Example: a
            ' three-row listing gives 0 from MontaSet, 0 from the first two LeProximo calls and 1
            ' from the third.
            mvarRetorno = 1
        Else
            ' Loads the new current row into the properties and sets Retorno to 0, or to 2 if
            ' reading fails.
            Call sMoveDados()
        End If
        '
        Exit Sub
Trata_Erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: LeProximo")
        mvarRetorno = 2
    End Sub
    '
    Private Function fTrocaAspas(ByVal pTexto As String) As String
        ' Doubles each single quote so the value stays inside its SQL string literal; for example,
        ' Rua D'Ouro becomes Rua D''Ouro.
        fTrocaAspas = Replace(pTexto, "'", "''")
    End Function
    '
    Private Sub Class_Initialize_VB6()
    End Sub
    '
    Private Sub Class_Terminate_VB6()
        ' Errors from closing a recordset that is already closed or broken are ignored, so
        ' disposal runs to the end.
        On Error Resume Next
        '
        If mvarDset Is Nothing = False Then mvarDset.Close()
        ' Releases the listing so a later MontaSet or LeProximo on this instance finds no
        ' recordset and reports 1.
        mvarDset = Nothing
        '
    End Sub
    '
    Public Sub New()
        MyBase.New()

        ' Both lookup flags start False, so Salva is blocked until BuscaChave runs.
        mvarChaveExiste = False
        mvarBuscaChave = False

        mvarCn = Nothing
        mvarDset = Nothing
        ' -1 is the not-informed marker tested by MontaSet, BuscaChave and ProximoRegistro.
        mvarTipoBanco = -1

        ' The text fields start as empty strings, while the two date fields and the numeric fields
        ' keep their type defaults.
        msmdCodEmpresa = ""
        msmdNomeMedico = ""
        msmdSexoMedico = ""
        msmdNacionalidade = ""
        msmdDINumero = ""
        msmdDIOrgaoEmissor = ""
        msmdDIEstado = ""
        msmdCPFNumeroDigito = ""
        msmdMatricMT = ""
        msmdNroCRM = ""
        msmdEndRua = ""
        msmdEndNumero = ""
        msmdEndComplem = ""
        msmdEndBairro = ""
        msmdEndCidade = ""
        msmdEndEstado = ""
        msmdEndCEP = ""
        msmdTelefone = ""
        msmdRamal = ""
        msmdEMail = ""
        msmdInternet = ""
        msmdObservacao = ""
        msmdFax = ""
        msmdCodigoUsr = ""
        msmdSenhaUsr = ""
        msmdUFCRM = ""
        msmdEspMedica = ""
        msmdNIS = ""

        Class_Initialize_VB6()
    End Sub
    '
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Closes only the listing recordset; the connection from BD stays open for its owner.
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is not read, so the same cleanup runs however this is reached.
        Class_Terminate_VB6()
    End Sub
End Class
