' Reads, inserts, updates and deletes rows of table SAU_CIPA_COMIS_ELEIT, keyed by company code,
' CIPA code and sequence number, and mirrors one row at a time in the class properties. Callers
' set the key properties, BDConexao and BDClasse first. MontaSet then opens a recordset and copies
' its first row into the fields through sMoveDados, and LeProximo steps through the remaining
' rows. Salva needs a prior BuscaChave, whose result decides whether an insert or an update is
' allowed. Outcomes come back through Retorno (0 success, 1 no row, 2 error), and errors are
' reported through oErr.CR_ExibeErros.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class o77SauCipaComisEleit
    Implements System.IDisposable

    Const ctObj As String = "o77SauCipaComisEleit"

    ''' <summary>
    ''' Filled by BuscaChave and read by Salva: True means a row with the current key was found.
    ''' </summary>
    Private mChaveExiste As Boolean = False
    ''' <summary>
    ''' Becomes True only when BuscaChave finishes its lookup without error; Salva refuses to run
    ''' (error 1024) until then. Nothing resets it after Salva, so a second Salva reuses the earlier
    ''' lookup result.
    ''' </summary>
    Private mBuscaChave As Boolean = Nothing

    Private mCnx As ADODB.Connection = Nothing
    ''' <summary>
    ''' Recordset opened by MontaSet and advanced by LeProximo; sMoveDados copies its current row
    ''' into the fields.
    ''' </summary>
    Private mDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Result of the last MontaSet, sMoveDados, LeProximo, Salva or Exclui: 0 success, 1 no row or
    ''' end of data, 2 error. BuscaChave does not change it.
    ''' </summary>
    Private mRetorno As Short
    ''' <summary>
    ''' When True, MontaSet lists every sequence number of the company and CIPA ordered by
    ''' cceNroSeq; when False it filters on the current NroSeq as well.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' -1 means BDClasse was never set, and MontaSet and BuscaChave stop with error 1020 while it
    ''' stays -1.
    ''' </summary>
    Private mTipoBanco As Short = -1

    'local variable(s) to hold property value(s)
    Private mcceCodEmpresa As String = ""
    Private mcceCodCIPA As String = ""
    Private mcceNroSeq As Short
    Private mcceCodPessoa As Integer
    Private mcceNomeIntegrante As String = ""
    Private mcceCodCargoComissao As Short
    Private mcceNomeCargoComissao As String = ""


    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mcceCodEmpresa
        End Get
        Set(ByVal Value As String)
            mcceCodEmpresa = Value
        End Set
    End Property


    Public Property CodCIPA() As String
        Get
            CodCIPA = mcceCodCIPA
        End Get
        Set(ByVal Value As String)
            mcceCodCIPA = Value
        End Set
    End Property

    Public Property NroSeq() As Short
        Get
            NroSeq = mcceNroSeq
        End Get
        Set(ByVal Value As Short)
            mcceNroSeq = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mcceCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mcceCodPessoa = Value
        End Set
    End Property

    Public Property NomeIntegrante() As String
        Get
            NomeIntegrante = mcceNomeIntegrante
        End Get
        Set(ByVal Value As String)
            mcceNomeIntegrante = Value
        End Set
    End Property


    Public Property CodCargoComissao() As Short
        Get
            CodCargoComissao = mcceCodCargoComissao
        End Get
        Set(ByVal Value As Short)
            mcceCodCargoComissao = Value
        End Set
    End Property


    Public Property NomeCargoComissao() As String
        Get
            NomeCargoComissao = mcceNomeCargoComissao
        End Get
        Set(ByVal Value As String)
            mcceNomeCargoComissao = Value
        End Set
    End Property
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' The new Connection is replaced at once by the caller's object, so the class ends up
            ' using the connection it was given.
            mCnx = New ADODB.Connection
            mCnx = Value
            ' Setting the connection also turns on full-list mode, so TotalSet = False must be
            ' assigned after BDConexao to get a single-key query.
            mTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property


    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value
        End Set
    End Property


    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property


    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Opens the recordset for the current company and CIPA codes and loads the first row into the
    ''' properties; Retorno is 1 when no row matches.
    ''' </summary>
    Public Sub MontaSet()

        On Error GoTo Erro_Executa

        Dim msSQL As String = ""

        If mCnx Is Nothing Then
            ' Without a connection no query is attempted and Retorno becomes 2.
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        'Verificar se alguma classe já foi setada
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        ' Any earlier recordset is dropped, so after a new MontaSet, LeProximo continues from the
        ' new result.
        mDset = Nothing

        mDset = New ADODB.Recordset()

        ' Text values go inside $[...] and numbers follow %. CR_Traduz turns this template into
        ' the SQL text in CR_SQLGerado, which is what actually runs.
        msSQL = "SELECT * FROM SAU_CIPA_COMIS_ELEIT"
        msSQL = msSQL & " WHERE "
        msSQL = msSQL & " cceCodEmpresa =$[" & mcceCodEmpresa & "]"
        msSQL = msSQL & " AND cceCodCIPA =$[" & mcceCodCIPA & "]"
        ' Example: with TotalSet False and NroSeq 3, the query adds "AND cceNroSeq = %3";
        ' otherwise it adds only the ORDER BY.
        If Not mTotalSet Then
            msSQL = msSQL & " AND cceNroSeq = %" & CStr(mcceNroSeq)
        Else
            msSQL = msSQL & " ORDER BY cceNroSeq"
        End If


        With oSQL

            If .CR_Traduz(msSQL, False) Then

                mDset = mCnx.Execute(.CR_SQLGerado, , 0)

            Else
                ' When translation fails, the message and the generated text are shown as error
                ' 1019 and nothing is executed.
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If

        End With

        ' An empty result leaves the properties holding their previous values.
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        'MOVER DADOS PARA AS PROPRIEDADES
        sMoveDados()
        Exit Sub

Erro_Executa:

        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Checks whether a row with the current three key values exists, without changing the
    ''' properties or the recordset used by MontaSet. Its outcome is stored for Salva.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        On Error GoTo Erro_Executa

        Dim msSQL As String = ""
        ' Local recordset used only for the existence test and released at Sai_Funcao on every
        ' exit path after the checks.
        Dim mRSet As ADODB.Recordset
        mBuscaChave = False
        BuscaChave = False

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        'Verificar se alguma classe já foi setada
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        msSQL = "SELECT * FROM SAU_CIPA_COMIS_ELEIT"
        msSQL = msSQL & " WHERE "
        msSQL = msSQL & " cceCodEmpresa =$[" & mcceCodEmpresa & "]"
        msSQL = msSQL & " AND cceCodCIPA =$[" & mcceCodCIPA & "]"
            ' The key is always matched in full here, whatever TotalSet holds.
            msSQL = msSQL & " AND cceNroSeq = %" & CStr(mcceNroSeq)


        With oSQL

            If .CR_Traduz(msSQL, False) Then

                mRSet = mCnx.Execute(.CR_SQLGerado, , 0)

            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo Sai_Funcao
            End If

        End With

        If mRSet.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        mBuscaChave = True

