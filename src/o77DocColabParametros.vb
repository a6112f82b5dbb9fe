' Reads and writes rows of the DOCUMENTO_PARAMETROS table, keyed by TipoArquivo, through an ADODB
' connection supplied via BD, exposing one row at a time as three string properties. MontaSet
' queries either the row matching the current TipoArquivo or every row ordered by TipoArquivo, and
' loads the first one through sMoveDados; LeProximo then advances that same recordset. Salva
' inserts or updates the current values and Exclui deletes by key. Outcomes go to Retorno rather
' than exceptions: 0 success, 1 no row or end reached, 2 error, and 15 or 45 for mode conflicts in
' Salva. Setting BD also turns TotalSet on, so TotalSet must be set to False after BD for a
' single-row read.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class o77DocColabParametros
    Implements IDisposable

    Dim mvarCn As ADODB.Connection
    Dim mvarDset As ADODB.Recordset

    ''' <summary>
    ''' Status of the last operation, read through Retorno; each public method sets it before
    ''' returning on the paths shown.
    ''' </summary>
    Dim mvarRetorno As Short
    Dim mvarTipoBanco As Short
    ''' <summary>
    ''' False makes MontaSet filter on the current TipoArquivo; True makes it return every row.
    ''' </summary>
    Dim mvarTotalSet As Boolean
    Dim mvarTpAcesso As Short

    Dim mTipoArquivo As String
    Dim mDenominacao As String
    Dim mProgramaVisualizador As String

    Public Property TipoArquivo() As String
        Get
            TipoArquivo = mTipoArquivo
        End Get
        Set(ByVal Value As String)
            mTipoArquivo = Value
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
    Public Property ProgramaVisualizador() As String
        Get
            ProgramaVisualizador = mProgramaVisualizador
        End Get
        Set(ByVal Value As String)
            mProgramaVisualizador = Value
        End Set
    End Property
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning a connection switches to the all-rows mode, overriding any earlier
            ' TotalSet value.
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

    Public Sub MontaSet()
        On Error GoTo MontaSet_Error

        Dim sSql As String
        sSql = ""

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oRelatDetalhe:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        ' Closes the previous result set so LeProximo walks only the rows of this new query.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        sSql = "SELECT * FROM DOCUMENTO_PARAMETROS "
        ' The key is quoted by doubling single quotes, so a TipoArquivo of O'X becomes WHERE
        ' TipoArquivo = 'O''X'.
        If mvarTotalSet = False Then
            'somente o corrente
            sSql = sSql & " WHERE TipoArquivo = '" & Replace(mTipoArquivo, "'", "''") & "'"
        Else
            'todos
            sSql = sSql & " ORDER BY TipoArquivo"
        End If

        mvarDset = mvarCn.Execute(sSql, , 0)
        ' Retorno is 1 when no row matches; otherwise sMoveDados copies the first row and sets
        ' Retorno to 0.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

        Exit Sub
MontaSet_Error:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Looks the key up first; pModo 1 inserts only when absent (else Retorno 15), and any other
    ''' pModo updates only when present (else Retorno 45).
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        '//***************************************************************
        '//   MODOS : 1-INCLUSAO   2-ALTERACAO
        '//***************************************************************

        Dim sSql As String

        Dim nInclusao As Short
        Dim dsSet As ADODB.Recordset

        sSql = ""
        On Error GoTo Salva_Error

        sSql = "SELECT * FROM DOCUMENTO_PARAMETROS"
        sSql = sSql & " WHERE "
        sSql = sSql & " TipoArquivo ='" & Replace(mTipoArquivo, "'", "''") & "'"
        ' This lookup recordset is separate from mvarDset, so saving does not move the cursor used
        ' by LeProximo.
        dsSet = mvarCn.Execute(sSql, , 0)

        If dsSet.EOF Then
            'NAO EXISTE
            If pModo = 1 Then
                nInclusao = 1
            Else
                'na alteracao deve existir, para ser alterado
                mvarRetorno = 45
                GoTo Salva_Sai
            End If
        Else
            If pModo = 1 Then
                'existe e esta incluindo : erro
                mvarRetorno = 15
                GoTo Salva_Sai
            Else
                'alterando
                nInclusao = 0
            End If
        End If

        If nInclusao = 1 Then

            sSql = "INSERT INTO DOCUMENTO_PARAMETROS("
            sSql = sSql & " TipoArquivo,"
            sSql = sSql & " Denominacao,"
            sSql = sSql & " ProgramaVisualizador)"

            sSql = sSql & " VALUES ("

            sSql = sSql & "'" & Replace(mTipoArquivo, "'", "''") & "',"
            ' The key column is escaped with Replace, while Denominacao and ProgramaVisualizador
            ' go through CR_fCheckTexto.
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mDenominacao) & "',"
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mProgramaVisualizador) & "')"

        Else

            sSql = "UPDATE DOCUMENTO_PARAMETROS SET "
            sSql = sSql & "Denominacao ='" & CR77Lib.oLib.CR_fCheckTexto(mDenominacao) & "',"
            sSql = sSql & "ProgramaVisualizador ='" & CR77Lib.oLib.CR_fCheckTexto(mProgramaVisualizador) & "'"

            sSql = sSql & " WHERE "
            sSql = sSql & " TipoArquivo ='" & Replace(mTipoArquivo, "'", "''") & "'"

        End If

        mvarCn.Execute(sSql)
        mvarRetorno = 0

