' Lists the CNAE, description and group of each record from an o77SauCipaGrupo object in a grid,
' and lets the user include, edit and delete records through a toolbar. Form_Load connects the
' object to HSIS and fills the grid. A grid click stores the row's CNAE in lCodCNAE, and
' sBuscaAtividade then copies that record into the three text boxes. The SALVA and EXCLUI buttons
' work from those text boxes and then reload the grid. lfModoEdicao is set to 1 by INCLUI and to 0
' elsewhere; it is passed to Salva and picks the audit label. lfLoading keeps the Change handlers
' from rewriting the toolbar while code fills the boxes.
Imports CRSegMgr80
Imports CRToolBar80

Friend Class f77CIPA_Grupo

    Inherits VBLibrary.VB6Form

    Private lfCancela As Short      'Indica que a presente operação já foi manualmente cancelada
    Private lfModoEdicao As Short   '0-Tela ociosa 1-Inclusão 2-Edição
    Private lfLoading As Boolean    ' indica que o formulário está sendo carregado
    Private oCIPAGrupo As Saude.o77SauCipaGrupo
    ''' <summary>
    ''' CNAE of the last clicked grid row; it is the search key in sBuscaAtividade and the text
    ''' written in the deletion audit.
    ''' </summary>
    Dim lCodCNAE As String = ""

    ''' <summary>
    ''' Rebuilds the grid from scratch. Rows = 1 drops every data row but keeps the header, and the
    ''' grid then regrows to a height-based count of blank rows. Each record read is written into
    ''' the next row until Retorno becomes nonzero.
    ''' </summary>
    Private Sub sCarregaGrupos()

        On Error GoTo Erro_Carga

        grid.Rows = 1
        ' Sizes the grid by its height. For example, a height of 2300 gives 10 rows: the header
        ' plus 9 blank rows.
        grid.Rows = grid.Height / 230        'Linhas Fixas para a Barra de Rolagem de Linhas

        Dim i As Short

        With oCIPAGrupo

            ' TotalSet is True here, but False in sBuscaAtividade, where CodCNAE is set before
            ' MontaSet.
            .TotalSet = True
            .MontaSet()

            i = 1

            Do While .Retorno = 0

                grid.Row = i
                grid.Col = 0
                grid.CellAlignment = 3
                grid.Text = .CodCNAE

                grid.Col = 1
                grid.CellAlignment = 0
                grid.Text = .Descricao

                grid.Col = 2
                grid.CellAlignment = 3
                grid.Text = .CodGrupo

                i = i + 1

                ' Keeps one spare row past the last record. With 10 rows, writing the 9th record
                ' makes i = 10 > 9, so Rows becomes 11.
                If i > grid.Rows - 1 Then
                    grid.Rows = i + 1
                End If
                .LeProximo()
            Loop
        End With

Fim_Carga:
        ' This resets the hourglass that SALVA and sBuscaAtividade set before calling.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Erro_Carga:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Montagem da Grade")
        Resume Fim_Carga

    End Sub

    ''' <summary>
    ''' Loads the record for lCodCNAE into the text boxes. lfLoading stays True until the end, so
    ''' the Change handlers don't switch the toolbar. If Retorno is nonzero, the boxes keep their
    ''' previous text and lfModoEdicao is left unchanged.
    ''' </summary>
    Private Sub sBuscaAtividade()
        On Error GoTo Erro_Busca

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        lfLoading = True

        ' Unlocks the frame so the loaded record can be edited.
        frm1.Enabled = True

        With oCIPAGrupo

            .CodCNAE = lCodCNAE
            .TotalSet = False
            .MontaSet()

            If .Retorno = 0 Then
                TXTCNAE.Text = .CodCNAE
                txtDesc.Text = .Descricao
                txtGrupo.Text = .CodGrupo
                lfModoEdicao = 0
            End If
        End With

