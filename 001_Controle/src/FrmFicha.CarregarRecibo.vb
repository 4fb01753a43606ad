' Runs the card ("fichas") screen of this form. The Load handler sets tooltips, permissions and
' timers and, only when a cash session is open, connects to the local MySQL database before
' loading sales and totals. The PrintPage handler draws a consumption receipt for the current card
' from form-level fields (numero, nome, nomemat, qtd, tipo_pag, caixa_id) that other handlers
' fill. A double-click on the movement grid loads one movement into the edit fields, and the
' keyboard handlers move focus, allow only digits in the card field and stop timers while the user
' types. Every query closes and reopens the shared connection before it runs.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class FrmFicha
    Inherits System.Windows.Forms.Form

    Private Sub FrmFicha_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The delays are in milliseconds: a tip appears after 1 second, stays 5 seconds, and takes
        ' 0.5 seconds to show when the pointer moves to another control.
        Dim ToolTip1 As New ToolTip()
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 1000
        ' The print box starts unchecked and is checked only when the main menu's e_imprimir flag
        ' equals exactly 1.
        chk_imprimir.Checked = False
        ToolTip1.ReshowDelay = 500
        If FrmMenuPrincipal.e_imprimir = 1 Then
            chk_imprimir.Checked = True
        End If
        ToolTip1.ShowAlways = True

        ToolTip1.SetToolTip(Bt_confirma_6, "Confirmar")
        ToolTip1.SetToolTip(Bt_exclui_6, "Deletar")
        ToolTip1.SetToolTip(BtnImprimir, "Imprimir")
        ToolTip1.SetToolTip(Bt_fecha_6, "Confirmar")
        ToolTip1.SetToolTip(Btnrelatorio, "Relatório do caixa")
        ToolTip1.SetToolTip(Btn_atualizar, "Atualizar")
        ToolTip1.SetToolTip(Btn_Cliente, "Clientes")
        ToolTip1.SetToolTip(Btn_Bar, "Bar")
        ToolTip1.SetToolTip(Btn_Vincular_cartao, "Vincular cartões")
        ToolTip1.SetToolTip(Btn_Cartaoes_abertos, "Cartões abertos")
        ToolTip1.SetToolTip(Btn_torneios, "Torneios")
        ToolTip1.SetToolTip(Btn_incluir_torneio, "Incluir torneios")
        ToolTip1.SetToolTip(Btn_ranking, "Rankings")
        ToolTip1.SetToolTip(Btn_trocar_caixa, "Trocar caixa")
        ToolTip1.SetToolTip(fr_cliente_cartao_6, "Seleciona o nome do cliente e aperta o teclado Enter")
        ToolTip1.SetToolTip(Btn_limpa_cartao, "Limpar o campo cartão para ver a lista dos clientes")
        ToolTip1.SetToolTip(Btnrelatorio, "Caixa")
        ToolTip1.SetToolTip(BTN_FICHALHO, "Fichário")

        ' Permissions and the module-wide timer shutdown run before any of this form's timers are
        ' switched on and before any data is loaded.
        FrmMenuPrincipal.Permissao_usuario()
        ModuloDesabilitar_timers.Timers_desabilitados()
        Timer3.Enabled = True
        Me.Text = FrmMenuPrincipal.Text + " <> TELA  : .:.FICHAS.:."
        Timers_false()
        Me.BackColor = FrmAccessoSist.BackColor
        Lbl_Tititulo.BackColor = FrmAccessoSist.BackColor
        ' A caixa_id of 0 means no cash session is open. It disables the report button below and
        ' sends Load down the Sem_caixa path, which runs no queries.
        caixa_id = FrmMenuPrincipal.caixa_id
        If CodigoEmp = CodEmpBrivoBex Or CodigoEmp > 0 Then
            PanelRake.Visible = True
        Else
            PanelRake.Visible = True
        End If
        If us_caixa_geral = 1 Then
            BtnCaixaGeral.Enabled = True
        Else
            BtnCaixaGeral.Enabled = True
        End If
        If FrmMenuPrincipal.caixa_id = 0 Then
            Btnrelatorio.Enabled = False
        Else
            Btnrelatorio.Enabled = True
        End If
        If FrmMenuPrincipal.caixa_id = 0 Then
            Sem_caixa()
            ' The wait form is closed on both branches, so it never stays open after Load.
            Frm_espera.Close()
        Else

            ' ConectarLocal is checked twice: the first check tries to connect, the second
            ' confirms it worked. If it is still false, the form closes and Load exits before any
            ' query runs.
            If ConectarLocal = False Then
                MysqlLocalConexao()
            End If
            If ConectarLocal = False Then
                Me.Close()
                Exit Sub
            End If
            Timer2.Enabled = True

            ' These loads run only after the connection check has passed, because they read from
            ' the database.
            Busca_vendas_abertas_6()
            Busca_material_cartao_6()
            Timer1.Enabled = True
            LoadRecord()
            LoadRecord1()

            ' The summary fields are reset to "0" rather than left blank, so the screen shows zero
            ' totals until a card is entered.
            Me.fr_cliente_cartao_6.Text = Nothing
            fr_quantidade_cartao_6.Text = "0"
            fr_total_6.Text = "0"
            fr_pagas_6.Text = "0"
            fr_recebido_6.Text = "0"
            fr_devol_6.Text = "0"
            fr_saldo_6.Text = "0"
            fr_tot_vale_6.Text = "0"
            fr_bar_6.Text = "0"
            Me.fr_cliente_cartao_6.Text = Nothing
            fr_tot_dev_6.Text = "0"
            fr_tot_rec_6.Text = "0"
            Val = 0
            TxtValorCartaoCobrado.Text = 0

            ' The main menu and access form timers are stopped while this screen is active.
            ' Timers_true then starts this form's timers once data is loaded and focus is on the
            ' card field.
            FrmMenuPrincipal.Timer2.Enabled = False
            FrmAccessoSist.Timer1.Enabled = False
            FrmMenuPrincipal.Timer1.Enabled = False
            Me.fr_cartao_cliente_6.Focus()
            Timers_true()

            Ultimo_tempo_Permanencia()
            Frm_espera.Close()
            Fazer_fechamento()
            ' The credit-limit panel is shown only when e_limite_cred equals 1. Any other value
            ' hides it.
            If FrmAccessoSist.e_limite_cred = 1 Then
                PanelLimiteCredito.Visible = True
            Else
                PanelLimiteCredito.Visible = False
            End If
            If CodigoEmp = CodEmpSyvoVo Or CodigoEmp > 0 Then
                Panel5129.Visible = True
            Else
                Panel5129.Visible = False
            End If
            BuscarTipoPag()
        End If

    End Sub

    ''' <summary>
    ''' The receipt is drawn from top to bottom, and ls_posicao_y grows by a fixed step after each
    ''' line. Each x position is MarginBounds.X plus half of (ls_posicao_x minus the text width), so
    ''' wider text shifts left. For example, with X = 100, ls_posicao_x = 90 and a text 150 wide, x
    ''' = 100 + CInt(0.5 * -60) = 70.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim texto As String = Nothing
        Dim prFont As Font = New Font("Tahoma", 12)
        Dim MedidasString As SizeF = New SizeF
        MedidasString = Nothing
        Dim ls_posicao_y As Integer = 0
        Dim ls_posicao_x As Integer = 0
        ls_posicao_y = 30
        ls_posicao_x = 100
        ' The date is turned into text by implicit conversion, so its format follows the current
        ' culture.
        texto = DateTime.Now
        MedidasString = e.Graphics.MeasureString(texto, prFont)
        e.Graphics.DrawString(texto, prFont, Brushes.Black, _
            e.MarginBounds.X + CInt(0.5 * (ls_posicao_x - MedidasString.Width)), _
            ls_posicao_y)
        ls_posicao_y = ls_posicao_y + 20

        ls_posicao_x = 90
        prFont = New Font("Tahoma", 12, FontStyle.Bold)
        texto = "CONSUMO FICHAS"
        MedidasString = e.Graphics.MeasureString(texto, prFont)
        e.Graphics.DrawString(texto, prFont, Brushes.Black, _
            e.MarginBounds.X + CInt(0.5 * (ls_posicao_x - MedidasString.Width)), _
            ls_posicao_y)
        ls_posicao_y = ls_posicao_y + 20

        ' A "Vale" payment adds a VALE heading. Further down, the same test leaves out the client
        ' number and name and only moves the cursor down 30.
        If CbxPagoForma.Text = "Vale" Then
            ls_posicao_x = 90
            prFont = New Font("Tahoma", 12, FontStyle.Bold)
            texto = "VALE"
            MedidasString = e.Graphics.MeasureString(texto, prFont)
            e.Graphics.DrawString(texto, prFont, Brushes.Black, _
                e.MarginBounds.X + CInt(0.5 * (ls_posicao_x - MedidasString.Width)), _
                ls_posicao_y)
            ls_posicao_y = ls_posicao_y + 20
        End If


        ls_posicao_x = 90
        prFont = New Font("Tahoma", 12, FontStyle.Bold)
        texto = FrmMenuPrincipal.Nome_empresa
        MedidasString = e.Graphics.MeasureString(texto, prFont)
        e.Graphics.DrawString(texto, prFont, Brushes.Black, _
            e.MarginBounds.X + CInt(0.5 * (ls_posicao_x - MedidasString.Width)), _
            ls_posicao_y)


        prFont = New Font("Tahoma", 12)
        If CbxPagoForma.Text <> "Vale" Then
            ls_posicao_y = ls_posicao_y + 25
            texto = "Cliente: " & numero
            MedidasString = e.Graphics.MeasureString(texto, prFont)
            e.Graphics.DrawString(texto, prFont, Brushes.Black, _
                e.MarginBounds.X + CInt(0.5 * (ls_posicao_x - MedidasString.Width)), _
                ls_posicao_y)
            ls_posicao_y = ls_posicao_y + 15
            texto = nome
            MedidasString = e.Graphics.MeasureString(texto, prFont)
            e.Graphics.DrawString(texto, prFont, Brushes.Black, _
                e.MarginBounds.X + CInt(0.5 * (ls_posicao_x - MedidasString.Width)), _
                ls_posicao_y)
            ls_posicao_y = ls_posicao_y + 30
        Else
            ls_posicao_y = ls_posicao_y + 30
        End If

        Dim mat_fechamento As String = Nothing
        mat_fechamento = nomemat
        texto = "FICHAS"
        prFont = New Font("Tahoma", 12, FontStyle.Bold)
        MedidasString = e.Graphics.MeasureString(texto, prFont)
        e.Graphics.DrawString(texto, prFont, Brushes.Black, _
                              e.MarginBounds.X + CInt(0.5 * (ls_posicao_x - MedidasString.Width)), _
                              ls_posicao_y)
        prFont = New Font("Tahoma", 12)

        ' The body lines use a reference width of 100 instead of 90, which shifts them 5 units
        ' right compared with the headings.
        ls_posicao_x = 100
        ls_posicao_y = ls_posicao_y + 20

        Dim signo_pag As String = Nothing
        signo_pag = " np"
        ' When the paid total is greater than the overall total, the shared tipo_pag is set to 9
        ' before the lookup. For example, 120 paid against 100 due gives 9. The change also stays
        ' in place for code that runs afterward.
        If CDec(fr_tot_pag_6.Text) > CDec(fr_tot_ger_6.Text) Then
            tipo_pag = 9
        End If

        BUSCAR_TIPO_PAG_ID("tp_id=" & tipo_pag & " ")
        ' signo_pag is always replaced here by the value the lookup left in TipoPagSing, so the
        ' initial " np" is never printed.
        signo_pag = TipoPagSing

        prFont = New Font("Tahoma", 12)
        texto = nomemat & "  " & qtd & signo_pag
        MedidasString = e.Graphics.MeasureString(texto, prFont)
        e.Graphics.DrawString(texto, prFont, Brushes.Black, _
                              e.MarginBounds.X + CInt(0.5 * (ls_posicao_x - MedidasString.Width)), _
                              ls_posicao_y)

        ls_posicao_y = ls_posicao_y + 20


        ' The query sums received and returned chips for each movement of this card in the current
        ' cash session. It counts only movements and materials with status 'F', and grouping by
        ' mo_id gives one row per movement.
        Dim command122 As MySqlCommand = connection.CreateCommand
        Dim Reader122 As MySqlDataReader = Nothing
        Dim somar_comanda_movimento_quantidade As Decimal = Nothing
        Dim somar_comanda_movimento_Pago As Decimal = Nothing
        Dim somar_comanda_movimento_Receb As Decimal = Nothing
        Dim somar_comanda_movimento_Devol As Decimal = Nothing
        Dim saldo_movimento_a As Decimal = Nothing

        somar_comanda_movimento_quantidade = Nothing
        somar_comanda_movimento_Pago = Nothing
        somar_comanda_movimento_Receb = Nothing
        somar_comanda_movimento_Devol = Nothing
        saldo_movimento_a = Nothing
        ' The shared connection is closed and reopened so the query always starts on a fresh open
        ' connection, whatever state earlier code left it in.
        connection.Close()
        connection.Open()
        command122.CommandText = "select cast(mo_quantidade as DECIMAL(10,0)) as Quantidade , " & _
            "cast(sum(mo_recebido) as DECIMAL(10,0)) as Receb, cast(sum(mo_devolvidas) as DECIMAL(10,0)) " & _
            "as Devol, mo_pago from movimento,material where mo_codmat = ma_codmat And ma_status = 'F' " & _
            " and mo_ma_status = 'F' and mo_cartao = @numero" &
            " and mo_cx_id = @caixa_id" &
            " group by mo_id order by mo_id"
        command122.Parameters.AddWithValue("@numero", numero)
        command122.Parameters.AddWithValue("@caixa_id", caixa_id)

        ' If the query fails, the handler shows the error and ends the page. The receipt then has
        ' only the header lines drawn so far.
        Try
            Reader122 = command122.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            connection.Close()
            Exit Sub
        End Try

        Dim Divida As Decimal = 0
        Dim saldo As Decimal = 0

        While (Reader122.Read)

            ' A Decimal set to Nothing is 0, so each running sum starts at zero and an empty
            ' result leaves all of them at zero.
            somar_comanda_movimento_quantidade = somar_comanda_movimento_quantidade + CDec(Reader122("Quantidade"))
            somar_comanda_movimento_Pago = somar_comanda_movimento_Pago + CDec(Reader122("mo_pago"))
            somar_comanda_movimento_Receb = somar_comanda_movimento_Receb + CDec(Reader122("Receb"))
            somar_comanda_movimento_Devol = somar_comanda_movimento_Devol + CDec(Reader122("Devol"))

        End While
        Reader122.Close()
        ' The debt is quantity minus (paid + returned − received). For example, quantity 10, paid
        ' 4, received 3 and returned 1 give saldo = 1 − 3 = −2, adjusted paid = 2, and debt = 8.
        saldo = somar_comanda_movimento_Devol - somar_comanda_movimento_Receb

        somar_comanda_movimento_Pago = somar_comanda_movimento_Pago + saldo

        saldo_movimento_a = somar_comanda_movimento_quantidade - somar_comanda_movimento_Pago

        texto = "________________________"
        MedidasString = e.Graphics.MeasureString(texto, prFont)
        e.Graphics.DrawString(texto, prFont, Brushes.Black, _
        e.MarginBounds.X + CInt(0.5 * (ls_posicao_x - MedidasString.Width)), _
        ls_posicao_y)

        ls_posicao_y = ls_posicao_y + 20

        ' The debt line and its underline are printed only for a positive balance. A zero or
        ' negative balance prints nothing here.
        If saldo_movimento_a > 0 Then
            ' Convert.ToInt32 rounds a fractional value to the nearest whole number, with halves
            ' going to the even neighbour.
            texto = "DIVIDA: " & Convert.ToInt32(saldo_movimento_a)
            MedidasString = e.Graphics.MeasureString(texto, prFont)
            e.Graphics.DrawString(texto, prFont, Brushes.Black, _
            e.MarginBounds.X + CInt(0.5 * (ls_posicao_x - MedidasString.Width)), _
            ls_posicao_y)

            ' The step here is only 8, so the underline sits just beneath the debt amount.
            ls_posicao_y = ls_posicao_y + 8
            texto = "________________________"
            MedidasString = e.Graphics.MeasureString(texto, prFont)
            e.Graphics.DrawString(texto, prFont, Brushes.Black, _
            e.MarginBounds.X + CInt(0.5 * (ls_posicao_x - MedidasString.Width)), _
            ls_posicao_y)

            ls_posicao_y = ls_posicao_y + 20
        End If

        'IMPRESSÃO 5160
        If FrmMenuPrincipal.codigo_empresa = 5160 Or FrmMenuPrincipal.codigo_empresa = 5161 Then
            ' For the two company codes tested above, a signature line is printed, followed by the
            ' client number and name in a 10-point font.
            ls_posicao_y = ls_posicao_y + 30
            prFont = New Font("Tahoma", 12)
            texto = "___________________ "
            MedidasString = e.Graphics.MeasureString(texto, prFont)
            e.Graphics.DrawString(texto, prFont, Brushes.Black, _
                        e.MarginBounds.X + CInt(0.5 * (ls_posicao_x - MedidasString.Width)), _
                        ls_posicao_y)
            ls_posicao_y = ls_posicao_y + 20
            texto = "Cliente: " & numero & " -" & nome
            prFont = New Font("Tahoma", 10)
            MedidasString = e.Graphics.MeasureString(texto, prFont)
            e.Graphics.DrawString(texto, prFont, Brushes.Black, _
                            e.MarginBounds.X + CInt(0.5 * (ls_posicao_x - MedidasString.Width)), _
                            ls_posicao_y)
            ls_posicao_y = ls_posicao_y + 20
        End If
        '' FIM 5160
        If signo_pag = " pgv" Then
            ' The same signature block is printed when the payment sign from the lookup equals "
            ' pgv". Otherwise the cursor just moves down 20.
            ls_posicao_y = ls_posicao_y + 30
            prFont = New Font("Tahoma", 12)
            texto = "___________________ "
            MedidasString = e.Graphics.MeasureString(texto, prFont)
            e.Graphics.DrawString(texto, prFont, Brushes.Black, _
                        e.MarginBounds.X + CInt(0.5 * (ls_posicao_x - MedidasString.Width)), _
                        ls_posicao_y)
            ls_posicao_y = ls_posicao_y + 20
            texto = "Cliente: " & numero & " -" & nome
            prFont = New Font("Tahoma", 10)
            MedidasString = e.Graphics.MeasureString(texto, prFont)
            e.Graphics.DrawString(texto, prFont, Brushes.Black, _
                            e.MarginBounds.X + CInt(0.5 * (ls_posicao_x - MedidasString.Width)), _
                            ls_posicao_y)
            ls_posicao_y = ls_posicao_y + 20
        Else
            ls_posicao_y = ls_posicao_y + 20
        End If

        texto = "Obrigado pela presença"
        prFont = New Font("Tahoma", 12, FontStyle.Bold)
        MedidasString = e.Graphics.MeasureString(texto, prFont)
        e.Graphics.DrawString(texto, prFont, Brushes.Black, _
            e.MarginBounds.X + CInt(0.5 * (ls_posicao_x - MedidasString.Width)), _
            ls_posicao_y)
        ls_posicao_y = ls_posicao_y + 20

        ' The logo path is built from the current working directory. Any failure, such as a
        ' missing file, is caught and ignored, so the receipt prints without the logo.
        Try
            Dim caminho_arq As String = Nothing

            caminho_arq = System.Environment.CurrentDirectory
            caminho_arq = caminho_arq & "\logo_empresa\logo_impressão\logo.png"

            Dim dwidth As Integer = 75
            Dim dheight As Integer = 50

            ' Using disposes the image after drawing, so the file is not kept locked. The logo is
            ' drawn 75 by 50 at the current cursor position.
            Using logo As System.Drawing.Image = System.Drawing.Image.FromFile(caminho_arq)
                e.Graphics.DrawImage(logo, _
                                     ls_posicao_x, ls_posicao_y, dwidth, dheight)
            End Using


            e.Graphics.RotateTransform(270)

            e.Graphics.Flush()
        Catch excecao As Exception
        End Try

    End Sub

    Private Sub DataGridView9_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView9.CellDoubleClick

        ' The sales refresh timer is stopped so the grid is not reloaded while a row is being
        ' edited.
        Timer_Atualizar_vendas.Enabled = False

        Try
            ' A double-click on the header row gives a RowIndex of -1. Reading that row throws,
            ' and the catch exits without changing anything.
            codmat = CStr(DataGridView9.Rows(e.RowIndex).Cells(0).Value)
            id = CStr(DataGridView9.Rows(e.RowIndex).Cells("Id").Value)
        Catch ex As Exception
            Exit Sub
        End Try

        Ler_material()
        ' The material label shows whatever nomemat holds after Ler_material has run, together
        ' with the code read from the grid.
        fr_nome_mat_cartao_6.Text = nomemat & " - " & codmat
        Dim command As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        command.CommandText = "SELECT * FROM movimento where mo_id = @id;"
        command.Parameters.AddWithValue("@id", id)
        Try
            reader = command.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            connection.Close()
            Exit Sub
        End Try
        ' When the movement is found, its values are copied into form-level fields and
        ' altera_ficha is set to 1, which marks the screen as editing an existing movement. If no
        ' row matches, altera_ficha is 0.
        If reader.Read Then
            saida = CStr(reader("mo_quantidade"))
            venda = CStr(reader("mo_valor"))
            Pago = CStr(reader("mo_pago"))
            Vale = CStr(reader("mo_vale"))
            entregue = CStr(reader("mo_entregue"))
            devolvidas = CDbl(reader("mo_devolvidas"))
            pago_6 = CDbl(reader("mo_recebido"))

            tipo_pag = CDbl(reader("mo_tipo_pag"))
            fr_quantidade_cartao_6.Text = saida
            fr_pago_6.Text = Convert.ToInt32(pago_6)
            fr_devolvidas_6.Text = Convert.ToInt32(devolvidas)
            ' A zero returned or received count is shown as a blank field instead of "0".
            If devolvidas = 0 Then
                fr_devolvidas_6.Text = Nothing
            End If
            If pago_6 = 0 Then
                fr_pago_6.Text = Nothing
            End If


            ' The stored payment type is turned into its description through the same lookup the
            ' receipt uses, and that description is shown in the combo box.
            BUSCAR_TIPO_PAG_ID("tp_id=" & tipo_pag & " ")

            CbxPagoFech.Text = TipoPagDescricao

            altera_ficha = 1
        Else
            altera_ficha = 0
            MsgBox("Error: Cartão não vinculado")
            fr_cartao_cliente_6.Focus()
        End If

        ' The connection is left open when the handler ends, ready for the next handler that uses
        ' it.
        connection.Close()
        connection.Open()
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control and Escape to the previous one. SuppressKeyPress keeps
    ''' the key from reaching the control itself, and both keys stop Timer3.
    ''' </summary>
    Private Sub KeyDown_KeyDown(sender As Object, e As KeyEventArgs) Handles _
        fr_cliente_cartao_6.KeyDown, fr_tot_vale_6.KeyDown, fr_saldo_6.KeyDown,
        fr_pagas_6.KeyDown, DtpPermanencia.KeyDown, fr_bar_6.KeyDown, fr_total_6.KeyDown,
        fr_rake_6.KeyDown,
        fr_recebido_6.KeyDown, fr_devol_6.KeyDown, fr_nome_mat_cartao_6.KeyDown,
        fr_quantidade_cartao_6.KeyDown, Bt_fecha_6.KeyDown, Bt_confirma_6.KeyDown,
        CbxPagoForma.KeyDown, CbxPagoFech.KeyDown, fr_valor_6.KeyDown,
        fr_devolvidas_6.KeyDown, fr_pago_6.KeyDown,
        TxtCaixa.KeyDown, TxtJackPote.KeyDown, TxtBar.KeyDown, TxtBonus.KeyDown

        ' Stop sound when Enter key is pressed.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
            Timer3.Enabled = False
        End If

        ' Check for ESCAPE key being pressed.
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
            Timer3.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' An empty or whitespace-only card number resets the summary fields. Any other text stops
    ''' timers 4, 3, 2 and the sales refresh, so automatic updates cannot overwrite the screen while
    ''' a card is typed.
    ''' </summary>
    Private Sub Fr_cartao_cliente_6_TextChanged(sender As Object, e As EventArgs) Handles fr_cartao_cliente_6.TextChanged
        Timer_Atualizar_vendas.Enabled = False
        ' Trim of a whitespace-only string gives "", and in Visual Basic "" compares equal to
        ' Nothing, so that case counts as empty.
        If Trim(fr_cartao_cliente_6.Text) = Nothing Then
            Me.fr_cliente_cartao_6.Text = Nothing
            fr_quantidade_cartao_6.Text = "0"
            fr_total_6.Text = "0"
            fr_pagas_6.Text = "0"
            fr_recebido_6.Text = "0"
            fr_devol_6.Text = "0"
            fr_saldo_6.Text = "0"
            fr_tot_vale_6.Text = "0"
            fr_bar_6.Text = "0"
            Me.fr_cliente_cartao_6.Text = "0"
            fr_tot_dev_6.Text = "0"
            fr_tot_rec_6.Text = "0"
        End If
        If Trim(Me.fr_cartao_cliente_6.Text) <> Nothing Then
            Timer4.Enabled = False
            Timer_Atualizar_vendas.Enabled = False
            Timer3.Enabled = False
            Timer2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Digits and control keys such as Backspace pass through. Any other typed character is blocked
    ''' and shows an error message. Every branch except a plain digit also stops Timer3.
    ''' </summary>
    Private Sub Fr_cartao_cliente_6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fr_cartao_cliente_6.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
            Timer3.Enabled = False
        Else
            ' Se ela não for um número
            Timer3.Enabled = False
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Critical, "ERRO")
        End If
    End Sub

End Class
