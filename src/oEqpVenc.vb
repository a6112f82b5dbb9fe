Option Strict Off
Option Explicit On
Imports CR77Lib.oLib
Imports CR77Lib.oErr
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6VariantMethods
Friend Class oEqpVenc
    Implements System.IDisposable
    ' local copy
    Private mvarCn As ADODB.Connection 'local copy
    Private mvarDset As ADODB.Recordset 'local copy
    Private mvarRetorno As Short
    Private mvarOpcao As Short
    Private mvarNroFilial As Short
    Private mvarNroMatric As Integer
    Private mvarTodos As Boolean
    Private mvarTipoBanco As Short

    Private meqvCodEmpresa As String
    Private meqvCodPessoa As Integer
    Private meqvCodEquipamento As String
    Private meqvDataEntrega As Object
    Private meqvDataVcto As Object
    ''' <summary>
    ''' Company code matched against eqiCodEmpresa in the EQUIPAMENTO catalogue; it is kept apart
    ''' from meqvCodEmpresa, which filters MATRICULA_EXTERNA and owns the EQUIP_VENC rows.
    ''' </summary>
    Private meqvCodEmpEquip As String
    Public WriteOnly Property CodEmpEquip() As String
        Set(ByVal Value As String)
            meqvCodEmpEquip = Value
        End Set
    End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = meqvCodEmpresa
        End Get
        Set(ByVal Value As String)
            meqvCodEmpresa = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = meqvCodPessoa
        End Get
        Set(ByVal Value As Integer)
            meqvCodPessoa = Value
        End Set
    End Property

    Public Property CodEquipamento() As String
        Get
            CodEquipamento = meqvCodEquipamento
        End Get
        Set(ByVal Value As String)
            meqvCodEquipamento = Value
        End Set
    End Property

    Public Property DataEntrega() As Object
        Get
            DataEntrega = meqvDataEntrega
        End Get
        Set(ByVal Value As Object)
            meqvDataEntrega = Value
        End Set
    End Property

    Public Property DataVcto() As Object
        Get
            DataVcto = meqvDataVcto
        End Get
        Set(ByVal Value As Object)
            meqvDataVcto = Value
        End Set
    End Property
    ''' <summary>
    ''' Opcao 2 limits GeraSetImp to the mteNroFilial given by Filial, and 3 limits it to that
    ''' mteNroFilial and the person in CodPessoa; any other value adds neither filter.
    ''' </summary>
    Public WriteOnly Property Opcao() As Short
        Set(ByVal Value As Short)
            mvarOpcao = Value
        End Set
    End Property
    ''' <summary>
    ''' When False, GeraSetImp handles only the equipment in CodEquipamento; when True, it handles
    ''' every equipment of the company.
    ''' </summary>
    Public WriteOnly Property Todos() As Boolean
        Set(ByVal Value As Boolean)
            mvarTodos = Value
        End Set
    End Property
    Public WriteOnly Property Filial() As Short
        Set(ByVal Value As Short)
            mvarNroFilial = Value
        End Set
    End Property
    Public WriteOnly Property Matricula() As Integer
        Set(ByVal Value As Integer)
            mvarNroMatric = Value
        End Set
    End Property
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            'atribui o valor à propriedade, usando a variável local
            mvarCn = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    ''' <summary>
    ''' Passed to CR_fFormatData for each date literal GeraSetImp writes.
    ''' </summary>
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    ''' <summary>
    ''' Doubles each single quote, so a value such as O'Neil becomes O''Neil and stays inside its
    ''' SQL string literal.
    ''' </summary>
    Private Function fSqlTexto(ByVal pTexto As String) As String
        fSqlTexto = Replace(pTexto, "'", "''")
    End Function

    ''' <summary>
    ''' pParDt 0 reads eqiValidadeEquipamento as a number of months; any other value reads it as
    ''' days.
    ''' </summary>
    Public Sub GeraSetImp(ByVal pParDt As Short)
        Dim pSQL As String
        Dim pRsVenc As ADODB.Recordset
        Dim pVazio As Boolean
        pSQL = ""

        If mvarCn Is Nothing Then
            MsgBox6("oEquiVenc:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        ' Every EQUIP_VENC row of the company is removed first, so the existence check inside the
        ' loop only finds rows inserted during this same run.
        pSQL = "DELETE FROM EQUIP_VENC "
        pSQL = pSQL & " WHERE eqvCodEmpresa = '" & fSqlTexto(meqvCodEmpresa) & "'"
        mvarCn.Execute(pSQL)
        If Not mvarDset Is Nothing Then
            If mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
        End If
        mvarDset = Nothing

        pSQL = "SELECT * FROM EQUIPAMENTO_PESSOA, EQUIPAMENTO, MATRICULA_EXTERNA "
        pSQL = pSQL & "  WHERE eqpCodEquipamento = eqiCodEquipamento "
        pSQL = pSQL & "  AND eqpCodPessoa = mteCodPessoa "
        pSQL = pSQL & "  AND mteCodEmpresa = '" & fSqlTexto(meqvCodEmpresa) & "' "
        pSQL = pSQL & "  AND eqiCodEmpresa = '" & fSqlTexto(meqvCodEmpEquip) & "' "

        If mvarOpcao = 2 Then
            pSQL = pSQL & "  AND mteNroFilial = " & CStr(mvarNroFilial)
        End If

        If mvarOpcao = 3 Then
            pSQL = pSQL & "  AND mteNroFilial = " & CStr(mvarNroFilial)
            pSQL = pSQL & "  AND mteCodPessoa = " & CStr(meqvCodPessoa)
        End If

        If Not mvarTodos Then
            pSQL = pSQL & "  AND eqpCodEquipamento ='" & fSqlTexto(meqvCodEquipamento) & "'"
        End If
        ' Rows arrive grouped by person and equipment, with the newest delivery first. The loop
        ' inserts that first row, and the check below then finds it and skips the older deliveries
        ' of the same pair. A pair delivered twice therefore yields one row, based on the newer
        ' delivery.
        pSQL = pSQL & "  ORDER BY eqpCodPessoa, eqpCodEquipamento ASC, eqpDataEntrega DESC"

        mvarDset = mvarCn.Execute(pSQL)

        ' With no matching rows the method stops with Retorno 1, after the DELETE above has
        ' already run.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        While Not mvarDset.EOF

            pSQL = "SELECT * FROM EQUIP_VENC WHERE"
            pSQL = pSQL & " eqvCodEmpresa = '" & fSqlTexto(meqvCodEmpresa) & "'"
            pSQL = pSQL & " AND eqvCodPessoa = " & mvarDset.Fields("eqpCodPessoa").Value
            pSQL = pSQL & " AND eqvCodEquipamento = '" & fSqlTexto(mvarDset.Fields("eqpCodEquipamento").Value) & "'"

            pRsVenc = mvarCn.Execute(pSQL)
            pVazio = pRsVenc.EOF
            pRsVenc.Close()
            pRsVenc = Nothing
            If pVazio Then
                pSQL = "INSERT INTO EQUIP_VENC (eqvCodEmpresa,eqvCodPessoa,eqvCodEquipamento,eqvDataEntrega,eqvDataVcto)"
                pSQL = pSQL & " VALUES ("
                pSQL = pSQL & "'" & fSqlTexto(meqvCodEmpresa)
                pSQL = pSQL & "'," & mvarDset.Fields("eqpCodPessoa").Value
                pSQL = pSQL & ",'" & fSqlTexto(mvarDset.Fields("eqpCodEquipamento").Value)
                pSQL = pSQL & "'," & CR_fFormatData(CStr(mvarDset.Fields("eqpDataEntrega").Value), mvarTipoBanco)

                ' The due date is eqpDataEntrega shifted by eqiValidadeEquipamento with interval
                ' "m" or "d". For example, a validity of 6 gives six months after delivery when
                ' pParDt is 0, and six days otherwise.
                If pParDt = 0 Then
                    pSQL = pSQL & "," & CR_fFormatData(CStr(DateAdd6("m", CDbl(mvarDset.Fields("eqiValidadeEquipamento").Value), mvarDset.Fields("eqpDataEntrega").Value)), mvarTipoBanco)
                Else
                    pSQL = pSQL & "," & CR_fFormatData(CStr(DateAdd6("d", CDbl(mvarDset.Fields("eqiValidadeEquipamento").Value), mvarDset.Fields("eqpDataEntrega").Value)), mvarTipoBanco)
                End If
                pSQL = pSQL & ")"

                mvarCn.Execute(pSQL)

            End If

            mvarDset.MoveNext()
            ' Lets pending UI events run between rows of a long selection.
            DoEvents6()

        End While

        mvarRetorno = 0
Fim_GeraSetImp:
        Exit Sub

Trata_Erro:

        ' Any runtime error after the connection check is handed to CR_TrataErros and ends the run
        ' with Retorno 2.
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Resume Fim_GeraSetImp

    End Sub


    Private Sub Class_Initialize_VB6()
        'inicializa variáveis privadas
        mvarCn = Nothing
        mvarDset = Nothing
        meqvCodEmpresa = ""
        meqvCodEquipamento = ""
        meqvCodEmpEquip = ""
    End Sub
    ''' <summary>
    ''' Releases the selection recordset that GeraSetImp leaves in mvarDset after looping.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        'finaliza o objeto e desaloca a memória
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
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
    ''' The disposing flag is not consulted; both callers get the same cleanup.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
