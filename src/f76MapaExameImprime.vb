''' <summary>
''' Prints the exam map report for the logged-in company, optionally narrowed by branch, department
''' and role. A toolbar click either unloads the form or calls sImprime. sImprime logs on to the
''' report server, builds a selection formula from the chosen option, passes the company name as a
''' formula, and runs the report. Form_Load creates the report manager and sets its preview title
''' before any printing.
''' </summary>
Friend Class f76MapaExameImprime
    Inherits VBLibrary.VB6Form
    Private Lotacformat As String = ""
    Private LotacMask As String = ""
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    Private Sub sImprime()
        Dim SELECAO As String = ""
        
        On Error GoTo L1

        ' The busy pointer is reset at L0, which both the normal path and the error handler reach.
        MousePointer = 11

        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, _
                          CR77Lib.CR_oRegConexao.UserID, _
                         CR77Lib.CR_oRegConexao.UserPWD)
                          
        ' The company filter is always applied, and each option appends more. For example,
        ' optOpc(3) yields company AND branch AND department AND role; with none of options 1 to 3
        ' selected, only the company is filtered.
        SELECAO = "{SAU_LOT_CARGO_Exame.sleCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
        
        If optOpc(1).Value = True Then
            SELECAO = SELECAO & " AND {SAU_LOT_CARGO_Exame.sleNroFilial} = " & O_SAU.S_sleNroFilial
        End If
        
        If optOpc(2).Value = True Then
            SELECAO = SELECAO & " AND {SAU_LOT_CARGO_Exame.sleNroFilial} = " & O_SAU.S_sleNroFilial
            SELECAO = SELECAO & " AND {SAU_LOT_CARGO_Exame.sleCodLotacao} = '" & O_SAU.S_sleCodLotacao & "'"
        End If
        
        If optOpc(3).Value = True Then
            SELECAO = SELECAO & " AND {SAU_LOT_CARGO_Exame.sleNroFilial} = " & O_SAU.S_sleNroFilial
            SELECAO = SELECAO & " AND {SAU_LOT_CARGO_Exame.sleCodLotacao} = '" & O_SAU.S_sleCodLotacao & "'"
            SELECAO = SELECAO & " AND {SAU_LOT_CARGO_Exame.sleCodCargo} = '" & O_SAU.S_sleCodCargo & "'"
        End If
        
        Report1.SelectionFormula = SELECAO

        ' Doubling apostrophes keeps a name like D'Avila from closing the string literal early: it
        ' is passed as 'D''Avila'.
        Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
        

        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rompex", False, 0)


        ' A failed run reports the manager's own error code and message rather than raising an
        ' error.
        If Not Report1.Action(1) Then
            CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

L0:
        MousePointer = 0
        Exit Sub
L1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume L0
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L1
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select
L0:
        Exit Sub
L1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        ' configura o Form

        CR77Lib.setaHelpContextID(Me)

        CR77LibView.CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("0000001")

        ' This replaces the instance created by the field initializer before its preview settings
        ' are applied.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Mapa de Exames")

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub

End Class
