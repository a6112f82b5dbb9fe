' Fills three flexgrids and the form's edit fields from data objects that share one cursor
' pattern. MontaSet opens a set, Retorno 0 means a record is current, and LeProximo moves to the
' next one. grdCUP lists every CUP of the company. Clicking a CUP stores sCodCUP, which then
' drives sMostraGridSeq (its control numbers), sMostraDados (header, detail and action fields) and
' pCarregaLstAnexo. grdCadAux shows one of three auxiliary tables, chosen by the opTipo options.
' Code that fills controls raises the shared lfLoading flag so the Change handlers leave the
' toolbar alone. Most routines route errors to CR_ExibeErros and then to a Saida label that
' restores the mouse pointer.
Imports VBLibrary
Imports VB = Microsoft.VisualBasic

Partial Friend Class F77CUP_Cadastro
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Returns 0 when the query ran and 1 otherwise. If CR_Traduz fails, both ByRef outputs stay
	''' empty. On a runtime error they are filled from the local clock instead.
	''' </summary>
	Private Function BuscaDataHoraBanco(ByRef pDataRet As String, ByRef pHoraRet As String) As Short

        On Error GoTo MsgSemDataBanco

        Dim sSql As String
        Dim rs As ADODB.Recordset
        Dim cmd As New ADODB.Command

        With cmd
            .ActiveConnection = HSIS.BDConexao
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            .Prepared = True
        End With
        pDataRet = ""
        pHoraRet = ""

        ' HSIS.BDClasse selects the SQL dialect. Every branch aliases its columns as DataBanco and
        ' HoraBanco, so the reading code below works unchanged for any value. Only case 1 formats
        ' the date as dd/mm/yyyy text in the query itself.
        Select Case HSIS.BDClasse
            Case 0
                sSql = "SELECT DATE() AS DataBanco, TIME() AS HoraBanco"
            Case 2
                sSql = "SELECT CONVERT (date, GETDATE()) as DataBanco, CONVERT(VARCHAR(11),GETDATE(),114) as HoraBanco"
            Case 1
                sSql = "SELECT to_char(sysdate, 'dd/mm/yyyy') as DataBanco, " & " to_char(sysdate, 'hh24:mi:ss') as HoraBanco FROM DUAL"
			Case 3
				sSql = "SELECT CURRENT_DATE as DataBanco, CURRENT_TIME as HoraBanco"
            Case 4
                sSql = "SELECT CURRENT_DATE as DataBanco, CURRENT_TIME as HoraBanco FROM DUMMY"
			Case Else
				sSql = "SELECT CURRENT_DATE as DataBanco, CURRENT_TIME as HoraBanco"
        End Select

        With oSQL
            ' The query runs only if oSQL.CR_Traduz accepts it, and the text executed is the
            ' generated CR_SQLGerado rather than sSql. A rejected query returns 1 with empty
            ' outputs.
            If .CR_Traduz(sSql, True) = True Then
                rs = HSIS.BDConexao.Execute(.CR_SQLGerado, , 0)
            Else
                BuscaDataHoraBanco = 1
				GoTo L999
			End If
		End With

		' An empty result still returns 0 but leaves both outputs as "". Concatenating with ""
		' turns a Null field into an empty string instead of raising an error.
		If Not rs.EOF Then
			pDataRet = "" & rs.Fields("DataBanco").Value
			pHoraRet = "" & rs.Fields("HoraBanco").Value
		End If
		rs.Close()

		BuscaDataHoraBanco = 0

L999: 
		cmd = Nothing
		Exit Function
