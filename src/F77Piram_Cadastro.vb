' Declares the form's grid, text, combo, label, toolbar and picture controls, and handles their
' events. Edits to several combo boxes pass the same fixed code to the toolbar's CR_SetBarra,
' except while lfLoading is set, so filling the fields in code does not trigger it. The branch
' combo keeps iNroFilial in step with the selected item's data, and the enabled checkbox relabels
' itself on each click. setaImagePictureBox turns a stored byte array into an Image.
Partial Class F77Piram_Cadastro
	Inherits VBLibrary.VB6Form

	Public WithEvents grdCadAux As VBLibrary.VB6MSFlexGrid
	Public WithEvents Frame1 As VBLibrary.VB6Frame
	Public WithEvents cmdRemoverAux As VBLibrary.VB6CommandButton
	Public WithEvents cmdAdicionarAux As VBLibrary.VB6CommandButton
  Public WithEvents txtCodDescAux As VBLibrary.VB6TextBox
  Public WithEvents txtDescAux As VBLibrary.VB6TextBox
  Public WithEvents chkHabilitado As VBLibrary.VB6CheckBox

  Public WithEvents Label32 As VBLibrary.VB6Label
	Public WithEvents Label34 As VBLibrary.VB6Label
	Public WithEvents frEdicao As VBLibrary.VB6Frame
	Public WithEvents txCodTime As VBLibrary.VB6TextBox
  Public WithEvents cbFilial As VBLibrary.VB6ComboBox
  Public WithEvents txCodPiram As VBLibrary.VB6TextBox
  Public WithEvents txNomePiram As VBLibrary.VB6TextBox
  Public WithEvents txCodLotac As VBLibrary.VB6TextBox
  Public WithEvents Label7 As VBLibrary.VB6Label
  Public WithEvents lblTime As VBLibrary.VB6Label
  Public WithEvents lbFilial As VBLibrary.VB6Label
	Public WithEvents lbLotacao As VBLibrary.VB6Label
  Public WithEvents Label2 As VBLibrary.VB6Label
  Public WithEvents Label3 As VBLibrary.VB6Label
  Public WithEvents lblLotacao As VBLibrary.VB6Label
  Public WithEvents grdPiramide As VBLibrary.VB6MSFlexGrid
  Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR

  Public WithEvents Picture1 As VBLibrary.VB6PictureBox
  Public WithEvents Label6 As VBLibrary.VB6Label
  Public WithEvents Label5 As VBLibrary.VB6Label
  Public WithEvents PL1 As CRPLst80.PL
  Public WithEvents CommonDialog1 As VBLibrary.VB6CommonDialog
  Public WithEvents lstReuAnexos As VBLibrary.VB6ListBox
  Public WithEvents picBoxReunioes As System.Windows.Forms.PictureBox

#Region "Funções"

  ''' <summary>
  ''' Converte o Objeto qualquer em imagem para o PictureBox
  ''' </summary>
  Private Function setaImagePictureBox(ByVal pImagemBanco As Object) As Image

    Dim MyData() As Byte

    ' Any failure returns Nothing, because the function's default result is never overwritten: a
    ' value that is not a byte array fails the cast, a Nothing value fails at GetUpperBound, and
    ' bytes that are not a readable image make Image.FromStream throw.
    Try

      MyData = Nothing

      MyData = CType(pImagemBanco, Byte())
      ' An upper bound above zero needs at least two bytes: an empty array has bound -1 and a
      ' one-byte array has bound 0, and both give Nothing without trying to decode.
      If MyData.GetUpperBound(0) > 0 Then
        setaImagePictureBox = Image.FromStream(New System.IO.MemoryStream(MyData))
      Else
        setaImagePictureBox = Nothing
      End If
    Catch ex As Exception
    End Try

  End Function

#End Region

#Region "Controles"
  Private Sub cbClassificacao_Change() Handles cbClassificacao.Change
    ' Skipped while lfLoading is True, so only user edits reach the toolbar; the other Change and
    ' Click handlers below use the same guard.
    If Not (lfLoading) Then
      Call CRTBAR1.CR_SetBarra("2021102")
    End If
	End Sub

  Private Sub cbFilial_Click() Handles cbFilial.Click

    ' A ListIndex of -1 means no item is selected, so iNroFilial falls back to 0; otherwise it
    ' takes the numeric ItemData stored with the chosen item, not its position in the list.
    If cbFilial.ListIndex = -1 Then
      iNroFilial = 0
    Else
      iNroFilial = cbFilial.ItemData(cbFilial.ListIndex)
    End If
  End Sub

  Private Sub cbLocal_Change() Handles cbLocal.Change
		If Not (lfLoading) Then
      Call CRTBAR1.CR_SetBarra("2021102")
		End If
	End Sub

	Private Sub cbNatureza_Change() Handles cbNatureza.Change
		If Not (lfLoading) Then
      Call CRTBAR1.CR_SetBarra("2021102")
		End If
	End Sub

	Private Sub cbPrioridade_Change() Handles cbPrioridade.Change
		If Not (lfLoading) Then
      Call CRTBAR1.CR_SetBarra("2021102")
		End If
	End Sub

	Private Sub cbPrioridade_Click() Handles cbPrioridade.Click
		If Not (lfLoading) Then
      Call CRTBAR1.CR_SetBarra("2021102")
		End If
	End Sub

	Private Sub cbStatus_Click() Handles cbStatus.Click
		If Not (lfLoading) Then
      Call CRTBAR1.CR_SetBarra("2021102")
		End If
	End Sub

	Private Sub cbTurno_Change() Handles cbTurno.Change
		If Not (lfLoading) Then
      Call CRTBAR1.CR_SetBarra("2021102")
		End If
	End Sub

	Private Sub cbTurno_Click() Handles cbTurno.Click
		If Not (lfLoading) Then
      Call CRTBAR1.CR_SetBarra("2021102")
		End If
	End Sub

	Private Sub chkHabilitado_Click() Handles chkHabilitado.Click

		' The caption is set from the checked state after the click, so a checked box reads
		' "Desabilitado" and an unchecked one "Habilitado".
		If chkHabilitado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
			chkHabilitado.Caption = "Desabilitado"
		Else
			chkHabilitado.Caption = "Habilitado"
		End If

  End Sub
#End Region
End Class