Fim_Busca:
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Erro_Busca:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Dados")
        Resume Fim_Busca

    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short)
        Dim i As Short
        i = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula",
                               Tipo)
    End Sub

    ''' <summary>
    ''' Dispatches each toolbar button by its Key. Any run-time error goes to TrataErro. Every path
    ''' that leaves the Select normally reaches the label that restores the mouse pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro

        Select Case Button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI" 'Incluir

                ' checa Privilégio
                If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, crEnumPrivilegios.priv_Inclui, 0) Then Exit Sub

                CRTBAR1.CR_ClicaBotao(7)

                ' A value of 1 tells Salva to include and makes the audit read "Inclui"; any other
                ' value is audited as "Edita".
                lfModoEdicao = 1

                CRTBAR1.CR_SetBotao(5, crEnumTBBotaoStatus.Desabilitado)

                ' Abre a Moldura para inclusão
                frm1.Enabled = True

                ' Coloca o cursor no Grupo
                TXTCNAE.SetFocus()

            ' SALVA checks the inclusion privilege even when editing. The boxes are validated in
            ' the order CNAE, group, description, and focus goes to the first empty one. If Salva
            ' returns 1 or 2, no message is shown; higher codes are shown through CR_Msg.
            Case "SALVA" 'Salvar
                ' checa Privilégio
                If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, crEnumPrivilegios.priv_Inclui, 0) Then Exit Sub

                ' verifica se todos os dados foram informados
                If TXTCNAE.Text = "" Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    TXTCNAE.SetFocus()
                    Exit Sub
                End If
                If txtGrupo.Text = "" Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    txtGrupo.SetFocus()
                    Exit Sub
                End If
                If txtDesc.Text = "" Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    txtDesc.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                '==============SALVA DADOS DO SET (SAU0525) ==============================

                With oCIPAGrupo
                    '  Ajusta Campos
                    .CodCNAE = Trim(TXTCNAE.Text)
                    ' Trimmed values are stored, but the emptiness checks above test the untrimmed
                    ' text.
                    .CodGrupo = Trim(txtGrupo.Text)
                    .Descricao = Trim(txtDesc.Text)
                    '  Localiza Chave Primária
                    Dim iChave As Short
                    iChave = CShort(.BuscaChave)
                    '  Atualiza Dados
                    .Salva(lfModoEdicao)
                    '  Verifica se Gravou
                    If .Retorno = 0 Then
                        ' registra log de auditoria
                        oAudit.CR_Registra("Grupos da CIPA/" & If(lfModoEdicao = 1, "Inclui", "Edita"))
                        '  Recarrega Set
                        sCarregaGrupos()
                        '  Limpa Campos
                        CRTBAR1.CR_ClicaBotao(7)
                        ' Reset after a successful save, so the next save doesn't reuse inclusion
                        ' mode.
                        lfModoEdicao = 0
                    Else
                        '  Erro na Operação
                        If .Retorno > 2 Then oErr.CR_Msg(.Retorno, 16, "Salva")

                    End If

                End With

            ' Deletes only after a Yes from the confirmation message. The key comes from the
            ' current TXTCNAE text, while the audit text uses lCodCNAE from the last grid click.
            Case "EXCLUI" ' if verifica privilégio de Exclusão
                If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, crEnumPrivilegios.priv_Exclui, 0) Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' Rotina de Exclusão de Dados
                If oErr.CR_Msg(12, 292, "Exclusão") = vbYes Then

                    With oCIPAGrupo
                        .CodCNAE = TXTCNAE.Text
                        .Exclui()
                        '  Erro na Operação
                        If .Retorno = 0 Then
                            ' Audita
                            oAudit.CR_Registra("Grupos da CIPA/Exclui/Matr.: " + lCodCNAE)
                            '  Recarrega Set
                            .MontaSet()
                            sCarregaGrupos()
                            '  Limpa Campos
                            CRTBAR1.CR_ClicaBotao(7)
                            lfModoEdicao = 0
                        End If
                    End With

                End If

            Case "CANCELA" 'Cancelar
                ' lfLoading is False here, so clearing the boxes fires the Change handlers, which
                ' call CR_SetBarra. The CR_SetBotao calls below must come after it so that their
                ' states win.
                sLimpaTela()

                frm1.Enabled = False

                CRTBAR1.CR_SetBotao(5, crEnumTBBotaoStatus.Desabilitado) 'Incluir
                CRTBAR1.CR_SetBotao(6, crEnumTBBotaoStatus.Desabilitado) 'Salvar
                CRTBAR1.CR_SetBotao(7, crEnumTBBotaoStatus.Desabilitado) 'Excluir
                CRTBAR1.CR_SetBotao(4, crEnumTBBotaoStatus.Desabilitado) 'Desfazer
                CRTBAR1.CR_SetBotao(3, crEnumTBBotaoStatus.Habilitado) 'Cancelar

                lfModoEdicao = 0

        End Select

Erro_cmdSaude_Click:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Dim i As Short
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Erro_cmdSaude_Click

    End Sub
    ''' <summary>
    ''' The data object has to be created and given its connection before sCarregaGrupos runs at the
    ''' end of the grid setup. lfLoading covers the whole load.
    ''' </summary>
    Private Sub Form_Load() Handles Me.Load
        setaHelpContextID(Me)
        Call CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")

        'Instância classe de conexão
        oCIPAGrupo = New o77SauCipaGrupo()

        With oCIPAGrupo

            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        lfModoEdicao = 0
        lfLoading = True

        lfCancela = 0

        With grid
            ' Uses the same height-based row count as sCarregaGrupos. Row 0 becomes the header
            ' with three columns.
            .Rows = .Height / 230        'Linhas Fixas para a Barra de Rolagem de Linhas
            .Cols = 3

            .Row = 0

            .Col = 0
            .CellAlignment = 3
            .ColWidth(0) = 1100
            .Text = "CNAE"

            .Col = 1
            .ColWidth(1) = 5500
            .Text = "Descrição"

            .Col = 2
            .ColWidth(2) = 1000
            .CellAlignment = 3
            .Text = "Grupo"

            Call sCarregaGrupos()
        End With

        lfLoading = False

    End Sub

    ''' <summary>
    ''' Errors are ignored so the unload always completes. Clearing the My.Forms default instance
    ''' means the next use creates a new form, which runs Form_Load again.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload

        'Trata Erros de Forma Branda
        On Error Resume Next

        'Fecha Pesquisa
        oCIPAGrupo = Nothing

        My.Forms.f77CIPA_Grupo = Nothing
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Clearing the boxes fires their Change handlers unless lfLoading is set.
    ''' </summary>
    Private Sub sLimpaTela()
        TXTCNAE.Text = ""
        txtDesc.Text = ""
        txtGrupo.Text = ""

    End Sub

    ''' <summary>
    ''' Reads column 0 of the clicked row. A blank filler row goes to the inclusion path. Any other
    ''' row loads its record and enables Incluir, Excluir and Desfazer while disabling Cancela.
    ''' </summary>
    Private Sub grid_Click() Handles grid.Click

        With grid

            .Col = 0

            If .Text = "" Then 'Inclusão
                CRTBAR1.CR_ClicaBotao(7)
                Exit Sub
            End If

            .Col = 0
            lCodCNAE = .Text

            sBuscaAtividade()

            CRTBAR1.CR_SetBotao(5, crEnumTBBotaoStatus.Habilitado) 'Incluir
            CRTBAR1.CR_SetBotao(7, crEnumTBBotaoStatus.Habilitado) 'Excluir
            CRTBAR1.CR_SetBotao(4, crEnumTBBotaoStatus.Habilitado) 'Desfazer
            CRTBAR1.CR_SetBotao(3, crEnumTBBotaoStatus.Desabilitado) 'Cancela

        End With

    End Sub

    ''' <summary>
    ''' Reports picklist errors and restores the pointer, which may have been left as an hourglass.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub


    ''' <summary>
    ''' Any user edit to a box switches the toolbar to the "2021100" layout. The handler skips this
    ''' while code fills the boxes under lfLoading.
    ''' </summary>
    Private Sub TXTCNAE_Change() Handles TXTCNAE.Change
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("2021100")

    End Sub

    Private Sub txtDesc_CHANGE() Handles txtDesc.Change
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("2021100")

    End Sub

    Private Sub txtGrupo_change() Handles txtGrupo.Change
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("2021100")

    End Sub
End Class
