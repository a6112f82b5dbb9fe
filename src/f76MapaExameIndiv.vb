' Lists, in a tree, the people of the chosen person type and branch, each with the medical exams
' mapped to them, and lets the user include, edit, delete and print those mappings. Rows are
' fetched in blocks, either from a starting registration number or by name. Before each fetch by
' registration, fSetMatriculas prepares the start in txMatrInicial, and then o_CarregaMatriculas
' rebuilds the tree from oSauExIn's record set. Clicking an exam node parses its Tag into the
' globals S_seiTipoExame, S_seiCodExame and S_seiCodPessoa, which sExclui reads. lfLoading keeps
' the events raised during Form_Load from starting extra reloads.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class f76MapaExameIndiv
	Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Filled in cbTpPess_Click to look up the grouping and person-kind globals for the chosen
    ''' type.
    ''' </summary>
    Private oTpPess As New oTipoPessoa
	''' <summary>
	''' True only while Form_Load runs; the click handlers test it to skip reloads and focus
	''' changes.
	''' </summary>
	Private lfLoading As Boolean
	Private lfTbVz As Short
	''' <summary>
	''' 0 stands for "TODAS" (all branches); it is passed both to the list set and to
	''' CR_fGetMatrInicial.
	''' </summary>
	Private liNroFilial As Short
    ''' <summary>
    ''' Only read on focus of the branch and type combos, where any nonzero value shows message 202
    ''' without blocking the change.
    ''' </summary>
    Private iOperIncl As Short 'Em que Operação (Inclusão/Alteração) esta Filial foi selecionada
	''' <summary>
	''' Set by optBusca_Click from the chosen option. In fSetMatriculas, 0 restarts from the first
	''' registration, 1 continues after llMatrF and 2 keeps the typed start.
	''' </summary>
	Private liModoBusca As Short 'De que modo está se pretendendo buscar no BD (0=proximo, 1=anterior, 2=Filial+Matr)
	''' <summary>
	''' Reset to 0 at the start of every load, so after an empty load the next block starts at 1.
	''' </summary>
	Private llMatrF As Integer 'Ultima matricula num bloco buscado conhecida (a mais alta)
	
	''' <summary>
	''' Set by SSTab1_Click: tab 1 gives 0 and tab 2 gives 1; other tabs leave it unchanged.
	''' </summary>
	Private iTipoBusca As Short  'Tipo de busca a efetuar  (0=Por Matr, 1= Por Nome)
	Private iModoNome As Short  'Modo da Busca de Nomes (0=Iniciando por, 1=Conténdo)
	Private LWMatrItem As VBLibrary.VB6Node
	
	''' <summary>
	''' Holds the result of the error handler in o_CarregaMatriculas.
	''' </summary>
	Private x As Short
    ''' <summary>
    ''' Key of the current person node, "P" plus CodPessoa; each exam node is added under it.
    ''' </summary>
    Private K As String = "" 'Key do Item
    Private l As String = "" 'Labels
    ''' <summary>
    ''' Supplies the rows for the tree and performs one of the two deletes in sExclui.
    ''' </summary>
    Private oSauExIn As New oSauExmIndiv
    ''' <summary>
    ''' Deleted together with oSauExIn in sExclui, for the same person and exam.
    ''' </summary>
    Private oSauExPIn As New oSauExmPerIndiv
    Private lsUsrPrivInd As String = ""

	''' <summary>
	''' Rebuilds the tree under a root keyed "R". Person nodes are keyed "P&lt;CodPessoa&gt;" and
	''' exam nodes "P&lt;CodPessoa&gt;@&lt;CodExame&gt;", and each exam Tag has the form
	''' "%tipo@codigo$pessoa". A new person node opens whenever CodPessoa differs from the previous
	''' row, so each person's rows must be adjacent in the set.
	''' </summary>
	Private Sub o_CarregaMatriculas()
        Dim liOrdem As Short
        ' Starts at 0, so the first row opens a person node unless its CodPessoa is 0.
        Dim lCodMatr As Integer ' Codigo da matricula do indivíduo em processamento
        Dim lKey As String = ""
        Dim lMKey As String = ""

        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With LWMatr
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDISaude.ImageList1
            ' Every person node is added as a child of this root.
            LWMatrItem = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "R", cbTpPess.Text, 0, 0)
            LWMatrItem.Image = 14
            LWMatrItem.Expanded = True
        End With
        'Limpa faixas exibidas
        lblArgIni.Caption = ""
        lblFxMatr.Caption = ""
        'Loop para montar Lista
        llMatrF = 0
        With oSauExIn
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = liNroFilial
            .CodAgrupMatr = P_seiCodAgrupMatr
            ' OrdemSet is 1 when the first ordering option is chosen and 2 otherwise.
            .OrdemSet = If(opOrdem(0).Value, 1, 2)

            ' The set is opened without a row limit (0); the loop below cuts the block after the
            ' last person's exams.
            If iTipoBusca = 0 Then 'Por Matricula

                .NroMatrExterno = txMatrInicial.Text
                .MontaSetEsp(0, liModoBusca, CR77Lib.P_EmpExMed)

            Else

                .MontaSetAlfa(0, txArgumento.Text, iModoNome, CR77Lib.P_EmpExMed)

            End If

            ' A set that fails or is empty leaves only the root node and the cleared labels.
            If .Retorno Then
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If

            lblArgIni.Caption = VB.Left(.NomeExtenso, 10) & " --> "

        End With

        l = ""

        liOrdem = 1
        ' Rows arrive one per person and exam, so liOrdem counts rows, not people. With a block of
        ' 100, at least 100 rows are read, and the last person's remaining exams are read too. A
        ' block of 0 or a blank box still shows the first person, because the test comes after it.
        Do
            If oSauExIn.CodPessoa <> lCodMatr Then
                K = "P" & CStr(oSauExIn.CodPessoa)
                LWMatrItem = LWMatr.Nodes.Add("R", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, K, CStr(oSauExIn.NroMatrExterno) & " - " & oSauExIn.NomeExtenso, 0, 0)
                LWMatrItem.Tag = CStr(oSauExIn.CodPessoa)
                LWMatrItem.Image = 12
                LWMatrItem.Expanded = True
                l = VB.Left(oSauExIn.NomeExtenso, 10)
                ' Keeps the highest registration seen rather than the last one, so fSetMatriculas
                ' mode 1 can start the next block after it whatever the ordering.
                If oSauExIn.NroMatrExterno > llMatrF Then
                    llMatrF = oSauExIn.NroMatrExterno
                End If
                lCodMatr = oSauExIn.CodPessoa
            End If

            ' A row with an empty exam code gives only the person node, with no exam child.
            If oSauExIn.CodExameMedico <> "" Then
                lMKey = K
                lKey = lMKey & "@" & oSauExIn.CodExameMedico
                LWMatrItem = LWMatr.Nodes.Add(lMKey, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, lKey, oSauExIn.CodExameMedico & "  -  " & oSauExIn.DenomExame, 0, 0)
                ' Example: TipoExame 2, exam "AUD" and person 57 give "%2@AUD$57", which
                ' LWMatr_NodeClick splits back into the three globals.
                LWMatrItem.Tag = "%" & oSauExIn.TipoExame & "@" & oSauExIn.CodExameMedico & "$" & oSauExIn.CodPessoa
                LWMatrItem.Image = 6
                LWMatrItem.Expanded = True
            End If

            ' Advances to the next row. The row read when the loop stops belongs to a new person
            ' and is not added.
            oSauExIn.LeProximo()

            liOrdem = liOrdem + 1
            If oSauExIn.Retorno Then Exit Do
            If liOrdem > VB.Val(txQuantos.Text) And oSauExIn.CodPessoa <> lCodMatr Then Exit Do 'Limita à qtde que pode ser mostrada por vez

        Loop

        lblArgIni.Caption &= l

        'Emite Matricula Final
        lblFxMatr.Caption = VBLibrary.VB6Methods.Format6(txMatrInicial.Text, "000000000#", 0, 0) & " --> " & VBLibrary.VB6Methods.Format6(llMatrF, "000000000#", 0, 0)

        'Põe o Cursor no 1o. Nó de Matrícula
        If LWMatr.Nodes.Count > 2 Then LWMatr.SelectedItem = LWMatr.Nodes.Item(3)

        ' Skipped while Form_Load runs.
        If Not lfLoading Then LWMatr.SetFocus()

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        ' A result of 5 resumes at the next statement; any other result ends the load with the
        ' tree as far as it was built.
        x = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Monta Lista Matrículas")
        If x = 5 Then
            Resume Next
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

    End Sub
	
	''' <summary>
	''' Sets txMatrInicial before a block fetch and returns False, leaving the tree as it is, when
	''' no first registration can be found or the typed start is invalid.
	''' </summary>
	Private Function fSetMatriculas(ByVal pModo As Short) As Boolean
		
		' A non-numeric block size becomes 100; this change also reaches txQuantos_Change, which
		' saves it to the registry.
		If Not VBLibrary.VB6Methods.IsNumeric6(txQuantos.Text) Then txQuantos.Text = CStr(100)
        Dim liRetorno As Integer
		
		If txMatrInicial.Text = "" Then 'garante que o arquivo nunca venha vazio
			' When P_InsNumMatr is 1 the first branch argument is 0 instead of the branch; a
			' negative result means failure.
			liRetorno = oModObj.CR_fGetMatrInicial(HSIS.CodEmpresa, If(P_InsNumMatr <> 1, liNroFilial, 0), liNroFilial, P_seiCodAgrupMatr, 0, True)
			If liRetorno < 0 Then
				fSetMatriculas = False
				Exit Function
			End If
            txMatrInicial.Text = CStr(liRetorno)
		End If
		
		'Verifica se é numerico
		If Not VBLibrary.VB6Methods.IsNumeric6(txMatrInicial.Text) Then
			oErr.CR_Msg(168, 16, "Crítica")
			fSetMatriculas = False
		ElseIf Val(txMatrInicial.Text) > 2147483647# Then 'Máx. Matr = 2^31 - 1
			oErr.CR_Msg(466, 16, "Crítica")
			fSetMatriculas = False
		Else
			' In mode 0 the first registration is fetched again, even when the blank case above
			' has just filled it.
			If pModo = 0 Then
				liRetorno = oModObj.CR_fGetMatrInicial(HSIS.CodEmpresa, If(P_InsNumMatr <> 1, liNroFilial, 0), liNroFilial, P_seiCodAgrupMatr, 0, True)
				If liRetorno < 0 Then
					fSetMatriculas = False
					Exit Function
				End If
                txMatrInicial.Text = CStr(liRetorno)
			ElseIf pModo = 1 Then 'Próximo bloco
				' Example: if the last block reached 4520, the next block starts at 4521.
				txMatrInicial.Text = CStr(llMatrF + 1)
			End If
            fSetMatriculas = True
		End If
		
	End Function
	
	
	''' <summary>
	''' Any text other than "TODAS" is read by Val up to its first non-digit, so "3 - Centro" gives
	''' branch 3.
	''' </summary>
	Private Sub cbFilial_Click() Handles cbFilial.Click
		'Recebe Codigo do Tipo
		If cbFilial.Text = "TODAS" Then
			liNroFilial = 0
		Else
            liNroFilial = CShort(Val(cbFilial.Text))
		End If
		If Not lfLoading Then
			' The reset comes first, so the new branch is listed from its own first registration.
			cmdReset_Click()
			cmdBusca_Click()
		End If
	End Sub
    Private Sub cbFilial_GotFocus() Handles cbFilial.GotFocus
        If iOperIncl Then
            oErr.CR_Msg(202, 64, "Crítica")
        End If
    End Sub

    Private Sub cbTpPess_Click() Handles cbTpPess.Click
        ' The type code is the text before the first hyphen of the combo entry.
        Dim liPosSpace As Short = VB.InStr(cbTpPess.Text, "-") 'Posição do " - " na Desc da pessoa
        Dim lsTpPess As String = VB.Left(cbTpPess.Text, liPosSpace - 1)

        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        'Inicializa coleções em classe e lista da tela
        oTpPess.SetTotal = False 'Marca p/ ñ fazer o set total

        oTpPess.CodTipoPessoa = lsTpPess
        oTpPess.MontaSet()

        If oTpPess.Retorno Then
            liPosSpace = oErr.CR_Msg(45, 16, "Tipo de Pessoa")
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        ' These globals are shared with other code; CodAgrupMatr feeds the list set and
        ' CR_fGetMatrInicial.
        P_seiCodAgrupMatr = oTpPess.CodAgrupMatr 'Global
        P_seiTipoPessoa = oTpPess.CodTipoPessoa 'Global
        P_seiPesFisJur = oTpPess.TipoFisJur 'Global
        P_seiPesFisCadastro = oTpPess.PesFisCadastro 'Global

        ' A legal entity (TipoFisJur 2) always takes registration kind 2.
        If P_seiPesFisJur = 2 Then P_seiPesFisCadastro = 2 'Jurídica

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        ' During load the globals are set but no reload runs, since Form_Load searches once
        ' itself.
        If lfLoading Then Exit Sub

        cmdReset_Click()
        cmdBusca_Click()

        Exit Sub

