' A form that shows and edits the free-text description of one brigade simulation. The caller sets
' the write-only key properties before the form loads, because Form_Load reads them. Form_Load
' fetches the brigade header into the status bar and the simulation text into txObserv. The
' toolbar handler switches button states and clears the box. Form_Unload passes the box text back
' to the f77BRGDI_Cadastro form.
Option Strict Off
Option Explicit On

Partial Friend Class f77BRGDI_Simulado
	Inherits VBLibrary.VB6Form
    '-----------------------------------------------------------------------------------------------------------
    Dim lfCancela As Short
    ''' <summary>
    ''' Set to 1 by INCLUI. Set to False, stored as 0, by CANCELA and at the end of Form_Load.
    ''' </summary>
    Dim lfModoEdicao As Short
    Dim lfLoading As Boolean
    '-----------------------------------------------------------------------------------------------------------
    Dim oBrigada As o77SauBrgCadastro
    Dim oSimulado As o77SauBrgSimulado
    Dim vMudouDescSimulado As Boolean
    '-----------------------------------------------------------------------------------------------------------
    Dim mCodEmpresa As String
    Dim mNroFilial As Short
    Dim mCodBrigada As String
    Dim mDataSimulado As Object
    Dim mNroSimulado As Short
    Dim mDescSimulado As String
    Dim vMudouSimu As Boolean
    '-----------------------------------------------------------------------------------------------------------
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
    Public WriteOnly Property CR_BRGDI_CodEmpresa() As String
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property
    Public WriteOnly Property CR_BRGDI_NroFilial() As Short
        Set(ByVal Value As Short)
            mNroFilial = Value
        End Set
    End Property
    Public WriteOnly Property CR_BRGDI_CodBrigada() As String
        Set(ByVal Value As String)
            mCodBrigada = Value
        End Set
    End Property
    Public WriteOnly Property CR_BRGDI_DataSimulado() As Object
        Set(ByVal Value As Object)
            ' Kept as day/month/year text. It is used only in the title caption.
            mDataSimulado = VBLibrary.VB6Methods.Format6(Value, "DD/MM/YYYY", 0, 0)
        End Set
    End Property
    Public WriteOnly Property CR_BRGDI_NroSimulado() As Short
        Set(ByVal Value As Short)
            mNroSimulado = Value
        End Set
    End Property
    Public WriteOnly Property CR_BRGDI_DescricaoSimulado() As String
        Set(ByVal Value As String)
            mDescSimulado = Value
        End Set
    End Property

    ''' <summary>
    ''' Dispatches on the toolbar button's Key. Any error is shown and then resumes at sai_clicado,
    ''' which resets the mouse pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado
        On Error GoTo erro_clicado
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' Without the include privilege on Brigada, the handler returns early and no
                ' button state changes.
                If CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.Brigada, CRSegMgr80.crEnumPrivilegios.podeIncluir, 0) = False Then
                    Exit Sub
                End If
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cr_exclui)
                lfModoEdicao = 1
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_Salva, CRToolBar80.crEnumTBBotaoStatus.cr_bot_Desabilitado)
            Case "SALVA"
                ' SALVA checks the same include privilege. It then clears the title, disables
                ' Cancela and Exclui, and locks the frmAta frame.
                If CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.Brigada, CRSegMgr80.crEnumPrivilegios.podeIncluir, 0) = False Then
                    Exit Sub
                End If
                Me.lblTitulo.Caption = ""
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_Cancela, CRToolBar80.crEnumTBBotaoStatus.cr_bot_Desabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr_exclui, CRToolBar80.crEnumTBBotaoStatus.cr_bot_Desabilitado)
                Me.frmAta.Enabled = False
            Case "EXCLUI"
            Case "CANCELA"
                ' Clears the box and sets lfCancela, so Form_Unload does not pass an empty
                ' description back.
                sLimpaTela()
                lfModoEdicao = False
                lfCancela = True
        End Select
sai_clicado:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
erro_clicado:
        ' Shows the error number and description with the caption "Operação", then continues at
        ' the shared exit label.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume sai_clicado
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)

        '-----------------------------------------------------------------------------------------------------------
        Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000000")
        '-----------------------------------------------------------------------------------------------------------
        oBrigada = New o77SauBrgCadastro
        ' Both data objects reuse the session's connection and class, so they read through the
        ' same database link.
        oBrigada.BDConexao = CR77LibLogin.HSIS.BDConexao
        oBrigada.BDClasse = CR77LibLogin.HSIS.BDClasse
        oSimulado = New o77SauBrgSimulado
        oSimulado.BDConexao = CR77LibLogin.HSIS.BDConexao
        oSimulado.BDClasse = CR77LibLogin.HSIS.BDClasse

        '-----------------------------------------------------------------------------------------------------------
        vMudouDescSimulado = False
        '-----------------------------------------------------------------------------------------------------------
        With oBrigada
            .CodEmpresa = mCodEmpresa
            .NroFilial = mNroFilial
            .CodBrigada = mCodBrigada
            .TotalSet = False
            ' MontaSet loads the record for the keys set above. A Retorno of 0 counts as found;
            ' any other value leaves the status bar unchanged.
            .MontaSet()
            If .Retorno = 0 Then
                Me.stBar.Panels.Item(1).Text = .CodBrigada
                Me.stBar.Panels.Item(2).Text = .DescBrigada
                Me.stBar.Panels.Item(3).Text = .dtVigIni
                Me.stBar.Panels.Item(4).Text = .dtVigFim
            End If
        End With
        '-----------------------------------------------------------------------------------------------------------
        lblTitulo.Caption = mNroSimulado & " - " & mDescSimulado & " - " & mDataSimulado
        '-----------------------------------------------------------------------------------------------------------
        With oSimulado
            .CodEmpresa = mCodEmpresa
            .NroFilial = mNroFilial
            .CodBrigada = mCodBrigada
            ' The simulation is looked up by its sequence number within the company, branch and
            ' brigade.
            .SeqSimulado = mNroSimulado
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then
                ' The twelve description fields are joined with no separator. If the record is not
                ' found, the box stays empty.
                txObserv.Text = .Descricao1 & .Descricao2 & .Descricao3 & .Descricao4 & _
                                .Descricao5 & .Descricao6 & .Descricao7 & .Descricao8 & _
                                .Descricao9 & .Descricao10 & .Descricao11 & .Descricao12
            End If
        End With

        ' The flags are reset after both lookups, so the form opens outside edit mode and not
        ' cancelled.
        lfModoEdicao = False
        lfLoading = True
        lfCancela = False
        lfLoading = False
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' The description is handed back whatever the box holds when the form closes, including
        ' edits never saved, unless CANCELA left it empty. This runs before On Error Resume
        ' Next, so a failure here is not suppressed.
        If lfCancela = False Or txObserv.Text <> "" Then
            My.Forms.f77BRGDI_Cadastro.P_DescricaoSimulado = txObserv.Text
        End If
        '---
        On Error Resume Next
        ' Errors here are ignored under On Error Resume Next, so the form still closes.
        oBrigada = Nothing
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
    ''' <summary>
    ''' Clears only the description box; the title and status bar keep their values.
    ''' </summary>
    Private Sub sLimpaTela()
        txObserv.Text = ""
    End Sub
End Class
