' Prints the periodic exam requisition report for the selected company's people, filtered by
' person, branch, lotação and exam date. Form_Load sets defaults and fills two exam lists through
' sCarregaExames: index 0 holds non-occupational exams and index 1 occupational ones. The
' matrícula control's Resposta event sets lCodPessoa, and the pick list events store the chosen
' codes in the ToolTipText of txtCodLotacao and txtSubDivisao. The print button reads that state,
' builds the report's selection formula and formulas, and runs the report.
#Region " Option "
Option Explicit On
#End Region

Imports VBLibrary
Imports VBLibrary.VB6Methods
Imports CRLib80.CRBiblioteca
Imports VB = Microsoft.VisualBasic

Partial Friend Class f77RelRequisaoExame
	Inherits VB6Form

    ' Names this screen uses unqualified: pick list kinds (the company's lotações; the rows of Sql).
    Private Const crPickTabela As CRPLst80.crEnumTipoPickList = CRPLst80.crEnumTipoPickList.crLotacao
    ''' <summary>
    ''' Used by pick list index 1, a SQL list over ESTRUTURA_LOTACAO that returns the subdivision
    ''' number and name.
    ''' </summary>
    Private Const crPickEstrut As CRPLst80.crEnumTipoPickList = CRPLst80.crEnumTipoPickList.crPListSQL

#Region " Declarações " 
	''' <summary>
	''' One report manager serves every print; its selection formula and the four formulas are
	''' overwritten on each IMPRIME click.
	''' </summary>
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Zero until a matrícula is answered, positive after a successful selection and -1 after a
    ''' failed one; the print handler filters by person only when it is above zero.
    ''' </summary>
    Private lCodPessoa As Integer
#End Region

#Region " Form "
	
	Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
		Me.Icon = FMDI.Icon

        ' Posição do Form.
		Me.Top = 50
		Me.Left = 2500
		
		' Carrega a BarraFerramenta.
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("000000100")

		' Coloca a data de hoje na MaskEdBox.
		mskData(2).Text = Format6(Today, "dd/mm/yyyy", 0, 0)

        With MATRIC
            .Cadastro = 0
            .Pessoa = 0
            .Situacao = 0
            .PermiteSelecao = True
        End With

		' The MATRIC settings above are filled before CR_fStartMATRIC is called with CRMATR1.
		Call CR_fStartMATRIC(CRMATR1)

		Call oModObj.CR_sCarregaFiliais(cmbFilial, 3)

        'Carrega lista exames
        sCarregaExames(False, lstExames(0))
        ' The False/True flag decides the list's content, and the print handler labels list 0 as
        ' non-occupational and list 1 as occupational.
        sCarregaExames(True, lstExames(1))

        'Inicializar o Objeto Gerenciador para que possa ser executada a sobrecarga do método SelectionFormula. 
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        
		Call CR_s77SetRPreviewDim(Report1, "Requisição de Exame Periódico")

	End Sub
	
	''' <summary>
	''' The pointer is set to hourglass and straight back to default, so the form closes with the
	''' default pointer.
	''' </summary>
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub	
	
#End Region


