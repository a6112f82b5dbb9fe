' Keeps one responsible physician record per branch and a list of examining physicians for that
' branch, using oSauMdRsp for the first and oSauMdExm for the second. Form_Load binds both objects
' to the connection and builds a tree with one node for each branch that has a responsible record.
' Clicking a branch node stores its number in iNroFilial, and sMostraTela then loads that record
' and the examiner list. The toolbar handles include, save, delete, cancel and print, with
' lfModoEdicao telling Salva whether the record is new or edited. The picklist PL1 returns either
' the responsible physician (index 0) or a new examiner (index 1), and a new examiner is saved at
' once.
Option Strict Off
Option Explicit On

Partial Friend Class f76PCMSOMedicoResp
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Reads, saves and deletes the responsible physician record, keyed by company and branch.
	''' </summary>
	Private oSauMdRsp As New Saude.oSauMedResp
	''' <summary>
	''' Reads, adds and deletes examining physicians of the current branch; sExibeMed uses it to
	''' fill lstMed.
	''' </summary>
	Private oSauMdExm As New Saude.oSauMedExam
	''' <summary>
	''' While True, txCodMedico_Change ignores text changes so that filling the screen from code
	''' does not switch to edit mode; it also stops sCarregaFiliais from setting focus while the
	''' form is still loading.
	''' </summary>
	Private lfLoading As Boolean
	''' <summary>
	''' 0 means no pending edit, 1 means a new record started by INCLUI, and 2 means an edit of a
	''' loaded record, set by txCodMedico_Change; SALVA passes this value to Salva.
	''' </summary>
	Private lfModoEdicao As Short
    ''' <summary>
    ''' Branch in use. It is set from a tree node tag or from cbFilial, where "TODAS" gives 0.
    ''' </summary>
    Private iNroFilial As Short
    ''' <summary>
    ''' Examiner code taken from the selected lstMed line; cmdExcMed_Click deletes this examiner.
    ''' </summary>
    Private lCodMedico As Integer
	
	Private Sub sExibeMed()

        ' Clears the list first, so a branch with no examiners leaves it empty.
        lstMed.Clear()

        With oSauMdExm
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = iNroFilial
            ' With TotalSet True, MontaSet opens a set of rows; the loop then reads each row with
            ' LeProximo until Retorno is no longer 0.
            .TotalSet = True
            .MontaSet(P_EmpExMed)

            Do While .Retorno = 0
                ' Each line is written as "code - name", the format that lstMed_Click parses back
                ' into a code.
                lstMed.AddItem(CStr(.CodMedico) & " - " & .NomeMedico, -1)
                .LeProximo()
            Loop
        End With


	End Sub
	
	Private Sub sCarregaFiliais()

        Dim i As Short
        Dim iNodeABC As VBLibrary.VB6Node

        On Error GoTo TrataErro

        ' The pointer is restored both on the normal path and in TrataErro.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.TWMedicos.Nodes.Clear()
        Me.TWMedicos.Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
        Me.TWMedicos.Indentation = 2
        Me.TWMedicos.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual

        Me.TWMedicos.ImageList = MDISaude.ImageList1

        ' The root has the key "Root" and no Tag, so TWMedicos_NodeClick treats it as a non-branch
        ' node and only clears the screen.
        iNodeABC = Me.TWMedicos.Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Filiais", 0, 0)
        iNodeABC.Image = 14
        iNodeABC.Expanded = True

        With oSauMdRsp
            .CodEmpresa = HSIS.CodEmpresa
            .TotalSet = True
            .MontaSet(P_EmpExMed)

            Do While .Retorno = 0
                ' Records with branch 0 get no node, so a node always stands for a real branch
                ' number.
                If .NroFilial <> 0 Then
                    iNodeABC = Me.TWMedicos.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & CStr(.NroFilial), CStr(.NroFilial) & " - " & oModObj.CR_fGetNomeFilial(.NroFilial), 0, 0)
                    ' The Tag repeats the key, for example "F3" for branch 3; TWMedicos_NodeClick
                    ' reads the number after the "F".
                    iNodeABC.Tag = "F" & CStr(.NroFilial)
                    iNodeABC.Image = 17
                    iNodeABC.Expanded = True
                End If

                .LeProximo()

            Loop

        End With

        ' Selects the first node only when at least one branch node was added below the root.
        If Me.TWMedicos.Nodes.Count > 1 Then
            TWMedicos.SelectedItem = TWMedicos.Nodes.Item(1)
        End If

        ' Skipped during Form_Load, where lfLoading is True and focus is not yet set.
        If lfLoading = False Then Me.TWMedicos.SetFocus()

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault


        Exit Sub


