' Reads, writes and deletes rows of the EQUIPAMENTO catalogue for one company, moving the current
' row's columns into the class's properties. MontaSet opens a recordset ordered by equipment code
' and loads the first row; LeProximo then steps through it, with sMoveDados copying each row into
' the fields. Salva inserts or updates the row keyed by CodEmpresa and CodEquipamento, and Exclui
' deletes one code. BD and CodEmpresa must be set first, and every call reports through Retorno: 0
' success, 1 no more rows, 2 error, plus 15 and 45 from Salva.
Option Strict Off
Option Explicit On
Imports CR77Lib.oLib
Imports CR77Lib.oErr
Imports VBLibrary.VB6Methods
Friend Class oEquipamento
    Implements System.IDisposable
    'Equipamento de proteção
    Private mvarCn As ADODB.Connection 'local copy
    Private mvarDset As ADODB.Recordset 'local copy
    ''' <summary>
    ''' Set True as soon as MontaSet's query returns, even for an empty result; Class_Terminate_VB6
    ''' uses it to decide whether mvarDset must be closed.
    ''' </summary>
    Private mvarSetOpen As Boolean
    Private mvarSQL As String 'Sql temporario

    Private meqiCodEmpresa As String
    Private meqiCodEquipamento As String
    Private meqiDenominacao As String
    Private meqiTipoEquipamento As String
    Private meqiValidadeEquipamento As Short
    Private mvarRetorno As Short
    Private mvarSetTotal As Boolean
    Private mvarTipoBanco As Short

    ''' <summary>
    ''' Doubles single quotes so text values can be embedded in the SQL string literals built below.
    ''' </summary>
    Private Function fSqlTexto(ByVal pTexto As String) As String
        fSqlTexto = Replace(pTexto, "'", "''")
    End Function

    ''' <summary>
    ''' Advances the set opened by MontaSet and loads the next row. At the end Retorno becomes 1 and
    ''' the properties keep the last row's values. On Error Resume Next keeps a failing step from
    ''' raising to the caller.
    ''' </summary>
    Public Sub LeProximo()
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1 'Ajustado 05/12/05
            Exit Sub
        End If

        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

    End Sub

    ''' <summary>
    ''' pModo 1 means insert and any other value means update. For example, pModo 1 for a code
    ''' already in the table returns 15, pModo 2 for a missing code returns 45, and neither writes
    ''' anything.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        Dim pSQL As String
        Dim mvarNovo As Short 'Verifica se é inserção
        pSQL = ""

        On Error GoTo Trata_Erro

        pSQL = "SELECT * FROM EQUIPAMENTO"
        pSQL = pSQL & " WHERE "
        pSQL = pSQL & " eqiCodEmpresa ='" & fSqlTexto(meqiCodEmpresa) & "'"
        pSQL = pSQL & " AND eqiCodEquipamento ='" & fSqlTexto(meqiCodEquipamento) & "'"

        Dim mvarSet As ADODB.Recordset

        mvarSet = mvarCn.Execute(pSQL)

        If mvarSet.EOF Then
            If pModo = 1 Then 'Só permite inserção no modo inserir
                mvarNovo = 1
            Else
                mvarRetorno = 45
                GoTo Fim_Salva
            End If
        Else
            If pModo = 1 Then 'No modo inserir o recordset deve estar vazio
                mvarRetorno = 15
                GoTo Fim_Salva
            Else
                mvarNovo = 0
            End If
        End If

