Option Strict Off
Option Explicit On

''' <summary>
''' Wraps one row of SAU_CIPA_REUNIAO_CONVOC, keyed by company, CIPA, meeting date and person, in
''' ADO read, existence-check, save and delete calls. All of these build their SQL from the four key
''' fields below. Results are reported through Retorno: 0 on success, 1 when no row was found or the
''' cursor ran out, and 2 on any error.
''' </summary>
Friend Class o77SauCipaReunConvoc : Implements IDisposable
   '
   '--- MODELO DE CLASSE PARA ACESSO AO [SAU_CIPA_REUNIAO_CONVOC]
   '-
   Private Const ctObj As String = "o77SauCipaReunConvoc"
   '-
   Private mChaveExiste As Boolean = False
   '-
   Private mBuscaChave As Boolean = False
   '-
   Private mCnx As ADODB.Connection = Nothing
   ''' <summary>
   ''' Cursor opened by MontaSet and kept open so LeProximo can step through it. It is closed and
   ''' released by MontaSet before a reload and by Class_Terminate_VB6.
   ''' </summary>
   Private mDset As ADODB.Recordset = Nothing
   ''' <summary>
   ''' Result code of the last MontaSet, Salva, sMoveDados, Exclui or LeProximo call: 0 success, 1
   ''' no data, 2 error. BuscaChave leaves it unchanged and reports through its return value
   ''' instead.
   ''' </summary>
   Private mRetorno As Short
   Private mTotalSet As Boolean 'True quando montado com todos os campos do Banco
   Private mOrdemSet As Short  'Ordem dos campos no SET da leitura/gravação 1-> ordem do Banco, 2-> todos
   ''' <summary>
   ''' -1 means not set. MontaSet and BuscaChave stop with error 1020 while it stays at -1, so
   ''' BDClasse must be written before either is called.
   ''' </summary>
   Private mTipoBanco As Short = -1 '1 = ACCESS, 2 = SQLSERVER, 3 = ORACLE

   '-
   '----- VARIÁVEIS PARA OS DADOS DO [SAU_CIPA_REUNIAO_CONVOC]
   '--
   Private mcrcCodEmpresa As String = ""  'Char(20)Not Null
   Private mcrcCodCIPA As String = ""  'Char(20)Not Null
   ''' <summary>
   ''' Declared as Object so it can hold either a database date or the empty string that sMoveDados
   ''' stores for a NULL date. Salva inserts NULL when it trims to "".
   ''' </summary>
   Private mcrcDataReuniao As Object  'DateTime
   Private mcrcCodPessoa As Integer  'Int32(4)Not Null
   Private mcrcPresenca As Short  'TinyInt(1)Not Null
   Private mcrcIndJustificativa As Short  'TinyInt(1)
   Private mcrcObsJustificativa1 As String = ""  'Char(40)
   Private mcrcObsJustificativa2 As String = ""  'Char(40)
   Private mcrcObsJustificativa3 As String = ""  'Char(40)
   Private mcrcObsJustificativa4 As String = ""  'Char(40)
   '-
   'Propriedades
   '--
   '---Propriedade:CodEmpresa
   Public Property CodEmpresa() As String
      Get
         CodEmpresa = mcrcCodEmpresa
      End Get
      Set(ByVal Value As String)
         mcrcCodEmpresa = Value
      End Set
   End Property
   '---Propriedade:CodCIPA
   Public Property CodCIPA() As String
      Get
         CodCIPA = mcrcCodCIPA
      End Get
      Set(ByVal Value As String)
         mcrcCodCIPA = Value
      End Set
   End Property
   '---Propriedade:DataReuniao
   Public Property DataReuniao() As Object
      Get
         DataReuniao = mcrcDataReuniao
      End Get
      Set(ByVal Value As Object)
         mcrcDataReuniao = Value
      End Set
   End Property
   '---Propriedade:CodPessoa
   Public Property CodPessoa() As Integer
      Get
         CodPessoa = mcrcCodPessoa
      End Get
      Set(ByVal Value As Integer)
         mcrcCodPessoa = Value
      End Set
   End Property
   '---Propriedade:Presenca
   Public Property Presenca() As Short
      Get
         Presenca = mcrcPresenca
      End Get
      Set(ByVal Value As Short)
         mcrcPresenca = Value
      End Set
   End Property
   '---Propriedade:IndJustificativa
   Public Property IndJustificativa() As Short
      Get
         IndJustificativa = mcrcIndJustificativa
      End Get
      Set(ByVal Value As Short)
         mcrcIndJustificativa = Value
      End Set
   End Property
   '---Propriedade:ObsJustificativa1
   Public Property ObsJustificativa1() As String
      Get
         ObsJustificativa1 = mcrcObsJustificativa1
      End Get
      Set(ByVal Value As String)
         mcrcObsJustificativa1 = Value
      End Set
   End Property
   '---Propriedade:ObsJustificativa2
   Public Property ObsJustificativa2() As String
      Get
         ObsJustificativa2 = mcrcObsJustificativa2
      End Get
      Set(ByVal Value As String)
         mcrcObsJustificativa2 = Value
      End Set
   End Property
   '---Propriedade:ObsJustificativa3
   Public Property ObsJustificativa3() As String
      Get
         ObsJustificativa3 = mcrcObsJustificativa3
      End Get
      Set(ByVal Value As String)
         mcrcObsJustificativa3 = Value
      End Set
   End Property
   '---Propriedade:ObsJustificativa4
   Public Property ObsJustificativa4() As String
      Get
         ObsJustificativa4 = mcrcObsJustificativa4
      End Get
      Set(ByVal Value As String)
         mcrcObsJustificativa4 = Value
      End Set
   End Property
   '-
   'Controles
   '--
   Public Property BDConexao() As ADODB.Connection
      Set(ByVal Value As ADODB.Connection)
         mCnx = New ADODB.Connection
         mCnx = Value
         ' Setting the connection also forces mTotalSet to True, so a TotalSet value only sticks
         ' if it is written after BDConexao.
         mTotalSet = True
      End Set
      Get
         BDConexao = mCnx
      End Get
   End Property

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
   ''' Loads the row matching the four key properties into the property fields. Set BDConexao and
   ''' BDClasse first, then the key properties, then call this. Afterwards Retorno is 0 when a row
   ''' was moved in, 1 when none matched, and 2 on error.
   ''' </summary>
   Public Sub MontaSet()

      Const sSUB As String = "Método: MontaSet"

      On Error GoTo TrataErro

      Dim sSQL As String = ""

      '-
      'Verifica o Ponteiro
      If (mCnx Is Nothing) Then
         CR77Lib.oErr.CR_ExibeErros(1002, "", 16, sSUB, 1)
         mRetorno = 2
         Exit Sub
      End If

      'Verifica o Banco Usado
      If (mTipoBanco = -1) Then
         CR77Lib.oErr.CR_ExibeErros(1020, "", 16, sSUB, 1)
         mRetorno = 2
         Exit Sub
      End If

      ' Any cursor left by an earlier MontaSet is closed before it is replaced, so repeated calls
      ' do not leave open recordsets behind.
      If Not (mDset Is Nothing) Then
         If mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
      End If
      mDset = Nothing
      mDset = New ADODB.Recordset

      'Comando Sql
      sSQL = "SELECT * FROM SAU_CIPA_REUNIAO_CONVOC"
      ' The $[ ], @ and % markers before each value are left for CR77Lib.oSQL.CR_Traduz. That call
      ' produces the statement actually run, which is read back from CR_SQLGerado.
      sSQL = sSQL & " WHERE "
      sSQL = sSQL & " crcCodEmpresa =$[" & mcrcCodEmpresa & "]"
      sSQL = sSQL & " AND crcCodCIPA =$[" & mcrcCodCIPA & "]"
      sSQL = sSQL & " AND crcDataReuniao = @" & mcrcDataReuniao
      sSQL = sSQL & " AND crcCodPessoa = %" & CStr(mcrcCodPessoa)

      With CR77Lib.oSQL
         If Not .CR_Traduz(sSQL, False) Then
            CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, sSUB, 0)
            mRetorno = 2
            Exit Sub
         Else
            ' The recordset returned by Execute replaces the empty one created above and stays
            ' open in mDset for LeProximo.
            mDset = mCnx.Execute(.CR_SQLGerado, , 0)
         End If
      End With

      ' EOF right after opening means no row matched. In that case the property fields keep the
      ' values they already had, including the key.
      If mDset.EOF Then
         mRetorno = 1
         Exit Sub
      End If
      ' Copies the first row into the fields and sets Retorno to 0, or to 2 if a field read fails.
      Call sMoveDados
      Exit Sub

TrataErro:
      ' Any runtime error lands here and yields Retorno 2. The cursor may already be open in mDset
      ' at this point.
      CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, sSUB, 0)
      mRetorno = 2
      Exit Sub
   End Sub

   ''' <summary>
   ''' Checks whether a row with the current key exists, using a local recordset that is closed
   ''' before returning, so mDset and the property fields are untouched. It returns True only when a
   ''' row was found. False covers both "not found" and any failure; only mBuscaChave tells the two
   ''' apart.
   ''' </summary>
   Public Function BuscaChave() As Boolean

      Const sSUB As String = "Método: BuscaChave"

      On Error GoTo TrataErro

      Dim sSQL As String = ""
      Dim dSet As ADODB.Recordset

      'Assume não achou o registro
      mBuscaChave = False
      BuscaChave = False

      'Verifica o Ponteiro
      If (mCnx Is Nothing) Then
         CR77Lib.oErr.CR_ExibeErros(1002, "", 16, sSUB, 1)
         Exit Function
      End If

      'Verifica o Banco Usado
      If (mTipoBanco = -1) Then
         CR77Lib.oErr.CR_ExibeErros(1020, "", 16, sSUB, 1)
         Exit Function
      End If

      'Comando Sql
      sSQL = "SELECT * FROM SAU_CIPA_REUNIAO_CONVOC"
      sSQL = sSQL & " WHERE "
      sSQL = sSQL & " crcCodEmpresa =$[" & mcrcCodEmpresa & "]"
      sSQL = sSQL & " AND crcCodCIPA =$[" & mcrcCodCIPA & "]"
      sSQL = sSQL & " AND crcDataReuniao = @" & mcrcDataReuniao
      sSQL = sSQL & " AND crcCodPessoa = %" & CStr(mcrcCodPessoa)

      With CR77Lib.oSQL
         If Not .CR_Traduz(sSQL, False) Then
            CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, sSUB, 0)
            ' A translation failure jumps past the line that sets mBuscaChave, so Salva will still
            ' refuse to run.
            GoTo SaiDaFuncao
         Else
            dSet = mCnx.Execute(.CR_SQLGerado, , 0)
         End If
      End With

      'Verifica se o Cursor pode conter o Registro procurado
      '(BOF e EOF são sempre TRUE se o Cursor for vazio)
      If dSet.EOF Then
         mChaveExiste = False
         BuscaChave = False
      Else
         mChaveExiste = True
         BuscaChave = True
      End If

      'Finalize Corretamente
      mBuscaChave = True
SaiDaFuncao:
      ' Shared exit for success, translation failure and errors resumed from TrataErro. dSet is
      ' still Nothing here when Execute never ran.
      If Not (dSet Is Nothing) Then
         If dSet.State <> ADODB.ObjectStateEnum.adStateClosed Then dSet.Close()
      End If
      dSet = Nothing
      Exit Function

TrataErro:
      CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, sSUB, 0)
      mBuscaChave = False
      BuscaChave = False
      ' Resume SaiDaFuncao clears the error state and still passes through the recordset cleanup.
      Resume SaiDaFuncao
   End Function

   ''' <summary>
   ''' Writes the current field values as an INSERT when pModo = 1, or as an UPDATE for any other
   ''' pModo, checked against the last BuscaChave result. Example: no row found and pModo 1 gives an
   ''' INSERT; no row and pModo 2 gives error 45; row found and pModo 1 gives error 15; row found
   ''' and pModo 2 gives an UPDATE.
   ''' </summary>
   Public Sub Salva(ByVal pModo As Short)

      Const sSUB As String = "Método: Salva"

      On Error GoTo TrataErro

      Dim sSQL As String = ""
      Dim Inclusao As Short

      'Verifica se a BuscaChave foi Executada
      If (Not mBuscaChave) Then
         CR77Lib.oErr.CR_ExibeErros(1024, "", 16, sSUB, 1)
         mRetorno = 2
         Exit Sub
      End If

      'Verifica se é uma Inclusão
      '(bseado no resultado da BuscaChave)
      If (Not mChaveExiste) Then
         If (pModo = 1) Then
            Inclusao = 1
         Else
            CR77Lib.oErr.CR_ExibeErros(45, "", 16, sSUB, 0) 'Registro não existe
            mRetorno = 2
            Exit Sub
         End If
      Else
         If (pModo = 1) Then
            CR77Lib.oErr.CR_ExibeErros(15, "", 16, sSUB, 0) 'Registro já existe
            mRetorno = 2
            Exit Sub
         Else
            Inclusao = 0
         End If
      End If

      'Prepara o Sql
      If (Inclusao = 1) Then
         sSQL = "INSERT INTO SAU_CIPA_REUNIAO_CONVOC("
         sSQL = sSQL & "crcCodEmpresa,"
         sSQL = sSQL & "crcCodCIPA,"
         sSQL = sSQL & "crcDataReuniao,"
         sSQL = sSQL & "crcCodPessoa,"
         sSQL = sSQL & "crcPresenca,"
         sSQL = sSQL & "crcIndJustificativa,"
         sSQL = sSQL & "crcObsJustificativa1,"
         sSQL = sSQL & "crcObsJustificativa2,"
         sSQL = sSQL & "crcObsJustificativa3,"
         sSQL = sSQL & "crcObsJustificativa4)"
         sSQL = sSQL & " VALUES ("
         sSQL = sSQL & "$[" & mcrcCodEmpresa & "],"
         sSQL = sSQL & "$[" & mcrcCodCIPA & "],"
         ' A blank date, such as the "" that sMoveDados stores for NULL, is written as NULL rather
         ' than as an empty @ value.
         If Trim(mcrcDataReuniao) = "" Then
            sSQL = sSQL & "NULL,"
         Else
            sSQL = sSQL & "@" & mcrcDataReuniao & ","
         End If
         sSQL = sSQL & "%" & CStr(mcrcCodPessoa) & ","
         sSQL = sSQL & "%" & CStr(mcrcPresenca) & ","
         sSQL = sSQL & "%" & CStr(mcrcIndJustificativa) & ","
         sSQL = sSQL & "$[" & mcrcObsJustificativa1 & "],"
         sSQL = sSQL & "$[" & mcrcObsJustificativa2 & "],"
         sSQL = sSQL & "$[" & mcrcObsJustificativa3 & "],"
         sSQL = sSQL & "$[" & mcrcObsJustificativa4 & "])"
      Else
         ' Only the non-key columns are changed. The four key fields select the row in the WHERE
         ' clause, so changing a key property before Salva targets a different row.
         sSQL = "UPDATE SAU_CIPA_REUNIAO_CONVOC SET "
         sSQL = sSQL & "crcPresenca = %" & CStr(mcrcPresenca) & ","
         sSQL = sSQL & "crcIndJustificativa = %" & CStr(mcrcIndJustificativa) & ","
         sSQL = sSQL & "crcObsJustificativa1 =$[" & mcrcObsJustificativa1 & "],"
         sSQL = sSQL & "crcObsJustificativa2 =$[" & mcrcObsJustificativa2 & "],"
         sSQL = sSQL & "crcObsJustificativa3 =$[" & mcrcObsJustificativa3 & "],"
         sSQL = sSQL & "crcObsJustificativa4 =$[" & mcrcObsJustificativa4 & "]"
         sSQL = sSQL & " WHERE "
         sSQL = sSQL & " crcCodEmpresa =$[" & mcrcCodEmpresa & "]"
         sSQL = sSQL & " AND crcCodCIPA =$[" & mcrcCodCIPA & "]"
         sSQL = sSQL & " AND crcDataReuniao = @" & mcrcDataReuniao
         sSQL = sSQL & " AND crcCodPessoa = %" & CStr(mcrcCodPessoa)
      End If

      'Executa o Comando
      With CR77Lib.oSQL
         If Not .CR_Traduz(sSQL, False) Then
            CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, sSUB, 0)
            mRetorno = 2
            Exit Sub
         Else
            'Foi usado para poder suportar mais de um banco de dados
            mCnx.Execute(.CR_SQLGerado)
         End If
      End With

      'Finalize Corretamente
      mRetorno = 0
Fim:
      Exit Sub

TrataErro:
      ' If CR_ExibeErros returns 4, Resume re-executes the statement that failed. Any other result
      ' ends with Retorno 2 via Fim.
      If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, sSUB, 0) = 4 Then
         Resume
      Else
         mRetorno = 2
         Resume Fim
      End If
   End Sub

   ''' <summary>
   ''' Copies the current row of mDset into the property fields. NULL text and date columns become
   ''' "" and NULL numeric columns become 0, so a NULL and a stored 0 read the same. MontaSet and
   ''' LeProximo check EOF before calling it, but it repeats the checks and sets Retorno to 1
   ''' itself.
   ''' </summary>
   Private Sub sMoveDados()

      Const sSUB As String = "Método: MoveDados"

      On Error GoTo TrataErro

      'Verifica o Ponteiro
      If (mDset Is Nothing) Then
         mRetorno = 1
         Exit Sub
      End If

      'Verifica a Existencia do Dado
      If (mDset.EOF) Then
         mRetorno = 1
         Exit Sub
      End If

      'Faz um Mapeamento entre as Propriedades e os Campos do Banco de Dados
      If (IsDBNull(mDset.Fields("crcCodEmpresa").Value)) Then
         mcrcCodEmpresa = ""
      Else
         ' With Option Strict Off each field Value is converted implicitly to the target field's
         ' type. A value that cannot be converted goes to TrataErro and gives Retorno 2.
         mcrcCodEmpresa = mDset.Fields("crcCodEmpresa").Value
      End If
      If (IsDBNull(mDset.Fields("crcCodCIPA").Value)) Then
         mcrcCodCIPA = ""
      Else
         mcrcCodCIPA = mDset.Fields("crcCodCIPA").Value
      End If
      If (IsDBNull(mDset.Fields("crcDataReuniao").Value)) Then
         mcrcDataReuniao = ""
      Else
         mcrcDataReuniao = mDset.Fields("crcDataReuniao").Value
      End If
      If (IsDBNull(mDset.Fields("crcCodPessoa").Value)) Then
         mcrcCodPessoa = 0
      Else
         mcrcCodPessoa = mDset.Fields("crcCodPessoa").Value
      End If
      If (IsDBNull(mDset.Fields("crcPresenca").Value)) Then
         mcrcPresenca = 0
      Else
         mcrcPresenca = mDset.Fields("crcPresenca").Value
      End If
      If (IsDBNull(mDset.Fields("crcIndJustificativa").Value)) Then
         mcrcIndJustificativa = 0
      Else
         mcrcIndJustificativa = mDset.Fields("crcIndJustificativa").Value
      End If
      If (IsDBNull(mDset.Fields("crcObsJustificativa1").Value)) Then
         mcrcObsJustificativa1 = ""
      Else
         mcrcObsJustificativa1 = mDset.Fields("crcObsJustificativa1").Value
      End If
      If (IsDBNull(mDset.Fields("crcObsJustificativa2").Value)) Then
         mcrcObsJustificativa2 = ""
      Else
         mcrcObsJustificativa2 = mDset.Fields("crcObsJustificativa2").Value
      End If
      If (IsDBNull(mDset.Fields("crcObsJustificativa3").Value)) Then
         mcrcObsJustificativa3 = ""
      Else
         mcrcObsJustificativa3 = mDset.Fields("crcObsJustificativa3").Value
      End If
      If (IsDBNull(mDset.Fields("crcObsJustificativa4").Value)) Then
         mcrcObsJustificativa4 = ""
      Else
         mcrcObsJustificativa4 = mDset.Fields("crcObsJustificativa4").Value
      End If
      mRetorno = 0
      Exit Sub

TrataErro:
      CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, sSUB, 0)
      mRetorno = 2
   End Sub

   ''' <summary>
   ''' Deletes rows matching the four key properties and does not require BuscaChave. Unlike
   ''' MontaSet and BuscaChave, it does not check mCnx or mTipoBanco first. A missing connection
   ''' surfaces as a runtime error, which TrataErro turns into Retorno 2.
   ''' </summary>
   Public Sub Exclui()

      Const sSUB As String = "Método: Exclui"

      On Error GoTo TrataErro

      Dim sSQL As String

      'Prepara o Sql
      sSQL = "DELETE FROM SAU_CIPA_REUNIAO_CONVOC"
      sSQL = sSQL & " WHERE "
      sSQL = sSQL & " crcCodEmpresa =$[" & mcrcCodEmpresa & "]"
      sSQL = sSQL & " AND crcCodCIPA =$[" & mcrcCodCIPA & "]"
      sSQL = sSQL & " AND crcDataReuniao = @" & mcrcDataReuniao
      sSQL = sSQL & " AND crcCodPessoa = %" & CStr(mcrcCodPessoa)

      'Executa o Comando
      With CR77Lib.oSQL
         If Not .CR_Traduz(sSQL, False) Then
            CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, sSUB, 0)
            mRetorno = 2
            Exit Sub
         Else
            'Foi usado para poder suportar mais de um banco de dados
            mCnx.Execute(.CR_SQLGerado)
         End If
      End With

      'Finaliza Corretamente
      mRetorno = 0
      Exit Sub

