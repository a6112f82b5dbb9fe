' Maps one row of SAU_LOCAL_MEDICAMENTO to properties and reads, inserts, updates and deletes it
' by building SQL text and running it on an ADODB connection the caller supplies. The caller fills
' the key properties (CodEmpresa, NroFilial, CodLotacao) and sets BD and TipoBanco. To read, the
' caller calls MontaSet and walks the rows with LeProximo, and sMoveDados copies each row into the
' fields. To write, the caller calls BuscaChave before Salva so the class knows whether the key
' exists. Results are reported through Retorno rather than exceptions, and errors are passed to
' the CR77Lib handler. Disposing closes the open recordset only.
Option Strict Off
Option Explicit On
Friend Class oSauLocMedicam
    Implements System.IDisposable
    ' abriga a tabela SAU_LOCAL_MEDICAMENTO
    ' -------------- Sempre deve iniciar com estas declaracoes
	Private mvarChaveExiste As Boolean = False
	''' <summary>
	''' Set True only by a successful BuscaChave and checked by Salva. Together with
	''' mvarChaveExiste, the row-found result of that same call, it decides between INSERT and
	''' UPDATE.
	''' </summary>
	Private mvarBuscaChave As Boolean = False
	Private mvarCn As ADODB.Connection = Nothing
	''' <summary>
	''' Recordset kept open between MontaSet and LeProximo. It is closed and replaced at the start
	''' of each MontaSet and on Dispose.
	''' </summary>
	Private mvarDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Status of the last operation: 0 ok, 1 no row, 2 error. Salva also uses 15 and 45 when the
	''' mode and key existence disagree.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' When True, MontaSet returns every row of the company ordered by filial and lotacao. When
	''' False, it returns only the row matching the current key.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' -1 means not set. MontaSet and BuscaChave refuse to run until TipoBanco assigns another
	''' value, and in this class it is only compared against -1.
	''' </summary>
	Private mvarTipoBanco As Short = -1
	' ------------ Fim da declaracao

    ' Campos da tabela armazenados nas variaveis internas da classe
	Private mslmCodEmpresa As String = ""
	Private mslmNroFilial As Short
	Private mslmCodLotacao As String = ""
	Private mslmDescricaoLocal As String = ""
	Private mslnNivelHierarquico As Short
	Private mslmCodPessoaResp As Integer
	Private mslmObservacao As String = ""
    ' Campos complementares montados atraves de outras tabelas
	Private mlotLDenominacao As String = ""
	' -----------------
	Private mslmDenominacao As String = ""

	''' <summary>
	''' Filled only from lotDenominacao of the joined LOTACAO row in sMoveDados, so it stays empty
	''' until MontaSet finds a row. Salva never writes it.
	''' </summary>
	Public ReadOnly Property LDenominacao() As String
		Get
			LDenominacao = mlotLDenominacao
		End Get
	End Property

    ' property get e let para acoes com variaveis
    '  (property set apenas para ser atribuir tipos objetos ou EmpregadoClass)
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mslmCodEmpresa
        End Get
        Set(ByVal Value As String)
            mslmCodEmpresa = value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = mslmNroFilial
        End Get
        Set(ByVal Value As Short)
            mslmNroFilial = value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mslmCodLotacao
        End Get
        Set(ByVal Value As String)
            mslmCodLotacao = value
        End Set
    End Property

    Public Property DescricaoLocal() As String
        Get
            DescricaoLocal = mslmDescricaoLocal
        End Get
        Set(ByVal Value As String)
            mslmDescricaoLocal = value
        End Set
    End Property

    ''' <summary>
    ''' The table's own slmDenominacao column, separate from LDenominacao, which comes from LOTACAO.
    ''' </summary>
    Public Property Denominacao() As String
        Get
            Denominacao = mslmDenominacao
        End Get
        Set(ByVal Value As String)
            mslmDenominacao = value
        End Set
    End Property


    Public Property NivelHierarquico() As Short
        Get
            NivelHierarquico = mslnNivelHierarquico
        End Get
        Set(ByVal Value As Short)
            mslnNivelHierarquico = value
        End Set
    End Property

    Public Property CodPessoaResp() As Integer
        Get
            CodPessoaResp = mslmCodPessoaResp
        End Get
        Set(ByVal Value As Integer)
            mslmCodPessoaResp = value
        End Set
    End Property

    Public Property Observacao() As String
        Get
            Observacao = mslmObservacao
        End Get
        Set(ByVal Value As String)
            mslmObservacao = value
        End Set
    End Property


    ' --------------------- Padrao da Rotina

    ' Ponteiro para o banco que sera utilizado pela classe
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' Ponteiro para o banco que sera utilizado pela classe
            mvarCn = Value
            ' Assigning a connection also switches MontaSet to full-table mode. When a single key
            ' is wanted, set TotalSet False after BD.
            mvarTotalSet = True
        End Set
    End Property

    ' Retorno - 0=OK, 1=Fim de arquivo, 2=Erro
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    ' Indica se MontaSet deve carregar todas as chaves da tabela
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = value
        End Set
    End Property

    ' Tipo do banco de dados (se SQL ou Access)
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = value
        End Set
    End Property

    ' Qual a ordem que os dados serao montados. Depende do parametro
    ' passado para o select e que identifica o indice da tabela no banco
    ' 0 - Geral
    ' +1 para cada indice da tabela
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = value
        End Set
    End Property

    ' Monta o set de registros da tabela
    Public Sub MontaSet(ByVal pEmpLotac As Object)
        ' pEmpLotac is the company code for the LOTACAO side of the join. Concatenating it with ""
        ' turns Nothing into an empty string before quotes are doubled.
        Dim ssql As String = ""

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oSauLocMedicam:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oSauLocMedicam:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

