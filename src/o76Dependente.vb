' Loads, inserts, updates and deletes DEPENDENTE rows for one person, keeping the current
' dependent's columns in private fields that are exposed as properties. A caller assigns BD and
' TipoBanco and fills CodPessoa, and NroDepend where needed. MontaSet then opens a joined
' recordset and copies its first row through sMoveDados, and LeProximo walks the remaining rows.
' Salva writes the fields back as an INSERT or UPDATE, ProximoRegistro proposes the next free
' dependent number, and Exclui removes the dependent together with its rows in related tables.
' Apart from ProximoRegistro, operations report their outcome through Retorno and show errors
' through oErr; the recordset and two column-existence flags are shared between the calls.
Option Strict Off
Option Explicit On
Imports VBLibrary
Friend Class o76Dependente
	Implements IDisposable
	'-------------------------------------------------------------------------
	' Programa..: o76Dependente.cls                Versao.....:        2.10
	' Objetivo..:                                  Tabela(s)..: DEPENDENTE
	'-------------------------------------------------------------------------
	' Alterações
	' Data        Versao   Descrição
	' 24/02/2010  2.9  Adaptacao ESocial(depESDepPrevid[SN], depESDepPrevidPermanente[SN], depESDepPrevidIdadeLim[10,18,21,24]
	'                  depESTpDepESocial[COMBOBOX], depESRICOrgaoEmissor[SZ80], depESRICDtExpedicao[DATA])
	'                  Adaptacao DIRF2010(depESPlanPrivSaude[SN], depESIncapFisicaMental[SN]
	'-------------------------------------------------------------------------

	Dim mvarCn As ADODB.Connection
	''' <summary>
	''' Recordset opened by MontaSet and walked by LeProximo; sMoveDados always reads from its
	''' current row, so it must be positioned on a record before any copy.
	''' </summary>
	Dim mvarDset As ADODB.Recordset

	''' <summary>
	''' Outcome code read through Retorno: 0 after success, 1 when MontaSet finds no row or
	''' LeProximo passes the last one, 2 on any handled error, and 15 when Salva is asked to insert
	''' a dependent that already exists.
	''' </summary>
	Dim mvarRetorno As Short
	''' <summary>
	''' When True, MontaSet loads every dependent of the person; when False it also filters on
	''' depNroDepend. Assigning BD sets it to True, so a caller wanting a single dependent must
	''' write TotalSet = False after setting BD.
	''' </summary>
	Dim mvarTotalSet As Boolean

	''' <summary>
	''' Holds -1 from the constructor until TipoBanco is written; MontaSet refuses to run while it
	''' is -1, and Exclui passes it to CR_FormatData when formatting the exclusion date.
	''' </summary>
	Dim mvarTipoBanco As Short ' SOMENTE P/ INICIALIZACAO


	Dim mdepCodPessoa As Integer 'Cod do funcionario
	Dim mdepNroDepend As Short 'Nro. do dependente
	Dim mdepTipoDepend As String 'Codigo do tipo de dependente
	Dim mdepNomeDepend As String 'Nome do dependente
	Dim mdepDataNascDep As String
	Dim mdepSexoDepend As String 'Sexo do dependente
	Dim mdepTipoBeneficiario As String 'Tipo de beneficiario
	Dim mdepBenefPenJudic As Short 'Beneficiario pensao judicial
	Dim mdepBeneficiario As Short 'Beneficiario do adiant de salario e 13 salario
	Dim mdepCPFNumeroDigito As String 'CPF com numero do digito
	Dim mdepReserva As String 'Campo reservado
	''' <summary>
	''' This field and the five below are filled from the joined TIPO_DEPEND and TIPBENEF rows, not
	''' from DEPENDENTE columns, so they are exposed read-only and Salva never writes them.
	''' </summary>
	Dim mdepTpDepExt As String 'Tipo de dependente
	Dim mdepTpBenExt As String 'Tipo de beneficiario
	Dim mdepValeSF As Boolean 'Salario-Familia
	Dim mdepValeIRRF As Boolean 'I.Renda Retido na Fonte
	Dim mdepIdadeLimiteSF As Short 'Idade limite salario-familia
	Dim mdepIdadeLimiteIRRF As Short 'Idade limite IRRF
	Dim mdepEstudante As Short 'Se o dependente é estudante
	Dim mdepBenefAssMedica As Short 'Se é beneficiario do financiamento de um plano de ass médica
	Dim mdepIdPrevind As Short 'Se O dependente faz parte do plano previdenciario
	Dim mdepIdExisteDtFalecimento As Boolean 'Se o campo mdepIdFalecimento existe na tabela 
	Dim mdepIdFalecimento As Short 'Identificacao do falecimento
	Dim mdepDtFalecimento As String 'Data do falecimento do dependente'
	Dim mdepEstadoCivil As String 'Dado de Casado ou Solteiro
	Dim mdepNomeMae As String 'Nome da mãe do dependente
	Dim mdepIdSegVida As Short 'Se contrata ou não o seguro de vida em grupo   
	Dim mdepPercSegVida As Double' Percentual do seguro de vida caso beneficiário contrate o plano 
	Dim mdepIdDep1 As Short 'Identificacao se o dependente participa ou nao da apolice de seguro
	Dim mdepCartAssistMedica As String 'Carteira de assistencia medica
	Dim mdepIdDep2 As Short 'Identificacao se o dependente participa ou nao da  assistencia medica e odontol
	Dim mdepCartAssistOdonto As String 'Carteira de assistencia odondologica
	Dim mdepDataNascMae As String 'Data de nascimento da mae do dependente
	Dim mdepDINumero As String
	Dim mdepDIDtEmissao As String
	Dim mdepDIOrgaoEmissor As String 'Orgao emissor da D.I
	Dim mdepDIEstado As String 'Estado emissor da D.I
	Dim mdepNroCartNacSaude As String 'EMPREGADOR DOMESTICO - NRO. cartao
	Dim mdepNroDeclNascVivo As String 'EMPREGADOR DOMESTICO - NRO. declaracão
	Dim mdepNroRegIdentCivil As String 'EMPREGADOR DOMESTICO - NRO. reg ind c
	Dim mdepDataExcAssMedDirf As String ' Excluir o beneficiário do assistência médica na DIRF? (Data)
	''' <summary>
	''' This flag and mIdExisteDtFalecDepend are set True by MontaSet or Salva when the column is
	''' found and are never reset, so for the rest of the object's life they decide which optional
	''' columns sMoveDados reads and Salva writes.
	''' </summary>
	Dim bdepDataExcAssMedDirf As Boolean ' Se existe a coluna mdepDataExcAssMedDirf (SIM:-1 ou NÃO:0)
	Dim mdepESTpDepESocial As String 'Tipo de dependente ESocial
	Dim mdepESRICOrgaoEmissor As String ' ESocial Registro Identidade Civil ORGAO EMISSOR
	Dim mdepESRICDtExpedicao As String ' ESocial Registro Identidade Civil DATA DE EXPEDICAO
	Dim mIdExisteDtFalecDepend As Boolean 'Se o campo mdepIdFalecimento existe na tabela 


    Dim mdepIdDep3 As Short 'Identificacao se o dependente participa ou nao do plano de assistencia medica ESocial

    ''' <summary>
    ''' Comes from the TIPO_DEPEND side of the join; its setter changes only the in-memory value,
    ''' since Salva never writes it.
    ''' </summary>
    Dim mtdpTipoDepDIRFESocial As String 'TD.tdpTipoDepDIRFESocial


    ''' <summary>
    ''' These three fields and the two below are sent to the database as whole numbers with the %
    ''' marker, and a null column loads as 0.
    ''' </summary>
    Dim mdepESDepPrevid As Short
    Dim mdepESDepPrevidPermanente As Short
    Dim mdepESDepPrevidIdadeLim As Short

	Dim mdepESPlanPrivSaude As Short
	Dim mdepESIncapFisicaMental As Short

	'TCAF26955
	Dim mdepDtCasamento
	''' <summary>
	''' This field, mdepDtAdocao and mdepDtCasamento above are declared without a type and are
	''' therefore Object. sMoveDados stores either "" or the column value in them, and Salva tests
	''' them with Trim and IsDate6 through late binding.
	''' </summary>
	Dim mdepDtTutela
	Dim mdepDtAdocao

	Public Property TipoDepDIRFESocial() As String
		Get
			TipoDepDIRFESocial = mtdpTipoDepDIRFESocial
		End Get
		Set(ByVal Value As String)
			mtdpTipoDepDIRFESocial = Value
		End Set
	End Property

	''' <summary>
	''' Loaded and saved only when HSIS.CustomID equals one specific value; for every other ID Salva
	''' and sMoveDados use IdSegVida and PercSegVida in the same position instead.
	''' </summary>
	Public Property IdPrevind() As Short
		Get
			IdPrevind = mdepIdPrevind
		End Get
		Set(ByVal Value As Short)
			mdepIdPrevind = Value
		End Set
	End Property
	''' <summary>
	''' IdFalecimento and DtFalecimento are loaded and saved only when DEPENDENTE has a
	''' depIdFalecimento column, as detected by MontaSet or Salva; otherwise they keep whatever
	''' value was last assigned.
	''' </summary>
	Public Property IdFalecimento() As Short
		Get
			IdFalecimento = mdepIdFalecimento
		End Get
		Set(ByVal Value As Short)
			mdepIdFalecimento = Value
		End Set
	End Property

	''' <summary>
	''' Saved together with PercSegVida whenever the custom ID is not the one that uses IdPrevind;
	''' Salva writes PercSegVida with the # marker as a Double.
	''' </summary>
	Public Property IdSegVida() As Short
		Get
			IdSegVida = mdepIdSegVida
		End Get
		Set(ByVal Value As Short)
			mdepIdSegVida = Value
		End Set
	End Property
	Public Property PercSegVida() As Double
		Get
			PercSegVida = mdepPercSegVida
		End Get
		Set(ByVal Value As Double)
			mdepPercSegVida = Value
		End Set
	End Property

	Public Property EstadoCivil() As String
		Get
			EstadoCivil = mdepEstadoCivil
		End Get
		Set(ByVal Value As String)
			mdepEstadoCivil = Value
		End Set
	End Property


	''' <summary>
	''' CodPessoa and NroDepend form the key that every statement filters on: set both before Exclui
	''' or Salva, and CodPessoa before MontaSet or ProximoRegistro.
	''' </summary>
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mdepCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mdepCodPessoa = Value
		End Set
	End Property

	Public Property NroDepend() As Short
		Get
			NroDepend = mdepNroDepend
		End Get
		Set(ByVal Value As Short)
			mdepNroDepend = Value
		End Set
	End Property

	Public Property TipoDepend() As String
		Get
			TipoDepend = mdepTipoDepend
		End Get
		Set(ByVal Value As String)
			mdepTipoDepend = Value
		End Set
	End Property

	''' <summary>
	''' Description of the dependent type from TIPO_DEPEND, refreshed only by MontaSet and
	''' LeProximo; there is no setter because Salva stores only the type code in depTipoDepend.
	''' </summary>
	Public ReadOnly Property TipoDepExt() As String
		Get
			TipoDepExt = mdepTpDepExt
		End Get
	End Property

	Public Property NomeDepend() As String
		Get
			NomeDepend = mdepNomeDepend
		End Get
		Set(ByVal Value As String)
			mdepNomeDepend = Value
		End Set
	End Property

	Public Property NomeMae() As String
		Get
			NomeMae = mdepNomeMae
		End Get
		Set(ByVal Value As String)
			mdepNomeMae = Value
		End Set
	End Property

	Public Property CartAssistMedica() As String
		Get
			CartAssistMedica = mdepCartAssistMedica
		End Get
		Set(ByVal Value As String)
			mdepCartAssistMedica = Value
		End Set
	End Property

	Public Property ESTpDepESocial() As String
		Get
			ESTpDepESocial = mdepESTpDepESocial
		End Get
		Set(ByVal Value As String)
			mdepESTpDepESocial = Value
		End Set
	End Property

	Public Property ESRICOrgaoEmissor() As String
		Get
			ESRICOrgaoEmissor = mdepESRICOrgaoEmissor
		End Get
		Set(ByVal Value As String)
			mdepESRICOrgaoEmissor = Value
		End Set
	End Property

	Public Property DIOrgaoEmissor() As String
		Get
			DIOrgaoEmissor = mdepDIOrgaoEmissor
		End Get
		Set(ByVal Value As String)
			mdepDIOrgaoEmissor = Value
		End Set
	End Property


	Public Property DIEstado() As String
		Get
			DIEstado = mdepDIEstado
		End Get
		Set(ByVal Value As String)
			mdepDIEstado = Value
		End Set
	End Property

	Public Property CartAssistOdonto() As String
		Get
			CartAssistOdonto = mdepCartAssistOdonto
		End Get
		Set(ByVal Value As String)
			mdepCartAssistOdonto = Value
		End Set
	End Property

	''' <summary>
	''' Kept as text. Salva sends it after the @ marker, or as NULL: on insert when it is blank
	''' after Trim, and on update when IsDate6 rejects it.
	''' </summary>
	Public Property DataNascDep() As String
		Get
			DataNascDep = mdepDataNascDep
		End Get
		Set(ByVal Value As String)
			mdepDataNascDep = Value
		End Set
	End Property

	Public Property DtFalecimento() As String
		Get
			DtFalecimento = mdepDtFalecimento
		End Get
		Set(ByVal Value As String)
			mdepDtFalecimento = Value
		End Set
	End Property

	Public Property DIDtEmissao() As String
		Get
			DIDtEmissao = mdepDIDtEmissao
		End Get
		Set(ByVal Value As String)
			mdepDIDtEmissao = Value
		End Set
	End Property

	Public Property DataNascMae() As String
		Get
			DataNascMae = mdepDataNascMae
		End Get
		Set(ByVal Value As String)
			mdepDataNascMae = Value
		End Set
	End Property

	''' <summary>
	''' Typed Object so it can hold either "" or the stored date. On insert a blank value becomes
	''' NULL; on update any value IsDate6 rejects becomes NULL.
	''' </summary>
	Public Property depDtCasamento() As Object
		Get
			depDtCasamento = mdepDtCasamento
		End Get
		Set(ByVal Value As Object)
			mdepDtCasamento = Value
		End Set
	End Property


	Public Property depDtTutela() As Object
		Get
			depDtTutela = mdepDtTutela
		End Get
		Set(ByVal Value As Object)
			mdepDtTutela = Value
		End Set
	End Property


	Public Property depDtAdocao() As Object
		Get
			depDtAdocao = mdepDtAdocao
		End Get
		Set(ByVal Value As Object)
			mdepDtAdocao = Value
		End Set
	End Property

	Public Property SexoDepend() As String
		Get
			SexoDepend = mdepSexoDepend
		End Get
		Set(ByVal Value As String)
			mdepSexoDepend = Value
		End Set
	End Property

	Public Property TipoBeneficiario() As String
		Get
			TipoBeneficiario = mdepTipoBeneficiario
		End Get
		Set(ByVal Value As String)
			mdepTipoBeneficiario = Value
		End Set
	End Property

	Public ReadOnly Property TpBenefExt() As String
		Get
			TpBenefExt = mdepTpBenExt
		End Get
	End Property

	''' <summary>
	''' True only when tdpValidoSF in the current row equals exactly 1; ValidoIRRF follows the same
	''' rule with tdpValidoIRRF.
	''' </summary>
	Public ReadOnly Property ValidoSalFam() As Boolean
		Get
			ValidoSalFam = mdepValeSF
		End Get
	End Property

	Public ReadOnly Property ValidoIRRF() As Boolean
		Get
			ValidoIRRF = mdepValeIRRF
		End Get
	End Property

	''' <summary>
	''' Built from tdpSFLimiteIdade with the 0 &amp; idiom in sMoveDados, so a null column yields 0.
	''' </summary>
	Public ReadOnly Property IdadeLimiteSF() As Short
		Get
			IdadeLimiteSF = mdepIdadeLimiteSF
		End Get
	End Property

	Public ReadOnly Property IdadeLimiteIRRF() As Short
		Get
			IdadeLimiteIRRF = mdepIdadeLimiteIRRF
		End Get
	End Property

	Public Property BenefPenJudic() As Short
		Get
			BenefPenJudic = mdepBenefPenJudic
		End Get
		Set(ByVal Value As Short)
			mdepBenefPenJudic = Value
		End Set
	End Property
	Public Property IdDep1() As Short
		Get
			IdDep1 = mdepIdDep1
		End Get
		Set(ByVal Value As Short)
			mdepIdDep1 = Value
		End Set
	End Property
    Public Property IdDep3() As Short
        Get
            IdDep3 = mdepIdDep3
        End Get
        Set(ByVal Value As Short)
            mdepIdDep3 = Value
        End Set
    End Property
	Public Property IdDep2() As Short
		Get
			IdDep2 = mdepIdDep2
		End Get
		Set(ByVal Value As Short)
			mdepIdDep2 = Value
		End Set
	End Property
    WriteOnly Property IdExisteDtFalecimento() As Boolean
        Set(ByVal Value As Boolean)
            mdepIdExisteDtFalecimento = Value
        End Set
    End Property

	Public Property Beneficiario() As Short
		Get
			Beneficiario = mdepBeneficiario
		End Get
		Set(ByVal Value As Short)
			mdepBeneficiario = Value
		End Set
	End Property

	Public Property CPFNumeroDigito() As String
		Get
			CPFNumeroDigito = mdepCPFNumeroDigito
		End Get
		Set(ByVal Value As String)
			mdepCPFNumeroDigito = Value
		End Set
	End Property

	Public Property DINumero() As String
		Get
			DINumero = mdepDINumero
		End Get
		Set(ByVal Value As String)
			mdepDINumero = Value
		End Set
	End Property

	Public Property NroCartNacSaude() As String
		Get
			NroCartNacSaude = mdepNroCartNacSaude
		End Get
		Set(ByVal Value As String)
			mdepNroCartNacSaude = Value
		End Set
	End Property

	Public Property NroDeclNascVivo() As String
		Get
			NroDeclNascVivo = mdepNroDeclNascVivo
		End Get
		Set(ByVal Value As String)
			mdepNroDeclNascVivo = Value
		End Set
	End Property

	Public Property NroRegIdentCivil() As String
		Get
			NroRegIdentCivil = mdepNroRegIdentCivil
		End Get
		Set(ByVal Value As String)
			mdepNroRegIdentCivil = Value
		End Set
	End Property

	Public Property Reserva() As String
		Get
			Reserva = mdepReserva
		End Get
		Set(ByVal Value As String)
			mdepReserva = Value
		End Set
	End Property

	Public Property Estudante() As Short
		Get
			Estudante = mdepEstudante
		End Get
		Set(ByVal Value As Short)
			mdepEstudante = Value
		End Set
	End Property

	Public Property BenefAssMedica() As Short
		Get
			BenefAssMedica = mdepBenefAssMedica
		End Get
		Set(ByVal Value As Short)
			mdepBenefAssMedica = Value
		End Set
	End Property


    Public Property ESPlanPrivSaude() As Short
        Get
            ESPlanPrivSaude = mdepESPlanPrivSaude
        End Get
        Set(ByVal Value As Short)
            mdepESPlanPrivSaude = Value
        End Set
    End Property


    Public Property ESIncapFisicaMental() As Short
        Get
            ESIncapFisicaMental = mdepESIncapFisicaMental
        End Get
        Set(ByVal Value As Short)
            mdepESIncapFisicaMental = Value
        End Set
    End Property


    Public Property ESDepPrevid() As Short
        Get
            ESDepPrevid = mdepESDepPrevid
        End Get
        Set(ByVal Value As Short)
            mdepESDepPrevid = Value
        End Set
    End Property


    Public Property ESDepPrevidPermanente() As Short
        Get
            ESDepPrevidPermanente = mdepESDepPrevidPermanente
        End Get
        Set(ByVal Value As Short)
            mdepESDepPrevidPermanente = Value
        End Set
    End Property

    Public Property ESDepPrevidIdadeLim() As Short
        Get
            ESDepPrevidIdadeLim = mdepESDepPrevidIdadeLim
        End Get
        Set(ByVal Value As Short)
            mdepESDepPrevidIdadeLim = Value
        End Set
    End Property

	Public Property ESRICDtExpedicao() As String
		Get
			ESRICDtExpedicao = mdepESRICDtExpedicao
		End Get
		Set(ByVal Value As String)
			mdepESRICDtExpedicao = Value
		End Set
	End Property

	Public Property DataExcAssMedDirf() As String
		Get
			DataExcAssMedDirf = mdepDataExcAssMedDirf
		End Get
		Set(ByVal Value As String)
			mdepDataExcAssMedDirf = Value
		End Set
	End Property

	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Setting the connection also sets mvarTotalSet, so the next MontaSet loads all
			' dependents unless TotalSet is written False after this assignment.
			mvarTotalSet = True
		End Set
	End Property

	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property

	'Libera class
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			' Only False changes MontaSet's behaviour (single dependent by NroDepend); writing
			' True restores the load of all dependents.
			mvarTotalSet = Value
		End Set
	End Property

	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			' Must be written before MontaSet, which rejects the constructor's -1 with message
			' 1020 and Retorno 2.
			mvarTipoBanco = Value
		End Set
	End Property


	''' <summary>
	''' Deletes the dependent identified by CodPessoa and NroDepend from DEPENDENTE and from the
	''' tables keyed by the same person and number, building plain SQL without CR_Traduz. Each
	''' statement runs on its own, so an error keeps the deletions already done, skips the rest and
	''' sets Retorno to 2.
	''' </summary>
	Public Sub Exclui()
		On Error GoTo Trata_Erro
		Dim vComm As String

		vComm = "DELETE FROM DEPENDENTE "
		vComm = vComm & " WHERE depCodPessoa=" & mdepCodPessoa
		vComm = vComm & " AND depNroDepend=" & mdepNroDepend
		mvarCn.Execute(vComm)

		vComm = "DELETE FROM DEPENDENTE_SAL_FAMILIA "
		vComm = vComm & " WHERE dsfCodPessoa=" & mdepCodPessoa
		vComm = vComm & " AND dsfNroDepend=" & mdepNroDepend
		mvarCn.Execute(vComm)

		vComm = "DELETE FROM CART_VACINA "
		vComm = vComm & " WHERE vacCodPessoa=" & mdepCodPessoa
		vComm = vComm & " AND vacNroDepend=" & mdepNroDepend
		mvarCn.Execute(vComm)

		' This table keys the dependent through bhiNroBeneficiario, which is matched against the
		' dependent number.
		vComm = "DELETE FROM BNF_HIST_INDIV"
		vComm = vComm & " WHERE "
		vComm = vComm & " bhiCodPessoa = " & mdepCodPessoa
		vComm = vComm & " AND bhiNroBeneficiario= " & mdepNroDepend
		mvarCn.Execute(vComm)

		'TCADR64951 Alterado para marcar a exclusão dos benefícios que os dependentes tenham, mas somente para o cliente CST0001.
		If HSIS.CustomID = "CST0001" Then
			' For one specific custom ID, benefit documents are stamped with today's exclusion
			' date before the options are removed. This must run before the BNF_OPCAO_PESSOA
			' delete below, because the SELECT finds the documents through a join on that table.
			Dim vRs As ADODB.Recordset
			vComm = "SELECT * FROM BNF_OPCAO_PESSOA, CST_BNF_PESSOA_DOC"
			vComm = vComm & " WHERE bopCodPessoa = bpdCodPessoa"
			vComm = vComm & "   AND bopNroDependente = bpdNroDependente"
			vComm = vComm & "   AND bopCodPessoa=" & mdepCodPessoa
			vComm = vComm & "   AND bopNroDependente=" & mdepNroDepend
			vRs = mvarCn.Execute(vComm, , 0)
			Do While Not vRs.EOF
				' Only benefit codes "001", "013" and "015" are stamped, and other matched rows
				' are left unchanged. Example: a dependent with options 001 and 020 gets
				' bpdDataExclusao set only on its 001 document.
				If vRs("bopCodBeneficio").Value = "001" Or vRs("bopCodBeneficio").Value = "013" Or vRs("bopCodBeneficio").Value = "015" Then
					vComm = "UPDATE CST_BNF_PESSOA_DOC SET"
					' Today is converted to text and then formatted by CR_FormatData for the
					' database type held in mvarTipoBanco.
					vComm = vComm & " bpdDataExclusao=" & CR77Lib.oLib.CR_FormatData(CStr(Today), mvarTipoBanco)
					vComm = vComm & " WHERE "
					vComm = vComm & " bpdCodPessoa = " & vRs("bopCodPessoa").Value
					vComm = vComm & " AND bpdNroDependente = " & vRs("bopNroDependente").Value
					vComm = vComm & " AND bpdCodBeneficio = '" & vRs("bopCodBeneficio").Value & "'"
					mvarCn.Execute(vComm)
				End If
				vRs.MoveNext()
			Loop
		End If

		vComm = "DELETE FROM BNF_OPCAO_PESSOA "
		vComm = vComm & " WHERE bopCodPessoa=" & mdepCodPessoa
		vComm = vComm & " AND bopNroDependente=" & mdepNroDepend
		mvarCn.Execute(vComm)

		mvarRetorno = 0

		Exit Sub

