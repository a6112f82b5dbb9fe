' A modal list-and-edit form for a set of cost items, each with a code, a description and a value,
' held by a collection object that is tied to one exam record. Exibe configures that collection
' from the caller's keys, builds the grid, loads every item and shows the form modally. Toolbar
' keys then drive include, edit, delete, save and cancel, with fInclusao choosing between Inclui
' and Edita when saving. fLoading mutes the change handlers while fields are filled by code. On
' unload, the collection's total is written into a text box on another form.
Option Strict Off
Option Explicit On
Imports VBLibrary
Imports VBLibrary.VB6Methods
Partial Friend Class f77CadCustoExamePessoa
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Collection object: Carrega(0) loads all items, Carrega(code) loads one, Proximo gives the
	''' next free code and Soma gives the total used on unload.
	''' </summary>
	Private oCadCExamePes As o77CadCustoExamePessoa
	''' <summary>
	''' Current item, saved by SALVA and raised by Selecao; sCarregaGrade also uses it as its loop
	''' variable, so after a grid load it holds the last listed item.
	''' </summary>
	Private oCExamePes As o77CustoExamePessoa
	''' <summary>
	''' Privilege key passed to every CR_f76ChecaUsrPriv check; it stays empty until Exibe sets it.
	''' </summary>
	Private sUsrPrivInd As String
	''' <summary>
	''' True while code fills the fields, so the change handlers do not switch the toolbar to its
	''' edited state.
	''' </summary>
	Private fLoading As Boolean
	''' <summary>
	''' Chooses Inclui when true and Edita when false on SALVA; INCLUI sets it and EDITA and CANCELA
	''' clear it.
	''' </summary>
	Private fInclusao As Boolean
	''' <summary>
	''' Holds the selection-mode flag from Exibe until the first grid load pre-selects the matching
	''' item, then is cleared so later reloads skip that step.
	''' </summary>
	Private fModoExibe As Boolean
	''' <summary>
	''' Code of the chosen item, 0 at start and -1 after a click on a blank grid row; sCarregaGrade
	''' uses it to find the row to highlight.
	''' </summary>
	Private iCodigoItem As Short
	
	Event Selecao(ByVal oCExamePes As o77CustoExamePessoa)
	
    ''' <summary>
    ''' Any runtime error goes to ErrorHandler, which shows the message and resumes at Sair so the
    ''' hourglass set by SALVA is always reset.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
10:     On Error GoTo ErrorHandler

20:     Select Case Button.Key
            Case "SAI"
                Unload6(Me)
                ' Exiting here skips Sair, which leaves nothing behind because these branches
                ' never set the hourglass.
                Exit Sub

30:         Case "SELECT"
40:             RaiseEvent Selecao(oCExamePes)
50:             Unload6(Me)
55:             Exit Sub

60:         Case "EDITA"
70:             If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.ePriv_Edit, 0) Then Exit Sub

80:             SSTab1.Tab = 1
90:             SSTab1.TabCaption(1) = "Edição"
100:            SSTab1.TabEnabled(1) = True

110:            Me.CRTBAR1.CR_SetBarra("010211000")

120:            fInclusao = False
130:        Case "INCLUI"
140:            If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.ePriv_Edit, 0) Then Exit Sub

150:            sLimpaTela()

160:            Me.txtCodigoItem.Text = oCadCExamePes.Proximo

170:            iCodigoItem = CShort(Me.txtCodigoItem.Text)

180:            Me.CRTBAR1.CR_SetBarra("020212000")
190:            Me.SSTab1.Enabled = True
200:            Me.SSTab1.Tab = 1
210:            Me.SSTab1.TabEnabled(1) = True
220:            Me.SSTab1.TabCaption(1) = "Inclusão"

230:            fInclusao = True
240:        Case "EXCLUI"
250:            If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.ePriv_Delete, 0) Then Exit Sub

260:            If oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then Exit Sub

270:            oCadCExamePes.Exclui(Val(Me.txtCodigoItem.Text))

280:            Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.eTBGrava)

290:        Case "SALVA"
300:            If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.ePriv_Edit, 0) Then Exit Sub

310:            Me.MousePointer = vbHourglass

320:            If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(Me.mskValor)) = "" Then Me.mskValor.Text = 0

330:            With oCExamePes
340:                .CodigoItem = Me.txtCodigoItem.Text
350:                .Descricao = Me.txtDescricao.Text
360:                .Valor = Me.mskValor.Text

370:                If fInclusao Then
380:                    oCadCExamePes.Inclui(oCExamePes)
390:                Else
400:                    oCadCExamePes.Edita(oCExamePes)
410:                End If

420:            End With

430:            Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.eTBGrava)

440:        Case "CANCELA"
450:            Me.CRTBAR1.CR_SetBarra("020222000")

460:            Me.SSTab1.Tab = 0
470:            Me.SSTab1.TabCaption(1) = "..."
480:            Me.SSTab1.TabEnabled(1) = False