Cabecalho:
        On Error GoTo Erro_Executa
        ' Closes the previous result so that a second MontaSet does not leave the old recordset
        ' open.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        '  montagem do sql
        ssql = "SELECT * FROM SAU_LOCAL_MEDICAMENTO,LOTACAO"
        ssql = ssql & " WHERE "
        ssql = ssql & " slmCodEmpresa ='" & Replace(mslmCodEmpresa, "'", "''") & "'"
        ' The inner join drops SAU_LOCAL_MEDICAMENTO rows whose lotacao has no LOTACAO row for
        ' company pEmpLotac. A key that BuscaChave finds can therefore still give Retorno 1 here.
        ssql = ssql & " AND slmCodLotacao = lotCodLotacao"
        ssql = ssql & " AND lotCodEmpresa = '" & Replace(pEmpLotac & "", "'", "''") & "'"

        ' Example: with CodEmpresa 'A', NroFilial 3 and CodLotacao 'X', TotalSet False adds
        ' slmNroFilial = 3 AND slmCodLotacao ='X'. TotalSet True leaves those filters out and
        ' appends the ORDER BY instead.
        If mvarTotalSet = False Then
            ssql = ssql & " AND slmNroFilial = " & CStr(mslmNroFilial)
            ssql = ssql & " AND slmCodLotacao ='" & Replace(mslmCodLotacao, "'", "''") & "'"
        Else
            ssql = ssql & " ORDER BY slmNroFilial, slmCodLotacao ASC"
        End If


        mvarDset = mvarCn.Execute(ssql)
        ' On a hit only the first row is loaded into the fields; later rows come from LeProximo.
        If mvarDset.EOF = True Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If

        Exit Sub

Erro_Executa:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ' Verifica se dado ja existe na tabela pela chave
    ' primaria
    Public Function BuscaChave() As Boolean
        ' Queries the table alone, without the LOTACAO join, by the three key fields. It does not
        ' change Retorno or the loaded fields.
        Dim ssql As String = ""
        Dim mChave As ADODB.Recordset

        ' Leaves mvarBuscaChave and mvarChaveExiste unchanged when the database type is unset.
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oSauLocMedicam:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

Cabecalho:

        On Error GoTo Erro_Executa
        ssql = "SELECT * FROM SAU_LOCAL_MEDICAMENTO"
        ssql = ssql & " WHERE "
        ssql = ssql & " slmCodEmpresa ='" & Replace(mslmCodEmpresa, "'", "''") & "'"
        ssql = ssql & " AND slmNroFilial = " & CStr(mslmNroFilial)
        ssql = ssql & " AND slmCodLotacao ='" & Replace(mslmCodLotacao, "'", "''") & "'"
        mChave = mvarCn.Execute(ssql)
        If mChave.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        mvarBuscaChave = True
