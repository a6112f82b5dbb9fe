Imports CR77LibLogin
Imports Xunit

' P.P.P.: responsibles, the profile (generation, search, delete), its parts and its print.
Partial Public Class PcmsoPpraPppTests

    <Fact>
    Public Sub PppResponsavelIsSavedEditedShownWithItsNotesAndDeleted()
        Dim m = Sessao.MDI()
        ' Branch 2 is inserted so the branch combo has an entry at index 2 for the new
        ' responsible. It is deleted again at the end of the test.
        Sessao.Executa("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('001', 2, 'Filial 2', 0)")
        ' A company-wide row (branch 0) is seeded so the tree holds a node under "Empresa
        ' (Geral)". That row is deleted right after the check below.
        Sessao.Executa("INSERT INTO SAU_PERFIL_PROF_RESP (scrCodEmpresa, scrNroFilial, scrTipoResponsavel, scrDataInicio, scrNomeResponsavel) VALUES ('001', 0, 1, '2019-01-01', 'Eng. Geral')")
        m.mnuPPPOpc(0).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76PPPCadResp
        ' The first tree load runs inside the form's load, still guarded: the hidden tree is not
        ' given the focus, and the screen opens on the type option that is checked.
        Assert.Same(f.opResp(0), f.ActiveControl)
        ' A company-wide responsible (branch 0) sits under the "Empresa  (Geral)" node.
        Dim g = f.TWResp.Nodes.Cast(Of VBLibrary.VB6Node)().First(Function(x) (CStr(x.Tag) & "").StartsWith("%") AndAlso CStr(x.Tag).EndsWith("@0"))
        ' With ?. a node that has no parent yields Nothing, so the assert fails instead of
        ' throwing.
        Assert.Equal("Empresa  (Geral)", g.Parent?.Text)
        ' With branch 0 emptied, the count check further down proves the new save wrote nothing to
        ' branch 0.
        Sessao.Executa("DELETE FROM SAU_PERFIL_PROF_RESP WHERE scrCodEmpresa = '001' AND scrNroFilial = 0")
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        ' ListIndex 2 selects branch 2, the branch seeded above. Every later query on this
        ' responsible filters on scrNroFilial = 2.
        f.cbFilial.ListIndex = 2
        ' The date is typed as ddMMyyyy digits, so "01022020" is read as 2020-02-01, the
        ' scrDataInicio used in the query below.
        f.txeDataInicio.Text = "01022020"
        CRStubs.DialogAnswers.Shown.Clear()
        ' Only the branch and the start date are filled, so this save must be refused with the
        ' required-field criticism.
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Contains("Crítica: Campo obrigatório não informado ou com valor inválido!", CRStubs.DialogAnswers.Shown)
        f.txNomeResp.Text = "Eng. Paulo"
        f.txCRMCREA.Text = "CREA 2020"
        f.txUFCRM.Text = "SP"
        ' Option index 1 is stored as scrTpProfis 2, which is the "2" in the expected
        ' concatenation below.
        f.opTpProfis(1).Value = True
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' Edited right after it was saved: the row of branch 2 is updated.
        f.txNomeResp.Text = "Eng. Paulo Reis"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' CONCAT joins name, CREA, professional type and UF with spaces. The row is matched by the
        ' full key: branch 2, type 1 and the start date.
        Assert.Equal("Eng. Paulo Reis CREA 2020 2 SP", CStr(Sessao.Valor("SELECT CONCAT(scrNomeResponsavel, ' ', scrCRMCREA, ' ', scrTpProfis, ' ', scrUfOC) FROM SAU_PERFIL_PROF_RESP WHERE scrCodEmpresa = '001' AND scrNroFilial = 2 AND scrTipoResponsavel = 1 AND scrDataInicio = '2020-02-01'")))
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_PERFIL_PROF_RESP WHERE scrCodEmpresa = '001' AND scrNroFilial = 0")))
        ' Nodes whose Tag starts with "%" are responsibles. Only the new row should remain, so
        ' clicking the first one must load it back into the fields, as the next two asserts read.
        Dim n = f.TWResp.Nodes.Cast(Of VBLibrary.VB6Node)().First(Function(x) (CStr(x.Tag) & "").StartsWith("%"))
        f.TWResp.ClickNode(n)
        Assert.Equal("Eng. Paulo Reis", f.txNomeResp.Text)
        Assert.True(f.opTpProfis(1).Value)
        ' The notes screen's actions are registered before the button that opens it is clicked, so
        ' they can fill and save the screen while it is open.
        Sessao.AoAbrir(Of Saude.f77ObsRegAmb)(Sub(o)
                                                 o.txObs.Text = "Medições de ruído trimestrais"
                                                 o.CRTBAR1.CR_ClicaBotao(SALVA)
                                             End Sub)
        f.cmdObsRegAmb.PerformClick()
        ' The notes are keyed by company, branch 2 (the responsible's branch) and sequence 0.
        Assert.Equal("Medições de ruído trimestrais", CStr(Sessao.Valor("SELECT sraObs1 FROM SAU_REG_AMB_OBS WHERE sraCodEmpresa = '001' AND sraNroFilial = 2 AND sraNroSeql = 0")))
        ' The answer 6 is queued ahead of the delete. The count below then shows the branch 2 row
        ' gone.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_PERFIL_PROF_RESP WHERE scrCodEmpresa = '001' AND scrNroFilial = 2")))
        VBLibrary.VB6Methods.Unload6(f)
        ' The branch is removed, so later tests find the same branch list.
        Sessao.Executa("DELETE FROM FILIAL WHERE filCodEmpresa = '001' AND filNroFilial = 2")
    End Sub

    <Fact>
    Public Sub PppIsGeneratedForTheEmployeeFoundListedAndDeleted()
        Dim m = Sessao.MDI()
        m.mnuPPPOpc(1).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76PPPEdicao
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        ' Index 1 of the branch combo is branch 1, which the sppNroFilial check below expects.
        f.cbFilialE.ListIndex = 1
        ' Escolhe returns the index of the row whose first column equals "103". Finally resets
        ' AutoEscolha even if the click throws, so later pickers in other tests are not answered
        ' automatically.
        CRPLst80.PL.AutoEscolha = Escolhe("103")
        Try
            f.cmdPLst(2).PerformClick()
        Finally
            CRPLst80.PL.AutoEscolha = Nothing
        End Try
        Assert.Equal("Carla Mendes", f.lblNomeCol.Caption)
        ' After an employee is picked, the screen switches to the third option without being told
        ' to.
        Assert.True(f.optOpc(2).Value)
        f.txeData.Text = Today.ToString("ddMMyyyy")
        CRStubs.DialogAnswers.Shown.Clear()
        f.cmdSalva.PerformClick()
        ' The confirmation message reports how many profiles were generated. Exactly one is
        ' expected for the single employee.
        Assert.Contains("Geração PPP: 1 PPP gerado(s).", CRStubs.DialogAnswers.Shown)
        ' Person 3 is the employee of matrícula 103. The profile gets branch 1 and a start date
        ' taken from that person's data, which is then compared as a plain date.
        Assert.Equal("1 2010-09-13", CStr(Sessao.Valor("SELECT CONCAT(sppNroFilial, ' ', DATE(sppDataInicial)) FROM SAU_PERFIL_PROF WHERE sppCodEmpresa = '001' AND sppCodPessoa = 3")))
        f.SSTab1.Tab = 2
        ' The search is typed in lower case, so the match against "Carla Mendes" ignores case.
        f.txArgumento.Text = "carla"
        f.cmdBuscaNome.PerformClick()
        Assert.Equal("103 - Carla Mendes", f.LWMatr.Nodes("P3").Text)
        Assert.Equal(2, f.LWMatr.Nodes.Count)
        ' Clicking the employee's node enables the parts buttons and sets the shared O_SAU
        ' matrícula, which the asserts read back.
        f.LWMatr.ClickNode(f.LWMatr.Nodes("P3"))
        Assert.True(f.cmdCargosOcup.Enabled)
        Assert.Equal("103", CStr(Saude.O_SAU.O_sppMatricula))
        ' The answer 6 is queued so the delete that follows goes through. The count then shows
        ' person 3's profile gone.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_PERFIL_PROF WHERE sppCodEmpresa = '001' AND sppCodPessoa = 3")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ' The PPP of Bruno Lima (person 2, matrícula 102) issued today, found and opened on the PPP screen
    ' as a user does, for the screens of its parts.
    Private Shared Function AbrePPP() As Saude.f76PPPEdicao
        ' The profile of person 2 is inserted only when missing, so every parts test reuses one
        ' row. Its sppDataEmissao is CURDATE(), which makes it the PPP issued today.
        Dim m = Sessao.MDI()
        If Sessao.Valor("SELECT sppCodPessoa FROM SAU_PERFIL_PROF WHERE sppCodEmpresa = '001' AND sppCodPessoa = 2") Is Nothing Then
            HSIS.BDConexao.Execute("INSERT INTO SAU_PERFIL_PROF (sppCodEmpresa, sppCodPessoa, sppNroFilial, sppDataInicial, sppAno, sppDataEmissao) VALUES ('001', 2, 1, '2018-06-04', 2020, CURDATE())")
        End If
        m.mnuPPPOpc(1).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76PPPEdicao
        ' The node key is "P" plus the person code, so "P2" is Bruno Lima.
        f.LWMatr.ClickNode(f.LWMatr.Nodes("P2"))
        Return f
    End Function

    <Fact>
    Public Sub PppCargosAddsAJobWithItsDescriptionAndDeletesIt()
        Dim f = AbrePPP()
        Dim sDescr As String = ""
        ' The actions are nested: the list screen's action first registers the edit screen's
        ' action and then clicks INCLUI, which opens the edit screen. The list's values are copied
        ' into sDescr while the list is still open.
        Sessao.AoAbrir(Of Saude.f76PPPCargos)(Sub(c)
                                                 Sessao.AoAbrir(Of Saude.f76PPPCargosEdita)(Sub(e)
                                                                                               e.txeData.Text = "04062018"
                                                                                               ' Job "002" is chosen through the picker.
                                                                                               ' AutoEscolha is cleared at once, so the list
                                                                                               ' screen's own pickers stay manual.
                                                                                               CRPLst80.PL.AutoEscolha = Escolhe("002")
                                                                                               e.cmdPLst(0).PerformClick()
                                                                                               CRPLst80.PL.AutoEscolha = Nothing
                                                                                               e.txDescr.Text = "Opera a prensa"
                                                                                               e.CRTBAR1.CR_ClicaBotao(SALVA)
                                                                                           End Sub)
                                                 c.CRTBAR1.CR_ClicaBotao(INCLUI)
                                                 ' Clicking row 1 loads that job's description into
                                                 ' txDescr, which is read on the next line.
                                                 c.grCot.ClickCell(1, 1)
                                                 sDescr = c.grCot.TextMatrix(1, 0) & " " & c.grCot.TextMatrix(1, 2) & " " & c.txDescr.Text
                                             End Sub)
        f.cmdCargosOcup.PerformClick()
        ' The grid shows the date as dd/MM/yyyy, followed by the job name taken from code 002 and
        ' the typed description.
        Assert.Equal("04/06/2018 Operador de Máquinas Opera a prensa", sDescr)
        ' The job row and its description row are joined on company, person and job code. This
        ' proves both were written with the same key.
        Assert.Equal("002 Opera a prensa", CStr(Sessao.Valor("SELECT CONCAT(sfpCodCargo, ' ', spdDescrAtividade1) FROM SAU_PERFIL_PROF_CARGOS, SAU_PERFIL_PROF_DESCR WHERE spfCodEmpresa = '001' AND spfCodPessoa = 2 AND spdCodEmpresa = spfCodEmpresa AND spdCodPessoa = spfCodPessoa AND spdCodCargo = sfpCodCargo")))
        ' A second opening of the list selects the job and deletes it. The answer 6 is queued
        ' inside the action, just before the delete.
        Sessao.AoAbrir(Of Saude.f76PPPCargos)(Sub(c)
                                                 c.grCot.ClickCell(1, 1)
                                                 CRStubs.DialogAnswers.Queue.Enqueue(6)
                                                 c.CRTBAR1.CR_ClicaBotao(EXCLUI)
                                             End Sub)
        f.cmdCargosOcup.PerformClick()
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_PERFIL_PROF_CARGOS WHERE spfCodEmpresa = '001' AND spfCodPessoa = 2")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub PppHistoricoProfissionalRecordsALotacaoPeriod()
        Dim f = AbrePPP()
        Dim sLinha As String = ""
        Dim sMsgs As String = ""
        Sessao.AoAbrir(Of Saude.f76PPPHistProfissional)(Sub(h)
                                                           Sessao.AoAbrir(Of Saude.f76PPPHistProfissionalEdita)(Sub(e)
                                                                                                                   e.txeDataInicialCargo.Text = "04062018"
                                                                                                                   e.txeDataFinalCargo.Text = "31122019"
                                                                                                                   ' The three pickers are answered in the order 2, 1,
                                                                                                                   ' 0, each with its own code. Each AutoEscolha is
                                                                                                                   ' replaced before the next click, so no answer
                                                                                                                   ' reaches the wrong picker.
                                                                                                                   CRPLst80.PL.AutoEscolha = Escolhe("1")
                                                                                                                   e.cmdPLst(2).PerformClick()
                                                                                                                   CRPLst80.PL.AutoEscolha = Escolhe("02")
                                                                                                                   e.cmdPLst(1).PerformClick()
                                                                                                                   CRPLst80.PL.AutoEscolha = Escolhe("002")
                                                                                                                   e.cmdPLst(0).PerformClick()
                                                                                                                   CRPLst80.PL.AutoEscolha = Nothing
                                                                                                                   ' An incomplete end date is refused.
                                                                                                                   e.txeDataFinalCargo.Text = "3112"
                                                                                                                   CRStubs.DialogAnswers.Shown.Clear()
                                                                                                                   e.CRTBAR1.CR_ClicaBotao(SALVA)
                                                                                                                   ' The messages of the refused save are captured
                                                                                                                   ' here, because the list is cleared again before the
                                                                                                                   ' asserts.
                                                                                                                   sMsgs = String.Join("|", CRStubs.DialogAnswers.Shown)
                                                                                                                   e.txeDataFinalCargo.Text = "31122019"
                                                                                                                   e.CRTBAR1.CR_ClicaBotao(SALVA)
                                                                                                               End Sub)
                                                           h.CRTBAR1.CR_ClicaBotao(INCLUI)
                                                           ' The twelve columns are joined with spaces, so
                                                           ' empty cells leave doubled spaces. The asserts
                                                           ' below check only a prefix and a Contains.
                                                           sLinha = String.Join(" ", Enumerable.Range(0, 12).Select(Function(i) h.grCot.TextMatrix(1, i)))
                                                       End Sub)
        f.cmdHistFunc.PerformClick()
        Assert.Equal("Crítica: Campo obrigatório não informado ou com valor inválido!", sMsgs)
        ' The first 21 characters are the two 10-character dates and the space between them.
        Assert.Equal("04/06/2018 31/12/2019", sLinha.Substring(0, 21))
        Assert.Contains("02 Produção 1 002 Operador de Máquinas", sLinha)
        ' The lotação row is found by person and start date. The check is on the CBO it carries.
        Assert.Equal("784205", CStr(Sessao.Valor("SELECT spgCBO FROM SAU_PERFIL_PROF_LOTAC WHERE spgCodEmpresa = '001' AND spgCodPessoa = 2 AND spgDataInicialCargo = '2018-06-04'")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub PppExposicaoRecordsARiskWithItsProtection()
        Dim f = AbrePPP()
        ' The screen takes the first risk of the group: other tests' risks are cleared first.
        HSIS.BDConexao.Execute("DELETE FROM SAU_CAD_RISCO WHERE srsCodEmpresa = '001' AND srsCodGrupoRisco = 1")
        ' Risk 2001 becomes the only risk of group 1, so it is the one the screen takes. It
        ' appears as "1|2001|1|Ruído contínuo" in the grid row.
        HSIS.BDConexao.Execute("INSERT INTO SAU_CAD_RISCO (srsCodEmpresa, srsCodGrupoRisco, srsCodRisco, srsDenominacao, srsHabilitado) VALUES ('001', 1, 2001, 'Ruído contínuo', 0)")
        Dim sLinha As String = ""
        Dim sMsgs As String = ""
        Sessao.AoAbrir(Of Saude.f76PPPExposicao)(Sub(x)
                                                    Sessao.AoAbrir(Of Saude.f76PPPExposicaoEdita)(Sub(e)
                                                                                                     e.txeDataInicialExpos.Text = "04062018"
                                                                                                     CRPLst80.PL.AutoEscolha = Escolhe("1")
                                                                                                     e.cmdPlst(0).PerformClick()
                                                                                                     CRPLst80.PL.AutoEscolha = Escolhe("01")
                                                                                                     e.cmdPlst(1).PerformClick()
                                                                                                     CRPLst80.PL.AutoEscolha = Nothing
                                                                                                     e.txIntensConcentracao.Text = "85 dB"
                                                                                                     ' The EPI check box and the CA number are filled, so
                                                                                                     ' the row records protection. The number 12345 is
                                                                                                     ' the last column in the expected row.
                                                                                                     e.chkProtEficazEPI.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
                                                                                                     e.txNroCA.Text = "12345"
                                                                                                     ' An incomplete final date is refused; a blank one is not.
                                                                                                     e.txeDataFinalExpos.Text = "3112"
                                                                                                     CRStubs.DialogAnswers.Shown.Clear()
                                                                                                     e.CRTBAR1.CR_ClicaBotao(SALVA)
                                                                                                     sMsgs = String.Join("|", CRStubs.DialogAnswers.Shown)
                                                                                                     ' The second save, with the final date blank, is the
                                                                                                     ' one that writes the exposure row.
                                                                                                     e.txeDataFinalExpos.Text = ""
                                                                                                     e.CRTBAR1.CR_ClicaBotao(SALVA)
                                                                                                 End Sub)
                                                    x.CRTBAR1.CR_ClicaBotao(INCLUI)
                                                    ' The columns are joined with "|", so empty cells
                                                    ' show as "||" and the expected string pins every
                                                    ' column's position.
                                                    sLinha = String.Join("|", Enumerable.Range(0, 12).Select(Function(i) x.grCot.TextMatrix(1, i)))
                                                End Sub)
        f.cmdExpAgNoc.PerformClick()
        Assert.Equal("Crítica: Campo obrigatório não informado ou com valor inválido!", sMsgs)
        Assert.Equal("04/06/2018||1|2001|1|Ruído contínuo||85 dB|Dosimetria|Não|Sim|12345", sLinha)
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_PERFIL_PROF_EXPOS WHERE speCodEmpresa = '001' AND speCodPessoa = 2 AND speCodRisco = 2001")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub PppExamesRecordsAnExamAndRefusesOneWithoutResult()
        Dim f = AbrePPP()
        ' Exam 2001 is inserted so the picker can return it by code.
        HSIS.BDConexao.Execute("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmHabilitado) VALUES ('001', '2001', 'Audiometria tonal', 0)")
        Dim sLinha As String = ""
        Dim sMsgs As String = ""
        Sessao.AoAbrir(Of Saude.f76PPPExames)(Sub(x)
                                                 Sessao.AoAbrir(Of Saude.f76PPPExamesEdita)(Sub(e)
                                                                                               e.txeDataExame.Text = "10062018"
                                                                                               CRPLst80.PL.AutoEscolha = Escolhe("2001")
                                                                                               e.cmdPlst(1).PerformClick()
                                                                                               CRPLst80.PL.AutoEscolha = Nothing
                                                                                               ' Index 0 of the occupational type is shown in the
                                                                                               ' grid as "Admissional".
                                                                                               e.cbTpExmOcup.ListIndex = 0
                                                                                               ' Only the reference option is set, with no normal
                                                                                               ' or altered result, so this save is refused.
                                                                                               e.opRef(0).Value = True
                                                                                               CRStubs.DialogAnswers.Shown.Clear()
                                                                                               e.CRTBAR1.CR_ClicaBotao(SALVA)
                                                                                               sMsgs = String.Join("|", CRStubs.DialogAnswers.Shown)
                                                                                               e.opNor(0).Value = True
                                                                                               e.CRTBAR1.CR_ClicaBotao(SALVA)
                                                                                           End Sub)
                                                 x.CRTBAR1.CR_ClicaBotao(INCLUI)
                                                 ' Five grid columns: date, occupational type, exam,
                                                 ' reference and result.
                                                 sLinha = String.Join("|", Enumerable.Range(0, 5).Select(Function(i) x.grCot.TextMatrix(1, i)))
                                             End Sub)
        f.cmdExmMed.PerformClick()
        Assert.Equal("Crítica: Campo obrigatório não informado ou com valor inválido!", sMsgs)
        Assert.Equal("10/06/2018|Admissional|Audiometria tonal|Ref|Nor", sLinha)
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_PERFIL_PROF_EXAMES WHERE spxCodEmpresa = '001' AND spxCodPessoa = 2")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub PppExamesKeepsTheExamWhenItsEditIsRefused()
        Dim f = AbrePPP()
        ' Two exams are seeded on the same date. Renaming one to the other's name collides with an
        ' existing key.
        Sessao.Executa("INSERT INTO SAU_PERFIL_PROF_EXAMES (spxCodEmpresa, spxCodPessoa, spxNroFilial, spxDataInicial, spxDataExame, spxTipoExame, spxTipoExameOcup, spxExameRefSeq, spxResNorAlt) VALUES ('001', 2, 1, '2018-06-04', '2018-07-02', 'Acuidade visual', 1, 1, 1), ('001', 2, 1, '2018-06-04', '2018-07-02', 'Espirometria', 1, 1, 1)")
        Dim sMsgs As String = ""
        Sessao.AoAbrir(Of Saude.f76PPPExames)(Sub(x)
                                                 Sessao.AoAbrir(Of Saude.f76PPPExamesEdita)(Sub(e)
                                                                                               ' Changed to an exam already recorded on that date.
                                                                                               e.txTipoExame.Text = "Espirometria"
                                                                                               CRStubs.DialogAnswers.Shown.Clear()
                                                                                               e.CRTBAR1.CR_ClicaBotao(SALVA)
                                                                                               sMsgs = String.Join("|", CRStubs.DialogAnswers.Shown)
                                                                                               ' The answer 7 is queued after the refused save,
                                                                                               ' ready for the next question the screen asks.
                                                                                               CRStubs.DialogAnswers.Queue.Enqueue(7)
                                                                                           End Sub)
                                                 ' The row is located by the text in column 2, not by
                                                 ' a fixed index, because the grid holds both seeded
                                                 ' exams.
                                                 x.grCot.ClickCell(Sessao.Linha(x.grCot, 2, "Acuidade visual"), 0)
                                                 x.CRTBAR1.CR_ClicaBotao(EDITA)
                                             End Sub)
        f.cmdExmMed.PerformClick()
        Assert.Equal("Salva: Registro já cadastrado!", sMsgs)
        ' Exactly one "Acuidade visual" row remains, so the refused edit neither changed nor
        ' removed it.
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_PERFIL_PROF_EXAMES WHERE spxCodEmpresa = '001' AND spxCodPessoa = 2 AND spxTipoExame = 'Acuidade visual'")))
        VBLibrary.VB6Methods.Unload6(f)
        ' Both seeded rows are removed by their exam date, so the other tests that count person
        ' 2's exams are not affected.
        Sessao.Executa("DELETE FROM SAU_PERFIL_PROF_EXAMES WHERE spxCodEmpresa = '001' AND spxCodPessoa = 2 AND spxDataExame = '2018-07-02'")
    End Sub

    <Fact>
    Public Sub PppCatListsTheCatAndMarksTheProfileOnLeaving()
        Dim f = AbrePPP()
        Dim sLinha As String = ""
        Sessao.AoAbrir(Of Saude.f76PPPCat)(Sub(c)
                                              c.CRTBAR1.CR_ClicaBotao(INCLUI)
                                              ' "20062019" is read as 2019-06-20, the
                                              ' spcEmissaoCAT matched in the query below.
                                              c.txeData.Text = "20062019"
                                              c.txNroCAT.Text = "2020-001"
                                              c.CRTBAR1.CR_ClicaBotao(SALVA)
                                              sLinha = c.grPppCat.TextMatrix(1, 0) & " " & c.grPppCat.TextMatrix(1, 1)
                                              ' The screen is left with SAI. The flag on the
                                              ' profile is checked only after that, as the test's
                                              ' name says.
                                              c.CRTBAR1.CR_ClicaBotao(SAI)
                                          End Sub)
        f.cmdCAT.PerformClick()
        Assert.Equal("20/06/2019 2020-001", sLinha)
        Assert.Equal("2020-001", CStr(Sessao.Valor("SELECT spcNroCAT FROM SAU_PERFIL_PROF_CAT WHERE spcCodEmpresa = '001' AND spcCodPessoa = 2 AND spcEmissaoCAT = '2019-06-20'")))
        ' sppEmissaoCAT reads 1 once the CAT screen is left with a CAT recorded.
        Assert.Equal(1, CInt(Sessao.Valor("SELECT sppEmissaoCAT FROM SAU_PERFIL_PROF WHERE sppCodEmpresa = '001' AND sppCodPessoa = 2")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub PppElaboracaoSavesTheYearTheNotesAndTheNrAnswers()
        Dim f = AbrePPP()
        Dim sMsgs As String = ""
        Sessao.AoAbrir(Of Saude.f76PPPElaboracao)(Sub(e)
                                                     e.txAnoElab.Text = "2021"
                                                     ' "99999999" is not a valid date, so the save shows
                                                     ' the "Data inválida" criticism and writes nothing.
                                                     e.txeData.Text = "99999999"
                                                     CRStubs.DialogAnswers.Shown.Clear()
                                                     e.CRTBAR1.CR_ClicaBotao(SALVA)
                                                     sMsgs = String.Join("|", CRStubs.DialogAnswers.Shown)
                                                     e.txeData.Text = Today.ToString("ddMMyyyy")
                                                     e.txObservacao.Text = "Elaborado pela engenharia"
                                                     ' Option index 1 is stored as 2 in sppExmAudRefODNA,
                                                     ' the last value in the expected string.
                                                     e.opAtenNR1(1).Value = True
                                                     e.CRTBAR1.CR_ClicaBotao(SALVA)
                                                 End Sub)
        f.cmdResp.PerformClick()
        Assert.Equal("Crítica: Data inválida!", sMsgs)
        ' In MySQL the comparison DATE(sppDataEmissao) = CURDATE() gives 1 when true, so the "1"
        ' proves today's date was saved.
        Assert.Equal("2021 1 Elaborado pela engenharia 2", CStr(Sessao.Valor("SELECT CONCAT(sppAno, ' ', DATE(sppDataEmissao) = CURDATE(), ' ', sppObservacao1, ' ', sppExmAudRefODNA) FROM SAU_PERFIL_PROF WHERE sppCodEmpresa = '001' AND sppCodPessoa = 2")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub PppPrintsTheEmployeesProfileAndAsksForTheLotacao()
        Dim f = AbrePPP()
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim d = Saude.My.MyProject.Forms.f76PPPImprime
        d.optOpc(1).Value = True
        CRStubs.DialogAnswers.Shown.Clear()
        ' UltimoArquivo is emptied, so the check below proves the refused print produced no file.
        CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo = ""
        d.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Equal("Crítica: Lotação não informada!", String.Join("|", CRStubs.DialogAnswers.Shown))
        Assert.Equal("", CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        d.cbFilial.ListIndex = 1
        ' Branch and person type are set before the pick, so the picker is expected to list the
        ' employee of matrícula 102.
        d.cbTpPess.ListIndex = 1
        CRPLst80.PL.AutoEscolha = Escolhe("102")
        Try
            d.cmdPLst(1).PerformClick()
        Finally
            CRPLst80.PL.AutoEscolha = Nothing
        End Try
        ' Picking a matrícula switches the print to option 2.
        Assert.True(d.optOpc(2).Value)
        ' A matrícula typed over the picked one, without Enter, is the one printed.
        d.txMatrI.Text = "103"
        d.CRTBAR1.CR_ClicaBotao(IMPRIME)
        ' Matrícula 103 is person 3. The formula shows that the typed matrícula, not the picked
        ' 102, was used.
        Assert.Contains("{SAU_PERFIL_PROF.sppCodPessoa} =3 AND", Relatorio())
        d.txMatrI.Text = "102"
        ' The print is repeated with 102, so the asserts below check the file for person 2.
        ' Relatorio always reads the last file printed.
        d.CRTBAR1.CR_ClicaBotao(IMPRIME)
        VBLibrary.VB6Methods.Unload6(d)
        Assert.Contains("roprpp.rpt", Relatorio())
        Assert.Contains("{SAU_PERFIL_PROF.sppCodEmpresa} = '001' AND {SAU_PERFIL_PROF.sppCodPessoa} =2 AND {SAU_PERFIL_PROF.sppDataEmissao} in Date(", Relatorio())
        Assert.Contains("Subrelatório: HistProf", Relatorio())
        VBLibrary.VB6Methods.Unload6(f)
    End Sub
End Class
