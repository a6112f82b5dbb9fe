' Stand-in for CR77Lib.oModObj (maker's common library, lookups against the database): names and
' codes of people, cargos, lotações, branches, exams and code tables; the lotação structure;
' edit masks; option and parameter reads; combo fillers. Each lookup is one parameterised query
' on the session connection; a missing row gives "" (or -1 / False where the callers test that).
' oModObj is an object ("With oModObj"); CR_f76GetDBVersao is also module-level for the caller
' that imports CR77Lib.oModObj.
Imports System.Text.RegularExpressions
Imports BD = CRStubs.BD

Namespace CR77Lib

    Public Module oModObjGlobal

        Public ReadOnly oModObj As New oModObjClasse

        Public Function CR_f76GetDBVersao() As String
            Return oModObj.CR_f76GetDBVersao()
        End Function

    End Module

    ' Edit-mask kinds of CR_fGetMascEdicao (the numbers the callers also pass as literals).
    Public Enum EstadosMascaras
        cmNumCGC = 4
        cmNumCEI = 5
        cmNumCPF = 6
        cmNumInscrEst = 7
        cmNumInscrMun = 8
        cmCodLotacao = 9
        cmNumCBO = 11
        cmCodMunIBGE = 12
        cmNumDocIdent = 13
        cmNumPIS = 14
        cmNumCAEPF = 20
    End Enum

    Public Enum TIPO_MASCARA
        MSK_CARACTERISTICA_LOTACAO = 9
        MSK_COD_MN_IBGE = 12
    End Enum

    Public Enum enumTipoMasc
        CGC_CPF = 6
        DOC_IDENT = 13
    End Enum

    Public Class oModObjClasse

        Private mRetMatricula As Integer
        Private mRetNomePessoa As String = ""

        ' Restriction of the user's data: 0 company, 1 branches, 2 lotações of the profiles.
        Public Property CR_TipoRestricao As Integer
        Public WriteOnly Property CR_CodEmpresa As String
            Set(value As String)
                CR77LibLogin.HSIS.CodEmpresa = value
            End Set
        End Property
        Public WriteOnly Property CR_NroWSAtual As Integer
            Set(value As Integer)
                mNroEstacao = value
            End Set
        End Property
        Private mNroEstacao As Integer

        ' Registration and name of the person of the last CR_fGetNomePessoa.
        Public ReadOnly Property CR_retMatricula As Integer
            Get
                Return mRetMatricula
            End Get
        End Property
        Public ReadOnly Property CR_retNomePessoa As String
            Get
                Return mRetNomePessoa
            End Get
        End Property

        Private Shared ReadOnly rxNome As New Regex("^\s*[A-Za-z_]\w*(\s*,\s*[A-Za-z_]\w*)*\s*$")

        ' Table and column names arrive as text from the callers; only plain identifiers pass.
        Private Shared Function Nome(s As String) As String
            If Not rxNome.IsMatch(If(s, "")) Then Throw New ArgumentException("Nome de tabela ou coluna inválido: " & s)
            Return s.Trim()
        End Function

        Private Shared ReadOnly Property Empresa As String
            Get
                Return CR77LibLogin.HSIS.CodEmpresa
            End Get
        End Property

        Private Shared Function DataTexto(v As Object) As String
            Dim d As Date? = oLib.LeData(v)
            If Not d.HasValue Then Return ""
            Return d.Value.ToString("dd/MM/yyyy")
        End Function

        ' ---- code tables ---------------------------------------------------------------------

        Public Function CR_fGetDescrCarac(Tabela As String, Codigo As Object) As String
            Return BD.Texto("SELECT cadDenominacao FROM " & Nome(Tabela) & " WHERE cadCodDetAssunto = ?", Trim(CStr(If(Codigo, ""))))
        End Function

        ' The secondary code of a code-table entry (its RAIS/class code, e.g. TPEQUIP 1 EPI,
        ' 2 EPC, 9 other; LOCACID place type).
        Public Function CR_fGetCodPteCarac(Tabela As String, Codigo As Object, Parte As Integer) As String
            Return BD.Texto("SELECT cadCodRAIS FROM " & Nome(Tabela) & " WHERE cadCodDetAssunto = ?", Trim(CStr(If(Codigo, ""))))
        End Function

        ' The value of a column for a code (with the caller's extra condition), e.g.
        ' ("SAU_BRGDI_CADAUX", "DescCadAux", "CodDesc", code, " AND TipoCad = '…'").
        Public Function CR_fGetNomeGenerica(Tabela As String, CampoNome As String, CampoCodigo As String, Codigo As Object, FiltroExtra As String) As String
            Return BD.Texto("SELECT " & Nome(CampoNome) & " FROM " & Nome(Tabela) & " WHERE " & Nome(CampoCodigo) & " = ?" & FiltroExtra,
                            CStr(If(Codigo, "")))
        End Function

        ' Fills a combo or list with a column of a table. A value of CampoCod100 goes at column 100
        ' of the item text and one of CampoCod201 at column 201, where the callers read it back.
        Public Sub CR_f77pCarregaCboGenerica(Tabela As String, CampoTexto As String, CampoCod100 As String, CampoCod201 As String, Filtro As String,
                                             Distinto As Boolean, Ordem As String, Controle As Object, ItemVazio As Boolean)
            Dim sCampos As String = Nome(CampoTexto)
            If CampoCod100 <> "" Then sCampos &= ", " & Nome(CampoCod100)
            If CampoCod201 <> "" Then sCampos &= ", " & Nome(CampoCod201)
            Dim sSQL As String = "SELECT " & If(Distinto, "DISTINCT ", "") & sCampos & " FROM " & Nome(Tabela)
            If Trim(Filtro) <> "" Then sSQL &= " WHERE " & Filtro
            If Trim(Ordem) <> "" Then sSQL &= " ORDER BY " & Nome(Ordem)
            Controle.Clear()
            If ItemVazio Then Controle.AddItem("")
            Dim rs As ADODB.Recordset = BD.Consulta(sSQL)
            Do While Not rs.EOF
                Dim s As String = BD.Campo(rs, CampoTexto.Trim())
                If CampoCod100 <> "" Then s = s.PadRight(99).Substring(0, 99) & BD.Campo(rs, CampoCod100.Trim())
                If CampoCod201 <> "" Then s = s.PadRight(200).Substring(0, 200) & BD.Campo(rs, CampoCod201.Trim())
                Controle.AddItem(s)
                rs.MoveNext()
            Loop
            rs.Close()
        End Sub

        ' One column of the first row that passes the caller's filter, into Destino.
        Public Sub CR_f77GetGenerica(Tabela As String, Campo As String, Campo2 As String, Campo3 As String, Filtro As String,
                                     Distinto As Boolean, Ordem As String, ByRef Destino As Object)
            Dim sSQL As String = "SELECT " & Nome(Campo) & " FROM " & Nome(Tabela)
            If Trim(Filtro) <> "" Then sSQL &= " WHERE " & Filtro
            If Trim(Ordem) <> "" Then sSQL &= " ORDER BY " & Nome(Ordem)
            Destino = BD.Texto(sSQL)
        End Sub

        ' Next number of a sequence column (MAX + 1).
        Public Function f77SequenciaGenerica(Tabela As String, Campo As String) As Integer
            Dim v As Object = BD.Escalar("SELECT MAX(" & Nome(Campo) & ") FROM " & Nome(Tabela))
            Return If(v Is Nothing, 0, CInt(v)) + 1
        End Function

        ' Runs the caller's check query; rows mean the record is still in use, which the user
        ' is told, and True is returned.
        Public Function CR_fNaoPodeExcluir(SQL As String, Descricao As String) As Boolean
            Dim rs As ADODB.Recordset = CR77LibLogin.HSIS.BDConexao.Execute(SQL)
            Dim bUsado As Boolean = Not rs.EOF
            rs.Close()
            If bUsado Then
                CRStubs.DialogAnswers.Mostra("Exclusão não permitida: o registro está em uso em " & Descricao & "!", MsgBoxStyle.Critical, "Exclusão")
            End If
            Return bUsado
        End Function

        Public Function CR_f77ExisteColunaTabela(Tabela As String, Coluna As String) As Boolean
            Return BD.Existe("SELECT 1 FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND LOWER(TABLE_NAME) = LOWER(?) AND LOWER(COLUMN_NAME) = LOWER(?)",
                             Tabela, Coluna)
        End Function

        ' ---- masks and lotação structure -----------------------------------------------------

        ' The edit mask and display format of a kind of code; 0 when found, 1 otherwise. The
        ' lotação mask (9) follows the levels of ESTRUTURA_LOTACAO.
        Public Function CR_fGetMascEdicao(Tipo As Integer, Escopo As String, ByRef Mascara As Object, ByRef Formato As Object) As Integer
            If Tipo = EstadosMascaras.cmCodLotacao AndAlso CR_f76LotacaoNroQuebras() > 0 Then
                Mascara = CR_f76LotacaoMascara()
                Formato = CR_f76LotacaoFormato()
                Return 0
            End If
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT Mascara, Formato FROM SIS_MASCARA WHERE CodMascara = ? AND Escopo = ?", Tipo, Escopo)
            Dim iRet As Integer = 1
            If Not rs.EOF Then
                Mascara = BD.Campo(rs, "Mascara")
                Formato = BD.Campo(rs, "Formato")
                iRet = 0
            End If
            rs.Close()
            Return iRet
        End Function

        Private Function Niveis() As List(Of KeyValuePair(Of String, Integer))
            Dim l As New List(Of KeyValuePair(Of String, Integer))
            If Not BD.Conectado Then Return l
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT eslLotacaoDenominacao, eslLotacaoNroPosicoes FROM ESTRUTURA_LOTACAO ORDER BY eslLotacaoNroSeql")
            Do While Not rs.EOF
                l.Add(New KeyValuePair(Of String, Integer)(BD.Campo(rs, "eslLotacaoDenominacao"), CInt(Val(BD.Campo(rs, "eslLotacaoNroPosicoes")))))
                rs.MoveNext()
            Loop
            rs.Close()
            Return l
        End Function

        Public Function CR_f76LotacaoNroQuebras() As Short
            Return CShort(Niveis().Count)
        End Function

        Public Function CR_fNroQbrLot() As Short
            Return CR_f76LotacaoNroQuebras()
        End Function

        ' Length of the lotação code up to a level (levels counted from 1).
        Public Function CR_f76LotacaoNroPosicoes(Nivel As Integer) As Short
            Dim l = Niveis()
            Dim iTotal As Integer = 0
            For i As Integer = 0 To Math.Min(Nivel, l.Count) - 1
                iTotal += l(i).Value
            Next
            Return CShort(iTotal)
        End Function

        Public Function CR_fNroPosLot(Nivel As Integer) As Short
            Return CR_f76LotacaoNroPosicoes(Nivel)
        End Function

        Public Function CR_f76LotacaoNomePosicao(Nivel As Integer) As String
            Dim l = Niveis()
            If Nivel < 1 OrElse Nivel > l.Count Then Return ""
            Return l(Nivel - 1).Key
        End Function

        ' Display format of a structured lotação code, e.g. "@@\.@@\.@@@".
        Public Function CR_f76LotacaoFormato() As String
            Return String.Join("\.", Niveis().Select(Function(n) New String("@"c, n.Value)))
        End Function

        ' Edit mask of a structured lotação code, e.g. "##\.##\.###".
        Public Function CR_f76LotacaoMascara() As String
            Return String.Join("\.", Niveis().Select(Function(n) New String("#"c, n.Value)))
        End Function

        ' ---- people ---------------------------------------------------------------------------

        Public Function CR_fGetNomePessoa(CodPessoa As Long) As String
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT mteNomeExtenso, mteNroMatrExterno FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", CInt(CodPessoa))
            mRetNomePessoa = ""
            mRetMatricula = 0
            If Not rs.EOF Then
                mRetNomePessoa = BD.Campo(rs, "mteNomeExtenso")
                mRetMatricula = CInt(Val(BD.Campo(rs, "mteNroMatrExterno")))
            End If
            rs.Close()
            Return mRetNomePessoa
        End Function

        Public Function CR_fGetMatrExterna(CodPessoa As Long) As Integer
            Return CInt(Val(BD.Texto("SELECT mteNroMatrExterno FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", CInt(CodPessoa))))
        End Function

        Public Function CR_fGetFilialPessoa(CodPessoa As Long) As Short
            Return CShort(Val(BD.Texto("SELECT mteNroFilial FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", CInt(CodPessoa))))
        End Function

        Public Function CR_fGetUltSitPessoa(CodPessoa As Long) As String
            Return BD.Texto("SELECT mteUltSituacao FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", CInt(CodPessoa))
        End Function

        ' The person of a registration (TipoBusca 1 or 3) or the check that a person code exists
        ' (TipoBusca 2), within the company, branch (0: any) and grouping (""): CodPessoa or -1.
        Public Function CR_fGetMatrOuPessoa(CodEmpresa As String, NroFilial As Integer, CodAgrupMatr As String, CodPessoa As Long,
                                            Valor As Object, TipoBusca As Integer, Situacao As Integer) As Integer
            Dim sValor As String = Trim(CStr(If(Valor, "")))
            If Not IsNumeric(sValor) Then Return -1
            Dim sSQL As String = "SELECT mteCodPessoa FROM MATRICULA_EXTERNA WHERE mteCodEmpresa = ? AND " &
                                 If(TipoBusca = CRModObj.TipoBusPessoaOuMatricula.Pessoa, "mteCodPessoa = ?", "mteNroMatrExterno = ?")
            Dim vArgs As New List(Of Object) From {CodEmpresa, CInt(Val(sValor))}
            If NroFilial > 0 Then
                sSQL &= " AND mteNroFilial = ?"
                vArgs.Add(NroFilial)
            End If
            If Trim(CodAgrupMatr) <> "" Then
                sSQL &= " AND mteCodAgrupMatr = ?"
                vArgs.Add(Trim(CodAgrupMatr))
            End If
            Dim v As Object = BD.Escalar(sSQL, vArgs.ToArray())
            If v Is Nothing Then Return -1
            Return CInt(v)
        End Function

        ' The lowest registration of the company/branch/grouping, or -1.
        Public Function CR_fGetMatrInicial(CodEmpresa As String, NroFilial As Integer, NroFilialReal As Integer, CodAgrupMatr As String,
                                           Tipo As Integer, Ativos As Boolean) As Integer
            Dim sSQL As String = "SELECT MIN(mteNroMatrExterno) FROM MATRICULA_EXTERNA WHERE mteCodEmpresa = ?"
            Dim vArgs As New List(Of Object) From {CodEmpresa}
            If NroFilial > 0 Then
                sSQL &= " AND mteNroFilial = ?"
                vArgs.Add(NroFilial)
            End If
            If Trim(CodAgrupMatr) <> "" Then
                sSQL &= " AND mteCodAgrupMatr = ?"
                vArgs.Add(Trim(CodAgrupMatr))
            End If
            Dim v As Object = BD.Escalar(sSQL, vArgs.ToArray())
            If v Is Nothing Then Return -1
            Return CInt(v)
        End Function

        ' The one registration grouping of the person types, or "" when there are several.
        Public Function CR_fUnicoAgrupMatr() As String
            If Not BD.Conectado Then Return ""
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT DISTINCT tppCodAgrupMatr FROM TIPO_PESSOA")
            Dim l As New List(Of String)
            Do While Not rs.EOF
                l.Add(BD.Campo(rs, "tppCodAgrupMatr"))
                rs.MoveNext()
            Loop
            rs.Close()
            Return If(l.Count = 1, l(0), "")
        End Function

        Public Function CR_fGetTipoPessoa(CodPessoa As Long) As String
            Return BD.Texto("SELECT pesTipoPessoa FROM PESSOA_PESS WHERE pesCodPessoa = ?", CInt(CodPessoa))
        End Function

        ' Sex of the person (PESSOA_FISICA.pfiSexo), -1 when not known.
        Public Function CR_fGetSexo(CodPessoa As Long) As Short
            Dim s As String = BD.Texto("SELECT pfiSexo FROM PESSOA_FISICA WHERE pfiCodPessoa = ?", CInt(CodPessoa))
            If s = "" Then Return -1
            Return CShort(Val(s))
        End Function

        Public Function CR_fGetDtNascim(CodPessoa As Long) As String
            Return DataTexto(BD.Escalar("SELECT pfiDataNascim FROM PESSOA_FISICA WHERE pfiCodPessoa = ?", CInt(CodPessoa)))
        End Function

        Public Function CR_fGetDtAdm(CodPessoa As Long) As String
            Return DataTexto(BD.Escalar("SELECT pfuDtInicioContrato FROM PESSOA_FUNC WHERE pfuCodPessoa = ?", CInt(CodPessoa)))
        End Function

        Public Function CR_f76GetCodCargoPessoa(CodPessoa As Long) As String
            Return BD.Texto("SELECT pffCodCargo FROM PESSOA_FIS_FUNC WHERE pffCodPessoa = ?", CInt(CodPessoa))
        End Function

        Public Function CR_fGetCodLotPessoa(CodPessoa As Long) As String
            Return BD.Texto("SELECT pfuCodLotacao FROM PESSOA_FUNC WHERE pfuCodPessoa = ?", CInt(CodPessoa))
        End Function

        Public Function CR_fGetLotacaoPessoa(CodPessoa As Long, EmpLotac As String, ByRef CodLotacao As Object, ByRef NomeLotacao As Object) As Boolean
            Dim s As String = CR_fGetCodLotPessoa(CodPessoa)
            If s = "" Then Return False
            CodLotacao = s
            NomeLotacao = CR_fGetNomeLotacao(EmpLotac, s)
            Return True
        End Function

        ' "Ativo" or "Demitido" by the dismissal date of the person.
        Public Function CR_fGetSitFuncPessoa(CodPessoa As Object) As String
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT pffDtRescisao FROM PESSOA_FIS_FUNC WHERE pffCodPessoa = ?", CInt(Val(CStr(CodPessoa))))
            Dim s As String = ""
            If Not rs.EOF Then s = If(BD.Campo(rs, "pffDtRescisao") = "", "Ativo", "Demitido")
            rs.Close()
            Return s
        End Function

        ' Registration book number of the person's latest lotação entry.
        Public Function CR_fGetNroRegistro(CodPessoa As Long) As String
            Return BD.Texto("SELECT hltNroRegistro FROM HIST_LOTACAO WHERE hltCodPessoa = ? ORDER BY hltDataEntrada DESC", CInt(CodPessoa))
        End Function

        ' A user-defined field of a person (SIS_CAMPO_USUARIO) into Valor; 0 when found, 1 else.
        Public Function CR_fGetCampoUsuario(CodPessoa As Long, NroCampo As Integer, ByRef Valor As Object) As Integer
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT Valor FROM SIS_CAMPO_USUARIO WHERE CodPessoa = ? AND NroCampo = ?", CInt(CodPessoa), NroCampo)
            Dim iRet As Integer = 1
            Valor = ""
            If Not rs.EOF Then
                Valor = BD.Campo(rs, "Valor")
                iRet = 0
            End If
            rs.Close()
            Return iRet
        End Function

        ' The situation code of the person on a date (SITUACAO_PESSOA; callers describe it with the
        ' SITUACAO code table); "" when none is recorded.
        Public Function CR_f77GetSitPessoa(CodPessoa As Long, DataIni As Object, DataFim As Object, ByRef Matricula As Object,
                                           ByRef Aux As Object, ByRef SitAfast As Object) As String
            Dim dIni As Date? = oLib.LeData(DataIni)
            Dim dFim As Date? = oLib.LeData(DataFim)
            If Not dIni.HasValue Then dIni = Today
            If Not dFim.HasValue Then dFim = dIni
            Dim sCod As String = BD.Texto("SELECT sitCodSituacao FROM SITUACAO_PESSOA WHERE sitCodPessoa = ? AND sitDataInicio <= ? " &
                                          "AND (sitDataFim IS NULL OR sitDataFim >= ?) ORDER BY sitDataInicio DESC",
                                          CInt(CodPessoa), dFim.Value, dIni.Value)
            SitAfast = sCod
            Return sCod
        End Function

        ' True when the person is on vacation (HIST_FERIAS_GOZO) in the period (Tipo 2).
        Public Function CR_f77GetSitEspecifPessoa(CodPessoa As Long, DataIni As Object, DataFim As Object, Tipo As Integer) As Boolean
            Dim dIni As Date? = oLib.LeData(DataIni)
            If Not dIni.HasValue Then Return False
            Dim dFim As Date? = oLib.LeData(DataFim)
            If Not dFim.HasValue Then dFim = dIni
            Return BD.Existe("SELECT 1 FROM HIST_FERIAS_GOZO WHERE HFGCODPESSOA = ? AND hfgInicUsofruicao <= ? AND hfgFimUsofruicao >= ?",
                             CInt(CodPessoa), dFim.Value, dIni.Value)
        End Function

        ' Job restrictions of a person of trust; none are recorded by the stand-in.
        Public Function CR_f77GetRestricaoFuncConf(CodPessoa As Long, DataIni As Object, DataFim As Object, Tipo As Integer, ByRef Msg As Object) As Boolean
            Msg = ""
            Return False
        End Function

        ' Checks a new absence against the person's absences of the last 60 days: code 1 when
        ' another absence has no return date, 6 when the days of the last 60 days, the new ones
        ' included, pass 15.
        Public Function CR_f77VerifAtestados(CodPessoa As Long, TipoAfastamento As String, DataIni As Object, DataFim As Object, CodCID As String,
                                             ByRef Codigo As Object, ByRef Msg As Object) As Boolean
            Codigo = 0
            Msg = ""
            Dim dIni As Date? = oLib.LeData(DataIni)
            If Not dIni.HasValue Then Return False
            Dim dFim As Date? = oLib.LeData(DataFim)
            If BD.Existe("SELECT 1 FROM HIST_AFASTAMENTO WHERE hafCodPessoa = ? AND hafDataRetorno IS NULL AND hafDataInicioAfast < ?",
                         CInt(CodPessoa), dIni.Value) Then
                Codigo = 1
                Return True
            End If
            Dim iDias As Integer = If(dFim.HasValue, CInt((dFim.Value - dIni.Value).TotalDays) + 1, 1)
            iDias += DiasAfastado(CodPessoa, dIni.Value.AddDays(-60), dIni.Value.AddDays(-1))
            If iDias > 15 Then
                Codigo = 6
                Return True
            End If
            Return False
        End Function

        ' Days of absence (HIST_AFASTAMENTO) inside a period.
        Private Function DiasAfastado(CodPessoa As Long, dIni As Date, dFim As Date) As Integer
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT hafDataInicioAfast, hafDataRetorno FROM HIST_AFASTAMENTO WHERE hafCodPessoa = ? " &
                                                    "AND hafDataInicioAfast <= ? AND (hafDataRetorno IS NULL OR hafDataRetorno >= ?)",
                                                    CInt(CodPessoa), dFim, dIni)
            Dim iDias As Integer = 0
            Do While Not rs.EOF
                Dim a As Date = oLib.LeData(rs.Fields("hafDataInicioAfast").Value).Value
                Dim r As Date? = oLib.LeData(rs.Fields("hafDataRetorno").Value)
                Dim b As Date = If(r.HasValue, r.Value.AddDays(-1), dFim)
                If a < dIni Then a = dIni
                If b > dFim Then b = dFim
                If b >= a Then iDias += CInt((b - a).TotalDays) + 1
                rs.MoveNext()
            Loop
            rs.Close()
            Return iDias
        End Function

        ' ---- vacation acquisition period (SIS_PERIODO_AQUISITIVO) ------------------------------

        ' Start of the current acquisition period: the stored one, or the admission date moved on
        ' by whole years up to today.
        Public Function CR_f76GetDtPerAqs(CodPessoa As Long, ByRef DataPerAqs As Object) As Boolean
            Dim d As Date? = oLib.LeData(BD.Escalar("SELECT DataInicio FROM SIS_PERIODO_AQUISITIVO WHERE CodPessoa = ?", CInt(CodPessoa)))
            If Not d.HasValue Then
                d = oLib.LeData(BD.Escalar("SELECT pfuDtInicioContrato FROM PESSOA_FUNC WHERE pfuCodPessoa = ?", CInt(CodPessoa)))
                If Not d.HasValue Then Return False
                Do While d.Value.AddYears(1) <= Today
                    d = d.Value.AddYears(1)
                Loop
            End If
            DataPerAqs = d.Value.ToString("dd/MM/yyyy")
            Return True
        End Function

        Public Function CR_f76SetNovoPerAqs(CodPessoa As Long, Data As Object) As Boolean
            Dim d As Date? = oLib.LeData(Data)
            If Not d.HasValue Then Return False
            BD.Executa("DELETE FROM SIS_PERIODO_AQUISITIVO WHERE CodPessoa = ?", CInt(CodPessoa))
            BD.Executa("INSERT INTO SIS_PERIODO_AQUISITIVO (CodPessoa, DataInicio) VALUES (?, ?)", CInt(CodPessoa), d.Value)
            Return True
        End Function

        ' Days of absence of the person inside the period.
        Public Function CR_f760047(CodPessoa As Long, DataIni As Object, DataFim As Object, Tipo As Integer) As Integer
            Dim dIni As Date? = oLib.LeData(DataIni)
            Dim dFim As Date? = oLib.LeData(DataFim)
            If Not dIni.HasValue OrElse Not dFim.HasValue Then Return 0
            Return DiasAfastado(CodPessoa, dIni.Value, dFim.Value)
        End Function

        ' The latest return date of an absence begun inside the period, into DataRetorno.
        Public Function CR_f76GetDtRetornoAfast(CodPessoa As Long, DataIni As Object, DataFim As Object, ByRef DataRetorno As Object) As Boolean
            Dim dIni As Date? = oLib.LeData(DataIni)
            Dim dFim As Date? = oLib.LeData(DataFim)
            If Not dIni.HasValue OrElse Not dFim.HasValue Then Return False
            Dim s As String = DataTexto(BD.Escalar("SELECT MAX(hafDataRetorno) FROM HIST_AFASTAMENTO WHERE hafCodPessoa = ? AND hafDataInicioAfast BETWEEN ? AND ?",
                                                   CInt(CodPessoa), dIni.Value, dFim.Value))
            If s = "" Then Return False
            DataRetorno = s
            Return True
        End Function

        ' Union data is not kept by the stand-in's tables: no union, no stability days.
        Public Function CR_f76GetCodSindicato(CodPessoa As Long) As String
            Return ""
        End Function

        Public Function CR_fGetEstabilSindicato(CodSindicato As Object) As Integer
            Return 0
        End Function

        ' ---- company structure -----------------------------------------------------------------

        Public Function CR_fGetNomeFilial(NroFilial As Object) As String
            Return CR_f77GetNomeFilial(Empresa, NroFilial)
        End Function

        Public Function CR_f77GetNomeFilial(CodEmpresa As String, NroFilial As Object) As String
            Return BD.Texto("SELECT filNomeFilial FROM FILIAL WHERE filCodEmpresa = ? AND filNroFilial = ?", CodEmpresa, CInt(Val(CStr(NroFilial))))
        End Function

        ' Branches of the company into a combo: 0 all branches and 1 enabled ones, both after a
        ' "TODAS" item, as bare numbers; 2 enabled ones as "n - name". ItemData holds the number.
        Public Sub CR_sCarregaFiliais(Combo As Object, Modo As Integer)
            Combo.Clear()
            If Modo <> 2 Then
                Combo.AddItem("TODAS")
                Combo.ItemData(Combo.NewIndex) = 0
            End If
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT filNroFilial, filNomeFilial FROM FILIAL WHERE filCodEmpresa = ?" &
                                                    If(Modo = 0, "", " AND (filHabilitado = 0 OR filHabilitado IS NULL)") & " ORDER BY filNroFilial", Empresa)
            Do While Not rs.EOF
                Dim iNro As Integer = CInt(Val(BD.Campo(rs, "filNroFilial")))
                Combo.AddItem(If(Modo = 2, iNro & " - " & BD.Campo(rs, "filNomeFilial"), CStr(iNro)))
                Combo.ItemData(Combo.NewIndex) = iNro
                rs.MoveNext()
            Loop
            rs.Close()
        End Sub

        ' Person types as "code-name": 4 and 5 after a "TODOS" item (4: physical persons only),
        ' other modes without it.
        Public Sub CR_sCarregaTpPess(Combo As Object, Modo As Integer)
            Combo.Clear()
            If Modo = 4 OrElse Modo = 5 Then Combo.AddItem("TODOS")
            For Each s As String In TiposPessoa(Modo = 4)
                Combo.AddItem(s)
            Next
        End Sub

        Public Sub CR_sCarregaTpPessLstBox(Lista As Object, Modo As Integer)
            Lista.Clear()
            For Each s As String In TiposPessoa(Modo = 4)
                Lista.AddItem(s)
            Next
        End Sub

        Private Function TiposPessoa(bSoFisicas As Boolean) As List(Of String)
            Dim l As New List(Of String)
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT tppCodTipoPessoa, tppDenominacao FROM TIPO_PESSOA" &
                                                    If(bSoFisicas, " WHERE tppTipoFisJur IS NULL OR tppTipoFisJur <> 2", "") & " ORDER BY tppCodTipoPessoa")
            Do While Not rs.EOF
                l.Add(BD.Campo(rs, "tppCodTipoPessoa") & "-" & BD.Campo(rs, "tppDenominacao"))
                rs.MoveNext()
            Loop
            rs.Close()
            Return l
        End Function

        Public Function CR_fGetNomeLotacao(EmpLotac As String, CodLotacao As Object) As String
            Return BD.Texto("SELECT lotDenominacao FROM LOTACAO WHERE lotCodEmpresa = ? AND lotCodLotacao = ?", EmpLotac, Trim(CStr(If(CodLotacao, ""))))
        End Function

        ' A lotação placed in a unit of the branch (SAU_LOTACAO_LOCAL).
        Public Function CR_f77LotacaoUnidade(CodEmpresa As String, NroFilial As Integer, EmpLotac As Object, CodLotacao As String) As Boolean
            Return BD.Existe("SELECT 1 FROM SAU_LOTACAO_LOCAL WHERE sllCodEmpresa = ? AND sllNroFilial = ? AND sllCodLotacao = ?",
                             CodEmpresa, NroFilial, Trim(CodLotacao))
        End Function

        Public Function CR_fGetNomeCadArea(EmpLotac As String, CodArea As String) As String
            Return BD.Texto("SELECT Denominacao FROM CAD_AREA WHERE CodEmpresa = ? AND CodArea = ?", EmpLotac, CodArea)
        End Function

        Public Function CR_fGetNomeProjetoTime(CodTime As Object) As String
            Return BD.Texto("SELECT Denominacao FROM PROJETO_TIME WHERE CodTime = ?", Trim(CStr(If(CodTime, ""))))
        End Function

        ' The person's team is not kept by the stand-in's tables.
        Public Function CR_f77GetTimePFU(CodPessoa As Long) As String
            Return ""
        End Function

        Public Function CR_fGetNomeGPS(CodEmpresa As String, CodGRPS As Double) As String
            Return BD.Texto("SELECT grpDenominacao FROM GPRS WHERE grpCodEmpresa = ? AND grpCodGRPS = ?", CodEmpresa, CInt(CodGRPS))
        End Function

        ' The company's kind of registration (parameter TipoEmpresa, 1 when not set).
        Public Function CR_fGetTipoEmpresa(CodEmpresa As String) As String
            Dim s As String = Parametro(CodEmpresa, 0, "TipoEmpresa")
            Return If(s = "", "1", s)
        End Function

        ' ---- cargos, GHE/GSE ------------------------------------------------------------------

        Public Function CR_f76GetNomeCargo(EmpCargo As String, CodCargo As Object) As String
            Return BD.Texto("SELECT Denominacao FROM CES_CARGO WHERE CodEmpresa = ? AND Codcargo = ?", EmpCargo, Trim(CStr(If(CodCargo, ""))))
        End Function

        ' The description of a cargo into Descricao.
        Public Sub CR_fGetDescrCargo(EmpCargo As String, CodCargo As String, Tipo As Integer, ByRef Descricao As Object)
            Descricao = CR_f76GetNomeCargo(EmpCargo, CodCargo)
        End Sub

        ' Cargos are numeric when every code of the company's cargos is a number.
        Public Function CR_f76CodCargoNumerico() As Boolean
            If Not BD.Conectado Then Return False
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT Codcargo FROM CES_CARGO WHERE CodEmpresa = ?", P_EmpCargo)
            Dim bNumerico As Boolean = Not rs.EOF
            Do While bNumerico AndAlso Not rs.EOF
                bNumerico = IsNumeric(BD.Campo(rs, "Codcargo"))
                rs.MoveNext()
            Loop
            rs.Close()
            Return bNumerico
        End Function

        ' An enabled cargo (Habilitado 0).
        Public Function CR_f77CargoHabilitado(EmpCargo As String, CodCargo As Object) As Boolean
            Return BD.Existe("SELECT 1 FROM CES_CARGO WHERE CodEmpresa = ? AND Codcargo = ? AND (Habilitado = 0 OR Habilitado IS NULL)",
                             EmpCargo, Trim(CStr(If(CodCargo, ""))))
        End Function

        Public Function CR_f77GetNomeGSECargo(EmpCargo As String, CodGSE As Object) As String
            Return BD.Texto("SELECT Denominacao FROM GSE_CARGO WHERE CodEmpresa = ? AND CodGSE = ?", EmpCargo, Trim(CStr(If(CodGSE, ""))))
        End Function

        ' The GSE of a cargo: Modo 1 its code, 0 the label "(GSE code - name)" ("" when none).
        Public Function CR_f77BuscaNomeGSECargo(EmpCargo As String, CodCargo As String, Modo As Integer) As String
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT V.CodGSE, G.Denominacao FROM GSE_CARGO_VINC V LEFT JOIN GSE_CARGO G " &
                                                    "ON G.CodEmpresa = V.CodEmpresa AND G.CodGSE = V.CodGSE WHERE V.CodEmpresa = ? AND V.CodCargo = ?",
                                                    EmpCargo, Trim(CodCargo))
            Dim s As String = ""
            If Not rs.EOF Then s = If(Modo = 1, BD.Campo(rs, "CodGSE"), "(GSE " & BD.Campo(rs, "CodGSE") & " - " & BD.Campo(rs, "Denominacao") & ")")
            rs.Close()
            Return s
        End Function

        Public Function CR_f77BuscaNomeGSELotacao(EmpLotac As String, CodLotacao As String, Modo As Integer) As String
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT V.CodGSE, G.Denominacao FROM GSE_LOTACAO_VINC V LEFT JOIN GSE_LOTACAO G " &
                                                    "ON G.CodEmpresa = V.CodEmpresa AND G.CodGSE = V.CodGSE WHERE V.CodEmpresa = ? AND V.CodLotacao = ?",
                                                    EmpLotac, Trim(CodLotacao))
            Dim s As String = ""
            If Not rs.EOF Then s = If(Modo = 1, BD.Campo(rs, "CodGSE"), "(GSE " & BD.Campo(rs, "CodGSE") & " - " & BD.Campo(rs, "Denominacao") & ")")
            rs.Close()
            Return s
        End Function

        ' The GHE of a lotação and cargo (GHE_LOTACAO_CARGO): Modo 1 its code, 0 the label.
        Public Function CR_f77BuscaNomeLotacaoGHE(EmpLotac As String, CodLotacao As String, EmpCargo As String, CodCargo As String, Modo As Integer) As String
            Dim s As String = BD.Texto("SELECT CodGHE FROM GHE_LOTACAO_CARGO WHERE CodEmpLotacao = ? AND CodLotacao = ? AND CodEmpCargo = ? AND CodCargo = ?",
                                       EmpLotac, Trim(CodLotacao), EmpCargo, Trim(CodCargo))
            If s = "" OrElse Modo = 1 Then Return s
            Return "(GHE " & s & ")"
        End Function

        ' The exam is bound to a GHE (SAU_EXM_GHE_CARGOS) that holds the cargo (GSE_CARGO_VINC).
        Public Function CR_f77VerifExameGHECargos(EmpExMed As String, CodExame As String, EmpCargo As String, CodCargo As Object) As Boolean
            Return BD.Existe("SELECT 1 FROM SAU_EXM_GHE_CARGOS E, GSE_CARGO_VINC V WHERE E.sgcCodEmpresa = ? AND E.sgcCodExameMedico = ? " &
                             "AND E.sgcCodEmpresaCargo = ? AND V.CodEmpresa = E.sgcCodEmpresaCargo AND V.CodGSE = E.sgcCodGHE AND V.CodCargo = ?",
                             EmpExMed, Trim(CodExame), EmpCargo, Trim(CStr(If(CodCargo, ""))))
        End Function

        ' The same through the GHE of lotação and cargo (GHE_LOTACAO_CARGO).
        Public Function CR_f77VerifExameGHECargosLot(EmpExMed As String, CodExame As String, EmpCargo As String, CodCargo As Object) As Boolean
            Return BD.Existe("SELECT 1 FROM SAU_EXM_GHE_CARGOS E, GHE_LOTACAO_CARGO G WHERE E.sgcCodEmpresa = ? AND E.sgcCodExameMedico = ? " &
                             "AND E.sgcCodEmpresaCargo = ? AND G.CodEmpCargo = E.sgcCodEmpresaCargo AND G.CodGHE = E.sgcCodGHE AND G.CodCargo = ?",
                             EmpExMed, Trim(CodExame), EmpCargo, Trim(CStr(If(CodCargo, ""))))
        End Function

        ' The job function of the company (SAU_LOTACAO_CARGO).
        Public Function CR_fGetNomeFuncao(CodEmpresa As String, CodFuncao As Object) As String
            Return BD.Texto("SELECT slcDenominacaoFuncao FROM SAU_LOTACAO_CARGO WHERE slcCodEmpresa = ? AND slcCodFuncao = ?", CodEmpresa, CInt(Val(CStr(CodFuncao))))
        End Function

        ' ---- health, equipment, CIPA ---------------------------------------------------------

        Public Function CR_fGetNomeMedico(EmpExMed As String, CodMedico As Object) As String
            Return BD.Texto("SELECT smdNomeMedico FROM SAU_MEDICO WHERE smdCodEmpresa = ? AND smdCodMedico = ?", EmpExMed, CInt(Val(CStr(CodMedico))))
        End Function

        ' The user is a doctor when a doctor of the company has this login (SAU_MEDICO.smdCodigoUsr).
        Public Function CR_f76VerificaSeMedico(UsrNome As String, EmpExMed As String) As Boolean
            Return BD.Existe("SELECT 1 FROM SAU_MEDICO WHERE smdCodEmpresa = ? AND UPPER(smdCodigoUsr) = ?", EmpExMed, UCase(Trim(UsrNome)))
        End Function

        ' Name of an exam; its type into Tipo.
        Public Function CR_fGetNomeExame(EmpExMed As String, CodExame As Object, ByRef Tipo As Object) As String
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT exmDenominacao, exmTipoExame FROM EXAME_MEDICO WHERE exmCodEmpresa = ? AND exmCodExameMedico = ?",
                                                    EmpExMed, Trim(CStr(If(CodExame, ""))))
            Dim s As String = ""
            If Not rs.EOF Then
                s = BD.Campo(rs, "exmDenominacao")
                Tipo = CInt(Val(BD.Campo(rs, "exmTipoExame")))
            End If
            rs.Close()
            Return s
        End Function

        Public Function CR_fGetNomeFichaAval(EmpExMed As String, CodFicha As Object) As String
            Return BD.Texto("SELECT sfaDenomFicha FROM SAU_ESTRUT_FICHA_AVAL WHERE sfaCodEmpresa = ? AND sfaCodFicha = ?", EmpExMed, Trim(CStr(If(CodFicha, ""))))
        End Function

        Public Function CR_fGetNomeTpQuestao(TipoQuestao As Integer) As String
            Return BD.Texto("SELECT stqDenominacao FROM SAU_TPQUESTAO WHERE stqTipoQuestao = ?", TipoQuestao)
        End Function

        Public Function CR_f77GetNomeCNES(CodCNES As Object) As String
            Return BD.Texto("SELECT NomeUnidade FROM CAD_CNES WHERE codCNES = ?", Trim(CStr(If(CodCNES, ""))))
        End Function

        ' CID of the disease recorded at a consultation (SAU_DOENCA_PESSOA → SAU_DOENCA).
        Public Function CR_f77GetCodCid(CodPessoa As Long, EmpExMed As String, DataConsulta As Object, HoraConsulta As Object) As String
            Dim d As Date? = oLib.LeData(DataConsulta)
            If Not d.HasValue Then Return ""
            Return BD.Texto("SELECT D.sdcCID FROM SAU_DOENCA_PESSOA P, SAU_DOENCA D WHERE P.sdpCodPessoa = ? AND P.sdpDataConsulta = ? " &
                            "AND P.sdpHoraConsulta = ? AND D.sdcCodEmpresa = ? AND D.sdcCodDoenca = P.sdpCodDoenca",
                            CInt(CodPessoa), d.Value.Date, CStr(If(HoraConsulta, "")), EmpExMed)
        End Function

        ' The absence type is sent to eSocial when it exists (1), else 0.
        Public Function CR_f77GetTipoAfastIntegrESocial(TipoAfastamento As Object) As Integer
            Return If(BD.Existe("SELECT 1 FROM TIPO_AFASTAMENTO WHERE tafTipoAfastamento = ?", Trim(CStr(If(TipoAfastamento, "")))), 1, 0)
        End Function

        ' Legal codes of an absence type; the stand-in's tables keep none, so they come back blank.
        Public Sub CR_fGetCodLegalAfast(TipoAfastamento As String, ByRef Cod1 As Object, ByRef Cod2 As Object, ByRef Cod3 As Object, Modo As Integer)
            Cod1 = ""
            Cod2 = ""
            Cod3 = ""
        End Sub

        Public Function CR_f76GetNomeEquipamento(EmpEquip As String, CodEquipamento As Object) As String
            Return BD.Texto("SELECT eqiDenominacao FROM EQUIPAMENTO WHERE eqiCodEmpresa = ? AND eqiCodEquipamento = ?", EmpEquip, Trim(CStr(If(CodEquipamento, ""))))
        End Function

        ' The CA number of an equipment into Descricao; True when the equipment exists.
        Public Function CR_fGetRegEquip(EmpEquip As String, CodEquipamento As Object, ByRef Descricao As Object) As Boolean
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT eqiNroCA FROM EQUIPAMENTO WHERE eqiCodEmpresa = ? AND eqiCodEquipamento = ?",
                                                    EmpEquip, Trim(CStr(If(CodEquipamento, ""))))
            Dim b As Boolean = Not rs.EOF
            Descricao = If(b, BD.Campo(rs, "eqiNroCA"), "")
            rs.Close()
            Return b
        End Function

        ' Class of an equipment's type (TPEQUIP.cadCodRAIS): "1" EPI, "2" EPC, "9" other.
        Public Function CR_f77GetEquipamentoEpiEpc(EmpEquip As String, CodEquipamento As Object) As String
            Return BD.Texto("SELECT T.cadCodRAIS FROM EQUIPAMENTO E, TPEQUIP T WHERE E.eqiCodEmpresa = ? AND E.eqiCodEquipamento = ? " &
                            "AND T.cadCodDetAssunto = E.eqiTipoEquipamento", EmpEquip, Trim(CStr(If(CodEquipamento, ""))))
        End Function

        ' Every equipment type is classed 1 (EPI), 2 (EPC) or 9 (other).
        Public Function CR_f77VerifEquipamentoEpiEpc() As Boolean
            If Not BD.Conectado Then Return False
            Return Not BD.Existe("SELECT 1 FROM TPEQUIP WHERE cadCodRAIS IS NULL OR cadCodRAIS NOT IN (1, 2, 9)")
        End Function

        Public Function CR_fGetNomeFabrEquip(EmpEquip As String, CodFabricante As Object) As String
            Return BD.Texto("SELECT feqRazaoSocial FROM SAU_FABR_EQUIP WHERE feqCodEmpresa = ? AND feqCodFabricante = ?", EmpEquip, Trim(CStr(If(CodFabricante, ""))))
        End Function

        Public Function CR_fGetRegFabrEquip(EmpEquip As String, CodFabricante As Object, ByRef NroCRF As Object, ByRef ValCRF As Object,
                                            ByRef NroCRI As Object, ByRef ValCRI As Object) As Boolean
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT feqNroCRF, feqValidadeCRF, feqNroCRI, feqValidadeCRI FROM SAU_FABR_EQUIP " &
                                                    "WHERE feqCodEmpresa = ? AND feqCodFabricante = ?", EmpEquip, Trim(CStr(If(CodFabricante, ""))))
            Dim b As Boolean = Not rs.EOF
            If b Then
                NroCRF = BD.Campo(rs, "feqNroCRF")
                ValCRF = DataTexto(rs.Fields("feqValidadeCRF").Value)
                NroCRI = BD.Campo(rs, "feqNroCRI")
                ValCRI = DataTexto(rs.Fields("feqValidadeCRI").Value)
            End If
            rs.Close()
            Return b
        End Function

        ' Certificates of approval (EQUIPAMENTO.eqiValidadeCA) expiring within Dias days. Modo 1
        ' returns 1 when there is any; Modo 2 lists them to the user.
        Public Function CR_fVerifVctoCA(Modo As Integer, Dias As Integer) As Integer
            If Not BD.Conectado Then Return 0
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT eqiCodEquipamento, eqiDenominacao, eqiNroCA, eqiValidadeCA FROM EQUIPAMENTO " &
                                                    "WHERE eqiCodEmpresa = ? AND eqiValidadeCA BETWEEN ? AND ? ORDER BY eqiValidadeCA",
                                                    P_EmpEquip, Today, Today.AddDays(Dias))
            Dim l As New List(Of String)
            Do While Not rs.EOF
                l.Add(BD.Campo(rs, "eqiCodEquipamento") & " - " & BD.Campo(rs, "eqiDenominacao") & "  CA " & BD.Campo(rs, "eqiNroCA") &
                      "  " & DataTexto(rs.Fields("eqiValidadeCA").Value))
                rs.MoveNext()
            Loop
            rs.Close()
            If l.Count = 0 Then Return 0
            If Modo = 2 Then CRStubs.DialogAnswers.Mostra(String.Join(vbCrLf, l), MsgBoxStyle.Information, "Vencimento de CA")
            Return 1
        End Function

        ' Responsible person of the CIPA of a branch (SAU_CIPA_EMPREGADOR_RESP, latest).
        Public Function CR_fGetResponCipa(CodEmpresa As String, NroFilial As Integer) As String
            Return BD.Texto("SELECT crpNomeResp FROM SAU_CIPA_EMPREGADOR_RESP WHERE crpCodEmpresa = ? AND crpNroFilial = ? ORDER BY crpDataInicio DESC",
                            CodEmpresa, NroFilial)
        End Function

        Public Function CR_f77GetNomeCIPA(CodEmpresa As String, CodCIPA As String) As String
            Return BD.Texto("SELECT cipDenominacao FROM SAU_CIPA WHERE cipCodEmpresa = ? AND cipCodCIPA = ?", CodEmpresa, Trim(CodCIPA))
        End Function

        ' Attendance of a member at the ordinary meeting of a date: "Sim", "Não" or "".
        Public Function CR_fGetPresencaPessoa(CodPessoa As Long, DataReuniao As String) As String
            Dim d As Date? = oLib.LeData(DataReuniao)
            If Not d.HasValue Then Return ""
            Dim s As String = BD.Texto("SELECT crcPresenca FROM SAU_CIPA_REUNIAO_CONVOC WHERE crcCodEmpresa = ? AND crcCodPessoa = ? AND crcDataReuniao = ?",
                                       Empresa, CInt(CodPessoa), d.Value)
            If s = "" Then Return ""
            Return If(Val(s) = 1, "Sim", "Não")
        End Function

        ' Names of the members present at a meeting, separated by commas.
        Public Function CR_fGetPresencaCipa(CodEmpresa As String, CodCIPA As String, DataReuniao As Object) As String
            Dim d As Date? = oLib.LeData(DataReuniao)
            If Not d.HasValue Then Return ""
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT M.mteNomeExtenso FROM SAU_CIPA_REUNIAO_CONVOC C, MATRICULA_EXTERNA M WHERE C.crcCodEmpresa = ? " &
                                                    "AND C.crcCodCIPA = ? AND C.crcDataReuniao = ? AND C.crcPresenca = 1 AND M.mteCodPessoa = C.crcCodPessoa " &
                                                    "ORDER BY M.mteNomeExtenso", CodEmpresa, Trim(CodCIPA), d.Value)
            Dim l As New List(Of String)
            Do While Not rs.EOF
                l.Add(BD.Campo(rs, "mteNomeExtenso"))
                rs.MoveNext()
            Loop
            rs.Close()
            Return String.Join(", ", l)
        End Function

        Public Function CR_fGetTextoAtaCipa(CodEmpresa As String, CodCIPA As String, DataReuniao As Object) As String
            Return TextoAta("SAU_CIPA_REUNIAO_ORD_ATA", "cra", CodEmpresa, CodCIPA, DataReuniao)
        End Function

        Public Function CR_fGetTextoAtaCipaExtra(CodEmpresa As String, CodCIPA As String, DataReuniao As Object) As String
            Return TextoAta("SAU_CIPA_REUNIAO_EXTR_ATA", "cre", CodEmpresa, CodCIPA, DataReuniao)
        End Function

        ' The minutes text, kept in numbered pieces, joined in order.
        Private Function TextoAta(sTabela As String, sPrefixo As String, CodEmpresa As String, CodCIPA As String, DataReuniao As Object) As String
            Dim d As Date? = oLib.LeData(DataReuniao)
            If Not d.HasValue Then Return ""
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT " & sPrefixo & "TextoAta FROM " & sTabela & " WHERE " & sPrefixo & "CodEmpresa = ? AND " & sPrefixo & "CodCIPA = ? AND " &
                                                    sPrefixo & "DataReuniao = ? ORDER BY " & sPrefixo & "NroSeql", CodEmpresa, Trim(CodCIPA), d.Value)
            Dim sb As New Text.StringBuilder
            Do While Not rs.EOF
                sb.Append(BD.Campo(rs, sPrefixo & "TextoAta"))
                rs.MoveNext()
            Loop
            rs.Close()
            Return sb.ToString()
        End Function

        Public Function CR_f77GetNomeInstrutor(EmpCurso As String, CodInstrutor As Object) As String
            Return BD.Texto("SELECT itrNome FROM TRN_INSTRUTOR WHERE itrCodEmpresa = ? AND itrCodInstrutor = ?", EmpCurso, Trim(CStr(If(CodInstrutor, ""))))
        End Function

        ' The report file of a special report of a subject (RELDOC_DETAL's external name), in the
        ' report folder; "" when the report is not registered.
        Public Function CR_f76GetNomeExtRel(CodAssunto As Object, CodRelat As String) As String
            Dim sNome As String = Trim(BD.Texto("SELECT rldNomeExt FROM RELDOC_DETAL WHERE rldCodIdent = ? AND rldCodDetal = ?", Trim(CStr(If(CodAssunto, ""))), Trim(CodRelat)))
            Return If(sNome = "", "", CR77Lib.CR_f76MontaNomeExterno(sNome))
        End Function

        ' ---- parameters, options, users ------------------------------------------------------

        ' A parameter of the company (NroFilial 0) or of a branch (SIS_PARAMETRO).
        Friend Shared Function Parametro(CodEmpresa As String, NroFilial As Integer, CodParametro As Object) As String
            Return BD.Texto("SELECT Valor FROM SIS_PARAMETRO WHERE CodEmpresa = ? AND NroFilial = ? AND CodParametro = ?", CodEmpresa, NroFilial, CStr(CodParametro))
        End Function

        Public Function CR_fPesqPrFil(NroFilial As Object, CodParametro As Integer) As String
            Return Parametro(Empresa, CInt(Val(CStr(NroFilial))), CodParametro)
        End Function

        Public Function CR_f77GetParamEmpESocial(CodEmpresa As String, CodParametro As Integer) As String
            Return Parametro(CodEmpresa, 0, CodParametro)
        End Function

        Public Function CR_f77GetParamFilialESocial(CodEmpresa As String, NroFilial As Integer, CodParametro As Integer) As String
            Return Parametro(CodEmpresa, NroFilial, CodParametro)
        End Function

        ' Service pack of the database: the number after "SP" in the version row.
        Public Function fGetNroPackAtual() As Integer
            Dim s As String = CR_f76GetDBVersao()
            Dim m As Match = Regex.Match(s, "SP(\d+)")
            Return If(m.Success, CInt(m.Groups(1).Value), 0)
        End Function

        Public Function CR_f76GetDBVersao() As String
            Return BD.Texto("SELECT Versao FROM SIS_VERSAO_BD ORDER BY DataAtualizacao DESC")
        End Function

        ' Records that data of an eSocial event changed, for the next event generation.
        Public Sub CR_f77CtrGerEventoAlt(Evento As String)
            BD.Executa("INSERT INTO SIS_CTR_EVENTO (CodEmpresa, Evento, DataAlteracao, CodUsuario) VALUES (?, ?, ?, ?)",
                       Empresa, Evento, Now, UCase(CR77LibLogin.HSIS.UsrNome))
        End Sub

        ' The user is in restricted hours: hours are set for the user and now is outside them.
        Public Function CR_f77VerificaRestrHorario(UsrNome As String, ProcAtivo As Integer) As Boolean
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT HoraInicio, HoraFim FROM SIS_USUARIO WHERE CodUsuario = ?", UCase(Trim(UsrNome)))
            Dim b As Boolean = True
            If Not rs.EOF Then
                Dim sIni As String = BD.Campo(rs, "HoraInicio")
                Dim sFim As String = BD.Campo(rs, "HoraFim")
                If sIni <> "" AndAlso sFim <> "" Then
                    Dim sAgora As String = Now.ToString("HH:mm")
                    b = String.CompareOrdinal(sAgora, sIni) >= 0 AndAlso String.CompareOrdinal(sAgora, sFim) <= 0
                End If
            End If
            rs.Close()
            Return Not b
        End Function

        ' Full name and e-mail of a user.
        Public Function CR_f77BuscaNomeUsr(UsrNome As Object, ByRef NomeCompleto As Object, ByRef Email As Object) As Boolean
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT NomeCompleto, Email FROM SIS_USUARIO WHERE CodUsuario = ?", UCase(Trim(CStr(If(UsrNome, "")))))
            Dim b As Boolean = Not rs.EOF
            If b Then
                NomeCompleto = BD.Campo(rs, "NomeCompleto")
                Email = BD.Campo(rs, "Email")
            End If
            rs.Close()
            Return b
        End Function

        ' ---- screen helpers -------------------------------------------------------------------

        ' The typed characters of a masked box, without prompts and literals.
        Public Function GetTextBoxValue(Caixa As Object) As String
            Dim s As String = CStr(If(Caixa.Text, ""))
            Return New String(s.Where(Function(c) Char.IsLetterOrDigit(c)).ToArray())
        End Function

        ' Size and state the next window of a menu item opens with.
        Public Sub CR_SetMenuItemWinState(Largura As Integer, Altura As Integer, Estado As FormWindowState)
            mJanela = New Tuple(Of Integer, Integer, FormWindowState)(Largura, Altura, Estado)
        End Sub
        Private mJanela As Tuple(Of Integer, Integer, FormWindowState)

    End Class

End Namespace
