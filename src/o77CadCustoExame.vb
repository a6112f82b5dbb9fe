''' <summary>
''' Reads and writes the cost items of one medical exam in table SAU_EXAME_MEDICO_CUSTO, where each
''' row is keyed by P_EmpExMed, CodExameMedico and CodigoItem. Callers must set BDConexao, BDClasse,
''' P_EmpExMed and CodExameMedico first. Every data method raises 1002 without a connection, raises
''' 1020 while the database class is still -1, and filters on the two stored key parts. Each
''' statement is written with $[...], % and # markers and passed to CR77Lib.oSQL.CR_Traduz, and the
''' resulting CR_SQLGerado is what runs on the connection. Carrega fills a collection of
''' o77CustoExame that is read back through Item, Contador and CustoExames. Inclui and Edita check
''' the key with BuscaChave before writing, Proximo gives the next CodigoItem, and Soma copies the
''' total Valor into EXAME_MEDICO.
''' </summary>
Class o77CadCustoExame : Implements IDisposable

    ''' <summary>
    ''' Prefix for the error source, joined with the method name, as in "o77CadCustoExame:Carrega".
    ''' </summary>
    Const ctObj As String = "o77CadCustoExame:"
    Const ctErr As String = "MITADEX" 'para identificar erro do Visual Basic
    Dim mCodErro As Integer ' código VB do erro
    Dim mDescErro As String = ""
    Dim mTipoErro As Short

    Dim mCnx As ADODB.Connection = Nothing
    Dim mDset As ADODB.Recordset = Nothing

    Private mCustoExames As Collection
    Private mOrdemSet As Short
    ''' <summary>
    ''' Stays -1 until BDClasse is set, and each data method raises 1020 while it is -1.
    ''' </summary>
    Private mTipoBanco As Short = -1
    ''' <summary>
    ''' With mCodExameMedico, forms the part of the key shared by every query; Inclui writes these
    ''' two values, not the ones held by the object passed in.
    ''' </summary>
    Private mP_EmpExMed As String = ""
    Private mCodExameMedico As String = ""

    ''' <summary>
    ''' Every query runs on the connection given here, and the cleanup only drops the reference
    ''' without closing it.
    ''' </summary>
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal pValor As ADODB.Connection)
            mCnx = New ADODB.Connection
            mCnx = pValor
        End Set
    End Property

    Public WriteOnly Property BDClasse() As Short
        Set(ByVal pValor As Short)
            mTipoBanco = pValor
        End Set
    End Property

    Public WriteOnly Property P_EmpExMed() As String
        Set(ByVal pValor As String)
            mP_EmpExMed = pValor
        End Set
    End Property

    Public WriteOnly Property CodExameMedico() As String
        Set(ByVal pValor As String)
            mCodExameMedico = pValor
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal pValor As Short)
            mOrdemSet = pValor
        End Set
    End Property

    Public ReadOnly Property CustoExames() As Collection
        Get
            CustoExames = mCustoExames
        End Get
    End Property

    ''' <summary>
    ''' Indexes the collection filled by Carrega, which is 1-based, so Item(1) is the first row
    ''' read; the collection is Nothing when Carrega found no rows.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77CustoExame
        Get
            Item = mCustoExames.Item(pIndice)
        End Get
    End Property

    ''' <summary>
    ''' Gives 0 rather than touching the collection when Carrega has not run or found no rows.
    ''' </summary>
    Public ReadOnly Property Contador() As Short
        Get
            If mCustoExames Is Nothing Then
                Contador = 0
            Else
                Contador = mCustoExames.Count
            End If
        End Get
    End Property

    ''' <summary>
    ''' Runs a SELECT on the full three-part key and reports whether any row came back; Edita
    ''' requires True and Inclui requires False before they write.
    ''' </summary>
    Private Function BuscaChave(ByVal pCodigoItem As Short) As Boolean
        'Objetivo: Montar busca pela chave primária
        '          verificar se a chave existe na tabela
        'Retorno: TRUE = achou / FALSE = não achou

        Dim vSQL As String = ""
        Dim mDSetAuxiliar As ADODB.Recordset

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "BuscaChave", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "BuscaChave", , ctErr)
        End If

        vSQL = "SELECT *"
        vSQL = vSQL & " FROM "
        vSQL = vSQL & "SAU_EXAME_MEDICO_CUSTO"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & "P_EmpExMed = $[" & mP_EmpExMed & "]"
        vSQL = vSQL & " AND "
        vSQL = vSQL & "CodExameMedico = $[" & mCodExameMedico & "]"
        vSQL = vSQL & " AND "
        vSQL = vSQL & "CodigoItem = %" & pCodigoItem

        With CR77Lib.oSQL

            ' CR_Traduz turns the marked text into CR_SQLGerado; when it returns False, error 1019
            ' carries CR_MsgErro and the generated text.
            If .CR_Traduz(vSQL, False) Then

                mDSetAuxiliar = mCnx.Execute(.CR_SQLGerado, , 0)

            Else
                Err.Raise(1019, ctObj & "BuscaChave", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If

        End With

        ' EOF right after opening means no row matched the key.
        If mDSetAuxiliar.EOF Then
            BuscaChave = False
        Else
            BuscaChave = True
        End If

        ' Closed here so each key check leaves no open recordset on the connection.
        mDSetAuxiliar.Close()
        mDSetAuxiliar = Nothing

    End Function

    ''' <summary>
    ''' A pCodigoItem above 0 loads just that item; 0 or a negative value loads every item of the
    ''' exam, ordered by CodigoItem.
    ''' </summary>
    Public Sub Carrega(ByVal pCodigoItem As Short)

        Dim vSQL As String = ""
        Dim mRegistro As o77CustoExame

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Carrega", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Carrega", , ctErr)
        End If

        ' The previous list is dropped first, so after a query with no rows mCustoExames is
        ' Nothing and Contador gives 0.
        If Not (mCustoExames Is Nothing) Then
            mCustoExames = Nothing
        End If

        mDset = Nothing
        mDset = New ADODB.Recordset

        Err.Clear()

        vSQL = "SELECT *"
        vSQL = vSQL & " FROM "
        vSQL = vSQL & "SAU_EXAME_MEDICO_CUSTO"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & "P_EmpExMed = $[" & mP_EmpExMed & "]"
        vSQL = vSQL & " AND "
        vSQL = vSQL & "CodExameMedico = $[" & mCodExameMedico & "]"
        If pCodigoItem > 0 Then
            vSQL = vSQL & " AND "
            vSQL = vSQL & "CodigoItem = %" & pCodigoItem
        Else
            vSQL = vSQL & " ORDER BY "
            vSQL = vSQL & "P_EmpExMed ASC, CodExameMedico ASC, CodigoItem ASC"
        End If

        With CR77Lib.oSQL

            If .CR_Traduz(vSQL, False) Then

                mDset = mCnx.Execute(.CR_SQLGerado, , 0)

            Else
                Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If

        End With

        If Not mDset.EOF Then

            ' The collection is created only when at least one row exists.
            mCustoExames = New Collection

            Do While Not mDset.EOF

                mRegistro = New o77CustoExame

                ' Concatenating with "" turns a null text field into an empty string, because the
                ' & operator treats DBNull as a zero-length string.
                mRegistro.P_EmpExMed = "" & mDset.Fields("P_EmpExMed").Value
                mRegistro.CodExameMedico = "" & mDset.Fields("CodExameMedico").Value
                ' Concatenating with 0 gives a string such as "07" for CodigoItem 7, which becomes
                ' 7 on assignment; a null field yields "0", so a null number loads as zero.
                mRegistro.CodigoItem = 0 & mDset.Fields("CodigoItem").Value
                mRegistro.Descricao = "" & mDset.Fields("Descricao").Value
                mRegistro.Valor = 0 & mDset.Fields("Valor").Value

                mCustoExames.Add(mRegistro)

                'próximo
                mDset.MoveNext()

                'DoEvents
                VBLibrary.VB6Methods.DoEvents6()
            Loop

        End If

        ' The recordset is closed once the loop ends, so after that the rows live only in the
        ' collection.
        mDset.Close()
        mDset = Nothing

        Exit Sub

    End Sub

    ''' <summary>
    ''' Updates only Descricao and Valor, locating the row by the stored P_EmpExMed and
    ''' CodExameMedico plus pObjeto.CodigoItem; the other key values inside pObjeto are not used.
    ''' </summary>
    Public Sub Edita(ByVal pObjeto As o77CustoExame)

        Dim vSQL As String = ""

        'não vamos testar as cláusulas, NOT NULL e IN no VB. Vamos deixar para o SGDB

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Edita", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Edita", , ctErr)
        End If

        'testar chave primária
        If BuscaChave(pObjeto.CodigoItem) = False Then
            ' Raised before any UPDATE is built, so an item that is not found never reaches the
            ' database.
            mCodErro = 45 'Não achou
            Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
        End If

        With pObjeto

            vSQL = "UPDATE SAU_EXAME_MEDICO_CUSTO SET "
            vSQL = vSQL & "Descricao =$[" & .Descricao & "],"
            vSQL = vSQL & "Valor = #" & .Valor
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & "P_EmpExMed = $[" & mP_EmpExMed & "]"
            vSQL = vSQL & " AND "
            vSQL = vSQL & "CodExameMedico = $[" & mCodExameMedico & "]"
            vSQL = vSQL & " AND "
            vSQL = vSQL & "CodigoItem = %" & .CodigoItem

        End With

        With CR77Lib.oSQL

            If .CR_Traduz(vSQL, False) Then

                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

            Else
                Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If

        End With

        Exit Sub

    End Sub

    ''' <summary>
    ''' With pCodigoItem 0 or below, the CodigoItem filter is left out and every cost item of the
    ''' exam is deleted; with 3, only item 3 is deleted.
    ''' </summary>
    Public Sub Exclui(ByVal pCodigoItem As Short)
        Dim vSQL As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Exclui", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Exclui", , ctErr)
        End If


        vSQL = "DELETE FROM SAU_EXAME_MEDICO_CUSTO"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & "P_EmpExMed = $[" & mP_EmpExMed & "]"
        vSQL = vSQL & " AND "
        vSQL = vSQL & "CodExameMedico = $[" & mCodExameMedico & "]"
        If pCodigoItem > 0 Then
            vSQL = vSQL & " AND "
            vSQL = vSQL & "CodigoItem = %" & pCodigoItem
        End If

        With CR77Lib.oSQL

            If .CR_Traduz(vSQL, False) Then

                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

            Else
                Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If

        End With

        Exit Sub

    End Sub

    ''' <summary>
    ''' Builds the new row from the stored P_EmpExMed and CodExameMedico plus CodigoItem, Descricao
    ''' and Valor taken from pObjeto.
    ''' </summary>
    Public Sub Inclui(ByVal pObjeto As o77CustoExame)
        Dim vSQL As String = ""

        'não vamos testar as cláusulas, NOT NULL e IN no VB. Vamos deixar para o SGDB

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Inclui", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Inclui", , ctErr)
        End If

        'testar chave primária
        If BuscaChave(pObjeto.CodigoItem) = True Then
            ' Raised before the INSERT when BuscaChave already finds the same three-part key.
            mCodErro = 15 'Já esta cadastrado
            Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
        End If


        With pObjeto

            vSQL = "INSERT INTO SAU_EXAME_MEDICO_CUSTO "
            vSQL = vSQL & "("
            vSQL = vSQL & "P_EmpExMed,"
            vSQL = vSQL & "CodExameMedico,"
            vSQL = vSQL & "CodigoItem,"
            vSQL = vSQL & "Descricao,"
            vSQL = vSQL & "Valor"
            vSQL = vSQL & ")"
            vSQL = vSQL & " VALUES "
            vSQL = vSQL & "("
            vSQL = vSQL & "$[" & mP_EmpExMed & "],"
            vSQL = vSQL & "$[" & mCodExameMedico & "],"
            vSQL = vSQL & "%" & .CodigoItem & ","
            vSQL = vSQL & "$[" & .Descricao & "],"
            vSQL = vSQL & "#" & .Valor

            vSQL = vSQL & ")"

        End With

        With CR77Lib.oSQL

            If .CR_Traduz(vSQL, False) Then

                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

            Else
                Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If

        End With

        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns MAX(CodigoItem)+1 for the current exam, so items 1, 2 and 5 give 6; with no items
    ''' MAX is null and the result is 1. The result stays -1 only if the query returns no row at
    ''' all.
    ''' </summary>
    Public Function Proximo() As Short

        Dim vSQL As String = ""
        Dim mDsetAuxiliar As ADODB.Recordset

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Proximo", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Proximo", , ctErr)
        End If

        Proximo = -1

        vSQL = "SELECT MAX(CodigoItem) as M"
        vSQL = vSQL & " FROM "
        vSQL = vSQL & "SAU_EXAME_MEDICO_CUSTO"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & "P_EmpExMed = $[" & mP_EmpExMed & "]"
        vSQL = vSQL & " AND "
        vSQL = vSQL & "CodExameMedico = $[" & mCodExameMedico & "]"

        With CR77Lib.oSQL

            If .CR_Traduz(vSQL, False) Then

                mDsetAuxiliar = mCnx.Execute(.CR_SQLGerado, , 0)

            Else
                Err.Raise(1019, ctObj & "Proximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If

        End With

        'pega o sequencial por banco de dados
        If Not mDsetAuxiliar.EOF Then

            If IsDBNull(mDsetAuxiliar.Fields("M").Value) Then
                Proximo = 1
            Else
                Proximo = mDsetAuxiliar.Fields("M").Value + 1
            End If

        End If

        mDsetAuxiliar.Close()
        mDsetAuxiliar = Nothing

    End Function

    ''' <summary>
    ''' Sums Valor over the exam's items and writes that total into exmCustoExame of the matching
    ''' EXAME_MEDICO row, comparing exmCodEmpresa with the stored P_EmpExMed; the same total is
    ''' returned.
    ''' </summary>
    Public Function Soma() As Double

        Dim vSQL As String = ""
        Dim mDsetAuxiliar As ADODB.Recordset

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Proximo", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Proximo", , ctErr)
        End If

        Soma = 0

        vSQL = "SELECT SUM(Valor) as Soma"
        vSQL = vSQL & " FROM "
        vSQL = vSQL & "SAU_EXAME_MEDICO_CUSTO"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & "P_EmpExMed = $[" & mP_EmpExMed & "]"
        vSQL = vSQL & " AND "
        vSQL = vSQL & "CodExameMedico = $[" & mCodExameMedico & "]"

        With CR77Lib.oSQL

            If .CR_Traduz(vSQL, False) Then

                mDsetAuxiliar = mCnx.Execute(.CR_SQLGerado, , 0)

            Else
                Err.Raise(1019, ctObj & "Proximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If

        End With

        If Not mDsetAuxiliar.EOF Then
            ' With no items SUM is null and 0 & null gives "0", so the total is 0; with values
            ' 10.5 and 4.5 the total is 15.
            Soma = 0 & mDsetAuxiliar.Fields("Soma").Value
        End If

        'atualiza a tabela principal
        vSQL = "UPDATE EXAME_MEDICO SET "
        ' Uses the total computed just above; when the sum query returns no row, the exam is
        ' updated with 0.
        vSQL = vSQL & "exmCustoExame = #" & Soma
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & "exmCodEmpresa = $[" & mP_EmpExMed & "]"
        vSQL = vSQL & " AND "
        vSQL = vSQL & "exmCodExameMedico = $[" & mCodExameMedico & "]"

        With CR77Lib.oSQL

            If .CR_Traduz(vSQL, False) Then

                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

            Else
                Err.Raise(1019, ctObj & "Proximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If

        End With

        mDsetAuxiliar.Close()
        mDsetAuxiliar = Nothing

    End Function


    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Only drops the references to the recordset and connection; the connection passed in through
    ''' BDConexao is not closed here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()


        'libera objetos
        On Error Resume Next

        mDset = Nothing
        mCnx = Nothing

    End Sub


    Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Runs the same cleanup when the object is collected without Dispose having been called.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub

#Region "IDisposable Support"
    ''' <summary>
    ''' Ignores disposing and runs the same cleanup as the finalizer.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

    ''' <summary>
    ''' SuppressFinalize stops the finalizer from repeating the cleanup after an explicit Dispose.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
