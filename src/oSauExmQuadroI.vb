' Reads, inserts, updates and deletes rows of SAU_EXM_COMPL_QI keyed by company code and medical
' exam code, through an ADO connection the caller supplies in BD. It also looks up descriptions in
' SAU_TUSS and PROCDIAG through the shared CR77LibLogin.HSIS.BDConexao connection. To read,
' callers set BD and TipoBanco, fill CodEmpresa and CodExameMedico, then call MontaSet and
' optionally LeProximo, which copy each row into the properties. To write, callers fill the
' properties and call BuscaChave before Salva; Exclui deletes by the same key. Outcomes come back
' through Retorno instead of exceptions: 0 success, 1 no row or end of rows, 2 error, and 15 or 45
' when Salva's mode conflicts with whether the key exists.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class oSauExmQuadroI
	Implements IDisposable
	
	'Variáveis Locais Acesso Banco de Dados
	Private mvarChaveExiste As Boolean 'Local copy
	''' <summary>
	''' Becomes True once a BuscaChave query completes, and Salva refuses to run while it is False.
	''' Only a failed BuscaChave query clears it, so Salva acts on the result of the last successful
	''' BuscaChave even if the key properties changed since.
	''' </summary>
	Private mvarBuscaChave As Boolean 'Local copy
	Private mvarCn As ADODB.Connection 'local copy
	''' <summary>
	''' Recordset that MontaSet keeps open so LeProximo can walk the remaining rows; it is closed by
	''' the next MontaSet or by Dispose.
	''' </summary>
	Private mvarDset As ADODB.Recordset 'local copy
	''' <summary>
	''' Status code of the last operation, exposed through Retorno.
	''' </summary>
	Private mvarRetorno As Short 'local copy
	Private mvarTotalSet As Boolean 'local copy
	Private mvarOrdemSet As Short
	''' <summary>
	''' New sets this to -1, and MontaSet and BuscaChave refuse to run until TipoBanco is given any
	''' other value.
	''' </summary>
	Private mvarTipoBanco As Short
	
	'Variáveis Locais Propriedades Publicas
	Private msq1CodEmpresa As String
    Private msq1CodExameMedico As String
    Private msq1AgenteQuimico As String
	Private msq1MatBiologico As Short ' Enum 0-não se aplica  1-Sangue Venoso  2-Sangue Arterial  3-Urina   4-Outros
	Private msq1Analise As String
    Private msq1VR As String
    Private msq1IBMP As String
	Private msq1MetAnalitico As String
    Private msq1Amostragem As String
    Private msq1Interpretacao As String
	Private msq1Vigencia As String
	Private msq1Observacao As String

    Private msq1CodMonitBiologica As String
    Private msq1CodProcedimento As String
    Private msq1TipoMonitBiologica As Short


    Public Property CodMonitBiologica() As String
        Get
            CodMonitBiologica = msq1CodMonitBiologica
        End Get
        Set(ByVal Value As String)
            msq1CodMonitBiologica = Value
        End Set
    End Property

	Public Property CodEmpresa() As String
		Get
			CodEmpresa = msq1CodEmpresa
		End Get
		Set(ByVal Value As String)
			msq1CodEmpresa = Value
		End Set
	End Property

	Public Property CodExameMedico() As String
		Get
			CodExameMedico = msq1CodExameMedico
		End Get
		Set(ByVal Value As String)
			msq1CodExameMedico = Value
		End Set
	End Property

    Public Property AgenteQuimico() As String
        Get
            AgenteQuimico = msq1AgenteQuimico
        End Get
        Set(ByVal Value As String)
            msq1AgenteQuimico = Value
        End Set
    End Property


    Public Property TipoMonitBiologica() As Short
        Get
            TipoMonitBiologica = msq1TipoMonitBiologica
        End Get
        Set(ByVal Value As Short)
            msq1TipoMonitBiologica = Value
        End Set
    End Property

    Public Property CodProcedimento() As String
        Get
            CodProcedimento = msq1CodProcedimento
        End Get
        Set(ByVal Value As String)
            msq1CodProcedimento = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns DescRolAns from SAU_TUSS for a numeric code, using the shared login connection
    ''' rather than BD. Non-numeric input returns an empty string without querying, and any error
    ''' also yields an empty string.
    ''' </summary>
    Function GetDescRA(ByVal pCodAssunto As String) As String
        Dim vSQL As String = ""
        On Error GoTo Erro_Renamed

        GetDescRA = ""

        If Not IsNumeric(pCodAssunto) Then GoTo Sair

        vSQL = "SELECT * FROM SAU_TUSS"
        ' The code is appended unquoted because it passed IsNumeric: "123" gives WHERE Codigo=123.
        vSQL = vSQL & " WHERE Codigo=" & pCodAssunto
        Dim vDSet As ADODB.Recordset
        vDSet = CR77LibLogin.HSIS.BDConexao.Execute(vSQL, , 0)
        If Not vDSet.EOF Then
            ' Only the first matching row is read. A Null field cannot be assigned to the String
            ' result, so that error goes to the handler, which returns an empty string.
            GetDescRA = vDSet("DescRolAns").Value
        End If

Sair:
        ' Reached both on success and after an error through Resume Sair, so the recordset is
        ' closed on either path.
        If Not vDSet Is Nothing Then
            vDSet.Close()
        End If
        vDSet = Nothing
        Exit Function
Erro_Renamed:
        GetDescRA = ""
        Resume Sair
    End Function
    ''' <summary>
    ''' Returns cadDenominacao from PROCDIAG for a subject detail code, or an empty string when no
    ''' row matches or the query fails; the shared login connection is used, not BD.
    ''' </summary>
    Function GetDescTuss(ByVal pCodAssunto As String) As String
        Dim vSQL As String = ""
        On Error GoTo Erro_Renamed

        GetDescTuss = ""

        vSQL = "SELECT * FROM PROCDIAG"
        ' Single quotes are doubled so the value stays inside the literal: A'B becomes 'A''B'.
        vSQL = vSQL & " WHERE cadCodDetAssunto='" & Replace(pCodAssunto, "'", "''") & "'"
        Dim vDSet As ADODB.Recordset
        vDSet = CR77LibLogin.HSIS.BDConexao.Execute(vSQL, , 0)
        If Not vDSet.EOF Then
            ' Prefixing "" turns a Null field into an empty string instead of raising a conversion
            ' error.
            GetDescTuss = "" & vDSet("cadDenominacao").Value
        End If

Sair:
        If Not vDSet Is Nothing Then
            vDSet.Close()
        End If
        vDSet = Nothing
        Exit Function
Erro_Renamed:
        GetDescTuss = ""
        Resume Sair
    End Function

    Public Property MatBiologico() As Short
        Get
            MatBiologico = msq1MatBiologico
        End Get
        Set(ByVal Value As Short)
            msq1MatBiologico = Value
        End Set
    End Property

	Public Property Analise() As String
		Get
			Analise = msq1Analise
		End Get
		Set(ByVal Value As String)
			msq1Analise = Value
		End Set
	End Property

    Public Property VR() As String
        Get
            VR = msq1VR
        End Get
        Set(ByVal Value As String)
            msq1VR = Value
        End Set
    End Property

	Public Property IBMP() As String
		Get
			IBMP = msq1IBMP
		End Get
		Set(ByVal Value As String)
			msq1IBMP = Value
		End Set
	End Property

	Public Property MetAnalitico() As String
		Get
			MetAnalitico = msq1MetAnalitico
		End Get
		Set(ByVal Value As String)
			msq1MetAnalitico = Value
		End Set
	End Property

    Public Property Amostragem() As String
        Get
            Amostragem = msq1Amostragem
        End Get
        Set(ByVal Value As String)
            msq1Amostragem = Value
        End Set
    End Property

	Public Property Interpretacao() As String
		Get
			Interpretacao = msq1Interpretacao
		End Get
		Set(ByVal Value As String)
			msq1Interpretacao = Value
		End Set
	End Property

    Public Property Vigencia() As String
        Get
            Vigencia = msq1Vigencia
        End Get
        Set(ByVal Value As String)
            msq1Vigencia = Value
        End Set
    End Property

	Public Property Observacao() As String
		Get
			Observacao = msq1Observacao
		End Get
		Set(ByVal Value As String)
			msq1Observacao = Value
		End Set
	End Property
	
	'Propriedades do Acesso ao Banco de Dados
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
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
	
	''' <summary>
	''' Queries all rows for the current CodEmpresa and CodExameMedico and loads the first into the
	''' properties through sMoveDados, leaving the recordset open for LeProximo. Retorno becomes 1
	''' when nothing matches and 2 when the connection or TipoBanco is missing or the query fails.
	''' </summary>
	Public Sub MontaSet()
		Dim vSQL As String
		
		vSQL = ""
		
		' These checks run before On Error is armed, so they report through a message box rather
		' than through CR_TrataErros.
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oSauExmQuadroI:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oSauExmQuadroI:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo Erro_Renamed
		' Any recordset from an earlier call is closed before a new one replaces the reference.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		vSQL = "SELECT * FROM SAU_EXM_COMPL_QI"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " sq1CodEmpresa ='" & Replace(msq1CodEmpresa, "'", "''") & "'"
		vSQL = vSQL & " AND sq1CodExameMedico ='" & Replace(msq1CodExameMedico, "'", "''") & "'"

		mvarDset = mvarCn.Execute(vSQL, , 0)
		
		' With no rows, the properties keep whatever values they already held, including data from
		' an earlier load.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		sMoveDados()
		Exit Sub
