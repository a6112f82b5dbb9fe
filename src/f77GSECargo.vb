' Maintains a list of GSE codes and their denominations, shown in the grArea grid and edited in
' the frEdicao frame, with every action driven by the CRTBAR1 toolbar's Clicado handler. Saving
' and deleting go through oGSECrg; when O_SAU.O_Opcoes.TipoGHE is 2, the same change is then
' repeated through oGSELot. Grid clicks put the chosen code into sCodGSE, which the edit, delete
' and link actions read afterwards. The lfLoading flag is set around text changes made by code, so
' the Change handlers turn on Save and Cancel only for user typing.
Imports VBLibrary

Partial Friend Class f77GSECargo
	Inherits VBLibrary.VB6Form

	' Declaracoes das classes globais no grupo de programa
	Private oGSECrg As New o77GSECargo
    Private oGSELot As New o77GSELotacao
	Private oGHELotCargo As New o77GHELotacaoCargo
	Private lsUsrPrivInd As String = ""
	
	Private lTotReg As Integer
	''' <summary>
	''' Passed to Salva and to the audit text, where 1 means inclusion and 0 means edit; it is reset
	''' to 0 after a save or cancel.
	''' </summary>
	Private lfModoEdicao As Short
	''' <summary>
	''' While True, txCodArea_Change and txDenomArea_Change leave the toolbar unchanged.
	''' </summary>
	Private lfLoading As Boolean

    Dim tabela As String = ""
    Dim Sql As String = ""
	
	Private iOrdem As Short
	''' <summary>
	''' Code of the selected grid row, set by grArea_Click or grArea_DblClick and read by sBuscaGSE
	''' and fExcluiGSE.
	''' </summary>
	Private sCodGSE As String = ""

    Private Sub cmdVcLotac_Click() Handles cmdVcLotac.Click
		If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PRIVILEGIO_INCLUSAO, 0) Then
			Exit Sub
		End If
		
		MousePointer = VBRUN.MousePointerConstants.vbHourglass

		' Show(1) opens the link form modally, so the lines below run only after it closes; they
		' then cancel the toolbar state and disable this button until a row is clicked again.
		f77GSECargoVinc.Show(1, Nothing)

		CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.BOTAOCancela)
		cmdVcLotac.Enabled = False
		VBLibrary.VB6Methods.DoEvents6()
		Refresh()

		MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo TrataErro

		Select Case Button.Key

			Case "SAI"

				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub

			Case "EDITA"

				lfModoEdicao = 0
				sSetTelaOperacao("ON", "Edição")
				grArea.Enabled = False
				' Loads the denomination for sCodGSE into the frame and locks the code field, so
				' an edit cannot change the key.
				sBuscaGSE()
				CRTBAR1.CR_SetBarra("221210122")

			Case "INCLUI"

				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PRIVILEGIO_INCLUSAO, 0) Then
					Exit Sub
				End If

                sSetTelaOperacao("ON","Inclusão")
                CRTBAR1.CR_SetBarra("222210122")
				lfModoEdicao = 1
				grArea.Enabled = False
                txCodArea.Text = ""
                txCodArea.Enabled = True
                txCodArea.SetFocus()
                txDenomArea.Text = ""
				CRTBAR1.CR_SetBarra("222210122")

			Case "EXCLUI"

				If Not fExcluiGSE() Then Exit Select

				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.BOTAOCancela)

			Case "SALVA"

				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PRIVILEGIO_INCLUSAO, 0) Then
					Exit Sub
				End If
				
				If Trim(txCodArea.Text) = "" Then
					CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
					txCodArea.SetFocus()
					Exit Sub
                End If

                If Trim(txDenomArea.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(14, 16, "Crítica")
                    txDenomArea.SetFocus()
                    Exit Sub
                End If

				MousePointer = VBRUN.MousePointerConstants.vbHourglass

				' The code is also stored in O_SAU.P_crgCodGSE, and the lotação save and both
				' audit entries read it back from there.
				O_SAU.P_crgCodGSE = txCodArea.Text
				With oGSECrg
					.CodEmpresa = CR77Lib.P_EmpCargo
					.CodGSE = O_SAU.P_crgCodGSE
					.Denominacao = txDenomArea.Text
					.Salva(lfModoEdicao)

				' A nonzero Retorno from Salva runs nothing further, so the frame stays open in
				' its current mode.
				If .Retorno Then

				Else
                    ' With TipoGHE 2, the lotação record is saved under the same code. If that
                    ' save fails, control jumps to LeavePoint, which skips the cargo audit and
                    ' leaves the frame open.
                    If O_SAU.O_Opcoes.TipoGHE = 2 Then
                        With oGSELot
                            .CodEmpresa = CR77Lib.P_EmpLotac
                            .CodGSE = O_SAU.P_crgCodGSE
                            .Denominacao = txDenomArea.Text
                            .Salva(lfModoEdicao)
                            If .Retorno <> 0 Then GoTo LeavePoint
                        End With
                        CR77Lib.oAudit.CR_Registra("Cad. GSE/Lotação/" & If(lfModoEdicao = 1, "Inclui/", "Edita/") & "Código: " & O_SAU.P_crgCodGSE)
                    End If
                        CR77Lib.oAudit.CR_Registra("Cad. GSE/Cargo/" & If(lfModoEdicao = 1, "Inclui/", "Edita/") & "Código: " & O_SAU.P_crgCodGSE)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.BOTAOCancela)
                        sSetTelaOperacao("OFF")
                        lfModoEdicao = 0
                        sMostraGrid()
				End If
				End With

			Case "CANCELA"

				' Besides closing the frame, this re-enables the grid, which Edita and Inclui had
				' disabled.
				CRTBAR1.CR_SetBarra("122220111")
                    lfModoEdicao = 0
                    sSetTelaOperacao("OFF")
                    grArea.Enabled = True

			Case "ORDCOD"

				' iOrdem is passed to OrdemSet in sMostraGrid; 0 and 1 are the two values these
				' buttons set.
				iOrdem = 0
				sMostraGrid()

			Case "ORDNOME"

				iOrdem = 1
				sMostraGrid()

			Case "IMPRIME"

                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PRIVILEGIO_IMPRESSAO, 0) Then
		            Exit Sub
		        End If
				f77GSECargoImprime.Show(0, Nothing)
				VBLibrary.VB6Methods.DoEvents6()

		End Select

LeavePoint: 
		MousePointer = VBRUN.MousePointerConstants.vbDefault

		Exit Sub

' After the error is shown, execution resumes at LeavePoint, so the cursor is always reset to the
' default.
TrataErro: 
    	CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    	Resume LeavePoint
    End Sub
	
	''' <summary>
	''' Returns False when the privilege check fails, when the code is still linked, when a delete
	''' returns nonzero, or when an error reaches trataferro. It returns True when the delete
	''' succeeds and also when the user answers anything but Yes.
	''' </summary>
	Private Function fExcluiGSE() As Boolean

		On Error GoTo trataferro

		Dim Sql As String = ""

		fExcluiGSE = False

		If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PRIVILEGIO_EXCLUSAO, 0) Then
			Exit Function
		End If

		' Takes the code from column 0 of the grid's current row, not from the sCodGSE value saved
		' earlier.
		grArea.Col = 0
		sCodGSE = grArea.Text

		If O_SAU.O_Opcoes.TipoGHE = 1 Then
			Sql = "SELECT CodGSE FROM GSE_CARGO_VINC WHERE "
			' Single quotes are doubled so the code stays a single SQL literal; O'B becomes
			' 'O''B'.
			Sql = Sql & " Codgse='" & Replace(sCodGSE, "'", "''") & "'"
		Else
			Sql = "SELECT CodGHE FROM GHE_LOTACAO_CARGO WHERE "
			Sql = Sql & " Codghe='" & Replace(sCodGSE, "'", "''") & "'"
		End If
		
		' Any row matching this query blocks the delete, under the message title "Vinc.
		' GSE/Cargos".
		If CR77Lib.oModObj.CR_fNaoPodeExcluir(Sql, "Vinc. GSE/Cargos") Then
			Exit Function
		End If

		If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
            ' From here on, errors no longer reach trataferro, so a failed call leaves Retorno to
            ' decide the outcome.
            On Error Resume Next

            MousePointer = VBRUN.MousePointerConstants.vbHourglass

            With oGSECrg
				.CodEmpresa = CR77Lib.P_EmpCargo
				.CodGSE = sCodGSE
				.Exclui()

				If .Retorno = 0 Then
					CR77Lib.oAudit.CR_Registra("Cad. GSE/Cargo/Exclui/Código: " & sCodGSE)
					' The grid is refilled before the lotação delete, so a later failure there
					' still leaves the cargo row removed from view.
					sMostraGrid()

                    If O_SAU.O_Opcoes.TipoGHE = 2 Then
						With oGSELot
							.CodEmpresa = CR77Lib.P_EmpLotac
							.CodGSE = sCodGSE
							.Exclui()
							If .Retorno <> 0 Then GoTo LeavePoint

							CR77Lib.oAudit.CR_Registra("Cad. GSE/Lotação/Exclui/Código: " & sCodGSE)
                        End With
                    End If
                Else
                    GoTo LeavePoint
                End If

            End With
        End If

		fExcluiGSE = True

