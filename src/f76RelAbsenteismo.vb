' Builds an absenteeism form that takes person types, absence types, a date range and a scope
' (whole company, branch, lotação or area), then either exports the matching absences to a
' semicolon-separated text file or sends a filtered report to the report manager. Form_Load fills
' the two checked lists and sizes the vtTpPess and vtTpAfast buffers. cmdExporta_Click and
' sImprime both refill those buffers from the checked items. Branch-selector and pick-list events
' store the chosen branch, lotação and area in form fields that both outputs read as filters. The
' export runs a count query first, then the detail query, and writes one line per absence.
Imports VBLibrary

Partial Friend Class f76RelAbsenteismo
	Inherits VB6Form

	''' <summary>
	''' Lotação code returned by the pick list in PL1_Change; used as a filter only when optOpc(2)
	''' is selected.
	''' </summary>
	Dim sLotac As String = ""
	''' <summary>
	''' Area code returned by the pick list in PL1_Change; used as a filter only when optOpc(3) is
	''' selected.
	''' </summary>
	Dim sArea As String = ""
	''' <summary>
	''' Holds the checked person-type codes. Slots 1..n are filled and slot 0 is unused. Its upper
	''' bound is set in sCarregaTpPess to the number of items loaded, so it has room for every item
	''' in the list.
	''' </summary>
	Dim vtTpPess() As Object
	''' <summary>
	''' Holds the checked absence-type codes, 1-based like vtTpPess. It is sized in sCarregaTpAfast
	''' to the number of list items.
	''' </summary>
	Dim vtTpAfast() As Object
	''' <summary>
	''' Report layout selector passed to the report as TpRes. It is a form field, so a combination
	''' that sImprime does not map keeps the value from the previous print, or 0 on the first print.
	''' </summary>
	Dim intTpRes As Short

	'Número da Filial
	Dim iNroFilial As Short

	''' <summary>
	''' This instance is replaced by a new one in Form_Load, so the one created here is not the one
	''' the report uses.
	''' </summary>
	Dim Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		cmdExporta = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdExporta_000})
		cmdPLst = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdPLst_000, cmdPLst_001})
		opOrdem = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opOrdem_001, opOrdem_000})
		optOpcEmis = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optOpcEmis_003, optOpcEmis_000, optOpcEmis_001, optOpcEmis_002})
		optOpc = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optOpc_003, optOpc_002, optOpc_001, optOpc_000})
		Me.ObjectIsInitializing = False
	End Sub

	''' <summary>
	''' Fills the list with "code-denomination" items for every absence type read from the database.
	''' It then sizes vtTpAfast to the item count. If reading fails, the handler reports the error
	''' and vtTpAfast keeps whatever size it had before.
	''' </summary>
	Private Sub sCarregaTpAfast(ByRef pLstTpPess As VB6CheckedListBox)

		Dim oTpAfast As Saude.oTipoAfast
		Dim iCont As Short

		oTpAfast = New Saude.oTipoAfast
		oTpAfast.BD = HSIS.BDConexao

		On Error GoTo L_sCarregaTpAfast_1
		oTpAfast.TotalSet = True
		oTpAfast.MontaSet()

		iCont = 0
		' Retorno of 0 means a record is current; LeProximo moves on until Retorno changes.
		Do While oTpAfast.Retorno = 0
			Call pLstTpPess.AddItem(oTpAfast.TipoAfastamento & "-" & oTpAfast.Denominacao)
			iCont = iCont + 1
			oTpAfast.LeProximo()
		Loop

		' The upper bound equals the item count, so 1-based indexes up to the count fit when every
		' item is checked.
		ReDim vtTpAfast(iCont)

' The success path also falls through this label. Err.Number is 0 then, so no message appears.
L_sCarregaTpAfast_1:
		If Err.Number Then
			Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Carrega Tipos de Afastamento")
			Resume L_sCarregaTpAfast_2
		End If

