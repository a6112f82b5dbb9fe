' Handlers and helpers for the brigade form's meeting, drill, activity, attendance and
' auxiliary-record areas. Every query is scoped by company (HSIS.CodEmpresa), branch (iNroFilial)
' and the brigade code in txCodBrigada. Three helpers turn the rows of a meeting into single
' strings: members, agenda and minutes. Click handlers load a drill into the screen, show an
' attachment image or propose the next auxiliary code. The many change handlers share a pattern:
' they record a section number in vAbaAtiva, raise that section's vMudou… flag and, unless
' lfLoading is set, refresh the toolbar through CRTBAR1.CR_SetBarra.
Imports VBLibrary.VB6Methods

Partial Friend Class f77BRGDI_Cadastro
	Inherits VBLibrary.VB6Form

	Private Function CR_fGetDescMembros(pNroReuniao As Integer) As String
		'***********************************************************************************************************************
		'* Objetivo: cria uma string concatenada com os participantes de uma reunião da Brigada
		'***********************************************************************************************************************


		Dim sSQL As String = ""
		' Stays Nothing if the query fails, which is why L_FINAL tests it before calling Close.
		Dim rdoTemp As ADODB.Recordset
		Dim vRetorno As String = ""

		' Any failure goes to L_ERRO, which reports it, returns "" and resumes at L_FINAL so the
		' recordset is still closed.
		On Error GoTo L_ERRO

		sSQL = ""
		sSQL = sSQL & " SELECT * FROM MATRICULA_EXTERNA MATRICULA_EXTERNA"
		' Only members with no exit date (dtsaida null) are listed, joined to their role text in
		' SAU_BRGDI_CADAUX and their gender in PESSOA_FISICA, ordered by full name.
		sSQL = sSQL & " INNER JOIN SAU_BRGDI_MEMBRO SAU_BRGDI_MEMBRO ON SAU_BRGDI_MEMBRO.CodPessoa = MATRICULA_EXTERNA.mteCodPessoa"
		sSQL = sSQL & " INNER JOIN SAU_BRGDI_CADAUX SAU_BRGDI_CADAUX ON SAU_BRGDI_CADAUX.CodDesc = SAU_BRGDI_MEMBRO.CodFuncao"
		sSQL = sSQL & " AND SAU_BRGDI_CADAUX.TipoCad = 'Função/Cargo do Brigadista'"
		sSQL = sSQL & " INNER JOIN PESSOA_FISICA PESSOA_FISICA ON PESSOA_FISICA.pfiCodPessoa = MATRICULA_EXTERNA.mteCodPessoa"
		sSQL = sSQL & " WHERE SAU_BRGDI_MEMBRO.codEmpresa = '" & HSIS.CodEmpresa & "'"
		sSQL = sSQL & " AND SAU_BRGDI_MEMBRO.NroFilial = " & iNroFilial
		sSQL = sSQL & " AND SAU_BRGDI_MEMBRO.codBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"
		sSQL = sSQL & " AND SAU_BRGDI_MEMBRO.dtsaida is null "
		sSQL = sSQL & " ORDER BY MATRICULA_EXTERNA.mtenomeextenso ASC"

		rdoTemp = HSIS.BDConexao.Execute(sSQL)
		vRetorno = ""

		' With no rows the return value is never assigned, so the function yields the String
		' default Nothing rather than "".
		If rdoTemp.EOF = False Then
			Do Until rdoTemp.EOF
				' Entries are separated by " - ", so two members give "Sr. Name A, Role A - Sra.
				' Name B, Role B".
				If vRetorno <> "" Then
					vRetorno = vRetorno & " - "
				End If
				' Only a pfiSexo value of "1" gets "Sr. "; any other value, including empty, gets
				' "Sra. ".
				If rdoTemp.Fields("pfiSexo").Value = "1" Then
					vRetorno = vRetorno & "Sr. "
				Else
					vRetorno = vRetorno & "Sra. "
				End If
				' Concatenating with "" first turns a Null field into text instead of failing.
				vRetorno = vRetorno & "" & rdoTemp.Fields("mteNomeExtenso").Value
				vRetorno = vRetorno & ", " & rdoTemp.Fields("DescCadAux").Value

				rdoTemp.MoveNext()
			Loop

			CR_fGetDescMembros = vRetorno
		End If

