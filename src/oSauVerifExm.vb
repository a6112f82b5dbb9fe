' Reads employee registration rows for one company by joining MATRICULA_EXTERNA, PESSOA_FUNC and
' PESSOA_FISICA, skipping rows whose mteUltSituacao is '3'. The rows can also be narrowed by
' branch, grouping code and a lotation-code prefix. The caller sets BD and TipoBanco, then the
' filter properties. It then calls NroRegistros for a count, or MontaSet to open the rows and load
' the first one into the properties; LeProximo then steps through the rest. Every step reports
' through Retorno (0 row loaded, 1 no more rows, 2 error or missing setup). Loading a row
' overwrites CodEmpresa, NroFilial and CodAgrupMatr, which are also filters, so set them again
' before another query.
Imports VB = Microsoft.VisualBasic
Imports VB6 = VBLibrary.VB6Methods
Imports ADODB
Imports CR77Lib
Friend Class oSauVerifExm
    Implements IDisposable

    Private mvarChaveExiste As Boolean = False
    Private mvarBuscaChave As Boolean = False

    Private mvarCn As ADODB.Connection = Nothing
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Status of the last operation: 0 after a row is copied into the fields, 1 when there is no
    ''' recordset or it is at EOF, 2 after a missing setup or a handled error.
    ''' </summary>
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' Only the value 1 adds an ORDER BY in MontaSet (supervisor, then person); any other value
    ''' leaves the order to the database.
    ''' </summary>
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means the database type was never set, and both NroRegistros and MontaSet refuse to run
    ''' while it stays -1.
    ''' </summary>
    Private mvarTipoBanco As Short = -1


    ''' <summary>
    ''' Write-only filter. Only its first mvarNroPosLot characters are used as a LIKE prefix, so it
    ''' is not the CodLotacao that a loaded row reports.
    ''' </summary>
    Private mvarCodLotac As String = "" 'local copy
    ''' <summary>
    ''' Length of the lotation prefix. With CodLotac "010203" and 4, the filter becomes
    ''' pfuCodLotacao like '0102%'. With 0 the prefix is empty and the pattern is just '%'.
    ''' </summary>
    Private mvarNroPosLot As Short


    Public WriteOnly Property CodLotac() As String
        Set(ByVal value As String)
            mvarCodLotac = value
        End Set
    End Property
    Private mmteCodEmpresa As String = ""
    Private mmteNroFilialChave As Short
    Private mmteCodAgrupMatr As String = ""
    Private mmteCandidato As Short
    Private mmteNroMatrExterno As Integer
    Private mmteCodPessoa As Integer
    Private mmteNomeExtenso As String = ""
    Private mmteNroFilial As Short
    Private mmteUltSituacao As String = ""
    Private mmteReserva As String = ""

    ''' <summary>
    ''' The fields from here down are filled only from a loaded row and are exposed read-only. A
    ''' NULL column becomes "" or 0.
    ''' </summary>
    Private mpfuDtInicioContrato As String = ""
    Private mpfuCodLotacao As String = ""
    ''' <summary>
    ''' Untyped, so it holds either the column value as returned or "" when the column is NULL.
    ''' </summary>
    Private mpfiDataNascim 'data
    Private mpfuCodPessoaSuperv As Integer

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mmteCodEmpresa
        End Get
        Set(ByVal Value As String)
            mmteCodEmpresa = Value
        End Set
    End Property


    Public Property NroFilialChave() As Short
        Get
            NroFilialChave = mmteNroFilialChave
        End Get
        Set(ByVal Value As Short)
            mmteNroFilialChave = Value
        End Set
    End Property


    Public Property CodAgrupMatr() As String
        Get
            CodAgrupMatr = mmteCodAgrupMatr
        End Get
        Set(ByVal Value As String)
            mmteCodAgrupMatr = Value
        End Set
    End Property


    Public Property Candidato() As Short
        Get
            Candidato = mmteCandidato
        End Get
        Set(ByVal Value As Short)
            mmteCandidato = Value
        End Set
    End Property


    Public Property NroMatrExterno() As Integer
        Get
            NroMatrExterno = mmteNroMatrExterno
        End Get
        Set(ByVal Value As Integer)
            mmteNroMatrExterno = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mmteCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mmteCodPessoa = Value
        End Set
    End Property


    Public Property NomeExtenso() As String
        Get
            NomeExtenso = mmteNomeExtenso
        End Get
        Set(ByVal Value As String)
            mmteNomeExtenso = Value
        End Set
    End Property


    Public ReadOnly Property CodLotacao() As String
        Get
            CodLotacao = mpfuCodLotacao
        End Get
    End Property
    Public ReadOnly Property DataNascim() As Object
        Get
            DataNascim = mpfiDataNascim
        End Get
    End Property


    ''' <summary>
    ''' Exposed as Object, but the backing field is a String, so the start date comes back as text.
    ''' </summary>
    Public ReadOnly Property DtInicioContrato() As Object
        Get
            DtInicioContrato = mpfuDtInicioContrato
        End Get
    End Property


    Public Property NroFilial() As Short
        Get
            NroFilial = mmteNroFilial
        End Get
        Set(ByVal Value As Short)
            mmteNroFilial = Value
        End Set
    End Property


    Public ReadOnly Property CodPessoaSuperv() As Integer
        Get
            CodPessoaSuperv = mpfuCodPessoaSuperv
        End Get
    End Property
    ''' <summary>
    ''' Counts the rows that MontaSet would return, using the same joins and filters. On failure it
    ''' returns 0 and sets Retorno to 2; on success it leaves Retorno unchanged.
    ''' </summary>
    Public Function NroRegistros() As Integer
        Dim sSQL As String = ""

        NroRegistros = 0
        If mvarCn Is Nothing Then
            Call VB6.MsgBox6("oSauVerifExm:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: NroRegistros")
            mvarRetorno = 2
            Exit Function
        ElseIf mvarTipoBanco = -1 Then
            Call VB6.MsgBox6("oSauVerifExm:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: NroRegistros")
            mvarRetorno = 2
            Exit Function
        End If

        On Error GoTo MoveErro

        ' Any recordset already open, including one MontaSet is walking, is closed and replaced by
        ' the count result, so LeProximo no longer walks the earlier rows.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        sSQL = "SELECT count(*) As C"
        sSQL = sSQL & " FROM MATRICULA_EXTERNA, PESSOA_FUNC, PESSOA_FISICA"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " mteCodPessoa = pfuCodPessoa"
        sSQL = sSQL & " AND pfuCodPessoa = pfiCodPessoa"

        ' Single quotes are doubled so the value stays one SQL literal: O'Neil is sent as
        ' 'O''Neil'.
        sSQL = sSQL & " AND mteCodEmpresa ='" & Replace(mmteCodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND mteUltSituacao <> '3'"

        ' 0 means "any branch"; otherwise the number is appended directly to the SQL.
        If mmteNroFilial <> 0 Then
            sSQL = sSQL & " AND mteNroFilial = " & mmteNroFilial
        End If
        If mmteCodAgrupMatr <> "" Then
            sSQL = sSQL & " AND mteCodAgrupMatr ='" & Replace(mmteCodAgrupMatr, "'", "''") & "'"
        End If
        If mvarCodLotac <> "" Then
            sSQL = sSQL & " AND pfuCodLotacao like '" & Replace(VB.Left(mvarCodLotac, mvarNroPosLot), "'", "''") & "%'"
        End If

        mvarDset = mvarCn.Execute(sSQL, , 0)

        ' The alias is C; ADO looks up field names without regard to case, so "c" finds it.
        NroRegistros = mvarDset.Fields("c").Value

        Exit Function

' Reached for any runtime error after On Error GoTo, including a failed Execute or a missing
' column.
MoveErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: NroRegistros")
        mvarRetorno = 2
        Exit Function
    End Function
    Public Property UltSituacao() As String
        Get
            UltSituacao = mmteUltSituacao
        End Get
        Set(ByVal Value As String)
            mmteUltSituacao = Value
        End Set
    End Property


    Public Property Reserva() As String
        Get
            Reserva = mmteReserva
        End Get
        Set(ByVal Value As String)
            mmteReserva = Value
        End Set
    End Property


    ''' <summary>
    ''' Besides storing the connection, setting it marks mvarTotalSet True. The connection is never
    ''' closed by this class.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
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

    Public WriteOnly Property nroPosLot() As Short
        Set(ByVal Value As Short)
            mvarNroPosLot = Value
        End Set
    End Property


    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property
    ''' <summary>
    ''' Opens the filtered rows and loads the first one into the properties. The setup checks report
    ''' through a message box; runtime exceptions are logged to HLog.txt in the temp folder, and
    ''' Retorno becomes 2.
    ''' </summary>
    Public Sub MontaSet()
        Try


            Dim sSQL As String = ""

            If mvarCn Is Nothing Then
                Call VB6.MsgBox6("oSauVerifExm:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
                mvarRetorno = 2
                Exit Sub
            ElseIf mvarTipoBanco = -1 Then
                Call VB6.MsgBox6("oSauVerifExm:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
                mvarRetorno = 2
                Exit Sub
            End If

            If Not mvarDset Is Nothing Then
                mvarDset.Close()
                mvarDset = Nothing
            End If

            ' Returns every MATRICULA_EXTERNA column plus four from the other tables, all read
            ' back by name in sMoveDados. Adding a column means changing both places.
            sSQL = "SELECT MATRICULA_EXTERNA.*, PESSOA_FUNC.pfuCodLotacao,PESSOA_FUNC.pfuDtInicioContrato,PESSOA_FUNC.pfuCodPessoaSuperv,"
            sSQL = sSQL & " PESSOA_FISICA.pfiDataNascim"
            sSQL = sSQL & " FROM MATRICULA_EXTERNA, PESSOA_FUNC, PESSOA_FISICA"
            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " mteCodPessoa = pfuCodPessoa"
            sSQL = sSQL & " AND pfuCodPessoa = pfiCodPessoa"

            sSQL = sSQL & " AND mteCodEmpresa ='" & Replace(mmteCodEmpresa, "'", "''") & "'"
            sSQL = sSQL & " AND mteUltSituacao <> '3'"

            If mmteNroFilial <> 0 Then
                sSQL = sSQL & " AND mteNroFilial = " & mmteNroFilial
            End If

            If mmteCodAgrupMatr <> "" Then
                sSQL = sSQL & " AND mteCodAgrupMatr ='" & Replace(mmteCodAgrupMatr, "'", "''") & "'"
            End If


            If mvarCodLotac <> "" Then
                ' The same prefix filter as in NroRegistros, so the count and the rows agree.
                sSQL = sSQL & " AND pfuCodLotacao LIKE '" & Replace(VB.Left(mvarCodLotac, mvarNroPosLot), "'", "''") & "%'"
            End If


            Select Case mvarOrdemSet
                Case 1
                    sSQL = sSQL & " ORDER BY pfuCodPessoaSuperv ASC, mteCodPessoa ASC"
            End Select
            mvarDset = mvarCn.Execute(sSQL, , 0)

            ' An empty result sets Retorno to 1 without touching the fields, so they keep whatever
            ' values they already had.
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                Call sMoveDados()
            End If

        Catch ex As Exception
            System.IO.File.AppendAllText((CR77LibLogin.HSIS.DiretorioTemp.Replace("\", "/").Replace("/", "//") & "//").Replace("////", "//") & "HLog.txt", Environment.NewLine & "-------------------ERRO-----------------" & Environment.NewLine & "Exception:" & Environment.NewLine & "    mensagem - " & ex.Message & Environment.NewLine & "    stackTrace - " & ex.StackTrace)
            ' The inner exception goes between the same ERRO and FIM-ERRO markers, so one failure
            ' appends a single framed block.
            If Not IsNothing(ex.InnerException) Then
                System.IO.File.AppendAllText((CR77LibLogin.HSIS.DiretorioTemp.Replace("\", "/").Replace("/", "//") & "//").Replace("////", "//") & "HLog.txt", Environment.NewLine & "InnerException:" & Environment.NewLine & "    mensagem - " & ex.InnerException.Message & Environment.NewLine & "    stackTrace - " & ex.InnerException.StackTrace)
            End If
            System.IO.File.AppendAllText((CR77LibLogin.HSIS.DiretorioTemp.Replace("\", "/").Replace("/", "//") & "//").Replace("////", "//") & "HLog.txt", Environment.NewLine & "----------------FIM-ERRO----------------")
            mvarRetorno = 2
        End Try
    End Sub
    ''' <summary>
    ''' Copies the current row into the fields one column at a time, turning NULL into "" or 0. It
    ''' has its own error handler, so its failures never reach MontaSet's Catch. If it stops
    ''' partway, the fields set so far keep their new values and Retorno is 2.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo MoveErro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
        ElseIf mvarDset.EOF Then
            mvarRetorno = 1
        Else

            If IsDBNull(mvarDset.Fields("MteCodEmpresa").Value) Then
                mmteCodEmpresa = ""
            Else
                mmteCodEmpresa = mvarDset.Fields("MteCodEmpresa").Value
            End If

            If IsDBNull(mvarDset.Fields("mteNroFilialChave").Value) Then
                mmteNroFilialChave = 0
            Else
                ' The value is converted implicitly to Short. A value outside that range raises an
                ' error and goes to MoveErro.
                mmteNroFilialChave = mvarDset.Fields("mteNroFilialChave").Value
            End If

            If IsDBNull(mvarDset.Fields("mteCodAgrupMatr").Value) Then
                mmteCodAgrupMatr = ""
            Else
                mmteCodAgrupMatr = mvarDset.Fields("mteCodAgrupMatr").Value
            End If

            If IsDBNull(mvarDset.Fields("mteCandidato").Value) Then
                mmteCandidato = 0
            Else
                mmteCandidato = mvarDset.Fields("mteCandidato").Value
            End If

            If IsDBNull(mvarDset.Fields("mteNroMatrExterno").Value) Then
                mmteNroMatrExterno = 0
            Else
                mmteNroMatrExterno = mvarDset.Fields("mteNroMatrExterno").Value
            End If

            If IsDBNull(mvarDset.Fields("mteCodPessoa").Value) Then
                mmteCodPessoa = 0
            Else
                mmteCodPessoa = mvarDset.Fields("mteCodPessoa").Value
            End If

            If IsDBNull(mvarDset.Fields("mteNomeExtenso").Value) Then
                mmteNomeExtenso = ""
            Else
                mmteNomeExtenso = mvarDset.Fields("mteNomeExtenso").Value
            End If

            If IsDBNull(mvarDset.Fields("mteNroFilial").Value) Then
                mmteNroFilial = 0
            Else
                mmteNroFilial = mvarDset.Fields("mteNroFilial").Value
            End If

            If IsDBNull(mvarDset.Fields("mteUltSituacao").Value) Then
                mmteUltSituacao = ""
            Else
                mmteUltSituacao = mvarDset.Fields("mteUltSituacao").Value
            End If

            If IsDBNull(mvarDset.Fields("mteReserva").Value) Then
                mmteReserva = ""
            Else
                mmteReserva = mvarDset.Fields("mteReserva").Value
            End If

            '---------------------
            If IsDBNull(mvarDset.Fields("pfuCodLotacao").Value) Then
                mpfuCodLotacao = ""
            Else
                mpfuCodLotacao = mvarDset.Fields("pfuCodLotacao").Value
            End If

            If IsDBNull(mvarDset.Fields("pfuDtInicioContrato").Value) Then
                mpfuDtInicioContrato = ""
            Else
                mpfuDtInicioContrato = mvarDset.Fields("pfuDtInicioContrato").Value
            End If


            If IsDBNull(mvarDset.Fields("pfiDataNascim").Value) Then
                mpfiDataNascim = ""
            Else
                mpfiDataNascim = mvarDset.Fields("pfiDataNascim").Value
            End If

            If IsDBNull(mvarDset.Fields("pfuCodPessoaSuperv").Value) Then
                mpfuCodPessoaSuperv = 0
            Else
                mpfuCodPessoaSuperv = mvarDset.Fields("pfuCodPessoaSuperv").Value
            End If

            ' Set only after every column was copied, so 0 guarantees a complete row.
            mvarRetorno = 0

        End If


        Exit Sub

MoveErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub
    End Sub
    ''' <summary>
    ''' Moves to the next row and loads it. On Error Resume Next means errors here do not raise;
    ''' Retorno comes from the EOF check or from sMoveDados.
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
        Else
            Call sMoveDados()
        End If

    End Sub


    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Closes the recordset and ignores errors, such as closing one that is already closed, so it
    ''' can run from both Dispose and Finalize.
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
        Class_Initialize_VB6()
    End Sub
    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub


#Region "IDisposable Support"
    ''' <summary>
    ''' Runs the cleanup once and suppresses the finalizer, so the recordset is not closed a second
    ''' time by the garbage collector.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Não altere este código. Coloque o código de limpeza em Dispose(ByVal disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is ignored; the recordset is closed either way.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
