' Stand-in for the login dialogs of CR77LibLogin (maker's login library): user and password, or
' current and new password. Answerable through CRStubs.DialogAnswers: for the login, 1 accepts the
' offered values, 2 cancels, "USER|password" types them; for the password change, "current|new"
' or 2 to cancel.
Namespace CR77LibLogin

    Friend Class FormLogin
        Inherits Form

        Private ReadOnly mRotulo1 As New Label With {.Location = New Point(12, 15), .AutoSize = True}
        Private ReadOnly mRotulo2 As New Label With {.Location = New Point(12, 47), .AutoSize = True}
        Private ReadOnly mCampo1 As New TextBox With {.Location = New Point(110, 12), .Width = 170}
        Private ReadOnly mCampo2 As New TextBox With {.Location = New Point(110, 44), .Width = 170, .UseSystemPasswordChar = True}

        ' bTrocaSenha: the fields are the current and the new password instead of user and password.
        Private Sub New(sTitulo As String, sValor1 As String, sValor2 As String, bTrocaSenha As Boolean, bUsuarioFixo As Boolean)
            Text = sTitulo
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(295, 115)
            mRotulo1.Text = If(bTrocaSenha, "Senha atual:", "Usuário:")
            mRotulo2.Text = If(bTrocaSenha, "Nova senha:", "Senha:")
            mCampo1.UseSystemPasswordChar = bTrocaSenha
            mCampo1.CharacterCasing = If(bTrocaSenha, CharacterCasing.Normal, CharacterCasing.Upper)
            mCampo1.Text = sValor1
            mCampo1.ReadOnly = bUsuarioFixo
            mCampo2.Text = sValor2
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(124, 80)}
            Dim cancela As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Location = New Point(205, 80)}
            Controls.AddRange({mRotulo1, mRotulo2, mCampo1, mCampo2, ok, cancela})
            AcceptButton = ok
            CancelButton = cancela
            If mCampo1.Text <> "" AndAlso Not bTrocaSenha Then ActiveControl = mCampo2
        End Sub

        ' The two values typed, or Nothing when the dialog is cancelled.
        Friend Shared Function Pede(sTitulo As String, sValor1 As String, sValor2 As String, bTrocaSenha As Boolean, bUsuarioFixo As Boolean) As String()
            Dim oResp As Object = CRStubs.DialogAnswers.Pending(sTitulo, sValor1)
            If oResp IsNot Nothing Then
                If TypeOf oResp Is String Then
                    Dim v() As String = CStr(oResp).Split("|"c)
                    Return {v(0), If(v.Length > 1, v(1), "")}
                End If
                If CInt(oResp) = MsgBoxResult.Ok OrElse CInt(oResp) = 0 Then Return {sValor1, sValor2}
                Return Nothing
            End If
            Using f As New FormLogin(sTitulo, sValor1, sValor2, bTrocaSenha, bUsuarioFixo)
                If f.ShowDialog() <> DialogResult.OK Then Return Nothing
                Return {f.mCampo1.Text.Trim(), f.mCampo2.Text}
            End Using
        End Function

    End Class

End Namespace
