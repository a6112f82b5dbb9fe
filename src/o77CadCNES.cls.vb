''' <summary>
''' Maps one row of the CAD_CNES table onto string fields plus a Short flag, and reads, checks,
''' inserts, updates and deletes that row through an ADODB connection. The caller assigns BDConexao
''' and BDClasse, fills codCNES, then either loads rows with MontaSet and steps through them with
''' LeProximo, or calls BuscaChave before Salva so that Salva knows whether to insert or update.
''' Every statement is built with $[...] around text values and % before the numeric one, passed to
''' oSQL.CR_Traduz, and only the resulting CR_SQLGerado text is executed. Failures go to
''' oErr.CR_ExibeErros, and the outcome is left in Retorno.
''' </summary>
Friend Class o77CadCNES
    Implements IDisposable
    '
    ' *************************************************************
    ' * Classe gerada atraves do utilitario CRBuilder             *
    ' * Versao do gerador: 8.00.00                                *
    ' * Versao gerada....: 8.00.00                                *
    ' * Data da Geracao..: 17/08/2017 04:05:33 PM                 *
    ' *************************************************************
    '
    '------------------------------------------------------------------------------
    'Const's utilizadas internamente
    Private Const ctObj As String = "o77CadCNES"

    'Variaveis associadas as colunas da tabela
    Private mcodCNES As String
    Private mNomeUnidade As String
    Private mCodTipoLogradouro As String
    Private mTipoLogradouro As String
    Private mEndRua As String
    Private mEndNumero As String
    Private mEndComplem As String
    Private mEndBairro As String
    Private mEndCidade As String
    Private mEndEstado As String
    Private mEndCEP As String
    Private mTelefone As String
    Private mRamal As String
    Private mCodMunIBGE As String
    Private memail As String
    ''' <summary>
    ''' Kept as Short and written into SQL after a % marker instead of inside $[...]; sMoveDados
    ''' turns a null column into 0.
    ''' </summary>
    Private mHabilitado As Short

    'Properties da Classe
    'Associadas as colunas da tabela
    Public Property codCNES() As String
        Get
            Return mcodCNES
        End Get
        Set(ByVal Value As String)
            mcodCNES = Value
        End Set
    End Property
    Public Property NomeUnidade() As String
        Get
            Return mNomeUnidade
        End Get
        Set(ByVal Value As String)
            mNomeUnidade = Value
        End Set
    End Property
    Public Property CodTipoLogradouro() As String
        Get
            Return mCodTipoLogradouro
        End Get
        Set(ByVal Value As String)
            mCodTipoLogradouro = Value
        End Set
    End Property
    Public Property TipoLogradouro() As String
        Get
            Return mTipoLogradouro
        End Get
        Set(ByVal Value As String)
            mTipoLogradouro = Value
        End Set
    End Property
    Public Property EndRua() As String
        Get
            Return mEndRua
        End Get
        Set(ByVal Value As String)
            mEndRua = Value
        End Set
    End Property
    Public Property EndNumero() As String
        Get
            Return mEndNumero
        End Get
        Set(ByVal Value As String)
            mEndNumero = Value
        End Set
    End Property
    Public Property EndComplem() As String
        Get
            Return mEndComplem
        End Get
        Set(ByVal Value As String)
            mEndComplem = Value
        End Set
    End Property
    Public Property EndBairro() As String
        Get
            Return mEndBairro
        End Get
        Set(ByVal Value As String)
            mEndBairro = Value
        End Set
    End Property
    Public Property EndCidade() As String
        Get
            Return mEndCidade
        End Get
        Set(ByVal Value As String)
            mEndCidade = Value
        End Set
    End Property
    Public Property EndEstado() As String
        Get
            Return mEndEstado
        End Get
        Set(ByVal Value As String)
            mEndEstado = Value
        End Set
    End Property
    Public Property EndCEP() As String
        Get
            Return mEndCEP
        End Get
        Set(ByVal Value As String)
            mEndCEP = Value
        End Set
    End Property
    Public Property Telefone() As String
        Get
            Return mTelefone
        End Get
        Set(ByVal Value As String)
            mTelefone = Value
        End Set
    End Property
    Public Property Ramal() As String
        Get
            Return mRamal
        End Get
        Set(ByVal Value As String)
            mRamal = Value
        End Set
    End Property
    Public Property CodMunIBGE() As String
        Get
            Return mCodMunIBGE
        End Get
        Set(ByVal Value As String)
            mCodMunIBGE = Value
        End Set
    End Property
    Public Property Email() As String
        Get
            Return memail
        End Get
        Set(ByVal Value As String)
            memail = Value
        End Set
    End Property
    Public Property Habilitado() As Short
        Get
            Return mHabilitado
        End Get
        Set(ByVal Value As Short)
            mHabilitado = Value
        End Set
    End Property

    'Variaveis privadas
    Private mChaveExiste As Boolean
    ''' <summary>
    ''' Becomes True only when a BuscaChave query runs to the end, and Salva refuses to write while
    ''' it is False; mChaveExiste, set in the same pass, tells Salva whether the key was found.
    ''' </summary>
    Private mBuscaChave As Boolean
    Private mCnx As ADODB.Connection
    ''' <summary>
    ''' Cursor opened by MontaSet and left open so that LeProximo can walk it; sMoveDados always
    ''' reads its current row.
    ''' </summary>
    Private mDSet As ADODB.Recordset
    ''' <summary>
    ''' Result of the last MontaSet, Salva, Exclui, LeProximo or sMoveDados call: 0 for success, 1
    ''' when no row was found or the cursor reached its end, 2 when an error was reported.
    ''' BuscaChave answers through its return value instead.
    ''' </summary>
    Private mRetorno As Short
    'String de ligação com o banco de dados
    Public Property BDConexao() As ADODB.Connection 'Resp. pela conexao com o DB
        Get
            Return mCnx
        End Get
        Set(ByVal vNewValue As ADODB.Connection)
            mCnx = New ADODB.Connection
            ' The class holds the caller's connection object itself, so opening or closing it
            ' outside affects every later query made here.
            mCnx = vNewValue
            ' Assigning a connection also switches MontaSet to reading the whole table; set
            ' TotalSet to False after BDConexao when a single-key read is wanted.
            mTotalSet = True
        End Set
    End Property
    'Resp. pelo retorno das transacoes
    Public ReadOnly Property Retorno() As Short
        Get
            Return mRetorno
        End Get
    End Property
    'variaveis para construcao de set
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    'Resp. pela atualizacao de Set Completo (True/False)
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            ' False makes MontaSet select only the row matching codCNES; True selects every row
            ' ordered by codCNES.
            mTotalSet = Value
        End Set
    End Property
    'Tipo do Banco de dados associado a string de conexao
    Private mTipoBanco As Short
    ''' <summary>
    ''' Any value other than -1 lets MontaSet and BuscaChave run; New starts it at -1, so it must be
    ''' assigned before those calls.
    ''' </summary>
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal vNewValue As Short)
            mTipoBanco = vNewValue
        End Set
    End Property
    'Ordem em que o set devera ser construido
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property
    'Monta o Set de dados da Tabela
    Public Sub MontaSet()
        ' Loads rows into mDSet and copies the first one into the fields; LeProximo continues from
        ' there.
        On Error GoTo Trata_Erro
        '
        Dim sSQL As String = ""
        '
        If mCnx Is Nothing Then
            ' With no connection or no database type, MontaSet reports the error and sets Retorno
            ' to 2 without querying.
            oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        If mTipoBanco = -1 Then
            oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        '
        'SQL a ser executado
        mDSet = Nothing
        ' Any cursor from an earlier call is dropped here, so an ongoing LeProximo loop continues
        ' over this new result.
        mDSet = New ADODB.Recordset
        sSQL = "SELECT * FROM CAD_CNES"
        If Not mTotalSet Then
            'Select pela chave da tabela
            sSQL += " WHERE "
            ' With codCNES set to 1234 the text becomes SELECT * FROM CAD_CNES WHERE  codCNES
            ' =$[1234] before CR_Traduz produces the statement that is executed.
            sSQL += " codCNES =$[" + mcodCNES + "]"
        Else
            'Select de todos os dados da tabela
            sSQL += " Order By codCNES ASC"
        End If
        'Traduz o codigo antes de executa-lo
        With oSQL
            '
            If Not .CR_Traduz(sSQL, False) Then
                ' The error message includes the translator's message and the generated SQL, which
                ' helps trace which marker failed.
                oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbNewLine & .CR_SQLGerado), 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
            mDSet = mCnx.Execute(.CR_SQLGerado, , 0)
        End With
        'Verifica se o DSet possui dados
        If mDSet.EOF Then
            ' Empty result: Retorno becomes 1 and the fields keep their previous values, because
            ' sMoveDados is not reached.
            mRetorno = 1
            Exit Sub
        End If
        'Move os dados do rs para as vars da classe
        sMoveDados()
        Exit Sub