L_FINAL:
		If Not rdoTemp Is Nothing Then
			rdoTemp.Close()
		End If
		rdoTemp = Nothing
		Exit Function

L_ERRO:
		Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Get Nome de Pessoa")
		CR_fGetDescMembros = ""
		Resume L_FINAL
	End Function
	Private Function CR_fGetDescReuniaoPauta(pNroReuniao As Integer) As String
		'***********************************************************************************************************************
		'* Objetivo: cria uma string concatenada com os assuntos da pauta de uma reunião da Brigada
		'***********************************************************************************************************************


		Dim sSQL As String = ""
		Dim rdoTemp As ADODB.Recordset
		Dim vRetorno As String = ""

		On Error GoTo L_ERRO

		sSQL = ""
		sSQL = sSQL & " SELECT * FROM SAU_BRGDI_CALENDARIO "
		sSQL = sSQL & " WHERE codEmpresa = '" & HSIS.CodEmpresa & "'"
		sSQL = sSQL & " AND NroFilial = " & iNroFilial
		sSQL = sSQL & " AND codBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"
		sSQL = sSQL & " AND NroReuniao = " & pNroReuniao

		rdoTemp = HSIS.BDConexao.Execute(sSQL)
		vRetorno = ""

		' The eight Assunto columns of each row are appended to one accumulated string with no
		' separator of their own; the line-break handling below is what separates the items.
		If rdoTemp.EOF = False Then

			Do Until rdoTemp.EOF

				vRetorno = vRetorno & "" & rdoTemp.Fields("Assunto1").Value
				vRetorno = vRetorno & "" & rdoTemp.Fields("Assunto2").Value
				vRetorno = vRetorno & "" & rdoTemp.Fields("Assunto3").Value
				vRetorno = vRetorno & "" & rdoTemp.Fields("Assunto4").Value
				vRetorno = vRetorno & "" & rdoTemp.Fields("Assunto5").Value
				vRetorno = vRetorno & "" & rdoTemp.Fields("Assunto6").Value
				vRetorno = vRetorno & "" & rdoTemp.Fields("Assunto7").Value
				vRetorno = vRetorno & "" & rdoTemp.Fields("Assunto8").Value

				' Agenda items are divided by CRLF (the last may have none), so line breaks become "; "
				' separators.
				vRetorno = Replace(vRetorno, Chr(13) & Chr(10), "; ")
				' Drops the "; " left by a final line break, if any. Example:
				' "Item A" CRLF "Item B" CRLF becomes "Item A; Item B; ", then "Item A; Item B",
				' and the caller appends ".".
				If Strings.Right(vRetorno, 2) = "; " Then vRetorno = Mid(vRetorno, 1, Len6(vRetorno) - 2)
				rdoTemp.MoveNext()
			Loop

			' The final "." is added only when at least one calendar row exists; otherwise the
			' result is the String default Nothing.
			CR_fGetDescReuniaoPauta = vRetorno & "."
		End If

L_FINAL:
		If Not rdoTemp Is Nothing Then
			rdoTemp.Close()
		End If
		rdoTemp = Nothing
		Exit Function

L_ERRO:
		Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Get Nome de Pessoa")
		CR_fGetDescReuniaoPauta = ""
		Resume L_FINAL
	End Function
	Private Function CR_fGetDescReuniaoAta(pNroReuniao As Integer) As String
		'***********************************************************************************************************************
		'* Objetivo: cria uma string concatenada com o texto da ata de uma reunião da Brigada
		'***********************************************************************************************************************


		Dim sSQL As String = ""
		Dim rdoTemp As ADODB.Recordset
		Dim vRetorno As String = ""

		On Error GoTo L_ERRO

		sSQL = ""
		sSQL = sSQL & " SELECT * FROM SAU_BRGDI_ATA "
		sSQL = sSQL & " WHERE codEmpresa = '" & HSIS.CodEmpresa & "'"
		sSQL = sSQL & " AND NroFilial = " & iNroFilial
		sSQL = sSQL & " AND codBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"
		sSQL = sSQL & " AND NroReuniao = " & pNroReuniao
		' Minutes text is stored across several rows; joining TextoAta in Sequencial order with no
		' separator rebuilds the full text.
		sSQL = sSQL & " ORDER BY Sequencial ASC"

		rdoTemp = HSIS.BDConexao.Execute(sSQL)
		vRetorno = ""

		If rdoTemp.EOF = False Then
			Do Until rdoTemp.EOF
				vRetorno = vRetorno & "" & rdoTemp.Fields("TextoAta").Value
				rdoTemp.MoveNext()
			Loop

			CR_fGetDescReuniaoAta = vRetorno
		End If

