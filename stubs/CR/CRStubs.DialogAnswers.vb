' Stand-in helper of the maker's common library dialogs (oErr messages, login, licence notice):
' the one place where they are shown, so that tests can answer them without a screen.
' Test hook (Public, for the test project):
'   CRStubs.DialogAnswers.Queue       answers taken one per dialog, in order: an Integer
'                                     (MsgBoxResult: 1 OK, 2 Cancel, 3 Abort, 4 Retry, 5 Ignore,
'                                     6 Yes, 7 No); for the login dialog 1 accepts the offered
'                                     user and password, 2 cancels, or a String "USER|password";
'                                     for the password change "current|new"; for the calendar a
'                                     date text, 1 for the offered date, 2 to cancel; for a
'                                     file dialog (VB6CommonDialog) a file name, 2 to cancel,
'                                     another number for the offered name.
'   CRStubs.DialogAnswers.AutoAnswer  used when the queue is empty: Nothing shows the real
'                                     dialog; 0 presses the dialog's default button (login and
'                                     calendar: accept); another number is returned as it is.
'   CRStubs.DialogAnswers.Shown       every dialog seen, as "title: text", newest last.
Namespace CRStubs

    Public Module DialogAnswers

        Public ReadOnly Queue As New Queue(Of Object)
        Public Property AutoAnswer As Integer?
        Public ReadOnly Shown As New List(Of String)

        ' The queued or automatic answer, or Nothing when the real dialog has to be shown.
        Friend Function Pending(sTitulo As String, sTexto As String) As Object
            Shown.Add(sTitulo & ": " & sTexto)
            If Queue.Count > 0 Then Return Queue.Dequeue()
            If AutoAnswer.HasValue Then Return AutoAnswer.Value
            Return Nothing
        End Function

        ' A message box with VB's MsgBox styles; returns the MsgBoxResult number.
        Friend Function Mostra(sTexto As String, iEstilo As Integer, sTitulo As String) As MsgBoxResult
            Dim oResp As Object = Pending(sTitulo, sTexto)
            If oResp IsNot Nothing Then
                Dim iResp As Integer = CInt(oResp)
                If iResp = 0 Then Return BotaoPadrao(iEstilo)
                Return CType(iResp, MsgBoxResult)
            End If
            Return CType(MessageBox.Show(sTexto, sTitulo, CType(iEstilo And 7, MessageBoxButtons),
                                         Icone(iEstilo), CType(iEstilo And &H300, MessageBoxDefaultButton)), MsgBoxResult)
        End Function

        Private Function Icone(iEstilo As Integer) As MessageBoxIcon
            Select Case iEstilo And &H70
                Case MsgBoxStyle.Critical : Return MessageBoxIcon.Error
                Case MsgBoxStyle.Question : Return MessageBoxIcon.Question
                Case MsgBoxStyle.Exclamation : Return MessageBoxIcon.Warning
                Case MsgBoxStyle.Information : Return MessageBoxIcon.Information
            End Select
            Return MessageBoxIcon.None
        End Function

        ' The button a user gets by pressing Enter: the first, second or third of the set.
        Private Function BotaoPadrao(iEstilo As Integer) As MsgBoxResult
            Dim vBotoes As MsgBoxResult()
            Select Case iEstilo And 7
                Case MsgBoxStyle.OkCancel : vBotoes = {MsgBoxResult.Ok, MsgBoxResult.Cancel}
                Case MsgBoxStyle.AbortRetryIgnore : vBotoes = {MsgBoxResult.Abort, MsgBoxResult.Retry, MsgBoxResult.Ignore}
                Case MsgBoxStyle.YesNoCancel : vBotoes = {MsgBoxResult.Yes, MsgBoxResult.No, MsgBoxResult.Cancel}
                Case MsgBoxStyle.YesNo : vBotoes = {MsgBoxResult.Yes, MsgBoxResult.No}
                Case MsgBoxStyle.RetryCancel : vBotoes = {MsgBoxResult.Retry, MsgBoxResult.Cancel}
                Case Else : vBotoes = {MsgBoxResult.Ok}
            End Select
            Dim i As Integer = (iEstilo And &H300) \ &H100
            Return vBotoes(Math.Min(i, vBotoes.Length - 1))
        End Function

    End Module

End Namespace
