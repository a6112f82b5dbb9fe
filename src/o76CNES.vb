' Loads, steps through, inserts, updates and deletes rows of the FILIAL table, keyed by company
' code and branch number, and holds the current row's columns in private fields exposed as
' properties. The caller supplies an ADODB connection through BDConexao and sets the key
' properties. It then calls MontaSet to read, LeProximo to advance through a multi-row result,
' Salva to write, or Exclui to delete. These methods report their outcome in Retorno: 0 for
' success, 1 when no row was found or the result set is exhausted, and 2 after an error has been
' shown through oErr. Most statements are written with $[...] and % markers and passed through
' oSQL.CR_Traduz, which produces the SQL that is actually executed.
Option Strict Off
Option Explicit On

Friend Class o76CNES
    Implements IDisposable

    ''' <summary>
    ''' Connection supplied by the caller through BDConexao, and every statement in the class runs
    ''' on it. The class only drops its reference to it and never opens or closes it.
    ''' </summary>
    Private mvarCn As ADODB.Connection 'local copy
    ''' <summary>
    ''' Result of the last MontaSet. LeProximo moves through it, and sMoveDados copies its current
    ''' row into the fields below.
    ''' </summary>
    Private mvarDset As ADODB.Recordset 'local copy
    ''' <summary>
    ''' Outcome of the last operation: 0 success, 1 no row or end of result set, 2 error already
    ''' reported through oErr. No method clears it on entry, so read it right after the call that
    ''' set it.
    ''' </summary>
    Private mvarRetorno As Short 'local copy
    Private mvarBDClasse As Short
    ''' <summary>
    ''' When False, MontaSet selects the single branch given by NroFilial. When True, it selects
    ''' several branches of the company, as described in MontaSet.
    ''' </summary>
    Private mvarTotalSet As Boolean

    Private mfilCodEmpresa As String
    Private mfilNroFilial As Short
    Private mfilNomeFilial As String
    Private mfilCGCCompleto As String
    Private mfilCEINumero As String
    Private mfilCPFNumero As String
    Private mfilInscrEstadual As String
    Private mfilInscrMunicipal As String
    Private mfilEndRua As String
    Private mfilEndNumero As String
    Private mfilEndComplem As String
    Private mfilEndBairro As String
    Private mfilEndCidade As String
    Private mfilEndEstado As String
    Private mfilEndCEP As String
    Private mfilTelefone As String
    Private mfilRamal As String
    Private mfilFax As String
    Private mfilCodMunIBGE As String
    Private mfilReserva As String
    ''' <summary>
    ''' Holds the loaded row's filHabilitado value. Before a MontaSet with TotalSet True, the value
    ''' 9 also acts as a request to list only branches whose filHabilitado is 0 or null.
    ''' </summary>
    Private mfilHabilitado As Short
    Private mfilRegional As String
    Private mfilCodTipoLogradouro As String
    Private mfilTipoLogradouro As String
    Private mfilCAEPFNumero As String
    ''' <summary>
    ''' Each field property from here on is a plain get/set with no validation. The values take
    ''' effect only when Salva, MontaSet or Exclui builds SQL from them.
    ''' </summary>
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mfilCodEmpresa
        End Get
        Set(ByVal Value As String)
            mfilCodEmpresa = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored as Short, and sMoveDados converts with CShort, so a database value outside the Short
    ''' range raises there and ends with Retorno 2.
    ''' </summary>
    Public Property NroFilial() As Short
        Get
            NroFilial = mfilNroFilial
        End Get
        Set(ByVal Value As Short)
            mfilNroFilial = Value
        End Set
    End Property
    Public Property NomeFilial() As String
        Get
            NomeFilial = mfilNomeFilial
        End Get
        Set(ByVal Value As String)
            mfilNomeFilial = Value
        End Set
    End Property
    Public Property CGCCompleto() As String
        Get
            CGCCompleto = mfilCGCCompleto
        End Get
        Set(ByVal Value As String)
            mfilCGCCompleto = Value
        End Set
    End Property
    Public Property CEINumero() As String
        Get
            CEINumero = mfilCEINumero
        End Get
        Set(ByVal Value As String)
            mfilCEINumero = Value
        End Set
    End Property
    Public Property CAEPFNumero() As String
        Get
            CAEPFNumero = mfilCAEPFNumero
        End Get
        Set(ByVal Value As String)
            mfilCAEPFNumero = Value
        End Set
    End Property
    Public Property CPFNumero() As String
        Get
            CPFNumero = mfilCPFNumero
        End Get
        Set(ByVal Value As String)
            mfilCPFNumero = Value
        End Set
    End Property
    Public Property InscrEstadual() As String
        Get
            InscrEstadual = mfilInscrEstadual
        End Get
        Set(ByVal Value As String)
            mfilInscrEstadual = Value
        End Set
    End Property
    Public Property InscrMunicipal() As String
        Get
            InscrMunicipal = mfilInscrMunicipal
        End Get
        Set(ByVal Value As String)
            mfilInscrMunicipal = Value
        End Set
    End Property
    Public Property EndRua() As String
        Get
            EndRua = mfilEndRua
        End Get
        Set(ByVal Value As String)
            mfilEndRua = Value
        End Set
    End Property
    Public Property EndNumero() As String
        Get
            EndNumero = mfilEndNumero
        End Get
        Set(ByVal Value As String)
            mfilEndNumero = Value
        End Set
    End Property
    Public Property EndComplem() As String
        Get
            EndComplem = mfilEndComplem
        End Get
        Set(ByVal Value As String)
            mfilEndComplem = Value
        End Set
    End Property
    Public Property EndBairro() As String
        Get
            EndBairro = mfilEndBairro
        End Get
        Set(ByVal Value As String)
            mfilEndBairro = Value
        End Set
    End Property
    Public Property EndCidade() As String
        Get
            EndCidade = mfilEndCidade
        End Get
        Set(ByVal Value As String)
            mfilEndCidade = Value
        End Set
    End Property
    Public Property EndEstado() As String
        Get
            EndEstado = mfilEndEstado
        End Get
        Set(ByVal Value As String)
            mfilEndEstado = Value
        End Set
    End Property
    Public Property EndCEP() As String
        Get
            EndCEP = mfilEndCEP
        End Get
        Set(ByVal Value As String)
            mfilEndCEP = Value
        End Set
    End Property
    Public Property Telefone() As String
        Get
            Telefone = mfilTelefone
        End Get
        Set(ByVal Value As String)
            mfilTelefone = Value
        End Set
    End Property

    Public Property TipoLogradouro() As String
        Get
            TipoLogradouro = mfilTipoLogradouro
        End Get
        Set(ByVal Value As String)
            mfilTipoLogradouro = Value
        End Set
    End Property
    Public Property CodTipoLogradouro() As String
        Get
            CodTipoLogradouro = mfilCodTipoLogradouro
        End Get
        Set(ByVal Value As String)
            mfilCodTipoLogradouro = Value
        End Set
    End Property
    Public Property Ramal() As String
        Get
            Ramal = mfilRamal
        End Get
        Set(ByVal Value As String)
            mfilRamal = Value
        End Set
    End Property
    Public Property Fax() As String
        Get
            Fax = mfilFax
        End Get
        Set(ByVal Value As String)
            mfilFax = Value
        End Set
    End Property
    Public Property CodMunIBGE() As String
        Get
            CodMunIBGE = mfilCodMunIBGE
        End Get
        Set(ByVal Value As String)
            mfilCodMunIBGE = Value
        End Set
    End Property
    Public Property Reserva() As String
        Get
            Reserva = mfilReserva
        End Get
        Set(ByVal Value As String)
            mfilReserva = Value
        End Set
    End Property
    Public Property Habilitado() As Short
        Get
            Habilitado = mfilHabilitado
        End Get
        Set(ByVal Value As Short)
            mfilHabilitado = Value
        End Set
    End Property
    Public Property Regional() As String
        Get
            Regional = mfilRegional
        End Get
        Set(ByVal Value As String)
            mfilRegional = Value
        End Set
    End Property
    ''' <summary>
    ''' Assignment stores a reference to the caller's own connection object, so closing or reopening
    ''' it elsewhere affects every later call on this class.
    ''' </summary>
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = New ADODB.Connection
            mvarCn = Value
        End Set
    End Property
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mvarBDClasse = Value
        End Set
    End Property
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property
    ''' <summary>
    ''' Deletes the branch identified by CodEmpresa and NroFilial. Unlike the other methods, it
    ''' builds plain SQL itself instead of using oSQL markers, and doubles apostrophes so the
    ''' literal stays closed: O'X becomes 'O''X'. It does not test mvarCn for Nothing, so a missing
    ''' connection raises and ends at Trata_Erro with Retorno 2. A key that matches no row still
    ''' leaves Retorno at 0.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo Trata_Erro
        Dim mSql As String

        mSql = "DELETE FROM FILIAL"
        mSql = mSql & " WHERE "
        mSql = mSql & " filCodEmpresa ='" & Replace(mfilCodEmpresa, "'", "''") & "'"
        mSql = mSql & " AND filNroFilial =" & CStr(mfilNroFilial)
        mvarCn.Execute(mSql)

        mvarRetorno = 0

        Exit Sub

Trata_Erro:
        ' Shows the runtime error through oErr and marks the call as failed.
        Call oErr.CR_ExibeErros((Err.Number), (Err.Description), 16, "Método: Exclui", 0)
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Queries FILIAL for the company in CodEmpresa and loads the first matching row into the
    ''' fields. With TotalSet True, the remaining rows are read afterwards through LeProximo. A
    ''' missing connection is reported with code 1002 before any query runs, and in that case the
    ''' previous result set is kept.
    ''' </summary>
    Public Sub MontaSet()
        On Error GoTo Erro_Rotina
        Dim mSQL As String

        mSQL = ""

        If mvarCn Is Nothing Then
            Call oErr.CR_ExibeErros((1002), "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        ' Dropping the previous result first means that if translation fails below, a later
        ' LeProximo returns 1 instead of walking old rows.
        mvarDset = Nothing
        mSQL = "SELECT F.* FROM FILIAL F "
        mSQL = mSQL & " WHERE F.filCodEmpresa = $[" & mfilCodEmpresa & "]"
        ' There are three cases. TotalSet False adds the branch filter: company X and NroFilial 3
        ' give WHERE F.filCodEmpresa = $[X] AND F.filNroFilial = %3. TotalSet True with Habilitado
        ' 9 keeps only rows whose filHabilitado is 0 or null, ordered by branch number. TotalSet
        ' True with any other Habilitado returns every branch of the company with no ORDER BY, so
        ' the row order is left to the database.
        If mvarTotalSet = False Then
            mSQL = mSQL & " AND F.filNroFilial = %" & CStr(mfilNroFilial)
        Else
            ' sMoveDados overwrites mfilHabilitado with the loaded row's value, so a caller
            ' repeating this listing must set Habilitado back to 9 first.
            If mfilHabilitado = 9 Then
                mSQL = mSQL & " AND (F.filHabilitado =%0 or F.filHabilitado is null)"
                mSQL = mSQL & " ORDER BY F.filNroFilial ASC"
            End If
        End If

        With oSQL
            ' CR_Traduz converts the marker syntax into the statement found in CR_SQLGerado. If it
            ' returns False, the message and generated text are shown with code 1019 and nothing
            ' is executed.
            If .CR_Traduz(mSQL, False) = True Then
                ' Kept in mvarDset so LeProximo can continue from the first row.
                mvarDset = mvarCn.Execute(.CR_SQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros((1019), .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mvarRetorno = 2
                Exit Sub
            End If
        End With

        ' An empty result sets Retorno to 1 and leaves the fields holding whatever they had
        ' before. Otherwise sMoveDados copies the first row and sets Retorno to 0 or 2.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If

        Exit Sub

Erro_Rotina:
        Call oErr.CR_ExibeErros((Err.Number), (Err.Description), 16, "Método: MontaSet", 0)
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Writes the current field values to the row keyed by CodEmpresa and NroFilial, where pModo 1
    ''' means insert and any other value means update. The key is looked up first so the mode can be
    ''' checked against what exists. pModo 1 with no row inserts, and pModo 1 with an existing row
    ''' reports code 15. Any other pModo with an existing row updates, and with no row reports code
    ''' 45. Rejections and errors set Retorno to 2; success sets 0.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo Trata_Erro
        Dim Mode As Short
        Dim RS As ADODB.Recordset
        Dim mSQL As String

        mSQL = "SELECT * FROM FILIAL F"
        mSQL = mSQL & " WHERE F.filCodEmpresa =$[" & mfilCodEmpresa
        mSQL = mSQL & "] AND F.filNroFilial = %" & CStr(mfilNroFilial)
        With oSQL
            If .CR_Traduz(mSQL, False) = True Then
                RS = mvarCn.Execute(.CR_SQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros((1019), .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mvarRetorno = 2
                Exit Sub
            End If
        End With
        ' For example, pModo 2 on an existing branch 5 falls to Mode 0, and the UPDATE branch
        ' below runs for branch 5.
        If RS.EOF Then
            If pModo = 1 Then
                Mode = 1
            Else
                Call oErr.CR_ExibeErros((45), "", 16, "Método: Salva", 1)
                mvarRetorno = 2
                ' Leaves through Libera so the lookup recordset still gets closed.
                GoTo Libera
            End If
        Else
            If pModo = 1 Then
                Call oErr.CR_ExibeErros((15), "", 16, "Método: Salva", 1)
                mvarRetorno = 2
                GoTo Libera
            Else
                Mode = 0
            End If
        End If
        ' The lookup recordset is closed before the write. Libera checks its state, so it is not
        ' closed a second time on the success path.
        RS.Close()
        ' The column list and the VALUES list must stay in the same order. Each string is wrapped
        ' in $[...] and each Short is prefixed with % for CR_Traduz.
        If Mode = 1 Then
            mSQL = "INSERT INTO FILIAL("
            mSQL = mSQL & " filCodEmpresa,"
            mSQL = mSQL & " filNroFilial,"
            mSQL = mSQL & " filNomeFilial,"
            mSQL = mSQL & " filCGCCompleto,"
            mSQL = mSQL & " filCEINumero,"
            mSQL = mSQL & " filCPFNumero,"
            mSQL = mSQL & " filInscrEstadual,"
            mSQL = mSQL & " filInscrMunicipal,"
            mSQL = mSQL & " filEndRua,"
            mSQL = mSQL & " filEndNumero,"
            mSQL = mSQL & " filEndComplem,"
            mSQL = mSQL & " filEndBairro,"
            mSQL = mSQL & " filEndCidade,"
            mSQL = mSQL & " filEndEstado,"
            mSQL = mSQL & " filEndCEP,"
            mSQL = mSQL & " filTelefone,"
            mSQL = mSQL & " filRamal,"
            mSQL = mSQL & " filFax,"
            mSQL = mSQL & " filCodMunIBGE,"
            mSQL = mSQL & " filReserva,filRegional, filHabilitado, filCodTipoLogradouro,filTipoLogradouro, filCAEPFNumero)"
            mSQL = mSQL & " VALUES ("
            mSQL = mSQL & "$[" & mfilCodEmpresa
            mSQL = mSQL & "],%" & CStr(mfilNroFilial)
            mSQL = mSQL & ",$[" & mfilNomeFilial
            mSQL = mSQL & "],$[" & mfilCGCCompleto
            mSQL = mSQL & "],$[" & mfilCEINumero
            mSQL = mSQL & "],$[" & mfilCPFNumero
            mSQL = mSQL & "],$[" & mfilInscrEstadual
            mSQL = mSQL & "],$[" & mfilInscrMunicipal
            mSQL = mSQL & "],$[" & mfilEndRua
            mSQL = mSQL & "],$[" & mfilEndNumero
            mSQL = mSQL & "],$[" & mfilEndComplem
            mSQL = mSQL & "],$[" & mfilEndBairro
            mSQL = mSQL & "],$[" & mfilEndCidade
            mSQL = mSQL & "],$[" & mfilEndEstado
            mSQL = mSQL & "],$[" & mfilEndCEP
            mSQL = mSQL & "],$[" & mfilTelefone
            mSQL = mSQL & "],$[" & mfilRamal
            mSQL = mSQL & "],$[" & mfilFax
            mSQL = mSQL & "],$[" & mfilCodMunIBGE
            mSQL = mSQL & "],$[" & mfilReserva
            mSQL = mSQL & "],$[" & mfilRegional
            mSQL = mSQL & "],%" & CStr(mfilHabilitado)
            mSQL = mSQL & ",$[" & mfilCodTipoLogradouro
            mSQL = mSQL & "],$[" & mfilTipoLogradouro
            mSQL = mSQL & "],$[" & mfilCAEPFNumero & "])"
        Else
            ' The key columns are not in the SET list and only select the row in the WHERE clause,
            ' so Salva cannot change a branch's company code or number.
            mSQL = "UPDATE FILIAL  SET "
            mSQL = mSQL & "filNomeFilial =$[" & mfilNomeFilial
            mSQL = mSQL & "],filCGCCompleto =$[" & mfilCGCCompleto
            mSQL = mSQL & "],filCEINumero =$[" & mfilCEINumero
            mSQL = mSQL & "],filCPFNumero =$[" & mfilCPFNumero
            mSQL = mSQL & "],filInscrEstadual =$[" & mfilInscrEstadual
            mSQL = mSQL & "],filInscrMunicipal =$[" & mfilInscrMunicipal
            mSQL = mSQL & "],filEndRua =$[" & mfilEndRua
            mSQL = mSQL & "],filEndNumero = $[" & mfilEndNumero
            mSQL = mSQL & "],filEndComplem =$[" & mfilEndComplem
            mSQL = mSQL & "],filEndBairro =$[" & mfilEndBairro
            mSQL = mSQL & "],filEndCidade =$[" & mfilEndCidade
            mSQL = mSQL & "],filEndEstado =$[" & mfilEndEstado
            mSQL = mSQL & "],filEndCEP =$[" & mfilEndCEP
            mSQL = mSQL & "],filTelefone =$[" & mfilTelefone
            mSQL = mSQL & "],filRamal =$[" & mfilRamal
            mSQL = mSQL & "],filFax =$[" & mfilFax
            mSQL = mSQL & "],filCodMunIBGE =$[" & mfilCodMunIBGE
            mSQL = mSQL & "],filReserva =$[" & mfilReserva
            mSQL = mSQL & "],filRegional =$[" & mfilRegional
            mSQL = mSQL & "],filHabilitado =%" & CStr(mfilHabilitado)
            mSQL = mSQL & ",filCodTipoLogradouro =$[" & mfilCodTipoLogradouro
            mSQL = mSQL & "],filTipoLogradouro =$[" & mfilTipoLogradouro
            mSQL = mSQL & "],filCAEPFNumero =$[" & mfilCAEPFNumero & "]"
            mSQL = mSQL & " WHERE filCodEmpresa =$[" & mfilCodEmpresa
            mSQL = mSQL & "] AND filNroFilial = %" & CStr(mfilNroFilial)
        End If
        With oSQL
            If .CR_Traduz(mSQL, False) = True Then
                ' Runs the write with no recordset kept. A database error here jumps to
                ' Trata_Erro, which reports it and still runs Libera.
                mvarCn.Execute(.CR_SQLGerado, )
            Else
                Call oErr.CR_ExibeErros((1019), .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mvarRetorno = 2
                Exit Sub
            End If
        End With
        mvarRetorno = 0

' Shared exit for success, rejected modes and runtime errors. It closes RS if it is still open,
' and the Nothing check covers a failure before the lookup returned a recordset.
Libera:
        If Not RS Is Nothing Then
            If RS.State <> ADODB.ObjectStateEnum.adStateClosed Then RS.Close()
        End If
        RS = Nothing

        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros((Err.Number), (Err.Description), 16, "Método: Salva", 0)
        mvarRetorno = 2
        ' Resume Libera clears the error state and continues into the cleanup, so Retorno stays 2
        ' and RS is released.
        Resume Libera
    End Sub
    ''' <summary>
    ''' Copies the current row of mvarDset into the fields, turning database nulls into an empty
    ''' string or 0. Only filNomeFilial and filEndRua are trimmed; other strings keep any padding
    ''' the column returns. A missing column or a value that does not fit Short raises and sets
    ''' Retorno to 2. In that case the fields assigned before the failure hold the new row and the
    ''' rest keep their earlier values.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Erro_Rotina
        If IsDBNull(mvarDset.Fields("FilCodEmpresa").Value) Then _
           mfilCodEmpresa = "" Else _
           mfilCodEmpresa = CStr(mvarDset.Fields("FilCodEmpresa").Value)

        If IsDBNull(mvarDset.Fields("FilNroFilial").Value) Then _
           mfilNroFilial = 0 Else _
           mfilNroFilial = CShort(mvarDset.Fields("FilNroFilial").Value)

        If IsDBNull(mvarDset.Fields("filNomeFilial").Value) Then _
           mfilNomeFilial = "" Else _
           mfilNomeFilial = Trim(CStr(mvarDset.Fields("filNomeFilial").Value))

        If IsDBNull(mvarDset.Fields("filCGCCompleto").Value) Then _
           mfilCGCCompleto = "" Else _
           mfilCGCCompleto = CStr(mvarDset.Fields("filCGCCompleto").Value)

        If IsDBNull(mvarDset.Fields("filCEINumero").Value) Then _
           mfilCEINumero = "" Else _
           mfilCEINumero = CStr(mvarDset.Fields("filCEINumero").Value)

        If IsDBNull(mvarDset.Fields("filCPFNumero").Value) Then _
           mfilCPFNumero = "" Else _
           mfilCPFNumero = CStr(mvarDset.Fields("filCPFNumero").Value)

        If IsDBNull(mvarDset.Fields("filInscrEstadual").Value) Then _
           mfilInscrEstadual = "" Else _
           mfilInscrEstadual = CStr(mvarDset.Fields("filInscrEstadual").Value)

        If IsDBNull(mvarDset.Fields("filInscrMunicipal").Value) Then _
           mfilInscrMunicipal = "" Else _
           mfilInscrMunicipal = CStr(mvarDset.Fields("filInscrMunicipal").Value)

        If IsDBNull(mvarDset.Fields("filEndRua").Value) Then _
           mfilEndRua = "" Else _
           mfilEndRua = Trim(CStr(mvarDset.Fields("filEndRua").Value))

        If IsDBNull(mvarDset.Fields("filEndNumero").Value) Then _
           mfilEndNumero = "" Else _
           mfilEndNumero = CStr(mvarDset.Fields("filEndNumero").Value)

        If IsDBNull(mvarDset.Fields("filEndComplem").Value) Then _
           mfilEndComplem = "" Else _
           mfilEndComplem = CStr(mvarDset.Fields("filEndComplem").Value)

        If IsDBNull(mvarDset.Fields("filEndBairro").Value) Then _
           mfilEndBairro = "" Else _
           mfilEndBairro = CStr(mvarDset.Fields("filEndBairro").Value)

        If IsDBNull(mvarDset.Fields("filEndCidade").Value) Then _
           mfilEndCidade = "" Else _
           mfilEndCidade = CStr(mvarDset.Fields("filEndCidade").Value)

        If IsDBNull(mvarDset.Fields("filEndEstado").Value) Then _
           mfilEndEstado = "" Else _
           mfilEndEstado = CStr(mvarDset.Fields("filEndEstado").Value)

        If IsDBNull(mvarDset.Fields("filEndCEP").Value) Then _
           mfilEndCEP = "" Else _
           mfilEndCEP = CStr(mvarDset.Fields("filEndCEP").Value)

        If IsDBNull(mvarDset.Fields("filTelefone").Value) Then _
           mfilTelefone = "" Else _
           mfilTelefone = CStr(mvarDset.Fields("filTelefone").Value)

        If IsDBNull(mvarDset.Fields("filRamal").Value) Then _
           mfilRamal = "" Else _
           mfilRamal = CStr(mvarDset.Fields("filRamal").Value)

        If IsDBNull(mvarDset.Fields("filFax").Value) Then _
           mfilFax = "" Else _
           mfilFax = CStr(mvarDset.Fields("filFax").Value)

        If IsDBNull(mvarDset.Fields("filCodMunIBGE").Value) Then _
           mfilCodMunIBGE = "" Else _
           mfilCodMunIBGE = CStr(mvarDset.Fields("filCodMunIBGE").Value)

        If IsDBNull(mvarDset.Fields("filReserva").Value) Then _
           mfilReserva = "" Else _
           mfilReserva = CStr(mvarDset.Fields("filReserva").Value)

        If IsDBNull(mvarDset.Fields("filRegional").Value) Then _
           mfilRegional = "" Else _
           mfilRegional = CStr(mvarDset.Fields("filRegional").Value)

        If IsDBNull(mvarDset.Fields("filHabilitado").Value) Then _
           mfilHabilitado = 0 Else _
           mfilHabilitado = CShort(mvarDset.Fields("filHabilitado").Value)

        If IsDBNull(mvarDset.Fields("filCodTipoLogradouro").Value) Then _
           mfilCodTipoLogradouro = "" Else _
           mfilCodTipoLogradouro = CStr(mvarDset.Fields("filCodTipoLogradouro").Value)

        If IsDBNull(mvarDset.Fields("filTipoLogradouro").Value) Then _
           mfilTipoLogradouro = "" Else _
           mfilTipoLogradouro = CStr(mvarDset.Fields("filTipoLogradouro").Value)
        If IsDBNull(mvarDset.Fields("filCAEPFNumero").Value) Then _
          mfilCAEPFNumero = "" Else _
          mfilCAEPFNumero = CStr(mvarDset.Fields("filCAEPFNumero").Value)

        mvarRetorno = 0

        Exit Sub

Erro_Rotina:
        Call oErr.CR_ExibeErros((Err.Number), (Err.Description), 16, "Método: MoveDados", 0)
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Advances to the next row of the last MontaSet result and loads it, so callers loop while
    ''' Retorno is 0. With no result set, or at the end, Retorno is 1 and the fields still hold the
    ''' last row loaded. On Error Resume Next means a failing MoveNext does not raise, and execution
    ''' carries on to the EOF check.
    ''' </summary>
    Public Sub LeProximo()
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF = True Then
                mvarRetorno = 1
            Else
                Call sMoveDados()
            End If
        End If
    End Sub

#Region "Migração - 25/07/2018"
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Releases the recordset and connection references only. The connection object itself is not
    ''' closed here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        mvarDset = Nothing
        mvarCn = Nothing
    End Sub
