' Fills in the shared pick list PL1 for whichever lookup button was clicked, then opens it. Every
' click gives the list the login session's database class and connection and the button index. The
' Select then sets the title and the table, and for code lists also the code and name columns and
' the two ORDER BY clauses. The filters for branches, doctors and processes are built into the SQL
' text from the typed company code or from session values.
Imports VBLibrary
Imports VBRotinasAuxiliares
Imports CADVSDTB
Imports CRSql80
Imports CRLib80
Imports CRPLst80

Partial Friend Class f76HistoricoAfastEditaNv
    Inherits VB6Form

    Public WithEvents txCodEmpresa As VBLibrary.VB6TextBox
    Public WithEvents PL1 As CRPLst80.PL

    Private Sub cmdPLst1_Click(ByRef Index As Short)
        Dim var_sql As String

        ' The connection details are read from the login session on each click, so the list
        ' queries the session's current database.
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao

        PL1.Indice = Index
        ' Default type: cases 1 to 4, 7 and 10 keep it and set only the table and title, while the
        ' other cases switch to code lists with explicit columns.
        PL1.Tipo = crEnumTipoPickList.crPListSQL

        ' Nothing here clears earlier settings, so an index outside 0 to 11, or a case that sets
        ' fewer properties, leaves values from a previous click on PL1 in place.
        Select Case Index

            Case 0 'Tipo de Afastamento
                PL1.Tipo = crEnumTipoPickList.crPListCodigo
                PL1.Titulo = "Tipos de Afastamento"
                PL1.Campo1 = "tafTipoAfastamento"
                PL1.Campo2 = "tafDenominacao"
                PL1.Sql = "TIPO_AFASTAMENTO"
                PL1.SqlOrdCod = "ORDER BY tafTipoAfastamento ASC"
                PL1.SqlOrdAlfa = "ORDER BY tafDenominacao ASC"
            Case 1 'Motivo de Afastamento
                PL1.Sql = "MOTAFAST"
                PL1.Titulo = "Motivo Afastamento"
            ' Indexes 2 and 4 open the same list.
            Case 2, 4 'Código do Afastamento
                PL1.Sql = "AFAREMAG"
                PL1.Titulo = "Cód. Afastamento GFIP    "
            Case 3 'Código Afastamento RAIS
                PL1.Sql = "AFARAIS"
                PL1.Titulo = "Cód. Afastamento RAIS"

            Case 5 'Cadastro de Empresas
                PL1.Tipo = crEnumTipoPickList.crPListCodigo
                PL1.Titulo = "Empresas"
                PL1.Campo1 = "empCodEmpresa"
                PL1.Campo2 = "empRazaoSocial"
                PL1.Sql = "EMPRESA"
                PL1.SqlOrdCod = "ORDER BY empCodEmpresa ASC"
                PL1.SqlOrdAlfa = "ORDER BY empRazaoSocial ASC"

            Case 6 'Cadastro de Filiais
                PL1.Tipo = crEnumTipoPickList.crPListCodigo
                PL1.Titulo = "Filiais"
                PL1.Campo1 = "filNroFilial"
                PL1.Campo2 = "filNomeFilial"
                ' Apostrophes in the typed company code are doubled so the value stays one SQL
                ' literal, e.g. O'X becomes 'O''X'. Only branches whose filHabilitado is null or 0
                ' are listed.
                var_sql = "FILIAL WHERE filCodEmpresa='" & Replace(txCodEmpresa.Text, "'", "''") & "' AND (filHabilitado Is Null OR filHabilitado = 0)"
                PL1.Sql = var_sql
                PL1.SqlOrdCod = "ORDER BY filNroFilial ASC"
                PL1.SqlOrdAlfa = "ORDER BY filNomeFilial ASC"

            Case 7 'Local de Encaminhamento
                PL1.Tipo = crEnumTipoPickList.crPListSQL
                PL1.Titulo = "Encaminhamento"
                PL1.Sql = "ENCAMNTO"

            Case 8 'Médicos
                PL1.Tipo = crEnumTipoPickList.crPListCodigo
                PL1.Titulo = "Médicos"
                PL1.Campo1 = "smdNroCRM"
                PL1.Campo2 = "smdNomeMedico"
                PL1.Sql = "SAU_MEDICO WHERE smdCodEmpresa = '" & Replace(CR77Lib.P_EmpExMed, "'", "''") & "'"
                PL1.SqlOrdCod = "ORDER BY smdNroCRM ASC"
                PL1.SqlOrdAlfa = "ORDER BY smdNomeMedico ASC"
            Case 9 ' Tipos de Afastamentos
                PL1.Tipo = crEnumTipoPickList.crPListCodigo
                PL1.Titulo = "Tipos de Afastamento"
                PL1.Campo1 = "tafTipoAfastamento"
                PL1.Campo2 = "tafDenominacao"
                PL1.Sql = "TIPO_AFASTAMENTO"
                PL1.SqlOrdCod = "ORDER BY tafTipoAfastamento ASC"
                PL1.SqlOrdAlfa = "ORDER BY tafDenominacao ASC"

            Case 10 'Tipos de Motivo de Movimento
                PL1.Sql = "TPMOTMOV"
                PL1.Titulo = "Tipos de Motivo de Movimento"

            Case 11
                PL1.Tipo = crEnumTipoPickList.crPListCodigo
                PL1.Titulo = "Processos"
                PL1.Campo1 = "eprTpProcesso"
                PL1.Campo2 = "eprNrProcesso"
                PL1.TituloCol1 = "Tipo"
                PL1.TituloCol2 = "Nro Processo"
                ' Unlike the branch filter, this one also drops rows whose eprHabilitado is null,
                ' since NULL <> 1 is not true in SQL.
                PL1.Sql = "ESO_PROCESSO_ESOCIAL WHERE eprCodEmpresa='" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "' AND eprHabilitado <> 1 "
                PL1.SqlOrdCod = "ORDER BY eprNrProcesso ASC"
                PL1.SqlOrdAlfa = "ORDER BY eprNrProcesso ASC"

        End Select

        ' Called after the Select, so the list opens with this index's settings.
        PL1.Ativa()

    End Sub

End Class
