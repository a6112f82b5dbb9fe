' Stand-in for the pick-list window of CRPLst80 (the maker's pick-list library), shared by PL, CRSelMat80.CRMATR: a filter box over the rows, ordered by code or by description, OK/Cancel.
Namespace CRPLst80

    Friend NotInheritable Class ListaEscolha
        Inherits Form

        Private ReadOnly mConsulta As Func(Of Boolean, DataTable)
        Private ReadOnly mTitulos() As String
        Private mTabela As DataTable
        Private ReadOnly txFiltro As New TextBox
        Private ReadOnly opCodigo As New RadioButton
        Private ReadOnly opAlfa As New RadioButton
        Private ReadOnly lvLista As New ListView
        Private ReadOnly cmdOK As New Button
        Private ReadOnly cmdCancela As New Button
        Private mEscolhido As DataRow

        ' The rows come from Consulta(False) (code order); Consulta(True) gives the description order
        ' (offered when TemAlfa). A row picked is returned, Nothing on cancel.
        ' With PL.AutoEscolha set (tests), no window opens: it picks the row from the first table.
        Friend Shared Function Escolhe(Owner As IWin32Window, Titulo As String, Titulos() As String, Consulta As Func(Of Boolean, DataTable), TemAlfa As Boolean) As DataRow
            Dim Tabela As DataTable = Consulta(False)
            If PL.AutoEscolha IsNot Nothing Then
                Dim i As Integer = PL.AutoEscolha(Tabela)
                If i < 0 OrElse i >= Tabela.Rows.Count Then Return Nothing
                Return Tabela.Rows(i)
            End If
            Using f As New ListaEscolha(Titulo, Titulos, Consulta, Tabela, TemAlfa)
                If f.ShowDialog(Owner) = DialogResult.OK Then Return f.mEscolhido
            End Using
            Return Nothing
        End Function

        ' A recordset as a table, values as read (columns keep the recordset's names).
        Friend Shared Function Tabela(rs As ADODB.Recordset) As DataTable
            Dim t As New DataTable
            For i As Integer = 0 To rs.Fields.Count - 1
                Dim Nome As String = rs.Fields(i).Name
                If Nome = "" OrElse t.Columns.Contains(Nome) Then Nome = "Col" & (i + 1)
                t.Columns.Add(Nome, GetType(Object))
            Next
            Do While Not rs.EOF
                Dim v(rs.Fields.Count - 1) As Object
                For i As Integer = 0 To v.Length - 1
                    v(i) = rs.Fields(i).Value
                Next
                t.Rows.Add(v)
                rs.MoveNext()
            Loop
            rs.Close()
            Return t
        End Function

        ' A value as the screens read it: "" for NULL, dates as dd/MM/yyyy (with the time when it has one).
        Friend Shared Function Texto(v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            If TypeOf v Is Date Then
                Dim d As Date = CDate(v)
                Return d.ToString(If(d.TimeOfDay = TimeSpan.Zero, "dd/MM/yyyy", "dd/MM/yyyy HH:mm:ss"), Globalization.CultureInfo.InvariantCulture)
            End If
            Return CStr(v).TrimEnd()
        End Function

        Private Sub New(Titulo As String, Titulos() As String, Consulta As Func(Of Boolean, DataTable), Primeira As DataTable, TemAlfa As Boolean)
            mConsulta = Consulta
            mTitulos = Titulos
            mTabela = Primeira
            Text = Titulo
            StartPosition = FormStartPosition.CenterParent
            FormBorderStyle = FormBorderStyle.Sizable
            MinimizeBox = False
            MaximizeBox = False
            ShowInTaskbar = False
            KeyPreview = True
            ClientSize = New Size(560, 380)

            Dim lbFiltro As New Label With {.Text = "Localizar:", .AutoSize = True, .Location = New Point(8, 12)}
            txFiltro.SetBounds(76, 8, 250, 20)
            opCodigo.Text = "Código"
            opCodigo.AutoSize = True
            opCodigo.Location = New Point(340, 9)
            opCodigo.Checked = True
            opAlfa.Text = "Descrição"
            opAlfa.AutoSize = True
            opAlfa.Location = New Point(410, 9)
            opCodigo.Visible = TemAlfa
            opAlfa.Visible = TemAlfa
            lvLista.View = View.Details
            lvLista.FullRowSelect = True
            lvLista.HideSelection = False
            lvLista.MultiSelect = False
            lvLista.SetBounds(8, 36, 544, 300)
            lvLista.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            cmdOK.Text = "OK"
            cmdOK.SetBounds(396, 346, 75, 26)
            cmdOK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            cmdCancela.Text = "Cancelar"
            cmdCancela.SetBounds(477, 346, 75, 26)
            cmdCancela.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            cmdCancela.DialogResult = DialogResult.Cancel
            AcceptButton = cmdOK
            CancelButton = cmdCancela
            Controls.AddRange(New Control() {lbFiltro, txFiltro, opCodigo, opAlfa, lvLista, cmdOK, cmdCancela})

            AddHandler txFiltro.TextChanged, Sub() Preenche()
            AddHandler opAlfa.CheckedChanged, Sub() Reordena()
            AddHandler lvLista.DoubleClick, Sub() Confirma()
            AddHandler cmdOK.Click, Sub() Confirma()
            Preenche()
        End Sub

        Private Sub Reordena()
            Try
                mTabela = mConsulta(opAlfa.Checked)
            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
            Preenche()
        End Sub

        Private Sub Preenche()
            lvLista.BeginUpdate()
            lvLista.Clear()
            For c As Integer = 0 To mTabela.Columns.Count - 1
                Dim Titulo As String = If(c < mTitulos.Length AndAlso mTitulos(c) <> "", mTitulos(c), mTabela.Columns(c).ColumnName)
                lvLista.Columns.Add(Titulo, If(c = 1, 300, 110))
            Next
            Dim Filtro As String = txFiltro.Text.Trim().ToUpperInvariant()
            For Each Linha As DataRow In mTabela.Rows
                Dim Textos(mTabela.Columns.Count - 1) As String
                Dim Passa As Boolean = (Filtro = "")
                For c As Integer = 0 To Textos.Length - 1
                    Textos(c) = Texto(Linha(c))
                    If Not Passa AndAlso Textos(c).ToUpperInvariant().Contains(Filtro) Then Passa = True
                Next
                If Passa Then lvLista.Items.Add(New ListViewItem(Textos) With {.Tag = Linha})
            Next
            If lvLista.Items.Count > 0 Then lvLista.Items(0).Selected = True
            lvLista.EndUpdate()
        End Sub

        Private Sub Confirma()
            If lvLista.SelectedItems.Count = 0 Then Return
            mEscolhido = CType(lvLista.SelectedItems(0).Tag, DataRow)
            DialogResult = DialogResult.OK
        End Sub

        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            txFiltro.Focus()
        End Sub

    End Class

End Namespace
