' Handles user edits and Enter-key checks on the fields of a data-entry form. Every Change handler
' follows one rule: the event is ignored while lfLoading or lfTbVz is set. Otherwise lfModoEdicao
' becomes 2 unless it is 1, Save and Cancel are enabled, and the toolbar gets the pattern
' "0001100". Street-type and state code fields are looked up through oModObj.CR_fGetDescrCarac
' when Enter is pressed; an unknown code is reported through oErr.CR_Msg and focus returns to the
' field. The worked-hours field turns a typed period into a comma and formats its text on Enter
' and when it loses focus.
Imports VBLibrary

Partial Friend Class f76HistoricoAfastComplemento
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Field initializers such as this one run before the constructor body, so the object already
    ''' exists when InitializeComponents is called.
    ''' </summary>
    Private oHstADO As New oHistAcDoeOc

    ''' <summary>
    ''' These four strings start as empty strings rather than Nothing, so string operations on them
    ''' never meet Nothing before they are assigned.
    ''' </summary>
    Private Lotacformat As String = ""
    Private LotacMask As String = ""
    Private sCodLotac As String = ""
    Private lsUsrPrivInd As String = ""

    ''' <summary>
    ''' Declared with upper bound 1, so it holds two Short elements at indices 0 and 1, both
    ''' starting at 0.
    ''' </summary>
    Private lfloadingMsk(1) As Short

    ''' <summary>
    ''' Both objects are built when the form is constructed, so each form instance owns its own
    ''' pair.
    ''' </summary>
    Private oCadCAcidente As New o77CadCustoAcidente
    Private oCAcidente As New o77CustoAcidente

    Private CodMnIBGEmask As String = ""
    Private CodMnIBGEformat As String = ""

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor; the New field
    ''' initializers above have already run by the time InitializeComponents is called.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponents()
    End Sub

    ''' <summary>
    ''' Marks the form as edited when the user changes this field. Events raised while lfLoading or
    ''' lfTbVz is True are dropped, so code that sets either flag can fill the controls without
    ''' marking the record changed. When lfModoEdicao is 1 it stays 1 and nothing is enabled here.
    ''' Any other value becomes 2, and Save, Cancel and the toolbar state are switched on. The
    ''' handlers below repeat this body for each field.
    ''' </summary>
    Private Sub txCplTe1_Change() Handles txCplTe1.Change
        ' VB's Or evaluates both flags; either one being True is enough to skip the event.
        If lfLoading Or lfTbVz Then Exit Sub
        ' Example: lfModoEdicao 0 becomes 2. A value that is already 2 is assigned 2 again and the
        ' buttons are enabled again, with the same end state.
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            ' The pattern string is passed after the buttons are enabled. txEspAcidente_Change and
            ' txHrTrab_Change set it first instead and reach the same end state.
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txCplTe2_Change() Handles txCplTe2.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txDetalhamLocal_Change() Handles txDetalhamLocal.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txeCepTe1_Change() Handles txeCepTe1.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txeCepTe2_Change() Handles txeCepTe2.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txeCGCLocal_Change() Handles txeCGCLocal.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    ''' <summary>
    ''' This handler only marks the record edited. It does no lookup on the code, unlike the
    ''' street-type and state fields.
    ''' </summary>
    Private Sub txeCodMunicipio_Change() Handles txeCodMunicipio.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txeDataEmissaoCAT_Change() Handles txeDataEmissaoCAT.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txeDtObito_Change() Handles txeDtObito.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txeESCEP_Change() Handles txeESCEP.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txeESDtAtendimento_Change() Handles txeESDtAtendimento.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txeESDtCatOrigem_Change() Handles txeESDtCatOrigem.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txeESHrAtendimento_Change() Handles txeESHrAtendimento.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    ''' <summary>
    ''' Only marks the record edited; no check on the number's format is made in this handler.
    ''' </summary>
    Private Sub txeNrRegistradorCNPJ_Change() Handles txeNrRegistradorCNPJ.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txeNrRegistradorCPF_Change() Handles txeNrRegistradorCPF.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txESBairro_Change() Handles txESBairro.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txESCodCNES_Change() Handles txESCodCNES.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txESCodSitGeradora_Change() Handles txESCodSitGeradora.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txESComplemento_Change() Handles txESComplemento.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txESDescLesao_Change() Handles txESDescLesao.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txESDescLogradouro_Change() Handles txESDescLogradouro.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txESDiagProvavel_Change() Handles txESDiagProvavel.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txESDurTratamento_Change() Handles txESDurTratamento.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txnrESInscLocal_Change() Handles txnrESInscLocal.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txESNrCatOrigem_Change() Handles txESNrCatOrigem.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txESNrLogradouro_Change() Handles txESNrLogradouro.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txESObservacao_Change() Handles txESObservacao.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    ''' <summary>
    ''' Unlike its neighbours, this handler has no Handles clause, so this declaration alone does
    ''' not connect it to a control event. Its body is the shared edit-marking rule, with the
    ''' toolbar set before the buttons.
    ''' </summary>
    Private Sub txEspAcidente_Change()
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            CRTBAR1.CR_SetBarra("0001100")
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
        End If
    End Sub

    Private Sub txEspecifLocal_Change() Handles txEspecifLocal.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    ''' <summary>
    ''' Marks the record edited on every keystroke in the street-type code. This is independent of
    ''' the Enter-time lookup done in the KeyDown handler below.
    ''' </summary>
    Private Sub txESTestem1TpLogradouro_Change() Handles txESTestem1TpLogradouro.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    ''' <summary>
    ''' On Enter (KeyCode 13), normalizes the street-type code to two characters and looks it up in
    ''' TPLOGRAD through oModObj.CR_fGetDescrCarac. The description found goes into
    ''' txESTestem1DenLogradouro. Any other key, or a blank or all-space field, returns without a
    ''' lookup.
    ''' </summary>
    Private Sub txESTestem1TpLogradouro_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txESTestem1TpLogradouro.KeyDown

        Dim lsDescricao As String = ""

        If KeyCode <> 13 Then Exit Sub
        If Trim(txESTestem1TpLogradouro.Text) = "" Then Exit Sub

        ' Adds one leading zero and keeps the last two characters. "5" becomes "05", "12" stays
        ' "12" (from "012"), and "123" becomes "23". Spaces are not trimmed here, so " 5" becomes
        ' "0 5" and then " 5".
        txESTestem1TpLogradouro.Text = VB.Right("0" & txESTestem1TpLogradouro.Text, 2)
        lsDescricao = oModObj.CR_fGetDescrCarac("TPLOGRAD", txESTestem1TpLogradouro.Text)

        ' An empty description means the code was not found. Message 24 is shown with the caption
        ' Crítica, focus returns to the code field, and the description field keeps whatever it
        ' held before.
        If lsDescricao = "" Then
            oErr.CR_Msg(24, 64, "Crítica")
            txESTestem1TpLogradouro.SetFocus()
            Exit Sub
        End If

        txESTestem1DenLogradouro.Text = lsDescricao

    End Sub

    Private Sub txESTestem2TpLogradouro_Change() Handles txESTestem2TpLogradouro.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    ''' <summary>
    ''' Applies the same Enter-time lookup to the second street-type field and writes the
    ''' description into txESTestem2DenLogradouro.
    ''' </summary>
    Private Sub txESTestem2TpLogradouro_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txESTestem2TpLogradouro.KeyDown

        Dim lsDescricao As String = ""

        If KeyCode <> 13 Then Exit Sub
        If Trim(txESTestem2TpLogradouro.Text) = "" Then Exit Sub

        txESTestem2TpLogradouro.Text = VB.Right("0" & txESTestem2TpLogradouro.Text, 2)
        lsDescricao = oModObj.CR_fGetDescrCarac("TPLOGRAD", txESTestem2TpLogradouro.Text)

        If lsDescricao = "" Then
            oErr.CR_Msg(24, 64, "Crítica")
            txESTestem2TpLogradouro.SetFocus()
            Exit Sub
        End If

        txESTestem2DenLogradouro.Text = lsDescricao

    End Sub

    Private Sub txESTpLogradouro_Change() Handles txESTpLogradouro.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    ''' <summary>
    ''' Applies the same lookup to the main street-type field; a successful lookup fills
    ''' txESDenLogradouro.
    ''' </summary>
    Private Sub txESTpLogradouro_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txESTpLogradouro.KeyDown

        Dim lsDescricao As String = ""

        If KeyCode <> 13 Then Exit Sub
        If Trim(txESTpLogradouro.Text) = "" Then Exit Sub

        txESTpLogradouro.Text = VB.Right("0" & txESTpLogradouro.Text, 2)
        lsDescricao = oModObj.CR_fGetDescrCarac("TPLOGRAD", txESTpLogradouro.Text)

        If lsDescricao = "" Then
            ' Passes the same message arguments, 24 and 64, as the other street-type checks; the
            ' state checks further down pass 16 instead.
            oErr.CR_Msg(24, 64, "Crítica")
            txESTpLogradouro.SetFocus()
            Exit Sub
        End If

        txESDenLogradouro.Text = lsDescricao

    End Sub

    Private Sub txeTestem1CodMunicipio_Change() Handles txeTestem1CodMunicipio.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txeTestem2CodMunicipio_Change() Handles txeTestem2CodMunicipio.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txeUltDiaTrab_Change() Handles txeUltDiaTrab.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txGravidade_Change() Handles txGravidade.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    '18/11/2010 - Campo HORA TRABALHADA, no módulo Afastamento - Aba Acidente do Trabalho - Aba Detalhamento - Aba Doença ou Óbito
    Private Sub txHrTrab_Change() Handles txHrTrab.Change
        ' Applies the same edit-marking rule as the other fields, but sets the toolbar pattern
        ' before enabling the buttons.
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            CRTBAR1.CR_SetBarra("0001100")
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
        End If
    End Sub

    '18/11/2010 - Campo HORA TRABALHADA, no módulo Afastamento - Aba Acidente do Trabalho - Aba Detalhamento - Aba Doença ou Óbito
    Private Sub txHrTrab_KeyPress(ByRef KeyAscii As Short) Handles txHrTrab.KeyPress

        ' KeyAscii is ByRef, so replacing 46 (period) with 44 (comma) changes the character the
        ' text box receives. A typed period therefore enters the field as a comma.
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
        ' On Enter, text that VB6Methods.IsNumeric6 rejects is replaced by "0" before formatting.
        ' An invalid entry therefore ends up as a formatted zero instead of being kept.
        If KeyAscii = 13 Then
            If Not VB6Methods.IsNumeric6(txHrTrab.Text) Then
                txHrTrab.Text = CStr(0)
            End If
            ' The pattern asks for group separators and exactly two decimal places. For example,
            ' where comma is the decimal separator, 1234,5 is shown as 1.234,50.
            txHrTrab.Text = VB6Methods.Format6(txHrTrab.Text, "#,##0.00", 0, 0)
        End If

    End Sub

    '18/11/2010 - Campo HORA TRABALHADA, no módulo Afastamento - Aba Acidente do Trabalho - Aba Detalhamento - Aba Doença ou Óbito
    Private Sub txHrTrab_LostFocus() Handles txHrTrab.LostFocus

        ' Applies the same pattern when focus leaves the field. It skips the IsNumeric6 check that
        ' the Enter path does first, so non-numeric text is passed to Format6 as it stands.
        txHrTrab.Text = VB6Methods.Format6(txHrTrab.Text, "#,##0.00", 0, 0)

    End Sub

    Private Sub txLocAcid_Change() Handles txLocAcid.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txMunicLocal_Change() Handles txMunicLocal.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txMunicTe1_Change() Handles txMunicTe1.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txMunicTe2_Change() Handles txMunicTe2.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txNomeTe1_Change() Handles txNomeTe1.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txNomeTe2_Change() Handles txNomeTe2.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txNroCAT_Change() Handles txNroCAT.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txNroTe1_Change() Handles txNroTe1.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txNroTe2_Change() Handles txNroTe2.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txRuaTe1_Change() Handles txRuaTe1.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txRuaTe2_Change() Handles txRuaTe2.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txSitGeradora_Change() Handles txSitGeradora.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txTelTe1_Change() Handles txTelTe1.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txTelTe2_Change() Handles txTelTe2.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txtpESInscLocal_Change() Handles txtpESInscLocal.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    '16/05/2010 - Alterações para o módulo Cadastro de Doenças Profissionais, para permitir que sejam incluídas
    Private Sub txtTipoTexto_Change(ByRef Index As Short)
        ' Takes a control-array Index but never reads it, so every element is treated alike. Like
        ' txEspAcidente_Change, it has no Handles clause in its declaration.
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txUFLocal_Change() Handles txUFLocal.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    ''' <summary>
    ''' On Enter, uppercases the state code and checks it against the ESTADO table. The lookup
    ''' result is used only for validation; no description field is filled. A blank field exits
    ''' before any change.
    ''' </summary>
    Private Sub txUFLocal_KeyPress(ByRef KeyAscii As Short) Handles txUFLocal.KeyPress
        If KeyAscii = 13 Then

            If Trim(txUFLocal.Text) = "" Then Exit Sub

            ' The uppercased text stays in the field even when the code is rejected, so "ab"
            ' remains "AB".
            txUFLocal.Text = UCase(txUFLocal.Text)

            If oModObj.CR_fGetDescrCarac("ESTADO", txUFLocal.Text) = "" Then
                ' The second argument, 16, differs from the 64 used by the street-type checks.
                ' Focus returns to the field so the code can be corrected.
                oErr.CR_Msg(24, 16, "Crítica")
                txUFLocal.SetFocus()
            End If

        End If
    End Sub

    Private Sub txUFTe1_Change() Handles txUFTe1.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    ''' <summary>
    ''' Applies the same state check to txUFTe1: the code is uppercased in place, and focus stays on
    ''' the field when the code is rejected.
    ''' </summary>
    Private Sub txUFTe1_KeyPress(ByRef KeyAscii As Short) Handles txUFTe1.KeyPress
        If KeyAscii = 13 Then

            If Trim(txUFTe1.Text) = "" Then Exit Sub

            txUFTe1.Text = UCase(txUFTe1.Text)

            If oModObj.CR_fGetDescrCarac("ESTADO", txUFTe1.Text) = "" Then
                oErr.CR_Msg(24, 16, "Crítica")
                txUFTe1.SetFocus()
            End If

        End If

    End Sub

    Private Sub txUFTe2_Change() Handles txUFTe2.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    ''' <summary>
    ''' Applies the same Enter-time state check to txUFTe2.
    ''' </summary>
    Private Sub txUFTe2_KeyPress(ByRef KeyAscii As Short) Handles txUFTe2.KeyPress

        If KeyAscii = 13 Then

            If Trim(txUFTe2.Text) = "" Then Exit Sub

            txUFTe2.Text = UCase(txUFTe2.Text)

            If oModObj.CR_fGetDescrCarac("ESTADO", txUFTe2.Text) = "" Then
                oErr.CR_Msg(24, 16, "Crítica")
                txUFTe2.SetFocus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Last field using the shared edit-marking rule. A new editable field needs the same
    ''' lfLoading/lfTbVz guard so that filling the controls does not mark the record changed.
    ''' </summary>
    Private Sub txeHora_Change() Handles txeHora.Change
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

End Class
