' Handles the lookups and toolbar actions of the form that edits an exam map entry. cmdPLst gives
' PL1 a title, columns, a table and WHERE text, and two ORDER BY variants for lotação, exam, new
' cargo or cargo/GHE. It stores the button index in PL1.Indice and calls Ativa. PL1_Change later
' routes the returned codes by that same index into text boxes, labels and S_sle* variables, and
' for exams loads periodicity data through oExmMedPC or oSauExOcp. Form_Load must run first: it
' gives every data object the connection and database class, and it fills the branch combo that
' cmdPLst reads. When O_SAU.O_Opcoes.TipoGHE is 2, the lotação and cargo scope options are kept in
' step so that both use GHE.
Option Strict Off
Option Explicit On
Imports VBLibrary
Imports CRPLst80
Imports CRToolBar80

Partial Friend Class f76MapaExameEdita
    Inherits VB6Form

#Region "Fields"
	
#End Region
	
#Region "Properties"
	
#End Region

	''' <summary>
	''' Index says which lookup button was pressed: 0 lotação or lotação GHE, 1 exam, 2 new cargo, 3
	''' cargo or cargo GHE. The pointer set to hourglass here is put back only by PL1_Change or
	''' PL1_TrapError.
	''' </summary>
	Private Sub cmdPLst_Click(ByRef Index As Short)
		
		Dim sWhere As String = "" 'Tipo de dados da cláusula Sql da Pick List
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		' Connection and database class are copied on every call, so PL1 always uses the session's
		' current connection.
		PL1.DBClasse = HSIS.BDClasse
		PL1.DBConexao = HSIS.BDConexao
		
		' PL1_Change receives this value back as Indice and uses it to decide which fields the
		' returned codes fill.
		PL1.Indice = Index
		
		Select Case Index
			Case 0 ' Lotação
				
				' Option 0 looks up real lotações; any other option looks up GHE groups for
				' lotação in GSE_LOTACAO.
				If opAbrangLotacao(0).Value Then
					PL1.Tipo = crEnumTipoPickList.crPckPesquisaSimples
					PL1.Titulo = "Lotação"
					
					PL1.Campo1 = "lotCodLotacao"
					PL1.Campo2 = "lotDenominacao"
					
					' With unit registration on, only lotações linked to the chosen branch are
					' offered. A join through SAU_LOTACAO_LOCAL restricts the list to the company
					' and branch.
					If O_Opcoes.CadastroUnidades = 1 Then
						
						sWhere = "SAU_LOTACAO_LOCAL, LOTACAO WHERE " & "sllCodEmpresa='" & HSIS.CodEmpresa & "'"
						
						' "TODAS" has no number, so it maps to sllNroFilial = 0. Any other combo
						' entry is a numeric string; for example "5" becomes sllNroFilial = 5
						' through Val.
						If cbFilial.Text = "TODAS" Then
							sWhere = sWhere & " AND sllNroFilial =0"
						Else 
							sWhere = sWhere & " AND sllNroFilial = " & Val(cbFilial.Text)
						End If
						
						sWhere = sWhere & " AND sllCodLotacao = lotCodLotacao AND lotHabilitado=0"
                        sWhere = sWhere & " AND lotCodEmpresa='" & P_EmpLotac & "'"

						' Sql holds only the FROM/WHERE part. The ordering is kept apart in
						' SqlOrdCod and SqlOrdAlfa so that sorting can be by code or by name.
						PL1.Sql = sWhere
						PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
						PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
					Else
						sWhere = "LOTACAO"

						sWhere = sWhere & " WHERE lotHabilitado=0"
                        sWhere = sWhere & " AND lotCodEmpresa='" & P_EmpLotac & "'"
						
						PL1.Sql = sWhere
						
						PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
						PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
					End If 
				Else
					PL1.Tipo = crEnumTipoPickList.crPckPesquisaSimples
					PL1.Titulo = "Grupos Homogêneos de Exposição - GHE"
					
					PL1.Campo1 = "CodGSE"
					PL1.Campo2 = "Denominacao"
					
					PL1.Sql = "GSE_LOTACAO" & " WHERE CodEmpresa='" & P_EmpLotac & "'"
					
					PL1.SqlOrdCod = "ORDER BY CodGSE ASC"
					PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
				End If 
				
			Case 1 'Exames
				PL1.Tipo = crEnumTipoPickList.crPckPesquisaSimples
				PL1.Titulo = "Exames Médicos"
				
				PL1.Campo1 = "exmCodExameMedico"
				PL1.Campo2 = "exmDenominacao"
				
				' exmTipoExame comes back as Retorno3. PL1_Change uses it to pick the tab and the
				' data object for the exam.
				PL1.Campo3 = "exmTipoExame"
				PL1.TituloCol3 = "Tipo Exame"
				
				' The filter on exmHabilitado is added only when fGetNroPackAtual is 24 or more. A
				' Null exmHabilitado still counts as enabled.
				If (CR77Lib.oModObj.fGetNroPackAtual >= 24) Then
					PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & CR77Lib.P_EmpExMed & "' AND (exmHabilitado = 0 OR exmHabilitado Is Null)"
				Else
					PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & CR77Lib.P_EmpExMed & "'"
				End If
				
				PL1.SqlOrdCod = "ORDER BY exmCodExameMedico ASC"
				PL1.SqlOrdAlfa = "ORDER BY exmDenominacao ASC"
			Case 2 ' Cargo Novo
                PL1.Tipo = crEnumTipoPickList.crPckPesquisaSimples
                PL1.Titulo = "Cargos"

                PL1.Campo1 = "CodCargo"
                PL1.Campo2 = "Denominacao"
                PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & CR77Lib.P_EmpCargo & "' AND Habilitado=0"

                ' When cargo codes are numeric, they must be sorted as numbers. A plain text sort
                ' would put "10" before "2". Each database class gets its own conversion: Val for
                ' Access, Cast for SQL Server 2005/2008/2012, TO_NUMBER for SQL Server 2000 and
                ' all others.
                If CR77Lib.oModObj.CR_f76CodCargoNumerico Then
                    If HSIS.BDClasse = crEnumClasseBanco.crVB6ADO_Access Then
                        PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
                    ElseIf HSIS.BDClasse = crEnumClasseBanco.crVB6ADO_SQLSVR2000 Then
                        PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    ElseIf HSIS.BDClasse = crEnumClasseBanco.crVB6ADO_SQLSVR2005 Or HSIS.BDClasse = crEnumClasseBanco.crVB6ADO_SQLSVR2008 Or HSIS.BDClasse = crEnumClasseBanco.crVB6ADO_SQLSRV2012 ' 10/09/2014 Versão 8.0.5048 CH36108	alterado TO_NUMBER para Cast(CodCargo as int)
                        PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
                    Else
                        PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    End If
                Else
                    PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
                End If
                PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
            Case 3 ' Cargos / GHE
                ' Option 0 offers cargos with the same numeric ordering rules as case 2, so a
                ' change to one block must be copied to the other. Any other option offers cargo
                ' GHE groups from GSE_CARGO.
                If opAbrangCargo(0).Value Then
                    PL1.Tipo = crEnumTipoPickList.crPckPesquisaSimples
                    PL1.Titulo = "Cargos"

                    PL1.Campo1 = "CodCargo"
                    PL1.Campo2 = "Denominacao"

                    PL1.Sql = "CES_CARGO" & " WHERE CodEmpresa='" & CR77Lib.P_EmpCargo & "' AND Habilitado=0"

                    If CR77Lib.oModObj.CR_f76CodCargoNumerico Then
                        If HSIS.BDClasse = crEnumClasseBanco.crVB6ADO_Access Then
                            PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
                        ElseIf HSIS.BDClasse = crEnumClasseBanco.crVB6ADO_SQLSVR2000 Then
                            PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                        ElseIf HSIS.BDClasse = crEnumClasseBanco.crVB6ADO_SQLSVR2005 Or HSIS.BDClasse = crEnumClasseBanco.crVB6ADO_SQLSVR2008 Or HSIS.BDClasse = crEnumClasseBanco.crVB6ADO_SQLSRV2012 ' 10/09/2014 Versão 8.0.5048 CH36108	alterado TO_NUMBER para Cast(CodCargo as int)
                            PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
                        Else
                            PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                        End If
                    Else
                        PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
                    End If
                    PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
                Else
                    PL1.Tipo = crEnumTipoPickList.crPckPesquisaSimples
                    PL1.Titulo = "Grupos Homogêneos de Exposição - GHE"

                    PL1.Campo1 = "CodGSE"
                    PL1.Campo2 = "Denominacao"

                    PL1.Sql = "GSE_CARGO" & " WHERE CodEmpresa='" & CR77Lib.P_EmpCargo & "'"

                    PL1.SqlOrdCod = "ORDER BY CodGSE ASC"
                    PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
                End If

		End Select

        PL1.Ativa()
	End Sub
	
	''' <summary>
	''' Errors in any branch jump to L4, which reports them and resumes at L3 so the pointer returns
	''' to default.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
		
		On Error GoTo L4

        Select Case Button.Key
            Case "SAI"
                ' Exits right after unloading, skipping the pointer reset at L3.
                VB6Methods.Unload6(Me)
                Exit Sub
            ' These keys are accepted but do nothing on this form.
            Case "INCLUI", "EDITA", "EXCLUI"
            Case "SALVA" ' Gravando
                Call sSalva()
            Case "CANCELA"
                ' When lfModoEdicao is 1, Cancel closes the form. In any other mode it re-enables
                ' Save and Cancel, redraws through sMostraTela(0) and clears the mode.
                If lfModoEdicao = 1 Then
                    lfModoEdicao = 0
                    VB6Methods.Unload6(Me)
                    Exit Sub
                Else
                    CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBotaoSalva, crEnumTBBotaoStatus.crTBBotaoHabilita) ' liberado
                    CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBotaoCancela, crEnumTBBotaoStatus.crTBBotaoHabilita) ' liberado
                    Call sMostraTela(0)
                    lfModoEdicao = 0
                End If
            Case Else
        End Select
