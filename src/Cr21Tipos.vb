Imports ADODB

#Region "Enumeraçoes"

''' <summary>
''' Members take the implicit values 0 to 3 in declaration order, matching the digit in each
''' name. Reordering them changes those values.
''' </summary>
Public Enum crEnumLotSelectSet
    cr0Lotacao
    cr1Subordinados
    cr2Organograma
    cr3Estrutura
End Enum

''' <summary>
''' Values are 0 to 2 in declaration order, as the digit in each name shows.
''' </summary>
Public Enum crEnumTipoRestricao
    cr0RestricaoEmpresa
    cr1RestricaoFilial
    cr2RestricaoLotacao
End Enum

#End Region
'''-----------------------------------------------------------------------------------------------------------------------
''' Project	 : Saude
''' Class	 : hTipoRotina
''' 
'''-----------------------------------------------------------------------------------------------------------------------
''' <summary>
''' Enumeracao dos tipos de rotinas  do modulo +Saude
''' Ao adicionar uma nova rotina nao editar a Enum, incluir apenas no final
''' </summary>
''' <remarks>
''' </remarks>
'''-----------------------------------------------------------------------------------------------------------------------
Public Enum hTipoRotina
    ''' <summary>
    ''' Numbering starts at 1, so each member's value equals the number in its name
    ''' (h24DadosPessoais... is 24). Inserting a member in the middle would shift every later
    ''' value by one.
    ''' </summary>
    h1DadosPessoaisDefFisico = 1
    h2DadosPessoaisEndereco
    h3DadosPessoaisFoto
    h4CurCurso
    h5CurEscolaridade
    h6CurExperiencia
    h7CurHistProfissional
    h8CurDivPalestras
    h9CurOutrasExper
    h10CurIdiomas
    h11ProgFerias
    h12ReqPessoal
    h13SolicMov
    h14SolicResc
    h15SolicVaga
    h16SolicAltSal
    h17SolicAltHor
    h18SolicADCMetas
    h19SolicAdto13
    h20SolicDepend
    h21SolicBenef
    h22SolicTrein
    h23DadosPessoaisEstCivil
    h24AltMarcacoesPontoEquipe
End Enum

''' <summary>
''' Picklist indexes of the accident complement (f76HistoricoAfastComplemento): each is the Indice
''' that its lookup button gives PL1, so PL1_Change knows which field to fill.
''' </summary>
Public Enum O_SAU_HST_ADO
    tuAcidente = 1
    tuDoenca = 2
    tuCodSitGeradora = 3
    tuGravidade = 4
    tuLocalAcidente = 5
    tuEspecificacaoLocal = 6
    tuAgCauAcid = 7
    tuAgCauDoenca = 8
    tuUFLocal = 9
    tuPartAtingida = 10
    tuTipoLogradouro = 11
    tuTestem1TpLogradouro = 12
    tuTestem2TpLogradouro = 13
    tuBuscaCID = 14
    tuGARACIDlst = 15
    tuUFTe1 = 16
    tuUFTe2 = 17
    tuInscricaoLocal = 21
End Enum

Public Enum O_CLAS_PS_LOT
    tuLotac = 0
End Enum

Public Enum O_PAIS
    tuCodPais = 19
End Enum

''' <summary>
''' No lookup button gives this index.
''' </summary>
Public Enum TUCNAE
    tuCodCNAE = 18
End Enum
