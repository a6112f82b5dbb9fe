' Runs the event handling and database lookups for the brigade registration form's tabbed
' sections. When PL1 raises Change, its Retorno values are copied into the matching code,
' description or date fields, or those fields are cleared. Selecting an inner tab clears that
' section's inputs, builds its grid and refills it. The field Change handlers record the active
' section in vAbaAtiva and set a per-section dirty flag, and they refresh the toolbar unless
' lfLoading is set. The SQL here filters by company, iNroFilial and txCodBrigada and doubles
' single quotes in text values; it reads member lists, the next sequence numbers and attachment
' lists.
Option Explicit On
Imports VBLibrary
Imports VBLibrary.VB6Methods
Partial Friend Class f77BRGDI_Cadastro
    Inherits VB6Form
    ''' <summary>
    ''' Status decides between filling and clearing, and Indice picks the field group. Retorno1 goes
    ''' into a code box or a Tag, Retorno2 into a description or date, and Retorno3, used only in
    ''' cases 6 and 7, into a description.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status Then
            Select Case Indice
                Case 0
                    txCodLotac.Text = PL1.Retorno1
                    lblLotacao.Caption = PL1.Retorno2
                Case 1
                    txCodTime.Text = PL1.Retorno1
                    lblTime.Caption = PL1.Retorno2

                Case 2
                    txtCodFuncao.Text = PL1.Retorno1
                    lblDescFuncao.Caption = PL1.Retorno2
                    ' Only cases 2 to 5 move focus to the next input after filling; cases 0, 1, 6
                    ' and 7 leave focus where it was.
                    mskEngaj.SetFocus()
                Case 3
                    txtCodMotivo.Text = PL1.Retorno1
                    lblDescMotivo.Caption = PL1.Retorno2
                    mskSaida.SetFocus()

                Case 4
                    ' In cases 4 and 5 the Retorno1 value is kept in the Tag, out of sight, while
                    ' the box shows Retorno2; the clearing branch below empties both so they never
                    ' disagree.
                    txtAtividade.Tag = PL1.Retorno1
                    txtAtividade.Text = PL1.Retorno2
                    txtLocAtividade.SetFocus()

                Case 5
                    txtDescSimulado.Tag = PL1.Retorno1
                    txtDescSimulado.Text = PL1.Retorno2
                    mskDtSimulado.SetFocus()

                Case 6
                    lblReuOrd.Tag = PL1.Retorno1
                    mskDtReuOrd.Text = PL1.Retorno2
                    lblReuOrd.Caption = PL1.Retorno3


                Case 7
                    ' All three optRelatorios branches make the same three assignments. If none of
                    ' options 0 to 3 is selected, the report fields keep their old values but the
                    ' toolbar is still set.
                    Call CRTBAR1.CR_SetBarra("2022201")
                    If optRelatorios(0).Value Then 'Presença Brigadista Ordinária
                        mskDataRel.Text = PL1.Retorno2
                        txtDescRel.Text = PL1.Retorno3
                        txtDescRel.Tag = PL1.Retorno1
                    ElseIf optRelatorios(1).Value Or optRelatorios(2).Value Then 'Ata Reunião Ordinária e Extraordinária
                        mskDataRel.Text = PL1.Retorno2
                        txtDescRel.Text = PL1.Retorno3
                        txtDescRel.Tag = PL1.Retorno1
                    ElseIf optRelatorios(3).Value Then
                        mskDataRel.Text = PL1.Retorno2
                        txtDescRel.Text = PL1.Retorno3
                        txtDescRel.Tag = PL1.Retorno1
                    End If
            End Select
        Else
            ' This is the failure path: the same field groups are blanked, including the hidden
            ' Tags, so no stale code stays next to an empty description. Focus is not moved in
            ' this path.
            Select Case Indice
                Case 0
                    txCodLotac.Text = ""
                    lblLotacao.Caption = ""
                Case 1
                    txCodTime.Text = ""
                    lblTime.Caption = ""

                Case 2
                    txtCodFuncao.Text = ""
                    lblDescFuncao.Caption = ""
                Case 3
                    txtCodMotivo.Text = ""
                    lblDescMotivo.Caption = ""

                Case 4
                    txtAtividade.Text = ""
                    txtAtividade.Tag = ""

                Case 5
                    txtDescSimulado.Text = ""
                    txtDescSimulado.Tag = ""

                Case 6
                    mskDtReuOrd.Text = ""
                    lblReuOrd.Caption = ""
                    lblReuOrd.Tag = ""

                Case 7
                    mskDataRel.Text = ""
                    txtDescRel.Text = ""
                    txtDescRel.Tag = ""

            End Select
        End If

        ' The pointer is reset whether the values were filled or cleared.
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Any click on the outer tab strip empties the report inputs, whichever tab is chosen.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef reviousTab As Short) Handles SSTab1.Click
        Call sLimpaTelaRelatorios()
    End Sub
    ''' <summary>
    ''' Each inner tab follows the same order: clear inputs, build the grid with the pMonta routine,
    ''' then fill it with the sMostra routine. Any error jumps to L1 and resumes at L0 with no
    ''' message, so the remaining steps for that tab are skipped.
    ''' </summary>
    Private Sub SSTab2_Click(ByRef PreviousTab As Short) Handles SSTab2.Click
        On Error GoTo L1
        If SSTab2.Tab = 0 Then 'Membros
            Call sLimpaTelaMembros()
            Call pMontagrdMembro()
            Call sMostraGridgrdMembro()
            Call CRMATR1.SetFocus()
        ElseIf SSTab2.Tab = 1 Then 'Atividade
            Call sLimpaTelaAtividades()
            ' The Atividade tab first reloads cboRespAtividade with the brigade's active members,
            ' then builds its grid.
            Call pCarregacboMembros(CR77LibLogin.HSIS.CodEmpresa, iNroFilial, CStr(txCodBrigada.Text))
            Call pMontagrdAtividades()
            Call sMostraGridgrdAtividades()
        ElseIf SSTab2.Tab = 2 Then 'Calendario
            Call sLimpaTelaCalendario()
            Call pMontagrdCalendario()
            Call sMostraGridgrdCalendario()
        ElseIf SSTab2.Tab = 3 Then 'Reuniao
            Call sLimpaTelaReunioes()
            Call pMontagrdReuniao()
            Call sMostraGridgrdReuniao()
        ElseIf SSTab2.Tab = 4 Then 'Presenca
            ' Option 2 is forced on before the grid is filled. sMostraGridgrdReuPresenca maps only
            ' options 0 and 1 to "O" and "E", so this first load passes an empty meeting type to
            ' MontaSet.
            OptTpReuPresenca(2).Value = True
            Call sLimpaTelaPresenca()
            Call pMontagrdPresencaReu()
            Call sMostraGridgrdReuPresenca()
            Call pMontagrdPresencaMembro()
        ElseIf SSTab2.Tab = 5 Then 'Simulado
            Call sLimpaTelaSimulado()
            Call pMontagrdSimulado()
            Call sMostraGridgrdSimulado()
            ' The participant list is loaded after the simulado grid, using the brigade code
            ' currently in txCodBrigada.
            Call pCarregaLstPartSimulado()
        ElseIf SSTab2.Tab = 6 Then 'Cad Auxiliares
            Call sLimpaTelaCadAux()
            Call pMontagrdCadAux()
            Call sMostraGridgrdCadAux()

        End If
L0:
        Exit Sub
L1:
        Resume L0

    End Sub
    ''' <summary>
    ''' Fills grdPresencaReu from the oReuniao record cursor. MontaSet opens the set for the chosen
    ''' type, Retorno = 0 means a current record is available, and LeProximo advances the cursor
    ''' until Retorno changes.
    ''' </summary>
    Private Sub sMostraGridgrdReuPresenca()
        On Error GoTo L1
        Dim vTipoReu As String = ""

        Dim vRow As Short
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' Shrinking to 1 row drops old data and keeps only header row 0. Growing back to 30 leaves
        ' rows 1 to 29 blank for filling.
        grdPresencaReu.Rows = 1
        grdPresencaReu.Rows = 30


        With oReuniao
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = iNroFilial
            .CodBrigada = txCodBrigada.Text

            ' Option 0 gives "O", option 1 gives "E", and any other selection leaves vTipoReu
            ' empty.
            If OptTpReuPresenca(0).Value = True Then
                vTipoReu = "O"
            ElseIf OptTpReuPresenca(1).Value = True Then
                vTipoReu = "E"
            End If

            .TotalSet = True
            .MontaSet(vTipoReu)
            If .Retorno = 0 Then
                vRow = 1

                ' Redraw stays off while rows are written. L0 switches it back on for both the
                ' normal and the error exit.
                grdPresencaReu.Redraw = False
                While .Retorno = 0
                    grdPresencaReu.Row = vRow
                    grdPresencaReu.Col = 0
                    grdPresencaReu.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    ' TipoReuniao 0 shows as Ordinária; any other value shows as Extraordinária.
                    grdPresencaReu.Text = If(.TipoReuniao = 0, "Ordinária", "Extraordinária")

                    grdPresencaReu.Col = 1
                    grdPresencaReu.ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grdPresencaReu.Text = Format6(.DataReuniao, "DD/MM/YYYY")

                    grdPresencaReu.Col = 2
                    grdPresencaReu.ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    If .TipoReuniao = 0 Then
                        ' Only ordinary meetings get a description looked up by meeting number;
                        ' extraordinary ones get a fixed caption.
                        grdPresencaReu.Text = CR_fGetDescReuniao(.NroReuniao)
                    Else
                        grdPresencaReu.Text = "Reunião Extraordinária"
                    End If

                    grdPresencaReu.Col = 3
                    grdPresencaReu.ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                    grdPresencaReu.Text = .NroReuniao

                    vRow = vRow + 1

                    ' The grid grows only when vRow passes the last index. For example, with Rows
                    ' = 30 (indices 0 to 29), writing the 29th record makes vRow 30, and 30 > 29
                    ' raises Rows to 31, so one blank row always follows the data.
                    If vRow > grdPresencaReu.Rows - 1 Then
                        grdPresencaReu.Rows = vRow + 1
                    End If

                    Call .LeProximo()

                    ' DoEvents6 runs once per record so the form keeps processing messages during
                    ' long reads.
                    DoEvents6()
                End While
            End If
        End With
