' A form for adding or changing one medication entry and its quantity for the current company,
' branch and location, read and written through the oSauMF record object. Form_Load connects the
' record to the database, then calls sMostraTela with 1 to start a blank inclusion or with 0 to
' load the stored record. While code fills the fields, lfLoading is -1, so txQtde_Change does not
' treat that text as a user edit. A user change to the quantity moves lfModoEdicao to 2. The SALVA
' toolbar branch checks the fields, saves using the current mode, records an audit entry and
' redisplays the record; QueryUnload offers to save while a mode is pending.
Partial Class f76PSComposicaoEdita
    Inherits VBLibrary.VB6Form


    ''' <summary>
    ''' Holds the record's key and values. sMostraTela reads through it and SALVA writes through it;
    ''' Form_Load sets its connection once.
    ''' </summary>
    Private oSauMF As New oSauMedFarm           'Copia de CompoEdita
    ''' <summary>
    ''' 0 means nothing is pending, 1 means inclusion, and 2 means the quantity was changed on a
    ''' loaded record. The value is passed to Salva, and a save is refused while it is 0.
    ''' </summary>
    Private lfModoEdicao As Short               'Estado Atual CRUD
    ''' <summary>
    ''' While this is -1, txQtde_Change ignores changes. Only sMostraTela(2) sets it to -1, and only
    ''' sMostraTela(3) sets it back to 0.
    ''' </summary>
    Private lfTbVz As Short
    ''' <summary>
    ''' Is -1 while code writes into the fields and 0 otherwise. txQtde_Change reacts only when it
    ''' is 0.
    ''' </summary>
    Private lfLoading As Short
    Private lfloadingMsk(1) As Short
    ''' <summary>
    ''' Holds a single button at index 0, which opens the medication picklist.
    ''' </summary>
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' For pOper 1 and 2 the method clears the fields and returns early. For 3 and 4 it re-enables
    ''' the toolbar, clears the mode and reloads the record. Any other value, such as 0 from
    ''' Form_Load, goes straight to the reload.
    ''' </summary>
    Private Sub sMostraTela(ByVal pOper As Short)
        On Error GoTo Trata_erro
        Me.MousePointer = 11
        Select Case pOper
            Case 1          'incluir
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBNovo, 1)      'Desabilita
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEditar, 1)      'Desabilita
                lfModoEdicao = 1    'incluir
                lfLoading = -1 'Há um loading em andamento
                lfloadingMsk(0) = -1
                lfloadingMsk(1) = -1
                txCodMedicamento.Text = ""
                lblDenomMedicamento.Caption = ""
                txQtde.Text = ""
                cmdPlst(0).Enabled = True
                ' Puts focus on the picklist so a new entry starts by choosing a medication.
                cmdPlst(0).SetFocus()
                Me.MousePointer = 0
                ' Leaves with lfLoading still -1; Form_Load sets it back to 0 after this call
                ' returns.
                Exit Sub
            Case 2          'Volta estado anterior
                lfTbVz = -1 'Não valida txt do campo que está recebendo foco
                lfLoading = -1 'Há um loading em andamento
                lfloadingMsk(0) = -1
                lfloadingMsk(1) = -1
                txCodMedicamento.Text = ""
                lblDenomMedicamento.Caption = ""
                txQtde.Text = ""
                cmdPlst(0).Enabled = False
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBNovo, 1)      'Desabilita
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEditar, 1)      'Desabilita
                lfModoEdicao = 0
                lfLoading = 0
                Me.MousePointer = 0
                Exit Sub
            Case 4          'Voltar de uma edição (ok)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBNovo, 2)      'Habilita
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEditar, 2)      'Habilita
                lfModoEdicao = 0
            Case 3          'editar
                lfTbVz = 0 'Valida txt do campo que está recebendo foco
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBNovo, 2)      'Habilita
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEditar, 2)      'Habilita
                lfModoEdicao = 0
        End Select
        lfLoading = -1 'Há um loading em andamento
        lfloadingMsk(0) = -1
        lfloadingMsk(1) = -1
        ' The key comes from globals. SALVA updates P_smfCodMedicamento before calling
        ' sMostraTela(3), so the record just saved is the one reloaded.
        With oSauMF
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = P_slmNroFilial        'Filial origem
            .CodLotacao = P_slmCodLotacao
            .CodMedicamento = P_smfCodMedicamento
            .TotalSet = False
            .MontaSet((P_EmpExMed))                     'Lê código, denominação e quantidade
            ' The fields change only when Retorno is 0; otherwise they keep their earlier text.
            ' Once a record is loaded, the picklist is disabled so its key cannot change.
            If .Retorno = 0 Then
                txCodMedicamento.Text = .CodMedicamento
                lblDenomMedicamento.Caption = .DenomMedicamento
                txQtde.Text = VBLibrary.VB6Methods.Format6(.Quantidade, "#,##0.00")
                cmdPlst(0).Enabled = False
            End If
        End With
        lfLoading = 0
        Me.MousePointer = 0
        Exit Sub
