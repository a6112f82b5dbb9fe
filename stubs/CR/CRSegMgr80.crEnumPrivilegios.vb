' Stand-in for CRSegMgr80.crEnumPrivilegios (maker's security library): the operation whose
' privilege CR77Lib.CR_f76ChecaUsrPriv checks. The value is the position of that operation in
' the user's 4-character privilege string ("1" = allowed): 1 read, 2 write (include, edit,
' save), 3 delete, 4 print. The callers spell the same four operations in many ways; each name
' gets the operation of the toolbar action it guards (Acessar guards INCLUI, crPrivExecuta SALVA).
' The names after the blank line are used unqualified by files that do not import this enum.
Namespace CRSegMgr80

    Public Enum crEnumPrivilegios
        ' 1 - read
        crLeitura = 1
        crUsualLeitura = 1
        Ler = 1
        ' 2 - write: include, edit, save
        Acessar = 2
        ACESSO_UPDATE = 2
        Alterar = 2
        c_crPrivAlt = 2
        CR_Alteracao = 2
        CR_INCLUI = 2
        CR_Inclusao = 2
        CR_PODE_INCLUIR = 2
        CR_PRIV_ADD = 2
        CR_SEG_INCLUI = 2
        crAcesIncluir = 2
        crAltera = 2
        crAlterar = 2
        crEdit = 2
        crEndInsere = 2
        crePrivInclui = 2
        crINC = 2
        crInclui = 2
        crINCLUIR = 2
        crInclusao = 2
        CROpAlterar = 2
        crPodeIncluir = 2
        crPrivAltera = 2
        crPrivAlteracao = 2
        crPrivAlterar = 2
        crPrivExecuta = 2
        crPrivGravacao = 2
        crPrivINC = 2
        crPrivInclude = 2
        crPrivInclui = 2
        crPrivIncluir = 2
        crPrivInclusao = 2
        crPrvIncluir = 2
        crPrvInclusao = 2
        crpUp = 2
        CRSEG_PRIV_INCLUSAO = 2
        crUsualEdicao = 2
        EditaPriv = 2
        ePriv_Edit = 2
        ePrivEdicao = 2
        ePrivInclui = 2
        ePrivInclusao = 2
        Incluir = 2
        Inclusao = 2
        podeIncluir = 2
        priGRAVA = 2
        priv_Inclui = 2
        Priv_Incluir = 2
        PRIVILEGIO_INCLUSAO = 2
        PrivPodeIncluir = 2
        PRV_Alterar = 2
        ' 3 - delete
        c_crPrivDel = 3
        CR_EXCLUI = 3
        CR_Exclusao = 3
        CR_PRIV_DEL = 3
        CR_SEG_EXCLUI = 3
        crDel = 3
        crExclui = 3
        crEXCLUIR = 3
        crExclusao = 3
        CROpExcluir = 3
        crpDown = 3
        crPrivDelete = 3
        crPrivEXC = 3
        crPrivExclui = 3
        crPrivExcluir = 3
        crPrivExclusao = 3
        crPrvExcluir = 3
        crPrvRemocao = 3
        ePriv_Delete = 3
        ePrivExclui = 3
        ePrivExclusao = 3
        Excluir = 3
        Exclusao = 3
        priEXCLUI = 3
        priv_Exclui = 3
        Priv_Excluir = 3
        PRIVILEGIO_EXCLUSAO = 3
        PrivPodeExcluir = 3
        PRV_Excluir = 3
        ' 4 - print, run a report
        CR_Impressao = 4
        CR_IMPRIME = 4
        CR_PRIV_PRINT = 4
        CR_SEG_IMPRIME = 4
        crePrivExecuta = 4
        crImprime = 4
        crIMPRIMIR = 4
        crPrint = 4
        crPrivExecução = 4
        crPrivilegioExecutar = 4
        crPrivImp = 4
        crPrivImprime = 4
        CRPrivIMPRIMIR = 4
        crPrivPrint = 4
        crPrivRelatorio = 4
        crPrvExecutar = 4
        Impressao = 4
        Imprimir = 4
        LiberaImpressoes = 4
        PRIV_IMPRIME = 4
        Priv_RelExecutar = 4
        PRIVILEGIO_IMPRESSAO = 4
        PrivPodeImprimir = 4
        PRV_Imprimir = 4

        enPrivInclusao = 2
        SEG_INCLUSAO = 2
        priv_Insercao = 2
        CR_PRIV_REVISAR = 2
        crPriv_Alterar = 2
        crGRAVAR = 2
        crEditar = 2
        W = 2
        enPrivExclusao = 3
        SEG_EXCLUSAO = 3
        priv_Exclusao = 3
        CRPriv_Exclui = 3
        A = 3
        crPrivImpressao = 4
        enPrivImpressao = 4
        SEG_IMPRESSAO = 4
        priv_Impressao = 4
        P = 4
    End Enum

End Namespace
