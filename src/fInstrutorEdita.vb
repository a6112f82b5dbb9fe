' Edits one instructor record through a toolbar-driven form whose mode, lfModoEdicao, is 0 while
' viewing, 1 for a new record and 2 for a loaded record with unsaved changes. Form_Load uses
' O_SAU.T_itrModoAbre to choose between a new and an existing record. sMostraTela then either
' clears the fields or reads the record through oInstr.MontaSet with lfLoading at -1, so the
' Change handlers ignore the loading. A later user change moves mode 0 to 2 and enables toolbar
' buttons 6 and 7. The SALVA branch validates the fields, copies them into oInstr and calls Salva
' with the current mode.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class fInstrutorEdita
    Inherits VBLibrary.VB6Form

    Private lfCancela As Short
    ''' <summary>
    ''' The Change handlers never move mode 1 to 2, so a new record stays in mode 1 until it is
    ''' saved or cancelled. Form_QueryUnload asks about saving whenever this is nonzero.
    ''' </summary>
    Private lfModoEdicao As Short
    Private lfTbVz As Short
    ''' <summary>
    ''' This is -1 while sMostraTela writes the controls and 0 otherwise. Every Change handler and
    ''' opNacProf_Click does nothing unless it is 0.
    ''' </summary>
    Private lfLoading As Short
    ''' <summary>
    ''' 0 means the instructor comes from a person chosen in CRMATR1, and 1 means the name is typed.
    ''' Only optOrigInstr_Click sets it, and it decides whether save sends the company, branch,
    ''' person and registration.
    ''' </summary>
    Private liOrigem As Short

    ''' <summary>
    ''' Company code cut from the cbEmpresa text, or taken from a loaded record's CodEmpOrigem. It
    ''' is passed to CRMATR1 and saved as the origin company.
    ''' </summary>
    Private sCodEmp As String = ""
    Private lsTpPessoa As String = ""
    Private liFilial As Short

    ''' <summary>
    ''' Person, registration and branch (liFilial) come from the last successful CRMATR1 answer. A
    ''' failed answer sets llCodPessoa to -1, which blocks saving with origin 0.
    ''' </summary>
    Private llCodPessoa As Integer
    Private llMatricula As Integer
    ''' <summary>
    ''' The same instance is used both to read (MontaSet) and to write (Salva). Form_Load sets its
    ''' BD connection before any load or save.
    ''' </summary>
    Private oInstr As New oInstrutor

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        opNacProf = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opNacProf_001, opNacProf_000})
        optOrigInstr = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOrigInstr_000, optOrigInstr_001})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub cbEmpresa_Click() Handles cbEmpresa.Click
        ' The company code is the text before the first hyphen, trimmed. For "12 - Sede", InStr
        ' gives 4, Left takes "12 " and Trim leaves "12".
        If cbEmpresa.ListIndex > -1 Then
            sCodEmp = VB.Trim(VB.Left(cbEmpresa.Text, InStr(cbEmpresa.Text, "-") - 1))
            CRMATR1.CR_iCodEmpresa = sCodEmp
        End If
    End Sub

    Private Sub cmdDadosInstr_Click() Handles cmdDadosInstr.Click
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Passes the code and name through the shared O_SAU fields and opens fInstrutorDados
        ' modally (Show with 1). The pointer therefore returns to default only after that form
        ' closes.
        O_SAU.T_itrCodInstrutor = Me.txCdInstr.Text
        O_SAU.T_itrNome = Me.txNome.Text

        fInstrutorDados.Show(1, Nothing)

        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub cmdPlist_Click() Handles cmdPlist.Click
        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' Sets up the PL1 picklist over TRN_CONCEITO, limited to conCategoria 0, with code, name
        ' and interval columns. The choice comes back in PL1_Change, and the hourglass set here is
        ' reset only there or in PL1_TrapError.
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao

        PL1.Tipo = 0
        PL1.Titulo = "Conceitos"
        PL1.Campo1 = "conCodConceito"
        PL1.Campo2 = "conDenominacao"
        PL1.Campo3 = "conIntervaloNotas"
        PL1.TituloCol3 = "Avaliação"

        PL1.Sql = "TRN_CONCEITO" & " WHERE conCategoria=0"
        PL1.SqlOrdCod = "ORDER BY conCodConceito ASC"

        PL1.Ativa()
    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim iRst As Short
        ' Shows the selector's error; the result stored in iRst is not used afterwards.
        iRst = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, vbCritical, "Seleção de Matrícula", Tipo)
    End Sub

    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        VB6Methods.DoEvents6()
        ' On success, copies branch, person, registration and name from the selector. Writing
        ' txNome fires txNome_Change, which marks a loaded record as edited. On failure only
        ' llCodPessoa changes, to -1, and the other values stay from the earlier answer.
        If Status Then
            liFilial = CRMATR1.CR_oNroFilial
            llCodPessoa = CRMATR1.CR_oCodPessoa
            llMatricula = CRMATR1.CR_oMatricula
            Me.txNome.Text = CRMATR1.CR_oNomePessoa
        Else
            llCodPessoa = -1
        End If
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Runtime errors go to L0, which reports them and resumes at SaiProc so the pointer is
        ' reset.
        On Error GoTo L0
        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            ' These keys do nothing here and fall through to SaiProc.
            Case "INCLUI", "EDITA", "EXCLUI"
            Case "SALVA"
                GoTo SALVAREG
            Case "CANCELA"
                GoTo cancelaEdita
        End Select
        GoTo SaiProc

SALVAREG:
        ' There is nothing to save while only viewing.
        If lfModoEdicao = 0 Then
            Exit Sub
        End If

        ' The checks run in order and stop at the first failure, showing that message code and
        ' focusing the field: code, name, hourly value, person for origin 0, then nationality.
        If VB6Methods.Len6(Me.txCdInstr.Text) = 0 Then
            CR77Lib.oErr.CR_Msg(13, vbCritical, "Crítica")
            Me.txCdInstr.SetFocus()
            Exit Sub
        End If

        If Trim(Me.txNome.Text) = "" Then
            CR77Lib.oErr.CR_Msg(14, vbCritical, "Crítica")
            Me.txNome.SetFocus()
            Exit Sub
        End If

        ' A blank hourly value is saved as 0. It then passes the numeric check, and writing it
        ' fires txValorHora_Change.
        If Trim(Me.txValorHora.Text) = "" Then
            Me.txValorHora.Text = 0
        End If

        If VB6Methods.IsNumeric6(Me.txValorHora.Text) = False Then
            CR77Lib.oErr.CR_Msg(24, vbCritical, "Crítica")
            Me.txValorHora.SetFocus()
            Exit Sub
        End If

        ' With origin 0, a failed CRMATR1 selection (llCodPessoa -1) blocks the save.
        If Me.optOrigInstr(0).Value = True AndAlso llCodPessoa = -1 Then
            CR77Lib.oErr.CR_Msg(313, vbCritical, "Crítica")
            Exit Sub
        End If

        If opNacProf(0).Value = False And opNacProf(1).Value = False Then
            VB6Methods.MsgBox6("Informe a nacionalidade do instrutor!", vbCritical, "Crítica")
            Exit Sub
        End If

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With oInstr

            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodInstrutor = Me.txCdInstr.Text
            .Nome = Me.txNome.Text
            .Origem = liOrigem
            ' CType converts the text with the current culture's number format, the same format
            ' Format6 produced when the record was loaded.
            .ValorHoraAula = CType(Me.txValorHora.Text, Double)

            ' Origin fields are filled only for origin 0, and TipoPessoa is always sent empty in
            ' that case.
            If liOrigem = 0 Then
                .CodEmpOrigem = VB.Trim(sCodEmp)
                .NroFilialOrigem = liFilial
                .TipoPessoa = ""
                .CodPessoa = llCodPessoa
                .NroMatricula = llMatricula
            End If

            .Conceito = Me.txConceito.Text
            .EndEMail = Me.txEMail.Text
            .EndInternet = Me.txInternet.Text
            ' The curriculum is split into 250-character pieces for the six CurriculoBreve
            ' properties, with the last piece taking all the rest. A 1300-character text gives
            ' five pieces of 250 and a last of 50, and a shorter text leaves the later pieces
            ' empty. sMostraTela joins them back in the same order.
            .CurriculoBreve = VB.Left(Me.txCurriculo.Text, 250)
            .CurriculoBreve1 = VB.Mid(Me.txCurriculo.Text, 251, 250)
            .CurriculoBreve2 = VB.Mid(Me.txCurriculo.Text, 501, 250)
            .CurriculoBreve3 = VB.Mid(Me.txCurriculo.Text, 751, 250)
            .CurriculoBreve4 = VB.Mid(Me.txCurriculo.Text, 1001, 250)
            .CurriculoBreve5 = VB.Mid(Me.txCurriculo.Text, 1251)
            .formProf = Me.txFormProf.Text

            ' Option 0 is saved as 1 and option 1 as 2. The 0 branch cannot be reached here
            ' because the nationality check above already refuses it.
            If Me.opNacProf(0).Value = True Then
                .NacProf = 1
            ElseIf Me.opNacProf(1).Value = True Then
                .NacProf = 2
            Else
                .NacProf = 0
            End If

            ' Salva receives the current mode, 1 or 2.
            .Salva(lfModoEdicao)

            ' A Retorno of 0 logs an audit entry such as "Instrutores/Inclui/Cód.:123" for mode 1
            ' and reloads with sMostraTela(3), which disables buttons 6 and 7 and sets mode 0. A
            ' value above 2 shows that code as a message and leaves the mode unchanged. Any other
            ' value clicks button 7.
            If (.Retorno) > 2 Then
                CR77Lib.oErr.CR_Msg(.Retorno, vbCritical, "Salva")
            ElseIf (.Retorno = 0) Then
                CR77Lib.oAudit.CR_Registra("Instrutores/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Cód.:" & Me.txCdInstr.Text)
                Call sMostraTela(3)
            Else
                Me.CRTBAR1.CR_ClicaBotao(CType(7, CRToolBar80.crEnumTBBotoes))
            End If
        End With

        CR77Lib.CR_sExibeMsg(1, "")
        GoTo SaiProc

cancelaEdita:
        ' Cancelling a new record closes the form. The mode is reset first so that
        ' Form_QueryUnload does not ask about saving.
        If lfModoEdicao = 1 Then
            lfModoEdicao = 0
            VB6Methods.Unload6(Me)
            Exit Sub
        End If
        ' For an existing record, the buttons are disabled and the stored values are reloaded with
        ' sMostraTela(0), overwriting the edits. The mode is set to 0 only after the reload.
        Me.CRTBAR1.CR_SetBotao(CType(6, CRToolBar80.crEnumTBBotoes), CType(2, CRToolBar80.crEnumTBBotaoStatus))
        Me.CRTBAR1.CR_SetBotao(CType(7, CRToolBar80.crEnumTBBotoes), CType(2, CRToolBar80.crEnumTBBotaoStatus))
        Call sMostraTela(0)
        lfModoEdicao = 0

SaiProc:
        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L0:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume SaiProc
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        ' Centres the form within the main MDI window.
        Me.Top = ((CR77LibView.FMDI.Height - Me.Height) / 2)
        Me.Left = (CR77LibView.FMDI.Width - Me.Width) / 2

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002200")

        ' The connection must be set before sMostraTela uses oInstr further down.
        oInstr.BD = CR77LibLogin.HSIS.BDConexao

        optOrigInstr(0).Value = True
        ' The click handler is called directly so that liOrigem and the field states match origin
        ' 0.
        optOrigInstr_Click(0)

        Me.lblConceito.Caption = ""

        Call CRObsoletas.CR_sCarregaEmpresas(Me.cbEmpresa, CR77LibLogin.HSIS.UsrNome, CR77LibLogin.HSIS.UsrNivel, CR77LibLogin.HSIS.CodEmpresa)

        With CRLibMatric.MATRIC
            .Cadastro = CType(0, CRSelMat80.crEnumTipoCadastro)
            .Pessoa = CType(0, CRSelMat80.crEnumTipoPessoa)
            .Situacao = CType(0, CRSelMat80.crEnumUltimaSituacao)
            .PermiteSelecao = True
        End With
        ' If the selector fails to start, the form unloads. Otherwise T_itrModoAbre 0 opens a
        ' blank new record, and any other value loads the code in T_itrCodInstrutor.
        If (CRLibMatric.CR_fStartMATRIC(CRMATR1) = False) Then
            VB6Methods.Unload6(Me)
        ElseIf O_SAU.T_itrModoAbre = 0 Then
            Call sMostraTela(1)
        Else
            Me.txCdInstr.Text = O_SAU.T_itrCodInstrutor
            Call sMostraTela(0)
        End If
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' With a new or edited record, answering Yes clicks button 6 and cancels this unload, so
        ' the form stays open. Answering No closes the form without saving.
        If (lfModoEdicao <> 0) Then
            If VB6Methods.MsgBox6("Salva os dados?", CType(VB.MsgBoxStyle.Question + VB.MsgBoxStyle.YesNo, VB.MsgBoxStyle), "Aviso") = VB.MsgBoxResult.Yes Then
                Me.CRTBAR1.CR_ClicaBotao(CType(6, CRToolBar80.crEnumTBBotoes))
                Cancel = -1
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    Private Sub opNacProf_Click(ByRef Index As Short)
        ' Marks an existing record as edited when the nationality changes, by the same rule as the
        ' text Change handlers.
        If lfLoading = 0 Then
            If Not lfModoEdicao = 1 Then
                lfModoEdicao = 2
                Me.CRTBAR1.CR_SetBotao(CType(6, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
                Me.CRTBAR1.CR_SetBotao(CType(7, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
            End If
        End If
    End Sub

    Private Sub optOrigInstr_Click(ByRef Index As Short)
        ' Errors in these control updates are skipped. Origin 0 locks txNome, selects the first
        ' company and enables frColab only in mode 1. Origin 1 unlocks the name, clears the
        ' company and disables frColab.
        On Error Resume Next
        If optOrigInstr.Item(0).Value Then
            liOrigem = 0
            Me.txNome.Enabled = False
            Me.cbEmpresa.ListIndex = 0
            If lfModoEdicao = 1 Then Me.frColab.Enabled = True
        Else
            liOrigem = 1
            Me.txNome.Enabled = True
            Me.cbEmpresa.ListIndex = -1
            Me.frColab.Enabled = False
        End If
    End Sub

    Private Sub sMostraTela(ByRef pOper As Short)
        On Error GoTo L0

        Dim lRst As Short

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' pOper 1 prepares a blank new record and 2 clears the fields and leaves edit mode, and
        ' both return early. Values 3 and 4 disable buttons 6 and 7 and set mode 0, then load the
        ' record. Value 0 and any other value go straight to the load.
        Select Case pOper
            Case 1 'preparação de tela para nova instrutor
                'no modo de edição o txCdInstr é editável.
                CRTBAR1.CR_SetBotao(CType(6, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
                CRTBAR1.CR_SetBotao(CType(7, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))

                ' Mode 1 is set before the fields are cleared, so the Change events fired by the
                ' clearing leave it at 1.
                lfModoEdicao = 1

                optOrigInstr.Item(0).Enabled = True
                optOrigInstr.Item(1).Enabled = True

                Me.txCdInstr.Text = ""
                Me.txNome.Text = ""
                Me.txValorHora.Text = ""
                Me.txConceito.Text = ""
                Me.lblConceito.Caption = ""
                Me.txEMail.Text = ""
                Me.txInternet.Text = ""
                Me.txCurriculo.Text = ""
                Me.txFormProf.Text = ""
                Me.opNacProf(0).Value = True

                Me.txCdInstr.Enabled = True
                optOrigInstr.Item(0).Value = True
                optOrigInstr_Click(0)
                cmdDadosInstr.Enabled = False

                Me.cbEmpresa.Enabled = True

                CRMATR1.CR_iBloqueado = False

                Me.txCdInstr.SetFocus()
                MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            Case 2 'CANCELA
                ' The -1 keeps the clears below from marking anything as edited; the mode is reset
                ' to 0 afterwards.
                lfLoading = -1

                Me.txCdInstr.Enabled = False
                Me.txNome.Text = ""
                Me.txValorHora.Text = ""
                Me.txConceito.Text = ""
                Me.lblConceito.Caption = ""
                Me.txEMail.Text = ""
                Me.txInternet.Text = ""
                Me.txCurriculo.Text = ""
                Me.txFormProf.Text = ""
                Me.opNacProf(0).Value = True

                Me.CRTBAR1.CR_SetBotao(CType(6, CRToolBar80.crEnumTBBotoes), CType(2, CRToolBar80.crEnumTBBotaoStatus))
                Me.CRTBAR1.CR_SetBotao(CType(7, CRToolBar80.crEnumTBBotoes), CType(2, CRToolBar80.crEnumTBBotaoStatus))
                lfLoading = 0
                lfModoEdicao = 0

                MousePointer = VBRUN.MousePointerConstants.vbDefault

                Exit Sub
            Case 4 'abre para DELETE
                Me.CRTBAR1.CR_SetBotao(CType(6, CRToolBar80.crEnumTBBotoes), CType(2, CRToolBar80.crEnumTBBotaoStatus))
                Me.CRTBAR1.CR_SetBotao(CType(7, CRToolBar80.crEnumTBBotoes), CType(2, CRToolBar80.crEnumTBBotaoStatus))
                lfModoEdicao = 0
            Case 3 ' salva
                Me.CRTBAR1.CR_SetBotao(CType(6, CRToolBar80.crEnumTBBotoes), CType(2, CRToolBar80.crEnumTBBotaoStatus))
                Me.CRTBAR1.CR_SetBotao(CType(7, CRToolBar80.crEnumTBBotoes), CType(2, CRToolBar80.crEnumTBBotaoStatus))
                lfModoEdicao = 0
        End Select

        lfLoading = -1

        ' The load uses the code in txCdInstr. A nonzero Retorno from MontaSet leaves the controls
        ' as they are and returns.
        O_SAU.T_itrCodInstrutor = Me.txCdInstr.Text

        With oInstr
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodInstrutor = O_SAU.T_itrCodInstrutor
            .TotalSet = False
            .MontaSet()

            If .Retorno <> 0 Then
                lfLoading = 0
                MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If

            frColab.Enabled = False

            ' Origin 0 restores the company, hands the stored person to CRMATR1 and locks the
            ' selector. Origin 1 shows the stored name, enables cmdDadosInstr, then resets and
            ' locks the selector.
            If .Origem = 0 Then
                Me.optOrigInstr.Item(0).Value = True
                Me.cmdDadosInstr.Enabled = False
                Me.sCodEmp = VB.Trim(.CodEmpOrigem)
                Call CRObsoletas.CR_sSetCbEmpresa(sCodEmp, Me.cbEmpresa)
                Me.llCodPessoa = .CodPessoa
                lRst = CRMATR1.CR_SetPessoa(Me.llCodPessoa)
                Me.txNome.Enabled = False
                CRMATR1.CR_iBloqueado = True
            Else
                Me.optOrigInstr.Item(1).Value = True
                Me.txNome.Enabled = True
                Me.txNome.Text = .Nome
                Me.cmdDadosInstr.Enabled = True
                CRMATR1.CR_Reset()
                CRMATR1.CR_iBloqueado = True
            End If

            Me.txCdInstr.Text = .CodInstrutor
            ' The value is shown with thousands separators and two decimals, for example 1234.5 as
            ' "1,234.50" in a dot-decimal culture.
            Me.txValorHora.Text = VB6Methods.Format6(.ValorHoraAula, "#,##0.00", 0, 0)
            Me.txConceito.Text = .Conceito
            Me.lblConceito.Caption = CRObsoletas.CR_TRN_fGetConceito(Me.txConceito.Text, 0)
            Me.txEMail.Text = .EndEMail
            Me.txInternet.Text = .EndInternet
            Me.txCurriculo.Text = .CurriculoBreve & .CurriculoBreve1 & .CurriculoBreve2 & .CurriculoBreve3 & .CurriculoBreve4 & .CurriculoBreve5
            Me.txFormProf.Text = .formProf

            ' A NacProf other than 1 or 2 clears both options, and the save check then refuses the
            ' record until one is chosen.
            If .NacProf = 1 Then
                Me.opNacProf(0).Value = True
            ElseIf .NacProf = 2 Then
                Me.opNacProf(1).Value = True
            Else
                Me.opNacProf(0).Value = False
                Me.opNacProf(1).Value = False
            End If

        End With

        ' After a load, the code and origin can no longer be changed.
        Me.txCdInstr.Enabled = False
        Me.txCdInstr.TabStop = False
        Me.txNome.TabStop = False
        Me.txValorHora.TabStop = False
        Me.optOrigInstr(0).Enabled = False
        Me.optOrigInstr(1).Enabled = False

        lfLoading = 0

        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L0:
        lRst = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        ' A CR_TrataErros result of 5 resumes after the failing statement. Any other result ends
        ' the method with only the pointer reset.
        If lRst = 5 Then
            Resume Next
        End If
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' Writing txConceito fires txConceito_Change, so picking a concept marks a loaded record
        ' as edited.
        Me.txConceito.Text = PL1.Retorno1
        Me.lblConceito.Caption = PL1.Retorno2
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Every Tipo goes to the same handler. The pointer is reset here because cmdPlist left the
        ' hourglass on.
        Select Case Tipo
            Case Else
                CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
        End Select
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub txConceito_Change() Handles txConceito.Change
        ' Only user edits count: nothing happens while lfLoading is -1, and mode 1 stays 1.
        ' Otherwise the mode becomes 2 and buttons 6 and 7 get status 1, the reverse of the status
        ' 2 used after save or cancel.
        If (lfLoading = 0) Then
            If (lfModoEdicao <> 1) Then
                lfModoEdicao = 2
                Me.CRTBAR1.CR_SetBotao(CType(6, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
                Me.CRTBAR1.CR_SetBotao(CType(7, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
            End If
        End If
    End Sub

    Private Sub txCurriculo_Change() Handles txCurriculo.Change
        ' Follows the same rule as txConceito_Change.
        If (lfLoading = 0) Then
            If (lfModoEdicao <> 1) Then
                lfModoEdicao = 2
                Me.CRTBAR1.CR_SetBotao(CType(6, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
                Me.CRTBAR1.CR_SetBotao(CType(7, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
            End If
        End If
    End Sub

    Private Sub txEMail_Change() Handles txEMail.Change
        If (lfLoading = 0) Then
            If (lfModoEdicao <> 1) Then
                lfModoEdicao = 2
                Me.CRTBAR1.CR_SetBotao(CType(6, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
                Me.CRTBAR1.CR_SetBotao(CType(7, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
            End If
        End If
    End Sub

    Private Sub txFormProf_Change() Handles txFormProf.Change
        If (lfLoading = 0) Then
            If (lfModoEdicao <> 1) Then
                lfModoEdicao = 2
                Me.CRTBAR1.CR_SetBotao(CType(6, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
                Me.CRTBAR1.CR_SetBotao(CType(7, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
            End If
        End If
    End Sub

    Private Sub txInternet_Change() Handles txInternet.Change
        If (lfLoading = 0) Then
            If (lfModoEdicao <> 1) Then
                lfModoEdicao = 2
                Me.CRTBAR1.CR_SetBotao(CType(6, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
                Me.CRTBAR1.CR_SetBotao(CType(7, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
            End If
        End If
    End Sub

    Private Sub txNome_Change() Handles txNome.Change
        ' This also runs when CRMATR1_Resposta writes the selected person's name.
        If (lfLoading = 0) Then
            If (lfModoEdicao <> 1) Then
                lfModoEdicao = 2
                Me.CRTBAR1.CR_SetBotao(CType(6, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
                Me.CRTBAR1.CR_SetBotao(CType(7, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
            End If
        End If
    End Sub

    Private Sub txValorHora_Change() Handles txValorHora.Change
        ' Save writes "0" into a blank field while the mode is already 1 or 2, so that event only
        ' re-enables the buttons.
        If (lfLoading = 0) Then
            If (lfModoEdicao <> 1) Then
                lfModoEdicao = 2
                Me.CRTBAR1.CR_SetBotao(CType(6, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
                Me.CRTBAR1.CR_SetBotao(CType(7, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))
            End If
        End If
    End Sub

End Class
