' Stand-in for VBLibrary.VB6CommonDialog (VB6 migration runtime): VB6's CommonDialog driven by Action (1 open, 2 save) with FileName/FileTitle/Filter/DialogTitle/InitDir; with CancelError set, Cancel raises error 32755 as in VB6.
Namespace VBLibrary

    Public Class VB6CommonDialog
        Inherits CommonDialog

        Private mAction As Integer

        Public Property Name As String
        Public Property Name6 As String
        Public Property ParentForm As Object
        Public Property OpenFileDialog As OpenFileDialog
        Public Property SaveFileDialog As SaveFileDialog
        Public Property ColorDialog As ColorDialog
        Public Property FontDialog As FontDialog
        Public Property PrintDialog As PrintDialog
        Public Property FontSize As Single

        Public Property FileName As String = ""
        Public Property Filter As String = ""
        Public Property DialogTitle As String = ""
        Public Property InitDir As String = ""
        Public Property CancelError As Boolean

        Public ReadOnly Property FileTitle As String
            Get
                Return System.IO.Path.GetFileName(FileName)
            End Get
        End Property

        Public Property Action As Integer
            Get
                Return mAction
            End Get
            Set(value As Integer)
                mAction = value
                If Not RunDialog(IntPtr.Zero) AndAlso CancelError Then
                    Err.Raise(32755, "CommonDialog", "Cancel was selected.")
                End If
            End Set
        End Property

        Public Overrides Sub Reset()
            FileName = ""
            Filter = ""
            DialogTitle = ""
            InitDir = ""
        End Sub

        Protected Overrides Function RunDialog(hwndOwner As IntPtr) As Boolean
            ' A queued answer (tests): a file name is chosen, 2 cancels, another number keeps the offered name.
            If mAction = 1 OrElse mAction = 2 Then
                Dim oResp As Object = CRStubs.DialogAnswers.Pending(DialogTitle, FileName)
                If TypeOf oResp Is String Then FileName = CStr(oResp) : Return True
                If oResp IsNot Nothing Then Return CInt(oResp) <> MsgBoxResult.Cancel
            End If
            Dim d As FileDialog
            Select Case mAction
                Case 1
                    If OpenFileDialog Is Nothing Then OpenFileDialog = New OpenFileDialog()
                    d = OpenFileDialog
                Case 2
                    If SaveFileDialog Is Nothing Then SaveFileDialog = New SaveFileDialog()
                    d = SaveFileDialog
                ' VB6 Action values 3 to 6 open the color, font, printer and help dialogs; here
                ' they show nothing and count as a cancel, so with CancelError set they raise
                ' 32755.
                Case Else
                    Return False
            End Select
            d.FileName = FileName
            d.Filter = Filter
            d.Title = DialogTitle
            d.InitialDirectory = InitDir
            If d.ShowDialog() <> DialogResult.OK Then Return False
            FileName = d.FileName
            Return True
        End Function

    End Class

End Namespace
