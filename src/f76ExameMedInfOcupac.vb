' Maintains six numeric figures for one occupational exam record, keyed by the company in
' CR77Lib.P_EmpExMed and the exam in O_SAU.P_exmCodExMed, reading and writing them through a
' single oSauExmOcup object. On load the key is looked up: if it is absent the form opens blank in
' insert mode, otherwise it shows the stored values. lfModoEdicao steers the toolbar handler, the
' cancel path and the close prompt. Any text box Change event moves a displayed record into edit
' mode and reveals Save and Delete. lfLoading keeps programmatic fills from doing that. A
' successful save writes an audit entry and reloads the screen through sMostraTela(3).
Option Strict Off
Option Explicit On
Imports VBLibrary
Friend Class f76ExameMedInfOcupac
	Inherits VBLibrary.VB6Form

	Dim lfCancela As Short
	''' <summary>
	''' Mode: 0 shows a stored record, 1 inserts a new one, 2 edits the shown record.
	''' </summary>
	Dim lfModoEdicao As Short
    ''' <summary>
    ''' Both flags hold only -1 or 0, because the Change handlers test them with a bitwise Not.
    ''' </summary>
    Dim lfTbVz, lfLoading As Short

    Private oSauExOcp As New oSauExmOcup

	''' <summary>
	''' Toolbar dispatcher keyed by the button's Key string; INCLUI and EXCLUI are accepted but do
	''' nothing here.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo trata_erro

        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "SALVA"
                ' In mode 0 nothing has changed, so Save is ignored.
                If lfModoEdicao Then

                    ' A blank field is saved as "0", and a non-numeric one aborts the save with
                    ' focus on it. The six fields are checked in this order, so fields before the
                    ' failing one may already have been rewritten to "0".
                    If VB6Methods.Len6(Trim(txMenor18.Text)) = 0 Then
                        txMenor18.Text = 0
                    End If
                    If Not VB6Methods.IsNumeric6(txMenor18.Text) Then
                        CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                        txMenor18.SetFocus()
                        Exit Sub
                    End If

                    If VB6Methods.Len6(Trim(tx18a45.Text)) = 0 Then
                        tx18a45.Text = 0
                    End If
                    If Not VB6Methods.IsNumeric6(tx18a45.Text) Then
                        CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                        tx18a45.SetFocus()
                        Exit Sub
                    End If

                    If VB6Methods.Len6(Trim(txMaior45.Text)) = 0 Then
                        txMaior45.Text = 0
                    End If
                    If Not VB6Methods.IsNumeric6(txMaior45.Text) Then
                        CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                        txMaior45.SetFocus()
                        Exit Sub
                    End If

                    If VB6Methods.Len6(Trim(txRetorno.Text)) = 0 Then
                        txRetorno.Text = 0
                    End If
                    If Not VB6Methods.IsNumeric6(txRetorno.Text) Then
                        CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                        txRetorno.SetFocus()
                        Exit Sub
                    End If


                    If VB6Methods.Len6(Trim(txRsc1e2.Text)) = 0 Then
                        txRsc1e2.Text = 0
                    End If
                    If Not VB6Methods.IsNumeric6(txRsc1e2.Text) Then
                        CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                        txRsc1e2.SetFocus()
                        Exit Sub
                    End If

                    If VB6Methods.Len6(Trim(txRsc3e4.Text)) = 0 Then
                        txRsc3e4.Text = 0
                    End If
                    If Not VB6Methods.IsNumeric6(txRsc3e4.Text) Then
                        CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                        txRsc3e4.SetFocus()
                        Exit Sub
                    End If


   		            Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                    With Me.oSauExOcp

                        ' Option Strict Off lets the Text strings be assigned straight to the
                        ' object's properties, converted implicitly.
                        .CodEmpresa = CR77Lib.P_EmpExMed
                        .CodExameMedico = O_SAU.P_exmCodExMed
                        .ExmMedPerMenor18 = txMenor18.Text
                        .ExmMedPer18a45 = tx18a45.Text
                        .ExmMedPerMaior45 = txMaior45.Text
                        .ExmMedRetorno = txRetorno.Text
                        .ExmMedDemRsc1e2 = txRsc1e2.Text
                        .ExmMedDemRsc3e4 = txRsc3e4.Text
                        .BuscaChave()

                        ' The current mode is passed through; it also picks "Inclui" (mode 1) or
                        ' "Edita" (mode 2) for the audit entry below.
                        .Salva(lfModoEdicao)

                        ' Retorno above 2 is shown as a message code, e.g. 30 shows message 30.
                        ' Any other nonzero value, such as 1, skips the message. In both cases the
                        ' Delete button is triggered and no audit entry is written.
                        If .Retorno > 2 Then
                            CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBExcluir)
                            Exit Sub
                        ElseIf .Retorno Then
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBExcluir)
                            Exit Sub
                        End If

                        CR77Lib.oAudit.CR_Registra("Exam. Méd/Inf. Compl. Ocupac./" & _
                                                  If(lfModoEdicao = 1, "Inclui", "Edita") & _
                                                  "/Exam.: " & O_SAU.P_exmCodExMed)

                        ' Switches to mode 0, hides Save and Delete, and reloads the fields from
                        ' storage so the screen shows what was written.
                        Call sMostraTela(3)

                    End With


                    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

                End If
                Exit Sub

            Case "CANCELA"

                ' Cancelling an insert just blanks the fields again and stays in mode 1.
                ' Cancelling an edit reloads the stored values and hides the buttons.
                ' sMostraTela(0) leaves the mode and toolbar untouched, so both are reset here
                ' afterwards.
                If lfModoEdicao = 1 Then
                    Call sMostraTela(1)
                Else
                    Call sMostraTela(0)
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBStInvisivelDesabilitado)
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBBStInvisivelDesabilitado)
                    lfModoEdicao = 0
                End If

            Case "INCLUI"
            Case "EXCLUI"
        End Select

fim:
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

Exit Sub
		
trata_erro: 
		
		' Any error in the handler is reported here, and control resumes at fim to restore the
		' pointer.
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume fim

	End Sub
	
	''' <summary>
	''' The connection must be assigned before BuscaChave, which needs it to look up the company and
	''' exam key.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

		Me.Icon = CR77LibView.FMDI.Icon
		Call CR77LibView.CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002200")

        With oSauExOcp
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        lbDenominacao.Caption = O_SAU.P_exmCodExMed & "  -  " & O_SAU.P_exmDenominacao

        With oSauExOcp
            .CodEmpresa = CR77Lib.P_EmpExMed
            .CodExameMedico = O_SAU.P_exmCodExMed

            ' A missing record opens the form in insert mode; an existing one is loaded for
            ' display.
            If Not .BuscaChave Then
                Call sMostraTela(1)
                Exit Sub
            End If

            Call sMostraTela(0)

        End With

    End Sub

    ''' <summary>
    ''' With unsaved input (mode 1 or 2), Yes triggers Save and sets Cancel to -1, so the form stays
    ''' open. No lets the form close and the input is lost.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        If lfModoEdicao Then

            If VB6Methods.MsgBox6("Salva os dados?", vbYesNo + vbQuestion, "Aviso") = vbYes Then

                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBSalva)
                Cancel = -1
            End If

        End If
		
	End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

    End Sub

    ''' <summary>
    ''' pOper 1 blanks the fields for an insert and returns without reading storage. 3 resets to
    ''' view mode and then reloads. Any other value, as 0 from Form_Load and CANCELA, only reloads.
    ''' </summary>
    Private Sub sMostraTela(ByVal pOper As Short)

        On Error GoTo trata_erro

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Select Case pOper
            Case 1 'modo inclusao

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBStVisivelHabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBBStVisivelHabilitado)
                ' The mode is set before the fields are blanked, so the Change handlers see mode 1
                ' and leave it alone.
                lfModoEdicao = 1

                txMenor18.Text = ""
                tx18a45.Text = ""
                txMaior45.Text = ""
                txRetorno.Text = ""
                txRsc1e2.Text = ""
                txRsc3e4.Text = ""

                ' The form may not be visible yet when this runs from Form_Load; any error raised
                ' here goes through the handler below.
                txMenor18.SetFocus()

                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

                Exit Sub

            Case 3 'salvou ou visualizou

                lfTbVz = 0

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBStInvisivelDesabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBBStInvisivelDesabilitado)
                lfModoEdicao = 0

        End Select

        ' Raised while the fields are filled from storage, so their Change events do not switch
        ' the form into edit mode.
        lfLoading = -1

        With oSauExOcp

            .CodEmpresa = CR77Lib.P_EmpExMed
            .CodExameMedico = O_SAU.P_exmCodExMed
            .TotalSet = False
            ' If MontaSet reports a nonzero Retorno, message 45 is shown and the text boxes keep
            ' their previous contents.
            .MontaSet()

            If .Retorno Then

                CR77Lib.oErr.CR_Msg(45, 16, "Exibição da Tela")
                lfLoading = 0
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

                Exit Sub
            End If

            txMenor18.Text = .ExmMedPerMenor18
            tx18a45.Text = .ExmMedPer18a45
            txMaior45.Text = .ExmMedPerMaior45
            txRetorno.Text = .ExmMedRetorno
            txRsc1e2.Text = .ExmMedDemRsc1e2
            txRsc3e4.Text = .ExmMedDemRsc3e4

        End With

        lfLoading = 0
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

trata_erro:

        ' When the error service returns 5, execution continues with the statement after the
        ' failing one. Otherwise the flag and pointer are restored and the routine ends.
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")

            Case 5
                Resume Next

        End Select

        lfLoading = 0
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault


    End Sub

    ''' <summary>
    ''' Each of the six text boxes has an identical Change handler; any user edit reveals Save and
    ''' Delete.
    ''' </summary>
    Private Sub tx18a45_Change() Handles tx18a45.Change
        ' Not on a Short is bitwise: with lfLoading at -1, Not (-1 Or 0) is 0, which is False, so
        ' nothing happens. A flag value of 1 would give -2 and count as True.
        If Not (lfLoading Or lfTbVz) Then

            ' Mode 1 is kept, so typing into a new record does not turn it into an edit of an
            ' existing one.
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBStVisivelHabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBBStVisivelHabilitado)

            End If
        End If
    End Sub

    Private Sub txMaior45_Change() Handles txMaior45.Change
        If Not (lfLoading Or lfTbVz) Then

            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBStVisivelHabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBBStVisivelHabilitado)

            End If
        End If
    End Sub

    Private Sub txMenor18_Change() Handles txMenor18.Change
        If Not (lfLoading Or lfTbVz) Then

            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBStVisivelHabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBBStVisivelHabilitado)

            End If
        End If
    End Sub

    Private Sub txRetorno_Change() Handles txRetorno.Change
        If Not (lfLoading Or lfTbVz) Then

            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBStVisivelHabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBBStVisivelHabilitado)

            End If
        End If
    End Sub

    Private Sub txRsc1e2_Change() Handles txRsc1e2.Change
        If Not (lfLoading Or lfTbVz) Then

            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBStVisivelHabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBBStVisivelHabilitado)

            End If
        End If
    End Sub

    Private Sub txRsc3e4_Change() Handles txRsc3e4.Change
        If Not (lfLoading Or lfTbVz) Then

            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBStVisivelHabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBBStVisivelHabilitado)

            End If
        End If

    End Sub
End Class
