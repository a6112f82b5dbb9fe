' Holds the program-wide state of the health module and the routines that load its options, apply
' user privileges and find overdue exams and protective equipment (EPI). The public fields carry
' values between parts of the program. O_sCarregaOpcoes fills O_Opcoes. O_fVerificaAcesso reads
' per-resource privileges into O_Priv and turns off MDI menu items and toolbar buttons.
' fVerificaExameVencido walks the exams tied to a person, then those mapped to the person's
' filial, lotação and cargo, and stops at the first missing or overdue one, using fIdadeAnos and
' fVerifVenc for due dates. fVerificaVctoEpiMpRs rebuilds the EPI due-date table and returns the
' items due soon; CR_fVerifVctoEPIColab either runs it or prints a given list as a summary, and
' two ADO helpers run a parameterised query and copy a row into an object.
Option Strict Off
Option Explicit On

Imports ADODB
Imports CR77Lib
Imports CRCfgMgr80
Imports CRErro80
Imports CRLgnMgr80
Imports CROpcMgr80
Imports CRResMgr80
Imports CRSegMgr80
Imports VBLibrary
Imports System.ComponentModel

''' <summary>
''' Because this is a Module, each Public field below is one program-wide value that any code can
''' read or overwrite, and it lasts until something overwrites it; the String fields start as "" so
''' they are never Nothing before first use.
''' </summary>
Module O_SAU
    'EQP_INDIV
    Public P_estCodAgrupMatr As String = ""
    Public P_eqiValEquip As Short
    Public P_eqiCodEquip As String = ""
    Public P_eqiDenominacao As String = ""
    Public P_eqiModoabre As Short
    Public P_eqiTipoEquipamento As String = ""
    Public P_eqiOrdemSet As Short
    Public P_eqvCodPessoa As Integer

    'EXM_MED
    Public P_exmCodExMed As String = ""
    Public P_exmDenominacao As String = ""
    Public P_exmObservacao As String = ""
    Public P_exmValidade As Short
    Public P_exmTipoExame As Short
    Public P_exmPeriodicidade As Short
    Public P_exmComplPartExAdm As Short
    Public P_exmComplPartExPosAdm As Short
    Public P_exmComplPartExDem As Short
    Public P_exmComplPartExPer As Short
    Public P_exmComplPartExRet As Short
    Public P_exmComplPartExTrc As Short
    Public P_exmSexo As Short
    Public P_exmCustoExame As Double
    Public P_exmIdRelAnual As Short

    Public P_exmExmAsoVincGHECargos As Short

    Public P_exmExameNaoIntASO As Short 'tb_saude.0896
    Public P_exmExameNaoIntPPP As Short 'tb_saude.0896

    Public p_ESprocRealizado As String = ""
    Public P_ExmMedCplMenor18 As Short
    Public P_ExmMedCpl18a45 As Short
    Public P_ExmMedCplMaior45 As Short
    Public P_ExmHabilitado As Short

    'EXMMEDPER
    Public P_exvCodPessoa As Integer


    ''' <summary>
    ''' Declared As Object, like the other date fields here, so it can hold a Date, date text or
    ''' Nothing, and code reading it has to allow for each of these.
    ''' </summary>
    Public P_cipDataInicio As Object
    Public P_cipDataFim As Object
    Public P_cipCodCIPA As String = ""
    Public P_cipDenominacao As String = ""

    Public P_BrdDataInicio As Object
    Public P_BrdDataFim As Object
    Public P_BrdCod As String = ""
    Public P_BrdDenominacao As String = ""

    'EXAM_INDIV
    Public P_cieCodPessoa As Integer
    Public P_cieCodAgrupMatr As String = ""
    Public P_cieNomePessoa As String = ""

    Public P_expCodPessoa As Integer
    Public P_expNomePessoa As String = ""
    Public P_expMatricula As Integer
    Public P_expLotacao As String = ""
    Public P_expNroFilial As Short
    Public P_expSeqRef As Short
    Public P_expCodExame As String = ""
    Public P_expCodStr1 As String = ""
    Public P_expCodStr2 As String = ""
    Public P_expDenominacao As String = ""
    Public P_expCmpStr1 As String = ""
    Public P_expCmpStr2 As String = ""
    Public P_expCandidato As Short
    Public P_expData As Object
    Public P_expDataVecto As Object
    Public P_expModoAbre As Short
    Public P_expTpExmOcup As String = ""

    Public P_tnrCodPessoa As Integer
    Public P_tnrMatricula As Integer
    Public P_tnrNroFilial As Short
    Public P_tnrCandidato As Short
    Public P_tnrPesFisJur As Short
    Public P_tnrPesFisCadastro As Short
    Public P_tnrTipoPessoa As String = ""
    Public P_tnrCodAgrupMatr As String = ""
    'MAP_RISCO
    Public S_mapCodCargo As String = ""
    Public S_mapCodLotacao As String = ""
    Public S_mapModoAbre As Short
    Public S_mapDtRegistro As Object
    Public S_mapCodRisco As Short
    Public S_mapCodGrupoRisco As Short
    Public S_mapNroFilial As Short

    'SAU_LOTE_EXAME
    Public S_sleCodExame As String = ""
    Public S_sleModoAbre As Short
    Public S_sleCodCargo As String = ""
    Public S_sleCodLotacao As String = ""
    Public S_sleNroFilial As Short
    Public S_sleTipoExame As Short
    'EXMPESIND_MAPA

    Public P_seiCodAgrupMatr As String = ""
    Public S_seiModoAbre As Short
    Public P_seiPesFisJur As Short
    Public P_seiPesFisCadastro As Short
    Public P_seiTipoPessoa As String = ""
    Public S_seiCodPessoa As Integer
    Public S_seiTipoExame As Short
    Public S_seiCodExame As String = ""

    'SAU_MED_DET
    Public O_smdModoAbre As Short
    Public O_smdCodMedico As Integer

    'CONSULTA_FICHA
    Public P_cslCodPessoa As Integer
    Public P_cslDataConsulta As Object
    Public P_cslHoraConsulta As String = ""
    Public P_cslDataAfast As Object
    Public P_cslFilial As Short
    Public P_cslTipoAfast As String = ""
    Public P_cslAtestado As Short
    Public P_cslMatricula As String = ""
    'SAU_LOTE_MEDIC
    Public P_slmNroFilial As Short
    Public P_slmCodLotacao As String = ""
    Public P_mdcCodMedicamento As Integer
    Public P_mdcModoAbre As Short
    'SAU_MED_FARMA
    Public P_smfCodMedicamento As Integer
    Public P_smfModoAbre As Short
    'MOV_MEDICAMENTO_VENC
    Public P_mmvDataRegistro As Object
    Public P_mmvOperacao As String = ""
    'SAU_CALENDARIO
    Public P_scaNroFilial As Short
    Public P_scaCodPrograma As Integer
    Public P_scaModoAbre As Short
    'SAU_ATESTADO
    Public P_saaDataRegistro As Object
    Public P_saaDenomPrograma As String = ""
    Public P_saaModoAbre As Short

    Public P_ModoOperacao As Short
    Public P_CodRetorno As Short

    'Afastamento
    Public P_hafFilial As Short
    Public P_hafCodAgrupMatr As String = ""
    Public P_hafMatricula As Integer
    Public P_hafCandidato As Short
    Public P_hafCodPessoa As Integer
    Public P_hafNomePessoa As String = ""
    Public P_hafDenominacao As String = ""
    Public P_hafCodStr1 As String = ""
    Public P_hafCodCID As String = ""
    Public P_hafNomeMedico As String = ""
    Public P_hafNroCRM As String = ""
    Public P_hafNomeClinica As String = ""
    Public P_hafCodEncam As String = ""
    Public P_hafDenomEncam As String = ""
    Public P_hafData As Object
    Public P_hafData1 As Object
    Public P_hafDataFimEstabil As Object
    Public P_hafDataParto As Object
    Public P_hfaDiasSaldo As Single
    Public P_hfaDiasAntec As Single
    Public P_hafCmpInt1 As Short
    Public P_hafCmpLng1 As Integer
    Public P_hafCmpLng2 As Integer
    Public P_hafCmpStr1 As String = ""
    Public P_hafCmpStr2 As String = ""
    Public P_hafDataEntregaAtestado As Object
    'eSocial
    Public P_hafRAIS As String = ""
    Public P_hafREMAG As String = ""
    Public P_hafRetRAIS As String = ""
    Public P_hafRetREMAG As String = ""
    Public P_hafMotivoAfast As String = ""
    Public P_hafDenomMotAfast As String = ""
    Public P_hafUsrPrivInd As String = ""
    Public P_hafHorasAfastamento As Short
    Public P_hafMinutosAfastamento As Short
    Public P_hafESTpAcidenteTransito As Short
    Public P_hafESCessaoInfoOnus As Short
    Public P_hafESMSindInfoOnus As Short
    Public P_hafESCessaoCNPJCessionario As String = ""
    Public P_hafESMSindCNPJSindicato As String = ""
    Public P_hafESDtAltMotivo As Object
    Public P_hafESCodMotivoAnterior As String = ""
    Public P_hafESIndEfeitoRetroativo As Short
    Public P_hafOrigemAlt As Short
    Public P_hafNroProcesso As String = ""
    Public P_hafESIntegraESocial As Short
    Public P_hafIndAlteracao As Short
    Public P_hafESMECnpjMandElet As String = ""
    Public P_hafESCessaoRespRemun As Short
    Public P_hafESMEIndRemunCargo As Short
    Public P_hafESIndAfastMesmoMtv As Short
    Public P_hafESIndCessao As Short
    Public P_hafESDescrSitExerc As String = ""

    'CID PENDENTE
    Public P_hafCidPendInd As Short
    Public P_hafCidPendData As Object

    'AFAS_DOCUMENTO
    Public P_hafNroDocumento As String = ""
    Public P_hafTipoDocumento As String = ""
    Public P_hafTipoMovimento As String = ""
    Public P_hafDataDocumento As String = ""
    Public P_hafDataRetroativaDocumento As String = ""
    Public P_hafObservacaoDocumento As String = ""

    Public P_IA As TD_TipoAfast

    'SAU_PROGRAMADO
    Public O_sppCodPessoa As Integer
    Public O_sppNomeColaborador As String = ""
    Public O_sppMatricula As Integer
    Public O_sppNroFilial As Short
    Public O_sppDataInicial As Object
    'SAU_PROGRAMADO_CARGO
    Public O_spcModoAbre As Short
    Public O_spcEmissaoCat As Object
    'SAU_FICHA_PROGRAM
    Public O_sfpDataCargo As Object
    Public O_sfpModoOperacao As Short
    Public O_sfpCodRetorno As Short
    Public O_sfpCodCargo As String = ""
    Public O_sfpDenomCargo As String = ""
    'SAU_PROGRAM_RISCO
    Public O_sprNroGrau As Short
    Public O_sprCodFator As String = ""
    'SAU_PROGRAMADO_GRAU
    Public O_spgDataInicialCargo As Object
    Public O_spgModoOperacao As Short
    Public O_spgCodRetorno As Short

    Public O_speDataInicialExpos As Object
    Public O_speCodGrupoRisco As Short
    Public O_speCodRisco As Short
    Public O_speNroSequencial As Short
    Public O_speModoOperacao As Short
    Public O_speCodRetorno As Short
    'SAU_PROGRAMADO_EXAME
    Public O_spxTipoExame As String = ""
    Public O_spxDataExame As Object
    Public O_spxModoOperacao As Short
    Public O_spxCodRetorno As Short

    Public C_FG As TD_FatorGrau

    ' EQUIP CAD MARCAS
    Public O_feqModoAbre As Short
    Public O_feqCodFabricante As String = ""

    ''' <summary>
    ''' Filled by O_fVerificaAcesso with per-resource privileges; a member is assigned only when its
    ''' menu group passed the read check, otherwise it keeps whatever value it held before the call.
    ''' </summary>
    Public O_Priv As TD_Privilegio
    ''' <summary>
    ''' Working array of O_fVerificaAcesso: it is sized and filled there and erased on every exit
    ''' path, so outside that call it holds nothing.
    ''' </summary>
    Public O_Rec() As TD_Recurso

    ' S_LOTE_EQP_IND
    Public S_lciModoAbre As Short
    Public S_lciNroFilial As Short
    Public S_lciOrdemSet As Short
    Public S_lciCodEquipamento As String = ""
    Public S_lciCodCargo As String = ""
    Public S_lciCodLotacao As String = ""
    Public S_lciTipoEquipamento As String = ""

    ' S_LOTE_EQUIP
    Public S_lcpModoAbre As Short
    Public S_lcpNroFilial As Short
    Public S_lcpCodEquipamento As String = ""
    Public S_lcpCodLotacao As String = ""
    Public S_lcpDenomEquip As String = ""
    Public S_lcpTipoEquipamento As String = ""
    Public S_lcpDataRegistro As Object
    Public S_lcpOperacao As Short

    ' EQUIP PESSOA
    Public P_eqpCandidato As Short
    Public P_eqpPesFisJur As Short
    Public P_eqpPesFisCadastro As Short
    Public P_eqpTipoPessoa As String = ""
    Public P_eqpCodPessoa As Integer
    Public P_eqpCodAgrupMatr As String = ""
    Public P_eqpDenominacao As String = ""
    Public P_eqpData As Object
    Public P_eqpCodEquipamento As String = ""
    Public P_eqpTipoEquipamento As String = ""
    Public P_eqpDenomTipoEquipamento As String = ""
    Public P_eqpQuantidade As Double
    Public P_eqpRecibo As String = ""
    Public P_eqpDataDevolucao As Object
    Public P_eqpModoOperacao As Short
    Public P_eqpCodRetorno As Short
    Public P_eqpNrofilial As Short

    ' Medico
    Public oOpcMgr As New CROpcMgr80.CRGerenciadorOpcoes()

    ' SAU_RECOMEND_EQUIP
    Public O_sreCodEquipamento As String = ""
    Public O_sreDenomEquip As String = ""
    Public O_sreTipoEquipamento As String = ""
    Public O_sreNroCaEpi As String = ""
    Public O_sreModoOperacao As Short
    Public O_sreCodRetorno As Short
    Public O_sreMedProt As Short
    Public O_sreCondFunc As Short
    Public O_srePrzValid As Short
    Public O_srePerTroca As Short
    Public O_sreHigien As Short
    Public O_sreUsoInit As Short
    Public O_sreESEficacia As Short

    'Opções
    Public O_UsuarioMedico As Boolean
    ''' <summary>
    ''' Filled by O_sCarregaOpcoes, defaults first and stored values over them; fVerificaVctoEpiMpRs
    ''' reads VerifVctoEpi from it, so options must be loaded before that runs.
    ''' </summary>
    Public O_Opcoes As TD_Opcoes

    '0392
    Public P_scmNroFilial As Short
    Public P_scmCodMedicamento As Short
    Public P_scmCodLotacao As String = ""
    Public P_scmDenomMedicamento As String = ""
    Public P_scmQuantidade As Double
    Public P_GPSEscolhida As String = ""

    Public gTipoAmbAtualeSocial As Short

    'GSE
    Public P_lotCodGSE As String = ""
    Public P_lotDenomGSE As String = ""
    Public P_crgCodGSE As String = ""
    Public P_crgDenomGSE As String = ""

    'Tabela Saude
    Public CT_CodTabela As String = ""
    Public CT_DenTabela As String = ""

    'PS_NRO_SAUDE
    Public P_hafNroProtocolo As String = ""

    Public T_itrModoAbre As Short
    Public T_itrCodInstrutor As String = ""
    Public T_itrNome As String = ""


#Region "AB_SAU_OPCOES"
    ''' <summary>
    ''' Loads module options into O_Opcoes from two sources: options 0 to 4 through oOpcMgr, where
    ''' "0" means unset, and options 5, 6, 7, 13, 18, 19, 20 and 21 of module 7 through oFAD, where
    ''' a False return or empty text means unset. An unset option keeps the default written in the
    ''' first With block.
    ''' </summary>
    Sub O_sCarregaOpcoes()
        ' With Resume Next, a failed conversion such as CShort on non-numeric text skips only that
        ' assignment, so the field keeps the default set just below; that is why every default is
        ' written before any stored value is read.
        On Error Resume Next
        Dim sResult As String
        Dim sDefault As String
        Dim sGet As String

        ' Defaults: GeraCargoEspecif is 2, DiasVctoCA and DiasVctoEPIColab are 0, the other
        ' numeric options are 1 and the two text options are empty.
        With O_Opcoes
            .CadastroFuncoes = 1
            .DataPPP = ""
            .ExamesMedicosPPP = 1
            .VerifVctoEpi = 1
            .ControleEPI = 1
            .SubstituicaoPPP = 1
            .PareceresMedicos = ""
            .PreencheItem17PPP = 1
            .CadastroUnidades = 1
            .TipoGHE = 1
            .DiasVctoCA = 0
            .GeraCargoEspecif = 2
            .DiasVctoEPIColab = 0
        End With


        With oOpcMgr
            sResult = .CR_GetValorOpcao(0)

            'Valor = 0 no banco - Cadastro de Faunções desabilitado, como default como true
            If sResult = "0" Then
                O_Opcoes.CadastroFuncoes = 1
            Else
                O_Opcoes.CadastroFuncoes = CShort(sResult)
            End If

            sResult = .CR_GetValorOpcao(1)

            ' Both the stored "0" and any text IsDate rejects give an empty DataPPP, so after this
            ' block DataPPP is either empty or text that parses as a date.
            If sResult = "0" Then
                O_Opcoes.DataPPP = ""
            Else
                If Not IsDate(sResult) Then
                    O_Opcoes.DataPPP = ""
                Else
                    O_Opcoes.DataPPP = sResult
                End If
            End If

            sResult = .CR_GetValorOpcao(2)
            If sResult = "0" Then
                O_Opcoes.ExamesMedicosPPP = 1
            Else
                O_Opcoes.ExamesMedicosPPP = CShort(sResult)
            End If

            sResult = .CR_GetValorOpcao(3)
            If sResult = "0" Then
                O_Opcoes.VerifVctoEpi = 1
            Else
                O_Opcoes.VerifVctoEpi = CShort(sResult)
            End If

            sResult = .CR_GetValorOpcao(4)
            If sResult = "0" Then
                O_Opcoes.ControleEPI = 1
            Else
                O_Opcoes.ControleEPI = CShort(sResult)
            End If

        End With

        sDefault = ""
        sGet = ""
        sResult = ""
        ' For the oFAD options, SubstituicaoPPP, CadastroUnidades, TipoGHE, DiasVctoCA,
        ' GeraCargoEspecif and DiasVctoEPIColab go through Val, which never fails: "12abc" gives
        ' 12 and "abc" gives 0, overriding the default. PreencheItem17PPP goes through CShort,
        ' which fails on such text, so Resume Next leaves its default of 1.
        If Not oFAD.CR_fGetOpcaoModulo(7, 5, sResult) Then
            O_Opcoes.SubstituicaoPPP = 1
        Else
            If sResult = "" Then
                O_Opcoes.SubstituicaoPPP = 1
            Else
                O_Opcoes.SubstituicaoPPP = Val(sResult)
            End If
        End If

        sResult = ""
        If Not oFAD.CR_fGetOpcaoModulo(7, 6, sResult) Then
            O_Opcoes.PareceresMedicos = ""
        Else
            If sResult = "" Then
                O_Opcoes.PareceresMedicos = ""
            Else
                ' Turns a comma list into single-quoted items: "1,2,3," loses its trailing comma
                ' to give "1,2,3", each comma becomes "','" to give "1','2','3", and the outer
                ' quotes make "'1','2','3'". Only one trailing comma is removed.
                If Right(sResult, 1) = "," Then
                    sResult = Mid(sResult, 1, Len(sResult) - 1)
                End If

                sDefault = ","
                sGet = "','"
                sResult = Replace(sResult, sDefault, sGet, 1, -1, CompareMethod.Binary)
                sResult = "'" & sResult & "'"
                O_Opcoes.PareceresMedicos = sResult
            End If
        End If

        sResult = ""
        If Not oFAD.CR_fGetOpcaoModulo(7, 7, sResult) Then
            O_Opcoes.PreencheItem17PPP = 1
        Else
            If sResult = "" Then
                O_Opcoes.PreencheItem17PPP = 1
            Else
                O_Opcoes.PreencheItem17PPP = CShort(sResult)
            End If
        End If

        sResult = ""
        If Not oFAD.CR_fGetOpcaoModulo(7, 13, sResult) Then
            O_Opcoes.CadastroUnidades = 1
        Else
            If sResult = "" Then
                O_Opcoes.CadastroUnidades = 1
            Else
                O_Opcoes.CadastroUnidades = Val(sResult)
            End If
        End If

        'Utiliza GHE 
        sResult = ""
        If Not oFAD.CR_fGetOpcaoModulo(7, 18, sResult) Then
            O_Opcoes.TipoGHE = 1
        Else
            If sResult = "" Then
                O_Opcoes.TipoGHE = 1
            Else
                O_Opcoes.TipoGHE = Val(sResult)
            End If
        End If

        sResult = ""
        If Not oFAD.CR_fGetOpcaoModulo(7, 19, sResult) Then
            O_Opcoes.DiasVctoCA = 0
        Else
            If sResult = "" Then
                O_Opcoes.DiasVctoCA = 0
            Else
                O_Opcoes.DiasVctoCA = Val(sResult)
            End If
        End If

        sResult = ""
        If Not oFAD.CR_fGetOpcaoModulo(7, 20, sResult) Then
            O_Opcoes.GeraCargoEspecif = 2
        Else
            If sResult = "" Then
                O_Opcoes.GeraCargoEspecif = 2
            Else
                O_Opcoes.GeraCargoEspecif = Val(sResult)
            End If
        End If

        'Nova opcao disponibilizada na versao 8.0.6378.6486
        sResult = ""
        If Not oFAD.CR_fGetOpcaoModulo(7, 21, sResult) Then
            O_Opcoes.DiasVctoEPIColab = 0
        Else
            If sResult = "" Then
                O_Opcoes.DiasVctoEPIColab = 0
            Else
                O_Opcoes.DiasVctoEPIColab = Val(sResult)
            End If
        End If
    End Sub
#End Region

#Region "AB_SA_0002"
    ''' <summary>
    ''' Age in completed years on pData. DateDiff with "yyyy" counts calendar-year boundaries, so
    ''' one year is taken off while the birthday of pData's year is still ahead: someone born
    ''' 31/12/2000 is 17 on 01/01/2018.
    ''' </summary>
    Public Function fIdadeAnos(ByVal pDataNascim As Object, ByVal pData As Object) As Short
        Dim iIdade As Short = VBLibrary.VB6VariantMethods.DateDiff6("yyyy", pDataNascim, pData)
        If CDate(VBLibrary.VB6VariantMethods.DateAdd6("yyyy", iIdade, pDataNascim)) > CDate(pData) Then iIdade -= 1
        Return iIdade
    End Function

    ''' <summary>
    ''' Names a periodicity code: 1 to 9, 11 and 12 have names, and 10 or any other value gives an
    ''' empty string. fVerifVenc uses the same codes for its due-date arithmetic.
    ''' </summary>
    Public Function T_fDescrPeriod(ByVal pPeriod As Short) As String
        Select Case pPeriod
            Case 1 : T_fDescrPeriod = "Mensal"
            Case 2 : T_fDescrPeriod = "Bimensal"
            Case 3 : T_fDescrPeriod = "Trimestral"
            Case 4 : T_fDescrPeriod = "Semestral"
            Case 5 : T_fDescrPeriod = "Anual"
            Case 6 : T_fDescrPeriod = "Bienal"
            Case 7 : T_fDescrPeriod = "Trienal"
            Case 8 : T_fDescrPeriod = "Semestral Após 1 Ano"
            Case 9 : T_fDescrPeriod = "Anual Após 6 Meses"
            Case 11 : T_fDescrPeriod = "Bienal Após 6 Meses"
            Case 12 : T_fDescrPeriod = "Trienal Após 6 Meses"
            Case Else : T_fDescrPeriod = ""
        End Select
    End Function

    ''' <summary>
    ''' Names occupational exam kinds 1 to 7; other values give "". The order matches
    ''' T_sCarregaTpExmOcup, so a list position plus one is the code decoded here.
    ''' </summary>
    Public Function T_fTipoExameOcup(ByVal pTpExm As Short) As String

        Select Case pTpExm
            Case 1 : T_fTipoExameOcup = "Admissional"
            Case 2 : T_fTipoExameOcup = "Demissional"
            Case 3 : T_fTipoExameOcup = "Periódico"
            Case 4 : T_fTipoExameOcup = "Retorno ao Trabalho"
            Case 5 : T_fTipoExameOcup = "Mudança Função"
            Case 6 : T_fTipoExameOcup = "Eventual"
            Case 7 : T_fTipoExameOcup = "Pós-Admissional"
            Case Else : T_fTipoExameOcup = ""
        End Select

    End Function

    ''' <summary>
    ''' Names exam kinds 1 to 5, the same numbers T_sCarregaTpExames stores as ItemData; other
    ''' values give "". fVerificaExameVencido handles kind 1 (Ocupacional) separately, through a
    ''' periodic record, and every other kind through the exam's own periodicity.
    ''' </summary>
    Public Function T_fTipoExame(ByVal pTpExm As Short) As String

        Select Case pTpExm
            Case 1 : T_fTipoExame = "Ocupacional"
            Case 2 : T_fTipoExame = "Quadro I"
            Case 3 : T_fTipoExame = "Quadro II"
            Case 4 : T_fTipoExame = "Outros Tipos"
            Case 5 : T_fTipoExame = "Audiométrico"
            Case Else : T_fTipoExame = ""
        End Select

    End Function

    ''' <summary>
    ''' Fills the combo in code order: position 0 is Mensal (code 1) and position 11 is Trienal Após
    ''' 6 Meses (code 12), so position plus one is the code. Position 9, Faixa Etária, is code 10,
    ''' which T_fDescrPeriod leaves nameless and which fVerificaExameVencido treats as the age-band
    ''' case. No ItemData is set, so inserting an entry shifts every later code.
    ''' </summary>
    Public Sub T_sCarregaPeriodicidade(ByRef pCbPeriodicidade As VB6ComboBox)
        pCbPeriodicidade.AddItem("Mensal", -1)
        pCbPeriodicidade.AddItem("Bimensal", -1)
        pCbPeriodicidade.AddItem("Trimestral", -1)
        pCbPeriodicidade.AddItem("Semestral", -1)
        pCbPeriodicidade.AddItem("Anual", -1)
        pCbPeriodicidade.AddItem("Bienal", -1)
        pCbPeriodicidade.AddItem("Trienal", -1)
        pCbPeriodicidade.AddItem("Semestral Após 1 Ano", -1)
        pCbPeriodicidade.AddItem("Anual Após 6 Meses", -1)
        pCbPeriodicidade.AddItem("Faixa Etária", -1)                  '0959
        pCbPeriodicidade.AddItem("Bienal Após 6 Meses", -1)           '0959
        pCbPeriodicidade.AddItem("Trienal Após 6 Meses", -1)          '0959
    End Sub

    ''' <summary>
    ''' Unlike the two other loaders, this one stores each code as ItemData, so the selected code
    ''' can be read without relying on list position; the numbers match T_fTipoExame.
    ''' </summary>
    Public Sub T_sCarregaTpExames(ByRef pCbTpExame As VB6ComboBox)
        pCbTpExame.AddItem("Ocupacional", -1) : pCbTpExame.set_ItemData(pCbTpExame.NewIndex, 1)
        pCbTpExame.AddItem("Quadro I", -1) : pCbTpExame.set_ItemData(pCbTpExame.NewIndex, 2)
        pCbTpExame.AddItem("Quadro II", -1) : pCbTpExame.set_ItemData(pCbTpExame.NewIndex, 3)
        pCbTpExame.AddItem("Outros Tipos", -1) : pCbTpExame.set_ItemData(pCbTpExame.NewIndex, 4)
        pCbTpExame.AddItem("Audiométrico", -1) : pCbTpExame.set_ItemData(pCbTpExame.NewIndex, 5)
    End Sub

    ''' <summary>
    ''' No ItemData here: position plus one is the code T_fTipoExameOcup decodes, so the two lists
    ''' must be kept in the same order.
    ''' </summary>
    Public Sub T_sCarregaTpExmOcup(ByRef pCbTpExame As VB6ComboBox)
        pCbTpExame.AddItem("Admissional", -1)
        pCbTpExame.AddItem("Demissional", -1)
        pCbTpExame.AddItem("Periódico", -1)
        pCbTpExame.AddItem("Retorno ao Trabalho", -1)
        pCbTpExame.AddItem("Mudança Função", -1)
        pCbTpExame.AddItem("Eventual", -1)
        pCbTpExame.AddItem("Pós-Admissional", -1)
    End Sub

#End Region

#Region "AB_SAU_SEGURANCA"

    ''' <summary>
    ''' Decides the access of the logged-in user and turns off MDI menu items and toolbar buttons
    ''' the user may not use. It returns False only when the resource search reports a database
    ''' error or an error reaches the handler; turning controls off never changes the result.
    ''' Nothing here sets Enabled to True, so a control turned off by any check stays off, and
    ''' controls no check touches keep their current state.
    ''' </summary>
    Public Function O_fVerificaAcesso() As Boolean

        On Error GoTo FTrataErro
        ' Declaração de variáveis
        Dim nI As Short ' Variável de controle de loop
        Dim nLimLoop As Short
        Dim gRecSist As RecursoSistema
        Dim lDesabMnuCadastro As Boolean
        'CR_SEC0002 - alteracao para identificar quando é usuario medico
        O_UsuarioMedico = oModObj.CR_f76VerificaSeMedico(HSIS.UsrNome, CR77Lib.P_EmpExMed)
        ' Doctor status gates mnuExmOpc_001, _005, _006, _008 and _012 and their buttons in both
        ' branches below, on top of any privilege; one CustomID forces it on for everyone.
        If HSIS.CustomID = "CST0013" Then O_UsuarioMedico = True    '(Temporário)

        gRecSist = New RecursoSistema
        'Assume a ação pode ser executada ate que seja identificado um critério
        'de exclusão
        O_fVerificaAcesso = True

        ' A opção menu só será habilitada caso no acesso ao sistema 
        ' Caso o usuário seja um adm do sistema todas as opções são habilitadas,
        '    pois o mesmo possui acesso a toda demais classes de usuários

        If HSIS.UsrNivel = 0 Then
            ' UsrNivel 0 skips the per-resource privileges altogether and leaves O_Priv untouched;
            ' only the doctor-only options are turned off here, and for two CustomIDs the
            ' individual exam and ASO entries also go off for non-doctors.
            If HSIS.CustomID = "CST0041" Or HSIS.CustomID = "CST0021" Then                               '0462
                If Not O_UsuarioMedico Then                                                              '0462
                    CR77LibView.FMDI.mnuExmOpc_005.Enabled = False
                    CR77LibView.FMDI.mnuExmOpc_006.Enabled = False
                    ' The toolbar is reached by control name through the form's Controls6
                    ' collection, which is why FMDI is cast to VB6Form; each button is then picked
                    ' by its key.
                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("EXAM_INDIV").Enabled = False
                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("ASO").Enabled = False
                End If                                                                                   '0462
            End If                                                                                       '0462
            If Not O_UsuarioMedico Then
                CR77LibView.FMDI.mnuExmOpc_008.Enabled = False  'consulta
                CR77LibView.FMDI.mnuExmOpc_007.Visible = False
            End If

            If Not O_UsuarioMedico Then                                                                  '0462

                CR77LibView.FMDI.mnuExmOpc_012.Enabled = False                                              '0402
                CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("HIST_AVAL").Enabled = False

            End If                                                                                       '0462

            If Not O_UsuarioMedico Then                                                                  '0462
                CR77LibView.FMDI.mnuExmOpc_001.Enabled = False
            End If
        Else
            ' Indexes 0 to 44 each get one resource code below; every entry starts with the user's
            ' level privilege, so a resource the search returns no row for is judged by that
            ' level.
            ReDim O_Rec(45)
            For nI = 0 To 44
                O_Rec(nI).Privilegio = HSIS.UsrPrivilegioNivel
                VB6Methods.DoEvents6()
            Next
            VB6Methods.DoEvents6()

            ' Recursos do sistema
            '--------------------
            O_Rec(0).CodRecurso = "CADASTRO"
            ' The order of these codes matters: the second pass walks them by index, and each
            ' group header (CADASTRO, EXAME, OPCEQUIP, PPP, OPCOES, RELAT) sets the flag read by
            ' the items after it, so an item has to stay after its header.
            O_Rec(1).CodRecurso = "EXMMED"
            O_Rec(2).CodRecurso = "RISCO"
            O_Rec(3).CodRecurso = "UNIDADE"
            O_Rec(4).CodRecurso = "FUNCAO"
            O_Rec(5).CodRecurso = "DOENCA"
            O_Rec(6).CodRecurso = "MEDICO"
            O_Rec(7).CodRecurso = "FCHAVAL"
            O_Rec(8).CodRecurso = "EQUIPAM"
            O_Rec(9).CodRecurso = "FORNEC"
            O_Rec(10).CodRecurso = "CIPA"
            O_Rec(11).CodRecurso = "TRNNR"
            O_Rec(12).CodRecurso = "CADGSE"
            O_Rec(13).CodRecurso = "CADCNES"
            O_Rec(14).CodRecurso = "ATPEINAP"
            O_Rec(15).CodRecurso = "INSTRSAU"
            O_Rec(16).CodRecurso = "BRIGADA"
            O_Rec(17).CodRecurso = "EXAME"
            O_Rec(18).CodRecurso = "MAPRISCO"
            O_Rec(19).CodRecurso = "MAPEXAM"
            O_Rec(20).CodRecurso = "MAPINDEXM"
            O_Rec(21).CodRecurso = "CONVEXAM"
            O_Rec(22).CodRecurso = "EXMCOLAB"
            O_Rec(23).CodRecurso = "ASO"
            O_Rec(24).CodRecurso = "CONSULTA"
            O_Rec(25).CodRecurso = "REGAFAST"
            O_Rec(26).CodRecurso = "ATESTADO"
            O_Rec(27).CodRecurso = "HISTAVCLIN"
            O_Rec(28).CodRecurso = "PCMSO"
            O_Rec(29).CodRecurso = "PPRA"
            O_Rec(30).CodRecurso = "OPCEQUIP"
            O_Rec(31).CodRecurso = "EQPCOLAB"
            O_Rec(32).CodRecurso = "MAPAEPI"
            O_Rec(33).CodRecurso = "MAPAEPC"
            O_Rec(34).CodRecurso = "PRIMSOC"
            O_Rec(35).CodRecurso = "PPP"
            O_Rec(36).CodRecurso = "PPPRESP"
            O_Rec(37).CodRecurso = "PPPEDICAO"
            O_Rec(38).CodRecurso = "OPCOES"
            O_Rec(39).CodRecurso = "RELAT"
            O_Rec(40).CodRecurso = "RELADO"
            O_Rec(41).CodRecurso = "RELESTMED"
            O_Rec(42).CodRecurso = "RELCTRLABS"
            O_Rec(43).CodRecurso = "REQEXPER"
            O_Rec(44).CodRecurso = "RELESP"

            With gRecSist
                .NroModulo = HSIS.NroModulo
                .CodUsuario = HSIS.UsrNome
                ' Walks every privilege row of this user in this module. crDBErro makes the whole
                ' check return False; any other result that is not crDBOK ends the loop and leaves
                ' the level privileges in place.
                .BuscaRecurso(crEnumModoBusca.crBuscaTotal)
                If .Retorno = crEnumDBRetorno.crDBErro Then
                    O_fVerificaAcesso = False
                Else
                    Do While .Retorno = crEnumDBRetorno.crDBOK
                        ' Each ItemID overwrites the privilege at the index given by its trailing
                        ' comment; an ItemID not listed is ignored, and a repeated ItemID leaves
                        ' the value of the last row read.
                        Select Case .ItemID

                            Case "CADASTRO" '00
                                O_Rec(0).Privilegio = .PrivilegioIndividual

                            Case "EXMMED" '01
                                O_Rec(1).Privilegio = .PrivilegioIndividual

                            Case "RISCO" '02
                                O_Rec(2).Privilegio = .PrivilegioIndividual

                            Case "UNIDADE" '03
                                O_Rec(3).Privilegio = .PrivilegioIndividual

                            Case "FUNCAO" '04
                                O_Rec(4).Privilegio = .PrivilegioIndividual

                            Case "DOENCA" '05
                                O_Rec(5).Privilegio = .PrivilegioIndividual

                            Case "MEDICO" '06
                                O_Rec(6).Privilegio = .PrivilegioIndividual

                            Case "FCHAVAL" '07
                                O_Rec(7).Privilegio = .PrivilegioIndividual

                            Case "EQUIPAM" '08
                                O_Rec(8).Privilegio = .PrivilegioIndividual

                            Case "FORNEC" '09
                                O_Rec(9).Privilegio = .PrivilegioIndividual

                            Case "CIPA" '10
                                O_Rec(10).Privilegio = .PrivilegioIndividual

                            Case "TRNNR" '11
                                O_Rec(11).Privilegio = .PrivilegioIndividual

                            Case "CADGSE" '12
                                O_Rec(12).Privilegio = .PrivilegioIndividual

                            Case "CADCNES" '13
                                O_Rec(13).Privilegio = .PrivilegioIndividual          '0063

                            Case "ATPEINAP" '14
                                O_Rec(14).Privilegio = .PrivilegioIndividual          '0101

                            Case "INSTRSAU" '15
                                O_Rec(15).Privilegio = .PrivilegioIndividual

                            Case "BRIGADA" ' 16
                                O_Rec(16).Privilegio = .PrivilegioIndividual

                            Case "EXAME" '17
                                O_Rec(17).Privilegio = .PrivilegioIndividual

                            Case "MAPRISCO" '18
                                O_Rec(18).Privilegio = .PrivilegioIndividual

                            Case "MAPEXAM" '19
                                O_Rec(19).Privilegio = .PrivilegioIndividual

                            Case "MAPINDEXM" '20
                                O_Rec(20).Privilegio = .PrivilegioIndividual

                            Case "CONVEXAM" '21
                                O_Rec(21).Privilegio = .PrivilegioIndividual


                            Case "EXMCOLAB" '22
                                O_Rec(22).Privilegio = .PrivilegioIndividual

                            Case "ASO" '23
                                O_Rec(23).Privilegio = .PrivilegioIndividual

                            Case "CONSULTA" '24
                                O_Rec(24).Privilegio = .PrivilegioIndividual

                            Case "REGAFAST" '25
                                O_Rec(25).Privilegio = .PrivilegioIndividual

                            Case "ATESTADO" '26
                                O_Rec(26).Privilegio = .PrivilegioIndividual

                            Case "HISTAVCLIN" '27
                                O_Rec(27).Privilegio = .PrivilegioIndividual

                            Case "PCMSO" '28
                                O_Rec(28).Privilegio = .PrivilegioIndividual

                            Case "PPRA" '29
                                O_Rec(29).Privilegio = .PrivilegioIndividual

                            Case "OPCEQUIP" '30
                                O_Rec(30).Privilegio = .PrivilegioIndividual

                            Case "EQPCOLAB" '31
                                O_Rec(31).Privilegio = .PrivilegioIndividual

                            Case "MAPAEPI" '32
                                O_Rec(32).Privilegio = .PrivilegioIndividual

                            Case "MAPAEPC" '33
                                O_Rec(33).Privilegio = .PrivilegioIndividual

                            Case "PRIMSOC" '34
                                O_Rec(34).Privilegio = .PrivilegioIndividual

                            Case "PPP" '35
                                O_Rec(35).Privilegio = .PrivilegioIndividual

                            Case "PPPRESP" '36
                                O_Rec(36).Privilegio = .PrivilegioIndividual

                            Case "PPPEDICAO" '37
                                O_Rec(37).Privilegio = .PrivilegioIndividual

                            Case "OPCOES" '38
                                O_Rec(38).Privilegio = .PrivilegioIndividual

                            Case "RELAT" '39
                                O_Rec(39).Privilegio = .PrivilegioIndividual

                            Case "RELADO" '40
                                O_Rec(40).Privilegio = .PrivilegioIndividual

                            Case "RELESTMED" '41
                                O_Rec(41).Privilegio = .PrivilegioIndividual

                            Case "RELCTRLABS" '42
                                O_Rec(42).Privilegio = .PrivilegioIndividual

                            Case "REQEXPER" '43
                                O_Rec(43).Privilegio = .PrivilegioIndividual

                            Case "RELESP" '44
                                O_Rec(44).Privilegio = .PrivilegioIndividual

                        End Select
                        .BuscaProximo(crEnumModoBusca.crBuscaTotal)
                        VB6Methods.DoEvents6()
                    Loop


                    ' Second pass: applies each privilege to the MDI form. lDesabMnuCadastro
                    ' carries over from one resource to the next, so what an item does depends on
                    ' the last header seen before it in O_Rec.
                    For nLimLoop = 0 To 44
                        Select Case O_Rec(nLimLoop).CodRecurso
                            '-----------------------------------------
                            ' Habilitações/Desabilitações após a validação
                            ' de acesso ao sistema
                            '-----------------------------------------
                            Case "CADASTRO"
                                ' Read privilege on CADASTRO gates the whole Cadastros menu; when
                                ' it fails, all register toolbar buttons go off and the following
                                ' register items skip their own checks.
                                If Not CR_f76ChecaUsrPriv(O_Rec(nLimLoop).Privilegio, crEnumPrivilegios.crUsualLeitura, 1) Then
                                    CR77LibView.FMDI.mnuCadastros.Enabled = False
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("EXAM_MED").Enabled = False
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("RISCOS").Enabled = False
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("UNIDADES").Enabled = False
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("FUNCOES").Enabled = False
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("DOENCAS").Enabled = False
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("MEDICOS").Enabled = False
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("EQUIPAM").Enabled = False
                                    lDesabMnuCadastro = True
                                Else
                                    lDesabMnuCadastro = False
                                End If
                            Case "EXMMED"
                                ' With the group on, the item's privilege is stored in O_Priv and
                                ' checked on its own; with the group off, O_Priv.CadExMed is not
                                ' assigned and only the toolbar button is turned off, the parent
                                ' menu having been disabled already.
                                If lDesabMnuCadastro = False Then
                                    O_Priv.CadExMed = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.CadExMed, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuCadOpc_000.Enabled = False
                                        CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("EXAM_MED").Enabled = False
                                    End If
                                Else
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("EXAM_MED").Enabled = False
                                End If
                            Case "RISCO"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.CadRisco = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.CadRisco, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuCadOpc_001.Enabled = False
                                        CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("RISCOS").Enabled = False
                                    End If
                                Else
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("RISCOS").Enabled = False
                                End If
                            Case "UNIDADE"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.CadUnidad = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.CadUnidad, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuCadOpc_002.Enabled = False
                                        CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("UNIDADES").Enabled = False
                                    End If
                                Else
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("UNIDADES").Enabled = False
                                End If
                            Case "FUNCAO"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.CadFuncao = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.CadFuncao, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuCadOpc_003.Enabled = False
                                        CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("FUNCOES").Enabled = False
                                    End If
                                Else
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("FUNCOES").Enabled = False
                                End If
                            Case "DOENCA"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.CadDoenca = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.CadDoenca, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuCadOpc_004.Enabled = False
                                        CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("DOENCAS").Enabled = False
                                    End If
                                Else
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("DOENCAS").Enabled = False
                                End If
                            Case "MEDICO"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.CadMedico = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.CadMedico, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuCadOpc_005.Enabled = False
                                        CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("MEDICOS").Enabled = False
                                    End If
                                Else
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("MEDICOS").Enabled = False
                                End If
                            ' Items without a toolbar button do nothing when the group is off,
                            ' leaving their menu entry and their O_Priv member as they were.
                            Case "FCHAVAL"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.CadFchAvl = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.CadFchAvl, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuCadOpc_009.Enabled = False
                                    End If
                                Else

                                End If
                            Case "EQUIPAM"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.CadEquip = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.CadEquip, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuCadOpc_006.Enabled = False
                                        CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("EQUIPAM").Enabled = False
                                    End If
                                Else
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("EQUIPAM").Enabled = False
                                End If
                            Case "FORNEC"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.CadFornec = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.CadFornec, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuCadOpc_007.Enabled = False
                                    End If
                                Else

                                End If
                            ' One privilege controls two menu entries here.
                            Case "CIPA"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.CadCipas = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.CadCipas, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuCadOpc_011.Enabled = False
                                        CR77LibView.FMDI.mnuCadOpc_017.Enabled = False
                                    End If
                                Else

                                End If
                            Case "TRNNR"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.CadTrNRs = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.CadTrNRs, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuCadOpc_012.Enabled = False
                                    End If
                                Else

                                End If
                            Case "CADGSE"                                                                           'CadGse
                                If lDesabMnuCadastro = False Then
                                    O_Priv.CadGSE = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.CadGSE, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuCadOpc_014.Enabled = False
                                    End If
                                Else

                                End If
                            Case "CADCNES"                                                          '0063
                                If lDesabMnuCadastro = False Then
                                    O_Priv.CadCNES = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.CadCNES, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuCadOpc_019.Enabled = False
                                    End If
                                Else

                                End If
                            Case "ATPEINAP"                                                          '0101
                                If lDesabMnuCadastro = False Then
                                    O_Priv.CadAtPeInAp = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.CadAtPeInAp, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuCadOpc_021.Enabled = False
                                    End If
                                Else

                                End If
                            Case "INSTRSAU"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.CadInstr = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.CadInstr, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuCadOpc_023.Enabled = False
                                    End If
                                Else

                                End If
                            Case "BRIGADA"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.Brigada = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.Brigada, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuCadOpc_025.Enabled = False
                                    End If
                                Else

                                End If
                            ' EXAME is a header like CADASTRO: its read check gates mnuRevisoes
                            ' and three toolbar buttons, and sets the flag read by MAPRISCO
                            ' through HISTAVCLIN.
                            Case "EXAME"
                                If Not CR_f76ChecaUsrPriv(O_Rec(nLimLoop).Privilegio, crEnumPrivilegios.crUsualLeitura, 1) Then
                                    CR77LibView.FMDI.mnuRevisoes.Enabled = False
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("EXAM_INDIV").Enabled = False
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("ASO").Enabled = False
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("HIST_AVAL").Enabled = False
                                    lDesabMnuCadastro = True
                                Else
                                    lDesabMnuCadastro = False
                                End If
                            Case "MAPRISCO"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.MapRisco = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.MapRisco, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuExmOpc_000.Enabled = False
                                    End If
                                Else

                                End If
                            Case "MAPEXAM"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.MapExame = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.MapExame, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuExmOpc_002.Enabled = False
                                    End If
                                Else

                                End If
                            Case "MAPINDEXM"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.MapIndEx = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.MapIndEx, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuExmOpc_003.Enabled = False
                                        ' MAPINDEXM shares the EXAM_INDIV button with EXMCOLAB, so
                                        ' either check can turn it off.
                                        CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("EXAM_INDIV").Enabled = False
                                    End If
                                Else
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("EXAM_INDIV").Enabled = False
                                End If
                            Case "CONVEXAM"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.ConvExMd = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.ConvExMd, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuExmOpc_004.Enabled = False
                                    End If
                                Else

                                End If
                            ' Beyond the privilege, a non-doctor loses this entry and the
                            ' EXAM_INDIV button even with read privilege, the same rule the level
                            ' 0 branch applies.
                            Case "EXMCOLAB"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.ExMedIndiv = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.ExMedIndiv, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuExmOpc_005.Enabled = False
                                    End If
                                    'CR_SEC0002
                                    If Not O_UsuarioMedico Then
                                        CR77LibView.FMDI.mnuExmOpc_005.Enabled = False
                                        CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("EXAM_INDIV").Enabled = False
                                    End If
                                    'CR_SEC0002
                                Else

                                End If
                            ' Same doctor gate as EXMCOLAB; the ASO button goes off both when the
                            ' group is off and when the user is not a doctor.
                            Case "ASO"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.EmisASO = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.EmisASO, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuExmOpc_006.Enabled = False
                                        CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("ASO").Enabled = False
                                    End If
                                    If Not O_UsuarioMedico Then                                                              '0462
                                        CR77LibView.FMDI.mnuExmOpc_006.Enabled = False
                                        CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("ASO").Enabled = False
                                    End If
                                Else
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("ASO").Enabled = False
                                End If
                            Case "CONSULTA"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.Consulta = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.Consulta, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuExmOpc_008.Enabled = False
                                    End If
                                    If Not O_UsuarioMedico Then
                                        CR77LibView.FMDI.mnuExmOpc_008.Enabled = False
                                    End If

                                Else

                                End If
                            Case "REGAFAST"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.RegAfAcid = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.RegAfAcid, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuExmOpc_009.Enabled = False
                                    End If
                                Else

                                End If
                            Case "ATESTADO"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.Atestado = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.Atestado, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuExmOpc_010.Enabled = False
                                    End If
                                Else

                                End If
                            Case "HISTAVCLIN"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.HistAval = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.HistAval, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuExmOpc_012.Enabled = False
                                        CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("HIST_AVAL").Enabled = False
                                    End If

                                    If Not O_UsuarioMedico Then                                                              '0462
                                        CR77LibView.FMDI.mnuExmOpc_012.Enabled = False
                                        CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("HIST_AVAL").Enabled = False
                                    End If                                                                                   '0462

                                Else
                                    CType(CR77LibView.FMDI, VB6Form).Controls6("Toolbar").Buttons("HIST_AVAL").Enabled = False
                                End If

                            ' PCMSO and PPRA neither read nor change lDesabMnuCadastro, so their
                            ' O_Priv members are always assigned; the flag left by EXAME passes
                            ' through them until OPCEQUIP sets it again.
                            Case "PCMSO"
                                O_Priv.PCMSO = O_Rec(nLimLoop).Privilegio
                                If Not CR_f76ChecaUsrPriv(O_Priv.PCMSO, crEnumPrivilegios.crUsualLeitura, 1) Then
                                    CR77LibView.FMDI.mnuPCMSO.Enabled = False
                                End If

                            Case "PPRA"
                                O_Priv.PPRA = O_Rec(nLimLoop).Privilegio
                                If Not CR_f76ChecaUsrPriv(O_Priv.PPRA, crEnumPrivilegios.crUsualLeitura, 1) Then
                                    CR77LibView.FMDI.mnuPPRA.Enabled = False
                                End If

                            ' OPCEQUIP heads EQPCOLAB, MAPAEPI, MAPAEPC and PRIMSOC and sets the
                            ' flag for them.
                            Case "OPCEQUIP"
                                If Not CR_f76ChecaUsrPriv(O_Rec(nLimLoop).Privilegio, crEnumPrivilegios.crUsualLeitura, 1) Then
                                    CR77LibView.FMDI.mnuEquip.Enabled = False
                                    lDesabMnuCadastro = True
                                Else
                                    lDesabMnuCadastro = False
                                End If

                            Case "EQPCOLAB"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.EqipIndiv = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.EqipIndiv, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuEquipOpc_000.Enabled = False
                                    End If
                                Else

                                End If
                            Case "MAPAEPI"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.MapaEpi = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.MapaEpi, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuEquipOpc_001.Enabled = False
                                    End If
                                Else

                                End If
                            Case "MAPAEPC"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.MapaEpc = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.MapaEpc, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuEquipOpc_002.Enabled = False
                                    End If
                                Else

                                End If

                            Case "PRIMSOC"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.PrimSocor = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.PrimSocor, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuEquipOpc_004.Enabled = False
                                    End If
                                Else

                                End If

                            ' PPP heads PPPRESP and PPPEDICAO.
                            Case "PPP"
                                If Not CR_f76ChecaUsrPriv(O_Rec(nLimLoop).Privilegio, crEnumPrivilegios.crUsualLeitura, 1) Then
                                    CR77LibView.FMDI.mnuPPP.Enabled = False
                                    lDesabMnuCadastro = True
                                Else
                                    lDesabMnuCadastro = False
                                End If

                            Case "PPPRESP"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.PPPResp = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.PPPResp, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuPPPOpc_000.Enabled = False
                                    End If
                                Else

                                End If

                            Case "PPPEDICAO"
                                If lDesabMnuCadastro = False Then
                                    O_Priv.PPPEdicao = O_Rec(nLimLoop).Privilegio
                                    If Not CR_f76ChecaUsrPriv(O_Priv.PPPEdicao, crEnumPrivilegios.crUsualLeitura, 1) Then
                                        CR77LibView.FMDI.mnuPPPOpc_001.Enabled = False
                                    End If
                                Else

                                End If

                            ' OPCOES sets the flag, but RELAT, the next resource, sets it again,
                            ' so no item reads it.
                            Case "OPCOES"
                                If Not CR_f76ChecaUsrPriv(O_Rec(nLimLoop).Privilegio, crEnumPrivilegios.crUsualLeitura, 1) Then
                                    CR77LibView.FMDI.mnuOpcoes.Enabled = False
                                    lDesabMnuCadastro = True
                                Else
                                    lDesabMnuCadastro = False
                                End If

                            ' RELAT heads the report items, which are checked against the edit
                            ' privilege (crUsualEdicao) instead of read, and whose privileges are
                            ' not kept in O_Priv.
                            Case "RELAT"
                                If Not CR_f76ChecaUsrPriv(O_Rec(nLimLoop).Privilegio, crEnumPrivilegios.crUsualLeitura, 1) Then
                                    CR77LibView.FMDI.mnuRelat.Enabled = False
                                    lDesabMnuCadastro = True
                                Else
                                    lDesabMnuCadastro = False
                                End If

                            Case "RELADO"
                                If lDesabMnuCadastro = False Then
                                    If Not CR_f76ChecaUsrPriv(O_Rec(nLimLoop).Privilegio, crEnumPrivilegios.crUsualEdicao, 1) Then
                                        CR77LibView.FMDI.mnuRelOpc_000.Enabled = False
                                    End If
                                Else

                                End If

                            ' Report access also needs doctor status, whatever the privilege.
                            Case "RELESTMED"
                                If lDesabMnuCadastro = False Then
                                    If Not CR_f76ChecaUsrPriv(O_Rec(nLimLoop).Privilegio, crEnumPrivilegios.crUsualEdicao, 1) Then
                                        CR77LibView.FMDI.mnuRelOpc_001.Enabled = False
                                    End If
                                    If Not O_UsuarioMedico Then
                                        CR77LibView.FMDI.mnuRelOpc_001.Enabled = False
                                    End If
                                Else

                                End If

                            Case "RELCTRLABS"
                                If lDesabMnuCadastro = False Then
                                    If Not CR_f76ChecaUsrPriv(O_Rec(nLimLoop).Privilegio, crEnumPrivilegios.crUsualEdicao, 1) Then
                                        CR77LibView.FMDI.mnuRelOpc_002.Enabled = False
                                    End If
                                Else

                                End If
                            Case "REQEXPER"
                                If lDesabMnuCadastro = False Then
                                    If Not CR_f76ChecaUsrPriv(O_Rec(nLimLoop).Privilegio, crEnumPrivilegios.crUsualEdicao, 1) Then
                                        CR77LibView.FMDI.mnuRelOpc_006.Enabled = False
                                    End If
                                Else

                                End If

                            Case "AUDPPCA"
                                If lDesabMnuCadastro = False Then
                                    If Not CR_f76ChecaUsrPriv(O_Rec(nLimLoop).Privilegio, crEnumPrivilegios.crUsualEdicao, 1) Then
                                        CR77LibView.FMDI.mnuRelOpc_008.Enabled = False
                                    End If
                                Else

                                End If

                            Case "RELESP"
                                If lDesabMnuCadastro = False Then
                                    If Not CR_f76ChecaUsrPriv(O_Rec(nLimLoop).Privilegio, crEnumPrivilegios.crUsualEdicao, 1) Then
                                        CR77LibView.FMDI.mnuRelOpc_010.Enabled = False
                                    End If
                                End If
                        End Select
                        VB6Methods.DoEvents6()
                    Next
                End If
            End With
        End If

