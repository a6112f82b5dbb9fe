' Manages a CIPA record screen whose buttons open related child forms for that record. Each button
' handler copies the record code, formatted start and end dates and description into the shared
' O_SAU properties, then shows the matching child form. Assignments always come before Show, so
' the values are already set when the child form opens. The filial combo keeps iNroFilial in step
' with its selection. Unless loading is in progress, it also sends a toolbar update.
Option Strict Off
Option Explicit On

Imports System.Data.Common
Imports CR80.CRDB
Imports System.Drawing.Printing
Imports VB = VBLibrary.Compatibility.VB6
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f77CIPA_CadastroNewAtual
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' While True, cbFilial_Click skips the toolbar update.
	''' </summary>
	Dim lfLoading As Boolean
	Dim TabLotac() As String
	Dim liModoEdicao As Short
    ''' <summary>
    ''' Holds 0 when no filial is selected, otherwise the ItemData of the selected combo entry.
    ''' </summary>
    Dim iNroFilial As Short
	
	Dim oCipa As o77CIPACadastroNew
	
	' Controle das configuracoes de exibicao da lotacao nas mascaras de tela e de relatorios

    Private components As System.ComponentModel.IContainer

    Public opProcEleitoral As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opGestaoCipa As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	
	Private Sub cbFilial_Click() Handles cbFilial.Click
		' A ListIndex of -1 means nothing is selected, so it cannot index ItemData.
		If cbFilial.ListIndex = - 1 Then
			iNroFilial = 0
		Else
			iNroFilial = cbFilial.get_ItemData(cbFilial.ListIndex)
		End If
		' Selection changes made during loading must not trigger the toolbar update.
		If lfLoading = False Then
			CRTBAR1.CR_SetBarra("2021102")
		End If
	End Sub
	
	Private Sub cmdAtaExtraOrd_Click() Handles cmdAtaExtraOrd.Click
        ' The same four O_SAU assignments repeat in every button handler, so any new shared field
        ' must be added to each of them.
        O_SAU.P_cipCodCIPA = txCodCIPA.Text
        O_SAU.P_cipDataInicio = txeDataInicio.FormattedText
        O_SAU.P_cipDataFim = txeDataFim.FormattedText
        O_SAU.P_cipDenominacao = txDescricao.Text
		' Mode 1 opens the form modally, so this handler waits until that form closes.
		f77CIPA_AtaExtraOrd.Show(1, Nothing)
    End Sub
	
	Private Sub cmdAtaOrd_Click() Handles cmdAtaOrd.Click
        O_SAU.P_cipCodCIPA = txCodCIPA.Text
        O_SAU.P_cipDataInicio = txeDataInicio.FormattedText
        O_SAU.P_cipDataFim = txeDataFim.FormattedText
        O_SAU.P_cipDenominacao = txDescricao.Text
        f77CIPA_AtaOrd.Show(1, Nothing)
    End Sub
	
	Private Sub cmdAtividades_Click() Handles cmdAtividades.Click
        O_SAU.P_cipCodCIPA = txCodCIPA.Text
        O_SAU.P_cipDataInicio = txeDataInicio.FormattedText
        O_SAU.P_cipDataFim = txeDataFim.FormattedText
        O_SAU.P_cipDenominacao = txDescricao.Text
        f77CIPA_Atividades.Show(1, Nothing)
    End Sub
	
	Private Sub cmdCandidatos_Click() Handles cmdCandidatos.Click
        O_SAU.P_cipCodCIPA = txCodCIPA.Text
        O_SAU.P_cipDataInicio = txeDataInicio.FormattedText
        O_SAU.P_cipDataFim = txeDataFim.FormattedText
        O_SAU.P_cipDenominacao = txDescricao.Text
		' Unlike the other buttons, mode 0 opens Candidatos modeless, so this handler returns at
		' once and this form stays usable.
		f77CIPA_Candidatos.Show(0, Nothing)
	End Sub

    Private Sub cmdComiEle_Click() Handles cmdComiEle.Click
        O_SAU.P_cipCodCIPA = txCodCIPA.Text
        O_SAU.P_cipDataInicio = txeDataInicio.FormattedText
        O_SAU.P_cipDataFim = txeDataFim.FormattedText
        O_SAU.P_cipDenominacao = txDescricao.Text
        f77CIPA_ComiEle.Show(1, Nothing)
    End Sub

    Private Sub cmdCronograma_Click() Handles cmdCronograma.Click
        O_SAU.P_cipCodCIPA = txCodCIPA.Text
        O_SAU.P_cipDataInicio = txeDataInicio.FormattedText
        O_SAU.P_cipDataFim = txeDataFim.FormattedText
        O_SAU.P_cipDenominacao = txDescricao.Text
        f77CIPA_Cronograma.Show(1, Nothing)
    End Sub

    Private Sub cmdMembros_Click() Handles cmdMembros.Click
        O_SAU.P_cipCodCIPA = txCodCIPA.Text
        O_SAU.P_cipDataInicio = txeDataInicio.FormattedText
        O_SAU.P_cipDataFim = txeDataFim.FormattedText
        O_SAU.P_cipDenominacao = txDescricao.Text
        f77CIPA_Membros.Show(1, Nothing)
    End Sub
End Class
