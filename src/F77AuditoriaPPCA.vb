' Lets the user pick companies, branches, lotações, cargos and equipment types on five tabs, then
' builds a selection formula from those picks and runs the audit report through Report1. Form_Load
' fills the company list first, because the branch, lotação and cargo loaders read which companies
' are selected in lstEmpresa. The same loaders run again when the user leaves the company tab
' after clicking a company. The loaders share the dSetAux recordset and the EmpSel and sql
' strings, and each one overwrites them. sImprime turns the list items back into codes by
' splitting each item's text at its "-" separators, so the order and format of each item's text
' must stay as the loaders write them.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6ArrayMethods

Partial Friend Class F77AuditoriaPPCA
	Inherits VBLibrary.VB6Form
	''' <summary>
	''' Recordset reused by every loader; each loader closes it and sets it to Nothing at its Fim
	''' label, so no query's rows are still open when the next loader runs.
	''' </summary>
	Dim dSetAux As ADODB.Recordset
    Dim CodPessoa As Integer
    Dim P_CodAgrupMatr As String = ""
    Dim P_PesFisJur, P_PesFisCadastro As Short
    Dim sLotac As String = ""
    ''' <summary>
    ''' Comma-separated, quoted company codes for an SQL IN list, rebuilt by each loader; selecting
    ''' "01 - A" and "02 - B" gives '01','02'.
    ''' </summary>
    Dim EmpSel As String = ""

    ''' <summary>
    ''' Replaced by a new instance in Form_Load, where its preview settings are applied.
    ''' </summary>
    Dim Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Marks, while one OR group of the formula is being built in sImprime, whether the opening "
    ''' AND (" has already been written; it is reset after each group.
    ''' </summary>
    Private bRestr As Boolean
    ''' <summary>
    ''' Filled from index 1 upward, with index 0 left empty, so the loops that read them run from 1
    ''' to the count.
    ''' </summary>
    Private vTpEquip() As Object, vEmpresa() As String, vFilial() As Short, vCargo() As String, vLotacao() As String
    ''' <summary>
    ''' Set to 1 by a click on the company list and cleared by SSTab1_Click when it reloads the
    ''' dependent lists.
    ''' </summary>
    Private iSelEmpresa As Short
    Private sql As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
        ' SSTab1_Click has no Handles clause, so only this line connects it to the tab's Click
        ' event.
        AddHandler SSTab1.Click, AddressOf SSTab1_Click
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        ChkHabilitado = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)(New VBLibrary.VB6CheckBox() {ChkHabilitado_001, ChkHabilitado_000})
        Label15 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {Label15_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Toolbar dispatch: "SAI" unloads the form, "IMPRIME" runs sImprime, and any other key does
    ''' nothing; a runtime error is shown with the "Operação" title and ends the handler.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L1
        Dim Mensagem As Short
        Select Case Button.Key
            Case "SAI"
                Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select

        Exit Sub
L1:
        Mensagem = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16S, "Operação", 0S)
    End Sub

    ''' <summary>
    ''' Clears every selection in the list on the current tab (0 company, 1 branch, 2 lotação, 3
    ''' cargo, 4 equipment type); any other tab value does nothing. Each list is hidden during its
    ''' loop and shown again afterwards, so it is not redrawn once per item.
    ''' </summary>
    Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click

        Dim wcont As Short

        Select Case SSTab1.Tab

            Case 0 'Empresa
                lstEmpresa.Visible = False
                For wcont = 0 To lstEmpresa.ListCount - 1
                    lstEmpresa.set_Selected(wcont, False)
                Next
                lstEmpresa.Visible = True
            Case 1 'Filial
                lstFilial.Visible = False
                For wcont = 0 To lstFilial.ListCount - 1
                    lstFilial.set_Selected(wcont, False)
                Next
                lstFilial.Visible = True
            Case 2 'lotação referência
                lstLotac.Visible = False
                For wcont = 0 To lstLotac.ListCount - 1
                    lstLotac.set_Selected(wcont, False)
                Next
                lstLotac.Visible = True
            Case 3 'cargo
                lstCargo.Visible = False
                For wcont = 0 To lstCargo.ListCount - 1
                    lstCargo.set_Selected(wcont, False)
                Next
                lstCargo.Visible = True
            Case 4 'tipo de equipamento
                lstTpEquipamento.Visible = False
                For wcont = 0 To lstTpEquipamento.ListCount - 1
                    lstTpEquipamento.set_Selected(wcont, False)
                Next
                lstTpEquipamento.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Mirror of cmdDesmTodos_Click that selects every item in the current tab's list, with the
    ''' same tab-to-list mapping.
    ''' </summary>
    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click

        Dim wcont As Short

        Select Case SSTab1.Tab

            Case 0 'Empresa
                lstEmpresa.Visible = False
                For wcont = 0 To lstEmpresa.ListCount - 1
                    lstEmpresa.set_Selected(wcont, True)
                Next
                lstEmpresa.Visible = True
            Case 1 'Filial
                lstFilial.Visible = False
                For wcont = 0 To lstFilial.ListCount - 1
                    lstFilial.set_Selected(wcont, True)
                Next
                lstFilial.Visible = True
            Case 2 'lotação referência
                lstLotac.Visible = False
                For wcont = 0 To lstLotac.ListCount - 1
                    lstLotac.set_Selected(wcont, True)
                Next
                lstLotac.Visible = True
            Case 3 'cargo
                lstCargo.Visible = False
                For wcont = 0 To lstCargo.ListCount - 1
                    lstCargo.set_Selected(wcont, True)
                Next
                lstCargo.Visible = True
            Case 4 'tipo de equipamento
                lstTpEquipamento.Visible = False
                For wcont = 0 To lstTpEquipamento.ListCount - 1
                    lstTpEquipamento.set_Selected(wcont, True)
                Next
                lstTpEquipamento.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Load order matters: the company list is filled first, and the branch, lotação and cargo
    ''' loaders then read its selection. If no company ends up selected, those loaders show message
    ''' 816 and return to tab 0. The lotação and cargo lists start with argument 0, so they show
    ''' only enabled rows.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)
        Me.Icon = CType(FMDI, Form).Icon
        Me.Top = 45
        Me.Left = 45
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        lstEmpresa.Clear()
        ' Fills lstEmpresa for the logged-in user's name, level and company; the loaders below
        ' read this list's selection.
        CR_sCarregaEmpresasLstBox(lstEmpresa, CR77LibLogin.HSIS.UsrNome, CR77LibLogin.HSIS.UsrNivel, CR77LibLogin.HSIS.CodEmpresa)

        Call sListaFilial()
        Call sListaLotacao(0)
        Call sListaCargo(0)
        Call sListaTpEquip()

        SSTab1.Tab = 0

        ' A fresh report manager receives the form caption through CR_s77SetRPreviewDim before any
        ' print.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
    End Sub


    ''' <summary>
    ''' Fills the equipment-type list as "code - denomination", ordered by code. sImprime later
    ''' takes the text before the first "-" as the type code.
    ''' </summary>
    Private Sub sListaTpEquip()

        On Error GoTo registro
        lstTpEquipamento.Clear()

        sql = "Select * from TPEQUIP Order by cadCodDetAssunto ASC"
        dSetAux = CR77LibLogin.HSIS.BDConexao.Execute(sql)

        While Not dSetAux.EOF
            lstTpEquipamento.AddItem(dSetAux.Fields("cadCodDetAssunto").Value & " - " & dSetAux.Fields("cadDenominacao").Value, -1)
            dSetAux.MoveNext()
        End While

