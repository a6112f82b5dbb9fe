' Partial form class that handles the meeting-attendance and drill-participant tabs of a brigade
' record, along with branch selection. Click handlers record which tab is active and set a change
' flag (vMudouPresenca, vMudouSimulado or vMudouAtividade). Unless the form is loading, they also
' call CRTBAR1.CR_SetBarra with a fixed code. Both save routines first delete the stored set for
' the current key, then write each marked entry, refresh their grid and clear their flag.
' iNroFilial, set by the branch combo, is part of every saved key.
Partial Class f77BRGDI_Cadastro
    Inherits VBLibrary.VB6Form

    Public WithEvents chkMarcaParticipantes As VBLibrary.VB6CheckBox
    Public WithEvents lstSimuladoPart As VBLibrary.VB6CheckedListBox
    Public WithEvents grdSimulado As VBLibrary.VB6MSFlexGrid
    Public WithEvents txtNroSimulado As VBLibrary.VB6TextBox
    Public WithEvents txtDescSimulado As VBLibrary.VB6TextBox
    Public WithEvents SSTab2_TabPage6 As System.Windows.Forms.TabPage
    Public WithEvents frmCadAux As VBLibrary.VB6Frame
    Public WithEvents txtDesSumAux As VBLibrary.VB6TextBox
    Public WithEvents txtDescAux As VBLibrary.VB6TextBox
    Public WithEvents txtCodDescAux As VBLibrary.VB6TextBox
    Public WithEvents Label34 As VBLibrary.VB6Label
    Public WithEvents Label33 As VBLibrary.VB6Label
    Public WithEvents Label32 As VBLibrary.VB6Label
    Public WithEvents lstTpCad As VBLibrary.VB6ListBox
    Public WithEvents grdCadAux As VBLibrary.VB6MSFlexGrid
    Public WithEvents CommonDialog1_old As VBLibrary.VB6CommonDialog
    Public WithEvents picBoxSimulado As System.Windows.Forms.PictureBox


    ''' <summary>
    ''' Turns stored image bytes into an Image. An upper bound of 0 (a one-byte array) returns
    ''' Nothing. A null argument makes GetUpperBound throw, and so does unreadable image data; the
    ''' Catch swallows these, so the function falls through and returns Nothing.
    ''' </summary>
    Private Function setaImagePictureBox(pImagemBanco) As System.Drawing.Image

        Try
            Dim imagemLogo As Byte() = Nothing
            imagemLogo = pImagemBanco

            If imagemLogo.GetUpperBound(0) > 0 Then
                Return System.Drawing.Image.FromStream(New IO.MemoryStream(imagemLogo))
            Else
                Return Nothing
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Passes the picklist error code and description to oErr.CR_TrataErros, then resets the cursor
    ''' so a busy pointer set elsewhere does not stay on screen.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub SalvaPresenca()
        Dim iLinha As Short

        ' Row 0 is the header. When attendance was changed on screen, the first row with a status
        ' in column 0 deletes the whole meeting's attendance once, keyed by branch, brigade, date
        ' and meeting number. The loop exits right after, so the rows below are written to an
        ' empty set.
        For iLinha = 1 To grdPresencaMembro.Rows - 1
            grdPresencaMembro.Row = iLinha
            grdPresencaMembro.Col = 0
            If vMudouPresenca AndAlso grdPresencaMembro.Text <> "" Then
                With oPresenca
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = iNroFilial
                    .CodBrigada = txCodBrigada.Text
                    .DataReuniao = VBLibrary.VB6Methods.Format6(mskDtReuPresenca.FormattedText, "DD/MM/YYYY", 0, 0)
                    .NroReuniao = Val(txtNrReuPres.Text)
                    .Exclui()
                End With
                Exit For
            End If
        Next


        ' Second pass, after the delete: each row with a status becomes one record. "Presente"
        ' maps to 1 and "Ausente" to 2; any other text leaves Presenca holding the value from the
        ' previous row.
        For iLinha = 1 To grdPresencaMembro.Rows - 1
            grdPresencaMembro.Row = iLinha
            grdPresencaMembro.Col = 0
            If vMudouPresenca Then
                If grdPresencaMembro.Text <> "" Then
                    With oPresenca
                        .CodEmpresa = HSIS.CodEmpresa
                        .NroFilial = iNroFilial
                        .CodBrigada = txCodBrigada.Text
                        .DataReuniao = VBLibrary.VB6Methods.Format6(mskDtReuPresenca.FormattedText, "DD/MM/YYYY", 0, 0)
                        .NroReuniao = Val(txtNrReuPres.Text)
                        ' Column 5 carries the member's person code; Val returns 0 for empty or
                        ' non-numeric text.
                        .CodPessoa = Val((grdPresencaMembro.TextMatrix(iLinha, 5)))
                        If grdPresencaMembro.TextMatrix(iLinha, 0) = "Presente" Then
                            .Presenca = 1
                        ElseIf grdPresencaMembro.TextMatrix(iLinha, 0) = "Ausente" Then
                            .Presenca = 2
                        End If
                        ' BuscaChave decides the save mode: 1 when no record matches the key, 2
                        ' when one does.
                        If Not .BuscaChave Then
                            .Salva(1)
                        Else
                            .Salva(2)
                        End If
                    End With
                End If
            End If
        Next
        ' Clearing the flag after the refresh means a second save with no new edits writes
        ' nothing.
        sMostraGridgrdPresencaMembro()
        vMudouPresenca = False
    End Sub

    ''' <summary>
    ''' Unlike SalvaPresenca, this runs regardless of vMudouSimulado. It deletes the drill's
    ''' participants keyed by company, branch, brigade and drill number, then saves every checked
    ''' list item.
    ''' </summary>
    Private Sub SalvaParticipanteSimulado()
        Dim iLinha As Short

        With oSimuladoPart
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = iNroFilial
            .CodBrigada = txCodBrigada.Text
            .SeqSimulado = Val(txtNroSimulado.Text)
            .Exclui()

            For iLinha = 0 To lstSimuladoPart.ListCount - 1
                If lstSimuladoPart.Selected(iLinha) Then
                    ' The person code sits at a fixed position in the item text, characters 99–108
                    ' (Mid is 1-based). For example, "      1234" there gives 1234. An item
                    ' shorter than 99 characters yields "" and so code 0.
                    .CodPessoa = Val(Mid(lstSimuladoPart.List(iLinha), 99, 10))
                    If Not .BuscaChave Then
                        .Salva(1)
                    Else
                        .Salva(2)
                    End If
                End If
            Next
        End With

        sMostraGridgrdSimulado()
        vMudouSimulado = False

    End Sub

    Private Sub cbFilial_Click() Handles cbFilial.Click
        ' ListIndex −1 means nothing is chosen, so the branch becomes 0; otherwise ItemData holds
        ' the branch number.
        If cbFilial.ListIndex = -1 Then
            iNroFilial = 0
        Else
            iNroFilial = cbFilial.ItemData(cbFilial.ListIndex)
        End If
    End Sub

    Private Sub cboRespAtividade_Click() Handles cboRespAtividade.Click
        vAbaAtiva = 3
        vMudouAtividade = True
        ' During loading the flags are still set, but the toolbar is not touched.
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021102")
        End If
    End Sub

    Private Sub chkMarcaParticipantes_Click() Handles chkMarcaParticipantes.Click
        Dim iRows As Short

        vAbaAtiva = 7
        vMudouSimulado = True
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021102")

            ' Value 1 checks every item; any other value unchecks them all. Selecting item 0
            ' afterwards gives the list a current item.
            For iRows = 0 To lstSimuladoPart.ListCount - 1
                If chkMarcaParticipantes.Value = 1 Then
                    lstSimuladoPart.Selected(iRows) = True
                Else
                    lstSimuladoPart.Selected(iRows) = False
                End If
            Next

            If lstSimuladoPart.ListCount > 0 Then
                lstSimuladoPart.ListIndex = 0
            End If
        End If
    End Sub

    Private Sub chkMarcaTodos_Click() Handles chkMarcaTodos.Click
        Dim iRows As Short

        vAbaAtiva = 6
        vMudouPresenca = True
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021102")
            ' Row 0 is the header. Rows whose column 1 is empty hold no member and are skipped.
            ' The texts written here are exactly the two SalvaPresenca maps to 1 and 2.
            For iRows = 1 To grdPresencaMembro.Rows - 1
                grdPresencaMembro.Row = iRows
                grdPresencaMembro.Col = 1
                If grdPresencaMembro.Text <> "" Then
                    grdPresencaMembro.Col = 0
                    If chkMarcaTodos.Value = 1 Then
                        grdPresencaMembro.TextMatrix(iRows, 0) = "Presente"
                    Else
                        grdPresencaMembro.TextMatrix(iRows, 0) = "Ausente"
                    End If
                End If
            Next
        End If
    End Sub
End Class
