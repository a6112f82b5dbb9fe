Partial Class f76HistoricoAfastComplemento
    Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	Public WithEvents txNroTe1 As VBLibrary.VB6TextBox
    Public WithEvents txRuaTe1 As VBLibrary.VB6TextBox
	Public WithEvents txNomeTe1 As VBLibrary.VB6TextBox
	Public WithEvents txeCepTe1 As VBLibrary.VB6MaskEdBox
	Public WithEvents txeTestem1CodMunicipio As VBLibrary.VB6MaskEdBox
	Public WithEvents Label71 As VBLibrary.VB6Label
	Public WithEvents Label42 As VBLibrary.VB6Label
	Public WithEvents Label43 As VBLibrary.VB6Label
    Public WithEvents Label44 As VBLibrary.VB6Label
    Public WithEvents Label45 As VBLibrary.VB6Label
    Public WithEvents Label46 As VBLibrary.VB6Label
    Public WithEvents Label47 As VBLibrary.VB6Label
    Public WithEvents Label48 As VBLibrary.VB6Label
    Public WithEvents Label49 As VBLibrary.VB6Label
    Public WithEvents Label50 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage5 As System.Windows.Forms.TabPage
	Public WithEvents Frame16 As VBLibrary.VB6Frame
	Public WithEvents txESTestem2DenLogradouro As VBLibrary.VB6TextBox
	Public WithEvents txESTestem2TpLogradouro As VBLibrary.VB6TextBox
	Public WithEvents txTelTe2 As VBLibrary.VB6TextBox
    Public WithEvents txUFTe2 As VBLibrary.VB6TextBox
    Public WithEvents txMunicTe2 As VBLibrary.VB6TextBox
    Public WithEvents txBairroTe2 As VBLibrary.VB6TextBox
    Public WithEvents txCplTe2 As VBLibrary.VB6TextBox
    Public WithEvents txNroTe2 As VBLibrary.VB6TextBox
    Public WithEvents txRuaTe2 As VBLibrary.VB6TextBox
    Public WithEvents txNomeTe2 As VBLibrary.VB6TextBox
    Public WithEvents txeCepTe2 As VBLibrary.VB6MaskEdBox
    Public WithEvents txeTestem2CodMunicipio As VBLibrary.VB6MaskEdBox
	Public WithEvents Label72 As VBLibrary.VB6Label
	Public WithEvents Label51 As VBLibrary.VB6Label
	Public WithEvents Label52 As VBLibrary.VB6Label
	Public WithEvents Label53 As VBLibrary.VB6Label
    Public WithEvents Label54 As VBLibrary.VB6Label
    Public WithEvents Label55 As VBLibrary.VB6Label
    Public WithEvents Label56 As VBLibrary.VB6Label
    Public WithEvents Label57 As VBLibrary.VB6Label
    Public WithEvents Label58 As VBLibrary.VB6Label
    Public WithEvents Label59 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage6 As System.Windows.Forms.TabPage
	Public WithEvents SSTab2 As VBLibrary.VB6SSTab
	Public WithEvents SSTab2_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cmdCustos As VBLibrary.VB6CommandButton
    Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
	Public WithEvents SSTab2_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Label64 As VBLibrary.VB6Label
    Public WithEvents Label63 As VBLibrary.VB6Label
    Public WithEvents Label62 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage7 As System.Windows.Forms.TabPage
	Public WithEvents Frame17 As VBLibrary.VB6Frame
    Public WithEvents SSTab3 As VBLibrary.VB6SSTab
	Public WithEvents SSTab3_TabPage0 As System.Windows.Forms.TabPage
#End Region
End Class
