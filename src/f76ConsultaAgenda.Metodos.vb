' Runs a medical-consultation screen for one employee at a time. An employee chosen in CRMATR1
' fills grConslt with that person's consultations, and a click on a row loads one consultation
' into the tabs. The toolbar then includes, edits, saves, deletes or prints it. The selected
' consultation's key is kept in lCodPessoa, vDataConsulta and sHoraConsulta. The save and delete
' steps use that key, and it is copied into the shared P_csl variables before other forms or
' reports are opened. lfModoEdicao records whether the screen holds nothing (0), a new
' consultation (1) or an edited one (2). lfLoading silences the click handlers while code changes
' control values.
Imports VBLibrary.VB6Methods

Partial Friend Class f76ConsultaAgenda
    Inherits VBLibrary.VB6Form

#Region "Variáveis de Trabalho"
#End Region

#Region "Métodos"
    ''' <summary>
    ''' Clears every consultation field. lfLoading is -1 while it runs so that the option and check
    ''' box clicks it causes are not taken as user edits; the handlers act only when lfLoading is 0.
    ''' The key in vDataConsulta and sHoraConsulta is left as it was, so callers that need a blank
    ''' key clear it themselves.
    ''' </summary>
    Private Sub sLimpaTela()
        lfLoading = -1
        txeDataConsulta.Text = ""
        txeHorario.Text = ""
        opTpAtend(0).Value = False
        opTpAtend(1).Value = False
        txMotivo.Text = ""
        txDescComplLesao.Text = ""
        txDiagnostico.Text = ""
        txProcClinicos.Text = ""
        txCodEncam.Text = ""
        lblEncaminhamento.Caption = ""
        chkInternacao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
        chkAfastamento.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
        txUnidAtendMedico.Text = ""
        txESCodCNES.Text = ""
        txTel.Text = ""
        txEMail.Text = ""
        txCodMedico.Text = ""
        lblNomeMedico.Caption = ""
        lstProvid.Clear()
        txObservacao.Text = ""
        txRestrRet.Text = ""
        ' Clear also wipes the header row of the medicine grid, so sMontaCabecFarm writes it again
        ' right after.
        grComposFarm.Clear()
        sMontaCabecFarm()
        ' The tabs stay locked until a grid row is clicked or an inclusion starts.
        SSTab1.Enabled = False
        'Visualizar não pode ficar habilitado...
        Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBVisualizar, CRToolBar80.crEnumTBBotaoStatus.crTBStatusDesabilitado)
        ' Botões do Prontuário
        cmdDoencas.Enabled = False
        cmdAfastamentos.Enabled = False
        cmdAtestado.Enabled = False
        cmdReceita.Enabled = False
        Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAgenda, CRToolBar80.crEnumTBBotaoStatus.crTBStatusDesabilitado)
        lfLoading = 0
    End Sub
    ''' <summary>
    ''' Writes only the header row 0. grConslt.Clear erases it, so every clear of this grid is
    ''' followed by this call.
    ''' </summary>
    Private Sub sMontaCabec()
        grConslt.Row = 0
        grConslt.Col = 0
        grConslt.Text = "Data"
        grConslt.Col = 1
        grConslt.Text = "Hora"
    End Sub
    ''' <summary>
    ''' Called with True once an employee is selected and with False when the selection is dropped.
    ''' It sets the record buttons and the toolbar together.
    ''' </summary>
    Private Sub sSetBotoesGeral(pModo As Boolean)
        ' Botões do Prontuário
        cmdDoencas.Enabled = pModo
        cmdAfastamentos.Enabled = pModo
        cmdAtestado.Enabled = pModo
        cmdReceita.Enabled = pModo
        If pModo Then
            ' Ativa botões de graça
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIncluir, CRToolBar80.crEnumTBBotaoStatus.crTBStatusAtivado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAlterar, CRToolBar80.crEnumTBBotaoStatus.crTBStatusAtivado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAcesso, CRToolBar80.crEnumTBBotaoStatus.crTBStatusAtivado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBVisualizar, CRToolBar80.crEnumTBBotaoStatus.crTBStatusAtivado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAgenda, CRToolBar80.crEnumTBBotaoStatus.crTBStatusAtivado)
        Else
            ' Desativa botões ativados a toa
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIncluir, CRToolBar80.crEnumTBBotaoStatus.crTBStatusDesabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAlterar, CRToolBar80.crEnumTBBotaoStatus.crTBStatusDesabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAcesso, CRToolBar80.crEnumTBBotaoStatus.crTBStatusDesabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBVisualizar, CRToolBar80.crEnumTBBotaoStatus.crTBStatusDesabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAgenda, CRToolBar80.crEnumTBBotaoStatus.crTBStatusDesabilitado)
        End If
    End Sub
    ''' <summary>
    ''' Any change to a field while the screen is idle or being edited switches to edit mode 2.
    ''' During an inclusion (mode 1) the mode stays 1, so the later save still inserts. Changes made
    ''' by code while lfLoading is not 0 are ignored.
    ''' </summary>
    Private Sub chkAfastamento_Click() Handles chkAfastamento.Click
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            sSetBotoesEdit(True)
        End If
    End Sub
    ''' <summary>
    ''' Follows the same mode rule as chkAfastamento_Click.
    ''' </summary>
    Private Sub chkEmiteAtestado_Click() Handles chkEmiteAtestado.Click
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            sSetBotoesEdit(True)
        End If
    End Sub
    ''' <summary>
    ''' Follows the same mode rule as chkAfastamento_Click.
    ''' </summary>
    Private Sub chkEmiteCAT_Click() Handles chkEmiteCAT.Click
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            sSetBotoesEdit(True)
        End If
    End Sub
    ''' <summary>
    ''' Follows the same mode rule as chkAfastamento_Click.
    ''' </summary>
    Private Sub chkInternacao_Click() Handles chkInternacao.Click
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            sSetBotoesEdit(True)
        End If
    End Sub
    ''' <summary>
    ''' Acts only when the current grid cell holds text, which means a consultation row is selected.
    ''' The absence data on tab 1 must be valid before the history form opens.
    ''' </summary>
    Private Sub cmdAfastamentos_Click() Handles cmdAfastamentos.Click

        If Trim(Me.grConslt.Text) <> "" Then
            If Trim(txTipoAfastamento.Text) = "XX" Then

            Else


                ' The absence date must parse as a date. Tab 1 is brought forward so the user sees
                ' which field failed.
                If Not IsDate6(txeDataAfast.FormattedText) Then
                    MsgBox6("Informe a data do afastamento!", MsgBoxStyle.Critical, "Crítica")
                    SSTab1.Tab = 1
                    Exit Sub
                End If

                If Trim(txTipoAfastamento.Text) = "" Then
                    MsgBox6("Informe o tipo do afastamento!", MsgBoxStyle.Critical, "Crítica")
                    SSTab1.Tab = 1
                    ' Focus moves to pick-list button 2, which cmdPLst_Click sets up as the list
                    ' of absence types.
                    cmdPlst(2).SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = 11
                ' The history form reads the consultation key, the employee's registration and the
                ' absence data from these shared variables, so they are set before Show.
                P_cslCodPessoa = lCodPessoa
                P_cslDataConsulta = vDataConsulta
                P_cslHoraConsulta = sHoraConsulta
                P_cslMatricula = CRMATR1.CR_oMatricula
                P_cslFilial = CRMATR1.CR_oNroFilial
                P_cslDataAfast = txeDataAfast.FormattedText
                P_cslTipoAfast = txTipoAfastamento.Text
                ' Show(0) opens the form without waiting, so the pointer is reset at once.
                My.Forms.f76HistoricoAfastamentosConsNv.Show(0, Nothing)
                DoEvents6()
                Me.Refresh()
                Me.MousePointer = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Prints the certificate report for the selected consultation. The report is limited to
    ''' exactly one consultation by person, date and hour. Any runtime error goes to the label below
    ''' and is shown under the title "Impressão".
    ''' </summary>
    Private Sub cmdAtestado_Click() Handles cmdAtestado.Click
        Dim sSelezione, sSub As String
        Dim X As Short

        On Error GoTo Err_cmdAtestado_Click

        Me.MousePointer = 11
        P_cslCodPessoa = lCodPessoa
        P_cslDataConsulta = vDataConsulta
        P_cslHoraConsulta = sHoraConsulta

        CR_s77SetRPreviewDim(Report1, "Consultas")
        Report1.SubreportToChange = ""

        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' For a person code p and a consultation on day d, month m, year y, the formula is built
        ' as "{SAU_CONSULTA.cslCodPessoa} = p AND {SAU_CONSULTA.cslDataConsulta} = Date(y,m,d) AND
        ' ...". Splitting the date into parts keeps the formula independent of how the date string
        ' is written.
        sSelezione = "{SAU_CONSULTA.cslCodPessoa} = " & P_cslCodPessoa
        sSelezione = sSelezione & " AND {SAU_CONSULTA.cslDataConsulta} = Date(" & _
                    CStr(Year(CDate(P_cslDataConsulta))) & "," & _
                    CStr(Month(CDate(P_cslDataConsulta))) & "," & _
                    CStr(Microsoft.VisualBasic.Day(CDate(P_cslDataConsulta))) & ")"
        ' The hour is compared as text, so it must match the stored form kept in sHoraConsulta,
        ' such as "0930" for 09:30.
        sSelezione = sSelezione & " AND {SAU_CONSULTA.cslHoraConsulta} = '" & P_cslHoraConsulta & "'"

        Report1.SelectionFormula = sSelezione
        Report1.SetFormula("CustomId= '" & HSIS.CustomID & "'", 0)
        Report1.ReportFileName = CR_f76MontaNomeExterno("roates", False, 0)

        ' Each subreport needs its own server logon. The loop runs after ReportFileName is set so
        ' that the subreports of the chosen report are the ones counted.
        For A As Short = 0 To Report1.GetNSubreports() - 1
            sSub = Report1.GetNthSubreportName(A)
            Report1.SubreportToChange = sSub
            Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        Next

        ' A failed Action reports the report engine's own error code and message; runtime errors
        ' go to Err_cmdAtestado_Click instead.
        If Not Report1.Action(1) Then
            X = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

Exit_cmdAtestado_Click:
        Me.MousePointer = 0
        Exit Sub

Err_cmdAtestado_Click:
        X = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume Exit_cmdAtestado_Click
    End Sub
    ''' <summary>
    ''' Show(1) waits for the record form to close, so the refresh and pointer reset happen
    ''' afterwards. P_cslAtestado is set to 0 before the form opens.
    ''' </summary>
    Private Sub cmdDoencas_Click() Handles cmdDoencas.Click
        If Trim(Me.grConslt.Text) <> "" Then
            Me.MousePointer = 11
            P_cslCodPessoa = lCodPessoa
            P_cslDataConsulta = vDataConsulta
            P_cslHoraConsulta = sHoraConsulta
            P_cslAtestado = 0
            My.Forms.f76ConsultaProntuario.Show(1, Nothing)
            DoEvents6()
            Me.Refresh()
            Me.MousePointer = 0
        End If
    End Sub
    ''' <summary>
    ''' Needs the exclusion privilege. The first click only shows the pharmacy frame. The deletion
    ''' runs on a click made after txFarmacia has been filled, and the medicine row must be chosen
    ''' first in grComposFarm.
    ''' </summary>
    Private Sub cmdExcMedic_Click() Handles cmdExcMedic.Click
        If CR_f76ChecaUsrPriv(O_Priv.Consulta, CRSegMgr80.crEnumPrivilegios.crPrivExclusao, 0) Then
            ' Tem privilégios..
            frFarmacia.Visible = True
            If Trim(txFarmacia.Text) = "" Then
                MsgBox6("Informe a farmácia para devolução do medicamento!", MsgBoxStyle.Critical, "Crítica")
            Else
                ' After the deletion, the grid is reloaded and the pharmacy field is cleared and
                ' hidden again, ready for the next deletion.
                sExclui()
                smostragridFarm()
                txFarmacia.Text = ""
                frFarmacia.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes the providence whose code lstProvid_Click stored in sCodProvid from the selected
    ''' consultation.
    ''' </summary>
    Private Sub cmdExcProvid_Click() Handles cmdExcProvid.Click
        If CR_f76ChecaUsrPriv(O_Priv.Consulta, CRSegMgr80.crEnumPrivilegios.crPrivExclusao, 0) Then
            ' Tem privilégios..
            cmdExcProvid.Enabled = False

            ' The deletion goes ahead only when the confirmation returns 6.
            If oErr.CR_Msg(12, 292, "Confirmação") = 6 Then
                Me.MousePointer = 11
                cmdExcProvid.Enabled = False
                With oSauCsltPr
                    .CodPessoa = lCodPessoa
                    .DataConsulta = vDataConsulta
                    .HoraConsulta = sHoraConsulta
                    .CodProvidencia = sCodProvid
                    .Exclui()
                    ' The providence list is rebuilt only when the deletion reports Retorno 0.
                    If .Retorno = 0 Then
                        cmdExcProvid.Enabled = False
                        sExibeProv()
                    End If
                End With
                Me.MousePointer = 0
            End If
        End If

    End Sub
    ''' <summary>
    ''' Needs the inclusion privilege. The medicine form opens modally with the consultation key,
    ''' and the medicine grid is reloaded after it closes so that new items appear.
    ''' </summary>
    Private Sub cmdInclMedic_Click() Handles cmdInclMedic.Click
        If CR_f76ChecaUsrPriv(O_Priv.Consulta, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then
            Me.MousePointer = 11
            P_cslCodPessoa = lCodPessoa
            P_cslDataConsulta = vDataConsulta
            P_cslHoraConsulta = sHoraConsulta
            My.Forms.f77ConsultaAgendaMedicam.Show(1, Nothing)
            DoEvents6()
            Me.Refresh()
            smostragridFarm()
            Me.MousePointer = 0
        End If
    End Sub
    ''' <summary>
    ''' Opens the providence list with Indice 3. cmdPLst_Click has no case 3, so this list is set up
    ''' here.
    ''' </summary>
    Private Sub cmdIncProvid_Click() Handles cmdIncProvid.Click
        If CR_f76ChecaUsrPriv(O_Priv.Consulta, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then
            Me.MousePointer = 11
            PL1.DBClasse = HSIS.BDClasse
            PL1.DBConexao = HSIS.BDConexao
            PL1.Indice = 3
            PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstLista
            PL1.Titulo = "Providências"
            PL1.Sql = "PROVIDEN"
            Call PL1.Ativa()
        End If
    End Sub
    ''' <summary>
    ''' Configures the shared pick list PL1 for the button at Index and opens it. Properties that a
    ''' case does not set keep the values from the previous call, for example Campo3 and the column
    ''' titles left by case 4. An index with no case reuses the last Tipo and Sql.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim wsWhere As String = ""
        Me.MousePointer = 11
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Indice = Index
        Select Case Index
            Case 0
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstLista
                PL1.Titulo = "Encaminhamento"
                PL1.Sql = "ENCAMNTO"
            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstTabela
                PL1.Titulo = "Médicos"
                PL1.Campo1 = "smdCodMedico"
                PL1.Campo2 = "smdNomeMedico"
                ' The doctor list is limited to the company in CR77Lib.P_EmpExMed. The
                ' medicine-location list in case 4 uses HSIS.CodEmpresa instead.
                wsWhere = "SAU_MEDICO WHERE smdCodEmpresa='" & CR77Lib.P_EmpExMed & "'"
                PL1.Sql = wsWhere
                PL1.SqlOrdCod = "ORDER BY smdCodMedico ASC"
                PL1.SqlOrdAlfa = "ORDER BY smdNomeMedico ASC"
            Case 2
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstTabela
                PL1.Titulo = "Tipos de Afastamento"
                PL1.Campo1 = "tafTipoAfastamento"
                PL1.Campo2 = "tafDenominacao"
                PL1.Sql = "TIPO_AFASTAMENTO"
                PL1.SqlOrdCod = "ORDER BY tafTipoAfastamento ASC"
                PL1.SqlOrdAlfa = "ORDER BY tafDenominacao ASC"
            Case 4
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstTabela
                PL1.Titulo = "Medicamentos"
                PL1.TituloCol1 = "Filial"
                PL1.TituloCol2 = "Lotação"
                PL1.TituloCol3 = "Denominação"
                PL1.Campo1 = "slmNroFilial"
                PL1.Campo2 = "slmCodLotacao"
                PL1.Campo3 = "slmDenominacao"
                wsWhere = "SAU_LOCAL_MEDICAMENTO WHERE slmCodEmpresa ='" & HSIS.CodEmpresa & "'"
                PL1.Sql = wsWhere
                PL1.SqlOrdCod = "ORDER BY slmNroFilial, slmCodLotacao, slmDenominacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY slmDenominacao, slmNroFilial, slmCodLotacao ASC"
            Case 5
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstLista
                PL1.Titulo = "Descrição da Natureza da Lesão"
                PL1.Sql = "NATLESAO"
            Case 6
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstTabela
                PL1.Titulo = "CNES"
                PL1.Campo1 = "codCNES"
                PL1.Campo2 = "NomeUnidade"
                ' Lists only CNES units whose Habilitado field is null or 0.
                PL1.Sql = "CAD_CNES WHERE (Habilitado Is Null OR Habilitado=0)"
                PL1.SqlOrdCod = "ORDER BY codCNES ASC"
                PL1.SqlOrdAlfa = "ORDER BY NomeUnidade ASC"
        End Select
        Call PL1.Ativa()
    End Sub
    ''' <summary>
    ''' Uses the same steps as cmdAtestado_Click, with another report name passed to
    ''' CR_f76MontaNomeExterno.
    ''' </summary>
    Private Sub cmdReceita_Click() Handles cmdReceita.Click
        Dim sSelezione, sSub As String
        Dim X As Short

        On Error GoTo Err_cmdReceita_Click

        Me.MousePointer = 11
        P_cslCodPessoa = lCodPessoa
        P_cslDataConsulta = vDataConsulta
        P_cslHoraConsulta = sHoraConsulta

        CR_s77SetRPreviewDim(Report1, "Consultas")
        Report1.SubreportToChange = ""

        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        sSelezione = "{SAU_CONSULTA.cslCodPessoa} = " & P_cslCodPessoa
        sSelezione = sSelezione & " AND {SAU_CONSULTA.cslDataConsulta} = Date(" & _
                    CStr(Year(CDate(P_cslDataConsulta))) & "," & _
                    CStr(Month(CDate(P_cslDataConsulta))) & "," & _
                    CStr(Microsoft.VisualBasic.Day(CDate(P_cslDataConsulta))) & ")"
        sSelezione = sSelezione & " AND {SAU_CONSULTA.cslHoraConsulta} = '" & P_cslHoraConsulta & "'"

        Report1.SelectionFormula = sSelezione
        Report1.SetFormula("CustomId= '" & HSIS.CustomID & "'", 0)
        Report1.ReportFileName = CR_f76MontaNomeExterno("rorcmd", False, 0)

        For A As Short = 0 To Report1.GetNSubreports() - 1
            sSub = Report1.GetNthSubreportName(A)
            Report1.SubreportToChange = sSub
            Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        Next

        If Not Report1.Action(1) Then
            X = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

Exit_cmdReceita_Click:
        Me.MousePointer = 0
        Exit Sub

Err_cmdReceita_Click:
        X = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume Exit_cmdReceita_Click
    End Sub
    ''' <summary>
    ''' Shows errors raised by the employee selector under the title "Seleção de Matrícula", passing
    ''' on the selector's Tipo.
    ''' </summary>
    Private Sub CRMATR1_Erro(CodErro As Integer, Descricao As String, Onde As String, Tipo As Short) Handles CRMATR1.Erro
        Dim X As Short
        X = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
    End Sub
    ''' <summary>
    ''' Fires when the employee selector answers. True loads the chosen person, their consultations
    ''' and their photo. False drops the selection and resets the whole screen.
    ''' </summary>
    Private Sub CRMATR1_Resposta(Status As Boolean) Handles CRMATR1.Resposta
        DoEvents6()
        If Status Then
            lCodPessoa = CRMATR1.CR_oCodPessoa
            ' With an employee chosen the toolbar's Incluir, Editar, Excluir, Imprimir and the
            ' list button are offered; each one checks for a selected consultation itself.
            sSetBotoesGeral(True)
            sSetBotoesEdit(False)
            sMostraGrid()
            Me.grConslt.Enabled = True
            With CRFoto1
                .CR_iCodPessoa = lCodPessoa
                .CR_BuscaFoto()
            End With
        Else
            ' A value of -1 marks that no employee is selected. The toolbar cases test for this
            ' with <= 0.
            lCodPessoa = -1
            sSetBotoesGeral(False)
            grConslt.Clear()
            sMontaCabec()
            Me.grConslt.Enabled = False
            sLimpaTela()
            CRFoto1.CR_LimpaFoto()
            SSTab1.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Handles every toolbar button by its Key. Errors and failed saves or deletes end at
    ''' Fim_CRTBAR1_Clicado, where the pointer is reset.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim X As Short
        Dim sData As String, sHora As String

        On Error GoTo Err_CRTBAR1_Clicado

        Select Case Button.Key
            Case "SAI"
                ' Exits straight after Unload6 so nothing below touches the closed form.
                Unload6(Me)
                Exit Sub

            Case "SELECT"
                ' Lists the employee's consultations again, with none selected.
                If lCodPessoa <= 0 Then Exit Sub
                sLimpaTela()
                sSetBotoesEdit(False)
                lfModoEdicao = 0
                sMostraGrid()

            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(O_Priv.Consulta, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then Exit Sub
                If lCodPessoa <= 0 Then
                    oErr.CR_Msg(190, 16, "Crítica")
                    Exit Sub
                End If
                ' A new consultation is keyed by the date and hour typed in; providences and
                ' medicines are saved against that key, so their tabs wait for the first save.
                sLimpaTela()
                ' The key is blanked so that EDITA and EXCLUI, which need sHoraConsulta, do
                ' nothing until the new consultation is saved.
                vDataConsulta = ""
                sHoraConsulta = ""
                lfModoEdicao = 1
                SSTab1.Enabled = True
                SSTab1.TabEnabled(2) = False
                SSTab1.TabEnabled(3) = False
                SSTab1.Tab = 0
                txeDataConsulta.Enabled = True
                txeHorario.Enabled = True
                sSetBotoesEdit(True)
                txeDataConsulta.SetFocus()

            Case "EDITA"
                If Not CR_f76ChecaUsrPriv(O_Priv.Consulta, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 0) Then Exit Sub
                ' Edit mode needs a selected consultation; without an hour in the key nothing
                ' happens.
                If Trim(sHoraConsulta) = "" Then Exit Sub
                lfModoEdicao = 2
                sSetBotoesEdit(True)

            Case "SALVA"
                ' Saving checks the inclusion privilege for both new and edited consultations.
                If Not CR_f76ChecaUsrPriv(O_Priv.Consulta, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then Exit Sub
                If lfModoEdicao = 1 Then
                    ' Only a new consultation reads its key from the screen. An edit always saves
                    ' under the key already selected, so the date and hour of a stored
                    ' consultation cannot be changed here.
                    If Not IsDate6(txeDataConsulta.FormattedText) Then
                        MsgBox6("Informe a data da consulta!", MsgBoxStyle.Critical, "Crítica")
                        SSTab1.Tab = 0
                        txeDataConsulta.SetFocus()
                        Exit Sub
                    End If
                    ' The hour must have exactly four digits and its formatted form must parse.
                    ' For example, a ClipText of "0930" with a FormattedText of "09:30" passes.
                    If Len(txeHorario.ClipText) <> 4 Or Not IsDate6(txeHorario.FormattedText) Then
                        MsgBox6("Informe a hora da consulta!", MsgBoxStyle.Critical, "Crítica")
                        SSTab1.Tab = 0
                        txeHorario.SetFocus()
                        Exit Sub
                    End If
                    ' Same key form as a grid row: the date as shown, the hour without its colon.
                    sData = txeDataConsulta.FormattedText
                    sHora = txeHorario.ClipText
                ElseIf Trim(sHoraConsulta) <> "" Then
                    sData = vDataConsulta
                    sHora = sHoraConsulta
                Else
                    ' With no inclusion under way and no consultation selected there is nothing to
                    ' save.
                    Exit Sub
                End If

                Me.MousePointer = 11
                With oSauCslt
                    .CodPessoa = lCodPessoa
                    .DataConsulta = sData
                    .HoraConsulta = sHora
                    ' The first option is saved as 1 and the second as 2. With neither option
                    ' chosen, 0 is saved.
                    If opTpAtend(0).Value Then
                        .TipoAtendimento = 1
                    ElseIf opTpAtend(1).Value Then
                        .TipoAtendimento = 2
                    Else
                        .TipoAtendimento = 0
                    End If
                    ' The long texts are stored in parts of 250 characters, joined again by
                    ' sMostraTela.
                    .Motivo = Mid(txMotivo.Text, 1, 250)
                    .Motivo1 = Mid(txMotivo.Text, 251, 250)
                    .Motivo2 = Mid(txMotivo.Text, 501, 250)
                    .Motivo3 = Mid(txMotivo.Text, 751, 250)
                    .Diagnostico = Mid(txDiagnostico.Text, 1, 250)
                    .Diagnostico1 = Mid(txDiagnostico.Text, 251, 250)
                    .Diagnostico2 = Mid(txDiagnostico.Text, 501, 250)
                    .Diagnostico3 = Mid(txDiagnostico.Text, 751, 250)
                    .ProcClinicos = Mid(txProcClinicos.Text, 1, 250)
                    .ProcClinicos1 = Mid(txProcClinicos.Text, 251, 250)
                    .ProcClinicos2 = Mid(txProcClinicos.Text, 501, 250)
                    .ProcClinicos3 = Mid(txProcClinicos.Text, 751, 250)
                    .Observacao = Mid(txObservacao.Text, 1, 250)
                    .Observacao1 = Mid(txObservacao.Text, 251, 250)
                    .Observacao2 = Mid(txObservacao.Text, 501, 250)
                    .Observacao3 = Mid(txObservacao.Text, 751, 250)
                    ' Restrictions have only two parts, so at most 500 characters are saved.
                    .RestrRet1 = Mid(txRestrRet.Text, 1, 250)
                    .RestrRet2 = Mid(txRestrRet.Text, 251, 250)
                    .DescComplLesao = txDescComplLesao.Text
                    .CodEncaminhamento = txCodEncam.Text
                    .Afastamento = chkAfastamento.Value
                    .Internação = chkInternacao.Value
                    .EmissaoCAT = chkEmiteCAT.Value
                    .EmissaoAtestado = chkEmiteAtestado.Value
                    ' Val turns an empty or non-numeric day count into 0.
                    .NroDiasAfastamento = Val(txNroDiasAfast.Text)
                    ' An absence date that does not parse is saved as an empty string.
                    .DataAfastamento = If(IsDate6(txeDataAfast.FormattedText), txeDataAfast.FormattedText, "")
                    .TipoAfastamento = txTipoAfastamento.Text
                    .UnidAtendMedico = txUnidAtendMedico.Text
                    .ESCodCNES = txESCodCNES.Text
                    .CNESTelefone = txTel.Text
                    .CNESEmail = txEMail.Text
                    .CodMedico = Val(txCodMedico.Text)
                    .BuscaChave()
                    ' Mode 1 refuses an existing key (15) and mode 2 a missing one (45).
                    .Salva(If(lfModoEdicao = 1, 1, 2))
                    ' Retorno 1 or 2 ends the save without a message. Higher codes are shown
                    ' through CR_Msg before stopping, and the key and mode stay as they were.
                    If .Retorno <> 0 Then
                        If .Retorno > 2 Then oErr.CR_Msg(.Retorno, 16, "Salva")
                        GoTo Fim_CRTBAR1_Clicado
                    End If
                End With

                ' The key is updated only after a successful save, so the audit line and the
                ' reloaded grid use the saved date and hour.
                vDataConsulta = sData
                sHoraConsulta = sHora
                ' This reads lfModoEdicao before it is reset below, so the audit line tells an
                ' inclusion ("Inclui") from an edit ("Edita").
                oAudit.CR_Registra("Consulta/" & If(lfModoEdicao = 1, "Inclui", "Edita") & _
                                   "/Pessoa: " & lCodPessoa & " Data: " & vDataConsulta & " Hora: " & sHoraConsulta)
                sSetBotoesEdit(False)
                lfModoEdicao = 0
                sMostraGrid()
                SSTab1.Enabled = True
                ' The saved consultation stays selected and is shown again from storage.
                sMostraTela()

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(O_Priv.Consulta, CRSegMgr80.crEnumPrivilegios.crPrivExclusao, 0) Then Exit Sub
                If Trim(sHoraConsulta) = "" Then Exit Sub
                ' The deletion goes ahead only when the confirmation returns 6.
                If oErr.CR_Msg(12, 292, "Exclusão") <> 6 Then Exit Sub

                Me.MousePointer = 11
                With oSauCslt
                    .CodPessoa = lCodPessoa
                    .DataConsulta = vDataConsulta
                    .HoraConsulta = sHoraConsulta
                    .Exclui()
                    ' If the deletion fails, the key and the screen are kept.
                    If .Retorno <> 0 Then GoTo Fim_CRTBAR1_Clicado
                End With

                ' The audit line is written before the key is blanked so that it records the
                ' deleted consultation.
                oAudit.CR_Registra("Consulta/Exclui/Pessoa: " & lCodPessoa & " Data: " & vDataConsulta & " Hora: " & sHoraConsulta)
                vDataConsulta = ""
                sHoraConsulta = ""
                sLimpaTela()
                sSetBotoesEdit(False)
                lfModoEdicao = 0
                sMostraGrid()

            Case "CANCELA"
                ' Back to the selected consultation as stored, or to a clear screen.
                If Trim(sHoraConsulta) <> "" Then
                    SSTab1.Enabled = True
                    sMostraTela()
                Else
                    sLimpaTela()
                    ' After a cancelled inclusion the date and hour fields are locked again.
                    txeDataConsulta.Enabled = False
                    txeHorario.Enabled = False
                End If
                sSetBotoesEdit(False)
                lfModoEdicao = 0

            ' Needs an employee but not a consultation. With no row selected, the blank date and
            ' hour are passed to the print screen.
            Case "IMPRIME"
                If lCodPessoa <= 0 Then Exit Sub
                If Not CR_f76ChecaUsrPriv(O_Priv.Consulta, CRSegMgr80.crEnumPrivilegios.crPrivImpressao, 0) Then Exit Sub
                ' The print screen reads the employee and the selected consultation from these.
                P_cslCodPessoa = lCodPessoa
                P_cslDataConsulta = vDataConsulta
                P_cslHoraConsulta = sHoraConsulta
                f76ConsultaImprime.Show(0, Nothing)

        End Select

' Failed saves and deletions jump here as well as the normal flow, so the pointer is always reset.
Fim_CRTBAR1_Clicado:
        Me.MousePointer = 0
        Exit Sub

Err_CRTBAR1_Clicado:
        X = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Fim_CRTBAR1_Clicado
    End Sub
    ''' <summary>
    ''' Each activation sets the employee selector up again with the same filters as Form_Load:
    ''' functional records, employees only, last status OK, selection allowed.
    ''' </summary>
    Private Sub Form_Activate() Handles Me.Activate
        With CRLibMatric.MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crMatCadFuncional
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crMatSoFuncionario
            .Candidato = 0
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crMatUltimoOK
            .PermiteSelecao = True
        End With
        Call CRLibMatric.CR_fStartMATRIC(CRMATR1)
    End Sub
    Private Sub Form_Load() Handles Me.Load
        Call setaHelpContextID(Me)

        ' Setup errors are skipped and the following lines still run.
        On Error Resume Next

        Me.Left = 45
        Me.Top = 45
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        ' Only Sair starts enabled; the rest follow the employee chosen (CRMATR1_Resposta).
        CRTBAR1.CR_SetBarra("2222222")

        ' Every data object gets the same connection and database class before any query runs.
        oSauCslt.BD = HSIS.BDConexao
        oSauCslt.TipoBanco = HSIS.BDClasse
        oSauCsltPr.BD = HSIS.BDConexao
        oSauCsltPr.TipoBanco = HSIS.BDClasse
        oSauCsltMd.BD = HSIS.BDConexao
        oSauCsltMd.TipoBanco = HSIS.BDClasse
        oSauMdMv.BD = HSIS.BDConexao
        oSauMdMv.TipoBanco = HSIS.BDClasse
        oSauMF.BD = HSIS.BDConexao
        oSauMF.TipoBanco = HSIS.BDClasse
        oCadCNES.BDConexao = HSIS.BDConexao
        oCadCNES.BDClasse = HSIS.BDClasse

        lblEncaminhamento.Caption = ""
        lblNomeMedico.Caption = ""
        lblTpAfast.Caption = ""
        grConslt.Cols = 2
        ' The grid gets one row per 230 units of its height, so it fills its visible area.
        ' sMostraGrid adds rows when more consultations arrive.
        grConslt.Rows = grConslt.Height / 230
        grConslt.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grConslt.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grConslt.ColWidth(0) = 1250
        grConslt.ColWidth(1) = 850
        sMontaCabec()
        sMontaCabecFarm()

        lCodPessoa = -1
        ' The selector starts while lfLoading is -1 and is set to 0 only at the end, so field
        ' events raised during setup are ignored.
        lfLoading = -1
        With CRLibMatric.MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crMatCadFuncional
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crMatSoFuncionario
            .Candidato = 0
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crMatUltimoOK
            .PermiteSelecao = True
        End With
        ' If the employee selector cannot start, the form closes.
        If Not CRLibMatric.CR_fStartMATRIC(CRMATR1) Then
            Unload6(Me)
            Exit Sub
        End If
        lfLoading = 0
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload

        On Error Resume Next

        Me.MousePointer = 11
        Me.MousePointer = 0
    End Sub
    ''' <summary>
    ''' Column 0 holds the medicine code and column 2 its formatted quantity. A click on an empty
    ''' row leaves the delete button disabled.
    ''' </summary>
    Private Sub grComposFarm_Click() Handles grComposFarm.Click

        cmdExcMedic.Enabled = False

        grComposFarm.Col = 0

        If Trim(grComposFarm.Text) <> "" Then
            cmdExcMedic.Enabled = True
            P_scmCodMedicamento = grComposFarm.Text
            grComposFarm.Col = 2
            QtdeMedicamento = grComposFarm.Text
        End If
    End Sub
    ''' <summary>
    ''' Loads the clicked consultation. The screen is cleared and edit mode is dropped first, and a
    ''' click on a row with no date stops after that clearing.
    ''' </summary>
    Private Sub grConslt_Click() Handles grConslt.Click
        On Error Resume Next

        sLimpaTela()
        sSetBotoesEdit(False)
        lfModoEdicao = 0

        Me.grConslt.Col = 0
        If Trim(Me.grConslt.Text) = "" Then Exit Sub

        ' The date is taken as shown in the grid, in dd/mm/yyyy form.
        vDataConsulta = Me.grConslt.Text

        Me.grConslt.Col = 1
        ' Strips the colon from the shown hour, so "09:30" becomes "0930". This is the same form
        ' the save and the report formulas use.
        sHoraConsulta = Microsoft.VisualBasic.Left(Me.grConslt.Text, 2) & Microsoft.VisualBasic.Right(Me.grConslt.Text, 2)

        SSTab1.Enabled = True
        SSTab1.TabEnabled(2) = True
        SSTab1.TabEnabled(2) = True

        sMostraTela()

    End Sub
    ''' <summary>
    ''' Lists all consultations of lCodPessoa. MontaSet opens the set, and LeProximo moves on until
    ''' Retorno is no longer 0. With no consultations the grid keeps only its header.
    ''' </summary>
    Private Sub sMostraGrid()

        Dim A As Short

        On Error GoTo L_sMostraGrid_Erro

        Me.MousePointer = 11
        grConslt.Clear()
        sMontaCabec()
        Dim n1 As Short
        With oSauCslt
            .CodPessoa = lCodPessoa
            .TotalSet = True
            .MontaSet()
            If .Retorno = 0 Then
                n1 = 1
                Do While .Retorno = 0
                    Me.grConslt.Row = n1
                    Me.grConslt.Col = 0
                    Me.grConslt.CellAlignment = 5
                    ' Writes the date as dd/mm/yyyy and the hour with "00:00", so a stored "0930"
                    ' is shown as "09:30".
                    Me.grConslt.Text = Format6(.DataConsulta, "dd/mm/yyyy", 0, 0)
                    Me.grConslt.Col = 1
                    Me.grConslt.CellAlignment = 5
                    Me.grConslt.Text = Format6(.HoraConsulta, "00:00", 0, 0)

                    n1 = n1 + 1
                    ' The grid always keeps one spare row. With 10 rows, writing row 9 makes n1
                    ' 10, which is greater than 9, so Rows becomes 11.
                    If n1 > grConslt.Rows - 1 Then grConslt.Rows = n1 + 1
                    .LeProximo()
                Loop
            End If
        End With

L_sMostraGrid_Saida:
        Me.MousePointer = 0
        Exit Sub

L_sMostraGrid_Erro:
        ' When the error routine returns 5, the failing line is skipped and the loop goes on. Any
        ' other answer ends the listing.
        A = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If A = 5 Then
            Resume Next
        End If
        Resume L_sMostraGrid_Saida
    End Sub
    ''' <summary>
    ''' Lists the medicines of the selected consultation for the company in P_EmpExMed. It fills
    ''' four columns: code, name, quantity and unit.
    ''' </summary>
    Private Sub smostragridFarm()

        Dim A As Short

        On Error GoTo L_smostragridFarm_Erro

        Me.MousePointer = 11
        grComposFarm.Clear()
        sMontaCabecFarm()
        Dim n1 As Short
        With oSauCsltMd
            .CodPessoa = lCodPessoa
            .DataConsulta = vDataConsulta
            .HoraConsulta = sHoraConsulta
            .TotalSet = True
            .MontaSet(P_EmpExMed)
            If .Retorno = 0 Then
                n1 = 1
                Do While .Retorno = 0
                    grComposFarm.Row = n1
                    grComposFarm.Col = 0
                    grComposFarm.CellAlignment = 5
                    grComposFarm.Text = .CodMedicamento
                    grComposFarm.Col = 1
                    grComposFarm.CellAlignment = 2
                    grComposFarm.Text = .DenomMedicamento
                    grComposFarm.Col = 2
                    grComposFarm.CellAlignment = 8
                    ' The quantity is shown with digit grouping and two decimals, so 1234.5
                    ' becomes "1,234.50" under a culture that uses those separators.
                    grComposFarm.Text = Format6(.Quantidade, "#,##0.00", 0, 0)
                    grComposFarm.Col = 3
                    grComposFarm.CellAlignment = 2
                    grComposFarm.Text = .NomeQtdeMedicamento

                    n1 = n1 + 1

                    If n1 > grComposFarm.Rows - 1 Then grComposFarm.Rows = n1 + 1
                    .LeProximo()
                Loop
            End If
        End With

L_smostragridFarm_Saida:
        Me.MousePointer = 0
        Exit Sub

L_smostragridFarm_Erro:
        A = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If A = 5 Then
            Resume Next
        End If
        Resume L_smostragridFarm_Saida
    End Sub
    ''' <summary>
    ''' Takes the code as the text before the hyphen, minus the space in front of it. "AB - Repouso"
    ''' gives InStr 4, so Left(…, 2) returns "AB". Items are expected to contain a hyphen.
    ''' </summary>
    Private Sub lstProvid_Click() Handles lstProvid.Click
        If lstProvid.ListCount <> 0 Then
            sCodProvid = Microsoft.VisualBasic.Left(lstProvid.Text, InStr(lstProvid.Text, "-") - 2)
            cmdExcProvid.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' The attendance-type options follow the same mode rule as chkAfastamento_Click.
    ''' </summary>
    Private Sub opTpAtend_Click(ByRef Index As Short)
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            sSetBotoesEdit(True)
        End If
    End Sub
#End Region
End Class
