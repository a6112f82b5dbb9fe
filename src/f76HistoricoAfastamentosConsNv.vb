Imports VBLibrary

''' <summary>
''' Lists one person's absence-history records in the grcot grid and drives include, edit, delete,
''' save, refresh and print from the toolbar. The selected row is copied into the shared P_haf
''' globals, which the edit, complement and print forms and the SALVA branch read. Saving can also
''' write a situation record and move the start of the person's vacation acquisition period.
''' </summary>
Friend Class f76HistoricoAfastamentosConsNv
	Inherits VBLibrary.VB6Form

    ' Names this screen uses unqualified: toolbar buttons (Salva writes what the edit form handed back, as f76HistoricoAfastamentosNv does there; Edita; Cancela re-lists), privileges.
    Private Const enTBFiltra As Short = CRToolBar80.crEnumTBBotoes.CR_TB_SALVA
    Private Const enTBAltera As Short = CRToolBar80.crEnumTBBotoes.EDITA
    Private Const enTBAtualiza As Short = CRToolBar80.crEnumTBBotoes.CANCELA
    Private Const enPrivInclusao As Integer = CRSegMgr80.crEnumPrivilegios.Incluir
    Private Const enPrivExclusao As Integer = CRSegMgr80.crEnumPrivilegios.Excluir
    Private Const enPrivImpressao As Integer = CRSegMgr80.crEnumPrivilegios.Imprimir
	
	''' <summary>
	''' Situation record for the person. SALVA reads it to decide between insert and update, then
	''' writes it for most numeric absence types.
	''' </summary>
	Dim oSitPes As New oSitPessoa
	''' <summary>
	''' Absence-history record object. It lists the grid rows, deletes the selected record and saves
	''' what the edit form returned.
	''' </summary>
	Dim oHstAfa As New o76HistoricoAfastamento
    Dim oHstADO As New oHistAcDoeOc
	Dim lfLoading As Short
	''' <summary>
	''' Privilege string loaded in Form_Load. Every privilege check reads it, and it is also handed
	''' to the complement form.
	''' </summary>
	Dim lsUsrPrivInd As String = ""

    ''' <summary>
    ''' Opens the complement form for the selected row. It copies the row's start date, type and
    ''' denomination into the globals first, because that form reads them.
    ''' </summary>
    Private Sub cmdComplem_Click() Handles cmdComplem.Click


        ' The button is disabled before the empty-row check. It stays disabled until grCot_Click
        ' selects a row of type "08" or "10" again.
        cmdComplem.Enabled = False
        grCot.Col = 0
        If Trim(grCot.Text) = "" Then
            Exit Sub
        Else
            P_hafData = grCot.Text
            grCot.Col = 1
            P_hafCodStr1 = grCot.Text
            grCot.Col = 2
            P_hafDenominacao = grCot.Text
        End If
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        P_hafUsrPrivInd = lsUsrPrivInd
        ' Show(0) is modeless, so this method returns at once and only the hourglass is reset
        ' afterwards.
        f76HistoricoAfastComplemento.Show(0, Nothing)
        VB6Methods.DoEvents6()
        Refresh()
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub
	
	
	
    ''' <summary>
    ''' Dispatches on the toolbar key. Branches that finish normally fall through to Finaliza, which
    ''' resets the hourglass that INCLUI sets. Errors go to TrataErro.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo TrataErro
		
		' Declared as Object because they hold either dates or the empty string, and IsDate6
		' decides which.
		Dim ldPerRefFim, ldPerAqs, ldProvavelNovoDtPerAqs As Object
		Dim lErr As Boolean
		Dim liQtdeDiasVencDireito As Short
		Dim liQtdeDiasFeriasAindaNaoGozadas As Short
        Dim lbNovoValor As Boolean
		
		Select Case Button.Key
			Case "SAI"
				VB6Methods.Unload6(Me)
				Exit Sub
			Case "INCLUI"
				' A failed privilege check exits before any state or global is changed.
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, enPrivInclusao, 0) Then
					Exit Sub
				End If
				' A value of 1 marks an include and 0 an edit. The same value is passed to
				' oHstAfa.Salva and picks "Inclui" or "Edita" in the audit text.
				P_ModoOperacao = 1
				MousePointer = VBRUN.MousePointerConstants.vbHourglass
				' The edit form is modal, so execution resumes here only after it closes. A
				' nonzero P_CodRetorno means it handed back data to persist.
				f76HistoricoAfastEditaNv.Show(1, Nothing)
				If P_CodRetorno <> 0 Then
					' Clicking the Salva button routes the filled globals into the SALVA branch
					' below.
					CRTBAR1.CR_ClicaBotao(enTBFiltra)
				End If
			Case "EDITA"
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, enPrivInclusao, 0) Then
					Exit Sub
				End If
				P_ModoOperacao = 0
				' Edit mode works on the globals that grCot_Click or grCot_DblClick loaded from
				' the selected row.
				f76HistoricoAfastEditaNv.Show(1, Nothing)
				If P_CodRetorno <> 0 Then
					CRTBAR1.CR_ClicaBotao(enTBFiltra)
				End If
			Case "EXCLUI"
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, enPrivExclusao, 0) Then
					Exit Sub
				End If
				' The delete runs only when the confirmation returns 6, the VB Yes result.
				If oErr.CR_Msg(12, 292, "Exclusão") = 6 Then
					With oHstAfa
						' The record key is person, start date and type, all taken from the row
						' last copied into the globals.
						.CodPessoa = P_hafCodPessoa
						.DataInicioAfast = CStr(P_hafData)
						.TipoAfastamento = P_hafCodStr1
						.Exclui()
						' A Retorno of 0 is success. Only then is the delete audited and the grid
						' re-listed through Cancela.
						If .Retorno = 0 Then
							oAudit.CR_Registra("Hist.Afast/Exclui/Matr:" & P_hafMatricula)
							CRTBAR1.CR_ClicaBotao(enTBAtualiza)
						End If
					End With
				End If
			Case "SALVA"
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, enPrivInclusao, 0) Then
					Exit Sub
				End If
				
				' Probes for an existing situation record at the absence start date. A nonzero
				' Retorno (none found) sets lErr, which later selects Salva(1), and otherwise
				' Salva(0) is used, the same include/edit codes as P_ModoOperacao.
				With oSitPes
					.CodPessoa = P_hafCodPessoa
					.DataInicio = P_hafData
					.TotalSet = False
					.MontaSet()
					If .Retorno <> 0 Then
						lErr = True
					Else
						lErr = False
					End If
				End With
				
				' Only numeric types below 44, excluding 9 and 10, write a situation. Its code is
				' the type plus 3, so type "15" saves situation "18", while "09" or "50" skip this
				' block.
				If IsNumeric(P_hafCodStr1) And (Val(P_hafCodStr1) < 44) And (Val(P_hafCodStr1) <> 9) And (Val(P_hafCodStr1) <> 10) Then
					With oSitPes
						.CodPessoa = P_hafCodPessoa
						.DataInicio = P_hafData
						.DataFim = P_hafData1
						.CodSituacao = CStr(Val(P_hafCodStr1) + 3)
						If lErr Then
							.Salva(1)
						Else
							.Salva(0)
						End If
						' A failed situation save leaves the Select, so neither the history record
						' nor the acquisition period is written.
						If .Retorno <> 0 Then
							Exit Select
						End If
					End With
				End If
				
				With oHstAfa
					.CodPessoa = P_hafCodPessoa
					.DataInicioAfast = CStr(P_hafData)
					.TipoAfastamento = P_hafCodStr1
					.DataRetorno = CStr(P_hafData1)
					.DataFimEstabil = CStr(P_hafDataFimEstabil)
					.DataParto = CStr(P_hafDataParto)
					.CodAfastRAIS = P_hafRAIS
					.CodAfastREMAG = P_hafREMAG
					.CodAfastRetRAIS = P_hafRetRAIS
					.CodAfastRetREMAG = P_hafRetREMAG
					' The observation text is cut into five 250-character slices (1-250, 251-500,
					' 501-750, 751-1000, 1001-1250). A 600-character text fills Observacao and
					' ESEstObservacao1 and the first 100 characters of ESEstObservacao2. The
					' remaining slices get "" because Mid past the end returns empty, and anything
					' beyond 1250 characters is not stored.
					.Observacao = Strings.Left(P_hafCmpStr1, 250)
					.ESEstObservacao1 = Mid(P_hafCmpStr1, 251, 250)
					.ESEstObservacao2 = Mid(P_hafCmpStr1, 501, 250)
					.ESEstObservacao3 = Mid(P_hafCmpStr1, 751, 250)
					.ESEstObservacao4 = Mid(P_hafCmpStr1, 1001, 250)
					.CodEmpresa = P_hafCmpStr2
					.NroFilial = P_hafCmpInt1
					.NroMatrExterno = P_hafCmpLng1
					.NroRegistro = P_hafCmpLng2
                    .MotivoAfast = P_hafMotivoAfast
					.DataEntregaAtestado = CStr(P_hafDataEntregaAtestado)
					.HorasAfast = P_hafHorasAfastamento
					.MinutosAfast = P_hafMinutosAfastamento
					.Especialidade = P_hafCodEncam
					' The CID code travels in Reserva. sMostraGrid shows Reserva in hidden column
					' 20, and the row handlers read it back into P_hafCodCID.
					.Reserva = P_hafCodCID
					.NomeMedico = P_hafNomeMedico
					.NroCRM = P_hafNroCRM
					.NomeClinica = P_hafNomeClinica
					.ESTpAcidenteTransito = P_hafESTpAcidenteTransito
					.ESCessaoCNPJCessionario = P_hafESCessaoCNPJCessionario
					.ESCessaoRespRemun = P_hafESCessaoRespRemun
					.ESMSindCNPJSindicato = P_hafESMSindCNPJSindicato
					.ESMSindInfoOnus = P_hafESMSindInfoOnus
					.ESCodMotivoAnterior = P_hafESCodMotivoAnterior
					.ESDtAltMotivo = CStr(P_hafESDtAltMotivo)
					.ESIndAfastMesmoMtv = P_hafESIndAfastMesmoMtv
					.ESIntegraESocial = P_hafESIntegraESocial
					.IndAlteracao = P_hafIndAlteracao
					.ESMEcnpjMandElet = P_hafESMECnpjMandElet
					.ESMEindRemunCargo = P_hafESMEIndRemunCargo
                    ' The document fields are only written for this CustomID. The grid fill and
                    ' both row handlers use the same check.
                    If HSIS.CustomID = "CST0139" Then
                        .NroDocumento = P_hafNroDocumento
                        .TipoMovimento = P_hafTipoMovimento
                        .DataDocumento = P_hafDataDocumento
                        .DataRetroatDocumento = P_hafDataRetroativaDocumento
                        .ObservacaoDocumento = P_hafObservacaoDocumento
                        .CidPendInd = P_hafCidPendInd
                        .CidPendData = CStr(P_hafCidPendData)
                    End If
					' Salva receives P_ModoOperacao, so INCLUI inserts and EDITA updates.
					.Salva(P_ModoOperacao)
					If .Retorno = 0 Then
						oAudit.CR_Registra("Hist.Afast/" & If(P_ModoOperacao = 1, "Inclui", "Edita") & "/Matr:" & P_hafMatricula)
						CRTBAR1.CR_ClicaBotao(enTBAtualiza)
					End If
				End With
				
                'Em 07/06/2005 substituido CR_fAtualizaPerAqs pelas linhas a seguir
                ' ----------------------------------------------------------------------
                If VB6Methods.IsDate6(P_hafData1) Then
                    ' Becomes True once a period with more than 180 counted days is found, and the
                    ' block after the loop depends on it.
                    lbNovoValor = False
                    'Verifica a data do último período aquisitivo de férias do Cadastro de Pessoal
                    Call CR77Lib.oModObj.CR_f76GetDtPerAqs(P_hafCodPessoa, ldPerAqs)
                    If VB6Methods.IsDate6(ldPerAqs) Then
                        'Prepara o loop para calcular a data provável do novo período
                        Do
                            ' The period ends one year later minus one day, so a start of
                            ' 01/03/2020 gives an end of 28/02/2021.
                            ldPerRefFim = VB6VariantMethods.DateAdd6("yyyy", 1, ldPerAqs)
                            ldPerRefFim = VB6VariantMethods.DateAdd6("d", -1, ldPerRefFim)

                            ' Calcula os dias já adquiridos. Ele só calcula a partir da data de início das férias.
                            liQtdeDiasVencDireito = CR77Lib.oModObj.CR_f760047(P_hafCodPessoa, CStr(ldPerAqs), CStr(ldPerRefFim), 1)
                            ' Above 180 days the period counts. When its count equals the period
                            ' length, the start moves a year ahead and the next period is tested.
                            ' Any smaller count leaves the loop with lbNovoValor True.
                            If liQtdeDiasVencDireito > 180 Then
                                lbNovoValor = True
                                'Calcula a qtde de dias de férias ainda não foram gozados.
                                liQtdeDiasFeriasAindaNaoGozadas = CShort(VB6VariantMethods.DateDiff6("d", ldPerAqs, ldPerRefFim, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1)
                                'Se o valor das férias gozadas for igual ao valor do período de férias,
                                'então significa que a pessoa gozou todos os dias de férias devidos.
                                'Assim, será necessário alterar o próximo período aquisitivo
                                If liQtdeDiasVencDireito = liQtdeDiasFeriasAindaNaoGozadas Then
                                    'Reseta o período aquisitivo e muda o ano de aquisição.
                                    'Simulando um novo período aquisitivo
                                    ldPerAqs = VB6VariantMethods.DateAdd6("yyyy", 1, ldPerAqs)
                                Else
                                    ' Leaves with lbNovoValor True and ldPerAqs/ldPerRefFim
                                    ' pointing at the current period, which sends control into the
                                    ' return-date block below.
                                    Exit Do
                                End If
                            Else
                                ' Reached when the count is 180 or less. If an earlier pass
                                ' advanced ldPerAqs, that advanced start is stored. On the first
                                ' pass nothing is written.
                                If lbNovoValor Then
                                    'Altera a data do último período aquisitivo no Cadastro de Pessoal
                                    If CR77Lib.oModObj.CR_f76SetNovoPerAqs(CInt(P_hafCodPessoa), CStr(ldPerAqs)) Then
                                        VB6Methods.MsgBox6("Período aquisitivo de férias alterado para " & ldPerAqs, MsgBoxStyle.Critical, "HistAfastamento")
                                    Else
                                        VB6Methods.MsgBox6("Período aquisitivo de férias não alterado, verifique a data no Cadastro de Pessoal", MsgBoxStyle.Critical, "HistAfastamento")
                                    End If
                                End If
                                ' Cleared so the return-date block after the loop is skipped on
                                ' this path.
                                lbNovoValor = False
                                Exit Do
                            End If
                        Loop
                    End If
                    'Se houve tem direito então calcula a data de retorno do atestado e
                    'atualiza período aquisitivo do funcionário de acordo
                    If lbNovoValor Then
                        ' Preset to "", so the IsDate6 check fails if the lookup leaves it
                        ' unchanged.
                        ldProvavelNovoDtPerAqs = ""
                        Call CR77Lib.oModObj.CR_f76GetDtRetornoAfast(P_hafCodPessoa, CStr(ldPerAqs), CStr(ldPerRefFim), ldProvavelNovoDtPerAqs)
                        If VB6Methods.IsDate6(ldProvavelNovoDtPerAqs) Then
                            'Prepara a nova data
                            ldProvavelNovoDtPerAqs = VB6VariantMethods.DateAdd6("d", 1, ldProvavelNovoDtPerAqs)
                            'Altera a data do último período aquisitivo no Cadastro de Pessoal
                            If CR77Lib.oModObj.CR_f76SetNovoPerAqs(CInt(P_hafCodPessoa), CStr(ldProvavelNovoDtPerAqs)) Then
                                VB6Methods.MsgBox6("Período aquisitivo de férias alterado para " & ldProvavelNovoDtPerAqs, MsgBoxStyle.Critical, "HistAfastamento")
                            Else
                                VB6Methods.MsgBox6("Período aquisitivo de férias não alterado, verifique a data no Cadastro de Pessoal", MsgBoxStyle.Critical, "HistAfastamento")
                            End If
                        Else
                            'Não alterou
                            VB6Methods.MsgBox6("Período aquisitivo de férias não alterado, verifique a data no Cadastro de Pessoal", MsgBoxStyle.Critical, "HistAfastamento")
                        End If
                    End If
                End If

            Case "CANCELA"
                ' Resets the form to its listing state: no selected complement, edit mode, and
                ' grid reloaded. Delete and save trigger this through enTBAtualiza.
                cmdComplem.Enabled = False
                P_ModoOperacao = 0
                sMostraGrid()
			Case "IMPRIME"
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, enPrivImpressao, 0) Then
					Exit Sub
				End If
				' The print form is shown modeless and reads the same globals.
				f76HistoricoAfastImpConsNv.Show(0, Nothing)
                VB6Methods.DoEvents6()
				Refresh()
		End Select
Finaliza: 
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub

TrataErro: 
		' Shows the error, then Resume Finaliza resets the mouse pointer.
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Finaliza
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
        ' Runs before the error handler is set, so a failure here is not routed to TrataErro.
        setaHelpContextID(Me)
        On Error GoTo TrataErro
        Me.Icon = FMDI.Icon
        Me.Top = 3000
        Me.Left = 1500
        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("2222201")
		
		' Module 7 and every other module use different privilege codes and help-context ids.
		If HSIS.NroModulo = 7 Then
			lsUsrPrivInd = CR_f76BuscaPrivilegios(7, "M07.02.040.000", 1)
			Me.HelpContextID = 70208000
		Else
			lsUsrPrivInd = CR_f76BuscaPrivilegios(4, "M04.03.005.000", 1)
			Me.HelpContextID = 40201000
		End If
		
		' When the lookup returns "0000", the user's general privilege level from HSIS is used
		' instead.
		If lsUsrPrivInd = "0000" Then
			lsUsrPrivInd = HSIS.UsrPrivilegioNivel
		End If
		
		' All three record objects share the session's connection and database class, and they
		' must be set before any MontaSet.
		With oSitPes
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With
		
		With oHstAfa
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With
        With oHstADO
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
		
        ' There are 28 columns. Columns 0-19 are visible with headers, and the zero-width columns
        ' carry CID (20), the CAT flag (21) and the custom document fields (22-26). The row count
        ' fits the control height, so a height of 2300 gives 10 rows.
        With grCot
            .Cols = 28
            .Rows = CInt(grCot.Height / 230)
            .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(5) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(6) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(7) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(8) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(9) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(10) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(11) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(12) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(13) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(14) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(15) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(16) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(17) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(18) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(19) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 1125
            .ColWidth(1) = 625
            .ColWidth(2) = 3125
            .ColWidth(3) = 1125
            .ColWidth(4) = 1125
            .ColWidth(5) = 1000
            .ColWidth(6) = 3000
            .ColWidth(7) = 1000
            .ColWidth(8) = 1000
            .ColWidth(9) = 1000
            .ColWidth(10) = 750
            .ColWidth(11) = 625
            .ColWidth(12) = 1375
            .ColWidth(13) = 1375
            .ColWidth(14) = 1125
            .ColWidth(15) = 1125
            .ColWidth(16) = 1125
            .ColWidth(17) = 1125
            .ColWidth(18) = 1200
            .ColWidth(19) = 3000
            .ColWidth(20) = 0
            .ColWidth(21) = 0
            .ColWidth(22) = 0
            .ColWidth(23) = 0
            .ColWidth(24) = 0
            .ColWidth(25) = 0
            .ColWidth(26) = 0
            .ColWidth(27) = 0

            .Row = 0
            .Col = 0
            .Text = "Afastamento"
            .Col = 1
            .Text = "Tipo"
            .Col = 2
            .Text = "Denominação"
            .Col = 3
            .Text = "Fim Afast."
            .Col = 4
            .Text = "Fim Estabil."
            .Col = 5
            .Text = "Motivo"
            .Col = 6
            .Text = "Denominação"
            .Col = 7
            .Text = "GFIP(Af)"
            .Col = 8
            .Text = "GFIP(Rt)"
            .Col = 9
            .Text = "RAIS(Af)"
            .Col = 10
            .Text = "Empresa"
            .Col = 11
            .Text = "Filial"
            .Col = 12
            .Text = "Matrícula"
            .Col = 13
            .Text = "Nro. Registro"
            .Col = 14
            .Text = "Data Parto"
            .Col = 15
            .Text = "Data Atestado"
            .Col = 16
            .Text = "Horas Afast."
            .Col = 17
            .Text = "Minut. Afast."
            .Col = 18
            .Text = "Encamin."
            .Col = 19
            .Text = "Denominação"
		End With
		
		P_hafCodPessoa = -1
		P_hafMatricula = -1
		P_hafFilial = 0
		P_hafNomePessoa = ""
		
		' The person comes from the P_csl globals, which must be set before this form loads.
		P_hafCodPessoa = P_cslCodPessoa
		P_hafMatricula = P_cslMatricula
		P_hafFilial = P_cslFilial
		Call sMostraGrid()
		
		lfLoading = 0
		
		Exit Sub
' Any error during loading closes the form without showing a message.
TrataErro: 
		VB6Methods.Unload6(Me)
		
	End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Copies every cell of the clicked row into the P_haf globals that EXCLUI, EDITA, SALVA and
    ''' the other forms read. Clicking an empty row instead re-lists through Cancela.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click

        With grCot
            .Col = 0
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(enTBAtualiza)

                Exit Sub
            Else
                P_hafData = .Text
                .Col = 1
                P_hafCodStr1 = .Text
                .Col = 2
                P_hafDenominacao = grCot.Text
                .Col = 3
                P_hafData1 = grCot.Text
                .Col = 4
                P_hafDataFimEstabil = grCot.Text
                .Col = 5
                P_hafMotivoAfast = grCot.Text
                .Col = 6
                P_hafDenomMotAfast = grCot.Text
                .Col = 7
                P_hafREMAG = grCot.Text
                .Col = 8
                P_hafRetREMAG = grCot.Text
                grCot.Col = 9
                P_hafRAIS = grCot.Text
                .Col = 10
                P_hafCmpStr2 = grCot.Text
                .Col = 11
                ' These cells hold CStr values written by sMostraGrid, so converting them back
                ' restores the numeric fields.
                P_hafCmpInt1 = CShort(grCot.Text)
                .Col = 12
                P_hafCmpLng1 = CInt(grCot.Text)
                .Col = 13
                P_hafCmpLng2 = CInt(grCot.Text)
                .Col = 14
                P_hafDataParto = grCot.Text
                .Col = 15
                P_hafDataEntregaAtestado = grCot.Text
                .Col = 16
                ' For types below "50", the grid shows "--------" here, which is not numeric, so 0
                ' is stored.
                If VB6Methods.IsNumeric6(grCot.Text) Then P_hafHorasAfastamento = CShort(grCot.Text) Else P_hafHorasAfastamento = 0
                .Col = 17
                If VB6Methods.IsNumeric6(grCot.Text) Then P_hafMinutosAfastamento = CShort(grCot.Text) Else P_hafMinutosAfastamento = 0
                .Col = 18
                P_hafCodEncam = grCot.Text
                .Col = 19
                P_hafDenomEncam = grCot.Text
                .Col = 20
                P_hafCodCID = grCot.Text
                If HSIS.CustomID = "CST0139" Then
                    .Col = 22
                    P_hafNroDocumento = grCot.Text
                    .Col = 23
                    P_hafTipoMovimento = grCot.Text
                    .Col = 24
                    P_hafDataDocumento = grCot.Text
                    .Col = 25
                    P_hafDataRetroativaDocumento = grCot.Text
                    .Col = 26
                    P_hafObservacaoDocumento = grCot.Text
                End If

                ' The complement button is enabled only for absence types "08" and "10".
                If P_hafCodStr1 = "08" Or P_hafCodStr1 = "10" Then
                    cmdComplem.Enabled = True
                Else
                    cmdComplem.Enabled = False
                End If
            End If


            ' Selecting from column 0 to the last column highlights the whole row.
            .Col = 0
            .ColSel = .Cols - 1
            CRTBAR1.CR_SetBarra("2112101")
        End With

    End Sub

    ''' <summary>
    ''' Loads the same globals as grCot_Click but never enables the complement button. It then
    ''' clicks Edita, which opens the edit form in edit mode.
    ''' </summary>
    Private Sub grCot_DblClick() Handles grCot.DblClick

        With grCot
            .Col = 0
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(enTBAtualiza)

                Exit Sub
            Else
                P_hafData = grCot.Text
                .Col = 1
                P_hafCodStr1 = .Text
                .Col = 2
                P_hafDenominacao = grCot.Text
                .Col = 3
                P_hafData1 = grCot.Text
                .Col = 4
                P_hafDataFimEstabil = grCot.Text
                .Col = 5
                P_hafMotivoAfast = grCot.Text
                .Col = 6
                P_hafDenomMotAfast = grCot.Text
                .Col = 7
                P_hafREMAG = grCot.Text
                .Col = 8
                P_hafRetREMAG = grCot.Text
                grCot.Col = 9
                P_hafRAIS = grCot.Text
                .Col = 10
                P_hafCmpStr2 = grCot.Text
                .Col = 11
                P_hafCmpInt1 = CShort(grCot.Text)
                .Col = 12
                P_hafCmpLng1 = CInt(grCot.Text)
                .Col = 13
                P_hafCmpLng2 = CInt(grCot.Text)
                .Col = 14
                P_hafDataParto = grCot.Text
                .Col = 15
                P_hafDataEntregaAtestado = grCot.Text
                .Col = 16
                If VB6Methods.IsNumeric6(grCot.Text) Then P_hafHorasAfastamento = CShort(grCot.Text) Else P_hafHorasAfastamento = 0
                .Col = 17
                If VB6Methods.IsNumeric6(grCot.Text) Then P_hafMinutosAfastamento = CShort(grCot.Text) Else P_hafMinutosAfastamento = 0
                .Col = 18
                P_hafCodEncam = grCot.Text
                .Col = 19
                P_hafDenomEncam = grCot.Text
                .Col = 20
                P_hafCodCID = grCot.Text

                If HSIS.CustomID = "CST0139" Then
                    .Col = 22
                    P_hafNroDocumento = grCot.Text
                    .Col = 23
                    P_hafTipoMovimento = grCot.Text
                    .Col = 24
                    P_hafDataDocumento = grCot.Text
                    .Col = 25
                    P_hafDataRetroativaDocumento = grCot.Text
                    .Col = 26
                    P_hafObservacaoDocumento = grCot.Text
                End If
            End If

            .Col = 0
            .ColSel = .Cols - 1
            ' Opens the editor through the EDITA branch, which still checks the inclusion
            ' privilege.
            CRTBAR1.CR_ClicaBotao(enTBAltera)
        End With



    End Sub

	''' <summary>
	''' Clears and refills the grid with every history record of P_hafCodPessoa. Delete, save,
	''' Cancela and Form_Load all rely on it to show current data.
	''' </summary>
	Private Sub sMostraGrid()
		'Atualiza a GRID principal
		
		
		On Error GoTo TrataErro
		
		Dim x As Short
		
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With grCot
            ' Setting Rows to 1 drops every data row. The grid is then regrown to fit the control
            ' height, using 235 here against 230 in Form_Load.
            .Rows = 1 'Limpa a grid
            .Rows = CInt(grCot.Height / 235)
            With oHstAfa
                .CodPessoa = P_hafCodPessoa
                ' TotalSet True asks for all of the person's records. A nonzero Retorno means none
                ' were returned, so the toolbar is set and the grid stays empty.
                .TotalSet = True
                .MontaSet()
                If .Retorno <> 0 Then
                    CRTBAR1.CR_SetBarra("1222201")
                    GoTo Finaliza
                End If
                x = 1
                ' Each pass writes row x from the current record, then LeProximo advances. The
                ' loop ends when Retorno becomes nonzero.
                Do While .Retorno = 0
                    grCot.Row = x
                    grCot.Col = 0
                    grCot.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = VB6Methods.Format6(.DataInicioAfast, "dd/mm/yyyy", 0, 0)
                    grCot.Col = 1
                    grCot.ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = .TipoAfastamento
                    grCot.Col = 2
                    grCot.ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    ' A return of -1 means the type lookup failed, so the denomination is left
                    ' blank. Otherwise P_IA holds the type's data.
                    If CR_fGetTipoAfastam(.TipoAfastamento, P_IA) = -1 Then
                        grCot.Text = ""
                    Else
                        grCot.Text = Trim(P_IA.Denom)
                    End If
                    grCot.Col = 3
                    grCot.ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = VB6Methods.Format6(.DataRetorno, "dd/mm/yyyy", 0, 0)
                    grCot.Col = 4
                    grCot.ColAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = VB6Methods.Format6(.DataFimEstabil, "dd/mm/yyyy", 0, 0)
                    grCot.Col = 5
                    grCot.ColAlignment(5) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = .MotivoAfast
                    grCot.Col = 6
                    grCot.ColAlignment(6) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    grCot.Text = oModObj.CR_fGetDescrCarac("MOTAFAST", VB6SpecialMethods.ByVal6(oHstAfa.MotivoAfast))
                    grCot.Col = 7
                    grCot.ColAlignment(7) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = .CodAfastREMAG
                    grCot.Col = 8
                    grCot.ColAlignment(8) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = .CodAfastRetREMAG
                    grCot.Col = 9
                    grCot.ColAlignment(9) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = .CodAfastRAIS
                    grCot.Col = 10
                    grCot.ColAlignment(10) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = .CodEmpresa
                    grCot.Col = 11
                    grCot.ColAlignment(11) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = CStr(.NroFilial)
                    grCot.Col = 12
                    grCot.ColAlignment(12) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = CStr(.NroMatrExterno)
                    grCot.Col = 13
                    grCot.ColAlignment(13) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = CStr(.NroRegistro)
                    grCot.Col = 14
                    grCot.ColAlignment(14) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    ' Only type "04" shows a birth date, and every other type shows dashes.
                    If .TipoAfastamento = "04" Then
                        grCot.Text = VB6Methods.Format6(.DataParto, "dd/mm/yyyy", 0, 0)
                    Else
                        grCot.Text = "--------"
                    End If
                    grCot.Col = 15
                    grCot.ColAlignment(15) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = VB6Methods.Format6(.DataEntregaAtestado, "dd/mm/yyyy", 0, 0)
                    ' This compares strings. With two-digit codes, "50" to "99" show hours and
                    ' minutes, while "49" and below show dashes.
                    If .TipoAfastamento >= "50" Then
                        grCot.Col = 16
                        grCot.ColAlignment(16) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                        grCot.Text = CStr(.HorasAfast)
                        grCot.Col = 17
                        grCot.ColAlignment(17) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                        grCot.Text = CStr(.MinutosAfast)
                    Else
                        grCot.Col = 16
                        grCot.ColAlignment(16) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                        grCot.Text = "--------"
                        grCot.Col = 17
                        grCot.ColAlignment(17) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                        grCot.Text = "--------"
                    End If
                    grCot.Col = 18
                    grCot.ColAlignment(18) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = .Especialidade
                    grCot.Col = 19
                    grCot.ColAlignment(19) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    grCot.Text = oModObj.CR_fGetDescrCarac("ENCAMNTO", VB6SpecialMethods.ByVal6(oHstAfa.Especialidade))
                    grCot.Col = 20
                    grCot.Text = .Reserva
                    grCot.Col = 21
                    ' The CAT flag is kept as "Sim"/"Não" in a hidden column and is not read back
                    ' by the row handlers.
                    grCot.Text = If(.ESContemplaCAT = 0, "Não", "Sim")

                    If HSIS.CustomID = "CST0139" Then
                        grCot.Col = 22
                        ' Appending "" turns a Nothing value into an empty cell.
                        grCot.Text = .NroDocumento & ""
                        grCot.Col = 23
                        grCot.Text = .TipoMovimento & ""
                        grCot.Col = 24
                        grCot.Text = .DataDocumento & ""
                        grCot.Col = 25
                        grCot.Text = .DataRetroatDocumento & ""
                        grCot.Col = 26
                        grCot.Text = .ObservacaoDocumento & ""
                    End If

                    x = x + 1
                    ' The grid grows one row at a time. With 10 rows (0-9), filling row 9 makes x
                    ' 10, so Rows becomes 11.
                    If x > grCot.Rows - 1 Then
                        grCot.Rows = x + 1
                    End If
                    .LeProximo()
                    ' Lets the form repaint while long lists load.
                    VB6Methods.DoEvents6()
                Loop

            End With
            CRTBAR1.CR_SetBarra("1222201")
        End With 'grCot
Finaliza: 
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
TrataErro: 
		' Shows the error, then Resume Finaliza restores the default pointer.
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 16, "Exibição da Tela")
		Resume Finaliza
	End Sub
End Class
