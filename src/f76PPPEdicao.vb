Option Explicit On

Imports VBLibrary
Imports VBLibrary.VBUtil

Imports CRBasTel80 = CRLib80

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f76PPPEdicao
    Inherits VB6Form

    'Objeto com funções de acesso à tabela de cabeçalho do PPP
    ''' <summary>
    ''' True while the form sets fields from code; sLimpaTela keeps it set for its whole run.
    ''' </summary>
    Private lfLoading As Boolean
    Private liNroFilial As Short
    Private liModoBusca As Short
    Private llMatrF As Integer
    Private iTipoBusca As Short
    Private iModoNome As Short
    Private LWMatrItem As VB6Node

    Private lfModoEdicao As Short
    Private iNroFilial As Short
    Private lCodPessoaE As Integer

    Private vt_TabGratif() As TD_TabGratif
    Private vt_VigGratif() As TD_VigGratif
    Private vt_GratifGer() As TD_GratifGer

    ''10/08/2011

    ''' <summary>
    ''' Empties the record-entry fields only. The search filters (cbFilial, cbTpPess, txMatrInicial,
    ''' txQuantos, txArgumento) and the LWMatr tree are not touched, so a search can be run again
    ''' after a clear.
    ''' </summary>
    Private Sub sLimpaTela()
        ' lfLoading stays True for every assignment below, so code that checks it can treat these
        ' changes as a load and not as user edits.
        lfLoading = True

        ' The ID box and its name label are cleared together, so no name is left showing for an ID
        ' that is gone.
        Me.txMatr.Text = ""
        Me.lblNomeCol.Caption = ""

        '17/04/2012
        lCodPessoaE = 0
        ' Along with lCodPessoaE set to zero just above, this clears the whole dismissal
        ' selection: the person code, txCodLotacaoE and its name, the dates and the process ID,
        ' not only the visible boxes.
        Me.txCodLotacaoE.Text = ""
        Me.lblNomeLotacaoE.Caption = ""

        Me.chkPPPResc.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
        Me.txeDataInicioE.Text = ""
        Me.txeDataFinalE.Text = ""
        Me.txIdProc.Text = ""

        Me.txeData.Text = ""

        ' The flag goes back to False only here, after every field is already empty.
        lfLoading = False
    End Sub

End Class
