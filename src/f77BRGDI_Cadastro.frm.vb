' Lets the user attach image or PDF files to a brigade meeting ("R") or drill ("S") and save a
' stored drill attachment back to disk. It also opens modal child forms for meeting minutes and
' drill descriptions. Attaching reads the chosen file into memory and builds a key from company
' code, branch, brigade code, date, origin letter and the sequence from pMontaSeqAnexo. It writes
' the metadata row to SAU_BRGDI_ANEXO, then the bytes to SAU_BRGDI_ARQUIVO under the same key,
' then reloads the attachment list. Exporting joins the two tables on that key. All handlers share
' iNroFilial, txCodBrigada, the date masks and the common dialog in CR77LibConfig.oCmdDialog.
Option Strict Off
Option Explicit On

Imports System.IO
Imports VBLibrary
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6FileMethods
Imports VB = Microsoft.VisualBasic

Partial Friend Class f77BRGDI_Cadastro
	Inherits VBLibrary.VB6Form
	'OBJETIVO..: Manutenção de Dados da Brigada
	

    Private Sub cmdAdicAnexoReu_Click() Handles cmdAdicAnexoReu.Click
        Dim vReturn As Long
        Dim vPath As String = ""
        Dim vExt As String = ""
        Dim vArquivo As String = ""
        Dim vSQL As String

        ' With CancelError set, pressing Cancel in the dialog raises error 32755, which TrataErro2
        ' turns into a silent exit.
        On Error GoTo TrataErro2

        With CR77LibConfig.oCmdDialog
            .CancelError = True
            .DialogTitle = "Selecione o arquivo de origem"
            .Filter = "(*.bmp;*.gif;*.jpg;*.jpeg;*.pdf)|*.bmp;*.gif;*.jpg;*.jpeg;*.pdf"
            .InitDir = CR77LibLogin.HSIS.DiretorioTemp
            ' Setting Action to 1 shows the Open dialog and returns only after it closes.
            .Action = 1 'Open
            vPath = LCase(.FileName)
            ' The name is the title up to its first dot, so "Ata.Final.pdf" gives "ata". A title
            ' with no dot gives Left a negative length, and the resulting error goes to
            ' TrataErro2.
            vArquivo = LCase(VB.Left(.FileTitle, InStr(.FileTitle, ".") - 1))
            ' The extension is taken after the last dot of the lowercased path, so
            ' "C:\docs\Ata.Final.PDF" gives "pdf".
            vExt = LCase(Mid(vPath, InStrRev(vPath, ".") + 1))
        End With

        ' The dialog filter only suggests types, since the user can type any name. The extension
        ' is therefore checked again here; it is already lowercased, so "JPG" passes.
        If vExt <> "bmp" And
           vExt <> "gif" And
           vExt <> "jpg" And
           vExt <> "jpeg" And
           vExt <> "pdf" Then
            MsgBox6("O tipo de arquivo (" & vExt & ") não é permitido! Os formatos válidos são (bmp, jpg, gif e pdf).",
                   MsgBoxStyle.Exclamation Or MsgBoxStyle.OKOnly, "Brigada de Incêncio")
            Exit Sub
        End If

        ' The whole file is read into byteData, whose upper bound is length minus one, so an empty
        ' file gives a zero-length array.
        Dim ff As New FileStream(vPath, FileMode.Open, FileAccess.Read)
        Dim lngFileLength As Long
        lngFileLength = ff.Length
        Dim byteData(lngFileLength - 1) As Byte
        vReturn = ff.Read(byteData, 0, lngFileLength)
        ff.Close()

        ' For database class 1 only, non-PDF files over 64000 bytes are refused. A 70000-byte jpg
        ' is rejected, while a 70000-byte pdf, or any size under another class, goes through. The
        ' check runs after the file has been read.
        If CR77LibLogin.HSIS.BDClasse = 1 Then

            If vExt <> "pdf" Then
                If lngFileLength > 64000 Then
                    MsgBox6("O arquivo é muito grande para ser adicionado!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OKOnly,
                           "Brigada de Incêncio")
                    Exit Sub
                End If
            End If

        End If

        Dim vChaveAnexo As String
        ' The key has the form company_branch_brigade_dd/mm/yyyy_R_sequence. pMontaSeqAnexo is
        ' called again below for the Sequencial column with the same arguments.
        vChaveAnexo = CR77LibLogin.HSIS.CodEmpresa & "_" & iNroFilial & "_" & txCodBrigada.Text & "_" & Format6((mskDtReuOrd.FormattedText), "DD/MM/YYYY", 0, 0) & "_R_" & pMontaSeqAnexo((mskDtReuOrd.FormattedText), "R", Val(lblReuOrd.Tag))

        'Insere os dados no Banco.
        Dim oCmd As New ADODB.Command
        With oCmd
            .let_ActiveConnection(CR77LibLogin.HSIS.BDConexao)
            ' The ? markers are filled by position, so parameters must be appended in the same
            ' order as the column list.
            .CommandText = "INSERT INTO SAU_BRGDI_ANEXO (ChavePrincipal,CodEmpresa,NroFilial,CodBrigada,DataReuniao,NroReuSimu,TelaOrigem,Sequencial,NomeArquivo,ExtArquivo) VALUES(?,?,?,?,?,?,?,?,?,?)"
            .CommandType = 1
            Dim p1 As ADODB.Parameter
            ' In ADO, type 200 is adVarChar, 2 adSmallInt, 7 adDate and 205 adLongVarBinary;
            ' direction 1 is adParamInput. The size argument caps string length.
            p1 = .CreateParameter("vChavao", 200, 1, 50)
            p1.Value = vChaveAnexo
            .Parameters.Append(p1)
            Dim p2 As ADODB.Parameter
            p2 = .CreateParameter("vcodEmpresa", 200, 1, 3)
            p2.Value = CR77LibLogin.HSIS.CodEmpresa
            .Parameters.Append(p2)
            Dim p3 As ADODB.Parameter
            p3 = .CreateParameter("vNroFilial", 2, 1)
            p3.Value = iNroFilial
            .Parameters.Append(p3)
            Dim p4 As ADODB.Parameter
            p4 = .CreateParameter("vCodBrigada", 200, 1, 8)
            p4.Value = txCodBrigada.Text
            .Parameters.Append(p4)
            Dim p5 As ADODB.Parameter
            p5 = .CreateParameter("vDataReuniao", 7, 1)
            p5.Value = Format6(mskDtReuOrd.FormattedText, "DD/MM/YYYY", 0, 0)
            .Parameters.Append(p5)
            Dim p6 As ADODB.Parameter
            p6 = .CreateParameter("vNroReuSimu", 2, 1)
            ' The meeting number comes from lblReuOrd.Tag through Val, so an empty or non-numeric
            ' tag stores 0.
            p6.Value = Val(lblReuOrd.Tag)
            .Parameters.Append(p6)
            Dim p7 As ADODB.Parameter
            p7 = .CreateParameter("vTelaOrigem", 200, 1, 1)
            p7.Value = "R"
            .Parameters.Append(p7)
            Dim p8 As ADODB.Parameter
            p8 = .CreateParameter("vSequencial", 2, 1)
            p8.Value = pMontaSeqAnexo((mskDtReuOrd.FormattedText), "R", Val(lblReuOrd.Tag))
            .Parameters.Append(p8)
            Dim p9 As ADODB.Parameter
            p9 = .CreateParameter("vNomeArquivo", 200, 1, 30)
            ' The name is cut to 30 characters to fit the declared parameter size.
            p9.Value = VB.Left(vArquivo, 30)
            .Parameters.Append(p9)
            Dim p10 As ADODB.Parameter
            p10 = .CreateParameter("vExtArquivo", 200, 1, 10)
            p10.Value = vExt
            .Parameters.Append(p10)

            .Execute()

        End With

        ' A new command is used so the first command's parameters are not carried over. This row
        ' shares ChavePrincipal with the metadata row, and the export joins the two tables on it.
        oCmd = New ADODB.Command
        With oCmd
            .let_ActiveConnection(CR77LibLogin.HSIS.BDConexao)
            .CommandText = "INSERT INTO SAU_BRGDI_ARQUIVO (ChavePrincipal,Arquivo) VALUES(?,?)"
            .CommandType = 1
            Dim p1 As ADODB.Parameter
            p1 = .CreateParameter("vChavao", 200, 1, 50)
            p1.Value = vChaveAnexo
            .Parameters.Append(p1)
            Dim p2 As ADODB.Parameter
            ' The binary parameter is sized at the file length plus 100 bytes, and AppendChunk
            ' loads the bytes into it.
            p2 = .CreateParameter("vArquivo", 205, 1, lngFileLength + 100)
            p2.AppendChunk(byteData)
            .Parameters.Append(p2)

            .Execute()

        End With

        ' The list is reloaded only after both inserts succeed.
        pCarregaLstAnexoReu()

