' Works out how many chips a tournament purchase gives and checks whether a card holder may still
' buy entries or double rebuys. Verifica_qtd_rebuy and Verifica_qtd_entrada query the shared MySQL
' connection for counts already bought and set form-level counters and the flags no_mais_rebuy and
' altera_torneio. The *_fichas methods each reset qtd_fichas and build it from a base amount plus
' bonuses chosen by the associate, dealer-fee and courtesy checkboxes, and a time-chip bonus. That
' time bonus is gated by a timestamp or by the current level. GRebuy_fichas branches on
' qtd_rebuy_duplo_comp, which Verifica_qtd_rebuy sets, so calling that first gives it a current
' count. The event handlers filter grid keys, format the money box, and reload the sales grid and
' totals when the card selection changes, using nao_ler as a re-entry guard.
Imports MySql.Data.MySqlClient


Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Sets qtd_rebuy_prg_fica to the rebuys left (qtd_rebuy_10 minus those already bought for this
    ''' card and material) and sets no_mais_rebuy to 1 when fewer than two remain.
    ''' </summary>
    Public Sub Verifica_qtd_rebuy()

        ' One command object serves both queries, so the @numero parameter added before the second
        ' query stays attached to it afterwards.
        Dim cm As MySqlCommand = connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing
        ' The last segment after splitting on "-" is the numeric code. Text with no "-" makes
        ' the index throw.
        Dim partes() As String = fr_nome_mat_cartao_5.Text.Split(New Char() {"-"c})
        codmat = partes(Math.Max(partes.Length - 1, 1))

        ' Counters are zeroed first, so a failed query that returns early leaves them at 0 and not
        ' at a previous card's values.
        qtd_rebuy_prg = 0
        qtd_rebuy_prg_comp = 0
        qtd_rebuy_prg_fica = 0
        qtd_rebuy_duplo_comp = 0

        ' Each query is preceded by Close then Open on the shared connection, so a reader left
        ' open by an earlier query does not block the next ExecuteReader.
        connection.Close()
        connection.Open()

        ' COUNT always yields one row, even with no matches, so Read succeeds and returns 0 for a
        ' tournament without rebuy rows.
        cm.CommandText = "select count(re_rebuy) as qtd_rebuy_prg from rebuy where re_id = " & torneio_id & ""

        Try

            ' On a MySqlException the user sees the message and the method returns, leaving
            ' no_mais_rebuy untouched and the counters at 0.
            reader = cm.ExecuteReader()

        Catch ex As MySqlException
            MsgBox("Error: " & ex.Message)
            Return
        Finally


        End Try

        If reader.Read = True Then
            If IsDBNull(reader.Item("qtd_rebuy_prg")) = False Then
                qtd_rebuy_prg = reader.Item("qtd_rebuy_prg")
            End If

        End If

        connection.Close()
        connection.Open()

        ' codmat is concatenated into the SQL while the card number goes in as a parameter; only
        ' rows flagged mo_rebuy=1 are counted and their mo_rebuy_duplo values summed.
        cm.CommandText = "select count(mo_rebuy) as qtd_rebuy_prg_comp, SUM(mo_rebuy_duplo) as qtd_rebuy_duplo_comp from movimento  where mo_cartao=@numero AND mo_codmat=" & codmat &
            " AND mo_rebuy=1"
        cm.Parameters.AddWithValue("@numero", numero)

        Try

            reader = cm.ExecuteReader()

        Catch ex As MySqlException
            MsgBox("Error: " & ex.Message)
            Return
        Finally


        End Try

        If reader.Read = True Then

            If IsDBNull(reader.Item("qtd_rebuy_prg_comp")) = False Then
                qtd_rebuy_prg_comp = reader.Item("qtd_rebuy_prg_comp")
            End If
            ' qtd_rebuy_duplo_comp is reset at the top of this method. When the player has no
            ' matching rows, SUM returns NULL and it stays 0.
            If IsDBNull(reader.Item("qtd_rebuy_duplo_comp")) = False Then
                qtd_rebuy_duplo_comp = reader.Item("qtd_rebuy_duplo_comp")

                ' The summed double-rebuy value is halved, so a sum of 4 stores 2.
                qtd_rebuy_duplo_comp = qtd_rebuy_duplo_comp / 2
            End If


        End If

        ' Example: with qtd_rebuy_10 = 3 and one rebuy bought, 2 remain and the check passes; with
        ' two bought, 1 remains and the else branch blocks the purchase.
        qtd_rebuy_prg_fica = qtd_rebuy_10 - qtd_rebuy_prg_comp

        If qtd_rebuy_prg_fica > 1 Then
            connection.Close()
        Else
            ' The method only ever sets no_mais_rebuy to 1, never back to 0. In this branch the
            ' connection is left open, while the passing branch leaves it closed.
            MsgBox("Rebuy duplo esgotado para este cliente. Selecione outra opção", MsgBoxStyle.Information, "AVISO")
            no_mais_rebuy = 1
            connection.Close()
            connection.Open()
        End If

    End Sub


    ''' <summary>
    ''' Reads the tournament's entry limit, counts this card and CPF's entries, then marks the
    ''' purchase as refused when the chosen entry type has reached the limit.
    ''' </summary>
    Public Sub Verifica_qtd_entrada()

        Try
            Dim cm As MySqlCommand = connection.CreateCommand()
            Dim reader As MySqlDataReader = Nothing
            Dim partes() As String = fr_nome_mat_cartao_5.Text.Split(New Char() {"-"c})


            qtd_entrada_prg = 0
            qtd_entrada_prg_comp = 0
            qtd_entrada_prg_fica = 0

            connection.Close()
            connection.Open()

            ' Only tr_qtd_entrada is read from the returned tournament row.
            cm.CommandText = "SELECT * FROM torneio where tr_id = " & torneio_id & ";"


            Try

                reader = cm.ExecuteReader()

            Catch ex As Exception
                MsgBox(ex.Message)
                Return
            End Try


            If reader.Read = True Then

                If IsDBNull(reader.Item("tr_qtd_entrada")) = False Then
                    ' The value goes through CStr before CInt; text that is not a whole number
                    ' throws and is caught by the outer handler.
                    qtd_entrada_prg = CInt(CStr(reader.Item("tr_qtd_entrada")))
                End If



            End If

            connection.Close()
            connection.Open()
            ' Here mo_codmat is compared with torneio_id, while Verifica_qtd_rebuy compares it
            ' with the code taken from the card text. The count is also limited to the given CPF.
            cm.CommandText = "select count(mo_entrada) as qtd_entrada_prg_comp from movimento  where mo_cartao=@numero AND mo_codmat=" & torneio_id &
             " AND mo_entrada=1 And mo_cpf=@cpf"
            cm.Parameters.AddWithValue("@numero", numero)
            cm.Parameters.AddWithValue("@cpf", cpf)

            Try

                reader = cm.ExecuteReader()

            Catch ex As MySqlException
                MsgBox("Error: " & ex.Message)
                Return
            Finally


            End Try

            If reader.Read = True Then


                If IsDBNull(reader.Item("qtd_entrada_prg_comp")) = False Then
                    qtd_entrada_prg_comp = reader.Item("qtd_entrada_prg_comp")
                End If


            End If
        Catch ex As Exception
            ' An exception anywhere in the queries returns here, before the limit tests, so
            ' altera_torneio and no_mais_rebuy keep their previous values.
            MsgBox("Error: " & ex.Message)
            Return
        End Try

        ' If tr_qtd_entrada is NULL, the limit stays 0. Then the limit tests below match, and
        ' every entry type sets altera_torneio to 9.
        qtd_entrada_prg_fica = qtd_entrada_prg - qtd_entrada_prg_comp

        ' The limit is tested with >=, so a count at or above the limit blocks the entry.
        If CbxTipoCompra.Text = "Entrada rebuy" And qtd_entrada_prg_comp >= qtd_entrada_prg Then
            ' All four entry types get the same message and altera_torneio = 9. Example: with a
            ' limit of 2 and 2 entries bought, "Entrada" is refused. Any other purchase type skips
            ' these four tests.
            MsgBox("Cliente já adquiriu quantidade máximas de entradas.Seleccione outra opção.", MsgBoxStyle.Information, "ERRO")
            altera_torneio = 9
        Else
            If CbxTipoCompra.Text = "Entrada Jackpot" And qtd_entrada_prg_comp >= qtd_entrada_prg Then
                MsgBox("Cliente já adquiriu quantidade máximas de entradas.Seleccione outra opção.", MsgBoxStyle.Information, "ERRO")
                altera_torneio = 9
            Else
                If CbxTipoCompra.Text = "Entrada Jackpot rebuy" And qtd_entrada_prg_comp >= qtd_entrada_prg Then
                    MsgBox("Cliente já adquiriu quantidade máximas de entradas.Seleccione outra opção.", MsgBoxStyle.Information, "ERRO")
                    altera_torneio = 9
                Else
                    If CbxTipoCompra.Text = "Entrada" And qtd_entrada_prg_comp >= qtd_entrada_prg Then
                        MsgBox("Cliente já adquiriu quantidade máximas de entradas.Seleccione outra opção.", MsgBoxStyle.Information, "ERRO")
                        altera_torneio = 9
                    Else
                        ' For the four entry types a negative remainder is already caught by the
                        ' >= tests, so this branch only acts on other purchase types. Example:
                        ' limit 1 and 2 bought gives -1 and sets no_mais_rebuy.
                        If qtd_entrada_prg_fica < 0 Then
                            MsgBox("Rebuy duplo esgotado para este cliente. Selecione outra opção", MsgBoxStyle.Information, "AVISO")
                            no_mais_rebuy = 1
                            connection.Close()
                            connection.Open()
                        Else
                            connection.Close()
                        End If
                    End If
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Starts from fichas_entrada and, for each bonus group, adds the entry part plus an extra part
    ''' for rebuy, jackpot, or both. Example: base 10000, "Entrada rebuy" with fichas_rebuy_10 =
    ''' 5000, associate checked with bonus_associado 1000 and rebuy associate bonus 500 gives 16500.
    ''' </summary>
    Public Sub Entrada_fichas()
        qtd_fichas = 0
        qtd_fichas = fichas_entrada

        ' These are separate If blocks, not ElseIf, but the combo text can match only one string,
        ' so at most one extra is added per group.
        If CbxTipoCompra.Text = "Entrada rebuy" Then
            qtd_fichas = qtd_fichas + fichas_rebuy_10
        End If
        If CbxTipoCompra.Text = "Entrada Jackpot" Then
            qtd_fichas = qtd_fichas + tr_qtd_fichas_start_by
        End If
        If CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
            qtd_fichas = qtd_fichas + fichas_rebuy_10 + tr_qtd_fichas_start_by
        End If
        If Chk_estado.Checked = True Then
            ' The associate entry bonus comes from bonus_associado, unlike the other groups, which
            ' use tr_ fields.
            qtd_fichas = qtd_fichas + bonus_associado
            If CbxTipoCompra.Text = "Entrada rebuy" Then
                qtd_fichas = qtd_fichas + tr_bonus_fichas_assoc_rebuy
            End If
            If CbxTipoCompra.Text = "Entrada Jackpot" Then
                qtd_fichas = qtd_fichas + tr_bonus_fichas_assoc_start_by
            End If
            If CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
                qtd_fichas = qtd_fichas + tr_bonus_fichas_assoc_rebuy + tr_bonus_fichas_assoc_start_by
            End If
        End If

        If Chk_taxa_dealer.Checked = True Then
            qtd_fichas = qtd_fichas + tr_bonus_fichas_dealer_entrada
            If CbxTipoCompra.Text = "Entrada rebuy" Then
                qtd_fichas = qtd_fichas + tr_bonus_fichas_dealer_rebuy
            End If
            If CbxTipoCompra.Text = "Entrada Jackpot" Then
                qtd_fichas = qtd_fichas + tr_bonus_fichas_dealer_start_by
            End If
            If CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
                qtd_fichas = qtd_fichas + tr_bonus_fichas_dealer_rebuy + tr_bonus_fichas_dealer_start_by
            End If
        End If

        ' HoraFinalBonus picks the time-chip rule. True means a deadline comparison and False
        ' means a level comparison.
        If HoraFinalBonus = True Then
            ' The current time is rendered as 14 digits, year first, so comparing as numbers
            ' orders it like time. tr_tempo_time_chip must use the same layout for the test to
            ' hold.
            Dim date_atual As String = CDate(fr_data_10.Value).ToString("yyyyMMddHHmmss")

            ' The test is strict, so a purchase at the exact deadline second gets no time bonus.
            If CDbl(tr_tempo_time_chip) > CDbl(date_atual) Then
                qtd_fichas = qtd_fichas + tr_time_chip
                If CbxTipoCompra.Text = "Entrada rebuy" Then
                    qtd_fichas = qtd_fichas + tr_time_chip_rebuy
                End If
                If CbxTipoCompra.Text = "Entrada Jackpot" Then
                    qtd_fichas = qtd_fichas + tr_time_chip_start_by
                End If
                If CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
                    qtd_fichas = qtd_fichas + tr_time_chip_rebuy + tr_time_chip_start_by
                End If
            End If
        Else
            ' Example: with tr_finalbonu_atenivel = 4, a purchase at level 4 still gets the time
            ' chips and one at level 5 does not.
            AtualNivelSub()

            If AtualNivel <= tr_finalbonu_atenivel Then
                qtd_fichas = qtd_fichas + tr_time_chip
                If CbxTipoCompra.Text = "Entrada rebuy" Then
                    qtd_fichas = qtd_fichas + tr_time_chip_rebuy
                End If
                If CbxTipoCompra.Text = "Entrada Jackpot" Then
                    qtd_fichas = qtd_fichas + tr_time_chip_start_by
                End If
                If CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
                    qtd_fichas = qtd_fichas + tr_time_chip_rebuy + tr_time_chip_start_by
                End If
            End If
        End If

        ' Courtesy bonuses are added last. Like the other groups, they add the entry amount plus
        ' the type-specific extra.
        If Chk_cortesia.Checked = True Then

            qtd_fichas = qtd_fichas + tr_bonus_fichas_cortesia_entrada
            If CbxTipoCompra.Text = "Entrada rebuy" Then
                qtd_fichas = qtd_fichas + tr_bonus_cortesia_rebuy
            End If
            If CbxTipoCompra.Text = "Entrada Jackpot" Then
                qtd_fichas = qtd_fichas + tr_bonus_fichas_cortesia_start_by
            End If
            If CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
                qtd_fichas = qtd_fichas + tr_bonus_cortesia_rebuy + tr_bonus_fichas_cortesia_start_by
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same bonus layout as Entrada_fichas but with only the start_by amounts and no branching on
    ''' purchase type.
    ''' </summary>
    Public Sub Start_by_fichas()
        qtd_fichas = 0
        qtd_fichas = tr_qtd_fichas_start_by
        If Chk_estado.Checked = True Then
            qtd_fichas = qtd_fichas + tr_bonus_fichas_assoc_start_by
        End If
        If Chk_taxa_dealer.Checked = True Then
            qtd_fichas = qtd_fichas + tr_bonus_fichas_dealer_start_by
        End If

        ' Uses the same deadline-or-level rule as the entry calculation, adding only the start_by
        ' time chips.
        If HoraFinalBonus = True Then
            Dim date_atual As String = CDate(fr_data_10.Value).ToString("yyyyMMddHHmmss")

            If CDbl(tr_tempo_time_chip) > CDbl(date_atual) Then
                qtd_fichas = qtd_fichas + tr_time_chip_start_by
            End If
        Else
            AtualNivelSub()
            If AtualNivel <= tr_finalbonu_atenivel Then
                qtd_fichas = qtd_fichas + tr_time_chip_start_by
            End If
        End If

        If Chk_cortesia.Checked = True Then
            qtd_fichas = qtd_fichas + tr_bonus_fichas_cortesia_start_by
        End If
    End Sub

    ''' <summary>
    ''' Reentry chips: tr_qtd_fichas_reentrada plus the reentrada variant of each bonus, with the
    ''' same deadline-or-level time rule.
    ''' </summary>
    Public Sub Reentrada_fichas()
        qtd_fichas = 0
        qtd_fichas = tr_qtd_fichas_reentrada
        If Chk_estado.Checked = True Then
            qtd_fichas = qtd_fichas + tr_bonus_fichas_assoc_reentrada
        End If
        If Chk_taxa_dealer.Checked = True Then
            qtd_fichas = qtd_fichas + tr_bonus_fichas_dealer_reentrada
        End If

        If HoraFinalBonus = True Then
            Dim date_atual As String = CDate(fr_data_10.Value).ToString("yyyyMMddHHmmss")

            If CDbl(tr_tempo_time_chip) > CDbl(date_atual) Then
                qtd_fichas = qtd_fichas + tr_time_chip_reentrada
            End If
        Else
            AtualNivelSub()
            If AtualNivel <= tr_finalbonu_atenivel Then
                qtd_fichas = qtd_fichas + tr_time_chip_reentrada
            End If
        End If

        If Chk_cortesia.Checked = True Then
            qtd_fichas = qtd_fichas + tr_bonus_fichas_cortesia_reentrada
        End If

    End Sub

    ''' <summary>
    ''' "Rebuy duplo" takes its base from half of a progressive amount, chosen by how many double
    ''' rebuys were bought. Every other type uses fichas_rebuy_10 plus rebuy bonuses.
    ''' </summary>
    Public Sub GRebuy_fichas()
        qtd_fichas = 0
        If CbxTipoCompra.Text = "Rebuy duplo" Then
            ' First double rebuy: the base is half of tr_rebuy_duplo_prog when the dealer fee is
            ' checked or tr_chkrebyprogressemdealer is 1, otherwise half of
            ' tr_rebuy_duplo_factor_soma. Example: prog 20000 with dealer checked gives 10000.
            If qtd_rebuy_duplo_comp = 0 Then

                If Chk_taxa_dealer.Checked = True Then
                    qtd_fichas = tr_rebuy_duplo_prog / 2
                Else
                    If tr_chkrebyprogressemdealer = 1 Then
                        qtd_fichas = tr_rebuy_duplo_prog / 2
                    Else
                        qtd_fichas = tr_rebuy_duplo_factor_soma / 2
                    End If
                End If

                ' When the chosen tournament amount is zero, the ordinary rebuy amount is used as
                ' the base instead.
                If qtd_fichas = 0 Then
                    qtd_fichas = fichas_rebuy_10
                End If
                ' In this branch the dealer bonus is added before the associate bonus; the order
                ' does not change the sum.
                If Chk_taxa_dealer.Checked = True Then
                    qtd_fichas = qtd_fichas + tr_bonus_fichas_dealer_rebuy
                End If
                If Chk_estado.Checked = True Then
                    qtd_fichas = qtd_fichas + tr_bonus_fichas_assoc_rebuy
                End If

                If HoraFinalBonus = True Then
                    Dim date_atual As String = CDate(fr_data_10.Value).ToString("yyyyMMddHHmmss")

                    If CDbl(tr_tempo_time_chip) > CDbl(date_atual) Then
                        qtd_fichas = qtd_fichas + tr_time_chip_rebuy
                    End If
                Else
                    AtualNivelSub()
                    If AtualNivel <= tr_finalbonu_atenivel Then
                        qtd_fichas = qtd_fichas + tr_time_chip_rebuy
                    End If
                End If
                If Chk_cortesia.Checked = True Then
                    qtd_fichas = qtd_fichas + tr_bonus_cortesia_rebuy
                End If

            Else
                ' The cases of one and of more than one earlier double rebuy choose the base with
                ' the same three-way rule. Any other count leaves qtd_fichas at 0 and falls into
                ' the fallback below.
                If qtd_rebuy_duplo_comp = 1 Then
                    If Chk_taxa_dealer.Checked = True Then
                        qtd_fichas = tr_rebuy_duplo_prog / 2
                    Else
                        If tr_chkrebyprogressemdealer = 1 Then
                            qtd_fichas = tr_rebuy_duplo_prog / 2
                        Else
                            qtd_fichas = tr_rebuy_duplo_factor_soma / 2
                        End If

                    End If

                End If

                If qtd_rebuy_duplo_comp > 1 Then
                    If Chk_taxa_dealer.Checked = True Then
                        qtd_fichas = tr_rebuy_duplo_prog / 2
                    Else
                        If tr_chkrebyprogressemdealer = 1 Then
                            qtd_fichas = tr_rebuy_duplo_prog / 2
                        Else
                            qtd_fichas = tr_rebuy_duplo_factor_soma / 2
                        End If
                    End If
                End If
                ' From the second double rebuy on, both paths add the associate, dealer, time
                ' and courtesy bonuses.
                If qtd_fichas = 0 Then
                    ' Fallback when the halved amount is zero: fichas_rebuy_10 becomes the base
                    ' before the bonuses are added.
                    qtd_fichas = fichas_rebuy_10
                    If Chk_estado.Checked = True Then
                        qtd_fichas = qtd_fichas + tr_bonus_fichas_assoc_rebuy
                    End If
                    If Chk_taxa_dealer.Checked = True Then
                        qtd_fichas = qtd_fichas + tr_bonus_fichas_dealer_rebuy
                    End If
                    If HoraFinalBonus = True Then
                        Dim date_atual As String = CDate(fr_data_10.Value).ToString("yyyyMMddHHmmss")

                        If CDbl(tr_tempo_time_chip) > CDbl(date_atual) Then
                            qtd_fichas = qtd_fichas + tr_time_chip_rebuy
                        End If
                    Else
                        AtualNivelSub()
                        If AtualNivel <= tr_finalbonu_atenivel Then
                            qtd_fichas = qtd_fichas + tr_time_chip_rebuy
                        End If
                    End If
                    If Chk_cortesia.Checked = True Then
                        qtd_fichas = qtd_fichas + tr_bonus_cortesia_rebuy
                    End If
                Else

                    If Chk_estado.Checked = True Then
                        qtd_fichas = qtd_fichas + tr_bonus_fichas_assoc_rebuy
                    End If
                    If Chk_taxa_dealer.Checked = True Then
                        qtd_fichas = qtd_fichas + tr_bonus_fichas_dealer_rebuy
                    End If

                    If HoraFinalBonus = True Then
                        Dim date_atual As String = CDate(fr_data_10.Value).ToString("yyyyMMddHHmmss")

                        If CDbl(tr_tempo_time_chip) > CDbl(date_atual) Then
                            qtd_fichas = qtd_fichas + tr_time_chip_rebuy
                        End If
                    Else
                        AtualNivelSub()
                        If AtualNivel <= tr_finalbonu_atenivel Then
                            qtd_fichas = qtd_fichas + tr_time_chip_rebuy
                        End If
                    End If
                    If Chk_cortesia.Checked = True Then
                        qtd_fichas = qtd_fichas + tr_bonus_cortesia_rebuy
                    End If
                End If

            End If

        Else
            ' Plain rebuy: fichas_rebuy_10 plus associate, dealer, time and courtesy rebuy
            ' bonuses.
            qtd_fichas = 0
            qtd_fichas = fichas_rebuy_10
            If Chk_estado.Checked = True Then
                qtd_fichas = qtd_fichas + tr_bonus_fichas_assoc_rebuy
            End If
            If Chk_taxa_dealer.Checked = True Then
                qtd_fichas = qtd_fichas + tr_bonus_fichas_dealer_rebuy
            End If
            'horario rebuy
            If HoraFinalBonus = True Then
                Dim date_atual As String = CDate(fr_data_10.Value).ToString("yyyyMMddHHmmss")

                If CDbl(tr_tempo_time_chip) > CDbl(date_atual) Then
                    qtd_fichas = qtd_fichas + tr_time_chip_rebuy
                End If
            Else
                AtualNivelSub()
                If AtualNivel <= tr_finalbonu_atenivel Then
                    qtd_fichas = qtd_fichas + tr_time_chip_rebuy
                End If
            End If

            If Chk_cortesia.Checked = True Then
                qtd_fichas = qtd_fichas + tr_bonus_cortesia_rebuy
            End If
        End If

    End Sub

    ''' <summary>
    ''' Variant with no double-rebuy path and no level rule. Its time test compares
    ''' tr_tempo_time_chip with the picker date in default text form, not the 14-digit layout.
    ''' </summary>
    Public Sub GRebuy_fichas_old()
        qtd_fichas = 0
        qtd_fichas = fichas_rebuy_10
        If Chk_estado.Checked = True Then
            qtd_fichas = qtd_fichas + tr_bonus_fichas_assoc_rebuy
        End If
        If Chk_taxa_dealer.Checked = True Then
            qtd_fichas = qtd_fichas + tr_bonus_fichas_dealer_rebuy
        End If
        Dim date_atual As String = CDate(fr_data_10.Value)
        If tr_tempo_time_chip > date_atual Then
            qtd_fichas = qtd_fichas + tr_time_chip_rebuy
        End If
        If Chk_cortesia.Checked = True Then
            qtd_fichas = qtd_fichas + tr_bonus_cortesia_rebuy
        End If
    End Sub

    Private Sub Dgvtorneios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Dgvtorneios.KeyPress
        ' Verifica se a tecla pressionada é um número
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False ' Permite o número
        Else
            ' Verifica se a tecla pressionada é uma tecla de controle (como backspace)
            If Char.IsControl(e.KeyChar) Then
                e.Handled = False
            Else
                e.Handled = True ' Não permite a entrada de outros caracteres
                MsgBox("Permite so numeros", MsgBoxStyle.Information, "ERRO")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Add-on chips: fichas_addOn, optionally raised by the super add-on percentage, then the
    ''' add-on bonuses.
    ''' </summary>
    Public Sub AddOn_fichas()
        qtd_fichas = 0
        qtd_fichas = fichas_addOn
        If Chk_SuperAddon.Checked = True Then
            Dim var_valor_QtdFicSuperAdddON As Decimal = fichas_addOn
            ' Example: fichas_addOn 10000 with tr_super_addon_perfichas 50 gives 10000 +
            ' 10000*50/100 = 15000, computed in Decimal.
            var_valor_QtdFicSuperAdddON = var_valor_QtdFicSuperAdddON + (var_valor_QtdFicSuperAdddON * tr_super_addon_perfichas) / 100
            QtdFicSuperAdddON = var_valor_QtdFicSuperAdddON
            ' The super amount replaces the base rather than adding to it. It is also kept in
            ' QtdFicSuperAdddON.
            qtd_fichas = var_valor_QtdFicSuperAdddON

        End If
        If Chk_estado.Checked = True Then
            qtd_fichas = qtd_fichas + tr_bonus_fichas_assoc_addon
        End If
        If Chk_taxa_dealer.Checked = True Then
            qtd_fichas = qtd_fichas + tr_bonus_fichas_dealer_addon
        End If

        If HoraFinalBonus = True Then
            Dim date_atual As String = CDate(fr_data_10.Value).ToString("yyyyMMddHHmmss")

            If CDbl(tr_tempo_time_chip) > CDbl(date_atual) Then
                qtd_fichas = qtd_fichas + tr_time_chip_addon
            End If
        Else
            AtualNivelSub()
            If AtualNivel <= tr_finalbonu_atenivel Then
                qtd_fichas = qtd_fichas + tr_time_chip_addon
            End If
        End If

        If Chk_cortesia.Checked = True Then
            qtd_fichas = qtd_fichas + tr_bonus_fichas_cortesia_addon
        End If
    End Sub

    Private Sub Fr_dinheiro_5_Leave(sender As Object, e As EventArgs) Handles fr_dinheiro_5.Leave
        ' In a VB string comparison, Nothing equals an empty string, so blank, whitespace-only
        ' or non-numeric text becomes "0,00".
        If Trim(fr_dinheiro_5.Text) = Nothing OrElse Not IsNumeric(fr_dinheiro_5.Text) Then
            fr_dinheiro_5.Text = "0,00"
        End If
        ' CDbl parses with the current culture. N2 formats to two
        ' decimals with group separators.
        fr_dinheiro_5.Text = Format(CDbl(fr_dinheiro_5.Text), "N2")
    End Sub

    Private Sub FechaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechaToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub BloquearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloquearToolStripMenuItem.Click
        ' Opens the lock form modally, so this form waits until it closes.
        Frm_Bloqueo.ShowDialog()
    End Sub

    Private Sub Fr_nome_mat_cartao_5_TextChanged(sender As Object, e As EventArgs) Handles fr_nome_mat_cartao_5.TextChanged
        ' Busca_material_cartao_5 runs only when the text is blank, while
        ' Busca_opcao_disponivel_torneio runs on every change.
        If Trim(fr_nome_mat_cartao_5.Text) = Nothing Then
            Busca_material_cartao_5()
        End If

        Busca_opcao_disponivel_torneio()

    End Sub

    Private Sub Fr_nome_mat_cartao_5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles fr_nome_mat_cartao_5.SelectedIndexChanged
        ' nao_ler is 2 while the reload below runs, so a selection change raised by that reload
        ' returns here at once.
        If nao_ler = 2 Then
            Return
        Else
        End If

        ' critical_torneio ends up holding either the text ma_codmat or the code after the last
        ' "-".
        critical_torneio = Nothing

        ' Ler_torneio runs while critical_torneio is still Nothing, before the selected code is
        ' stored.
        Ler_torneio()

        If Trim(fr_nome_mat_cartao_5.Text) = Nothing Then
            critical_torneio = "ma_codmat"
        Else

            Dim partes() As String = fr_nome_mat_cartao_5.Text.Split(New Char() {"-"c})

            ' Example: "A-B-42" splits into three parts and index 2 gives 42. A non-numeric last
            ' part makes CInt throw.
            critical_torneio = CInt(partes(Math.Max(partes.Length - 1, 1)))

        End If

        ' The guard is set before the grid reload and totals, and cleared to 0 only after them; an
        ' exception in between leaves it at 2, and later selections are ignored.
        nao_ler = 2

        Busca_vendas_abertas_5()
        Format_Rows_5()

        Totalizar_torneio()

        nao_ler = 0

    End Sub

End Class
