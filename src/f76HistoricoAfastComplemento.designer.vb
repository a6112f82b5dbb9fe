Partial Friend Class f76HistoricoAfastComplemento
    Inherits VBLibrary.VB6Form

    Private components As System.ComponentModel.IContainer
    Public opTpRegistrador As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opESIndCatParcial As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public txtTipoTexto As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
    Public opMorte As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opRegPol As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opAfast As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opAposentado As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opArea As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opTpPrev As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opTpCAT As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opAcidDoenca As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public Label87 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
    Public WithEvents opTpRegistrador_000 As VBLibrary.VB6OptionButton
    Public WithEvents opTpRegistrador_001 As VBLibrary.VB6OptionButton
    Public WithEvents opESIndCatParcial_001 As VBLibrary.VB6OptionButton
    Public WithEvents opESIndCatParcial_000 As VBLibrary.VB6OptionButton
    Public WithEvents opAfast_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAfast_000 As VBLibrary.VB6OptionButton
    Public WithEvents opAposentado_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAposentado_000 As VBLibrary.VB6OptionButton
    Public WithEvents opArea_000 As VBLibrary.VB6OptionButton
    Public WithEvents opArea_001 As VBLibrary.VB6OptionButton
    Public WithEvents opTpPrev_003 As VBLibrary.VB6OptionButton
    Public WithEvents opTpPrev_002 As VBLibrary.VB6OptionButton
    Public WithEvents opTpPrev_001 As VBLibrary.VB6OptionButton
    Public WithEvents opTpPrev_000 As VBLibrary.VB6OptionButton
    Public WithEvents opTpCAT_002 As VBLibrary.VB6OptionButton
    Public WithEvents opTpCAT_001 As VBLibrary.VB6OptionButton
    Public WithEvents opTpCAT_000 As VBLibrary.VB6OptionButton
    Public WithEvents opAcidDoenca_002 As VBLibrary.VB6OptionButton
    Public WithEvents opAcidDoenca_000 As VBLibrary.VB6OptionButton
    Public WithEvents opAcidDoenca_001 As VBLibrary.VB6OptionButton
    Public WithEvents cmdPlst_021 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_019 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_013 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_006 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_009 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_005 As VBLibrary.VB6CommandButton
    Public WithEvents Label87_001 As VBLibrary.VB6Label
    Public WithEvents Label87_000 As VBLibrary.VB6Label
    Public WithEvents cmdPlst_003 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_004 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_002 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
    Public WithEvents opMorte_001 As VBLibrary.VB6OptionButton
    Public WithEvents opMorte_000 As VBLibrary.VB6OptionButton
    Public WithEvents opRegPol_001 As VBLibrary.VB6OptionButton
    Public WithEvents opRegPol_000 As VBLibrary.VB6OptionButton
    Public WithEvents cmdPlst_011 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_016 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_012 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_017 As VBLibrary.VB6CommandButton
    Public WithEvents txtTipoTexto_004 As VBLibrary.VB6TextBox
    Public WithEvents txtTipoTexto_003 As VBLibrary.VB6TextBox
    Public WithEvents txtTipoTexto_002 As VBLibrary.VB6TextBox
    Public WithEvents txtTipoTexto_001 As VBLibrary.VB6TextBox

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_000, cmdPlst_012, cmdPlst_017, cmdPlst_011, cmdPlst_016, cmdPlst_013, cmdPlst_003, cmdPlst_004, cmdPlst_002, cmdPlst_001, cmdPlst_006, cmdPlst_009, cmdPlst_005, cmdPlst_021, cmdPlst_019})
        opTpRegistrador = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTpRegistrador_000, opTpRegistrador_001})
        opESIndCatParcial = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opESIndCatParcial_001, opESIndCatParcial_000})
        txtTipoTexto = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)(New VBLibrary.VB6TextBox() {txtTipoTexto_004, txtTipoTexto_003, txtTipoTexto_002, txtTipoTexto_001})
        opMorte = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opMorte_001, opMorte_000})
        opRegPol = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opRegPol_001, opRegPol_000})
        opAfast = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAfast_001, opAfast_000})
        opAposentado = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAposentado_001, opAposentado_000})
        opArea = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opArea_000, opArea_001})
        opTpPrev = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTpPrev_003, opTpPrev_002, opTpPrev_001, opTpPrev_000})
        opTpCAT = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTpCAT_002, opTpCAT_001, opTpCAT_000})
        opAcidDoenca = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAcidDoenca_002, opAcidDoenca_000, opAcidDoenca_001})
        Label87 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {Label87_001, Label87_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
