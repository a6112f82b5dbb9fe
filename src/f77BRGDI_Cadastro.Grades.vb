' Builds the header rows of eight MSFlexGrid controls on this form and handles clicks on six of
' them, loading the clicked record into the edit fields. Every click handler first records a tab
' index in vAbaAtiva and highlights the row through CR_77SelecionaLinhaGrid. Only when the clicked
' cell is bold and the row's key column is filled does it set key fields on a business object,
' call MontaSet and, if Retorno is 0, copy the results to the screen; otherwise it clears that
' screen area. Zero-width columns hold keys the handlers read back, such as a person code, an
' engagement date or a meeting number. Two query functions return a meeting description and a list
' of attendees as text.
Option Strict Off
Option Explicit On

Imports VBLibrary.MSFlexGridLib
Imports ADODB
Partial Friend Class f77BRGDI_Cadastro
	Inherits VBLibrary.VB6Form
	
	
	''' <summary>
	''' Resets grdCadAux to 5 columns and 30 rows and writes the headers in row 0. Columns 3 and 4
	''' have width 0, so they stay hidden; grdCadAux_Click reads column 3 as the sequence number.
	''' Widths are in twips, as MSFlexGrid uses.
	''' </summary>
	Private Sub pMontagrdCadAux()
		
		With grdCadAux
			.Cols = 5
			.Rows = 30
			
			' Each header is written by selecting the cell with Row and Col and then setting Text,
			' so Row must stay 0 for all the assignments below.
			.Row = 0
			.Col = 0
			.ColWidth(0) = 1100
			.FixedAlignment(0) = AlignmentSettings.flexAlignCenterCenter
			.Text = "Cód.Desc."
			
			.Col = 1
			.ColWidth(1) = 3200
			.FixedAlignment(1) = AlignmentSettings.flexAlignCenterCenter
			.Text = "Descrição"
            
            .Col = 2
			.ColWidth(2) = 4710
			.FixedAlignment(2) = AlignmentSettings.flexAlignCenterCenter
			.Text = "Descrição Sumária"
            
            .Col = 3
            .ColWidth(3) = 0
            .FixedAlignment(3) = AlignmentSettings.flexAlignCenterCenter
			.Text = ""
			
			.Col = 4
            .ColWidth(4) = 0
            .FixedAlignment(4) = AlignmentSettings.flexAlignCenterCenter
			.Text = ""
		End With
		
		
	End Sub
	
	''' <summary>
	''' Four visible columns for the meeting calendar; grdCalendario_Click reads column 0 as the key
	''' and column 1 as the date.
	''' </summary>
	Private Sub pMontagrdCalendario()
		
		With grdCalendario
			.Cols = 4
			.Rows = 30
			
			.Row = 0
			.Col = 0
			.ColWidth(0) = 800
			.FixedAlignment(0) = AlignmentSettings.flexAlignCenterBottom
			.Text = "Número"
			
			.Col = 1
			.ColWidth(1) = 1200
			.FixedAlignment(1) = AlignmentSettings.flexAlignCenterBottom
			.Text = "Data"
            
            .Col = 2
			.ColWidth(2) = 2400
			.FixedAlignment(2) = AlignmentSettings.flexAlignLeftBottom
			.Text = "Descrição"
            
            .Col = 3
            .ColWidth(3) = 900
            .FixedAlignment(3) = AlignmentSettings.flexAlignCenterBottom
            .Text = "Realizada"
		End With
		
		
	End Sub
	
	''' <summary>
	''' Column 3 is hidden and holds the meeting number, which grdReunioes_Click reads back with
	''' CShort together with the date in column 1.
	''' </summary>
	Private Sub pMontagrdReuniao()
		
		With grdReunioes
			.Cols = 4
			.Rows = 30
			
			.Row = 0
			.Col = 0
			.ColWidth(0) = 1400
			.FixedAlignment(0) = AlignmentSettings.flexAlignCenterBottom
			.Text = "Tipo de Reunião"
			
			.Col = 1
			.ColWidth(1) = 1200
			.FixedAlignment(1) = AlignmentSettings.flexAlignCenterBottom
            .Text = "Data"
            
            .Col = 2
			.ColWidth(2) = 2850
			.FixedAlignment(2) = AlignmentSettings.flexAlignLeftBottom
            .Text = "Descrição"
            
            .Col = 3
            .ColWidth(3) = 0
            .FixedAlignment(3) = AlignmentSettings.flexAlignRightCenter
            .Text = ""
        End With
		
	End Sub
	
	''' <summary>
	''' Only the first two columns are visible; columns 2 and 3 are zero-width and have no click
	''' handler in this code.
	''' </summary>
	Private Sub pMontagrdSimulado()
		
		With grdSimulado
			.Cols = 4
			.Rows = 30
			
			.Row = 0
			.Col = 0
			.ColWidth(0) = 1300
			.FixedAlignment(0) = AlignmentSettings.flexAlignCenterBottom
            .Text = "Data"
            
            .Col = 1
			.ColWidth(1) = 5040
			.FixedAlignment(1) = AlignmentSettings.flexAlignLeftBottom
            .Text = "Descrição do Simulado"
            
            .Col = 2
            .ColWidth(2) = 0
            .FixedAlignment(2) = AlignmentSettings.flexAlignRightCenter
            .Text = ""
            
            .Col = 3
            .ColWidth(3) = 0
            .FixedAlignment(3) = AlignmentSettings.flexAlignRightCenter
            .Text = ""
        End With
		
	End Sub
	
	''' <summary>
	''' Same layout as grdReunioes, including the hidden meeting number in column 3 that
	''' grdPresencaReu_Click reads.
	''' </summary>
	Private Sub pMontagrdPresencaReu()
		
		With grdPresencaReu
			.Cols = 4
			.Rows = 30
			
			.Row = 0
			.Col = 0
			.ColWidth(0) = 1400
			.FixedAlignment(0) = AlignmentSettings.flexAlignCenterBottom
			.Text = "Tipo de Reunião"
			
			.Col = 1
			.ColWidth(1) = 1200
			.FixedAlignment(1) = AlignmentSettings.flexAlignCenterBottom
            .Text = "Data"
            
            .Col = 2
			.ColWidth(2) = 2850
			.FixedAlignment(2) = AlignmentSettings.flexAlignLeftBottom
            .Text = "Descrição"
            
            .Col = 3
            .ColWidth(3) = 0
            .FixedAlignment(3) = AlignmentSettings.flexAlignRightCenter
            .Text = ""
        End With
		
	End Sub
	
	''' <summary>
	''' Six visible columns for activities. The widths of all six add up to 11065 twips.
	''' </summary>
	Private Sub pMontagrdAtividades()
		
		With grdAtividades
			.Cols = 6
			.Rows = 30
            
            .Row = 0
            .Col = 0
			.ColWidth(0) = 1300
			.FixedAlignment(0) = AlignmentSettings.flexAlignCenterCenter
            .Text = "Cód. Atividade"
            
            .Col = 1
            .ColWidth(1) = 3965
            .FixedAlignment(1) = AlignmentSettings.flexAlignLeftBottom
            .Text = "Atividade"
            
            .Col = 2
            .ColWidth(2) = 1200
            .FixedAlignment(2) = AlignmentSettings.flexAlignCenterBottom
            .Text = "Dt.Registro"
            
            .Col = 3
            .ColWidth(3) = 1850
            .FixedAlignment(3) = AlignmentSettings.flexAlignCenterBottom
            .Text = "Previsão Inicial"
            
            .Col = 4
            .ColWidth(4) = 1850
            .FixedAlignment(4) = AlignmentSettings.flexAlignCenterBottom
            .Text = "Previsão Final"
            
            .Col = 5
            .ColWidth(5) = 900
            .FixedAlignment(5) = AlignmentSettings.flexAlignCenterBottom
            .Text = "Concluído"
        End With
		
		
	End Sub
	
	''' <summary>
	''' Columns 3 to 5 are hidden. grdMembros_Click takes column 4 as the person code and column 5
	''' as the engagement date, not the visible date in column 2.
	''' </summary>
	Private Sub pMontagrdMembro()
		
		With grdMembros
			.Cols = 6
			.Rows = 30
			
			.Row = 0
			.Col = 0
			.ColWidth(0) = 1100
			.FixedAlignment(0) = AlignmentSettings.flexAlignCenterCenter
			.Text = "Matrícula"
			
			.Col = 1
			.ColWidth(1) = 3270
			.FixedAlignment(1) = AlignmentSettings.flexAlignCenterCenter
			.Text = "Nome"
            
            .Col = 2
			.ColWidth(2) = 1350
			.FixedAlignment(2) = AlignmentSettings.flexAlignCenterCenter
			.Text = "Dt.Engajamento"
            
            .Col = 3
            .ColWidth(3) = 0
            .FixedAlignment(3) = AlignmentSettings.flexAlignCenterCenter
            .Text = ""
            
            .Col = 4
            .ColWidth(4) = 0
            .FixedAlignment(4) = AlignmentSettings.flexAlignCenterCenter
            .Text = ""
            
            .Col = 5
            .ColWidth(5) = 0
            .FixedAlignment(5) = AlignmentSettings.flexAlignCenterCenter
            .Text = ""
        End With
		
	End Sub
	
	''' <summary>
	''' Called again from grdPresencaReu_Click on every click, so it must also clear the grid, not
	''' only build the headers.
	''' </summary>
	Private Sub pMontagrdPresencaMembro()
		
		With grdPresencaMembro
			.Cols = 6
			' Shrinking to one row drops every data row of the previous meeting, and growing back
			' to 30 gives empty rows. Without this step, old presence marks would stay visible
			' under the new meeting.
			.Rows = 1
			.Rows = 30
			' Lets pending window messages run so the grid repaints before the headers are written
			' again.
			VBLibrary.VB6Methods.DoEvents6()
			
			.Row = 0
			.Col = 0
			' Column 0 holds the text "Presente" or "Ausente", column 1 is the key checked on
			' click, and hidden column 5 holds the person code.
			.ColWidth(0) = 1000
			.FixedAlignment(0) = AlignmentSettings.flexAlignCenterCenter
			.Text = "Presença"
			
			.Col = 1
			.ColWidth(1) = 1100
			.FixedAlignment(1) = AlignmentSettings.flexAlignCenterCenter
			.Text = "Matrícula"
			
			.Col = 2
			.ColWidth(2) = 3270
			.FixedAlignment(2) = AlignmentSettings.flexAlignLeftBottom
			.Text = "Nome"
            
            .Col = 3
			.ColWidth(3) = 1348
			.FixedAlignment(3) = AlignmentSettings.flexAlignCenterCenter
			.Text = "Dt.Engajamento"
            
            .Col = 4
            .ColWidth(4) = 5350
            .FixedAlignment(4) = AlignmentSettings.flexAlignLeftBottom
            .Text = "Função"
            
            .Col = 5
            .ColWidth(5) = 0
            .FixedAlignment(5) = AlignmentSettings.flexAlignCenterCenter
            .Text = ""
        End With
		
		
	End Sub
	
	''' <summary>
	''' Loads the auxiliary code under the clicked row into the three description boxes and vSeq.
	''' Tab index 8 marks this area as active.
	''' </summary>
	Private Sub grdCadAux_Click() Handles grdCadAux.Click
		
		On Error GoTo ErrorHandler
		vAbaAtiva = 8
		With grdCadAux
			If .Row > 0 Then
				' Highlights the clicked row. The CellFontBold test below depends on the state
				' this call leaves behind.
				CR_77SelecionaLinhaGrid(grdCadAux, VBLibrary.VB6SpecialMethods.ByVal6(.Row), True)
			End If
			If .Row > 0 Then
				If .CellFontBold Then
					' An empty code means the user clicked one of the 30 preset blank rows. The
					' boxes are cleared and the handler exits before the toolbar update.
					If .TextMatrix(.Row, 0) <> "" Then
						txtCodDescAux.Text = .TextMatrix(.Row, 0)
						txtDescAux.Text = .TextMatrix(.Row, 1)
                        txtDesSumAux.Text = .TextMatrix(.Row, 2)
                        ' CInt fails on an empty or non-numeric hidden column 3. The error handler
                        ' then leaves silently, after the text boxes were already filled but
                        ' before vSeq and the toolbar change.
                        vSeq = CInt(.TextMatrix(.Row, 3))
                    Else
						.Col = 0
						txtCodDescAux.Text = ""
						txtDescAux.Text = ""
                        txtDesSumAux.Text = ""
                        Exit Sub
                    End If
				Else
					sLimpaTelaCadAux()
				End If
			End If
		End With

        ' Runs only after a normal click on a header or data row; both early exits and the error
        ' path skip it.
        CRTBAR1.CR_SetBarra("2012202")
