' Keeps one row of the ESO_SAU_LOT_CARGO_RISCO table in private fields and reads, inserts, updates
' or deletes rows of that table through an ADO connection. The caller supplies the connection
' through BDConexao and the database kind through BDClasse, then fills the key properties.
' MontaSet loads the first matching row, joined with SAU_CAD_RISCO, into the fields through
' sMoveDados, and LeProximo walks the remaining rows. Salva needs BuscaChave or BuscaChaveAmb to
' run first, because it picks INSERT or UPDATE from the flags they set, and its UPDATE compares
' against the stored dates that BuscaChave captured. MontaSet, Salva, Exclui and LeProximo report
' their outcome in Retorno, while the two lookups return a Boolean instead.
Option Explicit On

Imports VBLibrary

''' <summary>
''' Each column is a private field behind a property, and the SQL text is built by concatenating
''' those fields. Every statement is passed through oSQL.CR_Traduz before it runs. Dispose releases
''' the recordset and the connection reference.
''' </summary>
Friend Class o77EsoSauLotCrgRisco
  Implements IDisposable
  
  Const ctObj As String = "o77EsoSauLotCrgRisco" 

  ''' <summary>
  ''' BuscaChave and BuscaChaveAmb set this to whether their query found a row. Salva inserts only
  ''' when it is False and updates only when it is True.
  ''' </summary>
  Private mChaveExiste As Boolean
  ''' <summary>
  ''' True only after a lookup has run to its end without error. Each lookup clears it at the start
  ''' and its error path clears it again, and Salva refuses to run while it is False. Nothing resets
  ''' it after Salva, so one lookup allows repeated saves.
  ''' </summary>
  Private mBuscaChave As Boolean
  Private mCnx As ADODB.Connection   'Conexão com o Banco de Dados
  ''' <summary>
  ''' MontaSet opens this recordset and keeps it open so that LeProximo can advance it. sMoveDados
  ''' always reads the current row of this recordset.
  ''' </summary>
  Private mDSet As ADODB.Recordset


  ''' <summary>
  ''' Values used by the code: 0 when the operation finished, 1 when there is no current row (empty
  ''' result or past the last row), and 2 when an error was reported through oErr.
  ''' </summary>
  Private mRetorno As Short          'Retorno dos métodos públicos
  ''' <summary>
  ''' Selects MontaSet's query. False filters to the current group and risk codes; True returns
  ''' every risk of the company and environment, ordered. Assigning BDConexao also sets this to
  ''' True, so TotalSet False must be assigned after the connection.
  ''' </summary>
  Private mTotalSet As Boolean

  'Propriedades da Ordem de geração do SET

  Private mOrdemSet As Short
  ''' <summary>
  ''' The constructor sets this to -1. MontaSet, BuscaChave and BuscaChaveAmb treat -1 as unset and
  ''' stop without querying, so BDClasse must be called before any of them.
  ''' </summary>
  Private mTipoBanco As Short '0-Sybase 1-DB2 2-Oracle 3-SQL 4-Informix

  'Chave Primária
  Private memrCodEmpresa As String
  Private memrNroFilial As Short
  Private memrCodLotacao As String
  Private memrCodCargo As String
  Private memrCodAmbiente As String
  Private memrLocalAmbiente As Short
  Private memrDescrAmbiente0 As String
  Private memrDescrAmbiente1 As String
  Private memrDescrAmbiente2 As String
  Private memrDescrAmbiente3 As String
  Private memrTpInscr As Short
  Private memrNrInscr As String
  ''' <summary>
  ''' Group and risk codes join this table to SAU_CAD_RISCO in MontaSet. Together with company and
  ''' environment they form the WHERE clause of BuscaChave and of the UPDATE in Salva.
  ''' </summary>
  Private memrCodGrupoRisco As Short
  '****************************************************************************
  Private memrCodRisco As Short
  '****************************************************************************

  '* Chamado 27683: Verificação de campos
  Private memrDataRegistro As Object
  Private memrCodFtRiscoAmb As String
  Private memrUtilizaEPC As Short
  '* CHamado 29184: verificação de um novo campo
  Private memrCodFtRiscoInsPer As String

  Private memrCodFtRiscoApEsp As String
  ''' <summary>
  ''' Declared as Object so it can hold either a date read from the database or an empty string when
  ''' the column is NULL. Salva writes NULL when the value is blank (INSERT) or not a date (UPDATE).
  ''' </summary>
  Private memrDataEliminacaoRisco As Object

  ''' <summary>
  ''' Stored registration date that BuscaChave captures before a save. It is reset to an empty
  ''' string at the start of that lookup. The UPDATE in Salva writes it back when it is earlier than
  ''' the new date.
  ''' </summary>
  Private mHemrDataRegistro As Object
  ''' <summary>
  ''' Stored elimination date that BuscaChave captures. The UPDATE keeps it when the new value is
  ''' not a date, or when the new value is an earlier date.
  ''' </summary>
  Private mHemrDataEliminacaoRisco As Object
  ''' <summary>
  ''' Risk name from the joined SAU_CAD_RISCO row. Only MontaSet and LeProximo fill it, through
  ''' sMoveDados, and it is exposed read-only.
  ''' </summary>
  Private msrsDenominacaoRisco As String
  Private memrIntConc As String
  '* Chamado 26886: verificação de um novo campo
  Private memrTecMedicao As String
  ' Campo de Utiliza EPI
  Private memrUtilizaEPI As Short
  '* Fim chamado 26886

  '* Chamado 45069
  'As chaves originais foram abertas para permitir a alteração delas posteriormente
  Private memrCodEmpresaOrig As String
  ''' <summary>
  ''' The Orig fields are loaded by sMoveDados and written unchanged by the INSERT. The UPDATE
  ''' instead rebuilds the Orig columns from the current key fields, except emrCodCargoOrig, which
  ''' still takes memrCodCargoOrig.
  ''' </summary>
  Private memrNroFilialOrig As Short
  Private memrCodLotacaoOrig As String
  Private memrCodCargoOrig As String
  Private memrCodGrupoRiscoOrig As Short
  Private memrCodRiscoOrig As Short
  Private memrDataRegistroOrig As Object
  '* Fim chamado 45069

  'Chamado 69760
  Private msrsGrandezaMedRisco As String

  ' Chamado: 60385 - 08/01/2009
  ' Chamado: 52508 - 03/02/2009
  ' ESto os ambientes(emrDescrAmbiente0..3) anteriores ao chamado 52508
  Private memrDescrAmbiente4 As String
  Private memrDescrAmbiente5 As String
  Private memrDescrAmbiente6 As String
  Private memrDescrAmbiente7 As String
  Private memrDescrAmbiente8 As String
  Private memrDescrAmbiente9 As String
  Private memrDescrAmbiente10 As String
  Private memrDescrAmbiente11 As String
  Private memrDescrAmbiente12 As String
  Private memrDescrAmbiente13 As String
  Private memrDescrAmbiente14 As String
  Private memrDescrAmbiente15 As String
  Private memrDescrAmbiente16 As String
  Private memrDescrAmbiente17 As String
  Private memrDescrAmbiente18 As String
  Private memrDescrAmbiente19 As String
  Private memrDescrAmbiente20 As String
  Private memrDescrAmbiente21 As String
  Private memrDescrAmbiente22 As String
  Private memrDescrAmbiente23 As String

  Private memrHierarquiaMedProtColetiva As Short

  '* Chamado 79850 - adicionado PPP Exportar, o emrTpAval = 'S', a por sua vez receberá o TpAval da tabela SAU_CAD_RISCO.
  Private memrTpAval As Short 
  '* fim Chamado 79850

  '----------------------------------------------------------------------------
  ' Chamado: 138702 - 22/08/2022
  ' Campos utilizados para geração da int ecssocial S-2240, informar unidade
  ' de medida
  Private memrUnMed As Short

  ' Chamado: 22907 - 01/02/2023
  ' Guarda os campos correspondentes a tpInsalubridade
  Private memrInsalubridade As Short

  ' Chamado: 72352
  ' Campo pericolosidade 
  Private memrPericulosidade As Short

  ' Chamado: 77251
  ' Campo aposentadoriaEspecial
  Private memrAposentEsp As Short

  ' LIMITE DE TOLERANCIA
  Private memrGerLimiteTolerancia As Double
  '----------------------------------------------------------------------------

  'Adicionado 08/04/2024 - Com por objeto independente
  Private memrcodLotacaoAmbiente As String
  Private memrEficaciaEpc As String
  ''' <summary>
  ''' Double counterpart of the text field memrIntConc. Both are saved: this one with the # marker
  ''' used for Double values, the text one with $[...].
  ''' </summary>
  Private memrIntConcVlrDbl As Double

  Private memrNomeAmbiente As String
  Private memrdscFatRisc1 As String
  Private memrdscFatRisc2 As String
  Private memrdscFatRisc3 As String
  Private memrdscFatRisc4 As String

  '[Chamado 129213 - 09/06/2023]- Fatores de risco
  Public Property dscFatRisc1() As String
    Get
      dscFatRisc1 = memrdscFatRisc1
    End Get
    Set(ByVal Value As String)
      memrdscFatRisc1 = Value
    End Set
  End Property
  ''' <summary>
  ''' The four risk-factor descriptions are plain text columns. Salva saves them unchanged, and a
  ''' NULL column reads back as an empty string.
  ''' </summary>
  Public Property dscFatRisc2() As String
    Get
      dscFatRisc2 = memrdscFatRisc2
    End Get
    Set(ByVal Value As String)
      memrdscFatRisc2 = Value
    End Set
  End Property
  Public Property dscFatRisc3() As String
    Get
      dscFatRisc3 = memrdscFatRisc3
    End Get
    Set(ByVal Value As String)
      memrdscFatRisc3 = Value
    End Set
  End Property
  Public Property dscFatRisc4() As String
    Get
      dscFatRisc4 = memrdscFatRisc4
    End Get
    Set(ByVal Value As String)
      memrdscFatRisc4 = Value
    End Set
  End Property
  '[Chamado 129213 - 09/06/2023]- Fim alteração

  '[Chamado 125743 - 03/05/2023]
  Public Property NomeAmbiente() As String
    Get
      NomeAmbiente = memrNomeAmbiente
    End Get
    Set(ByVal Value As String)
      memrNomeAmbiente = Value
    End Set
  End Property
  '[Fim alteração]

  Public Property IntConc() As String
    Get
      IntConc = memrIntConc
    End Get
    Set(ByVal Value As String)
      memrIntConc = Value
    End Set
  End Property


  ''' <summary>
  ''' Read-only because the value comes from srsDenominacao in the joined catalogue table. It stays
  ''' empty until MontaSet or LeProximo loads a row.
  ''' </summary>
  Public ReadOnly Property DenominacaoRisco() As String
    Get
      DenominacaoRisco = msrsDenominacaoRisco
    End Get
  End Property

  'Chamado 69760
  Public ReadOnly Property GrandezaMedRisco() As String
    Get
      ' Returns the catalogue column srsCodAgenteInsPerPen, which only the MontaSet join loads. It
      ' is empty before any row is read and when the column is NULL.
      GrandezaMedRisco = msrsGrandezaMedRisco
    End Get
  End Property

  'Chave Primária
  Public Property CodEmpresa() As String
    Get
      ' The company code is part of every WHERE clause in this class. Exclui filters on it alone,
      ' so it removes every row of both tables for that company.
      CodEmpresa = memrCodEmpresa
    End Get
    Set(ByVal Value As String)
      memrCodEmpresa = Value
    End Set
  End Property

  ''' <summary>
  ''' Branch is written on both insert and update but is never used to find a row. Changing it
  ''' therefore alters the stored value without moving the row to another key.
  ''' </summary>
  Public Property NroFilial() As Short
    Get
      NroFilial = memrNroFilial
    End Get
    Set(ByVal Value As Short)
      memrNroFilial = Value
    End Set
  End Property

  ''' <summary>
  ''' Like NroFilial and CodCargo, the UPDATE in Salva rewrites this column in place; it is not used
  ''' to locate the row.
  ''' </summary>
  Public Property CodLotacao() As String
    Get
      CodLotacao = memrCodLotacao
    End Get
    Set(ByVal Value As String)
      memrCodLotacao = Value
    End Set
  End Property

  Public Property CodCargo() As String
    Get
      CodCargo = memrCodCargo
    End Get
    Set(ByVal Value As String)
      memrCodCargo = Value
    End Set
  End Property

  ''' <summary>
  ''' Every query here filters on the environment code together with the company. In MontaSet's full
  ''' listing it is also the first ORDER BY column.
  ''' </summary>
  Public Property CodAmbiente() As String
    Get
      CodAmbiente = memrCodAmbiente
    End Get
    Set(ByVal Value As String)
      memrCodAmbiente = Value
    End Set
  End Property

  Public Property LocalAmbiente() As Short
    Get
      LocalAmbiente = memrLocalAmbiente
    End Get
    Set(ByVal Value As Short)
      memrLocalAmbiente = Value
    End Set
  End Property

  ''' <summary>
  ''' Descriptions 0 to 23 are separate text columns that Salva saves verbatim. sMoveDados turns a
  ''' NULL column into an empty string.
  ''' </summary>
  Public Property DescrAmbiente0() As String
    Get
      DescrAmbiente0 = memrDescrAmbiente0
    End Get
    Set(ByVal Value As String)
      memrDescrAmbiente0 = Value
    End Set
  End Property

  ' Chamado: 60385 - 08/01/2009
  ' Chamado: 52508 - 03/02/2009
  ' Estes atributos(emrDescrAmbiente4..23) são novos descrição de ambiente a partir do chamado 52508

  Public Property DescrAmbiente4() As String
    Get
      DescrAmbiente4 = memrDescrAmbiente4
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente4 = Value
    End Set
  End Property

  Public Property DescrAmbiente5() As String
    Get
      DescrAmbiente5 = Me.memrDescrAmbiente5
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente5 = Value
    End Set
  End Property

  Public Property DescrAmbiente6() As String
    Get
      DescrAmbiente6 = Me.memrDescrAmbiente6
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente6 = Value
    End Set
  End Property

  Public Property DescrAmbiente7() As String
    Get
      DescrAmbiente7 = Me.memrDescrAmbiente7
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente7 = Value
    End Set
  End Property

  Public Property DescrAmbiente8() As String
    Get
      DescrAmbiente8 = Me.memrDescrAmbiente8
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente8 = Value
    End Set
  End Property

  Public Property DescrAmbiente9() As String
    Get
      DescrAmbiente9 = Me.memrDescrAmbiente9
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente9 = Value
    End Set
  End Property

  Public Property DescrAmbiente10() As String
    Get
      DescrAmbiente10 = Me.memrDescrAmbiente10
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente10 = Value
    End Set
  End Property

  Public Property DescrAmbiente11() As String
    Get
      DescrAmbiente11 = Me.memrDescrAmbiente11
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente11 = Value
    End Set
  End Property

  Public Property DescrAmbiente12() As String
    Get
      DescrAmbiente12 = Me.memrDescrAmbiente12
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente12 = Value
    End Set
  End Property

  Public Property DescrAmbiente13() As String
    Get
      DescrAmbiente13 = Me.memrDescrAmbiente13
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente13 = Value
    End Set
  End Property

  Public Property DescrAmbiente14() As String
    Get
      DescrAmbiente14 = Me.memrDescrAmbiente14
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente14 = Value
    End Set
  End Property

  Public Property DescrAmbiente15() As String
    Get
      DescrAmbiente15 = Me.memrDescrAmbiente15
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente15 = Value
    End Set
  End Property

  Public Property DescrAmbiente16() As String
    Get
      DescrAmbiente16 = Me.memrDescrAmbiente16
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente16 = Value
    End Set
  End Property

  Public Property DescrAmbiente17() As String
    Get
      DescrAmbiente17 = Me.memrDescrAmbiente17
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente17 = Value
    End Set
  End Property

  Public Property DescrAmbiente18() As String
    Get
      DescrAmbiente18 = Me.memrDescrAmbiente18
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente18 = Value
    End Set
  End Property

  Public Property DescrAmbiente19() As String
    Get
      DescrAmbiente19 = Me.memrDescrAmbiente19
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente19 = Value
    End Set
  End Property

  Public Property DescrAmbiente20() As String
    Get
      DescrAmbiente20 = Me.memrDescrAmbiente20
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente20 = Value
    End Set
  End Property

  Public Property DescrAmbiente21() As String
    Get
      DescrAmbiente21 = Me.memrDescrAmbiente21
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente21 = Value
    End Set
  End Property

  Public Property DescrAmbiente22() As String
    Get
      DescrAmbiente22 = Me.memrDescrAmbiente22
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente22 = Value
    End Set
  End Property

  Public Property DescrAmbiente23() As String
    Get
      DescrAmbiente23 = Me.memrDescrAmbiente23
    End Get
    Set(ByVal Value As String)
      Me.memrDescrAmbiente23 = Value
    End Set
  End Property

  Public Property DescrAmbiente1() As String
    Get
      DescrAmbiente1 = memrDescrAmbiente1
    End Get
    Set(ByVal Value As String)
      memrDescrAmbiente1 = Value
    End Set
  End Property


  Public Property DescrAmbiente2() As String
    Get
      DescrAmbiente2 = memrDescrAmbiente2
    End Get
    Set(ByVal Value As String)
      memrDescrAmbiente2 = Value
    End Set
  End Property


  Public Property DescrAmbiente3() As String
    Get
      DescrAmbiente3 = memrDescrAmbiente3
    End Get
    Set(ByVal Value As String)
      memrDescrAmbiente3 = Value
    End Set
  End Property

  Public Property TpInscr() As Short
    Get
      TpInscr = memrTpInscr
    End Get
    Set(ByVal Value As Short)
      memrTpInscr = Value
    End Set
  End Property


  Public Property NrInscr() As String
    Get
      NrInscr = memrNrInscr
    End Get
    Set(ByVal Value As String)
      memrNrInscr = Value
    End Set
  End Property


  ''' <summary>
  ''' Changing the group or risk code between BuscaChave and Salva makes the UPDATE target a
  ''' different row from the one looked up, because both codes are in its WHERE clause.
  ''' </summary>
  Public Property CodGrupoRisco() As Short
    Get
      CodGrupoRisco = memrCodGrupoRisco
    End Get
    Set(ByVal Value As Short)
      memrCodGrupoRisco = Value
    End Set
  End Property

  ' Chamado: 22907 - 01/02/2023
  ' Guarda os campos correspondentes a tpInsalubridade
  Public Property Insalubridade() As Short
    Get
      Insalubridade = memrInsalubridade
    End Get
    Set(ByVal Value As Short)
      memrInsalubridade = Value
    End Set
  End Property

  ' Chamado: 72352
  ' Inclusão de campo periculosidade para o PPP pelo GFIP
  Public Property Periculosidade() As Short
    Get
      Periculosidade = memrPericulosidade
    End Get
    Set(ByVal Value As Short)
      memrPericulosidade = Value
    End Set
  End Property

  ' Chamado: 77251
  ' Incluindo a apsentadoria especial
  Public Property AposentEsp() As Short
    Get
      AposentEsp = memrAposentEsp
    End Get
    Set(ByVal Value As Short)
      memrAposentEsp = Value
    End Set
  End Property

  '****************************************************************************
  ' LIMITE DE TOLERANCIA
  Public Property GerLimiteTolerancia() As Double
    Get
      ' Saved with the # marker used for Double values. A NULL column reads back as 0, so an unset
      ' limit cannot be told apart from a limit of zero.
      GerLimiteTolerancia = memrGerLimiteTolerancia
    End Get
    Set(ByVal Value As Double)
      memrGerLimiteTolerancia = Value
    End Set
  End Property
  '****************************************************************************

  '------------------------------------------------------------------------------------------------------------------------------------------
  'Adicionado 08/04/2024 - objeto independente
  Public Property codLotacaoAmbiente() As String
    Get
      codLotacaoAmbiente = memrcodLotacaoAmbiente
    End Get
    Set(ByVal Value As String)
      memrcodLotacaoAmbiente = Value
    End Set
  End Property
  Public Property eficaciaEpc() As String
    Get
      eficaciaEpc = memrEficaciaEpc
    End Get
    Set(ByVal Value As String)
      memrEficaciaEpc = Value
    End Set
  End Property
  Public Property IntConcVlrDbl() As Double
    Get
      IntConcVlrDbl = memrIntConcVlrDbl
    End Get
    Set(ByVal Value As Double)
      memrIntConcVlrDbl = Value
    End Set
  End Property
  '---------------------------------------------------------------------------------------------------------------------------------

  Public Property CodRisco() As Short
    Get
      CodRisco = memrCodRisco
    End Get
    Set(ByVal Value As Short)
      memrCodRisco = Value
    End Set
  End Property

  '* Chamado 79850: PPP Exportar
  Public ReadOnly Property TpAval() As Short
    Get
      ' Comes from srsTpAval of the joined catalogue row. There is no setter, and Salva does not
      ' write this value to either table.
      TpAval = memrTpAval
    End Get
  End Property

  '----------------------------------------------------------------------------
  ' Chamado: 138702 - 22/08/2022
  ' Campos utilizados para geração da int ecssocial S-2240, informar unidade
  ' de medida
  Public ReadOnly Property UnMed() As Short
    Get
      ' Comes from srsUnMed in the joined row. It is read-only, Salva does not save it, and a NULL
      ' column reads as 0.
      UnMed = memrUnMed
    End Get
  End Property
  '----------------------------------------------------------------------------

  Public Property DataRegistro() As Object
    Get
      ' Holds the assigned value, a database date, or an empty string when the column was NULL.
      ' The INSERT writes NULL only when the value trims to blank; the UPDATE writes NULL whenever
      ' IsDate6 rejects it.
      DataRegistro = memrDataRegistro
    End Get
    Set(ByVal Value As Object)
      memrDataRegistro = Value
    End Set
  End Property

  '* Início do chamado 27682
  Public Property CodFtRiscoAmb() As String
    Get
      CodFtRiscoAmb = memrCodFtRiscoAmb
    End Get
    Set(ByVal Value As String)
      memrCodFtRiscoAmb = Value
    End Set
  End Property

  Public Property UtilizaEPC() As Short
    Get
      UtilizaEPC = memrUtilizaEPC
    End Get
    Set(ByVal Value As Short)
      memrUtilizaEPC = Value
    End Set
  End Property

  '* CHamado 35883
  Public Property HierarquiaMedProtColetiva() As Short
    Get
      HierarquiaMedProtColetiva = memrHierarquiaMedProtColetiva
    End Get
    Set(ByVal Value As Short)
      memrHierarquiaMedProtColetiva = Value
    End Set
  End Property

  '* Fim do chamado 27682
  '* Chamado 26886: Inclusão de 1 novo campo
  Public Property tecMedicao() As String
    Get
      tecMedicao = memrTecMedicao
    End Get
    Set(ByVal Value As String)
      memrTecMedicao = Value
    End Set
  End Property
  Public Property UtilizaEPI() As Short
    Get
      UtilizaEPI = memrUtilizaEPI
    End Get
    Set(ByVal Value As Short)
      memrUtilizaEPI = Value
    End Set
  End Property

  '* CHamado 29184: Inclusão de um campo
  Public Property CodFtRiscoInsPer() As String
    Get
      CodFtRiscoInsPer = memrCodFtRiscoInsPer
    End Get
    Set(ByVal Value As String)
      memrCodFtRiscoInsPer = Value
    End Set
  End Property

  Public Property CodFtRiscoApEsp() As String
    Get
      CodFtRiscoApEsp = memrCodFtRiscoApEsp
    End Get
    Set(ByVal Value As String)
      memrCodFtRiscoApEsp = Value
    End Set
  End Property


  ''' <summary>
  ''' During an UPDATE, Salva may replace this value with the stored date captured by BuscaChave.
  ''' Reading it back after Salva can therefore show the kept date rather than the one assigned.
  ''' </summary>
  Public Property DataEliminacaoRisco() As Object
    Get
      DataEliminacaoRisco = memrDataEliminacaoRisco
    End Get
    Set(ByVal Value As Object)
      memrDataEliminacaoRisco = Value
    End Set
  End Property

  ''' <summary>
  ''' Assigning a connection also sets mTotalSet to True. MontaSet then lists all risks unless
  ''' TotalSet False is assigned afterwards.
  ''' </summary>
  Public Property BDConexao() As ADODB.Connection
    Get
      BDConexao = mCnx
    End Get
    Set(ByVal Value As ADODB.Connection)
      ' The Connection created here is replaced on the next line by the caller's object. The class
      ' therefore holds the caller's connection, and Class_Terminate_VB6 only drops that reference
      ' without closing it.
      mCnx = New ADODB.Connection
      mCnx = Value
      mTotalSet = True
    End Set
  End Property

  ''' <summary>
  ''' Read this after MontaSet, Salva, Exclui or LeProximo. BuscaChave and BuscaChaveAmb leave it
  ''' untouched and return their answer instead.
  ''' </summary>
  Public ReadOnly Property Retorno() As Short
    Get
      Retorno = mRetorno
    End Get
  End Property

  ''' <summary>
  ''' True lists the whole environment so LeProximo can walk it. False narrows MontaSet to the
  ''' single pair of group and risk codes currently held.
  ''' </summary>
  Public WriteOnly Property TotalSet() As Boolean
    Set(ByVal Value As Boolean)
      mTotalSet = Value
    End Set
  End Property

  Public WriteOnly Property BDClasse() As Short
    Set(ByVal Value As Short)
      mTipoBanco = Value
    End Set
  End Property

  Public WriteOnly Property OrdemSet() As Short
    Set(ByVal Value As Short)
      mOrdemSet = Value
    End Set
  End Property

  ''' <summary>
  ''' Loads the first row for the current company and environment, joined with SAU_CAD_RISCO on
  ''' group and risk code; only catalogue rows whose company is pEmpExMed take part. A missing
  ''' connection or an unset database kind sets Retorno 2 before any query runs. On success
  ''' sMoveDados copies the row into the fields and the recordset stays open for LeProximo. An empty
  ''' result sets Retorno 1 and leaves the fields as they were.
  ''' </summary>
  Public Sub MontaSet(ByVal pEmpExMed As String)
    On Error GoTo MontaSet_Error

    Dim lSQL As String
    Dim lExecRet

    lSQL = ""

    'Teste se existe conexão estabelecida com o banco de dados
    If mCnx Is Nothing Then
      Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
      mRetorno = 2
      GoTo MontaSet_Exit
    End If

    'Teste se o tipo de BD (TipoBanco) foi definido
    If mTipoBanco = -1 Then
      Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
      mRetorno = 2
      GoTo MontaSet_Exit
    End If

    'Libera recursos ocupados pelo result set
    mDSet = Nothing

    'Instancia o Recordset
    mDSet = New ADODB.Recordset

    'Monta Comando para acessar o banco
    lSQL = "SELECT * FROM ESO_SAU_LOT_CARGO_RISCO, SAU_CAD_RISCO"
    lSQL = lSQL & " WHERE "
    ' Values are wrapped in typed markers: $[...] around text and % before Short. oSQL.CR_Traduz
    ' turns the marked text into CR_SQLGerado, and only that output is executed.
    lSQL = lSQL & " emrCodEmpresa =$[" & memrCodEmpresa & "]"
    lSQL = lSQL & " AND srsCodEmpresa = $[" & pEmpExMed & "]"
    ' The join conditions compare columns of the two tables with each other, so they carry no
    ' markers.
    lSQL = lSQL & " AND srsCodGrupoRisco =  emrCodGrupoRisco"
    lSQL = lSQL & " AND srsCodRisco =  emrCodRisco"
    lSQL = lSQL & " AND emrCodAmbiente =$[" & memrCodAmbiente & "]"
    ' Example: with TotalSet False, group 3 and risk 7, the WHERE clause gains emrCodGrupoRisco =
    ' %3 and emrCodRisco = %7. With True it gets no risk filter and is ordered by emrCodAmbiente,
    ' then emrCodFtRiscoAmb.
    If mTotalSet = False Then
      lSQL = lSQL & " AND emrCodGrupoRisco = %" & memrCodGrupoRisco
      lSQL = lSQL & " AND emrCodRisco = %" & memrCodRisco
    Else
      lSQL = lSQL & " ORDER BY emrCodAmbiente, emrCodFtRiscoAmb ASC"
    End If

    'Faz o select na tabela para carga do result set
    With oSQL
      ' When translation fails, the error message and the generated SQL are reported together and
      ' Retorno becomes 2 before anything runs.
      If Not .CR_Traduz(lSQL, False) Then
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
        mRetorno = 2
        GoTo MontaSet_Exit
      Else
        ' The recordset returned here replaces mDSet. lExecRet receives the records-affected value
        ' from ADO, which this method does not read.
        mDSet = mCnx.Execute(.CR_SQLGerado, lExecRet)
      End If
    End With

    'Verifica se recordset está com registro
    If mDSet.EOF = True Then
      mRetorno = 1
      GoTo MontaSet_Exit
    End If

    'Move os dados do banco de dados para as variáveis
    Call sMoveDados()
    ' sMoveDados sets Retorno 2 when reading a column fails. Stopping here keeps the 0 assigned
    ' below from hiding that failure.
    If mRetorno = 2 Then GoTo MontaSet_Exit

    'Atualiza propriedade de retorno
    mRetorno = 0

MontaSet_Exit:

    Exit Sub

MontaSet_Error:

    ' When the error reporter returns 4, execution resumes at the statement after the one that
    ' failed. Otherwise Retorno becomes 2 and the sub ends.
    If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0) = 4 Then Resume Next

    mRetorno = 2

  End Sub

  ''' <summary>
  ''' Checks whether a row exists for company, environment, group and risk code. The answer goes
  ''' into mChaveExiste and is also the return value, and mBuscaChave is set so that Salva may run.
  ''' When the row exists, its stored registration and elimination dates are captured for the UPDATE
  ''' in Salva. The other fields of this object are not overwritten. A missing connection or an
  ''' unset database kind returns False with mBuscaChave still False.
  ''' </summary>
  Public Function BuscaChave() As Boolean

    On Error GoTo BuscaChave_Error

    Dim lDSet As ADODB.Recordset
    Dim lSQL As String

    'Zera flag que indica se BuscaChave foi ou não executado com sucesso
    mBuscaChave = False

    BuscaChave = False

    'Teste se existe conexão estabelecida com o banco de dados
    If mCnx Is Nothing Then
      Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
      Exit Function
    End If

    'Teste se o tipo de BD (TipoBanco) foi definido
    If mTipoBanco = -1 Then
      Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
      Exit Function
    End If

    ' Cleared first so that a missing row, or a lookup of a different key, leaves no old date for
    ' Salva to compare against.
    mHemrDataRegistro = ""
    mHemrDataEliminacaoRisco = ""

    lSQL = "SELECT * FROM ESO_SAU_LOT_CARGO_RISCO"
    lSQL = lSQL & " WHERE "
    lSQL = lSQL & " emrCodEmpresa =$[" & memrCodEmpresa & "]"
    lSQL = lSQL & " AND emrCodAmbiente =$[" & memrCodAmbiente & "]"
    lSQL = lSQL & " AND emrCodGrupoRisco = %" & memrCodGrupoRisco
    lSQL = lSQL & " AND emrCodRisco = %" & memrCodRisco

    With oSQL
      If Not .CR_Traduz(lSQL, False) Then
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
        GoTo BuscaChave_Exit
      Else
        lDSet = mCnx.Execute(.CR_SQLGerado)
      End If
    End With

    'Verifica se recordset está com registro
    If lDSet.EOF = True Then
      mChaveExiste = False
      BuscaChave = False
    Else
      mChaveExiste = True
      BuscaChave = True
      ' These values are copied without the IsDBNull check that sMoveDados uses, so either field
      ' can hold a database NULL. Salva applies IsDate6 to them before comparing.
      mHemrDataRegistro = lDSet.Fields("emrDataRegistro").Value
      mHemrDataEliminacaoRisco = lDSet.Fields("emrDataEliminacaoRisco").Value
    End If

    'Atualiza flag indicando se BuscaChave foi executado com sucesso
    mBuscaChave = True

BuscaChave_Exit:

    ' The error handler resumes at this label, so the local recordset reference is dropped on both
    ' the normal and the error path.
    lDSet = Nothing

    Exit Function

BuscaChave_Error:

    Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)

    mBuscaChave = False
    BuscaChave = False

    Resume BuscaChave_Exit

  End Function

  'Busca somente Lotação (e não cargo)

  Public Function BuscaChaveAmb() As Boolean

    ' Uses the same guards and flags as BuscaChave, but the query matches on company and
    ' environment only. mChaveExiste therefore becomes True whenever any risk row exists for the
    ' environment. This function neither resets nor fills mHemrDataRegistro and
    ' mHemrDataEliminacaoRisco, so they keep whatever an earlier BuscaChave left for the UPDATE in
    ' Salva.
    On Error GoTo BuscaChaveAmb_Error

    Dim lDSet As ADODB.Recordset
    Dim lSQL As String

    'Zera flag que indica se BuscaChave foi ou não executado com sucesso
    mBuscaChave = False

    BuscaChaveAmb = False

    'Teste se existe conexão estabelecida com o banco de dados
    If mCnx Is Nothing Then
      Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
      Exit Function
    End If

    'Teste se o tipo de BD (TipoBanco) foi definido
    If mTipoBanco = -1 Then
      Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
      Exit Function
    End If

    ' Example: an environment with rows for risks 1 and 2 returns True even when the current risk
    ' code is 3, because group and risk codes are not in this filter.
    lSQL = "SELECT * FROM ESO_SAU_LOT_CARGO_RISCO"
    lSQL = lSQL & " WHERE "
    lSQL = lSQL & " emrCodEmpresa =$[" & memrCodEmpresa & "]"
    lSQL = lSQL & " AND emrCodAmbiente =$[" & memrCodAmbiente & "]"
    With oSQL
      If Not .CR_Traduz(lSQL, False) Then
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
        GoTo BuscaChaveAmb_Exit
      Else
        lDSet = mCnx.Execute(.CR_SQLGerado)
      End If
    End With

    'Verifica se recordset está com registro
    If lDSet.EOF = True Then
      mChaveExiste = False
      BuscaChaveAmb = False
    Else
      mChaveExiste = True
      BuscaChaveAmb = True
    End If

    'Atualiza flag indicando se BuscaChave foi executado com sucesso
    mBuscaChave = True


BuscaChaveAmb_Exit:

    lDSet = Nothing

    Exit Function

BuscaChaveAmb_Error:

    Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)

    mBuscaChave = False
    BuscaChaveAmb = False

    Resume BuscaChaveAmb_Exit

  End Function

 
  ''' <summary>
  ''' Writes the fields as an INSERT or an UPDATE, depending on pModo and the flags left by the last
  ''' lookup. The caller states the intent with pModo (1 for insert, any other value for update),
  ''' and the method refuses when that disagrees with mChaveExiste. Retorno becomes 0 after the
  ''' statement runs, and 2 on any refusal or error.
  ''' </summary>
  Public Sub Salva(ByVal pModo As Short)

    On Error GoTo Salva_Error

    Dim lSQL As String
    Dim lExecRet
    Dim lOperacao As Short

    lSQL = ""

    'Teste se foi executado o método BuscaChave antes de chamar o método Salva
    If mBuscaChave = False Then
      ' Without a completed lookup there is nothing to base the choice of statement on, so the
      ' method stops with Retorno 2.
      Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
      mRetorno = 2
      GoTo Salva_Exit
    End If

    'Testa se o parâmetro pModo está sendo passado corretamente
    If mChaveExiste = False Then
      ' Example: key absent and pModo 1 gives lOperacao 1 (INSERT); key absent and pModo 2 reports
      ' code 45. Key present and pModo 1 reports code 15; key present and pModo 0 or 2 gives
      ' lOperacao 0 (UPDATE).
      If pModo = 1 Then
        lOperacao = 1
      Else
        Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
        mRetorno = 2
        GoTo Salva_Exit
      End If
    Else
      If pModo <> 1 Then
        lOperacao = 0
      Else
        Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
        mRetorno = 2
        GoTo Salva_Exit
      End If
    End If

    ' The column list and the VALUES list must stay in the same order. A new column has to be
    ' added in both lists, in the UPDATE branch and in sMoveDados.
    If lOperacao = 1 Then
      lSQL = "INSERT INTO ESO_SAU_LOT_CARGO_RISCO("
      lSQL = lSQL & "emrCodEmpresa,"
      lSQL = lSQL & "emrNroFilial,"
      lSQL = lSQL & "emrCodLotacao,"
      lSQL = lSQL & "emrCodCargo,"
      lSQL = lSQL & "emrCodAmbiente,"
      lSQL = lSQL & "emrLocalAmbiente,"
      lSQL = lSQL & "emrDescrAmbiente0,"
      lSQL = lSQL & "emrDescrAmbiente1,"
      lSQL = lSQL & "emrDescrAmbiente2,"
      lSQL = lSQL & "emrDescrAmbiente3,"
      lSQL = lSQL & "emrTpInscr,"
      lSQL = lSQL & "emrNrInscr,"
      lSQL = lSQL & "emrCodGrupoRisco,"
      lSQL = lSQL & "emrCodRisco,"
      lSQL = lSQL & "emrDataRegistro,"
      lSQL = lSQL & "emrCodFtRiscoAmb,"
      lSQL = lSQL & "emrUtilizaEPC,"
      lSQL = lSQL & "emrIntConc,"
      lSQL = lSQL & "emrTecMedicao,"
      lSQL = lSQL & "emrUtilizaEPI,"
      lSQL = lSQL & "emrCodFtRiscoInsPer,"
      lSQL = lSQL & "emrCodFtRiscoApEsp,"
      lSQL = lSQL & "emrDataEliminacaoRisco,"
      lSQL = lSQL & "emrCodEmpresaOrig,"
      lSQL = lSQL & "emrNroFilialOrig,"
      lSQL = lSQL & "emrCodLotacaoOrig,"
      lSQL = lSQL & "emrCodCargoOrig,"
      lSQL = lSQL & "emrCodGrupoRiscoOrig,"
      lSQL = lSQL & "emrCodRiscoOrig,"
      lSQL = lSQL & "emrDataRegistroOrig,"
      lSQL = lSQL & "emrDescrAmbiente4,"
      lSQL = lSQL & "emrDescrAmbiente5,"
      lSQL = lSQL & "emrDescrAmbiente6,"
      lSQL = lSQL & "emrDescrAmbiente7,"
      lSQL = lSQL & "emrDescrAmbiente8,"
      lSQL = lSQL & "emrDescrAmbiente9,"
      lSQL = lSQL & "emrDescrAmbiente10,"
      lSQL = lSQL & "emrDescrAmbiente11,"
      lSQL = lSQL & "emrDescrAmbiente12,"
      lSQL = lSQL & "emrDescrAmbiente13,"
      lSQL = lSQL & "emrDescrAmbiente14,"
      lSQL = lSQL & "emrDescrAmbiente15,"
      lSQL = lSQL & "emrDescrAmbiente16,"
      lSQL = lSQL & "emrDescrAmbiente17,"
      lSQL = lSQL & "emrDescrAmbiente18,"
      lSQL = lSQL & "emrDescrAmbiente19,"
      lSQL = lSQL & "emrDescrAmbiente20,"
      lSQL = lSQL & "emrDescrAmbiente21,"
      lSQL = lSQL & "emrDescrAmbiente22,"
      lSQL = lSQL & "emrDescrAmbiente23, emrHierarquiaMedProtColetiva, emrInsalubridade, emrPericulosidade, emrAposentEsp,"
      lSQL = lSQL & "emrGerLimiteTolerancia, emrcodLotacaoAmbiente, emrEficaciaEpc, emrIntConcVlrDbl,emrNomeAmbiente,"
      lSQL = lSQL & "emrdscFatRisc1, emrdscFatRisc2, emrdscFatRisc3, emrdscFatRisc4)"
      lSQL = lSQL & " VALUES ("
      lSQL = lSQL & "$[" & memrCodEmpresa & "],"
      lSQL = lSQL & "%" & memrNroFilial & ","
      lSQL = lSQL & "$[" & memrCodLotacao & "],"
      lSQL = lSQL & "$[" & memrCodCargo & "],"
      lSQL = lSQL & "$[" & memrCodAmbiente & "],"
      lSQL = lSQL & "%" & memrLocalAmbiente & ","
      lSQL = lSQL & "$[" & memrDescrAmbiente0 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente1 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente2 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente3 & "],"
      lSQL = lSQL & "%" & memrTpInscr & ","
      lSQL = lSQL & "$[" & memrNrInscr & "],"
      lSQL = lSQL & "%" & memrCodGrupoRisco & ","
      lSQL = lSQL & "%" & memrCodRisco & ","
      ' A blank date becomes SQL NULL. Any other value is sent with the @ marker that this class
      ' uses for dates.
      If Trim(memrDataRegistro) = "" Then
        lSQL = lSQL & "NULL,"
      Else
        lSQL = lSQL & "@" & memrDataRegistro & ","
      End If
      lSQL = lSQL & "$[" & memrCodFtRiscoAmb & "],"
      lSQL = lSQL & "%" & memrUtilizaEPC & ","
      lSQL = lSQL & "$[" & memrIntConc & "],"
      lSQL = lSQL & "$[" & memrTecMedicao & "],"
      lSQL = lSQL & "%" & memrUtilizaEPI & ","
      lSQL = lSQL & "$[" & memrCodFtRiscoInsPer & "],"
      lSQL = lSQL & "$[" & memrCodFtRiscoApEsp & "],"
      If Trim(memrDataEliminacaoRisco) = "" Then
        lSQL = lSQL & "NULL,"
      Else
        lSQL = lSQL & "@" & memrDataEliminacaoRisco & ","
      End If
      ' The INSERT stores the Orig fields exactly as they were assigned or loaded, unlike the
      ' UPDATE, which rebuilds them from the current key.
      lSQL = lSQL & "$[" & memrCodEmpresaOrig & "],"
      lSQL = lSQL & "%" & memrNroFilialOrig & ","
      lSQL = lSQL & "$[" & memrCodLotacaoOrig & "],"
      lSQL = lSQL & "$[" & memrCodCargoOrig & "],"
      lSQL = lSQL & "%" & memrCodGrupoRiscoOrig & ","
      lSQL = lSQL & "%" & memrCodRiscoOrig & ","
      If Trim(memrDataRegistroOrig) = "" Then
        lSQL = lSQL & "NULL,"
      Else
        lSQL = lSQL & "@" & memrDataRegistroOrig & ","
      End If
      lSQL = lSQL & "$[" & memrDescrAmbiente4 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente5 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente6 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente7 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente8 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente9 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente10 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente11 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente12 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente13 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente14 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente15 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente16 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente17 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente18 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente19 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente20 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente21 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente22 & "],"
      lSQL = lSQL & "$[" & memrDescrAmbiente23 & "],"
      lSQL = lSQL & "%" & memrHierarquiaMedProtColetiva & ","
      lSQL = lSQL & "%" & memrInsalubridade & ","
      lSQL = lSQL & "%" & memrPericulosidade & ","
      lSQL = lSQL & "%" & memrAposentEsp & ","
      lSQL = lSQL & "#" & memrGerLimiteTolerancia & ","
      lSQL = lSQL & "$[" & memrcodLotacaoAmbiente & "],"
      lSQL = lSQL & "$[" & memrEficaciaEpc & "],"
      lSQL = lSQL & "#" & memrIntConcVlrDbl & ","
      lSQL = lSQL & "$[" & memrNomeAmbiente & "],"
      lSQL = lSQL & "$[" & memrdscFatRisc1 & "],"
      lSQL = lSQL & "$[" & memrdscFatRisc2 & "],"
      lSQL = lSQL & "$[" & memrdscFatRisc3 & "],"
      lSQL = lSQL & "$[" & memrdscFatRisc4 & "])"
    Else
      ' The UPDATE never changes company, environment, group or risk code, because those four
      ' identify the row in the WHERE clause below.
      lSQL = "UPDATE ESO_SAU_LOT_CARGO_RISCO SET "
      lSQL = lSQL & "emrNroFilial = %" & memrNroFilial & ","
      lSQL = lSQL & "emrCodLotacao =$[" & memrCodLotacao & "],"
      lSQL = lSQL & "emrCodCargo =$[" & memrCodCargo & "],"
      lSQL = lSQL & "emrLocalAmbiente = %" & memrLocalAmbiente & ","
      lSQL = lSQL & "emrDescrAmbiente0 =$[" & memrDescrAmbiente0 & "],"
      lSQL = lSQL & "emrDescrAmbiente1 =$[" & memrDescrAmbiente1 & "],"
      lSQL = lSQL & "emrDescrAmbiente2 =$[" & memrDescrAmbiente2 & "],"
      lSQL = lSQL & "emrDescrAmbiente3 =$[" & memrDescrAmbiente3 & "],"
      lSQL = lSQL & "emrTpInscr = %" & memrTpInscr & ","
      lSQL = lSQL & "emrNrInscr =$[" & memrNrInscr & "],"

      ' Keeps the earliest registration date. Both dates are formatted as yyyy/mm/dd strings,
      ' which sort like dates because the year comes first and every part is zero-padded. Example:
      ' within one year, a stored month 03 sorts before a new month 11, so the stored date
      ' replaces memrDataRegistro; a new month 01 would be kept.
      If VB6Methods.IsDate6(mHemrDataRegistro) = True And
         VB6Methods.Format6(mHemrDataRegistro, "yyyy/mm/dd", 0, 0) < VB6Methods.Format6(memrDataRegistro, "yyyy/mm/dd", 0, 0) Then
        memrDataRegistro = mHemrDataRegistro
      End If

      ' Unlike the INSERT, any value that IsDate6 rejects, blank or not, is written as NULL.
      If VB6Methods.IsDate6(memrDataRegistro) = False Then
        lSQL = lSQL & "emrDataRegistro = NULL,"
      Else
        lSQL = lSQL & "emrDataRegistro = @" & memrDataRegistro & ","
      End If

      lSQL = lSQL & "emrCodFtRiscoAmb =$[" & memrCodFtRiscoAmb & "],"
      lSQL = lSQL & "emrUtilizaEPC = %" & memrUtilizaEPC & ","

      lSQL = lSQL & "emrIntConc =$[" & memrIntConc & "],"
      '* Chamado 26886: Inclusão de 1 novo campo
      lSQL = lSQL & "emrTecMedicao =$[" & memrTecMedicao & "],"
      '* Chamado 26886: Incluindo campo no ELSE da função sql UPDATE
      lSQL = lSQL & "emrUtilizaEPI = %" & memrUtilizaEPI & ","

      '* CHamado 29184: Inclusão de 1 novo campo
      lSQL = lSQL & "emrCodFtRiscoInsPer =$[" & memrCodFtRiscoInsPer & "],"

      lSQL = lSQL & "emrCodFtRiscoApEsp =$[" & memrCodFtRiscoApEsp & "],"

      ' Corrigindo a data de eliminação, não pode atualizar pois não tem DATA neste programa.
      If VB6Methods.IsDate6(mHemrDataEliminacaoRisco) = True And
         VB6Methods.IsDate6(memrDataEliminacaoRisco) = False Then
        ' A stored elimination date survives when the new value is not a date, so clearing the
        ' property cannot erase it through this method.
        memrDataEliminacaoRisco = mHemrDataEliminacaoRisco
      End If

      ' When both values are dates, the later one is kept, the reverse of the registration rule.
      ' Example: a stored month 11 against a new month 03 in the same year keeps the stored date.
      If VB6Methods.IsDate6(mHemrDataEliminacaoRisco) = True And
         VB6Methods.IsDate6(memrDataEliminacaoRisco) = True Then
        If VB6Methods.Format6(mHemrDataEliminacaoRisco, "yyyy/mm/dd", 0, 0) > VB6Methods.Format6(memrDataEliminacaoRisco, "yyyy/mm/dd", 0, 0) Then
          memrDataEliminacaoRisco = mHemrDataEliminacaoRisco
        End If
      End If

      If VB6Methods.IsDate6(memrDataEliminacaoRisco) = False Then
        lSQL = lSQL & "emrDataEliminacaoRisco = NULL,"
      Else
        lSQL = lSQL & "emrDataEliminacaoRisco = @" & memrDataEliminacaoRisco & ","
      End If
      ' The Orig columns are rewritten from the current company, branch, lotação, group and risk
      ' fields. emrCodCargoOrig is the exception and takes memrCodCargoOrig.
      lSQL = lSQL & "emrCodEmpresaOrig =$[" & memrCodEmpresa & "],"
      lSQL = lSQL & "emrNroFilialOrig = %" & memrNroFilial & ","
      lSQL = lSQL & "emrCodLotacaoOrig =$[" & memrCodLotacao & "],"
      lSQL = lSQL & "emrCodCargoOrig =$[" & memrCodCargoOrig & "],"
      lSQL = lSQL & "emrCodGrupoRiscoOrig = %" & memrCodGrupoRisco & ","
      lSQL = lSQL & "emrCodRiscoOrig = %" & memrCodRisco & ","

      ' Uses memrDataRegistro after the earliest-date adjustment above, so emrDataRegistro and
      ' emrDataRegistroOrig receive the same value.
      If VB6Methods.IsDate6(memrDataRegistro) = False Then
        lSQL = lSQL & "emrDataRegistroOrig = NULL,"
      Else
        lSQL = lSQL & "emrDataRegistroOrig = @" & memrDataRegistro & ","
      End If

      ' Chamado: 60385 - 08/01/2009
      ' Chamado: 52508 - 03/02/2009

      lSQL = lSQL & "emrDescrAmbiente4 =$[" & memrDescrAmbiente4 & "],"
      lSQL = lSQL & "emrDescrAmbiente5 =$[" & memrDescrAmbiente5 & "],"
      lSQL = lSQL & "emrDescrAmbiente6 =$[" & memrDescrAmbiente6 & "],"
      lSQL = lSQL & "emrDescrAmbiente7 =$[" & memrDescrAmbiente7 & "],"
      lSQL = lSQL & "emrDescrAmbiente8 =$[" & memrDescrAmbiente8 & "],"
      lSQL = lSQL & "emrDescrAmbiente9 =$[" & memrDescrAmbiente9 & "],"
      lSQL = lSQL & "emrDescrAmbiente10 =$[" & memrDescrAmbiente10 & "],"
      lSQL = lSQL & "emrDescrAmbiente11 =$[" & memrDescrAmbiente11 & "],"
      lSQL = lSQL & "emrDescrAmbiente12 =$[" & memrDescrAmbiente12 & "],"
      lSQL = lSQL & "emrDescrAmbiente13 =$[" & memrDescrAmbiente13 & "],"
      lSQL = lSQL & "emrDescrAmbiente14 =$[" & memrDescrAmbiente14 & "],"
      lSQL = lSQL & "emrDescrAmbiente15 =$[" & memrDescrAmbiente15 & "],"
      lSQL = lSQL & "emrDescrAmbiente16 =$[" & memrDescrAmbiente16 & "],"
      lSQL = lSQL & "emrDescrAmbiente17 =$[" & memrDescrAmbiente17 & "],"
      lSQL = lSQL & "emrDescrAmbiente18 =$[" & memrDescrAmbiente18 & "],"
      lSQL = lSQL & "emrDescrAmbiente19 =$[" & memrDescrAmbiente19 & "],"
      lSQL = lSQL & "emrDescrAmbiente20 =$[" & memrDescrAmbiente20 & "],"
      lSQL = lSQL & "emrDescrAmbiente21 =$[" & memrDescrAmbiente21 & "],"
      lSQL = lSQL & "emrDescrAmbiente22 =$[" & memrDescrAmbiente22 & "],"
      lSQL = lSQL & "emrDescrAmbiente23 =$[" & memrDescrAmbiente23 & "],"

      lSQL = lSQL & "emrHierarquiaMedProtColetiva = %" & memrHierarquiaMedProtColetiva & ","

      lSQL = lSQL & "emrInsalubridade = %" & memrInsalubridade & ","

      lSQL = lSQL & "emrPericulosidade = %" & memrPericulosidade & ","

      lSQL = lSQL & "emrAposentEsp = %" & memrAposentEsp & ","

      lSQL = lSQL & "emrGerLimiteTolerancia = #" & memrGerLimiteTolerancia & ","
      'Adicionado 08/04/2024 - como objeto independente
      lSQL = lSQL & "emrcodLotacaoAmbiente = $[" & memrcodLotacaoAmbiente & "],"
      lSQL = lSQL & "emrEficaciaEpc = $[" & memrEficaciaEpc & "],"
      lSQL = lSQL & "emrIntConcVlrDbl = #" & memrIntConcVlrDbl & ","
      lSQL = lSQL & "emrNomeAmbiente = $[" & memrNomeAmbiente & "],"
      '[Chamado 129213 - 09/06/2023] - Fatores de risco
      lSQL = lSQL & "emrdscFatRisc1 =$[" & memrdscFatRisc1 & "],"
      lSQL = lSQL & "emrdscFatRisc2 =$[" & memrdscFatRisc2 & "],"
      lSQL = lSQL & "emrdscFatRisc3 =$[" & memrdscFatRisc3 & "],"
      ' This is the last SET item and has no trailing comma. A column appended after it needs a
      ' comma added here.
      lSQL = lSQL & "emrdscFatRisc4 =$[" & memrdscFatRisc4 & "]"

      ' Fim da inclusão
      lSQL = lSQL & " WHERE "
      ' The same four-part key as BuscaChave. Retorno is set to 0 after execution without
      ' examining lExecRet, so an UPDATE that matches no row still ends with 0.
      lSQL = lSQL & " emrCodEmpresa =$[" & memrCodEmpresa & "]"
      lSQL = lSQL & " AND emrCodAmbiente =$[" & memrCodAmbiente & "]"
      lSQL = lSQL & " AND emrCodGrupoRisco = %" & memrCodGrupoRisco
      lSQL = lSQL & " AND emrCodRisco = %" & memrCodRisco
    End If

    With oSQL
      If Not .CR_Traduz(lSQL, False) Then
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Salva", 0)
        mRetorno = 2
        Exit Sub
      Else
        ' -1 is ADO's unspecified-option value for Execute. The statement returns no rows, and
        ' nothing is kept from it.
        Call mCnx.Execute(.CR_SQLGerado, lExecRet, -1)
      End If
    End With

    'Atualiza propriedade de retorno
    mRetorno = 0

Salva_Exit:

    Exit Sub

Salva_Error:

    ' When the error reporter returns 4, Resume runs the failing statement again, whereas MontaSet
    ' skips it. Any other return sets Retorno 2 and leaves through Salva_Exit.
    If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then Resume

    mRetorno = 2

    Resume Salva_Exit

  End Sub

  ''' <summary>
  ''' Copies the current recordset row into the fields, turning each NULL column into an empty
  ''' string for text and date fields or 0 for numeric ones. It reads columns from both tables of
  ''' MontaSet's join, so it needs a recordset built by MontaSet. Retorno becomes 0 when every
  ''' column is read, 1 when there is no current row, and 2 when a read fails. On failure, fields
  ''' read before the error are updated and later ones keep their old values.
  ''' </summary>
  Private Sub sMoveDados()

    On Error GoTo sMoveDados_Error

    'Verifica se result set está vazio
    If mDSet Is Nothing Then
      mRetorno = 1
      Exit Sub
    End If

    'Verifica se result set está vazio
    If mDSet.EOF = True Then
      mRetorno = 1
      Exit Sub
    End If

    ' *** Lê campos do banco de dados ***

    'Chave Primária
    'Preenchimento com a empresa.
    If IsDBNull(mDSet.Fields("emrCodEmpresa").Value) Then
      memrCodEmpresa = ""
    Else
      memrCodEmpresa = mDSet.Fields("emrCodEmpresa").Value
    End If

    ' Columns assigned to Short fields are converted on assignment. A value outside the Short
    ' range raises an error that ends up in sMoveDados_Error with Retorno 2.
    If IsDBNull(mDSet.Fields("emrNroFilial").Value) Then
      memrNroFilial = 0
    Else
      memrNroFilial = mDSet.Fields("emrNroFilial").Value
    End If

    If IsDBNull(mDSet.Fields("emrCodLotacao").Value) Then
      memrCodLotacao = ""
    Else
      memrCodLotacao = mDSet.Fields("emrCodLotacao").Value
    End If

    If IsDBNull(mDSet.Fields("emrCodCargo").Value) Then
      memrCodCargo = ""
    Else
      memrCodCargo = mDSet.Fields("emrCodCargo").Value
    End If

    If IsDBNull(mDSet.Fields("emrCodAmbiente").Value) Then
      memrCodAmbiente = ""
    Else
      memrCodAmbiente = mDSet.Fields("emrCodAmbiente").Value
    End If

    If IsDBNull(mDSet.Fields("emrLocalAmbiente").Value) Then
      memrLocalAmbiente = 0
    Else
      memrLocalAmbiente = mDSet.Fields("emrLocalAmbiente").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente0").Value) Then
      memrDescrAmbiente0 = ""
    Else
      memrDescrAmbiente0 = mDSet.Fields("emrDescrAmbiente0").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente1").Value) Then
      memrDescrAmbiente1 = ""
    Else
      memrDescrAmbiente1 = mDSet.Fields("emrDescrAmbiente1").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente2").Value) Then
      memrDescrAmbiente2 = ""
    Else
      memrDescrAmbiente2 = mDSet.Fields("emrDescrAmbiente2").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente3").Value) Then
      memrDescrAmbiente3 = ""
    Else
      memrDescrAmbiente3 = mDSet.Fields("emrDescrAmbiente3").Value
    End If

    If IsDBNull(mDSet.Fields("emrTpInscr").Value) Then
      memrTpInscr = 0
    Else
      memrTpInscr = mDSet.Fields("emrTpInscr").Value
    End If

    If IsDBNull(mDSet.Fields("emrNrInscr").Value) Then
      memrNrInscr = ""
    Else
      memrNrInscr = mDSet.Fields("emrNrInscr").Value
    End If

    If IsDBNull(mDSet.Fields("emrCodGrupoRisco").Value) Then
      memrCodGrupoRisco = 0
    Else
      memrCodGrupoRisco = mDSet.Fields("emrCodGrupoRisco").Value
    End If

    '****************************************************************************
    If IsDBNull(mDSet.Fields("emrCodRisco").Value) Then
      memrCodRisco = 0
    Else
      memrCodRisco = mDSet.Fields("emrCodRisco").Value
    End If
    '****************************************************************************

    '* Chamado 27683
    If IsDBNull(mDSet.Fields("emrDataRegistro").Value) Then
      ' Dates are stored as the raw database value or as an empty string, which is why the date
      ' fields are declared as Object.
      memrDataRegistro = ""
    Else
      memrDataRegistro = mDSet.Fields("emrDataRegistro").Value
    End If


    If IsDBNull(mDSet.Fields("emrCodFtRiscoAmb").Value) Then
      memrCodFtRiscoAmb = ""
    Else
      memrCodFtRiscoAmb = mDSet.Fields("emrCodFtRiscoAmb").Value
    End If

    If IsDBNull(mDSet.Fields("emrUtilizaEPC").Value) Then
      memrUtilizaEPC = 0
    Else
      memrUtilizaEPC = mDSet.Fields("emrUtilizaEPC").Value
    End If

    If IsDBNull(mDSet.Fields("emrIntConc").Value) Then
      memrIntConc = ""
    Else
      memrIntConc = mDSet.Fields("emrIntConc").Value
    End If

    '* Chamado 26886: Inclusão de 1 novo campo
    If IsDBNull(mDSet.Fields("emrTecMedicao").Value) Then
      memrTecMedicao = ""
    Else
      memrTecMedicao = mDSet.Fields("emrTecMedicao").Value
    End If

    '* Inclusão de campo Utilização de EPI
    If IsDBNull(mDSet.Fields("emrUtilizaEPI").Value) Then
      memrUtilizaEPI = 0
    Else
      memrUtilizaEPI = mDSet.Fields("emrUtilizaEPI").Value
    End If
    '* Fim chamado 26886

    ''* Chamado 29184
    If IsDBNull(mDSet.Fields("emrCodFtRiscoInsPer").Value) Then
      memrCodFtRiscoInsPer = ""
    Else
      memrCodFtRiscoInsPer = mDSet.Fields("emrCodFtRiscoInsPer").Value
    End If

    If IsDBNull(mDSet.Fields("emrCodFtRiscoApEsp").Value) Then
      memrCodFtRiscoApEsp = ""
    Else
      memrCodFtRiscoApEsp = mDSet.Fields("emrCodFtRiscoApEsp").Value
    End If


    If IsDBNull(mDSet.Fields("emrDataEliminacaoRisco").Value) Then
      memrDataEliminacaoRisco = ""
    Else
      memrDataEliminacaoRisco = mDSet.Fields("emrDataEliminacaoRisco").Value
    End If

    'Atributo gerado por join na cláusula select
    If IsDBNull(mDSet.Fields("srsDenominacao").Value) Then
      ' The srs columns come from SAU_CAD_RISCO. A recordset without them, such as the
      ' single-table query in BuscaChave, would fail at this point.
      msrsDenominacaoRisco = ""
    Else
      msrsDenominacaoRisco = mDSet.Fields("srsDenominacao").Value
    End If

    'Atributo gerado por join na cláusula select
    'Chamado 69760
    If IsDBNull(mDSet.Fields("srsCodAgenteInsPerPen").Value) Then
      msrsGrandezaMedRisco = ""
    Else
      msrsGrandezaMedRisco = mDSet.Fields("srsCodAgenteInsPerPen").Value
    End If

    '* Chamado 45069
    If IsDBNull(mDSet.Fields("emrCodEmpresaOrig").Value) Then
      memrCodEmpresaOrig = ""
    Else
      memrCodEmpresaOrig = mDSet.Fields("emrCodEmpresaOrig").Value
    End If

    If IsDBNull(mDSet.Fields("emrNroFilialOrig").Value) Then
      memrNroFilialOrig = 0
    Else
      memrNroFilialOrig = mDSet.Fields("emrNroFilialOrig").Value
    End If

    If IsDBNull(mDSet.Fields("emrCodLotacaoOrig").Value) Then
      memrCodLotacaoOrig = ""
    Else
      memrCodLotacaoOrig = mDSet.Fields("emrCodLotacaoOrig").Value
    End If

    If IsDBNull(mDSet.Fields("emrCodCargoOrig").Value) Then
      memrCodCargoOrig = ""
    Else
      memrCodCargoOrig = mDSet.Fields("emrCodCargoOrig").Value
    End If

    If IsDBNull(mDSet.Fields("emrCodGrupoRiscoOrig").Value) Then
      memrCodGrupoRiscoOrig = 0
    Else
      memrCodGrupoRiscoOrig = mDSet.Fields("emrCodGrupoRiscoOrig").Value
    End If

    If IsDBNull(mDSet.Fields("emrCodRiscoOrig").Value) Then
      memrCodRiscoOrig = 0
    Else
      memrCodRiscoOrig = mDSet.Fields("emrCodRiscoOrig").Value
    End If

    If IsDBNull(mDSet.Fields("emrDataRegistroOrig").Value) Then
      memrDataRegistroOrig = ""
    Else
      memrDataRegistroOrig = mDSet.Fields("emrDataRegistroOrig").Value
    End If
    '* Fim Chamado 45069

    ' Chamado: 60385 - 08/01/2009
    ' Chamado: 52508 - 03/02/2009

    If IsDBNull(mDSet.Fields("emrDescrAmbiente4").Value) Then
      memrDescrAmbiente4 = ""
    Else
      memrDescrAmbiente4 = mDSet.Fields("emrDescrAmbiente4").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente5").Value) Then
      memrDescrAmbiente5 = ""
    Else
      memrDescrAmbiente5 = mDSet.Fields("emrDescrAmbiente5").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente6").Value) Then
      memrDescrAmbiente6 = ""
    Else
      memrDescrAmbiente6 = mDSet.Fields("emrDescrAmbiente6").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente7").Value) Then
      memrDescrAmbiente7 = ""
    Else
      memrDescrAmbiente7 = mDSet.Fields("emrDescrAmbiente7").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente8").Value) Then
      memrDescrAmbiente8 = ""
    Else
      memrDescrAmbiente8 = mDSet.Fields("emrDescrAmbiente8").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente9").Value) Then
      memrDescrAmbiente9 = ""
    Else
      memrDescrAmbiente9 = mDSet.Fields("emrDescrAmbiente9").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente10").Value) Then
      memrDescrAmbiente10 = ""
    Else
      memrDescrAmbiente10 = mDSet.Fields("emrDescrAmbiente10").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente11").Value) Then
      memrDescrAmbiente11 = ""
    Else
      memrDescrAmbiente11 = mDSet.Fields("emrDescrAmbiente11").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente12").Value) Then
      memrDescrAmbiente12 = ""
    Else
      memrDescrAmbiente12 = mDSet.Fields("emrDescrAmbiente12").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente13").Value) Then
      memrDescrAmbiente13 = ""
    Else
      memrDescrAmbiente13 = mDSet.Fields("emrDescrAmbiente13").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente14").Value) Then
      memrDescrAmbiente14 = ""
    Else
      memrDescrAmbiente14 = mDSet.Fields("emrDescrAmbiente14").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente15").Value) Then
      memrDescrAmbiente15 = ""
    Else
      memrDescrAmbiente15 = mDSet.Fields("emrDescrAmbiente15").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente16").Value) Then
      memrDescrAmbiente16 = ""
    Else
      memrDescrAmbiente16 = mDSet.Fields("emrDescrAmbiente16").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente17").Value) Then
      memrDescrAmbiente17 = ""
    Else
      memrDescrAmbiente17 = mDSet.Fields("emrDescrAmbiente17").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente18").Value) Then
      memrDescrAmbiente18 = ""
    Else
      memrDescrAmbiente18 = mDSet.Fields("emrDescrAmbiente18").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente19").Value) Then
      memrDescrAmbiente19 = ""
    Else
      memrDescrAmbiente19 = mDSet.Fields("emrDescrAmbiente19").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente20").Value) Then
      memrDescrAmbiente20 = ""
    Else
      memrDescrAmbiente20 = mDSet.Fields("emrDescrAmbiente20").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente21").Value) Then
      memrDescrAmbiente21 = ""
    Else
      memrDescrAmbiente21 = mDSet.Fields("emrDescrAmbiente21").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente22").Value) Then
      memrDescrAmbiente22 = ""
    Else
      memrDescrAmbiente22 = mDSet.Fields("emrDescrAmbiente22").Value
    End If

    If IsDBNull(mDSet.Fields("emrDescrAmbiente23").Value) Then
      memrDescrAmbiente23 = ""
    Else
      memrDescrAmbiente23 = mDSet.Fields("emrDescrAmbiente23").Value
    End If

    If IsDBNull(mDSet.Fields("emrHierarquiaMedProtColetiva").Value) Then
      memrHierarquiaMedProtColetiva = 0
    Else
      memrHierarquiaMedProtColetiva = mDSet.Fields("emrHierarquiaMedProtColetiva").Value
    End If

    '* Chamado79850: Inclusão de campo emrTpAval
    If IsDBNull(mDSet.Fields("srsTpAval").Value) Then
      memrTpAval = 0
    Else
      ' This value comes from the catalogue's srsTpAval, not from a column of
      ' ESO_SAU_LOT_CARGO_RISCO.
      memrTpAval = mDSet.Fields("srsTpAval").Value
    End If
    '* Fim chamado 79850

    '----------------------------------------------------------------------------
    ' Chamado: 138702 - 22/08/2022
    ' Campos utilizados para geração da int ecssocial S-2240, informar unidade
    ' de medida
    If IsDBNull(mDSet.Fields("srsUnMed").Value) Then
      memrUnMed = 0
    Else
      memrUnMed = mDSet.Fields("srsUnMed").Value
    End If
    '----------------------------------------------------------------------------

    '----------------------------------------------------------------------------
    ' Chamado: 22907 - 01/02/2023
    ' Guarda os campos correspondentes a tpInsalubridade
    If IsDBNull(mDSet.Fields("emrInsalubridade").Value) Then
      memrInsalubridade = 0
    Else
      memrInsalubridade = mDSet.Fields("emrInsalubridade").Value
    End If
    '----------------------------------------------------------------------------

    ' Chamado: 72352
    ' Inclusão de campo periculosidade para o PPP pelo GFIP
    If IsDBNull(mDSet.Fields("emrPericulosidade").Value) Then
      memrPericulosidade = 0
    Else
      memrPericulosidade = mDSet.Fields("emrPericulosidade").Value
    End If

    ' Chamado: 77251
    ' Incluindo a apsentadoria especial
    If IsDBNull(mDSet.Fields("emrAposentEsp").Value) Then
      memrAposentEsp = 0
    Else
      memrAposentEsp = mDSet.Fields("emrAposentEsp").Value
    End If

    '****************************************************************************
    ' LIMITE DE TOLERANCIA
    If IsDBNull(mDSet.Fields("emrGerLimiteTolerancia").Value) Then
      memrGerLimiteTolerancia = 0
    Else
      ' NULL reads as 0, the same as the Double default used by the constructor.
      memrGerLimiteTolerancia = mDSet.Fields("emrGerLimiteTolerancia").Value
    End If
    '****************************************************************************
    
    ' Adicionado 08/04/2024 - tornando objetos independentes das informações de lotação
    If IsDBNull(mDSet.Fields("emrcodLotacaoAmbiente").Value) Then
      memrcodLotacaoAmbiente = ""
    Else
      memrcodLotacaoAmbiente = mDSet.Fields("emrcodLotacaoAmbiente").Value
    End If

    If IsDBNull(mDSet.Fields("emrEficaciaEpc").Value) Then
      memrEficaciaEpc = ""
    Else
      memrEficaciaEpc = mDSet.Fields("emrEficaciaEpc").Value
    End If

    If IsDBNull(mDSet.Fields("emrIntConcVlrDbl").Value) Then
      memrIntConcVlrDbl = 0
    Else
      memrIntConcVlrDbl = mDSet.Fields("emrIntConcVlrDbl").Value
    End If

    '[Chamado 125743 - 03/05/2023] - Implementação de um campo descrição de ambiente

    If IsDBNull(mDSet.Fields("emrNomeAmbiente").Value) Then
      memrNomeAmbiente = ""
    Else
      memrNomeAmbiente = mDSet.Fields("emrNomeAmbiente").Value
    End If
    '[Fim Chamado 125743 - 03/05/2023]

    '[Chamado 130676 - 08/06/2023] - Implementação dos campos Fatores de risco

    If IsDBNull(mDSet.Fields("emrdscFatRisc1").Value) Then
      memrdscFatRisc1 = ""
    Else
      memrdscFatRisc1 = mDSet.Fields("emrdscFatRisc1").Value
    End If

    If IsDBNull(mDSet.Fields("emrdscFatRisc2").Value) Then
      memrdscFatRisc2 = ""
    Else
      memrdscFatRisc2 = mDSet.Fields("emrdscFatRisc2").Value
    End If

    If IsDBNull(mDSet.Fields("emrdscFatRisc3").Value) Then
      memrdscFatRisc3 = ""
    Else
      memrdscFatRisc3 = mDSet.Fields("emrdscFatRisc3").Value
    End If

    If IsDBNull(mDSet.Fields("emrdscFatRisc4").Value) Then
      memrdscFatRisc4 = ""
    Else
      memrdscFatRisc4 = mDSet.Fields("emrdscFatRisc4").Value
    End If

    'Atualiza propriedade de retorno
    mRetorno = 0

