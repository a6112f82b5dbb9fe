' Stand-in for CRDater80.CRDater (the maker's date-picker button): clicking it opens a calendar; the date chosen goes to Data (dd/MM/yyyy) and raises Click.
Imports System.ComponentModel

Namespace CRDater80

    Public Class CRDater
        Inherits VBLibrary.VB6UserControl
        Implements ISupportInitialize

        ' VB6's Click: raised once a date is chosen (screens read Data in it).
        Public Shadows Event Click()

        Public Property Data As String = ""

        Private ReadOnly cmdData As New Button

        Public Sub New()
            cmdData.Dock = DockStyle.Fill
            cmdData.FlatStyle = FlatStyle.Flat
            cmdData.BackColor = Color.Transparent
            cmdData.Text = "..."
            Controls.Add(cmdData)
            AddHandler cmdData.Click, Sub() Escolhe()
        End Sub

        Protected Overrides Sub OnBackgroundImageChanged(e As EventArgs)
            MyBase.OnBackgroundImageChanged(e)
            cmdData.BackgroundImage = BackgroundImage
            cmdData.BackgroundImageLayout = ImageLayout.Stretch
            cmdData.Text = If(BackgroundImage Is Nothing, "...", "")
        End Sub

        Private Sub Escolhe()
            Dim Inicial As Date
            If Not Date.TryParseExact(Data, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, Inicial) Then Inicial = Today
            Using f As New Form
                Dim Calendario As New MonthCalendar With {.MaxSelectionCount = 1, .SelectionStart = Inicial}
                f.FormBorderStyle = FormBorderStyle.FixedToolWindow
                f.Text = "Data"
                f.StartPosition = FormStartPosition.Manual
                f.Location = PointToScreen(New Point(0, Height))
                f.Controls.Add(Calendario)
                f.ClientSize = Calendario.Size
                f.ShowInTaskbar = False
                AddHandler Calendario.DateSelected, Sub()
                                                        f.DialogResult = DialogResult.OK
                                                    End Sub
                If f.ShowDialog(FindForm()) <> DialogResult.OK Then Return
                Data = Calendario.SelectionStart.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
            End Using
            RaiseEvent Click()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
