Partial Friend Class f77CIPA_CadastroNewAtual
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	Public WithEvents txtDataVotacao As VBLibrary.VB6MaskEdBox
	Public WithEvents Label11 As VBLibrary.VB6Label
	Public WithEvents Frame2 As VBLibrary.VB6Frame
	Public WithEvents cmdMembros As VBLibrary.VB6CommandButton
	Public WithEvents cmdSipat As VBLibrary.VB6CommandButton
	Public WithEvents cmdPresenca As VBLibrary.VB6CommandButton
	Public WithEvents cmdAtaOrd As VBLibrary.VB6CommandButton
	Public WithEvents cmdAtaExtraOrd As VBLibrary.VB6CommandButton
	Public WithEvents cmdReuOrd As VBLibrary.VB6CommandButton
	Public WithEvents cmdAtividades As VBLibrary.VB6CommandButton
	Public WithEvents frProcessoEleitoral As VBLibrary.VB6Frame
	Public WithEvents Frame3 As VBLibrary.VB6Frame
	Public WithEvents txVotosNulos As VBLibrary.VB6TextBox
	Public WithEvents txVotosBrancos As VBLibrary.VB6TextBox
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
	Public WithEvents txCodAnteriorCIPA As VBLibrary.VB6TextBox
	Public WithEvents cmdCandidatos As VBLibrary.VB6CommandButton
	Public WithEvents cmdComiEle As VBLibrary.VB6CommandButton
	Public WithEvents cmdCronograma As VBLibrary.VB6CommandButton
	Public WithEvents lblNomAnteriorCIPA As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Frame1 As VBLibrary.VB6Frame
	Public WithEvents txeDataFim As VBLibrary.VB6MaskEdBox
	Public WithEvents txeDataInicio As VBLibrary.VB6MaskEdBox
	Public WithEvents Label10 As VBLibrary.VB6Label
	Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
	Public WithEvents txCodLotac As VBLibrary.VB6TextBox
	Public WithEvents txDescricao As VBLibrary.VB6TextBox
	Public WithEvents txCodCIPA As VBLibrary.VB6TextBox
	Public WithEvents cbFilial As VBLibrary.VB6ComboBox
	Public WithEvents lblLotacao As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents lbLotacao As VBLibrary.VB6Label
	Public WithEvents lbFilial As VBLibrary.VB6Label
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents grCIPA As VBLibrary.VB6MSFlexGrid
	Public WithEvents PL1 As CRPLst80.PL
#End Region 
End Class
