' Screen for scheduling, editing and deleting medical exam convocations for each person. A tree
' lists people, by matrícula block or by name, with their convoked exams beneath them; clicking an
' exam loads its fields for editing. A search runs fSetMatriculas and then o_CarregaMatriculas. A
' node click parses the node tag into lCodPessoa, sCodExame and vDataExame, and sMostraTela
' reloads that record. Toolbar actions set lfModoEdicao (0 idle, 1 inclusion, 2 alteration), and
' sSalva saves through GravaReg2. Field change handlers raise the mode only while lfLoading is
' False, so code that fills fields must set lfLoading around the changes.
Partial Friend Class f76CEMConvocacao
    Inherits VBLibrary.VB6Form

    ' Names this screen uses unqualified: the largest matrícula (2^31 - 1), privileges, the employee selector's settings.
    Private Const P_MATR_MAXIMA As Double = 2147483647
    Private Const crGRAVAR As Integer = CRSegMgr80.crEnumPrivilegios.Alterar
    Private Const crEXCLUIR As Integer = CRSegMgr80.crEnumPrivilegios.Excluir
    Private Const crIMPRIMIR As Integer = CRSegMgr80.crEnumPrivilegios.Imprimir
    Private Const crFuncionario As CRSelMat80.crEnumTipoCadastro = CRSelMat80.crEnumTipoCadastro.crCadFuncionario
    Private Const crFisica As CRSelMat80.crEnumTipoPessoa = CRSelMat80.crEnumTipoPessoa.crFisica
    Private Const crSemRestricao As CRSelMat80.crEnumUltimaSituacao = CRSelMat80.crEnumUltimaSituacao.crTodas
    ''' <summary>
    ''' o_CarregaMatriculas uses this object as a cursor over the list, and sMostraTela uses it for
    ''' a single record. After a list load its properties hold the last row read. That is why
    ''' sSalva, GravaReg2 and the delete action assign CodPessoa, CodExameMedico and DataExame again
    ''' before calling BuscaChave, Exclui or Salva.
    ''' </summary>
    Dim oSauConv As New oSauConvoc 'OBJETO DE CONTROLE DAS CONVOCACOES
    ''' <summary>
    ''' Read in sSalva to walk the person's individual exams and convoke those flagged for the
    ''' chosen occupational type.
    ''' </summary>
    Dim oSauMpExInd As New oSauExmIndiv 'OBJETO P/ VERIFICACAO DA VIGENCIA DO EXAME REFERENTE AOS EXAMES INDIVIDUAIS
    ''' <summary>
    ''' Queried in sSalva once for each combination of filial, lotação prefix and cargo, to find the
    ''' exams configured for the person's lotação.
    ''' </summary>
    Dim oSauMpExm As New o76SauLotCrgExm 'OBJETO P/ CONTROLE CARGA COMPLEMENTAR DE EXAMES MEDICOS

    ''' <summary>
    ''' Set while code fills or clears fields. The change and click handlers check it, so updates
    ''' made by code neither switch to alteration mode nor start a new search.
    ''' </summary>
    Dim lfLoading As Boolean
    Dim lfTbVz As Short
    Dim liNroFilial As Short
    Dim iOperIncl As Short
    ''' <summary>
    ''' 0 means first block, 1 next block and 2 any other search option. optBusca_Click sets it, and
    ''' fSetMatriculas and MontaSetEsp read it.
    ''' </summary>
    Dim liModoBusca As Short
    ''' <summary>
    ''' Highest external matrícula shown in the last list. A next-block search starts at this value
    ''' plus one.
    ''' </summary>
    Dim llMatrF As Integer

    Dim iTipoBusca As Short  '0-> Numeros     1-> Nomes
    Dim iModoNome As Short '0-> No inicio     1-> Argumento em qq posicao
    Dim LWMatrItem As VBLibrary.VB6Node
    Dim x As Short

    Dim K As String = ""
    Dim l As String = ""
    ''' <summary>
    ''' 0 means nothing is pending, 1 means an inclusion was started from the toolbar, and 2 means a
    ''' loaded convocation was changed. sSalva and GravaReg2 use it to choose between a
    ''' delete-and-rewrite and a plain insert.
    ''' </summary>
    Dim lfModoEdicao As Short
    Dim sCodLotacao As String = ""
    Dim iNroFilial As Short
    Dim sTipoPessoa As String = ""
    Dim sCodAgrupMatr As String = ""
    ''' <summary>
    ''' Selected person, or -1 when none is selected. sSalva refuses to save while this is zero or
    ''' less.
    ''' </summary>
    Dim lCodPessoa As Integer
    ''' <summary>
    ''' Together with sCodExame, holds the key of the convocation last clicked or saved. A save can
    ''' then delete the record under its old date, and the delete action can find it.
    ''' </summary>
    Dim vDataExame As Object
    Dim sCodExame As String = ""
    ''' <summary>
    ''' 1 marks an occupational exam, which requires a ficha and shows the occupational-type fields.
    ''' </summary>
    Dim iTipoExame As Short
    Dim sCodLotPes As String = ""
    Dim iNroFilPes As Short
    Dim sCodCargo As String = ""

    Private Function fVerifVenc(ByRef pdtUltExam As Object, ByRef pDataExm As Object, ByRef pPeriodic As Object, ByRef pdtAdm As Object) As Object
        Select Case pPeriodic
            Case 1
                'Anual
                Dim data02 As Object = VBLibrary.VB6VariantMethods.DateAdd6("m", 1, pdtUltExam)
            Case 2
                'Semestral
                Dim data02 As Object = VBLibrary.VB6VariantMethods.DateAdd6("m", 2, pdtUltExam)
            Case 3
                'Trimestral
                Dim data02 As Object = VBLibrary.VB6VariantMethods.DateAdd6("m", 3, pdtUltExam)
            Case 4
                'Bi-anual semestral
                Dim data02 As Object = VBLibrary.VB6VariantMethods.DateAdd6("m", 6, pdtUltExam)
            Case 5
                'Bi-anual anual
                Dim data02 As Object = VBLibrary.VB6VariantMethods.DateAdd6("m", 12, pdtUltExam)
            Case 6
                'Bi-anual bi-anual
                Dim data02 As Object = VBLibrary.VB6VariantMethods.DateAdd6("m", 24, pdtUltExam)
            Case 7
                'Tri-anual
                Dim data02 As Object = VBLibrary.VB6VariantMethods.DateAdd6("m", 36, pdtUltExam)
            Case 8
                'Demissional
                Dim data02 As Object = VBLibrary.VB6VariantMethods.DateAdd6("m", 1, pdtUltExam)
        End Select
        Return 1
    End Function

    ''' <summary>
    ''' lfLoading is held True while the fields are emptied, so their Change handlers do not mark
    ''' the screen as edited. The frame and the Cancel button end up disabled.
    ''' </summary>
    Private Sub sLimpaTela()
        lfLoading = True
        Me.CRMATR1.CR_Reset()
        txCodExameMedico.Text = ""
        lblDenom.Caption = ""
        txeData.Text = ""
        txeHorario.Text = ""
        txLocal.Text = ""
        txUnidade.Text = ""
        txObserv.Text = ""
        frConvoc.Enabled = False
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbrCancela, CRToolBar80.crEnumTBBotaoStatus.tbrDesabilita)
        lfLoading = False
    End Sub
    ''' <summary>
    ''' Reads the convocation keyed by lCodPessoa, sCodExame and vDataExame. When it is found, the
    ''' fields are filled and the person selector is locked; otherwise the screen is cleared. Under
    ''' On Error Resume Next a failing assignment is skipped and the following ones still run.
    ''' </summary>
    Private Sub sMostraTela()
        On Error Resume Next
        With oSauConv
            .CodPessoa = lCodPessoa
            .CodExameMedico = sCodExame
            .DataExame = vDataExame
            .TotalSet = False
            .MontaSet(CR77Lib.P_EmpExMed)
            If .Retorno = 0 Then
                lfLoading = True
                frConvoc.Enabled = True
                Me.CRMATR1.CR_SetPessoa(lCodPessoa)
                Me.CRMATR1.CR_iBloqueado = True
                iTipoExame = .TipoExame
                If iTipoExame = 1 Then
                    cbTpExmOcup.Visible = True
                    ' The combo is zero-based while the stored type starts at 1, so stored type 3
                    ' selects index 2. GravaReg2 adds the 1 back when saving.
                    cbTpExmOcup.ListIndex = .TipoExameOcup - 1
                    txCodFicha.Visible = True
                    lblCodFicha.Visible = True
                    lblTpExame.Visible = True
                    cmdPLst(2).Visible = True
                    txCodFicha.Text = .CodFicha
                    txUnidade.Text = .codCNES
                Else
                    cbTpExmOcup.Visible = False
                    txCodFicha.Visible = False
                    lblCodFicha.Visible = False
                    lblTpExame.Visible = False
                    cmdPLst(2).Visible = False
                    txCodFicha.Text = ""
                End If
                txCodExameMedico.Text = .CodExameMedico
                lblDenom.Caption = .DenomExame
                txeData.Text = .DataExame
                txeHorario.Text = .HoraExame
                txLocal.Text = .LocalExame
                txUnidade.Text = .codCNES
                txObserv.Text = .Observacao
                ' The exam picker is disabled because the exam code is part of the key being
                ' edited. Only the Include action enables it again.
                cmdPLst(1).Enabled = False
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbrCancela, CRToolBar80.crEnumTBBotaoStatus.tbrHabilita)
                lfLoading = False
            Else
                sLimpaTela()
            End If
        End With
    End Sub

    ''' <summary>
    ''' True turns Save and Delete on and Include off; False reverses all three.
    ''' </summary>
    Private Sub sSetBotoesEdit(ByVal pModo As Boolean)
        If pModo Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbrSalva, CRToolBar80.crEnumTBBotaoStatus.tbrHabilita)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbrExcluir, CRToolBar80.crEnumTBBotaoStatus.tbrHabilita)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbrIncluir, CRToolBar80.crEnumTBBotaoStatus.tbrDesabilita)
        Else
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbrSalva, CRToolBar80.crEnumTBBotaoStatus.tbrDesabilita)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbrExcluir, CRToolBar80.crEnumTBBotaoStatus.tbrDesabilita)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbrIncluir, CRToolBar80.crEnumTBBotaoStatus.tbrHabilita)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from oSauConv: a root node titled with the person type, one child for each
    ''' person and one grandchild for each convoked exam. iTipoBusca picks the search: 0 uses
    ''' MontaSetEsp from txMatrInicial, anything else uses MontaSetAlfa with txArgumento. Both read
    ''' at most txQuantos rows.
    ''' </summary>
    Private Sub o_CarregaMatriculas()

        Dim lsChv As String = ""
        Dim lsKeyFilha As String = ""
        Dim lsComplChv As String = ""
        Dim lsMatrExt As String = ""
        Dim lsSitPessoa As String = ""

        Dim vA As Object = Nothing
        Dim varrSitAfast As Object = Nothing

        On Error GoTo L0
        ' A date interval needs both dates or neither. Exactly one valid date is rejected with
        ' message 22, and focus moves to the date that is missing.
        If VBLibrary.VB6Methods.IsDate6(txeDataInicio.Text) = False And VBLibrary.VB6Methods.IsDate6(txeDataFinal.Text) Then
            x = CR77Lib.oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        ElseIf VBLibrary.VB6Methods.IsDate6(txeDataInicio.Text) And VBLibrary.VB6Methods.IsDate6(txeDataFinal.Text) = False Then
            x = CR77Lib.oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If

        If VBLibrary.VB6Methods.IsDate6(txeDataInicio.Text) Then
            ' A negative day count means the final date is earlier than the start. For example, a
            ' start on the 10th and an end on the 5th of the same month gives -5.
            If VBLibrary.VB6VariantMethods.DateDiff6("d", txeDataInicio.Text, txeDataFinal.Text, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                x = CR77Lib.oErr.CR_Msg(238, vbCritical, "Crítica")
                txeDataInicio.SetFocus()
                Exit Sub
            End If
        End If

        Me.MousePointer = vbHourglass


        With Me.LWMatr
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDISaude.ImageList1
            ' Root node keyed "R". Every person node is added as its child.
            LWMatrItem = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "R", cbTpPess.Text, 0, 0)
            LWMatrItem.Image = 14
            LWMatrItem.Expanded = True
        End With

        lblArgIni.Caption = ""
        lblFxMatr.Caption = ""
        llMatrF = 0
        With oSauConv
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = liNroFilial
            .CodAgrupMatr = sCodAgrupMatr
            ' Order option 0 maps to set order 1; otherwise the order is 2.
            .OrdemSet = CShort(If(opOrdem(0).Value, 1, 2))
            .CodLotacao = Trim(txCodLotacao.Text)
            ' When GetTextBoxValue is empty, an empty string is sent in place of the box text, so
            ' that bound is not applied.
            .DataInicio = If(CRLib80.CRBiblioteca.GetTextBoxValue(txeDataInicio) = "", "", txeDataInicio.Text)
            .DataFinal = If(CRLib80.CRBiblioteca.GetTextBoxValue(txeDataFinal) = "", "", txeDataFinal.Text)
            If iTipoBusca = 0 Then
                .NroMatrExterno = txMatrInicial.Text
                .MontaSetEsp(CShort(txQuantos.Text), liModoBusca, CR77Lib.P_EmpExMed)
            Else
                .MontaSetAlfa(CShort(txQuantos.Text), txArgumento.Text, iModoNome, CR77Lib.P_EmpExMed)
            End If
            If .Retorno <> 0 Then
                Me.MousePointer = vbDefault
                Exit Sub
            End If

            ' The range label starts with the first ten characters of the first row's name. The
            ' last name read completes it after the loop.
            lblArgIni.Caption = Strings.Left(.NomeExtenso, 10) & " --> "

        End With

        l = ""
        ' liCont counts rows, not people, so a person listed on three rows uses three places in
        ' the block. With txQuantos at 100, the loop leaves after the 100th row, when liCont
        ' reaches 101. It leaves earlier if LeProximo reports a non-zero Retorno.
        Dim liCont As Short = 1
        Dim llCodPessIni As Integer = 0
        Do While True
            ' A person node is added only when CodPessoa differs from the previous row.
            ' Consecutive rows for one person therefore attach their exams to a single node.
            If oSauConv.CodPessoa <> llCodPessIni Then
                'Item R Matricula
                lsSitPessoa = CR77Lib.oModObj.CR_fGetUltSitPessoa(oSauConv.CodPessoa)
                ' Unless the last situation code is "3", the situation is looked up again as of
                ' today. Its description is shown next to the name.
                If Trim(lsSitPessoa) <> "3" Then
                    lsSitPessoa = CR77Lib.oModObj.CR_f77GetSitPessoa(oSauConv.CodPessoa, VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy"), VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy"), lsMatrExt, vA, varrSitAfast)
                End If
                lsComplChv = "(" & CR77Lib.oModObj.CR_fGetDescrCarac("SITUACAO", lsSitPessoa) & ")"

                ' K keeps the current person key, "P" followed by CodPessoa. The exam rows that
                ' follow use it as their parent key.
                K = "P" & oSauConv.CodPessoa
                LWMatrItem = LWMatr.Nodes.Add("R", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, K, oSauConv.NroMatrExterno & " - " & oSauConv.NomeExtenso & "   " & lsComplChv, 0, 0)
                LWMatrItem.Tag = CStr(oSauConv.CodPessoa)
                LWMatrItem.Image = 12
                LWMatrItem.Expanded = True
                l = Strings.Left(oSauConv.NomeExtenso, 10)
                ' Tracks the largest matrícula listed, which fSetMatriculas mode 1 continues from.
                If oSauConv.NroMatrExterno > llMatrF Then llMatrF = oSauConv.NroMatrExterno
                llCodPessIni = oSauConv.CodPessoa
            End If

            If oSauConv.CodExameMedico <> "" Then
                'ITEM EXAMESMEDICOS SOLICITADOS P/ COD DE PESSOA
                lsKeyFilha = K
                ' The exam key joins the person key, the exam code and the date, for example
                ' "P57@" + code + "%" + date. The same exam on two dates therefore gives two
                ' distinct nodes.
                lsChv = (lsKeyFilha & "@" & oSauConv.CodExameMedico & "%" & oSauConv.DataExame)
                LWMatrItem = LWMatr.Nodes.Add(lsKeyFilha, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, lsChv, oSauConv.CodExameMedico & " - " & oSauConv.DenomExame & " - " & VBLibrary.VB6Methods.Format6(oSauConv.DataExame, "dd/mm/yyyy"), 0, 0)
                ' The tag order is %date@code$person, which LWMatr_NodeClick parses. There, a
                ' leading "%" is what identifies an exam node.
                LWMatrItem.Tag = "%" & oSauConv.DataExame & "@" & oSauConv.CodExameMedico & "$" & oSauConv.CodPessoa
                LWMatrItem.Image = 13
                LWMatrItem.Expanded = True
            End If

            oSauConv.LeProximo()
            liCont = liCont + 1
            If liCont > Val(txQuantos.Text) Then Exit Do
            If oSauConv.Retorno <> 0 Then Exit Do
        Loop
        lblArgIni.Caption &= l
        ' The "000000000#" format pads to ten digits, so 640 shows as 0000000640.
        lblFxMatr.Caption = VBLibrary.VB6Methods.Format6(txMatrInicial.Text, "000000000#") & " --> " & VBLibrary.VB6Methods.Format6(llMatrF, "000000000#")
        ' Item(3) is the third node added. After the root and the first person, it is that
        ' person's first exam, or the next person if the first has no exam.
        If LWMatr.Nodes.Count > 2 Then
            LWMatr.SelectedItem = LWMatr.Nodes.Item(3)
        End If
        ' Focus is not moved while lfLoading is set, as during Form_Load.
        If Not lfLoading Then
            LWMatr.SetFocus()
        End If
        Me.MousePointer = vbDefault
        Exit Sub
