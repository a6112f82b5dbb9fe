' Handles the health module's main-window menus and its inactivity lock. Each menu handler maps
' the clicked index to a form and shows it, with an hourglass cursor meanwhile. Some entries first
' check that database columns exist and otherwise name the update service to run. The timer reads
' the tick of the last keyboard or mouse message, which the EntradaUsuario message filter records.
' It locks the module on the idle limit or the restricted-hours rule, disabling menus and other
' open forms, and while locked it tries an internal login that restores the profile and re-enables
' everything; I_ModBloqInatRestAcesso and I_TempoAnterior carry the lock state between ticks.
Imports VBLibrary
Imports VBLibrary.VB6Methods
Imports CR77LibLogin
Imports CRLgnMgr80

Partial Class MDISaude
    Inherits VBLibrary.VB6MdiForm

   ''' <summary>
   ''' Indexes with no Case, such as 8 to 10 or 13 to 15, open nothing and only toggle the cursor.
   ''' On any error, CR_ExibeErros shows it with style 16 (critical), and Resume PROC_EXIT still
   ''' restores the cursor.
   ''' </summary>
   Private Sub mnuCadOpc_Click(ByRef Index As Short)
      Dim i As Short

      On Error GoTo PROC_ERR

      MousePointer = VBRUN.MousePointerConstants.vbHourglass

      ' Hides the company selector panel before a form opens, as the equipment, exams, PCMSO,
      ' PPRA, reports and customization handlers also do.
      Me.picSelEmp.Visible = False

      Select Case Index
         Case 0 'Exames Médicos
            f76ExameMedCadastroNew.Show()
         Case 1 'Riscos
            f76RiscoCadastroNew.Show()
         Case 2 'Unidades
            f76UnidadesCadastro.Show()
         Case 3 'Funções
            f76FuncoesCadastro.Show()
         Case 4 'Doenças
            f76DoencasCadastro.Show()
         Case 5
            f76MedicosCadastro.Show()
         Case 6
            f76EquipSeguranca.Show()
         Case 7
            f76FabrEquipGuia.Show()
         Case 11
            f77CIPA_Cadastro.Show()
         Case 12
            ' Case 12 needs column cadCodDetAssunto in table NORREGUL; without it the user is told
            ' which update service to run and no form opens.
            If oModObj.CR_f77ExisteColunaTabela("NORREGUL", "cadCodDetAssunto") = False Then
               MsgBox6("Por favor, execute o serviço de atualização 720", MsgBoxStyle.Critical, "Crítica")
            Else
               f76TreinamentoNR.Show()
            End If

         Case 16
            f77HistoricoCondDiferenciada.Show()
         Case 19
            f77CNES.Show()
         Case 23
            fInstrutorGuia.Show()
         Case 25
            If oModObj.CR_f77ExisteColunaTabela("sau_brgdi_anexo", "ChavePrincipal") = False Then
               MsgBox6("Por favor, execute o serviço de atualização Nº 819", vbCritical, "Crítica")
            Else
               f77BRGDI_Cadastro.Show() '///''BRGDI
            End If
         Case 26
            ' The Piram form needs both the SAU_PIRAM_ANEXO and the SAU_CUP_ANEXO column, checked
            ' in that order, so a missing PIRAM column is reported first even when the CUP one is
            ' also missing.
            If oModObj.CR_f77ExisteColunaTabela("SAU_PIRAM_ANEXO", "ChavePrincipal") = False Then
               MsgBox6("Por favor, execute o serviço de atualização Nº 827", vbCritical, "Crítica")
            ElseIf oModObj.CR_f77ExisteColunaTabela("SAU_CUP_ANEXO", "ChavePrincipal") = False Then
               MsgBox6("Por favor, execute o serviço de atualização Nº 839", vbCritical, "Crítica")
            Else
               F77Piram_Cadastro.Show()
            End If
         Case 27
            If oModObj.CR_f77ExisteColunaTabela("SAU_CUP_ANEXO", "ChavePrincipal") = False Then
               MsgBox6("Por favor, execute o serviço de atualização Nº 839", vbCritical, "Crítica")
            Else
               F77CUP_Cadastro.Show()
            End If
      End Select

PROC_EXIT:
      MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub

PROC_ERR:
      i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Cadastros", 0)
      Resume PROC_EXIT
   End Sub
   ''' <summary>
   ''' Unlike the other handlers, this one has no error trap and leaves the cursor as it is.
   ''' </summary>
   Private Sub mnuCadOpcAtvPeInAp_Click(ByRef Index As Short)
      

      Select Case Index
         Case 0
            f77AtvCargosPeInAp.Show()
         Case 1
            f77AtvIndivPeInAp.Show()
      End Select

   End Sub

   ''' <summary>
   ''' MousePointer = 0 is the default cursor. On error, CR_TrataErros reports the text from
   ''' ErrorToString() and the cursor is reset.
   ''' </summary>
   Private Sub mnuCadOpcCipa_Click(ByRef Index As Short)
      'Cadastro - Cipa
      On Error GoTo PROC_ERR

      MousePointer = VBRUN.MousePointerConstants.vbHourglass

      Select Case Index
         Case 0
            f77CIPA_CadastroNewAtual.Show()
         Case 2
            f77CIPA_CadResp.Show()
         Case 4
            f77CIPA_CadastroHeader.Show()
         Case 6
            f77CIPA_Grupo.Show()
         Case 7
            f77CIPA_Dimen.Show()
      End Select

      MousePointer = 0
      Exit Sub
