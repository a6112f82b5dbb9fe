Partial Friend Class f77BRGDI_Cadastro
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	Public WithEvents grdCalendario As VBLibrary.VB6MSFlexGrid
	Public WithEvents SSTab2_TabPage3 As System.Windows.Forms.TabPage
	Public WithEvents frmReunioes As VBLibrary.VB6Frame
	Public WithEvents frm_014 As VBLibrary.VB6Frame
	Public WithEvents picBoxReunioes As System.Windows.Forms.PictureBox
	Public WithEvents Command1 As VBLibrary.VB6CommandButton
	Public WithEvents lstReuAnexos_000 As VBLibrary.VB6ListBox
	Public WithEvents cmdAtaReu As VBLibrary.VB6CommandButton
	Public WithEvents cmdRemovAnexoReu As VBLibrary.VB6CommandButton
	Public WithEvents cmdAdicAnexoReu As VBLibrary.VB6CommandButton
	Public WithEvents frm_012 As VBLibrary.VB6Frame
	Public WithEvents cmdPlst_006 As VBLibrary.VB6CommandButton
	Public WithEvents optTpReu_000 As VBLibrary.VB6OptionButton
	Public WithEvents optTpReu_001 As VBLibrary.VB6OptionButton
	Public WithEvents mskDtReuOrd As VBLibrary.VB6MaskEdBox
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents lblReuOrd As VBLibrary.VB6Label
	Public WithEvents grdReunioes As VBLibrary.VB6MSFlexGrid
	Public WithEvents SSTab2_TabPage4 As System.Windows.Forms.TabPage
	Public WithEvents frmPresencas As VBLibrary.VB6Frame
	Public WithEvents frmOptPrese_000 As VBLibrary.VB6Frame
	Public WithEvents optPresenteNao As VBLibrary.VB6OptionButton
	Public WithEvents optPresenteSim As VBLibrary.VB6OptionButton
	Public WithEvents frm_016 As VBLibrary.VB6Frame
	Public WithEvents txtMembroPresenca As VBLibrary.VB6TextBox
	Public WithEvents txtNrReuPres As VBLibrary.VB6TextBox
	Public WithEvents txtDescPresenca As VBLibrary.VB6TextBox
	Public WithEvents txtFuncPresenca As VBLibrary.VB6TextBox
	Public WithEvents mskDtReuPresenca As VBLibrary.VB6MaskEdBox
	Public WithEvents Label27 As VBLibrary.VB6Label
	Public WithEvents Label28 As VBLibrary.VB6Label
	Public WithEvents Label29 As VBLibrary.VB6Label
	Public WithEvents Label30 As VBLibrary.VB6Label
	Public WithEvents Label31 As VBLibrary.VB6Label
	Public WithEvents frm_015 As VBLibrary.VB6Frame
	Public WithEvents chkMarcaTodos As VBLibrary.VB6CheckBox
	Public WithEvents grdPresencaMembro As VBLibrary.VB6MSFlexGrid
	Public WithEvents frm_000 As VBLibrary.VB6Frame
	Public WithEvents OptTpReuPresenca_002 As VBLibrary.VB6OptionButton
	Public WithEvents OptTpReuPresenca_001 As VBLibrary.VB6OptionButton
	Public WithEvents OptTpReuPresenca_000 As VBLibrary.VB6OptionButton
	Public WithEvents grdPresencaReu As VBLibrary.VB6MSFlexGrid
	Public WithEvents SSTab2_TabPage5 As System.Windows.Forms.TabPage
	Public WithEvents frmSimulado As VBLibrary.VB6Frame
	Public WithEvents frm_021 As VBLibrary.VB6Frame
	Public WithEvents lstSimuladoAnexos_000 As VBLibrary.VB6ListBox
	Public WithEvents cmdExportaAnexoSimu As VBLibrary.VB6CommandButton
	Public WithEvents cmdAdicAnexoSimu As VBLibrary.VB6CommandButton
	Public WithEvents cmdRemovAnexoSimu As VBLibrary.VB6CommandButton
	Public WithEvents cmdDescAtaSimulado As VBLibrary.VB6CommandButton
	Public WithEvents frm_022 As VBLibrary.VB6Frame
	Public WithEvents mskDtSimulado As VBLibrary.VB6MaskEdBox
	Public WithEvents frm_019 As VBLibrary.VB6Frame
#End Region 
End Class