Erro_Renamed: 
		CR77Lib.oErr.CR_TrataErros(VB.Err.Number, VB.Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		Exit Sub
	End Sub
	
''' <summary>
''' Checks whether a row with the current key exists and records the answer for Salva. It returns
''' False both when the key is absent and when the query fails, and only mvarBuscaChave tells those
''' cases apart for Salva. Retorno is not set here.
''' </summary>
Function BuscaChave() As Boolean
    Dim vSQL As String = ""

    ' Leaving here returns False and leaves mvarBuscaChave unchanged.
    If mvarTipoBanco = -1 Then
        VBLibrary.VB6Methods.MsgBox6("oSauExmQuadroI:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
        Exit Function
    End If

    On Error GoTo Erro_Renamed

    vSQL = "SELECT * FROM SAU_EXM_COMPL_QI"
    vSQL = vSQL & " WHERE "
    vSQL = vSQL & " sq1CodEmpresa ='" & Replace(msq1CodEmpresa, "'", "''") & "'"
    vSQL = vSQL & " AND sq1CodExameMedico ='" & Replace(msq1CodExameMedico, "'", "''") & "'"

    Dim rsTemp As ADODB.Recordset
    rsTemp = mvarCn.Execute(vSQL, , 0)
    If rsTemp.EOF Then
        mvarChaveExiste = False
        BuscaChave = False
    Else
        mvarChaveExiste = True
        BuscaChave = True
    End If

    mvarBuscaChave = True

Sair:
    If Not rsTemp Is Nothing Then
        rsTemp.Close()
    End If
    rsTemp = Nothing
    Exit Function

Erro_Renamed:
    CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
    mvarBuscaChave = False
    BuscaChave = False
    Resume Sair
End Function
	
	''' <summary>
	''' pModo 1 means insert and any other value means update. Mode 1 inserts only when the key is
	''' absent and otherwise gives Retorno 15. Other modes update only when the key exists and
	''' otherwise give 45; nothing is written in those cases. For example, BuscaChave finds the row
	''' and Salva(2) follows, so lInsert is 0 and an UPDATE runs.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim lInsert As Short
		Dim vSQL As String
		
		vSQL = ""
		
		If mvarBuscaChave = False Then
			VBLibrary.VB6Methods.MsgBox6("oSauExmQuadroI:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo Erro_Renamed
		
		If mvarChaveExiste = False Then
			If pModo = 1 Then
				lInsert = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				lInsert = 0
			End If
		End If
		
		If lInsert = 1 Then
			vSQL = "INSERT INTO SAU_EXM_COMPL_QI("
			vSQL = vSQL & "sq1CodEmpresa,"
			vSQL = vSQL & "sq1CodExameMedico,"
			vSQL = vSQL & "sq1AgenteQuimico,"
			vSQL = vSQL & "sq1MatBiologico,"
			vSQL = vSQL & "sq1Analise,"
			vSQL = vSQL & "sq1VR,"
			vSQL = vSQL & "sq1IBMP,"
			vSQL = vSQL & "sq1MetAnalitico,"
			vSQL = vSQL & "sq1Amostragem,"
			vSQL = vSQL & "sq1Interpretacao,"
			vSQL = vSQL & "sq1Vigencia,"
            ' The column list must stay in the same order as the VALUES list built below; both
            ' have fifteen entries.
            vSQL = vSQL & "sq1Observacao, sq1CodMonitBiologica, sq1CodProcedimento, sq1TipoMonitBiologica)"
			vSQL = vSQL & " VALUES ("
			vSQL = vSQL & "'" & Replace(msq1CodEmpresa, "'", "''") & "',"
			vSQL = vSQL & "'" & Replace(msq1CodExameMedico, "'", "''") & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msq1AgenteQuimico) & "',"
			' Short fields are written unquoted as numbers.
			vSQL = vSQL & msq1MatBiologico & ","
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msq1Analise) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msq1VR) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msq1IBMP) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msq1MetAnalitico) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msq1Amostragem) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msq1Interpretacao) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msq1Vigencia) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(msq1Observacao) & "',"
            vSQL = vSQL & "'" & Replace(msq1CodMonitBiologica, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(msq1CodProcedimento, "'", "''") & "',"
            vSQL = vSQL & msq1TipoMonitBiologica & ")"
		Else
			' The key columns are left out of SET and only select the row in the WHERE clause.
			vSQL = "UPDATE SAU_EXM_COMPL_QI SET "
            vSQL = vSQL & "sq1AgenteQuimico ='" & CR77Lib.oLib.CR_fCheckTexto(msq1AgenteQuimico) & "',"
			vSQL = vSQL & "sq1MatBiologico = " & msq1MatBiologico & ","
            vSQL = vSQL & "sq1Analise ='" & CR77Lib.oLib.CR_fCheckTexto(msq1Analise) & "',"
            vSQL = vSQL & "sq1VR ='" & CR77Lib.oLib.CR_fCheckTexto(msq1VR) & "',"
            vSQL = vSQL & "sq1IBMP ='" & CR77Lib.oLib.CR_fCheckTexto(msq1IBMP) & "',"
            vSQL = vSQL & "sq1MetAnalitico ='" & CR77Lib.oLib.CR_fCheckTexto(msq1MetAnalitico) & "',"
            vSQL = vSQL & "sq1Amostragem ='" & CR77Lib.oLib.CR_fCheckTexto(msq1Amostragem) & "',"
            vSQL = vSQL & "sq1Interpretacao ='" & CR77Lib.oLib.CR_fCheckTexto(msq1Interpretacao) & "',"
            vSQL = vSQL & "sq1Vigencia ='" & CR77Lib.oLib.CR_fCheckTexto(msq1Vigencia) & "',"
            vSQL = vSQL & "sq1Observacao ='" & CR77Lib.oLib.CR_fCheckTexto(msq1Observacao) & "',"
            vSQL = vSQL & "sq1CodMonitBiologica ='" & Replace(msq1CodMonitBiologica, "'", "''") & "',"
            vSQL = vSQL & "sq1CodProcedimento ='" & Replace(msq1CodProcedimento, "'", "''") & "',"
            vSQL = vSQL & "sq1TipoMonitBiologica =" & msq1TipoMonitBiologica

			vSQL = vSQL & " WHERE "
			vSQL = vSQL & " sq1CodEmpresa ='" & Replace(msq1CodEmpresa, "'", "''") & "'"
			vSQL = vSQL & " AND sq1CodExameMedico ='" & Replace(msq1CodExameMedico, "'", "''") & "'"
		End If
		
		' Retorno becomes 0 only if Execute returns without error; the handler sets 2 otherwise.
		mvarCn.Execute(vSQL)
		
		mvarRetorno = 0
		
Sair:
		Exit Sub
Erro_Renamed: 
		CR77Lib.oErr.CR_TrataErros(VB.Err.Number, VB.Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume Sair
	End Sub
	
	''' <summary>
	''' Copies the current recordset row into the property fields, turning Null text into empty
	''' strings and Null numbers into 0 so callers never see DBNull. The key fields are overwritten
	''' too, so after LeProximo CodEmpresa and CodExameMedico describe the row just read.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo Erro_Renamed
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If IsDbNull(mvarDset.Fields("sq1CodEmpresa").Value) = True Then
			msq1CodEmpresa = ""
		Else
			msq1CodEmpresa = mvarDset.Fields("sq1CodEmpresa").Value
		End If
		If IsDbNull(mvarDset.Fields("sq1CodExameMedico").Value) = True Then
			msq1CodExameMedico = ""
		Else
			msq1CodExameMedico = mvarDset.Fields("sq1CodExameMedico").Value
		End If
		If IsDbNull(mvarDset.Fields("sq1AgenteQuimico").Value) = True Then
			msq1AgenteQuimico = ""
		Else
			msq1AgenteQuimico = mvarDset.Fields("sq1AgenteQuimico").Value
		End If
		If IsDbNull(mvarDset.Fields("sq1MatBiologico").Value) = True Then
			msq1MatBiologico = 0
		Else
			msq1MatBiologico = mvarDset.Fields("sq1MatBiologico").Value
		End If
		If IsDbNull(mvarDset.Fields("sq1Analise").Value) = True Then
			msq1Analise = ""
		Else
			msq1Analise = mvarDset.Fields("sq1Analise").Value
		End If
		If IsDbNull(mvarDset.Fields("sq1VR").Value) = True Then
			msq1VR = ""
		Else
			msq1VR = mvarDset.Fields("sq1VR").Value
		End If
		If IsDbNull(mvarDset.Fields("sq1IBMP").Value) = True Then
			msq1IBMP = ""
		Else
			msq1IBMP = mvarDset.Fields("sq1IBMP").Value
		End If
		If IsDbNull(mvarDset.Fields("sq1MetAnalitico").Value) = True Then
			msq1MetAnalitico = ""
		Else
			msq1MetAnalitico = mvarDset.Fields("sq1MetAnalitico").Value
		End If
		If IsDbNull(mvarDset.Fields("sq1Amostragem").Value) = True Then
			msq1Amostragem = ""
		Else
			msq1Amostragem = mvarDset.Fields("sq1Amostragem").Value
		End If
		If IsDbNull(mvarDset.Fields("sq1Interpretacao").Value) = True Then
			msq1Interpretacao = ""
		Else
			msq1Interpretacao = mvarDset.Fields("sq1Interpretacao").Value
		End If
		If IsDbNull(mvarDset.Fields("sq1Vigencia").Value) = True Then
			msq1Vigencia = ""
		Else
			msq1Vigencia = mvarDset.Fields("sq1Vigencia").Value
		End If
		If IsDbNull(mvarDset.Fields("sq1Observacao").Value) = True Then
			msq1Observacao = ""
		Else
			msq1Observacao = mvarDset.Fields("sq1Observacao").Value
		End If

        'ESSES CAMPOS ESTAO A MAIS POIS QUEM INICIA OS DADOS ABAIXO SAO AS SET DE SAU_EXM_COMPLEMENTAR
        If IsDbNull(mvarDset.Fields("sq1CodMonitBiologica").Value) = True Then
            msq1CodMonitBiologica = ""
        Else
            msq1CodMonitBiologica = mvarDset.Fields("sq1CodMonitBiologica").Value
        End If

        If IsDbNull(mvarDset.Fields("sq1CodProcedimento").Value) = True Then
            msq1CodProcedimento = ""
        Else
            msq1CodProcedimento = mvarDset.Fields("sq1CodProcedimento").Value
        End If

        If IsDbNull(mvarDset.Fields("sq1TipoMonitBiologica").Value) = True Then
            msq1TipoMonitBiologica = 0
        Else
            msq1TipoMonitBiologica = mvarDset.Fields("sq1TipoMonitBiologica").Value
        End If


		' Reached only when every field was copied. A failed conversion jumps to the handler with
		' some fields already updated and Retorno set to 2.
		mvarRetorno = 0
		
		Exit Sub
Erro_Renamed: 
		CR77Lib.oErr.CR_TrataErros(VB.Err.Number, VB.Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Deletes the rows that match the current key without needing BuscaChave. The affected row
	''' count is not checked, so Retorno is 0 whether or not a row existed; a missing connection
	''' raises an error that sets 2.
	''' </summary>
	Public Sub Exclui()
		Dim vSQL As String
		
		vSQL = ""
		
		On Error GoTo Erro_Renamed
		
		vSQL = "DELETE FROM SAU_EXM_COMPL_QI"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " sq1CodEmpresa ='" & Replace(msq1CodEmpresa, "'", "''") & "'"
		vSQL = vSQL & " AND sq1CodExameMedico ='" & Replace(msq1CodExameMedico, "'", "''") & "'"
		
        mvarCn.Execute(vSQL)
		
		mvarRetorno = 0
		Exit Sub
Erro_Renamed: 
		CR77Lib.oErr.CR_TrataErros(VB.Err.Number, VB.Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Advances the recordset opened by MontaSet and loads the next row, so a loop can call it
	''' until Retorno is 1. Under On Error Resume Next, a failing MoveNext or EOF check is skipped
	''' instead of reported.
	''' </summary>
	Public Sub LeProximo()
		On Error Resume Next
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		sMoveDados()
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Releases the recordset kept by MontaSet; errors raised by Close are ignored.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	
	''' <summary>
	''' Text fields start as empty strings, numeric fields keep 0, and TipoBanco is set to -1 as the
	''' not-set marker checked by MontaSet and BuscaChave.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		mvarTipoBanco = -1
		msq1CodEmpresa = ""
		msq1CodExameMedico = ""
		msq1AgenteQuimico = ""
		msq1Analise = ""
		msq1VR = ""
		msq1IBMP = ""
		msq1MetAnalitico = ""
		msq1Amostragem = ""
		msq1Interpretacao = ""
		msq1Vigencia = ""
		msq1Observacao = ""
		msq1CodMonitBiologica = ""
		msq1CodProcedimento = ""
		Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Closes the held recordset through Class_Terminate_VB6. The connection in BD is not closed
	''' here and stays with whoever supplied it.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(False)
		GC.SuppressFinalize(Me)
	End Sub
	
	''' <summary>
	''' Runs the same cleanup for either value of disposing.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	
End Class
