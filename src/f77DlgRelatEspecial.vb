' The form lets the user pick a report category through a picklist, lists the special reports that
' category holds for the user's profiles and access level, and prints the chosen one. Form_Load
' gives the picklist and the detail object their database connection only when the
' access-restriction object initializes. Choosing a category in PL1_Change calls
' sCarregaRelEspecial, which fills lstRelEsp and the array vtRelDocUsu side by side. Clicking a
' row stores the matching code in lsCodRelat, and the toolbar's print button runs sImprime with
' that code.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports CRRelMgr80
Imports CRPLst80
Imports CRToolBar80
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

Partial Friend Class f77DlgRelatEspecial
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Report detail codes, stored at the same index as their row in lstRelEsp so lstRelEsp_Click
	''' can look one up by ListIndex.
	''' </summary>
	Dim vtRelDocUsu() As String
	''' <summary>
	''' Code of the selected report; cleared on every reload and read by sImprime.
	''' </summary>
	Dim lsCodRelat As String = ""
	Dim oRelDet As New o77RelDocUsuarioDetalhe
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    Private oAccRestricao As oCRUsrRestrictAcesso
    Dim oUsr As New CRSegMgr80.Usuario
    Dim sUsrPrivInd As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_000})
        MyBase.ObjectIsInitializing = False
    End Sub
	
	''' <summary>
	''' Joins the user's profile codes into a quoted, comma-separated list, then asks oRelDet for
	''' the reports of the category in txCodAssunto filtered by those profiles and the login's
	''' access level. On error it shows a message and stops, keeping any rows already added.
	''' </summary>
	Private Sub sCarregaRelEspecial(ByRef pRelDocUsu As VBLibrary.VB6ListBox)

        On Error GoTo ErrorHandler

        Dim oPerfil As CRSegMgr80.Usuario
        Dim iNroReports As Short
        Dim i As Short
        Dim lsPerfis As String = ""

        ' Clearing the list also drops the old selection, so the toolbar goes back to the same
        ' state Form_Load sets.
        pRelDocUsu.Clear()
        lsCodRelat = ""
        CRTBAR1.CR_SetBarra("0000002")

        oPerfil = oUsr
        oPerfil.Codigo = CR77LibLogin.HSIS.UsrNome

        oPerfil.BuscaPerfil(True)

        ' Retorno 0 means a profile was read; any other value ends the loop. DoEvents lets other
        ' form events run while loading.
        Do While oPerfil.Retorno = 0

            ' The comma goes only before the second and later codes, so profiles A and B give
            ' 'A','B'.
            If Trim(lsPerfis) <> "" Then
                lsPerfis = lsPerfis & ","
            End If

            lsPerfis = lsPerfis & "'" & oPerfil.CodPerfil & "'"

            oPerfil.BuscaProximoPerfil()

            VB6Methods.DoEvents6()

        Loop
        With oRelDet

            iNroReports = .NroRegistros(txCodAssunto.Text)

            ' With no reports the list stays empty and lsCodRelat stays blank.
            If iNroReports < 1 Then
                GoTo Funcao_Sair
            End If


            ' Sized two slots above the count: for 3 reports the indexes run 0 to 4.
            ReDim vtRelDocUsu(iNroReports + 1)

            .CodIdent = txCodAssunto.Text

            ' Level 0 sees the whole set; any other level is filtered by module, access level and
            ' owner.
            If CR77LibLogin.HSIS.UsrNivel = 0 Then
                .TpAcesso = 0
                .TotalSet = True
            Else
                .TpAcesso = 1
                .NroModulo = CR77LibLogin.HSIS.NroModulo
                .NivelAcesso = CR77LibLogin.HSIS.UsrNivel
                .IdDono = CR77LibLogin.HSIS.UsrNome
            End If

            .MontaSet(lsPerfis)

            i = 0
            ' Each row adds its name to the end of the list and its code at the same index i,
            ' keeping both in step.
            Do While .Retorno = 0
                pRelDocUsu.AddItem(.Denominacao, _
                    -1)
                vtRelDocUsu(i) = .CodDetal
                i = i + 1
                .LeProximo()
                VB6Methods.DoEvents6()
            Loop
        End With

Funcao_Sair:

        Exit Sub