' Any error, including a failed connection, falls back to the machine's own date and time so
' callers still receive values, but the function returns 1.
MsgSemDataBanco: 
		pDataRet = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
		' Left(..., 8) keeps exactly the hh:mm:ss part, for example "14:05:09".
		pHoraRet = VB.Left(VB6Methods.Format6(TimeOfDay, "hh:mm:ss", 0, 0), 8)
		BuscaDataHoraBanco = 1
		Resume L999
		Resume
	End Function
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
		' Errors are ignored so that releasing oCadastro can never block the form from closing.
		On Error Resume Next
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		oCadastro = Nothing
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Only the source object differs between the three branches: opTipo(0), opTipo(1), or neither
	''' selected. A change to the column layout must therefore be repeated in all three loops and
	''' kept in step with pMontagrdCadAux.
	''' </summary>
	Private Sub sMostraGridgrdCadAux()
		
		Dim xRes As Short
		Dim xLinha As Short
		
		On Error GoTo TrataErro
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		' Setting Rows to 1 first discards the old data rows. The grid is then resized to as many
		' rows as fit its height at 230 per row, so a height of 2300 gives 10 rows: the header
		' plus 9 blank ones.
		grdCadAux.Rows = 1
		grdCadAux.Rows = grdCadAux.Height / 230
		
		If opTipo(0).Value = True Then
			
			With oCUPTipoPlano
				.TotalSet = True
				.Ativo = False
				.MontaSet()
				
				' MontaSet leaves Retorno at 0 while a record is current. LeProximo advances it,
				' and the loop ends as soon as Retorno becomes non-zero.
				If .Retorno = 0 Then
					
					xLinha = 1
					' Redraw is switched off only once data exists. Saida turns it back on on both
					' the normal path and the error path.
					grdCadAux.Redraw = False
					
					While .Retorno = 0
						
						grdCadAux.Row = xLinha
						grdCadAux.Col = 0
						grdCadAux.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
						grdCadAux.Text = .Codigo
						
						grdCadAux.Col = 1
						grdCadAux.ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
						grdCadAux.Text = .Descricao
						
						grdCadAux.Col = 2
						grdCadAux.ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                        ' A stored value of 0 shows "Habilitado" and any other value shows
                        ' "Desabilitado". grdCadAux_Click reads this text back to set the
                        ' checkbox.
                        grdCadAux.Text = If(Val(CStr(.Habilitado)) = 0, "Habilitado", "Desabilitado")
						
						xLinha = xLinha + 1
						' xLinha is the next row to write. When it passes the last row, the grid
						' grows by one row, so a blank row always remains below the last record;
						' the click handlers treat that blank row as "no selection".
						If xLinha > grdCadAux.Rows - 1 Then
							grdCadAux.Rows = xLinha + 1
						End If
						.LeProximo()
						' DoEvents lets the form process other events between records, so user
						' actions can run before the fill has finished.
						VB6Methods.DoEvents6()
					End While
				End If
			End With
			
		ElseIf opTipo(1).Value = True Then 
			
			With oCUPOrigem
				.TotalSet = True
				.Ativo = False
				.MontaSet()
				
				If .Retorno = 0 Then
					
					xLinha = 1
					grdCadAux.Redraw = False
					
					While .Retorno = 0
						
						grdCadAux.Row = xLinha
						grdCadAux.Col = 0
						grdCadAux.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
						grdCadAux.Text = .Codigo
						
						grdCadAux.Col = 1
						grdCadAux.ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
						grdCadAux.Text = .Descricao
						
						grdCadAux.Col = 2
						grdCadAux.ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                        grdCadAux.Text = If(Val(CStr(.Habilitado)) = 0, "Habilitado", "Desabilitado")
						
						xLinha = xLinha + 1
						If xLinha > grdCadAux.Rows - 1 Then
							grdCadAux.Rows = xLinha + 1
						End If
						.LeProximo()
						VB6Methods.DoEvents6()
					End While
				End If
			End With
			
		Else
			
			With oCUPResp
				.TotalSet = True
				.Ativo = False
				.MontaSet()
				
				If .Retorno = 0 Then
					
					xLinha = 1
					grdCadAux.Redraw = False
					
					While .Retorno = 0
						
						grdCadAux.Row = xLinha
						grdCadAux.Col = 0
						grdCadAux.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
						grdCadAux.Text = .Codigo
						
						grdCadAux.Col = 1
						grdCadAux.ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
						grdCadAux.Text = .Descricao
						
						grdCadAux.Col = 2
						grdCadAux.ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                        grdCadAux.Text = If(Val(CStr(.Habilitado)) = 0, "Habilitado", "Desabilitado")
						
						xLinha = xLinha + 1
						If xLinha > grdCadAux.Rows - 1 Then
							grdCadAux.Rows = xLinha + 1
						End If
						.LeProximo()
						VB6Methods.DoEvents6()
					End While
				End If
			End With
			
		End If
		
Saida: 
		grdCadAux.Redraw = True
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
TrataErro: 
		xRes = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
		
		Resume Saida
	End Sub
	
	''' <summary>
	''' Lists every CUP of HSIS.CodEmpresa, with the code in column 0 and the name in column 1.
	''' Unlike the auxiliary grid, Redraw is left on while the rows are filled.
	''' </summary>
	Private Sub sMostraGridCUP()
		
		Dim xRes As Short
		Dim xLinha As Short
		
		On Error GoTo TrataErro
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		grdCUP.Rows = 1
		' Same sizing rule as grdCadAux: the rows that fit at 230 per row, growing one row at a
		' time past that.
		grdCUP.Rows = grdCUP.Height / 230
		
		With oCadastro
			.CodEmpresa = HSIS.CodEmpresa
			.TotalSet = True
			.MontaSet()
			
			If .Retorno = 0 Then
				
				xLinha = 1
				
				While .Retorno = 0
					
					grdCUP.Row = xLinha
					grdCUP.Col = 0
					grdCUP.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
					grdCUP.Text = .CodCUP
					
					grdCUP.Col = 1
					grdCUP.ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
					grdCUP.Text = .Nome
					
					xLinha = xLinha + 1
					If xLinha > grdCUP.Rows - 1 Then
						grdCUP.Rows = xLinha + 1
					End If
					.LeProximo()
					VB6Methods.DoEvents6()
				End While
			End If
		End With
		
Saida: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
TrataErro: 
		xRes = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
		
		Resume Saida
	End Sub
	
	Private Sub sMostraDados()
		
		'-------------------------------------------------------------------------------------------------------------------
		' Mostra os dados da CUP, na tela de inclusão, no cabeçalho
		'-------------------------------------------------------------------------------------------------------------------
		
		Dim xRes As Short
		
		' Callers must set sCodCUP and txNroControle first. The three lookups run in order
		' (oCadastro, oCUPDet, oCUPAcao), and a non-zero Retorno at any stage stops there, leaving
		' the later fields with their earlier values.
		On Error GoTo TrataErro
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		' lfLoading stays True until Saida, so the Change handlers of the masked fields written
		' below do not switch the toolbar.
		lfLoading = True
		With oCadastro
			
			'Setando Propriedades
			.CodEmpresa = HSIS.CodEmpresa
			.CodCUP = sCodCUP
			.TotalSet = False
			.MontaSet()
			
			If .Retorno <> 0 Then
				GoTo Saida
			End If
			txNomeCUP.Text = .Nome
			' A branch number of 0 or less clears the branch combo instead of looking it up.
			If .NroFilial > 0 Then
				CR_sSetCbFilial(.NroFilial, cbFilial)
			Else
				cbFilial.ListIndex = -1
			End If
			
			txCodCUP.Text = sCodCUP
			txCodLotac.Text = .CodLotacao
			lblLotacao.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txCodLotac.Text)
			txCodTime.Text = .CodTime
			lblTime.Caption = oModObj.CR_fGetNomeProjetoTime(txCodTime.Text)
			
		End With
		
		With oCUPDet
			
			.CodEmpresa = HSIS.CodEmpresa
			' CInt of txCodCUP works because that field was just filled from sCodCUP above; if the
			' header lookup fails, the code never reaches this point.
			.CodCUP = CInt(txCodCUP.Text)
			.NroControle = txNroControle.Text
			
			.TotalSet = False
			.MontaSet()
			
            If .Retorno <> 0 Then
                GoTo Saida
            End If

			mskData.Text = .Data
			mskPrazo.Text = .PrazoExec
			sSetaCombo(cbTipoPlano, CStr(.CodTipoPlano))
			sSetaCombo(cbResp, CStr(.CodResp))
			sSetaCombo(cbOrigem, CStr(.CodOrigem))
			' Origin and status are each written into two combos that show the same value.
			sSetaCombo(cbOrigem1, CStr(.CodOrigem))
			CRMATR1.CR_SetPessoa(.CodPesEmitente)
			CRMATR2.CR_SetPessoa(.CodPesResponsavel)
			txAcao.Text = CStr(.AcaoRealizar1 & .AcaoRealizar2)
			txJustificativa.Text = .justificativa
			
		End With
		
		With oCUPAcao
			
			.CodEmpresa = HSIS.CodEmpresa
			.CodCUP = CInt(txCodCUP.Text)
			.NroControle = txNroControle.Text
			
			.TotalSet = False
			.MontaSet()
			
            If .Retorno <> 0 Then
                GoTo Saida
            End If
            txNroControle1.Text = .NroControle
			mskConclusao.Text = .Conclusao
			sSetaCombo(cbStatus, CStr(.Status))
			sSetaCombo(cbStatus1, CStr(.Status))
			txDescricao.Text = CStr(.Obs1 & .Obs2)
		End With
		
		
Saida: 
        lfLoading = False
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
TrataErro: 
		xRes = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
		
		Resume Saida
		Resume
	End Sub
	
	''' <summary>
	''' Rebuilds the header of grdCUPSeq, reloads the CUP header fields, and lists every control
	''' number of sCodCUP together with its origin name from fBuscaNomeOrigem.
	''' </summary>
	Private Sub sMostraGridSeq()
		
		Dim xRes As Short
		Dim xLinha As Short
		
		On Error GoTo TrataErro
		lfLoading = True
		
		
		' Clear also wipes the fixed header cells, which is why the "Código" and "Origem" titles
		' are written again right after.
		grdCUPSeq.Clear()
        grdCUPSeq.Rows = grdCUPSeq.Height / 230
		grdCUPSeq.Row = 0
		grdCUPSeq.Col = 0
		grdCUPSeq.ColWidth(0) = 1000
		grdCUPSeq.FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grdCUPSeq.Text = "Código"
		grdCUPSeq.Col = 1
        grdCUPSeq.ColWidth(1) = 3700
		grdCUPSeq.Text = "Origem"
		
        ' An sCodCUP of 0 means no CUP is selected, so the grid is left with headers and blank
        ' rows only.
        If sCodCUP = 0 Then
            GoTo Saida
        End If


        With oCadastro
            'Setando Propriedades
            .CodEmpresa = HSIS.CodEmpresa
            .CodCUP = sCodCUP
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then
                txCodCUP.Text = sCodCUP
                txNomeCUP.Text = .Nome
                If .NroFilial > 0 Then
                    CR_sSetCbFilial(.NroFilial, cbFilial)
                Else
                    cbFilial.ListIndex = -1
                End If

                txCodLotac.Text = .CodLotacao
                lblLotacao.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txCodLotac.Text)
                txCodTime.Text = .CodTime
                lblTime.Caption = oModObj.CR_fGetNomeProjetoTime(txCodTime.Text)
            Else
                GoTo Saida
            End If
        End With

		
		With oCUPDet
			
			'Setando Propriedades
			.CodEmpresa = HSIS.CodEmpresa
			.CodCUP = sCodCUP
			' With only the company and CUP set, TotalSet True walks every detail record of that
			' CUP. If MontaSet finds none, the loop below does not run.
			.TotalSet = True
			.MontaSet()
			
            xLinha = 1

			While .Retorno = 0
				
				grdCUPSeq.Row = xLinha
				grdCUPSeq.Col = 0
				grdCUPSeq.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
				grdCUPSeq.Text = .NroControle
				
				grdCUPSeq.Col = 1
				grdCUPSeq.ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grdCUPSeq.Text = fBuscaNomeOrigem(VB6SpecialMethods.ByVal6(Of Short)(.CodOrigem))

                xLinha = xLinha + 1
                If xLinha > grdCUPSeq.Rows - 1 Then
                    grdCUPSeq.Rows = xLinha + 1
                End If
                .LeProximo()
				VB6Methods.DoEvents6()
				
			End While
		End With
		
Saida: 
		lfLoading = False
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
TrataErro: 
		xRes = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
		
		Resume Saida
	End Sub
	
	''' <summary>
	''' Clears only the CUP header fields; sLimpaTela2 clears the detail and action fields.
	''' lfLoading suppresses the Change handlers while the fields are emptied.
	''' </summary>
	Private Sub sLimpaTela()
		'-------------------------------------------------------------------------------------------------------------------
		' Limpa as Controles da Tela
		'-------------------------------------------------------------------------------------------------------------------
		
		Dim xRes As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		On Error GoTo TrataErro
		
		lfLoading = True
		txCodCUP.Text = ""
		txNomeCUP.Text = ""
		cbFilial.ListIndex = -1
		txCodLotac.Text = ""
		lblLotacao.Caption = ""
		txCodTime.Text = ""
		lblTime.Caption = ""
		
Saida: 
		lfLoading = False
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
TrataErro: 
		xRes = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
		
		Resume Saida
		
	End Sub
	
	Private Sub sLimpaTela2()
		'-------------------------------------------------------------------------------------------------------------------
		' Limpa as Controles da Tela
		'-------------------------------------------------------------------------------------------------------------------
		
		Dim xRes As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		On Error GoTo TrataErro
		
		lfLoading = True
		txNroControle.Text = ""
		txNroControle1.Text = ""
		mskData.Text = ""
		mskPrazo.Text = ""
		mskConclusao.Text = ""
        ' These combos go back to their first item, whereas cbFilial is cleared to -1.
        cbTipoPlano.ListIndex = 0
        cbResp.ListIndex = 0
        cbOrigem.ListIndex = 0
        cbOrigem1.ListIndex = 0
        cbStatus.ListIndex = 0
		txAcao.Text = ""
		txDescricao.Text = ""
		txJustificativa.Text = ""
		
		CRMATR1.CR_Reset()
        CRMATR2.CR_Reset()
        
		lstReuAnexos.Clear()
		' The attachments tab stays disabled until a record is chosen again in grdCUP or
		' grdCUPSeq.
		SSTab2.TabEnabled(2) = False
		
Saida: 
		lfLoading = False
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
TrataErro: 
		xRes = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sLimpaTela2", 0)
		
		Resume Saida
		
	End Sub
	
	''' <summary>
	''' Empties the auxiliary edit fields; grdCadAux_Click calls it when a blank row is clicked.
	''' </summary>
	Private Sub sLimpaTelaCadAux()
		'-------------------------------------------------------------------------------------------------------------------
		' Limpa as Controles da Tela
		'-------------------------------------------------------------------------------------------------------------------
		
		Dim xRes As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		On Error GoTo TrataErro
		
		lfLoading = True
		txtCodDescAux.Text = ""
		txtDescAux.Text = ""
		chkHabilitado.Value = VBRUN.CheckBoxConstants.vbUnchecked
		
