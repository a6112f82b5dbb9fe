' Event handlers for the form that edits one safety equipment record. The toolbar handler closes
' the form, cancels the edit, or checks the fields, copies every control into oEquip and saves it.
' The picklist buttons load the shared PL1 control, and PL1_Change writes the chosen code and
' description back to the form. The many change and click handlers move the form into edit mode.
' lfModoEdicao is shared across all of them: 0 means no pending edit, 1 a new record, 2 a changed
' one. lfLoading and lfTbVz silence change tracking while the form fills its own controls.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports VBLibrary.VBRUN
Imports CRToolBar80
Imports CRPLst80
Partial Friend Class f76EquipSegurancaEdita
    Inherits VB6Form

    ''' <summary>
    ''' Sets up the one shared PL1 control for the list picked by Index and opens it. PL1.Indice
    ''' keeps the index, so PL1_Change receives the same number and knows which field to fill. The
    ''' hourglass set here is turned back to the default in PL1_Change or PL1_TrapError.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Me.MousePointer = MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Indice = Index

        ' For the code/description lists, Sql gets only a short list key such as TPEQUIP. For the
        ' manufacturer list it gets a table with a WHERE clause, plus the column names and the two
        ' orderings PL1 can sort by.
        Select Case Index
            Case 0
                PL1.Tipo = crEnumTipoPickList.crTipoCodigoDescricao
                PL1.Titulo = "Tipos de Equipamentos"
                PL1.Sql = "TPEQUIP"
            Case 1
                PL1.Tipo = crEnumTipoPickList.crTipoCodigoRazaoSocial
                PL1.Titulo = "Fabricantes/Fornecedores"
                PL1.Campo1 = "feqCodFabricante"
                PL1.Campo2 = "feqRazaoSocial"
                ' Single quotes in P_EmpEquip are doubled, so the company code stays inside the
                ' SQL string literal.
                PL1.Sql = "SAU_FABR_EQUIP WHERE feqCodEmpresa = '" & Replace(P_EmpEquip, "'", "''") & "'"
                PL1.SqlOrdCod = "ORDER BY feqCodFabricante ASC"
                PL1.SqlOrdAlfa = "ORDER BY feqRazaoSocial ASC"
            Case 2 'PICKLIST DE TIPO DE QUANTIDADE DE EQUIPAMENTO
                PL1.Tipo = crEnumTipoPickList.crTipoCodigoDescricao
                PL1.Titulo = "Tipos de Quantidade"
                PL1.Sql = "TPQTDE"
            Case 3 ' Tipo de agente
                PL1.Tipo = crEnumTipoPickList.crTipoCodigoDescricao
                PL1.Titulo = "Tipo de Agentes"
                PL1.Sql = "TPAGENTE"
            Case 4 ' Classe de uso
                PL1.Tipo = crEnumTipoPickList.crTipoCodigoDescricao
                PL1.Titulo = "Classes de Uso"
                PL1.Sql = "CLASSEAG"
        End Select

        PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Handles the toolbar keys SAI (close), SALVA (save) and CANCELA (cancel). Any runtime error
    ''' jumps to Trata_Erro, which shows it and resumes at Sai, so the mouse pointer is always put
    ''' back.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
        Dim lsTpEquip As String
        Dim lbAud As Boolean

        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "SALVA"
                ' Only a new (1) or changed (2) record is saved.
                If lfModoEdicao = 0 Then Exit Sub
                ' Without the change privilege for equipment, nothing is saved and the toolbar's
                ' Cancel button is pressed instead.
                If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadEquip, CRSegMgr80.crEnumPrivilegios.crPrivAltera, 0) Then
                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancel)
                    Exit Sub
                End If

                ' Checks run in order and stop at the first failure. Each failure shows a numbered
                ' message, switches to the first tab and focuses the field.
                If Trim(txCodEquip.Text) = "" Then
                    oErr.CR_Msg(13, 16, "Crítica")
                    SSTab1.Tab = 0
                    txCodEquip.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenominacao.Text) = "" Then
                    oErr.CR_Msg(14, 16, "Crítica")
                    SSTab1.Tab = 0
                    txDenominacao.SetFocus()
                    Exit Sub
                End If
                If Trim(txTipEquip.Text) = "" Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    SSTab1.Tab = 0
                    ' The type comes from the picklist, so focus goes to picklist button 0 rather
                    ' than to the text box.
                    cmdPlst(0).SetFocus()
                    Exit Sub
                End If
                ' Each of the five masked dates must be blank or a real date; a single message
                ' covers all of them.
                If Not fDataValida(txeValidadeCA) Or Not fDataValida(txeValidadeCRF) Or Not fDataValida(txeValidadeCRI) _
                   Or Not fDataValida(txeFabricacao) Or Not fDataValida(txeUltAfericao) Then
                    oErr.CR_Msg(22, 16, "Crítica")
                    SSTab1.Tab = 0
                    Exit Sub
                End If

                Me.MousePointer = MousePointerConstants.vbHourglass
                ' The trimmed, upper-cased type picks the branches below: "EXT" for the
                ' fabrication date, "AUDIOM" for the thresholds.
                lsTpEquip = UCase(Trim(txTipEquip.Text))

                With oEquip
                    .CodEmpresa = P_EmpEquip
                    .CodEquipamento = txCodEquip.Text
                    .Denominacao = txDenominacao.Text
                    .EquipDescartavel = chkDesabilitada.Value
                    .TipoEquipamento = txTipEquip.Text
                    ' Val reads the leading number and ignores the rest, so "12a" gives 12 and
                    ' blank or non-numeric text gives 0.
                    .ValidadeEquipamento = Val(txValidade.Text)
                    ' Option 0 is stored as 1 and option 1 as 2, as sMostraTela reads them back;
                    ' the same holds for the extinguisher and hose options below.
                    .TpValidade = If(opTpValidade(0).Value, 1, 2)
                    .NroCA = txNroCA.Text
                    .ValidadeCA = fData(txeValidadeCA)
                    .NroCRF = txNroCRF.Text
                    .ValidadeCRF = fData(txeValidadeCRF)
                    .NroCRI = txNroCRI.Text
                    .ValidadeCRI = fData(txeValidadeCRI)
                    ' The description and the notes are stored in four parts of 250 characters.
                    .DescrEquipamento1 = Mid(txDescrEquip.Text, 1, 250)
                    .DescrEquipamento2 = Mid(txDescrEquip.Text, 251, 250)
                    .DescrEquipamento3 = Mid(txDescrEquip.Text, 501, 250)
                    .DescrEquipamento4 = Mid(txDescrEquip.Text, 751, 250)
                    .Obs1 = Mid(txObservacao.Text, 1, 250)
                    .Obs2 = Mid(txObservacao.Text, 251, 250)
                    .Obs3 = Mid(txObservacao.Text, 501, 250)
                    .Obs4 = Mid(txObservacao.Text, 751, 250)
                    .ExtNroCilindro = txNroCilindro.Text
                    ' A capacity that is not numeric is saved as 0 rather than raising an error.
                    .ExtCapacidade = If(IsNumeric(txCapacidade.Text), CDbl(txCapacidade.Text), 0)
                    ' Form_Load adds "kg" at index 0 and "l" at index 1, so litres are saved as
                    ' "2" and anything else as "1".
                    .ExtTipoCapacidade = If(cbTpCapacidade.ListIndex = 1, "2", "1")
                    ' One column holds the manufacture date of an extinguisher and the last
                    ' calibration date of any other type.
                    .ExtDataFabricacao = If(lsTpEquip = "EXT", fData(txeFabricacao), fData(txeUltAfericao))
                    .ExtTipoAgente = txTipoAgente.Text
                    .ExtClasseUso = txClasseUso.Text
                    .ExtValidadeCil = Val(txExtValidadeCil.Text)
                    .ExtTpValidadeCil = If(opExtTpValidadeCil(0).Value, 1, 2)
                    .ExtValidadeTH = Val(txExtValidadeTH.Text)
                    .ExtTpValidadeTH = If(opExtTpValidadeTH(0).Value, 1, 2)
                    .ExtValidadeInspecao = Val(txExtValidadeInspecao.Text)
                    .ExtTpValidadeInspecao = If(opExtTpValidadeInspecao(0).Value, 1, 2)
                    .MangDiametro = txMangueira.Text
                    .MangValidadeTH = Val(txMangValidadeTH.Text)
                    .MangTpValidadeTH = If(opMangTpValidadeTH(0).Value, 1, 2)
                    .MangValidadeInspecao = Val(txMangValidadeInspecao.Text)
                    .MangTpValidadeInspecao = If(opMangTpValidadeInspecao(0).Value, 1, 2)
                    .CodFabricante = txCodFabricante.Text
                    ' The quantity type is kept in Reserva.
                    .Reserva = txTipoQuantidade.Text
                    ' Audiometer thresholds, boxes in the order sMostraTela fills them; a blank box
                    ' (and any threshold of another type) is stored as NULL through 9999.
                    lbAud = (lsTpEquip = "AUDIOM")
                    ' The ten air-conduction boxes txLA(0) to txLA(9) map in order to the
                    ' frequency fields 025 up to 160.
                    .LimAereo025 = fLimite(lbAud, txLA(0).Text) : .LimAereo05 = fLimite(lbAud, txLA(1).Text)
                    .LimAereo10 = fLimite(lbAud, txLA(2).Text) : .LimAereo20 = fLimite(lbAud, txLA(3).Text)
                    .LimAereo30 = fLimite(lbAud, txLA(4).Text) : .LimAereo40 = fLimite(lbAud, txLA(5).Text)
                    .LimAereo60 = fLimite(lbAud, txLA(6).Text) : .LimAereo80 = fLimite(lbAud, txLA(7).Text)
                    .LimAereo120 = fLimite(lbAud, txLA(8).Text) : .LimAereo160 = fLimite(lbAud, txLA(9).Text)
                    ' LimOsseo025, 080, 120 and 160 are set to 9999 directly; txLO(0) and the
                    ' boxes past txLO(6) are not read.
                    .LimOsseo025 = 9999
                    .LimOsseo05 = fLimite(lbAud, txLO(1).Text) : .LimOsseo10 = fLimite(lbAud, txLO(2).Text)
                    .LimOsseo20 = fLimite(lbAud, txLO(3).Text) : .LimOsseo30 = fLimite(lbAud, txLO(4).Text)
                    .LimOsseo40 = fLimite(lbAud, txLO(5).Text) : .LimOsseo60 = fLimite(lbAud, txLO(6).Text)
                    .LimOsseo80 = 9999 : .LimOsseo120 = 9999 : .LimOsseo160 = 9999

                    ' BuscaChave is called on the filled object before Salva, which receives the
                    ' edit mode.
                    .BuscaChave()
                    ' Mode 1 refuses an existing code (15) and mode 2 a missing one (45).
                    .Salva(lfModoEdicao)
                    ' A Retorno above 2 is shown as a message with that number. Zero means
                    ' success: it is audited and the record is shown again through sMostraTela(3).
                    ' Any other value (1, 2 or below 0) presses Cancel.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        ' Example: a new code EQ01 is logged as "Equipamentos de
                        ' Segurança/Inclui/: EQ01".
                        oAudit.CR_Registra("Equipamentos de Segurança/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/: " & txCodEquip.Text)
                        sMostraTela(3)
                    Else
                        CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancel)
                    End If
                End With

            Case "CANCELA"
                ' A new record being cancelled closes the form; a stored one is read again.
                If lfModoEdicao = 1 Then
                    ' The mode is cleared before unloading, so the save prompt in Form_QueryUnload
                    ' does not appear for a new record being cancelled.
                    lfModoEdicao = 0
                    VB6Methods.Unload6(Me)
                    Exit Sub
                End If
                sMostraTela(3)

        End Select

