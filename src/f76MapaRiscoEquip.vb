' Modal dialog that picks one equipment item and its type for a risk, records its efficacy and
' protective-equipment requirement choices, and returns them through the shared O_SAU object.
' Form_Load reads O_SAU.O_sreModoOperacao: 0 prefills the fields for editing, and 1 clears them
' for a new entry. The two pick buttons configure and open the shared PL1 list, and PL1_Change
' fills the fields and shows or hides frames. Every toolbar path that closes the form goes through
' Form_Unload, which copies the values back into O_SAU only when lfCancela is still 0.
Option Strict Off
Option Explicit On


Friend Class f76MapaRiscoEquip
	Inherits VBLibrary.VB6Form
	'2301 - Componente de Saúde: Alterações no layout para atender NR-04
	'=========================================================================================================
	'              Unidade de Saude->Equipamentos->ficha saude->Plano de Controle
	'
	'PROGRAMA: f76MapaRiscoEquip   ---> Form
	'             f76MapaRiscoEquip.baa
	'
	'=========================================================================================================


	
	Private lfCancela As Short

	
	''' <summary>
	''' Fills PL1 with the connection and the button index, then activates it. The index comes back
	''' as Indice in PL1_Change, which decides which fields receive the chosen row.
	''' </summary>
	Private Sub cmdPLst_Click(ByRef Index As Short)
		
        Dim lsSQL As String
		
		' Pick List
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		' Alimenta Form Carregador
		PL1.DBClasse = HSIS.BDClasse
		PL1.DBConexao = HSIS.BDConexao
		PL1.Indice = Index
		
		' Organiza Picklist
		Select Case Index
			
			' Equipamentos
			Case 1 : 
				' Parametros da tabela
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLTipoSQLFixo
                PL1.Titulo = "Equipamentos"
				
				' With no type typed, the list shows each equipment's type in column 3. Once a
				' type is entered, the list is narrowed to it and joined to the manufacturer
				' table, so columns 3 and 4 show the CA number and the manufacturer instead.
				' Single quotes are doubled before concatenation, so O'X becomes 'O''X'.
				If Trim(txTipEquip.Text) = "" Then 
					PL1.Campo1 = "eqiCodEquipamento"
					PL1.Campo2 = "eqiDenominacao"
					PL1.Campo3 = "eqiTipoEquipamento"
					PL1.TituloCol3 = "Tipo Equipamento"
					PL1.Sql = "EQUIPAMENTO WHERE eqiCodEmpresa='" & Replace(P_EmpEquip, "'", "''") & "' and eqiEquipDescartavel = 0"
				
				Else 
					PL1.Campo1 = "eqiCodEquipamento"
					PL1.Campo2 = "eqiDenominacao"
					PL1.Campo3 = "eqiNroCA"
					PL1.Campo4 = "feqRazaoSocial"
					PL1.TituloCol3 = "Nro. CA"
					PL1.TituloCol4 = "Fabricante"
					
					lsSQL = "EQUIPAMENTO, SAU_FABR_EQUIP WHERE eqiCodEmpresa='" & Replace(P_EmpEquip, "'", "''") & "'"
					lsSQL = lsSQL & " AND eqiTipoEquipamento = '" & Replace(txTipEquip.Text, "'", "''") & "' and eqiEquipDescartavel = 0"
					' The join matches on company as well as manufacturer code, so an equipment
					' row only pairs with its own company's manufacturer.
					lsSQL = lsSQL & " AND eqiCodEmpresa = feqCodEmpresa"
					lsSQL = lsSQL & " AND eqiCodFabricante = feqCodFabricante"
					PL1.Sql = lsSQL
				End If 
				
				' Both filter branches share the same code and alphabetical orderings.
				PL1.SqlOrdCod = "ORDER BY eqiCodEquipamento ASC" 
				PL1.SqlOrdAlfa = "ORDER BY eqiDenominacao ASC"
				
				' Tipo de Equipamento(EPI, EPC,...)
			Case 2 : 
				' Parametros da tabela
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLTipoTabelaCarac
                PL1.Titulo = "Tipos de Equipamentos"
                PL1.Sql = "TPEQUIP"
		End Select
		
		' Ativa Picklist
		PL1.Ativa()
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo L4
		
		Select Case Button.Key
			' Exit and Cancel set lfCancela before unloading so Form_Unload returns 0 and leaves
			' O_SAU untouched.
			Case "SAI" 
				lfCancela = True
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
				
			' Insert, edit and delete have no action here and fall through to restoring the mouse
			' pointer.
			Case "INCLUI", "EDITA", "EXCLUI" 
				
			Case "SALVA" 
				' Saving requires an equipment code. On success lfCancela is still 0 from
				' Form_Load, so Form_Unload copies the values.
				If Trim(txCodEquipamento.Text) = "" Then
					oErr.CR_Msg(24, vbInformation, "Crítica")
					cmdPlst(2).SetFocus()
					'------------------------
					Exit Sub
					'------------------------
				End If
				
				VBLibrary.VB6Methods.Unload6(Me)
				'------------------------
				Exit Sub
				'------------------------
				
			Case "CANCELA" 
				lfCancela = True
				VBLibrary.VB6Methods.Unload6(Me)
				'------------------------
				Exit Sub
				'------------------------
				
		End Select
		
		' Retorna mouse ao normal
