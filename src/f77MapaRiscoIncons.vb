' Checks, for one month, whether each person's placements match a recorded risk-map environment,
' and lists the placements that have none. The generator methods read each risk-map row of the
' period and expand it over branches, departments and jobs. For each combination they write one
' environment record and its protective-equipment records, after first calling Exclui for the
' company. sImprime reads the month and the filters picked in the six list tabs, then runs the
' eSocial generator. It then walks each matching person's department and salary histories in
' date-bounded segments, and writes a row to oSauMpRisco for every segment whose environment key
' has no record. Form_Load must run first, because it connects oSauMpRisco and fills the lists,
' and the company selection in tab 0 drives what tabs 1, 2, 3 and 5 show.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VBRUN
Friend Class f77MapaRiscoIncons
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' sImprime creates this report object again on each run and sets its formulas, selection,
	''' destination and file before printing or exporting.
	''' </summary>
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	''' <summary>
	''' Holds the consistency rows. Form_Load gives it its connection. sImprime clears the rows for
	''' this workstation and company, then saves one row for each placement segment that has no
	''' matching environment.
	''' </summary>
	Dim oSauMpRisco As New o77SauConsMpRisco
	Dim vtDtInicVigencia() As Object
	Dim vtDtFimVigencia() As Object
	Dim vtCaracFolha() As Short
	Dim vtTpFol() As Short
	Dim vtCodFolha() As String
	Dim iArquivo As Short
	''' <summary>
	''' Option 15 as the last CR_sGeraMapaRiscos_eSocial_25Detalhado read it: True leaves the job out of
	''' the environment code.
	''' </summary>
	Dim lRestFilial As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        chkOpcaoRel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)(New VBLibrary.VB6CheckBox() {chkOpcaoRel_002, chkOpcaoRel_001})
        optQuebra = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optQuebra_001, optQuebra_000, optQuebra_003, optQuebra_002})
        fraIntervaloDatas = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Frame)(New VBLibrary.VB6Frame() {fraIntervaloDatas_000})
        lblDataIni = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {lblDataIni_000})
        cmdTodDes = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdTodDes_003, cmdTodDes_004, cmdTodDes_005, cmdTodDes_002, cmdTodDes_001, cmdTodDes_000})
        cmdTodSel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdTodSel_003, cmdTodSel_004, cmdTodSel_005, cmdTodSel_002, cmdTodSel_001, cmdTodSel_000})
        lstDados = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckedListBox)(New VBLibrary.VB6CheckedListBox() {lstDados_003, lstDados_004, lstDados_005, lstDados_000, lstDados_002, lstDados_001})
        lblDados = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {lblDados_003, lblDados_004, lblDados_005, lblDados_002, lblDados_000, lblDados_001})
        MyBase.ObjectIsInitializing = False
    End Sub
	
	''' <summary>
	''' Writes one environment record for each branch, department and job reached by a risk-map row
	''' of the period, plus that row's equipment records. It declares its own option-15 flag, so the
	''' form field lRestFilial is left as it was. It copies only four environment descriptions.
	''' Every stop message (no map rows, no branches, no jobs, unknown branch, missing GPS) ends the
	''' whole run at Final, not just the current map row.
	''' </summary>
	Public Sub CR_sGeraMapaRiscosDetalhado(ByVal pEmpExMed As String, ByVal pDataInicial As Object, ByVal pDataFinal As Object, ByVal pTipoEmpresa As String)
		
		Dim sSql As String
        Dim rs As ADODB.Recordset
		
		Dim ErrorStatus As Short
		Dim i As Integer
		Dim fator As Double
		Dim contador As Short
		Dim aFilial() As Short
		Dim iFilial As Short
		Dim aCargo(,) As String
		Dim iCargo As Short
		Dim aLotac() As String
		Dim iLotac As Short
		
		Dim oEso As New o77EsoSauLotCrgRisco
		Dim oEsoEpi As New o77EsoSauLotCrgRsEpi
		Dim o76SauMpRsIco As New o76SauMapaRiscoNew
		
		Dim lRestEpi As Boolean
		Dim lRestFilial As Boolean
		
		Dim sParamEmp As String
		Dim oFilial As New o76Filial
		Dim oGps As New oGRPS
		Dim oESoEquip As New oSauMpRsEqp
		
		' Errors jump to TrataErro, whose status decides whether the failing line is retried,
		' skipped, or the run is ended at Final.
		On Error GoTo TrataErro
		
		' The progress window cannot be interrupted and starts at zero. It advances once per
		' finished map row.
		oProgresso.CR_iAtivaGlobal = False
		oProgresso.CR_iPermiteInterromper = False
		oProgresso.CR_iTituloJanela = "Mapa de Riscos Detalhado"
		oProgresso.CR_iTituloProcesso = "Processando..."
		ErrorStatus = oProgresso.CR_SetProgresso("", 0)
		
		' Every data object gets the same HSIS connection and database class, so all reads and
		' writes of the run go through one connection.
		oEso.BDConexao = HSIS.BDConexao
		oEso.BDClasse = HSIS.BDClasse
		
		oEsoEpi.BDConexao = HSIS.BDConexao
		oEsoEpi.BDClasse = HSIS.BDClasse
		
		o76SauMpRsIco.BD = HSIS.BDConexao
		o76SauMpRsIco.TipoBanco = HSIS.BDClasse
		
		oEso.CodEmpresa = HSIS.CodEmpresa
		' Exclui is called with only the company set and before any record is written, so it
		' cannot remove records this run creates.
		oEso.Exclui()
		
		oFilial.BDConexao = HSIS.BDConexao
		oFilial.BDClasse = HSIS.BDClasse
		
		oGps.BD = HSIS.BDConexao
		oGps.TipoBanco = HSIS.BDClasse
		
		oESoEquip.BD = HSIS.BDConexao
		oESoEquip.TipoBanco = HSIS.BDClasse
		
		' Reads options 14 and 15 of module 7. An empty value, "0" or "1" makes each flag True,
		' and any other value makes it False. With option 14 True, each map row keeps only its own
		' department. With option 15 True, every job slot is "" and the environment key carries no
		' job.
		ErrorStatus = oFAD.CR_fGetOpcaoModulo(7, 14, sParamEmp)
		If sParamEmp = "" Or sParamEmp = "0" Or sParamEmp = "1" Then
			lRestEpi = True
		Else
			lRestEpi = False
		End If
		ErrorStatus = oFAD.CR_fGetOpcaoModulo(7, 15, sParamEmp)
		If sParamEmp = "" Or sParamEmp = "0" Or sParamEmp = "1" Then
			lRestFilial = True
		Else
			lRestFilial = False
		End If
		
		o76SauMpRsIco.CodEmpresa = HSIS.CodEmpresa
		o76SauMpRsIco.TotalSet = True
		
		' MontaSet4 opens the map rows for the period, using the department and exam companies as
		' filters. NrRegistros is their count, and Retorno stays 0 while there is a current row.
		o76SauMpRsIco.MontaSet4(P_EmpLotac, pEmpExMed, pDataInicial, pDataFinal)
		
		If o76SauMpRsIco.NrRegistros Then
			
			' fator is the share of the progress bar for one map row. With 40 rows it is 2.5, so
			' the bar reaches 100 after the last row.
			fator = 100 / o76SauMpRsIco.NrRegistros
			i = 0
		Else
			Call MsgBox6("Não há mapa de riscos a ser processado para esta competência!", MsgBoxStyle.Critical, "Crítica")
			GoTo Final
		End If
		
		' One pass per map row. LeProximo at the end of the pass moves to the next row and ends
		' the loop when Retorno becomes nonzero.
		Do While o76SauMpRsIco.Retorno = 0
			
			' The arrays are one-based, so slot 0 stays empty and UBound equals the count. A
			' nonzero NroFilial gives just that branch. Zero expands to every branch that has
			' registered, non-candidate people whose last status is not '3'.
			ReDim aFilial(0)
			iFilial = 0
			If o76SauMpRsIco.NroFilial Then
				iFilial = iFilial + 1
				ReDim Preserve aFilial(iFilial)
				aFilial(iFilial) = o76SauMpRsIco.NroFilial
			Else
				sSql = "SELECT Distinct mteNroFilial FROM MATRICULA_EXTERNA"
				sSql = sSql & " WHERE mteCodEmpresa='" & HSIS.CodEmpresa & "'"
				sSql = sSql & " AND mteCandidato = 0"
				sSql = sSql & " AND mteUltSituacao <> '3'"
				sSql = sSql & " ORDER BY mteNroFilial ASC"
				
                rs = HSIS.BDConexao.Execute(sSql)

                ' A company with no such branch stops the whole run, not only this map row.
                If rs.EOF Then

                    Call MsgBox6("Não há filiais para o mapa de riscos a ser processado para esta competência!", MsgBoxStyle.Critical, "Crítica")
                    GoTo Final

                End If

                Do While Not rs.EOF
                    iFilial = iFilial + 1
                    ReDim Preserve aFilial(iFilial)
                    aFilial(iFilial) = CShort(rs.Fields("mteNroFilial").Value)
                    rs.MoveNext()
                Loop

			End If
			
			' Example: branches 1 and 5 with 3 jobs and 1 job give aCargo(2, 3). Row 2 then holds
			' one job and two Nothing slots, which the combination loop skips.
			ReDim aCargo(iFilial, 0)
			For contador = 1 To iFilial
				iCargo = 0
				If lRestFilial = False Then
					' A specific job on the map row (anything but "0") is used for every branch.
					' "0" expands to the distinct jobs of active people in each branch, so
					' different branches can get different job lists.
					If o76SauMpRsIco.CodCargo <> "0" Then
						iCargo = iCargo + 1
						If iCargo > UBound(aCargo, 2) Then ReDim Preserve aCargo(iFilial, iCargo)
						aCargo(contador, iCargo) = o76SauMpRsIco.CodCargo
					Else
						
						sSql = "SELECT Distinct pffCodCargo FROM MATRICULA_EXTERNA, PESSOA_FIS_FUNC"
						sSql = sSql & " WHERE mteCodEmpresa='" & HSIS.CodEmpresa & "'"
						sSql = sSql & " AND mteNroFilial=" & aFilial(contador)
						sSql = sSql & " AND mteCodPessoa = pffCodPessoa"
						sSql = sSql & " AND mteCandidato = 0"
						sSql = sSql & " AND mteUltSituacao <> '3'"
						sSql = sSql & " ORDER BY pffCodCargo ASC"
                        rs = HSIS.BDConexao.Execute(sSql)

                        ' A branch where nobody has a job stops the run, even when other branches
                        ' have jobs.
                        If rs.EOF Then

                            Call MsgBox6("Não há cargos para o mapa de riscos a ser processado para esta competência!", MsgBoxStyle.Critical, "Crítica")
                            GoTo Final

                        End If

                        Do While Not rs.EOF
                            ' Null and blank job codes are skipped, so no environment key ends in
                            ' a bare "_".
                            If Not IsDBNull(rs.Fields("pffCodCargo").Value) Then
                                If Trim(CStr(rs.Fields("pffCodCargo").Value)) <> "" Then
                                    iCargo = iCargo + 1
                                    If iCargo > UBound(aCargo, 2) Then ReDim Preserve aCargo(iFilial, iCargo)
                                    aCargo(contador, iCargo) = CStr(rs.Fields("pffCodCargo").Value)
                                End If
                            End If
                            rs.MoveNext()
                        Loop

					End If
				Else
					' With option 15 True, each branch gets a single "" slot. "" is not Nothing,
					' so it passes the skip test below and produces a key without a job.
					iCargo = iCargo + 1
					If iCargo > UBound(aCargo, 2) Then ReDim Preserve aCargo(iFilial, iCargo)
					aCargo(contador, iCargo) = ""
				End If
			Next contador
			
			ReDim aLotac(0)
			iLotac = 0
			
			' With option 14 True only the row's own department is used. Otherwise it expands to
			' every enabled department of P_EmpLotac whose code starts with the row's code, so
			' "01" matches "01", "0102" and "0103".
			If lRestEpi = True Then
				iLotac = iLotac + 1
				ReDim Preserve aLotac(iLotac)
				aLotac(iLotac) = o76SauMpRsIco.CodLotacao
			Else
				
				sSql = "SELECT lotCodlotacao FROM LOTACAO"
				sSql = sSql & " WHERE lotCodEmpresa = '" & P_EmpLotac & "'"
				sSql = sSql & " And (lotHabilitado = 0 or lotHabilitado is Null)"
				sSql = sSql & " And lotCodlotacao like '" & o76SauMpRsIco.CodLotacao & "%'"
				sSql = sSql & " ORDER BY lotCodLotacao ASC"
                rs = HSIS.BDConexao.Execute(sSql)

                ' When no department matches, aLotac stays empty, so this map row writes nothing
                ' but still counts toward progress.
                Do While Not rs.EOF

                    iLotac = iLotac + 1
                    ReDim Preserve aLotac(iLotac)
                    aLotac(iLotac) = CStr(rs.Fields("lotCodlotacao").Value)
                    rs.MoveNext()

                Loop

            End If
			
			' The nested loops visit every branch × department × job combination, and each visit
			' saves one environment record.
			For iFilial = 1 To UBound(aFilial)
				oFilial.CodEmpresa = HSIS.CodEmpresa
				oFilial.NroFilial = aFilial(iFilial)
				oFilial.Habilitado = 0
				oFilial.TotalSet = False
				oFilial.MontaSet()
				' An unknown or disabled branch shows the company and branch and stops the run.
				If oFilial.Retorno Then
					Call MsgBox6("Filial não cadastrada! Emp./Filial: " & o76SauMpRsIco.CodEmpresa & "/" & aFilial(iFilial), MsgBoxStyle.Critical, "Crítica")
					GoTo Final
				End If
				For iLotac = 1 To UBound(aLotac)
					
					For iCargo = 1 To UBound(aCargo, 2)
						If aCargo(iFilial, iCargo) Is Nothing Then Continue For
						
						oGps.CodEmpresa = HSIS.CodEmpresa
						' The "0" prefix makes an empty linked GPS code read as 0, and "12" read
						' as 12. The lookup's Retorno then tells the code below whether that GPS
						' exists.
						oGps.CodGRPS = CShort("0" & CStr(o76SauMpRsIco.GerCodGpsVinculada))
						oGps.TpAcesso = 1
						oGps.MontaSet()
						
						oEso.CodEmpresa = o76SauMpRsIco.CodEmpresa
						oEso.NroFilial = aFilial(iFilial)
						oEso.CodLotacao = aLotac(iLotac)
						oEso.CodCargo = aCargo(iFilial, iCargo)
						If lRestFilial = True Then
							' Without the job, the key is branch plus department only. All jobs of
							' a department then share one record, and every job after the first
							' reaches it through the found-key save mode.
							oEso.CodAmbiente = Format6(oEso.NroFilial, "000#") & oEso.CodLotacao
						Else
							oEso.CodAmbiente = Format6(oEso.NroFilial, "000#") & oEso.CodLotacao & "_" & oEso.CodCargo
						End If
						
						oEso.DescrAmbiente0 = o76SauMpRsIco.GerDescrAmbiente1
						oEso.DescrAmbiente1 = o76SauMpRsIco.GerDescrAmbiente2
                        oEso.DescrAmbiente2 = o76SauMpRsIco.GerDescrAmbiente3
                        oEso.DescrAmbiente3 = o76SauMpRsIco.GerDescrAmbiente4
                        
                        oEso.LocalAmbiente = o76SauMpRsIco.GerLocalAmbiente
						' For GerLocalAmbiente 2, a company of type 1 needs the GPS: TpInscr is 1
						' with the GPS's CodCgcTomador, and a missing GPS stops the run. Other
						' company types take TpInscr 3 with the branch CPF.
						If o76SauMpRsIco.GerLocalAmbiente = 2 Then
							If Val(pTipoEmpresa) = 1 Then
								If oGps.Retorno Then
									Call MsgBox6("Não há GPS vinculada a este risco! Emp./Filial/Lotação/Cargo/GrpRisco/Risco: " & o76SauMpRsIco.CodEmpresa & "/" & CStr(o76SauMpRsIco.NroFilial) & "/" & o76SauMpRsIco.CodLotacao & "/" & o76SauMpRsIco.CodCargo & "/" & CStr(o76SauMpRsIco.CodGrupoRisco) & "/" & CStr(o76SauMpRsIco.CodRisco), MsgBoxStyle.Critical, "Crítica")
									GoTo Final
								End If
								''DADOS DA EMPRESA
								oEso.TpInscr = 1
								oEso.NrInscr = oGps.CodCgcTomador
							Else
								oEso.TpInscr = 3
								oEso.NrInscr = oFilial.CPFNumero
							End If
						Else
							If Val(pTipoEmpresa) = 1 Then
								oEso.TpInscr = 1
								' For other local types in a type-1 company, a missing GPS means
								' the branch CGC is used. When the GPS is found, collection types
								' 1, 8 and 9 use the branch CGC, and types 2 and 3 use the GPS
								' CEI.
								If oGps.Retorno Then
									oEso.NrInscr = oFilial.CGCCompleto
								Else
									''DADOS DA EMPRESA
									Select Case oGps.ESTipoRecolhimento
										Case 1, 8, 9
											oEso.NrInscr = oFilial.CGCCompleto
                                        Case 2, 3
                                            oEso.NrInscr = oGps.CodCEIRecolhCEI
                                    End Select

                                End If
                            Else
                                oEso.TpInscr = 3
                                ' Companies of other types get TpInscr 3 with the branch CAEPF,
                                ' whatever the GPS lookup returned.
                                oEso.NrInscr = oFilial.CAEPFNumero
                            End If
                        End If

                        ''DADOS DO GRUPO DE RISCO
                        oEso.CodGrupoRisco = o76SauMpRsIco.CodGrupoRisco
                        oEso.CodRisco = o76SauMpRsIco.CodRisco
                        oEso.DataRegistro = o76SauMpRsIco.DataRegistro
                        oEso.CodFtRiscoAmb = o76SauMpRsIco.CodAgente
                        ' UtilizaEPC: GerEpiNaoUsado 2 or 3 gives 1. Otherwise GerProtecaoEpiEpc
                        ' 0, 1, 2, 3, 6 or 8 gives 2, and any other value gives 0. The EPI mapping
                        ' below uses different groups, so protection 6 gives EPC 2 but EPI 0, and
                        ' protection 4 gives EPC 0 but EPI 2.
                        If o76SauMpRsIco.GerEpiNaoUsado = 2 Or o76SauMpRsIco.GerEpiNaoUsado = 3 Then
                            oEso.UtilizaEPC = 1
                        ElseIf o76SauMpRsIco.GerProtecaoEpiEpc = 0 Or o76SauMpRsIco.GerProtecaoEpiEpc = 6 Or o76SauMpRsIco.GerProtecaoEpiEpc = 3 Then
                            oEso.UtilizaEPC = 2
                        ElseIf o76SauMpRsIco.GerProtecaoEpiEpc = 4 Or o76SauMpRsIco.GerProtecaoEpiEpc = 5 Or o76SauMpRsIco.GerProtecaoEpiEpc = 7 Then
                            oEso.UtilizaEPC = 0
                        ElseIf o76SauMpRsIco.GerProtecaoEpiEpc = 2 Or o76SauMpRsIco.GerProtecaoEpiEpc = 8 Or o76SauMpRsIco.GerProtecaoEpiEpc = 1 Then
                            oEso.UtilizaEPC = 2
                        Else
                            oEso.UtilizaEPC = 0
                        End If
                        oEso.IntConc = o76SauMpRsIco.GerIntensConcentracao
                        oEso.tecMedicao = o76SauMpRsIco.GerTecnicaUtilizada
                        ' UtilizaEPI: GerEpiNaoUsado 1 or 3 gives 1. Otherwise protection 0, 1, 2,
                        ' 3, 4 or 7 gives 2, and any other value gives 0. GerEpiNaoUsado 3 sets
                        ' both flags to 1.
                        If o76SauMpRsIco.GerEpiNaoUsado = 1 Or o76SauMpRsIco.GerEpiNaoUsado = 3 Then
                            oEso.UtilizaEPI = 1
                        ElseIf o76SauMpRsIco.GerProtecaoEpiEpc = 0 Or o76SauMpRsIco.GerProtecaoEpiEpc = 2 Or o76SauMpRsIco.GerProtecaoEpiEpc = 4 Then
                            oEso.UtilizaEPI = 2
                        ElseIf o76SauMpRsIco.GerProtecaoEpiEpc = 5 Or o76SauMpRsIco.GerProtecaoEpiEpc = 6 Or o76SauMpRsIco.GerProtecaoEpiEpc = 8 Then
                            oEso.UtilizaEPI = 0
                        ElseIf o76SauMpRsIco.GerProtecaoEpiEpc = 1 Or o76SauMpRsIco.GerProtecaoEpiEpc = 3 Or o76SauMpRsIco.GerProtecaoEpiEpc = 7 Then
                            oEso.UtilizaEPI = 2
                        Else
                            oEso.UtilizaEPI = 0
                        End If
                        ' CodFtRiscoInsPer is "1" when either insalubrity or periculosity is 1,
                        ' and "0" otherwise.
                        If o76SauMpRsIco.Insalubridade = 1 Or o76SauMpRsIco.Periculosidade = 1 Then
                            oEso.CodFtRiscoInsPer = "1"
                        Else
                            oEso.CodFtRiscoInsPer = "0"
                        End If
                        If o76SauMpRsIco.AposEspecial = 1 Or o76SauMpRsIco.AposEspecial = 1 Then
                            oEso.CodFtRiscoApEsp = "1"
                        Else
                            oEso.CodFtRiscoApEsp = "0"
                        End If
                        oEso.DataEliminacaoRisco = o76SauMpRsIco.GerDataEliminacaoRisco
						''DADOS DA ORIGEM DO MAPA
						oEso.CodEmpresaOrig = o76SauMpRsIco.CodEmpresa
						' The Orig fields keep the map row's own key, where the branch may be 0
						' and the job "0". This ties each expanded record back to the row it came
						' from.
						oEso.NroFilialOrig = o76SauMpRsIco.NroFilial
						oEso.codLotacaoOrig = o76SauMpRsIco.CodLotacao
						oEso.CodCargoOrig = o76SauMpRsIco.CodCargo
						oEso.CodGrupoRiscoOrig = o76SauMpRsIco.CodGrupoRisco
						oEso.CodRiscoOrig = o76SauMpRsIco.CodRisco
						oEso.DataRegistroOrig = o76SauMpRsIco.DataRegistro
						' Salva gets 2 when BuscaChave finds the record and 1 when it does not. A
						' key reached again in the same run, such as a job-less key shared by
						' several jobs, takes mode 2.
						If oEso.BuscaChave = True Then
							oEso.Salva(2)
						Else
							oEso.Salva(1)
						End If
						
						' Equipment is looked up by the map row's own key, not by the expanded
						' one, so every record expanded from one row gets the same equipment list.
						oESoEquip.CodEmpresa = o76SauMpRsIco.CodEmpresa
                        oESoEquip.NroFilial = o76SauMpRsIco.NroFilial
                        oESoEquip.CodLotacao = o76SauMpRsIco.CodLotacao
                        oESoEquip.CodCargo = o76SauMpRsIco.CodCargo
                        oESoEquip.CodGrupoRisco = o76SauMpRsIco.CodGrupoRisco
                        oESoEquip.CodRisco = o76SauMpRsIco.CodRisco
                        oESoEquip.DataRegistro = o76SauMpRsIco.DataRegistro
                        oESoEquip.TotalSet = True
                        oESoEquip.MontaSet()
                        If oESoEquip.Retorno = 0 Then

                            ' The key fields of oEsoEpi are set once per environment. Only
                            ' CodEquipamento and the detail fields change from one equipment row
                            ' to the next.
                            oEsoEpi.CodEmpresa = oEso.CodEmpresa
                            oEsoEpi.CodAmbiente = oEso.CodAmbiente
                            oEsoEpi.CodGrupoRisco = oEso.CodGrupoRisco
                            oEsoEpi.CodRisco = oEso.CodRisco

                            Do While oESoEquip.Retorno = 0

                                ''--EQUIPAMENTO DE PROTEÇÃO
                                oEsoEpi.CodEquipamento = oESoEquip.codEquipamento
                                oEsoEpi.EStpEpiEpc = oESoEquip.tpEpiEpc
                                ' tpEpiEpc 1 fills the EPI efficacy (1 gives "S", 2 gives "N",
                                ' anything else "") and the CA number. tpEpiEpc 2 fills the EPC
                                ' efficacy and description. The other kind's fields are blanked
                                ' each time because oEsoEpi is reused and would otherwise keep the
                                ' previous equipment's values.
                                If oESoEquip.tpEpiEpc = 1 Then
                                    If oESoEquip.ESEficaciaEpiEpc = 1 Then
                                        oEsoEpi.ESeficaciaEpi = "S"
                                    ElseIf oESoEquip.ESEficaciaEpiEpc = 2 Then
                                        oEsoEpi.ESeficaciaEpi = "N"
                                    Else
                                        oEsoEpi.ESeficaciaEpi = ""
                                    End If

                                    oEsoEpi.NroCA = oESoEquip.NroCaEpi
                                    oEsoEpi.ESeficaciaEpc = ""
                                    oEsoEpi.ESdscEpc = ""

                                ElseIf oESoEquip.tpEpiEpc = 2 Then

                                    If oESoEquip.ESEficaciaEpiEpc = 1 Then
                                        oEsoEpi.ESeficaciaEpc = "S"
                                    ElseIf oESoEquip.ESEficaciaEpiEpc = 2 Then
                                        oEsoEpi.ESeficaciaEpc = "N"
                                    Else
                                        oEsoEpi.ESeficaciaEpc = ""
                                    End If

                                    oEsoEpi.NroCA = ""
                                    oEsoEpi.ESdscEpc = oESoEquip.Denominacao
                                    oEsoEpi.ESeficaciaEpi = ""

                                Else
                                    oEsoEpi.ESeficaciaEpc = ""
                                    oEsoEpi.ESeficaciaEpi = ""
                                    oEsoEpi.ESdscEpc = ""
                                    oEsoEpi.NroCA = ""
                                End If

                                oEsoEpi.CodAgente = o76SauMpRsIco.codAgente
                                oEsoEpi.ESReqEPIMedProtecao = oESoEquip.ESReqEPIMedProtecao
                                oEsoEpi.ESReqEPICodFuncionamento = oESoEquip.ESReqEPICodFuncionamento
                                oEsoEpi.ESReqEPIPrazoValidade = oESoEquip.ESReqEPIPrazoValidade
                                oEsoEpi.ESReqEPIPeriodoTroca = oESoEquip.ESReqEPIPeriodoTroca
                                oEsoEpi.ESReqEPIHigienizacao = oESoEquip.ESReqEPIHigienizacao

                                ' Equipment records that already exist are left unchanged; only
                                ' missing ones are saved.
                                If oEsoEpi.BuscaChave = False Then
                                    oEsoEpi.Salva(1)
                                End If
                                oESoEquip.LeProximo()

                            Loop

                        End If
                        
                    Next iCargo
                Next iLotac
            Next iFilial 
			'CONTROLE DO PROGRESSO
			i = i + 1
			
			oProgresso.CR_iTituloProcesso = "Processando ..."
			' i counts finished map rows, and i * fator is the percentage: 10 of 40 rows gives 25.
			ErrorStatus = oProgresso.CR_SetProgresso("Gerando Mapa de Riscos Detalhado...", i * fator)
			
			o76SauMpRsIco.LeProximo()
        Loop 
