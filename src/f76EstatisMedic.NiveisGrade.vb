' Builds the field list for a statistics filter, drives the condition and value controls that
' define each filter row, shows those rows in a grid, and tallies per-person values into levels
' that are then saved. sCarregaQuesitos fills a list control and vtTipoQ in parallel, so a list
' position is also the vtTipoQ index that cbCampo_Click reads to pick which value boxes
' sLimpaCamposTela shows. cbCond1_Click and cbCond2_Click then enable the first and second value
' boxes for that answer type. sAcumulaNiveis is called per person to fill the level arrays and the
' min/max age and weight, which fGravaNiveis reads, writes through oPerfil and partly resets.
' sMostraGrid renders vtFiltro from index 1, and cmdLimpa_Click empties it.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports ADODB

Partial Friend Class f76EstatisMedic
	Inherits VBLibrary.VB6Form
	
    ''' <summary>
    ''' Fills pObj and vtTipoQ in lockstep so item n of the list is described by vtTipoQ(n): eight
    ''' fixed fields first, then one entry per question record returned by oSauEFA for the form's
    ''' ficha.
    ''' </summary>
    Private Sub sCarregaQuesitos(ByRef pCodFicha As String, ByRef pObj As Object)
        Dim viCont As Short

        pObj.Clear()
        ' Erasing and then redimensioning to 7 leaves exactly eight slots, 0 to 7, for the fixed
        ' fields, so no entry from an earlier load survives.
        VB6ArrayMethods.Erase6(vtTipoQ)
        ReDim Preserve vtTipoQ(7)

        pObj.AddItem("Altura (m)")
        vtTipoQ(0).TipoResposta = 4
        vtTipoQ(0).DenomQuesito = "Altura (m)"

        pObj.AddItem("Peso (kg)")
        vtTipoQ(1).TipoResposta = 4
        vtTipoQ(1).DenomQuesito = "Peso (kg)"

        pObj.AddItem("Idade")
        vtTipoQ(2).TipoResposta = 3
        vtTipoQ(2).DenomQuesito = "Idade"

        pObj.AddItem("Pressão Arterial")
        vtTipoQ(3).TipoResposta = 3
        vtTipoQ(3).DenomQuesito = "Pressão Arterial"

        pObj.AddItem("Pulso")
        vtTipoQ(4).TipoResposta = 3
        vtTipoQ(4).DenomQuesito = "Pulso"

        pObj.AddItem("Temperatura")
        vtTipoQ(5).TipoResposta = 4
        vtTipoQ(5).DenomQuesito = "Temperatura"

        pObj.AddItem("IMC")
        vtTipoQ(6).TipoResposta = 4
        vtTipoQ(6).DenomQuesito = "IMC"

        pObj.AddItem("Sexo")
        vtTipoQ(7).TipoResposta = 1
        vtTipoQ(7).DenomQuesito = "Sexo"

        ' The fixed fields get TipoQuestao -1 and empty group and question codes, which sets them
        ' apart from entries read from the question records.
        For viCont = 0 To 7
            vtTipoQ(viCont).TipoQuestao = -1
            vtTipoQ(viCont).CodGrupoAval = ""
            vtTipoQ(viCont).CodQuesito = ""
        Next
        ' Starting at 7 makes the first record land at index 8, right after the fixed fields,
        ' matching its position in pObj.
        viCont = 7

        ' The company and ficha must be set before MontaSetEsp; the loop then runs while Retorno
        ' is 0, and LeProximo advances to the next record.
        With oSauEFA
            .CodEmpresa = P_EmpExMed
            .CodFicha = txCodFicha.Text
            .TotalSet = True
            .MontaSetEsp()
            While .Retorno = 0
                ' When pObj is a combo box, records with TipoResposta 2 are left out of both the
                ' list and vtTipoQ; for any other control every record is added.
                If Not (TypeOf pObj Is VBLibrary.VB6ComboBox And .TipoResposta = 2) Then
                    viCont = viCont + 1

                    ' Both codes are padded or cut to 10 characters so the columns line up, e.g.
                    ' code "A1" and question "Q5" give "A1" plus 8 spaces, " - ", "Q5" plus 8
                    ' spaces, " - " and the description.
                    pObj.AddItem(VB.Left(.CodAvaliacao & Space(10), 10) & " - " & VB.Left(.CodQuesito & Space(10), 10) & " - " & .DenomQuisito)
                    ' The array grows by one per added item, keeping its upper bound equal to the
                    ' last list index.
                    ReDim Preserve vtTipoQ(viCont)
                    vtTipoQ(viCont).TipoResposta = .TipoResposta
                    vtTipoQ(viCont).TipoQuestao = .TipoQuestao
                    vtTipoQ(viCont).CodQuesito = .CodQuesito
                    vtTipoQ(viCont).CodGrupoAval = .CodAvaliacao
                    vtTipoQ(viCont).DenomQuesito = .DenomQuisito
                End If

                .LeProximo()
            End While
        End With
    End Sub
    ''' <summary>
    ''' Counts the person whose values are in vtQuesPes (1 pressure "AxB", 2 sex, 3 age, 4 IMC,
    ''' 5 weight, 6 smoking answer, 7 triglycerides, 8 cholesterol, 9 glycaemia) in the levels
    ''' that fGravaNiveis saves, and widens the group's age and weight range. A blank or zero
    ''' value (no evaluation in the period) is not counted.
    ''' </summary>
    Private Sub sAcumulaNiveis()
        Dim vValor As Double

        ' Uses the text after the first "x", e.g. "120x80" gives 80, which falls in level 1 (at
        ' most 90); 95 goes to level 2 and 100 or more to level 3. With no "x" the whole text is
        ' read.
        vValor = fValorNivel(Mid(vtQuesPes(1), InStr(vtQuesPes(1), "x") + 1))
        If vValor > 0 Then vtPA(If(vValor <= 90, 1, If(vValor < 100, 2, 3))).Quant += 1

        ' Only an exact "M" or "F" is counted, so lowercase or other values add to neither level.
        If vtQuesPes(2) = "M" Then vtSx(1).Quant += 1
        If vtQuesPes(2) = "F" Then vtSx(2).Quant += 1

        vValor = fValorNivel(vtQuesPes(3))
        If vValor > 0 Then
            ' Level is Ceiling((age - 10) / 10) clamped to 1..8: age 20 gives 1, 21 gives 2, 35
            ' gives 3, 5 gives 0 and is raised to 1, and 95 gives 9 and is lowered to 8.
            vtIdade(Math.Min(8, Math.Max(1, CInt(Math.Ceiling((vValor - 10) / 10))))).Quant += 1
            If vValor > MaiorIdade Then MaiorIdade = vValor
            ' A MenorIdade of 0 means no age has been seen yet. Counted ages are always above 0,
            ' so 0 can serve as that marker.
            If MenorIdade = 0 Or vValor < MenorIdade Then MenorIdade = vValor
        End If

        vValor = fValorNivel(vtQuesPes(4))
        ' The upper bounds 20, 25, 30 and 40 are inclusive, so 25 is level 2, 25.1 is level 3, and
        ' anything above 40 is level 5.
        If vValor > 0 Then vtIMC(If(vValor <= 20, 1, If(vValor <= 25, 2, If(vValor <= 30, 3, If(vValor <= 40, 4, 5))))).Quant += 1

        vValor = fValorNivel(vtQuesPes(5))
        If vValor > 0 Then
            ' Level is Ceiling((weight - 30) / 10) clamped to 1..12, e.g. 40 gives 1, 41 gives 2,
            ' 72 gives 5, and 200 is lowered to 12.
            vtPeso(Math.Min(12, Math.Max(1, CInt(Math.Ceiling((vValor - 30) / 10))))).Quant += 1
            If vValor > MaiorPeso Then MaiorPeso = vValor
            If MenorPeso = 0 Or vValor < MenorPeso Then MenorPeso = vValor
        End If

        ' Any non-blank answer is counted. One whose first character is "N" or "n" goes to level
        ' 1, and every other answer goes to level 2.
        If Trim(vtQuesPes(6)) <> "" Then vtTabag(If(UCase(VB.Left(Trim(vtQuesPes(6)), 1)) = "N", 1, 2)).Quant += 1

        vValor = fValorNivel(vtQuesPes(7))
        ' Levels are below 180, 180 to 240, and above 240. Cholesterol and glycaemia below use
        ' inclusive bounds of 200/240 and 100/140.
        If vValor > 0 Then vtTrig(If(vValor < 180, 1, If(vValor <= 240, 2, 3))).Quant += 1

        vValor = fValorNivel(vtQuesPes(8))
        If vValor > 0 Then vtCol(If(vValor <= 200, 1, If(vValor <= 240, 2, 3))).Quant += 1

        vValor = fValorNivel(vtQuesPes(9))
        If vValor > 0 Then vtGlic(If(vValor <= 100, 1, If(vValor <= 140, 2, 3))).Quant += 1
    End Sub

    ''' <summary>
    ''' Blank or non-numeric text returns 0, so the callers' "&gt; 0" test drops it, along with zero
    ''' and negative numbers.
    ''' </summary>
    Private Function fValorNivel(ByVal pValor As String) As Double
        fValorNivel = If(VB6Methods.IsNumeric6(Trim(pValor)), CDbl(Trim(pValor)), 0)
    End Function
    ''' <summary>
    ''' Writes each level of the nine categories as one oPerfil record, with TipoCampo 1 to 9 in the
    ''' same order as vtQuesPes and NroSequencia as the level index. It returns 0 when it runs to
    ''' the end and -1 (True stored in a Short) when an error is not resumed.
    ''' </summary>
    Private Function fGravaNiveis(ByRef pCodEmp As String, ByRef pNroFil As Short, ByRef pArea As String, ByRef pLot As String) As Short
        ' Any error jumps to L0, where a return of 5 from CR_ExibeErros resumes at the statement
        ' after the failing one.
        On Error GoTo L0

        Dim viCont As Short
        Dim viTmp As Short

        For viCont = 1 To VB6ArrayMethods.UBound6(vtPA, 1)
            With oPerfil
                .CodEmpresa = pCodEmp
                .NroFilial = pNroFil
                .CodArea = pArea
                .CodLotacao = pLot
                .TipoCampo = 1
                .NroSequencia = viCont
                .Descricao = vtPA(viCont).Denom
                .Quantidade = vtPA(viCont).Quant
                .Salva(1)
            End With
        Next

        For viCont = 1 To VB6ArrayMethods.UBound6(vtSx, 1)
            With oPerfil
                .CodEmpresa = pCodEmp
                .NroFilial = pNroFil
                .CodArea = pArea
                .CodLotacao = pLot
                .TipoCampo = 2
                .NroSequencia = viCont
                .Descricao = vtSx(viCont).Denom
                .Quantidade = vtSx(viCont).Quant
                .Salva(1)
            End With
        Next

        ' viTmp holds the upper age of the current level: 20, 30 and so on up to 90. Levels whose
        ' upper age is below MenorIdade are not saved at all.
        viTmp = 10
        For viCont = 1 To VB6ArrayMethods.UBound6(vtIdade, 1)
            viTmp = viTmp + 10
            If MenorIdade <= viTmp Then
                If MenorIdade <> 0 Then
                    ' The first level saved gets the smallest age, two-digit formatted, in place
                    ' of the label text before its first "a". MenorIdade is then set to 0, so this
                    ' happens once and the condition above holds for every later level. After this
                    ' call MenorIdade no longer holds the smallest age.
                    vtIdade(viCont).Denom = VB6Methods.Format6(MenorIdade, "0#") & " " & Mid(vtIdade(viCont).Denom, InStr(vtIdade(viCont).Denom, "a"))
                    MenorIdade = 0
                End If
                ' Example with ages 23 to 47: level 1 (20) is skipped, level 2 (30) starts with
                ' "23", level 3 (40) is saved unchanged, and level 4 (50) ends in "47 Anos" and is
                ' the last one saved.
                If viTmp > MaiorIdade Then
                    ' Keeps the label up to one character past its first "a", then appends the
                    ' largest age and " Anos".
                    vtIdade(viCont).Denom = Mid(vtIdade(viCont).Denom, 1, InStr(vtIdade(viCont).Denom, "a") + 1) _
                                            & VB6Methods.Format6(MaiorIdade, "0#") & " Anos"
                End If

                With oPerfil
                    .CodEmpresa = pCodEmp
                    .NroFilial = pNroFil
                    .CodArea = pArea
                    .CodLotacao = pLot
                    .TipoCampo = 3
                    .NroSequencia = viCont
                    .Descricao = vtIdade(viCont).Denom
                    .Quantidade = vtIdade(viCont).Quant
                    .Salva(1)
                End With

                ' Stopping after the level that holds MaiorIdade means higher levels are not
                ' written. If MenorIdade is 0 and MaiorIdade is below 20, only level 1 is saved.
                If viTmp > MaiorIdade Then
                    Exit For
                End If
            End If
        Next

        For viCont = 1 To VB6ArrayMethods.UBound6(vtIMC, 1)
            With oPerfil
                .CodEmpresa = pCodEmp
                .NroFilial = pNroFil
                .CodArea = pArea
                .CodLotacao = pLot
                .TipoCampo = 4
                .NroSequencia = viCont
                .Descricao = vtIMC(viCont).Denom
                .Quantidade = vtIMC(viCont).Quant
                .Salva(1)
            End With
        Next

        ' Same scheme for weight, with upper bounds 40 to 150. The values are joined with & rather
        ' than formatted, so a decimal weight such as 72.5 appears as converted to text. MenorPeso
        ' is reset here, but MaiorPeso is not.
        viTmp = 30
        For viCont = 1 To VB6ArrayMethods.UBound6(vtPeso, 1)
            viTmp = viTmp + 10
            If MenorPeso <= viTmp Then
                If MenorPeso <> 0 Then
                    vtPeso(viCont).Denom = MenorPeso & " " & Mid(vtPeso(viCont).Denom, InStr(vtPeso(viCont).Denom, "a"))
                    MenorPeso = 0
                End If
                If viTmp > MaiorPeso Then
                    vtPeso(viCont).Denom = Mid(vtPeso(viCont).Denom, 1, InStr(vtPeso(viCont).Denom, "a") + 1) _
                                            & MaiorPeso & " Kgs"
                End If

                With oPerfil
                    .CodEmpresa = pCodEmp
                    .NroFilial = pNroFil
                    .CodArea = pArea
                    .CodLotacao = pLot
                    .TipoCampo = 5
                    .NroSequencia = viCont
                    .Descricao = vtPeso(viCont).Denom
                    .Quantidade = vtPeso(viCont).Quant
                    .Salva(1)
                End With

                If viTmp > MaiorPeso Then
                    Exit For
                End If
            End If
        Next

        For viCont = 1 To VB6ArrayMethods.UBound6(vtTabag, 1)
            With oPerfil
                .CodEmpresa = pCodEmp
                .NroFilial = pNroFil
                .CodArea = pArea
                .CodLotacao = pLot
                .TipoCampo = 6
                .NroSequencia = viCont
                .Descricao = vtTabag(viCont).Denom
                .Quantidade = vtTabag(viCont).Quant
                .Salva(1)
            End With
        Next

        For viCont = 1 To VB6ArrayMethods.UBound6(vtTrig, 1)
            With oPerfil
                .CodEmpresa = pCodEmp
                .NroFilial = pNroFil
                .CodArea = pArea
                .CodLotacao = pLot
                .TipoCampo = 7
                .NroSequencia = viCont
                .Descricao = vtTrig(viCont).Denom
                .Quantidade = vtTrig(viCont).Quant
                .Salva(1)
            End With
        Next

        For viCont = 1 To VB6ArrayMethods.UBound6(vtCol, 1)
            With oPerfil
                .CodEmpresa = pCodEmp
                .NroFilial = pNroFil
                .CodArea = pArea
                .CodLotacao = pLot
                .TipoCampo = 8
                .NroSequencia = viCont
                .Descricao = vtCol(viCont).Denom
                .Quantidade = vtCol(viCont).Quant
                .Salva(1)
            End With
        Next

        For viCont = 1 To VB6ArrayMethods.UBound6(vtGlic, 1)
            With oPerfil
                .CodEmpresa = pCodEmp
                .NroFilial = pNroFil
                .CodArea = pArea
                .CodLotacao = pLot
                .TipoCampo = 9
                .NroSequencia = viCont
                .Descricao = vtGlic(viCont).Denom
                .Quantidade = vtGlic(viCont).Quant
                .Salva(1)
            End With
        Next

        Exit Function
