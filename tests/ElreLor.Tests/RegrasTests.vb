Imports ElreLor
Imports ElreLor.Geral
Imports ElreLor.LinhaDeBalanco

' The rules carried by module Geral and LinhaDeBalanco.
Public Class RegrasTests

    ' A budget site of its own, registered as SetConfigObra registers one: the tower and its five floors.
    Friend Shared Function ObraComLocais() As String
        ' The "R" prefix and ten random characters give each test a site code of its own, so the
        ' location counts asserted below don't pick up rows from other tests.
        Dim lcObra As String = "R" & GenerateRandomString(10)
        gcNomeObra = "Obra " & lcObra
        VerificaCadastroDeObraSoldeLix(lcObra)
        Return lcObra
    End Function

    ' A site of company 1 made in frmObra as frmObras opens it (the logged-in user is linked to it).
    Friend Shared Function NovaObra(lcNome As String) As DataRow
        ' gcEmpresa is set to "1" to match CodEmpresa = 1 on the form and the company passed to
        ' GetDataOBRAS.
        gcEmpresa = "1"
        Using f As New frmObra With {.pcModo = "Incluir", .CodEmpresa = 1}
            f.Show()
            f.edtDescricao.Text = lcNome
            Dialogs.Clica(f.btnForm)
        End Using
        ' The name is unique to the call, so the lookup by user, company and name has one row.
        Return GetDataOBRAS(gcUsuario, "1", lcNome).Rows(0)
    End Function

    <Fact>
    Public Sub GetDataLOCAIS_FiltrosEDescendentes()
        Using d As New Dialogs()
            api.api_login("admin", "admin")
            Dim lcObra = ObraComLocais()
            ' Level 1 in the fifth argument gives the tower, the site's only level-1 location
            ' here.
            Dim lnTorre As Integer = GetDataLOCAIS(1, lcObra, -1, -1, 1, False, False).Rows(0)("UNIQUEIDLOCAL")
            ' Among the tower's children, index 1 is "Pavimento 1", as the assertion on its
            ' description confirms.
            Dim lnPav1 As Integer = GetDataLOCAIS(1, lcObra, -1, lnTorre, -1, False, False).Rows(1)("UNIQUEIDLOCAL")
            Dim lnSala As Integer = InsertLocal("1", lcObra, "Sala", lnPav1, 3, 0, "", gcCodUsuario, Now, "")

            ' Seven rows are the tower, its five floors and the new level-3 "Sala".
            Assert.Equal(7, GetDataLOCAIS(1, lcObra, -1, -1, -1, False, False).Rows.Count)
            Assert.Equal("Pavimento 1", GetDataLOCAIS(1, lcObra, lnPav1, -1, -1, False, False).Rows(0)("DESCRICAO"))
            ' Level 2 holds only the five floors.
            Assert.Equal(5, GetDataLOCAIS(1, lcObra, -1, -1, 2, False, False).Rows.Count)
            ' Without the descendants flag, only the tower's direct children come back: five
            ' floors, no Sala.
            Assert.Equal(5, GetDataLOCAIS(1, lcObra, -1, lnTorre, -1, False, False).Rows.Count)
            Dim loDescendentes = GetDataLOCAIS(1, lcObra, -1, lnTorre, -1, True, False)
            ' With the flag, the five floors plus the Sala under Pavimento 1 make six, and the
            ' Sala comes last (index 5).
            Assert.Equal(6, loDescendentes.Rows.Count)
            Assert.Equal(lnSala, CInt(loDescendentes.Rows(5)("UNIQUEIDLOCAL")))
            Assert.Single(GetDataLOCAIS(1, lcObra, -1, lnPav1, -1, True, False).Rows)
            Assert.Empty(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub GetNodeByTag_TreeViewERadTreeView()
        Dim loArvore As New TreeView
        Dim loTorre = loArvore.Nodes.Add("Torre")
        loTorre.Tag = 10
        Dim loPav = loTorre.Nodes.Add("Pavimento 1")
        loPav.Tag = 11
        ' The tag is searched as "11" while the node holds the Integer 11, and the node is still
        ' found.
        Assert.Same(loPav, GetNodeByTag(loArvore, "11"))
        Assert.Null(GetNodeByTag(loArvore, 12))

        Dim loRad As New Telerik.WinControls.UI.RadTreeView
        Dim loServico As New Telerik.WinControls.UI.RadTreeNode("Serviço") With {.Tag = "S1"}
        Dim loItem As New Telerik.WinControls.UI.RadTreeNode("Item") With {.Tag = 7}
        loRad.Nodes.Add(loServico)
        loServico.Nodes.Add(loItem)
        Assert.Same(loItem, GetNodeByTag(loRad, 7))
        ' A tag held by no node gives Nothing, not an error.
        Assert.Null(GetNodeByTag(loRad, "S2"))
    End Sub

    ' Picking a site reads its OBRAS row, registers its budget side and loads the totals under both names;
    ' a site that doesn't exist leaves no budget code and no connection.
    <Fact>
    Public Sub SetConfigObra_ValoresDaObra()
        Using d As New Dialogs()
            api.api_login("admin", "admin")
            Dim loObra = NovaObra("Config " & GenerateRandomString(8))
            Dim loEmpresa As DataRow = GetDataEMPRESA("1").Rows(0)
            ' Both totals are set to 99 first, so the 0.0 asserted later shows that SetConfigObra
            ' reset them.
            gcValorTotalOrcadoSoldeLix = 99
            loSiLBPropriedades.ValorTotalOrcadoSoldeLix = 99

            SetConfigObra("1", loObra("OBRA").ToString)
            Assert.Equal(loObra("CODOBRA_SOLDELIX").ToString.Trim, gcCodObraSoldeLix)
            Assert.NotEqual("", gcCodObraSoldeLix)
            Assert.Equal(loEmpresa("SERVIDOR"), gcServidorSoldeLix)
            Assert.Equal(loEmpresa("BANCODEDADOS"), gcDataBaseName)
            Assert.Equal(loEmpresa("LOGIN"), gcUSUARIOBDGEOBRA)
            Assert.True(gbConnSoldeLixConnected)
            ' The budget site registered for the new site has six locations: the tower and its
            ' five floors.
            Assert.Equal(6, GetDataLOCAIS(1, gcCodObraSoldeLix, -1, -1, -1, False, False).Rows.Count)
            Assert.Equal("000001", loSiLBPropriedades.AditivoPadrao)
            Assert.Equal(0.0, gcValorTotalOrcadoSoldeLix)
            Assert.Equal(gcValorTotalOrcadoSoldeLix, loSiLBPropriedades.ValorTotalOrcadoSoldeLix)
            Assert.Equal(gcValorTotalOrcadoDD, loSiLBPropriedades.ValorTotalOrcadoDD)

            ' A site code with no OBRAS row clears the budget code and leaves the connection
            ' closed.
            SetConfigObra("1", "999999")
            Assert.Equal("", gcCodObraSoldeLix)
            Assert.False(gbConnSoldeLixConnected)
            Assert.Empty(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Feriado_DiasDaObra()
        Using d As New Dialogs()
            api.api_login("admin", "admin")
            ' Feriado takes only a date, so the current site is set here for the holiday calls.
            gcCodObraSoldeLix = ObraComLocais()
            AtualizaFeriado(gcCodObraSoldeLix, -1, #5/1/2031#, "Dia do Trabalho")
            ' The holidays are loaded after the new one is saved; the checks below depend on it
            ' being among them.
            LoadFeriados(gcCodObraSoldeLix)
            ' The time of day is ignored: 3:30 PM on the holiday still counts.
            Assert.True(Feriado(#5/1/2031 3:30:00 PM#))
            Assert.False(Feriado(#5/2/2031#))
            ' A working day on is the next day that is no weekend and no holiday.
            Assert.Equal(#5/5/2031#, LinhaDeBalancoExcel.AddWorkingDays(#5/2/2031#, 1))
            ' From Wednesday 4/30, Thursday 5/1 is the holiday, so one working day lands on Friday
            ' 5/2.
            Assert.Equal(#5/2/2031#, LinhaDeBalancoExcel.AddWorkingDays(#4/30/2031#, 1))
            Assert.Empty(d.Messages)
        End Using
    End Sub

    ' A group is copied only onto another group (or version) with as many sections.
    <Fact>
    Public Sub CopiaGrupo_Verificacoes()
        Using d As New Dialogs()
            api.api_login("admin", "admin")
            Dim lcObra = ObraComLocais()
            Dim lcTorre As String = GetDataLOCAIS(1, lcObra, -1, -1, 1, False, False).Rows(0)("UNIQUEIDLOCAL").ToString
            ' "Torre 2" gets a single floor, while the first tower has five, so their section
            ' counts differ.
            Dim lnTorre2 As Integer = InsertLocal("1", lcObra, "Torre 2", 0, 1, 1, "", gcCodUsuario, Now, "")
            InsertLocal("1", lcObra, "Pavimento 1", lnTorre2, 2, 0, "", gcCodUsuario, Now, "")

            Assert.Equal(-1, CopiaGrupo("1", lcTorre, lnTorre2.ToString, lcObra, lcObra, "1", "1"))
            Assert.Equal(-1, CopiaGrupo("1", lcTorre, lcTorre, lcObra, lcObra, "1", "1"))
            ' Each refused copy returns -1 and adds its own message, in call order.
            Assert.Equal({"A quantidade de seções do destino é diferente da origem.", "Grupo Origem não pode ser igual ao grupo destino."}, d.Messages.ToArray())
            ' The same group with the last argument changed from "1" to "2" passes both checks and
            ' returns 0.
            Assert.Equal(0, CopiaGrupo("1", lcTorre, lcTorre, lcObra, lcObra, "1", "2"))
        End Using
    End Sub

End Class
