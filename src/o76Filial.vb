' Reads, inserts, updates and deletes rows of the FILIAL table, keyed by company code and branch
' number, over an ADODB connection the caller supplies through BDConexao. The public properties
' hold one row's columns. MontaSet runs a query and copies the first matching row into the
' properties through sMoveDados, and LeProximo steps through the rest of that open recordset.
' Salva and Exclui write back or remove the row named by the current key properties. Results come
' back through Retorno rather than return values: 0 for success, 1 when no further row was found,
' and 2 after an error or a refused save.
Option Strict Off
Option Explicit On
Friend Class o76Filial
	Implements IDisposable
	''' <summary>
	''' Supplied by the caller through BDConexao, and used by the query and command paths of
	''' MontaSet, Salva and Exclui. Only MontaSet checks it for Nothing. Elsewhere a missing
	''' connection raises an error, which the handler turns into Retorno 2.
	''' </summary>
	Dim mvarCn As ADODB.Connection
	''' <summary>
	''' Holds the recordset that MontaSet leaves open so LeProximo can keep moving through it. The
	''' next MontaSet closes and replaces it.
	''' </summary>
	Dim mvarDset As ADODB.Recordset
	''' <summary>
	''' Outcome of the most recent call, read through Retorno. The methods set it to 0, 1 or 2.
	''' </summary>
	Dim mvarRetorno As Short
    Dim mvarBDClasse As Short
    ''' <summary>
    ''' When False, MontaSet selects only the branch named by NroFilial. When True, it selects
    ''' several branches of the company.
    ''' </summary>
    Dim mvarTotalSet As Boolean
    '-----------------------------------------------------------------------------------------------
    'Propriedades Encapsuladas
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
    ''' Also a filter input for MontaSet. With TotalSet True, the value 9 limits the result to rows
    ''' whose filHabilitado is 0 or null. Loading a row overwrites this field with that row's value,
    ''' so set it again before the next MontaSet.
    ''' </summary>
    Private mfilHabilitado As Short
    Private mfilRegional As String
    Private mfilCodTipoLogradouro As String
    Private mfilTipoLogradouro As String
    Private mfilCAEPFNumero As String

    ''' <summary>
    ''' CodEmpresa and NroFilial together form the row key. MontaSet, Salva and Exclui all filter on
    ''' this pair.
    ''' </summary>
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mfilCodEmpresa
        End Get
        Set(ByVal Value As String)
            mfilCodEmpresa = Value
        End Set
    End Property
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
	''' After the setter runs, mvarCn refers to the caller's connection object, and the getter hands
	''' that same object back.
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
	''' <summary>
	''' Read this after each call, since the methods report their result only here.
	''' </summary>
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
	''' Deletes the row keyed by CodEmpresa and NroFilial. Unlike MontaSet and Salva, it sends the
	''' statement to the connection as written, without CR_Traduz. That is why the company code is
	''' quoted here by doubling each single quote: O'Neil becomes 'O''Neil'. A key with no matching
	''' row deletes nothing and still ends with Retorno 0.
	''' </summary>
	Public Sub Exclui()
		On Error GoTo Err_Renamed
		Dim sSql As String
        sSql = "DELETE FROM FILIAL"
		sSql = sSql & " WHERE "
        sSql = sSql & " filCodEmpresa ='" & Replace(mfilCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND filNroFilial =" & mfilNroFilial
		mvarCn.Execute(sSql)
		mvarRetorno = 0
		Exit Sub
Err_Renamed: 
		' Whatever CR_ExibeErros returns is overwritten on the next line, so any failure ends with
		' Retorno 2. The handlers in MontaSet, Salva and sMoveDados follow the same pattern.
		mvarRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mvarRetorno = 2
	End Sub
    '------------------------------------------------------------------------------------------------------
    Public Sub MontaSet()
        ' Runs the select for the current key settings and leaves the recordset open in mvarDset.
        ' If a row comes back, it is copied into the properties. Call it again after changing
        ' CodEmpresa, NroFilial, TotalSet or Habilitado.
        On Error GoTo Err_Renamed
        Dim sSql As String
        sSql = ""

        ' Without a connection, error 1002 is reported and Retorno is set to 2 before any earlier
        ' recordset is touched.
        If mvarCn Is Nothing Then
            mvarRetorno = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        ' Closes a recordset left open by an earlier MontaSet before the reference is dropped and
        ' a new one is opened.
        If Not mvarDset Is Nothing AndAlso mvarDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mvarDset.Close()
        mvarDset = Nothing

        sSql = "SELECT F.* FROM FILIAL F "
        ' Text values are wrapped in $[ ] and numeric values are prefixed with %. The marked-up
        ' text goes to CR_Traduz below, and only its CR_SQLGerado result is executed.
        sSql = sSql & " WHERE F.filCodEmpresa = $[" & mfilCodEmpresa & "]"
        ' Three cases. With TotalSet False, company 01 and NroFilial 3 add AND F.filNroFilial =
        ' %3, selecting one branch. With TotalSet True and Habilitado 9, the query returns the
        ' company's branches whose filHabilitado is 0 or null, in branch-number order. With
        ' TotalSet True and any other Habilitado, it returns every branch of the company, with no
        ' filHabilitado filter and no ORDER BY.
        If Not mvarTotalSet Then
            sSql = sSql & " AND F.filNroFilial = %" & mfilNroFilial
        ElseIf mfilHabilitado = 9 Then
            sSql = sSql & " AND (F.filHabilitado =%0 or F.filHabilitado is null)"
            sSql = sSql & " ORDER BY F.filNroFilial ASC"
        End If

        With oSQL
            If .CR_Traduz(sSql, False) Then
                mvarDset = mvarCn.Execute(.CR_SQLGerado, , 0)
            Else
                ' When translation fails, the message and the generated text are shown together,
                ' nothing is executed, and mvarDset stays Nothing.
                mvarRetorno = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mvarRetorno = 2
                Exit Sub
            End If
        End With

        ' An empty result gives Retorno 1 and leaves the properties holding their previous values.
        ' Otherwise the first row is loaded, and sMoveDados sets Retorno.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If
        Exit Sub
Err_Renamed:
        mvarRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mvarRetorno = 2
    End Sub
	
	''' <summary>
	''' Writes the properties to FILIAL. pModo 1 requests an insert, and any other value requests an
	''' update. A lookup on CodEmpresa and NroFilial runs first to check that the request fits what
	''' the table already holds.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo Err_Renamed
		Dim sSql As String
		Dim modo As Short
		Dim rSet As ADODB.Recordset
        sSql = "SELECT * FROM FILIAL F"
		sSql = sSql & " WHERE F.filCodEmpresa =$[" & mfilCodEmpresa
        ' The lookup uses the same marked-up key filter as the single-branch query in MontaSet.
        sSql = sSql & "] AND F.filNroFilial = %" & mfilNroFilial
		With oSQL
			If .CR_Traduz(sSql, False) Then
				rSet = mvarCn.Execute(.CR_SQLGerado, , 0)
			Else
				mvarRetorno = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mvarRetorno = 2
				Exit Sub
			End If
		End With
		' With no row and pModo 1, the row is inserted. With no row and any other pModo, error 45
		' is reported. With an existing row and pModo 1, error 15 is reported. With an existing
		' row and any other pModo, the row is updated. Both refusals set Retorno 2, write nothing,
		' and go to Sai.
		If rSet.EOF Then
			If pModo = 1 Then
				modo = 1
			Else
				mvarRetorno = oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
				mvarRetorno = 2
				GoTo Sai
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
				mvarRetorno = 2
				GoTo Sai
			Else
				modo = 0
			End If
		End If
		
		' The column list and the value list must stay in the same order. A new column belongs at
		' matching positions in both lists, in the UPDATE branch and in sMoveDados.
		If modo = 1 Then
            sSql = "INSERT INTO FILIAL("
            sSql = sSql & " filCodEmpresa,"
            sSql = sSql & " filNroFilial,"
            sSql = sSql & " filNomeFilial,"
            sSql = sSql & " filCGCCompleto,"
            sSql = sSql & " filCEINumero,"
            sSql = sSql & " filCPFNumero,"
            sSql = sSql & " filInscrEstadual,"
            sSql = sSql & " filInscrMunicipal,"
            sSql = sSql & " filEndRua,"
            sSql = sSql & " filEndNumero,"
            sSql = sSql & " filEndComplem,"
            sSql = sSql & " filEndBairro,"
            sSql = sSql & " filEndCidade,"
            sSql = sSql & " filEndEstado,"
            sSql = sSql & " filEndCEP,"
            sSql = sSql & " filTelefone,"
            sSql = sSql & " filRamal,"
            sSql = sSql & " filFax,"
            sSql = sSql & " filCodMunIBGE,"
            sSql = sSql & " filReserva,filRegional, filHabilitado, filCodTipoLogradouro,filTipoLogradouro, filCAEPFNumero)"
            sSql = sSql & " VALUES ("
            sSql = sSql & "$[" & mfilCodEmpresa
            sSql = sSql & "],%" & mfilNroFilial
            sSql = sSql & ",$[" & mfilNomeFilial
            sSql = sSql & "],$[" & mfilCGCCompleto
            sSql = sSql & "],$[" & mfilCEINumero
            sSql = sSql & "],$[" & mfilCPFNumero
            sSql = sSql & "],$[" & mfilInscrEstadual
            sSql = sSql & "],$[" & mfilInscrMunicipal
            sSql = sSql & "],$[" & mfilEndRua
            sSql = sSql & "],$[" & mfilEndNumero
            sSql = sSql & "],$[" & mfilEndComplem
            sSql = sSql & "],$[" & mfilEndBairro
            sSql = sSql & "],$[" & mfilEndCidade
            sSql = sSql & "],$[" & mfilEndEstado
            sSql = sSql & "],$[" & mfilEndCEP
            sSql = sSql & "],$[" & mfilTelefone
            sSql = sSql & "],$[" & mfilRamal
            sSql = sSql & "],$[" & mfilFax
            sSql = sSql & "],$[" & mfilCodMunIBGE
            sSql = sSql & "],$[" & mfilReserva
            sSql = sSql & "],$[" & mfilRegional
            ' Habilitado takes the % numeric marker, and NroFilial above does too. Every other
            ' value takes the $[ ] text marker.
            sSql = sSql & "],%" & mfilHabilitado
            sSql = sSql & ",$[" & mfilCodTipoLogradouro
            sSql = sSql & "],$[" & mfilTipoLogradouro
            sSql = sSql & "],$[" & mfilCAEPFNumero & "])"
        Else
            ' The key columns appear only in the WHERE clause, so an update cannot change a
            ' branch's company code or number. Moving a row to another key takes a delete followed
            ' by an insert.
            sSql = "UPDATE FILIAL  SET "
            sSql = sSql & "filNomeFilial =$[" & mfilNomeFilial
            sSql = sSql & "],filCGCCompleto =$[" & mfilCGCCompleto
            sSql = sSql & "],filCEINumero =$[" & mfilCEINumero
            sSql = sSql & "],filCPFNumero =$[" & mfilCPFNumero
            sSql = sSql & "],filInscrEstadual =$[" & mfilInscrEstadual
            sSql = sSql & "],filInscrMunicipal =$[" & mfilInscrMunicipal
            sSql = sSql & "],filEndRua =$[" & mfilEndRua
            sSql = sSql & "],filEndNumero = $[" & mfilEndNumero
            sSql = sSql & "],filEndComplem =$[" & mfilEndComplem
            sSql = sSql & "],filEndBairro =$[" & mfilEndBairro
            sSql = sSql & "],filEndCidade =$[" & mfilEndCidade
            sSql = sSql & "],filEndEstado =$[" & mfilEndEstado
            sSql = sSql & "],filEndCEP =$[" & mfilEndCEP
            sSql = sSql & "],filTelefone =$[" & mfilTelefone
            sSql = sSql & "],filRamal =$[" & mfilRamal
            sSql = sSql & "],filFax =$[" & mfilFax
            sSql = sSql & "],filCodMunIBGE =$[" & mfilCodMunIBGE
            sSql = sSql & "],filReserva =$[" & mfilReserva
            sSql = sSql & "],filRegional =$[" & mfilRegional
            sSql = sSql & "],filHabilitado =%" & mfilHabilitado
            sSql = sSql & ",filCodTipoLogradouro =$[" & mfilCodTipoLogradouro
            sSql = sSql & "],filTipoLogradouro =$[" & mfilTipoLogradouro
            sSql = sSql & "],filCAEPFNumero =$[" & mfilCAEPFNumero & "]"
            sSql = sSql & " WHERE filCodEmpresa =$[" & mfilCodEmpresa
            sSql = sSql & "] AND filNroFilial = %" & mfilNroFilial
        End If

        With oSQL
            If .CR_Traduz(sSql, False) Then
                mvarCn.Execute(.CR_SQLGerado)
            Else
                mvarRetorno = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mvarRetorno = 2
                GoTo Sai
            End If
        End With

		' Reached only after the write succeeded. The refusal and error paths reach Sai with
		' Retorno already set to 2.
		mvarRetorno = 0
Sai: 
		'UPGRADE_NOTE: Object rSet may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		If Not rSet Is Nothing AndAlso rSet.State <> ADODB.ObjectStateEnum.adStateClosed Then rSet.Close()
		' The success, refusal and error paths all pass through Sai. The lookup recordset is
		' therefore closed and released on each of them.
		rSet = Nothing
		Exit Sub
Err_Renamed: 
		mvarRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		mvarRetorno = 2
		' Resume Sai clears the error state and continues at the cleanup, so a failed insert or
		' update still closes rSet.
		Resume Sai
	End Sub
	
	''' <summary>
	''' Copies the current row of mvarDset into the fields, turning each null into an empty string
	''' for text or 0 for numbers. Only filNomeFilial and filEndRua are trimmed; the other values
	''' are kept as stored, padding included. It expects a current row, which MontaSet and LeProximo
	''' ensure by checking EOF before calling it.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo Err_Renamed
        If IsDBNull(mvarDset.Fields("FilCodEmpresa").Value) Then
            mfilCodEmpresa = ""
        Else
            mfilCodEmpresa = mvarDset.Fields("FilCodEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("FilNroFilial").Value) Then
            mfilNroFilial = 0
        Else
            ' A value that does not fit in Short raises an error that the handler below turns into
            ' Retorno 2. In that case CodEmpresa already holds the new row's value, while this and
            ' the later fields keep their old ones.
            mfilNroFilial = mvarDset.Fields("FilNroFilial").Value
        End If
        If IsDBNull(mvarDset.Fields("filNomeFilial").Value) Then
            mfilNomeFilial = ""
        Else
            mfilNomeFilial = Trim(mvarDset.Fields("filNomeFilial").Value)
        End If
        If IsDBNull(mvarDset.Fields("filCGCCompleto").Value) Then
            mfilCGCCompleto = ""
        Else
            mfilCGCCompleto = mvarDset.Fields("filCGCCompleto").Value
        End If
        If IsDBNull(mvarDset.Fields("filCEINumero").Value) Then
            mfilCEINumero = ""
        Else
            mfilCEINumero = mvarDset.Fields("filCEINumero").Value
        End If
        If IsDBNull(mvarDset.Fields("filCPFNumero").Value) Then
            mfilCPFNumero = ""
        Else
            mfilCPFNumero = mvarDset.Fields("filCPFNumero").Value
        End If
        If IsDBNull(mvarDset.Fields("filInscrEstadual").Value) Then
            mfilInscrEstadual = ""
        Else
            mfilInscrEstadual = mvarDset.Fields("filInscrEstadual").Value
        End If
        If IsDBNull(mvarDset.Fields("filInscrMunicipal").Value) Then
            mfilInscrMunicipal = ""
        Else
            mfilInscrMunicipal = mvarDset.Fields("filInscrMunicipal").Value
        End If
        If IsDBNull(mvarDset.Fields("filEndRua").Value) Then
            mfilEndRua = ""
        Else
            mfilEndRua = Trim(mvarDset.Fields("filEndRua").Value)
        End If
        If IsDBNull(mvarDset.Fields("filEndNumero").Value) Then
            mfilEndNumero = ""
        Else
            mfilEndNumero = mvarDset.Fields("filEndNumero").Value
        End If
        If IsDBNull(mvarDset.Fields("filEndComplem").Value) Then
            mfilEndComplem = ""
        Else
            mfilEndComplem = mvarDset.Fields("filEndComplem").Value
        End If
        If IsDBNull(mvarDset.Fields("filEndBairro").Value) Then
            mfilEndBairro = ""
        Else
            mfilEndBairro = mvarDset.Fields("filEndBairro").Value
        End If
        If IsDBNull(mvarDset.Fields("filEndCidade").Value) Then
            mfilEndCidade = ""
        Else
            mfilEndCidade = mvarDset.Fields("filEndCidade").Value
        End If
        If IsDBNull(mvarDset.Fields("filEndEstado").Value) Then
            mfilEndEstado = ""
        Else
            mfilEndEstado = mvarDset.Fields("filEndEstado").Value
        End If
        If IsDBNull(mvarDset.Fields("filEndCEP").Value) Then
            mfilEndCEP = ""
        Else
            mfilEndCEP = mvarDset.Fields("filEndCEP").Value
        End If
        If IsDBNull(mvarDset.Fields("filTelefone").Value) Then
            mfilTelefone = ""
        Else
            mfilTelefone = mvarDset.Fields("filTelefone").Value
        End If
        If IsDBNull(mvarDset.Fields("filRamal").Value) Then
            mfilRamal = ""
        Else
            mfilRamal = mvarDset.Fields("filRamal").Value
        End If
        If IsDBNull(mvarDset.Fields("filFax").Value) Then
            mfilFax = ""
        Else
            mfilFax = mvarDset.Fields("filFax").Value
        End If
        If IsDBNull(mvarDset.Fields("filCodMunIBGE").Value) Then
            mfilCodMunIBGE = ""
        Else
            mfilCodMunIBGE = mvarDset.Fields("filCodMunIBGE").Value
        End If
        If IsDBNull(mvarDset.Fields("filReserva").Value) Then
            mfilReserva = ""
        Else
            mfilReserva = mvarDset.Fields("filReserva").Value
        End If
        If IsDBNull(mvarDset.Fields("filRegional").Value) Then
            mfilRegional = ""
        Else
            mfilRegional = mvarDset.Fields("filRegional").Value
        End If
        If IsDBNull(mvarDset.Fields("filHabilitado").Value) Then
            mfilHabilitado = 0
        Else
            ' The overflow rule above applies here too. If it fails, the earlier fields already
            ' hold the new row's values, while this field and the three text fields after it keep
            ' their old ones.
            mfilHabilitado = mvarDset.Fields("filHabilitado").Value
        End If
        If IsDBNull(mvarDset.Fields("filCodTipoLogradouro").Value) Then
            mfilCodTipoLogradouro = ""
        Else
            mfilCodTipoLogradouro = mvarDset.Fields("filCodTipoLogradouro").Value
        End If
        If IsDBNull(mvarDset.Fields("filTipoLogradouro").Value) Then
            mfilTipoLogradouro = ""
        Else
            mfilTipoLogradouro = mvarDset.Fields("filTipoLogradouro").Value
        End If
        If IsDBNull(mvarDset.Fields("filCAEPFNumero").Value) Then
            mfilCAEPFNumero = ""
        Else
            mfilCAEPFNumero = mvarDset.Fields("filCAEPFNumero").Value
        End If

        ' MontaSet and LeProximo take this value as their own result when a row was loaded.
        mvarRetorno = 0
        Exit Sub
Err_Renamed:
        mvarRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mvarRetorno = 2
    End Sub
	''' <summary>
	''' Advances the recordset opened by MontaSet and loads the next row, setting Retorno 0 via
	''' sMoveDados. It sets Retorno 1 when there is no recordset or the end was reached. Errors here
	''' are skipped by Resume Next instead of being reported, so only the handler inside sMoveDados
	''' can set Retorno 2. A failed MoveNext may leave Retorno at its previous value.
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
		Else
            sMoveDados()
		End If
	End Sub
	Private Sub Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Drops this object's references to the recordset and the connection. Neither one is closed
	''' here.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
        mvarDset = Nothing
		'UPGRADE_NOTE: Object mvarCn may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mvarCn = Nothing
	End Sub
	
	''' <summary>
	''' Runs the same release as Class_Terminate_VB6 through Dispose(Boolean), then tells the
	''' runtime not to run a finalizer for this object.
	''' </summary>
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub

    'This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Both values of disposing lead to the same release.
        Class_Terminate_VB6()
    End Sub

    ''' <summary>
    ''' Starts every text field as an empty string, so the getters never return Nothing before a row
    ''' is loaded. NroFilial and Habilitado start at the Short default of 0. With Habilitado 0, a
    ''' MontaSet with TotalSet True returns every branch until Habilitado is set to 9.
    ''' </summary>
    Public Sub New()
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
End Class