Saida: 
		lfLoading = False
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub

TrataErro:
        xRes = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
		
		Resume Saida
		
	End Sub
	
	''' <summary>
	''' Sets the three titled columns that sMostraGridgrdCadAux fills by index: code, description
	''' and enabled state.
	''' </summary>
	Private Sub pMontagrdCadAux()
		
        With grdCadAux
            .Cols = 3
            .Rows = .Height / 230

            .Row = 0
            .Col = 0
            .ColWidth(0) = 1500
            .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Cód.Desc."

            .Col = 1
            .ColWidth(1) = 7500
            .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Descrição"

            .Col = 2
            .ColWidth(2) = 1500
            .FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Habilitado"
        End With
	End Sub
	
	''' <summary>
	''' Header clicks (row 0) do nothing. A filled row is copied into the edit fields, while a blank
	''' row clears them and disables Add and Remove. Errors are swallowed without any message.
	''' </summary>
	Private Sub grdCadAux_Click() Handles grdCadAux.Click
		
		On Error GoTo TrataErro
		cmdAdicionarAux.Enabled = True
		cmdRemoverAux.Enabled = True
		
		With grdCadAux
			
			If .Row > 0 Then
				If .TextMatrix(.Row, 0) <> "" Then
					txtCodDescAux.Text = .TextMatrix(.Row, 0)
					txtDescAux.Text = .TextMatrix(.Row, 1)
                    ' The checkbox meaning is inverted: the text "Habilitado" leaves it unchecked
                    ' and "Desabilitado" checks it, matching the stored value 0 shown as
                    ' "Habilitado".
                    chkHabilitado.Value = If(.TextMatrix(.Row, 2) = "Habilitado", VBRUN.CheckBoxConstants.vbUnchecked, VBRUN.CheckBoxConstants.vbChecked)
					CR_77SelecionaLinhaGrid(grdCadAux, VB6SpecialMethods.ByVal6(Of Integer)(.Row), True)
				Else
					.Col = 0
					sLimpaTelaCadAux()
					cmdAdicionarAux.Enabled = False
					cmdRemoverAux.Enabled = False
				End If
			End If
		End With
