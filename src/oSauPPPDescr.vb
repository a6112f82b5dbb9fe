' Reads, inserts, updates and deletes rows of the SAU_PERFIL_PROF_DESCR table over an ADODB
' connection, keeping one row's column values in private fields. Callers set the key properties
' (company, person, branch, initial date, position date, position code, sequence) plus BD and
' TipoBanco, then call MontaSet to open a cursor and load its first row, or BuscaChave followed by
' Salva to write a row. LeProximo advances the cursor that MontaSet left open, and both reload the
' fields through sMoveDados. Every step reports its outcome through Retorno instead of raising,
' and errors go to CR_TrataErros.
Imports VBLibrary.VB6Methods
Imports CR77Lib.oLib
Imports CR77Lib.oErr

Friend Class oSauPPPDescr
    Implements IDisposable
    ' ---------------------------------------------------
    ' Classe gerada para manipular a tabela: SAU_PERFIL_PROF_DESCR
    ' Versão: 2.5
    ' Gerada em: 28/12/2016 14:47:19
    ' ---------------------------------------------------
    Private mvarChaveExiste As Boolean = False
    ''' <summary>
    ''' Becomes True once BuscaChave has finished its query, and Salva refuses to run while it is
    ''' False. Nothing resets it after a save, so a later Salva reuses the earlier lookup unless
    ''' BuscaChave is called again.
    ''' </summary>
    Private mvarBuscaChave As Boolean = False
    '----------------------------------------------------
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Cursor opened by MontaSet and advanced by LeProximo. It stays open between calls until the
    ''' next MontaSet or disposal.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Outcome of the last operation: 0 after success, 1 when no row was found or the cursor
    ''' reached its end, 2 after a failure or missing setup. Salva can also set 15 or 45.
    ''' </summary>
    Private mvarRetorno As Short
    ' Variáveis para uso opcional de transações
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ' Variáveis para uso opcional de multi-database
    Private mvarTipoBanco As Short = -1
    ''' <summary>
    ''' Prefix placed directly before the table name in every statement; the BDEsquema setter makes
    ''' sure it ends in a dot.
    ''' </summary>
    Private mvarBDEsquema As String = ""

    ' Campos da tabela
    Private mspdCodEmpresa As String = ""
    Private mspdCodPessoa As Integer
    Private mspdNroFilial As Short
    ''' <summary>
    ''' Kept as Object because it holds either a date from the database or an empty string that
    ''' sMoveDados stores when the column is null.
    ''' </summary>
    Private mspdDataInicial As Object
    Private mspdDataFinal As Object
    Private mspdDataCargo As Object
    Private mspdCodCargo As String = ""
    Private mspdNroSequencia As Short
    Private mspdDescrAtividade1 As String = ""
    Private mspdDescrAtividade2 As String = ""
    Private mspdDescrAtividade3 As String = ""
    Private mspdDescrAtividade4 As String = ""
    Private mspdDescrAtividade5 As String = ""
    ''' <summary>
    ''' 0 leaves the sdpIdGer column out of INSERT and UPDATE, and 9 adds an extra sdpIdGer filter
    ''' in MontaSet.
    ''' </summary>
    Private msdpIdGer As Short
    ''' <summary>
    ''' The String value is converted implicitly to Short when stored, so "9" becomes 9.
    ''' </summary>
    Public WriteOnly Property IdGer() As String
        Set(ByVal Value As String)
            msdpIdGer = Value
        End Set
    End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = Me.mspdCodEmpresa
        End Get
        Set(ByVal Value As String)
            Me.mspdCodEmpresa = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = Me.mspdCodPessoa
        End Get
        Set(ByVal Value As Integer)
            Me.mspdCodPessoa = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = Me.mspdNroFilial
        End Get
        Set(ByVal Value As Short)
            Me.mspdNroFilial = Value
        End Set
    End Property

    Public Property DataInicial() As Object
        Get
            DataInicial = Me.mspdDataInicial
        End Get
        Set(ByVal Value As Object)
            Me.mspdDataInicial = Value
        End Set
    End Property

    Public Property DataFinal() As Object
        Get
            DataFinal = Me.mspdDataFinal
        End Get
        Set(ByVal Value As Object)
            Me.mspdDataFinal = Value
        End Set
    End Property

    Public Property DataCargo() As Object
        Get
            DataCargo = Me.mspdDataCargo
        End Get
        Set(ByVal Value As Object)
            Me.mspdDataCargo = Value
        End Set
    End Property

    Public Property CodCargo() As String
        Get
            CodCargo = Me.mspdCodCargo
        End Get
        Set(ByVal Value As String)
            Me.mspdCodCargo = Value
        End Set
    End Property

    Public Property NroSequencia() As Short
        Get
            NroSequencia = Me.mspdNroSequencia
        End Get
        Set(ByVal Value As Short)
            Me.mspdNroSequencia = Value
        End Set
    End Property

    Public Property DescrAtividade1() As String
        Get
            DescrAtividade1 = Me.mspdDescrAtividade1
        End Get
        Set(ByVal Value As String)
            Me.mspdDescrAtividade1 = Value
        End Set
    End Property

    Public Property DescrAtividade2() As String
        Get
            DescrAtividade2 = Me.mspdDescrAtividade2
        End Get
        Set(ByVal Value As String)
            Me.mspdDescrAtividade2 = Value
        End Set
    End Property

    Public Property DescrAtividade3() As String
        Get
            DescrAtividade3 = Me.mspdDescrAtividade3
        End Get
        Set(ByVal Value As String)
            Me.mspdDescrAtividade3 = Value
        End Set
    End Property

    Public Property DescrAtividade4() As String
        Get
            DescrAtividade4 = Me.mspdDescrAtividade4
        End Get
        Set(ByVal Value As String)
            Me.mspdDescrAtividade4 = Value
        End Set
    End Property

    Public Property DescrAtividade5() As String
        Get
            DescrAtividade5 = Me.mspdDescrAtividade5
        End Get
        Set(ByVal Value As String)
            Me.mspdDescrAtividade5 = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a connection also sets the TotalSet flag to True.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal vData As ADODB.Connection)
            mvarCn = vData
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal vData As Boolean)
            mvarTotalSet = vData
        End Set
    End Property
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal vData As Short)
            mvarTipoBanco = vData
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal vData As Short)
            mvarOrdemSet = vData
        End Set
    End Property
    ''' <summary>
    ''' A non-empty schema gets a trailing dot, so "dbo" becomes "dbo." and queries read "FROM
    ''' dbo.SAU_PERFIL_PROF_DESCR". An empty value stays empty and the table name is used without a
    ''' prefix.
    ''' </summary>
    Public WriteOnly Property BDEsquema() As String
        Set(ByVal vData As String)
            mvarBDEsquema = vData
            If mvarBDEsquema <> "" Then
                If Right(mvarBDEsquema, 1) <> "." Then
                    mvarBDEsquema = mvarBDEsquema + "."
                End If
            End If
        End Set

    End Property
    ''' <summary>
    ''' Opens a cursor on the rows that match all seven key fields and loads the first one into the
    ''' properties. Retorno is 1 when nothing matches, so callers should check it before calling
    ''' LeProximo.
    ''' </summary>
    Public Sub MontaSet()
        Dim mvarSQL As String = ""
        ' Both checks run before the error trap is armed; each shows a message and sets Retorno to
        ' 2 without running a query.
        If mvarCn Is Nothing Then
            MsgBox6("oSauPPPDescr:Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            MsgBox6("oSauPPPDescr:Tipo do Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Trata_Erro
        ' Closes the cursor from an earlier call before replacing it, so that only one open
        ' recordset is held at a time.
        If (Not mvarDset Is Nothing) Then
            If mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
            mvarDset = Nothing
        End If
        mvarSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_DESCR"
        mvarSQL = mvarSQL & " WHERE "
        ' Single quotes in text keys are doubled, so a code such as O'Neil becomes 'O''Neil'
        ' inside the literal.
        mvarSQL = mvarSQL & " spdCodEmpresa ='" & Replace(mspdCodEmpresa, "'", "''") & "'"
        mvarSQL = mvarSQL & " AND spdCodPessoa = " & mspdCodPessoa
        mvarSQL = mvarSQL & " AND spdNroFilial = " & mspdNroFilial
        ' Dates are turned into literals for the current database type by CR_FormatData, so
        ' TipoBanco must already be set.
        mvarSQL = mvarSQL & " AND spdDataInicial = " & CR_FormatData(mspdDataInicial, mvarTipoBanco)
        mvarSQL = mvarSQL & " AND spdDataCargo = " & CR_FormatData(mspdDataCargo, mvarTipoBanco)
        mvarSQL = mvarSQL & " AND spdCodCargo = '" & Replace(mspdCodCargo, "'", "''") & "'"
        mvarSQL = mvarSQL & " AND spdNroSequencia = " & mspdNroSequencia
        ' With IdGer set to 9, rows whose sdpIdGer is 1 or 2 are excluded, while rows with a null
        ' sdpIdGer or any other value are kept.
        If msdpIdGer = 9 Then
            mvarSQL = mvarSQL & " AND (sdpIdGer Is Null Or (sdpIdGer <> 1 And sdpIdGer <>2))"
        End If
        mvarSQL = mvarSQL & " ORDER BY spdDataCargo ASC"
        ' The result is kept in the field so that LeProximo can move through the remaining rows.
        mvarDset = mvarCn.Execute(mvarSQL, , 0)
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

        Exit Sub
Trata_Erro:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Looks up the row for the current key and records the result in mvarChaveExiste and
    ''' mvarBuscaChave, which Salva needs. It returns False when the row is missing, when TipoBanco
    ''' is unset and when the query fails.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        ' Rotina para verificar se a chave primária dessa tabela existe.
        Dim mvarSQL As String = ""
        ' This local variable hides the class cursor, so the lookup leaves the cursor opened by
        ' MontaSet untouched.
        Dim mvarDset As ADODB.Recordset = Nothing
        ' Leaving here sets neither flag, so mvarBuscaChave keeps whatever value it had before.
        If mvarTipoBanco = -1 Then
            MsgBox6("oSauPPPDescr:Tipo do Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Método: BuscaChave")
            Exit Function
        End If
        On Error GoTo Trata_Erro
        mvarSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_DESCR"
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " spdCodEmpresa ='" & Replace(mspdCodEmpresa, "'", "''") & "'"
        mvarSQL = mvarSQL & " AND spdCodPessoa = " & mspdCodPessoa
        mvarSQL = mvarSQL & " AND spdNroFilial = " & mspdNroFilial
        mvarSQL = mvarSQL & " AND spdDataInicial = " & CR_FormatData(mspdDataInicial, mvarTipoBanco)
        mvarSQL = mvarSQL & " AND spdDataCargo = " & CR_FormatData(mspdDataCargo, mvarTipoBanco)
        mvarSQL = mvarSQL & " AND spdCodCargo = '" & Replace(mspdCodCargo, "'", "''") & "'"
        mvarSQL = mvarSQL & " AND spdNroSequencia = " & mspdNroSequencia

        ' The connection is not checked here; if BD was never set, the call raises an error and
        ' control goes to Trata_Erro.
        mvarDset = mvarCn.Execute(mvarSQL, , 0)
        If mvarDset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        mvarBuscaChave = True
' Reached on success and, through Resume, after an error, so the local recordset is closed on both
' paths.
Libera_Memoria:
        If mvarDset IsNot Nothing Then
            If mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
        End If
        mvarDset = Nothing
        Exit Function
Trata_Erro:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' A failed lookup clears the flag, which makes the next Salva stop with Retorno 2.
        mvarBuscaChave = False
        BuscaChave = False
        Resume Libera_Memoria
    End Function
    ''' <summary>
    ''' pModo 1 asks for an insert and any other value asks for an update, checked against the last
    ''' BuscaChave result. Insert on an existing key gives Retorno 15, and update on a missing key
    ''' gives 45; in both cases no SQL runs.
    ''' </summary>
    Public Sub Salva(pModo As Short)
        ' Salva registro. Caso não o encontre ele cria um novo.
        Dim mvarSQL As String = ""
        Dim mvarMODO As Short
        If mvarBuscaChave = False Then
            MsgBox6("oSauPPPDescr:Método BuscaChave não executado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Trata_Erro
        ' Truth table: key missing with pModo 1 means insert, key missing with another pModo means
        ' 45, key present with pModo 1 means 15, and key present with another pModo means update.
        If Not mvarChaveExiste Then
            If pModo = 1 Then
                mvarMODO = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                mvarMODO = 0
            End If
        End If

        If mvarMODO = 1 Then
            mvarSQL = "INSERT INTO " & mvarBDEsquema & "SAU_PERFIL_PROF_DESCR("
            mvarSQL = mvarSQL & "spdCodEmpresa,"
            mvarSQL = mvarSQL & "spdCodPessoa,"
            mvarSQL = mvarSQL & "spdNroFilial,"
            mvarSQL = mvarSQL & "spdDataInicial,"
            mvarSQL = mvarSQL & "spdDataFinal,"
            mvarSQL = mvarSQL & "spdDataCargo,"
            mvarSQL = mvarSQL & "spdCodCargo,"
            mvarSQL = mvarSQL & "spdNroSequencia,"
            mvarSQL = mvarSQL & "spdDescrAtividade1,"
            mvarSQL = mvarSQL & "spdDescrAtividade2,"
            mvarSQL = mvarSQL & "spdDescrAtividade3,"
            mvarSQL = mvarSQL & "spdDescrAtividade4,"
            ' The sdpIdGer column and its value are added only when IdGer is nonzero, and the
            ' VALUES list below uses the same test so that the column and value counts match.
            If msdpIdGer = 0 Then
                mvarSQL = mvarSQL & "spdDescrAtividade5)"
            Else
                mvarSQL = mvarSQL & "spdDescrAtividade5, sdpIdGer)"
            End If

            mvarSQL = mvarSQL & " VALUES ("
            mvarSQL = mvarSQL & "'" & Replace(mspdCodEmpresa, "'", "''") & "',"
            mvarSQL = mvarSQL & mspdCodPessoa & ","
            mvarSQL = mvarSQL & mspdNroFilial & ","
            ' After sMoveDados a null date is held as "", so a blank date is written as NULL
            ' rather than passed to the formatter.
            If Trim(mspdDataInicial) = "" Then
                mvarSQL = mvarSQL & "NULL" & ","
            Else
                mvarSQL = mvarSQL & CR_FormatDataEdit(mspdDataInicial, mvarTipoBanco) & ","
            End If
            If Trim(mspdDataFinal) = "" Then
                mvarSQL = mvarSQL & "NULL" & ","
            Else
                mvarSQL = mvarSQL & CR_FormatDataEdit(mspdDataFinal, mvarTipoBanco) & ","
            End If
            If Trim(mspdDataCargo) = "" Then
                mvarSQL = mvarSQL & "NULL" & ","
            Else
                mvarSQL = mvarSQL & CR_FormatDataEdit(mspdDataCargo, mvarTipoBanco) & ","
            End If
            mvarSQL = mvarSQL & "'" & Replace(mspdCodCargo, "'", "''") & "',"
            mvarSQL = mvarSQL & mspdNroSequencia & ","
            mvarSQL = mvarSQL & "'" & CR_fCheckTexto(mspdDescrAtividade1) & "',"
            mvarSQL = mvarSQL & "'" & CR_fCheckTexto(mspdDescrAtividade2) & "',"
            mvarSQL = mvarSQL & "'" & CR_fCheckTexto(mspdDescrAtividade3) & "',"
            mvarSQL = mvarSQL & "'" & CR_fCheckTexto(mspdDescrAtividade4) & "',"
            If msdpIdGer = 0 Then
                mvarSQL = mvarSQL & "'" & CR_fCheckTexto(mspdDescrAtividade5) & "')"
            Else
                mvarSQL = mvarSQL & "'" & CR_fCheckTexto(mspdDescrAtividade5) & "',"
                mvarSQL = mvarSQL & msdpIdGer & ")"
            End If
        Else
            ' Only the end date, the five descriptions and, optionally, sdpIdGer are updated; the
            ' key columns serve only to pick the row in the WHERE clause.
            mvarSQL = "UPDATE " & mvarBDEsquema & "SAU_PERFIL_PROF_DESCR SET "
            ' Anything that is not a valid date, including "", sets the end date to NULL.
            If IsDate(mspdDataFinal) = False Then
                mvarSQL = mvarSQL & "spdDataFinal = NULL,"
            Else
                mvarSQL = mvarSQL & "spdDataFinal = " & CR_FormatDataEdit(mspdDataFinal, mvarTipoBanco) & ","
            End If
            mvarSQL = mvarSQL & "spdDescrAtividade1 ='" & CR_fCheckTexto(mspdDescrAtividade1) & "',"
            mvarSQL = mvarSQL & "spdDescrAtividade2 ='" & CR_fCheckTexto(mspdDescrAtividade2) & "',"
            mvarSQL = mvarSQL & "spdDescrAtividade3 ='" & CR_fCheckTexto(mspdDescrAtividade3) & "',"
            mvarSQL = mvarSQL & "spdDescrAtividade4 ='" & CR_fCheckTexto(mspdDescrAtividade4) & "',"
            If msdpIdGer = 0 Then
                mvarSQL = mvarSQL & "spdDescrAtividade5 ='" & CR_fCheckTexto(mspdDescrAtividade5) & "'"
            Else
                mvarSQL = mvarSQL & "spdDescrAtividade5 ='" & CR_fCheckTexto(mspdDescrAtividade5) & "',"
                mvarSQL = mvarSQL & "sdpIdGer =" & msdpIdGer
            End If
            mvarSQL = mvarSQL & " WHERE "
            mvarSQL = mvarSQL & " spdCodEmpresa ='" & Replace(mspdCodEmpresa, "'", "''") & "'"
            mvarSQL = mvarSQL & " AND spdCodPessoa = " & mspdCodPessoa
            mvarSQL = mvarSQL & " AND spdNroFilial = " & mspdNroFilial
            mvarSQL = mvarSQL & " AND spdDataInicial = " & CR_FormatData(mspdDataInicial, mvarTipoBanco)
            mvarSQL = mvarSQL & " AND spdDataCargo = " & CR_FormatData(mspdDataCargo, mvarTipoBanco)
            mvarSQL = mvarSQL & " AND spdCodCargo = '" & Replace(mspdCodCargo, "'", "''") & "'"
            mvarSQL = mvarSQL & " AND spdNroSequencia = " & mspdNroSequencia
        End If
        ' No row count is checked, so Retorno 0 means only that the statement ran without error.
        mvarCn.Execute(mvarSQL)
        mvarRetorno = 0
Libera_Memoria:
        Exit Sub
Trata_Erro:
        ' When CR_TrataErros returns 4, execution resumes at the statement after the one that
        ' failed, which is mvarRetorno = 0. Any other result sets Retorno to 2.
        If CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva (SAU_PERFIL_PROF_DESCR) " & mvarSQL) = 4 Then
            Resume Next
        End If
        mvarRetorno = 2
        Resume Libera_Memoria
    End Sub
    ''' <summary>
    ''' Copies the current row of the class cursor into the fields. Null key and date columns become
    ''' 0 or "", so the properties never hold DBNull.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Trata_Erro
        If (mvarDset Is Nothing) Then
            mvarRetorno = 1
            Exit Sub
        ElseIf mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        If IsDBNull(mvarDset.Fields("spdCodEmpresa").Value) Then
            mspdCodEmpresa = ""
        Else
            mspdCodEmpresa = mvarDset.Fields("spdCodEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("spdCodPessoa").Value) Then
            mspdCodPessoa = 0
        Else
            mspdCodPessoa = mvarDset.Fields("spdCodPessoa").Value
        End If
        If IsDBNull(mvarDset.Fields("spdNroFilial").Value) Then
            mspdNroFilial = 0
        Else
            mspdNroFilial = mvarDset.Fields("spdNroFilial").Value
        End If
        ' A null date becomes an empty string, which Salva's blank test turns back into NULL when
        ' the row is inserted.
        If IsDBNull(mvarDset.Fields("spdDataInicial").Value) Then
            mspdDataInicial = ""
        Else
            mspdDataInicial = mvarDset.Fields("spdDataInicial").Value
        End If
        If IsDBNull(mvarDset.Fields("spdDataFinal").Value) Then
            mspdDataFinal = ""
        Else
            mspdDataFinal = mvarDset.Fields("spdDataFinal").Value
        End If
        If IsDBNull(mvarDset.Fields("spdDataCargo").Value) Then
            mspdDataCargo = ""
        Else
            mspdDataCargo = mvarDset.Fields("spdDataCargo").Value
        End If
        If IsDBNull(mvarDset.Fields("spdCodCargo").Value) Then
            mspdCodCargo = ""
        Else
            mspdCodCargo = mvarDset.Fields("spdCodCargo").Value
        End If
        If IsDBNull(mvarDset.Fields("spdNroSequencia").Value) Then
            mspdNroSequencia = 0
        Else
            mspdNroSequencia = mvarDset.Fields("spdNroSequencia").Value
        End If
        ' The description columns are read without a DBNull test; each value is concatenated with
        ' an empty string to turn it into a String.
        mspdDescrAtividade1 = "" & mvarDset.Fields("spdDescrAtividade1").Value
        mspdDescrAtividade2 = "" & mvarDset.Fields("spdDescrAtividade2").Value
        mspdDescrAtividade3 = "" & mvarDset.Fields("spdDescrAtividade3").Value
        mspdDescrAtividade4 = "" & mvarDset.Fields("spdDescrAtividade4").Value
        mspdDescrAtividade5 = "" & mvarDset.Fields("spdDescrAtividade5").Value
        mvarRetorno = 0
        Exit Sub
Trata_Erro:
        Dim RetVal As Short
        RetVal = CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        ' When CR_TrataErros returns 5, loading resumes at the statement after the one that
        ' failed; any other result leaves Retorno at 2.
        If RetVal = 5 Then
            Resume Next
        End If
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Deletes the row that matches all seven key fields. No BuscaChave is required, and deleting a
    ''' key that does not exist still ends with Retorno 0.
    ''' </summary>
    Public Sub Exclui()
        Dim mvarSQL As String = ""
        On Error GoTo Trata_Erro
        ' Exclui o registro
        mvarSQL = "DELETE FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_DESCR"
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " spdCodEmpresa ='" & Replace(mspdCodEmpresa, "'", "''") & "'"
        mvarSQL = mvarSQL & " AND spdCodPessoa = " & mspdCodPessoa
        mvarSQL = mvarSQL & " AND spdNroFilial = " & mspdNroFilial
        ' TipoBanco is not checked here, so it must be set before deleting because the date
        ' literals depend on it.
        mvarSQL = mvarSQL & " AND spdDataInicial = " & CR_FormatData(mspdDataInicial, mvarTipoBanco)
        mvarSQL = mvarSQL & " AND spdDataCargo = " & CR_FormatData(mspdDataCargo, mvarTipoBanco)
        mvarSQL = mvarSQL & " AND spdCodCargo = '" & Replace(mspdCodCargo, "'", "''") & "'"
        mvarSQL = mvarSQL & " AND spdNroSequencia = " & mspdNroSequencia

        mvarCn.Execute(mvarSQL)
        mvarRetorno = 0
        Exit Sub
Trata_Erro:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Moves the MontaSet cursor forward one row and reloads the fields, or sets Retorno to 1 once
    ''' the cursor runs past the last row.
    ''' </summary>
    Public Sub LeProximo()
        ' Errors are ignored here, so a failed MoveNext does not set Retorno to 2, and Retorno
        ' keeps whatever value the code last gave it.
        On Error Resume Next
        If (mvarDset Is Nothing) Then
            mvarRetorno = 1
            Exit Sub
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
    ''' Closes the class cursor if it is still open and releases it. It is called from Dispose.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        ' Fechamento do Recordset
        If Not mvarDset Is Nothing Then
            If mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
        End If
        mvarDset = Nothing
        Exit Sub
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Cleanup runs whatever the value of disposing, and nothing else in the class calls this
    ''' overload.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean).
        Dispose(True)
        ' Tells the garbage collector not to run a finalizer, since the cursor has already been
        ' closed at this point.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
