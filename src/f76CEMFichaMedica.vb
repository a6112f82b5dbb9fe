Friend Class f76CEMFichaMedica
	Inherits VBLibrary.VB6Form
    'Matriz de uma unica linha para manter os objetos dos comandos
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Private oSauLtCrg As New o76SauLotacCargo
    Private oSauFA As New oSauFichaAval
	Private lsUsrPrivInd As String = ""
	Private iNroPrm As Short
    Private sCodAgrupMatr As String = ""
	Private lCodPessoa As Integer
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_005, cmdPLst_004, cmdPLst_003, cmdPLst_002, cmdPLst_001, cmdPLst_000})
        MyBase.ObjectIsInitializing = False
    End Sub

	Private Sub cbTpPess_Click() Handles cbTpPess.Click
		Dim i As Short
        Dim TpPess As String = "" '@04.07.2008a

		On Error GoTo TrataErro

		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		' The person type code is the text before the first hyphen, so "1-CLT" gives "1".
		i = InStr(cbTpPess.Text, "-")
		If i > 0 Then
			TpPess = Microsoft.VisualBasic.Left(cbTpPess.Text, i - 1)
            i = oFAD.CR_fGetAgrupMatricula(TpPess, sCodAgrupMatr)
		Else
			sCodAgrupMatr = ""
		End If
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

		Exit Sub
