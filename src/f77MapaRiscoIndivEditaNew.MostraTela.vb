' Loads one stored risk-map entry for a person into this form's controls, fills the equipment
' grid, and tracks whether the user has changed anything. sMostraTela takes an operation code.
' Codes 1 and 2 clear the fields and stop; any other code queries oSauMpRsc with the mAmb* key
' fields, copies a found record into the controls and then calls sMostraGrid, which queries
' oSauMpRscEqp and writes one grid row per equipment. The flags lfLoading, lfTbVz and lfModoEdicao
' are shared by these routines and the click handlers. sSetEdicao turns a click into an edit only
' when lfLoading and lfTbVz are both zero, so changes made by code during loading are not counted.
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Partial Friend Class f77MapaRiscoIndivEditaNew
    Inherits VBLibrary.VB6Form

    Private Sub sMostraTela(ByVal pOper As Short)
        On Error GoTo L1
        Dim wi As Short

        ' The hourglass is restored on every exit path: the case 1 return, label L0 and the error
        ' handler.
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Select Case pOper
        ' Case 1 prepares a blank new entry and returns without querying, so nothing after the
        ' Select runs for it.
        Case 1
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_VAI, CRToolBar80.crEnumTBBotaoStatus.crENABLED)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_GRAVA, CRToolBar80.crEnumTBBotaoStatus.crENABLED)

            ' Mode 1 makes sSetEdicao return at once. The Go and Save buttons therefore stay as
            ' enabled here, and lfLoading is left at -1 on return.
            lfModoEdicao = 1

            ' This is raised before the checkboxes are reset, so those resets are not taken as
            ' user edits.
            lfLoading = -1

            txIntensConcentracao.Text = ""
            txDenomTecnica.Text = ""
            opGerExp(0).Value = True
            chkRiscoElim.Value = VBRUN.CheckBoxConstants.vbUnchecked
            txeDataEliminacao.Text = ""
            chkProtEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkEPCNA.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkEpiEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkEPINA.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkEpcNaoUsado.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkEpiNaoUsado.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkInsal.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkPeric.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkAposEsp.Value = VBRUN.CheckBoxConstants.vbUnchecked
            txDescrRisco.Text = ""
            txCausaRisco.Text = ""
            txObserv.Text = ""

            grEquip.Clear()

            ' grEquip.Clear wipes the header row too, so the column titles are written again.
            sMontaCabec()

            ' The person selector stays unlocked so a new entry can choose a person.
            CRMATR1.CR_iBloqueado = False

            SSTab1.Enabled = True
            SSTab1.Tab = 0
            ' Tab 13 stays unavailable until a stored record has been loaded; only the
            ' found-record branch enables it.
            SSTab1.TabEnabled(13) = False

            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

            Exit Sub
        ' Case 2 clears and disables the form, then jumps to L0, which skips the query.
        Case 2
            ' While lfTbVz is nonzero, sSetEdicao ignores every click. Only case 3 sets it back to
            ' 0.
            lfTbVz = -1

            lfLoading = -1

            txIntensConcentracao.Text = ""
            txDenomTecnica.Text = ""
            opGerExp(0).Value = True
            chkRiscoElim.Value = VBRUN.CheckBoxConstants.vbUnchecked
            txeDataEliminacao.Text = ""
            chkProtEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkEPCNA.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkEpiEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkEPINA.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkEpcNaoUsado.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkEpiNaoUsado.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkInsal.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkPeric.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkAposEsp.Value = VBRUN.CheckBoxConstants.vbUnchecked
            txDescrRisco.Text = ""
            txCausaRisco.Text = ""
            txObserv.Text = ""

            CRMATR1.CR_iBloqueado = True

            SSTab1.Tab = 0
            SSTab1.Enabled = False
            SSTab1.TabEnabled(13) = False

            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_VAI, CRToolBar80.crEnumTBBotaoStatus.crENABLED)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_GRAVA, CRToolBar80.crEnumTBBotaoStatus.crENABLED)

            lfModoEdicao = 0
            GoTo L0
        ' Case 4 only disables Go and Save and leaves lfTbVz unchanged. VB has no fall-through, so
        ' case 3 does not also run; both continue to the query below.
        Case 4
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_VAI, CRToolBar80.crEnumTBBotaoStatus.crDISABLED)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_GRAVA, CRToolBar80.crEnumTBBotaoStatus.crDISABLED)

            lfModoEdicao = 0

        Case 3

            lfTbVz = 0
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_VAI, CRToolBar80.crEnumTBBotaoStatus.crDISABLED)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_GRAVA, CRToolBar80.crEnumTBBotaoStatus.crDISABLED)

            lfModoEdicao = 0

        End Select

        ' This suppresses edit detection while the fetched values are written into the checkboxes.
        lfLoading = -1

        ' Procura pelos dados
        With oSauMpRsc

            ' These eight fields form the key of one risk-map record. sMostraGrid and cmdExclui
            ' set the same key on oSauMpRscEqp.
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = mAmbNroFilial
            .CodLotacao = mAmbCodLotacao
            .CodCargo = mAmbCodCargo
            .CodGrupoRisco = mAmbCodGrupoRisco
            .CodRisco = mAmbCodRisco
            .DataRegistro = mAmbDataRegistro
            .CodPessoa = mAmbCodPessoa
            .TotalSet = False

            .MontaSet()

            ' A true Retorno means no record was found. The form then keeps whatever it showed,
            ' and the grid is not refreshed.
            If .Retorno Then
            Else
                CRMATR1.CR_SetPessoa(mAmbCodPessoa)

                ' The list is assumed to be ordered by group code, so code 1 selects index 0 and
                ' code 3 selects index 2.
                cbGrupoRisco.ListIndex = .CodGrupoRisco - 1
                'Cod.Risco

                txCodRisco.Text = CStr(.CodRisco)
                'Denom.Risco
                lblNomeRisco.Caption = .DenomRisco

                ' Exposure type 2 leaves both option buttons cleared. Any other value is used as
                ' the option index, so 0 or 1 selects that button.
                If .GerTipoExposicao = 2 Then
                    opGerExp(0).Value = False
                    opGerExp(1).Value = False
                Else
                    opGerExp(.GerTipoExposicao).Value = True
                End If
                'Risco Eliminado
                chkRiscoElim.Value = CInt(.GerRiscoEliminado)
                'Insalubridade
                chkInsal.Value = CInt(.Insalubridade)
                'Periculosidade
                chkPeric.Value = CInt(.Periculosidade)
                'Aposent.Especial
                chkAposEsp.Value = CInt(.AposEspecial)
                'descricao do risco
                txDescrRisco.Text = .GerDescricaoRisco & .GerDescricaoRisco1 & .GerDescricaoRisco2 & .GerDescricaoRisco3 & .GerDescricaoRisco4 & .GerDescricaoRisco5
                'Dt. eliminação
                txeDataEliminacao.Text = .GerDataEliminacaoRisco
                ' The elimination date can be typed in only when the risk is marked as eliminated.
                ' This is decided once, from the loaded value.
                If chkRiscoElim.Value = VBRUN.CheckBoxConstants.vbUnchecked Then
                    txeDataEliminacao.Enabled = False
                Else
                    txeDataEliminacao.Enabled = True
                End If
                'Eficácia Prot. Individual
                If .GerProtecaoEpiEpc = 0 Then
                    chkProtEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEPCNA.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEpiEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEPINA.Value = VBRUN.CheckBoxConstants.vbUnchecked

                ElseIf .GerProtecaoEpiEpc = 1 Then
                    chkProtEficaz.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkEPCNA.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEpiEficaz.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkEPINA.Value = VBRUN.CheckBoxConstants.vbUnchecked
                ElseIf .GerProtecaoEpiEpc = 2 Then
                    chkProtEficaz.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkEPCNA.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEpiEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEPINA.Value = VBRUN.CheckBoxConstants.vbUnchecked
                ElseIf .GerProtecaoEpiEpc = 3 Then
                    chkProtEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEPCNA.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEpiEficaz.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkEPINA.Value = VBRUN.CheckBoxConstants.vbUnchecked
                ElseIf .GerProtecaoEpiEpc = 4 Then
                    chkProtEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEPCNA.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkEpiEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEPINA.Value = VBRUN.CheckBoxConstants.vbUnchecked
                ElseIf .GerProtecaoEpiEpc = 5 Then
                    chkProtEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEPCNA.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkEpiEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEPINA.Value = VBRUN.CheckBoxConstants.vbChecked
                ElseIf .GerProtecaoEpiEpc = 6 Then
                    chkProtEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEPCNA.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEpiEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEPINA.Value = VBRUN.CheckBoxConstants.vbChecked
                ElseIf .GerProtecaoEpiEpc = 7 Then
                    chkProtEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEPCNA.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkEpiEficaz.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkEPINA.Value = VBRUN.CheckBoxConstants.vbUnchecked
                ElseIf .GerProtecaoEpiEpc = 8 Then
                    chkProtEficaz.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkEPCNA.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEpiEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEPINA.Value = VBRUN.CheckBoxConstants.vbChecked
                End If

                'Intensid.Concentr.
                txIntensConcentracao.Text = .GerIntensConcentracao
                'denom.tecn.utilizada
                txDenomTecnica.Text = .GerTecnicaUtilizada
                'Devido tec.insp. não usar EPI
                If .GerEpiNaoUsado = 0 Then
                    chkEpiNaoUsado.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEpcNaoUsado.Value = VBRUN.CheckBoxConstants.vbUnchecked
                ElseIf .GerEpiNaoUsado = 1 Then
                    chkEpiNaoUsado.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkEpcNaoUsado.Value = VBRUN.CheckBoxConstants.vbUnchecked
                ElseIf .GerEpiNaoUsado = 2 Then
                    chkEpiNaoUsado.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkEpcNaoUsado.Value = VBRUN.CheckBoxConstants.vbChecked
                Else
                    chkEpiNaoUsado.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkEpcNaoUsado.Value = VBRUN.CheckBoxConstants.vbChecked
                End If

                ' The captions are reset to "due" first and then changed by the same protection
                ' code, so they match the not-applicable boxes above. Code 4 or 7 marks EPC as not
                ' due, 6 or 8 marks EPI, and 5 marks both.
                frEpi.Caption = " EPI Devido"
                frEpc.Caption = " EPC Devido"
                Select Case .GerProtecaoEpiEpc
                    Case 4
                        frEpc.Caption = " EPC Não Devido"
                    Case 5
                        frEpi.Caption = " EPI Não Devido"
                        frEpc.Caption = " EPC Não Devido"
                    Case 6
                        frEpi.Caption = " EPI Não Devido"
                    Case 7
                        frEpc.Caption = " EPC Não Devido"
                    Case 8
                        frEpi.Caption = " EPI Não Devido"
                End Select
                'Causa Risco
                txCausaRisco.Text = .GerCausa & .GerCausa1 & .GerCausa2 & .GerCausa3 & .GerCausa4 & .GerCausa5
                'Obs.
                txObserv.Text = .GerObservacao & .GerObservacao1 & .GerObservacao2 & .GerObservacao3 & .GerObservacao4 & .GerObservacao5

                ' Once an existing record is shown, the person cannot be changed here.
                CRMATR1.CR_iBloqueado = True

                SSTab1.Enabled = True
                SSTab1.Tab = 0

                SSTab1.TabEnabled(13) = True

                ' The equipment grid is filled only when the main record was found.
                sMostraGrid()
            End If

        End With

