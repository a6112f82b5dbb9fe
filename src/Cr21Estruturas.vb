Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports System.Runtime.InteropServices

Friend Structure AtualContaAgencia
    Dim C001 As String
    Dim C002 As String
    Dim C003 As String
    Dim C004 As String
    Dim C005 As String
    Dim C006 As String
End Structure

''' <summary>
''' Matches the Win32 LASTINPUTINFO layout: two 32-bit fields, 8 bytes in all. cbSize must be set to
''' 8 before GetLastInputInfo is called, and dwTime comes back as a tick count in milliseconds.
''' Field order and types must stay as they are for the call to work.
''' </summary>
Friend Structure LASTINPUTINFO
    Dim cbSize As Integer
    Dim dwTime As Integer
End Structure

Friend Structure TD_AjustPA
    Dim NrGeral As Integer
    Dim Ano As Short
    Dim Mes As Short
    Dim Dia As Short
    ''' <summary>
    ''' Data holds the date as text next to Ano, Mes and Dia. Nothing here keeps the two forms in
    ''' step, so set both together.
    ''' </summary>
    Dim Data As String
    Dim status As Short
End Structure

''' <summary>
''' This MATRIC is an Integer reached only through an instance. It is not the module-level MATRIC,
''' which is a TD_SelMatric.
''' </summary>
Friend Structure TD_CadPesStatus
    Dim MATRIC As Integer
    Dim Nome As String
    Dim Status As Short
End Structure

Friend Structure TD_CargaHoraria
    Dim QHMes As Single
    Dim QHSem As Single
    Dim QHDia As Single
    Dim TpJornada As Short
    ''' <summary>
    ''' DiasVT is Single but DiasVR is Short, so only DiasVT keeps fractions. Assigning 22.5 to
    ''' DiasVR stores 22, because VB rounds half to even.
    ''' </summary>
    Dim DiasVT As Single
    Dim DiasVR As Short
End Structure

Friend Structure TD_ChRubFixa
    Dim Ordem As Short
    ''' <summary>
    ''' DataIni is an Object, so an unset instance holds Nothing. Check it before converting it to a
    ''' date.
    ''' </summary>
    Dim DataIni As Object
    Dim Rubrica As Short
    Dim Empresa As String
    Dim Filial As Short
    Dim CodPess As Integer
    Dim Cargo As String
    Dim Sindic As String
    Dim LOTACAO As String
    Dim NroVezes As Short
    Dim NroDesc As Short
End Structure

Friend Structure TD_CodCargo
    Dim CodCargo As String
End Structure

Friend Structure TD_CodLotac
    Dim CodLot As String
    Dim CodResp As Integer
    Dim Filial As Short
    Dim CodAgrup As String
End Structure

''' <summary>
''' Public, unlike the Friend structures around it, so code outside this assembly can use it.
''' Renaming or retyping a field can break that code.
''' </summary>
Public Structure TD_ConexLoginAtivo
    Dim FonteDados As String
    Dim NroEstacao As Short
    Dim UserID As String
    Dim UsrNivel As Short
    Dim CodEmpresa As String
End Structure

''' <summary>
''' Also Public. Field changes here reach beyond this assembly.
''' </summary>
Public Structure TD_ConexaoAtiva
    Dim Ativo As Boolean
    Dim DSNDefault As Short
    Dim FonteDados As String
    Dim Metodo As Short
    Dim OleDBNET As Short
    Dim PathBD As String
    Dim PersistSecInfo As Short
    Dim ProtIntSec As Short
    Dim Servidor As String
    Dim TipoBD As Short
    Dim Trusted As Boolean
    Dim UserID As String
    Dim UserPWD As String
    Dim UseSPAppRole As Short
End Structure

