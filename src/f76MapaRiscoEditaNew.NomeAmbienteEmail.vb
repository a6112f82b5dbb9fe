Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports CR77Lib
Imports CR77LibLogin

Partial Friend Class f76MapaRiscoEditaNew
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' These business objects are created with the form and live as long as it does.
    ''' </summary>
    Private oSauMpRsc As New o76SauMapaRiscoNew
    Private oSauLtCrg As New o76SauLotacCargo

    Private oSauRsc As New oSauCadRiscoNew
    Private lfloadingMsk(1) As Short

    Private oEquip As New oSauMpRsEqp
    Private oExame As New oSauMpRsExm

    Dim oGSELotVinc As New o77GSELotacaoVinc
    Dim oGSECrgVinc As New o77GSECargoVinc
    Dim oGSELot As New o77GSELotacao
    Dim oGSECrg As New o77GSECargo

    Dim oGHELotacaoCargo As New o77GHELotacaoCargo

    'String de pesquisa dos QuadroGSE
    'UPGRADE_WARNING: Declaração de uma variável de longitude zero pode causar problemas. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="16447BE4-663D-475A-B240-8AD7CBA7886F"'
    Dim sGSELotacao As String = ""
    'UPGRADE_WARNING: Declaração de uma variável de longitude zero pode causar problemas. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="16447BE4-663D-475A-B240-8AD7CBA7886F"'
    Dim sGSECargo As String = ""
    'UPGRADE_WARNING: Declaração de uma variável de longitude zero pode causar problemas. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="16447BE4-663D-475A-B240-8AD7CBA7886F"'
    Dim sBkGSELotacao As String = ""
    'UPGRADE_WARNING: Declaração de uma variável de longitude zero pode causar problemas. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="16447BE4-663D-475A-B240-8AD7CBA7886F"'
    Dim sBkGSECargo As String = ""
    'UPGRADE_WARNING: Declaração de uma variável de longitude zero pode causar problemas. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="16447BE4-663D-475A-B240-8AD7CBA7886F"'
    Dim sDesBkGSELotacao As String = ""
    'UPGRADE_WARNING: Declaração de uma variável de longitude zero pode causar problemas. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="16447BE4-663D-475A-B240-8AD7CBA7886F"'
    Dim sDescBkGSECargo As String = ""

    'String de Pesquisa dos QuadroGSE
    'UPGRADE_WARNING: Declaração de uma variável de longitude zero pode causar problemas. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="16447BE4-663D-475A-B240-8AD7CBA7886F"'
    Dim sCodExameVinc As String = ""
    'UPGRADE_WARNING: Declaração de uma variável de longitude zero pode causar problemas. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="16447BE4-663D-475A-B240-8AD7CBA7886F"'
    Dim sCodFatorRisco As String = ""

    Dim oEmlCtrAvs As New o77EmlControleAviso

    'UPGRADE_WARNING: Declaração de uma variável de longitude zero pode causar problemas. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="16447BE4-663D-475A-B240-8AD7CBA7886F"'
    Dim CgcFormat As String = ""
    'UPGRADE_WARNING: Declaração de uma variável de longitude zero pode causar problemas. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="16447BE4-663D-475A-B240-8AD7CBA7886F"'
    Dim CgcMask As String = ""
    'UPGRADE_WARNING: Declaração de uma variável de longitude zero pode causar problemas. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="16447BE4-663D-475A-B240-8AD7CBA7886F"'
    Dim CeiMask As String = ""

    'UPGRADE_WARNING: Declaração de uma variável de longitude zero pode causar problemas. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="16447BE4-663D-475A-B240-8AD7CBA7886F"'
    Dim CEIFormat As String = ""
    'UPGRADE_WARNING: Declaração de uma variável de longitude zero pode causar problemas. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="16447BE4-663D-475A-B240-8AD7CBA7886F"'
    Dim CAEPFMask As String = ""
    'UPGRADE_WARNING: Declaração de uma variável de longitude zero pode causar problemas. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="16447BE4-663D-475A-B240-8AD7CBA7886F"'
    Dim CAEPFFormat As String = ""

    'Requerido pelo Windows Form Designer

    ''' <summary>
    ''' Fills txNomeAmbiente with the work-environment name already stored for the current company,
    ''' branch, lotação and cargo. If no record has a non-empty name, the text box keeps whatever it
    ''' held.
    ''' </summary>
    Private Sub BuscaNomeAmbiente()

        Dim sSql As String = ""
        'UPGRADE_WARNING: Novo valor variável de retorno da pesquisa Recordset tem um mapeamento padrão diferente do que era atribuído. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
        Dim oRs As ADODB.Recordset

        On Error GoTo Trata_Erro1

        sSql = "SELECT * FROM SAU_LOT_CARGO_RISCO"
        sSql = sSql & " WHERE "
        sSql = sSql & " slrCodEmpresa ='" & HSIS.CodEmpresa & "'"
        ' Choosing "TODAS" in cbFilial is matched against branch 0. Any other entry is read by
        ' Val, which keeps only the leading number, so "12 - Centro" becomes 12.
        If cbFilial.Text <> "TODAS" Then
            sSql = sSql & " AND slrNroFilial = " & Val(Trim(cbFilial.Text))
        Else
            sSql = sSql & " AND slrNroFilial = " & 0
        End If
        ' Single quotes are doubled so codes that contain a quote stay inside the SQL string
        ' literal.
        sSql = sSql & " AND slrCodLotacao ='" & Replace(txCodLotacao.Text, "'", "''") & "'"
        sSql = sSql & " AND slrCodCargo = '" & Replace(txCodCargo.Text, "'", "''") & "'"
        ' Newest records come first, so the loop below takes the most recently registered
        ' non-empty name.
        sSql = sSql & " ORDER BY slrDataRegistro DESC"

        'UPGRADE_WARNING: Novo valor variável de retorno da pesquisa Recordset tem um mapeamento padrão diferente do que era atribuído. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
        oRs = HSIS.BDConexao.Execute(sSql, , 0)

        While Not oRs.EOF

            ' The DBNull test has to come first. AndAlso then skips the string comparison, which
            ' would fail on a DBNull value.
            If Not IsDBNull(oRs("slrGerNomeAmbiente").Value) AndAlso (oRs("slrGerNomeAmbiente").Value <> "") Then
                txNomeAmbiente.Text = "" & oRs("slrGerNomeAmbiente").Value
                ' Stop at the first usable name so older records cannot overwrite it.
                Exit While
            End If

            oRs.MoveNext()

        End While