sMoveDados_Exit:

    Exit Sub

sMoveDados_Error:

    ' The error is reported under the label MoveDados and Retorno becomes 2. MontaSet checks for
    ' this value right after the call.
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)

    mRetorno = 2

  End Sub


  ''' <summary>
  ''' Deletes every row of ESO_SAU_LOT_CARGO_RISCO, then every row of ESO_SAU_LOT_CARGO_RISCO_EPI,
  ''' whose company code equals memrCodEmpresa; environment, group and risk are not part of either
  ''' filter. The two deletes run as separate statements with no transaction in this code. If the
  ''' second delete fails, the first has already run and Retorno is 2.
  ''' </summary>
  Public Sub Exclui()
    On Error GoTo Exclui_Error

    Dim lSQL As String
    Dim lExec As Long

    'Monta Comando para acessar o banco
    'ESO_SAU_LOT_CARGO_RISCO
    lSQL = "DELETE FROM ESO_SAU_LOT_CARGO_RISCO"
    lSQL = lSQL & " WHERE "
    lSQL = lSQL & " emrCodEmpresa =$[" & memrCodEmpresa & "]"

    With oSQL
      If Not .CR_Traduz(lSQL, False) Then
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
        mRetorno = 2
        GoTo Exclui_Exit
      Else
        Call mCnx.Execute(.CR_SQLGerado, lExec, -1)
      End If
    End With

    'ESO_SAU_LOT_CARGO_RISCO_EPI
    lSQL = "DELETE FROM ESO_SAU_LOT_CARGO_RISCO_EPI"
    lSQL = lSQL & " WHERE "
    ' The EPI table uses the eme column prefix for the same company filter.
    lSQL = lSQL & " emeCodEmpresa =$[" & memrCodEmpresa & "]"

    With oSQL
      If Not .CR_Traduz(lSQL, False) Then
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
        mRetorno = 2
        GoTo Exclui_Exit
      Else
        Call mCnx.Execute(.CR_SQLGerado, lExec, -1)
      End If
    End With

    'Atualiza propriedade de retorno
    mRetorno = 0

