' Handles the attachment and auxiliary-table parts of the CUP registration form. Adding an
' attachment picks a file through CommonDialog1 and checks its type and size. It then writes a
' metadata row to SAU_CUP_ANEXO and the file bytes to SAU_CUP_ARQUIVO, tied together by a shared
' ChavePrincipal key; removal finds that key from the selected list entry and deletes from both
' tables. The auxiliary buttons add, update or delete plan types, origins or responsible parties
' according to the opTipo option buttons, then audit the change and refresh the combos and grid.
' The cbFilial selection sets iNroFilial, which the lotação pick list requires before it opens.
Imports VBLibrary

Partial Friend Class F77CUP_Cadastro
    Inherits VB6Form

    ''' <summary>
    ''' The controls are declared WithEvents so that Handles clauses can attach to their events.
    ''' </summary>
    Public WithEvents Label7 As VB6Label
    Public WithEvents lblTime As VB6Label
    Public WithEvents lbFilial As VB6Label
    Public WithEvents lbLotacao As VB6Label
    Public WithEvents Label2 As VB6Label
    Public WithEvents Label3 As VB6Label
    Public WithEvents lblLotacao As VB6Label
    Public WithEvents grdCUP As VB6MSFlexGrid
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VB6PictureBox
    Public WithEvents Label6 As VB6Label
    Public WithEvents Label5 As VB6Label
    ''' <summary>
    ''' Pick-list component, reconfigured by cmdPLst_Click before each activation.
    ''' </summary>
    Public WithEvents PL1 As CRPLst80.PL
    ''' <summary>
    ''' File chooser for new attachments; its cancel error is relied on by cmdAdicAnexoReu_Click.
    ''' </summary>
    Public WithEvents CommonDialog1 As VB6CommonDialog
    ''' <summary>
    ''' Attachment list; removal reads the sequence number from the first two characters of the
    ''' selected entry.
    ''' </summary>
    Public WithEvents lstReuAnexos As VB6ListBox
    Public WithEvents picBoxReunioes As System.Windows.Forms.PictureBox
    Public WithEvents mskPrazo As VB6MaskEdBox
    Public WithEvents VB6Label1 As VB6Label
    Public WithEvents VB6Label2 As VB6Label
    Public WithEvents cbStatus1 As VB6ComboBox

    ''' <summary>
    ''' Builds an Image from bytes read from the database, returning Nothing unless the array holds
    ''' at least two bytes (upper bound above 0). A Nothing argument, an object that is not a byte
    ''' array, or bytes that are not a valid image raise an error that the Catch swallows, so the
    ''' function then also returns Nothing.
    ''' </summary>
    Private Function setaImagePictureBox(ByVal pImagemBanco As Object) As Image
        Try
            Dim arrImagem As Byte()
            arrImagem = pImagemBanco
            If arrImagem.GetUpperBound(0) > 0 Then
                setaImagePictureBox = Image.FromStream(New System.IO.MemoryStream(arrImagem))
            Else
                setaImagePictureBox = Nothing
            End If
        Catch ex As Exception
        End Try
    End Function

    Private Sub cbFilial_Click() Handles cbFilial.Click

        ' No selection leaves iNroFilial at 0, which makes the lotação pick list (index 0) refuse
        ' to open.
        If cbFilial.ListIndex = -1 Then
            iNroFilial = 0
        Else
            iNroFilial = cbFilial.ItemData(cbFilial.ListIndex)
        End If
        If lfLoading = True Then Exit Sub

    End Sub

    Private Sub cbStatus_Click() Handles cbStatus.Click
        ' Skipped while lfLoading is set, so only selections made after loading call CR_SetBarra.
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021102")
        End If
    End Sub

    Private Sub chkHabilitado_Click() Handles chkHabilitado.Click
        ' The caption names the state the check stands for: checked means disabled and is saved as
        ' Habilitado = 1.
        If chkHabilitado.Value = VBRUN.CheckBoxConstants.vbChecked Then
            chkHabilitado.Caption = "Desabilitado"
        Else
            chkHabilitado.Caption = "Habilitado"
        End If
    End Sub

    Private Sub cmdAdicAnexoReu_Click() Handles cmdAdicAnexoReu.Click

        Dim lret&, vNomeArquivo$, vExtArquivo$, vNomArquivo$, vChavao$
        Dim cmd As ADODB.Command, Param0 As ADODB.Parameter, Param1 As ADODB.Parameter, Param2 As ADODB.Parameter, Param3 As ADODB.Parameter
        Dim Param4 As ADODB.Parameter, Param5 As ADODB.Parameter, Param6 As ADODB.Parameter, pAnexos As ADODB.Parameter, vTamArquivo&

        ' Every failure below, including a cancelled dialog, jumps to L1.
        On Error GoTo L1

        With CommonDialog1
            .CancelError = True
            .DialogTitle = "Selecione o arquivo de origem"
            .Filter = "(*.bmp;*.gif;*.jpg;*.jpeg;*.pdf)|*.bmp;*.gif;*.jpg;*.jpeg;*.pdf"
            .InitDir = HSIS.DiretorioTemp
            ' Action 1 opens the Open dialog; with CancelError set, pressing Cancel raises an
            ' error instead of returning an empty name.
            .Action = 1
            vNomeArquivo = LCase$(.FileName)
            ' The stored name is the title up to its first dot, and the extension is the part
            ' after the last dot, so "Ata.Final.PDF" gives name "ata" and extension "pdf".
            vNomArquivo = LCase$(Strings.Left(.FileTitle, InStr(.FileTitle, ".") - 1))
            vExtArquivo = LCase$(Mid$(vNomeArquivo, InStrRev(vNomeArquivo, ".") + 1))
        End With


        ' The dialog filter only limits what is listed, so a typed name with another extension is
        ' rejected here, before the file is read.
        If vExtArquivo <> "bmp" And _
            vExtArquivo <> "gif" And _
            vExtArquivo <> "jpg" And _
            vExtArquivo <> "jpeg" And _
            vExtArquivo <> "pdf" Then
            MsgBox6("O tipo de arquivo (" & vExtArquivo & ") não é permitido! " & "Os formatos válidos são (bmp, jpg, gif, jpeg e pdf).", vbExclamation + vbOKOnly, "Controle Único de Pendências")
            Exit Sub
        End If

        Dim f1 As New System.IO.FileStream(vNomeArquivo, IO.FileMode.Open, IO.FileAccess.Read)

        vTamArquivo = f1.Length
        ' Upper bound is length minus one, so a 5000-byte file gives b(0) to b(4999), exactly the
        ' file size.
        Dim b(vTamArquivo - 1) As Byte
        lret = f1.Read(b, 0, vTamArquivo)
        f1.Close()

        ' -- validando o tamanho do arquivo para sql
        If HSIS.BDClasse = 1 Then
            ' With BDClasse 1, non-PDF files over 64000 bytes are refused and nothing is inserted;
            ' PDFs have no size limit here.
            If vExtArquivo <> "pdf" Then
                If vTamArquivo > 64000 Then
                    MsgBox6("O arquivo é muito grande para ser adicionado!", vbExclamation + vbOKOnly, "Brigada de Incêncio") : Exit Sub
                End If
            End If
        End If
        ' The key joins company, CUP code, control number and attachment sequence with
        ' underscores, for example "001_15_3_2", and must fit the 50-character parameter. The same
        ' sequence value is sent as Sequencial, and the key links the SAU_CUP_ANEXO row to its
        ' SAU_CUP_ARQUIVO row.
        vChavao = HSIS.CodEmpresa & "_" & txCodCUP.Text & "_" & Me.txNroControle.Text & "_" & pMontaSeqAnexo(Val(Me.txNroControle.Text))

        cmd = New ADODB.Command
        With cmd
            .let_ActiveConnection(HSIS.BDConexao)

            ' --- Anexo
            .CommandText = "INSERT INTO SAU_CUP_ANEXO (ChavePrincipal,CodEmpresa,CodCUP,NroControle,Sequencial,NomeArquivo,ExtArquivo) " & _
                           "VALUES(?,?,?,?,?,?,?)"
            .CommandType = ADODB.CommandTypeEnum.adCmdText

            ' Parameters are positional, so they are appended in the same order as the columns in
            ' the INSERT.
            Param0 = .CreateParameter("vChavao", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50) : Param0.Value = vChavao : .Parameters.Append(Param0)
            Param1 = .CreateParameter("vcodEmpresa", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 3) : Param1.Value = HSIS.CodEmpresa : .Parameters.Append(Param1)
            Param2 = .CreateParameter("vCodCUP", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput) : Param2.Value = txCodCUP.Text : .Parameters.Append(Param2)
            Param3 = .CreateParameter("vNroControle", ADODB.DataTypeEnum.adSmallInt, ADODB.ParameterDirectionEnum.adParamInput) : Param3.Value = Val(Me.txNroControle.Text) : .Parameters.Append(Param3)
            Param4 = .CreateParameter("vSequencial", ADODB.DataTypeEnum.adSmallInt, ADODB.ParameterDirectionEnum.adParamInput) : Param4.Value = pMontaSeqAnexo(Val(Me.txNroControle.Text)) : .Parameters.Append(Param4)
            ' The name is cut to 30 characters to fit the parameter size.
            Param5 = .CreateParameter("vNomeArquivo", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 30) : Param5.Value = Strings.Left(vNomArquivo, 30) : .Parameters.Append(Param5)
            Param6 = .CreateParameter("vExtArquivo", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 10) : Param6.Value = vExtArquivo : .Parameters.Append(Param6)

            .Execute()

        End With

        ' A new Command is created so the parameters of the first insert are not carried into the
        ' second.
        cmd = New ADODB.Command
        With cmd
            .let_ActiveConnection(HSIS.BDConexao)
            ' --- imagenzinha
            .CommandText = "INSERT INTO SAU_CUP_ARQUIVO (ChavePrincipal,Arquivo) VALUES(?,?)"
            .CommandType = ADODB.CommandTypeEnum.adCmdText

            Param0 = .CreateParameter("vChavao", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50) : Param0.Value = vChavao : .Parameters.Append(Param0)
            ' The binary parameter is sized to the file length plus 100, and AppendChunk loads the
            ' whole byte array into it.
            pAnexos = .CreateParameter("vArquivo", ADODB.DataTypeEnum.adLongVarBinary, ADODB.ParameterDirectionEnum.adParamInput, vTamArquivo + 100) : pAnexos.AppendChunk(b) : .Parameters.Append(pAnexos)

            .Execute()

        End With
        ' Reloads the attachment list so the new entry appears.
        Call pCarregaLstAnexo()

L0:
        cmd = Nothing
        Exit Sub

L1:
        ' Error 32755 is the CommonDialog cancel error, so a cancelled selection exits quietly
        ' without an error message.
        If Err.Number = 32755 Then
            Resume L0
        End If

        ' Other errors go to CR_TrataErros: a result of 5 resumes at the statement after the
        ' failing one, and any other result leaves through L0.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Sub: CmdBusca_Click")
        Case 5
            Resume Next
        Case Else
            Resume L0
        End Select

    End Sub

    Private Sub cmdPLst_Click(ByRef Index As Short)
        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' Connection data is set for every index before the type-specific setup below.
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = (HSIS.BDConexao)

        PL1.Indice = Index

        Select Case Index

            Case 0
                ' The lotação list depends on the selected branch, so it is refused while
                ' iNroFilial is 0.
                If iNroFilial = 0 Then
                    oErr.CR_Msg(577, 16, "Crítica")
                    Exit Sub
                End If

                PL1.Tipo = CRPLst80.crEnumTipoPickList.crTIPO_TABELA
                PL1.Titulo = "Lotações"
                PL1.CodEmpresa = HSIS.CodEmpresa
                PL1.NroFilial = iNroFilial
                PL1.Restricao = oModObj.CR_TipoRestricao
                PL1.UserGrupo = HSIS.UsrNivel
                PL1.UserID = HSIS.UsrNome

            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crTIPO_DBCOMBO
                PL1.Titulo = "Times"
                PL1.Campo1 = "CodTime"
                PL1.Campo2 = "Denominacao"

                ' Lists only enabled teams, where Habilitado is 0 or null, matching the convention
                ' that 1 means disabled.
                PL1.Sql = " PROJETO_TIME WHERE (Habilitado = 0 OR Habilitado Is Null)"
        End Select

        PL1.Ativa()

    End Sub

    ''' <summary>
    ''' Returns the bytes as one hex literal with a "0x" prefix and two digits per byte. For bytes
    ''' 10 and 255 the spaced buffer becomes "0A FF ", and removing the spaces gives "0x0AFF".
    ''' </summary>
    Private Function ByteArrayToHex(ByRef ByteArray() As Byte) As String

        Dim lLowBnd As Integer, lUpBnd As Integer, lCtr As Integer
        Dim lPos As Integer
        Dim sHexresult As String
        Dim sTemphexval As String

        lLowBnd = LBound6(ByteArray, 1)
        lUpBnd = UBound6(ByteArray, 1)

        ' The buffer reserves three characters per byte: two hex digits plus a separator.
        sHexresult = Space$(((lUpBnd - lLowBnd) + 1) * 3)
        lPos = 1

        For lCtr = lLowBnd To lUpBnd
            sTemphexval = Hex$(ByteArray(lCtr))

            ' Hex$ drops the leading zero, so single digits are padded to keep each byte two
            ' characters wide.
            If Len6(sTemphexval) = 1 Then
                sTemphexval = "0" + sTemphexval
            End If

            If lCtr <> lUpBnd Then

                Mid$(sHexresult, lPos, 3) = sTemphexval & " "
                lPos = lPos + 3
            Else

                Mid$(sHexresult, lPos, 3) = sTemphexval
            End If
        Next lCtr

        ByteArrayToHex = "0x" & Replace(sHexresult, " ", "")
    End Function

    Private Sub cmdRemovAnexoReu_Click() Handles cmdRemovAnexoReu.Click

        Dim xSQL$ : Dim rs As ADODB.Recordset, cmd As ADODB.Command, vChave As Object

        On Error GoTo L1

        With lstReuAnexos
            ' Does nothing when the list is empty.
            If .ListCount > 0 Then
                xSQL = ""
                xSQL = xSQL & " select * from sau_cup_anexo "
                xSQL = xSQL & " where sequencial = ?"
                xSQL = xSQL & " AND CodEmpresa = ?"
                xSQL = xSQL & " AND Codcup = ?"
                xSQL = xSQL & " AND NroControle = ?"

                cmd = New ADODB.Command
                cmd.let_ActiveConnection(HSIS.BDConexao)
                cmd.CommandText = xSQL
                cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
                ' The sequence is Val of the first two characters of the selected entry, so an
                ' entry starting with "03" gives 3.
                cmd.Parameters.Append(cmd.CreateParameter("vSequencial", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , Val(Strings.Left(.Text, 2))))
                cmd.Parameters.Append(cmd.CreateParameter("vCodEmpresa", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 3, HSIS.CodEmpresa))
                cmd.Parameters.Append(cmd.CreateParameter("vCodCUP", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , txCodCUP.Text))
                cmd.Parameters.Append(cmd.CreateParameter("vNroControle", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , Val(txNroControle.Text)))

                rs = cmd.Execute()
                ' When no row matches, nothing is deleted, but the preview is still cleared and
                ' the list reloaded.
                If Not rs.EOF Then
                    vChave = rs.Fields("ChavePrincipal").Value

                    xSQL = ""
                    xSQL = xSQL & " DELETE FROM SAU_cup_ANEXO "
                    xSQL = xSQL & " WHERE ChavePrincipal = ?"
                    cmd = New ADODB.Command
                    cmd.let_ActiveConnection(HSIS.BDConexao)
                    cmd.CommandText = xSQL
                    cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
                    ' Both deletes use the ChavePrincipal read above, removing the metadata row
                    ' and the file row that cmdAdicAnexoReu_Click created together.
                    cmd.Parameters.Append(cmd.CreateParameter("vChavao", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vChave))
                    cmd.Execute()

                    xSQL = ""
                    xSQL = xSQL & " DELETE FROM SAU_cup_ARQUIVO "
                    xSQL = xSQL & " WHERE ChavePrincipal = ?"
                    cmd = New ADODB.Command
                    cmd.let_ActiveConnection(HSIS.BDConexao)
                    cmd.CommandText = xSQL
                    cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
                    cmd.Parameters.Append(cmd.CreateParameter("vChavao", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vChave))
                    cmd.Execute()
                End If
                picBoxReunioes.Image = Nothing

                Call pCarregaLstAnexo()
            End If
        End With

L0:
        Exit Sub
' Any error here just exits without a message.
L1:
        Resume L0
    End Sub

    Private Sub cmdRemoverAux_Click() Handles cmdRemoverAux.Click
        ' The prompt shows the code and description from columns 0 and 1 of the selected grid row,
        ' and those are what gets deleted and audited.
        If MsgBox6("Deseja excluir " & grdCadAux.TextMatrix(grdCadAux.Row, 0) & "-" & grdCadAux.TextMatrix(grdCadAux.Row, 1) & "?", vbQuestion + vbYesNo, "") = vbYes Then

            If opTipo(0).Value = True Then
                With oCUPTipoPlano
                    .Codigo = grdCadAux.TextMatrix(grdCadAux.Row, 0)
                    .Exclui()
                End With
            ElseIf opTipo(1).Value = True Then
                ' For origins, a code of 1 in txtCodDescAux blocks the deletion.
                If txtCodDescAux.Text = 1 Then
                    MsgBox6("Registro Bloqueado para edição!", vbInformation, "Controle Único de Pendências")
                    Exit Sub
                End If
                With oCUPOrigem
                    .Codigo = grdCadAux.TextMatrix(grdCadAux.Row, 0)
                    .Exclui()
                End With
            Else
                With oCUPResp
                    .Codigo = grdCadAux.TextMatrix(grdCadAux.Row, 0)
                    .Exclui()
                End With
            End If
            ' The audit entry is written after the delete, followed by a refresh of the combos and
            ' the grid.
            oAudit.CR_Registra("Controle Único de Pendências CadAux/Exclui/Cód.: " & grdCadAux.TextMatrix(grdCadAux.Row, 0) & " - " & grdCadAux.TextMatrix(grdCadAux.Row, 1))
            sPreencheCombos()
            sListaAux()
        End If
    End Sub

    Private Sub cmdAdicionarAux_Click() Handles cmdAdicionarAux.Click
        Dim iCodigo As Short, iHabilitado As Short, iRetorno As Short
        Dim fExiste As Boolean

        If Trim(txtDescAux.Text) = "" Then
            MsgBox6("Informe a Descrição!", vbInformation, "Controle Único de Pendências")
            txtDescAux.SetFocus()
            Exit Sub
        End If
        ' Val makes a non-numeric code 0, and a code of 0 exits without any message.
        iCodigo = Val(txtCodDescAux.Text)
        If iCodigo = 0 Then Exit Sub
        ' Checked means disabled (stored 1); the grid shows 0 as "Habilitado".
        iHabilitado = If(chkHabilitado.Value = VBRUN.CheckBoxConstants.vbChecked, 1, 0)

        ' The option buttons pick the table as in cmdRemoverAux: 0 plan type, 1 origin, else
        ' responsible party. An existing code is updated, a new one inserted.
        If opTipo(0).Value = True Then
            With oCUPTipoPlano
                .Codigo = iCodigo
                ' BuscaChave decides between update and insert; Descricao and Habilitado are
                ' assigned afterwards, so the form's values are the ones passed to Salva.
                fExiste = .BuscaChave
                .Descricao = Trim(txtDescAux.Text)
                .Habilitado = iHabilitado
                .Salva(If(fExiste, 2, 1))
                iRetorno = .Retorno
            End With
        ElseIf opTipo(1).Value = True Then
            With oCUPOrigem
                .Codigo = iCodigo
                fExiste = .BuscaChave
                ' Origin 1 cannot be edited once it exists, but can still be inserted when it is
                ' missing.
                If fExiste And iCodigo = 1 Then
                    MsgBox6("Registro Bloqueado para edição!", vbInformation, "Controle Único de Pendências")
                    Exit Sub
                End If
                .Descricao = Trim(txtDescAux.Text)
                .Habilitado = iHabilitado
                .Salva(If(fExiste, 2, 1))
                iRetorno = .Retorno
            End With
        Else
            With oCUPResp
                .Codigo = iCodigo
                fExiste = .BuscaChave
                .Descricao = Trim(txtDescAux.Text)
                .Habilitado = iHabilitado
                .Salva(If(fExiste, 2, 1))
                iRetorno = .Retorno
            End With
        End If
        ' Only a Retorno of 0 is audited, labelled "Edita" or "Inclui" according to whether the
        ' code already existed.
        If iRetorno = 0 Then
            oAudit.CR_Registra("Controle Único de Pendências CadAux/" & If(fExiste, "Edita", "Inclui") & "/Cód.: " & iCodigo & " - " & Trim(txtDescAux.Text))
        End If
        ' Combos and grid are refreshed whatever Salva returned.
        sPreencheCombos()
        sListaAux()
    End Sub

End Class