Trata_Erro:

        ' If Execute failed, oRs was never assigned, so this guard avoids calling Close on
        ' Nothing.
        If Not oRs Is Nothing Then oRs.Close()
        'UPGRADE_NOTE: Object oRs may not be destroyed until it is garbage collected. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        oRs = Nothing

        ' The cursor is reset on both the normal path and the error path, because both pass
        ' through this label.
        MousePointer = 0
        Exit Sub

Trata_Erro1:

        Dim tmpErr As Short = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "BuscaNomeAmbiente")

        ' If the handler answers Ignore, execution goes on with the statement after the one that
        ' failed. Any other answer skips to cleanup.
        If tmpErr = vbIgnore Then
            Resume Next
        End If
        Resume Trata_Erro

    End Sub

    ''' <summary>
    ''' Writes the description to every SAU_LOT_CARGO_RISCO row with the same company, branch,
    ''' lotação and cargo, whatever risk the row holds. All those rows end up with the same text.
    ''' </summary>
    Private Sub PropagaDescrAmbiente()

        Dim sSql As String = ""
        'UPGRADE_WARNING: Novo valor variável de retorno da pesquisa Recordset tem um mapeamento padrão diferente do que era atribuído. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
        Dim oRs As ADODB.Recordset

        On Error GoTo Trata_Erro1

        sSql = "UPDATE SAU_LOT_CARGO_RISCO SET "

        ' The text is split into 24 slices of 250 characters, one per column. For example, 600
        ' characters fill columns 1 to 3 with 250, 250 and 100 characters. Mid returns an empty
        ' string past the end, so columns 4 to 24 are set to empty, which clears any longer text
        ' stored before. Characters after position 6000 are not stored.
        sSql = sSql & "slrGerDescrAmbiente1 ='" & oLib.CR_fCheckTexto(VB.Left(txDescrAmbiente.Text, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente2 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 251, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente3 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 501, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente4 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 751, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente5 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 1001, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente6 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 1251, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente7 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 1501, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente8 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 1751, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente9 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 2001, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente10 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 2251, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente11 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 2501, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente12 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 2751, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente13 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 3001, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente14 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 3251, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente15 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 3501, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente16 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 3751, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente17 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 4001, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente18 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 4251, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente19 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 4501, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente20 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 4751, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente21 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 5001, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente22 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 5251, 250)) & "',"
        sSql = sSql & "slrGerDescrAmbiente23 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 5501, 250)) & "',"
        ' The last column has no trailing comma because the WHERE clause comes next.
        sSql = sSql & "slrGerDescrAmbiente24 ='" & oLib.CR_fCheckTexto(VB.Mid(txDescrAmbiente.Text, 5751, 250)) & "'"

        sSql = sSql & " WHERE "
        sSql = sSql & " slrCodEmpresa ='" & HSIS.CodEmpresa & "'"

        ' These filter lines must stay the same as in BuscaNomeAmbiente and PropagaNomeAmbiente,
        ' so that all three routines work on the same set of rows.
        If cbFilial.Text <> "TODAS" Then
            sSql = sSql & " AND slrNroFilial = " & Val(Trim(cbFilial.Text))
        Else
            sSql = sSql & " AND slrNroFilial = " & 0
        End If

        sSql = sSql & " AND slrCodLotacao ='" & Replace(txCodLotacao.Text, "'", "''") & "'"
        sSql = sSql & " AND slrCodCargo = '" & Replace(txCodCargo.Text, "'", "''") & "'"

        HSIS.BDConexao.Execute(sSql, , -1)