Exclui_Exit:

    Exit Sub

Exclui_Error:

    Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)

    mRetorno = 2

  End Sub

  ''' <summary>
  ''' Advances the recordset opened by MontaSet and loads the new current row through sMoveDados.
  ''' Retorno becomes 1 when there is no recordset or the move passes the last row; otherwise
  ''' sMoveDados sets it. Typical use is MontaSet once, then LeProximo until Retorno is 1.
  ''' </summary>
  Public Sub LeProximo()

    ' Errors here, including any from MoveNext, are not reported; execution simply continues with
    ' the next statement.
    On Error Resume Next

    'Verifica se result set está vazio
    If mDSet Is Nothing Then
      mRetorno = 1
      Exit Sub
    End If

    mDSet.MoveNext()

    'Verifica se result set está vazio
    If mDSet.EOF = True Then
      mRetorno = 1
      Exit Sub
    End If

    Call sMoveDados()

  End Sub

  Private Sub Class_Initialize_VB6() 

  End Sub

  ''' <summary>
  ''' Drops the references to the recordset and the connection without closing either one, so the
  ''' connection still belongs to whoever supplied it through BDConexao.
  ''' </summary>
  Private Sub Class_Terminate_VB6() 

    On Error Resume Next

    'Libera recursos ocupados pelo result set
    mDSet = Nothing

    'Libera recursos ocupados pelo objeto interno de conexão com o banco de dados
    mCnx = Nothing

  End Sub

  '*********************************************************************************
  'Chamado 45069: métodos criados a partir dos campos cujo status foi mudado para PK
  '               na tabela ESO_SAU_LOT_CARGO_RISCO
  '*********************************************************************************

  'Chave Primária Original

  Public Property CodEmpresaOrig() As String
    Get
      CodEmpresaOrig = memrCodEmpresaOrig
    End Get
    Set(ByVal Value As String)
      memrCodEmpresaOrig = Value
    End Set
  End Property

  Public Property NroFilialOrig() As Short
    Get
      NroFilialOrig = memrNroFilialOrig
    End Get
    Set(ByVal Value As Short)
      memrNroFilialOrig = Value
    End Set
  End Property

  Public Property codLotacaoOrig() As String
    Get
      codLotacaoOrig = memrCodLotacaoOrig
    End Get
    Set(ByVal Value As String)
      memrCodLotacaoOrig = Value
    End Set
  End Property

  Public Property CodCargoOrig() As String
    Get
      CodCargoOrig = memrCodCargoOrig
    End Get
    Set(ByVal Value As String)
      memrCodCargoOrig = Value
    End Set
  End Property

  Public Property CodGrupoRiscoOrig() As Short
    Get
      CodGrupoRiscoOrig = memrCodGrupoRiscoOrig
    End Get
    Set(ByVal Value As Short)
      memrCodGrupoRiscoOrig = Value
    End Set
  End Property

  Public Property CodRiscoOrig() As Short
    Get
      CodRiscoOrig = memrCodRiscoOrig
    End Get
    Set(ByVal Value As Short)
      memrCodRiscoOrig = Value
    End Set
  End Property

  Public Property DataRegistroOrig() As Object
    Get
      DataRegistroOrig = memrDataRegistroOrig
    End Get
    Set(ByVal Value As Object)
      memrDataRegistroOrig = Value
    End Set
  End Property
  '*********************************************************************************
  '*********************************************************************************
  '*********************************************************************************

  Public Sub New() 
    MyBase.New()
    mChaveExiste = False
    mBuscaChave = False
    mCnx = Nothing
    mDSet = Nothing
    ' -1 marks the database kind as unset, so MontaSet and the lookups refuse to run until
    ' BDClasse is called.
    mTipoBanco = -1
    ' Text fields start as empty strings, numeric fields keep their default of 0, and the date
    ' fields are left unassigned.
    memrCodEmpresa = ""
    memrCodLotacao = ""
    memrCodCargo = ""
    memrCodAmbiente = ""
    memrDescrAmbiente0 = ""
    memrDescrAmbiente1 = ""
    memrDescrAmbiente2 = ""
    memrDescrAmbiente3 = ""
    memrNrInscr = ""
    memrCodFtRiscoAmb = ""
    memrCodFtRiscoInsPer = ""
    memrCodFtRiscoApEsp = ""
    msrsDenominacaoRisco = ""
    memrIntConc = ""
    memrTecMedicao = ""
    memrCodEmpresaOrig = ""
    memrCodLotacaoOrig = ""
    memrCodCargoOrig = ""
    msrsGrandezaMedRisco = ""
    memrDescrAmbiente4 = ""
    memrDescrAmbiente5 = ""
    memrDescrAmbiente6 = ""
    memrDescrAmbiente7 = ""
    memrDescrAmbiente8 = ""
    memrDescrAmbiente9 = ""
    memrDescrAmbiente10 = ""
    memrDescrAmbiente11 = ""
    memrDescrAmbiente12 = ""
    memrDescrAmbiente13 = ""
    memrDescrAmbiente14 = ""
    memrDescrAmbiente15 = ""
    memrDescrAmbiente16 = ""
    memrDescrAmbiente17 = ""
    memrDescrAmbiente18 = ""
    memrDescrAmbiente19 = ""
    memrDescrAmbiente20 = ""
    memrDescrAmbiente21 = ""
    memrDescrAmbiente22 = ""
    memrDescrAmbiente23 = ""
    memrcodLotacaoAmbiente = ""
    memrEficaciaEpc = ""
    memrNomeAmbiente = ""
    memrdscFatRisc1 = ""
    memrdscFatRisc2 = ""
    memrdscFatRisc3 = ""
    memrdscFatRisc4 = ""

    Class_Initialize_VB6()
  End Sub

  ''' <summary>
  ''' Calls Dispose(False) and then suppresses finalization. The overload ignores its argument and
  ''' runs Class_Terminate_VB6 in every case.
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(False)
    GC.SuppressFinalize(Me)
  End Sub

  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    Class_Terminate_VB6()
  End Sub

End Class
