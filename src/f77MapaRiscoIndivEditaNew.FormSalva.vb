' Maintains the per-person entries of a risk map and the protective equipment attached to each
' entry. Each entry is keyed by company, branch, lotação, cargo, risk group, risk, register date
' and person, held in the mAmb* fields. The toolbar handler routes include, edit, delete, save and
' cancel, and lfModoEdicao records the pending mode that sSalva, the cancel branch and
' Form_QueryUnload read: 0 is none, 1 is inclusion and any other nonzero value is edit. Person
' records go through oSauMpRsc and equipment rows through oSauMpRscEqp, both given the login
' connection in Form_Load. Equipment is added or changed in the modal f76MapaRiscoEquipIndiv,
' which exchanges values through the O_SAU.O_sre* fields and reports confirmation in
' O_sreCodRetorno. Successful writes are logged through oAudit, and saves and deletes of a person
' record also flag eSocial events S-1060, S-2240 and S-2241 as changed.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports VBLibrary.VBRUN
Imports CRToolBar80
Imports CRSegMgr80
Imports CRPLst80
Imports CRSelMat80

Partial Friend Class f77MapaRiscoIndivEditaNew
	Inherits VBLibrary.VB6Form
    
    ''' <summary>
    ''' Adds an equipment row to the current entry. The row is refused until the equipment types are
    ''' classified, because the dialog and the grid work with the EPI/EPC/other type.
    ''' </summary>
    Private Sub cmdInclui_Click() Handles cmdInclui.Click
        On Error GoTo Err_cmdInclui

        If Not CR77Lib.oModObj.CR_f77VerifEquipamentoEpiEpc() Then
            VB6Methods.MsgBox6("Identifique os tipos de equipamentos (TPEQUIP-Tipos de Equipamentos) em Características Auxiliares" & " no módulo de Cadastros Gerais quanto ao tipo ser 1-Epi, 2-Epc ou 9-Outros.", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If

        ' Mode 1 tells the dialog to start empty for an inclusion; grEquip_DblClick sets 0 instead
        ' and preloads the fields.
        O_SAU.O_sreModoOperacao = 1
        MousePointer = MousePointerConstants.vbHourglass
        ' Show(1) is modal, so the O_SAU values read below are the ones the dialog left when it
        ' closed.
        f76MapaRiscoEquipIndiv.Show(1, Nothing)
        Call VB6Methods.DoEvents6()
        Me.Refresh()
        ' A false O_sreCodRetorno means the dialog was not confirmed, so nothing is written.
        If Not O_SAU.O_sreCodRetorno Then
            MousePointer = MousePointerConstants.vbDefault
            Exit Sub
        End If

        With oSauMpRscEqp
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = mAmbNroFilial
            .CodLotacao = mAmbCodLotacao
            .CodCargo = mAmbCodCargo
            .CodGrupoRisco = mAmbCodGrupoRisco
            .CodRisco = mAmbCodRisco
            .DataRegistro = O_SAU.S_mapDtRegistro
            .CodPessoa = mAmbCodPessoa
            .CodEquipamento = O_SAU.O_sreCodEquipamento
            .NroCaEpi = O_SAU.O_sreNroCaEpi
            .ESReqEPIMedProtecao = O_SAU.O_sreMedProt
            .ESReqEPICodFuncionamento = O_SAU.O_sreCondFunc
            .ESReqEPIPrazoValidade = O_SAU.O_srePrzValid
            .ESReqEPIPeriodoTroca = O_SAU.O_srePerTroca
            .ESReqEPIHigienizacao = O_SAU.O_sreHigien
            .ESReqEPIUsoIninterrupto = O_SAU.O_sreUsoInit
            .ESEficaciaEpiEpc = O_SAU.O_sreESEficacia

            ' If BuscaChavePrinc fails, no row is saved, but the grid is still redrawn by
            ' sMostraGrid after the With block.
            If .BuscaChavePrinc() Then
                .BuscaChave()
                .Salva(1)
                ' Retorno 0 logs the inclusion, a value above 2 shows the library's message for
                ' that code, and any other value just restores the pointer and leaves.
                Select Case .Retorno
                    Case 0
                        CR77Lib.oAudit.CR_Registra("Mapa de Riscos/Inclui/Empresa/Filial/Lotação/Cargo/GrupoRisco/CodRisco/DataRegistro: " & CR77LibLogin.HSIS.CodEmpresa & "/" & CStr(O_SAU.S_mapNroFilial) & "/" & O_SAU.S_mapCodLotacao & "/" & O_SAU.S_mapCodCargo & "/" & CStr(O_SAU.S_mapCodGrupoRisco) & "/" & CStr(O_SAU.S_mapCodRisco) & "/" & O_SAU.S_mapDtRegistro & " Equip.: " & O_SAU.O_sreCodEquipamento & " Colab.: " & mambNmPessoa)
                    Case Is > 2
                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                        MousePointer = MousePointerConstants.vbDefault
                        Exit Sub
                    Case Else
                        MousePointer = MousePointerConstants.vbDefault
                        Exit Sub
                End Select
            End If
        End With

        sMostraGrid()

        MousePointer = MousePointerConstants.vbDefault
        Exit Sub

' Any runtime error in the handler ends here, so the pointer is reset and the grid is not redrawn.
Err_cmdInclui:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Inclusão Equipamento")
        MousePointer = MousePointerConstants.vbDefault
    End Sub
	
    ''' <summary>
    ''' Prepares the PL1 picklist for the field given by Index. The chosen value comes back in
    ''' PL1_Change with the same index, and the hourglass set here is only cleared there or in
    ''' PL1_TrapError.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        MousePointer = MousePointerConstants.vbHourglass

        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Indice = Index
        Select Case Index
            Case 1
                PL1.Tipo = crEnumTipoPickList.eTPPickListTabela
                PL1.Titulo = "Riscos"
                PL1.TituloCol3 = "Fator Risco"
                PL1.Campo1 = "srsCodRisco"
                PL1.Campo2 = "srsDenominacao"
                PL1.Campo3 = "srsCodAgente"
                ' When fGetNroPackAtual returns 24 or more, risks whose srsHabilitado is neither 0
                ' nor null are left out of the list.
                If CR77Lib.oModObj.fGetNroPackAtual() >= 24 Then
                    ' The list is limited to risks of the company P_EmpExMed in the current risk
                    ' group, so the picklist never offers a risk from another group.
                    PL1.Sql = "SAU_CAD_RISCO WHERE srsCodEmpresa='" & CR77Lib.P_EmpExMed & "' AND srsCodGrupoRisco=" & CStr(mAmbCodGrupoRisco) & " AND (srsHabilitado = 0 OR srsHabilitado Is Null)"
                Else
                    PL1.Sql = "SAU_CAD_RISCO WHERE srsCodEmpresa='" & CR77Lib.P_EmpExMed & "' AND srsCodGrupoRisco=" & CStr(mAmbCodGrupoRisco)
                End If
                PL1.SqlOrdCod = "ORDER BY srsCodRisco ASC"
                PL1.SqlOrdAlfa = "ORDER BY srsDenominacao ASC"
            Case 2
                PL1.Tipo = crEnumTipoPickList.eTPPickListView
                PL1.Sql = "SAUTCUTL"
                PL1.Titulo = "Técnicas de Medição"
        End Select

        PL1.Ativa()
    End Sub
	
    ''' <summary>
    ''' Dispatches the toolbar keys. The Edit, Delete, Save and Include actions check the matching
    ''' MapRisco privilege first and do nothing if it is denied.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro
        Select Case Button.Key
            Case "SAI"
                Call VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapRisco, crEnumPrivilegios.ePrivInclusao, 0) Then Exit Sub
                sMostraTela(1)
                Call VB6Methods.DoEvents6()
            Case "EDITA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapRisco, crEnumPrivilegios.ePrivEdicao, 0) Then Exit Sub
                sMostraTela(0)
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapRisco, crEnumPrivilegios.ePrivExclusao, 0) Then Exit Sub
                ' Delete is disabled before the delete runs; only TWMpRsc_NodeClick enables it
                ' again, when a person node is selected.
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.eTBBExclui, crEnumTBBotaoStatus.eTBSDisabled)
                MousePointer = MousePointerConstants.vbHourglass
                With oSauMpRsc
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .NroFilial = mAmbNroFilial
                    .CodLotacao = mAmbCodLotacao
                    .CodCargo = mAmbCodCargo
                    .CodGrupoRisco = mAmbCodGrupoRisco
                    .CodRisco = mAmbCodRisco
                    ' The key uses mAmbCodPessoa as last set by TWMpRsc_NodeClick or
                    ' CRMATR1_Resposta, so the deleted person is the one selected last.
                    .DataRegistro = mAmbDataRegistro
                    .CodPessoa = mAmbCodPessoa
                    .Exclui()
                    ' Only a successful delete is audited and reloads the tree, but the three
                    ' events below are flagged whatever Retorno is.
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Mapa de Riscos/Exclui/Empresa/Filial/Lotação/Cargo/GrupoRisco/CodRisco/DataRegistro: " & CR77LibLogin.HSIS.CodEmpresa & "/" & CStr(O_SAU.S_mapNroFilial) & "/" & O_SAU.S_mapCodLotacao & "/" & O_SAU.S_mapCodCargo & "/" & CStr(O_SAU.S_mapCodGrupoRisco) & "/" & CStr(O_SAU.S_mapCodRisco) & "/" & O_SAU.S_mapDtRegistro & " Colab.: " & mambNmPessoa)
                        sCarregaRiscosPes()
                    End If
                    'Eventos S-1060 pode ter sido alterado
                    Call CR77Lib.oModObj.CR_f77CtrGerEventoAlt("S-1060")  'TSTMLM-1287
                    Call CR77Lib.oModObj.CR_f77CtrGerEventoAlt("S-2240")
                    Call CR77Lib.oModObj.CR_f77CtrGerEventoAlt("S-2241")
                    MousePointer = MousePointerConstants.vbDefault
                End With

            Case "SALVA"
                sSalva()
            Case "CANCELA"
                ' Cancelling an inclusion returns to mode 0 and locks the person selector and the
                ' tab; any other state redraws the screen through sMostraTela(0) before the mode
                ' is cleared.
                If lfModoEdicao = 1 Then
                    lfModoEdicao = 0
                    CRMATR1.CR_iBloqueado = True
                    SSTab1.Enabled = False
                    CRTBAR1.CR_SetBarra("1222200")
                    Exit Sub
                Else
                    sMostraTela(0)
                    CRTBAR1.CR_SetBarra("1222200")
                    lfModoEdicao = 0
                End If
        End Select

Sai_CRTBAR1_Clicado:
        MousePointer = MousePointerConstants.vbDefault
        Exit Sub

' Errors are shown and then resumed at the exit label, so the pointer is always restored.
TrataErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai_CRTBAR1_Clicado
    End Sub
	
    ''' <summary>
    ''' Saves the person's risk record: after INCLUI (mode 1) a new one for the person picked in
    ''' CRMATR1, after EDITA (mode 2) the record shown. The tree is then reloaded, as after a delete.
    ''' </summary>
    Private Sub sSalva()
        Dim iEpc, iEpi As Short
        ' GerProtecaoEpiEpc by EPC (0 none, 1 effective, 2 not due) * 3 + EPI (same), the codes
        ' sMostraTela reads back.
        Dim vtEpiEpc() As Short = {0, 3, 6, 2, 1, 8, 4, 7, 5}

        ' With no pending mode there is nothing to save; this also covers a second Save after a
        ' successful one, which sets the mode back to 0.
        If lfModoEdicao = 0 Then Exit Sub
        ' Both inclusion and edit are checked against the inclusion privilege here.
        If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapRisco, crEnumPrivilegios.ePrivInclusao, 0) Then Exit Sub

        On Error GoTo TrataErro

        ' A zero person code means no person is selected, either because none was chosen or
        ' because CRMATR1_Resposta reported a failure, so the save is refused with message 24.
        If mAmbCodPessoa = 0 Then
            Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
            Exit Sub
        End If

        MousePointer = MousePointerConstants.vbHourglass
        With oSauMpRsc
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = mAmbNroFilial
            .CodLotacao = mAmbCodLotacao
            .CodCargo = mAmbCodCargo
            .CodGrupoRisco = mAmbCodGrupoRisco
            .CodRisco = mAmbCodRisco
            .DataRegistro = mAmbDataRegistro
            .CodPessoa = mAmbCodPessoa

            ' The first option gives 0, the second 1, and any other state, including none
            ' selected, gives 2.
            .GerTipoExposicao = If(opGerExp(0).Value, 0, If(opGerExp(1).Value, 1, 2))
            .GerRiscoEliminado = chkRiscoElim.Value
            .GerDataEliminacaoRisco = If(VB6Methods.IsDate6(txeDataEliminacao.FormattedText), txeDataEliminacao.FormattedText, "")
            ' Within each kind, the effective box wins over the not-applicable box, so with both
            ' checked the code is 1, not 2.
            iEpc = If(chkProtEficaz.Value = CheckBoxConstants.vbChecked, 1, If(chkEPCNA.Value = CheckBoxConstants.vbChecked, 2, 0))
            iEpi = If(chkEpiEficaz.Value = CheckBoxConstants.vbChecked, 1, If(chkEPINA.Value = CheckBoxConstants.vbChecked, 2, 0))
            ' For example, EPC effective (1) and EPI not applicable (2) give index 1 * 3 + 2 = 5,
            ' and vtEpiEpc(5) = 8 is stored.
            .GerProtecaoEpiEpc = vtEpiEpc(iEpc * 3 + iEpi)
            ' Packs two flags into one value: EPI not used adds 1 and EPC not used adds 2, so with
            ' both boxes checked the stored value is 3.
            .GerEpiNaoUsado = chkEpiNaoUsado.Value + 2 * chkEpcNaoUsado.Value
            .Insalubridade = chkInsal.Value
            .Periculosidade = chkPeric.Value
            .AposEspecial = chkAposEsp.Value
            .GerIntensConcentracao = txIntensConcentracao.Text
            .GerTecnicaUtilizada = txDenomTecnica.Text
            ' The long texts are kept in 250-character columns.
            .GerDescricaoRisco = Mid(txDescrRisco.Text, 1, 250)
            .GerDescricaoRisco1 = Mid(txDescrRisco.Text, 251, 250)
            .GerDescricaoRisco2 = Mid(txDescrRisco.Text, 501, 250)
            .GerDescricaoRisco3 = Mid(txDescrRisco.Text, 751, 250)
            .GerDescricaoRisco4 = Mid(txDescrRisco.Text, 1001, 250)
            ' The last piece takes the rest of the text with no length limit; a 1300-character
            ' text puts characters 1251 to 1300 here, while a text of 250 characters or fewer
            ' leaves pieces 1 to 5 empty.
            .GerDescricaoRisco5 = Mid(txDescrRisco.Text, 1251)
            .GerCausa = Mid(txCausaRisco.Text, 1, 250)
            .GerCausa1 = Mid(txCausaRisco.Text, 251, 250)
            .GerCausa2 = Mid(txCausaRisco.Text, 501, 250)
            .GerCausa3 = Mid(txCausaRisco.Text, 751, 250)
            .GerCausa4 = Mid(txCausaRisco.Text, 1001, 250)
            .GerCausa5 = Mid(txCausaRisco.Text, 1251)
            .GerObservacao = Mid(txObserv.Text, 1, 250)
            .GerObservacao1 = Mid(txObserv.Text, 251, 250)
            .GerObservacao2 = Mid(txObserv.Text, 501, 250)
            .GerObservacao3 = Mid(txObserv.Text, 751, 250)
            .GerObservacao4 = Mid(txObserv.Text, 1001, 250)
            .GerObservacao5 = Mid(txObserv.Text, 1251)

            ' Salva reports a key that already exists (inclusion) or is missing (edit) itself.
            .BuscaChave()
            ' Salva(1) inserts and Salva(2) updates. A nonzero Retorno skips the audit, the event
            ' flags and the reload and keeps the mode, so the user can correct the data and save
            ' again.
            .Salva(If(lfModoEdicao = 1, 1, 2))
            If .Retorno <> 0 Then GoTo Sai_sSalva
        End With

        CR77Lib.oAudit.CR_Registra("Mapa de Riscos/" & If(lfModoEdicao = 1, "Inclui", "Altera") & "/Empresa/Filial/Lotação/Cargo/GrupoRisco/CodRisco/DataRegistro: " & CR77LibLogin.HSIS.CodEmpresa & "/" & CStr(O_SAU.S_mapNroFilial) & "/" & O_SAU.S_mapCodLotacao & "/" & O_SAU.S_mapCodCargo & "/" & CStr(O_SAU.S_mapCodGrupoRisco) & "/" & CStr(O_SAU.S_mapCodRisco) & "/" & O_SAU.S_mapDtRegistro & " Colab.: " & mambNmPessoa)
        ' As the delete does, the eSocial events of the risk map are marked as changed.
        Call CR77Lib.oModObj.CR_f77CtrGerEventoAlt("S-1060")
        Call CR77Lib.oModObj.CR_f77CtrGerEventoAlt("S-2240")
        Call CR77Lib.oModObj.CR_f77CtrGerEventoAlt("S-2241")

        ' The mode is cleared before the reload, so Form_QueryUnload no longer asks to save.
        lfModoEdicao = 0
        sCarregaRiscosPes()
        ' Jumping past TrataErro keeps the error handler from running on a successful save.
        GoTo Sai_sSalva

TrataErro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Salva")
Sai_sSalva:
        MousePointer = MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Sets up the toolbar, tabs, combos, equipment grid and person selector from the mAmb* fields,
    ''' then loads the persons' risks. Any failure unloads the form.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Dim laCod As Short

        ' This call runs before On Error is set, so an error in it is not handled by
        ' Err_Form_Load.
        Call CR77Lib.setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon

        On Error GoTo Err_Form_Load

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")

        Me.Top = 2300
        Me.Left = 350

        SSTab1.TabVisible(1) = False
        SSTab1.TabVisible(2) = False
        SSTab1.TabVisible(3) = False
        SSTab1.TabVisible(4) = False
        SSTab1.TabVisible(5) = False
        SSTab1.TabVisible(6) = False
        SSTab1.TabVisible(7) = False
        SSTab1.TabVisible(8) = False
        SSTab1.TabVisible(9) = False
        SSTab1.TabVisible(10) = False
        SSTab1.TabVisible(11) = False
        SSTab1.TabVisible(12) = False

        ' Of SSTab2 only tab 1 stays visible, and it is selected.
        SSTab2.TabVisible(0) = False
        SSTab2.TabVisible(2) = False
        SSTab2.Tab = 1

        ' Both data objects need the connection and class before any search, save or delete made
        ' later by the handlers.
        With oSauMpRsc
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With
        With oSauMpRscEqp
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        'Carrega combo grupo risco
        cbGrupoRisco.AddItem("1 - Riscos Físicos", -1)
        cbGrupoRisco.AddItem("2 - Riscos Químicos", -1)
        cbGrupoRisco.AddItem("3 - Riscos Biológicos", -1)
        cbGrupoRisco.AddItem("4 - Riscos Ergonômicos", -1)
        cbGrupoRisco.AddItem("5 - Riscos Mecânicos/Acidentes", -1)
        cbGrupoRisco.AddItem("6 - Riscos Perigosos", -1)
        cbGrupoRisco.AddItem("7 - Associação de Fatores de Risco", -1)
        cbGrupoRisco.AddItem("8 - Outros Fatores de Risco", -1)
        cbGrupoRisco.AddItem("9 - Ausência de Fatores de Risco", -1)

        lblCodLotacao.Caption = "Cód.Lotação: " & mAmbCodLotacao
        lblNomeLotacao.Caption = "Nome Lotação: " & mAmbNomeLotacao
        lblCodCargo.Caption = "Cód.Cargo: " & mAmbCodCargo
        lblNomeCargo.Caption = "Nome Cargo: " & mAmbNomeCargo
        txeData.Text = CStr(mAmbDataRegistro)
        cbGrupoRisco.ListIndex = mAmbCodGrupoRisco - 1
        txCodRisco.Text = CStr(mAmbCodRisco)
        lblNomeRisco.Caption = mAmbNomeRisco

        'inicializa grid de equipamentos
        grEquip.Cols = 11
        ' The number of rows fills the grid height at 220 twips per row; a grid 2200 twips high
        ' gets 10 rows.
        grEquip.Rows = CInt(grEquip.Height / 220)

        grEquip.set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grEquip.set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grEquip.set_FixedAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grEquip.set_FixedAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grEquip.set_FixedAlignment(4, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grEquip.set_FixedAlignment(5, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grEquip.set_FixedAlignment(6, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grEquip.set_FixedAlignment(7, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grEquip.set_FixedAlignment(8, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grEquip.set_FixedAlignment(9, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grEquip.set_FixedAlignment(10, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)

        grEquip.set_ColWidth(0, 1300)
        grEquip.set_ColWidth(1, 4000)
        grEquip.set_ColWidth(2, 2000)
        grEquip.set_ColWidth(3, 1800)
        grEquip.set_ColWidth(4, 1000)
        grEquip.set_ColWidth(5, 1000)
        grEquip.set_ColWidth(6, 1000)
        grEquip.set_ColWidth(7, 1000)
        grEquip.set_ColWidth(8, 1000)
        grEquip.set_ColWidth(9, 1000)
        grEquip.set_ColWidth(10, 1000)

        '   Carrega combo filiais
        CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 0)

        ' A nonzero branch is selected and locked so the user cannot switch it. If no entry
        ' matches, the combo keeps its current selection and stays enabled. Branch 0 selects the
        ' first entry.
        If mAmbNroFilial Then
            For laCod = 0 To cbFilial.ListCount - 1
                ' Val reads the leading "TODAS" entry as 0, so it never matches.
                If Val(cbFilial.List(laCod)) = mAmbNroFilial Then
                    cbFilial.ListIndex = laCod
                    cbFilial.Enabled = False
                    Exit For
                End If
            Next laCod
        Else
            cbFilial.ListIndex = 0
        End If

        ' The person selector is started for individual persons with Situacao 0 and selection
        ' allowed; if it cannot start, the form is closed.
        With CRLibMatric.MATRIC
            .Cadastro = crEnumTipoCadastro.eCadPessoas
            .Pessoa = crEnumTipoPessoa.ePFisica
            .Situacao = 0
            .PermiteSelecao = True
            If Not CRLibMatric.CR_fStartMATRIC(CRMATR1) Then GoTo Sai_Form_Load
        End With

        'Carrega os riscos pessoa
        sCarregaRiscosPes()
        ' Exit Sub stops a successful load from reaching the unload at Sai_Form_Load.
        Exit Sub

' After an error is reported, execution falls through into Sai_Form_Load, so a failed load always
' closes the form.
Err_Form_Load:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")

Sai_Form_Load:
        Call VB6Methods.Unload6(Me)
    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Call CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
    End Sub

    ''' <summary>
    ''' On success, stores the person code used as the record key and the "matricula-name" text that
    ''' the audit entries append.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        Call VB6Methods.DoEvents6()

        If Status Then
            mAmbCodPessoa = CRMATR1.CR_oCodPessoa
            mambNmPessoa = CRMATR1.CR_oMatricula & "-" & CRMATR1.CR_oNomePessoa

            sSetEdicao()
        Else
            ' A failed selection clears the code, which makes sSalva reject the save.
            mAmbCodPessoa = 0
        End If
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload
        ' In any pending mode, answering Yes triggers the toolbar's Save and cancels this close;
        ' answering No lets the form close and drops the edits.
        If lfModoEdicao Then
            If VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.eTBBSalva)
                Cancel = True
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        On Error Resume Next

        MousePointer = MousePointerConstants.vbHourglass
        MousePointer = MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Column 0 holds the equipment code, so Delete is enabled only on rows that have one.
    ''' Selecting that column also leaves the grid's current column at 0.
    ''' </summary>
    Private Sub grEquip_Click() Handles grEquip.Click
        grEquip.Col = 0
        If Trim(grEquip.Text) = "" Then
            cmdExclui.Enabled = False
        Else
            cmdExclui.Enabled = True
        End If
    End Sub
	
    ''' <summary>
    ''' Loads the clicked row into the O_SAU fields, lets the user change it in the dialog and saves
    ''' it as an update. Rows without a code are ignored.
    ''' </summary>
    Private Sub grEquip_DblClick() Handles grEquip.DblClick

        grEquip.Col = 0
        If Trim(grEquip.Text) = "" Then
            cmdExclui.Enabled = False
            Exit Sub
        End If

        On Error GoTo Err_grEquip_DblClick

        MousePointer = MousePointerConstants.vbHourglass

        O_SAU.O_sreCodEquipamento = grEquip.Text
        grEquip.Col = 1
        O_SAU.O_sreDenomEquip = grEquip.Text
        grEquip.Col = 2
        O_SAU.O_sreTipoEquipamento = grEquip.Text
        grEquip.Col = 3
        O_SAU.O_sreNroCaEpi = grEquip.Text
        grEquip.Col = 4
        ' Columns 4 to 9 map "S" to 1, "N" to 2 and any other text to 0, which is the scale the
        ' dialog reads.
        If grEquip.Text = "S" Then
            O_SAU.O_sreMedProt = 1
        ElseIf grEquip.Text = "N" Then
            O_SAU.O_sreMedProt = 2
        Else
            O_SAU.O_sreMedProt = 0
        End If
        grEquip.Col = 5
        If grEquip.Text = "S" Then
            O_SAU.O_sreCondFunc = 1
        ElseIf grEquip.Text = "N" Then
            O_SAU.O_sreCondFunc = 2
        Else
            O_SAU.O_sreCondFunc = 0
        End If
        grEquip.Col = 6
        If grEquip.Text = "S" Then
            O_SAU.O_srePrzValid = 1
        ElseIf grEquip.Text = "N" Then
            O_SAU.O_srePrzValid = 2
        Else
            O_SAU.O_srePrzValid = 0
        End If
        grEquip.Col = 7
        If grEquip.Text = "S" Then
            O_SAU.O_srePerTroca = 1
        ElseIf grEquip.Text = "N" Then
            O_SAU.O_srePerTroca = 2
        Else
            O_SAU.O_srePerTroca = 0
        End If
        grEquip.Col = 8
        If grEquip.Text = "S" Then
            O_SAU.O_sreHigien = 1
        ElseIf grEquip.Text = "N" Then
            O_SAU.O_sreHigien = 2
        Else
            O_SAU.O_sreHigien = 0
        End If
        grEquip.Col = 9
        If grEquip.Text = "S" Then
            O_SAU.O_sreUsoInit = 1
        ElseIf grEquip.Text = "N" Then
            O_SAU.O_sreUsoInit = 2
        Else
            O_SAU.O_sreUsoInit = 0
        End If
        grEquip.Col = 10
        ' Column 10 differs from the others: empty gives 0, "S" gives 1, and any other text, not
        ' only "N", gives 2.
        If grEquip.Text = "" Then
            O_SAU.O_sreESEficacia = 0
        Else
            If grEquip.Text = "S" Then
                O_SAU.O_sreESEficacia = 1
            Else
                O_SAU.O_sreESEficacia = 2
            End If
        End If

        O_SAU.O_sreModoOperacao = 0
        Call f76MapaRiscoEquipIndiv.Show(1, Nothing)
        Call VB6Methods.DoEvents6()
        Me.Refresh()

        If O_SAU.O_sreCodRetorno Then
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
                .NroCaEpi = O_SAU.O_sreNroCaEpi
                .ESReqEPIMedProtecao = O_SAU.O_sreMedProt
                .ESReqEPICodFuncionamento = O_SAU.O_sreCondFunc
                .ESReqEPIPrazoValidade = O_SAU.O_srePrzValid
                .ESReqEPIPeriodoTroca = O_SAU.O_srePerTroca
                .ESReqEPIHigienizacao = O_SAU.O_sreHigien
                .ESReqEPIUsoIninterrupto = O_SAU.O_sreUsoInit
                .ESEficaciaEpiEpc = O_SAU.O_sreESEficacia

                .BuscaChave()
                ' Salva(2) updates the existing equipment row, and the grid is redrawn only when
                ' Retorno is 0. The Retorno handling otherwise matches cmdInclui_Click.
                .Salva(2)
                Select Case .Retorno
                    Case 0
                        sMostraGrid()
                    Case Is > 2
                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                        MousePointer = MousePointerConstants.vbDefault
                        Exit Sub
                    Case Else
                        MousePointer = MousePointerConstants.vbDefault
                        Exit Sub
                End Select
            End With
        End If

        MousePointer = MousePointerConstants.vbDefault
        Exit Sub

Err_grEquip_DblClick:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
        MousePointer = MousePointerConstants.vbDefault
    End Sub

    Private Sub opGerExp_Click(ByRef Index As Short)
        Call sSetEdicao()
    End Sub
	
    ''' <summary>
    ''' Receives the picklist result for the index set in cmdPLst_Click. A false Status means the
    ''' choice was cancelled, so only the pointer is reset.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Not Status Then
            MousePointer = MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice
            Case 1
                txCodRisco.Text = PL1.Retorno1
                lblNomeRisco.Caption = PL1.Retorno2
                ' The chosen risk becomes part of the record key, so later saves use the new risk
                ' code.
                mAmbCodRisco = CShort(txCodRisco.Text)
            Case 2
                ' For measurement techniques only the name is kept; the code returned by the
                ' picklist is not stored.
                txDenomTecnica.Text = PL1.Retorno2
        End Select

        MousePointer = MousePointerConstants.vbDefault
    End Sub
	
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = MousePointerConstants.vbDefault
    End Sub
	
    ''' <summary>
    ''' Double-clicking the tree acts as the Edit button, but only while that button is enabled,
    ''' that is, after a person node has been clicked.
    ''' </summary>
    Private Sub TWMpRsc_DblClick() Handles TWMpRsc.DblClick
        If CRTBAR1.CR_BotaoAtivo(crEnumTBBotoes.eTBBEdita) Then CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.eTBBEdita)
    End Sub
	
    Private Sub TWMpRsc_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWMpRsc.NodeClick
        On Error Resume Next
        Dim laPos As Short

        ' Nodes whose tag starts with "+" are person nodes, and the rest of the tag is the person
        ' code; tag "+125" sets mAmbCodPessoa to 125 and enables Edit and Delete. Any other node
        ' disables both.
        If Strings.Left(Node.Tag, 1) <> "+" Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.eTBBExclui, crEnumTBBotaoStatus.eTBSDisabled)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.eTBBEdita, crEnumTBBotaoStatus.eTBSDisabled)
        ElseIf Strings.Left(Node.Tag, 1) = "+" Then
            laPos = 1
            mAmbCodPessoa = CShort(Mid(Node.Tag, laPos + 1))
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.eTBBExclui, crEnumTBBotaoStatus.eTBSEnabled)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.eTBBEdita, crEnumTBBotaoStatus.eTBSEnabled)
        End If
    End Sub
	
    ''' <summary>
    ''' This handler and the other Change handlers below route every edit of a text field through
    ''' sSetEdicao.
    ''' </summary>
    Private Sub txCausaRisco_Change() Handles txCausaRisco.Change
        Call sSetEdicao()
    End Sub
	
    Private Sub txDenomTecnica_Change() Handles txDenomTecnica.Change
        Call sSetEdicao()
    End Sub
	
    Private Sub txDescrRisco_Change() Handles txDescrRisco.Change
        Call sSetEdicao()
    End Sub
	
    Private Sub txeDataEliminacao_Change() Handles txeDataEliminacao.Change
        Call sSetEdicao()
    End Sub

    Private Sub txIntensConcentracao_Change() Handles txIntensConcentracao.Change
        Call sSetEdicao()
    End Sub
	
    Private Sub txObserv_Change() Handles txObserv.Change
        Call sSetEdicao()
    End Sub
End Class