Trata_Erro:
		Dim vIdErr As Short
		' Any failure is shown to the user and turned into Retorno 2; the procedure returns
		' without raising the error again.
		vIdErr = oErr.CR_ExibeErros((Err.Number), (Err.Description), 16, "Método: Exclui", 0)
		mvarRetorno = 2
	End Sub

	''' <summary>
	''' Advances the set opened by MontaSet and copies the new row into the fields. Retorno becomes
	''' 1 when no set exists or the end is passed, and the fields then keep the last row's values.
	''' On Error Resume Next lets a failing MoveNext fall through to the EOF test, and sMoveDados
	''' sets Retorno itself.
	''' </summary>
	Public Sub LeProximo()
		On Error Resume Next

		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If

		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If

		Call sMoveDados()
	End Sub

	''' <summary>
	''' Opens the recordset for the person in CodPessoa, joined with its dependent type and
	''' beneficiary type, and loads the first row. BD and TipoBanco must be set first; if either is
	''' missing, a message is shown and Retorno becomes 2.
	''' </summary>
	Public Sub MontaSet()
		On Error GoTo Trata_Erro
		Dim Comm As String
		Dim vIdErr As Short

		Comm = ""

		If mvarCn Is Nothing Then

			vIdErr = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mvarRetorno = 2
			Exit Sub

		End If

		If mvarTipoBanco = -1 Then

			vIdErr = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mvarRetorno = 2
			Exit Sub

		End If


		' The previous set is dropped before querying, so a failed query cannot leave LeProximo
		' stepping through an older result.
		mvarDset = Nothing

		Comm = "SELECT * "
		' The inner join leaves out any dependent whose depTipoDepend has no TIPO_DEPEND row. The
		' left join to TIPBENEF keeps dependents without a beneficiary type, and their
		' cadDenominacao is null.
		Comm = Comm & " FROM ((DEPENDENTE D INNER JOIN TIPO_DEPEND TD"
		Comm = Comm & "  ON D.depTipoDepend=TD.tdpTipoDepend)"
		Comm = Comm & "  LEFT JOIN TIPBENEF TB"
		Comm = Comm & "  ON D.depTipoBeneficiario=TB.cadCoddetAssunto NULL)"
		Comm = Comm & " WHERE D.depCodPessoa =%" & mdepCodPessoa
		' With mvarTotalSet False only the dependent in NroDepend is fetched. Otherwise all of the
		' person's dependents are returned, ordered by number so that LeProximo visits them in
		' ascending order.
		If Not mvarTotalSet Then
			Comm = Comm & " AND D.depNroDepend =%" & mdepNroDepend
		End If
		Comm = Comm & " ORDER BY D.depNroDepend"

		' Statements in this class mark values for oSQL.CR_Traduz: % before whole numbers, $[...]
		' around text, @ before date text and # before the Double. CR_Traduz returns False with
		' CR_MsgErro when it cannot produce CR_SQLGerado.
		With oSQL
			If .CR_Traduz(Comm, False) Then
				mvarDset = mvarCn.Execute(.CR_SQLGerado, , 0)
			Else
				vIdErr = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mvarRetorno = 2
				Exit Sub
			End If
		End With

		' An empty result gives Retorno 1 and leaves every field holding its previous value.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If

		' The optional-column checks must run before sMoveDados, which reads depDataExcAssMedDirf,
		' depIdFalecimento and depDtFalecimento only when these flags are True. Reading a column
		' the table lacks raises an ADO error, which sMoveDados turns into Retorno 2.
		If CR77Lib.f77ExisteColunaTabela("DEPENDENTE", "depDataExcAssMedDirf") Then
			bdepDataExcAssMedDirf = True
		End If

		If CR77Lib.f77ExisteColunaTabela("DEPENDENTE", "depIdFalecimento") Then
			mIdExisteDtFalecDepend = True
		End If

		' Retorno after this call comes from sMoveDados: 0 when every column was copied and 2
		' otherwise.
		Call sMoveDados()

		Exit Sub

Trata_Erro:
		vIdErr = oErr.CR_ExibeErros((Err.Number), (Err.Description), 16, "Método: MontaSet", 0)
		mvarRetorno = 2
	End Sub

	''' <summary>
	''' Proposes the next dependent number for CodPessoa as the highest existing depNroDepend plus
	''' one. Example: numbers 1, 2 and 5 give 6, and no dependents gives 1. A translation or
	''' database error returns -1. Retorno is not touched, and Salva reports a number already in use
	''' as Retorno 15.
	''' </summary>
	Public Function ProximoRegistro() As Short
		On Error GoTo Trata_Erro
		Dim vComm As String
		Dim vDset As ADODB.Recordset
		Dim vIdErr As Short
		' Função alterada para passar sentença SQL para o método "Traduz". Bug Vai & Vem
		vComm = "SELECT Max(depNroDepend) as M "
		ProximoRegistro = -1

		vComm = vComm & " FROM DEPENDENTE"
		vComm = vComm & " WHERE depCodPessoa =%" & mdepCodPessoa

		With oSQL
			If .CR_Traduz(vComm, False) Then
				vDset = mvarCn.Execute(.CR_SQLGerado, , 0)
			Else
				vIdErr = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: ProximoRegistro", 0)
				GoTo Sai_Funcao
			End If
		End With

		' MAX over no rows returns a single null row, so the null test covers a person without
		' dependents; the EOF test covers an empty result. Either way the first dependent gets
		' number 1.
		If vDset.EOF Then
			ProximoRegistro = 1
		ElseIf IsDBNull(vDset.Fields("m").Value) Then
			ProximoRegistro = 1
		Else
			ProximoRegistro = vDset.Fields("m").Value + 1
		End If

' The success path also ends here, which releases the recordset reference.
Sai_Funcao:
		vDset = Nothing
		Exit Function

Trata_Erro:
		vIdErr = oErr.CR_ExibeErros((Err.Number), (Err.Description), 16, "Método: ProximoRegistro", 0)
		ProximoRegistro = -1
		Resume Sai_Funcao
	End Function

	''' <summary>
	''' Writes the in-memory fields to DEPENDENTE. pModo 1 inserts a new row, and any other value
	''' updates the row with the same CodPessoa and NroDepend. A lookup first checks that the row's
	''' existence matches the mode; then the statement is assembled with CR_Traduz markers,
	''' translated and executed, and Retorno ends as 0, 2 or 15.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo Trata_Erro
		Dim vComm As String
		Dim vDset As ADODB.Recordset
		Dim vIdErr As Short

		' Função alterada para passar sentença SQL para o método "Traduz". Bug Vai & Vem

		vComm = "SELECT * FROM DEPENDENTE D"
		vComm = vComm & " WHERE D.depCodPessoa =%" & mdepCodPessoa
		vComm = vComm & " AND D.depNroDepend = %" & mdepNroDepend

		With oSQL
			If .CR_Traduz(vComm, False) Then
				vDset = mvarCn.Execute(.CR_SQLGerado, , 0)
			Else
				vIdErr = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mvarRetorno = 2
				GoTo Sai_Funcao
			End If
		End With

		Dim vModoBanco As Short

		' Mode and existence must agree. Inserting over an existing key stops with message 15 and
		' Retorno 15, and updating a missing key stops with message 45 and Retorno 2; in both
		' cases nothing is written. Example: pModo 1 with NroDepend 3 already stored for the
		' person returns 15.
		If vDset.EOF Then
			If pModo = 1 Then
				vModoBanco = 1
			Else
				vIdErr = oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
				mvarRetorno = 2
				GoTo Sai_Funcao
			End If
		Else
			If Not pModo = 1 Then
				vModoBanco = 0
			Else
				vIdErr = oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
				mvarRetorno = 15
				GoTo Sai_Funcao
			End If
		End If

		' These repeat the checks in MontaSet because Salva can be called without MontaSet having
		' run. The flags decide which optional columns appear in both the column list and the
		' value list.
		If CR77Lib.f77ExisteColunaTabela("DEPENDENTE", "depDataExcAssMedDirf") Then
			bdepDataExcAssMedDirf = True
		End If

		If CR77Lib.f77ExisteColunaTabela("DEPENDENTE", "depIdFalecimento") Then
			mIdExisteDtFalecDepend = True
		End If

		If vModoBanco = 1 Then

			' The column list and the VALUES list below must keep the same order and the same
			' conditions (custom ID, bdepDataExcAssMedDirf, mIdExisteDtFalecDepend); adding a
			' column means adding its value at the matching position.
			vComm = "INSERT INTO DEPENDENTE("
			vComm = vComm & " depCodPessoa,"
			vComm = vComm & " depNroDepend,"
			vComm = vComm & " depTipoDepend,"
			vComm = vComm & " depNomeDepend,"
			vComm = vComm & " depDataNascDep,"
			vComm = vComm & " depSexoDepend,"
			vComm = vComm & " depTipoBeneficiario,"
			vComm = vComm & " depBenefPenJudic,"
			vComm = vComm & " depBeneficiario,"
			vComm = vComm & " depCPFNumeroDigito,"
			vComm = vComm & " depReserva,"
			vComm = vComm & " depEstadoCivil,"
			vComm = vComm & " depEstudante,"
			vComm = vComm & " depBenefAssMedica,"
			vComm = vComm & " depNomeMae"
			If HSIS.CustomID = "CST0007" Then
				vComm = vComm & ", depIdPrevind"
			Else
				vComm = vComm & ", depIdSegVida"
				vComm = vComm & ", depPercSegVida"
			End If
			vComm = vComm & ", depCartAssistMedica, depCartAssistOdonto, depIdDep1, depIdDep2, depDataNascMae"
			vComm = vComm & ", depDINumero, depDIDtEmissao, depDIOrgaoEmissor, depDIEstado"
			vComm = vComm & ", depNroCartNacSaude, depNroDeclNascVivo, depNroRegIdentCivil"
			If bdepDataExcAssMedDirf Then vComm = vComm & ", depDataExcAssMedDirf"
			vComm = vComm & ", depESTpDepESocial,"
			vComm = vComm & " depESRICOrgaoEmissor,"
			If mIdExisteDtFalecDepend Then
				vComm = vComm & " depESRICDtExpedicao,"
				vComm = vComm & " depIdFalecimento,"
				vComm = vComm & " depDtFalecimento,"
			Else
				vComm = vComm & " depESRICDtExpedicao,"
			End If
            vComm = vComm & " depIdDep3,"
            vComm = vComm & " depESDepPrevid,"
            vComm = vComm & " depESDepPrevidPermanente,"
            vComm = vComm & " depESDepPrevidIdadeLim,"
            vComm = vComm & " depESPlanPrivSaude,"
            vComm = vComm & " depESIncapFisicaMental,"
            vComm = vComm & " depDtCasamento,"
            vComm = vComm & " depDtTutela,"
            vComm = vComm & " depDtAdocao"
            vComm = vComm & ")"
			' Each text value opens with $[ and its closing ] is written by the next append, as in
			' "],$[" on the following line. Moving, removing or conditioning a line therefore
			' means moving its bracket along with it.
			vComm = vComm & " VALUES (%" & mdepCodPessoa
			vComm = vComm & ",%" & mdepNroDepend
			vComm = vComm & ",$[" & mdepTipoDepend
			vComm = vComm & "],$[" & mdepNomeDepend
			' On insert a date goes as NULL only when its text is blank after Trim; any other text
			' is sent after the @ marker unchecked.
			If Trim(mdepDataNascDep) = "" Then
				vComm = vComm & "],NULL"
			Else
				vComm = vComm & "],@" & mdepDataNascDep
			End If
			vComm = vComm & ",$[" & mdepSexoDepend
			vComm = vComm & "],$[" & mdepTipoBeneficiario
			vComm = vComm & "],%" & mdepBenefPenJudic
			vComm = vComm & ",%" & mdepBeneficiario
			vComm = vComm & ",$[" & mdepCPFNumeroDigito
			vComm = vComm & "],$[" & mdepReserva
			vComm = vComm & "],$[" & mdepEstadoCivil
			vComm = vComm & "],%" & mdepEstudante
			vComm = vComm & ",%" & mdepBenefAssMedica
			vComm = vComm & ",$[" & mdepNomeMae & "]"
			If HSIS.CustomID = "CST0007" Then
				vComm = vComm & ",%" & mdepIdPrevind
			Else
				vComm = vComm & ",%" & mdepIdSegVida
				vComm = vComm & ",#" & mdepPercSegVida
			End If
			vComm = vComm & ",$[" & mdepCartAssistMedica & "]"
			vComm = vComm & ",$[" & mdepCartAssistOdonto & "]"
			vComm = vComm & ",%" & mdepIdDep1
			vComm = vComm & ",%" & mdepIdDep2
			If Trim(mdepDataNascMae) = "" Then
				vComm = vComm & ",NULL"
			Else
				vComm = vComm & ",@" & mdepDataNascMae
			End If
			vComm = vComm & ",$[" & mdepDINumero
			If Trim(mdepDIDtEmissao) = "" Then
				vComm = vComm & "],NULL"
			Else
				vComm = vComm & "],@" & mdepDIDtEmissao
			End If
			vComm = vComm & ",$[" & mdepDIOrgaoEmissor & "]"
			vComm = vComm & ",$[" & mdepDIEstado & "]"
			vComm = vComm & ",$[" & mdepNroCartNacSaude & "]"
			vComm = vComm & ",$[" & mdepNroDeclNascVivo & "]"
			vComm = vComm & ",$[" & mdepNroRegIdentCivil & "]"
			' The value for depDataExcAssMedDirf is added only when the column list above included
			' that column.
			If bdepDataExcAssMedDirf Then
				If Trim(mdepDataExcAssMedDirf) = "" Then
					vComm = vComm & ",NULL"
				Else
					vComm = vComm & ",@" & mdepDataExcAssMedDirf
				End If
			End If

			vComm = vComm & ",$[" & mdepESTpDepESocial & "]"
			vComm = vComm & ",$[" & mdepESRICOrgaoEmissor & "]"
			If Trim(mdepESRICDtExpedicao) = "" Then
				vComm = vComm & ",NULL"
			Else
				vComm = vComm & ",@" & mdepESRICDtExpedicao
			End If

			' depESRICDtExpedicao's value has already been added in both cases, matching the
			' column list, which names it in either branch; the two death columns follow only when
			' they exist.
			If mIdExisteDtFalecDepend Then
				vComm = vComm & ",%" & mdepIdFalecimento
				If Trim(mdepDtFalecimento) = "" Then
					vComm = vComm & ",NULL"
				Else
					vComm = vComm & ",@" & mdepDtFalecimento
				End If
			End If


			vComm = vComm & ",%" & mdepIdDep3
			vComm = vComm & ",%" & mdepESDepPrevid
			vComm = vComm & ",%" & mdepESDepPrevidPermanente
			vComm = vComm & ",%" & mdepESDepPrevidIdadeLim

			vComm = vComm & ",%" & mdepESPlanPrivSaude
			vComm = vComm & ",%" & mdepESIncapFisicaMental

			' These Object fields are trimmed through late binding; a field holding "" becomes
			' NULL.
			If Trim(mdepDtCasamento) = "" Then
				vComm = vComm & ",NULL"
			Else
				vComm = vComm & ",@" & mdepDtCasamento
			End If

			If Trim(mdepDtTutela) = "" Then
				vComm = vComm & ",NULL"
			Else
				vComm = vComm & ",@" & mdepDtTutela
			End If

			If Trim(mdepDtAdocao) = "" Then
				vComm = vComm & ",NULL"
			Else
				vComm = vComm & ",@" & mdepDtAdocao
			End If

			vComm = vComm & ")"
		Else

			' Unlike the insert, the update tests each date with VB6Methods.IsDate6, so any text
			' it rejects is written as NULL instead of being sent to the database.
			vComm = "UPDATE DEPENDENTE SET "
			vComm = vComm & "depTipoDepend =$[" & mdepTipoDepend
			vComm = vComm & "],depNomeDepend =$[" & mdepNomeDepend
			If Not VB6Methods.IsDate6(mdepDataNascDep) Then
				vComm = vComm & "],depDataNascDep = NULL"
			Else
				vComm = vComm & "],depDataNascDep = @" & mdepDataNascDep
			End If
			vComm = vComm & ",depSexoDepend =$[" & mdepSexoDepend
			vComm = vComm & "],depTipoBeneficiario =$[" & mdepTipoBeneficiario
			vComm = vComm & "],depBenefPenJudic = %" & mdepBenefPenJudic
			vComm = vComm & ",depBeneficiario = %" & mdepBeneficiario
			vComm = vComm & ",depCPFNumeroDigito =$[" & mdepCPFNumeroDigito
			vComm = vComm & "],depReserva =$[" & mdepReserva
			vComm = vComm & "],depEstadoCivil = $[" & mdepEstadoCivil
			vComm = vComm & "],depEstudante=%" & mdepEstudante
			vComm = vComm & ",depBenefAssMedica=%" & mdepBenefAssMedica
			vComm = vComm & ",depNomeMae =$[" & mdepNomeMae & "]"

			If HSIS.CustomID = "CST0007" Then
				vComm = vComm & ",depIdPrevind=%" & mdepIdPrevind
			Else
				vComm = vComm & ",depIdSegVida=%" & mdepIdSegVida
				vComm = vComm & ",depPercSegVida=#" & mdepPercSegVida
			End If

			vComm = vComm & ",depCartAssistMedica =$[" & mdepCartAssistMedica & "]"
			vComm = vComm & ",depCartAssistOdonto =$[" & mdepCartAssistOdonto & "]"
			vComm = vComm & ",depIdDep1=%" & mdepIdDep1
			vComm = vComm & ",depIdDep2=%" & mdepIdDep2
			If Not VB6Methods.IsDate6(mdepDataNascMae) Then
				vComm = vComm & ",depDataNascMae = NULL"
			Else
				vComm = vComm & ",depDataNascMae = @" & mdepDataNascMae
			End If
			vComm = vComm & ",depDINumero =$[" & mdepDINumero
			If Not VB6Methods.IsDate6(mdepDIDtEmissao) Then
				vComm = vComm & "],depDIDtEmissao = NULL"
			Else
				vComm = vComm & "],depDIDtEmissao = @" & mdepDIDtEmissao
			End If
			vComm = vComm & ",depDIOrgaoEmissor =$[" & mdepDIOrgaoEmissor
			vComm = vComm & "],depDIEstado =$[" & mdepDIEstado & "]"
			vComm = vComm & ",depNroCartNacSaude =$[" & mdepNroCartNacSaude
			vComm = vComm & "],depNroDeclNascVivo =$[" & mdepNroDeclNascVivo
			vComm = vComm & "],depNroRegIdentCivil =$[" & mdepNroRegIdentCivil & "]"
			If bdepDataExcAssMedDirf Then
				If Not VB6Methods.IsDate6(mdepDataExcAssMedDirf) Then
					vComm = vComm & ",depDataExcAssMedDirf = NULL"
				Else
					vComm = vComm & ",depDataExcAssMedDirf = @" & mdepDataExcAssMedDirf
				End If
			End If

			vComm = vComm & ",depESTpDepESocial =$[" & mdepESTpDepESocial
			vComm = vComm & "],depESRICOrgaoEmissor =$[" & mdepESRICOrgaoEmissor & "]"

			If Not VB6Methods.IsDate6(mdepESRICDtExpedicao) Then
				vComm = vComm & ",depESRICDtExpedicao = NULL"
			Else
				vComm = vComm & ",depESRICDtExpedicao = @" & mdepESRICDtExpedicao
			End If

			If mIdExisteDtFalecDepend Then
				vComm = vComm & ",depIdFalecimento=%" & mdepIdFalecimento
				If Not VB6Methods.IsDate6(mdepDtFalecimento) Then
					vComm = vComm & ",depDtFalecimento = NULL"
				Else
					vComm = vComm & ",depDtFalecimento = @" & mdepDtFalecimento
				End If
			End If

			vComm = vComm & ",depIdDep3=%" & mdepIdDep3
			vComm = vComm & ",depESDepPrevid=%" & mdepESDepPrevid
			vComm = vComm & ",depESDepPrevidPermanente=%" & mdepESDepPrevidPermanente
			vComm = vComm & ",depESDepPrevidIdadeLim=%" & mdepESDepPrevidIdadeLim
			vComm = vComm & ",depESPlanPrivSaude=%" & mdepESPlanPrivSaude
			vComm = vComm & ",depESIncapFisicaMental=%" & mdepESIncapFisicaMental

			If Not VB6Methods.IsDate6(mdepDtCasamento) Then
				vComm = vComm & ",depDtCasamento = NULL"
			Else
				vComm = vComm & ",depDtCasamento = @" & mdepDtCasamento
			End If

			If Not VB6Methods.IsDate6(mdepDtTutela) Then
				vComm = vComm & ",depDtTutela = NULL"
			Else
				vComm = vComm & ",depDtTutela = @" & mdepDtTutela
			End If

			If Not VB6Methods.IsDate6(mdepDtAdocao) Then
				vComm = vComm & ",depDtAdocao = NULL"
			Else
				vComm = vComm & ",depDtAdocao = @" & mdepDtAdocao
			End If

			' The WHERE uses the same key that the existence lookup checked at the top of the
			' method.
			vComm = vComm & " WHERE depCodPessoa = %" & mdepCodPessoa
			vComm = vComm & " AND depNroDepend = %" & mdepNroDepend
		End If

		' A translation failure stops before anything runs and gives Retorno 2; the lookup
		' recordset is still closed at Sai_Funcao.
		With oSQL
			If .CR_Traduz(vComm, False) Then
				mvarCn.Execute(.CR_SQLGerado)
			Else
				vIdErr = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mvarRetorno = 2
				GoTo Sai_Funcao
			End If
		End With

		mvarRetorno = 0

