-- Database of the occupational health program, for MariaDB (10.11).
-- The server runs with lower_case_table_names=1 (the code spells some table names in lower or
-- mixed case) and sql_mode NO_BACKSLASH_ESCAPES,IGNORE_SPACE (text values are only quote-doubled,
-- and two statements write "COUNT (x)").
-- Every table and column the code names. Types follow the values the code writes: text codes and
-- names VARCHAR, memo and wide-row text TEXT, numbers INT, decimal values DOUBLE, dates DATETIME
-- ('yyyy-mm-dd' / 'yyyy-mm-dd hh:nn:ss'), attachments LONGBLOB. The code numbers its rows itself
-- (MAX()+1, or keys typed in), so no column is AUTO_INCREMENT. A primary key stands where the code
-- treats a set of columns as the row's key (its single-row UPDATE/DELETE, the joins on a person);
-- a key that holds a date is UNIQUE instead, as the code writes a blank date as NULL.
-- Code tables (AFARAIS ... TRCAEXSI, TIPBENEF): one row per code, cadCodDetAssunto = code,
-- cadDenominacao = description, cadCodRAIS = the code's part (e.g. TPEQUIP 1 = EPI, 2 = EPC,
-- 9 = other; FTRSMATR = risk group; LOCACID = place type).
-- The last section holds the tables of the maker's libraries, read only through stubs/CR.
-- Load order: schema.sql, then seed.sql.