Friend Structure TD_CtlEmailAvaliacao
    Dim TipoEmail As Short
    ''' <summary>
    ''' These dates are kept as Strings. Comparing them as text orders them correctly only if every
    ''' value uses one fixed-width, year-first format.
    ''' </summary>
    Dim DataProcesso As String
    Dim DataInicio As String
    Dim DataFim As String
    Dim Edicao As String
    Dim CodNivel As Short
    Dim Periodo As Short
    Dim FimAvalAuto As Short
    Dim FimAvalGestor As Short
    Dim FimAvalFinal As Short
    Dim CodPessoaSuperv As Integer
    Dim MatriculaSuperv As Integer
    Dim NomeSuperv As String
    Dim EmailSuperv As String
    Dim CodPessoa As Integer
    Dim Matricula As Integer
    Dim Nome As String
    Dim Email As String
    Dim CodEmpresa As String
    Dim DenEmpresa As String
    Dim NroFilial As Short
    Dim DenFilial As String
    Dim P_EmpLotac As String
    Dim CodLotacao As String
    Dim DenLotacao As String
    Dim P_EmpCargo As String
    Dim CodCargo As String
    Dim DenCargo As String
End Structure

Friend Structure TD_CtlEmailSaude
    Dim P_EmpExMed As String
    Dim CodExameMedico As String
    Dim TipoEmail As Short
    Dim CodPessoaSuperv As Integer
    Dim CodPessoa As Integer
    Dim Matricula As Integer
    Dim Nome As String
    Dim Empresa As String
    Dim Filial As Short
    Dim P_EmpLotac As String
    Dim CodLotacao As String
    Dim DenLotacao As String
    Dim P_EmpCargo As String
    Dim CodCargo As String
    Dim DenCargo As String
    Dim EmailSuperv As String
    Dim EmailSupervAlter As String
    Dim EmailMedico As String
    Dim DataExame As String
    Dim DataProcesso As String
End Structure

Friend Structure TD_DepTrib
    Dim NroIR As Short
    Dim NroSF As Short
End Structure

Friend Structure TD_EquipPess
    Dim CodEquip As String
    Dim DenomEquip As String
    Dim TipoEquip As String
    Dim OrigemEquip As String
    Dim SitEquip As String
    Dim Status As Short
End Structure

Friend Structure TD_Erro
    Dim Codigo As Integer
    Dim Descricao As String
    Dim Tipo As CRLib80.crEnumTipoErro
    Dim Onde As String
End Structure

Friend Structure TD_FatorGrau
    Dim CdFator As String
    Dim DescFator As String
    Dim Peso As Short
    Dim NroGrau As Short
    Dim Pontos As Short
    Dim Exige As Short
    Dim Reqs As Short
End Structure

Friend Structure TD_GHE
    Dim CodLot As String
    Dim CodCrg As String
End Structure

Friend Structure TD_GratifGer
   Dim DataInclusao As Object
   Dim DataExclusao As Object
End Structure

