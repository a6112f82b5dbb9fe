' Lets a user read and write the minutes text of one ordinary meeting of the CIPA currently set in
' O_SAU. Form_Load connects four data objects to the HSIS connection, sets up both grids and fills
' the meeting grid. Clicking a meeting row stores its hidden date in lDataReuOrd, loads that
' meeting's minutes into txObserv and lists the CIPA members with their attendance. The SALVA
' toolbar key writes txObserv back under the same company, CIPA and date, then records an audit
' entry. lfLoading is raised while code fills controls, so the change handlers do not treat that
' as a user edit.
Option Strict Off
Option Explicit On
Friend Class f77CIPA_AtaOrd
	Inherits VBLibrary.VB6Form
    'local variable(s) to hold property value(s)
    Private lfCancela As Short
    ''' <summary>
    ''' Mode flag: 0 means not editing, 1 means including (set by INCLUI, or by sBuscaMembro when no
    ''' minutes exist) and 2 means editing existing minutes. The audit text after a save writes
    ''' "Inclui" only for 1 and "Edita" for any other value.
    ''' </summary>
    Private lfModoEdicao As Short
    ''' <summary>
    ''' True while code is filling controls; the option and text change handlers check it before
    ''' enabling Save and Consult.
    ''' </summary>
    Private lfLoading As Boolean

    Private oCIPAReuOrd As o77SauCipaReuniaoOrd
    Private oCIPAM As o76CIPAMembros
    Private oCIPAAtaOrd As o77SauCipaReunOrdAta
    Private oMat As oMatrExterna

    ''' <summary>
    ''' lDataReuOrd takes the hidden column 3 text of the clicked meeting row and is the key for
    ''' reading, saving and attendance lookup. lDataRealiz takes the visible column 1 text and only
    ''' appears in the missing-attendance warning.
    ''' </summary>
    Dim lDataReuOrd, lDataRealiz As Object
    ''' <summary>
    ''' Filled by sBuscaPessoa; both stay -1 when the person lookup does not return 0.
    ''' </summary>
    Dim lCodPessoa, lMatricula As Integer
    Dim sNomePessoa As String = ""

    ''' <summary>
    ''' Lists every ordinary meeting of the current CIPA, one per grid row from row 1, because row 0
    ''' holds the headers set in Form_Load.
    ''' </summary>
    Private Sub sCarregaGrid()
        On Error GoTo TrataErro

        Dim iColuna, iLinha, iRow As Short
        Dim sChave As String

        With oCIPAReuOrd
            .CodEmpresa = HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA

            .TotalSet = True
            .MontaSet(True)

            iRow = 1
            Do While .Retorno = 0
                grid.Row = iRow
                grid.TextMatrix(iRow, 0) = CStr(.NroReuniao)
                ' Shows the effective date when its text is not empty, otherwise the scheduled
                ' date; column 3 always gets the scheduled date, so later lookups use the
                ' scheduled date even when the row shows another one.
                grid.TextMatrix(iRow, 1) = CStr(If(.DataReuniaoEfetiva.ToString = "", .DataReuniao, .DataReuniaoEfetiva))
                grid.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
                grid.TextMatrix(iRow, 2) = .Descricao
                grid.TextMatrix(iRow, 3) = CStr(.DataReuniao)

                iRow = (iRow + 1)
                ' Grows the grid one row ahead of need: with 14 rows (0 to 13), after writing row
                ' 13 iRow becomes 14, which is greater than 13, so Rows becomes 15.
                If iRow > grid.Rows - 1 Then
                    grid.Rows = iRow + 1
                End If
                ' Advances the result set; the loop stops as soon as Retorno is no longer 0.
                .LeProximo()
            Loop

        End With

TrataSaida:

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

        '----------------------------------------------
        ' TRATAMENTO DE ERRO
        '----------------------------------------------
TrataErro:
        ' Reports the error and resumes at TrataSaida so the cursor is restored either way.
        Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Montagem da Grade")
        Resume TrataSaida

    End Sub

    ''' <summary>
    ''' Reads the single minutes record for the selected date. On any Retorno other than 0 txObserv
    ''' keeps whatever it held, which is empty because grid_Click calls sLimpaTela first.
    ''' </summary>
    Private Sub sBuscaReuOrd()
        On Error GoTo TrataErro

        Dim iColuna As Short

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Setting the text below raises txObserv_Change; this flag keeps that from enabling Save.
        lfLoading = True

        With oCIPAAtaOrd
            .CodEmpresa = HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
            .DataReuniao = lDataReuOrd

            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then
                txObserv.Text = .TextoAta
            End If
        End With

TrataSaida:
        ' Both the normal path and the error path pass here, so lfLoading is always cleared.
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

TrataErro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Busca Dados")
        Resume TrataSaida


    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro

        ' Dispatches on the toolbar button key; SAI unloads the form and leaves at once.
        Select Case Button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' Needs the include privilege on CadCipas; it then switches the toolbar to
                ' Consult, marks include mode and disables Include.
                If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.crIncluir, 0) Then Exit Sub
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar)
                lfModoEdicao = 1

                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIncluir, CRToolBar80.crEnumTBBotaoStatus.crTBDisabled)
            Case "SALVA"
                ' Saving checks the include privilege whether the minutes are new or being edited.
                If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.crIncluir, 0) Then Exit Sub

                ' Empty minutes are refused and focus goes back to the text box, with no database
                ' call.
                If txObserv.Text = "" Then
                    Call VBLibrary.VB6Methods.MsgBox6("Texto da Ata de Reunião inválido!", vbOKOnly + vbInformation)
                    Call txObserv.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' Uses the same company, CIPA and date keys as sBuscaReuOrd, so the save targets
                ' the record that was loaded.
                With oCIPAAtaOrd
                    .CodEmpresa = HSIS.CodEmpresa
                    .CodCIPA = O_SAU.P_cipCodCIPA
                    .DataReuniao = lDataReuOrd
                    .TextoAta = txObserv.Text

                    Call .Salva()

                    Select Case .Retorno
                        Case 0
                            ' For company 1 and CIPA 5 in include mode the entry reads "Ata
                            ' Ordinária da CIPA/Inclui/Emp/CIPA/Data.: 1/5/" followed by
                            ' lDataReuOrd.
                            Call oAudit.CR_Registra("Ata Ordinária da CIPA/" & If(lfModoEdicao = 1, "Inclui", "Edita") & _
                                                    "/Emp/CIPA/Data.: " & HSIS.CodEmpresa & "/" & O_SAU.P_cipCodCIPA & "/" & lDataReuOrd)
                            Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar)
                            lfModoEdicao = 0
                        ' Only codes above 2 show a message; codes 1 and 2 fall through silently.
                        Case Is > 2
                            Call oErr.CR_Msg(.Retorno, 16, "Salva")
                    End Select
                End With

                ' Runs whatever Salva returned: the title is cleared, Save and Consult are
                ' disabled and the minutes frame is locked, so the user must click a meeting
                ' again.
                lblTitulo.Caption = ""
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBDisabled)
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar, CRToolBar80.crEnumTBBotaoStatus.crTBDisabled)
                frmAta.Enabled = False
            Case "EXCLUI"

            Case "CANCELA"
                ' Cancel only empties the text and resets the mode; the frame stays enabled.
                Call sLimpaTela()
                lfModoEdicao = 0

        End Select

Final:

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
TrataErro:
        Dim ret As Short
        ' Errors in any branch end at Final, which restores the cursor.
        ret = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Final
    End Sub


    'Corrigido erro na sBuscaPessoa, faltava inicializar lCodPessoa antes de usar
    Private Sub sBuscaPessoa(ByVal pCodPessoa As Integer)
        ' Errors are skipped, so the outputs are reset first; a failed lookup leaves -1, "" and -1
        ' instead of the previous person's data.
        On Error Resume Next

        lMatricula = -1
        sNomePessoa = ""
        lCodPessoa = -1

        With oMat
            .CodPessoa = pCodPessoa
            Call .BuscaPessoa()
            If .Retorno = 0 Then
                lMatricula = .NroMatrExterno
                sNomePessoa = .NomeExtenso

                lCodPessoa = pCodPessoa
            End If
        End With

    End Sub

    ''' <summary>
    ''' The data objects must be created before sCarregaGrid runs at the end, because it uses
    ''' oCIPAReuOrd.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)
        Call CR_s76CenterForm(Me)

        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        'Ajuste de black no Form_Load para sempre mostrar a Toolbar cheia,
        'já que não temos como dar UNLCK e LCK em botões individuais.
        'Botões: Incluir - Salvar - Cancelar - Excluir - Primeiro - Anterior - Proximo - Ultimo - Imprimir - Help - Sair
        Call CRTBAR1.CR_SetBarra("2222200")

        ' The status bar shows the current CIPA's code, name, start date and end date from O_SAU.
        With stBar.Panels
            .Item(1).Text = O_SAU.P_cipCodCIPA
            .Item(2).Text = O_SAU.P_cipDenominacao
            .Item(3).Text = O_SAU.P_cipDataInicio
            .Item(4).Text = O_SAU.P_cipDataFim
        End With

        oCIPAReuOrd = New o77SauCipaReuniaoOrd
        With oCIPAReuOrd
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        'Rotinas para a ATA
        oCIPAAtaOrd = New o77SauCipaReunOrdAta
        With oCIPAAtaOrd
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        oCIPAM = New o76CIPAMembros
        With oCIPAM
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        oMat = New oMatrExterna
        With oMat
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With


        lfModoEdicao = 0
        lfLoading = True
        lfCancela = 0

        ' Meeting grid: column 3 has width 0, hiding the scheduled date that grid_Click reads as
        ' the key.
        With grid
            .Rows = 14
            .Cols = 4

            .Row = 0

            .Col = 0
            .ColWidth(0) = 760
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Número"

            .Col = 1
            .ColWidth(1) = 1000
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Data"

            .Col = 2
            .ColWidth(2) = 2820
            .Text = "Descrição"

            .Col = 3
            .ColWidth(3) = 0
            .Text = "Data Indice"
        End With

        ' Member grid: column 0 (registration number) and column 3 (person code) have width 0 and
        ' only hold data.
        With grdMembros
            .Rows = 14
            .Cols = 5

            .Row = 0

            .Col = 0
            .ColWidth(0) = 0
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter

            .Col = 1
            .ColWidth(1) = 2280
            .Text = "Nome"

            .Col = 2
            .ColWidth(2) = 1300
            .Text = "Cargo"

            .Col = 3
            .ColWidth(3) = 0

            .Col = 4
            .ColWidth(4) = 1000
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Presença"
        End With


        ' lfLoading is still True here, so loading the grid cannot enable Save.
        Call sCarregaGrid()

        lfLoading = False

    End Sub

    ''' <summary>
    ''' Lists each member of the current CIPA with name, role and attendance at the meeting in
    ''' lDataReuOrd.
    ''' </summary>
    Private Sub sCarregaMatriculas()
        On Error GoTo TrataErro

        Dim iColuna, iLinha, iRow As Short
        Dim sChave As String

        ' Cutting to 1 row and back to 14 drops the rows left by a previously selected meeting.
        grdMembros.Rows = 1
        grdMembros.Rows = 14

        With oCIPAM
            .CodEmpresa = HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA

            .TotalSet = True
            .MontaSet(True)

            iRow = 1
            Do While .Retorno = 0

                grdMembros.Row = iRow

                ' Fills lMatricula and sNomePessoa for this member; a failed lookup shows -1 and a
                ' blank name.
                Call sBuscaPessoa(.CodPessoa)

                grdMembros.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                grdMembros.TextMatrix(iRow, 0) = CStr(lMatricula)
                grdMembros.TextMatrix(iRow, 1) = sNomePessoa
                grdMembros.TextMatrix(iRow, 2) = oModObj.CR_fGetDescrCarac("CARGOCIP", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(.CodCargoCIPA))
                grdMembros.TextMatrix(iRow, 3) = CStr(.CodPessoa)
                grdMembros.ColAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                ' Attendance is looked up by person code and the selected meeting date.
                grdMembros.TextMatrix(iRow, 4) = oModObj.CR_fGetPresencaPessoa(.CodPessoa, CStr(lDataReuOrd))


                ' A blank attendance locks the minutes frame and warns about that member; each
                ' member without attendance gives its own message, and the frame stays locked
                ' until another click enables it.
                If grdMembros.TextMatrix(iRow, 4) = "" Then
                    frmAta.Enabled = False
                    lblTitulo.Caption = ""
                    Call VBLibrary.VB6Methods.MsgBox6("ATENÇÃO - Informe presença ou ausência para o membro " & UCase(sNomePessoa) & " na reunião ordinária do dia " & lDataRealiz & "!", vbOKOnly + vbInformation)
                End If

                iRow = (iRow + 1)
                ' Same one-row-ahead growth as in sCarregaGrid.
                If iRow > grdMembros.Rows - 1 Then
                    grdMembros.Rows = iRow + 1
                End If
                .LeProximo()
            Loop

        End With

