' Screen for reviewing and editing the medical certificate data stored on a person's
' consultations. Choosing a person in the CRMATR1 selector fills grConslt with that person's
' consultations through sMostraGrid; clicking a row stores the date and time keys in vDataConsulta
' and sHoraConsulta and loads that record into the controls through sMostraTela. Change events on
' the controls, ignored while lfLoading is set, put the toolbar into edit mode through
' sSetBotoesEdit, and SALVA rereads the record, copies the controls back and saves it. Pick lists
' in PL1 are set up in cmdPLst_Click and answered in PL1_Change, and the O_SAU globals carry the
' selected consultation to the forms this screen opens.
Option Strict Off

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.FuncoesCompat
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6Functions

Friend Class f77Atestado
	Inherits VBLibrary.VB6Form

    ' Names this screen uses unqualified: booleans, toolbar button states.
    Private Const BOfalso As Boolean = False
    Private Const BOverdadeiro As Boolean = True
    Private Const crBotaoHabilitado As Short = CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado
    Private Const crBotaoDesabilitado As Short = CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado
    ''' <summary>
    ''' Nonzero while code fills the controls, so their Change and Click events are not taken as
    ''' user edits. It is a Short, so True is stored as -1 and the handlers' comparison with BOfalso
    ''' holds only for 0.
    ''' </summary>
    Dim lfLoading As Short
    Dim lCodPessoa As Integer
    Dim oSauCslt As oSauConsulta
    Dim oSauCsltPr As oSauConsProv  'providências
    Dim oSauCsltMd As o77SauConsMedicam
    Dim oSauMdMv As oSauMedMovim
    Dim oSauMF As oSauMedFarm
    ''' <summary>
    ''' Edit state: 0 means nothing to save, and 2 is set by EDITA and by every change handler. The
    ''' handlers leave a value of 1 as it is.
    ''' </summary>
    Dim lfModoEdicao As Short
    ''' <summary>
    ''' Together with lCodPessoa and sHoraConsulta, this is the key of the selected consultation,
    ''' taken from grConslt in grConslt_Click and used by every read, save and child form.
    ''' </summary>
    Dim vDataConsulta As Object
    ''' <summary>
    ''' Consultation time as four digits with no separator, such as "1430". An empty value means no
    ''' consultation is selected, and EDITA and SALVA then do nothing.
    ''' </summary>
    Dim sHoraConsulta As String
    Dim sCodProvid As String
    Dim Report1 As CRRelMgr80.CRGerenciadorRelatorios
    Dim QtdeMedicamento As Double
    Dim oCadCNES As o77CadCNES
    ''' <summary>
    ''' Pack number read once in Form_Load; SALVA compares it with 24.
    ''' </summary>
    Dim iNrSP As Short


    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        ' The data objects are created before InitializeComponents, but they get their connection
        ' only in Form_Load.
        Me.oSauCslt = New oSauConsulta()
        Me.oSauCsltPr = New oSauConsProv()
        Me.oSauCsltMd = New o77SauConsMedicam()
        Me.oSauMdMv = New oSauMedMovim()
        Me.oSauMF = New oSauMedFarm()
        Me.sHoraConsulta = ""
        Me.sCodProvid = ""
        Me.Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
        Me.oCadCNES = New o77CadCNES()
        InitializeComponents()
        ' The toolbar is joined here with AddHandler, while the other controls are joined by
        ' Handles clauses.
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    ''' <summary>
    ''' Fills the CNES fields from the code returned by pick list 6, so it must run only from
    ''' PL1_Change after that list has answered. If the lookup returns a nonzero Retorno, the four
    ''' fields keep their values.
    ''' </summary>
    Private Sub sBuscaCNES()

        Dim lRet As Short

        On Error GoTo LbErro
        ' Any error jumps to LbErro, reports it and resumes at LbFinal, so the pointer is restored
        ' on every path.
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With oCadCNES
            .codCNES = CStr(PL1.Retorno1)
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then
                Me.txESCodCNES.Text = .codCNES
                Me.txUnidAtendMedico.Text = .NomeUnidade
                Me.txTel.Text = .Telefone
                Me.txEMail.Text = .Email
            End If
        End With

LbFinal:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

LbErro:
        lRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, CRErro80.crEnumTipoErro.crCRITICA, "Busca os Dados", 0)
        Resume LbFinal

    End Sub

    ''' <summary>
    ''' True opens an edit: Save and Cancel are enabled, Consult is disabled, and the person
    ''' selector's blocked flag is set, so the person cannot be changed while an edit is open. False
    ''' reverses all of this.
    ''' </summary>
    Private Sub sSetBotoesEdit(ByVal pModo As Boolean)

        If pModo Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, crBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar, crBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar, crBotaoDesabilitado)
        Else
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, crBotaoDesabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar, crBotaoDesabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar, crBotaoHabilitado)
        End If

        Me.CRMATR1.CR_iBloqueado = pModo

    End Sub

    ''' <summary>
    ''' Reads the consultation keyed by lCodPessoa, vDataConsulta and sHoraConsulta and shows it. A
    ''' failed read clears the screen instead. In both cases the key fields are then locked and
    ''' Alterar, Relatorios and the two detail buttons are enabled.
    ''' </summary>
    Private Sub sMostraTela()

        ' Because of Resume Next, an error on one field skips to the next statement, so the screen
        ' can be left partly filled instead of stopped.
        On Error Resume Next

        With oSauCslt
            .CodPessoa = lCodPessoa
            .DataConsulta = CStr(vDataConsulta)
            .HoraConsulta = sHoraConsulta
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then
                'LOADING
                lfLoading = True
                'DADOS DA TELA
                Me.txeDataConsulta.Text = .DataConsulta
                Me.txeHorario.Text = .HoraConsulta
                ' Both options are cleared first, so a TipoAtendimento other than 1 or 2 leaves
                ' neither option selected.
                Me.opTpAtend(0).Value = False
                Me.opTpAtend(1).Value = False
                If .TipoAtendimento = 1 Then
                    Me.opTpAtend(0).Value = True
                ElseIf .TipoAtendimento = 2 Then
                    Me.opTpAtend(1).Value = True
                End If
                ' Joins the four stored parts of up to 250 characters that SALVA writes.
                Me.txObservacao.Text = .Observacao & .Observacao1 & .Observacao2 & .Observacao3
                Me.txCodEncam.Text = .CodEncaminhamento
                Me.lblEncaminhamento.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("ENCAMNTO", VB6SpecialMethods.ByVal6(.CodEncaminhamento))
                Me.chkAfastamento.Value = .Afastamento
                Me.chkInternacao.Value = .Internação
                Me.chkEmiteCAT.Value = .EmissaoCAT
                Me.chkEmiteAtestado.Value = .EmissaoAtestado
                Me.txNroDiasAfast.Text = CStr(.NroDiasAfastamento)
                Me.txeDataAfast.Enabled = True
                Me.txeDataAfast.Text = .DataAfastamento
                Me.txTipoAfastamento.Text = .TipoAfastamento

                ' A return of -1 means the type was not found and the label stays blank. Otherwise
                ' the description is read from O_SAU.P_IA, which this call fills.
                If CR77Lib.CR_fGetTipoAfastam(.TipoAfastamento, O_SAU.P_IA) = -1 Then
                    Me.lblTpAfast.Caption = ""
                Else
                    Me.lblTpAfast.Caption = Trim(O_SAU.P_IA.Denom)
                End If
                Me.cmdPlst(2).Enabled = True
                Me.txUnidAtendMedico.Text = .UnidAtendMedico
                Me.txESCodCNES.Text = .ESCodCNES
                Me.txTel.Text = .CNESTelefone
                Me.txEMail.Text = .CNESEmail
                Me.txCodMedico.Text = CStr(.CodMedico)
                Me.lblNomeMedico.Caption = CR77Lib.oModObj.CR_fGetNomeMedico(P_EmpExMed, .CodMedico)
            Else
                Call sLimpaTela()
            End If
        End With

        Me.txeDataConsulta.Enabled = False
        Me.txeHorario.Enabled = False
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAlterar, crBotaoHabilitado)
        Me.cmdDoencas.Enabled = True
        Me.cmdAfastamentos.Enabled = True
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBRelatorios, crBotaoHabilitado)
        ' lfLoading is reset only after every control has been set, so the events raised above do
        ' not open an edit.
        lfLoading = 0

    End Sub

    ''' <summary>
    ''' Blanks the consultation fields and disables the tab and the buttons that need a selected
    ''' consultation. The emission checkboxes and the absence number, date and type fields are not
    ''' reset here.
    ''' </summary>
    Private Sub sLimpaTela()

        lfLoading = True
        Me.txeDataConsulta.Text = ""
        Me.txeHorario.Text = ""

        Me.opTpAtend(0).Value = False
        Me.opTpAtend(1).Value = False

        Me.txCodEncam.Text = ""
        Me.lblEncaminhamento.Caption = ""
        Me.chkInternacao.Value = BOfalso
        Me.chkAfastamento.Value = BOfalso
        Me.txUnidAtendMedico.Text = ""
        Me.txESCodCNES.Text = ""
        Me.txTel.Text = ""
        Me.txEMail.Text = ""
        Me.txCodMedico.Text = ""
        Me.lblNomeMedico.Caption = ""
        Me.txObservacao.Text = ""

        Me.SSTab1.Enabled = False
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAlterar, crBotaoDesabilitado)
        Me.cmdDoencas.Enabled = False
        Me.cmdAfastamentos.Enabled = False
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBRelatorios, crBotaoDesabilitado)
        lfLoading = 0

    End Sub

    ''' <summary>
    ''' Writes the header row of grConslt. It must run again after every grConslt.Clear, because
    ''' Clear removes the header text too.
    ''' </summary>
    Private Sub sMontaCabec()
        Me.grConslt.Row = 0
        Me.grConslt.Col = 0
        Me.grConslt.Text = "Data"
        Me.grConslt.Col = 1
        Me.grConslt.Text = "Hora"

    End Sub

    ''' <summary>
    ''' Sets every toolbar edit and report button, plus the two detail buttons, to the same state.
    ''' This differs from sSetBotoesEdit, which enables Consult when the others are disabled.
    ''' </summary>
    Private Sub sSetBotoesGeral(ByVal pModo As Boolean)

        Me.cmdDoencas.Enabled = pModo
        Me.cmdAfastamentos.Enabled = pModo

        If pModo Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, crBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar, crBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar, crBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAlterar, crBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBRelatorios, crBotaoHabilitado)
        Else
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, crBotaoDesabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar, crBotaoDesabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar, crBotaoDesabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBAlterar, crBotaoDesabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBRelatorios, crBotaoDesabilitado)
        End If

    End Sub


    ''' <summary>
    ''' Same pattern as every change handler below: a change made by the user, and not by a load,
    ''' marks the record as edited and enables Save and Cancel.
    ''' </summary>
    Private Sub chkAfastamento_Click() Handles chkAfastamento.Click

        If lfLoading = BOfalso Then
            If Not lfModoEdicao = 1 Then lfModoEdicao = 2
            sSetBotoesEdit(BOverdadeiro)
        End If

    End Sub

    Private Sub chkEmiteAtestado_Click() Handles chkEmiteAtestado.Click

        If lfLoading = BOfalso Then
            If Not lfModoEdicao = 1 Then lfModoEdicao = 2
            sSetBotoesEdit(BOverdadeiro)
        End If

    End Sub

    Private Sub chkEmiteCAT_Click() Handles chkEmiteCAT.Click

        If lfLoading = BOfalso Then
            If Not lfModoEdicao = 1 Then lfModoEdicao = 2
            sSetBotoesEdit(BOverdadeiro)
        End If

    End Sub

    Private Sub chkInternacao_Click() Handles chkInternacao.Click

        If lfLoading = BOfalso Then
            If Not lfModoEdicao = 1 Then lfModoEdicao = 2
            sSetBotoesEdit(BOverdadeiro)
        End If

    End Sub

    ''' <summary>
    ''' Opens the absence history for the selected consultation. It does nothing when the current
    ''' grid cell is blank or when the absence type is "XX", and it asks for an absence date and
    ''' type before opening.
    ''' </summary>
    Private Sub cmdAfastamentos_Click() Handles cmdAfastamentos.Click

        If Trim(Me.grConslt.Text) <> "" Then
            If Trim(Me.txTipoAfastamento.Text) <> "XX" Then
                If IsDate6(Me.txeDataAfast.FormattedText) = False Then
                    MsgBox6("Informe a data do afastamento!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If
                If Trim(Me.txTipoAfastamento.Text) = "" Then
                    MsgBox6("Informe o tipo do afastamento!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Crítica")
                    Me.cmdPlst(2).SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                ' The history form reads its input from these O_SAU globals, so all of them must
                ' be set before Show.
                O_SAU.P_cslCodPessoa = lCodPessoa
                O_SAU.P_cslDataConsulta = vDataConsulta
                O_SAU.P_cslHoraConsulta = sHoraConsulta
                O_SAU.P_cslMatricula = CStr(CRMATR1.CR_oMatricula)
                O_SAU.P_cslFilial = CRMATR1.CR_oNroFilial
                O_SAU.P_cslDataAfast = txeDataAfast.FormattedText
                O_SAU.P_cslTipoAfast = txTipoAfastamento.Text
                ' Show with 0 opens the form without blocking, so this screen stays usable while
                ' the history is open.
                My.Forms.f76HistoricoAfastamentosConsNv.Show(0, Nothing)

                Call VB6Methods.DoEvents6()
                Call Me.Refresh()
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the medical record for the selected consultation. P_cslAtestado = 1 tells the opened
    ''' form that the call comes from this screen, and Show(1) waits until that form is closed.
    ''' </summary>
    Private Sub cmdDoencas_Click() Handles cmdDoencas.Click

        If Trim(Me.grConslt.Text) <> "" Then
            Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
            O_SAU.P_cslCodPessoa = lCodPessoa
            O_SAU.P_cslDataConsulta = vDataConsulta
            O_SAU.P_cslHoraConsulta = sHoraConsulta
            O_SAU.P_cslAtestado = 1
            My.Forms.f76ConsultaProntuario.Show(1, Nothing)
            Call VB6Methods.DoEvents6()
            Call Me.Refresh()
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        End If

    End Sub

    ''' <summary>
    ''' Sets up PL1 for the list given by Index and opens it with Ativa. The chosen value comes back
    ''' through PL1_Change with the same index, and that handler or PL1_TrapError restores the
    ''' pointer set to hourglass here.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        Dim sSqlWhe As String = ""

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
            .Indice = Index
            Select Case Index
                Case 0
                    ' Type 1 lists get only a key name in Sql, while type 0 lists get a table, the
                    ' code and name columns and the two sort orders.
                    .Tipo = CRPLst80.crEnumTipoPickList.crPLstTipo1
                    .Titulo = "Encaminhamento"
                    .Sql = "ENCAMNTO"
                Case 1
                    .Tipo = CRPLst80.crEnumTipoPickList.crPLstTipo0
                    .Titulo = "Médicos"
                    .Campo1 = "smdCodMedico"
                    .Campo2 = "smdNomeMedico"
                    ' Single quotes in the company code are doubled, so a value such as O'X
                    ' becomes O''X and stays inside the SQL literal.
                    sSqlWhe = "SAU_MEDICO WHERE smdCodEmpresa='" & Replace(P_EmpExMed, "'", "''") & "'"
                    .Sql = sSqlWhe
                    .SqlOrdCod = "ORDER BY smdCodMedico ASC"
                    .SqlOrdAlfa = "ORDER BY smdNomeMedico ASC"
                Case 2
                    .Tipo = CRPLst80.crEnumTipoPickList.crPLstTipo0
                    .Titulo = "Tipos de Afastamento"
                    .Campo1 = "tafTipoAfastamento"
                    .Campo2 = "tafDenominacao"
                    .Sql = "TIPO_AFASTAMENTO"
                    .SqlOrdCod = "ORDER BY tafTipoAfastamento ASC"
                    .SqlOrdAlfa = "ORDER BY tafDenominacao ASC"
                Case 4 ' LOCAL MED
                    .Tipo = CRPLst80.crEnumTipoPickList.crPLstTipo0
                    .Titulo = "Medicamentos"
                    .TituloCol1 = "Filial"
                    .TituloCol2 = "Lotação"
                    .TituloCol3 = "Denominação"
                    .Campo1 = "slmNroFilial"
                    .Campo2 = "slmCodLotacao"
                    .Campo3 = "slmDenominacao"
                    sSqlWhe = "SAU_LOCAL_MEDICAMENTO WHERE slmCodEmpresa ='" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
                    .Sql = sSqlWhe
                    .SqlOrdCod = "ORDER BY slmNroFilial, slmCodLotacao, slmDenominacao ASC"
                    .SqlOrdAlfa = "ORDER BY slmDenominacao, slmNroFilial, slmCodLotacao ASC"
                Case 5
                    .Tipo = CRPLst80.crEnumTipoPickList.crPLstTipo1
                    .Titulo = "Descrição da Natureza da Lesão"
                    .Sql = "NATLESAO"

                Case 6
                    .Tipo = CRPLst80.crEnumTipoPickList.crPLstTipo0
                    .Titulo = "CNES"
                    .Campo1 = "codCNES"
                    .Campo2 = "NomeUnidade"
                    ' Only CNES rows whose Habilitado is null or 0 are listed.
                    .Sql = "CAD_CNES WHERE (Habilitado Is Null OR Habilitado=0)"
                    .SqlOrdCod = "ORDER BY codCNES ASC"
                    .SqlOrdAlfa = "ORDER BY NomeUnidade ASC"
            End Select


            Call .Ativa()


        End With

    End Sub

    ''' <summary>
    ''' Toolbar of the screen, joined in New. EDITA opens the certificate shown for editing, SALVA
    ''' writes its fields back to the consultation, CANCELA reloads it and IMPRIME opens the print
    ''' screen, which reads the person and consultation from O_SAU.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)

        Dim lRet As Short

        On Error GoTo LbErro

        ' Button.Key selects the action; keys not listed fall through to LbFim.
        Select Case Button.Key
            Case "SAI"
                Call VB6Methods.Unload6(Me)
                Exit Sub

            Case "EDITA"
                ' Editing needs the alteration privilege on certificates and a selected
                ' consultation.
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.Atestado, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 0) Then Exit Sub
                If Trim(sHoraConsulta) = "" Then Exit Sub
                lfModoEdicao = 2
                Call sSetBotoesEdit(BOverdadeiro)

            Case "SALVA"
                ' Saving checks the inclusion privilege and needs an open edit (lfModoEdicao other
                ' than 0) on a selected consultation.
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.Atestado, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then Exit Sub
                If lfModoEdicao = 0 Or Trim(sHoraConsulta) = "" Then Exit Sub

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oSauCslt
                    ' The consultation is read again, so its fields this screen does not show keep
                    ' their stored values.
                    .CodPessoa = lCodPessoa
                    .DataConsulta = CStr(vDataConsulta)
                    .HoraConsulta = sHoraConsulta
                    .TotalSet = False
                    .MontaSet()
                    ' If the record can no longer be read, the save stops and the edit stays open.
                    If .Retorno <> 0 Then GoTo LbFim
                    If Me.opTpAtend(0).Value Then
                        .TipoAtendimento = 1
                    ElseIf Me.opTpAtend(1).Value Then
                        .TipoAtendimento = 2
                    Else
                        .TipoAtendimento = 0
                    End If
                    ' The note is stored in four parts of 250 characters, joined again by
                    ' sMostraTela.
                    .Observacao = Mid(Me.txObservacao.Text, 1, 250)
                    .Observacao1 = Mid(Me.txObservacao.Text, 251, 250)
                    .Observacao2 = Mid(Me.txObservacao.Text, 501, 250)
                    .Observacao3 = Mid(Me.txObservacao.Text, 751, 250)
                    .CodEncaminhamento = Me.txCodEncam.Text
                    .Afastamento = Me.chkAfastamento.Value
                    .Internação = Me.chkInternacao.Value
                    .EmissaoCAT = Me.chkEmiteCAT.Value
                    .EmissaoAtestado = Me.chkEmiteAtestado.Value
                    ' Val reads only the leading number, so "5 dias" is saved as 5 and a blank
                    ' field as 0.
                    .NroDiasAfastamento = Val(Me.txNroDiasAfast.Text)
                    ' An invalid or incomplete date is saved as an empty string.
                    .DataAfastamento = If(IsDate6(Me.txeDataAfast.FormattedText), Me.txeDataAfast.FormattedText, "")
                    .TipoAfastamento = Me.txTipoAfastamento.Text
                    .UnidAtendMedico = Me.txUnidAtendMedico.Text
                    .ESCodCNES = Me.txESCodCNES.Text
                    .CNESTelefone = Me.txTel.Text
                    .CNESEmail = Me.txEMail.Text
                    .CodMedico = Val(Me.txCodMedico.Text)
                    ' From pack 24 on the consultation carries the certificate mark that lists
                    ' it here and in the print.
                    If iNrSP >= 24 Then .Atestado = 1
                    .BuscaChave()
                    .Salva(2)
                    If .Retorno <> 0 Then
                        ' Return codes 1 and 2 end the save without a message, and only higher
                        ' codes are reported. In both cases the edit stays open.
                        If .Retorno > 2 Then CR77Lib.oErr.CR_Msg(.Retorno, CRErro80.crEnumTipoErro.crCRITICA, "Salva")
                        GoTo LbFim
                    End If
                End With

                ' The audit entry is written only after a successful save. The screen then leaves
                ' edit mode and reloads the record as stored.
                CR77Lib.oAudit.CR_Registra("Atestado/Edita/Pessoa: " & lCodPessoa & " Data: " & vDataConsulta & " Hora: " & sHoraConsulta)
                Call sSetBotoesEdit(False)
                lfModoEdicao = 0
                Call sMostraTela()

            Case "CANCELA"
                ' Back to the consultation as stored, or to a clear screen.
                If Trim(sHoraConsulta) <> "" Then
                    Call sMostraTela()
                Else
                    Call sLimpaTela()
                End If
                Call sSetBotoesEdit(False)
                lfModoEdicao = 0

            Case "IMPRIME"
                ' lCodPessoa is -1 after a failed person selection, so nothing is printed.
                If lCodPessoa <= 0 Then Exit Sub
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.Atestado, CRSegMgr80.crEnumPrivilegios.crPrivImpressao, 0) Then Exit Sub
                ' The print screen reads the person and the selected consultation from these.
                O_SAU.P_cslCodPessoa = lCodPessoa
                O_SAU.P_cslDataConsulta = vDataConsulta
                O_SAU.P_cslHoraConsulta = sHoraConsulta
                My.Forms.f77AtestadosImprime.Show(0, Nothing)

        End Select

LbFim:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

LbErro:
        ' Any error in an action is shown as critical, and execution resumes at LbFim, which
        ' restores the pointer.
        lRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, CRErro80.crEnumTipoErro.crCRITICA, "Operação", 0)
        Resume LbFim

    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro

        Dim lRet As Short

        lRet = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, CRErro80.crEnumTipoErro.crCRITICA, "Seleção de Matrícula", Tipo)

    End Sub

    ''' <summary>
    ''' Answer from the person selector. Success loads the person's consultations into the grid.
    ''' Failure sets lCodPessoa to -1 and disables the grid, the tab and all edit buttons.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

        ' Lets pending window messages run before the grid is rebuilt.
        Call VB6Methods.DoEvents6()

        If Status = BOverdadeiro Then
            lCodPessoa = CRMATR1.CR_oCodPessoa
            sSetBotoesEdit(False)
            sMostraGrid()
            Me.grConslt.Enabled = True
        Else
            lCodPessoa = -1
            ' All toolbar edit buttons, Relatorios and the detail buttons are disabled, so no
            ' action works until a person is chosen.
            sSetBotoesGeral(False)
            Me.grConslt.Clear()
            sMontaCabec()
            Me.grConslt.Enabled = False
            Call sLimpaTela()
            Me.SSTab1.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Applies the same selector settings as Form_Load and restarts the selector every time the
    ''' form is activated again.
    ''' </summary>
    Private Sub Form_Activate() Handles MyBase.Activate

        With CRLibMatric.MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crCadastroConfig
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crPessoaGeral
            .Candidato = CRConst.cBitNao
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crSituacaoGeral
            .PermiteSelecao = True
        End With
        Dim bStart As Boolean = CRLibMatric.CR_fStartMATRIC(CRMATR1)

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Call CR77Lib.setaHelpContextID(Me)

        On Error Resume Next

        ' Window position in form units.
        Me.Left = 45
        Me.Top = 45
        Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("2222202")

        ' Every data object takes its connection and database class from the login session.
        ' oCadCNES uses the property names BDConexao and BDClasse for the same values.
        With oSauCslt
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        With oSauCsltPr
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        With oSauMdMv
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        With oSauMF
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        With oSauCsltMd
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        With Me.oCadCNES
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With
        iNrSP = CR77Lib.oModObj.fGetNroPackAtual()
        ' Only tab 1 of SSTab1 stays visible on this screen.
        Me.SSTab1.TabVisible(0) = False
        Me.SSTab1.TabVisible(2) = False
        Me.SSTab1.TabVisible(3) = False
        Me.lblEncaminhamento.Caption = ""
        Me.lblNomeMedico.Caption = ""
        Me.lblTpAfast.Caption = ""
        Me.grConslt.Cols = 2
        ' The visible row count is derived from the grid height. A height of 2300 gives 10 rows:
        ' the header plus 9 data rows. sMostraGrid adds rows when more are needed.
        Me.grConslt.Rows = Me.grConslt.Height / 230
        Me.grConslt.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        Me.grConslt.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        Me.grConslt.ColWidth(0) = 1250
        Me.grConslt.ColWidth(1) = 850
        Call sMontaCabec()
        ' Set while the selector starts, so events raised during that start are not taken as user
        ' edits.
        lfLoading = True
        With CRLibMatric.MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crCadastroConfig
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crPessoaGeral
            .Candidato = CRConst.cBitNao
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crSituacaoGeral
            .PermiteSelecao = True
        End With
        Dim bStart As Boolean = CRLibMatric.CR_fStartMATRIC(CRMATR1)
        ' If the selector cannot start, the form unloads at once.
        If Not bStart Then GoTo LbUnload

        lfLoading = 0

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
        ' Sets up the report preview under the name "Atestados".
        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Atestados")
        Exit Sub

