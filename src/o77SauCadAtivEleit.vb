Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports VBLibrary

Class o77SauCadAtivEleit
    Implements IDisposable

    Const ctObj = "o77SauCadAtivEleit"

    ''' <summary>
    ''' Set only by BuscaChave. mChaveExiste says whether a row with the current CodEmpresa and
    ''' CodAtividade was found, and mBuscaChave says whether that lookup finished. Salva will not
    ''' run until mBuscaChave is True, and it uses mChaveExiste to choose between INSERT and UPDATE.
    ''' </summary>
    Dim mChaveExiste As Boolean = False
    Dim mBuscaChave As Boolean = False
    Dim mCnx As ADODB.Connection = Nothing
    ''' <summary>
    ''' MontaSet opens this recordset and LeProximo walks through it. sMoveDados copies its current
    ''' row into the field variables below.
    ''' </summary>
    Dim mDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Status of the last MontaSet, Salva, Exclui, sMoveDados or LeProximo call, read through
    ''' Retorno. 0 means success, 1 means no row matched or the end of the set was reached, and 2
    ''' means an error was reported.
    ''' </summary>
    Dim mRetorno As Short
    ''' <summary>
    ''' When True, MontaSet lists every activity of the company in activity order. When False, it
    ''' reads only the row matching CodAtividade.
    ''' </summary>
    Dim mTotalSet As Boolean
    Dim mOrdemSet As Short
    ''' <summary>
    ''' The value -1 means BDClasse has not been assigned yet. While it holds, MontaSet and
    ''' BuscaChave report error 1020 and stop.
    ''' </summary>
    Dim mTipoBanco As Short = -1

    'Campos da tabela

    Dim msceCodEmpresa As String = ""
    ''' <summary>
    ''' These hold the columns of the current row. They serve as the key for every query and as the
    ''' values that Salva writes.
    ''' </summary>
    Dim msceCodAtividade As Short
    Dim msceNomeAtividade As String = ""
    Dim msceHabilitado As Short

    'Campos da tabela
    '// objetos adicionais da classe

    Property CodEmpresa() As String
        Get
            CodEmpresa = msceCodEmpresa
        End Get
        Set(ByVal Value As String)
            msceCodEmpresa = Value
        End Set
    End Property

    Property CodAtividade() As Short
        Get
            CodAtividade = msceCodAtividade
        End Get
        Set(ByVal Value As Short)
            msceCodAtividade = Value
        End Set
    End Property

    Property NomeAtividade() As String
        Get
            NomeAtividade = msceNomeAtividade
        End Get
        Set(ByVal Value As String)
            msceNomeAtividade = Value
        End Set
    End Property

    Property Habilitado() As Short
        Get
            Habilitado = msceHabilitado
        End Get
        Set(ByVal Value As Short)
            msceHabilitado = Value
        End Set
    End Property

    '// objetos adicionais da classe

    Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' Assigning the connection also sets mTotalSet to True. A caller that wants a
            ' single-row MontaSet must therefore set TotalSet to False after BDConexao, not
            ' before.
            mCnx = New ADODB.Connection
            mCnx = Value
            mTotalSet = True
        End Set
    End Property

    ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value
        End Set
    End Property

    WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property

    WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs the query and loads the first row into the properties. Retorno ends as 0 when a row is
    ''' loaded and 1 when nothing matched. It ends as 2 on a missing connection, an unset BDClasse,
    ''' a failed translation or a runtime error.
    ''' </summary>
    Sub MontaSet()

        Dim sSql As String = ""

        On Error GoTo Montaset_Erro

        If mCnx Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, "", vbCritical, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mTipoBanco = -1 Then
            CR77Lib.oErr.CR_ExibeErros(1020, "", vbCritical, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' Any recordset that is still open is closed before it is replaced, so MontaSet can be
        ' called again, for example after changing CodEmpresa.
        If Not mDset Is Nothing AndAlso mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
        mDset = Nothing
        mDset = New ADODB.Recordset

        ' The text carries $[ ] and % markers around values and is never executed as written.
        ' CR_Traduz converts it, and only the generated CR_SQLGerado text is sent to the
        ' connection.
        sSql = "SELECT * FROM SAU_CAD_ATIV_ELEIT"

        sSql = sSql & " WHERE "

        sSql = sSql & " sceCodEmpresa =$[" & msceCodEmpresa & "]"

        ' Example with CodEmpresa "01": when mTotalSet is True, the query filters on company "01"
        ' only and sorts by activity code. When it is False and CodAtividade is 5, it filters on
        ' company "01" and activity 5.
        If Not mTotalSet Then
            sSql = sSql & " AND sceCodAtividade = %" & msceCodAtividade
        Else
            sSql = sSql & " ORDER BY sceCodAtividade ASC"
        End If
        With CR77Lib.oSQL
            If Not .CR_Traduz(sSql, False) Then
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If

            mDset = mCnx.Execute(.CR_SQLGerado, , 0)
        End With

        ' An empty result leaves the properties holding their previous values and sets Retorno to
        ' 1.
        If mDset.EOF() Then
            mRetorno = 1
            Exit Sub
        End If

        sMoveDados()

        Exit Sub

Montaset_Erro:

        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MontaSet", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Returns whether a row exists for the current CodEmpresa and CodAtividade. It records the
    ''' answer only in mChaveExiste and mBuscaChave, and it leaves mDset and the property values
    ''' unchanged.
    ''' </summary>
    Function BuscaChave() As Boolean
        Dim sSql As String = ""
        Dim mRs As ADODB.Recordset

        ' Both flags are cleared first, so a failed lookup keeps Salva blocked instead of letting
        ' it reuse an older result.
        mBuscaChave = False
        BuscaChave = False

        On Error GoTo BuscaChave_Erro

        If mCnx Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, "", vbCritical, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            CR77Lib.oErr.CR_ExibeErros(1020, "", vbCritical, "Método: BuscaChave", 1)
            Exit Function
        End If

        sSql = "SELECT * FROM SAU_CAD_ATIV_ELEIT"

        sSql = sSql & " WHERE "

        sSql = sSql & " sceCodEmpresa =$[" & msceCodEmpresa & "]"

        sSql = sSql & " AND sceCodAtividade = %" & msceCodAtividade

        With CR77Lib.oSQL
            If Not .CR_Traduz(sSql, False) Then
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: BuscaChave", 0)
                ' A translation failure jumps straight to cleanup. The function then returns False
                ' and mBuscaChave stays False.
                GoTo BuscaChave_Fim
            End If

            mRs = mCnx.Execute(.CR_SQLGerado, , 0)
        End With

        If mRs.EOF() Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        mBuscaChave = True

