' Maintains function records for the current company, each keyed by branch (filial), lotação and
' cargo, and shows them in a tree. sCarregaFuncoes walks the full result set of oSauLtCrg and
' builds the tree. A click on a cargo node is parsed back into iNroFilial, sCodLotacao and
' sCodCargo, and sMostraTela then reloads that one record into the fields. The same three fields,
' also set by the pick lists, the branch combo and the cargo box, form the key that the toolbar's
' save and delete use. lfModoEdicao tracks view (0), insert (1) and edit (2), and lfLoading keeps
' code-driven field changes from switching the form into edit mode.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class f76FuncoesCadastro
	Inherits VBLibrary.VB6Form
	
	' Objeto de acesso a dados
	' FMT-107.01.01.01-00014
	Dim oSauLtCrg As New o76SauLotacCargo
	''' <summary>
	''' True while code is filling or clearing fields; the Change handlers test it so that filling
	''' does not count as a user edit, and sCarregaFuncoes tests it to skip SetFocus during
	''' Form_Load.
	''' </summary>
	Dim lfLoading As Boolean
	''' <summary>
	''' 0 = viewing or nothing selected, 1 = inserting a new record, 2 = editing a loaded one; the
	''' value is handed to Salva and picks the audit text.
	''' </summary>
	Dim lfModoEdicao As Short
	Dim sCodCargo As String = ""
	Dim sCodLotacao As String = ""
	''' <summary>
	''' Branch of the current record; 0 stands for the "TODAS" combo entry and the company-wide
	''' branch.
	''' </summary>
	Dim iNroFilial As Short
	
	Private Sub sCarregaFuncoes()
		
		' FMT-107.02.01.01-00020
		
		Dim oCurNode As VBLibrary.VB6Node
		' This local shadows the form-level iNroFilial, so walking the tree leaves the selected
		' record's branch untouched.
		Dim iNroFilial As Short
		Dim sChave As String = ""
		Dim sLotacAnt As String = ""
		Dim sCodL As String = ""
		Dim sCodC As String = ""
		
		On Error GoTo TrataErro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		With TWFuncao
			.Nodes.Clear()
			.Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
			.Indentation = 2
			.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
			.ImageList = MDISaude.ImageList1
			oCurNode = .Nodes.Add(Nothing, 2, "Root", "Cadastro de Funções", 0, 0)
			oCurNode.Image = 14
			oCurNode.Expanded = True
		End With
		
		With oSauLtCrg
			' Atribui a chave primária (estrangeira)
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.TotalSet = True
			.MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpCargo)
			
			' Set to a value unlikely to be a branch, so that the first row differs from it and
			' opens the first branch node.
			iNroFilial = 10000
			sLotacAnt = ""
			
			' Percorre os registros retornados
			Do While .Retorno = 0
				
				' Filial
				If .NroFilial <> iNroFilial Then
					If .NroFilial = 0 Then
						' Branch 0 rows appear under a company-wide label instead of a branch
						' name.
						oCurNode = TWFuncao.Nodes.Add("Root", 4, "F" & CStr(.NroFilial), "Empresa  (Geral)", 0, 0)
					Else
						oCurNode = TWFuncao.Nodes.Add("Root", 4, "F" & CStr(.NroFilial), CStr(.NroFilial) & " - " & CR77Lib.oModObj.CR_fGetNomeFilial(.NroFilial), 0, 0)
					End If
					oCurNode.Tag = "F" & CStr(.NroFilial)
					oCurNode.Image = 17
					oCurNode.Expanded = True
					iNroFilial = .NroFilial
					' A new branch also gets its first lotação node here, and sLotacAnt is
					' updated, so that the lotação check below does not add the same node again.
					sCodL = "F" & CStr(.NroFilial)
					sChave = sCodL & "L" & .CodLotacao
					oCurNode = TWFuncao.Nodes.Add(sCodL, 4, sChave, .CodLotacao & " - " & Trim(.LDenominacao), 0, 0)
					oCurNode.Tag = "@" & .CodLotacao & "#" & CStr(.NroFilial)
					oCurNode.Image = 7
					oCurNode.Expanded = True
					sLotacAnt = .CodLotacao
				End If
				
				' Only a change from the previous row adds a node, so MontaSet must return each
				' branch's lotações in contiguous runs; a lotação seen again later in the same
				' branch would reuse an existing node key.
				If .CodLotacao <> sLotacAnt Then
					sCodL = "F" & CStr(.NroFilial)
					sChave = sCodL & "L" & .CodLotacao
					oCurNode = TWFuncao.Nodes.Add(sCodL, 4, sChave, .CodLotacao & " - " & Trim(.LDenominacao), 0, 0)
					oCurNode.Tag = "@" & .CodLotacao & "#" & CStr(.NroFilial)
					oCurNode.Image = 7
					oCurNode.Expanded = True
					sLotacAnt = .CodLotacao
				End If
				
				' Cargo
				If .CodCargo <> "0" Then
					sCodC = sCodL & "L" & .CodLotacao
					sChave = sCodC & "C" & .CodCargo
					oCurNode = TWFuncao.Nodes.Add(sCodC, 4, sChave, .CodCargo & " - " & .CDenominacao & "  (Função:" & CStr(.CodFuncao) & ")", 0, 0)
					' Example: cargo "12", lotação "003", branch 5 gives the tag "C12@003#5",
					' which TWFuncao_NodeClick splits back apart.
					oCurNode.Tag = "C" & .CodCargo & "@" & .CodLotacao & "#" & CStr(.NroFilial)
					oCurNode.Image = 8
					oCurNode.Expanded = True
				End If
				
				' Obtém as informações da Lotação
				.LeProximo()
				
			Loop 
			
		End With
		
		' TREEVIEW
		If TWFuncao.Nodes.Count > 1 Then
			' Nodes(2) is the first node added after Root, which is the first branch.
			TWFuncao.SelectedItem = TWFuncao.Nodes(2)
		End If
		
		If Not lfLoading Then
			TWFuncao.SetFocus()
		End If
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
TrataErro: 
		' A result of 5 resumes at the statement after the failing one; any other result ends the
		' routine once the cursor is restored.
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
			Case 5
				Resume Next
		End Select
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	''' <summary>
	''' The branch is taken from the leading number of the combo text, with "TODAS" mapped to 0. The
	''' lotação is cleared because the lotação pick list is filtered by branch.
	''' </summary>
	Private Sub cbFilial_Click() Handles cbFilial.Click
		If cbFilial.Text = "TODAS" Then
			iNroFilial = 0
		Else
			iNroFilial = Val(cbFilial.Text)
		End If
		txCodLotacao.Text = ""
		lblNomeLotacao.Caption = ""
	End Sub
	
	''' <summary>
	''' True enables Save and Cancel and disables Include, for editing; False does the reverse.
	''' </summary>
	Private Sub sSetBotoesEdit(ByVal pModo As Boolean)
		If pModo Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbSalvar, CRToolBar80.crEnumTBBotaoStatus.crtbHabilitado)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbCancelar, CRToolBar80.crEnumTBBotaoStatus.crtbHabilitado)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbIncluir, CRToolBar80.crEnumTBBotaoStatus.crtbDesabilitado)
		Else
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbSalvar, CRToolBar80.crEnumTBBotaoStatus.crtbDesabilitado)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbCancelar, CRToolBar80.crEnumTBBotaoStatus.crtbDesabilitado)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbIncluir, CRToolBar80.crEnumTBBotaoStatus.crtbHabilitado)
		End If
	End Sub
	
	Private Sub sLimpaTela()
		' lfLoading is raised so that clearing the text boxes does not fire edit mode through
		' their Change handlers. The key fields sCodCargo, sCodLotacao and iNroFilial are not
		' reset here.
		lfLoading = True
		txCodLotacao.Text = ""
		lblNomeLotacao.Caption = ""
		txCodCargo.Text = ""
		lblNomeCargo.Caption = ""
		txCodFuncao.Text = ""
		txDenominacao.Text = ""
		txDescrAtiv.Text = ""
		txObserv.Text = ""
		frFuncao.Enabled = False
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbExcluir, CRToolBar80.crEnumTBBotaoStatus.crtbDesabilitado)
		lfLoading = False
	End Sub
	
	''' <summary>
	''' Index 0 opens the lotação list and 3 the cargo list; the chosen row comes back through
	''' PL1_Change with the same index.
	''' </summary>
	Private Sub cmdPLst_Click(ByRef Index As Short)
		Dim sSQL As String = ""
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
		PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
		PL1.Indice = Index
		
		' Lotação
		Select Case Index
			Case 0
				PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickCodigo
				PL1.Titulo = "Lotação"
				PL1.Campo1 = "lotCodLotacao"
				PL1.Campo2 = "lotDenominacao"
				
				' With CadastroUnidades = 1, lotações are limited to the chosen branch through
				' SAU_LOTACAO_LOCAL ("TODAS" means branch 0). PL1.Sql holds only the table list
				' and WHERE clause, and the ordering is supplied separately.
				If O_SAU.O_Opcoes.CadastroUnidades = 1 Then
					sSQL = "SAU_LOTACAO_LOCAL, LOTACAO WHERE sllCodEmpresa='" & CR77LibLogin.HSIS.CodEmpresa & "'"
					If cbFilial.Text = "TODAS" Then
						sSQL = sSQL & " AND sllNroFilial =0"
					Else
						sSQL = sSQL & " AND sllNroFilial = " & Val(cbFilial.Text)
					End If
					sSQL = sSQL & " AND sllCodLotacao = lotCodLotacao AND lotHabilitado=0"
					sSQL = sSQL & " AND lotCodEmpresa='" & CR77Lib.P_EmpLotac & "'"
				Else
					sSQL = "LOTACAO"
					sSQL = sSQL & " WHERE lotHabilitado=0"
					sSQL = sSQL & " AND lotCodEmpresa='" & CR77Lib.P_EmpLotac & "'"
				End If
				
				PL1.Sql = sSQL
				PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
				PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
				
			Case 3
				
				PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickCodigo
				PL1.Titulo = "Cargos"
				PL1.Campo1 = "CodCargo"
				PL1.Campo2 = "Denominacao"
				
				PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & CR77Lib.P_EmpCargo & "' AND Habilitado=0"
				
				' Numeric cargo codes are ordered by value, with cast syntax chosen by database
				' class; as text, "10" would sort before "9".
				If CR77Lib.oModObj.CR_f76CodCargoNumerico() = True Then
					If CR77LibLogin.HSIS.BDClasse = 0 Then
						' Access
						PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
					ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then 
						' Informix
						PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
					ElseIf CR77LibLogin.HSIS.BDClasse = 2 Or CR77LibLogin.HSIS.BDClasse = 3 Or CR77LibLogin.HSIS.BDClasse = 4 Then 
						' SQLServer, Oracle, PostgreSQL
						PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
					Else
						' CASO HAJA ALGUM BANCO NOVO
						PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
					End If
				Else
					PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
				End If
				
				PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
				
		End Select
		
		PL1.Ativa()
	End Sub
	
	''' <summary>
	''' Replaces the activity description with the cargo's stored description for sCodCargo; outside
	''' loading this fires txDescrAtiv_Change and so enters edit mode.
	''' </summary>
	Private Sub Command1_Click() Handles Command1.Click
		Dim sDescricao As String = ""
		
		' Procura a descrição do cargo
		CR77Lib.oModObj.CR_fGetDescrCargo(CR77Lib.P_EmpCargo, sCodCargo, 1, sDescricao)
		txDescrAtiv.Text = sDescricao
		
	End Sub
	
	''' <summary>
	''' Dispatches on the toolbar button key. Any runtime error goes to TrataErro, which reports it
	''' and resumes at Saida to restore the cursor.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		' FMT-107.01.01.03-00011
		
		Dim iPrivilegio As Short
		
		On Error GoTo TrataErro
		
		Select Case Button.Key
			Case "SAI"
				
				' SAI
				VBLibrary.VB6Methods.Unload6(Me)
				
			Case "INCLUI"
				
				If CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadFuncao, CRSegMgr80.crEnumPrivilegios.crPrvInclusao, 0) = False Then Exit Sub
				
				frFuncao.Enabled = True
				cbFilial.Enabled = True
				txCodCargo.Text = ""
				lblNomeCargo.Caption = ""
				
				' Próxima Função
				With oSauLtCrg
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					' Suggests the next function code; the user may still overwrite it, and SALVA
					' checks it for duplicates.
					txCodFuncao.Text = CStr(.ProximoRegistro)
				End With
				
				txDenominacao.Text = ""
				txDescrAtiv.Text = ""
				txObserv.Text = ""
				cmdPLst(0).Enabled = True
				cmdPLst(3).Enabled = True
				txCodFuncao.Enabled = True
				txCodCargo.Enabled = True
				cbFilial.SetFocus()
				lfModoEdicao = 1
				sSetBotoesEdit(True)
				
			Case "SALVA"
				
				' Both new and edited records are checked against the inclusion privilege.
				If CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadFuncao, CRSegMgr80.crEnumPrivilegios.crPrvInclusao, 0) = False Then Exit Sub
				
				' Crítica de campos obrigatórios
				If lfModoEdicao = 1 Then
					
					' Crítica do campo Lotação
					If Trim(txCodLotacao.Text) = "" Then
						' The key fields are validated only when inserting, because sMostraTela
						' locks them for records that already exist.
						CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
						cmdPLst(0).SetFocus()
						Exit Sub
					End If
					
					' Crítica do campo Cargo
					If Trim(txCodCargo.Text) = "" Then
						CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
						cmdPLst(3).SetFocus()
						Exit Sub
					End If
					
					' An empty name means the typed cargo code does not exist.
					lblNomeCargo.Caption = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, txCodCargo.Text)
					If lblNomeCargo.Caption = "" Then
						CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
						cmdPLst(3).SetFocus()
						Exit Sub
					End If
					
					' Taking the code from the text box lets a cargo typed without pressing Enter
					' still become the key.
					sCodCargo = txCodCargo.Text
					
					' Crítica do campo Função
					If Trim(txCodFuncao.Text) = "" Then
						CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
						txCodFuncao.SetFocus()
						Exit Sub
					End If
					
					' Crítica do campo Função
					If Val(Trim(txCodFuncao.Text)) < 1 Or Val(Trim(txCodFuncao.Text)) > 32700 Then
						VBLibrary.VB6Methods.MsgBox6("O código da função deve estar situado entre 1 e 32700!", MsgBoxStyle.Information, "Crítica")
						txCodFuncao.SetFocus()
						Exit Sub
					End If
					
				End If
				
				' Crítica do campo: DENOMINACAO
				If Trim(txDenominacao.Text) = "" Then
					CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					txDenominacao.SetFocus()
					Exit Sub
				End If
				
				' Somente realiza se estiver incluindo
				If lfModoEdicao = 1 Then
					' Checa Chave primária
					With oSauLtCrg
						.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
						.CodFuncao = CShort(txCodFuncao.Text)
						' Only inserts check for an existing function code; an edit saves under
						' the code already loaded.
						If .BuscaChaveFuncao = True Then
							CR77Lib.oErr.CR_Msg(15, 64, "Crítica")
							txCodFuncao.SetFocus()
							Exit Sub
						End If
					End With
				End If
				
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
				' Salva registro
				With oSauLtCrg
					
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.NroFilial = iNroFilial
					.CodLotacao = sCodLotacao
					.CodCargo = sCodCargo
					.CodFuncao = CShort(txCodFuncao.Text)
					.DenominacaoFuncao = txDenominacao.Text
					.Observacao = txObserv.Text
					' The description is stored in four columns: characters 1–250, 251–500,
					' 501–750 and the rest. For example, 600 characters split into 250, 250, 100
					' and "". sMostraTela joins them back together.
					.DescricaoAtividade = VB.Left(txDescrAtiv.Text, 250)
					.DescricaoAtividade1 = VB.Mid(txDescrAtiv.Text, 251, 250)
					.DescricaoAtividade2 = VB.Mid(txDescrAtiv.Text, 501, 250)
					.DescricaoAtividade3 = VB.Mid(txDescrAtiv.Text, 751)
					
					.BuscaChave()
					.Salva(lfModoEdicao)
					
					' A Retorno above 2 is shown as a message code. A Retorno of 0 reloads the
					' tree and the record and leaves edit mode. A Retorno of 1 or 2 shows nothing
					' and keeps the mode, although the buttons are still reset below.
					If .Retorno > 2 Then
						CR77Lib.oErr.CR_Msg(.Retorno, 16, "Inclusão")
					Else
						If .Retorno = 0 Then
							' Registra no log
							CR77Lib.oAudit.CR_Registra("Cadastro de Funções/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Cargo:" & sCodCargo)
							sCarregaFuncoes()
							sMostraTela()
							lfModoEdicao = 0
						End If
					End If
					
				End With
				
				sSetBotoesEdit(False)
				
			Case "EXCLUI"
				
				If CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadFuncao, CRSegMgr80.crEnumPrivilegios.crPrvRemocao, 0) = False Then Exit Sub
				
				' Delete is disabled during the confirmation and re-enabled only if the user
				' declines; after a successful delete, sLimpaTela keeps it disabled.
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbExcluir, CRToolBar80.crEnumTBBotaoStatus.crtbDesabilitado)
				
				' Confirma?
				If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then
					CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbExcluir, CRToolBar80.crEnumTBBotaoStatus.crtbHabilitado)
					Exit Sub
				End If
				
				' Exclui Lotação/Cargo
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				With oSauLtCrg
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.NroFilial = iNroFilial
					.CodLotacao = sCodLotacao
					.CodCargo = sCodCargo
					.CodFuncao = CShort(txCodFuncao.Text)
					.Exclui()
					If .Retorno = 0 Then
						' Registra no log
						CR77Lib.oAudit.CR_Registra("Cadastro de Funções/Exclui/Cargo:" & sCodCargo)
						sCarregaFuncoes()
						sLimpaTela()
					End If
				End With
				
			' An edit is undone by reloading the stored record, while an insert has nothing stored
			' and is simply cleared.
			Case "CANCELA"
				
				If lfModoEdicao <> 1 Then
					sMostraTela()
				Else
					sLimpaTela()
				End If
				
				sSetBotoesEdit(False)
				lfModoEdicao = 0
				
			Case "IMPRIME"
				
				If CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadFuncao, CRSegMgr80.crEnumPrivilegios.crPrvExecutar, 0) = False Then Exit Sub
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				f76FuncoesImprime.Show(0, Nothing)
				
				VBLibrary.VB6Methods.DoEvents6()
				Me.Refresh()
				
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
				
		End Select
		
Saida:
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
TrataErro: 
		' The error is reported, and Resume Saida restores the cursor before leaving.
		iPrivilegio = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Saida
		
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		CR77Lib.setaHelpContextID(Me)
		Me.Icon = CR77LibView.FMDI.Icon
		Me.Top = 45
		Me.Left = 45
		
		' CRTBAR
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("1222201")
		
		' Objeto de acesso a dados
		' FMT-107.01.01.01-00014
		
		' ATENÇÃO
		With oSauLtCrg
			' The connection and database class must be set before sCarregaFiliais or
			' sCarregaFuncoes query through this object.
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With
		
		' Ao início
		lblNomeLotacao.Caption = ""
		lblNomeCargo.Caption = ""
		
		' Inicia
		lfLoading = True
		
		' SAU ou Once
		lfModoEdicao = 0
		 
		' Preenche o COMBOBOX de FILIAIS
		If O_SAU.O_Opcoes.CadastroUnidades = 1 Then
			' MEDICO
			oSauLtCrg.sCarregaFiliais(CR77LibLogin.HSIS.CodEmpresa, cbFilial)
		Else
			' ONCE
			CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 1)
		End If
		
		' Carrega a Arvore de Funções
		If cbFilial.ListCount = 0 Then
			' NÃO EXISTE LOTACAO OU NÃO TEM CARGO COM FUNCAO ASSOCIADA
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbSalvar, CRToolBar80.crEnumTBBotaoStatus.crtbDesabilitado)
			' With no branches listed there is nothing to show or attach to, so every editing
			' button and the tree are disabled.
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbCancelar, CRToolBar80.crEnumTBBotaoStatus.crtbDesabilitado)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbIncluir, CRToolBar80.crEnumTBBotaoStatus.crtbDesabilitado)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbExcluir, CRToolBar80.crEnumTBBotaoStatus.crtbDesabilitado)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbImprimir, CRToolBar80.crEnumTBBotaoStatus.crtbDesabilitado)
			TWFuncao.Enabled = False
		Else
			' OK
			sCarregaFuncoes()
		End If
		
		' Cleared only after the combo and tree are filled, so SetFocus stays skipped during load.
		lfLoading = False
		
	End Sub
	
	''' <summary>
	''' Loads the single record for the current key (TotalSet False), fills the fields and locks the
	''' key fields. On Error Resume Next means a failing line is skipped silently.
	''' </summary>
	Private Sub sMostraTela()
		
		On Error Resume Next
		
		Dim i As Short
		
		With oSauLtCrg
			
			' Atribui a chave primária (estrangeira)
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.NroFilial = iNroFilial
			.CodLotacao = sCodLotacao
			.CodCargo = sCodCargo
			.TotalSet = False
			.MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpCargo)
			
			If .Retorno = 0 Then
				
				lfLoading = True
				frFuncao.Enabled = True	
				
				' Filial
				If iNroFilial <> 0 Then
					' The search starts at 1 because index 0 is the entry used for branch 0.
					' Setting ListIndex can fire cbFilial_Click, which clears the lotação fields,
					' so those are filled only after the combo.
					For i = 1 To cbFilial.ListCount - 1
						If CShort(cbFilial.List(i)) = iNroFilial Then
							cbFilial.ListIndex = i
							Exit For
						End If
					Next 
				Else
					cbFilial.ListIndex = 0
				End If
				
				' Lotação
				txCodLotacao.Text = sCodLotacao
				lblNomeLotacao.Caption = .LDenominacao
				
				' Cargo
				txCodCargo.Text = sCodCargo
				lblNomeCargo.Caption = .CDenominacao
				txCodFuncao.Text = CStr(.CodFuncao)
				
				' Denominação
				txDenominacao.Text = .DenominacaoFuncao
				
				' Descrição
				txDescrAtiv.Text = .DescricaoAtividade & .DescricaoAtividade1 & .DescricaoAtividade2 & .DescricaoAtividade3
				
				' Observação
				txObserv.Text = .Observacao
				
				' The key fields are locked so that an edit cannot change the record's key.
				cbFilial.Enabled = False
				cmdPLst(0).Enabled = False
				txCodCargo.Enabled = False
				cmdPLst(3).Enabled = False
				txCodFuncao.Enabled = False
				
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbExcluir, CRToolBar80.crEnumTBBotaoStatus.crtbHabilitado)
				lfLoading = False
				
			Else
				' No matching record leaves the form cleared.
				sLimpaTela()
			End If
			
		End With
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		On Error Resume Next
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	''' <summary>
	''' A Status of False means nothing was chosen, so only the cursor is restored.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
		If Status = False Then
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If
		
		Select Case Indice
			Case 0
				txCodLotacao.Text = PL1.Retorno1
				lblNomeLotacao.Caption = PL1.Retorno2
				sCodLotacao = PL1.Retorno1
			Case 3
				txCodCargo.Text = CStr(PL1.Retorno1)
				lblNomeCargo.Caption = CStr(PL1.Retorno2)
				sCodCargo = txCodCargo.Text
				' When the box is checked, the cargo name is copied into the function's
				' denominação.
				If chkDenomFuncao.Value = 1 Then
					txDenominacao.Text = PL1.Retorno2
				End If
		End Select
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Any click first clears the fields and resets the mode, so unsaved changes are dropped
	''' without a prompt.
	''' </summary>
	Private Sub TWFuncao_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWFuncao.NodeClick
		
		On Error Resume Next
		
		sLimpaTela()
		sSetBotoesEdit(False)
		lfModoEdicao = 0
		
		If VB.Left(Node.Tag, 1) <> "C" Then
			sLimpaTela()
			sSetBotoesEdit(False)
		ElseIf VB.Left(Node.Tag, 1) = "C" Then 
			Dim iPos1, iPos2 As Short
			' Lotação e Cargo
			iPos1 = InStr(2, Node.Tag, "@")
			' For "C12@003#5": iPos1 = 4, giving cargo Mid(tag, 2, 2) = "12"; iPos2 = 8, giving
			' lotação Mid(tag, 5, 3) = "003"; and branch "5". A cargo code containing "@" or a
			' lotação containing "#" would split at the wrong place.
			sCodCargo = Mid(Node.Tag, 2, iPos1 - 1 - 1)
			iPos2 = InStr(iPos1 + 1, Node.Tag, "#")
			sCodLotacao = Mid(Node.Tag, iPos1 + 1, iPos2 - 1 - iPos1)
			iNroFilial = CShort(Mid(Node.Tag, iPos2 + 1))
			sMostraTela()
		End If
		
	End Sub

	Private Sub txCodCargo_Change() Handles txCodCargo.Change
		If Trim(txCodCargo.Text) = "" Then
			lblNomeCargo.Caption = ""
		End If
	End Sub
	
	''' <summary>
	''' Enter checks the typed cargo code against the cargo table and, when it is found, makes it
	''' the key cargo.
	''' </summary>
	Private Sub txCodCargo_KeyPress(ByRef KeyAscii As Short) Handles txCodCargo.KeyPress
		
		' A chave do cargo está fixada no sistema de administração de pessoal,
		' ou seja, para incluir um cargo é necessário fazê-lo antes no sistema
		' de pessoal.
		
		If KeyAscii = 13 Then
			If Trim(txCodCargo.Text) <> "" Then
				lblNomeCargo.Caption = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, txCodCargo.Text)
				If lblNomeCargo.Caption = "" Then
					CR77Lib.oErr.CR_Msg(45, 16, "Crítica")
					Exit Sub
				End If
				sCodCargo = txCodCargo.Text
				If chkDenomFuncao.Value = 1 Then
					txDenominacao.Text = lblNomeCargo.Caption
				End If
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' A user edit turns view mode into edit mode (2) but keeps insert mode (1), then enables Save
	''' and Cancel.
	''' </summary>
	Private Sub txDenominacao_Change() Handles txDenominacao.Change
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
			End If
			sSetBotoesEdit(True)
		End If
	End Sub
	
	''' <summary>
	''' Same rule as for the denominação.
	''' </summary>
	Private Sub txDescrAtiv_Change() Handles txDescrAtiv.Change
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
			End If
			sSetBotoesEdit(True)
		End If
	End Sub
	
	''' <summary>
	''' Same rule as for the denominação.
	''' </summary>
	Private Sub txObserv_Change() Handles txObserv.Change
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
			End If
			sSetBotoesEdit(True)
		End If
	End Sub
End Class
