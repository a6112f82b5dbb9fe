' Stand-in for the enums of CRErro80 (maker's error library), passed to or compared with the
' results of CR77Lib.oErr: message styles are VB's MsgBox styles (16 critical; 36 yes/no with a
' question), results VB's MsgBoxResult (6 yes; CR_TrataErros: 4 retry = Resume, 5 ignore =
' Resume Next).
Namespace CRErro80

    Public Enum crEnumTipoErro
        crCRITICA = 16
    End Enum

    Public Enum crEnumErrorIcon
        CR_Error = 16
    End Enum

    Public Enum TIPO_ERRO
        CR_TE_SP_QUESTION = 36
    End Enum

    Public Enum crEnumRetMsg
        crMsgRetSIM = 6
    End Enum

    Public Enum crEnumRetErr
        crErrRetResume = 4
        crErrRetResumeNext = 5
    End Enum

    Public Enum crEnumErrorResume
        CR_ResumeNext = 5
    End Enum

End Namespace
