' Stand-in for VBLibrary.VB6Timer (VB6 migration runtime): a WinForms Timer with VB6's rules (enabled by default, Interval 0 = stopped) raising the VB6 Timer event.
Namespace VBLibrary

    Public Class VB6Timer
        Inherits System.Windows.Forms.Timer

        Private mEnabled As Boolean = True
        Private mInterval As Integer

        Public Event Timer()

        Public Sub New()
        End Sub

        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

        Public Property Name6 As String
        Public Property ParentForm As Object

        Public Shadows Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
                MyBase.Enabled = mEnabled AndAlso mInterval > 0
            End Set
        End Property

        Public Shadows Property Interval As Integer
            Get
                Return mInterval
            End Get
            Set(value As Integer)
                mInterval = value
                If value > 0 Then MyBase.Interval = value
                MyBase.Enabled = mEnabled AndAlso mInterval > 0
            End Set
        End Property

        Protected Overrides Sub OnTick(e As EventArgs)
            MyBase.OnTick(e)
            RaiseEvent Timer()
        End Sub

    End Class

End Namespace