TrataSaida:

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

        '----------------------------------------------
        ' TRATAMENTO DE ERRO
        '----------------------------------------------
TrataErro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Montagem da Grade")
        Resume TrataSaida

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Releases the meeting object and clears the default form instance, so the next use builds
        ' a new form.
        On Error Resume Next

        oCIPAReuOrd = Nothing
        My.Forms.f77CIPA_AtaOrd = Nothing
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub sLimpaTela()

        txObserv.Text = ""

    End Sub

    ''' <summary>
    ''' Looks up lCodPessoa as a member of the current CIPA; when found, sets mode 2 if minutes
    ''' already exist for lDataReuOrd, else mode 1. When the member is not found the mode is left
    ''' unchanged. Save and Consult are disabled in both cases.
    ''' </summary>
    Private Sub sBuscaMembro()
        Dim lCodMembro As Integer

        On Error GoTo TrataErro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        lfLoading = True

        'Checa o membro no banco
        With oCIPAM
            .CodEmpresa = HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA

            .CodPessoa = lCodPessoa

            .TotalSet = False
            .MontaSet(True)


            If .Retorno = 0 Then

                'Checa a Ata no banco
                With oCIPAAtaOrd
                    .CodEmpresa = HSIS.CodEmpresa
                    .CodCIPA = O_SAU.P_cipCodCIPA
                    .DataReuniao = lDataReuOrd

                    .TotalSet = False
                    .MontaSet()

                    If .Retorno = 0 Then
                        'Editar
                        lfModoEdicao = 2
                    Else
                        'Incluir
                        lfModoEdicao = 1
                    End If

                End With

            End If

            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBDisabled)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar, CRToolBar80.crEnumTBBotaoStatus.crTBDisabled)

        End With

TrataSaida:
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

TrataErro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Busca Dados")
        Resume TrataSaida

    End Sub

    Private Sub grid_Click() Handles grid.Click

        Dim linha As Boolean
        Dim str As String

        str = ""
        With grid
            .Col = 0
            str = ""

            ' An empty column 0 means a blank filler row: the toolbar returns to Consult and the
            ' minutes frame is locked.
            If (.Text = "") Then
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar)
                lblTitulo.Caption = ""
                frmAta.Enabled = False
                Exit Sub
            Else
                .Col = 3
                lDataReuOrd = .Text

                .Col = 2
                ' Builds the title "Ata - <description> - <displayed date>".
                str = str & "Ata - " & .Text

                .Col = 1
                str = str & " - " & .Text
                lblTitulo.Caption = str
                lDataRealiz = .Text

                frmAta.Enabled = True

            End If

            ' Order matters: clear, load minutes, then load members, because sCarregaMatriculas
            ' may lock the frame that was just enabled above.
            Call sLimpaTela()
            'Busca a Ordinária na tabela.
            Call sBuscaReuOrd()

            'chama rotina de busca por ausência
            Call sCarregaMatriculas()

        End With

        ' sLimpaTela ran with lfLoading False, so txObserv_Change may have enabled Save; these
        ' calls disable it again until the user edits.
        Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBDisabled)
        Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar, CRToolBar80.crEnumTBBotaoStatus.crTBDisabled)

    End Sub

    ''' <summary>
    ''' Each option and text handler below follows one pattern: a user change enables Save and
    ''' Consult, while changes made during loading are ignored.
    ''' </summary>
    Private Sub optFaltaNao_Click()

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
        End If

    End Sub

    Private Sub optFaltaSim_Click()

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
        End If

    End Sub

    Private Sub optJustificaNao_Click()

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
        End If

    End Sub

    Private Sub optJustificaSim_Click()

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
        End If

    End Sub


    Private Sub optPresenteNao_Click()

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
        End If

    End Sub

    Private Sub optPresenteSim_Click()

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
        End If

    End Sub


    Private Sub txtJustObs_Change()

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
        End If

    End Sub

    ''' <summary>
    ''' Typing in the minutes enables Save, whose handler then rejects the text only if it is empty.
    ''' </summary>
    Private Sub txObserv_Change() Handles txObserv.Change

        If lfLoading = False Then
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBConsultar, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
        End If

    End Sub


End Class
