' Handles exam-code entry and the numeric text fields of a form that edits an exam map. Pressing
' Enter in the exam code box looks up the exam name and type. When a name is found, it stores the
' code in O_SAU.S_sleCodExame, enables only one tab of SSTab1, and fills fields from either a
' pre-characterization record or an occupational record, depending on the type. Each numeric text
' box marks the form as edited when it changes and turns a typed period into a comma.
Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Collections.Extensions
Imports VBLibrary.Extensions
Partial Friend Class f76MapaExameEdita
	Inherits VBLibrary.VB6Form
	Dim oSauMpExm As New o76SauLotCrgExm
	Dim oSauMpExP As New o76SauLotCrgExmPer
	Dim oSauLtCrg As New o76SauLotacCargo
	
	Dim oExmMedPC As New oExmMedicoPC 'Pré-Caracterizado
	Dim oSauExOcp As New oSauExmOcup 
	
	Dim lfloadingMsk(1) As Short
	
	Dim oGSELotVinc As New o77GSELotacaoVinc
	Dim oGSECrgVinc As New o77GSECargoVinc
	Dim oGSELot As New o77GSELotacao
	Dim oGSECrg As New o77GSECargo
	Dim oGHELotacaoCargo As New o77GHELotacaoCargo
	
	Dim sGSELotacao As String = ""
	Dim sGSECargo As String = ""
	
	Dim sBkGSELotacao As String = ""
	Dim sBkGSECargo As String = ""
	
	Dim sDesBkGSELotacao As String = ""
	Dim sDescBkGSECargo As String = ""
	
	
	'|  Programa...: .0003.
	'|  Sistema....: Projeto SAÚDE
	'|  Objetivo...: Edição de Mapa de exame admissional
	
	Private Sub txCodExame_KeyPress(ByRef KeyAscii As Short) Handles txCodExame.KeyPress
		' Receives the exam type from CR_fGetNomeExame and is copied to iTipoExame once a name
		' comes back.
		Dim iTipo As Short
		' KeyAscii 13 is Enter. A blank code skips the lookup but still reaches the SSTab1.Enabled
		' line.
		If KeyAscii = 13 Then
			If Trim(txCodExame.Text) <> "" Then
				lblNomeExame.Caption = CR77Lib.oModObj.CR_fGetNomeExame(CR77Lib.P_EmpExMed, txCodExame.Text, iTipo)
				' An empty name means the code was not found: message 24 is shown and focus moves
				' to cmdPLst(1), which is cmdPLst_003 by the array order in InitializeComponents.
				' The early exit leaves SSTab1's enabled state untouched.
				If lblNomeExame.Caption = "" Then
					CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					cmdPLst(1).SetFocus()
					Exit Sub
				Else
					O_SAU.S_sleCodExame = txCodExame.Text
					iTipoExame = iTipo
					
					' A próxima abinha a ser selecionada é a abinha de Ocupacional, caso
					' o código do exame selecionado seja do Módulo Médico
					If iTipoExame <> 1 Then
						SSTab1.TabEnabled(0) = True
						SSTab1.TabEnabled(1) = False
						SSTab1.Tab = 0
					Else
						SSTab1.TabEnabled(0) = False
						SSTab1.TabEnabled(1) = True
						SSTab1.Tab = 1
					End If
					' <<Ini Pré-caracterização
					' Caso o código do exame escolhido seja médico, então não será necessário
					' efetuar consulta na tabela de pré-caracterização de Exame Médico.
					If iTipoExame <> 1 Then
						With oExmMedPC
							.CodEmpresa = CR77Lib.P_EmpExMed
							.CodExameMedico = O_SAU.S_sleCodExame
							.TotalSet = False
							.MontaSet()
							' Se o registro foi encontrado...
							If .Retorno = 0 Then
								' Retorno 0 is treated as record found. Periodicidade is 1-based
								' and ListIndex is 0-based, so Periodicidade 3 selects index 2.
								cbPeriodicidade.ListIndex = .Periodicidade - 1
								' ComplPartExAdm packs two checkboxes: 0 clears both, 1 checks
								' admission only, 2 checks post-admission only, and 3 checks both.
								' Any other value leaves both checkboxes unchanged.
								If .ComplPartExAdm = 0 Then
									chkComplPartExAdm.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
									chkComplPartExPosAdm.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
								ElseIf .ComplPartExAdm = 1 Then 
									chkComplPartExAdm.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
									chkComplPartExPosAdm.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
								ElseIf .ComplPartExAdm = 2 Then 
									chkComplPartExAdm.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
									chkComplPartExPosAdm.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
								ElseIf .ComplPartExAdm = 3 Then 
									chkComplPartExAdm.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
									chkComplPartExPosAdm.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
								End If
								' These flags are written straight into the checkbox values, so
								' they must hold valid checkbox states.
								chkComplPartExDem.Value = .ComplPartExDem
								chkComplPartExPer.Value = .ComplPartExPer
								chkComplPartExRet.Value = .ComplPartExRet
								chkComplPartExTrc.Value = .ComplPartExTrc
							End If
						End With
					End If
					' >>Fim Pré-caracterização
					' << Ini Ocupacional
					If iTipoExame = 1 Then
						With oSauExOcp
							.CodEmpresa = CR77Lib.P_EmpExMed
							.CodExameMedico = O_SAU.S_sleCodExame
							.TotalSet = False
							.MontaSet()
							If .Retorno = 0 Then
								' Numeric fields are converted with CStr before being shown in the
								' text boxes.
								txMenor18.Text = CStr(.ExmMedPerMenor18)
								tx18a45.Text = CStr(.ExmMedPer18a45)
								txMaior45.Text = CStr(.ExmMedPerMaior45)
								txRetorno.Text = CStr(.ExmMedRetorno)
								txRsc1e2.Text = CStr(.ExmMedDemRsc1e2)
								txRsc3e4.Text = CStr(.ExmMedDemRsc3e4)
							End If
						End With
					End If
					' >>Fim Ocupacional
				End If
			End If
			' Runs after a successful lookup or a blank code, but not after an unknown code.
			SSTab1.Enabled = True
		End If
	End Sub
	
	
	''' <summary>
	''' Every numeric text box handler calls sSetEdicao on change, so any edit, typed or assigned,
	''' goes through it.
	''' </summary>
	Private Sub txCpl18a45_Change() Handles txCpl18a45.Change
 sSetEdicao
	End Sub
	
	Private Sub txCpl18a45_KeyPress(ByRef KeyAscii As Short) Handles txCpl18a45.KeyPress
		' KeyAscii is passed ByRef, so swapping 46 (period) for 44 (comma) makes the box receive a
		' comma as the decimal separator. Each numeric box repeats this handler.
		If KeyAscii = 46 Then
			KeyAscii = 44
		End If
	End Sub
	
	Private Sub txCplMaior45_Change() Handles txCplMaior45.Change
 sSetEdicao
	End Sub
	
	Private Sub txCplMaior45_KeyPress(ByRef KeyAscii As Short) Handles txCplMaior45.KeyPress
		If KeyAscii = 46 Then
			KeyAscii = 44
		End If
	End Sub
	
	Private Sub txCplMenor18_Change() Handles txCplMenor18.Change
 sSetEdicao
	End Sub
	
	
	Private Sub txCplMenor18_KeyPress(ByRef KeyAscii As Short) Handles txCplMenor18.KeyPress
		If KeyAscii = 46 Then
			KeyAscii = 44
		End If
	End Sub
	
	Private Sub txMaior45_Change() Handles txMaior45.Change
 sSetEdicao
	End Sub
	
	Private Sub txMaior45_KeyPress(ByRef KeyAscii As Short) Handles txMaior45.KeyPress
		If KeyAscii = 46 Then
			KeyAscii = 44
		End If
	End Sub
	
	Private Sub txMenor18_Change() Handles txMenor18.Change
 sSetEdicao
	End Sub
	
	Private Sub txMenor18_KeyPress(ByRef KeyAscii As Short) Handles txMenor18.KeyPress
		If KeyAscii = 46 Then
			KeyAscii = 44
		End If
	End Sub
	
	Private Sub txRetorno_Change() Handles txRetorno.Change
		sSetEdicao
	End Sub
	
	Private Sub txRetorno_KeyPress(ByRef KeyAscii As Short) Handles txRetorno.KeyPress
		If KeyAscii = 46 Then
			KeyAscii = 44
		End If
	End Sub
	
	Private Sub txRsc1e2_Change() Handles txRsc1e2.Change
		sSetEdicao
	End Sub
	
	Private Sub txRsc1e2_KeyPress(ByRef KeyAscii As Short) Handles txRsc1e2.KeyPress
		If KeyAscii = 46 Then
			KeyAscii = 44
		End If
	End Sub
	
	Private Sub txRsc3e4_Change() Handles txRsc3e4.Change
		sSetEdicao
	End Sub
	
	Private Sub txRsc3e4_KeyPress(ByRef KeyAscii As Short) Handles txRsc3e4.KeyPress
		' Same period-to-comma swap as the other numeric boxes.
		If KeyAscii = 46 Then
			KeyAscii = 44
		End If
	End Sub
	
#Region "Código gerado pelo Windows Form Designer "
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		opAbrangCargo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAbrangCargo_000, opAbrangCargo_001, opAbrangCargo_002})
		opAbrangLotacao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAbrangLotacao_000, opAbrangLotacao_001})
		cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_002, cmdPLst_003, cmdPLst_001, cmdPLst_000})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Limpar os recursos que estão sendo usados.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' The Finally block makes sure the base Dispose runs even if disposing components throws.
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	
	'Exigido pelo Windows Form Designer
	
#End Region
End Class
