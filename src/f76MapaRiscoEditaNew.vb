' Declares the state of a designer-generated VB6-style form: Short and Boolean flags, String and
' TD_GHE arrays, Object fields, and Public groups of option buttons and command buttons.
#Region "Imports"

Imports VBLibrary
Imports VBLibrary.Financeiro
Imports VB = Microsoft.VisualBasic
Imports CRSegMgr80.CSeg
Imports ADODB

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class f76MapaRiscoEditaNew
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' The Short fields start at 0 and bDescarga starts at False, so any check made before they are
    ''' set sees those defaults.
    ''' </summary>
    Private lfCancela As Short
    Private lfModoEdicao As Short
    Private lfTbVz As Short
    Private lfLoading As Short
    Private bDescarga As Boolean

    ' Integração GSE
    ''' <summary>
    ''' Dim at class level declares a Private field. Like the other unbounded arrays, it stays
    ''' Nothing until a ReDim.
    ''' </summary>
    Dim vtGHE() As TD_GHE
    ''' <summary>
    ''' Calling UBound on either array before a ReDim throws, because an unbounded array field is
    ''' Nothing rather than empty.
    ''' </summary>
    Private vtCodLotacao() As String
    Private vtCodCargo() As String

    ''' <summary>
    ''' In VB.NET the single As Boolean clause types both names, so iInclGSELotacao is also Boolean
    ''' and starts False.
    ''' </summary>
    Private iInclGSELotacao, iInclGSECargo As Boolean

    ''' <summary>
    ''' All four names share the As Object clause, so each starts as Nothing and can hold a value of
    ''' any type.
    ''' </summary>
    Private copRuidoImpacto, copGerExp, copCalorDesc, copCalorAtiv As Object
    Private copPotAcid As Object
    Private bProcEnc, bDescrRisco, bDescrAmbiente As Boolean

    Private bNomeAmbiente As Boolean

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' These Public fields sit in a Friend class, so any code in the same assembly can reach them;
    ''' each stays Nothing until it is assigned.
    ''' </summary>
    Public opAbrangLotacao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opPotAcid As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opGerCausaEstresse As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optESTpInsc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opGerCausaFadiga As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opGerNecessIntervencao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opGerNecessAfastamento As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opGerAvaliado As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opBioGravidade As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opRadTipo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opCalorDesc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opCalorAtiv As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opRuidoImpacto As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opLocalAmbiente As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opGerExp As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opAbrangCargo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

End Class
