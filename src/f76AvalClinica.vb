' Builds a tree view of a medical evaluation form for the current exam and lets the user open
' lookup lists for related fields. sCarregaFicha reads the form's groups and questions from
' oSauEFA. It keeps only the questions that fit the exam type in iTipoExameOcup and the patient's
' sex, and labels each question with its saved answer from oSauAvlQs, using oTit to name coded
' answers. The refresh button simply rebuilds the whole tree. cmdPLst_Click sets up the PL1 pick
' list for one of six lookups chosen by Index, then opens it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.VB6Methods
Imports VB6 = VBLibrary.VB6Methods

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class f76AvalClinica
	Inherits VBLibrary.VB6Form
	'---------------------------------------------------------------------------------------
	' Modulo: f76AvalClinica
	' Tipo..: Tela
	'---------------------------------------------------------------------------------------

	Dim lfCancela As Short
	Dim lfModoEdicao As Short
	Dim lfTbVz As Short
	''' <summary>
	''' Tested as a boolean at the end of sCarregaFicha: while it is nonzero the rebuilt tree does
	''' not take focus.
	''' </summary>
	Dim lfLoading As Short

	''' <summary>
	''' Selects which participation flag of oSauEFA a question must carry to be shown; values 1 to 7
	''' are checked, and any other value lets every question through this filter.
	''' </summary>
	Dim iTipoExameOcup As Short

	''' <summary>
	''' Question type used as a bare number in the answer lookup's SQL filter.
	''' </summary>
	Dim iTipoQuestao As Short
	Dim iRespCodigo As Short
	Dim iTipoResposta As Short

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Button array whose index is passed to cmdPLst_Click to pick which lookup opens.
	''' </summary>
	Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public cmdPlist2 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public optCond As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