LeavePoint: 
        MousePointer = VBRUN.MousePointerConstants.vbDefault

		Exit Function

trataferro: 
		fExcluiGSE = False
		Resume LeavePoint
	End Function
	
	''' <summary>
	''' Refills the grid from a full MontaSet, sorted by iOrdem. Whatever the outcome, it ends by
	''' clicking Cancel, which closes any open edit frame.
	''' </summary>
	Private Sub sMostraGrid()
		On Error GoTo TrataErro
		MousePointer = VBRUN.MousePointerConstants.vbHourglass

		grArea.Clear()
		
		sMontaCabecgrGSE()
        ' grAreaAux, which holds only the header, is shown while grArea is cleared and refilled.
        grArea.Visible = False
		' The header-only grAreaAux stays visible while grArea is cleared and refilled.
		grAreaAux.Visible = True
		
		With oGSECrg
			.CodEmpresa = CR77Lib.P_EmpCargo
			.TotalSet = True
			.OrdemSet = iOrdem
			.MontaSet()

			' A nonzero Retorno, meaning no data or an error, shows the empty grid and skips the
			' loop.
			If .Retorno Then
				grArea.Visible = True
				grAreaAux.Visible = False
				GoTo LeavePoint

			Else
				' Row 0 holds the header, so data starts at row 1.
				Dim iLinha As Short = 1

				While .Retorno = 0

					grArea.Row = iLinha

					grArea.Col = 0
					grArea.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
					grArea.Text = .CodGSE

					grArea.Col = 1
					grArea.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
					grArea.Text = .Denominacao

					iLinha = iLinha + 1
					' The grid grows one row at a time, keeping a blank row below the last record.
					' With Rows = 10, writing row 9 sets iLinha to 10, which is above 9, so Rows
					' becomes 11.
					If iLinha > grArea.Rows - 1 Then
						grArea.Rows = iLinha + 1
					End If
					.LeProximo()

					' Lets the form repaint and handle events while long result sets load.
					VBLibrary.VB6Methods.DoEvents6()

				End While

				grArea.Visible = True
                grAreaAux.Visible = False

			End If

		End With

