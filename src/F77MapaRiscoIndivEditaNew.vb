' Loads an individual risk map into a tree view and maps risk group codes to display names. The
' caller first sets the write-only Amb properties, which fill the private fields used as filter
' criteria. sCarregaRiscosPes then copies those fields into oSauMpRsc and reads each returned row
' as one person node under a single root. Once the tree is built, it locks CRMATR1, disables
' SSTab1 and sets the toolbar. fDescrGrpRisco turns codes 1 to 9 into Portuguese group
' descriptions.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77MapaRiscoIndivEditaNew
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' These filter values reach sCarregaRiscosPes only through the write-only properties below, so
    ''' they must be assigned before the tree is loaded.
    ''' </summary>
    Private mAmbNroFilial As Short
    Private mAmbDataRegistro As Date
    Private mAmbCodGrupoRisco As Short
    Private mAmbCodRisco As Short
    Private mAmbCodPessoa As Integer
    Private lfCancela As Short
    Private lfModoEdicao As Short
    Private lfTbVz As Short
    Private lfLoading As Short

    Private components As System.ComponentModel.IContainer
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opGerExp As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optCond As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

    ''' <summary>
    ''' Each property has only a setter, so callers can supply criteria but cannot read them back
    ''' from the form.
    ''' </summary>
    Public WriteOnly Property AmbCodLotacao() As String
        Set(ByVal Value As String)
            mAmbCodLotacao = Value
        End Set
    End Property
    Public WriteOnly Property AmbNomeLotacao() As String
        Set(ByVal Value As String)
            mAmbNomeLotacao = Value
        End Set
    End Property
    Public WriteOnly Property AmbCodCargo() As String
        Set(ByVal Value As String)
            mAmbCodCargo = Value
        End Set
    End Property
    Public WriteOnly Property AmbNroFilial() As Short
        Set(ByVal Value As Short)
            mAmbNroFilial = Value
        End Set
    End Property
    Public WriteOnly Property AmbCodGrupoRisco() As Short
        Set(ByVal Value As Short)
            mAmbCodGrupoRisco = Value
        End Set
    End Property
    Public WriteOnly Property AmbNomeRisco() As String
        Set(ByVal Value As String)
            mAmbNomeRisco = Value
        End Set
    End Property
    Public WriteOnly Property AmbCodRisco() As Short
        Set(ByVal Value As Short)
            mAmbCodRisco = Value
        End Set
    End Property
    Public WriteOnly Property AmbNomeCargo() As String
        Set(ByVal Value As String)
            mAmbNomeCargo = Value
        End Set
    End Property
    Public WriteOnly Property AmbDataRegistro() As Date
        Set(ByVal Value As Date)
            mAmbDataRegistro = Value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the tree from the current criteria, adding one child node per person row and then
    ''' locking the editing controls.
    ''' </summary>
    Private Sub sCarregaRiscosPes()

        On Error GoTo TrataErro

        Dim mTNode As VBLibrary.VB6Node

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        'TREEVIEW
        With TWMpRsc
            ' Clearing first makes a repeated call rebuild the tree instead of appending duplicate
            ' nodes.
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDISaude.ImageList1

            ' With no relative node and relationship 2 (tvwNext), this becomes a top-level node.
            ' Its key "Root" is the parent that every person node names with relationship 4
            ' (tvwChild).
            mTNode = .Nodes.Add(Nothing, 2, "Root", "Mapa de Riscos Individual", 0, 0)
            mTNode.Image = 14
            mTNode.Expanded = True

        End With

        With oSauMpRsc
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = mAmbNroFilial
            .CodLotacao = mAmbCodLotacao
            .CodCargo = mAmbCodCargo
            .CodGrupoRisco = mAmbCodGrupoRisco
            .CodRisco = mAmbCodRisco
            .DataRegistro = mAmbDataRegistro
            ' The loop keeps reading rows while Retorno is 0, so an empty result leaves only the
            ' root node.
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0

                ' The next line reads CR_retMatricula and CR_retNomePessoa after this call for the
                ' same person.
                oModObj.CR_fGetNomePessoa(.CodPessoa)
                ' For person 123, the key is "P123" and the tag set below is "+123". A repeated
                ' key raises a TreeView error and sends control to TrataErro.
                mTNode = TWMpRsc.Nodes.Add("Root", 4, "P" & .CodPessoa, oModObj.CR_retMatricula & " - " & oModObj.CR_retNomePessoa, 0, 0)
                mTNode.Image = 12
                mTNode.Tag = "+" & .CodPessoa

                mTNode.Expanded = True
                .LeProximo()
            Loop
        End With

        ' Locking happens only after the loop finishes, so an error that is not resumed leaves
        ' these controls in their previous state.
        CRMATR1.CR_iBloqueado = True
        SSTab1.Enabled = False

        CRTBAR1.CR_SetBarra("1222200")

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

' If CR_TrataErros returns 5, Resume Next continues with the statement after the failing one. Any
' other result restores the pointer and leaves the tree partly built.
TrataErro:

        Dim lRet As Short

        lRet = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If lRet = 5 Then Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    'CASO FOR MODIFICAR ESTA FUNÇÃO, MODIFICAR TAMBÉM NO FORM MANUT.RISCOS (STORED PROCEDURE E VIEW) 
    '                         COD - DESCR
    '       CODIGOS 1(1) = FISICOS ! 2(1) = QUIMICOS ! 3(1) = BIOLOGICOS ! 4(2) = ERGONOMICO ! 5(3) = ACIDENTE
    '               6(3) = PERIGOSOS ! 7(4) = RISCOS ASSOCIADOS/ASSOCIADOS ! 8(5) = OUTROS FATORES ! 9(5) = AUSENCIA DE FATORES
    '                     ('9','0','9','0') E X C E C A O ! ('','F I S I C O') E X C E C A O
    Private Function fDescrGrpRisco(ByVal pCodGrp As Object) As String

        ' Codes outside 1 to 9 fall through every Case and return this empty string; for example,
        ' 4 returns "Riscos Ergonômicos".
        fDescrGrpRisco = ""
        Select Case pCodGrp
            Case 1
                fDescrGrpRisco = "Riscos Físicos"
            Case 2
                fDescrGrpRisco = "Riscos Químicos"
            Case 3
                fDescrGrpRisco = "Riscos Biológicos"
            Case 4
                fDescrGrpRisco = "Riscos Ergonômicos"
            Case 5
                fDescrGrpRisco = "Riscos Mecânicos/Acidentes"
            Case 6
                fDescrGrpRisco = "Riscos Perigosos"
            Case 7
                fDescrGrpRisco = "Associação de Fatores de Risco"
            Case 8
                fDescrGrpRisco = "Outros Fatores de Risco"
            Case 9
                fDescrGrpRisco = "Ausência de Fatores de Risco"
        End Select

    End Function

End Class
