Imports Xunit

''' <summary>
''' xUnit builds a new instance of the class for each test, so the constructor's call to
''' Sessao.BaseDaClasse runs once before every test.
''' </summary>
Public Class MenuWalkTests
    Public Sub New()
        Sessao.BaseDaClasse(Me)
    End Sub

    ''' <summary>
    ''' Opens the screen of each menu entry of the main window (the hidden ones included; Arquivo's
    ''' entries, Opções and Customização, which change the session, have their own tests) and of each of its toolbar buttons that
    ''' opens a screen, and closes it again; none may show an error or a criticism.
    ''' </summary>
    <Fact>
    Public Sub EveryMenuEntryOpensAndClosesItsScreen()
        Dim m As Saude.MDISaude = Sessao.MDI()
        Dim vItens As New List(Of VBLibrary.VB6Menu)
        ' Reflection reads every instance field of the main window, public or not, so entries kept
        ' in non-public fields or hidden from the menu bar are still reached.
        For Each c As Reflection.FieldInfo In GetType(Saude.MDISaude).GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
            Dim v As VBLibrary.VB6Menu = TryCast(c.GetValue(m), VBLibrary.VB6Menu)
            ' Only leaf items, with no drop-down of their own, open a screen. The options entries
            ' are skipped here. The Contains check stops an item held by two fields from being
            ' clicked twice.
            If v IsNot Nothing AndAlso v.DropDownItems.Count = 0 AndAlso Not v.Name.StartsWith("mnuArqOpc") AndAlso Not v.Name.StartsWith("mnuCustomOpc") AndAlso v.Name <> "mnuOpcoes" AndAlso Not vItens.Contains(v) Then vItens.Add(v)
        Next
        Dim vErros As New List(Of String)
        ' A modal screen blocks PerformClick until it closes. This Windows Forms timer ticks
        ' inside that modal message loop every 100 ms and unloads any modal form, so the click can
        ' return.
        Dim vTimer As New Timer With {.Interval = 100}
        AddHandler vTimer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If f.Modal Then VBLibrary.VB6Methods.Unload6(f)
                                    Next
                                End Sub
        vTimer.Start()
        Dim vCliques As New List(Of KeyValuePair(Of String, Action))
        For Each v As VBLibrary.VB6Menu In vItens
            vCliques.Add(New KeyValuePair(Of String, Action)(v.Name & " (" & v.Text & ")", AddressOf v.PerformClick))
        Next
        For Each sChave As String In {"EXAM_MED", "RISCOS", "UNIDADES", "FUNCOES", "DOENCAS", "MEDICOS", "EQUIPAM", "EXAM_INDIV", "ASO", "HIST_AVAL"}
            Dim b As VBLibrary.VB6Button = m.Toolbar.Buttons(sChave)
            vCliques.Add(New KeyValuePair(Of String, Action)("Toolbar " & sChave, AddressOf b.PerformClick))
        Next
        For Each c As KeyValuePair(Of String, Action) In vCliques
            ' Cleared before each click, so a failure is charged only to the entry that showed it.
            CRStubs.DialogAnswers.Shown.Clear()
            Try
                c.Value.Invoke()
                ' DoEvents lets messages posted by the click run inside the Try, so their
                ' exceptions are recorded against this entry.
                Application.DoEvents()
            Catch ex As Exception
                vErros.Add(c.Key & ": " & ex.Message)
            End Try
            ' The form list is copied with ToList because unloading changes OpenForms. Every
            ' visible form except the main window is closed, so the next click starts from a clean
            ' window.
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If f IsNot m AndAlso f.Visible Then VBLibrary.VB6Methods.Unload6(f)
            Next
            ' Shown messages beginning with "Erro" or "Crítica" count as failures. Other dialogs,
            ' such as questions, do not.
            Dim vFalhas = CRStubs.DialogAnswers.Shown.Where(Function(s) s.StartsWith("Erro") OrElse s.StartsWith("Crítica"))
            If vFalhas.Any() Then vErros.Add(c.Key & ": " & String.Join(" | ", vFalhas))
        Next
        vTimer.Stop()
        ' The test compares one joined string with "", so a failing run lists every broken entry
        ' in a single message.
        Assert.Equal("", String.Join(vbLf, vErros))
    End Sub
End Class
