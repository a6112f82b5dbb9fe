' Maps rows of table SAU_PERFIL_PROF_EXPOS onto public properties and reads, inserts, updates and
' deletes them through an ADODB connection that the caller supplies through BD. MontaSet runs a
' SELECT built from the current property values, keeps the recordset open and copies its first row
' into the properties through sMoveDados. LeProximo then advances and copies each following row.
' Writes go through BuscaChave and then Salva: BuscaChave records whether the eight-column key
' exists, and Salva combines that flag with its mode argument to choose INSERT or UPDATE. Results
' come back through Retorno, and errors are caught by On Error handlers and mostly passed to
' CR77Lib.oErr.CR_TrataErros.
Option Strict Off
Option Explicit On

Imports System
Imports VBLibrary.VB6Methods

Class oSauPPPExpos
    Implements IDisposable

    ''' <summary>
    ''' Set by BuscaChave: True when a row with the current key values was found. Salva reads it to
    ''' choose between UPDATE and INSERT.
    ''' </summary>
    Private mvarChaveExiste As Boolean 'cópia local
    ''' <summary>
    ''' Becomes True only after a BuscaChave whose query ran without error, and False when that
    ''' query fails. Salva stops with Retorno 2 while it is False.
    ''' </summary>
    Private mvarBuscaChave As Boolean 'cópia local
    ''' <summary>
    ''' Connection assigned through BD. No code in this class closes it, so it stays with whoever
    ''' supplied it.
    ''' </summary>
    Private mvarCn As ADODB.Connection 'cópia local
    ''' <summary>
    ''' Recordset left open by MontaSet so that LeProximo can walk it. It is closed when MontaSet
    ''' runs again or on Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset 'cópia local
    ''' <summary>
    ''' Result code read through Retorno: 0 success, 1 no row or no more rows, 2 failure or missing
    ''' precondition, 15 Salva asked to insert an existing key, 45 Salva asked to update a missing
    ''' key.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet filters only by company and person. Assigning BD switches it to True, so
    ''' TotalSet = False has to be assigned after BD to filter by the full key.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' A value of 9 sorts MontaSet's result by speDataInicialExpos descending. Any other value
    ''' sorts it ascending, and the remaining sort columns stay ascending either way.
    ''' </summary>
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' Passed to the CR77Lib date formatters. The constructor sets it to -1, and MontaSet and
    ''' BuscaChave show a message and stop while it still has that value.
    ''' </summary>
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' Either empty or ending in '.', so it can be put straight in front of the table name.
    ''' </summary>
    Private mvarBDEsquema As String

    'Colunas da tabela
    Private mspeCodEmpresa As String
    ''' <summary>
    ''' CodEmpresa, CodPessoa, NroFilial, DataInicial, DataInicialExpos, CodGrupoRisco, CodRisco and
    ''' NroSequencial together form the WHERE clause of BuscaChave, the UPDATE and Exclui. The
    ''' UPDATE never changes these columns.
    ''' </summary>
    Private mspeCodPessoa As Integer
    Private mspeNroFilial As Short
    ''' <summary>
    ''' Dates are held as Object because sMoveDados stores either the column's value or "" for NULL.
    ''' The INSERT writes a blank date as NULL.
    ''' </summary>
    Private mspeDataInicial As Object
    ''' <summary>
    ''' Not part of the key. The UPDATE writes it as NULL unless IsDate6 accepts the value.
    ''' </summary>
    Private mspeDataFinal As Object
    Private mspeDataInicialExpos As Object
    Private mspeDataFinalExpos As Object
    Private mspeCodGrupoRisco As Short
    Private mspeCodRisco As Short
    Private mspeAgenteNocivo As String
    Private mspeIntensConcentracao As String
    Private mspeTecnicaUtilizada As String
    Private mspeProtecaoEPIEPC As Short
    Private mspeCodigoGFIP As String
    Private mspeProtecaoEPC As Short
    Private mspeNroCaEPI As String
    Private mspeNroSequencial As Short
    Private mspeQuimicoSubsAtiva As String
    Private mspeObservacao As String

    'Variável local
    Private mspeIdGer As Short


    ''' <summary>
    ''' The value is stored in a Short, so with Option Strict Off the text is converted on
    ''' assignment ("9" becomes 9), and text that is not numeric raises a conversion error. A value
    ''' of 9 makes MontaSet skip rows whose speIdGer is 1 or 2, and any non-zero value makes Salva
    ''' also write speIdGer. sMoveDados never reads it back, so it keeps the caller's value.
    ''' </summary>
    Public WriteOnly Property IdGer() As String
        Set(ByVal Value As String)
            mspeIdGer = Value
        End Set
    End Property
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mspeCodEmpresa
        End Get
        Set(ByVal Value As String)
            mspeCodEmpresa = Value
        End Set
    End Property
    Public Property Observacao() As String
        Get
            Observacao = mspeObservacao
        End Get
        Set(ByVal Value As String)
            mspeObservacao = Value
        End Set
    End Property
    Public Property NroCaEpi() As String
        Get
            NroCaEpi = mspeNroCaEPI
        End Get
        Set(ByVal Value As String)
            mspeNroCaEPI = Value
        End Set
    End Property
    Public Property QuimicoSubsAtiva() As String
        Get
            QuimicoSubsAtiva = mspeQuimicoSubsAtiva
        End Get
        Set(ByVal Value As String)
            mspeQuimicoSubsAtiva = Value
        End Set
    End Property
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mspeCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mspeCodPessoa = Value
        End Set
    End Property
    Public Property NroFilial() As Short
        Get
            NroFilial = mspeNroFilial
        End Get
        Set(ByVal Value As Short)
            mspeNroFilial = Value
        End Set
    End Property
    Public Property DataInicial() As Object
        Get
            DataInicial = mspeDataInicial
        End Get
        Set(ByVal Value As Object)
            mspeDataInicial = Value
        End Set
    End Property
    Public Property DataFinal() As Object
        Get
            DataFinal = mspeDataFinal
        End Get
        Set(ByVal Value As Object)
            mspeDataFinal = Value
        End Set
    End Property
    Public Property DataInicialExpos() As Object
        Get
            DataInicialExpos = mspeDataInicialExpos
        End Get
        Set(ByVal Value As Object)
            mspeDataInicialExpos = Value
        End Set
    End Property
    Public Property DataFinalExpos() As Object
        Get
            DataFinalExpos = mspeDataFinalExpos
        End Get
        Set(ByVal Value As Object)
            mspeDataFinalExpos = Value
        End Set
    End Property
    Public Property CodGrupoRisco() As Short
        Get
            CodGrupoRisco = mspeCodGrupoRisco
        End Get
        Set(ByVal Value As Short)
            mspeCodGrupoRisco = Value
        End Set
    End Property
    Public Property CodRisco() As Short
        Get
            CodRisco = mspeCodRisco
        End Get
        Set(ByVal Value As Short)
            mspeCodRisco = Value
        End Set
    End Property
    Public Property AgenteNocivo() As String
        Get
            AgenteNocivo = mspeAgenteNocivo
        End Get
        Set(ByVal Value As String)
            mspeAgenteNocivo = Value
        End Set
    End Property
    Public Property IntensConcentracao() As String
        Get
            IntensConcentracao = mspeIntensConcentracao
        End Get
        Set(ByVal Value As String)
            mspeIntensConcentracao = Value
        End Set
    End Property
    Public Property TecnicaUtilizada() As String
        Get
            TecnicaUtilizada = mspeTecnicaUtilizada
        End Get
        Set(ByVal Value As String)
            mspeTecnicaUtilizada = Value
        End Set
    End Property
    Public Property ProtecaoEPIEPC() As Short
        Get
            ProtecaoEPIEPC = mspeProtecaoEPIEPC
        End Get
        Set(ByVal Value As Short)
            mspeProtecaoEPIEPC = Value
        End Set
    End Property
    Public Property NroSequencial() As Short
        Get
            NroSequencial = mspeNroSequencial
        End Get
        Set(ByVal Value As Short)
            mspeNroSequencial = Value
        End Set
    End Property
    Public Property ProtecaoEPC() As Short
        Get
            ProtecaoEPC = mspeProtecaoEPC
        End Get
        Set(ByVal Value As Short)
            mspeProtecaoEPC = Value
        End Set
    End Property
    Public Property CodigoGfip() As String
        Get
            CodigoGfip = mspeCodigoGFIP
        End Get
        Set(ByVal Value As String)
            mspeCodigoGFIP = Value
        End Set
    End Property
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Any new connection resets the filter to company and person only. Set TotalSet
            ' afterwards if the full key is wanted.
            mvarTotalSet = True
        End Set
    End Property
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property
    Public WriteOnly Property BDEsquema() As String
        Set(ByVal Value As String)
            mvarBDEsquema = Value
            If mvarBDEsquema <> "" Then
                ' For example, "dbo" becomes "dbo." and the query reads dbo.SAU_PERFIL_PROF_EXPOS.
                ' An empty value skips the append and leaves the table name unqualified.
                If Right(mvarBDEsquema, 1) <> "." Then mvarBDEsquema &= "."
            End If
        End Set
    End Property

    ''' <summary>
    ''' Builds and runs the SELECT, keeps the recordset in mvarDset and loads its first row into the
    ''' properties. Retorno ends as 0 when a row was loaded, 1 when none matched, and 2 for a
    ''' missing connection, an unset TipoBanco or any error.
    ''' </summary>
    Public Sub MontaSet()
        Dim sSQL As String = ""

        If mvarCn Is Nothing Then
            MsgBox6("oSauPPPExpos:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            MsgBox6("oSauPPPExpos:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo TrataErro
        ' Closing the previous result stops a rerun of MontaSet from leaving the old recordset
        ' open.
        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        sSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_EXPOS"
        sSQL = sSQL & " WHERE "
        ' Company and person always filter the rows. The other six key columns filter only when
        ' TotalSet is False, so right after BD is assigned the query returns every row for that
        ' company and person.
        sSQL = sSQL & " speCodEmpresa ='" & Replace(mspeCodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND speCodPessoa = " & mspeCodPessoa
        If Not mvarTotalSet Then
            sSQL = sSQL & " AND speNroFilial = " & mspeNroFilial
            sSQL = sSQL & " AND speDataInicial = " & CR77Lib.oLib.CR_FormatData(mspeDataInicial, mvarTipoBanco)
            sSQL = sSQL & " AND speDataInicialExpos = " & CR77Lib.oLib.CR_FormatData(mspeDataInicialExpos, mvarTipoBanco)
            sSQL = sSQL & " AND speCodGrupoRisco = " & mspeCodGrupoRisco
            sSQL = sSQL & " AND speCodRisco = " & mspeCodRisco
            sSQL = sSQL & " AND speNroSequencial = " & mspeNroSequencial
        End If
        If mspeIdGer = 9 Then
            ' Keeps rows whose speIdGer is NULL or any value other than 1 and 2.
            sSQL = sSQL & " AND (speIdGer Is Null Or (speIdGer <> 1 And speIdGer <>2))"
        End If
        'Ordem do set
        If mvarOrdemSet = 9 Then
            sSQL = sSQL & " ORDER BY speDataInicialExpos DESC, speCodGrupoRisco ASC, speCodRisco ASC, speNroSequencial ASC"
        Else
            sSQL = sSQL & " ORDER BY speDataInicialExpos ASC, speCodGrupoRisco ASC, speCodRisco ASC, speNroSequencial ASC"
        End If
        mvarDset = mvarCn.Execute(sSQL, , 0)
        ' On a match, sMoveDados copies the first row and sets Retorno to 0. The properties, key
        ' columns included, then describe that row, so a following Salva or Exclui acts on it.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If
        Exit Sub

TrataErro:
        ' The handler's answer is ignored here, so every error ends with Retorno 2 and no retry.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Runs a SELECT on the full eight-column key built from the current properties and returns
    ''' True when a row matches. The answer is kept in mvarChaveExiste, and mvarBuscaChave is set,
    ''' so Salva can go ahead. Both flags keep their values until the next call, so Salva acts on
    ''' whichever key was looked up last.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim sSQL As String = ""
        Dim oReg As ADODB.Recordset

        ' Without TipoBanco it returns False after the message and leaves both flags as they were.
        If mvarTipoBanco = -1 Then
            MsgBox6("oSauPPPExpos:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo TrataErro

        sSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_EXPOS"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " speCodEmpresa ='" & Replace(mspeCodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND speCodPessoa = " & mspeCodPessoa
        sSQL = sSQL & " AND speNroFilial = " & mspeNroFilial
        sSQL = sSQL & " AND speDataInicial = " & CR77Lib.oLib.CR_FormatData(mspeDataInicial, mvarTipoBanco)
        sSQL = sSQL & " AND speDataInicialExpos = " & CR77Lib.oLib.CR_FormatData(mspeDataInicialExpos, mvarTipoBanco)
        sSQL = sSQL & " AND speCodGrupoRisco = " & mspeCodGrupoRisco
        sSQL = sSQL & " AND speCodRisco = " & mspeCodRisco
        sSQL = sSQL & " AND speNroSequencial = " & mspeNroSequencial
        oReg = mvarCn.Execute(sSQL, , 0)
        If oReg.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        mvarBuscaChave = True

TrataSaida:
        ' Shared exit for the success and error paths, where the lookup recordset is closed. oReg
        ' is still Nothing if Execute failed, and in that case Close is skipped.
        If Not (oReg Is Nothing) Then
            oReg.Close()
        End If
        oReg = Nothing
        Exit Function

TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: BuscaChave")
        ' Clearing the flag makes a following Salva stop with Retorno 2 instead of acting on an
        ' unknown key state.
        mvarBuscaChave = False
        BuscaChave = False
        Resume TrataSaida
    End Function

    ''' <summary>
    ''' pModo 1 asks for an insert, and any other value asks for an update. Nothing is written
    ''' unless BuscaChave has run successfully first.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim sSQL As String = ""
        Dim iModo As Short

        If Not (mvarBuscaChave) Then
            MsgBox6("oSauPPPExpos:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        ' An existing key with pModo 1 gives Retorno 15, and a missing key with pModo other than 1
        ' gives Retorno 45, both without touching the table. For example, when the row was found
        ' and pModo is 2, iModo becomes 0 and an UPDATE is built.
        If mvarChaveExiste Then
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                iModo = 0
            End If
        Else
            If pModo <> 1 Then
                mvarRetorno = 45
                Exit Sub
            Else
                iModo = 1
            End If
        End If

        If iModo = 1 Then
            ' The column list here and the VALUES below must keep the same order and count,
            ' including the optional speIdGer at the end.
            sSQL = "INSERT INTO " & mvarBDEsquema & "SAU_PERFIL_PROF_EXPOS("
            sSQL = sSQL & "speCodEmpresa,"
            sSQL = sSQL & "speCodPessoa,"
            sSQL = sSQL & "speNroFilial,"
            sSQL = sSQL & "speDataInicial,"
            sSQL = sSQL & "speDataFinal,"
            sSQL = sSQL & "speDataInicialExpos,"
            sSQL = sSQL & "speDataFinalExpos,"
            sSQL = sSQL & "speCodGrupoRisco,"
            sSQL = sSQL & "speCodRisco,"
            sSQL = sSQL & "speAgenteNocivo,"
            sSQL = sSQL & "speIntensConcentracao,"
            sSQL = sSQL & "speTecnicaUtilizada,"
            sSQL = sSQL & "speProtecaoEPIEPC,"
            sSQL = sSQL & "speCodigoGFIP,"
            sSQL = sSQL & "speProtecaoEPC,"
            sSQL = sSQL & "speNroCaEpi,"
            sSQL = sSQL & "speNroSequencial,"
            sSQL = sSQL & "speQuimicoSubsAtiva,"
            ' With IdGer 0, speIdGer is left out of both the column list and the values, so the
            ' INSERT does not set it.
            If mspeIdGer = 0 Then
                sSQL = sSQL & "speObservacao)"
            Else
                sSQL = sSQL & "speObservacao, speIdGer)"
            End If
            sSQL = sSQL & " VALUES ("
            sSQL = sSQL & "'" & Replace(mspeCodEmpresa, "'", "''") & "',"
            sSQL = sSQL & mspeCodPessoa & ","
            sSQL = sSQL & mspeNroFilial & ","
            ' A blank date, such as the "" that sMoveDados stores for NULL, is written as NULL.
            ' Any other value goes through CR_FormatDataEdit with the database type.
            If Trim(mspeDataInicial) = "" Then
                sSQL = sSQL & "NULL,"
            Else
                sSQL = sSQL & CR77Lib.oLib.CR_FormatDataEdit(mspeDataInicial, mvarTipoBanco) & ","
            End If
            If Trim(mspeDataFinal) = "" Then
                sSQL = sSQL & "NULL,"
            Else
                sSQL = sSQL & CR77Lib.oLib.CR_FormatDataEdit(mspeDataFinal, mvarTipoBanco) & ","
            End If
            If Trim(mspeDataInicialExpos) = "" Then
                sSQL = sSQL & "NULL,"
            Else
                sSQL = sSQL & CR77Lib.oLib.CR_FormatDataEdit(mspeDataInicialExpos, mvarTipoBanco) & ","
            End If
            If Trim(mspeDataFinalExpos) = "" Then
                sSQL = sSQL & "NULL,"
            Else
                sSQL = sSQL & CR77Lib.oLib.CR_FormatDataEdit(mspeDataFinalExpos, mvarTipoBanco) & ","
            End If
            sSQL = sSQL & mspeCodGrupoRisco & ","
            sSQL = sSQL & mspeCodRisco & ","
            ' Free-text columns go through CR_fCheckTexto, while code columns such as CodigoGfip
            ' and NroCaEpi only have their single quotes doubled.
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mspeAgenteNocivo) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mspeIntensConcentracao) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mspeTecnicaUtilizada) & "',"
            sSQL = sSQL & mspeProtecaoEPIEPC & ","
            sSQL = sSQL & "'" & Replace(mspeCodigoGFIP, "'", "''") & "',"
            sSQL = sSQL & mspeProtecaoEPC & ","
            sSQL = sSQL & "'" & Replace(mspeNroCaEPI, "'", "''") & "',"
            sSQL = sSQL & mspeNroSequencial & ","
            sSQL = sSQL & "'" & Replace(mspeQuimicoSubsAtiva, "'", "''") & "',"
            If mspeIdGer = 0 Then
                sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mspeObservacao) & "')"
            Else
                sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mspeObservacao) & "',"
                sSQL = sSQL & mspeIdGer & ")"
            End If
        Else
            ' Only non-key columns are set, and the key columns appear only in the WHERE clause.
            ' Changing a key property therefore targets a different row rather than renaming this
            ' one.
            sSQL = "UPDATE " & mvarBDEsquema & "SAU_PERFIL_PROF_EXPOS SET "
            ' The final dates use IsDate6 rather than the INSERT's blank test, so any value it
            ' rejects, not only "", is written as NULL.
            If Not IsDate6(mspeDataFinal) Then
                sSQL = sSQL & "speDataFinal = NULL,"
            Else
                sSQL = sSQL & "speDataFinal = " & CR77Lib.oLib.CR_FormatDataEdit(mspeDataFinal, mvarTipoBanco) & ","
            End If
            If Not IsDate6(mspeDataFinalExpos) Then
                sSQL = sSQL & "speDataFinalExpos = NULL,"
            Else
                sSQL = sSQL & "speDataFinalExpos = " & CR77Lib.oLib.CR_FormatDataEdit(mspeDataFinalExpos, mvarTipoBanco) & ","
            End If
            sSQL = sSQL & "speAgenteNocivo ='" & CR77Lib.oLib.CR_fCheckTexto(mspeAgenteNocivo) & "',"
            sSQL = sSQL & "speIntensConcentracao ='" & CR77Lib.oLib.CR_fCheckTexto(mspeIntensConcentracao) & "',"
            sSQL = sSQL & "speTecnicaUtilizada ='" & CR77Lib.oLib.CR_fCheckTexto(mspeTecnicaUtilizada) & "',"
            sSQL = sSQL & "speProtecaoEPIEPC = " & mspeProtecaoEPIEPC & ","
            sSQL = sSQL & "speCodigoGFIP ='" & Replace(mspeCodigoGFIP, "'", "''") & "',"
            sSQL = sSQL & "speProtecaoEPC = " & mspeProtecaoEPC & ","
            sSQL = sSQL & "speNroCaEPI ='" & Replace(mspeNroCaEPI, "'", "''") & "',"
            sSQL = sSQL & "speQuimicoSubsAtiva ='" & Replace(mspeQuimicoSubsAtiva, "'", "''") & "',"
            If mspeIdGer = 0 Then
                sSQL = sSQL & "speObservacao ='" & CR77Lib.oLib.CR_fCheckTexto(mspeObservacao) & "'"
            Else
                sSQL = sSQL & "speObservacao ='" & CR77Lib.oLib.CR_fCheckTexto(mspeObservacao) & "',"
                sSQL = sSQL & "speIdGer =" & mspeIdGer
            End If
            sSQL = sSQL & " WHERE "
            ' Same key filter as BuscaChave, so the update hits the row whose existence was
            ' checked, as long as the key properties did not change in between.
            sSQL = sSQL & " speCodEmpresa ='" & Replace(mspeCodEmpresa, "'", "''") & "'"
            sSQL = sSQL & " AND speCodPessoa = " & mspeCodPessoa
            sSQL = sSQL & " AND speNroFilial = " & mspeNroFilial
            sSQL = sSQL & " AND speDataInicial = " & CR77Lib.oLib.CR_FormatData(mspeDataInicial, mvarTipoBanco)
            sSQL = sSQL & " AND speDataInicialExpos = " & CR77Lib.oLib.CR_FormatData(mspeDataInicialExpos, mvarTipoBanco)
            sSQL = sSQL & " AND speCodGrupoRisco = " & mspeCodGrupoRisco
            sSQL = sSQL & " AND speCodRisco = " & mspeCodRisco
            sSQL = sSQL & " AND speNroSequencial = " & mspeNroSequencial
        End If

        ' Execute runs after both branches, so the INSERT and the UPDATE share the error handler
        ' below.
        mvarCn.Execute(sSQL)
        mvarRetorno = 0