Fim:
        If Not dSetAux Is Nothing Then
            dSetAux.Close()
        End If
        dSetAux = Nothing
        Exit Sub
registro:
        ' A handler result of 5 resumes at the statement after the failing one; any other result
        ' jumps to Fim, which closes the recordset if one was opened.
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0S, "Carrega Tipos de Equipamento")
            Case 5S
                Resume Next
            Case Else
                Resume Fim
        End Select

    End Sub
    ''' <summary>
    ''' Rebuilds the lotação list. pHab = 0 keeps only enabled rows (lotHabilitado 0 or Null), and
    ''' any other value lists all rows; SSTab1_Click passes the value of ChkHabilitado(0).
    ''' </summary>
    Private Sub sListaLotacao(ByRef pHab As Short)
        On Error GoTo registro
        Dim wcol, Opcao As Short

        ' When P_EmpLotac is not "000", lotações are listed for each selected company and prefixed
        ' with its code. Otherwise only rows whose company code equals P_EmpLotac itself are
        ' listed, with no prefix.
        If CR77Lib.P_EmpLotac <> "000" Then
            '#1301890

            EmpSel = ""
            LblLotacao.Caption = "Empresa - Código - Descrição"
            For wcol = 0 To lstEmpresa.ListCount - 1
                If lstEmpresa.get_Selected(wcol) Then
                    ' Setting ListIndex is what makes lstEmpresa.Text return this item, so the
                    ' selection loop also moves the list's current index.
                    lstEmpresa.ListIndex = wcol
                    ' Takes the text before the first "-", trims it and doubles any quote; "01 -
                    ' Matriz" becomes '01',.
                    EmpSel = EmpSel & "'" & Replace(Trim(Strings.Left(lstEmpresa.Text, InStr(1, lstEmpresa.Text, "-") - 1)), "'", "''") & "',"
                End If
            Next wcol
            ' With no company selected, the routine leaves before Clear, so lstLotac keeps its old
            ' items.
            If EmpSel = "" Then
                Opcao = CR77Lib.oErr.CR_Msg(816S, 16S, "Crítica")
                SSTab1.Tab = 0
                Exit Sub
            End If
            ' Drops the trailing comma: "'01','02'," becomes "'01','02'".
            EmpSel = Strings.Left(EmpSel, Len6(EmpSel) - 1)
        Else
            '#-1301890     
            LblLotacao.Caption = "Código - Descrição"
            EmpSel = "'" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "'"
        End If
        lstLotac.Clear()

        sql = "SELECT lotCodEmpresa, lotCodlotacao, lotDenominacao FROM LOTACAO"
        sql = sql & " WHERE lotCodEmpresa IN (" & EmpSel & ")"
        If pHab = 0S Then
            sql = sql & " And (lotHabilitado = 0 or lotHabilitado is Null)"
        End If
        sql = sql & " ORDER BY lotCodEmpresa, lotCodLotacao ASC"
        dSetAux = CR77LibLogin.HSIS.BDConexao.Execute(sql)

        While Not dSetAux.EOF
            ' The code is padded or cut to 17 characters so the columns line up. sImprime reads
            ' the company from before the first "-" and the lotação between the first and second
            ' "-". For example, "01 - ABC<padding> - Setor" yields company 01 and lotação ABC.
            If CR77Lib.P_EmpLotac <> "000" Then
                '#1301890             
                lstLotac.AddItem(dSetAux.Fields("lotCodEmpresa").Value & " - " & Strings.Left(Trim(dSetAux.Fields("lotCodlotacao").Value) & Space(17), 17) & " - " & dSetAux.Fields("lotDenominacao").Value, -1)
            Else
                '#-1301890             
                lstLotac.AddItem(Strings.Left(Trim(dSetAux.Fields("lotCodlotacao").Value) & Space(17), 17) & " - " & dSetAux.Fields("lotDenominacao").Value, -1)
            End If
            dSetAux.MoveNext()
        End While

