''' <summary>
''' Collects filters for the safety-pyramid report and hands them to the report manager. Form_Load
''' connects the classification, location and nature objects to the shared connection, then fills
''' each picker list. Each list row is fixed-width text, and its leading or trailing columns hold
''' the key. When the toolbar's print key is pressed, sImprime reads those columns back out of the
''' selected rows. It joins them, with the date range, company and status, into one selection
''' formula, and the option buttons in opTipoRelat choose which report file receives it.
''' </summary>
Friend Class f77Piram_Imprime

    ''' <summary>
    ''' Built in reverse name order, so index 0 is opTipoRelat_004 and index 4 is opTipoRelat_000.
    ''' sImprime maps index 0 to sauCadPiram6.rpt, index 1 to sauCadPiram2.rpt, and so on up to
    ''' index 4 for sauCadPiram5.rpt.
    ''' </summary>
    Public opTipoRelat As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    Dim lCodPessoa As Integer
    Dim sUsrPrivInd As String = ""
    ''' <summary>
    ''' Lotação reader used by chkDesabilitadas. It is created with the form, unlike the three
    ''' pyramid objects below, which Form_Load creates and connects.
    ''' </summary>
    Dim oLot As New o76Lotacao
    Dim oCargo As New o76CadCargos
    Dim oFilial As New o76Filial
    ''' <summary>
    ''' These stay Nothing until Form_Load assigns them and gives them the connection.
    ''' sPreencheListas reads through them, so it must run after that setup.
    ''' </summary>
    Dim oPiramClas As o77PiramClas
    Dim oPiramLocal As o77PiramLocal
    Dim oPiramNatureza As o77PiramNatureza

    ''' <summary>
    ''' The constructor builds the designer controls, then wraps the five option buttons into
    ''' opTipoRelat while the base class's initializing flag is held True.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opTipoRelat = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTipoRelat_004, opTipoRelat_003, opTipoRelat_002, opTipoRelat_001, opTipoRelat_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Rebuilds lstLotacao from oLot in the unprefixed form: the 17-column code, " - ", then the
    ''' name. It replaces any filial-prefixed rows that sListaLotacao built, which is why sImprime
    ''' checks for the prefix before parsing.
    ''' </summary>
    Private Sub chkDesabilitadas_Click() Handles chkDesabilitadas.Click
        'MONTA A LISTAGEM SOMENTE COM LOTAÇÕES (TODAS DISPONÍVEIS)
        With oLot
            .CodEmpresa = P_EmpLotac
            .TotalSet = True
            ' Checked (Value 1) asks for LotAtiva = 0; unchecked asks for LotAtiva = 1.
            .LotAtiva = If(Me.chkDesabilitadas.Value = 1, 0, 1)
            .MontaSet(crEnumLotSelectSet.cr0Lotacao)
            Me.lstLotacao.Clear()
            ' Retorno 0 is taken as a loaded record, and the loop runs until LeProximo leaves
            ' Retorno nonzero.
            Do While oLot.Retorno = 0
                ' The code is padded or cut to 17 characters, e.g. "A12" becomes "A12" plus 14
                ' spaces, followed by " - " and the name. sImprime reads the first 17 characters
                ' back and trims them to get the code.
                Me.lstLotacao.AddItem(Strings.Left(.CodLotacao & Space(17), 17) & " - " & .Denominacao)
                oLot.LeProximo(crEnumLotSelectSet.cr0Lotacao)
            Loop
        End With
    End Sub

    ''' <summary>
    ''' Clears every lotação selection; with nothing selected, sImprime adds no lotação filter.
    ''' </summary>
    Private Sub cmdDesmarca_Click() Handles cmdDesmarca.Click
        Dim iInd As Short
        ' The list is hidden during the loop so it is not repainted once per item, then shown
        ' again.
        Me.lstLotacao.Visible = False
        For iInd = 0 To Me.lstLotacao.ListCount - 1
            Me.lstLotacao.Selected(iInd) = False
        Next
        Me.lstLotacao.Visible = True
    End Sub

    ''' <summary>
    ''' Selects every lotação row. sImprime skips a filter when SelCount equals ListCount, so
    ''' selecting all affects the report the same way as selecting none.
    ''' </summary>
    Private Sub cmdMarca_Click() Handles cmdMarca.Click
        Dim iInd As Short
        Me.lstLotacao.Visible = False
        For iInd = 0 To Me.lstLotacao.ListCount - 1
            Me.lstLotacao.Selected(iInd) = True
        Next
        Me.lstLotacao.Visible = True
    End Sub
    ''' <summary>
    ''' Select-all for lstPiramide; Command2 is its clear-all counterpart. The other numbered
    ''' buttons pair up the same way for the remaining lists.
    ''' </summary>
    Private Sub Command1_Click() Handles Command1.Click
        Dim iInd As Short
        Me.lstPiramide.Visible = False
        For iInd = 0 To Me.lstPiramide.ListCount - 1
            Me.lstPiramide.Selected(iInd) = True
        Next
        Me.lstPiramide.Visible = True
    End Sub

    ''' <summary>
    ''' Clears lstEmitente; Command9 selects all of it.
    ''' </summary>
    Private Sub Command10_Click() Handles Command10.Click
        Dim iInd As Short
        Me.lstEmitente.Visible = False
        For iInd = 0 To Me.lstEmitente.ListCount - 1
            Me.lstEmitente.Selected(iInd) = False
        Next
        Me.lstEmitente.Visible = True

    End Sub

    ''' <summary>
    ''' Selects every action-responsible person; Command12 clears them.
    ''' </summary>
    Private Sub Command11_Click() Handles Command11.Click
        Dim iInd As Short
        Me.lstRespAcao.Visible = False
        For iInd = 0 To Me.lstRespAcao.ListCount - 1
            Me.lstRespAcao.Selected(iInd) = True
        Next
        Me.lstRespAcao.Visible = True
    End Sub

    Private Sub Command12_Click() Handles Command12.Click
        Dim iInd As Short
        Me.lstRespAcao.Visible = False
        For iInd = 0 To Me.lstRespAcao.ListCount - 1
            Me.lstRespAcao.Selected(iInd) = False
        Next
        Me.lstRespAcao.Visible = True
    End Sub

    ''' <summary>
    ''' Clears lstClassificacao; Command14 selects all of it.
    ''' </summary>
    Private Sub Command13_Click() Handles Command13.Click
        Dim iInd As Short
        Me.lstClassificacao.Visible = False

        For iInd = 0 To Me.lstClassificacao.ListCount - 1
            Me.lstClassificacao.Selected(iInd) = False
        Next
        Me.lstClassificacao.Visible = True

    End Sub

    Private Sub Command14_Click() Handles Command14.Click
        Dim iInd As Short
        Me.lstClassificacao.Visible = False
        For iInd = 0 To Me.lstClassificacao.ListCount - 1
            Me.lstClassificacao.Selected(iInd) = True
        Next
        Me.lstClassificacao.Visible = True
    End Sub

    ''' <summary>
    ''' Clears lstNatureza; Command16 selects all of it.
    ''' </summary>
    Private Sub Command15_Click() Handles Command15.Click
        Dim iInd As Short
        Me.lstNatureza.Visible = False
        For iInd = 0 To Me.lstNatureza.ListCount - 1
            Me.lstNatureza.Selected(iInd) = False
        Next
        Me.lstNatureza.Visible = True
    End Sub

    Private Sub Command16_Click() Handles Command16.Click
        Dim iInd As Short
        Me.lstNatureza.Visible = False
        For iInd = 0 To Me.lstNatureza.ListCount - 1
            Me.lstNatureza.Selected(iInd) = True
        Next
        Me.lstNatureza.Visible = True
    End Sub

    ''' <summary>
    ''' Clears lstLocal; Command18 selects all of it.
    ''' </summary>
    Private Sub Command17_Click() Handles Command17.Click
        Dim iInd As Short
        Me.lstLocal.Visible = False
        For iInd = 0 To Me.lstLocal.ListCount - 1
            Me.lstLocal.Selected(iInd) = False
        Next
        Me.lstLocal.Visible = True
    End Sub

    Private Sub Command18_Click() Handles Command18.Click
        Dim iInd As Short
        Me.lstLocal.Visible = False
        For iInd = 0 To Me.lstLocal.ListCount - 1
            Me.lstLocal.Selected(iInd) = True
        Next
        Me.lstLocal.Visible = True
    End Sub

    Private Sub Command2_Click() Handles Command2.Click
        Dim iInd As Short
        Me.lstPiramide.Visible = False
        For iInd = 0 To Me.lstPiramide.ListCount - 1
            Me.lstPiramide.Selected(iInd) = False
        Next
        Me.lstPiramide.Visible = True
    End Sub
    ''' <summary>
    ''' Select-all for lstFilial; Command4 clears it.
    ''' </summary>
    Private Sub Command3_Click() Handles Command3.Click
        Dim iInd As Short
        Me.lstFilial.Visible = False
        For iInd = 0 To Me.lstFilial.ListCount - 1
            Me.lstFilial.Selected(iInd) = True
        Next
        Me.lstFilial.Visible = True
    End Sub
    Private Sub Command4_Click() Handles Command4.Click
        Dim iInd As Short
        Me.lstFilial.Visible = False
        For iInd = 0 To Me.lstFilial.ListCount - 1
            Me.lstFilial.Selected(iInd) = False
        Next
        Me.lstFilial.Visible = True
    End Sub

    ''' <summary>
    ''' Clears lstColab; Command6 selects all of it.
    ''' </summary>
    Private Sub Command5_Click() Handles Command5.Click
        Dim iInd As Short
        Me.lstColab.Visible = False
        For iInd = 0 To Me.lstColab.ListCount - 1
            Me.lstColab.Selected(iInd) = False
        Next
        Me.lstColab.Visible = True

    End Sub


    Private Sub Command6_Click() Handles Command6.Click
        Dim iInd As Short
        Me.lstColab.Visible = False
        For iInd = 0 To Me.lstColab.ListCount - 1
            Me.lstColab.Selected(iInd) = True
        Next
        Me.lstColab.Visible = True
    End Sub
    ''' <summary>
    ''' Clears LstTime; Command8 selects all of it.
    ''' </summary>
    Private Sub Command7_Click() Handles Command7.Click
        Dim iInd As Short
        Me.LstTime.Visible = False
        For iInd = 0 To Me.LstTime.ListCount - 1
            Me.LstTime.Selected(iInd) = False
        Next
        Me.LstTime.Visible = True
    End Sub
    Private Sub Command8_Click() Handles Command8.Click
        Dim iInd As Short
        Me.LstTime.Visible = False
        For iInd = 0 To Me.LstTime.ListCount - 1
            Me.LstTime.Selected(iInd) = True
        Next
        Me.LstTime.Visible = True
    End Sub

    Private Sub Command9_Click() Handles Command9.Click
        Dim iInd As Short
        Me.lstEmitente.Visible = False
        For iInd = 0 To Me.lstEmitente.ListCount - 1
            Me.lstEmitente.Selected(iInd) = True
        Next
        Me.lstEmitente.Visible = True
    End Sub
    ''' <summary>
    ''' Dispatches on the toolbar button key: SAI unloads the form, IMPRIME builds and runs the
    ''' report, and any other key does nothing. Resume Next makes a failure in this dispatch pass
    ''' silently, though sImprime traps its own errors first.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado
        On Error Resume Next

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select
    End Sub
    ''' <summary>
    ''' Order matters here. The three pyramid objects must receive their connection and class before
    ''' sPreencheListas runs last, and each filler clears its own list before adding rows.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)

        Me.Icon = FMDI.Icon
        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("0000001")
        Me.Top = 50
        Me.Left = 50

        ' The form opens on the first tab.
        Me.SSTab.Tab = 0


        oPiramClas = New o77PiramClas
        oPiramClas.BDConexao = HSIS.BDConexao
        oPiramClas.BDClasse = HSIS.BDClasse

        oPiramLocal = New o77PiramLocal
        oPiramLocal.BDConexao = HSIS.BDConexao
        oPiramLocal.BDClasse = HSIS.BDClasse

        oPiramNatureza = New o77PiramNatureza
        oPiramNatureza.BDConexao = HSIS.BDConexao
        oPiramNatureza.BDClasse = HSIS.BDClasse

        ' sListaFilial and sListaLotacao trap their own errors. sListaPessoas and sListaTime have
        ' no handler, so a database error in either one propagates out of Form_Load.
        sListaFilial()
        sListaLotacao()
        sListaPessoas()
        sListaTime()
        sPreencheListas()
    End Sub

    ''' <summary>
    ''' Fills the emitter, collaborator and action-responsible lists with identical rows. There is
    ''' one row per external registration of the current company, skipping those whose last
    ''' situation is '3', ordered by name.
    ''' </summary>
    Sub sListaPessoas()
        Dim RSListaPessoa As ADODB.Recordset

        Dim sSql As String = "select mteCodPessoa, mteNomeExtenso, mteNroMatrExterno "
        sSql &= " from MATRICULA_EXTERNA "
        sSql &= " Where mteUltSituacao<>'3'"
        ' Single quotes are doubled so the company code stays inside its SQL string literal.
        sSql &= " and mteCodEmpresa ='" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        sSql &= " order by mteNomeExtenso"

        RSListaPessoa = HSIS.BDConexao.Execute(sSql, , 0)

        Me.lstEmitente.Clear()
        Me.lstColab.Clear()
        Me.lstRespAcao.Clear()
        Do While Not RSListaPessoa.EOF
            ' Each row is the registration number in 8 columns, " - ", the name in 100 columns,
            ' then the person code with no separator. sImprime takes the rightmost 8 characters
            ' and trims them, e.g. a row ending in name padding followed by "4521" yields 4521.
            Me.lstEmitente.AddItem(Strings.Left(RSListaPessoa.Fields("mteNroMatrExterno").Value & Space(8), 8) & _
                                   " - " & Strings.Left(RSListaPessoa.Fields("mteNomeExtenso").Value & Space(100), 100) & _
                                   RSListaPessoa.Fields("mteCodPessoa").Value)
            Me.lstColab.AddItem(Strings.Left(RSListaPessoa.Fields("mteNroMatrExterno").Value & Space(8), 8) & _
                                " - " & Strings.Left(RSListaPessoa.Fields("mteNomeExtenso").Value & Space(100), 100) & _
                                RSListaPessoa.Fields("mteCodPessoa").Value)
            Me.lstRespAcao.AddItem(Strings.Left(RSListaPessoa.Fields("mteNroMatrExterno").Value & Space(8), 8) & _
                                   " - " & Strings.Left(RSListaPessoa.Fields("mteNomeExtenso").Value & _
                                                Space(100), 100) & _
                                   RSListaPessoa.Fields("mteCodPessoa").Value)
            RSListaPessoa.MoveNext()
        Loop
        RSListaPessoa.Close()
    End Sub

    ''' <summary>
    ''' Lists the enabled lotações of P_EmpLotac. For users with UsrNivel above 0 under restriction
    ''' type 3, it joins to the profile tables so only lotações linked to the user's profiles
    ''' appear, each prefixed with its filial.
    ''' </summary>
    Private Sub sListaLotacao()
        On Error GoTo Trata_Erro
        Dim RSListaLotac As ADODB.Recordset
        Dim iInd As Short
        Dim sSql As String

        sSql = "SELECT DISTINCT L.lotCodlotacao, L.lotDenominacao "
        Me.lstLotacao.Clear()
        ' The same condition is tested again per row below and in sImprime, which keeps the row
        ' format and its parsing in step.
        If HSIS.UsrNivel > 0 And oModObj.CR_TipoRestricao = 3 Then
            sSql &= " , PL.NroFilial FROM LOTACAO L, SIS_PERFIL_LOTACAO PL"
            sSql &= " WHERE L.lotCodEmpresa = '" & Replace(P_EmpLotac, "'", "''") & "'"
            sSql &= " AND PL.CodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
            sSql &= " AND L.lotCodlotacao = PL.CodLotacao"
            ' A Habilitado value of 0 or Null counts as enabled.
            sSql &= " AND (L.lotHabilitado = 0 OR L.lotHabilitado Is Null) "
            sSql &= " AND PL.CodPerfil IN "
            sSql &= " (SELECT UP.CodPerfil FROM SIS_USUARIO_PERFIL UP"
            ' The user name is upper-cased before it is matched against CodUsuario in the profile
            ' table.
            sSql &= " WHERE UP.CodUsuario='" & Replace(UCase(HSIS.UsrNome), "'", "''") & "')"
            sSql &= " ORDER BY PL.NroFilial, L.lotCodlotacao"
        Else
            sSql &= " FROM LOTACAO L"
            sSql &= " WHERE L.lotCodEmpresa = '" & Replace(P_EmpLotac, "'", "''") & "'"
            sSql &= " AND (L.lotHabilitado = 0 OR L.lotHabilitado Is Null) "
            sSql &= " ORDER BY L.lotCodlotacao"
        End If

        RSListaLotac = HSIS.BDConexao.Execute(sSql, , 0)
        Do While Not RSListaLotac.EOF
            If HSIS.UsrNivel > 0 And oModObj.CR_TipoRestricao = 3 Then
                ' Restricted row: the filial number padded to 4 digits (e.g. 7 becomes "0007"), "
                ' - ", the 17-column code, " - ", then the name. The code therefore starts at
                ' character 8.
                Me.lstLotacao.AddItem(Strings.Right("0000" & RSListaLotac.Fields("NroFilial").Value, 4) & " - " & _
                            Strings.Left(RSListaLotac.Fields("lotCodlotacao").Value & Space(17), 17) & " - " & _
                            RSListaLotac.Fields("lotDenominacao").Value)
                RSListaLotac.MoveNext()


            Else
                Me.lstLotacao.AddItem(Strings.Left(RSListaLotac.Fields("lotCodlotacao").Value & Space(17), 17) & " - " & _
                            RSListaLotac.Fields("lotDenominacao").Value)
                RSListaLotac.MoveNext()
            End If
        Loop

' Shared exit for the normal and error paths: closes the recordset if one was opened, then
' releases it.
Trata_Erro_Fim:
        If Not RSListaLotac Is Nothing Then RSListaLotac.Close()

        RSListaLotac = Nothing
        Exit Sub
Trata_Erro:
        ' The handler's return value picks the path: 5 resumes at the statement after the failing
        ' one, and any other value goes to the cleanup label.
        iInd = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Carrega Lotacao")
        If iInd = 5 Then Resume Next
        Resume Trata_Erro_Fim

    End Sub
    ''' <summary>
    ''' Lists the current company's enabled filiais. For UsrNivel above 0 with a restriction type
    ''' above 1, only filiais in the user's profiles appear; otherwise every enabled one does.
    ''' </summary>
    Private Sub sListaFilial()
        On Error GoTo Trata_Erro
        Dim RSListaFilial As ADODB.Recordset
        Dim sSql As String
        Dim iInd As Short

        sSql = "SELECT DISTINCT F.filCodEmpresa,F.filNroFilial,F.filNomeFilial "
        Me.lstFilial.Clear()

        If HSIS.UsrNivel > 0 And oModObj.CR_TipoRestricao > 1 Then
            sSql &= " FROM FILIAL F,SIS_PERFIL_FILIAL PF"
            sSql &= " WHERE F.filCodEmpresa = PF.CodEmpresa"
            sSql &= " AND F.filNroFilial = PF.NroFilial"
            sSql &= " AND F.filCodEmpresa  in ('" & Replace(HSIS.CodEmpresa, "'", "''") & "')"
            sSql &= " AND (F.filHabilitado = 0 OR F.filHabilitado Is Null) "
            sSql &= " AND PF.CodPerfil IN "
            sSql &= " (SELECT UP.CodPerfil FROM SIS_USUARIO_PERFIL UP"
            sSql &= " WHERE UP.CodUsuario='" & Replace(UCase(HSIS.UsrNome), "'", "''") & "')"
        Else
            sSql &= " FROM FILIAL F"
            sSql &= " WHERE F.filCodEmpresa  in ('" & Replace(HSIS.CodEmpresa, "'", "''") & "')"
            sSql &= " AND (F.filHabilitado = 0 OR F.filHabilitado Is Null) "
        End If
        sSql &= " ORDER BY F.filCodEmpresa, F.filNroFilial ASC"

        RSListaFilial = HSIS.BDConexao.Execute(sSql, , 0)
        Do While Not RSListaFilial.EOF
            ' Each row starts with the filial number padded to 4 digits. sImprime recovers it with
            ' Val of the first 4 characters, e.g. "0012 - Name" gives 12.
            Me.lstFilial.AddItem(Strings.Right("0000" & RSListaFilial.Fields("FilNroFilial").Value, 4) & " - " & _
                        RSListaFilial.Fields("filNomeFilial").Value)
            RSListaFilial.MoveNext()


        Loop

Trata_Erro_Fim:
        If Not RSListaFilial Is Nothing Then RSListaFilial.Close()

        RSListaFilial = Nothing
        Exit Sub
Trata_Erro:
        iInd = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Carrega Filiais")
        If iInd = 5 Then Resume Next
        Resume Trata_Erro_Fim
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

    End Sub
    ''' <summary>
    ''' Builds the report selection formula and prints. The date range and company are always
    ''' included. Each list adds an AND clause only when some but not all of its rows are selected,
    ''' and the status combo adds one unless it is at index 4 or unselected.
    ''' </summary>
    Private Sub sImprime()
        On Error GoTo Trata_erro
        Dim oRelat As CRRelMgr80.CRGerenciadorRelatorios
        Dim iInd, iRet As Short
        Dim sSelFor As String = ""
        Dim sSelItens As String = ""

        ' Both dates must parse; otherwise a message is shown and nothing prints, and the cursor
        ' reset at Trata_Erro_Fim still runs.
        If Not VBLibrary.VB6Methods.IsDate6(Me.mskDataIni.FormattedText) Then
            iRet = oErr.CR_Msg(535, 16, "Crítica")
            GoTo Trata_Erro_Fim
        End If
        If Not VBLibrary.VB6Methods.IsDate6(Me.mskDataFim.FormattedText) Then
            iRet = oErr.CR_Msg(535, 16, "Crítica")
            GoTo Trata_Erro_Fim
        End If

        ' Each date is split into year, month and day for Date(y,m,d) literals, so no locale date
        ' text reaches the formula. The range is written as In ... To ....
        sSelFor = "{SAU_PIRAM_DET.DATACAD} In Date(" & Year(CDate(Me.mskDataIni.FormattedText)) & "," & Month(CDate(Me.mskDataIni.FormattedText)) & "," & VB.Day(CDate(Me.mskDataIni.FormattedText)) & ")"
        sSelFor &= " To Date(" & Year(CDate(Me.mskDataFim.FormattedText)) & "," & Month(CDate(Me.mskDataFim.FormattedText)) & "," & VB.Day(CDate(Me.mskDataFim.FormattedText)) & ") "

        ' The company code goes into the formula as quoted text.
        sSelFor &= " AND {SAU_PIRAM_CADASTRO.CODEMPRESA} = '" & HSIS.CodEmpresa & "'"

        sSelItens = ""
        ' A pyramid is matched on both its code and its control number. Each selected row adds one
        ' parenthesised pair, joined by OR inside a single AND ( ... ) group, and the group's
        ' closing parenthesis is added after the loop.
        If Me.lstPiramide.SelCount > 0 And Not Me.lstPiramide.ListCount = Me.lstPiramide.SelCount Then
            For iInd = 0 To Me.lstPiramide.ListCount - 1
                If Me.lstPiramide.Selected(iInd) Then
                    If sSelItens <> "" Then
                        sSelItens &= " OR "
                    Else
                        sSelItens &= " AND ("
                    End If
                    sSelItens &= "({SAU_PIRAM_CADASTRO.CODPIRAMIDE} = '" & _
                                 Trim(Strings.Left(Me.lstPiramide.List(iInd), 17)) & "'"
                    sSelItens &= " AND {SAU_PIRAM_DET.NROCONTROLE} = " _
                                 & Val(Mid(Me.lstPiramide.List(iInd), 21, 5))
                    sSelItens &= ")"
                End If
            Next
            sSelFor &= sSelItens & ")"
        End If

        sSelItens = ""
        If Me.LstTime.SelCount > 0 And Not Me.LstTime.ListCount = Me.LstTime.SelCount Then
            For iInd = 0 To Me.LstTime.ListCount - 1
                If Me.LstTime.Selected(iInd) Then
                    sSelItens &= "'" & Trim(Strings.Left(Me.LstTime.List(iInd), 17)) & "',"
                End If
            Next
            ' Drops the trailing comma. At least one item was appended here because SelCount is
            ' above 0.
            sSelItens = Strings.Left(sSelItens, VBLibrary.VB6Methods.Len6(sSelItens) - 1)
            sSelFor &= " AND {SAU_PIRAM_CADASTRO.CODTIME} IN [" & sSelItens & "]"

        End If

        sSelItens = ""
        If Me.lstFilial.SelCount > 0 And Not Me.lstFilial.ListCount = Me.lstFilial.SelCount Then
            For iInd = 0 To Me.lstFilial.ListCount - 1
                If Me.lstFilial.Selected(iInd) Then
                    ' The filial number is Val of the 4-digit prefix, so the IN list holds plain
                    ' numbers such as 12 rather than "0012".
                    sSelItens &= Val(Strings.Left(Me.lstFilial.List(iInd), 4)) & ","
                End If
            Next
            sSelItens = Strings.Left(sSelItens, VBLibrary.VB6Methods.Len6(sSelItens) - 1)
            sSelFor &= " AND {SAU_PIRAM_CADASTRO.NROFILIAL} IN [" & sSelItens & "]"
        End If

        sSelItens = ""
        If Me.lstLotacao.SelCount > 0 And Not Me.lstLotacao.ListCount = Me.lstLotacao.SelCount Then
            For iInd = 0 To Me.lstLotacao.ListCount - 1
                If Me.lstLotacao.Selected(iInd) Then
                    ' Restricted rows start with the 4-digit filial and " - ", so the code begins at
                    ' character 8.
                    If HSIS.UsrNivel > 0 And oModObj.CR_TipoRestricao = 3 And Mid(Me.lstLotacao.List(iInd), 5, 3) = " - " Then
                        sSelItens &= "'" & Trim(Mid(Me.lstLotacao.List(iInd), 8, 17)) & "',"
                    Else
                        ' Rows built by chkDesabilitadas or by the unrestricted query carry the
                        ' code in their first 17 columns.
                        sSelItens &= "'" & Trim(Strings.Left(Me.lstLotacao.List(iInd), 17)) & "',"
                    End If
                End If
            Next
            sSelItens = Strings.Left(sSelItens, VBLibrary.VB6Methods.Len6(sSelItens) - 1)
            sSelFor &= " AND {SAU_PIRAM_CADASTRO.CODLOTACAO} IN [" & sSelItens & "]"
        End If

        sSelItens = ""
        ' Emitters filter on CODPESEMITENTE, collaborators on CODPESRESPONSAVEL and action owners
        ' on SAU_PIRAM_ACAO.CODPESRESP. All three parse the same row layout from sListaPessoas,
        ' with unquoted numeric codes.
        If Me.lstEmitente.SelCount > 0 And Not Me.lstEmitente.ListCount = Me.lstEmitente.SelCount Then
            For iInd = 0 To Me.lstEmitente.ListCount - 1
                If Me.lstEmitente.Selected(iInd) Then
                    sSelItens &= Trim(Strings.Right(Me.lstEmitente.List(iInd), 8)) & ","
                End If
            Next
            sSelItens = Strings.Left(sSelItens, VBLibrary.VB6Methods.Len6(sSelItens) - 1)
            sSelFor &= " AND {SAU_PIRAM_DET.CODPESEMITENTE} IN [" & sSelItens & "]"
        End If

        sSelItens = ""
        If Me.lstColab.SelCount > 0 And Not Me.lstColab.ListCount = Me.lstColab.SelCount Then
            For iInd = 0 To Me.lstColab.ListCount - 1
                If Me.lstColab.Selected(iInd) Then
                    sSelItens &= Trim(Strings.Right(Me.lstColab.List(iInd), 8)) & ","
                End If
            Next
            sSelItens = Strings.Left(sSelItens, VBLibrary.VB6Methods.Len6(sSelItens) - 1)
            sSelFor &= " AND {SAU_PIRAM_DET.CODPESRESPONSAVEL} IN [" & sSelItens & "]"
        End If

        sSelItens = ""
        If Me.lstRespAcao.SelCount > 0 And Not Me.lstRespAcao.ListCount = Me.lstRespAcao.SelCount Then
            For iInd = 0 To Me.lstRespAcao.ListCount - 1
                If Me.lstRespAcao.Selected(iInd) Then
                    sSelItens &= Trim(Strings.Right(Me.lstRespAcao.List(iInd), 8)) & ","
                End If
            Next
            sSelItens = Strings.Left(sSelItens, VBLibrary.VB6Methods.Len6(sSelItens) - 1)
            sSelFor &= " AND {SAU_PIRAM_ACAO.CODPESRESP} IN [" & sSelItens & "]"
        End If

        sSelItens = ""
        If Me.lstLocal.SelCount > 0 And Not Me.lstLocal.ListCount = Me.lstLocal.SelCount Then
            For iInd = 0 To Me.lstLocal.ListCount - 1
                If Me.lstLocal.Selected(iInd) Then
                    ' Location, classification and nature rows begin with the code padded to 5
                    ' columns, e.g. "12   - Desc" gives Val 12.
                    sSelItens &= Val(Strings.Left(Me.lstLocal.List(iInd), 5)) & ","
                End If
            Next
            sSelItens = Strings.Left(sSelItens, VBLibrary.VB6Methods.Len6(sSelItens) - 1)
            sSelFor &= " AND {SAU_PIRAM_DET.CODLOCAL} IN [" & sSelItens & "]"
        End If

        sSelItens = ""
        If Me.lstClassificacao.SelCount > 0 And Not Me.lstClassificacao.ListCount = Me.lstClassificacao.SelCount Then
            For iInd = 0 To Me.lstClassificacao.ListCount - 1
                If Me.lstClassificacao.Selected(iInd) Then
                    sSelItens &= Val(Strings.Left(Me.lstClassificacao.List(iInd), 5)) & ","
                End If
            Next
            sSelItens = Strings.Left(sSelItens, VBLibrary.VB6Methods.Len6(sSelItens) - 1)
            sSelFor &= " AND {SAU_PIRAM_DET.CODCLASSIFICACAO} IN [" & sSelItens & "]"
        End If

        sSelItens = ""
        If Me.lstNatureza.SelCount > 0 And Not Me.lstNatureza.ListCount = Me.lstNatureza.SelCount Then
            For iInd = 0 To Me.lstNatureza.ListCount - 1
                If Me.lstNatureza.Selected(iInd) Then
                    sSelItens &= Val(Strings.Left(Me.lstNatureza.List(iInd), 5)) & ","
                End If
            Next
            sSelItens = Strings.Left(sSelItens, VBLibrary.VB6Methods.Len6(sSelItens) - 1)
            sSelFor &= " AND {SAU_PIRAM_DET.CODNATUREZA} IN [" & sSelItens & "]"
        End If

        ' The combo's index itself becomes the status value. Index 4 and no selection (-1) leave
        ' status unfiltered.
        If Not Me.cbStatus.ListIndex = 4 And Not Me.cbStatus.ListIndex = -1 Then
            sSelFor &= " AND {SAU_PIRAM_ACAO.STATUS} = " & CStr(Me.cbStatus.ListIndex)
        End If

        ' The hourglass stays until Trata_Erro_Fim restores the arrow, on success and on error
        ' alike.
        VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        oRelat = New CRRelMgr80.CRGerenciadorRelatorios

        Call CR_s77SetRPreviewDim(oRelat, "Relatório Pirâmide de Segurança")

        ' Logs on with the stored connection data before the formula and the report file are set.
        oRelat.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        oRelat.SelectionFormula = sSelFor
        ' The options are tested in index order, and the first one that is set decides the report
        ' file.
        If Me.opTipoRelat(0).Value = True Then
            oRelat.ReportFileName = CR_f76MontaNomeExterno("sauCadPiram6.rpt", True)
        Else
            If Me.opTipoRelat(1).Value = True Then
                oRelat.ReportFileName = CR_f76MontaNomeExterno("sauCadPiram2.rpt", True)
            Else
                If Me.opTipoRelat(2).Value = True Then
                    oRelat.ReportFileName = CR_f76MontaNomeExterno("sauCadPiram3.rpt", True)
                Else
                    If Me.opTipoRelat(3).Value = True Then
                        oRelat.ReportFileName = CR_f76MontaNomeExterno("sauCadPiram4.rpt", True)
                    Else
                        If Me.opTipoRelat(4).Value = True Then
                            oRelat.ReportFileName = CR_f76MontaNomeExterno("sauCadPiram5.rpt", True)
                        End If
                    End If
                End If
            End If
        End If

        ' When Action(1) returns False, the manager's own error code and message are shown.
        If Not oRelat.Action(1) Then
            iRet = oErr.CR_ExibeErros(oRelat.CodErro, oRelat.MsgErro, 16, "Impressão")
        End If