' Also reached from the error handler on a retry. If the failure came from the existence check,
' mvarNovo follows pModo.
Grava_Salva:
        If mvarNovo = 1 Then

            pSQL = "INSERT INTO EQUIPAMENTO("
            pSQL = pSQL & " eqiCodEmpresa,"
            pSQL = pSQL & " eqiCodEquipamento,"
            pSQL = pSQL & " eqiDenominacao,"
            pSQL = pSQL & " eqiTipoEquipamento,"
            pSQL = pSQL & " eqiValidadeEquipamento,"
            pSQL = pSQL & "eqiReserva)"
            pSQL = pSQL & " VALUES ("
            pSQL = pSQL & "'" & fSqlTexto(meqiCodEmpresa) & "',"
            pSQL = pSQL & "'" & fSqlTexto(meqiCodEquipamento) & "',"
            pSQL = pSQL & "'" & CR_fCheckTexto(meqiDenominacao) & "',"
            pSQL = pSQL & "'" & fSqlTexto(meqiTipoEquipamento) & "',"
            ' eqiReserva is written as NULL on insert and reset to NULL on every update.
            pSQL = pSQL & CStr(meqiValidadeEquipamento) & ",NULL)"
        Else
            pSQL = "UPDATE EQUIPAMENTO SET "
            pSQL = pSQL & "eqiDenominacao ='" & CR_fCheckTexto(meqiDenominacao) & "',"
            pSQL = pSQL & "eqiTipoEquipamento ='" & fSqlTexto(meqiTipoEquipamento) & "',"
            pSQL = pSQL & "eqiValidadeEquipamento = " & CStr(meqiValidadeEquipamento) & ","
            pSQL = pSQL & "eqiReserva =NULL"
            pSQL = pSQL & " WHERE "
            pSQL = pSQL & " eqiCodEmpresa ='" & fSqlTexto(meqiCodEmpresa) & "'"
            pSQL = pSQL & " AND eqiCodEquipamento ='" & fSqlTexto(meqiCodEquipamento) & "'"
        End If

        mvarCn.Execute(pSQL)
        mvarRetorno = 0

' Every exit path passes here, so the lookup recordset is always released.
Fim_Salva:
        If mvarSet IsNot Nothing Then
            mvarSet.Close()
        End If
        mvarSet = Nothing
        Exit Sub

