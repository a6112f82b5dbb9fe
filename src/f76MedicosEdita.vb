' Lets an authorised user reset the password field and opens lookup lists for the record's fields.
' The password button checks the session user's level and, if that level is above zero, also
' checks a second login before it clears and enables txSenha. The HSIS.UsrNivel value is saved
' first and restored on both the normal and error paths. The picklist buttons set up PL1 from the
' button index and the HSIS connection, then call Ativa.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports cr77Lib
Imports VB = Microsoft.VisualBasic
Imports cr77LibLogin
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class f76MedicosEdita
    Inherits VBLibrary.VB6Form

    Dim lfCancela As Short          'Habilita o Cancela na Toolbar
    Dim lfModoEdicao As Short              ' 0 = Update , 1 = Insert
    Dim lfTbVz As Short                    'Controla os Logs
    Dim lfLoading As Short
    Dim llCodPess As Integer

    'A classe de acesso so popula o txsenha qdo for ediçao

    Public cmdPlist As VB6ControlArray(Of VB6CommandButton)
    Public optCond As VB6ControlArray(Of VB6OptionButton)

    ''' <summary>
    ''' Users at level 0 get the field straight away; everyone else needs a login from
    ''' CR_LoginInternoFlexivel whose CR_UserNivel is 0, otherwise message 461 is shown.
    ''' </summary>
    Private Sub cmdInclAltSenha_Click() Handles cmdInclAltSenha.Click


        On Error GoTo TrataErro

        Dim vLogin As CRLgnMgr80.CRPerfil
        Dim vSisNivel As Short

        vSisNivel = cr77LibLogin.HSIS.UsrNivel
        If cr77LibLogin.HSIS.UsrNivel > 0 Then

            With cr77LibLogin.oLogin
            End With
            vLogin = cr77LibLogin.oLogin.CR_LoginInternoFlexivel("")
            ' A Nothing login leaves txSenha as it was and shows no message.
            If (Not vLogin Is Nothing) Then
                If (vLogin.CR_UserNivel > 0) Then
                    Call oErr.CR_Msg(461, 16, "Processo")

                Else
                    Me.txSenha.Enabled = True
                    Me.txSenha.Text = ""
                    Me.txSenha.SetFocus()

                End If
            End If

        Else

            Me.txSenha.Enabled = True
            Me.txSenha.Text = ""
            Me.txSenha.SetFocus()

        End If

TrataErroContinue:
        cr77LibLogin.HSIS.UsrNivel = vSisNivel

        Exit Sub

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Manutenção Senha", 0)
        ' Resuming at TrataErroContinue makes the restore run after errors too.
        Resume TrataErroContinue

    End Sub


    Private Sub cmdPlist_Click(ByRef Index As Short)

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = cr77LibLogin.HSIS.BDClasse
        PL1.DBConexao = cr77LibLogin.HSIS.BDConexao

        PL1.Tipo = CRPLst80.crEnumTipoPickList.crIndefinido 'para evitar que o acesso fique preso em um picklist de lookup, qdo o usr nao vai em nenhum botao

        PL1.Indice = Index
        ' Index 1 opens NACIONAL, indexes 2 to 4 share ESTADO, and index 5 opens ESPMEDIC; any
        ' other index keeps crIndefinido and sets no Sql.
        Select Case Index
            Case 1
                'Nacionalidade
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crLookup
                PL1.Sql = "NACIONAL"
                PL1.Titulo = "Nacionalidades"

            Case 2, 3, 4
                'Estados
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crLookup
                PL1.Sql = "ESTADO"
                PL1.Titulo = "Estados"

            Case 5
                'Especificação Médica
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crLookup
                PL1.Sql = "ESPMEDIC"
                PL1.Titulo = "Especialização Médica"

            Case Else


        End Select

        ' Called for every index, unmatched ones included; the hourglass pointer is not reset
        ' here.
        PL1.Ativa()

    End Sub

End Class
