' Maintains the list of CIPA records for the current company and lets the user create, edit,
' delete, print and open the members of one record. Form_Load sets up a two-column grid, and
' sMostraGrid fills it by reading an o76CIPACadastro cursor (MontaSet, then LeProximo until
' Retorno is nonzero). Clicking a grid row loads that record into the edit frame through
' sMostraDados, and the toolbar keys INCLUI, SALVA, EXCLUI and CANCELA drive the edit cycle.
' liModoEdicao is shared state: INCLUI sets it to 1, loading or clearing sets it to 0, and SALVA
' passes it to Salva and to the audit text. A successful save, and every delete attempt, ends by
' clicking CANCELA, which clears the form and reloads the grid.
Imports VBLibrary

Partial Friend Class f77CIPA_Cadastro
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' True while code fills controls (Form_Load, sMostraDados), so the change handlers and
    ''' cbFilial_Click leave the toolbar alone.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' True only during sMostraGrid; DoEvents6 inside its loop can let grid clicks through, and
    ''' grCIPA_Click ignores them while this is set.
    ''' </summary>
    Private lfFillingGrid As Boolean
    Private TabLotac() As String
    ''' <summary>
    ''' Loaded in Form_Load from O_SAU.O_Priv.CadCipas and passed to every CR_f76ChecaUsrPriv check.
    ''' </summary>
    Private lsUsrPrivInd As String = ""
    Private liModoEdicao As Short
    ''' <summary>
    ''' Branch number taken from the selected cbFilial item, 0 when nothing is selected; the lotação
    ''' picklist refuses to open at 0.
    ''' </summary>
    Private iNroFilial As Short
    ''' <summary>
    ''' One record object, created in Form_Load and released in Form_Unload; reads, saves and
    ''' deletes all go through it, so property values carry over between calls.
    ''' </summary>
    Private oCipa As o76CIPACadastro

    Private Sub cbFilial_Click() Handles cbFilial.Click

        If cbFilial.ListIndex = -1 Then
            iNroFilial = 0
        Else
            ' ItemData holds the branch number, e.g. an item with ItemData 3 sets iNroFilial to 3.
            iNroFilial = CShort(cbFilial.ItemData(cbFilial.ListIndex))
        End If

        If Not lfLoading Then CRTBAR1.CR_SetBarra("2021102")

    End Sub


    ''' <summary>
    ''' Copies the header fields into O_SAU before opening the members form modally, so that form
    ''' reads them from there.
    ''' </summary>
    Private Sub cmdMembros_Click() Handles cmdMembros.Click

        O_SAU.P_cipCodCIPA = txCodCIPA.Text
        O_SAU.P_cipDataInicio = txeDataInicio.FormattedText
        O_SAU.P_cipDataFim = txeDataFim.FormattedText
        O_SAU.P_cipDenominacao = txDescricao.Text

        f77CIPA_Membros.Show(1)

    End Sub


    Private Sub cmdPLst_Click() Handles cmdPlst.Click

        ' The picklist is restricted to one branch, so a branch must be chosen first.
        If iNroFilial = 0 Then
            oErr.CR_Msg(577, 16, "Crítica")
            Exit Sub
        End If

        ' The hourglass is reset in PL1_Change or PL1_TrapError, not in this method.
        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Tipo = 3
        PL1.Titulo = "Lotações"
        PL1.CodEmpresa = HSIS.CodEmpresa
        PL1.NroFilial = iNroFilial
        PL1.Restricao = oModObj.CR_TipoRestricao
        PL1.UserGrupo = HSIS.UsrNivel
        PL1.UserID = HSIS.UsrNome

        PL1.Ativa()

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        ' Any error in a toolbar action is shown by CR_ExibeErros, and the flow then resumes at
        ' TrataFim to restore the pointer.
        On Error GoTo TrataErro

        Select Case Button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivIncluir, 0) Then Exit Sub

                sLimpaTela()

                liModoEdicao = 1

                frEdicao.Caption = "Inclusão"
                frEdicao.Enabled = True
                txCodCIPA.Enabled = True
                txCodCIPA.SetFocus()

                CRTBAR1.CR_SetBarra("2022102")

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then Exit Sub

                ' The record is deleted only when the confirmation returns 6, which is Yes in VB's
                ' message-box constants.
                If oErr.CR_Msg(12, 292, "Exclusão") = 6 Then

                    With oCipa
                        .CodEmpresa = HSIS.CodEmpresa
                        .CodCIPA = txCodCIPA.Text
                        .Exclui()
                    End With

                    If oCipa.Retorno = 0 Then
                        oAudit.CR_Registra("CIPA/Exclui/Cód.: " & txCodCIPA.Text)
                    End If

                End If

                ' Runs whether or not the user confirmed, so the form is always cleared and the
                ' grid refreshed.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBCANCELA)

            Case "SALVA"
                ' The inclusion privilege is checked for both new and edited records.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivIncluir, 0) Then Exit Sub

                ' The checks run in order; the first one that fails shows its message, focuses its
                ' field and stops the save.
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

                MousePointer = VBRUN.MousePointerConstants.vbHourglass

                Dim retorno As Short

                ' CodEmpresa is not assigned here, so the object keeps the value set by the
                ' earlier MontaSet or Exclui call.
                With oCipa
                    .CodCIPA = txCodCIPA.Text
                    .Denominacao = txDescricao.Text
                    .NroFilial = iNroFilial
                    .CodLotacao = txCodLotac.Text
                    .DataInicio = txeDataInicio.FormattedText
                    .DataFim = txeDataFim.FormattedText

                    retorno = .BuscaChave()
                    ' Mode 1 saves a new record, and mode 0 saves an edit of the record loaded by
                    ' sMostraDados.
                    .Salva(liModoEdicao)
                End With

                If oCipa.Retorno = 0 Then
                    ' For example, code 05 in mode 1 is logged as "CIPA/Inclui/Cód.: 05". If the
                    ' save fails, the form stays filled for correction.
                    oAudit.CR_Registra("CIPA/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Cód.: " & txCodCIPA.Text)
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBCANCELA)
                End If

            Case "CANCELA"
                sLimpaTela()
                CRTBAR1.CR_SetBarra("1222201")
                sMostraGrid()


            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivRelatorio, 0) Then Exit Sub

                O_SAU.P_cipCodCIPA = txCodCIPA.Text
                ' The code goes to the print form through O_SAU, and the form is opened
                ' modelessly.
                f77CIPA_Imprime.Show(0)
                VBLibrary.VB6Methods.DoEvents6()

        End Select

