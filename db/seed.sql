-- Least rows the program needs to start and show its lists (load after schema.sql).
-- One company (001) with one filial (1), two lotações, two cargos, three employees, the settings
-- file's user (SAUDE) with its profile, and a few rows of each code table the screens pick from.
-- Habilitado-type flags: 0 = enabled. Situations: '1' active, '2' away, '3' dismissed.

SET NAMES utf8mb4;

-- Company, filial, lotações, cargos -------------------------------------------------------------
INSERT INTO EMPRESA (empCodEmpresa, empRazaoSocial) VALUES ('001', 'Empresa Modelo Ltda');

-- Which company holds each register (all of them here).
INSERT INTO EMPRESA_DESCRITOR (dcrCodEmpresa, dcrCodEmpBenef, dcrCodEmpCargo, dcrCodEmpCCusto,
  dcrCodEmpCurso, dcrCodEmpEquip, dcrCodEmpExame, dcrCodEmpExMed, dcrCodEmpHorar, dcrCodEmpLotac,
  dcrCodEmpPlnContbl, dcrCodEmpPrest, dcrCodEmpRubrica, dcrCodEmpTabSal, dcrCodEmpTpFolha)
VALUES ('001', '001', '001', '001', '001', '001', '001', '001', '001', '001', '001', '001', '001', '001', '001');

INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado, filCGCCompleto,
  filTipoLogradouro, filCodTipoLogradouro, filEndRua, filEndNumero, filEndBairro, filEndCidade,
  filEndEstado, filEndCEP, filCodMunIBGE, filTelefone)
VALUES ('001', 1, 'Matriz', 0, '11222333000181', 'R', 'R', 'Rua das Flores', '100', 'Centro',
  'São Paulo', 'SP', '01001000', '3550308', '1130000000');

-- One level of lotação codes, 2 characters each ('01', '02').
INSERT INTO ESTRUTURA_LOTACAO (eslLotacaoNroSeql, eslLotacaoDenominacao, eslLotacaoNroPosicoes) VALUES (1, 'Departamento', 2);

INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado, lotTipoLotacao) VALUES
  ('001', '01', 'Administração', 0, 0),
  ('001', '02', 'Produção', 0, 0);

INSERT INTO CES_CARGO (CodEmpresa, Codcargo, Denominacao, CodCBO, CodCBO2002, Habilitado) VALUES
  ('001', '001', 'Assistente Administrativo', '411010', '411010', 0),
  ('001', '002', 'Operador de Máquinas', '784205', '784205', 0);

-- Employees: the register (MATRICULA_EXTERNA) and what the employee lookups join ----------------
INSERT INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao, tppTipoFisJur, tppPesFisCadastro,
  tppCodAgrupMatr, tppESTpRegimeTrab) VALUES ('01', 'Empregado', 1, 1, 'EMP', 1);

INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno,
  mteNomeExtenso, mteCodAgrupMatr, mteCandidato, mteUltSituacao) VALUES
  (1, '001', 1, 101, 'Ana Souza', 'EMP', 0, '1'),
  (2, '001', 1, 102, 'Bruno Lima', 'EMP', 0, '1'),
  (3, '001', 1, 103, 'Carla Mendes', 'EMP', 0, '1');

INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa) VALUES (1, '01'), (2, '01'), (3, '01');

-- pfiSexo: 0 = F, 1 = M.
INSERT INTO PESSOA_FISICA (pfiCodPessoa, pfiDataNascim, pfiSexo) VALUES
  (1, '1985-03-10', 0), (2, '1990-07-22', 1), (3, '1978-11-05', 0);

INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuDtInicioContrato) VALUES
  (1, '01', '2015-02-01'), (2, '02', '2018-06-04'), (3, '02', '2010-09-13');

INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo, pffDtRescisao) VALUES
  (1, '001', NULL), (2, '002', NULL), (3, '002', NULL);

