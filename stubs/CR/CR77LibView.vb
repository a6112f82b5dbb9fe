' Stand-in for CR77LibView (maker's view library): the main MDI window as the library sees it
' (FMDI, late bound: its menus and controls are the program's own), form placement, the
' progress display and the background image.
Namespace CR77LibView

    Public Module CR77LibViewGlobal

        ' The main window (CR_s76SetMDI); its members are reached late bound.
        Public FMDI As Object
        ' Monitor of the main window: 0 main screen, 1 extended screen.
        Public FMDINroTela As Integer

        Public Sub CR_s76SetMDI(Formulario As Form)
            FMDI = Formulario
        End Sub

        ' Screen area the forms are placed in: the main window's client area when there is one,
        ' else the working area of the screen the main window is on.
        Private Function Area(f As Form) As Rectangle
            Dim mdi As Form = TryCast(FMDI, Form)
            If f.IsMdiChild AndAlso mdi IsNot Nothing Then Return New Rectangle(Point.Empty, mdi.ClientSize)
            Dim telas() As Screen = Screen.AllScreens
            Return telas(Math.Min(FMDINroTela, telas.Length - 1)).WorkingArea
        End Function

        Public Sub CR_s76CenterForm(Formulario As Form)
            Dim r As Rectangle = Area(Formulario)
            Formulario.Left = r.Left + Math.Max(0, (r.Width - Formulario.Width) \ 2)
            Formulario.Top = r.Top + Math.Max(0, (r.Height - Formulario.Height) \ 2)
        End Sub

        ' Shrinks a form that does not fit the area it opens in.
        Public Sub CR_Ajust_Resolucao(Formulario As Form)
            Dim r As Rectangle = Area(Formulario)
            If Formulario.Width > r.Width Then Formulario.Width = r.Width
            If Formulario.Height > r.Height Then Formulario.Height = r.Height
        End Sub

        ' Progress of a long run in the library's progress window: Modo 0 or 2 starts it with its
        ' title, 1 moves it on. Returns 1 once the user has asked to stop, else 0.
        Public Function CR_fSetProgresso(Titulo As String, Modo As Integer, Texto As String, Texto2 As String, Percentual As Double) As Integer
            With CR77Lib.oProgresso
                If Modo <> 1 Then .CR_iTituloJanela = Titulo
                If Texto <> "" Then .CR_iTituloProcesso = If(Texto2 <> "", Texto & " " & Texto2, Texto)
                Return .CR_SetProgresso("", Percentual)
            End With
        End Function

        ' Background of the main window: "fundo_<customer>.png" or "fundo.png" beside the
        ' program, when present.
        Public Sub CR_s76SetaImgFundo(CustomID As String)
            Dim mdi As Form = TryCast(FMDI, Form)
            If mdi Is Nothing Then Exit Sub
            For Each sNome As String In {"fundo_" & CustomID & ".png", "fundo.png"}
                Dim sArq As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sNome)
                If IO.File.Exists(sArq) Then
                    If mdi.BackgroundImage Is Nothing Then mdi.BackgroundImage = Image.FromFile(sArq)
                    mdi.BackgroundImageLayout = ImageLayout.Center
                    Exit Sub
                End If
            Next
        End Sub

        ' The screen recorder is not part of the stand-ins: the user is told so.
        Public Sub sAbreGravador()
            CRStubs.DialogAnswers.Mostra("O gravador de tela não está disponível nesta instalação.", MsgBoxStyle.Information, "Gravador de Tela")
        End Sub

    End Module

End Namespace