#Region " Métodos Privados "
    ''' <summary>
    ''' Both lists are cleared and reloaded, so any checked exams are lost when the box is toggled.
    ''' </summary>
    Private Sub chkListaExame_Click() Handles chkListaExame.Click
        Call sCarregaExames(False, lstExames(0))
        Call sCarregaExames(True, lstExames(1))
    End Sub

    ''' <summary>
    ''' Index picks which list PL1 shows and is stored in PL1.Indice, so PL1_Change knows which text
    ''' box to fill with the answer.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Indice = Index

        Select Case Index

            Case 0
                ' A lotação list needs a concrete branch; an entry whose ItemData is 0 stops here
                ' with message 577 before the list opens.
                If cmbFilial.ItemData(cmbFilial.ListIndex) = 0 Then
                    oErr.CR_Msg(577, 16, "Crítica")
                    MousePointer = VBRUN.MousePointerConstants.vbDefault
                    cmbFilial.SetFocus()
                    Exit Sub
                End If
                PL1.Tipo = crPickTabela
                PL1.Titulo = "Lotação"
                PL1.CodEmpresa = HSIS.CodEmpresa
                PL1.NroFilial = cmbFilial.ItemData(cmbFilial.ListIndex)
                PL1.Restricao = oModObj.CR_TipoRestricao
                PL1.UserGrupo = HSIS.UsrNivel
                PL1.UserID = HSIS.UsrNome

            Case 1
                PL1.Tipo = crPickEstrut
                PL1.Titulo = "Estrutura Lotação"
                PL1.Campo1 = "eslLotacaoNroSeql"
                PL1.Campo2 = "eslLotacaoDenominacao"
                PL1.Sql = "ESTRUTURA_LOTACAO"
                PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
                PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"

        End Select

        ' The choice arrives later through PL1_Change or PL1_TrapError, and both of them restore
        ' the default pointer.
        PL1.Ativa()

    End Sub

    Private Sub cmdTodDes_Click(ByRef Index As Short)
        Call sMarcaDesmarcaTodos(lstExames(Index), False)
    End Sub

    Private Sub cmdTodSel_Click(ByRef Index As Short)
        Call sMarcaDesmarcaTodos(lstExames(Index), True)
    End Sub

    ''' <summary>
    ''' Copies the calendar's date into the masked box with the same index.
    ''' </summary>
    Private Sub CRDater_Click(ByRef Index As Short)
        mskData(Index).Text = CRDater(Index).Data
    End Sub

	Private Sub CRMATR1_Erro(CodErro As Integer, Descricao As String, Onde As String, Tipo As Short) Handles CRMATR1.Erro
		
		Dim iRet As Short
		
		iRet = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)

	End Sub
	
	''' <summary>
	''' On success the person filter replaces branch and lotação: the first branch entry is
	''' selected, the lotação is cleared, and both controls are disabled. On failure lCodPessoa
	''' becomes -1, which drops the person clause at print, and the controls are enabled again.
	''' </summary>
	Private Sub CRMATR1_Resposta(Status As Boolean) Handles CRMATR1.Resposta
		If Status = True Then
			lCodPessoa = CRMATR1.CR_oCodPessoa
            cmbFilial.ListIndex = 0
			txtCodLotacao.Text = ""
            txtCodLotacao.ToolTipText = ""
			cmbFilial.Enabled = False
            cmdPLst(0).Enabled = False
		Else				
			lCodPessoa = -1
			cmbFilial.Enabled = True
            cmdPLst(0).Enabled = True	
		End If	
	End Sub
	
	Private Sub CRTBAR1_Clicado(Button As VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo TrataErro
		
        Dim sSql As String = ""
		
		Dim sData1 As String = ""
		Dim sData2 As String = ""
        Dim sExamesNaoOcupacionais As String = ""
        Dim sExamesOcupacionais As String = ""
		
		Dim iRet As Short

        Dim iTam As Short

        Dim i As Short

		Select Case Button.Key
			Case "SAI"

                Unload6(Me)
                Exit Sub

			Case "IMPRIME"
				
				MousePointer = VBRUN.MousePointerConstants.vbHourglass
				
				' The range is checked only when either box has text. Each box must then hold a
				' valid date of eight raw digits, so one empty box fails here, and the date clause
				' below sees both boxes filled or both empty.
				If Trim(CStr(GetTextBoxValue(mskData(0)))) <> "" Or Trim(CStr(GetTextBoxValue(mskData(1)))) <> "" Then
10065:
					If IsDate6(mskData(0).FormattedText) = False Or Len6(GetTextBoxValue(mskData(0))) <> 8 Then
10070:
						iRet = oErr.CR_Msg(22, 16, "Crítica")
						MousePointer = VBRUN.MousePointerConstants.vbDefault
						mskData(0).SetFocus()
						Exit Sub
					End If
10090:
					If IsDate6(mskData(1).FormattedText) = False Or Len6(GetTextBoxValue(mskData(1))) <> 8 Then
10095:
						iRet = oErr.CR_Msg(22, 16, "Crítica")
						MousePointer = VBRUN.MousePointerConstants.vbDefault
						mskData(1).SetFocus()
						Exit Sub
					End If
10115:
					' Both dates are compared as yyyymmdd strings, so string order matches date
					' order and a start after the end gives message 238.
					If Format6(mskData(0).FormattedText, "yyyymmdd", 0, 0) > Format6(mskData(1).FormattedText, "yyyymmdd", 0, 0) Then
10120:
						iRet = oErr.CR_Msg(238, 16, "Crítica")
						MousePointer = VBRUN.MousePointerConstants.vbDefault
						mskData(1).SetFocus()
						Exit Sub
					End If
10140:
					sData1 = mskData(0).FormattedText
10145:
					sData2 = mskData(1).FormattedText
10150:
				End If
10155:
				If IsDate6(mskData(2).FormattedText) = False Or Len6(GetTextBoxValue(mskData(2))) <> 8 Then
10160:
					iRet = oErr.CR_Msg(22, 16, "Crítica")
					MousePointer = VBRUN.MousePointerConstants.vbDefault
					mskData(2).SetFocus()
					Exit Sub
				End If

				' A lotação needs a subdivision, because the subdivision's code gives iTam, the
				' number of leading characters of the lotação code used as a prefix filter.
				' Without a lotação, iTam stays 0 and is never used.
				If Trim(txtCodLotacao.ToolTipText) <> "" Then
					If Trim(txtSubDivisao.ToolTipText) = "" Then
						iRet = oErr.CR_Msg(449, 64, "Crítica")
						MousePointer = VBRUN.MousePointerConstants.vbDefault
						cmdPLst(0).SetFocus()
						Exit Sub
					Else
						iTam = oModObj.CR_f76LotacaoNroPosicoes(CShort(txtSubDivisao.ToolTipText))
					End If
				End If

                ' Checked items are joined with ", " and the last two characters are cut off; for
                ' example, items "1 - A" and "3 - B" give "1 - A, 3 - B". When nothing is checked,
                ' a fixed message is printed instead.
                If lstExames(0).SelCount > 0 Then
                    sExamesNaoOcupacionais = ""
                    For i = 0 To lstExames(0).ListCount - 1 Step 1
                        If lstExames(0).Selected(i) Then
                            sExamesNaoOcupacionais = sExamesNaoOcupacionais & lstExames(0).List(i) & ", "
                        End If
                    Next
                    sExamesNaoOcupacionais = VB.Left(sExamesNaoOcupacionais, Len6(sExamesNaoOcupacionais) - 2)
                Else
                    sExamesNaoOcupacionais = "Nenhum exame NÃO Ocupacional selecionado"
                End If

                If lstExames(1).SelCount > 0 Then
                    sExamesOcupacionais = ""
                    For i = 0 To lstExames(1).ListCount - 1 Step 1
                        If lstExames(1).Selected(i) Then
                            sExamesOcupacionais = sExamesOcupacionais & lstExames(1).List(i) & ", "
                        End If
                    Next
                    sExamesOcupacionais = VB.Left(sExamesOcupacionais, Len6(sExamesOcupacionais) - 2)
                Else
                    sExamesOcupacionais = "Nenhum exame Ocupacional selecionado"
                End If

                Call Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

                'Código da Empresa - Será passada como parâmetro
                sSql = "{MATRICULA_EXTERNA.MTECODEMPRESA} = '" & HSIS.CodEmpresa & "'"

                'Código da pessoa
                If lCodPessoa > 0 Then
                    sSql = sSql & " AND {MATRICULA_EXTERNA.MTECODPESSOA} = " & CStr(lCodPessoa)
                End If

                'Filial
                If cmbFilial.ItemData(cmbFilial.ListIndex) > 0 Then
                    sSql = sSql & " AND {MATRICULA_EXTERNA.MTENROFILIAL} = " & CStr(cmbFilial.ItemData(cmbFilial.ListIndex))
                End If

                'Lotação
                If Trim(txtCodLotacao.ToolTipText) <> "" Then
                    ' For example, the code "010203" with iTam 4 gives startswith '0102', which
                    ' selects every lotação under that level.
                    sSql = sSql & " AND {PESSOA_FUNC.PFUCODLOTACAO} startswith '" & VB.Left(txtCodLotacao.ToolTipText, iTam) & "'"
                End If

                'Data
                If GetTextBoxValue(mskData(0)) <> "" And GetTextBoxValue(mskData(1)) <> "" Then
10390:
                    sData1 = mskData(0).FormattedText
10395:
                    sData2 = mskData(1).FormattedText
10400:
                    ' The range becomes Date(year,month,day) To Date(year,month,day), with each
                    ' part taken from CDate of the masked text.
                    sSql = sSql & " AND {SAU_CONVOCACAO.scnDataExame} In Date(" & Year(CDate(sData1)) & "," & Month(CDate(sData1)) & "," & VB.Day(CDate(sData1)) & ")" & " To Date(" & Year(CDate(sData2)) & "," & Month(CDate(sData2)) & "," & VB.Day(CDate(sData2)) & ")"
				End If
				
                Report1.SelectionFormula = sSql
                ' Doubling single quotes keeps the exam list inside the formula's quoted string;
                ' the last argument numbers the formula slots 0 to 3.
                Report1.SetFormula("ExamesNaoOcupacionais = '" & Replace(sExamesNaoOcupacionais, "'", "''") & "'", 0)
                Report1.SetFormula("ExamesOcupacionais = '" & Replace(sExamesOcupacionais, "'", "''") & "'", 1)
10430:
                Report1.SetFormula("DataEmissao = CDate('" & mskData(2).FormattedText & "')", 2)
10435:
                ' Val turns an empty or non-numeric validity into 0.
                Report1.SetFormula("Validade = " & CStr(Val(txtValidade.Text & "")), 3)

                'Chamar a impressão do relatório...
                Report1.ReportFileName = CR_f76MontaNomeExterno("rorqex.rpt", True, 0)
                ' Action(1) returns False on failure, and the report's own code and message are
                ' shown.
                If Not Report1.Action(1) Then
                    iRet = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                End If

            Case Else

	        End Select
	
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
		
' Erl() gives the last numeric label reached, such as 10065, so the message names the step that
' failed along with the button key.
TrataErro: 
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		iRet = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "CRTBAR1_Clicado - Botão: " & Button.Key & " - Linha: " & Erl(), 0)
		
	End Sub

