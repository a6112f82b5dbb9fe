' Shows a company's risk map as a tree and lets the user add, edit, print and delete its dated
' entries. On load the form binds its data objects to the session connection and builds the root,
' filial and lotação levels from one ordered pass over oSauMpRsc. Clicking a lotação node removes
' its children and reloads only that lotação's cargo, risk-group, risk and date levels. Each node
' carries a Tag whose first character marks its level and whose text holds the codes of every
' level above it. Clicking a date node parses that Tag into the shared S_map variables, which are
' what the edit form opens with and what the delete command removes, optionally repeated across
' the other lotações and cargos that share the same group.
Option Strict Off
Option Explicit On


Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Friend Class f76MapaRiscoNew
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Cursor-style reader used by every loader: MontaSet or MontaSetCompl opens the rows, the
    ''' current row is read through its properties, LeProximo advances, and the loops run while
    ''' Retorno is 0. The delete command also calls Exclui on it, with the same properties filled in
    ''' as the record key.
    ''' </summary>
    Private oSauMpRsc As New o76SauMapaRiscoNew
    ''' <summary>
    ''' Only read in this form: when it is False, the loaders move focus to the tree after loading.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Tree index of the date node picked by the last NodeClick. It is 0 when the last click was on
    ''' another kind of node or the tree was rebuilt. The delete command removes this node when its
    ''' Tag matches the deleted cargo and lotação.
    ''' </summary>
    Private lItemSel As Integer
    ''' <summary>
    ''' Readers used only by the delete command to collect the other lotações (by group), the other
    ''' cargos (by group) or the lotação/cargo pairs (by GHE) that the deletion is repeated for.
    ''' </summary>
    Private oGSELotVinc As New o77GSELotacaoVinc
    Private oGSECrgVinc As New o77GSECargoVinc
    Private oGHELotacaoCargo As New o77GHELotacaoCargo
    ''' <summary>
    ''' vtCodLotacao, vtCodCargo and vtGHE are filled by the delete command from index 1 up, and
    ''' element 0 is never filled. UBound6 = 0 therefore means the list is empty, and the selected
    ''' value is deleted alone.
    ''' </summary>
    Private vtCodLotacao() As String
    Private vtCodCargo() As String
    Private vtGHE() As TD_GHE
    ''' <summary>
    ''' Group values found for the selected lotação and cargo. When TipoGHE is not 1, sGSELotacao
    ''' holds the CodGHE of the selected pair instead.
    ''' </summary>
    Private sGSELotacao As String = ""
    Private sGSECargo As String = ""

    ''' <summary>
    ''' Maps a risk-group code to the label shown on grupo nodes. Codes 1 to 9 each have a label;
    ''' any other value, such as 0 or 10, yields an empty string, so the node would read 'Grupo de
    ''' Risco: 10 - '.
    ''' </summary>
    Private Function fDescrGrpRisco(ByVal pCodGrp) As String
        Dim sRet As String

        sRet = ""
        Select Case pCodGrp
            Case 1
                sRet = "Riscos Físicos"
            Case 2
                sRet = "Riscos Químicos"
            Case 3
                sRet = "Riscos Biológicos"
            Case 4
                sRet = "Riscos Ergonômicos"
            Case 5
                sRet = "Riscos Mecânicos/Acidentes"
            Case 6
                sRet = "Riscos Perigosos"
            Case 7
                sRet = "Associação de Fatores de Risco"
            Case 8
                sRet = "Outros Fatores de Risco"
            Case 9
                sRet = "Ausência de Fatores de Risco"

        End Select
        fDescrGrpRisco = sRet
    End Function

    ''' <summary>
    ''' Builds the full tree in one pass: filial, lotação, cargo, grupo de risco and risco, plus
    ''' date leaves, instead of loading the lower levels on demand. Rows must arrive grouped by
    ''' those levels in that order. Each block below fires when its level's code differs from the
    ''' last one seen, adds that node and re-adds every level beneath it for the new branch. It also
    ''' updates the lower trackers, so the later checks in the same iteration do not add those nodes
    ''' twice. Only date nodes get a Tag here.
    ''' </summary>
    Private Sub sCarregaMapRiscosBackup()
        On Error GoTo TrataErro

        Dim nx As VBLibrary.VB6Node

        Dim sRef1 As String
        Dim sRef2 As String
        Dim sRef3 As String
        Dim sRef4 As String
        Dim sLot As String
        Dim sCrg As String
        Dim nFil As Short
        Dim nGrp As Short
        Dim nRsc As Short

        sRef1 = ""
        sRef2 = ""
        sRef3 = ""
        sRef4 = ""

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Clearing first lets the whole tree be rebuilt with the same keys.
        With TWMpRsc
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDISaude.ImageList1

            ' Every other node hangs under the key 'Root'. Child keys append '@' lotação, '$'
            ' cargo, '%' grupo and '*' risco to the filial key 'F' & number, so each key spells
            ' out its full path. For example, filial 3, lotação 100, cargo 12, grupo 1 and risco 5
            ' give 'F3@100$12%1*5'.
            nx = .Nodes.Add(, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Mapa de Riscos", 0, 0)
            nx.Image = 14
            nx.Expanded = True
        End With

        With oSauMpRsc
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .TotalSet = True
            ' OrdemSet has to be assigned before MontaSet, which opens the rows using it.
            If CR77LibLogin.HSIS.CustomID = "CST0044" Then
                .OrdemSet = 9
            End If
            .MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)

            ' 10000 is a start value that makes the first row open a filial branch unless that
            ' filial is itself numbered 10000. sLot, sCrg, nGrp and nRsc hold the codes of the
            ' last branch built at each level.
            nFil = 10000
            sLot = ""
            sCrg = ""
            nGrp = 0
            nRsc = 0

            While .Retorno = 0
                ' A new filial starts a complete branch: the filial, then its first lotação,
                ' cargo, grupo and risco, each a child of the node just added. Filial 0 is
                ' labelled as the company-wide entry.
                If .NroFilial <> nFil Then
                    If .NroFilial = 0 Then
                        nx = TWMpRsc.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & CStr(.NroFilial), "Empresa  (Geral)")
                    Else
                        nx = TWMpRsc.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                               "F" & CStr(.NroFilial),
                                               CStr(.NroFilial) & " - " & CR77Lib.oModObj.CR_fGetNomeFilial(.NroFilial))
                    End If

                    nx.Image = 17
                    nx.Expanded = True
                    nFil = .NroFilial

                    sRef1 = "F" & CStr(.NroFilial)

                    sRef2 = sRef1 & "@" & .CodLotacao

                    ' In this loader the lotação label carries the CR_f77BuscaNomeGSELotacao text
                    ' whatever TipoGHE is.
                    nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                            sRef2,
                                            CStr(.CodLotacao) & " - " & Trim(.LDenominacao) & "   " & CR77Lib.oModObj.CR_f77BuscaNomeGSELotacao(CR77Lib.P_EmpLotac, .CodLotacao, 0))
                    nx.Image = 7
                    nx.Expanded = False

                    sLot = .CodLotacao

                    sRef3 = "F" & CStr(.NroFilial) & "@" & .CodLotacao
                    sRef4 = sRef3 & "$" & .CodCargo
                    ' Cargo code '0' is the general cargo and gets a fixed label instead of the
                    ' name lookups.
                    If .CodCargo = "0" Then
                        nx = TWMpRsc.Nodes.Add(sRef3, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sRef4, "Cargo (Geral)")
                    Else
                        nx = TWMpRsc.Nodes.Add(sRef3, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                               sRef4, CStr(.CodCargo) & " - " &
                                                  CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, .CodCargo) & "   " &
                                                  CR77Lib.oModObj.CR_f77BuscaNomeGSECargo(CR77Lib.P_EmpCargo, .CodCargo, 0))
                    End If
                    nx.Image = 8
                    nx.Expanded = False

                    sCrg = .CodCargo

                    sRef1 = "F" & CStr(.NroFilial) & "@" & .CodLotacao & "$" & .CodCargo
                    sRef2 = sRef1 & "%" & CStr(.CodGrupoRisco)

                    nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                           sRef2,
                                           "Grupo de Risco: " & CStr(.CodGrupoRisco) & " - " &
                                            fDescrGrpRisco(.CodGrupoRisco))
                    nx.Image = 19
                    nx.Expanded = False

                    nGrp = .CodGrupoRisco

                    sRef1 = "F" & CStr(.NroFilial) & "@" & .CodLotacao & "$" & .CodCargo & "%" & CStr(.CodGrupoRisco)
                    sRef2 = sRef1 & "*" & CStr(.CodRisco)

                    nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                           sRef2, "Risco: " & CStr(.CodRisco) & " - " & .DenomRisco)
                    nx.Image = 23
                    nx.Expanded = False

                    nRsc = .CodRisco
                End If
                ' The filial block has already set sLot for its own row, so a lotação is added
                ' here only when the filial stays the same and the lotação changes. It again
                ' rebuilds cargo, grupo and risco below the new lotação.
                If .CodLotacao <> sLot Then
                    sRef1 = "F" & CStr(.NroFilial)
                    sRef2 = sRef1 & "@" & .CodLotacao

                    nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                           sRef2,
                                            CStr(.CodLotacao) & " - " & Trim(.LDenominacao) & "   " & CR77Lib.oModObj.CR_f77BuscaNomeGSELotacao(CR77Lib.P_EmpLotac, .CodLotacao, 0))
                    nx.Image = 7
                    nx.Expanded = False
                    sLot = .CodLotacao

                    sRef3 = "F" & CStr(.NroFilial) & "@" & .CodLotacao
                    sRef4 = sRef3 & "$" & .CodCargo
                    If .CodCargo = "0" Then
                        nx = TWMpRsc.Nodes.Add(sRef3, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sRef4, "Cargo (Geral)")
                    Else
                        nx = TWMpRsc.Nodes.Add(sRef3, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                               sRef4, CStr(.CodCargo) & " - " &
                                                 CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, .CodCargo) & "   " &
                                                 CR77Lib.oModObj.CR_f77BuscaNomeGSECargo(CR77Lib.P_EmpCargo, .CodCargo, 0))
                    End If
                    nx.Expanded = False
                    nx.Image = 17
                    sCrg = .CodCargo

                    sRef1 = "F" & CStr(.NroFilial) & "@" & .CodLotacao & "$" & .CodCargo
                    sRef2 = sRef1 & "%" & CStr(.CodGrupoRisco)

                    nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                            sRef2,
                                            "Grupo de Risco: " & CStr(.CodGrupoRisco) & " - " &
                                                fDescrGrpRisco(.CodGrupoRisco))
                    nx.Image = 19
                    nx.Expanded = False
                    nGrp = .CodGrupoRisco

                    sRef1 = "F" & CStr(.NroFilial) & "@" & .CodLotacao & "$" & .CodCargo & "%" & CStr(.CodGrupoRisco)
                    sRef2 = sRef1 & "*" & CStr(.CodRisco)

                    nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                           sRef2,
                                           "Risco: " & CStr(.CodRisco) & " - " & .DenomRisco)
                    nx.Image = 23
                    nx.Expanded = False
                    nRsc = .CodRisco
                End If

                ' Same pattern one level down: a new cargo under the current lotação gets its
                ' first grupo and risco.
                If .CodCargo <> sCrg Then
                    sRef3 = "F" & CStr(.NroFilial) & "@" & .CodLotacao
                    sRef4 = sRef3 & "$" & .CodCargo
                    If .CodCargo = "0" Then
                        nx = TWMpRsc.Nodes.Add(sRef3, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sRef4, "Cargo (Geral)")
                    Else
                        nx = TWMpRsc.Nodes.Add(sRef3, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                                sRef4, CStr(.CodCargo) & " - " &
                                                  CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, .CodCargo) & "   " &
                                                  CR77Lib.oModObj.CR_f77BuscaNomeGSECargo(CR77Lib.P_EmpCargo, .CodCargo, 0))
                    End If

                    nx.Image = 8
                    nx.Expanded = False
                    sCrg = .CodCargo

                    sRef1 = "F" & CStr(.NroFilial) & "@" & .CodLotacao & "$" & .CodCargo
                    sRef2 = sRef1 & "%" & CStr(.CodGrupoRisco)

                    nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                           sRef2,
                                            "Grupo de Risco: " & CStr(.CodGrupoRisco) & " - " &
                                                fDescrGrpRisco(.CodGrupoRisco))
                    nx.Image = 19
                    nx.Expanded = False

                    nGrp = .CodGrupoRisco

                    sRef1 = "F" & CStr(.NroFilial) & "@" & .CodLotacao & "$" & .CodCargo & "%" & CStr(.CodGrupoRisco)
                    sRef2 = sRef1 & "*" & CStr(.CodRisco)

                    nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                            sRef2,
                                            "Risco: " & CStr(.CodRisco) & " - " & .DenomRisco)
                    nx.Image = 23
                    nx.Expanded = False

                    nRsc = .CodRisco
                End If
                ' A new grupo under the current cargo gets its first risco. nGrp is compared by
                ' code alone, which works because each higher block resets it for every fresh
                ' branch.
                If .CodGrupoRisco <> nGrp Then
                    sRef1 = "F" & CStr(.NroFilial) & "@" & .CodLotacao & "$" & .CodCargo
                    sRef2 = sRef1 & "%" & CStr(.CodGrupoRisco)

                    nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                           sRef2,
                                            "Grupo de Risco: " & CStr(.CodGrupoRisco) & " - " &
                                                fDescrGrpRisco(.CodGrupoRisco))
                    nx.Image = 19
                    nx.Expanded = False
                    nGrp = .CodGrupoRisco

                    sRef1 = "F" & CStr(.NroFilial) & "@" & .CodLotacao & "$" & .CodCargo & "%" & CStr(.CodGrupoRisco)
                    sRef2 = sRef1 & "*" & CStr(.CodRisco)

                    nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                           sRef2,
                                            "Risco: " & CStr(.CodRisco) & " - " & .DenomRisco)
                    nx.Image = 23
                    nx.Expanded = False
                    nRsc = .CodRisco
                End If
                ' Further rows of the same grupo add one risco node each time the risco code
                ' changes.
                If .CodRisco <> nRsc Then
                    sRef1 = "F" & CStr(.NroFilial) & "@" & .CodLotacao & "$" & .CodCargo & "%" & CStr(.CodGrupoRisco)
                    sRef2 = sRef1 & "*" & CStr(.CodRisco)

                    nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                            sRef2,
                                            "Risco: " & CStr(.CodRisco) & " - " & .DenomRisco)
                    nx.Image = 23
                    nx.Expanded = False
                    nRsc = .CodRisco
                End If

                ' Each row with a registration date becomes a leaf under its risco. Whichever
                ' block ran last left sRef1 as the current grupo key; when none ran, the previous
                ' row had the same path. The leaf key appends the date to the risco key without a
                ' separator. Its Tag lists date, risco, grupo, cargo, lotação and filial in the
                ' order NodeClick parses them.
                If .DataRegistro <> "" Then
                    sRef3 = sRef1 & "*" & CStr(.CodRisco)
                    sRef4 = sRef3 & .DataRegistro

                    nx = TWMpRsc.Nodes.Add(sRef3, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                           sRef4,
                                           "Data do Registro: " & .DataRegistro)
                    nx.Tag = "+" & .DataRegistro & "*" & .CodRisco &
                                "%" & .CodGrupoRisco & "$" & .CodCargo &
                                "@" & .CodLotacao & "#" & .NroFilial
                    nx.Image = 13
                    nx.Expanded = False

                End If

                .LeProximo()
            End While
        End With
        If Not (lfLoading) Then TWMpRsc.SetFocus()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
TrataErro:
        ' CR_TrataErros decides what follows. A result of 5 resumes at the statement after the one
        ' that failed, so one bad row or node does not stop the load. Any other result restores
        ' the cursor and abandons the rest of the load, leaving the nodes already added.
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
            Case 5
                Resume Next
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub


    End Sub

    ''' <summary>
    ''' Loads the lower levels of one lotação on demand: the cargo, grupo, risco and date nodes for
    ''' S_mapNroFilial and S_mapCodLotacao, as children of the existing node
    ''' 'F&lt;filial&gt;@&lt;lotação&gt;'. It does not clear the tree, so NodeClick removes that
    ''' lotação's old children before calling it. Unlike sCarregaMapRiscosBackup, every node here
    ''' gets a Tag that starts with its own level marker and then holds the codes of the levels
    ''' above.
    ''' </summary>
    Private Sub sCarregaMapRiscosCompl()
        On Error GoTo TrataErro

        Dim nx As VBLibrary.VB6Node

        Dim sRef1 As String
        Dim sRef2 As String
        Dim sRef3 As String
        Dim sRef4 As String
        Dim sLot As String
        Dim sCrg As String

        sRef1 = ""
        sRef2 = ""
        sRef3 = ""
        sRef4 = ""

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' The filial and lotação filters must be set before MontaSetCompl opens the rows.
        oSauMpRsc.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
        oSauMpRsc.NroFilial = S_mapNroFilial
        oSauMpRsc.CodLotacao = S_mapCodLotacao
        oSauMpRsc.TotalSet = True
        If CR77LibLogin.HSIS.CustomID = "CST0044" Then
            oSauMpRsc.OrdemSet = 9
        End If
        oSauMpRsc.MontaSetCompl(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)
        sLot = oSauMpRsc.NroFilial & oSauMpRsc.CodLotacao
        ' sCrg starts empty so the first row opens a cargo branch; nGrp and nRsc start at 0.
        sCrg = ""
        Dim nGrp As Short
        Dim nRsc As Short
        nGrp = 0
        nRsc = 0

        While oSauMpRsc.Retorno = 0
            ' A new cargo code starts a branch: the cargo node, then its first grupo and risco.
            ' The block also updates nGrp and nRsc, so the grupo and risco checks that follow in
            ' the same pass do not add those nodes again.
            If oSauMpRsc.CodCargo <> sCrg Then
                sRef1 = "F" & CStr(oSauMpRsc.NroFilial) & "@" & oSauMpRsc.CodLotacao
                sRef2 = sRef1 & "$" & oSauMpRsc.CodCargo
                ' TipoGHE picks the text shown after the cargo name. When it is 1, the text is
                ' what CR_f77BuscaNomeGSECargo returns for the cargo alone. Otherwise it is what
                ' CR_f77BuscaNomeLotacaoGHE returns for this lotação and cargo together.
                If O_Opcoes.TipoGHE = 1 Then
                    If oSauMpRsc.CodCargo = "0" Then
                        nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sRef2, "Cargo (Geral)")
                    Else
                        nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                                   sRef2, CStr(oSauMpRsc.CodCargo) & " - " &
                                                      CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, oSauMpRsc.CodCargo) & "   " &
                                                      CR77Lib.oModObj.CR_f77BuscaNomeGSECargo(CR77Lib.P_EmpCargo, oSauMpRsc.CodCargo, 0))
                    End If
                Else
                    If oSauMpRsc.CodCargo = "0" Then
                        nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sRef2, "Cargo (Geral)")
                    Else
                        nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                                   sRef2, CStr(oSauMpRsc.CodCargo) & " - " &
                                          CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, oSauMpRsc.CodCargo) & "   " &
                                          CR77Lib.oModObj.CR_f77BuscaNomeLotacaoGHE(CR77Lib.P_EmpLotac, oSauMpRsc.CodLotacao,
                                                                                    CR77Lib.P_EmpCargo, oSauMpRsc.CodCargo, 0))
                    End If

                End If

                ' Tag format '$cargo@lotação#filial'. The delete command searches for this same
                ' substring in the Tag of the selected date node.
                nx.Tag = "$" & CStr(oSauMpRsc.CodCargo) & "@" & oSauMpRsc.CodLotacao & "#" & CStr(oSauMpRsc.NroFilial)
                nx.Image = 8
                nx.Expanded = False

                sCrg = oSauMpRsc.CodCargo

                sRef3 = "F" & CStr(oSauMpRsc.NroFilial) & "@" & oSauMpRsc.CodLotacao & "$" & oSauMpRsc.CodCargo
                sRef4 = sRef3 & "%" & CStr(oSauMpRsc.CodGrupoRisco)

                nx = TWMpRsc.Nodes.Add(sRef3, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                       sRef4,
                                       "Grupo de Risco: " & CStr(oSauMpRsc.CodGrupoRisco) & " - " &
                                           fDescrGrpRisco(oSauMpRsc.CodGrupoRisco))
                nx.Tag = "%" & CStr(oSauMpRsc.CodGrupoRisco) & "$" & oSauMpRsc.CodCargo &
                            "@" & oSauMpRsc.CodLotacao & "#" & CStr(oSauMpRsc.NroFilial)
                nx.Image = 19
                nx.Expanded = True

                nGrp = oSauMpRsc.CodGrupoRisco

                sRef1 = "F" & CStr(oSauMpRsc.NroFilial) & "@" & oSauMpRsc.CodLotacao & "$" & oSauMpRsc.CodCargo & "%" & CStr(oSauMpRsc.CodGrupoRisco)
                sRef2 = sRef1 & "*" & CStr(oSauMpRsc.CodRisco)

                nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                       sRef2,
                                        "Risco: " & CStr(oSauMpRsc.CodRisco) & " - " & oSauMpRsc.DenomRisco)
                nx.Tag = "*" & CStr(oSauMpRsc.CodRisco) & "%" & CStr(oSauMpRsc.CodGrupoRisco) &
                                "$" & oSauMpRsc.CodCargo & "@" & oSauMpRsc.CodLotacao &
                                "#" & CStr(oSauMpRsc.NroFilial)
                nx.Image = 23
                nx.Expanded = True

                nRsc = oSauMpRsc.CodRisco

            End If
            ' A new grupo under the same cargo adds the grupo and its first risco, with Tags
            ' '%grupo…' and '*risco…'.
            If oSauMpRsc.CodGrupoRisco <> nGrp Then
                sRef1 = "F" & CStr(oSauMpRsc.NroFilial) & "@" & oSauMpRsc.CodLotacao & "$" & oSauMpRsc.CodCargo
                sRef2 = sRef1 & "%" & CStr(oSauMpRsc.CodGrupoRisco)

                nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                       sRef2,
                                           "Grupo de Risco: " & CStr(oSauMpRsc.CodGrupoRisco) & " - " &
                                               fDescrGrpRisco(oSauMpRsc.CodGrupoRisco))
                nx.Tag = "%" & CStr(oSauMpRsc.CodGrupoRisco) & "$" & oSauMpRsc.CodCargo &
                        "@" & oSauMpRsc.CodLotacao & "#" & CStr(oSauMpRsc.NroFilial)
                nx.Image = 19
                nx.Expanded = True


                nGrp = oSauMpRsc.CodGrupoRisco

                sRef1 = "F" & CStr(oSauMpRsc.NroFilial) & "@" & oSauMpRsc.CodLotacao & "$" & oSauMpRsc.CodCargo & "%" & CStr(oSauMpRsc.CodGrupoRisco)
                sRef2 = sRef1 & "*" & CStr(oSauMpRsc.CodRisco)

                nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                        sRef2,
                                        "Risco: " & CStr(oSauMpRsc.CodRisco) & " - " & oSauMpRsc.DenomRisco)
                nx.Tag = "*" & CStr(oSauMpRsc.CodRisco) & "%" & CStr(oSauMpRsc.CodGrupoRisco) &
                                "$" & oSauMpRsc.CodCargo & "@" & oSauMpRsc.CodLotacao &
                                "#" & CStr(oSauMpRsc.NroFilial)
                nx.Image = 23
                nx.Expanded = True

                nRsc = oSauMpRsc.CodRisco

            End If
            ' Another risco in the same grupo adds one risco node.
            If oSauMpRsc.CodRisco <> nRsc Then
                sRef1 = "F" & CStr(oSauMpRsc.NroFilial) & "@" & oSauMpRsc.CodLotacao & "$" & oSauMpRsc.CodCargo & "%" & CStr(oSauMpRsc.CodGrupoRisco)
                sRef2 = sRef1 & "*" & CStr(oSauMpRsc.CodRisco)

                nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                        sRef2,
                                        "Risco: " & CStr(oSauMpRsc.CodRisco) & " - " & oSauMpRsc.DenomRisco)
                nx.Tag = "*" & CStr(oSauMpRsc.CodRisco) & "%" & CStr(oSauMpRsc.CodGrupoRisco) &
                                "$" & oSauMpRsc.CodCargo & "@" & oSauMpRsc.CodLotacao &
                                "#" & CStr(oSauMpRsc.NroFilial)
                nx.Image = 23
                nx.Expanded = True

                nRsc = oSauMpRsc.CodRisco

            End If
            ' Only rows carrying a registration date get a leaf. Its parent key uses sRef1, which
            ' each block above leaves as the current grupo key; the leaf key appends the date to
            ' the risco key. The '+' Tag lists date, risco, grupo, cargo, lotação and filial, each
            ' after its marker, in the order NodeClick splits them.
            If oSauMpRsc.DataRegistro <> Nothing Then
                sRef3 = sRef1 & "*" & CStr(oSauMpRsc.CodRisco)
                sRef4 = sRef3 & oSauMpRsc.DataRegistro

                nx = TWMpRsc.Nodes.Add(sRef3, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                       sRef4,
                                       "Data do Registro: " & oSauMpRsc.DataRegistro)
                nx.Tag = "+" & oSauMpRsc.DataRegistro & "*" & oSauMpRsc.CodRisco &
                            "%" & oSauMpRsc.CodGrupoRisco & "$" & oSauMpRsc.CodCargo &
                            "@" & oSauMpRsc.CodLotacao & "#" & oSauMpRsc.NroFilial
                nx.Image = 13
                nx.Expanded = False


            End If
' Target of the error handler for error 35602: resuming here skips the rest of the current row and
' moves on to the next one.
Erro_razao_tomador:
            oSauMpRsc.LeProximo()
        End While
        If Not (lfLoading) Then TWMpRsc.SetFocus()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
TrataErro:
        ' Error 35602 abandons only the row in progress. Other errors go through CR_TrataErros,
        ' where 5 resumes after the failing statement and any other result ends the load.
        If Err.Number = 35602 Then
            Resume Erro_razao_tomador
        End If
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
            Case 5
                Resume Next
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

    End Sub


    ''' <summary>
    ''' Rebuilds the tree from scratch with only the root, filial and lotação levels;
    ''' sCarregaMapRiscosCompl adds the lower levels of a lotação when its node is clicked. Rows
    ''' must come grouped by filial and lotação, since a node is added only when the code differs
    ''' from the previous row's. lItemSel is reset because the old node indices no longer exist.
    ''' </summary>
    Private Sub sCarregaMapRiscos()
        On Error GoTo TrataErro

        Dim nx As VBLibrary.VB6Node

        Dim sRef1 As String
        Dim sRef2 As String

        Dim nFil As Short
        Dim sLot As String

        sRef1 = ""
        sRef2 = ""

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With TWMpRsc
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDISaude.ImageList1

            nx = .Nodes.Add(, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Mapa de Riscos", 0, 0)
            nx.Image = 14
            nx.Expanded = True

        End With
        lItemSel = 0

        With oSauMpRsc
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .TotalSet = True
            If CR77LibLogin.HSIS.CustomID = "CST0044" Then
                .OrdemSet = 9
            End If
            .MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)

            ' The start value 10000 opens a filial node on the first row unless that filial is
            ' numbered 10000.
            nFil = 10000
            sLot = ""

            While .Retorno = 0
                ' A new filial adds the filial node and the lotação of the same row. Setting sLot
                ' here keeps the next check from adding that lotação a second time.
                If .NroFilial <> nFil Then
                    If .NroFilial = 0 Then
                        nx = TWMpRsc.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & CStr(.NroFilial), "Empresa  (Geral)")
                    Else
                        nx = TWMpRsc.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                               "F" & CStr(.NroFilial), CStr(.NroFilial) & " - " &
                                                CR77Lib.oModObj.CR_fGetNomeFilial(.NroFilial))
                    End If
                    ' The Tag '#filial' starts with neither '@' nor '+', so NodeClick disables
                    ' Edita and Exclui for filial nodes.
                    nx.Tag = "#" & CStr(.NroFilial)
                    nx.Image = 17
                    nx.Expanded = True
                    nFil = .NroFilial

                    sRef1 = "F" & CStr(.NroFilial)

                    sRef2 = sRef1 & "@" & .CodLotacao

                    ' With TipoGHE 1 the label also carries the CR_f77BuscaNomeGSELotacao text;
                    ' otherwise it shows only the code and trimmed denomination.
                    If O_Opcoes.TipoGHE = 1 Then
                        nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                            sRef2,
                                           CStr(.CodLotacao) & " - " & Trim(.LDenominacao) & "   " & CR77Lib.oModObj.CR_f77BuscaNomeGSELotacao(CR77Lib.P_EmpLotac, .CodLotacao, 0))
                    Else
                        nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                                  sRef2,
                                         CStr(.CodLotacao) & " - " & Trim(.LDenominacao))
                    End If
                    ' NodeClick recognises the '@lotação#filial' Tag and loads this lotação's
                    ' lower levels. For example, '@100#3' sets S_mapCodLotacao to '100' and
                    ' S_mapNroFilial to 3.
                    nx.Tag = "@" & .CodLotacao & "#" & CStr(.NroFilial)
                    nx.Image = 7
                    nx.Expanded = True
                    sLot = .CodLotacao
                End If
                ' A lotação change within the same filial adds another lotação node, with the same
                ' label rules and Tag.
                If .CodLotacao <> sLot Then
                    sRef1 = "F" & CStr(.NroFilial)
                    sRef2 = sRef1 & "@" & .CodLotacao

                    If O_Opcoes.TipoGHE = 1 Then
                        nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                                            sRef2,
                                           CStr(.CodLotacao) & " - " & Trim(.LDenominacao) & "   " & CR77Lib.oModObj.CR_f77BuscaNomeGSELotacao(CR77Lib.P_EmpLotac, .CodLotacao, 0))
                    Else
                        nx = TWMpRsc.Nodes.Add(sRef1, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild,
                         sRef2,
                         CStr(.CodLotacao) & " - " & Trim(.LDenominacao))
                    End If
                    nx.Tag = "@" & .CodLotacao & "#" & CStr(.NroFilial)
                    nx.Image = 7
                    nx.Expanded = True

                    sLot = .CodLotacao
                End If

                .LeProximo()
            End While
        End With
        If Not (lfLoading) Then TWMpRsc.SetFocus()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
TrataErro:
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
            Case 5
                Resume Next
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

    End Sub

    ''' <summary>
    ''' Rebuilds the tree from the database, so any lower levels loaded by clicking a lotação are
    ''' dropped.
    ''' </summary>
    Private Sub cmdAtualiza_Click() Handles cmdAtualiza.Click
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        sCarregaMapRiscos()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' The form is shown modeless; DoEvents6 and Refresh let it paint before the cursor is
    ''' restored. Form_Load makes this button visible for one CustomID only.
    ''' </summary>
    Private Sub cmdAusenciaMapaRiscos_Click() Handles cmdAusenciaMapaRiscos.Click
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        f77AusenciaMapaRiscosImprime.Show(0, Nothing)
        VBLibrary.VB6Methods.DoEvents6()
        Me.Refresh()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub cmdInconsistencia_Click() Handles cmdInconsistencia.Click
        f77MapaRiscoIncons.Show(0, Nothing)

    End Sub

    ''' <summary>
    ''' Toolbar dispatcher keyed by Button.Key. Inclui, Exclui and Imprime each check the user's
    ''' privilege first and exit quietly when it is missing. The S_map values left by the last
    ''' NodeClick are the ones in effect when Edita opens its form and when Exclui deletes. Exclui
    ''' is written as a GoTo-driven loop through labels.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo ErrorHandler

        Dim nExclui As Short
        Dim sMsg As String

        Dim nx1 As Short
        Dim nx2 As Short

        Dim InxOutLot As Short
        Dim InxOutCar As Short
        ' ErrorHandler sets this to 1 when a failure happens while nExclui is 1, that is, while
        ' the deleted node is being removed from the tree. fim_exclusao then reloads the whole
        ' tree.
        Dim bXitProcess As Short

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_Priv.MapRisco, CRSegMgr80.crEnumPrivilegios.CR_SEG_INCLUI, 0) Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' S_mapModoAbre is 0 for Inclui and 1 for Edita. Show(1, …) opens the editor
                ' modally, so the tree is rebuilt only after it closes.
                S_mapModoAbre = 0
                f76MapaRiscoEditaNew.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                sCarregaMapRiscos()
            ' Edita opens the same form in mode 1 and does not reload the tree afterwards.
            Case "EDITA"
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                S_mapModoAbre = 1
                f76MapaRiscoEditaNew.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_Priv.MapRisco, CRSegMgr80.crEnumPrivilegios.CR_SEG_EXCLUI, 0) Then Exit Sub
                ' Exclui is turned off at once; NodeClick turns it on again only when a date node
                ' is clicked.
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EXCLUI, CRToolBar80.crEnumTBBotaoStatus.CRTBAR_STATUS_INATIVO)

                ' TipoGHE 1 keeps separate groups for lotações and for cargos; any other value
                ' uses one GHE per lotação/cargo pair. In both modes the lists built here widen
                ' the deletion only if the user answers yes. A no leaves the lists empty, and only
                ' the selected record is deleted.
                If O_Opcoes.TipoGHE = 1 Then
                    ReDim vtCodLotacao(0)
                    ' The value returned with a last argument of 1 is compared with CodGSE below.
                    ' An empty result skips the question and leaves vtCodLotacao empty.
                    sGSELotacao = CR77Lib.oModObj.CR_f77BuscaNomeGSELotacao(CR77Lib.P_EmpLotac, CStr(S_mapCodLotacao), 1)
                    If sGSELotacao <> "" Then
                        If VBLibrary.VB6Methods.MsgBox6("Exclui o registro das outras lotações do GHE?", vbYesNo + vbQuestion, "Aviso") = vbYes Then
                            InxOutLot = 0
                            oGSELotVinc.CodEmpresa = CR77Lib.P_EmpLotac
                            oGSELotVinc.TotalSet = True
                            oGSELotVinc.MontaSet()
                            ' Collects each lotação in the same group for which
                            ' CR_f77LotacaoUnidade returns True for the selected filial, into
                            ' indices 1, 2, … of vtCodLotacao. The selected lotação is not added
                            ' on its own, so it is deleted only if the scan returns it.
                            While oGSELotVinc.Retorno = 0
                                If oGSELotVinc.CodGSE = sGSELotacao Then
                                    If CR77Lib.oModObj.CR_f77LotacaoUnidade(CR77LibLogin.HSIS.CodEmpresa, S_mapNroFilial,
                                                                             CR77Lib.P_EmpLotac, oGSELotVinc.CodLotacao) Then
                                        InxOutLot = InxOutLot + 1
                                        ReDim Preserve vtCodLotacao(InxOutLot)
                                        vtCodLotacao(InxOutLot) = oGSELotVinc.CodLotacao
                                    End If
                                End If

                                oGSELotVinc.LeProximo()
                            End While
                            ' If the user accepted the wider deletion but no lotação qualified,
                            ' the command stops before deleting anything. The cargo check below
                            ' does the same.
                            If InxOutLot = 0 Then
                                sMsg = "O Grupo Homogêneo de Exposição (GHE) - Lotação não possui lotações vinculadas ou as lotações"
                                sMsg = sMsg & " não estão vinculadas à unidades!"
                                VBLibrary.VB6Methods.MsgBox6(sMsg, MsgBoxStyle.Critical, "Crítica")
                                Exit Sub
                            End If
                        End If
                    End If
                    ReDim vtCodCargo(0)
                    sGSECargo = CR77Lib.oModObj.CR_f77BuscaNomeGSECargo(CR77Lib.P_EmpCargo, CStr(S_mapCodCargo), 1)
                    If sGSECargo <> "" Then
                        If VBLibrary.VB6Methods.MsgBox6("Exclui o registro dos outros cargos do GHE?", vbYesNo + vbQuestion, "Aviso") = vbYes Then
                            InxOutCar = 0
                            oGSECrgVinc.CodEmpresa = CR77Lib.P_EmpCargo
                            oGSECrgVinc.TotalSet = True
                            oGSECrgVinc.MontaSet()
                            ' Same scan for cargos, keeping only those for which
                            ' CR_f77CargoHabilitado returns True.
                            While oGSECrgVinc.Retorno = 0
                                If oGSECrgVinc.CodGSE = sGSECargo Then
                                    If CR77Lib.oModObj.CR_f77CargoHabilitado(CR77Lib.P_EmpCargo, oGSECrgVinc.CodCargo) Then
                                        InxOutCar = InxOutCar + 1
                                        ReDim Preserve vtCodCargo(InxOutCar)
                                        vtCodCargo(InxOutCar) = oGSECrgVinc.CodCargo
                                    End If
                                End If

                                oGSECrgVinc.LeProximo()
                            End While
                            If InxOutCar = 0 Then
                                VBLibrary.VB6Methods.MsgBox6("O Grupo Homogêneo de Exposição (GHE) - Cargo não possui cargos vinculados!", MsgBoxStyle.Critical, "Crítica")
                                Exit Sub
                            End If
                        End If

                    End If

                Else
                    ' Pair mode: MontaSet(3) first finds the GHE row of the selected lotação and
                    ' cargo. If a row comes back, its CodGHE is saved. On a yes, the reader is
                    ' reopened filtered by that GHE alone and collects each pair whose lotação
                    ' passes CR_f77LotacaoUnidade for the selected filial.
                    ReDim vtGHE(0)
                    With oGHELotacaoCargo
                        .CodEmpLotacao = CR77Lib.P_EmpLotac
                        .CodEmpCargo = CR77Lib.P_EmpCargo
                        .CodLotacao = CStr(S_mapCodLotacao)
                        .CodCargo = CStr(S_mapCodCargo)
                        .CodGHE = ""
                        .MontaSet(3)
                        InxOutLot = 0
                        ' With no GHE row for the selected pair, vtGHE stays empty and only the
                        ' selected record is deleted.
                        If .Retorno = 0 Then

                            sGSELotacao = .CodGHE
                            If VBLibrary.VB6Methods.MsgBox6("Exclui o registro das outras lotações/Cargos do GHE?", vbYesNo + vbQuestion, "Aviso") = vbYes Then

                                .CodEmpLotacao = CR77Lib.P_EmpLotac
                                .CodEmpCargo = CR77Lib.P_EmpCargo
                                .CodLotacao = ""
                                .CodCargo = ""
                                .CodGHE = CStr(sGSELotacao)
                                .MontaSet(3)
                                While .Retorno = 0

                                    If CR77Lib.oModObj.CR_f77LotacaoUnidade(CR77LibLogin.HSIS.CodEmpresa, S_mapNroFilial,
                                                                             CR77Lib.P_EmpLotac, .CodLotacao) Then
                                        InxOutLot = InxOutLot + 1
                                        ReDim Preserve vtGHE(InxOutLot)
                                        vtGHE(InxOutLot).CodLot = .CodLotacao
                                        vtGHE(InxOutLot).CodCrg = .CodCargo

                                    End If

                                    .LeProximo(3)
                                End While

                            End If
                        End If
                    End With
                End If

                ' CR_Msg asks for confirmation with the second button as default; any answer other
                ' than Yes abandons the deletion.
                If CR77Lib.oErr.CR_Msg(12, vbYesNo + vbQuestion + vbDefaultButton2, "Confirmação") <> MsgBoxResult.Yes Then
                    Exit Sub
                End If

                Dim lContinua As Boolean
                Dim lContinuaC As Boolean
                Dim nCont As Short
                Dim nCont1 As Short

                ' nCont and nCont1 are 1-based cursors into the lotação (or pair) list and the
                ' cargo list. lContinua and lContinuaC turn True once the last element of their
                ' list has been taken.
                nCont = 1

                ' The labels form nested loops. nova_lotacao takes the next lotação and
                ' cargo_apaga the next cargo; fim_busca deletes with the current S_map values and
                ' jumps back to cargo_apaga. Used-up cargos send control back to nova_lotacao, and
                ' used-up lotações exit through fim_exclusao. An empty list counts as one pass
                ' with the selected value: two lotações and no cargos delete (lotação 1, selected
                ' cargo), then (lotação 2, selected cargo).
                If O_Opcoes.TipoGHE = 1 Then '1 GHE por Lotacao e Cargo
                Else
                    GoTo novo_GHE_Busca
                End If