theEnd: 
		Exit Sub
' Errors are swallowed without a message; the handler just ends.
ErrorHandler: 
        Resume theEnd
	End Sub
	
	''' <summary>
	''' Loads the calendar entry for the clicked date of the current company, branch and brigade
	''' into the calendar fields.
	''' </summary>
	Private Sub grdCalendario_Click() Handles grdCalendario.Click
		
		On Error GoTo ErrorHandler
		vAbaAtiva = 4
		With grdCalendario
			If .Row > 0 Then
				CR_77SelecionaLinhaGrid(grdCalendario, VBLibrary.VB6SpecialMethods.ByVal6(.Row), True)
			End If
			If .Row > 0 Then
				If .CellFontBold Then
					If .TextMatrix(.Row, 0) <> "" Then
						oCalendario.CodEmpresa = HSIS.CodEmpresa
						oCalendario.NroFilial = iNroFilial
						oCalendario.CodBrigada = txCodBrigada.Text
						
						' Forces the grid date into day/month/year form before it becomes part of
						' the lookup key.
						oCalendario.DataReuniao = VBLibrary.VB6Methods.Format6(.TextMatrix(.Row, 1), "DD/MM/YYYY", 0, 0)
						' TotalSet is cleared before each MontaSet, so each load starts with the
						' same setting no matter what an earlier call left.
						oCalendario.TotalSet = False
						oCalendario.MontaSet()
                        If oCalendario.Retorno = 0 Then

                            txtNro.Text = CStr(oCalendario.NroReuniao)
                            txtDescricao.Text = oCalendario.Descricao
                            txtLocal.Text = oCalendario.lLocal
                            ' The observation box shows the eight subject parts joined with no
                            ' separator between them.
                            txtObserv.Text = oCalendario.Assunto1 & oCalendario.Assunto2 & oCalendario.Assunto3 & oCalendario.Assunto4 & oCalendario.Assunto5 & oCalendario.Assunto6 & oCalendario.Assunto7 & oCalendario.Assunto8

                            txtDtPrevReu.Text = CStr(oCalendario.DataReuniao)
                            txtHrPrevReu.Text = oCalendario.HoraReuniao

                            ' A value of 0 selects "No"; any other value selects "Yes".
                            If oCalendario.ReuniaoRealizada = 0 Then
                                optRealizadaNao.Value = True
                            Else
                                optRealizadaSim.Value = True
                            End If

                            txtDtReuRealizada.Text = CStr(oCalendario.DataReuniaoEfetiva)
                        End If

                    Else
						.Col = 0
						sLimpaTelaCalendario()
						Exit Sub
					End If
				Else
					sLimpaTelaCalendario()
				End If
			End If
		End With

        CRTBAR1.CR_SetBarra("2012202")