L3: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		'------------------------
		Exit Sub
		'------------------------
		
		' Trata erros do form
L4: 
		
		
		' Any error in the handler is shown and then resumed at L3, so the pointer is always
		' reset.
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbOKOnly + vbCritical, "Operação", 0)
		
		Resume L3
	End Sub
	
	
	Private Sub Form_Load() Handles MyBase.Load
		Call CR77Lib.setaHelpContextID(Me)
		'------------------------
		' Configura icone do MDI
		'------------------------
		Me.Icon = CType(CR77LibView.FMDI, VBLibrary.VB6Form).Icon
		' Centers the form on the screen.
		Me.Top = (VisualBasic6_Support.Screen6.Height - Me.Height) / 2
		Me.Left = (VisualBasic6_Support.Screen6.Width - Me.Width) / 2
		'------------------------
		' Mostra barra titulos
		'------------------------
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0001100")
		lblTipoEquipamento.Caption = ""
        'Inclusão=1, Edição=0
		If O_SAU.O_sreModoOperacao = 0 Then 
			Me.Caption = "Edita Equipamentos Por Risco"
			cmdPlst(2).Enabled = False
			cmdPlst(1).Enabled = False
			
			txTipEquip.Text = O_SAU.O_sreTipoEquipamento
            lblTipoEquipamento.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("TPEQUIP", txTipEquip.Text)
			txCodEquipamento.Text = O_SAU.O_sreCodEquipamento
			txDenom.Text = O_SAU.O_sreDenomEquip
			txNroCA.Text = O_SAU.O_sreNroCaEpi
			' The stored O_SAU values are used directly as option indices, so they must lie in 0
			' to 2, the range Form_Unload writes.
			opESEficacia(O_SAU.O_sreESEficacia).Value = True
			
			opESReqEPIMedProtecao(O_SAU.O_sreMedProt).Value = True
			opESReqEPICodFuncionamento(O_SAU.O_sreCondFunc).Value = True
			opESReqEPIPrazoValidade(O_SAU.O_srePrzValid).Value = True
			opESReqEPIPeriodoTroca(O_SAU.O_srePerTroca).Value = True
			opESReqEPIHigienizacao(O_SAU.O_sreHigien).Value = True
			opESReqEPIUsoIninterrupto(O_SAU.O_sreUsoInit).Value = True
			' Type code "1" shows the requirements frame at height 365. Any other code hides it at
			' height 263, and only "2" keeps the efficacy frame. Picking a type or an equipment again
			' makes frEficEquip visible before the same rules are applied.
			If CR77Lib.oModObj.CR_fGetCodPteCarac("TPEQUIP", txTipEquip.Text, 0) = "1" Then
				frESRequisitosEPI.Visible = True
				Me.Size = New Drawing.Size(Me.Size.Width, 365)
            Else
                frESRequisitosEPI.Visible = False
                Me.Size = New Drawing.Size(Me.Size.Width, 263)

                If CR77Lib.oModObj.CR_fGetCodPteCarac("TPEQUIP", txTipEquip.Text, 0) <> "2" Then
                    frEficEquip.Visible = False
                End If
            End If
		ElseIf O_SAU.O_sreModoOperacao = 1 Then 
			' Insert mode resets the six requirement groups to option 0 but leaves the efficacy
			' group as designed. The requirements frame stays hidden at height 263 until a type or
			' equipment is picked.
			Me.Caption = "Inclui Equipamentos por Risco"
			cmdPlst(2).Enabled = True
			cmdPlst(1).Enabled = True
			
			txTipEquip.Text = ""
			txCodEquipamento.Text = ""
			txDenom.Text = ""
			txNroCA.Text = ""
			
			opESReqEPIMedProtecao(0).Value = True
			opESReqEPICodFuncionamento(0).Value = True
			opESReqEPIPrazoValidade(0).Value = True
			opESReqEPIPeriodoTroca(0).Value = True
			opESReqEPIHigienizacao(0).Value = True
			opESReqEPIUsoIninterrupto(0).Value = True

            frESRequisitosEPI.Visible = False
            Me.Size = New Drawing.Size(Me.Size.Width, 263)
		End If
		
		' Cleared last so that only an explicit Exit or Cancel marks the dialog as cancelled.
		lfCancela = 0
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		' On commit, the code, the CA number and seven option groups are written back. The type
		' and denomination are not copied. Each group maps to index 0 or 1 when that button is
		' set, and otherwise to 2.
		Select Case lfCancela
			
			Case 0
                O_SAU.O_sreCodEquipamento = txCodEquipamento.Text
                O_SAU.O_sreNroCaEpi = txNroCA.Text
                If opESEficacia(0).Value = True Then
                    O_SAU.O_sreESEficacia = 0
                ElseIf opESEficacia(1).Value = True Then
                    O_SAU.O_sreESEficacia = 1
                Else
                    O_SAU.O_sreESEficacia = 2
                End If

                If opESReqEPIMedProtecao(0).Value = True Then
                    O_SAU.O_sreMedProt = 0
                ElseIf opESReqEPIMedProtecao(1).Value = True Then
                    O_SAU.O_sreMedProt = 1
                Else
                    O_SAU.O_sreMedProt = 2
                End If

                If opESReqEPICodFuncionamento(0).Value = True Then
                    O_SAU.O_sreCondFunc = 0
                ElseIf opESReqEPICodFuncionamento(1).Value = True Then
                    O_SAU.O_sreCondFunc = 1
                Else
                    O_SAU.O_sreCondFunc = 2
                End If

                If opESReqEPIPrazoValidade(0).Value = True Then
                    O_SAU.O_srePrzValid = 0
                ElseIf opESReqEPIPrazoValidade(1).Value = True Then
                    O_SAU.O_srePrzValid = 1
                Else
                    O_SAU.O_srePrzValid = 2
                End If

                If opESReqEPIPeriodoTroca(0).Value = True Then
                    O_SAU.O_srePerTroca = 0
                ElseIf opESReqEPIPeriodoTroca(1).Value = True Then
                    O_SAU.O_srePerTroca = 1
                Else
                    O_SAU.O_srePerTroca = 2
                End If

                If opESReqEPIHigienizacao(0).Value = True Then
                    O_SAU.O_sreHigien = 0
                ElseIf opESReqEPIHigienizacao(1).Value = True Then
                    O_SAU.O_sreHigien = 1
                Else
                    O_SAU.O_sreHigien = 2
                End If

                If opESReqEPIUsoIninterrupto(0).Value = True Then
                    O_SAU.O_sreUsoInit = 0
                ElseIf opESReqEPIUsoIninterrupto(1).Value = True Then
                    O_SAU.O_sreUsoInit = 1
                Else
                    O_SAU.O_sreUsoInit = 2
                End If


                ' The return code tells the caller whether to use the O_SAU values: True on
                ' commit, 0 when cancelled.
                O_SAU.O_sreCodRetorno = True
				
			Case Else 
				O_SAU.O_sreCodRetorno = 0
				
		End Select
	End Sub
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        Dim lsDescricao As String

        lsDescricao = ""

		' False status means the list closed without a choice, so only the hourglass set in
		' cmdPLst_Click is cleared.
		If Status = False Then
			MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If
		
		Select Case Indice
			Case 1 
				txCodEquipamento.Text = PL1.Retorno1
				txDenom.Text = PL1.Retorno2
                ' The return value isn't checked. txNroCA takes whatever lsDescricao holds after
                ' the call, starting from an empty string.
                If CR77Lib.oModObj.CR_fGetRegEquip(P_EmpEquip, txCodEquipamento.Text, lsDescricao) Then
                    'ok
                End If

				txNroCA.Text = lsDescricao
				
				txNroCA.SetFocus()
                ' The efficacy frame is made visible first so a hide from an earlier pick doesn't
                ' persist. The equipment's own code then applies the type rules. For example, "2"
                ' gives height 263 with only the efficacy frame shown, and "3" hides both frames.
                frEficEquip.Visible = True
                If CR77Lib.oModObj.CR_f77GetEquipamentoEpiEpc(P_EmpEquip, txCodEquipamento.Text) = "1" Then
                    frESRequisitosEPI.Visible = True
                    Me.Size = New Drawing.Size(Me.Size.Width, 365)
                Else
                    frESRequisitosEPI.Visible = False
                    Me.Size = New Drawing.Size(Me.Size.Width, 263)
                    If CR77Lib.oModObj.CR_f77GetEquipamentoEpiEpc(P_EmpEquip, txCodEquipamento.Text) <> "2" Then
                        frEficEquip.Visible = False
                    End If
                End If

			Case 2 
				' Picking a type applies the same frame rules using the type's code. It leaves the
				' chosen equipment fields as they were.
				txTipEquip.Text = PL1.Retorno1
                lblTipoEquipamento.Caption = PL1.Retorno2
                frEficEquip.Visible = True
                If CR77Lib.oModObj.CR_fGetCodPteCarac("TPEQUIP", txTipEquip.Text, 0) = "1" Then
                    frESRequisitosEPI.Visible = True
                    Me.Size = New Drawing.Size(Me.Size.Width, 365)

                Else
                    frESRequisitosEPI.Visible = False
                    Me.Size = New Drawing.Size(Me.Size.Width, 263)

                    If CR77Lib.oModObj.CR_fGetCodPteCarac("TPEQUIP", txTipEquip.Text, 0) <> "2" Then
                        frEficEquip.Visible = False
                    End If
                End If

			Case Else : 
				' nada
		End Select
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Shows picklist errors under the "Picklist" caption and clears the hourglass set before
	''' activation.
	''' </summary>
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		oErr.CR_TrataErros(CodErro, Descricao, vbOKOnly + vbCritical, "Picklist")
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		' InitializeComponents groups the designer's option and command buttons into the indexed
		' arrays that the handlers use, such as opESEficacia(n) and cmdPlst(n).
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		opESEficacia = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opESEficacia_000, opESEficacia_002, opESEficacia_001})
		opESReqEPIMedProtecao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opESReqEPIMedProtecao_000, opESReqEPIMedProtecao_002, opESReqEPIMedProtecao_001})
		opESReqEPIUsoIninterrupto = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opESReqEPIUsoIninterrupto_001, opESReqEPIUsoIninterrupto_002, opESReqEPIUsoIninterrupto_000})
		opESReqEPICodFuncionamento = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opESReqEPICodFuncionamento_001, opESReqEPICodFuncionamento_002, opESReqEPICodFuncionamento_000})
		opESReqEPIPrazoValidade = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opESReqEPIPrazoValidade_000, opESReqEPIPrazoValidade_002, opESReqEPIPrazoValidade_001})
		opESReqEPIPeriodoTroca = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opESReqEPIPeriodoTroca_001, opESReqEPIPeriodoTroca_002, opESReqEPIPeriodoTroca_000})
		opESReqEPIHigienizacao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opESReqEPIHigienizacao_000, opESReqEPIHigienizacao_002, opESReqEPIHigienizacao_001})
		cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_001, cmdPlst_002})
		Me.ObjectIsInitializing = False
	End Sub
End Class
