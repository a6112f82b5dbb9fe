' Lists CIPA records in a grid, loads the chosen one into the edit fields and works out how many
' titular and substitute members it should have from the branch's CNAE and its headcount.
' Form_Load connects oCipa to the login's database, sets up the grid and branch list and calls
' sMostraGrid. A grid click copies the code into txCodCIPA, clears the report options with
' sLimpaTelaRel and calls sMostraDados. sMostraDados uses BuscaNroColaboradores and BuscaDimenCIPA
' for the sizing. The lfLoading and lfFillingGrid flags are set while controls are filled by code,
' and the grid click handler checks lfFillingGrid.
#Region "Option, Imports, ..."
Option Strict Off
Option Explicit On


Imports CR77Lib.o77APIBarraMenu

#End Region

Partial Friend Class f77CIPA_CadastroNewAtual
    Inherits VBLibrary.VB6Form

#Region "Declaracoes do VB6"
	''' <summary>
	''' True only while sMostraGrid fills the grid; grCIPA_Click returns at once while it is set,
	''' because the DoEvents call inside the fill loop can let a click through before the rows are
	''' complete.
	''' </summary>
	Private lfFillingGrid As Boolean
#End Region

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        ' From here on any setup failure is ignored and the next statement runs, so a failing step
        ' leaves the form partly configured rather than raising an error.
        On Error Resume Next
        'Posicionando o Formulário
        Me.Left = 45
        Me.Top = 45
        ' Sets the toolbar buttons with a state code string; sMostraDados switches to a different
        ' code once a record has been loaded.
        Call CRTBAR1.CR_SetBarra("1022201")

        lsUsrPrivInd = o_SAU.o_Priv.CadCipas       'Permissões de Menu
        ' oCipa must exist and have its connection and database type set before sMostraGrid and
        ' sMostraDados call MontaSet on it.
        oCipa = New o77CIPACadastroNew
        'Iniciando Variaveis para Pesquisar Informações
        oCipa.BD = CR77LibLogin.HSIS.BDConexao
        oCipa.TipoBanco = CR77LibLogin.HSIS.BDClasse

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "CIPA's")

        With grCIPA
            .Cols = 2
            ' Row count follows the control height, for example a height of 4600 gives 20 rows, so
            ' the grid starts filled with empty rows.
            .Rows = CDbl(grCIPA.Height / 230)
            .Row = 0
            .Col = 0
            .ColWidth(0) = 1600
            .FixedAlignment(0) = 4

            .Text = "Código"
            .Col = 1
            ' Column 1 takes the width left after column 0 and a 375 margin, for example 6000 -
            ' 1600 - 375 = 4025.
            .ColWidth(1) = grCIPA.Width - grCIPA.ColWidth(0) - 375
            .FixedAlignment(1) = 4

            .Text = "Descricao"
        End With

        ' The form is shown and messages are processed before the branch list and grid are loaded,
        ' so the window is painted while the data is still being read.
        lfLoading = True
        Me.Show()
        VBLibrary.VB6Methods.DoEvents6()

        Call CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 2)
        ' Leaves no branch selected until a record is loaded.
        cbFilial.ListIndex = -1

        'Montando o Grid
        Call sMostraGrid()
        lfLoading = False

    End Sub
    ''' <summary>
    ''' Releases oCipa; errors are ignored so unloading always completes.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        '--
        '-- Descarregando todos os Objetos
        '--------------------------------------
        On Error Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        'oCIPA
        oCipa = Nothing

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from every CIPA of the login's company: TotalSet = True asks MontaSet for
    ''' the whole set, and LeProximo moves to the next record until Retorno is no longer 0.
    ''' </summary>
    Private Sub sMostraGrid()
        Dim liRegistros As Short

        On Error GoTo Trata_Erro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Dropping to 1 row removes all earlier data rows, then the height-based count brings back
        ' empty rows.
        grCIPA.Rows = 1
        grCIPA.Rows = CDbl(grCIPA.Height / 230)

        lfFillingGrid = True
        With oCipa
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa

            '--
            '-- Montando SET
            '--------------------------------------
            .TotalSet = True
            Call .MontaSet()
            '--------------------------------------

            If .Retorno = 0 Then
                liRegistros = 1   'Começa na 1 por causa dos Nomes das Colunas
                Do While .Retorno = 0
                    grCIPA.Row = liRegistros
                    grCIPA.Col = 0
                    grCIPA.ColAlignment(0) = 5
                    grCIPA.Text = .CodCIPA

                    grCIPA.Col = 1
                    grCIPA.ColAlignment(1) = 2
                    grCIPA.Text = .Denominacao

                    liRegistros = liRegistros + 1
                    ' Grows the grid one row at a time once the data reaches the last row: with 20
                    ' rows, after filling row 19 liRegistros is 20, which is above 19, so Rows
                    ' becomes 21.
                    If liRegistros > grCIPA.Rows - 1 Then
                        grCIPA.Rows = liRegistros + 1
                    End If

                    Call .LeProximo()
                    VBLibrary.VB6Methods.DoEvents6()
                Loop
            End If
        End With

' Reached both after a normal fill and after an error, so the fill flag and the pointer are always
' reset.
Trata_Sai:
        lfFillingGrid = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume Trata_Sai

    End Sub
    ''' <summary>
    ''' Loads the record whose code is in txCodCIPA (TotalSet = False selects a single record) into
    ''' the edit fields. It then computes headcount and required sizing and warns when the CNAE is
    ''' not found or when registered members are fewer than required. The edit frame and the child
    ''' buttons are only enabled when the record exists.
    ''' </summary>
    Private Sub sMostraDados()
        Dim liNroSuplente As Integer
        Dim liNroTitular As Integer
        Dim liNroSuplenteCipa As Integer
        Dim liNroTitularCipa As Integer
        Dim lsGrupo As String = ""      'MsgBox

        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        lfLoading = True 'Não disparar eventos do grid

        With oCipa
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodCIPA = txCodCIPA.Text

            '--------------------------------------
            .TotalSet = False
            Call .MontaSet()
            '--------------------------------------

            If .Retorno = 0 Then
                'Carregar Campos
                txDescricao.Text = .Denominacao
                ' A branch number of 0 or less clears the combo instead of selecting an entry.
                If .NroFilial > 0 Then
                    CRObsoletas.CR_sSetCbFilial(.NroFilial, cbFilial)
                Else
                    cbFilial.ListIndex = -1
                End If

                txCodLotac.Text = .CodLotacao
                lblLotacao.Caption = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, txCodLotac.Text)

                txeDataInicio.Text = .DataInicio
                txeDataFim.Text = .DataFim
                txtDataVotacao.Text = .DataVotacao

                txCodAnteriorCIPA.Text = .CodAnteriorCIPA
                lblNomAnteriorCIPA.Caption = CR77Lib.oModObj.CR_f77GetNomeCIPA(.CodEmpresa, .CodAnteriorCIPA)

                txVotosBrancos.Text = .VotosBrancos
                txVotosNulos.Text = .VotosNulos

                txtNroColaboradores.Text = BuscaNroColaboradores(.CodEmpresa, .NroFilial, txCodLotac.Text)

                ' The CNAE is read from the branch settings with code 40, then used as the key
                ' into the CIPA dimension tables.
                TxtCnae.Text = CR77Lib.oModObj.CR_fPesqPrFil(VBLibrary.VB6SpecialMethods.ByVal6(.NroFilial), 40)
                ' Results come back through the ByRef arguments; lsGrupo starts as "" and the
                ' counts start at 0, so they keep those values when no dimension row matches.
                BuscaDimenCIPA(CR77LibLogin.HSIS.CodEmpresa, VBLibrary.VB6SpecialMethods.ByVal6(txCodCIPA.Text), VBLibrary.VB6SpecialMethods.ByVal6(TxtCnae.Text), CInt(VBLibrary.VB6SpecialMethods.ByVal6(txtNroColaboradores.Text)), liNroSuplente, liNroTitular, lsGrupo, liNroTitularCipa, liNroSuplenteCipa)
                TxtGrupoCipa.Text = lsGrupo
                txtNroTitulares.Text = liNroTitular
                txtNroSuplentes.Text = liNroSuplente

                If lsGrupo = "" Then
                    Call VBLibrary.VB6Methods.MsgBox6("ATENÇÃO - O código CNAE não foi encontrado, o cálculo de dimensionamento da CIPA pode não estar correto!", MsgBoxStyle.Information)
                End If
                ' The shortfall check runs only when a voting date is set and already past. For
                ' example, 4 required titulars with 3 registered gives a shortfall of 1 titular.
                If .DataVotacao.Equals("") = False AndAlso Today > .DataVotacao Then
                    If (liNroSuplenteCipa < liNroSuplente) Then
                        Call VBLibrary.VB6Methods.MsgBox6("O cadastro de Membros da CIPA está com defasagem de " & CStr(liNroSuplente - liNroSuplenteCipa) & " Suplente(s)!", MsgBoxStyle.Information)
                    End If
                    If (liNroTitularCipa < liNroTitular) Then
                        Call VBLibrary.VB6Methods.MsgBox6("O cadastro de Membros da CIPA está com defasagem de " & CStr(liNroTitular - liNroTitularCipa) & " Titular(es)!", MsgBoxStyle.Information)
                    End If
                End If
            Else
                ' On a missing record nothing below runs, so the edit frame, buttons and toolbar
                ' keep their previous state.
                GoTo Trata_Sai
            End If

        End With

        liModoEdicao = 0
        With frEdicao
            .Caption = "Edição"
            .Enabled = True
        End With
        '--------------------------------------

        txCodCIPA.Enabled = False

        ' Enables the same set of buttons that sLimpaTela disables, so they stay usable only while
        ' a record is loaded.
        cmdMembros.Enabled = True
        cmdCandidatos.Enabled = True
        cmdCronograma.Enabled = True
        cmdComiEle.Enabled = True
        cmdAtividades.Enabled = True
        cmdReuOrd.Enabled = True
        cmdPresenca.Enabled = True
        cmdAtaOrd.Enabled = True
        cmdAtaExtraOrd.Enabled = True
        cmdSipat.Enabled = True

        frmRel1.Enabled = True
        frmRel2.Enabled = True

        Call CRTBAR1.CR_SetBarra("2012101")      'Habilita todos os Botões da Tool Bar

Trata_Sai:
        lfLoading = False 'oK 
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume Trata_Sai

    End Sub
    ''' <summary>
    ''' Undoes what sMostraDados sets: it empties the edit fields, disables the edit frame and all
    ''' child-screen and report buttons, and resets liModoEdicao to 0.
    ''' </summary>
    Private Sub sLimpaTela()

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error GoTo Trata_Erro

        frEdicao.Caption = "<>"
        frEdicao.Enabled = False
        txCodCIPA.Text = ""

        txDescricao.Text = ""

        cbFilial.ListIndex = -1
        txCodLotac.Text = ""
        lblLotacao.Caption = ""

        txeDataInicio.Text = ""
        txeDataFim.Text = ""
        txtDataVotacao.Text = ""
        txCodAnteriorCIPA.Text = ""
        lblNomAnteriorCIPA.Caption = ""

        txVotosBrancos.Text = ""
        txVotosNulos.Text = ""

        txtEleicao.Text = "" 'Novo

        liModoEdicao = 0
        cmdCandidatos.Enabled = False
        cmdMembros.Enabled = False
        cmdCronograma.Enabled = False
        cmdComiEle.Enabled = False
        cmdAtividades.Enabled = False
        cmdReuOrd.Enabled = False
        cmdPresenca.Enabled = False
        cmdAtaOrd.Enabled = False
        cmdAtaExtraOrd.Enabled = False
        cmdSipat.Enabled = False
        frmRel1.Enabled = False
        frmRel2.Enabled = False

        TxtCnae.Text = ""
        TxtGrupoCipa.Text = ""
        txtNroSuplentes.Text = ""
        txtNroTitulares.Text = ""
        txtNroColaboradores.Text = ""

Trata_Sai:
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume Trata_Sai

    End Sub
    
    ''' <summary>
    ''' Rebuilds the SAU_CIPA_COLABORADORES rows for the company and O_SAU.P_cipCodCIPA. It first
    ''' deletes the existing rows, then selects each distinct natural person with a registration
    ''' whose last situation is not '3'. A person is inserted only when no vacation and no leave
    ''' record covers the voting date.
    ''' </summary>
    Private Sub pListaColaboradores()
        Dim RecsetAfast As ADODB.Recordset
        Dim RecsetAux As ADODB.Recordset
        Dim lsCmd As String
        Dim liBool As Boolean

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error GoTo Trata_Erro

        lsCmd = ""
        ' Deleting first means that running it again replaces the list instead of adding
        ' duplicates.
        lsCmd = lsCmd & " DELETE FROM SAU_CIPA_COLABORADORES "
        lsCmd = lsCmd & " WHERE cclCodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
        lsCmd = lsCmd & " AND cclCodCIPA = '" & Replace(O_SAU.P_cipCodCIPA, "'", "''") & "'"
        RecsetAfast = CR77LibLogin.HSIS.BDConexao.Execute(lsCmd, , 0)

        'LISTAR PARA CADA COLABORADOR, VERIFICAR SE ELE ESTA EM GOZO DE FERIAS OU AFASTADO
        'MONTA O REC ATE DE ACORDO COM OS PARAMETROS
        lsCmd = ""
        lsCmd = lsCmd & " SELECT distinct mteCodPessoa "
        lsCmd = lsCmd & " FROM MATRICULA_EXTERNA , PESSOA_FUNC  , PESSOA_FIS_FUNC  , PESSOA_PESS , TIPO_PESSOA"
        lsCmd = lsCmd & " WHERE mteCodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
        lsCmd = lsCmd & " AND mteCodPessoa = pfuCodPessoa "
        lsCmd = lsCmd & " AND mteCodPessoa = pffCodPessoa "
        lsCmd = lsCmd & " AND mteCodPessoa = pesCodpessoa "
        lsCmd = lsCmd & " AND tppCodTipoPessoa = pesTipoPessoa "

        ' Lotação and branch filters are added only when the fields hold text; empty fields widen
        ' the selection to the whole company.
        If Me.txCodLotac.Text <> "" Then
            lsCmd = lsCmd & " AND pfuCodLotacao = '" & Replace(Me.txCodLotac.Text, "'", "''") & "'"
        End If

        If Me.cbFilial.Text <> "" Then
            ' The filter uses iNroFilial, not the combo text; the combo text only decides whether
            ' the filter is added.
            lsCmd = lsCmd & " AND mteNroFilial = " & iNroFilial
        End If

        lsCmd = lsCmd & " AND mteultsituacao <> '3' "
        lsCmd = lsCmd & " AND tppPesFisCadastro = 1 " 'so sai pessoas fisicas

        RecsetAfast = CR77LibLogin.HSIS.BDConexao.Execute(lsCmd, , 0)
        Do While RecsetAfast.EOF = False
            liBool = True


            '------------------------------------------------
            'Verifica se a pessoa está em gozo de férias
            lsCmd = ""
            ' The person code is placed without quotes, so it is compared as a number.
            lsCmd = lsCmd & " select * from HIST_FERIAS_GOZO WHERE HFGCODPESSOA = " & RecsetAfast.Fields("mteCodPessoa").Value
            ' Both bounds are inclusive: a vacation from the 1st to the 15th with voting on the
            ' 15th still excludes the person.
            lsCmd = lsCmd & " AND hfgInicUsofruicao <= " & CR77Lib.oLib.CR_fFormatData(Me.txtDataVotacao.FormattedText, CR77LibLogin.HSIS.BDClasse)
            lsCmd = lsCmd & " AND hfgFimUsofruicao >= " & CR77Lib.oLib.CR_fFormatData(Me.txtDataVotacao.FormattedText, CR77LibLogin.HSIS.BDClasse)
            RecsetAux = CR77LibLogin.HSIS.BDConexao.Execute(lsCmd, , 0)
            ' Any matching row marks the person as not eligible; the vacation and leave checks can
            ' only clear liBool, never set it back.
            If RecsetAux.EOF = False Then liBool = False
            RecsetAux.Close()
            RecsetAux = Nothing


            '------------------------------------------------
            'Verifica se esta de afastado na data
            lsCmd = ""
            lsCmd = lsCmd & " select * from HIST_AFASTAMENTO WHERE HafCODPESSOA = " & RecsetAfast.Fields("mteCodPessoa").Value
            lsCmd = lsCmd & " AND hafDataInicioAfast <= " & CR77Lib.oLib.CR_fFormatData(Me.txtDataVotacao.FormattedText, CR77LibLogin.HSIS.BDClasse)
            lsCmd = lsCmd & " AND hafDataRetorno >= " & CR77Lib.oLib.CR_fFormatData(Me.txtDataVotacao.FormattedText, CR77LibLogin.HSIS.BDClasse)
            RecsetAux = CR77LibLogin.HSIS.BDConexao.Execute(lsCmd, , 0)
            If RecsetAux.EOF = False Then liBool = False
            RecsetAux.Close()
            RecsetAux = Nothing


            If liBool Then
                lsCmd = ""
                lsCmd = lsCmd & " INSERT INTO SAU_CIPA_COLABORADORES (cclCodEmpresa, cclCodCIPA, cclCodPessoa) VALUES ( "
                lsCmd = lsCmd & "'" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "', "
                lsCmd = lsCmd & "'" & Replace(O_SAU.P_cipCodCIPA, "'", "''") & "', "
                lsCmd = lsCmd & RecsetAfast.Fields("mteCodPessoa").Value & ") "
                CR77LibLogin.HSIS.BDConexao.Execute(lsCmd, , -1)
            End If

            RecsetAfast.MoveNext()
        Loop
        RecsetAfast.Close()
        RecsetAfast = Nothing

Trata_Sai:
        ' After an error the main recordset may still be open, so it is closed here before
        ' leaving.
        If Not RecsetAfast Is Nothing AndAlso RecsetAfast.State = ADODB.ObjectStateEnum.adStateOpen Then RecsetAfast.Close()
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume Trata_Sai
        Resume

    End Sub
    ''' <summary>
    ''' Clears the report inputs, hides the report frames and resets the opGestaoCipa options 0 to
    ''' 6. The opProcEleitoral options 1 to 10 are reset only when SomenteCampos is False.
    ''' txtOcorrencia goes back to "NÃO HOUVE" instead of being emptied.
    ''' </summary>
    Private Sub sLimpaTelaRel(ByRef SomenteCampos As Boolean)
        Dim liForm As Integer

        txtDataReuOrd.Text = ""
        txtDataEditalComissao.Text = ""
        txtDataInsc.Text = ""
        txtDataAta.Text = ""
        txtTreinamento.Text = ""
        txtHrIni.Text = ""
        txtHrFim.Text = ""
        txtdataFicha.Text = ""
        txtIniFicha.Text = ""
        txtFimFicha.Text = ""
        txtLocalEleicao.Text = ""
        txtDataConvocacao.Text = ""
        txtHrconvocacao.Text = ""
        txtEleicao.Text = ""
        txtOcorrencia.Text = "NÃO HOUVE"
        txtPresenca.Text = ""

        frm1.Visible = False
        frm2.Visible = False
        frm3.Visible = False
        frm4.Visible = False
        frm5.Visible = False
        frm6.Visible = False
        frm7.Enabled = False
        lblDataReu.Enabled = False
        txtDataReuOrd.Enabled = False

        For liForm = 0 To 6
            opGestaoCipa(liForm).Value = False
        Next

        If SomenteCampos = False Then
            For liForm = 1 To 10
                opProcEleitoral(liForm).Value = False
            Next
        End If
    End Sub

    Private Sub grCIPA_Click() Handles grCIPA.Click
        ' Ignores clicks while sMostraGrid is still filling rows.
        If lfFillingGrid Then Exit Sub
        With grCIPA
            ' Selecting column 0 makes .Text return the code cell of the clicked row.
            .Col = 0
            ' An empty row, such as one of the blank rows added by the height-based row count,
            ' runs the toolbar search button instead of loading a record.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbPesquisar) 'Pesquisar'
                Exit Sub
            End If

            txCodCIPA.Text = .Text
            Call sLimpaTelaRel(False)
            Call sMostraDados()
        End With

    End Sub
    '--------------------------------------------------------------------------------
    '-- Funcao para Buscar numero de Colaboradores Ativos
    '--------------------------------------------------------------------------------
    Private Function BuscaNroColaboradores(ByVal pCodEmpresa As String, _
    ByVal pNroFilial As Short, ByVal pCodLotacao As String) As Integer
        Dim plsCmd As String
        Dim RecsetAux As ADODB.Recordset

        On Error GoTo Trata_Erro

        ' Counts active registrations (last situation not '3') of the company and branch whose
        ' person type has tppESTpRegimeTrab = 1, optionally limited to one lotação. It returns 0
        ' when there is no row, a NULL count or an error, because the value is set to 0 before the
        ' query runs.
        BuscaNroColaboradores = 0
        plsCmd = ""
        plsCmd = plsCmd & " SELECT count(MTE.mteCodPessoa)  as registros "
        plsCmd = plsCmd & " FROM matricula_externa MTE, PESSOA_PESS PP, TIPO_PESSOA TP, PESSOA_FUNC PF "
        plsCmd = plsCmd & " WHERE mte.mteUltSituacao <> '3'"
        plsCmd = plsCmd & " AND mte.mteCodEmpresa = '" & Replace(pCodEmpresa, "'", "''") & "'"
        plsCmd = plsCmd & " AND mte.mteNroFilial = " & pNroFilial
        plsCmd = plsCmd & " AND PP.pesCodPessoa = MTE.mteCodPessoa "
        plsCmd = plsCmd & " AND TP.tppCodTipoPessoa = PP.pesTipoPessoa "
        plsCmd = plsCmd & " AND PF.pfuCodPessoa = MTE.mteCodPessoa "
        plsCmd = plsCmd & " AND TP.tppESTpRegimeTrab = 1 "
        If pCodLotacao <> "" Then
            ' The lotação is trimmed here, while pListaColaboradores compares it untrimmed.
            plsCmd = plsCmd & " AND pfuCodLotacao = '" & Replace(Trim(pCodLotacao), "'", "''") & "' "
        End If

        RecsetAux = CR77LibLogin.HSIS.BDConexao.Execute(plsCmd, , 0)

        If RecsetAux.EOF Then
            BuscaNroColaboradores = 0
        Else
            BuscaNroColaboradores = CInt(If(IsDBNull(RecsetAux.Fields("registros").Value), 0, RecsetAux.Fields("registros").Value))
        End If

        If Not RecsetAux Is Nothing Then RecsetAux.Close()
        RecsetAux = Nothing
        Exit Function