Trata_Erro:
        liPosSpace = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

    End Sub

    Private Sub cbTpPess_GotFocus() Handles cbTpPess.GotFocus

        If iOperIncl Then
            oErr.CR_Msg(202, 64, "Crítica")
        End If
    End Sub

    Private Sub cmdBusca_Click() Handles cmdBusca.Click
        ' A False result from fSetMatriculas stops the search, so the list is never loaded from an
        ' invalid start.
        If Not fSetMatriculas(liModoBusca) Then Exit Sub
        o_CarregaMatriculas()
    End Sub
	
	Private Sub cmdBuscaNome_Click() Handles cmdBuscaNome.Click
		' A blank name argument is refused. fSetMatriculas is not called here, so txMatrInicial
		' keeps its value.
		If Trim(txArgumento.Text) = "" Then
			oErr.CR_Msg(429, 64, "Crítica")
			txArgumento.SetFocus()
			Exit Sub
		End If
		o_CarregaMatriculas()
	End Sub

    ''' <summary>
    ''' Deletes the selected person and exam mapping from both data classes inside one transaction,
    ''' writes an audit entry and reloads the tree.
    ''' </summary>
    Private Sub sExclui()
        Dim liRetorno As Short 'Para monitoria de transacoes
        Dim lCodMatr As Integer
        Dim liErro As Short

        If Not CR77Lib.CR_f76ChecaUsrPriv(O_Priv.MapIndEx, CRSegMgr80.crEnumPrivilegios.Exclusao, 0) Then Exit Sub

        On Error GoTo Trata_Erro

        liRetorno = 0

        'Desativa o botão de exclusão
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crtbInativo)

        If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then
            Exit Sub
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        'Abre transação de BD
        If HSIS.BDClasse <> 2 Then HSIS.BDConexao.BeginTrans()

        ' -1 marks an open transaction, so that Limpa_Vars rolls it back; it is set to 0 only
        ' after the commit.
        liRetorno = -1

        With oSauExIn
            .CodPessoa = S_seiCodPessoa 'Global
            .CodExameMedico = S_seiCodExame 'Global
            .Exclui()
            ' A failed delete jumps straight to the rollback, skipping the second delete and the
            ' audit.
            If .Retorno Then
                GoTo Limpa_Vars
            End If

        End With

        With oSauExPIn
            .CodPessoa = S_seiCodPessoa 'Global 
            .CodExameMedico = S_seiCodExame 'Global
            .Exclui()
            If .Retorno Then
                GoTo Limpa_Vars
            End If

            'Insere Log de Auditoria
            lCodMatr = CR77Lib.oModObj.CR_fGetMatrExterna(S_seiCodPessoa)
            ' The audit is written inside the transaction, after both deletes.
            CR77Lib.oAudit.CR_Registra("Mapeamento Individual de Exames/Exclui/Matr./Exame: " & lCodMatr & "/" & S_seiCodExame)

        End With

        'Fecha transação de BD
        If HSIS.BDClasse <> 2 Then HSIS.BDConexao.CommitTrans()

        liRetorno = 0

        'Recarga após exclusão
        o_CarregaMatriculas()

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        ' A result of 5 resumes at the next statement; any other result falls into Limpa_Vars and
        ' rolls back.
        liErro = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualizção")
        If liErro = 5 Then
            Resume Next
        End If