'''-----------------------------------------------------------------------------------------------------------------------
''' Project	 : Saude
''' Class	 : TD_MITADEX
''' 
'''-----------------------------------------------------------------------------------------------------------------------
''' <summary>
''' Descreve as propriedades e valores de configuração para o Sistema
''' </summary>
''' <remarks>
''' </remarks>
'''-----------------------------------------------------------------------------------------------------------------------
Friend Structure TD_MITADEX
    'Propriedades do Banco de Dados

    '''-----------------------------------------------------------------------------------------------------------------------
    '''<summary>
    ''' Objeto que representa Conexão de Banco de Dados ativa
    ''' <value>ADODB.Connection</value>
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------------------
    Dim BDConexao As ADODB.Connection 'Objeto de conexão de BD

    '''-----------------------------------------------------------------------------------------------------------------------
    '''<summary>
    ''' String de conexão com o Banco de Dados
    ''' <value>String</value>
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------------------
    Dim BDCnxString As String       'String de conexão com o BD
    '''-----------------------------------------------------------------------------------------------------------------------
    '''<summary>
    ''' String de conexão com o Banco de Dados para fins de relatório
    ''' <value>String</value>
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------------------
    Dim BDCnxStrRelat As String     'Conexão com o BD (para relatórios)

    '''-----------------------------------------------------------------------------------------------------------------------
    '''<summary>
    ''' Identificar a classe do objeto de conexão de Banco de Dados
    ''' <value>Short</value>
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------------------
    Dim BDClasse As Short           'Identifica o tipo/classe do objeto da conexão aberta

    '''-----------------------------------------------------------------------------------------------------------------------
    '''<summary>
    ''' Indica o DSN de conexão com o Banco de Dados
    ''' <value>String</value>
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------------------
    Dim BDDSN As String             'DSN de conexão com o BD

    '''-----------------------------------------------------------------------------------------------------------------------
    '''<summary>
    ''' Identifica o modelo componentizado
    ''' <value>String</value>
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------------------
    Dim BDModelo As String          'Identifica o modelo componentizado a utilizar
    '''-----------------------------------------------------------------------------------------------------------------------
    '''<summary>
    ''' Identifica se a conexão com o Banco de Dados foi aberta
    ''' <value>Boolean</value>
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------------------
    <MarshalAs(UnmanagedType.VariantBool)> Dim BDAberto As Boolean         'Identifica se conexão com o BD está aberta
    '''-----------------------------------------------------------------------------------------------------------------------
    '''<summary>
    ''' Indica o codigo da Empresa
    ''' <value>String</value>
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------------------
    Dim CodEmpresa As String            'Código da empresa principal
    ''' <summary>
    ''' Assigning a TD_MITADEX copies every field, but BDConexao is a class reference. Every copy
    ''' therefore points at the same connection object, and closing it through one copy closes it
    ''' for all.
    ''' </summary>
    Dim ConfEncModulo As Short      'Módulo utilizado na encriptação dos parâmetros de configuração
    '''-----------------------------------------------------------------------------------------------------------------------
    '''<summary>
    ''' Indica o título da telabar
    ''' <value>Booleano</value>
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------------------
    <MarshalAs(UnmanagedType.VariantBool)> Dim MostraTituloTBar As Boolean  'Se é para mostrar ou não o título da telabar

    '''-----------------------------------------------------------------------------------------------------------------------
    '''<summary>
    ''' Indica se é customizado
    ''' <value>Booleano</value>
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------------------
    <MarshalAs(UnmanagedType.VariantBool)> Dim Custom As Boolean
    '''-----------------------------------------------------------------------------------------------------------------------
    '''<summary>
    ''' Indica o identificador do cliente customizado
    ''' <value>String</value>
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------------------
    Dim CustomID As String              'Identificador do cliente customizado

    '''-----------------------------------------------------------------------------------------------------------------------
    '''<summary>
    ''' Informa dados do Aplicativo
    ''' <value>String</value>
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------------------
    Dim DadosPrograma As String     'Informação adicional sobre o Programa em Uso

    '''-----------------------------------------------------------------------------------------------------------------------
    '''<summary>
    ''' Indica pasta que contem Icone
    ''' <value>String</value>
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------------------
    Dim DiretorioRoot As String     'Diretório de icones

    '''-----------------------------------------------------------------------------------------------------------------------
    '''<summary>
    ''' Indica pasta temporaria
    ''' <value>String</value>
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------------------
    Dim DiretorioTemp As String     'Diretório temporário

    '''-----------------------------------------------------------------------------------------------------------------------
    '''<summary>
    ''' Indica pasta de DLLs
    ''' <value>String</value>
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------------------
    Dim DiretorioWindows As String  'Diretório de DLLs

    '''-----------------------------------------------------------------------------------------------------------------------
    '''<summary>
    ''' Indica a letra do driver
    ''' <value>String</value>
    ''' </summary>
    '''-----------------------------------------------------------------------------------------------------------------------
    Dim Drive As String             'Unidade de Disco

    ''' <summary>
    ''' VariantBool marshals this field as a 16-bit VARIANT_BOOL (True = -1, False = 0) when the
    ''' structure is passed to COM. In managed code it stays an ordinary Boolean. The same holds for
    ''' every Boolean marked this way.
    ''' </summary>
    <MarshalAs(UnmanagedType.VariantBool)> Dim GeraTrilha As Boolean   'Indica se gera log de trilha.

    Dim HelpFile As String          'Arquivo de HELP

    <MarshalAs(UnmanagedType.VariantBool)> Dim IndCandidato As Boolean 'Indica se o modulo utiliza controle de candidatos

    Dim NomeEmpresa As String   'Nome da empresa principal

    ''' <summary>
    ''' Short fields such as this hold at most 32,767. Assigning a larger Integer throws
    ''' OverflowException while integer overflow checks are on.
    ''' </summary>
    Dim NroEstacao As Short      'número da estação de trabalho windows/daily
    Dim NomeEstacao As String   'Nome da estação de trabalho windows
    Dim NroChaveModKey As Integer       'Identificação do módulo no arq. de registro no daily
    Dim NroModulo As Short       'número do módulo
    Dim NroChaveEmpresa As Integer   'Código da empresa
    Dim NroChaveModulo As Integer    'Número do módulo registrado
    Dim NroPessoasCadastradas As Integer 'Pessoas cadastradas
    <MarshalAs(UnmanagedType.VariantBool)> Dim PrimeiroLogin As Boolean 'Primeiro login do sistema

    <MarshalAs(UnmanagedType.VariantBool)> Dim SysAdmin As Boolean      'Indica se tem acesso como administrador
    Dim TipoPessoaPadrao As String      'Indicação para usar uma lista de pessoas padrao

    Dim DefaultUserName As String

    Dim UsrNome As String        'nome do usuário de rede
    Dim UsrNivel As Short        'número do nível do usuário
    Dim UsrNomeNivel As String   'Nome do nivel do usuário
    Dim UsrPrivilegioNivel As String    'Abreviação dos privilégios do usuário

    Dim VERSAO As String         'número de versão do aplicativo

    Dim DiretorioComponentes As String     'Diretório dos executáveis e dlls dos componentes

    Dim WithNolock As String     'Indicador de leitura suja

    Dim BDMetodo As Short            'Metodo de Conexao

    Dim NroPessoasContratadas As Integer 'Pessoas contratadas
    Dim TipoLicenca As Short     'Tipo de licença (0=Usuarios;1=Contratação)

    Dim NomeServidorUnidadeMapeada As String


End Structure

Friend Structure TD_HistAqs
    Dim dtIniAqs As String
    Dim dtFimAqs As String
    Dim DirMax As Single
    Dim Saldo As Single
    Dim Antecip As Single
End Structure

''' <summary>
''' Same fields as TD_HistAqs, but the dates are Object rather than String. Moving values between
''' the two needs an explicit conversion.
''' </summary>
Friend Structure TD_HistAqsLicPremio
    Dim dtIniAqs As Object
    Dim dtFimAqs As Object
    Dim DirMax As Single
    Dim Saldo As Single
End Structure

Friend Structure TD_ImpAquisProd
    Dim C001 As String
    Dim C002 As String
    Dim C003 As String
    Dim C004 As String
    Dim C005 As String
    Dim C006 As String
    Dim C007 As String
    Dim C008 As String
    Dim C009 As String
    Dim C010 As String
    Dim C011 As String
    Dim C012 As String
    Dim C013 As String
    Dim C014 As String
    Dim C015 As String
    Dim C016 As String
    Dim C017 As String
    Dim C018 As String
    Dim C019 As String
    Dim C020 As String
    Dim C021 As String
    Dim C022 As String
    Dim C023 As String
End Structure

Friend Structure TD_ImpComerProd
    Dim C001 As String
    Dim C002 As String
    Dim C003 As String
    Dim C004 As String
    Dim C005 As String
    Dim C006 As String
    Dim C007 As String
    Dim C008 As String
    Dim C009 As String
    Dim C010 As String
    Dim C011 As String
    Dim C012 As String
    Dim C013 As String
    Dim C014 As String
    Dim C015 As String
    Dim C016 As String
    Dim C017 As String
    Dim C018 As String
    Dim C019 As String
End Structure

Friend Structure TD_InfoCargo
    Dim Codigo As String
    Dim Nome As String
    Dim Grupo As String
    Dim Classe As String
    Dim Nivel As Short
    Dim tabela As String
    Dim Vigencia As Object
    Dim CodCBO As String
End Structure

Friend Structure TD_Jornada
    Dim Trabalhados As Short
    Dim Repousos As Short
    Dim TrabPadrao As Short
    Dim RepPadrao As Short
    Dim JorCompVtVr As Short
    Dim JorCompEfet As Short
End Structure

Friend Structure TD_LDRSintax
    Dim Nome As String
    Dim Descricao As String
    Dim Sintaxe As String
    Dim Ajuda As String
    Dim HelpID As Integer
End Structure

Friend Structure TD_LogrCep
    Dim TpLogr As String
    Dim NoLogr As String
    Dim Bairro As String
    Dim Cidade As String
    Dim UnidFed As String
    Dim CodMun As String
End Structure

Friend Structure TD_MatrExterna
    Dim CodEmp As String
    Dim FilChave As Short
    Dim Filial As Short
    Dim Agrup As String
    Dim Cand As Short
    Dim NroMatr As Integer
    Dim CodPessoa As Integer
    Dim Nome As String
    Dim UltSituacao As String
End Structure

Friend Structure TD_Modulo
    Dim Nome As String           'Nome do módulo/XE
    <MarshalAs(UnmanagedType.VariantBool)> Dim Opcional As Boolean         'Módulo opcional
    Dim Chave As Integer           'Chave de instalação do módulo
    Dim Exec As String           'Executável do módulo/XE
    <MarshalAs(UnmanagedType.VariantBool)> Dim Ticado As Boolean           'Opções ticadas
End Structure

Friend Structure TD_Niveis
    Dim Quant As Integer
    Dim Denom As String
End Structure

Friend Structure TD_Opcoes
    Dim CadastroFuncoes As Short
    Dim DataPPP As Object
    Dim ExamesMedicosPPP As Short
    Dim VerifVctoEpi As Short
    Dim ControleEPI As Short
    Dim SubstituicaoPPP As Short
    Dim PareceresMedicos As String
    Dim PreencheItem17PPP As Short
    Dim CadastroUnidades As Short
    Dim TipoGHE As Short
    Dim DiasVctoCA As Short
    Dim GeraCargoEspecif As Short
    Dim DiasVctoEPIColab As Short
End Structure

Friend Structure TD_ParamFerias
    Dim dtIniAqs As String
    Dim dtFimAqs As String
    Dim dtIniUsu As String
    Dim dtFimUsu As String
    Dim dtRet As String
    Dim dtPag As String
    Dim dtNovoAqs As String      'data de fim do aquisitivo
    ''' <summary>
    ''' The Single fields here keep fractions such as 2.5 days. Faltas and DPerdidos are Shorts and
    ''' hold only whole numbers.
    ''' </summary>
    Dim FMes As Single
    Dim FMesS As Single
    Dim FMesSS As Single
    Dim TemAb As Short
    Dim Tem13 As Short
    Dim DGozo As Single
    Dim Abono As Single
    Dim Periodo As Short
    Dim DirEfet As Single
    Dim DirMax As Single
    Dim Faltas As Short
    Dim DPerdidos As Short
    Dim Saldo As Single
    Dim Antecip As Single
    Dim Licenca As Single
    Dim dtIniLic As String
    Dim dtFimLic As String
    Dim TratPAQ As Short
    Dim CalcFixo As Short
    Dim DirProg As Single
End Structure

''' <summary>
''' Mirrors TD_ParamFerias field for field, but every date is Object instead of String. Copying
''' between the two needs conversion, and an unset date here is Nothing.
''' </summary>
Friend Structure TD_ParamLicPremio
    Dim dtIniAqs As Object
    Dim dtFimAqs As Object
    Dim dtIniUsu As Object
    Dim dtFimUsu As Object
    Dim dtRet As Object
    Dim dtPag As Object
    Dim dtNovoAqs As Object      'data de fim do aquisitivo
    Dim FMes As Single
    Dim FMesS As Single
    Dim FMesSS As Single
    Dim TemAb As Short
    Dim Tem13 As Short
    Dim DGozo As Single
    Dim Abono As Single
    Dim Periodo As Short
    Dim DirEfet As Single
    Dim DirMax As Single
    Dim Faltas As Short
    Dim DPerdidos As Short
    Dim Saldo As Single
    Dim Antecip As Single
    Dim Licenca As Single
    Dim dtIniLic As Object
    Dim dtFimLic As Object
    Dim TratPAQ As Short
    Dim CalcFixo As Short
    Dim DirProg As Single
End Structure

Friend Structure TD_ParamPessoa
    Dim lCodPess As Integer
    Dim sNomePessoa As String
    Dim lNroMatr As Integer
    Dim lNroReg As Integer
    Dim iSituacao As Short
    Dim dtAdmis As String
    Dim dtIniAqs As String       'data inicio do aquisitivo
    Dim dtIniAqsLP As String     'data inicio do aquisitivo
    Dim dtTCtr As String         'data termino contrato de trab
    Dim dtTProCtr As String      'data prorrogação termino contrato trab
    Dim iNroFilial As Short
    ''' <summary>
    ''' Despite the i prefix this is a String, matching the cargo codes in TD_CodCargo and
    ''' TD_InfoCargo.
    ''' </summary>
    Dim iCodCargo As String
    Dim sCodSindicato As String
    Dim sCodLotacao As String
    Dim TpBenef As String
    Dim DtNasc As String
    Dim CdMObra As String
    Dim CdAgMatr As String
    Dim DtOpcao As String
    ''' <summary>
    ''' Horario is a nested Structure, so it is copied along with the parent. Changing Horario on a
    ''' copy leaves the original untouched.
    ''' </summary>
    Dim Horario As TD_CargaHoraria
End Structure

Friend Structure TD_ParamResc
    Dim dtIniAvi As String
    Dim dtFimAvi As String
    Dim DTPagto As String
    Dim dtResc As String
    Dim DiasAviso As Single
    Dim AvInden As Short
    Dim TServico As Short
    Dim AvFerVenc As Single
    Dim AvFerProp As Single
    Dim Av13Sal As Single
    Dim CausaRsc As String
    Dim DiasFimCtr As Short
    Dim CodMotivo As String
    Dim CausaFGTS As String
    Dim CausaRAIS As String
    Dim CausaCAGED As String
End Structure

Friend Structure TD_Privilegio
    Dim CadExMed As String
    Dim CadRisco As String
    Dim CadUnidad As String
    Dim CadFuncao As String
    Dim CadDoenca As String
    Dim CadMedico As String
    Dim CadFchAvl As String
    Dim CadEquip As String
    Dim CadFornec As String
    Dim CadCipas As String
    Dim CadTrNRs As String
    Dim CadGSE As String
    Dim CondDifer As String
    Dim CadCNES As String
    Dim CadAtPeInAp As String
    Dim CadInstr As String
    Dim Brigada As String
    Dim MapRisco As String
    Dim MapExame As String
    Dim MapIndEx As String
    Dim ConvExMd As String
    Dim EmisASO As String
    Dim Consulta As String
    Dim RegAfAcid As String
    Dim Atestado As String
    Dim HistAval As String
    Dim PCMSO As String
    Dim PPRA As String
    Dim PrimSocor As String
    Dim ExMedIndiv As String
    Dim EqipIndiv As String
    Dim MapaEpi As String
    Dim MapaEpc As String
    Dim PPPResp As String
    Dim PPPEdicao As String
End Structure

Friend Structure TD_QdroLotacao
   Dim iTotQP As Integer
   Dim iTotQE As Integer
   Dim iTotFP As Integer
   Dim iTotFE As Integer
End Structure

Friend Structure TD_Quesitos
    Dim CodGrupoAval As String
    Dim CodQuesito As String
    Dim DenomQuesito As String
    Dim TipoResposta As Short
    Dim TipoQuestao As Short
End Structure

Friend Structure TD_Recurso
    Dim CodRecurso As String
    Dim Privilegio As String
End Structure

Friend Structure TD_RegHistGrat
   Dim Empresa As String
   Dim Filial As Short
   Dim Matricula As Integer
   Dim Registro As Integer
End Structure

Friend Structure TD_RegHistSal
   Dim CodPessoa As Integer
   Dim DataAlt As Object
   ''' <summary>
   ''' Cargo is a Short here, unlike the String cargo codes elsewhere, so a code that is not numeric
   ''' cannot be stored in it.
   ''' </summary>
   Dim Cargo As Short
   Dim Denom As String
   Dim Nivel As Short
   ''' <summary>
   ''' Double stores binary fractions, so an amount such as 1234.10 is held only approximately.
   ''' Round it before comparing or printing.
   ''' </summary>
   Dim Valor As Double
   Dim Motivo As String
   Dim Empresa As String
   Dim Filial As Short
   Dim Matricula As Integer
   Dim Registro As Integer
End Structure

Friend Structure TD_Relat
    Dim Secao As Short
    Dim NroCampoSecao As Short
    Dim NroCampo As Short
    Dim TabOrigem As String
    Dim DenomCampo As String
    Dim DenomCampoExpr As String
    Dim TituloCampo As String
    Dim TamanhoCampo As Short
    Dim TpCampo As Short
    Dim NatCampo As Short
    Dim NroFuncao As Short
    Dim CodifCmp As Short
    Dim MascFormat As String
    Dim Totaliza As Short
    Dim PagNova As Short
    Dim ControleQuebra As Short
End Structure

''' <summary>
''' Type of the shared MATRIC. Until assigned, every member sits at its default: 0 for the numbers
''' and enums, False for PermiteSelecao, Nothing for TituloQuadro.
''' </summary>
Friend Structure TD_SelMatric
    Dim Candidato As Short
    Dim Cadastro As CRSelMat80.crEnumTipoCadastro
    Dim Pessoa As CRSelMat80.crEnumTipoPessoa
    Dim Situacao As CRSelMat80.crEnumUltimaSituacao
    <MarshalAs(UnmanagedType.VariantBool)> Dim PermiteSelecao As Boolean
    Dim TituloQuadro As String
End Structure

Friend Structure TD_Selecao
    Dim CodQuesito As String
    Dim DenomQuesito As String
    Dim TipoResposta As Short
    Dim Cond1 As String
    Dim Opcao1 As String
    Dim Cond2 As String
    Dim Opcao2 As String
End Structure

Friend Structure TD_Selfolha
    Dim CodFolha As String
    Dim CodFolApr As String
    Dim Tipo As Short
    Dim Compet As Integer
    Dim DtVigencia As Object
    Dim DtFimVig As Object
    Dim DataCompetComplem As Object
    Dim Carac As Short
    Dim Valid As Short
    <MarshalAs(UnmanagedType.VariantBool)> Dim Fechada As Boolean
    <MarshalAs(UnmanagedType.VariantBool)> Dim Edita As Boolean
    Dim UsrPriv As String
End Structure

Friend Structure TD_Situacao
    Dim lCodPess As Integer
    Dim dtIniSit As Object
    Dim dtFimSit As Object
    Dim iSituacao As Short
    Dim iRISit As Short
    Dim iTpMvto As Short
    Dim DirMax As Single
    Dim Saldo As Single
    Dim Antecip As Single
End Structure

Friend Structure TD_TabGratif
   Dim DataAlteracao As Object
   Dim CodTabela As String
   Dim CodGratificacao As String
   Dim Proc As Short
End Structure

Friend Structure TD_TipoAfast
    Dim Denom As String
End Structure

Friend Structure TD_ValeTransp
    Dim TpVale As Short
    Dim dtInicio As String
    Dim dtFim As String
    Dim LinCompl As String
    Dim DtPesq As String
End Structure

Friend Structure TD_VctoEPIColabs
   ''' <summary>
   ''' Long is 64-bit here, while other structures hold CodPessoa and Matricula as 32-bit Integer.
   ''' Narrowing back to Integer throws OverflowException above 2,147,483,647.
   ''' </summary>
   Dim CodPessoa As Long
   Dim Matricula As Long
   Dim NomePessoa As String
   Dim EPI As String
   Dim DataVcto As String
   Dim Situacao As String
End Structure

''' <summary>
''' As in TD_GratifGer, the dates are Object, so an unset date is Nothing and must be checked before
''' conversion.
''' </summary>
Friend Structure TD_VigGratif
   Dim DataInclusao As Object
   Dim DataExclusao As Object
   Dim CodTabela As String
   Dim CodGratificacao As String
End Structure
