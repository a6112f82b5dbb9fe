' Manages the links between people, posts ("cargos") and activities held in the ATPEINES table,
' through a person tree, a grid and a toolbar. Form_Load wires the shared oRglPeinap record object
' to the connection and builds the tree; clicking a person node stores that code in RglCodPessoa
' and fills the grid with the person's links. The toolbar handler drives inclusion, editing,
' deletion and saving, using frAtv.Enabled as the flag that tells sSalva whether to insert or
' update. Edits to the code and date fields call sSetEdicao, which enables Gravar and Cancelar,
' and the pick list fills the activity and post codes.
Imports CRToolBar80.crEnumTBBotoes
Imports CRToolBar80.crEnumTBBotaoStatus
Imports CRSegMgr80.crEnumPrivilegios
Imports VBLibrary.VBRUN.MousePointerConstants
Imports VBLibrary.VBRUN.CheckBoxConstants

Partial Friend Class f77AtvIndivPeInAp
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' One record object serves the tree, the grid, saving and deleting, so each caller sets the
    ''' key fields it needs before calling MontaSet, BuscaChave, Salva or Exclui.
    ''' </summary>
    Dim oRglPeinap As New o77RglAtivPeInAp
    ''' <summary>
    ''' Code of the person whose links are in the grid. It is set by a tree node click, and after an
    ''' insert by sSalva.
    ''' </summary>
    Dim RglCodPessoa As Integer
    Dim lCPes As Integer
    Dim lfCancela, lfModoEdicao, lfTbVz, lfLoading As Short

    ''' <summary>
    ''' Converts with CInt, so a non-numeric value raises an error in the caller.
    ''' </summary>
    Public WriteOnly Property mRglCodPessoa() As String
        Set(ByVal Value As String)
            RglCodPessoa = CInt(Value)
        End Set
    End Property
    ''' <summary>
    ''' Rebuilds the tree: a "Root" node, then one child per person found in the full link set
    ''' (MontaSet(0)). Each child's key is "P" plus the code, and its tag is "+" plus the code.
    ''' </summary>
    Private Sub sCarregaPesAtvCargos()
        On Error GoTo Erro


        Dim Nod As VBLibrary.VB6Node
        Dim Cont As Short
        MousePointer = vbHourglass
        With TWAtvIndiv
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDISaude.ImageList1
            Nod = .Nodes.Add(, 2, "Root", "Lista de Pessoas", 0, 0)
            Nod.Image = 14
            Nod.Expanded = True
        End With
        ' TotalSet is set before MontaSet, and the loop walks the set with LeProximo until Retorno
        ' becomes nonzero.
        With oRglPeinap
            .TotalSet = True
            .MontaSet(0)
            lCPes = 0
            Do While .Retorno = 0
                ' Only consecutive records are compared, so a person gets a single node only when
                ' the set returns that person's links next to each other.
                If lCPes <> .CodPessoa Then
                    Call oModObj.CR_fGetNomePessoa(.CodPessoa)
                    Nod = TWAtvIndiv.Nodes.Add("Root", 4, "P" & CStr(.CodPessoa), CStr(oModObj.CR_retMatricula) & " - " & oModObj.CR_retNomePessoa, 0, 0)
                    Nod.Image = 12
                    Nod.Tag = "+" & CStr(.CodPessoa)
                    Nod.Expanded = True
                End If
                lCPes = .CodPessoa
                .LeProximo()
            Loop
        End With
        With CRMATR1
            .CR_iBloqueado = True
        End With
        ' Resets the toolbar to its browse layout and re-enables the main button after each
        ' rebuild.
        CRTBAR1.CR_SetBarra("1222201")
        CRTBAR1.CR_SetBotao(crTBPrinc, crTBAtivado)
        MousePointer = vbDefault
        Exit Sub
Erro:
        Cont = oErr.CR_TrataErros(Err.Number, ErrorToString(), vbOKOnly, "Exibição da Tela")
        ' Choosing Ignore resumes after the failing line, so one bad record does not stop the tree
        ' from loading.
        If Cont = vbIgnore Then Resume Next
        MousePointer = vbDefault
    End Sub
    ''' <summary>
    ''' Returns the denomination of activity pCodAtv from ATPEINES, through a parameterised query.
    ''' It returns an empty string when no row matches, and the code itself when any error occurs,
    ''' so the grid still shows something.
    ''' </summary>
    Public Function CR_f77GetNomeAtvPeInAp(ByVal pCodAtv As String) As String
        On Error GoTo Erro
        Dim cmdAtvPeInAp As ADODB.Command
        Dim rsCGeral As ADODB.Recordset
        Dim SQL As String

        SQL = "SELECT cadDenominacao FROM ATPEINES "
        CR_f77GetNomeAtvPeInAp = ""
        SQL = SQL & " WHERE cadCodDetAssunto = ? "
        cmdAtvPeInAp = New ADODB.Command
        cmdAtvPeInAp.ActiveConnection = HSIS.BDConexao
        cmdAtvPeInAp.CommandText = SQL
        cmdAtvPeInAp.Parameters.Append(cmdAtvPeInAp.CreateParameter("cadCodDetAssunto", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, pCodAtv))
        rsCGeral = cmdAtvPeInAp.Execute()
        If Not rsCGeral.EOF Then
            CR_f77GetNomeAtvPeInAp = Trim(rsCGeral.Fields("cadDenominacao").Value) & ""
        End If
