' Stand-in for CRToolBar80.CRTBAR (the maker's toolbar control): a bar of keyed buttons that raises Clicado(Button) with the button clicked, shown and enabled by CR_SetBarra's digit mask.
' Buttons (crEnumTBBotoes numbers, Key): 1 SAI, 2 separator, 3 INCLUI, 4 EDITA, 5 EXCLUI, 6 SALVA,
' 7 CANCELA, 8 SELECT, 9 IMPRIME, 10 ORDCOD, 11 ORDNOME, 12 BUSCA, 13 EXPORTA, 14 AJUDA.
' States (crEnumTBBotaoStatus): 0 hidden, 1 shown and enabled, 2 shown and disabled.
' CR_SetBarra("1222201"): digit P sets button P + 2 (Sair is always there); buttons past the mask's end
' are hidden. CR_ClicaBotao raises Clicado whatever the button's state, as the screens expect (they
' click Cancela to clear the screen while it is disabled).
Imports System.ComponentModel

Namespace CRToolBar80

    Public Class CRTBAR
        Inherits VBLibrary.VB6UserControl
        Implements ISupportInitialize

        Public Event Clicado(Button As VBLibrary.VB6Button)

        Private Shared ReadOnly Chaves() As String = {"", "SAI", "", "INCLUI", "EDITA", "EXCLUI", "SALVA", "CANCELA", "SELECT", "IMPRIME", "ORDCOD", "ORDNOME", "BUSCA", "EXPORTA", "AJUDA"}
        Private Shared ReadOnly Titulos() As String = {"", "Sair", "", "Incluir", "Editar", "Excluir", "Salvar", "Cancelar", "Selecionar", "Imprimir", "Ordem Código", "Ordem Nome", "Buscar", "Exportar", "Ajuda"}
        Private Const Separador As Integer = 2

        Private ReadOnly Barra As New ToolStrip
        Private ReadOnly Botoes(Chaves.Length - 1) As VBLibrary.VB6Button
        Private ReadOnly Estados(Chaves.Length - 1) As Integer

        Public Property CR_PermiteSelecao As Boolean

        Public Sub New()
            Barra.GripStyle = ToolStripGripStyle.Hidden
            Barra.Dock = DockStyle.Fill
            Barra.CanOverflow = True
            For i As Integer = 1 To Chaves.Length - 1
                If i = Separador Then
                    Barra.Items.Add(New ToolStripSeparator)
                    Continue For
                End If
                Dim b As New VBLibrary.VB6Button
                b.Key = Chaves(i)
                b.Name = "tbb" & Chaves(i)
                b.Text = Titulos(i)
                b.ToolTipText = Titulos(i)
                b.DisplayStyle = ToolStripItemDisplayStyle.Text
                AddHandler b.Click, AddressOf Botao_Click
                Botoes(i) = b
                Barra.Items.Add(b)
                Aplica(i, If(i = 1, 1, 0))
            Next
            Controls.Add(Barra)
        End Sub

        ' The button with that Key (tests click it as a user would, with PerformClick).
        Public ReadOnly Property Botao(Key As String) As VBLibrary.VB6Button
            Get
                For i As Integer = 1 To Botoes.Length - 1
                    If Botoes(i) IsNot Nothing AndAlso String.Equals(Chaves(i), Key, StringComparison.OrdinalIgnoreCase) Then Return Botoes(i)
                Next
                Return Nothing
            End Get
        End Property

        Private Sub Botao_Click(sender As Object, e As EventArgs)
            Dim b = CType(sender, VBLibrary.VB6Button)
            If b.Enabled Then RaiseEvent Clicado(b)
        End Sub

        Private Sub Aplica(Botao As Integer, Estado As Integer)
            If Botao < 1 OrElse Botao >= Botoes.Length OrElse Botoes(Botao) Is Nothing Then Return
            If Estado < 0 OrElse Estado > 2 Then Estado = 0
            Estados(Botao) = Estado
            Botoes(Botao).Available = (Estado <> 0)
            Botoes(Botao).Enabled = (Estado = 1)
        End Sub

        Public Sub CR_SetBarra(Mascara As String)
            Mascara = If(Mascara, "")
            For p As Integer = 1 To Botoes.Length - 3
                Dim Digito As String = If(p <= Mascara.Length, Mascara.Substring(p - 1, 1), "0")
                Aplica(p + 2, If(Char.IsDigit(Digito, 0), CInt(Digito), 0))
            Next
        End Sub

        Public Sub CR_SetBotao(Botao As Integer, Status As Integer)
            Aplica(Botao, Status)
        End Sub

        Public Sub CR_ClicaBotao(Botao As Integer)
            If Botao >= 1 AndAlso Botao < Botoes.Length AndAlso Botoes(Botao) IsNot Nothing Then RaiseEvent Clicado(Botoes(Botao))
        End Sub

        Public Function CR_BotaoAtivo(Botao As Integer) As Boolean
            Return Botao >= 1 AndAlso Botao < Botoes.Length AndAlso Estados(Botao) = 1
        End Function

        ' Captions shown (True) or only as tool tips; the bar has no images, so a hidden caption leaves
        ' the key's first letters.
        Public Sub CR_MostraTitulo(Mostra As Boolean)
            For i As Integer = 1 To Botoes.Length - 1
                If Botoes(i) IsNot Nothing Then Botoes(i).Text = If(Mostra, Titulos(i), Titulos(i).Substring(0, 3))
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
