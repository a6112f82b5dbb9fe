' Event handlers of a form that records one medical exam of one person: it opens empty for insert
' or filled from a stored record according to O_SAU.P_expModoAbre, lets the user pick codes
' through the shared picklist PL1, and saves through oExMdPes. A lookup starts in cmdPLst_Click,
' which builds PL1's query for a button index, and ends in PL1_Change or PL1_TrapError, which read
' the same index and restore the mouse pointer. Edit handlers share lfModoEdicao (0 none, 1 new, 2
' changed) and the lfLoading/lfTbVz guard, which keeps changes made by the code itself from
' marking the record as changed. The save and cancel toolbar actions and Form_QueryUnload act on
' lfModoEdicao, and the customer ID CST0080 turns on extra fields, tabs and checks across the
' form.
Partial Friend Class f76ExamePorColabEditaNew
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Sets up the shared picklist PL1 for lookup button Index and opens it with Ativa. PL1_Change
    ''' later receives the same Index, so its cases must keep matching these. The hourglass set here
    ''' is reset by PL1_Change or PL1_TrapError, not by this method.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim sSql As String
        Dim sSqlExmMed As String

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' The picklist queries the same database connection and database class as the rest of the
        ' form.
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Indice = Index
        Select Case Index

            Case 0 ' Exames médicos
                ' The sex filter is added only when a person is set and CR_fGetSexo returns
                ' something other than -1; otherwise every exam of the company is listed.
                sSqlExmMed = ""
                If O_SAU.P_expCodPessoa <> 0 Then
                    Dim iSexo As Short = oModObj.CR_fGetSexo(O_SAU.P_expCodPessoa)
                    If iSexo <> -1 Then
                        ' Sex 0 keeps exams with exmSexo 2 or 3 and any other value keeps 1 or 3,
                        ' so exams with exmSexo 3 appear in both cases.
                        If iSexo = 0 Then
                            sSqlExmMed = " AND (exmSexo = 2 OR exmSexo = 3)"
                        Else
                            sSqlExmMed = " AND (exmSexo = 1 OR exmSexo = 3)"
                        End If
                    End If
                End If
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstTabela
                PL1.Titulo = "Exames Médicos"
                PL1.Campo1 = "exmCodExameMedico"
                PL1.Campo2 = "exmDenominacao"
                ' Column 3 carries the raw exmTipoExame, which PL1_Change reads back as Retorno3
                ' to choose which frames and tabs to show.
                PL1.Campo3 = "exmTipoExame"
                PL1.TituloCol3 = "Tipo Exame"
                ' The description column is an SQL expression in the database's dialect: nested
                ' IIF for Access, CASE for SQL Server and Oracle. Any other class leaves Campo4
                ' unset, and the CASE form gives no text for a type outside 1 to 5.
                If HSIS.BDClasse = enumTipoClasseADO.clsADOAccess Then
                    PL1.Campo4 = "IIF(exmTipoExame = 1, 'Ocupacional',IIF(exmTipoExame = 2, 'Quadro I',IIF(exmTipoExame = 3, 'Quadro II',IIF(exmTipoExame = 4, 'Outros Tipos',IIF(exmTipoExame = 5, 'Audiométrico')))))"
                    PL1.TituloCol4 = "Descrição"
                ElseIf HSIS.BDClasse = enumTipoClasseADO.clsADOSQLServer Or HSIS.BDClasse = enumTipoClasseADO.clsADOOracle Then
                    PL1.Campo4 = "case when exmTipoExame = 1 then 'Ocupacional' when exmTipoExame = 2 then 'Quadro I' when exmTipoExame = 3 then 'Quadro II'  when exmTipoExame = 4 then 'Outros Tipos'  when exmTipoExame = 5 then 'Audiométrico' end"
                    PL1.TituloCol4 = "Descrição"
                End If

                ' From pack 24 on, disabled exams (exmHabilitado neither 0 nor Null) are left out
                ' of the list.
                If oModObj.fGetNroPackAtual >= 24 Then ' CODCUSTOM: V60
                    ' Doubling each single quote keeps the company code inside one SQL literal.
                    ' With P_EmpExMed 01, pack 24 and sex 0, the final text is EXAME_MEDICO WHERE
                    ' exmCodEmpresa='01' AND (exmHabilitado = 0 OR exmHabilitado Is Null) AND
                    ' (exmSexo = 2 OR exmSexo = 3).
                    sSql = "EXAME_MEDICO WHERE exmCodEmpresa='" & Replace(P_EmpExMed, "'", "''") & "' AND (exmHabilitado = 0 OR exmHabilitado Is Null)"
                Else
                    sSql = "EXAME_MEDICO WHERE exmCodEmpresa='" & Replace(P_EmpExMed, "'", "''") & "'"
                End If
                sSql = sSql & sSqlExmMed
                ' The query text starts at the table name; the two ORDER BY clauses, by code and
                ' by name, are given to PL1 separately.
                PL1.Sql = sSql
                PL1.SqlOrdCod = "ORDER BY exmCodExameMedico ASC"
                PL1.SqlOrdAlfa = "ORDER BY exmDenominacao ASC"
            Case 1 ' Tipos de Parecer
                ' Command-type picklists get only a title and a table name here, with no columns
                ' or ordering.
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstComando 'Tipos de Parecer (global)
                PL1.Titulo = "Tipos de Parecer"
                ' The option is placed as it is inside IN (...); an empty option lists the whole
                ' PARECMED table.
                If O_SAU.O_Opcoes.PareceresMedicos <> "" Then
                    PL1.Sql = "PARECMED WHERE cadCodDetAssunto IN (" & O_SAU.O_Opcoes.PareceresMedicos & ")"
                Else
                    PL1.Sql = "PARECMED"
                End If
            Case 2 ' Lotação
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstTabela 'Lotação
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                ' Only lotações with lotHabilitado = 0 in the company P_EmpLotac are listed;
                ' unlike the other lists, a Null flag does not pass.
                sSql = "LOTACAO WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
                PL1.Sql = sSql
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
            Case 3 ' Exame Diagnóstico
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstComando 'Exame Diagnóstico
                PL1.Titulo = "Tabela Procedimentos Diagnósticos"
                PL1.Sql = "PROCDIAG"
            Case 5 ' Empresas
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstTabela
                PL1.Titulo = "Empresas"
                PL1.Campo1 = "empCodEmpresa"
                PL1.Campo2 = "empRazaoSocial"
                ' Every company is listed, with ordering by code only.
                PL1.Sql = "EMPRESA"
                PL1.SqlOrdCod = "ORDER BY empCodEmpresa ASC"
            Case 6 ' Filiais
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstTabela
                PL1.Titulo = "Filiais"
                PL1.Campo1 = "filNroFilial"
                PL1.Campo2 = "filNomeFilial"
                ' Filiais follow the company code currently in txCodEmpresa, so picking a company
                ' first narrows this list; an empty field searches for filCodEmpresa=''.
                PL1.Sql = "FILIAL WHERE filCodEmpresa='" & Replace(txCodEmpresa.Text, "'", "''") & "' AND (filHabilitado Is Null OR filHabilitado = 0)"
                PL1.SqlOrdCod = "ORDER BY filNroFilial ASC"
            Case 7 ' CNES
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstTabela
                PL1.Titulo = "CNES"
                PL1.Campo1 = "codCNES"
                PL1.Campo2 = "NomeUnidade"
                ' CNES units are listed when their flag is 0 or Null.
                PL1.Sql = "CAD_CNES WHERE (Habilitado Is Null OR Habilitado=0)"
                PL1.SqlOrdCod = "ORDER BY codCNES ASC"
                PL1.SqlOrdAlfa = "ORDER BY NomeUnidade ASC"
        End Select
        ' Ativa uses whatever properties were set above; the pick arrives later through PL1's
        ' Change event.
        PL1.Ativa()

    End Sub
    ''' <summary>
    ''' Toolbar actions: SAI closes the form, SALVA validates and stores the exam, CANCELA drops the
    ''' edits. A runtime error goes to Trata_Erro, which reports it and resumes at Saida so the
    ''' pointer is reset.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim her As Short

        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "SAI"
                ' Unloading passes through Form_QueryUnload, which offers to save while
                ' lfModoEdicao is not 0.
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "SALVA"
                ' Only a new (1) or changed (2) record is saved.
                If lfModoEdicao = 0 Then Exit Sub
                ' The inclusion privilege is checked for both new and changed records.
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.ExMedIndiv, CRSegMgr80.crEnumPrivilegios.crAcesIncluir, 0) = False Then Exit Sub

                ' An exam code and a valid exam date are required; each failure shows its message
                ' number and stops before anything is stored.
                If Trim(Me.txCodExameMedico.Text) = "" Then
                    oErr.CR_Msg(13, 16, "Crítica")
                    Exit Sub
                End If
                If Not VBLibrary.VB6Methods.IsDate6(Trim(Me.txeData.FormattedText)) Then
                    oErr.CR_Msg(22, 16, "Crítica")
                    Me.txeData.SetFocus()
                    Exit Sub
                End If
                ' Only CST0080 shows the due date, which must not pass the exam maps.
                If HSIS.CustomID = "CST0080" AndAlso VBLibrary.VB6Methods.IsDate6(Me.txeDataVecto.FormattedText) Then
                    If Not fControleVencimento() Then Exit Sub
                End If

                ' The hourglass set here is reset at Saida, also after an error; the early exits
                ' above leave the pointer as it was.
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oExMdPes
                    .CodPessoa = O_SAU.P_expCodPessoa
                    .CodExameMedico = Me.txCodExameMedico.Text
                    .DataExame = Me.txeData.FormattedText
                    ' Optional dates are stored as empty strings when the field does not hold a
                    ' valid date.
                    .DataVecto = If(VBLibrary.VB6Methods.IsDate6(Me.txeDataVecto.FormattedText), Me.txeDataVecto.FormattedText, "")
                    ' The combo is 0-based and the stored type 1-based, as sMostraTela reads it.
                    .TipoExameOcup = Me.cbTpExmOcup.ListIndex + 1
                    ' Each option group is stored as the 1-based position of its chosen option,
                    ' 0 when none is chosen.
                    .InterCpl = fOpcao(opInterpr, 3)
                    .ExameRefSeq = fOpcao(opRef, 3)
                    .ResNorAlt = fOpcao(opNor, 2)
                    .ResEstAgr = fOpcao(opEst, 2)
                    .ResOcupNaoOcup = fOpcao(opOcup, 2)
                    .ReTesteCompl = fOpcao(opReTesteCompl, 2)
                    .Parecer = Me.txParecer.Text
                    .MatBiologico = Me.txMaterialBiologico.Text
                    .Analise = Me.txAnalise.Text
                    ' A cost that is not numeric is stored as 0.
                    .CustoExame = If(VBLibrary.VB6Methods.IsNumeric6(Me.txCustoExame.Text), CDbl(Me.txCustoExame.Text), 0)
                    .CodEmpresa = Me.txCodEmpresa.Text
                    ' Val reads leading digits only, so 12a gives 12 and text with no leading
                    ' digits gives 0.
                    .NroFilial = Val(Me.txNroFilial.Text)
                    .CodLotacao = Me.txCodLotacao.Text
                    .NroMatrExterno = Val(Me.txNroMatric.Text)
                    .NroRegistro = Val(Me.txNroRegistro.Text)
                    ' The note is stored in six parts of 250 characters, joined by sMostraTela.
                    .Observacao = Mid(Me.txObservacao.Text, 1, 250)
                    ' Mid past the end returns an empty string, so a 600-character note fills
                    ' parts of 250, 250 and 100 characters and leaves three empty; text after
                    ' character 1500 is not stored.
                    .Observacao1 = Mid(Me.txObservacao.Text, 251, 250)
                    .Observacao2 = Mid(Me.txObservacao.Text, 501, 250)
                    .Observacao3 = Mid(Me.txObservacao.Text, 751, 250)
                    .Observacao4 = Mid(Me.txObservacao.Text, 1001, 250)
                    .Observacao5 = Mid(Me.txObservacao.Text, 1251, 250)
                    .IdRelRisco = Me.chkIdRelRisco.Value
                    .DtIniMonitoracao = If(VBLibrary.VB6Methods.IsDate6(Me.txedtIniMonitoracao.FormattedText), Me.txedtIniMonitoracao.FormattedText, "")
                    .DtFimMonitoracao = If(VBLibrary.VB6Methods.IsDate6(Me.txedtFimMonitoracao.FormattedText), Me.txedtFimMonitoracao.FormattedText, "")
                    .ESProcRealizado = Me.txProcRealizado.Text
                    .ESCodCNES = Me.txUnidade.Text
                    .ObsProcMedTerap = Me.txObsProcMedTerap.Text
                    ' These fields are assigned only for CST0080, whose screen is the only one
                    ' showing them.
                    If HSIS.CustomID = "CST0080" Then
                        ' The return combo holds four items filled in Form_Load, so this stores 1
                        ' to 4.
                        .RetornoExm = Me.cbTpRetorno.ListIndex + 1
                        ' Procedures and ASO notes are split into six 250-character parts in the
                        ' same way as the note above.
                        .ProcMedicos1 = Mid(Me.txProcMedicos.Text, 1, 250)
                        .ProcMedicos2 = Mid(Me.txProcMedicos.Text, 251, 250)
                        .ProcMedicos3 = Mid(Me.txProcMedicos.Text, 501, 250)
                        .ProcMedicos4 = Mid(Me.txProcMedicos.Text, 751, 250)
                        .ProcMedicos5 = Mid(Me.txProcMedicos.Text, 1001, 250)
                        .ProcMedicos6 = Mid(Me.txProcMedicos.Text, 1251, 250)
                        .ObservacaoASO1 = Mid(Me.txObservacaoASO.Text, 1, 250)
                        .ObservacaoASO2 = Mid(Me.txObservacaoASO.Text, 251, 250)
                        .ObservacaoASO3 = Mid(Me.txObservacaoASO.Text, 501, 250)
                        .ObservacaoASO4 = Mid(Me.txObservacaoASO.Text, 751, 250)
                        .ObservacaoASO5 = Mid(Me.txObservacaoASO.Text, 1001, 250)
                        .ObservacaoASO6 = Mid(Me.txObservacaoASO.Text, 1251, 250)
                        .Orientacao = Me.chkOrientacao.Value
                        .AberturaCAT = Me.chkAberturaCAT.Value
                        .EncamTratamento = Me.chkEncamTratamento.Value
                        .EncamPrevSocial = Me.chkEncamPrevSocial.Value
                    End If

                    ' BuscaChave is called only after every property is set and before Salva.
                    .BuscaChave()
                    ' Mode 1 refuses an existing exam on that date (15), mode 2 a missing one (45).
                    .Salva(lfModoEdicao)
                    ' A Retorno above 2 is shown as the message of that number; 0 means saved, and
                    ' 1 or 2 leave the screen as it is with no message.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        ' The audit line records insert or edit together with the person's
                        ' matricula, the exam date and the exam code.
                        oAudit.CR_Registra("Exame Médicos por Colab./Candidato/" & If(lfModoEdicao = 1, "Inclui", "Edita") & _
                                           "/Matr./Data/Exame: " & O_SAU.P_expMatricula & "/" & Me.txeData.FormattedText & "/" & Me.txCodExameMedico.Text)
                        ' The saved record becomes the one shown, read back by its key.
                        O_SAU.P_expCodStr1 = Me.txCodExameMedico.Text
                        O_SAU.P_expData = Me.txeData.FormattedText
                        Call sMostraTela(3)
                    End If
                End With

            Case "CANCELA"
                ' A new record being cancelled closes the form; a stored one is read again.
                If lfModoEdicao = 1 Then
                    ' Clearing the mode first keeps Form_QueryUnload from asking to save the
                    ' discarded record.
                    lfModoEdicao = 0
                    VBLibrary.VB6Methods.Unload6(Me)
                    Exit Sub
                End If
                ' Modes 0 and 2 reload the record by O_SAU's key through sMostraTela(3),
                ' discarding the edits.
                Call sMostraTela(3)

        End Select

