' Refreshes the tournament closing screen on a timer and totals one tournament's money and chips
' for the open cash session. Each tick either clears and locks the closing controls when the main
' menu reports no open cash register, or unlocks them and runs Fazer_fechamento. Totalizar_torneio
' runs a chain of queries that adds entry, rebuy and add-on money into tr_valor and keeps chips in
' separate counters. It then splits the money into house fee, dealer fee and pot before calling
' Relatorio_vendas. When rebuys have their own price table, Ver_rebuy_cliente prices each rebuy
' row and can set msg_pri to 2, which a later tick turns into an alert.
Imports MySql.Data.MySqlClient

Partial Public Class FrmFicha
    Inherits System.Windows.Forms.Form


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick


        ' The check is an exact match on the main menu's message text, so any other value of
        ' Nome_tela takes the Else branch and enables the closing controls.
        If Controle.FrmMenuPrincipal.Nome_tela = "ERRO 101: Não existe caixa aberto" Then
            dt = Nothing
            DataGridView8.DataSource = Nothing
            DataGridView9.DataSource = Nothing

            fr_cartao_cliente_6.Enabled = False
            fr_quantidade_cartao_6.Enabled = False
            CbxPagoFech.Enabled = False
            CbxPagoForma.Enabled = False
            CbxPagoFech.Enabled = False
            fr_cartao_cliente_6.Text = vbNullString
            fr_quantidade_cartao_6.Text = "0"
            fr_total_6.Text = "0"
            fr_pagas_6.Text = "0"
            fr_recebido_6.Text = "0"
            fr_devol_6.Text = "0"
            fr_saldo_6.Text = "0"
            fr_tot_vale_6.Text = "0"
            fr_bar_6.Text = "0"
            fr_cliente_cartao_6.Items.Clear()
            fr_tot_dev_6.Text = "0"
            fr_tot_rec_6.Text = "0"
            fr_tot_ger_6.Text = "0"
            fr_tot_pag_6.Text = "0"
            fr_tot_dev_6.Text = "0"
            fr_tot_rec_6.Text = "0"
            fr_pago_6.Text = "0"
            fr_troco_6.Text = "0"
            fr_devolvidas_6.Text = "0"
            fr_valor_6.Text = "0"
            fr_rake_6.Text = "0"
            LoadRecord()
            LoadRecord1()

        Else
            fr_cartao_cliente_6.Enabled = True
            fr_quantidade_cartao_6.Enabled = True
            CbxPagoFech.Enabled = True
            CbxPagoForma.Enabled = True
            CbxPagoFech.Enabled = True
            Fazer_fechamento()
            If msg_pri = 2 Then
                ' The timer is stopped before the modal box so further ticks cannot raise the same
                ' alert again while it is open. Nothing in this method turns the timer back on.
                Timer1.Enabled = False
                MsgBox("Alerta: Você deve Cadastrar no Rebuy de numero: " & wnr_rebuy & " porque vendeu Rebuy como AddOn " & "sua Tela Trava enquando não arrumar")
                ' Lowering msg_pri back to 1 means the alert appears once for each time
                ' Ver_rebuy_cliente raises the flag.
                msg_pri = 1
            End If
        End If


    End Sub



    ''' <summary>
    ''' Needs both caixa_id and codmat to be set. It leaves early, without a report, when either is
    ''' zero or when any query fails.
    ''' </summary>
    Private Sub Totalizar_torneio()
        If caixa_id = 0 Then Exit Sub
        Dim tr_valor As Decimal = 0
        Dim tr_fichas_e As Integer = 0
        Dim tr_fichas_a As Integer = 0
        Dim tr_nr_time_chip As Integer = 0
        Dim tr_time_china_t As Integer = 0
        Dim tr_fichas As Integer = 0
        Dim tr_taxa As Decimal = 0
        Dim tr_valor_total As Decimal = 0
        Dim tr_taxa_dealer As Decimal = 0
        Dim tr_time_chip As Integer = 0
        Dim tr_tempo_time_chip As Date
        Dim tr_garantidos As Decimal = 0
        Dim tr_pote As Decimal = 0
        ' These counters are cleared before the codmat guard, so they read zero even when the
        ' method exits there.
        nr_rebuy_1 = 0
        nr_rebuy_2 = 0
        If codmat = 0 Then
            Exit Sub
        End If
        Dim cmd3 As MySqlCommand = connection.CreateCommand
        Dim reader3 As MySqlDataReader = Nothing
        connection.Close()
        connection.Open() 'abrir soma de entrada
        ' Counts the entry movements of this tournament in the current cash session, with their
        ' summed value, and takes the per-entry chips, fee percentage, time-chip settings, dealer
        ' fee, guarantee and pot percentage from the joined torneio row.
        cmd3.CommandText = "select count(mo_entrada) as tr_entrada,sum(mo_valor) as tr_valor, tr_fichas_entrada as tr_fichas, tr_taxa,tr_time_chip,tr_tempo_time_chip,tr_taxa_dealer, tr_garantidos as Garantidos, tr_pote as Pote from movimento,torneio where mo_cx_id = " & caixa_id & " and mo_ma_status = 'T' and mo_codmat = tr_id and mo_entrada = 1  and mo_codmat = " & codmat & " group by mo_entrada "
        Try
            reader3 = cmd3.ExecuteReader
        Catch mysql_ex As Exception
            MsgBox(mysql_ex.Message)
            connection.Close()
            Exit Sub
        End Try
        If reader3.Read() Then
            tr_entrada = CInt(CStr(reader3.Item("tr_entrada"))) 'conta quantidade de entrada
            tr_valor = reader3.Item("tr_valor") ' soma o valor de entrada primeira fase
            tr_fichas_e = reader3.Item("tr_fichas") 'fichas de entrada
            tr_taxa = reader3.Item("tr_taxa")
            tr_time_chip = CInt(CDec(reader3.Item("tr_time_chip")))
            tr_tempo_time_chip = CDate(CStr(reader3.Item("tr_tempo_time_chip")))
            tr_taxa_dealer = reader3.Item("tr_taxa_dealer")
            ' Chips per entry times the number of entries; for example 5000 chips and 10 entries
            ' give 50000.
            tr_fichas_e = tr_fichas_e * tr_entrada
            tr_garantidos = reader3.Item("garantidos")
            tr_pote = reader3.Item("pote")
        End If
        connection.Close() ' fechar soma de entrada
        connection.Open() 'abre soma do tempo
        ' Counts only the entries made before the time-chip deadline, because only those earn the
        ' bonus chips.
        cmd3.CommandText = "select count(mo_entrada) as tr_nr_time_chip,tr_tempo_time_chip, tr_time_chip,mo_data from movimento,torneio  where mo_cx_id = " & caixa_id & " and mo_data < tr_tempo_time_chip and mo_ma_status = 'T' and mo_codmat = tr_id and mo_entrada = 1  and mo_codmat = " & codmat & " group by mo_entrada "
        Try
            reader3 = cmd3.ExecuteReader
        Catch mysql_ex As Exception
            MsgBox(mysql_ex.Message)
            connection.Close()
            Exit Sub
        End Try
        If reader3.Read() Then
            tr_time_chip = CInt(CStr(reader3.Item("tr_time_chip")))
            tr_nr_time_chip = CInt(CStr(reader3.Item("tr_nr_time_chip")))
            ' Bonus chips times early entries; for example 500 and 4 give 2000.
            tr_time_china_t = tr_time_chip * tr_nr_time_chip
        End If
        connection.Close()  'fecha soma do tempo

        connection.Open() 'abrir quantidade fichas e valor de rebuy enquando não fechar
        cmd3.CommandText = "SELECT * from rebuy where re_id =" & codmat
        Try
            reader3 = cmd3.ExecuteReader
        Catch mysql_ex As Exception
            MsgBox(mysql_ex.Message)
            connection.Close()
            Exit Sub
        End Try
        ' rebuy_fichas is a form field and is reset here. With no rebuy row it stays 0.
        rebuy_fichas = 0
        If reader3.Read() Then
            rebuy_fichas = reader3.Item("re_fichas")
            rebuy_valor = reader3.Item("re_valor")
        End If
        connection.Close() ' fechar quantidade fichas e valor de rebuy enquando não fechar

        connection.Open() 'abrir soma total de Rebuy e numero fichas de rebuy caso não tenha cadastro
        ' A zero here means no row exists in the rebuy table for this tournament. Every rebuy then
        ' gets the flat chip amount from torneio, and the Else branch prices each rebuy by its
        ' position for that client.
        If rebuy_fichas = 0 Then
            cmd3.CommandText = "select count(mo_rebuy) as tr_rebuy,sum(mo_valor) as tr_valor, tr_fichas_rebuy as tr_fichas from movimento,torneio where mo_cx_id = " & caixa_id & " and mo_ma_status = 'T' and mo_codmat = tr_id and mo_rebuy = 1  and mo_codmat = " & codmat & " group by mo_entrada "
            Try
                reader3 = cmd3.ExecuteReader
            Catch mysql_ex As Exception
                MsgBox(mysql_ex.Message)
                connection.Close()
                Exit Sub
            End Try
            If reader3.Read() Then
                tr_rebuy = CInt(CStr(reader3.Item("tr_rebuy"))) 'conta quantidade de rebuy
                nr_rebuy_1 = tr_rebuy
                tr_valor = tr_valor + CDec(reader3.Item("tr_valor")) ' soma o valor de rebuy
                tr_fichas_r = reader3.Item("tr_fichas") 'Conta fichas de rebuy
                ' For example 3 rebuys at 4000 chips give 12000.
                tr_fichas_r = tr_fichas_r * tr_rebuy ' multiplica a qtd ficha pela quantidde de rebuy
            End If
        Else ' verificar o cadastro da forma no Rebuy
            ' Counters and the previous-client marker start empty so that the first row read is
            ' treated as a new client.
            nr_rebuy = Nothing
            nr_rebuy_1 = Nothing
            nr_rebuy_2 = Nothing
            tr_rebuy = Nothing
            tr_fichas_r = Nothing
            cliente_nov = Nothing
            cliente_ant = Nothing
            connection.Close()
            connection.Open()
            Dim cont_c As Integer = 0
            ' Grouping by mo_id keeps one row per rebuy movement. Ordering by card keeps a
            ' client's rebuys next to each other, which Ver_rebuy_cliente depends on when it
            ' compares each row with the one before.
            cmd3.CommandText = "SELECT mo_cartao as Cartao,min(mo_data) as Data, cast(sum(mo_quantidade * mo_valor) as DECIMAL(10,2)) as Total, if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, mo_status as 'Situação', sum(mo_entrada) as E, sum(mo_rebuy) as R, sum(mo_addon) as A FROM(movimento, material, cliente) where mo_cx_id = " & caixa_id & " and mo_codmat = ma_codmat and mo_codmat = " & codmat & " and ma_status = 'T' and mo_ma_status = 'T' and mo_cpf = cl_cpf and mo_codmat > 0 and mo_rebuy = 1  group by mo_cartao,mo_status,mo_codmat,mo_id order by mo_cartao,mo_status,mo_codmat"
            Try
                reader3 = cmd3.ExecuteReader
            Catch mysql_ex As Exception
                MsgBox(mysql_ex.Message)
                connection.Close()
                Exit Sub
            End Try
            ' cont_c is never changed, so the loop ends only when no rows are left or a
            ' MySqlException is caught.
            While cont_c = 0
                Try
                    If reader3.Read() Then
                        cliente_nov = reader3.Item("cliente")
                        ' Runs on connection1 because reader3 is still open on connection, and a
                        ' MySQL connection allows only one open reader at a time.
                        Ver_rebuy_cliente()
                    Else
                        Exit While
                    End If
                Catch mysql_Exc As MySqlException
                    MsgBox("Error: " & mysql_Exc.ToString)
                    Exit While
                Finally
                End Try
            End While
            connection.Close()
            connection.Open()
            cmd3.CommandText = "select count(mo_rebuy) as tr_rebuy,sum(mo_valor) as tr_valor, tr_fichas_rebuy as tr_fichas from movimento,torneio where mo_cx_id = " & caixa_id & " and mo_ma_status = 'T' and mo_codmat = tr_id and mo_rebuy = 1  and mo_codmat = " & codmat & " group by mo_entrada "
            Try
                reader3 = cmd3.ExecuteReader
            Catch mysql_ex As Exception
                MsgBox(mysql_ex.Message)
                connection.Close()
                Exit Sub
            End Try
            ' Only the money comes from this query. The rebuy count and chips in this branch were
            ' already built row by row in Ver_rebuy_cliente.
            If reader3.Read() Then tr_valor = tr_valor + CDec(reader3.Item("tr_valor"))
        End If
        connection.Close() 'fechar soma total de rebuy

        connection.Open() 'abrir soma de AddOn
        ' Add-ons are priced flat: chips per add-on from torneio times the number of add-on
        ' movements.
        cmd3.CommandText = "select count(mo_addon) as tr_addon,sum(mo_valor) as tr_valor, tr_fichas_addon as tr_fichas from movimento,torneio where mo_cx_id = " & caixa_id & " and mo_ma_status = 'T' and mo_codmat = tr_id and mo_addon = 1  and mo_codmat = " & codmat & " group by mo_entrada "
        Try
            reader3 = cmd3.ExecuteReader
        Catch mysql_ex As Exception
            MsgBox(mysql_ex.Message)
            connection.Close()
            Exit Sub
        End Try
        If reader3.Read() Then
            tr_addon = CInt(CStr(reader3.Item("tr_addon"))) 'conta quantidade de addon
            tr_valor = tr_valor + CDec(reader3.Item("tr_valor")) ' soma o valor de addon
            tr_fichas_a = reader3.Item("tr_fichas") 'conta fichas de addon
            tr_fichas_a = tr_fichas_a * tr_addon 'multiplica a qtd ficha pela quantidde de addon
        End If
        connection.Close() ' fechar soma de AddOn

        connection.Open() 'somar totalizador de fichas
        ' The chip total adds entry, rebuy, add-on and early-entry bonus chips.
        tr_fichas = tr_fichas_e + tr_fichas_r + tr_fichas_a + tr_time_china_t
        Dim vtd_tx_deale As Decimal = 0
        Dim taxa_de_dealer_valor As Decimal = 0
        Dim vtd_pot_total As Decimal = 0
        If tr_garantidos > 0 Then
            tr_valor_total = tr_valor - tr_garantidos - (tr_entrada * tr_taxa_dealer)
            tr_valor_total = tr_valor - (tr_entrada * tr_taxa_dealer)
            tr_valor_total = tr_valor - (tr_entrada * tr_taxa_dealer)
            tr_valor_total = tr_valor - (tr_entrada * tr_taxa_dealer)
            ' With a guarantee, the fee is taken after the dealer fee. For example, tr_valor 1000
            ' with 10 entries at a dealer fee of 10 leaves 900, and a 10% fee gives 90.
            tr_valor_total = tr_valor_total * (tr_taxa / 100)
            tr_valor_total = Math.Round(tr_valor_total)

            vtd_tx_deale = (tr_entrada * tr_taxa_dealer)
            vtd_tx_deale = Math.Round(vtd_tx_deale)
            ' Continuing the example, a 5% pot gives (1000 - 100 - 90) * 0.05 = 40.5, which leaves
            ' 769.5 in taxa_de_dealer_valor.
            vtd_pot_total = ((tr_valor - vtd_tx_deale - tr_valor_total) * (tr_pote / 100))
            taxa_de_dealer_valor = tr_valor - vtd_tx_deale - tr_valor_total - vtd_pot_total
            ' If the guarantee of 2000 is more than that 769.5, the total becomes 1000 - 100 -
            ' 2000 = -1100 and the pot becomes 5% of 2000 = 100.
            If tr_garantidos > taxa_de_dealer_valor Then
                tr_valor_total = (tr_valor - vtd_tx_deale - tr_garantidos)
                vtd_pot_total = (tr_garantidos * (tr_pote / 100))
            End If



        Else
            vtd_tx_deale = (tr_entrada * tr_taxa_dealer)
            vtd_tx_deale = Math.Round(vtd_tx_deale)
            ' Without a guarantee, the fee is a straight percentage of all money collected and the
            ' dealer fee is not subtracted; for example 1000 at 10% gives 100.
            tr_valor_total = tr_valor * (tr_taxa / 100)
        End If


        Relatorio_vendas()

    End Sub
    ''' <summary>
    ''' Prices one rebuy row using cliente_nov compared with cliente_ant. It adds the chips to
    ''' tr_fichas_r and moves the marker forward. If its query fails, it leaves before counting that
    ''' row.
    ''' </summary>
    Private Sub Ver_rebuy_cliente()
        Dim cmd6 As MySqlCommand = connection1.CreateCommand
        Dim reader6 As MySqlDataReader = Nothing
        'rebuy 
        If cliente_nov <> cliente_ant Then
            nr_rebuy = 1
            ' nr_rebuy_1 counts first rebuys and nr_rebuy_2 counts the later ones.
            nr_rebuy_1 += 1
            connection1.Close()
            connection1.Open()
            cmd6.CommandText = "SELECT * from rebuy where re_id =" & codmat & " and re_rebuy = " & nr_rebuy
            Try
                reader6 = cmd6.ExecuteReader
            Catch mysql_ex As Exception
                MsgBox(mysql_ex.Message)
                connection1.Close()
                Exit Sub
            End Try
            If reader6.Read() Then
                rebuy_fichas = reader6.Item("re_fichas")
                rebuy_valor = reader6.Item("re_valor")
            Else
                wnr_rebuy = nr_rebuy
                ' With no price row for this position, the fichas_rebuy_10 and valor_rebuy_10
                ' amounts are used, and wnr_rebuy records the position for the alert text.
                rebuy_fichas = fichas_rebuy_10
                rebuy_valor = valor_rebuy_10
            End If
        Else
            nr_rebuy += 1
            nr_rebuy_2 += 1
            connection1.Close()
            connection1.Open()
            cmd6.CommandText = "SELECT * from rebuy where re_id =" & codmat & " and re_rebuy = " & nr_rebuy
            Try
                reader6 = cmd6.ExecuteReader
            Catch mysql_ex As Exception
                MsgBox(mysql_ex.Message)
                connection1.Close()
                Exit Sub
            End Try
            If reader6.Read() Then
                rebuy_fichas = reader6.Item("re_fichas")
                rebuy_valor = reader6.Item("re_valor")
            Else
                wnr_rebuy = nr_rebuy
                ' Only a missing row for a second or later rebuy sets the flag that Timer1_Tick
                ' turns into the alert.
                msg_pri = 2
                rebuy_fichas = fichas_rebuy_10
                rebuy_valor = valor_rebuy_10
            End If
        End If
        ' The rebuy count and chip total grow by one row for each call, whichever branch priced
        ' it.
        tr_rebuy += 1
        tr_fichas_r += rebuy_fichas
        cliente_ant = cliente_nov
    End Sub


End Class