INSERT INTO HIST_LOTACAO (hltCodPessoa, hltCodLotacao, hltDataEntrada, hltCodEmpresa, hltNroFilial,
  hltNroMatrExterno) VALUES
  (1, '01', '2015-02-01', '001', 1, 101),
  (2, '02', '2018-06-04', '001', 1, 102),
  (3, '02', '2010-09-13', '001', 1, 103);

INSERT INTO RGL_HISTORICO_SALARIAL (CodPessoa, CodEmpresa, CodCargo, DataAlteracao) VALUES
  (1, '001', '001', '2015-02-01'), (2, '001', '002', '2018-06-04'), (3, '001', '002', '2010-09-13');

INSERT INTO SITUACAO_PESSOA (sitCodPessoa, sitDataInicio, sitDataFim, sitCodSituacao) VALUES
  (1, '2015-02-01', NULL, '1'), (2, '2018-06-04', NULL, '1'), (3, '2010-09-13', NULL, '1');

-- The settings file's user and its profile (filiais and lotações it may see) --------------------
INSERT INTO SIS_USUARIO_PERFIL (CodUsuario, CodPerfil) VALUES ('SAUDE', 'ADMIN');
INSERT INTO SIS_PERFIL_FILIAL (CodPerfil, CodEmpresa, NroFilial) VALUES ('ADMIN', '001', 1);
INSERT INTO SIS_PERFIL_LOTACAO (CodPerfil, CodEmpresa, CodLotacao, NroFilial) VALUES
  ('ADMIN', '001', '01', 1), ('ADMIN', '001', '02', 1);

-- Code tables the screens pick from -------------------------------------------------------------
INSERT INTO TIPO_AFASTAMENTO (tafTipoAfastamento, tafDenominacao, tafESContemplaCAT) VALUES
  ('01', 'Doença', 0), ('02', 'Acidente de Trabalho', 1), ('04', 'Licença Maternidade', 0);

INSERT INTO TIPO_DEPEND (tdpTipoDepend, tdpDescTpDepend, tdpTipoDepDIRFESocial, tdpValidoIRRF,
  tdpIRRFLimiteIdade, tdpValidoSF, tdpSFLimiteIdade) VALUES
  ('1', 'Cônjuge', '01', 1, 0, 0, 0), ('3', 'Filho(a)', '03', 1, 21, 1, 14);

INSERT INTO SITUACAO (cadCodDetAssunto, cadDenominacao) VALUES
  ('1', 'Ativo'), ('2', 'Afastado'), ('3', 'Demitido');
INSERT INTO TPEQUIP (cadCodDetAssunto, cadDenominacao, cadCodRAIS) VALUES
  ('EPI', 'Equipamento de Proteção Individual', '1'), ('EPC', 'Equipamento de Proteção Coletiva', '2'),
  ('EXT', 'Extintor de Incêndio', '9'), ('MANG', 'Mangueira de Incêndio', '9');
INSERT INTO FTRSMATR (cadCodDetAssunto, cadDenominacao, cadCodRAIS) VALUES
  ('01.01.001', 'Ruído contínuo ou intermitente', '1'), ('02.01.001', 'Poeira de sílica livre', '2');
INSERT INTO LOCACID (cadCodDetAssunto, cadDenominacao, cadCodRAIS) VALUES
  ('1', 'Estabelecimento do empregador no Brasil', '1'), ('4', 'Via pública', '2');
INSERT INTO ESTADO (cadCodDetAssunto, cadDenominacao) VALUES
  ('SP', 'São Paulo'), ('RJ', 'Rio de Janeiro'), ('MG', 'Minas Gerais');
