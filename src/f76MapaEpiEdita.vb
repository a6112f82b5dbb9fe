' Edits one EPI map entry, keyed by company, branch, lotação, cargo and equipment, whose key parts
' are held in the shared S_lci variables rather than in this form. Form_Load fills the branch
' combo and then either opens in inclusion mode (S_lciModoAbre = 0) or uses sMostraTela to show
' the entry for the current keys. The picker buttons configure the single PL1 pick list with an
' index, and PL1_Change uses that index to copy the choice into the boxes and the matching S_lci
' variable. The Save toolbar button validates the boxes, saves through oSauMpEpi using the S_lci
' values, audits the change and redisplays the entry locked.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBMath = Microsoft.VisualBasic.VBMath

Friend Class f76MapaEpiEdita
  Inherits VBLibrary.VB6Form

  ''' <summary>
  ''' Record object for the entry. Its key properties are loaded from the S_lci variables before
  ''' each MontaSet or Salva, and Retorno reports the outcome, with zero treated as success in both
  ''' places.
  ''' </summary>
  Private oSauMpEpi As New oSauLotCargoEpi
  ''' <summary>
  ''' Used here only to fill the branch combo when O_Opcoes.CadastroUnidades is 1.
  ''' </summary>
  Private oSauLtCrg As New o76SauLotacCargo
  ''' <summary>
  ''' Edit state: 1 while a new entry is being included (set by sMostraTela(1)), 0 otherwise. Any
  ''' nonzero value lets Save proceed and makes the close and next-entry paths offer to save first.
  ''' </summary>
  Private lfModoEdicao As Short
  Private lfTbVz As Short
  Private lfLoading As Short
  ''' <summary>
  ''' Set by Form_Load when no branch could be loaded; Form_Activate then closes the form.
  ''' </summary>
  Private bDescarga As Boolean
  ''' <summary>
  ''' True while the branch combo is being filled, so that clicks raised by the filling leave
  ''' S_lciNroFilial untouched.
  ''' </summary>
  Private bProcEnc As Boolean

  ''' <summary>
  ''' Sets up the screen for pOper. 1 unlocks the key fields for inclusion and returns at once. 2
  ''' clears and locks the fields without reading the database. 3, 4 and any other value (0 is used
  ''' for plain display) reread the entry for the current S_lci keys, fill the fields and lock them.
  ''' 3 differs from 4 only in also clearing lfTbVz.
  ''' </summary>
  Private Sub sMostraTela(ByVal pOper As Short)

    Dim vRetErro As Short

    On Error GoTo TrataErro
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

    Select Case pOper

    Case 1 'Inclusao
      Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_SALVA, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
      Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_CANCELA, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
      lfModoEdicao = 1
      lfLoading = True
      cbFilial.Enabled = True

      cmdPlst(0).Enabled = True
      frAbrangencia.Enabled = True
      cmdPlst(3).Enabled = True
      cmdPlst(1).Enabled = True
      txCodCargo.Enabled = True

      cbFilial.SetFocus()
      MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
      Exit Sub

    Case 2 'Cancela
      lfTbVz = True
      lfLoading = True

      txCodLotacao.Text = ""
      lblNomeLotacao.Caption = ""
      opAbrangCargo(0).Value = True
      txCodCargo.Text = ""
      lblNomeCargo.Caption = ""
      txCodEquipamento.Text = ""
      lblTipoEquipamento.Caption = ""
      lblNomeEquipamento.Caption = ""

      cbFilial.Enabled = False
      cmdPlst(0).Enabled = False
      frAbrangencia.Enabled = False
      cmdPlst(3).Enabled = False
      cmdPlst(1).Enabled = False
      txCodCargo.Enabled = False

      Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_SALVA, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
      Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_CANCELA, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
      lfModoEdicao = False
      ' Skips the reload, so the cleared fields stay empty.
      GoTo pMostra

    Case 4 'Modo Alteracao
      Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_SALVA, CRToolBar80.crEnumTBBotaoStatus.crTBIncluindo)
      Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_CANCELA, CRToolBar80.crEnumTBBotaoStatus.crTBIncluindo)
      lfModoEdicao = False

    Case 3 'tela principal
      lfTbVz = False
      Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_SALVA, CRToolBar80.crEnumTBBotaoStatus.crTBIncluindo)
      Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_CANCELA, CRToolBar80.crEnumTBBotaoStatus.crTBIncluindo)
      lfModoEdicao = False

    End Select

    lfLoading = True

    ' MontaSet reads the entry for these keys. A nonzero Retorno means there is nothing to show,
    ' so the fields keep their current contents.
    With oSauMpEpi
      .CodEmpresa = HSIS.CodEmpresa
      .NroFilial = S_lciNroFilial
      .CodLotacao = S_lciCodLotacao
      .CodCargo = S_lciCodCargo
      .CodEquipamento = S_lciCodEquipamento
      .TotalSet = False
      Call .MontaSet()

      If .Retorno Then
        GoTo pMostra
      End If

      ' A nonzero S_lciNroFilial is looked up by number from index 1 onward; zero selects entry 0.
      If S_lciNroFilial Then
        Dim vFilial As Short
        For vFilial = 1 To cbFilial.ListCount - 1
          If CShort(cbFilial.List(vFilial)) = S_lciNroFilial Then
            cbFilial.ListIndex = vFilial
            Exit For
          End If
        Next
      Else
        cbFilial.ListIndex = 0
      End If
      txCodLotacao.Text = .CodLotacao
      lblNomeLotacao.Caption = .LDenominacao

      ' Cargo code "0" marks an entry valid for every cargo. It is also the value
      ' opAbrangCargo_Click stores for the general option, so the general option is chosen here
      ' instead of showing a cargo.
      If .CodCargo = "0" Then 'persiste como geral
        opAbrangCargo(1).Value = True
      Else
        opAbrangCargo(0).Value = True
        txCodCargo.Text = .CodCargo
        lblNomeCargo.Caption = oModObj.CR_f76GetNomeCargo(P_EmpCargo, .CodCargo)
      End If
      txCodEquipamento.Text = .CodEquipamento
      lblNomeEquipamento.Caption = .DenomEquip
    End With
    ' After a successful load the key fields are locked, so the key of the displayed entry cannot
    ' be edited.
    cbFilial.Enabled = False
    cmdPlst(0).Enabled = False
    frAbrangencia.Enabled = False
    cmdPlst(3).Enabled = False
    cmdPlst(1).Enabled = False
    txCodCargo.Enabled = False

pMostra:

    lfLoading = False

    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub

' When CR_TrataErros returns 5, execution resumes at the statement after the failing one. Any
' other result ends the routine with the default pointer.
TrataErro:
    vRetErro = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
    If vRetErro = 5 Then
      Resume Next
    End If
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

  End Sub
  ''' <summary>
  ''' Keeps S_lciNroFilial in step with the combo. TODAS maps to 0 and other entries to their
  ''' numeric text, so "12" gives 12. The lotação is cleared because the lotação pick list can be
  ''' filtered by branch.
  ''' </summary>
  Private Sub cbFilial_Click() Handles cbFilial.Click

    If Not bProcEnc Then
      If cbFilial.Text = "TODAS" Then
        S_lciNroFilial = 0
      Else
        S_lciNroFilial = Val(cbFilial.Text)
      End If
      txCodLotacao.Text = ""
      lblNomeLotacao.Caption = ""
    End If

  End Sub
  ''' <summary>
  ''' Starts a fresh inclusion. It needs the insert privilege, offers to save a pending edit through
  ''' the Save button, then sets S_lciModoAbre to 0 and unlocks the fields.
  ''' </summary>
  Private Sub cmdIncProx_Click() Handles cmdIncProx.Click

    If Not CR_f76ChecaUsrPriv(O_Priv.MapaEpi, CRSegMgr80.crEnumPrivilegios.crEndInsere, 0) Then Exit Sub

    If lfModoEdicao Then
      If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", vbQuestion + vbYesNo, "Aviso") = vbYes Then
        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_SALVA)
      End If
    End If

    S_lciModoAbre = 0

    Call sMostraTela(1)

  End Sub
  ''' <summary>
  ''' Configures the shared pick list PL1 for the picker Index (0 lotação, 1 equipment, 2 equipment
  ''' type, 3 cargo) and opens it. PL1.Indice passes the same index on to PL1_Change. Sql holds the
  ''' table list and WHERE clause, with quotes in embedded codes doubled.
  ''' </summary>
  Private Sub cmdPLst_Click(ByRef Index As Short)

    Dim vSql As String

    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    PL1.DBClasse = HSIS.BDClasse
    PL1.DBConexao = HSIS.BDConexao
    PL1.Indice = Index
    Select Case Index
    Case 0 'lotação...
      PL1.Tipo = 0
      PL1.Titulo = "Lotação"
      PL1.Campo1 = "lotCodLotacao"
      PL1.Campo2 = "lotDenominacao"

      ' With CadastroUnidades = 1, lotações come from the per-branch link table for the combo's
      ' branch, where TODAS becomes branch 0. Otherwise every enabled lotação is listed. Both
      ' forms end in a WHERE clause, so the company filter below can be appended with AND.
      If O_Opcoes.CadastroUnidades = 1 Then
        vSql = "SAU_LOTACAO_LOCAL, LOTACAO" & _
            " WHERE sllCodEmpresa='" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        If cbFilial.Text = "TODAS" Then
          vSql = vSql & " AND sllNroFilial =0"
        Else
          vSql = vSql & " AND sllNroFilial = " & Val(cbFilial.Text)
        End If

        vSql = vSql & _
            " AND sllCodLotacao = lotCodLotacao" & _
            " AND lotHabilitado=0"
      Else
        vSql = "LOTACAO"
        vSql = vSql & " WHERE lotHabilitado=0"
      End If

      vSql = vSql & _
          " AND lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "'"

      PL1.Sql = vSql
      PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
      PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

    Case 1 ' PLst Equipamento

      PL1.Tipo = 0
      PL1.Titulo = "Equipamentos"
      ' With no type filter, all non-disposable equipment is listed along with its type. With a
      ' type in txTipEquip, only that type is listed, joined to its manufacturer to show the CA
      ' number and manufacturer name.
      If Trim(txTipEquip.Text) = "" Then
        PL1.Campo1 = "eqiCodEquipamento"
        PL1.Campo2 = "eqiDenominacao"
        PL1.Campo3 = "eqiTipoEquipamento"
        PL1.TituloCol3 = "Tipo Equipamento"
        PL1.Sql = "EQUIPAMENTO WHERE eqiCodEmpresa='" & Replace(P_EmpEquip, "'", "''") & "' and eqiEquipDescartavel = 0"
      Else
        PL1.Campo1 = "eqiCodEquipamento"
        PL1.Campo2 = "eqiDenominacao"
        PL1.Campo3 = "eqiNroCA"
        PL1.Campo4 = "feqRazaoSocial"
        PL1.TituloCol3 = "Nro. CA"
        PL1.TituloCol4 = "Fabricante"
        vSql = "EQUIPAMENTO, SAU_FABR_EQUIP WHERE eqiCodEmpresa='" & Replace(P_EmpEquip, "'", "''") & "'"
        vSql = vSql & " AND eqiTipoEquipamento = '" & Replace(txTipEquip.Text, "'", "''") & "' and eqiEquipDescartavel = 0"
        vSql = vSql & " AND eqiCodEmpresa = feqCodEmpresa"
        vSql = vSql & " AND eqiCodFabricante = feqCodFabricante"
        PL1.Sql = vSql

      End If
      PL1.SqlOrdCod = "ORDER BY eqiCodEquipamento ASC"
      PL1.SqlOrdAlfa = "ORDER BY eqiDenominacao ASC"

    Case 2 'Tipo Equip..
      PL1.Tipo = CRPLst80.crEnumTipoPickList.crpTpNatural
      PL1.Titulo = "Tipos de Equipamentos"
      PL1.Sql = "TPEQUIP"

    Case 3 'Cargo...
      PL1.Tipo = 0
      PL1.Titulo = "Cargos"
      PL1.Campo1 = "CodCargo"
      PL1.Campo2 = "Denominacao"

      PL1.Sql = "CES_CARGO" & _
          " WHERE CodEmpresa='" & Replace(P_EmpCargo, "'", "''") & "'" & _
          " AND Habilitado=0"

      ' Numeric cargo codes are sorted by value rather than as text, using a conversion that
      ' matches the database class: Val for class 0, TO_NUMBER for class 1 and unlisted classes,
      ' CAST for classes 2 to 4. For example, codes 2 and 10 sort as 2, 10 instead of "10", "2".
      If oModObj.CR_f76CodCargoNumerico() Then
        If HSIS.BDClasse = 0 Then
          PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
        ElseIf HSIS.BDClasse = 1 Then 'Oracle.
          PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
        ElseIf (HSIS.BDClasse = 2) Or (HSIS.BDClasse = 3) Or (HSIS.BDClasse = 4) Then
          PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
        Else
          PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
        End If
      Else
        PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
      End If
      PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"

    End Select

    Call PL1.Ativa()

  End Sub
  ''' <summary>
  ''' Toolbar handler. Any error is reported and control resumes at Exibe so the pointer is
  ''' restored.
  ''' </summary>
  Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

    Dim vRetErro As Short

    On Error GoTo TrataErro

    Select Case Button.Key

    Case "SAI"
      Call VBLibrary.VB6Methods.Unload6(Me)
      Exit Sub

    Case "INCLUI"
      GoTo Exibe

    Case "SALVA"
      ' Save does nothing unless lfModoEdicao is nonzero, which only sMostraTela(1) sets here.
      If lfModoEdicao = 0 Then Exit Sub

      ' Without the insert privilege, the edit is cancelled through the Cancel button, which
      ' closes the form during an inclusion.
      If Not CR_f76ChecaUsrPriv(O_Priv.MapaEpi, CRSegMgr80.crEnumPrivilegios.crEndInsere, 0) Then
        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_CANCELA)
        Exit Sub
      End If

      If Trim(txCodLotacao.Text) = "" Then
        Call oErr.CR_Msg(24, 16, "Crítica")
        Call cmdPlst(0).SetFocus()
        Exit Sub
      End If

      If opAbrangCargo(0).Value Then
        If Trim(txCodCargo.Text) = "" Then
          Call oErr.CR_Msg(24, 16, "Crítica")
          Call cmdPlst(3).SetFocus()
          Exit Sub
        End If

        ' The cargo code is checked against the cargo table again even when it came from the pick
        ' list, so a code that was typed but never confirmed with Enter is caught here. Only after
        ' this check is it copied into S_lciCodCargo.
        lblNomeCargo.Caption = oModObj.CR_f76GetNomeCargo(P_EmpCargo, txCodCargo.Text)
        If lblNomeCargo.Caption = "" Then
          Call oErr.CR_Msg(24, 16, "Crítica")
          Call cmdPlst(3).SetFocus()
          Exit Sub
        End If

        S_lciCodCargo = txCodCargo.Text

      End If

      If Trim(txCodEquipamento.Text) = "" Then
        Call oErr.CR_Msg(24, 16, "Crítica")
        Call cmdPlst(1).SetFocus()
        Exit Sub
      End If

      MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

      ' The save uses the S_lci variables, not the text boxes. Lotação and equipment reach those
      ' variables only through PL1_Change; cargo can also arrive through Enter or the check above.
      With oSauMpEpi
        .CodEmpresa = HSIS.CodEmpresa
        .NroFilial = S_lciNroFilial
        .CodLotacao = S_lciCodLotacao
        .CodCargo = S_lciCodCargo
        .CodEquipamento = S_lciCodEquipamento

        Call .BuscaChave()
        Call .Salva(lfModoEdicao)
        ' A Retorno above 2 is shown as a message code. A result of 1 or 2 produces neither a
        ' message nor an audit entry.
        If .Retorno > 2 Then
          Call oErr.CR_Msg((.Retorno), 16, "Salva")
        End If

      End With

      ' Only a zero result is audited and followed by sMostraTela(3), which rereads the saved
      ' entry and locks the fields.
      If oSauMpEpi.Retorno = 0 Then
        Call oAudit.CR_Registra("Mapa EPI/Inclui/Empresa/Filial/Lotação/Cargo/Equip.: " & HSIS.CodEmpresa & "/" & S_lciNroFilial & "/" & S_lciCodLotacao & "/" & S_lciCodCargo & "/" & S_lciCodEquipamento)
        Call sMostraTela(3)
      End If

      MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
      GoTo Exibe

    Case "CANCELA"
      ' Cancelling an inclusion closes the form. lfModoEdicao is cleared first so that
      ' Form_QueryUnload does not offer to save. In any other state the buttons are reset and the
      ' stored entry is shown again.
      If lfModoEdicao = 1 Then
        lfModoEdicao = 0
        Call VBLibrary.VB6Methods.Unload6(Me)
        Exit Sub
      End If
      Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_SALVA, CRToolBar80.crEnumTBBotaoStatus.crTBIncluindo)
      Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_CANCELA, CRToolBar80.crEnumTBBotaoStatus.crTBIncluindo)
      Call sMostraTela(0)
      lfModoEdicao = 0
      GoTo Exibe

    Case "EXCLUI", "IMPRIME"
      GoTo Exibe

    End Select

Exibe:
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub

TrataErro:
    vRetErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    Resume Exibe

  End Sub
  ''' <summary>
  ''' Carries out the close that Form_Load requested when no branch was available.
  ''' </summary>
  Private Sub Form_Activate() Handles MyBase.Activate

    If bDescarga Then
      Call VBLibrary.VB6Methods.Unload6(Me)
    End If

  End Sub
  ''' <summary>
  ''' Connects both data objects, fills the branch combo, then picks the opening mode from
  ''' S_lciModoAbre. 0 opens an empty inclusion with the next-entry button enabled; any other value
  ''' shows the entry for the current S_lci keys. Any error is reported and the form is closed.
  ''' </summary>
  Private Sub Form_Load() Handles MyBase.Load

    Call setaHelpContextID(Me)

    On Error GoTo TrataErro

    Call CR_s76CenterForm(Me)
    Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
    Call CRTBAR1.CR_SetBarra("0002200")

    With oSauMpEpi
      .BD = HSIS.BDConexao
      .TipoBanco = HSIS.BDClasse
    End With

    With oSauLtCrg
      .BD = HSIS.BDConexao
      .TipoBanco = HSIS.BDClasse
    End With

    lblNomeLotacao.Caption = ""
    lblNomeCargo.Caption = ""
    lblTipoEquipamento.Caption = ""
    lblNomeEquipamento.Caption = ""

    ' For this custom ID the general (all cargos) option is disabled, so each entry must name a
    ' cargo.
    If HSIS.CustomID = "CST0042" Then
      opAbrangCargo(1).Enabled = False
    Else
      opAbrangCargo(1).Enabled = True
    End If

    If O_Opcoes.CadastroUnidades = 1 Then
      Call oSauLtCrg.sCarregaFiliais(HSIS.CodEmpresa, cbFilial)
    Else
      bProcEnc = True
      Call oModObj.CR_sCarregaFiliais(cbFilial, 1)
      bProcEnc = False
    End If

    ' The form cannot work with no branch to choose, so bDescarga defers the close to
    ' Form_Activate.
    If cbFilial.ListCount = 0 Then
      bDescarga = True
      Exit Sub
    Else
      bDescarga = False
    End If

    If S_lciModoAbre = 0 Then
      cbFilial.ListIndex = 0
      Call sMostraTela(1)
      cmdIncProx.Enabled = True
      Exit Sub
    Else
      If S_lciNroFilial Then
        Dim vFilial As Short
        Dim vLstIni As Short
        ' The scan skips a leading TODAS entry, because CShort on that text would raise an error.
        If cbFilial.List(0) = "TODAS" Then
          vLstIni = 1
        Else
          vLstIni = 0
        End If

        For vFilial = vLstIni To cbFilial.ListCount - 1
          If CShort(cbFilial.List(vFilial)) = S_lciNroFilial Then
            cbFilial.ListIndex = vFilial
            Exit For
          End If
        Next
      Else
        cbFilial.ListIndex = 0
      End If
      Call sMostraTela(0)
    End If
    Exit Sub

TrataErro:
    Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")
    Call VBLibrary.VB6Methods.Unload6(Me)

  End Sub

  ''' <summary>
  ''' While editing, a Yes answer saves through the Save button and cancels this close, so the form
  ''' stays open. A No answer lets the form close without saving.
  ''' </summary>
  Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
    If lfModoEdicao Then
      If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", vbQuestion + vbYesNo, "Aviso") = vbYes Then
        ' .. o teste de usuario é feito la' dentro..
        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_SALVA)
        Cancel = True
      End If
    End If
  End Sub
  Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    On Error Resume Next

    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

  End Sub
  ''' <summary>
  ''' Index 0 (specific cargo) shows the cargo controls. Index 1 (general) hides and clears them and
  ''' stores "0" in S_lciCodCargo, the code that sMostraTela reads back as general.
  ''' </summary>
  Private Sub opAbrangCargo_Click(ByRef Index As Short)

    If Index = 0 Then
      lblNomeCargo.Visible = True
      lblCodCargo.Visible = True
      txCodCargo.Visible = True
      cmdPlst(3).Visible = True

    Else
      lblNomeCargo.Caption = ""
      txCodCargo.Text = ""
      S_lciCodCargo = "0"
      lblNomeCargo.Visible = False
      lblCodCargo.Visible = False
      txCodCargo.Visible = False
      cmdPlst(3).Visible = False
    End If

  End Sub
  ''' <summary>
  ''' Copies the pick list result into the fields chosen by Indice, the index set in cmdPLst_Click;
  ''' a false Status copies nothing. Lotação, equipment and cargo also update their S_lci variables,
  ''' which the save uses. The equipment type only fills txTipEquip, which then filters the
  ''' equipment pick list.
  ''' </summary>
  Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

    If Not Status Then
      MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
      Exit Sub
    End If

    Select Case Indice
    Case 0

      txCodLotacao.Text = PL1.Retorno1
      lblNomeLotacao.Caption = PL1.Retorno2
      S_lciCodLotacao = CStr(PL1.Retorno1)

    Case 1
      txCodEquipamento.Text = PL1.Retorno1
      lblNomeEquipamento.Caption = PL1.Retorno2

      S_lciCodEquipamento = txCodEquipamento.Text

    Case 2
      txTipEquip.Text = PL1.Retorno1
      lblTipoEquipamento.Caption = PL1.Retorno2

    Case 3

      txCodCargo.Text = PL1.Retorno1
      lblNomeCargo.Caption = PL1.Retorno2
      S_lciCodCargo = txCodCargo.Text

    End Select

    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

  End Sub
  ''' <summary>
  ''' Reports pick list errors and restores the pointer that cmdPLst_Click left as an hourglass.
  ''' </summary>
  Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

    Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")

    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

  End Sub

  ''' <summary>
  ''' Clears the cargo name once the code box is blank, so no stale name is left beside an empty
  ''' code.
  ''' </summary>
  Private Sub txCodCargo_Change() Handles txCodCargo.Change
    If Trim(txCodCargo.Text) = "" Then
      lblNomeCargo.Caption = ""
    End If
  End Sub
  ''' <summary>
  ''' Enter (13) validates a typed cargo code by looking up its name. An unknown code shows message
  ''' 45 and leaves S_lciCodCargo unchanged; a known code is stored there.
  ''' </summary>
  Private Sub txCodCargo_KeyPress(ByRef KeyAscii As Short) Handles txCodCargo.KeyPress

    If KeyAscii = 13 Then
      If Trim(txCodCargo.Text) <> "" Then
        lblNomeCargo.Caption = oModObj.CR_f76GetNomeCargo(P_EmpCargo, txCodCargo.Text)

        If lblNomeCargo.Caption = "" Then
          Call oErr.CR_Msg(45, 16, "Crítica")
          Exit Sub
        End If
        S_lciCodCargo = txCodCargo.Text
        Exit Sub
      End If
    End If

  End Sub
End Class
