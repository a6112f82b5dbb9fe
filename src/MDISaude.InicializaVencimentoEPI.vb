' Runs the EPI expiry check for the main MDI form and also manages menu and toolbar state and
' monitor tracking. When the form is first shown, a BackgroundWorker asks O_SAU for the
' collaborators' EPI expirations within the configured number of days. On completion, the result
' (or an empty list on cancel or error) is stored in mlistaVctoEPIColab and ExibeResumoVcto is
' raised. Its handler offers a summary report and then queues a notification e-mail, which is sent
' only when no EML_AVISO row dated today exists for aviso code 20. sSetStatus toggles menus and
' toolbar buttons, and GetPosMonitor records which screen holds the form in FMDINroTela.
Option Explicit On
Option Strict Off

Imports VB = Microsoft.VisualBasic
Imports System.Management
Imports HMailLlib
Imports System.Collections.Generic
Imports CR77Lib
Imports CRCustomLib
Imports CRVersaoLib
Imports System.Deployment.Application
Imports System.Security.Permissions
Imports CRAutLib
Imports System.ComponentModel
Imports VBLibrary
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6VariantMethods

Partial Friend Class MDISaude
    Inherits VB6MdiForm

    ''' <summary>
    ''' Shared between the worker completion handler, which replaces or clears it, and
    ''' ExibeResumoDoWork, which reads it to build the summary and the e-mail body.
    ''' </summary>
    Private mlistaVctoEPIColab As New List(Of TD_VctoEPIColabs)

    'Exigido pelo Windows Form Designer

    Public WithEvents mnuCadOpcCipa_002 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpcCipa_004 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpcCipa_006 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpcCipa_007 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_019 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_025 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_026 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_027 As VBLibrary.VB6Menu
    Public WithEvents mnuRevisoes As VBLibrary.VB6Menu
    Public WithEvents mnuExmOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuExmOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuExmOpc_003 As VBLibrary.VB6Menu
    Public WithEvents mnuExmOpc_004 As VBLibrary.VB6Menu
    Public WithEvents mnuExmOpcConv_000 As VBLibrary.VB6Menu
    Public WithEvents mnuExmOpcConv_001 As VBLibrary.VB6Menu
    Public WithEvents mnuExmOpcConv_002 As VBLibrary.VB6Menu
    Public WithEvents mnuExmOpcConv_003 As VBLibrary.VB6Menu
    Public WithEvents mnuExmOpc_005 As VBLibrary.VB6Menu
    Public WithEvents mnuExmOpc_006 As VBLibrary.VB6Menu
    Public WithEvents mnuExmOpc_008 As VBLibrary.VB6Menu
    Public WithEvents mnuExmOpc_009 As VBLibrary.VB6Menu
    Public WithEvents mnuExmOpc_010 As VBLibrary.VB6Menu
    Public WithEvents mnuExmOpc_012 As VBLibrary.VB6Menu
    Public WithEvents mnuPCMSO As VBLibrary.VB6Menu
    Public WithEvents mnuPCMOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuPCMOpc_001 As VBLibrary.VB6Menu
    Public WithEvents mnuPCMOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuPCMOpc_003 As VBLibrary.VB6Menu
    Public WithEvents mnuPCMOpc_004 As VBLibrary.VB6Menu
    Public WithEvents mnuPPROpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuEquip As VBLibrary.VB6Menu
    Public WithEvents mnuEquipOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuEquipOpc_001 As VBLibrary.VB6Menu
    Public WithEvents mnuEquipOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuEquipOpc_004 As VBLibrary.VB6Menu
    Public WithEvents mnuPrimSocOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuPrimSocOpc_001 As VBLibrary.VB6Menu
    Public WithEvents mnuPPP As VBLibrary.VB6Menu
    Public WithEvents mnuPPPOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuPPPOpc_001 As VBLibrary.VB6Menu
    Public WithEvents mnuRelat As VBLibrary.VB6Menu
    Public WithEvents mnuRelOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuRelOpc_001 As VBLibrary.VB6Menu
    Public WithEvents mnuRelOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuRelOpc_004 As VBLibrary.VB6Menu
    Public WithEvents mnuRelOpc_006 As VBLibrary.VB6Menu
    Public WithEvents mnuRelOpc_008 As VBLibrary.VB6Menu
    Public WithEvents mnuRelOpc_010 As VBLibrary.VB6Menu
    Public WithEvents mnuCustom As VBLibrary.VB6Menu
    Public WithEvents mnuCustomOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuAjuOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuAjuOpc_002 As VBLibrary.VB6Menu

    ''' <summary>
    ''' New delegates to InitializeComponents, which raises ObjectIsInitializing while
    ''' InitializeComponent runs and the VB6ControlArray groups are built from the individual menu
    ''' fields, then lowers it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        mnuArqOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuArqOpc_000, mnuArqOpc_002, mnuArqOpc_003, mnuArqOpc_004, mnuArqOpc_006})
        mnuCadOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuCadOpc_000, mnuCadOpc_001, mnuCadOpc_002, mnuCadOpc_003, mnuCadOpc_004, mnuCadOpc_005, mnuCadOpc_006, mnuCadOpc_007, mnuCadOpc_009, mnuCadOpc_011, mnuCadOpc_012, mnuCadOpc_014, mnuCadOpc_016, mnuCadOpc_017, mnuCadOpc_019, mnuCadOpc_021, mnuCadOpc_023, mnuCadOpc_025, mnuCadOpc_026, mnuCadOpc_027})
        mnuCadOpcFA = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuCadOpcFA_000, mnuCadOpcFA_001, mnuCadOpcFA_002})
        mnuCadOpcAtvPeInAp = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuCadOpcAtvPeInAp_000, mnuCadOpcAtvPeInAp_001})
        mnuCadGSEOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuCadGSEOpc_000, mnuCadGSEOpc_001})
        mnuCadOpcCipa = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuCadOpcCipa_000, mnuCadOpcCipa_002, mnuCadOpcCipa_004, mnuCadOpcCipa_006, mnuCadOpcCipa_007})
        mnuExmOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuExmOpc_000, mnuExmOpc_002, mnuExmOpc_003, mnuExmOpc_004, mnuExmOpc_005, mnuExmOpc_006, mnuExmOpc_008, mnuExmOpc_009, mnuExmOpc_010, mnuExmOpc_012})
        mnuExmOpcConv = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuExmOpcConv_000, mnuExmOpcConv_001, mnuExmOpcConv_002, mnuExmOpcConv_003})
        mnuPCMOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuPCMOpc_000, mnuPCMOpc_001, mnuPCMOpc_002, mnuPCMOpc_003, mnuPCMOpc_004})
        mnuPPROpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuPPROpc_000})
        mnuEquipOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuEquipOpc_000, mnuEquipOpc_001, mnuEquipOpc_002, mnuEquipOpc_004})
        mnuPrimSocOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuPrimSocOpc_000, mnuPrimSocOpc_001})
        mnuPPPOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuPPPOpc_000, mnuPPPOpc_001})
        mnuRelOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuRelOpc_000, mnuRelOpc_001, mnuRelOpc_002, mnuRelOpc_004, mnuRelOpc_006, mnuRelOpc_008, mnuRelOpc_010})
        mnuCustomOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuCustomOpc_000})
        mnuAjuOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuAjuOpc_000, mnuAjuOpc_002})
        MyBase.ObjectIsInitializing = False
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form is disposed even if disposing the component
        ' container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' With Option Strict Off, pModo converts to Boolean for each Enabled assignment: 0 gives False
    ''' and any nonzero value gives True.
    ''' </summary>
    Private Sub sSetStatus(ByVal pModo As Short)

        ' Any failing assignment below is skipped and execution continues with the next line, so
        ' the method does not raise errors to its caller.
        On Error Resume Next

        'Grupo de cadastros

        mnuArqOpc(2).Enabled = (pModo)
        mnuArqOpc(3).Enabled = (pModo)
        mnuArqOpc(4).Enabled = (pModo)
        mnuArqOpc(6).Enabled = (pModo)

        mnuCadastros.Enabled = (pModo)
        mnuRevisoes.Enabled = pModo
        mnuEquip.Enabled = pModo

        mnuPCMSO.Enabled = (pModo)
        mnuPPP.Enabled = pModo
        mnuRelat.Enabled = pModo
        mnuCustom.Enabled = pModo

        'Toolbar
        Dim i As Short
        Dim Cnt As Short

        ' Toolbar buttons are addressed from 1 to Count here.
        Cnt = Toolbar.Buttons.Count
        For i = 1 To Cnt
            Toolbar.Buttons(i).Enabled = (pModo)
        Next i

        ' These re-enable mnuArqOpc(6) and toolbar button 1 after the loops, whatever pModo is.
        ' For example, pModo = 0 disables everything else but leaves these two usable.
        mnuArqOpc(6).Enabled = True

        Toolbar.Buttons(1).Enabled = True

    End Sub

    Private Sub MDISaude_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        GetPosMonitor()
    End Sub

    ''' <summary>
    ''' Resizing also redraws the background image for the current HSIS.CustomID, in addition to
    ''' updating the monitor number.
    ''' </summary>
    Private Sub MDISaude_Resize() Handles MyBase.Resize
        GetPosMonitor()
        CR_s76SetaImgFundo(HSIS.CustomID)
    End Sub

    ''' <summary>
    ''' Compares the form's horizontal centre, Location.X + Width \ 2 with integer division, against
    ''' the width of the first screen. For example, with a 1920-wide first screen, X = 1700 and
    ''' Width = 600 give 2000 &gt; 1920, so FMDINroTela = 1. With a single screen it is always 0.
    ''' </summary>
    Private Sub GetPosMonitor()

        If Screen.AllScreens.Count >= 2 Then
            If ((Me.Location.X + (Me.Size.Width \ 2)) > Screen.AllScreens(0).Bounds.Width) Then
                FMDINroTela = 1 'Monitor extendido
            Else
                FMDINroTela = 0 'Monitor principal
            End If
        Else
            FMDINroTela = 0 'Monitor principal
        End If

    End Sub

    Private Sub BackgroundWorker1_DoWork( _
         ByVal sender As Object, _
         ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' Runs on the worker thread. The worker itself is passed so the lookup can use it, and the
        ' returned list becomes e.Result for RunWorkerCompleted.
        e.Result = O_SAU.CR_fVerifVctoEPIColab(1, O_SAU.O_Opcoes.DiasVctoEPIColab, Nothing, BackgroundWorker1)

        ' Setting e.Cancel makes RunWorkerCompleted see Cancelled, which clears the list instead
        ' of using the result.
        If BackgroundWorker1.CancellationPending Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Queues one HTML e-mail listing expirations to the address of the user found through module
    ''' option 9,18. It stops silently when that address is blank, and stops with a critical message
    ''' when no e-mail type, server or corporate e-mail is enabled.
    ''' </summary>
    Private Sub EnviaEmailVencimentosEPI(ByVal pLista As List(Of TD_VctoEPIColabs))

        Dim objCadastroEmail As New o77CadCadastroEmail(HSIS.BDConexao)
        Dim objCadastroEmailDetails As o77CadastroEmail  'Detalhes
        Dim objCadastroSrv As New o77CadServidor(HSIS.BDConexao)
        Dim objEmailCorpor As New o77CadEmailCorpor(HSIS.BDConexao)
        Dim objEmailCorporDetails As o77CadEmailCorpor 'Detalhes

        Dim ListaDestinarios As String = ""
        Dim vCodAviso As Short = 20 'Aviso de E-mail de vencimento de EPI
        Dim vDataEnvio As String

        Dim vStr As String
        Dim vTexto As String 'Na variável armazena o texto do aviso
        Dim vTitulo As String
        Dim vCarta As Short
        Dim NomeUsuario As String
        Dim Email As String = ""

        ' NomeUsuario is handed to the option lookup and then to the user lookup, which supplies
        ' Email. The vCarta values are overwritten and not read afterwards.
        vCarta = -CR77Lib.oFAD.CR_fGetOpcaoModulo(9, 18, NomeUsuario)
        vCarta = -oModObj.CR_f77BuscaNomeUsr(NomeUsuario, vStr, Email)

        If Email.Trim <> "" Then

            'Pega dos destinatários
            ListaDestinarios = Email

            ' Loads the enabled e-mail configuration for aviso code 20. Its CodEmailCorp selects
            ' the corporate e-mail loaded next.
            objCadastroEmailDetails = objCadastroEmail.CarregaHabilitado(vCodAviso)

            If objCadastroEmailDetails Is Nothing Then
                MsgBox6("Nenhum tipo de e-mail habilitado!", MsgBoxStyle.Critical, "Crítica")
                Exit Sub
            End If

            If objCadastroSrv.CarregaHabilitado Is Nothing Then
                MsgBox6("Nenhum servidor de e-mail habilitado!", MsgBoxStyle.Critical, "Crítica")
                Exit Sub
            End If

            ' objEmailCorporDetails refers to the same object as objEmailCorpor, so Carrega fills
            ' that instance.
            objEmailCorporDetails = objEmailCorpor
            objEmailCorporDetails.Carrega(objCadastroEmailDetails.CodEmailCorp)

            If objEmailCorporDetails.EmailsCorpor Is Nothing Then
                MsgBox6("Nenhum e-mail corporativo cadastrado!", MsgBoxStyle.Critical, "Crítica")
                Exit Sub
            End If

            Dim vEmailCorp = objEmailCorporDetails(1)

            objEmailCorporDetails = Nothing

            Dim strSQL As String

            ' Looks for a row with emlCodPessoa 0 and aviso 20 dated today, which marks that the
            ' e-mail has already been queued today.
            strSQL = "SELECT * FROM EML_AVISO "
            strSQL = strSQL & "WHERE emlCodPessoa = 0"
            strSQL = strSQL & " AND emlCodAviso = " & CStr(vCodAviso)
            strSQL = strSQL & " AND emlDataEnvio = " & oLib.CR_fFormatData(VB.Today, HSIS.BDClasse)

            Dim rsAviso As Object = HSIS.BDConexao.Execute(strSQL, , 0)
            ' EOF is captured before Close so that the recordset can be released before the next
            ' Execute calls.
            Dim vSemAviso As Boolean = rsAviso.EOF
            rsAviso.Close()

            If vSemAviso Then

                'Antes de incluir, elimine qualquer outro registro anterior com mesmo aviso
                strSQL = "DELETE FROM EML_AVISO WHERE emlCodPessoa = 0 AND emlCodAviso = " & vCodAviso
                ' The insert that follows records today's send, so later runs on the same day find
                ' the row and skip the e-mail.
                HSIS.BDConexao.Execute(strSQL)

                'Insere
                strSQL = "INSERT INTO EML_AVISO ( "
                strSQL = strSQL & "emlCodPessoa, emlCodAviso, emlDataEnvio) "
                strSQL = strSQL & "VALUES ( "
                strSQL = strSQL & "0,"
                strSQL = strSQL & CStr(vCodAviso) & " ,"
                strSQL = strSQL & oLib.CR_fFormatData(CStr(Date.Today), HSIS.BDClasse) & ")"

                HSIS.BDConexao.Execute(strSQL)

                vTitulo = "<Mensagem Automática>: Aviso de vencimento de EPIs"
                vTexto = "<FONT face= ""Courier New"">"

                vTexto &= "Prezado(a)." & "<br>" & "<br>"
                vTexto &= "Comunicamos que o vencimento dos EPIs de alguns colaboradores está próximo: <br>" & "<br>"

                ' Items with a blank DataVcto are left out of the body, matching the filter used
                ' in the on-screen summary.
                For Each pItem As TD_VctoEPIColabs In pLista
                    If pItem.DataVcto.Trim <> "" Then
                        vTexto &= String.Format("Matr.: {0} - {1} - EPI {2} - Vencto: {3} <br>", pItem.Matricula, pItem.NomePessoa, pItem.EPI, pItem.DataVcto)
                    End If
                Next

                vTexto &= "<br>" & "<br>" & "</font>"
                'Não tem como saber se tem erro, porque o componente de mail, normalmente,
                'Da mensagem de erro.


                Dim objMAIL As New HMailLlib.HMailLib(HSIS.BDConexao)

                ' A destination consisting only of a separator is treated as empty and nothing is
                ' queued.
                If ListaDestinarios.Trim <> "" AndAlso ListaDestinarios.Trim <> ";" Then

                    ' The message is added to a send queue with the aviso code rather than sent
                    ' directly, so delivery errors are not seen here.
                    objMAIL.AdicionarNaFilaEnvio(HSIS.CodEmpresa, HSIS.NroEstacao, HSIS.NomeEmpresa, ListaDestinarios, vTitulo, vTexto, vCodAviso, True)

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so the list can be replaced and the event raised without marshalling.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted( _
        ByVal sender As Object, _
        ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ' RunWorkerCompletedEventArgs.Result throws when Cancelled or Error is set, so it is read
        ' only in the remaining branch.
        If e.Cancelled Then
            mlistaVctoEPIColab.Clear()
        ElseIf e.Error IsNot Nothing Then
            mlistaVctoEPIColab.Clear()
        Else
            mlistaVctoEPIColab = e.Result
        End If

        ' Raised in every branch. When the list is empty, the handler shows nothing and sends
        ' nothing.
        RaiseEvent ExibeResumoVcto()

    End Sub

    Private Sub ExibeResumoDoWork() Handles Me.ExibeResumoVcto

        Dim vStr As String = ""
        Dim dias As Short = O_SAU.O_Opcoes.DiasVctoEPIColab
        Dim dataini As Date = VB.Today
        ' The period covers dias days counted inclusively: dias = 30 gives today through today
        ' plus 29 days.
        Dim datafim As Date = DateAdd6("d", dias - 1, dataini)

        If mlistaVctoEPIColab.Count > 0 Then

            ' An audit entry is written whenever expirations exist, before the user answers the
            ' prompt.
            Call CR77Lib.oAudit.CR_Registra("Aviso - Vencimento de EPI Individuais próximo")

            ' DefaultButton2 makes No the default answer. Only Yes builds and shows the summary.
            If MsgBox6("Há vencimento de EPIS Individuais nos próximos " & O_SAU.O_Opcoes.DiasVctoEPIColab & " dias! " & _
                   "Você deseja verificar a lista agora?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then

                Dim oResumo As New CRResMgr80.CRGerenciadorResumos

                oResumo.CR_DirTemp = HSIS.DiretorioTemp
                oResumo.CR_Formato = CRResMgr80.crEnumRESNomeArquivo.crRESAcr4_Seq_Programa
                oResumo.CR_NomeArquivo = "VctoEPIColab"
                oResumo.CR_NroEstacao = HSIS.NroEstacao
                oResumo.CR_Titulo = "Relação de vencimento dos EPIs dos colaboradores nos próximos " & dias & " dias"

                oResumo.CR_GravaTexto(HSIS.CodEmpresa & " - " & HSIS.NomeEmpresa)
                oResumo.CR_GravaTexto("Vencimento dos EPIs dos colaboradores nos próximos " & dias & " dias")
                oResumo.CR_GravaTexto("Período de Verificação: " & dataini & " a " & datafim)
                oResumo.CR_GravaTexto("Arquivo: " & "VctoEPIColab")
                oResumo.CR_GravaTexto("*---------------------------------------")

                For Each pItem As TD_VctoEPIColabs In mlistaVctoEPIColab
                    If pItem.DataVcto.Trim <> "" Then
                        vStr = String.Format("Matr.: {0} - {1} - EPI {2} - Vencto: {3}", pItem.Matricula, pItem.NomePessoa, pItem.EPI, pItem.DataVcto)
                        oResumo.CR_GravaTexto(vStr)
                    End If
                Next

                ' vStr stays empty unless at least one item had a non-blank DataVcto, so a list
                ' with only blank dates shows no summary window.
                If vStr.Trim <> "" Then
                    oResumo.CR_ExibeResumo(True)
                End If

            End If

            'Verifica se o servidor está atualizado, caso contrário não envia e-mail
            If Not oModObj.CR_f77ExisteColunaTabela("EML_EMAIL_ENVIO", "eeeID") Then
                ' The e-mail step is abandoned when the EML_EMAIL_ENVIO table lacks the eeeID
                ' column. The summary may already have been shown.
                MsgBox6("Por favor, execute o serviço de atualização Nº 860", MsgBoxStyle.Critical, "Crítica")
                Exit Sub
            End If

            ' Reached whether the user answered Yes or No. The once-per-day check inside decides
            ' whether anything is queued.
            Call EnviaEmailVencimentosEPI(mlistaVctoEPIColab)

        End If

    End Sub

    ''' <summary>
    ''' Shown is raised only the first time the form is displayed, so RunWorkerAsync is called once
    ''' and the worker is never restarted while busy.
    ''' </summary>
    Private Sub MDISaude_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        'Solicitação FO-1079 - Relatório de vencimento de EPIs dos colaboradores
        'Para dar mais performance, vai rodar em segundo plano:

        BackgroundWorker1.RunWorkerAsync()

    End Sub


End Class
