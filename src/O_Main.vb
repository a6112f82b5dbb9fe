''' <summary>
''' Starts the program: it records the module's fixed identifiers and version, reads login details
''' from the command line, and then runs configuration, connection, login, licence and boot-up in
''' that order. If any step returns False, the program ends quietly; otherwise it opens the main
''' MDISaude form. ShellExecute wraps Process.Start and returns ShellExecute-style result codes.
''' </summary>
Module O_Main

    Public gsCommand As String

    ''' <summary>
    ''' Opens lpFile with the program the system associates with it, as the shell's ShellExecute
    ''' does. Above 32 means it started.
    ''' </summary>
    Public Function ShellExecute( _
                ByVal hWnd As Integer, _
                ByVal lpOperation As String, _
                ByVal lpFile As String, _
                ByVal lpParameters As String, _
                ByVal lpDirectory As String, _
                ByVal nShowCmd As Integer) _
        As Integer
        Try
            System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(lpFile, lpParameters) With {.UseShellExecute = True, .Verb = lpOperation, .WorkingDirectory = lpDirectory})
            ' 33 is the smallest value above 32, so callers that test for "greater than 32" read
            ' this as success.
            Return 33
        Catch
            ' Any exception from Process.Start is reported as 2. hWnd and nShowCmd are not used.
            Return 2
        End Try
    End Function

    <System.STAThread()> _
    Sub Main()
        On Error Resume Next

        HSIS.NroModulo = 7
        HSIS.NroChaveModKey = 120100007
        HSIS.VERSAO = VisualBasic6_Support.App6.Major & "." & VisualBasic6_Support.App6.Minor

        Dim vCMND() As String
        ReDim vCMND(0)

        gsCommand = Command()
        ' A backslash takes priority: if both separators appear, only "\" splits the text. Element
        ' 0 holds the text before the first separator and is ignored.
        If InStr(gsCommand, "\") > 0 Then
            vCMND = gsCommand.Split("\"c)
        ElseIf InStr(gsCommand, "/") > 0 Then
            vCMND = gsCommand.Split("/"c)
        End If

        If Not IsNothing(vCMND) Then
            If UBound(vCMND) > 0 Then
                HConexLoginAtivo.FonteDados = vCMND(1) & ""
                ' Prefixing "0" turns an empty field into "0" before CShort, so an empty field
                ' gives 0. With fewer than five fields, On Error Resume Next skips the failing
                ' index assignments.
                HConexLoginAtivo.NroEstacao = CShort(0 & vCMND(2))
                HConexLoginAtivo.UserID = vCMND(3) & ""
                HConexLoginAtivo.UsrNivel = CShort(0 & vCMND(4))
            End If
        End If

        VisualBasic6_Support.EnsureVB6LibraryInitialization()
        System.Windows.Forms.Application.EnableVisualStyles()

        ' Each step relies on the previous one: the configuration gives the connection, the
        ' connection allows login, and so on.
        If Not CR_f77BuscaConfiguracao() Then Exit Sub
        If Not CR_f77AbreConexao(0, False, 0, False, "", "") Then Exit Sub

        If Not CR_f77Login(False, False, "") Then Exit Sub
        If Not CR_f77VerificaLicenca(0, 0) Then Exit Sub
        If Not CR_f77BootUp() Then Exit Sub

        VBLibrary.VB6Methods.Load6(My.Forms.MDISaude)
    End Sub

End Module
