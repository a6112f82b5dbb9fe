' Supports a tabbed registration form: text-box change handlers, combo loading, attachment lists
' and lookups by code. Every change handler shown calls CRTBAR1.CR_SetBarra with the same code
' unless lfLoading is set, so values filled in while loading do not trigger it. sPreencheCombos
' stores each record's Codigo in ItemData, which is what sSetaCombo later matches to select an
' entry. Clicking tab index 3 runs sListaAux, which rebuilds the auxiliary grid and proposes the
' next code for the table picked by opTipo.
Option Strict Off
Option Explicit On
Partial Friend Class F77Piram_Cadastro
	Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Does nothing while lfLoading is set; errors raised here are skipped by Resume Next.
    ''' </summary>
    Private Sub SSTab2_Click(ByRef PreviousTab As Short) Handles SSTab2.Click
        If Not lfLoading Then
            On Error GoTo L1
            If SSTab2.Tab = 3 Then
                Call sListaAux()
            End If
            Exit Sub
L1:
            Resume Next
        End If
    End Sub
    Private Sub txAcao_Change() Handles txAcao.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("2021102")
        End If
    End Sub
    Private Sub txCodLotac_Change() Handles txCodLotac.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("2021102")
        End If
    End Sub
    Private Sub txCodTime_Change() Handles txCodTime.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("2021102")
        End If
    End Sub
    Private Sub txDescricao_Change() Handles txDescricao.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("2021102")
        End If
    End Sub
    ''' <summary>
    ''' Probes for a table by selecting from it; any error, not only a missing table, makes the
    ''' result False.
    ''' </summary>
    Function fSeJaExisteTabela(ByVal pTabela As String) As Boolean
        Dim vSQL As String

        On Error GoTo L1

        vSQL = "SELECT * FROM " & pTabela
        HSIS.BDConexao.Execute(vSQL)
        fSeJaExisteTabela = True
        Exit Function
L1:
        fSeJaExisteTabela = False
    End Function
    ''' <summary>
    ''' Returns the highest Sequencial plus one for this company, CodPiram text and control number,
    ''' e.g. existing 1, 2, 5 gives 6; the preset 1 remains when MAX is NULL (no rows) or an error
    ''' jumps to L1.
    ''' </summary>
    Private Function pMontaSeqAnexo(ByRef pNroControle As Integer) As Integer
        Dim vSQL As String = ""
        Dim rAux As ADODB.Recordset
        On Error GoTo L1

        pMontaSeqAnexo = 1

        vSQL = ""
        vSQL = vSQL & " SELECT MAX(Sequencial) + 1 as Seq FROM SAU_PIRAM_ANEXO "
        ' Apostrophes are doubled so the values stay inside the quoted SQL literal.
        vSQL = vSQL & " WHERE CodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND CodPiram = '" & Replace(txCodPiram.Text, "'", "''") & "'"
        vSQL = vSQL & " AND NroControle = " & pNroControle

        rAux = HSIS.BDConexao.Execute(vSQL)

        If rAux.EOF Then
            Exit Function
        Else
            pMontaSeqAnexo = IIf(VBLibrary.VB6VariantMethods.IsNull6(rAux.Fields("Seq").Value), 1, rAux.Fields("Seq").Value)
        End If


        Exit Function
L1:

    End Function
    Private Sub pCarregaLstAnexo()
        Dim vSQL As String = ""
        Dim rAux As ADODB.Recordset
        On Error GoTo L1

        lstReuAnexos.Clear()

        vSQL = ""
        vSQL = vSQL & " SELECT Sequencial, NomeArquivo, ExtArquivo  FROM SAU_PIRAM_ANEXO "
        vSQL = vSQL & " WHERE CodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND CodPiram = '" & Replace(txCodPiram.Text, "'", "''") & "'"
        ' Val gives 0 for empty or non-numeric control-number text.
        vSQL = vSQL & " AND NroControle = " & Val(txNroControle.Text)

        rAux = HSIS.BDConexao.Execute(vSQL)

        If rAux.EOF Then
            Exit Sub
        End If

        While Not rAux.EOF
            ' Pads the sequence by prefixing "0" and keeping the last two characters, so 7 becomes
            ' "07" and 12 stays "12", followed by "-name.ext", e.g. "07-report.pdf".
            lstReuAnexos.AddItem(Strings.Right("0" & rAux.Fields("Sequencial").Value, 2) & "-" & rAux.Fields("NomeArquivo").Value & "." & rAux.Fields("ExtArquivo").Value, -1)
            rAux.MoveNext()
        End While

        Exit Sub