TrataErro:
      CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, sSUB, 0)
      mRetorno = 2
   End Sub

   ''' <summary>
   ''' Advances the cursor opened by MontaSet and loads the next row. Retorno is 1 when there is no
   ''' cursor or the end has been passed. Because of On Error Resume Next, a failing MoveNext is not
   ''' reported and execution continues to the EOF test.
   ''' </summary>
   Public Sub LeProximo()

      'Executa o Comando Move
      On Error Resume Next

      'Verifica o Ponteiro
      If (mDset Is Nothing) Then
         mRetorno = 1
         Exit Sub
      End If

      mDset.MoveNext()

      'Verifica a Existencia do Dado
      If (mDset.EOF) Then
         mRetorno = 1
      Else
         Call sMoveDados
      End If
   End Sub

   Private Sub Class_Initialize_VB6()
   End Sub
   Public Sub New()
      MyBase.New()
      Class_Initialize_VB6()
   End Sub

   ''' <summary>
   ''' Closes any open cursor and drops the connection reference; the connection object itself is
   ''' not closed here. On Error Resume Next keeps this cleanup from throwing.
   ''' </summary>
   Private Sub Class_Terminate_VB6()
      On Error Resume Next
      '-
      If Not (mDset Is Nothing) Then
         If mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
      End If
      mDset = Nothing
      mCnx = Nothing
   End Sub

#Region " IDisposable Support "
   Public Overloads Sub Dispose() Implements IDisposable.Dispose
      Dispose(True)
      GC.SuppressFinalize(Me)
   End Sub

   ''' <summary>
   ''' Both disposing True and False run the same cleanup, since the flag is not inspected.
   ''' </summary>
   Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
      Class_Terminate_VB6()
   End Sub
#End Region
End Class