L_FINAL:
		If Not rdoTemp Is Nothing Then
			rdoTemp.Close()
		End If
		rdoTemp = Nothing
		Exit Function

L_ERRO:
		Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Get Nome de Pessoa")
		CR_fGetDescReuniaoAta = ""
		Resume L_FINAL
	End Function

	''' <summary>
	''' The meeting-change handlers all share this body: section 5, vMudouReuniao raised and the
	''' toolbar refreshed only outside loading.
	''' </summary>
	Private Sub lblReuExtra_Click()

		vAbaAtiva = 5
		vMudouReuniao = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")


	End Sub

	Private Sub grdSimulado_Click() Handles grdSimulado.Click

		On Error GoTo L_ERRO

		vAbaAtiva = 7

		With grdSimulado
			' Rows above 0 are data rows; the helper marks the clicked row as selected before its
			' contents are read.
			If .Row > 0 Then Call CR_77SelecionaLinhaGrid(grdSimulado, VBLibrary.VB6SpecialMethods.ByVal6(.Row), True)

			If .Row > 0 Then
				' Only rows whose current cell is bold load a drill; any other data row just
				' clears the drill fields.
				If .CellFontBold Then
					If .TextMatrix(.Row, 0) <> "" Then
						oSimulado.CodEmpresa = HSIS.CodEmpresa
						oSimulado.NroFilial = iNroFilial
						oSimulado.CodBrigada = txCodBrigada.Text
						' Column 3 holds the drill sequence used as the key, together with
						' company, branch and brigade, for MontaSet.
						oSimulado.SeqSimulado = Val(.TextMatrix(.Row, 3))
						oSimulado.TotalSet = False
						oSimulado.MontaSet()
						' The screen is cleared after the load but before filling, so stale values
						' from the previous drill never remain.
						Call sLimpaTelaSimulado()
						' Fields, participants and their selection are filled only when Retorno is
						' 0; the attachment list below is reloaded either way.
						If oSimulado.Retorno = 0 Then
							txtNroSimulado.Text = oSimulado.SeqSimulado
							txtDescSimulado.Tag = oSimulado.CodSimulado
							txtDescSimulado.Text = oModObj.CR_fGetNomeGenerica("SAU_BRGDI_CADAUX", "DescCadAux", "CodDesc", oSimulado.CodSimulado, " AND TipoCad = 'Descrição do Simulado'")

							mskDtSimulado.Text = Format6(oSimulado.DataRealiz, "DD/MM/YYYY")
							' The twelve description parts are joined with no separator into
							' P_DescricaoSimulado, which holds the full drill text.
							P_DescricaoSimulado = oSimulado.Descricao1
							P_DescricaoSimulado = P_DescricaoSimulado & oSimulado.Descricao2
							P_DescricaoSimulado = P_DescricaoSimulado & oSimulado.Descricao3
							P_DescricaoSimulado = P_DescricaoSimulado & oSimulado.Descricao4
							P_DescricaoSimulado = P_DescricaoSimulado & oSimulado.Descricao5
							P_DescricaoSimulado = P_DescricaoSimulado & oSimulado.Descricao6
							P_DescricaoSimulado = P_DescricaoSimulado & oSimulado.Descricao7
							P_DescricaoSimulado = P_DescricaoSimulado & oSimulado.Descricao8
							P_DescricaoSimulado = P_DescricaoSimulado & oSimulado.Descricao9
							P_DescricaoSimulado = P_DescricaoSimulado & oSimulado.Descricao10
							P_DescricaoSimulado = P_DescricaoSimulado & oSimulado.Descricao11
							P_DescricaoSimulado = P_DescricaoSimulado & oSimulado.Descricao12
							Call pCarregaLstPartSimulado()
							Call pBuscaParticipanteSimulado()
						End If
						Call pCarregaLstAnexoSimulado()
					Else
						Call sLimpaTelaSimulado()
						Call pCarregaLstPartSimulado()
					End If
				Else
					Call sLimpaTelaSimulado()
				End If
			End If
		End With

		' Reached only on success; an error jumps past it and the handler exits silently.
		Call CRTBAR1.CR_SetBarra("2012202")

