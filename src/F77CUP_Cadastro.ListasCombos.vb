' Keeps this form's edit state, auxiliary tab, combo boxes and attachment list in step with the
' database. The text-change handlers pass a fixed code to CRTBAR1.CR_SetBarra only when lfLoading
' is False, so values filled in by code do not trigger it. Selecting tab 3 of SSTab2 runs
' sListaAux, which rebuilds the auxiliary grid and proposes the next code for the table chosen in
' opTipo. sPreencheCombos loads the combos from three record-set objects, and sSetaCombo later
' selects items by the code stored in ItemData. Attachment queries on SAU_CUP_ANEXO filter by
' company, txCodCUP and a control number, and most routines swallow errors by jumping to their
' exit label.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports System.Data.SqlClient

Partial Friend Class F77CUP_Cadastro
	Inherits VBLibrary.VB6Form

	Private Sub SSTab2_Click(ByRef PreviousTab As Short) Handles SSTab2.Click

        On Error GoTo ErrorHandler

        ' Only tab index 3 rebuilds the auxiliary list; any other tab returns without doing
        ' anything.
        If (SSTab2.Tab <> 3) Then
            Return
        End If

        sListaAux()

ExitHandler:
        Exit Sub
ErrorHandler:
        Resume ExitHandler
    End Sub

	Private Sub txCodLotac_Change() Handles txCodLotac.Change
		' Same guard as the other change handlers: only edits made outside loading reach the
		' toolbar call.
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

	Private Sub txAcao_Change() Handles txAcao.Change
		If lfLoading = False Then
            CRTBAR1.CR_SetBarra("2021102")
		End If
	End Sub

	''' <summary>
	''' Tests whether a table exists by running an unfiltered SELECT on it. Any execution error,
	''' including a missing table, makes the result False.
	''' </summary>
	Public Function fSeJaExisteTabela(pTabela As String) As Boolean
		Dim lSql As String

		On Error GoTo ErrorHandler

		lSql = "SELECT * FROM " & pTabela

		'UPGRADE_WARNING: DBConnection objeto HSIS.BDConexão tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		HSIS.BDConexao.Execute(lSql)

		fSeJaExisteTabela = True
ExitHandler:
		Exit Function