Trata_erro:
        ' When CR_TrataErros returns 5, execution resumes at the statement after the failure. Any
        ' other result resets the pointer and ends the method.
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
            Case 5 : Resume Next
        End Select
        Me.MousePointer = 0

    End Sub


    ''' <summary>
    ''' Sets up PL1 as a table picklist over SAU_MEDICAMENTO for the company P_EmpExMed, with
    ''' ordering by code or by name. The chosen row comes back in PL1_Change with the same index.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Me.MousePointer = 11

        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
            .Indice = CShort(Index)
            Select Case Index
                Case 0
                    .Tipo = CRPLst80.crEnumTipoPickList.crPLTabela
                    .Titulo = "Material (Primeiros Socorros)"
                    .Campo1 = "mdcCodMedicamento"
                    .Campo2 = "mdcDenomMedicamento"
                    .Sql = "SAU_MEDICAMENTO WHERE mdcCodEmpresa='" & CR77Lib.P_EmpExMed & "'"
                    .SqlOrdCod = "ORDER BY mdcCodMedicamento ASC"
                    .SqlOrdAlfa = "ORDER BY mdcDenomMedicamento ASC"
            End Select
            .Ativa()
        End With
    End Sub

    ''' <summary>
    ''' INCLUI, EDITA and EXCLUI do nothing here. SAI unloads the form, which runs Form_QueryUnload.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro
        Select Case Button.Key
            Case "SAI" 'Sair
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI" 'Incluir
            Case "EDITA" 'Editar
            Case "EXCLUI" 'Excluir
            Case "SALVA" 'Salvar
                If lfModoEdicao = 0 Then Exit Sub
                'Click em Save- So permitido quando em edição
                If Not VBLibrary.VB6Methods.IsNumeric6(Trim(txCodMedicamento.Text)) Or Val(Trim(txCodMedicamento.Text)) = 0 Then
                    ' The code must be numeric and non-zero: both "abc" and "0" show message 13
                    ' and send focus back to the picklist button.
                    CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
                    cmdPlst(0).SetFocus()
                    Exit Sub
                End If
                'Se quantidade estiver em branco atribuir zero
                If Trim(Me.txQtde.Text) = "" Then
                    Me.txQtde.Text = CStr(0)
                End If
                ' A blank quantity has already become "0", so only non-numeric text reaches this
                ' message.
                If Not VBLibrary.VB6Methods.IsNumeric6(Trim(txQtde.Text)) Then
                    CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                    txQtde.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = 11
                With oSauMF
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = P_slmNroFilial 'Filial que pertence a empresa
                    .CodLotacao = P_slmCodLotacao 'Lotação da filial
                    ' The code is copied into both the record and P_smfCodMedicamento so the
                    ' redisplay after saving finds the same row.
                    .CodMedicamento = CInt(txCodMedicamento.Text)
                    P_smfCodMedicamento = CInt(txCodMedicamento.Text)
                    .Quantidade = CDbl(txQtde.Text)
                    ' BuscaChave runs before Salva, which gets lfModoEdicao. A Retorno above 2 is
                    ' reported; 0 is audited and redisplayed; 1 and 2 produce no message.
                    .BuscaChave()               'Verifica se registro já existe
                    .Salva(lfModoEdicao)
                    If .Retorno > 2 Then
                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                    End If
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Localização Primeiros Socorros/Composição/Manutenção" & _
                        "/Filial: " & P_slmNroFilial & " Lotação: " & P_slmCodLotacao & " Medicam.:" & P_smfCodMedicamento)

                        ' Clears the mode, enables Novo and Editar, and reloads the saved values.
                        sMostraTela(3)
                    End If
                End With
                Me.MousePointer = 0

            Case "CANCELA"
                ' Cancelling an inclusion closes the form. The mode is cleared first so
                ' QueryUnload does not ask to save.
                If lfModoEdicao = 1 Then
                    lfModoEdicao = 0
                    VBLibrary.VB6Methods.Unload6(Me)
                    Exit Sub
                End If
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBNovo, 2)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEditar, 2)
                ' sMostraTela(0) reloads the stored values but leaves the toolbar alone, so the
                ' buttons are enabled just above.
                sMostraTela(0)
                lfModoEdicao = 0

        End Select
Fim:
        Me.MousePointer = 0
        Exit Sub
Trata_Erro:
        ' Reports the error and resumes at Fim so the pointer is reset.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Fim
    End Sub


    Private Sub Form_Load() Handles MyBase.Load
        Dim hForm As VBLibrary.VB6Form
        hForm = Me
        CR77Lib.setaHelpContextID(hForm)

        Me.Icon = CR77LibView.FMDI.Icon
        On Error GoTo Trata_Erro
        hForm = Me
        CR77LibView.CR_s76CenterForm(hForm)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002200")

        With oSauMF                         'Copia de CompoEdita
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        lblDenomMedicamento.Caption = ""

        lfLoading = -1 'Há um loading em andamento
        lfloadingMsk(0) = -1
        lfloadingMsk(1) = -1

        ' A value of 0 opens a blank inclusion; any other value loads the existing record.
        If P_smfModoAbre = 0 Then
            sMostraTela(1) 'modo inclusão
        Else
            sMostraTela(0) 'modo edição
        End If
        lfLoading = 0
        Exit Sub

Trata_Erro:
        ' If opening fails, the form unloads.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If lfModoEdicao = 0 Then Exit Sub
        ' Answering Yes clicks toolbar button 6 and cancels the unload, so the form stays open.
        If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
            CRTBAR1.CR_ClicaBotao(6)
            Cancel = True
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = 11
        Me.MousePointer = 0
    End Sub


    'PL1
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' When Status is False, no values are copied.
        If Status = False Then
            Me.MousePointer = 0
            Exit Sub
        End If
        Select Case Indice
            ' Filling the code does not mark the form as edited, because only txQtde_Change tracks
            ' edits.
            Case 0 : txCodMedicamento.Text = PL1.Retorno1
                lblDenomMedicamento.Caption = PL1.Retorno2

        End Select
        Me.MousePointer = 0
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = 0
    End Sub

    'Txt Qtde
    Private Sub txqtde_KeyPress(ByRef KeyAscii As Short) Handles txQtde.KeyPress
        ' Key 46 is replaced with 44. On Enter (13), non-numeric text becomes 0 before formatting
        ' with two decimals.
        If KeyAscii = 46 Then KeyAscii = 44
        If KeyAscii = 13 Then
            If Not VBLibrary.VB6Methods.IsNumeric6(txQtde.Text) Then
                txQtde.Text = CStr(0)
            End If
            txQtde.Text = VBLibrary.VB6Methods.Format6(txQtde.Text, "#,##0.00")
        End If
    End Sub

    Private Sub txqtde_LostFocus() Handles txQtde.LostFocus
        ' Reformats on leaving the field. This changes the text, so txQtde_Change runs as well.
        txQtde.Text = VBLibrary.VB6Methods.Format6(txQtde.Text, "#,##0.00")
    End Sub


    Private Sub txQtde_Change() Handles txQtde.Change
        ' Reformatting from KeyPress or LostFocus also passes this check, so formatting alone can
        ' set the mode to 2. An inclusion stays at mode 1.
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBNovo, 1)      'Desabilita
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEditar, 1)      'Desabilita
            End If
        End If
    End Sub
End Class