L_FINAL:

		Exit Sub

L_ERRO:

		Resume L_FINAL

	End Sub

	Private Sub lblReuOrd_Change() Handles lblReuOrd.Change

		vAbaAtiva = 5
		vMudouReuniao = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")

	End Sub
	Private Sub lstReuAnexos_Click(ByRef Index As Short)
		Dim vSql As String = ""
		Dim rdoAux As ADODB.Recordset
		Dim vAux As Object = Nothing


		On Error GoTo L_ERRO

		' With an empty list there is no selected item to look up, so the handler returns at once.
		If lstReuAnexos(0).ListCount <= 0 Then Exit Sub
		vSql = ""
		vSql = vSql & " SELECT ARQ.arquivo FROM sau_brgdi_anexo ANEXO "
		vSql = vSql & " INNER JOIN SAU_BRGDI_ARQUIVO ARQ ON ARQ.ChavePrincipal = ANEXO.ChavePrincipal"
		' The attachment sequence is read from the first two characters of the selected item, e.g.
		' "05 Planta" gives Val("05") = 5.
		vSql = vSql & " WHERE ANEXO.sequencial = " & Val(Strings.Left(lstReuAnexos(0).Text, 2))
		vSql = vSql & " AND ANEXO.CodEmpresa = '" & HSIS.CodEmpresa & "'"
		vSql = vSql & " AND ANEXO.NroFilial = " & iNroFilial
		vSql = vSql & " AND ANEXO.CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"
		' The date is converted by oLib.CR_fFormatData for the database type in HSIS.BDClasse, and
		' the meeting number is taken from lblReuOrd.Tag.
		vSql = vSql & " AND ANEXO.DataReuniao = " & oLib.CR_fFormatData(mskDtReuOrd.FormattedText, HSIS.BDClasse)
		vSql = vSql & " AND ANEXO.NroReuSimu = " & Val(lblReuOrd.Tag)
		' 'R' limits the match to attachments saved from the meeting screen; the drill handler
		' uses 'S'.
		vSql = vSql & " AND ANEXO.TelaOrigem = 'R'"
		rdoAux = HSIS.BDConexao.Execute(vSql, , ADODB.CommandTypeEnum.adCmdText)
		' If no file matches, the picture box keeps its current image.
		If rdoAux.EOF Then Exit Sub
		vAux = rdoAux.Fields(0).Value
		picBoxReunioes.Image = setaImagePictureBox(vAux)

L_FINAL:
		Exit Sub

L_ERRO:
		Resume L_FINAL
	End Sub
	Private Sub lstSimuladoAnexos_Click(ByRef Index As Short)
		Dim vSql As String = ""
		Dim rdoAux As ADODB.Recordset
		Dim vAux As Object = Nothing


		On Error GoTo L_ERRO

		If lstSimuladoAnexos(0).ListCount <= 0 Then Exit Sub
		vSql = ""
		vSql = vSql & " SELECT ARQ.arquivo FROM sau_brgdi_anexo ANEXO "
		vSql = vSql & " INNER JOIN SAU_BRGDI_ARQUIVO ARQ ON ARQ.ChavePrincipal = ANEXO.ChavePrincipal"
		vSql = vSql & " WHERE ANEXO.sequencial = " & Val(Strings.Left(lstSimuladoAnexos(0).Text, 2))
		vSql = vSql & " AND ANEXO.CodEmpresa = '" & HSIS.CodEmpresa & "'"
		vSql = vSql & " AND ANEXO.NroFilial = " & iNroFilial
		vSql = vSql & " AND ANEXO.CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"
		vSql = vSql & " AND ANEXO.DataReuniao = " & oLib.CR_fFormatData(mskDtSimulado.FormattedText, HSIS.BDClasse)
		' Drill attachments are keyed by the drill date and number shown on screen instead of the
		' meeting fields.
		vSql = vSql & " AND ANEXO.NroReuSimu = " & Val(txtNroSimulado.Text)
		vSql = vSql & " AND ANEXO.TelaOrigem = 'S'"
		rdoAux = HSIS.BDConexao.Execute(vSql, , ADODB.CommandTypeEnum.adCmdText)
		If rdoAux.EOF Then Exit Sub
		vAux = rdoAux.Fields(0).Value
		picBoxSimulado.Image = setaImagePictureBox(vAux)