Sai_Funcao:

        mRSet = Nothing
        Exit Function

Erro_Executa:

        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        ' After a failure Salva stays blocked, because the lookup is treated as not done.
        mBuscaChave = False
        BuscaChave = False
        Resume Sai_Funcao

    End Function

    ''' <summary>
    ''' pModo 1 asks for an insert and any other value for an update. The choice is checked against
    ''' the last BuscaChave result before any SQL is built.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        On Error GoTo Erro_Executa

        Dim msSQL As String = ""
        Dim mvModo As Short

        If Not mBuscaChave Then
            Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If

        'Verificar se a chave já existe
        If Not mChaveExiste Then
            If pModo = 1 Then
                mvModo = 1
            Else
                Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                mvModo = 0
            End If
        End If

' Retry target: the handler resumes here, so the command is rebuilt from the current fields and
' executed again.
Monta_Comando:

        If mvModo = 1 Then

            msSQL = ""
            msSQL = "INSERT INTO SAU_CIPA_COMIS_ELEIT("
            msSQL = msSQL & "cceCodEmpresa,"
            msSQL = msSQL & "cceCodCIPA,"
            msSQL = msSQL & "cceNroSeq,"
            msSQL = msSQL & "cceCodPessoa,"
            msSQL = msSQL & "cceNomeIntegrante,"
            msSQL = msSQL & "cceCodCargoComissao,"
            msSQL = msSQL & "cceNomeCargoComissao)"

            msSQL = msSQL & " VALUES ("
            msSQL = msSQL & "$[" & mcceCodEmpresa & "],"
            msSQL = msSQL & "$[" & mcceCodCIPA & "],"
            msSQL = msSQL & "%" & CStr(mcceNroSeq) & ","
            msSQL = msSQL & "%" & CStr(mcceCodPessoa) & ","
            msSQL = msSQL & "$[" & mcceNomeIntegrante & "],"
            msSQL = msSQL & "%" & CStr(mcceCodCargoComissao) & ","
            msSQL = msSQL & "$[" & mcceNomeCargoComissao & "])"

        Else


            ' The update rewrites only the non-key columns, and the three key fields select the
            ' row.
            msSQL = "UPDATE SAU_CIPA_COMIS_ELEIT SET "
            msSQL = msSQL & "cceCodPessoa = %" & CStr(mcceCodPessoa) & ","
            msSQL = msSQL & "cceNomeIntegrante =$[" & mcceNomeIntegrante & "],"
            msSQL = msSQL & "cceCodCargoComissao = %" & CStr(mcceCodCargoComissao) & ","
            msSQL = msSQL & "cceNomeCargoComissao =$[" & mcceNomeCargoComissao & "]"
            msSQL = msSQL & " WHERE "
            msSQL = msSQL & " cceCodEmpresa =$[" & mcceCodEmpresa & "]"
            msSQL = msSQL & " AND cceCodCIPA =$[" & mcceCodCIPA & "]"
            msSQL = msSQL & " AND cceNroSeq = %" & CStr(mcceNroSeq)
        End If

        With oSQL

            If .CR_Traduz(msSQL, False) Then

                ' The command is executed without checking how many rows it changed.
                mCnx.Execute(.CR_SQLGerado)

            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If

        End With


        mRetorno = 0

Sai_Funcao:

        Exit Sub

Erro_Executa:

        Dim mvRet As Short

        mvRet = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)

        Select Case mvRet

            ' A return value of 4 from the error dialog means Retry, which re-runs the command.
            ' Any other answer ends with Retorno 2.
            Case 4 'Retry
                Resume Monta_Comando

            Case Else
                mRetorno = 2
                Resume Sai_Funcao

        End Select

    End Sub
    ''' <summary>
    ''' Copies every column of the current recordset row into the matching field, replacing database
    ''' NULL with "" for text and 0 for numbers. Under Option Strict Off the other values are
    ''' converted implicitly to the field types.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo Erro_Executa


        ' Guards calls made without a prior MontaSet, or after the recordset has reached its end.
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If


        If IsDBNull(mDset.Fields("cceCodEmpresa").Value) Then
            mcceCodEmpresa = ""
        Else
            mcceCodEmpresa = mDset.Fields("cceCodEmpresa").Value
        End If
        If IsDBNull(mDset.Fields("cceCodCIPA").Value) Then
            mcceCodCIPA = ""
        Else
            mcceCodCIPA = mDset.Fields("cceCodCIPA").Value
        End If
        If IsDBNull(mDset.Fields("cceCodPessoa").Value) Then
            mcceCodPessoa = 0
        Else
            mcceCodPessoa = mDset.Fields("cceCodPessoa").Value
        End If
        If IsDBNull(mDset.Fields("cceNomeIntegrante").Value) Then
            mcceNomeIntegrante = ""
        Else
            mcceNomeIntegrante = mDset.Fields("cceNomeIntegrante").Value
        End If
        If IsDBNull(mDset.Fields("cceCodCargoComissao").Value) Then
            mcceCodCargoComissao = 0
        Else
            mcceCodCargoComissao = mDset.Fields("cceCodCargoComissao").Value
        End If
        If IsDBNull(mDset.Fields("cceNomeCargoComissao").Value) Then
            mcceNomeCargoComissao = ""
        Else
            mcceNomeCargoComissao = mDset.Fields("cceNomeCargoComissao").Value
        End If
        If IsDBNull(mDset.Fields("cceNroSeq").Value) Then
            mcceNroSeq = 0
        Else
            mcceNroSeq = mDset.Fields("cceNroSeq").Value
        End If

        mRetorno = 0
        Exit Sub

Erro_Executa:

        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
    End Sub
    ''' <summary>
    ''' Deletes the row matching the current key fields, without any BuscaChave check and without
    ''' testing mCnx first. A missing connection ends up in the error handler with Retorno 2.
    ''' </summary>
    Public Sub Exclui()

        On Error GoTo Erro_Executa

        Dim msSQL As String = ""


        msSQL = "DELETE FROM SAU_CIPA_COMIS_ELEIT"
        msSQL = msSQL & " WHERE "
        msSQL = msSQL & " cceCodEmpresa =$[" & mcceCodEmpresa & "]"
        msSQL = msSQL & " AND cceCodCIPA =$[" & mcceCodCIPA & "]"
        msSQL = msSQL & " AND cceNroSeq = %" & CStr(mcceNroSeq)

        With oSQL

            If .CR_Traduz(msSQL, False) Then

                mCnx.Execute(.CR_SQLGerado)

            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If

        End With

        mRetorno = 0

        Exit Sub

Erro_Executa:

        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
    End Sub
    ''' <summary>
    ''' Advances the MontaSet recordset and loads the next row; Retorno 1 marks the end of data.
    ''' </summary>
    Public Sub LeProximo()

        ' Errors here are not reported. When MoveNext fails, the following EOF test decides the
        ' outcome.
        On Error Resume Next

        If mDset Is Nothing Then
            mRetorno = 1
        Else
            mDset.MoveNext()

            If mDset.EOF Then
                mRetorno = 1
            Else
                'MOVER DADOS PARA AS PROPRIEDADES
                sMoveDados()
            End If
        End If
    End Sub
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Releases the references to the recordset and the connection; the connection object itself is
    ''' not closed here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        mDset = Nothing
        mCnx = Nothing
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Dispose(True) runs the terminate routine, and the finalizer call is suppressed since the
    ''' cleanup is already done.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    Class_Terminate_VB6()
    End Sub
End Class
