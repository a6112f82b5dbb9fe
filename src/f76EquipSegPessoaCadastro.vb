' Shows, for the person chosen in the CRMATR1 selector, which equipment that person is expected to
' have and which deliveries are recorded, and lets the user add, edit, delete, export and print
' deliveries. A confirmed selection fires CRMATR1_Resposta, which fills the upper grid (grEquip)
' through sMostraGrid or sMostraGridMpRs, depending on O_SAU.O_Opcoes.ControleEPI. Clicking a
' grEquip row stores that equipment in the shared P_eqp* values, and sMostraGridOcorr then lists
' its deliveries in the lower grid (grCot). The edit actions exchange data with
' f76EquipSegPessoaEdita through those same P_eqp* values, save through oEqpPess and rebuild both
' grids. Form_Load must connect the data objects and start the selector before any of this can
' run.
Option Strict Off
Option Explicit On

Imports CR_URLCheck
Imports CRPLst80
Imports CRRelMgr80
Imports VBLibrary
Imports VBLibrary.VBRUN
Imports VBLibrary.MSFlexGridLib
Friend Class f76EquipSegPessoaCadastro

    ' Names this screen uses unqualified: the print button and its states, the person selector's settings.
    Private Const BTN_CLI As Short = CRToolBar80.crEnumTBBotoes.crTBImprime
    Private Const BTN_ENABLED As Short = CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado
    Private Const BTN_DISABLED As Short = CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado
    ''' <summary>
    ''' These three selector settings are copied into MATRIC in Form_Load before CR_fStartMATRIC
    ''' starts the person selector.
    ''' </summary>
    Private Const CADASTRO_MAT_UNICA As CRSelMat80.crEnumTipoCadastro = CRSelMat80.crEnumTipoCadastro.crMatricNormal
    Private Const NORMAL As CRSelMat80.crEnumTipoPessoa = CRSelMat80.crEnumTipoPessoa.crPessoaGeral
    Private Const TODOS As CRSelMat80.crEnumUltimaSituacao = CRSelMat80.crEnumUltimaSituacao.crTodas

#Region "DEFINIÇÕES DE VARIÁVEIS"

    Dim lfLoading As Short

    ''' <summary>
    ''' Map source read by sMostraGrid, which is used when ControleEPI is 1. Form_Load replaces this
    ''' instance and gives it the database connection.
    ''' </summary>
    Dim oSauMpEpi As New oSauLotCargoEpi
    'Objeto de acesso ao component SauEqpPess
    Dim oEqpPess As New oSauEqpPess

    ''' <summary>
    ''' Loaded from O_SAU.O_Priv.EqipIndiv in Form_Load and passed to every CR_f76ChecaUsrPriv call
    ''' on this form.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""

    ''' <summary>
    ''' Working list built by sMostraGrid and sMostraGridMpRs. It is reset to a single unused slot
    ''' 0, so real entries start at index 1. Status is 0 while an entry still has to be written to
    ''' grEquip and 1 once it has been written.
    ''' </summary>
    Dim TbEquipPess() As TD_EquipPess

    'Objeto de acesso ao componente SauMpRsEqp
    Dim oSauMpRsEpi As New oSauMpRsEqp

    ''' <summary>
    ''' Used only by sImprimeEPIAdmisssionais. Form_Load builds a new instance and sets its preview
    ''' size once the selector has started.
    ''' </summary>
    Dim Report1 As CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios()

#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

