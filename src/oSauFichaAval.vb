' Reads people called for a medical exam on a given date by joining MATRICULA_EXTERNA, PESSOA_FUNC
' and SAU_CONVOCACAO, and inserts, updates or deletes rows of SAU_FICHA_AVAL keyed by company,
' person, exam code and exam date. Callers first set BD, TipoBanco and the key properties.
' MontaSet then opens a cursor, sMoveDados copies its current row into the properties, and
' LeProximo moves forward. A write needs BuscaChave before Salva, because Salva uses the flags
' BuscaChave sets to pick insert or update. Outcomes are reported through Retorno instead of
' exceptions.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class oSauFichaAval
    Implements IDisposable

    ''' <summary>
    ''' mvarBuscaChave is set to True when BuscaChave completes. mvarChaveExiste says whether it
    ''' found the row. Both keep their values until BuscaChave runs again, and Salva reads both.
    ''' </summary>
    Private mvarChaveExiste As Boolean, mvarBuscaChave As Boolean
    ''' <summary>
    ''' mvarCn comes from BD and is never opened or closed here. mvarDset is this object's cursor:
    ''' it is closed before each new query and on dispose.
    ''' </summary>
    Private mvarCn As ADODB.Connection, mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Codes set by the methods: 0 success, 1 no row or end of cursor, 2 missing setup or a trapped
    ''' error. Salva also sets 15 when inserting over an existing key and 45 when updating a key
    ''' that is absent.
    ''' </summary>
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean, mvarOrdemSet As Short
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' mvarCodLotac and mvarNroPosLot together build a prefix filter on pfuCodLotacao. The filter
    ''' applies only when mvarCodLotac is not empty.
    ''' </summary>
    Private mvarCodLotac As String, mvarNroPosLot As Short

    Dim msfaCodExameMedico As String
    ''' <summary>
    ''' Typed Object so it can hold either a date or blank text. Salva's insert writes NULL when its
    ''' trimmed text is empty.
    ''' </summary>
    Dim msfaDataExame As Object
    Dim mmteCodEmpresa As String
    Dim mmteNroFilialChave As Short
    Dim mmteCodAgrupMatr As String
    Dim mmteCandidato As Short
    Dim mmteNroMatrExterno As Integer
    Dim mmteCodPessoa As Integer
    Dim mmteNomeExtenso As String
    Dim mmteNroFilial As Short
    Dim mmteUltSituacao As String
    Dim mmteReserva As String
    Dim mpfuCodLotacao As String
    Dim msfaCodFuncao As Short

    Public WriteOnly Property nroPosLot() As Short
        Set(ByVal Value As Short)
            mvarNroPosLot = Value
        End Set
    End Property
    Public WriteOnly Property CodLotac() As String
        Set(ByVal Value As String)
            mvarCodLotac = Value
        End Set
    End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mmteCodEmpresa
        End Get
        Set(ByVal Value As String)
            mmteCodEmpresa = Value
        End Set
    End Property
    Public Property NroFilialChave() As Short
        Get
            NroFilialChave = mmteNroFilialChave
        End Get
        Set(ByVal Value As Short)
            mmteNroFilialChave = Value
        End Set
    End Property
    Public Property CodAgrupMatr() As String
        Get
            CodAgrupMatr = mmteCodAgrupMatr
        End Get
        Set(ByVal Value As String)
            mmteCodAgrupMatr = Value
        End Set
    End Property
    Public Property Candidato() As Short
        Get
            Candidato = mmteCandidato
        End Get
        Set(ByVal Value As Short)
            mmteCandidato = Value
        End Set
    End Property
    Public Property NroMatrExterno() As Integer
        Get
            NroMatrExterno = mmteNroMatrExterno
        End Get
        Set(ByVal Value As Integer)
            mmteNroMatrExterno = Value
        End Set
    End Property
    Public Property CodFuncao() As Short
        Get
            CodFuncao = msfaCodFuncao
        End Get
        Set(ByVal Value As Short)
            msfaCodFuncao = Value
        End Set
    End Property
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mmteCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mmteCodPessoa = Value
        End Set
    End Property
    Public Property NomeExtenso() As String
        Get
            NomeExtenso = mmteNomeExtenso
        End Get
        Set(ByVal Value As String)
            mmteNomeExtenso = Value
        End Set
    End Property
    ''' <summary>
    ''' Read-only because sMoveDados is the only writer, taking the value from the joined
    ''' PESSOA_FUNC row.
    ''' </summary>
    Public ReadOnly Property CodLotacao() As String
        Get
            CodLotacao = mpfuCodLotacao
        End Get
    End Property
    Public Property NroFilial() As Short
        Get
            NroFilial = mmteNroFilial
        End Get
        Set(ByVal Value As Short)
            mmteNroFilial = Value
        End Set
    End Property
    Public Property CodExameMedico() As String
        Get
            CodExameMedico = msfaCodExameMedico
        End Get
        Set(ByVal Value As String)
            msfaCodExameMedico = Value
        End Set
    End Property
    Public Property DataExame() As Object
        Get
            DataExame = msfaDataExame
        End Get
        Set(ByVal vNewValue As Object)
            msfaDataExame = vNewValue
        End Set
    End Property
    ''' <summary>
    ''' Setting the connection also sets mvarTotalSet to True.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)

            mvarCn = Value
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

            mvarTipoBanco = Value

        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)

            mvarOrdemSet = Value

        End Set
    End Property
    ''' <summary>
    ''' Runs the joined query for the current company, exam code and exam date plus the optional
    ''' filters, keeps the cursor in mvarDset, and loads the first row into the properties. Retorno
    ''' becomes 1 when nothing matches and 2 on a missing connection, a missing database type or an
    ''' error.
    ''' </summary>
    Public Sub MontaSet()

        Dim wSql As String
        wSql = ""

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oSauVerifExm:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        ' -1 is the value New assigns, so MontaSet refuses to run until TipoBanco has been set.
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oSauVerifExm:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        ' Closes any earlier cursor, including one left by NroRegistros, so only one recordset
        ' stays open per object.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If


        wSql = "SELECT MATRICULA_EXTERNA.*, PESSOA_FUNC.pfuCodLotacao,SAU_CONVOCACAO.*"
        wSql = wSql & " FROM MATRICULA_EXTERNA, PESSOA_FUNC, SAU_CONVOCACAO"
        wSql = wSql & " WHERE "
        wSql = wSql & " mteCodPessoa = pfuCodPessoa"
        wSql = wSql & " AND pfuCodPessoa = scnCodPessoa"
        ' Single quotes are doubled before splicing, e.g. D'ANNA becomes 'D''ANNA', so the literal
        ' stays one SQL string.
        wSql = wSql & " AND mteCodEmpresa ='" & Replace(mmteCodEmpresa, "'", "''") & "'"
        wSql = wSql & " AND scnCodExameMedico ='" & Replace(msfaCodExameMedico, "'", "''") & "'"
        ' The date literal is produced by CR_FormatData from mvarTipoBanco, so the same code
        ' serves whichever database type was set.
        wSql = wSql & " AND scnDataExame = " & CR77Lib.oLib.CR_FormatData(msfaDataExame, mvarTipoBanco)

        ' Zero means "no filter". NroFilial = 0 lists every branch, while NroFilial = 3 adds
        ' mteNroFilial = 3.
        If mmteNroFilial <> 0 Then
            wSql = wSql & " AND mteNroFilial = " & mmteNroFilial
        End If

        If mmteCodPessoa <> 0 Then
            wSql = wSql & " AND mteCodPessoa =" & mmteCodPessoa
        End If

        If mvarCodLotac <> "" Then

            ' Left keeps the first mvarNroPosLot characters. With CodLotac "ABCDEF" and nroPosLot
            ' 3 the clause is LIKE 'ABC%'. With nroPosLot 0 the prefix is empty and the pattern is
            ' '%'.
            wSql = wSql & " AND pfuCodLotacao like '" & Replace(VB.Left(mvarCodLotac, mvarNroPosLot), "'", "''") & "%'"
        End If

        mvarDset = mvarCn.Execute(wSql, , 0)


        ' On an empty result the properties keep whatever values they held before, so callers must
        ' check Retorno.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub

    End Sub
    ''' <summary>
    ''' Returns how many rows MontaSet would return, using the same WHERE clause built the same way.
    ''' It returns 0 and sets Retorno to 2 on setup failure or error.
    ''' </summary>
    Public Function NroRegistros() As Integer

        Dim wSql As String
        wSql = ""
        NroRegistros = 0

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oSauFA:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: NroRegistros")
            mvarRetorno = 2
            Exit Function
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oSauVerifExm:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: NroRegistros")
            mvarRetorno = 2
            Exit Function
        End If

        On Error GoTo Trata_Erro

        ' This replaces the cursor shared with MontaSet and LeProximo. Call NroRegistros before
        ' MontaSet, or LeProximo will be working on the one-row count result.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        wSql = "SELECT count(*) AS C"
        wSql = wSql & " FROM MATRICULA_EXTERNA, PESSOA_FUNC, SAU_CONVOCACAO"
        wSql = wSql & " WHERE "
        wSql = wSql & " mteCodPessoa = pfuCodPessoa"
        wSql = wSql & " AND pfuCodPessoa = scnCodPessoa"
        wSql = wSql & " AND mteCodEmpresa ='" & Replace(mmteCodEmpresa, "'", "''") & "'"
        wSql = wSql & " AND scnCodExameMedico ='" & Replace(msfaCodExameMedico, "'", "''") & "'"
        wSql = wSql & " AND scnDataExame = " & CR77Lib.oLib.CR_FormatData(msfaDataExame, mvarTipoBanco)

        If mmteNroFilial <> 0 Then
            wSql = wSql & " AND mteNroFilial = " & mmteNroFilial
        End If

        If mmteCodPessoa <> 0 Then
            wSql = wSql & " AND mteCodPessoa =" & mmteCodPessoa
        End If

        If mvarCodLotac <> "" Then

            wSql = wSql & " AND pfuCodLotacao like '" & Replace(VB.Left(mvarCodLotac, mvarNroPosLot), "'", "''") & "%'"

        End If

        mvarDset = mvarCn.Execute(wSql, , 0)

        ' The single row of count(*) is read through its alias and converted to Integer.
        NroRegistros = CInt(mvarDset("c").Value)
        mvarRetorno = 0

        Exit Function


Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: NroRegistros")
        mvarRetorno = 2
        Exit Function


    End Function

    ''' <summary>
    ''' Checks whether a SAU_FICHA_AVAL row exists for CodEmpresa, CodPessoa, CodExameMedico and
    ''' DataExame. It records the answer for Salva and returns it. It uses a local recordset, so the
    ''' MontaSet cursor is left untouched.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        Dim wSql As String
        Dim wDset As ADODB.Recordset
        wSql = ""


        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oSauFichaAval:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Trata_Erro

        wSql = "SELECT * FROM SAU_FICHA_AVAL"
        wSql = wSql & " WHERE "
        wSql = wSql & " sfaCodEmpresa ='" & Replace(mmteCodEmpresa, "'", "''") & "'"
        wSql = wSql & " AND sfaCodPessoa = " & mmteCodPessoa
        wSql = wSql & " AND sfaCodExameMedico ='" & Replace(msfaCodExameMedico, "'", "''") & "'"
        wSql = wSql & " AND sfaDataExame = " & CR77Lib.oLib.CR_FormatData(msfaDataExame, mvarTipoBanco)

        wDset = mvarCn.Execute(wSql, , 0)

        If wDset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' Reached only after a successful query, which is what lets Salva proceed.
        mvarBuscaChave = True

' Shared exit for both paths: the error handler resumes here, so the local recordset is closed
' either way.
Sai:
        If Not wDset Is Nothing Then
            wDset.Close()
        End If

        wDset = Nothing

        Exit Function

Trata_Erro:
        ' On error, mvarBuscaChave is cleared, so a following Salva stops with Retorno 2.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume Sai

    End Function
    ''' <summary>
    ''' Inserts or updates the SAU_FICHA_AVAL row for the current key, depending on pModo and the
    ''' last BuscaChave result. Retorno becomes 0 after the statement runs and 2 on error.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        Dim wSql As String
        wSql = ""

        Dim wModo As Short

        If Not mvarBuscaChave Then
            VBLibrary.VB6Methods.MsgBox6("olixo:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        ' The decision table is as follows. If the key is absent and pModo is 1, the row is
        ' inserted. If the key is absent and pModo is anything else, Retorno is 45. If the key
        ' exists and pModo is 1, Retorno is 15. If the key exists and pModo is anything else, the
        ' row is updated.
        If Not mvarChaveExiste Then

            If pModo = 1 Then
                wModo = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                wModo = 0
            End If
        End If

        If wModo = 1 Then


            'inclui
            '---------

            wSql = "INSERT INTO SAU_FICHA_AVAL("

            wSql = wSql & "sfaCodEmpresa,"
            wSql = wSql & "sfaCodPessoa,"
            wSql = wSql & "sfaCodExameMedico,"
            wSql = wSql & "sfaDataExame,"
            wSql = wSql & "sfaCodFuncao)"

            wSql = wSql & " VALUES ("

            wSql = wSql & "'" & Replace(mmteCodEmpresa, "'", "''") & "',"
            wSql = wSql & mmteCodPessoa & ","
            wSql = wSql & "'" & Replace(msfaCodExameMedico, "'", "''") & "',"

            ' A blank DataExame stores NULL. Otherwise CR_FormatDataEdit formats the value for
            ' mvarTipoBanco.
            If Trim(msfaDataExame) = "" Then
                wSql = wSql & "NULL,"
            Else
                wSql = wSql & CR77Lib.oLib.CR_FormatDataEdit(msfaDataExame, mvarTipoBanco, "") & ","
            End If

            wSql = wSql & msfaCodFuncao & ")"
            '-------------------------------------------------------------------------------------------
        Else

            'update
            '-------

            wSql = "UPDATE SAU_FICHA_AVAL SET "
            ' Only sfaCodFuncao is changed. The four key columns in the WHERE clause are the same
            ' ones BuscaChave matched.
            wSql = wSql & "sfaCodFuncao = " & msfaCodFuncao
            wSql = wSql & " WHERE "
            wSql = wSql & " sfaCodEmpresa ='" & Replace(mmteCodEmpresa, "'", "''") & "'"
            wSql = wSql & " AND sfaCodPessoa = " & mmteCodPessoa
            wSql = wSql & " AND sfaCodExameMedico ='" & Replace(msfaCodExameMedico, "'", "''") & "'"
            wSql = wSql & " AND sfaDataExame = " & CR77Lib.oLib.CR_FormatData(msfaDataExame, mvarTipoBanco)

        End If


        mvarCn.Execute(wSql)

        mvarRetorno = 0

Sai:
        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Sai

    End Sub
    ''' <summary>
    ''' Copies the current mvarDset row into the property fields. It sets Retorno to 1 if there is
    ''' no cursor or it is at end, and to 0 once all fields are copied.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo Trata_Erro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Each database NULL becomes "" for text fields or 0 for numeric fields, so the properties
        ' never hold DBNull.
        If IsDBNull(mvarDset("MteCodEmpresa").Value) Then
            mmteCodEmpresa = ""
        Else
            mmteCodEmpresa = mvarDset("MteCodEmpresa").Value
        End If

        If IsDBNull(mvarDset("mteNroFilialChave").Value) Then
            mmteNroFilialChave = 0
        Else
            mmteNroFilialChave = mvarDset("mteNroFilialChave").Value
        End If

        If IsDBNull(mvarDset("mteCodAgrupMatr").Value) Then
            mmteCodAgrupMatr = ""
        Else
            mmteCodAgrupMatr = mvarDset("mteCodAgrupMatr").Value
        End If

        If IsDBNull(mvarDset("mteCandidato").Value) Then
            mmteCandidato = 0
        Else
            mmteCandidato = mvarDset("mteCandidato").Value
        End If

        If IsDBNull(mvarDset("mteNroMatrExterno").Value) Then
            mmteNroMatrExterno = 0
        Else
            mmteNroMatrExterno = mvarDset("mteNroMatrExterno").Value
        End If

        If IsDBNull(mvarDset("mteCodPessoa").Value) Then
            mmteCodPessoa = 0
        Else
            mmteCodPessoa = mvarDset("mteCodPessoa").Value
        End If

        If IsDBNull(mvarDset("mteNomeExtenso").Value) Then
            mmteNomeExtenso = ""
        Else
            mmteNomeExtenso = mvarDset("mteNomeExtenso").Value
        End If

        If IsDBNull(mvarDset("mteNroFilial").Value) Then
            mmteNroFilial = 0
        Else
            mmteNroFilial = mvarDset("mteNroFilial").Value
        End If

        If IsDBNull(mvarDset("mteUltSituacao").Value) Then
            mmteUltSituacao = ""
        Else
            mmteUltSituacao = mvarDset("mteUltSituacao").Value
        End If

        If IsDBNull(mvarDset("mteReserva").Value) Then
            mmteReserva = ""
        Else
            mmteReserva = mvarDset("mteReserva").Value
        End If

        If IsDBNull(mvarDset("pfuCodLotacao").Value) Then
            mpfuCodLotacao = ""
        Else
            mpfuCodLotacao = mvarDset("pfuCodLotacao").Value
        End If

        mvarRetorno = 0

        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub

    End Sub
    ''' <summary>
    ''' Runs a DELETE on SAU_FICHA_AVAL whose WHERE clause compares sfaCodEmpresa with CodEmpresa.
    ''' It does not depend on BuscaChave.
    ''' </summary>
    Public Sub Exclui()

        Dim wSql As String

        wSql = ""

        On Error GoTo Trata_Erro

        wSql = "DELETE FROM SAU_FICHA_AVAL"

        wSql = wSql & " WHERE "
        wSql = wSql & " sfaCodEmpresa ='" & Replace(mmteCodEmpresa, "'", "''") & "'"

        mvarCn.Execute(wSql)

        mvarRetorno = 0

        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Exit Sub

    End Sub
    Public Sub LeProximo()

        ' Errors are ignored here, so a failure in MoveNext does not by itself set Retorno.
        ' Retorno keeps its earlier value unless the EOF check or sMoveDados changes it.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' After the cursor moves, EOF sets Retorno to 1, and any other row is copied by
        ' sMoveDados, which sets Retorno to 0.
        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub
    ''' <summary>
    ''' Starts with no connection or cursor, no lookup done, and text fields set to "" rather than
    ''' Nothing. That way string comparisons such as mvarCodLotac &lt;&gt; "" and Replace calls get
    ''' defined values.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        ' This -1 sentinel makes MontaSet, NroRegistros and BuscaChave stop until TipoBanco is
        ' assigned.
        mvarTipoBanco = -1
        mvarCodLotac = ""
        msfaCodExameMedico = ""
        mmteCodEmpresa = ""
        mmteCodAgrupMatr = ""
        mmteNomeExtenso = ""
        mmteUltSituacao = ""
        mmteReserva = ""
        mpfuCodLotacao = ""
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes the cursor if one is open, ignoring errors, and releases the reference. It is shared
    ''' by the finalizer and Dispose.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        On Error Resume Next

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If

        mvarDset = Nothing

    End Sub
    ''' <summary>
    ''' The finalizer also closes the cursor when Dispose was not called.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub

    ''' <summary>
    ''' SuppressFinalize is called because the cursor has already been closed by Dispose(True).
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Both values of disposing lead to the same cursor cleanup.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
