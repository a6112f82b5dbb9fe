' Stand-in for CR77Lib.oRegistry (maker's common library, registry store): values under
' <CR_PermanentKey>\<CR_SubKey>\<section>. The stand-in keeps both hives in the user's part of
' the registry (Mono keeps it in a file of the user), so no administrator right is needed.
' CR77Lib.oRegistry also converts to CRRegMgr80.CRRegistry, the type callers declare.
Imports Microsoft.Win32

Namespace CR77Lib

    Public Module oRegistryGlobal

        Public ReadOnly oRegistry As New oRegistryClasse

    End Module

    Public Class oRegistryClasse

        Public Property CR_HKEY As Integer
        Public Property CR_PermanentKey As String = "SOFTWARE"
        Public Property CR_SubKey As String = ""

        Private ReadOnly Property Caminho(Secao As String) As String
            Get
                Return String.Join("\", {CR_PermanentKey, CR_SubKey, Secao}.Where(Function(s) Not String.IsNullOrEmpty(s)))
            End Get
        End Property

        Public Function CR_LeValor(Secao As String, Chave As String) As String
            Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(Caminho(Secao))
                If k Is Nothing Then Return ""
                Return CStr(If(k.GetValue(Chave), ""))
            End Using
        End Function

        Public Function CR_GravaValor(Secao As String, Chave As String, Valor As String) As Boolean
            Using k As RegistryKey = Registry.CurrentUser.CreateSubKey(Caminho(Secao))
                k.SetValue(Chave, If(Valor, ""))
            End Using
            Return True
        End Function

        Public Shared Widening Operator CType(o As oRegistryClasse) As CRRegMgr80.CRRegistry
            Return New CRRegMgr80.CRRegistry
        End Operator

    End Class

End Namespace
