Imports VBLibrary

Partial Friend Class f76EquipSegurancaEdita
    Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
    Public WithEvents chkDesabilitada As VB6CheckBox
    Public WithEvents cmdIncProx As VB6CommandButton
	Public WithEvents cmdPlst_002 As VB6CommandButton
	Public WithEvents txTipoQuantidade As VB6TextBox
	Public WithEvents cmdPlst_001 As VB6CommandButton
	Public WithEvents txCodFabricante As VB6TextBox
	Public WithEvents txNroCA As VB6TextBox
	Public WithEvents txNroCRF As VB6TextBox
	Public WithEvents txNroCRI As VB6TextBox
	Public WithEvents Frame1 As VB6Frame
	Public WithEvents opTpValidade_001 As VB6OptionButton
	Public WithEvents opTpValidade_000 As VB6OptionButton
	Public WithEvents txValidade As VB6TextBox
	Public WithEvents txTipEquip As VB6TextBox
	Public WithEvents txDenominacao As VB6TextBox
	Public WithEvents txCodEquip As VB6TextBox
	Public WithEvents cmdPlst_000 As VB6CommandButton
	Public WithEvents txObservacao As VB6TextBox
	Public WithEvents txeValidadeCRF As VB6MaskEdBox
	Public WithEvents txeValidadeCRI As VB6MaskEdBox
	Public WithEvents txeValidadeCA As VB6MaskEdBox
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents txeUltAfericao As VB6MaskEdBox
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents lblTipoEquipamento As VB6Label
	Public WithEvents lblTipoQuantidade As VB6Label
	Public WithEvents Label10 As VB6Label
	Public WithEvents lblUltAfericao As VB6Label
	Public WithEvents lblFabricante As VB6Label
	Public WithEvents Label1 As VB6Label
	Public WithEvents Label11 As VB6Label
	Public WithEvents Label8 As VB6Label
	Public WithEvents Label28 As VB6Label
	Public WithEvents Label29 As VB6Label
	Public WithEvents Label30 As VB6Label
	Public WithEvents Label31 As VB6Label
	Public WithEvents lblValidade As VB6Label
	Public WithEvents Label14 As VB6Label
	Public WithEvents Label13 As VB6Label
	Public WithEvents Label12 As VB6Label
	Public WithEvents Label2 As VB6Label
	Public WithEvents txDescrEquip As VB6TextBox
	Public WithEvents frMangueira As VB6Frame
	Public WithEvents txMangueira As VB6TextBox
	Public WithEvents Frame5 As VB6Frame
    Public WithEvents opMangTpValidadeTH_001 As VB6OptionButton
    Public WithEvents opMangTpValidadeTH_000 As VB6OptionButton
    Public WithEvents txMangValidadeTH As VB6TextBox
    Public WithEvents Frame6 As VB6Frame
    Public WithEvents opMangTpValidadeInspecao_000 As VB6OptionButton
	Public WithEvents opMangTpValidadeInspecao_001 As VB6OptionButton
	Public WithEvents txMangValidadeInspecao As VB6TextBox
	Public WithEvents Label6 As VB6Label
	Public WithEvents Label7 As VB6Label
	Public WithEvents Label9 As VB6Label
#End Region
End Class