nova_lotacao:

                If lContinua Then

                    GoTo fim_exclusao
                End If
                If VBLibrary.VB6ArrayMethods.UBound6(vtCodLotacao, 1) = 0 Then
                    lContinua = True
                Else

                    ' The loop body runs once per visit: it reads element nCont, advances nCont
                    ' and exits. Each visit to nova_lotacao therefore takes exactly one lotação.
                    For nx1 = nCont To VBLibrary.VB6ArrayMethods.UBound6(vtCodLotacao, 1)
                        S_mapCodLotacao = vtCodLotacao(CInt(nx1))
                        nCont = nCont + 1
                        If nx1 = VBLibrary.VB6ArrayMethods.UBound6(vtCodLotacao, 1) Then
                            lContinua = True

                        End If
                        Exit For

                    Next nx1



                End If
                ' Each new lotação restarts the cargo list from its first element, so every listed
                ' cargo is deleted under every listed lotação.
                nCont1 = 1
                lContinuaC = False

cargo_apaga:
                If lContinuaC Then
                    GoTo nova_lotacao
                End If
                ' With no cargo list, the selected cargo is used once and the flag sends the next
                ' visit back to nova_lotacao.
                If VBLibrary.VB6ArrayMethods.UBound6(vtCodCargo, 1) = 0 Then
                    lContinuaC = True

                Else

                    For nx2 = nCont1 To VBLibrary.VB6ArrayMethods.UBound6(vtCodCargo, 1)
                        S_mapCodCargo = vtCodCargo(CInt(nx2))
                        nCont1 = nCont1 + 1
                        If nx2 = VBLibrary.VB6ArrayMethods.UBound6(vtCodCargo, 1) Then
                            lContinuaC = True
                        End If
                        Exit For

                    Next nx2


                End If
                GoTo fim_busca