' Reached after success, after a mode conflict and after an error, so the lookup recordset is
' closed on every path.
Salva_Sai:
        If Not dsSet Is Nothing Then dsSet.Close()
        dsSet = Nothing

        Exit Sub
Salva_Error:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        ' Resume clears the error state before jumping to cleanup, keeping Retorno at 2.
        Resume Salva_Sai

    End Sub
    ''' <summary>
    ''' Copies the current row into the properties, turning database NULLs into empty strings.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo sMoveDados_Error

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields.Item("TipoArquivo").Value) Then
            mTipoArquivo = ""
        Else
            mTipoArquivo = mvarDset.Fields.Item("TipoArquivo").Value
        End If

        If IsDBNull(mvarDset.Fields.Item("Denominacao").Value) Then
            mDenominacao = ""
        Else
            mDenominacao = mvarDset.Fields.Item("Denominacao").Value
        End If

        If IsDBNull(mvarDset.Fields.Item("ProgramaVisualizador").Value) Then
            mProgramaVisualizador = ""
        Else
            mProgramaVisualizador = mvarDset.Fields.Item("ProgramaVisualizador").Value
        End If

        mvarRetorno = 0

        Exit Sub
sMoveDados_Error:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Deletes by the current TipoArquivo without checking that a row exists, so Retorno is 0 even
    ''' when nothing matched.
    ''' </summary>
    Public Sub Exclui()

        Dim sSql As String
        sSql = ""

        On Error GoTo Exclui_Error

        sSql = "DELETE FROM DOCUMENTO_PARAMETROS "
        sSql = sSql & " WHERE TipoArquivo ='" & Replace(mTipoArquivo, "'", "''") & "'"

        mvarCn.Execute(sSql)
        mvarRetorno = 0

        Exit Sub
Exclui_Error:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Works only after MontaSet; with On Error Resume Next, a failure in MoveNext leaves Retorno
    ''' unchanged.
    ''' </summary>
    Public Sub LeProximo()

        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Moves the cursor first, so each call yields the next row and reaching the end sets
        ' Retorno to 1.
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
    ''' Closes only the recordset this class opened; the connection given through BD is left open.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        On Error Resume Next

        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing

    End Sub
    Public Sub New()
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing

        mTipoArquivo = ""
        mDenominacao = ""
        mProgramaVisualizador = ""
        Class_Initialize_VB6()
    End Sub
#Region "IDisposable Support"
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Runs the same cleanup whether disposing is True or False.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
