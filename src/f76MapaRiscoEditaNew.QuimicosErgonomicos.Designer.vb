Imports VBLibrary

Partial Friend Class f76MapaRiscoEditaNew
    Inherits VBLibrary.VB6Form
#Region "Código gerado pelo Windows Form Designer"

    Public WithEvents txFVibNivMed As VB6TextBox
    Public WithEvents txFVibNivToler As VB6TextBox
    Public WithEvents Label36 As VB6Label
    Public WithEvents Label37 As VB6Label
    Public WithEvents SSTab3_TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents Frame25 As VB6Frame
    Public WithEvents txFPreNivMed As VB6TextBox
    Public WithEvents txFPreNivToler As VB6TextBox
    Public WithEvents txePreTempoExp As VB6MaskEdBox
    Public WithEvents Label38 As VB6Label
    Public WithEvents Label39 As VB6Label
    Public WithEvents Label40 As VB6Label
    Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1_TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1_TabPage6 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1_TabPage7 As System.Windows.Forms.TabPage
    Public WithEvents Frame26 As VB6Frame
    Public WithEvents txMgm As VB6TextBox
    Public WithEvents txPPM As VB6TextBox
    Public WithEvents txSubsAtiva As VB6TextBox
    Public WithEvents txQNivMed As VB6TextBox
    Public WithEvents txQNivToler As VB6TextBox
    Public WithEvents Label16 As VB6Label
    Public WithEvents Label15 As VB6Label
    Public WithEvents Label27 As VB6Label
    Public WithEvents Label21 As VB6Label
    Public WithEvents Label22 As VB6Label
    Public WithEvents SSTab1_TabPage8 As System.Windows.Forms.TabPage
    Public WithEvents Frame27 As VB6Frame
    Public WithEvents Frame12 As VB6Frame
    Public WithEvents opGerAvaliado_000 As VB6OptionButton
    Public WithEvents opGerAvaliado_001 As VB6OptionButton
    Public WithEvents Frame13 As VB6Frame
    Public WithEvents opBioGravidade_000 As VB6OptionButton
    Public WithEvents opBioGravidade_001 As VB6OptionButton
    Public WithEvents opBioGravidade_002 As VB6OptionButton
    Public WithEvents SSTab1_TabPage9 As System.Windows.Forms.TabPage
    Public WithEvents Frame28 As VB6Frame
    Public WithEvents Frame8 As VB6Frame
    Public WithEvents opGerCausaEstresse_000 As VB6OptionButton
    Public WithEvents opGerCausaEstresse_001 As VB6OptionButton
    Public WithEvents Frame9 As VB6Frame
    Public WithEvents opGerCausaFadiga_001 As VB6OptionButton
    Public WithEvents opGerCausaFadiga_000 As VB6OptionButton
    Public WithEvents Frame10 As VB6Frame
    Public WithEvents opGerNecessIntervencao_000 As VB6OptionButton
    Public WithEvents opGerNecessIntervencao_001 As VB6OptionButton
    Public WithEvents Frame11 As VB6Frame
    Public WithEvents opGerNecessAfastamento_001 As VB6OptionButton
    Public WithEvents opGerNecessAfastamento_000 As VB6OptionButton
    Public WithEvents SSTab1_TabPage10 As System.Windows.Forms.TabPage
    Public WithEvents Frame29 As VB6Frame
    Public WithEvents frPotAcid As VB6Frame
    Public WithEvents opPotAcid_002 As VB6OptionButton
    Public WithEvents opPotAcid_001 As VB6OptionButton
    Public WithEvents opPotAcid_000 As VB6OptionButton
    Public WithEvents SSTab1_TabPage11 As System.Windows.Forms.TabPage
#End Region
End Class