' Every case except SAI falls through to here.
TrataFim:
        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume TrataFim

    End Sub

    Private Sub Form_Load() Handles Me.Load

        CR77Lib.setaHelpContextID(Me)

        ' From here on, setup errors are skipped silently.
        On Error Resume Next

        Me.Left = 45
        Me.Top = 45

        CRTBAR1.CR_SetBarra("1022201")
        lsUsrPrivInd = O_SAU.O_Priv.CadCipas

        oCipa = New o76CIPACadastro
        oCipa.BD = HSIS.BDConexao
        oCipa.TipoBanco = HSIS.BDClasse

        With grCIPA
            .Cols = 2
            ' Fits the rows to the visible area at 230 twips each, e.g. a height of 2300 gives 10
            ' rows.
            .Rows = .Height / 230
            .Row = 0
            .Col = 0
            .ColWidth(0) = 1200
            .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Código"
            .Col = 1
            ' Column 1 takes the rest of the width, e.g. a width of 6000 gives 6000 - 1200 - 375 =
            ' 4425.
            .ColWidth(1) = .Width - .ColWidth(0) - 375
            .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Descricao"
        End With

        ' Set before the branch combo is filled, so the selection events it raises don't change
        ' the toolbar.
        lfLoading = True

        Me.Show(0)

        VBLibrary.VB6Methods.DoEvents6()

        oModObj.CR_sCarregaFiliais(cbFilial, 2)
        cbFilial.ListIndex = -1

        sMostraGrid()

        lfLoading = False

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload

        On Error Resume Next

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        oCipa = Nothing

        MousePointer = VBRUN.MousePointerConstants.vbDefault


    End Sub

    Private Sub sMostraGrid()

        On Error GoTo TrataErro

        Dim i As Short

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' Dropping to one row removes all data rows, and restoring the height-based count brings
        ' them back blank.
        grCIPA.Rows = 1
        grCIPA.Rows = grCIPA.Height / 230

        lfFillingGrid = True

        With oCipa
            .CodEmpresa = HSIS.CodEmpresa
            ' True reads every record of the company; sMostraDados uses False plus CodCIPA to read
            ' a single record.
            .TotalSet = True
            .MontaSet()

            If .Retorno = 0 Then

                i = 1

                While .Retorno = 0
                    grCIPA.Row = i

                    grCIPA.Col = 0
                    grCIPA.Text = .CodCIPA

                    grCIPA.Col = 1
                    grCIPA.Text = .Denominacao

                    i = i + 1

                    ' The grid grows one row at a time, e.g. with 10 rows, writing row 9 makes i
                    ' equal 10, so Rows becomes 11.
                    If i > grCIPA.Rows - 1 Then
                        grCIPA.Rows = i + 1
                    End If

                    .LeProximo()

                    VBLibrary.VB6Methods.DoEvents6()
                End While

            End If

        End With