Saida: 
		Exit Sub
		
TrataErro: 
		
		Resume Saida
		
	End Sub
	
	''' <summary>
	''' Detail fields are cleared first. A row with a code selects that CUP in edit mode 2; a blank
	''' row resets to mode 0, clears the header and disables the tabs.
	''' </summary>
	Private Sub grdCUP_Click() Handles grdCUP.Click
		
		On Error GoTo TrataErro
		
		sLimpaTela2()
        
        With grdCUP

            If .TextMatrix(.Row, 0) <> "" Then
                ' .Col must be 0 before reading .Text, because Text returns the current cell.
                .Col = 0
                sCodCUP = CInt(.Text)
                liModoEdicao = 2
                sMostraGridSeq()
                SSTab2.Enabled = True
                SSTab2.Tab = 0
                CRTBAR1.CR_SetBarra("1012101")
                If Not .CellFontBold Then
                    CR_77SelecionaLinhaGrid(grdCUP, VB6SpecialMethods.ByVal6(Of Integer)(.Row), True)
                End If
                ' Control number 1 is loaded by default, without checking whether grdCUPSeq lists
                ' it.
                txNroControle.Text = CStr(1)
                txNroControle1.Text = CStr(1)
                sMostraDados()
                pCarregaLstAnexo()

                ' These tab settings repeat after sMostraDados and pCarregaLstAnexo, so the
                ' attachments tab ends up enabled whatever those calls did.
                SSTab2.Enabled = True
                SSTab2.TabEnabled(2) = True
                SSTab2.Tab = 0


            Else
                .Col = 0
                sCodCUP = 0
                liModoEdicao = 0
                sLimpaTela()
                sMostraGridSeq()
                SSTab2.Enabled = False
                CR_77SelecionaLinhaGrid(grdCUP, VB6SpecialMethods.ByVal6(Of Integer)(.Row), True)
                CRTBAR1.CR_SetBarra("1022202")
            End If
        End With
		
