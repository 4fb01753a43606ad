' Works out the price and chip count for one kind of tournament sale, and handles the button that
' closes this screen and opens the reports dialog from the main menu. Ver_precio_tipovenda reads
' the tournament row chosen in fr_nome_mat_cartao_5 over the shared connection2. When that row has
' no rebuy price, it also reads per-rebuy prices over connection1. It then fills
' Txt_ver_precio_tipovenda and Txt_Qtd_fichas_da_venda according to the text in CbxTipoCompra.
' Before calling the chip helpers it sets shared fields such as vez, count_rebuy, fichas_rebuy_10
' and ValorPerDealer, and it reads qtd_fichas after each helper call.
Imports System.Drawing.Printing

Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    ' variaveis globais da tela GESTAO DE TORNEIOS/COMANDOS/

    Private Sub Btn_Relatorios_Click(sender As Object, e As EventArgs) Handles Btn_Relatorios.Click

        ' Timers and local connections are shut down before this form is closed and the reports
        ' screen takes over.
        ModuloDesabilitar_timers.Timers_desabilitados()
        MetodoConexao.FecharLocalConexoes()
        ' This form closes first, so the reports dialog shown below is not stacked over it.
        Close()
        ' Disposing the default instance means the next reference to FrmRelatorios builds a new
        ' form, so the dialog opens without state from an earlier use.
        FrmRelatorios.Dispose()
        FrmRelatorios.Close()
        Frm_espera.Close()

        ' Any exception while the reports dialog is handed to the menu is swallowed.
        Try
            ' BeginInvoke queues ShowDialog on the main menu's UI thread, so the dialog opens only
            ' after this click handler has returned and this form has closed, and the modal loop
            ' runs under the menu rather than this form.
            FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmRelatorios.ShowDialog()))

        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Fills the price box and the chip-count box for the sale type in CbxTipoCompra and the
    ''' tournament in fr_nome_mat_cartao_5. Each sale type is matched by exact text in its own If,
    ''' so text that matches none leaves the price box with whatever it held before and the chip box
    ''' at 0.
    ''' </summary>
    Sub Ver_precio_tipovenda()

        ' In VB, comparing a String to Nothing is true for an empty string, so a blank or
        ' spaces-only sale type sets both boxes to 0 and skips the database.
        If Trim(CbxTipoCompra.Text) = Nothing Then
            Txt_ver_precio_tipovenda.Text = "0"
            Txt_Qtd_fichas_da_venda.Text = "0"

        ElseIf Trim(fr_nome_mat_cartao_5.Text) = Nothing Then
            '------------------------------ Nada --------------------------------------------

        Else
            ' vez is reset to 1 on each call. Only the non-progressive "Rebuy duplo" path changes
            ' it to 2, before its second GRebuy_fichas call.
            vez = 1
            ' The tournament id is the text after the last "-" in the combo, so "Torneio - 12"
            ' gives 12. Text without "-" throws here unless it is all digits. Because the id is an
            ' Integer, only digits reach the SQL below.
            Dim complemento As Integer
            'verificando qual o id da tabela torneio
            complemento = Trim(Split(fr_nome_mat_cartao_5.Text, "-").Last())

            Dim comando2 As MySql.Data.MySqlClient.MySqlCommand
            ' connection2 is a module-level connection shared with other code, and the command is
            ' bound to it before the connection is reset below.
            comando2 = MetodoConexao.connection2.CreateCommand
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

            '**************************** Jogando valor ou % do campo valordealer tabela torneio *******
            'verificando qual o valor a ser colocado pelo dealer na compra de fichas


            MetodoConexao.connection2.Close()
            ' Closing before opening resets the shared connection, so a reader left open on it by
            ' earlier code does not make ExecuteReader fail.
            MetodoConexao.connection2.Open()

            'limpando objeto comando
            comando2.CommandText = ""
            'atribuindo comando SQL ao objeto comando
            comando2.CommandText = "Select  tr_valor_entrada,tr_ajuste,tr_fechado,tr_tot_pote,tr_TxtPerDealer,tr_fichas_entrada,tr_qtd_entrada,tr_bonus_fichas_dealer_entrada,tr_bonus_fichas_cortesia_entrada,tr_time_chip, tr_valor_start_by,tr_qtd_fichas_start_by,tr_bonus_fichas_assoc_start_by,tr_bonus_fichas_dealer_start_by, tr_bonus_fichas_cortesia_start_by,tr_time_chip_start_by, tr_valor_reentrada,tr_qtd_fichas_reentrada, tr_bonus_fichas_assoc_reentrada,tr_bonus_fichas_dealer_reentrada,tr_bonus_fichas_cortesia_reentrada,tr_time_chip_reentrada, tr_valor_rebuy,tr_fichas_rebuy,tr_bonus_fichas_assoc_rebuy,tr_bonus_fichas_dealer_rebuy,tr_bonus_cortesia_rebuy,tr_time_chip_rebuy, tr_valor_addon,tr_fichas_addon,tr_bonus_fichas_assoc_addon,tr_bonus_fichas_dealer_addon,tr_bonus_fichas_cortesia_addon,tr_time_chip_addon, tr_taxa_dealer,tr_rebuyduploprogresfichas,tr_chkrebyprogressemdealer,tr_perc_dealer from torneio where tr_id=" & complemento & ""

            Try
                ' If the query fails, the message is shown and the sub exits with connection2
                ' still open and both boxes unchanged.
                reader = comando2.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            ' Per-call values are reset here. tr_ajuste, tr_tot_pote and tr_TxtPerDealer are not
            ' reset, so a NULL column keeps whatever an earlier call read.
            fechado_10 = 0
            ' count_rebuy stays 0 unless the rebuy table is read. It is then set to the rebuy
            ' number just priced, and the progressive "Rebuy duplo" path moves it on by one.
            count_rebuy = 0
            ' These locals start at 0 on each call, so a missing torneio row or a NULL column
            ' prices that part of the sale at 0.
            Dim tr_valor_entrada As Decimal = 0
            Dim tr_valor_rebuy As Decimal = 0
            Dim tr_valor_addon As Decimal = 0

            Dim tr_valor_start_by As Decimal = 0
            Dim tr_valor_reentrada As Decimal = 0
            Dim tr_taxa_dealer As Decimal = 0

            ' rebuy_prg becomes 1 only when the torneio row has a rebuy price of 0, meaning prices
            ' come from the rebuy table. It then selects which "Rebuy duplo" branch runs.
            Dim rebuy_prg = 0
            ' The rebuy number looked up is rebuy_ja + 1, so it is 1 unless Ver_quant_tipo changes
            ' rebuy_ja before the query.
            rebuy_ja = 0
            Dim fichas_rebuy = 0       'entrada sem rebuy

            Dim tr_bonus_fichas_assoc_rebuy = 0
            Dim fichas = 0
            Dim tr_bonus_cortesia_rebuy = 0

            Dim tr_time_chip_rebuy = 0

            ' fichas_rebuy_10 starts from the torneio column, may be overwritten from the rebuy
            ' table, and is what progressive "Rebuy duplo" shows as its chip count.
            fichas_rebuy_10 = 0
            tr_bonus_fichas_dealer_rebuy = 0

            ' These shared fields are zeroed so a missing row or a NULL column cannot carry values
            ' over from the previous tournament.
            tr_rebuyduploprogresfichas = 0
            tr_chkrebyprogressemdealer = 0
            ValorPerDealer = 0
            tr_perc_dealer = 0

            ' With no matching row, the closed check and the rebuy lookup are skipped, and the
            ' sale-type branches below run with all prices at 0.
            If reader.Read() Then
                'verificando o valor de entrada


                If Not IsDBNull(reader.Item("tr_fechado")) Then
                    fechado_10 = reader.Item("tr_fechado")
                End If

                ' tr_ajuste equal to 1 makes the end of this sub overwrite the pot and dealer-fee
                ' boxes.
                If Not IsDBNull(reader.Item("tr_ajuste")) Then
                    tr_ajuste = reader.Item("tr_ajuste")
                End If

                If Not IsDBNull(reader.Item("tr_tot_pote")) Then
                    tr_tot_pote = CDbl(reader.Item("tr_tot_pote"))
                End If

                If Not IsDBNull(reader.Item("tr_TxtPerDealer")) Then
                    tr_TxtPerDealer = CDbl(reader.Item("tr_TxtPerDealer"))
                End If

                If Not IsDBNull(reader.Item("tr_valor_entrada")) Then
                    tr_valor_entrada = CDbl(reader.Item("tr_valor_entrada"))
                End If


                If Not IsDBNull(reader.Item("tr_valor_start_by")) Then
                    tr_valor_start_by = CDbl(reader.Item("tr_valor_start_by"))
                End If

                'verificando o valor de reentrada
                If Not IsDBNull(reader.Item("tr_valor_reentrada")) Then
                    tr_valor_reentrada = CDbl(reader.Item("tr_valor_reentrada"))
                End If

                'verificando o valor do rebuy
                If Not IsDBNull(reader.Item("tr_valor_rebuy")) Then
                    tr_valor_rebuy = CDbl(reader.Item("tr_valor_rebuy"))
                End If


                'verificando tr_fichas_rebuy
                If Not IsDBNull(reader.Item("tr_fichas_rebuy")) Then
                    fichas_rebuy_10 = reader.Item("tr_fichas_rebuy")
                End If


                'verificando tr_bonus_fichas_dealer_rebuy  entrada rebuy
                If Not IsDBNull(reader.Item("tr_bonus_fichas_dealer_rebuy")) Then
                    tr_bonus_fichas_dealer_rebuy = reader.Item("tr_bonus_fichas_dealer_rebuy")
                End If


                'verificando tr_bonus_fichas_assoc_rebuy  entrada rebuy
                If Not IsDBNull(reader.Item("tr_bonus_fichas_assoc_rebuy")) Then
                    tr_bonus_fichas_assoc_rebuy = reader.Item("tr_bonus_fichas_assoc_rebuy")
                End If

                'verificando tr_bonus_cortesia_rebuy  entrada rebuy
                If Not IsDBNull(reader.Item("tr_bonus_cortesia_rebuy")) Then
                    tr_bonus_cortesia_rebuy = reader.Item("tr_bonus_cortesia_rebuy")
                End If


                'verificando tr_time_chip_rebuy  entrada rebuy
                If Not IsDBNull(reader.Item("tr_time_chip_rebuy")) Then
                    tr_time_chip_rebuy = reader.Item("tr_time_chip_rebuy")
                End If

                'verificando o valor do rebuy addon
                If Not IsDBNull(reader.Item("tr_valor_addon")) Then
                    tr_valor_addon = CDbl(reader.Item("tr_valor_addon"))
                End If
                'verificando a taxa do dealer
                If Not IsDBNull(reader.Item("tr_taxa_dealer")) Then
                    tr_taxa_dealer = CDbl(reader.Item("tr_taxa_dealer"))
                End If
                'verificando a porcentagem do rebuy duplo
                If Not IsDBNull(reader.Item("tr_rebuyduploprogresfichas")) Then
                    ' Converting through CDbl first lets CInt round a decimal value, with ties
                    ' going to the even number: 2.6 gives 3 and 2.5 gives 2.
                    tr_rebuyduploprogresfichas = CInt(CDbl(reader.Item("tr_rebuyduploprogresfichas")))
                End If
                'verificando se o rebuy é progressivo 
                If Not IsDBNull(reader.Item("tr_chkrebyprogressemdealer")) Then
                    tr_chkrebyprogressemdealer = CInt(CDbl(reader.Item("tr_chkrebyprogressemdealer")))
                End If
                'porcentagem do dealer
                If Not IsDBNull(reader.Item("tr_perc_dealer")) Then
                    tr_perc_dealer = CDbl(reader.Item("tr_perc_dealer"))
                End If
                '*******************************************************************************************************

                If fechado_10 = 1 Then
                    ' Sales on a closed tournament stop here, with connection2 still open and both
                    ' boxes keeping their previous text.
                    MsgBox("Este torneio esta fechado proibido vendas")
                    Exit Sub
                End If

                '''' caso tr_valor_rebuy for = 0 significa que não é progressivo
                '''' nesta caso a coluna tr_fichas_rebuy é a mesma  para todos rebuys 
                '''' na tabela tr_fichas_rebuy para que possa ir em frmrebuy já so pegar o valor de rebuy na tabela rebuy 

                If tr_valor_rebuy = 0 Then
                    rebuy_prg = 1
                    Dim comando1 As MySql.Data.MySqlClient.MySqlCommand
                    comando1 = MetodoConexao.connection1.CreateCommand
                    Dim reader1 As MySql.Data.MySqlClient.MySqlDataReader = Nothing


                    MetodoConexao.connection1.Close()
                    ' connection1 is reset the same way as connection2 before this query.
                    MetodoConexao.connection1.Open()


                    'verificando quantos rebuys tem na tabela rebuy
                    'para um valor com um número de rebuys pré definidos
                    Ver_quant_tipo()


                    comando1.CommandText = Nothing
                    ' Asks for the next rebuy in order. For example, rebuy_ja = 2 fetches the row
                    ' with re_rebuy = 3 for this tournament.
                    comando1.CommandText = "select * from rebuy where re_id=" & complemento & " And re_rebuy = " & rebuy_ja + 1 & " Order by re_rebuy"

                    Try
                        reader1 = comando1.ExecuteReader()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try


                    ' If no row exists for that rebuy number, the rebuy price stays 0 and the chip
                    ' values keep what the torneio row supplied.
                    If reader1.Read() Then
                        tr_valor_rebuy = CDbl(reader1.Item("re_valor"))
                        'verificando o fichas na tabela rebuy
                        If Not IsDBNull(reader1.Item("re_fichas")) Then
                            fichas_rebuy_10 = reader1.Item("re_fichas")
                        End If

                        'verificando tr_bonus_fichas_dealer_rebuy entrada rebuy
                        If Not IsDBNull(reader1.Item("re_fichas_bonus_dealer")) Then
                            tr_bonus_fichas_dealer_rebuy = reader1.Item("re_fichas_bonus_dealer")
                        End If


                    End If

                    MetodoConexao.connection1.Close()
                    ' Records which rebuy number was priced, so the progressive "Rebuy duplo" path
                    ' fetches the one after it.
                    count_rebuy = rebuy_ja + 1

                End If

            End If


            ' Closing the connection also ends the reader opened on it, since every needed value
            ' has been copied out by now.
            MetodoConexao.connection2.Close()

            If CbxTipoCompra.Text = "Entrada" Then

                If Chk_Gratuito.Checked = False Then
                    ' The dealer share is a percentage of the price. For example, an entry of 100
                    ' with tr_perc_dealer 10 gives 10. A free entry leaves it at 0.
                    ValorPerDealer = tr_valor_entrada * (tr_perc_dealer / 100)
                End If

                Txt_ver_precio_tipovenda.Text = tr_valor_entrada

                If Chk_taxa_dealer.Checked = True Then
                    ' With a String and a number, VB's + converts the text to Double and adds. For
                    ' example, "100" plus a fee of 5 gives 105 rather than joining the two
                    ' strings.
                    Txt_ver_precio_tipovenda.Text += tr_taxa_dealer
                End If

                If tr_valor_entrada = 0 Then
                    ' The free option is only enabled here. This branch never disables it, so it
                    ' stays enabled from an earlier call.
                    Chk_Gratuito.Enabled = True
                End If

                If Chk_Gratuito.Checked = True Then
                    ' A free entry removes the entry price and keeps any dealer fee: 100 + 5 - 100
                    ' = 5.
                    Txt_ver_precio_tipovenda.Text -= tr_valor_entrada

                End If

            End If

            If CbxTipoCompra.Text = "Jackpot" Then
                ValorPerDealer = tr_valor_start_by * (tr_perc_dealer / 100)
                ' Jackpot sales add no dealer fee and cannot be marked free.
                Txt_ver_precio_tipovenda.Text = tr_valor_start_by
                Chk_Gratuito.Enabled = False
            End If

            If CbxTipoCompra.Text = "Reentrada" Then
                Txt_ver_precio_tipovenda.Text = tr_valor_reentrada
                ValorPerDealer = tr_valor_reentrada * (tr_perc_dealer / 100)
                If Chk_taxa_dealer.Checked = True Then
                    Txt_ver_precio_tipovenda.Text += tr_taxa_dealer
                End If
                Chk_Gratuito.Enabled = False
            End If

            If CbxTipoCompra.Text = "Entrada rebuy" Then
                If Chk_Gratuito.Checked = True Then
                    ValorPerDealer = tr_valor_rebuy * (tr_perc_dealer / 100)
                Else
                    ' When the sale is free, the entry price is left out of the dealer share as
                    ' well as the price.
                    ValorPerDealer = (tr_valor_entrada + tr_valor_rebuy) * (tr_perc_dealer / 100)
                End If

                Txt_ver_precio_tipovenda.Text = tr_valor_entrada + tr_valor_rebuy
                If Chk_taxa_dealer.Checked = True Then
                    ' The fee is charged twice here, once for the entry and once for the rebuy. An
                    ' entry of 100, a rebuy of 50 and a fee of 5 give 160.
                    Txt_ver_precio_tipovenda.Text += tr_taxa_dealer * 2
                End If
                If tr_valor_entrada = 0 Then
                    Chk_Gratuito.Enabled = True
                End If

                If Chk_Gratuito.Checked = True Then
                    Txt_ver_precio_tipovenda.Text -= tr_valor_entrada
                End If

            End If

            If CbxTipoCompra.Text = "Entrada Jackpot" Then

                If Chk_Gratuito.Checked = True Then
                    ValorPerDealer = tr_valor_start_by * (tr_perc_dealer / 100)
                Else
                    ValorPerDealer = (tr_valor_entrada + tr_valor_start_by) * (tr_perc_dealer / 100)
                End If

                ' Only one fee is added here, even though two items are sold.
                Txt_ver_precio_tipovenda.Text = tr_valor_entrada + tr_valor_start_by
                If Chk_taxa_dealer.Checked = True Then
                    Txt_ver_precio_tipovenda.Text += tr_taxa_dealer
                End If
                If tr_valor_entrada = 0 Then
                    Chk_Gratuito.Enabled = True
                End If

                If Chk_Gratuito.Checked = True Then
                    Txt_ver_precio_tipovenda.Text -= tr_valor_entrada
                End If

            End If

            If CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then

                If Chk_Gratuito.Checked = True Then
                    ValorPerDealer = (tr_valor_start_by + tr_valor_rebuy) * (tr_perc_dealer / 100)
                Else
                    ValorPerDealer = (tr_valor_entrada + tr_valor_start_by + tr_valor_rebuy) * (tr_perc_dealer / 100)
                End If

                ' An entry of 100, a jackpot of 30, a rebuy of 50 and a fee of 5 give 185. If
                ' free, the total is 85.
                Txt_ver_precio_tipovenda.Text = tr_valor_entrada + tr_valor_start_by + tr_valor_rebuy
                If Chk_taxa_dealer.Checked = True Then
                    Txt_ver_precio_tipovenda.Text += tr_taxa_dealer
                End If

                If tr_valor_entrada = 0 Then
                    Chk_Gratuito.Enabled = True
                End If

                If Chk_Gratuito.Checked = True Then
                    Txt_ver_precio_tipovenda.Text -= tr_valor_entrada
                End If

            End If

            If CbxTipoCompra.Text = "Rebuy" Then

                ValorPerDealer = tr_valor_rebuy * (tr_perc_dealer / 100)
                ' A single rebuy uses the price from the torneio row, or from the rebuy table when
                ' rebuy_prg is 1.
                Txt_ver_precio_tipovenda.Text = tr_valor_rebuy
                If Chk_taxa_dealer.Checked = True Then
                    Txt_ver_precio_tipovenda.Text += tr_taxa_dealer
                End If

                Chk_Gratuito.Enabled = False
            End If

            ' When rebuy prices come from the table, "Rebuy duplo" adds the next rebuy row.
            ' Otherwise it doubles a single rebuy price.
            If rebuy_prg = 1 Then
                If CbxTipoCompra.Text = "Rebuy duplo" Then

                    Dim commando1 As MySql.Data.MySqlClient.MySqlCommand
                    commando1 = MetodoConexao.connection1.CreateCommand
                    Dim reader1 As MySql.Data.MySqlClient.MySqlDataReader = Nothing

                    MetodoConexao.connection1.Close()
                    MetodoConexao.connection1.Open()

                    ' After the first lookup priced rebuy 1, this fetches rebuy 2. Prices of 50
                    ' and 60 add up to 110, and a fee of 5 charged twice makes 120.
                    count_rebuy = count_rebuy + 1
                    commando1.CommandText = Nothing
                    'passando o comando sql

                    commando1.CommandText = "Select re_valor,re_fichas,re_fichas_bonus_dealer from rebuy where re_id=" & complemento & " And re_rebuy=" & count_rebuy & ""
                    Try
                        reader1 = commando1.ExecuteReader()
                    Catch ex As Exception

                        MsgBox(ex.Message)
                        Exit Sub
                    End Try

                    If reader1.Read() Then
                        tr_valor_rebuy = tr_valor_rebuy + CDbl(reader1.Item("re_valor"))

                        If Not IsDBNull(reader1.Item("re_fichas")) Then
                            fichas_rebuy_10 += CInt(reader1.Item("re_fichas"))
                        End If

                        If Not IsDBNull(reader1.Item("re_fichas_bonus_dealer")) Then
                            tr_bonus_fichas_dealer_rebuy += CInt(reader1.Item("re_fichas_bonus_dealer"))
                        End If

                    End If

                    ValorPerDealer = tr_valor_rebuy * (tr_perc_dealer / 100)
                    Txt_ver_precio_tipovenda.Text = tr_valor_rebuy
                    If Chk_taxa_dealer.Checked = True Then
                        ' Two rebuys are sold, so the fee is charged twice, as on the path below.
                        Txt_ver_precio_tipovenda.Text += tr_taxa_dealer * 2
                    End If

                    MetodoConexao.connection1.Close()

                End If

            Else
                If CbxTipoCompra.Text = "Rebuy duplo" Then
                    ' tr_rebuyduploprogresfichas is added to the price before doubling. A rebuy of
                    ' 50 plus 10 gives 60, doubled to 120, and a fee of 5 charged twice makes 130.
                    tr_valor_rebuy = tr_valor_rebuy + tr_rebuyduploprogresfichas
                    ValorPerDealer = (tr_valor_rebuy * 2) * (tr_perc_dealer / 100)
                    Txt_ver_precio_tipovenda.Text = tr_valor_rebuy * 2
                    If Chk_taxa_dealer.Checked = True Then
                        Txt_ver_precio_tipovenda.Text += tr_taxa_dealer * 2
                    End If
                End If
            End If

            If CbxTipoCompra.Text = "AddOn" Then
                ValorPerDealer = tr_valor_addon * (tr_perc_dealer / 100)
                Txt_ver_precio_tipovenda.Text = tr_valor_addon
                If Chk_SuperAddon.Checked = True Then
                    ' tr_super_addon_pervalor is a percentage of the add-on price. An add-on of 40
                    ' at 50 adds 20, so the price is 60. Add-ons carry no dealer fee.
                    Txt_ver_precio_tipovenda.Text += (tr_valor_addon * tr_super_addon_pervalor) / 100
                End If

            End If
            ' The chip box is reset so that sale types with no chip branch below show 0.
            Txt_Qtd_fichas_da_venda.Text = "0"
            '**********************************************************************************************************************

            If CbxTipoCompra.Text = "Entrada rebuy" Or CbxTipoCompra.Text = "Entrada" Or CbxTipoCompra.Text = "Entrada Jackpot" Or CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
                ' All four entry-based sale types share one chip calculation, whose result is read
                ' from qtd_fichas.
                Entrada_fichas()
                Txt_Qtd_fichas_da_venda.Text = qtd_fichas
            End If

            If CbxTipoCompra.Text = "Jackpot" Then
                Start_by_fichas()
                Txt_Qtd_fichas_da_venda.Text = qtd_fichas
            End If

            If CbxTipoCompra.Text = "Reentrada" Then
                Reentrada_fichas()
                Txt_Qtd_fichas_da_venda.Text = qtd_fichas
            End If

            If CbxTipoCompra.Text = "Rebuy" Then
                GRebuy_fichas()
                Txt_Qtd_fichas_da_venda.Text = qtd_fichas
            End If


            If CbxTipoCompra.Text = "Rebuy duplo" Then

                If rebuy_prg = 1 Then
                    ' Progressive pricing already added up both rebuys' chips during the table
                    ' lookups above.
                    Txt_Qtd_fichas_da_venda.Text = fichas_rebuy_10
                Else
                    Verifica_qtd_rebuy()

                    ' The rebuy to count chips for is the one after rebuy_ja, but it is forced to
                    ' the first rebuy when qtd_rebuy_prg is 0.
                    numero_rebuy = rebuy_ja + 1

                    If qtd_rebuy_prg = 0 Then
                        numero_rebuy = 1
                    End If

                    GRebuy_fichas()
                    fichas_tot_rebuy = qtd_fichas
                    ' The first call's count is kept in fichas_tot_rebuy before vez = 2 changes
                    ' what the second call computes, and the two counts are added for display.
                    vez = 2
                    GRebuy_fichas()
                    Txt_Qtd_fichas_da_venda.Text = qtd_fichas + fichas_tot_rebuy
                End If

            End If

            If CbxTipoCompra.Text = "AddOn" Then
                AddOn_fichas()
                Txt_Qtd_fichas_da_venda.Text = qtd_fichas
            End If

            If Txt_ver_precio_tipovenda.Text = "" Then
                ' An empty price becomes "0" so the CDbl below does not throw.
                Txt_ver_precio_tipovenda.Text = "0"
            End If

            ' N2 formats with two decimals and group separators in the current culture. In en-US,
            ' 1234.5 becomes "1,234.50".
            Txt_ver_precio_tipovenda.Text = Format(CDbl(Txt_ver_precio_tipovenda.Text), "N2")


            If tr_ajuste = 1 Then
                ' When the tournament is set to adjust, the pot and dealer boxes are overwritten
                ' with values read from its row.
                tot_pote.Text = tr_tot_pote
                TxtPerDealer.Text = tr_taxa_dealer
            End If

        End If

    End Sub


End Class