L_sCarregaTpAfast_2:

	End Sub

	''' <summary>
	''' Unchecks every person type.
	''' </summary>
	Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click

		Dim J As Short

		For J = 0 To lstTpPes.ListCount - 1
			lstTpPes.Selected(J) = False
		Next J

	End Sub

	''' <summary>
	''' Unchecks every absence type.
	''' </summary>
	Private Sub cmdDesmTpAfTodos_Click() Handles cmdDesmTpAfTodos.Click

		Dim J As Short

		For J = 0 To lstTpAfast.ListCount - 1
			lstTpAfast.Selected(J) = False
		Next J


	End Sub

	''' <summary>
	''' Checks the filters, asks for an output file, then writes a header and one line per matching
	''' absence. Errors and early exits after the file is opened go through L_cmdExporta_Click_2,
	''' which resets the progress bar, the cursor, the recordset and the file.
	''' </summary>
	Private Sub cmdExporta_Click(ByRef Index As Short)

		Dim sTexto As String
		Dim i, iPos, i_x As Short
		Dim sRsmSql As String
		Dim sRsmSqlCnt As String
		Dim sRsmSqlOrd As String
		Dim sRsmSqlWhe As String
		Dim oRsm As ADODB.Recordset
		Dim lQtdReg As Integer
		Dim fPerProg As Single
		Dim lQtd As Integer
		Dim i_Atu As Short
		Dim i_est As Short
		Dim iArqAberto As Short
		Dim sLin As String
		Dim vRetorno As Object
		Dim iDias As Integer
		Dim sCID As String

		On Error GoTo L_cmdExporta_Click_1

		i_Atu = 0
		' Collects the code part of each checked item, which is the text before the first "-",
		' into vtTpPess starting at index 1. i_Atu ends as the count of checked items.
		For i = 0 To lstTpPes.ListCount - 1
			If lstTpPes.Selected(i) Then
				sTexto = lstTpPes.List(i)
				iPos = InStr(sTexto, "-")
				sTexto = Strings.Left(sTexto, iPos - 1)
				i_Atu = i_Atu + 1
				vtTpPess(i_Atu) = sTexto
			End If
		Next i

		If i_Atu = 0 Then
			Call oErr.CR_Msg(264, vbInformation, "Crítica")
			lstTpPes.SetFocus()
			Exit Sub
		End If

		i_x = 0
		For i = 0 To lstTpAfast.ListCount - 1
			If lstTpAfast.Selected(i) Then
				sTexto = lstTpAfast.List(i)
				iPos = InStr(sTexto, "-")
				sTexto = Strings.Left(sTexto, iPos - 1)
				i_x = i_x + 1
				vtTpAfast(i_x) = sTexto
			End If
		Next i

		If i_x = 0 Then
			MsgBox6("Nenhum Tipo de Afastamente foi selecionado!", MsgBoxStyle.Information, "Crítica")
			lstTpAfast.SetFocus()
			Exit Sub
		End If

		If Not IsDate6(txeDataInicial.FormattedText) Then
			Call oErr.CR_Msg(22, vbInformation, "Crítica")
			txeDataInicial.SetFocus()
			Exit Sub
		End If

		If Not IsDate6(txeDataFinal.FormattedText) Then
			Call oErr.CR_Msg(22, vbInformation, "Crítica")
			txeDataFinal.SetFocus()
			Exit Sub
		End If

		If optOpc(2).Value And Trim(txNomeLotacao.Text) = "" Then
			MsgBox6("Informe a Lotação!", MsgBoxStyle.Information, "Crítica")
			cmdPLst(1).SetFocus()
			Exit Sub
		End If

		If optOpc(3).Value And Trim(txNomeArea.Text) = "" Then
			MsgBox6("Informe a Área!", MsgBoxStyle.Information, "Crítica")
			cmdPLst(0).SetFocus()
			Exit Sub
		End If

		'Define Nome do Arquivo
		With oCmdDialog
			.DialogTitle = "Gravar Arquivo Em"
			' With CancelError set, pressing Cancel raises an error. The handler at
			' L_cmdExporta_Click_1 silently skips error 32755.
			.CancelError = True
			.InitDir = HSIS.DiretorioTemp
			.FileName = "CTABSENT.TXT"
			.Action = 2
			' sRsmSqlCnt first holds the chosen file path. It is reused for the count SQL after
			' the file has been opened.
			sRsmSqlCnt = .FileName
		End With

		ChDrive(HSIS.Drive)

		'Não encontrou arquivo, cancelar exportação
		If sRsmSqlCnt = "" Then
			Call oErr.CR_Msg(11, vbCritical, "Crítica")
			Exit Sub
		End If

		'Efeua Abertura do Arquivo
		i_est = FreeFile6()
		' Output mode creates or truncates the file. From here on, the cleanup path closes it
		' because iArqAberto is no longer 0.
		FileOpen6(i_est, sRsmSqlCnt, OpenMode.Output)

		iArqAberto = -1
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

		' Shared FROM/WHERE text used by both the count query and the detail query, so both see
		' the same rows. Lotação, area, absence type, reason and specialty are outer joins, so a
		' person without them still appears.
		sRsmSqlWhe = " FROM (((((((((((HIST_AFASTAMENTO HA INNER JOIN MATRICULA_EXTERNA ME"
		sRsmSqlWhe = sRsmSqlWhe & " ON HA.hafCodPessoa=ME.mteCodPessoa)"
		sRsmSqlWhe = sRsmSqlWhe & " INNER JOIN FILIAL F"
		sRsmSqlWhe = sRsmSqlWhe & " ON ME.mteCodEmpresa=F.filCodEmpresa AND ME.mteNroFilial=F.filNroFilial)"
		sRsmSqlWhe = sRsmSqlWhe & " INNER JOIN EMPRESA E"
		sRsmSqlWhe = sRsmSqlWhe & " ON F.filCodEmpresa=E.empCodEmpresa)"
		sRsmSqlWhe = sRsmSqlWhe & " INNER JOIN PESSOA_PESS PES"
		sRsmSqlWhe = sRsmSqlWhe & " ON ME.mteCodPessoa=PES.pesCodPessoa)"
		sRsmSqlWhe = sRsmSqlWhe & " INNER JOIN PESSOA_FUNC PFU"
		sRsmSqlWhe = sRsmSqlWhe & " ON ME.mteCodPessoa=PFU.pfuCodPessoa)"
		sRsmSqlWhe = sRsmSqlWhe & " LEFT JOIN LOTACAO L"
		sRsmSqlWhe = sRsmSqlWhe & " ON PFU.pfuCodLotacao=L.lotCodLotacao NULL)"
		sRsmSqlWhe = sRsmSqlWhe & " LEFT JOIN CAD_AREA_LOTACAO CAL"
		sRsmSqlWhe = sRsmSqlWhe & " ON L.lotCodLotacao=CAL.CodLotacao NULL "
		sRsmSqlWhe = sRsmSqlWhe & "    AND L.lotCodEmpresa = CAL.CodEmpresa NULL)"
		sRsmSqlWhe = sRsmSqlWhe & " LEFT JOIN CAD_AREA CA"
		sRsmSqlWhe = sRsmSqlWhe & " ON CAL.CodArea=CA.CodArea NULL "
		sRsmSqlWhe = sRsmSqlWhe & "    AND CAL.CodEmpresa = CA.CodEmpresa NULL)"
		sRsmSqlWhe = sRsmSqlWhe & " LEFT JOIN TIPO_AFASTAMENTO TA"
		sRsmSqlWhe = sRsmSqlWhe & " ON HA.hafTipoAfastamento=TA.tafTipoAfastamento NULL)"
		sRsmSqlWhe = sRsmSqlWhe & " LEFT JOIN MOTAFAST MA"
		sRsmSqlWhe = sRsmSqlWhe & " ON HA.hafMotivoAfastamento=MA.cadCodDetAssunto NULL)"
		sRsmSqlWhe = sRsmSqlWhe & " LEFT JOIN ENCAMNTO EC"
		sRsmSqlWhe = sRsmSqlWhe & " ON HA.hafEspecialidade=EC.cadCodDetAssunto NULL)"

		sRsmSqlWhe = sRsmSqlWhe & " WHERE ME.mteCodEmpresa =$[" & HSIS.CodEmpresa & "]"
		' Rows whose lotação belongs to company P_EmpLotac pass, and so do rows with no lotação at
		' all.
		sRsmSqlWhe = sRsmSqlWhe & " AND (L.lotCodEmpresa =$[" & P_EmpLotac & "] OR L.lotCodEmpresa IS NULL)"

		'Verifica se Filtra por Empresa/Filial
		If Not optOpc(0).Value Then
			' Every scope except optOpc(0) restricts to the branch chosen in CRFILIAL1. iNroFilial
			' is 0 if none is chosen.
			sRsmSqlWhe = sRsmSqlWhe & " AND ME.mteNroFilial = %" & CStr(iNroFilial)
		End If

		'Verifica se Filtra por Lotação
		If optOpc(2).Value Then
			sRsmSqlWhe = sRsmSqlWhe & " AND PFU.pfuCodLotacao = $[" & sLotac & "]"
		End If

		'Verifica se Filtra por Área
		If optOpc(3).Value Then
			sRsmSqlWhe = sRsmSqlWhe & " AND CAL.CodArea = $[" & sArea & "]"
		End If

		' Produces "AND (type = a OR type = b ...)". The closing parenthesis is added after the
		' loop. The validation above guarantees at least one term.
		For i = 1 To i_Atu
			If i = 1 Then
				sRsmSqlWhe = sRsmSqlWhe & " AND (PES.pesTipoPessoa =$[" & vtTpPess(i) & "]"
			Else
				sRsmSqlWhe = sRsmSqlWhe & " OR PES.pesTipoPessoa =$[" & vtTpPess(i) & "]"
			End If
		Next i

		sRsmSqlWhe = sRsmSqlWhe & ")"

		For i = 1 To i_x
			If i = 1 Then
				sRsmSqlWhe = sRsmSqlWhe & " AND (HA.hafTipoAfastamento =$[" & vtTpAfast(i) & "]"
			Else
				sRsmSqlWhe = sRsmSqlWhe & " OR HA.hafTipoAfastamento =$[" & vtTpAfast(i) & "]"
			End If
		Next i

		sRsmSqlWhe = sRsmSqlWhe & ")"

		' Together with the next condition, keeps absences that overlap the period. An absence
		' qualifies if it starts on or before the final date and either has no return date or
		' returns on or after the initial date.
		sRsmSqlWhe = sRsmSqlWhe & " AND HA.hafDataInicioAfast <= @" & txeDataFinal.FormattedText

		sRsmSqlWhe = sRsmSqlWhe & " AND (HA.hafDataRetorno Is NULL OR HA.hafDataRetorno >= @" & txeDataInicial.FormattedText & ")"

		'Verifica Ordem Alfabética/Ordem de Afastamento
		If optOpcEmis(0).Value Then
			If opOrdem(0).Value Then
				sRsmSqlOrd = " ORDER BY ME.mteCodEmpresa, HA.hafDataInicioAfast, ME.mteNomeExtenso ASC"
			Else
				sRsmSqlOrd = " ORDER BY ME.mteCodEmpresa, ME.mteNomeExtenso ASC"
			End If
		ElseIf optOpcEmis(1).Value Then
			If opOrdem(0).Value Then
				sRsmSqlOrd = " ORDER BY ME.mteCodEmpresa, ME.mteNroFilial, HA.hafDataInicioAfast, ME.mteNomeExtenso ASC"
			Else
				sRsmSqlOrd = " ORDER BY ME.mteCodEmpresa, ME.mteNroFilial, ME.mteNomeExtenso ASC"
			End If
		ElseIf optOpcEmis(2).Value Then
			If opOrdem(0).Value Then
				sRsmSqlOrd = " ORDER BY ME.mteCodEmpresa, ME.mteNroFilial, CAL.CodArea, PFU.pfuCodLotacao, HA.hafDataInicioAfast, ME.mteNomeExtenso ASC"
			Else
				sRsmSqlOrd = " ORDER BY ME.mteCodEmpresa, ME.mteNroFilial, CAL.CodArea, PFU.pfuCodLotacao, ME.mteNomeExtenso ASC"
			End If
		ElseIf optOpcEmis(3).Value Then
			If opOrdem(0).Value Then
				sRsmSqlOrd = " ORDER BY ME.mteCodEmpresa, ME.mteNroFilial, CAL.CodArea, HA.hafDataInicioAfast, ME.mteNomeExtenso ASC"
			Else
				sRsmSqlOrd = " ORDER BY ME.mteCodEmpresa, ME.mteNroFilial, CAL.CodArea, ME.mteNomeExtenso ASC"
			End If
		End If

		sRsmSqlCnt = "SELECT COUNT(*) AS C "

		With oSQL
			' CR_Traduz converts the marked text into the SQL it exposes in CR_SQLGerado. On
			' failure, the generated text is shown together with the message.
			If .CR_Traduz(sRsmSqlCnt & sRsmSqlWhe) Then
				oRsm = HSIS.BDConexao.Execute(.CR_SQLGerado)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical Or vbApplicationModal, "Controle de Absenteísmo")
				GoTo L_cmdExporta_Click_2
			End If
		End With

		' The count drives the progress step and stops the export before the header is written
		' when nothing matches. In that case the file is left created but empty.
		lQtdReg = CInt(oRsm.Fields("c").Value)
		oRsm.Close()

		If lQtdReg = 0 Then
			'Nem um Registro Retornado
			Call oErr.CR_ExibeErros(289, "", vbCritical Or vbApplicationModal, "Crítica", 1)
			GoTo L_cmdExporta_Click_2
		End If

		'Seta Percentual Progresso
		fPerProg = 100 / lQtdReg
		lQtd = 0

		'Inicializa Barra Progresso
		Call CR_fSetProgresso("Geração Arquivo Absenteísmo...", 2, "Inicializando... ", "", 0)

		' Header line. The order of these field names must match the order in which fields are
		' appended to sLin below.
		sTexto = "Seq;CodEmpresa;Empresa;NroFilial;Filial;CodArea;Area;CodLotacao;Lotacao;Matric;Colaborador;TipoPessoa;CodAfast;Afastamento;Especialidade;Saida;Retorno;DiasAfast;HorasAfast;MinutosAfast;Motivo;CID"

		FilePrintLine6(i_est, sTexto)

		sRsmSql = "SELECT  HA.*, ME.*, F.*, E.*, PES.pesTipoPessoa, PFU.pfuCodLotacao,"
		sRsmSql = sRsmSql & " L.lotDenominacao, CAL.CodArea, CA.Denominacao, TA.tafDenominacao,"
		sRsmSql = sRsmSql & " MA.cadDenominacao AS MOT, EC.cadDenominacao AS ESP"

		With oSQL
			If .CR_Traduz(sRsmSql & sRsmSqlWhe & sRsmSqlOrd) Then
				oRsm = HSIS.BDConexao.Execute(.CR_SQLGerado)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical Or vbApplicationModal, "Controle de Absenteísmo")
				GoTo L_cmdExporta_Click_2
			End If
		End With

		Do While Not oRsm.EOF

			lQtd = lQtd + 1

			'Linha Que Será Gerado
			sLin = lQtd & ";"

			'CodEmpresa
			sLin = sLin & oRsm.Fields("mteCodEmpresa").Value & ";"

			'Empresa
			sLin = sLin & oRsm.Fields("empRazaoSocial").Value & ";"

			'NroFilial
			sLin = sLin & oRsm.Fields("mteNroFilial").Value & ";"

			'Filial
			sLin = sLin & oRsm.Fields("filNomeFilial").Value & ";"

			'CodArea
			If Not IsDBNull(oRsm.Fields("CodArea").Value) Then
				sLin = sLin & oRsm.Fields("CodArea").Value & ";"
			Else
				sLin = sLin & ";"
			End If

			'Area
			If Not IsDBNull(oRsm.Fields("Denominacao").Value) Then
				sLin = sLin & oRsm.Fields("Denominacao").Value & ";"
			Else
				sLin = sLin & ";"
			End If

			'CodLotacao
			sLin = sLin & oRsm.Fields("pfuCodLotacao").Value & ";"

			'Lotação
			sLin = sLin & oRsm.Fields("lotDenominacao").Value & ";"

			'Matricula
			sLin = sLin & oRsm.Fields("mteNroMatrExterno").Value & ";"

			'Colaborador
			sLin = sLin & oRsm.Fields("mteNomeExtenso").Value & ";"

			'TipoPessoa
			sLin = sLin & oRsm.Fields("pesTipoPessoa").Value & ";"

			'CodAfast
			sLin = sLin & oRsm.Fields("hafTipoAfastamento").Value & ";"

			'Afastamento
			sLin = sLin & oRsm.Fields("tafDenominacao").Value & ";"

			'Especialidade
			If Not IsDBNull(oRsm.Fields("ESP").Value) Then
				sLin = sLin & oRsm.Fields("ESP").Value & ";"
			Else
				sLin = sLin & ";"
			End If

			'Saida
			sLin = sLin & Format6(oRsm.Fields("hafDataInicioAfast").Value, "dd/mm/yyyy") & ";"

			'Retorno
			If IsDBNull(oRsm.Fields("hafDataRetorno").Value) Then
				vRetorno = txeDataFinal.FormattedText
			ElseIf Trim(oRsm.Fields("hafDataRetorno").Value) = "" Then
				vRetorno = txeDataFinal.FormattedText
			ElseIf Format6(oRsm.Fields("hafDataRetorno").Value, "yyyy/mm/dd") > Format6(txeDataFinal.FormattedText, "yyyy/mm/dd") Then
				vRetorno = txeDataFinal.FormattedText
			Else
				vRetorno = oRsm.Fields("hafDataRetorno").Value
			End If

			sLin = sLin & Format6(vRetorno, "dd/mm/yyyy") & ";"

			'Nro de Dias de Afastamento

			iDias = 0

			' Text comparison: "07" and "08" are below "20", while "99" is not, so type 99 always
			' gets 0 days.
			If oRsm.Fields("hafTipoAfastamento").Value < "20" Then
				'Esta Rotina de Calculo de Absenteísmo é aplicada somente aos afastamentos com Tipo de Afastamento menor que 20
				If Format6(txeDataInicial.FormattedText, "yyyy/mm/dd") > Format6(oRsm.Fields("hafDataInicioAfast").Value, "yyyy/mm/dd") Then
					'Restante/Maior que Período
					iDias = DateDiff6("d", txeDataInicial.FormattedText, vRetorno) + 1
				Else
					'Inteiro
					iDias = DateDiff6("d", oRsm.Fields("hafDataInicioAfast").Value, vRetorno) + 1
				End If
			Else
				iDias = 0
			End If

			sLin = sLin & Format6(iDias, "##0") & ";"

			'Total de Horas de Afastamento
			If Not IsDBNull(oRsm.Fields("HAFHORASAFAST").Value) Then
				sLin = sLin & Format6(oRsm.Fields("HAFHORASAFAST").Value, "##0") & ";"
			Else
				sLin = sLin & ";"
			End If

			'Total de Minutos de Afastamento
			If Not IsDBNull(oRsm.Fields("HAFMINUTOSAFAST").Value) Then
				sLin = sLin & Format6(oRsm.Fields("HAFMINUTOSAFAST").Value, "##0") & ";"
			Else
				sLin = sLin & ";"
			End If

			'Motivo
			If Not IsDBNull(oRsm.Fields("MOT").Value) Then
				sLin = sLin & oRsm.Fields("MOT").Value & ";"
			Else
				sLin = sLin & ";"
			End If

			'CID - Só é gerado caso o TipoAfast for no INSS, Doença/Acidente do Trabalho/Acidente de Trajeto
			If oRsm.Fields("hafTipoAfastamento").Value = "07" Or oRsm.Fields("hafTipoAfastamento").Value = "08" Or oRsm.Fields("hafTipoAfastamento").Value = "99" Then
				sCID = sBuscaCID(oRsm.Fields("mteCodPessoa").Value, oRsm.Fields("hafDataInicioAfast").Value)

				If sCID <> "" Then
					sLin = sLin & sCID & ";"
				Else
					sLin = sLin & ";"
				End If
			End If

			FilePrintLine6(i_est, sLin)

			' Converts the running count to a percentage for the progress bar. DoEvents6 below
			' keeps the form responsive while the loop runs.
			Call CR_fSetProgresso("Geração Arquivo Absenteísmo...", 1, "Processando...", "", CShort(lQtd * fPerProg))

			'Retorna ao Próximo Contratado
			oRsm.MoveNext()

			'Interface Respire
			DoEvents6()
		Loop

		Call CR_sResetProgresso()

		Me.Refresh()

' The normal end also falls through here, so the progress reset and refresh run twice on success.
L_cmdExporta_Click_2:
		Call CR_sResetProgresso()
		Me.Refresh()
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

		' Closes the recordset only if it was created and is still open. The early exits can
		' arrive here with the count recordset already closed.
		If oRsm IsNot Nothing AndAlso oRsm.State = ADODB.ObjectStateEnum.adStateOpen Then
			oRsm.Close()
		End If

		'Fecha Arquivo
		If iArqAberto = 0 Then Exit Sub
		FileClose6(i_est)

		Exit Sub

L_cmdExporta_Click_1:
		' Error 32755 is the dialog cancel raised because CancelError is set. It ends the export
		' without a message.
		If Err.Number <> 32755 Then
			Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical Or vbApplicationModal, "Impressão")
		End If
		Resume L_cmdExporta_Click_2

	End Sub

	''' <summary>
	''' Finds the consultation recorded for this person with this absence date. The first match's
	''' consultation date and time, together with P_EmpExMed, are used to obtain the CID code. It
	''' returns "" when no row matches or on any error.
	''' </summary>
	Private Function sBuscaCID(ByVal pCodPessoa As Integer, ByVal pDtHistAfast As String) As String

		Dim RecSet As ADODB.Recordset 'Recordset do Arquivo Principal
		Dim sRsmSql As String

		On Error GoTo L_sBuscaCID_1

		sBuscaCID = ""

		sRsmSql = "SELECT * FROM SAU_CONSULTA"
		sRsmSql = sRsmSql & " WHERE "
		sRsmSql = sRsmSql & " cslCodPessoa = " & pCodPessoa
		' CR_FormatData formats the date for the database type in HSIS.BDClasse, because this SQL
		' is executed directly rather than through CR_Traduz.
		sRsmSql = sRsmSql & " AND cslDataAfastamento = " & oLib.CR_FormatData(pDtHistAfast, HSIS.BDClasse)

		RecSet = HSIS.BDConexao.Execute(sRsmSql)

		If Not RecSet.EOF Then
			'O Parametro Tem que ser P_EmpExMed, pois é este que vai ser usado no SAU_CONSULTA
			sBuscaCID = oModObj.CR_f77GetCodCid(pCodPessoa, P_EmpExMed, RecSet.Fields("cslDataConsulta").Value, RecSet.Fields("cslHoraConsulta").Value)
		End If

