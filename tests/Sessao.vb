Imports CR77LibLogin
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Does O_Main.Main's steps before the licence check, once for all tests, with the seeded user
''' (settings, connection, login from the command line), then CR_f77BootUp. Dialogs are answered
''' with their default button and report requests are written without a window.
''' </summary>
Friend Module Sessao
    Private mAberta As Boolean

    Public Sub Abre()
        If mAberta Then Return
        CRStubs.DialogAnswers.AutoAnswer = 0
        CRStubs.ReportViewer.Exibir = False
        Saude.VisualBasic6_Support.EnsureVB6LibraryInitialization()
        HSIS.NroModulo = 7
        HSIS.NroChaveModKey = 120100007
        HSIS.VERSAO = Saude.VisualBasic6_Support.App6.Major & "." & Saude.VisualBasic6_Support.App6.Minor
        HConexLoginAtivo.UserID = "SAUDE"
        Assert.True(CR_f77BuscaConfiguracao())
        Assert.True(CR_f77AbreConexao(0, False, 0, False, "", ""))
        Assert.True(CR_f77Login(False, False, ""))
        Assert.True(CR_f77BootUp())
        mAberta = True
    End Sub

    Private mClasseAtual As String

    ''' <summary>
    ''' Brings the database back to the seed when a test class other than the last one starts, and
    ''' closes the screens that the tests before it left open, so that each class sees the seed, its
    ''' own rows and the main window only.
    ''' </summary>
    Public Sub BaseDaClasse(ByVal pTeste As Object)
        Abre()
        If pTeste.GetType().Name = mClasseAtual Then Return
        mClasseAtual = pTeste.GetType().Name
        ' A screen that asks before closing is answered No (don't save).
        CRStubs.DialogAnswers.Queue.Clear()
        CRStubs.DialogAnswers.AutoAnswer = 7
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso Not TypeOf x Is Saude.MDISaude).ToList()
            VBLibrary.VB6Methods.Unload6(f)
        Next
        CRStubs.DialogAnswers.AutoAnswer = 0
        ' The employee selector's settings, which screens change, start as the program's do.
        Saude.CRLibMatric.MATRIC = New Saude.TD_SelMatric()
        Dim vComandos As New List(Of String)
        Dim vRds As ADODB.Recordset = HSIS.BDConexao.Execute("SELECT TABLE_NAME FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE()")
        Do While Not vRds.EOF
            vComandos.Add("DELETE FROM " & vRds.Fields(0).Value)
            vRds.MoveNext()
        Loop
        HSIS.BDConexao.Execute(String.Join(";", vComandos))
        HSIS.BDConexao.Execute(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "seed.sql")))
    End Sub

    ''' <summary>
    ''' The main window, loaded as Main loads it after the licence (once).
    ''' </summary>
    Public Function MDI() As Saude.MDISaude
        Abre()
        Dim f As Saude.MDISaude = Saude.My.MyProject.Forms.MDISaude
        If Not f.Visible Then VBLibrary.VB6Methods.Load6(f)
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Runs pAcao on the first visible form of type T once it shows, then unloads the form if
    ''' pAcao left it open. Call it before the step that opens a modal form, which blocks the caller
    ''' until it closes (the timer ticks in the modal form's message loop).
    ''' </summary>
    Public Sub AoAbrir(Of T As Form)(ByVal pAcao As Action(Of T))
        Dim vTimer As New Timer With {.Interval = 50}
        AddHandler vTimer.Tick,
            Sub()
                Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                If f Is Nothing Then Return
                vTimer.Stop()
                vTimer.Dispose()
                pAcao(f)
                If f.Visible Then VBLibrary.VB6Methods.Unload6(f)
            End Sub
        vTimer.Start()
    End Sub

    ''' <summary>
    ''' The toolbar's button numbers, as CRTBAR1.CR_ClicaBotao takes them.
    ''' </summary>
    Public Const SAI As Integer = 1, INCLUI As Integer = 3, EDITA As Integer = 4, EXCLUI As Integer = 5
    Public Const SALVA As Integer = 6, CANCELA As Integer = 7, IMPRIME As Integer = 9

    ''' <summary>
    ''' Runs a statement of a test's own data; pValores, when given, take its ? marks in order.
    ''' </summary>
    Public Sub Executa(ByVal pSQL As String, ByVal ParamArray pValores() As Object)
        Abre()
        If pValores.Length = 0 Then
            HSIS.BDConexao.Execute(pSQL)
        Else
            Saude.O_SAU.O_fAbreConsulta(HSIS.BDConexao, pSQL, pValores)
        End If
    End Sub

    ''' <summary>
    ''' Every dialog seen since Shown was last cleared, in one text.
    ''' </summary>
    Public Function Vistos() As String
        Return String.Join(" | ", CRStubs.DialogAnswers.Shown)
    End Function

    ''' <summary>
    ''' The row of pGrid whose column pCol holds pTexto.
    ''' </summary>
    Public Function Linha(ByVal pGrid As VBLibrary.VB6MSFlexGrid, ByVal pCol As Integer, ByVal pTexto As String) As Integer
        For r As Integer = 0 To pGrid.Rows - 1
            If Trim(pGrid.TextMatrix(r, pCol)) = pTexto Then Return r
        Next
        Throw New Xunit.Sdk.XunitException("'" & pTexto & "' is not in " & pGrid.Name)
    End Function

    ''' <summary>
    ''' Makes pId the customer of the installation, as its settings file names it, and has the
    ''' program read the file again. A test that sets one puts the file's own ("0") back.
    ''' </summary>
    Public Sub Cliente(ByVal pId As String)
        Dim sArq As String = Environment.GetEnvironmentVariable("SAUDE_INI")
        If String.IsNullOrEmpty(sArq) Then sArq = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Saude.ini")
        IO.File.WriteAllLines(sArq, IO.File.ReadAllLines(sArq).Select(Function(l) If(l.StartsWith("CustomID="), "CustomID=" & pId, l)).ToArray())
        Assert.True(CR_f77BuscaConfiguracao())
        Assert.Equal(pId, HSIS.CustomID)
    End Sub

    ''' <summary>
    ''' The first column of the first row of pSQL, or Nothing when there is no row.
    ''' </summary>
    Public Function Valor(ByVal pSQL As String) As Object
        Dim vRds As ADODB.Recordset = HSIS.BDConexao.Execute(pSQL)
        If vRds.EOF Then Return Nothing
        Return vRds.Fields(0).Value
    End Function
End Module
