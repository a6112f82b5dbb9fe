' Inserts and reads rows of PARAMETRO_INSTALACAO, each made of a sequence number, a parameter name
' and its content, all held in the properties. Salva inserts the current values. Abre opens all
' rows ordered by sequence number and loads the first, and each LeProximo then loads the next, so
' Abre must come first. Results are reported through Retorno rather than raised.
Option Strict Off
Option Explicit On

Imports ADODB

Friend Class o76ParametroInicializacao
    Implements System.IDisposable

    ''' <summary>
    ''' Salva and Abre do not read this connection; both run on CR77LibLogin.HSIS.BDConexao.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset

    Private mvarBDClasse As Short
    Private mvarParNroSeq As Short
    Private mvarNomeParam As String = ""
    Private mvarParConteudo As String = ""
    ''' <summary>
    ''' 0 on success, 1 when no row is left, 2 after an error in Salva or Abre, -1 after an error in
    ''' LeProximo.
    ''' </summary>
    Private mvarRetorno As Short

    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property

    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mvarBDClasse = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public Property NomeParam() As String
        Get
            NomeParam = mvarNomeParam
        End Get
        Set(ByVal Value As String)
            mvarNomeParam = Value
        End Set
    End Property

    Public Property NroParam() As Short
        Get
            NroParam = mvarParNroSeq
        End Get
        Set(ByVal Value As Short)
            mvarParNroSeq = Value
        End Set
    End Property

    Public Property Conteudo() As String
        Get
            Conteudo = mvarParConteudo
        End Get
        Set(ByVal Value As String)
            mvarParConteudo = Value
        End Set
    End Property

    Public Sub Salva()
        On Error GoTo TrataErro

        Dim mvarSql As String

        'Confecciona o SQL
        mvarSql = "INSERT INTO PARAMETRO_INSTALACAO"
        mvarSql = mvarSql & "(parInsNroSequencial,parInsNomeParametro,parInsConteudoParam)"
        mvarSql = mvarSql & "VALUES("
        ' Only the quoted text values have their single quotes doubled, so a content of ab'c is
        ' written as 'ab''c'.
        mvarSql = mvarSql & mvarParNroSeq & ","
        mvarSql = mvarSql & "'" & Replace(mvarNomeParam, "'", "''") & "',"
        mvarSql = mvarSql & "'" & Replace(mvarParConteudo, "'", "''") & "')"

        ' Nothing checks for an existing row first, so a duplicate sequence number is left to the
        ' database; its error ends in TrataErro with Retorno 2.
        Call CR77LibLogin.HSIS.BDConexao.Execute(mvarSql)

        mvarRetorno = 0

TrataSaida:
        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, _
        16, "Método: Salva", 0)

        mvarRetorno = 2
    End Sub

    Public Sub Abre()
        On Error GoTo TrataErro

        Dim mvarSql As String

        mvarSql = "SELECT * FROM PARAMETRO_INSTALACAO "
        mvarSql = mvarSql & " ORDER BY parInsNroSequencial"

        If Not mvarDset Is Nothing Then
            ' Closing the earlier recordset lets a second Abre restart from the lowest sequence
            ' number.
            If mvarDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mvarDset.Close()
        End If

        mvarDset = CR77LibLogin.HSIS.BDConexao.Execute(mvarSql, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            mvarParNroSeq = mvarDset.Fields("parInsNroSequencial").Value
            ' Prefixing an empty string turns a Null column into an empty string; only the content
            ' is trimmed.
            mvarNomeParam = "" & mvarDset.Fields("parInsNomeParametro").Value
            mvarParConteudo = Trim("" & mvarDset.Fields("parInsConteudoParam").Value)
            mvarRetorno = 0
        End If

TrataSaida:
        Exit Sub

TrataErro:
        ' No message is shown here, unlike Salva.
        mvarRetorno = 2
    End Sub

    Public Sub LeProximo()
        On Error GoTo TrataErro

        ' The move comes before the read because Abre already loaded the first row; without a
        ' prior Abre the recordset is Nothing, and the error leaves Retorno at -1.
        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
            GoTo TrataSaida
        End If

        mvarParNroSeq = mvarDset.Fields("parInsNroSequencial").Value
        mvarNomeParam = "" & mvarDset.Fields("parInsNomeParametro").Value
        mvarParConteudo = Trim("" & mvarDset.Fields("parInsConteudoParam").Value)

        mvarRetorno = 0

TrataSaida:
        Exit Sub

TrataErro:
        mvarRetorno = -1
    End Sub

    Private Sub Class_Initialize_VB6()
        On Error Resume Next
        mvarDset = Nothing
    End Sub

    ''' <summary>
    ''' The recordset is closed and its reference dropped. The connection is left alone.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            If mvarDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub


#Region "Dispose"

    Sub New()
        Class_Initialize_VB6()
    End Sub


    ' Esta rotina é chamada para liberar os recursos não serão usados.
    '    Porém será garantido o Dispose caso ele não seja chamado explicitamente
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The flag is not read, so both Dispose paths close the recordset the same way.
        Class_Terminate_VB6()
    End Sub

#Region " IDisposable Support "

    ' Visual Basic adicionou este código para permitir a detecção correta da chamada de Dispose.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub

#End Region
#End Region

End Class
