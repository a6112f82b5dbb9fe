' Holds one part of a designer-generated form: control arrays for frames, buttons, option buttons
' and list boxes, plus private state shared by the form's other parts, namely handles to nine
' business objects, one changed flag per record kind, a loading flag, edit mode, branch number and
' active tab index.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = VBLibrary

Imports CR_URLCheck.Functions

Imports HMailLlib

Imports CRRelMgr80

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f77BRGDI_Cadastro
    Inherits VB6.VB6Form

    Private components As System.ComponentModel.IContainer

    Public frm As VB6.VB6ControlArray(Of VB6.VB6Frame)
    Public cmdPlst As VB6.VB6ControlArray(Of VB6.VB6CommandButton)
    Public optRelatorios As VB6.VB6ControlArray(Of VB6.VB6OptionButton)
    Public lstSimuladoAnexos As VB6.VB6ControlArray(Of VB6.VB6ListBox)
    Public frmOptPrese As VB6.VB6ControlArray(Of VB6.VB6Frame)
    Public OptTpReuPresenca As VB6.VB6ControlArray(Of VB6.VB6OptionButton)
    Public lstReuAnexos As VB6.VB6ControlArray(Of VB6.VB6ListBox)
    Public optTpReu As VB6.VB6ControlArray(Of VB6.VB6OptionButton)
    Public optAtivconcluida As VB6.VB6ControlArray(Of VB6.VB6OptionButton)

#Region " Variaveis Internas "

    Dim lfLoading As Boolean

    ''' <summary>
    ''' Declared without bounds, so it is Nothing until it is sized with ReDim.
    ''' </summary>
    Dim TabLotac() As String

    ''' <summary>
    ''' Int16 limits this mode value to -32768 through 32767.
    ''' </summary>
    Dim liModoEdicao As Int16

    Dim iNroFilial As Int16

    'Controles de classe
    Dim oCadastro As Saude.o77SauBrgCadastro
    ''' <summary>
    ''' Each of these object handles is Nothing until assigned.
    ''' </summary>
    Dim oCadAux As Saude.o77SauBrgCadAux
    Dim oMembros As Saude.o77SauBrgMembro
    Dim oAtividade As Saude.o77SauBrgAtividade
    Dim oCalendario As Saude.o77SauBrgCalendario
    Dim oReuniao As Saude.o77SauBrgReuniao
    Dim oPresenca As Saude.o77SauBrgPresenca
    Dim oSimulado As Saude.o77SauBrgSimulado
    Dim oSimuladoPart As Saude.o77SauBrgSimulPart

    'Controle de IU
    Dim vSeq As Integer


    ''' <summary>
    ''' Every changed flag starts False and stays so until code sets it.
    ''' </summary>
    Dim vMudouBrigada As Boolean
    Dim vMudouCadAux As Boolean
    Dim vMudouMembro As Boolean
    Dim vMudouAtividade As Boolean
    Dim vMudouCalendario As Boolean
    Dim vMudouReuniao As Boolean
    Dim vMudouPresenca As Boolean
    Dim vMudouSimulado As Boolean

    Dim vAbaAtiva As Integer
    Dim P_CodPessoa As Integer

    '--DESCRIÇÃO DO SIMULADO


#End Region


End Class
