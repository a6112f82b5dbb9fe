Option Strict Off
Option Explicit On
Imports VBLibrary
Partial Class MDISaude
	Inherits VBLibrary.VB6MdiForm

    Private Sub toolBar_ButtonClick(ByVal Button As VBLibrary.VB6Button) Handles Toolbar.ButtonClick
        '------------------------------------------------------------
        '   Trata evento do Click no Botao
        '------------------------------------------------------------
        Select Case Button.Key
            ' Each key forwards to a menu handler by index, so these numbers must stay in step
            ' with the menu item indexes.
            Case "SAI" : mnuArqOpc_click((6)) 'SAIR
            Case "EMPRESA" : mnuArqOpc_click((0)) 'EMPRESAS
            Case "CALENDAR"

                '.      Cursor => Espera
                MousePointer = VBRUN.MousePointerConstants.vbHourglass

                CR77Lib.I_dArgRet = CR77Lib.oCalend.CR_GetData("")

                '.      Cursor padrao
                MousePointer = VBRUN.MousePointerConstants.vbDefault

            Case "CALC"

                '.      Cursor => Espera
                MousePointer = VBRUN.MousePointerConstants.vbHourglass

                ' Starts calc.exe only when "Calculadora" is not reported as running, so repeated
                ' clicks do not open more copies.
                If CBool(Not (CR77LibWAPI.CR_f76Executando((CStr("Calculadora"))))) Then
                    Call Shell("calc.exe", AppWinStyle.NormalFocus)

                End If
                MousePointer = VBRUN.MousePointerConstants.vbDefault

            Case "AJUDA" : mnuAjuOpc_click((0)) 'AJUDA
            Case "EXAM_MED" : mnuCadOpc_Click((0))
            Case "RISCOS" : mnuCadOpc_Click((1))
            Case "UNIDADES" : mnuCadOpc_Click((2))  'UNIDADES
            Case "FUNCOES" : mnuCadOpc_Click((3))
            Case "DOENCAS" : mnuCadOpc_Click((4))   'DOENCAS
            Case "MEDICOS" : mnuCadOpc_Click((5))   'MEDICOS
            Case "EQUIPAM" : mnuCadOpc_Click((6))   'EQUIPAMENT
            Case "EXAM_INDIV" : mnuExmOpc_Click((5)) 'INDIVIDUAL
            Case "ASO" : mnuExmOpc_Click((6)) 'Atestado Saude Ocup
            Case "HIST_AVAL" : mnuExmOpc_Click((12)) 'HISTORICO e AVALIACAO
            Case "GRAVATELA" : CR77LibView.sAbreGravador()
        End Select
	End Sub
	
	''' <summary>
	''' Returns the next exam date for a periodicity code. Codes 1 to 7 add a fixed number of months
	''' to the last exam. A code outside 1 to 9, 11 and 12 matches no case and returns Nothing;
	''' sEnviaEmail takes code 10 from the exam's own age table and gives no notice for an exam
	''' left without a due date.
	''' </summary>
	Private Function fRetornaDataAuxiliar(ByVal pdtUltExam As Object, ByVal pPeriodic As Object, ByVal pdtAdm As Object) As Object
		'VERIFICA O VENCIMENTO
		'1 - VENCENDO EM 1 MES
		'2 - VENCENDO EM 2 MESES
		'3 - VENCENDO EM 3 MESES
		'4 - VENCENDO EM 6 MESES
		'5 - VENCENDO EM 12 MESES
		'6 - VENCENDO EM 24 MESES
		'7 - VENCENDO EM 36 MESES
		'8 - PARA EXAMES NORMAIS=> 12 MESES OU 6 DE ACORDO COM AS HORAS
		
		'PERIODLEN  PESP  DESCR
		'2          1     MENSAL
		'3          2     BIMESTRAL
		'4          3     TRIMESTRAL
		'7          4     SEMESTRAL
		'13         5     ANUAL
		'26         6     BIENAL
		'39         7     TRIENAL
		
		'VENCIMENTO PELAS HORAS
		'- para os trabalhadores para risco, realizam o exame em 12 meses, caso a
		'data de vencimento seja inferior a hoje, então realiza o exame em 6 meses
		'9 - VENCIMENTO PELAS HORAS
		
		'DIF DE TELAS EXAMES 9 E 11
		'9  - NORMALIZA A DATA DE ACORDO COM A DATA DE ADMISSAO
		'11 - NÃO NORMALIZA AS DATAS
		
		Dim ldtAux As String
		Select Case pPeriodic
			Case 1 '1 - VENCENDO EM 1 MES
				ldtAux = VB6VariantMethods.DateAdd6("m", 1, pdtUltExam)
				
			Case 2 '2 - VENCENDO EM 2 MESES
				ldtAux = VB6VariantMethods.DateAdd6("m", 2, pdtUltExam)
				
			Case 3 '3 - VENCENDO EM 3 MESES
				ldtAux = VB6VariantMethods.DateAdd6("m", 3, pdtUltExam)
				
			Case 4 '4 - VENCENDO EM 6 MESES
				ldtAux = VB6VariantMethods.DateAdd6("m", 6, pdtUltExam)
				
			Case 5 '5 - VENCENDO EM 12 MESES
				ldtAux = VB6VariantMethods.DateAdd6("m", 12, pdtUltExam)
				
			Case 6 '6 - VENCENDO EM 24 MESES
				ldtAux = VB6VariantMethods.DateAdd6("m", 24, pdtUltExam)
				
			Case 7 '7 - VENCENDO EM 36 MESES
				ldtAux = VB6VariantMethods.DateAdd6("m", 36, pdtUltExam)
				
			Case 8 '8 - PARA EXAMES NORMAIS=> 12 MESES OU 6 DE ACORDO COM AS HORAS
				' If admission plus 12 months is already past today, the interval drops to 6
				' months from the last exam. Otherwise it stays 12.
				ldtAux = VB6VariantMethods.DateAdd6("m", 12, pdtAdm)
				If CShort(VB6VariantMethods.DateDiff6("d", ldtAux, Today)) > 0 Then
					ldtAux = VB6VariantMethods.DateAdd6("m", 6, pdtUltExam)
				Else
					ldtAux = VB6VariantMethods.DateAdd6("m", 12, pdtUltExam)
				End If
				
				
			Case 9 '9 - por horas Trabalhadas
				' If the last exam falls on or after admission plus 6 months, the next one is 12
				' months later, otherwise 6. Example: admitted in January, last exam in March,
				' next due in September.
				ldtAux = VB6VariantMethods.DateAdd6("m", 6, pdtAdm)
				
				'' Se a data do vencimento estiver maior que a data
				'' do ultimo exame + 6 meses, então tem que marcar exame
				'' com vencimento em 1 ano
                If CShort(VB6VariantMethods.DateDiff6("d", ldtAux, pdtUltExam)) >= 0 Then
                    ldtAux = VB6VariantMethods.DateAdd6("m", 12, pdtUltExam)
                Else
                    ldtAux = VB6VariantMethods.DateAdd6("m", 6, pdtUltExam)
                End If
				
			Case 11 '11 - por horas Trabalhadas
				' This is the same test as code 9, but the long interval is 24 months here and 36
				' under code 12. These branches convert both dates with CDate first.
				ldtAux = VB6VariantMethods.DateAdd6("m", 6, CDate(pdtAdm))
				
				'' Se a data do vencimento estiver maior que a data
				'' do ultimo exame + 24 meses, então tem que marcar exame
				'' com vencimento em 2 ano
                If CShort(VB6VariantMethods.DateDiff6("d", ldtAux, CDate(pdtUltExam))) >= 0 Then
                    ldtAux = VB6VariantMethods.DateAdd6("m", 24, CDate(pdtUltExam))
                Else
                    ldtAux = VB6VariantMethods.DateAdd6("m", 6, CDate(pdtUltExam))
                End If
				
			Case 12 '12 - por horas Trabalhadas
				ldtAux = VB6VariantMethods.DateAdd6("m", 6, CDate(pdtAdm))
				
				'' Se a data do vencimento estiver maior que a data
				'' do ultimo exame + 36 meses, então tem que marcar exame
				'' com vencimento em 3 anos
                If CShort(VB6VariantMethods.DateDiff6("d", ldtAux, CDate(pdtUltExam))) >= 0 Then
                    ldtAux = VB6VariantMethods.DateAdd6("m", 36, CDate(pdtUltExam))
                Else
                    ldtAux = VB6VariantMethods.DateAdd6("m", 6, CDate(pdtUltExam))
                End If
				
        End Select
		' ldtAux is a String, so the date comes back as text, not as a Date.
		fRetornaDataAuxiliar = ldtAux
	End Function
End Class