Limpa_Vars:
        'Verifica se uma Inc/Alt já está reservada
        If liRetorno Then
            liRetorno = 0
            If HSIS.BDClasse <> 2 Then HSIS.BDConexao.RollbackTrans()
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

    End Sub

    Private Sub cmdReset_Click() Handles cmdReset.Click
        Dim liMatrInicial As Integer

        ' The start is changed only for a positive result, and the first search option is then
        ' selected; optBusca_Click maps that option to mode 0.
        liMatrInicial = oModObj.CR_fGetMatrInicial(HSIS.CodEmpresa, If(P_InsNumMatr <> 1, liNroFilial, 0), liNroFilial, P_seiCodAgrupMatr, 0, True)
        If liMatrInicial > 0 Then
            txMatrInicial.Text = CStr(liMatrInicial)
            optBusca(0).Value = True
        End If

    End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim liRetorno As Short

        On Error GoTo Trata_Erro

        ' INCLUI checks the inclusion privilege and reloads after the modal edit form closes.
        ' EDITA opens the same form with S_seiModoAbre 0 and does not reload. IMPRIME opens its
        ' form non-modally.
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_Priv.MapIndEx, CRSegMgr80.crEnumPrivilegios.Inclusao, 0) Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                S_seiModoAbre = 1
                f76MapaExameIndivEdita.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                o_CarregaMatriculas()
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Case "EDITA"
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                S_seiModoAbre = 0
                f76MapaExameIndivEdita.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Case "EXCLUI"
                sExclui()
            Case "CANCELA"
            Case "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_Priv.MapIndEx, CRSegMgr80.crEnumPrivilegios.Impressao, 0) Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                f76MapaExameIndivImprime.Show(0, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                Me.Refresh()
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Case Else
        End Select

