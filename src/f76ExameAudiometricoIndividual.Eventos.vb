' Handles the events of a form that edits one person's audiometric exam: air and bone thresholds
' for each ear at ten frequencies, masking and answer marks, interface and meatoscopy choices, and
' reference or sequential exam codes. Form_Load gives the exam object and the pick list their
' database connection, fills the header from the P_exp values and calls sBuscaExame to show the
' stored exam. Unless lfLoading is set, every edit handler switches the toolbar to the pattern
' passed as "0001101", while load, save and cancel put back "0002201". cmdPlist_Click opens the
' pick list PL1 with an index, and PL1_Change uses that index to decide which box gets the chosen
' code and description. Saving copies every control into oExAudio, stores it, logs an audit entry
' and reloads the exam.
Option Strict Off
Option Explicit On
imports CR77Glo
imports System.Windows.Forms
imports VBLibrary
imports VBLibrary.VB6
imports Microsoft.VisualBasic.Compatibility

Partial Friend Class f76ExameAudiometricoIndividual
    Inherits VB6Form


#Region "Declarações"
#End Region

    Private Sub chkCabineAcustica_Click() Handles chkCabineAcustica.Click
        ' The lfLoading guard keeps values filled in by code from counting as user edits, so only
        ' real clicks switch the toolbar to the edited pattern.
        If lfLoading Then Exit Sub

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    ''' <summary>
    ''' Switches the screen between reference mode (pTipo = 1) and sequential mode (any other
    ''' value); the reference and sequential frames are always enabled opposite to each other, and
    ''' picklist buttons 3 and 4, which PL1_Change routes to the sequential interface boxes, follow
    ''' the sequential frame.
    ''' </summary>
    Private Sub sSetExameReferencia(ByVal pTipo As Short)

        If pTipo = 1 Then
            lblExameSeq.Enabled = False
            cmdPList(3).Enabled = False
            cmdPList(4).Enabled = False
            frRef.Enabled = True
            frSeq.Enabled = False
            lblExameRefer.Caption = "Sim"
        Else
            lblExameSeq.Enabled = True
            cmdPList(3).Enabled = True
            cmdPList(4).Enabled = True
            frRef.Enabled = False
            frSeq.Enabled = True
            lblExameRefer.Caption = "Não"
        End If

    End Sub

    ''' <summary>
    ''' The Index of the clicked box is not used, so a click on any of the ten frequency marks in
    ''' the array has the same effect.
    ''' </summary>
    Private Sub ChkLAODA_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub ChkLAODM_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub ChkLAOEA_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub ChkLAOEM_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub ChkLOODA_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub ChkLOODM_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub ChkLOOEA_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub ChkLOOEM_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub chkODOcup_Click() Handles chkODOcup.Click

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub
    Private Sub chkOEOcup_Click() Handles chkOEOcup.Click

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub
    Private Sub chkPPPOcupRefOD_Click() Handles chkPPPOcupRefOD.Click
        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub chkPPPOcupRefOE_Click() Handles chkPPPOcupRefOE.Click

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub chkPPPOcupSeqOD_Click() Handles chkPPPOcupSeqOD.Click

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub chkPPPOcupSeqOE_Click() Handles chkPPPOcupSeqOE.Click

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub


    ''' <summary>
    ''' Opens the chart screen modeless (style 0) with no owner, so this form stays usable behind
    ''' it.
    ''' </summary>
    Private Sub cmdGrafico_Click() Handles cmdGrafico.Click
        '==========================================================
        f76ExameAudiometricoGrafico.Show(0, Nothing)
        '==========================================================

    End Sub

    Private Sub cmdHistorico_Click() Handles cmdHistorico.Click
        '==========================================================
        f76ExameAudiometricoHistorico.Show(0, Nothing)
        '==========================================================
    End Sub
    ''' <summary>
    ''' Prepares PL1 for one of eight lookups and opens it; Index is stored in PL1.Indice so that
    ''' PL1_Change receives the same number and knows which box to fill.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)

        PL1.Indice = Index

        Select Case Index

            Case 0  'Audiometro
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crListaPrincipal
                PL1.Titulo = "Equipamentos"
                PL1.Campo1 = "eqiCodEquipamento"
                PL1.Campo2 = "eqiDenominacao"
                PL1.Campo3 = "eqiTipoEquipamento"
                PL1.TituloCol3 = "Tipo Equipamento"

                ' Only non-disposable equipment of type AUDIOM for company P_EmpEquip is listed;
                ' the code goes to txCodAudiometro and the name to lblAudiometro.
                PL1.Sql = "EQUIPAMENTO WHERE eqiCodEmpresa='" & P_EmpEquip & "' and eqiEquipDescartavel = 0 and eqiTipoEquipamento = 'AUDIOM'"
                PL1.SqlOrdCod = "ORDER BY eqiCodEquipamento ASC"
                PL1.SqlOrdAlfa = "ORDER BY eqiDenominacao ASC"

            ' The four interface lookups share one extended list and differ only in the index,
            ' which PL1_Change maps to current or sequential, right or left ear.
            Case 1, 2, 3, 4
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crListaEstendida
                PL1.Sql = "INTEXAUD"

            Case 5  'Médico
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crListaPrincipal
                PL1.Titulo = "Médicos"
                PL1.Campo1 = "smdCodMedico"
                PL1.Campo2 = "smdNomeMedico"

                PL1.Sql = "SAU_MEDICO WHERE smdCodEmpresa='" & P_EmpExMed & "'"
                PL1.SqlOrdCod = "ORDER BY smdCodMedico ASC"
                PL1.SqlOrdAlfa = "ORDER BY smdNomeMedico ASC"

            ' Both meatoscopy lookups use the same extended list; PL1_Change puts the result in
            ' txMeatoscopia for 6 and in txMeatoscopia1 for 7.
            Case 6
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crListaEstendida
                PL1.Sql = "MEATOTOS"

            Case 7
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crListaEstendida
                PL1.Sql = "MEATOTOS"
        End Select

        ' An Index outside 0 to 7 matches no case, so the list opens with whatever type and query
        ' the previous call left in PL1.
        PL1.Ativa()

    End Sub

    ''' <summary>
    ''' Dispatches toolbar buttons by key. An unknown key falls through to vbSai, and any runtime
    ''' error in a branch, including a failed conversion while filling oExAudio, goes to vbErro,
    ''' which shows the error and resets the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
        Dim i As Short

        On Error GoTo vbErro

        Select Case Button.Key
            Case "SAI"
                ' Exit Sub here skips vbSai, which does no harm because the pointer has not been
                ' changed yet.
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "SALVA"
                ' The hour is optional: an empty mask gives a blank ClipText and passes, while an
                ' impossible hour such as 25:70 fails IsDate6 and stops the save before anything
                ' is written.
                If Trim(txeHoraExame.ClipText) <> "" And Not VB6Methods.IsDate6(txeHoraExame.FormattedText) Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    txeHoraExame.SetFocus()
                    Exit Sub
                End If

                ' From here on, every way out must pass through vbSai so that the hourglass is
                ' reset.
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oExAudio
                    ' The same key sBuscaExame read: person, exam and exam date.
                    .CodEmpresa = HSIS.CodEmpresa
                    .CodPessoa = O_SAU.P_expCodPessoa
                    .CodExameMedico = O_SAU.P_expCodExame
                    .DataExame = O_SAU.P_expData
                    ' The hour is kept without its colon, as the chart shows it back.
                    .HoraExame = txeHoraExame.ClipText
                    .CodAudiometro = txCodAudiometro.Text
                    .Meatoscopia = txMeatoscopia.Text
                    .Meatoscopia1 = txMeatoscopia1.Text
                    .CabineAcustica = chkCabineAcustica.Value
                    ' A rest time that is not numeric is saved as 0; for example "15" gives 15,
                    ' but "15min" or a blank box gives 0.
                    .TempoRepouso = If(IsNumeric(txTempoRepouso.Text), CDbl(txTempoRepouso.Text), 0)
                    ' Thresholds in the box order sBuscaExame fills; a blank box is stored as NULL (9999).
                    .ODLimAereo025 = fLimiar(txLAOD(0).Text) : .ODLimAereo05 = fLimiar(txLAOD(1).Text) : .ODLimAereo10 = fLimiar(txLAOD(2).Text) : .ODLimAereo20 = fLimiar(txLAOD(3).Text) : .ODLimAereo30 = fLimiar(txLAOD(4).Text)
                    .ODLimAereo40 = fLimiar(txLAOD(5).Text) : .ODLimAereo60 = fLimiar(txLAOD(6).Text) : .ODLimAereo80 = fLimiar(txLAOD(7).Text) : .ODLimAereo120 = fLimiar(txLAOD(8).Text) : .ODLimAereo160 = fLimiar(txLAOD(9).Text)
                    ' Index 0 to 9 of each box array follows the frequency order in the property
                    ' names, from 025 up to 160, so reordering the boxes on the form would shift
                    ' every stored threshold.
                    .OELimAereo025 = fLimiar(txLAOE(0).Text) : .OELimAereo05 = fLimiar(txLAOE(1).Text) : .OELimAereo10 = fLimiar(txLAOE(2).Text) : .OELimAereo20 = fLimiar(txLAOE(3).Text) : .OELimAereo30 = fLimiar(txLAOE(4).Text)
                    .OELimAereo40 = fLimiar(txLAOE(5).Text) : .OELimAereo60 = fLimiar(txLAOE(6).Text) : .OELimAereo80 = fLimiar(txLAOE(7).Text) : .OELimAereo120 = fLimiar(txLAOE(8).Text) : .OELimAereo160 = fLimiar(txLAOE(9).Text)
                    .ODLimOsseo025 = fLimiar(txLOOD(0).Text) : .ODLimOsseo05 = fLimiar(txLOOD(1).Text) : .ODLimOsseo10 = fLimiar(txLOOD(2).Text) : .ODLimOsseo20 = fLimiar(txLOOD(3).Text) : .ODLimOsseo30 = fLimiar(txLOOD(4).Text)
                    .ODLimOsseo40 = fLimiar(txLOOD(5).Text) : .ODLimOsseo60 = fLimiar(txLOOD(6).Text) : .ODLimOsseo80 = fLimiar(txLOOD(7).Text) : .ODLimOsseo120 = fLimiar(txLOOD(8).Text) : .ODLimOsseo160 = fLimiar(txLOOD(9).Text)
                    .OELimOsseo025 = fLimiar(txLOOE(0).Text) : .OELimOsseo05 = fLimiar(txLOOE(1).Text) : .OELimOsseo10 = fLimiar(txLOOE(2).Text) : .OELimOsseo20 = fLimiar(txLOOE(3).Text) : .OELimOsseo30 = fLimiar(txLOOE(4).Text)
                    .OELimOsseo40 = fLimiar(txLOOE(5).Text) : .OELimOsseo60 = fLimiar(txLOOE(6).Text) : .OELimOsseo80 = fLimiar(txLOOE(7).Text) : .OELimOsseo120 = fLimiar(txLOOE(8).Text) : .OELimOsseo160 = fLimiar(txLOOE(9).Text)
                    ' Masking marks (M) and answers (A) per frequency.
                    .ODLimAereoM025 = chkLAODM(0).Value : .ODLimAereoM05 = chkLAODM(1).Value : .ODLimAereoM10 = chkLAODM(2).Value : .ODLimAereoM20 = chkLAODM(3).Value : .ODLimAereoM30 = chkLAODM(4).Value
                    .ODLimAereoM40 = chkLAODM(5).Value : .ODLimAereoM60 = chkLAODM(6).Value : .ODLimAereoM80 = chkLAODM(7).Value : .ODLimAereoM120 = chkLAODM(8).Value : .ODLimAereoM160 = chkLAODM(9).Value
                    .ODLimAereoA025 = ChkLAODA(0).Value : .ODLimAereoA05 = ChkLAODA(1).Value : .ODLimAereoA10 = ChkLAODA(2).Value : .ODLimAereoA20 = ChkLAODA(3).Value : .ODLimAereoA30 = ChkLAODA(4).Value
                    .ODLimAereoA40 = ChkLAODA(5).Value : .ODLimAereoA60 = ChkLAODA(6).Value : .ODLimAereoA80 = ChkLAODA(7).Value : .ODLimAereoA120 = ChkLAODA(8).Value : .ODLimAereoA160 = ChkLAODA(9).Value
                    .OELimAereoM025 = ChkLAOEM(0).Value : .OELimAereoM05 = ChkLAOEM(1).Value : .OELimAereoM10 = ChkLAOEM(2).Value : .OELimAereoM20 = ChkLAOEM(3).Value : .OELimAereoM30 = ChkLAOEM(4).Value
                    .OELimAereoM40 = ChkLAOEM(5).Value : .OELimAereoM60 = ChkLAOEM(6).Value : .OELimAereoM80 = ChkLAOEM(7).Value : .OELimAereoM120 = ChkLAOEM(8).Value : .OELimAereoM160 = ChkLAOEM(9).Value
                    .OELimAereoA025 = ChkLAOEA(0).Value : .OELimAereoA05 = ChkLAOEA(1).Value : .OELimAereoA10 = ChkLAOEA(2).Value : .OELimAereoA20 = ChkLAOEA(3).Value : .OELimAereoA30 = ChkLAOEA(4).Value
                    .OELimAereoA40 = ChkLAOEA(5).Value : .OELimAereoA60 = ChkLAOEA(6).Value : .OELimAereoA80 = ChkLAOEA(7).Value : .OELimAereoA120 = ChkLAOEA(8).Value : .OELimAereoA160 = ChkLAOEA(9).Value
                    .ODLimOsseoM025 = ChkLOODM(0).Value : .ODLimOsseoM05 = ChkLOODM(1).Value : .ODLimOsseoM10 = ChkLOODM(2).Value : .ODLimOsseoM20 = ChkLOODM(3).Value : .ODLimOsseoM30 = ChkLOODM(4).Value
                    .ODLimOsseoM40 = ChkLOODM(5).Value : .ODLimOsseoM60 = ChkLOODM(6).Value : .ODLimOsseoM80 = ChkLOODM(7).Value : .ODLimOsseoM120 = ChkLOODM(8).Value : .ODLimOsseoM160 = ChkLOODM(9).Value
                    .ODLimOsseoA025 = ChkLOODA(0).Value : .ODLimOsseoA05 = ChkLOODA(1).Value : .ODLimOsseoA10 = ChkLOODA(2).Value : .ODLimOsseoA20 = ChkLOODA(3).Value : .ODLimOsseoA30 = ChkLOODA(4).Value
                    .ODLimOsseoA40 = ChkLOODA(5).Value : .ODLimOsseoA60 = ChkLOODA(6).Value : .ODLimOsseoA80 = ChkLOODA(7).Value : .ODLimOsseoA120 = ChkLOODA(8).Value : .ODLimOsseoA160 = ChkLOODA(9).Value
                    .OELimOsseoM025 = ChkLOOEM(0).Value : .OELimOsseoM05 = ChkLOOEM(1).Value : .OELimOsseoM10 = ChkLOOEM(2).Value : .OELimOsseoM20 = ChkLOOEM(3).Value : .OELimOsseoM30 = ChkLOOEM(4).Value
                    .OELimOsseoM40 = ChkLOOEM(5).Value : .OELimOsseoM60 = ChkLOOEM(6).Value : .OELimOsseoM80 = ChkLOOEM(7).Value : .OELimOsseoM120 = ChkLOOEM(8).Value : .OELimOsseoM160 = ChkLOOEM(9).Value
                    .OELimOsseoA025 = ChkLOOEA(0).Value : .OELimOsseoA05 = ChkLOOEA(1).Value : .OELimOsseoA10 = ChkLOOEA(2).Value : .OELimOsseoA20 = ChkLOOEA(3).Value : .OELimOsseoA30 = ChkLOOEA(4).Value
                    .OELimOsseoA40 = ChkLOOEA(5).Value : .OELimOsseoA60 = ChkLOOEA(6).Value : .OELimOsseoA80 = ChkLOOEA(7).Value : .OELimOsseoA120 = ChkLOOEA(8).Value : .OELimOsseoA160 = ChkLOOEA(9).Value
                    ' The interface codes are stored as the raw text of the boxes, which
                    ' PL1_Change fills from Retorno1; a code typed by hand is saved as typed.
                    .ODIntExameAtual = txIntODAtual.Text
                    .OEIntExameAtual = txIntOEAtual.Text
                    .ODIntExameSequencial = txIntODSeq.Text
                    .OEIntExameSequencial = txIntOESeq.Text
                    .ODExameOcupacional = chkODOcup.Value
                    .OEExameOcupacional = chkOEOcup.Value
                    ' The notes are stored in four parts of 250 characters.
                    .DadosAdicionais = Mid(txOutrasInfom.Text, 1, 250)
                    ' Mid past the end of the text gives an empty string, so a 600-character note
                    ' fills the first two parts, puts 100 characters in the third and leaves the
                    ' fourth empty; anything after character 1000 is not stored.
                    .DadosAdicionais1 = Mid(txOutrasInfom.Text, 251, 250)
                    .DadosAdicionais2 = Mid(txOutrasInfom.Text, 501, 250)
                    .DadosAdicionais3 = Mid(txOutrasInfom.Text, 751, 250)
                    ' Val reads the leading number, so a blank box gives 0 and "12abc" gives 12.
                    .CodMedico = Val(txCodMedico.Text)
                    ' Reference exam: option 0 is code 1 and option 1 code 2, none selected is 0.
                    .ExmAudRefODNA = If(opRefODNA(0).Value, 1, If(opRefODNA(1).Value, 2, 0))
                    .ExmAudRefOENA = If(opRefOENA(0).Value, 1, If(opRefOENA(1).Value, 2, 0))
                    .ExmAudRefODOcup = If(chkPPPOcupRefOD.Value = VBRUN.CheckBoxConstants.vbChecked, 1, 0)
                    .ExmAudRefOEOcup = If(chkPPPOcupRefOE.Value = VBRUN.CheckBoxConstants.vbChecked, 1, 0)
                    ' Sequential exam: option i is code i + 1; the PPP marks are 1 (checked) or 2.
                    .ExmAudSeqODNAEA = 0
                    .ExmAudSeqOENAEA = 0
                    ' Each option that is on overwrites the code, so if more than one were set the
                    ' highest index would win; with none set, the code stays 0 from the lines
                    ' above.
                    For i = 0 To 3
                        If opSeqODNAEA(i).Value Then .ExmAudSeqODNAEA = i + 1
                        If opSeqOENAEA(i).Value Then .ExmAudSeqOENAEA = i + 1
                    Next i
                    ' Unlike the reference marks above, which store 0 when unchecked, these store
                    ' 2 for any state other than checked, grayed included.
                    .ExmAudSeqODOcup = If(chkPPPOcupSeqOD.Value = VBRUN.CheckBoxConstants.vbChecked, 1, 2)
                    .ExmAudSeqOEOcup = If(chkPPPOcupSeqOE.Value = VBRUN.CheckBoxConstants.vbChecked, 1, 2)

                    ' BuscaChave runs after all the key fields are set and before Salva.
                    .BuscaChave()
                    ' liModoEdicao is 1 when sBuscaExame found no record: insert; otherwise update.
                    .Salva(If(liModoEdicao = 1, 1, 2))
                    ' A non-zero Retorno skips the audit entry and the reload, so the typed values
                    ' stay on screen and the toolbar stays in the edited pattern.
                    If .Retorno <> 0 Then GoTo vbSai
                End With

                ' liModoEdicao is read before sBuscaExame runs, so the entry records the mode of
                ' this save; a first save for person 15 and exam 3 logs "Exame
                ' Audiométrico/Inclui/Pessoa: 15 Exame: 3 Data: " followed by the exam date.
                oAudit.CR_Registra("Exame Audiométrico/" & If(liModoEdicao = 1, "Inclui", "Edita") & _
                                   "/Pessoa: " & O_SAU.P_expCodPessoa & " Exame: " & O_SAU.P_expCodExame & " Data: " & O_SAU.P_expData)
                CRTBAR1.CR_SetBarra("0002201")
                sBuscaExame()

            Case "CANCELA"
                ' Back to the stored exam.
                CRTBAR1.CR_SetBarra("0002201")
                ' Any typed changes are dropped by reading the exam again; the branch then falls
                ' through to vbSai, which resets the pointer.
                sBuscaExame()

            Case "IMPRIME"
                ' The audiogram is printed from the chart screen, which reads the saved exam.
                If liModoEdicao = 1 Then
                    ' With liModoEdicao = 1, printing is refused until the exam has been saved.
                    oErr.CR_Msg(45, 16, "Impressão")
                    Exit Sub
                End If
                f76ExameAudiometricoGrafico.Show(0, Nothing)

        End Select

vbSai:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

vbErro:
        ' The error number and text go to the shared handler, and Resume vbSai restores the
        ' default pointer.
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume vbSai
    End Sub

    ' A threshold box: blank is stored as NULL through 9999.
    Private Function fLimiar(ByVal pTexto As String) As Short
        ' Val takes the leading number, so "35" gives 35 and "abc" gives 0 rather than 9999, while
        ' a value above 32767 makes CShort fail and sends the save to its error handler.
        Return If(Trim(pTexto) = "", CShort(9999), CShort(Val(pTexto)))
    End Function

    ''' <summary>
    ''' oExAudio and PL1 get their connection here, and CRTBAR1_Clicado and cmdPlist_Click use them,
    ''' so both must be set before any toolbar click or lookup.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Top = 200.0#
        Left = 1500.0#

        oEquip.BD = HSIS.BDConexao
        oEquip.TipoBanco = HSIS.BDClasse

        stBar.Panels(1).Text = CStr(P_expMatricula)
        stBar.Panels(2).Text = CStr(P_expNomePessoa)
        stBar.Panels(3).Text = CStr(P_expLotacao)

        lblExame.Caption = P_expCodExame & " - " & P_expDenominacao
        lblDataExame.Caption = CStr(P_expData)
        lblPeriodicidade.Caption = P_expTpExmOcup
        ' The description labels start empty; PL1_Change fills them when a lookup returns.
        lblAudiometro.Caption = ""
        lblNomeMedico.Caption = ""

        ' The form starts in the saved toolbar pattern, and the edit handlers switch it once the
        ' user changes something.
        CRTBAR1.CR_SetBarra("0002201")
        lblIntODAtual.Caption = ""
        lblIntODSeq.Caption = ""
        lblIntOEAtual.Caption = ""
        lblIntOESeq.Caption = ""

        ' A new object is created each time the form loads; CRTBAR1_Clicado fills it and saves it.
        oExAudio = New o76ExameAudiometrico
        With oExAudio
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
        End With

        ' If MEATOTOS lacks the column, the form stays open with only the header filled: the exam
        ' type and exam data are not read, and Report1 is not created.
        If Not oModObj.CR_f77ExisteColunaTabela("MEATOTOS", "cadCodDetAssunto") Then
            VB6Methods.MsgBox6("Por favor, execute o serviço de atualização 752", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If


        ' The exam type information is read before the exam itself.
        Call sBuscaTipoExame() '  Buscar informacoes do tipo de exame

        'Mostrar os dados existentes do exame avaliado
        Call sBuscaExame()

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Exame Audiométrico Individual")
    End Sub

    ''' <summary>
    ''' Option clicks in the reference and sequential groups only mark the form as edited; their
    ''' values are read when the exam is saved.
    ''' </summary>
    Private Sub opRefODNA_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub opRefOENA_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub opSeqODNAEA_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub opSeqOENAEA_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    ''' <summary>
    ''' Status False means the lookup closed without a choice, so the pointer is reset and no box
    ''' changes.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = False Then Me.MousePointer = 0 : GoTo PL1_ChangeExit

        Select Case Indice

            Case 0  'Audiometro
                ' Setting the box raises txCodAudiometro_Change, which marks the form as edited
                ' unless lfLoading is set.
                txCodAudiometro.Text = PL1.Retorno1
                lblAudiometro.Caption = PL1.Retorno2

            Case 1  'Tipo Interface OD Atual
                txIntODAtual.Text = PL1.Retorno1
                lblIntODAtual.Caption = PL1.Retorno2

            Case 2  'Tipo Interface OE Atual
                txIntOEAtual.Text = PL1.Retorno1
                lblIntOEAtual.Caption = PL1.Retorno2

            Case 3 'Tipo Interface OD Sequencial
                txIntODSeq.Text = PL1.Retorno1
                lblIntODSeq.Caption = PL1.Retorno2

            Case 4  'Tipo Interface OE Sequencial
                txIntOESeq.Text = PL1.Retorno1
                lblIntOESeq.Caption = PL1.Retorno2

            Case 5  'Médico
                txCodMedico.Text = PL1.Retorno1
                lblNomeMedico.Caption = PL1.Retorno2

            ' The meatoscopy boxes receive Retorno2, the description, not the code in Retorno1
            ' that the other cases use.
            Case 6  'Meatoscopia 
                txMeatoscopia.Text = PL1.Retorno2


            Case 7  'Meatoscopia 
                txMeatoscopia1.Text = PL1.Retorno2

        End Select

        Me.MousePointer = 0

PL1_ChangeExit:

    End Sub

    ''' <summary>
    ''' Pick list errors are shown through the shared handler and the pointer is put back to
    ''' default.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        '==========================================================================
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        '==========================================================================

    End Sub

    ''' <summary>
    ''' This also runs when PL1_Change fills the box, so a lookup result counts as an edit.
    ''' </summary>
    Private Sub txCodAudiometro_Change() Handles txCodAudiometro.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txeHoraExame_Change() Handles txeHoraExame.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txIntODAtual_Change() Handles txIntODAtual.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txIntODSeq_Change() Handles txIntODSeq.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txIntOEAtual_Change() Handles txIntOEAtual.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txIntOESeq_Change() Handles txIntOESeq.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    ''' <summary>
    ''' The array index is ignored, so a change in any box of txLAOD, whose values are saved as the
    ''' ODLimAereo thresholds, marks the form as edited.
    ''' </summary>
    Private Sub txLAOD_Change(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txLAOE_Change(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txLOOD_Change(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txLOOE_Change(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txMeatoscopia_Change() Handles txMeatoscopia.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    ''' <summary>
    ''' This also runs when PL1_Change writes the description from lookup 7 into the box.
    ''' </summary>
    Private Sub txMeatoscopia1_Change() Handles txMeatoscopia1.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    ''' <summary>
    ''' Every keystroke in the notes switches the toolbar; the text is split into four parts only
    ''' when it is saved.
    ''' </summary>
    Private Sub txOutrasInfom_Change() Handles txOutrasInfom.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

End Class
