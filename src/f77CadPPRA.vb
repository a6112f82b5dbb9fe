' Maintains PPRA description texts for the logged-in company, organised by branch, competence year
' and one of ten description types. It works through a tree view, a branch combo, a year box and a
' text box, all driven by a toolbar. Form_Load binds the o77CadPPRA data object and the type
' labels, then sMontaTreeView builds the branch/year/type tree from the records Carrega returns.
' Clicking a type node calls sMostraTela, which loads that type's segments into the text box;
' toolbar buttons then create, save, delete, cancel or print. The form-level key fields and
' bInclusao carry state from a display or creation to the following save, delete or cancel.
Imports VBLibrary

Partial Friend Class f77CadPPRA
    Inherits VB6Form

    ''' <summary>
    ''' Data-access object created in Form_Load; its Carrega fills PPRAs, which sMontaTreeView and
    ''' sMostraTela read.
    ''' </summary>
    Dim o77CadPPRA As o77CadPPRA
    ''' <summary>
    ''' Current record; reused as the loop variable over PPRAs and as the record built for Inclui
    ''' and Exclui.
    ''' </summary>
    Dim o77PPRA As o77PPRA
    ''' <summary>
    ''' Labels for description types 1 to 10, indexed directly by TipoDescricao; elements 0 and 11
    ''' stay unset.
    ''' </summary>
    Dim vTipoDescricao() As String
    ''' <summary>
    ''' Set by INCLUI and cleared by CANCELA; makes SALVA validate the year and create the ten
    ''' default records instead of replacing one type's text.
    ''' </summary>
    Dim bInclusao As Boolean
    ''' <summary>
    ''' While True, txtDescricao_Change leaves the toolbar alone, so programmatic clears of the text
    ''' do not look like user edits.
    ''' </summary>
    Dim bLoading As Boolean
    ''' <summary>
    ''' Key of the last saved or deleted record, which CANCELA reuses to redisplay it.
    ''' </summary>
    Dim sCodEmpresa As String = ""
    Dim iNroFilial As Short
    Dim lAnoCompetencia As Integer
    Dim iTipoDescricao As Short

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Dispatches toolbar buttons by key; any runtime error jumps to the handler at the end, which
    ''' reports it with the failing line and restores the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado

        Dim aNode() As String
        Dim iNo As Short
        On Error GoTo Err_CRTBAR1_Clicado

        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' Only users with the include privilege may start a creation; the screen is
                ' cleared and the key fields are unlocked for a new branch and year.
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPRA, CRSegMgr80.crEnumPrivilegios.Priv_Incluir, 0) Then Exit Sub
                sLimpaTela()
                cmbFilial.Enabled = True
                txtAnoCompetencia.Enabled = True
                fraTipoDescricao.Enabled = True
                cmbFilial.SetFocus()
                CRTBAR1.CR_SetBarra("222110100")
                bInclusao = True
            Case "SALVA"
                Dim iCont As Short
                ' Saving checks the include privilege for both creation and edit. The year must be
                ' numeric and non-zero only for a creation, because in edit mode the box is filled
                ' from a loaded record and disabled.
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPRA, CRSegMgr80.crEnumPrivilegios.Priv_Incluir, 0) Then Exit Sub
                If bInclusao AndAlso (Not VB6Methods.IsNumeric6(txtAnoCompetencia.Text) Or Val(txtAnoCompetencia.Text) = 0) Then
                    CR77Lib.oErr.CR_Msg(24, vbCritical, "Crítica")
                    txtAnoCompetencia.SetFocus()
                    Exit Sub
                End If
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                sCodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                ' The branch number comes from the combo's ItemData, not its visible text.
                iNroFilial = CShort(cmbFilial.ItemData(cmbFilial.ListIndex))
                lAnoCompetencia = CInt(txtAnoCompetencia.Text)
                ' A creation writes one empty segment-1 record for each type from 1 to 10, unless
                ' this branch and year already exist, so a new year starts with the full
                ' ten-section outline and shows ten type nodes after the rebuild.
                If bInclusao Then
                    iTipoDescricao = 1
                    'Aqui gera o primeiro registro
                    If Not o77CadPPRA.ExistePPRA(sCodEmpresa, iNroFilial, lAnoCompetencia) Then
                        'Grava o Header e os 10 registros default da planilha
                        For iCont = 1 To 10
                            ' A fresh record object per iteration, so each Inclui receives its own
                            ' instance.
                            o77PPRA = Nothing
                            o77PPRA = New o77PPRA()
                            With o77PPRA
                                .CodEmpresa = sCodEmpresa
                                .NroFilial = iNroFilial
                                .AnoCompetencia = lAnoCompetencia
                                .TipoDescricao = iCont
                                .NroSegmento = 1
                                .TextoSegmento = ""
                                o77CadPPRA.Inclui(o77PPRA)
                                CR77Lib.oAudit.CR_Registra("PPRA/" & If(bInclusao, "Inclui", "Edita") & "/Filial: " & CStr(.NroFilial) & _
                                             "  Ano Compet.:" & CStr(.AnoCompetencia) & " Tipo de Descrição: " & CStr(.TipoDescricao))
                            End With
                        Next iCont
                        Call sMontaTreeView()
                    Else
                        VB6Methods.MsgBox6("Registro já existente", MsgBoxStyle.Critical, "Crítica")
                    End If
                Else
                    ' In edit mode the type is read from the first two characters of the frame
                    ' caption, which sMostraTela writes zero-padded, e.g. "07 - Ações do PPRA"
                    ' gives 7; the caption must therefore have been set by sMostraTela.
                    iTipoDescricao = CShort(Strings.Left(fraTipoDescricao.Caption, 2))
                    o77PPRA = New o77PPRA()
                    With o77PPRA
                        .CodEmpresa = sCodEmpresa
                        .NroFilial = iNroFilial
                        .AnoCompetencia = lAnoCompetencia
                        .TipoDescricao = iTipoDescricao
                        .NroSegmento = 1
                        ' The whole text box is stored as a single segment 1, however many
                        ' segments it was loaded from.
                        .TextoSegmento = txtDescricao.Text
                        ' Exclui followed by Inclui replaces the stored text for this key instead
                        ' of updating it in place.
                        o77CadPPRA.Exclui(o77PPRA)
                        o77CadPPRA.Inclui(o77PPRA)
                        CR77Lib.oAudit.CR_Registra("PPRA/" & If(bInclusao, "Inclui", "Edita") & "/Filial: " & CStr(.NroFilial) & _
                              "  Ano Compet.:" & CStr(.AnoCompetencia) & " Tipo de Descrição: " & CStr(.TipoDescricao))
                    End With
                End If
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBOcioso)
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Case "EXCLUI"
                ' Requires the delete privilege and a confirmation whose default button is No.
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPRA, CRSegMgr80.crEnumPrivilegios.Priv_Excluir, 0) Then Exit Sub
                If CR77Lib.oErr.CR_Msg(12, vbQuestion + vbYesNo + vbDefaultButton2, "Confirmação") <> vbYes Then Exit Sub
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                sCodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                iNroFilial = CShort(cmbFilial.ItemData(cmbFilial.ListIndex))
                lAnoCompetencia = CInt(txtAnoCompetencia.Text)
                iTipoDescricao = 1
                o77PPRA = New o77PPRA()
                ' Only company, branch and year are set on the record passed to Exclui; type and
                ' segment keep their initial values.
                With o77PPRA
                    .CodEmpresa = sCodEmpresa
                    .NroFilial = iNroFilial
                    .AnoCompetencia = lAnoCompetencia
                    lAnoCompetencia = 0
                    o77CadPPRA.Exclui(o77PPRA)
                    With o77PPRA
                        ' The audit text is read from the combo and year box directly, because
                        ' lAnoCompetencia has already been zeroed.
                        CR77Lib.oAudit.CR_Registra("PPRA/Exclui/Filial: " & CStr(cmbFilial.ItemData(cmbFilial.ListIndex)) & _
                                      "  Ano Compet.:" & CStr(txtAnoCompetencia.Text))
                    End With
                End With
                ' Rebuilding the tree removes the deleted nodes and clears the screen.
                Call sMontaTreeView()
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBOcioso)
            Case "CANCELA"
                ' Redisplays the record named by the key fields, i.e. the last one saved or
                ' deleted, discarding unsaved text, and leaves creation mode.
                sMostraTela(sCodEmpresa, iNroFilial, lAnoCompetencia, iTipoDescricao)
                bInclusao = False
            Case "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPRA, CRSegMgr80.crEnumPrivilegios.Priv_RelExecutar, 0) Then Exit Sub
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                ' Only the first selected node is used. A branch tag such as "F0003" gives branch
                ' 3; a year or type tag "branch#year[#type]" gives branch and year, ignoring the
                ' type; otherwise the branch stays -1.
                For iNo = 1 To TWPPRA.Nodes.Count
                    If TWPPRA.Nodes(iNo).Selected Then
                        aNode = VB6Methods.Split6(TWPPRA.Nodes(iNo).Tag, "#", -1, CompareMethod.Binary)
                        f77RelPPRA.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                        f77RelPPRA.NroFilial = -1
                        Select Case VB6ArrayMethods.UBound6(aNode, 1)
                            Case 0
                                If Strings.Left(TWPPRA.Nodes(iNo).Tag, 1) = "F" Then
                                    f77RelPPRA.NroFilial = CShort(Strings.Right(TWPPRA.Nodes(iNo).Tag, VB6Methods.Len6(TWPPRA.Nodes(iNo).Tag) - 1))
                                End If
                            Case 1, 2
                                f77RelPPRA.NroFilial = CShort(aNode(0))
                                f77RelPPRA.AnoCompetencia = CInt(aNode(1))
                        End Select
                        Exit For
                    End If
                Next
                ' Shown modeless; DoEvents and Refresh let the report form paint before the
                ' pointer is restored.
                f77RelPPRA.Show(0, Nothing)
                VB6Methods.DoEvents6()
                Me.Refresh()
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        End Select

