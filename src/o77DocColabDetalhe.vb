' Reads, inserts, updates and deletes rows of DOCUMENTO_DETALHE through an ADO connection supplied
' by the caller, exposing one row at a time through its properties. MontaSet opens a recordset
' joined to DOCUMENTO_GRUPO and copies the current row into the backing fields through sMoveDados,
' and LeProximo advances that same recordset and copies again. Salva and Exclui build their
' statements from the current field values, so the key properties must be set or loaded first.
' Each public operation reports its outcome in Retorno instead of raising: 0 for success, 1 for no
' row, 2 for an error, and 15 or 45 from Salva's mode checks.
Option Strict Off
Option Explicit On
Friend Class o77DocColabDetalhe
    Implements IDisposable

    ''' <summary>
    ''' Connection supplied by the caller through BD; the terminate routine closes only the
    ''' recordset and leaves this connection alone.
    ''' </summary>
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Recordset opened by MontaSet and walked by LeProximo; it stays open between calls so the
    ''' cursor position is kept from one row to the next.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing    'local variable to hold property value(s)
    Private mvarRetorno As Short    'Codigo de retorno do objeto
    Private mvarTipoBanco As Short    'Tipo do banco de dados
    ''' <summary>
    ''' Decides MontaSet's filter: True fetches every row of the chosen group ordered by group and
    ''' document, False narrows the result to the row whose CodDocumento matches.
    ''' </summary>
    Private mvarTotalSet As Boolean    ' True = Traz todos os dados e prepara Set
    'False = Traz apenas um id (não prepara SET)
    Private mvarTpAcesso As Short

    Private mCodGrupo As String = ""
    Private mCodDocumento As String = ""

    Private mDenominacao As String = ""
    Private mLocalizacao As String = ""
    Private mCodIdentificacao As String = ""
    Private mGrupoDenominacao As String = ""

    Public Property CodGrupo() As String
        Get
            CodGrupo = mCodGrupo
        End Get
        Set(ByVal Value As String)
            mCodGrupo = Value
        End Set
    End Property

    Public Property CodDocumento() As String
        Get
            CodDocumento = mCodDocumento
        End Get
        Set(ByVal Value As String)
            mCodDocumento = Value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = mDenominacao
        End Get
        Set(ByVal Value As String)
            mDenominacao = Value
        End Set
    End Property

    Public Property GrupoDenominacao() As String
        Get
            GrupoDenominacao = mGrupoDenominacao
        End Get
        Set(ByVal Value As String)
            mGrupoDenominacao = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the Localizacao column under another name; sMoveDados fills it from Localizacao and
    ''' Salva writes it back to Localizacao.
    ''' </summary>
    Public Property NomeExt() As String
        Get
            NomeExt = mLocalizacao
        End Get
        Set(ByVal Value As String)
            mLocalizacao = Value
        End Set
    End Property

    Public Property CodIdentificacao() As String
        Get
            CodIdentificacao = mCodIdentificacao
        End Get
        Set(ByVal Value As String)
            mCodIdentificacao = Value
        End Set
    End Property


    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Because assigning the connection resets this flag, a caller wanting a
            ' single-document lookup has to set TotalSet to False after BD, not before.
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads detail rows for the current CodGrupo, or for every group when CodGrupo is blank, and
    ''' positions on the first one. Example: CodGrupo "A" with TotalSet True yields WHERE
    ''' DOCUMENTO_GRUPO.CodGrupo = DOCUMENTO_DETALHE.CodGrupo AND DOCUMENTO_GRUPO.CodGrupo = 'A'
    ''' ORDER BY DOCUMENTO_DETALHE.CodGrupo, DOCUMENTO_DETALHE.CodDocumento ASC.
    ''' </summary>
    Public Sub MontaSet(Optional ByVal psLstPrfl As String = "")
        Dim lclsSql As String
        On Error GoTo ErrorHandler

        lclsSql = ""

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oRelatDetalhe:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: " & "MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        ' Closing the previous recordset first lets MontaSet be called again with new keys without
        ' leaving the earlier cursor open.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' The join brings the group's own Denominacao in under the alias GrupoDenominacao, which
        ' sMoveDados reads; the detail table's Denominacao keeps its name.
        lclsSql = "SELECT DOCUMENTO_DETALHE.*, DOCUMENTO_GRUPO.Denominacao AS GrupoDenominacao"

        lclsSql = lclsSql & " FROM " & "DOCUMENTO_DETALHE, DOCUMENTO_GRUPO "

        lclsSql = lclsSql & " WHERE DOCUMENTO_GRUPO.CodGrupo = DOCUMENTO_DETALHE.CodGrupo"

        If Trim(mCodGrupo) <> "" Then
            ' Single quotes are doubled so that a value such as A'B becomes 'A''B' inside the
            ' literal instead of ending it.
            lclsSql = lclsSql & " AND DOCUMENTO_GRUPO.CodGrupo = " & "'" & Replace(mCodGrupo, "'", "''") & "'"
        End If

        ' With TotalSet False the result is narrowed to the document key and left unordered; with
        ' True no document filter is applied.
        If Not mvarTotalSet Then
            lclsSql = lclsSql & " AND CodDocumento = '" & Replace(mCodDocumento, "'", "''") & "'"
        Else
            lclsSql = lclsSql & " ORDER BY DOCUMENTO_DETALHE.CodGrupo, DOCUMENTO_DETALHE.CodDocumento ASC"
        End If

        mvarDset = mvarCn.Execute(lclsSql, , 0)

        ' An empty result leaves the property fields holding whatever they held before; only
        ' Retorno = 1 signals it.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDados()

        Exit Sub
ErrorHandler:
        ' Errors are passed to the shared handler and turned into Retorno = 2 instead of
        ' propagating to the caller.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: " & "MontaSet")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' pModo = 1 asks for an insert and any other value for an update; the lookup below picks the
    ''' outcome: insert on a new key, update on an existing key, Retorno 15 when inserting a key
    ''' that exists, Retorno 45 when updating a key that does not.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim lclsSql As String = ""
        Dim lModo As Short
        Dim lDset As ADODB.Recordset = Nothing

        On Error GoTo ErrorHandler

        lclsSql = "SELECT * FROM " & "DOCUMENTO_DETALHE"
        lclsSql = lclsSql & " WHERE "
        lclsSql = lclsSql & " CodGrupo ='" & Replace(mCodGrupo, "'", "''") & "'"
        lclsSql = lclsSql & " AND CodDocumento ='" & Replace(mCodDocumento, "'", "''") & "'"

        ' Only EOF of this lookup is used; the recordset is closed at TrataSaida on every path.
        lDset = mvarCn.Execute(lclsSql, , 0)

        If lDset.EOF Then
            If pModo = 1 Then
                lModo = 1
            Else
                mvarRetorno = 45
                GoTo TrataSaida
            End If
        Else
            If (pModo <> 1) Then
                lModo = 0
            Else
                mvarRetorno = 15
                GoTo TrataSaida
            End If
        End If

        If lModo = 1 Then
            lclsSql = "INSERT INTO " & "DOCUMENTO_DETALHE("
            lclsSql = lclsSql & " CodGrupo,"
            lclsSql = lclsSql & " CodDocumento,"
            lclsSql = lclsSql & " Denominacao,"
            lclsSql = lclsSql & " CodIdentificacao,"
            lclsSql = lclsSql & " Localizacao)"
            lclsSql = lclsSql & " VALUES ("
            lclsSql = lclsSql & "'" & Replace(mCodGrupo, "'", "''") & "',"
            lclsSql = lclsSql & "'" & Replace(mCodDocumento, "'", "''") & "',"
            ' Denominacao and Localizacao pass through CR_fCheckTexto, while the code fields only
            ' have their quotes doubled with Replace.
            lclsSql = lclsSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mDenominacao) & "',"
            lclsSql = lclsSql & "'" & Replace(mCodIdentificacao, "'", "''") & "',"
            lclsSql = lclsSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mLocalizacao) & "')"
        Else
            ' The key columns appear only in WHERE, so an update cannot move a row to another
            ' group or document.
            lclsSql = "UPDATE " & "DOCUMENTO_DETALHE" & " SET "
            lclsSql = lclsSql & "Denominacao ='" & CR77Lib.oLib.CR_fCheckTexto(mDenominacao) & "',"
            lclsSql = lclsSql & "CodIdentificacao = '" & Replace(mCodIdentificacao, "'", "''") & "',"
            lclsSql = lclsSql & "Localizacao ='" & CR77Lib.oLib.CR_fCheckTexto(mLocalizacao) & "'"
            lclsSql = lclsSql & " WHERE "
            lclsSql = lclsSql & " CodGrupo ='" & Replace(mCodGrupo, "'", "''") & "'"
            lclsSql = lclsSql & " AND CodDocumento ='" & Replace(mCodDocumento, "'", "''") & "'"
        End If

        mvarCn.Execute(lclsSql)

        mvarRetorno = 0

' Reached from the normal path, from the mode-check GoTo and from the error handler's Resume, so
' the lookup recordset is released in all three cases.
TrataSaida:
        If Not lDset Is Nothing Then lDset.Close()
        lDset = Nothing

        Exit Sub
ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: " & "Salva")
        mvarRetorno = 2
        ' Resume, unlike GoTo, clears the error state before the cleanup code runs.
        Resume TrataSaida
    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the backing fields, turning DBNull into an empty
    ''' string; it never moves the cursor, so MontaSet and LeProximo decide which row is read.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo ErrorHandler

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("CodGrupo").Value) Then
            mCodGrupo = ""
        Else
            mCodGrupo = mvarDset.Fields("CodGrupo").Value
        End If

        If IsDBNull(mvarDset.Fields("CodDocumento").Value) Then
            mCodDocumento = ""
        Else
            mCodDocumento = mvarDset.Fields("CodDocumento").Value
        End If

        If IsDBNull(mvarDset.Fields("Denominacao").Value) Then
            mDenominacao = ""
        Else
            mDenominacao = mvarDset.Fields("Denominacao").Value
        End If

        If IsDBNull(mvarDset.Fields("Localizacao").Value) Then
            mLocalizacao = ""
        Else
            mLocalizacao = mvarDset.Fields("Localizacao").Value
        End If

        If IsDBNull(mvarDset.Fields("CodIdentificacao").Value) Then
            mCodIdentificacao = ""
        Else
            mCodIdentificacao = mvarDset.Fields("CodIdentificacao").Value
        End If

        ' This column exists only in MontaSet's joined query, so this method depends on being fed
        ' that recordset.
        If IsDBNull(mvarDset.Fields("GrupoDenominacao").Value) Then
            mGrupoDenominacao = ""
        Else
            mGrupoDenominacao = mvarDset.Fields("GrupoDenominacao").Value
        End If

        mvarRetorno = 0

        Exit Sub
ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: " & "MoveDados")
        mvarRetorno = 2

        Exit Sub
    End Sub

    ''' <summary>
    ''' Deletes the row addressed by CodGrupo and CodDocumento; a key that matches nothing still
    ''' ends with Retorno = 0.
    ''' </summary>
    Public Sub Exclui()
        Dim lclsSql As String = ""

        On Error GoTo ErrorHandler

        lclsSql = "DELETE FROM " & "DOCUMENTO_DETALHE "
        lclsSql = lclsSql & " WHERE CodGrupo='" & Replace(mCodGrupo, "'", "''") & "'"
        lclsSql = lclsSql & " AND CodDocumento ='" & Replace(mCodDocumento, "'", "''") & "'"

        mvarCn.Execute(lclsSql)

        mvarRetorno = 0

        Exit Sub
ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: " & "Exclui")
        mvarRetorno = 2

        Exit Sub
    End Sub

    ''' <summary>
    ''' Advances the cursor opened by MontaSet and loads the next row into the properties; Retorno =
    ''' 1 marks the end of the rows or a missing recordset.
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
        Exit Sub
    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Closes the recordset if one exists and drops the reference; the connection is left to its
    ''' owner.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If

        mvarDset = Nothing

    End Sub

#Region "IDisposable Support"
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Class_Terminate_VB6.
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ' Métodos substituíveis
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' A second Dispose finds mvarDset already Nothing, so repeated calls do nothing further.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
