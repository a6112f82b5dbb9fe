' Stand-in for CR77Lib.I_LogrCep (maker's common library, address of a CEP): filled by
' CR_f77BuscaLogradouro and read by the address screens.
Namespace CR77Lib

    Public Module I_LogrCepGlobal

        Public ReadOnly I_LogrCep As New I_LogrCepClasse

    End Module

    Public Class I_LogrCepClasse

        Public ReadOnly Property TpLogr As String = ""
        Public ReadOnly Property NoLogr As String = ""
        Public ReadOnly Property Bairro As String = ""
        Public ReadOnly Property Cidade As String = ""
        Public ReadOnly Property UnidFed As String = ""
        Public ReadOnly Property CodMun As String = ""

        Friend Sub Preenche(sTpLogr As String, sNoLogr As String, sBairro As String, sCidade As String, sUnidFed As String, sCodMun As String)
            _TpLogr = sTpLogr
            _NoLogr = sNoLogr
            _Bairro = sBairro
            _Cidade = sCidade
            _UnidFed = sUnidFed
            _CodMun = sCodMun
        End Sub

    End Class

End Namespace
