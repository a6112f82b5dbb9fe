Partial Class f76ConsultaAgenda
    Inherits VBLibrary.VB6Form

    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label27 As VBLibrary.VB6Label
    Public WithEvents lblNomeMedico As VBLibrary.VB6Label
    Public WithEvents Label34 As VBLibrary.VB6Label
    Public WithEvents lblEncaminhamento As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents txRestrRet As VBLibrary.VB6TextBox
    Public WithEvents lstProvid As VBLibrary.VB6ListBox
    Public WithEvents cmdIncProvid As VBLibrary.VB6CommandButton
    Public WithEvents cmdExcProvid As VBLibrary.VB6CommandButton
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Shape2 As VBLibrary.VB6Shape
    Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents frFarmacia As VBLibrary.VB6Frame
    Public WithEvents cmdPlst_004 As VBLibrary.VB6CommandButton
    Public WithEvents txFarmacia As VBLibrary.VB6TextBox
    Public WithEvents cmdExcMedic As VBLibrary.VB6CommandButton
    Public WithEvents cmdInclMedic As VBLibrary.VB6CommandButton
    Public WithEvents grComposFarm As VBLibrary.VB6MSFlexGrid
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents CRFoto1 As CRFotoMgr.CRFoto
End Class
