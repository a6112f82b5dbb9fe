' Reads and writes rows of the SAU_CIPA table, keyed by company code plus CIPA code, through an
' ADO connection the caller supplies. The caller sets BD and TipoBanco first and fills the key
' properties. MontaSet then runs a SELECT and copies the first row into the property fields
' through sMoveDados, and LeProximo walks the remaining rows. Salva needs BuscaChave to have run,
' because it combines the key-existence flag with its mode argument to choose between INSERT and
' UPDATE. Exclui deletes by key. Results come back through Retorno: 0 success, 1 no row, 2 error,
' 15 or 45 for a mode that conflicts with key existence.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary

Friend Class o76CIPACadastro
    Implements IDisposable
    '------------------------------------------------------------------------------------------------
    ' Classe             : o76CIPACadastro
    '------------------------------------------------------------------------------------------------
    ' Objetivo           : Classe de Acesso a Dados (DAO) para a tabela SAU_CIPA.
    '                      Projeto CR77.
    '                      Especializado para SQL-Server
    '------------------------------------------------------------------------------------------------

    Private mvarChaveExiste As Boolean = False
    Private mvarBuscaChave As Boolean = False

    Private mvarCn As Connection = Nothing
    ''' <summary>
    ''' Open result of the last MontaSet, used as a forward cursor by sMoveDados and LeProximo. It
    ''' is Nothing before MontaSet or after a failed Execute, and LeProximo then reports 1.
    ''' </summary>
    Private mvarDset As Recordset = Nothing

    Private mvarRetorno As Short

    ''' <summary>
    ''' When True, MontaSet filters by company only and returns every CIPA of that company. When
    ''' False, it also filters by CIPA code.
    ''' </summary>
    Private mvarTotalSet As Boolean

    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means not yet set, and MontaSet and BuscaChave refuse to run while it holds that value.
    ''' Otherwise it is passed to CR_FormatDataEdit to shape date literals.
    ''' </summary>
    Private mvarTipoBanco As Short = -1

    Private mcipCodEmpresa As String = ""
    Private mcipCodCIPA As String = ""
    Private mcipDenominacao As String = ""
    ''' <summary>
    ''' Holds either a date read from the table or "" for a NULL column, which is why it is Object
    ''' rather than Date.
    ''' </summary>
    Private mcipDataInicio As Object
    Private mcipDataFim As Object
    Private mcipNroFilial As Short
    Private mcipCodLotacao As String = ""

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mcipCodEmpresa
        End Get
        Set(ByVal Value As String)
            mcipCodEmpresa = Value
        End Set
    End Property

    Public Property CodCIPA() As String
        Get
            CodCIPA = mcipCodCIPA
        End Get
        Set(ByVal Value As String)
            mcipCodCIPA = Value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = mcipDenominacao
        End Get
        Set(ByVal Value As String)
            mcipDenominacao = Value
        End Set
    End Property

    Public Property DataInicio() As Object
        Get
            DataInicio = mcipDataInicio
        End Get
        Set(ByVal Value As Object)
            mcipDataInicio = Value
        End Set
    End Property

    Public Property DataFim() As Object
        Get
            DataFim = mcipDataFim
        End Get
        Set(ByVal Value As Object)
            mcipDataFim = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = mcipNroFilial
        End Get
        Set(ByVal Value As Short)
            mcipNroFilial = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mcipCodLotacao
        End Get
        Set(ByVal Value As String)
            mcipCodLotacao = Value
        End Set
    End Property

    Public Property BD() As Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As Connection)
            mvarCn = Value
            ' Assigning a connection also switches TotalSet on. A caller wanting a single CIPA
            ' must set TotalSet to False after setting BD, not before.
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
    ''' Validates connection and TipoBanco (Retorno 2 if missing), then loads the first matching row
    ''' into the fields. On success Retorno is 0 (set by sMoveDados). With no match it is 1 and the
    ''' fields keep their previous values.
    ''' </summary>
    Public Sub MontaSet()
        On Error GoTo Erro_MontaSet
        Dim SQL As String
        SQL = ""

        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oCadCIPAs:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oCadCIPAs:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        ' Drops the previous recordset so a failed Execute leaves Nothing rather than stale rows
        ' for LeProximo.
        mvarDset = Nothing

        SQL = "SELECT * FROM SAU_CIPA"

        SQL = SQL & " WHERE "

        ' Single quotes are doubled so the key stays inside the literal, e.g. O'Neil becomes
        ' 'O''Neil'.
        SQL = SQL & " cipCodEmpresa ='" & Replace(mcipCodEmpresa, "'", "''") & "'"
        If Not mvarTotalSet Then
            SQL = SQL & " AND cipCodCIPA ='" & Replace(mcipCodCIPA, "'", "''") & "'"
        End If
        mvarDset = mvarCn.Execute(SQL, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If
        Exit Sub
Erro_MontaSet:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns True when a row with the current company and CIPA codes exists, and records that in
    ''' mvarChaveExiste for Salva. It does not change Retorno. It does not test for a missing
    ''' connection, so that case goes through the error handler, returning False and leaving
    ''' mvarBuscaChave False so Salva refuses.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo Erro_BuscaChave
        Dim SQL As String
        SQL = ""

        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oCadCIPAs:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        SQL = "SELECT * FROM SAU_CIPA"

        SQL = SQL & " WHERE "
        SQL = SQL & " cipCodEmpresa ='" & Replace(mcipCodEmpresa, "'", "''") & "'"
        SQL = SQL & " AND cipCodCIPA ='" & Replace(mcipCodCIPA, "'", "''") & "'"

        If mvarCn.Execute(SQL, , 0).EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        ' Marks that the existence check ran; Salva refuses to write without it.
        mvarBuscaChave = True
Sai_BuscaChave:
        Exit Function
Erro_BuscaChave:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume Sai_BuscaChave

    End Function

    ''' <summary>
    ''' pModo 1 requests an insert and any other value an update. Key absent with 1 inserts, absent
    ''' with other gives Retorno 45, present with 1 gives 15, present with other updates.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo Erro_Salva
        Dim sOper As Short
        Dim SQL As String
        SQL = ""

        If Not mvarBuscaChave Then
            VB6Methods.MsgBox6("oCadCIPAs:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        If Not mvarChaveExiste Then
            If pModo = 1 Then
                sOper = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                sOper = 0
            End If
        End If

' Retry point: the error handler jumps back here when the error routine returns 4, rebuilding and
' re-executing the statement.
Inicio_Salva:
        If sOper = 1 Then
            SQL = "INSERT INTO SAU_CIPA("
            SQL = SQL & "cipCodEmpresa,"
            SQL = SQL & "cipCodCIPA,"
            SQL = SQL & "cipDenominacao,"
            SQL = SQL & "cipDataInicio,"
            SQL = SQL & "cipDataFim,"
            SQL = SQL & "cipNroFilial,"
            SQL = SQL & "cipCodLotacao)"
            SQL = SQL & " VALUES ("
            SQL = SQL & "'" & Replace(mcipCodEmpresa, "'", "''") & "',"
            SQL = SQL & "'" & Replace(mcipCodCIPA, "'", "''") & "',"
            SQL = SQL & "'" & CR77Lib.oLib.CR_fCheckTexto((mcipDenominacao)) & "',"
            ' A blank or "" date becomes NULL. Otherwise the formatter's output is appended
            ' without quotes, so it must supply its own delimiters for the chosen TipoBanco.
            If Trim(mcipDataInicio) = "" Then
                SQL = SQL & "NULL,"
            Else
                SQL = SQL & CR77Lib.oLib.CR_FormatDataEdit(CStr(mcipDataInicio), mvarTipoBanco, "") & ","
            End If
            If Trim(mcipDataFim) = "" Then
                SQL = SQL & "NULL,"
            Else
                SQL = SQL & CR77Lib.oLib.CR_FormatDataEdit(CStr(mcipDataFim), mvarTipoBanco, "") & ","
            End If
            ' NroFilial is appended as a bare number; the default 0 is written as 0.
            SQL = SQL & mcipNroFilial & ","
            SQL = SQL & "'" & CR77Lib.oLib.CR_fCheckTexto((mcipCodLotacao)) & "')"
        Else
            SQL = "UPDATE SAU_CIPA SET "
            SQL = SQL & "cipDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto((mcipDenominacao)) & "',"
            ' The update branch tests IsDate6 instead of blankness, so any value that is not a
            ' date, not only "", is stored as NULL.
            If Not (VB6Methods.IsDate6(mcipDataInicio)) Then
                SQL = SQL & "cipDataInicio = NULL,"
            Else
                SQL = SQL & "cipDataInicio = " & CR77Lib.oLib.CR_FormatDataEdit(CStr(mcipDataInicio), mvarTipoBanco, "") & ","
            End If
            If Not (VB6Methods.IsDate6(mcipDataFim)) Then
                SQL = SQL & "cipDataFim = NULL,"
            Else
                SQL = SQL & "cipDataFim = " & CR77Lib.oLib.CR_FormatDataEdit(CStr(mcipDataFim), mvarTipoBanco, "") & ","
            End If
            SQL = SQL & "cipNroFilial = " & mcipNroFilial & ","
            SQL = SQL & "cipCodLotacao ='" & CR77Lib.oLib.CR_fCheckTexto((mcipCodLotacao)) & "'"


            ' The key columns are only matched, never updated, so changing the key of a row means
            ' deleting and inserting.
            SQL = SQL & " WHERE "
            SQL = SQL & " cipCodEmpresa ='" & Replace(mcipCodEmpresa, "'", "''") & "'"
            SQL = SQL & " AND cipCodCIPA ='" & Replace(mcipCodCIPA, "'", "''") & "'"
        End If

        mvarCn.Execute(SQL)
        ' Reached only when Execute did not raise; any failure leads to Erro_Salva.
        mvarRetorno = 0

Sai_Salva:
        Exit Sub
Erro_Salva:
        Dim tmpRetorno As Short
        tmpRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        ' Only the value 4 retries; every other result ends with Retorno 2.
        Select Case tmpRetorno
            Case 4
                Resume Inicio_Salva
            Case Else
        End Select
        mvarRetorno = 2
        Resume Sai_Salva

    End Sub

    ''' <summary>
    ''' Copies the current recordset row into the property fields, turning NULL strings and dates
    ''' into "" and a NULL NroFilial into 0, then sets Retorno 0. Reports 1 when there is no
    ''' recordset or it is at EOF.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Erro_MoveDados
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("cipCodEmpresa").Value) Then
            mcipCodEmpresa = ""
        Else
            mcipCodEmpresa = mvarDset.Fields("cipCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("cipCodCIPA").Value) Then
            mcipCodCIPA = ""
        Else
            mcipCodCIPA = mvarDset.Fields("cipCodCIPA").Value
        End If

        If IsDBNull(mvarDset.Fields("cipDenominacao").Value) Then
            mcipDenominacao = ""
        Else
            mcipDenominacao = mvarDset.Fields("cipDenominacao").Value
        End If

        If IsDBNull(mvarDset.Fields("cipDataInicio").Value) Then
            ' Mapping NULL dates to "" lets a loaded row be saved back through Salva's blank test
            ' as NULL again.
            mcipDataInicio = ""
        Else
            mcipDataInicio = mvarDset.Fields("cipDataInicio").Value
        End If

        If IsDBNull(mvarDset.Fields("cipDataFim").Value) Then
            mcipDataFim = ""
        Else
            mcipDataFim = mvarDset.Fields("cipDataFim").Value
        End If

        If IsDBNull(mvarDset.Fields("cipNroFilial").Value) Then
            mcipNroFilial = 0
        Else
            mcipNroFilial = mvarDset.Fields("cipNroFilial").Value
        End If

        If IsDBNull(mvarDset.Fields("cipCodLotacao").Value) Then
            mcipCodLotacao = ""
        Else
            mcipCodLotacao = mvarDset.Fields("cipCodLotacao").Value
        End If

        mvarRetorno = 0
        Exit Sub
Erro_MoveDados:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes by the current key without needing BuscaChave. A key matching no row still ends with
    ''' Retorno 0, since only a raised error sets 2.
    ''' </summary>
    Public Sub Exclui()
        Dim SQL As String
        SQL = ""
        On Error GoTo Erro_Exclui

        SQL = "DELETE FROM SAU_CIPA"


        SQL = SQL & " WHERE "
        SQL = SQL & " cipCodEmpresa ='" & Replace(mcipCodEmpresa, "'", "''") & "'"
        SQL = SQL & " AND cipCodCIPA ='" & Replace(mcipCodCIPA, "'", "''") & "'"
        mvarCn.Execute(SQL)
        mvarRetorno = 0

        Exit Sub
Erro_Exclui:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    Public Sub LeProximo()
        ' Errors are suppressed here, so a failing MoveNext does not raise; Retorno reports 1
        ' after the last row.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                Call sMoveDados()
            End If
        End If

    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Releases only the recordset; the connection given through BD is left to its owner.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        mvarDset = Nothing
    End Sub

    Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Runs the terminate logic once and suppresses finalization, since the class defines no
    ''' finalizer work of its own beyond Dispose.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
