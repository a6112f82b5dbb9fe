' Maps rows of table SAU_OBJETIVO, keyed by company code and branch number, onto in-memory
' properties, and writes them back with SQL built as text. A caller sets BD and TipoBanco and
' fills CodEmpresa and NroFilial. To load, it calls MontaSet and then LeProximo for further rows,
' and these share the recordset mvarDset, whose current row sMoveDados copies into the properties.
' To write, it calls BuscaChave and then Salva, which chooses INSERT or UPDATE from the flags
' BuscaChave leaves behind. Most methods report their outcome through Retorno instead of raising
' errors: 0 for success, 1 for no row, 2 for failure, and 15 or 45 from Salva.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary.VB6Methods
Imports CR77Lib.oErr
Imports CR77Lib.oLib
Friend Class oSauObjetivo
    Implements IDisposable
    '
    Private mvarChaveExiste As Boolean = False
    ''' <summary>
    ''' Guard for Salva. It becomes True only after a BuscaChave whose query ran, and nothing here
    ''' resets it, so one BuscaChave allows any number of later Salva calls.
    ''' </summary>
    Private mvarBuscaChave As Boolean = False
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Recordset owned by this object. MontaSet replaces it, LeProximo advances it, and Dispose
    ''' closes it.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Outcome of the last operation: 0 ok, 1 no row or end of set, 2 error or missing
    ''' precondition, 15 and 45 set by Salva.
    ''' </summary>
    Private mvarRetorno As Short
    '
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    '
    Private mvarTipoBanco As Short = -1
    '
    Private msbjCodEmpresa As String = ""
    Private msbjNroFilial As Short
    Private msbjObjetivo1 As String = ""
    Private msbjObjetivo2 As String = ""
    Private msbjObjetivo3 As String = ""
    Private msbjObjetivo4 As String = ""
    Private msbjObjetivo5 As String = ""


    '
    '
    Public Property CodEmpresa() As String

        Get
            CodEmpresa = msbjCodEmpresa
        End Get

        Set(ByVal Value As String)
            msbjCodEmpresa = Value
        End Set

    End Property
    '
    Public Property NroFilial() As Short

        Get
            NroFilial = msbjNroFilial
        End Get

        Set(ByVal Value As Short)
            msbjNroFilial = Value
        End Set

    End Property
    '
    Public Property Objetivo1() As String

        Get
            Objetivo1 = msbjObjetivo1
        End Get

        Set(ByVal Value As String)
            msbjObjetivo1 = Value
        End Set

    End Property
    '
    Public Property Objetivo2() As String

        Get
            Objetivo2 = msbjObjetivo2
        End Get

        Set(ByVal Value As String)
            msbjObjetivo2 = Value
        End Set

    End Property
    '
    Public Property Objetivo3() As String

        Get
            Objetivo3 = msbjObjetivo3
        End Get

        Set(ByVal Value As String)
            msbjObjetivo3 = Value
        End Set

    End Property
    '
    Public Property Objetivo4() As String

        Get
            Objetivo4 = msbjObjetivo4
        End Get

        Set(ByVal Value As String)
            msbjObjetivo4 = Value
        End Set

    End Property
    '
    Public Property Objetivo5() As String

        Get
            Objetivo5 = msbjObjetivo5
        End Get

        Set(ByVal Value As String)
            msbjObjetivo5 = Value
        End Set

    End Property


    '
    '
    '
    Public Property BD() As ADODB.Connection

        Get
            BD = mvarCn
        End Get

        Set(ByVal Value As ADODB.Connection)
            ' The connection is only stored. This class never opens or closes it, so the caller
            ' keeps ownership and must keep it open while the object is in use.
            mvarCn = Value
            mvarTotalSet = True
        End Set

    End Property

    '
    Public ReadOnly Property Retorno() As Short

        Get

            Retorno = mvarRetorno

        End Get

    End Property

    '
    Public WriteOnly Property TotalSet() As Boolean

        Set(ByVal Value As Boolean)

            mvarTotalSet = Value

        End Set

    End Property

    '
    Public WriteOnly Property TipoBanco() As Short

        Set(ByVal Value As Short)

            ' MontaSet and BuscaChave refuse to run while this still holds its initial -1, so it
            ' must be assigned before either is called.
            mvarTipoBanco = Value

        End Set

    End Property

    '
    Public WriteOnly Property OrdemSet() As Short

        Set(ByVal Value As Short)

            mvarOrdemSet = Value

        End Set

    End Property

    '------------------------------------------------------------------------------------------------------
    ' Método: MontaSet
    ' Cria o Recordset da tabela SAU_OBJETIVO
    '------------------------------------------------------------------------------------------------------
    '
    Public Sub MontaSet()
        '
        Dim sSQL As String = ""
        '
        If mvarCn Is Nothing Then
            ' Precondition check, done before the error handler is installed, so it shows a
            ' message box instead of going through CR_TrataErros.
            MsgBox6("oSauObjetivo:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        '
        If mvarTipoBanco = -1 Then
            MsgBox6("oSauObjetivo:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo L0
        '
        If Not mvarDset Is Nothing Then
            ' Closes a set left by an earlier MontaSet before replacing it, so calling MontaSet
            ' again releases the old cursor. A failure here jumps to L0 with Retorno 2.
            mvarDset.Close()
            mvarDset = Nothing
        End If

        '
        sSQL = "SELECT * FROM SAU_OBJETIVO"
        sSQL = sSQL & " WHERE "

        ' Single quotes are doubled so the value stays inside the SQL literal. For example, O'K is
        ' written as 'O''K'.
        sSQL = sSQL & " sbjCodEmpresa ='" & Replace(Me.CodEmpresa, "'", "''") & "'"
        ' The branch number is numeric, so it is concatenated without quotes.
        sSQL = sSQL & " AND sbjNroFilial = " & CStr(Me.NroFilial)

        mvarDset = mvarCn.Execute(sSQL, , 0)
        '
        If mvarDset.EOF Then
            ' No matching row. sMoveDados is not reached, so the properties keep whatever values
            ' they had before.
            mvarRetorno = 1
            Exit Sub
        End If
        '
        Call sMoveDados()
        '

        Exit Sub
        '
L0:
        ' Any runtime error from closing, executing or reading ends here. The caller sees only
        ' Retorno 2.
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        '
    End Sub
    '
    '
    '------------------------------------------------------------------------------------------------------
    ' Método: BuscaChave
    ' Consulta no Banco de Dados, usando a chave primária
    '------------------------------------------------------------------------------------------------------
    '
    '
    Public Function BuscaChave() As Boolean
        '
        Dim sSQL As String = ""
        '
        Dim rs As ADODB.Recordset
        '
        If mvarTipoBanco = -1 Then
            ' Leaves early with the default False and does not set mvarBuscaChave, so a following
            ' Salva is refused with Retorno 2.
            MsgBox6("oSauObjetivo:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo L1
        '
        sSQL = "SELECT * FROM SAU_OBJETIVO"
        sSQL = sSQL & " WHERE "

        sSQL = sSQL & " sbjCodEmpresa ='" & Replace(Me.CodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND sbjNroFilial = " & CStr(Me.NroFilial)

        '
        rs = mvarCn.Execute(sSQL, , 0)
        '
        If rs.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            ' Only existence is recorded. The found row's values are not copied into the
            ' properties, so MontaSet is needed to load them.
            mvarChaveExiste = True
            BuscaChave = True
        End If
        '
        mvarBuscaChave = True
L0:
        ' Reached both on normal flow and through Resume L0 after an error. rs is Nothing when
        ' Execute itself failed, so the check avoids closing a missing recordset.
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing

        Exit Function
        '
L1:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' Clearing the guard makes Salva refuse until a BuscaChave succeeds.
        mvarBuscaChave = False
        BuscaChave = False
        Resume L0

    End Function
    '------------------------------------------------------------------------------------------------------
    ' Método: Salva
    ' Cria ou altera um registro
    '------------------------------------------------------------------------------------------------------
    '
    Public Sub Salva(ByVal pModo As Short)
        '
        Dim sSQL As String = ""
        Dim nInsert As Short
        '
        If mvarBuscaChave = False Then
            ' Salva depends on the flags from the last BuscaChave. The key properties should
            ' therefore stay as they were when BuscaChave ran, because the WHERE and VALUES
            ' clauses use their current values.
            MsgBox6("oSauObjetivo:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If
        '
        On Error GoTo L2
        ' Decision by pModo. With no row, modes 1 and -1 insert and any other mode gives 45. With
        ' a row, mode 1 gives 15 and any other mode, including -1, updates. So -1 acts as
        ' insert-or-update.
        If Not mvarChaveExiste Then
            'ChaveExiste = False - Será incluído um novo registro:
            'Verifica se o modo é diferente de INCLUSÃO
            '-------------------------------------------
            If pModo = 1 Or pModo = -1 Then
                'ok
            Else
                ' Código não existe - Não é possível alterar ou excluir.
                mvarRetorno = 45 'codigo não existe
                Exit Sub
            End If
            nInsert = 1
        Else
            'ChaveExiste = True - Será alterado um registro existente:
            'Verifica o modo para decidir se altera ou se acusa erro
            '-------------------------------------------------------
            If pModo = 1 Then
                ' Não é possível incluir um registro que já existe (duplicar chave primária).
                mvarRetorno = 15
                Exit Sub
            Else
                nInsert = 0
            End If
        End If

        '
        If nInsert = 1 Then
            '
            sSQL = "INSERT INTO SAU_OBJETIVO("
            '
            sSQL = sSQL & "sbjCodEmpresa,"
            sSQL = sSQL & "sbjNroFilial,"
            sSQL = sSQL & "sbjObjetivo1,"
            sSQL = sSQL & "sbjObjetivo2,"
            sSQL = sSQL & "sbjObjetivo3,"
            sSQL = sSQL & "sbjObjetivo4,"
            sSQL = sSQL & "sbjObjetivo5)"

            sSQL = sSQL & " VALUES ("

            sSQL = sSQL & "'" & Replace(Me.CodEmpresa, "'", "''") & "',"
            sSQL = sSQL & CStr(Me.NroFilial) & ","

            ' Text columns go through CR_fCheckTexto, while the company key uses the same quote
            ' doubling as the WHERE clauses.
            sSQL = sSQL & "'" & CR_fCheckTexto(CStr(Me.Objetivo1)) & "',"

            sSQL = sSQL & "'" & CR_fCheckTexto(CStr(Me.Objetivo2)) & "',"

            sSQL = sSQL & "'" & CR_fCheckTexto(CStr(Me.Objetivo3)) & "',"

            sSQL = sSQL & "'" & CR_fCheckTexto(CStr(Me.Objetivo4)) & "',"

            sSQL = sSQL & "'" & CR_fCheckTexto(CStr(Me.Objetivo5)) & "')"

        Else
            'UPDATE...
            sSQL = "UPDATE SAU_OBJETIVO SET "

            ' The UPDATE rewrites the five text columns only. The key columns are used just in the
            ' WHERE clause.
            sSQL = sSQL & "sbjObjetivo1 ='" & CR_fCheckTexto(CStr(Me.Objetivo1)) & "',"

            sSQL = sSQL & "sbjObjetivo2 ='" & CR_fCheckTexto(CStr(Me.Objetivo2)) & "',"

            sSQL = sSQL & "sbjObjetivo3 ='" & CR_fCheckTexto(CStr(Me.Objetivo3)) & "',"

            sSQL = sSQL & "sbjObjetivo4 ='" & CR_fCheckTexto(CStr(Me.Objetivo4)) & "',"

            sSQL = sSQL & "sbjObjetivo5 ='" & CR_fCheckTexto(CStr(Me.Objetivo5)) & "'"

            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " sbjCodEmpresa ='" & Replace(Me.CodEmpresa, "'", "''") & "'"
            sSQL = sSQL & " AND sbjNroFilial = " & CStr(Me.NroFilial)

        End If

        '
        mvarCn.Execute(sSQL, , -1)
        ' After an insert the row now exists. For example, two calls of Salva(-1) insert first and
        ' then update, and a second Salva(1) gets 15.
        mvarChaveExiste = True
        mvarRetorno = 0
L1:
        Exit Sub
        '
L2:
        ' An error from Execute leaves mvarChaveExiste unchanged and sets Retorno 2. Resume L1
        ' then clears the error state and exits.
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume L1

    End Sub
    '
    Private Sub sMoveDados()
        '
        On Error GoTo L0
        '
        If mvarDset Is Nothing Then
            ' Guards against being called without a set or past its end. Both cases report Retorno
            ' 1.
            mvarRetorno = 1
            Exit Sub
        End If

        '
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        '
        If IsDbNull(mvarDset.Fields("sbjCodEmpresa").Value) Then
            ' A NULL company code is loaded as an empty string.
            Me.CodEmpresa = ""
        Else
            Me.CodEmpresa = CStr(mvarDset.Fields("sbjCodEmpresa").Value)
        End If

        '
        If IsDbNull(mvarDset.Fields("sbjNroFilial").Value) Then
            Me.NroFilial = 0
        Else
            ' CShort raises an error for values outside the Short range, which lands in L0 with
            ' Retorno 2. Fields assigned before the failing one keep their new values.
            Me.NroFilial = CShort(mvarDset.Fields("sbjNroFilial").Value)
        End If

        '
        Me.Objetivo1 = "" & mvarDset.Fields("sbjObjetivo1").Value

        '
        Me.Objetivo2 = "" & mvarDset.Fields("sbjObjetivo2").Value

        '
        Me.Objetivo3 = "" & mvarDset.Fields("sbjObjetivo3").Value

        '
        Me.Objetivo4 = "" & mvarDset.Fields("sbjObjetivo4").Value

        '
        Me.Objetivo5 = "" & mvarDset.Fields("sbjObjetivo5").Value


        '
        mvarRetorno = 0
        ' Retorno 0 signals that the properties now hold the current row.
        Exit Sub
        '
L0:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub

    End Sub

    '
    '------------------------------------------------------------------------------------------------------
    ' Método: Exclui
    ' Exclui um determinado registro
    '------------------------------------------------------------------------------------------------------
    '
    Public Sub Exclui()
        '
        Dim sSQL As String = ""
        '
        On Error GoTo L0
        '
        sSQL = "DELETE FROM SAU_OBJETIVO"
        ' The delete uses the current CodEmpresa and NroFilial. It needs neither MontaSet nor
        ' BuscaChave beforehand.
        sSQL = sSQL & " WHERE "

        sSQL = sSQL & " sbjCodEmpresa ='" & Replace(Me.CodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND sbjNroFilial = " & CStr(Me.NroFilial)

        '
        mvarCn.Execute(sSQL, , -1)
        ' Retorno is 0 even when no row matched, because the affected-row count is not read.
        mvarRetorno = 0
        '
        Exit Sub
        '
L0:
        ' A failure in building or executing the DELETE ends here with Retorno 2.
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        '
    End Sub

    '
    '------------------------------------------------------------------------------------------------------
    ' Método: LeProximo
    ' Lê próximo registro do SET
    '------------------------------------------------------------------------------------------------------
    '
    Public Sub LeProximo()

        ' Runtime errors in this method are skipped rather than reported, so Retorno may keep an
        ' earlier value if MoveNext fails.
        On Error Resume Next
        '
        If mvarDset Is Nothing Then
            ' Calling this before MontaSet, or after MontaSet failed, reports 1 instead of
            ' raising.
            mvarRetorno = 1
            Exit Sub
        End If
        '
        mvarDset.MoveNext()
        '
        If mvarDset.EOF Then
            ' Retorno 1 marks the end of the set. A loop of the form "while Retorno = 0, use the
            ' properties, then call LeProximo" stops here.
            mvarRetorno = 1
        Else
            ' Copies the new current row into the properties and sets Retorno to 0, or to 2 on
            ' error.
            Call sMoveDados()
        End If

    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub
    '
    '
    Private Sub Class_Terminate_VB6()
        '
        On Error Resume Next
        ' Closes the recordset that MontaSet left open. Errors from closing are ignored.
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
        '
    End Sub

    '
    Public Sub New()
        MyBase.New()
        Call Class_Initialize_VB6()
    End Sub

#Region "IDisposable Support"
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Both the explicit Dispose and this overload end in the same cleanup, which releases only
        ' mvarDset and not the connection.
        Call Class_Terminate_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