Trata_Erro:

        ' oRs is never assigned in this routine, so this guard keeps the shared cleanup from
        ' failing.
        If Not oRs Is Nothing Then oRs.Close()
        'UPGRADE_NOTE: Object oRs may not be destroyed until it is garbage collected. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        oRs = Nothing

        MousePointer = 0
        Exit Sub

Trata_Erro1:

        Dim tmpErr As Short = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "PropagaDescrAmbiente")

        If tmpErr = vbIgnore Then
            Resume Next
        End If
        Resume Trata_Erro

    End Sub

    ''' <summary>
    ''' Writes txNomeAmbiente to every row with the same company, branch, lotação and cargo, just as
    ''' PropagaDescrAmbiente does for the description.
    ''' </summary>
    Private Sub PropagaNomeAmbiente()

        Dim sSql As String = ""
        'UPGRADE_WARNING: Novo valor variável de retorno da pesquisa Recordset tem um mapeamento padrão diferente do que era atribuído. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
        Dim oRs As ADODB.Recordset

        On Error GoTo Trata_Erro1

        sSql = "UPDATE SAU_LOT_CARGO_RISCO SET "

        sSql = sSql & "slrGerNomeAmbiente ='" & oLib.CR_fCheckTexto(txNomeAmbiente.Text) & "'"

        sSql = sSql & " WHERE "
        sSql = sSql & " slrCodEmpresa ='" & HSIS.CodEmpresa & "'"

        If cbFilial.Text <> "TODAS" Then
            sSql = sSql & " AND slrNroFilial = " & Val(Trim(cbFilial.Text))
        Else
            sSql = sSql & " AND slrNroFilial = " & 0
        End If

        sSql = sSql & " AND slrCodLotacao ='" & Replace(txCodLotacao.Text, "'", "''") & "'"
        sSql = sSql & " AND slrCodCargo = '" & Replace(txCodCargo.Text, "'", "''") & "'"

        HSIS.BDConexao.Execute(sSql, , -1)

Trata_Erro:

        If Not oRs Is Nothing Then oRs.Close()
        'UPGRADE_NOTE: Object oRs may not be destroyed until it is garbage collected. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        oRs = Nothing

        MousePointer = 0
        Exit Sub

