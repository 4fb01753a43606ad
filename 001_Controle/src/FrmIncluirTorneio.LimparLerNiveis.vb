' Loads, resets and checks the tournament create/edit screen against MySQL. Three readers fill
' grids from the estrutura, rebuy and juntar_torneio tables, each on the shared form-level
' connection, which is closed and reopened before its query. Each row is first copied into shared
' form fields (es_*, rebuy_*, rebuy_fichas) and then added to a grid, so those fields keep the
' last row read. Limpa_tela_cria_torneio sets every input and tr_* value back to its default.
' Leave handlers turn money text into two-decimal numbers, and the confirm handler validates the
' form before it calls Cria_torneio and then Inicio.
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports System.IO
Imports System.Data.OleDb

Partial Public Class FrmIncluirTorneio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills DataGridView13 with the blind levels of the tournament in torneio_id, in es_id order,
    ''' one row per level: id, level, ante, time, small blind and big blind.
    ''' </summary>
    Private Sub Ler_niveis_torneio()
        DataGridView13.Rows.Clear()

        Dim comando As MySqlCommand = connection.CreateCommand
        Dim READER As MySqlDataReader = Nothing
        Dim fim_do_laco As Integer = 0

        ' Close followed by Open means the query always runs on a newly opened connection,
        ' whatever state an earlier reader left it in.
        connection.Close()
        connection.Open()

        comando.CommandText = "select * from estrutura where es_torneio_id = @torneio_id Order by es_id"
        ' torneio_id is passed as a parameter and is never spliced into the SQL text.
        comando.Parameters.AddWithValue("@torneio_id", torneio_id)
        READER = comando.ExecuteReader

        ' The loop ends when Read returns False; a MySqlException is shown in a message box
        ' and ends the loop.
        While fim_do_laco = 0
            Try
                If READER.Read Then

                    ' A NULL column does not clear its field, so the field keeps the previous
                    ' row's value. If row 2 has a NULL ante, it shows row 1's ante.
                    If Not IsDBNull(READER("es_id")) Then es_id = READER("es_id")
                    If Not IsDBNull(READER("es_nivel")) Then es_nivel = READER("es_nivel")
                    If Not IsDBNull(READER("es_ante")) Then es_ante = READER("es_ante")
                    If Not IsDBNull(READER("es_tempo")) Then es_tempo = READER("es_tempo")

                    es_tempo = es_tempo
                    If Not IsDBNull(READER("es_sblind")) Then es_sblind = READER("es_sblind")
                    If Not IsDBNull(READER("es_bblind")) Then es_bblind = READER("es_bblind")

                    With DataGridView13.Rows
                        ' The arguments are positional and must follow the grid's column order.
                        .Add(es_id, es_nivel, es_ante, es_tempo, es_sblind, es_bblind)
                        .ToString()
                    End With

                Else
                    Exit While
                End If
            Catch myerror As MySqlException
                MsgBox("Error: " & myerror.ToString)
                Exit While
            Finally
            End Try
        End While


    End Sub

    ''' <summary>
    ''' Puts every input of the create/edit screen back to its blank or zero default and clears the
    ''' matching form-level tr_* state. The screen is then ready for a new tournament.
    ''' </summary>
    Private Sub Limpa_tela_cria_torneio()

        ' With altera_torneio_10 at 0, the confirm handler skips its max-position check until
        ' other code sets the flag back to 1.
        altera_torneio_10 = 0
        Fr_torneio_10.Text = Nothing
        fr_nome_10.Text = Nothing
        fr_data_10.Text = Nothing

        Ck_fechado.Checked = False

        Fr_entrada_10.Checked = False
        fr_fichas_entrada_10.Text = "0"
        fr_valor_entrada_10.Text = "0,00"
        fr_fichas_entrada_10.ReadOnly = True
        fr_valor_entrada_10.ReadOnly = True

        fr_rebuy_10.Checked = False
        fr_fichas_rebuy_10.Text = "0"
        fr_valor_rebuy_10.Text = "0,00"
        fr_fichas_rebuy_10.ReadOnly = True
        Txt_Rebuy_duplo_prog.ReadOnly = True
        Txt_rebuy_duplo_Factor_Soma.ReadOnly = True
        fr_valor_rebuy_10.ReadOnly = True

        fr_addon_10.Checked = False
        fr_fichas_addon_10.Text = "0"
        fr_valor_addon_10.Text = "0,00"
        fr_fichas_addon_10.ReadOnly = True
        fr_valor_addon_10.ReadOnly = True

        NUP_qtd_rebuy.Text = "0"
        Txt_Rake.Text = "0"

        fr_time_chip_10_entrada.Text = "0"

        ' Today carries a midnight time, so the picker shows the current date with no time part.
        MskFinalBonusHora.Value = Today

        fr_taxa_dealer_10.Text = "0,00"
        txtRebuyDuploProgresFichas.Text = "0,00"
        fr_garantidos_10.Text = "0,00"
        fr_pote_10.Text = "0.00"
        Txt_perceDealer.Text = "0.00"
        Txt_Jack_pote_dinhero.Text = "0,00"

        fr_datadesc.Text = ""
        fr_valdesc.Text = "0,00"
        Txt_per_acres_rank.Text = "0"

        Txt_bonus_associado_entrada.Text = "0"

        Bonus_addOn_Asso = 0

        ' Clearing the three grids and the ranking grid means a later reader call starts from
        ' empty rows.
        DataGridView17.Rows.Clear()
        DataGridView18.Rows.Clear()
        DataGridView13.Rows.Clear()
        dgv_torneio_ranking.Rows.Clear()

        Chk_Start_By.Checked = False
        Chk_Reentrada.Checked = False

        Txt_Rebuy_duplo_prog.Text = "0"
        Txt_rebuy_duplo_Factor_Soma.Text = "0"

        qtd_rebuy = 0
        tr_valor_ranking = Nothing
        Txt_Valor_da_entarad_ranking.Text = "0"

        ' A DataGridView that is bound to a data source will not let its rows be cleared, so the
        ' grid is unbound first. Any exception here is ignored so the rest of the reset still
        ' runs.
        Try
            DataGridView17.DataSource = Nothing
            DataGridView17.Rows.Clear()
        Catch ex As Exception

        End Try
        tr_RebuyDuploProgresFichas = 0
        tr_ChkRebyProgresSemDealer = 0

        txtRebuyDuploProgresFichas.Text = "0"
        chkRebyProgresSemDealer.Checked = False
        txtRebuyDuploProgresFichas.Enabled = True
        Msk_qtd_reentrada.Text = "0"
        MskFinalBonusAtenivel.Text = "0"
        PicLogo_evento.Image = Nothing
        tr_logo_evento = Nothing
        NomeArquivoFoto = "file.png"

        mesas_com_10 = 0
        tr_qtd_mesas = 0
        Txt_quantidade_mesas.Text = "0"
        Txt_qtd_jog_por_mesa.Text = "0"

        tr_entrada_atehora = Nothing
        tr_reentrada_atehora = Nothing

        DtpEntradaAteHora.Value = Today
        DtpReEntradaAteHora.Value = Today

        ' The draw settings go back to off, with random order selected. The table range boxes,
        ' TxtMesaDE and TxtMesaATE, are set to 0 and disabled.
        tr_sorteio_automatico = 0
        ChkSorteioAutomatico.Checked = False

        tr_sorteio_reentrada = 0

        tr_mesa_de = 0
        tr_mesa_ate = 0

        TxtMesaDE.Text = "0"
        TxtMesaATE.Text = "0"

        ChkSorteioReentrada.Checked = False

        TxtSuperAddOnPerFichas.Text = "0.00"
        TxtSuperAddOnPerValor.Text = "0.00"
        tr_super_addon_perfichas = Nothing
        tr_super_addon_pervalor = Nothing
        TxtMesaDE.Enabled = False
        TxtMesaATE.Enabled = False
        tr_sorteio_randomica = 0
        RdbRandomica.Checked = True
        RdbSequencia.Checked = False


        TxtRakeEntrada.Text = "0.00"
        TxtRakeStartBy.Text = "0.00"
        TxtRakeReentrada.Text = "0.00"
        TxtRakeRebuy.Text = "0.00"
        TxtRakeAddon.Text = "0.00"
        ' The rake percentage fields are cleared together with their text boxes, and the "rake in
        ' money" option is unchecked.
        tr_rake_entrada = Nothing
        tr_rake_startby = Nothing
        tr_rake_reentrada = Nothing
        tr_rake_rebuy = Nothing
        tr_rake_addon = Nothing
        tr_rake_em_din = 0
        ChkRakeDinheiro.Checked = False

    End Sub

    ''' <summary>
    ''' Fills DataGridView17 with the rebuy steps stored under re_id = torneio_id, ordered by
    ''' re_rebuy, and then locks or unlocks the single-rebuy inputs. When pri is 0 it returns with
    ''' the grid untouched. When torneio_id is 0 it returns after the grid has been cleared and made
    ''' editable.
    ''' </summary>
    Private Sub Ler_rebuy_torneio()
        If pri = 0 Then Exit Sub

        DataGridView17.Rows.Clear()
        DataGridView17.Enabled = True
        DataGridView17.ReadOnly = False

        Dim comando As MySqlCommand = connection.CreateCommand
        Dim READER As MySqlDataReader = Nothing

        Dim fim_do_laco As Integer = 0

        If torneio_id = 0 Then Exit Sub

        connection.Close()
        connection.Open()

        comando.CommandText = "select * from rebuy where re_id = @torneio_id Order by re_rebuy"
        comando.Parameters.AddWithValue("@torneio_id", torneio_id)
        ' If ExecuteReader fails, the message is shown and fim_do_laco = 1 skips the loop, so the
        ' Nothing reader is never read.
        Try
            READER = comando.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            fim_do_laco = 1

        End Try


        While fim_do_laco = 0
            Try
                If READER.Read Then


                    ' As with the levels, a NULL column keeps the value from the previous row.
                    If Not IsDBNull(READER("re_rebuy")) Then rebuy_id = READER("re_rebuy")
                    If Not IsDBNull(READER("re_fichas")) Then rebuy_fichas = READER("re_fichas")
                    If Not IsDBNull(READER("re_fichas_bonus_dealer")) Then re_fichas_bonus_dealer = READER("re_fichas_bonus_dealer")
                    If Not IsDBNull(READER("re_valor")) Then rebuy_valor = READER("re_valor")

                    With DataGridView17.Rows
                        .Add(rebuy_id, rebuy_fichas, re_fichas_bonus_dealer, rebuy_valor)
                        .ToString()
                    End With

                    ' The custom format "#" shows these counts as whole numbers. A zero value
                    ' appears as an empty cell.
                    DataGridView17.Columns(0).DefaultCellStyle.Format = "#"
                    DataGridView17.Columns(1).DefaultCellStyle.Format = "#"
                    DataGridView17.Columns(2).DefaultCellStyle.Format = "#"


                Else
                    Exit While
                End If
            Catch myerror As MySqlException
                MsgBox("Error: " & myerror.ToString)
                Exit While
            Finally
            End Try
        End While

        ' The code counts one grid row as the grid's new-row line, so it subtracts 1. Three rebuys
        ' read give RowCount 4 and a count of 3. When rows exist, the count, chip, value and
        ' dealer-bonus inputs are disabled so that the grid holds the rebuy data.
        If DataGridView17.RowCount > 1 Then
            NUP_qtd_rebuy.Text = DataGridView17.RowCount - 1
            ' The text is converted implicitly to a number. Text that is not numeric raises a
            ' conversion error.
            qtd_rebuy_10 = NUP_qtd_rebuy.Text
            NUP_qtd_rebuy.Enabled = False
            fr_fichas_rebuy_10.Enabled = False
            fr_valor_rebuy_10.Enabled = False
            Txt_bonus_fichas_dealer_Rebuy.Enabled = False
        Else
            ' With no stored rebuys, qtd_rebuy_10 takes whatever count the user typed, and the
            ' inputs are enabled for editing.
            qtd_rebuy_10 = NUP_qtd_rebuy.Text
            NUP_qtd_rebuy.Enabled = True
            fr_fichas_rebuy_10.Enabled = True
            fr_valor_rebuy_10.Enabled = True
            Txt_bonus_fichas_dealer_Rebuy.Enabled = True
        End If

        connection.Close()

    End Sub

    ''' <summary>
    ''' Lists in DataGridView18 the tournaments joined to torneio_id, one text cell each. The grid
    ''' is reset to two columns, with the first one named and sized, before any early return.
    ''' </summary>
    Private Sub Ler_juntar_torneio()

        DataGridView18.Rows.Clear()
        DataGridView18.Enabled = True
        DataGridView18.ReadOnly = False
        DataGridView18.ColumnCount = 2
        DataGridView18.Columns(0).Name = "Código"
        DataGridView18.Columns(0).Width = 40

        Dim comando As MySqlCommand = connection.CreateCommand
        Dim READER As MySqlDataReader = Nothing
        Dim contadorlinha As Integer
        Dim fim_do_laco As Integer = 0

        ' The torn flag makes one call return right after the grid reset. The flag is set back to
        ' 0 there, so the next call runs the query.
        If torn = 1 Then torn = 0 : Exit Sub

        ' Ler_torneio_id runs before the connection is closed and reopened, so it finishes before
        ' this query starts.
        Ler_torneio_id(torneio_id)

        connection.Close()
        connection.Open()

        ' Each joined tournament is matched through ju_torneio_id_id = tr_id. The tournament
        ' appears as its name, three spaces, the date as day/month/year, two spaces, a dash and
        ' the tr_id.
        comando.CommandText = "SELECT concat(tr_nome,'   ',DATE_FORMAT(tr_data,'%d/%m/%Y'),'  -  ',tr_id) as nome from juntar_torneio,torneio where ju_torneio_id = @torneio_id" & _
                            " And ju_torneio_id_id = tr_id Order by ju_torneio_id"
        comando.Parameters.AddWithValue("@torneio_id", torneio_id)

        Try
            READER = comando.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            fim_do_laco = 1

        End Try

        contadorlinha = 0
        Dim contador As Integer = 0
        'string com o titulo
        Dim nome_titutilo As String = Nothing
        While fim_do_laco = 0
            Try
                If READER.Read Then
                    ' A NULL name repeats the previous row's text.
                    If Not IsDBNull(READER("nome")) Then nome_titutilo = READER("nome")
                    With DataGridView18.Rows
                        .Add(nome_titutilo)
                        .ToString()
                    End With

                Else
                    Exit While
                End If

            Catch myerror As MySqlException
                MsgBox("Error: " & myerror.ToString)
                Exit While
            Finally

            End Try
        End While

        connection.Close()
        connection.Open()


    End Sub

    ''' <summary>
    ''' Checking the box makes the six start-by fields editable, and unchecking makes them
    ''' read-only. Both branches reset the fields to zero, so any toggle discards values already
    ''' entered.
    ''' </summary>
    Private Sub Chk_Start_By_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Start_By.CheckedChanged

        If Chk_Start_By.Checked = True Then

            Txt_Qtd_fichas_Start_by.ReadOnly = False
            Txt_valor_Start_by.ReadOnly = False
            Txt_bonus_associado_Start_by.ReadOnly = False
            Txt_bonus_fichas_dealer_Start_by.ReadOnly = False
            Txt_bonus_fichas_cortesia_start_by.ReadOnly = False
            fr_time_chip_10_Start_by.ReadOnly = False


            Txt_Qtd_fichas_Start_by.Text = "0"
            Txt_valor_Start_by.Text = "0,00"
            Txt_bonus_associado_Start_by.Text = "0"
            Txt_bonus_fichas_dealer_Start_by.Text = "0"
            Txt_bonus_fichas_cortesia_start_by.Text = "0"
            fr_time_chip_10_Start_by.Text = "0"

        Else
            Txt_Qtd_fichas_Start_by.ReadOnly = True
            Txt_valor_Start_by.ReadOnly = True
            Txt_bonus_associado_Start_by.ReadOnly = True
            Txt_bonus_fichas_dealer_Start_by.ReadOnly = True
            Txt_bonus_fichas_cortesia_start_by.ReadOnly = True
            fr_time_chip_10_Start_by.ReadOnly = True

            Txt_Qtd_fichas_Start_by.Text = "0"
            Txt_valor_Start_by.Text = "0,00"
            Txt_bonus_associado_Start_by.Text = "0"
            Txt_bonus_fichas_dealer_Start_by.Text = "0"
            Txt_bonus_fichas_cortesia_start_by.Text = "0"
            fr_time_chip_10_Start_by.Text = "0"

        End If
    End Sub
    ''' <summary>
    ''' Works like the start-by toggle and also resets Msk_qtd_reentrada to 0. Checking enables the
    ''' box and makes it editable. Unchecking only makes it read-only and leaves it enabled.
    ''' </summary>
    Private Sub Chk_Reentrada_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Reentrada.CheckedChanged
        If Chk_Reentrada.Checked = True Then

            Txt_Qtd_fichas_Reentrada.ReadOnly = False
            Txt_valor_Reentrada.ReadOnly = False
            Txt_bonus_associado_Reentrada.ReadOnly = False
            Txt_bonus_fichas_dealer_Reentrada.ReadOnly = False
            Txt_bonus_fichas_cortesia_reentrada.ReadOnly = False
            fr_time_chip_10_Reentrada.ReadOnly = False

            Txt_Qtd_fichas_Reentrada.Text = "0"
            Txt_valor_Reentrada.Text = "0,00"
            Txt_bonus_associado_Reentrada.Text = "0"
            Txt_bonus_fichas_dealer_Reentrada.Text = "0"
            Txt_bonus_fichas_cortesia_reentrada.Text = "0"
            fr_time_chip_10_Reentrada.Text = "0"
            Msk_qtd_reentrada.Enabled = True
            Msk_qtd_reentrada.ReadOnly = False
            Msk_qtd_reentrada.Text = "0"


        Else
            Txt_Qtd_fichas_Reentrada.ReadOnly = True
            Txt_valor_Reentrada.ReadOnly = True
            Txt_bonus_associado_Reentrada.ReadOnly = True
            Txt_bonus_fichas_dealer_Reentrada.ReadOnly = True
            Txt_bonus_fichas_cortesia_reentrada.ReadOnly = True
            fr_time_chip_10_Reentrada.ReadOnly = True

            Txt_Qtd_fichas_Reentrada.Text = "0"
            Txt_valor_Reentrada.Text = "0,00"
            Txt_bonus_associado_Reentrada.Text = "0"
            Txt_bonus_fichas_dealer_Reentrada.Text = "0"
            Txt_bonus_fichas_cortesia_reentrada.Text = "0"
            fr_time_chip_10_Reentrada.Text = "0"
            Msk_qtd_reentrada.ReadOnly = True
            Msk_qtd_reentrada.Text = "0"

        End If
    End Sub

    ''' <summary>
    ''' Each money Leave handler follows the same steps. Blank text becomes "0,00", then CDec reads
    ''' the text in the current culture and the "N2" format rewrites it with group separators and
    ''' two decimals. In a comma-decimal culture, "1500" becomes "1.500,00". Text that CDec cannot
    ''' read raises a conversion error from the handler.
    ''' </summary>
    Private Sub Fr_garantidos_10_Leave(sender As System.Object, e As System.EventArgs) Handles fr_garantidos_10.Leave
        If Trim(fr_garantidos_10.Text) = Nothing Then
            fr_garantidos_10.Text = "0,00"
        End If

        fr_garantidos_10.Text = Format(CDec(fr_garantidos_10.Text), "N2")
    End Sub

    Private Sub Txt_Jack_pote_dinhero_Leave(sender As System.Object, e As System.EventArgs) Handles Txt_Jack_pote_dinhero.Leave
        If Trim(Txt_Jack_pote_dinhero.Text) = Nothing Then
            Txt_Jack_pote_dinhero.Text = "0,00"
        End If

        Txt_Jack_pote_dinhero.Text = Format(CDec(Txt_Jack_pote_dinhero.Text), "N2")
    End Sub

    Private Sub Fr_valor_entrada_10_Leave(sender As System.Object, e As System.EventArgs) Handles fr_valor_entrada_10.Leave
        If Trim(fr_valor_entrada_10.Text) = Nothing Then
            fr_valor_entrada_10.Text = "0,00"
        End If

        fr_valor_entrada_10.Text = Format(CDec(fr_valor_entrada_10.Text), "N2")
    End Sub

    Private Sub Txt_valor_Start_by_Leave(sender As System.Object, e As System.EventArgs) Handles Txt_valor_Start_by.Leave
        If Trim(Txt_valor_Start_by.Text) = Nothing Then
            Txt_valor_Start_by.Text = "0,00"
        End If

        Txt_valor_Start_by.Text = Format(CDec(Txt_valor_Start_by.Text), "N2")
    End Sub

    Private Sub Txt_valor_Reentrada_Leave(sender As System.Object, e As System.EventArgs) Handles Txt_valor_Reentrada.Leave
        If Trim(Txt_valor_Reentrada.Text) = Nothing Then
            Txt_valor_Reentrada.Text = "0,00"
        End If

        Txt_valor_Reentrada.Text = Format(CDec(Txt_valor_Reentrada.Text), "N2")
    End Sub

    Private Sub Fr_valor_rebuy_10_Leave(sender As System.Object, e As System.EventArgs) Handles fr_valor_rebuy_10.Leave
        If Trim(fr_valor_rebuy_10.Text) = Nothing Then
            fr_valor_rebuy_10.Text = "0,00"
        End If

        fr_valor_rebuy_10.Text = Format(CDec(fr_valor_rebuy_10.Text), "N2")
    End Sub

    Private Sub Fr_valor_addon_10_Leave(sender As System.Object, e As System.EventArgs) Handles fr_valor_addon_10.Leave
        If Trim(fr_valor_addon_10.Text) = Nothing Then
            fr_valor_addon_10.Text = "0,00"
        End If

        fr_valor_addon_10.Text = Format(CDec(fr_valor_addon_10.Text), "N2")
    End Sub

    ''' <summary>
    ''' Follows the same pattern, and the Catch also falls back to "0,00" before the number is
    ''' formatted.
    ''' </summary>
    Private Sub TxtSuperAddOnPerValor_Leave(sender As System.Object, e As System.EventArgs) Handles TxtSuperAddOnPerValor.Leave

        Try
            If Trim(TxtSuperAddOnPerValor.Text) = Nothing Then
                TxtSuperAddOnPerValor.Text = "0,00"
            End If
        Catch ex As Exception
            TxtSuperAddOnPerValor.Text = "0,00"
        End Try


        TxtSuperAddOnPerValor.Text = Format(CDec(TxtSuperAddOnPerValor.Text), "N2")
    End Sub

    ''' <summary>
    ''' The chip percentage gets the same two-decimal treatment as the money fields.
    ''' </summary>
    Private Sub TxtSuperAddOnPerFichas_Leave(sender As System.Object, e As System.EventArgs) Handles TxtSuperAddOnPerFichas.Leave
        Try
            If Trim(TxtSuperAddOnPerFichas.Text) = Nothing Then
                TxtSuperAddOnPerFichas.Text = "0,00"
            End If
        Catch ex As Exception
            TxtSuperAddOnPerFichas.Text = "0,00"
        End Try


        TxtSuperAddOnPerFichas.Text = Format(CDec(TxtSuperAddOnPerFichas.Text), "N2")
    End Sub

    Private Sub Fr_valdesc_Leave(sender As System.Object, e As System.EventArgs) Handles fr_valdesc.Leave
        If Trim(fr_valdesc.Text) = Nothing Then
            fr_valdesc.Text = "0,00"
        End If

        fr_valdesc.Text = Format(CDec(fr_valdesc.Text), "N2")
    End Sub

    Private Sub Fr_taxa_dealer_10_Leave(sender As System.Object, e As System.EventArgs) Handles fr_taxa_dealer_10.Leave
        If Trim(fr_taxa_dealer_10.Text) = Nothing Then
            fr_taxa_dealer_10.Text = "0,00"
        End If

        fr_taxa_dealer_10.Text = Format(CDec(fr_taxa_dealer_10.Text), "N2")
    End Sub

    Private Sub txtRebuyDuploProgresFichas_Leave(sender As System.Object, e As System.EventArgs) Handles txtRebuyDuploProgresFichas.Leave
        If Trim(txtRebuyDuploProgresFichas.Text) = Nothing Then
            txtRebuyDuploProgresFichas.Text = "0,00"
        End If

        txtRebuyDuploProgresFichas.Text = Format(CDec(txtRebuyDuploProgresFichas.Text), "N2")
    End Sub

    Private Sub FechaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FechaToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub BloquearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BloquearToolStripMenuItem.Click
        ' The lock form opens modally, so this screen waits until it is closed.
        Frm_Bloqueo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Confirms the form. It checks for a non-blank name and that the table range start is not
    ''' above its end. When editing, it also checks that players per table is not below the highest
    ''' seat already in use. If all checks pass it calls Cria_torneio, and then calls Inicio only
    ''' when Erro is False.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_confimar.Click

        If Trim(fr_nome_10.Text) = Nothing Then
            MsgBox("Nome não pode ser branco", MsgBoxStyle.Critical)
            fr_nome_10.Focus()
            Exit Sub

        End If
        ' Both texts are converted to Integer. A start of 5 with an end of 3 stops here, while 3
        ' and 3 pass. Text that is not numeric raises a conversion error.
        If CType(TxtMesaDE.Text, Integer) > CType(TxtMesaATE.Text, Integer) Then
            MsgBox("Sorteio Mesa ATE não pode ser 0 ou inferior.", MsgBoxStyle.Critical)
            TxtMesaATE.Focus()
            Exit Sub

        End If
        'ajustado apartir de alteração de torneio atualiza posição apartir de 10
        If altera_torneio_10 = 1 Then
            ' VerificarMaxPosicao sets Maxposicao, which the next lines read. If the highest seat
            ' is 9 and the field says 8, the save is refused. A field of 0 skips the check.
            VerificarMaxPosicao()
            If Maxposicao > 0 Then
                If CType(Txt_qtd_jog_por_mesa.Text, Integer) > 0 Then
                    If CType(Txt_qtd_jog_por_mesa.Text, Integer) < Maxposicao Then

                        MsgBox("Ação negada. Já existe posição maior que " & Txt_qtd_jog_por_mesa.Text, MsgBoxStyle.Critical)
                        Exit Sub
                    End If
                End If
            End If
        End If


        Cria_torneio()
        If Erro = False Then
            Inicio()
        End If
        ' Timer1 is re-enabled and qtd_rebuy is reset after every save attempt that gets past
        ' validation, whether Erro is set or not.
        Timer1.Enabled = True

        qtd_rebuy = 0

    End Sub

    Private Sub Btn_Tutorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Tutorial.Click


        ' ModuloAJUDA.AJUDA takes no arguments, so the module it uses has to come through the
        ' shared MODULO value set just before the call.
        MODULO = "TORNEIO"
        ModuloAJUDA.AJUDA()
    End Sub


End Class
