' Handles input for the numeric and descriptive fields of the risk-map edit form, and loads or
' saves long risk and environment descriptions that are split across many columns of
' SAU_LOT_CARGO_RISCO. Each numeric box follows the same pattern. KeyPress turns a typed period
' into a comma, and on Enter it forces non-numeric text to 0 before formatting with four decimals.
' LostFocus fills an empty box with 0 and formats only numeric text. Every Change handler calls
' sSetEdicao, and three of them also raise a flag. When SSTab2 gets focus, each empty description
' box is filled from the newest row that has text, and PropagaDescrRisco writes the risk
' description back in 250-character slices, in the same column order that BuscaDescRisco reads
' them.
Imports VBLibrary.VB6Methods

Partial Class f76MapaRiscoEditaNew
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' KeyAscii arrives ByRef, so the handler can hand back a different key code. In ASCII, 46 is
    ''' the period, 44 the comma and 13 Enter.
    ''' </summary>
    Private Sub txFUmiNivMed_KeyPress(ByRef KeyAscii As Short) Handles txFUmiNivMed.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If

        ' On Enter, text that IsNumeric6 rejects, such as abc, is first replaced by 0. Format6
        ' therefore always receives a number, and a bad entry ends as zero with four decimal
        ' places.
        If KeyAscii = 13 Then
            If Not IsNumeric6(txFUmiNivMed.Text) Then
                txFUmiNivMed.Text = 0
            End If
            txFUmiNivMed.Text = Format6(txFUmiNivMed.Text, "#,##0.0000")
        End If
    End Sub

    ''' <summary>
    ''' LostFocus differs from Enter because only an empty box becomes 0. Non-empty text that is not
    ''' numeric, such as abc, is left as typed and is not formatted.
    ''' </summary>
    Private Sub txFUmiNivMed_LostFocus() Handles txFUmiNivMed.LostFocus
        If txFUmiNivMed.Text = "" Then
            txFUmiNivMed.Text = 0
        End If
        If IsNumeric6(txFUmiNivMed.Text) Then
            txFUmiNivMed.Text = Format6(txFUmiNivMed.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txFUmiNivToler_Change() Handles txFUmiNivToler.Change
        sSetEdicao()
    End Sub

    ''' <summary>
    ''' Uses the same period-to-comma and Enter handling as the other numeric boxes. Each box
    ''' carries its own copy, so a change to the mask or the zero rule must be made in every
    ''' KeyPress and LostFocus pair.
    ''' </summary>
    Private Sub txFUmiNivToler_KeyPress(ByRef KeyAscii As Short) Handles txFUmiNivToler.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If

        If KeyAscii = 13 Then
            If Not IsNumeric6(txFUmiNivToler.Text) Then
                txFUmiNivToler.Text = 0
            End If
            txFUmiNivToler.Text = Format6(txFUmiNivToler.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txFUmiNivToler_LostFocus() Handles txFUmiNivToler.LostFocus
        If txFUmiNivToler.Text = "" Then
            txFUmiNivToler.Text = 0
        End If
        If IsNumeric6(txFUmiNivToler.Text) Then
            txFUmiNivToler.Text = Format6(txFUmiNivToler.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txFVibNivMed_Change() Handles txFVibNivMed.Change
        sSetEdicao()
    End Sub

    Private Sub txFVibNivMed_KeyPress(ByRef KeyAscii As Short) Handles txFVibNivMed.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If

        If KeyAscii = 13 Then
            If Not IsNumeric6(txFVibNivMed.Text) Then
                txFVibNivMed.Text = 0
            End If
            txFVibNivMed.Text = Format6(txFVibNivMed.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txFVibNivMed_LostFocus() Handles txFVibNivMed.LostFocus
        If txFVibNivMed.Text = "" Then
            txFVibNivMed.Text = 0
        End If
        If IsNumeric6(txFVibNivMed.Text) Then
            txFVibNivMed.Text = Format6(txFVibNivMed.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txFVibNivToler_Change() Handles txFVibNivToler.Change
        sSetEdicao()
    End Sub

    Private Sub txFVibNivToler_KeyPress(ByRef KeyAscii As Short) Handles txFVibNivToler.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If

        If KeyAscii = 13 Then
            If Not IsNumeric6(txFVibNivToler.Text) Then
                txFVibNivToler.Text = 0
            End If
            txFVibNivToler.Text = Format6(txFVibNivToler.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txFVibNivToler_LostFocus() Handles txFVibNivToler.LostFocus
        If txFVibNivToler.Text = "" Then
            txFVibNivToler.Text = 0
        End If
        If IsNumeric6(txFVibNivToler.Text) Then
            txFVibNivToler.Text = Format6(txFVibNivToler.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txIBUTG_Change() Handles txIBUTG.Change
        sSetEdicao()
    End Sub

    Private Sub txIBUTG_KeyPress(ByRef KeyAscii As Short) Handles txIBUTG.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If

        If KeyAscii = 13 Then
            If Not IsNumeric6(txIBUTG.Text) Then
                txIBUTG.Text = 0
            End If
            txIBUTG.Text = Format6(txIBUTG.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txIBUTG_LostFocus() Handles txIBUTG.LostFocus
        If txIBUTG.Text = "" Then
            txIBUTG.Text = 0
        End If
        If IsNumeric6(txIBUTG.Text) Then
            txIBUTG.Text = Format6(txIBUTG.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txIntensConcentracao_Change() Handles txIntensConcentracao.Change
        sSetEdicao()
    End Sub

    Private Sub txLimTol_Change() Handles txLimTol.Change
        sSetEdicao()
    End Sub

    Private Sub txLimTol_KeyPress(ByRef KeyAscii As Short) Handles txLimTol.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If

        If KeyAscii = 13 Then
            If Not IsNumeric6(txLimTol.Text) Then
                txLimTol.Text = 0
            End If
            txLimTol.Text = Format6(txLimTol.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txLimTol_LostFocus() Handles txLimTol.LostFocus
        If txLimTol.Text = "" Then
            txLimTol.Text = 0
        End If
        If IsNumeric6(txLimTol.Text) Then
            txLimTol.Text = Format6(txLimTol.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txMgm_Change() Handles txMgm.Change
        sSetEdicao()
    End Sub

    Private Sub txMgm_KeyPress(ByRef KeyAscii As Short) Handles txMgm.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If

        If KeyAscii = 13 Then
            If Not IsNumeric6(txMgm.Text) Then
                txMgm.Text = 0
            End If
            txMgm.Text = Format6(txMgm.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txMgm_LostFocus() Handles txMgm.LostFocus
        If txMgm.Text = "" Then
            txMgm.Text = 0
        End If
        If IsNumeric6(txMgm.Text) Then
            txMgm.Text = Format6(txMgm.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txNomeAmbiente_Change() Handles txNomeAmbiente.Change
        sSetEdicao()
        ' Besides the shared sSetEdicao call, this records that the environment name was edited.
        ' This file only ever sets the flag and never clears it.
        bNomeAmbiente = True
    End Sub

    Private Sub txObserv_Change() Handles txObserv.Change
        sSetEdicao()
    End Sub

    Private Sub txPPM_Change() Handles txPPM.Change
        sSetEdicao()
    End Sub

    Private Sub txPPM_KeyPress(ByRef KeyAscii As Short) Handles txPPM.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If

        If KeyAscii = 13 Then
            If Not IsNumeric6(txPPM.Text) Then
                txPPM.Text = 0
            End If
            txPPM.Text = Format6(txPPM.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txPPM_LostFocus() Handles txPPM.LostFocus
        If txPPM.Text = "" Then
            txPPM.Text = 0
        End If
        If IsNumeric6(txPPM.Text) Then
            txPPM.Text = Format6(txPPM.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txQNivMed_Change() Handles txQNivMed.Change
        sSetEdicao()
    End Sub

    Private Sub txQNivMed_KeyPress(ByRef KeyAscii As Short) Handles txQNivMed.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If

        If KeyAscii = 13 Then
            If Not IsNumeric6(txQNivMed.Text) Then
                txQNivMed.Text = 0
            End If
            txQNivMed.Text = Format6(txQNivMed.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txQNivMed_LostFocus() Handles txQNivMed.LostFocus
        If txQNivMed.Text = "" Then
            txQNivMed.Text = 0
        End If
        If IsNumeric6(txQNivMed.Text) Then
            txQNivMed.Text = Format6(txQNivMed.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txQNivToler_Change() Handles txQNivToler.Change
        sSetEdicao()
    End Sub

    Private Sub txQNivToler_KeyPress(ByRef KeyAscii As Short) Handles txQNivToler.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If

        If KeyAscii = 13 Then
            If Not IsNumeric6(txQNivToler.Text) Then
                txQNivToler.Text = 0
            End If
            txQNivToler.Text = Format6(txQNivToler.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txQNivToler_LostFocus() Handles txQNivToler.LostFocus
        If txQNivToler.Text = "" Then
            txQNivToler.Text = 0
        End If
        If IsNumeric6(txQNivToler.Text) Then
            txQNivToler.Text = Format6(txQNivToler.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txSubsAtiva_Change() Handles txSubsAtiva.Change
        sSetEdicao()
    End Sub

    Private Sub txTG_Change() Handles txTG.Change
        sSetEdicao()
    End Sub

    Private Sub txTG_KeyPress(ByRef KeyAscii As Short) Handles txTG.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If

        If KeyAscii = 13 Then
            If Not IsNumeric6(txTG.Text) Then
                txTG.Text = 0
            End If
            txTG.Text = Format6(txTG.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txTG_LostFocus() Handles txTG.LostFocus
        If txTG.Text = "" Then
            txTG.Text = 0
        End If
        If IsNumeric6(txTG.Text) Then
            txTG.Text = Format6(txTG.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txTU_Change() Handles txTU.Change
        sSetEdicao()
    End Sub

    Private Sub txTU_KeyPress(ByRef KeyAscii As Short) Handles txTU.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If

        If KeyAscii = 13 Then
            If Not IsNumeric6(txTU.Text) Then
                txTU.Text = 0
            End If
            txTU.Text = Format6(txTU.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txTU_LostFocus() Handles txTU.LostFocus
        If txTU.Text = "" Then
            txTU.Text = 0
        End If
        If IsNumeric6(txTU.Text) Then
            txTU.Text = Format6(txTU.Text, "#,##0.0000")
        End If
    End Sub

    Private Sub txDescrRisco_Change() Handles txDescrRisco.Change
        sSetEdicao()
        ' Records that the risk description was edited, the same way the name and environment
        ' boxes raise their own flags.
        bDescrRisco = True
    End Sub


    ''' <summary>
    ''' Each lookup runs only when its box is empty, so text already typed or loaded is not replaced
    ''' each time the tab gets focus.
    ''' </summary>
    Private Sub SSTab2_GotFocus() Handles SSTab2.GotFocus
        If txDescrRisco.Text = "" Then
            BuscaDescRisco()
        End If
        If txDescrAmbiente.Text = "" Then
            BuscaDescAmbiente()
        End If
        If txNomeAmbiente.Text = "" Then
            BuscaNomeAmbiente()
        End If
    End Sub

    ''' <summary>
    ''' Loads the risk description for the group in cbGrupoRisco and the code in txCodRisco. Rows
    ''' come newest first, and the first row whose first piece is neither null nor empty supplies
    ''' the text, built by joining its six pieces in order. If no row qualifies, the box stays
    ''' empty.
    ''' </summary>
    Private Sub BuscaDescRisco()

        Dim sSql As String = ""
        Dim vRs As ADODB.Recordset
        Dim i As Short

        On Error GoTo TrataErro

        'Código
        txDescrRisco.Text = ""

        ' The box is cleared before this check, so a blank risk code leaves it empty and skips the
        ' query. Leaving here also skips Finaliza, which needs no cleanup because no recordset has
        ' been opened yet.
        If Trim(txCodRisco.Text) = "" Then
            Exit Sub
        End If

        'Primeiros Registros
        sSql = "SELECT * FROM SAU_LOT_CARGO_RISCO"
        sSql = sSql & " WHERE "
        ' The group code is the part of the combo text before the first "-", or the whole text
        ' when it has no dash. For example, "3 - Químico" gives 3. Val turns text with no leading
        ' number into 0.
        sSql = sSql & " slrCodGrupoRisco = " & Val(Trim(Strings.Left(cbGrupoRisco.Text, InStr(cbGrupoRisco.Text & "-", "-") - 1)))
        ' Val turns non-numeric text into 0, so a code such as abc makes the query look for risk
        ' code 0.
        sSql = sSql & " AND slrCodRisco = " & Val(Trim(txCodRisco.Text))
        ' Newest first is what lets the loop below take the most recent description.
        sSql = sSql & " ORDER BY slrDataRegistro DESC"

        ' Cria novo objeto Recordset
        vRs = HSIS.BDConexao.Execute(sSql, , 0)

        Do While Not vRs.EOF
            ' A row whose first piece is null or empty is skipped even if later pieces hold text,
            ' because only the first piece decides whether a row has a description.
            If Not IsDBNull(vRs.Fields("slrGerDescricaoRisco").Value) _
            AndAlso vRs.Fields("slrGerDescricaoRisco").Value <> "" Then
                txDescrRisco.Text = vRs.Fields("slrGerDescricaoRisco").Value _
                                & vRs.Fields("slrGerDescricaoRisco1").Value _
                                & vRs.Fields("slrGerDescricaoRisco2").Value _
                                & vRs.Fields("slrGerDescricaoRisco3").Value _
                                & vRs.Fields("slrGerDescricaoRisco4").Value _
                                & vRs.Fields("slrGerDescricaoRisco5").Value

                ' Stopping at the first match keeps older rows from overwriting it.
                Exit Do
            End If
            vRs.MoveNext()
        Loop

' This point is reached both after a normal run and through Resume Finaliza. The recordset is
' closed only if Execute got as far as assigning it, and the mouse pointer is then set back to 0.
Finaliza:
        If Not vRs Is Nothing Then
            vRs.Close()
        End If
        vRs = Nothing
        Me.MousePointer = 0
        Exit Sub

TrataErro:
        ' CR_TrataErros receives the error and returns a code. A code of 5 resumes at the
        ' statement after the one that failed, and any other code jumps to the cleanup at
        ' Finaliza.
        i = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
        If i = 5 Then
            Resume Next
        Else
            Resume Finaliza
        End If

    End Sub

    ''' <summary>
    ''' Saves txDescrRisco into the six description columns of every row with the same group and
    ''' risk code, whatever its registration date. All those rows then hold the text that
    ''' BuscaDescRisco reads back.
    ''' </summary>
    Private Sub PropagaDescrRisco()

        Dim vRs As ADODB.Recordset
        Dim sSql As String = ""
        Dim i As Short

        On Error GoTo TrataErro

        sSql = "UPDATE SAU_LOT_CARGO_RISCO SET "
        ' The slices are 250 characters wide: 1–250, 251–500, 501–750, 751–1000 and 1001–1250, and
        ' the last column takes everything from 1251 onward with no limit. A 600-character text
        ' fills the first three columns with 250, 250 and 100 characters and sets the other three
        ' to empty strings, because Mid past the end returns an empty string.
        sSql = sSql & "slrGerDescricaoRisco ='" & oLib.CR_fCheckTexto(Strings.Left(txDescrRisco.Text, 250)) & "',"
        sSql = sSql & "slrGerDescricaoRisco1 ='" & oLib.CR_fCheckTexto(Mid(txDescrRisco.Text, 251, 250)) & "',"
        sSql = sSql & "slrGerDescricaoRisco2 ='" & oLib.CR_fCheckTexto(Mid(txDescrRisco.Text, 501, 250)) & "',"
        sSql = sSql & "slrGerDescricaoRisco3 ='" & oLib.CR_fCheckTexto(Mid(txDescrRisco.Text, 751, 250)) & "',"
        sSql = sSql & "slrGerDescricaoRisco4 ='" & oLib.CR_fCheckTexto(Mid(txDescrRisco.Text, 1001, 250)) & "',"
        sSql = sSql & "slrGerDescricaoRisco5 ='" & oLib.CR_fCheckTexto(Mid(txDescrRisco.Text, 1251)) & "'"
        sSql = sSql & " WHERE "
        ' Parses the group and risk code the same way BuscaDescRisco does, so the update touches
        ' exactly the rows that the lookup reads.
        sSql = sSql & " slrCodGrupoRisco = " & Val(Trim(Strings.Left(cbGrupoRisco.Text, InStr(cbGrupoRisco.Text & "-", "-") - 1)))
        sSql = sSql & " AND slrCodRisco = " & Val(Trim(txCodRisco.Text))

        ' When no row matches the group and risk code, the statement changes nothing.
        HSIS.BDConexao.Execute(sSql)

Finaliza:
        If Not vRs Is Nothing Then
            vRs.Close()
        End If
        vRs = Nothing
        Me.MousePointer = 0
        Exit Sub

TrataErro:
        i = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
        If i = 5 Then
            Resume Next
        Else
            Resume Finaliza
        End If

    End Sub

    Private Sub txDescrAmbiente_Change() Handles txDescrAmbiente.Change
        sSetEdicao()
        bDescrAmbiente = True
    End Sub

    ''' <summary>
    ''' Loads the environment description for the current company, branch, txCodLotacao and
    ''' txCodCargo, joining 24 pieces from the newest row whose first piece has text. Unlike
    ''' BuscaDescRisco, it does not clear the box first, so the existing text stays when no row
    ''' qualifies. SSTab2_GotFocus only calls it when the box is empty.
    ''' </summary>
    Private Sub BuscaDescAmbiente()

        Dim sSql As String = ""
        Dim vRs As ADODB.Recordset
        Dim i As Short

        On Error GoTo TrataErro

        'Primeiros Registros
        sSql = "SELECT * FROM SAU_LOT_CARGO_RISCO"
        sSql = sSql & " WHERE "
        sSql = sSql & " slrCodEmpresa ='" & HSIS.CodEmpresa & "'"
        ' The literal TODAS in cbFilial maps to branch 0. Any other text goes through Val, so 12 -
        ' Centro gives 12, and text with no leading number also gives 0, the same as TODAS.
        If cbFilial.Text <> "TODAS" Then
            sSql = sSql & " AND slrNroFilial = " & Val(Trim(cbFilial.Text))
        Else
            sSql = sSql & " AND slrNroFilial = 0"
        End If
        ' Single quotes in the codes are doubled, so a quote inside a code stays within the SQL
        ' string literal instead of ending it.
        sSql = sSql & " AND slrCodLotacao ='" & Replace(txCodLotacao.Text, "'", "''") & "'"
        sSql = sSql & " AND slrCodCargo = '" & Replace(txCodCargo.Text, "'", "''") & "'"
        sSql = sSql & " ORDER BY slrDataRegistro DESC"

        ' Cria novo objeto Recordset
        vRs = HSIS.BDConexao.Execute(sSql, , 0)

        ' As in BuscaDescRisco, only slrGerDescrAmbiente1 decides whether a row has a description.
        ' Pieces 2 to 24 are appended even when they are empty.
        Do While Not vRs.EOF
            If Not IsDBNull(vRs.Fields("slrGerDescrAmbiente1").Value) _
            AndAlso vRs.Fields("slrGerDescrAmbiente1").Value <> "" Then
                ' The 24 pieces are joined in order over six assignments of four pieces each. Each
                ' assignment re-reads the box text and appends to it, so the order of these
                ' statements is the order of the text.
                txDescrAmbiente.Text = "" & vRs.Fields("slrGerDescrAmbiente1").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente2").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente3").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente4").Value
                txDescrAmbiente.Text = txDescrAmbiente.Text & "" & vRs.Fields("slrGerDescrAmbiente5").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente6").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente7").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente8").Value
                txDescrAmbiente.Text = txDescrAmbiente.Text & "" & vRs.Fields("slrGerDescrAmbiente9").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente10").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente11").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente12").Value
                txDescrAmbiente.Text = txDescrAmbiente.Text & "" & vRs.Fields("slrGerDescrAmbiente13").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente14").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente15").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente16").Value
                txDescrAmbiente.Text = txDescrAmbiente.Text & "" & vRs.Fields("slrGerDescrAmbiente17").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente18").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente19").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente20").Value
                txDescrAmbiente.Text = txDescrAmbiente.Text & "" & vRs.Fields("slrGerDescrAmbiente21").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente22").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente23").Value & "" _
                        & vRs.Fields("slrGerDescrAmbiente24").Value

                ' The first qualifying row wins, which with the newest-first order means the most
                ' recent description.
                Exit Do
            End If
            vRs.MoveNext()
        Loop

Finaliza:
        If Not vRs Is Nothing Then
            vRs.Close()
        End If
        vRs = Nothing
        Me.MousePointer = 0
        Exit Sub

TrataErro:
        ' Handled like the other lookups, except that the routine name BuscaDescAmbiente is passed
        ' as the context text instead of the screen label.
        i = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "BuscaDescAmbiente")
        If i = 5 Then
            Resume Next
        Else
            Resume Finaliza
        End If

    End Sub

End Class
