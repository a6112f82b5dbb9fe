Partial Friend Class f77MapaRiscoIndivEditaNew
    Inherits VBLibrary.VB6Form

    Public WithEvents txCausaRisco As VBLibrary.VB6TextBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage12 As System.Windows.Forms.TabPage
    Public WithEvents Frame31 As VBLibrary.VB6Frame
    Public WithEvents txObserv As VBLibrary.VB6TextBox
    Public WithEvents SSTab1_TabPage13 As System.Windows.Forms.TabPage
    Public WithEvents Frame32 As VBLibrary.VB6Frame
    Public WithEvents cmdInclui As VBLibrary.VB6CommandButton
    Public WithEvents cmdExclui As VBLibrary.VB6CommandButton
    Public WithEvents grEquip As VBLibrary.VB6MSFlexGrid
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents frRiscos As VBLibrary.VB6Frame
    Public WithEvents cbGrupoRisco As VBLibrary.VB6ComboBox
    Public WithEvents txCodRisco As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents lblNomeRisco As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label31 As VBLibrary.VB6Label
    Public WithEvents Label30 As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents TWMpRsc As VBLibrary.VB6TreeView
    Public WithEvents lblNomeCargo As VBLibrary.VB6Label
    Public WithEvents lblCodCargo As VBLibrary.VB6Label
    Public WithEvents lblCodLotacao As VBLibrary.VB6Label
    Public WithEvents lblNomeLotacao As VBLibrary.VB6Label
    Public WithEvents Label50 As VBLibrary.VB6Label
End Class
