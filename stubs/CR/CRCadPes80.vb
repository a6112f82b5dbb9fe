' Stand-in for CRCadPes80.CRCadastroDePessoal (the maker's personnel-record library): reads a person's current job (PESSOA_FIS_FUNC.pffCodCargo and its CES_CARGO name) on the session connection.
Namespace CRCadPes80

    Public Class CRCadastroDePessoal

        Public Property CR_iDBClasse As Integer
        Public Property CR_iDBConectStr As String = ""
        Public Property CR_iPessoaFisica As Boolean
        Public Property CR_iCadastroNormal As Boolean
        Public Property CR_iAprovAdmissao As Integer
        Public Property CR_EEMCodEmpresa As String = ""
        Public Property CR_EEMCodPessoa As Integer
        Public ReadOnly Property CR_PFFCodCargo As String = ""
        Public ReadOnly Property CR_PFFDenomCargo As String = ""

        ' True when the session connection is open (the connection string is not used again).
        Public Function CR_Conecta() As Boolean
            Return CRStubs.BD.Conectado
        End Function

        ' The job of the latest record of CR_EEMCodPessoa not yet ended; its name from the company's jobs first.
        Public Sub CR_BuscaDadosFuncionais()
            _CR_PFFCodCargo = CRStubs.BD.Texto("SELECT pffCodCargo FROM PESSOA_FIS_FUNC WHERE pffCodPessoa = ? ORDER BY (pffDtRescisao IS NULL) DESC, pffDtRescisao DESC LIMIT 1", CR_EEMCodPessoa).Trim()
            _CR_PFFDenomCargo = ""
            If _CR_PFFCodCargo = "" Then Return
            _CR_PFFDenomCargo = CRStubs.BD.Texto("SELECT Denominacao FROM CES_CARGO WHERE CodCargo = ? ORDER BY (CodEmpresa = ?) DESC LIMIT 1", _CR_PFFCodCargo, CR_EEMCodEmpresa).Trim()
        End Sub

    End Class

End Namespace