Saida: 
		
		Exit Sub
		
TrataErro: 
		
		Resume Saida
		
	End Sub
	
	Private Sub grdCUPSeq_Click() Handles grdCUPSeq.Click
		
		On Error GoTo TrataErro
        

		With grdCUPSeq
			
			' A filled row loads that control number's detail and attachments and moves focus to
			' CRMATR1. A blank row clears both field groups and disables the tabs.
			If .TextMatrix(.Row, 0) <> "" Then
				txNroControle.Text = .TextMatrix(.Row, 0)
				txNroControle1.Text = .TextMatrix(.Row, 0)
				sMostraDados()
                pCarregaLstAnexo()
                
                SSTab2.Enabled = True
                SSTab2.TabEnabled(2) = True
                SSTab2.Tab = 0
                CRMATR1.SetFocus()
                If Not .CellFontBold Then
                    CR_77SelecionaLinhaGrid(grdCUPSeq, VB6SpecialMethods.ByVal6(Of Integer)(.Row), True)
                End If

            Else
                .Col = 0
                sLimpaTela()
                sLimpaTela2()
                SSTab2.Enabled = False
                SSTab2.TabEnabled(2) = False
                CRTBAR1.CR_SetBarra("1022202")
                CR_77SelecionaLinhaGrid(grdCUPSeq, VB6SpecialMethods.ByVal6(Of Integer)(.Row), True)

            End If
		End With
		
