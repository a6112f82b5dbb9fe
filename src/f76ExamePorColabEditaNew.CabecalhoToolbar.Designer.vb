Partial Class f76ExamePorColabEditaNew
    Inherits VBLibrary.VB6Form

    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class