L0:
        x = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Monta Lista Matrículas")
        ' Only a handler answer of 5 resumes at the statement after the failing one. Any other
        ' answer ends the load with the default pointer.
        If x = 5 Then
            Resume Next
        End If
        Me.MousePointer = vbDefault

    End Sub
    ''' <summary>
    ''' Prepares txMatrInicial for a number search and returns False when the search must not run.
    ''' An empty or non-numeric block size becomes 100, and an empty start is fetched with
    ''' CR_fGetMatrInicial. The start must then be numeric and no greater than P_MATR_MAXIMA. Mode 0
    ''' always replaces it with the first matrícula, mode 1 continues after llMatrF, and any other
    ''' mode keeps the typed value.
    ''' </summary>
    Private Function fSetMatriculas(ByVal pModo As Short) As Boolean
        Dim llRet As Integer

        If VBLibrary.VB6Methods.IsNumeric6(Me.txQuantos.Text) = False Then
            Me.txQuantos.Text = "100"
        End If

        If txMatrInicial.Text = "" Then
            ' With P_InsNumMatr = 1, 0 is passed instead of the filial as the first argument. A
            ' negative result aborts the search.
            llRet = CR77Lib.oModObj.CR_fGetMatrInicial(CR77LibLogin.HSIS.CodEmpresa, If(CR77Lib.P_InsNumMatr = 1, 0, liNroFilial), liNroFilial, sCodAgrupMatr, 0, True)
            If llRet < 0 Then
                fSetMatriculas = False
                Exit Function
            Else
                txMatrInicial.Text = CStr(llRet)
            End If
        End If

        If VBLibrary.VB6Methods.IsNumeric6(Me.txMatrInicial.Text) = False Then
            CR77Lib.oErr.CR_Msg(168, vbCritical, "Crítica")
            fSetMatriculas = False
            Exit Function
        ElseIf Val(txMatrInicial.Text) > P_MATR_MAXIMA Then
            CR77Lib.oErr.CR_Msg(466, vbCritical, "Crítica")
            fSetMatriculas = False
            Exit Function
        End If
        If pModo = 0 Then 'inclusao
            'Set condicional
            llRet = CR77Lib.oModObj.CR_fGetMatrInicial(CR77LibLogin.HSIS.CodEmpresa, If(CR77Lib.P_InsNumMatr = 1, 0, liNroFilial), liNroFilial, sCodAgrupMatr, 0, True)
            If llRet < 0 Then
                fSetMatriculas = False
                Exit Function
            Else
                txMatrInicial.Text = CStr(llRet)
            End If
        ElseIf pModo = 1 Then 'proximo bloco
            ' For example, a previous list ending at matrícula 640 starts the next block at 641.
            txMatrInicial.Text = CStr(llMatrF + 1)
        End If
        fSetMatriculas = True
    End Function
    ''' <summary>
    ''' "TODAS" stands for filial 0. Any other entry takes the number at the start of its text
    ''' through Val, so "3 - ..." gives 3. Outside loading, the start matrícula is reset and the
    ''' list is rebuilt.
    ''' </summary>
    Private Sub cbFilial_Click() Handles cbFilial.Click
        If cbFilial.Text = "TODAS" Then
            liNroFilial = 0
        Else
            liNroFilial = CShort(Val(cbFilial.Text))
        End If
        If Not lfLoading Then
            cmdReset_Click()
            cmdBusca_Click()
        End If
    End Sub
    Private Sub cbFilial_GotFocus() Handles cbFilial.GotFocus
        If iOperIncl Then
            'ERRO 'NAO PODE MUDAR DE FILIAL EM MODO DE INCLUSAO'
            CR77Lib.oErr.CR_Msg(202, vbInformation, "Crítica")
        End If
    End Sub
    ''' <summary>
    ''' Outside loading, a user change moves an idle or loaded record to mode 2, keeps mode 1 during
    ''' an inclusion, and enables Save. The field Change handlers below follow the same rule.
    ''' </summary>
    Private Sub cbTpExmOcup_Click() Handles cbTpExmOcup.Click
        If Not lfLoading Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub cbTpPess_Click() Handles cbTpPess.Click
        Dim lI As Short
        Dim sTp As String

        ' The person type code is the text before the first "-" of the combo entry. Its
        ' agrupamento is looked up into sCodAgrupMatr and also stored in O_SAU.
        lI = InStr(Me.cbTpPess.Text, "-")
        sTp = Strings.Left(Me.cbTpPess.Text, lI - 1)

        On Error GoTo L0

        Me.MousePointer = vbHourglass
        lI = CR77Lib.oFAD.CR_fGetAgrupMatricula(sTp, sCodAgrupMatr)
        O_SAU.P_cieCodAgrupMatr = sCodAgrupMatr
        Me.MousePointer = vbDefault
        If Not lfLoading Then
            cmdReset_Click()
            cmdBusca_Click()
        End If
        Exit Sub