Saida: 
        Exit Sub

TrataErro:
        Resume Saida

	End Sub

    Private Sub lstReuAnexos_Click() Handles lstReuAnexos.Click
        Dim sSql As String
        Dim rs As ADODB.Recordset
        Dim fld As Object

        On Error GoTo TrataErro
        ' Returns at once when the list is empty.
        If lstReuAnexos.ListCount <= 0 Then
            Exit Sub
        End If
        sSql = ""
        sSql += " SELECT ARQ.arquivo FROM sau_CUP_anexo ANEXO "
        sSql += " INNER JOIN SAU_CUP_ARQUIVO ARQ ON ARQ.ChavePrincipal = ANEXO.ChavePrincipal"
        ' The attachment sequence is read from the first two characters of the list item.
        ' Val("07") gives 7, and a one-digit item such as "7 x" gives "7 ", which is also 7.
        sSql += " WHERE ANEXO.sequencial = " & Val(VB.Left(lstReuAnexos.Text, 2))
        ' Quotes in the company code are doubled; the other filters go through Val, so they are
        ' embedded as numbers.
        sSql += " AND ANEXO.CodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        sSql += " AND ANEXO.CodCUP = " & Val(txCodCUP.Text)
        sSql += " AND ANEXO.NroControle = " & Val(txNroControle.Text)
        rs = HSIS.BDConexao.Execute(sSql, , 1)
        If rs.EOF Then
            GoTo Saida
        End If

        ' The first column holds the file's bytes, which setaImagePictureBox turns into the image
        ' shown in picBoxReunioes.
        fld = rs.Fields(0).Value
        Dim img() = CType(VB6Support.CloneArray6(fld), Byte())
        picBoxReunioes.Image = (setaImagePictureBox(fld))