Exit_CRTBAR1_Clicado:
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    Exit Sub

Err_CRTBAR1_Clicado:
    CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "CRTBAR1_Clicado: " & Button.Key & " - Linha: " & Erl(), 0)
    Resume Exit_CRTBAR1_Clicado

    End Sub
    ''' <summary>
    ''' Sets position, icon and the initial toolbar state, then binds the data object to the login
    ''' session's connection before anything calls Carrega.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        Me.Top = 200
        Me.Left = 800

        Call CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        Call CRTBAR1.CR_SetBarra("122220100")
        o77CadPPRA = New o77CadPPRA()
        With o77CadPPRA
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With
        ' ReDim(11) gives indices 0 to 11; only 1 to 10 are filled, matching the ten records a
        ' creation writes.
        ReDim vTipoDescricao(11)
        vTipoDescricao(1) = "Identificação da Empresa"
        vTipoDescricao(2) = "Apresentação"
        vTipoDescricao(3) = "Introdução"
        vTipoDescricao(4) = "Objetivo Geral"
        vTipoDescricao(5) = "Competências"
        vTipoDescricao(6) = "Conceitos Básicos"
        vTipoDescricao(7) = "Ações do PPRA"
        vTipoDescricao(8) = "Estratégia e Metodologia de Ação"
        vTipoDescricao(9) = "Conclusão"
        vTipoDescricao(10) = "Relação dos Anexos"
        bLoading = True
        ' The branch combo must be filled before sMontaTreeView, because its sLimpaTela sets the
        ' combo's ListIndex to 0.
        Call CR77Lib.oModObj.CR_sCarregaFiliais(cmbFilial, 1)
        Call sMontaTreeView()
        bLoading = False
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        ' Errors are ignored while the data objects are released.
        On Error Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        o77CadPPRA = Nothing
        o77PPRA = Nothing
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Clears the screen, then acts on the depth of the node tag. "branch#year" selects that branch
    ''' in the combo and fills the year. "branch#year#type" loads the text through sMostraTela.
    ''' Anything else is the root or a branch tag "Fnnnn", whose number selects the combo entry.
    ''' Errors are skipped by Resume Next.
    ''' </summary>
    Private Sub TWPPRA_NodeClick(ByVal Node As VB6Node) Handles TWPPRA.NodeClick
        Dim aNode() As String
        Dim I As Short
        On Error Resume Next
        Call sLimpaTela()
        aNode = VB6Methods.Split6(Node.Tag, "#", -1, CompareMethod.Binary)
        Select Case VB6ArrayMethods.UBound6(aNode, 1)
            Case 1
                CRTBAR1.CR_SetBarra("221210100")
                For I = 0 To cmbFilial.ListCount - 1
                    ' ItemData is compared with the tag text, relying on Visual Basic's implicit
                    ' conversion.
                    If cmbFilial.ItemData(I) = aNode(0) Then
                        cmbFilial.ListIndex = I
                        Exit For
                    End If
                Next I
                txtAnoCompetencia.Text = aNode(1)
            Case 2
                Call sMostraTela(CR77LibLogin.HSIS.CodEmpresa, CShort(Val(aNode(0))), CInt(Val(aNode(1))), CShort(Val(aNode(2))))
            Case Else
                If Strings.Left(Node.Tag, 1) = "F" Then
                    For I = 0 To cmbFilial.ListCount - 1
                        If cmbFilial.ItemData(I) = Val(Strings.Right(Node.Tag, VB6Methods.Len6(Node.Tag) - 1)) Then
                            cmbFilial.ListIndex = I
                            Exit For
                        End If
                    Next I
                End If
                CRTBAR1.CR_SetBarra("122220100")
        End Select
    End Sub
    ''' <summary>
    ''' A user change to the text switches the toolbar to its edit pattern, unless bLoading marks
    ''' the change as programmatic.
    ''' </summary>
    Private Sub txtDescricao_Change() Handles txtDescricao.Change
        If Not bLoading Then
            CRTBAR1.CR_SetBarra("222110100")
        End If
    End Sub

    ''' <summary>
    ''' Resets the branch, year and text inputs, disables the text and frame, and restores the
    ''' generic frame caption; bLoading is held so that clearing the text does not trigger the edit
    ''' toolbar.
    ''' </summary>
    Private Sub sLimpaTela()
        bLoading = True
        cmbFilial.ListIndex = 0
        txtAnoCompetencia.Text = ""
        Label2.Enabled = False
        txtDescricao.Text = ""
        txtDescricao.Enabled = False
        fraTipoDescricao.Caption = "Descrição"
        fraTipoDescricao.Enabled = False
        bLoading = False
    End Sub
    ''' <summary>
    ''' Rebuilds the tree with control breaks: a branch, year or type node is added only when that
    ''' value differs from the previous record. PPRAs must therefore arrive ordered by branch, year
    ''' and type, or a repeated key makes Nodes.Add fail.
    ''' </summary>
    Private Sub sMontaTreeView()
        Dim oNode As VB6Node
        Dim lFilialAnterior As Short
        Dim lCompetenciaAnterior As Integer
        Dim iTipoEventoAnterior As Short
        Dim sKey1 As String = ""
        Dim sKey2 As String = ""
        Dim sKey3 As String = ""
        On Error GoTo Err_sMontaTreeView

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        sLimpaTela()
        With TWPPRA
            .Nodes.Clear()
            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDISaude.ImageList1
            oNode = .Nodes.Add(Nothing, 2, "Root", "Descrição do P.P.R.A.", 0, 0)
            oNode.Image = 14
            oNode.Expanded = True
        End With
        ' -1 matches no branch number, so the first record always opens a branch node; the same
        ' variable is passed to Carrega as the branch argument.
        lFilialAnterior = -1
        With o77CadPPRA
            Call .Carrega(CR77LibLogin.HSIS.CodEmpresa, lFilialAnterior, 0, 0, 0)
            If Not .PPRAs Is Nothing Then
                For Each o77PPRA In .PPRAs
                    With o77PPRA
                        If .NroFilial <> lFilialAnterior Then
                            ' Keys chain the levels, e.g. branch 3, year Y and type 7 give
                            ' "F0003", "F0003AY" and "F0003AYT7". Tags hold "F0003", "3#Y" and
                            ' "3#Y#7", which NodeClick and IMPRIME split on "#".
                            sKey1 = "F" & CR77Lib.oLib.CR_fAjustaDireita(.NroFilial, 4, "0")
                            ' Branch 0 is shown as the company-wide entry.
                            If .NroFilial = 0 Then
                                oNode = TWPPRA.Nodes.Add("Root", 4, sKey1, "Empresa  (Geral)", 0, 0)
                            Else
                                oNode = TWPPRA.Nodes.Add("Root", 4, sKey1, CR77Lib.oLib.CR_fAjustaDireita(.NroFilial, 4, "0") & " - " & CR77Lib.oModObj.CR_fGetNomeFilial(.NroFilial), 0, 0)
                            End If
                            oNode.Tag = sKey1
                            oNode.Image = 17
                            oNode.Expanded = True
                            lFilialAnterior = .NroFilial
                            ' Resetting year and type on a new branch ensures that a year repeated
                            ' under the next branch still gets its own node.
                            lCompetenciaAnterior = 0
                            iTipoEventoAnterior = 0
                        End If
                        If lCompetenciaAnterior <> .AnoCompetencia Then
                            sKey2 = sKey1 & "A" & .AnoCompetencia
                            oNode = TWPPRA.Nodes.Add(sKey1, 4, sKey2, CStr(.AnoCompetencia), 0, 0)
                            oNode.Tag = .NroFilial & "#" & .AnoCompetencia
                            oNode.Image = 13
                            oNode.Expanded = True
                            lCompetenciaAnterior = .AnoCompetencia
                            iTipoEventoAnterior = 0
                        End If
                        ' Several segments of one type collapse into a single type node.
                        If iTipoEventoAnterior <> .TipoDescricao Then
                            sKey3 = sKey2 & "T" & .TipoDescricao
                            ' vTipoDescricao is indexed by TipoDescricao, so a type outside 1 to
                            ' 10 raises an error that goes to the handler below.
                            oNode = TWPPRA.Nodes.Add(sKey2, 4, sKey3, CR77Lib.oLib.CR_fAjustaDireita(.TipoDescricao, 2, "0") & " - " & vTipoDescricao(.TipoDescricao), 0, 0)
                            oNode.Tag = .NroFilial & "#" & .AnoCompetencia & "#" & .TipoDescricao
                            oNode.Image = 13
                            oNode.Expanded = True
                            iTipoEventoAnterior = .TipoDescricao
                        End If
                    End With
                Next
            End If
        End With
        ' Nodes is 1-based, so this selects the root once at least one branch exists.
        If TWPPRA.Nodes.Count > 1 Then TWPPRA.SelectedItem = TWPPRA.Nodes(1)
        If Not bLoading Then TWPPRA.SetFocus()
        Me.CRTBAR1.CR_SetBarra("122220100")

Exit_sMontaTreeView:
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    Exit Sub

Err_sMontaTreeView:
    ' When the error routine returns 5, execution resumes at the next statement; otherwise the
    ' routine exits through the label above.
    If CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sMontaTreeView - Linha: " & Erl()) = 5 Then
        Resume Next
    End If
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    Resume Exit_sMontaTreeView
    Resume

    End Sub
    ''' <summary>
    ''' Shows one type's text for a branch and year. The key fields are locked, the frame caption is
    ''' set to "NN - label" (which SALVA parses later), and the segments Carrega returns are
    ''' appended to the text box in collection order.
    ''' </summary>
    Private Sub sMostraTela(ByRef pCodEmpresa As String, ByRef pNroFilial As Short, ByRef pAnoCompetencia As Integer, ByRef pTipoDescricao As Short)
        Dim sKey As String = ""
        Dim aNode() As String
        Dim lFilial As Short
        Dim iCompetencia As Integer
        Dim iTipoDescricao As Short
        Dim I As Short
        On Error GoTo Err_sMostraTela

        Call sLimpaTela()
        For I = 0 To cmbFilial.ListCount - 1
            If cmbFilial.ItemData(I) = pNroFilial Then
                cmbFilial.ListIndex = I
                Exit For
            End If
        Next I
        cmbFilial.Enabled = False
        txtAnoCompetencia.Text = pAnoCompetencia
        txtAnoCompetencia.Enabled = False
        fraTipoDescricao.Caption = CR77Lib.oLib.CR_fAjustaDireita(pTipoDescricao, 2, "0") & " - " & vTipoDescricao(pTipoDescricao)
        With o77CadPPRA
            Call .Carrega(pCodEmpresa, pNroFilial, pAnoCompetencia, pTipoDescricao, 0)
            If Not .PPRAs Is Nothing Then
                ' The first record (PPRAs is 1-based) supplies the values for the tree tag to
                ' reselect.
                o77PPRA = .PPRAs(1)
                lFilial = o77PPRA.NroFilial
                iCompetencia = o77PPRA.AnoCompetencia
                iTipoDescricao = o77PPRA.TipoDescricao
                o77PPRA = Nothing
                ' Appending raises txtDescricao_Change, which sets the edit toolbar; the
                ' CR_SetBarra after the loop overrides it.
                For Each o77PPRA In .PPRAs
                    Label2.Enabled = True
                    txtDescricao.Enabled = True
                    With o77PPRA
                        txtDescricao.AppendText(.TextoSegmento)
                    End With
                Next
                ' The tag is built as "branch#year#type" to find the matching tree node; the frame
                ' is enabled only when that node exists.
                sKey = lFilial
                sKey = sKey & "#" & CStr(iCompetencia)
                sKey = sKey & "#" & CStr(iTipoDescricao)
                For I = 1 To TWPPRA.Nodes.Count
                    If TWPPRA.Nodes(I).Tag = sKey Then
                        Me.TWPPRA.SelectedItem = Me.TWPPRA.Nodes(I)
                        fraTipoDescricao.Enabled = True
                        Exit For
                    End If
                Next I
                CRTBAR1.CR_SetBarra("222220100")
            Else    ' Foi uma exclusão de todos os trechos
                ' With no records left, the toolbar is set from the depth of the selected node's
                ' tag, the same way NodeClick does.
                For I = 1 To TWPPRA.Nodes.Count
                    If TWPPRA.Nodes(I).Selected Then
                        aNode = VB6Methods.Split6(TWPPRA.Nodes(I).Tag, "#", -1, CompareMethod.Binary)
                        Select Case VB6ArrayMethods.UBound6(aNode, 1)
                            Case 1
                                CRTBAR1.CR_SetBarra("221210100")
                            Case 2
                                CRTBAR1.CR_SetBarra("222220100")
                            Case Else
                                CRTBAR1.CR_SetBarra("122220100")
                        End Select
                        Exit For
                    End If
                Next I
            End If
        End With
Exit_sMostraTela:
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    Exit Sub

Err_sMostraTela:
    ' Same recovery as in sMontaTreeView: result 5 resumes at the next statement, anything else
    ' exits.
    If CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sMostraTela - Linha: " & Erl()) = 5 Then
        Resume Next
    End If
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    Resume Exit_sMostraTela

    End Sub
End Class
