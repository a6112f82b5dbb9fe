' Shows the exam map as a tree of filial, lotação, cargo and exam nodes, and lets the user
' include, edit, delete and print its entries. Form_Load binds every data object to the login's
' database connection and builds the top levels with sCarregaMapExames, which stops at lotação
' nodes. Clicking a lotação node removes its cargo children and rebuilds them with
' sCarregaMapExamesCompl. Each node's Tag encodes its path with the prefixes F, @, $, + and *, and
' NodeClick parses an exam tag into the shared O_SAU selection fields that sExclui reads. sExclui
' can extend a deletion to every lotação and cargo of the same GHE, running all deletions in one
' transaction.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class f76MapaExame
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Cursor over exam-map records. The load routines read it record by record with LeProximo or
	''' LeProximoGHE until Retorno is nonzero, and sExclui uses it to delete one record per pass.
	''' </summary>
	Private oSauMpExm As New o76SauLotCrgExm
	''' <summary>
	''' Deleted with the same key fields as oSauMpExm, in the same transaction, on each pass of
	''' sExclui.
	''' </summary>
	Private oSauMpExP As New o76SauLotCrgExmPer
	
	''' <summary>
	''' While True, the load routines don't give focus to the tree.
	''' </summary>
	Dim lfLoading As Boolean
	Dim lsUsrPrivInd As String = ""
	''' <summary>
	''' Index of the exam node last selected in NodeClick; sExclui removes this node from the tree
	''' after the first successful deletion.
	''' </summary>
	Dim lItemSel As Integer
	
	''' <summary>
	''' Data objects for GHE lookups in sExclui; Form_Load must assign their connection before they
	''' are used.
	''' </summary>
	Dim oGSELotVinc As New o77GSELotacaoVinc
	Dim oGSECrgVinc As New o77GSECargoVinc
	Dim oGHELotacaoCargo As New o77GHELotacaoCargo
    ''' <summary>
    ''' Lotação and cargo codes collected by sExclui when a deletion is extended to a GHE. Index 0
    ''' is never filled, so an upper bound of 0 means only the selected lotação or cargo is deleted.
    ''' </summary>
    Dim vtCodLotacao() As String
    Dim vtCodCargo() As String
	Dim sGSELotacao As String = ""
	Dim sGSECargo As String = ""
    ''' <summary>
    ''' Lotação/cargo pairs of one GHE, used by sExclui when TipoGHE is not 1; same 1-based layout,
    ''' with index 0 left empty.
    ''' </summary>
    Dim vtGHE() As TD_GHE

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Builds the whole tree in one pass, down to exam nodes, from records grouped by filial,
    ''' lotação and cargo. It relies on that grouping: a node is added only when the filial, lotação
    ''' or cargo differs from the previous record, and child keys are built from the last parent
    ''' key. It has no event hookup and runs only when called.
    ''' </summary>
    Private Sub sCarregaMapExamesBackup()

        Dim lNodX As VBLibrary.VB6Node
        Dim sChvPaiLot As String = ""
        Dim sChvInd As String = ""
        Dim sChvPaiCarg As String = ""
        Dim sChvSelEx As String = ""
        Dim iNroFilial As Short
        Dim sCodLotacao As String = ""
        Dim sCodCargo As String = ""

		On Error GoTo Trata_Erro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With Me.TWMpExm
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = Saude.MDISaude.ImageList1

            ' Every filial node is added under the key "Root".
            lNodX = .Nodes.Add(, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Mapa de Exames", , )
            lNodX.Image = 14
            lNodX.Expanded = True
        End With

        With oSauMpExm

            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa

            .TotalSet = True
            ' For CustomID CST0044 the set's ordering option is 9; other installations keep the
            ' default.
            If CR77LibLogin.HSIS.CustomID = "CST0044" Then
                .OrdemSet = 9
            End If

            .MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)

            ' 10000 is the starting previous-filial value, so the first record always opens a
            ' filial node as long as no record carries that number.
            iNroFilial = 10000
            sCodLotacao = ""
            sCodCargo = ""

            Do While .Retorno = 0

                ' A new filial also opens its first lotação and cargo here and records them as
                ' current, so the two checks below don't add them again for the same record.
                If .NroFilial <> iNroFilial Then
                    If .NroFilial = 0 Then
                        ' Filial 0 gets a fixed company-wide label instead of a filial name
                        ' lookup.
                        lNodX = TWMpExm.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & .NroFilial, "Empresa  (Geral)", , )
                    Else
                        lNodX = TWMpExm.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & .NroFilial, CStr(.NroFilial) & " - " & CR77Lib.oModObj.CR_fGetNomeFilial(.NroFilial), , )
                    End If

                    lNodX.Tag = "F" & .NroFilial
                    lNodX.Image = 17
                    lNodX.Expanded = True
                    iNroFilial = .NroFilial

                    sChvPaiLot = "F" & CStr(.NroFilial)
                    sChvInd = sChvPaiLot & "@" & .CodLotacao
                    lNodX = TWMpExm.Nodes.Add(sChvPaiLot, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChvInd, .CodLotacao & " - " & Trim(.LDenominacao) & "   " & CR77Lib.oModObj.CR_f77BuscaNomeGSELotacao(CR77Lib.P_EmpLotac, .CodLotacao, 0))
                    ' Tags encode the node's path for NodeClick: '@lotação#filial' here,
                    ' '$cargo@lotação#filial' for cargos and '*tipo+exame$cargo@lotação#filial'
                    ' for exams.
                    lNodX.Tag = "@" & .CodLotacao & "#" & CStr(.NroFilial)
                    lNodX.Image = 7
                    lNodX.Expanded = False

                    sCodLotacao = .CodLotacao

                    sChvPaiLot = "F" & .NroFilial & "@" & .CodLotacao
                    sChvInd = sChvPaiLot & "$" & .CodCargo
                    ' Cargo code "0" gets a fixed general label instead of a name lookup.
                    If .CodCargo = "0" Then
                        lNodX = TWMpExm.Nodes.Add(sChvPaiLot, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChvInd, "Cargo (Geral)", , )
                    Else
                        lNodX = TWMpExm.Nodes.Add(sChvPaiLot, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChvInd, .CodCargo & " - " & CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, .CodCargo) & "   " & CR77Lib.oModObj.CR_f77BuscaNomeGSECargo(CR77Lib.P_EmpCargo, .CodCargo, 0))
                    End If
                    lNodX.Tag = "$" & .CodCargo & "@" & .CodLotacao & "#" & CStr(.NroFilial)
                    lNodX.Image = 8
                    lNodX.Expanded = False

                    ' Recording the cargo keeps the cargo-change check below from adding this
                    ' cargo node a second time.
                    sCodCargo = .CodCargo

                End If
                ' A lotação change inside the same filial adds the lotação and its first cargo; a
                ' cargo change alone is handled by the next check.
                If .CodLotacao <> sCodLotacao Then

                    sChvPaiLot = "F" & CStr(.NroFilial)
                    sChvInd = sChvPaiLot & "@" & .CodLotacao
                    lNodX = TWMpExm.Nodes.Add(sChvPaiLot, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChvInd, .CodLotacao & " - " & Trim(.LDenominacao) & "   " & CR77Lib.oModObj.CR_f77BuscaNomeGSELotacao(CR77Lib.P_EmpLotac, .CodLotacao, 0))
                    lNodX.Tag = "@" & .CodLotacao & "#" & CStr(.NroFilial)
                    lNodX.Image = 7
                    lNodX.Expanded = False

                    sCodLotacao = .CodLotacao

                    sChvPaiLot = "F" & .NroFilial & "@" & .CodLotacao

                    sChvInd = sChvPaiLot & "$" & .CodCargo

                    If .CodCargo = "0" Then
                        lNodX = TWMpExm.Nodes.Add(sChvPaiLot, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChvInd, "Cargo (Geral)", , )
                    Else
                        lNodX = TWMpExm.Nodes.Add(sChvPaiLot, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChvInd, .CodCargo & " - " & CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, .CodCargo) & "   " & CR77Lib.oModObj.CR_f77BuscaNomeGSECargo(CR77Lib.P_EmpCargo, .CodCargo, 0))
                    End If
                    lNodX.Tag = "$" & .CodCargo & "@" & .CodLotacao & "#" & CStr(.NroFilial)
                    lNodX.Image = 8
                    lNodX.Expanded = False

                    sCodCargo = .CodCargo
                End If

                If .CodCargo <> sCodCargo Then

                    sChvPaiLot = "F" & .NroFilial & "@" & .CodLotacao
                    sChvInd = sChvPaiLot & "$" & .CodCargo
                    If .CodCargo = "0" Then
                        lNodX = TWMpExm.Nodes.Add(sChvPaiLot, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChvInd, "Cargo (Geral)")
                    Else
                        lNodX = TWMpExm.Nodes.Add(sChvPaiLot, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChvInd, .CodCargo & " - " & CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, .CodCargo) & "   " & CR77Lib.oModObj.CR_f77BuscaNomeGSECargo(CR77Lib.P_EmpCargo, .CodCargo, 0))
                    End If
                    lNodX.Tag = "$" & .CodCargo & "@" & .CodLotacao & "#" & CStr(.NroFilial)
                    lNodX.Image = 8
                    lNodX.Expanded = False

                    sCodCargo = .CodCargo

                End If

                ' Records with an empty exam code only contribute the filial, lotação and cargo
                ' levels. The exam key reuses sChvPaiLot from whichever branch ran last, which
                ' matches this record because records arrive grouped.
                If .CodExameMedico <> "" Then

                    sChvPaiCarg = sChvPaiLot & "$" & .CodCargo
                    sChvSelEx = sChvPaiCarg & "+" & .CodExameMedico
                    lNodX = Me.TWMpExm.Nodes.Add(sChvPaiCarg, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChvSelEx, .CodExameMedico & "  -  " & .DenomExame)
                    lNodX.Tag = "*" & .TipoExame & "+" & .CodExameMedico & "$" & .CodCargo & "@" & .CodLotacao & "#" & CStr(.NroFilial)
                    lNodX.Image = 16
                    lNodX.Expanded = True

                End If

                ' Advances the cursor; the loop ends when Retorno becomes nonzero.
                .LeProximo()
            Loop

        End With

        If Not lfLoading Then
            Me.TWMpExm.SetFocus()
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
		
Trata_Erro: 
		
		' A result of 5 resumes after the failing statement; any other result leaves the routine
		' with the cursor restored.
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
			Case 5 '--- resume next
				Resume Next
			Case Else
                '--- não faz nada: já foi tratada dentro da rotina da Classe
        End Select

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Fills the cargo and exam levels under one lotação node, using the filial and lotação that
	''' NodeClick stored in O_SAU. The parent node with key 'F&lt;filial&gt;@&lt;lotação&gt;' must
	''' already exist, so this runs only after sCarregaMapExames has built it.
	''' </summary>
	Private Sub sCarregaMapExamesCompl()
		
		Dim lNodX As VBLibrary.VB6Node
        Dim sChvPaiLot As String = ""
        Dim sChvInd As String = ""
        Dim sChvPaiCarg As String = ""
        Dim sChvSelEx As String = ""
        Dim sCodCargo As String = ""

		On Error GoTo Trata_Erro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
        ' Layout is suspended while nodes are added and resumed after the loop.
        Me.TWMpExm.SuspendLayout()
		
		With oSauMpExm
			
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			
			' Filters the set to the clicked filial and lotação before MontaSetCompl opens it.
			.NroFilial = O_SAU.S_sleNroFilial
			.CodLotacao = O_SAU.S_sleCodLotacao
			
			.TotalSet = True
			If CR77LibLogin.HSIS.CustomID = "CST0044" Then
				.OrdemSet = 9
			End If
			
			.MontaSetCompl(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)
            Dim iNroFilial As Short = .NroFilial
            Dim sCodLotacao As String = .CodLotacao
			
			sCodCargo = ""
		End With
			
		Do While oSauMpExm.Retorno = 0

            With oSauMpExm

                ' Cargo nodes are added only when the cargo changes, so records must come grouped
                ' by cargo. sChvPaiLot is set only here and is reused for the exam keys below.
                If .CodCargo <> sCodCargo Then

                    sChvPaiLot = "F" & CStr(.NroFilial) & "@" & .CodLotacao

                    sChvInd = sChvPaiLot & "$" & .CodCargo
                    If .CodCargo = "0" Then
                        lNodX = Me.TWMpExm.Nodes.Add(sChvPaiLot, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChvInd, "Cargo (Geral)", , )
                    Else
                        lNodX = Me.TWMpExm.Nodes.Add(sChvPaiLot, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChvInd, .CodCargo & " - " & CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, .CodCargo) & "   " & CR77Lib.oModObj.CR_f77BuscaNomeGSECargo(CR77Lib.P_EmpCargo, .CodCargo, 0))
					End If
                    lNodX.Tag = "$" & .CodCargo & "@" & .CodLotacao & "#" & CStr(.NroFilial)
                    lNodX.Image = 8
                    ' Unlike the full load, cargo nodes open expanded here and exam nodes stay
                    ' collapsed.
                    lNodX.Expanded = True

                    sCodCargo = .CodCargo
				End If
				
                If .CodExameMedico <> "" Then
                    sChvPaiCarg = sChvPaiLot & "$" & .CodCargo
                    sChvSelEx = sChvPaiCarg & "+" & .CodExameMedico
                    lNodX = TWMpExm.Nodes.Add(sChvPaiCarg, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChvSelEx, .CodExameMedico & "  -  " & .DenomExame)
                    lNodX.Tag = "*" & .TipoExame & "+" & .CodExameMedico & "$" & .CodCargo & "@" & .CodLotacao & "#" & CStr(.NroFilial)
                    lNodX.Image = 16
                    lNodX.Expanded = False
                End If

            End With