#End Region


#Region "IDisposable Support"
    ''' <summary>
    ''' Starts every string field as an empty string so the properties return "" rather than Nothing
    ''' before a load. The Short fields start at 0 and TotalSet at False, so MontaSet defaults to
    ''' the single-branch query.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing
        mfilCodEmpresa = ""
        mfilNomeFilial = ""
        mfilCGCCompleto = ""
        mfilCEINumero = ""
        mfilCPFNumero = ""
        mfilInscrEstadual = ""
        mfilInscrMunicipal = ""
        mfilEndRua = ""
        mfilEndNumero = ""
        mfilEndComplem = ""
        mfilEndBairro = ""
        mfilEndCidade = ""
        mfilEndEstado = ""
        mfilEndCEP = ""
        mfilTelefone = ""
        mfilRamal = ""
        mfilFax = ""
        mfilCodMunIBGE = ""
        mfilReserva = ""
        mfilRegional = ""
        mfilCodTipoLogradouro = ""
        mfilTipoLogradouro = ""
        mfilCAEPFNumero = ""
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Releases the held references through Class_Terminate_VB6 and tells the garbage collector
    ''' that no finalization is needed.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


    ''' <summary>
    ''' Calls Class_Terminate_VB6 whatever the value of disposing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

#End Region

End Class