TrataSaida:
        Exit Sub
TrataErro:
        ' When CR_TrataErros answers vbRetry, Resume runs the failing statement again. Any other
        ' answer sets Retorno 2, and the SQL text is included in the message passed to the
        ' handler.
        If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Salva (SAU_PERFIL_PROF_EXPOS) " & sSQL) = vbRetry Then Resume
        mvarRetorno = 2
        Resume TrataSaida
    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the column fields, turning NULL into "" for text and
    ''' dates and into 0 for numbers. Those are the values Salva treats as blank. speIdGer is not
    ''' read. Retorno becomes 0 after the copy, or 1 when there is no recordset or no current row.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo TrataErro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("speCodEmpresa").Value) Then
            mspeCodEmpresa = ""
        Else
            mspeCodEmpresa = mvarDset.Fields("speCodEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("speCodPessoa").Value) Then
            mspeCodPessoa = 0
        Else
            mspeCodPessoa = mvarDset.Fields("speCodPessoa").Value
        End If
        If IsDBNull(mvarDset.Fields("speNroFilial").Value) Then
            mspeNroFilial = 0
        Else
            mspeNroFilial = mvarDset.Fields("speNroFilial").Value
        End If
        If IsDBNull(mvarDset.Fields("speDataInicial").Value) Then
            mspeDataInicial = ""
        Else
            mspeDataInicial = mvarDset.Fields("speDataInicial").Value
        End If
        If IsDBNull(mvarDset.Fields("speDataFinal").Value) Then
            mspeDataFinal = ""
        Else
            mspeDataFinal = mvarDset.Fields("speDataFinal").Value
        End If
        If IsDBNull(mvarDset.Fields("speDataInicialExpos").Value) Then
            mspeDataInicialExpos = ""
        Else
            mspeDataInicialExpos = mvarDset.Fields("speDataInicialExpos").Value
        End If
        If IsDBNull(mvarDset.Fields("speDataFinalExpos").Value) Then
            mspeDataFinalExpos = ""
        Else
            mspeDataFinalExpos = mvarDset.Fields("speDataFinalExpos").Value
        End If
        If IsDBNull(mvarDset.Fields("speCodGrupoRisco").Value) Then
            mspeCodGrupoRisco = 0
        Else
            mspeCodGrupoRisco = mvarDset.Fields("speCodGrupoRisco").Value
        End If
        If IsDBNull(mvarDset.Fields("speCodRisco").Value) Then
            mspeCodRisco = 0
        Else
            mspeCodRisco = mvarDset.Fields("speCodRisco").Value
        End If
        If IsDBNull(mvarDset.Fields("speAgenteNocivo").Value) Then
            mspeAgenteNocivo = ""
        Else
            mspeAgenteNocivo = mvarDset.Fields("speAgenteNocivo").Value
        End If
        If IsDBNull(mvarDset.Fields("speIntensConcentracao").Value) Then
            mspeIntensConcentracao = ""
        Else
            mspeIntensConcentracao = mvarDset.Fields("speIntensConcentracao").Value
        End If
        If IsDBNull(mvarDset.Fields("speTecnicaUtilizada").Value) Then
            mspeTecnicaUtilizada = ""
        Else
            mspeTecnicaUtilizada = mvarDset.Fields("speTecnicaUtilizada").Value
        End If
        If IsDBNull(mvarDset.Fields("speProtecaoEPIEPC").Value) Then
            mspeProtecaoEPIEPC = 0
        Else
            mspeProtecaoEPIEPC = mvarDset.Fields("speProtecaoEPIEPC").Value
        End If
        If IsDBNull(mvarDset.Fields("speCodigoGFIP").Value) Then
            mspeCodigoGFIP = ""
        Else
            mspeCodigoGFIP = mvarDset.Fields("speCodigoGFIP").Value
        End If
        If IsDBNull(mvarDset.Fields("speProtecaoEPC").Value) Then
            mspeProtecaoEPC = 0
        Else
            mspeProtecaoEPC = mvarDset.Fields("speProtecaoEPC").Value
        End If
        If IsDBNull(mvarDset.Fields("speNroCaEPI").Value) Then
            mspeNroCaEPI = ""
        Else
            mspeNroCaEPI = mvarDset.Fields("speNroCaEPI").Value
        End If
        If IsDBNull(mvarDset.Fields("speNroSequencial").Value) Then
            mspeNroSequencial = 0
        Else
            mspeNroSequencial = mvarDset.Fields("speNroSequencial").Value
        End If
        If IsDBNull(mvarDset.Fields("speQuimicoSubsAtiva").Value) Then
            mspeQuimicoSubsAtiva = ""
        Else
            mspeQuimicoSubsAtiva = mvarDset.Fields("speQuimicoSubsAtiva").Value
        End If
        If IsDBNull(mvarDset.Fields("speObservacao").Value) Then
            mspeObservacao = ""
        Else
            mspeObservacao = mvarDset.Fields("speObservacao").Value
        End If
        mvarRetorno = 0

TrataSaida:
        Exit Sub

TrataErro:
        ' vbIgnore resumes after the failing statement, so one unreadable column is skipped and
        ' the rest still load. Any other answer sets Retorno 2 and stops the copy.
        If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MoveDados") = vbIgnore Then Resume Next
        mvarRetorno = 2
        Resume TrataSaida
    End Sub
    ''' <summary>
    ''' Deletes the rows that match the eight key values. The number of affected rows is not
    ''' checked, so Retorno 0 also follows a delete that matched nothing. Without a connection,
    ''' Execute raises and the handler sets Retorno 2.
    ''' </summary>
    Public Sub Exclui()
        Dim sSQL As String = ""

        On Error GoTo TrataErro

        sSQL = "DELETE FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_EXPOS"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " speCodEmpresa ='" & Replace(mspeCodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND speCodPessoa = " & mspeCodPessoa
        sSQL = sSQL & " AND speNroFilial = " & mspeNroFilial
        sSQL = sSQL & " AND speDataInicial = " & CR77Lib.oLib.CR_FormatData(mspeDataInicial, mvarTipoBanco)
        sSQL = sSQL & " AND speDataInicialExpos = " & CR77Lib.oLib.CR_FormatData(mspeDataInicialExpos, mvarTipoBanco)
        sSQL = sSQL & " AND speCodGrupoRisco = " & mspeCodGrupoRisco
        sSQL = sSQL & " AND speCodRisco = " & mspeCodRisco
        sSQL = sSQL & " AND speNroSequencial = " & mspeNroSequencial
        mvarCn.Execute(sSQL)
        mvarRetorno = 0
        Exit Sub

TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Exclui")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Advances the recordset opened by MontaSet and loads the next row. Retorno 1 marks the end,
    ''' so a loop of LeProximo calls after MontaSet stops when Retorno turns 1.
    ''' </summary>
    Public Sub LeProximo()
        ' Resume Next ignores any error here, so a failed MoveNext falls through to the EOF test
        ' without reporting a code of its own.
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Releases only the recordset, and the connection from BD stays open. Resume Next lets
    ''' disposal finish even if closing the recordset raises.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        'Inicialização de variáveis locais
        mvarChaveExiste = False
        ' TipoBanco starts at -1 so that MontaSet and BuscaChave can detect that it was never set.
        ' Numeric key fields start at 0 and the date Objects at Nothing, and mvarTotalSet starts
        ' False until BD is assigned.
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1
        mvarBDEsquema = ""

        'Inicialização das colunas
        mspeCodEmpresa = ""
        ' Text columns start as "", so an unset property is written as an empty string literal in
        ' the generated SQL.
        mspeAgenteNocivo = ""
        mspeIntensConcentracao = ""
        mspeTecnicaUtilizada = ""
        mspeCodigoGFIP = ""
        mspeNroCaEPI = ""
        mspeQuimicoSubsAtiva = ""
        mspeObservacao = ""
        Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not consulted, so both paths only close the recordset through
    ''' Class_Terminate_VB6.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
