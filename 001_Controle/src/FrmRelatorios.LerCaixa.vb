' Builds the cash-register report for one register and module in DataGridView12. Ler_caixa first
' reads the saved report lines from relatorio_caixa, filtered by the form-level Caixa and Modulo,
' and adds each non-zero line to the grid. If the query finds nothing, or the grid is still empty,
' it calls Busca_relaorio and then adds rows from the form-level closing totals for the selected
' module. It relies on connection4, the form-level value fields and the grid, all shared with the
' rest of the form.
Imports MySql.Data.MySqlClient
Partial Public Class FrmRelatorios
    Inherits System.Windows.Forms.Form

    Private Sub Ler_caixa()
        Dim comands As MySqlCommand = connection4.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        ' Closing before opening lets the method run whatever state connection4 was left in,
        ' because Open throws on a connection that is already open.
        connection4.Close()
        connection4.Open()
        comands.CommandText = Nothing

        comands.CommandText = "SELECT rc_cx_id,rc_ma_status as Modulo," &
           "rc_descricao as Descripção,rc_valor as Valores FROM relatorio_caixa" &
           " where rc_cx_id = @caixa  and rc_ma_status=@modulo order by  rc_cx_id"
        comands.Parameters.AddWithValue("@caixa", Caixa)
        ' A Nothing Modulo is sent as an empty string, which matches only rows whose rc_ma_status
        ' is empty.
        comands.Parameters.AddWithValue("@modulo", If(Modulo, ""))

        Try
            ' If the query fails, the error is shown, the connection is closed and nothing is
            ' added to the grid.
            reader = comands.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            connection4.Close()
            Exit Sub
        End Try

        Dim read_efetuado As Integer
        Dim achou_caixa As Integer
        Dim STATUS_CAIXA As String
        read_efetuado = 0
        achou_caixa = 0
        STATUS_CAIXA = Nothing
        ' read_efetuado is never changed, so the loop ends only through Exit While once Read
        ' returns False.
        While read_efetuado = 0
            If reader.Read = True Then

                ' These are form-level fields, so a DBNull column resets them for this row.
                If Not IsDBNull(reader.Item("Descripção")) Then
                    Descripcao = reader.Item("Descripção")
                Else
                    Descripcao = String.Empty
                End If
                If Not IsDBNull(reader.Item("Valores")) Then
                    ' CDec keeps the cents when the result is stored as Decimal.
                    Valores = CDec(reader.Item("Valores"))
                Else
                    Valores = 0
                End If


                ' Only the codes T, F, M and C get a label. Any other code leaves STATUS_CAIXA as
                ' Nothing, so the module column is blank.
                If Modulo = "T" Then STATUS_CAIXA = "TORNEIO"
                If Modulo = "F" Then STATUS_CAIXA = "FICHAS"
                If Modulo = "M" Then STATUS_CAIXA = "BAR"
                If Modulo = "C" Then STATUS_CAIXA = "RECEITAS/DESPESAS CLUBE"
                ' Zero-valued lines are hidden, but they still count as found below. For example,
                ' a register whose only saved line is 0 shows no rows from this query.
                If Valores <> 0 Then

                    ' Columns are register id, register date, module label, description and value.
                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, Descripcao, Valores).ToString()
                End If


                achou_caixa = 1
            Else
                Exit While
            End If
        End While
        reader.Close()
        ' The label is set again because the loop sets it only when at least one row was read.
        STATUS_CAIXA = Nothing
        If Modulo = "T" Then STATUS_CAIXA = "TORNEIO"
        If Modulo = "F" Then STATUS_CAIXA = "FICHAS"
        If Modulo = "M" Then STATUS_CAIXA = "BAR"
        If Modulo = "C" Then STATUS_CAIXA = "RECEITAS/DESPESAS CLUBE"
        ' Or evaluates both sides. The grid is not cleared here, so rows left by earlier calls
        ' count toward Rows.Count and can suppress this fallback.
        If achou_caixa = 0 Or DataGridView12.Rows.Count = 0 Then
            ' The totals tested below are read only after Busca_relaorio has run, so each module
            ' branch shows what that call left in the form-level fields.
            Busca_relaorio()
            'SALDO ANTESRIOR AO ENCERRAMENTO
            If Valores <> 0 Then

                DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Dinheiro no Caixa", Valores).ToString()
            End If


            If Modulo = "T" Then
                ' Each payment type gets its own row only when its total is non-zero, so a
                ' tournament paid fully in cash shows just the cash row.
                If fe_dinheiro_TrCartao <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Cartão Débito", fe_dinheiro_TrCartao).ToString()
                End If
                If fe_dinheiro_TrCartao_credito <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Cartão Crédito", fe_dinheiro_TrCartao_credito).ToString()
                End If
                If fe_dinheiro_Tr_Satelite <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Satélite", fe_dinheiro_Tr_Satelite).ToString()
                End If

                If fe_dinheiro_TrVale <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Vale", fe_dinheiro_TrVale).ToString()
                End If

                If fe_dinheiro_Tr_Cheque <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Cheque", fe_dinheiro_Tr_Cheque).ToString()
                End If

                If fe_dinheiro_Tr_Credito_online <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Crédito online", fe_dinheiro_Tr_Credito_online).ToString()
                End If

                If fe_dinheiro_Tr_Dividas <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Total dos devedores", fe_dinheiro_Tr_Dividas).ToString()
                End If
            End If
            '--------------------------FICHAS----------------------------------
            If Modulo = "F" Then
                If fec_vales <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Vale", fec_vales).ToString()
                End If

                If fec_pagamentos <> 0 Then

                    ' Payments to clients are shown negated as outflows. For example,
                    ' fec_pagamentos = 150 appears as -150.
                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Pago clientes", -fec_pagamentos).ToString()
                End If

                If fec_fichas_bar <> 0 Then

                    ' Chips sent to the bar are also shown as a negative amount.
                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Fichas do Bar", -fec_fichas_bar).ToString()
                End If


                If fe_dinheiro_FCartao <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Cartão Débito ", fe_dinheiro_FCartao).ToString()
                End If
                If fe_dinheiro_FCartao_credito <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Cartão Crédito", fe_dinheiro_FCartao_credito).ToString()
                End If

                If fe_dinheiro_F_Satelite <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Satélite", fe_dinheiro_F_Satelite).ToString()
                End If


                If fe_dinheiro_F_Cheque <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Cheque", fe_dinheiro_F_Cheque).ToString()
                End If


                If fe_dinheiro_F_Credito_online <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Crédito online", fe_dinheiro_F_Credito_online).ToString()
                End If

                If fe_dinheiro_F_Dividas <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Total dos devedores", fe_dinheiro_F_Dividas).ToString()
                End If
            End If
            '-------------------------BAR/CLUBE------------------------------------


            If Modulo = "M" Then
                If fe_dinheiro_Vale <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Vale", fe_dinheiro_Vale).ToString()
                End If

                If fe_dinheiro_Cartao <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Cartão", fe_dinheiro_Cartao).ToString()
                End If


                If fec_pagamentofichas_bar <> 0 Then

                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Pagamento em fichas", fec_pagamentofichas_bar).ToString()
                End If

                If fe_Despesas_Bar <> 0 Then

                    ' Product cost is shown negated, so a stored 80 appears as -80 in the bar
                    ' report.
                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Custo de Produtos", -fe_Despesas_Bar).ToString()
                End If
            End If
            If Modulo = "C" Then
                ' CAIXA  DO CLUBE DE ENCERRAMENTO

                If fe_dinheiro_gaveta_Cliente <> 0 Then

                    ' The club module shows only the drawer cash from fe_dinheiro_gaveta_Cliente.
                    DataGridView12.Rows.Add(Caixa, Data_caixa, STATUS_CAIXA, "Dinheiro no Caixa", fe_dinheiro_gaveta_Cliente).ToString()
                End If
            End If
        Else
            ' When saved report lines were shown, the connection is closed here. The fallback
            ' branch leaves it as it is.
            connection4.Close()

        End If

    End Sub
End Class