L0:
        ' If CR_ExibeErros does not return 5, the function ends and the result is set to True.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Grava Níveis", 0) = 5 Then
            Resume Next
        End If

        fGravaNiveis = True
    End Function
    ''' <summary>
    ''' Shows filter entries 1 to UBound of vtFiltro in grid rows of the same number. Index 0 of
    ''' vtFiltro is never shown, and an upper bound of 0 leaves the grid untouched.
    ''' </summary>
    Private Sub sMostraGrid()
        On Error GoTo L23
        Dim viLinha As Short

        If VB6ArrayMethods.UBound6(vtFiltro, 1) = 0 Then
            Exit Sub
        End If

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Setting Rows to 1 drops all data rows. The count is then set from the grid height
        ' divided by 255, and the loop adds rows only when the filters outnumber that.
        grCot.Rows = 1

        grCot.Rows = grCot.Height / 255
        For viLinha = 1 To VB6ArrayMethods.UBound6(vtFiltro, 1)
            If viLinha > grCot.Rows - 1 Then
                grCot.Rows = viLinha + 1
            End If
            grCot.Row = viLinha

            '----------------------------------------------
            'Coluna 0 - Descrição do Quesito Selecionado
            '----------------------------------------------
            grCot.Col = 0
            grCot.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
            grCot.Text = vtFiltro(viLinha).DenomQuesito
            '-----------------------------------------------
            'Coluna 1 - Condição
            '-----------------------------------------------
            grCot.Col = 1
            grCot.ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
            Select Case vtFiltro(viLinha).Cond1
                Case "="
                    grCot.Text = "Igual a"
                Case ">"
                    grCot.Text = "Maior que"
                Case "<"
                    grCot.Text = "Menor que"
                Case ">="
                    grCot.Text = "Maior ou igual a"
                Case "<="
                    grCot.Text = "Menor ou igual a"
                Case "<>"
                    grCot.Text = "Diferente de"
                Case "Like"
                    grCot.Text = "Contendo o texto"
                Case Else
                    grCot.Text = "Todos(as)"
            End Select

            '-----------------------------------------------
            'Coluna 2 - Opção 1 (Valor inicial)
            '-----------------------------------------------
            grCot.Col = 2
            grCot.ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
            ' For answer type 0 the option text is cut before its first "(" and trimmed, so only
            ' that leading part is shown.
            If vtFiltro(viLinha).TipoResposta = 0 Then
                grCot.Text = VB.Trim(Mid(vtFiltro(viLinha).Opcao1, 1, InStr(vtFiltro(viLinha).Opcao1, "(") - 1))
            Else
                grCot.Text = vtFiltro(viLinha).Opcao1
            End If
            '-----------------------------------------------
            'Coluna 3 - Condição (apenas no caso de ser entre)
            '-----------------------------------------------
            grCot.Col = 3
            grCot.ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
            ' The second condition has no "Like" case, and anything unrecognised is shown blank,
            ' because it only applies to ranges.
            Select Case vtFiltro(viLinha).Cond2
                Case "="
                    grCot.Text = "Igual a"
                Case ">"
                    grCot.Text = "Maior que"
                Case "<"
                    grCot.Text = "Menor que"
                Case ">="
                    grCot.Text = "Maior ou igual a"
                Case "<="
                    grCot.Text = "Menor ou igual a"
                Case "<>"
                    grCot.Text = "Diferente de"
                Case Else
                    grCot.Text = ""
            End Select
            '-----------------------------------------------
            'Coluna 4 - Opção 2 (Valor final)
            '-----------------------------------------------
            grCot.Col = 4
            grCot.ColAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
            If vtFiltro(viLinha).TipoResposta = 0 Then
                grCot.Text = VB.Trim(Mid(vtFiltro(viLinha).Opcao2, 1, InStr(vtFiltro(viLinha).Opcao2, "(") - 1))
            Else
                grCot.Text = vtFiltro(viLinha).Opcao2
            End If
        Next viLinha
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L23:
        ' A return of 5 from CR_TrataErros resumes after the failing statement. Otherwise the
        ' pointer is restored and the grid is left as it was partly filled.
        If oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela") = 5 Then
            Resume Next
        End If
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Looks up the chosen item's types in vtTipoQ by ListIndex, which matches because
    ''' sCarregaQuesitos filled both together. Answer types 0, 1, 3, 4 and 5 select the value-box
    ''' pair of the same index. Only type 0 enables the cmdPList buttons, and other types leave the
    ''' boxes as they were.
    ''' </summary>
    Private Sub cbCampo_Click() Handles cbCampo.Click
        Dim vbHabIndice As Boolean
        Dim viColIdx As Short

        iCodResposta1 = -1
        iCodResposta2 = -1
        iCampo = cbCampo.ListIndex
        If iCampo <> -1 Then
            iTipoQuestao = vtTipoQ(iCampo).TipoQuestao
            iTipoResposta = vtTipoQ(iCampo).TipoResposta
            ' Clearing both conditions makes the user choose an operator again for the new field.
            cbCond1.ListIndex = -1
            cbCond2.ListIndex = -1
            Select Case iTipoResposta
                Case 0
                    cmdPList(0).Enabled = True
                    cmdPList(1).Enabled = True
                    vbHabIndice = True
                    viColIdx = 0
                    sLimpaCamposTela(vbHabIndice, viColIdx)

                Case 1
                    cmdPList(0).Enabled = False
                    cmdPList(1).Enabled = False
                    vbHabIndice = True
                    viColIdx = 1
                    sLimpaCamposTela(vbHabIndice, viColIdx)

                Case 3
                    cmdPList(0).Enabled = False
                    cmdPList(1).Enabled = False
                    vbHabIndice = True
                    viColIdx = 3
                    sLimpaCamposTela(vbHabIndice, viColIdx)

                Case 4
                    cmdPList(0).Enabled = False
                    cmdPList(1).Enabled = False
                    vbHabIndice = True
                    viColIdx = 4
                    sLimpaCamposTela(vbHabIndice, viColIdx)

                Case 5
                    cmdPList(0).Enabled = False
                    cmdPList(1).Enabled = False
                    vbHabIndice = True
                    viColIdx = 5
                    sLimpaCamposTela(vbHabIndice, viColIdx)

            End Select
            cbCond1.SetFocus()

        End If
    End Sub
    Private Sub sListaTpPess()
        On Error GoTo L1

        'Declaração de variáveis
        Dim vsSql As String
        Dim vrTipoPessoa As ADODB.Recordset

        'Inicializa a string com os campos a serem pesquisados
        vsSql = "Select * from TIPO_PESSOA Order by tppCodTipoPessoa ASC"

        'Limpa a lista
        LstTpPes.Clear()

        'Abre o recordset
        vrTipoPessoa = CR77LibLogin.HSIS.BDConexao.Execute(vsSql)

        Do While Not vrTipoPessoa.EOF

            'Verifica se é Usuário de Pessoa Física, então adiciona na lista de pessoa Física
            If vrTipoPessoa.Fields("tppPesFisCadastro").Value = "1" Then
                LstTpPes.AddItem(vrTipoPessoa.Fields("tppCodTipoPessoa").Value & " - " & vrTipoPessoa.Fields("tppDenominacao").Value)
            End If

            'Move-se para o próximo registro
            vrTipoPessoa.MoveNext()

        Loop
