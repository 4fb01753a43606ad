Imports Controle
Imports ControleTests.TorneioTests
Imports ControleTests.VendaTorneioTests

''' <summary>
''' The table map (Frm_MapaMesas, from FrmTorneio's Mapa de Mesas): one grid per table from fichas_torneio; cut and
''' paste moves a player; a free seat is made inactive and active again; the monitor buttons.
''' </summary>
Public Class MapaMesasTests
    Private Const Banco As String = "teste_controle"

    ''' <summary>Ana at table 1 seat 2, Bia at table 1 seat 5, in "Noite" (2 tables of 9); the map is open.</summary>
    Private Shared Function Mapa(ByRef f As FrmTorneio) As Frm_MapaMesas
        f = Abrir()
        For Each c In {21, 22}
            Cartao(f, c)
            Vender(f, "Entrada")
        Next
        Ambiente.Sql(Banco, "UPDATE fichas_torneio SET ft_colocacao=1, ft_posicao=IF(ft_cartao=21, 2, 5), ft_qtdfichas=IF(ft_cartao=21, 12000, 30000) WHERE ft_torneio_id=20")
        Dim torneio = f
        Responder(Sub() torneio.BtnMapaMesas.PerformClick())
        Return Controle.My.MyProject.Forms.Frm_MapaMesas
    End Function

    Private Shared Function Mesa(m As Frm_MapaMesas, numero As Integer) As DataGridView
        Return Ctl(Of DataGridView)(m, "dgvMesa_" & numero)
    End Function

    Private Shared Function Assentos(m As Frm_MapaMesas, numero As Integer) As String
        Return String.Join(",", Mesa(m, numero).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
    End Function

    ''' <summary>Right-clicks a seat (as the menu's actions need) and picks the menu item.</summary>
    Private Shared Function Menu(m As Frm_MapaMesas, mesaN As Integer, assento As Integer, item As ToolStripMenuItem) As List(Of String)
        Dim g = Mesa(m, mesaN)
        Evento(g, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(0, assento - 1, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
        Return Responder(Sub() item.PerformClick())
    End Function

    Private Shared Function Lugares() As String
        Return Valor("SELECT ft_cartao, ft_colocacao, ft_posicao, ft_qtdfichas, ft_inativa FROM fichas_torneio WHERE ft_torneio_id=20 ORDER BY ft_colocacao, ft_posicao")
    End Function

    <Fact>
    Sub MapaMostraAsMesasERecortarEColarMudaOJogadorDeLugar()
        Dim f As FrmTorneio = Nothing
        Dim m = Mapa(f)
        Assert.Equal("1-Disponível,2-Ana,3-Disponível,4-Disponível,5-Bia,6-Disponível,7-Disponível,8-Disponível,9-Disponível", Assentos(m, 1))
        Assert.Equal(9, Mesa(m, 2).RowCount)

        Menu(m, 1, 2, m.RecortarToolStripMenuItem)
        Menu(m, 2, 4, m.ColarToolStripMenuItem)
        Assert.Equal("22|1|5|30000|0;21|2|4|12000|0", Lugares())
        Assert.StartsWith("1-Disponível,2-Disponível,", Assentos(m, 1))
        Assert.Contains("4-Ana", Assentos(m, 2))

        ' Pasting onto a taken seat keeps the player sitting there.
        Menu(m, 1, 5, m.RecortarToolStripMenuItem)
        Menu(m, 2, 4, m.ColarToolStripMenuItem)
        Assert.Equal("21|2|4|12000|0;22|2|4|30000|0", Lugares())
        m.Close()
        f.Close()
    End Sub

    ''' <summary>Cancelar, chosen from the menu of another seat, puts the cut player back in the seat he was cut from.</summary>
    <Fact>
    Sub CancelarDevolveOJogadorAoSeuLugar()
        Dim f As FrmTorneio = Nothing
        Dim m = Mapa(f)
        Menu(m, 1, 2, m.RecortarToolStripMenuItem)
        Menu(m, 2, 4, m.CancelarToolStripMenuItem)
        Assert.StartsWith("1-Disponível,2-Ana,3-Disponível,4-Disponível,5-Bia,", Assentos(m, 1))
        Assert.StartsWith("1-Disponível,2-Disponível,3-Disponível,4-Disponível,5-Disponível,", Assentos(m, 2))
        Assert.Equal("21|1|2|12000|0;22|1|5|30000|0", Lugares())
        m.Close()
        f.Close()
    End Sub

    <Fact>
    Sub AssentoInativadoFicaAteSerAtivado()
        Dim f As FrmTorneio = Nothing
        Dim m = Mapa(f)
        Menu(m, 1, 9, m.SorteioMesasToolStripMenuItem)
        Assert.Equal("9-Inativa", Mesa(m, 1).Rows(8).Cells(0).Value)
        ' Another sale cleans the card-less chip rows: the inactive seat stays.
        Ambiente.Sql(Banco, $"INSERT INTO cliente (cl_cpf, cl_nome) VALUES ('904', 'Duda'); INSERT INTO cartao (ca_numero, ca_cpf, ca_cx_id) VALUES (24, '904', {Controle.My.MyProject.Forms.FrmMenuPrincipal.caixa_id})")
        Cartao(f, 24)
        Vender(f, "Entrada")
        Assert.Equal("0|1|9|0|1", Valor("SELECT ft_cartao, ft_colocacao, ft_posicao, ft_qtdfichas, ft_inativa FROM fichas_torneio WHERE ft_inativa=1"))

        Menu(m, 1, 9, m.SorteioMesasToolStripMenuItem)
        Assert.Equal("Ativar", m.SorteioMesasToolStripMenuItem.Text)
        Assert.Equal("9-Disponível", Mesa(m, 1).Rows(8).Cells(0).Value)
        Assert.Equal("", Valor("SELECT ft_posicao FROM fichas_torneio WHERE ft_inativa=1"))

        ' Monitor 1 (the only one here): the map fills it.
        Evento(m.ToolStripMenuItem2, "OnClick", EventArgs.Empty)
        Assert.Equal(New Rectangle(Point.Empty, SystemInformation.PrimaryMonitorSize), m.Bounds)
        m.Close()
        f.Close()
    End Sub

    ''' <summary>A player eliminated in 3rd place kept table 1 seat 7, which the map shows free: making it inactive and
    ''' active again keeps his record.</summary>
    <Fact>
    Sub AtivarAssentoDeEliminadoMantemSeuRegistro()
        Dim f As FrmTorneio = Nothing
        Dim m = Mapa(f)
        Ambiente.Sql(Banco, "INSERT INTO fichas_torneio (ft_torneio_id, ft_cartao, ft_cpf, ft_colocacao, ft_posicao, ft_valor, ft_premio) VALUES (20, 23, '903', 1, 7, 3, 100)")
        Menu(m, 1, 7, m.SorteioMesasToolStripMenuItem)
        Menu(m, 1, 7, m.SorteioMesasToolStripMenuItem)

        Assert.Equal("7-Disponível", Mesa(m, 1).Rows(6).Cells(0).Value)
        Assert.Equal("3|100.00|0", Valor("SELECT ft_valor, ft_premio, ft_inativa FROM fichas_torneio WHERE ft_cartao=23"))
        m.Close()
        f.Close()
    End Sub
End Class
