Imports VBLibrary

Partial Friend Class f76MapaExameEdita
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	Public WithEvents frAbrangencia As VB6Frame
	Public WithEvents opAbrangCargo_000 As VB6OptionButton
	Public WithEvents opAbrangCargo_001 As VB6OptionButton
	Public WithEvents opAbrangCargo_002 As VB6OptionButton
	Public WithEvents Frame4 As VB6Frame
	Public WithEvents cbFilial As VB6ComboBox
	Public WithEvents Label7 As VB6Label
	Public WithEvents frAbrangLotacao As VB6Frame
	Public WithEvents opAbrangLotacao_000 As VB6OptionButton
	Public WithEvents opAbrangLotacao_001 As VB6OptionButton
	Public WithEvents Picture1 As VB6PictureBox
	Public WithEvents Label30 As VB6Label
	Public WithEvents Label31 As VB6Label
	Public WithEvents frCargoNovo As VB6Frame
	Public WithEvents cmdConfirmaGeral As VB6CommandButton
	Public WithEvents cmdConfirma As VB6CommandButton
	Public WithEvents cmdPLst_002 As VB6CommandButton
	Public WithEvents txCodCargoNovo As VB6TextBox
	Public WithEvents Label11 As VB6Label
	Public WithEvents lblNomeCargoNovo As VB6Label
	Public WithEvents cmdIncProx As VB6CommandButton
	Public WithEvents txCodCargo As VB6TextBox
	Public WithEvents cmdPLst_003 As VB6CommandButton
	Public WithEvents SSTab1 As VB6SSTab
	Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents frFaixaEtaria As VB6Frame
	Public WithEvents txCplMaior45 As VB6TextBox
	Public WithEvents txCpl18a45 As VB6TextBox
	Public WithEvents txCplMenor18 As VB6TextBox
	Public WithEvents Label13 As VB6Label
	Public WithEvents Label12 As VB6Label
	Public WithEvents Label6 As VB6Label
	Public WithEvents cbPeriodicidade As VB6ComboBox
	Public WithEvents frExCompl As VB6Frame
	Public WithEvents chkComplPartExPosAdm As VB6CheckBox
	Public WithEvents chkComplPartExAdm As VB6CheckBox
	Public WithEvents chkComplPartExDem As VB6CheckBox
	Public WithEvents chkComplPartExPer As VB6CheckBox
	Public WithEvents chkComplPartExRet As VB6CheckBox
	Public WithEvents chkComplPartExTrc As VB6CheckBox
	Public WithEvents lblPeriodicidade As VB6Label
	Public WithEvents Label20 As VB6Label
	Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents Frame1 As VB6Frame
	Public WithEvents txMenor18 As VB6TextBox
	Public WithEvents tx18a45 As VB6TextBox
	Public WithEvents txMaior45 As VB6TextBox
	Public WithEvents Label3 As VB6Label
	Public WithEvents Label1 As VB6Label
	Public WithEvents Label2 As VB6Label
	Public WithEvents Frame2 As VB6Frame
	Public WithEvents txRetorno As VB6TextBox
	Public WithEvents Label4 As VB6Label
	Public WithEvents Frame3 As VB6Frame
#End Region 
End Class
