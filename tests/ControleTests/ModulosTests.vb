''' <summary>
''' The rules the jobs of the missing modules rest on: the licence lock on the local company row
''' (MetodoTravaSiste, shared with Pedidos and Telão, locking FrmAccessoSist), the client's
''' available credit (LimiteCredito) and the log row of a deleted movement (LogExclusao).
''' </summary>
Public Class ModulosTests
    Private Const Banco As String = "teste_controle"

    Private Shared Sub Conectar()
        Ambiente.Preparar(Banco)
        If Not Controle.ConectarLocal Then Controle.MysqlLocalConexao()
    End Sub

    ''' <summary>Expired licence, last access after today, valid licence: only the last lets the login in.</summary>
    <Theory>
    <InlineData(-1, -5, True)>
    <InlineData(30, 5, True)>
    <InlineData(30, -1, False)>
    Sub LicencaLocalTravaVencidaOuAcessoFuturo(diasTrava As Integer, diasUltimoAcesso As Integer, travada As Boolean)
        Conectar()
        Dim trava = Today.AddDays(diasTrava).ToString("yyyy-MM-dd")
        Ambiente.Sql(Banco, "DELETE FROM empresas; INSERT INTO empresas (codigo, e_nome, e_ci, e_bloqueo, e_dt, e_ultimo_acceso) VALUES " &
                     $"(7001, 'Clube', 'CPU-TESTE', 'N', '{Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(trava))}', '{Today.AddDays(diasUltimoAcesso):yyyy-MM-dd} 10:00:00')")
        Dim login = Controle.My.MyProject.Forms.FrmAccessoSist
        login.PanelBloqueio.Visible = False
        ' The login is not shown here, so the panel's Visible reads False: its showing is seen by its event.
        Dim bloqueio = False
        Dim mostrou As EventHandler = Sub() bloqueio = True
        AddHandler login.PanelBloqueio.VisibleChanged, mostrou
        Controle.MetodoTravaSiste.NºCpuLocal = "CPU-TESTE"

        Controle.MetodoTravaSiste.AnalizarLicencaEmpresaLocal()

        RemoveHandler login.PanelBloqueio.VisibleChanged, mostrou
        Assert.Equal(travada, bloqueio)
        Assert.Equal(If(travada, "S", "N"), CStr(Ambiente.Sql(Banco, "SELECT e_bloqueo FROM empresas").Rows(0)(0)))
        Assert.Equal("Licença até : " & CDate(trava), login.LblValidacaoLicenca.Text)
    End Sub

    ''' <summary>Available credit is the client's limit less the open debt (open movements only).</summary>
    <Fact>
    Sub CreditoDisponivelEhLimiteMenosDividaAberta()
        Conectar()
        Ambiente.Sql(Banco, "DELETE FROM movimento; DELETE FROM cartao; DELETE FROM cliente; DELETE FROM caixa; " &
                     "INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (1, CURDATE(), 'A'); " &
                     "INSERT INTO cliente (cl_cpf, cl_nome, cl_limite_credito) VALUES ('123', 'Ana', 1000); " &
                     "INSERT INTO cartao (ca_cpf, ca_cx_id, ca_numero) VALUES ('123', 1, 7); " &
                     "INSERT INTO movimento (mo_cpf, mo_cx_id, mo_cartao, mo_codmat, mo_ma_status, mo_status, mo_quantidade, mo_valor, mo_pago) VALUES " &
                     "('123', 1, 7, 4, 'F', 'A', 3, 100, 50), ('123', 1, 7, 4, 'F', 'F', 5, 100, 0)")

        Controle.LimiteCredito.VerificarDividasCliente("123", 7)

        Assert.Equal(1000D, Controle.LimiteCredito.cl_limite_credito)
        Assert.Equal(750D, Controle.LimiteCredito.CLiCreditoDispo)
    End Sub

    ''' <summary>A deleted movement of the ficha leaves its row in log_exclusao.</summary>
    <Fact>
    Sub ExclusaoDeixaLinhaNoLog()
        Conectar()
        Ambiente.Sql(Banco, "DELETE FROM log_exclusao")
        Controle.LogExclusao.LimparVariableLogExc()
        Controle.LogExclusao.lg_modudo = "F"
        Controle.LogExclusao.lg_cliente = "123"
        Controle.LogExclusao.lg_usuario = "caixa1"
        Controle.LogExclusao.lg_datahora = New Date(2024, 5, 6, 21, 30, 0)
        Controle.LogExclusao.lg_tipotransac = "CASH GAME"
        Controle.LogExclusao.lg_quantidade = 3
        Controle.LogExclusao.lg_valfinanceiro = 300
        Controle.LogExclusao.lg_pago = 50

        Controle.LogExclusao.LogExclusaoTransac()

        Dim linha = Ambiente.Sql(Banco, "SELECT * FROM log_exclusao").Rows.Cast(Of DataRow).Single()
        Assert.Equal("F|123|caixa1|2024-05-06 21:30|CASH GAME|3.00|300.00|50.00",
                     String.Join("|", linha("lg_modudo"), linha("lg_cliente"), linha("lg_usuario"), CDate(linha("lg_datahora")).ToString("yyyy-MM-dd HH:mm"),
                                 linha("lg_tipotransac"), CDec(linha("lg_quantidade")).ToString("0.00", Globalization.CultureInfo.InvariantCulture),
                                 CDec(linha("lg_valfinanceiro")).ToString("0.00", Globalization.CultureInfo.InvariantCulture), CDec(linha("lg_pago")).ToString("0.00", Globalization.CultureInfo.InvariantCulture)))
    End Sub
End Class
