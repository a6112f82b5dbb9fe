' Prints a report of equipment manufacturers for the current company, optionally narrowed to the
' manufacturer held in O_feqCodFabricante when the second option button is chosen. The toolbar's
' print button runs sImprime. It first loads five edit formats, stopping at the first failure, and
' turns each into a printable mask. It then builds the main and subreport selection formulas and
' passes the masks and the company name to the report as formulas. Form_Load must run first, since
' it disables the narrowing option when no manufacturer is set and prepares the report manager
' used by sImprime.
Option Strict Off
Option Explicit On

Imports Saude.ModCadastrosSaude
Imports VBLibrary.ModInternet
Imports VB = Microsoft.VisualBasic
Friend Class f76FabrEquipImprime
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' These mask and format pairs are filled by CR_fGetMascEdicao in sImprime. Only the format
    ''' half is read afterwards, to build the printable masks.
    ''' </summary>
    Dim CgcFormat As String = ""
    Dim CgcMask As String = ""
    Dim CEIFormat As String = ""
    Dim CeiMask As String = ""
    Dim CPFFormat As String = ""
    Dim CPFmask As String = ""
    Dim InscrEstFormat As String = ""
    Dim InscrEstmask As String = ""
    Dim InscrMunFormat As String = ""
    Dim InscrMunmask As String = ""
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' Index order follows the array built in InitializeComponents: optOpc(0) is optOpc_001 and
    ''' optOpc(1) is optOpc_000. optOpc(1) is the option that adds the manufacturer filter.
    ''' </summary>
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_001, optOpc_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' A failed format lookup shows its message and jumps to Sai, so the hourglass is always reset.
    ''' Any runtime error goes to Trata_Erro, is shown, and resumes at Sai for the same reason.
    ''' </summary>
    Private Sub sImprime()
        Dim lClausula As String = ""
        Dim sNomeSub As String = ""
        Dim i As Short
        Dim iNumRegs As Short
        Dim RetCancel As Short

        Dim vMascara As String = ""
        Dim vFormatacao As String

        Dim vFormat As String

        Dim vMaskCEI As String = ""

        Dim vMaskCPF As String = ""
        Dim vFormatCPF As String

        Dim vMaskInscrEst As String = ""
        Dim vFormatInscrEst As String

        Dim vMaskInscrMun As String = ""
        Dim vFormatInscrMun As String

        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

' -----------------------------------------------------------------------------------------
' Prepara a máscara do CGC para impressão...
' -----------------------------------------------------------------------------------------

        If CR77Lib.oModObj.CR_fGetMascEdicao(4, "global", CgcMask, CgcFormat) > 0 Then
            CR77Lib.oErr.CR_Msg(30, vbInformation, "Crítica")
            GoTo Sai
        End If

' -----------------------------------------------------------------------------------------
' Prepara a máscara do CEI para impressão...
' -----------------------------------------------------------------------------------------

        If CR77Lib.oModObj.CR_fGetMascEdicao(5, "global", CeiMask, CEIFormat) > 0 Then
            CR77Lib.oErr.CR_Msg(31, vbInformation, "Crítica")
            GoTo Sai
        End If

' -----------------------------------------------------------------------------------------
' Prepara a máscara do CPF para impressão...
' -----------------------------------------------------------------------------------------

        If CR77Lib.oModObj.CR_fGetMascEdicao(6, "global", CPFmask, CPFFormat) > 0 Then
            CR77Lib.oErr.CR_Msg(32, vbInformation, "Crítica")
            GoTo Sai
        End If

' -----------------------------------------------------------------------------------------
' Prepara a máscara de inscrição estadual...
' -----------------------------------------------------------------------------------------

        If CR77Lib.oModObj.CR_fGetMascEdicao(7, "global", InscrEstmask, InscrEstFormat) > 0 Then
            CR77Lib.oErr.CR_Msg(33, vbInformation, "Crítica")
            GoTo Sai
        End If

' -----------------------------------------------------------------------------------------
' Prepara a máscara de inscrição municipal...
' -----------------------------------------------------------------------------------------

        If CR77Lib.oModObj.CR_fGetMascEdicao(8, "global", InscrMunmask, InscrMunFormat) > 0 Then
            CR77Lib.oErr.CR_Msg(34, vbInformation, "Crítica")
            GoTo Sai
        End If

        ' Each format becomes a display mask. '@' becomes 'X', '\' is dropped so the character it
        ' escapes is copied literally, and the scan stops at the first space or after 30
        ' characters. For example, 99.999\-@@ gives 99.999-XX. Past the end of a short format, Mid
        ' yields nothing, so nothing more is appended.
        For i = 1 To 30
            vFormatacao = Mid(CgcFormat, i, 1)
            If vFormatacao = " " Then Exit For
            If vFormatacao = "@" Then vMascara = vMascara & "X" Else If vFormatacao <> "\" Then vMascara = vMascara & Mid(CgcFormat, i, 1)
        Next i
' -----------------------------------------------------------------------------------------
' Prepara as Máscaras do CEI para Impressão...
' -----------------------------------------------------------------------------------------
        For i = 1 To 30
            vFormat = Mid(CEIFormat, i, 1)
            If vFormat = " " Then Exit For
            If vFormat = "@" Then vMaskCEI = vMaskCEI & "X" Else If vFormat <> "\" Then vMaskCEI = vMaskCEI & Mid(CEIFormat, i, 1)
        Next i