theEnd: 
		Exit Sub
ErrorHandler: 
		Resume theEnd
	End Sub
	
	''' <summary>
	''' Loads a brigade member from the hidden person code and engagement date of the row, then
	''' fills the function, exit reason, dates and notes.
	''' </summary>
	Private Sub grdMembros_Click() Handles grdMembros.Click
		
		Dim vbAux As Integer
		
		On Error GoTo ErrorHandler
		vAbaAtiva = 2
		With grdMembros
			If .Row > 0 Then
				CR_77SelecionaLinhaGrid(grdMembros, VBLibrary.VB6SpecialMethods.ByVal6(.Row), True)
			End If
			If .Row > 0 Then
				If .CellFontBold Then
					If .TextMatrix(.Row, 0) <> "" Then
						oMembros.CodEmpresa = HSIS.CodEmpresa
						
						oMembros.NroFilial = iNroFilial
						oMembros.CodBrigada = txCodBrigada.Text
						
						oMembros.CodPessoa = CInt(.TextMatrix(.Row, 4))
						oMembros.dtEngajamento = .TextMatrix(.Row, 5)
						oMembros.TotalSet = False
						oMembros.MontaSet("")
						If oMembros.Retorno = 0 Then
						
							' Points the person picker control at the same person code before the
							' other fields are filled.
							vbAux = CRMATR1.CR_SetPessoa(CInt(.TextMatrix(.Row, 4)))
						
							txtCodFuncao.Text = oMembros.CodFuncao
							' Looks up the description of the function code in SAU_BRGDI_CADAUX,
							' limited to records of the function/role type; the exit-reason lookup
							' below works the same way with its own type.
							lblDescFuncao.Caption = oModObj.CR_fGetNomeGenerica("SAU_BRGDI_CADAUX", "DescCadAux", "CodDesc", txtCodFuncao.Text, " AND TipoCad = 'Função/Cargo do Brigadista'")
							txtCodMotivo.Text = oMembros.CodMotSaida
							lblDescMotivo.Caption = oModObj.CR_fGetNomeGenerica("SAU_BRGDI_CADAUX", "DescCadAux", "CodDesc", txtCodMotivo.Text, " AND TipoCad = 'Motivo da Saída'")
							mskEngaj.Text = CStr(oMembros.dtEngajamento)
							mskSaida.Text = CStr(oMembros.dtsaida)
							txtObsMembro.Text = oMembros.Obs1 & oMembros.Obs2 & oMembros.Obs3 & oMembros.Obs4
						End If

                    Else
                        ' For an empty row the person picker is reset and given focus, so the user
                        ' can start a new member entry.
                        .Col = 0
                        CRMATR1.CR_Reset()
                        sLimpaTelaMembros()
                        CRMATR1.SetFocus()
                        Exit Sub
                    End If
				Else
					sLimpaTelaMembros()
				End If
			End If
		End With

        CRTBAR1.CR_SetBarra("2012202")