Trata_Erro:
        ' Any runtime error in the query ends here with Retorno 2; mDSet may then be a new,
        ' unopened recordset.
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2
        Exit Sub
    End Sub
    'Busca pela chave completa
    Public Function BuscaChave() As Boolean
        ' Checks only whether a row with the current codCNES exists, leaving the field values
        ' unchanged; the answer is returned and also kept in mChaveExiste for Salva.
        On Error GoTo Trata_Erro
        '
        Dim sSQL As String = ""
        mBuscaChave = False
        BuscaChave = False
        ' Local recordset, separate from mDSet, so this check never disturbs a cursor that
        ' MontaSet left open.
        Dim rs As ADODB.Recordset = Nothing
        '
        If mCnx Is Nothing Then
            oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            BuscaChave = False
            Exit Function
        End If
        If mTipoBanco = -1 Then
            oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            BuscaChave = False
            Exit Function
        End If
        'Select pela chave da tabela
        sSQL = "SELECT * FROM CAD_CNES"
        sSQL += " WHERE "
        sSQL += " codCNES =$[" + mcodCNES + "]"
        'Traduz o codigo antes de executa-lo
        With oSQL
            If Not .CR_Traduz(sSQL, False) Then
                oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbNewLine & .CR_SQLGerado), 16, "Método: BuscaChave", 0)
                ' A translation failure jumps to cleanup with mBuscaChave still False, so a
                ' following Salva will refuse to write.
                GoTo Exit_Line
            End If
            rs = mCnx.Execute(.CR_SQLGerado, , 0)
        End With
        'Verifica se o DSet possui dados
        If rs.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If
        ' Marks the check as completed; from now on Salva trusts mChaveExiste until the next
        ' BuscaChave.
        mBuscaChave = True
        BuscaChave = mChaveExiste
