' Stand-in for CRResMgr80.crEnumRESNomeArquivo (maker's summary manager): how the summary file is
' named (CRGerenciadorResumos.CR_Formato); 0 is the plain name.
Namespace CRResMgr80

    Public Enum crEnumRESNomeArquivo
        crRESAcr4_Seq_Programa = 1
    End Enum

End Namespace
