' Holds the form-level state of a partial form built on VB6Form: whole-number and double working
' values, dynamic arrays of TD_Quesitos, TD_Selecao and String, an ADODB recordset, an error flag,
' and groups of VB6 controls; Option Strict Off lets this class use implicit narrowing conversions
' and late binding.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class f76EstatisMedic
	Inherits VB6Form
	
	Dim liFilial As Short
	Dim iCondicao As Short

	Dim Arquivo As Short
	
	''' <summary>
	''' Declared without bounds, these arrays stay Nothing until code ReDims them, so indexing them
	''' before that fails.
	''' </summary>
	Dim vtTipoQ() As TD_Quesitos
	Dim vtQuesSel() As TD_Quesitos
	Dim vtFiltro() As TD_Selecao
	Dim vtQuesPes() As String
	
	Dim MenorIdade As Short
	Dim MaiorIdade As Short
	Dim Idade As Short
	Dim MenorPeso As Double
	Dim MaiorPeso As Double
	Dim Peso As Double
	
	Dim iTipoQuestao As Short
	Dim iTipoResposta As Short
	Dim iCodResposta1 As Short
	Dim iCodResposta2 As Short
	
	Dim vtTpPes() As String
	Dim iCampo As Short
	Dim iCond1 As Short
	Dim iCond2 As Short
	
	''' <summary>
	''' dset stays Nothing until a recordset is assigned to it.
	''' </summary>
	Dim dset As ADODB.Recordset
	Dim ArqMsg As Short
	Dim FlagErro As Boolean
	
    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public chkGraf As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
    Public optRel As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public OptImp As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public txOpcao2 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6MaskEdBox)
    Public txOpcao1 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6MaskEdBox)

End Class