theEnd: 
		Exit Sub
ErrorHandler: 
		Resume theEnd
	End Sub
	
	''' <summary>
	''' Shows one member's presence for the meeting chosen in grdPresencaReu and enables the
	''' presence options only while a member is loaded.
	''' </summary>
	Private Sub grdPresencaMembro_Click() Handles grdPresencaMembro.Click
		
		On Error GoTo ErrorHandler
		vAbaAtiva = 6
		
		' txtNrReuPres is filled only by a successful grdPresencaReu_Click, so clicks here do
		' nothing until a meeting is chosen.
		If Trim(txtNrReuPres.Text) = "" Then Exit Sub
		
		'Pressenência de cada membro por reunião
		With grdPresencaMembro
			If .Row > 0 Then
				CR_77SelecionaLinhaGrid(grdPresencaMembro, VBLibrary.VB6SpecialMethods.ByVal6(.Row), True)
			End If
			
			If .Row > 0 Then
				If .CellFontBold Then
					' Column 1 (registration) is the key here because column 0 holds the presence
					' text.
					If .TextMatrix(.Row, 1) <> "" Then
                        frmOptPrese(0).Enabled = True
                        oMembros.CodEmpresa = HSIS.CodEmpresa
						
						oMembros.NroFilial = iNroFilial
                        oMembros.CodBrigada = txCodBrigada.Text
						
						' Uses hidden column 5 as the person code and column 3 as the engagement
						' date; this layout differs from grdMembros.
						oMembros.CodPessoa = CInt(.TextMatrix(.Row, 5))
						oMembros.dtEngajamento = .TextMatrix(.Row, 3)
						oMembros.TotalSet = False
						oMembros.MontaSet("")
                        If oMembros.Retorno = 0 Then

                            txtMembroPresenca.Text = oModObj.CR_fGetNomePessoa(oMembros.CodPessoa)
                            ' The Tag keeps the person code next to the displayed name.
                            txtMembroPresenca.Tag = oMembros.CodPessoa

                            txtFuncPresenca.Text = oModObj.CR_fGetNomeGenerica("SAU_BRGDI_CADAUX", "DescCadAux", "CodDesc", oMembros.CodFuncao, " AND TipoCad = 'Função/Cargo do Brigadista'")
                            ' The text in column 0 picks the option; any other text, such as an
                            ' empty cell, clears both options.
                            If .TextMatrix(.Row, 0) = "Ausente" Then
                                optPresenteNao.Value = True
                            ElseIf .TextMatrix(.Row, 0) = "Presente" Then
                                optPresenteSim.Value = True
                            Else
                                optPresenteSim.Value = False
                                optPresenteNao.Value = False
                            End If
                        End If
                    Else
						.Col = 0
                        CRMATR1.CR_Reset()

                        txtMembroPresenca.Text = ""
                        txtMembroPresenca.Tag = ""
                        txtFuncPresenca.Text = ""
                        optPresenteSim.Value = False
                        optPresenteNao.Value = False
                        frmOptPrese(0).Enabled = False
                        Exit Sub
                    End If
				Else
                    txtMembroPresenca.Text = ""
                    txtMembroPresenca.Tag = ""
                    txtFuncPresenca.Text = ""
                    optPresenteSim.Value = False
                    optPresenteNao.Value = False
                    frmOptPrese(0).Enabled = False
                End If
			End If
		End With

        ' The toolbar code here differs from the "2012202" used by the member, calendar, auxiliary
        ' and meeting handlers.
        CRTBAR1.CR_SetBarra("2022202")