' -----------------------------------------------------------------------------------------
' Prepara as Máscaras do CPF para Impressão...
' -----------------------------------------------------------------------------------------
        For i = 1 To 30
            vFormatCPF = Mid(CPFFormat, i, 1)
            If vFormatCPF = " " Then Exit For
            If vFormatCPF = "@" Then vMaskCPF = vMaskCPF & "X" Else If vFormatCPF <> "\" Then vMaskCPF = vMaskCPF & Mid(CPFFormat, i, 1)
        Next i
' -----------------------------------------------------------------------------------------
' Prepara as Máscaras da Insc. Estadual para Impressão...
' -----------------------------------------------------------------------------------------
        For i = 1 To 30
            vFormatInscrEst = Mid(InscrEstFormat, i, 1)
            If vFormatInscrEst = " " Then Exit For
            If vFormatInscrEst = "@" Then vMaskInscrEst = vMaskInscrEst & "X" Else If vFormatInscrEst <> "\" Then vMaskInscrEst = vMaskInscrEst & Mid(InscrEstFormat, i, 1)
        Next i
' -----------------------------------------------------------------------------------------
' Prepara as Máscaras da Insc. Municipal para Impressão...
' -----------------------------------------------------------------------------------------
        For i = 1 To 30
            vFormatInscrMun = Mid(InscrMunFormat, i, 1)
            If vFormatInscrMun = " " Then Exit For
            If vFormatInscrMun = "@" Then vMaskInscrMun = vMaskInscrMun & "X" Else If vFormatInscrMun <> "\" Then vMaskInscrMun = vMaskInscrMun & Mid(InscrMunFormat, i, 1)
        Next i

        ' Clearing SubreportToChange before the main-report settings means the logon and selection
        ' formula below go to the main report, not to a subreport chosen on an earlier print.
        Report1.SubreportToChange = ""
        Report1.ClearSubRelatorios()
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        ' Single quotes in the company and manufacturer codes are doubled, so they stay inside the
        ' quoted literals of the selection formula.
        lClausula = "{SAU_FABR_EQUIP.feqCodEmpresa} = '" & Replace(P_EmpEquip, "'", "''") & "'"
        If optOpc(1).Value Then
            lClausula = lClausula & " AND {SAU_FABR_EQUIP.feqCodFabricante} = '" & Replace(O_feqCodFabricante, "'", "''") & "'"
        End If
        Report1.SelectionFormula = lClausula

        ' The second argument is the formula slot, 0 to 5, one per value passed to the report.
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.SetFormula("maskImpFilial= '" & vMascara & "'", 1)
        Report1.SetFormula("maskImpCEI= '" & vMaskCEI & "'", 2)
        Report1.SetFormula("maskImpCPF= '" & vMaskCPF & "'", 3)
        Report1.SetFormula("maskImpInscrEst= '" & vMaskInscrEst & "'", 4)
        Report1.SetFormula("maskImpInscrMun= '" & vMaskInscrMun & "'", 5)

        ' The report file name is resolved at run time from the base name rofabr rather than a
        ' fixed path.
        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rofabr", False, 0)

        ' Associados
        Dim SubRelFaf_Assoc As New CRRelMgr80.CRSubRelatorio
        SubRelFaf_Assoc.SeletionFormula = "{SAU_FABREQUIP_EQUIP.feeCodEmpresa} = '" & Replace(P_EmpEquip, "'", "''") & "'"
        SubRelFaf_Assoc.Nome = "EquipAssoc"
        Report1.AddSubRelatorio(SubRelFaf_Assoc)
        ' Every subreport in the report gets the same logon. Only the one named EquipAssoc also
        ' gets the company filter; the others keep their own selection. With one subreport,
        ' iNumRegs is 0 and the loop runs once.
        iNumRegs = Report1.GetNSubreports() - 1
        For i = 0 To iNumRegs
            sNomeSub = Report1.GetNthSubreportName(i)
            Report1.SubreportToChange = sNomeSub
            Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
            If sNomeSub = "EquipAssoc" Then
                lClausula = "{SAU_FABREQUIP_EQUIP.feeCodEmpresa} = '" & Replace(P_EmpEquip, "'", "''") & "'"
                Report1.SelectionFormula = lClausula
            End If
        Next i

        ' Action(1) returning False means the report engine failed. Its own error code and message
        ' are shown, since no runtime error is raised for it.
        If Not Report1.Action(1) Then
            RetCancel = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
        End If
Sai:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        RetCancel = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Impressão", 0)
        Resume Sai
    End Sub

    ''' <summary>
    ''' Only the SAI and IMPRIME keys do anything; any other button key falls through the Select
    ''' Case with no effect. This handler catches only errors raised outside sImprime, which has its
    ''' own handler.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select
        Exit Sub
Trata_Erro:
        Dim RetCancel As Short
        RetCancel = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        ' With no manufacturer code set, the manufacturer filter option is disabled. The filter
        ' then cannot be built around an empty code.
        If O_feqCodFabricante = "" Then
            optOpc.Item(1).Enabled = False
        End If

        Me.CRTBAR1.CR_MostraTitulo((HSIS.MostraTituloTBar))
        Me.CRTBAR1.CR_SetBarra("0000001")
        CR_s76CenterForm(Me)
        ' A fresh report manager replaces the one created with the field. The preview settings and
        ' the Fabricantes/Fornecedores title are applied to it before any print.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, "Fabricantes/Fornecedores")
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub
End Class