L0:
        grdPresencaReu.Redraw = True
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0

    End Sub
    ''' <summary>
    ''' Fills cboRespAtividade with members whose dtsaida is null, ordered by name. Each item is the
    ''' name padded with spaces, followed by CodPessoa, so the code sits at a fixed position in the
    ''' text.
    ''' </summary>
    Private Sub pCarregacboMembros(ByRef pEmp As String, ByRef pFilial As Short, ByRef pCodBrigada As String)
        Dim vSql As String = ""
        Dim vRs As ADODB.Recordset
        Dim vDescBrigada As String = ""
        On Error GoTo L1
        Me.cboRespAtividade.Clear()

        vSql = ""
        vSql = vSql & " SELECT * FROM SAU_BRGDI_MEMBRO SBM "
        vSql = vSql & " INNER JOIN MATRICULA_EXTERNA ME ON SBM.CODPESSOA = ME.MTECODPESSOA"
        vSql = vSql & " WHERE SBM.codEmpresa = '" & Replace(pEmp, "'", "''") & "'"
        vSql = vSql & " AND SBM.nrofilial = " & pFilial
        vSql = vSql & " AND SBM.codBrigada = '" & Replace(pCodBrigada, "'", "''") & "'"
        vSql = vSql & " AND SBM.dtsaida is null "
        vSql = vSql & " ORDER BY ME.mteNomeExtenso ASC"
        vRs = CR77LibLogin.HSIS.BDConexao.Execute(vSql)
        Do While Not vRs.EOF

            vDescBrigada = ""
            vDescBrigada = vDescBrigada & vRs.Fields("mteNomeExtenso").Value
            ' Padding to 100 characters puts CodPessoa at character 101. For example, a
            ' 30-character name gets 70 spaces. pBuscaParticipanteSimulado relies on this layout
            ' when it reads the code back out.
            vDescBrigada = vDescBrigada & Space(100 - Len6(vDescBrigada)) & vRs.Fields("CodPessoa").Value
            Me.cboRespAtividade.AddItem(vDescBrigada)
            vRs.MoveNext()
        Loop

L0:
        ' The recordset is closed only if it is still open, and it is released on both the normal
        ' and the error path.
        If vRs IsNot Nothing AndAlso vRs.State = ADODB.ObjectStateEnum.adStateOpen Then
            vRs.Close()
        End If
        vRs = Nothing
        Exit Sub
L1:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carga dos membros CarregaCbo", 0)
        Resume L0

    End Sub
    ''' <summary>
    ''' Runs the same active-member query as pCarregacboMembros, but takes its filters from the
    ''' form's current state and fills lstSimuladoPart with the same padded name-plus-code items.
    ''' </summary>
    Private Sub pCarregaLstPartSimulado()
        Dim vSql As String = ""
        Dim vRs As ADODB.Recordset
        Dim vDescBrigada As String = ""
        On Error GoTo L1
        Me.lstSimuladoPart.Clear()

        vSql = ""
        vSql = vSql & " SELECT * FROM SAU_BRGDI_MEMBRO SBM "
        vSql = vSql & " INNER JOIN MATRICULA_EXTERNA ME ON SBM.CODPESSOA = ME.MTECODPESSOA"
        vSql = vSql & " WHERE SBM.codEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
        vSql = vSql & " AND SBM.nrofilial = " & iNroFilial
        vSql = vSql & " AND SBM.codBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"
        vSql = vSql & " AND SBM.dtsaida is null "
        vSql = vSql & " ORDER BY ME.mteNomeExtenso ASC"
        vRs = CR77LibLogin.HSIS.BDConexao.Execute(vSql)
        Do While Not vRs.EOF

            vDescBrigada = ""
            vDescBrigada = vDescBrigada & vRs.Fields("mteNomeExtenso").Value
            vDescBrigada = vDescBrigada & Space(100 - Len6(vDescBrigada)) & vRs.Fields("CodPessoa").Value
            Me.lstSimuladoPart.AddItem(vDescBrigada)
            vRs.MoveNext()
        Loop

L0:
        If vRs IsNot Nothing AndAlso vRs.State = ADODB.ObjectStateEnum.adStateOpen Then
            vRs.Close()
        End If
        vRs = Nothing
        Exit Sub
L1:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carga dos membros CarregaCbo", 0)
        Resume L0

    End Sub
    ''' <summary>
    ''' Marks which listed members take part in the simulado numbered in txtNroSimulado. For each
    ''' item, oSimuladoPart looks up that person, and Retorno = 0 selects the item. The list must
    ''' already hold the padded items from pCarregaLstPartSimulado.
    ''' </summary>
    Private Sub pBuscaParticipanteSimulado()
        Dim vRs As ADODB.Recordset
        Dim iRow As Integer
        On Error GoTo L1

        For iRow = 0 To Me.lstSimuladoPart.ListCount - 1
            With oSimuladoPart
                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                .NroFilial = iNroFilial
                .CodBrigada = txCodBrigada.Text
                .SeqSimulado = CShort(Val(txtNroSimulado.Text))
                ' Mid starts at 99, two characters before the code at 101, and Val ignores the
                ' leading blanks. For example, "…  4521" yields 4521; a code longer than 8 digits
                ' would be cut off.
                .CodPessoa = CInt(Val(Mid(Me.lstSimuladoPart.List(iRow), 99, 10)))
                .TotalSet = True
                Call .MontaSet()
                If .Retorno = 0 Then
                    Me.lstSimuladoPart.Selected(iRow) = True
                Else
                    Me.lstSimuladoPart.Selected(iRow) = False
                End If
                ' This runs on every pass, so once the loop finishes, index 0 is the current item.
                If Me.lstSimuladoPart.ListCount > 0 Then
                    Me.lstSimuladoPart.ListIndex = 0
                End If
            End With
        Next

