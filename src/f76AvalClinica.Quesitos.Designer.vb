Imports VBLibrary

Partial Class f76AvalClinica
    Inherits VB6Form

    Public WithEvents txRespDecimal As VB6TextBox
    Public WithEvents Label10 As VB6Label
    Public WithEvents frRespCodigo As VB6Frame
    Public WithEvents cmdPLst_005 As VB6CommandButton
    Public WithEvents txTituloColuna As VB6TextBox
    Public WithEvents lblTituloColuna As VB6Label
    Public WithEvents Label3 As VB6Label
    Public WithEvents TWFuncao As VB6TreeView
    Public WithEvents cmdAtlTela As VB6CommandButton
    Public WithEvents chkAtlTela As VB6CheckBox
    Public WithEvents cmdSalvaAvl As VB6CommandButton

    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR

End Class
