' Reads and writes answer rows of SAU_AVALIACAO_QUISITOS for one person, keyed by person, exam
' code, exam date, group code and question code, with the key and answer values held in private
' fields behind properties. BD and TipoBanco must be set before any query. MontaSet builds a
' SELECT from the current fields, keeps the recordset open, and copies its first row into the
' fields through sMoveDados; LeProximo then steps through the rest. To save, call BuscaChave first
' to record whether the key already exists; Salva then chooses INSERT or UPDATE from that result
' and its mode argument, and Exclui deletes by the same key. Results come back through Retorno
' rather than exceptions: 0 success, 1 no row, 2 error, and 15 or 45 for rejected Salva modes.
Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Imports CR77Lib.oLib
Imports CR77Lib.oErr
Friend Class oSauAvalQues
    Implements System.IDisposable

    ''' <summary>
    ''' Holds the result of the last successful BuscaChave; Salva reads it to choose between INSERT
    ''' and UPDATE.
    ''' </summary>
    Private mvarChaveExiste As Boolean = False
    ''' <summary>
    ''' Becomes True once BuscaChave has run its query without error, and goes back to False only
    ''' when BuscaChave fails. Salva refuses to run while it is False, but changing key properties
    ''' afterwards does not clear it.
    ''' </summary>
    Private mvarBuscaChave As Boolean = False

    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Recordset that MontaSet leaves open so LeProximo can walk it row by row. It is closed before
    ''' each new MontaSet query and on Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Status code of the last operation: 0 success, 1 no row or end of set, 2 error or missing
    ''' setup; Salva also returns 15 and 45.
    ''' </summary>
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short

    ''' <summary>
    ''' A value of -1 means not set; MontaSet and BuscaChave stop with a message while it stays -1.
    ''' The value is also passed to every date-formatting helper.
    ''' </summary>
    Private mvarTipoBanco As Short = -1

    Private msaqCodPessoa As Integer 'local copy
    Private msaqCodExameMedico As String = "" 'local copy
    ''' <summary>
    ''' Holds either a blank string or a date; a blank value is matched as NULL in every key filter,
    ''' and sMoveDados stores a NULL column as "".
    ''' </summary>
    Private msaqDataExame As Object 'local copy
    Private msaqCodGrupoAval As String = "" 'local copy
    Private msaqCodQuesito As String = "" 'local copy
    Private msaqRespCodigo As Short 'local copy
    Private msaqRespTextoCurta As String = "" 'local copy
    Private msaqRespInteiro As Short 'local copy
    Private msaqRespDecimal As Double 'local copy
    ''' <summary>
    ''' A blank value is written as NULL; sMoveDados also turns a NULL column into "".
    ''' </summary>
    Private msaqRespData As Object 'local copy

    Private msavDataInicio As Object 'local copy
    Private msavDataFinal As Object 'local copy
    ''' <summary>
    ''' A value of 1 switches MontaSet from an exact-key lookup to a list of all of the person's
    ''' answers.
    ''' </summary>
    Private msavIdHstAvl As Short 'local copy
    Private msqsDenomQuisito As String = "" 'local copy
    Private mstqTipoResposta As Short 'local copy
    Private msqsTipoQuestao As Short 'local copy

    Public WriteOnly Property DataFinal() As Object
        Set(ByVal Value As Object)
            msavDataFinal = Value
        End Set
    End Property

    Public WriteOnly Property DataInicio() As Object
        Set(ByVal Value As Object)
            msavDataInicio = Value
        End Set
    End Property

    Public WriteOnly Property IdHstAvl() As Short
        Set(ByVal Value As Short)
            msavIdHstAvl = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = msaqCodPessoa
        End Get
        Set(ByVal Value As Integer)
            msaqCodPessoa = Value
        End Set
    End Property

    Public Property CodExameMedico() As String
        Get
            CodExameMedico = msaqCodExameMedico
        End Get
        Set(ByVal Value As String)
            msaqCodExameMedico = Value
        End Set
    End Property

    Public ReadOnly Property DenomQuisito() As String
        Get
            DenomQuisito = msqsDenomQuisito
        End Get
    End Property

    Public Property DataExame() As Object
        Get
            DataExame = msaqDataExame
        End Get
        Set(ByVal Value As Object)
            msaqDataExame = Value
        End Set
    End Property

    Public Property CodGrupoAval() As String
        Get
            CodGrupoAval = msaqCodGrupoAval
        End Get
        Set(ByVal Value As String)
            msaqCodGrupoAval = Value
        End Set
    End Property

    Public Property CodQuesito() As String
        Get
            CodQuesito = msaqCodQuesito
        End Get
        Set(ByVal Value As String)
            msaqCodQuesito = Value
        End Set
    End Property

    Public Property RespCodigo() As Short
        Get
            RespCodigo = msaqRespCodigo
        End Get
        Set(ByVal Value As Short)
            msaqRespCodigo = Value
        End Set
    End Property

    Public ReadOnly Property TipoResposta() As Short
        Get
            TipoResposta = mstqTipoResposta
        End Get
    End Property

    Public ReadOnly Property TipoQuestao() As Short
        Get
            TipoQuestao = msqsTipoQuestao
        End Get
    End Property

    Public Property RespTextoCurta() As String
        Get
            RespTextoCurta = msaqRespTextoCurta
        End Get
        Set(ByVal Value As String)
            msaqRespTextoCurta = Value
        End Set
    End Property

    Public Property RespInteiro() As Short
        Get
            RespInteiro = msaqRespInteiro
        End Get
        Set(ByVal Value As Short)
            msaqRespInteiro = Value
        End Set
    End Property

    Public Property RespDecimal() As Double
        Get
            RespDecimal = msaqRespDecimal
        End Get
        Set(ByVal Value As Double)
            msaqRespDecimal = Value
        End Set
    End Property

    Public Property RespData() As Object
        Get
            RespData = msaqRespData
        End Get
        Set(ByVal Value As Object)
            msaqRespData = Value
        End Set
    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning a connection also turns on mvarTotalSet.
            mvarTotalSet = True
        End Set
    End Property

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
            mvarTipoBanco = value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Replaces any open recordset with a new query and loads its first row. Retorno is 2 when
    ''' setup is missing or the query fails, 1 when no row matches, and otherwise whatever
    ''' sMoveDados sets.
    ''' </summary>
    Public Sub MontaSet()

        Dim sSQL As String = ""

        If mvarCn Is Nothing Then
            MsgBox6("oSauAvalQues:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        Else
            If mvarTipoBanco = -1 Then
                MsgBox6("oSauAvalQues:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
                mvarRetorno = 2
                Exit Sub
            End If
        End If

        On Error GoTo ErroLeitura

        ' Closing the previous recordset first lets MontaSet be called repeatedly on the same
        ' object without leaving an earlier set open.
        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' The three tables are joined through WHERE conditions, so the loaded row also carries the
        ' question text and types that sMoveDados reads.
        sSQL = "SELECT * FROM SAU_AVALIACAO_QUISITOS, SAU_QUESITOS, SAU_TPQUESTAO"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " saqCodPessoa = " & CStr(msaqCodPessoa)
        sSQL = sSQL & " AND saqCodGrupoAval = sqsCodGrupoAval"
        sSQL = sSQL & " AND saqCodQuesito = sqsCodQuisito"
        sSQL = sSQL & " AND sqsTipoQuestao = stqTipoQuestao"
        ' Only rows with saqIdRespLongo = 0 are listed, which is the value Salva always inserts.
        sSQL = sSQL & " AND saqIdRespLongo = 0"


        ' Any other IdHstAvl value selects one row by the full five-part key, the same filter used
        ' by BuscaChave, the UPDATE in Salva, and Exclui.
        If msavIdHstAvl <> 1 Then

            sSQL = sSQL & " AND saqCodExameMedico ='" & Replace(msaqCodExameMedico, "'", "''") & "'"
            sSQL = sSQL & sFiltroDataExame()
            sSQL = sSQL & " AND saqCodGrupoAval ='" & Replace(msaqCodGrupoAval, "'", "''") & "'"
            sSQL = sSQL & " AND saqCodQuesito ='" & Replace(msaqCodQuesito, "'", "''") & "'"
        Else
            ' In list mode the date range is added only when a start date was given; the end date
            ' is then used as it stands.
            If CStr(msavDataInicio) <> "" Then
                sSQL = sSQL & " AND saqDataExame BETWEEN " & CR_FormatData(msavDataInicio, mvarTipoBanco)
                sSQL = sSQL & " AND " & CR_FormatData(msavDataFinal, mvarTipoBanco)
            End If

            ' Ordering by group, question and date makes LeProximo return each question's answers
            ' in date order.
            sSQL = sSQL & " ORDER BY saqCodGrupoAval, saqCodQuesito, saqDataExame ASC"
        End If


        mvarDset = mvarCn.Execute(sSQL, , 0)
        ' With no rows the recordset stays assigned and at EOF, so a later LeProximo also reports
        ' 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()
        Exit Sub
ErroLeitura:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Checks whether a row with the current five-part key exists, and records the result for
    ''' Salva. Without a database type set, it returns False and leaves the previous check state
    ''' unchanged.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim aSet As ADODB.Recordset
        Dim sSQL As String = ""

        If mvarTipoBanco = -1 Then
            MsgBox6("oSauAvalQues:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo ErroLeitura

        sSQL = "SELECT * FROM SAU_AVALIACAO_QUISITOS"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " saqCodPessoa = " & CStr(msaqCodPessoa)
        sSQL = sSQL & " AND saqCodExameMedico ='" & Replace(msaqCodExameMedico, "'", "''") & "'"
        sSQL = sSQL & sFiltroDataExame()
        sSQL = sSQL & " AND saqCodGrupoAval ='" & Replace(msaqCodGrupoAval, "'", "''") & "'"
        sSQL = sSQL & " AND saqCodQuesito ='" & Replace(msaqCodQuesito, "'", "''") & "'"

        ' Only the presence of a row matters; its field values are never copied into this object.
        aSet = mvarCn.Execute(sSQL, , 0)
        If aSet.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        mvarBuscaChave = True
' Reached after success and, through Resume, after an error, so aSet may still be Nothing if
' Execute failed.
Libera:
        If Not aSet Is Nothing Then
            aSet.Close()
        End If
        aSet = Nothing
        Exit Function
ErroLeitura:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume Libera
    End Function

    ''' <summary>
    ''' Mode 1 means insert and any other value means update. Checked against BuscaChave: a missing
    ''' key with mode 1 inserts; a missing key with another mode gives Retorno 45; an existing key
    ''' with mode 1 gives 15; an existing key with another mode updates. For example, after
    ''' BuscaChave returned True, Salva(1) sets Retorno to 15 and runs no SQL.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim sSQL As String = ""

        If mvarBuscaChave = False Then
            MsgBox6("oSauAvalQues:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo ErroGravacao

        Dim sIncluir As Short

        If mvarChaveExiste = False Then
            If pModo = 1 Then
                sIncluir = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        ElseIf pModo = 1 Then
            mvarRetorno = 15
            Exit Sub
        Else
            sIncluir = 0
        End If

        If sIncluir = 1 Then

            sSQL = "INSERT INTO SAU_AVALIACAO_QUISITOS("
            sSQL = sSQL & "saqCodPessoa,"
            sSQL = sSQL & "saqCodExameMedico,"
            sSQL = sSQL & "saqDataExame,"
            sSQL = sSQL & "saqCodGrupoAval,"
            sSQL = sSQL & "saqCodQuesito,"
            sSQL = sSQL & "saqRespCodigo,"
            sSQL = sSQL & "saqRespTextoCurta,"
            sSQL = sSQL & "saqRespInteiro,"
            sSQL = sSQL & "saqRespDecimal,"
            sSQL = sSQL & "saqRespData,"
            sSQL = sSQL & "saqIdRespLongo)"
            sSQL = sSQL & " VALUES ("
            sSQL = sSQL & CStr(msaqCodPessoa) & ","
            sSQL = sSQL & "'" & Replace(msaqCodExameMedico, "'", "''") & "',"
            ' A blank exam date is inserted as NULL. The update, Exclui, BuscaChave and MontaSet
            ' match a blank exam date with IS NULL.
            If Trim(msaqDataExame) = "" Then
                sSQL = sSQL & "NULL,"
            Else
                sSQL = sSQL & CR_FormatDataEdit(msaqDataExame, mvarTipoBanco, "") & ","
            End If
            sSQL = sSQL & "'" & Replace(msaqCodGrupoAval, "'", "''") & "',"
            sSQL = sSQL & "'" & Replace(msaqCodQuesito, "'", "''") & "',"
            sSQL = sSQL & CStr(msaqRespCodigo) & ","
            sSQL = sSQL & "'" & CR_fCheckTexto(msaqRespTextoCurta) & "',"
            sSQL = sSQL & CStr(msaqRespInteiro) & ","
            sSQL = sSQL & CR_DesformatVlr(msaqRespDecimal) & ","
            ' On insert only a blank answer date becomes NULL, whereas the UPDATE branch below
            ' uses IsDate6, so any non-date value becomes NULL there.
            If Trim(msaqRespData) = "" Then
                sSQL = sSQL & "NULL,"
            Else
                sSQL = sSQL & CR_FormatDataEdit(msaqRespData, mvarTipoBanco, "") & ","
            End If
            ' saqIdRespLongo is always inserted as 0, which keeps the row visible to MontaSet.
            sSQL = sSQL & "0)"
        Else
            ' Only the answer columns change; the five key columns stay in the WHERE clause, so an
            ' update cannot move a row to another key.
            sSQL = "UPDATE SAU_AVALIACAO_QUISITOS SET "

            sSQL = sSQL & "saqRespCodigo = " & CStr(msaqRespCodigo) & ","
            sSQL = sSQL & "saqRespTextoCurta ='" & CR_fCheckTexto(msaqRespTextoCurta) & "',"
            sSQL = sSQL & "saqRespInteiro = " & CStr(msaqRespInteiro) & ","
            sSQL = sSQL & "saqRespDecimal = " & CR_DesformatVlr(msaqRespDecimal) & ","
            If Not IsDate6(msaqRespData) Then
                sSQL = sSQL & "saqRespData = NULL"
            Else
                sSQL = sSQL & "saqRespData = " & CR_FormatDataEdit(msaqRespData, mvarTipoBanco, "")
            End If
            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " saqCodPessoa = " & CStr(msaqCodPessoa)
            sSQL = sSQL & " AND saqCodExameMedico ='" & Replace(msaqCodExameMedico, "'", "''") & "'"
            sSQL = sSQL & sFiltroDataExame()
            sSQL = sSQL & " AND saqCodGrupoAval ='" & Replace(msaqCodGrupoAval, "'", "''") & "'"
            sSQL = sSQL & " AND saqCodQuesito ='" & Replace(msaqCodQuesito, "'", "''") & "'"

        End If

        mvarCn.Execute(sSQL, , -1)
        ' Retorno is set to 0 only when Execute raised no error; the error path sets 2 instead.
        mvarRetorno = 0
Libera:
        Exit Sub
ErroGravacao:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Libera
    End Sub

    ''' <summary>
    ''' Copies the current recordset row into the fields, replacing a NULL text or date column with
    ''' "" and a NULL number with 0. It reads sqsDenomQuisito, stqTipoResposta and sqsTipoQuestao,
    ''' which exist only in the joined query that MontaSet builds.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo ErroMonta

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("saqCodPessoa").Value) Then
            msaqCodPessoa = 0
        Else
            msaqCodPessoa = mvarDset.Fields("saqCodPessoa").Value
        End If
        If IsDBNull(mvarDset.Fields("saqCodExameMedico").Value) Then
            msaqCodExameMedico = ""
        Else
            msaqCodExameMedico = mvarDset.Fields("saqCodExameMedico").Value
        End If
        If IsDBNull(mvarDset.Fields("saqDataExame").Value) Then
            ' Storing "" rather than Nothing makes a NULL exam date match again through the IS
            ' NULL filter when the row is later saved or deleted.
            msaqDataExame = ""
        Else
            msaqDataExame = mvarDset.Fields("saqDataExame").Value
        End If
        If IsDBNull(mvarDset.Fields("saqCodGrupoAval").Value) Then
            msaqCodGrupoAval = ""
        Else
            msaqCodGrupoAval = mvarDset.Fields("saqCodGrupoAval").Value
        End If
        If IsDBNull(mvarDset.Fields("saqCodQuesito").Value) Then
            msaqCodQuesito = ""
        Else
            msaqCodQuesito = mvarDset.Fields("saqCodQuesito").Value
        End If
        If IsDBNull(mvarDset.Fields("saqRespCodigo").Value) Then
            msaqRespCodigo = 0
        Else
            msaqRespCodigo = mvarDset.Fields("saqRespCodigo").Value
        End If
        If IsDBNull(mvarDset.Fields("saqRespTextoCurta").Value) Then
            msaqRespTextoCurta = ""
        Else
            msaqRespTextoCurta = mvarDset.Fields("saqRespTextoCurta").Value
        End If
        If IsDBNull(mvarDset.Fields("saqRespInteiro").Value) Then
            msaqRespInteiro = 0
        Else
            msaqRespInteiro = mvarDset.Fields("saqRespInteiro").Value
        End If
        If IsDBNull(mvarDset.Fields("saqRespDecimal").Value) Then
            msaqRespDecimal = 0
        Else
            msaqRespDecimal = CR_fFormataValor(mvarDset.Fields("saqRespDecimal").Value)
        End If
        If IsDBNull(mvarDset.Fields("saqRespData").Value) Then
            msaqRespData = ""
        Else
            msaqRespData = mvarDset.Fields("saqRespData").Value
        End If
        If IsDBNull(mvarDset.Fields("sqsDenomQuisito").Value) Then
            msqsDenomQuisito = ""
        Else
            msqsDenomQuisito = mvarDset.Fields("sqsDenomQuisito").Value
        End If
        If IsDBNull(mvarDset.Fields("stqTipoResposta").Value) Then
            mstqTipoResposta = 0
        Else
            mstqTipoResposta = mvarDset.Fields("stqTipoResposta").Value
        End If
        If IsDBNull(mvarDset.Fields("sqsTipoQuestao").Value) Then
            msqsTipoQuestao = 0
        Else
            msqsTipoQuestao = mvarDset.Fields("sqsTipoQuestao").Value
        End If

        mvarRetorno = 0
        Exit Sub
ErroMonta:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Deletes every row matching the five-part key. It does not check the connection, the database
    ''' type, or BuscaChave; any failure is reported only as Retorno 2.
    ''' </summary>
    Public Sub Exclui()
        ' Rotina de exclusao
        Dim sSQL As String = ""

        On Error GoTo ErroGravacao

        sSQL = "DELETE FROM SAU_AVALIACAO_QUISITOS"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " saqCodPessoa = " & CStr(msaqCodPessoa)
        sSQL = sSQL & " AND saqCodExameMedico ='" & Replace(msaqCodExameMedico, "'", "''") & "'"
        sSQL = sSQL & sFiltroDataExame()
        sSQL = sSQL & " AND saqCodGrupoAval ='" & Replace(msaqCodGrupoAval, "'", "''") & "'"
        sSQL = sSQL & " AND saqCodQuesito ='" & Replace(msaqCodQuesito, "'", "''") & "'"

        mvarCn.Execute(sSQL, , -1)
        mvarRetorno = 0
        Exit Sub
ErroGravacao:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Exit Sub
    End Sub

    Public Sub LeProximo()

        ' Errors are ignored here, so a failing MoveNext leaves Retorno unchanged unless the EOF
        ' test or sMoveDados sets it. A typical loop is MontaSet, then process and call LeProximo
        ' while Retorno is 0.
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

        Call sMoveDados()
    End Sub

    ''' <summary>
    ''' Builds the exam-date part of the key filter. A blank date gives " AND saqDataExame IS NULL",
    ''' because an equality test against NULL would match no row in SQL; otherwise it compares
    ''' against the date formatted for mvarTipoBanco.
    ''' </summary>
    Private Function sFiltroDataExame() As String
        If Trim(msaqDataExame) = "" Then
            sFiltroDataExame = " AND saqDataExame IS NULL"
        Else
            sFiltroDataExame = " AND saqDataExame = " & CR_FormatData(msaqDataExame, mvarTipoBanco)
        End If
    End Function

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Cleanup ignores errors so that closing an already closed or failed recordset cannot throw
    ''' during Dispose.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        On Error Resume Next
        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        mvarDset = Nothing

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Runs the same recordset cleanup and suppresses finalization.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not checked, so the cleanup is the same whichever way this is called.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