#Region "SUPORTE"

    ''' <summary>
    ''' Clears grEquip and writes its six header titles into row 0. It then resets grCot as well, so
    ''' rebuilding the equipment list always empties the delivery list beneath it.
    ''' </summary>
    Private Sub sMontaCabec()
        grEquip.Clear()

        'Move para o primeiro registro
        grEquip.Row = 0

        'Monta o cabecalho do Grid
        grEquip.Col = 0 : grEquip.Text = "Código"
        grEquip.Col = 1 : grEquip.Text = "Equipamento"
        grEquip.Col = 2 : grEquip.Text = "Tipo Equip."
        grEquip.Col = 3 : grEquip.Text = "Denominação"
        grEquip.Col = 4 : grEquip.Text = "Origem"
        grEquip.Col = 5 : grEquip.Text = "Situação"

        sMontaCabecOcorr()

    End Sub

    ''' <summary>
    ''' Clears grCot and writes the five delivery headers into row 0. It runs when the equipment
    ''' list is rebuilt and again before each delivery list is filled.
    ''' </summary>
    Private Sub sMontaCabecOcorr()
        grCot.Clear()

        'Monta o cabecalho do Grid
        grCot.Row = 0
        grCot.Col = 0 : grCot.Text = "Cód. Equip."
        grCot.Col = 1 : grCot.Text = "Entrega"
        grCot.Col = 2 : grCot.Text = "Recibo"
        grCot.Col = 3 : grCot.Text = "Quantidade"
        grCot.Col = 4 : grCot.Text = "Devolução"
    End Sub

    ''' <summary>
    ''' Builds TbEquipPess for the selected person from the map object oSauMpRsEpi plus the person's
    ''' own delivery records, then writes the list to grEquip in sorted order. This is the variant
    ''' used when ControleEPI is not 1. It differs from sMostraGrid only in the map object and that
    ''' object's field names (codEquipamento, TipoEquipamento, Denominacao). The map is queried 2 ×
    ''' levels × 2 times: once per branch, lot prefix and job code.
    ''' </summary>
    Private Sub sMostraGridMpRs()

        Dim w_li_Erro As Short
        Dim w_Coluna As Short, w_Indice As Short, w_Aux As Short, Indix As Short
        Dim w_li_NumAlunos As Short
        Dim w_li_SitDeslig As String
        Dim w_li_Horas As Short
        Dim wTpRel As Short
        Dim NroColL As Short
        Dim MontaColL() As Short
        Dim codLot As String = ""
        Dim CodCargo As String = ""
        Dim DtAdmPes As String
        Dim CodTipoAux As String = ""

        On Error GoTo Errorhandler

        MousePointer = MousePointerConstants.vbHourglass

        'Limpa as Colunas e monta o cabecalho
        sMontaCabec()

        ' Starting from one unused slot makes the list empty. Each append below grows the array by
        ' one and fills it from index 1 upward.
        ReDim TbEquipPess(0)

        'Obtém a Filial do Colaborador
        wTpRel = oModObj.CR_fGetFilialPessoa(O_SAU.P_eqvCodPessoa)

        'busca o lot de trabalho
        codLot = oModObj.CR_fGetCodLotPessoa(O_SAU.P_eqvCodPessoa)

        'busca o cod do cargo
        CodCargo = oModObj.CR_f76GetCodCargoPessoa(O_SAU.P_eqvCodPessoa)

        'Busca data de admissão
        DtAdmPes = oModObj.CR_fGetDtAdm(O_SAU.P_eqvCodPessoa)

        'Busca total de níveis do lot de trabalho
        NroColL = oModObj.CR_fNroQbrLot()
        ' With no lot levels there is no prefix to cut from the lot code. Message 606 is shown and
        ' both grids stay as sMontaCabec left them.
        If NroColL = 0 Then
            w_li_Erro = oErr.CR_Msg(606, 16, "Crítica")
            MousePointer = MousePointerConstants.vbDefault
            Exit Sub
        End If

        'Redim com a tamanho da qtd de níveis do lot de trabalho
        ReDim MontaColL(NroColL)
        ' Fills MontaColL in reverse level order. With NroColL = 3, MontaColL(1) holds the
        ' position for level 3, MontaColL(2) for level 2 and MontaColL(3) for level 1, so the
        ' search below starts with the last level's prefix.
        For Indix = 1 To NroColL
            'pega a coluna da lotacao
            MontaColL(Indix) = oModObj.CR_fNroPosLot(NroColL - Indix + 1)
        Next Indix

        With oSauMpRsEpi
            .CodEmpresa = HSIS.CodEmpresa
            ' Pass 1 searches the person's branch (wTpRel) and pass 2 searches branch 0.
            For w_Aux = 1 To 2

                If w_Aux = 1 Then
                    .NroFilial = wTpRel
                Else
                    .NroFilial = 0
                End If

                For w_Coluna = 1 To NroColL
                    ' Left cuts the person's lot code to the length stored for this level. For
                    ' example, code "0102030" with length 4 gives "0102".
                    .CodLotacao = Strings.Left(codLot, CInt(MontaColL(w_Coluna)))

                    For w_Indice = 1 To 2

                        ' Each lot prefix is tried first with the person's job code and then with
                        ' "0".
                        .CodCargo = IIf(w_Indice = 1, CodCargo, "0")
                        .codEquipamento = ""
                        .TotalSet = False
                        ' The query restarts for every combination. Matches from different
                        ' combinations are appended separately, with no duplicate check in this
                        ' phase.
                        .MontaSetMpEpi()

                        Do While .Retorno = ES_OK

                            ' For each map entry, looks up the person's deliveries of that
                            ' equipment code and type, passing OrdemSet 2 and the VerifVctoEpi
                            ' option to MontaSet. Only the first record read supplies the delivery
                            ' date.
                            With oEqpPess
                                .CodPessoa = O_SAU.P_eqvCodPessoa
                                .CodEmpresa = HSIS.CodEmpresa
                                .CodEquipamento = oSauMpRsEpi.codEquipamento
                                .TipoEquip = oSauMpRsEpi.TipoEquipamento
                                .TotalSet = True
                                .OrdemSet = 2
                                .VerifVctoEpi = O_SAU.O_Opcoes.VerifVctoEpi
                                .MontaSet()

                                If .Retorno = ES_OK Then
                                    w_li_SitDeslig = .DataEntrega
                                Else
                                    ' An empty date here means no delivery was found, and further
                                    ' down it produces the status "Ausente".
                                    w_li_SitDeslig = ""
                                End If

                                ' A local running count that starts at 0. ReDim Preserve extends
                                ' the list by one slot and keeps the entries already stored.
                                w_li_NumAlunos = w_li_NumAlunos + 1
                                ReDim Preserve TbEquipPess(w_li_NumAlunos)

                                ' Without a matching delivery, the code and name come from the map
                                ' entry; otherwise they come from the delivery record. The type
                                ' always comes from the map.
                                If .Retorno <> ES_OK Then
                                    TbEquipPess(w_li_NumAlunos).CodEquip = oSauMpRsEpi.codEquipamento
                                    TbEquipPess(w_li_NumAlunos).DenomEquip = oSauMpRsEpi.Denominacao
                                Else
                                    TbEquipPess(w_li_NumAlunos).CodEquip = .CodEquipamento
                                    TbEquipPess(w_li_NumAlunos).DenomEquip = .DenomEquip
                                End If
                                TbEquipPess(w_li_NumAlunos).TipoEquip = oSauMpRsEpi.TipoEquipamento
                                TbEquipPess(w_li_NumAlunos).OrigemEquip = "Mapa"
                                TbEquipPess(w_li_NumAlunos).Status = 0

                                If w_li_SitDeslig = "" Then
                                    TbEquipPess(w_li_NumAlunos).SitEquip = "Ausente"
                                Else
                                    ' With a delivery date present, the delivery record's validity
                                    ' type and period decide the status: a result of 1 gives "OK",
                                    ' anything else gives "Vencido".
                                    w_li_Horas = fVerifVenc(w_li_SitDeslig, .TpValidade, DtAdmPes, .ValidadeEquipamento)
                                    If w_li_Horas = 1 Then
                                        TbEquipPess(w_li_NumAlunos).SitEquip = "OK"
                                    Else
                                        TbEquipPess(w_li_NumAlunos).SitEquip = "Vencido"
                                    End If
                                End If

                            End With

                            ' Moves the map query forward. The enclosing Do While ends when the
                            ' map object's Retorno is no longer ES_OK.
                            oSauMpRsEpi.LeProximo()

                        Loop

                    Next w_Indice

                Next w_Coluna

            Next w_Aux

        End With

        ' Second phase: reads the person's deliveries with an empty equipment-code filter and
        ' VerifVctoEpi fixed at 1. Any delivered equipment that is not already listed is added as
        ' "Individual".
        With oEqpPess
            .CodPessoa = O_SAU.P_eqvCodPessoa
            .CodEmpresa = HSIS.CodEmpresa
            .CodEquipamento = ""
            .TotalSet = True
            .OrdemSet = 2
            .VerifVctoEpi = 1
            .MontaSet()

            Do While .Retorno = ES_OK

                'verifica quais equipamentos nao fazem parte do mapa
                For w_Aux = 1 To VB6ArrayMethods.UBound6(TbEquipPess, 1)
                    If O_SAU.O_Opcoes.VerifVctoEpi = 1 Then
                        If .CodEquipamento = TbEquipPess(w_Aux).CodEquip Then
                            GoTo prox
                        End If
                    Else
                        If .TipoEquip = TbEquipPess(w_Aux).TipoEquip Then
                            GoTo prox
                        End If
                    End If
                Next w_Aux

                ' Appends after the current upper bound. On an empty list UBound6 returns 0, so
                ' the first entry goes to index 1.
                w_li_NumAlunos = VB6ArrayMethods.UBound6(TbEquipPess, 1) + 1
                ReDim Preserve TbEquipPess(w_li_NumAlunos)

                TbEquipPess(w_li_NumAlunos).CodEquip = .CodEquipamento
                TbEquipPess(w_li_NumAlunos).DenomEquip = .DenomEquip
                TbEquipPess(w_li_NumAlunos).TipoEquip = .TipoEquip
                TbEquipPess(w_li_NumAlunos).OrigemEquip = "Individual"
                TbEquipPess(w_li_NumAlunos).Status = 0

                ' The date comes directly from the delivery record being read. An empty value
                ' still yields "Ausente".
                w_li_SitDeslig = .DataEntrega
                If w_li_SitDeslig = "" Then
                    TbEquipPess(w_li_NumAlunos).SitEquip = "Ausente"
                Else
                    w_li_Horas = fVerifVenc(w_li_SitDeslig, .TpValidade, DtAdmPes, .ValidadeEquipamento)
                    If w_li_Horas = 1 Then
                        TbEquipPess(w_li_NumAlunos).SitEquip = "OK"
                    Else
                        TbEquipPess(w_li_NumAlunos).SitEquip = "Vencido"
                    End If

                End If
' Both paths, added or skipped, reach this line and advance to the next delivery.
prox:
                .LeProximo()

            Loop
        End With

        ' Writes TbEquipPess to grEquip with a selection sort. Each of the UBound passes scans the
        ' entries whose Status is 0, keeps the smallest uppercased code (or type, when
        ' VerifVctoEpi is not 1), writes it to row w_Indice and sets its Status to 1. Codes "b2",
        ' "A1", "C3" come out as A1, b2, C3. Ties keep the lowest index because the test is
        ' strict. An empty list skips the loop and leaves only the headers.
        w_Indice = 1
        For w_Coluna = 1 To VB6ArrayMethods.UBound6(TbEquipPess, 1)

            ' Here w_Aux only records whether this pass has taken a first candidate yet.
            w_Aux = 0
            For w_li_NumAlunos = 1 To VB6ArrayMethods.UBound6(TbEquipPess, 1)
                If TbEquipPess(w_li_NumAlunos).Status = 0 Then
                    If O_SAU.O_Opcoes.VerifVctoEpi = 1 Then
                        If w_Aux = 0 Then
                            CodTipoAux = UCase(TbEquipPess(w_li_NumAlunos).CodEquip)
                            Indix = w_li_NumAlunos
                            w_Aux = 1
                        Else
                            If UCase(TbEquipPess(w_li_NumAlunos).CodEquip) < CodTipoAux Then
                                CodTipoAux = UCase(TbEquipPess(w_li_NumAlunos).CodEquip)
                                Indix = w_li_NumAlunos
                            End If
                        End If

                    Else
                        If w_Aux = 0 Then
                            CodTipoAux = UCase(TbEquipPess(w_li_NumAlunos).TipoEquip)
                            Indix = w_li_NumAlunos
                            w_Aux = 1
                        Else
                            If UCase(TbEquipPess(w_li_NumAlunos).TipoEquip) < CodTipoAux Then
                                CodTipoAux = UCase(TbEquipPess(w_li_NumAlunos).TipoEquip)
                                Indix = w_li_NumAlunos
                            End If
                        End If


                    End If

                End If
            Next w_li_NumAlunos

            grEquip.Row = w_Indice
            grEquip.Col = 0
            grEquip.ColAlignment(0) = AlignmentSettings.flexAlignLeftBottom
            ' Indix points at the entry chosen in this pass. Cells show the stored text as it is,
            ' not the uppercased copy used for comparison.
            grEquip.Text = TbEquipPess(Indix).CodEquip

            grEquip.Col = 1
            grEquip.ColAlignment(1) = AlignmentSettings.flexAlignLeftBottom
            grEquip.Text = TbEquipPess(Indix).DenomEquip

            grEquip.Col = 2
            grEquip.ColAlignment(2) = AlignmentSettings.flexAlignLeftBottom
            grEquip.Text = TbEquipPess(Indix).TipoEquip

            grEquip.Col = 3
            grEquip.ColAlignment(3) = AlignmentSettings.flexAlignLeftBottom
            ' The description column is looked up from the TPEQUIP characteristic by type on every
            ' row; it is not stored in TbEquipPess.
            grEquip.Text = oModObj.CR_fGetDescrCarac("TPEQUIP", TbEquipPess(Indix).TipoEquip)

            grEquip.Col = 4
            grEquip.ColAlignment(4) = AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = TbEquipPess(Indix).OrigemEquip

            grEquip.Col = 5
            grEquip.ColAlignment(5) = AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = TbEquipPess(Indix).SitEquip

            ' Marking the entry as written removes it from later passes, so each entry appears
            ' exactly once.
            TbEquipPess(Indix).Status = 1

            w_Indice = w_Indice + 1

            ' When the next row index passes the last grid row, the grid grows by one so that row
            ' exists. Rows that were already present are reused.
            If w_Indice > (grEquip.Rows - 1) Then
                grEquip.Rows = w_Indice + 1
            End If
        Next w_Coluna

        MousePointer = MousePointerConstants.vbDefault
        Exit Sub

Errorhandler:

        ' A result of 5 from CR_TrataErros resumes at the statement after the one that failed. Any
        ' other result ends the build with the cursor restored and the grid possibly only partly
        ' filled.
        w_li_Erro = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, CStr("Exibição da Tela"))
        If w_li_Erro = 5 Then
            Resume Next
        End If

        MousePointer = MousePointerConstants.vbDefault
    End Sub


    ''' <summary>
    ''' Lists in grCot the person's delivery records for the equipment held in
    ''' O_SAU.P_eqpCodEquipamento and O_SAU.P_eqpTipoEquipamento. It uses the same OrdemSet and
    ''' VerifVctoEpi settings as the main grid and shows that equipment in lblEquip.
    ''' </summary>
    Private Sub sMostraGridOcorr()

        Dim w_Indice As Short
        Dim w_li_Erro As Short

        On Error GoTo Errorhandler

        MousePointer = MousePointerConstants.vbHourglass

        sMontaCabecOcorr()
        With oEqpPess
            .CodPessoa = O_SAU.P_eqvCodPessoa
            .CodEquipamento = O_SAU.P_eqpCodEquipamento
            .TipoEquip = O_SAU.P_eqpTipoEquipamento

            .TotalSet = True
            .OrdemSet = 2
            .VerifVctoEpi = O_SAU.O_Opcoes.VerifVctoEpi

            .MontaSet()

            ' Any nonzero Retorno ends the method. The label is cleared and grCot keeps only the
            ' headers written by sMontaCabecOcorr.
            If .Retorno Then
                lblEquip.Caption = ""
                MousePointer = MousePointerConstants.vbDefault
                Exit Sub
            End If

            lblEquip.Caption = O_SAU.P_eqpCodEquipamento & " - " & O_SAU.P_eqpDenominacao & "  (" & O_SAU.P_eqpDenomTipoEquipamento & ")"

            w_Indice = 1
            ' MontaSet has already loaded the first record, so it is written before LeProximo
            ' runs. The loop stops at the first read whose Retorno is not ES_OK.
            Do

                grCot.Row = w_Indice
                grCot.Col = 0 : grCot.ColAlignment(0) = AlignmentSettings.flexAlignLeftBottom : grCot.Text = .CodEquipamento
                ' Dates are written as dd/mm/yyyy and the quantity with two decimals and digit
                ' grouping. grCot_Click, grCot_DblClick and cmdExclui_Click later read these cell
                ' texts back.
                grCot.Col = 1 : grCot.ColAlignment(1) = AlignmentSettings.flexAlignCenterBottom : grCot.Text = VB6Methods.Format6(.DataEntrega, "dd/mm/yyyy", 0, 0)
                grCot.Col = 2 : grCot.ColAlignment(2) = AlignmentSettings.flexAlignLeftBottom : grCot.Text = .Recibo
                grCot.Col = 3 : grCot.ColAlignment(3) = AlignmentSettings.flexAlignRightBottom : grCot.Text = VB6Methods.Format6(.Quantidade, "#,##0.00", 0, 0)
                grCot.Col = 4 : grCot.ColAlignment(4) = AlignmentSettings.flexAlignCenterBottom : grCot.Text = VB6Methods.Format6(.DataDevolucao, "dd/mm/yyyy", 0, 0)

                w_Indice = w_Indice + 1

                If w_Indice > (grCot.Rows - 1) Then
                    grCot.Rows = w_Indice + 1
                End If

                .LeProximo()

                If .Retorno <> ES_OK Then
                    Exit Do
                End If

            Loop

        End With

        MousePointer = MousePointerConstants.vbDefault
        Exit Sub