' Pair mode loop: each visit takes the next lotação/cargo pair from vtGHE, or the selected pair
' once when the list is empty. After the last pair is deleted, control leaves through fim_select.
novo_GHE_Busca:
                If lContinua Then
                    GoTo fim_select
                End If
                If VBLibrary.VB6ArrayMethods.UBound6(vtGHE, 1) = 0 Then
                    lContinua = True
                Else
                    For nx1 = nCont To VBLibrary.VB6ArrayMethods.UBound6(vtGHE, 1)
                        S_mapCodLotacao = vtGHE(nx1).CodLot
                        S_mapCodCargo = vtGHE(nx1).CodCrg
                        nCont = nCont + 1
                        If nx1 = VBLibrary.VB6ArrayMethods.UBound6(vtGHE, 1) Then
                            lContinua = True
                            lContinuaC = True
                        End If
                        Exit For
                    Next nx1
                End If


' Deletes the one record identified by all seven S_map values. Filial, grupo, risco and date come
' from the selected node and stay fixed across the repetitions.
fim_busca:
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oSauMpRsc
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .NroFilial = S_mapNroFilial
                    .CodLotacao = S_mapCodLotacao
                    .CodCargo = S_mapCodCargo
                    .CodGrupoRisco = S_mapCodGrupoRisco
                    .CodRisco = S_mapCodRisco
                    .DataRegistro = S_mapDtRegistro
                    .Exclui()

                    ' On success the full key is written to the audit log. The selected date node
                    ' is removed if its Tag contains '$cargo@lotação#' for the pair just deleted.
                    ' lItemSel is then cleared, so later repetitions do not remove another node at
                    ' that index.
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Mapa de Riscos/Exclui/Empresa/Filial/Lotação/Cargo/GrupoRisco/CodRisco/DataRegistro: " & CR77LibLogin.HSIS.CodEmpresa &
                                "/" & S_mapNroFilial & "/" & S_mapCodLotacao & "/" & S_mapCodCargo & "/" &
                                S_mapCodGrupoRisco & "/" & S_mapCodRisco & "/" & S_mapDtRegistro)

                        ' nExclui = 1 marks the node removal for ErrorHandler: an error here sets
                        ' bXitProcess and resumes, and fim_exclusao then rebuilds the whole tree.
                        nExclui = 1
                        If lItemSel > 0 Then
                            If InStr(TWMpRsc.Nodes(lItemSel).Tag, "$" & S_mapCodCargo & "@" & S_mapCodLotacao & "#") > 0 Then
                                TWMpRsc.Nodes.Remove(lItemSel)
                                lItemSel = 0
                            End If
                        End If
                        nExclui = 0
                    End If
                    ' These two calls run after every Exclui attempt, whatever Retorno returned.
                    CR77Lib.oModObj.CR_f77CtrGerEventoAlt("S-2240")
                    CR77Lib.oModObj.CR_f77CtrGerEventoAlt("S-2241")

                End With
                ' Returns to the pair loop or to the cargo loop for the next repetition.
                If O_Opcoes.TipoGHE <> 1 Then
                    GoTo novo_GHE_Busca
                End If
                GoTo cargo_apaga

