' Reads, inserts, updates and deletes rows of the HIST_COD_GFIP table, whose key is a person code
' plus a code date, and holds one row's columns in fields exposed as properties. Callers set BD,
' TipoBanco and optionally BDEsquema, then fill the key properties. To read, they call MontaSet,
' which loads one row or a person's whole history, and step through it with LeProximo; to save,
' they call BuscaChave then Salva; to delete, they call Exclui. sMoveDados copies the current
' recordset row into the fields, and five extra document columns are read and written only when
' the login's CustomID equals one fixed value. Each operation reports through Retorno: 0 for
' success, 1 for no row and 2 for an error, and Salva adds 15 and 45 for a mode that does not
' match the key's existence.
Option Explicit On

Imports VBLibrary.VB6Methods
Imports CR77Lib.oLib
Imports CR77Lib.oErr

Friend Class o76HistoricoCodGfip : Implements IDisposable

    ''' <summary>
    ''' Result of the last BuscaChave that ran without error: True when a row with the current key
    ''' exists. Salva uses it to choose between INSERT and UPDATE.
    ''' </summary>
    Private mvarChaveExiste As Boolean = False
    ''' <summary>
    ''' Set True only by a BuscaChave that finished without error, and nothing resets it afterwards.
    ''' Salva refuses to run while it is False.
    ''' </summary>
    Private mvarBuscaChave As Boolean = False
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Recordset opened by MontaSet and advanced by LeProximo. It is closed before each new
    ''' MontaSet and again on Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Outcome code of the last operation: 0 success, 1 no row or end of set, 2 error, 15 or 45
    ''' from Salva's mode checks.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet returns every row for CodPessoa sorted by date instead of the single row
    ''' matching DataCodigo. Setting BD turns it on.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' Only the value 9 sorts MontaSet's full set ascending by date; every other value, including
    ''' the default 0, sorts descending.
    ''' </summary>
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means not set. MontaSet and BuscaChave stop with a message while it is -1, because date
    ''' literals are formatted according to this value.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    ''' <summary>
    ''' Schema prefix placed before the table name in every statement; the BDEsquema setter keeps it
    ''' ending in a dot.
    ''' </summary>
    Private mvarBDEsquema As String = ""

    Private mhcgCodPessoa As Integer
    ''' <summary>
    ''' Date kept as text; together with mhcgCodPessoa it forms the key used in every WHERE clause.
    ''' </summary>
    Private mhcgDataCodigo As String
    Private mhcgCategTrab As String = ""
    Private mhcgClasseContrib As String = ""
    Private mhcgOcorrencia As String = ""
    Private mhcgCodEmpresa As String = ""
    Private mhcgNroFilial As Short
    Private mhcgNroMatrExterno As Integer
    Private mhcgNroRegistro As Integer
    Private mhcgReserva As String = ""
    Private mhcgESCodCateg As String = ""
    Private mhcgESGrauExp As Short
    Private mhcgNroDocumento As String = ""
    ''' <summary>
    ''' Written to and read from the hcgTipoDocumento column, not a column of its own name.
    ''' </summary>
    Private mhcgTipoMovimento As String = ""
    Private mhcgDataDocumento As String = ""
    Private mhcgDataRetroatDocumento As String = ""
    Private mhcgObservacaoDocumento As String = ""

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mhcgCodPessoa
        End Get
        Set(ByVal pCodPessoa As Integer)
            mhcgCodPessoa = pCodPessoa
        End Set
    End Property
    Public Property DataCodigo() As String
        Get
            DataCodigo = mhcgDataCodigo
        End Get
        Set(ByVal pDataCodigo As String)
            mhcgDataCodigo = pDataCodigo
        End Set
    End Property
    Public Property CategTrab() As String
        Get
            CategTrab = mhcgCategTrab
        End Get
        Set(ByVal pCategTrab As String)
            mhcgCategTrab = pCategTrab
        End Set
    End Property
    Public Property ESCodCateg() As String
        Get
            ESCodCateg = mhcgESCodCateg
        End Get
        Set(ByVal Value As String)
            mhcgESCodCateg = Value
        End Set
    End Property
    Public Property ClasseContrib() As String
        Get
            ClasseContrib = mhcgClasseContrib
        End Get
        Set(ByVal pClasseContrib As String)
            mhcgClasseContrib = pClasseContrib
        End Set
    End Property
    Public Property Ocorrencia() As String
        Get
            Ocorrencia = mhcgOcorrencia
        End Get
        Set(ByVal pOcorrencia As String)
            mhcgOcorrencia = pOcorrencia
        End Set
    End Property
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mhcgCodEmpresa
        End Get
        Set(ByVal pCodEmpresa As String)
            mhcgCodEmpresa = pCodEmpresa
        End Set
    End Property
    Public Property NroFilial() As Short
        Get
            NroFilial = mhcgNroFilial
        End Get
        Set(ByVal pNroFilial As Short)
            mhcgNroFilial = pNroFilial
        End Set
    End Property
    Public Property ESGrauExp() As Short
        Get
            ESGrauExp = mhcgESGrauExp
        End Get
        Set(ByVal pESGrauExp As Short)
            mhcgESGrauExp = pESGrauExp
        End Set
    End Property
    Public Property NroMatrExterno() As Integer
        Get
            NroMatrExterno = mhcgNroMatrExterno
        End Get
        Set(ByVal pNroMatrExterno As Integer)
            mhcgNroMatrExterno = pNroMatrExterno
        End Set
    End Property
    Public Property NroRegistro() As Integer
        Get
            NroRegistro = mhcgNroRegistro
        End Get
        Set(ByVal pNroRegistro As Integer)
            mhcgNroRegistro = pNroRegistro
        End Set
    End Property
    Public Property Reserva() As String
        Get
            Reserva = mhcgReserva
        End Get
        Set(ByVal pReserva As String)
            mhcgReserva = pReserva
        End Set
    End Property
    Public Property NroDocumento() As String
        Get
            NroDocumento = mhcgNroDocumento
        End Get
        Set(ByVal Value As String)
            mhcgNroDocumento = Value
        End Set
    End Property
    Public Property TipoMovimento() As String
        Get
            TipoMovimento = mhcgTipoMovimento
        End Get
        Set(ByVal Value As String)
            mhcgTipoMovimento = Value
        End Set
    End Property
    Public Property DataDocumento() As String
        Get
            DataDocumento = mhcgDataDocumento
        End Get
        Set(ByVal Value As String)
            mhcgDataDocumento = Value
        End Set
    End Property
    Public Property DataRetroatDocumento() As String
        Get
            DataRetroatDocumento = mhcgDataRetroatDocumento
        End Get
        Set(ByVal Value As String)
            mhcgDataRetroatDocumento = Value
        End Set
    End Property
    Public Property ObservacaoDocumento() As String
        Get
            ObservacaoDocumento = mhcgObservacaoDocumento
        End Get
        Set(ByVal Value As String)
            mhcgObservacaoDocumento = Value
        End Set
    End Property


    ''' <summary>
    ''' Setting the connection also sets TotalSet to True. A caller that wants MontaSet to load a
    ''' single row must therefore set TotalSet to False after BD, not before it.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal pCn As ADODB.Connection)
            mvarCn = pCn
            mvarTotalSet = True
        End Set
    End Property
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal pTotalSet As Boolean)
            mvarTotalSet = pTotalSet
        End Set
    End Property
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal pTipoBanco As Short)
            mvarTipoBanco = pTipoBanco
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal pOrdemSet As Short)
            mvarOrdemSet = pOrdemSet
        End Set
    End Property
    ''' <summary>
    ''' A dot is appended when missing, so "rh" becomes "rh." and "rh." stays as it is. An empty
    ''' value stays empty, leaving table names unqualified.
    ''' </summary>
    Public WriteOnly Property BDEsquema() As String
        Set(ByVal pBDEsquema As String)
            mvarBDEsquema = pBDEsquema
            If mvarBDEsquema <> "" Then
                If Right(mvarBDEsquema, 1) <> "." Then
                    mvarBDEsquema &= "."
                End If
            End If
        End Set
    End Property


    ''' <summary>
    ''' Opens mvarDset for the current key and, when a row exists, copies the first row into the
    ''' fields through sMoveDados. LeProximo then continues from that position.
    ''' </summary>
    Public Sub MontaSet()
        Dim mvarComando As String = ""
        ' Both preconditions are checked before On Error is armed, so they report through a
        ' message box and Retorno 2 rather than through CR_TrataErros.
        If mvarCn Is Nothing Then
            MsgBox6("oHistCodGfip:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            MsgBox6("oHistCodGfip:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Erro_MontaSet
        ' Closes the recordset from an earlier call so that only one stays open per instance.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        mvarComando = "SELECT * FROM " & mvarBDEsquema & "HIST_COD_GFIP"
        mvarComando &= " WHERE "
        mvarComando &= " hcgCodPessoa = " & mhcgCodPessoa
        ' With TotalSet False the WHERE clause matches one person and one date; with TotalSet True
        ' only the person is matched and DataCodigo is ignored.
        If Not mvarTotalSet Then
            mvarComando &= " AND hcgDataCodigo = " & CR_FormatData(mhcgDataCodigo, mvarTipoBanco)
        Else
            If mvarOrdemSet = 9 Then
                mvarComando &= " ORDER BY hcgDataCodigo ASC"
            Else
                mvarComando &= " ORDER BY hcgDataCodigo DESC"
            End If
        End If
        mvarDset = mvarCn.Execute(mvarComando, , 0)
        ' An empty result sets Retorno 1 and leaves the fields holding whatever they held before.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If
        Exit Sub
Erro_MontaSet:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Checks whether a row exists for the current CodPessoa and DataCodigo, and records the answer
    ''' for Salva. It returns True when the row is found.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim mvarComando As String = ""
        Dim oRs As ADODB.Recordset
        ' This exit returns False without changing Retorno or mvarBuscaChave, so a flag set by an
        ' earlier call stays in force.
        If mvarTipoBanco = -1 Then
            MsgBox6("oHistCodGfip:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If
        On Error GoTo Erro_Chave2
        mvarComando = "SELECT * FROM " & mvarBDEsquema & "HIST_COD_GFIP"
        mvarComando &= " WHERE "
        mvarComando &= " hcgCodPessoa = " & mhcgCodPessoa
        mvarComando &= " AND hcgDataCodigo = " & CR_FormatData(mhcgDataCodigo, mvarTipoBanco)
        ' A temporary recordset used only for the existence test; mvarDset and the loaded fields
        ' are not touched.
        oRs = mvarCn.Execute(mvarComando, , 0)
        If oRs.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        mvarBuscaChave = True
' The normal path falls through to this label and the error path reaches it through Resume
' Erro_Chave, so the temporary recordset is closed in both cases.
Erro_Chave:
        If Not oRs Is Nothing Then
            oRs.Close()
        End If
        oRs = Nothing
        Exit Function
Erro_Chave2:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' After an error the flag is cleared, so a following Salva stops with Retorno 2.
        mvarBuscaChave = False
        BuscaChave = False
        Resume Erro_Chave
    End Function
    ''' <summary>
    ''' pModo 1 inserts a new row; any other value updates the existing row. It depends on the flags
    ''' from the last BuscaChave, so BuscaChave must be called again after CodPessoa or DataCodigo
    ''' change.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim mvarComando As String = ""
        Dim mvarFlagIns As Short
        If mvarBuscaChave = False Then
            MsgBox6("oHistCodGfip:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Erro_Salva
        ' Decision table. Key absent and mode 1 gives an insert; key absent and another mode gives
        ' 45. Key present and mode 1 gives 15; key present and another mode gives an update.
        If Not mvarChaveExiste Then
            If pModo = 1 Then
                mvarFlagIns = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                mvarFlagIns = 0
            End If
        End If
        If mvarFlagIns = 1 Then
            ' The column list and the VALUES list are built in the same order, including the
            ' optional document block. Any column added to one list must be added at the same
            ' position in the other.
            mvarComando = "INSERT INTO " & mvarBDEsquema & "HIST_COD_GFIP("
            mvarComando &= "hcgCodPessoa,"
            mvarComando &= "hcgDataCodigo,"
            mvarComando &= "hcgCategTrab,"
            mvarComando &= "hcgClasseContrib,"
            mvarComando &= "hcgOcorrencia,"
            mvarComando &= "hcgCodEmpresa,"
            mvarComando &= "hcgNroFilial,"
            mvarComando &= "hcgNroMatrExterno,"
            mvarComando &= "hcgNroRegistro,"
            mvarComando &= "hcgReserva, hcgESCodCateg, hcgESGrauExp"
            ' The five document columns are included only for this CustomID; for other logins
            ' those columns are never written.
            If CR77LibLogin.HSIS.CustomID = "CST0139" Then
                mvarComando &= ", hcgNroDocumento"
                mvarComando &= ", hcgTipoDocumento"
                mvarComando &= ", hcgDataDocumento"
                mvarComando &= ", hcgDataRetroatDocumento"
                mvarComando &= ", hcgObservacaoDocumento"
            End If
            mvarComando &= ") VALUES ("
            mvarComando &= mhcgCodPessoa & ","
            ' A blank or all-space DataCodigo is stored as NULL. Note that the UPDATE and DELETE
            ' statements always format the date without this check.
            If Trim(mhcgDataCodigo) = "" Then
                mvarComando &= "NULL" & ","
            Else
                mvarComando &= CR_FormatDataEdit(mhcgDataCodigo, mvarTipoBanco, "") & ","
            End If
            ' Single quotes inside text are doubled so the literal stays closed, for example a'b
            ' becomes 'a''b'.
            mvarComando &= "'" & Replace(mhcgCategTrab, "'", "''") & "',"
            mvarComando &= "'" & Replace(mhcgClasseContrib, "'", "''") & "',"
            mvarComando &= "'" & Replace(mhcgOcorrencia, "'", "''") & "',"
            mvarComando &= "'" & Replace(mhcgCodEmpresa, "'", "''") & "',"
            mvarComando &= CStr(mhcgNroFilial) & ","
            mvarComando &= mhcgNroMatrExterno & ","
            mvarComando &= mhcgNroRegistro & ","
            ' Reserva and ObservacaoDocumento go through CR_fCheckTexto instead of the Replace
            ' used for the other text fields.
            mvarComando &= "'" & CR_fCheckTexto(mhcgReserva) & "',"
            mvarComando &= "'" & Replace(mhcgESCodCateg, "'", "''") & "',"
            mvarComando &= CStr(mhcgESGrauExp)
            If CR77LibLogin.HSIS.CustomID = "CST0139" Then
                mvarComando &= ",'" & Replace(mhcgNroDocumento, "'", "''") & "'"
                mvarComando &= ",'" & Replace(mhcgTipoMovimento, "'", "''") & "'"
                ' A document date that IsDate6 rejects, such as an empty string, is written as
                ' null instead of a formatted literal.
                If IsDate6(mhcgDataDocumento) Then
                    mvarComando &= "," & CR_FormatData(mhcgDataDocumento, mvarTipoBanco)
                Else
                    mvarComando &= ", null"
                End If
                If IsDate6(mhcgDataRetroatDocumento) Then
                    mvarComando &= "," & CR_FormatData(mhcgDataRetroatDocumento, mvarTipoBanco)
                Else
                    mvarComando &= ", null"
                End If
                mvarComando &= ",'" & CR_fCheckTexto(mhcgObservacaoDocumento) & "'"
            End If
            mvarComando &= ")"
        Else
            ' The key columns are not in the SET list; they are used only in the WHERE clause.
            ' Changing a row's key therefore takes a delete followed by an insert.
            mvarComando = "UPDATE " & mvarBDEsquema & "HIST_COD_GFIP SET "
            mvarComando &= "hcgCategTrab ='" & Replace(mhcgCategTrab, "'", "''") & "',"
            mvarComando &= "hcgClasseContrib ='" & Replace(mhcgClasseContrib, "'", "''") & "',"
            mvarComando &= "hcgOcorrencia ='" & Replace(mhcgOcorrencia, "'", "''") & "',"
            mvarComando &= "hcgCodEmpresa ='" & Replace(mhcgCodEmpresa, "'", "''") & "',"
            mvarComando &= "hcgNroFilial = " & CStr(mhcgNroFilial) & ","
            mvarComando &= "hcgNroMatrExterno = " & mhcgNroMatrExterno & ","
            mvarComando &= "hcgNroRegistro = " & mhcgNroRegistro & ","
            mvarComando &= "hcgReserva ='" & CR_fCheckTexto(mhcgReserva) & "',"
            mvarComando &= "hcgESCodCateg ='" & Replace(mhcgESCodCateg, "'", "''") & "',"
            mvarComando &= "hcgESGrauExp = " & CStr(mhcgESGrauExp)
            If CR77LibLogin.HSIS.CustomID = "CST0139" Then
                mvarComando &= ", hcgNroDocumento ='" & Replace(mhcgNroDocumento, "'", "''") & "'"
                mvarComando &= ", hcgTipoDocumento ='" & Replace(mhcgTipoMovimento, "'", "''") & "'"
                If IsDate6(mhcgDataDocumento) Then
                    mvarComando &= ", hcgDataDocumento = " & CR_FormatData(mhcgDataDocumento, mvarTipoBanco)
                Else
                    mvarComando &= ", hcgDataDocumento = null"
                End If
                If IsDate6(mhcgDataRetroatDocumento) Then
                    mvarComando &= ", hcgDataRetroatDocumento = " & CR_FormatData(mhcgDataRetroatDocumento, mvarTipoBanco)
                Else
                    mvarComando &= ", hcgDataRetroatDocumento = null"
                End If
                mvarComando &= ", hcgObservacaoDocumento ='" & CR_fCheckTexto(mhcgObservacaoDocumento) & "'"
            End If
            mvarComando &= " WHERE "
            mvarComando &= " hcgCodPessoa = " & mhcgCodPessoa
            mvarComando &= " AND hcgDataCodigo = " & CR_FormatData(mhcgDataCodigo, mvarTipoBanco)
        End If
        mvarCn.Execute(mvarComando)
        ' Retorno becomes 0 as soon as Execute returns without raising an error.
        mvarRetorno = 0
Erro_Salva2:
        Exit Sub
Erro_Salva:
        ' When CR_TrataErros returns 4, Resume runs the failing statement again. Any other result
        ' gives Retorno 2 and exits through Erro_Salva2.
        Select Case CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
            Case 4
                Resume
            Case Else
                mvarRetorno = 2
                Resume Erro_Salva2
        End Select
    End Sub
    ''' <summary>
    ''' Copies the current row of mvarDset into the fields, with Retorno 0 on success and 1 when
    ''' there is no current row. Both MontaSet and LeProximo call it.
    ''' </summary>
    Private Sub sMoveDados()
        Dim oRs As ADODB.Recordset
        On Error GoTo Erro_Move
        oRs = mvarDset
        If oRs Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If oRs.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' A NULL column becomes 0 for numeric fields and "" for text fields, so no property ever
        ' returns DBNull.
        If IsDBNull(oRs.Fields("hcgCodPessoa").Value) Then
            mhcgCodPessoa = 0
        Else
            mhcgCodPessoa = oRs.Fields("hcgCodPessoa").Value
        End If
        If IsDBNull(oRs.Fields("hcgDataCodigo").Value) Then
            mhcgDataCodigo = ""
        Else
            mhcgDataCodigo = oRs.Fields("hcgDataCodigo").Value
        End If
        If IsDBNull(oRs.Fields("hcgCategTrab").Value) Then
            mhcgCategTrab = ""
        Else
            mhcgCategTrab = oRs.Fields("hcgCategTrab").Value
        End If
        If IsDBNull(oRs.Fields("hcgClasseContrib").Value) Then
            mhcgClasseContrib = ""
        Else
            mhcgClasseContrib = oRs.Fields("hcgClasseContrib").Value
        End If
        If IsDBNull(oRs.Fields("hcgOcorrencia").Value) Then
            mhcgOcorrencia = ""
        Else
            mhcgOcorrencia = oRs.Fields("hcgOcorrencia").Value
        End If
        If IsDBNull(oRs.Fields("hcgCodEmpresa").Value) Then
            mhcgCodEmpresa = ""
        Else
            mhcgCodEmpresa = oRs.Fields("hcgCodEmpresa").Value
        End If
        If IsDBNull(oRs.Fields("hcgNroFilial").Value) Then
            mhcgNroFilial = 0
        Else
            mhcgNroFilial = oRs.Fields("hcgNroFilial").Value
        End If
        If IsDBNull(oRs.Fields("hcgNroMatrExterno").Value) Then
            mhcgNroMatrExterno = 0
        Else
            mhcgNroMatrExterno = oRs.Fields("hcgNroMatrExterno").Value
        End If
        If IsDBNull(oRs.Fields("hcgNroRegistro").Value) Then
            mhcgNroRegistro = 0
        Else
            mhcgNroRegistro = oRs.Fields("hcgNroRegistro").Value
        End If
        If IsDBNull(oRs.Fields("hcgReserva").Value) Then
            mhcgReserva = ""
        Else
            mhcgReserva = oRs.Fields("hcgReserva").Value
        End If
        If IsDBNull(oRs.Fields("hcgESCodCateg").Value) Then
            mhcgESCodCateg = ""
        Else
            mhcgESCodCateg = oRs.Fields("hcgESCodCateg").Value
        End If
        If IsDBNull(oRs.Fields("hcgESGrauExp").Value) Then
            mhcgESGrauExp = 0
        Else
            mhcgESGrauExp = oRs.Fields("hcgESGrauExp").Value
        End If

        ' Reads the document columns only for the same CustomID that Salva writes them for; for
        ' other logins those fields keep their earlier values.
        If CR77LibLogin.HSIS.CustomID = "CST0139" Then
            If IsDBNull(oRs.Fields("hcgNroDocumento").Value) Then
                mhcgNroDocumento = ""
            Else
                ' Concatenating with "" turns the field value into text, so a date column is
                ' stored in its string form.
                mhcgNroDocumento = "" & oRs.Fields("hcgNroDocumento").Value
            End If
            If IsDBNull(oRs.Fields("hcgTipoDocumento").Value) Then
                mhcgTipoMovimento = ""
            Else
                mhcgTipoMovimento = "" & oRs.Fields("hcgTipoDocumento").Value
            End If
            If IsDBNull(oRs.Fields("hcgDataDocumento").Value) Then
                mhcgDataDocumento = ""
            Else
                mhcgDataDocumento = "" & oRs.Fields("hcgDataDocumento").Value
            End If
            If IsDBNull(oRs.Fields("hcgDataRetroatDocumento").Value) Then
                mhcgDataRetroatDocumento = ""
            Else
                mhcgDataRetroatDocumento = "" & oRs.Fields("hcgDataRetroatDocumento").Value
            End If
            If IsDBNull(oRs.Fields("hcgObservacaoDocumento").Value) Then
                mhcgObservacaoDocumento = ""
            Else
                mhcgObservacaoDocumento = "" & oRs.Fields("hcgObservacaoDocumento").Value
            End If
        End If

        mvarRetorno = 0
Erro_Move2:
        Exit Sub
Erro_Move:
        ' When CR_TrataErros returns 5, execution resumes at the next statement, and the field
        ' that failed keeps its previous value. Any other result gives Retorno 2 and the copy
        ' stops.
        Select Case CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
            Case 5
                Resume Next
            Case Else
                mvarRetorno = 2
                Resume Erro_Move2
        End Select
    End Sub
    ''' <summary>
    ''' Deletes the row that matches CodPessoa and DataCodigo. BuscaChave is not required first, and
    ''' mvarDset and the fields are left as they were.
    ''' </summary>
    Public Sub Exclui()
        Dim mvarComando As String = ""
        On Error GoTo Erro_Exclui
        mvarComando = "DELETE FROM " & mvarBDEsquema & "HIST_COD_GFIP"
        mvarComando &= " WHERE "
        mvarComando &= " hcgCodPessoa = " & mhcgCodPessoa
        mvarComando &= " AND hcgDataCodigo = " & CR_FormatData(mhcgDataCodigo, mvarTipoBanco)
        mvarCn.Execute(mvarComando)
        ' Retorno is 0 whenever Execute raises no error, whether or not a row matched.
        mvarRetorno = 0
Erro_Exclui2:
        Exit Sub
Erro_Exclui:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Resume Erro_Exclui2
    End Sub
    ''' <summary>
    ''' Advances mvarDset and loads the new row. Retorno 1 marks either no open set or the end of
    ''' the set, which is the usual loop exit.
    ''' </summary>
    Public Sub LeProximo()
        ' Errors are not reported here; an error in MoveNext or EOF leaves Retorno unchanged from
        ' the previous call.
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If
        End If
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes only the recordset this class opened; the connection supplied through BD is left as
    ''' it is.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Both Dispose overloads end in Class_Terminate_VB6, whatever flag is passed.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