' Target of the duplicate-key recovery in Trata_Erro, so a failing record is skipped and reading
' continues.
Le_Proximo:
            oSauMpExm.LeProximo()
				
		Loop 
		
        Me.TWMpExm.ResumeLayout()
		
		If Not lfLoading Then
            Me.TWMpExm.SetFocus()
        End If
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
Trata_Erro: 
		
		' Error 35602 is what the tree's Nodes.Add raises for a key already present. That record
		' is skipped and the loop goes on instead of ending.
		If Err.Number = 35602 Then
			Resume Le_Proximo
		End If
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
			Case 5
				Resume Next
			Case Else
				'--- não faz nada: já foi tratada dentro da rotina da Classe
		End Select
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Builds only the filial and lotação levels, reading with MontaSet1 and LeProximoGHE; cargos
	''' and exams load on demand when a lotação node is clicked. The tree is cleared first, so
	''' cargos and exams loaded earlier disappear until their lotação is clicked again.
	''' </summary>
	Private Sub sCarregaMapExames()

        Dim lNodX As VBLibrary.VB6Node
        Dim sChvPaiLot As String = ""
        Dim sChvInd As String = ""
        Dim iNroFilial As Short
        Dim sCodLotacao As String = ""
        Dim sDescrGHE As String = ""
		
		On Error GoTo Trata_Erro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		With Me.TWMpExm
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = Saude.MDISaude.ImageList1
			
			lNodX = .Nodes.Add(, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Mapa de Exames", , )
			lNodX.Image = 14
			lNodX.Expanded = True
        End With 
		
		With oSauMpExm
			
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			
			.TotalSet = True
			If CR77LibLogin.HSIS.CustomID = "CST0044" Then
				.OrdemSet = 9
			End If
			
			.MontaSet1(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)

            ' Same 10000 starting value as the full load, so the first record always opens a
            ' filial node.
            iNroFilial = 10000
            sCodLotacao = ""

            While .Retorno = 0

                If .NroFilial <> iNroFilial Then
                    If .NroFilial = 0 Then
                        lNodX = Me.TWMpExm.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & .NroFilial, "Empresa  (Geral)", , )
                    Else
                        lNodX = Me.TWMpExm.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & .NroFilial, CStr(.NroFilial) & " - " & CR77Lib.oModObj.CR_fGetNomeFilial(.NroFilial), , )
                    End If

                    lNodX.Tag = "F" & .NroFilial
                    lNodX.Image = 17
                    lNodX.Expanded = True
                    iNroFilial = .NroFilial

                    sChvPaiLot = "F" & CStr(.NroFilial)
                    sChvInd = sChvPaiLot & "@" & .CodLotacao
                    ' A lotação with a GHE code shows it in its label: code G1 named Ruído gives
                    ' '(GHE: G1-Ruído)'. Without a code the suffix is empty.
                    If .CodGSE <> "" Then
                        sDescrGHE = "(GHE: " & .CodGSE & "-" & .DenominacaoGSE & ")"
                    Else
                        sDescrGHE = ""
                    End If
                    lNodX = Me.TWMpExm.Nodes.Add(sChvPaiLot, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChvInd, .CodLotacao & " - " & Trim(.LDenominacao) & "   " & sDescrGHE)
                    lNodX.Tag = "@" & .CodLotacao & "#" & CStr(.NroFilial)
                    lNodX.Image = 7
                    lNodX.Expanded = True

                    sCodLotacao = .CodLotacao

                End If

                ' Only needed when the lotação changes within the same filial; the filial branch
                ' above already records the first lotação.
                If .CodLotacao <> sCodLotacao Then

                    sChvPaiLot = "F" & CStr(.NroFilial)
                    sChvInd = sChvPaiLot & "@" & .CodLotacao
                    If .CodGSE <> "" Then
                        sDescrGHE = "(GHE: " & .CodGSE & "-" & .DenominacaoGSE & ")"
                    Else
                        sDescrGHE = ""
                    End If
                    lNodX = Me.TWMpExm.Nodes.Add(sChvPaiLot, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChvInd, .CodLotacao & " - " & Trim(.LDenominacao) & "   " & sDescrGHE)
                    lNodX.Tag = "@" & .CodLotacao & "#" & CStr(.NroFilial)
                    lNodX.Image = 7
                    lNodX.Expanded = True
                    sCodLotacao = .CodLotacao
                End If

                ' LeProximoGHE, not LeProximo, advances the set opened by MontaSet1.
                .LeProximoGHE()

            End While

        End With

        If Not lfLoading Then
            Me.TWMpExm.SetFocus()
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
		
Trata_Erro: 
		
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
			Case 5 '--- resume next
				Resume Next
			Case Else
                '--- não faz nada: já foi tratada dentro da rotina da Classe
        End Select

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Rebuilds the tree to its filial/lotação view; sCarregaMapExames also sets and resets the
	''' cursor itself.
	''' </summary>
	Private Sub cmdAtualiza_Click() Handles cmdAtualiza.Click
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		sCarregaMapExames()
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Deletes the selected exam-map entry and, if the user agrees, the same exam for every lotação
	''' and cargo sharing its GHE. It collects the targets first, then asks for confirmation, then
	''' loops through them with GoTo labels inside one transaction. Before each deletion through
	''' oSauMpExm and oSauMpExP it overwrites the O_SAU selection fields with the current target.
	''' </summary>
	Private Sub sExclui()
		
		Dim iErr As Short
		Dim iErrLin As Short
		Dim iDelNodX As Short
		Dim iPassos As Short
        Dim sMsg As String = ""

		' Without the delete privilege the routine ends before anything changes.
		If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapExame, CRSegMgr80.crEnumPrivilegios.crPrivExclusao, 0) Then
			Exit Sub
		End If

		On Error GoTo Trata_Erro

        ' iErr is a Short: it is 0 here, and True stores -1 once the transaction is open;
        ' Desfaz_Transacao checks it before rolling back.
        iErr = False

        ' The delete button stays disabled after this routine; NodeClick enables it again when the
        ' next exam node is clicked.
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBStsDesabilitado)

        Dim oLotVinc As o77GSELotacaoVinc
        Dim oCrgVinc As o77GSECargoVinc
        Dim oGHELotCog As o77GHELotacaoCargo
        Dim ii, iu As Short
        Dim jj, ju As Short
        Dim siOKLot, siOKCarg As Boolean
        Dim iu2, ju2 As Short

        'trecho que tenta exluir todas as lotações (ou o GHE, que também é usado para controle da estrutura de lotação) e cargos com a mesma GHE

        If O_SAU.O_Opcoes.TipoGHE = 1 Then
            'verifica se é a única  de GHE no caso do mapa de exame ser da mesma GHE
            ReDim vtCodLotacao(0)
            ' The lookup with 1 supplies the selected lotação's GHE code, which is compared with
            ' CodGSE below. An empty result means no GHE, so only the selected lotação is used.
            sGSELotacao = CR77Lib.oModObj.CR_f77BuscaNomeGSELotacao(CR77Lib.P_EmpLotac, O_SAU.S_sleCodLotacao, 1)
            If sGSELotacao <> "" Then 'se a lotação tiver GHE
                If VBLibrary.VB6Methods.MsgBox6("Exclui o registro das outras lotações do GHE?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                    oLotVinc = oGSELotVinc
                    iu = 0
                    With oLotVinc
                        .CodEmpresa = CR77Lib.P_EmpLotac
                        .TotalSet = True
                        .MontaSet()
                        Do While .Retorno = 0
                            ' Only lotações of the same GHE that CR_f77LotacaoUnidade accepts for
                            ' the selected filial go into the list.
                            If .CodGSE = sGSELotacao Then
                                'aqui demora um pouco... será que vale a pena? pq o objetivo é saber se vai excluir mais de um registro...
                                If CR77Lib.oModObj.CR_f77LotacaoUnidade(CR77LibLogin.HSIS.CodEmpresa, O_SAU.S_sleNroFilial, CR77Lib.P_EmpLotac, .CodLotacao) Then
                                    iu = iu + 1
                                    ' The list grows by one slot per match, starting at index 1.
                                    ReDim Preserve vtCodLotacao(iu)
                                    vtCodLotacao(iu) = .CodLotacao
                                End If
                            End If
                            .LeProximo()
                        Loop
                        'tem que ter pelo menos um registro
                        If iu = 0 Then
                            sMsg = "O Grupo Homogêneo de Exposição (GHE) - Lotação não possui lotações vinculadas ou as lotações"
                            sMsg = sMsg & " não estão vinculadas à unidades!"
                            ' If the user chose to extend the deletion but no lotação qualified,
                            ' the routine ends without deleting anything.
                            VBLibrary.VB6Methods.MsgBox6(sMsg, MsgBoxStyle.Critical, "Crítica")
                            Exit Sub
                        End If
                    End With
                End If
            End If

            'verifica se é a única  de GHE no caso do mapa de exame ser da mesma GHE
            ReDim vtCodCargo(0)
            ' Same collection for cargos, keeping only those that CR_f77CargoHabilitado accepts.
            sGSECargo = CR77Lib.oModObj.CR_f77BuscaNomeGSECargo(CR77Lib.P_EmpCargo, O_SAU.S_sleCodCargo, 1)

            If sGSECargo <> "" Then 'se o cargo tiver GHE
                If VBLibrary.VB6Methods.MsgBox6("Exclui o registro dos outros cargos do GHE?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                    oCrgVinc = oGSECrgVinc
                    ju = 0
                    With oCrgVinc
                        .CodEmpresa = CR77Lib.P_EmpCargo
                        .TotalSet = True
                        .MontaSet()
                        Do While .Retorno = 0
                            If .CodGSE = sGSECargo Then
                                If CR77Lib.oModObj.CR_f77CargoHabilitado(CR77Lib.P_EmpCargo, .CodCargo) Then
                                    ju = ju + 1
                                    ReDim Preserve vtCodCargo(ju)
                                    vtCodCargo(ju) = .CodCargo
                                End If
                            End If
                            .LeProximo()
                        Loop
                        'tem que ter pelo menos um registro
                        If ju = 0 Then
                            VBLibrary.VB6Methods.MsgBox6("O Grupo Homogêneo de Exposição (GHE) - Cargo não possui cargos vinculados!", MsgBoxStyle.Critical, "Crítica")
                            Exit Sub
                        End If
                    End With
                End If
            End If
        Else
            ' Here a GHE groups lotação/cargo pairs. The first MontaSet(3), with the selected pair
            ' and an empty GHE code, yields that pair's GHE in CodGHE when Retorno is 0.
            ReDim vtGHE(0)
            oGHELotCog = oGHELotacaoCargo
            With oGHELotCog
                .CodEmpLotacao = CR77Lib.P_EmpLotac
                .CodEmpCargo = CR77Lib.P_EmpCargo
                .CodLotacao = O_SAU.S_sleCodLotacao
                .CodCargo = O_SAU.S_sleCodCargo
                .CodGHE = ""

                .MontaSet(3)

                Dim iu3 As Short = 0
                If .Retorno = 0 Then
                    ' sGSELotacao holds the pair's GHE code in this branch.
                    sGSELotacao = .CodGHE
                    If VBLibrary.VB6Methods.MsgBox6("Exclui o registro das outras lotações/cargos do GHE?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                        .CodEmpLotacao = CR77Lib.P_EmpLotac
                        .CodEmpCargo = CR77Lib.P_EmpCargo
                        .CodLotacao = ""
                        .CodCargo = ""
                        .CodGHE = sGSELotacao
                        ' Second query: lotação and cargo are cleared and the GHE code is set, so
                        ' the set lists every pair of that GHE.
                        .MontaSet(3)
                        If .Retorno = 0 Then
                            Do While .Retorno = 0
                                'aqui demora um pouco... será que vale a pena? pq o objetivo é saber se vai excluir mais de um registro...
                                If CR77Lib.oModObj.CR_f77LotacaoUnidade(CR77LibLogin.HSIS.CodEmpresa, O_SAU.S_sleNroFilial, CR77Lib.P_EmpLotac, .CodLotacao) Then
                                    iu3 = iu3 + 1
                                    ReDim Preserve vtGHE(iu3)
                                    vtGHE(iu3).CodLot = .CodLotacao
                                    vtGHE(iu3).CodCrg = .CodCargo
                                End If
                                .LeProximo(3)
                            Loop
                        End If
                    End If
                End If
            End With
        End If

        ' 6 is the Yes result of the message box; any other answer stops before the transaction
        ' starts.
        If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> 6 Then
            Exit Sub
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' For any database class other than 2, all deletions run in one explicit transaction.
        If CR77LibLogin.HSIS.BDClasse <> 2 Then
            CR77LibLogin.HSIS.BDConexao.BeginTrans()
        End If
        iErr = True
        ' iu2 and ju2 are the next 1-based positions to take from the lists.
        iu2 = 1
        If O_SAU.O_Opcoes.TipoGHE = 1 Then
' Outer loop step over lotações. Each pass takes one lotação (Exit For leaves after one). siOKLot
' is set on the last lotação, or when the list is empty, so the next return here commits.
Proxima_Lotacao:
            If siOKLot Then GoTo FimTransOK
            If VBLibrary.VB6ArrayMethods.UBound6(vtCodLotacao, 1) <> 0 Then
                For ii = iu2 To VBLibrary.VB6ArrayMethods.UBound6(vtCodLotacao, 1)
                    'faz próxima lotação
                    O_SAU.S_sleCodLotacao = vtCodLotacao(ii)
                    iu2 = iu2 + 1
                    If ii = VBLibrary.VB6ArrayMethods.UBound6(vtCodLotacao, 1) Then
                        siOKLot = True
                    End If
                    Exit For
                Next
            Else
                ' An empty list means only the selected lotação, already in O_SAU, is processed.
                siOKLot = True
            End If

            ' The cargo loop restarts for each lotação.
            ju2 = 1
            siOKCarg = False
' Inner loop step over cargos; once siOKCarg is set, the next pass returns to Proxima_Lotacao.
' Example: lotações {L1, L2} and cargos {C1, C2} produce deletions for L1/C1, L1/C2, L2/C1 and
' L2/C2.
Proximo_Cargo:
            If siOKCarg Then GoTo Proxima_Lotacao
            If VBLibrary.VB6ArrayMethods.UBound6(vtCodCargo, 1) <> 0 Then
                For jj = ju2 To VBLibrary.VB6ArrayMethods.UBound6(vtCodCargo, 1)
                    O_SAU.S_sleCodCargo = vtCodCargo(jj)
                    ju2 = ju2 + 1
                    If jj = VBLibrary.VB6ArrayMethods.UBound6(vtCodCargo, 1) Then
                        siOKCarg = True
                    End If
                    Exit For
                Next
            Else
                siOKCarg = True
            End If
        Else
' Single loop over the GHE pairs, setting both lotação and cargo on each pass. The last pair, or
' an empty list, sets siOKLot so the next return commits.
Proximo_GHE:
            If siOKLot Then GoTo FimTransOK
            If VBLibrary.VB6ArrayMethods.UBound6(vtGHE, 1) <> 0 Then
                For ii = iu2 To VBLibrary.VB6ArrayMethods.UBound6(vtGHE, 1)
                    'faz próxima lotação
                    O_SAU.S_sleCodLotacao = vtGHE(ii).CodLot
                    O_SAU.S_sleCodCargo = vtGHE(ii).CodCrg
                    iu2 = iu2 + 1
                    If ii = VBLibrary.VB6ArrayMethods.UBound6(vtGHE, 1) Then
                        siOKLot = True
                        siOKCarg = True
                    End If
                    Exit For
                Next
            Else
                siOKLot = True
            End If
        End If


' Deletes one target per pass; a nonzero Retorno from either object rolls the whole transaction
' back.
Nova_Lotacao_MapEx:

        With oSauMpExm
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            ' Filial and exam stay as selected; only lotação and cargo change between passes.
            .NroFilial = O_SAU.S_sleNroFilial
            .CodLotacao = O_SAU.S_sleCodLotacao
            .CodCargo = O_SAU.S_sleCodCargo

            .CodExameMedico = O_SAU.S_sleCodExame
            .Exclui()
            If .Retorno <> 0 Then
                GoTo Desfaz_Transacao
            End If
        End With

        With oSauMpExP
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = O_SAU.S_sleNroFilial
            .CodLotacao = O_SAU.S_sleCodLotacao
            .CodCargo = O_SAU.S_sleCodCargo

            .CodExameMedico = O_SAU.S_sleCodExame
            .Exclui()
            If .Retorno <> 0 Then
                GoTo Desfaz_Transacao
            End If

            ' Each deleted combination is written to the audit log after both deletions succeed.
            CR77Lib.oAudit.CR_Registra("Mapa de Exames/Exclui/Empresa/Filial/Lotação/Cargo/Exame: " & CR77LibLogin.HSIS.CodEmpresa & "/" & CStr(O_SAU.S_sleNroFilial) & "/" & O_SAU.S_sleCodLotacao & "/" & O_SAU.S_sleCodCargo & "/" & O_SAU.S_sleCodExame)

        End With

        ' Only the first pass removes the selected node directly. Later passes set iErrLin so the
        ' tree is rebuilt after the commit, because their nodes aren't located here.
        If iPassos = 0 Then
            ' iDelNodX marks the removal, so a failure in it only flags a rebuild in Trata_Erro.
            iDelNodX = 1
            Me.TWMpExm.Nodes.Remove(lItemSel)
            iDelNodX = 0
        Else
            iErrLin = 1
        End If
        iPassos = iPassos + 1

        If O_SAU.O_Opcoes.TipoGHE = 1 Then
            GoTo Proximo_Cargo
        Else
            GoTo Proximo_GHE
        End If

' Reached only from the loop labels, after the last target has been processed.
FimTransOK:
        iErr = 0
        If CR77LibLogin.HSIS.BDClasse <> 2 Then
            CR77LibLogin.HSIS.BDConexao.CommitTrans()
        End If
        'atualiza os dados na tela
        If iErrLin = 1 Then
            ' A rebuild replaces the tree with the filial/lotação view.
            Call sCarregaMapExames()
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:

        ' A failed node removal doesn't stop the deletions: the tree is flagged for a rebuild and
        ' execution continues.
        If iDelNodX = 1 Then
            iErrLin = 1
            Resume Next
        End If
        ' Any other error goes to the shared handler; unless it asks to resume, control falls into
        ' Desfaz_Transacao.
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualizção")
            Case 5
                Resume Next
            Case Else
                'não faz nada: já foi tratada dentro da rotina da Classe
        End Select

Desfaz_Transacao:
        ' Rolls back only when the transaction was opened, that is, when iErr holds True.
        If iErr Then
            iErr = 0
            If CR77LibLogin.HSIS.BDClasse <> 2 Then
                CR77LibLogin.HSIS.BDConexao.RollbackTrans()
            End If
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Opens the absence report form without blocking; Form_Load shows this button only for
	''' CustomID CST0080.
	''' </summary>
	Private Sub cmdAusenciaMapaExames_Click() Handles cmdAusenciaMapaExames.Click

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        f77AusenciaMapaExamesImprime.Show(0, Nothing)
        VBLibrary.VB6Methods.DoEvents6()

        Me.Refresh()

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub cmdInconsistencia_Click() Handles cmdInconsistencia.Click
        f77MapaExameIncons.Show(0, Nothing)
    End Sub

    ''' <summary>
    ''' Dispatches toolbar buttons by key. Any error is shown and execution resumes at CSai_TBar,
    ''' which restores the cursor.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado


        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            ' Include opens the edit form modally with mode 0, then rebuilds the tree so the new
            ' entry's lotação can be reloaded.
            Case "INCLUI"
                '--- checa se usuário pode incluir
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapExame, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                O_SAU.S_sleModoAbre = 0
                f76MapaExameEdita.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                sCarregaMapExames()

            ' Edit opens the same form modally with mode 1; the tree isn't rebuilt afterwards.
            Case "EDITA"
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                O_SAU.S_sleModoAbre = 1
                f76MapaExameEdita.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

            Case "EXCLUI"
                sExclui()

            ' Cancel has no action on this form.
            Case "CANCELA"

            Case "IMPRIME"
                ' Printing requires the print privilege.
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapExame, CRSegMgr80.crEnumPrivilegios.crPrivImprime, 0) Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                f76MapaExameImprime.Show(0, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                Me.Refresh()

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End Select

CSai_TBar:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub


Trata_Erro:

        Dim iErr As Short
        iErr = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume CSai_TBar

    End Sub
	
	''' <summary>
	''' Returns True when a SELECT on the named table runs without error, and False on any error.
	''' Names with a character outside letters, digits, underscore and dot, such as 'TAB X', are
	''' rejected before querying. An empty name passes that check, but the query then fails, so the
	''' result is False.
	''' </summary>
	Public Function fSeJaExisteTabela(ByVal pTabela As String) As Boolean
		
		On Error GoTo Trata_Erro
		
		'--- aceita apenas nomes de tabela simples
		If pTabela Like "*[!A-Za-z0-9_.]*" Then
			fSeJaExisteTabela = False
			Exit Function
		End If
		
		'--- valida existencia da tabela
		Dim sSQL As String
		sSQL = "SELECT * FROM " & pTabela
		' Only success or failure of the statement matters; no rows are read.
		CR77LibLogin.HSIS.BDConexao.Execute(sSQL, , 0)
		fSeJaExisteTabela = True
		
Sai_fTab: 
		
		Exit Function
		
Trata_Erro: 
		
		fSeJaExisteTabela = False
		Resume Sai_fTab
	End Function
	
	''' <summary>
	''' Every data object gets the login's connection and database class before the first load,
	''' which runs last.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
		Me.Icon = CType(CR77LibView.FMDI, VBLibrary.VB6Form).Icon
		
		Me.Top = 45
		Me.Left = 45
		
        Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")

		With oSauMpExm
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With
		
		With oSauMpExP
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With
		
		With oGSELotVinc
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		With oGSECrgVinc
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		With oGHELotacaoCargo
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		' The absence-report button is shown only for CustomID CST0080.
		If CR77LibLogin.HSIS.CustomID = "CST0080" Then
            Me.cmdAusenciaMapaExames.Visible = True
        Else
            Me.cmdAusenciaMapaExames.Visible = False
        End If

        sCarregaMapExames()

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
	
	''' <summary>
	''' Double-click acts as the Edit button, but only while that button is enabled, which NodeClick
	''' allows for exam nodes.
	''' </summary>
	Private Sub TWMpExm_DblClick() Handles TWMpExm.DblClick
		
		If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBEdita) Then
			'--- clica no botao tbEdita
			CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBEdita)
			Exit Sub
		End If
	End Sub
	
	''' <summary>
	''' Parses exam tags the same way NodeClick does, but has no lotação branch and no event hookup,
	''' so it runs only when called.
	''' </summary>
	Private Sub TWMpExm_NodeClickBackup(ByVal Node As VBLibrary.VB6Node)

        Dim iPosIni As Short
        Dim iPosEnd As Short

        On Error Resume Next

        If VB.Left(Node.Tag, 1) <> "*" Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBStsDesabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crTBStsDesabilitado)
        Else
            If VB.Left(Node.Tag, 1) = "*" Then
                iPosIni = 1
                iPosEnd = InStr(2, Node.Tag, "+")
                O_SAU.S_sleTipoExame = CShort(Mid(Node.Tag, iPosIni + 1, (iPosEnd - 1) - iPosIni))

                iPosIni = iPosEnd
                iPosEnd = InStr(2, Node.Tag, "$")

                O_SAU.S_sleCodExame = CStr(Mid(Node.Tag, iPosIni + 1, (iPosEnd - 1) - iPosIni))


                iPosIni = iPosEnd
                iPosEnd = InStr(2, Node.Tag, "@")
                O_SAU.S_sleCodCargo = CStr(Mid(Node.Tag, iPosIni + 1, (iPosEnd - 1) - iPosIni))


                iPosIni = iPosEnd
                iPosEnd = InStr(2, Node.Tag, "#")
                O_SAU.S_sleCodLotacao = CStr(Mid(Node.Tag, iPosIni + 1, (iPosEnd - 1) - iPosIni))

                iPosIni = iPosEnd
                O_SAU.S_sleNroFilial = CShort(Mid(Node.Tag, iPosIni + 1))

                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBStsHabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crTBStsHabilitado)

                lItemSel = TWMpExm.SelectedItem.Index

            End If
        End If

    End Sub

    ''' <summary>
    ''' A lotação node ('@' tag) reloads its cargos and exams; an exam node ('*' tag) fills O_SAU
    ''' and enables Edit and Delete; any other node disables both.
    ''' </summary>
    Private Sub TWMpExm_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWMpExm.NodeClick

        Dim iPosIni As Short
        Dim iPosEnd As Short
        Dim iTree As Short

        On Error Resume Next

        If VB.Left(Node.Tag, 1) = "@" Then

            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBStsDesabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crTBStsDesabilitado)

            iPosIni = 1
            ' Tag '@0300#3' gives lotação '0300', taken from position 2 up to the '#', and filial
            ' 3.
            iPosEnd = InStr(2, Node.Tag, "#")
            O_SAU.S_sleCodLotacao = CStr(Mid(Node.Tag, iPosIni + 1, (iPosEnd - 1) - iPosIni))

            iPosIni = iPosEnd
            O_SAU.S_sleNroFilial = CShort(Mid(Node.Tag, iPosIni + 1))

            ' Removes the lotação's existing cargo nodes, matched by their parent's tag, walking
            ' from the end so removals don't shift indexes still to be visited. Removing a cargo
            ' node also drops its exam nodes. Index 1 is the root and is never checked.
            If Me.TWMpExm.Nodes.Count > 2 Then
                For iTree = Me.TWMpExm.Nodes.Count To 2 Step -1
                    If Me.TWMpExm.Nodes.Item(iTree).Parent.Tag = Node.Tag Then Me.TWMpExm.Nodes.Remove(iTree)
                Next
            End If

            ' Re-adds the cargos and exams under the clicked lotação.
            sCarregaMapExamesCompl()

        Else

            If VB.Left(Node.Tag, 1) = "*" Then

                iPosIni = 1
                ' Each separator is found with InStr from position 2, and the text between it and
                ' the previous separator is taken. Example: '*2+E01$15@0300#3' gives tipo 2, exame
                ' 'E01', cargo '15', lotação '0300' and filial 3. Codes are assumed not to contain
                ' '+', '$', '@' or '#'.
                iPosEnd = InStr(2, Node.Tag, "+")
                O_SAU.S_sleTipoExame = CShort(Mid(Node.Tag, iPosIni + 1, (iPosEnd - 1) - iPosIni))

                iPosIni = iPosEnd
                iPosEnd = InStr(2, Node.Tag, "$")

                O_SAU.S_sleCodExame = CStr(Mid(Node.Tag, iPosIni + 1, (iPosEnd - 1) - iPosIni))


                iPosIni = iPosEnd
                iPosEnd = InStr(2, Node.Tag, "@")
                O_SAU.S_sleCodCargo = CStr(Mid(Node.Tag, iPosIni + 1, (iPosEnd - 1) - iPosIni))


                iPosIni = iPosEnd
                iPosEnd = InStr(2, Node.Tag, "#")
                O_SAU.S_sleCodLotacao = CStr(Mid(Node.Tag, iPosIni + 1, (iPosEnd - 1) - iPosIni))

                iPosIni = iPosEnd
                O_SAU.S_sleNroFilial = CShort(Mid(Node.Tag, iPosIni + 1))

                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBStsHabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crTBStsHabilitado)

                ' Kept for sExclui, which removes this node after the first deletion.
                lItemSel = TWMpExm.SelectedItem.Index

            Else
                If VB.Left(Node.Tag, 1) <> "*" Then
                    Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBStsDesabilitado)
                    Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crTBStsDesabilitado)
                End If
            End If
        End If

    End Sub
End Class