' Reached when the lotação list is used up. The tree is reloaded only if removing a node failed;
' otherwise only the matching node has changed.
fim_exclusao:
                If bXitProcess = 1 Then
                    sCarregaMapRiscos()
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

            ' Cancela has no action on this form.
            Case "CANCELA"
            Case "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_Priv.MapRisco, CRSegMgr80.crEnumPrivilegios.CR_SEG_IMPRIME, 0) Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                f76MapaRiscoImprime.Show(0, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                Me.Refresh()
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault


        End Select
fim_select:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' An error during node removal in a deletion resumes at the next statement and forces a reload at
' the end. Any other error is shown through CR_ExibeErros, and control resumes at fim_select,
' abandoning the rest of the command.
ErrorHandler:
        If nExclui = 1 Then
            bXitProcess = 1
            Resume Next
        End If
        Dim xErr As Short
        xErr = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume fim_select

    End Sub

    ''' <summary>
    ''' Reports whether pTabela can be selected from on the session connection. A name holding any
    ''' character other than a letter, digit, underscore or dot returns False without a query.
    ''' Otherwise SELECT * is executed: no error gives True, any error gives False, and the rows are
    ''' not read. An empty name passes the pattern and goes to the query.
    ''' </summary>
    Public Function fSeJaExisteTabela(ByVal pTabela As String) As Boolean
        On Error GoTo TrataErro

        If pTabela Like "*[!A-Za-z0-9_.]*" Then
            fSeJaExisteTabela = False
            Exit Function
        End If

        Dim pSQL As String
        pSQL = "SELECT * FROM " & pTabela
        CR77LibLogin.HSIS.BDConexao.Execute(pSQL, , 0)

        fSeJaExisteTabela = True

