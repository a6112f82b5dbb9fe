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
