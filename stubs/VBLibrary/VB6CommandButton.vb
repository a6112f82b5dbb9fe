' Stand-in for VBLibrary.VB6CommandButton (VB6 migration runtime): a Button with VB6's Caption, Picture/DisabledPicture, Style, SetFocus and a parameterless Click.
Namespace VBLibrary

    Public Class VB6CommandButton
        Inherits Button

        ''' <summary>
        ''' VB6 takes twips per pixel from the screen, which is 15 only at 96 DPI; this stub always
        ''' uses 15, and the setters truncate, so setting Top = 6490 reads back as 6480.
        ''' </summary>
        Private Const TwipsPerPixel As Integer = 15

        Private mPicture As Image
        Private mDisabledPicture As Image

        Public Shadows Event Click()

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property Picture As Image
            Get
                Return mPicture
            End Get
            Set(value As Image)
                mPicture = value
                TextImageRelation = TextImageRelation.ImageAboveText
                ShowPicture()
            End Set
        End Property

        Public Property DisabledPicture As Image
            Get
                Return mDisabledPicture
            End Get
            Set(value As Image)
                mDisabledPicture = value
                ShowPicture()
            End Set
        End Property

        ' The code places and sizes its controls in twips (cmdDocumentos.Top = 6480); the
        ' designer code keeps pixels through Location and Size.
        Public Shadows Property Left As Integer
            Get
                Return MyBase.Left * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Left = value \ TwipsPerPixel
            End Set
        End Property

        Public Shadows Property Top As Integer
            Get
                Return MyBase.Top * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Top = value \ TwipsPerPixel
            End Set
        End Property

        Public Shadows Property Width As Integer
            Get
                Return MyBase.Width * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Width = value \ TwipsPerPixel
            End Set
        End Property

        Public Shadows Property Height As Integer
            Get
                Return MyBase.Height * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Height = value \ TwipsPerPixel
            End Set
        End Property

        ''' <summary>
        ''' VB6 shows Picture only when Style is graphical; this stub stores Style without using it.
        ''' </summary>
        Public Property Style As VBRUN.ButtonConstants
        Public Property HelpContextID As Integer

        Public Sub SetFocus()
            VB6Control.SetFocusOf(Me)
        End Sub

        Private Sub ShowPicture()
            If Not Enabled AndAlso mDisabledPicture IsNot Nothing Then
                Image = mDisabledPicture
            ElseIf mPicture IsNot Nothing Then
                Image = mPicture
            End If
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            ShowPicture()
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If VB6Control.EventsOn(Me) Then RaiseEvent Click()
        End Sub

    End Class

End Namespace