L_FINAL:
		Exit Sub

L_ERRO:
		Resume L_FINAL
	End Sub
	Private Sub lstSimuladoPart_Click() Handles lstSimuladoPart.Click

		vAbaAtiva = 7
		vMudouSimulado = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")

	End Sub

	Private Sub lstTpCad_Click() Handles lstTpCad.Click

		Dim vTipoCadAux As String = ""

		Dim sSQL As String = ""
		Dim rdoAux As ADODB.Recordset

		On Error GoTo L_ERRO

		vAbaAtiva = 8

		txtDesSumAux.Text = ""
		txtDescAux.Text = ""
		' The auxiliary grid is refreshed and the input fields are cleared before a new code is
		' proposed.
		Call sMostraGridgrdCadAux()

		' The list position picks the code prefix: 0 FCB, 1 MDS, 2 DDA, 3 DDS; with no valid
		' selection the handler leaves before querying.
		If lstTpCad.ListIndex = 0 Then 'trata Funções da Brigada
			vTipoCadAux = "FCB"
		ElseIf lstTpCad.ListIndex = 1 Then
			vTipoCadAux = "MDS"
		ElseIf lstTpCad.ListIndex = 2 Then
			vTipoCadAux = "DDA"
		ElseIf lstTpCad.ListIndex = 3 Then
			vTipoCadAux = "DDS"
		Else
			Exit Sub
		End If

		sSQL = ""
		sSQL = sSQL & "SELECT MAX(Sequencial) +1 as Seq FROM SAU_BRGDI_CADAUX "
		' The selected list text is used as the TipoCad value, with single quotes doubled for the
		' SQL literal.
		sSQL = sSQL & "WHERE TipoCad = '" & Replace(lstTpCad.List(lstTpCad.ListIndex), "'", "''") & "'"

		rdoAux = HSIS.BDConexao.Execute(sSQL)
		If Not rdoAux.EOF Then
			' MAX over no matching rows gives Null, so the first code of a type uses 1; if the
			' current maximum is 4, vSeq becomes 5 and the code is "MDS5".
			vSeq = If(IsDBNull(rdoAux.Fields("Seq").Value), 1, rdoAux.Fields("Seq").Value)
		End If
		txtCodDescAux.Text = ""
		' Trim removes any padding left by converting the number to text, so prefix and number
		' stay adjacent.
		txtCodDescAux.Text = vTipoCadAux & Trim(Str6(vSeq))

		txtDescAux.SetFocus()

		Call CRTBAR1.CR_SetBarra("2022202")

L_FINAL:

		Exit Sub

