Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
''' <summary>
''' Maps rows of the SAU_CIPA_DIMEN table, keyed by dimCodGrupo and dimNroFaixa, onto a set of
''' properties and writes them back through an ADO connection. A caller assigns BDConexao and
''' BDClasse first. To read, MontaSet opens a recordset and copies its first row into the
''' properties, and LeProximo steps forward. To write, the key properties are filled, BuscaChave is
''' called, and then Salva inserts or updates; Exclui deletes. Every statement is built as text with
''' $[...] around string values and % before numbers, passed to oSQL.CR_Traduz, and run only when
''' that translation succeeds. MontaSet, Salva, Exclui and LeProximo report through Retorno, and
''' error messages are shown through oErr.CR_ExibeErros.
''' </summary>
Friend Class o77SauCipaDimen
      Implements IDisposable

      '-->> Nome da Classe/Obj....: o77SauCipaDimen

      Const ctObj As String = "o77SauCipaDimen"

      '-->> Variaveis auxiliares para as propriedades ----------------------------------------
      Private mChaveExiste As Boolean
      ''' <summary>
      ''' Set True only after BuscaChave finishes its query. Salva refuses to run while it is False,
      ''' and together with mChaveExiste it decides between insert and update.
      ''' </summary>
      Private mBuscaChave As Boolean
      Private mCnx As Connection
      ''' <summary>
      ''' Recordset opened by MontaSet and walked by LeProximo; sMoveDados always reads its current
      ''' row.
      ''' </summary>
      Private mDSet As Recordset
      ''' <summary>
      ''' Result code read through Retorno: 0 means success, 1 means no row or past the last row, 2
      ''' means an error.
      ''' </summary>
      Private mRetorno As Short
      ''' <summary>
      ''' When True, MontaSet ignores CodGrupo and NroFaixa and selects every row.
      ''' </summary>
      Private mTotalSet As Boolean
      Private mOrdemSet As Short
      ''' <summary>
      ''' Starts at -1 in New; MontaSet and BuscaChave refuse to run until BDClasse has stored
      ''' another value.
      ''' </summary>
      Private mTipoBanco As Short

      Private mdimCodGrupo As String
      Private mdimNroFaixa As Integer
      Private mdimFaixaIni As Integer
      Private mdimFaixaFim As Integer
      Private mdimNroEfetivo As Integer
      Private mdimNroSuplente As Integer
      Private mdimNroGrupoFaixa As Integer

      '-->> Setar Propriedades =================================================================
      Public Property CodGrupo() As String
            Get
                  CodGrupo = mdimCodGrupo
            End Get
            Set(ByVal Value As String)
                  '-->> Descricao......: dimCodGrupo
                  mdimCodGrupo = Value
            End Set
      End Property

      Public Property NroFaixa() As Integer
            Get
                  NroFaixa = mdimNroFaixa
            End Get
            Set(ByVal Value As Integer)
                  '-->> Descricao......: dimNroFaixa
                  mdimNroFaixa = Value
            End Set
      End Property

      Public Property FaixaIni() As Integer
            Get
                  FaixaIni = mdimFaixaIni
            End Get
            Set(ByVal Value As Integer)
                  '-->> Descricao......: dimFaixaIni
                  mdimFaixaIni = Value
            End Set
      End Property

      Public Property FaixaFim() As Integer
            Get
                  FaixaFim = mdimFaixaFim
            End Get
            Set(ByVal Value As Integer)
                  '-->> Descricao......: dimFaixaFim
                  mdimFaixaFim = Value
            End Set
      End Property

      Public Property NroEfetivo() As Integer
            Get
                  NroEfetivo = mdimNroEfetivo
            End Get
            Set(ByVal Value As Integer)
                  '-->> Descricao......: dimNroEfetivo
                  mdimNroEfetivo = Value
            End Set
      End Property

      Public Property NroSuplente() As Integer
            Get
                  NroSuplente = mdimNroSuplente
            End Get
            Set(ByVal Value As Integer)
                  '-->> Descricao......: dimNroSuplente
                  mdimNroSuplente = Value
            End Set
      End Property

      Public Property NroGrupoFaixa() As Integer
            Get
                  NroGrupoFaixa = mdimNroGrupoFaixa
            End Get
            Set(ByVal Value As Integer)
                  '-->> Descricao......: dimNroGrupoFaixa
                  mdimNroGrupoFaixa = Value
            End Set
      End Property

      Public Property BDConexao() As Connection
            Get
                  BDConexao = mCnx
            End Get
            Set(ByVal Value As Connection)
                  mCnx = New Connection
                  mCnx = Value
                  ' Any connection assignment switches MontaSet to unfiltered mode, so TotalSet =
                  ' False must be set after BDConexao for a filtered query.
                  mTotalSet = True
            End Set
      End Property

      '-->> Setar Propriedades =================================================================
      Public ReadOnly Property Retorno() As Short
            Get
                  Retorno = mRetorno
            End Get
      End Property

      Public WriteOnly Property TotalSet() As Boolean
            Set(ByVal Value As Boolean)
                  mTotalSet = Value
            End Set
      End Property

      Public WriteOnly Property BDClasse() As Short
            Set(ByVal Value As Short)
                  mTipoBanco = Value
            End Set
      End Property

      Public WriteOnly Property OrdemSet() As Short
            Set(ByVal Value As Short)
                  mOrdemSet = Value
            End Set
      End Property

      ''' <summary>
      ''' Replaces mDSet with a fresh query result and loads its first row into the properties;
      ''' later rows come from LeProximo.
      ''' </summary>
      Public Sub MontaSet()
            On Error GoTo Err_MontaSet

            '-->> Monta SET: Query para fornecer dados para interface com usuario
            Dim vSql As String
            Dim i As Short

            '-->> Inicializa Propriedades
            vSql = ""

            '-->> Verifica conexao e tipo do Banco
            If mCnx Is Nothing Then
                  i = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
                  mRetorno = 2
                  GoTo FimMontaSet
            End If

            '-->> Verifica tipo do Banco
            If mTipoBanco = -1 Then
                  i = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
                  mRetorno = 2
                  GoTo FimMontaSet
            End If

            '-->> Variavel objeto de set
            mDSet = Nothing
            mDSet = New Recordset

            vSql = "SELECT * FROM SAU_CIPA_DIMEN"

            If Not mTotalSet Then
                  ' With CodGrupo "A1" and NroFaixa 3 the text becomes "... WHERE  dimCodGrupo
                  ' =$[A1] AND dimNroFaixa = %3". With an empty code and NroFaixa 3, only the
                  ' faixa filter is added. An empty code with a zero faixa adds no WHERE at all,
                  ' so empty and zero both mean "no filter".
                  If mdimCodGrupo <> "" Or mdimNroFaixa <> 0 Then
                        vSql = vSql & " WHERE "
                  End If
                  If mdimCodGrupo <> "" Then
                        vSql = vSql & " dimCodGrupo =$[" & mdimCodGrupo & "]"
                  End If
                  If mdimNroFaixa <> 0 Then
                        If mdimCodGrupo <> "" Then vSql = vSql & " AND"
                        vSql = vSql & " dimNroFaixa = %" & CStr(mdimNroFaixa)
                  End If
            End If

            ' Ordering by both key columns makes LeProximo walk the groups in order, with faixas
            ' ascending inside each group.
            vSql = vSql & " ORDER BY dimCodGrupo ASC, dimNroFaixa ASC "

            With oSQL
                  ' When CR_Traduz returns False the statement is not run, and CR_MsgErro plus
                  ' CR_SQLGerado are shown together.
                  If .CR_Traduz(vSql, False) Then
                        mDSet = mCnx.Execute(.CR_SQLGerado, , 0)
                  Else
                        i = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                        mRetorno = 2
                        GoTo FimMontaSet
                  End If
            End With

            '-->> Verifica conjunto vazio
            If mDSet.EOF Then
                  ' An empty result leaves the properties holding whatever values they had before
                  ' the call.
                  mRetorno = 1
                  GoTo FimMontaSet
            End If

            '-->> Move os valores contidos no recordset - tratando contra valores nulos
            sMoveDados()
            Exit Sub

            ' Runtime errors, such as a failing Execute, end here with Retorno 2.
            Err_MontaSet:
            i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
            mRetorno = 2

            FimMontaSet:
            Exit Sub
      End Sub

      ''' <summary>
      ''' Checks whether a row with the current CodGrupo and NroFaixa exists, without loading any of
      ''' its columns into the properties. Salva depends on the two flags it sets.
      ''' </summary>
      Public Function BuscaChave() As Boolean
            On Error GoTo Err_BuscaChave

            '-->> Monta a query de Busca
            Dim vSql As String
            Dim i As Short
            Dim V_DSET As Recordset

            '-->> Inicializa Propriedades
            vSql = ""
            ' Cleared first, so any early exit or failed lookup leaves Salva blocked.
            mBuscaChave = False
            BuscaChave = False

            '-->> Verifica conexao e tipo do Banco
            If mCnx Is Nothing Then
                  i = oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
                  Exit Function
            End If

            '-->> Verifica tipo do Banco
            If mTipoBanco = -1 Then
                  i = oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
                  Exit Function
            End If

            '-->> Query principal =========================================

            vSql = "SELECT * FROM SAU_CIPA_DIMEN"

            '-->> Define Where-SQL
            vSql = vSql & " WHERE "
            ' Both key parts are always applied here, unlike in MontaSet, so an empty code or a
            ' zero faixa is searched for literally.
            vSql = vSql & " dimCodGrupo =$[" & mdimCodGrupo & "]"
            vSql = vSql & " AND dimNroFaixa = %" & CStr(mdimNroFaixa)

            With oSQL
                  If .CR_Traduz(vSql, False) Then
                        V_DSET = mCnx.Execute(.CR_SQLGerado, , 0)
                  Else
                        i = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                        GoTo FimBuscaChave
                  End If
            End With

            '-->> End With : oSQL

            '-->> Verifica se existe a Chave informada
            If V_DSET.EOF Then
                  mChaveExiste = False
                  BuscaChave = False
            Else
                  mChaveExiste = True
                  BuscaChave = True
            End If
            ' Reached only after a successful query. The flags then stay as set until the next
            ' BuscaChave, because Salva and Exclui do not change them.
            mBuscaChave = True

            FimBuscaChave:
            ' The recordset is local and used only for its EOF test. It is closed here on every
            ' exit path, including after an error raised before it was assigned.
            If Not V_DSET Is Nothing AndAlso V_DSET.State = ObjectStateEnum.adStateOpen Then V_DSET.Close()
            V_DSET = Nothing
            Exit Function

            Err_BuscaChave:
            i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
            mBuscaChave = False
            BuscaChave = False
            ' Resume clears the error state and then reuses the cleanup at FimBuscaChave.
            Resume FimBuscaChave
      End Function

      ''' <summary>
      ''' pModo 1 requests an insert; any other value requests an update. Key missing with pModo 1
      ''' inserts, and key missing with pModo 2 shows error 45. Key present with pModo 1 shows error
      ''' 15, so an existing row is not inserted twice; key present with pModo 2 updates.
      ''' </summary>
      Public Sub Salva(ByVal pModo As Short)
            On Error GoTo Err_Salva

            '-->> Grava/Atualiza no banco de dados

            Dim vSql As String
            Dim i As Short
            Dim vModo As Short

            '-->> Inicializa Propriedades
            vSql = ""

            '-->> Verifica a execução do método BuscaChave
            If Not mBuscaChave Then
                  i = oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
                  mRetorno = 2
                  GoTo Fim_Salva
            End If

            '-->> Verifica se é inclusão/edicao
            If Not mChaveExiste Then
                  If pModo = 1 Then
                        vModo = 1
                  Else
                        i = oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                        mRetorno = 2
                        GoTo Fim_Salva
                  End If
            Else
                  '-->> Preve chave existente
                  If pModo = 1 Then
                        i = oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                        mRetorno = 2
                        GoTo Fim_Salva
                  Else
                        vModo = 0
                  End If
            End If

            '-->> Monta SQL 
            Monta_Sql:

            '-->> Insert
            If vModo = 1 Then

                  ' All seven columns are written, with the code wrapped in $[...] and each number
                  ' prefixed by % for the translator.
                  vSql = "INSERT INTO SAU_CIPA_DIMEN("
                  vSql = vSql & "dimCodGrupo,"
                  vSql = vSql & "dimNroFaixa,"
                  vSql = vSql & "dimFaixaIni,"
                  vSql = vSql & "dimFaixaFim,"
                  vSql = vSql & "dimNroEfetivo,"
                  vSql = vSql & "dimNroSuplente,"
                  vSql = vSql & "dimNroGrupoFaixa)"
                  vSql = vSql & " VALUES ("
                  vSql = vSql & "$[" & mdimCodGrupo & "],"
                  vSql = vSql & "%" & CStr(mdimNroFaixa) & ","
                  vSql = vSql & "%" & CStr(mdimFaixaIni) & ","
                  vSql = vSql & "%" & CStr(mdimFaixaFim) & ","
                  vSql = vSql & "%" & CStr(mdimNroEfetivo) & ","
                  vSql = vSql & "%" & CStr(mdimNroSuplente) & ","
                  vSql = vSql & "%" & CStr(mdimNroGrupoFaixa) & ")"

                  '-->> Update
            Else

                  ' The key columns appear only in WHERE, so an update keeps the row's key, and
                  ' different key values target a different row.
                  vSql = "UPDATE SAU_CIPA_DIMEN SET "
                  vSql = vSql & "dimFaixaIni = %" & CStr(mdimFaixaIni) & ","
                  vSql = vSql & "dimFaixaFim = %" & CStr(mdimFaixaFim) & ","
                  vSql = vSql & "dimNroEfetivo = %" & CStr(mdimNroEfetivo) & ","
                  vSql = vSql & "dimNroSuplente = %" & CStr(mdimNroSuplente) & ","
                  vSql = vSql & "dimNroGrupoFaixa = %" & CStr(mdimNroGrupoFaixa)

                  '-->> Define Where-SQL
                  vSql = vSql & " WHERE "
                  vSql = vSql & " dimCodGrupo =$[" & mdimCodGrupo & "]"
                  vSql = vSql & " AND dimNroFaixa = %" & CStr(mdimNroFaixa)

            End If

            With oSQL
                  If .CR_Traduz(vSql, False) Then
                        ' No affected-row count is checked, so Retorno 0 only means the statement
                        ' ran without raising an error.
                        mCnx.Execute(.CR_SQLGerado)
                  Else
                        i = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Salva", 0)
                        mRetorno = 2
                        Exit Sub
                  End If
            End With

            '-->> OK
            mRetorno = 0

            Fim_Salva:
            Exit Sub

            Err_Salva:
            ' When the error dialog returns 4, control jumps back to Monta_Sql. The statement is
            ' then rebuilt from the current properties and run again; any other answer ends with
            ' Retorno 2.
            If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then Resume Monta_Sql

            '-->> Erro inesperado
            mRetorno = 2

            Resume Fim_Salva

      End Sub

      ''' <summary>
      ''' Copies the current row of mDSet into the backing fields, turning database nulls into an
      ''' empty string or zero. Under Option Strict Off the field values convert implicitly, and a
      ''' value that cannot convert raises an error handled below with Retorno 2.
      ''' </summary>
      Private Sub sMoveDados()
            On Error GoTo ErrMoveDados

            '-->> Funcao para mover os dados do dset para as propriedades
            '-->> Verifica se o Recordset esta vazio
            If mDSet Is Nothing Then
                  mRetorno = 1
                  Exit Sub
            End If
            ' Guards direct calls from MontaSet and LeProximo when no row is positioned.
            If mDSet.EOF Then
                  mRetorno = 1
                  Exit Sub
            End If

            '-->> Move valor do Recordset para vari?veis do Objeto
            '-->> Trata contra entradas nulas

            If IsDBNull(mDSet.Fields("dimCodGrupo").Value) Then
                  mdimCodGrupo = ""
            Else
                  mdimCodGrupo = mDSet.Fields("dimCodGrupo").Value
            End If

            If IsDBNull(mDSet.Fields("dimNroFaixa").Value) Then
                  mdimNroFaixa = 0
            Else
                  mdimNroFaixa = mDSet.Fields("dimNroFaixa").Value
            End If

            If IsDBNull(mDSet.Fields("dimFaixaIni").Value) Then
                  mdimFaixaIni = 0
            Else
                  mdimFaixaIni = mDSet.Fields("dimFaixaIni").Value
            End If

            If IsDBNull(mDSet.Fields("dimFaixaFim").Value) Then
                  mdimFaixaFim = 0
            Else
                  mdimFaixaFim = mDSet.Fields("dimFaixaFim").Value
            End If

            If IsDBNull(mDSet.Fields("dimNroEfetivo").Value) Then
                  mdimNroEfetivo = 0
            Else
                  mdimNroEfetivo = mDSet.Fields("dimNroEfetivo").Value
            End If

            If IsDBNull(mDSet.Fields("dimNroSuplente").Value) Then
                  mdimNroSuplente = 0
            Else
                  mdimNroSuplente = mDSet.Fields("dimNroSuplente").Value
            End If

            If IsDBNull(mDSet.Fields("dimNroGrupoFaixa").Value) Then
                  mdimNroGrupoFaixa = 0
            Else
                  mdimNroGrupoFaixa = mDSet.Fields("dimNroGrupoFaixa").Value
            End If

            '-->> OK
            mRetorno = 0

            Exit Sub

            ErrMoveDados:
            Dim i As Short
            i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)

            mRetorno = 2
            Exit Sub

      End Sub

      ''' <summary>
      ''' Deletes by the current CodGrupo and NroFaixa and, unlike Salva, does not require
      ''' BuscaChave first. A delete that matches no row still yields Retorno 0. If mCnx is Nothing,
      ''' Execute raises an error that is handled at ErrExclui.
      ''' </summary>
      Public Sub Exclui()
            On Error GoTo ErrExclui

            '-->> Exclui registro do banco de dados

            '-->> Monta o sql

            Dim vSql As String
            Dim i As Short

            '-->> Inicializa Propriedades
            vSql = ""

            '-->> Monta SQL

            vSql = "DELETE FROM SAU_CIPA_DIMEN"

            '-->> Define Where-SQL
            vSql = vSql & " WHERE "
            vSql = vSql & " dimCodGrupo =$[" & mdimCodGrupo & "]"
            vSql = vSql & " AND dimNroFaixa = %" & CStr(mdimNroFaixa)

            With oSQL
                  If .CR_Traduz(vSql, False) Then
                        mCnx.Execute(.CR_SQLGerado)
                  Else
                        i = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
                        mRetorno = 2
                        Exit Sub
                  End If
            End With

            '-->> OK
            mRetorno = 0

            Exit Sub

            ErrExclui:
            i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
            mRetorno = 2
            Exit Sub
      End Sub

      ''' <summary>
      ''' Advances mDSet one row and reloads the properties. At the end, Retorno becomes 1 and the
      ''' properties keep the last row's values.
      ''' </summary>
      Public Sub LeProximo()
            ' Errors are suppressed here, so a failing MoveNext falls through to the EOF check
            ' instead of being reported.
            On Error Resume Next

            '-->> Verifica se o DSet esta vazio
            If mDSet Is Nothing Then
                  mRetorno = 1
                  Exit Sub
            End If
            mDSet.MoveNext()
            '-->> Verifica se e o final do conjunto
            If mDSet.EOF Then
                  mRetorno = 1
                  Exit Sub
            End If

            '-->> Retorna o proximo
            sMoveDados()

      End Sub

      '--------------< fecha rotina >-----------------
      Private Sub Class_Initialize_VB6()
      End Sub

      '--------------< fecha rotina >-----------------
      Private Sub Class_Terminate_VB6()
            On Error Resume Next
            ' Drops only this object's references to the recordset and the connection the caller
            ' assigned.
            mDSet = Nothing
            mCnx = Nothing
      End Sub

      ''' <summary>
      ''' This starting state makes every query method wait for BDConexao and BDClasse.
      ''' </summary>
      Public Sub New()
            MyBase.New()
            mChaveExiste = False
            mBuscaChave = False
            mCnx = Nothing
            mDSet = Nothing
            mTipoBanco = -1 'se não perguntar qual é o banco, pode ser perigoso
            mdimCodGrupo = ""
            Class_Initialize_VB6()
      End Sub

      Public Overloads Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
      End Sub

      ''' <summary>
      ''' Both Dispose paths end in Class_Terminate_VB6 whatever the value of disposing.
      ''' </summary>
      Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
            Class_Terminate_VB6()
      End Sub

End Class
