' The program's VB6 support module (App, Screen and Forms of VB6) that the migrated files name; it sits on the VBLibrary stand-in.
Imports System.Globalization
Imports System.IO
Imports System.Threading

Module VisualBasic6_Support

    ' VB6's Forms collection: the loaded forms.
    Public ReadOnly Property Forms6 As List(Of VBLibrary.VB6Form)
        Get
            Return VBLibrary.VB6Form.LoadedForms
        End Get
    End Property

    ' The program ran under Brazilian regional settings, which VB6's conversions followed
    ' (dd/mm/yyyy dates, decimal comma): the process takes the same culture.
    Public Sub EnsureVB6LibraryInitialization()
        Dim ptBR As New CultureInfo("pt-BR")
        CultureInfo.DefaultThreadCurrentCulture = ptBR
        CultureInfo.DefaultThreadCurrentUICulture = ptBR
        Thread.CurrentThread.CurrentCulture = ptBR
        Thread.CurrentThread.CurrentUICulture = ptBR
    End Sub

    ' VB6 App object.
    Public NotInheritable Class App6

        Private Shared _prevInstance As Boolean?

        Public Shared Property HelpFile As String = ""

        Public Shared ReadOnly Property Major As Integer
            Get
                Return GetType(App6).Assembly.GetName().Version.Major
            End Get
        End Property

        Public Shared ReadOnly Property Minor As Integer
            Get
                Return GetType(App6).Assembly.GetName().Version.Minor
            End Get
        End Property

        ' Another copy of the program is running: the instance file in the temporary folder
        ' names a live process (id and start time) other than this one. This copy then takes
        ' the file over.
        Public Shared ReadOnly Property PrevInstance As Boolean
            Get
                If Not _prevInstance.HasValue Then _prevInstance = CheckPrevInstance()
                Return _prevInstance.Value
            End Get
        End Property

        Private Shared Function CheckPrevInstance() As Boolean
            Dim current As Process = Process.GetCurrentProcess()
            Dim marker As String = Path.Combine(Path.GetTempPath(), GetType(App6).Assembly.GetName().Name & ".instance")
            Dim running As Boolean = False
            Try
                If File.Exists(marker) Then
                    Dim parts As String() = File.ReadAllText(marker).Split(";"c)
                    Dim pid As Integer
                    If parts.Length = 2 AndAlso Integer.TryParse(parts(0), pid) AndAlso pid <> current.Id Then
                        Try
                            Dim other As Process = Process.GetProcessById(pid)
                            running = Not other.HasExited AndAlso other.StartTime.Ticks.ToString() = parts(1).Trim()
                        Catch ex As ArgumentException
                            running = False
                        End Try
                    End If
                End If
                If Not running Then File.WriteAllText(marker, current.Id & ";" & current.StartTime.Ticks)
            Catch ex As IOException
            Catch ex As UnauthorizedAccessException
            End Try
            Return running
        End Function

    End Class

    ' VB6 Screen object (sizes in twips, 15 to the pixel, as the migrated forms measure).
    Public NotInheritable Class Screen6

        Private Shared _mousePointer As VBLibrary.VBRUN.MousePointerConstants

        Public Shared ReadOnly Property Width As Integer
            Get
                Return Screen.PrimaryScreen.Bounds.Width * 15
            End Get
        End Property

        Public Shared ReadOnly Property Height As Integer
            Get
                Return Screen.PrimaryScreen.Bounds.Height * 15
            End Get
        End Property

        ' VB6 Screen.MousePointer: one pointer over every form of the program.
        Public Shared Property MousePointer As VBLibrary.VBRUN.MousePointerConstants
            Get
                Return _mousePointer
            End Get
            Set(value As VBLibrary.VBRUN.MousePointerConstants)
                _mousePointer = value
                Dim busy As Boolean = value = VBLibrary.VBRUN.MousePointerConstants.vbHourglass OrElse
                                      value = VBLibrary.VBRUN.MousePointerConstants.vbArrowHourglass
                Application.UseWaitCursor = busy
                Cursor.Current = If(busy, Cursors.WaitCursor, Cursors.Default)
            End Set
        End Property

    End Class

End Module
