Imports VBLibrary
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F77Piram_Cadastro
    Inherits VBLibrary.VB6Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public frm As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Frame)
    Public opTipo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public WithEvents frm_014 As VBLibrary.VB6Frame
    Public WithEvents opTipo_002 As VBLibrary.VB6OptionButton
    Public WithEvents opTipo_001 As VBLibrary.VB6OptionButton
    Public WithEvents opTipo_000 As VBLibrary.VB6OptionButton
    Public WithEvents frm_024 As VBLibrary.VB6Frame
    Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
    Public WithEvents frm_025 As VBLibrary.VB6Frame

    Private lfLoading As Boolean
    Private TabLotac() As String
    Private lsUsrPrivInd As String = ""
    Private liModoEdicao As Short
    Private iNroFilial As Short
    Private oCadastro As o77PiramCad
    Private oPiramAcao As o77PiramAcao
    Private oPiramClas As o77PiramClas
    Private oPiramDet As o77PiramDet
    Private oPiramLocal As o77PiramLocal
    Private oPiramNatureza As o77PiramNatureza
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    Private LotacMask As String = ""
    Private Lotacformat As String = ""
    Private vSeq As Integer
    Private P_CodPessoaEmit As Integer
    Private P_CodPessoaRespCad As Integer
    Private P_CodPessoaRespAcao As Integer
    Private sCodPiramide As String = ""
    Private oCadastroCUP As o77CUPCad
    Private oCUPAcao As o77CUPAcao
    Private oCUPDet As o77CUPDet

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        frm = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Frame)(New VBLibrary.VB6Frame() {frm_014, frm_024, frm_025})
        opTipo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTipo_002, opTipo_001, opTipo_000})
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_001, cmdPlst_000})
        MyBase.ObjectIsInitializing = False
    End Sub
End Class