BuscaChave_Fim:

        ' This cleanup runs after a completed query and also after an error, through Resume. It
        ' closes the temporary recordset and releases it.
        If Not mRs Is Nothing AndAlso mRs.State <> ADODB.ObjectStateEnum.adStateClosed Then mRs.Close()
        mRs = Nothing

        Exit Function

BuscaChave_Erro:

        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False

        Resume BuscaChave_Fim

    End Function

    ''' <summary>
    ''' Writes the current properties to the table. pModo 1 asks for an insert and any other value
    ''' asks for an update, and that request must agree with the last BuscaChave result.
    ''' </summary>
    Sub Salva(ByVal pModo As Short)

        Dim sSql As String = ""
        Dim pTipoSQL As Short
        On Error GoTo Salva_Erro

        If mBuscaChave = False Then
            CR77Lib.oErr.CR_ExibeErros(1024, "", vbCritical, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' Example: key not found with pModo 1 gives an INSERT, and key found with pModo 2 gives an
        ' UPDATE. Key not found with pModo 2 stops with error 45, and key found with pModo 1 stops
        ' with error 15. Both stops set Retorno to 2.
        If Not mChaveExiste Then
            If pModo = 1 Then
                pTipoSQL = 1
            Else
                CR77Lib.oErr.CR_ExibeErros(45, "", vbCritical, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo <> 1 Then
                pTipoSQL = 0
            Else
                CR77Lib.oErr.CR_ExibeErros(15, "", vbCritical, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End If

        If pTipoSQL = 1 Then
            '// Inclusão
            sSql = "INSERT INTO SAU_CAD_ATIV_ELEIT("

            sSql = sSql & "sceCodEmpresa,"
            sSql = sSql & "sceCodAtividade,"
            sSql = sSql & "sceNomeAtividade,"
            sSql = sSql & "sceHabilitado)"

            sSql = sSql & " VALUES ("

            sSql = sSql & "$[" & msceCodEmpresa & "],"
            sSql = sSql & "%" & msceCodAtividade & ","
            sSql = sSql & "$[" & msceNomeAtividade & "],"
            sSql = sSql & "%" & msceHabilitado & ")"

        Else
            '// Atualizacao
            sSql = "UPDATE SAU_CAD_ATIV_ELEIT SET "
            ' The update changes only the name and the enabled flag. Company and activity code
            ' form the WHERE key and are never changed here.
            sSql = sSql & "sceNomeAtividade =$[" & msceNomeAtividade & "],"
            sSql = sSql & "sceHabilitado = %" & msceHabilitado

            sSql = sSql & " WHERE "

            sSql = sSql & " sceCodEmpresa =$[" & msceCodEmpresa & "]"

            sSql = sSql & " AND sceCodAtividade = %" & msceCodAtividade

        End If

        With CR77Lib.oSQL
            If Not .CR_Traduz(sSql, False) Then
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If

            mCnx.Execute(.CR_SQLGerado)
        End With

        mRetorno = 0

Salva_Fim:

        Exit Sub

Salva_Erro:

        ' If the error routine answers 4, Resume runs the failing statement again. Any other
        ' answer sets Retorno to 2 and leaves through Salva_Fim.
        Select Case CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Salva", 0)
            Case 4
                Resume
        End Select

        mRetorno = 2

        Resume Salva_Fim

    End Sub

    ''' <summary>
    ''' Copies the current recordset row into the field variables. A database NULL becomes an empty
    ''' string for the text columns and 0 for the Short columns.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo MoveDados_Erro

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        If mDset.EOF() Then
            mRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mDset.Fields("sceCodEmpresa").Value) Then
            msceCodEmpresa = ""
        Else
            msceCodEmpresa = mDset.Fields("sceCodEmpresa").Value
        End If
        If IsDBNull(mDset.Fields("sceCodAtividade").Value) Then
            msceCodAtividade = Nothing
        Else
            msceCodAtividade = mDset.Fields("sceCodAtividade").Value
        End If
        If IsDBNull(mDset.Fields("sceNomeAtividade").Value) Then
            msceNomeAtividade = ""
        Else
            msceNomeAtividade = mDset.Fields("sceNomeAtividade").Value
        End If
        If IsDBNull(mDset.Fields("sceHabilitado").Value) Then
            msceHabilitado = Nothing
        Else
            msceHabilitado = mDset.Fields("sceHabilitado").Value
        End If

        mRetorno = 0

        Exit Sub

MoveDados_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MoveDados", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Deletes the row keyed by the current CodEmpresa and CodAtividade. It does not depend on
    ''' BuscaChave, and it sets Retorno to 0 once the command has run.
    ''' </summary>
    Sub Exclui()
        Dim sSql As String = ""

        On Error GoTo Exclui_Erro

        sSql = "DELETE FROM SAU_CAD_ATIV_ELEIT"

        sSql = sSql & " WHERE "

        sSql = sSql & " sceCodEmpresa =$[" & msceCodEmpresa & "]"

        sSql = sSql & " AND sceCodAtividade = %" & msceCodAtividade
        With CR77Lib.oSQL
            If Not .CR_Traduz(sSql, False) Then
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If

            mCnx.Execute(.CR_SQLGerado)
        End With

        mRetorno = 0

        Exit Sub

Exclui_Erro:

        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Exclui", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Moves to the next row of the set opened by MontaSet and loads it. Retorno 1 marks the end,
    ''' so a caller keeps looping while Retorno is 0. Because of On Error Resume Next, a failing
    ''' step here does not raise an error.
    ''' </summary>
    Sub LeProximo()
        On Error Resume Next

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        mDset.MoveNext()

        If mDset.EOF() Then
            mRetorno = 1
            Exit Sub
        End If

        sMoveDados()

    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Dispose calls this. It closes the recordset if it is not already closed and drops both
    ''' references. The connection is released but not closed.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        If Not mDset Is Nothing AndAlso mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
        mDset = Nothing
        mCnx = Nothing

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is ignored, so every Dispose call runs the same cleanup.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