Trata_Erro_Fim:
        VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbArrow
        Exit Sub
Trata_erro:
        ' Same return-value rule as the list loaders: 5 continues after the failing statement, and
        ' anything else jumps to the cleanup.
        iRet = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sImprime")
        If iRet = 5 Then Resume Next
        Resume Trata_Erro_Fim
        Resume

    End Sub

    ''' <summary>
    ''' Fills LstTime with every enabled team, not filtered by company. It then fills lstPiramide
    ''' with one row per detail record of the current company's pyramids, through the join on
    ''' company and pyramid code.
    ''' </summary>
    Public Sub sListaTime()
        Dim RSTime, RSPiramide As ADODB.Recordset

        Dim sSql As String = "select * from PROJETO_TIME  WHERE (Habilitado = 0 OR Habilitado Is Null)"
        RSTime = HSIS.BDConexao.Execute(sSql, , 0)

        Me.LstTime.Clear()
        Do While Not RSTime.EOF
            Me.LstTime.AddItem(Strings.Left(RSTime.Fields("CodTime").Value & Space(17), 17) & " - " & _
                               RSTime.Fields("Denominacao").Value)
            RSTime.MoveNext()
        Loop
        RSTime.Close()

        sSql = "SELECT * FROM SAU_PIRAM_CADASTRO, SAU_PIRAM_DET"
        sSql &= " WHERE SAU_PIRAM_CADASTRO.CodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        sSql &= " and SAU_PIRAM_CADASTRO.CodEmpresa = SAU_PIRAM_DET.CodEmpresa "
        sSql &= " and SAU_PIRAM_CADASTRO.CodPiramide = SAU_PIRAM_DET.CodPiramide "

        RSPiramide = HSIS.BDConexao.Execute(sSql, , 0)

        Me.lstPiramide.Clear()
        Do While Not RSPiramide.EOF
            ' Example: code "P1" with control 3 gives "P1" plus 15 spaces, " - ", "3" plus 4
            ' spaces, " - ", then the name. That places the control number at characters 21 to 25,
            ' where sImprime reads it.
            Me.lstPiramide.AddItem(Strings.Left(RSPiramide.Fields("CodPiramide").Value & Space(17), 17) & _
                                   " - " & Strings.Left(RSPiramide.Fields("NroControle").Value & Space(5), 5) & _
                                   " - " & RSPiramide.Fields("Nome").Value)
            RSPiramide.MoveNext()
        Loop
        RSPiramide.Close()

    End Sub

    ''' <summary>
    ''' Fills the location, nature and classification lists from their objects, in that order. A
    ''' list is cleared only when its first read succeeds. If any read leaves Retorno nonzero, the
    ''' sub exits at once, and the lists after it keep whatever they already held.
    ''' </summary>
    Public Sub sPreencheListas()

        With oPiramLocal
            ' TotalSet and Ativo are set before MontaSet is called. A Retorno of 0 afterwards is
            ' taken as a loaded record, and LeProximo moves on until Retorno turns nonzero.
            .TotalSet = True
            .Ativo = True
            .MontaSet()
            If .Retorno = 0 Then
                Me.lstLocal.Clear()
                Do While .Retorno = 0
                    Me.lstLocal.AddItem(Strings.Left(.Codigo & Space(5), 5) & " - " & .Descricao)
                    .LeProximo()
                Loop
            Else
                Exit Sub
            End If
        End With

        With oPiramNatureza
            .TotalSet = True
            .Ativo = True
            .MontaSet()
            If .Retorno = 0 Then
                Me.lstNatureza.Clear()
                Do While .Retorno = 0
                    Me.lstNatureza.AddItem(Strings.Left(.Codigo & Space(5), 5) & " - " & .Descricao)
                    .LeProximo()
                Loop
            Else
                Exit Sub
            End If
        End With

        With oPiramClas
            .TotalSet = True
            .Ativo = True
            .MontaSet()
            If .Retorno = 0 Then
                Me.lstClassificacao.Clear()
                Do While .Retorno = 0
                    Me.lstClassificacao.AddItem(Strings.Left(.Codigo & Space(5), 5) & " - " & .Descricao)
                    .LeProximo()
                Loop
            Else
                Exit Sub
            End If
        End With


    End Sub
End Class