490:            sLimpaTela()
500:            sCarregaGrade()

510:            fInclusao = False

520:    End Select

' Every key that does not exit early, and every error path, ends here.
Sair:
530:    Me.MousePointer = vbDefault
540:    Exit Sub

ErrorHandler:
550:    CR_s77ExibeMsg(Err, "CRTBAR1_Clicado")
560:    Resume Sair

    End Sub

    ''' <summary>
    ''' The second tab starts disabled with a "..." caption, the same state CANCELA restores; only
    ''' EDITA and INCLUI enable it.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
10:     setaHelpContextID(Me)

20:     Me.Icon = FMDI.Icon

30:     Me.SSTab1.Tab = 0
40:     Me.SSTab1.TabCaption(1) = "..."
50:     Me.SSTab1.TabEnabled(1) = False

    End Sub

    ''' <summary>
    ''' Errors are ignored so closing cannot fail. The total is read before the objects are released
    ''' because Soma needs the collection.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
10:     On Error Resume Next

20:     f76ExamePorColabEditaNew.txCustoExame.Text = Format6(oCadCExamePes.Soma(), "#,##0.00", 0, 0)

30:     CR_s77SetLeftPos(Me, 1)

40:     oCadCExamePes = Nothing
50:     oCExamePes = Nothing

    End Sub

    ''' <summary>
    ''' Column 0 holds the code as text such as "0007", which the implicit conversion allowed by
    ''' Option Strict Off turns into 7. A blank row resets the toolbar. Any other row loads that
    ''' item into the fields and selects the whole row.
    ''' </summary>
    Private Sub grGrid_Click() Handles grGrid.Click
10:     With grGrid
20:         .Col = 0
30:         If .Text = "" Then
40:             iCodigoItem = -1

50:             Me.CRTBAR1.CR_SetBarra("020222000")
60:         Else
70:             iCodigoItem = .Text

80:             sCarregaObjeto()

90:             Me.CRTBAR1.CR_SetBarra("010211000")

100:            .ColSel = .Cols - 1

110:        End If
120:    End With

    End Sub

    ''' <summary>
    ''' Same as a single click, except that a filled row also presses the Apresenta toolbar button.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
10:     With grGrid
20:         .Col = 0
30:         If .Text = "" Then
40:             iCodigoItem = -1

50:             Me.CRTBAR1.CR_SetBarra("020222000")
60:         Else
70:             iCodigoItem = .Text

80:             sCarregaObjeto()

90:             Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.eTBApresenta)

100:            .ColSel = .Cols - 1

110:        End If
120:    End With

    End Sub

    ''' <summary>
    ''' Only edits made by the user, and not loads done by code, switch the toolbar to its edited
    ''' layout.
    ''' </summary>
    Private Sub mskValor_Change() Handles mskValor.Change
10:     If fLoading Then Exit Sub

20:     Me.CRTBAR1.CR_SetBarra("020112000")

    End Sub

    ''' <summary>
    ''' Leaving the edit tab, index 1, presses the Grava button.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
10:     If PreviousTab = 1 Then
20:         Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.eTBGrava)
30:     End If

    End Sub

    Private Sub txtDescricao_Change() Handles txtDescricao.Change
10:     If fLoading Then Exit Sub

20:     Me.CRTBAR1.CR_SetBarra("020112000")

    End Sub

    ''' <summary>
    ''' Must run after New, because it configures the collection created there. Show(1, Nothing) is
    ''' modal, so this call returns only after the form closes.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pP_EmpExMed As String, ByVal pCodExameMedico As String, ByRef pCodPessoa As Integer, ByRef pDataExame As String)
10:     Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
20:     Me.CRTBAR1.CR_PermiteSelecao = ModoSelecao
30:     Me.CRTBAR1.CR_SetBarra("020222000")
40:     fModoExibe = ModoSelecao

50:     sUsrPrivInd = O_SAU.O_Priv.ExMedIndiv

60:     With oCadCExamePes
70:         .BDClasse = HSIS.BDClasse
80:         .BDConexao = HSIS.BDConexao
90:         .P_EmpExMed = pP_EmpExMed
100:        .CodExameMedico = pCodExameMedico
110:        .CodPessoa = pCodPessoa
120:        .DataExame = pDataExame
130:        .Inicializa()
140:    End With

    Dim Largura As Short
    ' Sum of the fixed column widths. With a grid 7000 wide, 800+4000+1200 = 6000, minus 4000
    ' gives 2000, so column 1 becomes 7000 - 2000 - 350 = 4650.
    Dim sLargura As Short
    Dim i As Short


150:    With grGrid
160:        Largura = Me.grGrid.Width
170:        .Cols = 3

180:        .Row = 0
190:        .Col = 0
200:        .ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
210:        .ColWidth(0) = 800
220:        .Text = "Cód."

230:        .Col = 1
240:        .ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
250:        .ColWidth(1) = 4000
260:        .Text = "Denominação"

