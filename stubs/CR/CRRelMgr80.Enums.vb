' Stand-in for the enums of CRRelMgr80 (maker's report manager): where Action sends the report
' (RptDestinoTipo, the argument of CRGerenciadorRelatorios.Action) and the export destination and
' format of Exporta.
Namespace CRRelMgr80

    Public Enum RptDestinoTipo
        rptJanela = 1
        rptImpressora = 2
    End Enum

    Public Enum crExpDestinationType
        crDestDisk = 1
        crEDTDiskFile = 1
    End Enum

    Public Enum crExpFormatType
        crEFTText = 8
        crFmtExportRecordEditFile = 9
    End Enum

End Namespace