Saida:
        Exit Function
TrataErro:
        fSeJaExisteTabela = False
        Resume Saida

    End Function


    ''' <summary>
    ''' Binds the four data objects to the session's connection and database class. This has to
    ''' happen before the sCarregaMapRiscos call at the end, which queries through oSauMpRsc.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon

        Me.Top = 45
        Me.Left = 45

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("1222201")

        With oSauMpRsc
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

        ' cmdAusenciaMapaRiscos is shown for one CustomID only.
        If CR77LibLogin.HSIS.CustomID = "CST0080" Then
            cmdAusenciaMapaRiscos.Visible = True
        Else
            cmdAusenciaMapaRiscos.Visible = False
        End If

        sCarregaMapRiscos()

    End Sub

    ''' <summary>
    ''' Only toggles the cursor; errors are ignored, and Cancel is left unchanged.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next


        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' A double-click acts as the Edita button and does nothing while Edita is inactive; NodeClick
    ''' turns Edita on for date nodes.
    ''' </summary>
    Private Sub TWMpRsc_DblClick() Handles TWMpRsc.DblClick

        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.CRTBAR_EDITA) Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EDITA)
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Handles a node the same way as TWMpRsc_NodeClick except for lotação nodes. Any Tag not
    ''' starting with '+' disables Edita and Exclui, and a '+' Tag is split into the S_map variables
    ''' field by field.
    ''' </summary>
    Private Sub TWMpRsc_NodeClickBackup(ByVal Node As VBLibrary.VB6Node)
        On Error Resume Next

        Dim nIni As Short
        Dim nFim As Short

        lItemSel = 0

        If VB.Left(Node.Tag, 1) <> "+" Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EXCLUI, (CRToolBar80.crEnumTBBotaoStatus.CRTBAR_STATUS_INATIVO))
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EDITA, (CRToolBar80.crEnumTBBotaoStatus.CRTBAR_STATUS_INATIVO))
        Else
            If VB.Left(Node.Tag, 1) = "+" Then
                nIni = 1
                nFim = InStr(2, Node.Tag, "*")
                S_mapDtRegistro = VBLibrary.VB6Methods.Format6(Mid(Node.Tag, nIni + 1, nFim - 1 - nIni), "dd/mm/yyyy", 0, 0)

                nIni = nFim
                nFim = InStr(2, Node.Tag, "%")
                S_mapCodRisco = CShort(Mid(Node.Tag, nIni + 1, nFim - 1 - nIni))

                nIni = nFim
                nFim = InStr(2, Node.Tag, "$")
                S_mapCodGrupoRisco = CShort(Mid(Node.Tag, nIni + 1, nFim - 1 - nIni))

                nIni = nFim
                nFim = InStr(2, Node.Tag, "@")
                S_mapCodCargo = Mid(Node.Tag, nIni + 1, nFim - 1 - nIni)

                nIni = nFim
                nFim = InStr(2, Node.Tag, "#")
                S_mapCodLotacao = Mid(Node.Tag, nIni + 1, nFim - 1 - nIni)

                nIni = nFim
                S_mapNroFilial = CShort(Mid(Node.Tag, nIni + 1))

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EXCLUI, (CRToolBar80.crEnumTBBotaoStatus.CRTBAR_STATUS_ATIVO))
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EDITA, (CRToolBar80.crEnumTBBotaoStatus.CRTBAR_STATUS_ATIVO))
                lItemSel = TWMpRsc.SelectedItem.Index
            End If
        End If


    End Sub

    ''' <summary>
    ''' Acts on the first character of the clicked node's Tag. '@' (lotação) reloads that lotação's
    ''' lower levels, '+' (date) loads its codes into the S_map variables and enables Edita and
    ''' Exclui, and anything else disables them. On Error Resume Next means a field that fails to
    ''' convert leaves the earlier fields set and moves on.
    ''' </summary>
    Private Sub TWMpRsc_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWMpRsc.NodeClick
        On Error Resume Next

        Dim nIni As Short
        Dim nFim As Short

        lItemSel = 0

        ' For example, with '@100#3' the '#' is found at position 5. The lotação is Mid(tag, 2, 3)
        ' = '100', and the filial is the text after position 5, which is 3.
        If VB.Left(Node.Tag, 1) = "@" Then
            nIni = 1
            nFim = InStr(2, Node.Tag, "#")
            S_mapCodLotacao = Mid(Node.Tag, nIni + 1, nFim - 1 - nIni)

            nIni = nFim
            S_mapNroFilial = CShort(Mid(Node.Tag, nIni + 1))

            ' Removes the direct children of this lotação, the cargo nodes loaded by an earlier
            ' click, so that sCarregaMapRiscosCompl can add them again with the same keys. Walking
            ' down from the last index keeps each removal from shifting nodes not yet checked.
            ' Index 1 is the root, which has no parent.
            If TWMpRsc.Nodes.Count > 2 Then
                For x As Short = TWMpRsc.Nodes.Count To 2 Step -1

                    If TWMpRsc.Nodes(x).Parent.Tag = Node.Tag Then
                        TWMpRsc.Nodes.Remove(x)
                    End If
                Next x
            End If
            sCarregaMapRiscosCompl()

        Else

            ' The '+' Tag is cut field by field: each InStr from position 2 finds the next marker,
            ' and Mid takes the text between it and the previous marker. A date followed by
            ' '*5%1$12@100#3' gives risco 5, grupo 1, cargo '12', lotação '100' and filial 3. The
            ' date part is reformatted as dd/mm/yyyy.
            If VB.Left(Node.Tag, 1) = "+" Then
                nIni = 1
                nFim = InStr(2, Node.Tag, "*")
                S_mapDtRegistro = VBLibrary.VB6Methods.Format6(Mid(Node.Tag, nIni + 1, nFim - 1 - nIni), "dd/mm/yyyy", 0, 0)

                nIni = nFim
                nFim = InStr(2, Node.Tag, "%")
                S_mapCodRisco = CShort(Mid(Node.Tag, nIni + 1, nFim - 1 - nIni))

                nIni = nFim
                nFim = InStr(2, Node.Tag, "$")
                S_mapCodGrupoRisco = CShort(Mid(Node.Tag, nIni + 1, nFim - 1 - nIni))

                nIni = nFim
                nFim = InStr(2, Node.Tag, "@")
                S_mapCodCargo = Mid(Node.Tag, nIni + 1, nFim - 1 - nIni)

                nIni = nFim
                nFim = InStr(2, Node.Tag, "#")
                S_mapCodLotacao = Mid(Node.Tag, nIni + 1, nFim - 1 - nIni)

                nIni = nFim
                S_mapNroFilial = CShort(Mid(Node.Tag, nIni + 1))

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EXCLUI, (CRToolBar80.crEnumTBBotaoStatus.CRTBAR_STATUS_ATIVO))
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EDITA, (CRToolBar80.crEnumTBBotaoStatus.CRTBAR_STATUS_ATIVO))
                ' Records this node's index so the delete command can remove it.
                lItemSel = TWMpRsc.SelectedItem.Index
            Else
                ' Any other node (root, filial, cargo, grupo or risco) disables Edita and Exclui
                ' and leaves the S_map variables unchanged.
                If VB.Left(Node.Tag, 1) <> "+" Then
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EXCLUI, (CRToolBar80.crEnumTBBotaoStatus.CRTBAR_STATUS_INATIVO))
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EDITA, (CRToolBar80.crEnumTBBotaoStatus.CRTBAR_STATUS_INATIVO))
                End If

            End If
        End If

    End Sub

End Class
