' Handles the picklist buttons and the toolbar of the CIPA registration screen. cmdPLst_Click sets
' up the shared PL1 picklist by button index and opens it. The three CIPA-related buttons copy the
' current CIPA code, period and denomination into O_SAU and then open another form.
' CRTBAR1_Clicado dispatches on the toolbar key to include, delete, save, cancel, print or close.
' A successful save or delete writes an audit entry and then presses Cancel, which clears the
' screen and reloads the grid.
#Region "Imports"

Option Strict Off
Option Explicit On

Imports CRLib80.CR_LibTratamento
Imports CRLib80.CR_LibATB
Imports CRToolBar80.CRTBAR
Imports CRLgnMgr80.LGN
Imports CRCnxMgr80.cnx
Imports CREmpMgr80.EMP
Imports CRCfgMgr80.CFG
Imports CRSegMgr80.SEG
Imports CRPLst80.PL

#End Region

Partial Class f77CIPA_CadastroNewAtual
    Inherits VBLibrary.VB6Form

#Region "Controles"

#End Region

#Region "Variaveis"

#End Region

#Region "Rotinas do Programa"

#Region "Trata Cliques na Pick List"

    ''' <summary>
    ''' Sets up PL1 for the clicked button and opens it. The database class and connection come from
    ''' HSIS on every call, and Index is also stored in PL1.Indice. For an index other than 0, 1 or
    ''' 2, only these common properties are set before Ativa runs.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        Dim lsSql As String = ""

        MousePointer = 11

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao

        PL1.Indice = Index
        Select Case Index
            Case 0 ' seleção de lotação

                ' Choosing a lotação needs a filial. With iNroFilial at 0, a message is shown, the
                ' pointer is restored and the method returns without opening the picklist.
                If iNroFilial = 0 Then
                    oErr.CR_Msg(577, 16, "Crítica")
                    MousePointer = vbDefault
                    Exit Sub
                End If

                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstLotacao
                PL1.Titulo = "Lotações"
                PL1.CodEmpresa = HSIS.CodEmpresa
                PL1.NroFilial = iNroFilial
                PL1.Restricao = oModObj.CR_TipoRestricao
                PL1.UserGrupo = HSIS.UsrNivel
                PL1.UserID = HSIS.UsrNome

            Case 1 ' seleção de cipa
                ' SQL-type picklists get a table and WHERE fragment with no SELECT. Campo1 and
                ' Campo2 name the displayed columns, and SqlOrdCod and SqlOrdAlfa give the two
                ' sort orders.
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstSQL
                PL1.Titulo = "CIPA´S"
                PL1.Campo1 = "cipCodCIPA"
                PL1.Campo2 = "cipDenominacao"
                lsSql = "SAU_CIPA " & _
                        "WHERE cipCodEmpresa='" & HSIS.CodEmpresa & "'"
                PL1.Sql = lsSql
                PL1.SqlOrdCod = "ORDER BY cipCodCIPA ASC"
                PL1.SqlOrdAlfa = "ORDER BY cipDenominacao ASC"

            Case 2 ' seleção de reunião ordinária
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstSQL
                PL1.Titulo = "REUNIÕES ORDINÁRIAS"
                ' The selected opGestaoCipa option picks the list. Option 3 lists every ordinary
                ' meeting of the CIPA. Option 5 lists extraordinary ata dates joined to SAU_CIPA.
                ' Any other option lists only ordinary meetings with croReuniaoRealizada = 1.
                If opGestaoCipa(3).Value Then
                    PL1.Campo1 = "croDataReuniao"
                    PL1.Campo2 = "croNroReuniao"
                    PL1.Campo3 = "croDescricao"
                    PL1.TituloCol1 = "Data"
                    PL1.TituloCol2 = "Nro"
                    PL1.TituloCol3 = "Descrição"
                    ' Single quotes in the CIPA code are doubled, so a code A'B becomes 'A''B'
                    ' inside the SQL literal.
                    lsSql = "SAU_CIPA_REUNIAO_ORD " & _
                            "WHERE croCodEmpresa='" & HSIS.CodEmpresa & "' " & _
                            "AND croCodCIPA = '" & Replace(txCodCIPA.Text, "'", "''") & "'"
                    PL1.Sql = lsSql
                    PL1.SqlOrdCod = "ORDER BY croReuniaoRealizada ASC"
                    PL1.SqlOrdAlfa = "ORDER BY croDescricao ASC"
                ElseIf opGestaoCipa(5).Value Then
                    ' DISTINCT is put in front of the column so that several ata rows on the same
                    ' date show as one row. Both sort orders use that date.
                    PL1.Campo1 = "DISTINCT creDataReuniao"
                    PL1.Campo2 = "cipDenominacao"
                    PL1.TituloCol1 = "Data"
                    lsSql = "SAU_CIPA_REUNIAO_EXTR_ATA, SAU_CIPA " & _
                            "WHERE cipCodEmpresa = creCodEmpresa " & _
                            "AND cipCodCIPA = creCodCIPA " & _
                            "AND crecodEmpresa='" & HSIS.CodEmpresa & "' " & _
                            "AND creCodCIPA = '" & Replace(txCodCIPA.Text, "'", "''") & "'"
                    PL1.Sql = lsSql
                    PL1.SqlOrdCod = "ORDER BY creDataReuniao ASC"
                    PL1.SqlOrdAlfa = "ORDER BY creDataReuniao ASC"
                Else
                    PL1.Campo1 = "croDataReuniaoEfetiva"
                    PL1.Campo2 = "croNroReuniao"
                    PL1.Campo3 = "croDescricao"
                    PL1.TituloCol1 = "Data"
                    PL1.TituloCol2 = "Nro"
                    PL1.TituloCol3 = "Descrição"
                    lsSql = "SAU_CIPA_REUNIAO_ORD " & _
                            "WHERE croCodEmpresa='" & HSIS.CodEmpresa & "' " & _
                            "AND croReuniaoRealizada = 1 " & _
                            "AND croCodCIPA = '" & Replace(txCodCIPA.Text, "'", "''") & "'"
                    PL1.Sql = lsSql
                    PL1.SqlOrdCod = "ORDER BY croReuniaoRealizada ASC"
                    PL1.SqlOrdAlfa = "ORDER BY croDescricao ASC"
                End If

        End Select

        PL1.Ativa()

    End Sub