theEnd: 
        Exit Sub
ErrorHandler: 
		Resume theEnd
	End Sub
	
	''' <summary>
	''' Selects a meeting for presence entry and then fills the member grid with its attendance.
	''' </summary>
	Private Sub grdPresencaReu_Click() Handles grdPresencaReu.Click
		
		On Error GoTo ErrorHandler
		vAbaAtiva = 6
		' Clearing and rebuilding the member grid comes first, so any click, even on the header or
		' an empty row, leaves no attendance from the last meeting.
		Call sLimpaTelaPresenca()
		Call pMontagrdPresencaMembro()
		
		With grdPresencaReu
			If .Row > 0 Then
				CR_77SelecionaLinhaGrid(grdPresencaReu, VBLibrary.VB6SpecialMethods.ByVal6(.Row), True)
			End If
			
			If .Row > 0 Then
                If .CellFontBold Then
                    If .TextMatrix(.Row, 0) <> "" Then

                        oReuniao.CodEmpresa = HSIS.CodEmpresa
                        oReuniao.NroFilial = iNroFilial
                        oReuniao.CodBrigada = txCodBrigada.Text

                        ' Meeting number from hidden column 3 and the formatted date together form
                        ' the lookup key.
                        oReuniao.DataReuniao = VBLibrary.VB6Methods.Format6(.TextMatrix(.Row, 1), "DD/MM/YYYY", 0, 0)
                        oReuniao.NroReuniao = CShort(.TextMatrix(.Row, 3))
                        oReuniao.TotalSet = False
                        oReuniao.MontaSet("")
                        If oReuniao.Retorno = 0 Then

                            txtNrReuPres.Text = CStr(oReuniao.NroReuniao)
                            ' The description is taken from the grid cell, not from the loaded
                            ' object.
                            txtDescPresenca.Text = CStr(.TextMatrix(.Row, 2))
                            mskDtReuPresenca.Text = CStr(oReuniao.DataReuniao)


                            ' The "mark all" box is unchecked before the grid is filled.
                            chkMarcaTodos.Value = 0
                            ' Fills grdPresencaMembro for the meeting just loaded into oReuniao
                            ' and txtNrReuPres.
                            sMostraGridgrdPresencaMembro()
                        End If

                    Else
                        .Col = 0
                        sLimpaTelaPresenca()
                        Exit Sub
                    End If
                Else
                    sLimpaTelaPresenca()
                End If
			End If
			
		End With

        CRTBAR1.CR_SetBarra("2022202")
theEnd: 
        Exit Sub
		
ErrorHandler: 
		Resume theEnd
	End Sub
	
	''' <summary>
	''' Loads the clicked meeting into the meeting area, enables frm(14) and lists its attachments.
	''' </summary>
	Private Sub grdReunioes_Click() Handles grdReunioes.Click
		
		On Error GoTo ErrorHandler
		
		vAbaAtiva = 5
		With grdReunioes
			If .Row > 0 Then
				CR_77SelecionaLinhaGrid(grdReunioes, VBLibrary.VB6SpecialMethods.ByVal6(.Row), True)
			End If
			
			If .Row > 0 Then
                If .CellFontBold Then
                    If .TextMatrix(.Row, 0) <> "" Then

                        oReuniao.CodEmpresa = HSIS.CodEmpresa
                        oReuniao.NroFilial = iNroFilial
                        oReuniao.CodBrigada = txCodBrigada.Text

                        oReuniao.DataReuniao = VBLibrary.VB6Methods.Format6(.TextMatrix(.Row, 1), "DD/MM/YYYY", 0, 0)
                        oReuniao.NroReuniao = CShort(.TextMatrix(.Row, 3))
                        oReuniao.TotalSet = False
                        oReuniao.MontaSet("")

                        'Habilitando o modo leitura do formulário.
                        sLimpaTelaReunioes()

                        If oReuniao.Retorno = 0 Then

                            frm(14).Enabled = True

                            ' The Tag keeps the meeting number behind the caption.
                            lblReuOrd.Tag = oReuniao.NroReuniao
                            ' Type 0 is an ordinary meeting, whose caption comes from the calendar
                            ' description; any other type gets the fixed extraordinary caption.
                            If oReuniao.TipoReuniao = 0 Then
                                optTpReu(0).Value = True
                                lblReuOrd.Caption = CR_fGetDescReuniao(oReuniao.NroReuniao)
                                mskDtReuOrd.Text = CStr(oReuniao.DataReuniao)
                            Else
                                optTpReu(1).Value = True
                                mskDtReuOrd.Text = CStr(oReuniao.DataReuniao)
                                lblReuOrd.Caption = "Reunião Extraordinária"
                            End If

                            ' Attachments load only after a successful MontaSet.
                            Call pCarregaLstAnexoReu()
                        End If

                    Else
                        .Col = 0
                        'Desabilitando o modo leitura do formulário.
                        frm(14).Enabled = False
                        sLimpaTelaReunioes()
                        Exit Sub
                    End If
                Else
                    frm(14).Enabled = False
                    sLimpaTelaReunioes()
                End If
            End If
        End With

        CRTBAR1.CR_SetBarra("2012202")
