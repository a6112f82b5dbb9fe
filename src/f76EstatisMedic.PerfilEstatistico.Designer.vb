Partial Friend Class f76EstatisMedic
    Inherits VBLibrary.VB6Form
#Region "Código gerado pelo Windows Form Designer"

    Public WithEvents cmdPList_006 As VBLibrary.VB6CommandButton
    Public WithEvents txColesterol As VBLibrary.VB6TextBox
    Public WithEvents cmdPList_005 As VBLibrary.VB6CommandButton
    Public WithEvents txTabagismo As VBLibrary.VB6TextBox
    Public WithEvents lblGlicemia As VBLibrary.VB6Label
    Public WithEvents lblColesterol As VBLibrary.VB6Label
    Public WithEvents lblTriglicerides As VBLibrary.VB6Label
    Public WithEvents lblTabagismo As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents frGrafico As VBLibrary.VB6Frame
    Public WithEvents chkGraf_009 As VBLibrary.VB6CheckBox
    Public WithEvents chkGraf_008 As VBLibrary.VB6CheckBox
    Public WithEvents chkGraf_007 As VBLibrary.VB6CheckBox
    Public WithEvents chkGraf_006 As VBLibrary.VB6CheckBox
    Public WithEvents chkGraf_005 As VBLibrary.VB6CheckBox
    Public WithEvents chkGraf_004 As VBLibrary.VB6CheckBox
    Public WithEvents chkGraf_003 As VBLibrary.VB6CheckBox
    Public WithEvents chkGraf_002 As VBLibrary.VB6CheckBox
    Public WithEvents chkGraf_001 As VBLibrary.VB6CheckBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
#End Region
End Class
