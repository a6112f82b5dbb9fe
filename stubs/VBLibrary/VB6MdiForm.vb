' Stand-in for VBLibrary.VB6MdiForm (VB6 migration runtime): the VB6 MDI form, the container that VB6Form's MDIChild forms open in.
Namespace VBLibrary

    Public Class VB6MdiForm
        Inherits VB6Form

        Private Shared _current As VB6MdiForm

        Public Sub New()
            MyBase.New()
            IsMdiContainer = True
            _current = Me
        End Sub

        ' The program's MDI form (VB6 allows one).
        Public Shared ReadOnly Property Current As VB6MdiForm
            Get
                Return _current
            End Get
        End Property

        ' VB6 MDIForm.ActiveForm: the active child form, Nothing while none is open.
        Public Shadows ReadOnly Property ActiveForm As Form
            Get
                Return ActiveMdiChild
            End Get
        End Property

    End Class

End Namespace