Exit_Line:
        'Fecha o Set 
        If Not rs Is Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        rs = Nothing
        Exit Function
Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        ' On error the search counts as not done and the function returns False.
        Resume Exit_Line
    End Function
    'Salva os dados da tabela
    Public Sub Salva(ByVal pModo As Short)
        ' A pModo of 1 requests an insert; any other value requests an update of the existing row.
        On Error GoTo Trata_Erro
        '
        Dim sSQL As String = ""
        Dim iGrava As Short = -1
        '
        If mBuscaChave = False Then
            oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If
        'Verifica permissao
        If Not mChaveExiste Then
            ' Key not found: pModo 2 is rejected with error 45, while pModo 1 sets iGrava to 1 and
            ' builds an INSERT.
            If pModo <> 1 Then
                oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                iGrava = 1
            End If
        Else
            ' Key found: pModo 1 is rejected with error 15, while any other pModo sets iGrava to 0
            ' and builds an UPDATE.
            If pModo = 1 Then
                oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                iGrava = 0
            End If
        End If
' The error handler resumes here when CR_ExibeErros returns 4, so the statement is rebuilt from
' the current field values and executed again.
Monta_SQL:
        'Monta SQL de insert ou update 
        If iGrava = 1 Then
            sSQL = "INSERT INTO CAD_CNES("
            sSQL += "codCNES,"
            sSQL += "NomeUnidade,"
            sSQL += "CodTipoLogradouro,"
            sSQL += "TipoLogradouro,"
            sSQL += "EndRua,"
            sSQL += "EndNumero,"
            sSQL += "EndComplem,"
            sSQL += "EndBairro,"
            sSQL += "EndCidade,"
            sSQL += "EndEstado,"
            sSQL += "EndCEP,"
            sSQL += "Telefone,"
            sSQL += "Ramal,"
            sSQL += "CodMunIBGE,"
            sSQL += "email,"
            sSQL += "Habilitado)"
            sSQL += " VALUES ("
            sSQL += "$[" + mcodCNES + "],"
            sSQL += "$[" + mNomeUnidade + "],"
            sSQL += "$[" + mCodTipoLogradouro + "],"
            sSQL += "$[" + mTipoLogradouro + "],"
            sSQL += "$[" + mEndRua + "],"
            sSQL += "$[" + mEndNumero + "],"
            sSQL += "$[" + mEndComplem + "],"
            sSQL += "$[" + mEndBairro + "],"
            sSQL += "$[" + mEndCidade + "],"
            sSQL += "$[" + mEndEstado + "],"
            sSQL += "$[" + mEndCEP + "],"
            sSQL += "$[" + mTelefone + "],"
            sSQL += "$[" + mRamal + "],"
            sSQL += "$[" + mCodMunIBGE + "],"
            sSQL += "$[" + memail + "],"
            ' Habilitado is the only column written with % and without $[...]; every other column
            ' is text.
            sSQL += "%" & mHabilitado & ")"
        Else
            sSQL = "UPDATE CAD_CNES SET "
            sSQL += "NomeUnidade =$[" + mNomeUnidade + "],"
            sSQL += "CodTipoLogradouro =$[" + mCodTipoLogradouro + "],"
            sSQL += "TipoLogradouro =$[" + mTipoLogradouro + "],"
            sSQL += "EndRua =$[" + mEndRua + "],"
            sSQL += "EndNumero =$[" + mEndNumero + "],"
            sSQL += "EndComplem =$[" + mEndComplem + "],"
            sSQL += "EndBairro =$[" + mEndBairro + "],"
            sSQL += "EndCidade =$[" + mEndCidade + "],"
            sSQL += "EndEstado =$[" + mEndEstado + "],"
            sSQL += "EndCEP =$[" + mEndCEP + "],"
            sSQL += "Telefone =$[" + mTelefone + "],"
            sSQL += "Ramal =$[" + mRamal + "],"
            sSQL += "CodMunIBGE =$[" + mCodMunIBGE + "],"
            sSQL += "email =$[" + memail + "],"
            sSQL += "Habilitado = %" & mHabilitado
            sSQL += " WHERE "
            ' The UPDATE is keyed by codCNES and never changes the key itself; another key means
            ' another row.
            sSQL += " codCNES =$[" + mcodCNES + "]"
        End If
        'Traduz o codigo antes de executa-lo
        With oSQL
            If Not .CR_Traduz(sSQL, False) Then
                oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbNewLine & .CR_SQLGerado), 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
            mCnx.Execute(.CR_SQLGerado, , -1)
        End With
        ' mChaveExiste still holds the value from the last BuscaChave, so after an insert
        ' BuscaChave must run again before an update through Salva.
        mRetorno = 0
