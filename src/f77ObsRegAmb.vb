''' <summary>
''' Edits one free-text observation for a branch (mNroFilial), stored through o77SauRegAmbObs as
''' four 250-character pieces. The caller must set CR_NroFilial before the form loads, because
''' Form_Load uses it to look up the record. If no record exists, the form opens in include mode;
''' otherwise it shows the saved text read-only. Typing switches it to edit mode and enables Save
''' and Undo. Saving splits the text, stores it with the current mode, writes an audit entry and
''' reloads the view. lfLoading suppresses txObs_Change while the code fills the text box itself.
''' </summary>
Friend Class f77ObsRegAmb
Inherits VBLibrary.VB6Form
	
	
	''' <summary>
	''' These are the values held by lfModoEdicao. A value of 0 means view mode, with nothing to
	''' save.
	''' </summary>
	Const K_ModoInclusao As Short = 1
	Const K_ModoEdicao As Short = 2
	
	Private lfCancela As Short
	Private lfModoEdicao As Short
	''' <summary>
	''' txObs_Change tests this flag, but the code here only ever sets it to 0.
	''' </summary>
	Private lfTbVz As Short
	Private lfLoading As Short
	Private oSauRegAmbObs As New o77SauRegAmbObs
	Private mNroFilial As Short
	
	
    Public WriteOnly Property CR_NroFilial() As Short
        Set(ByVal Value As Short)
            mNroFilial = Value
        End Set
    End Property

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Rotina_Erro

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
            Case "SALVA"
                ' The privilege check comes before the mode check, so a user without the privilege
                ' is stopped even when there is nothing to save.
                If Not CR_f76ChecaUsrPriv(O_Priv.PPPResp, CRSegMgr80.crEnumPrivilegios.crPrivExecuta, 0) Then
                    Exit Sub
                End If
                If lfModoEdicao = 0 Then
                    Exit Sub
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oSauRegAmbObs
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = mNroFilial
                    .NroSeql = 0
                    ' Up to 1000 characters are kept. For example, a 600-character text gives Obs1
                    ' = characters 1–250, Obs2 = 251–500, Obs3 = 501–600, and an empty Obs4.
                    ' Anything beyond character 1000 is dropped.
                    .Obs1 = Mid(txObs.Text, 1, 250)
                    .Obs2 = Mid(txObs.Text, 251, 250)
                    .Obs3 = Mid(txObs.Text, 501, 250)
                    .Obs4 = Mid(txObs.Text, 751, 250)
                    .BuscaChave()
                    ' Salva receives the mode: 1 for include or 2 for edit.
                    .Salva(lfModoEdicao)
                    ' A Retorno above 2 shows an error message before undoing. A Retorno of 1 or 2
                    ' undoes silently.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbsDesfaz)
                        Exit Sub
                    End If
                    If .Retorno <> 0 Then
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbsDesfaz)
                        Exit Sub
                    End If
                    oAudit.CR_Registra("Observaçoes Registros Ambientais/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Filial.: " & mNroFilial)
                    ' Mode 3 returns to view mode and reloads the saved text from the store.
                    Call sMostraTela(3)
                End With
            Case "EXCLUI"
            Case "CANCELA"
                ' In include mode there is no saved text to restore, so the box is cleared
                ' instead. In any other mode, mode 0 reloads the stored text, and the buttons and
                ' flag are reset afterwards.
                If lfModoEdicao = 1 Then
                    Call sMostraTela(1)
                Else
                    Call sMostraTela(0)
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbsSalva, CRToolBar80.crEnumTBBotaoStatus.crtbAtivDesat)
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbsDesfaz, CRToolBar80.crEnumTBBotaoStatus.crtbAtivDesat)
                    lfModoEdicao = 0
                End If
        End Select
Rotina_Sai:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Rotina_Erro:
        Dim longErrNum As Short
        longErrNum = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Rotina_Sai
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Call CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002200")

        oSauRegAmbObs.BDConexao = HSIS.BDConexao
        oSauRegAmbObs.BDClasse = HSIS.BDClasse
        lbDenominacao.Caption = "Filial: " & mNroFilial & "-" & oModObj.CR_f77GetNomeFilial(HSIS.CodEmpresa, mNroFilial)

        With oSauRegAmbObs
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = mNroFilial
            .NroSeql = 0
            ' BuscaChave returning False means this company and branch have no record yet.
            If Not .BuscaChave Then
                Call sMostraTela(1)
            Else
                Call sMostraTela(0)
            End If
        End With
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' Answering Yes triggers Save and cancels the close. Answering No lets the form close and
        ' discards the changes.
        If lfModoEdicao Then
            If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbsSalva)
                Cancel = -1
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

	
	''' <summary>
	''' pOper 1 clears the box for a new entry and returns. pOper 3 resets to view mode and then
	''' falls through to the load. Any other value, such as 0, only reloads without touching buttons
	''' or mode.
	''' </summary>
	Private Sub sMostraTela(ByVal pOper As Short)
		
		
        On Error GoTo Rotina_Erro


        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Select Case pOper
            Case 1 'Modo Inclusao
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbsSalva, CRToolBar80.crEnumTBBotaoStatus.crtbAtivo)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbsDesfaz, CRToolBar80.crEnumTBBotaoStatus.crtbAtivo)
                lfModoEdicao = K_ModoInclusao
                lfLoading = True
                txObs.Text = ""

                lfLoading = False
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            Case 3 'Modo Visão
                lfTbVz = 0
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbsSalva, CRToolBar80.crEnumTBBotaoStatus.crtbAtivDesat)
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbsDesfaz, CRToolBar80.crEnumTBBotaoStatus.crtbAtivDesat)
                lfModoEdicao = 0
        End Select



        ' This must be set before txObs.Text is assigned, or txObs_Change would treat the load as
        ' a user edit.
        lfLoading = True
        With oSauRegAmbObs
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = mNroFilial
            .NroSeql = 0
            .TotalSet = False
            .MontaSet()
            ' On a failed read, the previous text stays in the box.
            If .Retorno <> 0 Then
                lfLoading = False
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If
            ' The four pieces are joined back in the order Salva stored them.
            txObs.Text = .Obs1 & .Obs2 & .Obs3 & .Obs4
        End With
        lfLoading = False
Rotina_Sai:
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Rotina_Erro:
        Dim longErrNum As Short
        longErrNum = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        ' A handler result of 5 resumes at the statement after the error. Any other result goes to
        ' cleanup.
        If longErrNum = 5 Then Resume Next
        GoTo Rotina_Sai
    End Sub

    Private Sub txObs_Change() Handles txObs.Change
        If lfLoading Or lfTbVz Then Exit Sub
        ' Include mode stays include, so a later save still inserts rather than updates.
        If lfModoEdicao <> K_ModoInclusao Then
            lfModoEdicao = K_ModoEdicao
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbsSalva, CRToolBar80.crEnumTBBotaoStatus.crtbAtivo)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbsDesfaz, CRToolBar80.crEnumTBBotaoStatus.crtbAtivo)
        End If
    End Sub
End Class