TrataFim:
        lfFillingGrid = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume TrataFim

    End Sub

    Private Sub sMostraDados()

        On Error GoTo TrataErro

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Stops the change events raised by filling the fields from marking the record as
        ' modified.
        lfLoading = True

        With oCipa
            .CodEmpresa = HSIS.CodEmpresa
            .CodCIPA = txCodCIPA.Text
            .TotalSet = False
            .MontaSet()

            If .Retorno = 0 Then
                txDescricao.Text = .Denominacao

                ' A branch number of 0 or less leaves the combo unselected.
                If .NroFilial > 0 Then
                    CR_sSetCbFilial(.NroFilial, cbFilial)
                Else
                    cbFilial.ListIndex = -1
                End If

                txCodLotac.Text = .CodLotacao
                lblLotacao.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txCodLotac.Text)

                txeDataInicio.Text = .DataInicio
                txeDataFim.Text = .DataFim

                ' Edit mode locks the code field, so the key of a loaded record can't be changed.
                liModoEdicao = 0
                frEdicao.Caption = "Edição"
                frEdicao.Enabled = True
                txCodCIPA.Enabled = False
                cmdMembros.Enabled = True

                CRTBAR1.CR_SetBarra("2012101")

            End If

        End With


TrataFim:
        lfLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume TrataFim

    End Sub


    Private Sub sLimpaTela()

        ' Resets the fields and the mode only; callers set the toolbar and refresh the grid.
        frEdicao.Caption = "<>"
        frEdicao.Enabled = False
        txCodCIPA.Text = ""
        txDescricao.Text = ""
        cbFilial.ListIndex = -1
        txCodLotac.Text = ""
        lblLotacao.Caption = ""
        txeDataInicio.Text = ""
        txeDataFim.Text = ""

        liModoEdicao = 0

        cmdMembros.Enabled = False

    End Sub


    Private Sub grCIPA_Click() Handles grCIPA.Click
        If lfFillingGrid Then Exit Sub
        With grCIPA
            .Col = 0

            ' The blank padding rows have no code, so clicking one cancels any edit instead of
            ' loading a record.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBCANCELA)
                Exit Sub
            End If

            txCodCIPA.Text = .Text
            sMostraDados()

        End With
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' Setting txCodLotac raises txCodLotac_Change, which updates the toolbar unless lfLoading
        ' is set.
        txCodLotac.Text = PL1.Retorno1    'Código
        lblLotacao.Caption = PL1.Retorno2 'Lotacao

        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        ' Also restores the pointer that cmdPLst_Click left as an hourglass.
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub txCodLotac_Change() Handles txCodLotac.Change
        ' All four field-change handlers make the same toolbar call, gated on lfLoading.
        If Not lfLoading Then CRTBAR1.CR_SetBarra("2021102")
    End Sub

    Private Sub txDescricao_Change() Handles txDescricao.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("2021102")
    End Sub

    Private Sub txeDataFim_Change() Handles txeDataFim.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("2021102")
    End Sub

    Private Sub txeDataInicio_Change() Handles txeDataInicio.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("2021102")
    End Sub

End Class
