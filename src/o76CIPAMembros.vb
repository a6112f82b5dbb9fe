' Maps one row of table SAU_CIPA_MEMBRO onto the properties of an object and runs ADODB SQL for
' it. The row is keyed by company code, CIPA code and person code. A caller assigns BD and
' TipoBanco and fills the key properties. It then calls MontaSet to load matching rows and walks
' them with LeProximo, or calls BuscaChave followed by Salva to insert or update, or calls Exclui
' to delete. MontaSet, Salva, Exclui and LeProximo report outcomes through Retorno, and the open
' recordset is shared between MontaSet, LeProximo and sMoveDados.
Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods

Class o76CIPAMembros

    Implements System.IDisposable


    ''' <summary>
    ''' Set by BuscaChave to whether the key in the current properties exists in the table; Salva
    ''' uses it to choose between INSERT and UPDATE.
    ''' </summary>
    Private mvarChaveExiste As Boolean 'local copy
    ''' <summary>
    ''' Becomes True once a BuscaChave query completes; Salva refuses to run with Retorno 2 while it
    ''' is False.
    ''' </summary>
    Private mvarBuscaChave As Boolean 'local copy
    Private mvarCn As ADODB.Connection 'local copy
    ''' <summary>
    ''' Recordset opened by MontaSet and advanced by LeProximo; sMoveDados copies its current row
    ''' into the mcip fields.
    ''' </summary>
    Private mvarDset As ADODB.Recordset 'local copy
    ''' <summary>
    ''' Outcome code of the last operation: 0 success, 1 no row or end of set, 2 error or missing
    ''' setup, 15 include of an existing key, 45 update of a missing key.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet drops the cipCodPessoa filter and loads every member of the company and
    ''' CIPA. Assigning BD sets it to True, so a caller wanting one person must set TotalSet to
    ''' False after BD.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' Holds -1 until TipoBanco is assigned (see New). MontaSet and BuscaChave refuse to run while
    ''' it is -1, and Salva passes it to oLib.CR_FormatDataEdit with each date.
    ''' </summary>
    Private mvarTipoBanco As Short


    'mascara locais da classe
    Private mcipCodEmpresa As String
    Private mcipCodCIPA As String
    Private mcipNroSeq As Integer
    Private mcipCodPessoa As Integer
    Private mcipCodCargoCIPA As String
    ''' <summary>
    ''' The date fields are Object so they can hold either an empty string, meaning no date, or a
    ''' value read from the database; Salva writes NULL for the empty case.
    ''' </summary>
    Private mcipDataFimMandato As Object
    Private mcipDataFimEstabilidade As Object
    Private mcipObservacao As String
    Private mcipESDataIniEstabilidade As Object
    Private mcipESIndEstabilidade As Short
    Private mcipESTipoMembro As Short
    Private mcipVotos As Integer
    Private mcipSituacao As Short

    Public Property ESDataIniEstabilidade() As Object
        Get
            ESDataIniEstabilidade = mcipESDataIniEstabilidade
        End Get
        Set(ByVal value As Object)
            mcipESDataIniEstabilidade = value
        End Set
    End Property
    Public Property ESIndEstabilidade() As Short
        Get
            ESIndEstabilidade = mcipESIndEstabilidade
        End Get
        Set(ByVal value As Short)
            mcipESIndEstabilidade = value
        End Set
    End Property
    Public Property Votos() As Integer
        Get
            Votos = mcipVotos
        End Get
        Set(ByVal value As Integer)
            mcipVotos = value
        End Set
    End Property
    Public Property Situacao() As Short
        Get
            Situacao = mcipSituacao
        End Get
        Set(ByVal value As Short)
            mcipSituacao = value
        End Set
    End Property
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mcipCodEmpresa
        End Get
        Set(ByVal value As String)
            mcipCodEmpresa = value
        End Set
    End Property
    Public Property CodCIPA() As String
        Get
            CodCIPA = mcipCodCIPA
        End Get
        Set(ByVal value As String)
            mcipCodCIPA = value
        End Set
    End Property
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mcipCodPessoa
        End Get
        Set(ByVal value As Integer)
            mcipCodPessoa = value
        End Set
    End Property
    Public Property NroSeq() As Integer
        Get
            NroSeq = mcipNroSeq
        End Get
        Set(ByVal value As Integer)
            mcipNroSeq = value
        End Set
    End Property
    Public Property CodCargoCIPA() As String
        Get
            CodCargoCIPA = mcipCodCargoCIPA
        End Get
        Set(ByVal value As String)
            mcipCodCargoCIPA = value
        End Set
    End Property
    Public Property ESTipoMembro() As Short
        Get
            ESTipoMembro = mcipESTipoMembro
        End Get
        Set(ByVal value As Short)
            mcipESTipoMembro = value
        End Set
    End Property
    Public Property DataFimMandato() As Object
        Get
            DataFimMandato = mcipDataFimMandato
        End Get
        Set(ByVal value As Object)
            mcipDataFimMandato = value
        End Set
    End Property
    Public Property DataFimEstabilidade() As Object
        Get
            DataFimEstabilidade = mcipDataFimEstabilidade
        End Get
        Set(ByVal value As Object)
            mcipDataFimEstabilidade = value
        End Set
    End Property
    Public Property Observacao() As String
        Get
            Observacao = mcipObservacao
        End Get
        Set(ByVal value As String)
            mcipObservacao = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a connection also turns TotalSet on, overriding any earlier TotalSet = False.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal value As ADODB.Connection)
            mvarCn = value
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
    ''' Loads the members for CodEmpresa and CodCIPA into mvarDset, highest cipVotos first, and
    ''' copies the first row into the properties. pListaMembro True keeps rows whose cipSituacao is
    ''' null or not 1. False keeps rows with a nonzero cipNroSeq or a cipESTipoMembro of 1 or 2.
    ''' Retorno is 1 when nothing matches.
    ''' </summary>
    Public Sub MontaSet(ByVal pListaMembro As Boolean)
        On Error GoTo MontaSet_Err

        Dim sSQL As String

        sSQL = ""

        If mvarCn Is Nothing Then
            MsgBox6("oMembrosCIPA:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            MsgBox6("oMembrosCIPA:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        ' A recordset from an earlier call is closed before being replaced, so repeated calls do
        ' not leave sets open.
        sFechaSet()
        mvarDset = Nothing
        sSQL = "SELECT * FROM SAU_CIPA_MEMBRO"

        sSQL = sSQL & " WHERE "
        ' Embedded single quotes are doubled so the text stays one SQL literal, e.g. A'B becomes
        ' 'A''B'.
        sSQL = sSQL & " cipCodEmpresa ='" & Replace(mcipCodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND cipCodCIPA ='" & Replace(mcipCodCIPA, "'", "''") & "'"
        ' The set is narrowed to the one person in CodPessoa only when TotalSet is False.
        If mvarTotalSet = False Then
            sSQL = sSQL & " AND cipCodPessoa = " & mcipCodPessoa
        End If
        If pListaMembro = True Then
            sSQL = sSQL & " AND (cipSituacao Is Null OR cipSituacao <> 1) "
        Else
            sSQL = sSQL & " AND (cipNroSeq <> 0 or (cipESTipoMembro = 1 or cipESTipoMembro = 2))"
        End If
        sSQL = sSQL & " ORDER BY cipVotos DESC"

        mvarDset = mvarCn.Execute(sSQL, , 0)

        ' An empty result leaves the properties holding their previous values, since sMoveDados is
        ' not reached.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDados()

        Exit Sub

MontaSet_Err:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub


    ''' <summary>
    ''' Checks whether a row with the current CodEmpresa, CodCIPA and CodPessoa exists and records
    ''' the answer for Salva. It must run after the key properties are set and before Salva. Its
    ''' recordset is closed here, and mvarDset is left untouched. With TipoBanco unset it returns
    ''' False without touching mvarBuscaChave.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo BucaChave_Err

        Dim sSQL As String
        Dim rd As ADODB.Recordset

        sSQL = ""

        If mvarTipoBanco = -1 Then
            Call MsgBox6("oMembrosCIPA:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        sSQL = "SELECT * FROM SAU_CIPA_MEMBRO"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " cipCodEmpresa ='" & Replace(mcipCodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND cipCodCIPA ='" & Replace(mcipCodCIPA, "'", "''") & "'"
        sSQL = sSQL & " AND cipCodPessoa = " & mcipCodPessoa

        rd = mvarCn.Execute(sSQL, , 0)

        If rd.EOF = True Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        rd.Close()

        mvarBuscaChave = True

BucaChave_Exit:
        Exit Function

' Clearing mvarBuscaChave makes a following Salva stop with Retorno 2 instead of acting on a
' failed key check.
BucaChave_Err:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume BucaChave_Exit
    End Function

    ''' <summary>
    ''' Writes the current properties: pModo 1 inserts, and any other value updates the row with the
    ''' same key. The mode must agree with the last BuscaChave result. A found key with pModo 1
    ''' gives Retorno 15 and a missing key with pModo 2 gives Retorno 45, and nothing is written.
    ''' Matching cases set Retorno 0 after the statement runs.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim sSQL As String
        Dim iExecucao As Short

        On Error GoTo Salva_Err

        sSQL = ""

        If mvarBuscaChave = False Then
            Call MsgBox6("oMembrosCIPA:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarChaveExiste = False Then
            If pModo = 1 Then '1 -> INCLUI
                iExecucao = 1
            Else
                mvarRetorno = 45 'Tentativa de Gravar um Registro Inexistente
                Exit Sub
            End If
        Else
            If pModo <> 1 Then
                iExecucao = 0
            Else
                mvarRetorno = 15 'Tentativa de Incluir um Registro Duplicado
                Exit Sub
            End If
        End If

' The error handler re-enters here when oErr.CR_TrataErros returns 4, rebuilding and re-executing
' the statement.
Salva_Executa:
        If iExecucao = 1 Then
            sSQL = "INSERT INTO SAU_CIPA_MEMBRO("
            sSQL = sSQL & "cipCodEmpresa,"
            sSQL = sSQL & "cipCodCIPA,"
            sSQL = sSQL & "cipNroSeq,"
            sSQL = sSQL & "cipCodPessoa,"
            sSQL = sSQL & "cipCodCargoCIPA,"
            sSQL = sSQL & "cipDataFimMandato,"
            sSQL = sSQL & "cipDataFimEstabilidade,"
            sSQL = sSQL & "cipObservacao,"
            sSQL = sSQL & "cipESTipoMembro,"
            sSQL = sSQL & "cipESDataIniEstabilidade,"
            sSQL = sSQL & "cipESIndEstabilidade,"
            sSQL = sSQL & "cipVotos,"
            sSQL = sSQL & "cipSituacao) "
            sSQL = sSQL & " VALUES ("
            sSQL = sSQL & "'" & Replace(mcipCodEmpresa, "'", "''") & "',"
            sSQL = sSQL & "'" & Replace(mcipCodCIPA, "'", "''") & "',"
            sSQL = sSQL & "'" & mcipNroSeq & "',"
            sSQL = sSQL & mcipCodPessoa & ","
            sSQL = sSQL & "'" & Replace(mcipCodCargoCIPA, "'", "''") & "',"
            ' A blank date string, as sMoveDados stores for a null column, is written as SQL NULL;
            ' anything else goes to oLib.CR_FormatDataEdit with the database type.
            If Trim(mcipDataFimMandato) = "" Then
                sSQL = sSQL & "NULL" & ","
            Else
                sSQL = sSQL & oLib.CR_FormatDataEdit(mcipDataFimMandato, mvarTipoBanco, "") & ","
            End If
            If Trim(mcipDataFimEstabilidade) = "" Then
                sSQL = sSQL & "NULL" & ","
            Else
                sSQL = sSQL & oLib.CR_FormatDataEdit(mcipDataFimEstabilidade, mvarTipoBanco, "") & ","
            End If
            sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mcipObservacao) & "',"
            sSQL = sSQL & mcipESTipoMembro & ","

            If Trim(mcipESDataIniEstabilidade) = "" Then
                sSQL = sSQL & "NULL" & ","
            Else
                sSQL = sSQL & oLib.CR_FormatDataEdit(mcipESDataIniEstabilidade, mvarTipoBanco, "") & ","
            End If

            sSQL = sSQL & mcipESIndEstabilidade & ","
            sSQL = sSQL & mcipVotos & ","
            sSQL = sSQL & mcipSituacao & ") "
        Else
            ' Key columns appear only in the WHERE clause, so an update cannot move a member to
            ' another company, CIPA or person.
            sSQL = "UPDATE SAU_CIPA_MEMBRO SET "
            sSQL = sSQL & "cipCodCargoCIPA ='" & Replace(mcipCodCargoCIPA, "'", "''") & "',"
            ' Unlike the INSERT branch, the update tests IsDate6, so any value that is not a date,
            ' not only an empty one, is written as NULL.
            If Not IsDate6(mcipDataFimMandato) Then
                sSQL = sSQL & "cipDataFimMandato = NULL,"
            Else
                sSQL = sSQL & "cipDataFimMandato = " & oLib.CR_FormatDataEdit(mcipDataFimMandato, mvarTipoBanco, "") & ","
            End If
            If Not IsDate6(mcipDataFimEstabilidade) Then
                sSQL = sSQL & "cipDataFimEstabilidade = NULL,"
            Else
                sSQL = sSQL & "cipDataFimEstabilidade = " & oLib.CR_FormatDataEdit(mcipDataFimEstabilidade, mvarTipoBanco, "") & ","
            End If
            sSQL = sSQL & "cipObservacao ='" & oLib.CR_fCheckTexto(mcipObservacao) & "',"
            sSQL = sSQL & "cipESTipoMembro ='" & mcipESTipoMembro & "',"
            If Not IsDate6(mcipESDataIniEstabilidade) Then
                sSQL = sSQL & "cipESDataIniEstabilidade = NULL,"
            Else
                sSQL = sSQL & "cipESDataIniEstabilidade = " & oLib.CR_FormatDataEdit(mcipESDataIniEstabilidade, mvarTipoBanco, "") & ","
            End If
            sSQL = sSQL & "cipESIndEstabilidade =" & mcipESIndEstabilidade & ","
            sSQL = sSQL & "cipVotos =" & mcipVotos & ","
            sSQL = sSQL & "cipNroSeq =" & mcipNroSeq & ","
            sSQL = sSQL & "cipSituacao =" & mcipSituacao & " "
            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " cipCodEmpresa ='" & Replace(mcipCodEmpresa, "'", "''") & "'"
            sSQL = sSQL & " AND cipCodCIPA ='" & Replace(mcipCodCIPA, "'", "''") & "'"
            sSQL = sSQL & " AND cipCodPessoa = " & mcipCodPessoa
        End If

        mvarCn.Execute(sSQL, , -1)
        mvarRetorno = 0


Salva_Exit:
        Exit Sub

Salva_Err:
        ' A return value of 4 from the error routine retries from Salva_Executa; any other value
        ' ends with Retorno 2.
        If oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = 4 Then
            Resume Salva_Executa
        End If
        mvarRetorno = 2
        Resume Salva_Exit

    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the mcip fields and sets Retorno 0. Null text and
    ''' date columns become an empty string, and null numeric columns become 0. With no recordset or
    ''' at EOF it sets Retorno 1 and leaves the fields as they were.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo MoveDados_Err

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
        If IsDBNull(mvarDset.Fields("cipCodPessoa").Value) Then
            mcipCodPessoa = 0
        Else
            mcipCodPessoa = mvarDset.Fields("cipCodPessoa").Value
        End If
        If IsDBNull(mvarDset.Fields("cipCodCargoCIPA").Value) Then
            mcipCodCargoCIPA = ""
        Else
            mcipCodCargoCIPA = mvarDset.Fields("cipCodCargoCIPA").Value
        End If

        ' This column is concatenated onto an empty string instead of going through an IsDBNull
        ' check, so the field holds text rather than the column's own value type.
        mcipDataFimMandato = "" & mvarDset.Fields("cipDataFimMandato").Value

        If IsDBNull(mvarDset.Fields("cipDataFimEstabilidade").Value) Then
            mcipDataFimEstabilidade = ""
        Else
            mcipDataFimEstabilidade = mvarDset.Fields("cipDataFimEstabilidade").Value
        End If

        If IsDBNull(mvarDset.Fields("cipObservacao").Value) Then
            mcipObservacao = ""
        Else
            mcipObservacao = mvarDset.Fields("cipObservacao").Value
        End If

        If IsDBNull(mvarDset.Fields("cipESTipoMembro").Value) Then
            mcipESTipoMembro = 0
        Else
            mcipESTipoMembro = mvarDset.Fields("cipESTipoMembro").Value
        End If

        If IsDBNull(mvarDset.Fields("cipESDataIniEstabilidade").Value) Then
            mcipESDataIniEstabilidade = ""
        Else
            mcipESDataIniEstabilidade = mvarDset.Fields("cipESDataIniEstabilidade").Value
        End If

        If IsDBNull(mvarDset.Fields("cipESIndEstabilidade").Value) Then
            mcipESIndEstabilidade = 0
        Else
            mcipESIndEstabilidade = mvarDset.Fields("cipESIndEstabilidade").Value
        End If
        If IsDBNull(mvarDset.Fields("cipVotos").Value) Then
            mcipVotos = 0
        Else
            mcipVotos = mvarDset.Fields("cipVotos").Value
        End If
        If IsDBNull(mvarDset.Fields("cipSituacao").Value) Then
            mcipSituacao = 0
        Else
            mcipSituacao = mvarDset.Fields("cipSituacao").Value
        End If
        If IsDBNull(mvarDset.Fields("cipNroSeq").Value) Then
            mcipNroSeq = 0
        Else
            mcipNroSeq = mvarDset.Fields("cipNroSeq").Value
        End If

        mvarRetorno = 0


MoveDados_Exit:
        Exit Sub

MoveDados_Err:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Resume MoveDados_Exit
    End Sub

    ''' <summary>
    ''' Deletes the row matching CodEmpresa, CodCIPA and CodPessoa. It needs no BuscaChave call and
    ''' sets Retorno 0 whether or not a row matched, since the affected count is not read.
    ''' </summary>
    Public Sub Exclui()
        Dim sSQL As String

        On Error GoTo Exclui_Err

        sSQL = ""

        sSQL = "DELETE FROM SAU_CIPA_MEMBRO"

        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " cipCodEmpresa ='" & Replace(mcipCodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND cipCodCIPA ='" & Replace(mcipCodCIPA, "'", "''") & "'"
        sSQL = sSQL & " AND cipCodPessoa = " & mcipCodPessoa

        mvarCn.Execute(sSQL, , -1)
        mvarRetorno = 0

Exclui_Exit:
        Exit Sub

Exclui_Err:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Resume Exclui_Exit
    End Sub

    ''' <summary>
    ''' Advances mvarDset and reloads the properties from the new row. Retorno becomes 1 once the
    ''' set is exhausted or was never opened, so a caller can repeat LeProximo after MontaSet while
    ''' Retorno stays 0.
    ''' </summary>
    Public Sub LeProximo()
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
        sMoveDados()

    End Sub


    Private Sub Class_Initialize_VB6()
    End Sub


    ''' <summary>
    ''' Only drops the recordset reference; closing it is left to sFechaSet, called from Dispose.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        mvarDset = Nothing
    End Sub
    ''' <summary>
    ''' TipoBanco starts at -1 so MontaSet and BuscaChave can detect that it was never assigned. The
    ''' text fields start empty so the Replace calls in the SQL builders receive a string.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1

        mcipCodEmpresa = ""
        mcipCodCIPA = ""
        mcipCodCargoCIPA = ""
        mcipObservacao = ""
        Class_Initialize_VB6()
    End Sub
    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The recordset is closed only on an explicit Dispose; the finalizer path only releases the
    ''' reference.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If disposing Then sFechaSet()
        Class_Terminate_VB6()
    End Sub

    ''' <summary>
    ''' Closes mvarDset only when it exists and is not already closed. Errors are suppressed, so
    ''' MontaSet and Dispose can call it unconditionally.
    ''' </summary>
    Private Sub sFechaSet()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            If mvarDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mvarDset.Close()
        End If
    End Sub
End Class
