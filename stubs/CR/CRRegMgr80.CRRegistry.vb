' Stand-in for CRRegMgr80.CRRegistry (maker's registry manager): values under
' <CR_PermanentKey>\<CR_SubKey>\<section>, kept for either root in the user's part of Mono's
' registry (a file of the user, no administrator right needed) — the same store as
' CR77Lib.oRegistry, so both read what the other wrote. CR_LeValor gives "" for a value never written.
Imports Microsoft.Win32

Namespace CRRegMgr80

    Public Class CRRegistry

        Public Property CR_HKEY As crEnumTipoHKEY = crEnumTipoHKEY.crHKEY_LOCAL_MACHINE
        Public Property CR_PermanentKey As String = "SOFTWARE"
        Public Property CR_SubKey As String = ""

        Private Function Caminho(Secao As String) As String
            Return String.Join("\", {CR_PermanentKey, CR_SubKey, Secao}.Where(Function(s) Not String.IsNullOrEmpty(s)))
        End Function

        Public Function CR_LeValor(Secao As String, Nome As String) As String
            Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(Caminho(Secao))
                If k Is Nothing Then Return ""
                Return CStr(If(k.GetValue(Nome), ""))
            End Using
        End Function

        Public Function CR_GravaValor(Secao As String, Nome As String, Valor As Object) As Boolean
            Using k As RegistryKey = Registry.CurrentUser.CreateSubKey(Caminho(Secao))
                k.SetValue(Nome, CStr(If(Valor, "")))
            End Using
            Return True
        End Function

    End Class

End Namespace
