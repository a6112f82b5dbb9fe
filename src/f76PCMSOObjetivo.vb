' Edits one free-text objective for the current company with the NroFilial field set to 0. The
' text is split into five fields on save and joined again on load. Toolbar keys drive saving,
' printing and closing. The lfLoading flag keeps the programmatic fill of txPrograma from enabling
' Save, so Save is enabled only after a user edit.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports System.Windows.Forms
Partial Friend Class f76PCMSOObjetivo
    Inherits VBLibrary.VB6Form
    '=========================================================================
    '= ROTINA..: FORMULARIO DE Objetivos do PCMSO
    '= PROGRAM.: f76PCMSOObjetivo.FRM
    '= DATA....: Novembro/2008
    '= OBJETIVO: Atender a NR-07 Portaria 24
    '= RETORNO.: Nao ha
    '=
    '=-----------------------------------------------------------------------
    'atribuicoes
    Private oSauObjtv As New oSauObjetivo
    ''' <summary>
    ''' True only while sCarregaObjetivo fills the text box, so txPrograma_Change can tell loading
    ''' apart from user typing.
    ''' </summary>
    Private lfLoading As Boolean
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' Errors jump to TrataErro, which shows them and resumes at Fim to restore the pointer. The
    ''' SAI and CANCELA keys return before Fim.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro
        Select Case Button.Key
            Case "SAI"
                'saida
                VB6Methods.Unload6(Me)
                Return
            ' INCLUI, EDITA and EXCLUI match but run no code.
            Case "INCLUI"
            Case "EDITA"
            Case "EXCLUI"
            Case "SALVA"
                ' The privilege check runs before the hourglass is set, so a denied user leaves
                ' the pointer unchanged.
                If Not CR_f76ChecaUsrPriv(O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.crPrivGravacao, 0) Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oSauObjtv
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = 0
                    ' The text is split into 1000-character slices. For example, 2500 characters
                    ' give chars 1-1000, 1001-2000 and 2001-2500, and Objetivo4 and Objetivo5 are
                    ' empty. Objetivo5 takes everything from 4001 onward with no limit.
                    .Objetivo1 = VB.Left(Me.txPrograma.Text, 1000)
                    .Objetivo2 = Mid(Me.txPrograma.Text, 1001, 1000) '1000
                    .Objetivo3 = Mid(Me.txPrograma.Text, 2001, 1000) '2000
                    .Objetivo4 = Mid(Me.txPrograma.Text, 3001, 1000) '3000
                    .Objetivo5 = Mid(Me.txPrograma.Text, 4001) '4000
                    .BuscaChave()
                    Call .Salva(-1)
                    ' The audit entry is written only when Salva reports Retorno 0.
                    If .Retorno = 0 Then oAudit.CR_Registra("Objetivos do PCMSO/Manutenção")
                End With
                ' Save is disabled after every save attempt, whatever Retorno returned.
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crBotDisable)
            Case "CANCELA"
                VB6Methods.Unload6(Me)
                Return
            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.crPrivExecução, 0) Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                Call Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
                ' Restricts the report to rows for the current company.
                Report1.SelectionFormula = "{SAU_OBJETIVO.sbjCodEmpresa} = '" & HSIS.CodEmpresa & "'"
                ' Doubles apostrophes so the company name stays a valid quoted formula string.
                Call Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 1)
                Report1.ReportFileName = CR_f76MontaNomeExterno("roobpc", False, 0)
                If Not Report1.Action(1) Then Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End Select
Fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Fim
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Me.Top = 250
        Me.Left = 2000
        'Toolbar
        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Call CRTBAR1.CR_SetBarra("0002001")
        oSauObjtv.BD = HSIS.BDConexao
        oSauObjtv.TipoBanco = HSIS.BDClasse
        Call sCarregaObjetivo()
        ' Replaces the instance created by the field initializer.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, Me.Caption)
    End Sub

    Private Sub sCarregaObjetivo()
        ' Load errors are ignored, and the flag below is still reset.
        On Error Resume Next
        lfLoading = True
        With oSauObjtv
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = 0
            Call .MontaSet()
            If .Retorno = 0 Then
                Me.txPrograma.Text = .Objetivo1 & .Objetivo2 & .Objetivo3 & .Objetivo4 & .Objetivo5
            Else
                ' A nonzero Retorno leaves the box empty.
                Me.txPrograma.Text = ""
            End If
        End With
        lfLoading = False
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    Private Sub txPrograma_Change() Handles txPrograma.Change
        ' Enables Save only for edits made outside loading.
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crBotEnable)
        End If
    End Sub
End Class
