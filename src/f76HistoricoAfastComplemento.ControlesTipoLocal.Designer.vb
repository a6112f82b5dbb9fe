Imports VBLibrary

Partial Friend Class f76HistoricoAfastComplemento
  Inherits VB6Form
#Region "Controles Visuais"

  Public WithEvents txeDataEmissaoCAT As VB6MaskEdBox
  Public WithEvents Label37 As VB6Label
  Public WithEvents Label41 As VB6Label
  Public WithEvents Label3 As VB6Label
  Public WithEvents Label60 As VB6Label
  Public WithEvents Label2 As VB6Label
  Public WithEvents Label31 As VB6Label
  Public WithEvents Label30 As VB6Label
  Public WithEvents Label28 As VB6Label
  Public WithEvents Label27 As VB6Label
  Public WithEvents Label21 As VB6Label
  Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
  Public WithEvents txtpESInscLocal As VB6TextBox
  Public WithEvents txnrESInscLocal As VB6TextBox
  Public WithEvents txCodPostal As VB6TextBox
  Public WithEvents txCodPais As VB6TextBox
  Public WithEvents txCodLotac As VB6TextBox
  Public WithEvents txESDenLogradouro As VB6TextBox
  Public WithEvents txESBairro As VB6TextBox
  Public WithEvents txESComplemento As VB6TextBox
  Public WithEvents txESNrLogradouro As VB6TextBox
  Public WithEvents txESDescLogradouro As VB6TextBox
  Public WithEvents txESTpLogradouro As VB6TextBox
  Public WithEvents txDetalhamLocal As VB6TextBox
  Public WithEvents txEspecifLocal As VB6TextBox
  Public WithEvents txMunicLocal As VB6TextBox
  Public WithEvents txUFLocal As VB6TextBox
  Public WithEvents txLocAcid As VB6TextBox
  Public WithEvents txeCGCLocal As VB6MaskEdBox
  Public WithEvents txeESCEP As VB6MaskEdBox
  Public WithEvents txeCodMunicipio As VB6MaskEdBox
  Public WithEvents Label87_003 As VB6Label
  Public WithEvents Label87_002 As VB6Label
  Public WithEvents lblPais As VB6Label
  Public WithEvents Label135 As VB6Label
  Public WithEvents Label113 As VB6Label
  Public WithEvents Label8 As VB6Label
  Public WithEvents lblLotac As VB6Label
  Public WithEvents Label70 As VB6Label
  Public WithEvents Label69 As VB6Label
  Public WithEvents Label68 As VB6Label
  Public WithEvents Label67 As VB6Label
  Public WithEvents Label65 As VB6Label
  Public WithEvents Label38 As VB6Label
  Public WithEvents Label29 As VB6Label
  Public WithEvents lblEspecifLocal As VB6Label
  Public WithEvents Label25 As VB6Label
  Public WithEvents Label24 As VB6Label
  Public WithEvents Label22 As VB6Label
#End Region
End Class