PROC_ERR:
      oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Cadastros")
      MousePointer = 0
   End Sub
   ''' <summary>
   ''' The BRGDI annex column is checked for every index, before the hourglass is set, so the early
   ''' exit leaves the cursor untouched. The Piram entry here is checked only against that column,
   ''' not against the PIRAM and CUP columns that mnuCadOpc case 26 tests.
   ''' </summary>
   Private Sub mnuCadOpcCipaBRGDI_Click(ByRef Index As Short)

      On Error GoTo PROC_ERR

      If oModObj.CR_f77ExisteColunaTabela("sau_brgdi_anexo", "ChavePrincipal") = False Then
         MsgBox6("Por favor, execute o serviço de atualização Nº 819", MsgBoxStyle.Critical, "Crítica")
         Exit Sub
      End If

      MousePointer = VBRUN.MousePointerConstants.vbHourglass

      Select Case Index
         Case 0
            f77BRGDI_Cadastro.Show()
         Case 1
            F77Piram_Cadastro.Show()
         ' Index 2 is accepted but opens nothing.
         Case 2
            'nada por enquanto
      End Select

      MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub

PROC_ERR:
      oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Cadastros")
      MousePointer = VBRUN.MousePointerConstants.vbDefault

   End Sub
   ''' <summary>
   ''' Indexes 0 to 2 each open one form; errors are reported under "Cadastros".
   ''' </summary>
   Private Sub mnuCadOpcFA_Click(ByRef Index As Short)
      On Error GoTo PROC_ERR

      MousePointer = VBRUN.MousePointerConstants.vbHourglass

      Select Case Index
         Case 0
            f76FAGruposAval.Show()
         Case 1
            f76FATipoQuestao.Show()
         Case 2
            f76FAEstrFichaAval.Show()

      End Select

      MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub

PROC_ERR:
      oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Cadastros")
      MousePointer = VBRUN.MousePointerConstants.vbDefault
   End Sub

   Private Sub mnuCustomOpc_Click(ByRef Index As Short)

      Me.picSelEmp.Visible = False
      ' The customization to run is identified by the module number and the Tag text of the
      ' clicked menu item; no error trap here.
      CR_s77ExecutaCustomizacao(HSIS.NroModulo, CStr(Me.mnuCustomOpc(Index).Tag))
   End Sub

   ''' <summary>
   ''' Reports whether a table can be queried. Any name holding a character other than a letter,
   ''' digit, _, ., # or $ returns False without touching the database, so the text joined into the
   ''' SQL stays a bare identifier; e.g. "dbo.SAU_CUP" passes the filter, while "SAU CUP" fails on
   ''' the space.
   ''' </summary>
   Function fSeJaExisteTabela(ByVal pTabela As String) As Boolean
      On Error GoTo PROC_ERR

      If pTabela Like "*[!A-Za-z0-9_.#$]*" Then
         fSeJaExisteTabela = False
         Exit Function
      End If

      ' Success of the SELECT is the test, and its rows are never read. Any error, such as a
      ' missing table, jumps to PROC_ERR and gives False.
      HSIS.BDConexao.Execute("SELECT * FROM " & pTabela)
      fSeJaExisteTabela = True