Final: 
        ' Only the branch, job and department queries assign rs, so it is still Nothing when none
        ' of them ran.
        If rs IsNot Nothing Then

            rs.Close()

        End If

        rs = Nothing
		
		oProgresso.CR_Termina()
		Exit Sub
		
TrataErro: 
		' If the handler returns 4, the failing statement runs again. If it returns 5, the run
		' continues with the next statement. Any other status ends at Final.
		ErrorStatus = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "GeraMapaRiscosDetalhado")
		Select Case ErrorStatus
			Case 4
				Resume 
			Case 5
				Resume Next
		End Select
		Resume Final
	End Sub

    ''' <summary>
    ''' Runs the same expansion as CR_sGeraMapaRiscosDetalhado, but also copies 24 descriptions, the
    ''' environment name, the risk texts, the measured value and the tolerance limit. It uses a
    ''' different inscription rule for each local type. It also sets the form field lRestFilial,
    ''' which sImprime reads afterwards to build matching keys. With pEvento "S-1060", only
    ''' environments that BuscaChaveAmb does not find are added, and equipment is skipped.
    ''' </summary>
    Public Sub CR_sGeraMapaRiscos_eSocial_25Detalhado(ByVal pEmpExMed As String, ByVal pDataInicial As Object, ByVal pDataFinal As Object, ByVal pTipoEmpresa As String, ByVal pEvento As String)

        Dim sSql As String
        Dim rs As ADODB.Recordset

        Dim ErrorStatus As Short
        Dim i As Integer
        Dim fator As Double
        Dim contador As Short
        Dim aFilial() As Short
        Dim iFilial As Short
        Dim aCargo(,) As String
        Dim iCargo As Short
        Dim aLotac() As String
        Dim iLotac As Short

        Dim oEso As New o77EsoSauLotCrgRisco
        Dim oEsoEpi As New o77EsoSauLotCrgRsEpi
        Dim o76SauMpRsIco As New o76SauMapaRiscoNew

        Dim lRestEpi As Boolean

        Dim sParamEmp As String
        Dim oFilial As New o76Filial
        Dim oGps As New oGRPS
        Dim oESoEquip As New oSauMpRsEqp
        Dim oGlo As New o77ParametroGlobalESocial
        Dim iTipoArm As Short

        On Error GoTo TrataErro

        oProgresso.CR_iAtivaGlobal = False
        oProgresso.CR_iPermiteInterromper = False
        oProgresso.CR_iTituloJanela = "Mapa de Riscos Detalhado"
        oProgresso.CR_iTituloProcesso = "Processando..."
        ErrorStatus = oProgresso.CR_SetProgresso("", 0)

        oEso.BDConexao = HSIS.BDConexao
        oEso.BDClasse = HSIS.BDClasse

        oEsoEpi.BDConexao = HSIS.BDConexao
        oEsoEpi.BDClasse = HSIS.BDClasse

        o76SauMpRsIco.BD = HSIS.BDConexao
        o76SauMpRsIco.TipoBanco = HSIS.BDClasse

        oEso.CodEmpresa = HSIS.CodEmpresa
        oEso.Exclui()

        oFilial.BDConexao = HSIS.BDConexao
        oFilial.BDClasse = HSIS.BDClasse

        oGps.BD = HSIS.BDConexao
        oGps.TipoBanco = HSIS.BDClasse

        oESoEquip.BD = HSIS.BDConexao
        oESoEquip.TipoBanco = HSIS.BDClasse

        oGlo.BD = HSIS.BDConexao
        oGlo.TipoBanco = HSIS.BDClasse

        ' Global parameter 2 sets iTipoArm, which defaults to 1 when the parameter is missing. It
        ' matters only for local types other than 1 and 3, where it chooses whether
        ' codLotacaoAmbiente is the department or the GPS code.
        oGlo.GloNroSequencial = 2
        oGlo.TotalSet = False
        oGlo.MontaSet()
        If oGlo.Retorno = 0 Then
            iTipoArm = CShort(Val(oGlo.GloConteudoParam))
        Else
            iTipoArm = 1
        End If

        ErrorStatus = oFAD.CR_fGetOpcaoModulo(7, 14, sParamEmp)
        If sParamEmp = "" Or sParamEmp = "0" Or sParamEmp = "1" Then
            lRestEpi = True
        Else
            lRestEpi = False
        End If
        ' This assigns the class field, not a local, so sImprime later sees the same option-15
        ' setting this run used.
        ErrorStatus = oFAD.CR_fGetOpcaoModulo(7, 15, sParamEmp)
        If sParamEmp = "" Or sParamEmp = "0" Or sParamEmp = "1" Then
            lRestFilial = True
        Else
            lRestFilial = False
        End If

        o76SauMpRsIco.CodEmpresa = HSIS.CodEmpresa
        o76SauMpRsIco.TotalSet = True

        o76SauMpRsIco.MontaSet4(P_EmpLotac, pEmpExMed, pDataInicial, pDataFinal)

        ' A zero count shows the message and ends at Final without writing anything. Exclui has
        ' already run at that point.
        If o76SauMpRsIco.NrRegistros Then
            fator = 100 / o76SauMpRsIco.NrRegistros
            i = 0
        Else
            Call MsgBox6("Não há mapa de riscos a ser processado para esta competência!", MsgBoxStyle.Critical, "Crítica")
            GoTo Final
        End If

        Do While o76SauMpRsIco.Retorno = 0

            ReDim aFilial(0)
            iFilial = 0
            ' The branch, job and department expansion below repeats the steps of
            ' CR_sGeraMapaRiscosDetalhado, with the same stop messages and the same one-based
            ' arrays.
            If o76SauMpRsIco.NroFilial Then
                iFilial = iFilial + 1
                ReDim Preserve aFilial(iFilial)
                aFilial(iFilial) = o76SauMpRsIco.NroFilial
            Else
                sSql = "SELECT Distinct mteNroFilial FROM MATRICULA_EXTERNA"
                sSql = sSql & " WHERE mteCodEmpresa='" & HSIS.CodEmpresa & "'"
                sSql = sSql & " AND mteCandidato = 0"
                sSql = sSql & " AND mteUltSituacao <> '3'"
                sSql = sSql & " ORDER BY mteNroFilial ASC"

                rs = HSIS.BDConexao.Execute(sSql)

                If rs.EOF Then

                    Call MsgBox6("Não há filiais para o mapa de riscos a ser processado para esta competência!", MsgBoxStyle.Critical, "Crítica")
                    GoTo Final

                End If

                Do While Not rs.EOF
                    iFilial = iFilial + 1
                    ReDim Preserve aFilial(iFilial)
                    aFilial(iFilial) = CShort(rs.Fields("mteNroFilial").Value)
                    rs.MoveNext()
                Loop

            End If

            ' ReDim Preserve can resize only the last dimension, so the branch dimension is fixed
            ' here before jobs are added, and the job dimension only grows, to the largest branch.
            ReDim aCargo(iFilial, 0)
            For contador = 1 To iFilial
                iCargo = 0
                If lRestFilial = False Then
                    If o76SauMpRsIco.CodCargo <> "0" Then
                        iCargo = iCargo + 1
                        If iCargo > UBound(aCargo, 2) Then ReDim Preserve aCargo(iFilial, iCargo)
                        aCargo(contador, iCargo) = o76SauMpRsIco.CodCargo
                    Else

                        sSql = "SELECT Distinct pffCodCargo FROM MATRICULA_EXTERNA, PESSOA_FIS_FUNC"
                        sSql = sSql & " WHERE mteCodEmpresa='" & HSIS.CodEmpresa & "'"
                        sSql = sSql & " AND mteNroFilial=" & aFilial(contador)
                        sSql = sSql & " AND mteCodPessoa = pffCodPessoa"
                        sSql = sSql & " AND mteCandidato = 0"
                        sSql = sSql & " AND mteUltSituacao <> '3'"
                        sSql = sSql & " ORDER BY pffCodCargo ASC"

                        rs = HSIS.BDConexao.Execute(sSql)

                        If rs.EOF Then

                            Call MsgBox6("Não há cargos para o mapa de riscos a ser processado para esta competência!", MsgBoxStyle.Critical, "Crítica")
                            GoTo Final

                        End If

                        Do While Not rs.EOF
                            If Not IsDBNull(rs.Fields("pffCodCargo").Value) Then
                                If Trim(CStr(rs.Fields("pffCodCargo").Value)) <> "" Then
                                    iCargo = iCargo + 1
                                    If iCargo > UBound(aCargo, 2) Then ReDim Preserve aCargo(iFilial, iCargo)
                                    aCargo(contador, iCargo) = CStr(rs.Fields("pffCodCargo").Value)
                                End If
                            End If
                            rs.MoveNext()
                        Loop

                    End If
                Else
                    iCargo = iCargo + 1
                    If iCargo > UBound(aCargo, 2) Then ReDim Preserve aCargo(iFilial, iCargo)
                    aCargo(contador, iCargo) = ""
                End If
            Next contador

            ReDim aLotac(0)
            iLotac = 0

            If lRestEpi = True Then
                iLotac = iLotac + 1
                ReDim Preserve aLotac(iLotac)
                aLotac(iLotac) = o76SauMpRsIco.CodLotacao
            Else

                sSql = "SELECT lotCodlotacao FROM LOTACAO"
                sSql = sSql & " WHERE lotCodEmpresa = '" & P_EmpLotac & "'"
                sSql = sSql & " And (lotHabilitado = 0 or lotHabilitado is Null)"
                sSql = sSql & " And lotCodlotacao like '" & o76SauMpRsIco.CodLotacao & "%'"
                sSql = sSql & " ORDER BY lotCodLotacao ASC"
                rs = HSIS.BDConexao.Execute(sSql)

                Do While Not rs.EOF

                    iLotac = iLotac + 1
                    ReDim Preserve aLotac(iLotac)
                    aLotac(iLotac) = CStr(rs.Fields("lotCodlotacao").Value)
                    rs.MoveNext()

                Loop

            End If

            For iFilial = 1 To UBound(aFilial)
                oFilial.CodEmpresa = HSIS.CodEmpresa
                oFilial.NroFilial = aFilial(iFilial)
                oFilial.Habilitado = 0
                oFilial.TotalSet = False
                oFilial.MontaSet()
                If oFilial.Retorno Then
                    Call MsgBox6("Filial não cadastrada! Emp./Filial: " & o76SauMpRsIco.CodEmpresa & "/" & aFilial(iFilial), MsgBoxStyle.Critical, "Crítica")
                    GoTo Final
                End If
                For iLotac = 1 To UBound(aLotac)

                    ' UBound(aCargo, 2) is the same for every branch row. A branch with fewer
                    ' jobs leaves the rest of its row Nothing, and those are skipped.
                    For iCargo = 1 To UBound(aCargo, 2)
                        If aCargo(iFilial, iCargo) Is Nothing Then Continue For

                        oGps.CodEmpresa = HSIS.CodEmpresa
                        ' oGps is reloaded for every combination from the map row's linked GPS.
                        ' Its Retorno drives the inscription choice and the GPS-code branch below.
                        oGps.CodGRPS = CShort("0" & CStr(o76SauMpRsIco.GerCodGpsVinculada))
                        oGps.TpAcesso = 1
                        oGps.MontaSet()

                        oEso.CodEmpresa = o76SauMpRsIco.CodEmpresa
                        oEso.NroFilial = aFilial(iFilial)
                        oEso.CodLotacao = aLotac(iLotac)
                        oEso.CodCargo = aCargo(iFilial, iCargo)
                        If lRestFilial = True Then
                            ' "000#" pads the branch to four digits, so 7 becomes "0007". sImprime
                            ' looks environments up the same way.
                            oEso.CodAmbiente = Format6(oEso.NroFilial, "000#") & oEso.CodLotacao
                        Else
                            oEso.CodAmbiente = Format6(oEso.NroFilial, "000#") & oEso.CodLotacao & "_" & oEso.CodCargo
                        End If

                        ' Each DescrAmbienteN receives GerDescrAmbiente(N+1), so the numbering is
                        ' shifted by one.
                        oEso.DescrAmbiente0 = o76SauMpRsIco.GerDescrAmbiente1
                        oEso.DescrAmbiente1 = o76SauMpRsIco.GerDescrAmbiente2
                        oEso.DescrAmbiente2 = o76SauMpRsIco.GerDescrAmbiente3
                        oEso.DescrAmbiente3 = o76SauMpRsIco.GerDescrAmbiente4
                        oEso.DescrAmbiente4 = o76SauMpRsIco.GerDescrAmbiente5
                        oEso.DescrAmbiente5 = o76SauMpRsIco.GerDescrAmbiente6
                        oEso.DescrAmbiente6 = o76SauMpRsIco.GerDescrAmbiente7
                        oEso.DescrAmbiente7 = o76SauMpRsIco.GerDescrAmbiente8
                        oEso.DescrAmbiente8 = o76SauMpRsIco.GerDescrAmbiente9
                        oEso.DescrAmbiente9 = o76SauMpRsIco.GerDescrAmbiente10
                        oEso.DescrAmbiente10 = o76SauMpRsIco.GerDescrAmbiente11
                        oEso.DescrAmbiente11 = o76SauMpRsIco.GerDescrAmbiente12
                        oEso.DescrAmbiente12 = o76SauMpRsIco.GerDescrAmbiente13
                        oEso.DescrAmbiente13 = o76SauMpRsIco.GerDescrAmbiente14
                        oEso.DescrAmbiente14 = o76SauMpRsIco.GerDescrAmbiente15
                        oEso.DescrAmbiente15 = o76SauMpRsIco.GerDescrAmbiente16
                        oEso.DescrAmbiente16 = o76SauMpRsIco.GerDescrAmbiente17
                        oEso.DescrAmbiente17 = o76SauMpRsIco.GerDescrAmbiente18
                        oEso.DescrAmbiente18 = o76SauMpRsIco.GerDescrAmbiente19
                        oEso.DescrAmbiente19 = o76SauMpRsIco.GerDescrAmbiente20
                        oEso.DescrAmbiente20 = o76SauMpRsIco.GerDescrAmbiente21
                        oEso.DescrAmbiente21 = o76SauMpRsIco.GerDescrAmbiente22
                        oEso.DescrAmbiente22 = o76SauMpRsIco.GerDescrAmbiente23
                        oEso.DescrAmbiente23 = o76SauMpRsIco.GerDescrAmbiente24

                        oEso.LocalAmbiente = o76SauMpRsIco.GerLocalAmbiente
                        oEso.NomeAmbiente = o76SauMpRsIco.GerNomeAmbiente
                        oEso.dscFatRisc1 = o76SauMpRsIco.GerDescricaoRisco
                        oEso.dscFatRisc2 = o76SauMpRsIco.GerDescricaoRisco1
                        oEso.dscFatRisc3 = o76SauMpRsIco.GerDescricaoRisco2
                        oEso.dscFatRisc4 = o76SauMpRsIco.GerDescricaoRisco3
                        ' Local type 1 with the GPS found: collection types 1, 2, 8, 9 and 10 give
                        ' TpInscr 1 with the branch CGC. Type 3 gives 4 with the GPS CEI. Types 11
                        ' and 21 to 23 give 3 with the GPS CAEPF. Types 4 to 7 and any unlisted
                        ' type set nothing here.
                        If o76SauMpRsIco.GerLocalAmbiente = 1 Then
                            If oGps.Retorno = 0 Then
                                Select Case oGps.ESTipoRecolhimento
                                    Case 1, 2, 8, 9, 10
                                        oEso.TpInscr = CShort("1")
                                        oEso.NrInscr = oFilial.CGCCompleto
                                        oEso.codLotacaoAmbiente = ""
                                    Case 3
                                        oEso.TpInscr = CShort("4")
                                        oEso.NrInscr = oGps.CodCEIRecolhCEI
                                        oEso.codLotacaoAmbiente = ""
                                    Case 11, 21, 22, 23
                                        oEso.TpInscr = CShort("3")
                                        oEso.NrInscr = oGps.CodCAEPF
                                        oEso.codLotacaoAmbiente = ""
                                    Case 4, 5, 6, 7
                                End Select

                            Else
                                ' Without the GPS, the company type decides: type 1 uses TpInscr 1
                                ' with the branch CGC, and any other type uses TpInscr 3 with the
                                ' branch CAEPF.
                                If Val(pTipoEmpresa) = 1 Then
                                    oEso.TpInscr = 1
                                    oEso.NrInscr = oFilial.CGCCompleto
                                    oEso.codLotacaoAmbiente = ""
                                Else
                                    oEso.TpInscr = 3
                                    oEso.NrInscr = oFilial.CAEPFNumero
                                    oEso.codLotacaoAmbiente = ""
                                End If

                            End If

                        ElseIf o76SauMpRsIco.GerLocalAmbiente = 3 Then
                            ' Local type 3 takes TpInscr and NrInscr from the map row's
                            ' third-party fields.
                            oEso.TpInscr = o76SauMpRsIco.PrestServTercTpInscr
                            oEso.NrInscr = o76SauMpRsIco.PrestServTercNrInscr
                            oEso.codLotacaoAmbiente = ""
                        Else
                            ' Other local types carry no inscription. codLotacaoAmbiente is then
                            ' the department when iTipoArm is 1. Otherwise it is the GPS code, and
                            ' a missing GPS stops the run.
                            oEso.TpInscr = 0
                            oEso.NrInscr = ""
                            If iTipoArm = 1 Then
                                oEso.codLotacaoAmbiente = oEso.CodLotacao
                            Else
                                If oGps.Retorno = 0 Then
                                    oEso.codLotacaoAmbiente = CStr(oGps.CodGRPS)
                                Else
                                    Call MsgBox6("Não há GPS vinculada a este ambiente! Emp./Filial/Lotação/Cargo/GrpRisco/Risco: " & o76SauMpRsIco.CodEmpresa & "/" & CStr(o76SauMpRsIco.NroFilial) & "/" & o76SauMpRsIco.CodLotacao & "/" & o76SauMpRsIco.CodCargo & "/" & CStr(o76SauMpRsIco.CodGrupoRisco) & "/" & CStr(o76SauMpRsIco.CodRisco), MsgBoxStyle.Critical, "Crítica")
                                    GoTo Final
                                End If
                            End If
                        End If

                        ''DADOS DO GRUPO DE RISCO
                        oEso.CodGrupoRisco = o76SauMpRsIco.CodGrupoRisco
                        oEso.CodRisco = o76SauMpRsIco.CodRisco
                        oEso.DataRegistro = o76SauMpRsIco.DataRegistro
                        oEso.CodFtRiscoAmb = o76SauMpRsIco.CodAgente
                        ' Uses the same UtilizaEPC groups as the first generator and also stores
                        ' eficaciaEpc: "N" for protection 0, 3 and 6, "S" for 1, 2 and 8, and ""
                        ' otherwise.
                        If o76SauMpRsIco.GerEpiNaoUsado = 2 Or o76SauMpRsIco.GerEpiNaoUsado = 3 Then
                            oEso.UtilizaEPC = 1
                            oEso.eficaciaEpc = ""
                        ElseIf o76SauMpRsIco.GerProtecaoEpiEpc = 0 Or o76SauMpRsIco.GerProtecaoEpiEpc = 6 Or o76SauMpRsIco.GerProtecaoEpiEpc = 3 Then
                            oEso.UtilizaEPC = 2
                            oEso.eficaciaEpc = "N"
                        ElseIf o76SauMpRsIco.GerProtecaoEpiEpc = 4 Or o76SauMpRsIco.GerProtecaoEpiEpc = 5 Or o76SauMpRsIco.GerProtecaoEpiEpc = 7 Then
                            oEso.UtilizaEPC = 0
                            oEso.eficaciaEpc = ""
                        ElseIf o76SauMpRsIco.GerProtecaoEpiEpc = 2 Or o76SauMpRsIco.GerProtecaoEpiEpc = 8 Or o76SauMpRsIco.GerProtecaoEpiEpc = 1 Then
                            oEso.UtilizaEPC = 2
                            oEso.eficaciaEpc = "S"
                        Else
                            oEso.UtilizaEPC = 0
                            oEso.eficaciaEpc = ""
                        End If
                        oEso.IntConc = o76SauMpRsIco.GerIntensConcentracao
                        oEso.tecMedicao = o76SauMpRsIco.GerTecnicaUtilizada
                        ' IntConcVlrDbl holds the numeric form of the intensity text: "85" gives
                        ' 85, and non-numeric text gives 0. IntConc keeps the text itself.
                        If IsNumeric6(o76SauMpRsIco.GerIntensConcentracao) Then
                            oEso.IntConcVlrDbl = CDbl(o76SauMpRsIco.GerIntensConcentracao)
                        Else
                            oEso.IntConcVlrDbl = 0
                        End If
                        oEso.GerLimiteTolerancia = o76SauMpRsIco.GerLimiteTolerancia

                        If o76SauMpRsIco.GerEpiNaoUsado = 1 Or o76SauMpRsIco.GerEpiNaoUsado = 3 Then
                            oEso.UtilizaEPI = 1
                        ElseIf o76SauMpRsIco.GerProtecaoEpiEpc = 0 Or o76SauMpRsIco.GerProtecaoEpiEpc = 2 Or o76SauMpRsIco.GerProtecaoEpiEpc = 4 Then
                            oEso.UtilizaEPI = 2
                        ElseIf o76SauMpRsIco.GerProtecaoEpiEpc = 5 Or o76SauMpRsIco.GerProtecaoEpiEpc = 6 Or o76SauMpRsIco.GerProtecaoEpiEpc = 8 Then
                            oEso.UtilizaEPI = 0
                        ElseIf o76SauMpRsIco.GerProtecaoEpiEpc = 1 Or o76SauMpRsIco.GerProtecaoEpiEpc = 3 Or o76SauMpRsIco.GerProtecaoEpiEpc = 7 Then
                            oEso.UtilizaEPI = 2
                        Else
                            oEso.UtilizaEPI = 0
                        End If
                        oEso.HierarquiaMedProtColetiva = o76SauMpRsIco.HierarquiaMedProtColetiva
                        oEso.Insalubridade = o76SauMpRsIco.Insalubridade
                        oEso.Periculosidade = o76SauMpRsIco.Periculosidade
                        oEso.AposentEsp = o76SauMpRsIco.AposEspecial
                        If o76SauMpRsIco.Insalubridade = 1 Or o76SauMpRsIco.Periculosidade = 1 Then
                            oEso.CodFtRiscoInsPer = "1"
                        Else
                            oEso.CodFtRiscoInsPer = "0"
                        End If
                        If o76SauMpRsIco.AposEspecial = 1 Or o76SauMpRsIco.AposEspecial = 1 Then
                            oEso.CodFtRiscoApEsp = "1"
                        Else
                            oEso.CodFtRiscoApEsp = "0"
                        End If
                        oEso.DataEliminacaoRisco = o76SauMpRsIco.GerDataEliminacaoRisco
                        ''DADOS DA ORIGEM DO MAPA
                        oEso.CodEmpresaOrig = o76SauMpRsIco.CodEmpresa
                        oEso.NroFilialOrig = o76SauMpRsIco.NroFilial
                        oEso.codLotacaoOrig = o76SauMpRsIco.CodLotacao
                        oEso.CodCargoOrig = o76SauMpRsIco.CodCargo
                        oEso.CodGrupoRiscoOrig = o76SauMpRsIco.CodGrupoRisco
                        oEso.CodRiscoOrig = o76SauMpRsIco.CodRisco
                        oEso.DataRegistroOrig = o76SauMpRsIco.DataRegistro
                        ' For "S-1060", an existing environment key is kept unchanged and only new
                        ' keys are saved, so the first map row to reach a key fixes its content.
                        ' For other events the found/not-found save mode applies.
                        If pEvento = "S-1060" Then
                            If oEso.BuscaChaveAmb = False Then
                                oEso.Salva(1)
                            End If
                        Else
                            If oEso.BuscaChave = True Then
                                oEso.Salva(2)
                            Else
                                oEso.Salva(1)
                            End If
                        End If


                        ' Equipment is written only for events other than "S-1060". sImprime
                        ' passes "S-2240", so its runs always include equipment.
                        If pEvento <> "S-1060" Then

                            oESoEquip.CodEmpresa = o76SauMpRsIco.CodEmpresa
                            oESoEquip.NroFilial = o76SauMpRsIco.NroFilial
                            oESoEquip.CodLotacao = o76SauMpRsIco.CodLotacao
                            oESoEquip.CodCargo = o76SauMpRsIco.CodCargo
                            oESoEquip.CodGrupoRisco = o76SauMpRsIco.CodGrupoRisco
                            oESoEquip.CodRisco = o76SauMpRsIco.CodRisco
                            oESoEquip.DataRegistro = o76SauMpRsIco.DataRegistro
                            oESoEquip.TotalSet = True
                            oESoEquip.MontaSet()
                            If oESoEquip.Retorno = 0 Then

                                oEsoEpi.CodEmpresa = oEso.CodEmpresa
                                oEsoEpi.CodAmbiente = oEso.CodAmbiente
                                oEsoEpi.CodGrupoRisco = oEso.CodGrupoRisco
                                oEsoEpi.CodRisco = oEso.CodRisco

                                Do While oESoEquip.Retorno = 0

                                    ''--EQUIPAMENTO DE PROTEÇÃO
                                    oEsoEpi.CodEquipamento = oESoEquip.codEquipamento
                                    oEsoEpi.EStpEpiEpc = oESoEquip.tpEpiEpc
                                    If oESoEquip.tpEpiEpc = 1 Then
                                        If oESoEquip.ESEficaciaEpiEpc = 1 Then
                                            oEsoEpi.ESeficaciaEpi = "S"
                                        ElseIf oESoEquip.ESEficaciaEpiEpc = 2 Then
                                            oEsoEpi.ESeficaciaEpi = "N"
                                        Else
                                            oEsoEpi.ESeficaciaEpi = ""
                                        End If

                                        oEsoEpi.NroCA = oESoEquip.NroCaEpi
                                        oEsoEpi.ESeficaciaEpc = ""
                                        oEsoEpi.ESdscEpc = ""

                                    ElseIf oESoEquip.tpEpiEpc = 2 Then

                                        If oESoEquip.ESEficaciaEpiEpc = 1 Then
                                            oEsoEpi.ESeficaciaEpc = "S"
                                        ElseIf oESoEquip.ESEficaciaEpiEpc = 2 Then
                                            oEsoEpi.ESeficaciaEpc = "N"
                                        Else
                                            oEsoEpi.ESeficaciaEpc = ""
                                        End If

                                        oEsoEpi.NroCA = ""
                                        oEsoEpi.ESdscEpc = oESoEquip.Denominacao
                                        oEsoEpi.ESeficaciaEpi = ""

                                    Else
                                        oEsoEpi.ESeficaciaEpc = ""
                                        oEsoEpi.ESeficaciaEpi = ""
                                        oEsoEpi.ESdscEpc = ""
                                        oEsoEpi.NroCA = ""
                                    End If

                                    oEsoEpi.CodAgente = o76SauMpRsIco.codAgente
                                    oEsoEpi.ESReqEPIMedProtecao = oESoEquip.ESReqEPIMedProtecao
                                    oEsoEpi.ESReqEPICodFuncionamento = oESoEquip.ESReqEPICodFuncionamento
                                    oEsoEpi.ESReqEPIPrazoValidade = oESoEquip.ESReqEPIPrazoValidade
                                    oEsoEpi.ESReqEPIPeriodoTroca = oESoEquip.ESReqEPIPeriodoTroca
                                    oEsoEpi.ESReqEPIHigienizacao = oESoEquip.ESReqEPIHigienizacao
                                    ' Also copies the maintenance and uninterrupted-use
                                    ' requirements, which the first generator does not copy.
                                    oEsoEpi.ESReqEPIManutencao = oESoEquip.ESReqEPIManutencao
                                    oEsoEpi.ESReqEPIUsoIninterrupto = oESoEquip.ESReqEPIUsoIninterrupto

                                    If oEsoEpi.BuscaChave = False Then
                                        oEsoEpi.Salva(1)
                                    End If
                                    oESoEquip.LeProximo()

                                Loop

                            End If

                        End If

                    Next iCargo
                Next iLotac
            Next iFilial
            'CONTROLE DO PROGRESSO
            i = i + 1

            oProgresso.CR_iTituloProcesso = "Processando ..."
            ErrorStatus = oProgresso.CR_SetProgresso("Gerando Mapa de Riscos Detalhado...", i * fator)

            o76SauMpRsIco.LeProximo()
        Loop
Final:
        If rs IsNot Nothing Then

            rs.Close()

        End If

        rs = Nothing

        oProgresso.CR_Termina()
        Exit Sub

TrataErro:
        ErrorStatus = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "GeraMapaRiscosDetalhado")
        Select Case ErrorStatus
            Case 4
                Resume
            Case 5
                Resume Next
        End Select
        Resume Final
    End Sub

    ''' <summary>
    ''' Reads the month and the filters, rebuilds the environment records, then checks each matching
    ''' person's placements across the month against them. It then prints or exports the missing
    ''' ones. Only people with both department history and salary history up to month end are
    ''' checked; anyone lacking either gets no row.
    ''' </summary>
    Private Sub sImprime()

        Dim rs As ADODB.Recordset
        Dim rsHlt As ADODB.Recordset
        Dim rsHrs As ADODB.Recordset
        Dim rs1 As ADODB.Recordset

        Dim ErrorStatus As Short
        Dim i As Integer
        Dim fator As Single
        Dim contador As Short

        Dim d_DataInicial As Date
        Dim d_DataFinal As Date
        Dim d_UltDiaMes As Short
        Dim dataPesq As Date

        Dim sEmpresa As String
        Dim sNroFilial As String
        Dim sGPS As String
        Dim sLotac As String
        Dim sTipoPess As String
        Dim sCargo As String
        Dim sNomeArqGerado As String

        Dim sSql As String
        Dim sCampos As String
        Dim sTabelas As String

        Dim reg_CodEmp As String
        Dim reg_NroFil As String
        Dim reg_CodLot As String
        Dim reg_CodGps As String

        Dim ultCod As String
        Dim ultFilial As Short
        Dim ultLotac As String
        Dim ultGrps As Short
        Dim ultCargo As String
        Dim lCodAmbiente As String

        Dim d_hltDataEntrada As Date
        Dim d_hrsDataMud As Date
        Dim d_hrsDataAlteracao As Date
        Dim dataHltY As Date
        Dim dataHltZ As Date

        Dim ultDataHlt As Date
        Dim ultDataHrs As Date
        Dim ultDataLimite As Date
        Dim ultDataLimite1 As Date
        Dim ultDataLimite2 As Date


        On Error GoTo TrataErro
        ' mskData holds a month. d_DataInicial becomes its first day and d_DataFinal its last day,
        ' taken from CR_fUltimoDiaMes, so a 30-day month spans the 1st to the 30th.
        If oLib.CR_fValidaCompetencia((mskData.Text)) = 1 Then
            ErrorStatus = oErr.CR_Msg(535, 16, "Crítica")
            mskData.SetFocus()
            Exit Sub
        Else
            d_DataInicial = CDate(Format6("01/" & Format6(Month(CDate(mskData.Text)), "0#") & "/" & Year(CDate(mskData.Text)), "dd/mm/yyyy"))
            d_UltDiaMes = oLib.CR_fUltimoDiaMes(CShort(Month(CDate(mskData.Text))), CShort(Year(CDate(mskData.Text))))
            d_DataFinal = CDate(Format6(CStr(d_UltDiaMes) & "/" & Format6(Month(CDate(mskData.Text)), "0#") & "/" & Year(CDate(mskData.Text)), "dd/mm/yyyy"))
        End If

        ' With the company tab hidden, the current company is used. When the tab is shown, at
        ' least one company must be selected. Each code is the trimmed text before the first "-",
        ' quoted and comma-joined, so items "001 - A" and "002 - B" give '001','002'.
        If Not SSTab1.TabVisible(0) Then
            sEmpresa = HSIS.CodEmpresa
        Else
            If lstDados(0).SelCount > 0 Then
                For contador = 0 To lstDados(0).ListCount - 1
                    If lstDados(0).Selected(contador) = True Then
                        sEmpresa = sEmpresa & "'" & Trim(Mid(lstDados(0).List(contador), 1, InStr(lstDados(0).List(contador), "-") - 1)) & "',"
                    End If
                Next contador
                sEmpresa = VB.Left(sEmpresa, Len6(sEmpresa) - 1)
            Else
                Call MsgBox6("Selecione a Empresa!", MsgBoxStyle.Critical, "Crítica")
                SSTab1.Tab = 0
                lstDados(0).SetFocus()
                GoTo Final
            End If
        End If

        ' The branch, GPS, department, person-type and job filters are optional: an empty
        ' selection leaves the variable empty and adds no condition. Branch and GPS take Val of
        ' the first four characters after the first "-", so "001 - 7 - Name" gives "7 - " and then
        ' 7.
        If SSTab1.TabVisible(1) Then
            If lstDados(1).SelCount > 0 Then
                For contador = 0 To lstDados(1).ListCount - 1
                    If lstDados(1).Selected(contador) = True Then
                        sNroFilial = sNroFilial & Val(VB.Left(Trim(Mid(lstDados(1).List(contador), InStr(1, lstDados(1).List(contador), "-") + 1, Len6(lstDados(1).List(contador)))), 4)) & ","
                    End If
                Next contador
                sNroFilial = VB.Left(sNroFilial, Len6(sNroFilial) - 1)
            End If
        End If

        If SSTab1.TabVisible(2) Then
            If lstDados(2).SelCount > 0 Then
                For contador = 0 To lstDados(2).ListCount - 1
                    If lstDados(2).Selected(contador) = True Then
                        ' The first 17 characters hold the department code, because sCarregaDados
                        ' pads it to that width.
                        sLotac = sLotac & "'" & Trim(VB.Left(lstDados(2).List(contador), 17)) & "',"
                    End If
                Next contador
                sLotac = VB.Left(sLotac, Len6(sLotac) - 1)
            End If
        End If

        If SSTab1.TabVisible(3) Then
            If lstDados(3).SelCount > 0 Then
                For contador = 0 To lstDados(3).ListCount - 1
                    If lstDados(3).Selected(contador) = True Then
                        sGPS = sGPS & Val(VB.Left(Trim(Mid(lstDados(3).List(contador), InStr(1, lstDados(3).List(contador), "-") + 1, Len6(lstDados(3).List(contador)))), 4)) & ","
                    End If
                Next contador
                sGPS = VB.Left(sGPS, Len6(sGPS) - 1)
            End If
        End If

        If SSTab1.TabVisible(4) Then
            If lstDados(4).SelCount > 0 Then
                For contador = 0 To lstDados(4).ListCount - 1
                    If lstDados(4).Selected(contador) = True Then
                        ' The person type is the first two characters of the "code - name" item.
                        sTipoPess = sTipoPess & "'" & Trim(VB.Left(lstDados(4).List(contador), 2)) & "',"
                    End If
                Next
                sTipoPess = VB.Left(sTipoPess, Len6(sTipoPess) - 1)
            End If
        End If

        If SSTab1.TabVisible(5) Then
            If lstDados(5).SelCount > 0 Then
                For contador = 0 To lstDados(5).ListCount - 1
                    If lstDados(5).Selected(contador) = True Then
                        ' The first eight characters hold the job code, matching the padding
                        ' sCarregaDados applies.
                        sCargo = sCargo & "'" & Trim(VB.Left(lstDados(5).List(contador), 8)) & "',"
                    End If
                Next
                sCargo = VB.Left(sCargo, Len6(sCargo) - 1)
            End If
        End If

        Me.MousePointer = MousePointerConstants.vbHourglass

        ' Removes this workstation's earlier consistency rows for the company. The report's
        ' selection formula filters on the same pair.
        With oSauMpRisco
            .Estacao = HSIS.NroEstacao
            .CodEmpresa = HSIS.CodEmpresa
            .Exclui()
        End With

        'Chama a rotina que gera os dados detalhados
        Dim sTipoEmp As String
        sTipoEmp = oModObj.CR_fGetTipoEmpresa(HSIS.CodEmpresa)
        ' Rebuilds the environment records before checking, with "S-2240" so equipment is
        ' included. This call also sets lRestFilial, which the key built inside the segment loop
        ' depends on.
        Call CR_sGeraMapaRiscos_eSocial_25Detalhado(P_EmpExMed, d_DataInicial, d_DataFinal, sTipoEmp, "S-2240")


        Dim oCmd As ADODB.Command
        Dim oParm As ADODB.Parameter
        Dim lQuebraPagina As Integer

        ' sCampos holds only the SELECT. The FROM and WHERE come from sTabelas, which is appended
        ' when the query runs. Only people whose contract started by month end match.
        sCampos = "SELECT COUNT(*) AS C " & sTabelas
        sTabelas = " FROM ((((MATRICULA_EXTERNA"
        sTabelas = sTabelas & " INNER JOIN PESSOA_FUNC on MATRICULA_EXTERNA.mteCodPessoa = PESSOA_FUNC.pfuCodPessoa)"
        sTabelas = sTabelas & " INNER JOIN PESSOA_PESS on MATRICULA_EXTERNA.mteCodPessoa = PESSOA_PESS.pesCodPessoa)"
        sTabelas = sTabelas & " INNER JOIN PESSOA_FIS_FUNC on MATRICULA_EXTERNA.mteCodPessoa = PESSOA_FIS_FUNC.pffCodPessoa))"

        sTabelas = sTabelas & " WHERE MATRICULA_EXTERNA.MTECODEMPRESA in (" & sEmpresa & ")"

        If Trim(sNroFilial) <> "" Then
            sTabelas = sTabelas & " AND MATRICULA_EXTERNA.MTENROFILIAL in (" & sNroFilial & ")"
        End If

        If Trim(sGPS) <> "" Then
            sTabelas = sTabelas & " AND PESSOA_FUNC.PFUCODGRPS  in (" & sGPS & ")"
        End If

        If Trim(sLotac) <> "" Then
            sTabelas = sTabelas & " AND PESSOA_FUNC.PFUCODLOTACAO  in (" & sLotac & ")"
        End If

        If Trim(sTipoPess) <> "" Then
            sTabelas = sTabelas & " AND PESSOA_PESS.PESTIPOPESSOA in (" & sTipoPess & ")"
        End If

        If Trim(sCargo) <> "" Then
            sTabelas = sTabelas & " AND PESSOA_FIS_FUNC.pffCodCargo in (" & sCargo & ")"
        End If
        sTabelas = sTabelas & " AND PESSOA_FUNC.PFUDTINICIOCONTRATO  <= " & oLib.CR_FormatData(d_DataFinal, HSIS.BDClasse)
        rs = HSIS.BDConexao.Execute(sCampos & sTabelas)
        i = 0

        ' "0" & count makes a string such as "012", which is read back as 12. A null count gives
        ' "0", which is 0.
        i = 0 & rs.Fields("c").Value

        If i > 0 Then
            ' fator is the progress share per person: with 8 people each one advances the bar by
            ' 12.5.
            fator = 100 / i
            i = 0
        Else
            ErrorStatus = MsgBox6("Colaborador Não Encontrado, verifique os filtros selecionados.", MsgBoxStyle.Critical)
            GoTo Final
        End If

        ErrorStatus = CR_fSetProgresso("Consistência Mapa de Riscos...", 2, "Inicializando... ", "", 0)

        sCampos = "SELECT mteCodEmpresa,mteNroFilial,pfuCodLotacao,pesTipoPessoa,mteCodPessoa,mteNomeExtenso,pffCodcargo,"
        sCampos = sCampos & " pfuDtInicioContrato,pffDtRescisao"

        ' Uses the same FROM and WHERE as the count. It lists each person's current branch,
        ' department, job, contract start and termination, ordered by person.
        rs = HSIS.BDConexao.Execute(sCampos & sTabelas & " ORDER BY mteCodPessoa ASC")

        Do While Not rs.EOF

            sTabelas = "SELECT * FROM HIST_LOTACAO "
            sTabelas = sTabelas & " WHERE hltCodPessoa = " & rs.Fields("mteCodPessoa").Value
            sTabelas = sTabelas & " AND hltCodEmpresa='" & rs.Fields("mteCodEmpresa").Value & "'"
            sTabelas = sTabelas & " AND hltDataEntrada <= " & oLib.CR_FormatData(d_DataFinal, HSIS.BDClasse)
            sTabelas = sTabelas & " ORDER BY hltDataEntrada ASC"

            rsHlt = HSIS.BDConexao.Execute(sTabelas)

            ' A person with no department history up to month end is not checked and gets no row.
            If Not rsHlt.EOF Then

                ' Rows come in date order. Every entry on or before the first day of the month
                ' overwrites the current branch and department, so the last of them is the
                ' placement at month start; for someone placed later in the month the first entry
                ' is. The first later entry stops the scan, leaving the cursor on that entry and
                ' its date in dataHltZ.
                ultLotac = Nothing
                Do While Not rsHlt.EOF
                    If Format6(rsHlt.Fields("hltDataEntrada").Value, "yyyy/mm/dd") <= Format6(d_DataInicial, "yyyy/mm/dd") Or ultLotac Is Nothing Then
                        d_hltDataEntrada = CDate(rsHlt.Fields("hltDataEntrada").Value)
                        reg_CodEmp = rsHlt.Fields("hltCodEmpresa").Value
                        ultFilial = CShort(rsHlt.Fields("hltNroFilial").Value)
                        ultLotac = rsHlt.Fields("hltCodLotacao").Value
                        d_hltDataEntrada = d_DataInicial
                        rsHlt.MoveNext()
                    Else
                        dataHltZ = CDate(rsHlt.Fields("hltDataEntrada").Value)
                        Exit Do
                    End If
                Loop

                ' If the scan used up every entry, no change is pending, so dataHltZ gets the
                ' far-future sentinel, which the segment loop treats as no pending change.
                If rsHlt.EOF Then
                    dataHltZ = Format6("31/12/9999", "dd/mm/yyyy")
                End If

                sTabelas = "SELECT * FROM RGL_HISTORICO_SALARIAL "
                sTabelas = sTabelas & " WHERE CodPessoa = " & rs.Fields("mteCodPessoa").Value
                sTabelas = sTabelas & " AND CodEmpresa ='" & rs.Fields("mteCodEmpresa").Value & "'"
                sTabelas = sTabelas & " AND DataAlteracao <= " & oLib.CR_FormatData(d_DataFinal, HSIS.BDClasse)
                sTabelas = sTabelas & " ORDER BY DataAlteracao ASC"
                rsHrs = HSIS.BDConexao.Execute(sTabelas)

                ' A person with no salary history up to month end gets no segments and no
                ' consistency rows.
                If Not rsHrs.EOF Then

                    ' Same scan as the department history. The last change on or before the first
                    ' day (or the first change) gives the job at month start, and the first later
                    ' change goes into d_hrsDataMud.
                    ultCargo = Nothing
                    Do While Not rsHrs.EOF
                        If Format6(rsHrs.Fields("DataAlteracao").Value, "yyyy/mm/dd") <= Format6(d_DataInicial, "yyyy/mm/dd") Or ultCargo Is Nothing Then
                            d_hrsDataAlteracao = CDate(rsHrs.Fields("DataAlteracao").Value)
                            ultCargo = CStr(rsHrs.Fields("CodCargo").Value)
                            d_hrsDataAlteracao = d_DataInicial
                            rsHrs.MoveNext()
                        Else
                            d_hrsDataMud = CDate(rsHrs.Fields("DataAlteracao").Value)
                            Exit Do
                        End If
                    Loop

                    ' The job side gets the same far-future sentinel when no change is pending.
                    If rsHrs.EOF Then
                        d_hrsDataMud = Format6("31/12/9999", "dd/mm/yyyy")
                    End If

                    ' Walks the month in segments during which branch, department and job stay
                    ' fixed. Each pass checks one segment and then consumes the pending entry of
                    ' each history whose change ends that segment. The loop stops once neither
                    ' history has a pending change.
                    Do

                        ' dataPesq is the segment start, the earlier of the current department
                        ' start and the current job start. A history that did not change at the
                        ' segment start holds the sentinel, so the date of the change is taken.
                        ' Both start on the first day of the month when the person already had
                        ' entries on or before it.
                        If Format6(d_hltDataEntrada, "yyyy/mm/dd") < Format6(d_hrsDataAlteracao, "yyyy/mm/dd") Then
                            dataPesq = d_hltDataEntrada
                        Else
                            dataPesq = d_hrsDataAlteracao
                        End If

                        ' A segment ends the day before the earlier pending change, or at month
                        ' end when neither history has one. Example: a department change on day 10
                        ' and a job change on day 20 give segments from day 1 to 9, 10 to 19, and
                        ' 20 to month end.
                        If dataHltZ <> CDate6("31/12/9999") And d_hrsDataMud <> CDate6("31/12/9999") Then
                            If Format6(dataHltZ, "yyyy/mm/dd") < Format6(d_hrsDataMud, "yyyy/mm/dd") Then
                                ultDataLimite = VBLibrary.VB6VariantMethods.DateAdd6("d", -1, dataHltZ)
                            Else
                                ultDataLimite = VBLibrary.VB6VariantMethods.DateAdd6("d", -1, d_hrsDataMud)
                            End If
                        ElseIf dataHltZ <> CDate6("31/12/9999") And d_hrsDataMud = CDate6("31/12/9999") Then
                            ultDataLimite = VBLibrary.VB6VariantMethods.DateAdd6("d", -1, dataHltZ)
                        ElseIf d_hrsDataMud <> CDate6("31/12/9999") And dataHltZ = CDate6("31/12/9999") Then
                            ultDataLimite = VBLibrary.VB6VariantMethods.DateAdd6("d", -1, d_hrsDataMud)
                        Else
                            ultDataLimite = d_DataFinal
                        End If

                        ' A termination earlier than the segment end cuts the segment at the
                        ' termination date.
                        If Not IsDBNull(rs.Fields("pffDtRescisao").Value) Then
                            If Format6(rs.Fields("pffDtRescisao").Value, "yyyy/mm/dd") < Format6(ultDataLimite, "yyyy/mm/dd") Then
                                ultDataLimite = CDate(rs.Fields("pffDtRescisao").Value)
                            End If
                        End If

                        ' This key must match the CodAmbiente the generator writes: four-digit branch,
                        ' then department, and underscore and job when option 15 puts the job in it.
                        ' Example: branch 7, department "0102" and job "45" give "00070102_45".
                        lCodAmbiente = Format6(ultFilial, "0000") & ultLotac & IIf(lRestFilial, "", "_" & ultCargo)

                        'Executa a Consistência do Cadastro entre as 2 tabelas
                        sTabelas = "SELECT * FROM ESO_SAU_LOT_CARGO_RISCO"
                        sTabelas = sTabelas & " WHERE "
                        sTabelas = sTabelas & " emrCodEmpresa ='" & rs.Fields("mteCodEmpresa").Value & "'"
                        sTabelas = sTabelas & " AND emrCodAmbiente ='" & lCodAmbiente & "'"
                        ' A record counts when it was registered by the segment end and not
                        ' eliminated before the segment start, so any overlap with the segment is
                        ' enough.
                        sTabelas = sTabelas & " AND emrDataRegistro <= " & oLib.CR_FormatData(ultDataLimite, HSIS.BDClasse)
                        sTabelas = sTabelas & " AND (emrDataEliminacaoRisco >=" & oLib.CR_FormatData(dataPesq, HSIS.BDClasse)
                        sTabelas = sTabelas & " OR emrDataEliminacaoRisco is Null)"

                        rs1 = HSIS.BDConexao.Execute(sTabelas)

                        With oSauMpRisco
                            ' When no record matches, the row stores both the placement that was
                            ' checked (NroFilialMp, CodLotacaoMp, CodCargoMp) and the person's
                            ' current registration from the person query. Salva(1) follows
                            ' BuscaChave whatever it finds.
                            If rs1.EOF Then
                                .Estacao = HSIS.NroEstacao
                                .CodEmpresa = HSIS.CodEmpresa
                                .CodPessoa = rs.Fields("mteCodPessoa").Value
                                .NroFilialMp = ultFilial
                                .CodLotacaoMp = ultLotac
                                .CodCargoMp = ultCargo
                                .NroFilial = rs.Fields("mteNroFilial").Value
                                .CodLotacao = rs.Fields("pfuCodLotacao").Value
                                .CodCargo = rs.Fields("pffCodCargo").Value
                                .BuscaChave()
                                .Salva(1)
                            End If
                        End With

                        ' Both pending dates lie past month end only when both hold the sentinel,
                        ' because the history queries stop at month end. The segment just checked
                        ' then ended at d_DataFinal.
                        If Format6(dataHltZ, "yyyy/mm/dd") > Format6(d_DataFinal, "yyyy/mm/dd") _
                            And Format6(d_hrsDataMud, "yyyy/mm/dd") > Format6(d_DataFinal, "yyyy/mm/dd") Then
                            Exit Do
                        End If

                        ' A segment cut at the termination ends on the termination date, so the
                        ' person is gone after it.
                        If Not IsDBNull(rs.Fields("pffDtRescisao").Value) Then
                            If Format6(rs.Fields("pffDtRescisao").Value, "yyyy/mm/dd") <= Format6(ultDataLimite, "yyyy/mm/dd") Then
                                Exit Do
                            End If
                        End If

                        ' The segment ended the day before the earlier pending change. When that
                        ' change is the department's, the cursor still sits on the entry dated
                        ' dataHltZ, so this step makes that entry current, moves past it and takes
                        ' the next entry's date, or the sentinel at the end.
                        If Format6(dataHltZ, "yyyy/mm/dd") = Format6(VBLibrary.VB6VariantMethods.DateAdd6("d", 1, ultDataLimite), "yyyy/mm/dd") Then
                            d_hltDataEntrada = CDate(rsHlt.Fields("hltDataEntrada").Value)
                            reg_CodEmp = rsHlt.Fields("hltCodEmpresa").Value
                            ultFilial = CShort(rsHlt.Fields("hltNroFilial").Value)
                            ultLotac = rsHlt.Fields("hltCodLotacao").Value
                            rsHlt.MoveNext()
                            If rsHlt.EOF Then
                                dataHltZ = CDate(Format6("31/12/9999", "dd/mm/yyyy"))
                            Else
                                dataHltZ = CDate(rsHlt.Fields("hltDataEntrada").Value)
                            End If
                        Else
                            d_hltDataEntrada = CDate(Format6("31/12/9999", "dd/mm/yyyy"))
                        End If

                        ' Advances the job history when its pending change starts the next
                        ' segment. When both histories change on the same day, both advance in the
                        ' same pass. Otherwise the sentinel makes the next dataPesq come from the
                        ' department side.
                        If Format6(d_hrsDataMud, "yyyy/mm/dd") = Format6(VBLibrary.VB6VariantMethods.DateAdd6("d", 1, ultDataLimite), "yyyy/mm/dd") Then
                            d_hrsDataAlteracao = CDate(rsHrs.Fields("DataAlteracao").Value)
                            ultCargo = CStr(rsHrs.Fields("CodCargo").Value)
                            rsHrs.MoveNext()
                            If rsHrs.EOF Then
                                d_hrsDataMud = CDate(Format6("31/12/9999", "dd/mm/yyyy"))
                            Else
                                d_hrsDataMud = CDate(rsHrs.Fields("DataAlteracao").Value)
                            End If
                        Else
                            d_hrsDataAlteracao = CDate(Format6("31/12/9999", "dd/mm/yyyy"))
                        End If
                    Loop

                End If

            End If

            ' Progress counts people, not segments.
            i = i + 1

            ErrorStatus = CR_fSetProgresso("Consistência Mapa de Riscos...", 1, "Processando...", "", i * fator)

            rs.MoveNext()

        Loop

        ' A new report object each run means no formula, selection or destination is left over
        ' from an earlier print.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, Me.Caption)
        Report1.LogOnServer((CR_oRegConexao.FonteDados), (CR_oRegConexao.UserID), (CR_oRegConexao.UserPWD))

        ' With export checked, a save dialog asks for the text file. CancelError makes pressing
        ' Cancel raise an error, which TrataErro sends to Final with no message.
        If chkOpcaoRel(1).Value = CheckBoxConstants.vbChecked Then
            With CR77LibConfig.oCmdDialog
                .DialogTitle = "Salva como"
                .InitDir = HSIS.DiretorioTemp
                .Filter = "(*.txt)|*.txt"
                .FileName = "RAdmitidos_o.txt"
                .CancelError = True
                .Action = 2
                sNomeArqGerado = .FileName
            End With
        End If

        ' QbrTipo receives the position of the chosen break option in the optQuebra array.
        For contador = 0 To Me.optQuebra.Count - 1
            If optQuebra(contador).Value = True Then
                Report1.SetFormula("QbrTipo = " & contador, 1)
            End If
        Next
        Report1.SetFormula("OptExportar = " & chkOpcaoRel(1).Value, 2)

        Report1.SetFormula("OptOrdem = " & chkOpcaoRel(2).Value, 3)

        Dim sSelectFormula As String
        ' Limits the report to the rows this workstation wrote for the current company, so rows
        ' written from other workstations do not mix in.
        sSelectFormula = "{SAU_CONSIST_MAPA_RISCO.Estacao} = " & HSIS.NroEstacao & " and {SAU_CONSIST_MAPA_RISCO.CodEmpresa}='" & HSIS.CodEmpresa & "'"

        Report1.SelectionFormula = sSelectFormula

        If chkOpcaoRel(1).Value = CheckBoxConstants.vbChecked Then

            ' Export writes plain text to the chosen file. Without export, Destination is left as
            ' it is and Action(1) runs the report.
            Report1.Destination = CRRelMgr80.crExpDestinationType.crEDTDiskFile
            Report1.PrintFileName = sNomeArqGerado
            Report1.PrintFormatType = CRRelMgr80.crExpFormatType.crEFTText

        End If


        Report1.ReportFileName = CR_f76MontaNomeExterno("maprisc_o.rpt", True, 0)

        If chkOpcaoRel(1).Value = CheckBoxConstants.vbChecked Then
            If Report1.Exporta(False) = False Then
                ErrorStatus = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
            End If
        Else
            If Report1.Action(1) = False Then
                ErrorStatus = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
            End If
        End If

    Final:

        ' These closing steps run on every exit path, including the early GoTo Final after a
        ' missing filter or an empty count, and close the person and history recordsets.
        If rs IsNot Nothing Then
            rs.Close()
        End If

        rs = Nothing

        If rsHlt IsNot Nothing Then
            rsHlt.Close()
        End If

        rsHlt = Nothing

        If rsHrs IsNot Nothing Then
            rsHrs.Close()
        End If

        rsHrs = Nothing

        CR_sResetProgresso()

        oProgresso.CR_Termina()
        Me.MousePointer = MousePointerConstants.vbDefault
        Me.Refresh()
        Exit Sub
TrataErro:
        ' 32755 is the common dialog's cancel error, raised because CancelError is True, so a
        ' cancelled save ends quietly. Status 5 continues with the next statement; any other
        ' status goes to Final.
        If Err.Number = 32755 Then Resume Final
        ErrorStatus = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Impressão")
        If ErrorStatus = 5 Then Resume Next
        Resume Final
    End Sub

    ''' <summary>
    ''' The button's index picks the list with the same index in lstDados.
    ''' </summary>
    Private Sub cmdTodSel_Click(ByRef Index As Short)

        Call sMarcaDesmarcaTodos(Me.lstDados(Index), True)

    End Sub

    Private Sub cmdTodDes_Click(ByRef Index As Short)

        Call sMarcaDesmarcaTodos(Me.lstDados(Index), False)

    End Sub

    ''' <summary>
    ''' Dispatches on the toolbar key: "SAI" closes the form, and "IMPRIME" runs the whole generate,
    ''' check and print sequence.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        Select Case Button.Key

            Case "SAI"

                Unload6(Me)

            Case "IMPRIME"

                Call sImprime()

        End Select

    End Sub

    ''' <summary>
    ''' Sets up the toolbar and oSauMpRisco's connection, which sImprime needs, then shows all six
    ''' tabs and fills their lists.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)

        Me.Icon = FMDI.Icon
        Me.Top = 100
        Me.Left = 1500

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        With oSauMpRisco
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        SSTab1.Tab = 0
        SSTab1.TabVisible(0) = True
        SSTab1.TabVisible(1) = True
        SSTab1.TabVisible(2) = True
        SSTab1.TabVisible(3) = True
        SSTab1.TabVisible(4) = True
        SSTab1.TabVisible(5) = True

        Dim iTab As Short
        ' Tab 0 is filled first because tabs 1, 2, 3 and 5 read its selection. With nothing
        ' selected yet, the branch and GPS lists show every company, and departments and jobs fall
        ' back to the current company.
        If SSTab1.TabVisible(0) Then
            iTab = 0
            Call sCarregaDados(iTab)
        End If

        If SSTab1.TabVisible(1) Then
            iTab = 1
            Call sCarregaDados(iTab)
        End If

        If SSTab1.TabVisible(2) Then
            iTab = 2
            Call sCarregaDados(iTab)
        End If

        If SSTab1.TabVisible(3) Then
            iTab = 3
            Call sCarregaDados(iTab)
        End If

        If SSTab1.TabVisible(4) Then
            iTab = 4
            Call sCarregaDados(iTab)
        End If

        If SSTab1.TabVisible(5) Then
            iTab = 5
            Call sCarregaDados(iTab)
        End If

        ' The default month is the current one, in yyyy/mm form.
        Me.mskData.Text = Format6(CStr(Year(Today)) & "/" & CStr(Month(Today)), "yyyy/mm")

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        Me.MousePointer = MousePointerConstants.vbHourglass

        On Error Resume Next

        Me.MousePointer = MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Clicking the company list reloads the tabs that depend on it. The person-type list in tab 4
    ''' does not depend on companies, so it is left alone.
    ''' </summary>
    Private Sub lstDados_Click(ByRef Index As Short)

        Dim iTab As Short

        Select Case Index

            Case 0

                If SSTab1.TabVisible(1) Then
                    iTab = 1
                    Call sCarregaDados(iTab)
                End If

                If SSTab1.TabVisible(2) Then
                    iTab = 2
                    Call sCarregaDados(iTab)
                End If

                If SSTab1.TabVisible(3) Then
                    iTab = 3
                    Call sCarregaDados(iTab)
                End If

                If SSTab1.TabVisible(5) Then
                    iTab = 5
                    Call sCarregaDados(iTab)
                End If

        End Select

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        Dim ErrorStatus As Short

        ' Picklist errors go to the shared handler with style 16, and the cursor is reset.
        ErrorStatus = oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")

        Me.MousePointer = MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Refills the list of tab pIndex. Tab 0 comes from the company loader for the current user.
    ''' Tabs 1 to 5 query the database, and tabs 1, 2, 3 and 5 filter by the companies selected in
    ''' tab 0.
    ''' </summary>
    Private Sub sCarregaDados(ByRef pIndex As Short)

        Dim rs As ADODB.Recordset

        Dim ErrorStatus As Short

        Dim i As Short

        Dim sEmpresa As String
        Dim sLotac As String
        Dim sCargo As String
        Dim sSql As String

        On Error GoTo TrataErro

        Me.MousePointer = MousePointerConstants.vbHourglass

        Select Case pIndex

            Case 0 'aci

                CRObsoletas.CR_sCarregaEmpresasLstBox(Me.lstDados(pIndex), HSIS.UsrNome, HSIS.UsrNivel, HSIS.CodEmpresa)

            Case 1 '006

                sSql = "SELECT filCodEmpresa, filNroFilial, filNomeFilial"
                sSql = sSql & " FROM "
                sSql = sSql & "FILIAL"
                sSql = sSql & " WHERE (filHabilitado = 0 OR filHabilitado Is Null)"
                ' With the company tab hidden, only the current company's branches are listed.
                ' When it is shown but nothing is selected, no company condition is added and
                ' every company's enabled branches appear.
                If Not SSTab1.TabVisible(0) Then
                    sSql = sSql & " AND filCodEmpresa ='" & HSIS.CodEmpresa & "'"
                Else
                    If lstDados(0).SelCount > 0 Then
                        sSql = sSql & " AND "
                        sSql = sSql & " filCodEmpresa IN ("
                        For i = 0 To lstDados(0).ListCount - 1
                            If lstDados(0).Selected(i) = True Then
                                sEmpresa = sEmpresa & "'" & Trim(Mid(lstDados(0).List(i), 1, InStr(1, lstDados(0).List(i), "-") - 1)) & "',"
                            End If
                        Next i
                        sEmpresa = VB.Left(sEmpresa, Len6(sEmpresa) - 1)
                        sSql = sSql & sEmpresa
                        sSql = sSql & ")"
                    End If
                End If
                sSql = sSql & " ORDER BY "
                sSql = sSql & "filCodEmpresa ASC, filNroFilial ASC"

                rs = HSIS.BDConexao.Execute(sSql)

                lstDados(pIndex).Clear()

                With rs
                    Do While Not .EOF
                        ' Item text is "company - branch - name" with the branch right-aligned to
                        ' four characters, which sImprime parses. ItemData keeps the branch number
                        ' itself.
                        lstDados(pIndex).AddItem(rs.Fields("filCodEmpresa").Value & " - " & oLib.CR_fAjustaDireita(rs.Fields("filNroFilial").Value, 4, "") & " - " & rs.Fields("filNomeFilial").Value)
                        lstDados(pIndex).ItemData(lstDados(pIndex).NewIndex) = rs.Fields("filNroFilial").Value
                        .MoveNext()
                    Loop
                End With

            Case 2 '008

                ' P_EmpLotac "000" makes departments come from company '000', whatever the
                ' selection.
                If P_EmpLotac = "000" Then
                    sEmpresa = "'000'"
                Else
                    If Not SSTab1.TabVisible(0) Then
                        sEmpresa = "'" & HSIS.CodEmpresa & "'"
                    Else
                        If lstDados(0).SelCount > 0 Then
                            For i = 0 To lstDados(0).ListCount - 1
                                If lstDados(0).Selected(i) = True Then
                                    sEmpresa = sEmpresa & "'" & Trim(Mid(lstDados(0).List(i), 1, InStr(1, lstDados(0).List(i), "-") - 1)) & "',"
                                End If
                            Next i
                            sEmpresa = VB.Left(sEmpresa, Len6(sEmpresa) - 1)
                            sSql = sSql & sEmpresa
                            sSql = sSql & ")"
                        End If
                    End If
                End If
                ' With no selection or with the tab hidden, the current company is used.
                If sEmpresa = "" Then
                    sEmpresa = "'" & HSIS.CodEmpresa & "'"
                End If

                sSql = "SELECT lotCodLotacao, lotDenominacao"
                sSql = sSql & " FROM "
                sSql = sSql & "LOTACAO"
                sSql = sSql & " WHERE "
                sSql = sSql & "lotCodEmpresa IN (" & sEmpresa & ")"
                sSql = sSql & " ORDER BY "
                sSql = sSql & "lotCodEmpresa ASC, lotCodLotacao ASC"

                rs = HSIS.BDConexao.Execute(sSql)

                lstDados(pIndex).Clear()

                Do While Not rs.EOF
                    ' The code is padded with spaces to 17 characters so sImprime can recover it
                    ' with Left(…, 17).
                    lstDados(pIndex).AddItem(VB.Left(rs.Fields("lotCodlotacao").Value & Space(17), 17) & " - " & rs.Fields("lotDenominacao").Value)
                    rs.MoveNext()
                Loop

            Case 3 '015

                sSql = "SELECT DISTINCT grpCodEmpresa, grpCodGRPS, grpDenominacao"
                sSql = sSql & " FROM "
                sSql = sSql & "GPRS"

                ' GPS entries follow the branch rule: hidden tab means the current company, and a
                ' visible tab with no selection means every company.
                If Not SSTab1.TabVisible(0) Then
                    sSql = sSql & " WHERE "
                    sSql = sSql & "grpCodEmpresa ='" & HSIS.CodEmpresa & "'"
                Else
                    If lstDados(0).SelCount > 0 Then
                        sSql = sSql & " WHERE "
                        sSql = sSql & "grpCodEmpresa IN ("
                        For i = 0 To lstDados(0).ListCount - 1
                            If lstDados(0).Selected(i) = True Then
                                sEmpresa = sEmpresa & "'" & Trim(Mid(lstDados(0).List(i), 1, InStr(1, lstDados(0).List(i), "-") - 1)) & "',"
                            End If
                        Next i
                        sEmpresa = VB.Left(sEmpresa, Len6(sEmpresa) - 1)
                        sSql = sSql & sEmpresa
                        sSql = sSql & ")"
                    End If
                End If
                sSql = sSql & " ORDER BY "
                sSql = sSql & "grpCodEmpresa ASC, grpCodGRPS ASC"

                rs = HSIS.BDConexao.Execute(sSql)

                lstDados(pIndex).Clear()

                Do While Not rs.EOF
                    lstDados(pIndex).AddItem(rs.Fields("grpCodEmpresa").Value & " - " & oLib.CR_fAjustaDireita(rs.Fields("grpCodGRPS").Value, 4, "") & " - " & rs.Fields("grpDenominacao").Value)
                    lstDados(pIndex).ItemData(lstDados(pIndex).NewIndex) = rs.Fields("grpCodGRPS").Value
                    rs.MoveNext()
                Loop

            Case 4 '019

                sSql = "SELECT tppCodTipoPessoa, tppDenominacao"
                sSql = sSql & " FROM "
                sSql = sSql & "TIPO_PESSOA"
                sSql = sSql & " ORDER BY "
                sSql = sSql & "tppCodTipoPessoa ASC"

                rs = HSIS.BDConexao.Execute(sSql)

                lstDados(pIndex).Clear()

                Do While Not rs.EOF
                    lstDados(pIndex).AddItem(rs.Fields("tppCodTipoPessoa").Value & " - " & rs.Fields("tppDenominacao").Value)
                    rs.MoveNext()
                Loop

            Case 5 '025

                ' P_EmpCargo "000" makes jobs come from company '000'. Otherwise the jobs come
                ' from the selected companies, or from the current one.
                If P_EmpCargo = "000" Then
                    sCargo = "'000'"
                Else
                    If Not SSTab1.TabVisible(0) Then
                        sCargo = "'" & HSIS.CodEmpresa & "'"
                    Else
                        If lstDados(0).SelCount > 0 Then
                            For i = 0 To lstDados(0).ListCount - 1
                                If lstDados(0).Selected(i) = True Then
                                    sCargo = sCargo & "'" & Trim(Mid(lstDados(0).List(i), 1, InStr(1, lstDados(0).List(i), "-") - 1)) & "',"
                                End If
                            Next i
                            sCargo = VB.Left(sCargo, Len6(sCargo) - 1)
                            sSql = sSql & sCargo
                            sSql = sSql & ")"
                        End If
                    End If
                End If
                If sCargo = "" Then
                    sCargo = "'" & HSIS.CodEmpresa & "'"
                End If

                sSql = "SELECT CodCargo, Denominacao"
                sSql = sSql & " FROM "
                sSql = sSql & "CES_CARGO"
                sSql = sSql & " WHERE "
                sSql = sSql & "CodEmpresa IN (" & sCargo & ")"
                sSql = sSql & " ORDER BY "
                sSql = sSql & "CodEmpresa ASC, CodCargo ASC"

                rs = HSIS.BDConexao.Execute(sSql)

                lstDados(pIndex).Clear()

                Do While Not rs.EOF
                    ' The code is padded to eight characters so sImprime's Left(…, 8) recovers it.
                    lstDados(pIndex).AddItem(VB.Left(rs.Fields("CodCargo").Value & Space(8), 8) & " - " & rs.Fields("Denominacao").Value)
                    rs.MoveNext()
                Loop

        End Select

Final:

        If rs IsNot Nothing Then
            rs.Close()
        End If

        rs = Nothing

        Me.MousePointer = MousePointerConstants.vbDefault

        Exit Sub

TrataErro:

        ' Status 5 continues with the next statement; any other status closes the recordset at
        ' Final.
        ErrorStatus = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Sub: sCarregaDados")
        If ErrorStatus = 5 Then Resume Next
        Resume Final

    End Sub

    ''' <summary>
    ''' Selects or clears every item of pList. The list is hidden while the items change, so it is
    ''' not redrawn for each one. Afterwards the cursor goes back to the first item when the list
    ''' has any.
    ''' </summary>
    Public Sub sMarcaDesmarcaTodos(ByRef pList As VBLibrary.VB6CheckedListBox, ByRef pSel As Boolean)

        Dim i As Short

        CType(pList, System.Windows.Forms.Control).Visible = False

        For i = 0 To pList.ListCount - 1
            pList.Selected(i) = pSel
        Next

        CType(pList, System.Windows.Forms.Control).Visible = True

        If pList.ListCount > 0 Then
            pList.ListIndex = 0
        End If

    End Sub

End Class
