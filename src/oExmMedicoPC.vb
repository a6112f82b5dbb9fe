' Reads, pages through, inserts, updates and deletes rows of the EXAME_MEDICO table for one
' company, holding the current row's columns in private fields that the public properties expose.
' A caller sets BD, TipoBanco and CodEmpresa (plus CodExameMedico for a single record), then calls
' one of the MontaSet variants. Each variant runs a query, keeps the recordset open in mvarDset
' and copies the first row into the fields through sMoveDados, and LeProximo then moves on row by
' row. Saving is two-step: BuscaChave records whether the key already exists, and Salva uses that
' to choose INSERT or UPDATE. Every operation reports its outcome through Retorno, and Dispose
' closes any open recordset.
Option Explicit On

Imports CR77Lib

''' <summary>
''' Implements IDisposable so that Dispose can close the recordset left open by the MontaSet
''' methods.
''' </summary>
Friend Class oExmMedicoPC
	Implements System.IDisposable

       'Padrões para Banco de Dados
       '----------------------------
       Private mvarChaveExiste As Boolean = False
       ''' <summary>
       ''' Becomes True only when BuscaChave finishes its query and False when BuscaChave fails;
       ''' Salva refuses to run while it is False and does not clear it afterwards, so each later
       ''' Salva relies on the latest BuscaChave result.
       ''' </summary>
       Private mvarBuscaChave As Boolean = False

       'Variáveis de Banco de Dados
       '---------------------------
       Private mvarCn As ADODB.Connection = Nothing
       ''' <summary>
       ''' Recordset shared by the MontaSet methods, sMoveDados and LeProximo; any previous one is
       ''' closed before a new query and again when the object terminates.
       ''' </summary>
       Private mvarDset As ADODB.Recordset = Nothing

       'Padrões para Retorno e Set
       '--------------------------
       Private mvarRetorno As Short
       ''' <summary>
       ''' Selects the query shape: True lists every exam of the company ordered by code, False
       ''' looks up the single exam matching CodExameMedico; setting BD also forces it to True.
       ''' </summary>
       Private mvarTotalSet As Boolean

       'Padrões para Ordenação e Ambiente de Desenvolvimento
       '----------------------------------------------------
       Private mvarOrdemSet As Short
       ''' <summary>
       ''' -1 means the type was never set; the MontaSet methods and BuscaChave stop with a message
       ''' in that case, Exclui skips its transaction when the value is 2, and MontaSet_DY00002421
       ''' passes it to the date formatter.
       ''' </summary>
       Private mvarTipoBanco As Short = -1

       'Variáveis de campos da tabela EXAME_MEDICO
       '------------------------------------------
       Private mexmCodEmpresa As String = ""
       Private mexmCodExameMedico As String = ""
       Private mexmDenominacao As String = ""
       Private mexmTipoExame As Short
       Private mexmPeriodicidade As Short
       Private mexmComplPartExAdm As Short
       Private mexmComplPartExDem As Short
       Private mexmComplPartExPer As Short
       Private mexmComplPartExRet As Short
       Private mexmComplPartExTrc As Short
       Private mexmSexo As Short
       Private mexmMenores As Short
       Private mexmSubNormal As Short
       ''' <summary>
       ''' Only numeric field that goes through oLib conversions in both directions:
       ''' CR_fFormataValor when read and CR_DesformatVlr when written.
       ''' </summary>
       Private mexmCustoExame As Double
       Private mexmObservacao As String = ""
       Private mexmValidade As Short
       Private mexmIdRelAnual As Short
       Private mexmExmMedCplMenor18 As Short
       Private mexmExmMedCpl18a45 As Short
       Private mexmExmMedCplMaior45 As Short

       'Property de campos da tabela EXAME_MEDICO
       '-----------------------------------------
       Public Property ExmMedCpl18a45() As Short
           Get
               ExmMedCpl18a45 = mexmExmMedCpl18a45
           End Get
           Set(ByVal Value As Short)
               mexmExmMedCpl18a45 = Value
           End Set
       End Property

       Public Property ExmMedCplMaior45() As Short
           Get
               ExmMedCplMaior45 = mexmExmMedCplMaior45
           End Get
           Set(ByVal Value As Short)
               mexmExmMedCplMaior45 = Value
           End Set
       End Property


       Public Property ExmMedCplMenor18() As Short
           Get
               ExmMedCplMenor18 = mexmExmMedCplMenor18
           End Get
           Set(ByVal Value As Short)
               mexmExmMedCplMenor18 = Value
           End Set
       End Property


       ''' <summary>
       ''' Company part of the record key; sMoveDados overwrites it with the value read from each
       ''' row.
       ''' </summary>
       Public Property CodEmpresa() As String
           Get
               CodEmpresa = mexmCodEmpresa
           End Get
           Set(ByVal Value As String)
               mexmCodEmpresa = Value
           End Set
       End Property
       ''' <summary>
       ''' Exam part of the record key, used by the single-record MontaSet queries, BuscaChave, the
       ''' UPDATE, and Exclui; sMoveDados overwrites it while rows are read.
       ''' </summary>
       Public Property CodExameMedico() As String
           Get
               CodExameMedico = mexmCodExameMedico
           End Get
           Set(ByVal Value As String)
               mexmCodExameMedico = Value
           End Set
       End Property
       Public Property Denominacao() As String
           Get
               Denominacao = mexmDenominacao
           End Get
           Set(ByVal Value As String)
               mexmDenominacao = Value
           End Set
       End Property
       ''' <summary>
       ''' MontaSet_15446 and MontaSet_DY00002421 filter on this column being equal to 1 or
       ''' different from 1.
       ''' </summary>
       Public Property TipoExame() As Short
           Get
               TipoExame = mexmTipoExame
           End Get
           Set(ByVal Value As Short)
               mexmTipoExame = Value
           End Set
       End Property
       Public Property Periodicidade() As Short
           Get
               Periodicidade = mexmPeriodicidade
           End Get
           Set(ByVal Value As Short)
               mexmPeriodicidade = Value
           End Set
       End Property
       Public Property ComplPartExAdm() As Short
           Get
               ComplPartExAdm = mexmComplPartExAdm
           End Get
           Set(ByVal Value As Short)
               mexmComplPartExAdm = Value
           End Set
       End Property
       Public Property ComplPartExDem() As Short
           Get
               ComplPartExDem = mexmComplPartExDem
           End Get
           Set(ByVal Value As Short)
               mexmComplPartExDem = Value
           End Set
       End Property
       Public Property ComplPartExPer() As Short
           Get
               ComplPartExPer = mexmComplPartExPer
           End Get
           Set(ByVal Value As Short)
               mexmComplPartExPer = Value
           End Set
       End Property
       Public Property ComplPartExRet() As Short
           Get
               ComplPartExRet = mexmComplPartExRet
           End Get
           Set(ByVal Value As Short)
               mexmComplPartExRet = Value
           End Set
       End Property
       Public Property ComplPartExTrc() As Short
           Get
               ComplPartExTrc = mexmComplPartExTrc
           End Get
           Set(ByVal Value As Short)
               mexmComplPartExTrc = Value
           End Set
       End Property
       Public Property Sexo() As Short
           Get
               Sexo = mexmSexo
           End Get
           Set(ByVal Value As Short)
               mexmSexo = Value
           End Set
       End Property
       Public Property Menores() As Short
           Get
               Menores = mexmMenores
           End Get
           Set(ByVal Value As Short)
               mexmMenores = Value
           End Set
       End Property
       Public Property SubNormal() As Short
           Get
               SubNormal = mexmSubNormal
           End Get
           Set(ByVal Value As Short)
               mexmSubNormal = Value
           End Set
       End Property
       Public Property CustoExame() As Double
           Get
               CustoExame = mexmCustoExame
           End Get
           Set(ByVal Value As Double)
               mexmCustoExame = Value
           End Set
       End Property
       Public Property Observacao() As String
           Get
               Observacao = mexmObservacao
           End Get
           Set(ByVal Value As String)
               mexmObservacao = Value
           End Set
       End Property
       Public Property Validade() As Short
           Get
               Validade = mexmValidade
           End Get
           Set(ByVal Value As Short)
               mexmValidade = Value
           End Set
       End Property
       Public Property IdRelAnual() As Short
           Get
               IdRelAnual = mexmIdRelAnual
           End Get
           Set(ByVal Value As Short)
               mexmIdRelAnual = Value
           End Set
       End Property

       '**********************************************************************************
       'Properties Padrao
       '**********************************************************************************
       'Property do Banco de Dados
       '--------------------------
       Public Property BD() As ADODB.Connection
           Get
               BD = mvarCn
           End Get
           Set(ByVal Value As ADODB.Connection)
               ' Assigning the connection also resets mvarTotalSet to True, so a caller who wants
               ' a single-record query must set TotalSet to False after setting BD, not before.
               mvarCn = Value
               mvarTotalSet = True
           End Set
       End Property

       'Property de Retorno
       '-------------------
       Public ReadOnly Property Retorno() As Short
           Get
               ' Read after each call to see which of the outcome codes the last operation left.
               Retorno = mvarRetorno
           End Get
       End Property

       'Property de Set
       '---------------
       Public WriteOnly Property TotalSet() As Boolean
           Set(ByVal Value As Boolean)
               ' Set to False to query one exam by CodExameMedico; remember that a later
               ' assignment to BD sets it back to True.
               mvarTotalSet = Value
           End Set
       End Property

       'Properties de Ambiente de Desenvolvimento
       '-----------------------------------------
       Public WriteOnly Property TipoBanco() As Short
           Set(ByVal Value As Short)
               ' Must be set before any query; the -1 default makes the MontaSet methods and
               ' BuscaChave refuse to run.
               mvarTipoBanco = Value
           End Set
       End Property

       'Properties de Ordenação
       '------------------------
       Public WriteOnly Property OrdemSet() As Short
           Set(ByVal Value As Short)
               mvarOrdemSet = Value
           End Set
       End Property

       'Duplica as aspas simples de um texto usado na SQL
       '-------------------------------------------------
       Private Function fAspas(ByVal pTexto As String) As String
           ' Doubles every single quote so the value can sit inside a quoted SQL literal, e.g.
           ' AB'C becomes AB''C; text without quotes is returned unchanged.
           fAspas = Replace(pTexto, "'", "''")
       End Function

       '**********************************************************************************
       'Método Monta Set de Consulta
       '**********************************************************************************
       Public Sub MontaSet()
           Dim pSQL As String

           pSQL = ""

           'Verifica a existência do Banco de Dados
           '---------------------------------------
           If mvarCn Is Nothing Then
               Call VBLibrary.VB6Methods.MsgBox6("oExmMedicoPC:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
               mvarRetorno = 2
               Exit Sub
           End If

           'Verifica o tipo de banco de dados
           '---------------------------------
           If mvarTipoBanco = -1 Then
               Call VBLibrary.VB6Methods.MsgBox6("oExmMedicoPC:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
               mvarRetorno = 2
               Exit Sub
           End If

           ' From here any failure (closing the old recordset, running the query, reading the
           ' first row) jumps to Trata_Erro and leaves Retorno at 2.
           On Error GoTo Trata_Erro

           'Verifica Fechamento do Dset
           '---------------------------
           If Not mvarDset Is Nothing Then
               mvarDset.Close()
               mvarDset = Nothing
           End If

           'Montagem da SQL de Consulta
           '---------------------------
           pSQL = "SELECT * FROM EXAME_MEDICO"
           pSQL = pSQL & " WHERE "
           ' With CodEmpresa 01 and TotalSet True the finished text reads SELECT * FROM
           ' EXAME_MEDICO WHERE  exmCodEmpresa ='01' ORDER BY exmCodExameMedico; the doubled space
           ' is harmless.
           pSQL = pSQL & " exmCodEmpresa ='" & fAspas(mexmCodEmpresa) & "'"

           ' The key filter and the ordering are exclusive: a single-key query needs no ORDER BY,
           ' and the full listing must not be narrowed to one code.
           If Not mvarTotalSet Then
               pSQL = pSQL & " AND exmCodExameMedico ='" & fAspas(mexmCodExameMedico) & "'"
           Else
               'Montagem da Ordenação
               '---------------------
               pSQL = pSQL & " ORDER BY exmCodExameMedico"
           End If

           ' The returned recordset replaces mvarDset and stays open after the method ends, since
           ' LeProximo keeps reading from it.
           mvarDset = mvarCn.Execute(pSQL, , 0)

           'Verifica final do arquivo e exece a flag de retorno
           '---------------------------------------------------
           If mvarDset.EOF Then
               mvarRetorno = 1
           Else
               ' sMoveDados sets Retorno to 0 on success or 2 if a column cannot be read or
               ' converted.
               Call sMoveDados()
           End If
           Exit Sub

Trata_Erro:
           Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
           mvarRetorno = 2
           Exit Sub
       End Sub
       ''' <summary>
       ''' Same flow as MontaSet with one extra filter: when pExameOcupacional is True only rows
       ''' with exmTipoExame equal to 1 are returned, otherwise only rows with any other value. Its
       ''' handler is installed before the validation checks, but they exit directly and do not use
       ''' it.
       ''' </summary>
       Public Sub MontaSet_15446(ByRef pExameOcupacional As Boolean)
           Dim pSQL As String

           On Error GoTo Trata_Erro
           pSQL = ""

           'Verifica a existência do Banco de Dados
           '---------------------------------------
           If mvarCn Is Nothing Then
               Call VBLibrary.VB6Methods.MsgBox6("oExmMedicoPC:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
               mvarRetorno = 2
               Exit Sub
           End If

           'Verifica o tipo de banco de dados
           '---------------------------------
           If mvarTipoBanco = -1 Then
               Call VBLibrary.VB6Methods.MsgBox6("oExmMedicoPC:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
               mvarRetorno = 2
               Exit Sub
           End If


           'Verifica Fechamento do Dset
           '---------------------------
           If Not mvarDset Is Nothing Then
               mvarDset.Close()
               mvarDset = Nothing
           End If

           'Montagem da SQL de Consulta
           '---------------------------
           pSQL = "SELECT * FROM EXAME_MEDICO"
           pSQL = pSQL & " WHERE "
           pSQL = pSQL & "exmCodEmpresa = '" & fAspas(mexmCodEmpresa) & "'"
           ' The flag is passed ByRef but only read here, so the caller's variable is not changed.
           If pExameOcupacional Then
               pSQL = pSQL & " AND exmTipoExame = 1"
           Else
               pSQL = pSQL & " AND exmTipoExame <> 1"
           End If

           If Not mvarTotalSet Then
               pSQL = pSQL & " AND exmCodExameMedico = '" & fAspas(mexmCodExameMedico) & "'"
           Else
               'Montagem da Ordenação
               '---------------------
               pSQL = pSQL & " ORDER BY exmCodExameMedico"
           End If

           mvarDset = mvarCn.Execute(pSQL, , 0)

           'Verifica final do arquivo e exece a flag de retorno
           '---------------------------------------------------
           If mvarDset.EOF Then
               mvarRetorno = 1
           Else
               Call sMoveDados()
           End If
           Exit Sub

Trata_Erro:
           Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet_15446")
           mvarRetorno = 2
           Exit Sub
       End Sub

       ''' <summary>
       ''' Lists the company's exams that appear in at least one SAU_CONVOCACAO row, optionally only
       ''' those with a convocation date in a given range, split by the same exmTipoExame rule as
       ''' MontaSet_15446; the results fill the same fields and feed LeProximo.
       ''' </summary>
       Public Sub MontaSet_DY00002421(ByRef pExameOcupacional As Boolean, ByRef pDataExameInicio As String, ByRef pDataExameFim As String)
           Dim pSQL As String

           On Error GoTo Trata_Erro
           pSQL = ""

           'Verifica a existência do Banco de Dados
           '---------------------------------------
           If mvarCn Is Nothing Then
               Call VBLibrary.VB6Methods.MsgBox6("oExmMedicoPC:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
               mvarRetorno = 2
               Exit Sub
           End If

           'Verifica o tipo de banco de dados
           '---------------------------------
           If mvarTipoBanco = -1 Then
               Call VBLibrary.VB6Methods.MsgBox6("oExmMedicoPC:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
               mvarRetorno = 2
               Exit Sub
           End If


           'Verifica Fechamento do Dset
           '---------------------------
           If Not mvarDset Is Nothing Then
               mvarDset.Close()
               mvarDset = Nothing
           End If

           'Montagem da SQL de Consulta
           '---------------------------
           pSQL = "SELECT DISTINCT EXAME_MEDICO.*"
           pSQL = pSQL & " FROM "
           pSQL = pSQL & "EXAME_MEDICO INNER JOIN SAU_CONVOCACAO ON EXAME_MEDICO.exmCodExameMedico = SAU_CONVOCACAO.scnCodExameMedico"
           pSQL = pSQL & " WHERE "
           pSQL = pSQL & "EXAME_MEDICO.exmCodEmpresa = '" & fAspas(mexmCodEmpresa) & "'"
           If pExameOcupacional Then
               pSQL = pSQL & " AND EXAME_MEDICO.exmTipoExame = 1"
           Else
               pSQL = pSQL & " AND EXAME_MEDICO.exmTipoExame <> 1"
           End If

           ' The date range is applied only when both bounds are given; if either string is empty
           ' the query ignores dates entirely rather than using an open-ended range.
           If pDataExameInicio <> "" And pDataExameFim <> "" Then
               ' Each bound is formatted by oLib.CR_FormatData using mvarTipoBanco and appended
               ' without extra quotes, so the formatter's output must already be a complete SQL
               ' date literal.
               pSQL = pSQL & " AND SAU_CONVOCACAO.scnDataExame BETWEEN " & oLib.CR_FormatData(pDataExameInicio, mvarTipoBanco)
               pSQL = pSQL & " AND " & oLib.CR_FormatData(pDataExameFim, mvarTipoBanco)
           End If

           ' Columns are qualified with EXAME_MEDICO here because the join brings in a second
           ' table.
           If Not mvarTotalSet Then
               pSQL = pSQL & " AND EXAME_MEDICO.exmCodExameMedico = '" & fAspas(mexmCodExameMedico) & "'"
           Else
               'Montagem da Ordenação
               '---------------------
               pSQL = pSQL & " ORDER BY EXAME_MEDICO.exmCodExameMedico ASC"
           End If

           mvarDset = mvarCn.Execute(pSQL, , 0)

           'Verifica final do arquivo e exece a flag de retorno
           '---------------------------------------------------
           If mvarDset.EOF Then
               mvarRetorno = 1
           Else
               Call sMoveDados()
           End If
           Exit Sub

Trata_Erro:
           Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet_DY00002421")
           mvarRetorno = 2
           Exit Sub
       End Sub
       ''' <summary>
       ''' Checks whether a row with the current CodEmpresa and CodExameMedico exists, returns the
       ''' answer and records it in mvarChaveExiste and mvarBuscaChave for Salva. Call it after
       ''' setting both key properties and again whenever they change.
       ''' </summary>
       Public Function BuscaChave() As Boolean
           Dim pSQL As String
           Dim pDsetBusca As ADODB.Recordset

           pSQL = ""

           'Verifica se o tipo de banco foi informado
           '-----------------------------------------
           If mvarTipoBanco = -1 Then
               Call VBLibrary.VB6Methods.MsgBox6("oExmMedicoPC:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
               Exit Function
           End If

           On Error GoTo Trata_Erro

           'Verifica Existência da chave
           '----------------------------
           pSQL = "SELECT * FROM EXAME_MEDICO"
           pSQL = pSQL & " WHERE "
           pSQL = pSQL & " exmCodEmpresa ='" & fAspas(mexmCodEmpresa) & "'"
           pSQL = pSQL & " AND exmCodExameMedico ='" & fAspas(mexmCodExameMedico) & "'"

           ' A separate local recordset is used so the lookup does not disturb mvarDset and a
           ' listing being read through LeProximo.
           pDsetBusca = mvarCn.Execute(pSQL, , 0)

           If pDsetBusca.EOF Then
               mvarChaveExiste = False
               BuscaChave = False
           Else
               mvarChaveExiste = True
               BuscaChave = True
           End If
           ' Set only after the query has completed, so Salva can tell a real answer from a failed
           ' lookup.
           mvarBuscaChave = True

' Reached on success by falling through and on error through Resume, so the lookup recordset is
' released on both paths.
Trata_Fim:
           If Not pDsetBusca Is Nothing Then
               pDsetBusca.Close()
           End If
           pDsetBusca = Nothing
           Exit Function

' A failed lookup clears mvarBuscaChave, which makes the next Salva stop with its BuscaChave
' message instead of guessing the mode.
Trata_Erro:
           Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
           mvarBuscaChave = False
           BuscaChave = False
           ' Resume also clears the error state before the cleanup runs.
           Resume Trata_Fim
       End Function
       ''' <summary>
       ''' Writes the current fields to EXAME_MEDICO; pModo 1 asks for an insert and any other value
       ''' asks for an update, and the result of the preceding BuscaChave decides whether the
       ''' request is carried out.
       ''' </summary>
       Public Sub Salva(ByVal pModo As Short)
           Dim pSQL As String
           Dim tpModo As Short

           pSQL = ""

           'Verifica a execução do método Busca Chave
           '-----------------------------------------
           If Not mvarBuscaChave Then
               Call VBLibrary.VB6Methods.MsgBox6("oExmMedicoPC:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
               mvarRetorno = 2
               Exit Sub
           End If

           On Error GoTo Trata_Erro

           'Tratamento de Modos
           '-------------------
           If Not mvarChaveExiste Then
               If pModo = 1 Then
                   tpModo = 1
               Else
                   mvarRetorno = 45
                   GoTo Trata_Fim
               End If
           Else
               If pModo = 1 Then
                   mvarRetorno = 15
                   GoTo Trata_Fim
               Else
                   tpModo = 0
               End If
           End If

           ' tpModo is 1 only in the insert case; every other path that reaches here is an update.
           If tpModo = 1 Then
               'Inclusão de Dados
               '-----------------
               pSQL = "INSERT INTO EXAME_MEDICO("
               pSQL = pSQL & "exmCodEmpresa,"
               pSQL = pSQL & "exmCodExameMedico,"
               pSQL = pSQL & "exmDenominacao,"
               pSQL = pSQL & "exmTipoExame,"
               pSQL = pSQL & "exmPeriodicidade,"
               pSQL = pSQL & "exmComplPartExAdm,"
               pSQL = pSQL & "exmComplPartExDem,"
               pSQL = pSQL & "exmComplPartExPer,"
               pSQL = pSQL & "exmComplPartExRet,"
               pSQL = pSQL & "exmComplPartExTrc,"
               pSQL = pSQL & "exmSexo,"
               pSQL = pSQL & "exmMenores,"
               pSQL = pSQL & "exmSubNormal,"
               pSQL = pSQL & "exmCustoExame,"
               pSQL = pSQL & "exmObservacao,"
               pSQL = pSQL & "exmValidade,"
               pSQL = pSQL & "exmIdRelAnual,"
               pSQL = pSQL & "exmExmMedCplMenor18,"
               pSQL = pSQL & "exmExmMedCpl18a45,"
               pSQL = pSQL & "exmExmMedCplMaior45)"

               pSQL = pSQL & " VALUES ("
               ' Key values are quoted with fAspas while the two free-text columns go through
               ' oLib.CR_fCheckTexto instead.
               pSQL = pSQL & "'" & fAspas(mexmCodEmpresa) & "',"
               pSQL = pSQL & "'" & fAspas(mexmCodExameMedico) & "',"
               pSQL = pSQL & "'" & oLib.CR_fCheckTexto(mexmDenominacao) & "',"
               ' Short fields are appended as plain numbers, so a field never loaded or set stays
               ' at 0 and is written as 0.
               pSQL = pSQL & mexmTipoExame & ","
               pSQL = pSQL & mexmPeriodicidade & ","
               pSQL = pSQL & mexmComplPartExAdm & ","
               pSQL = pSQL & mexmComplPartExDem & ","
               pSQL = pSQL & mexmComplPartExPer & ","
               pSQL = pSQL & mexmComplPartExRet & ","
               pSQL = pSQL & mexmComplPartExTrc & ","
               pSQL = pSQL & mexmSexo & ","
               pSQL = pSQL & mexmMenores & ","
               pSQL = pSQL & mexmSubNormal & ","
               ' The cost is turned into text by CStr and then passed through oLib.CR_DesformatVlr
               ' before it is placed unquoted in the SQL.
               pSQL = pSQL & oLib.CR_DesformatVlr(CStr(mexmCustoExame)) & ","
               pSQL = pSQL & "'" & oLib.CR_fCheckTexto(mexmObservacao) & "',"
               pSQL = pSQL & mexmValidade & ","
               pSQL = pSQL & mexmIdRelAnual & ","
               pSQL = pSQL & mexmExmMedCplMenor18 & ","
               pSQL = pSQL & mexmExmMedCpl18a45 & ","
               pSQL = pSQL & mexmExmMedCplMaior45 & ")"
           Else
               'Alteração de Dados
               '------------------
               pSQL = "UPDATE EXAME_MEDICO SET "
               pSQL = pSQL & "exmDenominacao ='" & oLib.CR_fCheckTexto(mexmDenominacao) & "',"
               pSQL = pSQL & "exmTipoExame = " & mexmTipoExame & ","
               pSQL = pSQL & "exmPeriodicidade = " & mexmPeriodicidade & ","
               pSQL = pSQL & "exmComplPartExAdm = " & mexmComplPartExAdm & ","
               pSQL = pSQL & "exmComplPartExDem = " & mexmComplPartExDem & ","
               pSQL = pSQL & "exmComplPartExPer = " & mexmComplPartExPer & ","
               pSQL = pSQL & "exmComplPartExRet = " & mexmComplPartExRet & ","
               pSQL = pSQL & "exmComplPartExTrc = " & mexmComplPartExTrc & ","
               pSQL = pSQL & "exmSexo = " & mexmSexo & ","
               pSQL = pSQL & "exmMenores = " & mexmMenores & ","
               pSQL = pSQL & "exmSubNormal = " & mexmSubNormal & ","
               pSQL = pSQL & "exmCustoExame = " & oLib.CR_DesformatVlr(CStr(mexmCustoExame)) & ","
               pSQL = pSQL & "exmObservacao ='" & oLib.CR_fCheckTexto(mexmObservacao) & "',"
               pSQL = pSQL & "exmValidade = " & mexmValidade & ","
               pSQL = pSQL & "exmIdRelAnual = " & mexmIdRelAnual & ","
               pSQL = pSQL & "exmExmMedCplMenor18 = " & mexmExmMedCplMenor18 & ","
               pSQL = pSQL & "exmExmMedCpl18a45 = " & mexmExmMedCpl18a45 & ","
               pSQL = pSQL & "exmExmMedCplMaior45 = " & mexmExmMedCplMaior45

               pSQL = pSQL & " WHERE "
               pSQL = pSQL & " exmCodEmpresa ='" & fAspas(mexmCodEmpresa) & "'"
               pSQL = pSQL & " AND exmCodExameMedico ='" & fAspas(mexmCodExameMedico) & "'"
           End If

           ' The statement runs directly on the connection with no transaction of its own, and the
           ' number of affected rows is not checked.
           mvarCn.Execute(pSQL)
           ' mvarChaveExiste is not updated after an insert, so a second Salva without a new
           ' BuscaChave still takes the insert path.
           mvarRetorno = 0

Trata_Fim:
           Exit Sub

Trata_Erro:
           Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
           mvarRetorno = 2
           Resume Trata_Fim
       End Sub

       ''' <summary>
       ''' Copies the recordset's current row into the private fields, turning each NULL into an
       ''' empty string or 0; a NULL exmSexo, for example, leaves Sexo at 0. Called by the MontaSet
       ''' methods and LeProximo.
       ''' </summary>
       Private Sub sMoveDados()
           On Error GoTo Trata_Erro

           ' These guards let LeProximo call it without checking first; both cases set Retorno to
           ' 1 and leave the fields untouched.
           If mvarDset Is Nothing Then
               mvarRetorno = 1
               Exit Sub
           End If

           If mvarDset.EOF Then
               mvarRetorno = 1
               Exit Sub
           End If

           ' Columns are fetched by name, so a missing column raises an error that sends control
           ' to Trata_Erro with the fields only partly updated.
           If IsDBNull(mvarDset.Fields("exmCodEmpresa").Value) Then
               mexmCodEmpresa = ""
           Else
               mexmCodEmpresa = CStr(mvarDset.Fields("exmCodEmpresa").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmCodExameMedico").Value) Then
               mexmCodExameMedico = ""
           Else
               mexmCodExameMedico = CStr(mvarDset.Fields("exmCodExameMedico").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmDenominacao").Value) Then
               mexmDenominacao = ""
           Else
               mexmDenominacao = CStr(mvarDset.Fields("exmDenominacao").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmTipoExame").Value) Then
               mexmTipoExame = 0
           Else
               ' CShort raises an overflow error for stored values outside -32768 to 32767, which
               ' also ends in Trata_Erro.
               mexmTipoExame = CShort(mvarDset.Fields("exmTipoExame").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmPeriodicidade").Value) Then
               mexmPeriodicidade = 0
           Else
               mexmPeriodicidade = CShort(mvarDset.Fields("exmPeriodicidade").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmComplPartExAdm").Value) Then
               mexmComplPartExAdm = 0
           Else
               mexmComplPartExAdm = CShort(mvarDset.Fields("exmComplPartExAdm").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmComplPartExDem").Value) Then
               mexmComplPartExDem = 0
           Else
               mexmComplPartExDem = CShort(mvarDset.Fields("exmComplPartExDem").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmComplPartExPer").Value) Then
               mexmComplPartExPer = 0
           Else
               mexmComplPartExPer = CShort(mvarDset.Fields("exmComplPartExPer").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmComplPartExRet").Value) Then
               mexmComplPartExRet = 0
           Else
               mexmComplPartExRet = CShort(mvarDset.Fields("exmComplPartExRet").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmComplPartExTrc").Value) Then
               mexmComplPartExTrc = 0
           Else
               mexmComplPartExTrc = CShort(mvarDset.Fields("exmComplPartExTrc").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmSexo").Value) Then
               mexmSexo = 0
           Else
               mexmSexo = CShort(mvarDset.Fields("exmSexo").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmMenores").Value) Then
               mexmMenores = 0
           Else
               mexmMenores = CShort(mvarDset.Fields("exmMenores").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmSubNormal").Value) Then
               mexmSubNormal = 0
           Else
               mexmSubNormal = CShort(mvarDset.Fields("exmSubNormal").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmCustoExame").Value) Then
               mexmCustoExame = 0
           Else
               ' The stored value goes through oLib.CR_fFormataValor and CDbl, so the result
               ' depends on that formatter's output being readable as a number.
               mexmCustoExame = CDbl(oLib.CR_fFormataValor(mvarDset.Fields("exmCustoExame").Value))
           End If
           If IsDBNull(mvarDset.Fields("exmObservacao").Value) Then
               mexmObservacao = ""
           Else
               mexmObservacao = CStr(mvarDset.Fields("exmObservacao").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmValidade").Value) Then
               mexmValidade = 0
           Else
               mexmValidade = CShort(mvarDset.Fields("exmValidade").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmIdRelAnual").Value) Then
               mexmIdRelAnual = 0
           Else
               mexmIdRelAnual = CShort(mvarDset.Fields("exmIdRelAnual").Value)
           End If

           If IsDBNull(mvarDset.Fields("exmExmMedCplMenor18").Value) Then
               mexmExmMedCplMenor18 = 0
           Else
               mexmExmMedCplMenor18 = CShort(mvarDset.Fields("exmExmMedCplMenor18").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmExmMedCpl18a45").Value) Then
               mexmExmMedCpl18a45 = 0
           Else
               mexmExmMedCpl18a45 = CShort(mvarDset.Fields("exmExmMedCpl18a45").Value)
           End If
           If IsDBNull(mvarDset.Fields("exmExmMedCplMaior45").Value) Then
               mexmExmMedCplMaior45 = 0
           Else
               mexmExmMedCplMaior45 = CShort(mvarDset.Fields("exmExmMedCplMaior45").Value)
           End If


           ' Retorno becomes 0 only after every column has been copied.
           mvarRetorno = 0
           Exit Sub

Trata_Erro:
           Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
           mvarRetorno = 2
           Exit Sub
       End Sub

       '**********************************************************************************
       'Método de Exclusão de Dados
       '**********************************************************************************
       Public Sub Exclui()
           Dim pSQL As String

           pSQL = ""

           On Error GoTo Trata_Erro

           ' When TipoBanco is not 2 the four deletes share one transaction, so a failure in any
           ' of them rolls back the others; with TipoBanco 2 each delete stands on its own.
           If mvarTipoBanco <> 2 Then
               mvarCn.BeginTrans()
           End If


           'Exclusão do Exame Médico
           '------------------------
           pSQL = "DELETE FROM EXAME_MEDICO"
           pSQL = pSQL & " WHERE "
           pSQL = pSQL & " exmCodEmpresa ='" & fAspas(mexmCodEmpresa) & "'"
           pSQL = pSQL & " AND exmCodExameMedico ='" & fAspas(mexmCodExameMedico) & "'"

           ' No check is made that the exam existed; deleting a key with no rows still ends with
           ' Retorno 0.
           mvarCn.Execute(pSQL)

           'Exclusão da Questão I relacionada ao Exame Médico
           '-------------------------------------------------
           pSQL = "DELETE FROM SAU_EXM_COMPL_QI"
           pSQL = pSQL & " WHERE "
           pSQL = pSQL & " sq1CodEmpresa ='" & fAspas(mexmCodEmpresa) & "'"
           pSQL = pSQL & " AND sq1CodExameMedico ='" & fAspas(mexmCodExameMedico) & "'"

           mvarCn.Execute(pSQL)

           'Exclusão da Questão II relacionada ao Exame Médico
           '--------------------------------------------------
           pSQL = "DELETE FROM SAU_EXM_COMPL_QII"
           pSQL = pSQL & " WHERE "
           pSQL = pSQL & " sq2CodEmpresa ='" & fAspas(mexmCodEmpresa) & "'"
           pSQL = pSQL & " AND sq2CodExameMedico ='" & fAspas(mexmCodExameMedico) & "'"

           mvarCn.Execute(pSQL)

           'Exclusão da Relação de Exame por Período de Ocupação Relacionada ao Exame Médico
           '---------------------------------------------------------------------------------
           pSQL = "DELETE FROM SAU_PER_EXM_OCUP"
           pSQL = pSQL & " WHERE "
           pSQL = pSQL & " seoCodEmpresa ='" & fAspas(mexmCodEmpresa) & "'"
           pSQL = pSQL & " AND seoCodExameMedico ='" & fAspas(mexmCodExameMedico) & "'"

           mvarCn.Execute(pSQL)

           ' Commit happens only after all four statements have run, so partial deletion is never
           ' committed when a transaction is in use.
           If mvarTipoBanco <> 2 Then
               mvarCn.CommitTrans()
           End If

           mvarRetorno = 0

Trata_Fim:
           Exit Sub

Trata_Erro:
           Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
           mvarRetorno = 2

           ' The rollback uses the same TipoBanco test as BeginTrans so it is only attempted when
           ' a transaction was started.
           If mvarTipoBanco <> 2 Then
               mvarCn.RollbackTrans()
           End If

           Resume Trata_Fim
       End Sub

       '**********************************************************************************
       'Método que le o próximo registro
       '**********************************************************************************
       Public Sub LeProximo()
           ' Errors here are ignored without setting Retorno, so a failing MoveNext can leave
           ' Retorno holding the value from the previous row.
           On Error Resume Next

           If mvarDset Is Nothing Then
               mvarRetorno = 1
               Exit Sub
           End If

           ' MoveNext past the last row sets EOF, which the next test turns into Retorno 1.
           mvarDset.MoveNext()

           If mvarDset.EOF Then
               mvarRetorno = 1
           Else
               Call sMoveDados()
           End If
       End Sub

       '**********************************************************************************
       'Events Padrao
       '**********************************************************************************
       'Evento Class_Initialize
       '-----------------------
       Private Sub Class_Initialize_VB6()
       End Sub

       'Evento Class Terminate
       ' -----------------------
       Private Sub Class_Terminate_VB6()
           On Error Resume Next

           'Como não tem destrutor, faz-se um
           'CLOSE em Class_Terminate para garantir que
           'o SET está fechado ao terminar a classe
           'Pode ser um ponto de erro!
           ' --------------------------------------
           If Not mvarDset Is Nothing Then
               mvarDset.Close()
           End If
           ' Cleared even if Close failed, so a second Dispose finds nothing left to close.
           mvarDset = Nothing
       End Sub
       Public Sub New()
           MyBase.New()
           Class_Initialize_VB6()
       End Sub


       ''' <summary>
       ''' Runs the terminate logic and tells the garbage collector not to finalize the object.
       ''' </summary>
       Public Sub Dispose() Implements System.IDisposable.Dispose
           Dispose(True)
           GC.SuppressFinalize(Me)
       End Sub

       ''' <summary>
       ''' The disposing flag is ignored, so the recordset is closed on every call.
       ''' </summary>
       Protected Overridable Sub Dispose(ByVal disposing As Boolean)
           Class_Terminate_VB6()
       End Sub
   End Class