theEnd:
        Exit Sub

ErrorHandler:
        Resume theEnd
    End Sub
    ''' <summary>
    ''' Returns the calendar description of a meeting number for the current company, branch and
    ''' brigade. Text values have quotes doubled before they go into the SQL; the numbers are added
    ''' as they are. Only the first row is read. With no row the result stays the String default,
    ''' Nothing, and on error it is "".
    ''' </summary>
    Private Function CR_fGetDescReuniao(ByVal pNroReuniao As Integer) As String

        Dim sSQL As String = ""
        Dim rsAux As Recordset

        On Error GoTo ErrorHandler

        sSQL = "SELECT Descricao FROM SAU_BRGDI_CALENDARIO "
        sSQL = sSQL & " WHERE codEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND NroFilial = " & iNroFilial
        sSQL = sSQL & " AND codBrigada = '" & Replace(Me.txCodBrigada.Text, "'", "''") & "'"
        sSQL = sSQL & " AND NroReuniao = " & pNroReuniao

        rsAux = HSIS.BDConexao.Execute(sSQL, , 0)

        If Not rsAux.EOF Then
            CR_fGetDescReuniao = CStr(rsAux.Fields("Descricao").Value)
        End If

theEnd:
        ' Runs on both paths. The Nothing check covers an Execute that failed before any recordset
        ' was assigned.
        If Not rsAux Is Nothing Then rsAux.Close()
        rsAux = Nothing
        Exit Function

