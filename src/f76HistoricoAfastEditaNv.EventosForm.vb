' Edits or adds one entry in a person's absence and accident history. Form_Load sets the form up
' by mode: with P_ModoOperacao at 0 it reads the stored record through oHstAfa and the P_haf
' values the opener filled; otherwise it starts a blank entry from P_cslTipoAfast and
' P_cslDataAfast. The absence type code decides which fields are shown, enabled or cleared, and
' HSIS.CustomID switches on extra frames. Form_QueryUnload and Form_Unload share lfCancela, so
' only a close that keeps it at 0 copies the fields back into the P_haf values. fDataMsk and
' fOpcao turn masked dates and option groups into the stored form, and the double-click handlers
' let a user clear a choice.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports CR77Lib
Imports CRCadPes80
Imports CRCustom80

Partial Class f76HistoricoAfastEditaNv
    Inherits VB6Form

#Region "Controles Designer"
	''' <summary>
	''' Shown only when HSIS.CustomID is CST0132; Form_Load also shortens txObservacao to make room
	''' for it.
	''' </summary>
	Public WithEvents frmProtocolo As VBLibrary.VB6Frame
	Public WithEvents txtNroProtocolo As VBLibrary.VB6TextBox
	''' <summary>
	''' Enabled only while the first CID-pending option is chosen; the click and double-click
	''' handlers clear and disable it otherwise.
	''' </summary>
	Public WithEvents txeCidPendData As VBLibrary.VB6MaskEdBox
	Public WithEvents txNumeroDocumento As VBLibrary.VB6TextBox
	''' <summary>
	''' Hidden by default and shown only when HSIS.CustomID is CST0066.
	''' </summary>
	Public WithEvents Frame10 As VBLibrary.VB6Frame
	Public WithEvents txtNomeMedico As VBLibrary.VB6TextBox
	Public WithEvents txtNroCRM As VBLibrary.VB6TextBox
	Public WithEvents txtNomeClinica As VBLibrary.VB6TextBox
	''' <summary>
	''' Enabled only for absence types 02, 03 and 08; for any other type its three options are
	''' cleared, so Form_Unload stores 0.
	''' </summary>
	Public WithEvents frESTpAcidenteTransito As VBLibrary.VB6Frame
	''' <summary>
	''' Visible only for absence type 04, together with txeDataParto and lblDataParto.
	''' </summary>
	Public WithEvents frDataParto As VBLibrary.VB6Frame
	Public WithEvents txeDataParto As VBLibrary.VB6MaskEdBox
	Public WithEvents lblDataParto As VBLibrary.VB6Label
	''' <summary>
	''' Shown, with txCodCID and lblCodCID, only when HSIS.CustomID is CST0080.
	''' </summary>
	Public WithEvents frCodCID As VBLibrary.VB6Frame
	Public WithEvents txCodCID As VBLibrary.VB6TextBox
	Public WithEvents lblCodCID As VBLibrary.VB6Label
	Public WithEvents txNroRegistro As VBLibrary.VB6TextBox
	Public WithEvents txNroMatric As VBLibrary.VB6TextBox
	Public WithEvents txNroFilial As VBLibrary.VB6TextBox
	Public WithEvents txMotivo As VBLibrary.VB6TextBox
	Public WithEvents txCodEncam As VBLibrary.VB6TextBox
	''' <summary>
	''' The hour and minute boxes are shown only for type codes that compare at or above "50" as
	''' strings.
	''' </summary>
	Public WithEvents txHorasAfastamento As VBLibrary.VB6TextBox
	Public WithEvents txMinutosAfastamento As VBLibrary.VB6TextBox
	Public WithEvents txeDataEntregaAtestado As VBLibrary.VB6MaskEdBox
	Public WithEvents lblMotivo As VBLibrary.VB6Label
	Public WithEvents lblEncaminhamento As VBLibrary.VB6Label
	Public WithEvents lblHorasAfastamento As VBLibrary.VB6Label
	Public WithEvents lblMinutosAfastamento As VBLibrary.VB6Label
	Public WithEvents txeDataFimEstabil As VBLibrary.VB6MaskEdBox
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents txRetREMAG As VBLibrary.VB6TextBox
	Public WithEvents txeDataRetorno As VBLibrary.VB6MaskEdBox
	Public WithEvents txRais As VBLibrary.VB6TextBox
	Public WithEvents txREMAG As VBLibrary.VB6TextBox
#End Region

    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)
        Dim sPar As String
        Dim iRet As Short
        sPar = ""

        CR_s76CenterForm(Me)
        Icon = FMDI.Icon

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0001100")

        ' Reads a general parameter into sPar. Only the value "2" gives iTipoLicMat 2; anything
        ' else, including blank, gives 1. This later picks the text of lblPerLicMat for type 04.
        iRet = oFAD.CR_fGetParamGEF(0, "", 0, 16, sPar)

        If Trim(sPar) = "2" Then
            iTipoLicMat = 2
        Else
            iTipoLicMat = 1
        End If

        lblPerLicMat.Caption = ""
        lblTipoMovimento.Caption = ""

        ' The help context set here replaces the one set by setaHelpContextID above: module 7 gets
        ' one id and every other module gets the other.
        If HSIS.NroModulo = 7 Then
            HelpContextID = 70208100
        Else
            HelpContextID = 40201100
        End If

        ' oHstAfa must point at the session's database before the edit branch calls MontaSet.
        oHstAfa.BD = HSIS.BDConexao
        oHstAfa.TipoBanco = HSIS.BDClasse

        ' Each optional frame starts hidden and the Select below shows at most one of them, so a
        ' customer ID not listed keeps them all hidden.
        lblCodCID.Visible = False
        txCodCID.Visible = False
        frCodCID.Visible = False

        frmProtocolo.Visible = False

        txObservacao.Height = 1395

        Frame10.Visible = False

        Select Case HSIS.CustomID

            Case "CST0066"
                Frame10.Visible = True

            Case "CST0080"

                lblCodCID.Visible = True
                txCodCID.Visible = True
                frCodCID.Visible = True

            Case "CST0132"

                frmProtocolo.Visible = True
                ' The observation box is cut from 1395 to 735 so it fits beside the protocol
                ' frame.
                txObservacao.Height = 735

        End Select

        ' A return above 0 means no CNPJ mask could be fetched. Load then ends here, before either
        ' mode fills the fields and before lfCancela is reset at the end of the method.
        If oModObj.CR_fGetMascEdicao(4, "global", CgcMask, CgcFormat) > 0 Then
            oErr.CR_Msg(30, 64, "Crítica")
            Exit Sub
        End If

        ' The same CNPJ mask goes on all three eSocial CNPJ boxes.
        txeESCessaoCNPJCessionario.Mask = CgcMask
        txeESMSindCNPJSindicato.Mask = CgcMask
        txeESMECnpjMandElet.Mask = CgcMask

        If HSIS.CustomID = "CST0139" Then
            fraDocumento.Visible = True
        End If


        ' Mode 0 edits an existing record, and any other value adds a new one.
        If P_ModoOperacao = 0 Then

            With oHstAfa

                ' The person, start date and absence type are the lookup keys. MontaSet fills the
                ' object, and Retorno 0 means a record was found.
                .CodPessoa = P_hafCodPessoa
                .DataInicioAfast = CStr(P_hafData)
                .TipoAfastamento = P_hafCodStr1
                .TotalSet = False
                .MontaSet()

                If .Retorno = 0 Then

                    ' The observation shown in txObservacao is rebuilt by joining the main
                    ' observation with the four eSocial observation parts. If the record is not
                    ' found, P_hafCmpStr1 keeps whatever the opener left in it.
                    P_hafCmpStr1 = oHstAfa.Observacao & oHstAfa.ESEstObservacao1 & oHstAfa.ESEstObservacao2 & oHstAfa.ESEstObservacao3 & oHstAfa.ESEstObservacao4
                    txtNroCRM.Text = oHstAfa.NroCRM
                    txtNomeMedico.Text = oHstAfa.NomeMedico
                    txtNomeClinica.Text = oHstAfa.NomeClinica

                    ' Stored codes 1 to 3 select options 0 to 2, and any other value leaves the
                    ' group empty. fOpcao reverses this on unload, for example option 2 chosen is
                    ' saved as 3.
                    If .ESTpAcidenteTransito = 1 Then
                        opESTpAcidenteTransito(0).Value = True
                    ElseIf .ESTpAcidenteTransito = 2 Then
                        opESTpAcidenteTransito(1).Value = True
                    ElseIf .ESTpAcidenteTransito = 3 Then
                        opESTpAcidenteTransito(2).Value = True
                    Else
                        opESTpAcidenteTransito(0).Value = False
                        opESTpAcidenteTransito(1).Value = False
                        opESTpAcidenteTransito(2).Value = False
                    End If

                    ' A blank stored CNPJ is not written, so the box keeps its empty mask.
                    If Trim(.ESCessaoCNPJCessionario) <> "" Then
                        txeESCessaoCNPJCessionario.Text = .ESCessaoCNPJCessionario
                    End If

                    If .ESCessaoRespRemun = 1 Then
                        opESCessaoRespRemun(0).Value = True
                    ElseIf .ESCessaoRespRemun = 2 Then
                        opESCessaoRespRemun(1).Value = True
                    Else
                        opESCessaoRespRemun(0).Value = False
                        opESCessaoRespRemun(1).Value = False
                    End If

                    If Trim(.ESMSindCNPJSindicato) <> "" Then
                        txeESMSindCNPJSindicato.Text = .ESMSindCNPJSindicato
                    End If

                    If .ESMSindInfoOnus = 1 Then
                        opESMSindInfoOnus(0).Value = True
                    ElseIf .ESMSindInfoOnus = 2 Then
                        opESMSindInfoOnus(1).Value = True
                    ElseIf .ESMSindInfoOnus = 3 Then
                        opESMSindInfoOnus(2).Value = True
                    Else
                        opESMSindInfoOnus(0).Value = False
                        opESMSindInfoOnus(1).Value = False
                        opESMSindInfoOnus(2).Value = False
                    End If

                    If Trim(.ESMEcnpjMandElet) <> "" Then
                        txeESMECnpjMandElet.Text = .ESMEcnpjMandElet
                    End If

                    If .ESMEindRemunCargo = 1 Then
                        opESMEIndRemunCargo(0).Value = True
                    ElseIf .ESMEindRemunCargo = 2 Then
                        opESMEIndRemunCargo(1).Value = True
                    Else
                        opESMEIndRemunCargo(0).Value = False
                        opESMEIndRemunCargo(1).Value = False
                    End If

                    txESCodMotivoAnterior.Text = .ESCodMotivoAnterior
                    ' The description of the previous reason is looked up from its code in the
                    ' MOTAFAES table.
                    lbESCodMotivoAnterior.Caption = oModObj.CR_fGetDescrCarac("MOTAFAES", txESCodMotivoAnterior.Text)
                    txeESDtAltMotivo.Text = .ESDtAltMotivo

                    If HSIS.CustomID = "CST0139" Then

                        ' CID pending: 0 leaves both options off, 1 picks the first option and
                        ' loads its date, and any other value picks the second option without a
                        ' date.
                        P_hafCidPendInd = .CidPendInd
                        P_hafCidPendData = .CidPendData

                        If P_hafCidPendInd = 0 Then
                            opCidPendInd(0).Value = False
                            opCidPendInd(1).Value = False
                        ElseIf P_hafCidPendInd = 1 Then
                            opCidPendInd(0).Value = True
                            txeCidPendData.Text = .CidPendData
                        Else
                            opCidPendInd(1).Value = True
                        End If

                    End If

                    If .ESOrigemAltMotivo = 1 Then
                        opAltMotivo(0).Value = True
                    ElseIf .ESOrigemAltMotivo = 2 Then
                        opAltMotivo(1).Value = True
                    ElseIf .ESOrigemAltMotivo = 3 Then
                        opAltMotivo(2).Value = True
                    Else
                        opAltMotivo(0).Value = False
                        opAltMotivo(1).Value = False
                        opAltMotivo(2).Value = False
                    End If

                    txProcesso.Text = .ESNroProcessoAlt
                    ' The stored eSocial flag is overridden to 0, and its frame disabled, when the
                    ' absence type itself is not marked for eSocial integration.
                    chkIntegraESocial.Value = CInt(.ESIntegraESocial)
                    If oModObj.CR_f77GetTipoAfastIntegrESocial(P_hafCodStr1) = 0 Then
                        frIntegraESocial.Enabled = False
                        chkIntegraESocial.Value = 0
                    Else
                        frIntegraESocial.Enabled = True
                    End If

                    chkESIndAfastMesmoMtv.Value = CInt(.ESIndAfastMesmoMtv)

                    chkAtestSCtrPatr.Value = CInt(.IndAlteracao)

                End If

            End With

            lblTitulo.Caption = "Edita Histórico Afastamentos/Acidentes"
            ' The type selector and start date are disabled because they are the keys MontaSet
            ' used to find this record.
            cmdPlst1(0).Enabled = False
            txeData.Enabled = False
            txTipoAfastamento.Text = P_hafCodStr1

            ' The birth date applies only to type 04, so for other types it is blanked as well as
            ' hidden, and Form_Unload then returns "" for it.
            If txTipoAfastamento.Text <> "04" Then
                lblDataParto.Visible = False
                txeDataParto.Text = ""
                txeDataParto.Visible = False
                frDataParto.Visible = False
            End If

            lblTpAfast.Caption = P_hafDenominacao
            txeData.Text = CStr(P_hafData)

            txeDataRetorno.Text = ""
            txeDataRetorno.Text = CStr(P_hafData1)

            txeDataFimEstabil.Text = CStr(P_hafDataFimEstabil)
            txeDataParto.Text = CStr(P_hafDataParto)
            txeDataEntregaAtestado.Text = CStr(P_hafDataEntregaAtestado)
            txHorasAfastamento.Text = P_hafHorasAfastamento
            txMinutosAfastamento.Text = P_hafMinutosAfastamento

            txCodEncam.Text = P_hafCodEncam
            lblEncaminhamento.Caption = P_hafDenomEncam

            ' This is a string comparison on the two-digit code: "07" hides and blanks the hour
            ' fields, while "52" leaves them as they are.
            If txTipoAfastamento.Text < "50" Then
                txHorasAfastamento.Visible = False
                txHorasAfastamento.Text = ""
                lblHorasAfastamento.Visible = False
                txMinutosAfastamento.Visible = False
                txMinutosAfastamento.Text = ""
                lblMinutosAfastamento.Visible = False
            End If

            ' The eSocial frames below follow the type code: 02, 03 or 08 enable traffic accident,
            ' 19 cession, 15 union mandate and 16 elective mandate. For any other type the frame
            ' is cleared and disabled, so no value loaded from the record is saved for a type that
            ' does not use it.
            If txTipoAfastamento.Text = "02" Or txTipoAfastamento.Text = "03" Or txTipoAfastamento.Text = "08" Then
                frESTpAcidenteTransito.Enabled = True
            Else
                opESTpAcidenteTransito(0).Value = False
                opESTpAcidenteTransito(1).Value = False
                opESTpAcidenteTransito(2).Value = False
                frESTpAcidenteTransito.Enabled = False
            End If

            If txTipoAfastamento.Text = "19" Then
                frESCessaoCNPJCessionario.Enabled = True
            Else
                txeESCessaoCNPJCessionario.Text = ""
                opESCessaoRespRemun(0).Value = False
                opESCessaoRespRemun(1).Value = False
                frESCessaoCNPJCessionario.Enabled = False
            End If

            If txTipoAfastamento.Text = "15" Then
                frESMSSindCNPJSindicato.Enabled = True
            Else
                txeESMSindCNPJSindicato.Text = ""
                opESMSindInfoOnus(0).Value = False
                opESMSindInfoOnus(1).Value = False
                opESMSindInfoOnus(2).Value = False
                frESMSSindCNPJSindicato.Enabled = False
            End If

            If txTipoAfastamento.Text = "16" Then
                frESMEMandElet.Enabled = True
            Else
                txeESMECnpjMandElet.Text = ""
                opESMEIndRemunCargo(0).Value = False
                opESMEIndRemunCargo(1).Value = False
                frESMEMandElet.Enabled = False
            End If

            txMotivo.Text = P_hafMotivoAfast
            lblMotivo.Caption = P_hafDenomMotAfast
            txREMAG.Text = P_hafREMAG
            txRais.Text = P_hafRAIS
            txRetREMAG.Text = P_hafRetREMAG
            txObservacao.Text = P_hafCmpStr1
            txCodEmpresa.Text = P_hafCmpStr2
            txNroFilial.Text = P_hafCmpInt1
            txNroMatric.Text = P_hafCmpLng1
            txNroRegistro.Text = P_hafCmpLng2

            txCodCID.Text = P_hafCodCID
            txtNroProtocolo.Text = P_hafNroProtocolo

            ' Document fields exist only for CST0139. The movement type description comes from the
            ' TPMOTMOV table.
            If HSIS.CustomID = "CST0139" Then
                txNumeroDocumento.Text = P_hafNroDocumento
                txTipoMovimento.Text = P_hafTipoMovimento
                lblTipoMovimento.Caption = oModObj.CR_fGetDescrCarac("TPMOTMOV", P_hafTipoMovimento)
                txeDataDocumento.Text = P_hafDataDocumento
                txeDataRetroativa.Text = P_hafDataRetroativaDocumento
                txtObservacaoDoc.Text = P_hafObservacaoDocumento
            End If

            ' The certificate check box is kept visible only for types 07 and 08.
            If txTipoAfastamento.Text <> "07" And txTipoAfastamento.Text <> "08" Then
                chkAtestSCtrPatr.Visible = False
            End If

        Else

            Dim sREMAG, sRais, sCodAux As String

            lblTitulo.Caption = "Inclui Histórico Afastamentos/Acidentes"
            cmdPlst1(0).Enabled = True
            txeData.Enabled = True
            txeDataRetorno.Enabled = True
            txTipoAfastamento.Text = ""
            txeData.Text = ""
            txeDataRetorno.Text = ""
            txeDataFimEstabil.Text = ""
            txeDataParto.Text = ""
            txeDataEntregaAtestado.Text = ""
            txHorasAfastamento.Text = ""
            txMinutosAfastamento.Text = ""

            txCodEncam.Text = ""
            lblEncaminhamento.Caption = ""

            txHorasAfastamento.Visible = False
            lblHorasAfastamento.Visible = False
            txMinutosAfastamento.Visible = False
            lblMinutosAfastamento.Visible = False
            txMotivo.Text = ""
            lblMotivo.Caption = ""
            txREMAG.Text = ""
            txRais.Text = ""
            txRetREMAG.Text = ""
            lblMotivo.Caption = ""
            ' A new entry takes the session's company, and the branch, external registration and
            ' register number the lookups return for the person.
            txCodEmpresa.Text = HSIS.CodEmpresa
            txNroFilial.Text = oModObj.CR_fGetFilialPessoa(P_hafCodPessoa)
            txNroMatric.Text = oModObj.CR_fGetMatrExterna(P_hafCodPessoa)
            txNroRegistro.Text = oModObj.CR_fGetNroRegistro(P_hafCodPessoa)
            lblDataParto.Visible = False
            txeDataParto.Text = ""
            txeDataParto.Visible = False
            frDataParto.Visible = False

            ' Type and date come from the values the opener set, and P_hafCodStr1 is updated to
            ' match.
            txTipoAfastamento.Text = P_cslTipoAfast
            txeData.Text = P_cslDataAfast
            P_hafCodStr1 = P_cslTipoAfast

            ' A return of -1 means the type code was not found, so the description stays blank.
            If CR_fGetTipoAfastam(txTipoAfastamento.Text, P_IA) = -1 Then
                lblTpAfast.Caption = ""
            Else
                lblTpAfast.Caption = Trim(P_IA.Denom)
            End If

            txCodCID.Text = ""
            txtNroCRM.Text = ""
            txtNomeMedico.Text = ""
            txtNomeClinica.Text = ""
            txNumeroDocumento.Text = ""
            txeDataDocumento.Text = ""
            txeDataRetroativa.Text = ""
            txtObservacaoDoc.Text = ""

            ' Type-driven defaults are applied only when the prefilled date is valid and a type is
            ' given; otherwise every optional field stays cleared and hidden as set above.
            If VB6Methods.IsDate6(txeData.FormattedText) And txTipoAfastamento.Text <> "" Then

                ' For a new entry the eSocial check box starts from the type's own integration
                ' flag, and the frame is locked when that flag is 0.
                chkIntegraESocial.Value = CInt(oModObj.CR_f77GetTipoAfastIntegrESocial(txTipoAfastamento.Text))
                If chkIntegraESocial.Value = 0 Then
                    frIntegraESocial.Enabled = False
                Else
                    frIntegraESocial.Enabled = True
                End If

                If txTipoAfastamento.Text <> "04" Then
                    lblDataParto.Visible = False
                    txeDataParto.Text = ""
                    txeDataParto.Visible = False
                    frDataParto.Visible = False
                    lblPerLicMat.Caption = ""
                Else
                    lblDataParto.Visible = True
                    txeDataParto.Visible = True
                    frDataParto.Visible = True
                    ' With iTipoLicMat 1 the label shows the 120-day leave, and with 2 the 180 +
                    ' 60 text.
                    If iTipoLicMat = 1 Then
                        lblPerLicMat.Caption = "Licença de 120 dias"
                    Else
                        lblPerLicMat.Caption = "Licença de 180 + 60 dias"
                    End If
                End If

                ' Fills the REMAG and RAIS codes for the chosen type.
                oModObj.CR_fGetCodLegalAfast(txTipoAfastamento.Text, sREMAG, sRais, sCodAux, 1)

                txREMAG.Text = sREMAG
                txRais.Text = sRais

                If txTipoAfastamento.Text = "02" Or txTipoAfastamento.Text = "03" Or txTipoAfastamento.Text = "08" Then
                    frESTpAcidenteTransito.Enabled = True
                Else
                    opESTpAcidenteTransito(0).Value = False
                    opESTpAcidenteTransito(1).Value = False
                    opESTpAcidenteTransito(2).Value = False
                    frESTpAcidenteTransito.Enabled = False
                End If

                If txTipoAfastamento.Text = "19" Then
                    frESCessaoCNPJCessionario.Enabled = True
                Else
                    txeESCessaoCNPJCessionario.Text = ""
                    opESCessaoRespRemun(0).Value = False
                    opESCessaoRespRemun(1).Value = False
                    frESCessaoCNPJCessionario.Enabled = False
                End If

                If txTipoAfastamento.Text = "15" Then
                    frESMSSindCNPJSindicato.Enabled = True
                Else
                    txeESMSindCNPJSindicato.Text = ""
                    opESMSindInfoOnus(0).Value = False
                    opESMSindInfoOnus(1).Value = False
                    opESMSindInfoOnus(2).Value = False
                    frESMSSindCNPJSindicato.Enabled = False
                End If

                If txTipoAfastamento.Text = "16" Then
                    frESMEMandElet.Enabled = True
                Else
                    txeESMECnpjMandElet.Text = ""
                    opESMEIndRemunCargo(0).Value = False
                    opESMEIndRemunCargo(1).Value = False
                    frESMEMandElet.Enabled = False
                End If

                ' Unlike the edit branch, this branch also shows the hour fields for codes at or
                ' above "50", since they were hidden above.
                If txTipoAfastamento.Text < "50" Then
                    txHorasAfastamento.Visible = False
                    txHorasAfastamento.Text = ""
                    lblHorasAfastamento.Visible = False
                    txMinutosAfastamento.Visible = False
                    txMinutosAfastamento.Text = ""
                    lblMinutosAfastamento.Visible = False
                Else
                    txHorasAfastamento.Visible = True
                    lblHorasAfastamento.Visible = True
                    txMinutosAfastamento.Visible = True
                    lblMinutosAfastamento.Visible = True
                End If

            End If

        End If

        ' Reached only when Load runs to the end. Form_Unload copies the fields out only while
        ' this stays 0.
        lfCancela = 0


    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload

        ' Any UnloadMode other than 1 marks the close as cancelled. Only mode 1 keeps the 0 set at
        ' the end of Form_Load.
        If UnloadMode <> 1 Then
            lfCancela = -1
        End If

    End Sub

    ' Hands the edited absence back to the opener through the P_haf values, which its SALVA
    ' writes when P_CodRetorno is set. Only a close through Salvar (lfCancela still 0) does so;
    ' Sair, Cancelar and the window's close box leave the P_haf values as they were.
    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload

        P_CodRetorno = If(lfCancela = 0, -1, 0)
        If lfCancela <> 0 Then Exit Sub

        P_hafCodStr1 = txTipoAfastamento.Text
        P_hafDenominacao = lblTpAfast.Caption
        P_hafData = txeData.FormattedText
        P_hafData1 = fDataMsk(txeDataRetorno)
        P_hafDataFimEstabil = fDataMsk(txeDataFimEstabil)
        P_hafDataParto = fDataMsk(txeDataParto)
        P_hafDataEntregaAtestado = fDataMsk(txeDataEntregaAtestado)
        ' Val of an empty box gives 0, so hour and minute fields blanked for types below "50"
        ' return 0.
        P_hafHorasAfastamento = Val(txHorasAfastamento.Text)
        P_hafMinutosAfastamento = Val(txMinutosAfastamento.Text)
        P_hafCodEncam = txCodEncam.Text
        P_hafDenomEncam = lblEncaminhamento.Caption
        P_hafMotivoAfast = txMotivo.Text
        P_hafDenomMotAfast = lblMotivo.Caption
        P_hafREMAG = txREMAG.Text
        P_hafRAIS = txRais.Text
        P_hafRetREMAG = txRetREMAG.Text
        P_hafCmpStr1 = txObservacao.Text
        P_hafCmpStr2 = txCodEmpresa.Text
        ' Numeric fields go through Val, so non-numeric text becomes 0 rather than raising an
        ' error.
        P_hafCmpInt1 = Val(txNroFilial.Text)
        P_hafCmpLng1 = Val(txNroMatric.Text)
        P_hafCmpLng2 = Val(txNroRegistro.Text)
        P_hafCodCID = txCodCID.Text
        P_hafNroProtocolo = txtNroProtocolo.Text
        P_hafNroCRM = txtNroCRM.Text
        P_hafNomeMedico = txtNomeMedico.Text
        P_hafNomeClinica = txtNomeClinica.Text

        ' eSocial fields: each option group is stored as the 1-based position of its chosen
        ' option, 0 when none is chosen, as Form_Load reads them back.
        P_hafESTpAcidenteTransito = fOpcao(opESTpAcidenteTransito, 3)
        ' ClipText returns only the typed characters without the mask literals, so the CNPJs are
        ' stored unformatted.
        P_hafESCessaoCNPJCessionario = txeESCessaoCNPJCessionario.ClipText
        P_hafESCessaoRespRemun = fOpcao(opESCessaoRespRemun, 2)
        P_hafESMSindCNPJSindicato = txeESMSindCNPJSindicato.ClipText
        P_hafESMSindInfoOnus = fOpcao(opESMSindInfoOnus, 3)
        P_hafESMECnpjMandElet = txeESMECnpjMandElet.ClipText
        P_hafESMEIndRemunCargo = fOpcao(opESMEIndRemunCargo, 2)
        P_hafESCodMotivoAnterior = txESCodMotivoAnterior.Text
        P_hafESDtAltMotivo = fDataMsk(txeESDtAltMotivo)
        P_hafOrigemAlt = fOpcao(opAltMotivo, 3)
        P_hafNroProcesso = txProcesso.Text
        P_hafESIntegraESocial = chkIntegraESocial.Value
        P_hafESIndAfastMesmoMtv = chkESIndAfastMesmoMtv.Value
        P_hafIndAlteracao = chkAtestSCtrPatr.Value

        If HSIS.CustomID = "CST0139" Then
            P_hafCidPendInd = fOpcao(opCidPendInd, 2)
            ' The pending date is kept only when the first option (value 1) is chosen, matching
            ' Form_Load, which reads the date back only for value 1.
            P_hafCidPendData = If(P_hafCidPendInd = 1, fDataMsk(txeCidPendData), "")
            P_hafNroDocumento = txNumeroDocumento.Text
            P_hafTipoMovimento = txTipoMovimento.Text
            P_hafDataDocumento = fDataMsk(txeDataDocumento)
            P_hafDataRetroativaDocumento = fDataMsk(txeDataRetroativa)
            P_hafObservacaoDocumento = txtObservacaoDoc.Text
        End If

    End Sub

    ' The date in a masked box, or "" when it holds none.
    Private Function fDataMsk(ByVal pCampo As VB6MaskEdBox) As String
        ' A blank or partly filled mask does not pass IsDate6, so it yields "" instead of the mask
        ' text.
        Return If(VB6Methods.IsDate6(pCampo.FormattedText), pCampo.FormattedText, "")
    End Function

    ' The 1-based position of the chosen option of a group, or 0 when none is chosen.
    Private Function fOpcao(ByVal pGrupo As VB6ControlArray(Of VB6OptionButton), ByVal pQtde As Short) As Short
        ' Only the first pQtde options are checked, and the first one set wins. For example, with
        ' index 1 chosen the result is 2.
        For i As Short = 0 To pQtde - 1
            If pGrupo(i).Value Then Return i + 1
        Next
        Return 0
    End Function

    Private Sub opAltMotivo_DblClick(ByRef Index As Short)
        ' Clicking an option cannot unset it, so a double-click clears it and returns the group to
        ' no choice, which fOpcao saves as 0.
        opAltMotivo(Index).Value = False
    End Sub

    Private Sub opCidPendInd_Click(ByRef Index As Short)

        ' The first option asks for a date and enables its box. The second clears and disables the
        ' box, so no stale date stays on screen.
        If Index = 0 Then
            txeCidPendData.Enabled = True
        Else
            txeCidPendData.Text = ""
            txeCidPendData.Enabled = False
        End If

    End Sub

    Private Sub opCidPendInd_DblClick(ByRef Index As Short)

        ' After the clicked option is cleared, the date box is emptied and disabled unless the
        ' first option is still chosen. For example, a double-click on option 0 clears both the
        ' option and the date.
        opCidPendInd(Index).Value = False
        If Not opCidPendInd(0).Value Then
            txeCidPendData.Text = ""
            txeCidPendData.Enabled = False
        End If

    End Sub

    Private Sub opESMSindInfoOnus_DblClick(ByRef Index As Short)
        ' Lets the user clear the union-onus choice, which Form_Unload then saves as 0.
        opESMSindInfoOnus(Index).Value = False
    End Sub

    Private Sub opESTpAcidenteTransito_DblClick(ByRef Index As Short)
        ' Lets the user clear the traffic-accident choice, which Form_Unload then saves as 0.
        opESTpAcidenteTransito(Index).Value = False
    End Sub
End Class