L3:
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
L4: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		
		Resume L3
	End Sub
	
	''' <summary>
	''' Form_Load cannot close the form itself when there are no branches. It sets bDescarga
	''' instead, and the first activation unloads the form.
	''' </summary>
	Private Sub Form_Activate() Handles Me.Activate
		
		If bDescarga = True Then
			VB6Methods.Unload6(Me)
			Exit Sub
		End If
		
		' Tab 0 is shown unless PL1_Change or Form_Load disabled it for an occupational exam type;
		' in that case tab 1 is shown.
		If SSTab1.TabEnabled(0) = True Then
			SSTab1.Tab = 0
		Else
			SSTab1.Tab = 1
		End If
		
	End Sub
	
	
	Private Sub Form_Load() Handles MyBase.Load
		
        ' These setup calls come before On Error GoTo L1, so their errors are not routed to the L1
        ' handler.
        Call CR_Ajust_Resolucao(Me) 'AJUSTA TELAS PARA A RESOLUÇÃO ATUAL  CH52783  ID 23645 Versão 8.0.6922
		
		Call setaHelpContextID(Me)
		
		Me.Icon = FMDI.Icon
		
		On Error GoTo L1
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		' The toolbar setup string is passed through as is.
		CRTBAR1.CR_SetBarra("0002200")
		
		Call CR_s76CenterForm(Me)
		
		' Every data object gets the session connection and database class here. This must happen
		' before PL1_Change calls MontaSet on oExmMedPC or oSauExOcp.
		oSauMpExm.BD = HSIS.BDConexao
		oSauMpExm.TipoBanco = HSIS.BDClasse
		
		oSauMpExP.BD = HSIS.BDConexao
		oSauMpExP.TipoBanco = HSIS.BDClasse
		
		oSauLtCrg.BD = HSIS.BDConexao
		oSauLtCrg.TipoBanco = HSIS.BDClasse
		
		oExmMedPC.BD = HSIS.BDConexao
		oExmMedPC.TipoBanco = HSIS.BDClasse
		
        oSauExOcp.BD = HSIS.BDConexao
        oSauExOcp.TipoBanco = HSIS.BDClasse

        oGSELotVinc.BDConexao = HSIS.BDConexao
        oGSELotVinc.BDClasse = HSIS.BDClasse

        oGSELot.BDConexao = HSIS.BDConexao
        oGSELot.BDClasse = HSIS.BDClasse

        oGSECrgVinc.BDConexao = HSIS.BDConexao
        oGSECrgVinc.BDClasse = HSIS.BDClasse

        oGSECrg.BDConexao = HSIS.BDConexao
        oGSECrg.BDClasse = HSIS.BDClasse

        oGHELotacaoCargo.BDConexao = HSIS.BDConexao
        oGHELotacaoCargo.BDClasse = HSIS.BDClasse

		lblNomeLotacao.Caption = "" ' Nome da Lotação
		lblNomeCargo.Caption = "" ' Nome do Crago
		lblNomeExame.Caption = "" ' Nome do Exame
		lblNomeCargoNovo.Caption = "" ' Nome do Crago
        lblGSELotacao.Caption = ""  'GHE da Lotação
        lblGSECargo.Caption = "" 'GHE do Cargo
		
		' The branch list comes from oSauLtCrg when unit registration is on, and from
		' CR_sCarregaFiliais otherwise.
		If O_SAU.O_Opcoes.CadastroUnidades = 1 Then
			Call oSauLtCrg.sCarregaFiliais(HSIS.CodEmpresa, cbFilial)
		Else
			' bProcEnc is True only while the branch combo is being filled.
			bProcEnc = True
			' The CST0015 customisation resizes the form, moves cmdIncProx and hides the new-cargo
			' frame.
			If HSIS.CustomID = "CST0015" Then
                Call CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 0)
                Me.Height = 6880
                cmdIncProx.Top = 6100
                frCargoNovo.Visible = False
			Else
                Call CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 1)
			End If
			bProcEnc = False
		End If
		
		' An empty branch list leaves nothing to edit. bDescarga makes Form_Activate unload the
		' form.
		If cbFilial.ListCount = 0 Then
			bDescarga = True
			Exit Sub
		Else
			bDescarga = False
		End If
		
		Call O_SAU.T_sCarregaPeriodicidade(cbPeriodicidade)
		
		' When S_sleModoAbre is 0 the form opens for a new entry. Index 1 is chosen when there are
		' several entries, which skips the first one; for CST0015 the selection is then forced
		' back to index 0.
		If S_sleModoAbre = 0 Then
			If cbFilial.ListCount > 1 Then
				cbFilial.ListIndex = 1
			Else
				cbFilial.ListIndex = 0
			End If
			
			Call sMostraTela(1)
			
			' New entries start on tab 0 with tab 1 disabled until an exam type is picked.
			SSTab1.TabEnabled(0) = True
			SSTab1.TabEnabled(1) = False
			
			'UPGRADE_WARNING: Apontar propriedade 'Enabled' foi atualizada para cmdIncProx.Enabled.
			cmdIncProx.Enabled = True
			
			If HSIS.CustomID = "CST0015" Then
				cbFilial.ListIndex = 0
			End If
		Else
			
			' To open an existing entry, the loop looks for the entry whose number equals
			' S_sleNroFilial. It starts after a leading "TODAS" because CShort cannot convert that
			' text. If nothing matches, the selection is left unchanged.
			If S_sleNroFilial <> 0 Then
				Dim i As Short
				Dim x As Short
				If cbFilial.List(0) = "TODAS" Then
					i = 1
				Else
					i = 0
				End If
				
				For x = i To cbFilial.ListCount - 1
					If CShort(cbFilial.List((x))) = S_sleNroFilial Then
						cbFilial.ListIndex = (x)
						Exit For
					End If
				Next 
			Else
				cbFilial.ListIndex = 0
			End If
			Call sMostraTela(0)
		End If
		
