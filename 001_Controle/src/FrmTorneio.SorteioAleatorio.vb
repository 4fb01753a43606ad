' Keeps the per-day membership-fee report and reads the latest fee back, limits grid editing to
' digits, prints a prize payment receipt, runs the add-on purchase flow, checks whether a player
' already bought an entry, and draws a table and seat for a player. The methods share the form's
' connections (connection, connection5, connection6), and most of them close and reopen one before
' each query. Values travel between calls through form fields rather than return values: the draw
' reads AtualMesa and QtdJogMesa set by the two counting helpers, compares "mesa,posicao" keys
' against sorteio, and leaves its result in MesaJog and PosicaoJog. The print handlers read the
' grid row stored in linha_fichas, so ImprimirToolStripMenuItem_Click must set it before calling
' Print.
Imports MySql.Data.MySqlClient

Imports System.Drawing.Printing
Partial Public Class FrmTorneio
    Inherits Form

    ''' <summary>
    ''' One shared generator serves every draw; Random objects created in quick succession can get
    ''' the same time-based seed and so repeat the same sequence.
    ''' </summary>
    Private Shared ReadOnly geradorSorteio As New Random()

    ''' <summary>
    ''' Inserts or updates the relatorio_associados row for the member in cpf on the date built from
    ''' ano, mes and dia, storing cl_associado_valor against the current cash session and user. If
    ''' the existence check fails, the method exits silently and nothing is written. A failed insert
    ''' or update shows the error in a message box.
    ''' </summary>
    Private Sub CadastrarRelatorioAss()

        Dim cmd6 As MySqlCommand = connection.CreateCommand()
        Dim Reader6 As MySqlDataReader = Nothing

        ' Closing and reopening gives an open connection whatever state a previous method left it
        ' in. Closing it also ends any reader still attached to it, since a connection allows only
        ' one open reader at a time.
        connection.Close()
        connection.Open()
        cmd6.CommandText = Nothing
        cmd6.CommandText = "SELECT * FROM relatorio_associados WHERE ra_cpf=@ra_cpf And ra_data_associado=@ra_data_associado "
        cmd6.Parameters.AddWithValue("@ra_cpf", cpf)
        ' The date text is ano, mes and dia joined by hyphens exactly as those fields hold them,
        ' with no padding or other formatting added here.
        cmd6.Parameters.AddWithValue("@ra_data_associado", ano & "-" & mes & "-" & dia)

        Try
            Reader6 = cmd6.ExecuteReader
        Catch myerror As Exception
            Exit Sub
        End Try
        Dim SaberSeTem As Integer = 0

        If Reader6.Read Then
            SaberSeTem = 1
        End If
        ' Closing ends Reader6, so the same command object can be reused for the write that
        ' follows.
        connection.Close()


        If SaberSeTem = 0 Then

            connection.Close()
            connection.Open()

            cmd6.CommandText = Nothing
            ' The insert reuses the @ra_cpf and @ra_data_associado parameters already added to
            ' cmd6 for the SELECT. The cash-session id is concatenated straight into the SQL text.
            cmd6.CommandText = "INSERT INTO relatorio_associados(ra_cpf,ra_cx_id,ra_data_associado,ra_valor_assoc,ra_usuario)" &
            " VALUES (@ra_cpf," & FrmMenuPrincipal.caixa_id & ",@ra_data_associado,@cl_associado_valor,@ra_usuario)"
            cmd6.Parameters.AddWithValue("@ra_usuario", USUARIO)
            ' Declaring the type as Decimal sends the fee as a decimal value rather than letting
            ' AddWithValue infer a type from the variable.
            cmd6.Parameters.Add("@cl_associado_valor", MySqlDbType.Decimal)
            cmd6.Parameters("@cl_associado_valor").Value = cl_associado_valor
            Try
                cmd6.ExecuteNonQuery()
            Catch myerror As Exception
                MsgBox(myerror.Message)
            End Try
        Else
            connection.Close()
            connection.Open()
            cmd6.CommandText = Nothing
            ' The filter matches on member and date only, the same key as the existence check above.
            cmd6.CommandText = "UPDATE relatorio_associados SET ra_valor_assoc=@cl_associado_valor WHERE ra_cpf=@ra_cpf AND ra_data_associado=@ra_data_associado"
            cmd6.Parameters.AddWithValue("@ra_usuario", USUARIO)
            cmd6.Parameters.Add("@cl_associado_valor", MySqlDbType.Decimal)
            cmd6.Parameters("@cl_associado_valor").Value = cl_associado_valor

            Try
                cmd6.ExecuteNonQuery()
            Catch myerror As Exception
                MsgBox(myerror.Message)
            End Try

        End If


    End Sub

    ''' <summary>
    ''' Reads the fee from the newest relatorio_associados row of the current cash session into
    ''' cl_associado_valor. It first finds the highest ra_id for that session and then fetches that
    ''' row. If either query fails, or the second finds no row, cl_associado_valor keeps whatever
    ''' value it had before.
    ''' </summary>
    Private Sub MaxDatara_valor_assoc()

        Dim cmd6 As MySqlCommand = connection.CreateCommand()
        Dim Reader6 As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()
        cmd6.CommandText = Nothing
        cmd6.CommandText = "SELECT max(ra_id) as max_ra_id FROM relatorio_associados  WHERE ra_cx_id=" & FrmMenuPrincipal.caixa_id & " "

        Try
            Reader6 = cmd6.ExecuteReader
        Catch myerror As Exception

            Exit Sub
        End Try
        Dim maxtora_id As Integer = 0

        If Reader6.Read Then
            ' MAX over no matching rows still returns one row, but its value is NULL. In that case
            ' maxtora_id stays 0 and the second query looks for ra_id=0.
            If IsDBNull(Reader6("max_ra_id")) = False Then
                maxtora_id = Reader6("max_ra_id")
            End If
        End If
        ' Reopening discards the first reader before cmd6 runs its second query.
        connection.Close()
        connection.Open()
        cmd6.CommandText = Nothing
        cmd6.CommandText = "SELECT ra_valor_assoc FROM relatorio_associados  WHERE ra_cx_id=" & FrmMenuPrincipal.caixa_id & " AND ra_id=" & maxtora_id & " "

        Try
            Reader6 = cmd6.ExecuteReader
        Catch myerror As Exception
            Exit Sub
        End Try

        If Reader6.Read Then
            cl_associado_valor = CDbl(Reader6("ra_valor_assoc"))

        End If
        connection.Close()

    End Sub

    ''' <summary>
    ''' DataGridView reuses one editing TextBox across cells, so the digit filter is removed first.
    ''' This keeps handlers from piling up, and it also drops the filter when editing moves to
    ''' another column. The filter is attached only for column 5 (chip quantity) and column 8
    ''' (prize).
    ''' </summary>
    Private Sub Dgvtorneios_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles Dgvtorneios.EditingControlShowing
        If TypeOf (e.Control) Is TextBox Then
            Dim tb As TextBox = TryCast(e.Control, TextBox)
            RemoveHandler tb.KeyPress, AddressOf Tb_KeyPress
            If Dgvtorneios.CurrentCell.ColumnIndex = 5 Or Dgvtorneios.CurrentCell.ColumnIndex = 8 Then
                AddHandler tb.KeyPress, AddressOf Tb_KeyPress
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rejects every key that is neither a control character, such as Backspace, nor a digit.
    ''' Decimal separators and minus signs are therefore refused as well.
    ''' </summary>
    Private Sub Tb_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Not Char.IsControl(e.KeyChar) And Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Draws the prize receipt for grid row linha_fichas as one column of lines, moving y down
    ''' after each line. Each line is centred within a width of larg_pag from the left margin using
    ''' X = MarginBounds.X + round(0.5 × (larg_pag − text width)). For example, with larg_pag 90 and
    ''' a 60-unit-wide text, X is margin + 15. A text wider than larg_pag starts to the left of the
    ''' margin.
    ''' </summary>
    Private Sub PrintDocumentPremio_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentPremio.PrintPage
        Dim texto As String = Nothing
        Dim fonte As Font = New Font("Tahoma", 12)
        Dim tamanho As New SizeF
        Dim y As Integer = 0
        Dim larg_pag As Integer = 0
        Dim controle_coluna As Integer = 0
        Dim controle_linha As Integer = 0

        ' y is an absolute page position, not an offset from MarginBounds.Y. Printer graphics
        ' measure in hundredths of an inch by default.
        y = 30
        larg_pag = 100

        ' The current date and time are converted to text using the current culture's format.
        texto = DateTime.Now
        tamanho = e.Graphics.MeasureString(texto, fonte)
        e.Graphics.DrawString(texto, fonte, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (larg_pag - tamanho.Width)), y)
        y = y + 20
        larg_pag = 90

        ' Each font is disposed before the variable is pointed at a new one, so only the last font
        ' needs disposing at the end.
        fonte.Dispose()
        fonte = New Font("Tahoma", 12, FontStyle.Bold)
        texto = "Comprovante de pagamento"
        tamanho = e.Graphics.MeasureString(texto, fonte)
        e.Graphics.DrawString(texto, fonte, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (larg_pag - tamanho.Width)), y)
        y = y + 20
        larg_pag = 90

        fonte.Dispose()
        fonte = New Font("Tahoma", 12, FontStyle.Bold)
        texto = FrmMenuPrincipal.Nome_empresa
        tamanho = e.Graphics.MeasureString(texto, fonte)
        e.Graphics.DrawString(texto, fonte, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (larg_pag - tamanho.Width)), y)
        y = y + 25

        fonte.Dispose()
        fonte = New Font("Tahoma", 12, FontStyle.Bold)
        texto = "Torneio: " & nomemat
        tamanho = e.Graphics.MeasureString(texto, fonte)
        e.Graphics.DrawString(texto, fonte, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (larg_pag - tamanho.Width)), y)
        y = y + 30

        fonte.Dispose()
        fonte = New Font("Tahoma", 12)
        ' CDbl needs a numeric prize cell. FormatCurrency then applies the current culture's
        ' currency format.
        texto = "Prêmio: " & FormatCurrency(CDbl(Dgvtorneios.Rows(linha_fichas).Cells("Prêmio").Value))
        tamanho = e.Graphics.MeasureString(texto, fonte)
        e.Graphics.DrawString(texto, fonte, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (larg_pag - tamanho.Width)), y)
        y = y + 30

        ' The placement line is printed only when the Colocação cell holds something other than
        ' "0".
        If Dgvtorneios.Rows(linha_fichas).Cells("Colocação").Value <> "0" Then

            fonte.Dispose()
            fonte = New Font("Tahoma", 12)
            texto = ("Colocação: " & Dgvtorneios.Rows(linha_fichas).Cells("Colocação").Value)
            tamanho = e.Graphics.MeasureString(texto, fonte)
            e.Graphics.DrawString(texto, fonte, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (larg_pag - tamanho.Width)), y)
            y = y + 30
        End If

        ' The customer line combines the card number and the client name from the same row.
        texto = ("Cliente: " & Dgvtorneios.Rows(linha_fichas).Cells("Cartao").Value & " -" & Dgvtorneios.Rows(linha_fichas).Cells("Cliente").Value)

        fonte.Dispose()
        fonte = New Font("Tahoma", 10)
        tamanho = e.Graphics.MeasureString(texto, fonte)
        e.Graphics.DrawString(texto, fonte, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (larg_pag - tamanho.Width)), y)
        y = y + 25

        fonte.Dispose()
        fonte = New Font("Tahoma", 12)
        texto = (" Assinatura:_______________ ")

        tamanho = e.Graphics.MeasureString(texto, fonte)
        e.Graphics.DrawString(texto, fonte, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (larg_pag - tamanho.Width)), y)
        y = y + 20

        ' The logo path is resolved against the current working directory. Any failure, such as a
        ' missing file, is swallowed and the receipt prints without a logo. The image is drawn at
        ' x = larg_pag (90), not offset by the margin.
        Try
            Dim destinationFile As String = Nothing
            destinationFile = Environment.CurrentDirectory
            destinationFile = destinationFile & "\logo_empresa\logo_impressão\logo.png"

            Dim imageWidth = 75
            Dim imageHeigth = 50

            Using imgLogo As Image = Image.FromFile(destinationFile)
                e.Graphics.DrawImage(imgLogo, larg_pag, y, imageWidth, imageHeigth)
            End Using


        Catch myErro As Exception
        End Try

        fonte.Dispose()
        e.Graphics.RotateTransform(270)
        e.Graphics.Flush()

    End Sub

    ''' <summary>
    ''' The column of the current cell picks which receipt to print: column 5 prints the chip
    ''' receipt through PrintDocumentFichas, and column 8 prints the prize receipt through
    ''' PrintDocumentPremio. Printing happens only when the cell value is above 0 and printing is
    ''' enabled in FrmMenuPrincipal.e_imprimir. The chosen row is stored in linha_fichas for the
    ''' print handlers to read.
    ''' </summary>
    Private Sub ImprimirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripMenuItem.Click

        linha_fichas = Dgvtorneios.CurrentCell.RowIndex
        coluna_fichas = Dgvtorneios.CurrentCell.ColumnIndex

        If coluna_fichas = 5 Then '5 quantidade de fichas
            If Dgvtorneios.Rows(linha_fichas).Cells("Fichas").Value > 0 Then
                If FrmMenuPrincipal.e_imprimir = 1 Then  '          printar o comprovante de entrada? O sistema verificará se esta configurado para imprimir comprovante
                    Dim msg1 As String = "Deseja imprimir comprovante de classificação com a quantidade de fichas deste jogador?"
                    ' 36 is Yes/No buttons (4) plus the question icon (32).
                    Dim acao As String = 36
                    Dim holder As Short
                    ' MsgBox returns a MsgBoxResult, and answering No returns vbNo.
                    holder = MsgBox(msg1, acao)

                    If holder = vbNo Then
                        ' Declining leaves the handler entirely. Since the two column checks
                        ' exclude each other, no other print is skipped by this.
                        connection2.Close()
                        Exit Sub

                    End If

                    PrintDocumentFichas.Print()
                End If
            End If
        End If

        If coluna_fichas = 8 Then '8 premio
            If Dgvtorneios.Rows(linha_fichas).Cells("Prêmio").Value > 0 Then
                If FrmMenuPrincipal.e_imprimir = 1 Then  '          printar o comprovante de entrada? O sistema verificará se esta configurado para imprimir comprovante
                    Dim msg2 As String = "Deseja imprimir o recibo de pagamento relativo a premiação deste jogador?"
                    Dim acao2 As String = 36
                    Dim holder2 As Short
                    holder2 = MsgBox(msg2, acao2)

                    If holder2 = vbNo Then
                        connection2.Close()
                        Exit Sub

                    End If

                    PrintDocumentPremio.Print()
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' When altera_torneio is already 9, the click only resets the state and refreshes the screen.
    ''' Otherwise it saves the tournament purchase, adds add-on chips when the purchase type is
    ''' "AddOn", and checks altera_torneio again. If it is 9 at that point, the same refresh runs.
    ''' If not, the chip quantity is registered and, when printing is enabled, the entry receipt is
    ''' printed.
    ''' </summary>
    Private Sub AddonToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddonToolStripMenuItem.Click

        If altera_torneio = 9 Then
            es = 1
            altera_torneio = 0
            CbxPagoForma.Text = Nothing
            ' The refresh runs in this order: totals, open sales for the customer and overall, row
            ' and placement formatting, a card read, then the timer is restarted, tournament
            ' records are reloaded and focus returns to the card field.
            Totalizar_torneio()
            Busca_vendas_abertas_cliente_5()
            Busca_vendas_abertas_5()
            Format_Rows_4()
            Colocacao_format4()
            Format_Rows_5()
            Ler_cartao()

            Timer1.Enabled = True
            LoadTorneiosRecord()
            Fr_cartao_cliente_5.Focus()
            Timers_true()
        Else

            Grava_torneio()

            If CbxTipoCompra.Text = "AddOn" Then
                AddOn_fichas()
            End If

            If altera_torneio = 9 Then
                altera_torneio = 0
                es = 1

                altera_torneio = 0
                CbxPagoForma.Text = Nothing
                Totalizar_torneio()
                Busca_vendas_abertas_cliente_5()
                Busca_vendas_abertas_5()
                Format_Rows_4()
                Colocacao_format4()
                Format_Rows_5()
                Ler_cartao()

                Timer1.Enabled = True
                LoadTorneiosRecord()
                Fr_cartao_cliente_5.Focus()
                Timers_true()
                atualisar_as = 0

            Else

                ' Registrar_qtd_fichas is called only after mo_qtd_fichas is given the current
                ' qtd_fichas.
                mo_qtd_fichas = qtd_fichas
                Registrar_qtd_fichas()
                If FrmMenuPrincipal.e_imprimir = 1 Then  '          printar o comprovante de entrada? O sistema verificará se esta configurado para imprimir comprovante
                    If altera_torneio = 0 Then
                        ' Print errors are ignored, so a printer problem does not interrupt the
                        ' flow after the purchase has been saved.
                        Try
                            PrintDocument2.Print()
                        Catch myerror As Exception

                        End Try

                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets CompraEntradaJa when the movimento table holds exactly one entry row (mo_entrada=1) for
    ''' the current card, tournament and cpf. A count of 0 or of 2 or more leaves the flag False.
    ''' Any failure, whether parsing the tournament id or running the query, also leaves it False.
    ''' </summary>
    Public Sub VerificaSeFizEntradaJa()
        CompraEntradaJa = False
        qtd_entrada_prg_comp = 0
        Try
            Dim cmd16 As MySqlCommand = connection.CreateCommand()
            Dim Reader16 As MySqlDataReader = Nothing

            ' Takes the text after the last hyphen: "Name-15" gives "15", "A-B-15" gives "15".
            ' With no hyphen the whole text is taken and, unless it is all digits, the conversion
            ' throws, the outer Catch swallows it and CompraEntradaJa stays False.
            torneio_id = Me.fr_nome_mat_cartao_5.Text.Split("-").Last()

            connection.Close()
            connection.Open()

            cmd16.CommandText = "select count(mo_entrada) as qtd_entrada_prg_comp" &
            " from movimento " &
            " where mo_cartao=@mo_cartao AND mo_codmat=@mo_codmat AND mo_entrada=1 And mo_cpf=@mo_cpf"
            cmd16.Parameters.AddWithValue("@mo_cartao", numero)
            cmd16.Parameters.AddWithValue("@mo_codmat", torneio_id)
            cmd16.Parameters.AddWithValue("@mo_cpf", cpf)

            Try
                Reader16 = cmd16.ExecuteReader
            Catch myerror As MySqlException
                connection.Close()

                Exit Sub

            End Try

            If Reader16.Read Then
                If IsDBNull(Reader16("qtd_entrada_prg_comp")) = False Then
                    qtd_entrada_prg_comp = Reader16("qtd_entrada_prg_comp") 'quantidade de entradas neste programado para este programado cartão //este jogador deja fez entrada antes ?
                End If
            End If
        Catch myerror As Exception

        End Try
        ' qtd_entrada_prg_comp is reset at the start, so when the query fails the count is 0.
        ' Only a count of exactly 1 sets the flag.
        If qtd_entrada_prg_comp = 1 Then
            CompraEntradaJa = True
        End If
        connection.Close()
    End Sub

    ''' <summary>
    ''' Sets AtualNivel from the ultimo_uso row whose uu_id equals codmat, with 1 as the default
    ''' when no row is found. If the level name is "Pausa", the level becomes the previous one, and
    ''' it is pulled down to tr_reentrada_ate_nivel when exactly one above it. For example,
    ''' uu_id_nivel 6 with a pause and a limit of 4 gives 5, then 4. Any other name is converted to
    ''' a number; if that conversion throws, the catch leaves the value read from uu_id_nivel.
    ''' </summary>
    Private Sub AtualNivelSub()

        Dim cmd As MySqlCommand = connection6.CreateCommand()
        Dim Reader As MySqlDataReader = Nothing


        connection6.Close()
        connection6.Open()
        cmd.CommandText = "SELECT *FROM ultimo_uso where uu_id=" & codmat

        Try
            Reader = cmd.ExecuteReader()
        Catch myerror As Exception
            ' Both branches close the connection and exit, so AtualNivel keeps the value it had
            ' before this call.
            If myerror.Message = "Table 'controle_belviro.ultimo_uso' doesn't exist" Then
                connection6.Close()

                Exit Sub
            Else
                connection6.Close()

                Exit Sub
            End If
        End Try

        Dim Nomenivel As String = Nothing
        AtualNivel = 1
        If Reader.Read() Then

            Try

                If IsDBNull(Reader("uu_id_nivel")) = False Then
                    AtualNivel = Reader("uu_id_nivel")

                End If

                If IsDBNull(Reader("uu_nome_nivel")) = False Then
                    Nomenivel = Reader("uu_nome_nivel")
                    If Nomenivel = "Pausa" Then
                        AtualNivel -= 1
                        If AtualNivel - tr_reentrada_ate_nivel = 1 Then
                            AtualNivel = tr_reentrada_ate_nivel
                        End If
                    Else
                        AtualNivel = Nomenivel
                    End If
                End If

            Catch myerror As Exception
            End Try

        End If
        connection6.Close()

    End Sub

    ''' <summary>
    ''' Draws a table (MesaJog) and a seat (PosicaoJog) for the current player and records them
    ''' through GravarPosicaoeMesaSorteada and GravarUltimMesaPosicao. It stops with a message if
    ''' the table count or seats per table is not configured. The draw retries while the
    ''' "mesa,posicao" key is already in sorteio.
    ''' </summary>
    Private Sub PrimeroSorteioMesaAleatorios()

        If tr_qtd_mesas = 0 Then
            MsgBox("Não foi configurado a quantidade de mesa.")
        Else
            If tr_mesas_com = 0 Then
                MsgBox("Não foi configurado a quantidade de joogador por mesa.")
            Else

                ' tot_jog is the tournament's capacity, tables × players per table. For example, 5
                ' tables of 9 players gives 45.
                Dim tot_jog = tr_mesas_com * tr_qtd_mesas
                ' When the tournament is full and the purchase is a re-entry, the player's
                ' previous table is reused. If a previous seat is also known, the method exits
                ' keeping both. If not, a fresh draw runs below.
                If JogJaSortNoTorneio = tot_jog Then
                    If CbxTipoCompra.Text = "Reentrada" Then
                        If JogJaSortNoTorneio = tr_mesas_com * tr_qtd_mesas Then
                            'buscar última posição do ultimo jogador sorteado
                            If MesaJog_ant > 0 Then
                                MesaJog = MesaJog_ant
                            End If
                            If PosicaoJog_ant > 0 Then
                                PosicaoJog = PosicaoJog_ant
                                Exit Sub
                            End If
                        End If
                    End If

                End If

                connection6.Close()
                connection6.Open()
                Dim dataarr As String = DateAndTime.Now
                JogadorParaSortear = Nothing
                CpfParaSortear = Nothing
                CartaoParaSortear = Nothing
                TorneioParaSortear = Nothing
                MesaJog = 0
                PosicaoJog = 0
                QtdJogSOrt = 0
                QtdJogMesa = 0
                ' Random.Next excludes its upper bound, hence the +1. For example, tr_qtd_mesas 5
                ' gives Next(start, 6), so table 5 can be drawn.
                QtdMesaDisponivelParaSortear = tr_qtd_mesas + 1
                QtdJogadoPorMesa = tr_mesas_com + 1
                QtdJogSOrt = 0

                BotarSorteioJa_para_sorteio()

                If JogJaSortNoTorneio = tot_jog Then

                    LiberarMesaPosicao()
                    BotarSorteioJa_para_sorteio()
                End If

                Dim x As Decimal = Convert.ToDecimal(tr_mesas_com) Mod Convert.ToDecimal(tr_qtd_mesas)

                ' VB's / divides as Double before rounding up, so the per-table share is rounded
                ' up. For example, 9 players over 2 tables gives 4.5, so ProporJogMesa is 5.
                ProporJogMesa = Math.Ceiling(Convert.ToInt32(tr_mesas_com) / Convert.ToInt32(tr_qtd_mesas))

                ' A positive tr_mesa_ate replaces the highest table that can be drawn, using the
                ' same +1 for the exclusive bound.
                If tr_mesa_ate > 0 Then
                    QtdMesaDisponivelParaSortear = tr_mesa_ate + 1
                End If

                Try
                    ' The loop bound is read once on entry. QtdJogSOrt was set to 0 above, so the
                    ' body runs once.
                    For i As Integer = 0 To QtdJogSOrt
                        ' tr_sorteio_randomica 1 selects the sequential mode, which uses
                        ' AtualMesa, SubAtualMesa and UltimoPosicao. A value of 0 draws both table
                        ' and seat at random.
                        If tr_sorteio_randomica = 1 Then
                            MesaJog = AtualMesa

                            SubAtualMesa()
                        End If
                        JogadorParaSortear = nome
                        CpfParaSortear = cpf
                        CartaoParaSortear = numero
                        TorneioParaSortear = codmat

                        If tr_sorteio_randomica = 0 Then
                            MesaJog = geradorSorteio.Next(Sorteio_Apartir_Mesa, QtdMesaDisponivelParaSortear) '1 - Sorteio apartir da mesa
                            If JogJaSortNoTorneio < tot_jog - 2 Then
                                VerificarProximaMesaBaseaAultimaMesa()
                            End If

                            PosicaoJog = geradorSorteio.Next(Sorteio_Apartir_Posicao, QtdJogadoPorMesa) '1 - Sorteio apartir da 
                        Else
                            UltimoPosicao()
                        End If

                        ' The key joins table and seat with a comma; for example, table 3, seat 7
                        ' gives "3,7".
                        SortS = MesaJog & "," & PosicaoJog
                        Try
                            Dim cont_r As Integer = 0
                            Dim tentativas As Integer = 0
                            ' While the key is taken, the table is redrawn (random mode only), and
                            ' if the key is still taken the seat is redrawn. Once the key is free,
                            ' the table's current count is checked. If the table already holds
                            ' ProporJogMesa players, only the seat is redrawn: the loop leaves
                            ' when that new key is free and otherwise redraws the table. Since
                            ' cont_r is reset on most passes, tentativas is what stops the loop
                            ' after about 1000 passes.
                            Do
                                If sorteio.Contains(SortS) Then

                                    If tr_sorteio_randomica = 0 Then
                                        MesaJog = geradorSorteio.Next(Sorteio_Apartir_Mesa, QtdMesaDisponivelParaSortear) '1 - Sorteio apartir da mesa
                                        If JogJaSortNoTorneio < tot_jog - 2 Then
                                            VerificarProximaMesaBaseaAultimaMesa()
                                        End If

                                    End If

                                    SortS = MesaJog & "," & PosicaoJog
                                    ' In sequential mode the table stays fixed, so only the seat
                                    ' changes here.
                                    If sorteio.Contains(SortS) Then

                                        PosicaoJog = geradorSorteio.Next(Sorteio_Apartir_Posicao, QtdJogadoPorMesa) '1 - Sorteio apartir da 
                                        SortS = MesaJog & "," & PosicaoJog
                                        cont_r = 0
                                    End If
                                Else
                                    QtdJogMesa = 0
                                    ' QtdJogMesa is zeroed first, so a failed count reads as an
                                    ' empty table.
                                    BuscarSiChegouQtdJogPorMesas()

                                    If QtdJogMesa = ProporJogMesa Then

                                        PosicaoJog = geradorSorteio.Next(Sorteio_Apartir_Posicao, QtdJogadoPorMesa) '1 - Sorteio apartir da 
                                        SortS = MesaJog & "," & PosicaoJog
                                        If sorteio.Contains(SortS) Then
                                            If tr_sorteio_randomica = 0 Then
                                                MesaJog = geradorSorteio.Next(Sorteio_Apartir_Mesa, QtdMesaDisponivelParaSortear) '1 - Sorteio apartir da mesa
                                                If JogJaSortNoTorneio < tot_jog - 2 Then
                                                    VerificarProximaMesaBaseaAultimaMesa()
                                                End If

                                            End If
                                            SortS = MesaJog & "," & PosicaoJog
                                            cont_r = 0
                                        Else
                                            Exit Do
                                        End If
                                    Else
                                        Exit Do
                                    End If
                                    cont_r = 0
                                End If
                                cont_r += 1
                                tentativas += 1
                            Loop Until cont_r > 1000 Or tentativas > 1000
                        Catch myerror As Exception

                        End Try
                        ' Recording runs after the retry loop however it ended, including when an
                        ' exception inside it was swallowed.
                        GravarPosicaoeMesaSorteada()
                        GravarUltimMesaPosicao(MesaJog, codmat)
                    Next
                Catch myerror As MySqlException

                End Try

                connection6.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads the tournament's last drawn table from ultimo_sorteio into AtualMesa, then counts
    ''' fichas_torneio rows whose ft_colocacao equals MesaJog into QtdJogMesa. The count runs on
    ''' connection5 because Reader16 is still open on connection6. MesaJog itself is not changed
    ''' here.
    ''' </summary>
    Private Sub VerificarProximaMesaBaseaAultimaMesa() 'VerificarProximaMesaBaseaAultimaMesa   quando estiver sorteando o primieor jogador pode considerar essa funçao.
        Dim cmd16 As MySqlCommand = connection6.CreateCommand()

        Dim Reader16 As MySqlDataReader = Nothing

        connection6.Close()
        connection6.Open()
        cmd16.CommandText = "SELECT * FROM ultimo_sorteio WHERE uls_torneio=" & codmat & ";"
        Try
            Reader16 = cmd16.ExecuteReader
        Catch my As Exception
            ' A failure to read ultimo_sorteio is shown, and both AtualMesa and QtdJogMesa keep
            ' their previous values.
            MsgBox(my.Message)
            connection6.Close()
            Exit Sub
        End Try

        If Reader16.Read Then
            If IsDBNull(Reader16("uls_mesa")) = False Then
                AtualMesa = Reader16("uls_mesa")

            End If
        End If

        connection5.Close()
        Dim com16 As MySqlCommand = connection5.CreateCommand()
        Dim readerMesJog As MySqlDataReader = Nothing

        connection5.Close()
        connection5.Open()
        com16.CommandText = "Select count(ft_colocacao) As QtdJogMesa " &
                " FROM fichas_torneio WHERE ft_torneio_id=" & codmat & " And ft_colocacao=" & MesaJog & ""

        Try
            readerMesJog = com16.ExecuteReader
        Catch myerror As Exception

            Exit Sub
        End Try

        If readerMesJog.Read Then
            If IsDBNull(readerMesJog("QtdJogMesa")) = False Then
                QtdJogMesa = readerMesJog("QtdJogMesa")
            End If
        End If

        com16.Dispose()
        connection5.Close()
    End Sub
    ''' <summary>
    ''' Redraws the table once when it matches the last drawn table or when the table count equals
    ''' the seats per table, then refreshes AtualMesa and QtdJogMesa. The new draw can still hit the
    ''' same table.
    ''' </summary>
    Private Sub VerificarProxMes()
        If AtualMesa = MesaJog Or tr_mesas_com = QtdJogMesa Then '2 Sorteio apartir da próxima mesa.
            MesaJog = geradorSorteio.Next(Sorteio_Apartir_Mesa, QtdMesaDisponivelParaSortear)
            VerificarProximaMesaBaseaAultimaMesa()
        End If

    End Sub

    ''' <summary>
    ''' Counts fichas_torneio rows of tournament codmat whose ft_colocacao equals MesaJog into
    ''' QtdJogMesa. This is the same count as the second half of
    ''' VerificarProximaMesaBaseaAultimaMesa. On a query error QtdJogMesa is left unchanged, and the
    ''' draw loop zeroes it before each call.
    ''' </summary>
    Private Sub BuscarSiChegouQtdJogPorMesas()
        Dim com16 As MySqlCommand = connection5.CreateCommand()
        Dim readerMesJog As MySqlDataReader = Nothing

        connection5.Close()
        connection5.Open()
        com16.CommandText = "Select count(ft_colocacao) As QtdJogMesa " &
                " FROM fichas_torneio WHERE ft_torneio_id=" & codmat & " And ft_colocacao=" & MesaJog & ""

        Try
            readerMesJog = com16.ExecuteReader
        Catch myerror As Exception
            Exit Sub
        End Try

        If readerMesJog.Read Then
            If IsDBNull(readerMesJog("QtdJogMesa")) = False Then
                QtdJogMesa = readerMesJog("QtdJogMesa")
            End If
        End If
        com16.Dispose()
        connection5.Close()
    End Sub

End Class