Fim_Clicado:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:
        ' Any error is shown and then resumes at Fim_Clicado, which restores the cursor.
        liRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Operação", 0)
        Resume Fim_Clicado

    End Sub
	
    ''' <summary>
    ''' Connects the data classes to the database before any search and sets the default options. It
    ''' loads the combos while lfLoading is True, shows the form, and only then runs one initial
    ''' search.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Dim vlRegMgr_Value As String

        Call CR77Lib.setaHelpContextID(Me)
        Me.Icon = CType(FMDI, VBLibrary.VB6Form).Icon
        vlRegMgr_Value = "" 'de Registry
        Me.Top = 45
        Me.Left = 45

        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("1222201")

        lfLoading = True

        'Inicializa BD das classes
        With oTpPess
            .BD = HSIS.BDConexao
        End With
        With oSauExIn
            .BD = HSIS.BDConexao 'BD usado para a classe
            .TipoBanco = HSIS.BDClasse
        End With
        With oSauExPIn
            .BD = HSIS.BDConexao 'BD usado para a classe
            .TipoBanco = HSIS.BDClasse
        End With

        'Opções da busca iniciais
        optBusca(0).Value = True
        optArgNome(0).Value = True
        opOrdem(1).Value = True
        iTipoBusca = 0
        lblArgIni.Caption = ""
        'Lê do registry o tamanho do bloco
        With CR77Lib.oRegistry
            .CR_HKEY = CRRegMgr80.crEnumTipoHKEY.HKEY_LOCAL_MACHINE
            .CR_PermanentKey = "SOFTWARE"
            .CR_SubKey = "Mitadex\" & HSIS.VERSAO
            ' A missing or non-numeric TamBlocoBusca value falls back to 100.
            vlRegMgr_Value = .CR_LeValor("Opcoes", "TamBlocoBusca")
        End With
        If Not VBLibrary.VB6Methods.IsNumeric6(vlRegMgr_Value) Then
            vlRegMgr_Value = "100"
        End If
        ' Setting the text raises txQuantos_Change, which writes the value back to the same
        ' registry entry.
        txQuantos.Text = CStr(Val(vlRegMgr_Value))

        'Display Empresas para cada Filial
        If P_InsNumMatr = 1 Then
            oModObj.CR_sCarregaFiliais(cbFilial, 1)
        Else
            oModObj.CR_sCarregaFiliais(cbFilial, 0)
        End If

        'Verifica se opera com apenas um agrupamento
        P_seiCodAgrupMatr = oModObj.CR_fUnicoAgrupMatr()
        If P_seiCodAgrupMatr <> "" Then 'Se somente um agrupamento
            cbTpPess.ListIndex = -1
            cbTpPess.Enabled = False
        Else
            oModObj.CR_sCarregaTpPess(cbTpPess, 4)
        End If

        ' The form is shown before the first search, so the tree fills on a visible window.
        Me.Show(0, Nothing)
        cmdBusca_Click()

        lfLoading = False
        VBLibrary.VB6Methods.DoEvents6()

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
    End Sub
	
	
    Private Sub LWMatr_DblClick() Handles LWMatr.DblClick

        ' A double-click edits only when the Edit button is enabled, which LWMatr_NodeClick does
        ' for exam nodes alone.
        If Me.CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBEdita) Then
            Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBEdita)
        End If

    End Sub

    Private Sub LWMatr_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles LWMatr.NodeClick
        Dim iIniPoint As Short 'Posição inicial a partir do qual o próximo delimitador deve ser localizado
        Dim iFimPoint As Short 'Posição final do campo a extrair

        ' Errors while parsing a Tag are ignored, leaving the globals as they were.
        On Error Resume Next

        ' The root and person nodes have no "%" tag, so Edit and Delete are disabled for them.
        If VB.Left(CStr(Node.Tag), 1) <> "%" Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crtbInativo)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crtbInativo)
        ElseIf VB.Left(CStr(Node.Tag), 1) = "%" Then
            'Tipo de Exame
            iIniPoint = 1
            iFimPoint = InStr(2, Node.Tag, "@") 'Procura o prox delimitador
            ' For "%2@AUD$57", "@" is found at 3, so Mid(tag, 2, 1) gives type "2". "$" is then
            ' found at 7, so Mid(tag, 4, 3) gives "AUD", and Mid(tag, 8) gives person "57".
            S_seiTipoExame = CShort(Mid(Node.Tag, iIniPoint + 1, iFimPoint - 1 - iIniPoint))
            'Ex. Médico
            iIniPoint = iFimPoint
            iFimPoint = InStr(2, Node.Tag, "$") 'Procura o prox delimitador
            S_seiCodExame = Mid(Node.Tag, iIniPoint + 1, iFimPoint - 1 - iIniPoint)
            ' Codigo da Pessoa
            iIniPoint = iFimPoint
            S_seiCodPessoa = CInt(Mid(Node.Tag, iIniPoint + 1))
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crtbAtivo)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crtbAtivo)
        End If

    End Sub


    ''' <summary>
    ''' The first ordering disables the second search option. The list is reloaded unless the form
    ''' is still loading.
    ''' </summary>
    Private Sub opOrdem_Click(ByRef Index As Short)
        If opOrdem(0).Value = True Then
            optBusca(1).Enabled = False
        Else
            optBusca(1).Enabled = True
        End If
        If Not (lfLoading) Then
            If Not fSetMatriculas(liModoBusca) Then Exit Sub
            o_CarregaMatriculas()
        End If
    End Sub

    Private Sub optArgNome_Click(ByRef Index As Short)

        ' This mode goes to MontaSetAlfa: 0 searches names starting with the argument, 1 names
        ' containing it.
        If optArgNome(0).Value = True Then
            iModoNome = 0
        Else
            iModoNome = 1
        End If

    End Sub
	
	Private Sub optBusca_Click(ByRef index As Short)
		
		If optBusca(0).Value Then
			liModoBusca = 0
		ElseIf optBusca(1).Value Then 
			liModoBusca = 1
		Else
			' Any other option, the third, gives mode 2, which keeps the typed start.
			liModoBusca = 2
		End If
		
	End Sub
	
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

        If SSTab1.Tab = 1 Then
            iTipoBusca = 0
        ElseIf SSTab1.Tab = 2 Then
            iTipoBusca = 1
        End If

    End Sub


    Private Sub txArgumento_KeyPress(ByRef KeyAscii As Short) Handles txArgumento.KeyPress
        Select Case VBLibrary.VB6VariantMethods.Chr6(KeyAscii)
            ' These characters are dropped by setting KeyAscii to 0, so they never reach the name
            ' argument given to MontaSetAlfa.
            Case ",", ";", "*", "%", "\", "|", "#", "_", "&"
                Beep()
                Beep()
                KeyAscii = 0
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Every change, numeric or not, is written to the registry with errors ignored; Form_Load
    ''' reads the value back on the next opening.
    ''' </summary>
    Private Sub txQuantos_Change() Handles txQuantos.Change
        Dim liRetorno As Short
        Dim vlVal As String = ""

        On Error Resume Next

        vlVal = txQuantos.Text
        With CR77Lib.oRegistry
            .CR_HKEY = CRRegMgr80.crEnumTipoHKEY.HKEY_LOCAL_MACHINE
            .CR_PermanentKey = "SOFTWARE"
            .CR_SubKey = "Mitadex\" & HSIS.VERSAO
            liRetorno = .CR_GravaValor("Opcoes", "TamBlocoBusca", vlVal)
        End With

    End Sub
End Class
