' Stand-in for CRSelFilial80.CRFILIAL (the maker's branch selector control): a list of the company's branches (FILIAL); choosing one raises Resposta(True), no branch Resposta(False).
' CR_Carrega fills it for CR_CodEmpresa (with "TODAS" and a "selecione" line first when asked) and
' selects the first line, which answers through Resposta as a user's choice does.
Imports System.ComponentModel

Namespace CRSelFilial80

    Public Class CRFILIAL
        Inherits VBLibrary.VB6UserControl
        Implements ISupportInitialize

        Public Event Resposta(pModo As Boolean)
        Public Event Erro(CodErro As Integer, Descricao As String, OndeOcorreu As String, Tipo As Short)

        Public Property CR_DBConexao As ADODB.Connection
        Public Property CR_DBClasse As Integer
        Public Property CR_IncluiMsgSelecao As Boolean
        Public Property CR_CodEmpresa As String = ""
        Public Property CR_IncluiTODAS As Boolean
        Public Property CR_ModoDeCarga As Integer
        Public Property CR_UsrNivel As Object
        Public Property CR_UsrNome As Object
        Public Property CR_TipoRestricao As Object

        Private ReadOnly cbFilial As New ComboBox
        Private ReadOnly mNros As New List(Of Integer)

        Public Sub New()
            Dim lbFilial As New Label With {.Text = "Filial:", .AutoSize = True, .Location = New Point(4, 7)}
            cbFilial.DropDownStyle = ComboBoxStyle.DropDownList
            cbFilial.SetBounds(44, 3, 300, 21)
            cbFilial.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            Controls.AddRange(New Control() {lbFilial, cbFilial})
            AddHandler cbFilial.SelectedIndexChanged, Sub() RaiseEvent Resposta(CR_NroFilial <> 0)
        End Sub

        ' The chosen branch; 0 for none or "TODAS".
        Public ReadOnly Property CR_NroFilial As Integer
            Get
                If cbFilial.SelectedIndex < 0 Then Return 0
                Return mNros(cbFilial.SelectedIndex)
            End Get
        End Property

        Public Sub CR_Carrega()
            cbFilial.Items.Clear()
            mNros.Clear()
            If CR_IncluiMsgSelecao Then cbFilial.Items.Add("<Selecione a filial>") : mNros.Add(0)
            If CR_IncluiTODAS Then cbFilial.Items.Add("TODAS") : mNros.Add(0)
            Try
                Dim Empresa As String = If(If(CR_CodEmpresa, "") <> "", CR_CodEmpresa, CR77LibLogin.HSIS.CodEmpresa)
                Dim rs As ADODB.Recordset = CRStubs.BD.Consulta("SELECT filNroFilial, filNomeFilial FROM FILIAL WHERE filCodEmpresa = ? AND (filHabilitado IS NULL OR filHabilitado = 0) ORDER BY filNroFilial", Empresa)
                Do While Not rs.EOF
                    mNros.Add(CInt(rs.Fields(0).Value))
                    cbFilial.Items.Add(CStr(rs.Fields(0).Value) & " - " & CRPLst80.ListaEscolha.Texto(rs.Fields(1).Value))
                    rs.MoveNext()
                Loop
                rs.Close()
            Catch ex As Exception
                RaiseEvent Erro(If(Err.Number <> 0, Err.Number, 5), ex.Message, "CRFILIAL.CR_Carrega", 1)
            End Try
            If cbFilial.Items.Count > 0 Then
                cbFilial.SelectedIndex = 0
            Else
                RaiseEvent Resposta(False)
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
