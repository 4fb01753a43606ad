Imports System.Globalization
Imports System.Reflection
Imports Controle

''' <summary>
''' Tournament registration (FrmIncluirTorneio, menu CADASTROS › TORNEIOS): load, save, new, duplicate,
''' delete, rebuy levels, ranking links, the logo; and the merge of another tournament's players.
''' </summary>
Public Class TorneioTests
    ''' <summary>
    ''' Every fixture, reset and assertion query in this class runs against this database, through
    ''' Ambiente.Sql or Valor.
    ''' </summary>
    Private Const Banco As String = "teste_controle"
    Private Shared ligado As Boolean

    ''' <summary>Connects as the login does, with an open caixa and the tournament screens allowed.</summary>
    Friend Shared Function Conectar() As Integer
        ' Setting pt-BR for new threads and then for the current one is needed because
        ' DefaultThreadCurrentCulture does not change a thread that already exists. Day-first date
        ' text, which the loaded-date assertion expects, depends on this culture.
        CultureInfo.DefaultThreadCurrentCulture = New CultureInfo("pt-BR")
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.DefaultThreadCurrentCulture
        Ambiente.Preparar(Banco)
        ' The default login form instance is fetched first, so it exists before its tela_5 and
        ' tela_10 flags are set to 1.
        Dim login = Controle.My.MyProject.Forms.FrmAccessoSist
        FrmAccessoSist.tela_5 = 1
        FrmAccessoSist.tela_10 = 1
        ' MysqlLocalConexao is called only while ConectarLocal is false, so the many calls to
        ' Conectar across tests do not each open a connection.
        If Not ConectarLocal Then MysqlLocalConexao()
        ' An existing open caixa (cx_status 'A') is reused. If there is none, one is inserted and
        ' queried again. The first row is taken when several are open.
        Dim aberto = Ambiente.Sql(Banco, "SELECT cx_id FROM caixa WHERE cx_status='A'")
        If aberto.Rows.Count = 0 Then
            Ambiente.Sql(Banco, "INSERT INTO caixa (cx_data, cx_status) VALUES ('2031-03-01', 'A')")
            aberto = Ambiente.Sql(Banco, "SELECT cx_id FROM caixa WHERE cx_status='A'")
        End If
        Dim menu = Controle.My.MyProject.Forms.FrmMenuPrincipal
        ' Later tests read caixa_id back from the main menu to build cards and chips in this same
        ' caixa, so it must be set before any form is shown.
        menu.caixa_id = CInt(aberto.Rows(0)(0))
        menu.Nome_tela = "Caixa Aberto - Numero: " & menu.caixa_id
        Return menu.caixa_id
    End Function

    ''' <summary>
    ''' Searches every descendant of f by name. Single throws when no control or more than one
    ''' control matches, and DirectCast throws when the match is not a T. This reaches controls that
    ''' are not exposed as fields, such as "Fr_torneio_10".
    ''' </summary>
    Friend Shared Function Ctl(Of T As Control)(f As Control, nome As String) As T
        Return DirectCast(f.Controls.Find(nome, True).Single(), T)
    End Function

    ''' <summary>Raises a control's event through its own On... method (as a click or an edit does).</summary>
    Friend Shared Sub Evento(c As Object, metodo As String, args As EventArgs)
        ' Takes the first instance method, public or not, with that name and exactly one parameter
        ' that accepts the runtime type of args. For example, DataGridViewCellMouseEventArgs
        ' selects the DataGridView overload of OnCellMouseUp. First throws when nothing matches.
        Dim m = c.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).
            First(Function(x) x.Name = metodo AndAlso x.GetParameters().Length = 1 AndAlso x.GetParameters()(0).ParameterType.IsInstanceOfType(args))
        ' Reflection wraps whatever the handler throws in TargetInvocationException. Rethrowing
        ' the inner exception through ExceptionDispatchInfo gives the test the form's own
        ' exception type with its original stack.
        Try
            m.Invoke(c, {args})
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    ''' <summary>Runs <paramref name="acao"/>; each modal dialog it opens is answered by the button
    ''' whose text is the next of <paramref name="botoes"/> ("": Yes, or OK when it has no Yes; "=x": x typed, then OK). Returns the texts seen.</summary>
    Friend Shared Function Responder(acao As Action, ParamArray botoes As String()) As List(Of String)
        ' One entry per dialog answered, in order, formatted as "title: texts". The tests assert
        ' on these entries, for example vistos(0) and vistos(1) in the merge theory.
        Dim vistos As New List(Of String)
        ' Answers are taken one per dialog. Once the queue is empty, every further dialog gets "".
        Dim fila As New Queue(Of String)(botoes)
        ' A single counter shared by all forms. It counts ticks spent on visible modal forms and
        ' is reset after each answer, so a DialogForm is answered only once the counter has
        ' reached 10.
        Dim espera = 0
        ' A WinForms Timer ticks through the message loop, and a modal ShowDialog keeps pumping
        ' that loop. So the handler runs while acao is blocked inside a dialog.
        Using relogio As New Timer With {.Interval = 100}
            AddHandler relogio.Tick,
                Sub()
                    ' The list is copied first because clicking a button closes its form, which
                    ' changes OpenForms while the loop runs.
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        ' The form under test is opened with Show, not as a modal dialog, so this
                        ' check skips it and only dialogs are answered.
                        If Not f.Modal OrElse Not f.Visible Then Continue For
                        ' Mono's file dialog makes thumbnails on a thread: answered before they are made, it locks up.
                        espera += 1
                        If f.GetType().Name = "DialogForm" AndAlso espera < 10 Then Continue For
                        espera = 0
                        ' The dialog's texts are recorded before it is answered, because answering
                        ' closes it.
                        vistos.Add(f.Text & ": " & Textos(f))
                        Dim texto = If(fila.Count > 0, fila.Dequeue(), "")
                        ' "=x" fills every TextBox in the dialog with x, then looks for the OK
                        ' button. For example, "=12" types 12 and clicks OK.
                        If texto.StartsWith("=") Then
                            For Each caixa In Todos(f).OfType(Of TextBox)
                                caixa.Text = texto.Substring(1)
                            Next
                            texto = "OK"
                        End If
                        Dim botoesDoForm = Todos(f).OfType(Of Button).ToList()
                        ' An exact button-text match wins. A Yes or OK fallback applies only when
                        ' the answer is "". A non-empty answer that no button carries gives
                        ' Nothing.
                        Dim botao = If(botoesDoForm.FirstOrDefault(Function(b) b.Text = texto), botoesDoForm.FirstOrDefault(Function(b) texto = "" AndAlso (b.Text = "Yes" OrElse b.Text = "OK")))
                        ' With no button to click, setting DialogResult on a modal form closes it,
                        ' and ShowDialog returns Yes.
                        If botao IsNot Nothing Then botao.PerformClick() Else f.DialogResult = DialogResult.Yes
                    Next
                End Sub
            ' Starting the timer before acao runs means dialogs opened synchronously inside acao
            ' get answered. If acao throws, Stop is skipped, but Using still disposes the timer.
            relogio.Start()
            acao()
            relogio.Stop()
        End Using
        Return vistos
    End Function

    Private Shared Function Todos(c As Control) As IEnumerable(Of Control)
        ' Flattens the control tree depth-first, each control followed by all its descendants.
        ' This finds buttons and text boxes nested inside panels at any depth.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Todos(x)))
    End Function

    Private Shared Function Textos(f As Form) As String
        ' Mono's MessageBox draws its message, kept in the field msgbox_text.
        Dim msg = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Texts of all non-empty descendant controls are joined with " | ". On message boxes that
        ' have the msgbox_text field, its value is appended at the end; where that field is
        ' absent, only the control texts are returned.
        Return String.Join(" | ", Todos(f).Where(Function(x) x.Text <> "").Select(Function(x) x.Text).
                           Concat(If(msg Is Nothing, {}, {CStr(msg.GetValue(f))})))
    End Function

    Friend Shared Function Valor(sql As String) As String
        Dim t = Ambiente.Sql(Banco, sql)
        ' Rows are joined with ";" and columns with "|", each value converted with the invariant
        ' culture. For example, the two stored rebuys come out as "1|5000|100.00;2|5000|150.00".
        ' An empty result gives "", and DBNull converts to "", which is how a cleared small blind
        ' reads as "2||100".
        Return If(t.Rows.Count = 0, "", String.Join(";", t.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) Convert.ToString(v, CultureInfo.InvariantCulture))))))
    End Function

    ''' <summary>Tournament 7 "Quinta" with two blind levels, two rebuy levels and ranking 3's link.</summary>
    Private Shared Function Cadastro() As FrmIncluirTorneio
        Conectar()
        ' Every table the screen touches is cleared, then the fixture is inserted: tournament 7, a
        ' material row with code 7 and status 'T', two levels, two rebuys, and rankings 3 and 4
        ' with only 3 linked. Materials with ma_codmat 0 or less survive the reset.
        Ambiente.Sql(Banco, "DELETE FROM torneio; DELETE FROM estrutura; DELETE FROM rebuy; DELETE FROM torneio_ranking; DELETE FROM ranking; DELETE FROM juntar_torneio; DELETE FROM material WHERE ma_status='T' AND ma_codmat>0;" &
            "INSERT INTO torneio (tr_id, tr_nome, tr_data, tr_rebuy, tr_qtd_rebuy, tr_entrada, tr_fichas_entrada, tr_valor_entrada, tr_datdesc, tr_tempo_time_chip, tr_entrada_atehora, tr_reentrada_atehora) VALUES (7, 'Quinta', '2031-03-06 20:00:00', 1, 2, 1, 5000, 100, '2031-03-06 20:00:00', '2031-03-06 22:00:00', '2031-03-06 21:00:00', '2031-03-06 21:30:00');" &
            "INSERT INTO material (ma_codmat, ma_nome, ma_status) VALUES (7, 'Quinta', 'T');" &
            "INSERT INTO estrutura (es_torneio_id, es_id, es_nivel, es_ante, es_tempo, es_sblind, es_bblind, es_tipo) VALUES (7, 1, '1', '0', 20, '25', '50', 'S'), (7, 2, '2', '0', 20, '50', '100', 'S');" &
            "INSERT INTO rebuy (re_id, re_rebuy, re_fichas, re_valor, re_fichas_bonus_dealer) VALUES (7, 1, 5000, 100, 0), (7, 2, 5000, 150, 0);" &
            "INSERT INTO ranking (rk_id, rk_nome) VALUES (3, 'Liga'), (4, 'Anual'); INSERT INTO torneio_ranking (trk_rk_id, trk_tr_id) VALUES (3, 7)")
        Dim f = Controle.My.MyProject.Forms.FrmIncluirTorneio
        ' Showing the form inside Responder answers any modal message raised while it loads,
        ' instead of blocking the test.
        Responder(Sub() f.Show())
        Return f
    End Function

    ''' <summary>Picks tournament <paramref name="id"/> in the form's list, as the user does.</summary>
    Private Shared Sub Escolher(f As FrmIncluirTorneio, id As Integer)
        Dim lista = Ctl(Of ComboBox)(f, "Fr_torneio_10")
        ' Clearing the selection first guarantees that the next assignment changes the index, so
        ' the selection-change handling runs even when id was already selected.
        lista.SelectedIndex = -1
        ' Items are matched by their trailing "- id". For example, "Pre-Quinta - 7" still matches
        ' id 7 despite the hyphen in the name. First throws when no item ends that way.
        lista.SelectedIndex = Enumerable.Range(0, lista.Items.Count).First(Function(i) lista.GetItemText(lista.Items(i)).EndsWith("- " & id))
    End Sub

    <Fact>
    Sub CadastroCarregaEGravaTorneioNiveisRebuysProduto()
        Dim f = Cadastro()
        Escolher(f, 7)
        ' Each grid counts three rows: the two stored ones plus the grid's empty new row.
        Assert.Equal("Quinta|06/03/2031 20:00|3|3", String.Join("|", f.fr_nome_10.Text, f.fr_data_10.Text, f.DataGridView13.RowCount, f.DataGridView17.RowCount))

        f.fr_nome_10.Text = "Quinta Feira"
        ' A third level is added straight to the grid. Its values land in the time, small blind
        ' and big blind cells (3, 4 and 5) that the other tests address by index.
        f.DataGridView13.Rows.Add(3, "3", "10", 25, "100", "200")
        Dim vistos = Responder(Sub() f.Btn_confimar.PerformClick())

        ' An empty list proves a valid save raises no message at all.
        Assert.Empty(vistos)
        Assert.Equal("Quinta Feira|2031-03-06 20:00", Valor("SELECT tr_nome, DATE_FORMAT(tr_data, '%Y-%m-%d %H:%i') FROM torneio WHERE tr_id=7"))
        Assert.Equal("1|25|50;2|50|100;3|100|200", Valor("SELECT es_id, es_sblind, es_bblind FROM estrutura WHERE es_torneio_id=7 ORDER BY es_id"))
        Assert.Equal("1|5000|100.00;2|5000|150.00", Valor("SELECT re_rebuy, re_fichas, re_valor FROM rebuy WHERE re_id=7 ORDER BY re_rebuy"))
        ' Renaming the tournament also renames its material row with the same code.
        Assert.Equal("Quinta Feira", Valor("SELECT ma_nome FROM material WHERE ma_codmat=7 AND ma_status='T'"))
        f.Close()
    End Sub

    ''' <summary>A blind level's time that isn't a number: the save says the levels weren't saved, and the stored ones stay.</summary>
    <Fact>
    Sub NivelComTempoQueNaoENumeroAvisaEMantemOsNiveis()
        Dim f = Cadastro()
        Escolher(f, 7)
        ' Cell 3 of the second level is its time; text there makes the whole level save refuse.
        f.DataGridView13.Rows(1).Cells(3).Value = "vinte"
        Dim vistos = Responder(Sub() f.Btn_confimar.PerformClick())

        Assert.Contains(vistos, Function(v) v.Contains("Níveis não gravados"))
        Assert.Equal("1|25|50;2|50|100", Valor("SELECT es_id, es_sblind, es_bblind FROM estrutura WHERE es_torneio_id=7 ORDER BY es_id"))
        f.Close()
    End Sub

    ''' <summary>A blind level's small blind cleared (a cleared cell holds DBNull): it is saved empty, not with the level before's.</summary>
    <Fact>
    Sub NivelComBlindApagadoGravaVazio()
        Dim f = Cadastro()
        Escolher(f, 7)
        ' Cell 4 is the small blind. The stored value must come back NULL, not the first level's
        ' 25.
        f.DataGridView13.Rows(1).Cells(4).Value = DBNull.Value
        Responder(Sub() f.Btn_confimar.PerformClick())

        Assert.Equal("1|25|50;2||100", Valor("SELECT es_id, es_sblind, es_bblind FROM estrutura WHERE es_torneio_id=7 ORDER BY es_id"))
        f.Close()
    End Sub

    ''' <summary>A rebuy level's value that isn't a number: the save says the rebuys weren't saved, and the stored ones stay (none takes another level's value).</summary>
    <Fact>
    Sub RebuyComValorQueNaoENumeroAvisaEMantemOsRebuys()
        Dim f = Cadastro()
        Escolher(f, 7)
        ' Cell 3 of the rebuy grid is the value, which is stored with two decimals.
        f.DataGridView17.Rows(1).Cells(3).Value = "cem"
        Dim vistos = Responder(Sub() f.Btn_confimar.PerformClick())

        Assert.Contains(vistos, Function(v) v.Contains("Rebuys não gravados"))
        Assert.Equal("1|5000|100.00;2|5000|150.00", Valor("SELECT re_rebuy, re_fichas, re_valor FROM rebuy WHERE re_id=7 ORDER BY re_rebuy"))
        f.Close()
    End Sub

    <Fact>
    Sub NovoEDuplicarGravamOutroTorneioComSeusNiveisRebuysERanking()
        Dim f = Cadastro()
        Escolher(f, 7)
        Responder(Sub() f.Btn_duplicate.PerformClick())
        ' The duplicate is found as the highest tr_id, since the fixture holds only tournament 7.
        Dim novo = CInt(Valor("SELECT MAX(tr_id) FROM torneio"))
        Assert.NotEqual(7, novo)
        ' The duplicate keeps the name and the hour but takes today's date.
        Assert.Equal($"Quinta|{Today:yyyy-MM-dd} 20:00", Valor($"SELECT tr_nome, DATE_FORMAT(tr_data, '%Y-%m-%d %H:%i') FROM torneio WHERE tr_id={novo}"))
        ' The copy brings along its two levels, two rebuys, one material row and the link to
        ' ranking 3.
        Assert.Equal("2|2|1|3", Valor($"SELECT (SELECT COUNT(*) FROM estrutura WHERE es_torneio_id={novo}), (SELECT COUNT(*) FROM rebuy WHERE re_id={novo}), " &
                                      $"(SELECT COUNT(*) FROM material WHERE ma_codmat={novo} AND ma_status='T'), (SELECT GROUP_CONCAT(trk_rk_id) FROM torneio_ranking WHERE trk_tr_id={novo})"))

        ' Novo clears the fields; saving after it creates a fresh tournament with its own material
        ' row.
        f.Btn_novo.PerformClick()
        Assert.Equal("", f.fr_nome_10.Text)
        f.fr_nome_10.Text = "Sexta"
        Responder(Sub() f.Btn_confimar.PerformClick())
        Assert.Equal("Sexta|T", Valor("SELECT ma_nome, ma_status FROM material, torneio WHERE ma_codmat=tr_id AND tr_nome='Sexta'"))
        f.Close()
    End Sub

    <Fact>
    Sub ExclusaoRecusadaComMovimentosSenaoApagaTorneioEOQueEDele()
        Dim f = Cadastro()
        ' A movement on material 7 with status 'T' must make the delete refuse.
        Ambiente.Sql(Banco, "DELETE FROM movimento WHERE mo_ma_status='T'; INSERT INTO movimento (mo_codmat, mo_ma_status, mo_cx_id) VALUES (7, 'T', 1)")
        Escolher(f, 7)
        Dim vistos = Responder(Sub() f.Btn_Deletar.PerformClick())
        Assert.Contains(vistos, Function(v) v.Contains("está com transações"))
        Assert.Equal("7", Valor("SELECT tr_id FROM torneio"))

        ' Once the movement is gone, the same delete removes the tournament with its material row,
        ' rebuys, levels and ranking links.
        Ambiente.Sql(Banco, "DELETE FROM movimento WHERE mo_codmat=7")
        Escolher(f, 7)
        Responder(Sub() f.Btn_Deletar.PerformClick())
        Assert.Equal("0|0|0|0|0", Valor("SELECT (SELECT COUNT(*) FROM torneio), (SELECT COUNT(*) FROM material WHERE ma_status='T' AND ma_codmat>0), (SELECT COUNT(*) FROM rebuy), " &
                                        "(SELECT COUNT(*) FROM estrutura WHERE es_torneio_id=7), (SELECT COUNT(*) FROM torneio_ranking)"))
        f.Close()
    End Sub

    <Fact>
    Sub NivelDeRebuyERankingsSeTiramEPoem()
        Dim f = Cadastro()
        Escolher(f, 7)
        Dim rebuys = f.DataGridView17
        ' A right-button mouse-up on row 1, the second rebuy level, marks it for the context menu.
        ' Deletar then removes that level from the database, leaving level 1.
        Evento(rebuys, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(1, 1, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
        Responder(Sub() f.DeletarToolStripMenuItem.PerformClick())
        Assert.Equal("1", Valor("SELECT re_rebuy FROM rebuy WHERE re_id=7"))

        Dim rk = f.dgv_torneio_ranking
        ' A typed "name - id" row whose edit ends links the ranking whose id follows the last "-
        ' ", here 4.
        rk.CurrentCell = rk.Rows(rk.Rows.Add("Anual - 4")).Cells(0)
        Responder(Sub() Evento(rk, "OnCellEndEdit", New DataGridViewCellEventArgs(0, rk.CurrentCell.RowIndex)))
        Assert.Equal("3;4", Valor("SELECT trk_rk_id FROM torneio_ranking WHERE trk_tr_id=7 ORDER BY 1"))
        rk.CurrentCell = rk.Rows(0).Cells(1)
        ' A click in column 1 of row 0 removes that row's link, ranking 3, and leaves 4.
        Responder(Sub() Evento(rk, "OnCellContentClick", New DataGridViewCellEventArgs(1, 0)))
        Assert.Equal("4", Valor("SELECT trk_rk_id FROM torneio_ranking WHERE trk_tr_id=7"))
        f.Close()
    End Sub

    <Fact>
    Sub LogoEscolhidoSeGravaEVoltaAoCarregar()
        Dim f = Cadastro()
        ' A tiny PNG is written to a fixed temp folder so its byte length can be compared after
        ' the save.
        Dim arquivo = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "logo_teste")).FullName, "logo.png")
        Using b As New Bitmap(8, 8) : b.Save(arquivo, Imaging.ImageFormat.Png) : End Using
        Escolher(f, 7)
        f.OpenFileDialog1.FileName = arquivo
        ' The file dialog shows the chosen name; Open accepts it.
        Responder(Sub() f.BtnProcurar_Logo_evento.PerformClick(), "Open")
        Responder(Sub() f.Btn_confimar.PerformClick())
        ' The stored blob length equals the file size, so the file's bytes are saved as they are.
        Assert.Equal(New IO.FileInfo(arquivo).Length.ToString(), Valor("SELECT LENGTH(tr_logo_evento) FROM torneio WHERE tr_id=7"))
        Escolher(f, 7)
        ' Picking the tournament again reads the image back from the database with its 8×8 size.
        Assert.Equal(New Size(8, 8), f.PicLogo_evento.Image.Size)
        f.Close()
    End Sub
    ''' <summary>Tournament 8's players come into 7: Ana (no card in this caixa) gets the next card, her chips and an entry;
    ''' Bia, already in 7 with 4000 chips, takes what the answer in Frm_Message says.</summary>
    <Theory>
    <InlineData("Adicionar", 6000)>
    <InlineData("Substituir", 2000)>
    <InlineData("Não aceitar", 4000)>
    Sub JuntarTrazJogadoresEPerguntaPeloQueJaEsta(resposta As String, fichasBia As Integer)
        Dim f = Cadastro()
        Dim cx = Controle.My.MyProject.Forms.FrmMenuPrincipal.caixa_id
        ' Ana (901) has chips in 8 but no card in this caixa. Bia (902) has card 12, 2000 chips in
        ' 8, 4000 in 7 and a movement in 7.
        Ambiente.Sql(Banco, $"DELETE FROM fichas_torneio; DELETE FROM movimento WHERE mo_ma_status='T'; DELETE FROM cartao WHERE ca_cx_id={cx}; DELETE FROM cliente WHERE cl_cpf IN ('901','902');" &
            "INSERT INTO torneio (tr_id, tr_nome, tr_data) VALUES (8, 'Sabado', '2031-03-01 20:00:00');" &
            "INSERT INTO cliente (cl_cpf, cl_nome) VALUES ('901', 'Ana'), ('902', 'Bia');" &
            $"INSERT INTO cartao (ca_numero, ca_cpf, ca_cx_id) VALUES (12, '902', {cx});" &
            $"INSERT INTO fichas_torneio (ft_torneio_id, ft_cartao, ft_qtdfichas, ft_cpf, ft_cx_id) VALUES (8, 11, 3000, '901', {cx}), (8, 12, 2000, '902', {cx}), (7, 12, 4000, '902', {cx});" &
            $"INSERT INTO movimento (mo_cartao, mo_codmat, mo_cpf, mo_cx_id, mo_entrada, mo_quantidade, mo_ma_status) VALUES (12, 7, '902', {cx}, 1, 1, 'T')")
        Escolher(f, 7)
        Dim juntar = f.DataGridView18
        ' The merge list's items end with "-  id", with two spaces, unlike the tournament list.
        juntar.CurrentCell = juntar.Rows(juntar.Rows.Add(f.Codigo.Items.Cast(Of String).Single(Function(i) i.EndsWith("-  8")))).Cells(0)

        ' The first dialog is answered "" to accept the import; the second gets resposta for Bia.
        ' Her chips in 7 then come out as 4000+2000=6000 with Adicionar, 2000 with Substituir and
        ' 4000 with Não aceitar.
        Dim vistos = Responder(Sub() Evento(juntar, "OnCellEndEdit", New DataGridViewCellEventArgs(0, juntar.CurrentCell.RowIndex)), "", resposta)

        Assert.Contains("Deseja importar todos jogadores classificados do Torneio: 8", vistos(0))
        Assert.Contains("O jogador Bia e suas fichas já foram inseridas", vistos(1))
        Assert.Equal("7|8", Valor("SELECT ju_torneio_id, ju_torneio_id_id FROM juntar_torneio"))
        ' Ana's new card is 13, one above the caixa's highest card 12, not the 11 she held in
        ' tournament 8.
        Assert.Equal($"13|901|3000;12|902|{fichasBia}", Valor("SELECT ft_cartao, ft_cpf, ft_qtdfichas FROM fichas_torneio WHERE ft_torneio_id=7 ORDER BY ft_cpf"))
        Assert.Equal("13", Valor($"SELECT ca_numero FROM cartao WHERE ca_cpf='901' AND ca_cx_id={cx}"))
        Assert.Equal("13|1|F", Valor("SELECT mo_cartao, mo_entrada, mo_status FROM movimento WHERE mo_codmat=7 AND mo_cpf='901' AND mo_ma_status='T'"))
        f.Close()
    End Sub
    <Fact>
    Sub DesfazerJuntarTiraOsJogadoresDeUmOuDeTodosSemCompras()
        Dim f = Cadastro()
        Dim cx = Controle.My.MyProject.Forms.FrmMenuPrincipal.caixa_id
        ' Tournament 8 brings players 901 and 902, and tournament 9 brings 903. Each merge is
        ' applied as its edit ends.
        Ambiente.Sql(Banco, $"DELETE FROM fichas_torneio; DELETE FROM movimento WHERE mo_ma_status='T'; DELETE FROM cartao WHERE ca_cx_id={cx};" &
            "INSERT INTO torneio (tr_id, tr_nome, tr_data) VALUES (8, 'Sabado', '2031-03-01 20:00:00'), (9, 'Domingo', '2031-03-02 20:00:00');" &
            $"INSERT INTO fichas_torneio (ft_torneio_id, ft_cartao, ft_qtdfichas, ft_cpf, ft_cx_id) VALUES (8, 11, 3000, '901', {cx}), (8, 12, 2000, '902', {cx}), (9, 13, 1000, '903', {cx})")
        Escolher(f, 7)
        Dim juntar = f.DataGridView18
        For Each origem In {8, 9}
            juntar.CurrentCell = juntar.Rows(juntar.Rows.Add(f.Codigo.Items.Cast(Of String).Single(Function(i) i.EndsWith("-  " & origem)))).Cells(0)
            Responder(Sub() Evento(juntar, "OnCellEndEdit", New DataGridViewCellEventArgs(0, juntar.CurrentCell.RowIndex)))
        Next
        Assert.Equal("901;902;903", Valor("SELECT mo_cpf FROM movimento WHERE mo_codmat=7 AND mo_ma_status='T' ORDER BY 1"))
        Escolher(f, 7)
        ' Column 1 of row 0 is the undo for the merge of tournament 8.
        juntar.CurrentCell = juntar.Rows(0).Cells(1)
        ' A movement with a value, from a player not merged, counts as a purchase and must block
        ' the undo.
        Ambiente.Sql(Banco, $"INSERT INTO movimento (mo_codmat, mo_cpf, mo_cx_id, mo_quantidade, mo_valor, mo_ma_status) VALUES (7, '904', {cx}, 1, 100, 'T')")

        ' Only one dialog appears, and both merges remain.
        Assert.Contains("Há jogadores com compras", Responder(Sub() Evento(juntar, "OnCellContentClick", New DataGridViewCellEventArgs(1, 0))).Single())
        Assert.Equal("8;9", Valor("SELECT ju_torneio_id_id FROM juntar_torneio ORDER BY 1"))

        Ambiente.Sql(Banco, "DELETE FROM movimento WHERE mo_cpf='904'")
        Responder(Sub() Evento(juntar, "OnCellContentClick", New DataGridViewCellEventArgs(1, 0)))
        ' After the purchase is removed, undoing 8 takes out 901 and 902 from both chips and
        ' movements, leaving only 9's player 903.
        Assert.Equal("9|903|903", Valor("SELECT ju_torneio_id_id, (SELECT GROUP_CONCAT(ft_cpf) FROM fichas_torneio WHERE ft_torneio_id=7), " &
                                        "(SELECT GROUP_CONCAT(mo_cpf) FROM movimento WHERE mo_codmat=7 AND mo_ma_status='T') FROM juntar_torneio"))

        ' Deleting all undoes the remaining merge and clears tournament 7's merged chips and
        ' movements.
        Responder(Sub() f.Btn_deletar_todos.PerformClick())
        Assert.Equal("0|0|0", Valor("SELECT (SELECT COUNT(*) FROM juntar_torneio), (SELECT COUNT(*) FROM fichas_torneio WHERE ft_torneio_id=7), " &
                                    "(SELECT COUNT(*) FROM movimento WHERE mo_codmat=7 AND mo_ma_status='T')"))
        f.Close()
    End Sub
    ''' <summary>Delete on the merged list's empty new row (right-clicked first): nothing is removed and no error comes.</summary>
    <Fact>
    Sub ExcluirJuntadoNaLinhaNovaNaoFazNada()
        Dim f = Cadastro()
        Escolher(f, 7)
        Dim juntar = f.DataGridView18
        ' The right click targets the grid's new row, which holds no merge, so the delete that
        ' follows must leave the grid unchanged.
        Evento(juntar, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(0, juntar.NewRowIndex, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
        Responder(Sub() f.ToolStripMenuItem1.PerformClick())
        Assert.Equal(1, juntar.RowCount)
        f.Close()
    End Sub
    ''' <summary>A tournament, a ranking and a merged tournament whose names have a hyphen: each is loaded, linked and merged under its own id.</summary>
    <Fact>
    Sub NomesComHifenUsamOProprioId()
        Dim f = Cadastro()
        Dim cx = Controle.My.MyProject.Forms.FrmMenuPrincipal.caixa_id
        ' Hyphens in the tournament, ranking and merged tournament names test that ids are read
        ' only after the last separator.
        Ambiente.Sql(Banco, $"UPDATE torneio SET tr_nome='Pre-Quinta' WHERE tr_id=7; UPDATE ranking SET rk_nome='Anual-B' WHERE rk_id=4; DELETE FROM fichas_torneio; DELETE FROM movimento WHERE mo_ma_status='T'; DELETE FROM cartao WHERE ca_cx_id={cx};" &
            $"INSERT INTO torneio (tr_id, tr_nome, tr_data) VALUES (8, 'Sab-ado', '2031-03-01 20:00:00'); INSERT INTO fichas_torneio (ft_torneio_id, ft_cartao, ft_qtdfichas, ft_cpf, ft_cx_id) VALUES (8, 11, 3000, '901', {cx})")
        ' The form is cleared first, so the name shown afterwards comes only from picking
        ' tournament 7.
        f.Btn_novo.PerformClick()
        Escolher(f, 7)
        Assert.Equal("Pre-Quinta", f.fr_nome_10.Text)

        Dim rk = f.dgv_torneio_ranking
        rk.CurrentCell = rk.Rows(rk.Rows.Add("Anual-B - 4")).Cells(0)
        Responder(Sub() Evento(rk, "OnCellEndEdit", New DataGridViewCellEventArgs(0, rk.CurrentCell.RowIndex)))
        Dim juntar = f.DataGridView18
        juntar.CurrentCell = juntar.Rows(juntar.Rows.Add(f.Codigo.Items.Cast(Of String).Single(Function(i) i.EndsWith("-  8")))).Cells(0)
        Responder(Sub() Evento(juntar, "OnCellEndEdit", New DataGridViewCellEventArgs(0, juntar.CurrentCell.RowIndex)))

        Assert.Equal("3;4", Valor("SELECT trk_rk_id FROM torneio_ranking WHERE trk_tr_id=7 ORDER BY 1"))
        ' Joining the merge with the chips shows that 8's player 901 came into 7 with his 3000
        ' chips.
        Assert.Equal("7|8|901|3000", Valor("SELECT ju_torneio_id, ju_torneio_id_id, ft_cpf, ft_qtdfichas FROM juntar_torneio, fichas_torneio WHERE ft_torneio_id=ju_torneio_id"))
        f.Close()
    End Sub
    ''' <summary>Opens a screen from its menu item (it is shown modal), reads it and closes it.</summary>
    Friend Shared Function PeloMenu(Of T As Form)(item As ToolStripMenuItem, ler As Func(Of T, String)) As String
        ' lido remains Nothing if the reader is never called.
        Dim lido As String = Nothing
        NaTela(Of T)(Sub() item.PerformClick(), Sub(tela) lido = ler(tela))
        Return lido
    End Function

    ''' <summary>CADASTROS › TORNEIOS lists every tournament; MOVIMENTOS › TORNEIOS the open caixa's.</summary>
    <Fact>
    Sub MenusAbremOCadastroEAVendaDeTorneios()
        ' Opening and closing the sale screen, then the registration (whose reset leaves only
        ' tournament 7), puts both screens in a known state before the menus are clicked.
        VendaTorneioTests.Abrir().Close()
        Cadastro().Close()
        ' Tournament 20 is dated 20 hours into the open caixa's day, so it is the tournament the
        ' sale menu is expected to list.
        Ambiente.Sql(Banco, "INSERT INTO torneio (tr_id, tr_nome, tr_data) SELECT 20, 'Noite', cx_data + INTERVAL 20 HOUR FROM caixa WHERE cx_status='A'")
        Dim menu = Controle.My.MyProject.Forms.FrmMenuPrincipal

        ' The registration lists both 7 and 20; the sale screen lists only "Noite - 20".
        Assert.Equal(2, CInt(PeloMenu(Of FrmIncluirTorneio)(menu.IncluirTorneiosToolStripMenuItem1, Function(f) Ctl(Of ComboBox)(f, "Fr_torneio_10").Items.Count.ToString())))
        Assert.Equal("Noite - 20", PeloMenu(Of FrmTorneio)(menu.TorneiosToolStripMenuItem, Function(f) String.Join(",", Ctl(Of ComboBox)(f, "fr_nome_mat_cartao_5").Items.Cast(Of DataRowView).Select(Function(r) CStr(r("nome_cod"))))))
    End Sub
End Class
