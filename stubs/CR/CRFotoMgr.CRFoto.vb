' Stand-in for CRFotoMgr.CRFoto (the maker's photo control): shows the photo of person CR_iCodPessoa, read from the "fotos" folder beside the program (<code>.jpg, .jpeg, .png or .bmp).
Imports System.ComponentModel
Imports System.IO

Namespace CRFotoMgr

    Public Class CRFoto
        Inherits VBLibrary.VB6UserControl
        Implements ISupportInitialize

        Public Property CR_iCodPessoa As Integer

        Private ReadOnly picFoto As New PictureBox

        Public Sub New()
            picFoto.Dock = DockStyle.Fill
            picFoto.SizeMode = PictureBoxSizeMode.Zoom
            picFoto.BorderStyle = BorderStyle.FixedSingle
            Controls.Add(picFoto)
        End Sub

        Public Sub CR_BuscaFoto()
            CR_LimpaFoto()
            Dim Pasta As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "fotos")
            For Each Ext As String In {".jpg", ".jpeg", ".png", ".bmp"}
                Dim Arquivo As String = Path.Combine(Pasta, CR_iCodPessoa & Ext)
                If File.Exists(Arquivo) Then
                    ' Read into memory so the file is not held open.
                    picFoto.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(Arquivo)))
                    Return
                End If
            Next
        End Sub

        Public Sub CR_LimpaFoto()
            If picFoto.Image IsNot Nothing Then picFoto.Image.Dispose()
            picFoto.Image = Nothing
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
