' Lists and maintains the members of a CIPA electoral committee for the CIPA currently held in
' O_SAU, showing each member's external registration number, name and committee role in a grid. On
' load it connects a person-lookup object and the committee data object to the session database,
' then fills the grid. Clicking a row loads that member into the edit frame. Toolbar keys drive
' insert, save, delete and cancel, and a successful write reloads the grid. The fields lCodPessoa,
' lNroSeq, lMatricula and lfModoEdicao carry the selected member and the mode between the grid,
' the registration picker events and the toolbar handler.
Option Strict Off
Option Explicit On

#Region "Importações"
Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VB6FormExtensions
#End Region

Friend Class f77CIPA_ComiEle
    Inherits VBLibrary.VB6Form
#Region "Declarações"
    Dim lfCancela As Short

    ''' <summary>
    ''' Mode passed to Salva: 1 after INCLUI, and 0 after a row is loaded, a save, a delete or a
    ''' cancel. The audit text uses it to choose "Inclui" or "Edita".
    ''' </summary>
    Dim lfModoEdicao As Short
    ''' <summary>
    ''' True while code is filling controls, so the change and click handlers do not enable toolbar
    ''' buttons 6 and 7 as if the user had edited something.
    ''' </summary>
    Dim lfLoading As Boolean
    Dim oCIPAComiEle As o77SauCipaComisEleit
    Dim oMat As oMatrExterna
    ''' <summary>
    ''' A value of -1 means no person is selected, and SALVA and EXCLUI refuse to run when
    ''' lCodPessoa is -1.
    ''' </summary>
    Dim lMatricula, lCodPessoa As Integer
    Dim sNomePessoa As String = ""
    ''' <summary>
    ''' Sequence number of the committee record, taken from hidden column 4 of the clicked row or
    ''' reserved anew by INCLUI.
    ''' </summary>
    Dim lNroSeq As Integer


#End Region

#Region "Form Load"
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")
        With Me.stBar
            ' The status bar shows the current CIPA's code, name, start date and end date.
            .Panels.Item(1).Text = O_SAU.P_cipCodCIPA
            .Panels.Item(2).Text = O_SAU.P_cipDenominacao
            .Panels.Item(3).Text = O_SAU.P_cipDataInicio
            .Panels.Item(4).Text = O_SAU.P_cipDataFim
        End With
        oMat = New oMatrExterna
        With oMat
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        oCIPAComiEle = New o77SauCipaComisEleit
        With oCIPAComiEle
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With
        lfModoEdicao = 0
        lfLoading = True
        lfCancela = 0
        ' The grid has a header row plus six blank rows. Column 3 holds the person code at width
        ' 0, so it is hidden, and column 4 holds the sequence number.
        With Me.grid
            .Rows = 7
            .Cols = 5
            .Row = 0
            .Col = 0
            .ColWidth(0) = 1095
            .CellAlignment = 7
            .Text = "Matric."
            .Col = 1
            .ColWidth(1) = 4605
            .Text = "Nome"
            .Col = 2
            .ColWidth(2) = 1890
            .Text = "Função"
            .Col = 3
            .ColWidth(3) = 0
        End With

        With MATRIC
            .Cadastro = 1
            .Pessoa = 1
            .Situacao = 2
            .PermiteSelecao = True
        End With
        ' The grid is loaded and lfLoading cleared only if the registration picker starts;
        ' otherwise the form unloads itself.
        If CR_fStartMATRIC(CRMATR1) Then
            Call sCarregaMatriculas()
            lfLoading = False
            Exit Sub
        Else
            VBLibrary.VB6Methods.Unload6(Me)
            Exit Sub
        End If
    End Sub
#End Region

