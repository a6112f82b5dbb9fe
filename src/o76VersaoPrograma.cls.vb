Option Strict Off
Option Explicit On

''' <summary>
''' Keeps one row per program name in SIS_VERSAO_PROGRAMA, holding version, size and date/time text.
''' Retorno follows 0 loaded or saved, 1 not found, 2 error.
''' </summary>
Friend Class o76VersaoPrograma
  '--------------------------------------------------------------------------------
  ' VB Objeto ---> SIS_VERSAO_PROGRAMA
  ' Data/Hora:   14/09/07 14:39
  '--------------------------------------------------------------------------------
  Private mvarCn As ADODB.Connection
  Private mvarDset As ADODB.Recordset
  'Variaveis de Status
  Private mvarRetorno As Short
  Private mvarTotalSet As Boolean
  Private mvarOrdemSet As Short
  Private mvarTipoBanco As Short
  'Demais Variaveis
  Private mvpgNomePrograma As String
  Private mvpgVersao As String
  Private mvpgTamanho As Integer
  Private mvpgDataHora As String

  Public Property NomePrograma() As String
    Get
      NomePrograma = mvpgNomePrograma
    End Get
    Set(ByVal Value As String)
      mvpgNomePrograma = Value
    End Set
  End Property
  '----------------------------------------------------------------------------
  Public Property VERSAO() As String
    Get
      VERSAO = mvpgVersao
    End Get
    Set(ByVal Value As String)
      mvpgVersao = Value
    End Set
  End Property
  '----------------------------------------------------------------------------
  Public Property Tamanho() As Integer
    Get
      Tamanho = mvpgTamanho
    End Get
    Set(ByVal Value As Integer)
      mvpgTamanho = Value
    End Set
  End Property
  '----------------------------------------------------------------------------
  Public Property DataHora() As String
    Get
      DataHora = mvpgDataHora
    End Get
    Set(ByVal Value As String)
      mvpgDataHora = Value
    End Set
  End Property
  '----------------------------------------------------------------------------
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
  '--------------------------------------------------------------------------------
  Public Sub MontaSet()
    Dim lstrSQL As String

    On Error GoTo MontaSet_Error

    lstrSQL = ""

    If mvarCn Is Nothing Then
      ' A missing connection is shown in a message box. Other errors go through CR_TrataErros.
      VBLibrary.VB6Methods.MsgBox6("oVersaoPrograma:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
      mvarRetorno = 2
      Exit Sub
    End If

    If Not IsNothing(mvarDset) Then
      If mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
    End If
    mvarDset = Nothing
    'UPGRADE_WARNING: o objeto mvarDset já foi liberado. Referenciá-lo pode provocar um comportamento inesperado. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
    mvarDset = New ADODB.Recordset

    lstrSQL = "SELECT * FROM SIS_VERSAO_PROGRAMA"

    ' The key is the first 8 characters, as Salva stores it.
    lstrSQL = lstrSQL & " WHERE vpgNomePrograma ='" & Replace(Left(mvpgNomePrograma, 8), "'", "''") & "'"

    mvarDset = mvarCn.Execute(lstrSQL, , 0)
    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If

    sMoveDados()

    Exit Sub

MontaSet_Error:

    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
    mvarRetorno = 2

    Exit Sub

  End Sub

  Public Sub Salva()
    Dim lstrSQL As String
    Dim lModo As Short
    Dim lDset As ADODB.Recordset

    On Error GoTo Salva_Error

Salva_Busca:

    lstrSQL = "SELECT * FROM SIS_VERSAO_PROGRAMA"

    ' The key is the first 8 characters, e.g. "ABCDEFGHIJ" is stored as "ABCDEFGH". The same cut
    ' is used in the check, the insert and the update, so all three address the same row.
    lstrSQL = lstrSQL & " WHERE vpgNomePrograma ='" & Replace(Left(mvpgNomePrograma, 8), "'", "''") & "'"

    ' Salva does its own existence check instead of needing BuscaChave: it inserts when no row is
    ' found and updates otherwise.
    lDset = mvarCn.Execute(lstrSQL, , 0)
    If lDset.EOF Then
      lModo = 1
    Else
      lModo = 0
    End If

' The error handler resumes here when CR_TrataErros returns 4. The statement is then rebuilt and
' retried with the same lModo, and this repeats as long as 4 comes back.
Salva_Grava:
    If lModo = 1 Then

      lstrSQL = "INSERT INTO SIS_VERSAO_PROGRAMA("
      lstrSQL = lstrSQL & "vpgNomePrograma,"
      lstrSQL = lstrSQL & "vpgVersao,"
      lstrSQL = lstrSQL & "vpgTamanho,"
      lstrSQL = lstrSQL & "vpgDataHora)"
      lstrSQL = lstrSQL & " VALUES ("
      lstrSQL = lstrSQL & "'" & Replace(Left(mvpgNomePrograma, 8), "'", "''") & "',"
      lstrSQL = lstrSQL & "'" & Replace(mvpgVersao, "'", "''") & "',"
      ' Tamanho is written as a bare number with no quotes.
      lstrSQL = lstrSQL & mvpgTamanho & ","
      lstrSQL = lstrSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mvpgDataHora) & "')"

    Else

      lstrSQL = "UPDATE SIS_VERSAO_PROGRAMA SET "

      lstrSQL = lstrSQL & "vpgVersao ='" & Replace(mvpgVersao, "'", "''") & "',"
      lstrSQL = lstrSQL & "vpgTamanho = " & mvpgTamanho & ","
      lstrSQL = lstrSQL & "vpgDataHora ='" & CR77Lib.oLib.CR_fCheckTexto(mvpgDataHora) & "'"

      lstrSQL = lstrSQL & " WHERE "
      lstrSQL = lstrSQL & " vpgNomePrograma ='" & Replace(Left(mvpgNomePrograma, 8), "'", "''") & "'"

    End If

    mvarCn.Execute(lstrSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

    mvarRetorno = 0

Salva_Resume:
    ' The check recordset is closed on every way out, including after an error. If the error came
    ' before it was assigned, it is Nothing and is skipped.
    If Not IsNothing(lDset) Then
      lDset.Close()
    End If
    'UPGRADE_NOTE: O objeto lDset não pode ser destruído até que seja efetuado o processo de coleta de lixo. Clique aqui para obter mais: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    lDset = Nothing

    Exit Sub

Salva_Error:

    ' A return of 4 retries the check if it had not completed, otherwise the write. Any other value ends with Retorno 2.
    If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva Programa: " & mvpgNomePrograma) = 4 Then
      If IsNothing(lDset) Then
        Resume Salva_Busca
      End If
      Resume Salva_Grava
    End If

    mvarRetorno = 2
    Resume Salva_Resume

  End Sub

  ''' <summary>
  ''' Guards against Nothing and EOF itself because it may be called without a fresh MontaSet. Null
  ''' columns become "" or 0.
  ''' </summary>
  Private Sub sMoveDados()
    On Error GoTo sMoveDados_Error

    If mvarDset Is Nothing Then
      mvarRetorno = 1
      Exit Sub
    End If

    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If

    If IsDBNull(mvarDset.Fields("vpgNomePrograma").Value) Then
      mvpgNomePrograma = ""
    Else
      mvpgNomePrograma = mvarDset.Fields("vpgNomePrograma").Value
    End If

    If IsDBNull(mvarDset.Fields("vpgVersao").Value) Then
      mvpgVersao = ""
    Else
      mvpgVersao = mvarDset.Fields("vpgVersao").Value
    End If

    If IsDBNull(mvarDset.Fields("vpgTamanho").Value) Then
      mvpgTamanho = 0
    Else
      mvpgTamanho = mvarDset.Fields("vpgTamanho").Value
    End If

    If IsDBNull(mvarDset.Fields("vpgDataHora").Value) Then
      mvpgDataHora = ""
    Else
      mvpgDataHora = mvarDset.Fields("vpgDataHora").Value
    End If

    mvarRetorno = 0
    Exit Sub

sMoveDados_Error:

    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
    mvarRetorno = 2

    Exit Sub

  End Sub

  Private Sub Class_Initialize_VB6()
    'Valores Padrão
    mvarCn = Nothing
    mvarDset = Nothing
    mvarTipoBanco = -1

  End Sub

  Private Sub Class_Terminate_VB6()

    On Error Resume Next

    ' State 1 is adStateOpen, so only an open set is closed. Any error here is ignored.
    If Not IsNothing(mvarDset) And mvarDset.State = 1 Then
      mvarDset.Close()
    End If

    'UPGRADE_NOTE: O objeto mvarDset não pode ser destruído até que seja efetuado o processo de coleta de lixo. Clique aqui para obter mais: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    mvarDset = Nothing

  End Sub

  Public Sub New()
    MyBase.New()
    mvarTipoBanco = -1
    mvpgNomePrograma = "" 'UPGRADE_WARNING: Não pode ser verificada se a cadeia de tamanho nulo é a inicialização padrão do componente. Clique aqui para obter mais: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
    mvpgVersao = "" 'UPGRADE_WARNING: Não pode ser verificada se a cadeia de tamanho nulo é a inicialização padrão do componente. Clique aqui para obter mais: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
    mvpgDataHora = "" 'UPGRADE_WARNING: Não pode ser verificada se a cadeia de tamanho nulo é a inicialização padrão do componente. Clique aqui para obter mais: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
    Class_Initialize_VB6()
  End Sub

End Class
