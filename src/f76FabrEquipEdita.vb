' Maintains one equipment-manufacturer record and the list of equipment linked to it, through a
' form with a toolbar, tabbed text boxes and a pick list. Form_Load binds both data objects to the
' shared connection and loads the edit masks. It then calls sMostraTela, which either blanks the
' screen for a new record or reads the record named by O_feqCodFabricante into the boxes. Once the
' loading flags are 0, each Change handler sets lfModoEdicao to 2 unless it is 1, and enables
' toolbar buttons 6 and 7. The SALVA key validates the boxes, copies them into oSauFabEqp and
' saves. Equipment links are added through PL1 and removed through cmdExcEquip, and both paths
' reread the list with sExibeEquip.
Imports VBLibrary.VB6Methods

Partial Class f76FabrEquipEdita
  Inherits VBLibrary.VB6Form


  Private lfCancela As Short
  ''' <summary>
  ''' Screen mode: 0 while only viewing, 1 while a new manufacturer is being entered, 2 once an
  ''' existing one has been changed. SALVA passes it to Salva and to the audit text, and QueryUnload
  ''' uses it to decide whether to ask about saving.
  ''' </summary>
  Private lfModoEdicao As Short
  'Começa com -1 para nunca disparar botões
  'deve ser 0 para qdo botão sair for pressionado
  Private lfTbVz As Short
  'Começa com -1 para não disparar botão qdo trocar de ped
  '0 qdo tela está pronta para ser manuseada
  Private lfLoading As Short
  'Controla disparo de botões por mudança de conteúdo em textos,
  'combos e lists. 0- habilita disparo do botão salva
  'Diferente de 0 desabilita disparo
  Private llCodPess As Integer
  'Variável long para guardar código de pessoa sendo atualizada
  Private oSauFabEqp As New oSauFabrEquip
  ''' <summary>
  ''' Link between this manufacturer and its equipment. It is shared by sExibeEquip, the delete
  ''' button and the pick-list insert, and each of them sets the company and manufacturer keys again
  ''' before use.
  ''' </summary>
  Private oSauFabEqEq As New oSauFabrEqEq
  ''' <summary>
  ''' Each Format/Mask pair is filled once by Form_Load. Format is applied while a box is only
  ''' displaying a value; Mask replaces it when the box gets focus, and sMostraTela and SALVA switch
  ''' back to Format.
  ''' </summary>
  Private CgcFormat As String = ""
  Private CgcMask As String = ""
  Private CEIFormat As String = ""
  Private CeiMask As String = ""
  Private CPFFormat As String = ""
  Private CPFmask As String = ""
  Private InscrEstFormat As String = ""
  Private InscrEstmask As String = ""
  Private InscrMunFormat As String = ""
  Private InscrMunmask As String = ""
  ''' <summary>
  ''' One flag per masked box: 0 CGC, 1 CEI, 2 CPF, 3 state registration, 4 municipal registration.
  ''' A flag of -1 keeps that box's Change event from starting an edit. A GotFocus handler sets it
  ''' to 0, so only changes made after the user entered the box count.
  ''' </summary>
  Private lfloadingMsk(4) As Short

  ''' <summary>
  ''' Code of the equipment last clicked in lstEquip. It is the key that cmdExcEquip deletes.
  ''' </summary>
  Private sCodEquip As String = ""

  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New()
    InitializeComponents()
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub InitializeComponents()
    Me.ObjectIsInitializing = True
    InitializeComponent()
    opTpEmp = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTpEmp_000, opTpEmp_001})
    cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_003})
    Me.ObjectIsInitializing = False
  End Sub

  ''' <summary>
  ''' Rebuilds lstEquip from the links of the manufacturer currently in O_feqCodFabricante, so
  ''' callers must set that global first. Each line is written as "code - name", the shape that
  ''' lstEquip_Click later splits.
  ''' </summary>
  Private Sub sExibeEquip()
    lstEquip.Clear()
    With oSauFabEqEq
      .CodEmpresa = P_EmpEquip
      .CodFabricante = O_feqCodFabricante
      .TotalSet = True
      ' With TotalSet True, MontaSet opens a set over all links, and Retorno stays 0 while a row
      ' is current. LeProximo advances the set until Retorno becomes non-zero, which ends the
      ' loop. An empty set leaves the list empty.
      .MontaSet()
      While .Retorno = 0
        lstEquip.AddItem(.CodEquipamento & " - " & .DenomEquipamento, -1)
        .LeProximo()
      End While
    End With
  End Sub

  ''' <summary>
  ''' Deletes the link picked in lstEquip after a privilege check at level 3 and a confirmation.
  ''' </summary>
  Private Sub cmdExcEquip_Click() Handles cmdExcEquip.Click
    If CR_f76ChecaUsrPriv(O_Priv.CadFornec, 3, 0) Then
      ' The button is disabled before asking, so another deletion needs a new click in the list,
      ' which sets sCodEquip again.
      cmdExcEquip.Enabled = False
      If oErr.CR_Msg(12, 292, "Confirmação") = vbYes Then
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With oSauFabEqEq
          .CodEmpresa = P_EmpEquip
          .CodFabricante = O_feqCodFabricante
          .CodEquipamento = sCodEquip
          .Exclui()
          ' The list is reread only after a successful delete; on failure the old list stays as it
          ' was.
          If .Retorno = 0 Then
            sExibeEquip()
          End If
        End With
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
      End If
    End If
  End Sub

    ''' <summary>
    ''' Opens the equipment pick list for the current company. The choice comes back through
    ''' PL1_Change under index 0, which saves the new link.
    ''' </summary>
    Private Sub cmdIncEquip_Click() Handles cmdIncEquip.Click
        If Not CR_f76ChecaUsrPriv(O_Priv.CadFornec, CRSegMgr80.crEnumPrivilegios.PrivPodeIncluir, 0) Then Exit Sub
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        'Preparando pick list de estados
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        ' Indice 0 routes the answer to the "add equipment" branch of PL1_Change, and index 3 is
        ' used for states.
        PL1.Indice = 0
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLTPListaBD
        PL1.Titulo = "Equipamentos"
        PL1.Campo1 = "eqiCodEquipamento"
        PL1.Campo2 = "eqiDenominacao"
        PL1.Campo3 = "eqiTipoEquipamento"
        PL1.TituloCol3 = "Tipo Equipamento"
        ' Single quotes in the company code are doubled before being placed in the SQL text, so
        ' A'B becomes A''B.
        PL1.Sql = "EQUIPAMENTO WHERE eqiCodEmpresa='" & Replace(P_EmpEquip, "'", "''") & "'"
        PL1.SqlOrdCod = "ORDER BY eqiCodEquipamento ASC"
        PL1.SqlOrdAlfa = "ORDER BY eqiDenominacao ASC"
        ' The hourglass set above is reset by PL1_Change or PL1_TrapError, not here.
        PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Starts a blank new record. If an edit is open and the user says yes, button 6 is clicked
    ''' first to save it, then the screen is cleared with mode 1.
    ''' </summary>
    Private Sub cmdIncProx_Click() Handles cmdIncProx.Click
        If CR_f76ChecaUsrPriv(O_Priv.CadFornec, 2, 0) Then
            If lfModoEdicao Then
                If MsgBox6("Salva os dados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Aviso") = vbYes Then
                    CRTBAR1.CR_ClicaBotao(6)
                End If
            End If
            O_feqModoAbre = 0
            sMostraTela(1)
        End If
    End Sub

  ''' <summary>
  ''' Shared pick-list opener for the cmdPlist array. Index 3 switches the list to the system ESTADO
  ''' table, and the chosen code returns to PL1_Change, which writes it into txUF.
  ''' </summary>
  Private Sub cmdPlist_Click(ByRef Index As Short)
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    'Preparando pick list de estados
    PL1.DBClasse = HSIS.BDClasse
    PL1.DBConexao = HSIS.BDConexao
    PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLTPListaBD
    PL1.Indice = Index
    Select Case Index
      Case 3
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLTPSistema
        PL1.Sql = "ESTADO"
        PL1.Titulo = "Estados"
    End Select
    PL1.Ativa()

  End Sub

  ''' <summary>
  ''' Dispatches toolbar keys. Any run-time error jumps to Trata_Erro, shows the message and resumes
  ''' at Sai so the mouse pointer is always reset.
  ''' </summary>
  Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
    On Error GoTo Trata_Erro
    Dim sCGC As String = ""
    Select Case Button.Key
      Case "SAI"
        Unload6(Me)
        Exit Sub
      Case "INCLUI"
      Case "SALVA"
        ' SALVA does nothing unless a change or a new record has put the screen in mode 1 or 2.
        ' Without the privilege, button 7 is clicked instead.
        If lfModoEdicao Then 'so faz algo se estiver editando
          If Not CR_f76ChecaUsrPriv(O_Priv.CadFornec, 2, 0) Then
            CRTBAR1.CR_ClicaBotao(7)
            Exit Sub
          End If
          Dim nCond As Short
          Dim txMsg As Short
          'checar se ainda há campos a serem validados
          If Trim(txCodFabricante.Text) = "" Then
            oErr.CR_Msg(13, 16, "Crítica")
            SSTab1.Tab = 0
            txCodFabricante.SetFocus()
            Exit Sub
          End If
          If Trim(txNome.Text) = "" Then
            oErr.CR_Msg(14, 16, "Crítica")
            SSTab1.Tab = 0
            txNome.SetFocus()
            Exit Sub
          End If
          SSTab1.Tab = 0
          sCGC = CStr(CRLib80.CRBiblioteca.GetTextBoxValue(txeCPF))
          ' An empty CPF is accepted. Eleven digits with a bad check digit, or any other length
          ' such as 10 digits, raises message 276; answering yes lets the save go on with that
          ' value.
          If Len6(sCGC) Then 'So valida se algo algo foi preenchido
            If Len6(sCGC) = 11 Then
              If Not oLib.CR_fCalcDgCPF(sCGC) Then
                txMsg = oErr.CR_Msg(276, 292, "Confirmação de Parâmetros")
                If txMsg <> vbYes Then
                  txeCPF.SetFocus()
                  Exit Sub
                End If
              End If
            Else
              txMsg = oErr.CR_Msg(276, 292, "Confirmação de Parâmetros")
              If txMsg <> vbYes Then
                txeCPF.SetFocus()
                Exit Sub
              End If
            End If
          End If
          If txeValidadeCRF.Text <> "" Then
            If Not oLib.CR_fIsDate(txeValidadeCRF.FormattedText) Then
              oErr.CR_Msg(22, 16, "Crítica")
              SSTab1.Tab = 0
              txeValidadeCRF.SetFocus()
              Exit Sub
            End If
          End If
          If txeValidadeCRI.Text <> "" Then
            If Not oLib.CR_fIsDate(txeValidadeCRI.FormattedText) Then
              oErr.CR_Msg(22, 16, "Crítica")
              SSTab1.Tab = 0
              txeValidadeCRI.SetFocus()
              Exit Sub
            End If
          End If
          ' The state code must exist in the ESTADO table; a blank state is allowed.
          If Trim(txUF.Text) <> "" Then
            If oModObj.CR_fGetDescrCarac("ESTADO", txUF.Text) = "" Then
              oErr.CR_Msg(24, 16, "Crítica")
              SSTab1.Tab = 1
              txUF.SetFocus()
              Exit Sub
            End If
          End If
          Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

          With oSauFabEqp
            .CodEmpresa = P_EmpEquip
            .CodFabricante = txCodFabricante.Text
            .RazaoSocial = txNome.Text
            .NomeFantasia = txNomeFantasia.Text
            ' Company type 1 keeps the CGC and blanks the CEI, and type 2 does the reverse, so
            ' only the visible document is stored.
            .TipoEmpresa = If(opTpEmp(0).Value, 1, 2)
            If opTpEmp(0).Value Then
              .CGCCompleto = CStr(CRLib80.CRBiblioteca.GetTextBoxValue(txeCGC))
              .CEINumero = ""
            Else
              .CGCCompleto = ""
              .CEINumero = CStr(CRLib80.CRBiblioteca.GetTextBoxValue(txeCEI))
            End If
            ' Each masked value is read before its box returns from edit Mask to display Format,
            ' leaving the screen as it looks after a load.
            txeCGC.Mask = ""
            txeCGC.Format = CgcFormat
            txeCEI.Mask = ""
            txeCEI.Format = CEIFormat
            .CPFNumeroDigito = CStr(CRLib80.CRBiblioteca.GetTextBoxValue(txeCPF))
            txeCPF.Mask = ""
            txeCPF.Format = CPFFormat
            .InscrEstadual = CStr(CRLib80.CRBiblioteca.GetTextBoxValue(txeInscrEst))
            txeInscrEst.Mask = ""
            txeInscrEst.Format = InscrEstFormat
            .InscrMunicipal = CStr(CRLib80.CRBiblioteca.GetTextBoxValue(txeInscrMun))
            txeInscrMun.Mask = ""
            txeInscrMun.Format = InscrMunFormat
            ' The notes are split into four 250-character pieces. A 600-character text gives Obs1
            ' chars 1-250, Obs2 251-500, Obs3 501-600 and an empty Obs4; Obs4 takes everything
            ' past 750. sMostraTela joins them back together.
            .Obs1 = Strings.Left(txObservacao.Text, 250)
            .Obs2 = Mid(txObservacao.Text, 251, 250)
            .Obs3 = Mid(txObservacao.Text, 501, 250)
            .Obs4 = Mid(txObservacao.Text, 751)
            .EndRua = txRua.Text
            .EndNumero = txNro.Text
            .EndComplem = txCompl.Text
            .EndBairro = txBairro.Text
            .EndCidade = txMunic.Text
            .EndEstado = txUF.Text
            .EndCEP = txeCEP.Text
            .Telefone = txTel.Text
            .Ramal = txRamal.Text
            .Fax = txFax.Text
            .NomeContato = txContato.Text
            .Email = txEMail.Text
            .HomePage = txInternet.Text
            .NroCRF = txNroCRF.Text
            ' An empty date box stores an empty string rather than the mask's formatted text.
            If txeValidadeCRF.Text <> "" Then
              .ValidadeCRF = txeValidadeCRF.FormattedText
            Else
              .ValidadeCRF = ""
            End If
            .NroCRI = txNroCRI.Text
            If txeValidadeCRI.Text <> "" Then
              .ValidadeCRI = txeValidadeCRI.FormattedText
            Else
              .ValidadeCRI = ""
            End If

            ' Retorno above 2 is shown as a message code. 0 means saved, which writes an audit
            ' entry naming Inclui for mode 1 and Edita otherwise, then reloads the record with
            ' mode 3. The values 1 and 2 click button 7.
            .BuscaChave()
            .Salva(lfModoEdicao)
            If .Retorno > 2 Then
              oErr.CR_Msg(.Retorno, 16, "Salva")
            ElseIf .Retorno = 0 Then
              oAudit.CR_Registra("Fabricantes/Fornecedores/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/: " & txCodFabricante.Text)
              sMostraTela(3)
            Else
              Me.CRTBAR1.CR_ClicaBotao(7)
            End If
          End With

        Else
          Exit Sub
        End If
      Case "EXCLUI"
      Case "CANCELA"
        ' Cancelling a new record closes the form. The mode is cleared first so QueryUnload does
        ' not offer to save it.
        If lfModoEdicao = 1 Then
          lfModoEdicao = 0
          Unload6(Me)
          Exit Sub
        Else
          'Preparando a tela para uma nova opz.
          CRTBAR1.CR_SetBotao(6, 2)
          CRTBAR1.CR_SetBotao(7, 2)
          ' For an existing record, sMostraTela(0) rereads it from the database, which discards
          ' the typed changes. Mode 0 has to be set afterwards because case 0 does not set it.
          sMostraTela(0)
          lfModoEdicao = 0
        End If

    End Select
Sai:
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    Exit Sub
Trata_Erro:
    oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    Resume Sai
  End Sub

  ''' <summary>
  ''' Prepares the form: centres it, sets the toolbar, binds both data objects to the shared
  ''' connection and loads the five edit masks before any record is shown.
  ''' </summary>
  Private Sub Form_Load() Handles MyBase.Load
    setaHelpContextID(Me)
    CR_s76CenterForm(Me)
    CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
    CRTBAR1.CR_SetBarra("0002200")

    'Setando objeto de fabricante de equipamentos para interface com BD
    With oSauFabEqp
      .BD = HSIS.BDConexao
      .TipoBanco = HSIS.BDClasse
    End With
    'Setando objeto de associaçã de fabricante de equipamentos para interface com BD
    With oSauFabEqEq
      .BD = HSIS.BDConexao
      .TipoBanco = HSIS.BDClasse
    End With

    Dim nCond As Short
    Dim txMsg As Short

    ' All loading flags start at -1 so that filling the boxes below does not count as an edit.
    lfLoading = -1
    lfloadingMsk(0) = -1
    lfloadingMsk(1) = -1
    lfloadingMsk(2) = -1
    lfloadingMsk(3) = -1
    lfloadingMsk(4) = -1
    'Carregando máscárasdas de edição utilizadas no aplicativo
    'Máscara de CGC
    nCond = oModObj.CR_fGetMascEdicao(4, "global", CgcMask, CgcFormat)
    If nCond > 0 Then
      txMsg = oErr.CR_Msg(30, 64, "Crítica")
      CRTBAR1.CR_SetBotao(6, 2)
      CRTBAR1.CR_SetBotao(7, 2)
      Exit Sub
    End If
    txeCGC.Format = CgcFormat

    'Máscara de CEI
    nCond = oModObj.CR_fGetMascEdicao(5, "global", CeiMask, CEIFormat)
    If nCond > 0 Then
      txMsg = oErr.CR_Msg(31, 64, "Crítica")
      CRTBAR1.CR_SetBotao(6, 2)
      CRTBAR1.CR_SetBotao(7, 2)
      Exit Sub
    End If
    txeCEI.Format = CEIFormat
    'Máscara de CPF
    nCond = oModObj.CR_fGetMascEdicao(6, "global", CPFmask, CPFFormat)
    If nCond > 0 Then
      txMsg = oErr.CR_Msg(32, 64, "Crítica")
      CRTBAR1.CR_SetBotao(6, 2)
      CRTBAR1.CR_SetBotao(7, 2)
      Exit Sub
    End If
    txeCPF.Format = CPFFormat
    'Máscara de InscrEst
    nCond = oModObj.CR_fGetMascEdicao(7, "global", InscrEstmask, InscrEstFormat)
    If nCond > 0 Then
      txMsg = oErr.CR_Msg(33, 64, "Crítica")
      CRTBAR1.CR_SetBotao(6, 2)
      CRTBAR1.CR_SetBotao(7, 2)
      Exit Sub
    End If
    txeInscrEst.Format = InscrEstFormat
    'Inscrição municipal
    nCond = oModObj.CR_fGetMascEdicao(8, "global", InscrMunmask, InscrMunFormat)
    If nCond > 0 Then
      txMsg = oErr.CR_Msg(34, 64, "Crítica")
      CRTBAR1.CR_SetBotao(6, 2)
      CRTBAR1.CR_SetBotao(7, 2)
      Exit Sub
    End If
    txeInscrMun.Format = InscrMunFormat

    ' O_feqModoAbre 0 opens a blank new record and enables "include next". Any other value loads
    ' the manufacturer whose code is in O_feqCodFabricante.
    If O_feqModoAbre = 0 Then
      sMostraTela(1)
      'Habilita opção de inclusão de próximo
      cmdIncProx.Enabled = True
    Else
      txCodFabricante.Text = O_feqCodFabricante
      sMostraTela(0)
    End If

  End Sub

  ''' <summary>
  ''' While an edit is open, answering yes clicks button 6 and cancels this unload, so the form
  ''' stays open after the save. Answering no lets it close and drops the changes.
  ''' </summary>
  Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
    If lfModoEdicao Then
      If MsgBox6("Salva os dados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Aviso") = vbYes Then
        CRTBAR1.CR_ClicaBotao(6)
        Cancel = True
        Exit Sub
      End If
    End If
  End Sub

  Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    On Error Resume Next
  End Sub

  ''' <summary>
  ''' Screen states. Case 1 blanks the screen for a new record in mode 1. Case 2 blanks it read-only
  ''' with lfTbVz -1. Cases 3, 4 and any other value fall through to reread the manufacturer from
  ''' the database; case 3, used after a successful save, also sets lfTbVz back to 0.
  ''' </summary>
  Private Sub sMostraTela(ByRef pOper As Short)
    On Error GoTo Trata_Erro
    Dim sCodFab As String
    Dim sCGC As String
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    'Oper pode ser Limpa/Busca
    Select Case pOper
      Case 1
        CRTBAR1.CR_SetBotao(6, 1)
        CRTBAR1.CR_SetBotao(7, 1)
        SSTab1.TabEnabled(2) = False
        lfModoEdicao = 1
        ' Clearing the boxes fires their Change events, so the flags stay at -1 until the clearing
        ' is done and are set to 0 at the end.
        lfLoading = -1
        lfloadingMsk(0) = -1
        lfloadingMsk(1) = -1
        lfloadingMsk(2) = -1
        lfloadingMsk(3) = -1
        lfloadingMsk(4) = -1
        txCodFabricante.Enabled = True 'Habilita código de fornecedor
        txCodFabricante.Text = ""
        txNome.Text = ""
        opTpEmp(0).Value = True
        txNomeFantasia.Text = ""
        txeCGC.Mask = ""
        txeCGC.Format = CgcFormat
        txeCEI.Mask = ""
        txeCEI.Format = CEIFormat
        txeCPF.Mask = ""
        txeCPF.Format = CPFFormat
        txeInscrEst.Mask = ""
        txeInscrEst.Format = InscrEstFormat
        txeInscrMun.Mask = ""
        txeInscrMun.Format = InscrMunFormat
        txeCGC.Text = ""
        txeCEI.Text = ""
        txeCPF.Text = ""
        txeInscrEst.Text = ""
        txeInscrMun.Text = ""
        txObservacao.Text = ""
        txRua.Text = ""
        txNro.Text = ""
        txCompl.Text = ""
        txBairro.Text = ""
        txMunic.Text = ""
        txUF.Text = ""
        txeCEP.Text = ""
        txTel.Text = ""
        txRamal.Text = ""
        txFax.Text = ""
        txContato.Text = ""
        txEMail.Text = ""
        txInternet.Text = ""
        txNroCRF.Text = ""
        txeValidadeCRF.Text = ""
        txNroCRI.Text = ""
        txeValidadeCRI.Text = ""
        lstEquip.Clear()
        cmdExcEquip.Enabled = False
        sExibeEquip()
        lfLoading = 0
        txCodFabricante.SetFocus()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
      Case 2
        ' From here the change handlers stay silent until a later call with case 3 sets lfTbVz
        ' back to 0.
        lfTbVz = -1
        SSTab1.TabEnabled(2) = False
        lfLoading = -1
        lfloadingMsk(0) = -1
        lfloadingMsk(1) = -1
        lfloadingMsk(2) = -1
        lfloadingMsk(3) = -1
        lfloadingMsk(4) = -1
        txCodFabricante.Enabled = False 'Desabilita código de fornecedor
        txCodFabricante.Text = ""
        txNome.Text = ""
        opTpEmp(0).Value = True
        txNomeFantasia.Text = ""
        txeCGC.Mask = ""
        txeCGC.Format = CgcFormat
        txeCEI.Mask = ""
        txeCEI.Format = CEIFormat
        txeCPF.Mask = ""
        txeCPF.Format = CPFFormat
        txeInscrEst.Mask = ""
        txeInscrEst.Format = InscrEstFormat
        txeInscrMun.Mask = ""
        txeInscrMun.Format = InscrMunFormat
        txeCGC.Text = ""
        txeCEI.Text = ""
        txeCPF.Text = ""
        txeInscrEst.Text = ""
        txeInscrMun.Text = ""
        txObservacao.Text = ""
        txRua.Text = ""
        txNro.Text = ""
        txCompl.Text = ""
        txBairro.Text = ""
        txMunic.Text = ""
        txUF.Text = ""
        txeCEP.Text = ""
        txTel.Text = ""
        txRamal.Text = ""
        txFax.Text = ""
        txContato.Text = ""
        txEMail.Text = ""
        txInternet.Text = ""
        txNroCRF.Text = ""
        txeValidadeCRF.Text = ""
        txNroCRI.Text = ""
        txeValidadeCRI.Text = ""
        lstEquip.Clear()
        cmdExcEquip.Enabled = False
        sExibeEquip()
        CRTBAR1.CR_SetBotao(6, 2)
        CRTBAR1.CR_SetBotao(7, 2)
        lfModoEdicao = 0
        lfLoading = 0
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
      Case 4
        CRTBAR1.CR_SetBotao(6, 2)
        CRTBAR1.CR_SetBotao(7, 2)
        lfModoEdicao = 0
      Case 3
        lfTbVz = 0
        CRTBAR1.CR_SetBotao(6, 2)
        CRTBAR1.CR_SetBotao(7, 2)
        lfModoEdicao = 0
    End Select
    lfLoading = -1
    lfloadingMsk(0) = -1
    lfloadingMsk(1) = -1
    lfloadingMsk(2) = -1
    lfloadingMsk(3) = -1
    lfloadingMsk(4) = -1
    ' Masked boxes go back to display format before new values are written, so the values are laid
    ' out by Format, not typed through the Mask.
    txeCGC.Mask = "" : txeCGC.Format = CgcFormat
    txeCEI.Mask = "" : txeCEI.Format = CEIFormat
    txeCPF.Mask = "" : txeCPF.Format = CPFFormat
    txeInscrEst.Mask = "" : txeInscrEst.Format = InscrEstFormat
    txeInscrMun.Mask = "" : txeInscrMun.Format = InscrMunFormat
    SSTab1.TabEnabled(2) = True

    ' The code in the box becomes the global key used by this read and by sExibeEquip.
    O_feqCodFabricante = txCodFabricante.Text
    With oSauFabEqp
      .CodEmpresa = P_EmpEquip
      .CodFabricante = O_feqCodFabricante
      ' TotalSet False asks MontaSet for the single matching record. If none is found the boxes
      ' keep their contents, the equipment list is not refreshed and the code box stays as it was.
      .TotalSet = False
      .MontaSet()
      If .Retorno <> 0 Then
        lfLoading = 0
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
      End If
      txCodFabricante.Text = .CodFabricante
      txNome.Text = .RazaoSocial
      If .TipoEmpresa = 1 Then
        opTpEmp(0).Value = True
      Else
        opTpEmp(1).Value = True
      End If
      txNomeFantasia.Text = .NomeFantasia
      ' TipoEmpresa 1 selects option 0 (CGC) and 2 selects option 1 (CEI), matching how SALVA
      ' stores it.
      opTpEmp(.TipoEmpresa - 1).Value = True
      'CPF/CGC
      txeCGC.Text = .CGCCompleto
      txeCEI.Text = .CEINumero
      txeCPF.Text = .CPFNumeroDigito
      txeInscrEst.Text = .InscrEstadual
      txeInscrMun.Text = .InscrMunicipal
      txObservacao.Text = .Obs1 & .Obs2 & .Obs3 & .Obs4

      txRua.Text = .EndRua
      txNro.Text = .EndNumero
      txCompl.Text = .EndComplem
      txBairro.Text = .EndBairro
      txMunic.Text = .EndCidade
      txUF.Text = .EndEstado
      txeCEP.Text = .EndCEP
      txTel.Text = .Telefone
      txRamal.Text = .Ramal
      txFax.Text = .Fax
      txContato.Text = .NomeContato
      txEMail.Text = .Email
      txInternet.Text = .HomePage
      txNroCRF.Text = .NroCRF
      txeValidadeCRF.Text = .ValidadeCRF
      txNroCRI.Text = .NroCRI
      txeValidadeCRI.Text = .ValidadeCRI

    End With

    lstEquip.Clear()
    cmdExcEquip.Enabled = False
    sExibeEquip()
    ' After a read the code is locked, so an existing manufacturer's key cannot be edited.
    txCodFabricante.Enabled = False
    lfLoading = 0
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub
Trata_Erro:
    ' When CR_TrataErros returns 5, execution resumes at the statement after the failing one. Any
    ' other result resets the pointer and leaves the method.
    Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
      Case 5
        Resume Next
    End Select
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
  End Sub

  ''' <summary>
  ''' Takes the code part of the clicked "code - name" line. For "EQ01 - Pump", InStr finds " - " at
  ''' 5, so Left keeps 4 characters, "EQ01".
  ''' </summary>
  Private Sub lstEquip_Click() Handles lstEquip.Click
    If lstEquip.ListCount Then
      sCodEquip = Strings.Left(lstEquip.Text, InStr(lstEquip.Text, " - ") - 1)
      cmdExcEquip.Enabled = True
    End If
  End Sub

  ''' <summary>
  ''' Shows the CGC or the CEI box to match the chosen company type. Outside loading, the click also
  ''' counts as an edit.
  ''' </summary>
  Private Sub opTpEmp_Click(ByRef Index As Short)

    If opTpEmp(0).Value Then
      lbCGC.Visible = True : txeCGC.Visible = True
      lbCEI.Visible = False : txeCEI.Visible = False
    Else
      lbCGC.Visible = False : txeCGC.Visible = False
      lbCEI.Visible = True : txeCEI.Visible = True
    End If

    If lfLoading = 0 Then
      If lfModoEdicao <> 1 Then
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(6, 1)
        CRTBAR1.CR_SetBotao(7, 1)
      End If
    End If

  End Sub

    ''' <summary>
    ''' Status False means the pick list was closed without a choice, so only the pointer is reset.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Not Status Then
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        Select Case Indice
            Case 0 'Inclusão de equipamento
                With oSauFabEqEq
                    .CodEmpresa = P_EmpEquip
                    .CodFabricante = O_feqCodFabricante
                    .CodEquipamento = PL1.Retorno1
                    .BuscaChave()
                    ' Salva(1) inserts a new link. On success the list is reread and the delete
                    ' button disabled, because the old selection no longer exists.
                    .Salva(1)
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        cmdExcEquip.Enabled = False
                        sExibeEquip()
                    End If
                End With
            Case 3
                ' State codes from the list are stored in upper case, as txUF_LostFocus also does.
                txUF.Text = UCase(PL1.Retorno1)
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Pick-list errors are reported here, and the hourglass set before Ativa is reset.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub txBairro_Change() Handles txBairro.Change
        ' The Or of the two flags is 0 only when both are 0; -1 Or 0 gives -1, which blocks the
        ' edit. A new record (mode 1) keeps its mode so it is still saved as an insert.
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txCompl_Change() Handles txCompl.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txContato_Change() Handles txContato.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txeCEI_Change() Handles txeCEI.Change
        ' Masked boxes test their own lfloadingMsk entry instead of lfLoading, so swapping Mask
        ' and Format in code is not taken as a user change.
        If (lfloadingMsk(1) Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Entering the box switches from display Format to the edit Mask and enables edit detection
    ''' for it.
    ''' </summary>
    Private Sub txeCEI_GotFocus() Handles txeCEI.GotFocus
        lfloadingMsk(1) = 0
        txeCEI.Mask = CeiMask
        txeCEI.Format = ""
    End Sub

    Private Sub txeCEP_Change() Handles txeCEP.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txeCEP_GotFocus() Handles txeCEP.GotFocus
        lfloadingMsk(4) = 0
        ' Five digits, a dash and three digits.
        txeCEP.Mask = "#####-###"
    End Sub

    Private Sub txeCEP_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txeCEP.KeyDown
        If KeyCode = vbKeyReturn Then
            ' Enter looks up the address for the typed CEP and, when found, fills street,
            ' district, city and state. Those assignments fire the Change handlers like typing
            ' would.
            If CR_f77BuscaLogradouro(txRua.Text, CStr(CRLib80.CRBiblioteca.GetTextBoxValue(txeCEP)), I_LogrCep) Then
                txRua.Text = I_LogrCep.NoLogr
                txBairro.Text = I_LogrCep.Bairro
                txMunic.Text = I_LogrCep.Cidade
                txUF.Text = I_LogrCep.UnidFed
            End If
        End If
    End Sub

    Private Sub txeCEP_LostFocus() Handles txeCEP.LostFocus
        ' A CEP box left with no digits is cleared entirely, so a mask placeholder is not saved.
        If CRLib80.CRBiblioteca.GetTextBoxValue(txeCEP) = "" Then
            txeCEP.Mask = ""
            txeCEP.Text = ""
        End If
    End Sub

    Private Sub txeCGC_Change() Handles txeCGC.Change
        If (lfloadingMsk(0) Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txeCGC_GotFocus() Handles txeCGC.GotFocus
        lfloadingMsk(0) = 0
        txeCGC.Mask = CgcMask
        txeCGC.Format = ""
    End Sub

    Private Sub txeCPF_Change() Handles txeCPF.Change
        If (lfloadingMsk(2) Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txeCPF_GotFocus() Handles txeCPF.GotFocus
        lfloadingMsk(2) = 0
        txeCPF.Mask = CPFmask
        txeCPF.Format = ""
    End Sub

    ''' <summary>
    ''' Enter only warns (message 275) when the CPF is not 11 digits or its check digit fails. It
    ''' does not block, and SALVA checks the CPF again.
    ''' </summary>
    Private Sub txeCPF_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txeCPF.KeyDown
        Dim sTexto As String
        sTexto = ""
        If KeyCode = vbKeyReturn Then
            sTexto = CStr(CRLib80.CRBiblioteca.GetTextBoxValue(txeCPF))
            If Len6(sTexto) = 11 Then ' CPF valido
                If Not oLib.CR_fCalcDgCPF(sTexto) Then
                    oErr.CR_Msg(275, 64, "Crítica")
                    txeCPF.SetFocus()
                    Exit Sub
                End If
            Else
                oErr.CR_Msg(275, 64, "Crítica")
                txeCPF.SetFocus()
            End If
        End If
    End Sub

    Private Sub txeInscrEst_Change() Handles txeInscrEst.Change
        If (lfloadingMsk(3) Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txeInscrEst_GotFocus() Handles txeInscrEst.GotFocus
        lfloadingMsk(3) = 0
        txeInscrEst.Mask = InscrEstmask
        txeInscrEst.Format = ""
    End Sub

    Private Sub txeInscrMun_Change() Handles txeInscrMun.Change
        If (lfloadingMsk(4) Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txeInscrMun_GotFocus() Handles txeInscrMun.GotFocus
        lfloadingMsk(4) = 0
        txeInscrMun.Mask = InscrMunmask
        txeInscrMun.Format = ""
    End Sub

    ''' <summary>
    ''' Dates are only checked when saving; this handler just marks the screen as changed.
    ''' </summary>
    Private Sub txeValidadeCRF_Change() Handles txeValidadeCRF.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txeValidadeCRI_Change() Handles txeValidadeCRI.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txFax_Change() Handles txFax.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txMunic_Change() Handles txMunic.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txNomeFantasia_Change() Handles txNomeFantasia.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txNro_Change() Handles txNro.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txNroCRF_Change() Handles txNroCRF.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txNroCRI_Change() Handles txNroCRI.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txObservacao_Change() Handles txObservacao.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txEMail_Change() Handles txEMail.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txInternet_Change() Handles txInternet.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txNome_Change() Handles txNome.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txRamal_Change() Handles txRamal.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txRua_Change() Handles txRua.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    Private Sub txTel_Change() Handles txTel.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Typed and picked state codes both pass through here. Validity is checked on Enter in
    ''' KeyPress and again by SALVA.
    ''' </summary>
    Private Sub txUF_Change() Handles txUF.Change
        If (lfLoading Or lfTbVz) = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(6, 1)
                CRTBAR1.CR_SetBotao(7, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter with a blank box is ignored. Otherwise the code is uppercased before the ESTADO
    ''' lookup, so "sp" is looked up as "SP".
    ''' </summary>
    Private Sub txUF_KeyPress(ByRef KeyAscii As Short) Handles txUF.KeyPress
        If KeyAscii = vbKeyReturn Then
            If Trim(txUF.Text) = "" Then Exit Sub
            txUF.Text = UCase(txUF.Text)
            If oModObj.CR_fGetDescrCarac("ESTADO", txUF.Text) = "" Then
                oErr.CR_Msg(24, 16, "Crítica")
                txUF.SetFocus()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uppercasing on exit keeps the stored state code in the same case as codes chosen from the
    ''' pick list.
    ''' </summary>
    Private Sub txUF_LostFocus() Handles txUF.LostFocus
        txUF.Text = UCase(txUF.Text)
    End Sub
End Class