' Common exit for both the normal and the error path: O_Rec is erased here, so after the call only
' O_Priv and O_UsuarioMedico hold results.
F_Sai:
        gRecSist = Nothing
        VB6ArrayMethods.Erase6(O_Rec)
        Exit Function
FTrataErro:
        ' nLimLoop is reused to hold the message result; the function then reports False.
        nLimLoop = oErr.CR_ExibeErros(Err.Number, Err.Description, SHORTSIXTEEN, "Verificação de Acesso", SHORTZERO)
        O_fVerificaAcesso = False
        Resume F_Sai
    End Function

#End Region

#Region "AB_SA_0019"
    ''' <summary>
    ''' Returns True as soon as one exam required of the person is missing or overdue on pData, a
    ''' date text, and False when every exam found is within date. Exams tied to the person come
    ''' first, then those mapped to the person's filial, lotação prefixes and cargo; an exam code
    ''' already judged is skipped, so the first source yielding a code decides it. Errors go to
    ''' CR_TrataErros, and a result of 5 resumes after the failing statement.
    ''' </summary>
    Public Function fVerificaExameVencido(ByVal pCodPessoa As Long, ByVal pData As String) As Boolean

        Const GTR_NOME_MODULO As String = "Exibição Exames Mapeados"

        Dim nRetorno As Short
        '0554
        Dim colExceptionsHandle As New Generic.Stack(Of Integer) 'No entries currently.

        Dim nNumPosicoes() As Short
        Dim PD_sUltimoExameMed As String

        Dim nNroQbrsLot As Short
        Dim nTipoExame As Short
        Dim nPeriodicidade As Short
        Dim nLoopQbr As Short
        Dim nSexo As Short
        Dim nLoop As Short
        Dim dDtNasc As String
        ' List of exam codes already judged; slot 0 stays empty and codes are appended from index
        ' 1, and it is shared by both parts so a code judged in the first part is not judged
        ' again.
        Dim vtExExistente() As String
        Dim PD_sDtVecto As String
        Dim nPCO As Short
        Dim nRetorno2 As Short
        Dim p_TelaOficial As Boolean
        Dim sDeficiente As String
        Dim sCargo As String
        Dim sDtAdm As String
        Dim nFilPess As Short
        Dim sCodLotacao As String
        Dim sCodExameMedico As String
        Dim sDenomExame As String

        '2660
        Dim oExmPess As New oSauExmPessNew
        On Error GoTo FTrataErro
        fVerificaExameVencido = False

        'Escolher cargos que possuam exames obrigatorios para o sexo do paciente
        ReDim vtExExistente(0)

        Dim exmPCO As oSauExmIndiv
        Dim EMPETP As oSauExmPerIndiv

        'Quantidade de qbrs de lotacao
        nNroQbrsLot = oModObj.CR_f76LotacaoNroQuebras()

        ' Without lotação break levels there is nothing to map, so the function shows message 606
        ' and returns False before looking at any exam.
        If nNroQbrsLot = 0 Then
            nRetorno = oErr.CR_Msg(606, SHORTSIXTEEN, "Crítica")
            Exit Function
        End If

        ' Filled in reverse: with 3 levels, index 1 holds the position count of level 3, index 2
        ' of level 2 and index 3 of level 1; the mapping part cuts the person's lotação to these
        ' lengths in that order.
        ReDim nNumPosicoes(nNroQbrsLot)
        'Pegar numero de posicoes de cada quebra de lotação
        For nLoopQbr = SHORTONE To nNroQbrsLot
            nNumPosicoes(nLoopQbr) = oModObj.CR_f76LotacaoNroPosicoes(nNroQbrsLot - nLoopQbr + SHORTONE)
        Next

        ' Person data used below: cargo and lotação select mapping rows, filial the mapping
        ' filial, birth date the age band, admission date codes 8, 9, 11 and 12 in fVerifVenc, and
        ' sex the exam filter. An empty birth date makes CDate fail when an age band is needed,
        ' which sends control to the handler.
        sCargo = oModObj.CR_f76GetCodCargoPessoa(pCodPessoa)
        sDtAdm = oModObj.CR_fGetDtAdm(pCodPessoa)
        dDtNasc = oModObj.CR_fGetDtNascim(pCodPessoa)
        nFilPess = oModObj.CR_fGetFilialPessoa(pCodPessoa)
        sCodLotacao = oModObj.CR_fGetCodLotPessoa(pCodPessoa)
        nSexo = oModObj.CR_fGetSexo(pCodPessoa)

        '0522
        If HSIS.CustomID = "CST0068" Then
            ' For this one CustomID, a positive user field 37 sets p_TelaOficial, which in the
            ' mapping part replaces the configured intervals by 12 months; the person's own exams
            ' are not affected.
            nRetorno = oModObj.CR_fGetCampoUsuario(pCodPessoa, 37, sDeficiente)
            If Val(sDeficiente) > 0 Then
                p_TelaOficial = True
            Else
                p_TelaOficial = False
            End If
        Else
            p_TelaOficial = False
        End If

        exmPCO = New oSauExmIndiv
        With exmPCO
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
            .CodPessoa = pCodPessoa
            .TotalSet = True
            ' Set of exams tied to this person; each pass of the loop takes one exam code.
            .MontaSet(CR77Lib.P_EmpExMed, pCodPessoa)
            Do While .Retorno = crEnumDBRetorno.crDBOK
                'Ver se exame já não esta' na lista de exames verificados
                For nLoop = 1 To UBound(vtExExistente)
                    If vtExExistente(nLoop) = exmPCO.CodExameMedico Then
                        'Exame já verificado, passar para o proximo exame
                        GoTo FProximoExP
                    End If
                Next
                'Ver se o exame não e' DIFERENTE do sexo do paciente
                If nSexo = 0 Then
                    ' Sex filter: for nSexo 0, exams with Sexo 1 are skipped; for any other nSexo,
                    ' exams with Sexo 2 are skipped; every other Sexo value goes on to be judged.
                    If .Sexo <> 1 Then GoTo FContinua
                Else
                    If .Sexo <> 2 Then GoTo FContinua
                End If
' Skipped exams, whether duplicates or filtered by sex, are not added to the list, so a
' sex-filtered code could still be picked up in the mapping part, where the same filter applies.
FProximoExP:
                GoTo FNextExame
FContinua:
                'guardar exame na lista de exames verificados
                ReDim Preserve vtExExistente(nLoop)
                ' nLoop is UBound + 1 after the search loop above ran to the end, so the ReDim
                ' Preserve grew the list by one and the code goes in the new last slot. Example:
                ' with codes at 1 and 2, nLoop ends at 3.
                vtExExistente(nLoop) = exmPCO.CodExameMedico

                'Buscar ultimo exame
                PD_sUltimoExameMed = ""
                ' Finds the last accepted exam: the first record, in the order the set returns,
                ' whose trimmed Parecer is "1"; its DataExame becomes the base date. With no such
                ' record the text stays empty, which counts as never taken.
                With oExmPess
                    .BD = HSIS.BDConexao
                    .TipoBanco = HSIS.BDClasse
                    .CodPessoa = pCodPessoa
                    .TotalSet = True
                    .MontaSet(CR77Lib.P_EmpExMed, exmPCO.CodExameMedico, 0, 0)
                    Do While .Retorno = crEnumDBRetorno.crDBOK
                        If Trim(.Parecer) = "1" Then
                            Exit Do
                        End If
                        .LeProximo()
                    Loop

                    ' If the loop ran out of records, Retorno is no longer crDBOK and the date
                    ' stays empty.
                    If .Retorno = crEnumDBRetorno.crDBOK Then
                        PD_sUltimoExameMed = .DataExame
                    End If
                End With
                '<<<<FIM DA VERIFICAÇÃO DO ÚLTIMO EXAME>>>>

                If HSIS.CustomID = "CST0080" And oExmPess.RetornoExm > SHORTONE _
                    And VB6Methods.IsDate6(oExmPess.DataVecto) And VB6Methods.IsDate6(PD_sUltimoExameMed) Then
                    ' For one CustomID, when RetornoExm exceeds 1 and both dates are valid, the
                    ' stored due date decides. Both sides are yyyy/mm/dd text, so text order is
                    ' date order: a due date of 2024/05/31 against pData 2024/06/01 is overdue,
                    ' and a due date equal to pData is not.
                    If VB6Methods.Format6(oExmPess.DataVecto, "yyyy/mm/dd", 0, 0) < VB6Methods.Format6(pData, "yyyy/mm/dd", 0, 0) Then
                        sCodExameMedico = exmPCO.CodExameMedico
                        nTipoExame = exmPCO.TipoExame
                        sDenomExame = exmPCO.DenomExame
                        fVerificaExameVencido = True
                        Exit Function
                    Else
                        sCodExameMedico = exmPCO.CodExameMedico
                        nTipoExame = exmPCO.TipoExame
                        sDenomExame = exmPCO.DenomExame
                    End If
                Else

                    ' Kind 1 exams are judged through the person's periodic record for this exam.
                    ' With no record the exam is neither overdue nor passed, and since its code is
                    ' already in the list, the mapping part does not judge it either.
                    If exmPCO.TipoExame = 1 _
                        Then

                        'Este exame já possui um periódico específico para o colaborador
                        EMPETP = New oSauExmPerIndiv
                        With EMPETP
                            .BD = HSIS.BDConexao
                            .TipoBanco = HSIS.BDClasse
                            .CodPessoa = pCodPessoa
                            .CodExameMedico = exmPCO.CodExameMedico
                            .TotalSet = False
                            .MontaSet()
                            If .Retorno = crEnumDBRetorno.crDBOK Then

                                ' A periodic record with no accepted exam counts as overdue.
                                If PD_sUltimoExameMed = "" Then
                                    'Não emitiu um exame deste tipo
                                    sCodExameMedico = exmPCO.CodExameMedico
                                    nTipoExame = exmPCO.TipoExame
                                    sDenomExame = exmPCO.DenomExame
                                    fVerificaExameVencido = True
                                    Exit Function
                                End If
                                'Verificar a periodicidade
                                nPeriodicidade = fIdadeAnos(CDate(dDtNasc), CDate(pData))
                                ' The age in completed years on pData. The bands are under 18, 18 to 45,
                                ' and 46 and over; each adds its number of months to the last accepted exam.
                                ' The exam is overdue only when pData is after that due date. On
                                ' the due date itself it is still valid.
                                If nPeriodicidade < 18 Then
                                    PD_sDtVecto = DateAdd(DateInterval.Month, .ExmMedPerMenor18, CDate(PD_sUltimoExameMed))
                                Else
                                    If nPeriodicidade < 46 Then
                                        ' Example: born 10/05/1980 with pData 01/03/2025 gives age
                                        ' 44, so this band applies; with 12 months and a last exam
                                        ' on 15/01/2024 the due date is 15/01/2025, the day
                                        ' difference to pData is 45, and the exam is overdue.
                                        PD_sDtVecto = DateAdd(DateInterval.Month, .ExmMedPer18a45, CDate(PD_sUltimoExameMed))
                                    Else
                                        PD_sDtVecto = DateAdd(DateInterval.Month, .ExmMedPerMaior45, CDate(PD_sUltimoExameMed))
                                    End If
                                End If
                                'Verificar se o exame esta vencido
                                If DateDiff(DateInterval.Day, CDate(PD_sDtVecto), CDate(pData)) > 0 Then
                                    'O colaborador e o exame não foram ok
                                    sCodExameMedico = exmPCO.CodExameMedico
                                    nTipoExame = exmPCO.TipoExame
                                    sDenomExame = exmPCO.DenomExame
                                    fVerificaExameVencido = True
                                    Exit Function
                                Else
                                    sCodExameMedico = exmPCO.CodExameMedico
                                    nTipoExame = exmPCO.TipoExame
                                    sDenomExame = exmPCO.DenomExame
                                End If
                            Else
                                EMPETP = Nothing
                            End If
                        End With
                    Else
                        ' Any other kind with no accepted exam counts as overdue.
                        If PD_sUltimoExameMed = "" Then
                            'Não emitiu um exame deste tipo
                            sCodExameMedico = exmPCO.CodExameMedico
                            nTipoExame = exmPCO.TipoExame
                            sDenomExame = exmPCO.DenomExame
                            fVerificaExameVencido = True
                            Exit Function
                        Else
                            'Verificar a periodicidade
                            If exmPCO.PeriodExCompl <> 10 Then
                                'Se for exame complementar calcula a periodicidade de acordo com os dados do
                                'exame e nao do periodico
                                nRetorno2 = fVerifVenc(PD_sUltimoExameMed, exmPCO.PeriodExCompl, sDtAdm, PD_sDtVecto, pData)
                                ' Reached for every periodicity code except 10: fVerifVenc returns
                                ' 1 once the due date from the code is before pData, and 0 when
                                ' pData is on or before it; sDtAdm feeds codes 8, 9, 11 and 12.
                                If nRetorno2 = 1 Then
                                    'Este exame esta vencido: (Passar para o público geral)
                                    sCodExameMedico = exmPCO.CodExameMedico
                                    nTipoExame = exmPCO.TipoExame
                                    sDenomExame = exmPCO.DenomExame
                                    fVerificaExameVencido = True
                                    Exit Function
                                Else
                                    sCodExameMedico = exmPCO.CodExameMedico
                                    nTipoExame = exmPCO.TipoExame
                                    sDenomExame = exmPCO.DenomExame
                                End If
                            Else
                                'Exame multi período (Não é exame compl nem periódico)
                                nPeriodicidade = fIdadeAnos(CDate(dDtNasc), CDate(pData))
                                ' Code 10 uses the same age bands as the kind 1 branch, but the
                                ' months come from the exam's own ExmMedCpl fields rather than
                                ' from a periodic record.
                                If nPeriodicidade < 18 Then
                                    'Apesar da periodicidade corresponder a 360 dias para digitação no Pessoal, utilizaremos o método de CALCULAR.
                                    PD_sDtVecto = DateAdd(DateInterval.Month, exmPCO.ExmMedCplMenor18, CDate(PD_sUltimoExameMed))
                                Else
                                    If nPeriodicidade < 46 Then
                                        PD_sDtVecto = DateAdd(DateInterval.Month, exmPCO.ExmMedCpl18a45, CDate(PD_sUltimoExameMed))
                                    Else
                                        PD_sDtVecto = DateAdd(DateInterval.Month, exmPCO.ExmMedCplMaior45, CDate(PD_sUltimoExameMed))
                                    End If
                                End If

                                'Verificar se já venceu o periódico do médico
                                If DateDiff(DateInterval.Day, CDate(PD_sDtVecto), CDate(pData)) > 0 Then
                                    sCodExameMedico = exmPCO.CodExameMedico
                                    nTipoExame = exmPCO.TipoExame
                                    sDenomExame = exmPCO.DenomExame
                                    fVerificaExameVencido = True
                                    Exit Function
                                Else
                                    sCodExameMedico = exmPCO.CodExameMedico
                                    nTipoExame = exmPCO.TipoExame
                                    sDenomExame = exmPCO.DenomExame
                                End If
                            End If
                        End If
                    End If
                End If

FNextExame:
                exmPCO.LeProximo()
            Loop      'exames x pessoa
        End With
        exmPCO = Nothing

        '<<<<VERIFICAÇÃO LOTE X CARGO>>>>
        Dim excargo As o76SauLotCrgExm
        Dim excargoPer As o76SauLotCrgExmPer
        Dim P_CargoGenerico As Boolean
        Dim P_LotCargoGenerico As Boolean
        Dim nQtMapFil As Short
        Dim nQtMapCargo As Short
        Dim nFor As Short
        Dim nFor3 As Short
        '0609
        excargo = New o76SauLotCrgExm
        With excargo
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
            .CodEmpresa = HSIS.CodEmpresa
            '1796 - Verifica se tem algum campo nivel 2(Filial) ativo
            P_CargoGenerico = .BuscaMapaFilialGenerica()
            ' Each search result doubles one loop: with a generic filial mapping the person's
            ' filial is tried and then filial 0; with a generic cargo mapping the person's cargo
            ' is tried and then "0". The loops run filial, lotação prefix, cargo, and the first
            ' code found wins, so a code mapped to the person's filial beats filial 0, and at each
            ' prefix the person's cargo beats cargo "0".
            If Not P_CargoGenerico Then
                nQtMapFil = 1
            Else
                nQtMapFil = 2
            End If
            P_LotCargoGenerico = .BuscaMapaCargoGenerico()
            If Not P_LotCargoGenerico Then
                nQtMapCargo = 1
            Else
                nQtMapCargo = 2
            End If

            For nFor = 1 To nQtMapFil
                .NroFilial = If(nFor = 1, nFilPess, 0)
                For nFor3 = 1 To nNroQbrsLot
                    ' Cuts the person's lotação to the length for this level, in the reversed
                    ' order set up in nNumPosicoes.
                    .CodLotacao = Left$(sCodLotacao, nNumPosicoes(nFor3))
                    For nPCO = 1 To nQtMapCargo
                        .BD = HSIS.BDConexao
                        .TipoBanco = HSIS.BDClasse
                        'Se encontrou algum lote/cargo para este lote sem o cargo, usa o GENERICO
                        .CodCargo = If(nPCO = 1, sCargo, "0")
                        .TotalSet = False
                        .ExclExMed = SHORTONE
                        ' Set of exams mapped to this filial, lotação prefix and cargo; the
                        ' duplicate check and sex filter work as in the first part.
                        .MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)
                        Do While .Retorno = crEnumDBRetorno.crDBOK
                            'Ver se exame já não esta' na lista de exames verificados
                            For nLoop = 1 To UBound(vtExExistente)
                                If vtExExistente(nLoop) = excargo.CodExameMedico Then
                                    GoTo FProximoExP2
                                End If
                            Next
                            '0763
                            '0767
                            'Ver se o exame não e' DIFERENTE do sexo do paciente
                            If nSexo = 0 Then
                                If .Sexo <> 1 Then GoTo FContinua2
                            Else
                                If .Sexo <> 2 Then GoTo FContinua2
                            End If
FProximoExP2:
                            GoTo FProximoExame
                            '0767
FContinua2:
                            'guardar exame na lista de exames verificados
                            ReDim Preserve vtExExistente(nLoop)
                            vtExExistente(nLoop) = excargo.CodExameMedico

                            'Buscar ultimo exame
                            PD_sUltimoExameMed = ""
                            ' Same last-accepted-exam lookup as for the person's own exams.
                            With oExmPess
                                .BD = HSIS.BDConexao
                                .TipoBanco = HSIS.BDClasse
                                .CodPessoa = pCodPessoa
                                .TotalSet = True
                                .MontaSet(CR77Lib.P_EmpExMed, excargo.CodExameMedico, 0, 0)
                                Do While .Retorno = crEnumDBRetorno.crDBOK
                                    If Trim(.Parecer) = "1" Then
                                        Exit Do
                                    End If
                                    .LeProximo()
                                Loop

                                If .Retorno = crEnumDBRetorno.crDBOK Then
                                    PD_sUltimoExameMed = .DataExame
                                End If
                            End With
                            '<<<<FIM DA VERIFICAÇÃO DO ÚLTIMO EXAME>>>>

                            If HSIS.CustomID = "CST0080" And oExmPess.RetornoExm > SHORTONE _
                                And VB6Methods.IsDate6(oExmPess.DataVecto) And VB6Methods.IsDate6(PD_sUltimoExameMed) Then
                                If VB6Methods.Format6(oExmPess.DataVecto, "yyyy/mm/dd", 0, 0) < VB6Methods.Format6(pData, "yyyy/mm/dd", 0, 0) Then
                                    sCodExameMedico = excargo.CodExameMedico
                                    nTipoExame = excargo.TipoExame
                                    sDenomExame = excargo.DenomExame
                                    fVerificaExameVencido = True
                                    Exit Function
                                Else
                                    sCodExameMedico = excargo.CodExameMedico
                                    nTipoExame = excargo.TipoExame
                                    sDenomExame = excargo.DenomExame
                                End If
                            Else
                                ' The periodic record is looked up with the filial, lotação and
                                ' cargo of the mapping row found, which may be the generic 0
                                ' values, not the person's own.
                                If .TipoExame = 1 _
                                    Then
                                    'Este exame já possui um periódico específico para o colaborador
                                    excargoPer = New o76SauLotCrgExmPer
                                    With excargoPer
                                        .BD = HSIS.BDConexao
                                        .TipoBanco = HSIS.BDClasse
                                        .CodEmpresa = HSIS.CodEmpresa
                                        .NroFilial = excargo.NroFilial
                                        .CodLotacao = excargo.CodLotacao
                                        .CodCargo = excargo.CodCargo
                                        .CodExameMedico = excargo.CodExameMedico
                                        .TotalSet = False
                                        .MontaSet()
                                        If .Retorno = crEnumDBRetorno.crDBOK Then
                                            If PD_sUltimoExameMed = "" Then
                                                'Não emitiu um exame deste tipo
                                                sCodExameMedico = excargo.CodExameMedico
                                                nTipoExame = excargo.TipoExame
                                                sDenomExame = excargo.DenomExame
                                                fVerificaExameVencido = True
                                                Exit Function
                                            End If
                                            'Verificar a periodicidade
                                            nPeriodicidade = fIdadeAnos(CDate(dDtNasc), CDate(pData))
                                            ' With p_TelaOficial every age band uses 12 months
                                            ' instead of the mapping's stored months.
                                            If nPeriodicidade < 18 Then
                                                If p_TelaOficial Then
                                                    PD_sDtVecto = DateAdd(DateInterval.Month, 12, CDate(PD_sUltimoExameMed))
                                                Else
                                                    PD_sDtVecto = DateAdd(DateInterval.Month, .ExmMedPerMenor18, CDate(PD_sUltimoExameMed))
                                                End If
                                            Else
                                                If nPeriodicidade < 46 Then
                                                    If p_TelaOficial Then
                                                        PD_sDtVecto = DateAdd(DateInterval.Month, 12, CDate(PD_sUltimoExameMed))
                                                    Else
                                                        PD_sDtVecto = DateAdd(DateInterval.Month, .ExmMedPer18a45, CDate(PD_sUltimoExameMed))
                                                    End If
                                                Else
                                                    If p_TelaOficial Then
                                                        PD_sDtVecto = DateAdd(DateInterval.Month, 12, CDate(PD_sUltimoExameMed))
                                                    Else
                                                        PD_sDtVecto = DateAdd(DateInterval.Month, .ExmMedPerMaior45, CDate(PD_sUltimoExameMed))
                                                    End If
                                                End If
                                            End If
                                            'Verificar se o exame esta vencido
                                            If DateDiff(DateInterval.Day, CDate(PD_sDtVecto), CDate(pData)) > 0 Then
                                                'O colaborador e o exame não foram ok
                                                sCodExameMedico = excargo.CodExameMedico
                                                nTipoExame = excargo.TipoExame
                                                sDenomExame = excargo.DenomExame
                                                fVerificaExameVencido = True
                                                Exit Function
                                            Else
                                                sCodExameMedico = excargo.CodExameMedico
                                                nTipoExame = excargo.TipoExame
                                                sDenomExame = excargo.DenomExame
                                            End If
                                        Else
                                            excargoPer = Nothing
                                        End If
                                    End With
                                Else
                                    If PD_sUltimoExameMed = "" Then
                                        'Não emitiu um exame deste tipo
                                        sCodExameMedico = excargo.CodExameMedico
                                        nTipoExame = excargo.TipoExame
                                        sDenomExame = excargo.DenomExame
                                        fVerificaExameVencido = True
                                        Exit Function
                                    Else
                                        'Verificar a periodicidade
                                        If .PeriodExCompl <> 10 Then
                                            'Se for exame compl calcula a periodicidade de acordo com os dados do
                                            'exame e nao do periodico
                                            If p_TelaOficial Then
                                                ' With p_TelaOficial, code 5 (12 months) replaces
                                                ' the exam's own code, so fVerifVenc adds one year
                                                ' to the last exam whatever periodicity is
                                                ' configured.
                                                nRetorno2 = fVerifVenc(PD_sUltimoExameMed, 5, sDtAdm, PD_sDtVecto, pData)
                                            Else
                                                nRetorno2 = fVerifVenc(PD_sUltimoExameMed, .PeriodExCompl, sDtAdm, PD_sDtVecto, pData)
                                            End If

                                            If nRetorno2 = 1 Then
                                                'Este exame está vencido:
                                                sCodExameMedico = excargo.CodExameMedico
                                                nTipoExame = excargo.TipoExame
                                                sDenomExame = excargo.DenomExame
                                                fVerificaExameVencido = True
                                                Exit Function
                                            Else
                                                sCodExameMedico = excargo.CodExameMedico
                                                nTipoExame = excargo.TipoExame
                                                sDenomExame = excargo.DenomExame
                                            End If
                                        Else
                                            'Exame multi período (Não é exame compl nem periódico)
                                            nPeriodicidade = fIdadeAnos(CDate(dDtNasc), CDate(pData))
                                            If nPeriodicidade < 18 Then
                                                'Apesar da periodicidade corresponder a 360 dias para digitação no Pessoal, utilizaremos o método de CALCULAR.
                                                If p_TelaOficial Then
                                                    PD_sDtVecto = DateAdd(DateInterval.Month, 12, CDate(PD_sUltimoExameMed))
                                                Else
                                                    PD_sDtVecto = DateAdd(DateInterval.Month, .ExmMedCplMenor18, CDate(PD_sUltimoExameMed))
                                                End If
                                            Else
                                                If nPeriodicidade < 46 Then
                                                    If p_TelaOficial Then
                                                        PD_sDtVecto = DateAdd(DateInterval.Month, 12, CDate(PD_sUltimoExameMed))
                                                    Else
                                                        PD_sDtVecto = DateAdd(DateInterval.Month, .ExmMedCpl18a45, CDate(PD_sUltimoExameMed))
                                                    End If
                                                Else
                                                    If p_TelaOficial Then
                                                        PD_sDtVecto = DateAdd(DateInterval.Month, 12, CDate(PD_sUltimoExameMed))
                                                    Else
                                                        PD_sDtVecto = DateAdd(DateInterval.Month, .ExmMedCplMaior45, CDate(PD_sUltimoExameMed))
                                                    End If
                                                End If
                                            End If

                                            ' Same test as in the other branches, here on the date
                                            ' texts: a due date equal to pData is not overdue.
                                            If DateDiff("d", PD_sDtVecto, pData) > 0 Then
                                                sCodExameMedico = excargo.CodExameMedico
                                                nTipoExame = excargo.TipoExame
                                                sDenomExame = excargo.DenomExame
                                                fVerificaExameVencido = True
                                                Exit Function
                                            Else
                                                sCodExameMedico = excargo.CodExameMedico
                                                nTipoExame = excargo.TipoExame
                                                sDenomExame = excargo.DenomExame
                                            End If
                                        End If
                                    End If
                                End If

                            End If
FProximoExame:
                            .LeProximo()
                        Loop    '//os exames obrigatórios da Assinante
                    Next
                Next
            Next
        End With
        excargo = Nothing

        Exit Function
FTrataErro:
        ' Result 5 resumes at the statement after the one that failed; any other result goes to
        ' the stack test below.
        nRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), SHORTZERO, GTR_NOME_MODULO & " - fVerificaExameVencido")

        If nRetorno = 5 Then
            Resume Next
        Else
            '0554
            If colExceptionsHandle.Count = 0 Then
                ' The stack is local and nothing in this function pushes onto it, so this test
                ' holds and error 3 is raised from inside the handler, which passes it on to the
                ' caller.
                Err.Raise(3)  'mensagem de erro como pedaço da fila que não existe
            End If
            colExceptionsHandle.Pop()    'pois já esta' sendo chamado na mensagem de CR_TrataErros()
        End If
    End Function

#End Region

#Region "AB_SAU_ALERTA"
    ''' <summary>
    ''' Returns 1 while the equipment is within its validity, or when the validity is 0 (no expiry).
    ''' Returns 0 once it has expired as of pDtVerif. pPeriodic 1 counts the validity in days; any
    ''' other value counts it in months. pDtVcto receives the last valid day, one day before the
    ''' obligation date. When the validity is 0, pDtVcto is cleared (no due date). Example:
    ''' 30 days from a delivery on the 1st of a 31-day month gives an obligation date of the 31st
    ''' and pDtVcto on the 30th. From the 31st on, the result is 0.
    ''' </summary>
    Private Function fVerifVencEPI(ByVal dtUltEqp As Object, ByVal pPeriodic As Object, ByVal pdtAdm As Object, ByVal pValidadeEquip As Object, ByVal pDtVerif As Object, ByRef pDtVcto As Object) As Object
        Dim dtObrigat As Object = Nothing

        'se validade igual ou menor a 0 então, não gera vencimento
        If pValidadeEquip = 0 Then
            ' Reached for a validity of 0 whether it is held as a number or as the text "0", since
            ' the Object comparison above is late-bound under Option Strict Off.
            pDtVcto = Nothing
            fVerifVencEPI = 1 'não gera vencimento
            Exit Function
        End If

        If pPeriodic = 1 Then
            dtObrigat = DateAdd(DateInterval.Day, pValidadeEquip, dtUltEqp)
        Else
            dtObrigat = DateAdd(DateInterval.Month, pValidadeEquip, dtUltEqp)
        End If

        ' Both sides are yyyy/mm/dd text, so the text comparison follows date order.
        If VB6Methods.Format6(dtObrigat, "yyyy/mm/dd", 0, 0) > VB6Methods.Format6(pDtVerif, "yyyy/mm/dd", 0, 0) Then
            fVerifVencEPI = 1
        Else
            fVerifVencEPI = 0
        End If

        pDtVcto = DateAdd("d", -SHORTONE, dtObrigat)

    End Function

    ''' <summary>
    ''' Works out the due date for a periodicity code from the last exam date and returns 0 while it
    ''' falls on or after pData and 1 once pData is later; the due date goes back through pdtaux as
    ''' text. Codes 1 to 7 add a fixed number of months. Codes 8, 9, 11 and 12 also use the
    ''' admission date pdtAdm to choose between a short and a long interval, and every date they use
    ''' must be valid text for CDate.
    ''' </summary>
    Private Function fVerifVenc(ByVal pdtUltExam As String, ByVal pPeriodic As Short, ByVal pdtAdm As String, ByRef pdtaux As String, ByVal pData As String) As Object
        Dim dtAux As Object = Nothing
        Select Case pPeriodic
            Case 1 'mensal
                dtAux = DateAdd(DateInterval.Month, SHORTONE, CDate(pdtUltExam))
            Case 2 'bimestral
                dtAux = DateAdd(DateInterval.Month, 2, CDate(pdtUltExam))
            Case 3 'trimestral
                dtAux = DateAdd(DateInterval.Month, 3, CDate(pdtUltExam))
            Case 4 'semestral
                dtAux = DateAdd(DateInterval.Month, 6, CDate(pdtUltExam))
            Case 5 'anual
                dtAux = DateAdd(DateInterval.Month, 12, CDate(pdtUltExam))
            Case 6 'bianual
                dtAux = DateAdd(DateInterval.Month, 24, CDate(pdtUltExam))
            Case 7 'trianual
                dtAux = DateAdd(DateInterval.Month, 36, CDate(pdtUltExam))
            ' Code 8 looks at pData: once pData is more than 12 months after admission the
            ' interval is 6 months, until then 12. Example: admission 01/03/2023 with pData
            ' 15/04/2024 is 45 days past 01/03/2024, so a last exam on 10/01/2024 is due
            ' 10/07/2024 and the result is 0.
            Case 8 'semestral Após 1 Ano
                dtAux = DateAdd("m", 12, CDate(pdtAdm))
                If CShort(DateDiff("d", CDate(dtAux), CDate(pData))) > 0 Then
                    'Semestral
                    dtAux = DateAdd("m", 6, CDate(pdtUltExam))
                Else
                    'Anual
                    dtAux = DateAdd("m", 12, CDate(pdtUltExam))
                End If
            ' Codes 9, 11 and 12 look at the last exam instead: taken on or after the day six
            ' months from admission, the long interval applies (12, 24 or 36 months); taken
            ' earlier, 6 months. Example: admission 01/01/2024 and a last exam on 15/03/2024,
            ' before 01/07/2024, give a due date of 15/09/2024.
            Case 9 ' Anual Após 6 Meses     '0718
                dtAux = DateAdd("m", 6, CDate(pdtAdm))
                If CShort(DateDiff("d", dtAux, CDate(pdtUltExam))) >= 0 Then
                    dtAux = DateAdd("m", 12, CDate(pdtUltExam))
                Else
                    dtAux = DateAdd("m", 6, CDate(pdtUltExam))
                End If

            Case 11 'Bienal Após 6 Meses
                dtAux = DateAdd("m", 6, CDate(pdtAdm))
                If CShort(DateDiff("d", dtAux, CDate(pdtUltExam))) >= 0 Then
                    dtAux = DateAdd("m", 24, CDate(pdtUltExam))
                Else
                    dtAux = DateAdd("m", 6, CDate(pdtUltExam))
                End If
            Case 12 'Trienal Após 6 Meses
                dtAux = DateAdd("m", 6, CDate(pdtAdm))
                If CShort(DateDiff("d", dtAux, CDate(pdtUltExam))) >= 0 Then
                    dtAux = DateAdd("m", 36, CDate(pdtUltExam))
                Else
                    dtAux = DateAdd("m", 6, CDate(pdtUltExam))
                End If

        End Select
        ' Assigning the date to the String parameter hands the caller its text form.
        pdtaux = dtAux
        ' yyyy/mm/dd text compares in date order; a due date equal to pData still counts as valid.
        If VB6Methods.Format6(dtAux, "yyyy/mm/dd", 0, 0) >= VB6Methods.Format6(pData, "yyyy/mm/dd", 0, 0) Then
            fVerifVenc = 0
        Else
            fVerifVenc = 1
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the company's EPI due-date table and returns the entries due within pProximosDias
    ''' days from today, past due dates included. For each person in objEqpVenc's set it first
    ''' checks each equipment recommended for the person's filial, lotação and cargo, then each
    ''' delivered equipment no recommendation matched. Each entry is saved, listed or not.
    ''' CancellationPending is checked per person and per delivered item; when set, the loops end
    ''' and the partial list is returned.
    ''' </summary>
    Public Function fVerificaVctoEpiMpRs(ByVal pProximosDias As Short, ByVal processoAtivo As BackgroundWorker) As List(Of TD_VctoEPIColabs)
        Const NOMEMODULO As String = "Impressão"
        Const nCONSTCARGOS_GENERICOS As Short = 2

        Dim lstRet As New List(Of TD_VctoEPIColabs)
        Dim itemLista As New TD_VctoEPIColabs

        On Error GoTo FTrataErro

        ' Lista com resultado da consulta SQL
        Dim objEqpVenc As oSauEqpVenc
        'WPS 161 - Recomendação do EPI ao colaborador com base na tabela MP_RS_EQUIP
        Dim objPesEqpVec As oSauEqpPess
        Dim objMpRsEqp As oSauMpRsEqp
        Dim objTsLotCrgEpi As oSauLotCargoEpi
        Dim nOpcao As Short = 1
        Dim nFil As Short = 0
        Dim nLoop As Short
        Dim nLoopQbr As Short
        Dim nLoopGenerico As Short
        Dim nLoopGenerico1 As Short
        Dim dtVct As String
        Dim sDtVcto As String
        Dim nRetorno As Short
        Dim nNroQbrsLot As Short
        Dim nNumPosicoes() As Short
        Dim sCargo As String
        Dim ContadorEPI As Short
        Dim VetorEPI() As String
        Dim vtTpEquip() As String
        objEqpVenc = New oSauEqpVenc
        objTsLotCrgEpi = New oSauLotCargoEpi
        'WPS 161 - Recomendação do EPI ao colaborador com base na tabela MP_RS_EQUIP
        objPesEqpVec = New oSauEqpPess
        objMpRsEqp = New oSauMpRsEqp

        With objEqpVenc
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With objTsLotCrgEpi
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        'WPS 161 - Recomendação do EPI ao colaborador com base na tabela MP_RS_EQUIP
        With objPesEqpVec
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With objMpRsEqp
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        ' Faz a exclusão da tabela TR_EPI_VCTOCOLAB
        With objEqpVenc
            .CodEmpresa = HSIS.CodEmpresa
            ' The company's rows are deleted before the person set is opened, so after an early
            ' exit the table holds only the rows written up to that point.
            .Exclui()
        End With

        ' Its current row is the person being checked, and the same object carries each result
        ' written back with Salva.
        With objEqpVenc
            .CodEmpresa = HSIS.CodEmpresa
            .Filial = nFil
            .Opcao = nOpcao
            .CodPessoa = 0
            .MontaSet()

        End With

        'Quantidade de qbrs de lotacao
        nNroQbrsLot = oModObj.CR_fNroQbrLot()

        If nNroQbrsLot = 0 Then
            oErr.CR_Msg(606, SHORTSIXTEEN, "Crítica")
            GoTo F_Sai
        End If

        ' Reversed as in fVerificaExameVencido: index 1 holds the position count of the last break
        ' level and is tried first.
        ReDim nNumPosicoes(nNroQbrsLot)
        'Pegar numero de posicoes de cada quebra de lotação
        For nLoopQbr = 1 To nNroQbrsLot
            nNumPosicoes(nLoopQbr) = oModObj.CR_fNroPosLot(nNroQbrsLot - nLoopQbr + SHORTONE)
        Next

        Do While objEqpVenc.Retorno = crEnumDBRetorno.crDBOK

            If processoAtivo.CancellationPending = True Then
                Exit Do
            End If

            ContadorEPI = 0
            ' VetorEPI and vtTpEquip collect, per person, the code and type of each item already
            ' handled; slot 0 stays unused, and the second pass uses them to skip delivered items.
            ReDim VetorEPI(0)
            ReDim vtTpEquip(0)

            ' The cargo comes from a per-person lookup through oModObj, while the filial and
            ' lotação come from the current set row.
            sCargo = oModObj.CR_f76GetCodCargoPessoa(objEqpVenc.CodPessoa)

            'WPS 161 - Recomendação do EPI a ser utilizado pelo colaborador em função do Cargo
            objMpRsEqp.CodEmpresa = HSIS.CodEmpresa

            ' Unlike fVerificaExameVencido, both the person's filial and filial 0, and both the
            ' person's cargo and cargo "0", are always tried, two passes each, whether or not
            ' generic mappings exist.
            For nLoopGenerico = 1 To nCONSTCARGOS_GENERICOS

                With objMpRsEqp
                    .NroFilial = If(nLoopGenerico = 1, objEqpVenc.NroFilial, SHORTZERO)
                End With

                For nLoopQbr = SHORTONE To nNroQbrsLot

                    objMpRsEqp.CodLotacao = Left$(objEqpVenc.CodLotacao, nNumPosicoes(nLoopQbr))

                    For nLoopGenerico1 = 1 To nCONSTCARGOS_GENERICOS
                        objMpRsEqp.CodCargo = If(nLoopGenerico1 = 1, sCargo, "0")
                        objMpRsEqp.codEquipamento = ""
                        objMpRsEqp.TotalSet = False
                        objMpRsEqp.MontaSetMpEpi()

                        Do While objMpRsEqp.Retorno = crEnumDBRetorno.crDBOK

                            ' Looks up the person's delivered equipment matching the recommended
                            ' code and type; the VerifVctoEpi option is passed through to the
                            ' lookup.
                            objPesEqpVec.CodPessoa = objEqpVenc.CodPessoa
                            objPesEqpVec.CodEmpresa = HSIS.CodEmpresa
                            objPesEqpVec.CodEquipamento = objMpRsEqp.codEquipamento
                            objPesEqpVec.TipoEquip = objMpRsEqp.TipoEquipamento
                            objPesEqpVec.TotalSet = True
                            objPesEqpVec.OrdemSet = 2
                            objPesEqpVec.VerifVctoEpi = O_Opcoes.VerifVctoEpi
                            objPesEqpVec.MontaSet()

                            ' dtVct is the delivery date of the matching delivered item, or empty
                            ' when the person has none; empty leads to the Ausente case.
                            If objPesEqpVec.Retorno = crEnumDBRetorno.crDBOK Then
                                dtVct = objPesEqpVec.DataEntrega
                            Else
                                dtVct = ""
                            End If

                            'grava no banco
                            objEqpVenc.CodEmpresa = HSIS.CodEmpresa
                            objEqpVenc.CodPessoa = objEqpVenc.CodPessoa
                            ' The handled list gets the delivered item's code when one was found
                            ' and the recommended code otherwise.
                            ContadorEPI = ContadorEPI + 1
                            If objPesEqpVec.Retorno = crEnumDBRetorno.crDBOK Then
                                objEqpVenc.CodEquipamento = objPesEqpVec.CodEquipamento
                                ReDim Preserve VetorEPI(ContadorEPI)
                                VetorEPI(ContadorEPI) = objPesEqpVec.CodEquipamento
                            Else
                                objEqpVenc.CodEquipamento = objMpRsEqp.codEquipamento
                                ReDim Preserve VetorEPI(ContadorEPI)
                                VetorEPI(ContadorEPI) = objMpRsEqp.codEquipamento
                            End If

                            ' Delivery and return dates are copied even when nothing was found;
                            ' the Ausente branch then clears them.
                            objEqpVenc.DataEntrega = objPesEqpVec.DataEntrega
                            objEqpVenc.DataDevolucao = objPesEqpVec.DataDevolucao
                            ReDim Preserve vtTpEquip(ContadorEPI)
                            vtTpEquip(ContadorEPI) = objMpRsEqp.TipoEquipamento

                            ' Gravar Ausente - se nao possuir o EPI
                            If dtVct = "" Then
                                ' First-pass status codes are 1 Ausente (nothing delivered), 2
                                ' Vencido and 3 OK; the second pass uses 4, 5 and 6 for the same
                                ' states.
                                objEqpVenc.CodSituacao = 1
                                objEqpVenc.DenomSituacao = "Ausente"
                                objEqpVenc.DataEntrega = Nothing
                                objEqpVenc.DataDevolucao = Nothing
                                objEqpVenc.DataVcto = Nothing
                            Else

                                ' Checked against today's date in dd/MM/yyyy text; sDtVcto
                                ' receives the last valid day, or is cleared when the validity is
                                ' 0.
                                nRetorno = fVerifVencEPI(dtVct, objPesEqpVec.TpValidade, objEqpVenc.DtInicioContrato, objPesEqpVec.ValidadeEquipamento, Today.ToString("dd/MM/yyyy"), sDtVcto)
                                If nRetorno = 0 Then
                                    objEqpVenc.CodSituacao = 2
                                    objEqpVenc.DenomSituacao = "Vencido"
                                    objEqpVenc.DataVcto = sDtVcto
                                Else
                                    objEqpVenc.CodSituacao = 3
                                    objEqpVenc.DenomSituacao = "OK"
                                    objEqpVenc.DataVcto = sDtVcto
                                End If

                            End If

                            ' The cutoff is the last of the next pProximosDias days counting
                            ' today: 30 on 01/06 gives 30/06. Anything due on or before it, dates
                            ' already past included, joins the list.
                            If CDate(objEqpVenc.DataVcto) <= Today.AddDays(pProximosDias - 1) Then
                                itemLista = New TD_VctoEPIColabs

                                itemLista.CodPessoa = objEqpVenc.CodPessoa
                                itemLista.Matricula = objEqpVenc.NroMatrExterno
                                itemLista.NomePessoa = If(objEqpVenc.NomeExtenso Is Nothing, "", objEqpVenc.NomeExtenso)
                                itemLista.Situacao = If(objEqpVenc.DenomSituacao Is Nothing, "", objEqpVenc.DenomSituacao)
                                itemLista.DataVcto = "" & objEqpVenc.DataVcto
                                ' Text shown for the item: recommended type, the code saved above
                                ' and the recommended item's name.
                                itemLista.EPI = "Tipo: " & objMpRsEqp.TipoEquipamento & " / Equip.:" & objEqpVenc.CodEquipamento & " - " & objMpRsEqp.Denominacao

                                lstRet.Add(itemLista)
                            End If

                            ' Each evaluated item is written, whether or not it joined the list.
                            objEqpVenc.BuscaChave()
                            objEqpVenc.Salva(1)

                            objMpRsEqp.LeProximo()
                        Loop
                    Next
                Next
            Next

            ' Second pass: every equipment delivered to this person.
            objPesEqpVec.CodPessoa = objEqpVenc.CodPessoa
            objPesEqpVec.CodEmpresa = HSIS.CodEmpresa
            objPesEqpVec.CodEquipamento = ""
            objPesEqpVec.TotalSet = True
            objPesEqpVec.OrdemSet = 2
            objPesEqpVec.VerifVctoEpi = 1
            objPesEqpVec.MontaSet()

            Do While objPesEqpVec.Retorno = crEnumDBRetorno.crDBOK

                If processoAtivo.CancellationPending = True Then
                    Exit Do
                End If

                ' With VerifVctoEpi 1 a delivered item is skipped when its code matches one
                ' already handled; with any other value, when its type does. Skipped items are
                ' neither saved nor listed.
                For nLoop = 1 To UBound(VetorEPI, 1)
                    If O_Opcoes.VerifVctoEpi = 1 Then
                        If objPesEqpVec.CodEquipamento = VetorEPI(nLoop) Then GoTo NextEpiLote
                    Else
                        If objPesEqpVec.TipoEquip = vtTpEquip(nLoop) Then GoTo NextEpiLote
                        '5303
                    End If
                Next

                objEqpVenc.CodEmpresa = HSIS.CodEmpresa
                objEqpVenc.CodPessoa = objEqpVenc.CodPessoa
                objEqpVenc.CodEquipamento = objPesEqpVec.CodEquipamento
                objEqpVenc.DataEntrega = objPesEqpVec.DataEntrega
                objEqpVenc.DataDevolucao = objPesEqpVec.DataDevolucao
                ' Appends the item so a later delivery with the same code or type is skipped too.
                ContadorEPI = UBound(VetorEPI) + 1
                ReDim Preserve VetorEPI(ContadorEPI)
                VetorEPI(ContadorEPI) = objPesEqpVec.CodEquipamento
                ReDim Preserve vtTpEquip(ContadorEPI)
                vtTpEquip(ContadorEPI) = objPesEqpVec.TipoEquip

                ' Here the item comes from the delivered set, so an empty delivery date gives
                ' Ausente (4) with no due date.
                dtVct = objPesEqpVec.DataEntrega

                ' Gravar Ausente - se nao possuir o EPI
                If dtVct = "" Then
                    objEqpVenc.CodSituacao = 4
                    objEqpVenc.DenomSituacao = "Ausente"
                    objEqpVenc.DataVcto = Nothing
                Else

                    nRetorno = fVerifVencEPI(dtVct, objPesEqpVec.TpValidade, objEqpVenc.DtInicioContrato, objPesEqpVec.ValidadeEquipamento, Today.ToString("dd/MM/yyyy"), sDtVcto)
                    ' Tested on 1 rather than 0 but with the same meaning: 1 gives OK (6) and 0
                    ' gives Vencido (5).
                    If nRetorno = 1 Then
                        objEqpVenc.CodSituacao = 6
                        objEqpVenc.DenomSituacao = "OK"
                        objEqpVenc.DataVcto = sDtVcto
                    Else
                        objEqpVenc.CodSituacao = 5
                        objEqpVenc.DenomSituacao = "Vencido"
                        objEqpVenc.DataVcto = sDtVcto
                    End If
                End If

                If CDate(objEqpVenc.DataVcto) <= Today.AddDays(pProximosDias - 1) Then
                    itemLista = New TD_VctoEPIColabs

                    itemLista.CodPessoa = objEqpVenc.CodPessoa
                    itemLista.Matricula = objEqpVenc.NroMatrExterno
                    itemLista.NomePessoa = objEqpVenc.NomeExtenso
                    itemLista.Situacao = objEqpVenc.DenomSituacao
                    itemLista.DataVcto = "" & objEqpVenc.DataVcto
                    itemLista.EPI = "Tipo: " & objPesEqpVec.TipoEquip & " / Equip.:" & objPesEqpVec.CodEquipamento & " - " & objPesEqpVec.DenomEquip

                    lstRet.Add(itemLista)
                End If

                objEqpVenc.BuscaChave()
                objEqpVenc.Salva(1)