Saida:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        ' Shows the error number and description under the title Operação before resuming at
        ' Saida.
        her = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Saida
    End Sub

    ' The 1-based position of the chosen option of a group, or 0 when none is chosen.
    Private Function fOpcao(ByVal pGrupo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton), ByVal pQtde As Short) As Short
        ' Scans positions 0 to pQtde - 1 and stops at the first chosen one; with opNor(1) chosen,
        ' fOpcao(opNor, 2) returns 2.
        For i As Short = 0 To pQtde - 1
            If pGrupo(i).Value Then Return i + 1
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Binds the data objects to the connection, fills the return combo, applies the CST0080 layout
    ''' and then fills the screen by opening mode. lfLoading stays -1 until the end, so the Change
    ''' and Click handlers do not mark the record as changed meanwhile.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        ' These two calls run before On Error is set, so a failure in them is not handled by
        ' Trata_Erro.
        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        On Error GoTo Trata_Erro
        Call CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002200")
        ' Both data objects get the connection and database class before sMostraTela or the
        ' picklist uses them.
        With oExMdPes
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
            .CodCustom = HSIS.CustomID
        End With
        With oSauExmQI
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        'Variável de Loading 0 - Abertura , 1 - 'Querys , -1 - Finalizou , 2 - Outros
        lfLoading = -1
        lblDenom.Caption = ""
        lblParecer.Caption = ""
        lblUnidade.Caption = ""
        lblProcDiag.Caption = ""

        ' Preenchendo o Combo de Retorno
        Me.cbTpRetorno.AddItem("Rotina da Função")
        Me.cbTpRetorno.AddItem("6 Meses")
        Me.cbTpRetorno.AddItem("1 Ano")
        Me.cbTpRetorno.AddItem("Conforme Vencimento")
        Me.cbTpRetorno.ListIndex = 0

        ' Only CST0080 shows the due date, the return type, the third reference option and tabs 1
        ' to 3; for other customers they are hidden.
        If HSIS.CustomID = "CST0080" Then
            Me.lblDataVecto.Visible = True
            Me.txeDataVecto.Visible = True
            Me.lblRetorno.Visible = True
            Me.cbTpRetorno.Visible = True
            Me.opRef(2).Visible = True
            Me.SSTab1.TabCaption(0) = "Observação (Não Impressa no ASO)"
            Me.SSTab1.TabVisible(1) = True
            Me.SSTab1.TabVisible(2) = True
            Me.SSTab1.TabVisible(3) = True
        Else
            Me.lblDataVecto.Visible = False
            Me.txeDataVecto.Visible = False
            Me.lblRetorno.Visible = False
            Me.cbTpRetorno.Visible = False
            Me.opRef(2).Visible = False
            Me.SSTab1.TabVisible(1) = False
            Me.SSTab1.TabVisible(2) = False
            Me.SSTab1.TabVisible(3) = False
        End If

        Call O_SAU.T_sCarregaTpExmOcup(Me.cbTpExmOcup)
        ' Mode 0 opens empty for insert, mode 2 opens empty with the exam code and name carried
        ' over, and any other value shows the stored record.
        If O_SAU.P_expModoAbre = 0 Then 'Incluir
            Call sMostraTela(1)
            Me.cmdIncProx.Enabled = True
        ElseIf O_SAU.P_expModoAbre = 2 Then 'Incluir Próximo
            Call sMostraTela(1)
            Me.txCodExameMedico.Text = O_SAU.P_expCodExame
            Me.lblDenom.Caption = O_SAU.P_expDenominacao
            ' Resetting the mode to 0 makes the next opening a plain insert.
            O_SAU.P_expModoAbre = 0
            Me.cmdIncProx.Enabled = True  ' Chamado 155462
        Else ' Consultar
            Call sMostraTela(0)
        End If
        ' The cost button appears only when f77ExisteColunaTabela reports that column in
        ' SAU_EXAME_MEDICO_CUSTO_PESSOA.
        If f77ExisteColunaTabela("SAU_EXAME_MEDICO_CUSTO_PESSOA", "P_EmpExMed") Then
            Me.cmdCustoExame.Visible = True
        End If
        ' From here on, edits mark the record as changed.
        lfLoading = 0
        Exit Sub
