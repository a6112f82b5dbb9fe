''' <summary>
''' Lets the user edit or add one professional-history entry for the person and PPP record keyed by
''' the O_SAU values. The entry holds the job start and end dates, a CNPJ or CEI number, the branch,
''' lotação, cargo, função, CBO and GFIP code. Form_Load chooses the mode from
''' O_SAU.O_spgModoOperacao, loads the edit masks and, when editing, fills the controls through
''' oSauHistProf.MontaSet. cmdPLst_Click sets up PL1 for a lookup, and PL1_Change copies the chosen
''' values back into the text boxes. Every field change enables the confirm button unless lfLoading
''' is set, and the SALVA key validates, copies the fields into oSauHistProf and saves, reporting
''' success through O_SAU.O_spgCodRetorno.
''' </summary>
Friend Class f76PPPHistProfissionalEdita
  Inherits VBLibrary.VB6Form

  ''' <summary>
  ''' Mode chosen in Form_Load: 0 when editing an existing entry, 1 when inserting. It is passed to
  ''' Salva and decides IdGer.
  ''' </summary>
  Private liModoEdicao As Short

  Private oSauHistProf As New oSauPPPHistProf

  ''' <summary>
  ''' True only while Form_Load writes loaded values into the controls, so the Change handlers do
  ''' not treat those writes as user edits.
  ''' </summary>
  Dim lfLoading As Boolean

  ''' <summary>
  ''' Mask and display format filled by CR_fGetMascEdicao in Form_Load. txeCampo switches between
  ''' the CNPJ and CEI pairs according to opOpc.
  ''' </summary>
  Dim CgcFormat As String = "", CgcMask As String = ""
  Dim CEIFormat As String = "", CeiMask As String = ""

  ''' <summary>
  ''' The Index decides which query PL1 runs. Indexes 1 and 3 share the same lotação query but fill
  ''' different boxes in PL1_Change.
  ''' </summary>
  Private Sub cmdPLst_Click(ByRef Index As Short)

    Dim lsSql As String = ""

    ' Connection settings are copied on every call, so each lookup uses the current login
    ' database.
    PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
    PL1.DBConexao = CR77LibLogin.HSIS.BDConexao

    PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLISTSQL
    PL1.Indice = Index

    Select Case Index

      Case 0
        PL1.Titulo = "Cargos"
        PL1.Campo1 = "CodCargo"
        PL1.Campo2 = "Denominacao"
        PL1.Campo3 = "CodCBO"
        PL1.TituloCol3 = "C.B.O."
        ' Single quotes in the company code are doubled so the value stays inside the SQL string
        ' literal. The same is done for each filter below.
        lsSql = " CES_CARGO WHERE CodEmpresa='" & Replace(P_EmpCargo, "'", "''") & "'"
        PL1.Sql = lsSql
        PL1.SqlOrdCod = "ORDER BY Codcargo"
        PL1.SqlOrdAlfa = "ORDER BY Denominacao"

      Case 1, 3
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLISTSQL
        PL1.Titulo = "Lotação"
        PL1.Campo1 = "lotCodLotacao"
        PL1.Campo2 = "lotDenominacao"
        ' Only lotações with lotHabilitado = 0 are listed. The branch query below also accepts a
        ' null flag.
        PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
        PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
        PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

      Case 2

        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLISTSQL
        PL1.Titulo = "Filiais"
        PL1.Campo1 = "filNroFilial"
        PL1.Campo2 = "filNomeFilial"

        PL1.Sql = "FILIAL WHERE filCodEmpresa='" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "' AND (filHabilitado Is Null OR filHabilitado = 0)"
        PL1.SqlOrdCod = "ORDER BY filNroFilial ASC"
        PL1.SqlOrdAlfa = "ORDER BY filNomeFilial ASC"

      Case 4

        ' Unlike the other cases, this one uses the seek type against the TABOCOR table rather
        ' than a WHERE clause.
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPHLPSEEK
        PL1.Sql = "TABOCOR"
        PL1.Titulo = "Tabela de Ocorrências"

    End Select

    PL1.Ativa()

  End Sub


  ''' <summary>
  ''' Every key except SAI and CANCELA ends at Cad_Fim_Mov_23601, which only restores the mouse
  ''' pointer. INCLUI, EDITA and EXCLUI go straight there. Any runtime error shows a message and
  ''' resumes at the same label.
  ''' </summary>
  Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

    '-------------------------------------------------------------------------------
    On Error GoTo Erro_Cad_23601_Click
    '-------------------------------------------------------------------------------
    Select Case Button.Key

      Case "SAI"

        VBLibrary.VB6Methods.Unload6(Me)
        Exit Sub

      Case "INCLUI", "EDITA", "EXCLUI"

      Case "SALVA"

        GoTo Cad_Sal_2360101

      Case "CANCELA"

        GoTo Cad_Sai_2360101

    End Select

    GoTo Cad_Fim_Mov_23601

    '-------------------------------------------------------------------------------
    Cad_Sal_2360101:
    '-------------------------------------------------------------------------------

    If Not VBLibrary.VB6Methods.IsDate6(Trim(txeDataInicialCargo.FormattedText)) Then
      oErr.CR_Msg(24, 16, "Crítica")
      txeDataInicialCargo.SetFocus()
      Exit Sub
    End If

    ' The end date is optional: a blank Text skips the date check. When anything is typed, it must
    ' form a valid date.
    If Trim(txeDataFinalCargo.Text) <> "" And Not VBLibrary.VB6Methods.IsDate6(Trim(txeDataFinalCargo.FormattedText)) Then
      oErr.CR_Msg(24, 16, "Crítica")
      txeDataFinalCargo.SetFocus()
      Exit Sub
    End If

    If Trim(txNroFilial.Text) = "" Then
      oErr.CR_Msg(24, 16, "Crítica")
      txNroFilial.SetFocus()
      Exit Sub
    End If

    If Trim(txCodLotacao.Text) = "" Then
      oErr.CR_Msg(24, 16, "Crítica")
      txCodLotacao.SetFocus()
      Exit Sub
    End If

    If Trim(txDenomLotacao.Text) = "" Then
      oErr.CR_Msg(24, 16, "Crítica")
      txDenomLotacao.SetFocus()
      Exit Sub
    End If

    If Trim(txCodCargo.Text) = "" Then
      oErr.CR_Msg(24, 16, "Crítica")
      txCodCargo.SetFocus()
      Exit Sub
    End If

    If Trim(txDenomCargo.Text) = "" Then
      oErr.CR_Msg(24, 16, "Crítica")
      txDenomCargo.SetFocus()
      Exit Sub
    End If

    If Trim(txCBO.Text) = "" Then
      oErr.CR_Msg(24, 16, "Crítica")
      txCBO.SetFocus()
      Exit Sub
    End If

    With oSauHistProf

      ' The key fields come from O_SAU, not from the screen, so the entry always belongs to the
      ' person and PPP record that opened the form.
      .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
      .CodPessoa = O_SAU.O_sppCodPessoa
      .NroFilial = O_SAU.O_sppNroFilial
      .DataInicial = O_SAU.O_sppDataInicial

      .DataInicialCargo = txeDataInicialCargo.FormattedText
      .DataFinalCargo = txeDataFinalCargo.FormattedText
      ' GetTextBoxValue reads txeCampo whether the CNPJ or the CEI mask is active. Form_Load later
      ' tells the two apart by length.
      .CnpjCeiEfetivo = CRLib80.CRBiblioteca.GetTextBoxValue(txeCampo)

      .NroFilialLotacao = txNroFilial.Text
      .CodLotacao = txCodLotacao.Text
      .DenomLotacao = txDenomLotacao.Text
      .CodCargo = txCodCargo.Text
      .DenomCargo = txDenomCargo.Text
      ' The função code is always stored as 0, and only the free text from txCodFuncao is kept in
      ' DenomFuncao, matching how Form_Load reloads it.
      .CodFuncao = 0
      .DenomFuncao = txCodFuncao.Text
      .CBO = txCBO.Text
      .CodigoGfip = txCodGFIP.Text

      ' Example: with SubstituicaoPPP = 2, an insert (liModoEdicao 1) gets IdGer 1 and an edit
      ' gets 2. Any other SubstituicaoPPP value gives 0.
      If O_SAU.O_Opcoes.SubstituicaoPPP = 2 Then
        If liModoEdicao = 1 Then
          .IdGer = 1
        Else
          .IdGer = 2
        End If
      Else
        .IdGer = 0
      End If

      .BuscaChave()

      .Salva(liModoEdicao)

      ' A Retorno above 2 is shown as an error message. Only 0 counts as success, and 1 or 2 leave
      ' the form unchanged with no message.
      If .Retorno > 2 Then
        oErr.CR_Msg(.Retorno, 16, "Salva")
      ElseIf .Retorno = 0 Then
        ' On success the change is audited with the matrícula, confirm is turned off, and
        ' O_spgCodRetorno = -1 tells the caller that data was saved. The start date is then
        ' locked, just as in edit mode.
        oAudit.CR_Registra(("PPP/Hist.Prof./Manutenção/Matr.: " & O_SAU.O_sppMatricula))
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBOTCONFIRM, CRToolBar80.crEnumTBBotaoStatus.crBOTINATIVO)
        O_SAU.O_spgCodRetorno = -1
        txeDataInicialCargo.Enabled = False
      End If

    End With

    GoTo Cad_Fim_Mov_23601

    '-------------------------------------------------------------------------------
    Cad_Sai_2360101:
    '-------------------------------------------------------------------------------

    VBLibrary.VB6Methods.Unload6(Me)
    Exit Sub

    '-------------------------------------------------------------------------------
    Cad_Fim_Mov_23601:
    '-------------------------------------------------------------------------------

    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    Exit Sub

    '-------------------------------------------------------------------------------
    Erro_Cad_23601_Click:
    '-------------------------------------------------------------------------------

    oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    Resume Cad_Fim_Mov_23601

  End Sub

  Private Sub Form_Load() Handles Me.Load

    CR77Lib.setaHelpContextID(Me)

    CR77LibView.CR_s76CenterForm(Me)

    CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

    ' The database settings go into oSauHistProf before any MontaSet or Salva call, because both
    ' depend on them.
    CRTBAR1.CR_SetBarra("0002100")
      oSauHistProf.BD = HSIS.BDConexao
      oSauHistProf.TipoBanco = HSIS.BDClasse

    ' A nonzero result means the mask could not be read. The form shows a message, disables
    ' confirm and stops loading, so liModoEdicao keeps its default 0 and the controls stay empty.
    If oModObj.CR_fGetMascEdicao(4, "global", CgcMask, CgcFormat) > 0 Then
      oErr.CR_Msg(30, 16, "Crítica")
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBOTCONFIRM, CRToolBar80.crEnumTBBotaoStatus.crBOTINATIVO)
      Exit Sub
    End If

    If oModObj.CR_fGetMascEdicao(5, "global", CeiMask, CEIFormat) > 0 Then
      oErr.CR_Msg(31, 16, "Crítica")
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBOTCONFIRM, CRToolBar80.crEnumTBBotaoStatus.crBOTINATIVO)
      Exit Sub
    End If

    lblNomeFilial.Caption = ""
    lblCodGFIP.Caption = ""

    lfLoading = True

    ' Reset so the caller sees 0 unless a save succeeds and sets -1.
    O_SAU.O_spgCodRetorno = 0

    ' A mode of 0 loads an existing entry by its full key, including O_spgDataInicialCargo. Any
    ' other value opens a blank insert.
    If O_SAU.O_spgModoOperacao = 0 Then

      liModoEdicao = 0
      Caption = "Edita Histórico Profissional"
      ' In edit mode the start date is part of the key and cannot be changed.
      txeDataInicialCargo.Enabled = False

      With oSauHistProf
        .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
        .CodPessoa = O_SAU.O_sppCodPessoa
        .NroFilial = O_SAU.O_sppNroFilial
        .DataInicial = O_SAU.O_sppDataInicial
        .DataInicialCargo = O_SAU.O_spgDataInicialCargo


        .TotalSet = False
        .MontaSet()
        If .Retorno = 0 Then

          txeDataInicialCargo.Text = .DataInicialCargo
          txeDataFinalCargo.Text = .DataFinalCargo

          ' Example: a trimmed value of 12 characters selects option 1 (CEI). A value of 14
          ' characters, or an empty one, selects option 0 (CNPJ).
          If VBLibrary.VB6Methods.Len6(Trim(.CnpjCeiEfetivo)) < 14 And VBLibrary.VB6Methods.Len6(Trim(.CnpjCeiEfetivo)) > 0 Then
            opOpc(1).Value = True
            txeCampo.Text = .CnpjCeiEfetivo
          Else
            opOpc(0).Value = True
            txeCampo.Text = .CnpjCeiEfetivo
          End If


          txNroFilial.Text = .NroFilialLotacao
          ' CR_CodEmpresa is set before the branch name is looked up, so the name comes from the
          ' current company.
          oModObj.CR_CodEmpresa = HSIS.CodEmpresa
          lblNomeFilial.Caption = oModObj.CR_fGetNomeFilial(txNroFilial.Text)

          txCodLotacao.Text = .CodLotacao
          txDenomLotacao.Text = .DenomLotacao
          txCodCargo.Text = .CodCargo
          txDenomCargo.Text = .DenomCargo
          txCodFuncao.Text = .DenomFuncao
          txCBO.Text = .CBO
          txCodGFIP.Text = .CodigoGfip
          lblCodGFIP.Caption = oModObj.CR_fGetDescrCarac("TABOCOR", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(.CodigoGfip))

        End If

      End With

    Else

      Caption = "Inclui Histórico Profissional"

      liModoEdicao = 1
      txeDataInicialCargo.Enabled = True
      opOpc(0).Value = True

    End If

    lfLoading = False

  End Sub


  ''' <summary>
  ''' While confirm is still active there are unsaved edits. Answering yes sets Cancel so the form
  ''' stays open, then clicks the confirm button. Answering no lets the unload go on.
  ''' </summary>
  Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload

    If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBOTCONFIRM) = True Then
      If oErr.CR_Msg(1, 36, "Saída") = vbYes Then
        Cancel = -1
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBOTCONFIRM)
      Else
        O_SAU.O_sfpCodRetorno = 0
      End If
    End If

  End Sub

  Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
  End Sub

#Region " Auxiliares "

  ''' <summary>
  ''' Sets only the display format. txeCampo_GotFocus swaps in the matching input mask.
  ''' </summary>
  Private Sub opOpc_Click(ByRef Index As Short)

    If Index = 0 Then
      txeCampo.Format = CgcFormat
    Else
      txeCampo.Format = CEIFormat
    End If

  End Sub

  ''' <summary>
  ''' Status False means nothing was chosen, and only index 3 reacts by clearing txCodFuncao. When
  ''' Status is True, each index copies its returned columns into its own boxes.
  ''' </summary>
  Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

    If Status = False Then
      Select Case Indice
        Case 3
          txCodFuncao.Text = ""
      End Select
    Else
      Select Case Indice
        Case 0
          txCodCargo.Text = PL1.Retorno1
          txDenomCargo.Text = PL1.Retorno2
          ' Retorno3 carries the CBO column requested as Campo3 in cmdPLst_Click case 0.
          txCBO.Text = PL1.Retorno3
        Case 1
          txCodLotacao.Text = PL1.Retorno1
          txDenomLotacao.Text = PL1.Retorno2
        Case 2
          txNroFilial.Text = PL1.Retorno1
          lblNomeFilial.Caption = PL1.Retorno2
        Case 3
          txCodFuncao.Text = PL1.Retorno1
        Case 4
          txCodGFIP.Text = PL1.Retorno1
          lblCodGFIP.Caption = PL1.Retorno2
      End Select
    End If

  End Sub

  Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

    ' Also restores the mouse pointer, so a failed lookup does not leave the busy cursor showing.
    oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

  End Sub


  ''' <summary>
  ''' Each Change handler below follows this pattern: any user edit marks the entry dirty by
  ''' enabling confirm, which Form_QueryUnload then checks.
  ''' </summary>
  Private Sub txCBO_Change() Handles txCBO.Change

    If lfLoading = False Then
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBOTCONFIRM, CRToolBar80.crEnumTBBotaoStatus.crBOTATIVO)
    End If

  End Sub

  Private Sub txCodCargo_Change() Handles txCodCargo.Change

    If lfLoading = False Then
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBOTCONFIRM, CRToolBar80.crEnumTBBotaoStatus.crBOTATIVO)
    End If

  End Sub

  Private Sub txCodFuncao_Change() Handles txCodFuncao.Change

    If lfLoading = False Then
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBOTCONFIRM, CRToolBar80.crEnumTBBotaoStatus.crBOTATIVO)
    End If

  End Sub

  Private Sub txCodGFIP_Change() Handles txCodGFIP.Change

    If lfLoading = False Then
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBOTCONFIRM, CRToolBar80.crEnumTBBotaoStatus.crBOTATIVO)
    End If

  End Sub

  Private Sub txCodLotacao_Change() Handles txCodLotacao.Change

    If lfLoading = False Then
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBOTCONFIRM, CRToolBar80.crEnumTBBotaoStatus.crBOTATIVO)
    End If

  End Sub

  Private Sub txDenomCargo_Change() Handles txDenomCargo.Change

    If lfLoading = False Then
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBOTCONFIRM, CRToolBar80.crEnumTBBotaoStatus.crBOTATIVO)
    End If

  End Sub

  Private Sub txDenomLotacao_Change() Handles txDenomLotacao.Change

    If lfLoading = False Then
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBOTCONFIRM, CRToolBar80.crEnumTBBotaoStatus.crBOTATIVO)
    End If

  End Sub

  Private Sub txeCampo_Change() Handles txeCampo.Change

    If lfLoading = False Then
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBOTCONFIRM, CRToolBar80.crEnumTBBotaoStatus.crBOTATIVO)
    End If

  End Sub

  ''' <summary>
  ''' While typing, the input mask for the selected option is applied and the display format is
  ''' cleared.
  ''' </summary>
  Private Sub txeCampo_GotFocus() Handles txeCampo.GotFocus

    If opOpc(0).Value = True Then
      txeCampo.Mask = CgcMask
    Else
      txeCampo.Mask = CeiMask
    End If
    txeCampo.Format = ""

  End Sub

  Private Sub txeCampo_LostFocus() Handles txeCampo.LostFocus

    ' If nothing was typed, the mask and text are both cleared, so the field does not keep mask
    ' placeholders.
    If CRLib80.CRBiblioteca.GetTextBoxValue(txeCampo) = "" Then
      txeCampo.Mask = ""
      txeCampo.Text = ""
    End If

  End Sub

  Private Sub txeDataFinalCargo_Change() Handles txeDataFinalCargo.Change

    If lfLoading = False Then
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBOTCONFIRM, CRToolBar80.crEnumTBBotaoStatus.crBOTATIVO)
    End If

  End Sub


  ''' <summary>
  ''' In edit mode this box is disabled, so only inserts reach this handler through user typing.
  ''' </summary>
  Private Sub txeDataInicialCargo_Change() Handles txeDataInicialCargo.Change

    If lfLoading = False Then
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBOTCONFIRM, CRToolBar80.crEnumTBBotaoStatus.crBOTATIVO)
    End If

  End Sub

  Private Sub txNroFilial_Change() Handles txNroFilial.Change

    If lfLoading = False Then
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBOTCONFIRM, CRToolBar80.crEnumTBBotaoStatus.crBOTATIVO)
    End If

  End Sub


#End Region

End Class
