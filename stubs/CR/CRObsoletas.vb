' Stand-in for CRObsoletas (maker's library of older helpers): grid clearing and outline, the
' company and branch combos, the instructor rating name.
Imports BD = CRStubs.BD

Namespace CRObsoletas

    Public Module CRObsoletasGlobal

        ' Leaves a grid with its fixed rows and one empty row.
        Public Sub CR_sLimpaGrid(Grade As Object)
            Grade.Rows = CInt(Grade.FixedRows) + 1
            For c As Integer = 0 To CInt(Grade.Cols) - 1
                Grade.TextMatrix(CInt(Grade.FixedRows), c) = ""
            Next
        End Sub

        ' Draws a sunken border round a grid on its form (called from Form_Paint).
        Public Sub CR_sOutline(Grade As Control, Formulario As Form)
            Using g As Graphics = Formulario.CreateGraphics()
                Dim r As Rectangle = Grade.Bounds
                r.Inflate(2, 2)
                ControlPaint.DrawBorder3D(g, r, Border3DStyle.Sunken)
            End Using
        End Sub

        ' Selects the branch of a branch combo (item data or the number the item starts with).
        Public Sub CR_sSetCbFilial(NroFilial As Integer, Combo As Object)
            For i As Integer = 0 To CInt(Combo.ListCount) - 1
                If CInt(Combo.ItemData(i)) = NroFilial OrElse Val(CStr(Combo.List(i))) = NroFilial Then
                    Combo.ListIndex = i
                    Exit Sub
                End If
            Next
            Combo.ListIndex = -1
        End Sub

        ' Companies of the user as "code - name" (all at level 0, else those of the branches of
        ' the user's profiles), the current one selected.
        Private Sub CarregaEmpresas(Controle As Object, UsrNome As String, UsrNivel As Integer, CodEmpresa As String, bSeleciona As Boolean)
            Dim rs As ADODB.Recordset
            If UsrNivel = 0 Then
                rs = BD.Consulta("SELECT empCodEmpresa, empRazaoSocial FROM EMPRESA ORDER BY empCodEmpresa")
            Else
                rs = BD.Consulta("SELECT empCodEmpresa, empRazaoSocial FROM EMPRESA WHERE empCodEmpresa IN (SELECT F.CodEmpresa FROM SIS_PERFIL_FILIAL F, " &
                                 "SIS_USUARIO_PERFIL U WHERE U.CodUsuario = ? AND F.CodPerfil = U.CodPerfil) ORDER BY empCodEmpresa", UCase(UsrNome))
            End If
            Controle.Clear()
            Do While Not rs.EOF
                Dim sCod As String = BD.Campo(rs, "empCodEmpresa").Trim()
                Controle.AddItem(sCod & " - " & BD.Campo(rs, "empRazaoSocial").Trim())
                If bSeleciona AndAlso sCod = Trim(CodEmpresa) Then Controle.ListIndex = Controle.NewIndex
                rs.MoveNext()
            Loop
            rs.Close()
        End Sub

        Public Sub CR_sCarregaEmpresas(Combo As Object, UsrNome As Object, UsrNivel As Object, CodEmpresa As Object)
            CarregaEmpresas(Combo, CStr(UsrNome), CInt(UsrNivel), CStr(CodEmpresa), True)
        End Sub

        ' Lists the user's companies with the current one (CodEmpresa) selected.
        Public Sub CR_sCarregaEmpresasLstBox(Lista As Object, UsrNome As Object, UsrNivel As Object, CodEmpresa As Object)
            CarregaEmpresas(Lista, CStr(UsrNome), CInt(UsrNivel), CStr(CodEmpresa), False)
            For i As Integer = 0 To CInt(Lista.ListCount) - 1
                If CStr(Lista.List(i)).StartsWith(Trim(CStr(CodEmpresa)) & " - ") Then Lista.Selected(i) = True
            Next
        End Sub

        ' Selects the item of a company combo whose code is CodEmpresa.
        Public Sub CR_sSetCbEmpresa(CodEmpresa As String, Combo As Object)
            For i As Integer = 0 To CInt(Combo.ListCount) - 1
                Dim s As String = CStr(Combo.List(i))
                Dim p As Integer = s.IndexOf("-"c)
                If p > 0 AndAlso s.Substring(0, p).Trim() = Trim(CodEmpresa) Then
                    Combo.ListIndex = i
                    Exit Sub
                End If
            Next
            Combo.ListIndex = -1
        End Sub

        ' Name of an instructor rating (TRN_CONCEITO).
        Public Function CR_TRN_fGetConceito(CodConceito As Object, Categoria As Integer) As String
            Return BD.Texto("SELECT conDenominacao FROM TRN_CONCEITO WHERE conCodConceito = ? AND conCategoria = ?", Trim(CStr(If(CodConceito, ""))), Categoria)
        End Function

    End Module

End Namespace
