' Loads, edits and saves the factor records of table factores_jp_ranking for ranking id_ranking.
' Each record holds three player factors, shown in Dgv_FMJ, and three pot factors, shown in
' Dgv_FMP, and its fjpr_id sits in column 3 of the rows it produces. Ler_Fatores_tr_jprk splits
' each record into a row of one grid or both. To save the current row of either grid,
' Factores_manualmente_Jogadores or Factores_manualmente_pote uses Linha_Par to find the row with
' the same id in the other grid, then writes both halves back as one record. Every method that
' runs SQL uses the form's shared connection, closing it before each Open and after each command.
Imports MySql.Data.MySqlClient

Partial Public Class FrmRanking
    Inherits System.Windows.Forms.Form

    'para poder obter o p


    Private Sub Factores_Jogadores()

        ' l and k are never reassigned, so they always point at the first cell of the first row.
        Dim j As Integer = 0, l As Integer = 0, k As Integer = 0
        ' Only indexes 1 to 3 are used, one per grid column; index 0 stays 0.
        Dim fm(3) As Decimal


        Try

            ' Both player columns start from fmj2 and differ only by their offsets, so with fmj2 =
            ' 1, fmj1_p = 0.5 and fmj2_p = 2 the first row shows 1.5 and 3.
            fm(1) = fmj2 + fmj1_p
            fm(2) = fmj2 + fmj2_p
            fm(3) = fmjp + fmjp_p

            ' The loop stops at 2, so its only effect is on j = 2: it empties Dgv_FMJ before any
            ' row is added when fmj, fmj2 and fmjp are all zero.
            For j = 0 To 2

                If j = 2 And fmj = 0 And fmj2 = 0 And fmjp = 0 Then
                    Dgv_FMJ.Rows.Clear()
                End If

                If j = 3 Then
                    Exit For
                End If


            Next

            ' Any exception ends the fill with a message, and the rows added before it stay in
            ' the grid.
            For N As Integer = 0 To 150

                ' Rows 0 and 1 stay editable. From N = 2 on, the row at index N is locked before
                ' this pass adds its own row, so that index must already be in the grid when it is
                ' read.
                If N > 1 Then

                    Dgv_FMJ.Rows(N).ReadOnly = True

                End If

                With Dgv_FMJ.Rows
                    ' Only the Add call changes the grid; the ToString result is discarded.
                    Dgv_FMJ.Rows.Add(fm(1), fm(2), fm(3))

                    .ToString()
                End With


                ' Each step adds fmj2_p, so a range starts fmj1_p past the end of the one before.
                ' For example, with fmj2 = 1, fmj1_p = 0.5 and fmj2_p = 0.5, fm(1) goes from 1.5
                ' to 2.
                fm(1) += fmj2_p
                ' Both columns grow by the same step, so their gap stays fmj2_p - fmj1_p on every
                ' row, for example 1.5 when fmj1_p = 0.5 and fmj2_p = 2.
                fm(2) += fmj2_p


                ' The test runs after the increment, so the row added on the next pass is the
                ' first to show 99999 and 2.2. Every later row shows the same two values, because
                ' fm(2) is set back to 99999 after each step.
                If fm(1) > 120 Then

                    fm(2) = 99999D
                    fm(3) = 2.2D

                Else

                    ' Each step adds the first cell of row 0 plus fmp_pp to the third column.
                    fm(3) += Dgv_FMJ.Rows(l).Cells(k).Value + fmp_pp

                End If

                ' With fm(1) starting at 1.5 and fmj2_p = 1, pass 118 raises fm(1) to 120.5, so
                ' rows from index 119 show 99999 and 2.2. Pass 128 raises it to 130.5 and ends the
                ' loop after 129 rows; the limit of 150 caps the grid at 151 added rows.
                If fm(1) > 130 Then

                    Exit For

                End If

            Next


        Catch ex As Exception
            MsgBox("Error: " & ex.ToString, MsgBoxStyle.OkOnly, Nothing)
        End Try

        ' Runs after the Try even if it failed. When fmj, fmj2 and fmjp are all zero it drops
        ' every generated row, then leaves on j = 1.
        For j = 0 To 1

            If j = 1 And fmj = 0 And fmj2 = 0 And fmjp = 0 Then

                Dgv_FMJ.Rows.Clear()

            End If

            If j = 1 Then
                Exit For
            End If

        Next

    End Sub

    ''' <summary>
    ''' Saves the current Dgv_FMJ row together with its paired Dgv_FMP row as one record. An
    ''' all-zero player row deletes the record, or only zeroes its player factors while pot values
    ''' remain. Any other row is rewritten in full under its id.
    ''' </summary>
    Private Sub Factores_manualmente_Jogadores()

        Dim fm(3), fmTempo(3) As Decimal

        Dim cmd = connection.CreateCommand()
        Dim dr As MySqlDataReader = Nothing
        ' Closing first keeps Open from failing on a connection left open elsewhere.
        connection.Close()

        connection.Open()

        Dim col_dgv2 As Integer = 0, lin_dgv2 As Integer = 0
        Dim max_id2 As Integer = 0
        connection.Close()

        'verificar quantidade de dados tem no torneio actual
        connection.Open()
        Dim resCount2 As Integer = 0, max_id As Integer = 0

        cmd.CommandText = Nothing 'limpar comando cmd 
        ' max_id is the highest fjpr_id of this ranking and is used later to number a new record.
        ' With no records MAX is NULL, the conversion to Integer throws, and the empty Catch
        ' leaves max_id at 0, so the first id becomes 1.
        cmd.CommandText = "Select COUNT(fjpr_id) As quant, max(fjpr_id) As max_id from factores_jp_ranking where fjpr_tr_id= @tr_id"
        ' @tr_id stays on this one command for every later statement. The six factor parameters
        ' are added once and only have their values replaced.
        cmd.Parameters.AddWithValue("@tr_id", id_ranking)
        dr = cmd.ExecuteReader()
        Try
            If dr.Read() Then

                resCount2 = dr("quant")
                max_id = dr("max_id")

            End If
        Catch ex As Exception

        End Try

        ' Closing the connection also ends the open reader, which must happen before the
        ' connection can run another command.
        connection.Close()

        cmd.Parameters.Add("@fjpr_fmj1", MySqlDbType.Decimal)
        cmd.Parameters.Add("@fjpr_fmj2", MySqlDbType.Decimal)
        cmd.Parameters.Add("@fjpr_fmp", MySqlDbType.Decimal)
        cmd.Parameters.Add("@fjpr_fmp1", MySqlDbType.Decimal)
        cmd.Parameters.Add("@fjpr_fmp2", MySqlDbType.Decimal)
        cmd.Parameters.Add("@fjpr_fmpp", MySqlDbType.Decimal)

        ' col_dgv2 receives the row index and lin_dgv2 the column index of the current cell; the
        ' row selects the record.
        col_dgv2 = Dgv_FMJ.CurrentCell.RowIndex
        lin_dgv2 = Dgv_FMJ.CurrentCell.ColumnIndex

        ' An empty cell holds Nothing, which converts to 0.
        fm(1) = Dgv_FMJ.Rows(col_dgv2).Cells(0).Value
        fm(2) = Dgv_FMJ.Rows(col_dgv2).Cells(1).Value
        fm(3) = Dgv_FMJ.Rows(col_dgv2).Cells(2).Value

        ' If Dgv_FMP has no row for this record, the Catch leaves the remaining fmTempo entries at
        ' 0, so the pot factors are saved as zero.
        Try
            ' Linha_Par matches column 3 of this row against column 3 of Dgv_FMP. An empty id
            ' falls back to the same row index, and a failed match returns -1, so the Rows call
            ' throws. max_id2 also picks up the pot row's id here.
            Dim lin_fmp As Integer = Linha_Par(Dgv_FMP, Dgv_FMJ.Rows(col_dgv2).Cells(3).Value, col_dgv2)
            fmTempo(1) = Dgv_FMP.Rows(lin_fmp).Cells(0).Value
            fmTempo(2) = Dgv_FMP.Rows(lin_fmp).Cells(1).Value
            fmTempo(3) = Dgv_FMP.Rows(lin_fmp).Cells(2).Value
            max_id2 = Dgv_FMP.Rows(lin_fmp).Cells(3).Value
        Catch ex As Exception

        End Try


        ' Cells are compared as Objects, so empty cells count as 0 and an empty row takes this
        ' path too.
        If Dgv_FMJ.Rows(col_dgv2).Cells(0).Value = 0 And Dgv_FMJ.Rows(col_dgv2).Cells(1).Value = 0 And Dgv_FMJ.Rows(col_dgv2).Cells(2).Value = 0 Then

            ' The id is taken from column 3 with no fallback here, so an empty id becomes 0 and
            ' the statement targets fjpr_id 0.
            max_id2 = Dgv_FMJ.Rows(col_dgv2).Cells(3).Value
            cmd.Parameters.AddWithValue("@fjpr_id", max_id2)


            connection.Open()

            'checagem de numero para apagar
            Try

                ' If the pot half is also empty the whole record is removed. Otherwise the record
                ' is kept, and its player factors are overwritten with the zeros in fm.
                If fmTempo(1) = 0 And fmTempo(2) = 0 And fmTempo(3) = 0 Then

                    cmd.CommandText = "DELETE FROM factores_jp_ranking WHERE fjpr_tr_id = @tr_id AND fjpr_id= @fjpr_id"
                Else

                    cmd.CommandText = Nothing 'limpar comando cmd 
                    cmd.CommandText = "UPDATE factores_jp_ranking SET fjpr_fmj1 = @fjpr_fmj1, fjpr_fmj2 = @fjpr_fmj2, fjpr_fmp = @fjpr_fmp, fjpr_fmp1 = @fjpr_fmp1, fjpr_fmp2=@fjpr_fmp2, fjpr_fmpp=@fjpr_fmpp WHERE fjpr_tr_id = @tr_id And fjpr_id=@fjpr_id"

                End If

            Catch ex As Exception

                ' A missing pot row leaves fmTempo at 0, and the record is then deleted.
                cmd.CommandText = "DELETE FROM factores_jp_ranking WHERE fjpr_tr_id = @tr_id And fjpr_id= @fjpr_id"
            End Try


            ' Values are set for both statements; the DELETE simply does not use them.
            cmd.Parameters("@fjpr_fmj1").Value = fm(1)
            cmd.Parameters("@fjpr_fmj2").Value = fm(2)
            cmd.Parameters("@fjpr_fmp").Value = fm(3)


            cmd.Parameters("@fjpr_fmp1").Value = fmTempo(1)
            cmd.Parameters("@fjpr_fmp2").Value = fmTempo(2)
            cmd.Parameters("@fjpr_fmpp").Value = fmTempo(3)

            dr = cmd.ExecuteReader()
            connection.Close()

        Else

            connection.Open()

            ' The id comes from column 3 of the row. A new row takes the id of the pot row paired
            ' with it, or the next id when that row has none.
            If Dgv_FMJ.Rows(col_dgv2).Cells(3).Value <> 0 Then max_id2 = Dgv_FMJ.Rows(col_dgv2).Cells(3).Value
            ' max_id2 may still hold the paired pot row's id from the lookup. With ids 1 to 4 in
            ' the ranking and no id on either row, the new record gets 5.
            If max_id2 = 0 Then max_id2 = max_id + 1

            ' Deleting and then inserting with the same fjpr_id replaces any record with that id
            ' in this ranking. For example, editing the row with id 3 writes fjpr_id 3.
            cmd.Parameters.AddWithValue("@fjpr_id", max_id2)
            cmd.CommandText = "DELETE FROM factores_jp_ranking WHERE fjpr_tr_id = @tr_id And fjpr_id= @fjpr_id"

            dr = cmd.ExecuteReader()
            connection.Close()

            ' The INSERT reuses @tr_id and @fjpr_id already on the command, so it writes the same
            ' id the DELETE just cleared.
            connection.Open()
            cmd.CommandText = "INSERT INTO factores_jp_ranking (fjpr_id, fjpr_tr_id, fjpr_fmj1, fjpr_fmj2, fjpr_fmp ,fjpr_fmp1 ,fjpr_fmp2, fjpr_fmpp) VALUES (@fjpr_id,@tr_id,@fjpr_fmj1,@fjpr_fmj2,@fjpr_fmp,@fjpr_fmp1,@fjpr_fmp2,@fjpr_fmpp)"


            cmd.Parameters("@fjpr_fmj1").Value = fm(1)
            cmd.Parameters("@fjpr_fmj2").Value = fm(2)
            cmd.Parameters("@fjpr_fmp").Value = fm(3)


            cmd.Parameters("@fjpr_fmp1").Value = fmTempo(1)
            cmd.Parameters("@fjpr_fmp2").Value = fmTempo(2)
            cmd.Parameters("@fjpr_fmpp").Value = fmTempo(3)


            dr = cmd.ExecuteReader()
            cmd.Parameters.Clear()
            cmd.Dispose()
            connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the player save with the grids swapped. The current Dgv_FMP row gives the pot
    ''' half, and the Dgv_FMJ row found by Linha_Par gives the player half.
    ''' </summary>
    Private Sub Factores_manualmente_pote()

        Dim fm(3), fmTempo(3) As Decimal

        Dim cmd = connection.CreateCommand()
        Dim dr As MySqlDataReader = Nothing

        connection.Close()

        connection.Open()

        Dim col_dgv2 As Integer = 0, lin_dgv2 As Integer = 0
        Dim max_id2 As Integer = 0
        connection.Close()

        'verificar quantidade de dados tem no torneio actual
        connection.Open()
        Dim resCount2 As Integer = 0, max_id As Integer = 0
        cmd.CommandText = Nothing
        cmd.CommandText = "Select COUNT(fjpr_id) As quant, max(fjpr_id) as max_id from factores_jp_ranking where fjpr_tr_id= @tr_id"
        cmd.Parameters.AddWithValue("@tr_id", id_ranking)
        dr = cmd.ExecuteReader()
        Try
            If dr.Read() Then

                resCount2 = dr("quant")
                max_id = dr("max_id")

            End If
        Catch ex As Exception

        End Try

        connection.Close()

        cmd.Parameters.Add("@fjpr_fmj1", MySqlDbType.Decimal)
        cmd.Parameters.Add("@fjpr_fmj2", MySqlDbType.Decimal)
        cmd.Parameters.Add("@fjpr_fmp", MySqlDbType.Decimal)
        cmd.Parameters.Add("@fjpr_fmp1", MySqlDbType.Decimal)
        cmd.Parameters.Add("@fjpr_fmp2", MySqlDbType.Decimal)
        cmd.Parameters.Add("@fjpr_fmpp", MySqlDbType.Decimal)

        col_dgv2 = Dgv_FMP.CurrentCell.RowIndex
        lin_dgv2 = Dgv_FMP.CurrentCell.ColumnIndex

        Try
            ' With no paired player row, fm and max_id2 stay 0, so an all-zero pot row then
            ' deletes the record.
            Dim lin_fmj As Integer = Linha_Par(Dgv_FMJ, Dgv_FMP.Rows(col_dgv2).Cells(3).Value, col_dgv2)
            fm(1) = Dgv_FMJ.Rows(lin_fmj).Cells(0).Value
            fm(2) = Dgv_FMJ.Rows(lin_fmj).Cells(1).Value
            fm(3) = Dgv_FMJ.Rows(lin_fmj).Cells(2).Value
            max_id2 = Dgv_FMJ.Rows(lin_fmj).Cells(3).Value
        Catch ex As Exception

        End Try


        Try
            ' An empty cell converts to 0; a failed conversion stops the copy and leaves the
            ' remaining entries at 0.
            fmTempo(1) = Dgv_FMP.Rows(col_dgv2).Cells(0).Value
            fmTempo(2) = Dgv_FMP.Rows(col_dgv2).Cells(1).Value
            fmTempo(3) = Dgv_FMP.Rows(col_dgv2).Cells(2).Value
        Catch ex As Exception

        End Try

        If Dgv_FMP.Rows(col_dgv2).Cells(0).Value = 0 And Dgv_FMP.Rows(col_dgv2).Cells(1).Value = 0 And Dgv_FMP.Rows(col_dgv2).Cells(2).Value = 0 Then

            ' As in the player save, an empty id here becomes 0.
            max_id2 = Dgv_FMP.Rows(col_dgv2).Cells(3).Value
            cmd.Parameters.AddWithValue("@fjpr_id", max_id2)

            connection.Open()

            'checagem de numero para apagar
            Try

                If fm(1) = 0 And fm(2) = 0 And fm(3) = 0 Then

                    cmd.CommandText = "DELETE FROM factores_jp_ranking WHERE fjpr_tr_id = @tr_id AND fjpr_id= @fjpr_id"
                Else

                    cmd.CommandText = Nothing 'limpar comando cmd 
                    cmd.CommandText = "UPDATE factores_jp_ranking SET fjpr_fmj1 = @fjpr_fmj1, fjpr_fmj2 = @fjpr_fmj2, fjpr_fmp = @fjpr_fmp, fjpr_fmp1 = @fjpr_fmp1, fjpr_fmp2=@fjpr_fmp2, fjpr_fmpp=@fjpr_fmpp WHERE fjpr_tr_id = @tr_id And fjpr_id=@fjpr_id"

                End If

            Catch ex As Exception

                cmd.CommandText = "DELETE FROM factores_jp_ranking WHERE fjpr_tr_id = @tr_id And fjpr_id= @fjpr_id"
            End Try


            cmd.Parameters("@fjpr_fmj1").Value = fm(1)
            cmd.Parameters("@fjpr_fmj2").Value = fm(2)
            cmd.Parameters("@fjpr_fmp").Value = fm(3)


            cmd.Parameters("@fjpr_fmp1").Value = fmTempo(1)
            cmd.Parameters("@fjpr_fmp2").Value = fmTempo(2)
            cmd.Parameters("@fjpr_fmpp").Value = fmTempo(3)


            dr = cmd.ExecuteReader()
            connection.Close()

        Else

            connection.Open()

            ' The id comes from this row, else from the paired player row, else it is the next
            ' free id.
            If Dgv_FMP.Rows(col_dgv2).Cells(3).Value <> 0 Then max_id2 = Dgv_FMP.Rows(col_dgv2).Cells(3).Value
            If max_id2 = 0 Then max_id2 = max_id + 1
            cmd.Parameters.AddWithValue("@fjpr_id", max_id2)
            cmd.CommandText = "DELETE FROM factores_jp_ranking WHERE fjpr_tr_id = @tr_id And fjpr_id= @fjpr_id"

            dr = cmd.ExecuteReader()
            connection.Close()

            connection.Open()
            cmd.CommandText = "INSERT INTO factores_jp_ranking (fjpr_id, fjpr_tr_id, fjpr_fmj1, fjpr_fmj2, fjpr_fmp ,fjpr_fmp1 ,fjpr_fmp2, fjpr_fmpp) VALUES (@fjpr_id,@tr_id,@fjpr_fmj1,@fjpr_fmj2,@fjpr_fmp,@fjpr_fmp1,@fjpr_fmp2,@fjpr_fmpp)"


            cmd.Parameters("@fjpr_fmj1").Value = fm(1)
            cmd.Parameters("@fjpr_fmj2").Value = fm(2)
            cmd.Parameters("@fjpr_fmp").Value = fm(3)


            cmd.Parameters("@fjpr_fmp1").Value = fmTempo(1)
            cmd.Parameters("@fjpr_fmp2").Value = fmTempo(2)
            cmd.Parameters("@fjpr_fmpp").Value = fmTempo(3)


            dr = cmd.ExecuteReader()
            cmd.Parameters.Clear()
            cmd.Dispose()
            connection.Close()

        End If

    End Sub

    ''' <summary>
    ''' Ignored while Rdb_Usar_Sim is checked. Ticking the box gives each grid a single blank row
    ''' for manual entry, and unticking changes nothing here.
    ''' </summary>
    Private Sub ChkB_Factores_Manualmente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkB_Factores_Manualmente.CheckedChanged

        If Rdb_Usar_Sim.Checked = True Then
            Exit Sub
        End If

        If ChkB_Factores_Manualmente.Checked = True Then

            Dgv_FMJ.Rows.Clear()
            Dgv_FMJ.Rows.Add()

            Dgv_FMP.Rows.Clear()
            Dgv_FMP.Rows.Add()

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds both grids from the stored records of ranking id_ranking, unless Rdb_Usar_Sim is
    ''' checked.
    ''' </summary>
    Private Sub Ler_Fatores_tr_jprk()

        If Rdb_Usar_Sim.Checked = True Then
            Exit Sub
        End If

        'ler daods de factores
        Try
            Dgv_FMJ.Rows.Clear()
            Dgv_FMP.Rows.Clear()
        Catch ex As Exception

        End Try

        Dim cmd = connection.CreateCommand()
        Dim dr As MySqlDataReader = Nothing

        connection.Close()

        connection.Open()

        'variaveis para tabela de factores ranking tr_ra

        Dim resCount As Integer = 0

        Dim fm(3), fmTempo(3) As Decimal

        connection.Close()
        connection.Open()

        cmd.CommandText = Nothing
        cmd.CommandText = "Select COUNT(fjpr_id) As quant from factores_jp_ranking where fjpr_tr_id = @tr_id"
        cmd.Parameters.AddWithValue("@tr_id", id_ranking)
        dr = cmd.ExecuteReader()
        If dr.Read() Then

            resCount = CStr(dr("quant"))

        End If
        connection.Close()


        connection.Open()
        ' Reuses the @tr_id parameter added for the count query.
        cmd.CommandText = "SELECT * from factores_jp_ranking WHERE fjpr_tr_id = @tr_id"
        dr = cmd.ExecuteReader()

        Dim col_dgv As Integer = 0, lin_dgv As Integer = 0

        'constacia les decimal
        Dim fmj1 As Decimal = 0, fmj2 As Decimal = 0, fmp As Decimal = 0, fmp1 As Decimal = 0, fmp2 As Decimal = 0, fmpp As Decimal = 0

        ' Each record's id goes into column 3 of the rows it creates, which lets the save methods
        ' pair rows across the grids.
        Dim max_id6 As Integer = 0

        ' The loop runs only while the form-level fim is 0. It leaves through Exit While when the
        ' reader runs out of rows or a MySqlException is caught.
        While fim = 0


            Try
                If dr.Read() Then


                    max_id6 = dr("fjpr_id")
                    ' These variables live outside the loop and change only on non-NULL columns.
                    ' If record 1 has fjpr_fmp = 2 and record 2 has NULL there, record 2 also
                    ' shows 2.
                    If Not IsDBNull(dr("fjpr_fmj1")) Then fmj1 = dr("fjpr_fmj1")
                    If Not IsDBNull(dr("fjpr_fmj2")) Then fmj2 = dr("fjpr_fmj2")
                    If Not IsDBNull(dr("fjpr_fmp")) Then fmp = dr("fjpr_fmp")

                    If Not IsDBNull(dr("fjpr_fmp1")) Then fmp1 = dr("fjpr_fmp1")
                    If Not IsDBNull(dr("fjpr_fmp2")) Then fmp2 = dr("fjpr_fmp2")
                    If Not IsDBNull(dr("fjpr_fmpp")) Then fmpp = dr("fjpr_fmpp")


                    ' A record with an all-zero player half gets no Dgv_FMJ row, so it may appear
                    ' in Dgv_FMP only.
                    If fmj1 = 0 And fmj2 = 0 And fmp = 0 Then

                    Else
                        Try

                            With Dgv_FMJ.Rows
                                Dgv_FMJ.Rows.Add(fmj1, fmj2, fmp, max_id6)

                                .ToString()
                            End With

                        Catch ex As Exception

                        End Try

                    End If

                    ' Likewise, an all-zero pot half gives no Dgv_FMP row.
                    If fmp1 = 0 And fmp2 = 0 And fmpp = 0 Then
                        'ficar em branco 2
                    Else

                        With Dgv_FMP.Rows
                            Dgv_FMP.Rows.Add(fmp1, fmp2, fmpp, max_id6)

                            .ToString()
                        End With

                    End If

                Else

                    'sair do loop while
                    Exit While

                End If
            Catch ex As MySqlException
                ' A MySqlException is shown and the loop ends.
                MsgBox("Error: " & ex.ToString, MsgBoxStyle.OkOnly, Nothing)
                Exit While
            Finally
            End Try

        End While

        connection.Close()
        ' Formatting is applied only after both grids are filled.
        FormatoDinheiro()

        Dgv_FMJ.Refresh()
        Dgv_FMP.Refresh()

    End Sub

    ''' <summary>
    ''' Shows every column of both grids, including the id column, with two decimals, so id 3
    ''' appears as 3.00.
    ''' </summary>
    Private Sub FormatoDinheiro()

        'formatar os valores do Dtgrid
        Dgv_FMJ.Columns(0).DefaultCellStyle.Format = "0.00"
        Dgv_FMJ.Columns(1).DefaultCellStyle.Format = "0.00"
        Dgv_FMJ.Columns(2).DefaultCellStyle.Format = "0.00"
        Dgv_FMJ.Columns(3).DefaultCellStyle.Format = "0.00"

        Dgv_FMP.Columns(0).DefaultCellStyle.Format = "0.00"
        Dgv_FMP.Columns(1).DefaultCellStyle.Format = "0.00"
        Dgv_FMP.Columns(2).DefaultCellStyle.Format = "0.00"
        Dgv_FMP.Columns(3).DefaultCellStyle.Format = "0.00"

    End Sub

    ''' <summary>
    ''' Returns the index of the first real row whose column 3 equals id, or linha when id is empty,
    ''' or -1 when nothing matches. Equals also compares types, so a boxed Integer 3 does not match
    ''' a boxed Decimal 3.
    ''' </summary>
    Private Function Linha_Par(ByVal dgv As System.Windows.Forms.DataGridView, ByVal id As Object, ByVal linha As Integer) As Integer
        'procura a linha com o mesmo id na coluna 3
        If id Is Nothing OrElse IsDBNull(id) Then Return linha
        For Each r As System.Windows.Forms.DataGridViewRow In dgv.Rows
            If Not r.IsNewRow AndAlso id.Equals(r.Cells(3).Value) Then Return r.Index
        Next
        Return -1
    End Function

    Private Sub Calpercentagem()

        p1 = txt_perc_col1.Text  'para obter o p1
        p2 = txt_perc_col2.Text  'para obter o p2
        p3 = txt_perc_col3.Text  'para obter o p3
        p4 = txt_perc_col4.Text  'para obter o p4
        p5 = txt_perc_col5.Text  'para obter o p5
        p6 = txt_perc_col6.Text  'para obter o p6
        p7 = txt_perc_col7.Text  'para obter o p7
        p8 = txt_perc_col8.Text  'para obter o p8
        p9 = txt_perc_col9.Text  'para obter o p9
        ' Val reads the leading number of the combined value and gives 0 when there is none.
        ToPerc = Val(p1 + p2 + p3 + p4 + p5 + p6 + p7 + p8 + p9) 'calcula a percentagem no boxe de percentagem 
        ' This returns for CodEmpSyvoVo, so the 100% check and the total display run for the
        ' other companies.
        If FrmMenuPrincipal.codigo_empresa = CodEmpSyvoVo Then Return
        ' The second company code also returns here, leaving ToPerc set but txt_perc_max
        ' unchanged.
        If FrmMenuPrincipal.codigo_empresa = CodEmpPeltelinPokerClube Then
            Return

        Else

            ' A total of 110 turns the box red after the warning, and 100 or less turns it lime;
            ' the total is written in either case.
            If ToPerc > 100 Then
                MsgBox("Por favor, você não deve exceder 100%", MsgBoxStyle.Exclamation, "Aviso")
                txt_perc_max.BackColor = Color.Red
            End If
            If ToPerc <= 100 Then
                txt_perc_max.BackColor = Color.Lime

            End If
            txt_perc_max.Text = ToPerc
        End If
    End Sub
End Class
