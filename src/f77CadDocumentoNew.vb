' Lets the user pick a person, see the files stored for them in each configured document folder,
' open one with its viewer program, and copy a new file into a chosen folder. The caller sets the
' CR_ properties before the form loads, and mTipoDocumento picks which values form the file-name
' key. Choosing a category fills the document-type list, and choosing a type composes a target
' path in lblLocalDoc. cmdVincula then copies the picked file to that path and lists the person's
' files again. List and combo rows keep their display text in the first 200 columns and a location
' or code from column 201, which the handlers read back with Mid.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Friend Class f77CadDocumentoNew
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Each CR_ setter only stores a field. Form_Load reads mTipoDocumento and mCodPessoa, so these
    ''' must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property CR_PessoaFisica() As Boolean
        Set(ByVal Value As Boolean)
            mPessoaFisica = Value
        End Set
    End Property

    Public WriteOnly Property CR_CadastroNormal() As Boolean
        Set(ByVal Value As Boolean)
            mCadastroNormal = Value
        End Set
    End Property

    Public WriteOnly Property CR_CodPessoa() As Integer
        Set(ByVal Value As Integer)
            mCodPessoa = Value
        End Set
    End Property
    Public WriteOnly Property CR_NroSeql() As Integer
        Set(ByVal Value As Integer)
            mNroSeqL = Value
        End Set
    End Property
    Public WriteOnly Property CR_Matricula() As Integer
        Set(ByVal Value As Integer)
            mMatricula = Value
        End Set
    End Property
    Public WriteOnly Property CR_NroFilial() As Short
        Set(ByVal Value As Short)
            mNroFilial = Value
        End Set
    End Property
    Public WriteOnly Property CR_TipoDocumento() As Short
        Set(ByVal Value As Short)
            mTipoDocumento = Value
        End Set
    End Property
    Public WriteOnly Property CR_TipoPessoa() As String
        Set(ByVal Value As String)
            mTipoPessoa = Value
        End Set
    End Property

    Public WriteOnly Property CR_CodAgrupMatr() As String
        Set(ByVal Value As String)
            mCodAgrupMatr = Value
        End Set
    End Property
    Public WriteOnly Property CR_NomePessoa() As String
        Set(ByVal Value As String)
            mNomePessoa = Value
        End Set
    End Property
    Public WriteOnly Property CR_CodExame() As String
        Set(ByVal Value As String)
            mCodExame = Value
        End Set
    End Property
    Public WriteOnly Property CR_DataExame() As String
        Set(ByVal Value As String)
            mDataExame = Value
        End Set
    End Property

    Dim mPessoaFisica As Boolean
    Dim mCadastroNormal As Boolean
    Dim mCodPessoa As Integer
    Dim mMatricula As Integer
    Dim mNomePessoa As String = ""
    Dim mCandidato As Short
    'Inibe campos se historico de funcionario
    Dim mTipoPessoa As String = ""
    Dim mNroFilial As Short
    Dim mCodAgrupMatr As String = ""
    Dim mNroSeqL As Short
    Dim mDataExame As String = ""
    Dim mCodExame As String = ""
    ''' <summary>
    ''' Picks the file-name key and the privilege indicator. 1 gives CodPessoa_Matricula_NroSeqL, 2
    ''' gives CodPessoa_Matricula_CodExame_DataExame, and 3 gives CodPessoa_Matricula. Any other
    ''' value leaves the key empty.
    ''' </summary>
    Dim mTipoDocumento As Short
    Dim lsUsrPrivInd As String = ""
    Dim fLoading As Boolean
    Dim oDCDet As o77DocColabDetalhe = New o77DocColabDetalhe
    Dim oDCPar As o77DocColabParametros = New o77DocColabParametros
    Dim sCodGrupo As String = ""
    Dim sCodDocumento As String = ""
    Dim sCodIdentificacao As String = ""
    Dim sNomeExterno As String = ""
    ''' <summary>
    ''' sArqDoc and sPrgDoc are the file and the program that the EDITA toolbar action launches.
    ''' </summary>
    Dim sArqDoc As String = ""
    Dim sPrgDoc As String = ""
    Dim sIdPess As String = ""
    Dim vtTpArq() As String
    Dim vtPrgVis() As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Refuses the unload while toolbar button 6 is active, the same test that Form_QueryUnload
    ''' uses.
    ''' </summary>
    Public Sub CR_Unload(ByRef Autorizado As Boolean)

        If CRTBAR1.CR_BotaoAtivo(6) Then
            Autorizado = False
        Else
            Autorizado = True
        End If
    End Sub

    Private Sub cboTpDoc_Click() Handles cboTpDoc.Click

        lblLocalDoc.Caption = ""

        ' The group code is taken from columns 201–210 of the category text, and its quotes are
        ' doubled so the code stays one SQL literal.
        CR77Lib.oModObj.CR_f77pCarregaCboGenerica("DOCUMENTO_DETALHE", "DENOMINACAO", "", "CODDOCUMENTO", "CODGRUPO = '" & Replace(VB.Mid(cboTpDoc.Text, 201, 10), "'", "''") & "'", True, "DENOMINACAO", lstDenomDocumento, False)
    End Sub

    Private Sub cmdAbre_Click() Handles cmdAbre.Click
        On Error GoTo L_Erro

        ' A blank caption means no openable file was selected.
        If Trim(lbldoc.Caption) = "" Then Exit Sub

        ' lstDocsColab_Click starts the caption with a space when no viewer program was found. In
        ' that case the bare path goes to ShellExecute "open". Otherwise the caption is "program
        ' path" and is run with Shell. Any error is ignored.
        If VB.Left(lbldoc.Caption, 1) = " " Then
            O_Main.ShellExecute(Me.hWnd, "open", Trim(lbldoc.Caption), vbNullString, vbNullString, 1)
        Else
            Call Microsoft.VisualBasic.Shell(Trim(lbldoc.Caption) & "", AppWinStyle.MinimizedFocus)
        End If
L_Sai:
        Exit Sub

L_Erro:
        Resume L_Sai
    End Sub
    Private Sub cmdVincula_Click() Handles cmdVincula.Click


        Dim sArquivo As String = ""
        Dim sExtensao As String = ""
        Dim sNomeArq As String = ""
        Dim sDiretorioArq As String = ""


        On Error GoTo L_cmdVincula_Click_ERR

        ' A category and a document type must both be chosen, since lblLocalDoc only holds a
        ' target path after a type is clicked.
        If cboTpDoc.ListIndex = -1 Then
            VB6Methods.MsgBox6("Selecione a Categoria do Documento!", MsgBoxStyle.Information, Nothing)
            cboTpDoc.SetFocus()
            GoTo L_cmdVincula_Click_NEXT
        End If
        If lstDenomDocumento.SelCount = 0 Then
            VB6Methods.MsgBox6("Selecione o Tipo do Documento!", MsgBoxStyle.Information, Nothing)
            lstDenomDocumento.SetFocus()
            GoTo L_cmdVincula_Click_NEXT
        End If

        With CR77LibConfig.oCmdDialog
            .DialogTitle = "Salvar arquivo de Exportação Como"
            .InitDir = CR77LibLogin.HSIS.DiretorioTemp
            .CancelError = True
            .Filter = "(*.*) | *.*"
            .FileName = "*.*"
            ' Action 2 shows the save dialog. CancelError makes a cancel raise an error, which
            ' jumps to the exit label without copying anything.
            .Action = 2
        End With

        ' The chosen path is copied as it is (a file system that tells case apart finds it only so);
        ' the extension is upper-cased for the stored name.
        sArquivo = CR77LibConfig.oCmdDialog.FileName
        ' This takes everything after the first dot. For "C:\temp\laudo.pdf", the length is 17 and
        ' the dot is at 14, so the result is "PDF". A path with no dot returns the whole path.
        sExtensao = UCase(VB.Right(sArquivo, VB6Methods.Len6(sArquivo) - InStr(sArquivo, ".")))

        ' The target is the composed path from lblLocalDoc plus the extension, for example
        ' "...15_302_4_yyyymmdd_hhmmss.PDF".
        sDiretorioArq = lblLocalDoc.Caption & "." & sExtensao
        FileSystem.FileCopy(sArquivo, sDiretorioArq)
        VB6Methods.MsgBox6("Arquivo gerado com sucesso!", MsgBoxStyle.Information, Nothing)

        ' The key is rebuilt so the list shows the newly copied file among the others.
        If mTipoDocumento = 1 Then
            sNomeArq = mCodPessoa & "_" & mMatricula & "_" & mNroSeqL
        ElseIf mTipoDocumento = 2 Then
            sNomeArq = mCodPessoa & "_" & mMatricula & "_" & mCodExame & "_" & mDataExame
        ElseIf mTipoDocumento = 3 Then
            sNomeArq = CStr(mCodPessoa) & "_" & mMatricula
        End If
        sProcuraArquivos(sNomeArq)

        ' Clearing both selections means the next copy needs a fresh category and type, and so a
        ' fresh timestamped path.
        cboTpDoc.ListIndex = -1
        lstDenomDocumento.ListIndex = -1

L_cmdVincula_Click_NEXT:

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L_cmdVincula_Click_ERR:
        Resume L_cmdVincula_Click_NEXT
    End Sub

    ''' <summary>
    ''' Forwards the selection control's errors to the shared error display.
    ''' </summary>
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro

        Dim i As Short
        i = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)

    End Sub


    ''' <summary>
    ''' A successful selection copies the person's data and lists their files. A failed one resets
    ''' mCodPessoa and empties the list. Either way the open target and the selections are cleared,
    ''' so no stale path remains from the previous person.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        Dim sNomeArq As String = ""

        cmdAbre.Enabled = False

        If Status Then
            With CRMATR1
                mCodPessoa = .CR_oCodPessoa
                mMatricula = .CR_oMatricula
                mNomePessoa = .CR_oNomePessoa
                mNroFilial = .CR_oNroFilial
                mCodAgrupMatr = .CR_oCodAgrupMatr

                ' The control reports these flags as 1 for true. Any other value counts as false.
                If .CR_oTpPessoaCadastro = 1 Then
                    mCadastroNormal = True
                Else
                    mCadastroNormal = False
                End If
                If .CR_oTpPessoaFisica = 1 Then
                    mPessoaFisica = True
                Else
                    mPessoaFisica = False
                End If
                mTipoPessoa = .CR_oTpPessoaCodigo
                If mTipoDocumento = 1 Then
                    sNomeArq = mCodPessoa & "_" & mMatricula & "_" & mNroSeqL
                ElseIf mTipoDocumento = 2 Then
                    sNomeArq = mCodPessoa & "_" & mMatricula & "_" & mCodExame & "_" & mDataExame
                ElseIf mTipoDocumento = 3 Then
                    sNomeArq = CStr(mCodPessoa) & "_" & mMatricula
                End If
                sProcuraArquivos(sNomeArq)

            End With
        Else
            mCodPessoa = 0
            lstDocsColab.Clear()
        End If

        lbldoc.Caption = ""
        cboTpDoc.ListIndex = -1
        lstDenomDocumento.ListIndex = -1

    End Sub


    ''' <summary>
    ''' Lists, for every row of DOCUMENTO_DETALHE, the files in its Localizacao whose names start
    ''' with CodIdentificacao followed by vPesq. With an empty vPesq, every file with that prefix
    ''' matches.
    ''' </summary>
    Private Sub sProcuraArquivos(ByRef vPesq As String)

        Dim sComando As String = ""
        Dim oFiles As Recordset
        Dim sArquivoDiretorio As String = ""
        Dim sArquivoDB As String = ""
        Dim sDenomDocumento As String = ""
        Dim lsFileSpec As String = ""
        Dim Cnt As Integer

        lstDocsColab.Clear()

        sComando = sComando & "SELECT DISTINCT Localizacao, Denominacao, CodIdentificacao FROM DOCUMENTO_DETALHE "
        ' This reads all rows with no filter. DISTINCT removes duplicate location, name and prefix
        ' triples, so no folder is scanned twice for the same prefix.
        oFiles = CR77LibLogin.HSIS.BDConexao.Execute(sComando, , 0)


        If oFiles.EOF = False Then
            Do While oFiles.EOF = False
                Cnt = 0
                sArquivoDiretorio = oFiles.Fields("Localizacao").Value
                lsFileSpec = oFiles.Fields("CodIdentificacao").Value
                sDenomDocumento = " - " & VB6Methods.StrConv6(oFiles.Fields("Denominacao").Value, VBLibrary.VBA.VbStrConv.vbProperCase, 0)

                lsFileSpec = lsFileSpec & vPesq & "*.*"
                sArquivoDB = VB6Methods.Dir6(sArquivoDiretorio & lsFileSpec, FileAttribute.Normal) ' Recupera a primeira entrada
                ' Loop através do diretorio.
                Do While sArquivoDB <> ""
                    ' A " - Denominacao" header is added only before the first match, so types
                    ' with no files show nothing.
                    If Cnt = 0 Then
                        lstDocsColab.AddItem(sDenomDocumento, -1)
                    End If
                    sArquivoDB = Space(8) & sArquivoDB
                    ' The name is padded to 200 columns so the location starts at column 201. For
                    ' example, "a.pdf" becomes 8 spaces plus 5 characters, then 187 spaces. Proper
                    ' case is applied to the whole row, location included.
                    sArquivoDB = sArquivoDB & Space(200 - VB6Methods.Len6(sArquivoDB)) & oFiles.Fields("Localizacao").Value
                    lstDocsColab.AddItem(CStr(VB6Methods.StrConv6(sArquivoDB, VBLibrary.VBA.VbStrConv.vbProperCase, 0)), -1)
                    Cnt = Cnt + 1
                    sArquivoDB = VB6Methods.Dir6() ' Pega a próxima entrada.
                Loop
                ' A single-space row separates groups. Like the headers, it is rejected as an open
                ' target in lstDocsColab_Click.
                If Cnt <> 0 Then
                    lstDocsColab.AddItem(" ", -1)
                End If
                oFiles.MoveNext()
            Loop
        End If

    End Sub
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo L_ERR


        ' EDITA quotes both the program and the file so paths with spaces stay single arguments.
        ' The window opens without taking focus, and the returned id is not used.
        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "EDITA"
                CRTBAR1.CR_SetBarra("0")

                Dim OK As Short = Shell("""" & sPrgDoc & """ """ & sArqDoc & """", AppWinStyle.NormalNoFocus)

            Case "CANCELA"
                CRTBAR1.CR_SetBarra("0")

        End Select

L_SAI:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L_ERR:
        Dim i As Short
        i = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L_SAI

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        Me.Icon = CType(CR77LibView.FMDI, VBLibrary.VB6Form).Icon

        ' Both data objects get the login connection and database type before any lookup runs.
        CR77LibLogin.SetaConexao(oDCDet.BD)
        oDCDet.TipoBanco = CR77LibLogin.HSIS.BDClasse

        CR77LibLogin.SetaConexao(oDCPar.BD)
        oDCPar.TipoBanco = CR77LibLogin.HSIS.BDClasse

        With CRLibMatric.MATRIC
            ' Candidate mode follows the login setting. The other options set a normal register,
            ' filtered person and status, and allow selection.
            .Candidato = CShort(If(CR77LibLogin.HSIS.IndCandidato, 1, 0))
            .Cadastro = CRSelMat80.crEnumTipoCadastro.tpStrNormal
            .Pessoa = CRSelMat80.crEnumTipoPessoa.tpFiltro
            .Situacao = CRSelMat80.crEnumUltimaSituacao.tpFiltro
            .PermiteSelecao = True
        End With

        CRLibMatric.CR_fStartMATRIC(CRMATR1)

        If Not CR77LibLogin.HSIS.IndCandidato Then
            Me.HelpContextID = 0
        Else
            Me.HelpContextID = 0
        End If

        CR77Lib.oModObj.CR_f77pCarregaCboGenerica("DOCUMENTO_GRUPO", "DENOMINACAO", "", "CODGRUPO", "", True, "DENOMINACAO", cboTpDoc, False)

        ' The privilege indicator follows the same three document types as the file-name key.
        If mTipoDocumento = 1 Then
            lsUsrPrivInd = O_SAU.O_Priv.CadTrNRs
        ElseIf mTipoDocumento = 2 Then
            lsUsrPrivInd = O_SAU.O_Priv.ExMedIndiv
        ElseIf mTipoDocumento = 3 Then
            lsUsrPrivInd = O_SAU.O_Priv.EqipIndiv
        End If

        ' This preselects the person passed in through CR_CodPessoa.
        CRMATR1.CR_SetPessoa(mCodPessoa)

        CRTBAR1.CR_SetBarra("0")

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        On Error Resume Next

        ' This runs only while button 6 is active. A Yes answer cancels the close and clicks
        ' button 6 instead.
        If CRTBAR1.CR_BotaoAtivo(6) Then
            If CR77Lib.oErr.CR_Msg(1, 36, "Saída") = DialogResult.Yes Then
                Cancel = -1
                CRTBAR1.CR_ClicaBotao(6)
            End If
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Each selected row is split into its name (first 199 columns, trimmed of the 8-space indent)
    ''' and its folder (from column 201). The viewer for its extension is looked up in
    ''' DOCUMENTO_PARAMETROS.
    ''' </summary>
    Private Sub lstDocsColab_Click() Handles lstDocsColab.Click
        Dim sArquivo As String = ""
        Dim Cont As Integer
        Dim sLocal As String = ""
        Dim sExtensao As String = ""

        cmdAbre.Enabled = False

        If lstDocsColab.SelCount > 0 Then
            ' Percorre toda a lista para encontrar os itens selecionados
            Dim stop_i As Integer = lstDocsColab.ListCount - 1
            Cont = 0
            Do While Cont <= stop_i
                ' Verifica se o item esta selecionado
                If lstDocsColab.Selected(Cont) = True Then

                    sArquivo = Trim(VB.Left(lstDocsColab.List(Cont), 199))
                    sLocal = VB.Mid(lstDocsColab.List(Cont), 201, 100)
                    ' The list shows the name in proper case; the file in the folder is taken by
                    ' that name whatever its case.
                    If System.IO.Directory.Exists(sLocal) Then sArquivo = If(System.IO.Directory.GetFiles(sLocal).Select(AddressOf System.IO.Path.GetFileName).FirstOrDefault(Function(s) String.Equals(s, sArquivo, StringComparison.OrdinalIgnoreCase)), sArquivo)
                    ' The raw extension after the first dot is used, without upper-casing, as
                    ' TipoArquivo in the lookup.
                    sExtensao = VB.Right(sArquivo, VB6Methods.Len6(sArquivo) - InStr(sArquivo, "."))

                    CR77Lib.oModObj.CR_f77GetGenerica("DOCUMENTO_PARAMETROS", "programaVisualizador", "", "", "TipoArquivo = '" & Replace(sExtensao, "'", "''") & "'", False, "programaVisualizador", lbldoc.Text)

                    ' If the lookup left a program in lbldoc, the caption becomes "program
                    ' folder+name". Otherwise it begins with a space.
                    lbldoc.Caption = lbldoc.Caption & " " & sLocal & sArquivo

                    ' Header rows give a caption starting with " - " and are rejected, which also
                    ' leaves cmdAbre disabled.
                    If VB.Left(lbldoc.Caption, 3) = " - " Or VB.Left(lbldoc.Caption, 3) = " " Then
                        lbldoc.Caption = ""
                        cmdAbre.Enabled = False
                    Else
                        lbldoc.Caption = lbldoc.Caption
                        cmdAbre.Enabled = True
                    End If
                End If
                Cont = Cont + 1
            Loop
        End If

    End Sub


    Private Sub lstDenomDocumento_Click() Handles lstDenomDocumento.Click

        Dim Cont As Integer
        Dim sDoc As String = ""
        Dim sLocal As String = ""

        On Error GoTo L_ERR

        ' If several rows are selected, the last one wins, and its code is read from columns
        ' 201–220.
        If lstDenomDocumento.SelCount > 0 Then
            ' Percorre toda a lista para encontrar os itens selecionados
            Dim stop_i As Integer = lstDenomDocumento.ListCount - 1
            For Cont = 0 To stop_i
                ' Verifica se o item esta selecionado
                If lstDenomDocumento.Selected(Cont) = True Then
                    sDoc = VB.Mid(lstDenomDocumento.List(Cont), 201, 20)
                End If
            Next
        End If

        sLocal = ""
        ' Both lookups use lblLocalDoc as a buffer. The first value is saved in sLocal before the
        ' second overwrites it, so the two results join as folder plus prefix.
        CR77Lib.oModObj.CR_f77GetGenerica("DOCUMENTO_DETALHE", "localizacao", "", "", "CODGRUPO = '" & Replace(VB.Mid(cboTpDoc.Text, 201, 10), "'", "''") & "' AND CODDOCUMENTO = '" & Replace(sDoc, "'", "''") & "'", False, "localizacao", lblLocalDoc.Text)

        'selecione os dados para montar o caminho e nome do arquivo
        sLocal = lblLocalDoc.Caption
        CR77Lib.oModObj.CR_f77GetGenerica("DOCUMENTO_DETALHE", "codidentificacao", "", "", "CODGRUPO = '" & Replace(VB.Mid(cboTpDoc.Text, 201, 10), "'", "''") & "' AND CODDOCUMENTO = '" & Replace(sDoc, "'", "''") & "'", False, "localizacao", lblLocalDoc.Text)
        sLocal = sLocal & lblLocalDoc.Caption

        If mTipoDocumento = 1 Then
            sLocal = sLocal & mCodPessoa & "_" & mMatricula & "_" & mNroSeqL
        ElseIf mTipoDocumento = 2 Then
            sLocal = sLocal & mCodPessoa & "_" & mMatricula & "_" & mCodExame & "_" & mDataExame
        ElseIf mTipoDocumento = 3 Then
            sLocal = sLocal & CStr(mCodPessoa) & "_" & mMatricula
        End If

        ' The yyyymmdd_hhmmss suffix keeps copies of the same document type and person from
        ' overwriting each other, unless two are made within the same second.
        sLocal = sLocal & "_" & VB6Methods.Format6(Today, "yyyymmdd", 0, 0) & "_" & VB6Methods.Format6(TimeOfDay, "hhmmss", 0, 0)

        lblLocalDoc.Caption = sLocal

L_SAI:
        Exit Sub
L_ERR:
        Resume L_SAI
    End Sub

    Private Sub lstDocsColab_DblClick() Handles lstDocsColab.DblClick

        cmdAbre_Click()

    End Sub

    ''' <summary>
    ''' Forwards a double click to toolbar button 4, but only while that button is active.
    ''' </summary>
    Private Sub TWDocumento_DblClick()

        If CRTBAR1.CR_BotaoAtivo(4) Then
            CRTBAR1.CR_ClicaBotao(4)
        End If

    End Sub
End Class
