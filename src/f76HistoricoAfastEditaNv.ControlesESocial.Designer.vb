Imports VBLibrary

Partial Class f76HistoricoAfastEditaNv
#Region "Código gerado pelo Windows Form Designer"
    Inherits VB6Form

    Public WithEvents txeData As VB6MaskEdBox
    Public WithEvents Label16 As VB6Label
    Public WithEvents Label14 As VB6Label
    Public WithEvents Label12 As VB6Label
    Public WithEvents Label10 As VB6Label
    Public WithEvents txTipoAfastamento As VB6TextBox
    Public WithEvents txObservacao As VB6TextBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents txeDataDocumento As VB6MaskEdBox
    Public WithEvents txeDataRetroativa As VB6MaskEdBox
    Public WithEvents Label30 As VB6Label
    Public WithEvents Label29 As VB6Label
    Public WithEvents Label28 As VB6Label
    Public WithEvents lblPerLicMat As VB6Label
    Public WithEvents Label17 As VB6Label
    Public WithEvents lblTpAfast As VB6Label
    Public WithEvents Label6 As VB6Label
    Public WithEvents Label8 As VB6Label
    Public WithEvents chkIntegraESocial As VB6CheckBox
    Public WithEvents frIntegraESocial As VB6Frame
    Public WithEvents chkESIndAfastMesmoMtv As VB6CheckBox
    Public WithEvents SSTab1 As VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents frESCodMotivoAnterior As VB6Frame
    Public WithEvents txProcesso As VB6TextBox
    Public WithEvents cmdPlst1_011 As VB6CommandButton
    Public WithEvents Frame6 As VB6Frame
    Public WithEvents opAltMotivo_002 As VB6OptionButton
    Public WithEvents opAltMotivo_001 As VB6OptionButton
    Public WithEvents opAltMotivo_000 As VB6OptionButton
    Public WithEvents txESCodMotivoAnterior As VB6TextBox
    Public WithEvents cmdPlst1_009 As VB6CommandButton
    Public WithEvents txeESDtAltMotivo As VB6MaskEdBox
    Public WithEvents Label31 As VB6Label
    Public WithEvents Label25 As VB6Label
    Public WithEvents lbESCodMotivoAnterior As VB6Label
    Public WithEvents Label24 As VB6Label
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents frESCessaoCNPJCessionario As VB6Frame
    Public WithEvents txeESCessaoCNPJCessionario As VB6MaskEdBox
    Public WithEvents Label79 As VB6Label
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents frESMSSindCNPJSindicato As VB6Frame
    Public WithEvents frESMSSindInfoOnus As VB6Frame
    Public WithEvents opESMSindInfoOnus_002 As VB6OptionButton
    Public WithEvents opESMSindInfoOnus_001 As VB6OptionButton
    Public WithEvents opESMSindInfoOnus_000 As VB6OptionButton
    Public WithEvents txeESMSindCNPJSindicato As VB6MaskEdBox
    Public WithEvents Label23 As VB6Label
    Public WithEvents Frame3 As VB6Frame
    Public WithEvents cmdPlst1_010 As VB6CommandButton
    Public WithEvents txTipoMovimento As VB6TextBox
    Public WithEvents txtObservacaoDoc As VB6TextBox
    Public WithEvents lblTipoMovimento As VB6Label
    Public WithEvents Label27 As VB6Label
    Public WithEvents Label26 As VB6Label
    Public WithEvents chkAtestSCtrPatr As VB6CheckBox
    Public WithEvents frESMEMandElet As VB6Frame
    Public WithEvents VB6Frame2 As VB6Frame
    Public WithEvents opESMEIndRemunCargo_001 As VB6OptionButton
    Public WithEvents opESMEIndRemunCargo_000 As VB6OptionButton
    Public WithEvents txeESMECnpjMandElet As VB6MaskEdBox
    Public WithEvents VB6Label1 As VB6Label
    Public WithEvents VB6Label2 As VB6Label
    Public WithEvents VB6Frame3 As VB6Frame
    Public WithEvents opESCessaoRespRemun_001 As VB6OptionButton
    Public WithEvents opESCessaoRespRemun_000 As VB6OptionButton
#End Region
End Class