LbUnload:
        Call VB6Methods.Unload6(Me)

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Selecting a row first clears the screen and drops any open edit without saving it. A blank
    ''' date cell then leaves the screen cleared, with the tab disabled by sLimpaTela.
    ''' </summary>
    Private Sub grConslt_Click() Handles grConslt.Click

        On Error Resume Next

        Call sLimpaTela()
        Call sSetBotoesEdit(False)
        lfModoEdicao = 0
        Me.grConslt.Col = 0
        If Trim(Me.grConslt.Text) = "" Then
            Exit Sub
        End If
        vDataConsulta = Me.grConslt.Text
        Me.grConslt.Col = 1
        ' Rebuilds the four-digit key from the formatted cell, so "14:30" gives "14" & "30" =
        ' "1430", the value sMostraGrid formatted with "00:00".
        sHoraConsulta = VB.Left(Me.grConslt.Text, 2) & VB.Right(Me.grConslt.Text, 2)
        Me.SSTab1.Enabled = True
        Call sMostraTela()

    End Sub

    ''' <summary>
    ''' Lists every consultation of lCodPessoa in the grid, one row per record. With TotalSet True,
    ''' MontaSet opens a set that LeProximo walks until Retorno is no longer BDERROR_NONE.
    ''' </summary>
    Private Sub sMostraGrid()

        Dim lLinha As Short
        Dim lRet As Short

        On Error GoTo LbErro

        'LIMPA TODAS AS INFORMACOES DA TELA
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Me.grConslt.Clear()
        sMontaCabec()

        With Me.oSauCslt
            .CodPessoa = lCodPessoa
            .TotalSet = True

            ' Set before MontaSet so the listing uses the certificate mark that SALVA writes.
            .Atestado = 1

            .MontaSet()
            ' If there are no records, the grid keeps only its header.
            If .Retorno <> BDERROR_NONE Then GoTo LbFim

            lLinha = 1
            Do While .Retorno = BDERROR_NONE
                Me.grConslt.Row = lLinha
                Me.grConslt.Col = 0
                Me.grConslt.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                Me.grConslt.Text = Format6(.DataConsulta, "dd/mm/yyyy", 0, 0)

                Me.grConslt.Col = 1
                Me.grConslt.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                Me.grConslt.Text = Format6(.HoraConsulta, "00:00", 0, 0)
                lLinha = lLinha + 1
                ' The grid grows one row ahead of the data. With Rows 10, writing row 9 makes
                ' lLinha 10, which is greater than 9, so Rows becomes 11.
                If lLinha > Me.grConslt.Rows - 1 Then Me.grConslt.Rows = lLinha + 1
                .LeProximo()
            Loop
        End With

