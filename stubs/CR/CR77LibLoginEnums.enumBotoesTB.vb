' Stand-in for CR77LibLoginEnums.enumBotoesTB (maker's login library): toolbar button numbers for
' CRTBAR.CR_ClicaBotao; button 6 is the save button of the record bar.
Namespace CR77LibLoginEnums

    Public Enum enumBotoesTB
        iGRAVAR_SEM_IR = 6
    End Enum

End Namespace