Errorhandler:
        w_li_Erro = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If w_li_Erro = 5 Then
            Resume Next
        End If

        MousePointer = MousePointerConstants.vbDefault
    End Sub

#End Region

#Region "FUNCOES DE SUPORTE"
    ''' <summary>
    ''' Puts the buttons back into the no-row-selected state, with only Inclui enabled and, for
    ''' customer CST0152, the admissional print disabled. grCot_Click also calls this when a blank
    ''' row is clicked.
    ''' </summary>
    Private Sub cmdCancel_Click() Handles cmdCancel.Click

        cmdExclui.Enabled = False
        cmdCancel.Enabled = False
        cmdInclui.Enabled = True
        If HSIS.CustomID = "CST0152" Then
            cmdEPIAdmisssionais.Enabled = False
        End If

        'Tira o foco da última linha
        grCot.ColSel = -1
    End Sub


    Private Sub cmdDocumentos_Click() Handles cmdDocumentos.Click

        ' Turns CRMATR1's numeric flags into Booleans: 1 gives True and any other value gives
        ' False. The person's identity fields are passed unchanged, and the document type is fixed
        ' at 3.
        If CRMATR1.CR_oTpPessoaCadastro = 1 Then
            f77CadDocumentoNew.CR_CadastroNormal = True
        Else
            f77CadDocumentoNew.CR_CadastroNormal = False
        End If
        If CRMATR1.CR_oTpPessoaFisica = 1 Then
            f77CadDocumentoNew.CR_PessoaFisica = True
        Else
            f77CadDocumentoNew.CR_PessoaFisica = False
        End If
        f77CadDocumentoNew.CR_CodPessoa = O_SAU.P_eqvCodPessoa
        f77CadDocumentoNew.CR_TipoPessoa = CRMATR1.CR_oTpPessoaCodigo
        f77CadDocumentoNew.CR_NomePessoa = CRMATR1.CR_oNomePessoa
        f77CadDocumentoNew.CR_Matricula = CRMATR1.CR_oMatricula
        f77CadDocumentoNew.CR_NroFilial = CRMATR1.CR_oNroFilial
        f77CadDocumentoNew.CR_CodAgrupMatr = CRMATR1.CR_oCodAgrupMatr
        f77CadDocumentoNew.CR_TipoDocumento = 3

        ' Show with 1 is modal, so this handler waits until the document form is closed.
        f77CadDocumentoNew.Show(1, Nothing)
        Exit Sub
    End Sub

    Private Sub cmdEntregaEPI_Click() Handles cmdEntregaEPI.Click

        ' Needs read privilege. The print form opens modelessly, and DoEvents6 plus Refresh
        ' repaint this form before the cursor is restored.
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crLeitura, 0) = False Then
            Exit Sub
        End If

        MousePointer = MousePointerConstants.vbHourglass

        f76EntregaEpiImprime.Show(0, Nothing)

        VB6Methods.DoEvents6()
        Me.Refresh()

        MousePointer = MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' The button is visible only for the custom identifiers checked in Form_Load. grCot_Click
    ''' enables it only when a delivery row is selected.
    ''' </summary>
    Private Sub cmdEPIAdmisssionais_Click() Handles cmdEPIAdmisssionais.Click

        sImprimeEPIAdmisssionais()

    End Sub

    Private Sub cmdEqpVcdo_Click() Handles cmdEqpVcdo.Click

        ' Follows the same privilege check and modeless pattern as cmdEntregaEPI_Click, here for
        ' f76EquipSegPessoaVcto.
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crLeitura, 0) = False Then
            Exit Sub
        End If

        MousePointer = MousePointerConstants.vbHourglass

        f76EquipSegPessoaVcto.Show(0, Nothing)

        VB6Methods.DoEvents6()
        Me.Refresh()

        MousePointer = MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Deletes a delivery after the user confirms. The key is the person, P_eqpCodEquipamento (set
    ''' when a grEquip row was clicked) and the date text in column 1 of the current grCot row.
    ''' </summary>
    Private Sub cmdExclui_Click() Handles cmdExclui.Click

        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crExclusao, 0) = False Then
            Exit Sub
        End If

        ' The buttons return to the idle state before the question is asked, so they stay that way
        ' whether or not the user confirms.
        cmdExclui.Enabled = False
        cmdCancel.Enabled = False
        cmdInclui.Enabled = True
        If HSIS.CustomID = "CST0152" Then
            cmdEPIAdmisssionais.Enabled = False
        End If

        If oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then

            ' From here on, errors are skipped and execution continues, so a failed step shows no
            ' message. Only Retorno decides whether the grids are rebuilt.
            On Error Resume Next

            MousePointer = MousePointerConstants.vbHourglass

            grCot.Col = 1
            P_eqpData = grCot.Text

            With oEqpPess
                .CodPessoa = O_SAU.P_eqvCodPessoa
                .CodEquipamento = P_eqpCodEquipamento
                .DataEntrega = P_eqpData
                .Exclui()

                If .Retorno = ES_OK Then
                    oAudit.CR_Registra("Equipamentos por Colaborador/Exclui/Matr.: " & CRMATR1.CR_oMatricula)
                    If O_SAU.O_Opcoes.ControleEPI = 1 Then
                        ' Both grids are rebuilt. After a deletion the equipment status can change
                        ' (for example to "Ausente" when no delivery is left), and the delivery
                        ' list must match.
                        sMostraGrid()
                    Else
                        sMostraGridMpRs()
                    End If
                    sMostraGridOcorr()
                End If
            End With

            MousePointer = MousePointerConstants.vbDefault

        End If

    End Sub

    Private Sub sImprime()

        ' Needs read privilege and then opens f76EquipSegPessoaImprime modelessly. The toolbar's
        ' IMPRIME key calls this method.
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crLeitura, 0) = False Then
            Exit Sub
        End If

        MousePointer = MousePointerConstants.vbHourglass

        f76EquipSegPessoaImprime.Show(0, Nothing)

        VB6Methods.DoEvents6()
        Me.Refresh()

        MousePointer = MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Writes one text line for the delivery just saved into a new file in the folder configured
    ''' for the company. It returns True on success and False on error, and its callers here use
    ''' Call and ignore the result.
    ''' </summary>
    Private Function GeraArqTxt()


        Dim aux As String = ""
        Dim wHora As Integer
        Dim openTXT As String
        Dim NomeArquivo As String
        Dim DataAtual As String
        Dim ArqAberto As Boolean = False


        On Error GoTo TrataErro

        ' Timer gives seconds since midnight, and multiplying by 100 keeps hundredths. For
        ' example, 3600.25 s gives 360025, so files from the same day get different names unless
        ' two are created within the same hundredth.
        wHora = VB6Methods.Timer6() * 100

        ' Slashes in the text of today's date become underscores so the date can be part of a file
        ' name.
        DataAtual = Replace(Today, "/", "_")

        NomeArquivo = "EPI_MITADEX_" & DataAtual & "_" & wHora & ".txt"

        openTXT = VB6FileMethods.FreeFile6(0)

        ' The folder is returned in aux, which is passed by reference. It is joined directly to
        ' the file name, so it has to end with a path separator to name a file inside that folder.
        oFAD.CR_fGetParamGEF(1, HSIS.CodEmpresa, 0, 2050, aux)

        VB6FileMethods.FileOpen6(openTXT, aux & NomeArquivo, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
        ArqAberto = True

        ' One semicolon-separated line with a trailing semicolon: registration, name, lot code,
        ' equipment code, equipment name, quantity. The equipment values are whatever oEqpPess
        ' holds after the save that came before this call.
        VB6FileMethods.FilePrintLine6(openTXT, CRMATR1.CR_oMatricula & ";" & _
                           CRMATR1.CR_oNomePessoa & ";" & _
                           oModObj.CR_fGetCodLotPessoa(CRMATR1.CR_oCodPessoa) & ";" & _
                           oEqpPess.CodEquipamento & ";" & _
                           oModObj.CR_f76GetNomeEquipamento(P_EmpEquip, oEqpPess.CodEquipamento) & ";" & _
                           oEqpPess.Quantidade & ";")

        VB6FileMethods.FileClose6(openTXT)

        GeraArqTxt = True

        Exit Function

' On any error the file is closed only if it was opened, the result is False and a fixed message
' is shown.
TrataErro:
        GeraArqTxt = False
        If ArqAberto Then
            ArqAberto = False
            VB6FileMethods.FileClose6(openTXT)
        End If
        VB6Methods.MsgBox6("ERRO AO TENTAR EXPORTAR COLABORADOR", MsgBoxStyle.OkOnly, Nothing)

    End Function

    ''' <summary>
    ''' Adds a delivery. After the privilege and equipment-type checks, it opens
    ''' f76EquipSegPessoaEdita in mode 1, which exchanges data through the P_eqp* values, and then
    ''' saves those values through oEqpPess.
    ''' </summary>
    Private Sub cmdInclui_Click() Handles cmdInclui.Click

        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crInclusao, 0) = False Then
            Exit Sub
        End If

        ' CR_f77VerifEquipamentoEpiEpc returns False while equipment types are not classified. The
        ' handler then stops with an instruction message and nothing is shown or saved.
        If oModObj.CR_f77VerifEquipamentoEpiEpc = False Then
            VB6Methods.MsgBox6("Identifique os tipos de equipamentos (TPEQUIP-Tipos de Equipamentos) em Características Auxiliares" & _
                             " no módulo de Cadastros Gerais quanto ao tipo ser 1-Epi, 2-Epc ou 9-Outros.", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If

        P_eqpModoOperacao = 1

        MousePointer = MousePointerConstants.vbHourglass

        f76EquipSegPessoaEdita.Show(1, Nothing)

        VB6Methods.DoEvents6()
        Me.Refresh()

        ' The save runs only when the edit form leaves P_eqpCodRetorno different from ES_OK.
        ' Errorhandler is armed only from this point on.
        If P_eqpCodRetorno <> ES_OK Then

            On Error GoTo Errorhandler

            With oEqpPess

                .CodPessoa = O_SAU.P_eqvCodPessoa
                .CodEquipamento = P_eqpCodEquipamento
                .DataEntrega = P_eqpData
                .Recibo = P_eqpRecibo
                .Quantidade = P_eqpQuantidade
                .DataDevolucao = P_eqpDataDevolucao

                ' BuscaChave runs on the copied key values before saving. Salva(1) is the call the
                ' adding paths use, while grCot_DblClick uses Salva(2) for edits.
                .BuscaChave()

                .Salva(1)

                If .Retorno = ES_OK Then
                    oAudit.CR_Registra("Equipamentos por Colaborador/Inclui/Matr.: " & CRMATR1.CR_oMatricula)
                    'RTASK 23606/ GERA ARQ TXT
                    If HSIS.CustomID = "CST0178" And oEqpPess.Retorno = ES_OK Then
                        Call GeraArqTxt()
                    End If

                    If O_SAU.O_Opcoes.ControleEPI = 1 Then
                        sMostraGrid()
                    Else
                        sMostraGridMpRs()
                    End If
                    sMostraGridOcorr()
                Else
                    ' A Retorno above 2 is shown as a message with that code. Lower non-OK values
                    ' end the handler without a message.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                        MousePointer = MousePointerConstants.vbDefault
                        Exit Sub
                    Else
                        If .Retorno <> ES_OK Then
                            MousePointer = MousePointerConstants.vbDefault
                            Exit Sub
                        End If
                    End If
                End If

            End With
        End If

        MousePointer = MousePointerConstants.vbDefault
        Exit Sub

Errorhandler:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
        MousePointer = MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Uses the same save flow as cmdInclui_Click, but in mode 2, for the equipment already chosen
    ''' in grEquip. It refreshes lblEquip from the P_eqp* values before listing that equipment's
    ''' deliveries.
    ''' </summary>
    Private Sub cmdIncluiEquip_Click() Handles cmdIncluiEquip.Click

        'Verifica se o usuário tem privilegio para incluir
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crInclusao, 0) = False Then
            Exit Sub
        End If

        On Error GoTo Errorhandler

        ' Errorhandler is already armed here, unlike in cmdInclui_Click, so a failure in this
        ' check also goes to CR_TrataErros.
        If oModObj.CR_f77VerifEquipamentoEpiEpc = False Then
            VB6Methods.MsgBox6("Identifique os tipos de equipamentos (TPEQUIP-Tipos de Equipamentos) em Características Auxiliares" & _
                             " no módulo de Cadastros Gerais quanto ao tipo ser 1-Epi, 2-Epc ou 9-Outros.", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If

        MousePointer = MousePointerConstants.vbHourglass

        P_eqpModoOperacao = 2
        f76EquipSegPessoaEdita.Show(1, Nothing)
        VB6Methods.DoEvents6()
        Me.Refresh()

        If P_eqpCodRetorno <> ES_OK Then
            With oEqpPess
                .CodPessoa = O_SAU.P_eqvCodPessoa
                .CodEquipamento = P_eqpCodEquipamento
                .DataEntrega = P_eqpData
                .Recibo = P_eqpRecibo
                .Quantidade = P_eqpQuantidade
                .DataDevolucao = P_eqpDataDevolucao

                .BuscaChave()

                .Salva(1)

                If .Retorno = ES_OK Then
                    oAudit.CR_Registra("Equipamentos por Colaborador/Inclui/Matr.: " & CRMATR1.CR_oMatricula)
                    'RTASK 23606/ GERA ARQ TXT
                    If HSIS.CustomID = "CST0178" And oEqpPess.Retorno = ES_OK Then
                        Call GeraArqTxt()
                    End If

                    If O_SAU.O_Opcoes.ControleEPI = 1 Then
                        sMostraGrid()
                    Else
                        sMostraGridMpRs()
                    End If
                    lblEquip.Caption = P_eqpCodEquipamento & " - " & P_eqpDenominacao & "  (" & P_eqpDenomTipoEquipamento & ")"
                    sMostraGridOcorr()

                Else
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                        MousePointer = MousePointerConstants.vbDefault
                        Exit Sub
                    Else
                        If .Retorno <> ES_OK Then
                            MousePointer = MousePointerConstants.vbDefault
                            Exit Sub
                        End If
                    End If
                End If

            End With
        End If

        MousePointer = MousePointerConstants.vbDefault
        Exit Sub

Errorhandler:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
        MousePointer = MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Passes the selector's error code, text and type to oErr.CR_ExibeErros under the "Seleção de
    ''' Matrícula" heading.
    ''' </summary>
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim w_li_Erro As Short
        w_li_Erro = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
    End Sub

    ''' <summary>
    ''' Raised by the person selector when a selection ends. Status tells whether a person was
    ''' chosen.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

        VB6Methods.DoEvents6()
        If Status Then

            'Seleciona o código da Pessoa
            O_SAU.P_eqvCodPessoa = CRMATR1.CR_oCodPessoa

            O_SAU.P_eqpCodAgrupMatr = CRMATR1.CR_oCodAgrupMatr
            O_SAU.P_eqpNrofilial = CRMATR1.CR_oNroFilial

            grCot.Enabled = True
            grEquip.Enabled = True
            cmdInclui.Enabled = True
            CRTBAR1.CR_SetBotao(BTN_CLI, BTN_ENABLED)
            cmdEqpVcdo.Enabled = True
            ' A ControleEPI value of 1 uses the oSauMpEpi map (sMostraGrid); any other value uses
            ' oSauMpRsEpi (sMostraGridMpRs). The save handlers make the same choice.
            If O_SAU.O_Opcoes.ControleEPI = 1 Then
                sMostraGrid()
            Else
                sMostraGridMpRs()
            End If
        Else
            'Não Seleciona o código da Pessoa
            CRMATR1.CR_Inicializa()

            ' The person code goes back to 0, as in Form_Load, and the selector is reinitialized
            ' so a new search can start.
            O_SAU.P_eqvCodPessoa = 0
            O_SAU.P_eqpCodPessoa = -1

            With grCot
                ' Setting Rows to 1 first drops every delivery row. The count is then set again
                ' from the control height so the empty grid keeps its lines.
                .Rows = 1
                .Rows = .Height / 235
            End With

            grCot.Enabled = False
            grEquip.Enabled = False
            cmdInclui.Enabled = False
            cmdIncluiEquip.Enabled = False
            cmdExclui.Enabled = False
            cmdCancel.Enabled = False
            CRTBAR1.CR_SetBotao(BTN_CLI, BTN_DISABLED)
        End If

    End Sub

    ''' <summary>
    ''' Only the SAI and IMPRIME keys are handled; other buttons do nothing.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Errorhandler
        Select Case Button.Key
            Case "SAI" : VB6Methods.Unload6(Me)
            Case "IMPRIME" : sImprime()
        End Select
        Exit Sub
Errorhandler:
        Dim i As Short
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        ' Privilege string, position and help context are set before error trapping is switched to
        ' Resume Next.
        setaHelpContextID(Me)

        lsUsrPrivInd = O_SAU.O_Priv.EqipIndiv

        Me.Left = 45 : Me.Top = 45
        ' Every error from here to the end of Form_Load is skipped, so a failed step lets the form
        ' open with that part not done.
        On Error Resume Next
        'incrementa o flaginterno de procedimentos em execução
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1
        'Mostrar o Título
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        'Posiciona sempre a primeira linha da barra
        CRTBAR1.CR_SetBarra("0000001")

        'Instancia o objeto component
        oSauMpEpi = New oSauLotCargoEpi
        ' The three data objects are recreated and receive the connection and database type from
        ' HSIS below. The grid and save routines use these instances.
        oEqpPess = New oSauEqpPess

        'instancia o componente MpRsEqp
        oSauMpRsEpi = New oSauMpRsEqp

        'Zera o código da Pessoa
        O_SAU.P_eqvCodPessoa = 0
        'define a conexão
        With oSauMpEpi
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        'define a conexão
        With oEqpPess
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        'define a conexão
        With oSauMpRsEpi
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With grEquip
            .Cols = 6
            ' The row count comes from the control height divided by 230, with row 0 as the fixed
            ' header row. Cells below it are filled later by the grid routines.
            .Rows = grEquip.Height / 230
            .FixedAlignment(0) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(1) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(2) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(3) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(4) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(5) = AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 1125
            .ColWidth(1) = 2700
            .ColWidth(2) = 1200
            .ColWidth(3) = 2700
            .ColWidth(4) = 1125
            .ColWidth(5) = 1125
            grEquip.Enabled = False
        End With

        With grCot
            .Cols = 5
            .Rows = grCot.Height / 230

            .FixedAlignment(0) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(1) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(2) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(3) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(4) = AlignmentSettings.flexAlignCenterCenter

            .ColWidth(0) = 1125
            .ColWidth(1) = 1150
            .ColWidth(2) = 1300
            .ColWidth(3) = 1100
            .ColWidth(4) = 1150

            grCot.Enabled = False
        End With

        lfLoading = True

        With MATRIC
            .Cadastro = CADASTRO_MAT_UNICA
            .Pessoa = NORMAL
            .Situacao = TODOS
            .PermiteSelecao = True
        End With

        ' If the selector cannot start, the form is unloaded. Otherwise today's date goes into
        ' txeDtVerif, and fVerifVenc measures every status against that date.
        If CR_fStartMATRIC(CRMATR1) = False Then
            VB6Methods.Unload6(Me)
        Else
            txeDtVerif.Text = Today
            'Task 101944 ajustado o HSIS.CustomId para mostrar o botão de documentos admissionais
            If HSIS.CustomID = "DMS0000" Or HSIS.CustomID = "CST0152" Then
                ' The admissional print button appears only for two custom identifiers and starts
                ' disabled until a delivery row is clicked.
                cmdEPIAdmisssionais.Visible = True
                cmdEPIAdmisssionais.Enabled = False
            Else
                cmdEPIAdmisssionais.Visible = False
            End If

            'Tarefa 215672 e tarefa 219808
            cmdDocumentos.Visible = True
            ' When that button is hidden, cmdDocumentos is moved up to Top 6480.
            If cmdEPIAdmisssionais.Visible = False Then
                cmdDocumentos.Top = 6480
            End If

            Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
            Call CR_s77SetRPreviewDim(Report1, Me.Caption)

            lfLoading = ES_OK
        End If

    End Sub
    ''' <summary>
    ''' Undoes the increment from Form_Load so that I_ProcGeracaoAtivo stays balanced between
    ''' opening and closing.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        'mostra a ampulheta do mouse
        MousePointer = MousePointerConstants.vbHourglass

        MousePointer = MousePointerConstants.vbDefault

        'decrementa o flaginterno de procedimentos em execução
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1

    End Sub


    ''' <summary>
    ''' Clicking a delivery row enables delete and cancel and disables include. Clicking a blank row
    ''' goes through cmdCancel_Click instead.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click

        grCot.Col = 0
        If Trim(grCot.Text) = "" Then
            cmdCancel_Click()
            Exit Sub
        End If

        cmdExclui.Enabled = True
        cmdInclui.Enabled = False
        cmdCancel.Enabled = True
        grCot.Col = 1
        ' Keeps the row's date text. cmdExclui_Click still reads the date again from the current
        ' row when it runs.
        P_eqpData = grCot.Text
        If HSIS.CustomID = "CST0152" Then
            cmdEPIAdmisssionais.Enabled = True
        End If
        grCot.Col = 0
        ' Col at 0 with ColSel on the last column highlights the whole clicked row.
        grCot.ColSel = grCot.Cols - 1

    End Sub

    ''' <summary>
    ''' Prints the admissional report for the selected person and equipment. A selection formula
    ''' limits the records to the company, non-candidate registration, person, equipment and, when
    ''' valid, delivery date.
    ''' </summary>
    Private Sub sImprimeEPIAdmisssionais()

        Dim w_li_Erro As Short
        Dim w_ls_selecao As String = ""

        On Error GoTo Errorhandler

        MousePointer = MousePointerConstants.vbHourglass

        'Conecta com o Banco
        Report1.LogOnServer(CR_oRegConexao.FonteDados, _
                            CR_oRegConexao.UserID, _
                            CR_oRegConexao.UserPWD _
                           )

        ' Single quotes in each text value are doubled so the value stays one quoted literal
        ' inside the formula. The person code is inserted unquoted as a number.
        w_ls_selecao = w_ls_selecao & "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        w_ls_selecao = w_ls_selecao & " And {MATRICULA_EXTERNA.mteCandidato} = 0"
        w_ls_selecao = w_ls_selecao & " And {MATRICULA_EXTERNA.mteCodPessoa} = " & O_SAU.P_eqvCodPessoa
        w_ls_selecao = w_ls_selecao & " And {EQUIPAMENTO_PESSOA.eqpCodEquipamento} = '" & Replace(O_SAU.P_eqpCodEquipamento, "'", "''") & "'"
        ' The date filter is added only when O_SAU.P_eqpData is a valid date, written as
        ' Date(year,month,day). Without it the report covers every delivery of that equipment for
        ' the person.
        If VB6Methods.IsDate6(O_SAU.P_eqpData) Then
            w_ls_selecao = w_ls_selecao & " And {EQUIPAMENTO_PESSOA.eqpDataEntrega} = Date(" & Year(O_SAU.P_eqpData) & "," & Month(O_SAU.P_eqpData) & "," & VB.Day(O_SAU.P_eqpData) & ")"
        End If


        'informa as seleções selecionadas pelo usuário
        Report1.SelectionFormula = w_ls_selecao

        'Define o relatório
        Report1.ReportFileName = CR_f76MontaNomeExterno("roadeq", False, 0)

        'chama a impressão
        If Not Report1.Action(1) Then
            ' When Action(1) returns False, the report's own error code and message are shown.
            w_li_Erro = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

        MousePointer = MousePointerConstants.vbDefault

        Exit Sub

Errorhandler:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, CStr("Impressão"))
        MousePointer = MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Edits the double-clicked delivery. Its cells are copied into the P_eqp* values, the edit
    ''' form opens in mode 0 and the result is saved with Salva(2).
    ''' </summary>
    Private Sub grCot_DblClick() Handles grCot.DblClick

        grCot.Col = 0
        If Trim(grCot.Text) = "" Then Exit Sub


        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crInclusao, 0) = False Then
            Exit Sub
        End If

        cmdExclui.Enabled = False
        cmdInclui.Enabled = True
        cmdCancel.Enabled = False
        If HSIS.CustomID = "CST0152" Then
            cmdEPIAdmisssionais.Enabled = False
        End If

        On Error GoTo Errorhandler

        MousePointer = MousePointerConstants.vbHourglass

        P_eqpCodEquipamento = grCot.Text

        grCot.Col = 1 : P_eqpData = grCot.Text
        grCot.Col = 2 : P_eqpRecibo = grCot.Text
        ' CDbl turns the formatted quantity text back into a number. A blank or non-numeric cell
        ' raises an error that goes to Errorhandler.
        grCot.Col = 3 : P_eqpQuantidade = CDbl(grCot.Text)
        grCot.Col = 4 : P_eqpDataDevolucao = grCot.Text

        P_eqpModoOperacao = 0
        f76EquipSegPessoaEdita.Show(1, Nothing)

        VB6Methods.DoEvents6()
        Me.Refresh()

        If P_eqpCodRetorno <> ES_OK Then

            With oEqpPess

                .CodPessoa = O_SAU.P_eqvCodPessoa
                .CodEquipamento = P_eqpCodEquipamento
                .DataEntrega = P_eqpData
                .Recibo = P_eqpRecibo
                .Quantidade = P_eqpQuantidade
                .DataDevolucao = P_eqpDataDevolucao

                .BuscaChave()

                .Salva(2)

                If .Retorno = ES_OK Then
                    oAudit.CR_Registra("Equipamentos por Colaborador/Edita/Matr.: " & CRMATR1.CR_oMatricula)
                    If O_SAU.O_Opcoes.ControleEPI = 1 Then
                        sMostraGrid()
                    Else
                        sMostraGridMpRs()
                    End If
                    sMostraGridOcorr()
                Else
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                        MousePointer = MousePointerConstants.vbDefault
                        Exit Sub
                    Else
                        If .Retorno <> ES_OK Then
                            MousePointer = MousePointerConstants.vbDefault
                            Exit Sub
                        End If
                    End If
                End If

            End With
        End If

        MousePointer = MousePointerConstants.vbDefault
        Exit Sub

