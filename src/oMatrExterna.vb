Option Strict Off

''' <summary>
''' Finds the registration (MATRICULA_EXTERNA) of a person: BuscaPessoa reads the row of CodPessoa
''' into NroMatrExterno and NomeExtenso. Retorno is 0 when found and 1 when not.
''' </summary>
Friend Class oMatrExterna
    Private mCnx As ADODB.Connection
    Private mTipoBanco As Short
    Private mRetorno As Short
    Private mCodPessoa As Integer
    Private mNroMatrExterno As Integer
    Private mNomeExtenso As String = ""

    Public WriteOnly Property BD() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mCnx = Value
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mCodPessoa = Value
        End Set
    End Property

    Public ReadOnly Property NroMatrExterno() As Integer
        Get
            NroMatrExterno = mNroMatrExterno
        End Get
    End Property

    Public ReadOnly Property NomeExtenso() As String
        Get
            NomeExtenso = mNomeExtenso
        End Get
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    Public Sub BuscaPessoa()
        Dim vRds As ADODB.Recordset = O_SAU.O_fAbreConsulta(mCnx, "SELECT mteNroMatrExterno, mteNomeExtenso FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", mCodPessoa)
        ' Starts at 1 so any early exit reports not found; on that path NroMatrExterno and
        ' NomeExtenso keep whatever an earlier successful call left in them.
        mRetorno = 1
        ' No row for this code; when several rows match, only the first is read.
        If vRds.EOF Then Exit Sub
        ' Prefixing "" turns a NULL into "", which Val reads as 0; Val also stops at the first
        ' character it cannot read as a number, so "123" gives 123 and "12A" gives 12.
        mNroMatrExterno = Val("" & vRds.Fields("mteNroMatrExterno").Value)
        ' A NULL name becomes an empty string, never Nothing.
        mNomeExtenso = "" & vRds.Fields("mteNomeExtenso").Value
        ' Set only after both fields are copied.
        mRetorno = 0
    End Sub
End Class