L0:
        If vRs IsNot Nothing Then
            vRs.Close()
        End If
        vRs = Nothing
        Exit Sub
L1:
        Resume L0
    End Sub
    ''' <summary>
    ''' Each Change handler sets vAbaAtiva and its section's dirty flag even while lfLoading is
    ''' true; only the toolbar update is skipped during loading.
    ''' </summary>
    Private Sub txCodLotac_Change() Handles txCodLotac.Change
        vAbaAtiva = 0
        vMudouBrigada = True
        If lfLoading Then Exit Sub
        Call Me.CRTBAR1.CR_SetBarra("2021102")
    End Sub
    Private Sub txCodTime_Change() Handles txCodTime.Change
        vAbaAtiva = 0
        vMudouBrigada = True
        If lfLoading Then Exit Sub
        Call Me.CRTBAR1.CR_SetBarra("2021102")
    End Sub
    Private Sub txDescricao_Change() Handles txDescricao.Change
        vAbaAtiva = 0
        vMudouBrigada = True
        If lfLoading Then Exit Sub
        Call Me.CRTBAR1.CR_SetBarra("2021102")
    End Sub
    Private Sub txeDataFim_Change() Handles txeDataFim.Change
        vAbaAtiva = 0
        vMudouBrigada = True
        If lfLoading Then Exit Sub
        Call Me.CRTBAR1.CR_SetBarra("2021102")
    End Sub
    Private Sub txeDataInicio_Change() Handles txeDataInicio.Change
        vAbaAtiva = 0
        vMudouBrigada = True
        If lfLoading Then Exit Sub
        Call Me.CRTBAR1.CR_SetBarra("2021102")
    End Sub
    ''' <summary>
    ''' These three handlers only refresh the toolbar; they set neither vAbaAtiva nor a dirty flag.
    ''' </summary>
    Private Sub txtDataVotacao_Change()
        If lfLoading Then Exit Sub
        Call Me.CRTBAR1.CR_SetBarra("2021102")
    End Sub
    Private Sub txVotosBrancos_Change()
        If lfLoading Then Exit Sub
        Call Me.CRTBAR1.CR_SetBarra("2021102")
    End Sub
    Private Sub txVotosNulos_Change()
        If lfLoading Then Exit Sub
        Call Me.CRTBAR1.CR_SetBarra("2021102")
    End Sub
    ''' <summary>
    ''' Checks whether a table exists by running SELECT * on it: if Execute succeeds the result is
    ''' True, and any error gives False. pTabela is concatenated into the SQL as given.
    ''' </summary>
    Function fSeJaExisteTabela(ByVal pTabela As String) As Boolean
        Dim vSql As String
        On Error GoTo L1

        vSql = "SELECT * FROM " & pTabela
        Dim vRs As ADODB.Recordset = CR77LibLogin.HSIS.BDConexao.Execute(vSql)
        If vRs IsNot Nothing AndAlso vRs.State = ADODB.ObjectStateEnum.adStateOpen Then
            vRs.Close()
        End If
        fSeJaExisteTabela = True
L0:   'SAIDA
        Exit Function
L1:   'ERRO
        fSeJaExisteTabela = False
        Resume L0
    End Function
    Private Sub txtAtividade_Change() Handles txtAtividade.Change
        vAbaAtiva = 3
        vMudouAtividade = True
        If lfLoading Then Exit Sub
        Call Me.CRTBAR1.CR_SetBarra("2021102")
    End Sub
    Private Sub txtCodFuncao_Change() Handles txtCodFuncao.Change
        ' The member fields mark vMudouMembro but leave vAbaAtiva unchanged.
        vMudouMembro = True
        If lfLoading Then Exit Sub
        Call Me.CRTBAR1.CR_SetBarra("2021102")
    End Sub
    Private Sub txtCodMotivo_Change() Handles txtCodMotivo.Change
        vMudouMembro = True
        If lfLoading Then Exit Sub
        Call Me.CRTBAR1.CR_SetBarra("2021102")
    End Sub
    Private Sub txtCusto_Change() Handles txtCusto.Change
        vAbaAtiva = 3
        vMudouAtividade = True
        If lfLoading Then Exit Sub
        Call Me.CRTBAR1.CR_SetBarra("2021102")
    End Sub
    Private Sub txtDataFormacao_Change() Handles txtDataFormacao.Change
        vAbaAtiva = 0
        vMudouBrigada = True
        If lfLoading Then Exit Sub
        Call Me.CRTBAR1.CR_SetBarra("2021102")
    End Sub
    ''' <summary>
    ''' The vAbaAtiva values used here (0 brigade, 1 reports, 3 activity, 4 calendar, 6 presence, 7
    ''' simulado, 8 auxiliary) are not the SSTab2 indices; for example, the Atividade tab is index 1
    ''' but sets 3.
    ''' </summary>
    Private Sub txtDescAux_Change() Handles txtDescAux.Change
        vAbaAtiva = 8
        vMudouCadAux = True
        If lfLoading Then Exit Sub
        Call Me.CRTBAR1.CR_SetBarra("2021102")
    End Sub
    ''' <summary>
    ''' Presence and report description edits only record the section; they set no dirty flag and do
    ''' not touch the toolbar.
    ''' </summary>
    Private Sub txtDescPresenca_Change() Handles txtDescPresenca.Change
        vAbaAtiva = 6

    End Sub
    Private Sub txtDescRel_Change() Handles txtDescRel.Change
        vAbaAtiva = 1

    End Sub
    Private Sub txtDescricao_Change() Handles txtDescricao.Change
        vAbaAtiva = 4
        vMudouCalendario = True
        If lfLoading Then Exit Sub
        Call Me.CRTBAR1.CR_SetBarra("2021102")
    End Sub
    ''' <summary>
    ''' Suggests the next calendar number as MAX(NroReuniao) + 1 for this brigade. For example,
    ''' existing numbers 1, 2 and 5 give 6, so gaps are not reused.
    ''' </summary>
    Private Sub pMontaSeqCalendario()

        Dim vSql As String = ""
        Dim vRs As ADODB.Recordset
        vAbaAtiva = 4

        On Error GoTo L1

        vSql = ""
        vSql = vSql & " SELECT MAX(NroReuniao) +1 as Seq FROM SAU_BRGDI_CALENDARIO "
        vSql = vSql & " WHERE CodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
        vSql = vSql & " AND NroFilial = " & iNroFilial
        vSql = vSql & " AND CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"

        vRs = CR77LibLogin.HSIS.BDConexao.Execute(vSql)

        If vRs.EOF = True Then GoTo L0

        ' With no rows, MAX yields NULL and the number falls back to 1.
        txtNro.Text = If(IsDBNull(vRs.Fields("Seq").Value), 1, vRs.Fields("Seq").Value)

