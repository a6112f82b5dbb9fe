' Stand-in for the module-level members of CR77Lib (maker's common library): the privilege gate,
' the shared-table company codes of the current company (P_Emp*), report file names, help
' context, lotação code formatting, restriction formulas, address lookup, shared constants.
' Privilege strings: 4 characters, one per operation, "1" = allowed: 1 read, 2 write (include,
' edit, save), 3 delete, 4 print; "0000" = none. Level-0 users pass every check.
Imports System.IO

Namespace CR77Lib

    Public Module CR77LibGlobal

        Public Const SHORTZERO As Short = 0
        Public Const SHORTONE As Short = 1
        Public Const SHORTSIXTEEN As Short = 16
        Public Const CR_OK As Integer = 0
        ' Retorno of the data objects when the operation went through.
        Public Const BDERROR_NONE As Integer = 0
        ' Registry roots for oRegistry.CR_HKEY (the values of CRRegMgr80.crEnumTipoHKEY).
        Public Const crHKEY_CURRENT_USER As Integer = CRRegMgr80.crEnumTipoHKEY.crHKEY_CURRENT_USER
        Public Const HKEY_LOCAL_MACHINE As Integer = CRRegMgr80.crEnumTipoHKEY.HKEY_LOCAL_MACHINE

        ' CRTBAR button numbers of the record buttons (Inclui, Salva, Exclui, Cancela, Edita).
        Public Const PRT_BOTAO_NOVO As Integer = 3
        Public Const PRT_BOTAO_CONFIRMA_EDICAO As Integer = 6
        Public Const PRT_BOTAO_EXCLUI As Integer = 5
        Public Const PRT_BOTAO_CANCELA_EDICAO As Integer = 7
        Public Const PRT_BOTAO_EDITA As Integer = 4

        ' Codes of the shared tables for the current company (EMPRESA_DESCRITOR), set when the
        ' company is chosen (CR_f77IniciaEmpresa).
        Public P_EmpExMed As String = ""
        Public P_EmpLotac As String = ""
        Public P_EmpCargo As String = ""
        Public P_EmpEquip As String = ""
        Public P_EmpCurso As String = ""
        Public P_EmpCCusto As String = ""
        Public P_EmpTabSalar As String = ""
        Public P_EmpPrest As String = ""
        Public P_EmpPlnContbl As String = ""
        Public P_EmpRubrica As String = ""
        Public P_EmpTpFolha As String = ""
        Public P_EmpHorar As String = ""
        Public P_EmpBenef As String = ""
        ' Registration numbering of the company: 1 automatic (one sequence for the company),
        ' otherwise per branch.
        Public P_InsNumMatr As Integer = 1
        Public P_LatPartAtingida As Integer
        ' Count of long runs in progress; the inactivity lock waits while it is above 0.
        Public I_ProcGeracaoAtivo As Integer
        ' Last date picked in the calendar.
        Public I_dArgRet As Object

        Private ReadOnly mHelpIds As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)

        ' Privilege check before an operation. Tipo: 1 read, 2 write, 3 delete, 4 print.
        ' Silencioso 0 tells the user when the operation is refused; 1 checks quietly.
        Public Function CR_f76ChecaUsrPriv(Privilegio As String, Tipo As Integer, Silencioso As Integer) As Boolean
            If CR77LibLogin.HSIS.UsrNivel = 0 Then Return True
            Dim iPos As Integer = Tipo
            If iPos < 1 Then iPos = 1
            If iPos > 4 Then iPos = 2
            Dim s As String = If(Privilegio, "")
            Dim bPode As Boolean = s.Length >= iPos AndAlso s(iPos - 1) = "1"c
            If Not bPode AndAlso Silencioso = 0 Then
                CRStubs.DialogAnswers.Mostra("Usuário sem privilégio para esta operação!", MsgBoxStyle.Critical, "Privilégio")
            End If
            Return bPode
        End Function

        ' The user's privilege string for a resource of a module: "1111" at level 0, the stored
        ' individual privilege, or "0000" when there is none.
        Public Function CR_f76BuscaPrivilegios(NroModulo As Integer, CodRecurso As String, Tipo As Integer) As String
            If CR77LibLogin.HSIS.UsrNivel = 0 Then Return "1111"
            Dim s As String = CRStubs.BD.Texto("SELECT Privilegio FROM SIS_USUARIO_PRIVILEGIO WHERE NroModulo = ? AND CodUsuario = ? AND CodRecurso = ?",
                                               NroModulo, UCase(CR77LibLogin.HSIS.UsrNome), CodRecurso)
            If s = "" Then Return "0000"
            Return s
        End Function

        ' The help context of a form that has none of its own: one number per form name, kept
        ' for the session.
        Public Sub setaHelpContextID(Formulario As Object)
            If CInt(Formulario.HelpContextID) <> 0 Then Exit Sub
            Dim sNome As String = CStr(Formulario.Name)
            Dim iId As Integer
            If Not mHelpIds.TryGetValue(sNome, iId) Then
                iId = CR77LibLogin.HSIS.NroModulo * 10000000 + mHelpIds.Count + 1
                mHelpIds(sNome) = iId
            End If
            Formulario.HelpContextID = iId
        End Sub

        ' Full name of an external report file ("roaadq" → <report folder>/roaadq.rpt).
        Public Function CR_f76MontaNomeExterno(Nome As String, Optional Customizado As Boolean = False, Optional Tipo As Integer = 0) As String
            Dim sNome As String = Nome
            If Path.GetExtension(sNome) = "" Then sNome &= ".rpt"
            Return Path.Combine(CRStubs.StubSettings.PastaRelatorios, sNome)
        End Function

        Public Function f77ExisteColunaTabela(Tabela As String, Coluna As String) As Boolean
            Return oModObj.CR_f77ExisteColunaTabela(Tabela, Coluna)
        End Function

        ' The typed characters of a masked box (oModObj.GetTextBoxValue).
        Public Function GetTextBoxValue(Caixa As Object) As String
            Return oModObj.GetTextBoxValue(Caixa)
        End Function

        Public Sub CR_sResetProgresso()
            oProgresso.CR_Termina()
        End Sub

        ' Fills P_IA.Denom with the description of the absence type; -1 when the type is unknown.
        Public Function CR_fGetTipoAfastam(TipoAfastamento As String, ByRef TipoAfast As Object) As Integer
            Dim rs As ADODB.Recordset = CRStubs.BD.Consulta("SELECT tafDenominacao FROM TIPO_AFASTAMENTO WHERE tafTipoAfastamento = ?", Trim(TipoAfastamento))
            Dim iRet As Integer = -1
            If Not rs.EOF Then
                TipoAfast.Denom = CRStubs.BD.Campo(rs, "tafDenominacao")
                iRet = 0
            End If
            rs.Close()
            Return iRet
        End Function

        ' Report selection formula limiting the rows to the branches (or lotações) of the
        ' user's profiles; "" for level 0 or company-wide restriction (0).
        Public Function CR_GetSqlRelRestricao(CodEmpresa As String, CampoFilial As String, CampoLotacao As String, TipoRestricao As Integer) As String
            If CR77LibLogin.HSIS.UsrNivel = 0 OrElse TipoRestricao <= 0 Then Return ""
            Dim sUsr As String = UCase(CR77LibLogin.HSIS.UsrNome)
            Dim lItens As New List(Of String)
            Dim rs As ADODB.Recordset
            If TipoRestricao = 1 Then
                rs = CRStubs.BD.Consulta("SELECT DISTINCT F.NroFilial FROM SIS_PERFIL_FILIAL F, SIS_USUARIO_PERFIL U " &
                                         "WHERE U.CodUsuario = ? AND F.CodPerfil = U.CodPerfil AND F.CodEmpresa = ?", sUsr, CodEmpresa)
                Do While Not rs.EOF
                    lItens.Add(CRStubs.BD.Campo(rs, "NroFilial"))
                    rs.MoveNext()
                Loop
                rs.Close()
                If lItens.Count = 0 Then lItens.Add("-1")
                Return " AND (" & CampoFilial & " in [" & String.Join(",", lItens) & "])"
            End If
            rs = CRStubs.BD.Consulta("SELECT DISTINCT L.CodLotacao FROM SIS_PERFIL_LOTACAO L, SIS_USUARIO_PERFIL U " &
                                     "WHERE U.CodUsuario = ? AND L.CodPerfil = U.CodPerfil AND L.CodEmpresa = ?", sUsr, CodEmpresa)
            Do While Not rs.EOF
                lItens.Add("""" & CRStubs.BD.Campo(rs, "CodLotacao").Replace("""", """""") & """")
                rs.MoveNext()
            Loop
            rs.Close()
            If lItens.Count = 0 Then lItens.Add("""""")
            Return " AND (" & CampoLotacao & " startswith [" & String.Join(",", lItens) & "])"
        End Function

        ' Address of a CEP (SIS_CEP) into I_LogrCep; False when the CEP is not known.
        Public Function CR_f77BuscaLogradouro(Rua As String, CEP As Object, Logradouro As I_LogrCepClasse) As Boolean
            Dim sCep As String = New String(CStr(If(CEP, "")).Where(Function(c) Char.IsDigit(c)).ToArray())
            If sCep = "" Then Return False
            Dim rs As ADODB.Recordset = CRStubs.BD.Consulta("SELECT TpLogr, NoLogr, Bairro, Cidade, UnidFed, CodMun FROM SIS_CEP WHERE CEP = ?", sCep)
            Dim bAchou As Boolean = Not rs.EOF
            If bAchou Then
                Logradouro.Preenche(CRStubs.BD.Campo(rs, "TpLogr"), CRStubs.BD.Campo(rs, "NoLogr"), CRStubs.BD.Campo(rs, "Bairro"),
                                    CRStubs.BD.Campo(rs, "Cidade"), CRStubs.BD.Campo(rs, "UnidFed"), CRStubs.BD.Campo(rs, "CodMun"))
            End If
            rs.Close()
            Return bAchou
        End Function

        ' Short notices after an operation (1: done).
        Public Sub CR_sExibeMsg(Codigo As Integer, Complemento As String)
            Dim s As String = If(Codigo = 1, "Operação realizada com sucesso!", oErrClasse.Texto(Codigo))
            If Trim(Complemento) <> "" Then s &= vbCrLf & Complemento
            CRStubs.DialogAnswers.Mostra(s, MsgBoxStyle.Information, "Aviso")
        End Sub

        ' Shows a run-time error (the Err object) and where it happened.
        Public Sub CR_s77ExibeMsg(Erro As ErrObject, Onde As String)
            oErr.CR_ExibeErros(Erro.Number, Erro.Description, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, Onde, 0)
        End Sub

        ' The job function of a lotação/cargo of a branch (SAU_LOTACAO_CARGO).
        Public Function CR_fGetFuncao(CodEmpresa As String, NroFilial As Integer, CodLotacao As String, CodCargo As String, CodPessoa As Integer,
                                      ByRef CodFuncao As Object, ByRef NomeFuncao As Object) As Boolean
            Dim rs As ADODB.Recordset = CRStubs.BD.Consulta(
                "SELECT slcCodFuncao, slcDenominacaoFuncao FROM SAU_LOTACAO_CARGO WHERE slcCodEmpresa = ? AND slcNroFilial = ? AND slcCodLotacao = ? AND slcCodCargo = ?",
                CodEmpresa, NroFilial, CodLotacao, CodCargo)
            Dim bAchou As Boolean = Not rs.EOF
            If bAchou Then
                CodFuncao = CRStubs.BD.Campo(rs, "slcCodFuncao")
                NomeFuncao = CRStubs.BD.Campo(rs, "slcDenominacaoFuncao")
            End If
            rs.Close()
            Return bAchou
        End Function

        ' The stand-in's passwords are SHA-256 digests, which need no key: nothing to check.
        Public Sub fVerificaChaveCripto()
        End Sub

        ' Marks the chosen row of a grid in bold (and unmarks the others).
        Public Sub CR_77SelecionaLinhaGrid(Grade As Object, Linha As Integer, Marca As Boolean)
            Dim iRow As Integer = Grade.Row
            Dim iCol As Integer = Grade.Col
            For r As Integer = CInt(Grade.FixedRows) To CInt(Grade.Rows) - 1
                Grade.Row = r
                For c As Integer = CInt(Grade.FixedCols) To CInt(Grade.Cols) - 1
                    Grade.Col = c
                    Grade.CellFontBold = Marca AndAlso r = Linha
                Next
            Next
            Grade.Row = iRow
            Grade.Col = iCol
        End Sub

        ' A lotação code ready for the lotação display format: a structured code is padded to
        ' the full length of the structure so the format fills from the left.
        Public Function CR_f76FormataCodLotacao(CodLotacao As Object, Estruturado As Object) As String
            Dim s As String = If(CodLotacao Is Nothing OrElse TypeOf CodLotacao Is DBNull, "", CStr(CodLotacao).Trim())
            If Not CBool(Estruturado) Then Return s
            Dim iTam As Integer = oModObj.CR_f76LotacaoNroPosicoes(oModObj.CR_f76LotacaoNroQuebras())
            If s.Length < iTam Then s = s.PadRight(iTam)
            Return s
        End Function

        ' Places a form at the left edge of the main window's client area (1) or centres it.
        Public Sub CR_s77SetLeftPos(Formulario As Form, Posicao As Integer)
            If Posicao = 1 Then
                Formulario.Left = 0
            Else
                CR77LibView.CR_s76CenterForm(Formulario)
            End If
        End Sub

        ' Full name of the help file beside the program.
        Public Function CR_f76SetCaminhoAjuda(Arquivo As String) As String
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Arquivo)
        End Function

        ' The help viewer is not part of the stand-ins: the user is told so.
        Public Sub CR_s77ObtemAjuda(Arquivo As String)
            CRStubs.DialogAnswers.Mostra("A ajuda não está disponível nesta instalação." & vbCrLf & Arquivo, MsgBoxStyle.Information, "Ajuda")
        End Sub

    End Module

End Namespace