Exit_Line:
        Exit Sub
Trata_Erro:
        ' A return of 4 from CR_ExibeErros retries from Monta_SQL; any other answer ends with
        ' Retorno 2.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume Monta_SQL
        End If
        mRetorno = 2
        Resume Exit_Line
    End Sub
    'faz a movimentacao dos dados das colunas para as Vars de Class.
    Private Sub sMoveDados()
        ' Copies the current row of mDSet into the fields, turning null text columns into empty
        ' strings and a null Habilitado into 0.
        On Error GoTo Trata_Erro
        '
        If mDSet Is Nothing Then
            ' Without a cursor, or when it is past its last row, nothing is copied and Retorno
            ' becomes 1.
            mRetorno = 1
            Exit Sub
        End If
        If mDSet.EOF Then
            mRetorno = 1
            Exit Sub
        End If
        If IsDBNull(mDSet.Fields("codCNES").Value) Then
            mcodCNES = ""
        Else
            mcodCNES = mDSet.Fields("codCNES").Value
        End If
        If IsDBNull(mDSet.Fields("NomeUnidade").Value) Then
            mNomeUnidade = ""
        Else
            mNomeUnidade = mDSet.Fields("NomeUnidade").Value
        End If
        If IsDBNull(mDSet.Fields("CodTipoLogradouro").Value) Then
            mCodTipoLogradouro = ""
        Else
            mCodTipoLogradouro = mDSet.Fields("CodTipoLogradouro").Value
        End If
        If IsDBNull(mDSet.Fields("TipoLogradouro").Value) Then
            mTipoLogradouro = ""
        Else
            mTipoLogradouro = mDSet.Fields("TipoLogradouro").Value
        End If
        If IsDBNull(mDSet.Fields("EndRua").Value) Then
            mEndRua = ""
        Else
            mEndRua = mDSet.Fields("EndRua").Value
        End If
        If IsDBNull(mDSet.Fields("EndNumero").Value) Then
            mEndNumero = ""
        Else
            mEndNumero = mDSet.Fields("EndNumero").Value
        End If
        If IsDBNull(mDSet.Fields("EndComplem").Value) Then
            mEndComplem = ""
        Else
            mEndComplem = mDSet.Fields("EndComplem").Value
        End If
        If IsDBNull(mDSet.Fields("EndBairro").Value) Then
            mEndBairro = ""
        Else
            mEndBairro = mDSet.Fields("EndBairro").Value
        End If
        If IsDBNull(mDSet.Fields("EndCidade").Value) Then
            mEndCidade = ""
        Else
            mEndCidade = mDSet.Fields("EndCidade").Value
        End If
        If IsDBNull(mDSet.Fields("EndEstado").Value) Then
            mEndEstado = ""
        Else
            mEndEstado = mDSet.Fields("EndEstado").Value
        End If
        If IsDBNull(mDSet.Fields("EndCEP").Value) Then
            mEndCEP = ""
        Else
            mEndCEP = mDSet.Fields("EndCEP").Value
        End If
        If IsDBNull(mDSet.Fields("Telefone").Value) Then
            mTelefone = ""
        Else
            mTelefone = mDSet.Fields("Telefone").Value
        End If
        If IsDBNull(mDSet.Fields("Ramal").Value) Then
            mRamal = ""
        Else
            mRamal = mDSet.Fields("Ramal").Value
        End If
        If IsDBNull(mDSet.Fields("CodMunIBGE").Value) Then
            mCodMunIBGE = ""
        Else
            mCodMunIBGE = mDSet.Fields("CodMunIBGE").Value
        End If
        If IsDBNull(mDSet.Fields("Email").Value) Then
            memail = ""
        Else
            memail = mDSet.Fields("Email").Value
        End If
        If IsDBNull(mDSet.Fields("Habilitado").Value) Then
            mHabilitado = 0
        Else
            mHabilitado = mDSet.Fields("Habilitado").Value
        End If
        ' Reached only after every column is copied; an error partway leaves the earlier fields
        ' already overwritten and Retorno 2.
        mRetorno = 0
        Exit Sub
Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
        Exit Sub
        Resume
    End Sub
    'Elimina o registro da tabela 
    Public Sub Exclui()
        ' Deletes the row whose codCNES equals the current key. It does not need BuscaChave first,
        ' and a key that matches no row still ends with Retorno 0.
        On Error GoTo Trata_Erro
        '
        Dim sSQL As String = ""
        '
        sSQL = "DELETE FROM CAD_CNES"
        sSQL += " WHERE "
        sSQL += " codCNES =$[" + mcodCNES + "]"
        'Traduz o codigo antes de executa-lo
        With oSQL
            If Not .CR_Traduz(sSQL, False) Then
                oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbNewLine & .CR_SQLGerado), 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
            ' The statement runs directly on the connection; the fields keep their values after
            ' the delete.
            mCnx.Execute(.CR_SQLGerado, , -1)
        End With
        mRetorno = 0
        Exit Sub
Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
        Exit Sub
    End Sub
    'Le o proximo registro da tabela
    Public Sub LeProximo()
        ' Advances the cursor opened by MontaSet; runtime errors in this routine are skipped and
        ' not reported.
        On Error Resume Next
        '
        If mDSet Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        ' MoveNext comes before the EOF test, so a loop calling this until Retorno is 1 reads
        ' every row after the first.
        mDSet.MoveNext()
        If mDSet.EOF Then
            mRetorno = 1
            Exit Sub
        End If
        ' sMoveDados loads the new current row and sets Retorno to 0, or 2 on failure.
        sMoveDados()
    End Sub


    '
    ' ****************************************************************
    ' * Eventos de Inicializacao e Finalizacao da Classe.            *
    ' ****************************************************************
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Drops the class's references to the recordset and to the caller's connection.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        '
        mDSet = Nothing
        mCnx = Nothing
    End Sub
#Region " Inicialização e Finalização da Classe "

    ''' <summary>
    ''' Starts with no connection, no cursor, no completed key search and every text field empty.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDSet = Nothing
        ' -1 marks that no database type was given; MontaSet and BuscaChave stop with error 1020
        ' until BDClasse sets another value.
        mTipoBanco = -1
        mcodCNES = ""
        mNomeUnidade = ""
        mCodTipoLogradouro = ""
        mTipoLogradouro = ""
        mEndRua = ""
        mEndNumero = ""
        mEndComplem = ""
        mEndBairro = ""
        mEndCidade = ""
        mEndEstado = ""
        mEndCEP = ""
        mTelefone = ""
        mRamal = ""
        mCodMunIBGE = ""
        memail = ""
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Both Dispose paths end in Class_Terminate_VB6, which drops the references held by the class.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not consulted; the same release runs either way.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

#End Region
End Class