Trata_Erro:
        ' A result of 4 (retry) from CR_TrataErros carries out the write again.
        If CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = 4 Then 'Ignora
            ' In update mode mvarNovo keeps its value, which is the default 0 when the lookup
            ' failed before assigning it, so the retry runs the UPDATE.
            If pModo = 1 Then mvarNovo = 1
            Resume Grava_Salva
        End If
        mvarRetorno = 2
        Resume Fim_Salva

    End Sub


    ''' <summary>
    ''' Replaces any open set with a fresh query: with SetTotal False only the row for
    ''' CodEquipamento is fetched, otherwise every equipment of the company. A hit loads the first
    ''' row and leaves Retorno as sMoveDados sets it; an empty result sets Retorno 1.
    ''' </summary>
    Public Sub MontaSet()

        If mvarCn Is Nothing Then
            MsgBox6("Equip.: objeto Banco de Dados nao Informado!", MsgBoxStyle.Critical, "Metodo: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        If mvarDset IsNot Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        mvarSetOpen = False

        mvarSQL = "SELECT * FROM EQUIPAMENTO "

        'Filtro Empresa
        mvarSQL = mvarSQL & " WHERE eqiCodEmpresa = '" & fSqlTexto(meqiCodEmpresa) & "'"

        If Not mvarSetTotal Then
            mvarSQL = mvarSQL & " AND eqiCodEquipamento='" & fSqlTexto(meqiCodEquipamento) & "'"
        End If

        mvarSQL = mvarSQL & " ORDER BY eqiCodEquipamento ASC"

        mvarDset = mvarCn.Execute(mvarSQL)
        ' Marked open before the empty check, so cleanup also closes a set that returned no rows.
        mvarSetOpen = True
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        sMoveDados()

        Exit Sub

Trata_Erro:
        ' Errors end here with Retorno 2; mvarSetOpen stays False if the query itself failed.
        CR_TrataErros(Err.Number, Err.Description, 0, "MontaSet")
        mvarRetorno = 2

    End Sub

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            'atribui o valor à propriedade, usando a variável local
            mvarCn = Value
        End Set
    End Property

    Public WriteOnly Property CodEmpresa() As String
        Set(ByVal Value As String)
            meqiCodEmpresa = Value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = meqiDenominacao
        End Get
        Set(ByVal Value As String)
            meqiDenominacao = Value
        End Set
    End Property

    ''' <summary>
    ''' DispId 0 makes CodEquipamento the default member for COM late-bound callers.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(0)>
    Public Property CodEquipamento() As String
        Get
            CodEquipamento = meqiCodEquipamento
        End Get
        Set(ByVal Value As String)
            meqiCodEquipamento = Value
        End Set
    End Property

    Public Property TipoEquipamento() As String
        Get
            TipoEquipamento = meqiTipoEquipamento
        End Get
        Set(ByVal Value As String)
            meqiTipoEquipamento = Value
        End Set
    End Property

    Public Property ValidadeEquipamento() As Short
        Get
            ValidadeEquipamento = meqiValidadeEquipamento
        End Get
        Set(ByVal Value As Short)
            meqiValidadeEquipamento = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    ''' <summary>
    ''' Read by MontaSet to choose between all equipments of the company and the single
    ''' CodEquipamento.
    ''' </summary>
    Public WriteOnly Property SetTotal() As Boolean
        Set(ByVal Value As Boolean)
            mvarSetTotal = Value
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    ''' <summary>
    ''' Copies the current row into the fields; a Nothing set or EOF gives Retorno 1 and leaves the
    ''' fields untouched. A NULL column fails the conversion to String or Short and ends in the
    ''' handler with Retorno 2.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo Trata_Erro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        meqiCodEquipamento = mvarDset.Fields("eqiCodEquipamento").Value
        meqiDenominacao = mvarDset.Fields("eqiDenominacao").Value
        meqiTipoEquipamento = mvarDset.Fields("eqiTipoEquipamento").Value
        meqiValidadeEquipamento = mvarDset.Fields("eqiValidadeEquipamento").Value

        mvarRetorno = 0

        Exit Sub

Trata_Erro:
        CR_TrataErros(Err.Number, Err.Description, 0, "MontaSet")
        mvarRetorno = 2

    End Sub


    ''' <summary>
    ''' Deletes by the pCdEquip argument, not by CodEquipamento, within the company set in
    ''' CodEmpresa. A blank or all-space code is refused with a message and Retorno 2, while a code
    ''' that matches no row still returns 0.
    ''' </summary>
    Public Sub Exclui(ByVal pCdEquip As String)

        Dim pSQL As String
        On Error GoTo Trata_Erro

        If Trim(pCdEquip) = "" Then
            MsgBox6("Falta chave da linha!", MsgBoxStyle.Critical, "Exclui")
            mvarRetorno = 2
            Exit Sub
        End If

        pSQL = "DELETE FROM EQUIPAMENTO "
        pSQL = pSQL & " WHERE eqiCodEmpresa = '" & fSqlTexto(meqiCodEmpresa) & "'"
        pSQL = pSQL & " AND eqiCodEquipamento='" & fSqlTexto(pCdEquip) & "'"
        mvarCn.Execute(pSQL)
        mvarRetorno = 0

        Exit Sub

Trata_Erro:
        CR_TrataErros(Err.Number, Err.Description, 0, "Exclui")
        mvarRetorno = 2

    End Sub


    Private Sub Class_Initialize_VB6()
        'inicializa variáveis privadas

        mvarCn = Nothing

        mvarDset = Nothing

        mvarSQL = ""

        meqiCodEmpresa = ""
        meqiCodEquipamento = ""
        meqiDenominacao = ""
        meqiTipoEquipamento = ""

    End Sub
    ''' <summary>
    ''' Closes mvarDset only when mvarSetOpen shows that MontaSet opened it.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        'finaliza o objeto e desaloca a memória
        If mvarSetOpen = True Then
            mvarDset.Close()
            mvarSetOpen = False
        End If

        mvarDset = Nothing
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' disposing is ignored; Dispose always runs the terminate cleanup.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
