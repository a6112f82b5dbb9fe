' Stand-in for CR77Lib.oFAD (maker's common library, options and parameters): module options
' (SIS_MODULO_OPCAO), company/branch and global parameters (SIS_PARAMETRO; global ones have
' CodEmpresa "" and branch 0) and the registration grouping of a person type (TIPO_PESSOA).
Imports BD = CRStubs.BD

Namespace CR77Lib

    Public Module oFADGlobal

        Public ReadOnly oFAD As New oFADClasse

    End Module

    Public Class oFADClasse

        ' An option of a module into Valor; True when the option is recorded.
        Public Function CR_fGetOpcaoModulo(NroModulo As Integer, NroOpcao As Integer, ByRef Valor As Object) As Boolean
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT Valor FROM SIS_MODULO_OPCAO WHERE NroModulo = ? AND NroOpcao = ?", NroModulo, NroOpcao)
            Dim b As Boolean = Not rs.EOF
            Valor = If(b, BD.Campo(rs, "Valor"), "")
            rs.Close()
            Return b
        End Function

        ' A parameter (global when CodEmpresa is "") into Valor: 0 when found, 1 otherwise. The
        ' export folder (2050) defaults to the session's temporary folder.
        Public Function CR_fGetParamGEF(Tipo As Integer, CodEmpresa As String, NroFilial As Integer, CodParametro As Integer, ByRef Valor As Object) As Integer
            Dim s As String = oModObjClasse.Parametro(If(CodEmpresa, ""), NroFilial, CodParametro)
            If s = "" AndAlso CodParametro = 2050 Then s = CR77LibLogin.HSIS.DiretorioTemp & IO.Path.DirectorySeparatorChar
            Valor = s
            Return If(s = "", 1, 0)
        End Function

        Public Function CR_fGetParametrosSistema(Tipo As Integer, CodEmpresa As String, NroFilial As Integer, CodParametro As Integer, ByRef Valor As Object) As Integer
            Valor = oModObjClasse.Parametro(If(CodEmpresa, ""), NroFilial, CodParametro)
            Return If(CStr(Valor) = "", 1, 0)
        End Function

        ' The registration grouping of a person type into CodAgrupMatr: 1 when the type exists.
        Public Function CR_fGetAgrupMatricula(TipoPessoa As Object, ByRef CodAgrupMatr As Object) As Integer
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT tppCodAgrupMatr FROM TIPO_PESSOA WHERE tppCodTipoPessoa = ?", Trim(CStr(If(TipoPessoa, ""))))
            Dim b As Boolean = Not rs.EOF
            CodAgrupMatr = If(b, BD.Campo(rs, "tppCodAgrupMatr"), "")
            rs.Close()
            Return If(b, 1, 0)
        End Function

    End Class

End Namespace
