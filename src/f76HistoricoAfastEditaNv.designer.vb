<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f76HistoricoAfastEditaNv
	Inherits VBLibrary.VB6Form

	Private lfCancela As Short
	Private iTipoLicMat As Short

#Region "Windows Form Designer generated code "
	Private components As System.ComponentModel.IContainer
	Public opESMSindInfoOnus As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public cmdPlst1 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public opESIndCessao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public opAltMotivo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public opESIndEfeitoRetroativo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public opESMEIndRemunCargo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public opESCessaoRespRemun As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public opESCessaoInfoOnus As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public opCidPendInd As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public opESTpAcidenteTransito As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Friend WithEvents fraDocumento As System.Windows.Forms.GroupBox
	Friend WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
#End Region
End Class
