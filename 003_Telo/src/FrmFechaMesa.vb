' A form that lists the me_num values of the mesas_eliminadas rows whose me_tr_id equals
' Frm_Configuracaoes.tc_tr_id in a grid. Clicking the ClAbriMesa cell of a row deletes that row
' from the table and rebuilds the grid. Confirming stores a typed number in
' Frm_Configuracaoes.NumMesaFechado and closes the form. Each database step uses the shared
' MetodoConexao.connection, closing it first and again when done.
Imports MySql.Data.MySqlClient

Public Class FrmFechaMesa

    Private Sub Btn_cancelar_Click(sender As Object, e As EventArgs) Handles Btn_cancelar.Click
        Me.Close()
    End Sub

    Private Sub Btn_confirma_Click(sender As Object, e As EventArgs) Handles Btn_confirma.Click
        ' Empty text and the literal "0" are refused before parsing.
        If Txt_Num_Mesa.Text = "" Or Txt_Num_Mesa.Text = Nothing Or Txt_Num_Mesa.Text = "0" Then
            MessageBox.Show("Favor inserir o número da mesa antes de confirmar.", "EconomiC Poker", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Txt_Num_Mesa.Focus()
            Exit Sub

        End If

        ' Non-numeric text is rejected here. Cancelling leaves NumMesaFechado
        ' unchanged.
        Dim numMesa As Integer
        If Not Integer.TryParse(Txt_Num_Mesa.Text, numMesa) Then
            MessageBox.Show("Favor inserir o número da mesa antes de confirmar.", "EconomiC Poker", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Txt_Num_Mesa.Focus()
            Exit Sub
        End If
        ' The number goes into a shared field of Frm_Configuracaoes, where other code can read it
        ' after this form closes.
        Frm_Configuracaoes.NumMesaFechado = numMesa
        Txt_Num_Mesa.Text = Nothing

        Me.Close()
    End Sub

    Private Sub FrmFechaMesa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As MySqlCommand = MetodoConexao.connection.CreateCommand()
        Dim MyReader As MySqlDataReader = Nothing
        ' Closing first means the Open below does not throw if an earlier step left the shared
        ' connection open.
        MetodoConexao.connection.Close()

        MetodoConexao.connection.Open()

        cmd.CommandText = ""
        cmd.CommandText = "SELECT * FROM mesas_eliminadas WHERE me_tr_id= @tc_tr_id"

        cmd.Parameters.Add("@tc_tr_id", MySqlDbType.Int32)
        cmd.Parameters("@tc_tr_id").Value = Frm_Configuracaoes.tc_tr_id

        Try
            MyReader = cmd.ExecuteReader
        Catch myerror As Exception
            MessageBox.Show(myerror.Message, "EconomiC Poker", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MetodoConexao.connection.Close()
            Exit Sub
        End Try

        ' Declared outside the loop, so a row whose me_num is NULL shows the previous row's value.
        ' For rows 3 and then NULL, the grid shows 3 and 3, and a leading NULL shows 0.
        Dim numMesa As Integer = 0


        Try
            ' Clearing first stops the reload at the end of the click handler from adding
            ' duplicate rows.
            DGVListaMesasFechadas.Rows.Clear()
        Catch ex As Exception

        End Try


        While MyReader.Read()

            If Not IsDBNull(MyReader.Item("me_num")) Then

                numMesa = MyReader.Item("me_num")

            End If


            DGVListaMesasFechadas.Rows.Add(numMesa, "")
        End While

        MetodoConexao.connection.Close()

    End Sub

    Private Sub DGVListaMesasFechadas_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVListaMesasFechadas.CellContentClick
        ' The header row has RowIndex -1, and clicks outside the ClAbriMesa column are ignored.
        If e.ColumnIndex <> ClAbriMesa.Index OrElse e.RowIndex < 0 Then
            Exit Sub
        End If

        Dim r As Integer
        r = DGVListaMesasFechadas.CurrentCell.RowIndex

        Dim id As Integer
        ' Column 0 holds the me_num that the load step added.
        id = Convert.ToInt32(DGVListaMesasFechadas.Rows(r).Cells(0).Value)

        Dim u As MySqlCommand = MetodoConexao.connection.CreateCommand()
        MetodoConexao.connection.Close()

        MetodoConexao.connection.Open()

        ' Every row that matches both values is deleted, including duplicates.
        u.CommandText = "DELETE FROM mesas_eliminadas WHERE me_tr_id = @tc_tr_id And me_num = @me_num"
        u.Parameters.Add("@tc_tr_id", MySqlDbType.Int32)
        u.Parameters("@tc_tr_id").Value = Frm_Configuracaoes.tc_tr_id

        u.Parameters.Add("@me_num", MySqlDbType.Int32)
        u.Parameters("@me_num").Value = id

        Try
            u.ExecuteNonQuery()
        Catch ex As MySqlException
            MsgBox("Error: " & ex.Message)
            MetodoConexao.connection.Close()
            Exit Sub
        Finally
        End Try

        MetodoConexao.connection.Close()

        ' Calls the load handler again so the grid shows the table after the delete.
        FrmFechaMesa_Load(sender, e)

    End Sub
End Class