L0:
        ' The error path also comes here. rsCGeral may still be Nothing if the error came before
        ' Execute, so it is tested before closing.
        If Not rsCGeral Is Nothing AndAlso rsCGeral.State = ADODB.ObjectStateEnum.adStateOpen Then rsCGeral.Close()
        rsCGeral = Nothing
        Exit Function
Erro:
        CR_f77GetNomeAtvPeInAp = pCodAtv
        Resume L0
    End Function
    ''' <summary>
    ''' Returns the edit area to its locked idle state: empty fields, the date box, checkbox and
    ''' activity frame disabled, and the person selector blocked.
    ''' </summary>
    Private Sub sLimpaTela()
        CRMATR1.CR_Reset()
        txCodAtv.Text = ""
        txCodCargo.Text = ""
        lblNomeAtv.Caption = ""
        lblNomeCargo.Caption = ""
        ' Removing the mask before clearing and then restoring it lets the masked box take an
        ' empty value without a mask mismatch.
        mskDtVinculacao.Mask = ""
        mskDtVinculacao.Text = ""
        mskDtVinculacao.Mask = "##/##/####"
        ChkDesabilitado.Value = vbUnchecked
        frAtv.Enabled = False
        mskDtVinculacao.Enabled = False
        ChkDesabilitado.Enabled = False
        CRMATR1.CR_iBloqueado = True

    End Sub
    Private Sub sMontaCabec()

        grAtv.Row = 0
        grAtv.Col = 0
        grAtv.Text = "Cód. Cargo"
        grAtv.Col = 1
        grAtv.Text = "Denom. Cargo"
        grAtv.Col = 2
        grAtv.Text = "Cód. Atividade"
        grAtv.Col = 3
        grAtv.Text = "Denom. Atividade"
        grAtv.Col = 4
        grAtv.Text = "Dt. Vinculação"
        grAtv.Col = 5
        grAtv.Text = "Habilitado"

    End Sub
    ''' <summary>
    ''' Fills the grid with every link of RglCodPessoa (MontaSet(2)), one row per record starting at
    ''' row 1, below the header.
    ''' </summary>
    Private Sub sCarregaGrid()
        On Error GoTo Erro

        Dim cont As Short
        Dim RegGrid As Short

        grAtv.Redraw = False
        grAtv.Clear()
        sMontaCabec()
        RegGrid = 1
        With oRglPeinap
            .CodPessoa = RglCodPessoa
            .MontaSet(2)
            While .Retorno = 0

                ' Rows are only ever added, never removed. For example, with 8 rows a ninth record
                ' (RegGrid = 8) raises Rows to 9.
                If RegGrid >= grAtv.Rows Then grAtv.Rows = RegGrid + 1
                grAtv.Row = RegGrid
                grAtv.Col = 0
                grAtv.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grAtv.Text = .CodCargo

                grAtv.Col = 1
                grAtv.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                ' The post name comes from another module and the activity name from
                ' CR_f77GetNomeAtvPeInAp, which costs one query per row.
                grAtv.Text = oModObj.CR_f76GetNomeCargo(P_EmpCargo, .CodCargo)

                grAtv.Col = 2
                grAtv.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grAtv.Text = .CodAtvPeInAp

                grAtv.Col = 3
                grAtv.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grAtv.Text = CR_f77GetNomeAtvPeInAp(.CodAtvPeInAp)

                grAtv.Col = 4
                grAtv.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grAtv.Text = CStr(.DtVinculacao)

                grAtv.Col = 5
                grAtv.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                ' Habilitado 0 means enabled. The stored value comes from the "Desabilitado"
                ' checkbox, so a checked box (1) shows as "Não".
                grAtv.Text = If(.Habilitado = 0, "Sim", "Não")
                .LeProximo()

                RegGrid = RegGrid + 1

            End While

        End With
        grAtv.Redraw = True
        Exit Sub
