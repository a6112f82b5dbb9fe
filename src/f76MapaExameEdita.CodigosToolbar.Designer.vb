Partial Class f76MapaExameEdita
    Inherits VBLibrary.VB6Form

    Public WithEvents txRsc1e2 As VBLibrary.VB6TextBox
    Public WithEvents txRsc3e4 As VBLibrary.VB6TextBox
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
    Public WithEvents txCodExame As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
    Public WithEvents txCodLotacao As VBLibrary.VB6TextBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents lblGSECargo As VBLibrary.VB6Label
    Public WithEvents lblGSELotacao As VBLibrary.VB6Label
    Public WithEvents lblNomeExame As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents lblCodLotacao As VBLibrary.VB6Label
    Public WithEvents lblNomeLotacao As VBLibrary.VB6Label
    Public WithEvents lblCodCargo As VBLibrary.VB6Label
    Public WithEvents lblNomeCargo As VBLibrary.VB6Label
End Class
