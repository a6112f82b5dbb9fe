' Stand-in for the system calculator (calc.exe) that the main window's toolbar starts: the
' calculator is not part of the stand-ins, so the user is told so.
Imports System.Windows.Forms

Module Calculadora

    Sub Main()
        MessageBox.Show("A calculadora não está disponível nesta instalação.", "Calculadora", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Module