' Reached both after success and through Resume from the error handler, so the probe recordset is
' closed on both paths.
Sair:
        If Not mChave Is Nothing Then
            mChave.Close()
        End If
        mChave = Nothing

        Exit Function

Erro_Executa:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume Sair
    End Function

    ' Salvar - Salva alteracoes ja existentes ou adiciona novos dados
    ' pModo  - 1 - Novo registro , 2 Alteração
    Public Sub Salva(ByVal pModo As Short)
        Dim ssql As String = ""
        Dim INSERIR As Short

        ' Salva depends on BuscaChave having run at least once. The existence flag used below
        ' comes from the latest BuscaChave call, so run BuscaChave after the key properties hold
        ' their final values.
        If mvarBuscaChave = False Then
            VBLibrary.VB6Methods.MsgBox6("oSauLocMedicam:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If
Cabecalho:
        On Error GoTo Erro_Executa
        ' Checks pModo against key existence. A missing key with pModo 1 inserts, and a missing
        ' key with any other pModo gives Retorno 45. An existing key with pModo 1 gives Retorno
        ' 15, and with any other pModo it updates. Example: key found and pModo 2 leads to the
        ' UPDATE branch.
        If mvarChaveExiste = False Then
            If pModo = 1 Then
                INSERIR = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                INSERIR = 0
            End If
        End If


        If INSERIR = 1 Then
            ' The column list and the VALUES list must stay in the same order. Numeric fields go
            ' in unquoted through CStr.
            ssql = "INSERT INTO SAU_LOCAL_MEDICAMENTO("
            ssql = ssql & "slmCodEmpresa,"
            ssql = ssql & "slmNroFilial,"
            ssql = ssql & "slmCodLotacao,"
            ssql = ssql & "slmDescricaoLocal,"
            ssql = ssql & "slnNivelHierarquico,"
            ssql = ssql & "slmCodPessoaResp,"
            ssql = ssql & "slmObservacao, slmDenominacao)"
            ssql = ssql & " VALUES ("
            ssql = ssql & "'" & Replace(mslmCodEmpresa, "'", "''") & "',"
            ssql = ssql & CStr(mslmNroFilial) & ","
            ssql = ssql & "'" & CR77Lib.oLib.CR_fCheckTexto(mslmCodLotacao) & "',"
            ssql = ssql & "'" & CR77Lib.oLib.CR_fCheckTexto(mslmDescricaoLocal) & "',"
            ssql = ssql & CStr(mslnNivelHierarquico) & ","
            ssql = ssql & CStr(mslmCodPessoaResp) & ","
            ssql = ssql & "'" & CR77Lib.oLib.CR_fCheckTexto(mslmObservacao) & "',"
            ssql = ssql & "'" & CR77Lib.oLib.CR_fCheckTexto(mslmDenominacao) & "')"
        Else
            ' Key columns appear only in the WHERE clause, so an update never changes the key. To
            ' move a row, use Exclui and then insert.
            ssql = "UPDATE SAU_LOCAL_MEDICAMENTO SET "
            ssql = ssql & "slmDescricaoLocal ='" & CR77Lib.oLib.CR_fCheckTexto(mslmDescricaoLocal) & "',"
            ssql = ssql & "slnNivelHierarquico = " & CStr(mslnNivelHierarquico) & ","
            ssql = ssql & "slmCodPessoaResp = " & CStr(mslmCodPessoaResp) & ","
            ssql = ssql & "slmObservacao ='" & CR77Lib.oLib.CR_fCheckTexto(mslmObservacao) & "',"
            ssql = ssql & "slmDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(mslmDenominacao) & "'"
            ssql = ssql & " WHERE "
            ssql = ssql & " slmCodEmpresa ='" & Replace(mslmCodEmpresa, "'", "''") & "'"
            ssql = ssql & " AND slmNroFilial = " & CStr(mslmNroFilial)
            ssql = ssql & " AND slmCodLotacao ='" & Replace(mslmCodLotacao, "'", "''") & "'"
        End If

        ' The statement runs as a command and no affected-row count is read. An UPDATE that
        ' matches no row still sets Retorno 0.
        mvarCn.Execute(ssql)
        mvarRetorno = 0
Sair:
        Exit Sub
Erro_Executa:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Sair
    End Sub


    ' Mover os dados do Dset para as variaveis locais da Classe
    Private Sub sMoveDados()
' Copies the current row into the fields, mapping NULL to an empty string or 0. It reads
' lotDenominacao, which only the joined MontaSet query returns, so it is run only against
' mvarDset.
Cabecalho:
        On Error GoTo Erro_Move_Dados
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF = True Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDbNull(mvarDset.Fields("slmCodEmpresa").Value) Then
            mslmCodEmpresa = ""
        Else
            mslmCodEmpresa = mvarDset.Fields("slmCodEmpresa").Value
        End If
        If IsDbNull(mvarDset.Fields("slmNroFilial").Value) Then
            mslmNroFilial = 0
        Else
            ' Option Strict Off lets field values convert implicitly to Short and Integer. A value
            ' that does not fit raises an error, and the handler sets Retorno 2.
            mslmNroFilial = mvarDset.Fields("slmNroFilial").Value
        End If
        If IsDbNull(mvarDset.Fields("slmCodLotacao").Value) Then
            mslmCodLotacao = ""
        Else
            mslmCodLotacao = mvarDset.Fields("slmCodLotacao").Value
        End If
        If IsDbNull(mvarDset.Fields("slmDescricaoLocal").Value) Then
            mslmDescricaoLocal = ""
        Else
            mslmDescricaoLocal = mvarDset.Fields("slmDescricaoLocal").Value
        End If
        If IsDbNull(mvarDset.Fields("slnNivelHierarquico").Value) Then
            mslnNivelHierarquico = 0
        Else
            mslnNivelHierarquico = mvarDset.Fields("slnNivelHierarquico").Value
        End If
        If IsDbNull(mvarDset.Fields("slmCodPessoaResp").Value) Then
            mslmCodPessoaResp = 0
        Else
            mslmCodPessoaResp = mvarDset.Fields("slmCodPessoaResp").Value
        End If
        If IsDbNull(mvarDset.Fields("slmObservacao").Value) Then
            mslmObservacao = ""
        Else
            mslmObservacao = mvarDset.Fields("slmObservacao").Value
        End If
        '-----------------------------------------
        If IsDbNull(mvarDset.Fields("lotDenominacao").Value) Then
            mlotLDenominacao = ""
        Else
            mlotLDenominacao = mvarDset.Fields("lotDenominacao").Value
        End If
        If IsDbNull(mvarDset.Fields("slmDenominacao").Value) Then
            mslmDenominacao = ""
        Else
            mslmDenominacao = mvarDset.Fields("slmDenominacao").Value
        End If
        mvarRetorno = 0

        Exit Sub

Erro_Move_Dados:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ' Exclui o registro da tabela
    Public Sub Exclui()
        ' Deletes the row matching the current key fields. mvarDset is not touched, so rows
        ' already loaded by MontaSet stay in it.
        Dim ssql As String = ""
Cabecalho:
        On Error GoTo Erro_Executa
        ssql = "DELETE FROM SAU_LOCAL_MEDICAMENTO"
        ssql = ssql & " WHERE "
        ssql = ssql & " slmCodEmpresa ='" & Replace(mslmCodEmpresa, "'", "''") & "'"
        ssql = ssql & " AND slmNroFilial = " & CStr(mslmNroFilial)
        ssql = ssql & " AND slmCodLotacao ='" & Replace(mslmCodLotacao, "'", "''") & "'"
        mvarCn.Execute(ssql)
        mvarRetorno = 0
Sair:
        Exit Sub

Erro_Executa:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Resume Sair
    End Sub

    ' Le o proximo registro do Dset
    Public Sub LeProximo()
        ' Errors in this method are skipped rather than trapped. sMoveDados has its own handler,
        ' which sets Retorno 2.
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()
        ' Past the last row, Retorno becomes 1, which is the signal for a caller's read loop to
        ' stop.
        If mvarDset.EOF = True Then
            mvarRetorno = 1
            Exit Sub
        Else
            Call sMoveDados()
        End If
    End Sub


    Private Sub Class_Initialize_VB6()
    End Sub
    Private Sub Class_Terminate_VB6()
        ' Only the recordset is released. The connection assigned through BD belongs to the caller
        ' and stays open.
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
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing argument is not read, so both paths run the same cleanup.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