Trata_Erro1:

        Dim tmpErr As Short = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "PropagaNomeAmbiente")

        If tmpErr = vbIgnore Then
            Resume Next
        End If
        Resume Trata_Erro

    End Sub

    ''' <summary>
    ''' Records a notice that a risk map was added, then sends the e-mail only when the configured
    ''' module option names the logged-in user.
    ''' </summary>
    Private Sub sEnviaEmail()

        Dim sTmp As String = ""

        With oEmlCtrAvs

            .TipoAviso = 8
            .CodUsuario = HSIS.UsrNome
            .CodPessoa = 0

            ' The message is built from the O_SAU map fields and the label captions. The labels
            ' must already show the lotação, cargo and risk names before this runs, or the message
            ' will carry blank or stale names.
            .TextoMens = "Houve uma inclusão de um Mapa de Risco:"
            .TextoMens = .TextoMens & " Empresa: " & HSIS.CodEmpresa & " - " & HSIS.NomeEmpresa & " /"
            .TextoMens = .TextoMens & " Filial: " & O_SAU.S_mapNroFilial & " - " & oModObj.CR_fGetNomeFilial(O_SAU.S_mapNroFilial) & " /"
            .TextoMens = .TextoMens & " Lotação: " & O_SAU.S_mapCodLotacao & " - " & lblNomeLotacao.Caption & " /"
            .TextoMens = .TextoMens & " Cargo: " & O_SAU.S_mapCodCargo & " - " & lblNomeCargo.Caption & " /"
            .TextoMens = .TextoMens & " CodGrupoRisco: " & O_SAU.S_mapCodGrupoRisco & " /"
            .TextoMens = .TextoMens & " Risco: " & O_SAU.S_mapCodRisco & " - " & lblNomeRisco.Caption

            .Situacao = 0

            ' The notice is saved before the option is checked, so it is recorded even when no
            ' e-mail is sent.
            .Salva(1)

        End With

        ' sTmp is filled by the call. Only that output value is used here; the returned Short is
        ' ignored.
        Dim _tmp_0 As Short = (oFAD.CR_fGetOpcaoModulo(9, 25, sTmp))

        ' With no user configured, the routine ends here, after the notice has been saved.
        If Trim(sTmp) = "" Then Exit Sub

        ' The comparison is exact, with no trimming or case folding, so the stored value must
        ' match HSIS.UsrNome character for character.
        If sTmp = HSIS.UsrNome Then

            CR77Email.CR_s77EnviaEmail(Me, 0, 0, 9, True, "", "")

            CR_sExibeMsg(1, "")

            ' Lets the form process pending messages after the e-mail is sent and the message is
            ' shown.
            VB6Methods.DoEvents6()

        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' InitializeComponents runs InitializeComponent first, so the individual controls exist
        ' before the control arrays below refer to them.
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opAbrangLotacao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAbrangLotacao_001, opAbrangLotacao_000})
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_003, cmdPLst_006, cmdPLst_002, cmdPLst_001, cmdPLst_000, cmdPLst_004})
        opPotAcid = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opPotAcid_002, opPotAcid_001, opPotAcid_000})
        opGerCausaEstresse = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opGerCausaEstresse_000, opGerCausaEstresse_001})
        opGerCausaFadiga = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opGerCausaFadiga_001, opGerCausaFadiga_000})
        opGerNecessIntervencao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opGerNecessIntervencao_000, opGerNecessIntervencao_001})
        opGerNecessAfastamento = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opGerNecessAfastamento_001, opGerNecessAfastamento_000})
        opGerAvaliado = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opGerAvaliado_000, opGerAvaliado_001})
        optESTpInsc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optESTpInsc_001, optESTpInsc_000, optESTpInsc_002})
        opBioGravidade = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opBioGravidade_000, opBioGravidade_001, opBioGravidade_002})
        opRadTipo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opRadTipo_000, opRadTipo_001})
        opCalorDesc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opCalorDesc_001, opCalorDesc_000})
        opCalorAtiv = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opCalorAtiv_002, opCalorAtiv_001, opCalorAtiv_000})
        opRuidoImpacto = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opRuidoImpacto_001, opRuidoImpacto_000})
        opLocalAmbiente = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opLocalAmbiente_000, opLocalAmbiente_001})
        opGerExp = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opGerExp_000, opGerExp_001})
        opAbrangCargo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAbrangCargo_002, opAbrangCargo_001, opAbrangCargo_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