TrataErro: 
        i = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca")
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub

	Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim SqlTmp As String = ""

		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

		PL1.DBClasse = HSIS.BDClasse
		PL1.DBConexao = HSIS.BDConexao
		' PL1_Change receives this index back and uses it to decide which fields get the result.
		PL1.Indice = Index

		Select Case Index

			Case 0 'Picklist de Lotações
				PL1.Tipo = CRPLst80.crEnumTipoPickList.pLotac 'PickList de Lotação
				PL1.Titulo = "Lotação" 'Titulo a ser mostrado na janela
				PL1.CodEmpresa = HSIS.CodEmpresa 'Necessario informar para dados de lotacao e loc fisica
				PL1.NroFilial = If(cbFilial.Text = "TODAS", 0S, CShort(cbFilial.Text)) 'Nro Filial, Necessario para pick de lotac.
                PL1.Restricao = oModObj.CR_TipoRestricao
				PL1.UserGrupo = HSIS.UsrNivel 'Passar o UserGrupo por causa da permissao por nivel na lotacao '@49.05.2003a
                PL1.UserID = HSIS.UsrNome 'Passar o UserID por causa da permissao por usuario na lotacao '@49.05.2003a

			Case 1 'Picklist Exames Médicos
				PL1.Tipo = 0 'PickList Generico 
				PL1.Titulo = "Exames Médicos"
				PL1.Campo1 = "exmCodExameMedico" 'codigo
				PL1.Campo2 = "exmDenominacao"
                If oModObj.fGetNroPackAtual() >= 24 Then '@41
                    ' From pack 24 on, disabled exams are hidden; a null exmHabilitado counts as
                    ' enabled.
                    PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & Replace(CR77Lib.P_EmpExMed, "'", "''") & "' AND (exmHabilitado = 0 OR exmHabilitado Is Null) AND exmTipoExame = 1" '@26.09.2006m. '@41
                Else
                    PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & Replace(CR77Lib.P_EmpExMed, "'", "''") & "' AND exmTipoExame = 1"
                End If
				PL1.SqlOrdCod = "ORDER BY exmCodExameMedico ASC"

			Case 2 'Picklist Nivel Hierarquico Lotacao
				PL1.Tipo = 0 'PickList Generico 
				PL1.Titulo = "Estrutura Lotação"
				PL1.Campo1 = "eslLotacaoNroSeql" 'codigo
				PL1.Campo2 = "eslLotacaoDenominacao" 'denominacao
				PL1.Sql = "ESTRUTURA_LOTACAO"
				PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC" 'ordenacao por codigo
				PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC" 'ordenacao por campo2 (alfa)

			Case 3 ' Picklist de Cargo
				PL1.Tipo = 0 'PickList Generico 
				PL1.Titulo = "Cargos" 'Titulo a ser mostrado na janela
				PL1.Campo1 = "CodCargo" 'codigo
				PL1.Campo2 = "Denominacao" 'nome
                PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "' AND Habilitado=0" '@02.10.2006i.
				' Numeric job codes are stored as text, so they are cast per database for "10" to
				' sort after "9"; other engines fall back to TO_NUMBER.
				If oModObj.CR_f76CodCargoNumerico() Then
					If HSIS.BDClasse = CRCnxMgr80.crEnumBDClasse.bdcdAccess97 Then '@20.01.2004a
						PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC" 'ordenacao por codigo
					ElseIf HSIS.BDClasse = CRCnxMgr80.crEnumBDClasse.bdcdOracle90 Then '@20.01.2004a
						PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC" 'ordenacao por codigo
					ElseIf HSIS.BDClasse = CRCnxMgr80.crEnumBDClasse.bdcdMSSQLServer Or HSIS.BDClasse = CRCnxMgr80.crEnumBDClasse.bdcdMSSQLServer7 Or HSIS.BDClasse = CRCnxMgr80.crEnumBDClasse.bdcdMSSQLServer2000 Then '@20.01.2004a
						PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC" 'ordenacao por codigo
					Else
						PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC" 'ordenacao por codigo
					End If
				Else
					PL1.SqlOrdCod = "ORDER BY Codcargo ASC" 'ordenacao por codigo'@20.01.2004a
				End If
				PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC" 'ordenacao por denominacao

			Case 4 'MATRICULAS
				PL1.Tipo = CRPLst80.crEnumTipoPickList.pMatr 'Picklist de Matriculas
				PL1.Titulo = "Matrículas" 'Titulo a ser mostrado na janela
				' Only active registrations are listed, so dismissed people cannot be picked.
				PL1.ModoSituacao = CRPLst80.crEnumPLModoSituacao.crModoAtivo 'nao traz os desligados
				PL1.PermiteSelecao = True
				PL1.CodEmpresa = HSIS.CodEmpresa '21.02.2002 - Para trazer apenas matriculas referente a empresa conectada
                PL1.CodAgrupMatriculas = sCodAgrupMatr
				PL1.NroFilial = If(cbFilial.Text = "TODAS", 0S, CShort(cbFilial.Text))
                PL1.Restricao = oModObj.CR_TipoRestricao
				PL1.UserGrupo = HSIS.UsrNivel 'Passar o UserGrupo por causa da permissao por nivel na lotacao '@49.05.2003a
                PL1.UserID = HSIS.UsrNome 'Passar o UserID por causa da permissao por usuario na lotacao '@49.05.2003a

			Case 5 'MEDICOS
				PL1.Tipo = 0 'Generico com codigo+alfa
				PL1.Titulo = "Médicos"
                PL1.Campo1 = "smdCodMedico" 'codigo
                PL1.Campo2 = "smdNomeMedico" 'nome
                SqlTmp = "SAU_MEDICO WHERE smdCodEmpresa='" & Replace(CR77Lib.P_EmpExMed, "'", "''") & "'" '@26.09.2006m.'@41
				PL1.Sql = SqlTmp
                PL1.SqlOrdCod = "ORDER BY smdCodMedico ASC" 'ordenacao por codigo
                PL1.SqlOrdAlfa = "ORDER BY smdNomeMedico ASC" 'ordenacao por campo2 (alfa)

		End Select

		'Exibe o Picklist
		PL1.Ativa()
	End Sub

	Private Sub sImprime()
        Dim nrPercorridos As Integer 'Numero de registros ja tratados
        Dim nrTotal As Integer 'Numero total de registros
        Dim fatorPerc As Single 'Percentual por registro
        Dim i, j, k As Short
        Dim pilhaNroPos As New Stack(Of Integer)
        Dim nroQuebras, nroPosLot As Short
        Dim vetNroPos() As Short

		Dim CodCargo As String = "" '@18.09.2006

		'verifica permissao do usuario para a tela
        If CR_f76ChecaUsrPriv(O_SAU.O_Priv.ConvExMd, CRSegMgr80.crEnumPrivilegios.crPrivilegioExecutar, 0) = False Then 'fMsg97
			Exit Sub 'Nao permite a execucao da açao caso usr nao possua o privilegio  '@16.04.2001p
		End If

		' The handler starts after the privilege check; errors go to TrataErro and Resume Saida
		' always restores the mouse pointer.
		On Error GoTo TrataErro

        ' These checks repeat those in txNroMatric_KeyPress so a typed registration not confirmed
        ' with Enter is still resolved; keep both in step.
        If Trim(txNroMatric.Text) <> "" Then 'Filtro opcional por matricula
            If P_InsNumMatr <> 1 And cbFilial.Text = "TODAS" Then 'Se a empresa usa Matr. numericas, precisa da filial '@26.10.2004a
                oErr.CR_Msg(134, 64, "Crítica") 'fMsg97: Para preencher este campo, antes Selecione uma ou TODAS em Nro.Filial acima (Local físico em SAU_SALARIO)!
                lblExibeNome.Caption = ""
                cbFilial.SetFocus()
                Exit Sub
            End If
            If cbTpPess.Text = "TODOS" Then 'Se CLT ou Autônomo, precisa da filial e Tipo de pessoa '@62.11.2007a
                oErr.CR_Msg(264, 64, "Crítica") 'fMsg97: Para preencher este campo, antes Selecione CLT ou AUTÔNOMO em Tipo de pessoa!
                lblExibeNome.Caption = ""
                cbTpPess.SetFocus()
                Exit Sub
            End If
            If Not VBLibrary.VB6Methods.IsNumeric6(Trim(txNroMatric.Text)) Then 'p/codigo e 'nro/alfa matric.digito(s) '@17.12.2001d
                oErr.CR_Msg(24, 64, "Crítica") 'fMsg97: nro
                lblExibeNome.Caption = ""
                txNroMatric.SetFocus()
                Exit Sub 'nao executa resto
            End If
            ' When P_InsNumMatr is 1 the lookup ignores the branch and passes 0; a negative result
            ' means no matching person.
            lCodPessoa = oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, If(P_InsNumMatr = 1, 0, Val(cbFilial.Text)), sCodAgrupMatr, 0, CLng(txNroMatric.Text), 3, 2) 'NAO verifica tipopessoa (tps), usado para controle de Faltas.
            If lCodPessoa < 0 Then 'NAO tem matf lotada, nao segue
                oErr.CR_Msg(128, 16, "Matrícula") 'fMsg97
                lblExibeNome.Caption = ""
                txNroMatric.SetFocus()
                Exit Sub
            Else
                lblExibeNome.Caption = oModObj.CR_fGetNomePessoa(lCodPessoa)
            End If
        End If

        If Trim(txCodLotacao.Text) <> "" Then 'Filtro opcional por lotação
            If Trim(txSubDvLot.Text) = "" Then 'Validando a sub-divisão da lotação
                oErr.CR_Msg(449, 64, "Crítica") 'fMsg97: Lotação informada com estrutura diferente da definida nas configurações!
                cmdPLst(2).SetFocus()
                Exit Sub
            End If
            ' iNroPrm is the level picked in the hierarchy picklist and gives how many leading
            ' characters of the department code are used as the filter.
            nroPosLot = oModObj.CR_f76LotacaoNroPosicoes(iNroPrm)
        End If

        If Trim(txCodExameMedico.Text) = "" Then
            oErr.CR_Msg(24, 16, "Crítica") 'fMsg97: nro
            cmdPLst(1).SetFocus()
            Exit Sub
        End If

        If Not VBLibrary.VB6Methods.IsDate6(txeData.FormattedText) Then 'Entrada nao é uma data
            oErr.CR_Msg(22, 16, "Crítica") 'fMsg97
            txeData.SetFocus()
            Exit Sub
        End If

        If Trim(txCodMedico.Text) = "" Then
            oErr.CR_Msg(24, 16, "Crítica") 'fMsg97: nro
            cmdPLst(5).SetFocus()
            Exit Sub
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        oAudit.CR_Registra("Emissão Ficha Exame Médico Ocupacional") 'Registra a função no controle de acesso/atividades

        nroQuebras = oModObj.CR_f76LotacaoNroQuebras() 'Numero de quebras de lotacoes encadeadas
        If nroQuebras = 0 Then
            oErr.CR_Msg(606, 16, "Crítica")
        Else
            ' Index 0 is left unused and the levels are stored deepest first: with 3 breaks,
            ' vetNroPos(1) holds the positions of level 3 and vetNroPos(3) those of level 1.
            ReDim vetNroPos(nroQuebras)
            For i = 1 To nroQuebras
                vetNroPos(i) = oModObj.CR_f76LotacaoNroPosicoes(nroQuebras - i + 1) 'Pegando o numero de posicoes por Lotacao
            Next
            'Apagando a tabela de avaliação antes de executar a ficha
            With oSauFA
                .CodEmpresa = HSIS.CodEmpresa
                .Exclui()
            End With

            With oSauFA
                .CodEmpresa = HSIS.CodEmpresa
                If cbFilial.Text = "TODAS" Then
                    .NroFilial = 0
                Else
                    .NroFilial = CShort(cbFilial.Text)
                End If
                If Trim(txNroMatric.Text) <> "" Then
                    .CodPessoa = lCodPessoa 'codigo de pessoa obtido anteriormente
                Else
                    .CodPessoa = 0
                End If
                If Trim(txCodLotacao.Text) <> "" Then
                    .CodLotac = txCodLotacao.Text
                    .nroPosLot = nroPosLot
                Else
                    .CodLotac = ""
                    .nroPosLot = 0
                End If
                .CodExameMedico = txCodExameMedico.Text
                ' FormattedText keeps the slashes; Text would give digits only because the mask
                ' format excludes literals.
                .DataExame = txeData.FormattedText
                ' NroRegistros must get the same filters as MontaSet below, or the progress
                ' percentage drifts from the rows really read.
                nrTotal = .NroRegistros()
            End With
            If nrTotal = 0 Then
                MsgBox("Não foram encontrados registros para os filtros atuais!(tabela SAU_CONVOCACAO)")
            Else
                ' The zero count is handled above, so this division is never by zero; with 400
                ' rows each row adds 0.25 and the bar reaches 100 on the last one.
                fatorPerc = 100 / nrTotal
                nrPercorridos = 0
                With oSauFA
                    .CodEmpresa = HSIS.CodEmpresa
                    If cbFilial.Text = "TODAS" Then
                        .NroFilial = 0
                    Else
                        .NroFilial = CShort(cbFilial.Text)
                    End If
                    If Trim(txNroMatric.Text) <> "" Then
                        .CodPessoa = lCodPessoa 'codigo de pessoa obtido anteriormente
                    Else
                        .CodPessoa = 0
                    End If
                    If Trim(txCodLotacao.Text) <> "" Then
                        .CodLotac = txCodLotacao.Text
                        .nroPosLot = nroPosLot
                    Else
                        .CodLotac = ""
                        .nroPosLot = 0
                    End If
                    .CodExameMedico = txCodExameMedico.Text
                    .DataExame = txeData.FormattedText
                    .MontaSet()
                End With
                Call CR_fSetProgresso("Emissão Ficha Avaliação", 0, "Inicializando...", "", 0)
                Do While oSauFA.Retorno = 0 'Nao EOF
                    CodCargo = oModObj.CR_f76GetCodCargoPessoa(oSauFA.CodPessoa)
                    ' An empty job filter accepts everyone; otherwise only people whose current
                    ' job equals the chosen code get rows.
                    If txCodCargo.Text = "" OrElse txCodCargo.Text = CodCargo Then
                        With oSauLtCrg
                            .CodEmpresa = HSIS.CodEmpresa
                            For j = 1 To 2 'vetorilariedade total
                                ' The first pass looks up rules for the person's own branch, the
                                ' second for branch 0, so both branch-specific and branch-0 rules
                                ' are written.
                                .NroFilial = If(j = 1, oSauFA.NroFilial, 0)

                                For k = 1 To nroQuebras 'Tratar as quebras de Lotação
                                    ' Each pass cuts the person's department code to the prefix of
                                    ' one level, so job rules set at any parent level also apply;
                                    ' a prefix longer than the code returns the whole code.
                                    .CodLotacao = Microsoft.VisualBasic.Left(oSauFA.CodLotacao, vetNroPos(k))
                                    .CodCargo = CodCargo
                                    .TotalSet = False
                                    .MontaSet(P_EmpLotac, P_EmpCargo)
                                    Do While .Retorno = 0 'Nao EOF
                                        Call GravaReg()
                                        .LeProximo()
                                    Loop
                                Next
                            Next
                        End With
                    End If

                    nrPercorridos = nrPercorridos + 1
                    Call CR_fSetProgresso("Emissão Ficha Avaliação", 1, "Emissão Ficha de Avaliação...", "", CShort(nrPercorridos * fatorPerc))
                    oSauFA.LeProximo()
                Loop
                Call CR_sResetProgresso()

                With Report1 'CrystalReport Rel
                    .SubreportToChange = ""
                    .LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD) 'conect. com BD
                    ' This company filter is the only selection, so the report prints every
                    ' SAU_FICHA_AVAL row of the company.
                    .SelectionFormula = "{SAU_FICHA_AVAL.sfaCodEmpresa}='" & HSIS.CodEmpresa & "'"
                    .SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
                    ' The doctor code goes in unquoted, so the formula treats it as a number,
                    ' while the names have single quotes doubled to stay valid string literals.
                    .SetFormula("CodMedico= " & txCodMedico.Text, 1)
                    .SetFormula("NomeMedico= '" & Replace(lblNomeMedico.Caption, "'", "''") & "'", 2)
                    .ReportFileName = CR_f76MontaNomeExterno("rofich", False, 0) 'fSauAval '@22.06.2005.
                    If Not .Action(1) Then ' Imprime o Relatório
                        oErr.CR_ExibeErros(.CodErro, .MsgErro, 16, "Impressão", 0)
                    End If
                End With
            End If
        End If

