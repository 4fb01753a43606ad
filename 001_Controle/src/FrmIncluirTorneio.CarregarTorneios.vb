' Sets up the tournament-entry form and fills its tournament picker from the local MySQL database.
' Load checks the connection and whether a cash register is open; if none is open it disables the
' tournament controls, otherwise it picks which panels to show. Inicio enables the controls and
' calls Busca_todos_torneio, which binds the picker to a query result. Each change of picker
' selection then reloads that tournament through Ler_torneio. Two TextChanged handlers share the
' rule that only one jackpot kind is entered: a chip pot or a money pot.
Imports MySql.Data.MySqlClient


Partial Public Class FrmIncluirTorneio
    Inherits System.Windows.Forms.Form

    Private Sub DataGridView17_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView17.KeyUp
        ' The grid of rebuy rows is editable only while the rebuy option is checked; this is
        ' re-checked on every key release inside the grid.
        If fr_rebuy_10.Checked = True Then
            Me.DataGridView17.Enabled = True
        Else
            Me.DataGridView17.Enabled = False
        End If

    End Sub

    Private Sub NUP_Blind_final_bonus_Validated(sender As Object, e As EventArgs)
        If fr_rebuy_10.Checked = True Then
            Me.DataGridView17.Enabled = True
            ' Rows(0) must exist, so the grid needs at least one row before this runs; cell 1 of
            ' the first row gets the selection and the grid gets focus.
            Me.DataGridView17.Rows(0).Cells(1).Selected = True
            Me.DataGridView17.Select()
        Else
            Me.DataGridView17.Enabled = False

        End If

    End Sub

    '``````````````````````````````````````````````````````````````````````````````````````Evento de modificação
    Private Sub Fr_pote_10_TextChanged(sender As Object, e As EventArgs) Handles fr_pote_10.TextChanged

        ' Comparing a string with Nothing treats Nothing as an empty string, so this catches blank
        ' or space-only input. Writing "0" raises TextChanged again, and that second pass sees
        ' "0".
        If Trim(fr_pote_10.Text) = Nothing Then
            fr_pote_10.Text = 0

        End If

        ' Chip pot and money pot lock each other: pot "5" with money still "0,00" disables the
        ' money box. The money check is an exact string match, so "0.00" or "0" counts as a filled
        ' value.
        If fr_pote_10.Text <> "0" And Txt_Jack_pote_dinhero.Text = "0,00" Then
            fr_pote_10.Enabled = True
            Txt_Jack_pote_dinhero.Enabled = False

        Else

            fr_pote_10.Enabled = True
            Txt_Jack_pote_dinhero.Enabled = True
        End If


    End Sub
    Private Sub Txt_Jack_pote_dinhero_TextChanged(sender As Object, e As EventArgs) Handles Txt_Jack_pote_dinhero.TextChanged
        ' A blank money box falls back to the comma-decimal text "0,00", which the pot handler
        ' above compares against.
        If Trim(Txt_Jack_pote_dinhero.Text) = Nothing Then
            Txt_Jack_pote_dinhero.Text = "0,00"

        End If

        ' Mirror of the pot rule: pot "0" and money "150,00" disable the pot box; any other mix
        ' leaves both enabled.
        If fr_pote_10.Text = "0" And Txt_Jack_pote_dinhero.Text <> "0,00" Then
            fr_pote_10.Enabled = False
            Txt_Jack_pote_dinhero.Enabled = True

        Else

            fr_pote_10.Enabled = True
            Txt_Jack_pote_dinhero.Enabled = True

        End If

    End Sub
    '``````````````````````````````````````````````````````````````````````````````````````Evento de modificação

    Private Sub FrmIncluirTorneio_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Clears the highlight on the main menu item for this form once the form closes.
        FrmMenuPrincipal.IncluirTorneiosToolStripMenuItem1.BackColor = Color.Transparent
    End Sub
    Private Sub FrmIncluirTorneio_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.AutoScroll = True
        Dim tpBotoes As New ToolTip
        tpBotoes.AutoPopDelay = 5000
        tpBotoes.InitialDelay = 1000
        tpBotoes.ReshowDelay = 500
        tpBotoes.ShowAlways = True

        tpBotoes.SetToolTip(Btn_confimar, "Confirmar")
        tpBotoes.SetToolTip(Btn_Deletar, "Deletar")
        tpBotoes.SetToolTip(Btn_novo, "Adicionar torneio")
        tpBotoes.SetToolTip(Btn_duplicate, "Duplicar")
        tpBotoes.SetToolTip(Btn_trocar_caixa, "Trocar caixa")
        tpBotoes.SetToolTip(Btn_atualizar, "Atualizar")

        tpBotoes.SetToolTip(Btn_Cliente, "Clientes")
        tpBotoes.SetToolTip(Btn_Produtos, "Produtos")
        tpBotoes.SetToolTip(Btn_Fichas, "Fichas")
        tpBotoes.SetToolTip(Btn_Vincular_cartao, "Vincular cartões")
        tpBotoes.SetToolTip(Btn_Bar, "Bar")
        tpBotoes.SetToolTip(Btn_torneios, "Torneios")
        tpBotoes.SetToolTip(Btn_Cartaoes_abertos, "Cartões abertos")
        tpBotoes.SetToolTip(Btn_ranking, "Rankings")
        tpBotoes.SetToolTip(Btn_Relatorios, "Relatórios")
        '``````````````````````````````````````````````````````````````````````````Traz as permissao de usuario para tela

        FrmMenuPrincipal.Permissao_usuario()

        '=````````````````````````````````````````````````````````````````````````verifica timers desabilitados
        ModuloDesabilitar_timers.Timers_desabilitados()

        ' The wait form is closed later on both branches of the register check below.
        Frm_espera.Show()

        '````````````````````````````````````````````````````````````````````````Traz o nome de login e empresa no título do form

        Me.Text = FrmMenuPrincipal.Text + " <> TELA  : .:.INCLUIR TORNEIO.:."

        '````````````````````````````````````````````````````````````````````````````````````````````traz cor padrao
        Me.BackColor = FrmAccessoSist.BackColor
        ' The title label takes the same background colour as the form.
        Me.Lbl_Tititulo.BackColor = FrmAccessoSist.BackColor


        Me.fr_datadesc.DropDownAlign = LeftRightAlignment.Left

        '```````````````````````````````````````````````````````````````````````verifica conexao

        If MetodoConexao.ConectarLocal = False Then

            Call MetodoConexao.MysqlLocalConexao()
        End If
        ' The connection is attempted only once. If it still fails, the form is closed. Close does
        ' not leave this method, so the lines below still run.
        If MetodoConexao.ConectarLocal = False Then
            Me.Close()
        End If
        ' Copies the open register's id from the main menu into caixa_id.
        caixa_id = FrmMenuPrincipal.caixa_id

        '``````````````````````````````````````````````verifica se o caixa esta aberto atraves da tela principal
        If FrmMenuPrincipal.Nome_tela = "ERRO 101: Não existe caixa aberto" Then
            ' No open register: the picker and the refresh button are disabled and emptied, and
            ' the creation fields are cleared.
            DataGridView18.DataSource = Nothing
            Fr_torneio_10.Enabled = False
            Btn_atualizar.Enabled = False
            Fr_torneio_10.Text = Nothing
            fr_nome_10.Text = Nothing
            fr_nome_10.Enabled = False
            Limpa_tela_cria_torneio()
            Frm_espera.Close()

        Else
            '``````````````````````````````````````````````````````````````````````````Personalizar tela

            If CodigoEmp = CodEmpSyvoVo Or CodigoEmp > 0 Then

                ' Or does not short-circuit, so both comparisons are evaluated. Either one true
                ' swaps the money-jackpot panel for the dealer-percentage panel and relabels it as
                ' an admin fee.
                LBL_Valor_Dealer.Text = "Tx. Admin."
                Me.PnlJackPoDinheiro.Visible = False
                Me.PnlPerDealer.Visible = True
                Me.LblFichasBonusDealer.Text = "Tx. Admin."

            Else

                Me.PnlJackPoDinheiro.Visible = True
                Me.PnlPerDealer.Visible = False

            End If

            '<<<<< COLOCA EM PRIMEIRO DO DATAGRID O CASO SEJA SELECIONADO A OPÇÃO REBUY
            Call Button17_Click(sender, e)

            Frm_espera.Close()
        End If

    End Sub
    Sub Inicio()

        ' Called when tournament editing starts. It enables the picker, loads the list, clears the
        ' creation fields and reloads the ranking ids, leaving no ranking chosen.
        torn = 1
        Fr_torneio_10.Enabled = True
        fr_nome_10.Enabled = True
        Btn_atualizar.Enabled = True


        Call Busca_todos_torneio()
        Fr_torneio_10.Show()

        Call Limpa_tela_cria_torneio()

        Ler_id_ranking()
        Cbo_id_ranking.Text = Nothing

        fr_nome_10.ReadOnly = True

        ' These timers on the main menu and the login form are stopped while this form is in use.
        FrmMenuPrincipal.Timer2.Enabled = False
        FrmAccessoSist.Timer1.Enabled = False
        FrmMenuPrincipal.Timer1.Enabled = False

        '<<<<<<=``````````````````````````````````````````data grid  3
        Me.DataGridView17.Columns(0).SortMode = DataGridViewColumnSortMode.Programmatic
        ' Programmatic sort mode means a header click does not reorder the rows; sorting happens
        ' only when code asks for it.
        Me.DataGridView17.Columns(1).SortMode = DataGridViewColumnSortMode.Programmatic
        Me.DataGridView17.Columns(2).SortMode = DataGridViewColumnSortMode.Programmatic
        Me.DataGridView17.Columns(3).SortMode = DataGridViewColumnSortMode.Programmatic

    End Sub
    Sub Busca_todos_torneio()


        ' Fills the picker with one label per tournament, newest id first.
        Dim Sql_Command As String = Nothing

        Dim dt As DataTable
        dt = New DataTable

        Try

            '*=``````````````````````````````````````````````````````````````começo 1

            '*=```````````````````````````````````````````````````````````````````````````````limpa comando


            Dim ConsultaTorneios As MySqlCommand = connection.CreateCommand

            ' The shared connection is closed and reopened so the command runs on a freshly opened
            ' connection.
            connection.Close()
            connection.Open()

            '*=```````````````````````````````````````````````````````````````````````````````limpa string
            Sql_Command = Nothing
            '*=```````````````````````````````````````````````````````````````````````````````````````````msg sql
            Sql_Command = "select concat(substring(tr_nome,1,20),'  ',DATE_FORMAT(tr_data,'%d/%m/%Y %HH'),' - ',tr_id ) as Torneio from torneio order by tr_id desc ,DATE_FORMAT(tr_data,'%Y%m/%d%HH') desc"
            '*=```````````````````````````````````````````````````````````````````````````````````````````type comando
            ConsultaTorneios.CommandType = CommandType.Text
            ' Each label is the first 20 characters of tr_nome, two spaces, the formatted tr_data,
            ' " - " and tr_id. For a 30-character name, only its first 20 characters appear.
            ConsultaTorneios.CommandText = Sql_Command

            Try
                '*=``````````````````````````````````````````````````````````````terminando --  1

                dt.Load(ConsultaTorneios.ExecuteReader)

            Catch ex As Exception
                ' A failed query only shows its message. The empty table is still bound, so the
                ' picker ends up with no items.
                MsgBox(ex.Message)

            End Try

            '*=``````````````````````````````````````````````````````````começo 2

            pri = 0
            ' pri holds 0 only while the DataSource is being assigned and 1 afterwards. Assigning
            ' the DataSource raises SelectedValueChanged, which runs Ler_torneio.
            With Fr_torneio_10
                .DisplayMember = "Torneio"
                .DataSource = dt.DefaultView
                .DropDownStyle = ComboBoxStyle.DropDown
                ' With DropDown style and ListItems as the source, the user can type part of a
                ' label and the combo completes it from the loaded rows.
                .AutoCompleteSource = AutoCompleteSource.ListItems

            End With
            pri = 1


            ' Resets the altera_torneio_10 flag to 0 after every reload.
            altera_torneio_10 = 0

            '*=```````````````````````````````````````````````````````````````````````````````limpa comando


            connection.Close()
            ' The connection is left open for later calls.
            connection.Open()


            '*=``````````````````````````````````````````````````````````````terminando --  2

            ConsultaTorneios.Dispose()
            ConsultaTorneios = Nothing

        Catch ex As Exception
            ' Any other failure shows its message and skips clearing and focusing the combo.
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Clearing the text leaves no tournament shown after a reload, so the user must pick one.
        Fr_torneio_10.Text = Nothing

        Fr_torneio_10.Focus()

    End Sub

    Private Sub Fr_torneio_10_SelectedValueChanged(sender As Object, e As EventArgs) Handles Fr_torneio_10.SelectedValueChanged

        ' Runs on every selection change, including those raised by binding in
        ' Busca_todos_torneio.
        Ler_torneio()
    End Sub

End Class