' Shared exit, reached after a normal case or through Resume Sai from the error handler.
Sai:
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai
    End Sub

    ' A masked date box left blank counts as valid; a filled one must hold a date.
    Private Function fDataValida(ByVal pCampo As VB6MaskEdBox) As Boolean
        ' ClipText leaves out the mask literals, so a box that shows only its mask counts as blank
        ' and is accepted.
        Return Trim(pCampo.ClipText) = "" OrElse oLib.CR_fIsDate(pCampo.FormattedText)
    End Function

    ' The date typed in a masked box, or "" (stored as NULL) when it is blank.
    Private Function fData(ByVal pCampo As VB6MaskEdBox) As String
        Return If(Trim(pCampo.ClipText) = "", "", pCampo.FormattedText)
    End Function

    ' An audiometer threshold: 9999 (NULL) for a blank box or when the equipment is no audiometer.
    Private Function fLimite(ByVal pAudiometro As Boolean, ByVal pTexto As String) As Short
        ' Example: on an audiometer, "25" gives 25 and "" gives 9999. Non-numeric text such as
        ' "abc" gives 0 through Val. On any other type, every box gives 9999.
        Return If(pAudiometro AndAlso Trim(pTexto) <> "", CShort(Val(pTexto)), CShort(9999))
    End Function

    ''' <summary>
    ''' Prepares the form. The database connection and type are set on oEquip and oSauFabEqEq before
    ''' sMostraTela runs. lfLoading stays True while controls are filled, so their change handlers
    ''' do not mark the record as edited.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        Me.Icon = FMDI.Icon

        ' From here on, an error shows a message and unloads the form instead of leaving it half
        ' built.
        On Error GoTo TrataErro

        CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002200")

        With oEquip
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With oSauFabEqEq
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        lfLoading = True

        lblTipoAgente.Caption = ""
        lblClasseUso.Caption = ""
        lblFabricante.Caption = ""
        lblTipoQuantidade.Caption = ""
        lblTipoEquipamento.Caption = ""

        ' The order of these items matters, because the save maps ListIndex 1 to capacity type
        ' "2".
        cbTpCapacidade.AddItem("kg", -1)
        cbTpCapacidade.AddItem("l", -1)
        cbTpCapacidade.ListIndex = 0

        ' A P_eqiModoabre of 0 opens a blank record and enables cmdIncProx. Any other value puts
        ' P_eqiCodEquip into the code box and loads that record through sMostraTela(0).
        If P_eqiModoabre = 0 Then ' Incluir
            sMostraTela(1)
            cmdIncProx.Enabled = True
        Else
            txCodEquip.Text = P_eqiCodEquip
            sMostraTela(0)

        End If