' Clearing lfLoading here lets user clicks count as edits from now on.
L0:
        lfLoading = 0
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L1:
        ' When CR_TrataErros returns 5, execution resumes after the failing statement. Any other
        ' result resets the loading flag and the cursor and leaves.
        wi = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
        If wi = 5 Then
            Resume Next
        End If
        lfLoading = 0
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Writes the eleven column titles into fixed row 0. Callers run it after each grEquip.Clear.
    ''' </summary>
    Private Sub sMontaCabec()

        grEquip.Row = 0

        grEquip.Col = 0
        grEquip.Text = "Código"
        grEquip.Col = 1
        grEquip.Text = "Denominação"
        grEquip.Col = 2
        grEquip.Text = "Tipo Equip."
        grEquip.Col = 3
        grEquip.Text = "Número CA"
        grEquip.Col = 4
        grEquip.Text = "Med.Prot."
        grEquip.Col = 5
        grEquip.Text = "Cond.Func."
        grEquip.Col = 6
        grEquip.Text = "Prz.Validade"
        grEquip.Col = 7
        grEquip.Text = "Per.Troca"
        grEquip.Col = 8
        grEquip.Text = "Higienização"
        grEquip.Col = 9
        grEquip.Text = "Uso Ininter."
        grEquip.Col = 10
        grEquip.Text = "Eficaz"

    End Sub

    ''' <summary>
    ''' Lists every equipment row for the current key. It reads the first record with MontaSet and
    ''' then calls LeProximo until Retorno becomes true.
    ''' </summary>
    Private Sub sMostraGrid()
        On Error GoTo L0
        Dim wi As Short
        Dim wj As Short

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' Clear empties the cell text but keeps the row count, so rows from a longer earlier list
        ' stay in place, blank.
        grEquip.Clear()

        sMontaCabec()

        ' Procura pelos dados
        With oSauMpRscEqp

            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = mAmbNroFilial
            .CodLotacao = mAmbCodLotacao
            .CodCargo = mAmbCodCargo
            .CodGrupoRisco = mAmbCodGrupoRisco
            .CodRisco = mAmbCodRisco
            .DataRegistro = mAmbDataRegistro
            .CodPessoa = mAmbCodPessoa
            .TotalSet = True

            .MontaSet()

        End With

        ' When no equipment exists, only the header row is shown.
        If oSauMpRscEqp.Retorno Then
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        ' Data starts at row 1 because row 0 holds the titles.
        wi = 1

        Do While True

            grEquip.Row = wi

            grEquip.Col = 0
            grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = oSauMpRscEqp.CodEquipamento

            grEquip.Col = 1
            grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            grEquip.Text = oSauMpRscEqp.Denominacao
            grEquip.Col = 2
            grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = oSauMpRscEqp.TipoEquipamento
            grEquip.Col = 3
            grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = oSauMpRscEqp.NroCaEpi
            grEquip.Col = 4
            grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            ' Columns 4 to 9 map each flag the same way: 1 gives "S", 0 gives blank, and any other
            ' value gives "N".
            grEquip.Text = If(oSauMpRscEqp.ESReqEPIMedProtecao = 1, "S", "N")
            If oSauMpRscEqp.ESReqEPIMedProtecao = 0 Then grEquip.Text = ""
            grEquip.Col = 5
            grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = If(oSauMpRscEqp.ESReqEPICodFuncionamento = 1, "S", "N")
            If oSauMpRscEqp.ESReqEPICodFuncionamento = 0 Then grEquip.Text = ""
            grEquip.Col = 6
            grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = If(oSauMpRscEqp.ESReqEPIPrazoValidade = 1, "S", "N")
            If oSauMpRscEqp.ESReqEPIPrazoValidade = 0 Then grEquip.Text = ""
            grEquip.Col = 7
            grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = If(oSauMpRscEqp.ESReqEPIPeriodoTroca = 1, "S", "N")
            If oSauMpRscEqp.ESReqEPIPeriodoTroca = 0 Then grEquip.Text = ""
            grEquip.Col = 8
            grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = If(oSauMpRscEqp.ESReqEPIHigienizacao = 1, "S", "N")
            If oSauMpRscEqp.ESReqEPIHigienizacao = 0 Then grEquip.Text = ""
            grEquip.Col = 9
            grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = If(oSauMpRscEqp.ESReqEPIUsoIninterrupto = 1, "S", "N")
            If oSauMpRscEqp.ESReqEPIUsoIninterrupto = 0 Then grEquip.Text = ""
            grEquip.Col = 10
            grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            ' The effectiveness column uses different codes: 1 gives "S", 2 gives "N", and
            ' anything else gives blank.
            If oSauMpRscEqp.ESEficaciaEpiEpc = 1 Then grEquip.Text = "S"
            If oSauMpRscEqp.ESEficaciaEpiEpc = 2 Then grEquip.Text = "N"
            If oSauMpRscEqp.ESEficaciaEpiEpc <> 1 And oSauMpRscEqp.ESEficaciaEpiEpc <> 2 Then grEquip.Text = ""

            wi = wi + 1

            ' The grid grows one row ahead. With Rows = 2, filling row 1 makes wi 2, which exceeds
            ' the last index 1, so Rows becomes 3. A spare empty row is left after the last
            ' record.
            If wi > grEquip.Rows - 1 Then grEquip.Rows = wi + 1

            ' LeProximo moves to the next record. A true Retorno afterwards means there are no
            ' more rows, and the loop ends.
            oSauMpRscEqp.LeProximo()

            If oSauMpRscEqp.Retorno Then
                Exit Do
            End If
        Loop

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L0:
        ' Result 5 resumes after the failing statement, which may keep filling rows. Any other
        ' result restores the cursor and leaves.
        wj = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
        If wj = 5 Then
            Resume Next
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub
    ''' <summary>
    ''' Marks the record as changed by the user, moving it to mode 2 and enabling Go and Save. This
    ''' happens only when neither lfLoading nor lfTbVz is set. The Or is bitwise, so a -1 in either
    ''' flag blocks it. Mode 1 (a new entry) is never changed here.
    ''' </summary>
    Private Sub sSetEdicao()

        If ((lfLoading Or lfTbVz) = 0) Then
            If lfModoEdicao = 1 Then
                Exit Sub
            Else
                lfModoEdicao = 2

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_VAI, CRToolBar80.crEnumTBBotaoStatus.crENABLED)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_GRAVA, CRToolBar80.crEnumTBBotaoStatus.crENABLED)
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Val reads the leading number of the text, so an item such as "12 - Centro" gives branch 12.
    ''' </summary>
    Private Sub cbFilial_Click() Handles cbFilial.Click

        mAmbNroFilial = CShort(Val(cbFilial.Text))

    End Sub
    ''' <summary>
    ''' Only the first character is read, so the group code is taken from a one-digit prefix; text
    ''' starting with "3" gives 3.
    ''' </summary>
    Private Sub cbGrupoRisco_Click() Handles cbGrupoRisco.Click

        mAmbCodGrupoRisco = CShort(VB.Left(cbGrupoRisco.Text, 1))

    End Sub
    ''' <summary>
    ''' The plain flag boxes only report an edit. They have no partner boxes to clear.
    ''' </summary>
    Private Sub chkAposEsp_Click() Handles chkAposEsp.Click

        sSetEdicao()

    End Sub
    ''' <summary>
    ''' EPC not applicable, EPC effective and EPC not used exclude one another. Checking one
    ''' unchecks the other two, while unchecking changes nothing else.
    ''' </summary>
    Private Sub chkEPCNA_Click() Handles chkEPCNA.Click

        If chkEPCNA.Value = VBRUN.CheckBoxConstants.vbChecked Then
            chkProtEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkEpcNaoUsado.Value = VBRUN.CheckBoxConstants.vbUnchecked
        End If

        sSetEdicao()

    End Sub
    ''' <summary>
    ''' This is the same EPC exclusion seen from the "not used" box.
    ''' </summary>
    Private Sub chkEpcNaoUsado_Click() Handles chkEpcNaoUsado.Click

        If chkEpcNaoUsado.Value = VBRUN.CheckBoxConstants.vbChecked Then
            chkProtEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkEPCNA.Value = VBRUN.CheckBoxConstants.vbUnchecked
        End If


        sSetEdicao()

    End Sub
    ''' <summary>
    ''' EPI effective, EPI not applicable and EPI not used form the EPI group, which follows the
    ''' same exclusion rule as the EPC group.
    ''' </summary>
    Private Sub chkEpiEficaz_Click() Handles chkEpiEficaz.Click
        If chkEpiEficaz.Value = VBRUN.CheckBoxConstants.vbChecked Then
            chkEPINA.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkEpiNaoUsado.Value = VBRUN.CheckBoxConstants.vbUnchecked
        End If


        sSetEdicao()

    End Sub
    ''' <summary>
    ''' Checking EPI not applicable clears both other EPI boxes.
    ''' </summary>
    Private Sub chkEPINA_Click() Handles chkEPINA.Click
        If chkEPINA.Value = VBRUN.CheckBoxConstants.vbChecked Then
            chkEpiEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkEpiNaoUsado.Value = VBRUN.CheckBoxConstants.vbUnchecked
        End If


        sSetEdicao()

    End Sub
    ''' <summary>
    ''' Checking EPI not used clears both other EPI boxes.
    ''' </summary>
    Private Sub chkEpiNaoUsado_Click() Handles chkEpiNaoUsado.Click

        If chkEpiNaoUsado.Value = VBRUN.CheckBoxConstants.vbChecked Then
            chkEpiEficaz.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkEPINA.Value = VBRUN.CheckBoxConstants.vbUnchecked
        End If


        sSetEdicao()

    End Sub
    Private Sub chkInsal_Click() Handles chkInsal.Click

        sSetEdicao()

    End Sub
    Private Sub chkPeric_Click() Handles chkPeric.Click

        sSetEdicao()
    End Sub
    ''' <summary>
    ''' chkProtEficaz belongs to the EPC group. It is the box that protection code 2 alone checks.
    ''' </summary>
    Private Sub chkProtEficaz_Click() Handles chkProtEficaz.Click
        If chkProtEficaz.Value = VBRUN.CheckBoxConstants.vbChecked Then
            chkEPCNA.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkEpcNaoUsado.Value = VBRUN.CheckBoxConstants.vbUnchecked
        End If


        sSetEdicao()

    End Sub
    ''' <summary>
    ''' The date field's enabled state is set only in sMostraTela, not here.
    ''' </summary>
    Private Sub chkRiscoElim_Click() Handles chkRiscoElim.Click


        sSetEdicao()

    End Sub
    ''' <summary>
    ''' Deletes the equipment on the grid's current row from the record identified by the mAmb* key,
    ''' then redraws the grid.
    ''' </summary>
    Private Sub cmdExclui_Click() Handles cmdExclui.Click

        ' With Resume Next, a failing step does not stop the routine. Later steps still run,
        ' including the grid refresh.
        On Error Resume Next

        cmdExclui.Enabled = False

        ' 6 is the value VB uses for a Yes answer, so nothing is deleted unless the user confirms.
        If oErr.CR_Msg(12, 292, "Exclusão") = 6 Then
            Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

            ' The current row is whichever row the grid cursor is on. Column 0 holds the equipment
            ' code written by sMostraGrid.
            grEquip.Col = 0
            O_SAU.O_sreCodEquipamento = grEquip.Text

            With oSauMpRscEqp

                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                .NroFilial = mAmbNroFilial
                .CodLotacao = mAmbCodLotacao
                .CodCargo = mAmbCodCargo
                .CodGrupoRisco = mAmbCodGrupoRisco
                .CodRisco = mAmbCodRisco
                .DataRegistro = mAmbDataRegistro
                .CodPessoa = mAmbCodPessoa
                .CodEquipamento = O_SAU.O_sreCodEquipamento

                .Exclui()

                ' A Retorno of 0 means the delete succeeded. Only then is the audit entry written,
                ' built from the O_SAU key values and the person's name.
                If .Retorno = 0 Then
                    CR77Lib.oAudit.CR_Registra("Mapa de Riscos/Inclui/Empresa/Filial/Lotação/Cargo/GrupoRisco/CodRisco/DataRegistro: " & CR77LibLogin.HSIS.CodEmpresa & "/" & O_SAU.S_mapNroFilial & "/" & O_SAU.S_mapCodLotacao & "/" & O_SAU.S_mapCodCargo & "/" & O_SAU.S_mapCodGrupoRisco & "/" & O_SAU.S_mapCodRisco & "/" & O_SAU.S_mapDtRegistro & " Equip.: " & O_SAU.O_sreCodEquipamento & " Colab.: " & mambNmPessoa)

                    sMostraGrid()
                End If

            End With

            ' The grid is redrawn again whether or not the delete succeeded.
            sMostraGrid()

            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        End If

        Exit Sub

    End Sub

End Class