L_ERRO:

		Resume L_FINAL


	End Sub

	Private Sub MaskEdBox1_Change()
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")
	End Sub

	Private Sub MaskEdBox2_Change()
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")
	End Sub

	Private Sub mskDataRel_Change() Handles mskDataRel.Change
		vAbaAtiva = 1
	End Sub

	Private Sub mskDtPrivFim_Change() Handles mskDtPrivFim.Change

		vAbaAtiva = 3
		vMudouAtividade = True

		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")

	End Sub

	Private Sub mskDtPrivIni_Change() Handles mskDtPrivIni.Change

		vAbaAtiva = 3
		vMudouAtividade = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")

	End Sub

	Private Sub mskDtRegistroAtiv_GotFocus() Handles mskDtRegistroAtiv.GotFocus
		vAbaAtiva = 3
		' Every focus overwrites the field with today's date and marks the activity as changed,
		' even if nothing is typed.
		mskDtRegistroAtiv.Text = Format6(Now, "DD/MM/YYYY")
		vMudouAtividade = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")
	End Sub
	Private Sub mskDtReuExtra_Change()

		vAbaAtiva = 5
		vMudouReuniao = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")

	End Sub
	Private Sub mskDtReuOrd_Change() Handles mskDtReuOrd.Change

		vAbaAtiva = 5
		vMudouReuniao = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")


	End Sub
	Private Sub mskDtReuPresenca_Change() Handles mskDtReuPresenca.Change

		vAbaAtiva = 6
		vMudouPresenca = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")

	End Sub
	Private Sub mskDtSimulado_Change() Handles mskDtSimulado.Change

		vAbaAtiva = 7
		vMudouSimulado = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")


	End Sub

	''' <summary>
	''' Member fields raise vMudouMembro but leave vAbaAtiva unchanged.
	''' </summary>
	Private Sub mskEngaj_Change() Handles mskEngaj.Change

		vMudouMembro = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")


	End Sub

	Private Sub mskHrPrevFim_Change() Handles mskHrPrevFim.Change

		vAbaAtiva = 3
		vMudouAtividade = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")


	End Sub

	Private Sub mskHrPrevIni_Change() Handles mskHrPrevIni.Change

		vAbaAtiva = 3
		vMudouAtividade = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")


	End Sub

	Private Sub mskSaida_Change() Handles mskSaida.Change

		vMudouMembro = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")


	End Sub

	Private Sub optAtivNao_Click(ByRef Index As Short)

		vAbaAtiva = 3
		vMudouAtividade = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")


	End Sub
	Private Sub optAtivSim_Click(ByRef Index As Short)

		vAbaAtiva = 3
		vMudouAtividade = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")


	End Sub
	Private Sub optAtivconcluida_Click(ByRef Index As Short)
		vAbaAtiva = 3
		vMudouAtividade = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")
	End Sub

	Private Sub optPresenteNao_Click() Handles optPresenteNao.Click

		vAbaAtiva = 6
		' Attendance is changed only when a meeting number is filled and the current grid cell is
		' bold.
		If txtNrReuPres.Text <> "" And grdPresencaMembro.CellFontBold Then
			' Column 0 receives the status only for rows with a value in column 1; the changed
			' flag is still raised for a row where column 1 is empty.
			If grdPresencaMembro.TextMatrix(grdPresencaMembro.Row, 1) <> "" Then
				grdPresencaMembro.TextMatrix(grdPresencaMembro.Row, 0) = "Ausente"
			End If
			vMudouPresenca = True
			If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")

		End If
	End Sub
	Private Sub optPresenteSim_Click() Handles optPresenteSim.Click

		vAbaAtiva = 6
		If txtNrReuPres.Text <> "" And grdPresencaMembro.CellFontBold Then
			If grdPresencaMembro.TextMatrix(grdPresencaMembro.Row, 1) <> "" Then
				grdPresencaMembro.TextMatrix(grdPresencaMembro.Row, 0) = "Presente"
			End If
			vMudouPresenca = True
			If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")


		End If
	End Sub

	Private Sub optRealizadaNao_Click() Handles optRealizadaNao.Click

		vAbaAtiva = 4
		vMudouCalendario = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")


	End Sub
	Private Sub optRealizadaSim_Click() Handles optRealizadaSim.Click

		vAbaAtiva = 4
		vMudouCalendario = True
		If Not lfLoading Then Call CRTBAR1.CR_SetBarra("2021102")


	End Sub
	Private Sub optRelatorios_Click(ByRef Index As Short)

		vAbaAtiva = 1
		' Each report option change clears the date and description filters, including the Tag
		' kept with the description.
		mskDataRel.Text = ""
		txtDescRel.Text = ""
		txtDescRel.Tag = ""
		' frm(17) is usable only while the clicked option is selected.
		If optRelatorios(Index).Value Then
			frm(17).Enabled = True
		Else
			frm(17).Enabled = False
		End If

	End Sub
	Private Sub optTpReu_Click(ByRef Index As Short)

		vAbaAtiva = 5
		' Index 1 makes the meeting an extraordinary one with an editable date that starts as
		' today and disables cmdPlst(6).
		If Index = 1 Then 'Reunião Extraordinária
			lblReuOrd.Caption = "Reunião Extraordinária"
			mskDtReuOrd.Text = Format6(Now, "DD/MM/YYYY")
			cmdPlst(6).Enabled = False
			mskDtReuOrd.Enabled = True

		Else
			' Any other index clears and locks the date and moves focus to cmdPlst(6).
			lblReuOrd.Caption = ""
			mskDtReuOrd.Text = ""
			mskDtReuOrd.Enabled = False
			cmdPlst(6).Enabled = True
			cmdPlst(6).SetFocus()
		End If
	End Sub
	Private Sub OptTpReuPresenca_Click(ByRef Index As Short)
		' Only redraws the attendance grid for the chosen meeting type; no changed flag or toolbar
		' update is set here.
		Call sMostraGridgrdReuPresenca()
	End Sub

End Class
