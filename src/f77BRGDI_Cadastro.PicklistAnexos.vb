' Drives a brigade registration form's picklist buttons, attachment removal, attachment export and
' the callbacks of the CRMATR1 registration-number selector. cmdPLst_Click sets up the single
' shared PL1 picklist control for the pressed button and then opens it with PL1.Ativa. Its filters
' use HSIS.CodEmpresa, iNroFilial and txCodBrigada. The removal handlers and Command1_Click find
' an attachment row in SAU_BRGDI_ANEXO by the leading number of the selected list entry, plus
' company, branch, brigade, date, meeting or drill number and origin screen ('R' or 'S'). Removal
' deletes that row's ChavePrincipal from SAU_BRGDI_ANEXO and SAU_BRGDI_ARQUIVO, while
' Command1_Click writes the stored bytes to a chosen file; several handlers also set the
' form-level vAbaAtiva.
Imports CR77Util
Imports VBLibrary
Imports VBLibrary.Sistema
Imports ADODB

Partial Friend Class f77BRGDI_Cadastro
	Inherits VBLibrary.VB6Form

	Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim sSQL As String = ""
		' The hourglass is set before any checks, and the index-0 validation exit puts the default
		' pointer back before leaving.
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		'Configurando as propiedades do componente PL
		PL1.DBClasse = HSIS.BDClasse
		PL1.DBConexao = HSIS.BDConexao

		PL1.Indice = Index
        'OBSERVACAO: para campos com origem em valors-padrao a chave principal deve ser o proprio codigo,
        '            enquanto que para a maioria dos demais valores deve ser um campo-identity, puxado pelo campo1
		Select Case Index
            'Lotação
			Case 0
                ' The Lotação list needs a branch: with iNroFilial = 0 it shows message 577 and
                ' leaves without opening PL1.
                If iNroFilial = 0 Then
                    Call oErr.CR_Msg(577, vbCritical, "Crítica")
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    Exit Sub
                End If
				' crLista takes no Campo or Sql settings; it is scoped instead by company, branch,
				' restriction type and the user's group and name.
				PL1.Tipo = CRPLst80.crEnumTipoPickList.crLista
				PL1.Titulo = "Lotações"
				PL1.CodEmpresa = HSIS.CodEmpresa
				PL1.NroFilial = iNroFilial
				PL1.Restricao = oModObj.CR_TipoRestricao
                PL1.UserGrupo = HSIS.UsrNivel
                PL1.UserID = HSIS.UsrNome

                'Times
            Case 1
                ' For crTabela lists, Sql holds only the text that follows the column list: the
                ' table name, an optional alias or join, the WHERE clause and any ORDER BY. Campo1
                ' is the key column and Campo2 the description.
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crTabela
                PL1.Titulo = "Times"
                PL1.Campo1 = "CodTime"
                PL1.Campo2 = "Denominacao"
                ' Keeps rows whose Habilitado is 0 or NULL.
                PL1.Sql = " PROJETO_TIME WHERE (Habilitado = 0 OR Habilitado Is Null)"

                'Função/Cargo
            Case 2
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crTabela
                PL1.Titulo = "Função/Cargo"
                PL1.Campo1 = "CodDesc"
                PL1.Campo2 = "DescCadAux"
                ' Cases 2 to 5 read the same SAU_BRGDI_CADAUX table and differ only in the TipoCad
                ' value, so each auxiliary category is one TipoCad string.
                PL1.Sql = " SAU_BRGDI_CADAUX WHERE TipoCad = 'Função/Cargo do Brigadista'"

                'Motivo da Saída
            Case 3
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crTabela
                PL1.Titulo = "Motivo da Saída"
                PL1.Campo1 = "CodDesc"
                PL1.Campo2 = "DescCadAux"
                PL1.Sql = " SAU_BRGDI_CADAUX WHERE TipoCad = 'Motivo da Saída'"

                'Atividade
            Case 4
                ' vAbaAtiva is set before the list opens: 3 here, 7 for drills, 5 for ordinary
                ' meetings, 1 for reports and 2 after a person is selected.
                vAbaAtiva = 3
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crTabela
                PL1.Titulo = "Atividade"
                PL1.Campo1 = "CodDesc"
                PL1.Campo2 = "DescCadAux"
                PL1.Sql = " SAU_BRGDI_CADAUX WHERE TipoCad = 'Descrição da Atividade'"

                'Simulado
            Case 5
                vAbaAtiva = 7
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crTabela
                PL1.Titulo = "Simulado de Abandono"
                PL1.Campo1 = "CodDesc"
                PL1.Campo2 = "DescCadAux"
                PL1.Sql = " SAU_BRGDI_CADAUX WHERE TipoCad = 'Descrição do Simulado'"

                'Reunioes ordinárias
            Case 6
                vAbaAtiva = 5
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crTabela
                PL1.Titulo = "Reuniões Ordinárias Realizadas"
                PL1.Campo1 = "NroReuniao"
                PL1.Campo2 = "DataReuniao"
                PL1.Campo3 = "Descricao"
                PL1.TituloCol1 = "Nro. Reunião"
                PL1.TituloCol2 = "Data"
                PL1.TituloCol3 = "Descrição"
                ' Lists only meetings marked as held for this company, branch and brigade, newest
                ' first. Single quotes in the brigade code are doubled, e.g. A'B becomes 'A''B'.
                ' ORDER BY is part of Sql and must stay at its end.
                PL1.Sql = " SAU_BRGDI_CALENDARIO WHERE ReuniaoRealizada = 1 " & _
                          "AND CodEmpresa = '" & HSIS.CodEmpresa & "' AND NroFilial = " & iNroFilial & " AND CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'" & " ORDER BY DataReuniao DESC"
                'Relatórios
            Case 7
                vAbaAtiva = 1
                ' The checked optRelatorios option picks the list: 0 gives ordinary meetings (the
                ' same query as case 6), 1 or 2 gives every meeting and 3 gives drills. If none is
                ' checked, no PL1 property is changed in this case before Ativa.
                If optRelatorios(0).Value Then
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.crTabela
                    PL1.Titulo = "Reuniões Ordinárias Realizadas"
                    PL1.Campo1 = "NroReuniao"
                    PL1.Campo2 = "DataReuniao"
                    PL1.Campo3 = "Descricao"
                    PL1.TituloCol1 = "Nro. Reunião"
                    PL1.TituloCol2 = "Data"
                    PL1.TituloCol3 = "Descrição"
                    PL1.Sql = " SAU_BRGDI_CALENDARIO WHERE ReuniaoRealizada = 1 " & _
                              "AND CodEmpresa = '" & HSIS.CodEmpresa & "' AND NroFilial = " & iNroFilial & " AND CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'" & " ORDER BY DataReuniao DESC"

                ElseIf optRelatorios(1).Value Or optRelatorios(2).Value Then
                    PL1.DBClasse = HSIS.BDClasse
                    PL1.DBConexao = HSIS.BDConexao
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.crTabela
                    PL1.Titulo = "Reuniões Realizadas"
                    PL1.TituloCol1 = "Nro"
                    PL1.TituloCol2 = "Data"
                    PL1.TituloCol3 = "Descrição"
                    ' Campo values include table aliases, and Campo3 is a whole expression with
                    ' its own alias. Meetings with no calendar match show 'Reunião Extraordinária'
                    ' through COALESCE.
                    PL1.Campo1 = " SBR.NroReuniao"
                    PL1.Campo2 = " SBR.DataReuniao"
                    PL1.Campo3 = " COALESCE(SBC.DESCRICAO,'Reunião Extraordinária') AS CAMPO"
                    sSQL = ""
                    ' The LEFT JOIN on all four key columns keeps every SAU_BRGDI_REUNIAO row,
                    ' including extraordinary meetings that have no calendar entry.
                    sSQL = sSQL & " SAU_BRGDI_REUNIAO SBR LEFT JOIN SAU_BRGDI_CALENDARIO SBC ON SBC.CodEmpresa = SBR.CodEmpresa AND SBC.NroFilial = SBR.NroFilial " & _
                                  "AND SBC.CodBrigada = SBR.CodBrigada AND SBC.NroReuniao = SBR.NroReuniao"
                    sSQL = sSQL & " WHERE SBR.CodEmpresa = '" & HSIS.CodEmpresa & "' AND SBR.NroFilial = " & iNroFilial & " AND SBR.CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "' ORDER BY SBR.DataReuniao DESC"
                    PL1.Sql = sSQL

                ElseIf optRelatorios(3).Value Then
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.crTabela
                    PL1.Titulo = "Simulados"
                    PL1.Campo1 = "SBS.SeqSimulado"
                    PL1.Campo2 = "SBS.DataRealiz"
                    PL1.Campo3 = "SBC.DescCadAux"
                    PL1.TituloCol1 = "Nro. Simulado"
                    PL1.TituloCol2 = "Data"
                    PL1.TituloCol3 = "Descrição"
                    sSQL = ""
                    ' The TipoCad test sits inside the ON clause, so drills with no matching
                    ' description still appear, with an empty description.
                    sSQL = sSQL & " SAU_BRGDI_SIMULADO SBS LEFT JOIN SAU_BRGDI_CADAUX SBC ON SBC.TipoCad = 'Descrição do Simulado' AND SBS.CodSimulado = SBC.CodDesc "
                    sSQL = sSQL & " WHERE SBS.CodEmpresa = '" & HSIS.CodEmpresa & "' AND SBS.NroFilial = " & iNroFilial & " AND SBS.CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "' ORDER BY SBS.DataRealiz DESC"
                    PL1.Sql = sSQL

                End If

		End Select

		PL1.Ativa()
	End Sub
    ''' <summary>
    ''' Builds "0x" plus two uppercase hex digits per byte. Example {10, 255}: "A" is padded to
    ''' "0A", and the buffer becomes "0A FF " after the last byte writes only its two characters.
    ''' Removing the spaces gives "0x0AFF".
    ''' </summary>
    Private Function ByteArrayToHex(ByRef ByteArray() As Byte) As String
        Dim i As Integer
        Dim ByteArrayLen As Integer
        Dim strReturn As String
        Dim StrPosition As Integer
        Dim SepChar As String
        '-- Initial Settings
        ByteArrayLen = VB6ArrayMethods.UBound6(ByteArray, 1) - VB6ArrayMethods.LBound6(ByteArray, 1) + 1
        StrPosition = 1
        ' Reserves three characters per byte so that Mid can overwrite the buffer in place instead
        ' of concatenating.
        strReturn = Space(ByteArrayLen * 3)
        SepChar = ""
        '-- Get return string
        For i = VB6ArrayMethods.LBound6(ByteArray, 1) To VB6ArrayMethods.UBound6(ByteArray, 1)
            SepChar = Hex(ByteArray(i))
            ' Pads single-digit values so that every byte takes exactly two characters.
            If VB6Methods.Len6(SepChar) = 1 Then SepChar = "0" & SepChar
            If i <> VB6ArrayMethods.UBound6(ByteArray, 1) Then
                Mid(strReturn, StrPosition, 3) = SepChar & " "
                StrPosition = StrPosition + 3
            Else
                Mid(strReturn, StrPosition, 3) = SepChar
            End If
        Next
        '-- Remove spaces
        ByteArrayToHex = "0x" & Replace(strReturn, " ", "")
    End Function
    Private Sub cmdRemovAnexoReu_Click() Handles cmdRemovAnexoReu.Click
        Dim sSQL As String = ""

        On Error GoTo Trata_Erro_cmdRemovAnexoReu

        ' With an empty list there is nothing to remove, so the list is only reloaded.
        If lstReuAnexos(0).ListCount <= 0 Then Call pCarregaLstAnexoReu() : Exit Sub

        sSQL = ""
        sSQL = sSQL & " select * from sau_brgdi_anexo "
        ' The sequence number is read from the first two characters of the entry, e.g. "03
        ' ata.pdf" gives 3. Entries must start with that number.
        sSQL = sSQL & " where sequencial = " & Val(Strings.Left(lstReuAnexos(0).Text, 2))
        sSQL = sSQL & " AND CodEmpresa = '" & HSIS.CodEmpresa & "'"
        sSQL = sSQL & " AND NroFilial = " & CStr(iNroFilial)
        sSQL = sSQL & " AND CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"
        sSQL = sSQL & " AND DataReuniao = " & oLib.CR_fFormatData(Me.mskDtReuOrd.FormattedText, HSIS.BDClasse)
        ' The meeting number comes from lblReuOrd.Tag, and TelaOrigem 'R' limits the search to
        ' attachments added from the meeting screen.
        sSQL = sSQL & " AND NroReuSimu = " & Val(lblReuOrd.Tag)
        sSQL = sSQL & " AND TelaOrigem = 'R'"

        Dim Rst As Recordset = Nothing
        Rst = HSIS.BDConexao.Execute(sSQL)

        ' Only the first matching row is deleted. With no match nothing is deleted, but the image
        ' is still cleared and the list reloaded.
        If Not Rst.EOF Then
            sSQL = ""
            sSQL = sSQL & " DELETE FROM SAU_BRGDI_ANEXO "
            ' Both deletes use the ChavePrincipal of the same open record, so Rst is closed only
            ' after the second one.
            sSQL = sSQL & " WHERE ChavePrincipal = '" & Rst.Fields("ChavePrincipal").Value & "'"
            HSIS.BDConexao.Execute(sSQL)

            sSQL = ""
            sSQL = sSQL & " DELETE FROM SAU_BRGDI_ARQUIVO "
            sSQL = sSQL & " WHERE ChavePrincipal = '" & Rst.Fields("ChavePrincipal").Value & "'"
            HSIS.BDConexao.Execute(sSQL)
        End If
        Rst.Close()

        picBoxReunioes.Image = Nothing
        Call Me.pCarregaLstAnexoReu()

Sai_cmdRemovAnexoReu:
        Exit Sub

' Any error jumps here and the handler leaves silently, skipping the image clear and the list
' reload.
Trata_Erro_cmdRemovAnexoReu:
        Resume Sai_cmdRemovAnexoReu
    End Sub
    Private Sub cmdRemovAnexoSimu_Click() Handles cmdRemovAnexoSimu.Click
        Dim sSQL As String = ""

        On Error GoTo Trata_Erro_cmdRemovAnexoSimu

        ' Same flow as the meeting removal, but the date comes from mskDtSimulado, the number from
        ' txtNroSimulado and TelaOrigem is 'S'.
        If lstSimuladoAnexos(0).ListCount <= 0 Then Call pCarregaLstAnexoSimulado() : Exit Sub

        sSQL = ""
        sSQL = sSQL & " select * from sau_brgdi_anexo "
        sSQL = sSQL & " where sequencial = " & Val(Strings.Left(lstSimuladoAnexos(0).Text, 2))
        sSQL = sSQL & " AND CodEmpresa = '" & HSIS.CodEmpresa & "'"
        sSQL = sSQL & " AND NroFilial = " & CStr(iNroFilial)
        sSQL = sSQL & " AND CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"
        sSQL = sSQL & " AND DataReuniao = " & oLib.CR_fFormatData(Me.mskDtSimulado.FormattedText, HSIS.BDClasse)
        sSQL = sSQL & " AND NroReuSimu = " & Val(txtNroSimulado.Text)
        sSQL = sSQL & " AND TelaOrigem = 'S'"

        Dim Rst As Recordset = Nothing
        Rst = HSIS.BDConexao.Execute(sSQL)

        If Not Rst.EOF Then
            sSQL = ""
            sSQL = sSQL & " DELETE FROM SAU_BRGDI_ANEXO "
            sSQL = sSQL & " WHERE ChavePrincipal = '" & Rst.Fields("ChavePrincipal").Value & "'"
            HSIS.BDConexao.Execute(sSQL)

            sSQL = ""
            sSQL = sSQL & " DELETE FROM SAU_BRGDI_ARQUIVO "
            sSQL = sSQL & " WHERE ChavePrincipal = '" & Rst.Fields("ChavePrincipal").Value & "'"
            HSIS.BDConexao.Execute(sSQL)
        End If
        Rst.Close()

        ' Clears picBoxReunioes as well before the drill attachment list is reloaded.
        picBoxReunioes.Image = Nothing
        Call Me.pCarregaLstAnexoSimulado()

Sai_cmdRemovAnexoSimu:
        Exit Sub

Trata_Erro_cmdRemovAnexoSimu:
        Resume Sai_cmdRemovAnexoSimu
    End Sub
    Private Sub Command1_Click() Handles Command1.Click
        Dim cDiretorioLeitura As String = ""
        Dim iNroArq As Short
        Dim ByData() As Byte
        Dim ChPrinc As String = ""

        Dim RstArquivo As Recordset = Nothing

        On Error GoTo Trata_Erro_Command1

        ' The file dialog opens only when meeting attachments are listed. Its initial name is the
        ' entry text from character 4 onward, which skips the "NN " prefix.
        If lstReuAnexos(0).ListCount > 0 Then
            With CR77LibConfig.oCmdDialog
                ' With CancelError set, cancelling the dialog raises an error, and the handler
                ' jumps to the exit without writing anything.
                .CancelError = True
                .DialogTitle = "Selecione o arquivo de origem"
                .Filter = "(*.bmp;*.gif;*.jpg;*.jpeg;*.pdf)|*.bmp;*.gif;*.jpg;*.jpeg;*.pdf"
                .FileName = Mid(lstReuAnexos(0).Text, 4, 200)
                .Action = 1

                ' The chosen path, in lowercase, is the file that will be written.
                cDiretorioLeitura = LCase(.FileName)
                Call LCase(Strings.Left(.FileTitle, InStr(.FileTitle & ".", ".") - 1))
                Call LCase(Mid(cDiretorioLeitura, InStr(cDiretorioLeitura, ".") + 1))
            End With
        End If

        iNroArq = FreeFile
        Call CR77Lib.oLib.CR_SetaPontObj(2, Me)

        ChPrinc = ""

        ChPrinc = ""
        ChPrinc = ChPrinc & " SELECT ARQ.arquivo FROM sau_brgdi_anexo ANEXO "
        ChPrinc = ChPrinc & " INNER JOIN SAU_BRGDI_ARQUIVO ARQ ON ARQ.ChavePrincipal = ANEXO.ChavePrincipal"
        ' Uses the same filter as cmdRemovAnexoReu, but joins SAU_BRGDI_ARQUIVO to read the stored
        ' file content.
        ChPrinc = ChPrinc & " WHERE ANEXO.sequencial = " & Val(Strings.Left(Me.lstReuAnexos(0).Text, 2))
        ChPrinc = ChPrinc & " AND ANEXO.CodEmpresa = '" & HSIS.CodEmpresa & "'"
        ChPrinc = ChPrinc & " AND ANEXO.NroFilial = " & CStr(iNroFilial)
        ChPrinc = ChPrinc & " AND ANEXO.CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"
        ChPrinc = ChPrinc & " AND ANEXO.DataReuniao = " & oLib.CR_fFormatData(Me.mskDtReuOrd.FormattedText, HSIS.BDClasse)
        ChPrinc = ChPrinc & " AND ANEXO.NroReuSimu = " & Val(lblReuOrd.Tag)
        ChPrinc = ChPrinc & " AND ANEXO.TelaOrigem = 'R'"

        RstArquivo = HSIS.BDConexao.Execute(ChPrinc)

        ' With no matching attachment the handler leaves without any message.
        If RstArquivo.EOF Then RstArquivo.Close() : Exit Sub

        ByData = RstArquivo.Fields(0).Value()
        RstArquivo.Close()

        ' Any existing file is deleted first, so writing in Binary mode cannot leave trailing
        ' bytes of a longer older file.
        System.IO.File.Delete(cDiretorioLeitura)
        FileOpen(iNroArq, cDiretorioLeitura, OpenMode.Binary)
        FilePut(iNroArq, ByData)
        FileClose(iNroArq)

        Call MsgBox("Arquivo (" & cDiretorioLeitura & ") criado com sucesso!", MsgBoxStyle.Information, "Brigada de Incêndio")

Sai_Command1:
        Exit Sub

Trata_Erro_Command1:
        Resume Sai_Command1
    End Sub
    ''' <summary>
    ''' Forwards selector errors to oErr.CR_ExibeErros with the title "Seleção de Matrícula" and the
    ''' selector's own error type.
    ''' </summary>
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        With oErr
            Call .CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
        End With
    End Sub
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        ' Lets pending window messages run before the selection result is handled.
        Call VB6Methods.DoEvents6()
        ' On success the selected person's code is stored, the CRTBAR1 toolbar is updated and
        ' vAbaAtiva becomes 2. Otherwise P_CodPessoa is set to -1.
        If Status Then
            Me.P_CodPessoa = CRMATR1.CR_oCodPessoa
            CRTBAR1.CR_SetBarra("2021102")
            vAbaAtiva = 2
            Exit Sub
        End If
        Me.P_CodPessoa = -1
    End Sub

End Class