#Region "Inicializações e procedimentos genéricos"

    Private Sub cmdPlist_Click()

        ' Sets the hourglass and opens picklist PL1 with the CARGOCIP query over the session
        ' connection.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
            .Tipo = 1
            .Titulo = "Cargos CIPA"
            .Sql = "CARGOCIP"
            .Ativa()
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from every committee record of the current company and CIPA. Each row's
    ''' person code comes from the committee record, and the registration number and name come from
    ''' the person lookup.
    ''' </summary>
    Private Sub sCarregaMatriculas()
        On Error GoTo trata_erro
        ' Shrinking to 1 row and then growing back to 7 drops all old rows, so a shorter list
        ' leaves no stale entries behind.
        Me.grid.Rows = 1
        Me.grid.Rows = 7
        Dim lIndice As Short
        With oCIPAComiEle
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
            .TotalSet = True
            .MontaSet()
            lIndice = 1
            ' Retorno 0 means a record is current, and LeProximo advances until it is not.
            While .Retorno = 0
                grid.Row = lIndice
                grid.Col = 0
                ' This call also overwrites the shared lCodPessoa, so after the loop it holds the
                ' last row's person, or -1 if that lookup failed.
                Call sBuscaPessoa(.CodPessoa)
                grid.ColAlignment(0) = 7
                grid.Text = lMatricula
                grid.Col = 1
                grid.Text = sNomePessoa
                grid.Col = 2
                grid.Text = .NomeCargoComissao
                grid.Col = 3
                grid.Text = .CodPessoa
                grid.Col = 4
                grid.Text = .NroSeq
                lIndice = lIndice + 1
                ' The grid grows one row at a time to keep an empty row at the bottom. For
                ' example, after row 6 is written lIndice is 7, 7 > 6, so Rows becomes 8.
                If lIndice > grid.Rows - 1 Then
                    grid.Rows = lIndice + 1
                End If
                .LeProximo()
            End While
        End With
trata_fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
trata_erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Montagem da Grade")
        Resume trata_fim
    End Sub
    ''' <summary>
    ''' Resume Next plus the preset defaults mean a failed or missing person leaves lMatricula = -1,
    ''' an empty name and lCodPessoa = -1.
    ''' </summary>
    Private Sub sBuscaPessoa(ByVal pCodPessoa As Integer)
        On Error Resume Next
        lMatricula = -1
        sNomePessoa = ""
        lCodPessoa = -1
        With oMat
            .CodPessoa = pCodPessoa
            .BuscaPessoa()
            If .Retorno = 0 Then
                lMatricula = .NroMatrExterno
                sNomePessoa = .NomeExtenso
                lCodPessoa = pCodPessoa
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reads the single record for the company, CIPA, lCodPessoa and lNroSeq. On a hit it shows the
    ''' role, positions the picker on the person and sets edit mode 0 so the next save updates.
    ''' </summary>
    Private Sub sBuscaMembro()
        On Error GoTo trata_erro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        lfLoading = True

        frMembro.Enabled = True
        ' The picker is locked so the person of an existing record cannot be changed; only INCLUI
        ' unlocks it.
        CRMATR1.CR_iBloqueado = True
        With oCIPAComiEle
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
            .CodPessoa = lCodPessoa
            .NroSeq = lNroSeq
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then
                Me.cboCargoComiEle.Text = .NomeCargoComissao
                Dim iRet As Short = CRMATR1.CR_SetPessoa(lCodPessoa)
                lfModoEdicao = 0
            End If
        End With
trata_fim:
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
trata_erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Dados")
        Resume trata_fim
    End Sub

#End Region

#Region "Eventos"
    Private Sub cboCargoComiEle_Click() Handles cboCargoComiEle.Click
        ' Choosing a role enables buttons 6 and 7 unless the form is filling its controls.
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(6, 1)
            CRTBAR1.CR_SetBotao(7, 1)

        End If
    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Call CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
    End Sub

    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        ' Pending UI messages are processed first. A failed or cleared selection sets both values
        ' to -1, which blocks SALVA and EXCLUI.
        VBLibrary.VB6Methods.DoEvents6()
        If Status Then
            lCodPessoa = CRMATR1.CR_oCodPessoa
            lMatricula = CRMATR1.CR_oMatricula
        Else
            lCodPessoa = -1
            lMatricula = -1
        End If
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' Including a member requires privilege level 2 on CadCipas.
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, 2, 0) = False Then Exit Sub
                ' A new sequence number is reserved from cceNroSeq of SAU_CIPA_COMIS_ELEIT before
                ' any person is chosen.
                lNroSeq = CR77Lib.oModObj.f77SequenciaGenerica("SAU_CIPA_COMIS_ELEIT", "cceNroSeq")
                CRTBAR1.CR_ClicaBotao(7)
                lfModoEdicao = 1
                Call CRTBAR1.CR_SetBotao(5, 2)
                frMembro.Enabled = True
                ' The picker restarts with Situacao 0 rather than the 2 used at load, and is then
                ' unlocked for a new choice.
                With MATRIC
                    .Cadastro = 1
                    .Pessoa = 1
                    .Situacao = 0
                    .PermiteSelecao = True
                    Call CR_fStartMATRIC(CRMATR1)
                End With
                CRMATR1.CR_iBloqueado = False
                CRTBAR1.CR_SetBotao(7, 1)
            Case "SALVA"
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, 2, 0) = False Then Exit Sub
                If lCodPessoa = -1 Then
                    Call CR77Lib.oErr.CR_Msg(190, 16, "Crítica")
                    Exit Sub
                End If
                ' A role must be picked from the list; typed text with ListIndex -1 is rejected.
                If cboCargoComiEle.ListIndex = -1 Then
                    Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    Me.cboCargoComiEle.SetFocus()
                    Exit Sub
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oCIPAComiEle
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CodCIPA = O_SAU.P_cipCodCIPA
                    .CodPessoa = lCodPessoa
                    ' ListIndex is the default role code, replaced below for the three known role
                    ' names. For example, "Presidente" at index 0 is saved as code 2.
                    .CodCargoComissao = Me.cboCargoComiEle.ListIndex
                    .NomeCargoComissao = Me.cboCargoComiEle.Text
                    .NomeIntegrante = oModObj.CR_fGetNomePessoa(lCodPessoa)
                    .NroSeq = lNroSeq
                    'Preenche a coluna Função na Comissão conforme a tela
                    If Me.cboCargoComiEle.Text = "Membro" Then
                        .CodCargoComissao = 1
                    ElseIf Me.cboCargoComiEle.Text = "Presidente" Then
                        .CodCargoComissao = 2
                    ElseIf Me.cboCargoComiEle.Text = "Secretário" Then
                        .CodCargoComissao = 3
                    End If
                    Dim iRet As Short = .BuscaChave()
                    .Salva(lfModoEdicao)
                    ' On success the change is audited with the registration number, the grid is
                    ' reloaded and the mode returns to 0. Retorno 1 or 2 shows no message, and
                    ' larger values are shown as message codes.
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Comissão Eleitoral da CIPA/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Matr.: " & lMatricula)
                        Call sCarregaMatriculas()
                        CRTBAR1.CR_ClicaBotao(7)
                        lfModoEdicao = 0
                    ElseIf .Retorno > 2 Then
                        Call CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                    End If
                End With

            Case "EXCLUI"
                ' Deleting requires privilege level 3 on CadCipas.
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, 3, 0) = False Then Exit Sub
                If lCodPessoa = -1 Then
                    Call CR77Lib.oErr.CR_Msg(190, 16, "Crítica")
                    Exit Sub
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' Style 292 is Yes/No buttons with a question icon and the second button as
                ' default, and 6 is the Yes answer.
                If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = 6 Then
                    With oCIPAComiEle
                        .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                        .CodCIPA = O_SAU.P_cipCodCIPA
                        ' The delete is keyed by company, CIPA and person.
                        .CodPessoa = lCodPessoa
                        .Exclui()
                        If .Retorno = 0 Then
                            CR77Lib.oAudit.CR_Registra("Comissão Eleitoral da CIPA/Exclui/Matr.: " & lMatricula)
                            Call sCarregaMatriculas()
                            CRTBAR1.CR_ClicaBotao(7)
                            lfModoEdicao = 0
                        End If
                    End With
                End If

            Case "CANCELA"
                ' Clears the picker and role, disables the edit frame and resets the toolbar
                ' buttons.
                Call sLimpaTela()
                frMembro.Enabled = False
                CRTBAR1.CR_SetBotao(5, 2)
                CRTBAR1.CR_SetBotao(6, 2)
                CRTBAR1.CR_SetBotao(7, 2)
                CRTBAR1.CR_SetBotao(4, 2)
                CRTBAR1.CR_SetBotao(3, 1)
                lfModoEdicao = 0
        End Select
trata_fim:
        ' Every path, including errors, restores the default cursor here.
        Me.MousePointer = 0
        Exit Sub
Trata_Erro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume trata_fim
    End Sub

    Private Sub sLimpaTela()
        Call CRMATR1.CR_Reset()
        Me.cboCargoComiEle.ListIndex = -1
    End Sub

    ''' <summary>
    ''' A click on an empty row only clicks button 7. Otherwise the hidden person code and sequence
    ''' number are read from columns 3 and 4 and that member is loaded.
    ''' </summary>
    Private Sub grid_Click() Handles grid.Click
        With Me.grid
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(7)
                Exit Sub
            End If
            .Col = 3
            lCodPessoa = CInt(.Text)
            .Col = 4
            lNroSeq = CInt(.Text)
            Call sBuscaMembro()
            CRTBAR1.CR_SetBotao(5, 1)
            CRTBAR1.CR_SetBotao(7, 1)
            CRTBAR1.CR_SetBotao(4, 1)
            CRTBAR1.CR_SetBotao(3, 2)
        End With
    End Sub
    ''' <summary>
    ''' Reports picklist errors and restores the cursor set by cmdPlist_Click.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' These change handlers mirror cboCargoComiEle_Click: any user edit enables buttons 6 and 7.
    ''' </summary>
    Private Sub txCodCargoCIPA_Change()
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(6, 1)
            CRTBAR1.CR_SetBotao(7, 1)
        End If
    End Sub
    Private Sub txeDataFimEstabil_Change()
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(6, 1)
            CRTBAR1.CR_SetBotao(7, 1)
        End If
    End Sub
    Private Sub txeDataFimMandato_Change()
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(6, 1)
            CRTBAR1.CR_SetBotao(7, 1)
        End If
    End Sub
    Private Sub txObserv_Change()
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(6, 1)
            CRTBAR1.CR_SetBotao(7, 1)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Releases both data objects and clears the My.Forms default instance, so the next opening
    ''' creates a fresh form.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        oMat = Nothing
        oCIPAComiEle = Nothing
        My.Forms.f77CIPA_ComiEle = Nothing
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
End Class