Fim:
        If Not dSetAux Is Nothing Then
            dSetAux.Close()
        End If
        dSetAux = Nothing
        Exit Sub
registro:
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0S, "Carrega Lotações")
            Case 5S
                Resume Next
            Case Else
                Resume Fim
        End Select

    End Sub
    ''' <summary>
    ''' Same flow as sListaLotacao, for cargos. It is driven by P_EmpCargo, filters on Habilitado
    ''' when pHab = 0, and pads the cargo code to 8 characters; SSTab1_Click passes the value of
    ''' ChkHabilitado(1).
    ''' </summary>
    Private Sub sListaCargo(ByRef pHab As Short)
        On Error GoTo registro
        Dim wcol, Opcao As Short

        If CR77Lib.P_EmpCargo <> "000" Then
            '#1301890
            EmpSel = ""
            LblCargos.Caption = "Empresa - Código - Descrição"
            For wcol = 0 To lstEmpresa.ListCount - 1
                If lstEmpresa.get_Selected(wcol) Then
                    lstEmpresa.ListIndex = wcol
                    ' Takes the same text before the first "-" as in sListaLotacao, with quotes
                    ' doubled for the SQL IN list.
                    EmpSel = EmpSel & "'" & Replace(Trim(Strings.Left(lstEmpresa.Text, InStr(1, lstEmpresa.Text, "-") - 1)), "'", "''") & "',"
                End If
            Next wcol
            If EmpSel = "" Then
                Opcao = CR77Lib.oErr.CR_Msg(816S, 16S, "Crítica")
                SSTab1.Tab = 0
                Exit Sub
            End If
            '#-1301890
            EmpSel = Strings.Left(EmpSel, Len6(EmpSel) - 1)
        Else
            '#-1301890        
            LblCargos.Caption = "Código - Descrição"
            EmpSel = "'" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "'"
        End If
        lstCargo.Clear()

        sql = "Select CodEmpresa, CodCargo, Denominacao From CES_CARGO"
        sql = sql & " Where CodEmpresa in (" & EmpSel & ") "
        If pHab = 0S Then
            sql = sql & " AND (Habilitado = 0 or Habilitado is Null)"
        End If
        sql = sql & " Order by CodEmpresa, CodCargo ASC"

        dSetAux = CR77LibLogin.HSIS.BDConexao.Execute(sql)

        While Not dSetAux.EOF
            ' sImprime parses the company and cargo code from this item's text between its "-"
            ' separators, so the column order must not change.
            If CR77Lib.P_EmpCargo <> "000" Then
                '#1301890             
                lstCargo.AddItem(dSetAux.Fields("CodEmpresa").Value & " - " & Strings.Left(Trim(dSetAux.Fields("CodCargo").Value) & Space(8), 8) & " - " & dSetAux.Fields("Denominacao").Value, -1)
            Else
                '#-1301890             
                lstCargo.AddItem(Strings.Left(Trim(dSetAux.Fields("CodCargo").Value) & Space(8), 8) & " - " & dSetAux.Fields("Denominacao").Value, -1)
            End If
            dSetAux.MoveNext()
        End While

Fim:
        If Not dSetAux Is Nothing Then
            dSetAux.Close()
        End If
        dSetAux = Nothing
        Exit Sub
registro:
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0S, "Carrega Cargos")
            Case 5S
                Resume Next
            Case Else
                Resume Fim
        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the branch list for the selected companies. When CR_TipoRestricao is 2 or more,
    ''' every company in lstEmpresa is used, whether or not it is selected.
    ''' </summary>
    Private Sub sListaFilial()

        On Error GoTo registro
        Dim wcol, opcao As Short
        EmpSel = ""
        For wcol = 0 To lstEmpresa.ListCount - 1
            ' Under restriction level 2 or higher, the condition holds for every item, so EmpSel
            ' never ends up empty while lstEmpresa has items.
            If lstEmpresa.get_Selected(wcol) Or (CR77Lib.oModObj.CR_TipoRestricao >= 2) Then
                lstEmpresa.ListIndex = wcol
                EmpSel = EmpSel & "'" & Replace(Trim(Strings.Left(lstEmpresa.Text, InStr(1, lstEmpresa.Text, "-") - 1)), "'", "''") & "',"
            End If
        Next
        If EmpSel = "" Then
            opcao = CR77Lib.oErr.CR_Msg(816S, 16S, "Crítica")
            SSTab1.Tab = 0
            Exit Sub
        End If
        EmpSel = Strings.Left(EmpSel, Len6(EmpSel) - 1)
        lstFilial.Clear()
        sql = "SELECT DISTINCT F.filCodEmpresa,F.filNroFilial,F.filNomeFilial "
        ' Users with level above 0 under restriction level 2 or higher see only branches linked to
        ' a profile of theirs; the user name is upper-cased and its quotes doubled before it is
        ' compared.
        If (CR77LibLogin.HSIS.UsrNivel > 0) And (CR77Lib.oModObj.CR_TipoRestricao > 1) Then
            sql = sql & " FROM FILIAL F,SIS_PERFIL_FILIAL PF"
            sql = sql & " WHERE F.filCodEmpresa = PF.CodEmpresa"
            sql = sql & " AND F.filNroFilial = PF.NroFilial"
            sql = sql & " AND F.filCodEmpresa  in (" & EmpSel & ")"
            sql = sql & " AND (F.filHabilitado = 0 OR F.filHabilitado Is Null) "
            sql = sql & " AND PF.CodPerfil IN "
            sql = sql & " (SELECT UP.CodPerfil FROM SIS_USUARIO_PERFIL UP"
            sql = sql & " WHERE UP.CodUsuario='" & Replace(UCase(CR77LibLogin.HSIS.UsrNome), "'", "''") & "')"

        Else
            sql = sql & " FROM FILIAL F"
            sql = sql & " WHERE F.filCodEmpresa  in (" & EmpSel & ")"
            sql = sql & " AND (F.filHabilitado = 0 OR F.filHabilitado Is Null) "
        End If
        sql = sql & " ORDER BY F.filCodEmpresa, F.filNroFilial ASC"

        dSetAux = CR77LibLogin.HSIS.BDConexao.Execute(sql)

        While Not dSetAux.EOF
            ' The branch number is left-padded to 4 digits, so branch 7 in company 01 becomes "01
            ' - 0007 - Name"; sImprime relies on those 4 digits and on the "- " before them.
            lstFilial.AddItem(dSetAux.Fields("FilCodEmpresa").Value & " - " & Strings.Right("0000" & dSetAux.Fields("FilNroFilial").Value, 4) & " - " & dSetAux.Fields("filNomeFilial").Value, -1)
            dSetAux.MoveNext()
        End While

Fim:
        If Not dSetAux Is Nothing Then
            dSetAux.Close()
        End If
        dSetAux = Nothing
        Exit Sub
registro:
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0S, "Carrega Filiais")
            Case 5S
                Resume Next
            Case Else
                Resume Fim
        End Select

    End Sub

    ''' <summary>
    ''' Marks that the company selection may have changed, so that leaving tab 0 reloads the
    ''' dependent lists.
    ''' </summary>
    Private Sub lstEmpresa_Click() Handles lstEmpresa.Click
        iSelEmpresa = 1
    End Sub

    ''' <summary>
    ''' Joined in New. Leaving the company tab after a company was clicked reloads the branch,
    ''' lotação and cargo lists for the companies now selected; the lotação and cargo lists follow
    ''' their "Visualiza ... Desabilitad..." boxes.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short)
        If PreviousTab = 0 And iSelEmpresa = 1 Then
            ' Cleared first: a list that finds no company selected sends the tab back to 0.
            iSelEmpresa = 0
            Call sListaFilial()
            ' A checkbox value of 0 (unchecked) makes the loader keep only enabled rows.
            Call sListaLotacao(ChkHabilitado(0).Value)
            Call sListaCargo(ChkHabilitado(1).Value)
        End If
    End Sub
    ''' <summary>
    ''' Resets vTpEquip to hold only index 0, then stores from index 1 the trimmed text before the
    ''' first "-" of each selected item. It returns no value, and sImprime ignores the result.
    ''' </summary>
    Private Function fSelTpEquip()

        Dim vcont, ncont As Short

        vcont = 0
        ReDim Preserve vTpEquip(vcont)

        If lstTpEquipamento.SelCount > 0 Then
            For ncont = 0 To lstTpEquipamento.ListCount - 1
                If lstTpEquipamento.get_Selected(ncont) Then
                    vcont = vcont + 1
                    ReDim Preserve vTpEquip(vcont)
                    vTpEquip(vcont) = Trim(Mid(lstTpEquipamento.get_List(ncont), 1, InStr(lstTpEquipamento.get_List(ncont), "-") - 1))
                End If
            Next
        End If
    End Function
    ''' <summary>
    ''' Same pattern for vLotacao. The text before the first "-" is the lotação code only when items
    ''' carry no company prefix (P_EmpLotac = "000").
    ''' </summary>
    Private Function fSelLotacao()

        Dim vcont, ncont As Short

        vcont = 0
        ReDim Preserve vLotacao(vcont)

        If lstLotac.SelCount > 0 Then
            For ncont = 0 To lstLotac.ListCount - 1
                If lstLotac.get_Selected(ncont) Then
                    vcont = vcont + 1
                    ReDim Preserve vLotacao(vcont)
                    vLotacao(vcont) = Trim(Mid(lstLotac.get_List(ncont), 1, InStr(lstLotac.get_List(ncont), "-") - 1))
                End If
            Next
        End If
    End Function
    ''' <summary>
    ''' Same pattern for vCargo; the text before the first "-" is the cargo code only when
    ''' P_EmpCargo is "000".
    ''' </summary>
    Private Function fSelCargo()

        Dim vcont, ncont As Short

        vcont = 0
        ReDim Preserve vCargo(vcont)

        If lstCargo.SelCount > 0 Then
            For ncont = 0 To lstCargo.ListCount - 1
                If lstCargo.get_Selected(ncont) Then
                    vcont = vcont + 1
                    ReDim Preserve vCargo(vcont)
                    vCargo(vcont) = Trim(Mid(lstCargo.get_List(ncont), 1, InStr(lstCargo.get_List(ncont), "-") - 1))
                End If
            Next
        End If
    End Function
    ''' <summary>
    ''' Same pattern for vFilial, storing the untrimmed text before the first "-" into a Short
    ''' array. When nothing is selected and the restriction level is 2 or more, every branch item is
    ''' stored instead.
    ''' </summary>
    Private Function fSelFilial()

        Dim vcont, ncont As Short

        vcont = 0
        ReDim Preserve vFilial(vcont)

        If lstFilial.SelCount > 0 Then
            For ncont = 0 To lstFilial.ListCount - 1
                If lstFilial.get_Selected(ncont) Then
                    vcont = vcont + 1
                    ReDim Preserve vFilial(vcont)
                    vFilial(vcont) = Mid(lstFilial.get_List(ncont), 1, InStr(lstFilial.get_List(ncont), "-") - 1)
                End If
            Next
        Else
            If CR77Lib.oModObj.CR_TipoRestricao >= 2 Then
                For ncont = 0 To lstFilial.ListCount - 1
                    vcont = vcont + 1
                    ReDim Preserve vFilial(vcont)
                    vFilial(vcont) = Mid(lstFilial.get_List(ncont), 1, InStr(lstFilial.get_List(ncont), "-") - 1)
                Next
            End If
        End If
    End Function

    ''' <summary>
    ''' Collects the selected codes, then appends clauses to vFormula in a fixed order. The order is
    ''' base filter, companies, branches, lotações, cargos, equipment types, then per-company access
    ''' restrictions, each joined with AND. Finally it runs the report; a failed run or a runtime
    ''' error is shown to the user.
    ''' </summary>
    Private Sub sImprime()

        On Error GoTo trata_erro

        Dim vcont, wfil As Short
        Dim vFormula As String = "", vFormulaExt As String = ""
        Dim xemp As Short = 0
        Dim iLot, iCar, iTpEquip As Short
        Dim iPos As Short
        Dim sTemp As String = ""
        Dim Mensagem As Short

        ' Companies are read from each item's text before the first "-"; xemp counts them, and
        ' vEmpresa holds them from index 1 up to xemp.
        For vcont = 0 To lstEmpresa.ListCount - 1
            If lstEmpresa.get_Selected(vcont) Then
                sTemp = lstEmpresa.get_List(vcont)
                iPos = InStr(sTemp, "-")
                sTemp = Strings.Left(sTemp, iPos - 1)
                xemp = xemp + 1
                ReDim Preserve vEmpresa(xemp)
                vEmpresa(xemp) = Trim(sTemp)
            End If
        Next
        ' A company is mandatory; with none selected the user is sent to tab 0 and nothing is
        ' printed.
        If xemp = 0 Then
            MsgBox6("Nenhuma empresa selecionada!", vbCritical + vbOKOnly, "Crítica")
            SSTab1.Tab = 0
            Exit Sub
        End If
        Call fSelFilial()
        Call fSelCargo()
        Call fSelLotacao()
        Call fSelTpEquip()

        ' ---------   passagem de paramtros para o relatório

        'FILIAL
        wfil = 0
        ' Takes the 4 characters after the first "- ": "01 - 0007 - Name" yields "0007", which is
        ' stored as 7. With no branch selected, vFilial keeps what fSelFilial stored.
        For vcont = 0 To lstFilial.ListCount - 1
            If lstFilial.get_Selected(vcont) Then
                sTemp = lstFilial.get_List(vcont)
                iPos = InStr(sTemp, "- ") + 2
                sTemp = Mid(sTemp, iPos, 4)
                wfil = wfil + 1
                ReDim Preserve vFilial(wfil)
                vFilial(wfil) = CShort(sTemp)
            End If
        Next vcont
        'lotação
        iLot = 0
        ' vLotacao is read only in the "000" branch below. There, items have no company prefix, so
        ' the text before the first "-" is the padded lotação code, which is trimmed when it
        ' enters the formula. The cargo loop that follows works the same way.
        For vcont = 0 To lstLotac.ListCount - 1

            If lstLotac.get_Selected(vcont) Then
                sTemp = lstLotac.get_List(vcont)
                iPos = InStr(sTemp, "-")
                sTemp = Strings.Left(sTemp, iPos - 1)
                iLot = iLot + 1
                ReDim Preserve vLotacao(iLot)
                vLotacao(iLot) = sTemp
            End If
        Next
        'cargo
        iCar = 0
        For vcont = 0 To lstCargo.ListCount - 1

            If lstCargo.get_Selected(vcont) Then
                sTemp = lstCargo.get_List(vcont)
                iPos = InStr(sTemp, "-")
                sTemp = Strings.Left(sTemp, iPos - 1)
                iCar = iCar + 1
                ReDim Preserve vCargo(iCar)
                vCargo(iCar) = sTemp
            End If
        Next vcont
        'tipo de equipamento
        iTpEquip = 0
        For vcont = 0 To lstTpEquipamento.ListCount - 1

            If lstTpEquipamento.get_Selected(vcont) Then
                sTemp = lstTpEquipamento.get_List(vcont)
                iPos = InStr(sTemp, "-")
                sTemp = Strings.Left(sTemp, iPos - 1)
                iTpEquip = iTpEquip + 1
                ReDim Preserve vTpEquip(iTpEquip)
                vTpEquip(iTpEquip) = sTemp
            End If
        Next vcont

        ' The hourglass is reset at Fim on both the normal and the error path.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        Report1.WindowTitle = "Relatório Auditoria PPCA"
        'passagem de parametro para restrição ao(s) relatório(s)

        vFormula = "{MATRICULA_EXTERNA.mteCandidato} = 0  and {LOTACAO.lotCodEmpresa} in ['', '" & CR77Lib.P_EmpLotac & "'] and {CES_CARGO.CodEmpresa} in ['', '" & CR77Lib.P_EmpCargo & "']"

        ' For companies 01 and 02 this appends " AND {MATRICULA_EXTERNA.mteCodEmpresa} in ['01',
        ' '02']". xemp is at least 1 here, so the list is always closed below.
        For vcont = 1 To xemp
            If vcont = 1 Then
                vFormula = vFormula & " AND {MATRICULA_EXTERNA.mteCodEmpresa} in ['" & Trim(vEmpresa(vcont)) & "'"
            Else
                vFormula = vFormula & ", '" & Trim(vEmpresa(vcont)) & "'"
            End If
        Next vcont
        If xemp > 0 Then
            vFormula = vFormula & "]"
        End If

        ' Each selected branch, or every branch when none is selected under restriction level 2 or
        ' more, adds (company = X AND branch = N). The terms are joined by OR inside one
        ' parenthesised group.
        bRestr = False
        For vcont = 0 To lstFilial.ListCount - 1
            If lstFilial.get_Selected(vcont) Or ((CR77Lib.oModObj.CR_TipoRestricao >= 2) And lstFilial.SelCount = 0) Then
                If Not bRestr Then
                    bRestr = True
                    vFormula = vFormula & " AND ("
                Else
                    vFormula = vFormula & " OR "
                End If
                vFormula = vFormula & "({MATRICULA_EXTERNA.mteCodEmpresa} = '" & Trim(Mid(lstFilial.get_List(vcont), 1, InStr(lstFilial.get_List(vcont), "-") - 1)) & "'"
                ' N is read with Val from the text between the first and second "-"; " 0007 "
                ' gives 7, so the leading zeros are dropped.
                vFormula = vFormula & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & Val(Mid(lstFilial.get_List(vcont), InStr(lstFilial.get_List(vcont), "-") + 1, InStr(InStr(lstFilial.get_List(vcont), "-") + 1, lstFilial.get_List(vcont), "-") - (InStr(lstFilial.get_List(vcont), "-") + 1))) & ")"
            End If
        Next vcont
        If bRestr Then
            vFormula = vFormula & ")"
            bRestr = False
        End If

        ' With "000", lotação codes carry no company, so they go into one IN list; otherwise each
        ' selected item pairs its company with its code.
        If CR77Lib.P_EmpLotac = "000" Then
            'lotação
            For vcont = 1 To iLot
                If vcont = 1 Then
                    vFormula = vFormula & " AND {PESSOA_FUNC.pfuCodLotacao} in ['" & Trim(vLotacao(vcont)) & "'"
                Else
                    vFormula = vFormula & ", '" & Trim(vLotacao(vcont)) & "'"
                End If
            Next vcont
            If iLot > 0 Then
                vFormula = vFormula & "]"
            End If
            '#1301890        
        Else
            bRestr = False
            For vcont = 0 To lstLotac.ListCount - 1
                If lstLotac.get_Selected(vcont) Then
                    If Not bRestr Then
                        bRestr = True
                        vFormula = vFormula & " AND ("
                    Else
                        vFormula = vFormula & " OR "
                    End If
                    vFormula = vFormula & "({MATRICULA_EXTERNA.mteCodEmpresa} = '" & Trim(Mid(lstLotac.get_List(vcont), 1, InStr(lstLotac.get_List(vcont), "-") - 1)) & "'"
                    ' "01 - ABC<padding> - Setor" gives ({MATRICULA_EXTERNA.mteCodEmpresa} = '01'
                    ' AND {PESSOA_FUNC.pfuCodLotacao} = 'ABC'), because Trim removes the padding
                    ' that sListaLotacao added.
                    vFormula = vFormula & " AND {PESSOA_FUNC.pfuCodLotacao} = '" & Trim(Mid(lstLotac.get_List(vcont), InStr(lstLotac.get_List(vcont), "-") + 1, InStr(InStr(lstLotac.get_List(vcont), "-") + 1, lstLotac.get_List(vcont), "-") - (InStr(lstLotac.get_List(vcont), "-") + 1))) & "')"
                End If
            Next vcont
            If bRestr Then
                vFormula = vFormula & ")"
                bRestr = False
            End If
        End If
        'cargo
        If CR77Lib.P_EmpCargo = "000" Then
            ' Cargo codes shared under "000" form a single IN list, built like the lotação list
            ' above.
            For vcont = 1 To iCar
                If vcont = 1 Then
                    vFormula = vFormula & " AND {PESSOA_FIS_FUNC.pffCodCargo} in ['" & Trim(vCargo(vcont)) & "'"
                Else
                    vFormula = vFormula & ", '" & Trim(vCargo(vcont)) & "'"
                End If
            Next
            If iCar > 0 Then
                vFormula = vFormula & "]"
            End If
            '#1301890        
        Else
            ' Each selected cargo is paired with its company, parsed between the "-" separators as
            ' in the lotação group; the pairs are joined by OR.
            bRestr = False
            For vcont = 0 To lstCargo.ListCount - 1
                If lstCargo.get_Selected(vcont) Then
                    If Not bRestr Then
                        bRestr = True
                        vFormula = vFormula & " AND ("
                    Else
                        vFormula = vFormula & " OR "
                    End If
                    vFormula = vFormula & "({MATRICULA_EXTERNA.mteCodEmpresa} = '" & Trim(Mid(lstCargo.get_List(vcont), 1, InStr(lstCargo.get_List(vcont), "-") - 1)) & "'"
                    vFormula = vFormula & " AND {PESSOA_FIS_FUNC.pffCodCargo} = '" & Trim(Mid(lstCargo.get_List(vcont), InStr(lstCargo.get_List(vcont), "-") + 1, InStr(InStr(lstCargo.get_List(vcont), "-") + 1, lstCargo.get_List(vcont), "-") - (InStr(lstCargo.get_List(vcont), "-") + 1))) & "')"
                End If
            Next vcont
            If bRestr Then
                vFormula = vFormula & ")"
                bRestr = False
            End If
        End If
        'tipo de equipamento
        For vcont = 1 To iTpEquip
            ' Equipment types always form a plain IN list, with no company pairing.
            If vcont = 1 Then
                vFormula = vFormula & " AND {EQUIPAMENTO.eqiTipoEquipamento} in ['" & Trim(vTpEquip(vcont)) & "'"
            Else
                vFormula = vFormula & ", '" & Trim(vTpEquip(vcont)) & "'"
            End If
        Next vcont
        If iTpEquip > 0 Then
            vFormula = vFormula & "]"
        End If

        ' Each selected company may add an access-restriction fragment from CR_GetSqlRelRestricao.
        ' The fragment is appended right after the company comparison, and companies with an empty
        ' fragment add nothing. The non-empty groups are joined by OR under one AND.
        bRestr = False
        For vcont = 1 To UBound6(vEmpresa, 1)
            vFormulaExt = CR77Lib.CR_GetSqlRelRestricao(Trim(vEmpresa(vcont)), "{MATRICULA_EXTERNA.mteNroFilial}", "{PESSOA_FUNC.pfuCodLotacao}", CR77Lib.oSegMgr.CR_TipoRestricao(Trim(vEmpresa(vcont))))
            If Trim(vFormulaExt) <> "" Then
                If Not bRestr Then
                    vFormula = vFormula & " AND (({MATRICULA_EXTERNA.mteCodEmpresa} = '" & vEmpresa(vcont) & "'" & vFormulaExt & ")"
                Else
                    vFormula = vFormula & " OR ({MATRICULA_EXTERNA.mteCodEmpresa} = '" & vEmpresa(vcont) & "'" & vFormulaExt & ")"
                End If
                bRestr = True
            End If
        Next vcont
        If bRestr Then
            vFormula = vFormula & ") "
        End If

        Report1.SelectionFormula = vFormula
        ' The report file name is built by CR_f76MontaNomeExterno from "roaadq".
        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("roaadq", False, 0)
        ' A false result from Action shows the report's own error code and message, and the
        ' routine then continues to Fim.
        If Not Report1.Action(1) Then
            Mensagem = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16S, "Impressão", 0S)
        End If

Fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Any runtime error in the routine is shown under the "Impressão" title, then control resumes at
' Fim so the mouse pointer is restored.
trata_erro:

        Mensagem = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16S, "Impressão", 0S)
        Resume Fim
    End Sub
End Class
