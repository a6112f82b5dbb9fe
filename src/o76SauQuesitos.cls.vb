' Reads and writes rows of the SAU_QUESITOS table over an ADO connection passed in through BD,
' keyed by group code and quisito code. MontaSetEspecif loads one row by that key, while MontaSet
' opens every GRUPAVAL row left-joined to its quesitos and LeProximo walks that rowset; each
' copies the current row into the private fields the properties expose. Writes follow a fixed
' order: set the key properties, call BuscaChave to record whether the row exists, then call Salva
' with a mode that must match that result. Exclui deletes by key. The load, save, delete and move
' operations report their outcome in Retorno: 0 for success, 1 for no row or end of rowset, and 2
' for an error shown through CR77Lib.oErr.
Option Strict Off
Option Explicit On

Friend Class o76SauQuesitos
  '--------------------------------------------------------------------------------
  ' VB Objeto ---> SAU_QUESITOS
  ' Esta classe foi gerada pelo Gerador de Classes
  ' Data/Hora:   09/07/02 16:37
  '--------------------------------------------------------------------------------
  Implements System.IDisposable
  'Variaveis Internas
  Private mvarChaveExiste As Boolean
  ''' <summary>
  ''' True only after BuscaChave has finished its query. Salva refuses to run while it is False, and
  ''' together with mvarChaveExiste it decides between insert and update.
  ''' </summary>
  Private mvarBuscaChave As Boolean
  'Objetos Internos
  Private mvarCn As ADODB.Connection
  ''' <summary>
  ''' Rowset from the last MontaSet or MontaSetEspecif call; LeProximo advances it, and the move
  ''' routines read its current row.
  ''' </summary>
  Private mvarDset As ADODB.Recordset
  'Variaveis de Status
  Private mvarRetorno As Short
  Private mvarTotalSet As Boolean
  Private mvarOrdemSet As Short
  ''' <summary>
  ''' Starts at -1 in New, and MontaSet, MontaSetEspecif and BuscaChave refuse to run until the
  ''' caller sets TipoBanco to another value.
  ''' </summary>
  Private mvarTipoBanco As Short
  'Demais Variaveis
  Private msqsCodGrupoAval As String
  Private msqsCodQuisito As String
  Private msqsDenomQuisito As String
  ''' <summary>
  ''' These two are filled only by sMoveDados from the joined GRUPAVAL columns, which is why they
  ''' are read-only; MontaSetEspecif leaves them unchanged.
  ''' </summary>
  Private mcadCodDetAssunto As String
  Private mcadDenominacao As String
  ''' <summary>
  ''' Written into the SQL as an unquoted number by Salva.
  ''' </summary>
  Private msqsTipoQuestao As Short

  Public Property CodGrupoAval() As String
    Get
      CodGrupoAval = msqsCodGrupoAval
    End Get
    Set(ByVal Value As String)
      msqsCodGrupoAval = Value
    End Set
  End Property
  '----------------------------------------------------------------------------
  'PROPRIEDADES DE LEITURA
  Public ReadOnly Property CodDetAssunto() As String
    Get
      CodDetAssunto = mcadCodDetAssunto
    End Get
  End Property
  '----------------------------------------------------------------------------
  'PROPRIEDADES DE LEITURA E ESCRITA
  Public Property CodQuisito() As String
    Get
      CodQuisito = msqsCodQuisito
    End Get
    Set(ByVal Value As String)
      msqsCodQuisito = Value
    End Set
  End Property
  '----------------------------------------------------------------------------
  Public Property DenomQuisito() As String
    Get
      DenomQuisito = msqsDenomQuisito
    End Get
    Set(ByVal Value As String)
      msqsDenomQuisito = Value
    End Set
  End Property
  '----------------------------------------------------------------------------
  'PROPRIEDADES DE LEITURA
  Public ReadOnly Property Denominacao() As String
    Get
      Denominacao = mcadDenominacao
    End Get
  End Property
  '----------------------------------------------------------------------------
  'PROPRIEDADES DE USO INTERNO
  Public Property BD() As ADODB.Connection
    Get
      BD = mvarCn
    End Get
    Set(ByVal Value As ADODB.Connection)
      mvarCn = Value
      mvarTotalSet = True
    End Set
  End Property
  '----------------------------------------------------------------------------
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
  '----------------------------------------------------------------------------
  Public Property TipoQuestao() As Short
    Get
      TipoQuestao = msqsTipoQuestao
    End Get
    Set(ByVal Value As Short)
      msqsTipoQuestao = Value
    End Set
  End Property
  '--------------------------------------------------------------------------------
  Public Sub MontaSetEspecif()
    Dim lstrSQL As String
    On Error GoTo MontaSetEspecif_Error
    lstrSQL = ""

    ' Both guards run before any query: a missing connection reports error 1002 and an unset
    ' TipoBanco (still -1) reports 1020, each leaving Retorno at 2.
    If mvarCn Is Nothing Then
      Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet(Esp)", 1)
      mvarRetorno = 2
      Exit Sub
    End If

    If mvarTipoBanco = -1 Then
      Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet(Esp)", 1)
      mvarRetorno = 2
      Exit Sub
    End If

    ' Drops the previous rowset, so if the query fails, LeProximo finds Nothing and returns 1
    ' instead of moving through the old rows.
    mvarDset = Nothing

    lstrSQL = "SELECT * FROM SAU_QUESITOS"

    ' Single quotes in the key are doubled so the literal stays closed; a value such as A'B is
    ' sent as 'A''B'. Both key columns must match.
    lstrSQL = lstrSQL & " WHERE sqsCodGrupoAval ='" & Replace(msqsCodGrupoAval, "'", "''") & "'"
    lstrSQL = lstrSQL & " AND sqsCodQuisito ='" & Replace(msqsCodQuisito, "'", "''") & "'"

    mvarDset = mvarCn.Execute(lstrSQL, , 0)
    ' No matching row gives Retorno 1 and leaves the fields as the caller set them.
    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If

    ' sMoveDadosEsp reads only SAU_QUESITOS columns, since this query has no join, and sets
    ' Retorno 0 on success.
    sMoveDadosEsp()

    Exit Sub

MontaSetEspecif_Error:

    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet(Esp)", 0)
    mvarRetorno = 2

    Exit Sub
  End Sub

  Private Sub sMoveDadosEsp()
    On Error GoTo sMoveDadosEsp_Error

    ' Each column is checked for null: null text becomes an empty string and a null sqsTipoQuestao
    ' becomes 0, so the properties never hold DBNull.
    If IsDBNull(mvarDset.Fields("sqsCodGrupoAval").Value) Then
      msqsCodGrupoAval = ""
    Else
      msqsCodGrupoAval = mvarDset.Fields("sqsCodGrupoAval").Value
    End If

    If IsDBNull(mvarDset.Fields("sqsCodQuisito").Value) Then
      msqsCodQuisito = ""
    Else
      msqsCodQuisito = mvarDset.Fields("sqsCodQuisito").Value
    End If

    If IsDBNull(mvarDset.Fields("sqsDenomQuisito").Value) Then
      msqsDenomQuisito = ""
    Else
      msqsDenomQuisito = mvarDset.Fields("sqsDenomQuisito").Value
    End If

    If IsDBNull(mvarDset.Fields("sqsTipoQuestao").Value) Then
      msqsTipoQuestao = 0
    Else
      msqsTipoQuestao = mvarDset.Fields("sqsTipoQuestao").Value
    End If

    mvarRetorno = 0
    Exit Sub

sMoveDadosEsp_Error:

    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados(Esp)", 0)
    mvarRetorno = 2

    Exit Sub

  End Sub
  '--------------------------------------------------------------------------------
  Public Sub MontaSet()
    Dim lstrSQL As String
    Dim loSQL As CRSql80.CRSql

    On Error GoTo MontaSet_Error

    lstrSQL = ""

    If mvarCn Is Nothing Then
      Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
      mvarRetorno = 2
      Exit Sub
    End If

    If mvarTipoBanco = -1 Then
      Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
      mvarRetorno = 2
      Exit Sub
    End If

    mvarDset = Nothing

    lstrSQL = "SELECT * "

    ' The left join keeps every GRUPAVAL row. A group with no quesitos yields one row whose Q
    ' columns are null, which sMoveDados turns into empty strings and TipoQuestao 0.
    lstrSQL = lstrSQL & " FROM (GRUPAVAL G LEFT JOIN SAU_QUESITOS Q"
    lstrSQL = lstrSQL & " ON G.cadCodDetAssunto=Q.sqsCodGrupoAval@)"

    ' Ordering by group code and then by quisito code gives LeProximo a fixed order to walk.
    lstrSQL = lstrSQL & " ORDER BY G.cadCodDetAssunto ASC, Q.sqsCodQuisito ASC"

    loSQL = CR77Lib.oSQL
    ' The SQL text is passed through CR_Traduz, and only its output, CR_SQLGerado, is executed. If
    ' translation fails, error 1019 shows the translator message followed by the generated SQL.
    If loSQL.CR_Traduz(lstrSQL, False) Then
      mvarDset = mvarCn.Execute(loSQL.CR_SQLGerado, , 0)
    Else
      Call CR77Lib.oErr.CR_ExibeErros(1019, loSQL.CR_MsgErro & vbNewLine & loSQL.CR_SQLGerado, 16, "Método: MontaSet", 0)
      mvarRetorno = 2
      Exit Sub
    End If
    loSQL = Nothing

    ' An empty result returns 1 without calling sMoveDados, so the fields keep their previous
    ' values.
    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If

    sMoveDados()

    Exit Sub

MontaSet_Error:

    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
    mvarRetorno = 2

    Exit Sub

  End Sub

  ''' <summary>
  ''' Checks whether a row with the current key exists, stores the answer in mvarChaveExiste and
  ''' sets mvarBuscaChave so Salva can run. It uses its own recordset, closed before returning, so
  ''' the rowset LeProximo walks keeps its position. On a query error it returns False and clears
  ''' mvarBuscaChave, so the next Salva is refused with error 1024.
  ''' </summary>
  Public Function BuscaChave() As Boolean
    Dim lstrSQL As String
    Dim lrsBusca As ADODB.Recordset

    On Error GoTo BuscaChave_Error
    lstrSQL = ""

    If mvarTipoBanco = -1 Then
      Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
      mvarRetorno = 2
      Exit Function
    End If

    lstrSQL = "SELECT * FROM SAU_QUESITOS"

    lstrSQL = lstrSQL & " WHERE sqsCodGrupoAval ='" & Replace(msqsCodGrupoAval, "'", "''") & "'"
    lstrSQL = lstrSQL & " AND sqsCodQuisito ='" & Replace(msqsCodQuisito, "'", "''") & "'"

    lrsBusca = mvarCn.Execute(lstrSQL, , 0)
    If lrsBusca.EOF Then
      mvarChaveExiste = False
      BuscaChave = False
    Else
      mvarChaveExiste = True
      BuscaChave = True
    End If
    lrsBusca.Close()
    lrsBusca = Nothing

    mvarBuscaChave = True

BuscaChave_Error_Resume:
    Exit Function

BuscaChave_Error:

    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
    mvarBuscaChave = False
    BuscaChave = False

    ' Resume clears the error state before leaving through the common exit label.
    Resume BuscaChave_Error_Resume

  End Function

  ''' <summary>
  ''' pModo 1 asks for an insert and any other value for an update, and the request must agree with
  ''' the last BuscaChave result. Key found with pModo 0 gives lModo 0 and an UPDATE; key found with
  ''' pModo 1 stops with error 15; key missing with pModo 2 stops with error 45.
  ''' </summary>
  Public Sub Salva(ByVal pModo As Short)
    Dim lModo As Short
    Dim lstrSQL As String
    On Error GoTo Salva_Error
    lstrSQL = ""

    ' The flags are set only by BuscaChave, so Salva acts on the last lookup even if the key
    ' properties have changed since then.
    If mvarBuscaChave = False Then
      Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
      mvarRetorno = 2
      Exit Sub
    End If

    If mvarChaveExiste = False Then
      If pModo = 1 Then
        lModo = 1
      Else
        Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
        mvarRetorno = 2
        Exit Sub
      End If
    Else
      If pModo = 1 Then
        Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
        mvarRetorno = 2
        Exit Sub
      Else
        lModo = 0
      End If
    End If

    If lModo = 1 Then

      lstrSQL = "INSERT INTO SAU_QUESITOS("
      lstrSQL = lstrSQL & "sqsCodGrupoAval,"
      lstrSQL = lstrSQL & "sqsCodQuisito,"
      lstrSQL = lstrSQL & "sqsDenomQuisito,"
      lstrSQL = lstrSQL & "sqsTipoQuestao)"
      lstrSQL = lstrSQL & " VALUES ("
      lstrSQL = lstrSQL & "'" & Replace(msqsCodGrupoAval, "'", "''") & "',"
      lstrSQL = lstrSQL & "'" & Replace(msqsCodQuisito, "'", "''") & "',"
      ' The description goes through CR_fCheckTexto rather than the quote doubling used for the
      ' keys. TipoQuestao is appended as a bare number, so 3 ends the statement with ,3).
      lstrSQL = lstrSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msqsDenomQuisito) & "',"
      lstrSQL = lstrSQL & msqsTipoQuestao & ")"

    Else

      ' Only the description and type are rewritten; the key columns appear only in the WHERE, so
      ' a key cannot be changed through Salva.
      lstrSQL = "UPDATE SAU_QUESITOS"

      lstrSQL = lstrSQL & " SET sqsDenomQuisito ='" & CR77Lib.oLib.CR_fCheckTexto(msqsDenomQuisito) & "',"
      lstrSQL = lstrSQL & " sqsTipoQuestao = " & msqsTipoQuestao

      lstrSQL = lstrSQL & " WHERE sqsCodGrupoAval ='" & Replace(msqsCodGrupoAval, "'", "''") & "'"
      lstrSQL = lstrSQL & " AND sqsCodQuisito ='" & Replace(msqsCodQuisito, "'", "''") & "'"

    End If

    ' Retorno becomes 0 only after Execute returns; any error jumps to Salva_Error, which sets it
    ' to 2.
    mvarCn.Execute(lstrSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

    mvarRetorno = 0

Salva_Resume:
    Exit Sub

Salva_Error:

    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
    mvarRetorno = 2
    Resume Salva_Resume

  End Sub

  ''' <summary>
  ''' Copies the current row of the joined rowset into every field, including the GRUPAVAL columns
  ''' cadCodDetAssunto and cadDenominacao, with nulls becoming empty strings or 0. MontaSet and
  ''' LeProximo use it; an error such as a missing column is shown and sets Retorno to 2.
  ''' </summary>
  Private Sub sMoveDados()
    On Error GoTo sMoveDados_Error

    If IsDBNull(mvarDset.Fields("sqsCodGrupoAval").Value) Then
      msqsCodGrupoAval = ""
    Else
      msqsCodGrupoAval = mvarDset.Fields("sqsCodGrupoAval").Value
    End If

    If IsDBNull(mvarDset.Fields("sqsCodQuisito").Value) Then
      msqsCodQuisito = ""
    Else
      msqsCodQuisito = mvarDset.Fields("sqsCodQuisito").Value
    End If

    If IsDBNull(mvarDset.Fields("sqsDenomQuisito").Value) Then
      msqsDenomQuisito = ""
    Else
      msqsDenomQuisito = mvarDset.Fields("sqsDenomQuisito").Value
    End If

    If IsDBNull(mvarDset.Fields("cadCodDetAssunto").Value) Then
      mcadCodDetAssunto = ""
    Else
      mcadCodDetAssunto = mvarDset.Fields("cadCodDetAssunto").Value
    End If

    If IsDBNull(mvarDset.Fields("cadDenominacao").Value) Then
      mcadDenominacao = ""
    Else
      mcadDenominacao = mvarDset.Fields("cadDenominacao").Value
    End If

    If IsDBNull(mvarDset.Fields("sqsTipoQuestao").Value) Then
      msqsTipoQuestao = 0
    Else
      msqsTipoQuestao = mvarDset.Fields("sqsTipoQuestao").Value
    End If

    mvarRetorno = 0
    Exit Sub

sMoveDados_Error:

    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
    mvarRetorno = 2

    Exit Sub

  End Sub

  ''' <summary>
  ''' Deletes the rows matching the current group and quisito codes. The BuscaChave flags are not
  ''' changed, so call BuscaChave again before a later Salva. Retorno is 0 even when no row matched,
  ''' because the affected count is not read.
  ''' </summary>
  Public Sub Exclui()
    Dim lstrSQL As String

    On Error GoTo Exclui_Error

    lstrSQL = "DELETE FROM SAU_QUESITOS"

    lstrSQL = lstrSQL & " WHERE sqsCodGrupoAval ='" & Replace(msqsCodGrupoAval, "'", "''") & "'"
    lstrSQL = lstrSQL & " AND sqsCodQuisito ='" & Replace(msqsCodQuisito, "'", "''") & "'"

    mvarCn.Execute(lstrSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

    mvarRetorno = 0

    Exit Sub

Exclui_Error:

    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
    mvarRetorno = 2

    Exit Sub
  End Sub

  ''' <summary>
  ''' Advances the rowset and loads the new row with sMoveDados; Retorno 1 means there is no rowset
  ''' or the last row has been passed. On Error Resume Next makes any error here continue with the
  ''' next statement instead of being raised.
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
      Exit Sub
    End If

    sMoveDados()

  End Sub

  Private Sub Class_Initialize_VB6()
  End Sub

  ''' <summary>
  ''' Releases the rowset reference; Dispose calls this.
  ''' </summary>
  Private Sub Class_Terminate_VB6()
    On Error Resume Next
    mvarDset = Nothing

  End Sub

  ''' <summary>
  ''' Both BuscaChave flags start False, so Salva is refused until a BuscaChave call succeeds.
  ''' </summary>
  Public Sub New()
    MyBase.New()
    mvarChaveExiste = False
    mvarBuscaChave = False
    mvarCn = Nothing
    mvarDset = Nothing
    mvarTipoBanco = -1
    msqsCodGrupoAval = "" 'UPGRADE_WARNING: Não pode ser verificada se a cadeia de tamanho nulo é a inicialização padrão do componente. Clique aqui para obter mais: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
    msqsCodQuisito = "" 'UPGRADE_WARNING: Não pode ser verificada se a cadeia de tamanho nulo é a inicialização padrão do componente. Clique aqui para obter mais: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
    msqsDenomQuisito = "" 'UPGRADE_WARNING: Não pode ser verificada se a cadeia de tamanho nulo é a inicialização padrão do componente. Clique aqui para obter mais: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
    mcadCodDetAssunto = "" 'UPGRADE_WARNING: Não pode ser verificada se a cadeia de tamanho nulo é a inicialização padrão do componente. Clique aqui para obter mais: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
    mcadDenominacao = "" 'UPGRADE_WARNING: Não pode ser verificada se a cadeia de tamanho nulo é a inicialização padrão do componente. Clique aqui para obter mais: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
    Class_Initialize_VB6()
  End Sub

  ''' <summary>
  ''' GC.SuppressFinalize tells the runtime not to finalize this object, since the cleanup has just
  ''' been run.
  ''' </summary>
  Public Overloads Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

  Protected Overridable Overloads Sub Dispose(disposing As Boolean)
    Call Class_Terminate_VB6()
  End Sub

End Class
