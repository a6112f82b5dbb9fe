' A report filter form: the user picks a date range and any mix of filiais, lotações, people,
' teams, CUP entries, responsibles, origins, action plan types and a status, then prints or
' exports a report restricted to those choices. Form_Load points the three lookup objects at the
' shared connection and fills every list. Paired buttons select or clear a whole list. sImprime
' reads the selections back and turns each list into one clause of a report selection formula. It
' parses list items by fixed character positions, so each loader's item layout and the matching
' parse in sImprime must change together. bLotacaoFilial tells sImprime which of two layouts
' lstLotacao currently holds.
Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Support

Imports CRLib80.CR_Lib
Imports ADODB
Imports Microsoft.Win32
Imports CRAudit80
Imports CRErro80
Imports CRLicMgr80.CRLicManager
Partial Friend Class f77CUP_Imprime
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Wraps the single designer option button opTipoRelat_000 so it can be addressed by index.
    ''' </summary>
    Public opTipoRelat As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opTipoRelat = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTipoRelat_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Reloads lotações through oLot instead of SQL; when the box is checked LotAtiva is 0,
    ''' otherwise 1. Items never carry the filial prefix here, so bLotacaoFilial is cleared and
    ''' sImprime reads the code from the start of each item.
    ''' </summary>
    Private Sub chkDesabilitadas_Click() Handles chkDesabilitadas.Click
        With oLot
            .CodEmpresa = P_EmpLotac
            .TotalSet = True
            .LotAtiva = If(chkDesabilitadas.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked, 0, 1)

            .MontaSet(crEnumLotSelectSet.cr0Lotacao)

            lstLotacao.Clear()
            bLotacaoFilial = False

            ' oLot signals the end of its set with a nonzero Retorno; if MontaSet already returns
            ' nonzero, the list stays empty.
            Do Until oLot.Retorno <> 0
                ' The code is padded to 17 characters; sImprime reads it back with Left(…, 17) and
                ' Trim. For example, "ADM" becomes "ADM" plus 14 spaces, followed by " - " and the
                ' name.
                lstLotacao.AddItem(Strings.Left(.CodLotacao & Space(17), 17) & " - " & .Denominacao)
                .LeProximo(crEnumLotSelectSet.cr0Lotacao)
            Loop
        End With
    End Sub

    ''' <summary>
    ''' Clears every lotação. The list is hidden during the loop so it is not redrawn once per item.
    ''' </summary>
    Private Sub cmdDesmarca_Click() Handles cmdDesmarca.Click
        Dim i As Short
        lstLotacao.Visible = False

        For i = 0 To lstLotacao.ListCount - 1
            lstLotacao.Selected(i) = False
        Next i

        lstLotacao.Visible = True
    End Sub

    ''' <summary>
    ''' Selects every lotação. sImprime treats a full selection like an empty one and adds no
    ''' lotação clause.
    ''' </summary>
    Private Sub cmdMarca_Click() Handles cmdMarca.Click
        Dim i As Short
        lstLotacao.Visible = False

        For i = 0 To lstLotacao.ListCount - 1
            lstLotacao.Selected(i) = True
        Next i
        lstLotacao.Visible = True
    End Sub
    ''' <summary>
    ''' Selects every CUP entry, which leaves the report unfiltered by CUP.
    ''' </summary>
    Private Sub Command1_Click() Handles Command1.Click
        Dim i As Short

        lstCUP.Visible = False

        For i = 0 To lstCUP.ListCount - 1
            lstCUP.Selected(i) = True
        Next i
        lstCUP.Visible = True
    End Sub

    ''' <summary>
    ''' Clears the emitente list.
    ''' </summary>
    Private Sub Command10_Click() Handles Command10.Click
        Dim i As Short
        lstEmitente.Visible = False

        For i = 0 To lstEmitente.ListCount - 1
            lstEmitente.Selected(i) = False
        Next i

        lstEmitente.Visible = True
    End Sub

    ''' <summary>
    ''' Clears the origem list.
    ''' </summary>
    Private Sub Command13_Click() Handles Command13.Click
        Dim i As Short
        lstOrigem.Visible = False

        For i = 0 To lstOrigem.ListCount - 1
            lstOrigem.Selected(i) = False
        Next i

        lstOrigem.Visible = True
    End Sub
    ''' <summary>
    ''' Selects every origem, which produces no origem clause.
    ''' </summary>
    Private Sub Command14_Click() Handles Command14.Click
        Dim i As Short
        lstOrigem.Visible = False

        For i = 0 To lstOrigem.ListCount - 1
            lstOrigem.Selected(i) = True
        Next i

        lstOrigem.Visible = True
    End Sub
    ''' <summary>
    ''' Clears the action plan list.
    ''' </summary>
    Private Sub Command15_Click() Handles Command15.Click
        Dim i As Short
        lstPlanoAcao.Visible = False

        For i = 0 To lstPlanoAcao.ListCount - 1
            lstPlanoAcao.Selected(i) = False
        Next i

        lstPlanoAcao.Visible = True
    End Sub
    ''' <summary>
    ''' Selects every action plan type, which produces no plan clause.
    ''' </summary>
    Private Sub Command16_Click() Handles Command16.Click
        Dim i As Short
        lstPlanoAcao.Visible = False

        For i = 0 To lstPlanoAcao.ListCount - 1
            lstPlanoAcao.Selected(i) = True
        Next i

        lstPlanoAcao.Visible = True
    End Sub

    ''' <summary>
    ''' Clears the responsible list.
    ''' </summary>
    Private Sub Command17_Click() Handles Command17.Click
        Dim i As Short
        lstResp.Visible = False

        For i = 0 To lstResp.ListCount - 1
            lstResp.Selected(i) = False
        Next i

        lstResp.Visible = True
    End Sub
    ''' <summary>
    ''' Selects every responsible, which produces no responsible clause.
    ''' </summary>
    Private Sub Command18_Click() Handles Command18.Click
        Dim i As Short
        lstResp.Visible = False

        For i = 0 To lstResp.ListCount - 1
            lstResp.Selected(i) = True
        Next i

        lstResp.Visible = True
    End Sub
    ''' <summary>
    ''' Clears the CUP list.
    ''' </summary>
    Private Sub Command2_Click() Handles Command2.Click
        Dim i As Short
        lstCUP.Visible = False

        For i = 0 To lstCUP.ListCount - 1
            lstCUP.Selected(i) = False
        Next i

        lstCUP.Visible = True
    End Sub

    ''' <summary>
    ''' Selects every filial, which produces no filial clause.
    ''' </summary>
    Private Sub Command3_Click() Handles Command3.Click
        Dim i As Short
        lstFilial.Visible = False

        For i = 0 To lstFilial.ListCount - 1
            lstFilial.Selected(i) = True
        Next i
        lstFilial.Visible = True
    End Sub

    ''' <summary>
    ''' Clears the filial list.
    ''' </summary>
    Private Sub Command4_Click() Handles Command4.Click
        Dim i As Short
        lstFilial.Visible = False

        For i = 0 To lstFilial.ListCount - 1
            lstFilial.Selected(i) = False
        Next i
        lstFilial.Visible = True
    End Sub

    ''' <summary>
    ''' Clears the colaborador list.
    ''' </summary>
    Private Sub Command5_Click() Handles Command5.Click
        Dim i As Short
        lstColab.Visible = False

        For i = 0 To lstColab.ListCount - 1
            lstColab.Selected(i) = False
        Next i
        lstColab.Visible = True
    End Sub

    ''' <summary>
    ''' Selects every colaborador, which produces no colaborador clause.
    ''' </summary>
    Private Sub Command6_Click() Handles Command6.Click
        Dim i As Short
        lstColab.Visible = False

        For i = 0 To lstColab.ListCount - 1
            lstColab.Selected(i) = True
        Next i
        lstColab.Visible = True
    End Sub

    ''' <summary>
    ''' Clears the team list.
    ''' </summary>
    Private Sub Command7_Click() Handles Command7.Click
        Dim i As Short
        LstTime.Visible = False

        For i = 0 To LstTime.ListCount - 1
            LstTime.Selected(i) = False
        Next i
        LstTime.Visible = True
    End Sub

    ''' <summary>
    ''' Selects every team, which produces no team clause.
    ''' </summary>
    Private Sub Command8_Click() Handles Command8.Click
        Dim i As Short
        LstTime.Visible = False

        For i = 0 To LstTime.ListCount - 1
            LstTime.Selected(i) = True
        Next i
        LstTime.Visible = True
    End Sub
    ''' <summary>
    ''' Selects every emitente, which produces no emitente clause.
    ''' </summary>
    Private Sub Command9_Click() Handles Command9.Click
        Dim i As Short

        lstEmitente.Visible = False

        For i = 0 To lstEmitente.ListCount - 1
            lstEmitente.Selected(i) = True
        Next i

        lstEmitente.Visible = True
    End Sub

    ''' <summary>
    ''' Dispatches on the toolbar button key. Any key other than the two handled is ignored, and
    ''' Resume Next swallows errors raised here.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado
        On Error Resume Next

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                Call sImprime()
        End Select
    End Sub

    ''' <summary>
    ''' The lookup objects get their connection and class before sPreencheListas calls MontaSet on
    ''' them. The list loaders then run in sequence on the same connection.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        Me.Top = 50
        Me.Left = 50

        SSTab.Tab = 0
        oCUPOrigem = New o77CUPOrigem
        With oCUPOrigem
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        oCUPResp = New o77CUPResp
        With oCUPResp
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        oCUPTipoPlano = New o77CUPTipoPlano
        With oCUPTipoPlano
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        ' sListaLotacao also sets bLotacaoFilial, which decides how sImprime parses lotação items.
        sListaFilial()

        sListaLotacao()

        sListaPessoas()

        sListaTime()

        sPreencheListas()
    End Sub

    ''' <summary>
    ''' Save dialog used only on the export path of sImprime.
    ''' </summary>
    Private oCmDialog As New VBLibrary.VB6CommonDialog
    ''' <summary>
    ''' Fills the emitente and colaborador lists with identical items for the current company,
    ''' skipping people whose last situation is '3', ordered by name.
    ''' </summary>
    Public Sub sListaPessoas()
        Dim rs As Recordset

        Dim sSql As String

        sSql = "select mteCodPessoa, mteNomeExtenso, mteNroMatrExterno "
        sSql = sSql & " from MATRICULA_EXTERNA "
        sSql = sSql & " Where mteUltSituacao<>'3'"
        ' Doubling quotes keeps a company code that contains an apostrophe inside the SQL literal.
        sSql = sSql & " and mteCodEmpresa ='" & Replace(HSIS.CodEmpresa, "'", "''") & "'"

        sSql = sSql & " order by mteNomeExtenso"

        rs = HSIS.BDConexao.Execute(sSql)
        lstEmitente.Clear()
        lstColab.Clear()

        While Not rs.EOF
            ' Layout: matrícula padded to 10, " - ", name padded or cut to 100, then the person
            ' code. sImprime takes the last 8 characters trimmed. For example, code 4567 gives
            ' Right(…, 8) = "    4567", which trims to 4567.
            lstEmitente.AddItem(Strings.Left(rs.Fields("mteNroMatrExterno").Value & Space(10), 10) & " - " & Strings.Left(Trim("" & rs.Fields("mteNomeExtenso").Value) & Space(100), 100) & rs.Fields("mteCodPessoa").Value)
            lstColab.AddItem(Strings.Left(rs.Fields("mteNroMatrExterno").Value & Space(10), 10) & " - " & Strings.Left(Trim("" & rs.Fields("mteNomeExtenso").Value) & Space(100), 100) & rs.Fields("mteCodPessoa").Value)
            rs.MoveNext()
        End While
        rs.Close()

    End Sub
    ''' <summary>
    ''' Uses one of two query shapes. For a user with level above 0 and restriction type 3, only
    ''' enabled lotações linked to the user's profiles are listed, with their filial number and
    ''' ordered by filial. Otherwise all enabled lotações of P_EmpLotac are listed, ordered by code.
    ''' </summary>
    Private Sub sListaLotacao()
        On Error GoTo L1
        Dim sSql As String

        Dim rs As Recordset
        sSql = "SELECT DISTINCT L.lotCodlotacao, L.lotDenominacao "
        lstLotacao.Clear()
        ' Records which layout the list will get, so sImprime can parse it.
        bLotacaoFilial = (HSIS.UsrNivel > 0 And oModObj.CR_TipoRestricao = 3)
        If HSIS.UsrNivel > 0 And oModObj.CR_TipoRestricao = 3 Then
            sSql = sSql & " , PL.NroFilial FROM LOTACAO L, SIS_PERFIL_LOTACAO PL"
            sSql = sSql & " WHERE L.lotCodEmpresa = '" & Replace(P_EmpLotac, "'", "''") & "'"
            sSql = sSql & " AND PL.CodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
            sSql = sSql & " AND L.lotCodlotacao = PL.CodLotacao"
            sSql = sSql & " AND (L.lotHabilitado = 0 OR L.lotHabilitado Is Null) "
            sSql = sSql & " AND PL.CodPerfil IN "
            sSql = sSql & " (SELECT UP.CodPerfil FROM SIS_USUARIO_PERFIL UP"
            sSql = sSql & " WHERE UP.CodUsuario='" & Replace(UCase(HSIS.UsrNome), "'", "''") & "')"
            sSql = sSql & " ORDER BY PL.NroFilial, L.lotCodlotacao"
        Else
            sSql = sSql & " FROM LOTACAO L"
            sSql = sSql & " WHERE L.lotCodEmpresa = '" & Replace(P_EmpLotac, "'", "''") & "'"
            sSql = sSql & " AND (L.lotHabilitado = 0 OR L.lotHabilitado Is Null) "
            sSql = sSql & " ORDER BY L.lotCodlotacao"
        End If
        rs = HSIS.BDConexao.Execute(sSql)
        Do While Not rs.EOF
            If HSIS.UsrNivel > 0 And oModObj.CR_TipoRestricao = 3 Then
                ' Prefixed layout: filial 7 with code "ADM" gives "0007 - ADM…", so the code
                ' starts at character 8. That is the offset sImprime's Mid(item, 8, 17) relies on.
                lstLotacao.AddItem(Strings.Right("0000" & rs.Fields("NroFilial").Value, 4) & " - " & Strings.Left(rs.Fields("lotCodlotacao").Value & Space(17), 17) & " - " & rs.Fields("lotDenominacao").Value)
                rs.MoveNext()
            Else
                lstLotacao.AddItem(Strings.Left(rs.Fields("lotCodlotacao").Value & Space(17), 17) & " - " & rs.Fields("lotDenominacao").Value)
                rs.MoveNext()
            End If
        Loop

' Cleanup point. rs may still be Nothing if the error came before Execute returned, hence the
' check.
L0:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Sub
' When CR_TrataErros returns 5, execution continues at the next statement; any other value goes to
' the cleanup and leaves.
L1:
        Dim lErrNumd As Short
        lErrNumd = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Lotacao")
        If lErrNumd = 5 Then
            Resume Next
        Else
            Resume L0
        End If
    End Sub

    ''' <summary>
    ''' A user with level above 0 and restriction type above 1 sees only filiais tied to their
    ''' profiles; everyone else sees all enabled filiais of the company.
    ''' </summary>
    Private Sub sListaFilial()
        On Error GoTo L1
        Dim sSql As String

        Dim rs As Recordset
        sSql = "SELECT DISTINCT F.filCodEmpresa,F.filNroFilial,F.filNomeFilial "
        lstFilial.Clear()
        If HSIS.UsrNivel > 0 And oModObj.CR_TipoRestricao > 1 Then
            sSql = sSql & " FROM FILIAL F,SIS_PERFIL_FILIAL PF"
            sSql = sSql & " WHERE F.filCodEmpresa = PF.CodEmpresa"
            sSql = sSql & " AND F.filNroFilial = PF.NroFilial"
            sSql = sSql & " AND F.filCodEmpresa  in ('" & Replace(HSIS.CodEmpresa, "'", "''") & "')"
            sSql = sSql & " AND (F.filHabilitado = 0 OR F.filHabilitado Is Null) "
            sSql = sSql & " AND PF.CodPerfil IN "
            sSql = sSql & " (SELECT UP.CodPerfil FROM SIS_USUARIO_PERFIL UP"
            sSql = sSql & " WHERE UP.CodUsuario='" & Replace(UCase(HSIS.UsrNome), "'", "''") & "')"
        Else
            sSql = sSql & " FROM FILIAL F"
            sSql = sSql & " WHERE F.filCodEmpresa  in ('" & Replace(HSIS.CodEmpresa, "'", "''") & "')"
            sSql = sSql & " AND (F.filHabilitado = 0 OR F.filHabilitado Is Null) "
        End If
        sSql = sSql & " ORDER BY F.filCodEmpresa, F.filNroFilial ASC"

        rs = HSIS.BDConexao.Execute(sSql)
        Do While Not rs.EOF
            ' The filial number is zero-padded to 4 digits; for example, 12 becomes "0012 - Name",
            ' and sImprime's Val(Left(…, 4)) returns 12.
            lstFilial.AddItem(Strings.Right("0000" & rs.Fields("FilNroFilial").Value, 4) & " - " & rs.Fields("filNomeFilial").Value)
            rs.MoveNext()
        Loop
L0:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Sub
L1:
        Dim lErrNumd As Short
        lErrNumd = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Filiais")
        If lErrNumd = 5 Then
            Resume Next
        Else
            Resume L0
        End If
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Builds the selection formula in a fixed order: date range and company first, then one AND
    ''' clause per partially selected list, then the status. It then previews the report or exports
    ''' it to a file. Invalid dates show a message and stop before any report object is created.
    ''' </summary>
    Private Sub sImprime()
        On Error GoTo L1
        Dim oRel As CRRelMgr80.CRGerenciadorRelatorios
        Dim iCount, lStatus As Short
        Dim sFormula, sWhere As String
        sFormula = ""
        sWhere = ""
        If Not VBLibrary.VB6Methods.IsDate6(mskDataIni.FormattedText) Then
            lStatus = oErr.CR_Msg(535, 16, "Crítica")
            GoTo L0
        End If
        If Not VBLibrary.VB6Methods.IsDate6(mskDataFim.FormattedText) Then
            lStatus = oErr.CR_Msg(535, 16, "Crítica")
            GoTo L0
        End If
        ' Each date is split into Year, Month and Day so the formula receives Date(y,m,d) however
        ' the mask displays it. The range written with In … To includes both ends.
        sFormula = "{SAU_CUP_DET.DATACAD} In Date(" & Year(CDate(mskDataIni.FormattedText)) & "," & Month(CDate(mskDataIni.FormattedText)) & "," & VB.Day(CDate(mskDataIni.FormattedText)) & ")"
        sFormula = sFormula & " To Date(" & Year(CDate(mskDataFim.FormattedText)) & "," & Month(CDate(mskDataFim.FormattedText)) & "," & VB.Day(CDate(mskDataFim.FormattedText)) & ") "
        sFormula = sFormula & " AND {SAU_CUP_CADASTRO.CODEMPRESA} = '" & HSIS.CodEmpresa & "'"

        sWhere = ""
        ' A clause is added only when some but not all items are selected. For example, 3 of 10
        ' adds a filter, while 0 or 10 of 10 adds none. The same test guards every list below.
        If lstCUP.SelCount > 0 And lstCUP.ListCount <> lstCUP.SelCount Then
            For iCount = 0 To lstCUP.ListCount - 1
                If lstCUP.Selected(iCount) Then
                    ' The first match is prefixed with " AND " and later ones with " OR ".
                    ' Mid(sWhere, 6) then strips the 5-character lead, so " AND (A) OR (B)"
                    ' becomes "(A) OR (B)".
                    If sWhere <> "" Then
                        sWhere = sWhere & " OR "
                    Else
                        sWhere = sWhere & " AND "
                    End If

                    ' Matches the layout built in sListaTime: the CUP code occupies characters 1–8
                    ' and the control number 12–16. For example, "15      - 3     - Name" yields
                    ' CODCUP = 15 AND NROCONTROLE = 3.
                    sWhere = sWhere & "({SAU_CUP_CADASTRO.CODCUP} = " & Trim(Strings.Left(lstCUP.List(iCount), 8))
                    sWhere = sWhere & " AND {SAU_CUP_DET.NROCONTROLE} = " & Val(Mid(lstCUP.List(iCount), 12, 5))

                    sWhere = sWhere & ")"
                End If
            Next iCount
            sFormula = sFormula & " AND (" & Mid(sWhere, 6) & ")"
        End If

        sWhere = ""
        If LstTime.SelCount > 0 And LstTime.ListCount <> LstTime.SelCount Then
            For iCount = 0 To LstTime.ListCount - 1
                If LstTime.Selected(iCount) Then
                    ' Team codes are quoted strings taken from the 17-character padded prefix.
                    sWhere = sWhere & "'" & Trim(Strings.Left(LstTime.List(iCount), 17)) & "',"
                End If
            Next iCount
            ' Drops the trailing comma. SelCount > 0 guarantees at least one entry, so a comma is
            ' always present.
            sWhere = Strings.Left(sWhere, VBLibrary.VB6Methods.Len6(sWhere) - 1)
            sFormula = sFormula & " AND {SAU_CUP_CADASTRO.CODTIME} IN [" & sWhere & "]"
        End If

        sWhere = ""
        If lstFilial.SelCount > 0 And lstFilial.ListCount <> lstFilial.SelCount Then
            For iCount = 0 To lstFilial.ListCount - 1
                If lstFilial.Selected(iCount) Then
                    sWhere = sWhere & Val(Strings.Left(lstFilial.List(iCount), 4)) & ","
                End If
            Next iCount
            sWhere = Strings.Left(sWhere, VBLibrary.VB6Methods.Len6(sWhere) - 1)
            sFormula = sFormula & " AND {SAU_CUP_CADASTRO.NROFILIAL} IN [" & sWhere & "]"
        End If

        sWhere = ""
        If lstLotacao.SelCount > 0 And lstLotacao.ListCount <> lstLotacao.SelCount Then
            For iCount = 0 To lstLotacao.ListCount - 1
                If lstLotacao.Selected(iCount) Then
                    ' Picks the code offset according to whether the items carry the "0007 - "
                    ' filial prefix.
                    If bLotacaoFilial Then
                        sWhere = sWhere & "'" & Trim(Mid(lstLotacao.List(iCount), 8, 17)) & "',"
                    Else
                        sWhere = sWhere & "'" & Trim(Strings.Left(lstLotacao.List(iCount), 17)) & "',"
                    End If
                End If
            Next iCount
            sWhere = Strings.Left(sWhere, VBLibrary.VB6Methods.Len6(sWhere) - 1)
            sFormula = sFormula & " AND {SAU_CUP_CADASTRO.CODLOTACAO} IN [" & sWhere & "]"
        End If

        sWhere = ""
        If lstEmitente.SelCount > 0 And lstEmitente.ListCount <> lstEmitente.SelCount Then
            For iCount = 0 To lstEmitente.ListCount - 1
                If lstEmitente.Selected(iCount) Then
                    ' The person code is the last 8 characters of the item, as laid out in
                    ' sListaPessoas.
                    sWhere = sWhere & Trim(Strings.Right(lstEmitente.List(iCount), 8)) & ","
                End If
            Next iCount
            sWhere = Strings.Left(sWhere, VBLibrary.VB6Methods.Len6(sWhere) - 1)
            sFormula = sFormula & " AND {SAU_CUP_DET.CODPESEMITENTE} IN [" & sWhere & "]"
        End If

        sWhere = ""
        If lstColab.SelCount > 0 And lstColab.ListCount <> lstColab.SelCount Then
            For iCount = 0 To lstColab.ListCount - 1
                If lstColab.Selected(iCount) Then
                    ' The same person layout is used here, but it is matched against the
                    ' responsible person field instead of the emitente.
                    sWhere = sWhere & Trim(Strings.Right(lstColab.List(iCount), 8)) & ","
                End If
            Next iCount
            sWhere = Strings.Left(sWhere, VBLibrary.VB6Methods.Len6(sWhere) - 1)
            sFormula = sFormula & " AND {SAU_CUP_DET.CodPesResponsavel} IN [" & sWhere & "]"
        End If

        sWhere = ""
        If lstResp.SelCount > 0 And lstResp.ListCount <> lstResp.SelCount Then
            For iCount = 0 To lstResp.ListCount - 1
                If lstResp.Selected(iCount) Then
                    ' The code is the 5-character padded prefix written by sPreencheListas; Val
                    ' turns "3    " into 3.
                    sWhere = sWhere & Val(Strings.Left(lstResp.List(iCount), 5)) & ","
                End If
            Next iCount
            sWhere = Strings.Left(sWhere, VBLibrary.VB6Methods.Len6(sWhere) - 1)
            sFormula = sFormula & " AND {SAU_CUP_DET.CodResp} IN [" & sWhere & "]"
        End If

        sWhere = ""
        If lstOrigem.SelCount > 0 And lstOrigem.ListCount <> lstOrigem.SelCount Then
            For iCount = 0 To lstOrigem.ListCount - 1
                If lstOrigem.Selected(iCount) Then
                    sWhere = sWhere & Val(Strings.Left(lstOrigem.List(iCount), 5)) & ","
                End If
            Next iCount
            sWhere = Strings.Left(sWhere, VBLibrary.VB6Methods.Len6(sWhere) - 1)
            sFormula = sFormula & " AND {SAU_CUP_DET.CodOrigem} IN [" & sWhere & "]"
        End If

        sWhere = ""
        If lstPlanoAcao.SelCount > 0 And lstPlanoAcao.ListCount <> lstPlanoAcao.SelCount Then
            For iCount = 0 To lstPlanoAcao.ListCount - 1
                If lstPlanoAcao.Selected(iCount) Then
                    sWhere = sWhere & Val(Strings.Left(lstPlanoAcao.List(iCount), 5)) & ","
                End If
            Next iCount
            sWhere = Strings.Left(sWhere, VBLibrary.VB6Methods.Len6(sWhere) - 1)
            sFormula = sFormula & " AND {SAU_CUP_DET.CodTipoPlano} IN [" & sWhere & "]"
        End If

        ' The combo position is used as the status value itself, so position n filters STATUS = n.
        ' The combo order must match the stored status codes.
        If cbStatus.ListIndex <> 4 And cbStatus.ListIndex <> -1 Then 'Todos ou nenhum selecionado
            sFormula = sFormula & " AND {SAU_CUP_ACAO.STATUS} = " & cbStatus.ListIndex
        End If

        VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' A new report manager is created on every call, so no settings carry over from earlier
        ' runs.
        oRel = New CRRelMgr80.CRGerenciadorRelatorios

        CR_s77SetRPreviewDim(oRel, "Relatório Controle Único de Pendências")
        oRel.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        oRel.SelectionFormula = sFormula
        ' The export option switches both the report definition file and the output path.
        If Not chkExporta.Checked Then
            oRel.ReportFileName = CR_f76MontaNomeExterno("sauCadCUP.rpt", True, 0)
        Else
            oRel.ReportFileName = CR_f76MontaNomeExterno("sauCadCUP2.rpt", True, 0)
        End If

        If Not chkExporta.Checked Then
            ' A false result from the manager shows its own error code and message instead of
            ' raising an error.
            If Not oRel.Action(1) Then
                lStatus = oErr.CR_ExibeErros(oRel.CodErro, oRel.MsgErro, 16, "Impressão", 0)
            End If
        Else
            oRel.Destination = 1
            oCmDialog.DialogTitle = "Salva arquivo como"
            oCmDialog.Filter = "*.txt | *.TXT"
            oCmDialog.FileName = "CUP_" & VBLibrary.VB6Methods.Format6(TimeOfDay, "HHMMSS", 0, 0)
            oCmDialog.InitDir = ""

            ' With CancelError set, pressing Cancel raises an error. The local Resume Next catches
            ' it and jumps to L0, which restores the cursor without exporting.
            oCmDialog.CancelError = True
            On Error Resume Next
            oCmDialog.Action = 2 'Salvar
            If Err.Number <> 0 Then
                Err.Clear()
                On Error GoTo L1
                GoTo L0
            End If
            On Error GoTo L1
            If oCmDialog.FileName = "" Then Exit Sub


            oRel.PrintFormatType = 9
            oRel.PrintFileName = oCmDialog.FileName

            If Not oRel.Exporta(False) Then
                lStatus = oErr.CR_ExibeErros(oRel.CodErro, oRel.MsgErro, 16, "Impressão", 0)
            End If


        End If