SaidaSub2:
        oCmd = Nothing
        Exit Sub

TrataErro2:
        If Err.Number = 32755 Then Resume SaidaSub2

        ' CR_TrataErros decides the outcome: a return of 5 resumes at the next statement, and
        ' anything else leaves through SaidaSub2.
        vReturn = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), False, "Sub: CmdBusca_Click")
        If vReturn = 5 Then
            Resume Next
        End If

        Resume SaidaSub2
        Resume

    End Sub

    ''' <summary>
    ''' Follows the same flow as cmdAdicAnexoReu_Click but for a drill. The date comes from
    ''' mskDtSimulado, the number from txtNroSimulado, and origin letter "S" is used in both the key
    ''' and TelaOrigem.
    ''' </summary>
    Private Sub cmdAdicAnexoSimu_Click() Handles cmdAdicAnexoSimu.Click
        Dim vReturn As Long
        Dim vPath As String = ""
        Dim vExt As String = ""
        Dim vArquivo As String = ""
        Dim vSQL As String

        On Error GoTo TrataErro2

        With CR77LibConfig.oCmdDialog
            .CancelError = True
            .DialogTitle = "Selecione o arquivo de origem"
            .Filter = "(*.bmp;*.gif;*.jpg;*.jpeg;*.pdf)|*.bmp;*.gif;*.jpg;*.jpeg;*.pdf"
            .InitDir = CR77LibLogin.HSIS.DiretorioTemp
            .Action = 1 'Open
            vPath = LCase(.FileName)
            vArquivo = LCase(VB.Left(.FileTitle, InStr(.FileTitle, ".") - 1))
            vExt = LCase(Mid(vPath, InStrRev(vPath, ".") + 1))
        End With

        If vExt <> "bmp" And
           vExt <> "gif" And
           vExt <> "jpg" And
           vExt <> "jpeg" And
           vExt <> "pdf" Then
            MsgBox6("O tipo de arquivo (" & vExt & ") não é permitido! Os formatos válidos são (bmp, jpg, gif e pdf).",
                   MsgBoxStyle.Exclamation Or MsgBoxStyle.OKOnly, "Brigada de Incêncio")
            Exit Sub
        End If

        Dim ff As New FileStream(vPath, FileMode.Open, FileAccess.Read)
        Dim lngFileLength As Long
        lngFileLength = ff.Length
        Dim byteData(lngFileLength - 1) As Byte
        vReturn = ff.Read(byteData, 0, lngFileLength)
        ff.Close()

        If CR77LibLogin.HSIS.BDClasse = 1 Then

            If vExt <> "pdf" Then
                If lngFileLength > 64000 Then
                    MsgBox6("O arquivo é muito grande para ser adicionado!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OKOnly,
                           "Brigada de Incêncio")
                    Exit Sub
                End If
            End If

        End If

        Dim vChaveAnexo As String
        ' The key has the form company_branch_brigade_dd/mm/yyyy_S_sequence, which keeps drill
        ' keys apart from meeting keys with the same date and number.
        vChaveAnexo = CR77LibLogin.HSIS.CodEmpresa & "_" & iNroFilial & "_" & txCodBrigada.Text & "_" & Format6((mskDtSimulado.FormattedText), "DD/MM/YYYY", 0, 0) & "_S_" & pMontaSeqAnexo((mskDtSimulado.FormattedText), "S", Val(txtNroSimulado.Text))

        'Insere os dados no Banco.
        Dim oCmd As New ADODB.Command
        With oCmd
            .let_ActiveConnection(CR77LibLogin.HSIS.BDConexao)
            .CommandText = "INSERT INTO SAU_BRGDI_ANEXO (ChavePrincipal,CodEmpresa,NroFilial,CodBrigada,DataReuniao,NroReuSimu,TelaOrigem,Sequencial,NomeArquivo,ExtArquivo) VALUES(?,?,?,?,?,?,?,?,?,?)"
            .CommandType = 1
            Dim p1 As ADODB.Parameter
            p1 = .CreateParameter("vChavao", 200, 1, 50)
            p1.Value = vChaveAnexo
            .Parameters.Append(p1)
            Dim p2 As ADODB.Parameter
            p2 = .CreateParameter("vcodEmpresa", 200, 1, 3)
            p2.Value = CR77LibLogin.HSIS.CodEmpresa
            .Parameters.Append(p2)
            Dim p3 As ADODB.Parameter
            p3 = .CreateParameter("vNroFilial", 2, 1)
            p3.Value = iNroFilial
            .Parameters.Append(p3)
            Dim p4 As ADODB.Parameter
            p4 = .CreateParameter("vCodBrigada", 200, 1, 8)
            p4.Value = txCodBrigada.Text
            .Parameters.Append(p4)
            Dim p5 As ADODB.Parameter
            p5 = .CreateParameter("vDataReuniao", 7, 1)
            p5.Value = Format6(mskDtSimulado.FormattedText, "DD/MM/YYYY", 0, 0)
            .Parameters.Append(p5)
            Dim p6 As ADODB.Parameter
            p6 = .CreateParameter("vNroReuSimu", 2, 1)
            ' The drill number goes into the same NroReuSimu column used for meeting numbers;
            ' TelaOrigem tells them apart.
            p6.Value = Val(txtNroSimulado.Text)
            .Parameters.Append(p6)
            Dim p7 As ADODB.Parameter
            p7 = .CreateParameter("vTelaOrigem", 200, 1, 1)
            p7.Value = "S"
            .Parameters.Append(p7)
            Dim p8 As ADODB.Parameter
            p8 = .CreateParameter("vSequencial", 2, 1)
            p8.Value = pMontaSeqAnexo((mskDtSimulado.FormattedText), "S", Val(txtNroSimulado.Text))
            .Parameters.Append(p8)
            Dim p9 As ADODB.Parameter
            p9 = .CreateParameter("vNomeArquivo", 200, 1, 30)
            p9.Value = VB.Left(vArquivo, 30)
            .Parameters.Append(p9)
            Dim p10 As ADODB.Parameter
            p10 = .CreateParameter("vExtArquivo", 200, 1, 10)
            p10.Value = vExt
            .Parameters.Append(p10)

            .Execute()

        End With

        oCmd = New ADODB.Command
        With oCmd
            .let_ActiveConnection(CR77LibLogin.HSIS.BDConexao)
            .CommandText = "INSERT INTO SAU_BRGDI_ARQUIVO (ChavePrincipal,Arquivo) VALUES(?,?)"
            .CommandType = 1
            Dim p1 As ADODB.Parameter
            p1 = .CreateParameter("vChavao", 200, 1, 50)
            p1.Value = vChaveAnexo
            .Parameters.Append(p1)
            Dim p2 As ADODB.Parameter
            p2 = .CreateParameter("vArquivo", 205, 1, lngFileLength + 100)
            p2.AppendChunk(byteData)
            .Parameters.Append(p2)

            .Execute()

        End With

        ' The drill attachment list is reloaded only after both inserts succeed.
        pCarregaLstAnexoSimulado()

SaidaSub2:
        oCmd = Nothing
        Exit Sub

TrataErro2:
        If Err.Number = 32755 Then Resume SaidaSub2

        vReturn = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), False, "Sub: CmdBusca_Click")
        If vReturn = 5 Then
            Resume Next
        End If

        Resume SaidaSub2

    End Sub

    ''' <summary>
    ''' Opens the minutes form modally for the current meeting. The meeting number is read from
    ''' column 3 of the selected grid row, not from lblReuOrd.Tag.
    ''' </summary>
    Private Sub cmdAtaReu_Click() Handles cmdAtaReu.Click
        Dim f77BRGDI_Ata As New f77BRGDI_Ata

        With f77BRGDI_Ata
            .CR_BRGDI_CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CR_BRGDI_NroFilial = iNroFilial
            .CR_BRGDI_CodBrigada = txCodBrigada.Text
            .CR_BRGDI_DataReuniao = Format6((mskDtReuOrd.FormattedText), "DD/MM/YYYY", 0, 0)
            .CR_BRGDI_NroReuniao = CShort(Val(grdReunioes.TextMatrix(grdReunioes.Row, 3)))
            .CR_BRGDI_DescricaoReuniao = lblReuOrd.Caption
            ' The type is 0 when the first option button is selected and 1 otherwise.
            If optTpReu(0).Value Then
                .CR_BRGDI_TipoReuniao = 0
            Else
                .CR_BRGDI_TipoReuniao = 1
            End If

            .Show(1, Nothing)

        End With

    End Sub

    Private Sub cmdDescAtaSimulado_Click() Handles cmdDescAtaSimulado.Click
        Dim f77BRGDI_Simulado As New f77BRGDI_Simulado

        Dim vDescricao As String
        ' Snapshot of P_DescricaoSimulado taken before the modal form opens, so a change made
        ' while it was shown can be detected.
        vDescricao = P_DescricaoSimulado

        With f77BRGDI_Simulado
            .CR_BRGDI_CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CR_BRGDI_NroFilial = iNroFilial
            .CR_BRGDI_CodBrigada = txCodBrigada.Text
            .CR_BRGDI_DataSimulado = Format6((mskDtSimulado.FormattedText), "DD/MM/YYYY", 0, 0)
            .CR_BRGDI_NroSimulado = CShort(Val(txtNroSimulado.Text))
            .CR_BRGDI_DescricaoSimulado = txtDescSimulado.Text

            .Show(1, Nothing)

        End With

        ' A differing value marks the drill tab (7) as changed and offers to save.
        If P_DescricaoSimulado <> vDescricao Then

            vAbaAtiva = 7
            vMudouSimulado = True

            If MsgBox6("O texto da Descrição não está salvo, deseja salvar agora?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Brigada de Incêndio - Simulado") = MsgBoxResult.Yes Then
                ' "Yes" puts the toolbar into the given state and clicks its save-without-leaving
                ' button.
                CRTBAR1.CR_SetBarra("2022202")
                CRTBAR1.CR_ClicaBotao(CR77LibLoginEnums.enumBotoesTB.iGRAVAR_SEM_IR)
            Else

                'Força sair da barra de edição
                If Not lfLoading Then
                    ' "No" sets the toolbar back out of edit mode, except while lfLoading is set.
                    CRTBAR1.CR_SetBarra("2021102")
                End If

            End If

        End If

    End Sub

    Private Sub cmdExportaAnexoSimu_Click() Handles cmdExportaAnexoSimu.Click
        Dim vPath As String = ""
        Dim vExt As String = ""
        Dim vArquivo As String = ""
        Dim vFile As Short
        Dim vSeq As Short
        Dim vArquivoArr() As Byte
        Dim vSql As String = ""
        Dim rsBusca As ADODB.Recordset

        On Error GoTo TrataErro

        ' List entries start with a two-digit sequence and carry the file name from the fourth
        ' character on. For "03 planta.pdf", the dialog suggests "planta.pdf" and sequence 3 is
        ' used below.
        If lstSimuladoAnexos(0).ListCount > 0 Then
            With CR77LibConfig.oCmdDialog
                .CancelError = True
                .DialogTitle = "Selecione o arquivo de origem"
                .Filter = "(*.bmp;*.gif;*.jpg;*.jpeg;*.pdf)|*.bmp;*.gif;*.jpg;*.jpeg;*.pdf"
                .FileName = Mid(lstSimuladoAnexos(0).Text, 4, 200)
                .Action = 1 'Open
                vPath = LCase(.FileName)
                vArquivo = LCase(VB.Left(.FileTitle, InStr(.FileTitle & ".", ".") - 1))
                vExt = LCase(Mid(vPath, InStr(vPath, ".") + 1))
            End With
        End If

        ' The file number is reserved before the query so the error handler always has a value to
        ' close.
        vFile = FreeFile6(0)

        vSql = ""
        vSql = vSql & " SELECT ARQ.arquivo FROM sau_brgdi_anexo ANEXO "
        vSql = vSql & " INNER JOIN SAU_BRGDI_ARQUIVO ARQ ON ARQ.ChavePrincipal = ANEXO.ChavePrincipal"
        ' The sequence, branch, date and drill number are concatenated into the SQL. Only company
        ' and brigade are bound, filling the two ? markers in the order they appear.
        vSql = vSql & " WHERE ANEXO.sequencial = " & Val(VB.Left(lstSimuladoAnexos(0).Text, 2))
        vSql = vSql & " AND ANEXO.CodEmpresa = ?"
        vSql = vSql & " AND ANEXO.NroFilial = " & iNroFilial
        vSql = vSql & " AND ANEXO.CodBrigada = ?"
        ' CR_fFormatData renders the date as a literal suited to the database class in BDClasse.
        vSql = vSql & " AND ANEXO.DataReuniao = " & CR77Lib.oLib.CR_fFormatData(mskDtSimulado.FormattedText, CR77LibLogin.HSIS.BDClasse)
        vSql = vSql & " AND ANEXO.NroReuSimu = " & Val(txtNroSimulado.Text)
        vSql = vSql & " AND ANEXO.TelaOrigem = 'S'"

        Dim oCmd As New ADODB.Command
        With oCmd
            .let_ActiveConnection(CR77LibLogin.HSIS.BDConexao)
            .CommandText = vSql
            .CommandType = 1
            Dim p1 As ADODB.Parameter
            p1 = .CreateParameter("vcodEmpresa", 200, 1, 3)
            p1.Value = CR77LibLogin.HSIS.CodEmpresa
            .Parameters.Append(p1)
            Dim p2 As ADODB.Parameter
            p2 = .CreateParameter("vCodBrigada", 200, 1, 8)
            p2.Value = txCodBrigada.Text
            .Parameters.Append(p2)

            rsBusca = .Execute()
        End With

        ' When no stored file matches, the handler exits without a message.
        If rsBusca.EOF Then rsBusca.Close() : Exit Sub


        ' The blob field is copied into a byte array before the recordset is closed.
        vArquivoArr = VB6Support.CloneArray6(rsBusca.Fields(0).Value)
        rsBusca.Close()

        ' In Binary mode, writing a shorter array over an existing file would leave its old
        ' trailing bytes in place, so any existing file at the path is deleted first.
        System.IO.File.Delete(vPath)
        FileOpen6(vFile, (vPath), OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)

        FilePut6(vFile, vArquivoArr, -1, False, False)

        FileClose6(vFile)

        MsgBox6("Arquivo (" & vPath & ") criado com sucesso!", MsgBoxStyle.Information Or MsgBoxStyle.OKOnly,
               "Brigada de Incêndio")

SaidaSub:


        Exit Sub

TrataErro:
        ' Any error, including a cancelled dialog, closes the reserved file number and exits
        ' without a message.
        FileClose6(vFile)
        Resume SaidaSub

    End Sub

End Class