NextEpiLote:
                objPesEqpVec.LeProximo()

            Loop

            objEqpVenc.LeProximo()
        Loop

' The normal end and the error path both return the list as built so far.
F_Sai:
        Return lstRet

FTrataErro:
        ' The error is reported and the partial list is returned; rows saved before the error stay
        ' in the table.
        oErr.CR_TrataErros(Err.Number, ErrorToString(), SHORTZERO, NOMEMODULO)
        Resume F_Sai

    End Function

    ''' <summary>
    ''' pDiasMens 0 returns an empty list at once. pTipoPesquisa 1 runs fVerificaVctoEpiMpRs for
    ''' pDiasMens days and returns its list with no summary. Any other value prints pListaItens as a
    ''' summary report of the next pDiasMens days and returns an empty list; an empty pListaItens
    ''' returns at once.
    ''' </summary>
    Public Function CR_fVerifVctoEPIColab(ByVal pTipoPesquisa As Short, ByVal pDiasMens As Short, _
                                          ByVal pListaItens As List(Of TD_VctoEPIColabs), _
                                          ByVal processoAtivo As BackgroundWorker) As List(Of TD_VctoEPIColabs)
        Dim oRs As ADODB.Recordset
        Dim sMensagem As String

        On Error GoTo FTrataErro
        Dim lstRet As New List(Of TD_VctoEPIColabs)

        sMensagem = ""
        Dim pdtMes As String = ""
        Dim pdtMesFinal As String = ""

        If pDiasMens = 0 Then
            GoTo FVerifEpiColab
        End If

        ' Today's date as text, then the last day of the window: 30 days from 01/06 ends on 30/06,
        ' the same cutoff fVerificaVctoEpiMpRs uses for its list.
        pdtMes = Today

        pdtMesFinal = DateAdd(DateInterval.Day, pDiasMens - 1, CDate(pdtMes))

        'Prepara os dados buscando todos os vencimentos
        If pTipoPesquisa = 1 Then
            lstRet = fVerificaVctoEpiMpRs(pDiasMens, processoAtivo)
            CR_fVerifVctoEPIColab = lstRet
            GoTo FVerifEpiColab
        Else
            If pListaItens.Count <= 0 Then
                GoTo FVerifEpiColab
            End If
        End If

        Dim oRes As New CRResMgr80.CRGerenciadorResumos

        ' The summary is set up with the temp directory, the name VctoEPIColab and this station's
        ' number, then given its header lines.
        With oRes
            .CR_DirTemp = HSIS.DiretorioTemp
            .CR_Formato = 0
            .CR_NomeArquivo = "VctoEPIColab"
            .CR_NroEstacao = HSIS.NroEstacao
            .CR_Titulo = "Relação de vencimento dos EPIs dos colaboradores nos próximos " & pDiasMens & " dias"
            .CR_GravaTexto(HSIS.CodEmpresa & " - " & HSIS.NomeEmpresa)
            .CR_GravaTexto("Vencimento dos EPIs dos colaboradores nos próximos " & pDiasMens & " dias")
            .CR_GravaTexto("Período de Verificação: " & pdtMes & " a " & pdtMesFinal)
            .CR_GravaTexto("Arquivo: VctoEPIColab")
            .CR_GravaTexto("*---------------------------------------")

        End With

        'Grava os itens no resumo
        For Each itemLista As TD_VctoEPIColabs In pListaItens
            ' Items with an empty DataVcto are left out of the summary.
            If itemLista.DataVcto.Trim() <> "" Then
                sMensagem = String.Format("Matr.: {0} - {1} - EPI {2} - Vencto: {3}", itemLista.Matricula, itemLista.NomePessoa, itemLista.EPI, itemLista.DataVcto)
                oRes.CR_GravaTexto(sMensagem)
            End If
        Next

        ' sMensagem is only non-empty after an item line was written, so the summary is shown only
        ' when at least one item is in it.
        If sMensagem.Trim() <> "" Then
            oRes.CR_ExibeResumo(True)
        End If