CREATE TABLE AFARAIS (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE AFAREMAG (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE AGCAUAC (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE AGCAUDC (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE ATPEINES (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE BNF_HIST_INDIV (
  bhiCodPessoa INT,
  bhiNroBeneficiario INT
);

CREATE TABLE BNF_OPCAO_PESSOA (
  bopCodBeneficio VARCHAR(255),
  bopCodPessoa INT,
  bopNroDependente INT
);

CREATE TABLE CAD_AREA (
  CodArea VARCHAR(255),
  CodEmpresa VARCHAR(255),
  Denominacao VARCHAR(255)
);

CREATE TABLE CAD_AREA_LOTACAO (
  CodArea VARCHAR(255),
  CodEmpresa VARCHAR(255),
  CodLotacao VARCHAR(255)
);

CREATE TABLE CAD_CNES (
  codCNES VARCHAR(255),
  CodMunIBGE VARCHAR(255),
  CodTipoLogradouro VARCHAR(255),
  email VARCHAR(255),
  EndBairro VARCHAR(255),
  EndCEP VARCHAR(255),
  EndCidade VARCHAR(255),
  EndComplem VARCHAR(255),
  EndEstado VARCHAR(255),
  EndNumero VARCHAR(255),
  EndRua VARCHAR(255),
  Habilitado INT,
  NomeUnidade VARCHAR(255),
  Ramal VARCHAR(255),
  Telefone VARCHAR(255),
  TipoLogradouro VARCHAR(255)
);

CREATE TABLE CARGOCIP (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE CART_VACINA (
  vacCodPessoa INT,
  vacNroDepend INT
);

CREATE TABLE CDACTRAB (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE CDDOEOCP (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE CES_CARGO (
  CES_CARGO INT,
  Codcargo VARCHAR(60) NOT NULL,
  CodCarreira VARCHAR(255),
  CodCBO VARCHAR(255),
  CodCBO2002 VARCHAR(255),
  CodEmpresa VARCHAR(60) NOT NULL,
  DenomEstrangeira VARCHAR(255),
  Denominacao VARCHAR(255),
  ElegivelAvalCompet INT,
  ElegivelAvalMetas INT,
  ElegivelFuncConf INT,
  ESacumCargo INT,
  EScontagemEsp INT,
  ESdedicExcl INT,
  ESdtLei DATETIME,
  ESindCargoPublico INT,
  ESnrLei VARCHAR(255),
  ESsitCargo INT,
  Habilitado INT,
  IDCARGO1 INT,
  IdCotaMenorAprendiz INT,
  IdJobId INT,
  IdSecretaria INT,
  PRIMARY KEY (CodEmpresa, Codcargo)
);

CREATE TABLE CES_CARGO_ATV_PEINAP (
  CodAtvPeInAp VARCHAR(60) NOT NULL,
  CodCargo VARCHAR(60) NOT NULL,
  CodEmpresa VARCHAR(60) NOT NULL,
  CodLotacao VARCHAR(60) NOT NULL,
  DtVinculacao DATETIME,
  Habilitado INT,
  NroFilial INT NOT NULL,
  PRIMARY KEY (CodEmpresa, NroFilial, CodLotacao, CodCargo, CodAtvPeInAp)
);

CREATE TABLE CLASSEAG (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE CST_BNF_PESSOA_DOC (
  bpdCodBeneficio VARCHAR(255),
  bpdCodPessoa INT,
  bpdDataExclusao DATETIME,
  bpdNroDependente INT
);

CREATE TABLE DEPENDENTE (
  depBenefAssMedica INT,
  depBeneficiario INT,
  depBenefPenJudic INT,
  depCartAssistMedica VARCHAR(255),
  depCartAssistOdonto VARCHAR(255),
  depCodPessoa INT NOT NULL,
  depCPFNumeroDigito VARCHAR(255),
  depDataExcAssMedDirf DATETIME,
  depDataNascDep DATETIME,
  depDataNascMae DATETIME,
  depDIDtEmissao DATETIME,
  depDIEstado VARCHAR(255),
  depDINumero VARCHAR(255),
  depDIOrgaoEmissor VARCHAR(255),
  depDtAdocao DATETIME,
  depDtCasamento DATETIME,
  depDtFalecimento DATETIME,
  depDtTutela DATETIME,
  depESDepPrevid INT,
  depESDepPrevidIdadeLim INT,
  depESDepPrevidPermanente INT,
  depESIncapFisicaMental INT,
  depESPlanPrivSaude INT,
  depESRICDtExpedicao DATETIME,
  depESRICOrgaoEmissor VARCHAR(255),
  depEstadoCivil VARCHAR(255),
  depESTpDepESocial VARCHAR(255),
  depEstudante INT,
  depIdDep1 INT,
  depIdDep2 INT,
  depIdDep3 INT,
  depIdFalecimento INT,
  depIdPrevind INT,
  depIdSegVida INT,
  depNomeDepend VARCHAR(255),
  depNomeMae VARCHAR(255),
  depNroCartNacSaude VARCHAR(255),
  depNroDeclNascVivo VARCHAR(255),
  depNroDepend INT NOT NULL,
  depNroRegIdentCivil VARCHAR(255),
  depPercSegVida DOUBLE,
  depReserva VARCHAR(255),
  depSexoDepend VARCHAR(255),
  depTipoBeneficiario VARCHAR(255),
  depTipoDepend VARCHAR(255),
  PRIMARY KEY (depCodPessoa, depNroDepend)
);

CREATE TABLE DEPENDENTE_SAL_FAMILIA (
  dsfCodPessoa INT,
  dsfNroDepend INT
);

CREATE TABLE DOCUMENTO_DETALHE (
  CodDocumento VARCHAR(60) NOT NULL,
  CodGrupo VARCHAR(60) NOT NULL,
  CodIdentificacao VARCHAR(255),
  Denominacao VARCHAR(255),
  Localizacao VARCHAR(255),
  PRIMARY KEY (CodGrupo, CodDocumento)
);

CREATE TABLE DOCUMENTO_GRUPO (
  CodGrupo VARCHAR(255),
  Denominacao VARCHAR(255)
);

CREATE TABLE DOCUMENTO_PARAMETROS (
  Denominacao VARCHAR(255),
  ProgramaVisualizador VARCHAR(255),
  TipoArquivo VARCHAR(60) NOT NULL,
  PRIMARY KEY (TipoArquivo)
);

CREATE TABLE EML_AVISO (
  emlCodAviso INT,
  emlCodPessoa INT,
  emlDataEnvio DATETIME
);

CREATE TABLE EML_CADASTRO_EMAIL (
  CodTipoEmail VARCHAR(60) NOT NULL,
  Descricao VARCHAR(255),
  CodEmailCorp VARCHAR(60),
  CodAssinatura INT,
  TipoEmail VARCHAR(60),
  Habilitado SMALLINT,
  Automatico SMALLINT,
  AnexoEmail VARCHAR(255),
  TextoEmail1 TEXT,
  TextoEmail2 TEXT,
  TextoEmail3 TEXT,
  TextoEmail4 TEXT,
  TextoEmail5 TEXT,
  TextoEmail6 TEXT,
  TextoEmail7 TEXT,
  TextoEmail8 TEXT,
  TextoEmail9 TEXT,
  TextoEmail10 TEXT,
  PRIMARY KEY (CodTipoEmail)
);

CREATE TABLE EML_CONTROLE_AVISO (
  ecaCodIsolam INT,
  ecaCodPessoa INT,
  ecaCodUsuario VARCHAR(255),
  ecaCodUsuarioNovo VARCHAR(255),
  ecaDataAviso DATETIME,
  ecaHoraAviso VARCHAR(255),
  ecaSituacao INT,
  ecaTextoMens TEXT,
  ecaTipoAviso INT
);

CREATE TABLE EML_EMAIL_CORPOR (
  CodEmailCorp VARCHAR(60) NOT NULL,
  Sequencia INT NOT NULL,
  Email VARCHAR(255),
  PRIMARY KEY (CodEmailCorp, Sequencia)
);

CREATE TABLE EML_EMAIL_ENVIO (
  eeeID INT
);

CREATE TABLE EML_SERVIDOR (
  CodServidor VARCHAR(60) NOT NULL,
  Descricao VARCHAR(255),
  Abrangencia SMALLINT,
  CodEmpresa VARCHAR(60),
  NroFilial SMALLINT,
  Habilitado SMALLINT,
  SMTP VARCHAR(255),
  Porta VARCHAR(60),
  `SSL` SMALLINT,
  PRIMARY KEY (CodServidor)
);

CREATE TABLE EMPRESA (
  empCodEmpresa VARCHAR(60) NOT NULL,
  empRazaoSocial VARCHAR(255),
  PRIMARY KEY (empCodEmpresa)
);

CREATE TABLE EMPRESA_DESCRITOR (
  dcrCodEmpBenef VARCHAR(255),
  dcrCodEmpCargo VARCHAR(255),
  dcrCodEmpCCusto VARCHAR(255),
  dcrCodEmpCurso VARCHAR(255),
  dcrCodEmpEquip VARCHAR(255),
  dcrCodEmpExame VARCHAR(255),
  dcrCodEmpExMed VARCHAR(255),
  dcrCodEmpHorar VARCHAR(255),
  dcrCodEmpLotac VARCHAR(255),
  dcrCodEmpPlnContbl VARCHAR(255),
  dcrCodEmpPrest VARCHAR(255),
  dcrCodEmpresa VARCHAR(60) NOT NULL,
  dcrCodEmpRubrica VARCHAR(255),
  dcrCodEmpTabSal VARCHAR(255),
  dcrCodEmpTpFolha VARCHAR(255),
  PRIMARY KEY (dcrCodEmpresa)
);

CREATE TABLE ENCAMNTO (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE EQUIPAMENTO (
  eqiCodEmpresa VARCHAR(60) NOT NULL,
  eqiCodEquipamento VARCHAR(60) NOT NULL,
  eqiCodExame VARCHAR(255),
  eqiCodFabricante VARCHAR(255),
  eqiDenominacao VARCHAR(255),
  eqiDescrEquipamento1 TEXT,
  eqiDescrEquipamento2 TEXT,
  eqiDescrEquipamento3 TEXT,
  eqiDescrEquipamento4 TEXT,
  eqiEquipDescartavel INT,
  eqiESReqEPICodFuncionamento INT,
  eqiESReqEPIHigienizacao INT,
  eqiESReqEPIMedProtecao INT,
  eqiESReqEPIPeriodoTroca INT,
  eqiESReqEPIPrazoValidade INT,
  eqiExtCapacidade DOUBLE,
  eqiExtClasseUso VARCHAR(255),
  eqiExtDataFabricacao DATETIME,
  eqiExtNroCilindro VARCHAR(255),
  eqiExtTipoAgente VARCHAR(255),
  eqiExtTipoCapacidade VARCHAR(255),
  eqiExtTpValidadeCil INT,
  eqiExtTpValidadeInspecao INT,
  eqiExtTpValidadeTH INT,
  eqiExtValidadeCil INT,
  eqiExtValidadeInspecao INT,
  eqiExtValidadeTH INT,
  eqiGrupoEquipamento INT,
  eqiLimAereo025 INT,
  eqiLimAereo05 INT,
  eqiLimAereo10 INT,
  eqiLimAereo120 INT,
  eqiLimAereo160 INT,
  eqiLimAereo20 INT,
  eqiLimAereo30 INT,
  eqiLimAereo40 INT,
  eqiLimAereo60 INT,
  eqiLimAereo80 INT,
  eqiLimOsseo025 INT,
  eqiLimOsseo05 INT,
  eqiLimOsseo10 INT,
  eqiLimOsseo120 INT,
  eqiLimOsseo160 INT,
  eqiLimOsseo20 INT,
  eqiLimOsseo30 INT,
  eqiLimOsseo40 INT,
  eqiLimOsseo60 INT,
  eqiLimOsseo80 INT,
  eqiMangDiametro VARCHAR(255),
  eqiMangTpValidadeInspecao INT,
  eqiMangTpValidadeTH INT,
  eqiMangValidadeInspecao INT,
  eqiMangValidadeTH INT,
  eqiNroCA VARCHAR(255),
  eqiNroCRF VARCHAR(255),
  eqiNroCRI VARCHAR(255),
  eqiObs1 TEXT,
  eqiObs2 TEXT,
  eqiObs3 TEXT,
  eqiObs4 TEXT,
  eqiReserva VARCHAR(255),
  eqiTipoEquipamento VARCHAR(255),
  eqiTpValidade INT,
  eqiValidadeCA DATETIME,
  eqiValidadeCRF DATETIME,
  eqiValidadeCRI DATETIME,
  eqiValidadeEquipamento INT,
  eqiValorUnitario DOUBLE,
  PRIMARY KEY (eqiCodEmpresa, eqiCodEquipamento)
);

CREATE TABLE EQUIPAMENTO_PESSOA (
  eqpCodEquipamento VARCHAR(60),
  eqpCodPessoa INT,
  eqpDataDevolucao DATETIME,
  eqpDataEntrega DATETIME,
  eqpQuantidade DOUBLE,
  eqpRecibo VARCHAR(255),
  eqpReserva VARCHAR(255),
  NULLeqpDataDevolucao DATETIME,
  UNIQUE KEY uk (eqpCodPessoa, eqpCodEquipamento, eqpDataEntrega)
);

CREATE TABLE EQUIP_VENC (
  eqvCodEmpresa VARCHAR(255),
  eqvCodEquipamento VARCHAR(255),
  eqvCodPessoa INT,
  eqvCodSituacao INT,
  eqvDataDevolucao DATETIME,
  eqvDataEntrega DATETIME,
  eqvDataVcto DATETIME,
  eqvDenomSituacao VARCHAR(255),
  NULLeqvDataDevolucao DATETIME
);

CREATE TABLE ESLCACID (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE ESO_PROCESSO_ESOCIAL (
  eprCodEmpresa VARCHAR(255),
  eprHabilitado INT,
  eprNrProcesso VARCHAR(60),
  eprTpProcesso INT
);

CREATE TABLE ESO_S1005_TAB_ESTABELECIMENTO (
  CodEmpresa VARCHAR(255),
  DenominacaoGPS VARCHAR(255),
  Exportado VARCHAR(255),
  nrInscEstab VARCHAR(60),
  NroFilial INT,
  Operacao VARCHAR(255),
  tpAmb INT,
  tpInscEstab INT
);

CREATE TABLE ESO_S1060_TAB_AMB_TRABALHO (
  CodAmbiente VARCHAR(255),
  CodEmpresa VARCHAR(255),
  Exportado VARCHAR(255),
  nrInscAmbiente VARCHAR(60),
  NroFilial INT,
  Operacao VARCHAR(255),
  tpAmb INT,
  tpInscAmbiente INT
);

CREATE TABLE ESO_SAU_LOT_CARGO_RISCO (
  emrAposentEsp INT,
  emrCodAmbiente VARCHAR(60) NOT NULL,
  emrCodCargo VARCHAR(255),
  emrCodCargoOrig VARCHAR(255),
  emrCodEmpresa VARCHAR(60) NOT NULL,
  emrCodEmpresaOrig VARCHAR(255),
  emrCodFtRiscoAmb VARCHAR(255),
  emrCodFtRiscoApEsp VARCHAR(255),
  emrCodFtRiscoInsPer VARCHAR(255),
  emrCodGrupoRisco INT NOT NULL,
  emrCodGrupoRiscoOrig INT,
  emrCodLotacao VARCHAR(255),
  emrcodLotacaoAmbiente VARCHAR(255),
  emrCodLotacaoOrig VARCHAR(255),
  emrCodRisco INT NOT NULL,
  emrCodRiscoOrig INT,
  emrDataEliminacaoRisco DATETIME,
  emrDataRegistro DATETIME,
  emrDataRegistroOrig DATETIME,
  emrDescrAmbiente0 TEXT,
  emrDescrAmbiente1 TEXT,
  emrDescrAmbiente10 TEXT,
  emrDescrAmbiente11 TEXT,
  emrDescrAmbiente12 TEXT,
  emrDescrAmbiente13 TEXT,
  emrDescrAmbiente14 TEXT,
  emrDescrAmbiente15 TEXT,
  emrDescrAmbiente16 TEXT,
  emrDescrAmbiente17 TEXT,
  emrDescrAmbiente18 TEXT,
  emrDescrAmbiente19 TEXT,
  emrDescrAmbiente2 TEXT,
  emrDescrAmbiente20 TEXT,
  emrDescrAmbiente21 TEXT,
  emrDescrAmbiente22 TEXT,
  emrDescrAmbiente23 TEXT,
  emrDescrAmbiente3 TEXT,
  emrDescrAmbiente4 TEXT,
  emrDescrAmbiente5 TEXT,
  emrDescrAmbiente6 TEXT,
  emrDescrAmbiente7 TEXT,
  emrDescrAmbiente8 TEXT,
  emrDescrAmbiente9 TEXT,
  emrdscFatRisc1 VARCHAR(255),
  emrdscFatRisc2 VARCHAR(255),
  emrdscFatRisc3 VARCHAR(255),
  emrdscFatRisc4 VARCHAR(255),
  emrEficaciaEpc VARCHAR(255),
  emrGerLimiteTolerancia DOUBLE,
  emrHierarquiaMedProtColetiva INT,
  emrInsalubridade INT,
  emrIntConc VARCHAR(255),
  emrIntConcVlrDbl DOUBLE,
  emrLocalAmbiente INT,
  emrNomeAmbiente VARCHAR(255),
  emrNrInscr VARCHAR(255),
  emrNroFilial INT,
  emrNroFilialOrig INT,
  emrPericulosidade INT,
  emrTecMedicao VARCHAR(255),
  emrTpInscr INT,
  emrUtilizaEPC INT,
  emrUtilizaEPI INT,
  PRIMARY KEY (emrCodEmpresa, emrCodAmbiente, emrCodGrupoRisco, emrCodRisco)
);

CREATE TABLE ESO_SAU_LOT_CARGO_RISCO_EPI (
  emeCodAgente VARCHAR(255),
  emeCodAmbiente VARCHAR(60) NOT NULL,
  emeCodEmpresa VARCHAR(60) NOT NULL,
  emeCodEquipamento VARCHAR(60) NOT NULL,
  emeCodGrupoRisco INT NOT NULL,
  emeCodRisco INT NOT NULL,
  emeESdscEpc VARCHAR(255),
  emeESdscEpi1 VARCHAR(255),
  emeESdscEpi2 VARCHAR(255),
  emeESdscEpi3 VARCHAR(255),
  emeESdscEpi4 VARCHAR(255),
  emeESeficaciaEpc VARCHAR(255),
  emeESeficaciaEpi VARCHAR(255),
  emeESReqEPICodFuncionamento INT,
  emeESReqEPIHigienizacao INT,
  emeESReqEPIManutencao INT,
  emeESReqEPIMedProtecao INT,
  emeESReqEPIPeriodoTroca INT,
  emeESReqEPIPrazoValidade INT,
  emeESReqEPIUsoIninterrupto INT,
  emeEStpEpiEpc INT,
  emeNroCA VARCHAR(255),
  PRIMARY KEY (emeCodEmpresa, emeCodAmbiente, emeCodGrupoRisco, emeCodRisco, emeCodEquipamento)
);

CREATE TABLE ESPMEDIC (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE ESTADO (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE ESTRUTURA_LOTACAO (
  eslLotacaoDenominacao VARCHAR(255),
  eslLotacaoNroSeql INT,
  eslLotacaoNroPosicoes INT
);

CREATE TABLE EXAME_MEDICO (
  exmCodEmpresa VARCHAR(60) NOT NULL,
  exmCodExame VARCHAR(255),
  exmCodExameMedico VARCHAR(60) NOT NULL,
  exmComplPartExAdm INT,
  exmComplPartExDem INT,
  exmComplPartExPer INT,
  exmComplPartExRet INT,
  exmComplPartExTrc INT,
  exmCustoExame DOUBLE,
  exmDenominacao VARCHAR(255),
  exmExameNaoIntASO INT,
  exmExameNaoIntPPP INT,
  exmExmASOVincGHECargos INT,
  exmExmMedCpl18a45 INT,
  exmExmMedCplMaior45 INT,
  exmExmMedCplMenor18 INT,
  exmHabilitado INT,
  exmIdRelAnual INT,
  exmMenores INT,
  exmObservacao TEXT,
  exmPeriodicidade INT,
  exmReserva VARCHAR(255),
  exmSexo INT,
  exmSubNormal INT,
  exmTipoExame INT,
  exmValidade INT,
  PRIMARY KEY (exmCodEmpresa, exmCodExameMedico)
);

CREATE TABLE EXAME_MEDICO_PESSOA (
  expAberturaCAT INT,
  expAnalise TEXT,
  expCodEmpresa VARCHAR(255),
  expCodExameMedico VARCHAR(60),
  expCodLotacao VARCHAR(255),
  expCodPessoa INT,
  expCustoExame DOUBLE,
  expDataExame DATETIME,
  expDataVecto DATETIME,
  expDtFimMonitoracao DATETIME,
  expDtIniMonitoracao DATETIME,
  expEncamPrevSocial INT,
  expEncamTratamento INT,
  expESCodCNES VARCHAR(255),
  expESProcRealizado VARCHAR(255),
  expESTipoProcRealizado INT,
  expExameRefSeq INT,
  expExpExcessiva INT,
  expIdRelRisco INT,
  expInterCpl INT,
  expMatBiologico VARCHAR(255),
  expNroFilial INT,
  expNroMatrExterno INT,
  expNroRegistro INT,
  expObservacao TEXT,
  expObservacao1 TEXT,
  expObservacao2 TEXT,
  expObservacao3 TEXT,
  expObservacao4 TEXT,
  expObservacao5 TEXT,
  expObservacaoASO1 TEXT,
  expObservacaoASO2 TEXT,
  expObservacaoASO3 TEXT,
  expObservacaoASO4 TEXT,
  expObservacaoASO5 TEXT,
  expObservacaoASO6 TEXT,
  expObsProcMedTerap TEXT,
  expObsProcMedTerap1 TEXT,
  expObsProcMedTerap2 TEXT,
  expObsProcMedTerap3 TEXT,
  expOrientacao INT,
  expParecer TEXT,
  expProcMedicos1 TEXT,
  expProcMedicos2 TEXT,
  expProcMedicos3 TEXT,
  expProcMedicos4 TEXT,
  expProcMedicos5 TEXT,
  expProcMedicos6 TEXT,
  expResEstAgr INT,
  expResNorAlt INT,
  expResOcupNaoOcup INT,
  expReTesteCompl INT,
  expRetorno INT,
  expTipoExameOcup INT,
  UNIQUE KEY uk (expCodPessoa, expCodExameMedico, expDataExame)
);

CREATE TABLE FILIAL (
  filCAEPFNumero VARCHAR(255),
  filCEINumero VARCHAR(255),
  filCGCCompleto VARCHAR(255),
  filCodEmpresa VARCHAR(60) NOT NULL,
  filCodMunIBGE VARCHAR(255),
  filCodTipoLogradouro VARCHAR(255),
  filCPFNumero VARCHAR(255),
  filEndBairro VARCHAR(255),
  filEndCEP VARCHAR(255),
  filEndCidade VARCHAR(255),
  filEndComplem VARCHAR(255),
  filEndEstado VARCHAR(255),
  filEndNumero VARCHAR(255),
  filEndRua VARCHAR(255),
  filFax VARCHAR(255),
  filHabilitado INT,
  filInscrEstadual VARCHAR(255),
  filInscrMunicipal VARCHAR(255),
  filNomeFilial VARCHAR(255),
  filNroFilial INT NOT NULL,
  filRamal VARCHAR(255),
  filRegional VARCHAR(255),
  filReserva VARCHAR(255),
  filTelefone VARCHAR(255),
  filTipoLogradouro VARCHAR(255),
  PRIMARY KEY (filCodEmpresa, filNroFilial)
);

CREATE TABLE FTRSMATR (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadCodRAIS VARCHAR(60),
  cadDenominacao VARCHAR(255),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE GHE_LOTACAO_CARGO (
  CodCargo VARCHAR(255),
  CodEmpCargo VARCHAR(255),
  CodEmpLotacao VARCHAR(255),
  CodGHE VARCHAR(255),
  CodLotacao VARCHAR(255)
);

CREATE TABLE GPRS (
  grpAliqFAPOPP DOUBLE,
  grpAliqRATAjustada DOUBLE,
  grpAliqSAT DOUBLE,
  grpAliqTerceiros DOUBLE,
  grpCNAEPreponderante VARCHAR(255),
  grpCnpjContratante VARCHAR(255),
  grpCnpjProprietario VARCHAR(255),
  grpCodCAEPF VARCHAR(255),
  grpCodCEIRecolhCEI VARCHAR(255),
  grpCodCeiTomador VARCHAR(255),
  grpCodCgcTomador VARCHAR(255),
  grpCodEmpresa VARCHAR(60) NOT NULL,
  grpCodFPAS VARCHAR(255),
  grpCodGRPS INT NOT NULL,
  grpCodMunIBGE VARCHAR(255),
  grpCodPgGPS VARCHAR(255),
  grpCodRecolhimento VARCHAR(255),
  grpCodSAT VARCHAR(255),
  grpCodTerceiros VARCHAR(255),
  grpCodTipoLogradouro VARCHAR(255),
  grpCompetRet INT,
  grpCpfContratante VARCHAR(255),
  grpCpfProprietario VARCHAR(255),
  grpDenominacao VARCHAR(255),
  grpEndBairroCEI VARCHAR(255),
  grpEndCEPCEI VARCHAR(255),
  grpEndCidadeCEI VARCHAR(255),
  grpEndComplemCEI VARCHAR(255),
  grpEndEstadoCEI VARCHAR(255),
  grpEndNumeroCEI VARCHAR(255),
  grpEndRuaCEI VARCHAR(255),
  grpESCPFTomador VARCHAR(255),
  grpESTipoEmpresaTomador INT,
  grpESTipoRecolhimento INT,
  grpFaxCEI VARCHAR(255),
  grpHabilitado INT,
  grpIdSubstContrPatrObra INT,
  grpIndentificador INT,
  grpIsencaoFilantr DOUBLE,
  grpLin1Campo8 VARCHAR(255),
  grpLin2Campo8 VARCHAR(255),
  grpLin3Campo8 VARCHAR(255),
  grpLin4Campo8 VARCHAR(255),
  grpNroFilial INT,
  grpRamalCEI VARCHAR(255),
  grpRazaoSocialTomador VARCHAR(255),
  grpReserva VARCHAR(255),
  grpTelefoneCEI VARCHAR(255),
  grpTipoEmpresaTomador INT,
  grpTipoLogradouro VARCHAR(255),
  grpTipoRecolhCEI INT,
  grpTipoRecolhimento INT,
  grpTpInscrContratante INT,
  grpTpInscrProprietario INT,
  grpValorRet DOUBLE,
  grpVlrFatTom DOUBLE,
  grpVlrPgCoop DOUBLE,
  PRIMARY KEY (grpCodEmpresa, grpCodGRPS)
);

CREATE TABLE GRAVIDAD (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE GRUPAVAL (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE GSE_CARGO (
  CodEmpresa VARCHAR(60) NOT NULL,
  CodGSE VARCHAR(60) NOT NULL,
  Denominacao VARCHAR(255),
  PRIMARY KEY (CodEmpresa, CodGSE)
);

CREATE TABLE GSE_CARGO_VINC (
  CodCargo VARCHAR(255),
  CodEmpresa VARCHAR(255),
  CodGSE VARCHAR(255)
);

CREATE TABLE GSE_LOTACAO (
  CodEmpresa VARCHAR(60) NOT NULL,
  CodGSE VARCHAR(60) NOT NULL,
  Denominacao VARCHAR(255),
  PRIMARY KEY (CodEmpresa, CodGSE)
);

CREATE TABLE GSE_LOTACAO_VINC (
  CodEmpresa VARCHAR(255),
  CodGSE VARCHAR(255),
  CodLotacao VARCHAR(255)
);

CREATE TABLE HIST_ACIDTRAB_DOENCA_OCUP (
  hacAcidDoenca INT,
  hacAfastamento INT,
  hacAgCauAcid TEXT,
  hacAgCauAcid1 TEXT,
  hacAgCauAcid2 TEXT,
  hacAgCauAcid3 TEXT,
  hacAgCauDoe TEXT,
  hacAgCauDoe1 TEXT,
  hacAgCauDoe2 TEXT,
  hacAgCauDoe3 TEXT,
  hacAposentado INT,
  hacArea INT,
  hacCGCAcid TEXT,
  hacCodAcidTrabalho VARCHAR(255),
  hacCodAgCauAcid VARCHAR(255),
  hacCodAgCauDoe VARCHAR(255),
  hacCodDoencaOcupac VARCHAR(255),
  hacCodESAmbLocal VARCHAR(255),
  hacCodEspLocAcid VARCHAR(255),
  hacCodLocalAcid VARCHAR(255),
  hacCodMunicipio VARCHAR(255),
  hacCodPaisAcidente VARCHAR(255),
  hacCodPessoa INT,
  hacCodPostalAcidente VARCHAR(255),
  hacDataEmissaoCAT DATETIME,
  hacDataInicioAfast DATETIME,
  hacDescrSitGeradora TEXT,
  hacDtObito DATETIME,
  hacDtUltDiaTrab DATETIME,
  hacESBairro TEXT,
  hacESCEP TEXT,
  hacESCodCNES VARCHAR(255),
  hacESCodSitGeradora VARCHAR(255),
  hacESComplemento TEXT,
  hacESDescLesao1 TEXT,
  hacESDescLesao2 TEXT,
  hacESDescLesao3 TEXT,
  hacESDescLesao4 TEXT,
  hacESDescLogradouro TEXT,
  hacESDiagProvavel1 TEXT,
  hacESDiagProvavel2 TEXT,
  hacESDiagProvavel3 TEXT,
  hacESDiagProvavel4 TEXT,
  hacESDtAtendimento DATETIME,
  hacESDtCatOrigem DATETIME,
  hacESDurTratamento INT,
  hacESHrAtendimento TEXT,
  hacESIndAfastamento INT,
  hacESIndCatParcial INT,
  hacESIndInternacao INT,
  hacESIniciativaCAT INT,
  hacESLateralidade INT,
  hacESNrCatOrigem TEXT,
  hacESNrInscricaoRgCat TEXT,
  hacESNrLogradouro TEXT,
  hacESObservacao1 TEXT,
  hacESObservacao2 TEXT,
  hacESObservacao3 TEXT,
  hacESObservacao4 TEXT,
  hacESObservacaoCAT TEXT,
  hacEspecifTipoAcidente TEXT,
  hacEspLocAcid TEXT,
  hacEstadoAcid TEXT,
  hacESTestem1CodMunicipio VARCHAR(255),
  hacESTestem1TpLogradouro TEXT,
  hacESTestem2CodMunicipio VARCHAR(255),
  hacESTestem2TpLogradouro TEXT,
  hacESTpInscricaoRgCat INT,
  hacESTpLogradouro TEXT,
  hacESTpRegistrador INT,
  hacFilPrevSocial INT,
  hacGravidade TEXT,
  hacHoraAcidente TEXT,
  hacLocalAtingido TEXT,
  hacLocalAtingido1 TEXT,
  hacLocalAtingido2 TEXT,
  hacLocalAtingido3 VARCHAR(255),
  hacLotacaoAcidTrabalho VARCHAR(255),
  hacMorte INT,
  hacMunicipioAcid VARCHAR(255),
  hacNrESInscLocal VARCHAR(255),
  hacNroCAT VARCHAR(255),
  hacNroHorasTrab DOUBLE,
  hacRegPolicial INT,
  hacReserva VARCHAR(255),
  hacTestem1Bairro VARCHAR(255),
  hacTestem1CEP VARCHAR(255),
  hacTestem1Compl VARCHAR(255),
  hacTestem1Municipio VARCHAR(255),
  hacTestem1Nome VARCHAR(255),
  hacTestem1Nro VARCHAR(255),
  hacTestem1Rua VARCHAR(255),
  hacTestem1Telef VARCHAR(255),
  hacTestem1UF VARCHAR(255),
  hacTestem2Bairro VARCHAR(255),
  hacTestem2CEP VARCHAR(255),
  hacTestem2Compl VARCHAR(255),
  hacTestem2Municipio VARCHAR(255),
  hacTestem2Nome VARCHAR(255),
  hacTestem2Nro VARCHAR(255),
  hacTestem2Rua VARCHAR(255),
  hacTestem2Telef VARCHAR(255),
  hacTestem2UF VARCHAR(255),
  hacTipoAfastamento VARCHAR(60),
  hacTipoCAT INT,
  hacTpESInscLocal INT,
  UNIQUE KEY uk (hacCodPessoa, hacDataInicioAfast, hacTipoAfastamento)
);

CREATE TABLE HIST_AFASTAMENTO (
  hafCidPendData DATETIME,
  hafCidPendInd INT,
  hafCodAfastRAIS VARCHAR(255),
  hafCodAfastREMAG VARCHAR(255),
  hafCodAfastRetRAIS VARCHAR(255),
  hafCodAfastRetREMAG VARCHAR(255),
  hafCodEmpresa VARCHAR(255),
  hafCodPessoa INT,
  hafDataDocumento DATETIME,
  hafDataEntregaAtestado DATETIME,
  hafDataFimEstabil DATETIME,
  hafDataInicioAfast DATETIME,
  hafDataParto DATETIME,
  hafDataRetorno DATETIME,
  hafDataRetroatDocumento DATETIME,
  hafESCessaoCNPJCessionario VARCHAR(255),
  hafESCessaoInfoOnus INT,
  hafESCessaoRespRemun INT,
  hafESCodMotivoAnterior VARCHAR(255),
  hafESDescrSitExerc TEXT,
  hafESDtAltMotivo DATETIME,
  hafESEstIndEstabilidade INT,
  hafESEstObservacao1 TEXT,
  hafESEstObservacao2 TEXT,
  hafESEstObservacao3 TEXT,
  hafESEstObservacao4 TEXT,
  hafESIndAlteracao INT,
  hafESIndCessao INT,
  hafESIndEfeitoRetroativo INT,
  hafESIntegraESocial INT,
  hafESMEcnpjMandElet VARCHAR(255),
  hafESMEindRemunCargo INT,
  hafESMSindCNPJSindicato VARCHAR(255),
  hafESMSindInfoOnus INT,
  hafESNroProcessoAlt VARCHAR(255),
  hafESOrigemAltMotivo INT,
  hafEspecialidade VARCHAR(255),
  hafESTpAcidenteTransito INT,
  HAFHORASAFAST INT,
  HAFMINUTOSAFAST INT,
  hafMotivoAfastamento VARCHAR(255),
  hafNomeClinica VARCHAR(255),
  hafNomeMedico VARCHAR(255),
  hafNroCRM VARCHAR(255),
  hafNroDocumento VARCHAR(255),
  hafNroFilial INT,
  hafNroMatrExterno INT,
  hafNroProtocolo VARCHAR(255),
  hafNroRegistro INT,
  hafObservacao TEXT,
  hafObservacaoDocumento TEXT,
  hafReserva VARCHAR(255),
  hafTipoAfastamento VARCHAR(60),
  hafTipoMotMovim VARCHAR(255),
  UNIQUE KEY uk (hafCodPessoa, hafDataInicioAfast, hafTipoAfastamento)
);

CREATE TABLE HIST_COD_GFIP (
  hcgCategTrab VARCHAR(255),
  hcgClasseContrib VARCHAR(255),
  hcgCodEmpresa VARCHAR(255),
  hcgCodPessoa INT,
  hcgDataCodigo DATETIME,
  hcgDataDocumento DATETIME,
  hcgDataRetroatDocumento DATETIME,
  hcgESCodCateg VARCHAR(255),
  hcgESGrauExp INT,
  hcgNroDocumento VARCHAR(255),
  hcgNroFilial INT,
  hcgNroMatrExterno INT,
  hcgNroRegistro INT,
  hcgObservacaoDocumento TEXT,
  hcgOcorrencia VARCHAR(255),
  hcgReserva VARCHAR(255),
  hcgTipoDocumento VARCHAR(255)
);

CREATE TABLE HIST_COND_DIFER (
  hcdCodEmpresa VARCHAR(255),
  hcdCodPessoa INT,
  hcdDataInicio DATETIME,
  hcdDataTermino DATETIME,
  hcdNroFilial INT,
  hcdNroMatrExterno INT,
  hcdNroRegistro INT,
  hcdReserva VARCHAR(255),
  hcdTpCondicao INT,
  UNIQUE KEY uk (hcdCodPessoa, hcdDataInicio, hcdTpCondicao)
);

CREATE TABLE HIST_FERIAS_GOZO (
  HFGCODPESSOA INT,
  hfgFimUsofruicao DATETIME,
  hfgInicUsofruicao DATETIME
);

CREATE TABLE HIST_LOTACAO (
  hltCodEmpresa VARCHAR(255),
  hltCodLotacao VARCHAR(60),
  hltCodPessoa INT,
  hltDataDocumento DATETIME,
  hltDataEntrada DATETIME,
  hltEndCobranca VARCHAR(255),
  hltEndCobranca1 VARCHAR(255),
  hltNroDocumento VARCHAR(255),
  hltNroFilial INT,
  hltNroMatrExterno INT,
  hltNroRegistro INT,
  hltObservacaoDocumento TEXT,
  hltReserva VARCHAR(255),
  hltTipoDocumento VARCHAR(255),
  UNIQUE KEY uk (hltCodPessoa, hltCodLotacao, hltDataEntrada)
);

CREATE TABLE HIST_LOTACAO_COMPLEMENTO (
  hltCodLotacao VARCHAR(60),
  hltCodPessoa INT,
  hltDataEntrada DATETIME,
  hltObservacao01 TEXT,
  UNIQUE KEY uk (hltCodPessoa, hltCodLotacao, hltDataEntrada)
);

CREATE TABLE INTEXAUD (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE LOCACID (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE LOCALATG (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE LOTACAO (
  lotCodEmpresa VARCHAR(60) NOT NULL,
  lotCodLotacao VARCHAR(60) NOT NULL,
  lotDenominacao VARCHAR(255),
  lotHabilitado INT,
  lotTipoLotacao INT,
  PRIMARY KEY (lotCodEmpresa, lotCodLotacao)
);

CREATE TABLE MATRICULA_EXTERNA (
  mteCandidato INT,
  mteCodAgrupMatr VARCHAR(255),
  mteCodEmpresa VARCHAR(255),
  mteCodPessoa INT NOT NULL,
  mteNomeExtenso VARCHAR(255),
  mteNroFilial INT,
  mteNroFilialChave INT,
  mteNroMatrExterno INT,
  mteReserva VARCHAR(255),
  mteUltSituacao VARCHAR(255),
  PRIMARY KEY (mteCodPessoa)
);

CREATE TABLE MEATOTOS (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE MONITBIO (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE MOTAFAES (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE MOTAFAST (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE NACIONAL (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE NATLESAO (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE NORREGUL (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE PARAMETRO_ESOCIAL_GLOBAL (
  parGloConteudoParam VARCHAR(255),
  parGloNomeParametro VARCHAR(255),
  parGloNroSequencial INT NOT NULL,
  PRIMARY KEY (parGloNroSequencial)
);

CREATE TABLE PARAMETRO_INSTALACAO (
  parInsConteudoParam VARCHAR(255),
  parInsNomeParametro VARCHAR(255),
  parInsNroSequencial INT
);

CREATE TABLE PARECMED (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE PESSOA_FISICA (
  pfiCodPessoa INT NOT NULL,
  pfiDataNascim DATETIME,
  pfiSexo INT,
  PRIMARY KEY (pfiCodPessoa)
);

CREATE TABLE PESSOA_FIS_FUNC (
  pffCodCargo VARCHAR(255),
  pffCodPessoa INT NOT NULL,
  pffDtRescisao DATETIME,
  PRIMARY KEY (pffCodPessoa)
);

CREATE TABLE PESSOA_FUNC (
  PFUCODGRPS VARCHAR(255),
  pfuCodLotacao VARCHAR(255),
  pfuCodPessoa INT NOT NULL,
  pfuCodPessoaSuperv INT,
  pfuDtInicioContrato DATETIME,
  pfuOcorrencia VARCHAR(255),
  PRIMARY KEY (pfuCodPessoa)
);

CREATE TABLE PESSOA_PESS (
  pesCodPessoa INT NOT NULL,
  pesTipoPessoa VARCHAR(255),
  pesEmail VARCHAR(255),
  PRIMARY KEY (pesCodPessoa)
);

CREATE TABLE PROCDIAG (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE PROJETO_TIME (
  CodTime VARCHAR(255),
  Denominacao VARCHAR(255),
  Habilitado INT
);

CREATE TABLE PROVIDEN (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE RELDOC_DETAL (
  rldCodDetal VARCHAR(60) NOT NULL,
  rldCodIdent VARCHAR(60) NOT NULL,
  rldDenominacao VARCHAR(255),
  rldEscopo INT,
  rldIdDono VARCHAR(255),
  rldNivelAcesso INT,
  rldNomeExt VARCHAR(255),
  rldNroModulo INT,
  rldNroTabelas INT,
  rldReserva VARCHAR(255),
  PRIMARY KEY (rldCodIdent, rldCodDetal)
);

CREATE TABLE RELDOC_HEADER (
  rlhCodident VARCHAR(255),
  rlhDenominacao VARCHAR(255)
);

CREATE TABLE RGL_ATV_PEINAP_INDIV (
  CodAtvPeInAp VARCHAR(60) NOT NULL,
  CodCargo VARCHAR(60) NOT NULL,
  CodPessoa INT NOT NULL,
  DtVinculacao DATETIME,
  Habilitado INT,
  PRIMARY KEY (CodPessoa, CodCargo, CodAtvPeInAp)
);

CREATE TABLE RGL_HISTORICO_SALARIAL (
  CodCargo VARCHAR(255),
  CodEmpresa VARCHAR(255),
  CodPessoa INT,
  DataAlteracao DATETIME
);

CREATE TABLE RUBRICA (
  rubCodigoRubrica VARCHAR(60)
);

CREATE TABLE SAUTCUTL (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE SAU_ASO (
  asoCodEmpresa VARCHAR(255),
  asoCodExameMedico VARCHAR(255),
  asoCodExameMedicoCompl VARCHAR(255),
  asoCodFuncao INT,
  asoCodGrupoRisco INT,
  asoCodPessoa INT,
  asoCodRisco INT,
  asoDataExame DATETIME,
  asoDataExameCompl DATETIME,
  asoDenomExame VARCHAR(255),
  asoDenomFuncao VARCHAR(255),
  asoDenomRisco VARCHAR(255),
  asoESDtAso DATETIME,
  asoESprocRealizado VARCHAR(255),
  asoNroReg INT,
  asoTipo1 INT,
  asoTipo2 INT,
  asoTipo3 INT,
  asoTipoReg INT,
  NULLasoESDtAso DATETIME
);

CREATE TABLE SAU_AVALIACAO (
  savAltura DOUBLE,
  savCodCargo VARCHAR(255),
  savCodExameMedico VARCHAR(60),
  savCodFicha VARCHAR(255),
  savCodFuncao INT,
  savCodLotacao VARCHAR(255),
  savCodMedico INT,
  savCodPessoa INT,
  savDataExame DATETIME,
  savIdade INT,
  savObservacao TEXT,
  savObservacao1 TEXT,
  savObservacao2 TEXT,
  savObservacao3 TEXT,
  savObservacao4 TEXT,
  savObservacao5 TEXT,
  savObservacao6 TEXT,
  savObservacao7 TEXT,
  savPeso DOUBLE,
  savPulso INT,
  savTArtA INT,
  savTArtB INT,
  savTemperatura DOUBLE,
  savTipoExameOcup INT,
  UNIQUE KEY uk (savCodPessoa, savCodExameMedico, savDataExame)
);

CREATE TABLE SAU_AVALIACAO_QUISITOS (
  NULLsaqRespData DATETIME,
  saqCodExameMedico VARCHAR(60),
  saqCodGrupoAval VARCHAR(60),
  saqCodPessoa INT,
  saqCodQuesito VARCHAR(60),
  saqDataExame DATETIME,
  saqIdRespLongo INT,
  saqRespCodigo INT,
  saqRespData DATETIME,
  saqRespDecimal DOUBLE,
  saqRespInteiro INT,
  saqRespTextoCurta TEXT,
  UNIQUE KEY uk (saqCodPessoa, saqCodExameMedico, saqDataExame, saqCodGrupoAval, saqCodQuesito)
);

CREATE TABLE SAU_AVALIACAO_QUISITOS_COM (
  sacCodExameMedico VARCHAR(255),
  sacCodGrupoAval VARCHAR(255),
  sacCodPessoa INT,
  sacCodQuesito VARCHAR(255),
  sacDataExame DATETIME,
  sacRespTextoLongo TEXT
);

CREATE TABLE SAU_BRGDI_ANEXO (
  ChavePrincipal VARCHAR(50) NOT NULL,
  CodBrigada VARCHAR(8),
  CodEmpresa VARCHAR(3),
  DataReuniao DATETIME,
  ExtArquivo VARCHAR(10),
  NomeArquivo VARCHAR(30),
  NroFilial SMALLINT,
  NroReuSimu SMALLINT,
  Sequencial SMALLINT,
  TelaOrigem VARCHAR(1),
  PRIMARY KEY (ChavePrincipal)
);

CREATE TABLE SAU_BRGDI_ARQUIVO (
  arquivo LONGBLOB,
  ChavePrincipal VARCHAR(50) NOT NULL,
  PRIMARY KEY (ChavePrincipal)
);

CREATE TABLE SAU_BRGDI_ATA (
  CodBrigada VARCHAR(255),
  CodEmpresa VARCHAR(255),
  DataReuniao DATETIME,
  NroFilial INT,
  NroReuniao INT,
  Sequencial INT,
  TextoAta TEXT
);

CREATE TABLE SAU_BRGDI_ATIVIDADE (
  AtivConcluida INT,
  CodAtividade VARCHAR(60),
  CodBrigada VARCHAR(60),
  CodEmpresa VARCHAR(60),
  CodPessoaResp INT,
  Custo DOUBLE,
  dtFim DATETIME,
  dtInicio DATETIME,
  dtRegistro DATETIME,
  hrFim VARCHAR(255),
  hrInicio VARCHAR(255),
  Local VARCHAR(255),
  NroFilial INT,
  Obs1 TEXT,
  Obs2 TEXT,
  Obs3 TEXT,
  Obs4 TEXT,
  UNIQUE KEY uk (CodEmpresa, NroFilial, CodBrigada, CodAtividade, dtInicio)
);

CREATE TABLE SAU_BRGDI_CADASTRO (
  CodBrigada VARCHAR(60) NOT NULL,
  CodBrigadaAnt VARCHAR(255),
  CodEmpresa VARCHAR(60) NOT NULL,
  CodLotacao VARCHAR(255),
  CodTime VARCHAR(255),
  DescBrigada VARCHAR(255),
  dtFormacao DATETIME,
  dtVigFim DATETIME,
  dtVigIni DATETIME,
  NroFilial INT NOT NULL,
  NULLdtVigFim DATETIME,
  PRIMARY KEY (CodEmpresa, NroFilial, CodBrigada)
);

CREATE TABLE SAU_BRGDI_CADAUX (
  CodDesc VARCHAR(60) NOT NULL,
  DescCadAux VARCHAR(255),
  DescSum1 VARCHAR(255),
  DescSum10 VARCHAR(255),
  DescSum11 VARCHAR(255),
  DescSum12 VARCHAR(255),
  DescSum2 VARCHAR(255),
  DescSum3 VARCHAR(255),
  DescSum4 VARCHAR(255),
  DescSum5 VARCHAR(255),
  DescSum6 VARCHAR(255),
  DescSum7 VARCHAR(255),
  DescSum8 VARCHAR(255),
  DescSum9 VARCHAR(255),
  Sequencial INT NOT NULL,
  TipoCad VARCHAR(60) NOT NULL,
  PRIMARY KEY (TipoCad, CodDesc, Sequencial)
);

CREATE TABLE SAU_BRGDI_CALENDARIO (
  Assunto1 VARCHAR(255),
  Assunto2 VARCHAR(255),
  Assunto3 VARCHAR(255),
  Assunto4 VARCHAR(255),
  Assunto5 VARCHAR(255),
  Assunto6 VARCHAR(255),
  Assunto7 VARCHAR(255),
  Assunto8 VARCHAR(255),
  CodBrigada VARCHAR(60),
  CodEmpresa VARCHAR(60),
  DataReuniao DATETIME,
  DataReuniaoEfetiva DATETIME,
  Descricao TEXT,
  HoraReuniao VARCHAR(255),
  Local VARCHAR(255),
  NroFilial INT,
  NroReuniao INT,
  ReuniaoRealizada INT,
  UNIQUE KEY uk (CodEmpresa, NroFilial, CodBrigada, DataReuniao)
);

CREATE TABLE SAU_BRGDI_MEMBRO (
  CodBrigada VARCHAR(60),
  CodEmpresa VARCHAR(60),
  CodFuncao VARCHAR(255),
  CodMotSaida VARCHAR(255),
  CodPessoa INT,
  dtEngajamento DATETIME,
  dtsaida DATETIME,
  NroFilial INT,
  Obs1 TEXT,
  Obs2 TEXT,
  Obs3 TEXT,
  Obs4 TEXT,
  UNIQUE KEY uk (CodEmpresa, NroFilial, CodBrigada, CodPessoa, dtEngajamento)
);

CREATE TABLE SAU_BRGDI_PRESENCA (
  CodBrigada VARCHAR(60),
  CodEmpresa VARCHAR(60),
  CodPessoa INT,
  DataReuniao DATETIME,
  NroFilial INT,
  NroReuniao INT,
  Presenca INT,
  UNIQUE KEY uk (CodEmpresa, NroFilial, CodBrigada, DataReuniao, NroReuniao, CodPessoa)
);

CREATE TABLE SAU_BRGDI_REUNIAO (
  CodBrigada VARCHAR(60),
  CodEmpresa VARCHAR(60),
  DataReuniao DATETIME,
  NroFilial INT,
  NroReuniao INT,
  TipoReuniao INT,
  UNIQUE KEY uk (CodEmpresa, NroFilial, CodBrigada, DataReuniao, NroReuniao)
);

CREATE TABLE SAU_BRGDI_SIMULADO (
  CodBrigada VARCHAR(60) NOT NULL,
  CodEmpresa VARCHAR(60) NOT NULL,
  CodSimulado VARCHAR(255),
  DataRealiz DATETIME,
  Descricao1 TEXT,
  Descricao10 TEXT,
  Descricao11 TEXT,
  Descricao12 TEXT,
  Descricao2 TEXT,
  Descricao3 TEXT,
  Descricao4 TEXT,
  Descricao5 TEXT,
  Descricao6 TEXT,
  Descricao7 TEXT,
  Descricao8 TEXT,
  Descricao9 TEXT,
  NroFilial INT NOT NULL,
  SeqSimulado INT NOT NULL,
  PRIMARY KEY (CodEmpresa, NroFilial, CodBrigada, SeqSimulado)
);

CREATE TABLE SAU_BRGDI_SIMULAPART (
  CodBrigada VARCHAR(60) NOT NULL,
  CodEmpresa VARCHAR(60) NOT NULL,
  CodPessoa INT NOT NULL,
  NroFilial INT NOT NULL,
  SeqSimulado INT NOT NULL,
  PRIMARY KEY (CodEmpresa, NroFilial, CodBrigada, SeqSimulado, CodPessoa)
);

CREATE TABLE SAU_CAD_ATIV_CIPA (
  sccCodAtividade INT NOT NULL,
  sccCodEmpresa VARCHAR(60) NOT NULL,
  scchabilitado INT,
  sccNomeAtividade VARCHAR(255),
  PRIMARY KEY (sccCodEmpresa, sccCodAtividade)
);

CREATE TABLE SAU_CAD_ATIV_ELEIT (
  sceCodAtividade INT NOT NULL,
  sceCodEmpresa VARCHAR(60) NOT NULL,
  sceHabilitado INT,
  sceNomeAtividade VARCHAR(255),
  PRIMARY KEY (sceCodEmpresa, sceCodAtividade)
);

CREATE TABLE SAU_CAD_ATIV_SIPAT (
  sasCodAtividade INT NOT NULL,
  sasCodEmpresa VARCHAR(60) NOT NULL,
  sasHabilitado INT,
  sasNomeAtividade VARCHAR(255),
  PRIMARY KEY (sasCodEmpresa, sasCodAtividade)
);

CREATE TABLE SAU_CAD_RISCO (
  srsCodAgente VARCHAR(255),
  srsCodAgenteAposEsp VARCHAR(255),
  srsCodAgenteInsPerPen VARCHAR(255),
  srsCodEmpresa VARCHAR(60) NOT NULL,
  srsCodGrupoRisco INT NOT NULL,
  srsCodRisco INT NOT NULL,
  srsDenominacao VARCHAR(255),
  srsDescricao TEXT,
  srsHabilitado INT,
  srsIdCalor INT,
  srsIdCalorFrio INT,
  srsIdPressao INT,
  srsIdRadiacao INT,
  srsIdRuido INT,
  srsIdUmidade INT,
  srsIdVibracao INT,
  srsTipoAgente INT,
  srsTpAval INT,
  srsUnMed INT,
  PRIMARY KEY (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco)
);

CREATE TABLE SAU_CIPA (
  cipCodAnteriorCIPA VARCHAR(255),
  cipCodCIPA VARCHAR(60) NOT NULL,
  cipCodEmpresa VARCHAR(60) NOT NULL,
  cipCodLotacao VARCHAR(255),
  cipDataFim DATETIME,
  cipDataInicio DATETIME,
  cipDataVotacao DATETIME,
  cipDenominacao VARCHAR(255),
  cipNroFilial INT,
  cipVotosBrancos INT,
  cipVotosNulos INT,
  PRIMARY KEY (cipCodEmpresa, cipCodCIPA)
);

CREATE TABLE SAU_CIPA_ATIVIDADES (
  csaAtividadeConcluida INT,
  csaCodAtividade INT,
  csaCodCIPA VARCHAR(60),
  csaCodEmpresa VARCHAR(60),
  csaCodPessoa INT,
  csaCustoAtividade DOUBLE,
  csaDataPrevisao DATETIME,
  csaDataRealizacao DATETIME,
  csaDataRegistro DATETIME,
  csaEntraPauta INT,
  csaHoraPrevisao VARCHAR(255),
  csaHoraRealizacao VARCHAR(255),
  csaLocal VARCHAR(255),
  csaObs1 TEXT,
  csaObs2 TEXT,
  csaObs3 TEXT,
  csaObs4 TEXT,
  UNIQUE KEY uk (csaCodEmpresa, csaCodCIPA, csaCodAtividade, csaDataPrevisao)
);

CREATE TABLE SAU_CIPA_ATIV_PROC_ELEIT (
  caeAtivRealizada INT,
  caeCodAtividade INT NOT NULL,
  caeCodCIPA VARCHAR(60) NOT NULL,
  caeCodEmpresa VARCHAR(60) NOT NULL,
  caeDataPrevFinal DATETIME,
  caeDataPrevInicio DATETIME,
  PRIMARY KEY (caeCodEmpresa, caeCodCIPA, caeCodAtividade)
);

CREATE TABLE SAU_CIPA_COLABORADORES (
  cclCodCIPA VARCHAR(255),
  cclCodEmpresa VARCHAR(255),
  cclCodPessoa INT
);

CREATE TABLE SAU_CIPA_COMIS_ELEIT (
  cceCodCargoComissao INT,
  cceCodCIPA VARCHAR(60) NOT NULL,
  cceCodEmpresa VARCHAR(60) NOT NULL,
  cceCodPessoa INT,
  cceNomeCargoComissao VARCHAR(255),
  cceNomeIntegrante VARCHAR(255),
  cceNroSeq INT NOT NULL,
  PRIMARY KEY (cceCodEmpresa, cceCodCIPA, cceNroSeq)
);

CREATE TABLE SAU_CIPA_DIMEN (
  dimCodGrupo VARCHAR(60) NOT NULL,
  dimFaixaFim INT,
  dimFaixaIni INT,
  dimNroEfetivo INT,
  dimNroFaixa INT NOT NULL,
  dimNroGrupoFaixa INT,
  dimNroSuplente INT,
  PRIMARY KEY (dimCodGrupo, dimNroFaixa)
);

CREATE TABLE SAU_CIPA_EMPREGADOR_RESP (
  crpCargoResp VARCHAR(255),
  crpCodEmpresa VARCHAR(60),
  crpCodPessoaResp INT,
  crpDataInicio DATETIME,
  crpNomeResp VARCHAR(255),
  crpNroFilial INT,
  UNIQUE KEY uk (crpCodEmpresa, crpNroFilial, crpDataInicio)
);

CREATE TABLE SAU_CIPA_GRUPO (
  grpCodCNAE VARCHAR(60) NOT NULL,
  grpCodGrupo VARCHAR(255),
  grpDescricao TEXT,
  PRIMARY KEY (grpCodCNAE)
);

CREATE TABLE SAU_CIPA_MEMBRO (
  cipCodCargoCIPA VARCHAR(255),
  cipCodCIPA VARCHAR(60) NOT NULL,
  cipCodEmpresa VARCHAR(60) NOT NULL,
  cipCodPessoa INT NOT NULL,
  cipDataFimEstabilidade DATETIME,
  cipDataFimMandato DATETIME,
  cipESDataIniEstabilidade DATETIME,
  cipESIndEstabilidade INT,
  cipESObservacao1 TEXT,
  cipESObservacao2 TEXT,
  cipESObservacao3 TEXT,
  cipESObservacao4 TEXT,
  cipESTipoMembro INT,
  cipNroSeq INT,
  cipObservacao TEXT,
  cipSituacao INT,
  cipVotos INT,
  PRIMARY KEY (cipCodEmpresa, cipCodCIPA, cipCodPessoa)
);

CREATE TABLE SAU_CIPA_REUNIAO_CONVOC (
  crcCodCIPA VARCHAR(60),
  crcCodEmpresa VARCHAR(60),
  crcCodPessoa INT,
  crcDataReuniao DATETIME,
  crcIndJustificativa INT,
  crcObsJustificativa1 TEXT,
  crcObsJustificativa2 TEXT,
  crcObsJustificativa3 TEXT,
  crcObsJustificativa4 TEXT,
  crcPresenca INT,
  UNIQUE KEY uk (crcCodEmpresa, crcCodCIPA, crcDataReuniao, crcCodPessoa)
);

CREATE TABLE SAU_CIPA_REUNIAO_EXTR_ATA (
  creCodCIPA VARCHAR(255),
  creCodEmpresa VARCHAR(255),
  creDataReuniao DATETIME,
  creNroSeql INT,
  creTextoAta TEXT
);

CREATE TABLE SAU_CIPA_REUNIAO_ORD (
  croAssunto1 VARCHAR(255),
  croAssunto2 VARCHAR(255),
  croAssunto3 VARCHAR(255),
  croAssunto4 VARCHAR(255),
  croAssunto5 VARCHAR(255),
  croAssunto6 VARCHAR(255),
  croAssunto7 VARCHAR(255),
  croAssunto8 VARCHAR(255),
  croCodCIPA VARCHAR(60),
  croCodEmpresa VARCHAR(60),
  croDataReuniao DATETIME,
  croDataReuniaoEfetiva DATETIME,
  croDescricao TEXT,
  croHoraReuniao VARCHAR(255),
  croLocal VARCHAR(255),
  croNroReuniao INT,
  croReuniaoRealizada INT,
  UNIQUE KEY uk (croCodEmpresa, croCodCIPA, croDataReuniao)
);

CREATE TABLE SAU_CIPA_REUNIAO_ORD_ATA (
  craCodCIPA VARCHAR(255),
  craCodEmpresa VARCHAR(255),
  craDataReuniao DATETIME,
  craNroSeql INT,
  craTextoAta TEXT
);

CREATE TABLE SAU_CIPA_SIPAT (
  csiCodAtividade INT NOT NULL,
  csiCodCIPA VARCHAR(60) NOT NULL,
  csiCodEmpresa VARCHAR(60) NOT NULL,
  csiCustoAtividade DOUBLE,
  csiDataRealizacao DATETIME,
  csiHoraRealizacao VARCHAR(255),
  csiLocal VARCHAR(255),
  PRIMARY KEY (csiCodEmpresa, csiCodCIPA, csiCodAtividade)
);

CREATE TABLE SAU_CONSIST_MAPA_EXAME (
  CodCargo VARCHAR(255),
  CodEmpresa VARCHAR(255),
  CodLotacao VARCHAR(255),
  CodPessoa INT,
  NroFilial INT
);

CREATE TABLE SAU_CONSIST_MAPA_RISCO (
  CodCargo VARCHAR(255),
  CodCargoMp VARCHAR(255),
  CodEmpresa VARCHAR(255),
  CodLotacao VARCHAR(255),
  CodLotacaoMp VARCHAR(255),
  CodPessoa INT,
  Estacao INT,
  NroFilial INT,
  NroFilialMp INT
);

CREATE TABLE SAU_CONSULTA (
  cslAfastamento INT,
  cslAtestado INT,
  cslCNESEmail VARCHAR(255),
  cslCNESTelefone VARCHAR(255),
  cslCodEncaminhamento VARCHAR(255),
  cslCodMedico INT,
  cslCodPessoa INT,
  cslDataAfastamento DATETIME,
  cslDataConsulta DATETIME,
  cslDescComplLesao VARCHAR(255),
  cslDiagnostico VARCHAR(255),
  cslDiagnostico1 VARCHAR(255),
  cslDiagnostico2 VARCHAR(255),
  cslDiagnostico3 VARCHAR(255),
  cslEmissaoAtestado INT,
  cslEmissaoCAT INT,
  cslESCodCNES VARCHAR(255),
  cslHoraConsulta VARCHAR(60),
  cslInternacao INT,
  cslMotivo VARCHAR(255),
  cslMotivo1 VARCHAR(255),
  cslMotivo2 VARCHAR(255),
  cslMotivo3 VARCHAR(255),
  cslNroDiasAfastamento INT,
  cslObservacao TEXT,
  cslObservacao1 TEXT,
  cslObservacao2 TEXT,
  cslObservacao3 TEXT,
  cslProcClinicos VARCHAR(255),
  cslProcClinicos1 VARCHAR(255),
  cslProcClinicos2 VARCHAR(255),
  cslProcClinicos3 VARCHAR(255),
  cslRestrRet1 VARCHAR(255),
  cslRestrRet2 VARCHAR(255),
  cslTipoAfastamento VARCHAR(255),
  cslTipoAtendimento INT,
  cslUnidAtendMedico VARCHAR(255),
  UNIQUE KEY uk (cslCodPessoa, cslDataConsulta, cslHoraConsulta)
);

CREATE TABLE SAU_CONSULTA_MEDICAMENTO (
  scmCodMedicamento INT,
  scmCodPessoa INT,
  scmDataConsulta DATETIME,
  scmHoraConsulta VARCHAR(60),
  scmQuantidade DOUBLE,
  UNIQUE KEY uk (scmCodPessoa, scmDataConsulta, scmHoraConsulta, scmCodMedicamento)
);

CREATE TABLE SAU_CONSULTA_PROVID (
  cspCodPessoa INT,
  cspCodProvidencia VARCHAR(60),
  cspDataConsulta DATETIME,
  cspHoraConsulta VARCHAR(60),
  UNIQUE KEY uk (cspCodPessoa, cspDataConsulta, cspHoraConsulta, cspCodProvidencia)
);

CREATE TABLE SAU_CONS_EXAMES (
  CodCargo VARCHAR(255),
  CodEmpresa VARCHAR(255),
  CodLotacao VARCHAR(255),
  CodPessoa INT,
  NomeCargo VARCHAR(255),
  NomeLotacao VARCHAR(255)
);

CREATE TABLE SAU_CONS_RISCOS (
  CodCargo VARCHAR(255),
  CodEmpresa VARCHAR(255),
  CodLotacao VARCHAR(255),
  CodPessoa INT,
  NomeCargo VARCHAR(255),
  NomeLotacao VARCHAR(255)
);

CREATE TABLE SAU_CONVOCACAO (
  scnCodCNES VARCHAR(255),
  scnCodExameMedico VARCHAR(60),
  scnCodFicha VARCHAR(255),
  scnCodPessoa INT,
  scnDataExame DATETIME,
  scnHoraExame VARCHAR(255),
  scnLocalExame VARCHAR(255),
  scnObservacao TEXT,
  scnTipoExameOcup INT,
  UNIQUE KEY uk (scnCodPessoa, scnCodExameMedico, scnDataExame)
);

CREATE TABLE SAU_CRONOGR_ATIVID (
  scaCodEmpresa VARCHAR(60) NOT NULL,
  scaCodPrograma INT NOT NULL,
  scaCustoEstimado DOUBLE,
  scaDataRegistro DATETIME,
  scaDenomPrograma VARCHAR(255),
  scaDtPrevFinal DATETIME,
  scaDtPrevInicio DATETIME,
  scaNroFilial INT NOT NULL,
  scaObservacao1 TEXT,
  scaObservacao2 TEXT,
  PRIMARY KEY (scaCodEmpresa, scaNroFilial, scaCodPrograma)
);

CREATE TABLE SAU_CRONOGR_ATIVID_ACOMP (
  saaCodEmpresa VARCHAR(60),
  saaCodPrograma INT,
  saaDataRegistro DATETIME,
  saaNroFilial INT,
  saaObservacao1 TEXT,
  saaObservacao2 TEXT,
  saaPercRealizado INT,
  saaSituacao INT,
  saaValorGasto DOUBLE,
  UNIQUE KEY uk (saaCodEmpresa, saaNroFilial, saaCodPrograma, saaDataRegistro)
);

CREATE TABLE SAU_CTL_EML_EXAME (
  CodExameMedico VARCHAR(255),
  CodPessoa INT,
  DataExame DATETIME,
  P_EmpExMed VARCHAR(255),
  TipoVcto INT
);

CREATE TABLE SAU_CUP_ACAO (
  CodCUP INT NOT NULL,
  CodEmpresa VARCHAR(60) NOT NULL,
  Conclusao DATETIME,
  NroControle INT NOT NULL,
  Obs1 TEXT,
  Obs2 TEXT,
  Status INT,
  PRIMARY KEY (CodEmpresa, CodCUP, NroControle)
);

CREATE TABLE SAU_CUP_ANEXO (
  ChavePrincipal VARCHAR(50) NOT NULL,
  CodCUP INT,
  CodEmpresa VARCHAR(3),
  ExtArquivo VARCHAR(10),
  NomeArquivo VARCHAR(30),
  NroControle SMALLINT,
  Sequencial SMALLINT,
  PRIMARY KEY (ChavePrincipal)
);

CREATE TABLE SAU_CUP_ARQUIVO (
  Arquivo LONGBLOB,
  ChavePrincipal VARCHAR(50) NOT NULL,
  PRIMARY KEY (ChavePrincipal)
);

CREATE TABLE SAU_CUP_CADASTRO (
  CodCUP INT NOT NULL,
  CodEmpresa VARCHAR(60) NOT NULL,
  CodLotacao VARCHAR(255),
  CodTime VARCHAR(255),
  Nome VARCHAR(255),
  NroFilial INT,
  PRIMARY KEY (CodEmpresa, CodCUP)
);

CREATE TABLE SAU_CUP_DET (
  AcaoRealizar1 VARCHAR(255),
  AcaoRealizar2 VARCHAR(255),
  CodCUP INT NOT NULL,
  CodEmpresa VARCHAR(60) NOT NULL,
  CodOrigem INT,
  CodPesEmitente INT,
  CodPesResponsavel INT,
  CodResp INT,
  CodTipoPlano INT,
  DataCad DATETIME,
  justificativa TEXT,
  NroControle INT NOT NULL,
  PrazoExec DATETIME,
  PRIMARY KEY (CodEmpresa, CodCUP, NroControle)
);

CREATE TABLE SAU_CUP_ORIGEM (
  Codigo INT NOT NULL,
  Descricao TEXT,
  Habilitado INT,
  PRIMARY KEY (Codigo)
);

CREATE TABLE SAU_CUP_RESP (
  Codigo INT NOT NULL,
  Descricao TEXT,
  Habilitado INT,
  PRIMARY KEY (Codigo)
);

CREATE TABLE SAU_CUP_TIPOPLANO (
  Codigo INT NOT NULL,
  Descricao TEXT,
  Habilitado INT,
  PRIMARY KEY (Codigo)
);

CREATE TABLE SAU_DOENCA (
  sdcCID VARCHAR(255),
  sdcCodDoenca INT NOT NULL,
  sdcCodEmpresa VARCHAR(60) NOT NULL,
  sdcDenomDoenca VARCHAR(255),
  sdcObservacao TEXT,
  PRIMARY KEY (sdcCodEmpresa, sdcCodDoenca)
);

CREATE TABLE SAU_DOENCA_PESSOA (
  sdpCodDoenca INT,
  sdpCodPessoa INT,
  sdpDataConsulta DATETIME,
  sdpHoraConsulta VARCHAR(60),
  sdpObservacao TEXT,
  UNIQUE KEY uk (sdpCodPessoa, sdpDataConsulta, sdpHoraConsulta, sdpCodDoenca)
);

CREATE TABLE SAU_ESTATIS_MEDICA (
  CodArea VARCHAR(60),
  CodEmpresa VARCHAR(60),
  CodLotacao VARCHAR(60),
  CodPessoa INT,
  DataFicha DATETIME,
  NomeColuna1 VARCHAR(255),
  NomeColuna10 VARCHAR(255),
  NomeColuna11 VARCHAR(255),
  NomeColuna12 VARCHAR(255),
  NomeColuna13 VARCHAR(255),
  NomeColuna14 VARCHAR(255),
  NomeColuna15 VARCHAR(255),
  NomeColuna2 VARCHAR(255),
  NomeColuna3 VARCHAR(255),
  NomeColuna4 VARCHAR(255),
  NomeColuna5 VARCHAR(255),
  NomeColuna6 VARCHAR(255),
  NomeColuna7 VARCHAR(255),
  NomeColuna8 VARCHAR(255),
  NomeColuna9 VARCHAR(255),
  NroFilial INT,
  Situacao VARCHAR(255),
  TipoPessoa VARCHAR(255),
  ValorColuna1 VARCHAR(255),
  ValorColuna10 VARCHAR(255),
  ValorColuna11 VARCHAR(255),
  ValorColuna12 VARCHAR(255),
  ValorColuna13 VARCHAR(255),
  ValorColuna14 VARCHAR(255),
  ValorColuna15 VARCHAR(255),
  ValorColuna2 VARCHAR(255),
  ValorColuna3 VARCHAR(255),
  ValorColuna4 VARCHAR(255),
  ValorColuna5 VARCHAR(255),
  ValorColuna6 VARCHAR(255),
  ValorColuna7 VARCHAR(255),
  ValorColuna8 VARCHAR(255),
  ValorColuna9 VARCHAR(255),
  UNIQUE KEY uk (CodPessoa, DataFicha, CodEmpresa, NroFilial, CodArea, CodLotacao)
);

CREATE TABLE SAU_ESTRUT_FICHA_AVAL (
  sfaCodAvaliacao VARCHAR(255),
  sfaCodEmpresa VARCHAR(255),
  sfaCodFicha VARCHAR(255),
  sfaCodQuesito VARCHAR(255),
  sfaDenomFicha VARCHAR(255),
  sfaPartExmAdm INT,
  sfaPartExmDem INT,
  sfaPartExmEve INT,
  sfaPartExmPer INT,
  sfaPartExmRet INT,
  sfaPartExmTrc INT,
  sfaSexo INT,
  sfaTipoQuestao INT
);

CREATE TABLE SAU_EXAME_AUDIOMETRICO (
  seaCabineAcustica INT,
  seaCodAudiometro VARCHAR(255),
  seaCodExameMedico VARCHAR(60),
  seaCodMedico INT,
  seaCodPessoa INT,
  seaDadosAdicionais VARCHAR(255),
  seaDadosAdicionais1 VARCHAR(255),
  seaDadosAdicionais2 VARCHAR(255),
  seaDadosAdicionais3 VARCHAR(255),
  seaDataExame DATETIME,
  seaExmAudRefODNA INT,
  seaExmAudRefODOcup INT,
  seaExmAudRefOENA INT,
  seaExmAudRefOEOcup INT,
  seaExmAudSeqODNAEA INT,
  seaExmAudSeqODOcup INT,
  seaExmAudSeqOENAEA INT,
  seaExmAudSeqOEOcup INT,
  seaHoraExame VARCHAR(255),
  seaMeatoscopia VARCHAR(255),
  seaMeatoscopia1 VARCHAR(255),
  seaODExameOcupacional INT,
  seaODIntExameAtual VARCHAR(255),
  seaODIntExameSequencial VARCHAR(255),
  seaODLimAereo025 INT,
  seaODLimAereo05 INT,
  seaODLimAereo10 INT,
  seaODLimAereo120 INT,
  seaODLimAereo160 INT,
  seaODLimAereo20 INT,
  seaODLimAereo30 INT,
  seaODLimAereo40 INT,
  seaODLimAereo60 INT,
  seaODLimAereo80 INT,
  seaODLimAereoA025 INT,
  seaODLimAereoA05 INT,
  seaODLimAereoA10 INT,
  seaODLimAereoA120 INT,
  seaODLimAereoA160 INT,
  seaODLimAereoA20 INT,
  seaODLimAereoA30 INT,
  seaODLimAereoA40 INT,
  seaODLimAereoA60 INT,
  seaODLimAereoA80 INT,
  seaODLimAereoM025 INT,
  seaODLimAereoM05 INT,
  seaODLimAereoM10 INT,
  seaODLimAereoM120 INT,
  seaODLimAereoM160 INT,
  seaODLimAereoM20 INT,
  seaODLimAereoM30 INT,
  seaODLimAereoM40 INT,
  seaODLimAereoM60 INT,
  seaODLimAereoM80 INT,
  seaODLimOsseo025 INT,
  seaODLimOsseo05 INT,
  seaODLimOsseo10 INT,
  seaODLimOsseo120 INT,
  seaODLimOsseo160 INT,
  seaODLimOsseo20 INT,
  seaODLimOsseo30 INT,
  seaODLimOsseo40 INT,
  seaODLimOsseo60 INT,
  seaODLimOsseo80 INT,
  seaODLimOsseoA025 INT,
  seaODLimOsseoA05 INT,
  seaODLimOsseoA10 INT,
  seaODLimOsseoA120 INT,
  seaODLimOsseoA160 INT,
  seaODLimOsseoA20 INT,
  seaODLimOsseoA30 INT,
  seaODLimOsseoA40 INT,
  seaODLimOsseoA60 INT,
  seaODLimOsseoA80 INT,
  seaODLimOsseoM025 INT,
  seaODLimOsseoM05 INT,
  seaODLimOsseoM10 INT,
  seaODLimOsseoM120 INT,
  seaODLimOsseoM160 INT,
  seaODLimOsseoM20 INT,
  seaODLimOsseoM30 INT,
  seaODLimOsseoM40 INT,
  seaODLimOsseoM60 INT,
  seaODLimOsseoM80 INT,
  seaOEExameOcupacional INT,
  seaOEIntExameAtual VARCHAR(255),
  seaOEIntExameSequencial VARCHAR(255),
  seaOELimAereo025 INT,
  seaOELimAereo05 INT,
  seaOELimAereo10 INT,
  seaOELimAereo120 INT,
  seaOELimAereo160 INT,
  seaOELimAereo20 INT,
  seaOELimAereo30 INT,
  seaOELimAereo40 INT,
  seaOELimAereo60 INT,
  seaOELimAereo80 INT,
  seaOELimAereoA025 INT,
  seaOELimAereoA05 INT,
  seaOELimAereoA10 INT,
  seaOELimAereoA120 INT,
  seaOELimAereoA160 INT,
  seaOELimAereoA20 INT,
  seaOELimAereoA30 INT,
  seaOELimAereoA40 INT,
  seaOELimAereoA60 INT,
  seaOELimAereoA80 INT,
  seaOELimAereoM025 INT,
  seaOELimAereoM05 INT,
  seaOELimAereoM10 INT,
  seaOELimAereoM120 INT,
  seaOELimAereoM160 INT,
  seaOELimAereoM20 INT,
  seaOELimAereoM30 INT,
  seaOELimAereoM40 INT,
  seaOELimAereoM60 INT,
  seaOELimAereoM80 INT,
  seaOELimOsseo025 INT,
  seaOELimOsseo05 INT,
  seaOELimOsseo10 INT,
  seaOELimOsseo120 INT,
  seaOELimOsseo160 INT,
  seaOELimOsseo20 INT,
  seaOELimOsseo30 INT,
  seaOELimOsseo40 INT,
  seaOELimOsseo60 INT,
  seaOELimOsseo80 INT,
  seaOELimOsseoA025 INT,
  seaOELimOsseoA05 INT,
  seaOELimOsseoA10 INT,
  seaOELimOsseoA120 INT,
  seaOELimOsseoA160 INT,
  seaOELimOsseoA20 INT,
  seaOELimOsseoA30 INT,
  seaOELimOsseoA40 INT,
  seaOELimOsseoA60 INT,
  seaOELimOsseoA80 INT,
  seaOELimOsseoM025 INT,
  seaOELimOsseoM05 INT,
  seaOELimOsseoM10 INT,
  seaOELimOsseoM120 INT,
  seaOELimOsseoM160 INT,
  seaOELimOsseoM20 INT,
  seaOELimOsseoM30 INT,
  seaOELimOsseoM40 INT,
  seaOELimOsseoM60 INT,
  seaOELimOsseoM80 INT,
  seaTempoRepouso DOUBLE,
  UNIQUE KEY uk (seaCodPessoa, seaCodExameMedico, seaDataExame)
);

CREATE TABLE SAU_EXAME_AUDIO_IMPRESSAO (
  CodExameMedico VARCHAR(255),
  CodOrelha INT,
  CodPessoa INT,
  DataExame DATETIME,
  Frequencia DOUBLE,
  LimiarAereo INT,
  LimiarOsseo INT
);

CREATE TABLE SAU_EXAME_INDIV (
  seiCodExameMedico VARCHAR(60) NOT NULL,
  seiCodPessoa INT NOT NULL,
  seiComplPartExAdm INT,
  seiComplPartExDem INT,
  seiComplPartExPer INT,
  seiComplPartExRet INT,
  seiComplPartExTrc INT,
  seiExmMedCpl18a45 INT,
  seiExmMedCplMaior45 INT,
  seiExmMedCplMenor18 INT,
  seiPeriodExCompl INT,
  PRIMARY KEY (seiCodPessoa, seiCodExameMedico)
);

CREATE TABLE SAU_EXAME_MEDICO_CUSTO (
  CodExameMedico VARCHAR(60) NOT NULL,
  CodigoItem INT NOT NULL,
  Descricao TEXT,
  P_EmpExMed VARCHAR(60) NOT NULL,
  Valor DOUBLE,
  PRIMARY KEY (P_EmpExMed, CodExameMedico, CodigoItem)
);

CREATE TABLE SAU_EXAME_MEDICO_CUSTO_PESSOA (
  CodExameMedico VARCHAR(60),
  CodigoItem INT,
  CodPessoa INT,
  DataExame DATETIME,
  P_EmpExMed VARCHAR(60),
  Valor DOUBLE,
  UNIQUE KEY uk (P_EmpExMed, CodPessoa, CodExameMedico, DataExame, CodigoItem)
);

CREATE TABLE SAU_EXAME_PER_INDIV (
  sepCodExameMedico VARCHAR(60) NOT NULL,
  sepCodPessoa INT NOT NULL,
  sepExmMedDemRsc1e2 INT,
  sepExmMedDemRsc3e4 INT,
  sepExmMedPer18a45 INT,
  sepExmMedPerMaior45 INT,
  sepExmMedPerMenor18 INT,
  sepExmMedRetorno INT,
  PRIMARY KEY (sepCodPessoa, sepCodExameMedico)
);

CREATE TABLE SAU_EXM_COMPL_QI (
  sq1AgenteQuimico VARCHAR(255),
  sq1Amostragem VARCHAR(255),
  sq1Analise TEXT,
  sq1CodEmpresa VARCHAR(60) NOT NULL,
  sq1CodExameMedico VARCHAR(60) NOT NULL,
  sq1CodMonitBiologica VARCHAR(255),
  sq1CodProcedimento VARCHAR(255),
  sq1IBMP VARCHAR(255),
  sq1Interpretacao VARCHAR(255),
  sq1MatBiologico INT,
  sq1MetAnalitico VARCHAR(255),
  sq1Observacao TEXT,
  sq1TipoMonitBiologica INT,
  sq1Vigencia VARCHAR(255),
  sq1VR VARCHAR(255),
  PRIMARY KEY (sq1CodEmpresa, sq1CodExameMedico)
);

CREATE TABLE SAU_EXM_COMPL_QII (
  sq2CodEmpresa VARCHAR(60) NOT NULL,
  sq2CodExameMedico VARCHAR(60) NOT NULL,
  sq2CodMonitBiologica VARCHAR(255),
  sq2CritInterpretacao VARCHAR(255),
  sq2DenominacaoRisco VARCHAR(255),
  sq2MetExec VARCHAR(255),
  sq2Observacao TEXT,
  sq2TipoMonitBiologica INT,
  PRIMARY KEY (sq2CodEmpresa, sq2CodExameMedico)
);

CREATE TABLE SAU_EXM_GHE_CARGOS (
  sgcCodEmpresa VARCHAR(60) NOT NULL,
  sgcCodEmpresaCargo VARCHAR(60) NOT NULL,
  sgcCodExameMedico VARCHAR(60) NOT NULL,
  sgcCodGHE VARCHAR(60) NOT NULL,
  PRIMARY KEY (sgcCodEmpresa, sgcCodExameMedico, sgcCodGHE, sgcCodEmpresaCargo)
);

CREATE TABLE SAU_FABREQUIP_EQUIP (
  feeCodEmpresa VARCHAR(255),
  feeCodEquipamento VARCHAR(255),
  feeCodFabricante VARCHAR(255)
);

CREATE TABLE SAU_FABR_EQUIP (
  feqCEINumero VARCHAR(255),
  feqCGCCompleto VARCHAR(255),
  feqCodEmpresa VARCHAR(255),
  feqCodFabricante VARCHAR(255),
  feqCPFNumeroDigito VARCHAR(255),
  feqEmail VARCHAR(255),
  feqEndBairro VARCHAR(255),
  feqEndCEP VARCHAR(255),
  feqEndCidade VARCHAR(255),
  feqEndComplem VARCHAR(255),
  feqEndEstado VARCHAR(255),
  feqEndNumero VARCHAR(255),
  feqEndRua VARCHAR(255),
  feqFax VARCHAR(255),
  feqHomePage VARCHAR(255),
  feqInscrEstadual VARCHAR(255),
  feqInscrMunicipal VARCHAR(255),
  feqNomeContato VARCHAR(255),
  feqNomeFantasia VARCHAR(255),
  feqNroCRF VARCHAR(255),
  feqNroCRI VARCHAR(255),
  feqObs1 TEXT,
  feqObs2 TEXT,
  feqObs3 TEXT,
  feqObs4 TEXT,
  feqRamal VARCHAR(255),
  feqRazaoSocial VARCHAR(255),
  feqReserva VARCHAR(255),
  feqTelefone VARCHAR(255),
  feqTipoEmpresa INT,
  feqValidadeCRF DATETIME,
  feqValidadeCRI DATETIME
);

CREATE TABLE SAU_FICHA_AVAL (
  sfaCodEmpresa VARCHAR(255),
  sfaCodExameMedico VARCHAR(255),
  sfaCodFuncao INT,
  sfaCodPessoa INT,
  sfaDataExame DATETIME
);

CREATE TABLE SAU_LOCAL_MEDICAMENTO (
  slmCodEmpresa VARCHAR(60) NOT NULL,
  slmCodLotacao VARCHAR(60) NOT NULL,
  slmCodPessoaResp INT,
  slmDenominacao VARCHAR(255),
  slmDescricaoLocal TEXT,
  slmNroFilial INT NOT NULL,
  slmObservacao TEXT,
  slnNivelHierarquico INT,
  PRIMARY KEY (slmCodEmpresa, slmNroFilial, slmCodLotacao)
);

CREATE TABLE SAU_LOTACAO_CARGO (
  slcCodCargo VARCHAR(255),
  slcCodEmpresa VARCHAR(255),
  slcCodFuncao INT,
  slcCodLotacao VARCHAR(255),
  slcDenominacaoFuncao VARCHAR(255),
  slcDescricaoAtividade TEXT,
  slcDescricaoAtividade1 VARCHAR(255),
  slcDescricaoAtividade2 VARCHAR(255),
  slcDescricaoAtividade3 VARCHAR(255),
  slcObservacao TEXT,
  slcNroFilial INT
);

CREATE TABLE SAU_LOTACAO_LOCAL (
  sllCodEmpresa VARCHAR(60) NOT NULL,
  sllCodLotacao VARCHAR(60) NOT NULL,
  sllCodPessoaResp INT,
  sllDescricaoLocal TEXT,
  sllDescricaoLocal1 TEXT,
  sllDescricaoLocal2 TEXT,
  sllDescricaoLocal3 TEXT,
  sllNivelHierarquico INT,
  sllNroFilial INT NOT NULL,
  sllObservacao TEXT,
  PRIMARY KEY (sllCodEmpresa, sllNroFilial, sllCodLotacao)
);

CREATE TABLE SAU_LOTACAO_LOCAL_DESCRICAO (
  CodEmpresa VARCHAR(255),
  CodLotacao VARCHAR(255),
  NroFilial INT,
  NroSegmento INT,
  TextoSegmento TEXT,
  TipoDescricao INT
);

CREATE TABLE SAU_LOT_CARGO_EPI (
  lciCodCargo VARCHAR(255),
  lciCodEmpresa VARCHAR(255),
  lciCodEquipamento VARCHAR(255),
  lciCodExame VARCHAR(255),
  lciCodLotacao VARCHAR(255),
  lciNroFilial INT
);

CREATE TABLE SAU_LOT_CARGO_EXAME (
  sleCodCargo VARCHAR(60) NOT NULL,
  sleCodEmpresa VARCHAR(60) NOT NULL,
  sleCodExameMedico VARCHAR(60) NOT NULL,
  sleCodLotacao VARCHAR(60) NOT NULL,
  sleComplPartExAdm INT,
  sleComplPartExDem INT,
  sleComplPartExPer INT,
  sleComplPartExRet INT,
  sleComplPartExTrc INT,
  sleExmMedCpl18a45 INT,
  sleExmMedCplMaior45 INT,
  sleExmMedCplMenor18 INT,
  sleNroFilial INT NOT NULL,
  slePeriodExCompl INT,
  PRIMARY KEY (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico)
);

CREATE TABLE SAU_LOT_CARGO_EX_PER (
  slpCodCargo VARCHAR(60) NOT NULL,
  slpCodEmpresa VARCHAR(60) NOT NULL,
  slpCodExameMedico VARCHAR(60) NOT NULL,
  slpCodLotacao VARCHAR(60) NOT NULL,
  slpExmMedDemRsc1e2 INT,
  slpExmMedDemRsc3e4 INT,
  slpExmMedPer18a45 INT,
  slpExmMedPerMaior45 INT,
  slpExmMedPerMenor18 INT,
  slpExmMedRetorno INT,
  slpNroFilial INT NOT NULL,
  PRIMARY KEY (slpCodEmpresa, slpNroFilial, slpCodLotacao, slpCodCargo, slpCodExameMedico)
);

CREATE TABLE SAU_LOT_CARGO_RISCO (
  slrAcidPotencial INT,
  slrAposEspecial INT,
  slrCalorAtividade INT,
  slrCalorDescanso INT,
  slrCalorIBUTG DOUBLE,
  slrCalorTG DOUBLE,
  slrCalorTU DOUBLE,
  slrCodCargo VARCHAR(60),
  slrCodEmpresa VARCHAR(60),
  slrCodGrupoRisco INT,
  slrCodLotacao VARCHAR(60),
  slrCodRisco INT,
  slrDataRegistro DATETIME,
  slrDtFimMonitoracao DATETIME,
  slrDtIniMonitoracao DATETIME,
  slrFrioMovMerc INT,
  slrFrioTempMaxExp DOUBLE,
  slrFrioTempMinDesc DOUBLE,
  slrFrioTrabCamFria INT,
  slrGerAvaliado INT,
  slrGerCaracteristicas1 TEXT,
  slrGerCaracteristicas2 TEXT,
  slrGerCaracteristicas3 TEXT,
  slrGerCaracteristicas4 TEXT,
  slrGerCaracteristicas5 TEXT,
  slrGerCaracteristicas6 TEXT,
  slrGerCausa TEXT,
  slrGerCausa1 TEXT,
  slrGerCausa2 TEXT,
  slrGerCausa3 TEXT,
  slrGerCausa4 TEXT,
  slrGerCausa5 TEXT,
  slrGerCausaEstresse INT,
  slrGerCausaFadiga INT,
  slrGerCodGpsVinculada INT,
  slrGerDataEliminacaoRisco DATETIME,
  slrGerDescrAmbiente1 TEXT,
  slrGerDescrAmbiente10 TEXT,
  slrGerDescrAmbiente11 TEXT,
  slrGerDescrAmbiente12 TEXT,
  slrGerDescrAmbiente13 TEXT,
  slrGerDescrAmbiente14 TEXT,
  slrGerDescrAmbiente15 TEXT,
  slrGerDescrAmbiente16 TEXT,
  slrGerDescrAmbiente17 TEXT,
  slrGerDescrAmbiente18 TEXT,
  slrGerDescrAmbiente19 TEXT,
  slrGerDescrAmbiente2 TEXT,
  slrGerDescrAmbiente20 TEXT,
  slrGerDescrAmbiente21 TEXT,
  slrGerDescrAmbiente22 TEXT,
  slrGerDescrAmbiente23 TEXT,
  slrGerDescrAmbiente24 TEXT,
  slrGerDescrAmbiente3 TEXT,
  slrGerDescrAmbiente4 TEXT,
  slrGerDescrAmbiente5 TEXT,
  slrGerDescrAmbiente6 TEXT,
  slrGerDescrAmbiente7 TEXT,
  slrGerDescrAmbiente8 TEXT,
  slrGerDescrAmbiente9 TEXT,
  slrGerDescricaoRisco TEXT,
  slrGerDescricaoRisco1 TEXT,
  slrGerDescricaoRisco2 TEXT,
  slrGerDescricaoRisco3 TEXT,
  slrGerDescricaoRisco4 TEXT,
  slrGerDescricaoRisco5 TEXT,
  slrGerEpiNaoUsado INT,
  slrGerGravidade INT,
  slrGerIntensConcentracao TEXT,
  slrGerLimiteTolerancia DOUBLE,
  slrGerLocalAmbiente INT,
  slrGerNecessAfastamento INT,
  slrGerNecessIntervencao INT,
  slrGerNiveisMedidos DOUBLE,
  slrGerNiveisMedidosMax DOUBLE,
  slrGerNiveisMedidosMin DOUBLE,
  slrGerNiveisTolerados DOUBLE,
  slrGerNomeAmbiente VARCHAR(255),
  slrGerObservacao TEXT,
  slrGerObservacao1 TEXT,
  slrGerObservacao2 TEXT,
  slrGerObservacao3 TEXT,
  slrGerObservacao4 TEXT,
  slrGerObservacao5 TEXT,
  slrGerProtecaoEpiEpc INT,
  slrGerRiscoEliminado INT,
  slrGerRiscoIntASO INT,
  slrGerRiscoIntESocial INT,
  slrGerRiscoIntPPP INT,
  slrGerTecnicaUtilizada TEXT,
  slrGerTipoExposicao INT,
  slrHierarquiaMedProtColetiva INT,
  slrInsalubridade INT,
  slrMonitBiologica INT,
  slrNroFilial INT,
  slrPericulosidade INT,
  slrPressaoTempoExp VARCHAR(255),
  slrPrestServTercNrInscr VARCHAR(255),
  slrPrestServTercTpInscr INT,
  slrQuimicoMgm DOUBLE,
  slrQuimicoPPM DOUBLE,
  slrQuimicoSubsAtiva VARCHAR(255),
  slrRadDenominacao VARCHAR(255),
  slrRadTipo INT,
  slrRuidoImpacto INT,
  slrRuidoTempoMaxExp VARCHAR(255),
  UNIQUE KEY uk (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro)
);

CREATE TABLE SAU_LOT_CARGO_RISCO_EQUIP (
  sreCodCargo VARCHAR(255),
  sreCodEmpresa VARCHAR(255),
  sreCodEquipamento VARCHAR(255),
  sreCodGrupoRisco INT,
  sreCodLotacao VARCHAR(255),
  sreCodRisco INT,
  sreDataRegistro DATETIME,
  sreESEficaciaEpiEpc INT,
  sreESReqEPICodFuncionamento INT,
  sreESReqEPIHigienizacao INT,
  sreESReqEPIManutencao INT,
  sreESReqEPIMedProtecao INT,
  sreESReqEPIPeriodoTroca INT,
  sreESReqEPIPrazoValidade INT,
  sreESReqEPIUsoIninterrupto INT,
  sreNroCaEpi VARCHAR(255),
  sreNroFilial INT
);

CREATE TABLE SAU_LOT_CARGO_RISCO_EQUIP_PESS (
  sreCodCargo VARCHAR(60),
  sreCodEmpresa VARCHAR(60),
  sreCodEquipamento VARCHAR(60),
  sreCodGrupoRisco INT,
  sreCodLotacao VARCHAR(60),
  sreCodPessoa INT,
  sreCodRisco INT,
  sreDataRegistro DATETIME,
  sreESEficaciaEpiEpc INT,
  sreESReqEPICodFuncionamento INT,
  sreESReqEPIHigienizacao INT,
  sreESReqEPIManutencao INT,
  sreESReqEPIMedProtecao INT,
  sreESReqEPIPeriodoTroca INT,
  sreESReqEPIPrazoValidade INT,
  sreESReqEPIUsoIninterrupto INT,
  sreNroCaEpi VARCHAR(255),
  sreNroFilial INT,
  UNIQUE KEY uk (sreCodEmpresa, sreNroFilial, sreCodLotacao, sreCodCargo, sreCodGrupoRisco, sreCodRisco, sreDataRegistro, sreCodPessoa, sreCodEquipamento)
);

CREATE TABLE SAU_LOT_CARGO_RISCO_EXAME (
  sreCodCargo VARCHAR(255),
  sreCodEmpresa VARCHAR(255),
  sreCodExame VARCHAR(255),
  sreCodExameMedico VARCHAR(255),
  sreCodGrupoRisco INT,
  sreCodLotacao VARCHAR(255),
  sreCodRisco INT,
  sreDataRegistro DATETIME,
  sreNroFilial INT
);

CREATE TABLE SAU_LOT_CARGO_RISCO_PESS (
  slrAposEspecial INT,
  slrCodCargo VARCHAR(60),
  slrCodEmpresa VARCHAR(60),
  slrCodGrupoRisco INT,
  slrCodLotacao VARCHAR(60),
  slrCodPessoa INT,
  slrCodRisco INT,
  slrDataRegistro DATETIME,
  slrGerCausa TEXT,
  slrGerCausa1 TEXT,
  slrGerCausa2 TEXT,
  slrGerCausa3 TEXT,
  slrGerCausa4 TEXT,
  slrGerCausa5 TEXT,
  slrGerDataEliminacaoRisco DATETIME,
  slrGerDescricaoRisco TEXT,
  slrGerDescricaoRisco1 TEXT,
  slrGerDescricaoRisco2 TEXT,
  slrGerDescricaoRisco3 TEXT,
  slrGerDescricaoRisco4 TEXT,
  slrGerDescricaoRisco5 TEXT,
  slrGerEpiNaoUsado INT,
  slrGerIntensConcentracao TEXT,
  slrGerObservacao TEXT,
  slrGerObservacao1 TEXT,
  slrGerObservacao2 TEXT,
  slrGerObservacao3 TEXT,
  slrGerObservacao4 TEXT,
  slrGerObservacao5 TEXT,
  slrGerProtecaoEpiEpc INT,
  slrGerRiscoEliminado INT,
  slrGerTecnicaUtilizada TEXT,
  slrGerTipoExposicao INT,
  slrInsalubridade INT,
  slrNroFilial INT,
  slrPericulosidade INT,
  UNIQUE KEY uk (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrCodPessoa)
);

CREATE TABLE SAU_LOT_EPC (
  lcpCodEmpresa VARCHAR(255),
  lcpCodEquipamento VARCHAR(255),
  lcpCodLotacao VARCHAR(255),
  lcpNroFilial INT,
  lcpObservacao1 TEXT,
  lcpObservacao2 TEXT,
  lcpObservacao3 TEXT,
  lcpObservacao4 TEXT,
  lcpObservacao5 TEXT,
  lcpObservacao6 TEXT
);

CREATE TABLE SAU_LOT_EPC_HIST (
  lemCodEmpresa VARCHAR(60),
  lemCodEquipamento VARCHAR(60),
  lemCodLotacao VARCHAR(60),
  lemCodResponsavel INT,
  lemDataOperacao DATETIME,
  lemDataRegistro DATETIME,
  lemDataRetorno DATETIME,
  lemDataSaida DATETIME,
  lemNroFilial INT,
  lemObservacao TEXT,
  lemOperacao INT,
  UNIQUE KEY uk (lemCodEmpresa, lemNroFilial, lemCodLotacao, lemCodEquipamento, lemDataRegistro, lemOperacao)
);

CREATE TABLE SAU_LOT_EPC_VENC (
  levCodEmpresa VARCHAR(255),
  levCodEquipamento VARCHAR(255),
  levCodLotacao VARCHAR(255),
  levCodOperacao INT,
  levCodSituacao INT,
  levDataOperacao DATETIME,
  levDataVecto DATETIME,
  levDenomSituacao VARCHAR(255),
  levNroFilial INT
);

CREATE TABLE SAU_MEDICAMENTO (
  mdcCodEmpresa VARCHAR(60) NOT NULL,
  mdcCodMedicamento INT NOT NULL,
  mdcDenomMedicamento VARCHAR(255),
  mdcTipoMedicamento VARCHAR(255),
  mdcTipoQuantidade VARCHAR(255),
  PRIMARY KEY (mdcCodEmpresa, mdcCodMedicamento)
);

CREATE TABLE SAU_MEDICAMENTO_MOVIM (
  mmvCodEmpresa VARCHAR(60),
  mmvCodLotacao VARCHAR(60),
  mmvCodMedicamento INT,
  mmvDataRegistro DATETIME,
  mmvNroFilial INT,
  mmvOperacao VARCHAR(60),
  mmvQtdeMovimentada DOUBLE,
  mmvValorAquisicao DOUBLE,
  UNIQUE KEY uk (mmvCodEmpresa, mmvNroFilial, mmvCodLotacao, mmvCodMedicamento, mmvDataRegistro, mmvOperacao)
);

CREATE TABLE SAU_MEDICAM_FARMACIA (
  smfCodEmpresa VARCHAR(60) NOT NULL,
  smfCodLotacao VARCHAR(60) NOT NULL,
  smfCodMedicamento INT NOT NULL,
  smfNroFilial INT NOT NULL,
  smfQuantidade DOUBLE,
  PRIMARY KEY (smfCodEmpresa, smfNroFilial, smfCodLotacao, smfCodMedicamento)
);

CREATE TABLE SAU_MEDICO (
  smdCodEmpresa VARCHAR(60) NOT NULL,
  smdCodigoUsr VARCHAR(255),
  smdCodMedico INT NOT NULL,
  smdCPFNumeroDigito VARCHAR(255),
  smdDIDtEmissao DATETIME,
  smdDIEstado VARCHAR(255),
  smdDINumero VARCHAR(255),
  smdDIOrgaoEmissor VARCHAR(255),
  smdDtNascimento DATETIME,
  smdEMail VARCHAR(255),
  smdEndBairro VARCHAR(255),
  smdEndCEP VARCHAR(255),
  smdEndCidade VARCHAR(255),
  smdEndComplem VARCHAR(255),
  smdEndEstado VARCHAR(255),
  smdEndNumero VARCHAR(255),
  smdEndRua VARCHAR(255),
  smdEspMedica VARCHAR(255),
  smdFax VARCHAR(255),
  smdInternet VARCHAR(255),
  smdMatricMT VARCHAR(255),
  smdNacionalidade VARCHAR(255),
  smdNIS VARCHAR(255),
  smdNomeMedico VARCHAR(255),
  smdNroCRM VARCHAR(255),
  smdObservacao TEXT,
  smdRamal VARCHAR(255),
  smdSenhaUsr VARCHAR(255),
  smdSexoMedico VARCHAR(255),
  smdTelefone VARCHAR(255),
  smdTpProfis INT,
  smdUFCRM VARCHAR(255),
  PRIMARY KEY (smdCodEmpresa, smdCodMedico)
);

CREATE TABLE SAU_MEDICO_EXAM (
  smeCodEmpresa VARCHAR(60) NOT NULL,
  smeCodMedico INT NOT NULL,
  smeNroFilial INT NOT NULL,
  PRIMARY KEY (smeCodEmpresa, smeNroFilial, smeCodMedico)
);

CREATE TABLE SAU_MEDICO_RESP (
  smrCodEmpresa VARCHAR(60) NOT NULL,
  smrCodMedico INT,
  smrNroFilial INT NOT NULL,
  PRIMARY KEY (smrCodEmpresa, smrNroFilial)
);

CREATE TABLE SAU_OBJETIVO (
  sbjCodEmpresa VARCHAR(60) NOT NULL,
  sbjNroFilial INT NOT NULL,
  sbjObjetivo1 TEXT,
  sbjObjetivo2 TEXT,
  sbjObjetivo3 TEXT,
  sbjObjetivo4 TEXT,
  sbjObjetivo5 TEXT,
  PRIMARY KEY (sbjCodEmpresa, sbjNroFilial)
);

CREATE TABLE SAU_PERFIL_ESTATISTICO (
  CodArea VARCHAR(60) NOT NULL,
  CodEmpresa VARCHAR(60) NOT NULL,
  CodLotacao VARCHAR(60) NOT NULL,
  Descricao TEXT,
  NroFilial INT NOT NULL,
  NroSequencia INT NOT NULL,
  Percentual DOUBLE,
  Quantidade INT,
  TipoCampo INT NOT NULL,
  PRIMARY KEY (CodEmpresa, NroFilial, CodArea, CodLotacao, TipoCampo, NroSequencia)
);

CREATE TABLE SAU_PERFIL_PROF (
  sppAno INT,
  sppCNAE VARCHAR(255),
  sppCodEmpresa VARCHAR(255),
  sppCodPessoa INT,
  sppDataAdmissao DATETIME,
  sppDataEmissao DATETIME,
  sppDataFinal DATETIME,
  sppDataInicial DATETIME,
  sppEmissaoCAT INT,
  sppExmAudRefODNA INT,
  sppExmAudRefODOcup INT,
  sppExmAudRefOENA INT,
  sppExmAudRefOEOcup INT,
  sppExmAudSeqODNAEA INT,
  sppExmAudSeqODOcup INT,
  sppExmAudSeqOENAEA INT,
  sppExmAudSeqOEOcup INT,
  sppExpAgenteNocivo INT,
  sppIdGer INT,
  sppNroFilial INT,
  sppObservacao1 TEXT,
  sppObservacao2 TEXT,
  sppObservacao3 TEXT,
  sppObservacao4 TEXT,
  sppObservacao5 TEXT,
  sppRespLTCATCRMCREA VARCHAR(255),
  sppRespLTCATNome VARCHAR(255),
  sppRespPCMSOCRM VARCHAR(255),
  sppRespPCMSONome VARCHAR(255),
  sppRespPPPCargo VARCHAR(255),
  sppRespPPPNome VARCHAR(255)
);

CREATE TABLE SAU_PERFIL_PROF_CARGOS (
  sfpCodCargo VARCHAR(255),
  sfpDataCargo DATETIME,
  sfpDataFinal DATETIME,
  sfpDataInicial DATETIME,
  sfpDenomCargo VARCHAR(255),
  sfpIdGer INT,
  spfCodEmpresa VARCHAR(255),
  spfCodPessoa INT,
  spfNroFilial INT
);

CREATE TABLE SAU_PERFIL_PROF_CAT (
  spcCodEmpresa VARCHAR(255),
  spcCodPessoa INT,
  spcDataFinal DATETIME,
  spcDataInicial DATETIME,
  spcEmissaoCAT DATETIME,
  spcIdGer INT,
  spcNroCAT VARCHAR(255),
  spcNroFilial INT
);

CREATE TABLE SAU_PERFIL_PROF_DESCR (
  sdpIdGer INT,
  spdCodCargo VARCHAR(255),
  spdCodEmpresa VARCHAR(255),
  spdCodPessoa INT,
  spdDataCargo DATETIME,
  spdDataFinal DATETIME,
  spdDataInicial DATETIME,
  spdDescrAtividade1 TEXT,
  spdDescrAtividade2 TEXT,
  spdDescrAtividade3 TEXT,
  spdDescrAtividade4 TEXT,
  spdDescrAtividade5 TEXT,
  spdNroFilial INT,
  spdNroSequencia INT
);

CREATE TABLE SAU_PERFIL_PROF_EXAMES (
  spxAnalise TEXT,
  spxCodEmpresa VARCHAR(255),
  spxCodPessoa INT,
  spxDataExame DATETIME,
  spxDataFinal DATETIME,
  spxDataInicial DATETIME,
  spxDescrResultados TEXT,
  spxExameRefSeq INT,
  spxIdGer INT,
  spxMatBiologico VARCHAR(255),
  spxNroFilial INT,
  spxResEstAgr INT,
  spxResNorAlt INT,
  spxResOcupNaoOcup INT,
  spxTipoExame VARCHAR(255),
  spxTipoExameOcup INT
);

CREATE TABLE SAU_PERFIL_PROF_EXPOS (
  speAgenteNocivo VARCHAR(255),
  speCodEmpresa VARCHAR(255),
  speCodGrupoRisco INT,
  speCodigoGFIP VARCHAR(255),
  speCodPessoa INT,
  speCodRisco INT,
  speDataFinal DATETIME,
  speDataFinalExpos DATETIME,
  speDataInicial DATETIME,
  speDataInicialExpos DATETIME,
  speIdGer INT,
  speIntensConcentracao TEXT,
  speNroCaEPI VARCHAR(255),
  speNroFilial INT,
  speNroSequencial INT,
  speObservacao TEXT,
  speProtecaoEPC INT,
  speProtecaoEPIEPC INT,
  speQuimicoSubsAtiva VARCHAR(255),
  speTecnicaUtilizada TEXT
);

CREATE TABLE SAU_PERFIL_PROF_LOTAC (
  spgCBO VARCHAR(255),
  spgCnpjCeiEfetivo VARCHAR(255),
  spgCodCargo VARCHAR(255),
  spgCodEmpresa VARCHAR(255),
  spgCodFuncao INT,
  spgCodigoGfip VARCHAR(255),
  spgCodLotacao VARCHAR(255),
  spgCodPessoa INT,
  spgDataFinal DATETIME,
  spgDataFinalCargo DATETIME,
  spgDataInicial DATETIME,
  spgDataInicialCargo DATETIME,
  spgDenomCargo VARCHAR(255),
  spgDenomFuncao VARCHAR(255),
  spgDenomLotacao VARCHAR(255),
  spgIdGer INT,
  spgNroFilial INT,
  spgNroFilialLotacao INT
);

CREATE TABLE SAU_PERFIL_PROF_RESP (
  scrCodEmpMedico VARCHAR(255),
  scrCodEmpresa VARCHAR(255),
  scrCodMedico INT,
  scrCPF VARCHAR(255),
  scrCRMCREA VARCHAR(255),
  scrDataInicio DATETIME,
  scrDenomCargo VARCHAR(255),
  scrdscoc VARCHAR(255),
  scrHabilitado INT,
  scrNIT VARCHAR(255),
  scrNomeResponsavel VARCHAR(255),
  scrNroFilial INT,
  scrTipoResponsavel INT,
  scrTpProfis INT,
  scrUfOC VARCHAR(255)
);

CREATE TABLE SAU_PER_EXM_OCUP (
  seoCodEmpresa VARCHAR(60) NOT NULL,
  seoCodExameMedico VARCHAR(60) NOT NULL,
  seoExmMedDemRsc1e2 INT,
  seoExmMedDemRsc3e4 INT,
  seoExmMedPer18a45 INT,
  seoExmMedPerMaior45 INT,
  seoExmMedPerMenor18 INT,
  seoExmMedRetorno INT,
  PRIMARY KEY (seoCodEmpresa, seoCodExameMedico)
);

CREATE TABLE SAU_PIRAM_ACAO (
  CodEmpresa VARCHAR(60) NOT NULL,
  CodPesResp INT,
  CodPiramide VARCHAR(60) NOT NULL,
  DataExec DATETIME,
  NroControle INT NOT NULL,
  Obs1 TEXT,
  Obs2 TEXT,
  Prazo DATETIME,
  Status INT,
  PRIMARY KEY (CodEmpresa, CodPiramide, NroControle)
);

CREATE TABLE SAU_PIRAM_ANEXO (
  ChavePrincipal VARCHAR(50) NOT NULL,
  CodEmpresa VARCHAR(3),
  CodPiram VARCHAR(8),
  ExtArquivo VARCHAR(10),
  NomeArquivo VARCHAR(30),
  NroControle SMALLINT,
  Sequencial SMALLINT,
  PRIMARY KEY (ChavePrincipal)
);

CREATE TABLE SAU_PIRAM_ARQUIVO (
  Arquivo LONGBLOB,
  ChavePrincipal VARCHAR(50) NOT NULL,
  PRIMARY KEY (ChavePrincipal)
);

CREATE TABLE SAU_PIRAM_CADASTRO (
  CodEmpresa VARCHAR(60) NOT NULL,
  CodLotacao VARCHAR(255),
  CodPiramide VARCHAR(60) NOT NULL,
  CodTime VARCHAR(255),
  Nome VARCHAR(255),
  NroFilial INT,
  PRIMARY KEY (CodEmpresa, CodPiramide)
);

CREATE TABLE SAU_PIRAM_CLASSIFICACAO (
  Codigo INT NOT NULL,
  Descricao TEXT,
  Habilitado INT,
  PRIMARY KEY (Codigo)
);

CREATE TABLE SAU_PIRAM_DET (
  AcaoImplementada1 VARCHAR(255),
  AcaoImplementada2 VARCHAR(255),
  CodClassificacao INT,
  CodEmpresa VARCHAR(60) NOT NULL,
  CodLocal INT,
  CodNatureza INT,
  CodPesEmitente INT,
  CodPesResponsavel INT,
  CodPiramide VARCHAR(60) NOT NULL,
  CodTime VARCHAR(255),
  DataCad DATETIME,
  Descricao1 TEXT,
  Descricao2 TEXT,
  Horario VARCHAR(255),
  NroControle INT NOT NULL,
  Prioridade INT,
  Recomendacao TEXT,
  Turno INT,
  PRIMARY KEY (CodEmpresa, CodPiramide, NroControle)
);

CREATE TABLE SAU_PIRAM_LOCAL (
  Codigo INT NOT NULL,
  Descricao TEXT,
  Habilitado INT,
  PRIMARY KEY (Codigo)
);

CREATE TABLE SAU_PIRAM_NATUREZA (
  Codigo INT NOT NULL,
  Descricao TEXT,
  Habilitado INT,
  PRIMARY KEY (Codigo)
);

CREATE TABLE SAU_PLANO_ANUAL (
  splAnoCompet INT NOT NULL,
  splCodEmpresa VARCHAR(60) NOT NULL,
  splDescrPlano1 TEXT,
  splDescrPlano2 TEXT,
  splDescrPlano3 TEXT,
  splDescrPlano4 TEXT,
  splDescrPlano5 TEXT,
  splNroFilial INT NOT NULL,
  PRIMARY KEY (splCodEmpresa, splNroFilial, splAnoCompet)
);

CREATE TABLE SAU_POS_ACIDENTE_TRABALHO (
  CodPessoa INT,
  DataInicioAfast DATETIME,
  NumeroSequencia INT,
  TextoSequencia TEXT,
  TipoAfastamento VARCHAR(255),
  TipoTexto INT
);

CREATE TABLE SAU_POS_ACID_TRAB_CUSTO (
  CodigoCusto VARCHAR(60),
  CodPessoa INT,
  DataInicioAfast DATETIME,
  DataOcorrencia DATETIME,
  TipoAfastamento VARCHAR(60),
  ValorCusto DOUBLE,
  UNIQUE KEY uk (CodPessoa, DataInicioAfast, TipoAfastamento, DataOcorrencia, CodigoCusto)
);

CREATE TABLE SAU_PPRA (
  AnoCompetencia INT,
  CodEmpresa VARCHAR(255),
  NroFilial INT,
  NroSegmento INT,
  TextoSegmento TEXT,
  TipoDescricao INT
);

CREATE TABLE SAU_QUESITOS (
  sqsCodGrupoAval VARCHAR(60) NOT NULL,
  sqsCodQuisito VARCHAR(60) NOT NULL,
  sqsDenomQuisito VARCHAR(255),
  sqsTipoQuestao INT,
  PRIMARY KEY (sqsCodGrupoAval, sqsCodQuisito)
);

CREATE TABLE SAU_REG_AMB_OBS (
  sraCodEmpresa VARCHAR(60) NOT NULL,
  srametErg1 VARCHAR(255),
  srametErg2 VARCHAR(255),
  srametErg3 VARCHAR(255),
  srametErg4 VARCHAR(255),
  sraNroFilial INT NOT NULL,
  sraNroSeql INT NOT NULL,
  sraObs1 TEXT,
  sraObs2 TEXT,
  sraObs3 TEXT,
  sraObs4 TEXT,
  PRIMARY KEY (sraCodEmpresa, sraNroFilial, sraNroSeql)
);

CREATE TABLE SAU_TITCOL (
  sttDenomColuna VARCHAR(255),
  sttNroOrdem INT NOT NULL,
  sttTipoQuestao INT NOT NULL,
  sttTituloColuna VARCHAR(255),
  PRIMARY KEY (sttTipoQuestao, sttNroOrdem)
);

CREATE TABLE SAU_TPQUESTAO (
  stqDenominacao VARCHAR(255),
  stqNroColunas INT,
  stqTipoQuestao INT NOT NULL,
  stqTipoResposta INT,
  PRIMARY KEY (stqTipoQuestao)
);

CREATE TABLE SAU_TUSS (
  Codigo INT,
  DescRolAns TEXT
);

CREATE TABLE SELECAO_RESCISAO (
  rscCodPessoa INT,
  rscDataRescisao DATETIME,
  rscIdSelecao VARCHAR(255)
);

CREATE TABLE SIS_PERFIL_FILIAL (
  CodEmpresa VARCHAR(255),
  CodPerfil VARCHAR(60),
  NroFilial INT
);

CREATE TABLE SIS_PERFIL_LOTACAO (
  CodEmpresa VARCHAR(255),
  CodLotacao VARCHAR(255),
  CodPerfil VARCHAR(60),
  NroFilial INT
);

CREATE TABLE SIS_USUARIO_PERFIL (
  CodPerfil VARCHAR(60),
  CodUsuario VARCHAR(255)
);

CREATE TABLE SIS_VERSAO_PROGRAMA (
  vpgDataHora VARCHAR(255),
  vpgNomePrograma VARCHAR(60) NOT NULL,
  vpgTamanho INT,
  vpgVersao VARCHAR(255),
  PRIMARY KEY (vpgNomePrograma)
);

CREATE TABLE SITGRCAT (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE SITUACAO (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE SITUACAO_PESSOA (
  sitCodPessoa INT,
  sitCodSituacao VARCHAR(255),
  sitDataFim DATETIME,
  sitDataInicio DATETIME,
  UNIQUE KEY uk (sitCodPessoa, sitDataInicio)
);

CREATE TABLE TABOCOR (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE TBPAISES (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE TIPBENEF (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE TIPO_AFASTAMENTO (
  tafDenominacao VARCHAR(255),
  tafESContemplaCAT INT,
  tafTipoAfastamento VARCHAR(60) NOT NULL,
  PRIMARY KEY (tafTipoAfastamento)
);

CREATE TABLE TIPO_DEPEND (
  tdpDescTpDepend VARCHAR(255),
  tdpIRRFLimiteIdade INT,
  tdpSFLimiteIdade INT,
  tdpTipoDepDIRFESocial VARCHAR(255),
  tdpTipoDepend VARCHAR(255),
  tdpValidoIRRF INT,
  tdpValidoSF INT
);

CREATE TABLE TIPO_PESSOA (
  tppCodAgrupMatr VARCHAR(255),
  tppCodEspAgrupMatr VARCHAR(255),
  tppCodRetencao VARCHAR(255),
  tppCodTipoPessoa VARCHAR(60) NOT NULL,
  tppDenominacao VARCHAR(255),
  tppESTpRegimeTrab INT,
  tppPesFisCadastro INT,
  tppReserva VARCHAR(255),
  tppTipoFisJur INT,
  PRIMARY KEY (tppCodTipoPessoa)
);

CREATE TABLE TPACTRAB (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE TPAGENTE (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE TPCUSTAC (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE TPEQUIP (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadCodRAIS VARCHAR(60),
  cadDenominacao VARCHAR(255),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE TPLOGRAD (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE TPMEDICA (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE TPMOTMOV (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE TPQTDE (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE TRCAEXSI (
  cadCodDetAssunto VARCHAR(60) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodRAIS VARCHAR(60),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE TREINAM_NR (
  tnrCargaHoraria INT,
  tnrCargaHorariaDec DOUBLE,
  tnrCidade VARCHAR(255),
  tnrCodInstrutor1 VARCHAR(255),
  tnrCodInstrutor2 VARCHAR(255),
  tnrCodInstrutor3 VARCHAR(255),
  tnrCodNorRegul VARCHAR(255),
  tnrCodPessoa INT NOT NULL,
  tnrcodTreiCap VARCHAR(255),
  tnrData DATETIME,
  tnrDenominacao VARCHAR(255),
  tnrEntidade VARCHAR(255),
  tnrEstado VARCHAR(255),
  tnrIntExt INT,
  tnrmodTreiCap INT,
  tnrNroSequencial INT NOT NULL,
  tnrObservacao TEXT,
  tnrObservacao1 TEXT,
  tnrObservacao2 TEXT,
  tnrObservacao3 TEXT,
  tnrReserva VARCHAR(255),
  tnrtpTreiCap INT,
  PRIMARY KEY (tnrCodPessoa, tnrNroSequencial)
);

CREATE TABLE TRN_CONCEITO (
  conCategoria INT,
  conCodConceito VARCHAR(60),
  conDenominacao VARCHAR(255),
  conIntervaloNotas VARCHAR(255)
);

CREATE TABLE TRN_DADO_INSTRUTOR (
  ddiCodCBO VARCHAR(255),
  ddiCodEmpresa VARCHAR(60) NOT NULL,
  ddiCodInstrutor VARCHAR(60) NOT NULL,
  ddiConveniado INT,
  ddiDataConvenio DATETIME,
  ddiEndBairro VARCHAR(255),
  ddiEndCEP VARCHAR(255),
  ddiEndComplem VARCHAR(255),
  ddiEndEstado VARCHAR(255),
  ddiEndMunicipio VARCHAR(255),
  ddiEndNumero VARCHAR(255),
  ddiEndPais VARCHAR(255),
  ddiEndRua VARCHAR(255),
  ddiFax VARCHAR(255),
  ddiInscrEstadual VARCHAR(255),
  ddiInscrMunicipal VARCHAR(255),
  ddiNroConvenio VARCHAR(255),
  ddiNumeroCGC VARCHAR(255),
  ddiNumeroCPF VARCHAR(255),
  ddiRazaoSocial VARCHAR(255),
  ddiTelefone VARCHAR(255),
  ddiTipoPessoa INT,
  PRIMARY KEY (ddiCodEmpresa, ddiCodInstrutor)
);

CREATE TABLE TRN_DISC_INSTRUTOR (
  tidCodEmpresa VARCHAR(255),
  tidCodInstrutor VARCHAR(255)
);

CREATE TABLE TRN_EVENTO_INSTRUTOR (
  ievCodEmpresa VARCHAR(255),
  ievCodInstrutor VARCHAR(255)
);

CREATE TABLE TRN_INSTRUTOR (
  itrCodEmpOrigem VARCHAR(255),
  itrCodEmpresa VARCHAR(60) NOT NULL,
  itrCodInstrutor VARCHAR(60) NOT NULL,
  itrCodPessoa INT,
  itrConceito VARCHAR(255),
  itrCurriculoBreve VARCHAR(255),
  itrCurriculoBreve1 VARCHAR(255),
  itrCurriculoBreve2 VARCHAR(255),
  itrCurriculoBreve3 VARCHAR(255),
  itrCurriculoBreve4 VARCHAR(255),
  itrCurriculoBreve5 VARCHAR(255),
  itrEndEMail VARCHAR(255),
  itrEndInternet VARCHAR(255),
  itrformProf VARCHAR(255),
  itrNacProf INT,
  itrNome VARCHAR(255),
  itrNroFilialOrigem INT,
  itrNroMatricula INT,
  itrOrigem INT,
  itrTipoPessoa VARCHAR(255),
  itrValorHoraAula DOUBLE,
  PRIMARY KEY (itrCodEmpresa, itrCodInstrutor)
);

-- ============================================================================================
-- Tables of the maker's libraries: the program reads them only through the stand-ins in stubs/CR
-- (common library, option and security managers).
-- ============================================================================================

-- Users: login (upper case), SHA-256 of the password (hex), level (0 = administrator, passes
-- every privilege check), the level's name and 4-character privilege string (read, write,
-- delete, print; "1" = allowed), idle minutes before the lock (0 = never), allowed hours.
CREATE TABLE SIS_USUARIO (
  CodUsuario VARCHAR(20) NOT NULL,
  Senha CHAR(64) NOT NULL,
  NomeCompleto VARCHAR(100),
  Nivel SMALLINT NOT NULL DEFAULT 1,
  NomeNivel VARCHAR(40),
  PrivilegioNivel CHAR(4) NOT NULL DEFAULT '0000',
  Email VARCHAR(100),
  Bloqueado SMALLINT NOT NULL DEFAULT 0,
  TempoMaxInatividade INT NOT NULL DEFAULT 0,
  HoraInicio CHAR(5),
  HoraFim CHAR(5),
  PRIMARY KEY (CodUsuario)
);

-- A user's own privilege on a resource of a module ("M07.02.040.000", "CADASTRO" …).
CREATE TABLE SIS_USUARIO_PRIVILEGIO (
  NroModulo INT NOT NULL,
  CodUsuario VARCHAR(20) NOT NULL,
  CodRecurso VARCHAR(30) NOT NULL,
  Privilegio CHAR(4) NOT NULL,
  PRIMARY KEY (NroModulo, CodUsuario, CodRecurso)
);

CREATE TABLE SIS_MODULO (
  NroModulo INT NOT NULL,
  Nome VARCHAR(60) NOT NULL,
  PRIMARY KEY (NroModulo)
);

-- Parameters: global (CodEmpresa '', NroFilial 0), of a company (NroFilial 0) or of a branch.
CREATE TABLE SIS_PARAMETRO (
  CodEmpresa VARCHAR(10) NOT NULL,
  NroFilial INT NOT NULL,
  CodParametro VARCHAR(20) NOT NULL,
  Valor VARCHAR(255),
  PRIMARY KEY (CodEmpresa, NroFilial, CodParametro)
);

-- Version of the database, parsed by the main window as "...SP<n>(x.y.z)".
CREATE TABLE SIS_VERSAO_BD (
  Versao VARCHAR(60) NOT NULL,
  DataAtualizacao DATETIME NOT NULL
);

-- Edit mask (VB6 MaskEdBox) and display format (VB Format "@") of a kind of code.
CREATE TABLE SIS_MASCARA (
  CodMascara INT NOT NULL,
  Escopo VARCHAR(20) NOT NULL,
  Mascara VARCHAR(60) NOT NULL,
  Formato VARCHAR(60) NOT NULL,
  PRIMARY KEY (CodMascara, Escopo)
);

CREATE TABLE SIS_AUDITORIA (
  DataHora DATETIME NOT NULL,
  CodUsuario VARCHAR(20),
  CodEmpresa VARCHAR(10),
  NroModulo INT,
  NomeEstacao VARCHAR(60),
  Texto VARCHAR(255)
);

-- User-defined fields of a person (37: person with disability, 2000: alternate e-mail …).
CREATE TABLE SIS_CAMPO_USUARIO (
  CodPessoa INT NOT NULL,
  NroCampo INT NOT NULL,
  Valor VARCHAR(255),
  PRIMARY KEY (CodPessoa, NroCampo)
);

-- eSocial events whose data changed ("S-2220" …), for the next generation of events.
CREATE TABLE SIS_CTR_EVENTO (
  CodEmpresa VARCHAR(10),
  Evento VARCHAR(10) NOT NULL,
  DataAlteracao DATETIME NOT NULL,
  CodUsuario VARCHAR(20)
);

-- Start of the current vacation acquisition period of a person, when moved by absences.
CREATE TABLE SIS_PERIODO_AQUISITIVO (
  CodPessoa INT NOT NULL,
  DataInicio DATE NOT NULL,
  PRIMARY KEY (CodPessoa)
);

-- Addresses by CEP (digits only).
CREATE TABLE SIS_CEP (
  CEP CHAR(8) NOT NULL,
  TpLogr VARCHAR(20),
  NoLogr VARCHAR(100),
  Bairro VARCHAR(60),
  Cidade VARCHAR(60),
  UnidFed CHAR(2),
  CodMun VARCHAR(7),
  PRIMARY KEY (CEP)
);

-- Customization menu of a module (CustomID '' = every installation).
CREATE TABLE SIS_CUSTOMIZACAO (
  NroModulo INT NOT NULL,
  NroOrdem INT NOT NULL,
  CustomID VARCHAR(10) NOT NULL DEFAULT '',
  Descricao VARCHAR(60) NOT NULL,
  Comando VARCHAR(255),
  PRIMARY KEY (NroModulo, NroOrdem, CustomID)
);

-- Option manager (stubs/CR: CROpcMgr80.CRGerenciadorOpcoes).
-- SIS_MODULO_OPCAO: the options of each module, numbered from 0. CROpcMgr80.CRGerenciadorOpcoes
-- reads, shows and saves them; CR77Lib.oFAD.CR_fGetOpcaoModulo reads the same rows.
-- Values of the health module (7) as O_SAU.O_sCarregaOpcoes takes them ("" or a failed read
-- gives the program's default; the seed rows hold those defaults).
-- RecursoSistema (CRSegMgr80) reads SIS_USUARIO_PRIVILEGIO (NroModulo, CodUsuario,
-- CodRecurso, Privilegio CHAR(4)); Usuario (CRSegMgr80) reads the program's SIS_USUARIO_PERFIL.
-- The seeded level-0 user needs no row of either.
CREATE TABLE SIS_MODULO_OPCAO (
  NroModulo INT NOT NULL,
  NroOpcao INT NOT NULL,
  Descricao VARCHAR(120) NOT NULL DEFAULT '',
  Valor VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (NroModulo, NroOpcao)
);