#End Region
	
#Region " Classes Públicas "

	''' <summary>
	''' Status False clears the box for that Indice. Status True shows "code - name" and keeps the
	''' code in ToolTipText, the value the print handler reads. For the subdivision, the code passes
	''' through CShort, so "03" is stored as "3".
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = False Then
            Select Case Indice
                Case 0
                    txtCodLotacao.Text = ""
                    txtCodLotacao.ToolTipText = ""
                Case 1
                    txtSubDivisao.Text = ""
                    txtSubDivisao.ToolTipText = ""
            End Select
            MousePointer = VBRUN.MousePointerConstants.vbDefault
        Else
            Select Case Indice
                Case 0
                    txtCodLotacao.Text = PL1.Retorno1 & " - " & PL1.Retorno2
                    txtCodLotacao.ToolTipText = PL1.Retorno1
                Case 1
                    txtSubDivisao.Text = CStr(PL1.Retorno2)
                    txtSubDivisao.ToolTipText = CStr(CShort(PL1.Retorno1))
            End Select
            MousePointer = VBRUN.MousePointerConstants.vbDefault
        End If
    End Sub
	
    ''' <summary>
    ''' Shows the pick list's error and restores the pointer that cmdPLst_Click set to hourglass.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Rotina: sCarregaExames
	' Parâmetros: - pExameOcupacional = Indica se a lista é de exames ocupacionais.
	'             - pObj = Lista que receberá os exames.
	' Descrição: Esta função tem a finalidade de buscar e carregar a lista de descrição de exames.
	' Data de Criação: 12/11/2008
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub sCarregaExames(ByRef pExameOcupacional As Boolean, ByRef pObj As Object)
        ' Errors are shown with the numeric label reached, and the list is left as it was.
        On Error GoTo TrataErro

        Dim regExmMedico As oExmMedicoPC
        Dim sDataInicio As String = ""
        Dim sDataFim As String = ""

        regExmMedico = New oExmMedicoPC
        regExmMedico.BD = HSIS.BDConexao
        regExmMedico.TipoBanco = HSIS.BDClasse
        ' Exams are read for the company in P_EmpExMed, not HSIS.CodEmpresa.
        regExmMedico.CodEmpresa = P_EmpExMed

        ' Unchecked loads the whole exam set; checked loads exams limited by the date range,
        ' checked with the same rules as at print.
        If chkListaExame.Value = VBRUN.CheckBoxConstants.vbUnchecked Then
            regExmMedico.MontaSet_15446(pExameOcupacional)
        Else
            If Trim(CStr(GetTextBoxValue(mskData(0)))) <> "" Or Trim(CStr(GetTextBoxValue(mskData(1)))) <> "" Then