Erro:
        cont = oErr.CR_TrataErros(Err.Number, ErrorToString(), vbOKOnly, "Exibição da Tela")
        If cont = vbIgnore Then Resume Next
        grAtv.Redraw = True
        MousePointer = vbDefault
    End Sub
    ''' <summary>
    ''' Called by every edit-field Change handler, so any typed or picked value makes saving and
    ''' cancelling available.
    ''' </summary>
    Private Sub sSetEdicao()

        CRTBAR1.CR_SetBotao(crTBGravar, crTBAtivado)
        CRTBAR1.CR_SetBotao(crTBCancelar, crTBAtivado)

    End Sub

    ''' <summary>
    ''' Saves the link on screen: after INCLUI (activity frame enabled) a new one for the person
    ''' picked in CRMATR1; otherwise the grid row opened by double-click, whose date and
    ''' "Desabilitado" box may have changed. The toolbar has already checked the fields.
    ''' </summary>
    Private Sub sSalva()
        On Error GoTo Erro
        ' INCLUI enables frAtv and EDITA disables it, so the frame state is read once here to
        ' choose between insert and update.
        Dim bInclui As Boolean = frAtv.Enabled

        With oRglPeinap
            If bInclui Then
                .CodPessoa = CRMATR1.CR_oCodPessoa
                .CodCargo = Trim(txCodCargo.Text)
                .CodAtvPeInAp = Trim(txCodAtv.Text)
            Else
                ' Row 0 is the header, so no row has been opened.
                If grAtv.Row < 1 Then Exit Sub
                .CodPessoa = RglCodPessoa
                grAtv.Col = 0
                .CodCargo = grAtv.Text
                grAtv.Col = 2
                .CodAtvPeInAp = grAtv.Text
            End If
            ' A zero person (none chosen in the selector) or an empty activity code stops the save
            ' with message 24.
            If .CodPessoa = 0 Or .CodAtvPeInAp = "" Then
                Call oErr.CR_Msg(24, vbCritical, "Crítica")
                Exit Sub
            End If
            .DtVinculacao = Trim(mskDtVinculacao.Text)
            ' The checkbox value is stored as is: unchecked (0) is enabled and checked (1) is
            ' disabled.
            .Habilitado = ChkDesabilitado.Value
            .BuscaChave()
            ' Mode 1 inserts and mode 2 updates. A nonzero Retorno leaves Gravar enabled and the
            ' grid unchanged, so the user can retry.
            .Salva(If(bInclui, 1, 2))
            If .Retorno <> 0 Then Exit Sub
            RglCodPessoa = .CodPessoa
        End With

        CRTBAR1.CR_SetBotao(crTBGravar, crTBDesativado)
        sCarregaGrid()
        Exit Sub
Erro:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), vbOKOnly, "Salva")
        MousePointer = vbDefault
    End Sub

    ''' <summary>
    ''' Receives the pick list's result. Status False means nothing was chosen, so only the pointer
    ''' is restored. Indice matches the index passed by cmdPLst_Click: 0 for activity and 1 for
    ''' post.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = False Then
            MousePointer = vbDefault
            Exit Sub
        End If
        Select Case Indice
            Case 0
                txCodAtv.Text = PL1.Retorno1
                lblNomeAtv.Caption = PL1.Retorno2
            Case 1
                txCodCargo.Text = PL1.Retorno1
                lblNomeCargo.Caption = PL1.Retorno2

        End Select
        MousePointer = vbDefault
    End Sub

    ''' <summary>
    ''' Sets up the shared pick list for activities (index 0) or posts (index 1) and opens it. The
    ''' choice comes back through PL1_Change.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        MousePointer = vbHourglass
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Indice = Index
        Select Case Index
            Case 0
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstCR
                PL1.Titulo = "Atividades"
                PL1.TituloCol3 = "Denominação"
                PL1.Campo1 = "CadCodDetAssunto"
                PL1.Campo2 = "cadDenominacao"
                PL1.Sql = "ATPEINES"
                PL1.SqlOrdCod = "ORDER BY cadCodDetAssunto ASC"
            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstCR
                PL1.Titulo = "Cargos"
                PL1.TituloCol3 = "Denominação"
                PL1.Campo1 = "CodCargo"
                PL1.Campo2 = "Denominacao"
                PL1.Sql = "CES_CARGO"
        End Select
        PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Dispatches toolbar buttons by key. Every branch except SAI and the privilege returns ends at
    ''' Fim, which restores the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Erro


        Dim QTela As Short
        Dim RetMsg As MsgBoxResult
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadInstr, crPrivInclusao, 0) = False Then Return
                sLimpaTela()
                grAtv.Clear()
                sMontaCabec()
                CRMATR1.CR_iBloqueado = False
                ' Enabling frAtv is what makes sSalva insert rather than update.
                frAtv.Enabled = True
                ChkDesabilitado.Enabled = True
                mskDtVinculacao.Enabled = True
                txCodAtv.Text = ""
                mskDtVinculacao.Mask = ""
                mskDtVinculacao.Mask = "##/##/####"
                ' Gravar is disabled only after the fields are cleared, because clearing a
                ' non-empty field fires its Change handler, and sSetEdicao would turn Gravar back
                ' on.
                CRTBAR1.CR_SetBotao(crTBGravar, crTBDesativado)
                CRTBAR1.CR_SetBotao(crTBCancelar, crTBAtivado)
            Case "EDITA"
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadInstr, crPrivInclusao, 0) = False Then Return
                ' Edit keeps frAtv disabled and the selector blocked on RglCodPessoa, so a save
                ' updates the grid row that was opened by double-click.
                sCarregaGrid()
                CRTBAR1.CR_SetBotao(crTBSec, crTBDesativado)
                CRTBAR1.CR_SetBotao(crTBDet1, crTBDesativado)
                CRTBAR1.CR_SetBotao(crTBDet2, crTBDesativado)
                CRTBAR1.CR_SetBotao(crTBGravar, crTBAtivado)
                CRTBAR1.CR_SetBotao(crTBCancelar, crTBAtivado)
                CRMATR1.CR_iBloqueado = True
                CRMATR1.CR_SetPessoa(RglCodPessoa)
                frAtv.Enabled = False
                ChkDesabilitado.Enabled = True
                mskDtVinculacao.Enabled = True

            Case "EXCLUI"
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadInstr, crPrivExclusao, 0) = False Then Return

                RetMsg = oErr.CR_Msg(12, 292, "Confirmação")
                If RetMsg <> vbYes Then Exit Sub
                ' Tests the current grid cell, so nothing is deleted when the selected row is
                ' empty.
                If grAtv.Text = "" Then Exit Select
                With oRglPeinap
                    .CodPessoa = RglCodPessoa
                    grAtv.Col = 0
                    .CodCargo = grAtv.Text
                    grAtv.Col = 2
                    .CodAtvPeInAp = grAtv.Text
                    Call .BuscaChave()
                    ' The record is deleted only when the key built from the person, post (column
                    ' 0) and activity (column 2) is found.
                    If .BuscaChave Then
                        .Exclui(0)
                    End If

                End With
                CRTBAR1.CR_SetBotao(crTBDet2, crTBDesativado)
                ChkDesabilitado.Enabled = False
                mskDtVinculacao.Enabled = False
                grAtv.Clear()
                sCarregaPesAtvCargos()
                sCarregaGrid()

                ' After the reload, an empty first data row means the person has no links left, so
                ' the selector is reset.
                grAtv.Row = 1
                If grAtv.Text = "" Then
                    CRMATR1.CR_Reset()
                End If
            Case "SALVA"
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadInstr, crPrivInclusao, 0) = False Then Return
                ' The codes are required only when the code box is enabled. The date is always
                ' checked, first for content and then with IsDate6.
                If txCodAtv.Enabled = True Then

                    If Trim(txCodAtv.Text) = "" Then
                        Call oErr.CR_Msg(24, vbCritical, "Crítica")
                        txCodAtv.SetFocus()
                        Return
                    End If
                    If Trim(txCodCargo.Text) = "" Then
                        Call oErr.CR_Msg(24, vbCritical, "Crítica")
                        txCodCargo.SetFocus()
                        Return
                    End If
                End If
                If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskDtVinculacao)) = "" Then
                    Call oErr.CR_Msg(24, vbCritical, "Crítica")
                    mskDtVinculacao.SetFocus()
                    Return
                End If
                If VBLibrary.VB6Methods.IsDate6(Trim(mskDtVinculacao.Text)) = False Then
                    Call oErr.CR_Msg(24, vbCritical, "Crítica")
                    mskDtVinculacao.SetFocus()
                    Return
                End If

                ' The tree reload and the clearing of the date and checkbox run even when sSalva
                ' returns early.
                Call sSalva()
                sCarregaPesAtvCargos()
                mskDtVinculacao.Mask = ""
                mskDtVinculacao.Text = ""
                mskDtVinculacao.Mask = "##/##/####"
                ChkDesabilitado.Value = vbUnchecked
            Case "CANCELA"

                CRMATR1.CR_iBloqueado = True
                CRTBAR1.CR_SetBarra("1222200")
                CRTBAR1.CR_SetBotao(crTBDet2, crTBDesativado)
                CRTBAR1.CR_SetBotao(crTBGravar, crTBDesativado)
                CRTBAR1.CR_SetBotao(crTBCancelar, crTBDesativado)


                sLimpaTela()
                grAtv.Clear()
                sCarregaPesAtvCargos()

            Case "IMPRIME"


                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapIndEx, crPrivImpressao, 0) = False Then Return
                MousePointer = vbHourglass


                f77AtvIndivImprime.Show()
                VBLibrary.VB6Methods.DoEvents6()

                Me.Refresh()
                MousePointer = vbDefault
        End Select
' Both the normal end and the error path go through here, so the pointer is always restored.
Fim:
        MousePointer = vbDefault
        Exit Sub
Erro:
        QTela = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Operação", 0)
        Resume Fim
    End Sub

    ''' <summary>
    ''' Help and icon are set before the error trap, so a failure there is not routed to Trata.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        On Error GoTo Trata
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222202")

        Top = 45
        Left = 45
        ' The connection must be set before sCarregaPesAtvCargos calls MontaSet.
        With oRglPeinap
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        grAtv.Cols = 6
        ' The initial row count is set here; sCarregaGrid adds rows when needed. CInt rounds halves to
        ' even, so a height of 1650 gives 7.5, which becomes 8 rows.
        grAtv.Rows = CInt(grAtv.Height / 220)
        grAtv.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grAtv.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grAtv.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grAtv.FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grAtv.FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grAtv.FixedAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grAtv.ColWidth(0) = 1000
        grAtv.ColWidth(1) = 2000
        grAtv.ColWidth(2) = 1000
        grAtv.ColWidth(3) = 2000
        grAtv.ColWidth(4) = 1300
        grAtv.ColWidth(5) = 1000
        ' MATRIC is set up for active individual people, with selection allowed, before
        ' CR_fStartMATRIC. A failed start unloads the form.
        With MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crCadPessoa
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crPesFisica
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crUltAtiva
            .PermiteSelecao = True
        End With
        If CR_fStartMATRIC(CRMATR1) = False Then GoTo Sair
        mskDtVinculacao.Enabled = False
        ChkDesabilitado.Enabled = False
        sCarregaPesAtvCargos()

        Exit Sub
' An error during loading is reported and then falls through to Sair, so the form never stays open
' half built.
Trata:
        oErr.CR_TrataErros(Err.Number, Err.Description, vbOKOnly, "Abertura")
Sair:
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim QTela As Short

        QTela = oErr.CR_ExibeErros(CodErro, Descricao, vbCritical + vbOKOnly, "Seleção de Matrícula", Tipo)
    End Sub
    ''' <summary>
    ''' When lfModoEdicao is nonzero and the user answers Yes, the save button is clicked and the
    ''' close is cancelled, so the form stays open after the save.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If lfModoEdicao = 0 Then Exit Sub
        If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", vbQuestion + vbYesNo, "Aviso") = vbYes Then
            Call CRTBAR1.CR_ClicaBotao(crTBGravar)
            Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' A non-empty column 0 marks a data row. It enables Det2 and Cancelar and extends the
    ''' selection across all six columns.
    ''' </summary>
    Private Sub grAtv_Click() Handles grAtv.Click
        grAtv.Col = 0
        If grAtv.Text <> "" Then

            CRTBAR1.CR_SetBotao(crTBDet2, crTBAtivado)
            CRTBAR1.CR_SetBotao(crTBCancelar, crTBAtivado)
            grAtv.ColSel = grAtv.Cols - 1
        End If
    End Sub

    ''' <summary>
    ''' Copies the row's date and status into the editors. "Sim" (enabled) unchecks the
    ''' "Desabilitado" box, the reverse of the mapping used in sCarregaGrid.
    ''' </summary>
    Private Sub grAtv_DblClick() Handles grAtv.DblClick
        mskDtVinculacao.Enabled = True
        ChkDesabilitado.Enabled = True
        CRTBAR1.CR_SetBotao(crTBGravar, crTBAtivado)
        CRTBAR1.CR_SetBotao(crTBDet1, crTBDesativado)
        CRTBAR1.CR_SetBotao(crTBDet2, crTBDesativado)
        grAtv.Col = 4
        mskDtVinculacao.Text = grAtv.Text
        grAtv.Col = 5
        If grAtv.Text = "Sim" Then
            ChkDesabilitado.Value = vbUnchecked
        Else
            ChkDesabilitado.Value = vbChecked

        End If
        MousePointer = vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
        MousePointer = vbDefault
    End Sub

    ''' <summary>
    ''' Double-clicking the tree acts only when Det1 is active, which NodeClick arranges for person
    ''' nodes.
    ''' </summary>
    Private Sub TWAtvIndiv_DblClick() Handles TWAtvIndiv.DblClick
        If CRTBAR1.CR_BotaoAtivo(crTBDet1) = True Then
            CRTBAR1.CR_ClicaBotao(crTBDet1)
        End If
    End Sub

    ''' <summary>
    ''' Person nodes carry the tag "+" plus the code. For example, "+123" gives Mid("+123", 2) =
    ''' "123", which becomes person 123, and that person's grid is loaded. The root node has no such
    ''' tag, so it only disables the detail buttons.
    ''' </summary>
    Private Sub TWAtvIndiv_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWAtvIndiv.NodeClick
        ' Resume Next skips any failing step, such as a tag that is not numeric, and the rest of
        ' the handler still runs.
        On Error Resume Next

        Dim Cont As Short

        If Strings.Left(CStr(Node.Tag), 1) <> "+" Then
            CRTBAR1.CR_SetBotao(crTBDet2, crTBDesativado)
            CRTBAR1.CR_SetBotao(crTBDet1, crTBDesativado)
        ElseIf Strings.Left(CStr(Node.Tag), 1) = "+" Then
            Cont = 1
            mRglCodPessoa = CStr(CInt(Mid(CStr(Node.Tag), Cont + 1)))
            grAtv.Clear()
            sLimpaTela()
            sCarregaGrid()
            CRMATR1.CR_SetPessoa(RglCodPessoa)
            CRTBAR1.CR_SetBotao(crTBGravar, crTBDesativado)
            CRTBAR1.CR_SetBotao(crTBDet1, crTBAtivado)
            CRTBAR1.CR_SetBotao(crTBCancelar, crTBAtivado)

        End If
    End Sub

    ''' <summary>
    ''' Fires both on typing and when PL1_Change fills the code.
    ''' </summary>
    Private Sub txCodAtv_change() Handles txCodAtv.Change
        Call sSetEdicao()
    End Sub

    Private Sub txCodCargo_Change() Handles txCodCargo.Change
        Call sSetEdicao()

    End Sub
    Private Sub mskDtVinculacao_change() Handles mskDtVinculacao.Change
        Call sSetEdicao()
    End Sub
End Class
