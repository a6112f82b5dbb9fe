' Reads and writes rows of table SAU_CAD_RISCO, each keyed by company code, risk group and risk
' code, through an ADO connection the caller supplies via BD. The caller fills the key properties
' and calls MontaSet, which loads either one row or every row of the company into the properties
' through sMoveDados; LeProximo then walks the rest of that set. Saving needs BuscaChave to run
' first, because Salva uses the existence flag it records to choose INSERT or UPDATE. Every public
' operation reports through Retorno: 0 success, 1 no row, 2 error or missing setup, and 15 or 45
' when the save mode does not match the key's existence. TipoBanco must be set before querying,
' since New leaves it at -1 and the query methods refuse that value.
Option Strict Off
Option Explicit On

Imports VBLibrary

Friend Class oSauCadRisco
	Implements IDisposable
	
	'---------------------------------------------------------------------------------------
	' Procedure : Clas SAU
	' DateTime  : 17/09/03 10:16
	' Purpose   : Cadastro Riscos
	'---------------------------------------------------------------------------------------
	
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' Set True only by a BuscaChave run that finished without error, and never reset afterwards;
    ''' Salva refuses to run while it is False.
    ''' </summary>
    Private mvarBuscaChave As Boolean   'local copy
    ''' <summary>
    ''' Held but never opened or closed here; the caller owns the connection's lifetime.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' The recordset built by MontaSet, kept open between calls so that LeProximo can advance it;
    ''' it is closed on the next MontaSet or on Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Outcome of the last MontaSet, LeProximo, Salva or Exclui: 0 success, 1 no row, 2 error or
    ''' missing setup, 15 and 45 for save-mode mismatches.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet lists every row of the company instead of the single keyed row; the BD
    ''' setter switches it on.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 (the value New gives it) means "not set", and MontaSet, BuscaChave and fBuscaRscFisico
    ''' stop on that value.
    ''' </summary>
    Private mvarTipoBanco As Short

    ''' <summary>
    ''' Key part one; text, so it is quoted with doubled apostrophes wherever it enters SQL.
    ''' </summary>
    Private msrsCodEmpresa As String
    Private msrsCodGrupoRisco As Short
    Private msrsCodRisco As Short
    Private msrsDenominacao As String
    Private msrsTipoAgente As Short
    Private msrsDescricao As String
    Private msrsIdRuido As Short
    Private msrsIdCalor As Short


    Public Property CodEmpresa() As String
        Get
            CodEmpresa = msrsCodEmpresa
        End Get
        Set(ByVal Value As String)
            msrsCodEmpresa = Value
        End Set
    End Property


    Public Property CodGrupoRisco() As Short
        Get
            CodGrupoRisco = msrsCodGrupoRisco
        End Get
        Set(ByVal Value As Short)
            msrsCodGrupoRisco = Value
        End Set
    End Property


    Public Property CodRisco() As Short
        Get
            CodRisco = msrsCodRisco
        End Get
        Set(ByVal Value As Short)
            msrsCodRisco = Value
        End Set
    End Property


    Public Property IdRuido() As Short
        Get
            IdRuido = msrsIdRuido
        End Get
        Set(ByVal Value As Short)
            msrsIdRuido = Value
        End Set
    End Property

    Public Property IdCalor() As Short
        Get
            IdCalor = msrsIdCalor
        End Get
        Set(ByVal Value As Short)
            msrsIdCalor = Value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = msrsDenominacao
        End Get
        Set(ByVal Value As String)
            msrsDenominacao = Value
        End Set
    End Property

    Public Property TipoAgente() As Short
        Get
            TipoAgente = msrsTipoAgente
        End Get
        Set(ByVal Value As Short)
            msrsTipoAgente = Value
        End Set
    End Property

    Public Property Descricao() As String
        Get
            Descricao = msrsDescricao
        End Get
        Set(ByVal Value As String)
            msrsDescricao = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting the connection also turns total mode on, so a caller wanting one keyed row must
    ''' write TotalSet = False after assigning BD, not before.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            ' nota: esta propriedade é SET-GET
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' nota: esta propriedade é SET-GET
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property


    Public ReadOnly Property Retorno() As Short
        Get
            ' nota: esta propriedade é READ-ONLY
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            ' nota: esta propriedade é WRITE-ONLY
            mvarTotalSet = Value
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            ' nota: esta propriedade é WRITE-ONLY
            mvarTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            ' nota: esta propriedade é WRITE-ONLY
            mvarOrdemSet = Value
        End Set
    End Property

    '---------------------------------------------------------------------------------------
    ' Procedure : MontaSet
    ' DateTime  : 17/09/03 10:16
    ' Purpose   : Seleciona registro
    '---------------------------------------------------------------------------------------
    Public Sub MontaSet()
        Dim sSql As String

        sSql = ""

        ' Both setup checks return 2 before any recordset is touched, so a previously loaded set
        ' stays open and positioned.
        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oSauCadRisco:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        ElseIf mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oSauCadRisco:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Err_Renamed

        ' Only one recordset is held at a time; the old one is closed before the new query
        ' replaces it.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        sSql = "SELECT * FROM SAU_CAD_RISCO"
        sSql = sSql & " WHERE "
        ' Apostrophes are doubled so the value stays inside the literal, e.g. a'b becomes a''b.
        sSql = sSql & " srsCodEmpresa ='" & Replace(msrsCodEmpresa, "'", "''") & "'"

        ' Example with total mode off, company 01, group 3, code 7: SELECT * FROM SAU_CAD_RISCO
        ' WHERE srsCodEmpresa ='01' AND srsCodGrupoRisco = 3 AND srsCodRisco = 7. With total mode
        ' on, the same company filter is followed by ORDER BY group and code, which is the order
        ' LeProximo walks.
        If Not mvarTotalSet Then
            sSql = sSql & " AND srsCodGrupoRisco = " & CStr(msrsCodGrupoRisco)
            sSql = sSql & " AND srsCodRisco = " & CStr(msrsCodRisco)
        Else
            sSql = sSql & " ORDER BY srsCodGrupoRisco, srsCodRisco ASC "
        End If

        mvarDset = mvarCn.Execute(sSql, , 0)

        'testa se existe algum registro
        If mvarDset.EOF Then
            ' An empty result leaves the properties as they were and the empty recordset open in
            ' the field; LeProximo on it also yields 1.
            mvarRetorno = 1
            Exit Sub
        End If

        ' se chegou até aqui é porquê foi tudo bem
        sMoveDados()
        Exit Sub

Err_Renamed:
        'erro
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : BuscaChave
    ' DateTime  : 17/09/03 10:16
    ' Purpose   : Procura pela chave para ver se jah existe algum registro
    '---------------------------------------------------------------------------------------
    Public Function BuscaChave() As Boolean
        Dim ObjTemp As ADODB.Recordset
        Dim sSql As String

        sSql = ""

        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oSauCadRisco:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Err_Renamed

        sSql = "SELECT * FROM SAU_CAD_RISCO"
        sSql = sSql & " WHERE "
        sSql = sSql & " srsCodEmpresa ='" & Replace(msrsCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND srsCodGrupoRisco = " & CStr(msrsCodGrupoRisco)
        sSql = sSql & " AND srsCodRisco = " & CStr(msrsCodRisco)

        ' A separate short-lived recordset is used so the set that MontaSet holds for LeProximo is
        ' not disturbed.
        ObjTemp = mvarCn.Execute(sSql, , 0)

        If ObjTemp.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        mvarBuscaChave = True

Sair:
        ' Reached both on success and through Resume Sair from the error handler, so the temporary
        ' recordset is closed on both paths.
        If Not ObjTemp Is Nothing Then ObjTemp.Close()
        ObjTemp = Nothing
        Exit Function

Err_Renamed:
        'erro
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume Sair
    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : fBuscaRscFisico
    ' DateTime  : 22/02/2005 14:01
    ' Purpose   : Busca última classificação de um colaborador em Risco Físico 1 - Ruído,
    '             2- Calor
    '---------------------------------------------------------------------------------------
    Public Function fBuscaRscFisico(ByVal pEmpExMed As String, ByVal pGrupoRisco As Object, ByVal pCodRisco As Object, ByVal pTpRisco As Short) As Short
        Dim ObjTemp As ADODB.Recordset
        Dim sSql As String

        sSql = ""

        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oClasse:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaRscFisico")
            Exit Function
        End If

        On Error GoTo Err_Renamed

        sSql = "SELECT * FROM SAU_CAD_RISCO"
        sSql = sSql & " WHERE "
        sSql = sSql & " srsCodEmpresa ='" & Replace(pEmpExMed, "'", "''") & "'"
        ' The group and code arrive as Object and are passed through CInt, so a value that cannot
        ' convert raises an error, which the handler turns into a 0 result.
        sSql = sSql & " AND srsCodGrupoRisco = " & CStr(CInt(pGrupoRisco))
        sSql = sSql & " AND srsCodRisco = " & CStr(CInt(pCodRisco))

        ObjTemp = mvarCn.Execute(sSql, , 0)

        If ObjTemp.EOF Then
            'Não tem risco fisico cadastrado
            fBuscaRscFisico = 0
        Else
            If pTpRisco = 1 Then
                If Not IsDBNull(ObjTemp.Fields("srsIdRuido").Value) Then
                    fBuscaRscFisico = ObjTemp.Fields("srsIdRuido").Value
                Else
                    fBuscaRscFisico = 0
                End If
            ElseIf pTpRisco = 2 Then
                If Not IsDBNull(ObjTemp.Fields("srsIdCalor").Value) Then
                    fBuscaRscFisico = ObjTemp.Fields("srsIdCalor").Value
                Else
                    fBuscaRscFisico = 0
                End If
            End If
        End If

Sair:
        If Not ObjTemp Is Nothing Then ObjTemp.Close()
        ObjTemp = Nothing
        Exit Function

Err_Renamed:
        'erro
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        fBuscaRscFisico = 0
        Resume Sair
    End Function
    '---------------------------------------------------------------------------------------
    ' Procedure : Salva
    ' DateTime  : 17/09/03 10:16
    ' Purpose   : Salva registro
    '---------------------------------------------------------------------------------------
    Public Sub Salva(ByVal pModo As Short)

        Dim sSql As String
        Dim sModo As Short

        sSql = ""

        ' Without a completed BuscaChave the existence of the row is unknown, so no statement is
        ' built and Retorno becomes 2.
        If Not mvarBuscaChave Then
            VB6Methods.MsgBox6("oSauCadRisco:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Err_Renamed

        'verifica se é inclusão ou alteração
        If mvarChaveExiste = False Then
            ' se não existe o registro obrigatoriamente o modo tem que ser inclusão
            ' caso contrário será gerado um erro...
            If pModo = 1 Then 'inclusão
                sModo = 1
            Else 'alteração
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            ' se já existe o registro obrigatoriamente o modo tem que ser alteração
            ' caso contrário será gerado um erro...
            If pModo = 1 Then 'inclusão
                mvarRetorno = 15
                Exit Sub
            Else 'alteração
                sModo = 0
            End If
        End If

        If sModo = 1 Then    'inclusão
            sSql = "INSERT INTO SAU_CAD_RISCO("
            sSql = sSql & "srsCodEmpresa,"
            sSql = sSql & "srsCodGrupoRisco,"
            sSql = sSql & "srsCodRisco,"
            sSql = sSql & "srsDenominacao,"
            sSql = sSql & "srsTipoAgente,"
            sSql = sSql & "srsDescricao,"
            sSql = sSql & "srsIdRuido,"
            sSql = sSql & "srsIdCalor)"
            sSql = sSql & " VALUES ("
            ' The key text is quoted with doubled apostrophes, while the two free-text columns go
            ' through CR_fCheckTexto before being placed between quotes.
            sSql = sSql & "'" & Replace(msrsCodEmpresa, "'", "''") & "',"
            sSql = sSql & CStr(msrsCodGrupoRisco) & ","
            sSql = sSql & CStr(msrsCodRisco) & ","
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(msrsDenominacao) & "',"
            sSql = sSql & CStr(msrsTipoAgente) & ","
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(msrsDescricao) & "',"
            sSql = sSql & CStr(msrsIdRuido) & ","
            sSql = sSql & CStr(msrsIdCalor) & ")"
        Else
            ' The key columns appear only in the WHERE clause, so an update can never move a row
            ' to a different key.
            sSql = "UPDATE SAU_CAD_RISCO SET "
            sSql = sSql & "srsDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(msrsDenominacao) & "',"
            sSql = sSql & "srsTipoAgente = " & CStr(msrsTipoAgente) & ","
            sSql = sSql & "srsDescricao ='" & CR77Lib.oLib.CR_fCheckTexto(msrsDescricao) & "',"
            sSql = sSql & "srsIdRuido = " & CStr(msrsIdRuido) & ","
            sSql = sSql & "srsIdCalor = " & CStr(msrsIdCalor)
            sSql = sSql & " WHERE "
            sSql = sSql & " srsCodEmpresa ='" & Replace(msrsCodEmpresa, "'", "''") & "'"
            sSql = sSql & " AND srsCodGrupoRisco = " & CStr(msrsCodGrupoRisco)
            sSql = sSql & " AND srsCodRisco = " & CStr(msrsCodRisco)
        End If

        ' Retorno becomes 0 only after Execute returns; any failure goes to the handler, which
        ' sets 2.
        mvarCn.Execute(sSql, , -1)
        mvarRetorno = 0
Sair:
        Exit Sub

Err_Renamed:
        'erro
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Sair
    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : sMoveDados
    ' DateTime  : 17/09/03 10:16
    ' Purpose   : Mover dados para variáveis públicas
    '---------------------------------------------------------------------------------------
    Private Sub sMoveDados()

        On Error GoTo Err_Renamed

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        ' codigo
        If IsDBNull(mvarDset.Fields("srsCodEmpresa").Value) Then
            msrsCodEmpresa = ""
        Else
            msrsCodEmpresa = mvarDset.Fields("srsCodEmpresa").Value
        End If
        
        If IsDBNull(mvarDset.Fields("srsCodGrupoRisco").Value) Then
            msrsCodGrupoRisco = 0
        Else
            ' The column value is converted into a Short on assignment, so a stored number outside
            ' the Short range raises an error and Retorno becomes 2.
            msrsCodGrupoRisco = mvarDset.Fields("srsCodGrupoRisco").Value
        End If
        
        If IsDBNull(mvarDset.Fields("srsCodRisco").Value) Then
            msrsCodRisco = 0
        Else
            msrsCodRisco = mvarDset.Fields("srsCodRisco").Value
        End If

        
        ' Denominação
        If IsDBNull(mvarDset.Fields("srsDenominacao").Value) Then
            msrsDenominacao = ""
        Else
            msrsDenominacao = mvarDset.Fields("srsDenominacao").Value
        End If

        If IsDBNull(mvarDset.Fields("srsTipoAgente").Value) Then
            msrsTipoAgente = 0
        Else
            msrsTipoAgente = mvarDset.Fields("srsTipoAgente").Value
        End If

        If IsDBNull(mvarDset.Fields("srsDescricao").Value) Then
            msrsDescricao = ""
        Else
            msrsDescricao = mvarDset.Fields("srsDescricao").Value
        End If
        
        If IsDBNull(mvarDset.Fields("srsIdRuido").Value) Then
            msrsIdRuido = 0
        Else
            msrsIdRuido = mvarDset.Fields("srsIdRuido").Value
        End If
        
        If IsDBNull(mvarDset.Fields("srsIdCalor").Value) Then
            msrsIdCalor = 0
        Else
            msrsIdCalor = mvarDset.Fields("srsIdCalor").Value
        End If

        mvarRetorno = 0
        Exit Sub

Err_Renamed:
        'erro
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : Exclui
    ' DateTime  : 17/09/03 10:16
    ' Purpose   : Exclui registo da tabela
    '---------------------------------------------------------------------------------------
    '
    ' aqui é basicamente o mesmo código do Buscachave. Contudo poderíamos no lugar onde o
    ' registro é encontrado excluí-lo...ficaria mais simples...mais rápido...
    ' mas se o registro for protegido? Ficaria mais complicado...pois seja protegido ou não
    ' o resultado seria retornar ZERO o que tb pode ser bem interessante.
    ' É uma questão de "Filosofia". Quando for protegido o registro talvez fosse definitivo
    ' retornar 2...já que o usuário não pode excluir. Pensando que estamos em REDE já há
    ' uma garantia de exclusividade de acesso...Quer dizer que só uma pessoa por vez pode
    ' estar alterando/excluindo o mesmo registgro...
    '
    Public Sub Exclui()
        Dim sSql As String

        sSql = ""

        On Error GoTo Err_Renamed

        sSql = "DELETE FROM SAU_CAD_RISCO"
        sSql = sSql & " WHERE "
        sSql = sSql & " srsCodEmpresa ='" & Replace(msrsCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND srsCodGrupoRisco = " & CStr(msrsCodGrupoRisco)
        sSql = sSql & " AND srsCodRisco = " & CStr(msrsCodRisco)

        mvarCn.Execute(sSql, , -1)
        mvarRetorno = 0
        Exit Sub

Err_Renamed:
        'erro
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : LeProximo
    ' DateTime  : 17/09/03 10:16
    ' Purpose   : Busca próximo registro dentro do set criado
    '---------------------------------------------------------------------------------------
    Public Sub LeProximo()

        ' Errors from MoveNext are ignored here; sMoveDados installs its own handler, so a failed
        ' field read inside it still reports 2.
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
    ''' Closes the held recordset only; the connection passed through BD is left open, as it belongs
    ''' to the caller.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        On Error Resume Next

        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing

    End Sub
	''' <summary>
	''' Text properties start as "" and numeric ones at 0, while TipoBanco starts at -1 so that a
	''' missing database type is detected before any query.
	''' </summary>
	Public Sub New()
		MyBase.New()
        '   Inicialização de Variáveis
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1

        msrsCodEmpresa = ""
        msrsDenominacao = ""
        msrsDescricao = ""
		Class_Initialize_VB6()
	End Sub
#Region "IDisposable Support"

    ' IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        ' SuppressFinalize is called after cleanup; the class has no finalizer of its own, so
        ' Dispose is the only shown path that runs Class_Terminate_VB6.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is not consulted: both paths release the recordset the same way.
        Class_Terminate_VB6()
    End Sub


#End Region

End Class
