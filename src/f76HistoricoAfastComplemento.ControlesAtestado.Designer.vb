Partial Friend Class f76HistoricoAfastComplemento
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	Public WithEvents txESDescLesao As VBLibrary.VB6TextBox
	Public WithEvents SSTab3_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents txESDiagProvavel As VBLibrary.VB6TextBox
	Public WithEvents Frame18 As VBLibrary.VB6Frame
	Public WithEvents chkIndAfastamento As VBLibrary.VB6CheckBox
	Public WithEvents txESDurTratamento As VBLibrary.VB6TextBox
	Public WithEvents chkIndInternacao As VBLibrary.VB6CheckBox
	Public WithEvents Label78 As VBLibrary.VB6Label
	Public WithEvents Frame19 As VBLibrary.VB6Frame
	Public WithEvents txeESDtAtendimento As VBLibrary.VB6MaskEdBox
	Public WithEvents txeESHrAtendimento As VBLibrary.VB6MaskEdBox
	Public WithEvents Label77 As VBLibrary.VB6Label
	Public WithEvents Label76 As VBLibrary.VB6Label
	Public WithEvents txESCodCNES As VBLibrary.VB6TextBox
	Public WithEvents Label75 As VBLibrary.VB6Label
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents txeHora As VBLibrary.VB6MaskEdBox
#End Region 
End Class
