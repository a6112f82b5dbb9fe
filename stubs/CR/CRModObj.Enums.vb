' Stand-in for the enums of CRModObj (maker's business objects), compared with CR77Lib values or
' passed to CR77Lib.oModObj: matrícula numbering (CR77Lib.P_InsNumMatr 1 = automatic, one
' sequence for the company), the GHE option (O_Opcoes.TipoGHE 1 = GHE) and what
' oModObj.CR_fGetMatrOuPessoa looks up (1 by matrícula, 2 by person).
Namespace CRModObj

    Public Enum TipoInsercaoNumMatricula
        Automatica = 1
    End Enum

    Public Enum TipoGHE
        GHE = 1
    End Enum

    Public Enum TipoBusPessoaOuMatricula
        Matricula = 1
        Pessoa = 2
    End Enum

End Namespace
