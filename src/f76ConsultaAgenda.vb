' Shows one consultation, identified by person, date and time, and lets the user remove a
' prescribed medication from it. sMostraTela reads the consultation record into the controls, then
' lists its measures (sExibeProv) and refreshes the medication grid. sBuscaCNES fills the
' health-unit fields from a CNES code. sExclui deletes the medication inside a transaction,
' returns its quantity to stock and adds it to today's movement row. The procedures share the key
' fields lCodPessoa and vDataConsulta, and sExclui also uses QtdeMedicamento.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class f76ConsultaAgenda
  Inherits VBLibrary.VB6Form

  ''' <summary>
  ''' Set to True while sMostraTela copies the record into the controls and back to False when it
  ''' ends.
  ''' </summary>
  Dim lfLoading As Short
  ''' <summary>
  ''' Together with vDataConsulta and sHoraConsulta, this forms the consultation key used by
  ''' sMostraTela, sExibeProv and sExclui.
  ''' </summary>
  Dim lCodPessoa As Integer
  Dim lfModoEdicao As Short
  Dim vDataConsulta As Object
  ''' <summary>
  ''' Quantity that sExclui adds back to stock and to the movement row.
  ''' </summary>
  Dim QtdeMedicamento As Double
  Dim iNrSP As Short

  Private components As System.ComponentModel.IContainer
  Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
  Public opTpAtend As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
  Public optCond As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
  Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

  ''' <summary>
  ''' Copies the unit fields only when the lookup for PL1.Retorno1 returns 0. On any runtime error
  ''' it shows the message and still resets the pointer through L0.
  ''' </summary>
  Private Sub sBuscaCNES()
    On Error GoTo L1

    Me.MousePointer = 11

    With oCadCNES
      .codCNES = PL1.Retorno1
      .TotalSet = False
      .MontaSet()
      If .Retorno = 0 Then
        txESCodCNES.Text = .codCNES
        txUnidAtendMedico.Text = .NomeUnidade
        txTel.Text = .Telefone
        txEMail.Text = .Email
      End If
    End With

L0:
    Me.MousePointer = 0
    Exit Sub

L1:
    iNrSP = CR77Lib.oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Busca os Dados", 0)
    Resume L0

  End Sub

  Private Sub sExclui()
    On Error GoTo L0
    Dim bLigouTrans As Short
    Dim lQtde As Double
    bLigouTrans = 0

    cmdExcMedic.Enabled = False
    ' Unless the message returns 6, the procedure exits and the delete button stays disabled.
    If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") <> 6 Then Exit Sub

    Me.MousePointer = 11

    'acerta estoque de medicamentos
    With oSauMF
      .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
      .NroFilial = O_SAU.P_scmNroFilial
      .CodLotacao = O_SAU.P_scmCodLotacao
      .CodMedicamento = O_SAU.P_scmCodMedicamento
      .TotalSet = False
      .MontaSet(CR77Lib.P_EmpExMed)
    End With
    ' The transaction is used only when BDClasse is not 2. bLigouTrans is set anyway, and the
    ' rollback tests BDClasse again.
    If CR77LibLogin.HSIS.BDClasse <> 2 Then CR77LibLogin.HSIS.BDConexao.BeginTrans()
    bLigouTrans = -1

    With oSauCsltMd
      .CodPessoa = lCodPessoa
      .DataConsulta = vDataConsulta
      .HoraConsulta = sHoraConsulta
      .CodMedicamento = O_SAU.P_scmCodMedicamento
      .Exclui()
      ' A failed delete skips the stock and movement steps and goes straight to rollback.
      If .Retorno <> 0 Then
        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
        GoTo L1
      End If
    End With

    'acerta estoque de medicamentos
    With oSauMF
      .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
      .NroFilial = O_SAU.P_scmNroFilial
      .CodLotacao = O_SAU.P_scmCodLotacao
      .CodMedicamento = O_SAU.P_scmCodMedicamento
      ' If no stock row matches, stock is left unchanged. Otherwise, for example, 10 in stock plus
      ' a quantity of 3 saves 13.
      If .BuscaChave Then
        .Quantidade = .Quantidade + QtdeMedicamento
        .Salva(2)
        ' A failure here is reported and rolled back.
        If .Retorno Then
          CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
          GoTo L1
        End If
      End If
    End With

    'acerta movimentacao de medicamento
    With oSauMdMv
      .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
      .NroFilial = O_SAU.P_scmNroFilial
      .CodLotacao = O_SAU.P_scmCodLotacao
      .CodMedicamento = O_SAU.P_scmCodMedicamento
      ' The key includes today's date and operation "E", so all deletions of one medication on the
      ' same day add up in a single row.
      .DataRegistro = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
      .Operacao = "E"
      .ValorAquisicao = 0
      If .BuscaChave() Then
        .TotalSet = False
        .MontaSet(CR77Lib.P_EmpExMed)
        ' For example, an existing 5 plus QtdeMedicamento 3 gives 8. With no row, 0 plus 3 gives
        ' 3.
        lQtde = .QtdeMovimentada
      Else
        lQtde = 0
      End If
      .QtdeMovimentada = lQtde + QtdeMedicamento
      ' The key is checked again to choose Salva(2) for an existing row or Salva(1) for a new one.
      If .BuscaChave() Then
        .Salva(2)
      Else
        .Salva(1)
      End If
      ' Return codes 1 and 2 are accepted here. Only values above 2 count as failure.
      If .Retorno > 2 Then
        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
        GoTo L1
      End If
    End With

    If CR77LibLogin.HSIS.BDClasse <> 2 Then CR77LibLogin.HSIS.BDConexao.CommitTrans()

    CR77Lib.oAudit.CR_Registra("Consulta/Histórico/Exclui/" & _
                        "Filial: " & O_SAU.P_slmNroFilial & _
                        " Lotação: " & O_SAU.P_scmCodLotacao & _
                        " Medicam.:" & O_SAU.P_scmCodMedicamento & _
                        " Data: " & VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0))

    Me.MousePointer = 0

    Exit Sub
' Reached only through a runtime error. It reports the error and falls into L1 so an open
' transaction is rolled back. The success path exits earlier.
L0:
    CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Atualização")
L1:
    If bLigouTrans Then
      bLigouTrans = 0
      If CR77LibLogin.HSIS.BDClasse <> 2 Then CR77LibLogin.HSIS.BDConexao.RollbackTrans()
    End If
    Me.MousePointer = 0
  End Sub

  Private Sub sMontaCabecFarm()

    ' Fills header row 0 with the captions of the four columns.
    grComposFarm.Row = 0
    grComposFarm.Col = 0
    grComposFarm.Text = "Código"
    grComposFarm.Col = 1
    grComposFarm.Text = "Denominação"
    grComposFarm.Col = 2
    grComposFarm.Text = "Quantidade"
    grComposFarm.Col = 3
    grComposFarm.Text = "Tipo Quantidade"

  End Sub

  ''' <summary>
  ''' Reads every measure row for the current consultation, TotalSet True with LeProximo, until
  ''' Retorno is nonzero. Each row becomes a list line "code - description".
  ''' </summary>
  Private Sub sExibeProv()
    Dim s As String

    lstProvid.Clear()
    With oSauCsltPr
      .CodPessoa = lCodPessoa
      .DataConsulta = vDataConsulta
      .HoraConsulta = sHoraConsulta
      .TotalSet = True
      .MontaSet()
      While .Retorno = 0

        s = .CodProvidencia & " - " & CR77Lib.oModObj.CR_fGetDescrCarac("PROVIDEN", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(.CodProvidencia))

        lstProvid.AddItem(s, -1)
        .LeProximo()
      End While
    End With

  End Sub

  Private Sub sSetBotoesEdit(ByVal pModo As Boolean)

    ' True enables OK and Cancel and disables Edit. False does the reverse. The same value sets
    ' CRMATR1.CR_iBloqueado.
    If pModo = True Then
      Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_OK, CRToolBar80.crEnumTBBotaoStatus.CR_TB_BT_ENABLED)
      Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_CANCEL, CRToolBar80.crEnumTBBotaoStatus.CR_TB_BT_ENABLED)
      Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_EDIT, CRToolBar80.crEnumTBBotaoStatus.CR_TB_BT_DISABLED)
    Else
      Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_OK, CRToolBar80.crEnumTBBotaoStatus.CR_TB_BT_DISABLED)
      Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_CANCEL, CRToolBar80.crEnumTBBotaoStatus.CR_TB_BT_DISABLED)
      Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_EDIT, CRToolBar80.crEnumTBBotaoStatus.CR_TB_BT_ENABLED)
    End If

    CRMATR1.CR_iBloqueado = pModo

  End Sub

  Private Sub sMostraTela()
    ' Any failing assignment is skipped silently, so one bad field does not stop the rest of the
    ' screen from loading.
    On Error Resume Next

    With oSauCslt
      .CodPessoa = lCodPessoa
      .DataConsulta = vDataConsulta
      .HoraConsulta = sHoraConsulta
      .TotalSet = False
      .MontaSet()
      If .Retorno = 0 Then
        lfLoading = True
        txeDataConsulta.Text = .DataConsulta
        txeHorario.Text = .HoraConsulta
        ' Both options are cleared first, so a TipoAtendimento other than 1 or 2 leaves neither
        ' selected.
        opTpAtend(0).Value = False
        opTpAtend(1).Value = False
        If .TipoAtendimento = 1 Then
          opTpAtend(0).Value = True
        ElseIf .TipoAtendimento = 2 Then
          opTpAtend(1).Value = True
        End If

        ' Each long text is stored in four parts that are joined here.
        txMotivo.Text = .Motivo & .Motivo1 & .Motivo2 & .Motivo3
        txDescComplLesao.Text = .DescComplLesao
        txDiagnostico.Text = .Diagnostico & .Diagnostico1 & .Diagnostico2 & .Diagnostico3
        txProcClinicos.Text = .ProcClinicos & .ProcClinicos1 & .ProcClinicos2 & .ProcClinicos3
        txObservacao.Text = .Observacao & .Observacao1 & .Observacao2 & .Observacao3
        txCodEncam.Text = .CodEncaminhamento
        lblEncaminhamento.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("ENCAMNTO", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(.CodEncaminhamento))
        chkAfastamento.Value = .Afastamento
        chkInternacao.Value = .Internação
        chkEmiteCAT.Value = .EmissaoCAT
        chkEmiteAtestado.Value = .EmissaoAtestado
        txNroDiasAfast.Text = .NroDiasAfastamento
        txeDataAfast.Enabled = True
        txeDataAfast.Text = .DataAfastamento
        txTipoAfastamento.Text = .TipoAfastamento
        ' A result of -1 leaves the label blank. Otherwise the label shows the trimmed description
        ' from O_SAU.P_IA.
        If CR77Lib.CR_fGetTipoAfastam(.TipoAfastamento, O_SAU.P_IA) = -1 Then
          lblTpAfast.Caption = ""
        Else
          lblTpAfast.Caption = Trim(O_SAU.P_IA.Denom)
        End If
        cmdPlst(2).Enabled = True
        txUnidAtendMedico.Text = .UnidAtendMedico
        txESCodCNES.Text = .ESCodCNES
        txTel.Text = .CNESTelefone
        txEMail.Text = .CNESEmail
        txCodMedico.Text = .CodMedico
        lblNomeMedico.Caption = CR77Lib.oModObj.CR_fGetNomeMedico(CR77Lib.P_EmpExMed, .CodMedico)
        txRestrRet.Text = .RestrRet1 & .RestrRet2
        SSTab1.TabEnabled(2) = True
        SSTab1.TabEnabled(3) = True
      Else
        ' When no record is found, the form is cleared, but the lists, buttons and tab reset below
        ' still run.
        sLimpaTela()
      End If
    End With

    lstProvid.Clear()
    cmdExcProvid.Enabled = False

    sExibeProv()
    smostragridFarm()

    cmdExcMedic.Enabled = False
    ' Date and time are the record key, so they stay locked after loading.
    txeDataConsulta.Enabled = False
    txeHorario.Enabled = False
    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_PRINT, CRToolBar80.crEnumTBBotaoStatus.CR_TB_BT_ENABLED)
    cmdDoencas.Enabled = True
    cmdAfastamentos.Enabled = True
    cmdAtestado.Enabled = True
    cmdReceita.Enabled = True
    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_CONSULTAPADRAO, CRToolBar80.crEnumTBBotaoStatus.CR_TB_BT_ENABLED)
    ' Loading ends here, and the view returns to the first tab.
    lfLoading = False
    SSTab1.Tab = 0

  End Sub
End Class