270:        .Col = 2
280:        .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
290:        .ColWidth(2) = 1200
300:        .Text = "Valor"

310:        For i = 0 To .Cols - 1
320:            sLargura = sLargura + .ColWidth(i)
330:        Next i
340:        sLargura = sLargura - .ColWidth(1)
350:        .ColWidth(1) = Largura - sLargura - 350
360:    End With

370:    sCarregaGrade()

380:    Me.Show(1, Nothing)

    End Sub

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
10:     Me.CRTBAR1.CR_MostraTitulo(Mostra)

    End Sub

    ''' <summary>
    ''' Shrinks the grid to its header row, then sizes it to Height / 230 rows so blank rows fill
    ''' the view; for example, a height of 2300 gives 10 rows. More rows are added when there are
    ''' more items than that.
    ''' </summary>
    Private Sub sCarregaGrade()
10:     On Error GoTo ErrorHandler

20:     Me.MousePointer = vbHourglass
30:     fLoading = True

        Dim i As Short
        ' Grid row whose code matches iCodigoItem, left at 0 when none matches.
        Dim SeqCor As Short

40:     With grGrid
50:         .Rows = 1
60:         .Rows = .Height / 230
70:         i = 0

80:         With oCadCExamePes
90:             .Carrega(0)
100:            If .CustoExamePessoas IsNot Nothing Then
110:                For Each oCExamePes In .CustoExamePessoas
120:                    i = i + 1

125:                    With grGrid
130:                        If i > (.Rows - 1) Then .Rows = i + 1

140:                        .Row = i
150:                        .Col = 0

160:                        .Text = Format6(oCExamePes.CodigoItem, "000#", 0, 0)

170:                        If iCodigoItem = oCExamePes.CodigoItem Then
180:                            SeqCor = i
190:                        End If

200:                        .Col = 1             : .Text = oCExamePes.Descricao
210:                        .Col = 2             : .Text = Format6(oCExamePes.Valor, "#,##0.00", 0, 0)
215:                    End With

220:                    DoEvents6()

230:                Next oCExamePes

240:            End If

250:        End With

260:        If i > 0 Then
270:            Me.SSTab1.Enabled = True
280:            If fModoExibe And iCodigoItem > 0 Then
290:                sCarregaObjeto()

300:                grGrid.Row = SeqCor
310:                grGrid.Col = 0
320:                grGrid.ColSel = grGrid.Cols - 1
330:                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.eTBApresenta)

340:                fModoExibe = False
350:            End If
360:        End If

370:    End With

' fLoading is cleared here even after an error, so the change handlers work again.
Sair:
380:    fLoading = False
390:    Me.MousePointer = vbDefault
400:    Exit Sub

ErrorHandler:
410:    CR_s77ExibeMsg(Err, "sCarregaGrade")
420:    Resume Sair

    End Sub

    ''' <summary>
    ''' Carrega reloads the collection for iCodigoItem, and the first entry, index 1, is copied into
    ''' the fields while fLoading keeps the toolbar unchanged.
    ''' </summary>
    Private Sub sCarregaObjeto()
10:     On Error GoTo ErrorHandler

20:     Me.MousePointer = vbHourglass
30:     fLoading = True

40:     With oCadCExamePes
50:         .Carrega(iCodigoItem)
60:         If .CustoExamePessoas IsNot Nothing Then
70:             oCExamePes = oCadCExamePes(1)

80:             With oCExamePes
90:                 Me.txtCodigoItem.Text = .CodigoItem
100:                Me.txtDescricao.Text = .Descricao
110:                Me.mskValor.Text = .Valor
120:            End With
130:        End If
140:    End With

Sair:
150:    fLoading = False
160:    Me.MousePointer = vbDefault
170:    Exit Sub

ErrorHandler:
180:    CR_s77ExibeMsg(Err, "sCarregaObjeto")
190:    Resume Sair

    End Sub

    ''' <summary>
    ''' Clears the three input fields while fLoading is set, so clearing is not taken as a user
    ''' edit.
    ''' </summary>
    Private Sub sLimpaTela()
10:     On Error GoTo ErrorHandler

20:     Me.MousePointer = vbHourglass
30:     fLoading = True

40:     Me.txtCodigoItem.Text = ""
50:     Me.txtDescricao.Text = ""
60:     Me.mskValor.Text = ""

Sair:
70:     fLoading = False
80:     Me.MousePointer = vbDefault
90:     Exit Sub

ErrorHandler:
100:    CR_s77ExibeMsg(Err, "Limpeza da Tela")
110:    Resume Sair

    End Sub

	''' <summary>
	''' Both objects exist from construction, so Exibe, Form_Unload and the toolbar handler can use
	''' them without checking for Nothing.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		
		oCadCExamePes = New o77CadCustoExamePessoa
		oCExamePes  = New o77CustoExamePessoa
		sUsrPrivInd = ""
		InitializeComponents()
		
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		Me.ObjectIsInitializing = False
	End Sub
End Class