INSERT INTO TPLOGRAD (cadCodDetAssunto, cadDenominacao) VALUES ('R', 'Rua'), ('AV', 'Avenida');
INSERT INTO TBPAISES (cadCodDetAssunto, cadDenominacao) VALUES ('105', 'Brasil'), ('063', 'Argentina');
INSERT INTO NACIONAL (cadCodDetAssunto, cadDenominacao) VALUES ('10', 'Brasileiro'), ('20', 'Naturalizado');
INSERT INTO AFARAIS (cadCodDetAssunto, cadDenominacao) VALUES
  ('10', 'Acidente do trabalho típico'), ('40', 'Doença não relacionada ao trabalho');
INSERT INTO AFAREMAG (cadCodDetAssunto, cadDenominacao) VALUES
  ('O1', 'Acidente do trabalho'), ('P1', 'Doença');
INSERT INTO MOTAFAST (cadCodDetAssunto, cadDenominacao) VALUES ('01', 'Doença'), ('02', 'Acidente');
INSERT INTO MOTAFAES (cadCodDetAssunto, cadDenominacao) VALUES
  ('01', 'Acidente ou doença do trabalho'), ('03', 'Acidente ou doença não relacionada ao trabalho');
INSERT INTO TPMOTMOV (cadCodDetAssunto, cadDenominacao) VALUES ('01', 'Afastamento'), ('02', 'Retorno');
INSERT INTO ENCAMNTO (cadCodDetAssunto, cadDenominacao) VALUES ('01', 'Ortopedia'), ('02', 'Oftalmologia');
INSERT INTO CDACTRAB (cadCodDetAssunto, cadDenominacao) VALUES ('1', 'Típico'), ('2', 'Trajeto');
INSERT INTO CDDOEOCP (cadCodDetAssunto, cadDenominacao) VALUES
  ('1', 'Doença profissional'), ('2', 'Doença do trabalho');
INSERT INTO TPACTRAB (cadCodDetAssunto, cadDenominacao) VALUES ('1', 'Típico'), ('2', 'Doença'), ('3', 'Trajeto');
INSERT INTO AGCAUAC (cadCodDetAssunto, cadDenominacao) VALUES
  ('302010200', 'Máquina ou equipamento'), ('302050500', 'Ferramenta manual');
INSERT INTO AGCAUDC (cadCodDetAssunto, cadDenominacao) VALUES
  ('200004300', 'Ruído'), ('200008000', 'Poeira mineral');
INSERT INTO SITGRCAT (cadCodDetAssunto, cadDenominacao) VALUES
  ('200004300', 'Impacto de pessoa contra objeto parado'), ('200012200', 'Queda de altura');
INSERT INTO GRAVIDAD (cadCodDetAssunto, cadDenominacao) VALUES ('1', 'Leve'), ('2', 'Grave');
INSERT INTO ESLCACID (cadCodDetAssunto, cadDenominacao) VALUES
  ('1', 'Pátio'), ('2', 'Área de produção');
INSERT INTO LOCALATG (cadCodDetAssunto, cadDenominacao) VALUES ('753030000', 'Cabeça'), ('756000000', 'Mão');
INSERT INTO NATLESAO (cadCodDetAssunto, cadDenominacao) VALUES ('702005000', 'Escoriação'), ('702025000', 'Fratura');
INSERT INTO TPCUSTAC (cadCodDetAssunto, cadDenominacao) VALUES ('01', 'Medicamentos'), ('02', 'Transporte');
INSERT INTO ESPMEDIC (cadCodDetAssunto, cadDenominacao) VALUES
  ('01', 'Medicina do Trabalho'), ('02', 'Clínica Médica');
INSERT INTO PARECMED (cadCodDetAssunto, cadDenominacao) VALUES ('1', 'Apto'), ('2', 'Inapto');
INSERT INTO PROCDIAG (cadCodDetAssunto, cadDenominacao) VALUES
  ('0281', 'Audiometria tonal'), ('0693', 'Hemograma completo');