#Region "Métodos básicos de acesso ás telas"
	'.............................................................
	'Carrega tela
	Private Sub sCarregaFicha()
		' Errors go to CR_TrataErros; a result of 5 resumes at the next statement, any other
		' result restores the cursor and leaves.
		On Error GoTo TrataErro
		Dim iRetorno As Short
		Dim nodX As VBLibrary.VB6Node
		Dim sChaveFiltro As String
		Dim sChaveFicha As String
		Dim sTexto As String
		Dim sCodGrupo As String
		Dim sPontos As String
		Dim iTamanho As Integer
		Dim iPonto As Integer
		Dim iSexoPaciente As Short

		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

		' The tree is emptied first and gets a single "Root" node, so every group node below is
		' added under that key.
		With TWFuncao 'Ficha
			.Nodes.Clear()
			.Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
			.Indentation = 2.0#
			.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
			.ImageList = My.Forms.MDISaude.ImageList1

			nodX = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Ficha de Avaliação Médica", 0, 0)
			nodX.Image = 20
			nodX.Expanded = True

		End With

		'Carrega grupos e quesitos
		oSauEFA.CodEmpresa = CR77Lib.P_EmpExMed
		' All rows of the chosen form are read in sequence, advancing with LeProximo until Retorno
		' is nonzero.
		oSauEFA.CodFicha = txCodFicha.Text
		oSauEFA.TotalSet = True
		oSauEFA.MontaSetEsp()
		' Holds the last group code seen; a group node is added only when the code changes from
		' the previous row, so each group's rows are expected to be consecutive.
		sCodGrupo = ""
		While oSauEFA.Retorno = 0
			' For case 1 PartExmAdm must be 1 or 3, and for case 7 it must be 2 or 3, so a
			' question with 3 appears under both exam types.
			Select Case iTipoExameOcup
				Case 1
					If (oSauEFA.PartExmAdm <> 1) And (oSauEFA.PartExmAdm <> 3) Then
						GoTo ProximoQuesito
					End If

				Case 2
					If oSauEFA.PartExmDem <> 1 Then
						GoTo ProximoQuesito
					End If

				Case 3
					If oSauEFA.PartExmPer <> 1 Then
						GoTo ProximoQuesito
					End If

				Case 4
					If oSauEFA.PartExmRet <> 1 Then
						GoTo ProximoQuesito
					End If

				Case 5
					If oSauEFA.PartExmTrc <> 1 Then
						GoTo ProximoQuesito
					End If

				Case 6
					If oSauEFA.PartExmEve <> 1 Then
						GoTo ProximoQuesito
					End If

				Case 7
					If (oSauEFA.PartExmAdm <> 3) And (oSauEFA.PartExmAdm <> 2) Then
						GoTo ProximoQuesito
					End If

			End Select

			' Patient sex 0 hides questions marked Sexo 1, patient sex 1 hides those marked Sexo
			' 2, and any other patient value hides every question.
			iSexoPaciente = oSauEFA.fGetSexo(O_SAU.P_expCodPessoa)
			Select Case iSexoPaciente
				Case 0
					If oSauEFA.Sexo = 1 Then
						GoTo ProximoQuesito
					End If

				Case 1
					If oSauEFA.Sexo = 2 Then
						GoTo ProximoQuesito
					End If

				Case Else
					GoTo ProximoQuesito

			End Select

			' Reset so that a question with no answer lookup (TipoResposta 2) ends its tag with ^0
			' rather than the previous question's code.
			oSauAvlQs.RespCodigo = 0

			If oSauEFA.CodAvaliacao <> sCodGrupo Then
				nodX = TWFuncao.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & oSauEFA.CodAvaliacao, Trim(oSauEFA.DenomGrupoAval), 0, 0)
				nodX.Tag = "@" & oSauEFA.CodAvaliacao
				nodX.Image = 19
				nodX.Expanded = True
				sCodGrupo = oSauEFA.CodAvaliacao
			End If

			' A row without a question code adds only its group node.
			If oSauEFA.CodQuesito <> "" Then
				sChaveFicha = "F" & oSauEFA.CodAvaliacao 'chave nodo de filtro
				sChaveFiltro = sChaveFicha & "@" & oSauEFA.CodQuesito 'chave nodo de filtro
				sTexto = Trim(oSauEFA.DenomQuisito)

				' Short labels are padded with dots up to a width of 2500 so the answers line up;
				' a label of width 1800 gets dots until the dots alone measure at least 700, and
				' labels of 2500 or more are left unpadded.
				iTamanho = TextWidth(sTexto)
				If iTamanho < 2500 Then
					iPonto = 2500 - iTamanho
					sPontos = ""
					Do
						sPontos = sPontos & "."
					Loop Until TextWidth(sPontos) >= iPonto
					sTexto = sTexto & sPontos
				End If

				sTexto = sTexto & ":  "
				' Type 2 answers are not read here; the label only prompts the user to click.
				If oSauEFA.TipoResposta <> 2 Then
					oSauAvlQs.CodPessoa = O_SAU.P_expCodPessoa
					oSauAvlQs.CodExameMedico = O_SAU.P_expCodStr1
					oSauAvlQs.DataExame = O_SAU.P_expData
					oSauAvlQs.CodGrupoAval = oSauEFA.CodAvaliacao
					oSauAvlQs.CodQuesito = oSauEFA.CodQuesito
					oSauAvlQs.TotalSet = False
					oSauAvlQs.MontaSet()
					If oSauAvlQs.Retorno = 0 Then
						' Type 0 is a coded answer, shown as title and name from oTit; the raw
						' code is shown instead when that lookup fails or the code is 0.
						If oSauEFA.TipoResposta = 0 Then
							If oSauAvlQs.RespCodigo <> 0 Then
								oTit.TipoQuestao = oSauEFA.TipoQuestao
								oTit.NroOrdem = oSauAvlQs.RespCodigo
								oTit.TotalSet = False
								oTit.MontaSet()
								If oTit.Retorno = 0 Then
									sTexto = sTexto & oTit.TituloColuna & " - " & oTit.DenomColuna
								Else
									sTexto = sTexto & oSauAvlQs.RespCodigo
								End If
							Else
								sTexto = sTexto & oSauAvlQs.RespCodigo
							End If
						ElseIf oSauEFA.TipoResposta = 1 Then
							sTexto = sTexto & Trim(oSauAvlQs.RespTextoCurta)
						ElseIf oSauEFA.TipoResposta = 3 Then
							sTexto = sTexto & oSauAvlQs.RespInteiro
						ElseIf oSauEFA.TipoResposta = 4 Then
							sTexto = sTexto & VB6.Format6(oSauAvlQs.RespDecimal, "#,##0.00", 0, 0)
						ElseIf oSauEFA.TipoResposta = 5 Then
							sTexto = sTexto & VB6.Format6(oSauAvlQs.RespData, "dd/mm/yyyy", 0, 0)
						End If
					End If
				Else
					sTexto = sTexto & "Clique na linha para vizualizar a resposta!"
				End If
				' The node key "F<group>@<question>" places the question under its group node.
				nodX = TWFuncao.Nodes.Add(sChaveFicha, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChaveFiltro, sTexto, 0, 0)
				' The tag packs the question's data with separator characters; question Q1 in
				' group G2 with question type 3, answer type 0 and code 4 gives "&Q1@G2#3%0^4".
				nodX.Tag = "&" & oSauEFA.CodQuesito & "@" & oSauEFA.CodAvaliacao & "#" & oSauEFA.TipoQuestao & "%" & oSauEFA.TipoResposta & "^" & oSauAvlQs.RespCodigo
				nodX.Image = 13
				nodX.Expanded = True

			End If
ProximoQuesito:
			oSauEFA.LeProximo()
		End While

		' Item 2 is the first node after the root, so the first group is selected whenever
		' anything was loaded.
		If TWFuncao.Nodes.Count > 1 Then
			TWFuncao.SelectedItem = TWFuncao.Nodes.Item(2)
		End If

		If Not lfLoading Then
			TWFuncao.SetFocus()
		End If

		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

