Imports VBLibrary

Partial Friend Class f76MapaRiscoEditaNew
    Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
    Public WithEvents lblCodCargo As VB6Label
    Public WithEvents lblNomeCargo As VB6Label
    Public WithEvents SSTab2 As VB6SSTab
    Public WithEvents SSTab2_TabPage0 As TabPage
    Public WithEvents Frame33 As VB6Frame
    Public WithEvents chkHierarquiaMedProtColetiva As VB6CheckBox
    Public WithEvents Frame18 As VB6Frame
    Public WithEvents chkRiscoIntASO As VB6CheckBox
    Public WithEvents chkRiscoIntPPP As VB6CheckBox
    Public WithEvents chkRiscoIntEsocial As VB6CheckBox
    Public WithEvents Frame17 As VB6Frame
    Public WithEvents cmdPLst_006 As VB6CommandButton
    Public WithEvents txCodGpsVinculada As VB6TextBox
    Public WithEvents lblGPS As VB6Label
    Public WithEvents Frame16 As VB6Frame
    Public WithEvents opLocalAmbiente_000 As VB6OptionButton
    Public WithEvents opLocalAmbiente_001 As VB6OptionButton
    Public WithEvents Label6 As VB6Label
    Public WithEvents SSTab2_TabPage1 As TabPage
    Public WithEvents Label48 As VB6Label
    Public WithEvents txDescrRisco As VB6TextBox
    Public WithEvents SSTab2_TabPage2 As TabPage
    Public WithEvents Label49 As VB6Label
    Public WithEvents txDescrAmbiente As VB6TextBox
    Public WithEvents Label50 As VB6Label
    Public WithEvents Frame34 As VB6Frame
    Public WithEvents txLimTol As VB6TextBox
    Public WithEvents Label51 As VB6Label
    Public WithEvents Label2 As VB6Label
    Public WithEvents frContratante As VB6Frame
    Public WithEvents optESTpInsc_001 As VB6OptionButton
    Public WithEvents optESTpInsc_000 As VB6OptionButton
    Public WithEvents optESTpInsc_002 As VB6OptionButton
    Public WithEvents MskNrInsc As VB6MaskEdBox
    Public WithEvents Label55 As VB6Label
    Public WithEvents txNomeAmbiente As VB6TextBox
    Public WithEvents Label52 As VB6Label
#End Region
End Class
