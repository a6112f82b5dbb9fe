Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32

''' <summary>
''' Holds the key of one accident leave (person, leave start date, leave type) in write-only
''' properties, and loads, inserts, updates and deletes the matching cost rows of
''' SAU_POS_ACID_TRAB_CUSTO, where each row is further told apart by occurrence date and cost code.
''' Set BDConexao, BDClasse and the key before calling any data method; each of them raises 1002
''' without a connection and 1020 while the database type is still -1.
''' </summary>
Friend Class o77CadCustoAcidente
	Implements System.IDisposable
	''' <summary>
	''' Joined with the method name to form the Source of every raised error; ctErr goes in the
	''' HelpFile argument of Err.Raise.
	''' </summary>
	Const ctObj As String = "o77CadCustoAcidente:"
	Const ctErr As String = "MITADEX"
	
	''' <summary>
	''' Keeps the code last raised by Inclui (15, duplicate row) or Edita (45, row not found).
	''' </summary>
	Private mCodErro As Integer
	Private mDescErro As String = ""
	Private mTipoErro As Short
	
	Private mCnx As ADODB.Connection = Nothing
	Private mDset As ADODB.Recordset = Nothing
	'--- Cursors/variaveis da classe
	Private mCustoAcidentes As Collection
	Private mOrdemSet As Short
	
	''' <summary>
	''' -1 marks the database type as not yet set; this class only compares it with -1 and never
	''' reads it otherwise.
	''' </summary>
	Private mTipoBanco As Short = -1
	'--- Chave do Acidente
	Private mCodPessoa As Integer
	Private mDataInicioAfast As Date
	Private mTipoAfastamento As String = ""
	Private mDataOcorrencia As Date
	Private mCodigoCusto As String = ""
	'--------------------------------
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
		End Set
	End Property
	
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	Public WriteOnly Property CodPessoa() As Integer
		Set(ByVal Value As Integer)
			mCodPessoa = Value
		End Set
	End Property
	
	Public WriteOnly Property DataInicioAfast() As Date
		Set(ByVal Value As Date)
			mDataInicioAfast = Value
		End Set
	End Property
	
	Public WriteOnly Property TipoAfastamento() As String
		Set(ByVal Value As String)
			mTipoAfastamento = Value
		End Set
	End Property
	
	Public WriteOnly Property DataOcorrencia() As Date
		Set(ByVal Value As Date)
			mDataOcorrencia = Value
		End Set
	End Property
	
	Public WriteOnly Property CodigoCusto() As String
		Set(ByVal Value As String)
			mCodigoCusto = Value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	''' <summary>
	''' Returns the loaded collection itself, so it is Nothing when the last Carrega found no rows.
	''' </summary>
	Public ReadOnly Property CustoAcidentes() As Collection
		Get
			CustoAcidentes = mCustoAcidentes
		End Get
	End Property
	
	''' <summary>
	''' The index goes to a VB Collection, which counts from 1; this fails when nothing was loaded.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77CustoAcidente
        Get
            Item = mCustoAcidentes.Item(pIndice)
        End Get
	End Property
	
	''' <summary>
	''' Returns 0 both before any Carrega and after one that found no rows, so callers can test the
	''' count without checking for Nothing.
	''' </summary>
	Public ReadOnly Property Contador() As Short
        Get
            If mCustoAcidentes Is Nothing Then
                Contador = 0
            Else
                Contador = mCustoAcidentes.Count
            End If
        End Get
	End Property
	
	''' <summary>
	''' Returns True when a row exists for the stored leave key plus the given date and cost code.
	''' Inclui uses it to refuse duplicates and Edita to refuse missing rows. The recordset is
	''' closed before returning.
	''' </summary>
	Private Function BuscaChave(ByVal pDataOcorrencia As Date, ByVal pCodigoCusto As String) As Boolean
        Dim dSet As ADODB.Recordset = Nothing
		Dim vSql As String = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "BuscaChave", Nothing, ctErr)
		End If
		
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "BuscaChave", Nothing, ctErr)
		End If
		
		vSql = "SELECT *"
		vSql = vSql & " FROM "
		vSql = vSql & "SAU_POS_ACID_TRAB_CUSTO"
		vSql = vSql & " WHERE "
		vSql = vSql & "CodPessoa = %" & mCodPessoa
		vSql = vSql & " AND "
		vSql = vSql & "DataInicioAfast = @" & mDataInicioAfast
		vSql = vSql & " AND "
		vSql = vSql & "TipoAfastamento = $[" & mTipoAfastamento & "]"
		vSql = vSql & " AND "
		vSql = vSql & "DataOcorrencia = @" & pDataOcorrencia
		vSql = vSql & " AND "
		vSql = vSql & "CodigoCusto = $[" & pCodigoCusto & "]"
		
		' The prefixed SQL text runs only if oSQL.CR_Traduz accepts it. What executes is
		' CR_SQLGerado. On rejection, error 1019 carries CR_MsgErro and the generated text.
		With oSQL
			If .CR_Traduz(vSql) Then
				dSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "BuscaChave", .CR_MsgErro & VB.vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		If dSet.EOF Then
			BuscaChave = False
		Else
			BuscaChave = True
		End If
		
		dSet.Close()
		dSet = Nothing
	End Function
	
	''' <summary>
	''' Joins TPCUSTAC on CodigoCusto = cadCodDetAssunto to read cadDenominacao as the description.
	''' An empty pCodigoCusto loads every cost of the leave, ordered by date and then code. Any
	''' other value limits the load to that date and code, and then pDataOcorrencia is used.
	''' </summary>
	Public Sub Carrega(ByVal pDataOcorrencia As Object, ByVal pCodigoCusto As String)
        Dim vObj As o77CustoAcidente
		Dim vSql As String = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Carrega", Nothing, ctErr)
		End If
		
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Carrega", Nothing, ctErr)
		End If
		
		' The old collection is dropped first, so a load that finds nothing leaves Nothing rather
		' than stale items.
		If (mCustoAcidentes Is Nothing) = False Then
			mCustoAcidentes = Nothing
		End If
		
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		Err.Clear()
		vSql = "SELECT *"
		vSql = vSql & " FROM "
		vSql = vSql & "SAU_POS_ACID_TRAB_CUSTO, TPCUSTAC"
		vSql = vSql & " WHERE "
		vSql = vSql & "CodPessoa = %" & mCodPessoa
		vSql = vSql & " AND "
		vSql = vSql & "DataInicioAfast = @" & mDataInicioAfast
		vSql = vSql & " AND "
		vSql = vSql & "TipoAfastamento = $[" & mTipoAfastamento & "]"
		vSql = vSql & " AND "
		vSql = vSql & "CodigoCusto = cadCodDetAssunto"
		If pCodigoCusto <> "" Then
			vSql = vSql & " AND "
			vSql = vSql & "DataOcorrencia = @" & pDataOcorrencia
			vSql = vSql & " AND "
			vSql = vSql & "CodigoCusto = $[" & pCodigoCusto & "]"
		Else
			vSql = vSql & " ORDER BY "
			vSql = vSql & "DataOcorrencia ASC, CodigoCusto ASC"
		End If
		
		With oSQL
			If .CR_Traduz(vSql) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & VB.vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		If mDset.EOF = False Then
			mCustoAcidentes = New Collection
			Do While mDset.EOF = False
                vObj = New o77CustoAcidente
                
                ' Prefixing 0 or "" turns a Null field into "0" or "" instead of failing. A value
                ' of 250 becomes "0250", which still reads as 250 when it is converted to a number
                ' under Option Strict Off.
                vObj.CodPessoa = 0 & mDset.Fields("CodPessoa").Value
                vObj.DataInicioAfast = "" & mDset.Fields("DataInicioAfast").Value
                vObj.TipoAfastamento = "" & mDset.Fields("TipoAfastamento").Value
                vObj.DataOcorrencia = "" & mDset.Fields("DataOcorrencia").Value
                vObj.CodigoCusto = "" & mDset.Fields("CodigoCusto").Value
                vObj.DescrCusto = "" & mDset.Fields("cadDenominacao").Value
                vObj.ValorCusto = 0 & mDset.Fields("ValorCusto").Value
                
                mCustoAcidentes.Add(vObj)
                
                mDset.MoveNext()
                
                VBLibrary.VB6Methods.DoEvents6()
            Loop 
        End If
		
		' Runs whether or not any row was read, so the recordset is always closed after the query.
		mDset.Close()
		mDset = Nothing
	End Sub
	
	''' <summary>
	''' Updates only ValorCusto. The person, leave start and leave type in the WHERE clause come
	''' from this class's stored key, not from pObjeto; only its date and cost code are taken. If no
	''' such row exists, code 45 is raised before anything is written.
	''' </summary>
	Public Sub Edita(ByVal pObjeto As o77CustoAcidente)
		Dim vSql As String = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Edita", Nothing, ctErr)
		End If
		
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Edita", Nothing, ctErr)
		End If
		
        ' CDate raises if the object's DataOcorrencia cannot be read as a date, before any SQL is
        ' built.
        If Not BuscaChave(CDate(pObjeto.DataOcorrencia), pObjeto.CodigoCusto) Then
            mCodErro = 45
            Err.Raise(mCodErro, ctObj & "Edita", Nothing, ctErr)
        End If
        With pObjeto
            vSql = "UPDATE SAU_POS_ACID_TRAB_CUSTO SET "
            vSql = vSql & "ValorCusto = #" & .ValorCusto
            vSql = vSql & " WHERE "
            vSql = vSql & "CodPessoa = %" & mCodPessoa
            vSql = vSql & " AND "
            vSql = vSql & "DataInicioAfast = @" & mDataInicioAfast
            vSql = vSql & " AND "
            vSql = vSql & "TipoAfastamento = $[" & mTipoAfastamento & "]"
            vSql = vSql & " AND "
            vSql = vSql & "DataOcorrencia = @" & .DataOcorrencia
            vSql = vSql & " AND "
            vSql = vSql & "CodigoCusto = $[" & .CodigoCusto & "]"
        End With

        With oSQL
            If .CR_Traduz(vSql) Then
                mCnx.Execute(.CR_SQLGerado, , -1)
            Else
                Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & VB.vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With
	End Sub
	
	''' <summary>
	''' Deletes without checking that the row exists, so a missing key removes nothing and raises no
	''' error here.
	''' </summary>
	Public Sub Exclui(ByVal pDataOcorrencia As Date, ByVal pCodigoCusto As String)
		Dim vSql As String = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Exclui", Nothing, ctErr)
		End If
		
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Exclui", Nothing, ctErr)
		End If
		
		vSql = "DELETE FROM SAU_POS_ACID_TRAB_CUSTO"
		vSql = vSql & " WHERE "
		vSql = vSql & "CodPessoa = %" & mCodPessoa
		vSql = vSql & " AND "
		vSql = vSql & "DataInicioAfast = @" & mDataInicioAfast
		vSql = vSql & " AND "
		vSql = vSql & "TipoAfastamento = $[" & mTipoAfastamento & "]"
		vSql = vSql & " AND "
		vSql = vSql & "DataOcorrencia = @" & pDataOcorrencia
		vSql = vSql & " AND "
		vSql = vSql & "CodigoCusto = $[" & pCodigoCusto & "]"
		
		With oSQL
			If .CR_Traduz(vSql) Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & VB.vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
	End Sub
	
	''' <summary>
	''' Inserts one row built from the stored leave key plus the object's date, cost code and value.
	''' Code 15 is raised first if that key already exists. mCustoAcidentes is not updated, so call
	''' Carrega again to see the new row.
	''' </summary>
	Public Sub Inclui(ByVal pObjeto As o77CustoAcidente)
		Dim vSql As String = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Inclui", Nothing, ctErr)
		End If
		
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Inclui", Nothing, ctErr)
		End If
		
		If BuscaChave(CDate(pObjeto.DataOcorrencia), pObjeto.CodigoCusto) Then
			mCodErro = 15
			Err.Raise(mCodErro, ctObj & "Inclui", Nothing, ctErr)
		End If
		With pObjeto
			vSql = "INSERT INTO SAU_POS_ACID_TRAB_CUSTO "
			vSql = vSql & "("
			vSql = vSql & "CodPessoa,"
			vSql = vSql & "DataInicioAfast,"
			vSql = vSql & "TipoAfastamento,"
			vSql = vSql & "DataOcorrencia,"
			vSql = vSql & "CodigoCusto,"
			vSql = vSql & "ValorCusto"
			vSql = vSql & ")"
			vSql = vSql & " VALUES "
			vSql = vSql & "("
			vSql = vSql & "%" & mCodPessoa & ","
			vSql = vSql & "@" & mDataInicioAfast & ","
			vSql = vSql & "$[" & mTipoAfastamento & "],"
			vSql = vSql & "@" & .DataOcorrencia & ","
			vSql = vSql & "$[" & .CodigoCusto & "],"
			vSql = vSql & "#" & .ValorCusto
			vSql = vSql & ")"
		End With
		
		With oSQL
			If .CR_Traduz(vSql) Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & VB.vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Only releases references. On Error Resume Next keeps cleanup from raising during Dispose.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		mDset = Nothing
		mCnx = Nothing
	End Sub
	
	''' <summary>
	''' Runs the empty initialize routine; the collection is not created here but by Carrega.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	
    ''' <summary>
    ''' Dispose(True) runs the same cleanup whatever the flag. SuppressFinalize then stops the
    ''' garbage collector from finalizing the object again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