TrataErro:
		iRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
		Select Case iRetorno
			Case 5
				Resume Next
		End Select
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub

	Private Sub cmdAtlTela_Click() Handles cmdAtlTela.Click
		sCarregaFicha()
	End Sub

	Private Sub cmdPLst_Click(ByRef Index As Short)
		Dim sSql As String

		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

		' The pick list uses the database class and connection from the login.
		With PL1
			.DBClasse = CR77LibLogin.HSIS.BDClasse
			.DBConexao = CR77LibLogin.HSIS.BDConexao
			.Indice = Index
			Select Case Index
				Case 0 'Lotações
					.Tipo = CRPLst80.crEnumTipoPickList.crePLTabelaLookup
					.Titulo = "Lotação"
					.Campo1 = "lotCodLotacao"
					.Campo2 = "lotDenominacao"
					' Single quotes in values placed into SQL are doubled throughout.
					sSql = " LOTACAO WHERE lotCodEmpresa='" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
					.Sql = sSql
					.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
					.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

				Case 1 'Cargos
					.Tipo = CRPLst80.crEnumTipoPickList.crePLTabelaLookup
					.Titulo = "Cargos"
					.Campo1 = "CodCargo"
					.Campo2 = "Denominacao"
					.Sql = "CES_CARGO WHERE CodEmpresa='" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "' AND Habilitado=0"
					' Numeric job codes are sorted by their numeric value in each database's own
					' syntax, so "10" comes after "9".
					If CR77Lib.oModObj.CR_f76CodCargoNumerico() Then
						Select Case CR77LibLogin.HSIS.BDClasse
							Case crBDClasseAccess
								.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"

							Case crBDClasseOracle
								.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"

							Case crBDClasseInformix, crBDClasseSQLServer, crBDClasseSybase
								.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"

							Case Else
								.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
						End Select
					Else
						.SqlOrdCod = "ORDER BY Codcargo ASC"
					End If
					.SqlOrdAlfa = "ORDER BY Denominacao ASC"

				Case 2 'Função
					.Tipo = CRPLst80.crEnumTipoPickList.crePLTabelaLookup
					.Titulo = "Função"
					.TituloCol1 = "Filial"
					.TituloCol2 = "Código"
					.TituloCol3 = "Descrição"
					.Campo1 = "slcNroFilial"
					.Campo2 = "slcCodFuncao"
					.Campo3 = "slcDenominacaoFuncao"
					sSql = "SAU_LOTACAO_CARGO WHERE slcCodEmpresa='" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
					sSql = sSql & " AND slcCodLotacao = '" & Replace(txCodLotacao.Text, "'", "''") & "' AND slcCodCargo = '" & Replace(txCodCargo.Text, "'", "''") & "'"
					.Sql = sSql
					.SqlOrdCod = "ORDER BY slcCodFuncao ASC"
					.SqlOrdAlfa = "ORDER BY slcDenominacaoFuncao ASC"

				Case 3 'Médicos
					.Tipo = CRPLst80.crEnumTipoPickList.crePLTabelaLookup
					.Titulo = "Médicos"
					.Campo1 = "smdCodMedico"
					.Campo2 = "smdNomeMedico"
					sSql = "SAU_MEDICO WHERE smdCodEmpresa='" & Replace(CR77Lib.P_EmpExMed, "'", "''") & "'"
					.Sql = sSql
					.SqlOrdCod = "ORDER BY smdCodMedico ASC"
					.SqlOrdAlfa = "ORDER BY smdNomeMedico ASC"

				Case 4 'Fichas de Avaliação
					.Tipo = CRPLst80.crEnumTipoPickList.crePLTabelaLookup
					.Titulo = "Ficha de Avaliação"
					' DISTINCT makes a form code that repeats across rows of the table appear only
					' once.
					.Campo1 = "DISTINCT sfaCodFicha"
					.Campo2 = "sfaDenomFicha"
					sSql = "SAU_ESTRUT_FICHA_AVAL WHERE sfaCodEmpresa='" & Replace(CR77Lib.P_EmpExMed, "'", "''") & "'"
					.Sql = sSql
					.SqlOrdCod = "ORDER BY sfaCodFicha ASC"
					.SqlOrdAlfa = "ORDER BY sfaDenomFicha ASC"

				Case 5 'Repostas
					.Tipo = CRPLst80.crEnumTipoPickList.crePLTabelaLookup
					.Titulo = "Resposta"
					.Campo1 = "sttTituloColuna"
					.Campo2 = "sttDenomColuna"
					.TituloCol3 = "Cód. Resposta"
					.Campo3 = "sttNroOrdem"
					' No alphabetical order is set for this lookup.
					sSql = "SAU_TITCOL WHERE sttTipoQuestao=" & iTipoQuestao
					.Sql = sSql
					.SqlOrdCod = "ORDER BY sttNroOrdem ASC"

			End Select

			' Opens the pick list only after all its settings are in place.
			.Ativa()

		End With

	End Sub
#End Region

End Class
