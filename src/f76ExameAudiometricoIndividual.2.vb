Option Strict Off
Option Explicit On
imports CR77Glo
imports System.Windows.Forms
imports VBLibrary
imports VBLibrary.VB6
imports Microsoft.VisualBasic.Compatibility

Partial Friend Class f76ExameAudiometricoIndividual
    Inherits VB6Form


#Region "Declarações"
#End Region

    Private Sub chkCabineAcustica_Click() Handles chkCabineAcustica.Click
        ' A user change switches the toolbar to the "0001101" state, the one every edit handler on
        ' this form uses to flag unsaved changes.
        If lfLoading Then Exit Sub

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    ''' <summary>
    ''' A pTipo of 1 marks a reference exam: the reference frame is enabled and the sequential frame
    ''' and its interface pickers are disabled. Any other value is treated as sequential.
    ''' </summary>
    Private Sub sSetExameReferencia(ByVal pTipo As Short)

        If pTipo = 1 Then
            lblExameSeq.Enabled = False
            ' Buttons 3 and 4 open the sequential interface lists, so they follow the sequential
            ' frame.
            cmdPList(3).Enabled = False
            cmdPList(4).Enabled = False
            frRef.Enabled = True
            frSeq.Enabled = False
            lblExameRefer.Caption = "Sim"
        Else
            lblExameSeq.Enabled = True
            cmdPList(3).Enabled = True
            cmdPList(4).Enabled = True
            frRef.Enabled = False
            frSeq.Enabled = True
            lblExameRefer.Caption = "Não"
        End If

    End Sub

    ''' <summary>
    ''' The handlers below all repeat one pattern: skip while loading, otherwise flag the record as
    ''' changed.
    ''' </summary>
    Private Sub ChkLAODA_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub ChkLAODM_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub ChkLAOEA_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub ChkLAOEM_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub ChkLOODA_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub ChkLOODM_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub ChkLOOEA_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub ChkLOOEM_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub chkODOcup_Click() Handles chkODOcup.Click

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub
    Private Sub chkOEOcup_Click() Handles chkOEOcup.Click

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub
    Private Sub chkPPPOcupRefOD_Click() Handles chkPPPOcupRefOD.Click
        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub chkPPPOcupRefOE_Click() Handles chkPPPOcupRefOE.Click

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub chkPPPOcupSeqOD_Click() Handles chkPPPOcupSeqOD.Click

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub chkPPPOcupSeqOE_Click() Handles chkPPPOcupSeqOE.Click

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub


    Private Sub cmdGrafico_Click() Handles cmdGrafico.Click
        '==========================================================
        f76ExameAudiometricoGrafico.Show(0, Nothing)
        '==========================================================

    End Sub

    Private Sub cmdHistorico_Click() Handles cmdHistorico.Click
        '==========================================================
        f76ExameAudiometricoHistorico.Show(0, Nothing)
        '==========================================================
    End Sub
    Private Sub cmdPlist_Click(ByRef Index As Short)

        ' The index is stored on the picklist so that PL1_Change receives it and knows which field
        ' gets the chosen value.
        PL1.Indice = Index

        Select Case Index

            Case 0  'Audiometro
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crListaPrincipal
                PL1.Titulo = "Equipamentos"
                PL1.Campo1 = "eqiCodEquipamento"
                PL1.Campo2 = "eqiDenominacao"
                PL1.Campo3 = "eqiTipoEquipamento"
                PL1.TituloCol3 = "Tipo Equipamento"

                ' Only non-disposable equipment of type AUDIOM for company P_EmpEquip is offered.
                PL1.Sql = "EQUIPAMENTO WHERE eqiCodEmpresa='" & P_EmpEquip & "' and eqiEquipDescartavel = 0 and eqiTipoEquipamento = 'AUDIOM'"
                PL1.SqlOrdCod = "ORDER BY eqiCodEquipamento ASC"
                PL1.SqlOrdAlfa = "ORDER BY eqiDenominacao ASC"

            ' The four interface pickers share one lookup list. The index alone decides which ear
            ' and which exam gets the result.
            Case 1, 2, 3, 4
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crListaEstendida
                PL1.Sql = "INTEXAUD"

            Case 5  'Médico
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crListaPrincipal
                PL1.Titulo = "Médicos"
                PL1.Campo1 = "smdCodMedico"
                PL1.Campo2 = "smdNomeMedico"

                ' Doctors are filtered by P_EmpExMed, a different company parameter from the
                ' equipment list.
                PL1.Sql = "SAU_MEDICO WHERE smdCodEmpresa='" & P_EmpExMed & "'"
                PL1.SqlOrdCod = "ORDER BY smdCodMedico ASC"
                PL1.SqlOrdAlfa = "ORDER BY smdNomeMedico ASC"

            ' Cases 6 and 7 both use the MEATOTOS list and differ only in the target box chosen in
            ' PL1_Change.
            Case 6
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crListaEstendida
                PL1.Sql = "MEATOTOS"

            Case 7
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crListaEstendida
                PL1.Sql = "MEATOTOS"
        End Select

        PL1.Ativa()

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Top = 200.0#
        Left = 1500.0#

        ' The connections are assigned before any lookup or exam load below uses them.
        oEquip.BD = HSIS.BDConexao
        oEquip.TipoBanco = HSIS.BDClasse

        stBar.Panels(1).Text = CStr(P_expMatricula)
        stBar.Panels(2).Text = CStr(P_expNomePessoa)
        stBar.Panels(3).Text = CStr(P_expLotacao)

        lblExame.Caption = P_expCodExame & " - " & P_expDenominacao
        lblDataExame.Caption = CStr(P_expData)
        lblPeriodicidade.Caption = P_expTpExmOcup
        lblAudiometro.Caption = ""
        lblNomeMedico.Caption = ""

        ' The toolbar starts in the "0002201" state, not the edited state used by the change
        ' handlers.
        CRTBAR1.CR_SetBarra("0002201")
        lblIntODAtual.Caption = ""
        lblIntODSeq.Caption = ""
        lblIntOEAtual.Caption = ""
        lblIntOESeq.Caption = ""

        oExAudio = New o76ExameAudiometrico
        With oExAudio
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
        End With

        ' If MEATOTOS lacks this column, the form asks for the database update and stops here. The
        ' exam type and exam data are not loaded, and Report1 is not created.
        If Not oModObj.CR_f77ExisteColunaTabela("MEATOTOS", "cadCodDetAssunto") Then
            VB6Methods.MsgBox6("Por favor, execute o serviço de atualização 752", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If


        ' Exam type information is loaded before the exam itself.
        Call sBuscaTipoExame() '  Buscar informacoes do tipo de exame

        'Mostrar os dados existentes do exame avaliado
        Call sBuscaExame()

        ' Report1 is created only after the column check above passes.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Exame Audiométrico Individual")
    End Sub

    Private Sub opRefODNA_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub opRefOENA_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub opSeqODNAEA_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub opSeqOENAEA_Click(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' Status False means the picklist returned no selection. The pointer is restored and all
        ' fields are left as they were.
        If Status = False Then Me.MousePointer = 0 : GoTo PL1_ChangeExit

        Select Case Indice

            Case 0  'Audiometro
                txCodAudiometro.Text = PL1.Retorno1
                lblAudiometro.Caption = PL1.Retorno2

            Case 1  'Tipo Interface OD Atual
                txIntODAtual.Text = PL1.Retorno1
                lblIntODAtual.Caption = PL1.Retorno2

            Case 2  'Tipo Interface OE Atual
                txIntOEAtual.Text = PL1.Retorno1
                lblIntOEAtual.Caption = PL1.Retorno2

            Case 3 'Tipo Interface OD Sequencial
                txIntODSeq.Text = PL1.Retorno1
                lblIntODSeq.Caption = PL1.Retorno2

            Case 4  'Tipo Interface OE Sequencial
                txIntOESeq.Text = PL1.Retorno1
                lblIntOESeq.Caption = PL1.Retorno2

            Case 5  'Médico
                txCodMedico.Text = PL1.Retorno1
                lblNomeMedico.Caption = PL1.Retorno2

            ' For the meatoscopy fields the description (Retorno2) goes into the text box. The
            ' other cases put the code in the text box and the description in a label.
            Case 6  'Meatoscopia 
                txMeatoscopia.Text = PL1.Retorno2


            Case 7  'Meatoscopia 
                txMeatoscopia1.Text = PL1.Retorno2

        End Select

        Me.MousePointer = 0

PL1_ChangeExit:

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        '==========================================================================
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        ' The pointer is reset so the form does not stay busy after a picklist error.
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        '==========================================================================

    End Sub

    ''' <summary>
    ''' The text boxes flag edits on every Change. Results written by PL1_Change outside loading
    ''' also raise the flag.
    ''' </summary>
    Private Sub txCodAudiometro_Change() Handles txCodAudiometro.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txeHoraExame_Change() Handles txeHoraExame.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txIntODAtual_Change() Handles txIntODAtual.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txIntODSeq_Change() Handles txIntODSeq.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txIntOEAtual_Change() Handles txIntOEAtual.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txIntOESeq_Change() Handles txIntOESeq.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txLAOD_Change(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txLAOE_Change(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txLOOD_Change(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txLOOE_Change(ByRef Index As Short)

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txMeatoscopia_Change() Handles txMeatoscopia.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txMeatoscopia1_Change() Handles txMeatoscopia1.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

    Private Sub txOutrasInfom_Change() Handles txOutrasInfom.Change

        If lfLoading = True Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("0001101")

    End Sub

End Class