INSERT INTO PROVIDEN (cadCodDetAssunto, cadDenominacao) VALUES ('01', 'Repouso'), ('02', 'Encaminhamento');
INSERT INTO INTEXAUD (cadCodDetAssunto, cadDenominacao) VALUES ('1', 'Normal'), ('2', 'Sugestivo de PAIR');
INSERT INTO MEATOTOS (cadCodDetAssunto, cadDenominacao) VALUES ('1', 'Normal'), ('2', 'Alterada');
INSERT INTO MONITBIO (cadCodDetAssunto, cadDenominacao) VALUES
  ('01', 'Ácido hipúrico na urina'), ('02', 'Chumbo no sangue');
INSERT INTO GRUPAVAL (cadCodDetAssunto, cadDenominacao) VALUES ('01', 'Anamnese'), ('02', 'Exame físico');
INSERT INTO TPMEDICA (cadCodDetAssunto, cadDenominacao) VALUES ('01', 'Comprimido'), ('02', 'Injetável');
INSERT INTO TPQTDE (cadCodDetAssunto, cadDenominacao) VALUES ('UN', 'Unidade'), ('CX', 'Caixa');
INSERT INTO CLASSEAG (cadCodDetAssunto, cadDenominacao) VALUES ('A', 'Classe A'), ('B', 'Classe B');
INSERT INTO TPAGENTE (cadCodDetAssunto, cadDenominacao) VALUES ('AG', 'Água'), ('PQS', 'Pó químico seco');
INSERT INTO SAUTCUTL (cadCodDetAssunto, cadDenominacao) VALUES ('01', 'Dosimetria'), ('02', 'Avaliação qualitativa');
INSERT INTO TABOCOR (cadCodDetAssunto, cadDenominacao) VALUES
  ('00', 'Sem exposição a agente nocivo'), ('04', 'Exposição a agente nocivo (25 anos)');
INSERT INTO ATPEINES (cadCodDetAssunto, cadDenominacao) VALUES
  ('01', 'Atividade insalubre'), ('02', 'Atividade perigosa');
INSERT INTO CARGOCIP (cadCodDetAssunto, cadDenominacao) VALUES
  ('1', 'Presidente'), ('2', 'Vice-Presidente'), ('3', 'Secretário'), ('4', 'Membro');
INSERT INTO NORREGUL (cadCodDetAssunto, cadDenominacao) VALUES
  ('NR-06', 'Equipamento de Proteção Individual'), ('NR-35', 'Trabalho em Altura');
INSERT INTO TRCAEXSI (cadCodDetAssunto, cadDenominacao) VALUES
  ('1006', 'Capacitação NR-06'), ('3501', 'Capacitação NR-35');
INSERT INTO TIPBENEF (cadCodDetAssunto, cadDenominacao) VALUES
  ('01', 'Assistência médica'), ('02', 'Assistência odontológica');

-- Pending items: plan type, origin and responsible 1, which the pyramid's items take; origin 1
-- is the pyramid's, locked on the pending-items screen.
INSERT INTO SAU_CUP_TIPOPLANO (Codigo, Descricao, Habilitado) VALUES (1, 'Corretivo', 0);
INSERT INTO SAU_CUP_ORIGEM (Codigo, Descricao, Habilitado) VALUES (1, 'Pirâmide de Segurança', 0);
INSERT INTO SAU_CUP_RESP (Codigo, Descricao, Habilitado) VALUES (1, 'Segurança do Trabalho', 0);

-- Rows of the library tables: the settings file's user, the module and its options, the
-- database version (SP24: the current menus), parameters, masks, a CEP.

-- The settings file's user: SAUDE / saude, level 0.
INSERT INTO SIS_USUARIO (CodUsuario, Senha, NomeCompleto, Nivel, NomeNivel, PrivilegioNivel, Email, Bloqueado, TempoMaxInatividade)
VALUES ('SAUDE', SHA2('saude', 256), 'Usuário Saúde', 0, 'Administrador', '1111', 'saude@localhost', 0, 0);