ErrorHandler:
        ' Reports the error through oErr before returning an empty string.
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Get Nome de Pessoa")
        CR_fGetDescReuniao = ""
        Resume theEnd
    End Function
    ''' <summary>
    ''' Builds a text list of the members marked present (presenca = 1) at a meeting, sorted by full
    ''' name. Each entry is a title, the name, a comma and the function description, and entries are
    ''' joined with " - ". Example: two rows, Ana (pfiSexo "2", Líder) then Bruno ("1", Membro),
    ''' give "Sra. Ana, Líder - Sr. Bruno, Membro".
    ''' </summary>
    Private Function CR_fGetDescReuniaoPresentes(ByVal pNroReuniao As Integer) As String

        Dim sSQL As String = ""
        Dim rsAux As Recordset
        Dim sDescPres As String = ""

        On Error GoTo ErrorHandler
        sSQL = ""
        sSQL = sSQL & " SELECT * FROM MATRICULA_EXTERNA MATRICULA_EXTERNA"
        ' Joins member, function description, presence and person records on the person code.
        ' Presence is matched to the member on company, branch and brigade; the WHERE clause
        ' limits the rows to the current brigade and meeting number.
        sSQL = sSQL & " INNER JOIN SAU_BRGDI_MEMBRO SAU_BRGDI_MEMBRO ON SAU_BRGDI_MEMBRO.CodPessoa = MATRICULA_EXTERNA.mteCodPessoa"
        sSQL = sSQL & " INNER JOIN SAU_BRGDI_CADAUX SAU_BRGDI_CADAUX ON SAU_BRGDI_CADAUX.CodDesc = SAU_BRGDI_MEMBRO.CodFuncao"
        sSQL = sSQL & " AND SAU_BRGDI_CADAUX.TipoCad = 'Função/Cargo do Brigadista'"
        sSQL = sSQL & " INNER JOIN SAU_BRGDI_PRESENCA SAU_BRGDI_PRESENCA ON SAU_BRGDI_PRESENCA.CodPessoa = MATRICULA_EXTERNA.mteCodPessoa"
        sSQL = sSQL & " AND SAU_BRGDI_PRESENCA.codEmpresa = SAU_BRGDI_MEMBRO.codEmpresa"
        sSQL = sSQL & " AND SAU_BRGDI_PRESENCA.NroFilial = SAU_BRGDI_MEMBRO.NroFilial"
        sSQL = sSQL & " AND SAU_BRGDI_PRESENCA.codBrigada = SAU_BRGDI_MEMBRO.codBrigada"
        sSQL = sSQL & " INNER JOIN PESSOA_FISICA PESSOA_FISICA ON PESSOA_FISICA.pfiCodPessoa = MATRICULA_EXTERNA.mteCodPessoa"
        sSQL = sSQL & " WHERE SAU_BRGDI_MEMBRO.codEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND SAU_BRGDI_MEMBRO.NroFilial = " & iNroFilial
        sSQL = sSQL & " AND SAU_BRGDI_MEMBRO.codBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"
        sSQL = sSQL & " AND SAU_BRGDI_PRESENCA.NroReuniao = " & pNroReuniao
        sSQL = sSQL & " AND SAU_BRGDI_PRESENCA.presenca = 1"
        sSQL = sSQL & " ORDER BY MATRICULA_EXTERNA.mtenomeextenso ASC"

        rsAux = HSIS.BDConexao.Execute(sSQL, , 0)
        sDescPres = ""
        ' With no matching rows the function keeps the String default, Nothing, not "".
        If Not rsAux.EOF Then

            Do While Not rsAux.EOF

                ' The separator is added before every entry except the first.
                If sDescPres <> "" Then sDescPres = sDescPres & " - "

                ' Only the value "1" gives "Sr."; any other value, including empty, gives "Sra.".
                If rsAux.Fields("pfiSexo").Value = "1" Then
                    sDescPres = sDescPres & "Sr. "
                Else
                    sDescPres = sDescPres & "Sra. "
                End If

                sDescPres = sDescPres & "" & rsAux.Fields("mteNomeExtenso").Value
                sDescPres = sDescPres & ", " & rsAux.Fields("DescCadAux").Value

                rsAux.MoveNext()

            Loop

            CR_fGetDescReuniaoPresentes = sDescPres

        End If

theEnd:
        If Not rsAux Is Nothing Then rsAux.Close()
        rsAux = Nothing
        Exit Function

ErrorHandler:
        ' Errors are reported and the function returns an empty string.
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Get Nome de Pessoa")
        CR_fGetDescReuniaoPresentes = ""
        Resume theEnd
    End Function

End Class
