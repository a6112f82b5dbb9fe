Partial Class f76HistoricoAfastComplemento
    Inherits VBLibrary.VB6Form

    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label61 As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Frame12 As VBLibrary.VB6Frame
    Public WithEvents txTipoAfastamento As VBLibrary.VB6TextBox
    Public WithEvents txExibeNome As VBLibrary.VB6TextBox
    Public WithEvents txNroMatric As VBLibrary.VB6TextBox
    Public WithEvents txFilialCGC As VBLibrary.VB6TextBox
    Public WithEvents txeData As VBLibrary.VB6MaskEdBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label23 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents cmdImprime As VBLibrary.VB6CommandButton
    Public WithEvents cmdSalva As VBLibrary.VB6CommandButton
    Public WithEvents cmdCancel As VBLibrary.VB6CommandButton
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cbIniciativaCAT As VBLibrary.VB6ComboBox
    Public WithEvents frContratante As VBLibrary.VB6Frame
    Public WithEvents txeNrRegistradorCNPJ As VBLibrary.VB6MaskEdBox
    Public WithEvents txeNrRegistradorCPF As VBLibrary.VB6MaskEdBox
    Public WithEvents cbTpRegistrador As VBLibrary.VB6ComboBox
    Public WithEvents Frame14 As VBLibrary.VB6Frame
    Public WithEvents Frame13 As VBLibrary.VB6Frame
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents txNroCAT As VBLibrary.VB6TextBox
    Public WithEvents Frame10 As VBLibrary.VB6Frame
    Public WithEvents txeUltDiaTrab As VBLibrary.VB6MaskEdBox
    Public WithEvents Label26 As VBLibrary.VB6Label
    Public WithEvents txHrTrab As VBLibrary.VB6TextBox
    Public WithEvents Frame8 As VBLibrary.VB6Frame
    Public WithEvents Frame7 As VBLibrary.VB6Frame
    Public WithEvents Frame6 As VBLibrary.VB6Frame
    Public WithEvents Frame4 As VBLibrary.VB6Frame
    Public WithEvents txESNrCatOrigem As VBLibrary.VB6TextBox
    Public WithEvents txeDtObito As VBLibrary.VB6MaskEdBox
    Public WithEvents txeESDtCatOrigem As VBLibrary.VB6MaskEdBox
    Public WithEvents Label74 As VBLibrary.VB6Label
    Public WithEvents Label73 As VBLibrary.VB6Label
    Public WithEvents Frame3 As VBLibrary.VB6Frame
End Class