L0:
        lI = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca")
        Me.MousePointer = vbDefault
    End Sub

    Private Sub cbTpPess_GotFocus() Handles cbTpPess.GotFocus
        If iOperIncl Then
            'ERRO 'NAO PODE MUDAR DE FILIAL EM MODO DE INCLUSAO'
            CR77Lib.oErr.CR_Msg(202, vbInformation, "Crítica")
        End If
    End Sub
    ''' <summary>
    ''' The list is rebuilt only if fSetMatriculas accepted the start matrícula for the mode chosen
    ''' in optBusca.
    ''' </summary>
    Private Sub cmdBusca_Click() Handles cmdBusca.Click
        If fSetMatriculas(liModoBusca) Then
            o_CarregaMatriculas()
        End If
    End Sub
    ''' <summary>
    ''' A name search needs a non-blank argument and skips fSetMatriculas. o_CarregaMatriculas still
    ''' chooses number or name search from iTipoBusca.
    ''' </summary>
    Private Sub cmdBuscaNome_Click() Handles cmdBuscaNome.Click
        If Trim(txArgumento.Text) = "" Then
            CR77Lib.oErr.CR_Msg(429, vbInformation, "Crítica")
            txArgumento.SetFocus()
            Exit Sub
        End If
        o_CarregaMatriculas()
    End Sub

    ''' <summary>
    ''' After the privilege check and confirmation, calls ExcluiGeral with only the company code
    ''' set. Cancel is disabled before the question is asked. On success the action is audited, the
    ''' tree is rebuilt and the fields are cleared.
    ''' </summary>
    Private Sub cmdExclGeral_Click() Handles cmdExclGeral.Click
        If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.ConvExMd, crEXCLUIR, 0) Then Exit Sub
        On Error Resume Next
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbrCancela, CRToolBar80.crEnumTBBotaoStatus.tbrDesabilita)
        If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then Exit Sub
        Me.MousePointer = vbHourglass
        With oSauConv
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .ExcluiGeral()
            If .Retorno = 0 Then
                CR77Lib.oAudit.CR_Registra("Convocação/Individual/Exclusão Geral")
                o_CarregaMatriculas()
                Me.sLimpaTela()
            End If
        End With
        Me.MousePointer = vbDefault
    End Sub
    ''' <summary>
    ''' Configures the shared picklist PL1 for the given index and opens it. The chosen row comes
    ''' back in PL1_Change with the same index. Single quotes in company codes are doubled so the
    ''' SQL literal stays closed.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim lsSql As String = ""
        Dim lsSequencia As String = ""

        Me.MousePointer = vbHourglass
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Indice = Index
        Select Case Index
            Case 0

                PL1.Tipo = CRPLst80.crEnumTipoPickList.Normal
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                lsSql = "LOTACAO WHERE lotCodEmpresa='" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
                PL1.Sql = lsSql
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

            Case 1

                lsSequencia = ""
                ' Runs for any non-zero lCodPessoa, including -1. A sex result of 0 allows exmSexo
                ' 2 or 3, -1 adds no filter, and any other result allows 1 or 3.
                If lCodPessoa Then
                    Select Case CR77Lib.oModObj.CR_fGetSexo(lCodPessoa)
                        Case -1
                        Case 0 'MASCULINO
                            lsSequencia = " AND (exmSexo = 2 OR exmSexo = 3)"
                        Case Else 'FEMININO
                            lsSequencia = " AND (exmSexo = 1 OR exmSexo = 3)"
                    End Select
                End If

                PL1.Tipo = CRPLst80.crEnumTipoPickList.Normal
                PL1.Titulo = "Exames Médicos"
                PL1.Campo1 = "exmCodExameMedico"
                PL1.Campo2 = "exmDenominacao"
                PL1.Campo3 = "exmTipoExame"
                PL1.TituloCol3 = "Tipo Exame"

                ' From pack 24 onward, disabled exams are left out, with exmHabilitado 0 or Null
                ' counting as enabled.
                If CR77Lib.oModObj.fGetNroPackAtual() >= 24 Then
                    PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & Replace(CR77Lib.P_EmpExMed, "'", "''") & "' AND (exmHabilitado = 0 OR exmHabilitado Is Null)" & lsSequencia
                Else
                    PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & Replace(CR77Lib.P_EmpExMed, "'", "''") & "'" & lsSequencia
                End If
                PL1.SqlOrdCod = "ORDER BY exmCodExameMedico ASC"

            Case 2
                PL1.Tipo = CRPLst80.crEnumTipoPickList.Normal
                PL1.Titulo = "Ficha de Avaliação"
                ' DISTINCT is placed in the first column name so each ficha code appears once.
                PL1.Campo1 = "DISTINCT sfaCodFicha"
                PL1.Campo2 = "sfaDenomFicha"
                lsSql = "SAU_ESTRUT_FICHA_AVAL WHERE sfaCodEmpresa='" & Replace(CR77Lib.P_EmpExMed, "'", "''") & "'"
                PL1.Sql = lsSql
                PL1.SqlOrdCod = "ORDER BY sfaCodFicha ASC"
                PL1.SqlOrdAlfa = "ORDER BY sfaDenomFicha ASC"

            Case 7
                PL1.Tipo = CRPLst80.crEnumTipoPickList.Normal
                PL1.Titulo = "CNES"
                PL1.Campo1 = "codCNES"
                PL1.Campo2 = "NomeUnidade"
                PL1.Sql = "CAD_CNES WHERE (Habilitado Is Null OR Habilitado=0)"
                PL1.SqlOrdCod = "ORDER BY codCNES ASC"
                PL1.SqlOrdAlfa = "ORDER BY NomeUnidade ASC"
        End Select
        PL1.Ativa()
    End Sub
    Private Sub cmdReset_Click() Handles cmdReset.Click
        Dim lMtr As Integer
        ' Reloads the first matrícula. A result of zero or less leaves the start box and the
        ' search option unchanged.
        lMtr = CR77Lib.oModObj.CR_fGetMatrInicial(CR77LibLogin.HSIS.CodEmpresa, If(CR77Lib.P_InsNumMatr = 1, 0, liNroFilial), liNroFilial, sCodAgrupMatr, 0, True)
        If lMtr > 0 Then
            txMatrInicial.Text = CStr(lMtr)
            optBusca(0).Value = True
        End If
    End Sub
    ''' <summary>
    ''' Validates the fields, then saves in one of three ways. An alteration deletes the stored
    ''' convocation and writes it again. A plain inclusion writes one record. An occupational
    ''' inclusion can also convoke complementary exams. Each success rebuilds the tree and reloads
    ''' the record. An early exit from a check leaves lfModoEdicao as it was.
    ''' </summary>
    Private Sub sSalva()
        If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.ConvExMd, crGRAVAR, 0) Then Exit Sub
        On Error Resume Next
        With CR77Lib.oErr
            ' A person must be selected; -1 from an empty selector fails here with message 289.
            If lCodPessoa <= 0 Then
                .CR_Msg(289, vbCritical, "Crítica")
                Exit Sub
            End If
            If lfModoEdicao = 1 Then
                ' The exam code is required only for a new inclusion. In an alteration it comes
                ' from the clicked node.
                If Trim(txCodExameMedico.Text) = "" Then
                    .CR_Msg(24, vbCritical, "Crítica")
                    cmdPLst(1).SetFocus()
                    Exit Sub
                End If
            End If
            If VBLibrary.VB6Methods.IsDate6(Me.txeData.FormattedText) = False Then
                .CR_Msg(22, vbCritical, "Crítica")
                Me.txeData.SetFocus()
                Exit Sub
            Else
                ' The time is optional, but when present it must pass IsNumeric.
                If Me.txeHorario.Text <> "" Then
                    If VBLibrary.VB6Methods.IsNumeric6(Me.txeHorario.Text) = False Then
                        .CR_Msg(22, vbCritical, "Crítica")
                        Me.txeHorario.SetFocus()
                        Exit Sub
                    End If
                End If
            End If
            ' An occupational exam also needs a ficha code.
            If iTipoExame = 1 Then 'OCUPACIONAL
                If Trim(txCodFicha.Text) = "" Then
                    .CR_Msg(24, vbCritical, "Crítica")
                    cmdPLst(2).SetFocus()
                    Exit Sub
                End If
            End If
        End With

        Me.MousePointer = vbHourglass

        Dim lP_NroMatrExt As Integer = CR77Lib.oModObj.CR_fGetMatrExterna(lCodPessoa)
        CR77Lib.oAudit.CR_Registra("Convocação/Individual/Inclui/Edita/Matr:" & lP_NroMatrExt)

        'MODIFICACAO REFERENTE P/ RESOLVER O PROBLEMA QUANDO UMA ALTERACAO EM UMA
        'MATRICULA P/ UM TIPO DE EXAME ESPECIFICO GERAVA TODOS OS EXAMES P/ ESTA MATRICULA
        If lfModoEdicao <> 1 Then
            'Caso exista um EXAME Médico antes de incluir um 'novo',
            'deletar o anterior e incluir o novo
            If lfModoEdicao = 2 Then 'Mod alt
                ' The key loaded by sMostraTela, including the old date, is set on oSauConv again. The
                ' stored convocation is deleted first, and GravaReg2 then writes it again with the
                ' edited values. This is how a changed date, which is part of the key, gets saved.
                With oSauConv
                    .CodPessoa = lCodPessoa
                    .CodExameMedico = sCodExame
                    .DataExame = txeData.FormattedText
                End With
                ' Only a changed date can collide with another record. The new key is looked up,
                ' and if it exists the save aborts with message 15, leaving the stored record
                ' untouched.
                If VBLibrary.VB6VariantMethods.DateDiff6("d", vDataExame, txeData.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) <> 0 Then
                    If oSauConv.BuscaChave() Then
                        CR77Lib.oErr.CR_Msg(15, vbCritical, "Crítica") 'EXAME DE ORIGEM JA CADASTRADO ANTERIORMENTE
                        Me.MousePointer = vbDefault
                        Exit Sub
                    End If
                End If
                oSauConv.DataExame = vDataExame
                oSauConv.Exclui()
            End If

            GravaReg2()
            ' Any Retorno above 2 is shown as the message with that number.
            If oSauConv.Retorno > 2 Then CR77Lib.oErr.CR_Msg(oSauConv.Retorno, vbCritical, "Inclusão")
            If oSauConv.Retorno = 0 Then
                o_CarregaMatriculas()
                sMostraTela()
            End If
        Else
            'VERIFICACAO SE ALGUMA CONVOCACAO JA EXISTE
            With oSauConv
                .CodPessoa = lCodPessoa
                .CodExameMedico = sCodExame
                .DataExame = txeData.FormattedText
            End With
            ' An inclusion refuses a key that already exists and shows message 15.
            If oSauConv.BuscaChave() Then
                CR77Lib.oErr.CR_Msg(15, vbCritical, "Crítica") 'EXAME DE ORIGEM JA CADASTRADO ANTERIORMENTE
            ElseIf iTipoExame <> 1 Then
                GravaReg2()
                If oSauConv.Retorno > 2 Then CR77Lib.oErr.CR_Msg(oSauConv.Retorno, vbCritical, "Inclusão")
                If oSauConv.Retorno = 0 Then
                    o_CarregaMatriculas()
                    sMostraTela()
                End If
            Else 'exame de periodicidade com cargo especifico
                ' For an occupational exam, the user is asked about complementary exams. Any
                ' answer other than Yes saves only this convocation.
                If CR77Lib.oErr.CR_Msg(605, 292, "Confirmação") <> vbYes Then
                    GravaReg2()
                    If oSauConv.Retorno > 2 Then CR77Lib.oErr.CR_Msg(oSauConv.Retorno, vbCritical, "Inclusão")
                    If oSauConv.Retorno = 0 Then
                        o_CarregaMatriculas()
                        sMostraTela()
                    End If
                Else
                    GravaReg2()
                    If oSauConv.Retorno > 2 Then CR77Lib.oErr.CR_Msg(oSauConv.Retorno, vbCritical, "Inclusão")
                    If oSauConv.Retorno <> 0 Then
                        Me.MousePointer = vbDefault
                        Exit Sub
                    End If
                    'EXAME OCUPACIONAL PROGRAMADO
                    'LIMPA TIPO EXAME COM PERIODICIDADE E FICHA (CARGO ESPECIFICO)
                    iTipoExame = 0
                    ' iTipoExame was zeroed just above, so GravaReg2 writes the complementary
                    ' convocations with occupational type 0 and no ficha. lTpCnvQry is the chosen
                    ' occupational type, starting at 1. Type 1 selects exams flagged
                    ' ComplPartExAdm, 2 selects ComplPartExDem, 3 and 5 select ComplPartExPer, and
                    ' 4 selects ComplPartExRet.
                    Dim lTpCnvQry As Short = CShort((1 + cbTpExmOcup.ListIndex))


                    With oSauMpExInd
                        .BD = CR77LibLogin.HSIS.BDConexao
                        .TipoBanco = CR77LibLogin.HSIS.BDClasse
                        .CodPessoa = lCodPessoa
                        .TotalSet = True

                        ' Each individual exam of the person that is not occupational and carries
                        ' the flag for lTpCnvQry is convoked with the same date, time and place.
                        ' sCodExame is overwritten with each exam code.
                        .MontaSet(CR77Lib.P_EmpExMed, lCodPessoa)
                        Do While .Retorno = 0
                            If .TipoExame <> 1 Then
                                If lTpCnvQry = 1 Then
                                    If .ComplPartExAdm = 1 Then
                                        sCodExame = .CodExameMedico

                                        GravaReg2()

                                    End If
                                ElseIf lTpCnvQry = 2 Then
                                    If .ComplPartExDem = 1 Then
                                        sCodExame = .CodExameMedico

                                        GravaReg2()

                                    End If
                                ElseIf lTpCnvQry = 3 Then
                                    If .ComplPartExPer = 1 Then
                                        sCodExame = .CodExameMedico

                                        GravaReg2()

                                    End If

                                ElseIf lTpCnvQry = 4 Then
                                    If .ComplPartExRet = 1 Then
                                        sCodExame = .CodExameMedico

                                        GravaReg2()

                                    End If

                                ElseIf lTpCnvQry = 5 Then
                                    If .ComplPartExPer = 1 Then
                                        sCodExame = .CodExameMedico

                                        GravaReg2()

                                    End If
                                End If
                            End If
                            .LeProximo()
                        Loop
                    End With

                    'AGORA VERIFICA SE HA EXAMES NA LOTACAO E CONVOCA AS
                    iNroFilPes = CR77Lib.oModObj.CR_fGetFilialPessoa(lCodPessoa)
                    ' The person's filial, lotação and cargo drive the lotação-based lookup below.
                    sCodLotPes = CR77Lib.oModObj.CR_fGetCodLotPessoa(lCodPessoa)
                    sCodCargo = CR77Lib.oModObj.CR_f76GetCodCargoPessoa(lCodPessoa)

                    Dim iTotQuebras As Short
                    Dim iNroPos() As Short
                    Dim iLpQueb As Short
                    Dim iLpCargo As Short

                    Dim iLpFil As Short

                    ' With zero breaks no lotação prefix can be built, so message 606 is shown and
                    ' nothing more is convoked. The convocations already written are kept.
                    iTotQuebras = CR77Lib.oModObj.CR_f76LotacaoNroQuebras()
                    If iTotQuebras = 0 Then
                        CR77Lib.oErr.CR_Msg(606, vbCritical, "Crítica")
                    Else
                        ' ReDim gives indices 0 to iTotQuebras, and index 0 is unused. The
                        ' positions are stored in reverse: with 3 breaks, iNroPos(1) holds break
                        ' 3, iNroPos(2) holds break 2 and iNroPos(3) holds break 1.
                        ReDim iNroPos(iTotQuebras)
                        For iLpQueb = 1 To iTotQuebras
                            iNroPos(iLpQueb) = CR77Lib.oModObj.CR_f76LotacaoNroPosicoes(CShort(iTotQuebras - iLpQueb + 1))
                        Next iLpQueb

                        With oSauMpExm
                            .BD = CR77LibLogin.HSIS.BDConexao
                            .TipoBanco = CR77LibLogin.HSIS.BDClasse
                            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa

                            ' Every combination is queried: the person's filial and then filial 0,
                            ' each lotação prefix, and the person's cargo and then cargo "0". With
                            ' 3 breaks that makes 2 × 3 × 2 = 12 queries.
                            For iLpFil = 1 To 2
                                .NroFilial = If(iLpFil = 1, iNroFilPes, 0)
                                For iLpQueb = 1 To iTotQuebras
                                    ' Left cuts the person's lotação code to the prefix length for
                                    ' this break level.
                                    .CodLotacao = Strings.Left(sCodLotPes, iNroPos(iLpQueb))
                                    For iLpCargo = 1 To 2
                                        .CodCargo = If(iLpCargo = 1, sCodCargo, "0")
                                        .TotalSet = False
                                        .ExclExMed = 1
                                        .MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)
                                        Do While .Retorno = 0
                                            ' Uses the same selection as the individual-exam loop
                                            ' above. GravaReg2 skips any key that BuscaChave
                                            ' already finds, so an exam found at several levels is
                                            ' saved once for this date.
                                            If .TipoExame <> 1 Then
                                                If lTpCnvQry = 1 Then
                                                    If .ComplPartExAdm = 1 Then
                                                        sCodExame = .CodExameMedico

                                                        GravaReg2()

                                                    End If
                                                ElseIf lTpCnvQry = 2 Then
                                                    If .ComplPartExDem = 1 Then
                                                        sCodExame = .CodExameMedico

                                                        GravaReg2()

                                                    End If
                                                ElseIf lTpCnvQry = 3 Then
                                                    If .ComplPartExPer = 1 Then
                                                        sCodExame = .CodExameMedico

                                                        GravaReg2()

                                                    End If

                                                ElseIf lTpCnvQry = 4 Then
                                                    If .ComplPartExRet = 1 Then
                                                        sCodExame = .CodExameMedico

                                                        GravaReg2()

                                                    End If

                                                ElseIf lTpCnvQry = 5 Then
                                                    If .ComplPartExPer = 1 Then
                                                        sCodExame = .CodExameMedico

                                                        GravaReg2()

                                                    End If

                                                End If
                                            End If
                                            .LeProximo()
                                        Loop
                                    Next iLpCargo
                                Next iLpQueb
                            Next iLpFil

                        End With
                        ' sMostraTela then shows the convocation keyed by the last exam code
                        ' assigned to sCodExame. That is not necessarily the exam the user
                        ' entered.
                        o_CarregaMatriculas()
                        sMostraTela()
                    End If
                End If
            End If

        End If
        ' Reached after every path that does not exit early, including the duplicate message in an
        ' inclusion. It returns the toolbar and the mode to idle.
        sSetBotoesEdit(False)
        Me.MousePointer = vbDefault
        lfModoEdicao = 0
    End Sub
    ''' <summary>
    ''' Copies the screen into oSauConv under lCodPessoa, sCodExame and the typed date, and writes
    ''' it only when BuscaChave finds no record with that key. vDataExame takes the typed date so
    ''' later deletes and reloads use it. Mode 2 saves with argument 1, because sSalva has already
    ''' deleted the old record; other modes pass lfModoEdicao as it is.
    ''' </summary>
    Private Sub GravaReg2()
        ' Salva o item Exame médico do Paciente
        With oSauConv
            .CodPessoa = lCodPessoa
            .CodExameMedico = sCodExame
            .DataExame = txeData.FormattedText
            vDataExame = txeData.FormattedText
            If iTipoExame = 1 Then 'Tipo Ocupacional
                .TipoExameOcup = cbTpExmOcup.ListIndex + 1
                .CodFicha = txCodFicha.Text
            Else
                .TipoExameOcup = 0
                .CodFicha = ""
            End If
            .HoraExame = txeHorario.Text
            .LocalExame = txLocal.Text
            .codCNES = txUnidade.Text
            .Observacao = txObserv.Text
            If lfModoEdicao = 2 Then
                If Not .BuscaChave() Then
                    .Salva(1)
                End If
            Else
                If Not .BuscaChave() Then
                    .Salva(lfModoEdicao)
                End If
            End If
        End With
    End Sub
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, vbCritical, "Seleção de Matrícula", Tipo)
    End Sub

    ''' <summary>
    ''' A successful selection stores the person and the agrupamento both in the form and in O_SAU.
    ''' A failed selection sets -1, which blocks saving.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        VBLibrary.VB6Methods.DoEvents6()
        If Status Then
            lCodPessoa = CRMATR1.CR_oCodPessoa
            O_SAU.P_cieCodPessoa = lCodPessoa
            O_SAU.P_cieCodAgrupMatr = CRMATR1.CR_oCodAgrupMatr
        Else
            lCodPessoa = -1
            O_SAU.P_cieCodPessoa = lCodPessoa
        End If
    End Sub

    ''' <summary>
    ''' Dispatches toolbar buttons by key. Errors are shown, and control resumes at L5 to restore
    ''' the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.ConvExMd, crGRAVAR, 0) Then Exit Sub
                ' lfLoading stays True while the fields are emptied, so their Change handlers do
                ' not switch to mode 2 before mode 1 is set.
                lfLoading = True
                Me.frConvoc.Enabled = True
                ' A person already chosen is kept. Otherwise the selector is reset and unlocked
                ' for a new choice.
                If lCodPessoa <= 0 Then
                    Me.CRMATR1.CR_Reset()
                    Me.CRMATR1.CR_iBloqueado = False
                End If
                cmdPLst(1).Enabled = True
                Me.txeData.Enabled = True
                txCodFicha.Text = ""
                txCodExameMedico.Text = ""
                lblDenom.Caption = ""
                txeData.Text = ""
                txeHorario.Text = ""
                txLocal.Text = ""
                txObserv.Text = ""
                txUnidade.Text = ""
                cbTpExmOcup.Visible = False
                txCodFicha.Visible = False
                lblCodFicha.Visible = False
                lblTpExame.Visible = False
                cmdPLst(2).Visible = False
                lfModoEdicao = 1
                sSetBotoesEdit(True)

                lfLoading = False
            Case "SALVA"
                sSalva()
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.ConvExMd, crEXCLUIR, 0) Then Exit Sub
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbrCancela, CRToolBar80.crEnumTBBotaoStatus.tbrDesabilita)
                If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then Exit Sub
                Me.MousePointer = vbHourglass
                With oSauConv
                    ' Deletes the convocation whose key was last stored by LWMatr_NodeClick or
                    ' GravaReg2.
                    .CodPessoa = lCodPessoa
                    .CodExameMedico = sCodExame
                    .DataExame = vDataExame
                    .Exclui()
                    If .Retorno = 0 Then
                        Dim lMtr As Integer
                        lMtr = CR77Lib.oModObj.CR_fGetMatrExterna(lCodPessoa)
                        CR77Lib.oAudit.CR_Registra("Convocação/Individual/Exclui/Matr:" & lMtr)

                        o_CarregaMatriculas()
                        sLimpaTela()
                    End If
                End With
                Me.MousePointer = vbDefault
            Case "CANCELA"
                ' Cancelling an inclusion clears the screen. Cancelling an alteration reloads the
                ' stored record, discarding the edits.
                If lfModoEdicao = 1 Then
                    sLimpaTela()
                Else
                    sMostraTela()
                End If
                sSetBotoesEdit(False)
                lfModoEdicao = 0
            Case "IMPRIME"
                'Verificando os privilégios de usuários para este objeto
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.ConvExMd, crIMPRIMIR, 0) Then
                    Exit Sub
                End If
                Me.MousePointer = vbHourglass
                f76CEMConvocImprime.Show(0, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                Me.Refresh()
                Me.MousePointer = vbDefault
        End Select
L5:
        Me.MousePointer = vbDefault
        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume L5
    End Sub

    ''' <summary>
    ''' Connects the three record objects to the session database and sets the default search
    ''' options. It also reads the saved block size, fills the filial, occupational type and person
    ''' type combos, and starts the person selector. lfLoading is True throughout, so the handlers
    ''' fired by these settings do not search. The single search runs at the end, after the form is
    ''' shown, and the form is unloaded if the selector cannot start.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon

        Dim sOpt As String = ""

        Me.Top = 45
        Me.Left = 45
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")
        lfLoading = True

        oSauConv.BD = CR77LibLogin.HSIS.BDConexao
        oSauConv.TipoBanco = CR77LibLogin.HSIS.BDClasse

        oSauMpExInd.BD = CR77LibLogin.HSIS.BDConexao
        oSauMpExInd.TipoBanco = CR77LibLogin.HSIS.BDClasse

        oSauMpExm.BD = CR77LibLogin.HSIS.BDConexao
        oSauMpExm.TipoBanco = CR77LibLogin.HSIS.BDClasse

        ' A missing scnCodCNES column in SAU_CONVOCACAO is only reported; loading continues.
        If CR77Lib.oModObj.CR_f77ExisteColunaTabela("SAU_CONVOCACAO", "scnCodCNES") = False Then
            VBLibrary.VB6Methods.MsgBox6("Por favor, execute o serviço de atualização 703", vbCritical, "Crítica")
        End If


        optBusca(0).Value = True 'PRIMEIRO BLOCO
        optArgNome(0).Value = True 'NO INICIO DO NOME
        opOrdem(1).Value = True
        iTipoBusca = 0 '0-> NUMEROS
        lblArgIni.Caption = ""
        lblNomeLotacao.Caption = ""
        lblDenom.Caption = ""
        lCodPessoa = -1
        O_SAU.P_cieCodPessoa = -1

        With CR77Lib.oRegistry
            .CR_HKEY = crHKEY_CURRENT_USER
            .CR_PermanentKey = "SOFTWARE"
            .CR_SubKey = "Mitadex\" & CR77LibLogin.HSIS.VERSAO
            sOpt = .CR_LeValor("Opcoes", "TamBlocoBusca")
        End With
        ' A missing or non-numeric saved size falls back to 100.
        If VBLibrary.VB6Methods.IsNumeric6(sOpt) = False Then sOpt = "100"
        Me.txQuantos.Text = CStr(Val(sOpt))

        If CR77Lib.P_InsNumMatr = 1 Then
            CR77Lib.oModObj.CR_sCarregaFiliais(Me.cbFilial, 1)
        Else
            CR77Lib.oModObj.CR_sCarregaFiliais(Me.cbFilial, 0)
        End If
        O_SAU.T_sCarregaTpExmOcup(Me.cbTpExmOcup)
        ' When a non-empty code comes back it is used directly, and the person type combo is left
        ' empty and disabled.
        sCodAgrupMatr = CR77Lib.oModObj.CR_fUnicoAgrupMatr()
        If sCodAgrupMatr <> "" Then
            Me.cbTpPess.ListIndex = -1
            Me.cbTpPess.Enabled = False
        Else
            CR77Lib.oModObj.CR_sCarregaTpPess(Me.cbTpPess, 4)
        End If

        With CRLibMatric.MATRIC
            .Cadastro = crFuncionario
            .Pessoa = crFisica
            .Situacao = crSemRestricao
            .PermiteSelecao = False
        End With
        ' The selector starts locked. Only the Include action unlocks it, and only when no person
        ' is chosen.
        If CRLibMatric.CR_fStartMATRIC(Me.CRMATR1) Then
            Me.CRMATR1.CR_iBloqueado = True

            Me.Show(0, Nothing)
            VBLibrary.VB6Methods.DoEvents6()
            cmdBusca_Click()
            lfLoading = False
            VBLibrary.VB6Methods.DoEvents6()
        Else
            VBLibrary.VB6Methods.Unload6(Me)
        End If
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        Me.MousePointer = vbHourglass

        Me.MousePointer = vbDefault

    End Sub
    ''' <summary>
    ''' Any click clears the screen and ends editing. Only exam nodes, whose tag starts with "%", go
    ''' on to load a record. Trace for tag "%D@AB$57": "@" is at position 3, so the date is Mid(tag,
    ''' 2, 1) = "D". "$" is at 6, so the code is Mid(tag, 4, 2) = "AB", and the person is Mid(tag,
    ''' 7) = 57.
    ''' </summary>
    Private Sub LWMatr_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles LWMatr.NodeClick
        On Error Resume Next

        Dim liPos1 As Short
        sLimpaTela()
        sSetBotoesEdit(False)
        lfModoEdicao = 0

        If Strings.Left(Node.Tag, 1) <> "%" Then
            Exit Sub
        End If

        If Strings.Left(Node.Tag, 1) = "%" Then
            liPos1 = 1
            '%DATA@CODEXAME$CODPESSOA
            Dim liPos2 As Short = InStr(2, Node.Tag, "@", CompareMethod.Binary)
            ' The date text is reformatted as dd/mm/yyyy before it becomes part of the key.
            vDataExame = VBLibrary.VB6Methods.Format6(Mid(Node.Tag, liPos1 + 1, liPos2 - 1 - liPos1), "dd/mm/yyyy")
            liPos1 = liPos2
            liPos2 = InStr(2, Node.Tag, "$")
            sCodExame = Mid(Node.Tag, liPos1 + 1, liPos2 - 1 - liPos1)
            liPos1 = liPos2
            lCodPessoa = CInt(Mid(Node.Tag, liPos1 + 1))
            sMostraTela()
        End If
    End Sub
    ''' <summary>
    ''' Order option 0 disables the next-block search option. Outside loading, the list is rebuilt
    ''' in the new order.
    ''' </summary>
    Private Sub opOrdem_Click(ByRef Index As Short)
        If opOrdem(0).Value Then
            optBusca(1).Enabled = False
        Else
            optBusca(1).Enabled = True
        End If
        If Not lfLoading Then
            If Me.fSetMatriculas(liModoBusca) Then o_CarregaMatriculas()
        End If

    End Sub
    Private Sub optArgNome_Click(ByRef Index As Short)
        If Me.optArgNome(0).Value Then
            iModoNome = 0
        Else
            iModoNome = 1
        End If
    End Sub
    ''' <summary>
    ''' optBusca(0) sets liModoBusca to 0, optBusca(1) to 1, and any other option to 2.
    ''' </summary>
    Private Sub optBusca_Click(ByRef Index As Short)
        'ESSA OPÇÂO CONTROLA O TIPO DE BUSCAR PRIMEiRO BLOCO OU MATRÍCULA
        If Me.optBusca(0).Value Then 'Primeiro bloco
            liModoBusca = 0
        ElseIf optBusca(1).Value Then 'proximo bloco
            liModoBusca = 1
        Else
            liModoBusca = 2
        End If
    End Sub

    ''' <summary>
    ''' Receives the picklist result for the index set in cmdPLst_Click. On cancel, only the lotação
    ''' filter is cleared. Choosing a lotação restarts the search at the first block. Choosing an
    ''' exam takes its type from the third column and shows the occupational fields when that type
    ''' is 1.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Not Status Then
            Select Case Indice
                Case 0
                    txCodLotacao.Text = ""
                    lblNomeLotacao.Caption = ""
                    sCodLotacao = ""
            End Select
            Me.MousePointer = vbDefault
        Else
            Select Case Indice
                Case 0            'LOTACAO
                    txCodLotacao.Text = PL1.Retorno1
                    lblNomeLotacao.Caption = PL1.Retorno2
                    sCodLotacao = PL1.Retorno1
                    optBusca(0).Value = True
                    cmdBusca_Click()
                Case 1
                    txCodExameMedico.Text = PL1.Retorno1
                    lblDenom.Caption = PL1.Retorno2
                    sCodExame = txCodExameMedico.Text
                    iTipoExame = PL1.Retorno3

                    If iTipoExame = 1 Then 'OCUPACIONAL
                        cbTpExmOcup.Visible = True
                        cbTpExmOcup.ListIndex = 0
                        txCodFicha.Visible = True
                        lblCodFicha.Visible = True
                        cmdPLst(2).Visible = True
                    Else
                        cbTpExmOcup.Visible = False
                        txCodFicha.Visible = False
                        lblCodFicha.Visible = False
                        cmdPLst(2).Visible = False
                        txCodFicha.Text = ""
                    End If

                Case 2
                    txCodFicha.Text = PL1.Retorno1
                Case 7
                    ' A CNES pick fills the unit code and puts the unit name into the place field.
                    txUnidade.Text = PL1.Retorno1
                    txLocal.Text = PL1.Retorno2
            End Select
            Me.MousePointer = vbDefault
        End If
    End Sub
    ''' <summary>
    ''' Picklist errors go to the common handler, and the pointer set by cmdPLst_Click is restored.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = vbDefault
    End Sub
    ''' <summary>
    ''' Tab 1 selects number search and tab 2 name search. Other tabs leave iTipoBusca unchanged.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        If Me.SSTab1.Tab = 1 Then
            iTipoBusca = 0
        ElseIf Me.SSTab1.Tab = 2 Then
            iTipoBusca = 1
        End If
    End Sub
    ''' <summary>
    ''' Keys in this list are discarded by setting KeyAscii to 0, so they never reach the name
    ''' argument.
    ''' </summary>
    Private Sub txArgumento_KeyPress(ByRef KeyAscii As Short) Handles txArgumento.KeyPress
        Select Case VBLibrary.VB6VariantMethods.Chr6(KeyAscii)
            Case ",", ";", "*", "%", "\", "|", "#", "_", "&"
                Beep()
                Beep()
                KeyAscii = 0
        End Select
    End Sub
    ''' <summary>
    ''' Follows the same edit rule as cbTpExmOcup_Click.
    ''' </summary>
    Private Sub txCodFicha_Change() Handles txCodFicha.Change
        If Not lfLoading Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txeData_Change() Handles txeData.Change
        If Not lfLoading Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txeHorario_Change() Handles txeHorario.Change
        If Not lfLoading Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txLocal_Change() Handles txLocal.Change
        If Not lfLoading Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            sSetBotoesEdit(True)
        End If
    End Sub
    ''' <summary>
    ''' Clicking the place field empties the unit code filled by the CNES picklist. Outside loading,
    ''' that change also counts as an edit.
    ''' </summary>
    Private Sub txLocal_Click() Handles txLocal.Click
        txUnidade.Text = ""
    End Sub
    Private Sub txObserv_Change() Handles txObserv.Change
        If Not lfLoading Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            sSetBotoesEdit(True)
        End If
    End Sub
    ''' <summary>
    ''' Every change, including the one made by Form_Load, writes the text as "TamBlocoBusca" under
    ''' "Opcoes", the name Form_Load reads. Errors are ignored.
    ''' </summary>
    Private Sub txQuantos_Change() Handles txQuantos.Change
        Dim lsVal As String = ""
        On Error Resume Next

        lsVal = Me.txQuantos.Text
        With CR77Lib.oRegistry
            .CR_HKEY = 1
            .CR_PermanentKey = "SOFTWARE"
            .CR_SubKey = "Mitadex\" & CR77LibLogin.HSIS.VERSAO
            .CR_GravaValor("Opcoes", "TamBlocoBusca", lsVal)
        End With
    End Sub
    ''' <summary>
    ''' Also reached when a CNES is picked or the place field is clicked, so those actions count as
    ''' edits too.
    ''' </summary>
    Private Sub txUnidade_Change() Handles txUnidade.Change
        If Not lfLoading Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            sSetBotoesEdit(True)
        End If
    End Sub
End Class