Sai:
        ' Clearing lfLoading turns change tracking on for the user's own edits.
        lfLoading = False
        Exit Sub

TrataErro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")
        VB6Methods.Unload6(Me)

    End Sub

    ''' <summary>
    ''' While an edit is pending, answering Yes presses Save and cancels the unload, so the form
    ''' stays open with the save result. Answering No lets it close and drops the edits.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload

        If Me.lfModoEdicao Then

            If VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalvar)
                Cancel = True
                Exit Sub
            End If

        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload

        On Error Resume Next

        Me.MousePointer = MousePointerConstants.vbHourglass

        Me.MousePointer = MousePointerConstants.vbDefault

    End Sub

    Private Sub frESRequisitosEPI_DragDrop(ByRef Source As Object, ByRef X As Single, ByRef Y As Single)

    End Sub

    ''' <summary>
    ''' Same pattern as every change and click handler below. It ignores events while loading or
    ''' while lfTbVz is set. It leaves a new record (mode 1) as it is, so it is not turned into an
    ''' update. Otherwise it sets mode 2 and enables Save and Cancel.
    ''' </summary>
    Private Sub opESReqEPICodFuncionamento_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub
        ' Without this check, editing a new record would switch it to mode 2, and Salva would then
        ' refuse the missing code.
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub opESReqEPIHigienizacao_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub opESReqEPIMedProtecao_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub opESReqEPIPeriodoTroca_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub opESReqEPIPrazoValidade_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub opExtTpValidadeCil_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub opExtTpValidadeInspecao_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub opExtTpValidadeTH_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub opMangTpValidadeInspecao_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub opMangTpValidadeTH_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    ''' <summary>
    ''' PL1_Change selects one of these options when a type is picked, so choosing a type also marks
    ''' the record as changed through this handler.
    ''' </summary>
    Private Sub opTpEquip_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub opTpValidade_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    ''' <summary>
    ''' Receives the picklist result. Status False means nothing was chosen, so only the pointer is
    ''' reset. Indice is the index given in cmdPLst_Click. Retorno1 holds the code and Retorno2 the
    ''' description.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        Dim lsNumCRF As String = ""
        Dim lsValCRF As String
        Dim lsNumCRI As String = ""
        Dim lsValCRI As String

        Dim lsAux As String = ""

        If Not Status Then Me.MousePointer = MousePointerConstants.vbDefault : Exit Sub

        Select Case Indice
            Case 0 ' tipo de equipamento
                txTipEquip.Text = PL1.Retorno1
                lblTipoEquipamento.Caption = PL1.Retorno2

                ' The character returned for the type picks option 0, 1 or 2 for "1", "2" or "9".
                ' Any other value clears all three options.
                lsAux = oModObj.CR_fGetCodPteCarac("TPEQUIP", txTipEquip.Text, 0)
                If lsAux = "1" Then
                    opTpEquip(0).Value = True
                ElseIf lsAux = "2" Then
                    opTpEquip(1).Value = True
                ElseIf lsAux = "9" Then
                    opTpEquip(2).Value = True
                Else
                    opTpEquip(0).Value = False
                    opTpEquip(1).Value = False
                    opTpEquip(2).Value = False
                End If

            Case 1 ' fabricante
                txCodFabricante.Text = PL1.Retorno1
                lblFabricante.Caption = PL1.Retorno2

                ' The certificate check is skipped only when CustomID is "CST0065" and the type is
                ' EXT or MANG. Otherwise CR_fGetRegFabrEquip fills the four local values by
                ' reference. When it returns True and any of them differs from the form, the user
                ' is asked. AndAlso makes the lookup run only after the first test passes.
                If Not (HSIS.CustomID = "CST0065" And _
                   ((UCase(Trim(txTipEquip.Text)) = "EXT") Or _
                    (UCase(Trim(txTipEquip.Text)) = "MANG"))) AndAlso _
                   (oModObj.CR_fGetRegFabrEquip(P_EmpEquip, txCodFabricante.Text, lsNumCRF, lsValCRF, lsNumCRI, lsValCRI)) AndAlso _
                   ((txNroCRF.Text <> lsNumCRF) Or _
                    (txeValidadeCRF.FormattedText <> lsValCRF) Or _
                    (txNroCRI.Text <> lsNumCRI) Or _
                    (txeValidadeCRI.FormattedText <> lsValCRI)) Then

                    Dim lsMsg As String = "Os certificados de registro (CRF e/ou CRI) do fabricante estão diferentes. Atualiza?"
                    ' Answering No keeps the new manufacturer code but leaves the form's CRF and
                    ' CRI values as they were.
                    If VB6Methods.MsgBox6(lsMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") <> MsgBoxResult.Yes Then Me.MousePointer = MousePointerConstants.vbDefault : Exit Sub

                    txNroCRF.Text = lsNumCRF
                    txeValidadeCRF.Text = lsValCRF
                    txNroCRI.Text = lsNumCRI
                    txeValidadeCRI.Text = lsValCRI
                End If
            Case 2 ' Tipo de Quantidade
                txTipoQuantidade.Text = PL1.Retorno1
                lblTipoQuantidade.Caption = PL1.Retorno2
            Case 3 ' TIPO DE AGENTE
                txTipoAgente.Text = PL1.Retorno1
                lblTipoAgente.Caption = PL1.Retorno2
            Case 4 ' CLASSE DE USO
                txClasseUso.Text = PL1.Retorno1
                lblClasseUso.Caption = PL1.Retorno2
        End Select

        Me.MousePointer = MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Shows picklist errors and restores the pointer that cmdPLst_Click set, since PL1_Change is
    ''' not reached on this path.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' The capacity text is not checked here; the save stores non-numeric text as 0.
    ''' </summary>
    Private Sub txCapacidade_Change() Handles txCapacidade.Change
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub txClasseUso_Change() Handles txClasseUso.Change
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    ''' <summary>
    ''' Editing the code of a loaded record also moves it to mode 2. The save then uses the new code
    ''' and refuses it if it does not exist.
    ''' </summary>
    Private Sub txCodEquip_Change() Handles txCodEquip.Change
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub txCodFabricante_Change() Handles txCodFabricante.Change
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub txDenominacao_Change() Handles txDenominacao.Change
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub txDescrEquip_Change() Handles txDescrEquip.Change
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    ''' <summary>
    ''' The fabrication and calibration boxes share one stored column, and the save picks one of
    ''' them by type.
    ''' </summary>
    Private Sub txeFabricacao_Change() Handles txeFabricacao.Change
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub txeUltAfericao_Change() Handles txeUltAfericao.Change
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub txeValidadeCA_Change() Handles txeValidadeCA.Change
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub txeValidadeCRF_Change() Handles txeValidadeCRF.Change
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub txeValidadeCRI_Change() Handles txeValidadeCRI.Change
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub txExtValidadeCil_Change() Handles txExtValidadeCil.Change
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub txExtValidadeInspecao_Change() Handles txExtValidadeInspecao.Change
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub txExtValidadeTH_Change() Handles txExtValidadeTH.Change
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    ''' <summary>
    ''' One handler serves all ten air-conduction boxes; Index tells which one changed but is not
    ''' used.
    ''' </summary>
    Private Sub txLA_Change(ByRef Index As Short)
        If (lfLoading Or lfTbVz) Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalvar, crEnumTBBotaoStatus.crTBHabilitado)
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancel, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub


End Class
