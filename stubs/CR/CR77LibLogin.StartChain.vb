' Stand-in for the start chain of CR77LibLogin (maker's login library): what O_Main.Main calls
' (settings → connection → login → licence → boot) and what the main window's load calls
' (module check, version check, the user's companies, customizations), plus the company start
' and the closing confirmation. The licence stand-in always refuses.
Imports System.Globalization
Imports System.Threading
Imports BD = CRStubs.BD

Namespace CR77LibLogin

    ' A module of SIS_MODULO (CR_vModulo(n).Nome).
    Public Class ModuloSistema
        Public Property NroModulo As Integer
        Public Property Nome As String = ""
    End Class

    Public Module StartChain

        ' Reads the settings file and sets the session's culture (pt-BR: dd/mm/yyyy dates and
        ' comma decimals, as the screens and the value formats expect).
        Public Function CR_f77BuscaConfiguracao() As Boolean
            Dim c As CultureInfo = CultureInfo.GetCultureInfo("pt-BR")
            Thread.CurrentThread.CurrentCulture = c
            Thread.CurrentThread.CurrentUICulture = c
            CultureInfo.DefaultThreadCurrentCulture = c
            CultureInfo.DefaultThreadCurrentUICulture = c
            If Not CRStubs.StubSettings.Load() Then
                CRStubs.DialogAnswers.Mostra("Arquivo de configuração não encontrado ou ilegível:" & vbCrLf & CRStubs.StubSettings.Arquivo,
                                             MsgBoxStyle.Critical, "Configuração")
                Return False
            End If
            HSIS.mCustomID = CRStubs.StubSettings.CustomID
            If HConexLoginAtivo.FonteDados = "" Then HConexLoginAtivo.FonteDados = CR77Lib.CR_oRegConexao.FonteDados
            Return True
        End Function

        ' Opens HSIS.BDConexao on the data source of the settings; the class is 3 (MariaDB).
        Public Function CR_f77AbreConexao(Optional Metodo As Integer = 0, Optional Trusted As Boolean = False, Optional TipoBD As Integer = 0,
                                          Optional Reconecta As Boolean = False, Optional Usuario As String = "", Optional Senha As String = "") As Boolean
            Try
                Dim cn As New ADODB.Connection
                cn.Open(CRStubs.StubSettings.ConnectionString)
                HSIS.BDConexao = cn
                HSIS.BDClasse = 3
                Return True
            Catch ex As Exception
                CRStubs.DialogAnswers.Mostra("Não foi possível conectar ao banco de dados " & CR77Lib.CR_oRegConexao.FonteDados & "." & vbCrLf & ex.Message,
                                             MsgBoxStyle.Critical, "Conexão")
                Return False
            End Try
        End Function

        ' Identifies the user. When the command line names the user, the password of the settings
        ' file is tried first; otherwise, or when it does not match, the login dialog asks (user
        ' offered from the command line or the settings), up to three times.
        Public Function CR_f77Login(Optional Interno As Boolean = False, Optional Troca As Boolean = False, Optional Usuario As String = "") As Boolean
            Dim sUsuario As String = If(HConexLoginAtivo.UserID <> "", HConexLoginAtivo.UserID, CRStubs.StubSettings.UsuarioLogin)
            Dim u As UsuarioBD = Nothing
            If HConexLoginAtivo.UserID <> "" Then u = oLoginClasse.Autentica(sUsuario, CRStubs.StubSettings.SenhaLogin)
            Dim iTentativa As Integer = 0
            Do While u Is Nothing AndAlso iTentativa < 3
                Dim v() As String = FormLogin.Pede("Login", UCase(sUsuario), CRStubs.StubSettings.SenhaLogin, False, False)
                If v Is Nothing Then Return False
                u = oLoginClasse.Autentica(v(0), v(1))
                If u Is Nothing Then
                    CRStubs.DialogAnswers.Mostra("Usuário ou senha inválidos!", MsgBoxStyle.Critical, "Login")
                    sUsuario = v(0)
                End If
                iTentativa += 1
            Loop
            If u Is Nothing Then Return False
            HSIS.UsrNome = u.CodUsuario
            HSIS.UsrNivel = u.Nivel
            HSIS.mUsrNomeNivel = u.NomeNivel
            HSIS.UsrPrivilegioNivel = If(u.PrivilegioNivel = "", "0000", u.PrivilegioNivel)
            I_TempoMaxInatividade = u.TempoMaxInatividade
            I_RestricaoHorario = If(u.HoraRestrita, 1, 0)
            CR77Lib.oAudit.CR_aUserID = UCase(u.CodUsuario)
            Return True
        End Function

        ' The licence stand-in: there is no licence service, so the use is always refused.
        Public Function CR_f77VerificaLicenca(Optional NroModulo As Integer = 0, Optional Opcao As Integer = 0) As Boolean
            CRStubs.DialogAnswers.Mostra("Não foi possível validar a licença de uso deste módulo." & vbCrLf &
                                         "O programa não pode ser iniciado.", MsgBoxStyle.Critical, "Licença")
            Return False
        End Function

        ' Completes the session: the company (from the command line, else the one last chosen in the
        ' main window, else the first one the user may use) and its shared-table codes.
        Public Function CR_f77BootUp() As Boolean
            Dim lEmpresas As List(Of String()) = EmpresasUsuario()
            If lEmpresas.Count = 0 Then
                CRStubs.DialogAnswers.Mostra("Nenhuma empresa disponível para o usuário " & HSIS.UsrNome & "!", MsgBoxStyle.Critical, "Empresa")
                Return False
            End If
            Dim e() As String = lEmpresas.FirstOrDefault(Function(x) x(0) = Trim(HConexLoginAtivo.CodEmpresa))
            If e Is Nothing Then e = lEmpresas.FirstOrDefault(Function(x) x(0) = UltimaEmpresa())
            If e Is Nothing Then e = lEmpresas(0)
            HSIS.CodEmpresa = e(0)
            HSIS.NomeEmpresa = e(1)
            Return CR_f77IniciaEmpresa()
        End Function

        ' The company last chosen in the main window, which saves it as UltimaSelecao\Empresa under
        ' SOFTWARE\<maker>\<HSIS.VERSAO> of the registry; "" when none was saved.
        Private Function UltimaEmpresa() As String
            Using k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE")
                If k Is Nothing Then Return ""
                For Each sFabricante As String In k.GetSubKeyNames()
                    Using u As Microsoft.Win32.RegistryKey = k.OpenSubKey(sFabricante & "\" & HSIS.VERSAO & "\UltimaSelecao")
                        If u IsNot Nothing Then Return Trim(CStr(If(u.GetValue("Empresa"), "")))
                    End Using
                Next
            End Using
            Return ""
        End Function

        ' Codes and names of the companies the user may use: all at level 0, else those of the
        ' branches of the user's profiles.
        Private Function EmpresasUsuario() As List(Of String())
            Dim rs As ADODB.Recordset
            If HSIS.UsrNivel = 0 Then
                rs = BD.Consulta("SELECT empCodEmpresa, empRazaoSocial FROM EMPRESA ORDER BY empCodEmpresa")
            Else
                rs = BD.Consulta("SELECT empCodEmpresa, empRazaoSocial FROM EMPRESA WHERE empCodEmpresa IN (SELECT F.CodEmpresa FROM SIS_PERFIL_FILIAL F, " &
                                 "SIS_USUARIO_PERFIL U WHERE U.CodUsuario = ? AND F.CodPerfil = U.CodPerfil) ORDER BY empCodEmpresa", UCase(HSIS.UsrNome))
            End If
            Dim l As New List(Of String())
            Do While Not rs.EOF
                l.Add({BD.Campo(rs, "empCodEmpresa").Trim(), BD.Campo(rs, "empRazaoSocial").Trim()})
                rs.MoveNext()
            Loop
            rs.Close()
            Return l
        End Function

        ' Sets the shared-table codes (EMPRESA_DESCRITOR; the company's own code where none is
        ' given), the registration numbering and the user's data restriction for HSIS.CodEmpresa.
        Public Function CR_f77IniciaEmpresa() As Boolean
            Dim sEmp As String = HSIS.CodEmpresa
            If Not BD.Existe("SELECT 1 FROM EMPRESA WHERE empCodEmpresa = ?", sEmp) Then Return False
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT * FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa = ?", sEmp)
            Dim bTem As Boolean = Not rs.EOF
            Dim Codigo = Function(sCampo As String) As String
                             Dim s As String = If(bTem, BD.Campo(rs, sCampo).Trim(), "")
                             Return If(s = "", sEmp, s)
                         End Function
            CR77Lib.P_EmpExMed = Codigo("dcrCodEmpExMed")
            CR77Lib.P_EmpLotac = Codigo("dcrCodEmpLotac")
            CR77Lib.P_EmpCargo = Codigo("dcrCodEmpCargo")
            CR77Lib.P_EmpEquip = Codigo("dcrCodEmpEquip")
            CR77Lib.P_EmpCurso = Codigo("dcrCodEmpCurso")
            CR77Lib.P_EmpCCusto = Codigo("dcrCodEmpCCusto")
            CR77Lib.P_EmpTabSalar = Codigo("dcrCodEmpTabSal")
            CR77Lib.P_EmpPrest = Codigo("dcrCodEmpPrest")
            CR77Lib.P_EmpPlnContbl = Codigo("dcrCodEmpPlnContbl")
            CR77Lib.P_EmpRubrica = Codigo("dcrCodEmpRubrica")
            CR77Lib.P_EmpTpFolha = Codigo("dcrCodEmpTpFolha")
            CR77Lib.P_EmpHorar = Codigo("dcrCodEmpHorar")
            CR77Lib.P_EmpBenef = Codigo("dcrCodEmpBenef")
            rs.Close()
            Dim sNum As String = CR77Lib.oModObjClasse.Parametro(sEmp, 0, "InsNumMatr")
            CR77Lib.P_InsNumMatr = If(sNum = "", 1, CInt(Val(sNum)))
            CR77Lib.oModObj.CR_TipoRestricao = CR77Lib.oSegMgr.CR_TipoRestricao(sEmp)
            Return True
        End Function

        ' The module must be registered (SIS_MODULO) and not already running (PrevInstance).
        Public Function CR_f77Inicializa(ByRef Cancel As Short, Comando As String, NroModulo As Integer) As Boolean
            If Cancel <> 0 Then
                CRStubs.DialogAnswers.Mostra("O módulo já está em execução!", MsgBoxStyle.Critical, "Inicialização")
                Return False
            End If
            If CR_vModulo(NroModulo).Nome = "" Then
                CRStubs.DialogAnswers.Mostra("Módulo " & NroModulo & " não cadastrado no banco de dados!", MsgBoxStyle.Critical, "Inicialização")
                Return False
            End If
            Return True
        End Function

        Public Function CR_vModulo(NroModulo As Integer) As ModuloSistema
            Return New ModuloSistema With {.NroModulo = NroModulo,
                                           .Nome = BD.Texto("SELECT Nome FROM SIS_MODULO WHERE NroModulo = ?", NroModulo)}
        End Function

        ' 0 when the database carries a version row (SIS_VERSAO_BD); -1 when it has none, which
        ' stops the load with a message.
        Public Function CR_f77VerificaAtualizacao() As Short
            If CR77Lib.oModObj.CR_f76GetDBVersao() <> "" Then Return 0
            CRStubs.DialogAnswers.Mostra("O banco de dados não tem registro de versão. Execute a atualização do banco de dados.",
                                         MsgBoxStyle.Critical, "Atualização")
            Return -1
        End Function

        ' Fills the main window's company list ("code - name") and selects the session's company.
        Public Function CR_f76CarregaEmpresasUsuario() As Boolean
            Dim lEmpresas As List(Of String()) = EmpresasUsuario()
            If lEmpresas.Count = 0 Then Return False
            Dim cb As Object = CObj(CR77LibView.FMDI).cbEmpresa
            cb.Clear()
            Dim iSel As Integer = 0
            For i As Integer = 0 To lEmpresas.Count - 1
                cb.AddItem(lEmpresas(i)(0) & " - " & lEmpresas(i)(1))
                If lEmpresas(i)(0) = HSIS.CodEmpresa Then iSel = i
            Next
            cb.ListIndex = iSel
            Return True
        End Function

        ' Customizations of the module (SIS_CUSTOMIZACAO) in the main window's Customization
        ' menu; returns how many there are.
        Public Function CR_f77CarregaCustomizacoes() As Short
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT Descricao, Comando FROM SIS_CUSTOMIZACAO WHERE NroModulo = ? AND (CustomID = ? OR CustomID = '') ORDER BY NroOrdem",
                                                    HSIS.NroModulo, HSIS.CustomID)
            Dim mdi As Object = CR77LibView.FMDI
            Dim iQtd As Short = 0
            Do While Not rs.EOF
                Dim sTexto As String = BD.Campo(rs, "Descricao")
                Dim sComando As String = BD.Campo(rs, "Comando")
                If iQtd = 0 Then
                    mdi.mnuCustomOpc(0).Text = sTexto
                    mdi.mnuCustomOpc(0).Tag = sComando
                Else
                    Dim it As New ToolStripMenuItem(sTexto) With {.Tag = sComando}
                    AddHandler it.Click, Sub(o, e) CR_s77ExecutaCustomizacao(HSIS.NroModulo, CStr(CType(o, ToolStripMenuItem).Tag))
                    mdi.mnuCustom.DropDownItems.Add(it)
                End If
                iQtd += 1S
                rs.MoveNext()
            Loop
            rs.Close()
            mdi.mnuCustomOpc(0).Enabled = iQtd > 0
            Return iQtd
        End Function

        ' Runs a customization: the program its command names.
        Public Sub CR_s77ExecutaCustomizacao(NroModulo As Integer, Comando As String)
            If Comando <> "" AndAlso IO.File.Exists(Comando) Then
                Process.Start(Comando)
            Else
                CRStubs.DialogAnswers.Mostra("Customização não encontrada: " & Comando, MsgBoxStyle.Critical, "Customização")
            End If
        End Sub

        ' Customizations run as programs of their own; nothing of theirs is held open here.
        Public Sub CR_s77FechaCustomizacoes()
        End Sub

        ' Asks before closing the module: 0 closes, 1 keeps it open.
        Public Function CR_f76ConfirmaEncerramento() As Short
            Dim r As MsgBoxResult = CRStubs.DialogAnswers.Mostra("Deseja encerrar o módulo?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Encerramento")
            Return If(r = MsgBoxResult.Yes, 0S, 1S)
        End Function

    End Module

End Namespace
