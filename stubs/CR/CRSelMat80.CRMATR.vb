' Stand-in for CRSelMat80.CRMATR (the maker's employee selector control): picks a matrícula of the company (MATRICULA_EXTERNA) by its number or from a list, and raises Resposta(Status) with the CR_o* outputs filled.
' The user types the matrícula number (Enter or leaving the box looks it up) or clicks "..." for the
' list (which follows CRPLst80.PL.AutoEscolha in tests). CR_SetPessoa(code) loads a person from code,
' raises Resposta and returns whether the person was found. CR_iCandidato: 0 employees, 1 candidates,
' anything else both. CR_iBloqueado locks the input.
Imports System.ComponentModel

Namespace CRSelMat80

    Public Class CRMATR
        Inherits VBLibrary.VB6UserControl
        Implements ISupportInitialize

        Public Event Resposta(Status As Boolean)
        Public Event Erro(CodErro As Integer, Descricao As String, Onde As String, Tipo As Short)

        Public Property CR_iCodEmpresa As String = ""
        Public Property CR_iCandidato As Integer
        Public Property BackStyle As Integer
        Public Property ScaleMode As Integer

        Public ReadOnly Property CR_oCodPessoa As Integer
        Public ReadOnly Property CR_oMatricula As Integer
        Public ReadOnly Property CR_oNomePessoa As String = ""
        Public ReadOnly Property CR_oNroFilial As Integer
        Public ReadOnly Property CR_oCodAgrupMatr As String = ""
        Public ReadOnly Property CR_oCodLotacao As String = ""
        Public ReadOnly Property CR_oTpPessoaCadastro As Integer
        Public ReadOnly Property CR_oTpPessoaFisica As Integer
        Public ReadOnly Property CR_oTpPessoaCodigo As String = ""

        Private ReadOnly txMatr As New TextBox
        Private ReadOnly cmdLista As New Button
        Private ReadOnly lbNome As New Label
        Private ReadOnly lbInfo As New Label
        Private mTextoBuscado As String = ""

        Private Const ConsultaMatricula As String = "SELECT mteCodPessoa, mteNroMatrExterno, mteNomeExtenso, mteNroFilial, mteCodAgrupMatr FROM MATRICULA_EXTERNA WHERE mteCodEmpresa = ?"

        Public Sub New()
            Dim lbMatr As New Label With {.Text = "Matrícula:", .AutoSize = True, .Location = New Point(4, 9)}
            txMatr.SetBounds(70, 5, 90, 20)
            cmdLista.Text = "..."
            cmdLista.SetBounds(164, 4, 28, 22)
            lbNome.SetBounds(4, 32, 400, 18)
            lbInfo.SetBounds(4, 52, 400, 18)
            Controls.AddRange(New Control() {lbMatr, txMatr, cmdLista, lbNome, lbInfo})
            AddHandler txMatr.KeyDown, Sub(s, e)
                                           If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True : BuscaDigitada()
                                       End Sub
            AddHandler txMatr.Validated, Sub() BuscaDigitada()
            AddHandler cmdLista.Click, Sub() Lista()
        End Sub

        Public Property CR_iBloqueado As Boolean
            Get
                Return Not txMatr.Enabled
            End Get
            Set(value As Boolean)
                txMatr.Enabled = Not value
                cmdLista.Enabled = Not value
            End Set
        End Property

        Public Sub CR_Inicializa()
            CR_Reset()
        End Sub

        Public Sub CR_Reset()
            Preenche(Nothing)
            txMatr.Text = ""
            mTextoBuscado = ""
        End Sub

        Public Shadows Sub SetFocus()
            txMatr.Focus()
        End Sub

        Public Function CR_SetPessoa(CodPessoa As Integer) As Boolean
            Return Busca(" AND mteCodPessoa = ?", CodPessoa)
        End Function

        Private Function Empresa() As String
            Return If(If(CR_iCodEmpresa, "") <> "", CR_iCodEmpresa, CR77LibLogin.HSIS.CodEmpresa)
        End Function

        ' The candidate filter, with the value it needs (none when both kinds are wanted).
        Private Function Candidato(Valores As List(Of Object)) As String
            If CR_iCandidato <> 0 AndAlso CR_iCandidato <> 1 Then Return ""
            Valores.Add(CR_iCandidato)
            Return " AND mteCandidato = ?"
        End Function

        Private Sub BuscaDigitada()
            Dim Texto As String = txMatr.Text.Trim()
            If Texto = mTextoBuscado Then Return
            If Texto = "" Then
                Preenche(Nothing)
                mTextoBuscado = ""
                RaiseEvent Resposta(False)
            ElseIf Not IsNumeric(Texto) Then
                Preenche(Nothing)
                mTextoBuscado = Texto
                RaiseEvent Resposta(False)
            Else
                Busca(" AND mteNroMatrExterno = ?", CInt(Texto))
            End If
        End Sub

        ' Loads the first matrícula that fits (lowest filial), shows it and answers through Resposta.
        Private Function Busca(Filtro As String, Valor As Integer) As Boolean
            Dim Achou As Boolean
            Try
                Dim Valores As New List(Of Object) From {Empresa()}
                Dim Comando As String = ConsultaMatricula & Candidato(Valores) & Filtro & " ORDER BY mteNroFilial"
                Valores.Add(Valor)
                Dim rs As ADODB.Recordset = CRStubs.BD.Consulta(Comando, Valores.ToArray())
                Achou = Not rs.EOF
                Preenche(If(Achou, rs, Nothing))
                rs.Close()
            Catch ex As Exception
                Preenche(Nothing)
                RaiseEvent Erro(If(Err.Number <> 0, Err.Number, 5), ex.Message, "CRMATR", 1)
                Return False
            End Try
            RaiseEvent Resposta(Achou)
            Return Achou
        End Function

        Private Sub Lista()
            Try
                Dim Consulta As Func(Of Boolean, DataTable) =
                    Function(bAlfa)
                        Dim Valores As New List(Of Object) From {Empresa()}
                        Dim Comando As String = "SELECT mteNroMatrExterno, mteNomeExtenso, mteNroFilial, mteCodPessoa FROM MATRICULA_EXTERNA WHERE mteCodEmpresa = ?" &
                                                Candidato(Valores) & " ORDER BY " & If(bAlfa, "mteNomeExtenso", "mteNroMatrExterno")
                        Return CRPLst80.ListaEscolha.Tabela(CRStubs.BD.Consulta(Comando, Valores.ToArray()))
                    End Function
                Dim Linha As DataRow = CRPLst80.ListaEscolha.Escolhe(FindForm(), "Matrículas", {"Matrícula", "Nome", "Filial", "Cód. Pessoa"}, Consulta, True)
                If Linha Is Nothing Then Return
                Busca(" AND mteCodPessoa = ? ", CInt(Linha(3)))
            Catch ex As Exception
                RaiseEvent Erro(If(Err.Number <> 0, Err.Number, 5), ex.Message, "CRMATR", 1)
            End Try
        End Sub

        ' Outputs from the current row of rs (Nothing clears them); the person's type and lotação
        ' come from PESSOA_PESS and PESSOA_FUNC.
        Private Sub Preenche(rs As ADODB.Recordset)
            If rs Is Nothing Then
                _CR_oCodPessoa = 0 : _CR_oMatricula = 0 : _CR_oNomePessoa = "" : _CR_oNroFilial = 0
                _CR_oCodAgrupMatr = "" : _CR_oCodLotacao = "" : _CR_oTpPessoaCodigo = ""
                _CR_oTpPessoaCadastro = 0 : _CR_oTpPessoaFisica = 0
                lbNome.Text = ""
                lbInfo.Text = ""
                Return
            End If
            _CR_oCodPessoa = CInt(rs.Fields("mteCodPessoa").Value)
            _CR_oMatricula = CInt(rs.Fields("mteNroMatrExterno").Value)
            _CR_oNomePessoa = CRPLst80.ListaEscolha.Texto(rs.Fields("mteNomeExtenso").Value)
            _CR_oNroFilial = CInt(If(TypeOf rs.Fields("mteNroFilial").Value Is DBNull, 0, rs.Fields("mteNroFilial").Value))
            _CR_oCodAgrupMatr = CRPLst80.ListaEscolha.Texto(rs.Fields("mteCodAgrupMatr").Value)
            _CR_oTpPessoaCadastro = 1
            _CR_oTpPessoaFisica = 1
            _CR_oTpPessoaCodigo = CRStubs.BD.Texto("SELECT pesTipoPessoa FROM PESSOA_PESS WHERE pesCodPessoa = ?", _CR_oCodPessoa)
            _CR_oCodLotacao = CRStubs.BD.Texto("SELECT pfuCodLotacao FROM PESSOA_FUNC WHERE pfuCodPessoa = ? ORDER BY pfuOcorrencia DESC LIMIT 1", _CR_oCodPessoa)
            txMatr.Text = CStr(_CR_oMatricula)
            mTextoBuscado = txMatr.Text
            lbNome.Text = _CR_oNomePessoa
            lbInfo.Text = "Filial " & _CR_oNroFilial & If(_CR_oCodLotacao <> "", "   Lotação " & _CR_oCodLotacao, "")
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