Errorhandler:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
        MousePointer = MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Clicking a blank row clears the delivery grid and label and disables cmdIncluiEquip.
    ''' Clicking a filled row loads that equipment's deliveries.
    ''' </summary>
    Private Sub grEquip_Click() Handles grEquip.Click

        grEquip.Col = 0
        If Trim(grEquip.Text) = "" Then
            sMontaCabecOcorr()
            lblEquip.Caption = ""
            cmdIncluiEquip.Enabled = False
            Exit Sub
        End If

        ' These shared values feed the label, the edit form and the equipment and type filters
        ' that sMostraGridOcorr uses.
        P_eqpCodEquipamento = grEquip.Text

        grEquip.Col = 1 : P_eqpDenominacao = grEquip.Text
        grEquip.Col = 2 : P_eqpTipoEquipamento = grEquip.Text
        grEquip.Col = 3 : P_eqpDenomTipoEquipamento = grEquip.Text

        lblEquip.Caption = P_eqpCodEquipamento & " - " & P_eqpDenominacao & "  (" & P_eqpDenomTipoEquipamento & ")"

        sMostraGridOcorr()

        cmdIncluiEquip.Enabled = True

        grEquip.Col = 0
        grEquip.ColSel = grEquip.Cols - 1


    End Sub

    ''' <summary>
    ''' Saves a new delivery of the double-clicked equipment through the edit form in mode 2 and
    ''' Salva(1), then refreshes the grids and the label.
    ''' </summary>
    Private Sub grEquip_DblClick() Handles grEquip.DblClick

        grEquip.Col = 0
        If Trim(grEquip.Text) = "" Then Exit Sub

        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crInclusao, 0) = False Then
            Exit Sub
        End If

        On Error GoTo Errorhandler

        If oModObj.CR_f77VerifEquipamentoEpiEpc = False Then
            VB6Methods.MsgBox6("Identifique os tipos de equipamentos (TPEQUIP-Tipos de Equipamentos) em Características Auxiliares" & _
                             " no módulo de Cadastros Gerais quanto ao tipo ser 1-Epi, 2-Epc ou 9-Outros.", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If

        MousePointer = MousePointerConstants.vbHourglass

        P_eqpModoOperacao = 2
        f76EquipSegPessoaEdita.Show(1, Nothing)
        VB6Methods.DoEvents6()
        Me.Refresh()

        If P_eqpCodRetorno <> ES_OK Then

            With oEqpPess

                .CodPessoa = O_SAU.P_eqvCodPessoa
                .CodEquipamento = P_eqpCodEquipamento
                .DataEntrega = P_eqpData
                .Recibo = P_eqpRecibo
                .Quantidade = P_eqpQuantidade
                .DataDevolucao = P_eqpDataDevolucao

                .BuscaChave()

                .Salva(1)

                If .Retorno = ES_OK Then
                    'RTASK 23606/ GERA ARQ TXT
                    If HSIS.CustomID = "CST0178" And oEqpPess.Retorno = ES_OK Then
                        Call GeraArqTxt()
                    End If
                    If O_SAU.O_Opcoes.ControleEPI = 1 Then
                        sMostraGrid()
                    Else
                        sMostraGridMpRs()
                    End If
                    lblEquip.Caption = P_eqpCodEquipamento & " - " & P_eqpDenominacao & "  (" & P_eqpDenomTipoEquipamento & ")"
                    sMostraGridOcorr()
                Else
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                        MousePointer = MousePointerConstants.vbDefault
                        Exit Sub
                    Else
                        If .Retorno <> ES_OK Then
                            MousePointer = MousePointerConstants.vbDefault
                            Exit Sub
                        End If
                    End If
                End If

            End With
        End If

        MousePointer = MousePointerConstants.vbDefault
        Exit Sub

Errorhandler:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
        MousePointer = MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Builds TbEquipPess from the oSauMpEpi map (used when ControleEPI is 1) plus the person's
    ''' deliveries, and writes it to grEquip sorted. Apart from the map object and its field names
    ''' (CodEquipamento, TipoEquip, DenomEquip), each step matches sMostraGridMpRs: map search by
    ''' branch, lot prefix and job code, then "Individual" additions, then a selection sort into the
    ''' grid.
    ''' </summary>
    Private Sub sMostraGrid()

        Dim w_li_Erro As Short
        Dim w_Coluna As Short, w_Indice As Short, w_Aux As Short, Indix As Short
        Dim w_li_NumAlunos As Short
        Dim w_li_SitDeslig As String
        Dim w_li_Horas As Short
        Dim wTpRel As Short
        Dim NroColL As Short
        Dim MontaColL() As Short
        Dim codLot As String = ""
        Dim CodCargo As String = ""
        Dim DtAdmPes As String
        Dim CodTipoAux As String = ""

        On Error GoTo Errorhandler

        MousePointer = MousePointerConstants.vbHourglass

        'Limpa as Colunas e monta o cabecalho
        sMontaCabec()

        ReDim TbEquipPess(0)

        'Obtém a Filial do Colaborador
        wTpRel = oModObj.CR_fGetFilialPessoa(O_SAU.P_eqvCodPessoa)

        'busca o lot de trabalho
        codLot = oModObj.CR_fGetCodLotPessoa(O_SAU.P_eqvCodPessoa)

        'busca o cod do cargo
        CodCargo = oModObj.CR_f76GetCodCargoPessoa(O_SAU.P_eqvCodPessoa)

        'Busca data de admissão
        DtAdmPes = oModObj.CR_fGetDtAdm(O_SAU.P_eqvCodPessoa)

        'Busca total de níveis do lot de trabalho
        NroColL = oModObj.CR_fNroQbrLot()
        If NroColL = 0 Then
            w_li_Erro = oErr.CR_Msg(606, 16, "Crítica")
            MousePointer = MousePointerConstants.vbDefault
            Exit Sub
        End If

        'Redim com a tamanho da qtd de níveis do lot de trabalho
        ReDim MontaColL(NroColL)
        ' Reverse level order, as in sMostraGridMpRs: MontaColL(1) holds the position for the last
        ' level.
        For Indix = 1 To NroColL
            'pega a coluna da lotacao
            MontaColL(Indix) = oModObj.CR_fNroPosLot(NroColL - Indix + 1)
        Next Indix

        With oSauMpEpi
            .CodEmpresa = HSIS.CodEmpresa
            For w_Aux = 1 To 2

                If w_Aux = 1 Then
                    .NroFilial = wTpRel
                Else
                    .NroFilial = 0
                End If

                For w_Coluna = 1 To NroColL
                    .CodLotacao = Strings.Left(codLot, CInt(MontaColL(w_Coluna)))

                    For w_Indice = 1 To 2

                        .CodCargo = IIf(w_Indice = 1, CodCargo, "0")
                        .CodEquipamento = ""
                        .TotalSet = False
                        .MontaSet()

                        Do While .Retorno = ES_OK

                            ' Only the first delivery found for the map entry's code and type is
                            ' used. An empty date yields "Ausente", as in the other variant.
                            With oEqpPess
                                .CodPessoa = O_SAU.P_eqvCodPessoa
                                .CodEmpresa = HSIS.CodEmpresa
                                .CodEquipamento = oSauMpEpi.CodEquipamento
                                .TipoEquip = oSauMpEpi.TipoEquip
                                .TotalSet = True
                                .OrdemSet = 2
                                .VerifVctoEpi = O_SAU.O_Opcoes.VerifVctoEpi
                                .MontaSet()

                                If .Retorno = ES_OK Then
                                    w_li_SitDeslig = .DataEntrega
                                Else
                                    w_li_SitDeslig = ""
                                End If

                                w_li_NumAlunos = w_li_NumAlunos + 1
                                ReDim Preserve TbEquipPess(w_li_NumAlunos)

                                If .Retorno <> ES_OK Then
                                    TbEquipPess(w_li_NumAlunos).CodEquip = oSauMpEpi.CodEquipamento
                                    TbEquipPess(w_li_NumAlunos).DenomEquip = oSauMpEpi.DenomEquip
                                Else
                                    TbEquipPess(w_li_NumAlunos).CodEquip = .CodEquipamento
                                    TbEquipPess(w_li_NumAlunos).DenomEquip = .DenomEquip
                                End If
                                TbEquipPess(w_li_NumAlunos).TipoEquip = oSauMpEpi.TipoEquip
                                TbEquipPess(w_li_NumAlunos).OrigemEquip = "Mapa"
                                TbEquipPess(w_li_NumAlunos).Status = 0

                                If w_li_SitDeslig = "" Then
                                    TbEquipPess(w_li_NumAlunos).SitEquip = "Ausente"
                                Else
                                    w_li_Horas = fVerifVenc(w_li_SitDeslig, .TpValidade, DtAdmPes, .ValidadeEquipamento)
                                    If w_li_Horas = 1 Then
                                        TbEquipPess(w_li_NumAlunos).SitEquip = "OK"
                                    Else
                                        TbEquipPess(w_li_NumAlunos).SitEquip = "Vencido"
                                    End If
                                End If

                            End With

                            oSauMpEpi.LeProximo()

                        Loop

                    Next w_Indice

                Next w_Coluna

            Next w_Aux

        End With

        With oEqpPess
            .CodPessoa = O_SAU.P_eqvCodPessoa
            .CodEmpresa = HSIS.CodEmpresa
            .CodEquipamento = ""
            .TotalSet = True
            .OrdemSet = 2
            .VerifVctoEpi = 1
            .MontaSet()

            Do While .Retorno = ES_OK

                'verifica quais equipamentos nao fazem parte do mapa
                For w_Aux = 1 To VB6ArrayMethods.UBound6(TbEquipPess, 1)
                    If O_SAU.O_Opcoes.VerifVctoEpi = 1 Then
                        If .CodEquipamento = TbEquipPess(w_Aux).CodEquip Then
                            GoTo prox
                        End If
                    Else
                        If .TipoEquip = TbEquipPess(w_Aux).TipoEquip Then
                            GoTo prox
                        End If
                    End If
                Next w_Aux

                w_li_NumAlunos = VB6ArrayMethods.UBound6(TbEquipPess, 1) + 1
                ReDim Preserve TbEquipPess(w_li_NumAlunos)

                TbEquipPess(w_li_NumAlunos).CodEquip = .CodEquipamento
                TbEquipPess(w_li_NumAlunos).DenomEquip = .DenomEquip
                TbEquipPess(w_li_NumAlunos).TipoEquip = .TipoEquip
                TbEquipPess(w_li_NumAlunos).OrigemEquip = "Individual"
                TbEquipPess(w_li_NumAlunos).Status = 0

                w_li_SitDeslig = .DataEntrega
                If w_li_SitDeslig = "" Then
                    TbEquipPess(w_li_NumAlunos).SitEquip = "Ausente"
                Else
                    w_li_Horas = fVerifVenc(w_li_SitDeslig, .TpValidade, DtAdmPes, .ValidadeEquipamento)
                    If w_li_Horas = 1 Then
                        TbEquipPess(w_li_NumAlunos).SitEquip = "OK"
                    Else
                        TbEquipPess(w_li_NumAlunos).SitEquip = "Vencido"
                    End If

                End If
prox:
                .LeProximo()

            Loop
        End With


        ' Same selection sort as in sMostraGridMpRs: each pass writes the smallest pending
        ' uppercased code or type and marks it with Status 1.
        w_Indice = 1
        For w_Coluna = 1 To VB6ArrayMethods.UBound6(TbEquipPess, 1)

            w_Aux = 0
            For w_li_NumAlunos = 1 To VB6ArrayMethods.UBound6(TbEquipPess, 1)
                If TbEquipPess(w_li_NumAlunos).Status = 0 Then
                    If O_SAU.O_Opcoes.VerifVctoEpi = 1 Then
                        If w_Aux = 0 Then
                            CodTipoAux = UCase(TbEquipPess(w_li_NumAlunos).CodEquip)
                            Indix = w_li_NumAlunos
                            w_Aux = 1
                        Else
                            If UCase(TbEquipPess(w_li_NumAlunos).CodEquip) < CodTipoAux Then
                                CodTipoAux = UCase(TbEquipPess(w_li_NumAlunos).CodEquip)
                                Indix = w_li_NumAlunos
                            End If
                        End If

                    Else
                        If w_Aux = 0 Then
                            CodTipoAux = UCase(TbEquipPess(w_li_NumAlunos).TipoEquip)
                            Indix = w_li_NumAlunos
                            w_Aux = 1
                        Else
                            If UCase(TbEquipPess(w_li_NumAlunos).TipoEquip) < CodTipoAux Then
                                CodTipoAux = UCase(TbEquipPess(w_li_NumAlunos).TipoEquip)
                                Indix = w_li_NumAlunos
                            End If
                        End If


                    End If

                End If
            Next w_li_NumAlunos

            grEquip.Row = w_Indice
            grEquip.Col = 0
            grEquip.ColAlignment(0) = AlignmentSettings.flexAlignLeftBottom
            grEquip.Text = TbEquipPess(Indix).CodEquip

            grEquip.Col = 1
            grEquip.ColAlignment(1) = AlignmentSettings.flexAlignLeftBottom
            grEquip.Text = TbEquipPess(Indix).DenomEquip

            grEquip.Col = 2
            grEquip.ColAlignment(2) = AlignmentSettings.flexAlignLeftBottom
            grEquip.Text = TbEquipPess(Indix).TipoEquip

            grEquip.Col = 3
            grEquip.ColAlignment(3) = AlignmentSettings.flexAlignLeftBottom
            grEquip.Text = oModObj.CR_fGetDescrCarac("TPEQUIP", TbEquipPess(Indix).TipoEquip)

            grEquip.Col = 4
            grEquip.ColAlignment(4) = AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = TbEquipPess(Indix).OrigemEquip

            grEquip.Col = 5
            grEquip.ColAlignment(5) = AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = TbEquipPess(Indix).SitEquip

            TbEquipPess(Indix).Status = 1

            w_Indice = w_Indice + 1

            If w_Indice > (grEquip.Rows - 1) Then
                grEquip.Rows = w_Indice + 1
            End If
        Next w_Coluna

        MousePointer = MousePointerConstants.vbDefault
        Exit Sub

Errorhandler:

        ' A result of 5 resumes at the next statement. Any other result stops the build with the
        ' cursor restored.
        w_li_Erro = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, CStr("Exibição da Tela"))
        If w_li_Erro = 5 Then
            Resume Next
        End If

        MousePointer = MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Returns 1 when the equipment is still valid on the date in txeDtVerif and 0 when it is not.
    ''' The delivery date plus the validity period gives the due date, which is compared as
    ''' yyyy/mm/dd text.
    ''' </summary>
    Private Function fVerifVenc(ByVal dtUltEqp As Object, ByVal pPeriodic As Object, ByVal pdtAdm As Object, ByVal pValidadeEquip As Object) As Object

        Dim dataProx As String

        ' A validity of 0 means the equipment never expires, so the result is 1 without any date
        ' arithmetic.
        If pValidadeEquip = 0 Then
            fVerifVenc = 1
            Exit Function
        End If

        ' A pPeriodic of 1 adds the validity as days; any other value adds it as months.
        If pPeriodic = 1 Then
            dataProx = VB6VariantMethods.DateAdd6("d", pValidadeEquip, dtUltEqp)
        Else
            dataProx = VB6VariantMethods.DateAdd6("m", pValidadeEquip, dtUltEqp)
        End If

        ' Year-first, fixed-width text sorts like dates, so a plain string comparison works. The
        ' result is 1 only when the due date is strictly later: 30 days added to a delivery, with
        ' the check date on that same 30th day, gives equal strings and therefore 0.
        If VB6Methods.Format6(dataProx, "yyyy/mm/dd", 0, 0) > VB6Methods.Format6(txeDtVerif.FormattedText, "yyyy/mm/dd", 0, 0) Then
            fVerifVenc = 1
        Else
            fVerifVenc = 0
        End If

        Exit Function
    End Function
#End Region

End Class
