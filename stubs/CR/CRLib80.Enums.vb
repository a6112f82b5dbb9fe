' Stand-in for the enums of CRLib80 (maker's general library): the result of
' CR77Lib.oLib.CR_fValidaCompetencia (0 valid, 1 invalid) and the kind of an error kept in the
' program's TD_Erro records (the message-box style of a critical error).
Namespace CRLib80

    Public Enum crEnumValCompetencia
        crCompetenciaValida = 0
        crCompetenciaInvalida = 1
    End Enum

    Public Enum crEnumTipoErro
        crCRITICA = 16
    End Enum

End Namespace
