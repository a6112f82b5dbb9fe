''' <summary>
''' The Help menu's "Sobre" box: shows the session (HSIS) — user, company, module, program version
''' and database — and closes on OK.
''' </summary>
Friend Class f77InfoSessao
	Inherits VBLibrary.VB6Form

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub

	Private Sub cmdOK_Click() Handles cmdOK.Click
		VBLibrary.VB6Methods.Unload6(Me)
	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		Call CR_s76CenterForm(Me)
		lblUsuario.Caption = UCase(CR77LibLogin.HSIS.UsrNome)
		lblEmpresa.Caption = CR77LibLogin.HSIS.CodEmpresa & " - " & CR77LibLogin.HSIS.NomeEmpresa
		lblModulo.Caption = CR77LibLogin.HSIS.NroModulo & " - " & CR_vModulo(CR77LibLogin.HSIS.NroModulo).Nome
		lblVersao.Caption = CR77LibLogin.HSIS.VERSAO
		lblBanco.Caption = CR77Lib.CR_oRegConexao.FonteDados & "  (" & CR77Lib.oModObj.CR_f76GetDBVersao() & ")"
	End Sub
End Class