Saida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        'Mostra erro e retorna para a saida
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Emissão Ficha Avaliação")
        Resume Saida
	End Sub

	''' <summary>
	''' The person written is the one the outer loop in sImprime is currently on in oSauFA.
	''' </summary>
	Private Sub GravaReg()
		With oSauFA
			.CodEmpresa = HSIS.CodEmpresa
			.CodPessoa = oSauFA.CodPessoa
			.CodExameMedico = txCodExameMedico.Text
			.DataExame = txeData.FormattedText
            .CodFuncao = oSauLtCrg.CodFuncao
            ' The same function can be found through several branches and levels; the key check
            ' keeps one row per company, person, exam, date and function.
            If Not .BuscaChave() Then 'tem ? 
                .Salva(1)
            End If
		End With
	End Sub

	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

		On Error GoTo TrataErro

		Select Case Button.Key

			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)

			Case "IMPRIME"
				Call sImprime()

		End Select

		Exit Sub

TrataErro: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0) ' o Erro 16 eh critico
	End Sub

	Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)

		'Este procedimento faz o posicionameno da janela na tela
		Me.Top = 200
		Me.Left = 2500

		'Barra de Botões
		Me.CRTBAR1.CR_MostraTitulo((HSIS.MostraTituloTBar)) 'Exibe o titulo dos botões?
		' The mask string sets which toolbar buttons are shown.
		Me.CRTBAR1.CR_SetBarra("0000001") 'recebe String contendo mascara dos botões
        ' The database connection and type must be set on both objects before sImprime uses them.
        With oSauLtCrg
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oSauFA
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        lblExibeNome.Caption = ""
		lblNomeLotacao.Caption = ""
		lblNomeCargo.Caption = ""
		lblDenomExame.Caption = ""
		lblNomeMedico.Caption = ""

        Call oModObj.CR_sCarregaFiliais(cbFilial, 0) ' carrega o combo de filiais
        Call oModObj.CR_sCarregaTpPess(cbTpPess, 4) 'Carrega os tipos de pessoas CLT/AUT. '@62.11.2007a

        ' A new report manager is created on each load, and its preview is sized from the form
        ' caption.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, Me.Caption)
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload 'Rotina de descarga do form
        Dim iNroFormAbert As Short
        Dim oFormTmp As System.Windows.Forms.Form

        'Para poder setar este form aberto como WindowState=Normal, valida se é unico form aberto
        On Error Resume Next '@14.03.2006a
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' The count still includes this form while it unloads, so 1 means it is the last MDI
        ' child.
        iNroFormAbert = Me.MDIParent.MdiChildren.Count
        ' Only when the last child closes is the menu window state reset to Normal with the
        ' parent's size.
        If iNroFormAbert = 1 Then 'Este form eh o unico aberto, logo, ok para setar
            oFormTmp = Me.MDIParent
            Call oModObj.CR_SetMenuItemWinState((oFormTmp.Width), (oFormTmp.Height), System.Windows.Forms.FormWindowState.Normal)
        End If
        'Desliga mensagem de aguarde do mouse
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        'Na flag GlbPL do CRPickList, existe a descricao das Flags com codigo p/picklist abaixo;
        'Codigos referencia na colecao de Picklists, iniciando por 0, na ordem dos controles de PickList da tela

        If Status = False Then 'Retorno c/status False, foi cancel., limpa as var.
            Select Case Indice
                Case 0 'Picklist de Lotações
                    txCodLotacao.Text = ""
                    lblNomeLotacao.Caption = ""
                    txSubDvLot.Text = "" 'sub-divisão da Lotação '@08.05.2007a
                Case 1 'Picklist Exames Medicos
                    txCodExameMedico.Text = ""
                    lblDenomExame.Caption = ""
                Case 3 'PickList de Cargos
                    txCodCargo.Text = ""
                    lblNomeCargo.Caption = ""
                Case 4 'Picklist de Pessoa
                    txNroMatric.Text = ""
                    lblExibeNome.Caption = ""
            End Select
        Else 'Retorno c/ dados
            Select Case Indice

                Case 0 'Picklist de Lotações
                    txCodLotacao.Text = PL1.Retorno1
                    lblNomeLotacao.Caption = PL1.Retorno2

                Case 1 'Picklist com dados de Exames Médicos
                    txCodExameMedico.Text = PL1.Retorno1
                    lblDenomExame.Caption = PL1.Retorno2

                Case 2 'Picklist de Nivel Hierarquico Lotacao
                    ' This level number is read by sImprime to size the department filter.
                    iNroPrm = CShort(PL1.Retorno1)
                    txSubDvLot.Text = PL1.Retorno2

                Case 3 'Picklist de Cargos
                    txCodCargo.Text = PL1.Retorno1
                    lblNomeCargo.Caption = PL1.Retorno2

                Case 4 'Picklist de Pessoa
                    txNroMatric.Text = PL1.Retorno1
                    lblExibeNome.Caption = PL1.Retorno2
                    ' The person code is resolved here as well so printing works after a pick
                    ' without pressing Enter.
                    lCodPessoa = oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, If(P_InsNumMatr = 1, 0, Val(cbFilial.Text)), sCodAgrupMatr, 0, CLng(txNroMatric.Text), 3, 2)

                Case 5 'Picklist com dados de Médicos
                    txCodMedico.Text = PL1.Retorno1
                    lblNomeMedico.Caption = PL1.Retorno2
            End Select 'Case (Indice de Change do Picklist)
        End If 'Status = False Then
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub txNroMatric_KeyPress(ByRef KeyAscii As Short) Handles txNroMatric.KeyPress 'Ao digitar uma Matric e teclar ENTER, a pessoa será mostrada
        ' Only Enter (code 13) triggers the lookup; other keys pass through unchanged.
        If KeyAscii = 13 Then
            If P_InsNumMatr <> 1 And cbFilial.Text = "TODAS" Then 'Se a empresa usa Matr. numericas, precisa da filial '@26.10.2004a
                oErr.CR_Msg(134, 64, "Crítica") 'fMsg97: Para preencher este campo, antes Selecione uma ou TODAS em Nro.Filial acima (Local físico em SAU_SALARIO)!
                lblExibeNome.Caption = ""
                cbFilial.SetFocus()
                Exit Sub
            End If
            If cbTpPess.Text = "TODOS" Then 'Se CLT ou Autônomo, precisa da filial e Tipo de pessoa '@62.11.2007a
                oErr.CR_Msg(264, 64, "Crítica") 'fMsg97: Para preencher este campo, antes Selecione CLT ou AUTÔNOMO em Tipo de pessoa!
                lblExibeNome.Caption = ""
                cbTpPess.SetFocus()
                Exit Sub
            End If
            If Not VBLibrary.VB6Methods.IsNumeric6(Trim(txNroMatric.Text)) Then 'p/codigo e 'nro/alfa matric.digito(s) '@17.12.2001d
                oErr.CR_Msg(24, 64, "Crítica") 'fMsg97: nro
                lblExibeNome.Caption = ""
                txNroMatric.SetFocus()
                Exit Sub 'nao executa resto
            End If
            lCodPessoa = oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, If(P_InsNumMatr = 1, 0, Val(cbFilial.Text)), sCodAgrupMatr, 0, CLng(txNroMatric.Text), 3, 2) 'NAO verifica tipopessoa (tps), usado para controle de Faltas.
            If lCodPessoa < 0 Then 'NAO tem matf lotada, nao segue
                oErr.CR_Msg(128, 16, "Matrícula") 'fMsg97
                lblExibeNome.Caption = ""
                txNroMatric.SetFocus()
                Exit Sub
            Else
                lblExibeNome.Caption = oModObj.CR_fGetNomePessoa(lCodPessoa)
            End If
        End If
    End Sub
End Class