#End Region

#Region "Trata Eventos do ToolBar"

    Private Sub cmdPresenca_Click() Handles cmdPresenca.Click

        ' The current screen values are placed in O_SAU before the form opens. The form is shown
        ' modally (1), so this handler waits until it closes.
        O_SAU.P_cipCodCIPA = txCodCIPA.Text
        O_SAU.P_cipDataInicio = txeDataInicio.FormattedText
        O_SAU.P_cipDataFim = txeDataFim.FormattedText
        O_SAU.P_cipDenominacao = txDescricao.Text

        f77CIPA_Presenca.Show(1, Nothing)

    End Sub

    Private Sub cmdReuOrd_Click() Handles cmdReuOrd.Click

        O_SAU.P_cipCodCIPA = txCodCIPA.Text
        O_SAU.P_cipDataInicio = txeDataInicio.FormattedText
        O_SAU.P_cipDataFim = txeDataFim.FormattedText
        O_SAU.P_cipDenominacao = txDescricao.Text

        f77CIPA_ReuOrd.Show(1, Nothing)

    End Sub

    Private Sub cmdSipat_Click() Handles cmdSipat.Click

        O_SAU.P_cipCodCIPA = txCodCIPA.Text
        O_SAU.P_cipDataInicio = txeDataInicio.FormattedText
        O_SAU.P_cipDataFim = txeDataFim.FormattedText
        O_SAU.P_cipDenominacao = txDescricao.Text

        ' This form is shown modeless (0), unlike the other two, so the handler returns at once.
        f77CIPA_Sipat.Show(0, Nothing)

    End Sub

    ''' <summary>
    ''' Keys not listed fall through to Sai_Rotina. Any runtime error jumps to Err_Rotina, which
    ''' reports it and then resumes at Sai_Rotina to reset the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Err_Rotina

        Select Case Button.Key

            Case "SAI"
                ' Exit Sub leaves before Sai_Rotina, so the pointer reset there is skipped for
                ' this key.
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI" 'Incluir Registro
                ' Each editing key checks the user's privilege for lsUsrPrivInd first. On failure
                ' the handler returns without a message of its own.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEdit, 0) Then
                    Exit Sub
                End If
                Call sLimpaTela()
                ' A value of 1 marks inclusion. It is later passed to Salva and chooses "Inclui"
                ' or "Edita" in the audit text.
                liModoEdicao = 1
                frEdicao.Caption = "Inclusão"
                frEdicao.Enabled = True
                txCodCIPA.Enabled = True
                txCodCIPA.SetFocus()
                CRTBAR1.CR_SetBarra("2022102")

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crDel, 0) Then
                    Exit Sub
                End If
                ' The audit entry is written only when the user confirms and the deletion succeeds;
                ' Cancel is pressed either way so the screen leaves edit mode.
                If oErr.CR_Msg(12, 292, "Exclusão") = vbYes Then
                    With oCipa
                        .CodEmpresa = HSIS.CodEmpresa
                        .CodCIPA = txCodCIPA.Text
                        .Exclui()
                    End With
                    If oCipa.Retorno = 0 Then
                        oAudit.CR_Registra("CIPA/Exclui/Cód.: " & txCodCIPA.Text)
                    End If
                End If
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar)

            Case "SALVA"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEdit, 0) Then
                    Exit Sub
                End If

                ' The checks run in a fixed order: code, description, the three dates, filial,
                ' then the blank and null votes. The first failure shows a message, focuses that
                ' field and exits, so nothing is saved.
                If Trim(txCodCIPA.Text) = "" Then
                    oErr.CR_Msg(578, 16, "Crítica")
                    txCodCIPA.SetFocus()
                    Exit Sub
                End If

                If Trim(txDescricao.Text) = "" Then
                    oErr.CR_Msg(152, 16, "Crítica")
                    txDescricao.SetFocus()
                    Exit Sub
                End If

                If Not oLib.CR_fIsDate(txeDataInicio.FormattedText) Then
                    oErr.CR_Msg(22, 16, "Crítica")
                    txeDataInicio.SetFocus()
                    Exit Sub
                End If

                If Not oLib.CR_fIsDate(txeDataFim.FormattedText) Then
                    oErr.CR_Msg(22, 16, "Crítica")
                    txeDataFim.SetFocus()
                    Exit Sub
                End If

                If Not oLib.CR_fIsDate(txtDataVotacao.FormattedText) Then
                    oErr.CR_Msg(22, 16, "Crítica")
                    txtDataVotacao.SetFocus()
                    Exit Sub
                End If

                If cbFilial.ListIndex = -1 Then
                    VBLibrary.VB6Methods.MsgBox6("Informe a Filial!", MsgBoxStyle.Information, Nothing)
                    cbFilial.SetFocus()
                    Exit Sub
                End If

                If Trim(txVotosBrancos.Text) = "" Then
                    ' An empty vote count becomes 0, so only non-empty, non-numeric text is
                    ' rejected. For example, blank saves as 0, while "abc" stops the save.
                    txVotosBrancos.Text = 0
                End If

                If Not VBLibrary.VB6Methods.IsNumeric6(txVotosBrancos.Text) Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    txVotosBrancos.SetFocus()
                    Exit Sub
                End If

                If Trim(txVotosNulos.Text) = "" Then
                    txVotosNulos.Text = 0
                End If

                If Not VBLibrary.VB6Methods.IsNumeric6(txVotosNulos.Text) Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    txVotosNulos.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = 11

                With oCipa
                    .CodCIPA = txCodCIPA.Text
                    .Denominacao = txDescricao.Text
                    ' The filial number comes from iNroFilial. The check on cbFilial above only
                    ' ensures that an item is selected.
                    .NroFilial = iNroFilial
                    .CodLotacao = txCodLotac.Text
                    .DataInicio = txeDataInicio.FormattedText
                    .DataFim = txeDataFim.FormattedText
                    .CodAnteriorCIPA = txCodAnteriorCIPA.Text
                    ' CInt runs only after IsNumeric6 passed. A number outside the Integer range
                    ' still raises an overflow, which Err_Rotina reports.
                    .VotosBrancos = CInt(txVotosBrancos.Text)
                    .VotosNulos = CInt(txVotosNulos.Text)
                    .DataVotacao = txtDataVotacao.FormattedText

                    Dim liCR_Cod As Short
                    liCR_Cod = .BuscaChave()

                    ' Salva gets the edit mode. When Retorno is not 0, no audit entry is written
                    ' and the form stays in edit mode with the typed data.
                    .Salva(liModoEdicao)

                    If .Retorno = 0 Then
                        ' For example, including code 12 records "CIPA/Inclui/Cód.: 12".
                        oAudit.CR_Registra("CIPA/" & _
                                           If(liModoEdicao = 1, "Inclui", "Edita") & _
                                           "/Cód.: " & txCodCIPA.Text)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar)
                    End If
                End With

            Case "CANCELA"
                ' Cancel clears the fields, switches the toolbar back to its browsing layout and
                ' reloads the grid through sMostraGrid.
                Call sLimpaTela()
                CRTBAR1.CR_SetBarra("1222201")
                Call sMostraGrid()

            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrint, 0) Then Exit Sub
                ' Only the CIPA code is passed to O_SAU before sImprime. DoEvents6 then lets
                ' pending window messages run.
                O_SAU.P_cipCodCIPA = txCodCIPA.Text
                sImprime()
                VBLibrary.VB6Methods.DoEvents6()

        End Select

Sai_Rotina:
        Me.MousePointer = 0
        Exit Sub
Err_Rotina:
        ' The error number and description are shown. Resume Sai_Rotina clears the error and
        ' restores the default pointer.
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai_Rotina
    End Sub


#End Region

#End Region


End Class