' The normal path also reaches L0, so the recordset is closed whether or not an error occurred.
L0:
        'Fecha os arquivos utilizados
        If vrTipoPessoa Is Nothing = False Then
            vrTipoPessoa.Close()
        End If

        'libera os arquivos da memoria
        vrTipoPessoa = Nothing
        Exit Sub
L1:
        If oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Tipos de Pessoas") = 5 Then
            Resume Next
        End If
        ' When the error is not resumed, execution jumps back to L0 so the recordset is still
        ' closed and released.
        Resume L0

    End Sub
    ''' <summary>
    ''' Index 0 and index 7 clear and disable every value box. Indexes 2 and 4 fill and enable a
    ''' second condition for a range, and the others disable it. For index 7, the first value box is
    ''' enabled and focused before sLimpaCamposTela disables it again.
    ''' </summary>
    Private Sub cbCond1_Click() Handles cbCond1.Click
        Dim vbHabIndice As Boolean
        Dim pInd As Short

        iCond1 = cbCond1.ListIndex
        If iCond1 <> -1 Then
            If iCond1 = 0 Then
                vbHabIndice = False
                pInd = 0
                sLimpaCamposTela(vbHabIndice, pInd)
                cbCond2.Enabled = False
                cmdPList(0).Enabled = False
                cmdPList(1).Enabled = False
            Else
                txOpcao1(iTipoResposta).Enabled = True
                txOpcao1(iTipoResposta).SetFocus()
            End If

            If iCond1 = 1 Then
                cbCond1.Enabled = True
                cbCond2.Enabled = False
            End If
            If iCond1 = 2 Then
                cbCond2.Clear()
                cbCond2.AddItem("Menor que")
                ' ItemData carries the code that cbCond2_Click stores in iCond2, 2 or 4, rather
                ' than the list position.
                cbCond2.ItemData(cbCond2.NewIndex) = 2
                cbCond2.AddItem("Menor ou igual a")
                cbCond2.ItemData(cbCond2.NewIndex) = 4

                cbCond1.Enabled = True
                cbCond2.Enabled = True
            End If
            If iCond1 = 3 Then
                cbCond1.Enabled = True
                cbCond2.Enabled = False
            End If
            If iCond1 = 4 Then
                cbCond2.Clear()
                cbCond2.AddItem("Menor que")
                cbCond2.ItemData(cbCond2.NewIndex) = 2
                cbCond2.AddItem("Menor ou igual a")
                cbCond2.ItemData(cbCond2.NewIndex) = 4

                cbCond1.Enabled = True
                cbCond2.Enabled = True
            End If
            If iCond1 = 5 Then
                cbCond1.Enabled = True
                cbCond2.Enabled = False
            End If
            If iCond1 = 6 Then
                cbCond1.Enabled = True
                cbCond2.Enabled = False
            End If
            If iCond1 = 7 Then
                vbHabIndice = False
                pInd = 0
                sLimpaCamposTela(vbHabIndice, pInd)

                cmdPList(0).Enabled = False
                cmdPList(1).Enabled = False
            End If

        End If

    End Sub
    ''' <summary>
    ''' Pair index 2 is never touched. With pHabIndice True, pair pInd is shown, cleared, unmasked
    ''' and focused, and every other pair is hidden and disabled. With False, all pairs are cleared
    ''' and disabled but keep their visibility.
    ''' </summary>
    Private Sub sLimpaCamposTela(ByRef pHabIndice As Boolean, ByRef pInd As Short)
        Dim viCont As Short

        For viCont = 0 To 5
            If viCont <> 2 Then
                If pHabIndice = True Then
                    If viCont = pInd Then
                        txOpcao1(viCont).Visible = True
                        ' The second box is shown but not enabled here. cbCond2_Click enables it
                        ' once a second condition is chosen.
                        txOpcao2(viCont).Visible = True
                        txOpcao1(viCont).Enabled = True
                        txOpcao1(viCont).Text = ""
                        txOpcao2(viCont).Text = ""
                        txOpcao1(viCont).Mask = ""
                        txOpcao2(viCont).Mask = ""
                        If viCont = 0 Then
                            ' Pair 0 takes its values from the list buttons, so focus goes to
                            ' cmdPList(0) instead of the text box.
                            cmdPList(0).SetFocus()
                        Else
                            txOpcao1(viCont).SetFocus()
                        End If

                    Else
                        txOpcao1(viCont).Visible = False
                        txOpcao2(viCont).Visible = False
                        txOpcao1(viCont).Enabled = False
                        txOpcao2(viCont).Enabled = False

                    End If
                Else
                    txOpcao1(viCont).Mask = ""
                    txOpcao2(viCont).Mask = ""
                    txOpcao1(viCont).Text = ""
                    txOpcao2(viCont).Text = ""
                    txOpcao1(viCont).Enabled = False
                    txOpcao2(viCont).Enabled = False

                End If

            End If
        Next

    End Sub
    Private Sub cbCond2_Click() Handles cbCond2.Click
        If cbCond2.ListIndex <> -1 Then
            ' iCond2 comes from ItemData, so it holds the code set in cbCond1_Click, 2 or 4, not
            ' the list position.
            iCond2 = cbCond2.ItemData(cbCond2.ListIndex)
            If iCond2 > -1 Then
                txOpcao2(iTipoResposta).Enabled = True
                txOpcao2(iTipoResposta).SetFocus()
            End If
        End If

    End Sub
    Private Sub cbFilial_Click() Handles cbFilial.Click
        ' Choosing a branch also selects print option 1.
        OptImp(1).Value = True
    End Sub
    ''' <summary>
    ''' Only unchecking boxes 6 to 9 has an effect: the matching text box and label are cleared.
    ''' Checking a box or using another index changes nothing.
    ''' </summary>
    Private Sub chkGraf_Click(ByRef Index As Short)

        If chkGraf(Index).Value = VBRUN.CheckBoxConstants.vbUnchecked Then
            Select Case Index
                Case 6
                    txTabagismo.Text = ""
                    lblTabagismo.Caption = ""
                Case 7
                    txTriglicerides.Text = ""
                    lblTriglicerides.Caption = ""
                Case 8
                    txColesterol.Text = ""
                    lblColesterol.Caption = ""
                Case 9
                    txGlicemia.Text = ""
                    lblGlicemia.Caption = ""
            End Select
        End If
    End Sub
    Private Sub cmdLimpa_Click() Handles cmdLimpa.Click
        Call CR_sLimpaGrid(grCot)

        iCondicao = 0

        ' Leaving vtFiltro with only index 0 makes its upper bound 0, which sMostraGrid treats as
        ' having no filters.
        VB6ArrayMethods.Erase6(vtFiltro)
        ReDim Preserve vtFiltro(0)

    End Sub
End Class