ExitSub: 
		Exit Sub
L1: 
		' After the error is reported, the form is unloaded and control resumes at ExitSub.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura Lin.:" & CStr(Erl))
		VB6Methods.Unload6(Me)
		Resume ExitSub
	End Sub
	
	
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload
		
		' The save prompt appears only while lfModoEdicao is not 0.
		If lfModoEdicao <> 0 Then
			
			If VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
				' Yes clicks Save through the toolbar and sets Cancel to keep the form open. No
				' lets the unload go ahead without saving.
				CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBBotaoSalva)
				Cancel = -1
			End If
		End If
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
		' Errors are ignored so that closing the form cannot fail. The pointer ends at default.
		On Error Resume Next
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
    ''' <summary>
    ''' Index 0 means cargo by code, 1 means no cargo, and 2 means cargo GHE. Each choice clears the
    ''' previous code, name and GHE label so that no stale selection remains.
    ''' </summary>
    Private Sub opAbrangCargo_Click(ByRef Index As Short)
        If Index = 0 Then
            lblCodCargo.Caption = "Cargo"
            lblNomeCargo.Caption = ""
            txCodCargo.Text = ""
            lblGSECargo.Caption = ""
            lblNomeCargo.Visible = True
            lblCodCargo.Visible = True
            txCodCargo.Visible = True
            cmdPLst(3).Visible = True

        ElseIf Index = 1 Then

            lblNomeCargo.Caption = ""
            txCodCargo.Text = ""
            lblGSECargo.Caption = ""
            ' With no cargo chosen, S_sleCodCargo is set to "0" and the input controls are hidden.
            S_sleCodCargo = "0"
            lblNomeCargo.Visible = False
            lblCodCargo.Visible = False
            txCodCargo.Visible = False
            cmdPLst(3).Visible = False

        ElseIf Index = 2 Then

            lblCodCargo.Caption = "GHE - Cargo"
            lblNomeCargo.Caption = ""
            txCodCargo.Text = ""
            lblGSECargo.Caption = ""
            lblNomeCargo.Visible = True
            lblCodCargo.Visible = True
            txCodCargo.Visible = True
            cmdPLst(3).Visible = True

            '-----------------------------------------------------------------------------
            ' 23927   Ao informar lotação, trazer na consulta todos os Cargos/GHEs vinculados a ela
            If O_SAU.O_Opcoes.TipoGHE = 2 And opAbrangLotacao(1).Value = False Then
                ' When TipoGHE is 2, picking cargo GHE forces lotação to GHE as well and locks the
                ' frame. opAbrangLotacao_Click(1) then finds opAbrangCargo(2) already True, so the
                ' two handlers do not call each other again.
                opAbrangLotacao(1).Value = True
                opAbrangLotacao_Click(1)

                'Desabilitar o combo
                frAbrangencia.Enabled = False

            End If
            '-----------------------------------------------------------------------------

        End If
    End Sub


    ''' <summary>
    ''' Index 0 means lotação by code and 1 means lotação GHE. Both clear the previous code, name
    ''' and GHE label.
    ''' </summary>
    Private Sub opAbrangLotacao_Click(ByRef Index As Short)
        If Index = 0 Then
            lblCodLotacao.Caption = "Lotação"
            lblNomeLotacao.Caption = ""
            txCodLotacao.Text = ""
            lblGSELotacao.Caption = ""

            '-----------------------------------------------------------------------------
            ' 23927   Ao informar lotação, trazer na consulta todos os Cargos/GHEs vinculados a ela
            If O_SAU.O_Opcoes.TipoGHE = 2 Then

                'Habilitar o combo
                frAbrangencia.Enabled = True
                ' When TipoGHE is 2, going back to lotação by code unlocks the frame and resets
                ' cargo to "by code". This undoes the GHE link set by the other handler.
                opAbrangCargo(0).Value = True
                opAbrangCargo_Click(0)
            End If

            '-----------------------------------------------------------------------------

        ElseIf Index = 1 Then
            lblCodLotacao.Caption = "GHE - Lotação"
            lblNomeLotacao.Caption = ""
            txCodLotacao.Text = ""
            lblGSELotacao.Caption = ""

            '-----------------------------------------------------------------------------
            ' 23927   Ao informar lotação, trazer na consulta todos os Cargos/GHEs vinculados a ela
            If O_SAU.O_Opcoes.TipoGHE = 2 And opAbrangCargo(2).Value = False Then
                ' The guard on opAbrangCargo(2) stops opAbrangCargo_Click(2) from calling this
                ' handler back without end.
                opAbrangCargo(2).Value = True
                'chamando o click do cargo
                opAbrangCargo_Click(2)

                'Desabilitar o combo
                frAbrangencia.Enabled = False

            End If

        End If
        '''-----------------------------------------------------------------------------
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' A False Status means nothing was returned, so only the pointer is reset and the fields
        ' keep their values.
        If Status = False Then
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice
            Case 0 ' Retorno da Lotacao
                txCodLotacao.Text = PL1.Retorno1
                lblNomeLotacao.Caption = PL1.Retorno2

                S_sleCodLotacao = PL1.Retorno1

                '-----------------------------------------------------------------------------
                ' 23927   Ao informar lotação, trazer na consulta todos os Cargos/GHEs vinculados a ela
                If O_SAU.O_Opcoes.TipoGHE = 2 And opAbrangLotacao(1).Value Then
                    txCodCargo.Text = PL1.Retorno1
                    lblNomeCargo.Caption = PL1.Retorno2

                    S_sleCodCargo = txCodCargo.Text

                    lblGSECargo.Caption = ""
                End If
                '-----------------------------------------------------------------------------

            Case 1
                txCodExame.Text = PL1.Retorno1
                lblNomeExame.Caption = PL1.Retorno2
                S_sleCodExame = txCodExame.Text

                ' Exam type 1 uses tab 1 and the occupational data in oSauExOcp. Any other type
                ' uses tab 0 and the data in oExmMedPC. Only one tab is enabled at a time.
                iTipoExame = PL1.Retorno3
                If iTipoExame <> 1 Then
                    SSTab1.TabEnabled(0) = True
                    SSTab1.TabEnabled(1) = False
                    SSTab1.Tab = 0
                Else
                    SSTab1.TabEnabled(0) = False
                    SSTab1.TabEnabled(1) = True
                    SSTab1.Tab = 1
                End If
                If iTipoExame <> 1 Then
                    With oExmMedPC
                        .CodEmpresa = CR77Lib.P_EmpExMed
                        .CodExameMedico = S_sleCodExame
                        .TotalSet = False
                        .MontaSet
                        ' Fields are filled only when MontaSet reports Retorno 0; otherwise they
                        ' keep their earlier values.
                        If (.Retorno = 0) Then
                            ' The stored periodicity starts at 1 and the combo index starts at 0.
                            ' For example, Periodicidade 3 selects ListIndex 2.
                            cbPeriodicidade.ListIndex = .Periodicidade - 1

                            ' ComplPartExAdm packs two checkboxes into one value: 0 neither, 1
                            ' admission only, 2 post-admission only, 3 both. Any other value
                            ' leaves both boxes as they were.
                            If .ComplPartExAdm = 0 Then
                                chkComplPartExAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                                chkComplPartExPosAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                            ElseIf .ComplPartExAdm = 1 Then
                                chkComplPartExAdm.Value = VBRUN.CheckBoxConstants.vbChecked
                                chkComplPartExPosAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                            ElseIf .ComplPartExAdm = 2 Then
                                chkComplPartExAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                                chkComplPartExPosAdm.Value = VBRUN.CheckBoxConstants.vbChecked
                            ElseIf .ComplPartExAdm = 3 Then
                                chkComplPartExAdm.Value = VBRUN.CheckBoxConstants.vbChecked
                                chkComplPartExPosAdm.Value = VBRUN.CheckBoxConstants.vbChecked
                            End If

                            ' These stored values go straight into checkbox Value, so they are
                            ' expected to be valid checkbox states.
                            chkComplPartExDem.Value = .ComplPartExDem
                            chkComplPartExPer.Value = .ComplPartExPer
                            chkComplPartExRet.Value = .ComplPartExRet
                            chkComplPartExTrc.Value = .ComplPartExTrc

                            txCplMenor18.Text = .ExmMedCplMenor18
                            txCpl18a45.Text = .ExmMedCpl18a45
                            txCplMaior45.Text = .ExmMedCplMaior45

                        End If
                    End With
                End If

                If iTipoExame = 1 Then
                    With oSauExOcp
                        .CodEmpresa = CR77Lib.P_EmpExMed
                        .CodExameMedico = S_sleCodExame
                        .TotalSet = False
                        .MontaSet()
                        If (.Retorno = 0) Then

                            txMenor18.Text = .ExmMedPerMenor18
                            tx18a45.Text = .ExmMedPer18a45
                            txMaior45.Text = .ExmMedPerMaior45

                            txRetorno.Text = .ExmMedRetorno
                            txRsc1e2.Text = .ExmMedDemRsc1e2
                            txRsc3e4.Text = .ExmMedDemRsc3e4

                        End If
                    End With
                End If
                SSTab1.Enabled = True
            Case 2
                ' The new cargo fills only its text box and label; no S_sle variable is updated
                ' here.
                txCodCargoNovo.Text = PL1.Retorno1
                lblNomeCargoNovo.Caption = PL1.Retorno2
            Case 3 'Retorno do PL Cargo/GHE
                txCodCargo.Text = PL1.Retorno1
                lblNomeCargo.Caption = PL1.Retorno2

                S_sleCodCargo = txCodCargo.Text

                lblGSECargo.Caption = ""

                '-----------------------------------------------------------------------------
                ' 23927   Ao informar lotação, trazer na consulta todos os Cargos/GHEs vinculados a ela
                If O_SAU.O_Opcoes.TipoGHE = 2 And opAbrangLotacao(1).Value Then
                    ' This is the mirror of case 0: in linked GHE mode the cargo GHE code also
                    ' becomes the lotação code.
                    txCodLotacao.Text = PL1.Retorno1
                    lblNomeLotacao.Caption = PL1.Retorno2

                    S_sleCodLotacao = PL1.Retorno1
                End If
                '-----------------------------------------------------------------------------

        End Select

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Reports the lookup error and restores the pointer that cmdPLst set, because no Change event
    ''' follows.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub tx18a45_Change() Handles tx18a45.Change
        ' Any edit of this field puts the form into edit mode through sSetEdicao, which the Cancel
        ' and unload prompts depend on.
        Call sSetEdicao()
    End Sub

    Private Sub tx18a45_KeyPress(ByRef KeyAscii As Short) Handles tx18a45.KeyPress
        ' A typed period (ASCII 46) is turned into a comma (ASCII 44), so decimals are entered
        ' with a comma.
        If KeyAscii = 46 Then KeyAscii = 44
    End Sub

    Private Sub txCodCargo_Change() Handles txCodCargo.Change
        ' Clearing the code clears only the shown name.
        If Trim(txCodCargo.Text) = "" Then
            lblNomeCargo.Caption = ""
        End If
    End Sub

    Private Sub txCodCargo_KeyPress(ByRef KeyAscii As Short) Handles txCodCargo.KeyPress
        ' The lookup runs only when Enter (ASCII 13) is pressed.
        If KeyAscii <> 13 Then Exit Sub

        If Trim(txCodCargo.Text) <> "" Then
            ' An empty name from the lookup means the code was not found. Message 45 is shown and
            ' S_sleCodCargo keeps its previous value.
            lblNomeCargo.Caption = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, txCodCargo.Text)

            If lblNomeCargo.Caption = "" Then
                Call CR77Lib.oErr.CR_Msg(45, 16, "Crítica")
            Else
                S_sleCodCargo = txCodCargo.Text
            End If

        End If
    End Sub

    Private Sub txCodExame_Change() Handles txCodExame.Change
        ' Clearing the exam code clears only the shown name; S_sleCodExame and the tabs are left
        ' as they are.
        If Trim(txCodExame.Text) = "" Then
            lblNomeExame.Caption = ""
        End If
    End Sub

End Class
