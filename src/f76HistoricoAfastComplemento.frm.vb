' Shows and edits the complementary record of an absence history entry, covering accident-report
' fields, injured parts, causal agents, witnesses and location. Form_Load seeds everything from
' the O_SAU properties, fills the fixed combo lists, loads edit masks and asks oHstADO to build
' its set. If oHstADO.Retorno is true, it starts in edit mode 1; otherwise sMostraTela fills the
' screen. The flags lfLoading, lfTbVz and lfModoEdicao are shared by every handler. Click and
' change handlers switch the form to mode 2 and enable save and cancel, but only outside loading
' and mode 1. PL1_Change routes lookup results to fields by index.
Imports VBLibrary
Imports VBLibrary.VB6Methods

Partial Friend Class f76HistoricoAfastComplemento
	Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Dispatches toolbar buttons by Key. INCLUI, EDITA and EXCLUI have empty branches, so those
    ''' keys do nothing here.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
        Dim i As Short
        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "SAI"
                Unload6(Me)

            Case "INCLUI"

            Case "EDITA"

            Case "EXCLUI"

            Case "SALVA"
                ' Saving from the toolbar goes through the same routine as the save button, so
                ' both paths behave alike.
                cmdSalva_Click()

            Case "CANCELA"
                ' Cancel runs before the unload, so whatever cmdCancel_Click changes is in effect
                ' by the time Form_QueryUnload checks lfModoEdicao.
                cmdCancel_Click()
                Unload6(Me)

        End Select

' The normal path also falls through into this label, so the pointer is reset on every exit. The
' Err.Number test ensures a message appears only when an error actually occurred.
Trata_Erro:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        If Err.Number <> 0 Then
            i = oErr.CR_ExibeErros(Err.Number, Err.Description, MB_ICONSTOP, "Operação", 0)
        End If

    End Sub

    ''' <summary>
    ''' Builds the screen for the absence identified by O_SAU (person, start date, type code). The
    ''' order matters: connections first, then fixed lists and masks, then the grid layout, and last
    ''' the oHstADO set that decides between edit mode 1 and sMostraTela.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Dim iRet As Short
        CR77Lib.setaHelpContextID(Me)

        On Error GoTo TrataErro

        SSTab1.TabVisible(6) = False
        SSTab1.TabVisible(6) = True

        '+++ cr77, cr80 - 24/8/2015
        o77SAU_POS_ACIDENTE_TRAB = New o77SAU_POS_ACIDENTE_TRAB
        ' A fresh object is created on every load and given the same database class as the rest of
        ' the form before its connection is set.
        With o77SAU_POS_ACIDENTE_TRAB
            .BDClasse = HSIS.BDClasse
            CR77LibLogin.SetaConexao(.BDConexao)
        End With
        '+++ fim 

        SSTab1.TabVisible(7) = False
        ' Top is assigned again further down (to 0), and the later value is the one the form
        ' keeps.
        Me.Top = 250
        Me.Left = 2000

        Me.Icon = FMDI.Icon

        '+++ cr77, cr80 - 9/5/2015 (custo acidente)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        '--- fim cr77, cr80 - 9/5/2015 (custo acidente)

        CRTBAR1.CR_SetBarra(("0002200"))

        ' oHstADO receives its connection and database type here, well before MontaSet is called
        ' further down.
        oHstADO.BD = HSIS.BDConexao
        oHstADO.TipoBanco = HSIS.BDClasse

        lsUsrPrivInd = O_SAU.P_hafUsrPrivInd
        Me.Top = 0

        '+++ custo acidente - 9/5/2015 cr77, cr80
        With oCadCAcidente
            .BDClasse = HSIS.BDClasse
            CR77LibLogin.SetaConexao(.BDConexao)
            .CodPessoa = O_SAU.P_hafCodPessoa
            .DataInicioAfast = CDate(O_SAU.P_hafData)
            .TipoAfastamento = O_SAU.P_hafCodStr1
        End With
        '--- custo acidente
        If HSIS.NroModulo = 7 Then
            ' Module 7 gets its own help context; every other module shares the second one.
            Me.HelpContextID = 70208200
        Else
            Me.HelpContextID = 40201200.0!
        End If

        ' While lfLoading is True, every change and click handler below skips marking the form as
        ' edited. Programmatic filling therefore never enables save.
        lfLoading = True

        ' Option 0 is the choice that opTpRegistrador_Click maps to the CNPJ field.
        opTpRegistrador(0).Value = True

        ' Each ItemData holds the number at the start of its text, so the selected code can be
        ' read without parsing. For example, "5-Empregado" carries ItemData 5. ListIndex -1 leaves
        ' no item selected.
        cbTpRegistrador.Clear()
        cbTpRegistrador.AddItem("1-Empregador", -1)
        cbTpRegistrador.ItemData(cbTpRegistrador.NewIndex) = 1
        cbTpRegistrador.AddItem("2-Cooperativa", -1)
        cbTpRegistrador.ItemData(cbTpRegistrador.NewIndex) = 2
        cbTpRegistrador.AddItem("3-Sind. Trab. Avulsos Não Portuários", -1)
        cbTpRegistrador.ItemData(cbTpRegistrador.NewIndex) = 3
        cbTpRegistrador.AddItem("4-Órgao Gestor de Mão de Obra", -1)
        cbTpRegistrador.ItemData(cbTpRegistrador.NewIndex) = 4
        cbTpRegistrador.AddItem("5-Empregado", -1)
        cbTpRegistrador.ItemData(cbTpRegistrador.NewIndex) = 5
        cbTpRegistrador.AddItem("6-Dependente do Empregado", -1)
        cbTpRegistrador.ItemData(cbTpRegistrador.NewIndex) = 6
        cbTpRegistrador.AddItem("7-Entidade Sindical Competente", -1)
        cbTpRegistrador.ItemData(cbTpRegistrador.NewIndex) = 7
        cbTpRegistrador.AddItem("8-Médico Assistente", -1)
        cbTpRegistrador.ItemData(cbTpRegistrador.NewIndex) = 8
        cbTpRegistrador.AddItem("9-Autoridade Pública", -1)
        cbTpRegistrador.ItemData(cbTpRegistrador.NewIndex) = 9
        cbTpRegistrador.ListIndex = -1

        ' Same pattern as the registrant list: the ItemData values 1 to 3 match the leading digit
        ' of each text.
        cbIniciativaCAT.Clear()
        cbIniciativaCAT.AddItem("1-Iniciativa do Empregador", -1)
        cbIniciativaCAT.ItemData(cbIniciativaCAT.NewIndex) = 1
        cbIniciativaCAT.AddItem("2-Ordem Judicial", -1)
        cbIniciativaCAT.ItemData(cbIniciativaCAT.NewIndex) = 2
        cbIniciativaCAT.AddItem("3-Determinação Órgao Fiscalizador", -1)
        cbIniciativaCAT.ItemData(cbIniciativaCAT.NewIndex) = 3
        cbIniciativaCAT.ListIndex = -1

        ' The description labels start empty and are filled only by picklist returns in PL1_Change
        ' or by the screen-filling routine.
        lblLocalAcidente.Caption = ""
        lblEspecifLocal.Caption = ""
        lblGrav.Caption = ""
        lblAcid.Caption = ""
        lblDoenca.Caption = ""
        lblLotac.Caption = ""

        opAcidDoenca(0).Value = True
        opTpCAT(0).Value = True

        lblESCodSitGeradora.Caption = ""
        ' The header fields show the absence chosen before this form opened. The type field joins
        ' the code and the denomination, as in "X -  Description".
        txFilialCGC.Text = CStr(O_SAU.P_hafFilial)
        txNroMatric.Text = CStr(O_SAU.P_hafMatricula)
        txExibeNome.Text = O_SAU.P_hafNomePessoa
        txTipoAfastamento.Text = O_SAU.P_hafCodStr1 & " -  " & O_SAU.P_hafDenominacao
        txeData.Text = CStr(O_SAU.P_hafData)

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' A positive return is treated as failure. The user sees the critique message, the form is
        ' cancelled and loading stops before any grid or data setup.
        If CR77Lib.oModObj.CR_fGetMascEdicao(TIPO_MASCARA.MSK_CARACTERISTICA_LOTACAO, "global", LotacMask, Lotacformat) > 0 Then
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            iRet = CR77Lib.oErr.CR_Msg(CR_TpErro.CR_CRITICA, vbInformation, "Crítica")
            cmdCancel_Click()
            Exit Sub
        End If

        ' If the municipality mask is missing, the form only warns and returns instead of
        ' cancelling. The form stays open, with lfLoading cleared and the three municipality masks
        ' not applied.
        If CR77Lib.oModObj.CR_fGetMascEdicao(TIPO_MASCARA.MSK_COD_MN_IBGE, "global", CodMnIBGEmask, CodMnIBGEformat) > 0 Then
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            lfLoading = False
            MsgBox6("Não há máscara de edição para o código do município (IBGE)!", vbCritical, "Crítica")
            Exit Sub
        End If

        ' One mask, fetched once, is shared by the accident location field and both witness
        ' fields.
        txeCodMunicipio.Mask = CodMnIBGEmask
        txeTestem1CodMunicipio.Mask = CodMnIBGEmask
        txeTestem2CodMunicipio.Mask = CodMnIBGEmask

        ' Tab 0 of SSTab2 stays visible only when CustomID equals "CST0068".
        If HSIS.CustomID <> "CST0068" Then
            SSTab2.TabVisible(0) = False
        End If

        ' Text writes to the current Row/Col cell, so Col is moved before each header caption. Row
        ' 0 receives the four headers: date, code, denomination and value.
        With grGrid
            .Cols = 4
            .Row = 0
            .Col = 0
            .ColAlignment(0) = 4
            .ColWidth(0) = 1200
            .Text = "Data"

            .Col = 1
            .ColAlignment(1) = 4
            .ColWidth(1) = 1000
            .Text = "Código"

            .Col = 2
            .ColAlignment(2) = 2
            .ColWidth(2) = 4350
            .Text = "Denominação"

            .Col = 3
            .ColAlignment(3) = 7
            .ColWidth(3) = 1500
            .Text = "Valor"

        End With

        ' Loads the set for the same person, start date and type shown in the header. TotalSet is
        ' set to False before MontaSet runs.
        With oHstADO
            .CodPessoa = O_SAU.P_hafCodPessoa
            .DataInicioAfast = O_SAU.P_hafData
            .TipoAfastamento = O_SAU.P_hafCodStr1
            .TotalSet = False
            .MontaSet()
        End With

        ' When Retorno is true, the form enters mode 1 directly, with save and cancel enabled.
        ' Otherwise the screen is filled from the loaded data.
        If oHstADO.Retorno Then
            lfModoEdicao = 1
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra(("0001100"))
            ' Setting Rows to 1 first drops every data row. The grid is then refilled with as many
            ' empty rows as fit its height at 230 per row; for example, a height of 2300 gives 10
            ' rows.
            grGrid.Rows = 1
            grGrid.Rows = grGrid.Height / 230
            cmdCustos.Enabled = False '+++ PROADI - 22/3/2011
        Else
            sMostraTela()
        End If

        ' The flag is cleared only after all fields are filled, so the Change events raised during
        ' loading never switch on mode 2.
        lfLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

' When the error handler returns 5, execution resumes at the statement after the one that failed.
' Any other result ends the load with the pointer reset.
TrataErro:
        iRet = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibiçao da Tela")
        If iRet = 5 Then
            Resume Next
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub


    ''' <summary>
    ''' Any nonzero lfModoEdicao, whether 1 or 2, triggers the save prompt. Answering Yes saves and
    ''' sets Cancel to -1, so the form stays open. Answering No, or mode 0, lets the unload proceed
    ''' without saving.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload
        If lfModoEdicao <> 0 Then
            If MsgBox6("Salva os dados?", vbYesNo + vbQuestion, "Aviso") = vbYes Then
                cmdSalva_Click()
                Cancel = -1
            End If
        End If
    End Sub


    ''' <summary>
    ''' The pointer is set to hourglass and immediately back to default, so the net result is the
    ''' default pointer. Errors here are ignored.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        On Error Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub


    ''' <summary>
    ''' Delete is enabled only once the list has items. Nothing in this handler disables it again.
    ''' </summary>
    Private Sub lstAgCauAcid_Click() Handles lstAgCauAcid.Click
        If lstAgCauAcid.ListCount <> 0 Then
            cmdExclAgCAcid.Enabled = True
        End If
    End Sub


    Private Sub lstAgCauDoe_Click() Handles lstAgCauDoe.Click
        If lstAgCauDoe.ListCount <> 0 Then
            cmdExclAgCDoe.Enabled = True
        End If
    End Sub

    Private Sub lstPartAtg_Click() Handles lstPartAtg.Click
        If lstPartAtg.ListCount <> 0 Then
            cmdExclPAtg.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Indexes 0 and 2 select the accident side: they enable accident agents and the accident
    ''' picklist, and discard the disease agents and disease code. Any other index does the reverse.
    ''' Switching sides therefore clears the other side's entries, and the clearing happens even
    ''' during loading.
    ''' </summary>
    Private Sub opAcidDoenca_Click(ByRef Index As Short)
        If Index = 0 Or Index = 2 Then
            cmdIncAgCAcid.Enabled = True
            lstAgCauDoe.Clear()
            cmdIncAgCDoe.Enabled = False
            '+++ PROADI - 6/10/2011
            cmdPlst(1).Enabled = True
            cmdPlst(2).Enabled = False
            '--- PROADI - 6/10/2011
            txCodDoencaOcup.Text = "" '+++ PROADI - 14/3/2011
            lblDoenca.Caption = "" '+++ PROADI - 14/3/2011
        Else
            cmdIncAgCAcid.Enabled = False
            lstAgCauAcid.Clear()
            cmdIncAgCDoe.Enabled = True
            '+++ PROADI - 6/10/2011
            cmdPlst(1).Enabled = False
            cmdPlst(2).Enabled = True
            '--- PROADI - 6/10/2011
            txCodAcid.Text = "" '+++ PROADI - 14/3/2011
            lblAcid.Caption = "" '+++ PROADI - 14/3/2011
        End If
        ' This is the dirty check repeated throughout the form. Or evaluates both flags, so the
        ' block runs only when lfLoading and lfTbVz are both False. Mode 1 is left unchanged;
        ' otherwise the mode becomes 2, and save, cancel and the edit toolbar pattern are turned
        ' on.
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only option 0 allows a last working day. Any other choice erases the typed date and locks
    ''' the field.
    ''' </summary>
    Private Sub opAfast_Click(ByRef Index As Short)
        '+++ PROADI - 17/3/2011
        If Index = 0 Then
            txeUltDiaTrab.Enabled = True
        Else
            txeUltDiaTrab.Text = ""
            txeUltDiaTrab.Enabled = False
        End If
        '--- PROADI - 17/3/2011
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the form as edited; the chosen index is not examined.
    ''' </summary>
    Private Sub opAposentado_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same dirty check as the other option groups; the index plays no part.
    ''' </summary>
    Private Sub opArea_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub

    Private Sub opESIndCatParcial_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub


    ''' <summary>
    ''' Like the other option handlers, this one records only that something changed, not which
    ''' option was chosen.
    ''' </summary>
    Private Sub opMorte_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub
    Private Sub opRegPol_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Index 2 unlocks the death date, and index 1 unlocks the origin report number and date. Each
    ''' field is cleared whenever its index is not chosen. For example, choosing 1 erases any death
    ''' date, while choosing 0 erases and locks both groups.
    ''' </summary>
    Private Sub opTpCAT_Click(ByRef Index As Short)
        If Index = 2 Then
            txeDtObito.Enabled = True
        Else
            txeDtObito.Text = ""
            txeDtObito.Enabled = False
        End If
        '+++ 7/8/2014
        If Index = 1 Then
            txESNrCatOrigem.Enabled = True
            txeESDtCatOrigem.Enabled = True
        Else
            txESNrCatOrigem.Text = ""
            txeESDtCatOrigem.Text = ""
            txESNrCatOrigem.Enabled = False
            txeESDtCatOrigem.Enabled = False
        End If
        '--- 7/8/2014

        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If

    End Sub

    Private Sub opTpPrev_Click(ByRef Index As Short)
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index 0 shows the CNPJ field and any other index shows the CPF field. The field being hidden
    ''' is emptied, so only one document number ever keeps a value. This handler does not mark the
    ''' form as edited.
    ''' </summary>
    Private Sub opTpRegistrador_Click(ByRef Index As Short)
        If Index = 0 Then
            txeNrRegistradorCPF.Text = ""
            txeNrRegistradorCPF.Visible = False
            txeNrRegistradorCNPJ.Visible = True
            txeNrRegistradorCNPJ.Enabled = True
            txeNrRegistradorCPF.Enabled = False
        Else
            txeNrRegistradorCNPJ.Text = ""
            txeNrRegistradorCNPJ.Visible = False
            txeNrRegistradorCPF.Visible = True
            txeNrRegistradorCPF.Enabled = True
            txeNrRegistradorCNPJ.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Receives the result of a lookup. Indice tells which lookup it was, and Status tells whether
    ''' a value was chosen. Retorno1 is written as the code and Retorno2 as the description, except
    ''' for the inscription, which uses Retorno2 and Retorno3.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        Dim lsLatPart As String = ""

        If Status Then
            Select Case Indice
                ' sCodLotac keeps its own copy of the returned lotation code alongside the text
                ' box.
                Case O_CLAS_PS_LOT.tuLotac
                    sCodLotac = CStr(PL1.Retorno1)
                    txCodLotac.Text = CStr(PL1.Retorno1)
                    lblLotac.Caption = CStr(PL1.Retorno2)
                Case O_SAU_HST_ADO.tuAcidente
                    txCodAcid.Text = CStr(PL1.Retorno1)
                    lblAcid.Caption = CStr(PL1.Retorno2)
                Case O_SAU_HST_ADO.tuDoenca
                    txCodDoencaOcup.Text = CStr(PL1.Retorno1)
                    lblDoenca.Caption = CStr(PL1.Retorno2)
                Case O_SAU_HST_ADO.tuCodSitGeradora
                    txESCodSitGeradora.Text = CStr(PL1.Retorno1)
                    lblESCodSitGeradora.Caption = CStr(PL1.Retorno2)
                Case O_SAU_HST_ADO.tuGravidade
                    txGravidade.Text = CStr(PL1.Retorno1)
                    lblGrav.Caption = CStr(PL1.Retorno2)
                ' Choosing a location also unlocks the local CGC field. It then reads the
                ' location's "LOCACID" characteristic; a value of 3 disables cmdPlst(21), and any
                ' other value enables it.
                Case O_SAU_HST_ADO.tuLocalAcidente
                    txLocAcid.Text = CStr(PL1.Retorno1)
                    lblLocalAcidente.Caption = CStr(PL1.Retorno2)
                    txeCGCLocal.Enabled = True
                    iTpLocal = Val(oModObj.CR_fGetCodPteCarac("LOCACID", txLocAcid.Text, 0))
                    If iTpLocal = 3 Then
                        cmdPlst(21).Enabled = False
                    Else
                        cmdPlst(21).Enabled = True
                    End If

                Case O_SAU_HST_ADO.tuEspecificacaoLocal
                    txEspecifLocal.Text = CStr(PL1.Retorno1)
                    lblEspecifLocal.Caption = CStr(PL1.Retorno2)
                Case O_SAU_HST_ADO.tuAgCauAcid
                    txAgCauAcid.Text = PL1.Retorno1
                Case O_SAU_HST_ADO.tuAgCauDoenca
                    txAgCauDoenca.Text = PL1.Retorno1
                Case O_SAU_HST_ADO.tuUFLocal
                    txUFLocal.Text = PL1.Retorno1

                Case O_SAU_HST_ADO.tuPartAtingida
                    ' A nine-character code first opens a modal laterality prompt. The answer 0, 1
                    ' or 2 maps to NA, E or D, and any other answer maps to ED. For example, code
                    ' 123456789 with answer 2 is listed as "123456789(Lat.:D)-" followed by the
                    ' description. Other codes add only the description.
                    If Len6(PL1.Retorno1) = 9 Then
                        f77InfLatPartAtingida.Show(1, Nothing)
                        Select Case CR77Lib.P_LatPartAtingida
                            Case 0
                                lsLatPart = "NA"
                            Case 1
                                lsLatPart = "E"
                            Case 2
                                lsLatPart = "D"
                            Case Else
                                lsLatPart = "ED"
                        End Select
                        lstPartAtg.AddItem(PL1.Retorno1 & "(Lat.:" & lsLatPart & ")" & "-" & PL1.Retorno2, -1)
                    Else
                        lstPartAtg.AddItem(PL1.Retorno2, -1)
                    End If
                    ' During loading, the Exit Sub also skips the pointer reset at the end of this
                    ' method.
                    If (lfLoading Or lfTbVz) = False Then
                        If lfModoEdicao <> 1 Then
                            lfModoEdicao = 2
                            cmdSalva.Enabled = True
                            cmdCancel.Enabled = True
                            CRTBAR1.CR_SetBarra(("0001100"))
                        End If
                    Else
                        Exit Sub
                    End If

                Case O_SAU_HST_ADO.tuTipoLogradouro
                    txESTpLogradouro.Text = CStr(PL1.Retorno1)
                    txESDenLogradouro.Text = CStr(PL1.Retorno2)

                Case O_SAU_HST_ADO.tuTestem1TpLogradouro
                    txESTestem1TpLogradouro.Text = CStr(PL1.Retorno1)
                    txESTestem1DenLogradouro.Text = CStr(PL1.Retorno2)

                Case O_SAU_HST_ADO.tuTestem2TpLogradouro
                    txESTestem2TpLogradouro.Text = CStr(PL1.Retorno1)
                    txESTestem2DenLogradouro.Text = CStr(PL1.Retorno2)
                ' The code and description are appended to the accident agent list, and the code
                ' is also placed in the accident agent text box.
                Case O_SAU_HST_ADO.tuBuscaCID
                    lstAgCauAcid.AddItem(CStr(PL1.Retorno1) & "-" & CStr(PL1.Retorno2), -1) '+++ 5/11/2012
                    txAgCauAcid.Text = CStr(PL1.Retorno1) '+++ PROADI - 24/3/2011

                    If (lfLoading Or lfTbVz) = False Then                '+++ PROADI - 26/5/2011
                        If lfModoEdicao <> 1 Then
                            lfModoEdicao = 2
                            cmdSalva.Enabled = True
                            cmdCancel.Enabled = True
                            CRTBAR1.CR_SetBarra(("0001100"))
                        End If
                    Else
                        Exit Sub
                    End If
                ' Mirrors the accident agent case, but for the disease agent list and its text
                ' box.
                Case O_SAU_HST_ADO.tuGARACIDlst
                    lstAgCauDoe.AddItem(CStr(PL1.Retorno1) & "-" & CStr(PL1.Retorno2), -1) '+++ 5/11/2012
                    txAgCauDoenca.Text = CStr(PL1.Retorno1) '+++ PROADI - 24/3/2011
                    If (lfLoading Or lfTbVz) = False Then                '+++ PROADI - 26/5/2011
                        If lfModoEdicao <> 1 Then
                            lfModoEdicao = 2
                            cmdSalva.Enabled = True
                            cmdCancel.Enabled = True
                            CRTBAR1.CR_SetBarra(("0001100"))
                        End If
                    Else
                        Exit Sub
                    End If
                Case O_SAU_HST_ADO.tuUFTe1
                    txUFTe1.Text = PL1.Retorno1

                Case O_SAU_HST_ADO.tuUFTe2
                    txUFTe2.Text = PL1.Retorno1
                Case O_PAIS.tuCodPais
                    txCodPais.Text = CStr(PL1.Retorno1)
                    lblPais.Caption = CStr(PL1.Retorno2)

                Case O_SAU_HST_ADO.tuInscricaoLocal
                    txtpESInscLocal.Text = CStr(PL1.Retorno2)
                    txnrESInscLocal.Text = CStr(PL1.Retorno3)
                    '+++ cr77, cr80 - 13/5/2016
                Case TUCNAE.tuCodCNAE
                    '--- fim 13/5/2016
            End Select
        Else
            ' With no value chosen, only the country lookup clears its fields. Every other lookup
            ' keeps its previous values.
            Select Case Indice
                Case O_PAIS.tuCodPais
                    txCodPais.Text = ""
                    lblPais.Caption = ""
            End Select
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Picklist errors are passed to the common handler with a stop icon and the context
    ''' "Picklist".
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, MB_ICONSTOP, "Picklist")
    End Sub


    ''' <summary>
    ''' Also raised when PL1_Change writes a searched code into this box, so that path counts as an
    ''' edit as well.
    ''' </summary>
    Private Sub txAgCauAcid_Change() Handles txAgCauAcid.Change
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub


    Private Sub txAgCauDoenca_Change() Handles txAgCauDoenca.Change
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub


    ''' <summary>
    ''' Typing in the first witness's district switches the form to mode 2 unless loading or already
    ''' in mode 1.
    ''' </summary>
    Private Sub txBairroTe1_Change() Handles txBairroTe1.Change
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub


    ''' <summary>
    ''' Second witness counterpart of the district handler above.
    ''' </summary>
    Private Sub txBairroTe2_Change() Handles txBairroTe2.Change
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub


    Private Sub txCodAcid_Change() Handles txCodAcid.Change
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub


    Private Sub txCodDoencaOcup_Change() Handles txCodDoencaOcup.Change
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub

    Private Sub txCodESAmbLocal_Change()
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub


    ''' <summary>
    ''' Also raised when the lotation lookup fills the code in PL1_Change.
    ''' </summary>
    Private Sub txCodLotac_Change() Handles txCodLotac.Change
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub


    ''' <summary>
    ''' Clearing the country after an empty lookup also raises this handler and marks the form as
    ''' edited.
    ''' </summary>
    Private Sub txCodPais_Change() Handles txCodPais.Change
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Postal code edits follow the same rule: mode 2 is set only outside loading and outside mode
    ''' 1.
    ''' </summary>
    Private Sub txCodPostal_Change() Handles txCodPostal.Change
        If (lfLoading Or lfTbVz) = False Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdSalva.Enabled = True
                cmdCancel.Enabled = True
                CRTBAR1.CR_SetBarra(("0001100"))
            End If
        End If
    End Sub


End Class
