' Handles attachments and the auxiliary tables on the form. An image attachment is read from disk
' into a byte array and stored as two rows that share one ChavePrincipal key: the metadata goes in
' SAU_PIRAM_ANEXO and the bytes in SAU_PIRAM_ARQUIVO. Removal and export find the rows from the
' two-digit sequence at the start of the selected lstReuAnexos item. Parameterized queries go
' through fExecutaSql, which binds its values to the ? markers by position. Auxiliary codes are
' saved or deleted through oPiramLocal, oPiramNatureza or oPiramClas, chosen by opTipo, and the
' matrícula selector events store the chosen person code, or -1 when none was chosen.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Friend Class F77Piram_Cadastro
	Inherits VBLibrary.VB6Form


#Region "MÉTODOS QUE FICAM NO CÓDIGO PRINCIPAL MAS QUE GERAM NULL REFERENCE CASO ESTEJAM COMO PARTIAL"

#End Region


    ''' <summary>
    ''' Picks an image file, stores it as a new attachment of the current record and reloads the
    ''' attachment list. Cancelling the dialog raises error 32755 because CancelError is set, and
    ''' the handler turns that into a silent exit.
    ''' </summary>
    Private Sub cmdAdicAnexoReu_Click() Handles cmdAdicAnexoReu.Click
        Dim nBytesLidos As Integer
        Dim ArquivoOrigem As String = ""
        Dim TipoArquivo As String = ""
        Dim NomeArquivo As String = ""
        Dim ArqDePesquisa As String = ""
        Dim Ret As Long

        On Error GoTo TrataErro

        With CommonDialog1
            .CancelError = True

            .DialogTitle = "Selecione o arquivo de origem"
            .Filter = "(*.bmp;*.gif;*.jpg;*.jpeg)|*.bmp;*.gif;*.jpg;*.jpeg"
            .InitDir = HSIS.DiretorioTemp

            .Action = 1

            ArquivoOrigem = LCase(.FileName)
            ' NomeArquivo is the file title up to its first dot, and TipoArquivo is the text after
            ' the last dot of the full path, so "Foto.Final.JPG" gives "foto" and "jpg".
            NomeArquivo = LCase(VB.Left(.FileTitle, InStr(.FileTitle, ".") - 1))
            TipoArquivo = LCase(Mid(ArquivoOrigem, InStrRev(ArquivoOrigem, ".") + 1))

        End With

        '(bmp, jpg, gif e jpeg)

        If TipoArquivo <> "bmp" And TipoArquivo <> "gif" And TipoArquivo <> "jpg" And TipoArquivo <> "jpeg" Then
            ' Anything outside the four image extensions ends the handler before the file is
            ' opened.
            MsgBox6("O tipo de arquivo (" & TipoArquivo & ") não é permitido! Os formatos válidos são (bmp, jpg, gif e jpeg).", MsgBoxStyle.Exclamation, "Pirâmide de Segurança")
            Exit Sub
        End If

        ' The whole file is read in one Read call into an array whose upper bound A - 1 gives
        ' exactly A elements.
        Dim objFile As FileStream = New FileStream(ArquivoOrigem, FileMode.Open, FileAccess.Read)

        ' Get the total length of the file
        Dim A As Long = objFile.Length

        ' Create a new byte array and inicializate it according to the file lenght
        Dim byteArray(A - 1) As Byte

        ' Call the Read method to get the content of the file 
        Ret = objFile.Read(byteArray, 0, A)

        objFile.Close()

        ' With BDClasse 1 (Access), files over 64000 bytes are refused. The check runs after the
        ' read but before any insert, so nothing has been written yet.
        If HSIS.BDClasse = 1 Then 'Access
            If A > 64000 Then
                MsgBox6("O arquivo é muito grande para ser adicionado!", MsgBoxStyle.Exclamation, "Pirâmide de Segurança")
                Exit Sub
            End If
        End If

        Dim RS1 As ADODB.Recordset
        Dim Cmd1 As ADODB.Command
        Dim Par1 As ADODB.Parameter, Par2 As ADODB.Parameter, Par3 As ADODB.Parameter, Par4 As ADODB.Parameter, Par5 As ADODB.Parameter, Par6 As ADODB.Parameter, Par7 As ADODB.Parameter
        Dim strChavePrincipal As String = ""

        ' Key format is CodEmpresa_CodPiram_NroControle_Sequencial, so company "001", code "123",
        ' control 5 and sequence 2 give "001_123_5_2". pMontaSeqAnexo is called again for the
        ' Sequencial parameter, and both calls must yield the same number for the key and the
        ' column to agree.
        strChavePrincipal = HSIS.CodEmpresa & "_" & txCodPiram.Text & "_" & txNroControle.Text & "_" & pMontaSeqAnexo(Val(txNroControle.Text))

        Cmd1 = New ADODB.Command
        With Cmd1
            .ActiveConnection = HSIS.BDConexao
            '1
            .CommandText = "INSERT INTO SAU_PIRAM_ANEXO (ChavePrincipal,CodEmpresa,CodPiram,NroControle,Sequencial,NomeArquivo,ExtArquivo) VALUES(?,?,?,?,?,?,?)"
            .CommandType = ADODB.CommandTypeEnum.adCmdText

            Par1 = .CreateParameter("vChavao", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50)
            Par1.Value = strChavePrincipal
            .Parameters.Append(Par1)

            '2
            Par2 = .CreateParameter("vcodEmpresa", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 3)
            Par2.Value = HSIS.CodEmpresa
            .Parameters.Append(Par2)

            '3
            Par3 = .CreateParameter("vCodPiram", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 8)
            Par3.Value = txCodPiram.Text
            .Parameters.Append(Par3)

            '4
            Par4 = .CreateParameter("vNroControle", ADODB.DataTypeEnum.adSmallInt, ADODB.ParameterDirectionEnum.adParamInput)
            Par4.Value = Val(txNroControle.Text)
            .Parameters.Append(Par4)

            '5
            Par5 = .CreateParameter("vSequencial", ADODB.DataTypeEnum.adSmallInt, ADODB.ParameterDirectionEnum.adParamInput)
            Par5.Value = pMontaSeqAnexo(Val(txNroControle.Text))
            .Parameters.Append(Par5)

            '6
            Par6 = .CreateParameter("vNomeArquivo", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 30)
            ' Trimmed to 30 characters to fit the declared parameter size.
            Par6.Value = VB.Left(NomeArquivo, 30)
            .Parameters.Append(Par6)

            '7
            Par7 = .CreateParameter("vExtArquivo", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 10)
            Par7.Value = TipoArquivo
            .Parameters.Append(Par7)

            ' The metadata row is inserted first. The file row below reuses the same key, and the
            ' two inserts run as separate commands.
            .Execute()

        End With

        Cmd1 = New ADODB.Command
        With Cmd1
            .ActiveConnection = HSIS.BDConexao
            '1
            .CommandText = "INSERT INTO SAU_PIRAM_ARQUIVO (ChavePrincipal,Arquivo) VALUES(?,?)"
            .CommandType = ADODB.CommandTypeEnum.adCmdText

            Par1 = .CreateParameter("vChavao", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50)
            Par1.Value = strChavePrincipal
            .Parameters.Append(Par1)

            ' The binary parameter is declared as A + 100 bytes and filled by AppendChunk with the
            ' whole array.
            Par2 = .CreateParameter("vArquivo", ADODB.DataTypeEnum.adLongVarBinary, ADODB.ParameterDirectionEnum.adParamInput, A + 100)
            Par2.AppendChunk(byteArray)
            .Parameters.Append(Par2)

            .Execute()

        End With

        pCarregaLstAnexo()

Saida:
        Cmd1 = Nothing
        Exit Sub

TrataErro:
        ' Error 32755 is the dialog's cancel error. Other errors go to oErr.CR_TrataErros, and a
        ' return of 5 resumes at the statement after the one that failed.
        If Err.Number = 32755 Then
            Resume Saida
        End If
        Ret = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Sub: CmdBusca_Click")
        If Ret = 5 Then
            Resume Next
        End If
        Resume Saida
        Resume

    End Sub


    ''' <summary>
    ''' Configures the shared pick list PL1 for the lookup chosen by Index and opens it. Index 0 is
    ''' a multi-select list of lotações for the current filial, and index 1 is a single-select list
    ''' of Times read from PROJETO_TIME.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Indice = Index

        Select Case Index

            Case 0
                ' Index 0 needs a filial. With iNroFilial 0, message 577 is shown and the list is
                ' not opened.
                If iNroFilial = 0 Then
                    oErr.CR_Msg(577, 16, "Crítica")
                    Exit Sub
                End If
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPL_Mult
                PL1.Titulo = "Lotações"
                PL1.CodEmpresa = HSIS.CodEmpresa
                PL1.NroFilial = iNroFilial
                PL1.Restricao = oModObj.CR_TipoRestricao
                PL1.UserGrupo = HSIS.UsrNivel
                PL1.UserID = HSIS.UsrNome

            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPL_Norm
                PL1.Titulo = "Times"
                PL1.Campo1 = "CodTime"
                PL1.Campo2 = "Denominacao"
                ' Only rows whose Habilitado is 0 or null are offered.
                PL1.Sql = " PROJETO_TIME WHERE (Habilitado = 0 OR Habilitado Is Null)"
        End Select

        PL1.Ativa()

    End Sub


    ''' <summary>
    ''' Converts bytes to hex pairs with a "0x" prefix. Each byte fills a three-character slot (two
    ''' digits plus a space) in a buffer of Space(n * 3), and a one-digit Hex result gets a leading
    ''' zero. All spaces are removed at the end, so the bytes &amp;HA, &amp;HFF become "0x0AFF".
    ''' </summary>
    Private Function ByteArrayToHex(ByRef ByteArray() As Byte) As String

        Dim i As Integer
        Dim j As Integer
        Dim lngLBound As Integer
        Dim lngUBound As Integer
        Dim strOutput As String
        Dim intFant As Integer
        Dim strNum As String

        lngLBound = VB6ArrayMethods.LBound6(ByteArray, 1)
        lngUBound = VB6ArrayMethods.UBound6(ByteArray, 1)

        strOutput = Space((lngUBound - lngLBound + 1) * 3)
        intFant = 1

        For i = lngLBound To lngUBound
            strNum = Hex(ByteArray(i))
            If Len6(strNum) = 1 Then
                strNum = "0" & strNum
            End If
            If i <> lngUBound Then
                Mid(strOutput, intFant, 3) = strNum & " "
                intFant = intFant + 3
            Else
                ' The last byte writes only its two digits, leaving the slot's trailing space,
                ' which the Replace below removes.
                Mid(strOutput, intFant, 3) = strNum
            End If
        Next i

        ByteArrayToHex = "0x" & Replace(strOutput, " ", "")

    End Function

    ''' <summary>
    ''' Deletes the selected attachment. The row is found by the sequence in the list item, and its
    ''' ChavePrincipal is then used to delete both the metadata row and the file row. Any error
    ''' jumps to Saida with no message.
    ''' </summary>
    Private Sub cmdRemovAnexoReu_Click() Handles cmdRemovAnexoReu.Click

        Dim strsql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo TrataErro

        If lstReuAnexos.ListCount > 0 Then
            strsql = ""
            strsql = strsql & " select * from sau_piram_anexo "
            strsql = strsql & " where sequencial = ?"
            strsql = strsql & " AND CodEmpresa = ?"
            strsql = strsql & " AND CodPiram = ?"
            strsql = strsql & " AND NroControle = ?"

            ' Val of the first two characters gives the sequence, so an item "03-planta" gives 3.
            ' The values follow the order of the ? markers.
            rs = fExecutaSql(strsql, Val(VB.Left(lstReuAnexos.Text, 2)), HSIS.CodEmpresa, txCodPiram.Text, Val(txNroControle.Text))

            If Not rs.EOF Then

                strsql = ""
                strsql = strsql & " DELETE FROM SAU_PIRAM_ANEXO "
                strsql = strsql & " WHERE ChavePrincipal = ?"

                ' Prefixing "" turns a null key into an empty string before it is bound.
                fExecutaSql(strsql, "" & rs.Fields("ChavePrincipal").Value)

                strsql = ""
                strsql = strsql & " DELETE FROM SAU_PIRAM_ARQUIVO "
                strsql = strsql & " WHERE ChavePrincipal = ?"

                fExecutaSql(strsql, "" & rs.Fields("ChavePrincipal").Value)

            End If

            ' The preview is cleared and the list reloaded whether or not a row was found.
            picBoxReunioes.Image = Nothing

            pCarregaLstAnexo()
        End If

Saida:
        Exit Sub

TrataErro:
        Resume Saida

    End Sub

    ''' <summary>
    ''' Runs parameterized SQL text on HSIS.BDConexao and returns the resulting recordset. Each
    ''' value becomes one positional parameter in the order given: Strings are bound as adVarChar
    ''' sized one more than their length, and any other value as adDouble, so Short and Integer
    ''' values are passed as doubles.
    ''' </summary>
    Private Function fExecutaSql(ByVal strSql As String, ByVal ParamArray Valores() As Object) As ADODB.Recordset
        Dim Cmd As ADODB.Command
        Dim Valor As Object

        Cmd = New ADODB.Command
        With Cmd
            .ActiveConnection = HSIS.BDConexao
            .CommandText = strSql
            .CommandType = ADODB.CommandTypeEnum.adCmdText

            For Each Valor In Valores
                If TypeOf Valor Is String Then
                    .Parameters.Append(.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(CStr(Valor)) + 1, Valor))
                Else
                    .Parameters.Append(.CreateParameter("", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, Valor))
                End If
            Next

            fExecutaSql = .Execute()
        End With
    End Function

    ''' <summary>
    ''' After confirmation, deletes the grid's current row from the table chosen by opTipo, using
    ''' column 0 as the code and column 1 in the prompt and the audit text. Combos and the grid are
    ''' then refilled.
    ''' </summary>
    Private Sub cmdRemoverAux_Click() Handles cmdRemoverAux.Click
        If MsgBox6("Deseja excluir " & grdCadAux.get_TextMatrix(grdCadAux.Row, 0) & "-" & grdCadAux.get_TextMatrix(grdCadAux.Row, 1) & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
            If opTipo(0).Value Then
                oPiramLocal.Codigo = CShort(grdCadAux.get_TextMatrix(grdCadAux.Row, 0))
                oPiramLocal.Exclui()
            ElseIf opTipo(1).Value Then
                oPiramNatureza.Codigo = CShort(grdCadAux.get_TextMatrix(grdCadAux.Row, 0))
                oPiramNatureza.Exclui()
            Else
                oPiramClas.Codigo = CShort(grdCadAux.get_TextMatrix(grdCadAux.Row, 0))
                oPiramClas.Exclui()
            End If
            oAudit.CR_Registra("Pirâmide de Segurança CadAux/Exclui/Cód.: " & grdCadAux.get_TextMatrix(grdCadAux.Row, 0) & " - " & grdCadAux.get_TextMatrix(grdCadAux.Row, 1))
            sPreencheCombos()
            sListaAux()
        End If
    End Sub

    Private Sub cmdAdicionarAux_Click() Handles cmdAdicionarAux.Click
        Dim iCodigo As Short, iHabilitado As Short, iRetorno As Short
        Dim fExiste As Boolean

        If Trim(txtDescAux.Text) = "" Then
            MsgBox6("Informe a Descrição!", MsgBoxStyle.Information, "Pirâmide de Segurança")
            txtDescAux.SetFocus()
            Exit Sub
        End If
        ' A code that Val reads as 0, such as blank or non-numeric text, ends the handler with no
        ' message.
        iCodigo = Val(txtCodDescAux.Text)
        If iCodigo = 0 Then Exit Sub
        ' Checked means disabled (stored 1); the grid shows 0 as "Habilitado".
        iHabilitado = If(chkHabilitado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked, 1, 0)

        ' The option buttons pick the table as in cmdRemoverAux: 0 location, 1 nature, else
        ' class. An existing code is updated, a new one inserted.
        If opTipo(0).Value Then
            With oPiramLocal
                .Codigo = iCodigo
                fExiste = .BuscaChave()
                .Descricao = Trim(txtDescAux.Text)
                .Habilitado = iHabilitado
                .Salva(If(fExiste, 2, 1))
                iRetorno = .Retorno
            End With
        ElseIf opTipo(1).Value Then
            With oPiramNatureza
                .Codigo = iCodigo
                fExiste = .BuscaChave()
                .Descricao = Trim(txtDescAux.Text)
                .Habilitado = iHabilitado
                .Salva(If(fExiste, 2, 1))
                iRetorno = .Retorno
            End With
        Else
            With oPiramClas
                .Codigo = iCodigo
                fExiste = .BuscaChave()
                .Descricao = Trim(txtDescAux.Text)
                .Habilitado = iHabilitado
                .Salva(If(fExiste, 2, 1))
                iRetorno = .Retorno
            End With
        End If
        ' Only a Retorno of 0 is audited, tagged Edita or Inclui according to whether BuscaChave
        ' found the code. Combos and the grid are refilled either way.
        If iRetorno = 0 Then
            oAudit.CR_Registra("Pirâmide de Segurança CadAux/" & If(fExiste, "Edita", "Inclui") & "/Cód.: " & iCodigo & " - " & Trim(txtDescAux.Text))
        End If
        sPreencheCombos()
        sListaAux()
    End Sub


    ''' <summary>
    ''' Writes the selected attachment's stored bytes back to disk. The dialog is preloaded with the
    ''' list item text from the fourth character on, which is the part after the two-digit sequence
    ''' and one separator, and the chosen path receives the bytes.
    ''' </summary>
    Private Sub Command1_Click() Handles Command1.Click


        Dim ArquivoOrigem As String = ""
        Dim numArquivoBin As Short
        Dim strSQL As String = ""
        Dim rs As ADODB.Recordset

        Dim ByteArray() As Byte
        Dim strByteArray As String


        On Error GoTo TrataErro

        If lstReuAnexos.ListCount > 0 Then
            With CommonDialog1

                .CancelError = True
                .DialogTitle = "Selecione o arquivo de origem"
                .Filter = "(*.bmp;*.gif;*.jpg;*.jpeg)|*.bmp;*.gif;*.jpg;*.jpeg"
                .FileName = Mid(Me.lstReuAnexos.Text, 4, 200)

                .Action = 1

                ArquivoOrigem = LCase(.FileName)
                Dim NomeArquivo As String = LCase(VB.Left(.FileTitle, InStr(.FileTitle & ".", ".") - 1))
                Dim TipoArquivo As String = LCase(Mid(ArquivoOrigem, InStr(ArquivoOrigem, ".") + 1))
            End With
        End If


        numArquivoBin = VB6FileMethods.FreeFile6(0)

        strSQL = ""
        strSQL = strSQL & " SELECT ARQ.arquivo FROM sau_piram_anexo ANEXO "
        strSQL = strSQL & " INNER JOIN SAU_piram_ARQUIVO ARQ ON ARQ.ChavePrincipal = ANEXO.ChavePrincipal"
        strSQL = strSQL & " WHERE ANEXO.sequencial = ?"
        strSQL = strSQL & " AND ANEXO.CodEmpresa = ?"
        strSQL = strSQL & " AND ANEXO.CodPiram = ?"
        strSQL = strSQL & " AND ANEXO.NroControle = ?"


        ' Uses the same sequence, company, code and control lookup as removal, joined to
        ' SAU_PIRAM_ARQUIVO to fetch the stored bytes.
        rs = fExecutaSql(strSQL, Val(VB.Left(lstReuAnexos.Text, 2)), HSIS.CodEmpresa, txCodPiram.Text, Val(txNroControle.Text))
        If Not rs.EOF Then

            ByteArray = VB6Support.CloneArray6(rs.Fields(0).Value)

            ' An existing file at the path is deleted first. A Binary-mode write does not shorten
            ' a longer existing file, so old trailing bytes would otherwise remain.
            System.IO.File.Delete(ArquivoOrigem)
            VB6FileMethods.FileOpen6(numArquivoBin, ArquivoOrigem, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)

            VB6FileMethods.FilePut6(numArquivoBin, ByteArray, -1, False, False)
            VB6FileMethods.FileClose6(numArquivoBin)

            MsgBox6("Arquivo (" & ArquivoOrigem & ") criado com sucesso!", MsgBoxStyle.Information, "Pirâmide de Segurança")

        End If

Saida:
        Exit Sub

TrataErro:
        ' The file number is closed on error so that a failed write does not leave it open.
        VB6FileMethods.FileClose6(numArquivoBin)
        Resume Saida

    End Sub

#Region " Agente de Captura - Matrícula Seleção "

    ''' <summary>
    ''' Error events of all three selectors go to oErr.CR_ExibeErros with style 16 and the same
    ''' title, and the returned value is not used.
    ''' </summary>
    Private Sub CRMATR2_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR2.Erro
        Dim vRet As Short

        vRet = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)

    End Sub

    ''' <summary>
    ''' CRMATR2 sets P_CodPessoaRespCad. A false Status stores -1 in place of a person code.
    ''' </summary>
    Private Sub CRMATR2_Resposta(ByVal Status As Boolean) Handles CRMATR2.Resposta
        DoEvents6()
        If Status Then
            P_CodPessoaRespCad = CRMATR2.CR_oCodPessoa

        Else
            P_CodPessoaRespCad = -1
        End If

    End Sub

    Private Sub CRMATR3_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR3.Erro
        Dim vRet As Short

        vRet = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)

    End Sub

    ''' <summary>
    ''' CRMATR3 sets P_CodPessoaRespAcao the same way, with -1 when Status is false.
    ''' </summary>
    Private Sub CRMATR3_Resposta(ByVal Status As Boolean) Handles CRMATR3.Resposta
        DoEvents6()
        If Status Then
            P_CodPessoaRespAcao = CRMATR3.CR_oCodPessoa

        Else
            P_CodPessoaRespAcao = -1
        End If

    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim vRet As Short

        vRet = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)

    End Sub

    ''' <summary>
    ''' A successful selection stores P_CodPessoaEmit and fills the emitter's team code and its name
    ''' through oModObj. On failure only the code becomes -1, and the team fields keep their
    ''' previous values.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        DoEvents6()
        If Status Then
            P_CodPessoaEmit = CRMATR1.CR_oCodPessoa
            Me.txTimeEmitente.Text = oModObj.CR_f77GetTimePFU(P_CodPessoaEmit)
            lblTimeEmitente.Caption = oModObj.CR_fGetNomeProjetoTime(txTimeEmitente.Text)

        Else
            P_CodPessoaEmit = -1

        End If

    End Sub

#End Region

End Class
