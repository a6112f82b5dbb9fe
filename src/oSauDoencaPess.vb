' Loads, checks, saves and deletes rows that tie a person to a disease code at a given
' consultation date and time, reading SAU_DOENCA_PESSOA joined with SAU_DOENCA. Callers set BD and
' TipoBanco, fill the key properties and then call a method: MontaSet loads the first matching row
' and LeProximo walks the rest of the same recordset. Salva relies on BuscaChave having run first
' to decide between insert and update. Every public operation reports through Retorno: 0 for
' success, 1 for no row, 2 for error, and 15 or 45 from Salva.
Imports CR77Lib.oLib
Imports CR77Lib.oErr
Imports VBLibrary.VB6Methods

Class oSauDoencaPess
    Implements IDisposable

    ''' <summary>
    ''' Result of the last completed BuscaChave; Salva reads it to choose between INSERT and UPDATE.
    ''' </summary>
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' Set True only when BuscaChave finishes its query, and it stays True afterwards; Salva
    ''' refuses to run while it is False.
    ''' </summary>
    Private mvarBuscaChave As Boolean
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Recordset opened by MontaSet and kept open so LeProximo can keep reading from it; it is
    ''' closed on the next MontaSet or on Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    ''' <summary>
    ''' True makes MontaSet return every matching row for the person, newest first; False restricts
    ''' it to the single row with the full key.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means "not informed"; MontaSet and BuscaChave stop when it still holds that value, so
    ''' callers must set it.
    ''' </summary>
    Private mvarTipoBanco As Short
    Private msdpCodPessoa As Integer
    ''' <summary>
    ''' Holds whatever the caller sets, or the database value, or "" when the column is null; Salva
    ''' treats a blank value as NULL.
    ''' </summary>
    Private msdpDataConsulta As Object
    Private msdpHoraConsulta As String
    Private msdpCodDoenca As Integer
    Private msdpObservacao As String
    Private msdcDenomDoenca As String
    Private msdcCID As String
    ''' <summary>
    ''' When 1, MontaSet also filters by consultation date and time, giving all diseases recorded at
    ''' one consultation.
    ''' </summary>
    Private mvarAtestado As Short
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = msdpCodPessoa
        End Get
        Set(ByVal Value As Integer)
            msdpCodPessoa = Value
        End Set
    End Property
    Public Property DataConsulta() As Object
        Get
            DataConsulta = msdpDataConsulta
        End Get
        Set(ByVal Value As Object)
            msdpDataConsulta = Value
        End Set
    End Property
    Public Property HoraConsulta() As String
        Get
            HoraConsulta = msdpHoraConsulta
        End Get
        Set(ByVal Value As String)
            msdpHoraConsulta = Value
        End Set
    End Property
    Public ReadOnly Property DenomDoenca() As String
        Get
            DenomDoenca = msdcDenomDoenca
        End Get
    End Property
    Public ReadOnly Property CID() As String
        Get
            CID = msdcCID
        End Get
    End Property
    Public Property CodDoenca() As Integer
        Get
            CodDoenca = msdpCodDoenca
        End Get
        Set(ByVal Value As Integer)
            msdpCodDoenca = Value
        End Set
    End Property
    Public Property Observacao() As String
        Get
            Observacao = msdpObservacao
        End Get
        Set(ByVal Value As String)
            msdpObservacao = Value
        End Set
    End Property
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning a connection switches back to the list mode, so TotalSet must be set to
            ' False after BD to get a single-row lookup.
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
    Public WriteOnly Property Atestado() As Short
        Set(ByVal Value As Short)
            mvarAtestado = Value
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property
    ''' <summary>
    ''' pEmpExMed filters on sdcCodEmpresa in SAU_DOENCA. On success the first row is copied into
    ''' the properties; with no rows Retorno is 1 and the properties keep their previous values.
    ''' </summary>
    Public Sub MontaSet(ByVal pEmpExMed As String)
        Dim mcsql As String = ""
        If mvarCn Is Nothing Then
            MsgBox6("oSauDoencaPess:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            MsgBox6("oSauDoencaPess:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo TrataErro
        ' Closes any earlier recordset so repeated calls do not leave it open before it is
        ' replaced.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        ' The join is written in the WHERE clause through sdpCodDoenca = sdcCodDoenca, which is
        ' what makes DenomDoenca and CID available to sMoveDados.
        mcsql = "SELECT * FROM SAU_DOENCA_PESSOA, SAU_DOENCA"
        mcsql = mcsql & " WHERE "
        mcsql = mcsql & " sdpCodPessoa = " & msdpCodPessoa
        mcsql = mcsql & " AND sdcCodEmpresa = '" & Replace(pEmpExMed, "'", "''") & "'"
        mcsql = mcsql & " AND sdpCodDoenca = sdcCodDoenca"
        ' Example: Atestado = 1 with TotalSet True lists every disease of that consultation,
        ' ordered by code; with TotalSet False the date and time filters simply appear twice.
        If mvarAtestado = 1 Then
            mcsql = mcsql & " AND sdpDataConsulta = " & CR_FormatData(msdpDataConsulta, mvarTipoBanco)
            mcsql = mcsql & " AND sdpHoraConsulta ='" & Replace(msdpHoraConsulta, "'", "''") & "'"
        End If
        If Not mvarTotalSet Then
            mcsql = mcsql & " AND sdpDataConsulta = " & CR_FormatData(msdpDataConsulta, mvarTipoBanco)
            mcsql = mcsql & " AND sdpHoraConsulta ='" & Replace(msdpHoraConsulta, "'", "''") & "'"
            mcsql = mcsql & " AND sdpCodDoenca = " & msdpCodDoenca
        Else
            mcsql = mcsql & " ORDER BY sdpDataConsulta DESC, sdpHoraConsulta DESC, sdpCodDoenca ASC"
        End If
        mvarDset = mvarCn.Execute(mcsql, , 0)
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else
            sMoveDados()
        End If
        Exit Sub
TrataErro:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Returns True when a row with all four key values exists. If TipoBanco is unset it returns
    ''' False without touching the flags that Salva checks.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim mcsql As String = ""
        Dim mvDset As ADODB.Recordset
        If mvarTipoBanco = -1 Then
            MsgBox6("olixo:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If
        On Error GoTo TrataErro
        mcsql = "SELECT * FROM SAU_DOENCA_PESSOA"
        mcsql = mcsql & " WHERE "
        mcsql = mcsql & " sdpCodPessoa = " & msdpCodPessoa
        mcsql = mcsql & " AND sdpDataConsulta = " & CR_FormatData(msdpDataConsulta, mvarTipoBanco)
        mcsql = mcsql & " AND sdpHoraConsulta ='" & Replace(msdpHoraConsulta, "'", "''") & "'"
        mcsql = mcsql & " AND sdpCodDoenca = " & msdpCodDoenca
        mvDset = mvarCn.Execute(mcsql, , 0)
        ' The recordset is only tested for EOF; no field values are read into the properties.
        If mvDset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        mvarBuscaChave = True
' Reached on both the normal and the error path, so the temporary recordset is closed either way.
Sai_Funcao:
        If Not mvDset Is Nothing Then
            mvDset.Close()
        End If
        mvDset = Nothing
        Exit Function
TrataErro:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume Sai_Funcao
    End Function
    ''' <summary>
    ''' pModo 1 requests an insert and any other value requests an update. Example: the key exists
    ''' and pModo is 1, so Retorno becomes 15 and nothing is written; the key is missing and pModo
    ''' is 2, so Retorno becomes 45.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim mcsql As String = ""
        Dim mvModo As Short
        If mvarBuscaChave = False Then
            MsgBox6("olixo:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo TrataErro
        If mvarChaveExiste Then
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                mvModo = 0
            End If
        Else
            If pModo = 1 Then
                mvModo = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        End If
        If mvModo = 1 Then
            mcsql = "INSERT INTO SAU_DOENCA_PESSOA("
            mcsql = mcsql & "sdpCodPessoa,"
            mcsql = mcsql & "sdpDataConsulta,"
            mcsql = mcsql & "sdpHoraConsulta,"
            mcsql = mcsql & "sdpCodDoenca,"
            mcsql = mcsql & "sdpObservacao)"
            mcsql = mcsql & " VALUES ("
            mcsql = mcsql & msdpCodPessoa & ","
            ' A blank date is written as NULL instead of being passed to the date formatter.
            If Trim(msdpDataConsulta) = "" Then
                mcsql = mcsql & "NULL,"
            Else
                mcsql = mcsql & CR_FormatDataEdit(msdpDataConsulta, mvarTipoBanco, "") & ","
            End If
            mcsql = mcsql & "'" & Replace(msdpHoraConsulta, "'", "''") & "',"
            mcsql = mcsql & msdpCodDoenca & ","
            mcsql = mcsql & "'" & CR_fCheckTexto(msdpObservacao) & "')"
        Else
            ' An update only rewrites the observation; the four key columns identify the row and
            ' are never changed.
            mcsql = "UPDATE SAU_DOENCA_PESSOA SET "
            mcsql = mcsql & "sdpObservacao ='" & CR_fCheckTexto(msdpObservacao) & "'"
            mcsql = mcsql & " WHERE "
            mcsql = mcsql & " sdpCodPessoa = " & msdpCodPessoa
            mcsql = mcsql & " AND sdpDataConsulta = " & CR_FormatData(msdpDataConsulta, mvarTipoBanco)
            mcsql = mcsql & " AND sdpHoraConsulta ='" & Replace(msdpHoraConsulta, "'", "''") & "'"
            mcsql = mcsql & " AND sdpCodDoenca = " & msdpCodDoenca
        End If
        mvarCn.Execute(mcsql)
        ' Retorno is set to 0 only after Execute returns without raising an error.
        mvarRetorno = 0
Sai_Funcao:
        Exit Sub
TrataErro:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Sai_Funcao
    End Sub
    ''' <summary>
    ''' Copies the current row into the fields, replacing nulls with 0 for codes and "" for text and
    ''' for the date. It is called by MontaSet and LeProximo, and Retorno is 0 only when every
    ''' column was read.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo TrataErro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        If IsDBNull(mvarDset.Fields("sdpCodPessoa").Value) Then
            msdpCodPessoa = 0
        Else
            msdpCodPessoa = mvarDset.Fields("sdpCodPessoa").Value
        End If
        If IsDBNull(mvarDset.Fields("sdpDataConsulta").Value) Then
            msdpDataConsulta = ""
        Else
            msdpDataConsulta = mvarDset.Fields("sdpDataConsulta").Value
        End If
        If IsDBNull(mvarDset.Fields("sdpHoraConsulta").Value) Then
            msdpHoraConsulta = ""
        Else
            msdpHoraConsulta = mvarDset.Fields("sdpHoraConsulta").Value
        End If
        If IsDBNull(mvarDset.Fields("sdpCodDoenca").Value) Then
            msdpCodDoenca = 0
        Else
            msdpCodDoenca = mvarDset.Fields("sdpCodDoenca").Value
        End If
        If IsDBNull(mvarDset.Fields("sdpObservacao").Value) Then
            msdpObservacao = ""
        Else
            msdpObservacao = mvarDset.Fields("sdpObservacao").Value
        End If
        ' sdcDenomDoenca and sdcCID come from SAU_DOENCA, so they exist only in recordsets built
        ' by MontaSet's join.
        If IsDBNull(mvarDset.Fields("sdcDenomDoenca").Value) Then
            msdcDenomDoenca = ""
        Else
            msdcDenomDoenca = mvarDset.Fields("sdcDenomDoenca").Value
        End If
        If IsDBNull(mvarDset.Fields("sdcCID").Value) Then
            msdcCID = ""
        Else
            msdcCID = mvarDset.Fields("sdcCID").Value
        End If
        mvarRetorno = 0
        Exit Sub
TrataErro:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Deletes by the full key without requiring BuscaChave; Retorno is 0 whether or not a row
    ''' matched, because Execute does not fail on zero affected rows.
    ''' </summary>
    Public Sub Exclui()
        Dim mcsql As String = ""
        On Error GoTo TrataErro
        mcsql = "DELETE FROM SAU_DOENCA_PESSOA"
        mcsql = mcsql & " WHERE "
        mcsql = mcsql & " sdpCodPessoa = " & msdpCodPessoa
        mcsql = mcsql & " AND sdpDataConsulta = " & CR_FormatData(msdpDataConsulta, mvarTipoBanco)
        mcsql = mcsql & " AND sdpHoraConsulta ='" & Replace(msdpHoraConsulta, "'", "''") & "'"
        mcsql = mcsql & " AND sdpCodDoenca = " & msdpCodDoenca
        mvarCn.Execute(mcsql)
        mvarRetorno = 0
        Exit Sub
TrataErro:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Advances the recordset from MontaSet; callers loop while Retorno is 0. Errors here are
    ''' skipped, so Retorno reflects only the branches actually reached.
    ''' </summary>
    Public Sub LeProximo()
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If
        End If
    End Sub
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes the held recordset and ignores errors; the connection passed through BD is never
    ''' closed by this class.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub
    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        ' Starts TipoBanco at the -1 sentinel so a caller that forgets to set it is stopped by
        ' MontaSet and BuscaChave.
        mvarTipoBanco = -1
        msdpHoraConsulta = ""
        msdpObservacao = ""
        msdcDenomDoenca = ""
        msdcCID = ""
        Class_Initialize_VB6()
    End Sub
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Closes the recordset whether or not disposing is True; the flag is not otherwise used.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
