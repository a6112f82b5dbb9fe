' Lets a user view and edit the meeting-minutes text for one brigade meeting, and shows the
' brigade's members with their recorded presence. The caller must set the write-only CR_BRGDI_
' properties before the form loads, because Form_Load uses the stored keys for every lookup.
' Form_Load binds four objects to the shared HSIS connection, then fills the status bar, title,
' subjects box and minutes text, and builds and fills the member grid. Edits to txtAta set
' vMudouAta. The SALVA button, the SAI button and Form_Unload each save through oBRGDIAta only
' while that flag is set, and each clears the flag before calling Salva so a later exit path does
' not prompt again.
Imports CR77Lib.PadraoCR77

Imports ADODB
Imports CRSql80.CRSql

Imports O_SAU.O_Priv

Imports CRSegMgr80
Imports CRToolBar80.CRTBAR

Imports CRProg80.CRProg
Imports CRPLst80.CRPLst

Imports CRErro80.CRErro

Imports CR77Lib
Imports CR77LibLogin
Imports CRSegMgr80.CRSegMgr

Imports VBLibrary
Imports VBLibrary.VB6Methods
Imports VBLibrary.MSFlexGridLib

Partial Friend Class f77BRGDI_Ata
    Inherits VBLibrary.VB6Form

    Dim lfCancela As Short 'Testa se algum naouCodEmpresa 100% preenchido. Se = 0 cancela
    ''' <summary>
    ''' Edit mode is set to 1 by INCLUI and to 0 by CANCELA and by Form_Load.
    ''' </summary>
    Dim lfModoEdicao As Short 'Modo de Edição do Browse/Manutenção
    ''' <summary>
    ''' True while Form_Load assigns txtAta.Text, so txtAta_Change leaves the toolbar alone during
    ''' loading.
    ''' </summary>
    Dim lfLoading As Boolean 'Testa se esta carregando o browse

    ''' <summary>
    ''' These objects are created in Form_Load. oBRGDIAta reads and saves TextoAta, oBrigada
    ''' supplies the status bar fields, oCalendario supplies Assunto1 to Assunto8, and oMembros
    ''' supplies the grid rows.
    ''' </summary>
    Dim oBRGDIAta As o77SauBrgAta
    Dim oBrigada As o77SauBrgCadastro
    Dim oCalendario As o77SauBrgCalendario
    Dim oMembros As o77SauBrgMembro

    ''' <summary>
    ''' The caller supplies these keys before load. Their private copies filter every query and
    ''' every save.
    ''' </summary>
    Public WriteOnly Property CR_BRGDI_CodEmpresa() As String
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property
    Private mCodEmpresa As String = ""

    Public WriteOnly Property CR_BRGDI_NroFilial() As Short
        Set(ByVal Value As Short)
            mNroFilial = Value
        End Set
    End Property
    Private mNroFilial As Short

    Public WriteOnly Property CR_BRGDI_CodBrigada() As String
        Set(ByVal Value As String)
            mCodBrigada = Value
        End Set
    End Property
    Private mCodBrigada As String = ""


    Public WriteOnly Property CR_BRGDI_DataReuniao() As Object
        Set(ByVal Value As Object)
            ' The date is stored already formatted as DD/MM/YYYY, so the title and every save
            ' receive that text form rather than the caller's value.
            mDataReu = Format6(Value, "DD/MM/YYYY", 0, 0)
        End Set
    End Property
    Private mDataReu As Object

    Public WriteOnly Property CR_BRGDI_NroReuniao() As Short
        Set(ByVal Value As Short)
            mNroReuniao = Value
        End Set
    End Property
    Private mNroReuniao As Short

    Public WriteOnly Property CR_BRGDI_TipoReuniao() As Short
        Set(ByVal Value As Short)
            mTipoReuniao = Value
        End Set
    End Property
    Private mTipoReuniao As Short

    Public WriteOnly Property CR_BRGDI_DescricaoReuniao() As String
        Set(ByVal Value As String)
            mDescReuniao = Value
        End Set
    End Property
    Private mDescReuniao As String = ""

    ''' <summary>
    ''' Dirty flag for txtAta. It is set by every Change event and cleared after loading, after a
    ''' save, and when the user declines to save on exit.
    ''' </summary>
    Private vMudouAta As Boolean

    ''' <summary>
    ''' Dispatches toolbar clicks by key. Any runtime error jumps to L5, which reports it under the
    ''' title Operação and resumes at L4 to restore the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L5

        Select Case Button.Key
            Case "INCLUI" 'INCLUSÃO
                With CRTBAR1
                    If Not CR_f76ChecaUsrPriv(O_Priv.Brigada, CRSegMgr80.crEnumPrivilegios.crINC, 0) Then Exit Sub

                    ' Presses the toolbar's cancel button first, then enters edit mode 1 with
                    ' Delete disabled.
                    .CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crBotCancela)
                    lfModoEdicao = 1
                    .CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotExclui, CRToolBar80.crEnumTBBotaoStatus.crDesabilita)
                End With
            Case "SALVA" 'SALVAR
                With CRTBAR1
                    ' Saving requires the same inclusion privilege as INCLUI.
                    If Not CR_f76ChecaUsrPriv(O_Priv.Brigada, CRSegMgr80.crEnumPrivilegios.crINC, 0) Then Exit Sub

                    ' Text that is blank or only whitespace is rejected before anything is
                    ' written, and focus returns to the editor.
                    If Trim(txtAta.Text) = "" Then
                        MsgBox6("Texto da Ata de Reunião inválido!", vbInformation, Nothing)
                        txtAta.SetFocus()
                        Exit Sub
                    End If

                    ' The hourglass stays until control leaves the Select and reaches L4.
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                    With oBRGDIAta
                        ' Salva runs only if the text changed since loading or the last save. The
                        ' flag is cleared first, so if Salva raises an error the exit prompt will
                        ' not offer to save again.
                        If vMudouAta = True Then
                            vMudouAta = False

                            .CodEmpresa = mCodEmpresa
                            .NroFilial = mNroFilial
                            .CodBrigada = mCodBrigada
                            .DataReuniao = mDataReu
                            .NroReuniao = mNroReuniao
                            .TextoAta = Me.txtAta.Text

                            .Salva()
                        End If
                    End With

                    .CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crDesabilita)
                    .CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotCancela, CRToolBar80.crEnumTBBotaoStatus.crDesabilita)

                End With
            Case "EXCLUI"
            ' Only disables Save and Cancel and leaves edit mode. The text and vMudouAta are kept,
            ' so leaving the form still asks about saving.
            Case "CANCELA"
                With CRTBAR1
                    .CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crDesabilita)
                    .CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotCancela, CRToolBar80.crEnumTBBotaoStatus.crDesabilita)

                    lfModoEdicao = 0
                End With
            Case "SAI"
                ' Either answer leaves vMudouAta False, so the check in Form_Unload finds nothing
                ' pending and does not ask again.
                If vMudouAta Then
                    If (MsgBox6("O texto da Ata não está salvo, deseja salvar antes de sair?", vbQuestion + vbYesNo, "Brigada de Incêndio - ATA")) = vbYes Then

                        With oBRGDIAta
                            If vMudouAta = True Then
                                vMudouAta = False

                                .CodEmpresa = mCodEmpresa
                                .NroFilial = mNroFilial
                                .CodBrigada = mCodBrigada
                                .DataReuniao = mDataReu
                                .NroReuniao = mNroReuniao
                                .TextoAta = Me.txtAta.Text

                                .Salva()
                            End If
                        End With
                    Else
                        vMudouAta = False
                    End If

                End If
                ' Exit Sub skips L4; Form_Unload resets the pointer instead.
                Unload6(Me)
                Exit Sub
        End Select

L4:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L5:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L4

    End Sub
    Private Sub Form_Activate() Handles MyBase.Activate
        ' Focus returns to the minutes editor on every activation, not only the first.
        txtAta.SetFocus()
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        'Coloca os Helps no Form

        setaHelpContextID(Me)

        'Mostras botões de Titulo,setando qual barra irá aparecer para o programa

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("2222200")


        With Me
            'Inicializando Objetos
            oBRGDIAta = New o77SauBrgAta
            With oBRGDIAta
                .BDConexao = HSIS.BDConexao
                .BDClasse = HSIS.BDClasse
            End With

            oBrigada = New o77SauBrgCadastro
            With oBrigada
                .BDConexao = HSIS.BDConexao
                .BDClasse = HSIS.BDClasse
            End With

            oCalendario = New o77SauBrgCalendario
            With oCalendario
                .BDConexao = HSIS.BDConexao
                .BDClasse = HSIS.BDClasse
            End With

            oMembros = New o77SauBrgMembro
            With oMembros
                .BDConexao = HSIS.BDConexao
                .BDClasse = HSIS.BDClasse
            End With

            vMudouAta = False

            'Carregando Brigada
            With oBrigada
                ' On Retorno 0 the four panels show the code, DescBrigada, dtVigIni and dtVigFim;
                ' otherwise they keep their design-time text.
                .CodEmpresa = mCodEmpresa
                .NroFilial = mNroFilial
                .CodBrigada = mCodBrigada
                .TotalSet = False
                .MontaSet()

                If .Retorno = 0 Then
                    stBar.Panels.Item(1).Text = .CodBrigada
                    stBar.Panels.Item(2).Text = .DescBrigada
                    stBar.Panels.Item(3).Text = .dtVigIni
                    stBar.Panels.Item(4).Text = .dtVigFim
                End If
            End With

            ' Joins number, description and date with " - ". For example, meeting 3 gives "3 - "
            ' followed by the description, " - " and the stored date text.
            lblTitulo.Caption = CStr(mNroReuniao) & " - " & mDescReuniao & " - " & mDataReu

            'Carregando Calendáriio
            With oCalendario
                .CodEmpresa = mCodEmpresa
                .NroFilial = mNroFilial
                .CodBrigada = mCodBrigada
                .DataReuniao = Format6(mDataReu, "DD/MM/YYYY", 0, 0)
                .TotalSet = False
                .MontaSet()

                ' When the calendar entry exists, Assunto1 to Assunto8 are concatenated with no
                ' separator into txtObserv; otherwise frmReunioes is disabled.
                If .Retorno = 0 Then
                    frmReunioes.Enabled = True
                    Me.txtObserv.Text = .Assunto1 & .Assunto2 & .Assunto3 & .Assunto4 & .Assunto5 & .Assunto6 & .Assunto7 & .Assunto8
                Else
                    frmReunioes.Enabled = False
                End If
            End With

            ' Must be set before txtAta.Text is assigned, because that assignment raises
            ' txtAta_Change.
            lfLoading = True

            'Pegando o texto da Ata
            With oBRGDIAta
                .CodEmpresa = mCodEmpresa
                .NroFilial = mNroFilial
                .CodBrigada = mCodBrigada
                .DataReuniao = Format6(mDataReu, "DD/MM/YYYY", 0, 0)
                .NroReuniao = mNroReuniao
                .TotalSet = False
                .MontaSet()

                ' If no minutes are stored yet, txtAta stays empty and the user starts a new text.
                If .Retorno = 0 Then
                    Me.txtAta.Text = .TextoAta
                End If
            End With


            lfModoEdicao = 0
            lfLoading = True
            lfCancela = 0

            ' The header layout is built first, since the fill writes into columns 0 to 5 defined
            ' there.
            pMontagrdPresencaMembro()

            sMostraGridgrdPresencaMembro()

            ' Cleared after all loading, so text placed by Form_Load does not count as an unsaved
            ' change.
            vMudouAta = False

            lfLoading = False

            ' Save and Cancel start disabled until an edit runs txtAta_Change.
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotSalva, CRToolBar80.crEnumTBBotaoStatus.crDesabilita)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotCancela, CRToolBar80.crEnumTBBotaoStatus.crDesabilita)
        End With
    End Sub
    ''' <summary>
    ''' Handles closing by any route. After SAI the flag is already False, so no second prompt
    ''' appears.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        If vMudouAta Then
            If (MsgBox6("O texto da Ata não está salvo, deseja salvar antes de sair?", vbQuestion + vbYesNo, "Brigada de Incêndio - ATA")) = vbYes Then
                With oBRGDIAta
                    If vMudouAta = True Then
                        vMudouAta = False

                        .CodEmpresa = mCodEmpresa
                        .NroFilial = mNroFilial
                        .CodBrigada = mCodBrigada
                        .DataReuniao = mDataReu
                        .NroReuniao = mNroReuniao
                        .TextoAta = Me.txtAta.Text

                        .Salva()
                    End If
                End With
            Else
                vMudouAta = False
            End If

        End If

        ' From here on, errors are ignored while the object is released and the pointer is reset.
        On Error Resume Next
        oBRGDIAta = Nothing

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
    Private Sub sLimpaTela()
        txtAta.Text = ""

    End Sub
    ''' <summary>
    ''' Lists every member that oMembros returns for the company, branch and brigade. Each row shows
    ''' presence at this meeting, CR_fGetMatrExterna, name, engagement date, function text and the
    ''' hidden CodPessoa.
    ''' </summary>
    Private Sub sMostraGridgrdPresencaMembro()
        On Error GoTo L1

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        grdAtaMembros.Redraw = False

        ' Setting Rows to 1 drops all data rows, so refilling starts from a header plus 29 empty
        ' rows.
        grdAtaMembros.Rows = 1
        grdAtaMembros.Rows = 30

        With oMembros
            .CodEmpresa = mCodEmpresa
            .NroFilial = mNroFilial
            .CodBrigada = mCodBrigada
            .TotalSet = True
            .MontaSet("x")

            If .Retorno = 0 Then
                Dim lCont As Short
                lCont = 1

                ' Loops until LeProximo leaves Retorno non-zero. DoEvents6 lets the window process
                ' messages between members.
                While .Retorno = 0
                    grdAtaMembros.Row = lCont

                    'Coluna 0 - Presença 
                    grdAtaMembros.Col = 0

                    grdAtaMembros.set_ColAlignment(0, AlignmentSettings.flexAlignCenterBottom)
                    grdAtaMembros.Text = oModObj.CR_fGetMatrExterna(.CodPessoa)

                    ' Column 0 ends with the presence text, replacing the value written on the
                    ' line before.
                    grdAtaMembros.Text = Me.CR_fGetPresencaBRGDI(.CodPessoa)

                    'Coluna 1 - Matrícula do Brigadista
                    grdAtaMembros.Col = 1
                    grdAtaMembros.set_ColAlignment(1, AlignmentSettings.flexAlignCenterBottom)
                    grdAtaMembros.Text = oModObj.CR_fGetMatrExterna(.CodPessoa)

                    grdAtaMembros.Col = 2
                    grdAtaMembros.set_ColAlignment(2, AlignmentSettings.flexAlignLeftBottom)
                    grdAtaMembros.Text = oModObj.CR_fGetNomePessoa(.CodPessoa)

                    'Coluna 3 - Data de Engajamento
                    grdAtaMembros.Col = 3
                    grdAtaMembros.set_ColAlignment(3, AlignmentSettings.flexAlignCenterBottom)
                    grdAtaMembros.Text = Format6(.dtEngajamento, "DD/MM/YYYY", 0, 0)
                    'Coluna 4 - Função do Brigadista
                    grdAtaMembros.Col = 4
                    grdAtaMembros.set_ColAlignment(4, AlignmentSettings.flexAlignLeftBottom)
                    ' The function code is translated through SAU_BRGDI_CADAUX, limited to rows
                    ' whose TipoCad matches the given text.
                    grdAtaMembros.Text = oModObj.CR_fGetNomeGenerica("SAU_BRGDI_CADAUX", "DescCadAux", "CodDesc", .CodFuncao, " AND TipoCad = 'Função/Cargo do Brigadista'")

                    'Coluna 5 - Código da Pessoa - Chave (Escondida)
                    grdAtaMembros.Col = 5
                    grdAtaMembros.set_ColAlignment(5, AlignmentSettings.flexAlignLeftBottom)
                    ' Column 5 keeps CodPessoa as the row key; it has width 0, so it is not
                    ' visible.
                    grdAtaMembros.Text = .CodPessoa


                    lCont = lCont + 1

                    ' Grows the grid once the preset rows fill. After the 29th member lCont is 30,
                    ' which exceeds Rows - 1 = 29, so Rows becomes 31 and row 30 is free for the
                    ' next member.
                    If lCont > (grdAtaMembros.Rows - 1) Then
                        grdAtaMembros.Rows = lCont + 1
                    End If

                    .LeProximo()
                    DoEvents6()
                End While
            End If
        End With
L0:
        ' Reached on success and after an error, so redrawing and the default pointer are restored
        ' in both cases.
        grdAtaMembros.Redraw = True
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L1:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0
    End Sub

    ''' <summary>
    ''' Runs one query per person. It returns Presente when the first matching row's Presenca is 1
    ''' and Ausente when it is 2. It returns an empty string when no row matches, for any other
    ''' value, or on any error.
    ''' </summary>
    Function CR_fGetPresencaBRGDI(ByVal pCodPessoa As Integer) As String
        Dim SQL As String = ""
        On Error GoTo L1

        SQL = "SELECT * FROM SAU_BRGDI_PRESENCA"
        SQL = SQL & " WHERE CodPessoa = " & pCodPessoa

        With Me
            ' String keys are quoted with embedded single quotes doubled, so A'B becomes 'A''B'.
            ' Numeric keys are appended unquoted.
            SQL = SQL & " AND CodEmpresa = '" & Replace(mCodEmpresa, "'", "''") & "'"
            SQL = SQL & " AND NroFilial = " & mNroFilial
            SQL = SQL & " AND CodBrigada = '" & Replace(mCodBrigada, "'", "''") & "'"
            ' The date literal comes from oLib.CR_fFormatData for HSIS.BDClasse, so its form
            ' follows the configured database class.
            SQL = SQL & " AND DataReuniao = " & oLib.CR_fFormatData(mDataReu, HSIS.BDClasse)
            SQL = SQL & " AND NroReuniao = " & Val(mNroReuniao)

        End With

        Dim oRs As Recordset
        oRs = HSIS.BDConexao.Execute(SQL, , 0)

        If oRs.EOF Then
            CR_fGetPresencaBRGDI = ""
        Else
            If oRs.Fields.Item("Presenca").Value = 1 Then
                CR_fGetPresencaBRGDI = "Presente"
            Else
                If oRs.Fields.Item("Presenca").Value = 2 Then
                    CR_fGetPresencaBRGDI = "Ausente"
                Else
                    CR_fGetPresencaBRGDI = ""
                End If
            End If
        End If