ErrorHandler:

        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Carga Rel. Especiais", 0)
        Resume Funcao_Sair
    End Sub

	''' <summary>
	''' Prepares Report1 for lsCodRelat, passes 15 formulas at indexes 0 to 14 on the first attempt,
	''' logs every subreport on, and runs it. Error 20510 on the first attempt blanks the formulas
	''' and runs once more without them; other codes show messages.
	''' </summary>
	Private Sub sImprime()

		Dim ErrStack As New Stack(Of Integer)
		On Error GoTo ErrorHandler
		Dim lsNomeRel As String = ""
		Dim lsNomeSubReport As String = ""
		Dim i As Short
		Dim iReprint As Short = 0
		
Imprime: 
        ' The retry jumps back here, so preview setup and logon are redone each time.
        Call CR_s77SetRPreviewDim(Report1, lsCodRelat)
      	Report1.SubreportToChange = ""
        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

        lsNomeRel = oModObj.CR_f76GetNomeExtRel(txCodAssunto.Text, lsCodRelat)

        If iReprint = 0 Then
            ' Single quotes in the company name are doubled so the formula literal stays closed,
            ' e.g. A'B becomes 'A''B'.
            Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
            Report1.SetFormula("I_sCodEmp= '" & CR77LibLogin.HSIS.CodEmpresa & "'", 1)
            Report1.SetFormula("P_EmpLotac= '" & P_EmpLotac & "'", 2)
            Report1.SetFormula("P_EmpCCusto= '" & P_EmpCCusto & "'", 3)
            Report1.SetFormula("P_EmpCargo= '" & P_EmpCargo & "'", 4)
            Report1.SetFormula("P_EmpTabSalar= '" & P_EmpTabSalar & "'", 5)
            Report1.SetFormula("P_EmpPrest= '" & P_EmpPrest & "'", 6)
            Report1.SetFormula("P_EmpPlnContbl= '" & P_EmpPlnContbl & "'", 7)
            Report1.SetFormula("P_EmpRubrica= '" & P_EmpRubrica & "'", 8)
            Report1.SetFormula("P_EmpTpFolha= '" & P_EmpTpFolha & "'", 9)
            Report1.SetFormula("P_EmpHorar= '" & P_EmpHorar & "'", 10)
            Report1.SetFormula("P_EmpBenef= '" & P_EmpBenef & "'", 11)
            Report1.SetFormula("P_EmpEquip= '" & P_EmpEquip & "'", 12)
            Report1.SetFormula("P_EmpExMed= '" & P_EmpExMed & "'", 13)
            Report1.SetFormula("P_EmpCurso= '" & P_EmpCurso & "'", 14)
        End If

		Report1.ReportFileName = lsNomeRel
		
		For i = 0 To Report1.GetNSubreports - 1
            lsNomeSubReport = Report1.GetNthSubreportName(i)
            Report1.SubreportToChange = lsNomeSubReport
            Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        Next

		If Not Report1.Action(1) Then
            Select Case Report1.CodErro
                Case 20504
                    Call oErr.CR_Msg(218, vbCritical, "Impressão")
                Case 20506
                    Call oErr.CR_Msg(216, vbCritical, "Impressão")
                Case 20510
                    ' iReprint limits the retry to one; a second 20510 only informs the user.
                    If iReprint = 0 Then
                        ErrStack.Push(1)
                        GoTo ReprintError
                    Else
                        Call oErr.CR_Msg(217, vbInformation, "Impressão")
                    End If
                Case Else
                    Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
            End Select
        End If


Funcao_Sair: 
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub


ErrorHandler: 
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Impressão")
        GoTo Funcao_Sair

' Blanks formulas 0 to 14, then pops the reason for coming here; an empty stack raises error 3,
' which goes to ErrorHandler. Reason 1 marks the retry and runs the report again.
ReprintError:
        Dim i2 As Short
        For i2 = 0 To 14
            Report1.SetFormula("", i2)
        Next

        If ErrStack.Count = 0 Then Err.Raise(3)
        Select Case ErrStack.Pop()

            Case 1
                iReprint = 1
                GoTo Imprime

        End Select

	End Sub

    ''' <summary>
    ''' The hourglass set here is restored by PL1_Change or PL1_TrapError. Only index 0 sets up a
    ''' query.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crNormal
        PL1.Indice = Index

        Select Case Index

            Case 0
                PL1.Titulo = "Categoria de Relatórios"
                PL1.Campo1 = "rlhCodident"
                PL1.Campo2 = "rlhDenominacao"
                PL1.Sql = "RELDOC_HEADER"
                PL1.SqlOrdCod = "ORDER BY rlhCodident ASC"

        End Select

        PL1.Ativa()

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Erro_CRTBar1

        ' Errors from either button are shown, and the pointer is reset on both paths.
        Select Case Button.Key

            Case "SAI"

                VB6Methods.Unload6(Me)

            Case "IMPRIME"

                Call sImprime()

        End Select


Funcao_Sair:

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub


Erro_CRTBar1:

        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)

        Resume Funcao_Sair

    End Sub

	
	Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)
        CR_s76CenterForm(Me)

        ' Replaces the instance created by the field initializer.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000002")

        lblCateg.Caption = ""

        lstRelEsp.Clear()

        oAccRestricao = New oCRUsrRestrictAcesso

        With oAccRestricao
            .BD = HSIS.BDConexao
            .CR_iUsrCodigo = CR77LibLogin.HSIS.UsrNome
            .CR_iUsrNivel = CR77LibLogin.HSIS.UsrNivel

            ' If initialization fails, PL1 and oRelDet get no connection.
            If .CR_Inicializa() Then

                With PL1
                    .DBClasse = HSIS.BDClasse
                    .DBConexao = HSIS.BDConexao
                End With

                With oRelDet
                    .BD = HSIS.BDConexao
                    .TipoBanco = HSIS.BDClasse
                End With

            End If

        End With

    End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		' Cleanup ignores any error.
		On Error Resume Next
		Erase vtRelDocUsu
		Report1 = Nothing
	End Sub
	
	Private Sub lstRelEsp_Click() Handles lstRelEsp.Click
		
		' The toolbar state set here is the one that follows a selection.
		If lstRelEsp.ListCount <> 0 Then
			lsCodRelat = vtRelDocUsu(lstRelEsp.ListIndex)
			CRTBAR1.CR_SetBarra("0000001")
		End If
		
	End Sub
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

		' Status False means no choice was made, so only the pointer is restored.
		If Status = False Then
            MousePointer = VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If
		
		Select Case Indice
			
			Case 0
				' Both values come from the picklist row; setting the code fires
				' txCodAssunto_Change before the list reloads.
				txCodAssunto.Text = PL1.Retorno1
				lblCateg.Caption = PL1.Retorno2
                sCarregaRelEspecial(lstRelEsp)

		End Select

        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub txCodAssunto_Change() Handles txCodAssunto.Change
		
		' Text of only spaces counts as empty and disables printing.
		If Trim(txCodAssunto.Text) = "" Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Impressao, CRToolBar80.crEnumTBBotaoStatus.Desabilitado)
		Else
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Impressao, CRToolBar80.crEnumTBBotaoStatus.Habilitado)
		End If
		
	End Sub
End Class