ErrorHandler:
		fSeJaExisteTabela = False
		Resume ExitHandler
	End Function

    ''' <summary>
    ''' Computes the next attachment sequence for the current CUP and control number. The default of
    ''' 1 stays when no row comes back or an error occurs. MAX over no rows gives NULL, which also
    ''' maps to 1. A stored maximum of 4 returns 5.
    ''' </summary>
    Private Function pMontaSeqAnexo(ByRef pNroControle As Integer) As Integer

        Dim lRs As ADODB.Recordset
        Dim LSql As String

        On Error GoTo ErrorHandler

        pMontaSeqAnexo = 1

        lSql = ""
        lSql = lSql & " SELECT MAX(Sequencial) + 1 as Seq FROM SAU_CUP_ANEXO "
        ' Single quotes are doubled so the company code fits inside the SQL string literal.
        lSql = lSql & " WHERE CodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        ' Val turns empty or non-numeric text into 0, so the filter still parses.
        lSql = lSql & " AND CodCUP = " & Val(txCodCUP.Text)
        lSql = lSql & " AND NroControle = " & pNroControle


        'UPGRADE_WARNING: DBConnection objeto HSIS.BDConexão tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        lRs = HSIS.BDConexao.Execute(lSql)

        If lRs.EOF Then
            Exit Function
        End If

        pMontaSeqAnexo = IIf(VB6VariantMethods.IsNull6(lRs.Fields("Seq").Value) = True, 1, lRs.Fields("Seq").Value)


ExitHandler:
        Exit Function
ErrorHandler:
        Resume ExitHandler
    End Function


    Private Sub pCarregaLstAnexo()

        Dim lRs As ADODB.Recordset
        Dim lSql As String

        On Error GoTo ErrorHandler

        lstReuAnexos.Clear()

        lSql = ""
        lSql = lSql & " SELECT Sequencial, NomeArquivo, ExtArquivo  FROM SAU_CUP_ANEXO "
        lSql = lSql & " WHERE CodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        lSql = lSql & " AND CodCUP = " & Val(txCodCUP.Text)
        lSql = lSql & " AND NroControle = " & Val(txNroControle.Text)


        'UPGRADE_WARNING: DBConnection objeto HSIS.BDConexão tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        lRs = HSIS.BDConexao.Execute(lSql)

        If lRs.EOF Then
            Exit Sub
        End If

        While Not lRs.EOF

            ' Entries look like "NN-name.ext". Right("0" & seq, 2) pads and truncates: 7 becomes
            ' "07", 12 stays "12", and 123 becomes "23".
            lstReuAnexos.AddItem(Microsoft.VisualBasic.Right("0" & lRs.Fields("Sequencial").Value, 2) & "-" & lRs.Fields("NomeArquivo").Value & "." & lRs.Fields("ExtArquivo").Value)

            lRs.MoveNext()

        End While

ExitHandler:
        Exit Sub
ErrorHandler:
        Resume ExitHandler

    End Sub

    Public Sub sListaAux()
        '---------------------------------------------------------------------
        'Opcao = 1 >> Sem Exibir Referencia
        'Opcao = 2 >> Exibindo Descricao
        'Opcao = 3 >> Exibindo Campo Referencia
        '---------------------------------------------------------------------
        Dim lSql As String
        Dim lRs As ADODB.Recordset

        On Error GoTo ErrorHandler

        ' The table name is appended below. The checks run in order, so opTipo(2) wins over 1, and
        ' 1 over 0.
        lSql = "SELECT MAX(codigo) as Seq FROM "

        ' The grid is cleared and rebuilt before the next code is looked up.
        sLimpaTelaCadAux()
        pMontagrdCadAux()
        sMostraGridgrdCadAux()

        '--- Define  Tabelas/Ordem ---
        If opTipo(2).Value = True Then
            lSql = lSql & " SAU_CUP_RESP"
        ElseIf opTipo(1).Value = True Then
            lSql = lSql & " SAU_CUP_ORIGEM"
        ElseIf opTipo(0).Value = True Then
            lSql = lSql & " SAU_CUP_TIPOPLANO"
        End If

        With CR77Lib.oSQL
            ' The statement runs only when CR_Traduz accepts it, using the text it leaves in
            ' CR_SQLGerado.
            If .CR_Traduz(lSql) Then
                'UPGRADE_WARNING: DBConnection objeto HSIS.BDConexão tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
                lRs = HSIS.BDConexao.Execute(.CR_SQLGerado)
            End If
        End With

        If lRs.EOF = False Then
            ' Prefixing "" turns a NULL maximum into an empty string, which Val reads as 0. An
            ' empty table therefore proposes 1, and a maximum of 9 proposes 10. When EOF is
            ' reached, vSeq keeps its earlier value.
            vSeq = Val("" & lRs.Fields("Seq").Value) + 1
        End If

        txtCodDescAux.Text = vSeq
        txtDescAux.SetFocus()

ExitHandler:
        Exit Sub
ErrorHandler:
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Each object is set up with TotalSet and Ativo, then MontaSet opens the set. Retorno False
    ''' means a current record exists, and LeProximo advances. Codigo goes into ItemData so
    ''' sSetaCombo can find it later. If the plan-type set comes back empty, the routine exits
    ''' before the origin and responsible combos, so those keep their old contents.
    ''' </summary>
    Public Sub sPreencheCombos()
        With oCUPTipoPlano
            .TotalSet = True
            .Ativo = True
            .MontaSet()

            If .Retorno = False Then
                cbTipoPlano.Clear()
                Do While .Retorno = False
                    cbTipoPlano.AddItem(.Descricao)
                    cbTipoPlano.set_ItemData(cbTipoPlano.NewIndex, .Codigo)
                    .LeProximo()
                Loop
            Else
                Exit Sub
            End If
        End With


        With oCUPOrigem
            .TotalSet = True
            .Ativo = True
            .MontaSet()

            If .Retorno = False Then
                cbOrigem.Clear()
                ' Both origin combos get the same descriptions and codes, in the same order.
                cbOrigem1.Clear()

                Do While .Retorno = False
                    cbOrigem.AddItem(.Descricao)
                    cbOrigem.set_ItemData(cbOrigem.NewIndex, .Codigo)


                    cbOrigem1.AddItem(.Descricao)
                    cbOrigem1.set_ItemData(cbOrigem1.NewIndex, .Codigo)


                    .LeProximo()
                Loop
            End If
        End With

        With oCUPResp
            .TotalSet = True
            .Ativo = True
            .MontaSet()

            If .Retorno = False Then
                cbResp.Clear()
                Do While .Retorno = False


                    cbResp.AddItem(.Descricao)
                    cbResp.set_ItemData(cbResp.NewIndex, .Codigo)


                    .LeProximo()
                Loop
            End If
        End With
    End Sub

    ''' <summary>
    ''' There is no error handler, so database errors reach the caller. A code with no row returns
    ''' an empty string.
    ''' </summary>
    Public Function fBuscaNomeOrigem(ByRef pCodOrigem As Short) As String

        Dim lRs As ADODB.Recordset
        Dim lSql As String

        lSql = "SELECT Descricao From SAU_CUP_ORIGEM where codigo = " & pCodOrigem
        'UPGRADE_WARNING: DBConnection objeto HSIS.BDConexão tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        lRs = HSIS.BDConexao.Execute(lSql)
        If lRs.EOF = False Then
            fBuscaNomeOrigem = CStr(lRs.Fields("Descricao").Value)
        Else
            fBuscaNomeOrigem = ""
        End If

    End Function


    Private Sub txNomeCUP_Change() Handles txNomeCUP.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("2021102")
        End If
    End Sub

    ''' <summary>
    ''' Selects the first item whose ItemData equals pValor. If no item matches, ListIndex stays as
    ''' it was.
    ''' </summary>
    Private Sub sSetaCombo(ByRef cbCombo As VBLibrary.VB6ComboBox, ByVal pValor As String)

        Dim I As Short

        For I = 0 To cbCombo.ListCount - 1
            If cbCombo.get_ItemData(I) = pValor Then
                cbCombo.ListIndex = I
                Exit For
            End If
        Next

    End Sub

    Private Sub cbStatus1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbStatus1.SelectedIndexChanged
        ' Only item index 3 unlocks the justification field; every other selection locks it.
        If cbStatus1.SelectedIndex = 3 Then
            txJustificativa.Locked = False
        Else
            txJustificativa.Locked = True
        End If
    End Sub

End Class
