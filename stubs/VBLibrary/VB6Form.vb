' Stand-in for VBLibrary.VB6Form (VB6 migration runtime): a WinForms form with the VB6 form life cycle (Load, QueryUnload, Unload, Activate), Show(modal, owner) and the VB6 form properties.
Imports System.Reflection

Namespace VBLibrary

    Public Class VB6Form
        Inherits Form
        Implements IVB6ComponentContainer

        ' VB6 UnloadMode values.
        Friend Const vbFormControlMenu As Short = 0
        Friend Const vbFormCode As Short = 1
        Friend Const vbAppWindows As Short = 2
        Friend Const vbAppTaskManager As Short = 3
        Friend Const vbFormMDIForm As Short = 4
        Friend Const vbFormOwner As Short = 5

        ''' <summary>
        ''' Fixed at 15 in this stub, so every twip conversion here assumes 96 DPI, whereas VB6's
        ''' Screen.TwipsPerPixelX and TwipsPerPixelY follow the display's DPI.
        ''' </summary>
        Friend Const TwipsPerPixel As Integer = 15

        Private Shared ReadOnly _loadedForms As New List(Of VB6Form)

        Private _loadRaised As Boolean
        Private _unloaded As Boolean
        Private _unloadMode As Short = -1
        Private _queryDone As Boolean
        Private _initializing As Boolean
        Private _toolTip As ToolTip
        Private _mousePointer As VBRUN.MousePointerConstants
        Private _borderStyle As VBRUN.FormBorderStyleConstants = VBRUN.FormBorderStyleConstants.vbSizable

        Public Shadows Event Load()
        Public Event QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short)
        Public Event Unload(ByRef Cancel As Short)
        Public Shadows Event Activate()

        ' The designer pieces of each form override this and call it from their constructor.
        Protected Overridable Sub InitializeComponents()
        End Sub

        ' The loaded forms, in load order (VB6's Forms collection).
        Public Shared ReadOnly Property LoadedForms As List(Of VB6Form)
            Get
                Return New List(Of VB6Form)(_loadedForms)
            End Get
        End Property

        ' Set while the designer code builds the form; when it ends, the control arrays the
        ' form holds are joined to its <array>_<event>(Index, ...) handlers.
        Public Property ObjectIsInitializing As Boolean
            Get
                Return _initializing
            End Get
            Set(value As Boolean)
                _initializing = value
                If Not value Then BindControlArrays()
            End Set
        End Property

        Private Sub BindControlArrays()
            Dim t As Type = Me.GetType()
            Do While t IsNot Nothing AndAlso t IsNot GetType(VB6Form)
                For Each fi As FieldInfo In t.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                    If GetType(IVB6ControlArrayBinding).IsAssignableFrom(fi.FieldType) Then
                        Dim arr = TryCast(fi.GetValue(Me), IVB6ControlArrayBinding)
                        If arr IsNot Nothing Then arr.BindTo(Me)
                    End If
                Next
                t = t.BaseType
            Loop
        End Sub

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public ReadOnly Property ToolTip1 As ToolTip
            Get
                If _toolTip Is Nothing Then _toolTip = New ToolTip()
                Return _toolTip
            End Get
        End Property

        Public Property MousePointer As VBRUN.MousePointerConstants
            Get
                Return _mousePointer
            End Get
            Set(value As VBRUN.MousePointerConstants)
                _mousePointer = value
                If IsDisposed Then Return
                Cursor = CursorOf(value)
                If value = VBRUN.MousePointerConstants.vbHourglass OrElse value = VBRUN.MousePointerConstants.vbArrowHourglass Then
                    System.Windows.Forms.Cursor.Current = Cursor
                ElseIf value = VBRUN.MousePointerConstants.vbDefault Then
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                End If
            End Set
        End Property

        Friend Shared Function CursorOf(value As VBRUN.MousePointerConstants) As Cursor
            Select Case value
                Case VBRUN.MousePointerConstants.vbHourglass : Return Cursors.WaitCursor
                Case VBRUN.MousePointerConstants.vbArrowHourglass : Return Cursors.AppStarting
                Case VBRUN.MousePointerConstants.vbCrosshair : Return Cursors.Cross
                Case VBRUN.MousePointerConstants.vbIbeam : Return Cursors.IBeam
                Case VBRUN.MousePointerConstants.vbSizeAll, VBRUN.MousePointerConstants.vbSizePointer : Return Cursors.SizeAll
                Case VBRUN.MousePointerConstants.vbSizeNESW : Return Cursors.SizeNESW
                Case VBRUN.MousePointerConstants.vbSizeNS : Return Cursors.SizeNS
                Case VBRUN.MousePointerConstants.vbSizeNWSE : Return Cursors.SizeNWSE
                Case VBRUN.MousePointerConstants.vbSizeWE : Return Cursors.SizeWE
                Case VBRUN.MousePointerConstants.vbUpArrow : Return Cursors.UpArrow
                Case VBRUN.MousePointerConstants.vbNoDrop : Return Cursors.No
                Case VBRUN.MousePointerConstants.vbArrowQuestion : Return Cursors.Help
                Case Else : Return Cursors.Default
            End Select
        End Function

        Public Property BorderStyle As VBRUN.FormBorderStyleConstants
            Get
                Return _borderStyle
            End Get
            Set(value As VBRUN.FormBorderStyleConstants)
                _borderStyle = value
                Select Case value
                    Case VBRUN.FormBorderStyleConstants.vbBSNone : FormBorderStyle = FormBorderStyle.None
                    Case VBRUN.FormBorderStyleConstants.vbFixedSingle : FormBorderStyle = FormBorderStyle.FixedSingle
                    Case VBRUN.FormBorderStyleConstants.vbFixedDouble : FormBorderStyle = FormBorderStyle.FixedDialog
                    Case VBRUN.FormBorderStyleConstants.vbFixedToolWindow : FormBorderStyle = FormBorderStyle.FixedToolWindow
                    Case VBRUN.FormBorderStyleConstants.vbSizableToolWindow : FormBorderStyle = FormBorderStyle.SizableToolWindow
                    Case Else : FormBorderStyle = FormBorderStyle.Sizable
                End Select
            End Set
        End Property

        Public Property MaxButton As Boolean
            Get
                Return MaximizeBox
            End Get
            Set(value As Boolean)
                MaximizeBox = value
            End Set
        End Property

        Public Property MinButton As Boolean
            Get
                Return MinimizeBox
            End Get
            Set(value As Boolean)
                MinimizeBox = value
            End Set
        End Property

        ' A VB6 MDI child: shown modeless, it opens inside the MDI form.
        Public Property MDIChild As Boolean

        Public Property HelpContextID As Integer

        Public Property FillColor As Color

        ' Width of a text in the form's font, in twips as VB6's default ScaleMode.
        Public Function TextWidth(ByVal Str As String) As Single
            ' This stub always answers in twips, whereas VB6's TextWidth, ScaleWidth and
            ' ScaleHeight answer in the units of the form's ScaleMode.
            Return TextRenderer.MeasureText(Str, Font).Width * TwipsPerPixel
        End Function

        Public ReadOnly Property ScaleWidth As Single
            Get
                Return ClientSize.Width * TwipsPerPixel
            End Get
        End Property

        Public ReadOnly Property ScaleHeight As Single
            Get
                Return ClientSize.Height * TwipsPerPixel
            End Get
        End Property

        ' A VB6 form keeps the size its designer and code give it: the designer's AutoSize would
        ' shrink it to its controls and undo those sizes.
        Public Overrides Property AutoSize As Boolean
            Get
                Return False
            End Get
            Set(value As Boolean)
            End Set
        End Property

        ' The code sizes and places its forms in twips (Me.Width = 14685, Me.Left = 2500); the
        ' designer code keeps pixels through Size, ClientSize and Location.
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

        Public ReadOnly Property hWnd As Integer
            Get
                Return CInt(Handle.ToInt64() And Integer.MaxValue)
            End Get
        End Property

        ' VB6 ZOrder: 0 brings the form to the front, 1 sends it to the back.
        Public Sub ZOrder(Optional ByVal Position As Integer = 0)
            If Position = 0 Then BringToFront() Else SendToBack()
        End Sub

        ' VB6 Controls("name"): a control (or menu, or component) of the form by name.
        Public Function Controls6(ByVal Name As String) As Object
            Dim found As Control() = Controls.Find(Name, True)
            If found.Length > 0 Then Return found(0)
            Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase
            Dim t As Type = Me.GetType()
            Do While t IsNot Nothing AndAlso t IsNot GetType(VB6Form)
                Dim pi As PropertyInfo = t.GetProperty(Name, flags Or BindingFlags.DeclaredOnly)
                If pi IsNot Nothing AndAlso pi.GetIndexParameters().Length = 0 Then Return pi.GetValue(Me, Nothing)
                Dim fi As FieldInfo = t.GetField(Name, flags Or BindingFlags.DeclaredOnly)
                If fi IsNot Nothing Then Return fi.GetValue(Me)
                t = t.BaseType
            Loop
            Throw New ArgumentException("Control '" & Name & "' not found on form " & Me.Name)
        End Function

        ' Raises the VB6 Load event once, before the form is first shown (or on Load6).
        Friend Sub EnsureLoaded()
            If _loadRaised OrElse _unloaded OrElse IsDisposed Then Return
            _loadRaised = True
            _loadedForms.Add(Me)
            RaiseEvent Load()
        End Sub

        Friend ReadOnly Property IsUnloaded As Boolean
            Get
                Return _unloaded OrElse IsDisposed
            End Get
        End Property

        ' VB6 Show: 1 (vbModal) blocks until the form is hidden or unloaded; 0 shows it modeless,
        ' inside the MDI form when MDIChild is set.
        Public Shadows Sub Show(Optional ByVal Modal As Integer = 0, Optional ByVal OwnerForm As Object = Nothing)
            EnsureLoaded()
            If IsUnloaded Then Return
            If Modal <> VBRUN.FormShowConstants.vbModeless Then
                ShowDialog(TryCast(OwnerForm, IWin32Window))
                If _unloaded AndAlso Not IsDisposed Then Dispose()
                Return
            End If
            If Visible Then
                MyBase.Activate()
                Return
            End If
            Dim mdi As VB6MdiForm = VB6MdiForm.Current
            If MDIChild AndAlso Not IsMdiContainer AndAlso MdiParent Is Nothing AndAlso mdi IsNot Nothing AndAlso Not mdi.IsDisposed Then
                MdiParent = mdi
            End If
            Dim ownerWin As Form = TryCast(OwnerForm, Form)
            If ownerWin IsNot Nothing AndAlso MdiParent Is Nothing Then
                MyBase.Show(ownerWin)
            Else
                MyBase.Show()
            End If
        End Sub

        ' VB6 Unload (VB6Methods.Unload6): QueryUnload and Unload run, and either may cancel.
        Friend Sub UnloadForm()
            If IsUnloaded Then Return
            If Visible AndAlso IsHandleCreated Then
                _unloadMode = vbFormCode
                Try
                    Close()
                Finally
                    _unloadMode = -1
                End Try
            ElseIf AskUnload(vbFormCode, False) Then
                MarkUnloaded()
                Dispose()
            End If
        End Sub

        ' True when nothing cancelled the unload.
        Private Function AskUnload(ByVal mode As Short, ByVal queryAlreadyAsked As Boolean) As Boolean
            If Not _loadRaised Then Return True
            Dim cancel As Short = 0
            If Not queryAlreadyAsked Then
                RaiseEvent QueryUnload(cancel, mode)
                If cancel <> 0 Then Return False
            End If
            RaiseEvent Unload(cancel)
            Return cancel = 0
        End Function

        Private Sub MarkUnloaded()
            _unloaded = True
            _loadedForms.Remove(Me)
        End Sub

        Private Function ModeOf(ByVal reason As CloseReason) As Short
            If _unloadMode >= 0 Then Return _unloadMode
            Select Case reason
                Case CloseReason.UserClosing : Return vbFormControlMenu
                Case CloseReason.MdiFormClosing : Return vbFormMDIForm
                Case CloseReason.FormOwnerClosing : Return vbFormOwner
                Case CloseReason.TaskManagerClosing : Return vbAppTaskManager
                Case CloseReason.WindowsShutDown : Return vbAppWindows
                Case Else : Return vbFormCode
            End Select
        End Function

        ' An MDI form asks its own QueryUnload before its children unload, as VB6 does.
        Protected Overrides Sub WndProc(ByRef m As Message)
            Const WM_CLOSE As Integer = &H10
            If m.Msg = WM_CLOSE AndAlso IsMdiContainer AndAlso _loadRaised AndAlso Not _unloaded Then
                Dim cancel As Short = 0
                Dim mode As Short = If(_unloadMode >= 0, _unloadMode, vbFormControlMenu)
                RaiseEvent QueryUnload(cancel, mode)
                If cancel <> 0 Then Return
                _queryDone = True
                Try
                    MyBase.WndProc(m)
                Finally
                    _queryDone = False
                End Try
                Return
            End If
            MyBase.WndProc(m)
        End Sub

        Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            If e.Cancel OrElse _unloaded Then Return
            If Not AskUnload(ModeOf(e.CloseReason), _queryDone) Then e.Cancel = True
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            MarkUnloaded()
            MyBase.OnFormClosed(e)
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            EnsureLoaded()
        End Sub

        Protected Overrides Sub OnActivated(ByVal e As EventArgs)
            MyBase.OnActivated(e)
            RaiseEvent Activate()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                MarkUnloaded()
                If _toolTip IsNot Nothing Then _toolTip.Dispose()
                _toolTip = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
