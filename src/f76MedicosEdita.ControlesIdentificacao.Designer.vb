Partial Class f76MedicosEdita
	Inherits VBLibrary.VB6Form

    Public WithEvents cmdPlist_002 As VBLibrary.VB6CommandButton
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents txNacionalidade As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_001 As VBLibrary.VB6CommandButton
    Public WithEvents txeDtNascimento As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDIDtEmissao As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDINumero As VBLibrary.VB6MaskEdBox
    Public WithEvents txeCPFNumeroDigito As VBLibrary.VB6MaskEdBox
    Public WithEvents txeNIS As VBLibrary.VB6MaskEdBox
    Public WithEvents Label33 As VBLibrary.VB6Label
    Public WithEvents lbEspecMedica As VBLibrary.VB6Label
    Public WithEvents Label32 As VBLibrary.VB6Label
    Public WithEvents Label31 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label25 As VBLibrary.VB6Label
    Public WithEvents Label24 As VBLibrary.VB6Label
    Public WithEvents Label23 As VBLibrary.VB6Label
    Public WithEvents Label45 As VBLibrary.VB6Label
    Public WithEvents Label44 As VBLibrary.VB6Label
    Public WithEvents Label43 As VBLibrary.VB6Label
    Public WithEvents Label42 As VBLibrary.VB6Label
    Public WithEvents Label22 As VBLibrary.VB6Label
    Public WithEvents Label29 As VBLibrary.VB6Label
    Public WithEvents lblNacion As VBLibrary.VB6Label
    Public WithEvents Label26 As VBLibrary.VB6Label
End Class