L_sBuscaCID_2:
		' If Execute failed, RecSet is still Nothing and closing is skipped.
		If RecSet IsNot Nothing Then
			RecSet.Close()
		End If

		RecSet = Nothing

		Exit Function

L_sBuscaCID_1:
		sBuscaCID = ""
		Resume L_sBuscaCID_2

	End Function

	''' <summary>
	''' Applies the same validations as the export, then builds a report selection formula. The
	''' formula mirrors the export's filters and date-overlap rule and passes company name, layout,
	''' dates and order as report formulas before printing.
	''' </summary>
	Private Sub sImprime()

		Dim sTexto As String
		Dim i, iPos, i_x, i_y As Short
		Dim sRsmSql As String

		On Error GoTo L_sImprime_1

		i_x = 0
		For i = 0 To lstTpPes.ListCount - 1
			If lstTpPes.Selected(i) Then
				sTexto = lstTpPes.List(i)
				iPos = InStr(sTexto, "-")
				sTexto = Strings.Left(sTexto, iPos - 1)
				i_x = i_x + 1
				vtTpPess(i_x) = sTexto
			End If
		Next i

		If i_x = 0 Then
			Call oErr.CR_Msg(264, vbInformation, "Crítica")
			lstTpPes.SetFocus()
			Exit Sub
		End If

		i_y = 0
		For i = 0 To lstTpAfast.ListCount - 1
			If lstTpAfast.Selected(i) Then
				sTexto = lstTpAfast.List(i)
				iPos = InStr(sTexto, "-")
				sTexto = Strings.Left(sTexto, iPos - 1)
				i_y = i_y + 1
				vtTpAfast(i_y) = sTexto
			End If
		Next i

		If i_y = 0 Then
			MsgBox6("Nenhum Tipo de Afastamente foi selecionado!", MsgBoxStyle.Information, "Crítica")
			lstTpAfast.SetFocus()
			Exit Sub
		End If

		If Not IsDate6(txeDataInicial.FormattedText) Then
			Call oErr.CR_Msg(22, vbInformation, "Crítica")
			txeDataInicial.SetFocus()
			Exit Sub
		End If

		If Not IsDate6(txeDataFinal.FormattedText) Then
			Call oErr.CR_Msg(22, vbInformation, "Crítica")
			txeDataFinal.SetFocus()
			Exit Sub
		End If

		If optOpc(2).Value And Trim(txNomeLotacao.Text) = "" Then
			MsgBox6("Informe a Lotação!", MsgBoxStyle.Information, "Crítica")
			cmdPLst(1).SetFocus()
			Exit Sub
		End If

		If optOpc(3).Value And Trim(txNomeArea.Text) = "" Then
			MsgBox6("Informe a Área!", MsgBoxStyle.Information, "Crítica")
			cmdPLst(0).SetFocus()
			Exit Sub
		End If

		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

		'Seta o Caption do GER
		Call CR_s77SetRPreviewDim(Report1, Me.Caption)

		'Faz o logon no DataBase usando usuário/senha
		Call Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

		' Conditions are joined with AND and each optional clause ends with " AND ", so the
		' person-type "in [...]" list must always follow. Validation guarantees it is non-empty.
		sRsmSql = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "' AND"

		'Verifica se Filtra por Empresa/Filial
		If Not optOpc(0).Value Then
			sRsmSql = sRsmSql & "{MATRICULA_EXTERNA.mteNroFilial} = " & CStr(iNroFilial) & " AND "
		End If

		'Verifica se Filtra por Lotação
		If optOpc(2).Value Then
			sRsmSql = sRsmSql & "{PESSOA_FUNC.pfuCodLotacao} = '" & sLotac & "' AND "
		End If

		'Verifica se Filtra por Área
		If optOpc(3).Value Then
			sRsmSql = sRsmSql & "{CAD_AREA_LOTACAO.CodArea} = '" & sArea & "' AND "
		End If

		For i = 1 To i_x
			If i = 1 Then
				sRsmSql = sRsmSql & " {PESSOA_PESS.pesTipoPessoa} in ['" & vtTpPess(i) & "'"
			Else
				sRsmSql = sRsmSql & ", '" & vtTpPess(i) & "'"
			End If
		Next i

		sRsmSql = sRsmSql & "]"

		For i = 1 To i_y
			If i = 1 Then
				sRsmSql = sRsmSql & " AND {HIST_AFASTAMENTO.hafTipoAfastamento} in ['" & vtTpAfast(i) & "'"
			Else
				sRsmSql = sRsmSql & ", '" & vtTpAfast(i) & "'"
			End If
		Next i

		sRsmSql = sRsmSql & "]"

		' Dates are passed as Date(year, month, day) built from the typed text, so the formula
		' does not depend on how dates are written as text.
		sRsmSql = sRsmSql & " AND {HIST_AFASTAMENTO.hafDataInicioAfast} <= Date(" & Year(txeDataFinal.FormattedText) & "," & Month(txeDataFinal.FormattedText) & "," & VB.Day(txeDataFinal.FormattedText) & ")"

		sRsmSql = sRsmSql & " AND (IsNull({HIST_AFASTAMENTO.hafDataRetorno}) OR {HIST_AFASTAMENTO.hafDataRetorno} >= Date(" & Year(txeDataInicial.FormattedText) & "," & Month(txeDataInicial.FormattedText) & "," & VB.Day(txeDataInicial.FormattedText) & "))"

		' Maps the scope and grouping choice to TpRes. For the lotação scope only optOpcEmis(2)
		' maps; optOpc_Click always selects that one and disables the others.
		If optOpc(0).Value Then
			If optOpcEmis(0).Value Then
				intTpRes = 1
			ElseIf optOpcEmis(1).Value Then
				intTpRes = 2
			ElseIf optOpcEmis(2).Value Then
				intTpRes = 3
			ElseIf optOpcEmis(3).Value Then
				intTpRes = 4
			End If
		ElseIf optOpc(1).Value Then
			If optOpcEmis(1).Value Then
				intTpRes = 2
			ElseIf optOpcEmis(2).Value Then
				intTpRes = 3
			ElseIf optOpcEmis(3).Value Then
				intTpRes = 4
			End If
		ElseIf optOpc(2).Value Then
			If optOpcEmis(2).Value Then
				intTpRes = 3
			End If
		ElseIf optOpc(3).Value Then
			If optOpcEmis(2).Value Then
				intTpRes = 3
			ElseIf optOpcEmis(3).Value Then
				intTpRes = 4
			End If
		End If

		Report1.SelectionFormula = sRsmSql
		' Single quotes in the company name are doubled so the quoted formula string stays intact.
		Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'")
		Report1.SetFormula("TpRes= " & CStr(intTpRes), 1)
		Report1.SetFormula("DataInicio= Date(" & Year(txeDataInicial.FormattedText) & "," & Month(txeDataInicial.FormattedText) & "," & VB.Day(txeDataInicial.FormattedText) & ")", 2)
		Report1.SetFormula("DataRefer= Date(" & Year(txeDataFinal.FormattedText) & "," & Month(txeDataFinal.FormattedText) & "," & VB.Day(txeDataFinal.FormattedText) & ")", 3)

		' Matches the export: opOrdem(0), ordering by start date and then name, is sent as 2;
		' name-only ordering is sent as 1.
		If opOrdem(0).Value Then
			Report1.SetFormula("OrdemImp= 2", 4)
		Else
			Report1.SetFormula("OrdemImp= 1", 4)
		End If

		Report1.ReportFileName = CR_f76MontaNomeExterno("roctab", False, 0)

		' Action returns False on failure. Its code and message are then shown to the user.
		If Not Report1.Action(1) Then
			Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical Or vbApplicationModal, "Impressão")
		End If


L_sImprime_2:
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

		Exit Sub

L_sImprime_1:
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical Or vbApplicationModal, "Impressão")
		Resume L_sImprime_2

	End Sub

	''' <summary>
	''' Sets up the shared pick list for area (Index 0) or lotação (Index 1). Index is stored in
	''' PL1.Indice so that PL1_Change knows which field the returned values belong to.
	''' </summary>
	Private Sub cmdPLst_Click(ByRef Index As Short)

		'Pick List
		PL1.DBClasse = HSIS.BDClasse
		PL1.DBConexao = HSIS.BDConexao

		'PickList Simples
		PL1.Tipo = CRPLst80.crEnumTipoPickList.crTipoNormal

		'Define Cliente PickList
		PL1.Indice = Index

		Select Case Index
			Case 0
				PL1.Titulo = "Área Física"
				PL1.Campo1 = "CodArea"
				PL1.Campo2 = "Denominacao"
				PL1.Sql = "CAD_AREA WHERE CodEmpresa='" & P_EmpLotac & "'"
				PL1.SqlOrdCod = "ORDER BY CodArea ASC"
				PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"

			Case 1
				PL1.Titulo = "Lotação"
				PL1.Campo1 = "lotCodLotacao"
				PL1.Campo2 = "lotDenominacao"
				' Only lotações with lotHabilitado = 0 are offered.
				PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & P_EmpLotac & "' AND lotHabilitado=0"
				PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
				PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
		End Select

		'Ativa Pick List
		PL1.Ativa()
	End Sub

	''' <summary>
	''' Checks every person type.
	''' </summary>
	Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click

		Dim J As Short

		For J = 0 To lstTpPes.ListCount - 1
			lstTpPes.Selected(J) = True
		Next J

	End Sub

	''' <summary>
	''' Checks every absence type.
	''' </summary>
	Private Sub cmdSelTpAfTodos_Click() Handles cmdSelTpAfTodos.Click

		Dim J As Short

		For J = 0 To lstTpAfast.ListCount - 1
			lstTpAfast.Selected(J) = True
		Next J

	End Sub

	Private Sub CRFILIAL1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRFILIAL1.Erro

		Call oErr.CR_ExibeErros(CodErro, Descricao, vbCritical Or vbApplicationModal, OndeOcorreu, Tipo)

	End Sub

	''' <summary>
	''' pModo False means no branch is chosen, so iNroFilial becomes 0. Any non-company scope then
	''' filters on branch 0.
	''' </summary>
	Private Sub CRFILIAL1_Resposta(ByVal pModo As Boolean) Handles CRFILIAL1.Resposta

		If pModo Then
			iNroFilial = CRFILIAL1.CR_NroFilial
		Else
			iNroFilial = 0
		End If

	End Sub

	Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado

		' Errors from unloading or printing are ignored here. sImprime reports its own errors.
		On Error Resume Next

		Select Case Button.Key

			Case "SAI"
				Call Unload6(Me)

			Case "IMPRIME"
				Call sImprime()

		End Select

	End Sub

	Private Sub Form_Load() Handles MyBase.Load

		Call setaHelpContextID(Me)

		Me.Icon = FMDI.Icon
		' Form-wide counter shared with other forms. It is incremented here and decremented in
		' Form_Unload, so every load must be paired with an unload.
		I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1

		Call CRTBAR1.CR_SetBarra("0000001")

		'Carrega filial
		With CRFILIAL1
			.CR_DBConexao = HSIS.BDConexao
			.CR_DBClasse = HSIS.BDClasse
			.CR_IncluiMsgSelecao = False
			.CR_CodEmpresa = HSIS.CodEmpresa
			.CR_IncluiTODAS = False
			.CR_ModoDeCarga = CRSelFilial80.crEnumFilialModoCarga.crFILIAL_AcessoUsuario
			.CR_UsrNivel = HSIS.UsrNivel
			.CR_UsrNome = HSIS.UsrNome
			.CR_TipoRestricao = oModObj.CR_TipoRestricao
			.CR_Carrega()
		End With

		' Defaults the period to the current month: day 01 through the last day returned by
		' CR_fUltimoDiaMes.
		txeDataInicial.Text = Format6("01" & "/" & Format6(Month(Today), "0#") & "/" & CStr(Year(Today)), "dd/mm/yyyy")

		Dim Dia As Short = oLib.CR_fUltimoDiaMes(Month(Today), Year(Today))

		txeDataFinal.Text = Format6(Format6(Dia, "0#") & "/" & Format6(Month(Today), "0#") & "/" & CStr(Year(Today)), "dd/mm/yyyy")
		optOpc(0).Value = True

		' Must run before any export or print, because these calls size the vtTpPess and vtTpAfast
		' buffers.
		Call sCarregaTpPess(lstTpPes)
		Call sCarregaTpAfast(lstTpAfast)

		Report1 = New CRRelMgr80.CRGerenciadorRelatorios

		Call CR_s77SetRPreviewDim(Report1, Me.Caption)

	End Sub

	''' <summary>
	''' Loads only person types with PesFisCadastro = 1 into the list, and sizes vtTpPess to the
	''' number actually added.
	''' </summary>
	Private Sub sCarregaTpPess(ByRef pLstTpPess As VB6CheckedListBox)

		Dim oTpPes As oTipoPessoa
		Dim iCont As Short

		oTpPes = New oTipoPessoa
		oTpPes.BD = HSIS.BDConexao

		On Error GoTo L_sCarregaTpPess_1
		oTpPes.SetTotal = True
		oTpPes.MontaSet()

		iCont = 0
		Do While oTpPes.Retorno = 0
			If oTpPes.PesFisCadastro = 1 Then
				Call pLstTpPess.AddItem(oTpPes.CodTipoPessoa & "-" & oTpPes.Denominacao)
				iCont = iCont + 1
			End If
			oTpPes.LeProximo()
		Loop

		ReDim vtTpPess(iCont)

L_sCarregaTpPess_1:
		If Err.Number Then
			Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Carrega Tipos de Pessoa")
			Resume L_sCarregaTpPess_2
		End If

L_sCarregaTpPess_2:


	End Sub

	''' <summary>
	''' Balances the increment in Form_Load.
	''' </summary>
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

		I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1

	End Sub

	''' <summary>
	''' Changing scope enables only the groupings valid for it and always resets the grouping to
	''' optOpcEmis(2), which every scope allows.
	''' </summary>
	Private Sub optOpc_Click(ByRef Index As Short)

		Select Case Index

			Case 0
				optOpcEmis(0).Enabled = True
				optOpcEmis(1).Enabled = True
				optOpcEmis(3).Enabled = True
				optOpcEmis(2).Enabled = True

				optOpcEmis(2).Value = True

			Case 1
				optOpcEmis(0).Enabled = False
				optOpcEmis(1).Enabled = True
				optOpcEmis(3).Enabled = True
				optOpcEmis(2).Enabled = True

				optOpcEmis(2).Value = True

			Case 2
				optOpcEmis(0).Enabled = False
				optOpcEmis(1).Enabled = False
				optOpcEmis(3).Enabled = False
				optOpcEmis(2).Enabled = True

				optOpcEmis(2).Value = True

			Case 3
				optOpcEmis(0).Enabled = False
				optOpcEmis(1).Enabled = False
				optOpcEmis(3).Enabled = True
				optOpcEmis(2).Enabled = True

				optOpcEmis(2).Value = True

		End Select

	End Sub

	''' <summary>
	''' The Select stores the returned code and name whenever the pick list reports a change. When
	''' Status is True, the matching scope option is also enabled and selected. Any Indice other
	''' than 1 is treated as area.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

		Select Case Indice

			Case 0 'Area Fisica
				sArea = PL1.Retorno1
				txNomeArea.Text = PL1.Retorno2

			Case 1 'Lotação
				sLotac = PL1.Retorno1
				txNomeLotacao.Text = PL1.Retorno2

		End Select

		If Status Then
			If Indice = 1 Then
				sLotac = PL1.Retorno1
				txNomeLotacao.Text = PL1.Retorno2
				optOpc(2).Enabled = True
				optOpc(2).Value = True
			Else
				sArea = PL1.Retorno1
				txNomeArea.Text = PL1.Retorno2
				optOpc(3).Enabled = True
				optOpc(3).Value = True
			End If
		End If

		' Restores the cursor once the pick list returns.
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

	End Sub

	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

		Call oErr.CR_TrataErros(CodErro, Descricao, vbCritical Or vbApplicationModal, "Picklist")

	End Sub

	''' <summary>
	''' Reapplies the input mask on entry, because leaving an empty field may have changed it.
	''' </summary>
	Private Sub txeDataFinal_GotFocus() Handles txeDataFinal.GotFocus
		txeDataFinal.Mask = "##/##/####"
	End Sub

	''' <summary>
	''' Returns focus to a non-empty field that does not hold a valid date. An empty field is reset
	''' to a bare mask with no format or text.
	''' </summary>
	Private Sub txeDataFinal_LostFocus() Handles txeDataFinal.LostFocus

		If Trim(txeDataFinal.Text) <> "" Then
			If Not IsDate6(txeDataFinal.FormattedText) Then
				Call oErr.CR_Msg(22, vbInformation, "Crítica")
				txeDataFinal.SetFocus()
				Exit Sub
			End If
		End If

		If Trim(txeDataFinal.Text) = "" Then
			txeDataFinal.Mask = "##/##/####"
			txeDataFinal.Format = ""
			txeDataFinal.Text = ""
		End If

	End Sub

	''' <summary>
	''' Same masking rule as for the final date.
	''' </summary>
	Private Sub txeDataInicial_GotFocus() Handles txeDataInicial.GotFocus
		txeDataInicial.Mask = "##/##/####"
	End Sub

	''' <summary>
	''' Same validation and reset rule as for the final date.
	''' </summary>
	Private Sub txeDataInicial_LostFocus() Handles txeDataInicial.LostFocus

		If Trim(txeDataInicial.Text) <> "" Then
			If Not IsDate6(txeDataInicial.FormattedText) Then
				Call oErr.CR_Msg(22, vbInformation, "Crítica")
				txeDataInicial.SetFocus()
				Exit Sub
			End If
		End If

		If Trim(txeDataInicial.Text) = "" Then
			txeDataInicial.Mask = "##/##/####"
			txeDataInicial.Format = ""
			txeDataInicial.Text = ""
		End If

	End Sub
End Class
