Partial Class f76ExamePorColabEditaNew
    Inherits VBLibrary.VB6Form

End Class
