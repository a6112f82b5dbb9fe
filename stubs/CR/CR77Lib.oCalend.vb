' Stand-in for CR77Lib.oCalend (maker's common library, calendar): a modal month calendar that
' returns the chosen date as dd/mm/yyyy, or "" when cancelled. Answerable through
' CRStubs.DialogAnswers (a date text, or 2 to cancel).
Namespace CR77Lib

    Public Module oCalendGlobal

        Public ReadOnly oCalend As New oCalendClasse

    End Module

    Public Class oCalendClasse

        Public Function CR_GetData(DataInicial As String) As String
            Dim dIni As Date = If(oLib.LeData(DataInicial), Today)
            Dim oResp As Object = CRStubs.DialogAnswers.Pending("Calendário", dIni.ToString("dd/MM/yyyy"))
            If oResp IsNot Nothing Then
                If TypeOf oResp Is String Then Return CStr(oResp)
                Return If(CInt(oResp) = MsgBoxResult.Ok OrElse CInt(oResp) = 0, dIni.ToString("dd/MM/yyyy"), "")
            End If
            Using f As New Form With {.Text = "Calendário", .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False,
                                      .StartPosition = FormStartPosition.CenterScreen, .ClientSize = New Size(250, 210)}
                Dim cal As New MonthCalendar With {.Location = New Point(10, 10), .MaxSelectionCount = 1, .SelectionStart = dIni}
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(80, 178)}
                Dim cancela As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Location = New Point(163, 178)}
                f.Controls.AddRange({cal, ok, cancela})
                f.AcceptButton = ok
                f.CancelButton = cancela
                If f.ShowDialog() <> DialogResult.OK Then Return ""
                Return cal.SelectionStart.ToString("dd/MM/yyyy")
            End Using
        End Function

    End Class

End Namespace
