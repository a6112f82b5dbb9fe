' Loads, pages through, saves and deletes the leave-history rows of one person in table
' HIST_AFASTAMENTO, and copies each row into private fields that properties expose. A caller
' supplies an open ADODB connection through BD and a database type through TipoBanco, fills the
' key properties CodPessoa, DataInicioAfast and TipoAfastamento, then calls a MontaSet variant,
' Salva, Exclui or ExcluiAfastamento and reads the outcome from Retorno. Each MontaSet variant
' keeps its recordset in a field and loads the first row through sMoveDados; LeProximo then walks
' the remaining rows one at a time. Salva and sMoveDados add or read optional blocks of columns
' depending on HSIS.CustomID, so those columns must exist in the database of any installation that
' sets the matching value.
Option Strict Off
Option Explicit On

Imports CR77Lib.oLib
Imports CR77Lib.oErr
Imports CR77LibLogin
Imports VBLibrary.VB6Methods

''' <summary>
''' An instance holds at most one open recordset, because each MontaSet variant closes the previous
''' one before querying and Dispose closes the last. The connection received through BD is never
''' closed here, so whoever supplied it stays responsible for it. Retorno is overwritten by almost
''' every public method, so read it right after the call it belongs to.
''' </summary>
Friend Class o76HistoricoAfastamento
    Implements IDisposable

    '----------------------------------------------------------------
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Result set of the last MontaSet call, left open between calls so that LeProximo can advance
    ''' it and sMoveDados can read the current row.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Outcome of the last call: 0 success, 1 no row or no further row, 2 error, 15 when Salva was
    ''' asked to insert a key that already exists, 45 when Salva was asked to update a key that does
    ''' not exist.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet returns every leave of the person instead of only the one matching start
    ''' date and type. Assigning BD sets it to True.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' Handed to the date-formatting helpers in every statement. Exclui also tests it, and the
    ''' value 2 makes Exclui skip the transaction calls.
    ''' </summary>
    Private mvarTipoBanco As Short
    '----------------------------------------------------------------
    Private mhafCodPessoa As Integer
    Private mhafDataInicioAfast As String
    Private mhafTipoAfastamento As String
    Private mhafDataRetorno As String
    Private mhafCodAfastRAIS As String
    Private mhafCodAfastREMAG As String
    Private mhafCodAfastRetRAIS As String
    Private mhafCodAfastRetREMAG As String
    Private mhafObservacao As String
    Private mhafDataFimEstabil As String
    Private mhafReserva As String
    Private mhafCodEmpresa As String
    Private mhafNroFilial As Short
    Private mhafNroMatrExterno As Integer
    Private mhafNroRegistro As Integer
    Private mhafMotivoAfast As String
    Private mhafDataParto As String
    ''' <summary>
    ''' Hours and minutes are stored as separate Short columns and are written as bare numbers, so
    ''' the database gets exactly the values held here.
    ''' </summary>
    Private mhafHorasAfast As Short
    Private mhafMinutosAfast As Short
    Private mhafEspecialidade As String
    Private mhafDataEntregaAtestado As String
    ''' <summary>
    ''' This field and the two below are read and written only when HSIS.CustomID is "CST0066".
    ''' Otherwise they keep whatever value they were last given.
    ''' </summary>
    Private mhafNomeMedico As String
    Private mhafNroCRM As String
    Private mhafNomeClinica As String

    ''' <summary>
    ''' Filled by sMoveDados from the joined result set but never written by Salva, so a value
    ''' assigned through ESContemplaCAT does not reach the database.
    ''' </summary>
    Private mtafESContemplaCAT As Short
    Private mhafESTpAcidenteTransito As Short
    Private mhafESCessaoCNPJCessionario As String
    Private mhafESCessaoInfoOnus As Short
    Private mhafESMSindCNPJSindicato As String
    Private mhafESMSindInfoOnus As Short
    Private mhafESEstObservacao1 As String
    Private mhafESEstObservacao2 As String
    Private mhafESEstObservacao3 As String
    Private mhafESEstObservacao4 As String
    Private mhafESDtAltMotivo As String
    Private mhafESCodMotivoAnterior As String
    Private mhafESIndEfeitoRetroativo As Short
    Private mhafNroProtocolo As String

    ''' <summary>
    ''' The five document fields and the two CidPend fields below are read and written only when
    ''' HSIS.CustomID is "CST0139". Under any other value, a loaded row leaves them unchanged.
    ''' </summary>
    Private mhafNroDocumento As String
    Private mhafTipoMovimento As String
    Private mhafDataDocumento As String
    Private mhafDataRetroatDocumento As String
    Private mhafObservacaoDocumento As String

    Private mhafCidPendInd As Short
    ''' <summary>
    ''' Declared as Object. The CidPendData property converts it to String on read, sMoveDados
    ''' always stores a string in it, and Salva tests it with IsDate6 before an update.
    ''' </summary>
    Private mhafCidPendData As Object
    '--------------------------------------------------------
    Private mhafESOrigemAltMotivo As Short
    Private mhafESNroProcessoAlt As String
    Private mhafESIntegraESocial As Short
    ''' <summary>
    ''' Persisted in column hafESEstIndEstabilidade, both when sMoveDados reads it and when Salva
    ''' writes it; no column carries this field's own name.
    ''' </summary>
    Private mhafESIndAfastMesmoMtv As Short
    ''' <summary>
    ''' Persisted in column hafESIndAlteracao; the property drops the ES prefix that the column name
    ''' has.
    ''' </summary>
    Private mhafIndAlteracao As Short
    Private mhafESIndCessao As Short
    Private mhafESDescrSitExerc As String
    '------------------------------------

    Private mhafESMEcnpjMandElet As String
    Private mhafESMEindRemunCargo As Short
    Private mhafESCessaoRespRemun As Short

    Public Property ESTpAcidenteTransito() As Short
        Get
            ESTpAcidenteTransito = mhafESTpAcidenteTransito
        End Get
        Set(value As Short)
            mhafESTpAcidenteTransito = value
        End Set
    End Property

    Public Property IndAlteracao() As Short
        Get
            IndAlteracao = mhafIndAlteracao
        End Get
        Set(value As Short)
            mhafIndAlteracao = value
        End Set
    End Property

    Public Property ESMEcnpjMandElet() As String
        Get
            ESMEcnpjMandElet = mhafESMEcnpjMandElet
        End Get
        Set(value As String)
            mhafESMEcnpjMandElet = value
        End Set
    End Property

    Public Property ESMEindRemunCargo() As Short
        Get
            ESMEindRemunCargo = mhafESMEindRemunCargo
        End Get
        Set(value As Short)
            mhafESMEindRemunCargo = value
        End Set
    End Property

    Public Property ESCessaoRespRemun() As Short
        Get
            ESCessaoRespRemun = mhafESCessaoRespRemun
        End Get
        Set(value As Short)
            mhafESCessaoRespRemun = value
        End Set
    End Property


    '----------------------------------------------------------------

    Public Property CodPessoa() As Integer
        Get
            ' Integer value, written into the SQL through CStr without quotes, so it matches the
            ' numeric column hafCodPessoa directly.
            CodPessoa = mhafCodPessoa
        End Get
        Set(value As Integer)
            mhafCodPessoa = value
        End Set
    End Property

    ''' <summary>
    ''' Key part. Every WHERE clause passes it to CR_FormatData, and the INSERT passes it to
    ''' CR_FormatDataEdit, so it must be a date string that both helpers accept.
    ''' </summary>
    Public Property DataInicioAfast() As String
        Get
            DataInicioAfast = mhafDataInicioAfast
        End Get
        Set(value As String)
            mhafDataInicioAfast = value
        End Set
    End Property

    ''' <summary>
    ''' Key part, and also matched against TAFTipoAfastamento in the join. A leave whose type has no
    ''' row in TIPO_AFASTAMENTO is therefore never returned by any MontaSet variant, though Salva
    ''' and Exclui still find it.
    ''' </summary>
    Public Property TipoAfastamento() As String
        Get
            TipoAfastamento = mhafTipoAfastamento
        End Get
        Set(value As String)
            mhafTipoAfastamento = value
        End Set
    End Property

    ''' <summary>
    ''' Salva writes a blank or whitespace-only value as NULL, and sMoveDados reads a NULL column
    ''' back as an empty string, so an empty string round-trips as NULL.
    ''' </summary>
    Public Property DataRetorno() As String
        Get
            DataRetorno = mhafDataRetorno
        End Get
        Set(value As String)
            mhafDataRetorno = value
        End Set
    End Property

    Public Property CodAfastRAIS() As String
        Get
            CodAfastRAIS = mhafCodAfastRAIS
        End Get
        Set(value As String)
            mhafCodAfastRAIS = value
        End Set
    End Property

    Public Property CodAfastREMAG() As String
        Get
            CodAfastREMAG = mhafCodAfastREMAG
        End Get
        Set(value As String)
            mhafCodAfastREMAG = value
        End Set
    End Property

    Public Property CodAfastRetRAIS() As String
        Get
            CodAfastRetRAIS = mhafCodAfastRetRAIS
        End Get
        Set(value As String)
            mhafCodAfastRetRAIS = value
        End Set
    End Property

    Public Property CodAfastRetREMAG() As String
        Get
            CodAfastRetREMAG = mhafCodAfastRetREMAG
        End Get
        Set(value As String)
            mhafCodAfastRetREMAG = value
        End Set
    End Property

    Public Property Observacao() As String
        Get
            Observacao = mhafObservacao
        End Get
        Set(value As String)
            mhafObservacao = value
        End Set
    End Property

    ''' <summary>
    ''' Same blank-to-NULL rule as DataRetorno, in both the INSERT and the UPDATE branch of Salva.
    ''' </summary>
    Public Property DataFimEstabil() As String
        Get
            DataFimEstabil = mhafDataFimEstabil
        End Get
        Set(value As String)
            mhafDataFimEstabil = value
        End Set
    End Property

    Public Property DataParto() As String
        Get
            DataParto = mhafDataParto
        End Get
        Set(value As String)
            mhafDataParto = value
        End Set
    End Property

    ''' <summary>
    ''' Salva tests the backing field for blank; the INSERT then formats this property's value,
    ''' which is the same string.
    ''' </summary>
    Public Property DataEntregaAtestado() As String
        Get
            DataEntregaAtestado = mhafDataEntregaAtestado
        End Get
        Set(value As String)
            mhafDataEntregaAtestado = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the Object field as a String. Salva's INSERT checks the property for blank, while
    ''' the UPDATE checks the field with IsDate6, so text that is not blank but is not a date takes
    ''' different paths in the two modes.
    ''' </summary>
    Public Property CidPendData() As String
        Get
            CidPendData = mhafCidPendData
        End Get
        Set(value As String)
            mhafCidPendData = value
        End Set
    End Property


    Public Property Reserva() As String
        Get
            Reserva = mhafReserva
        End Get
        Set(value As String)
            mhafReserva = value
        End Set
    End Property

    Public Property ESCessaoCNPJCessionario() As String
        Get
            ESCessaoCNPJCessionario = mhafESCessaoCNPJCessionario
        End Get
        Set(value As String)
            mhafESCessaoCNPJCessionario = value
        End Set
    End Property

    Public Property ESMSindCNPJSindicato() As String
        Get
            ESMSindCNPJSindicato = mhafESMSindCNPJSindicato
        End Get
        Set(value As String)
            mhafESMSindCNPJSindicato = value
        End Set
    End Property

    Public Property ESEstObservacao1() As String
        Get
            ESEstObservacao1 = mhafESEstObservacao1
        End Get
        Set(value As String)
            mhafESEstObservacao1 = value
        End Set
    End Property

    Public Property ESEstObservacao2() As String
        Get
            ESEstObservacao2 = mhafESEstObservacao2
        End Get
        Set(value As String)
            mhafESEstObservacao2 = value
        End Set
    End Property

    Public Property ESEstObservacao3() As String
        Get
            ESEstObservacao3 = mhafESEstObservacao3
        End Get
        Set(value As String)
            mhafESEstObservacao3 = value
        End Set
    End Property

    Public Property ESEstObservacao4() As String
        Get
            ESEstObservacao4 = mhafESEstObservacao4
        End Get
        Set(value As String)
            mhafESEstObservacao4 = value
        End Set
    End Property

    Public Property ESCodMotivoAnterior() As String
        Get
            ESCodMotivoAnterior = mhafESCodMotivoAnterior
        End Get
        Set(value As String)
            mhafESCodMotivoAnterior = value
        End Set
    End Property


    ''' <summary>
    ''' Blank becomes NULL in both Salva branches, following the same rule as the other optional
    ''' dates.
    ''' </summary>
    Public Property ESDtAltMotivo() As String
        Get
            ESDtAltMotivo = mhafESDtAltMotivo
        End Get
        Set(value As String)
            mhafESDtAltMotivo = value
        End Set
    End Property
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mhafCodEmpresa
        End Get
        Set(value As String)
            mhafCodEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' Persisted in column hafMotivoAfastamento, not in a column named after this property.
    ''' </summary>
    Public Property MotivoAfast() As String
        Get
            MotivoAfast = mhafMotivoAfast
        End Get
        Set(value As String)
            mhafMotivoAfast = value
        End Set
    End Property
    Public Property ESCessaoInfoOnus() As Short
        Get
            ESCessaoInfoOnus = mhafESCessaoInfoOnus
        End Get
        Set(value As Short)
            mhafESCessaoInfoOnus = value
        End Set
    End Property
    Public Property ESMSindInfoOnus() As Short
        Get
            ESMSindInfoOnus = mhafESMSindInfoOnus
        End Get
        Set(value As Short)
            mhafESMSindInfoOnus = value
        End Set
    End Property

    Public Property CidPendInd() As Short
        Get
            CidPendInd = mhafCidPendInd
        End Get
        Set(value As Short)
            mhafCidPendInd = value
        End Set
    End Property
    Public Property ESOrigemAltMotivo() As Short
        Get
            ESOrigemAltMotivo = mhafESOrigemAltMotivo
        End Get
        Set(value As Short)
            mhafESOrigemAltMotivo = value
        End Set
    End Property

    Public Property ESIntegraESocial() As Short
        Get
            ESIntegraESocial = mhafESIntegraESocial
        End Get
        Set(value As Short)
            mhafESIntegraESocial = value
        End Set
    End Property
    Public Property ESIndCessao() As Short
        Get
            ESIndCessao = mhafESIndCessao
        End Get
        Set(value As Short)
            mhafESIndCessao = value
        End Set
    End Property

    Public Property ESIndAfastMesmoMtv() As Short
        Get
            ESIndAfastMesmoMtv = mhafESIndAfastMesmoMtv
        End Get
        Set(value As Short)
            mhafESIndAfastMesmoMtv = value
        End Set
    End Property

    Public Property ESIndEfeitoRetroativo() As Short
        Get
            ESIndEfeitoRetroativo = mhafESIndEfeitoRetroativo
        End Get
        Set(value As Short)
            mhafESIndEfeitoRetroativo = value
        End Set
    End Property


    ''' <summary>
    ''' sMoveDados assigns the column straight into a Short. A stored value outside the Short range
    ''' raises an error, which sets Retorno to 2 partway through the row.
    ''' </summary>
    Public Property NroFilial() As Short
        Get
            NroFilial = mhafNroFilial
        End Get
        Set(value As Short)
            mhafNroFilial = value
        End Set
    End Property

    Public Property NroMatrExterno() As Integer
        Get
            NroMatrExterno = mhafNroMatrExterno
        End Get
        Set(value As Integer)
            mhafNroMatrExterno = value
        End Set
    End Property

    Public Property Especialidade() As String
        Get
            Especialidade = mhafEspecialidade
        End Get
        Set(value As String)
            mhafEspecialidade = value
        End Set
    End Property
    Public Property ESNroProcessoAlt() As String
        Get
            ESNroProcessoAlt = mhafESNroProcessoAlt
        End Get
        Set(value As String)
            mhafESNroProcessoAlt = value
        End Set
    End Property

    Public Property ESDescrSitExerc() As String
        Get
            ESDescrSitExerc = mhafESDescrSitExerc
        End Get
        Set(value As String)
            mhafESDescrSitExerc = value
        End Set
    End Property

    Public Property NroRegistro() As Integer
        Get
            NroRegistro = mhafNroRegistro
        End Get
        Set(value As Integer)
            mhafNroRegistro = value
        End Set
    End Property
    Public Property HorasAfast() As Short
        Get
            HorasAfast = mhafHorasAfast
        End Get
        Set(value As Short)
            mhafHorasAfast = value
        End Set
    End Property
    Public Property MinutosAfast() As Short
        Get
            MinutosAfast = mhafMinutosAfast
        End Get
        Set(value As Short)
            mhafMinutosAfast = value
        End Set
    End Property
    ''' <summary>
    ''' Read-only in practice: the value comes from the joined type table through sMoveDados and is
    ''' never included in Salva's statements.
    ''' </summary>
    Public Property ESContemplaCAT() As Short
        Get
            ESContemplaCAT = mtafESContemplaCAT
        End Get
        Set(value As Short)
            mtafESContemplaCAT = value
        End Set
    End Property

    Public Property NomeMedico() As String
        Get
            NomeMedico = mhafNomeMedico
        End Get
        Set(value As String)
            mhafNomeMedico = value
        End Set
    End Property

    Public Property NroCRM() As String
        Get
            NroCRM = mhafNroCRM
        End Get
        Set(value As String)
            mhafNroCRM = value
        End Set
    End Property

    Public Property NomeClinica() As String
        Get
            NomeClinica = mhafNomeClinica
        End Get
        Set(value As String)
            mhafNomeClinica = value
        End Set
    End Property

    ''' <summary>
    ''' Written in both Salva branches regardless of HSIS.CustomID, unlike the document fields
    ''' declared after it.
    ''' </summary>
    Public Property NroProtocolo() As String
        Get
            NroProtocolo = mhafNroProtocolo
        End Get
        Set(value As String)
            mhafNroProtocolo = value
        End Set
    End Property


    Public Property NroDocumento() As String
        Get
            NroDocumento = mhafNroDocumento
        End Get
        Set(value As String)
            mhafNroDocumento = value
        End Set
    End Property

    ''' <summary>
    ''' Persisted in column hafTipoMotMovim, and only under CustomID "CST0139".
    ''' </summary>
    Public Property TipoMovimento() As String
        Get
            TipoMovimento = mhafTipoMovimento
        End Get
        Set(value As String)
            mhafTipoMovimento = value
        End Set
    End Property

    Public Property DataDocumento() As String
        Get
            DataDocumento = mhafDataDocumento
        End Get
        Set(value As String)
            mhafDataDocumento = value
        End Set
    End Property

    Public Property DataRetroatDocumento() As String
        Get
            DataRetroatDocumento = mhafDataRetroatDocumento
        End Get
        Set(value As String)
            mhafDataRetroatDocumento = value
        End Set
    End Property

    Public Property ObservacaoDocumento() As String
        Get
            ObservacaoDocumento = mhafObservacaoDocumento
        End Get
        Set(value As String)
            mhafObservacaoDocumento = value
        End Set
    End Property
    '----------------------------------------------------------------

    Public Property BD() As ADODB.Connection
        Get
            ' Returns the same connection object that was assigned; no copy is made here.
            BD = mvarCn
        End Get
        Set(value As ADODB.Connection)
            mvarCn = value
            ' Assigning a connection switches MontaSet to all-rows mode. A caller that wants a
            ' single leave must set TotalSet to False after setting BD, not before.
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            ' Read this right after each call; the value is overwritten by every method except the
            ' property accessors.
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(value As Boolean)
            ' Only MontaSet reads this flag; the _15609 and _15685 variants ignore it.
            mvarTotalSet = value
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(value As Short)
            ' Left unset it stays 0. That value is passed to the date helpers and, because it is
            ' not 2, makes Exclui use a transaction.
            mvarTipoBanco = value
        End Set
    End Property

    ''' <summary>
    ''' Queries the person's leaves joined with their type rows and loads the first row into the
    ''' fields. TotalSet chooses between one leave, matched by start date and type, and all leaves
    ''' ordered newest first.
    ''' </summary>
    Public Sub MontaSet()

        On Error GoTo L0

        Dim sSQL As String = ""

        'Verifica o Banco de Dados
        If mvarCn Is Nothing Then
            ' Without a connection no query can run, so the method shows a message box, sets
            ' Retorno to 2 and leaves the fields as they were.
            MsgBox6("oHistAfast:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            ' Returns before touching mvarDset, so a recordset from an earlier call stays open and
            ' LeProximo can still advance it.
            mvarRetorno = 2
            Exit Sub
        End If

        'Fecha o Recordset
        If mvarDset IsNot Nothing Then mvarDset.Close()
        ' Clearing the reference here means that a failure in the new query leaves mvarDset as
        ' Nothing, and a later LeProximo then reports 1 instead of reading the old rows.
        mvarDset = Nothing

        'Monta o SQL
        sSQL = "SELECT * FROM HIST_AFASTAMENTO, TIPO_AFASTAMENTO WHERE hafCodPessoa = " & CStr(mhafCodPessoa)
        ' The comma join plus this equality acts as an inner join, so each row also carries the
        ' type columns such as tafESContemplaCAT that sMoveDados requires.
        sSQL = sSQL & " AND hafTipoAfastamento = TAFTipoAfastamento"

        'Verifica se deve trazer apenas o afastamento informado
        If mvarTotalSet = False Then
            ' Single-leave mode narrows the rows to those whose start date and type match the
            ' current properties, so both properties must be set before the call.
            sSQL = sSQL & " AND hafDataInicioAfast = " & CR_FormatData(mhafDataInicioAfast, mvarTipoBanco)
            sSQL = sSQL & " AND hafTipoAfastamento = '" & CR_fCheckTexto(mhafTipoAfastamento) & "'"

        Else

            ' All-leaves mode orders by start date, newest first. If a person has leaves starting
            ' in years 1, 3 and 2, the row loaded now is the year 3 leave, and LeProximo then
            ' yields year 2 and year 1.
            sSQL = sSQL & "  ORDER BY hafDataInicioAfast DESC"

        End If

        'Abre o Recordset

        mvarDset = mvarCn.Execute(sSQL, , 0)

        'Verifica o Total
        If mvarDset.EOF Then
            ' No matching row: the fields keep the values from before the call, so callers must
            ' check Retorno before they trust any property.
            mvarRetorno = 1
            Exit Sub
        End If

        ' sMoveDados sets Retorno to 0 when the row is copied, or to 2 if a column is missing or a
        ' conversion fails.
        Call sMoveDados()
        Exit Sub

L0: 'Erro 

        ' Any error after the connection check lands here, including a failed Execute. Retorno 2
        ' tells the caller that the fields may be stale.
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Loads the person's leaves that start strictly before (pOpcao 1) or strictly after (pOpcao 2)
    ''' DataInicioAfast, newest first. If DataInicioAfast is day 100 and leaves start on days 40, 90
    ''' and 150, option 1 yields day 90 and then day 40, while option 2 yields only day 150.
    ''' </summary>
    Public Sub MontaSet_15609(pOpcao As Short)

        On Error GoTo L0

        Dim sSQL As String = ""
        Dim sMaior As String = ""

        'Verifica o Banco de Dados
        If mvarCn Is Nothing Then
            MsgBox6("oHistAfast:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet_15609")
            mvarRetorno = 2
            Exit Sub
        End If

        'Fecha o Recordset
        If mvarDset IsNot Nothing Then mvarDset.Close()
        mvarDset = Nothing

        'Opção de Pesquisa (Maior ou Menor)

        Select Case pOpcao
            ' Option 1 compares with less-than, so together with the descending order the first
            ' row loaded is the nearest earlier leave.
            Case 1
                sMaior = " < "

            ' Option 2 compares with greater-than. Because the order is still descending, the
            ' first row loaded is the latest later leave, not the nearest one.
            Case 2
                sMaior = " > "

        End Select

        'Monta o SQL

        sSQL = "SELECT * FROM HIST_AFASTAMENTO, TIPO_AFASTAMENTO WHERE hafCodPessoa = " & CStr(mhafCodPessoa)
        sSQL = sSQL & " AND hafTipoAfastamento = TAFTipoAfastamento"

        ' Only options 1 and 2 put an operator into sMaior. Both comparisons are strict, so a
        ' leave starting exactly on DataInicioAfast is excluded either way.
        sSQL = sSQL & " AND hafDataInicioAfast " & sMaior & CR_FormatData(mhafDataInicioAfast, mvarTipoBanco)

        ' The order is descending for both options, so LeProximo always moves toward earlier start
        ' dates.
        sSQL = sSQL & " ORDER BY hafDataInicioAfast DESC"

        'Abre o Recordset

        mvarDset = mvarCn.Execute(sSQL, , 0)

        'Verifica o Total

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()
        Exit Sub

L0: 'Erro 

        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet_15609")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Loads every leave of the current TipoAfastamento for the person, newest first, ignoring both
    ''' DataInicioAfast and TotalSet.
    ''' </summary>
    Public Sub MontaSet_15685()

        On Error GoTo L0

        Dim sSQL As String = ""

        'Verifica o Banco de Dados
        If mvarCn Is Nothing Then
            MsgBox6("oHistAfast:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet_15609")
            mvarRetorno = 2
            Exit Sub
        End If

        'Fecha o Recordset
        If mvarDset IsNot Nothing Then mvarDset.Close()
        mvarDset = Nothing

        'Monta o SQL

        sSQL = "SELECT * FROM HIST_AFASTAMENTO, TIPO_AFASTAMENTO WHERE hafCodPessoa = " & CStr(mhafCodPessoa)
        sSQL = sSQL & " AND hafTipoAfastamento = TAFTipoAfastamento"
        sSQL = sSQL & " AND "
        ' The type is passed through CR_fCheckTexto before being placed inside quotes, the same
        ' treatment every quoted text value gets in this class.
        sSQL = sSQL & "hafTipoAfastamento = '" & CR_fCheckTexto(mhafTipoAfastamento) & "'"

        ' Descending order makes the first row loaded the most recent leave of this type.
        sSQL = sSQL & " ORDER BY hafDataInicioAfast DESC"

        'Abre o Recordset

        mvarDset = mvarCn.Execute(sSQL, , 0)

        'Verifica o Total

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Returns with Retorno 0 after loading the first row; further rows come from LeProximo.
        Call sMoveDados()
        Exit Sub

L0: 'Erro 

        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet_15685")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Inserts (pModo 1) or updates (any other value) one leave row identified by CodPessoa,
    ''' DataInicioAfast and TipoAfastamento, after first checking whether that key exists. The
    ''' result is reported only through Retorno; Salva never reloads the fields or touches mvarDset.
    ''' </summary>
    Public Sub Salva(pModo As Short)

        On Error GoTo L2

        Dim objDset As ADODB.Recordset
        Dim iInclui As Short
        Dim sSQL As String

        ' The existence check uses the same three-part key as the UPDATE's WHERE clause, so insert
        ' and update agree on which row is meant.
        sSQL = "SELECT * FROM HIST_AFASTAMENTO "
        sSQL = sSQL & " WHERE hafCodPessoa = " & CStr(mhafCodPessoa)
        sSQL = sSQL & " AND hafDataInicioAfast = " & CR_FormatData(mhafDataInicioAfast, mvarTipoBanco)
        sSQL = sSQL & " AND hafTipoAfastamento = '" & CR_fCheckTexto(mhafTipoAfastamento) & "'"

        ' This recordset is local to Salva and is closed at L1 on every exit path, so it never
        ' disturbs the browsing recordset in mvarDset.
        objDset = mvarCn.Execute(sSQL, , 0)

        If objDset.EOF Then
            ' Decision table: pModo 1 with no row inserts; pModo 1 with a row gives 15; any other
            ' pModo with no row gives 45; any other pModo with a row updates.
            If pModo = 1 Then
                iInclui = 1
                GoTo L0
            Else
                ' Update requested but the key is missing: nothing is written and cleanup runs.
                mvarRetorno = 45
                GoTo L1
            End If
        Else
            If pModo = 1 Then
                ' Insert requested but the key already exists: nothing is written, so a repeated
                ' insert of the same key cannot add a second row through this method.
                mvarRetorno = 15
                GoTo L1
            Else
                iInclui = 0
            End If
        End If

' Reached by the GoTo from the insert case or by falling through from the update case; iInclui
' alone decides which statement is built below.
L0:

        '----------------------------------------
        'Inclusão
        '----------------------------------------

        If iInclui = 1 Then

            ' The column list is built in one pass and the value list in a second pass, so the two
            ' must stay in step position by position.
            sSQL = "INSERT INTO  HIST_AFASTAMENTO"
            sSQL = sSQL & "("
            sSQL = sSQL & "hafCodPessoa,"
            sSQL = sSQL & "hafDataInicioAfast,"
            sSQL = sSQL & "hafTipoAfastamento,"
            sSQL = sSQL & "hafDataRetorno,"
            sSQL = sSQL & "hafCodAfastRAIS,"
            sSQL = sSQL & "hafCodAfastREMAG,"
            sSQL = sSQL & "hafCodAfastRetRAIS,"
            sSQL = sSQL & "hafCodAfastRetREMAG,"
            sSQL = sSQL & "hafObservacao,"
            sSQL = sSQL & "hafDataFimEstabil,"
            sSQL = sSQL & "hafReserva,"
            sSQL = sSQL & "hafCodEmpresa,"
            sSQL = sSQL & "hafNroFilial,"
            sSQL = sSQL & "hafNroMatrExterno,"
            sSQL = sSQL & "hafNroRegistro,"
            sSQL = sSQL & "hafMotivoAfastamento,"
            sSQL = sSQL & "hafDataParto,"
            sSQL = sSQL & "hafHorasAfast,"
            sSQL = sSQL & "hafMinutosAfast,"
            sSQL = sSQL & "hafEspecialidade,"
            sSQL = sSQL & "hafDataEntregaAtestado"

            ' When CustomID is "CST0066" three extra columns are listed here; the matching test in
            ' the value list adds their values in the same order.
            Select Case HSIS.CustomID

                Case "CST0066"
                    sSQL = sSQL & ","
                    sSQL = sSQL & "hafNomeMedico,"
                    sSQL = sSQL & "hafNroCRM,"
                    sSQL = sSQL & "hafNomeClinica"

            End Select

            ' This comma follows either hafDataEntregaAtestado or hafNomeClinica, depending on
            ' whether the block above ran.
            sSQL = sSQL & ","
            sSQL = sSQL & "hafESTpAcidenteTransito,"
            sSQL = sSQL & "hafESCessaoCNPJCessionario,"
            sSQL = sSQL & "hafESCessaoInfoOnus,"
            sSQL = sSQL & "hafESMSindCNPJSindicato,"
            sSQL = sSQL & "hafESMSindInfoOnus,"
            sSQL = sSQL & "hafESEstObservacao1,"
            sSQL = sSQL & "hafESEstObservacao2,"
            sSQL = sSQL & "hafESEstObservacao3,"
            sSQL = sSQL & "hafESEstObservacao4,"
            sSQL = sSQL & "hafESDtAltMotivo,"
            sSQL = sSQL & "hafESCodMotivoAnterior,"
            sSQL = sSQL & "hafNroProtocolo,"
            sSQL = sSQL & "hafESIndEfeitoRetroativo"

            ' Under "CST0139" seven document and CID columns are listed. The value list repeats
            ' this exact test, so both lists grow by the same seven entries.
            If HSIS.CustomID = "CST0139" Then
                sSQL = sSQL & ", hafNroDocumento"
                sSQL = sSQL & ", hafTipoMotMovim"
                sSQL = sSQL & ", hafDataDocumento"
                sSQL = sSQL & ", hafDataRetroatDocumento"
                sSQL = sSQL & ", hafObservacaoDocumento"
                sSQL = sSQL & ", hafCidPendInd"
                sSQL = sSQL & ", hafCidPendData"
            End If
            sSQL = sSQL & ", hafESOrigemAltMotivo"
            sSQL = sSQL & ", hafESNroProcessoAlt"
            sSQL = sSQL & ", hafESIntegraESocial"
            ' This column receives mhafESIndAfastMesmoMtv, the same pairing sMoveDados uses when
            ' reading.
            sSQL = sSQL & ", hafESEstIndEstabilidade"
            sSQL = sSQL & ", hafESIndCessao"
            sSQL = sSQL & ", hafESDescrSitExerc"
            sSQL = sSQL & ", hafESIndAlteracao"
            sSQL = sSQL & ", hafESMEcnpjMandElet"
            sSQL = sSQL & ", hafESMEindRemunCargo"
            sSQL = sSQL & ", hafESCessaoRespRemun"

            ' The values must follow the column list position by position. Any column added above
            ' needs its value at the same place below, under the same CustomID condition, or the
            ' INSERT shifts every later value.
            sSQL = sSQL & ") VALUES ("
            sSQL = sSQL & CStr(mhafCodPessoa) & ","
            ' The INSERT formats key and optional dates with CR_FormatDataEdit, while every WHERE
            ' clause and the CST0139 document dates use CR_FormatData.
            sSQL = sSQL & CR_FormatDataEdit(mhafDataInicioAfast, mvarTipoBanco, "") & ","
            sSQL = sSQL & "'" & CR_fCheckTexto(mhafTipoAfastamento) & "',"
            ' Trim lets a whitespace-only date count as blank: a value of three spaces trims to
            ' empty and is written as NULL instead of being passed to the formatter.
            If Trim(mhafDataRetorno) = "" Then
                sSQL = sSQL & "NULL,"
            Else
                sSQL = sSQL & CR_FormatDataEdit(mhafDataRetorno, mvarTipoBanco, "") & ","
            End If
            sSQL = sSQL & "'" & CR_fCheckTexto(mhafCodAfastRAIS) & "',"
            sSQL = sSQL & "'" & CR_fCheckTexto(mhafCodAfastREMAG) & "',"
            sSQL = sSQL & "'" & CR_fCheckTexto(mhafCodAfastRetRAIS) & "',"
            sSQL = sSQL & "'" & CR_fCheckTexto(mhafCodAfastRetREMAG) & "',"
            sSQL = sSQL & "'" & CR_fCheckTexto(mhafObservacao) & "',"
            If Trim(mhafDataFimEstabil) = "" Then
                sSQL = sSQL & "NULL,"
            Else
                sSQL = sSQL & CR_FormatDataEdit(mhafDataFimEstabil, mvarTipoBanco, "") & ","
            End If

            sSQL = sSQL & "'" & CR_fCheckTexto(mhafReserva) & "',"
            sSQL = sSQL & "'" & CR_fCheckTexto(mhafCodEmpresa) & "',"
            sSQL = sSQL & CStr(mhafNroFilial) & ","
            sSQL = sSQL & CStr(mhafNroMatrExterno) & ","
            sSQL = sSQL & CStr(mhafNroRegistro) & ","
            sSQL = sSQL & "'" & CR_fCheckTexto(mhafMotivoAfast) & "',"
            If Trim(mhafDataParto) = "" Then
                sSQL = sSQL & "NULL,"
            Else
                sSQL = sSQL & CR_FormatDataEdit(mhafDataParto, mvarTipoBanco, "") & ","
            End If

            sSQL = sSQL & CStr(mhafHorasAfast) & ","
            ' The comma for the minutes value and the opening quote of the Especialidade literal
            ' are appended together, and the next line closes that literal.
            sSQL = sSQL & CStr(mhafMinutosAfast) & ",'"
            sSQL = sSQL & CR_fCheckTexto(mhafEspecialidade) & "',"
            If Trim(mhafDataEntregaAtestado) = "" Then
                sSQL = sSQL & "NULL"
            Else
                ' Formats the property rather than the field; both return the same string.
                sSQL = sSQL & CR_FormatDataEdit(Me.DataEntregaAtestado, mvarTipoBanco, "")
            End If

            Select Case HSIS.CustomID

                Case "CST0066"
                    sSQL = sSQL & ","
                    sSQL = sSQL & "'" & CR_fCheckTexto(Me.mhafNomeMedico) & "',"
                    sSQL = sSQL & "'" & CR_fCheckTexto(Me.mhafNroCRM) & "',"
                    sSQL = sSQL & "'" & CR_fCheckTexto(Me.mhafNomeClinica) & "'"

            End Select

            ' This comma separates either hafDataEntregaAtestado or hafNomeClinica from the
            ' eSocial block, mirroring the column list.
            sSQL = sSQL & ","

            sSQL = sSQL & CStr(mhafESTpAcidenteTransito) & ","
            sSQL = sSQL & "'" & CR_fCheckTexto(mhafESCessaoCNPJCessionario) & "',"
            sSQL = sSQL & CStr(mhafESCessaoInfoOnus) & ","
            sSQL = sSQL & "'" & CR_fCheckTexto(mhafESMSindCNPJSindicato) & "',"
            sSQL = sSQL & CStr(mhafESMSindInfoOnus) & ","
            sSQL = sSQL & "'" & CR_fCheckTexto(mhafESEstObservacao1) & "',"
            sSQL = sSQL & "'" & CR_fCheckTexto(mhafESEstObservacao2) & "',"
            sSQL = sSQL & "'" & CR_fCheckTexto(mhafESEstObservacao3) & "',"
            sSQL = sSQL & "'" & CR_fCheckTexto(mhafESEstObservacao4) & "',"
            If Trim(mhafESDtAltMotivo) = "" Then
                sSQL = sSQL & "NULL,"
            Else
                sSQL = sSQL & CR_FormatDataEdit(mhafESDtAltMotivo, mvarTipoBanco, "") & ","
            End If
            sSQL = sSQL & "'" & CR_fCheckTexto(mhafESCodMotivoAnterior) & "',"
            sSQL = sSQL & "'" & CR_fCheckTexto(mhafNroProtocolo) & "',"
            ' The last value of the fixed block is written without a trailing comma, because each
            ' later value starts with its own comma.
            sSQL = sSQL & CStr(mhafESIndEfeitoRetroativo)

            If HSIS.CustomID = "CST0139" Then
                sSQL = sSQL & ",'" & CR_fCheckTexto(mhafNroDocumento) & "'"
                sSQL = sSQL & ",'" & CR_fCheckTexto(mhafTipoMovimento) & "'"

                ' IsDate6 decides the path: text it does not accept as a date is stored as NULL,
                ' so an invalid document date never reaches the formatter.
                If IsDate6(mhafDataDocumento) Then
                    sSQL = sSQL & "," & CR_FormatData(mhafDataDocumento, mvarTipoBanco)
                Else
                    sSQL = sSQL & ", null"
                End If

                If IsDate6(mhafDataRetroatDocumento) Then
                    sSQL = sSQL & "," & CR_FormatData(mhafDataRetroatDocumento, mvarTipoBanco)
                Else
                    sSQL = sSQL & ", null"
                End If


                sSQL = sSQL & ",'" & CR_fCheckTexto(mhafObservacaoDocumento) & "'"

                ' The indicator is written as a bare number here, matching its position in the
                ' column list.
                sSQL = sSQL & "," & CStr(mhafCidPendInd)

                ' The INSERT checks only for blank, so any non-blank text is handed to
                ' CR_FormatDataEdit.
                If Trim(Me.CidPendData) = "" Then
                    sSQL = sSQL & ",NULL"
                Else
                    sSQL = sSQL & "," & CR_FormatDataEdit(Me.CidPendData, mvarTipoBanco, "")
                End If

            End If

            sSQL = sSQL & "," & CStr(mhafESOrigemAltMotivo)

            sSQL = sSQL & ",'" & CR_fCheckTexto(mhafESNroProcessoAlt) & "'"
            sSQL = sSQL & "," & CStr(mhafESIntegraESocial)
            ' Fills the hafESEstIndEstabilidade column at this position in the list.
            sSQL = sSQL & "," & CStr(mhafESIndAfastMesmoMtv)
            sSQL = sSQL & "," & CStr(mhafESIndCessao)
            sSQL = sSQL & ",'" & CR_fCheckTexto(mhafESDescrSitExerc) & "'"
            sSQL = sSQL & "," & CStr(mhafIndAlteracao)
            sSQL = sSQL & ",'" & CR_fCheckTexto(mhafESMEcnpjMandElet) & "'"
            sSQL = sSQL & "," & CStr(mhafESMEindRemunCargo)
            sSQL = sSQL & "," & CStr(mhafESCessaoRespRemun)

            ' Closes the VALUES list; the statement is executed only after the branch ends,
            ' together with the UPDATE path.
            sSQL = sSQL & ")"

            '----------------------------------------
            'Alteração
            '----------------------------------------

        Else

            ' The UPDATE sets every non-key column. The key columns appear only in the WHERE
            ' clause, so changing a key property before Salva(2) targets a different row or yields
            ' 45 instead of changing that key.
            sSQL = "UPDATE HIST_AFASTAMENTO "

            ' The first assignment carries the SET keyword in both branches, so this date must
            ' stay the first column updated.
            If Trim(mhafDataRetorno) = "" Then
                sSQL = sSQL & " SET hafDataRetorno = NULL,"
            Else
                sSQL = sSQL & " SET hafDataRetorno =" & CR_FormatDataEdit(mhafDataRetorno, mvarTipoBanco, "") & ","
            End If

            sSQL = sSQL & " hafCodAfastRAIS ='" & CR_fCheckTexto(mhafCodAfastRAIS) & "',"

            sSQL = sSQL & " hafCodAfastREMAG ='" & CR_fCheckTexto(mhafCodAfastREMAG) & "',"

            sSQL = sSQL & " hafCodAfastRetRAIS ='" & CR_fCheckTexto(mhafCodAfastRetRAIS) & "',"

            sSQL = sSQL & " hafCodAfastRetREMAG ='" & CR_fCheckTexto(mhafCodAfastRetREMAG) & "',"

            sSQL = sSQL & " hafObservacao ='" & CR_fCheckTexto(mhafObservacao) & "',"

            If Trim(mhafDataFimEstabil) = "" Then
                sSQL = sSQL & " hafDataFimEstabil = NULL,"
            Else
                sSQL = sSQL & " hafDataFimEstabil =" & CR_FormatDataEdit(mhafDataFimEstabil, mvarTipoBanco, "") & ","
            End If

            sSQL = sSQL & " hafreserva ='" & CR_fCheckTexto(mhafReserva) & "',"

            sSQL = sSQL & " hafCodEmpresa ='" & CR_fCheckTexto(mhafCodEmpresa) & "',"

            sSQL = sSQL & " hafNroFilial =" & CStr(mhafNroFilial) & ","

            sSQL = sSQL & " hafNroMatrExterno = " & CStr(Me.mhafNroMatrExterno) & ","

            sSQL = sSQL & " hafNroRegistro = " & CStr(Me.mhafNroRegistro) & ","

            sSQL = sSQL & " hafMotivoAfastamento ='" & CR_fCheckTexto(mhafMotivoAfast) & "',"

            If Trim(mhafDataParto) = "" Then
                sSQL = sSQL & " hafDataParto = NULL,"
            Else
                sSQL = sSQL & " hafDataParto =" & CR_FormatDataEdit(mhafDataParto, mvarTipoBanco, "") & ","
            End If

            sSQL = sSQL & " hafHorasAfast =" & CStr(mhafHorasAfast) & ","
            sSQL = sSQL & " hafMinutosAfast =" & CStr(mhafMinutosAfast) & ","

            sSQL = sSQL & " hafEspecialidade ='" & CR_fCheckTexto(mhafEspecialidade) & "',"

            If Trim(mhafDataEntregaAtestado) = "" Then
                sSQL = sSQL & " hafDataEntregaAtestado = NULL"
            Else
                sSQL = sSQL & " hafDataEntregaAtestado =" & CR_FormatDataEdit(mhafDataEntregaAtestado, mvarTipoBanco, "")
            End If

            ' The same "CST0066" condition as in the INSERT, so those three columns are updated
            ' only where they are also inserted.
            Select Case HSIS.CustomID

                Case "CST0066"
                    sSQL = sSQL & ","
                    sSQL = sSQL & "hafNomeMedico = '" & CR_fCheckTexto(Me.mhafNomeMedico) & "',"
                    sSQL = sSQL & "hafNroCRM = '" & CR_fCheckTexto(Me.mhafNroCRM) & "',"
                    sSQL = sSQL & "hafNomeClinica = '" & CR_fCheckTexto(Me.mhafNomeClinica) & "'"

            End Select

            ' This comma follows either hafDataEntregaAtestado or hafNomeClinica, like the
            ' matching comma in the INSERT.
            sSQL = sSQL & ","
            sSQL = sSQL & " hafESTpAcidenteTransito =" & CStr(mhafESTpAcidenteTransito) & ","
            sSQL = sSQL & " hafESCessaoCNPJCessionario ='" & CR_fCheckTexto(mhafESCessaoCNPJCessionario) & "',"
            sSQL = sSQL & " hafESCessaoInfoOnus =" & CStr(mhafESCessaoInfoOnus) & ","
            sSQL = sSQL & " hafESMSindCNPJSindicato ='" & CR_fCheckTexto(mhafESMSindCNPJSindicato) & "',"
            sSQL = sSQL & " hafESMSindInfoOnus =" & CStr(mhafESMSindInfoOnus) & ","
            sSQL = sSQL & " hafESEstObservacao1 ='" & CR_fCheckTexto(mhafESEstObservacao1) & "',"
            sSQL = sSQL & " hafESEstObservacao2 ='" & CR_fCheckTexto(mhafESEstObservacao2) & "',"
            sSQL = sSQL & " hafESEstObservacao3 ='" & CR_fCheckTexto(mhafESEstObservacao3) & "',"
            sSQL = sSQL & " hafESEstObservacao4 ='" & CR_fCheckTexto(mhafESEstObservacao4) & "',"
            If Trim(mhafESDtAltMotivo) = "" Then
                sSQL = sSQL & " hafESDtAltMotivo = NULL,"
            Else
                sSQL = sSQL & " hafESDtAltMotivo =" & CR_FormatDataEdit(mhafESDtAltMotivo, mvarTipoBanco, "") & ","
            End If
            sSQL = sSQL & " hafESCodMotivoAnterior ='" & CR_fCheckTexto(mhafESCodMotivoAnterior) & "',"
            sSQL = sSQL & " hafNroProtocolo ='" & CR_fCheckTexto(mhafNroProtocolo) & "',"
            ' No trailing comma: each later assignment begins with its own comma, so optional
            ' blocks can be inserted in between.
            sSQL = sSQL & " hafESIndEfeitoRetroativo =" & CStr(mhafESIndEfeitoRetroativo)

            If HSIS.CustomID = "CST0139" Then
                sSQL = sSQL & ", hafNroDocumento ='" & CR_fCheckTexto(mhafNroDocumento) & "'"
                sSQL = sSQL & ", hafTipoMotMovim ='" & CR_fCheckTexto(mhafTipoMovimento) & "'"

                If IsDate6(mhafDataDocumento) Then
                    sSQL = sSQL & ", hafDataDocumento = " & CR_FormatData(mhafDataDocumento, mvarTipoBanco)
                Else
                    sSQL = sSQL & ", hafDataDocumento = null"
                End If

                If IsDate6(mhafDataRetroatDocumento) Then
                    sSQL = sSQL & ", hafDataRetroatDocumento = " & CR_FormatData(mhafDataRetroatDocumento, mvarTipoBanco)
                Else
                    sSQL = sSQL & ", hafDataRetroatDocumento = null"
                End If


                sSQL = sSQL & ", hafObservacaoDocumento ='" & CR_fCheckTexto(mhafObservacaoDocumento) & "'"

                sSQL = sSQL & ", hafCidPendInd ='" & CStr(mhafCidPendInd) & "'"

                ' Tests the Object field directly and converts it with CStr only when IsDate6
                ' accepts it; anything else clears the column to NULL.
                If IsDate6(mhafCidPendData) Then
                    sSQL = sSQL & ", hafCidPendData = " & CR_FormatData(CStr(mhafCidPendData), mvarTipoBanco)
                Else
                    sSQL = sSQL & ", hafCidPendData = null"
                End If


            End If

            sSQL = sSQL & " ,hafESOrigemAltMotivo =" & CStr(mhafESOrigemAltMotivo)
            sSQL = sSQL & " ,hafESNroProcessoAlt ='" & CR_fCheckTexto(mhafESNroProcessoAlt) & "'"
            sSQL = sSQL & " ,hafESIntegraESocial =" & CStr(mhafESIntegraESocial)
            ' Writes mhafESIndAfastMesmoMtv into hafESEstIndEstabilidade, the same pairing as in
            ' the INSERT.
            sSQL = sSQL & " ,hafESEstIndEstabilidade =" & CStr(mhafESIndAfastMesmoMtv)
            sSQL = sSQL & " ,hafESIndCessao =" & CStr(mhafESIndCessao)
            sSQL = sSQL & ",hafESDescrSitExerc ='" & CR_fCheckTexto(mhafESDescrSitExerc) & "'"
            sSQL = sSQL & " ,hafESIndAlteracao =" & CStr(mhafIndAlteracao)
            sSQL = sSQL & " ,hafESMEcnpjMandElet ='" & CR_fCheckTexto(mhafESMEcnpjMandElet) & "'"
            sSQL = sSQL & " ,hafESMEindRemunCargo =" & CStr(mhafESMEindRemunCargo)
            sSQL = sSQL & " ,hafESCessaoRespRemun =" & CStr(mhafESCessaoRespRemun)
            ' The same three-part key as the existence check, so the UPDATE reaches exactly the
            ' row found there.
            sSQL = sSQL & " WHERE hafCodPessoa = " & CStr(mhafCodPessoa)
            sSQL = sSQL & " AND hafDataInicioAfast = " & CR_FormatData(mhafDataInicioAfast, mvarTipoBanco)
            sSQL = sSQL & " AND hafTipoAfastamento = '" & CR_fCheckTexto(mhafTipoAfastamento) & "'"

        End If

        '----------------------------------------
        'Executa o SQL
        '----------------------------------------


        mvarCn.Execute(sSQL)
        ' Reached only when Execute succeeded; execution then falls through to L1 for cleanup.
        mvarRetorno = 0

' A shared exit for success, the 15 and 45 rejections and the error path, so the existence-check
' recordset is closed once in every case.
L1: 'Fecha o recordset
        ' objDset is still Nothing when the failure happened before the first Execute returned, so
        ' the test avoids calling Close on nothing.
        If objDset IsNot Nothing Then objDset.Close()
        objDset = Nothing

        Exit Sub

L2: 'Erro 

        ' Errors from either the existence query or the write end here with Retorno 2; nothing is
        ' retried.
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2

        ' Clears the error state and continues at cleanup, so the local recordset is closed even
        ' after a failure.
        Resume L1
        Resume
    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the fields, turning NULL into an empty string for
    ''' text and dates and into 0 for numbers. Every column named here must exist in the result set,
    ''' so only a query that includes the type-table join can feed it.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo L0

        ' Guards called from LeProximo and the MontaSet variants: without a current row, Retorno
        ' becomes 1 and the fields are left unchanged.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF = True Then
            mvarRetorno = 1
            Exit Sub
        End If

        '----------------------------------------

        If IsDBNull(mvarDset.Fields("hafCodPessoa").Value) Then
            mhafCodPessoa = 0
        Else
            mhafCodPessoa = mvarDset.Fields("hafCodPessoa").Value
        End If
        If IsDBNull(mvarDset.Fields("hafDataInicioAfast").Value) Then
            mhafDataInicioAfast = ""
        Else
            ' Date columns land in String fields through implicit conversion, which Option Strict
            ' Off allows. Salva later passes this same string back to the date helpers.
            mhafDataInicioAfast = mvarDset.Fields("hafDataInicioAfast").Value
        End If

        If IsDBNull(mvarDset.Fields("hafTipoAfastamento").Value) Then
            mhafTipoAfastamento = ""
        Else
            mhafTipoAfastamento = mvarDset.Fields("hafTipoAfastamento").Value
        End If

        If IsDBNull(mvarDset.Fields("hafDataRetorno").Value) Then
            mhafDataRetorno = ""
        Else
            mhafDataRetorno = mvarDset.Fields("hafDataRetorno").Value
        End If

        If IsDBNull(mvarDset.Fields("hafCodAfastRAIS").Value) Then
            mhafCodAfastRAIS = ""
        Else
            mhafCodAfastRAIS = mvarDset.Fields("hafCodAfastRAIS").Value
        End If

        If IsDBNull(mvarDset.Fields("hafCodAfastREMAG").Value) Then
            mhafCodAfastREMAG = ""
        Else
            mhafCodAfastREMAG = mvarDset.Fields("hafCodAfastREMAG").Value
        End If

        If IsDBNull(mvarDset.Fields("hafCodAfastRetRAIS").Value) Then
            mhafCodAfastRetRAIS = ""
        Else
            mhafCodAfastRetRAIS = mvarDset.Fields("hafCodAfastRetRAIS").Value
        End If

        If IsDBNull(mvarDset.Fields("hafCodAfastRetREMAG").Value) Then
            mhafCodAfastRetREMAG = ""
        Else
            mhafCodAfastRetREMAG = mvarDset.Fields("hafCodAfastRetREMAG").Value
        End If

        If IsDBNull(mvarDset.Fields("hafObservacao").Value) Then
            mhafObservacao = ""
        Else
            mhafObservacao = mvarDset.Fields("hafObservacao").Value
        End If

        If IsDBNull(mvarDset.Fields("hafDataFimEstabil").Value) Then
            mhafDataFimEstabil = ""
        Else
            mhafDataFimEstabil = mvarDset.Fields("hafDataFimEstabil").Value
        End If

        If IsDBNull(mvarDset.Fields("hafReserva").Value) Then
            mhafReserva = ""
        Else
            mhafReserva = mvarDset.Fields("hafReserva").Value
        End If


        If IsDBNull(mvarDset.Fields("hafCodEmpresa").Value) Then
            mhafCodEmpresa = ""
        Else
            mhafCodEmpresa = mvarDset.Fields("hafCodEmpresa").Value
        End If


        If IsDBNull(mvarDset.Fields("hafNroFilial").Value) Then
            mhafNroFilial = 0
        Else
            ' A direct assignment into a Short: a value that does not fit raises an error, and the
            ' fields read before it keep their new values.
            mhafNroFilial = mvarDset.Fields("hafNroFilial").Value
        End If


        If IsDBNull(mvarDset.Fields("hafNroMatrExterno").Value) Then
            mhafNroMatrExterno = 0
        Else
            mhafNroMatrExterno = mvarDset.Fields("hafNroMatrExterno").Value
        End If

        If IsDBNull(mvarDset.Fields("hafNroRegistro").Value) Then
            mhafNroRegistro = 0
        Else
            mhafNroRegistro = mvarDset.Fields("hafNroRegistro").Value
        End If
        '----------------------------------------
        If IsDBNull(mvarDset.Fields("hafMotivoAfastamento").Value) Then
            mhafMotivoAfast = ""
        Else
            mhafMotivoAfast = mvarDset.Fields("hafMotivoAfastamento").Value
        End If

        If IsDBNull(mvarDset.Fields("hafDataParto").Value) Then
            mhafDataParto = ""
        Else
            mhafDataParto = mvarDset.Fields("hafDataParto").Value
        End If


        ' Uppercase field names still resolve, because ADO looks up field names without regard to
        ' case.
        If IsDBNull(mvarDset.Fields("HAFHORASAFAST").Value) Then
            mhafHorasAfast = 0
        Else
            mhafHorasAfast = mvarDset.Fields("HAFHORASAFAST").Value
        End If

        If IsDBNull(mvarDset.Fields("HAFMINUTOSAFAST").Value) Then
            mhafMinutosAfast = 0
        Else
            mhafMinutosAfast = mvarDset.Fields("HAFMINUTOSAFAST").Value
        End If

        If IsDBNull(mvarDset.Fields("hafEspecialidade").Value) Then
            mhafEspecialidade = ""
        Else
            mhafEspecialidade = mvarDset.Fields("hafEspecialidade").Value
        End If

        If IsDBNull(mvarDset.Fields("hafDataEntregaAtestado").Value) Then
            mhafDataEntregaAtestado = ""
        Else
            mhafDataEntregaAtestado = mvarDset.Fields("hafDataEntregaAtestado").Value
        End If

        Select Case HSIS.CustomID

            Case "CST0066"
                ' Concatenating with an empty string stands in for the IsDBNull test here; these
                ' three columns are read only under "CST0066".
                Me.mhafNomeMedico = "" & mvarDset.Fields("hafNomeMedico").Value
                Me.mhafNroCRM = "" & mvarDset.Fields("hafNroCRM").Value
                Me.mhafNomeClinica = "" & mvarDset.Fields("hafNomeClinica").Value

        End Select
        '----------------------------------------
        'Campos do eSocial

        If IsDBNull(mvarDset.Fields("tafESContemplaCAT").Value) Then
            mtafESContemplaCAT = 0
        Else
            ' This column comes from the joined TIPO_AFASTAMENTO side of the query, which is why
            ' the MontaSet variants must keep the join.
            mtafESContemplaCAT = mvarDset.Fields("tafESContemplaCAT").Value
        End If


        If IsDBNull(mvarDset.Fields("hafESTpAcidenteTransito").Value) Then
            mhafESTpAcidenteTransito = 0
        Else
            ' An explicit CShort, unlike the neighbouring Short fields that rely on implicit
            ' conversion; both paths raise an error on values out of range.
            mhafESTpAcidenteTransito = CShort(mvarDset.Fields("hafESTpAcidenteTransito").Value)
        End If


        If IsDBNull(mvarDset.Fields("hafESCessaoCNPJCessionario").Value) Then
            mhafESCessaoCNPJCessionario = ""
        Else
            mhafESCessaoCNPJCessionario = mvarDset.Fields("hafESCessaoCNPJCessionario").Value
        End If


        If IsDBNull(mvarDset.Fields("hafESCessaoInfoOnus").Value) Then
            mhafESCessaoInfoOnus = 0
        Else
            mhafESCessaoInfoOnus = mvarDset.Fields("hafESCessaoInfoOnus").Value
        End If


        If IsDBNull(mvarDset.Fields("hafESMSindCNPJSindicato").Value) Then
            mhafESMSindCNPJSindicato = ""
        Else
            mhafESMSindCNPJSindicato = mvarDset.Fields("hafESMSindCNPJSindicato").Value
        End If

        If IsDBNull(mvarDset.Fields("hafESMSindInfoOnus").Value) Then
            mhafESMSindInfoOnus = 0
        Else
            mhafESMSindInfoOnus = mvarDset.Fields("hafESMSindInfoOnus").Value
        End If


        If IsDBNull(mvarDset.Fields("hafESEstObservacao1").Value) Then
            mhafESEstObservacao1 = ""
        Else
            mhafESEstObservacao1 = mvarDset.Fields("hafESEstObservacao1").Value
        End If


        If IsDBNull(mvarDset.Fields("hafESEstObservacao2").Value) Then
            mhafESEstObservacao2 = ""
        Else
            mhafESEstObservacao2 = mvarDset.Fields("hafESEstObservacao2").Value
        End If


        If IsDBNull(mvarDset.Fields("hafESEstObservacao3").Value) Then
            mhafESEstObservacao3 = ""
        Else
            mhafESEstObservacao3 = mvarDset.Fields("hafESEstObservacao3").Value
        End If


        If IsDBNull(mvarDset.Fields("hafESEstObservacao4").Value) Then
            mhafESEstObservacao4 = ""
        Else
            mhafESEstObservacao4 = mvarDset.Fields("hafESEstObservacao4").Value
        End If

        If IsDBNull(mvarDset.Fields("hafESDtAltMotivo").Value) Then
            mhafESDtAltMotivo = ""
        Else
            mhafESDtAltMotivo = mvarDset.Fields("hafESDtAltMotivo").Value
        End If

        If IsDBNull(mvarDset.Fields("hafESCodMotivoAnterior").Value) Then
            mhafESCodMotivoAnterior = ""
        Else
            mhafESCodMotivoAnterior = mvarDset.Fields("hafESCodMotivoAnterior").Value
        End If

        If IsDBNull(mvarDset.Fields("hafESIndEfeitoRetroativo").Value) Then
            mhafESIndEfeitoRetroativo = 0
        Else
            mhafESIndEfeitoRetroativo = mvarDset.Fields("hafESIndEfeitoRetroativo").Value
        End If


        If IsDBNull(mvarDset.Fields("hafNroProtocolo").Value) Then
            mhafNroProtocolo = ""
        Else
            mhafNroProtocolo = mvarDset.Fields("hafNroProtocolo").Value
        End If


        If IsDBNull(mvarDset.Fields("hafESOrigemAltMotivo").Value) Then
            mhafESOrigemAltMotivo = 0
        Else
            mhafESOrigemAltMotivo = mvarDset.Fields("hafESOrigemAltMotivo").Value
        End If


        If IsDBNull(mvarDset.Fields("hafESNroProcessoAlt").Value) Then
            mhafESNroProcessoAlt = ""
        Else
            mhafESNroProcessoAlt = mvarDset.Fields("hafESNroProcessoAlt").Value
        End If

        If IsDBNull(mvarDset.Fields("hafESIntegraESocial").Value) Then
            mhafESIntegraESocial = 0
        Else
            mhafESIntegraESocial = mvarDset.Fields("hafESIntegraESocial").Value
        End If

        If IsDBNull(mvarDset.Fields("hafESEstIndEstabilidade").Value) Then
            mhafESIndAfastMesmoMtv = 0
        Else
            ' The column hafESEstIndEstabilidade feeds mhafESIndAfastMesmoMtv, matching the column
            ' that Salva writes for it.
            mhafESIndAfastMesmoMtv = mvarDset.Fields("hafESEstIndEstabilidade").Value
        End If


        ' These seven columns are read only under "CST0139". Other installations keep the previous
        ' values in these fields rather than clearing them.
        If HSIS.CustomID = "CST0139" Then
            If IsDBNull(mvarDset.Fields("hafNroDocumento").Value) Then
                mhafNroDocumento = ""
            Else
                mhafNroDocumento = "" & mvarDset.Fields("hafNroDocumento").Value
            End If

            If IsDBNull(mvarDset.Fields("hafTipoMotMovim").Value) Then
                mhafTipoMovimento = ""
            Else
                mhafTipoMovimento = "" & mvarDset.Fields("hafTipoMotMovim").Value
            End If

            If IsDBNull(mvarDset.Fields("hafDataDocumento").Value) Then
                mhafDataDocumento = ""
            Else
                ' Concatenation turns the date into its string form, the same representation the
                ' other date fields get by assignment.
                mhafDataDocumento = "" & mvarDset.Fields("hafDataDocumento").Value
            End If

            If IsDBNull(mvarDset.Fields("hafDataRetroatDocumento").Value) Then
                mhafDataRetroatDocumento = ""
            Else
                mhafDataRetroatDocumento = "" & mvarDset.Fields("hafDataRetroatDocumento").Value
            End If


            If IsDBNull(mvarDset.Fields("hafObservacaoDocumento").Value) Then
                mhafObservacaoDocumento = ""
            Else
                mhafObservacaoDocumento = "" & mvarDset.Fields("hafObservacaoDocumento").Value
            End If

            If IsDBNull(mvarDset.Fields("hafCidPendInd").Value) Then
                mhafCidPendInd = 0
            Else
                mhafCidPendInd = CShort(mvarDset.Fields("hafCidPendInd").Value)
            End If

            If IsDBNull(mvarDset.Fields("hafCidPendData").Value) Then
                mhafCidPendData = ""
            Else
                ' Stores a string in the Object field, so the CidPendData property and Salva's
                ' IsDate6 test both receive text.
                mhafCidPendData = "" & mvarDset.Fields("hafCidPendData").Value
            End If


        End If

        If IsDBNull(mvarDset.Fields("hafESIndCessao").Value) Then
            mhafESIndCessao = 0
        Else
            mhafESIndCessao = mvarDset.Fields("hafESIndCessao").Value
        End If


        If IsDBNull(mvarDset.Fields("hafESDescrSitExerc").Value) Then
            mhafESDescrSitExerc = ""
        Else
            mhafESDescrSitExerc = mvarDset.Fields("hafESDescrSitExerc").Value
        End If

        If IsDBNull(mvarDset.Fields("hafESMEcnpjMandElet").Value) Then
            mhafESMEcnpjMandElet = ""
        Else
            mhafESMEcnpjMandElet = mvarDset.Fields("hafESMEcnpjMandElet").Value
        End If


        If IsDBNull(mvarDset.Fields("hafESMEindRemunCargo").Value) Then
            mhafESMEindRemunCargo = 0
        Else
            mhafESMEindRemunCargo = mvarDset.Fields("hafESMEindRemunCargo").Value
        End If


        If IsDBNull(mvarDset.Fields("hafESCessaoRespRemun").Value) Then
            mhafESCessaoRespRemun = 0
        Else
            mhafESCessaoRespRemun = mvarDset.Fields("hafESCessaoRespRemun").Value
        End If


        If IsDBNull(mvarDset.Fields("hafESIndAlteracao").Value) Then
            mhafIndAlteracao = 0
        Else
            mhafIndAlteracao = mvarDset.Fields("hafESIndAlteracao").Value
        End If


        '----------------------------------------
        mvarRetorno = 0

        ' Retorno was set to 0 just above, and only once every column had been copied.
        Exit Sub

L0: 'Erro 

        ' An error partway through leaves the fields read so far from the new row and the rest
        ' from the previous one, so Retorno 2 means the property values must not be trusted.
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Deletes the leave and the rows in three related tables that share its person and start date.
    ''' The deletes run inside one transaction unless TipoBanco is 2.
    ''' </summary>
    Public Sub Exclui()

        On Error GoTo L0

        Dim sSQL As String = ""

        ' With TipoBanco 2 no transaction is opened, so a failure in a later delete leaves the
        ' earlier deletes in place.
        If mvarTipoBanco <> 2 Then
            mvarCn.BeginTrans()
        End If


        sSQL = "DELETE FROM HIST_AFASTAMENTO WHERE"
        sSQL = sSQL & " hafCodPessoa = " & CStr(mhafCodPessoa)
        sSQL = sSQL & " AND hafDataInicioAfast = " & CR_FormatData(mhafDataInicioAfast, mvarTipoBanco)
        sSQL = sSQL & " AND hafTipoAfastamento = '" & CR_fCheckTexto(mhafTipoAfastamento) & "'"

        ' The leave row goes first, matched by the full three-part key.
        mvarCn.Execute(sSQL)

        ' Rows in HIST_ACIDTRAB_DOENCA_OCUP are matched by the same person, start date and type,
        ' through their hac-prefixed columns.
        sSQL = "DELETE FROM HIST_ACIDTRAB_DOENCA_OCUP"
        sSQL = sSQL & " WHERE hacCodPessoa = " & CStr(mhafCodPessoa)
        sSQL = sSQL & " AND hacDataInicioAfast = " & CR_FormatData(mhafDataInicioAfast, mvarTipoBanco)
        sSQL = sSQL & " AND hacTipoAfastamento ='" & CR_fCheckTexto(mhafTipoAfastamento) & "'"

        mvarCn.Execute(sSQL)

        ' SITUACAO_PESSOA rows are matched by person and start date only, so every situation row
        ' with that start date is removed, whatever its type.
        sSQL = "DELETE FROM SITUACAO_PESSOA "
        sSQL = sSQL & " WHERE sitCodPessoa =" & CStr(mhafCodPessoa)
        sSQL = sSQL & " AND sitDataInicio = " & CR_FormatData(mhafDataInicioAfast, mvarTipoBanco)

        mvarCn.Execute(sSQL)

        '----------------------------------------

        sSQL = "DELETE FROM SAU_POS_ACIDENTE_TRABALHO WHERE"
        ' This table's columns carry no prefix, but the three key values are the same ones used in
        ' the other deletes.
        sSQL = sSQL & " CodPessoa = " & CStr(mhafCodPessoa)
        sSQL = sSQL & " AND DataInicioAfast = " & CR_FormatData(mhafDataInicioAfast, mvarTipoBanco)
        sSQL = sSQL & " AND TipoAfastamento = '" & CR_fCheckTexto(mhafTipoAfastamento) & "'"
        '----------------------------------------

        mvarCn.Execute(sSQL)

        If mvarTipoBanco <> 2 Then
            ' The four deletes become permanent together; Retorno 0 is set only after the commit.
            mvarCn.CommitTrans()
        End If

        mvarRetorno = 0

        Exit Sub

L0: 'Erro 

        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        ' Retorno 2 is set before the rollback, so the caller sees the failure even if the
        ' rollback itself raises an error.
        mvarRetorno = 2

        If mvarTipoBanco <> 2 Then
            ' Undoes whichever of the four deletes had already run, under the same TipoBanco
            ' condition that opened the transaction.
            mvarCn.RollbackTrans()
        End If

    End Sub

    ''' <summary>
    ''' Deletes only the HIST_AFASTAMENTO row for the current key and leaves the related tables
    ''' untouched. It opens no transaction of its own.
    ''' </summary>
    Public Sub ExcluiAfastamento()

        On Error GoTo L0

        Dim sSQL As String = ""

        sSQL = "DELETE FROM HIST_AFASTAMENTO WHERE"
        sSQL = sSQL & " hafCodPessoa = " & CStr(mhafCodPessoa)
        sSQL = sSQL & " AND hafDataInicioAfast = " & CR_FormatData(mhafDataInicioAfast, mvarTipoBanco)
        sSQL = sSQL & " AND hafTipoAfastamento = '" & CR_fCheckTexto(mhafTipoAfastamento) & "'"

        mvarCn.Execute(sSQL)

        mvarRetorno = 0
        Exit Sub

L0: 'Erro 

        CR_TrataErros(Err.Number, Err.Description, 0, "Método: ExcluiAfastamento")
        mvarRetorno = 2

        ' For banks other than type 2 the error path rolls back a transaction on the shared
        ' connection; this method opens none, so any such transaction is one the caller began.
        If mvarTipoBanco <> 2 Then
            mvarCn.RollbackTrans()
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Advances the recordset from the last MontaSet call and loads the next row. Retorno becomes 1
    ''' at the end of the set, otherwise whatever sMoveDados reports.
    ''' </summary>
    Public Sub LeProximo()

        ' Errors are suppressed, so a failing MoveNext does not stop the method; the EOF test and
        ' sMoveDados then decide Retorno.
        On Error Resume Next

        ' Covers a LeProximo call with no earlier MontaSet, or after a MontaSet whose query failed
        ' and left mvarDset cleared.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()

        ' At the end the fields still hold the last row, so loops should stop on Retorno 1 before
        ' they read properties again.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' sMoveDados sets Retorno 0 on success or 2 on a read error.
        Call sMoveDados()

    End Sub

    ''' <summary>
    ''' Called from New. It clears the connection and recordset references and sets most text fields
    ''' to empty strings, so the first Salva writes empty literals rather than Nothing for fields
    ''' never assigned.
    ''' </summary>
    Private Sub Class_Initialize_VB6()
        '----------------------------------------------
        mvarCn = Nothing
        mvarDset = Nothing
        '----------------------------------------------
        'Internal Fields
        mhafTipoAfastamento = ""
        mhafCodAfastRAIS = ""
        mhafCodAfastREMAG = ""
        mhafCodAfastRetRAIS = ""
        mhafCodAfastRetREMAG = ""
        mhafObservacao = ""
        mhafReserva = ""
        mhafCodEmpresa = ""
        mhafMotivoAfast = ""
        mhafEspecialidade = ""
        mhafNomeMedico = ""
        mhafNroCRM = ""
        mhafNomeClinica = ""

        mhafESCessaoCNPJCessionario = ""
        mhafESMSindCNPJSindicato = ""
        mhafESEstObservacao1 = ""
        mhafESEstObservacao2 = ""
        mhafESEstObservacao3 = ""
        mhafESEstObservacao4 = ""
        mhafESCodMotivoAnterior = ""

        mhafNroProtocolo = ""
        mhafNroDocumento = ""
        mhafTipoMovimento = ""
        mhafDataDocumento = ""
        mhafDataRetroatDocumento = ""
        mhafObservacaoDocumento = ""

        mhafESNroProcessoAlt = ""

        mhafESDescrSitExerc = ""

        mhafESMEcnpjMandElet = ""

    End Sub

    ''' <summary>
    ''' Closes the browsing recordset if one is open; errors are ignored so disposal can always
    ''' finish. The connection is left open for its owner.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        '----------------------------------------------
        On Error Resume Next
        '----------------------------------------------

        If mvarDset IsNot Nothing Then mvarDset.Close()
        mvarDset = Nothing
        '----------------------------------------------

    End Sub
    ''' <summary>
    ''' Runs the initializer before any property can be set, so every instance starts with cleared
    ''' references and empty text fields.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Runs the same teardown as Dispose(Boolean), then asks the garbage collector to skip
    ''' finalization of this instance.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Ignores the flag and always closes the recordset, whichever path calls it.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