10070:
                If IsDate6(mskData(0).FormattedText) = False Or Len6(GetTextBoxValue(mskData(0))) <> 8 Then
10075:
                    oErr.CR_Msg(22, 16, "Crítica")
                    mskData(0).SetFocus()
                    ' Leaving here keeps the previous list contents, because Clear has not run
                    ' yet.
                    Exit Sub
                End If
10095:
                If IsDate6(mskData(1).FormattedText) = False Or Len6(GetTextBoxValue(mskData(1))) <> 8 Then
10100:
                    oErr.CR_Msg(22, 16, "Crítica")
                    mskData(1).SetFocus()
                    Exit Sub
                End If
10120:
                If Format6(mskData(0).FormattedText, "yyyymmdd", 0, 0) > Format6(mskData(1).FormattedText, "yyyymmdd", 0, 0) Then
10125:
                    oErr.CR_Msg(238, 16, "Crítica")
                    mskData(1).SetFocus()
                    Exit Sub
                End If
10145:
                sDataInicio = mskData(0).FormattedText
10150:
                sDataFim = mskData(1).FormattedText
10155:
            End If
            ' With both date boxes blank, the start and end are passed as empty strings.
            regExmMedico.MontaSet_DY00002421(pExameOcupacional, sDataInicio, sDataFim)
        End If

        pObj.Clear()

        ' Each row is added as "code - denomination" until LeProximo sets Retorno to a non-zero
        ' value.
        While regExmMedico.Retorno = 0
            pObj.AddItem(CStr(regExmMedico.CodExameMedico) & " - " & CStr(regExmMedico.Denominacao))
            regExmMedico.LeProximo()
        End While

        regExmMedico = Nothing

        Exit Sub

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sCarregaExames - Linha: " & Erl(), 0)
        Exit Sub
    End Sub

    Private Sub sMarcaDesmarcaTodos(ByRef pLst As VB6CheckedListBox, ByRef pSel As Boolean)
        Dim i As Short
        ' The list is hidden while every item's check is set, then shown again with the first item
        ' current if the list has any items.
        pLst.Visible = False
        For i = 0 To pLst.ListCount - 1
            pLst.Selected(i) = pSel
        Next
        pLst.Visible = True
        If pLst.ListCount > 0 Then
            pLst.ListIndex = 0
        End If
    End Sub

#End Region


End Class