Saida:
        ' The recordset is closed only if it exists and is open, so the Saida path can run after
        ' an early failure.
        If Not rs Is Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        rs = Nothing

        Exit Sub

TrataErro:

        Resume Saida

    End Sub

    Private Sub mskData_Change() Handles mskData.Change
		
		' Loading code sets lfLoading, so only edits made by the user switch the toolbar.
		If lfLoading Then Exit Sub
		
		CRTBAR1.CR_SetBarra("2021102")
	End Sub
	
	Private Sub mskExecucao_Change()
		
		If lfLoading Then Exit Sub
		
		CRTBAR1.CR_SetBarra("2021102")
	End Sub
	
	Private Sub mskPrazo_Change() Handles mskPrazo.Change
		
		If lfLoading Then Exit Sub
		
		CRTBAR1.CR_SetBarra("2021102")
	End Sub
	
	Private Sub opTipo_Click(ByRef Index As Short)
        Call sListaAux()
	End Sub
	
	''' <summary>
	''' Status False means the picklist returned nothing: index 0 clears the lotação code and label,
	''' and index 1 clears the time code and label. On success, Retorno1 becomes the code and
	''' Retorno2 the label. Any other index only resets the pointer.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

		If Not Status Then
			Select Case Indice
				Case 0
					txCodLotac.Text = ""
					lblLotacao.Caption = ""
				Case 1
					txCodTime.Text = ""
					lblTime.Caption = ""
			End Select
			Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If

		Select Case Indice
			'Picklist de Lotação da Pessoa
			Case 0
                txCodLotac.Text = PL1.Retorno1
                lblLotacao.Caption = PL1.Retorno2
            Case 1
                txCodTime.Text = PL1.Retorno1
                lblTime.Caption = PL1.Retorno2
        End Select
        
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        
        ' Picklist errors go to CR_TrataErros with style 16 and the caption "Picklist", and the
        ' pointer is reset in case the picklist left the hourglass showing.
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
	
End Class
