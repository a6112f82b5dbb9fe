Partial Friend Class f76PPPEdicao
    Inherits VBLibrary.VB6Form
#Region "Campos"
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents txMatrInicial As VBLibrary.VB6TextBox
    Public WithEvents cmdReset As VBLibrary.VB6CommandButton
    Public WithEvents cmdBusca As VBLibrary.VB6CommandButton
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents lblArgIni As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents cmdBuscaNome As VBLibrary.VB6CommandButton
    Public WithEvents txArgumento As VBLibrary.VB6TextBox
    Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents LWMatr As VBLibrary.VB6TreeView
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents lblNomeLotacao As VBLibrary.VB6Label
    Public WithEvents frAtendNR As VBLibrary.VB6Frame
    Public WithEvents cmdFrAtendNR As VBLibrary.VB6CommandButton
    Public WithEvents frAtenNR5 As VBLibrary.VB6Frame
    Public WithEvents frAtenNR4 As VBLibrary.VB6Frame
    Public WithEvents frAtenNR3 As VBLibrary.VB6Frame
    Public WithEvents frAtenNR2 As VBLibrary.VB6Frame
    Public WithEvents frAtenNR1 As VBLibrary.VB6Frame
    Public WithEvents Label20 As VBLibrary.VB6Label
    Public WithEvents Label19 As VBLibrary.VB6Label
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label16 As VBLibrary.VB6Label
#End Region
End Class
