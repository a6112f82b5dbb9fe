' Lists, adds and removes the diseases recorded for one consultation, keyed by the person code,
' consultation date and time held in the shared P_csl values. sMostraGrid reloads the grid from
' the oExDcPes data object. A grid click stores the chosen disease code. The toolbar either opens
' the PL1 picklist, whose choice is saved in PL1_Change, or deletes the stored code. Every
' successful change writes an audit entry and then reloads the grid.
Imports CRToolBar80
Imports CRSegMgr80

Friend Class f76ConsultaProntuario
    Inherits VBLibrary.VB6Form

    Private lfLoading As Short
    ''' <summary>
    ''' One data object serves listing, saving and deleting, so each operation assigns its own key
    ''' fields before calling it.
    ''' </summary>
    Private oExDcPes As New oSauDoencaPess
    ''' <summary>
    ''' Holds the column-2 code of the last clicked non-empty row and is the key that EXCLUI
    ''' deletes.
    ''' </summary>
    Private sCodDoenca As String = ""

    ''' <summary>
    ''' Writes the header text into fixed row 0. sMostraGrid calls this again after Clear, which
    ''' also blanks the header cells.
    ''' </summary>
    Private Sub sMontaCabec()
        grDcPess.Row = 0
        grDcPess.Col = 0
        grDcPess.Text = "Data"
        grDcPess.Col = 1
        grDcPess.Text = "Hora"
        grDcPess.Col = 2
        grDcPess.Text = "Código"
        grDcPess.Col = 3
        grDcPess.Text = "Denominação"
        grDcPess.Col = 4
        grDcPess.Text = "C.I.D."
    End Sub

    ''' <summary>
    ''' Errors jump to L4, which shows the message and resumes at L3 so the mouse pointer is always
    ''' restored. EDITA does nothing.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L4
        Dim sSql As String = ""
        Dim iRet As Integer
        Select Case Button.Key
            Case "EDITA"
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(O_Priv.Consulta, crEnumPrivilegios.Incluir, 0) Then Exit Sub
                MousePointer = 11
                PL1.DBClasse = HSIS.BDClasse
                PL1.DBConexao = HSIS.BDConexao
                PL1.Indice = 0
                PL1.Tipo = 0
                PL1.Titulo = "Doenças"
                PL1.Campo1 = "sdcCodDoenca"
                PL1.Campo2 = "sdcDenomDoenca"
                PL1.TituloCol3 = "C.I.D."
                PL1.Campo3 = "sdcCID"
                ' Doubling single quotes keeps the company code inside the SQL literal. Sql holds
                ' only the table and filter, and the sort clauses are supplied separately for code
                ' order and name order.
                sSql = "SAU_DOENCA WHERE sdcCodEmpresa='" & Replace(P_EmpExMed, "'", "''") & "'"
                PL1.Sql = sSql
                PL1.SqlOrdCod = "ORDER BY sdcCID ASC"
                PL1.SqlOrdAlfa = "ORDER BY sdcDenomDoenca ASC"
                ' The choice arrives later in PL1_Change with Indice 0, matching the value set
                ' above.
                PL1.Ativa()
            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(O_Priv.Consulta, crEnumPrivilegios.Excluir, 0) Then Exit Sub
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.Confirma, crEnumTBBotaoStatus.Desabilitado)
                ' Continues only when the dialog returns 6, the VB value for Yes.
                If oErr.CR_Msg(12, 292, "Confirmação") <> 6 Then Exit Sub
                MousePointer = 11
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.Confirma, crEnumTBBotaoStatus.Desabilitado)
                With oExDcPes
                    .CodPessoa = P_cslCodPessoa
                    .DataConsulta = P_cslDataConsulta
                    .HoraConsulta = P_cslHoraConsulta
                    ' The record key is the consultation's person, date and time plus the code
                    ' from the last grid click.
                    .CodDoenca = sCodDoenca
                    .Exclui()
                    If .Retorno = 0 Then
                        ' The audit logs the external registration number returned for the person,
                        ' not the internal person code.
                        iRet = oModObj.CR_fGetMatrExterna(P_cslCodPessoa)
                        oAudit.CR_Registra("Consultas/Prontuario/Exclui/Matr./Data/Hora: " & iRet & "/" & P_cslDataConsulta & "/" & P_cslHoraConsulta)
                        CRTBAR1.CR_SetBotao(crEnumTBBotoes.Confirma, crEnumTBBotaoStatus.Desabilitado)
                        sMostraGrid()
                    End If
                End With
                MousePointer = 0
        End Select
L3:
        MousePointer = 0
        Exit Sub

L4:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L3
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        ' From here on, setup failures are skipped so the form still opens.
        On Error Resume Next

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1020000")

        With oExDcPes
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        Left = 2400
        Top = 3100

        grDcPess.Cols = 5
        ' Sizes the row count to the visible height. For example, a height of 2300 gives 10 rows:
        ' header row 0 plus nine data rows.
        grDcPess.Rows = CInt(grDcPess.Height / 230)

        grDcPess.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grDcPess.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grDcPess.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grDcPess.FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grDcPess.FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter


        grDcPess.ColWidth(0) = 1250
        grDcPess.ColWidth(1) = 750
        grDcPess.ColWidth(2) = 1250
        grDcPess.ColWidth(3) = 3750
        grDcPess.ColWidth(4) = 1400

        sMontaCabec()

        sMostraGrid()
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        MousePointer = 11
        MousePointer = 0

    End Sub

    ''' <summary>
    ''' Setting Col moves the current cell within the clicked row. A blank date marks an empty row,
    ''' which disables Confirma and leaves sCodDoenca unchanged.
    ''' </summary>
    Private Sub grDcPess_Click() Handles grDcPess.Click
        grDcPess.Col = 0
        If Trim(grDcPess.Text) = "" Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.Confirma, crEnumTBBotaoStatus.Desabilitado)
        Else
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.Confirma, crEnumTBBotaoStatus.Habilitado)
            grDcPess.Col = 2
            sCodDoenca = grDcPess.Text
        End If
    End Sub

    ''' <summary>
    ''' Opens the record set for the current consultation and company, then writes one row per
    ''' record from row 1 until Retorno turns nonzero. A nonzero Retorno right after MontaSet leaves
    ''' only the headers.
    ''' </summary>
    Private Sub sMostraGrid()
        On Error GoTo Abandona
        MousePointer = 11

        grDcPess.Clear()
        sMontaCabec()

        With oExDcPes
            .CodPessoa = P_cslCodPessoa
            .Atestado = P_cslAtestado
            .DataConsulta = P_cslDataConsulta
            .HoraConsulta = P_cslHoraConsulta
            .TotalSet = True
            .MontaSet(P_EmpExMed)
            If .Retorno <> 0 Then
                MousePointer = 0
                Exit Sub
            End If
            Dim i As Short = 1
            Do Until .Retorno <> 0
                grDcPess.Row = i
                grDcPess.Col = 0
                grDcPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                ' Date, time, code, name and CID are read back from the data object for the
                ' current record on each pass.
                grDcPess.Text = VBLibrary.VB6Methods.Format6(.DataConsulta, "dd/mm/yyyy", 0, 0)
                grDcPess.Col = 1
                grDcPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                ' A value such as 1430 shows as 14:30.
                grDcPess.Text = VBLibrary.VB6Methods.Format6(.HoraConsulta, "##:##", 0, 0)
                grDcPess.Col = 2
                grDcPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grDcPess.Text = .CodDoenca
                grDcPess.Col = 3
                grDcPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grDcPess.Text = .DenomDoenca
                grDcPess.Col = 4
                grDcPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grDcPess.Text = .CID
                i = CShort(i + 1)
                ' Grows the grid by one row before it is needed. With 10 rows (0–9), writing row 9
                ' makes i 10, which is greater than 9, so Rows becomes 11.
                If i > grDcPess.Rows - 1 Then
                    grDcPess.Rows = i + 1
                End If
                .LeProximo()
            Loop
        End With
        MousePointer = 0
        Exit Sub

