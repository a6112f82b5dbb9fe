' Maps rows of the SAU_CIPA_MEMBRO table, keyed by company code, CIPA code and person code, onto
' private fields exposed as properties. MontaSet loads the row matching the key into the fields,
' LeProximo advances the open recordset, BuscaChave records whether the key exists, Salva inserts
' or updates from the fields, and Exclui deletes by key. Each SQL statement is built as marked-up
' text and passed to oSQL.CR_Traduz, and the CR_SQLGerado text it produces is what runs on the
' connection. MontaSet and BuscaChave refuse to run until BDConexao and BDClasse are set, and
' Salva refuses to run until BuscaChave has succeeded. Outcomes are read through Retorno.
Imports VBLibrary.VB6Methods

Friend Class o77SauCipaMembro
    Implements IDisposable
    Private Const ctObj As String = "o77SauCipaMembro"
    ''' <summary>
    ''' Answer from the last completed BuscaChave: True when a row with the current key was found.
    ''' Salva uses it to choose between insert and update.
    ''' </summary>
    Private mChaveExiste As Boolean = False
    ''' <summary>
    ''' Set to True only at the end of a BuscaChave whose query ran, and Salva refuses to write
    ''' while it is False. It keeps its value when the key properties are changed afterwards.
    ''' </summary>
    Private mBuscaChave As Boolean = False
    Private mCnx As ADODB.Connection = Nothing
    ''' <summary>
    ''' Recordset opened by MontaSet and walked by LeProximo; sMoveDados copies its current row into
    ''' the fields.
    ''' </summary>
    Private mDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Outcome code exposed as Retorno: 0 after a successful read, save or delete, 1 when no row is
    ''' available, and 2 after a reported error.
    ''' </summary>
    Private mRetorno As Short
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' -1 means BDClasse has not been set; MontaSet and BuscaChave stop with error 1020 in that
    ''' state.
    ''' </summary>
    Private mTipoBanco As Short = -1

    Private mcipCodEmpresa As String = ""
    Private mcipCodCIPA As String = ""
    Private mcipCodPessoa As Integer
    Private mcipCodCargoCIPA As String = ""
    ''' <summary>
    ''' Held as Object so that a read can store either the column's date value or an empty string
    ''' for a database NULL. Salva checks it before writing, as it does the next field.
    ''' </summary>
    Private mcipDataFimMandato As Object
    Private mcipDataFimEstabilidade As Object
    Private mcipObservacao As String = ""
    Private mcipESDataIniEstabilidade As String = ""
    Private mcipESObservacao1 As String = ""
    Private mcipESObservacao2 As String = ""
    Private mcipESObservacao3 As String = ""
    Private mcipESObservacao4 As String = ""
    Private mcipESIndEstabilidade As Short
    Private mcipESTipoMembro As Short
    Private mcipVotos As Integer
    Private mcipSituacao As Short


    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mcipCodEmpresa
        End Get
        Set
            mcipCodEmpresa = Value
        End Set
    End Property

    Public Property CodCIPA() As String
        Get
            CodCIPA = mcipCodCIPA
        End Get
        Set
            mcipCodCIPA = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mcipCodPessoa
        End Get
        Set
            mcipCodPessoa = Value
        End Set
    End Property

    Public Property CodCargoCIPA() As String
        Get
            CodCargoCIPA = mcipCodCargoCIPA
        End Get
        Set
            mcipCodCargoCIPA = Value
        End Set
    End Property

    Public Property DataFimMandato() As Object
        Get
            DataFimMandato = mcipDataFimMandato
        End Get
        Set
            mcipDataFimMandato = Value
        End Set
    End Property

    Public Property DataFimEstabilidade() As Object
        Get
            DataFimEstabilidade = mcipDataFimEstabilidade
        End Get
        Set
            mcipDataFimEstabilidade = Value
        End Set
    End Property

    Public Property Observacao() As String
        Get
            Observacao = mcipObservacao
        End Get
        Set
            mcipObservacao = Value
        End Set
    End Property

    Public Property ESDataIniEstabilidade() As String
        Get
            ESDataIniEstabilidade = mcipESDataIniEstabilidade
        End Get
        Set
            mcipESDataIniEstabilidade = Value
        End Set
    End Property

    Public Property ESObservacao1() As String
        Get
            ESObservacao1 = mcipESObservacao1
        End Get
        Set
            mcipESObservacao1 = Value
        End Set
    End Property

    Public Property ESObservacao2() As String
        Get
            ESObservacao2 = mcipESObservacao2
        End Get
        Set
            mcipESObservacao2 = Value
        End Set
    End Property

    Public Property ESObservacao3() As String
        Get
            ESObservacao3 = mcipESObservacao3
        End Get
        Set
            mcipESObservacao3 = Value
        End Set
    End Property

    Public Property ESObservacao4() As String
        Get
            ESObservacao4 = mcipESObservacao4
        End Get
        Set
            mcipESObservacao4 = Value
        End Set
    End Property

    Public Property ESIndEstabilidade() As Short
        Get
            ESIndEstabilidade = mcipESIndEstabilidade
        End Get
        Set
            mcipESIndEstabilidade = Value
        End Set
    End Property

    Public Property ESTipoMembro() As Short
        Get
            ESTipoMembro = mcipESTipoMembro
        End Get
        Set
            mcipESTipoMembro = Value
        End Set
    End Property

    Public Property Votos() As Integer
        Get
            Votos = mcipVotos
        End Get
        Set
            mcipVotos = Value
        End Set
    End Property

    Public Property Situacao() As Short
        Get
            Situacao = mcipSituacao
        End Get
        Set
            mcipSituacao = Value
        End Set
    End Property


    ''' <summary>
    ''' Every statement in this class executes on the connection given here, and MontaSet and
    ''' BuscaChave report error 1002 while it is Nothing.
    ''' </summary>
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set
            mCnx = New ADODB.Connection
            mCnx = Value
            mTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set
            mTotalSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Any value other than -1 lets MontaSet and BuscaChave proceed; elsewhere in this class the
    ''' value is only compared with -1.
    ''' </summary>
    Public WriteOnly Property BDClasse() As Short
        Set
            mTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set
            mOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads the row matching CodEmpresa, CodCIPA and CodPessoa into the fields and keeps the
    ''' recordset in mDset for LeProximo. When no row matches, Retorno becomes 1 and the fields keep
    ''' their previous values; any error gives Retorno 2.
    ''' </summary>
    Public Sub MontaSet()
        On Error GoTo Erro_

        Dim lSql As String = ""

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", vbCritical, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", vbCritical, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' The previous recordset reference is replaced, so a later LeProximo walks only this new
        ' result.
        mDset = Nothing
        mDset = New ADODB.Recordset

        lSql = "SELECT * FROM SAU_CIPA_MEMBRO"

        ' Text values go inside $[ ] and numbers follow %, and CR_Traduz turns these markers into
        ' real SQL. For example, company 01, CIPA A and person 7 give cipCodEmpresa =$[01] AND
        ' cipCodCIPA =$[A] AND cipCodPessoa = %7.
        lSql = lSql & " WHERE "
        lSql = lSql & " cipCodEmpresa =$[" & mcipCodEmpresa & "]"
        lSql = lSql & " AND cipCodCIPA =$[" & mcipCodCIPA & "]"
        lSql = lSql & " AND cipCodPessoa = %" & mcipCodPessoa

        With oSQL
            If .CR_Traduz(lSql, False) Then
                ' The recordset returned by Execute starts on its first row, or at EOF when
                ' nothing matched, which the next check relies on.
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, _
                     vbCritical, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()

        Exit Sub
Erro_:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MontaSet", 0)
        mRetorno = 2
    End Sub


    ''' <summary>
    ''' Runs the same key query as MontaSet but only tests for a row, without touching the fields,
    ''' and stores the answer in mChaveExiste. It returns False both when the key is absent and when
    ''' the query could not run; only mBuscaChave tells these two cases apart for Salva.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo Erro_

        Dim lSql As String = ""

        ' Cleared first so that any early exit leaves Salva blocked instead of relying on an older
        ' lookup.
        mBuscaChave = False
        BuscaChave = False

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", vbCritical, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", vbCritical, "Método: BuscaChave", 1)
            Exit Function
        End If

        lSql = "SELECT * FROM SAU_CIPA_MEMBRO"

        lSql = lSql & " WHERE "
        lSql = lSql & " cipCodEmpresa =$[" & mcipCodEmpresa & "]"
        lSql = lSql & " AND cipCodCIPA =$[" & mcipCodCIPA & "]"
        lSql = lSql & " AND cipCodPessoa = %" & mcipCodPessoa

        Dim lDset As ADODB.Recordset

        With oSQL
            If .CR_Traduz(lSql, False) Then
                lDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, _
                     vbCritical, "Método: BuscaChave", 0)
                ' A failed translation skips the line that sets mBuscaChave, so Salva stays
                ' blocked.
                GoTo ExitP
            End If
        End With


        If lDset.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        ' Marks that the lookup ran, which Salva requires.
        mBuscaChave = True
ExitP:
        ' The translation-failure path, the normal path and the error handler all pass through
        ' here, and the local recordset is closed because only the presence of a row was needed.
        If lDset IsNot Nothing AndAlso lDset.State = ADODB.ObjectStateEnum.adStateOpen Then lDset.Close()
        lDset = Nothing
        Exit Function
Erro_:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume ExitP
    End Function

    ''' <summary>
    ''' Writes the fields to the table. A pModo of 1 requests an insert and any other value requests
    ''' an update, and each is allowed only when it agrees with the last BuscaChave. Retorno ends as
    ''' 0 when the statement ran and 2 otherwise.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo Erro_

        Dim lSql As String = ""

        If mBuscaChave = False Then
            Call oErr.CR_ExibeErros(1024, "", vbCritical, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If


        Dim lModo As Short

        ' Example: BuscaChave found no row and pModo is 1, so lModo becomes 1 and an INSERT is
        ' built, while pModo 0 in that state gives error 45. When the row exists, pModo 1 gives
        ' error 15 and any other pModo gives an UPDATE.
        If Not mChaveExiste Then
            If pModo = 1 Then
                lModo = 1
            Else
                Call oErr.CR_ExibeErros(45, "", vbCritical, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                Call oErr.CR_ExibeErros(15, "", vbCritical, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                lModo = 0
            End If
        End If

' Restart point for the error handler: from here the statement is rebuilt from the current field
' values and executed again.
Grava:
        If lModo = 1 Then

            lSql = "INSERT INTO SAU_CIPA_MEMBRO("
            lSql = lSql & "cipCodEmpresa,"
            lSql = lSql & "cipCodCIPA,"
            lSql = lSql & "cipCodPessoa,"
            lSql = lSql & "cipCodCargoCIPA,"
            lSql = lSql & "cipDataFimMandato,"
            lSql = lSql & "cipDataFimEstabilidade,"
            lSql = lSql & "cipObservacao,"
            lSql = lSql & "cipESDataIniEstabilidade,"
            lSql = lSql & "cipESObservacao1,"
            lSql = lSql & "cipESObservacao2,"
            lSql = lSql & "cipESObservacao3,"
            lSql = lSql & "cipESObservacao4,"
            lSql = lSql & "cipESIndEstabilidade,"
            lSql = lSql & "cipESTipoMembro,"
            lSql = lSql & "cipVotos,"
            lSql = lSql & "cipSituacao)"
            lSql = lSql & " VALUES ("
            lSql = lSql & "$[" & mcipCodEmpresa & "],"
            lSql = lSql & "$[" & mcipCodCIPA & "],"
            lSql = lSql & "%" & mcipCodPessoa & ","
            lSql = lSql & "$[" & mcipCodCargoCIPA & "],"
            ' Blank dates, such as the empty string that sMoveDados stores for a NULL column, are
            ' inserted as NULL. Other values are sent after the @ date marker.
            If CStr(Trim(mcipDataFimMandato)) = "" Then
                lSql = lSql & "NULL,"
            Else
                lSql = lSql & "@" & mcipDataFimMandato & ","
            End If
            If CStr(Trim(mcipDataFimEstabilidade)) = "" Then
                lSql = lSql & "NULL,"
            Else
                lSql = lSql & "@" & mcipDataFimEstabilidade & ","
            End If
            lSql = lSql & "$[" & mcipObservacao & "],"
            lSql = lSql & "$[" & mcipESDataIniEstabilidade & "],"
            lSql = lSql & "$[" & mcipESObservacao1 & "],"
            lSql = lSql & "$[" & mcipESObservacao2 & "],"
            lSql = lSql & "$[" & mcipESObservacao3 & "],"
            lSql = lSql & "$[" & mcipESObservacao4 & "],"
            lSql = lSql & "%" & mcipESIndEstabilidade & ","
            lSql = lSql & "%" & mcipESTipoMembro & ","
            lSql = lSql & "%" & mcipVotos & ","
            lSql = lSql & "%" & mcipSituacao & ")"
        Else

            lSql = "UPDATE SAU_CIPA_MEMBRO SET "
            lSql = lSql & "cipCodCargoCIPA =$[" & mcipCodCargoCIPA & "],"
            ' The update path tests with IsDate6 instead, so any value that IsDate6 rejects is
            ' written as NULL.
            If Not IsDate6(mcipDataFimMandato) Then
                lSql = lSql & "cipDataFimMandato = NULL,"
            Else
                lSql = lSql & "cipDataFimMandato = @" & mcipDataFimMandato & ","
            End If
            If Not IsDate6(mcipDataFimEstabilidade) Then
                lSql = lSql & "cipDataFimEstabilidade = NULL,"
            Else
                lSql = lSql & "cipDataFimEstabilidade = @" & mcipDataFimEstabilidade & ","
            End If
            lSql = lSql & "cipObservacao =$[" & mcipObservacao & "],"
            lSql = lSql & "cipESDataIniEstabilidade =$[" & mcipESDataIniEstabilidade & "],"
            lSql = lSql & "cipESObservacao1 =$[" & mcipESObservacao1 & "],"
            lSql = lSql & "cipESObservacao2 =$[" & mcipESObservacao2 & "],"
            lSql = lSql & "cipESObservacao3 =$[" & mcipESObservacao3 & "],"
            lSql = lSql & "cipESObservacao4 =$[" & mcipESObservacao4 & "],"
            lSql = lSql & "cipESIndEstabilidade = %" & mcipESIndEstabilidade & ","
            lSql = lSql & "cipESTipoMembro = %" & mcipESTipoMembro & ","
            lSql = lSql & "cipVotos = %" & mcipVotos & ","
            lSql = lSql & "cipSituacao = %" & mcipSituacao

            ' Key columns appear only in the WHERE clause, so an update never changes the key.
            ' Changing the key properties makes the update target a different row.
            lSql = lSql & " WHERE "
            lSql = lSql & " cipCodEmpresa =$[" & mcipCodEmpresa & "]"
            lSql = lSql & " AND cipCodCIPA =$[" & mcipCodCIPA & "]"
            lSql = lSql & " AND cipCodPessoa = %" & mcipCodPessoa

        End If

        With oSQL
            If .CR_Traduz(lSql, False) Then
                ' mChaveExiste is not changed after the write and keeps the value from the last
                ' BuscaChave.
                mCnx.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, _
                     vbCritical, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0
ExitP:
        Exit Sub
Erro_:
        ' When the error report returns 4, execution resumes at Grava and the statement is built
        ' and run again. Any other answer ends with Retorno 2.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Salva", 0) = 4 Then
            Resume Grava
        End If

        mRetorno = 2
        Resume ExitP

    End Sub

    ''' <summary>
    ''' Copies the current row of mDset into the fields. A database NULL becomes an empty string for
    ''' text and date fields and 0 for numeric fields. MontaSet and LeProximo both fill the fields
    ''' through this method.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Erro_

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        ElseIf mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mDset.Fields("cipCodEmpresa").Value) Then
            mcipCodEmpresa = ""
        Else
            mcipCodEmpresa = mDset.Fields("cipCodEmpresa").Value
        End If

        If IsDBNull(mDset.Fields("cipCodCIPA").Value) Then
            mcipCodCIPA = ""
        Else
            mcipCodCIPA = mDset.Fields("cipCodCIPA").Value
        End If

        If IsDBNull(mDset.Fields("cipCodPessoa").Value) Then
            mcipCodPessoa = 0
        Else
            mcipCodPessoa = mDset.Fields("cipCodPessoa").Value
        End If

        If IsDBNull(mDset.Fields("cipCodCargoCIPA").Value) Then
            mcipCodCargoCIPA = ""
        Else
            mcipCodCargoCIPA = mDset.Fields("cipCodCargoCIPA").Value
        End If

        ' A NULL date becomes an empty string, which the insert path of Salva writes back as NULL.
        If IsDBNull(mDset.Fields("cipDataFimMandato").Value) Then
            mcipDataFimMandato = ""
        Else
            mcipDataFimMandato = mDset.Fields("cipDataFimMandato").Value
        End If

        If IsDBNull(mDset.Fields("cipDataFimEstabilidade").Value) Then
            mcipDataFimEstabilidade = ""
        Else
            mcipDataFimEstabilidade = mDset.Fields("cipDataFimEstabilidade").Value
        End If

        If IsDBNull(mDset.Fields("cipObservacao").Value) Then
            mcipObservacao = ""
        Else
            mcipObservacao = mDset.Fields("cipObservacao").Value
        End If

        If IsDBNull(mDset.Fields("cipESDataIniEstabilidade").Value) Then
            mcipESDataIniEstabilidade = ""
        Else
            mcipESDataIniEstabilidade = mDset.Fields("cipESDataIniEstabilidade").Value
        End If

        If IsDBNull(mDset.Fields("cipESObservacao1").Value) Then
            mcipESObservacao1 = ""
        Else
            mcipESObservacao1 = mDset.Fields("cipESObservacao1").Value
        End If

        If IsDBNull(mDset.Fields("cipESObservacao2").Value) Then
            mcipESObservacao2 = ""
        Else
            mcipESObservacao2 = mDset.Fields("cipESObservacao2").Value
        End If

        If IsDBNull(mDset.Fields("cipESObservacao3").Value) Then
            mcipESObservacao3 = ""
        Else
            mcipESObservacao3 = mDset.Fields("cipESObservacao3").Value
        End If

        If IsDBNull(mDset.Fields("cipESObservacao4").Value) Then
            mcipESObservacao4 = ""
        Else
            mcipESObservacao4 = mDset.Fields("cipESObservacao4").Value
        End If

        If IsDBNull(mDset.Fields("cipESIndEstabilidade").Value) Then
            mcipESIndEstabilidade = 0
        Else
            mcipESIndEstabilidade = mDset.Fields("cipESIndEstabilidade").Value
        End If

        If IsDBNull(mDset.Fields("cipESTipoMembro").Value) Then
            mcipESTipoMembro = 0
        Else
            mcipESTipoMembro = mDset.Fields("cipESTipoMembro").Value
        End If

        If IsDBNull(mDset.Fields("cipVotos").Value) Then
            mcipVotos = 0
        Else
            mcipVotos = mDset.Fields("cipVotos").Value
        End If

        If IsDBNull(mDset.Fields("cipSituacao").Value) Then
            mcipSituacao = 0
        Else
            mcipSituacao = mDset.Fields("cipSituacao").Value
        End If


        mRetorno = 0
        Exit Sub
Erro_:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MoveDados", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes the row matching the current key fields without consulting BuscaChave. Retorno is 0
    ''' whenever the statement executes, whether or not a row matched.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo Erro_

        Dim lSql As String

        lSql = "DELETE FROM SAU_CIPA_MEMBRO"
        lSql = lSql & " WHERE "
        lSql = lSql & " cipCodEmpresa =$[" & mcipCodEmpresa & "]"
        lSql = lSql & " AND cipCodCIPA =$[" & mcipCodCIPA & "]"
        lSql = lSql & " AND cipCodPessoa = %" & mcipCodPessoa

        With oSQL
            If .CR_Traduz(lSql, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, _
                     vbCritical, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0
        Exit Sub
Erro_:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Exclui", 0)
        mRetorno = 2
    End Sub


    ''' <summary>
    ''' Advances the recordset opened by MontaSet and loads the next row into the fields. Retorno is
    ''' 1 when no recordset exists or the end has been reached. Because of On Error Resume Next,
    ''' errors in this method are not passed to oErr.
    ''' </summary>
    Public Sub LeProximo()
        On Error Resume Next

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        mDset.MoveNext()

        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()
    End Sub


    Private Sub Class_Initialize_VB6()


    End Sub

    ''' <summary>
    ''' Drops this object's references to the recordset and the connection.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        mDset = Nothing
        mCnx = Nothing

    End Sub

    ''' <summary>
    ''' Class_Initialize_VB6 is empty, so a new object starts with the field defaults declared
    ''' above, including mTipoBanco at -1.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Both Dispose overloads end in Class_Terminate_VB6, whatever the value of the disposing flag.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
