' Stand-in for VBLibrary.VB6StatusBar (VB6 migration runtime): VB6's StatusBar as the migration placed it, a small placeholder bound to the form's StatusStrip whose items are VB6's 1-based Panels.
Imports System.ComponentModel

Namespace VBLibrary

    Public Class VB6StatusBar
        Inherits Control
        Implements ISupportInitialize

        Public Class PanelCollection
            Private ReadOnly mBar As VB6StatusBar

            Friend Sub New(bar As VB6StatusBar)
                mBar = bar
            End Sub

            Public ReadOnly Property Count As Integer
                Get
                    Return If(mBar.StatusStrip Is Nothing, 0, mBar.StatusStrip.Items.Count)
                End Get
            End Property

            Default Public ReadOnly Property Item(index As Integer) As ToolStripItem
                Get
                    If index < 1 OrElse index > Count Then Err.Raise(35600, "Panels", "Index out of bounds")
                    Return mBar.StatusStrip.Items(index - 1)
                End Get
            End Property
        End Class

        Private ReadOnly mPanels As PanelCollection

        Public Sub New()
            mPanels = New PanelCollection(Me)
        End Sub

        Public Property StatusStrip As StatusStrip

        Public ReadOnly Property Panels As PanelCollection
            Get
                Return mPanels
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ' The designer keeps VB6's panel settings in each label's Tag ("AutoSize" CR "1" LF,
        ' "MinWidth" CR twips LF): a spring panel fills the rest of the bar.
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If StatusStrip Is Nothing Then Return
            For Each item As ToolStripItem In StatusStrip.Items
                Dim label As ToolStripStatusLabel = TryCast(item, ToolStripStatusLabel)
                If label Is Nothing Then Continue For
                Dim minWidth As String = VB6Button.TagValue(label.Tag, "MinWidth")
                If IsNumeric(minWidth) Then label.Width = Math.Max(label.Width, CInt(minWidth) \ VB6Form.TwipsPerPixel)
                If VB6Button.TagValue(label.Tag, "AutoSize") = "1" Then label.Spring = True
            Next
        End Sub

    End Class

End Namespace