L1:

    End Sub
    ''' <summary>
    ''' Option 2 is checked first, then 1, then 0; if none is set, the SQL has no table name, the
    ''' query fails and L0 is reached without setting the code or focus.
    ''' </summary>
    Sub sListaAux()
        Dim rstAux As ADODB.Recordset
        On Error GoTo L0

        Dim vSQL As String
        vSQL = "SELECT MAX(codigo) as Seq FROM "

        sLimpaTelaCadAux()

        pMontagrdCadAux()
        sMostraGridgrdCadAux()

        If opTipo.Item(2).Value = True Then
            vSQL = vSQL & " sau_piram_classificacao"
        ElseIf opTipo.Item(1).Value = True Then
            vSQL = vSQL & " sau_piram_natureza"
        ElseIf opTipo.Item(0).Value = True Then
            vSQL = vSQL & " sau_piram_local"
        End If

        With CR77Lib.oSQL
            ' The query runs only when CR_Traduz succeeds; otherwise rstAux stays unassigned, the
            ' EOF test raises an error and control jumps to L0.
            If .CR_Traduz(vSQL, False) = True Then
                rstAux = HSIS.BDConexao.Execute(.CR_SQLGerado)
            End If

        End With
        If Not rstAux.EOF Then
            ' "" & Value turns a NULL maximum into "", which Val reads as 0, so an empty table
            ' proposes 1; a maximum of 14 proposes 15.
            vSeq = Val("" & rstAux.Fields("Seq").Value) + 1
        End If
        txtCodDescAux.Text = vSeq
        txtDescAux.SetFocus()
L0:
    End Sub
    ''' <summary>
    ''' Each source is set to TotalSet and Ativo before MontaSet; Retorno 0 means a record is
    ''' current, and LeProximo advances until it changes. A combo is cleared only when the first
    ''' read succeeds, so an empty result leaves its old items.
    ''' </summary>
    Sub sPreencheCombos()
        With oPiramLocal
            .TotalSet = True
            .Ativo = True
            .MontaSet()

            If .Retorno = 0 Then
                cbLocal.Clear()
                Do While .Retorno = 0
                    cbLocal.AddItem(.Descricao, -1)
                    cbLocal.ItemData(cbLocal.NewIndex) = .Codigo
                    .LeProximo()
                Loop
            End If
        End With

        With oPiramNatureza
            .TotalSet = True
            .Ativo = True
            .MontaSet()

            If .Retorno = 0 Then
                cbNatureza.Clear()
                ' cbNatureza and cbNatureza1 receive identical items and codes.
                cbNatureza1.Clear()
                Do While .Retorno = 0
                    cbNatureza.AddItem(.Descricao, -1)
                    cbNatureza.ItemData(cbNatureza.NewIndex) = .Codigo
                    cbNatureza1.AddItem(.Descricao, -1)
                    cbNatureza1.ItemData(cbNatureza1.NewIndex) = .Codigo
                    .LeProximo()
                Loop
            End If
        End With

        With oPiramClas
            .TotalSet = True
            .Ativo = True
            .MontaSet()

            If .Retorno = 0 Then
                cbClassificacao.Clear()
                Do While .Retorno = 0
                    cbClassificacao.AddItem(.Descricao, -1)
                    cbClassificacao.ItemData(cbClassificacao.NewIndex) = .Codigo
                    .LeProximo()
                Loop
            End If
        End With


    End Sub
    ''' <summary>
    ''' Returns "" when no row has this code; there is no error handler, so database errors reach
    ''' the caller.
    ''' </summary>
    Function fBuscaNomeLocal(ByRef pCodLocal As Short) As String
        Dim rstAux As ADODB.Recordset
        Dim vSQL As String

        vSQL = "SELECT Descricao From SAU_PIRAM_LOCAL where codigo = " & pCodLocal
        rstAux = HSIS.BDConexao.Execute(vSQL)

        If rstAux.EOF = False Then
            fBuscaNomeLocal = rstAux.Fields("Descricao").Value
        Else
            fBuscaNomeLocal = ""
        End If
    End Function
    ''' <summary>
    ''' Same lookup as fBuscaNomeLocal, against the nature table.
    ''' </summary>
    Function fBuscaNomeNatureza(ByRef pCodLocal As Short) As String
        Dim rstAux As ADODB.Recordset
        Dim vSQL As String

        vSQL = "SELECT Descricao From SAU_PIRAM_NATUREZA where codigo = " & pCodLocal
        rstAux = HSIS.BDConexao.Execute(vSQL)

        If rstAux.EOF = False Then
            fBuscaNomeNatureza = rstAux.Fields("Descricao").Value
        Else
            fBuscaNomeNatureza = ""
        End If
    End Function
    Private Sub txNomePiram_Change() Handles txNomePiram.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("2021102")
        End If
    End Sub
    Private Sub txObs_Change() Handles txObs.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("2021102")
        End If
    End Sub
    Private Sub txRecomendacao_Change() Handles txRecomendacao.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("2021102")
        End If
    End Sub

    ''' <summary>
    ''' Selects the first item whose ItemData equals the numeric value, e.g. "3" selects the entry
    ''' stored with Codigo 3; with no match ListIndex is left as it was, and non-numeric text makes
    ''' CDbl raise an error to the caller.
    ''' </summary>
    Private Sub sSetaCombo(ByRef cbCombo As VBLibrary.VB6ComboBox, ByVal pValor As String)
        Dim iCnt As Short

        For iCnt = 0 To cbCombo.ListCount - 1
            If cbCombo.ItemData(iCnt) = CDbl(pValor) Then
                cbCombo.ListIndex = iCnt
                Exit Sub
            End If
        Next iCnt
    End Sub

End Class
