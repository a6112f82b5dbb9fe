Imports VB = Microsoft.VisualBasic
Imports ADODB

Partial Friend Class f77BRGDI_Cadastro
    Inherits VBLibrary.VB6Form

    'Required by the Windows Form Designer

    'Flag que indica se o usuário logado tem privilégios de inclusão ou se é só
    'de leitura
    Dim lsUsrPrivInd As String = ""

    ''' <summary>
    ''' Each form instance creates its own report manager when the form is constructed.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    'Máscara de formatação da lotação
    Dim LotacMask As String = ""
    Dim Lotacformat As String = ""

    'Descrição do simulado - guarda aqui pra nao perder a informação, já
    'que, ao incluir, esta informação é apagada
    Public P_DescricaoSimulado As String = ""

    Public WithEvents frm_018 As VBLibrary.VB6Frame
    Public WithEvents frm_020 As VBLibrary.VB6Frame
    Public WithEvents cmdPlst_005 As VBLibrary.VB6CommandButton
    Public WithEvents frm_024 As VBLibrary.VB6Frame
    Public WithEvents frm_023 As VBLibrary.VB6Frame

    ''' <summary>
    ''' The base constructor runs first. InitializeComponents then creates the controls and builds
    ''' the control arrays in that order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        frm = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Frame)(New VBLibrary.VB6Frame() {frm_026, frm_013, frm_017, frm_028, frm_029, frm_025, frm_024, frm_023, frm_021, frm_022, frm_019, frm_018, frm_020, frm_016, frm_015, frm_000, frm_014, frm_012, frm_009, frm_010, frm_011, frm_007, frm_008, frm_006, frm_002, frm_003, frm_005, frm_004, frm_027, frm_001})
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_007, cmdPlst_000, cmdPlst_001, cmdPlst_005, cmdPlst_006, cmdPlst_004, cmdPlst_003, cmdPlst_002})
        optRelatorios = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optRelatorios_003, optRelatorios_002, optRelatorios_001, optRelatorios_000})
        lstSimuladoAnexos = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6ListBox)(New VBLibrary.VB6ListBox() {lstSimuladoAnexos_000})
        frmOptPrese = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Frame)(New VBLibrary.VB6Frame() {frmOptPrese_000})
        OptTpReuPresenca = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {OptTpReuPresenca_002, OptTpReuPresenca_001, OptTpReuPresenca_000})
        lstReuAnexos = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6ListBox)(New VBLibrary.VB6ListBox() {lstReuAnexos_000})
        optTpReu = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optTpReu_000, optTpReu_001})
        optAtivconcluida = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optAtivconcluida_001, optAtivconcluida_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws.
        ' When disposing is False, only the base cleanup runs and components is left alone.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
