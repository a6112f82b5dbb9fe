Option Strict Off
Option Explicit On

Imports VBLibrary
Imports VB = Microsoft.VisualBasic
Imports CRLib80
Imports CRGSELotacao80
Imports CRGSECargo80
Imports CRSharedDefs80
Imports CRFotoMgr80
Imports System
Imports CRAudit80
Imports CRLgnMgr80
Imports System.Windows.Forms
Imports CRCustom80
Imports CRCAT80
Imports CRPartExm80
Imports CRSegMgr80

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f76MapaExameEdita
	Inherits VBLibrary.VB6Form


	''' <summary>
	''' These mode and loading flags are Short, not Boolean. A VB True stored in them reads back as
	''' -1, so tests should not compare them with 1.
	''' </summary>
	Private lfModoEdicao As Short
	Private lfTbVz As Short

	Private lfLoading As Short

	Private iTipoExame As Short
	Private bDescarga As Boolean

	'Classe de Métodos para Associação da Lotação/Cargo e para o PPP
	''' <summary>
	''' These arrays are also unsized and stay Nothing until a ReDim. Check for Nothing before
	''' looping over them.
	''' </summary>
	Private vtGHE() As TD_GHE
	Private vtCodLotacao() As String
	Private vtCodCargo() As String


	''' <summary>
	''' Unlike the lf flags, these two are real Booleans despite their prefix.
	''' </summary>
	Private iInclGSELotacao As Boolean
	Private iInclGSECargo As Boolean

	'Variável de Backup (Quando o cargo/lotação realmente não existir no genérico)

	Private bProcEnc As Boolean

	'Requerido pelo Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Public opAbrangCargo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public opAbrangLotacao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public optCond As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

End Class
