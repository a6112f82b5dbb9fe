' Designer-generated part of a form class that builds its control arrays and releases its
' components. The constructor calls InitializeComponents, which first runs InitializeComponent and
' then wraps the individual controls into indexed arrays. Dispose frees the component container
' before handing off to the base form.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports CRSelMat80
Imports ADODB
Imports CRRelMgr80
Imports CRCadPes80
Imports CRSelFilial80
Imports CR_URLCheck
Imports System.Data.SqlTypes
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class F77CUP_Cadastro
    Inherits VBLibrary.VB6Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public frm As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Frame)
    ''' <summary>
    ''' Index order is reversed from the names: opTipo(0) is opTipo_002 and opTipo(2) is opTipo_000.
    ''' </summary>
    Public opTipo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    ''' <summary>
    ''' cmdPlst(0) is cmdPlst_001 and cmdPlst(1) is cmdPlst_000.
    ''' </summary>
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
    Public WithEvents frm_025 As VBLibrary.VB6Frame

    Dim lfLoading As Boolean
    Dim TabLotac() As String
    Dim lsUsrPrivInd As String = ""
    Dim liModoEdicao As Short
    Dim iNroFilial As Short

    Dim oCadastro As o77CUPCad
    Dim oCUPAcao As o77CUPAcao
    Dim oCUPOrigem As o77CUPOrigem
    Dim oCUPDet As o77CUPDet
    Dim oCUPResp As o77CUPResp
    Dim oCUPTipoPlano As o77CUPTipoPlano

    Dim Report1 As New CRGerenciadorRelatorios
    Dim LotacMask As String = ""
    Dim Lotacformat As String = ""
    Dim vSeq As Integer

    Dim P_CodPessoaEmit As Integer
    Dim P_CodPessoaRespCad As Integer
    Dim sCodCUP As Integer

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

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is only disposed on an explicit Dispose call, and only if it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