INSERT INTO SIS_MODULO (NroModulo, Nome) VALUES (7, 'Saúde Ocupacional');

INSERT INTO SIS_VERSAO_BD (Versao, DataAtualizacao) VALUES ('SAUDE77SP24(8.0.6000)', '2024-01-01 00:00:00');

-- Company 001, branch 1: lead days of the exam notices (41) and the CNAE (40); company:
-- registration numbering 1 = automatic.
INSERT INTO SIS_PARAMETRO (CodEmpresa, NroFilial, CodParametro, Valor) VALUES
  ('001', 1, '41', '30'),
  ('001', 1, '40', '8610101'),
  ('001', 0, 'InsNumMatr', '1');

-- '~' stands for the backslash that escapes a mask literal (the same in any sql_mode).
INSERT INTO SIS_MASCARA (CodMascara, Escopo, Mascara, Formato) VALUES
  (4, 'global', REPLACE('##~.###~.###~/####-##', '~', CHAR(92)), REPLACE('@@~.@@@~.@@@~/@@@@~-@@', '~', CHAR(92))),
  (5, 'global', REPLACE('##~.###~.#####~/##', '~', CHAR(92)), REPLACE('@@~.@@@~.@@@@@~/@@', '~', CHAR(92))),
  (6, 'global', REPLACE('###~.###~.###-##', '~', CHAR(92)), REPLACE('@@@~.@@@~.@@@~-@@', '~', CHAR(92))),
  (7, 'global', REPLACE('###~.###~.###~.###', '~', CHAR(92)), REPLACE('@@@~.@@@~.@@@~.@@@', '~', CHAR(92))),
  (8, 'global', '########', '@@@@@@@@'),
  (9, 'global', '##', '@@'),
  (11, 'global', '####-##', REPLACE('@@@@~-@@', '~', CHAR(92))),
  (12, 'global', '#######', '@@@@@@@'),
  (13, 'global', '&&&&&&&&&&&&&&&', '@@@@@@@@@@@@@@@'),
  (14, 'global', REPLACE('###~.#####~.##-#', '~', CHAR(92)), REPLACE('@@@~.@@@@@~.@@~-@', '~', CHAR(92))),
  (20, 'global', REPLACE('###~.###~.###~/###-##', '~', CHAR(92)), REPLACE('@@@~.@@@~.@@@~/@@@~-@@', '~', CHAR(92)));

INSERT INTO SIS_CEP (CEP, TpLogr, NoLogr, Bairro, Cidade, UnidFed, CodMun) VALUES
  ('01001000', 'R', 'Praça da Sé', 'Sé', 'São Paulo', 'SP', '3550308');

INSERT INTO SIS_MODULO_OPCAO (NroModulo, NroOpcao, Descricao, Valor) VALUES
 (7, 0, 'Cadastro de funções', '1'),
 (7, 1, 'Data do PPP (dd/mm/aaaa)', ''),
 (7, 2, 'Exames médicos no PPP', '1'),
 (7, 3, 'Verifica o vencimento dos EPIs', '1'),
 (7, 4, 'Controle de EPI', '1'),
 (7, 5, 'Substituição do PPP', '1'),
 (7, 6, 'Pareceres médicos (lista separada por vírgulas)', ''),
 (7, 7, 'Preenche o item 17 do PPP', '1'),
 (7, 13, 'Cadastro de unidades', '1'),
 (7, 14, 'Restrição de EPIs nas inconsistências do mapa de riscos', '1'),
 (7, 15, 'Restrição por filial nas inconsistências do mapa de riscos', '1'),
 (7, 18, 'Tipo de GHE', '1'),
 (7, 19, 'Dias de antecedência do vencimento do CA', '0'),
 (7, 20, 'Gera cargo específico', '2'),
 (7, 21, 'Dias de antecedência do vencimento dos EPIs dos colaboradores', '0');