PROC_EXIT:
      Exit Function

PROC_ERR:
      fSeJaExisteTabela = False
      Resume PROC_EXIT
   End Function

   Private Sub mnuEquipOpc_Click(ByRef Index As Short)
      'Menu Equipamentos de Segurança  /  Equipamentos de Proteção Coletiva
      On Error GoTo PROC_ERR

      MousePointer = VBRUN.MousePointerConstants.vbHourglass

      Me.picSelEmp.Visible = False

      ' Indexes 0 to 2 each open one form; errors are reported under "Equipamentos".
      Select Case Index
         Case 0
            f76EquipSegPessoaCadastro.Show()
         Case 1
            f76MapaEpi.Show()
         Case 2
            f76MapaEpc.Show()
      End Select

      MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub
PROC_ERR:
      oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Equipamentos")
      MousePointer = VBRUN.MousePointerConstants.vbDefault
   End Sub
   Private Sub mnuExmOpc_Click(ByRef Index As Short)
      'Menu Exames
      On Error GoTo PROC_ERR

      MousePointer = VBRUN.MousePointerConstants.vbHourglass

      Me.picSelEmp.Visible = False

      ' Indexes 1, 4, 7 and 11 have no Case and open nothing.
      Select Case Index
         Case 0 ' Convocacao
            f76MapaRiscoNew.Show()
         Case 2 ' Convocacao por Data
            f76MapaExame.Show()
         Case 3 ' Convocacao Individual
            f76MapaExameIndiv.Show()
         Case 5 ' Convocacao Por Colaboradpr Data
            f76ExamePorColaboradorNew.Show()
         Case 6 '	Atestado de Saúde Ocupacional
            f76AtestSauOcupNew.Show()
         Case 8 ' Consulta agendada
            f76ConsultaAgenda.Show()
         Case 9 ' Atestado
            f76HistoricoAfastamentosNv.Show()
         Case 10
            f77Atestado.Show()
         Case 12 '	Avaliação Médica Clínica
            f76HistAvalClinica.Show()
      End Select

      MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub

PROC_ERR:
      oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exames")
      MousePointer = VBRUN.MousePointerConstants.vbDefault

   End Sub
   Private Sub mnuExmOpcConv_Click(ByRef Index As Short)
      'Menu exames/convocaçãoConsultas
      On Error GoTo PROC_ERR

      MousePointer = VBRUN.MousePointerConstants.vbHourglass


      ' Unlike the main exams menu, this one leaves the company selector visible.
      Select Case Index
         Case 0
            f76CEMConvocacao.Show()
         Case 1
            f76CEMControleVenctoNew.Show()
         Case 2
            f76CEMFichaMedica.Show()
         Case 3
            f77CEMEmail.Show()
      End Select

      MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub

PROC_ERR:
      oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Convocações")
      MousePointer = VBRUN.MousePointerConstants.vbDefault
   End Sub

   Private Sub mnuOpcoes_Click() Handles mnuOpcoes.Click
      'Menu Arquivo/Opções
      On Error Resume Next

      MousePointer = VBRUN.MousePointerConstants.vbHourglass

      With O_SAU.oOpcMgr
         .CR_MostraTitulo = HSIS.MostraTituloTBar
         ' The result of CR_Exibe is discarded: O_sCarregaOpcoes reloads the options whether or
         ' not the dialog was confirmed.
         If .CR_Exibe Then
         End If
      End With

      Call O_SAU.O_sCarregaOpcoes()

      MousePointer = VBRUN.MousePointerConstants.vbDefault
   End Sub
   Private Sub mnuPCMOpc_Click(ByRef Index As Short)
      On Error GoTo PROC_ERR

      MousePointer = VBRUN.MousePointerConstants.vbHourglass

      Me.picSelEmp.Visible = False

      ' Indexes 0 to 4 each open one form; errors are reported under "P.C.M.S.O".
      Select Case Index
         Case 0
            f76PCMSOObjetivo.Show()
         Case 1
            f76PCMSOPlanoAnual.Show()
         Case 2
            f76PCMSOMedicoResp.Show()
         Case 3
            f76PCMSOPrograma.Show()
         Case 4
            f76PCMSORelatorioAnual.Show()
      End Select

      MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub

PROC_ERR:
      oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "P.C.M.S.O")
      MousePointer = VBRUN.MousePointerConstants.vbDefault

   End Sub
   Private Sub mnuPPPOpc_Click(ByRef Index As Short)

      On Error GoTo PROC_ERR

      MousePointer = VBRUN.MousePointerConstants.vbHourglass

      ' Only indexes 0 and 1 open forms; the company selector is not hidden here.
      Select Case Index
         Case 0
            f76PPPCadResp.Show()
         Case 1
            f76PPPEdicao.Show()
      End Select

      MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub

PROC_ERR:
      oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Perfil Profissiográfico  Previdenciário")
      MousePointer = VBRUN.MousePointerConstants.vbDefault

   End Sub

   Private Sub mnuPPROpc_Click(ByRef Index As Short)

      On Error GoTo PROC_ERR

      MousePointer = VBRUN.MousePointerConstants.vbHourglass

      Me.picSelEmp.Visible = False

      ' Only index 0 opens a form; any other index just toggles the cursor.
      If Index = 0 Then
         f77CadPPRA.Show()
      End If

      MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub

PROC_ERR:
      oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "P.P.R.A.")
      MousePointer = VBRUN.MousePointerConstants.vbDefault
   End Sub

   Private Sub mnuPrimSocOpc_Click(ByRef Index As Short)
      On Error GoTo PROC_ERR

      MousePointer = VBRUN.MousePointerConstants.vbHourglass

      Select Case Index

         Case 0
            f76PSLocalizacaoKits.Show()
         Case 1
            f76PSMateriais.Show()

      End Select


PROC_EXIT:
      MousePointer = VBRUN.MousePointerConstants.vbDefault

      Exit Sub

' Errors go through CR_ExibeErros as in mnuCadOpc, and Resume PROC_EXIT restores the cursor.
PROC_ERR:
      Dim retorno As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Primeiros Socorros", 0)
      Resume PROC_EXIT

   End Sub

   Private Sub mnuRelOpc_Click(ByRef Index As Short)
      On Error GoTo PROC_ERR

      MousePointer = VBRUN.MousePointerConstants.vbHourglass

      Me.picSelEmp.Visible = False

      ' Indexes 3 to 5, 7 and 9 have no Case and open nothing.
      Select Case Index
         Case 0
            f76EstatisticaAcidDoencaNew.Show()
         Case 1
            f76EstatisMedic.Show()
         Case 2
            f76RelAbsenteismo.Show()
         Case 6
            f77RelRequisaoExame.Show()
         Case 8
            F77AuditoriaPPCA.Show()
         Case 10
            f77DlgRelatEspecial.Show()
      End Select

      MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub

PROC_ERR:
      oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Relatórios")
      MousePointer = VBRUN.MousePointerConstants.vbDefault

   End Sub

   ''' <summary>
   ''' Runs on each timer tick. The first part may lock the module; the second part, reached only on
   ''' the locking tick or while already locked, tries to unlock it by an internal login.
   ''' </summary>
   Private Sub Timer1_Timer() Handles Timer1.Timer

      Dim i As VBLibrary.VB6Form

      Dim iTEMPO As Integer
      Dim lTempo As LASTINPUTINFO
      ' cbSize is set as the LASTINPUTINFO structure expects, though the GetLastInputInfo below
      ' only fills dwTime.
      lTempo.cbSize = Len6(lTempo)
      GetLastInputInfo(lTempo)

      ' Idle time in whole seconds: e.g. a tick of 905400 and a last input at 780000 give 125400
      ' ms, then 125.4, so iTEMPO = 125.
      iTEMPO = FormatNumber((GetTickCount() - lTempo.dwTime) / 1000, 0)

      ' The lock decision is made only while unlocked. I_TempoAnterior follows the current idle
      ' value here, so at lock time it holds the idle seconds the lock was based on.
      If I_ModBloqInatRestAcesso = False Then
         'Se o Módulo não estiver bloqueado
         I_TempoAnterior = iTEMPO

         ' The restricted-hours rule applies only when I_RestricaoHorario is 1 and the user level
         ' is not 0. If CR_f77VerificaRestrHorario returns False, the lock waits for the idle
         ' limit; if it returns True, the lock happens at once.
         If (I_RestricaoHorario = 1 And HSIS.UsrNivel <> 0) Then
            'Horário permitido = NÃO e o usuário não é o nível máximo
            'Verifica se pode entrar em horário restrito somente se estiver com restrição ativa
            If Not oModObj.CR_f77VerificaRestrHorario(HSIS.UsrNome, I_ProcGeracaoAtivo) Then
               'bloqueia + tarde e registra o evento no Audit
               If I_TempoMaxInatividade > 0 Then
                  ' I_TempoMaxInatividade is in minutes: 5 locks at 300 idle seconds or more. A
                  ' value of 0 or less never locks on idle.
                  If iTEMPO >= I_TempoMaxInatividade * 60 Then
                     oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
                  Else
                     'Verifica se o Tempo de Inatividade não atingiu o limite do sistema
                     Exit Sub
                  End If
               Else
                  Exit Sub
               End If
            Else
               'bloqueia e registra o evento no Audit
               oAudit.CR_Registra("Módulo bloqueado por entrada em horário restrito")
            End If
         ElseIf I_TempoMaxInatividade > 0 Then
            'verifica se o tempo máximo de inatividade pré definido foi alcançado
            If iTEMPO >= I_TempoMaxInatividade * 60 Then
               'bloqueia e registra o evento no Audit
               oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
            Else
               'Verifica se o Tempo de Inatividade não atingiu o limite do sistema
               Exit Sub
            End If
         Else
            'Verifica se o Tempo de Inatividade não atingiu o limite do sistema
            Exit Sub
         End If

         ' Reached only when a lock was decided. It sets a one-second interval, raises the flag,
         ' calls sSetStatus(0), disables File items 0, 2, 3, 4 and 6, hides the company selector
         ' and its toolbar button, and shows BLOQUEADO.
         CR77LibView.FMDI.Timer1.Interval = 1000
         I_ModBloqInatRestAcesso = True
         Call sSetStatus(0)
         CR77LibView.FMDI.mnuArqOpc(0).Enabled = False
         CR77LibView.FMDI.mnuArqOpc(2).Enabled = False
         CR77LibView.FMDI.mnuArqOpc(3).Enabled = False
         CR77LibView.FMDI.mnuArqOpc(4).Enabled = False
         CR77LibView.FMDI.mnuArqOpc(6).Enabled = False
         Me.picSelEmp.Visible = False
         Me.Toolbar.Buttons("EMPRESA").Enabled = False
         Me.stBar.Panels(3).Text = "BLOQUEADO"

         ' Disables each visible form other than this MDI window; hidden forms are left as they
         ' are.
         For Each i In VisualBasic6_Support.Forms6
            If i.Visible = True And i.Name <> Me.Name Then
               i.Enabled = False
            End If
         Next

      End If

      'Verifica entrada em Horário Livre
      If Not (I_ProcGeracaoAtivo > 0 And iTEMPO >= I_TempoAnterior) Then
         ' With I_ProcGeracaoAtivo above 0, the login runs only once idle seconds fall below
         ' I_TempoAnterior, meaning fresh input arrived: locked at 300, a mouse move brings iTEMPO
         ' to 0. Otherwise it runs on every locked tick.
         Dim oUsr As CRPerfil
         ' The unlock goes on only when a profile comes back with a non-empty user id; otherwise
         ' the module stays locked and the attempt repeats on a later tick.
         oUsr = oLogin.CR_LoginInternoFlexivel(HSIS.UsrNome)
         If Not oUsr Is Nothing Then
            If oUsr.CR_UserID <> "" Then
               ' The profile returned may differ from the previous user, so level, name, level
               ' name and privilege are all replaced, and the audit user id is set in upper case.
               HSIS.UsrNivel = oUsr.CR_UserNivel
               HSIS.UsrNome = oUsr.CR_UserID
               HSIS.UsrNomeNivel = oUsr.CR_UserNomeNivel
               HSIS.UsrPrivilegioNivel = oUsr.CR_UserPrivilegioNivel
               oAudit.CR_aUserID = UCase(HSIS.UsrNome)

               ' sSetStatus(-1) comes first; if O_fVerificaAcesso then fails, sSetStatus(0) is
               ' called again while the rest of the unlock still runs.
               Call sSetStatus(-1)

               If Not O_SAU.O_fVerificaAcesso() Then
                  Call sSetStatus(0)
               End If

               ' Re-enables the same File items the lock disabled; the EMPRESA toolbar button is
               ' not re-enabled here.
               CR77LibView.FMDI.mnuArqOpc(0).Enabled = True
               CR77LibView.FMDI.mnuArqOpc(3).Enabled = True
               CR77LibView.FMDI.mnuArqOpc(2).Enabled = True
               CR77LibView.FMDI.mnuArqOpc(4).Enabled = True
               CR77LibView.FMDI.mnuArqOpc(6).Enabled = True
               Me.stBar.Panels(3).Text = "ATIVO"

               ' Enables every form found disabled, not only those the lock disabled.
               For Each i In VisualBasic6_Support.Forms6
                  If i.Enabled = False Then
                     i.Enabled = True
                  End If
               Next

               ' Clears the flag and sets I_TempoAnterior to the current idle value, which the
               ' next lock check overwrites anyway.
               I_ModBloqInatRestAcesso = False
               CR77LibView.FMDI.Timer1.Interval = 1000
               I_TempoAnterior = iTEMPO
               oAudit.CR_Registra("Módulo desbloqueado")
            End If
         End If
      End If

   End Sub
   ''' <summary>
   ''' Milliseconds since the system started, the clock of GetLastInputInfo.
   ''' </summary>
   Private Shared Function GetTickCount() As Integer
      ' Same clock that EntradaUsuario stamps, so the difference from its value is the idle time
      ' in milliseconds.
      Return Environment.TickCount
   End Function

   ''' <summary>
   ''' Gives in dwTime the GetTickCount of the program's last keyboard or mouse input.
   ''' </summary>
   Private Shared Sub GetLastInputInfo(ByRef plii As LASTINPUTINFO)
      ' Installs the message filter on the first call. Until the first input, UltimaEntrada holds
      ' the tick from when EntradaUsuario was first used, so idle time counts from then.
      EntradaUsuario.Registra()
      plii.dwTime = EntradaUsuario.UltimaEntrada
   End Sub
End Class

''' <summary>
''' Notes the time of each keyboard or mouse message of the program, for MDISaude's idle time.
''' </summary>
Friend Class EntradaUsuario
   Implements IMessageFilter

   ''' <summary>
   ''' Tick of the latest keyboard or mouse message; the filter writes it and the timer handler
   ''' reads it.
   ''' </summary>
   Public Shared UltimaEntrada As Integer = Environment.TickCount
   ''' <summary>
   ''' Stays Nothing until Registra first runs, so the filter is added to the application only once.
   ''' </summary>
   Private Shared mFiltro As EntradaUsuario

   Public Shared Sub Registra()
      If mFiltro Is Nothing Then
         mFiltro = New EntradaUsuario
         Application.AddMessageFilter(mFiltro)
      End If
   End Sub

   Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
      ' WM_KEYFIRST to WM_KEYLAST and WM_MOUSEFIRST to WM_MOUSELAST.
      If (m.Msg >= &H100 And m.Msg <= &H109) Or (m.Msg >= &H200 And m.Msg <= &H20E) Then UltimaEntrada = Environment.TickCount
      ' Returning False lets every message reach its control as usual; the filter only records the
      ' time.
      Return False
   End Function
End Class