Abandona:
        ' When the handler returns 5, filling resumes after the failing statement; any other
        ' result abandons the fill.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
            Case 5
                Resume Next
        End Select
        MousePointer = 0
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        Dim iRet As Integer
        ' A false Status means the picklist closed without a selection.
        If Not Status Then
            MousePointer = 0
            Exit Sub
        End If
        Select Case Indice
            Case 0  'inclui
                'data consulta eh atributo de classe
                With oExDcPes
                    .CodPessoa = P_cslCodPessoa
                    .DataConsulta = P_cslDataConsulta
                    .HoraConsulta = P_cslHoraConsulta
                    .CodDoenca = PL1.Retorno1
                    ' The key is looked up before Salva(1). A Retorno above 2 is shown as a
                    ' message using that number; 1 or 2 ends silently with no audit and no
                    ' refresh.
                    .BuscaChave()
                    .Salva(1)
                    If .Retorno > 2 Then
                        oErr.CR_Msg((.Retorno), 16, "Salva")
                    Else
                        If .Retorno = 0 Then
                            'Executa auditoria
                            iRet = oModObj.CR_fGetMatrExterna(P_cslCodPessoa)
                            oAudit.CR_Registra("Consultas/Prontuario/Inclui/Matr./Data/Hora: " & iRet & "/" & P_cslDataConsulta & "/" & P_cslHoraConsulta)
                            CRTBAR1.CR_SetBotao(crEnumTBBotoes.Confirma, crEnumTBBotaoStatus.Desabilitado)
                            sMostraGrid()
                        End If
                    End If
                End With
        End Select
        MousePointer = 0
    End Sub

    ''' <summary>
    ''' Picklist failures go to the shared error handler, and the pointer is reset because the
    ''' picklist was opened with the busy pointer.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = 0
    End Sub


End Class