TrataErro:
        ' If CR_TrataErros returns 5, execution resumes after the failing line; any other result
        ' restores the pointer and ends the routine.
        i = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")

        If i = 5 Then Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault


    End Sub
	
	Private Sub cbFilial_Click() Handles cbFilial.Click
		If cbFilial.Text = "TODAS" Then
			iNroFilial = 0
		Else
            ' Val reads the leading number of the combo text, so the branch name after it is
            ' ignored.
            iNroFilial = CShort(Val(cbFilial.Text))
		End If
		
	End Sub
	
	Private Sub cmdExcMed_Click() Handles cmdExcMed.Click

        ' Needs delete permission; without it nothing is removed.
        If CR_f76ChecaUsrPriv(O_SAU.O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.crPrivDelete, 0) = False Then
            Exit Sub
        End If

        Me.cmdExcMed.Enabled = False

        If oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then Exit Sub

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Me.cmdExcMed.Enabled = False

        ' The examiner is identified by company, branch and lCodMedico, which lstMed_Click set
        ' from the selected line.
        With oSauMdExm
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = iNroFilial
            .CodMedico = lCodMedico
            .Exclui()

            If .Retorno = 0 Then
                Me.cmdExcMed.Enabled = False
                ' After a successful delete the list is reloaded; the button stays disabled until
                ' another line is clicked.
                sExibeMed()
            End If

        End With

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub sSetBotoesEdit(ByVal pModo As Boolean)


        ' True is editing mode: Save and Cancel are enabled and Exit is disabled until the edit is
        ' saved or canceled. False reverses all three.
        If pModo = True Then
            'salva e cancela
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSai, CRToolBar80.crEnumTBBotaoStatus.crTBDisabled)
        Else
            'salva e cancela
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBDisabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBDisabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSai, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
        End If

    End Sub
	
	Private Sub cmdIncMed_Click() Handles cmdIncMed.Click

        Dim sWhere As String = ""

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        ' Index 1 makes PL1_Change treat the chosen physician as a new examiner and save it
        ' straight away.
        PL1.Indice = 1
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickFixas
        PL1.Titulo = "Médicos"
        PL1.Campo1 = "smdCodMedico"
        PL1.Campo2 = "smdNomeMedico"
        ' Single quotes are doubled so that the company value stays inside the SQL string literal.
        sWhere = "SAU_MEDICO WHERE smdCodEmpresa='" & Replace(CStr(P_EmpExMed), "'", "''") & "'"
        PL1.Sql = sWhere
        PL1.SqlOrdCod = "ORDER BY smdCodMedico ASC"
        PL1.SqlOrdAlfa = "ORDER BY smdNomeMedico ASC"
        PL1.Ativa()

    End Sub
	
	Private Sub sLimpaTela()

        ' Raised so that clearing txCodMedico does not fire the edit-mode switch in
        ' txCodMedico_Change.
        lfLoading = True

        txCodMedico.Text = ""
        lblNomeMedico.Caption = ""
        ' Disables the physician frame until INCLUI or a loaded record turns it back on.
        frMedicos.Enabled = False
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBDisabled)

        Me.lstMed.Clear()

        lfLoading = False


	End Sub
	
    Private Sub cmdPLst_Click(ByRef Index As Short)

        Dim sWhere As String = ""


        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        ' The index comes back in PL1_Change as Indice; here 0 fills the responsible physician
        ' fields.
        PL1.Indice = Index

        Select Case Index

            Case 0 'médico
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickFixas
                PL1.Titulo = "Médicos"
                PL1.Campo1 = "smdCodMedico"
                PL1.Campo2 = "smdNomeMedico"
                sWhere = "SAU_MEDICO WHERE smdCodEmpresa='" & Replace(CStr(P_EmpExMed), "'", "''") & "'"
                PL1.Sql = sWhere
                PL1.SqlOrdCod = "ORDER BY smdCodMedico ASC"
                PL1.SqlOrdAlfa = "ORDER BY smdNomeMedico ASC"

        End Select

        PL1.Ativa()

    End Sub
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado


        On Error GoTo TrataErro


        ' Each action is chosen by the toolbar button key. Any error jumps to TrataErro, which
        ' shows it and then resumes at Fim to restore the pointer.
        Select Case Button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

                'check user privs
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.crPrivInclude, 0) = False Then
                    Exit Sub
                End If

                ' Opens an empty form for a new record. The examiner frame stays disabled, because
                ' examiners need a saved responsible record for the branch.
                Me.frMedicos.Enabled = True
                Me.cbFilial.Enabled = True
                lstMed.Clear()
                Me.frMedExam.Enabled = False
                txCodMedico.Text = ""
                lblNomeMedico.Caption = ""
                cbFilial.SetFocus()
                lfModoEdicao = 1

                sSetBotoesEdit(True)

            Case "SALVA"

                'check user privs
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.crPrivInclude, 0) = False Then
                    Exit Sub
                End If


                ' A responsible physician code is required; focus goes to picklist button 0 so the
                ' user can pick one.
                If Trim(Me.txCodMedico.Text) = "" Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    cmdPLst(0).SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oSauMdRsp
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = Me.iNroFilial
                    .CodMedico = CInt(Me.txCodMedico.Text)

                    ' BuscaChave reads any existing record for this company and branch before
                    ' Salva; the value of lfModoEdicao then tells Salva whether to include or
                    ' update.
                    .BuscaChave()


                    '-> salva os dados
                    .Salva(CShort(lfModoEdicao))

                    ' Return codes above 2 are shown as messages, while 1 and 2 pass without a
                    ' message. Only 0 is audited and reloads the tree and the screen.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Inclusão")
                    ElseIf .Retorno = 0 Then
                        oAudit.CR_Registra("PCMSO Médico Respons./Manutenção/Médico: " & Me.txCodMedico.Text)
                        sCarregaFiliais()
                        sMostraTela()
                    End If

                End With

                ' Editing mode ends whatever the save result was.
                sSetBotoesEdit(False)
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                lfModoEdicao = 0

            Case "EXCLUI"

                'check user privs
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.crPrivDelete, 0) = False Then
                    Exit Sub
                End If

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBDisabled)

                If oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oSauMdRsp
                    .CodEmpresa = HSIS.CodEmpresa
                    ' The record to delete is identified by company and branch only, so the branch
                    ' in iNroFilial decides what is removed.
                    .NroFilial = iNroFilial
                    .Exclui()

                    If .Retorno = 0 Then
                        oAudit.CR_Registra("PCMSO Médico Respons./Exclui/Médico: " & Me.txCodMedico.Text)
                        sCarregaFiliais()
                        sLimpaTela()
                    End If

                End With



            Case "CANCELA"

                ' Canceling a new record clears the screen; canceling an edit reloads the stored
                ' record for iNroFilial.
                If lfModoEdicao = 1 Then
                    sLimpaTela()
                Else
                    sMostraTela()
                End If

                sSetBotoesEdit(False)
                lfModoEdicao = 0


            Case "IMPRIME"

                'check user privs
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.crPrivPrint, 0) = False Then
                    Exit Sub
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' Opens the print form modelessly; DoEvents lets it draw before this form
                ' refreshes.
                f76PCMSOMedicoRespImp.Show(0, Nothing)

                VBLibrary.VB6Methods.DoEvents6()

                Me.Refresh()

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        End Select

Fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault


        Exit Sub

TrataErro:

        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

        Resume Fim

    End Sub
	
	Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        Me.Icon = FMDI.Icon
        Me.Top = 200
        Me.Left = 800

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")


        ' Both data objects share the form's connection and database type; every later call
        ' depends on these being set first.
        With oSauMdRsp
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With oSauMdExm
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        lfLoading = True


        lblNomeMedico.Caption = ""
        lfModoEdicao = 0
        ' Fills cbFilial before the tree is built; lfLoading stays True so that sCarregaFiliais
        ' does not set focus.
        Call oModObj.CR_sCarregaFiliais(cbFilial, 0)
        Call sCarregaFiliais()
        lfLoading = False


    End Sub
	
	Private Sub sMostraTela()


        Dim iItem As Short

        ' Errors are ignored, so the examiner list is still reloaded even if reading the
        ' responsible record fails.
        On Error Resume Next


        With oSauMdRsp
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = iNroFilial
            ' With TotalSet False, MontaSet reads a single record for the company and branch
            ' instead of a set to iterate.
            .TotalSet = False
            .MontaSet(P_EmpExMed)

            If .Retorno = 0 Then

                lfLoading = True
                frMedicos.Enabled = True

                If iNroFilial <> 0 Then
                    For iItem = 1 To cbFilial.ListCount - 1

                        ' Entry 0 is "TODAS", kept for branch 0 below; the others are compared as
                        ' numbers.
                        If CShort(Val(cbFilial.List(iItem))) = iNroFilial Then
                            cbFilial.ListIndex = iItem
                            Exit For
                        End If
                    Next
                Else
                    cbFilial.ListIndex = 0
                End If

                txCodMedico.Text = CStr(.CodMedico)
                lblNomeMedico.Caption = .NomeMedico

                ' The branch of a stored record cannot be changed; only INCLUI enables the combo.
                Me.cbFilial.Enabled = False

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)

                lfLoading = False

            Else

                ' With no record for the branch the fields are cleared, but the examiner list
                ' below is still loaded.
                Call sLimpaTela()

            End If

        End With


        Me.lstMed.Clear()

        Me.cmdExcMed.Enabled = False

        sExibeMed()

        Me.frMedExam.Enabled = True

    End Sub
	
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        '
        '   Posiciona cursor como padrão
        '
        On Error Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass


        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
	
	Private Sub lstMed_Click() Handles lstMed.Click

        If Me.lstMed.ListCount = 0 Then Exit Sub

        ' The code is the text before the first hyphen, minus the space before it. For example,
        ' "123 - Name" has its hyphen at position 5, and Left with length 3 gives "123".
        lCodMedico = CInt(Strings.Left(lstMed.Text, InStr(lstMed.Text, "-") - 2))
        Me.cmdExcMed.Enabled = True


    End Sub
	
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
		' False means nothing was chosen, so only the hourglass set before Ativa is cleared.
		If Status = False Then
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If
		
		
		Select Case Indice
			
			Case 0 'médico
				
				' Setting the text fires txCodMedico_Change with lfLoading False, which switches
				' to edit mode and enables Save.
				Me.txCodMedico.Text = CStr(PL1.Retorno1)
				lblNomeMedico.Caption = CStr(PL1.Retorno2)
				
			Case 1 'examinador


                With oSauMdExm
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = iNroFilial
                    .CodMedico = CInt(PL1.Retorno1)
                    .BuscaChave()

                    ' The examiner is saved as soon as it is picked, with mode 1, with no toolbar
                    ' Save needed. Return codes above 2 are shown, and 0 reloads the list.
                    .Salva(1)

                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        Me.cmdExcMed.Enabled = False
                        sExibeMed()
                    End If

                End With


		End Select
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError


        ' Picklist errors go to the shared error handler, and the hourglass set before Ativa is
        ' cleared.
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
	
    Private Sub TWMedicos_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWMedicos.NodeClick

        On Error Resume Next

        ' Every click first drops any pending edit: it clears the screen, resets the toolbar and
        ' sets the mode to 0.
        Me.sLimpaTela()
        sSetBotoesEdit(False)
        lfModoEdicao = 0


        If Strings.Left(CStr(Node.Tag), 1) <> "F" Then
            sLimpaTela()

            sSetBotoesEdit(False)


        ElseIf Strings.Left(CStr(Node.Tag), 1) = "F" Then

            ' The tag after "F" is the branch number, for example "F12" gives 12. sMostraTela then
            ' loads that branch.
            iNroFilial = CShort(Mid(CStr(Node.Tag), 2))

            sMostraTela()

        End If


    End Sub

    Private Sub txCodMedico_Change() Handles txCodMedico.Change
        If lfLoading = False Then
            ' A new record keeps mode 1, so typing during an include does not turn it into an
            ' edit.
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If

            sSetBotoesEdit(True)
        End If
    End Sub
End Class