LeavePoint: 
		CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.BOTAOCancela)

		MousePointer = VBRUN.MousePointerConstants.vbDefault

		Exit Sub
TrataErro: 
		Select Case CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)

			Case MsgBoxResult.Ignore

				' Ignore retries from the statement after the failing one; any other answer goes
				' to LeavePoint.
				Resume Next

		End Select
		Resume LeavePoint
	End Sub
	
	Private Sub sMontaCabecgrGSE()

		With grArea
			.Row = 0
			.Col = 0
			.Text = "Código"
			.Col = 1
			.Text = "Denominação"
		End With

	End Sub
	
	''' <summary>
	''' Looks up a single record, with TotalSet False, for sCodGSE; if Retorno is nonzero, the
	''' denomination field keeps its old text.
	''' </summary>
	Private Sub sBuscaGSE()

		On Error Resume Next

        txCodArea.Text = sCodGSE
        txCodArea.Enabled = False
        
        ' Prevents the programmatic text change below from enabling Save and Cancel.
        lfLoading = True

        With oGSECrg
			.CodEmpresa = CR77Lib.P_EmpCargo
			.CodGSE = sCodGSE
			.TotalSet = False
			.MontaSet()
			If .Retorno = 0 Then
                txDenomArea.Text = .Denominacao
            End If
		End With

		lfLoading = False
	End Sub
	
	Private Sub sSetTelaOperacao(ByVal pModo As String, Optional ByVal pTitulo As String = "")

		' Every mode change disables the link button, so it is enabled again only by a click on a
		' non-blank row.
		cmdVcLotac.Enabled = False

		If pModo = "ON" Then
			frEdicao.Caption = pTitulo
			frEdicao.Visible = True
            frEdicao.ZOrder(0)
		Else
            ' The fields are cleared under lfLoading so the Change handlers leave the toolbar as
            ' it is.
            lfLoading = True
			frEdicao.Caption = "<>"
			frEdicao.Visible = False

            txCodArea.Text = ""
            txDenomArea.Text = ""
            grArea.Col = 0
            grArea.ColSel = 0
			lfLoading = False
		End If
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)

		On Error GoTo TrataErro

		Icon = CR77LibView.FMDI.Icon

		lsUsrPrivInd = O_SAU.O_Priv.CadGSE
		iOrdem = 0

		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("102220111")

		Left = 45
		Top = 45
		
		With oGSECrg
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		With oGSELot
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		With oGHELotCargo
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With

		With grArea
			'         2 colunas e mostra uma linha inteira
			.Cols = 2
			' The row count comes from the grid height: a height of 2300 gives 10 rows.
			.Rows = CInt(.Height / 230)
			.FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 2500
            .ColWidth(1) = 5500
        End With

        ' The auxiliary grid copies grArea's layout and fills its header once, so it can stand in
        ' for grArea while sMostraGrid runs.
        With grAreaAux
            .Cols = 2
            .Rows = CInt(.Height / 230)
            .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 2500
            .ColWidth(1) = 5500
            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Denominação"
        End With

        sMostraGrid()