L0:
        ' The guard covers the error path, where oRs may never have been assigned.
        If Not oRs Is Nothing Then
            oRs.Close()
        End If
        oRs = Nothing

        Exit Function
L1:
        CR_fGetPresencaBRGDI = ""
        Resume L0
    End Function

    ''' <summary>
    ''' Defines six columns with header text in row 0. Widths are in twips, and column 5 has width 0
    ''' to hide the key.
    ''' </summary>
    Private Sub pMontagrdPresencaMembro()
        With grdAtaMembros
            .Cols = 6
            .Rows = 1
            ' Resizing to 1 and then 30 rows clears any data before sMostraGridgrdPresencaMembro
            ' fills the grid.
            .Rows = 30
            DoEvents6()

            .Row = 0

            .Col = 0
            .set_ColWidth(0, 1300)
            .set_FixedAlignment(0, AlignmentSettings.flexAlignCenterCenter)
            .Text = "Presença"

            'Coluna 1 - Matrícula do Brigadista
            .Col = 1
            .set_ColWidth(1, 1700)
            .set_FixedAlignment(1, AlignmentSettings.flexAlignCenterCenter)
            .Text = "Matrícula"

            .Col = 2
            .set_ColWidth(2, 3800)
            .set_FixedAlignment(2, AlignmentSettings.flexAlignLeftBottom)
            .Text = "Nome"

            'Coluna 3 - Data de Engajamento
            .Col = 3
            .set_ColWidth(3, 1580)
            .set_FixedAlignment(3, AlignmentSettings.flexAlignCenterCenter)
            .Text = "Dt.Engajamento"
            'Coluna 4 - Função do Brigadista
            .Col = 4
            .set_ColWidth(4, 3800)
            .set_FixedAlignment(4, AlignmentSettings.flexAlignLeftBottom)
            .Text = "Função"

            'Coluna 5 - Código da Pessoa - Chave (Escondida)
            .Col = 5
            .set_ColWidth(5, 0)
            .set_FixedAlignment(5, AlignmentSettings.flexAlignCenterCenter)
            .Text = ""
        End With
    End Sub

    Private Sub txtAta_Change() Handles txtAta.Change
        ' Every change marks the text dirty, including the one caused by loading, but the toolbar
        ' pattern changes only outside loading.
        vMudouAta = True

        If Not lfLoading Then CRTBAR1.CR_SetBarra("2021102")
    End Sub
End Class
