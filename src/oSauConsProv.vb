' Reads, inserts, updates and deletes rows of the SAU_CONSULTA_PROVID table over an ADO connection
' supplied by the caller. Rows are keyed by person code, consultation date, consultation time and
' providencia code. The caller fills the four key properties first. MontaSet then opens a
' recordset, either for the exact key or, when TotalSet is on, for every providencia of that
' consultation, and LeProximo walks it; sMoveDados copies each row back into the same properties.
' Salva requires a prior BuscaChave, whose found/not-found flag decides whether an insert or an
' update is allowed, and results are reported through Retorno rather than exceptions.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VB6Methods
Friend Class oSauConsProv
    Implements IDisposable

    '------------------------------------------------------------------------------------------------------------
    'Atributos da tabela
    '------------------------------------------------------------------------------------------------------------
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' Set True only by a BuscaChave whose query ran without error, and Salva refuses to run while
    ''' it is False. Apart from the constructor, only a failing BuscaChave sets it back to False.
    ''' </summary>
    Private mvarBuscaChave As Boolean
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Recordset kept open between MontaSet and the LeProximo calls that step through it. Each
    ''' MontaSet replaces it, and Dispose closes it.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Status of the last operation: 0 after a completed operation and 1 when there is no row or
    ''' the set has ended. 2 means an error or missing setup, 15 means Salva was asked to insert an
    ''' existing key, and 45 means it was asked to update a missing one.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet drops the providencia filter and returns all providencias of the
    ''' consultation. Assigning BD turns it on, so a caller wanting a single-row lookup must set
    ''' TotalSet to False after setting BD.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' The value -1 means the database type has not been given, and MontaSet and BuscaChave refuse
    ''' to run while it holds that value. It is passed to the CR77Lib date formatters with every
    ''' date written into SQL.
    ''' </summary>
    Private mvarTipoBanco As Short
    
    Private mcspCodPessoa As Integer
    ''' <summary>
    ''' Held as Object so it can carry either a date value read from the database or an empty
    ''' string. sMoveDados stores the empty string for a NULL column, and Salva turns it into a SQL
    ''' NULL.
    ''' </summary>
    Private mcspDataConsulta As Object
    Private mcspHoraConsulta As String
    Private mcspCodProvidencia As String
    
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mcspCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mcspCodPessoa = Value
        End Set
    End Property

    Public Property DataConsulta() As Object
        Get
            DataConsulta = mcspDataConsulta
        End Get
        Set(ByVal Value As Object)
            mcspDataConsulta = Value
        End Set
    End Property

    Public Property HoraConsulta() As String
        Get
            HoraConsulta = mcspHoraConsulta
        End Get
        Set(ByVal Value As String)
            mcspHoraConsulta = Value
        End Set
    End Property

    Public Property CodProvidencia() As String
        Get
            CodProvidencia = mcspCodProvidencia
        End Get
        Set(ByVal Value As String)
            mcspCodProvidencia = Value
        End Set
    End Property


    '------------------------------------------------------------------------------------------------------------
    'Propriedade BD
    '------------------------------------------------------------------------------------------------------------
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning a connection also switches MontaSet to whole-consultation mode; see
            ' mvarTotalSet.
            mvarTotalSet = True
        End Set
    End Property

    '------------------------------------------------------------------------------------------------------------
    ' Propriedade de retorno
    '------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    '------------------------------------------------------------------------------------------------------------
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    '------------------------------------------------------------------------------------------------------------
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    '------------------------------------------------------------------------------------------------------------
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property


    '------------------------------------------------------------------------------------------------------------
    'Monta le Set para percorrer                                                           
    '------------------------------------------------------------------------------------------------------------
    Public Sub MontaSet()
        Dim vSQL As String


        vSQL = ""

        ' Without a connection or a database type the method sets Retorno to 2 and leaves any
        ' earlier recordset open and untouched.
        If mvarCn Is Nothing Then
            msgbox6("oSauConsProv:" & "Banco de Dados não informado!", VB.MsgBoxStyle.Critical + VB.MsgBoxStyle.ApplicationModal + VB.MsgBoxStyle.OkOnly, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            msgbox6("oSauConsProv:" & "Tipo do Banco de Dados não informado!", VB.MsgBoxStyle.Critical + VB.MsgBoxStyle.ApplicationModal + VB.MsgBoxStyle.OkOnly, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Err_MontaSet
        ' Any recordset from an earlier call is closed before the new one replaces it, so repeated
        ' MontaSet calls do not leave cursors open.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        vSQL = "SELECT * FROM SAU_CONSULTA_PROVID"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " cspCodPessoa = " & mcspCodPessoa
        vSQL = vSQL & " AND cspDataConsulta = " & CR77Lib.oLib.CR_FormatData(mcspDataConsulta, mvarTipoBanco)
        ' Single quotes are doubled so the value stays inside its SQL literal; a time of 10'30
        ' becomes '10''30'. The person code is an Integer and is concatenated without quotes.
        vSQL = vSQL & " AND cspHoraConsulta ='" & Replace(mcspHoraConsulta, "'", "''") & "'"
        ' Example: with TotalSet True, person 7, date D and time '08:00', the query returns every
        ' providencia for that consultation in ascending code order. The CodProvidencia set
        ' beforehand is ignored and then overwritten by the first row.
        If Not mvarTotalSet Then
            vSQL = vSQL & " AND cspCodProvidencia ='" & Replace(mcspCodProvidencia, "'", "''") & "'"
        Else
            vSQL = vSQL & " ORDER BY cspCodProvidencia ASC"
        End If

        mvarDset = mvarCn.Execute(vSQL, , 0)

        ' An empty result gives Retorno 1 and leaves the properties as the caller set them;
        ' otherwise the first row is copied into them.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()
        Exit Sub

Err_MontaSet:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub
    End Sub


    '------------------------------------------------------------------------
    'Busca chave do objeto montado                                           
    '------------------------------------------------------------------------
    Public Function BuscaChave() As Boolean
        Dim vSQL As String
        Dim vDSet As ADODB.Recordset


        vSQL = ""

        ' Returns False without marking the lookup as done, so a following Salva is still refused.
        If mvarTipoBanco = -1 Then
            msgbox6("oSauConsProv:" & "Tipo do Banco de Dados não informado!", VB.MsgBoxStyle.Critical + VB.MsgBoxStyle.ApplicationModal + VB.MsgBoxStyle.OkOnly, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Err_BuscaChave
        vSQL = "SELECT * FROM SAU_CONSULTA_PROVID"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " cspCodPessoa = " & mcspCodPessoa
        vSQL = vSQL & " AND cspDataConsulta = " & CR77Lib.oLib.CR_FormatData(mcspDataConsulta, mvarTipoBanco)
        vSQL = vSQL & " AND cspHoraConsulta ='" & Replace(mcspHoraConsulta, "'", "''") & "'"
        ' Uses the full four-column key whatever TotalSet holds, so it always tests for one exact
        ' key.
        vSQL = vSQL & " AND cspCodProvidencia ='" & Replace(mcspCodProvidencia, "'", "''") & "'"

        vDSet = mvarCn.Execute(vSQL, , 0)
        If vDSet.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' Marks the lookup as done only after the query succeeded; the error path below clears the
        ' mark.
        mvarBuscaChave = True

Sai_BuscaChave:
        ' Reached on both success and failure; after an early error vDSet may still be Nothing,
        ' hence the check.
        If Not vDSet Is Nothing Then
            vDSet.Close()
        End If
        vDSet = Nothing
        Exit Function

Err_BuscaChave:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume Sai_BuscaChave
    End Function


    '------------------------------------------------------------------------------------------------------------
    ' Grava registro                                                                                                         
    '------------------------------------------------------------------------------------------------------------
    Public Sub Salva(ByVal pModo As Short)
        Dim vSQL As String
        Dim vModo As Short


        vSQL = ""

        ' Neither flag is reset in this method, so repeated Salva calls keep using the result of
        ' the last BuscaChave.
        If Not mvarBuscaChave Then
            msgbox6("oSauConsProv:" & "Método BuscaChave não executado!", VB.MsgBoxStyle.Critical + VB.MsgBoxStyle.ApplicationModal + VB.MsgBoxStyle.OkOnly, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Err_Salva

        'se não existir a chave deve inserir
        If Not mvarChaveExiste Then
            ' Example: if BuscaChave found no row and pModo is 1, vModo becomes 1 and an INSERT is
            ' built. If the row was found, pModo 1 yields Retorno 15 and any other pModo builds an
            ' UPDATE.
            Select Case pModo
            
                'include
                Case 1
                    vModo = 1

                'update
                Case Else
                    'não existe registro para ser atualizado
                    mvarRetorno = 45
                    Exit Sub
            End Select

        Else
            Select Case pModo
                'include
                Case 1
                    mvarRetorno = 15
                    Exit Sub

                'update
                Case Else
                    vModo = 0

            End Select
        End If

        If vModo = 1 Then

            vSQL = "INSERT INTO SAU_CONSULTA_PROVID("
            vSQL = vSQL & "cspCodPessoa,"
            vSQL = vSQL & "cspDataConsulta,"
            vSQL = vSQL & "cspHoraConsulta,"
            vSQL = vSQL & "cspCodProvidencia)"

            vSQL = vSQL & " VALUES ("

            vSQL = vSQL & mcspCodPessoa & ","

            ' A blank date is written as SQL NULL. The insert formats dates with
            ' CR_FormatDataEdit, while the WHERE clauses elsewhere use CR_FormatData.
            If Trim(mcspDataConsulta) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & CR77Lib.oLib.CR_FormatDataEdit(mcspDataConsulta, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "'" & Replace(mcspHoraConsulta, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(mcspCodProvidencia, "'", "''") & "')"
        Else
            vSQL = "UPDATE SAU_CONSULTA_PROVID SET "
            ' All four columns appear in the WHERE key, so the SET clause writes cspCodProvidencia
            ' back to itself and no stored value changes.
            vSQL = vSQL & "cspCodProvidencia = cspCodProvidencia"
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " cspCodPessoa = " & mcspCodPessoa
            vSQL = vSQL & " AND cspDataConsulta = " & CR77Lib.oLib.CR_FormatData(mcspDataConsulta, mvarTipoBanco)
            vSQL = vSQL & " AND cspHoraConsulta ='" & Replace(mcspHoraConsulta, "'", "''") & "'"
            vSQL = vSQL & " AND cspCodProvidencia ='" & Replace(mcspCodProvidencia, "'", "''") & "'"
        End If

        ' Retorno becomes 0 only if Execute returns without raising; a failure goes to Err_Salva,
        ' which sets it to 2.
        Call mvarCn.Execute(vSQL, , -1)
        mvarRetorno = 0

Sai_Salva:
        Exit Sub

Err_Salva:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Sai_Salva
    End Sub


    '------------------------------------------------------------------------------------------------------------
    'Rotina para mover dados até os objetos                            
    '------------------------------------------------------------------------------------------------------------
    Private Sub sMoveDados()
        On Error GoTo Err_MoveDados

        ' Called by MontaSet and LeProximo after they have already checked EOF; the checks here
        ' repeat that guard for a call made with no open set.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            End If

            ' NULL columns become 0 for the person code and an empty string for the others, so the
            ' properties never hold DBNull.
            If IsDBNull(mvarDset.Fields("cspCodPessoa").Value) Then
                mcspCodPessoa = 0
            Else
                mcspCodPessoa = mvarDset.Fields("cspCodPessoa").Value
            End If
            If IsDBNull(mvarDset.Fields("cspDataConsulta").Value) Then
                mcspDataConsulta = ""
            Else
                mcspDataConsulta = mvarDset.Fields("cspDataConsulta").Value
            End If
            If IsDBNull(mvarDset.Fields("cspHoraConsulta").Value) Then
                mcspHoraConsulta = ""
            Else
                mcspHoraConsulta = mvarDset.Fields("cspHoraConsulta").Value
            End If
            If IsDBNull(mvarDset.Fields("cspCodProvidencia").Value) Then
                mcspCodProvidencia = ""
            Else
                mcspCodProvidencia = mvarDset.Fields("cspCodProvidencia").Value
            End If

            mvarRetorno = 0
        End If

        Exit Sub

Err_MoveDados:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub
    End Sub


    '------------------------------------------------------------------------------------------------------------
    ' Deleta um Registro                                                                                       
    '------------------------------------------------------------------------------------------------------------
    Public Sub Exclui()
        Dim vSQL As String


        vSQL = ""

        On Error GoTo Err_Exclui

        ' Deletes the rows matching all four key properties. No BuscaChave or TipoBanco check
        ' comes before it, and a missing connection ends in Retorno 2 through the handler.
        vSQL = "DELETE FROM SAU_CONSULTA_PROVID"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " cspCodPessoa = " & mcspCodPessoa
        vSQL = vSQL & " AND cspDataConsulta = " & CR77Lib.oLib.CR_FormatData(mcspDataConsulta, mvarTipoBanco)
        vSQL = vSQL & " AND cspHoraConsulta ='" & Replace(mcspHoraConsulta, "'", "''") & "'"
        vSQL = vSQL & " AND cspCodProvidencia ='" & Replace(mcspCodProvidencia, "'", "''") & "'"

        Call mvarCn.Execute(vSQL, , -1)
        mvarRetorno = 0

Sai_Exclui:
        Exit Sub

Err_Exclui:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Resume Sai_Exclui

    End Sub


    '------------------------------------------------------------------------------------------------------------
    'Move o ponteiro do Recordset para o próximo registro                        
    '------------------------------------------------------------------------------------------------------------
    Public Sub LeProximo()

        'primeiro erro é ao mover para o proximo registro
        On Error Resume Next

        'retorno geral de erro 
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Resume Next suppresses errors from MoveNext, and the EOF test that follows then decides
        ' whether a row is copied.
        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Copies the new current row into the properties, replacing the values taken from the
        ' previous row.
        Call sMoveDados()

    End Sub


    '------------------------------------------------------------------------------------------------------------
    Private Sub Class_Initialize_VB6()

    End Sub

    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing

        ' Starts at -1 so the database methods can detect that TipoBanco was never assigned.
        mvarTipoBanco = -1
        mcspHoraConsulta = ""
        mcspCodProvidencia = ""
        Class_Initialize_VB6()
    End Sub

    '------------------------------------------------------------------------------------------------------------
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        ' Only the recordset is closed; the connection from BD belongs to the caller and is left
        ' open.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not consulted, so every call performs the same recordset cleanup.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