LeavePoint: 
		Exit Sub
TrataErro: 
    	CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, tabela, 0)
    	
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		
	End Sub

	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.BOTAOSalva) Then
			If CR77Lib.oErr.CR_Msg(1, 36, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.BOTAOSalva)
				' Keeps the form open after the user chooses to save the pending changes; any
				' other answer lets it close without saving.
				Cancel = True
			End If
		End If
	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

		On Error Resume Next

		MousePointer = VBRUN.MousePointerConstants.vbHourglass
        oGSECrg = Nothing
        oGSELot = Nothing
        oGHELotCargo = Nothing
        ' Releases the default instance, so the next use of f77GSECargo creates a new form.
        My.Forms.f77GSECargo = Nothing
        MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Clears the fields and returns to edit mode 0 without touching the toolbar.
	''' </summary>
	Private Sub sLimpaTela()

		On Error Resume Next

		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		lfLoading = True
		lfModoEdicao = 0
        txCodArea.Text = ""
        txDenomArea.Text = ""

        lfLoading = False
		MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub

    Private Sub grArea_Click() Handles grArea.Click

        With grArea
            .Col = 0
            ' A click on a blank row clears the selection and disables the link button.
            If Trim(.Text) = "" Then
                sCodGSE = ""
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.BOTAOCancela)

                cmdVcLotac.Enabled = False
                Exit Sub
            End If

            sCodGSE = .Text
            ' The code and denomination are also stored in O_SAU, where other parts of the program
            ' can read them.
            O_SAU.P_crgCodGSE = sCodGSE
            .Col = 1
            O_SAU.P_crgDenomGSE = .Text
            CRTBAR1.CR_SetBarra("111210122")

            cmdVcLotac.Enabled = True

            .Col = 0
            ' Spreads the selection from column 0 to the last column, so the whole row is
            ' highlighted.
            .ColSel = .Cols - 1
        End With

    End Sub

    Private Sub grArea_DblClick() Handles grArea.DblClick

        With grArea
            .Col = 0
            If Trim(.Text) = "" Then
                sCodGSE = ""

                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.BOTAOCancela)

                cmdVcLotac.Enabled = False
                Exit Sub
            End If
            sCodGSE = grArea.Text
            ' Simulates the toolbar's edit button with the double-clicked code already in sCodGSE.
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.BOTAOEditar)
            .ColSel = .Cols - 1
        End With

    End Sub

    Private Sub txCodArea_Change() Handles txCodArea.Change

        If Not lfLoading Then
            ' Any typing by the user turns on Save and Cancel, so Form_QueryUnload will then ask
            ' about unsaved changes.
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.BOTAOSalva, CRToolBar80.crEnumTBBotaoStatus.crEnumHabilitaLigado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.BOTAOCancela, CRToolBar80.crEnumTBBotaoStatus.crEnumHabilitaLigado)
        End If

    End Sub

    Private Sub txDenomArea_Change() Handles txDenomArea.Change

        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.BOTAOSalva, CRToolBar80.crEnumTBBotaoStatus.crEnumHabilitaLigado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.BOTAOCancela, CRToolBar80.crEnumTBBotaoStatus.crEnumHabilitaLigado)
        End If

    End Sub
End Class
