Imports VBLibrary
Imports VBLibrary.MSMask
Imports VBLibrary.Events
Imports CRPLst80
Imports CRToolBar80
Imports CRErro80

''' <summary>
''' Screen for adding or editing one entry in a worker's job history. The job row goes through
''' oSauCargos and the activity description through oSauDescr, and both use the same key fields.
''' </summary>
Friend Class f76PPPCargosEdita
	Inherits VB6Form
    ' ================================================================================
    ' CABECALHO
    ' Formulario        ..f76PPPCargosEdita
    ' Tipo              ..FRM
    ' Versao            ..8
    ' Funcao            ..Cadastro do histórico de cargos ocupados.
    ' Tabelas Acessadas ..CES_PPPCargos
    ' Alteração         ..OC-2386 - 17-12-2014
    '
    '================================================================================================
    'VARIAVEIS
    'VARIÁVEIS LOCAIS - Acesso Somente aqui (LEGADO)
    Private liModoEdicao As Short
    ''' <summary>
    ''' This flag is True only while Form_Load fills the controls.
    ''' </summary>
    Private lfLoading As Boolean
    'OC-2386 - Implementação do componente
    Private oSauCargos As New oSauPPPCargos
    Private oSauDescr As New oSauPPPDescr 'OC-2498 - 16-01-2015

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_000})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub cmdPLst_Click(ByRef Index As Short)
        '================================================================================
        'Classificação     ..SUB - Interna
        'Objetivo          ..Faz a chamada da picklist correspondente ao indice do cmdPLst
        '                  ..Atualiza a interface com o retorno das picklists
        '================================================================================
        Dim lsSql As String
        '------------------------------------------------------------------------------------------------------
        lsSql = ""
        '-----------------------------------( Prepara a Picklist )----------------------------------------------
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPL_LOCAL
        ' The index comes back in PL1_Change, which uses it to decide which fields receive the
        ' selection.
        PL1.Indice = Index
        Select Case Index
            'Cargos
            Case 0
                PL1.Titulo = "Cargos"
                PL1.Campo1 = "CodCargo"
                PL1.Campo2 = "Denominacao"
                ' Doubling single quotes keeps the company code from ending the SQL literal early.
                ' The ordering clauses are supplied separately, so this string holds only the
                ' table and filter.
                lsSql = " CES_CARGO WHERE CodEmpresa='" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "'"
                PL1.Sql = lsSql
                PL1.SqlOrdCod = "ORDER BY Codcargo"
                PL1.SqlOrdAlfa = "ORDER BY Denominacao"
        End Select
        '-----------------------------------( Faz a Chamada da Picklist )---------------------------------------
        PL1.Ativa()
        Exit Sub
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
        '================================================================================
        'Objetivo          ..Tratar cada botao da toolbar
        '================================================================================
        On Error GoTo TrataErro

        'OC-2386 - Refatoração
        Dim liRetorno As Short

        Select Case Button.Key
            Case "SAI"
                ' Unload raises Form_QueryUnload, so leaving with unsaved changes still asks
                ' whether to save.
                VB6Methods.Unload6(Me)
                Exit Sub
            ' These keys are accepted but do nothing on this form.
            Case "INCLUI", "EDITA", "EXCLUI"
            Case "SALVA"
                '------------------------------------------------------------------------
                'Criticas de edicao
                If VB6Methods.IsDate6(Trim(txeData.FormattedText)) = False Then
                    Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    txeData.SetFocus()
                    Exit Sub
                End If
                If Trim(txCodCargo.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    txCodCargo.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenomCargo.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    txDenomCargo.SetFocus()
                    Exit Sub
                End If
                '------------------------------------------------------------------------
                'OC-2386 - Refatoração
                With oSauCargos
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CodPessoa = O_SAU.O_sppCodPessoa
                    .NroFilial = O_SAU.O_sppNroFilial
                    .DataInicial = O_SAU.O_sppDataInicial
                    .DataCargo = txeData.FormattedText
                    .CodCargo = txCodCargo.Text
                    .DenomCargo = txDenomCargo.Text
                    'OC-2498 - 16-01-2015
                    If O_SAU.O_Opcoes.SubstituicaoPPP = 2 Then
                        ' This IdGer rule must stay the same as the one used for oSauDescr below.
                        ' With SubstituicaoPPP = 2, inclusion gives "1" and edition gives "2", and
                        ' any other option gives "0".
                        If liModoEdicao = 1 Then
                            .IdGer = "1"
                        Else
                            .IdGer = "2"
                        End If
                    Else
                        .IdGer = "0"
                    End If
                    'Verifica o modo de edicao
                    'OC-2517 - 30-01-2015
                    .BuscaChave()
                    .Salva(liModoEdicao)
                    ' Retorno 0 means success. Above 2, the return is shown as the message code.
                    ' Retorno 1 or 2 shows nothing, skips the audit and the description save, and
                    ' leaves Save enabled.
                    If .Retorno > 2 Then
                        Call CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        'Registra a auditoria
                        Call CR77Lib.oAudit.CR_Registra("PPP/Cargos/Manutenção/Matr.: " & O_SAU.O_sppMatricula)
                        '-----------------------------------------------------------------
                        'OC-2498 - Grava descrição em outro arquivo - 16-01-2015
                        oSauDescr.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                        oSauDescr.CodPessoa = O_SAU.O_sppCodPessoa
                        oSauDescr.NroFilial = O_SAU.O_sppNroFilial
                        oSauDescr.DataInicial = O_SAU.O_sppDataInicial
                        oSauDescr.DataCargo = txeData.FormattedText
                        oSauDescr.CodCargo = txCodCargo.Text
                        ' The description is stored in five pieces of 1000 characters, and
                        ' MaxLength 5000 keeps the fifth piece within 1000 as well. A
                        ' 2500-character text gives pieces 1-1000 and 1001-2000, then 2001-2500,
                        ' and leaves pieces four and five empty because Mid past the end returns
                        ' an empty string.
                        oSauDescr.DescrAtividade1 = Microsoft.VisualBasic.Left(txDescr.Text, 1000) 'OC-2578 - 19-02-2015
                        oSauDescr.DescrAtividade2 = Mid(txDescr.Text, 1001, 1000)
                        oSauDescr.DescrAtividade3 = Mid(txDescr.Text, 2001, 1000)
                        oSauDescr.DescrAtividade4 = Mid(txDescr.Text, 3001, 1000)
                        oSauDescr.DescrAtividade5 = Mid(txDescr.Text, 4001)
                        'OC-2498 - 16-01-2015
                        If O_SAU.O_Opcoes.SubstituicaoPPP = 2 Then
                            If liModoEdicao = 1 Then
                                oSauDescr.IdGer = "1"
                            Else
                                oSauDescr.IdGer = "2"
                            End If
                        Else
                            oSauDescr.IdGer = "0"
                        End If
                        ' The mode passed to Salva follows the liModoEdicao convention, where 0
                        ' edits an existing row and 1 inserts a new one. An existing description
                        ' row is therefore updated and a missing one is created, whatever mode the
                        ' form is in.
                        If oSauDescr.BuscaChave = True Then
                            oSauDescr.Salva(0)
                        Else
                            oSauDescr.Salva(1)
                        End If
                        '-----------------------------------------------------------------
                        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crTBDesabilitado)
                        ' The value -1 marks that a save happened. Form_Load resets it to 0, and
                        ' declining the save prompt on exit also sets it to 0.
                        O_SAU.O_sfpCodRetorno = -1
                        'OC-2386 - Alteração do campo Data
                        txeData.Enabled = False
                        cmdPLst.Item(0).Enabled = False
                    End If
                End With
            Case "CANCELA"
                VB6Methods.Unload6(Me)
                Exit Sub
        End Select
TrataSaida:
        'Retorna o ponteiro para o estado default
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Any runtime error in the toolbar handler is shown and then resumes at TrataSaida, so the mouse
' pointer is always restored.
TrataErro:
        'Trata o erro gerado
        liRetorno = CR77Lib.oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Operação", 0)
        Resume TrataSaida
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        '============================================================================
        'Objetivo          ..Inicializar o formulario
        '============================================================================
        ' CABECALHO
        ' Funcao            ..Inicializa o formulario
        ' Historico         ..Originada do formulário OSAU.f14ppp.Edita
        '================================================================================
        Call CR77Lib.setaHelpContextID(Me)

        Call CR77LibView.CR_s76CenterForm(Me)
        'Inicializa o controle da CRTBar1 para o formulario
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002100")
        'OC-2386 - Refatoração
        With oSauCargos
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        With oSauDescr 'OC-2498 - 16-01-2015
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        '------------------------------------------------------------------------------------------------------------
        lfLoading = True
        O_SAU.O_sfpCodRetorno = 0
        '------------------------------------------------------------------------------------------------------------
        If O_SAU.O_sfpModoOperacao = 0 Then
            'Edição
            liModoEdicao = 0
            Me.Caption = "Edita Cargos"
            txeData.Enabled = False
            cmdPLst(0).Enabled = False
            'OC-2386 - Refatoração
            With oSauCargos
                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                .CodPessoa = O_SAU.O_sppCodPessoa
                .NroFilial = O_SAU.O_sppNroFilial
                .DataInicial = O_SAU.O_sppDataInicial
                .DataCargo = O_SAU.O_sfpDataCargo
                .CodCargo = O_SAU.O_sfpCodCargo
                .TotalSet = False
                .MontaSet()
                ' If MontaSet does not return 0, the fields stay as they were, with no message.
                If .Retorno = 0 Then
                    txeData.Text = .DataCargo
                    txCodCargo.Text = .CodCargo
                    txDenomCargo.Text = .DenomCargo
                End If
            End With
            'OC-2498 - 16-01-2015
            With oSauDescr
                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                .CodPessoa = O_SAU.O_sppCodPessoa
                .NroFilial = O_SAU.O_sppNroFilial
                .DataInicial = O_SAU.O_sppDataInicial
                .DataCargo = O_SAU.O_sfpDataCargo
                .CodCargo = O_SAU.O_sfpCodCargo
                .TotalSet = False
                .MontaSet()
                If .Retorno = 0 Then
                    ' The five pieces are joined back in the same order in which Salva split them,
                    ' so the text shown matches the text that was typed.
                    txDescr.Text = oSauDescr.DescrAtividade1 & oSauDescr.DescrAtividade2 & oSauDescr.DescrAtividade3
                    txDescr.AppendText(oSauDescr.DescrAtividade4 & oSauDescr.DescrAtividade5)
                End If
            End With
        Else
            'Cadastro
            Me.Caption = "Inclui Cargos"
            liModoEdicao = 1
            'OC-2386 - Alteração do campo Data
            txeData.Enabled = True
            txeData.Text = ""
            cmdPLst(0).Enabled = True
            txCodCargo.Text = ""
            txDenomCargo.Text = ""
            txDescr.Text = ""
        End If
        lfLoading = False
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        Dim liRetorno As Short
        '================================================================================
        'Classificação     ..SUB - Interna
        'Tipo de Chamada   ..Pela Proprio Formulario
        'Objetivo          ..Concilia e valida as informacoes na saida do form, considerando o modo de operacao
        '                  ..Atualiza o form pai com as informacoes que retornam.
        '================================================================================
        '------------------------------------------------------------------------------------------------------
        If CRTBAR1.CR_BotaoAtivo(crEnumTBBotoes.crTBSalva) = True Then
            ' This prompt appears only while Save is active, meaning there are unsaved changes.
            liRetorno = CR77Lib.oErr.CR_Msg(1, 36, "Saída")
            ' Reply 6 cancels the unload and runs Save instead, so the form stays open even when
            ' validation then rejects the input. Any other reply lets the form close and discards
            ' the changes.
            If liRetorno = 6 Then
                Cancel = -1
                'Simula o botao desejado
                Call CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
            Else
                O_SAU.O_sfpCodRetorno = 0
            End If
        End If
        '------------------------------------------------------------------------------------------------------
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        '================================================================================
        'Classificação     ..SUB - Interna
        'Tipo de Chamada   ..Pela Proprio Formulario
        'Objetivo          ..Faz operacoes no Unload - Non usual
        '================================================================================
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        '================================================================================
        'Tipo de Chamada   ..Pelo Evento Change da Picklist
        'Objetivo          ..Atualiza a interface com o retorno das picklists
        '================================================================================
        '--------------------------------------------------------------------------------
        If Status = False Then Exit Sub
        Select Case Indice
            'Cargos
            Case 0
                ' Setting these fields raises their Change events, which enables Save.
                txCodCargo.Text = PL1.Retorno1
                txDenomCargo.Text = PL1.Retorno2
        End Select
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        '================================================================================
        'Objetivo          ..Verifica a ocorrencia de erro e trata antes que caia no sistema
        'Observação        ..Rotina com poucas mensagens, pois e na maioria dos casos
        '                  ..Erros de sistema. Erros de digitacao ficam por conta do botao
        '                  ..Da propria picklist
        '================================================================================

        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        ' The pointer is reset here because a picklist error skips the normal restore path.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub txCodCargo_Change() Handles txCodCargo.Change
        '============================================================================
        'Objetivo          ..Liga o botao 6 (Salva) quando modificado o código do cargo
        '============================================================================
        '------------------------------------------------------------------------
        'Verifica se esta carregando o formulario
        If lfLoading = True Then Exit Sub
        '------------------------------------------------------------------------
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub txDenomCargo_Change() Handles txDenomCargo.Change
        '============================================================================
        'Objetivo          ..Liga o botao 6 (Salva) quando modificado o nome do cargo
        '============================================================================
        '------------------------------------------------------------------------
        'Verifica se esta carregando o formulario
        If lfLoading = True Then Exit Sub
        '------------------------------------------------------------------------
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub

    Private Sub txDescr_Change() Handles txDescr.Change
        '============================================================================
        'Objetivo          ..Liga o botao 6 (Salva) quando modificado a descrição das atividades
        '============================================================================
        '------------------------------------------------------------------------
        'Verifica se esta carregando o formulario
        If lfLoading = True Then Exit Sub
        '------------------------------------------------------------------------
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crTBHabilitado)
    End Sub
End Class
