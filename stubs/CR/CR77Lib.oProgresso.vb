' Stand-in for CR77Lib.oProgresso (maker's common library, progress window): a small window over
' the program with the process title, a bar (0-100) and, when allowed, an "Interromper" button;
' CR77LibView.CR_fSetProgresso drives the same window.
Namespace CR77Lib

    Public Module oProgressoGlobal

        Public ReadOnly oProgresso As New oProgressoClasse

    End Module

    Public Class oProgressoClasse

        Private mJanela As Form
        Private mRotulo As Label
        Private mBarra As ProgressBar
        Private mBotao As Button
        Private mInterrompido As Boolean

        Public WriteOnly Property CR_iTituloJanela As String
            Set(value As String)
                Janela().Text = value
            End Set
        End Property

        Public WriteOnly Property CR_iTituloProcesso As String
            Set(value As String)
                Janela()
                mRotulo.Text = value
            End Set
        End Property

        Public WriteOnly Property CR_iPermiteInterromper As Boolean
            Set(value As Boolean)
                Janela()
                mBotao.Visible = value
            End Set
        End Property

        ' Kept for the callers; the window is shown above the whole program either way.
        Public WriteOnly Property CR_iAtivaGlobal As Boolean
            Set(value As Boolean)
                Janela().TopMost = value
            End Set
        End Property

        Private Function Janela() As Form
            If mJanela Is Nothing OrElse mJanela.IsDisposed Then
                mJanela = New Form With {.FormBorderStyle = FormBorderStyle.FixedDialog, .ControlBox = False, .ShowInTaskbar = False,
                                         .StartPosition = FormStartPosition.CenterScreen, .ClientSize = New Size(420, 100), .Text = "Processando"}
                mRotulo = New Label With {.Location = New Point(12, 10), .Size = New Size(396, 20)}
                mBarra = New ProgressBar With {.Location = New Point(12, 36), .Size = New Size(396, 20), .Minimum = 0, .Maximum = 100}
                mBotao = New Button With {.Text = "Interromper", .Location = New Point(320, 64), .Size = New Size(88, 26), .Visible = False}
                AddHandler mBotao.Click, Sub() mInterrompido = True
                mJanela.Controls.AddRange({mRotulo, mBarra, mBotao})
                mInterrompido = False
            End If
            Return mJanela
        End Function

        ' Shows the step and the percentage; 1 once the user has asked to stop, else 0.
        Public Function CR_SetProgresso(Texto As String, Percentual As Double) As Integer
            Dim f As Form = Janela()
            If Texto <> "" Then mRotulo.Text = Texto
            mBarra.Value = CInt(Math.Max(0, Math.Min(100, Percentual)))
            If Not f.Visible Then f.Show()
            Application.DoEvents()
            Return If(mInterrompido, 1, 0)
        End Function

        Public Sub CR_Termina()
            If mJanela IsNot Nothing AndAlso Not mJanela.IsDisposed Then mJanela.Close()
            mJanela = Nothing
        End Sub

    End Class

End Namespace