FVerifEpiColab:
        CR_fVerifVctoEPIColab = lstRet

        If Not oRs Is Nothing Then
            oRs.Close()
        End If

        oRs = Nothing

        Exit Function
FTrataErro:
        ' Errors are reported and the function returns the list held at that point.
        oErr.CR_TrataErros(Err.Number, Err.Description, SHORTZERO, "Verifica Vencimento EPI Colab")
        Resume FVerifEpiColab

    End Function
#End Region

    ''' <summary>
    ''' Runs pSQL on pCnx with each ? taking the next of pValores as a command parameter; gives the
    ''' rows of a SELECT.
    ''' </summary>
    Public Function O_fAbreConsulta(ByVal pCnx As ADODB.Connection, ByVal pSQL As String, ByVal ParamArray pValores() As Object) As ADODB.Recordset
        Dim vCmd As New ADODB.Command
        vCmd.ActiveConnection = pCnx
        vCmd.CommandText = pSQL
        For Each vValor As Object In pValores
            ' Parameters bind by position, so pValores must follow the order of the ? markers;
            ' each goes in as adVariant with size 0.
            vCmd.Parameters.Append(vCmd.CreateParameter("", ADODB.DataTypeEnum.adVariant, ADODB.ParameterDirectionEnum.adParamInput, 0, vValor))
        Next
        O_fAbreConsulta = vCmd.Execute()
    End Function

    ''' <summary>
    ''' Copies each non-null column of the current row into the property of pObjeto that has its name.
    ''' </summary>
    Public Sub O_sCopiaCampos(ByVal pRds As ADODB.Recordset, ByVal pObjeto As Object)
        ' Null columns are skipped, so the property keeps its previous value, and reusing one
        ' object across rows can carry a value over from an earlier row. A column with no property
        ' of the same name makes CallByName fail.
        For i As Integer = 0 To pRds.Fields.Count - 1
            If Not IsDBNull(pRds.Fields(i).Value) Then CallByName(pObjeto, pRds.Fields(i).Name, CallType.Let, pRds.Fields(i).Value)
        Next
    End Sub

End Module