LbFim:
        GoTo LbExit

LbErro:
        ' When CR_TrataErros returns 5, execution resumes at the next statement. Any other answer
        ' falls through to LbExit and ends the listing.
        lRet = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        Select Case lRet
            Case 5
                Resume Next
        End Select

LbExit:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

    End Sub

    ''' <summary>
    ''' Same edit marking as the other change handlers, for both attendance-type options.
    ''' </summary>
    Private Sub opTpAtend_Click(ByRef Index As Short)

        If lfLoading = BOfalso Then
            If Not lfModoEdicao = 1 Then lfModoEdicao = 2
            Call sSetBotoesEdit(BOverdadeiro)
        End If

    End Sub

    ''' <summary>
    ''' Answer from the pick list opened in cmdPLst_Click, where Indice is the index given there. A
    ''' cancelled choice blanks the matching code and label for lists 0 to 2 only. Writing a code
    ''' into a text box raises that box's Change event, which opens an edit.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = BOfalso Then
            Select Case Indice
                Case 0
                    Me.txCodEncam.Text = ""
                    Me.lblEncaminhamento.Caption = ""
                Case 1
                    Me.txCodMedico.Text = ""
                    Me.lblNomeMedico.Caption = ""
                Case 2
                    Me.txTipoAfastamento.Text = ""
                    Me.lblTpAfast.Caption = ""
            End Select
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        Select Case Indice
            Case 0  'Encaminhamento
                Me.txCodEncam.Text = CStr(PL1.Retorno1)
                Me.lblEncaminhamento.Caption = CStr(PL1.Retorno2)
            Case 1   'Médicos
                Me.txCodMedico.Text = CStr(PL1.Retorno1)
                Me.lblNomeMedico.Caption = CStr(PL1.Retorno2)
            Case 2  'Tipos de Afastamento
                Me.txTipoAfastamento.Text = CStr(PL1.Retorno1)
                Me.lblTpAfast.Caption = CStr(PL1.Retorno2)
            Case 3  'Providências
                ' A chosen providence is saved at once as a separate record under the selected
                ' consultation's key, independent of the SALVA button. Only return codes above 2
                ' are reported.
                oSauCsltPr.CodPessoa = lCodPessoa
                oSauCsltPr.DataConsulta = vDataConsulta
                oSauCsltPr.HoraConsulta = sHoraConsulta
                oSauCsltPr.CodProvidencia = CStr(PL1.Retorno1)
                oSauCsltPr.BuscaChave()
                oSauCsltPr.Salva(1)
                If oSauCsltPr.Retorno > 2 Then
                    CR77Lib.oErr.CR_Msg(oSauCsltPr.Retorno, crCRITICA, "Salva")
                End If

            Case 6  'CNES
                ' sBuscaCNES reads the chosen code itself from PL1.Retorno1.
                Call sBuscaCNES()

        End Select
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Reports a pick list failure and restores the pointer that cmdPLst_Click set, because
    ''' PL1_Change is not raised in that case.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, CRErro80.crEnumTipoErro.crCRITICA, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Also raised when PL1_Change writes a chosen code, so choosing from a list also opens an
    ''' edit.
    ''' </summary>
    Private Sub txCodEncam_Change() Handles txCodEncam.Change

        If lfLoading = BOfalso Then
            If Not lfModoEdicao = 1 Then lfModoEdicao = 2
            sSetBotoesEdit(BOverdadeiro)
        End If

    End Sub

    Private Sub txCodMedico_Change() Handles txCodMedico.Change

        If lfLoading = BOfalso Then
            If Not lfModoEdicao = 1 Then lfModoEdicao = 2
            sSetBotoesEdit(BOverdadeiro)
        End If

    End Sub

    Private Sub txeDataAfast_Change() Handles txeDataAfast.Change

        If lfLoading = BOfalso Then
            If Not lfModoEdicao = 1 Then lfModoEdicao = 2
            sSetBotoesEdit(BOverdadeiro)
        End If

    End Sub

    Private Sub txEMail_Change() Handles txEMail.Change

        If lfLoading = BOfalso Then
            If Not lfModoEdicao = 1 Then lfModoEdicao = 2
            sSetBotoesEdit(BOverdadeiro)
        End If

    End Sub

    Private Sub txESCodCNES_Change() Handles txESCodCNES.Change

        If lfLoading = BOfalso Then
            If Not lfModoEdicao = 1 Then lfModoEdicao = 2
            sSetBotoesEdit(BOverdadeiro)
        End If

    End Sub

    Private Sub txNroDiasAfast_Change() Handles txNroDiasAfast.Change

        If lfLoading = BOfalso Then
            If Not lfModoEdicao = 1 Then lfModoEdicao = 2
            sSetBotoesEdit(BOverdadeiro)
        End If

    End Sub

    Private Sub txObservacao_Change() Handles txObservacao.Change

        If lfLoading = BOfalso Then
            If Not lfModoEdicao = 1 Then lfModoEdicao = 2
            sSetBotoesEdit(BOverdadeiro)
        End If

    End Sub

    Private Sub txTel_Change() Handles txTel.Change

        If lfLoading = BOfalso Then
            If Not lfModoEdicao = 1 Then lfModoEdicao = 2
            sSetBotoesEdit(BOverdadeiro)
        End If

    End Sub

    Private Sub txTipoAfastamento_Change() Handles txTipoAfastamento.Change

        If lfLoading = BOfalso Then
            If Not lfModoEdicao = 1 Then lfModoEdicao = 2
            sSetBotoesEdit(BOverdadeiro)
        End If

    End Sub

    ''' <summary>
    ''' Also raised by sBuscaCNES, so a CNES chosen outside a load opens an edit like typing does.
    ''' </summary>
    Private Sub txUnidAtendMedico_Change() Handles txUnidAtendMedico.Change

        If lfLoading = BOfalso Then
            If Not lfModoEdicao = 1 Then lfModoEdicao = 2
            sSetBotoesEdit(BOverdadeiro)
        End If

    End Sub
End Class
