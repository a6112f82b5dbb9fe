' Stand-in for CROpcMgr80.CRGerenciadorOpcoes (maker's module options manager): the options of a
' module, numbered from 0, kept in SIS_MODULO_OPCAO (NroModulo, NroOpcao, Descricao, Valor) and
' read and written on the session connection (CR77Lib.oFAD.CR_fGetOpcaoModulo reads the same
' rows). CR_GetValorOpcao gives an option's text ("" when it has no row); CR_SetValorOpcao
' stores one; CR_Exibe shows the options of the module in a dialog and saves what the user
' changed when he confirms (True), or nothing (False).
' Test hook: CR_Exibe takes a queued answer from CRStubs.DialogAnswers (1 confirm as shown,
' 2 cancel) instead of showing the dialog.
Namespace CROpcMgr80

    Public Class CRGerenciadorOpcoes

        Public Property CR_Conexao As ADODB.Connection
        Public Property CR_NroModulo As Integer
        Public Property CR_NomeModulo As String = ""
        Public Property CR_ClasseBD As Integer
        Public Property CR_UserNivel As Integer
        Public Property CR_NomeComputador As String = ""
        Public Property CR_UserID As String = ""
        Public Property CR_AuditAtiva As Boolean
        Public Property CR_MostraTitulo As Boolean

        ' Ready when the connection is open and the module's options can be read.
        Public Function CR_Inicializa() As Boolean
            If CR_Conexao Is Nothing OrElse CR_Conexao.State <> ADODB.ObjectStateEnum.adStateOpen Then Return False
            Try
                CRStubs.BD.Escalar("SELECT COUNT(*) FROM SIS_MODULO_OPCAO WHERE NroModulo = ?", CR_NroModulo)
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

        Public Function CR_GetValorOpcao(NroOpcao As Integer) As String
            Return CRStubs.BD.Texto("SELECT Valor FROM SIS_MODULO_OPCAO WHERE NroModulo = ? AND NroOpcao = ?", CR_NroModulo, NroOpcao)
        End Function

        Public Sub CR_SetValorOpcao(NroOpcao As Integer, Valor As String)
            If CRStubs.BD.Existe("SELECT 1 FROM SIS_MODULO_OPCAO WHERE NroModulo = ? AND NroOpcao = ?", CR_NroModulo, NroOpcao) Then
                CRStubs.BD.Executa("UPDATE SIS_MODULO_OPCAO SET Valor = ? WHERE NroModulo = ? AND NroOpcao = ?", If(Valor, ""), CR_NroModulo, NroOpcao)
            Else
                CRStubs.BD.Executa("INSERT INTO SIS_MODULO_OPCAO (NroModulo, NroOpcao, Descricao, Valor) VALUES (?, ?, ?, ?)",
                                   CR_NroModulo, NroOpcao, "", If(Valor, ""))
            End If
        End Sub

        Public ReadOnly Property CR_Exibe As Boolean
            Get
                Dim vNros As New List(Of Integer)
                Dim vDescricoes As New List(Of String)
                Dim vValores As New List(Of String)
                Dim rs As ADODB.Recordset = CRStubs.BD.Consulta("SELECT NroOpcao, Descricao, Valor FROM SIS_MODULO_OPCAO WHERE NroModulo = ? ORDER BY NroOpcao", CR_NroModulo)
                Do While Not rs.EOF
                    vNros.Add(CInt(rs.Fields("NroOpcao").Value))
                    vDescricoes.Add(CRStubs.BD.Campo(rs, "Descricao"))
                    vValores.Add(CRStubs.BD.Campo(rs, "Valor"))
                    rs.MoveNext()
                Loop
                rs.Close()

                Dim sTitulo As String = "Opções" & If(CR_MostraTitulo AndAlso CR_NomeModulo <> "", " - " & CR_NomeModulo, "")
                Dim vNovos As New List(Of String)(vValores)
                Dim oResp As Object = CRStubs.DialogAnswers.Pending(sTitulo, "Opções do módulo " & CR_NroModulo)
                If oResp IsNot Nothing Then
                    If CInt(oResp) <> MsgBoxResult.Ok Then Return False
                ElseIf Not MostraDialogo(sTitulo, vNros, vDescricoes, vNovos) Then
                    Return False
                End If
                For i As Integer = 0 To vNros.Count - 1
                    If vNovos(i) <> vValores(i) Then CR_SetValorOpcao(vNros(i), vNovos(i))
                Next
                Return True
            End Get
        End Property

        ' The options in a grid whose value column can be edited; True on OK, with vValores changed.
        Private Shared Function MostraDialogo(sTitulo As String, vNros As List(Of Integer), vDescricoes As List(Of String), vValores As List(Of String)) As Boolean
            Using f As New Form With {.Text = sTitulo, .Width = 640, .Height = 420, .StartPosition = FormStartPosition.CenterScreen,
                                      .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False}
                Dim grade As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                                                     .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
                grade.Columns.Add("NroOpcao", "Nº")
                grade.Columns.Add("Descricao", "Opção")
                grade.Columns.Add("Valor", "Valor")
                grade.Columns(0).ReadOnly = True
                grade.Columns(1).ReadOnly = True
                grade.Columns(0).FillWeight = 10
                grade.Columns(1).FillWeight = 60
                grade.Columns(2).FillWeight = 30
                For i As Integer = 0 To vNros.Count - 1
                    grade.Rows.Add(vNros(i), vDescricoes(i), vValores(i))
                Next
                Dim pn As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
                Dim btCancela As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}
                Dim btOk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
                pn.Controls.Add(btCancela)
                pn.Controls.Add(btOk)
                f.Controls.Add(grade)
                f.Controls.Add(pn)
                f.AcceptButton = btOk
                f.CancelButton = btCancela
                If f.ShowDialog() <> DialogResult.OK Then Return False
                grade.EndEdit()
                For i As Integer = 0 To vNros.Count - 1
                    Dim v As Object = grade.Rows(i).Cells(2).Value
                    vValores(i) = If(v Is Nothing, "", CStr(v))
                Next
            End Using
            Return True
        End Function

    End Class

End Namespace