' Shared exit: every path through L0 puts the arrow cursor back.
L0:
        VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbArrow
        Exit Sub
' As in the loaders, a return of 5 continues at the next statement; anything else exits through
' L0.
L1:
        lStatus = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sImprime", 0)
        If lStatus = 5 Then Resume Next
        Resume L0
        Resume
    End Sub

    ''' <summary>
    ''' Fills two lists: teams, with enabled ones only and no company filter, and CUP entries. Each
    ''' CUP header joined with each of its detail rows for the current company becomes one item.
    ''' </summary>
    Public Sub sListaTime()
        Dim rs As Recordset
        Dim sSql As String

        sSql = "select * from PROJETO_TIME  WHERE (Habilitado = 0 OR Habilitado Is Null)"

        rs = HSIS.BDConexao.Execute(sSql)
        LstTime.Clear()

        Do While Not rs.EOF
            ' The 17-character padded code is what sImprime quotes into the CODTIME clause.
            LstTime.AddItem(Strings.Left(rs.Fields("CodTime").Value & Space(17), 17) & " - " & rs.Fields("Denominacao").Value)
            rs.MoveNext()
        Loop
        rs.Close()


        sSql = "SELECT * FROM SAU_CUP_CADASTRO, SAU_CUP_DET"
        sSql = sSql & " WHERE SAU_CUP_CADASTRO.CodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        sSql = sSql & " and SAU_CUP_CADASTRO.CodEmpresa = SAU_CUP_DET.CodEmpresa "
        sSql = sSql & " and SAU_CUP_CADASTRO.CodCUP = SAU_CUP_DET.CodCUP "

        rs = HSIS.BDConexao.Execute(sSql)
        lstCUP.Clear()

        Do While Not rs.EOF
            ' The CUP code is padded to 8 and the control number to 5, giving the fixed positions
            ' sImprime reads with Left(…, 8) and Mid(…, 12, 5).
            lstCUP.AddItem(Strings.Left(rs.Fields("CodCUP").Value & Space(8), 8) & " - " & Strings.Left(rs.Fields("NroControle").Value & Space(5), 5) & " - " & rs.Fields("Nome").Value)
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    ''' <summary>
    ''' Fills the responsible, action plan and origem lists from the lookup objects. Each one
    ''' requests every active row with TotalSet and Ativo before MontaSet, then reads with LeProximo
    ''' until Retorno turns nonzero. Codes are padded to 5 characters for sImprime to parse.
    ''' </summary>
    Public Sub sPreencheListas()
        With oCUPResp
            .TotalSet = True
            .Ativo = True

            .MontaSet()

            If .Retorno = 0 Then
                lstResp.Clear()
                Do Until oCUPResp.Retorno <> 0
                    lstResp.AddItem(Strings.Left(oCUPResp.Codigo & Space(5), 5) & " - " & oCUPResp.Descricao)
                    .LeProximo()
                Loop
            Else
                ' With no rows the list is left empty; the other lists are still filled.
                lstResp.Clear()
            End If
        End With


        With oCUPTipoPlano
            .TotalSet = True
            .Ativo = True

            .MontaSet()

            If .Retorno = 0 Then
                lstPlanoAcao.Clear()
                Do Until oCUPTipoPlano.Retorno <> 0
                    lstPlanoAcao.AddItem(Strings.Left(oCUPTipoPlano.Codigo & Space(5), 5) & " - " & oCUPTipoPlano.Descricao)
                    .LeProximo()
                Loop
            Else
                ' If the plan lookup returns nothing, the method leaves here and the origem list
                ' is not loaded.
                Exit Sub
            End If
        End With


        With oCUPOrigem
            .TotalSet = True
            .Ativo = True

            .MontaSet()

            ' A nonzero Retorno leaves lstOrigem as it was, without clearing it.
            If .Retorno = 0 Then
                lstOrigem.Clear()
                Do Until oCUPOrigem.Retorno <> 0
                    lstOrigem.AddItem(Strings.Left(oCUPOrigem.Codigo & Space(5), 5) & " - " & oCUPOrigem.Descricao)
                    .LeProximo()
                Loop
            End If
        End With
    End Sub

    Dim lCodPessoa As Integer
    Dim sUsrPrivInd As String = ""
    ''' <summary>
    ''' Set by sListaLotacao and chkDesabilitadas_Click, and read by sImprime to choose the lotação
    ''' code offset.
    ''' </summary>
    Dim bLotacaoFilial As Boolean

    ''' <summary>
    ''' Used only by chkDesabilitadas_Click to reload lotações.
    ''' </summary>
    Dim oLot As New o76Lotacao
    Dim oCargo As New o76CadCargos
    Dim oFilial As New o76Filial
    Dim oCUPOrigem As o77CUPOrigem 'Instanciada mais tarde para ser utilizada na ordenação por código.
    Dim oCUPResp As o77CUPResp
    Dim oCUPTipoPlano As o77CUPTipoPlano

End Class
