Option Strict Off
Option Explicit On

Imports ADODB
''' <summary>
''' Loads and maintains the cost items of one person's medical exam in
''' SAU_EXAME_MEDICO_CUSTO_PESSOA, through an ADODB connection that the caller supplies. The caller
''' sets BDConexao, BDClasse and the four key parts (P_EmpExMed, CodExameMedico, CodPessoa,
''' DataExame), then calls the data methods. Each method builds SQL text with marker prefixes,
''' passes it to oSQL.CR_Traduz, and runs the resulting CR_SQLGerado on the connection. Carrega
''' fills a Collection of o77CustoExamePessoa objects, read through CustoExamePessoas, Item and
''' Contador. BuscaChave guards Inclui and Edita, Inicializa copies the exam's cost items, Proximo
''' gives the next item number and Soma writes the total into EXAME_MEDICO_PESSOA.
''' </summary>
Friend Class o77CadCustoExamePessoa
	Implements IDisposable
	
	'---------------------------------------------------------------------------------------
	' o77CadCustoExamePessoa
	' ***********************************
	' Arquivo .CLS       : o77CadCustoExamePessoa.CLS
	' Classe             : o77CadCustoExamePessoa
	' Objetivo           : Atributos e Métodos da Classe de Custo da Consulta (EXAME_MEDICO_PESSOA)
	'---------------------------------------------------------------------------------------
	
	Const ctObj As String = "o77CadCustoExamePessoa:" 
	''' <summary>
	''' Every Err.Raise in the class passes this as its fourth argument (HelpFile), and passes ctObj
	''' plus the method name as Source.
	''' </summary>
	Const ctErr As String = "MITADEX"
    ''' <summary>
    ''' Holds the number raised by Edita (45, row missing) and Inclui (15, row already present)
    ''' before it is passed to Err.Raise.
    ''' </summary>
    Private mCodErro As Integer
    Private mDescErro As String
    Private mTipoErro As Short
    
    ''' <summary>
    ''' mCnx is shared by every query method, and mDset is used only inside Carrega, which creates,
    ''' fills from and closes it on each call.
    ''' </summary>
    Private mCnx As ADODB.Connection
    Private mDset As ADODB.Recordset
	
	'-- Objetos Declarados Localmente à Classe.
    Private mCustoExamePessoas As Collection
	
	'-- Propriedades para armazenar valores que podem ser
	'-- parâmetros opcionais na maioria dos métodos desta classe.
	
	Private mOrdemSet As Short
	''' <summary>
	''' New sets this to -1, and every data method raises error 1020 while it is still -1, so
	''' BDClasse must be set before any data call.
	''' </summary>
	Private mTipoBanco As Short
	
	'-- Propriedades da chave primária.
    Private mP_EmpExMed As String
    ''' <summary>
    ''' With mP_EmpExMed, these fields form the fixed part of the key in every WHERE clause and
    ''' INSERT. Only CodigoItem is given per call. Unset, they stay "" or 0 and the queries simply
    ''' match nothing.
    ''' </summary>
    Private mCodExameMedico As String
    Private mCodPessoa As Integer
    Private mDataExame As String
	'--------------------------------------------------
	' Propriedades que passam Chave Primária
	'--------------------------------------------------
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnx = New ADODB.Connection
            ' The caller's connection is kept by reference, and no code in this class opens or
            ' closes it, so it must already be open when the data methods run.
            mCnx = Value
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
	
    Public WriteOnly Property P_EmpExMed() As String
        Set(ByVal Value As String)
            mP_EmpExMed = Value
        End Set
    End Property
	
	
    Public WriteOnly Property CodExameMedico() As String
        Set(ByVal Value As String)
            mCodExameMedico = Value
        End Set
    End Property
	
	
	Public WriteOnly Property CodPessoa() As Integer
		Set(ByVal Value As Integer)
			mCodPessoa = Value
		End Set
	End Property
	
	
    Public WriteOnly Property DataExame() As String
        Set(ByVal Value As String)
            mDataExame = Value
        End Set
    End Property
	
	'----------------------------------------------------------------
	' Exposição de propriedades de controle da Classe
	'----------------------------------------------------------------
    Public ReadOnly Property CustoExamePessoas() As Collection
        Get
            CustoExamePessoas = mCustoExamePessoas
        End Get
    End Property
	
    Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77CustoExamePessoa
        Get
            ' The index goes straight to the VB Collection, which is 1-based. Carrega leaves the
            ' collection as Nothing when no row matched, so check CustoExamePessoas before using
            ' Item.
            Item = mCustoExamePessoas.Item(pIndice)
        End Get
    End Property
	
	
	Public ReadOnly Property Contador() As Short
		Get
			' Like Item, this reads from the collection, so it needs a Carrega that found at least
			' one row, because otherwise mCustoExamePessoas is Nothing.
			Contador = mCustoExamePessoas.Count
		End Get
	End Property
	
	'====================================================================
	' BuscaChave
	'--------------------------------------------------------------------
	' Método Privado
	'--------------------------------------------------------------------
    Private Function BuscaChave(ByVal pCodigoItem As Short) As Boolean
        ' BuscaChave reports whether a row exists for the current four-part key, narrowed to one
        ' CodigoItem when the argument is positive. Edita requires True and Inclui requires False.
        Dim rsTMP As ADODB.Recordset
        Dim Sql As String
        Sql = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "BuscaChave", , ctErr)
		End If
		
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "BuscaChave", , ctErr)
		End If
		
		
		Sql = "SELECT *"
		Sql = Sql & " FROM "
        Sql = Sql & "SAU_EXAME_MEDICO_CUSTO_PESSOA"
		Sql = Sql & " WHERE "
		' The $[ ], % and @ markers stay in the text for oSQL.CR_Traduz, which produces the
		' statement actually executed. Values are concatenated as text, not passed as parameters.
		Sql = Sql & "P_EmpExMed = $[" & CStr(mP_EmpExMed) & "]"
		Sql = Sql & " AND "
		Sql = Sql & "CodExameMedico = $[" & mCodExameMedico & "]"
		Sql = Sql & " AND "
        Sql = Sql & "CodPessoa = %" & mCodPessoa
        Sql = Sql & " AND "
        Sql = Sql & "DataExame = @" & mDataExame
        ' With 0 or a negative number, the item filter is left out. For example, BuscaChave(0)
        ' returns True if the person has any item for this exam and date.
        If (pCodigoItem > 0) Then
            Sql = Sql & " AND "
            Sql = Sql & "CodigoItem = %" & CStr(pCodigoItem)
        End If
		
		With oSQL
			' This is the same pattern as every query: when CR_Traduz returns True, the generated
			' text runs; otherwise error 1019 is raised with CR_MsgErro and the generated text as
			' its description.
			If .CR_Traduz(Sql, False) Then
                rsTMP = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "BuscaChave", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
		End With
		
        ' Only the presence of a first row matters, and the recordset is closed right after.
        If rsTMP.EOF Then
            BuscaChave = False
        Else
            BuscaChave = True
        End If
		
		rsTMP.Close()
		rsTMP = Nothing
	End Function
	
	'====================================================================
	' Carrega rotina padrão de carga de classe para um objeto Collection
	'--------------------------------------------------------------------
    Public Sub Carrega(ByVal pCodigoItem As Short)

        ' Declaração de Variáveis
        Dim objCustoExamePessoa As o77CustoExamePessoa
        ' Carrega rebuilds the item collection from the database, joining each item to its
        ' SAU_EXAME_MEDICO_CUSTO row to get Descricao. A positive pCodigoItem loads just that
        ' item, and 0 loads all items in key order.
        Dim Sql As String
        Sql = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Carrega", , ctErr)
		End If
		
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Carrega", , ctErr)
		End If
		
		' The old collection is dropped before the query, so after a call with no matching rows
		' the collection is Nothing rather than keeping stale items.
		If Not mCustoExamePessoas Is Nothing Then
            mCustoExamePessoas = Nothing
        End If

        mDset = Nothing
        mDset = New Recordset

        ' ---> Monta SQL Instrução.
        Err.Clear()
		
        Sql = "SELECT SAU_EXAME_MEDICO_CUSTO_PESSOA.*, Descricao"
		Sql = Sql & " FROM "
        Sql = Sql & "("
        ' Because this is an inner join, a person item with no matching cost row (same CodigoItem,
        ' CodExameMedico and P_EmpExMed) is not loaded at all.
        Sql = Sql & "SAU_EXAME_MEDICO_CUSTO_PESSOA INNER JOIN SAU_EXAME_MEDICO_CUSTO ON "
        Sql = Sql & "SAU_EXAME_MEDICO_CUSTO_PESSOA.CodigoItem = SAU_EXAME_MEDICO_CUSTO.CodigoItem"
		Sql = Sql & " AND "
        Sql = Sql & "SAU_EXAME_MEDICO_CUSTO_PESSOA.CodExameMedico = SAU_EXAME_MEDICO_CUSTO.CodExameMedico"
		Sql = Sql & " AND "
        Sql = Sql & "SAU_EXAME_MEDICO_CUSTO_PESSOA.P_EmpExMed = SAU_EXAME_MEDICO_CUSTO.P_EmpExMed"
        Sql = Sql & ") "
        Sql = Sql & " WHERE "
        Sql = Sql & "SAU_EXAME_MEDICO_CUSTO_PESSOA.P_EmpExMed = $[" & CStr(mP_EmpExMed) & "]"
		Sql = Sql & " AND "
        Sql = Sql & "SAU_EXAME_MEDICO_CUSTO_PESSOA.CodExameMedico = $[" & mCodExameMedico & "]"
        Sql = Sql & " AND "
        Sql = Sql & "SAU_EXAME_MEDICO_CUSTO_PESSOA.CodPessoa = %" & mCodPessoa
        Sql = Sql & " AND "
        Sql = Sql & "SAU_EXAME_MEDICO_CUSTO_PESSOA.DataExame = @" & mDataExame

        ' Monta a clausula da ordenação do result set.
        If (pCodigoItem > 0) Then
            Sql = Sql & " AND "
            Sql = Sql & "SAU_EXAME_MEDICO_CUSTO_PESSOA.CodigoItem = %" & CStr(pCodigoItem)
        Else
            ' Ordering is added only when all items are loaded, because the single-item filter
            ' above takes the place of the ORDER BY.
            Sql = Sql & " ORDER BY "
            Sql = Sql & "SAU_EXAME_MEDICO_CUSTO_PESSOA.P_EmpExMed ASC, " & _
                        "SAU_EXAME_MEDICO_CUSTO_PESSOA.CodExameMedico ASC, " & _
                        "SAU_EXAME_MEDICO_CUSTO_PESSOA.CodigoItem ASC"

        End If
		
        ' ---> Prepara objeto recordset e sql's para iteração.
		
        With oSQL
            If .CR_Traduz(Sql, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With
        
        ' ---> Alimenta a collection de objetos.
        If Not mDset.EOF Then
            ' The collection is created only when at least one row came back, so the empty case
            ' stays Nothing.
            mCustoExamePessoas = New Collection
            Do While Not mDset.EOF()
                objCustoExamePessoa = New o77CustoExamePessoa
                objCustoExamePessoa.P_EmpExMed = "" & mDset.Fields("P_EmpExMed").Value
                objCustoExamePessoa.CodExameMedico = "" & mDset.Fields("CodExameMedico").Value
                ' Concatenating with 0 turns a DBNull into "0" and a value into text that Option
                ' Strict Off converts back. For example, CodPessoa 7 gives "07", which becomes 7,
                ' and NULL gives "0", which becomes 0.
                objCustoExamePessoa.CodPessoa = 0 & mDset.Fields("CodPessoa").Value
                objCustoExamePessoa.DataExame = "" & mDset.Fields("DataExame").Value
                objCustoExamePessoa.CodigoItem = 0 & mDset.Fields("CodigoItem").Value
                objCustoExamePessoa.Descricao = "" & mDset.Fields("Descricao").Value
                objCustoExamePessoa.Valor = 0 & mDset.Fields("Valor").Value
                mCustoExamePessoas.Add(objCustoExamePessoa)
                mDset.MoveNext()
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End If
        ' The recordset is closed and released here, so mDset holds nothing between calls.
        mDset.Close()
        mDset = Nothing

    End Sub
	
	'====================================================================
	' Edita
	'--------------------------------------------------------------------
	' Entrada: pObjeto com os dados para edição
	'--------------------------------------------------------------------
    Public Sub Edita(ByVal pObjeto As o77CustoExamePessoa)
        ' Edita writes only Valor from pObjeto. The row is found by the class's four key fields
        ' plus pObjeto.CodigoItem, so the key values held inside pObjeto are ignored.
        Dim Sql As String
        Sql = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Edita", , ctErr)
		End If
		
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Edita", , ctErr)
		End If
		
		' The row must already exist, and otherwise error 45 is raised before any UPDATE is sent.
		If Not BuscaChave(pObjeto.CodigoItem) Then
			mCodErro = 45
			Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
		End If
		
		
		With pObjeto
            Sql = "UPDATE SAU_EXAME_MEDICO_CUSTO_PESSOA SET "
			' Valor is the only column changed, and the # marker is left to CR_Traduz like the
			' other markers.
			Sql = Sql & "Valor = #" & .Valor
			
			Sql = Sql & " WHERE "
			Sql = Sql & "P_EmpExMed = $[" & CStr(mP_EmpExMed) & "]"
			Sql = Sql & " AND "
            Sql = Sql & "CodExameMedico = $[" & mCodExameMedico & "]"
            Sql = Sql & " AND "
            Sql = Sql & "CodPessoa = %" & mCodPessoa
            Sql = Sql & " AND "
            Sql = Sql & "DataExame = @" & mDataExame
            Sql = Sql & " AND "
            Sql = Sql & "CodigoItem = %" & CStr(.CodigoItem)
            
		End With
		
        With oSQL

            If .CR_Traduz(Sql, False) Then
                mCnx.Execute(.CR_SQLGerado, , -1)
            Else
                Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub

    Public Sub Exclui(ByVal pCodigoItem As Short)
        ' Exclui deletes by the class key fields. A positive pCodigoItem removes that one item,
        ' while 0 or less removes every item of this person's exam on this date.
        Dim Sql As String
        Sql = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Exclui", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Exclui", , ctErr)
        End If


        Sql = "DELETE FROM SAU_EXAME_MEDICO_CUSTO_PESSOA"
        Sql = Sql & " WHERE "
        Sql = Sql & "P_EmpExMed = $[" & CStr(mP_EmpExMed) & "]"
        Sql = Sql & " AND "
        Sql = Sql & "CodExameMedico = $[" & mCodExameMedico & "]"
        Sql = Sql & " AND "
        Sql = Sql & "CodPessoa = %" & mCodPessoa
        Sql = Sql & " AND "
        Sql = Sql & "DataExame = @" & mDataExame
        ' For example, Exclui(3) deletes only item 3, while Exclui(0) clears the whole set, as
        ' Inicializa may need before it copies the items again.
        If (pCodigoItem > 0) Then
            Sql = Sql & " AND "
            Sql = Sql & "CodigoItem = %" & CStr(pCodigoItem)
        End If

        With oSQL
            If .CR_Traduz(Sql, False) Then
                mCnx.Execute(.CR_SQLGerado, , -1)
            Else
                Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub
    '====================================================================
    ' Inclui
    '--------------------------------------------------------------------
    ' Entrada: pObjeto com os dados para Inclusão
    '--------------------------------------------------------------------
    Public Sub Inclui(ByVal pObjeto As o77CustoExamePessoa)
        ' Inclui inserts one item using the class's four key fields together with pObjeto's
        ' CodigoItem and Valor. Proximo can supply a free CodigoItem beforehand.
        Dim Sql As String
        Sql = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Inclui", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Inclui", , ctErr)
        End If

        ' Error 15 is raised if the key already exists. A CodigoItem of 0 makes BuscaChave test
        ' the whole set, so the insert is refused whenever the person already has any item.
        If BuscaChave(pObjeto.CodigoItem) Then
            mCodErro = 15
            Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
        End If

        With pObjeto

            Sql = "INSERT INTO SAU_EXAME_MEDICO_CUSTO_PESSOA "
            Sql = Sql & "("
            Sql = Sql & "P_EmpExMed,"
            Sql = Sql & "CodExameMedico,"
            Sql = Sql & "CodPessoa,"
            Sql = Sql & "DataExame,"
            Sql = Sql & "CodigoItem,"
            Sql = Sql & "Valor"
            Sql = Sql & ")"

            Sql = Sql & " VALUES "
            Sql = Sql & "("
            ' The first four values come from the class fields, not from pObjeto, in the same
            ' column order as the list above.
            Sql = Sql & "$[" & CStr(mP_EmpExMed) & "],"
            Sql = Sql & "$[" & CStr(mCodExameMedico) & "],"
            Sql = Sql & "%" & CStr(mCodPessoa) & ","
            Sql = Sql & "@" & CStr(mDataExame) & ","
            Sql = Sql & "%" & CStr(.CodigoItem) & ","
            Sql = Sql & "#" & CStr(.Valor)
            Sql = Sql & ")"
        End With

        With oSQL
            If .CR_Traduz(Sql, False) Then
                mCnx.Execute(.CR_SQLGerado, , -1)
            Else
                Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With
    End Sub

    '==================================================================================
    ' Inicializa
    '==================================================================================
    Public Sub Inicializa()
        ' Inicializa copies every cost item defined for this exam (same P_EmpExMed and
        ' CodExameMedico) into the person's item table, with each item's Valor. Under On Error
        ' Resume Next, a failing step sets Err and execution moves on.
        On Error Resume Next
        Dim rsTmp As ADODB.Recordset
        Dim Sql As String
        Sql = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Inclui", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Inclui", , ctErr)
        End If

        ' The source rows are read in CodigoItem order, so the inserts are sent in that same
        ' order.
        Sql = "SELECT CodigoItem, Valor"
        Sql = Sql & " FROM "
        Sql = Sql & "SAU_EXAME_MEDICO_CUSTO"
        Sql = Sql & " WHERE "
        Sql = Sql & "P_EmpExMed = $[" & CStr(mP_EmpExMed) & "]"
        Sql = Sql & " AND "
        Sql = Sql & "CodExameMedico = $[" & mCodExameMedico & "]"
        Sql = Sql & " ORDER BY "
        Sql = Sql & "CodigoItem ASC"

        With oSQL
            If .CR_Traduz(Sql, False) Then
                rsTmp = mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With
        ' With Resume Next active, a SELECT that produced no recordset leaves rsTmp as Nothing,
        ' and this check ends the method before the loop.
        If rsTmp Is Nothing Then Exit Sub

        Do While Not rsTmp.EOF
            Sql = "INSERT INTO SAU_EXAME_MEDICO_CUSTO_PESSOA "
            Sql = Sql & "("
            Sql = Sql & "P_EmpExMed,"
            Sql = Sql & "CodExameMedico,"
            Sql = Sql & "CodPessoa,"
            Sql = Sql & "DataExame,"
            Sql = Sql & "CodigoItem,"
            Sql = Sql & "Valor"
            Sql = Sql & ")"

            Sql = Sql & " VALUES "
            Sql = Sql & "("
            Sql = Sql & "$[" & CStr(mP_EmpExMed) & "],"
            Sql = Sql & "$[" & CStr(mCodExameMedico) & "],"
            Sql = Sql & "%" & CStr(mCodPessoa) & ","
            Sql = Sql & "@" & CStr(mDataExame) & ","
            ' CodigoItem and Valor come from the current source row, while the rest of the key
            ' comes from the class fields. No BuscaChave check is made before each insert.
            Sql = Sql & "%" & CStr(rsTmp.Fields("CodigoItem").Value) & ","
            Sql = Sql & "#" & CStr(rsTmp.Fields("Valor").Value)
            Sql = Sql & ")"

            With oSQL
                If .CR_Traduz(Sql, False) Then
                    mCnx.Execute(.CR_SQLGerado, , 1)
                Else
                    Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
                End If
            End With
            rsTmp.MoveNext()
        Loop
        rsTmp.Close()
        rsTmp = Nothing
    End Sub


    '=========================================================
    ' Proximo
    '---------------------------------------------------------
    ' Finalidade: calcula o próximo item de Exame Médico para
    '       o Paciente em questão.
    '---------------------------------------------------------
    Public Function Proximo() As Short
        ' Proximo returns the next free CodigoItem for the current four-part key, read from the
        ' highest number already stored.
        Dim rsLoc As ADODB.Recordset
        Dim Sql As String
        Sql = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Proximo", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Proximo", , ctErr)
        End If

        ' The result stays -1 only if the query returns no row at all.
        Proximo = -1

        Sql = "SELECT MAX(CodigoItem) as M"
        Sql = Sql & " FROM "
        Sql = Sql & "SAU_EXAME_MEDICO_CUSTO_PESSOA"
        Sql = Sql & " WHERE "
        Sql = Sql & "P_EmpExMed = $[" & CStr(mP_EmpExMed) & "]"
        Sql = Sql & " AND "
        Sql = Sql & "CodExameMedico = $[" & mCodExameMedico & "]"
        Sql = Sql & " AND "
        Sql = Sql & "CodPessoa = %" & mCodPessoa
        Sql = Sql & " AND "
        Sql = Sql & "DataExame = @" & mDataExame

        With oSQL
            If .CR_Traduz(Sql, False) Then
                rsLoc = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Proximo", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With

        ' MAX over no rows gives NULL, so the first item gets 1. Otherwise the maximum plus one is
        ' returned, so with items 1, 2 and 5 the result is 6.
        If Not rsLoc.EOF Then
            If IsDBNull(rsLoc.Fields("M").Value) Then
                Proximo = 1
            Else
                Proximo = rsLoc.Fields("M").Value + 1
            End If
        End If
        rsLoc.Close()
        rsLoc = Nothing

    End Function

    '=========================================================
    ' Soma
    '---------------------------------------------------------
    ' Finalidade: Soma todos os itens da tabela e atualiza a
    '       tabela EXAME_MEDICO_PESSOA.
    '---------------------------------------------------------
    Public Function Soma() As Double
        ' Soma adds up Valor over the person's items for this exam and date, stores the total in
        ' EXAME_MEDICO_PESSOA.expCustoExame and returns it. No other method here updates that
        ' column, so call Soma after changing items.
        Dim rsLoc As ADODB.Recordset
        Dim Sql As String
        Sql = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Proximo", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Proximo", , ctErr)
        End If

        Soma = 0

        Sql = "SELECT SUM(Valor) as Soma"
        Sql = Sql & " FROM "
        Sql = Sql & "SAU_EXAME_MEDICO_CUSTO_PESSOA"
        Sql = Sql & " WHERE "
        Sql = Sql & "P_EmpExMed = $[" & CStr(mP_EmpExMed) & "]"
        Sql = Sql & " AND "
        Sql = Sql & "CodExameMedico = $[" & mCodExameMedico & "]"
        Sql = Sql & " AND "
        Sql = Sql & "CodPessoa = %" & mCodPessoa
        Sql = Sql & " AND "
        Sql = Sql & "DataExame = @" & mDataExame

        With oSQL
            If .CR_Traduz(Sql, False) Then
                rsLoc = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Proximo", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With

        If Not rsLoc.EOF Then
            ' SUM over no rows is NULL, and 0 & NULL gives "0", so an empty set writes and returns
            ' 0. A sum of 150 gives "0150", which becomes 150.
            Soma = 0 & rsLoc.Fields("Soma").Value
        End If
        rsLoc.Close()

        ' The header row is matched by person, exam and date only, and P_EmpExMed is not part of
        ' this WHERE clause.
        Sql = "UPDATE EXAME_MEDICO_PESSOA SET "
        Sql = Sql & "expCustoExame = #" & Soma
        Sql = Sql & " WHERE "
        Sql = Sql & "expCodPessoa = %" & mCodPessoa
        Sql = Sql & " AND "
        Sql = Sql & "expCodExameMedico = $[" & mCodExameMedico & "]"
        Sql = Sql & " AND "
        Sql = Sql & "expDataExame = @" & mDataExame

        With oSQL
            If .CR_Traduz(Sql, False) Then
                mCnx.Execute(.CR_SQLGerado, , -1)
            Else
                Err.Raise(1019, ctObj & "Proximo", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With

        rsLoc = Nothing

    End Function
    '==========================================================
    '= Métodos de Inicialização e Terminação da Classe
    '==========================================================
	
	Private Sub Class_Initialize_VB6()
		' ---> Aqui estão o instrução para serem inicializada
	End Sub
	
	Private Sub Class_Terminate_VB6()
		' Only the references are released, and Dispose reaches this routine through
		' Dispose(Boolean).
		On Error Resume Next
		mDset = Nothing
		mCnx = Nothing
	End Sub
	
	Public Sub New()
        mDescErro = ""
        mCnx = Nothing
        mDset = Nothing
		
		' -1 marks the database type as unset, which makes the data methods raise error 1020 until
		' BDClasse is assigned.
		mTipoBanco = - 1
		mP_EmpExMed = ""
		mCodExameMedico = ""
		mDataExame = ""
		Class_Initialize_VB6()
	End Sub

	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		' Dispose runs the termination routine and then calls GC.SuppressFinalize(Me).
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	' IDisposable
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