L0:
        If vRs IsNot Nothing AndAlso vRs.State = ADODB.ObjectStateEnum.adStateOpen Then
            vRs.Close()
        End If
        Exit Sub
L1:
        Resume L0
    End Sub
    ''' <summary>
    ''' Does the same for simulados, writing MAX(SeqSimulado) + 1, or 1 when there are no rows, into
    ''' txtNroSimulado.
    ''' </summary>
    Private Sub pMontaSeqSimulado()

        Dim vSql As String = ""
        Dim vRs As ADODB.Recordset
        vAbaAtiva = 7

        On Error GoTo L1

        vSql = ""
        vSql = vSql & " SELECT MAX(SeqSimulado) +1 as Seq FROM SAU_BRGDI_SIMULADO "
        vSql = vSql & " WHERE CodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
        vSql = vSql & " AND NroFilial = " & iNroFilial
        vSql = vSql & " AND CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"

        vRs = CR77LibLogin.HSIS.BDConexao.Execute(vSql)

        If vRs.EOF = True Then Exit Sub

        txtNroSimulado.Text = If(IsDBNull(vRs.Fields("Seq").Value), 1, vRs.Fields("Seq").Value)

L0:
        Exit Sub
L1:
        Resume L0
    End Sub
    ''' <summary>
    ''' Returns the next attachment number, scoped by brigade, date, meeting or simulado number, and
    ''' TelaOrigem ('R' or 'S' in the loaders below). The default of 1 is set first, so an error or
    ''' empty result still returns 1.
    ''' </summary>
    Private Function pMontaSeqAnexo(ByRef pData As Object, ByRef pTelaOrigem As String, ByRef pNroReuSimu As Integer) As Integer

        Dim vSql As String = ""

        On Error GoTo L1

        pMontaSeqAnexo = 1

        vSql = ""
        vSql = vSql & " SELECT MAX(Sequencial) + 1 as Seq FROM SAU_BRGDI_ANEXO "
        vSql = vSql & " WHERE CodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
        vSql = vSql & " AND NroFilial = " & iNroFilial
        vSql = vSql & " AND CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"
        ' CR_fFormatData formats the date to suit BDClasse, so the literal matches the connected
        ' database.
        vSql = vSql & " AND DataReuniao = " & CR77Lib.oLib.CR_fFormatData(CStr(pData), CR77LibLogin.HSIS.BDClasse)
        vSql = vSql & " AND NroReuSimu = " & pNroReuSimu
        vSql = vSql & " AND TelaOrigem = '" & Replace(pTelaOrigem, "'", "''") & "'"

        Dim vRs As ADODB.Recordset = CR77LibLogin.HSIS.BDConexao.Execute(vSql)

        If vRs.EOF = True Then Exit Function

        pMontaSeqAnexo = If(IsDBNull(vRs.Fields("Seq").Value), 1, vRs.Fields("Seq").Value)

L0:
        Exit Function
L1:
        Resume L0
    End Function
    ''' <summary>
    ''' Lists the attachments for the meeting whose date is in mskDtReuOrd and whose number is in
    ''' lblReuOrd.Tag (filled by PL1 case 6).
    ''' </summary>
    Private Sub pCarregaLstAnexoReu()

        Dim vSql As String = ""

        On Error GoTo L1

        lstReuAnexos(0).Clear()

        vSql = ""
        vSql = vSql & " SELECT Sequencial, NomeArquivo, ExtArquivo  FROM SAU_BRGDI_ANEXO "
        vSql = vSql & " WHERE CodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
        vSql = vSql & " AND NroFilial = " & iNroFilial
        vSql = vSql & " AND CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"
        vSql = vSql & " AND DataReuniao = " & CR77Lib.oLib.CR_fFormatData(mskDtReuOrd.FormattedText, CR77LibLogin.HSIS.BDClasse)
        vSql = vSql & " AND NroReuSimu = " & Val(lblReuOrd.Tag)
        vSql = vSql & " AND TelaOrigem = 'R'"

        Dim vRs As ADODB.Recordset
        vRs = CR77LibLogin.HSIS.BDConexao.Execute(vSql)

        If vRs.EOF = True Then Exit Sub

        Do While Not vRs.EOF
            ' Each item reads "NN-name.ext" with the sequence shown as its last two digits: 3
            ' becomes "03" and 12 stays "12", but 123 would show as "23".
            lstReuAnexos(0).AddItem(Strings.Right("0" & vRs.Fields("Sequencial").Value, 2) & "-" & vRs.Fields("NomeArquivo").Value & "." & vRs.Fields("ExtArquivo").Value)
            vRs.MoveNext()
        Loop

L0:
        Exit Sub
L1:
        Resume L0
    End Sub
    ''' <summary>
    ''' Works like pCarregaLstAnexoReu, but for the simulado in mskDtSimulado and txtNroSimulado,
    ''' with TelaOrigem 'S'.
    ''' </summary>
    Private Sub pCarregaLstAnexoSimulado()

        Dim vSql As String = ""

        On Error GoTo L1

        lstSimuladoAnexos(0).Clear()

        vSql = ""
        vSql = vSql & " SELECT Sequencial, NomeArquivo, ExtArquivo  FROM SAU_BRGDI_ANEXO "
        vSql = vSql & " WHERE CodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
        vSql = vSql & " AND NroFilial = " & iNroFilial
        vSql = vSql & " AND CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"
        vSql = vSql & " AND DataReuniao = " & CR77Lib.oLib.CR_fFormatData(mskDtSimulado.FormattedText, CR77LibLogin.HSIS.BDClasse)
        vSql = vSql & " AND NroReuSimu = " & Val(txtNroSimulado.Text)
        vSql = vSql & " AND TelaOrigem = 'S'"

        Dim vRs As ADODB.Recordset
        vRs = CR77LibLogin.HSIS.BDConexao.Execute(vSql)

        If vRs.EOF = True Then Exit Sub

        Do While Not vRs.EOF
            lstSimuladoAnexos(0).AddItem(Strings.Right("0" & vRs.Fields("Sequencial").Value, 2) & "-" & vRs.Fields("NomeArquivo").Value & "." & vRs.Fields("ExtArquivo").Value)
            vRs.MoveNext()
        Loop

L0:
        Exit Sub
L1:
        Resume L0
    End Sub

End Class
