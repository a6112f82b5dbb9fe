Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods

''' <summary>
''' Holds one SAU_CAD_RISCO row keyed by company, risk group and risk code. Set BD and TipoBanco,
''' fill the key, then either call MontaSet and loop LeProximo, or call BuscaChave followed by
''' Salva. Exclui works from the key alone.
''' </summary>
Friend Class oSauCadRiscoNew
    Implements IDisposable

    'DEFINICAO DAS VARIAVEIS LOCAIS COM AS PROPRIEDADES DA CLASSE
    Private mvarChaveExiste As Boolean 'chave buscada existe ?
    Private mvarBuscaChave As Boolean  'Efetuou a busca pela chave ?
    Private mvarCn As ADODB.Connection ' Conexao local usada pela classe
    Private mvarDset As ADODB.Recordset 'Objeto Recordset com lista de registros para serem lidos, no caso da 
    'montagem de Sets
    Private mvarRetorno As Short ' Codigo de retorno da operacao com o banco de dados
    Private mvarTotalSet As Boolean 'Tipo de set a ser montado 
    Private mvarOrdemSet As Short 'ordem do set a ser montado
    Private mvarTipoBanco As Short 'TIpo do Banco de Dados a ser acessado 
    Private mvarPackAtual As Integer 'numero do Pack atual do Saude80

    'Variaveis com as propriedades publicas da classe (dados do Risco do Ambiente de Trabalho)
    Private msrsCodEmpresa As String 'CodEmpresa
    Private msrsCodGrupoRisco As Short 'Codigo do Grupo de Risco
    Private msrsCodRisco As Short 'Codigo do Risco
    Private msrsDenominacao As String 'denominacao do risco
    Private msrsTipoAgente As Short 'tipo do Agente
    Private msrsDescricao As String 'Descrição
    Private msrsIdRuido As Short 'Tipo Risco Físico
    Private msrsIdCalor As Short
    Private msrsHabilitado As Short 'Habilietado
    Private msrsIdRadiacao As Short 'Tipo Risco Físico
    Private msrsIdUmidade As Short 'Tipo Risco Físico
    Private msrsIdVibracao As Short 'Tipo Risco Físico
    Private msrsIdPressao As Short 'Tipo Risco Físico
    Private msrsCodAgente As String
    Private msrsCodAgenteInsPerPen As String
    Private msrsCodAgenteAposEsp As String
    Private msrsIdCalorFrio As Short 'Tipo Risco Físico
    Private msrsTpAval As Short
    Private msrsUnMed As Short

    'PROPRIEDADES DE LEITURA E GRAVACAO CONFORME DICION?RIO DE DADOS (DER)


    Public Property CodEmpresa() As String
        Get
            CodEmpresa = msrsCodEmpresa
        End Get
        Set(ByVal Value As String)
            msrsCodEmpresa = Value
        End Set
    End Property
    Public Property codAgente() As String
        Get
            CodAgente = msrsCodAgente
        End Get
        Set(ByVal Value As String)
            msrsCodAgente = Value
        End Set
    End Property
    Public Property CodAgenteInsPerPen() As String
        Get
            codAgenteInsPerPen = msrsCodAgenteInsPerPen
        End Get
        Set(ByVal Value As String)
            msrsCodAgenteInsPerPen = Value
        End Set
    End Property
    Public Property CodAgenteAposEsp() As String
        Get
            codAgenteAposEsp = msrsCodAgenteAposEsp
        End Get
        Set(ByVal Value As String)
            msrsCodAgenteAposEsp = Value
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
    Public Property IdCalorFrio() As Short
        Get
            IdCalorFrio = msrsIdCalorFrio
        End Get
        Set(ByVal Value As Short)
            msrsIdCalorFrio = Value
        End Set
    End Property
    Public Property TpAval() As Short
        Get
            TpAval = msrsTpAval
        End Get
        Set(ByVal Value As Short)
            msrsTpAval = Value
        End Set
    End Property
    Public Property UnMed() As Short
        Get
            UnMed = msrsUnMed
        End Get
        Set(ByVal Value As Short)
            msrsUnMed = Value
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
    '************************** 11/jan/2008 **********************
    Public Property IdUmidade() As Short
        Get
            IdUmidade = msrsIdUmidade
        End Get
        Set(ByVal Value As Short)
            msrsIdUmidade = Value
        End Set
    End Property
    Public Property IdVibracao() As Short
        Get
            IdVibracao = msrsIdVibracao
        End Get
        Set(ByVal Value As Short)
            msrsIdVibracao = Value
        End Set
    End Property
    Public Property IdPressao() As Short
        Get
            IdPressao = msrsIdPressao
        End Get
        Set(ByVal Value As Short)
            msrsIdPressao = Value
        End Set
    End Property
    '************************** 11/jan/2008  **********************
    Public Property IdRadiacao() As Short
        Get
            IdRadiacao = msrsIdRadiacao
        End Get
        Set(ByVal Value As Short)
            msrsIdRadiacao = Value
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

    Public Property Habilitado() As Short
        Get
            Habilitado = msrsHabilitado
        End Get
        Set(ByVal Value As Short)
            msrsHabilitado = Value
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

    'Objetos com as conexoes a serem usadas na montagem de Sets
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning a connection switches the class to full-list mode. TotalSet must therefore
            ' be set to False after BD, not before, to get a single-key lookup in MontaSet.
            mvarTotalSet = True
        End Set
    End Property
    ''' <summary>
    ''' Codes left by the last operation: 0 ok, 1 no row or end of set, 2 error, 15 row already
    ''' exists, 45 row does not exist. BuscaChave and fBuscaRscFisico never change this value.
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
    ''' Opens the set and loads its first row into the properties, so LeProximo starts from the
    ''' second row. In full-list mode only the company filters, so company "01" returns every group
    ''' and risk of that company.
    ''' </summary>
    Public Sub MontaSet()
        Dim sSql As String

        If mvarCn Is Nothing Then
            MsgBox6("oSauCadRisco:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        ' -1 is the value New gives this field, so the check fails only when TipoBanco was never
        ' assigned.
        If mvarTipoBanco = -1 Then
            MsgBox6("oSauCadRisco:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo TrataErro
        'Destroi sempre o set antes de cria-lo
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        sSql = "SELECT * FROM SAU_CAD_RISCO"
        sSql = sSql & " WHERE "

        ' Replace doubles single quotes so the value stays inside the literal, e.g. D'Ar is
        ' written as 'D''Ar'.
        sSql = sSql & " srsCodEmpresa ='" & Replace(msrsCodEmpresa, "'", "''") & "'"

        ' With TotalSet False the query filters on all three key columns and the result is not
        ' ordered.
        If mvarTotalSet = False Then ' Busca uma chave
            sSql = sSql & " AND srsCodGrupoRisco = " & msrsCodGrupoRisco
            sSql = sSql & " AND srsCodRisco = " & msrsCodRisco
        Else
            'ordena conforme a ordem indicada pelo campo ordem
            sSql = sSql & " ORDER BY srsCodGrupoRisco, srsCodRisco" & " ASC "
        End If

        mvarDset = mvarCn.Execute(sSql, , 0)
        If mvarDset.EOF Then
            ' The set is left open at EOF, and a following LeProximo also reports 1.
            mvarRetorno = 1
            Exit Sub
        Else
            Call sMoveDados()
            Exit Sub
        End If


TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Call this after setting the key properties and before Salva. Salva chooses between insert
    ''' and update only from the two flags set here, so changing the key afterwards without calling
    ''' this again leaves those flags describing the old key.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        'objetivo:buscar um SET conforme as chaves informadas
        'parametros de entrada:chaves de acesso ao arquivo no banco de dados
        'parametros de saida:nao ha 
        'objetos utilizados no processamento :conexao com o banco se não foi
        'estabelecida conexao.
        'processamento:
        'monta um comando para abrir o banco de dados a partir das chaves
        'informadas, e efetua a abertura efetiva do set
        'codigos de retorno:
        '0=ok
        '1=nao ha dados no set
        '2=erro interno

        Dim sSql As String
        Dim Dset As ADODB.Recordset

        If mvarTipoBanco = -1 Then
            MsgBox6("oSauCadRisco:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo TrataErro

        sSql = "SELECT * FROM SAU_CAD_RISCO"
        sSql = sSql & " WHERE "

        sSql = sSql & " srsCodEmpresa ='" & Replace(msrsCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND srsCodGrupoRisco = " & msrsCodGrupoRisco
        sSql = sSql & " AND srsCodRisco = " & msrsCodRisco

        Dset = mvarCn.Execute(sSql, , 0)

        If Dset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        mvarBuscaChave = True
Saida:
        If Not Dset Is Nothing Then
            Dset.Close()
        End If
        Dset = Nothing
        Exit Function
TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' Clearing the flag makes a following Salva refuse with Retorno 2 instead of acting on an
        ' unknown key state.
        mvarBuscaChave = False
        BuscaChave = False
        Resume Saida

    End Function

    ''' <summary>
    ''' Returns one indicator column of the given row. pTpRisco 1 reads srsIdRuido, 2 srsIdCalor, 3
    ''' srsIdRadiacao, 4 srsIdUmidade, 5 srsIdVibracao and 6 srsIdPressao. Any other value returns
    ''' 0. A missing row, a null column or an error also return 0, so callers cannot tell these
    ''' cases apart.
    ''' </summary>
    Public Function fBuscaRscFisico(ByVal pEmpExMed As String, ByVal pGrupoRisco As Object, ByVal pCodRisco As Object, ByVal pTpRisco As Short, Optional ByRef pIdCalorFrio As Short = 0) As Short

        Dim sSql As String
        Dim lDset As ADODB.Recordset

        If mvarTipoBanco = -1 Then
            MsgBox6("oClasse:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaRscFisico")
            Exit Function
        End If

        On Error GoTo TrataErro

        ' Reset first, so pIdCalorFrio is 0 on every path except pTpRisco 2 with a non-null
        ' srsIdCalor.
        pIdCalorFrio = 0

        sSql = "SELECT * FROM SAU_CAD_RISCO"
        sSql = sSql & " WHERE "

        sSql = sSql & " srsCodEmpresa ='" & Replace(pEmpExMed, "'", "''") & "'"

        ' The group and risk arguments arrive as Object and are converted here. A value that
        ' cannot convert to Short raises an error that ends in the handler with result 0.
        sSql = sSql & " AND srsCodGrupoRisco = " & CShort(pGrupoRisco)
        sSql = sSql & " AND srsCodRisco = " & CShort(pCodRisco)

        lDset = mvarCn.Execute(sSql, , 0)

        If lDset.EOF Then
            fBuscaRscFisico = 0
        Else

            If pTpRisco = 1 Then ' Ruidos
                If Not IsDBNull(lDset.Fields("srsIdRuido").Value) Then
                    fBuscaRscFisico = lDset.Fields("srsIdRuido").Value
                Else
                    fBuscaRscFisico = 0
                End If
            ElseIf pTpRisco = 2 Then
                If Not IsDBNull(lDset.Fields("srsIdCalor").Value) Then
                    fBuscaRscFisico = lDset.Fields("srsIdCalor").Value
                    If Not IsDBNull(lDset.Fields("srsIdCalorFrio").Value) Then pIdCalorFrio = lDset.Fields("srsIdCalorFrio").Value
                Else
                    fBuscaRscFisico = 0
                End If
            ElseIf pTpRisco = 3 Then
                If Not IsDBNull(lDset.Fields("srsIdRadiacao").Value) Then
                    fBuscaRscFisico = lDset.Fields("srsIdRadiacao").Value
                Else
                    fBuscaRscFisico = 0
                End If
                '********************* 11/Jan/2008 **********************
            ElseIf pTpRisco = 4 Then
                If Not IsDBNull(lDset.Fields("srsIdUmidade").Value) Then
                    fBuscaRscFisico = lDset.Fields("srsIdUmidade").Value
                Else
                    fBuscaRscFisico = 0
                End If
            ElseIf pTpRisco = 5 Then
                If Not IsDBNull(lDset.Fields("srsIdVibracao").Value) Then
                    fBuscaRscFisico = lDset.Fields("srsIdVibracao").Value
                Else
                    fBuscaRscFisico = 0
                End If
            ElseIf pTpRisco = 6 Then
                If Not IsDBNull(lDset.Fields("srsIdPressao").Value) Then
                    fBuscaRscFisico = lDset.Fields("srsIdPressao").Value
                Else
                    fBuscaRscFisico = 0
                End If
                '********************* 11/Jan/2008 **********************
            End If

        End If

Saida:
        If Not lDset Is Nothing Then
            lDset.Close()
        End If
        lDset = Nothing

        Exit Function

TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaTipoRiscoFísico")
        fBuscaRscFisico = 0
        Resume Saida

    End Function

    ''' <summary>
    ''' pModo 1 requests an insert and any other value requests an update. BuscaChave must have run
    ''' first.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        'objetivo: executar a operacao insert ou update na classe
        'parametros de entrada:modo de operacao
        'parametros de saida:nao ha
        'objetos utilizados no processamento :conexao com o banco se não foi
        'estabelecida conexao.
        'processamento:
        'monta um comando de acordo com o modo de operacao solicitado e em 
        'seguida o executa 
        'codigos de retorno:
        '0=ok
        '2=erro interno
        '15=registro ja existe
        '45=registro nao existe
        Dim sSql As String
        Dim iInclusao As Short

        If Not mvarBuscaChave Then
            MsgBox6("oSauCadRisco:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        ' Decision table: key absent and pModo 1 inserts; key absent with any other pModo gives
        ' 45; key present and pModo 1 gives 15; key present with any other pModo updates.
        If Not mvarChaveExiste Then
            If pModo = 1 Then
                iInclusao = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        ElseIf pModo = 1 Then
            mvarRetorno = 15
            Exit Sub
        End If
        If iInclusao = 1 Then
            sSql = "INSERT INTO SAU_CAD_RISCO("
            sSql = sSql + "srsCodEmpresa,"
            sSql = sSql + "srsCodGrupoRisco,"
            sSql = sSql + "srsCodRisco,"
            sSql = sSql + "srsDenominacao,"
            sSql = sSql + "srsTipoAgente,"
            sSql = sSql + "srsDescricao,"
            sSql = sSql + "srsIdRuido,"
            sSql = sSql + "srsIdCalor,"
            sSql = sSql + "srsIdRadiacao,"
            sSql = sSql + "srsIdUmidade,"
            sSql = sSql + "srsIdVibracao,"
            sSql = sSql + "srsIdPressao,"
            sSql = sSql + "srsCodAgente, srsCodAgenteInsPerPen, srsHabilitado, srsCodAgenteAposEsp, srsIdCalorFrio, srsTpAval, srsUnMed)"

            sSql = sSql + " VALUES ("
            sSql = sSql & "'" & Replace(msrsCodEmpresa, "'", "''") & "',"
            ' Short values are written as plain integers, e.g. group 12 and risk 3 add "12,3," to
            ' the values list.
            sSql = sSql & msrsCodGrupoRisco & ","
            sSql = sSql & msrsCodRisco & ","
            ' Denominacao and Descricao go through CR_fCheckTexto, while the other text columns
            ' only get their single quotes doubled.
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(msrsDenominacao) & "',"
            sSql = sSql & msrsTipoAgente & ","
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(msrsDescricao) & "',"
            sSql = sSql & msrsIdRuido & ","
            sSql = sSql & msrsIdCalor & ","
            sSql = sSql & msrsIdRadiacao & ","
            sSql = sSql & msrsIdUmidade & ","
            sSql = sSql & msrsIdVibracao & ","
            sSql = sSql & msrsIdPressao & ","
            sSql = sSql & "'" & Replace(msrsCodAgente, "'", "''") & "',"
            sSql = sSql & "'" & Replace(msrsCodAgenteInsPerPen, "'", "''") & "',"
            sSql = sSql & msrsHabilitado & ","
            sSql = sSql & "'" & Replace(msrsCodAgenteAposEsp, "'", "''") & "',"
            sSql = sSql & msrsIdCalorFrio & ","
            sSql = sSql & msrsTpAval & ","
            sSql = sSql & msrsUnMed & ")"

        Else

            sSql = "UPDATE SAU_CAD_RISCO SET "

            sSql = sSql & "srsDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(msrsDenominacao) & "',"
            sSql = sSql & "srsTipoAgente = " & msrsTipoAgente & ","
            sSql = sSql & "srsDescricao ='" & CR77Lib.oLib.CR_fCheckTexto(msrsDescricao) & "',"
            sSql = sSql & "srsIdRuido = " & msrsIdRuido & ","
            sSql = sSql & "srsIdCalor = " & msrsIdCalor & ","
            sSql = sSql & "srsIdRadiacao = " & msrsIdRadiacao & ","
            sSql = sSql & "srsIdUmidade = " & msrsIdUmidade & ","
            sSql = sSql & "srsIdVibracao = " & msrsIdVibracao & ","
            sSql = sSql & "srsIdPressao = " & msrsIdPressao & ","
            sSql = sSql & "srsCodAgente ='" & Replace(msrsCodAgente, "'", "''") & "',"
            sSql = sSql & "srsHabilitado ='" & msrsHabilitado & "',"
            sSql = sSql & "srsCodAgenteInsPerPen ='" & Replace(msrsCodAgenteInsPerPen, "'", "''") & "',"
            sSql = sSql & "srsCodAgenteAposEsp ='" & Replace(msrsCodAgenteAposEsp, "'", "''") & "',"
            sSql = sSql & "srsIdCalorFrio = " & msrsIdCalorFrio & ","
            sSql = sSql & "srsTpAval = " & msrsTpAval & ","
            sSql = sSql & "srsUnMed = " & msrsUnMed

            ' The WHERE uses the same three key columns as BuscaChave, so the update targets the
            ' row whose existence was checked.
            sSql = sSql & " WHERE "

            sSql = sSql & " srsCodEmpresa ='" & Replace(msrsCodEmpresa, "'", "''") & "'"
            sSql = sSql & " AND srsCodGrupoRisco = " & msrsCodGrupoRisco
            sSql = sSql & " AND srsCodRisco = " & msrsCodRisco

        End If
        ' Reaching this line sets Retorno 0 however many rows the command changed.
        mvarCn.Execute(sSql)
        mvarRetorno = 0

Saida:
        Exit Sub
TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Saida
        Resume

    End Sub

    ''' <summary>
    ''' Copies the current row into the fields. A null column becomes "" or 0, so a loaded 0 does
    ''' not distinguish a null from a stored zero. The key fields are overwritten too. If a read
    ''' fails part way, the fields already copied keep their new values and Retorno becomes 2.
    ''' </summary>
    Private Sub sMoveDados()


        On Error GoTo TrataErro

        'verifica se existe dado valido para ser atribuido ao objeto
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        Else
            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            End If
        End If

        'atribui os valores do recordset (row) a variaveis do objeto (property)
        If IsDBNull(mvarDset.Fields("srsCodEmpresa").Value) Then
            msrsCodEmpresa = ""
        Else
            msrsCodEmpresa = mvarDset.Fields("srsCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("srsCodGrupoRisco").Value) Then
            msrsCodGrupoRisco = 0
        Else
            msrsCodGrupoRisco = mvarDset.Fields("srsCodGrupoRisco").Value
        End If

        If IsDBNull(mvarDset.Fields("srsCodRisco").Value) Then
            msrsCodRisco = 0
        Else
            msrsCodRisco = mvarDset.Fields("srsCodRisco").Value
        End If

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
        If IsDBNull(mvarDset.Fields("srsIdRadiacao").Value) Then
            msrsIdRadiacao = 0
        Else
            msrsIdRadiacao = mvarDset.Fields("srsIdRadiacao").Value
        End If
        '************************** 11/jan/2008  **********************
        If IsDBNull(mvarDset.Fields("srsIdUmidade").Value) Then
            msrsIdUmidade = 0
        Else
            msrsIdUmidade = mvarDset.Fields("srsIdUmidade").Value
        End If
        If IsDBNull(mvarDset.Fields("srsIdVibracao").Value) Then
            msrsIdVibracao = 0
        Else
            msrsIdVibracao = mvarDset.Fields("srsIdVibracao").Value
        End If
        If IsDBNull(mvarDset.Fields("srsIdPressao").Value) Then
            msrsIdPressao = 0
        Else
            msrsIdPressao = mvarDset.Fields("srsIdPressao").Value
        End If
        '************************** 11/jan/2008  **********************

        If IsDBNull(mvarDset.Fields("srsCodAgente").Value) Then
            msrsCodAgente = ""
        Else
            msrsCodAgente = mvarDset.Fields("srsCodAgente").Value
        End If
        If IsDBNull(mvarDset.Fields("srsCodAgenteInsPerPen").Value) Then
            msrsCodAgenteInsPerPen = ""
        Else
            msrsCodAgenteInsPerPen = mvarDset.Fields("srsCodAgenteInsPerPen").Value
        End If
        If IsDBNull(mvarDset.Fields("srsCodAgenteAposEsp").Value) Then
            msrsCodAgenteAposEsp = ""
        Else
            msrsCodAgenteAposEsp = mvarDset.Fields("srsCodAgenteAposEsp").Value
        End If
        If IsDBNull(mvarDset.Fields("srsHabilitado").Value) Then
            msrsHabilitado = 0
        Else
            msrsHabilitado = mvarDset.Fields("srsHabilitado").Value
        End If
        If IsDBNull(mvarDset.Fields("srsIdCalorFrio").Value) Then
            msrsIdCalorFrio = 0
        Else
            msrsIdCalorFrio = mvarDset.Fields("srsIdCalorFrio").Value
        End If
        If IsDBNull(mvarDset.Fields("srsTpAval").Value) Then
            msrsTpAval = 0
        Else
            msrsTpAval = mvarDset.Fields("srsTpAval").Value
        End If
        If IsDBNull(mvarDset.Fields("srsUnMed").Value) Then
            msrsUnMed = 0
        Else
            msrsUnMed = mvarDset.Fields("srsUnMed").Value
        End If
        mvarRetorno = 0
        Exit Sub

TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' This does not depend on BuscaChave. Retorno is 0 even when no row matched the key, so
    ''' existence must be checked separately when it matters.
    ''' </summary>
    Public Sub Exclui()
        'objetivo:executar a operacao delete na classe
        'parametros de entrada:nao ha 
        'parametros de saida:nao ha
        'objetos utilizados no processamento :conexao com o banco se não foi
        'estabelecida conexao.
        'processamento:
        'monta um comando de execucao do delete conforme chaves da classe
        'executa a operacao de delete
        'codigos de retorno:
        '0=ok
        '2=erro no processamento

        Dim sSql As String

        On Error GoTo TrataErro

        sSql = "DELETE FROM SAU_CAD_RISCO"
        sSql = sSql & " WHERE "
        sSql = sSql & " srsCodEmpresa ='" & Replace(msrsCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND srsCodGrupoRisco = " & msrsCodGrupoRisco
        sSql = sSql & " AND srsCodRisco = " & msrsCodRisco

        mvarCn.Execute(sSql)
        mvarRetorno = 0
        Exit Sub

TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' After MontaSet leaves Retorno 0, call this repeatedly until Retorno is 1. Because of On
    ''' Error Resume Next, a failure in MoveNext itself is not reported.
    ''' </summary>
    Public Sub LeProximo()
        'objetivo: ler proximo item do set
        'parametros de entrada: nao há
        'parametros de saida: retorna dados se houver
        'objetos utilizados no processamento: nao ha
        'processamento:
        'tenta ler o proximo item do set, move os dados para as propriedades
        'da classe
        'codigos de retorno:0 = ok
        '1 = fim de set 
        'nao trata situacao de erro, ja que a funcao é utilizada para verificar
        'fim de set

        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else
            Call sMoveDados()
        End If

    End Sub

    Private Sub Class_Initialize_VB6() 'inicializacao da classe
    End Sub

    Private Sub Class_Terminate_VB6() 'detruicao do objeto
        'objetivo: detruir a classe
        'parametros de entrada: nao ha
        'parametros de saida:nehum
        'objetos utilizados no processamento :nenhum
        'processamento:
        'destrói variaveis de uso da classe
        'codigos de retorno:
        'nao ha 
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub

    ''' <summary>
    ''' TipoBanco starts at -1, so it must be assigned before MontaSet, BuscaChave or
    ''' fBuscaRscFisico will run. Text properties start as "", so an unset one is written as an
    ''' empty literal.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'Inicializacao explicita de variaveis
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1
        mvarPackAtual = CR77Lib.oModObj.fGetNroPackAtual()


        msrsCodEmpresa = ""
        msrsDenominacao = ""
        msrsDescricao = ""
        msrsCodAgente = ""
        msrsCodAgenteInsPerPen = ""
        msrsCodAgenteAposEsp = ""
        Class_Initialize_VB6()
    End Sub

#Region "IDisposable Support"
    ''' <summary>
    ''' Only the recordset is closed here. The connection given through BD belongs to the caller and
    ''' stays open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Não altere este código. Coloque o código de limpeza em Dispose(ByVal disposing As Boolean).
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
