''' <summary>
''' Shows and edits one instructor's detail record: person type, tax and registration numbers,
''' address, phone and agreement data. Form_Load points oDadoInst at the login connection, reads
''' four edit masks and calls sMostraTela(0), which runs MontaSet and picks insert or update mode
''' from Retorno. Each field's Change handler enables the toolbar's save button only when that
''' field's flag is 0. lfLoading guards the plain fields, and per-field flags are 0 only while their
''' masked field has focus. The SALVA button validates, copies every field into oDadoInst and calls
''' Salva with lfModoEdicao. Form_QueryUnload offers to save when the save button reports active.
''' </summary>
Friend Class fInstrutorDados
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Passed to oDadoInst.Salva. It is 1 when MontaSet finds no record (insert) and 0 after a
    ''' successful load or a save that returns 0.
    ''' </summary>
    Private lfModoEdicao As Short

    ''' <summary>
    ''' While -1, code-driven changes to the plain text fields and option groups do not enable save.
    ''' sMostraTela sets it to 0 once the screen is filled.
    ''' </summary>
    Private lfLoading As Short
    ''' <summary>
    ''' Save-enable flag for the CEP field alone. It is 0 only between txeCEP_GotFocus and
    ''' txeCEP_LostFocus, so only the user's edits there enable save.
    ''' </summary>
    Private lfLoadMask As Short

    ''' <summary>
    ''' One flag per masked field, set to 0 on GotFocus and -1 on LostFocus. Text loaded by
    ''' sMostraTela while the field is unfocused therefore does not enable save.
    ''' </summary>
    Private lfMaskCPF As Short
    Private lfMaskCGC As Short
    Private lfMaskIEst As Short
    Private lfMaskIMun As Short

    ''' <summary>
    ''' Each mask/format pair is filled by CR_fGetMascEdicao in Form_Load. The format is applied at
    ''' load, and the mask is swapped in, with the format cleared, when the field gains focus.
    ''' </summary>
    Private CgcMask As String = ""
    Private CgcFormat As String = ""

    Private CpfMask As String = ""
    Private CPFFormat As String = ""

    Private InscrEstmask As String = ""
    Private InscrEstFormat As String = ""

    Private InscrMunmask As String = ""
    Private InscrMunFormat As String = ""

    ''' <summary>
    ''' Save-enable flag for the agreement date. It is never set in Form_Load, so it starts at the
    ''' Short default of 0 until sMostraTela's load branch or LostFocus sets it to -1.
    ''' </summary>
    Private lfMaskData As Short

    ''' <summary>
    ''' The one data object shared by sMostraTela (read) and the SALVA branch (write). Form_Load
    ''' must set BD and TipoBanco before either uses it.
    ''' </summary>
    Private oDadoInst As oDadoInstrutor = New oDadoInstrutor

    'UPGRADE_WARNING: Event cmdPlist.Click may fire when form is initialized. Click to learn more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdPlist_Click() Handles cmdPlist.Click
        ' The hourglass is reset to the default pointer only in PL1_Change or PL1_TrapError, so
        ' the picklist is expected to raise one of them.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Me.PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        Me.PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLEstado
        Me.PL1.Titulo = "Estados"
        Me.PL1.Sql = "ESTADO "
        ' The chosen state comes back through PL1_Change, which writes Retorno1 into txUF.
        Me.PL1.Ativa()
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        ' Any runtime error in the save path jumps to L3, shows the error and resumes at L2 to
        ' restore the pointer.
        On Error GoTo L3

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            ' These keys, like CANCELA below, do nothing here and fall through to the pointer
            ' reset at L2.
            Case "INCLUI", "EDITA", "EXCLUI"
            Case "SALVA"

                'Verifica se a razão social está ok
                If Me.optPessoa(1).Value = True Then
                    If Trim(Me.txRazaoSocial.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                        Me.txRazaoSocial.SetFocus()
                        Exit Sub
                    End If

                End If

                'Verifica se a UF está ok
                If Trim(Me.txUF.Text) <> "" Then
                    Me.txUF.Text = UCase(Me.txUF.Text)
                    If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", Me.txUF.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                        Me.txUF.SetFocus()
                        Exit Sub
                    End If
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass      'Ampulheta

                With oDadoInst
                    .CodEmpresa = CR77Lib.P_EmpCurso
                    ' The instructor key comes from status panel 1, which Form_Load filled from
                    ' O_SAU.
                    .CodInstrutor = Me.stBar.Panels(1).Text
                    'UPGRADE_WARNING: CheckBox has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                    If Me.optPessoa(0).Value = True Then
                        .TipoPessoa = 0
                    Else
                        .TipoPessoa = 1
                    End If
                    'UPGRADE_WARNING: Couldn't resolve default property of object GetTextBoxValue(txCPF). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    .NumeroCPF = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txCPF)
                    'UPGRADE_WARNING: Couldn't resolve default property of object GetTextBoxValue(txCGC). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    .NumeroCGC = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txCGC)
                    'UPGRADE_WARNING: Couldn't resolve default property of object GetTextBoxValue(txIEst). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    .InscrEstadual = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txIEst)
                    'UPGRADE_WARNING: Couldn't resolve default property of object GetTextBoxValue(txIMun). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    .InscrMunicipal = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txIMun)
                    .CodCBO = Me.txCodCBO.Text
                    .EndRua = Me.txRua.Text
                    .EndNumero = Me.txNro.Text
                    .EndComplem = Me.txCompl.Text
                    .EndBairro = Me.txBairro.Text
                    .EndMunicipio = Me.txMunic.Text
                    .EndEstado = Me.txUF.Text
                    ' sMostraTela clears this mask before writing the formatted CEP. Restoring it
                    ' here reads the value through the same mask that txeCEP_GotFocus uses.
                    Me.txeCEP.Mask = "#####-###"

                    'UPGRADE_WARNING: Couldn't resolve default property of object GetTextBoxValue(txeCEP). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    .EndCEP = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeCEP)
                    .Telefone = Me.txTel.Text

                    .Fax = Me.txFax.Text
                    'UPGRADE_WARNING: CheckBox has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                    .Conveniado = If(Me.optConv(0).Value, 0, 1)
                    .NroConvenio = Me.txNroConv.Text
                    .DataConvenio = Me.txeDataConv.Text
                    .RazaoSocial = Me.txRazaoSocial.Text

                    ' Retorno drives the branches below: values above 2 are shown as a message
                    ' code, 0 means saved, and 1 or 2 get no handling here.
                    .Salva(lfModoEdicao)

                    If .Retorno > 2 Then
                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        'Registra
                        CR77Lib.oAudit.CR_Registra("Dados do Instrutor Externo/Alteração/Instr.:" & Me.stBar.Panels(1).Text)
                        Me.stBar.Panels(3).Text = "Alteração"
                        lfModoEdicao = 0
                    End If
                End With
                ' Reached after any completed Salva call, including one whose Retorno was shown as
                ' an error, but not after a validation exit.
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBAtivo)
            Case "CANCELA"
        End Select
L2:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L3:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L2
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        ' The setup order matters: the toolbar and status panels are prepared first, then
        ' oDadoInst's connection, then the masks, and the screen is filled last.
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        Call CR77LibView.CR_s76CenterForm(Me)
        Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("0002000")

        Me.stBar.Panels.Item(1).Text = O_SAU.T_itrCodInstrutor
        Me.stBar.Panels.Item(2).Text = O_SAU.T_itrNome

        'UPGRADE_WARNING: Couldn't resolve default property of object oDadoInst. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Me.oDadoInst.BD = CR77LibLogin.HSIS.BDConexao
        'UPGRADE_WARNING: Couldn't resolve default property of object oDadoInst.TipoBanco. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Me.oDadoInst.TipoBanco = CR77LibLogin.HSIS.BDClasse

        Me.lfModoEdicao = 0

        ' All flags start at -1 so the control changes made while the masks and record load cannot
        ' enable save.
        Me.lfLoading = -1

        Me.lfLoadMask = -1

        Me.lfMaskCPF = -1
        Me.lfMaskCGC = -1
        Me.lfMaskIEst = -1
        Me.lfMaskIMun = -1

        ' Each mask lookup that returns a value above 0 shows its message and leaves Form_Load.
        ' sMostraTela is then never called, and the screen stays empty with lfLoading at -1.
        If CR77Lib.oModObj.CR_fGetMascEdicao(4, "global", CgcMask, CgcFormat) > 0 Then
            CR77Lib.oErr.CR_Msg(30, 16, "Crítica")
            Exit Sub
        Else
            Me.txCGC.Format = CgcFormat
        End If

        If CR77Lib.oModObj.CR_fGetMascEdicao(6, "global", CpfMask, CPFFormat) > 0 Then
            CR77Lib.oErr.CR_Msg(32, 16, "Crítica")
            Exit Sub
        Else
            Me.txCPF.Format = CPFFormat
        End If

        If CR77Lib.oModObj.CR_fGetMascEdicao(7, "global", InscrEstmask, InscrEstFormat) > 0 Then
            CR77Lib.oErr.CR_Msg(33, 16, "Crítica")
            Exit Sub
        Else
            Me.txIEst.Format = InscrEstFormat
        End If

        If CR77Lib.oModObj.CR_fGetMascEdicao(8, "global", InscrMunmask, InscrMunFormat) > 0 Then
            CR77Lib.oErr.CR_Msg(34, 16, "Crítica")
            Exit Sub
        Else
            Me.txIMun.Format = InscrMunFormat
        End If

        ' pOper 0 is neither of the codes listed in sMostraTela, so it takes the load path rather
        ' than the clear path.
        Call sMostraTela(0)                 'Monta a tela
    End Sub
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' An active save button is taken as unsaved changes.
        If Me.CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBSalva) = True Then
            'Pergunta se quer sair

            If CR77Lib.oErr.CR_Msg(1, 36, "Dados do Instrutor") = vbYes Then
                ' On a yes answer, -1 keeps the form open and the toolbar's save button is clicked
                ' in code. On any other answer the form closes without saving.
                Cancel = -1
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalva)
            End If

        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Shows the agreement number and date (with their labels) only when index 0 is not selected.
    ''' Outside loading, any click also enables save.
    ''' </summary>
    Private Sub optConv_Click(ByRef Index As Short)
        'UPGRADE_WARNING: CheckBox has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        If Me.optConv(0).Value = True Then 'Não
            Me.txNroConv.Visible = False
            Me.txeDataConv.Visible = False
            Me.Label15.Visible = False
            Me.Label16.Visible = False
        Else
            Me.txNroConv.Visible = True
            Me.txeDataConv.Visible = True
            Me.Label15.Visible = True
            Me.Label16.Visible = True
        End If
        If Me.lfLoading = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    ''' <summary>
    ''' Choosing a natural person (index 0) also selects agreement option 0, which hides the
    ''' agreement fields through optConv_Click when that handler runs, and then locks the agreement
    ''' frame.
    ''' </summary>
    Private Sub optPessoa_Click(ByRef Index As Short)
        'Sendo pessoa física, desabilita o frame de PJ e força o conv=0
        'UPGRADE_WARNING: CheckBox has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        If Me.optPessoa(0).Value = True Then 'Física
            Me.frPesJur.Enabled = False
            Me.frPesFis.Enabled = True
            Me.optConv(0).Value = True
            Me.frConv.Enabled = False
        Else
            Me.frPesJur.Enabled = True
            Me.frPesFis.Enabled = False
            Me.frConv.Enabled = True
        End If
        If Me.lfLoading = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    ''' <summary>
    ''' The clear path (2) blanks the fields and returns early. Every other value reloads the record
    ''' for the instructor in status panel 1.
    ''' </summary>
    Private Sub sMostraTela(ByVal pOper As Short)
        'pOper: 1-Inclui 2-Limpa p/Pesquisa
        On Error GoTo L0

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass 'Ampulheta

        Select Case pOper
            Case 2
                ' The flags are raised before clearing so the blanking does not enable save, then
                ' lfLoading returns to 0 at the end of this branch.
                Me.lfLoading = -1
                Me.lfLoadMask = -1
                Me.lfMaskCPF = -1
                Me.lfMaskCGC = -1
                Me.lfMaskIEst = -1
                Me.lfMaskIMun = -1

                Me.optPessoa(0).Value = True
                Me.optConv(0).Value = True
                Me.txCPF.Text = ""
                Me.txCGC.Text = ""
                Me.txIEst.Text = ""
                Me.txIMun.Text = ""
                Me.txCodCBO.Text = ""
                Me.txRua.Text = ""
                Me.txNro.Text = ""
                Me.txCompl.Text = ""
                Me.txBairro.Text = ""
                Me.txMunic.Text = ""
                Me.txUF.Text = ""
                Me.txTel.Text = ""
                Me.txFax.Text = ""
                Me.txeCEP.Text = ""
                Me.txRazaoSocial.Text = ""
                Me.lfLoading = 0
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
        End Select

        'Carrega Registro

        With oDadoInst
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodInstrutor = Me.stBar.Panels(1).Text

            ' MontaSet reads the record for CodEmpresa and CodInstrutor. Any non-zero Retorno is
            ' treated as "not found", and the form switches to insert mode without filling the
            ' fields.
            .MontaSet()

            If .Retorno <> 0 Then
                Me.lfModoEdicao = 1 'Inclusão
                Me.stBar.Panels(3).Text = "Inclusão"
            Else
                Me.stBar.Panels(3).Text = "Alteração" 'Alteração
                Me.lfModoEdicao = 0

                'Carrega os dados
                Me.lfLoading = -1

                Me.lfLoadMask = -1

                Me.lfMaskCPF = -1
                Me.lfMaskCGC = -1
                Me.lfMaskIEst = -1
                Me.lfMaskIMun = -1
                ' Only this load path sets lfMaskData to -1, so filling the agreement date below
                ' does not enable save.
                Me.lfMaskData = -1

                ' Only the fields for the stored person type are filled. Fields of the other type
                ' keep whatever text they already held.
                If .TipoPessoa = 0 Then
                    Me.optPessoa(0).Value = True
                    Me.txCPF.Text = .NumeroCPF
                Else
                    Me.optPessoa(1).Value = True
                    Me.txCGC.Text = .NumeroCGC
                    Me.txIEst.Text = .InscrEstadual
                    Me.txIMun.Text = .InscrMunicipal
                End If

                If .Conveniado = 1 Then
                    Me.optConv(1).Value = True
                    Me.txNroConv.Text = .NroConvenio
                    Me.txeDataConv.Text = .DataConvenio
                Else
                    Me.optConv(0).Value = True
                End If

                Me.txCodCBO.Text = .CodCBO
                Me.txRua.Text = .EndRua
                Me.txNro.Text = .EndNumero
                Me.txCompl.Text = .EndComplem
                Me.txBairro.Text = .EndBairro
                Me.txMunic.Text = .EndMunicipio
                Me.txUF.Text = .EndEstado

                ' The mask is dropped so the pre-formatted text can be assigned directly.
                Me.txeCEP.Mask = ""
                ' The CEP is formatted with the "00000-000" pattern before display.
                Me.txeCEP.Text = VBLibrary.VB6Methods.Format6(.EndCEP, "00000-000", 0, 0)
                Me.txTel.Text = .Telefone
                Me.txFax.Text = .Fax
                Me.txRazaoSocial.Text = .RazaoSocial
            End If
        End With

        ' Reached on both insert and update paths. From here, edits to the plain fields enable
        ' save.
        Me.lfLoading = 0

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L0:
        ' On error lfLoading keeps its value from before the failure, so it may stay at -1.
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da tela")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' Status False only resets the pointer and leaves txUF unchanged.
        If Status = True Then
            'UPGRADE_WARNING: Couldn't resolve default property of object PL1.Retorno1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Me.txUF.Text = PL1.Retorno1
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Resets the pointer that cmdPlist_Click set, just as PL1_Change does.
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' The plain-field Change handlers below all share this pattern: edits enable save only after
    ''' sMostraTela has set lfLoading to 0.
    ''' </summary>
    Private Sub txBairro_Change() Handles txBairro.Change
        If Me.lfLoading = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    Private Sub txCGC_Change() Handles txCGC.Change
        ' Gated by the focus flag rather than lfLoading, so text loaded into the CGC field never
        ' enables save.
        If Me.lfMaskCGC = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    Private Sub txCGC_GotFocus() Handles txCGC.GotFocus
        ' The flag is lowered before the mask is set, so a change raised by the mask switch does
        ' enable save.
        Me.lfMaskCGC = 0
        Me.txCGC.Mask = Me.CgcMask
        Me.txCGC.Format = ""

    End Sub

    Private Sub txCGC_LostFocus() Handles txCGC.LostFocus
        Me.lfMaskCGC = -1
    End Sub
    Private Sub txCodCBO_Change() Handles txCodCBO.Change
        If Me.lfLoading = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    Private Sub txCompl_Change() Handles txCompl.Change
        If Me.lfLoading = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    Private Sub txCPF_Change() Handles txCPF.Change
        If Me.lfMaskCPF = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    Private Sub txCPF_GotFocus() Handles txCPF.GotFocus
        Me.lfMaskCPF = 0
        Me.txCPF.Mask = Me.CpfMask
        Me.txCPF.Format = ""
    End Sub
    Private Sub txCPF_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txCPF.KeyDown
        Dim lTxCPF As String = ""

        ' The check runs only on Enter. Eleven characters go on to the check-digit test, and any
        ' other length shows message 275 straight away.
        If KeyCode = Keys.Return Then
            lTxCPF = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txCPF)
            If VBLibrary.VB6Methods.Len6(lTxCPF) = 11 Then
                ' If the digits fail, focus returns to the field. A valid CPF produces no message.
                If CR77Lib.oLib.CR_fCalcDgCPF(lTxCPF) = False Then
                    CR77Lib.oErr.CR_Msg(275, 64, "Crítica")
                    Me.txCPF.SetFocus()
                    Exit Sub
                End If
            Else
                CR77Lib.oErr.CR_Msg(275, 64, "Crítica")
                Me.txCPF.SetFocus()
            End If


        End If
    End Sub

    Private Sub txCPF_LostFocus() Handles txCPF.LostFocus
        Me.lfMaskCPF = -1
    End Sub
    Private Sub txeCEP_Change() Handles txeCEP.Change
        If Me.lfLoadMask = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    Private Sub txeCEP_GotFocus() Handles txeCEP.GotFocus
        ' Here the mask is set before the flag is lowered, unlike the CPF and CGC fields, so a
        ' change raised by the mask switch does not enable save.
        Me.txeCEP.Mask = "#####-###"
        Me.lfLoadMask = 0
    End Sub
    Private Sub txeCEP_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txeCEP.KeyDown
        ' On Enter, the CEP lookup fills I_LogrCep. On success, street, district, city and UF are
        ' overwritten, and their Change handlers enable save.
        If KeyCode = Keys.Return Then
            'UPGRADE_WARNING: Couldn't resolve default property of object GetTextBoxValue(txeCEP). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If CR77Lib.CR_f77BuscaLogradouro(Me.txRua.Text, CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeCEP), CR77Lib.I_LogrCep) = True Then
                Me.txRua.Text = CR77Lib.I_LogrCep.NoLogr
                Me.txBairro.Text = CR77Lib.I_LogrCep.Bairro
                Me.txMunic.Text = CR77Lib.I_LogrCep.Cidade
                Me.txUF.Text = CR77Lib.I_LogrCep.UnidFed
            End If
        End If
    End Sub
    Private Sub txeCEP_LostFocus() Handles txeCEP.LostFocus
        Me.lfLoadMask = -1
    End Sub
    Private Sub txeDataConv_Change() Handles txeDataConv.Change
        If Me.lfMaskData = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    Private Sub txeDataConv_GotFocus() Handles txeDataConv.GotFocus
        ' The date mask is applied on every focus, and the flag stays 0 until LostFocus.
        Me.lfMaskData = 0
        Me.txeDataConv.Mask = "##/##/####"
    End Sub
    Private Sub txeDataConv_LostFocus() Handles txeDataConv.LostFocus
        Me.lfMaskData = -1
    End Sub
    Private Sub txFax_Change() Handles txFax.Change
        If Me.lfLoading = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    Private Sub txIEst_Change() Handles txIEst.Change
        ' The state and municipal registration fields follow the same focus-flag pattern as the
        ' CGC field.
        If Me.lfMaskIEst = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    Private Sub txIEst_GotFocus() Handles txIEst.GotFocus
        Me.lfMaskIEst = 0
        ' The mask replaces the display format while editing, and the format is not restored on
        ' LostFocus.
        Me.txIEst.Mask = InscrEstmask
        Me.txIEst.Format = ""
    End Sub
    Private Sub txIEst_LostFocus() Handles txIEst.LostFocus
        Me.lfMaskIEst = -1
    End Sub
    Private Sub txIMun_Change() Handles txIMun.Change
        If Me.lfMaskIMun = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    Private Sub txIMun_GotFocus() Handles txIMun.GotFocus
        Me.lfMaskIMun = 0
        ' The municipal registration mask comes from the mask lookup made in Form_Load.
        Me.txIMun.Mask = InscrMunmask

        Me.txIMun.Format = ""
    End Sub
    Private Sub txIMun_LostFocus() Handles txIMun.LostFocus
        Me.lfMaskIMun = -1
    End Sub
    Private Sub txMunic_Change() Handles txMunic.Change
        If Me.lfLoading = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    Private Sub txNro_Change() Handles txNro.Change
        If Me.lfLoading = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    Private Sub txNroConv_Change() Handles txNroConv.Change
        If Me.lfLoading = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    Private Sub txRazaoSocial_Change() Handles txRazaoSocial.Change
        If Me.lfLoading = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    Private Sub txRua_Change() Handles txRua.Change
        If Me.lfLoading = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    Private Sub txTel_Change() Handles txTel.Change
        If Me.lfLoading = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
    ''' <summary>
    ''' This also covers txUF text set by the picklist or the CEP lookup, not only typed input.
    ''' </summary>
    Private Sub txUF_Change() Handles txUF.Change
        If Me.lfLoading = 0 Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If
    End Sub
End Class