Trata_Erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        Exit Function
    End Function
    ''' <summary>
    ''' Finds the dimension row of the CNAE's group whose headcount range covers pNroColaboradores
    ''' and returns its titular and substitute counts and the group code. Above 10000 people it adds
    ''' a per-step increment to those counts. It also returns how many titular and substitute
    ''' members are already registered for the CIPA, all through ByRef arguments.
    ''' </summary>
    Private Sub BuscaDimenCIPA(ByRef pCodEmpresa As String, _
  ByRef pCodCipa As String, ByRef pCNAE As String, _
  ByRef pNroColaboradores As Integer, _
  ByRef pNroSuplente As Integer, _
  ByRef pNroTitular As Integer, _
  ByRef pGrupo As String, ByRef pNroTitularCipa As Integer, _
  ByRef pNroSuplenteCipa As Integer)
        Dim plsCmd As String
        Dim RecsetAux As ADODB.Recordset
        Dim i As Short
        Dim liGrupoFaixa As Integer
        Dim liGrupoVariacao As Integer
        Dim liDimNroSuplente As Integer
        Dim liDimNroEfetivo As Integer
        Dim lsFaltasCNAE As Integer = 10000

        On Error GoTo Trata_Erro

        plsCmd = ""
        plsCmd = plsCmd & " SELECT SCD.* FROM SAU_CIPA_DIMEN SCD "
        plsCmd = plsCmd & " INNER JOIN SAU_CIPA_GRUPO    SCG ON SCG.grpCodgRUPO = SCD.dimCodGrupo "
        plsCmd = plsCmd & " WHERE SCG.grpCodCNAE = '" & Replace(pCNAE, "'", "''") & "'"
        plsCmd = plsCmd & " AND SCD.dimFaixaIni <= " & pNroColaboradores
        ' The range check is capped at 10000: for 12500 people the query asks for dimFaixaIni <=
        ' 12500 and dimFaixaFim >= 10000, which finds the top band.
        If pNroColaboradores > lsFaltasCNAE Then
            plsCmd = plsCmd & " AND SCD.dimFaixaFim >= " & lsFaltasCNAE
        Else
            plsCmd = plsCmd & " AND SCD.dimFaixaFim >= " & pNroColaboradores
        End If

        RecsetAux = CR77LibLogin.HSIS.BDConexao.Execute(plsCmd, , 0)

        ' When no band matches, the sizing outputs keep the values passed in, and the caller's
        ' empty group triggers the CNAE warning.
        If Not RecsetAux.EOF Then
            pNroSuplente = RecsetAux.Fields("dimNroSuplente").Value
            pNroTitular = RecsetAux.Fields("dimNroEfetivo").Value
            pGrupo = RecsetAux.Fields("dimCodGrupo").Value
            liGrupoFaixa = RecsetAux.Fields("dimNroGrupoFaixa").Value

            Call RecsetAux.Close()
            RecsetAux = Nothing
            If pNroColaboradores > lsFaltasCNAE Then
                '- Buscando nro grupo faixa

                plsCmd = ""
                plsCmd = plsCmd & " SELECT * FROM SAU_CIPA_DIMEN  "
                plsCmd = plsCmd & " WHERE dimCodGrupo = '" & Replace(pGrupo, "'", "''") & "'"
                ' Sorting by dimNroFaixa descending makes the first row the group's highest band;
                ' its dimNroGrupoFaixa is the step size and its counts are the increment per step.
                plsCmd = plsCmd & " ORDER BY dimNroFaixa DESC "
                RecsetAux = CR77LibLogin.HSIS.BDConexao.Execute(plsCmd, , 0)

                If Not RecsetAux.EOF Then

                    liGrupoFaixa = RecsetAux.Fields("dimNroGrupoFaixa").Value
                    ' Number of whole steps above 10000: with a step of 2500, 16000 people gives
                    ' Int(6000 / 2500) = 2. For 10001 people this gives 0, which the next line
                    ' raises to 1, so any headcount above 10000 adds at least one increment.
                    liGrupoVariacao = Int((pNroColaboradores - lsFaltasCNAE) / liGrupoFaixa)

                    If liGrupoVariacao < 1 Then liGrupoVariacao = 1
                    liDimNroSuplente = RecsetAux.Fields("dimNroSuplente").Value
                    liDimNroEfetivo = RecsetAux.Fields("dimNroEfetivo").Value

                    ' Example: base 8 titulars, an increment of 2 and 2 steps give 8 + 2 * 2 = 12
                    ' titulars.
                    pNroSuplente = pNroSuplente + (liDimNroSuplente * liGrupoVariacao)
                    pNroTitular = pNroTitular + (liDimNroEfetivo * liGrupoVariacao)
                End If

                Call RecsetAux.Close()
                RecsetAux = Nothing
            End If
        End If

        'Busca Número de Titulares e Suplentes da CIPA
        For i = 1 To 2
            ' The first pass counts titular members (types 1 or 3) and the second pass counts
            ' substitute members (types 2 or 4).
            plsCmd = ""
            plsCmd = plsCmd & " SELECT count(*) as registros FROM SAU_CIPA_MEMBRO "
            plsCmd = plsCmd & " WHERE cipCodEmpresa = '" & Replace(pCodEmpresa, "'", "''") & "' "
            plsCmd = plsCmd & " AND cipCodCIPA = '" & Replace(pCodCipa, "'", "''") & "' "
            If i = 1 Then
                'titular         
                plsCmd = plsCmd & " AND (cipESTipoMembro = 1 OR cipESTipoMembro = 3) "
            Else
                'suplente        
                plsCmd = plsCmd & " AND (cipESTipoMembro = 2 OR cipESTipoMembro = 4) "
            End If

            ' RecsetAux is Nothing on the first pass after the sizing queries, so this only closes
            ' the count from the previous pass.
            If Not RecsetAux Is Nothing Then RecsetAux.Close()
            RecsetAux = CR77LibLogin.HSIS.BDConexao.Execute(plsCmd, , 0)

            If Not RecsetAux.EOF Then
                If i = 1 Then
                    pNroTitularCipa = CInt(RecsetAux.Fields("registros").Value)
                Else
                    pNroSuplenteCipa = CInt(RecsetAux.Fields("registros").Value)
                End If
            End If

        Next i
        If Not RecsetAux Is Nothing Then RecsetAux.Close()
        RecsetAux = Nothing
        Exit Sub

