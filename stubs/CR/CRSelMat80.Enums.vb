' Stand-in for CRSelMat80's enums (the maker's employee selector library): the kinds of registration, person and last situation the screens ask the selector for (CRLibMatric.MATRIC), and the candidate choice.
Namespace CRSelMat80

    Public Enum crEnumTipoCadastro
        Todos = 0
        crTodasMat = 0
        crComSelecao = 0
        tpStrNormal = 0
        CR_TipoCadastro = 0
        crCadastroConfig = 0
        crMatricNormal = 1
        crCadFuncionario = 1
        crMatCadFuncional = 1
        crCadFolha = 1
        crTpCadMOdPessoal = 1
        crMTRIC_Cad_Saude = 1
        crCadPessoa = 2
        eCadPessoas = 2
        ceTpCadUsuario = 3
    End Enum

    Public Enum crEnumTipoPessoa
        crTodasPessoas = 0
        crPessoaGeral = 0
        CR_TipoPessoa = 0
        tpFiltro = 0
        crFisica = 1
        crPFisica = 1
        crPesFisica = 1
        crTpPesFisica = 1
        ceTpFisica = 1
        ePFisica = 1
        crMTRIC_Pessoa_Fisica = 1
        crFuncionario = 2
        crMatSoFuncionario = 2
        crPaciente = 3
    End Enum

    Public Enum crEnumUltimaSituacao
        crTodas = 0
        crSituacaoTodos = 0
        crSituacaoGeral = 0
        ceTodasSituacoes = 0
        crMTRIC_Ultima_Todas = 0
        CR_SituacaoAtual = 0
        tpFiltro = 0
        crAtivo = 1
        crAtual = 1
        crUltAtiva = 1
        crSituacaoAtiva = 1
        crSitAtiva = 1
        crMatUltimoOK = 1
        crMMAtivo = 1
        crMMInativo = 2
    End Enum

    ' For CRMATR.CR_iCandidato: 0 employees, 1 candidates, 2 both.
    Public Enum crEnumCandidatos
        crTodosTipos = 2
    End Enum

End Namespace