Trata_Erro:
        ' On a load error the message is shown and the form closes, with lfLoading left at -1.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")
        VBLibrary.VB6Methods.Unload6(Me)

    End Sub
    ''' <summary>
    ''' While a record is new or changed, asks whether to save. Yes runs the toolbar save through
    ''' CR_ClicaBotao and cancels the close, so the form stays open; No lets it close and the edits
    ''' are lost.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload
        If lfModoEdicao <> 0 Then
            If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao)
                Cancel = True
            End If
        End If
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        ' Any error in switching the pointer is ignored; the pointer ends at the default.
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Choosing the first opEst option clears and disables the opOcup group, so fOpcao then saves
    ''' opOcup as 0; any other choice enables the group again.
    ''' </summary>
    Private Sub opEst_Click(ByRef Index As Short)

        If Me.opEst(0).Value Then
            Me.opOcup(0).Value = False
            Me.opOcup(1).Value = False
            Me.frOcup.Enabled = False
        Else
            Me.frOcup.Enabled = True
        End If

        ' The Or of both flags is 0 only when both are 0; during Form_Load, -1 Or 0 gives -1 and
        ' nothing is marked. A new record stays in mode 1, anything else becomes 2, and save and
        ' cancel are enabled.
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
    ''' <summary>
    ''' Marks the record as changed in the same way as opEst_Click, with no other effect.
    ''' </summary>
    Private Sub opInterpr_Click(ByRef Index As Short)

        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
    ''' <summary>
    ''' A double-click unchecks the option and can leave the interpretation group empty, which
    ''' fOpcao saves as 0.
    ''' </summary>
    Private Sub opInterpr_DblClick(ByRef Index As Short)
        Me.opInterpr(Index).Value = False
    End Sub
    Private Sub opNor_Click(ByRef Index As Short)

        ' Switching opEst(0) on and then off leaves neither opEst option chosen. This happens, and
        ' frEst is disabled, when opNor(0) is chosen or when CST0080 has opRef(2) chosen;
        ' otherwise frEst is enabled.
        If Me.opNor(0).Value Then
            Me.opEst(0).Value = True
            Me.opEst(0).Value = False
            Me.opEst(1).Value = False
            Me.frEst.Enabled = False
        ElseIf HSIS.CustomID = "CST0080" And Me.opRef(2).Value Then
            Me.opEst(0).Value = True
            Me.opEst(0).Value = False
            Me.opEst(1).Value = False
            Me.frEst.Enabled = False
        Else
            Me.frEst.Enabled = True
        End If

        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
    ''' <summary>
    ''' Marks the record as changed in the same way as opEst_Click.
    ''' </summary>
    Private Sub opOcup_Click(ByRef Index As Short)

        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
    ''' <summary>
    ''' opRef(0) clears the opNor choice and enables frNor without touching frEst. Any other choice
    ''' also enables frNor; under CST0080 with opRef(2) it clears opNor and opEst and disables
    ''' frEst, otherwise frEst is enabled.
    ''' </summary>
    Private Sub opRef_Click(ByRef Index As Short)

        If Me.opRef(0).Value Then
            Me.opNor(0).Value = True
            Me.opNor(0).Value = False
            Me.opNor(1).Value = False
            Me.frNor.Enabled = True
        Else
            If HSIS.CustomID = "CST0080" And Me.opRef(2).Value Then
                Me.opNor(0).Value = True
                Me.opNor(0).Value = False
                Me.opNor(1).Value = False
                Me.opEst(0).Value = True
                Me.opEst(0).Value = False
                Me.opEst(1).Value = False
                Me.frEst.Enabled = False
            Else
                Me.frEst.Enabled = True
            End If
            Me.frNor.Enabled = True
        End If

        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
    ''' <summary>
    ''' Marks the record as changed in the same way as opEst_Click.
    ''' </summary>
    Private Sub opReTesteCompl_Click(ByRef Index As Short)

        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
    ''' <summary>
    ''' A double-click unchecks the option, so this group can be saved as 0.
    ''' </summary>
    Private Sub opReTesteCompl_DblClick(ByRef Index As Short)
        Me.opReTesteCompl(Index).Value = False
    End Sub
    ''' <summary>
    ''' Receives the pick for the index set by cmdPLst_Click, where Status False means nothing was
    ''' picked. Retorno1 goes into the code field and Retorno2 into the label next to it. Every path
    ''' resets the pointer that cmdPLst_Click set.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' When nothing is picked, only lotação (2) and procedure (3) are cleared; the other fields
        ' keep their values.
        If Status = False Then
            Select Case Indice
                Case 2
                    Me.txCodLotacao.Text = ""
                    Me.lblNomeLotacao.Caption = ""
                Case 3
                    Me.txProcRealizado.Text = ""
                    Me.lblProcDiag.Caption = ""
            End Select
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        Select Case Indice
            Case 0
                Me.txCodExameMedico.Text = PL1.Retorno1
                Me.lblDenom.Caption = PL1.Retorno2
                O_SAU.P_expCodStr1 = txCodExameMedico.Text & "" ' FAZENDO DEPOIS DO FORMLOAD PQ SENAO CAUSA PROBLEMAS COM NOME NA CONSULTA

                ' Retorno3 is the exmTipoExame column set as Campo3 for index 0.
                iTipoExameOcup = PL1.Retorno3

                ' The field ends with GetProcDiag's value, and the description label is looked up
                ' from that code.
                Me.txProcRealizado.Text = GetTuss(txCodExameMedico.Text & "")
                Me.txProcRealizado.Text = GetProcDiag(txCodExameMedico.Text & "")
                Me.lblProcDiag.Caption = oModObj.CR_fGetDescrCarac("PROCDIAG", txProcRealizado.Text & "")

                ' Type 1 hides the interpretation frame and, for CST0080, shows tabs 1 to 3; other
                ' types hide those tabs, clear the interpretation group and set the caption.
                If iTipoExameOcup = 1 Then ' Ocupacional

                    Me.frInterpr.Visible = False
                    If HSIS.CustomID = "CST0080" Then
                        Me.SSTab1.TabVisible(1) = True
                        Me.SSTab1.TabVisible(2) = True
                        Me.SSTab1.TabVisible(3) = True
                    End If

                Else

                    ' Among types other than 1, only type 2 and values outside 1 to 5 keep the
                    ' interpretation frame visible.
                    If iTipoExameOcup = 3 Then 'Quadro II
                        Me.frInterpr.Visible = False
                    ElseIf iTipoExameOcup = 4 Then 'Outros Tipos
                        Me.frInterpr.Visible = False
                    ElseIf iTipoExameOcup = 5 Then 'Audiométrico
                        Me.frInterpr.Visible = False
                    Else
                        Me.frInterpr.Visible = True
                    End If
                    Me.opInterpr(0).Value = False ' Não limpa no access e exibe o valor do ultimo exame gravado.
                    Me.opInterpr(1).Value = False ' Não limpa no access e exibe o valor do ultimo exame gravado.
                    Me.opInterpr(2).Value = False ' Não limpa no access e exibe o valor do ultimo exame gravado.
                    If HSIS.CustomID = "CST0080" Then
                        Me.SSTab1.TabVisible(1) = False
                        Me.SSTab1.TabVisible(2) = False
                        Me.SSTab1.TabVisible(3) = False
                    End If
                    Me.lblTpExmOcup.Caption = "Integra Exame Ocupacional"
                End If

                ' For type 2 the material and analysis come from oSauExmQI for this company and
                ' exam; when MontaSet's Retorno is not 0, both fields keep their text.
                If iTipoExameOcup = 2 Then 'Quadro I
                    With oSauExmQI
                        .CodEmpresa = P_EmpExMed
                        .CodExameMedico = txCodExameMedico.Text
                        .TotalSet = False
                        .MontaSet()
                        If .Retorno = 0 Then
                            ' MatBiologico 1 to 6 give a material name; any other value leaves the
                            ' field unchanged.
                            If .MatBiologico = 1 Then
                                Me.txMaterialBiologico.Text = "Sangue"
                            ElseIf .MatBiologico = 2 Then
                                Me.txMaterialBiologico.Text = "Urina"
                            ElseIf .MatBiologico = 3 Then
                                Me.txMaterialBiologico.Text = "Escarro"
                            ElseIf .MatBiologico = 4 Then
                                Me.txMaterialBiologico.Text = "Fezes"
                            ElseIf .MatBiologico = 5 Then
                                Me.txMaterialBiologico.Text = "Secreção"
                            ElseIf .MatBiologico = 6 Then
                                Me.txMaterialBiologico.Text = "Saliva"
                            End If
                            Me.txAnalise.Text = .Analise
                        End If
                    End With
                End If

                ' The monitoring frame is hidden after any exam pick, and focus moves to the exam
                ' date.
                Me.frMonitoracao.Visible = False
                Me.txeData.SetFocus()

            Case 1
                Me.txParecer.Text = PL1.Retorno1
                Me.lblParecer.Caption = PL1.Retorno2

            Case 2
                Me.txCodLotacao.Text = PL1.Retorno1
                Me.lblNomeLotacao.Caption = PL1.Retorno2

            Case 3 ' Exame Diagnóstico
                Me.txProcRealizado.Text = PL1.Retorno1
                Me.lblProcDiag.Caption = PL1.Retorno2

            Case 5
                Me.txCodEmpresa.Text = PL1.Retorno1

            Case 6
                Me.txNroFilial.Text = PL1.Retorno1

            Case 7
                Me.txUnidade.Text = PL1.Retorno1
                Me.lblUnidade.Caption = PL1.Retorno2

        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
    ''' <summary>
    ''' Reports a picklist error under the title Picklist and resets the pointer set by
    ''' cmdPLst_Click.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
    ''' <summary>
    ''' Marks the record as changed like opEst_Click; text filled in by PL1_Change after loading
    ''' counts as well.
    ''' </summary>
    Private Sub txAnalise_Change() Handles txAnalise.Change

        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
    ''' <summary>
    ''' Typing or picking a company marks the record as changed; the filial picklist reads this
    ''' field.
    ''' </summary>
    Private Sub txCodEmpresa_Change() Handles txCodEmpresa.Change

        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
    ''' <summary>
    ''' Typing a lotação or picking one marks the record as changed.
    ''' </summary>
    Private Sub txCodLotacao_Change() Handles txCodLotacao.Change

        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
    ''' <summary>
    ''' Marks the record as changed like opEst_Click, including the reformatting done on Return or
    ''' on leaving the field.
    ''' </summary>
    Private Sub txCustoExame_Change() Handles txCustoExame.Change

        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
    Private Sub txCustoExame_KeyPress(ByRef KeyAscii As Short) Handles txCustoExame.KeyPress
        If KeyAscii = 46 Then ' Se apertar no .
            KeyAscii = 44 ' o caracter sera ,
        End If
        ' On Return, non-numeric text is replaced by 0 and the value is formatted with two
        ' decimals and group separators.
        If KeyAscii = System.Windows.Forms.Keys.Return Then
            If Not VBLibrary.VB6Methods.IsNumeric6(Me.txCustoExame.Text) Then
                Me.txCustoExame.Text = 0
            End If
            Me.txCustoExame.Text = VBLibrary.VB6Methods.Format6(Me.txCustoExame.Text, "#,##0.00", 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' Leaving the field applies the same format, without replacing non-numeric text first.
    ''' </summary>
    Private Sub txCustoExame_LostFocus() Handles txCustoExame.LostFocus
        Me.txCustoExame.Text = VBLibrary.VB6Methods.Format6(Me.txCustoExame.Text, "#,##0.00", 0, 0)
    End Sub
    ''' <summary>
    ''' Editing the exam date marks the record as changed.
    ''' </summary>
    Private Sub txeData_Change() Handles txeData.Change

        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
    ''' <summary>
    ''' Editing the due date, shown only for CST0080, marks the record as changed.
    ''' </summary>
    Private Sub txeDataVecto_Change() Handles txeDataVecto.Change

        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
    ''' <summary>
    ''' Editing the monitoring end date marks the record as changed.
    ''' </summary>
    Private Sub txedtFimMonitoracao_Change() Handles txedtFimMonitoracao.Change

        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
    ''' <summary>
    ''' Editing the monitoring start date marks the record as changed.
    ''' </summary>
    Private Sub txedtIniMonitoracao_Change() Handles txedtIniMonitoracao.Change

        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
    ''' <summary>
    ''' Also fires when PL1_Change fills the material for a type 2 exam, so a pick alone marks the
    ''' record as changed.
    ''' </summary>
    Private Sub txMaterialBiologico_Change() Handles txMaterialBiologico.Change

        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
    ''' <summary>
    ''' Typing or picking a filial marks the record as changed; the value is saved through Val.
    ''' </summary>
    Private Sub txNroFilial_Change() Handles txNroFilial.Change

        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
            End If
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravacao, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
End Class