Trata_Erro:
        ' On error the ByRef outputs keep whatever was assigned before the failure.
        i = CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
    End Sub

    ''' <summary>
    ''' Clears the report inputs and the election-process options, then treats options 0 to 2 and
    ''' options 3 to 6 as two exclusive groups. Choosing one of 3 to 6 clears 0 to 2 and enables
    ''' frm7 and the meeting-date field, and choosing 0 to 2 does the reverse.
    ''' </summary>
    Private Sub opGestaoCipa_Click(ByRef Index As Short)

        Dim liForm As Integer

        txtDataReuOrd.Text = ""
        txtDataEditalComissao.Text = ""
        txtDataInsc.Text = ""
        txtDataAta.Text = ""
        txtTreinamento.Text = ""
        txtHrIni.Text = ""
        txtHrFim.Text = ""
        txtdataFicha.Text = ""
        txtIniFicha.Text = ""
        txtFimFicha.Text = ""
        txtLocalEleicao.Text = ""
        txtDataConvocacao.Text = ""
        txtHrconvocacao.Text = ""
        txtEleicao.Text = ""
        txtOcorrencia.Text = "NÃO HOUVE"
        txtPresenca.Text = ""

        frm1.Visible = False
        frm2.Visible = False
        frm3.Visible = False
        frm4.Visible = False
        frm5.Visible = False
        frm6.Visible = False
        frm7.Enabled = False
        lblDataReu.Enabled = False
        txtDataReuOrd.Enabled = False

        For liForm = 1 To 10
            opProcEleitoral(liForm).Value = False
        Next

        If Index = 0 Or Index = 1 Or Index = 2 Then
            opGestaoCipa(3).Value = False
            opGestaoCipa(4).Value = False
            opGestaoCipa(5).Value = False
            opGestaoCipa(6).Value = False

            frm7.Enabled = False
            lblDataReu.Enabled = False
            txtDataReuOrd.Enabled = False
        Else
            opGestaoCipa(0).Value = False
            opGestaoCipa(1).Value = False
            opGestaoCipa(2).Value = False
            frm7.Enabled = True
            lblDataReu.Enabled = True
            txtDataReuOrd.Enabled = True
        End If

    End Sub

    
End Class