' Every exit, including the error path through Resume, passes here, so the lookup recordset is
' closed whenever it is open.
Sai_Funcao:
		If Not vDset Is Nothing Then
			If vDset.State = ADODB.ObjectStateEnum.adStateOpen Then vDset.Close()
		End If
		vDset = Nothing
		Exit Sub

Trata_Erro:
		vIdErr = oErr.CR_ExibeErros((Err.Number), (Err.Description), 16, "Método: Salva", 0)
		mvarRetorno = 2
		Resume Sai_Funcao
		Resume
	End Sub

	''' <summary>
	''' Copies the current row of mvarDset into the fields, replacing nulls with "" for text and 0
	''' for numbers. On any error it shows a message naming MoveDados and leaves Retorno 2, and the
	''' fields assigned before the error keep their new values.
	''' </summary>
	Private Sub sMoveDados()

		On Error GoTo Trata_Erro

		If IsDBNull(mvarDset("depCodPessoa").Value) Then
			mdepCodPessoa = 0
		Else
			mdepCodPessoa = mvarDset("depCodPessoa").Value
		End If

		If IsDBNull(mvarDset("depNroDepend").Value) Then
			mdepNroDepend = 0
		Else
			mdepNroDepend = mvarDset("depNroDepend").Value
		End If

		If IsDBNull(mvarDset("depTipoDepend").Value) Then
			mdepTipoDepend = ""
		Else
			mdepTipoDepend = mvarDset("depTipoDepend").Value
		End If

		If IsDBNull(mvarDset("depNomeDepend").Value) Then
			mdepNomeDepend = ""
		Else
			mdepNomeDepend = mvarDset("depNomeDepend").Value
		End If

		If IsDBNull(mvarDset("depDataNascDep").Value) Then
			mdepDataNascDep = ""
		Else
			mdepDataNascDep = mvarDset("depDataNascDep").Value
		End If

		If IsDBNull(mvarDset("depSexoDepend").Value) Then
			mdepSexoDepend = ""
		Else
			mdepSexoDepend = mvarDset("depSexoDepend").Value
		End If

		If IsDBNull(mvarDset("depTipoBeneficiario").Value) Then
			mdepTipoBeneficiario = ""
		Else
			mdepTipoBeneficiario = mvarDset("depTipoBeneficiario").Value
		End If

		If IsDBNull(mvarDset("depBenefPenJudic").Value) Then
			mdepBenefPenJudic = 0
		Else
			mdepBenefPenJudic = mvarDset("depBenefPenJudic").Value
		End If

		If IsDBNull(mvarDset("depBeneficiario").Value) Then
			mdepBeneficiario = 0
		Else
			mdepBeneficiario = mvarDset("depBeneficiario").Value
		End If

		If IsDBNull(mvarDset("depCPFNumeroDigito").Value) Then
			mdepCPFNumeroDigito = ""
		Else
			mdepCPFNumeroDigito = mvarDset("depCPFNumeroDigito").Value
		End If

		If IsDBNull(mvarDset("depReserva").Value) Then
			mdepReserva = ""
		Else
			mdepReserva = mvarDset("depReserva").Value
		End If

		If IsDBNull(mvarDset("depEstadoCivil").Value) Then
			mdepEstadoCivil = ""
		Else
			mdepEstadoCivil = mvarDset("depEstadoCivil").Value
		End If


		If IsDBNull(mvarDset("tdpDescTpDepend").Value) Then
			mdepTpDepExt = ""
		Else
			mdepTpDepExt = mvarDset("tdpDescTpDepend").Value
		End If

		If IsDBNull(mvarDset("cadDenominacao").Value) Then
			mdepTpBenExt = ""
		Else
			mdepTpBenExt = mvarDset("cadDenominacao").Value
		End If

		' Only a value exactly equal to 1 marks the type as valid; 0 or any other number gives
		' False.
		If mvarDset("tdpValidoSF").Value = 1 Then
			mdepValeSF = True
		Else
			mdepValeSF = False
		End If

		If mvarDset("tdpValidoIRRF").Value = 1 Then
			mdepValeIRRF = True
		Else
			mdepValeIRRF = False
		End If

		' 0 & value concatenates text before the conversion to Short. A null column gives "0",
		' hence 0, and a value of 21 gives "021", hence 21, so no null test is needed.
		mdepIdadeLimiteSF = 0 & mvarDset("tdpSFLimiteIdade").Value

		mdepIdadeLimiteIRRF = 0 & mvarDset("tdpIRRFLimiteIdade").Value

		mdepBenefAssMedica = 0 & mvarDset("depBenefAssMedica").Value

		mdepEstudante = 0 & mvarDset("depEstudante").Value

		If IsDBNull(mvarDset("depNomemae").Value) Then
			mdepNomeMae = ""
		Else
			mdepNomeMae = mvarDset("depNomemae").Value
		End If

		' Uses the same custom-ID test as Salva; the fields of the branch not taken keep their
		' previous values.
		If HSIS.CustomID = "CST0007" Then
			mdepIdPrevind = 0 & mvarDset("depIdPrevind").Value
		Else
			mdepIdSegVida = 0 & mvarDset("depIdSegVida").Value
			' The leading 0 & wraps both the raw value passed to CR_fFormataValor and its result,
			' so a null column still produces a numeric string before the conversion to Double.
			mdepPercSegVida = 0 & CR77Lib.oLib.CR_fFormataValor(0 & mvarDset("depPercSegVida").Value)
		End If

		If IsDBNull(mvarDset("depCartAssistMedica").Value) Then
			mdepCartAssistMedica = ""
		Else
			mdepCartAssistMedica = mvarDset("depCartAssistMedica").Value
		End If

		If IsDBNull(mvarDset("depCartAssistOdonto").Value) Then
			mdepCartAssistOdonto = ""
		Else
			mdepCartAssistOdonto = mvarDset("depCartAssistOdonto").Value
		End If

		mdepIdDep1 = 0 & mvarDset("depIdDep1").Value

		mdepIdDep2 = 0 & mvarDset("depIdDep2").Value

		If IsDBNull(mvarDset("depDataNascMae").Value) Then
			mdepDataNascMae = ""
		Else
			mdepDataNascMae = mvarDset("depDataNascMae").Value
		End If

		If IsDBNull(mvarDset("depDINumero").Value) Then
			mdepDINumero = ""
		Else
			mdepDINumero = mvarDset("depDINumero").Value
		End If

		If IsDBNull(mvarDset("depDIDtEmissao").Value) Then
			mdepDIDtEmissao = ""
		Else
			mdepDIDtEmissao = mvarDset("depDIDtEmissao").Value
		End If

		If IsDBNull(mvarDset("depDIOrgaoEmissor").Value) Then
			mdepDIOrgaoEmissor = ""
		Else
			mdepDIOrgaoEmissor = mvarDset("depDIOrgaoEmissor").Value
		End If

		If IsDBNull(mvarDset("depDIEstado").Value) Then
			mdepDIEstado = ""
		Else
			mdepDIEstado = mvarDset("depDIEstado").Value
		End If

		If IsDBNull(mvarDset("depNroCartNacSaude").Value) Then
			mdepNroCartNacSaude = ""
		Else
			mdepNroCartNacSaude = mvarDset("depNroCartNacSaude").Value
		End If

		If IsDBNull(mvarDset("depNroDeclNascVivo").Value) Then
			mdepNroDeclNascVivo = ""
		Else
			mdepNroDeclNascVivo = mvarDset("depNroDeclNascVivo").Value
		End If

		If IsDBNull(mvarDset("depNroRegIdentCivil").Value) Then
			mdepNroRegIdentCivil = ""
		Else
			mdepNroRegIdentCivil = mvarDset("depNroRegIdentCivil").Value
		End If

		' Read only when the column exists; "" & value turns a null into "", so no separate null
		' test is needed, and the same idiom serves depDtFalecimento below.
		If bdepDataExcAssMedDirf Then
			mdepDataExcAssMedDirf = "" & mvarDset("depDataExcAssMedDirf").Value
		End If

		If IsDBNull(mvarDset("depESTpDepESocial").Value) Then
			mdepESTpDepESocial = ""
		Else
			mdepESTpDepESocial = mvarDset("depESTpDepESocial").Value
		End If

		If IsDBNull(mvarDset("depESRICOrgaoEmissor").Value) Then
			mdepESRICOrgaoEmissor = ""
		Else
			mdepESRICOrgaoEmissor = mvarDset("depESRICOrgaoEmissor").Value
		End If

		If IsDBNull(mvarDset("depESRICDtExpedicao").Value) Then
			mdepESRICDtExpedicao = ""
		Else
			mdepESRICDtExpedicao = mvarDset("depESRICDtExpedicao").Value
		End If

		If mIdExisteDtFalecDepend Then
			mdepIdFalecimento = 0 & mvarDset("depIdFalecimento").Value
			mdepDtFalecimento = "" & mvarDset("depDtFalecimento").Value
		End If

        mdepIdDep3 = 0 & mvarDset("depIdDep3").Value
        mdepESDepPrevid = 0 & mvarDset("depESDepPrevid").Value
        mdepESDepPrevidPermanente = 0 & mvarDset("depESDepPrevidpermanente").Value
        mdepESDepPrevidIdadeLim = 0 & mvarDset("depESDepPrevidIdadeLim").Value

        ' Read from the TIPO_DEPEND side of the join, like the other tdp columns.
        If IsDBNull(mvarDset("tdpTipoDepDIRFESocial").Value) Then
            mtdpTipoDepDIRFESocial = ""
        Else
            mtdpTipoDepDIRFESocial = mvarDset("tdpTipoDepDIRFESocial").Value
        End If

		mdepESPlanPrivSaude = 0 & mvarDset("depESPlanPrivSaude").Value
		mdepESIncapFisicaMental = 0 & mvarDset("depESIncapFisicaMental").Value

		' A null date loads as "", which Salva treats as no date when writing it back.
		If IsDBNull(mvarDset("depDtCasamento").Value) Then
			mdepDtCasamento = ""
		Else
			mdepDtCasamento = mvarDset("depDtCasamento").Value
		End If

		If IsDBNull(mvarDset("depDtTutela").Value) Then
			mdepDtTutela = ""
		Else
			mdepDtTutela = mvarDset("depDtTutela").Value
		End If

		If IsDBNull(mvarDset("depDtAdocao").Value) Then
			mdepDtAdocao = ""
		Else
			mdepDtAdocao = mvarDset("depDtAdocao").Value
		End If

		mvarRetorno = 0
		Exit Sub

Trata_Erro:
		Dim vIdErr As Short
		vIdErr = oErr.CR_ExibeErros((Err.Number), (Err.Description), 16, "Método: MoveDados", 0)
		mvarRetorno = 2
		Exit Sub
		Resume
	End Sub

	''' <summary>
	''' Starts with no connection or set and with TipoBanco -1, the value MontaSet rejects, so BD
	''' and TipoBanco must be assigned before any load. Text fields start as "", so properties read
	''' before any load return an empty string.
	''' </summary>
	Public Sub New()


        MyBase.New()

        mvarCn = Nothing
		mvarDset = Nothing

		'
		' Inclui o valor padrao para o tipo de banco
		'
		mvarTipoBanco = -1
		mdepTipoDepend = ""
		mdepNomeDepend = ""
		mdepSexoDepend = ""
		mdepTipoBeneficiario = ""
		mdepCPFNumeroDigito = ""
		mdepReserva = ""
		mdepTpDepExt = ""
		mdepTpBenExt = ""
		mdepEstadoCivil = ""
		mdepNomeMae = ""
		mdepCartAssistMedica = ""
		mdepCartAssistOdonto = ""
		mdepDINumero = ""
		mdepDIOrgaoEmissor = ""
		mdepDIEstado = ""
		mdepNroCartNacSaude = ""
		mdepNroDeclNascVivo = ""
		mdepNroRegIdentCivil = ""
		bdepDataExcAssMedDirf = False
		mdepESTpDepESocial = ""
		mdepESRICOrgaoEmissor = ""
		mIdExisteDtFalecDepend = False
		mtdpTipoDepDIRFESocial = ""

        Class_Initialize_VB6()


    End Sub


    Private Sub Class_Initialize_VB6()
    End Sub


    ''' <summary>
    ''' Drops the reference to the open recordset and ignores any error while doing so.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        mvarDset = Nothing
    End Sub

    ''' <summary>
    ''' Runs Class_Terminate_VB6 through Dispose(False) to drop the recordset reference, then tells
    ''' the garbage collector that no finalization is needed. The connection in BD is left to the
    ''' caller.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose

        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub


    ''' <summary>
    ''' The disposing argument is not used; every call only runs Class_Terminate_VB6.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Call Class_Terminate_VB6()
    End Sub

End Class
