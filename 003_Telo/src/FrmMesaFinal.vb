' Lets the user pick a final table for the tournament whose id is held on Frm_Configuracaoes. On
' load, it reads that tournament's distinct ft_colocacao values from rows with ft_valor 0 into the
' combo box. Confirming writes the chosen number to Frm_Configuracaoes.IdMesaFinal and closes the
' form.
Imports MySql.Data.MySqlClient

Public Class FrmMesaFinal

    Private Sub FrmMesaFinal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim cmd As MySqlCommand

        cmd = connection.CreateCommand
        ' Closing before opening lets the shared connection be reused whatever state an earlier
        ' form left it in.
        connection.Close()
        connection.Open()

        cmd.CommandText = ""
        cmd.CommandText = "SELECT ft_colocacao as MesaFica FROM fichas_torneio WHERE ft_torneio_id= @tc_tr_id and ft_valor=0 GROUP BY ft_colocacao"
        cmd.Parameters.Add("@tc_tr_id", MySqlDbType.Int32)
        cmd.Parameters("@tc_tr_id").Value = Frm_Configuracaoes.tc_tr_id
        Dim dr As MySqlDataReader
        Try
            dr = cmd.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Clube de Cartas Exemplo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Dim numMesa As Integer = 0
        Try
            cbMesaFinal.Items.Clear()
        Catch
        End Try
        While dr.Read
            ' A null value keeps the previous number, so a null in the first row adds 0, which the
            ' confirm handler rejects.
            If Not IsDBNull(dr("MesaFica")) Then
                numMesa = CInt(dr("MesaFica"))
            End If
            cbMesaFinal.Items.Add(numMesa)
        End While

        connection.Close()

    End Sub

    Private Sub Btn_cancelar_Click(sender As Object, e As EventArgs) Handles Btn_cancelar.Click
        Me.Close()
    End Sub

    Private Sub Btn_confirma_Click(sender As Object, e As EventArgs) Handles Btn_confirma.Click
        If cbMesaFinal.Text = "" Or cbMesaFinal.Text = Nothing Or cbMesaFinal.Text = "0" Then
            MessageBox.Show("Escolhe o número da mesa que deseja como mesa final antes de confirmar.", "Clube de Cartas Exemplo", MessageBoxButtons.OK, MessageBoxIcon.Error)

            cbMesaFinal.Focus()
        Else
            Frm_Configuracaoes.IdMesaFinal = Convert.ToInt32(cbMesaFinal.Text)
            cbMesaFinal.Text = Nothing
            Me.Close()
        End If

    End Sub
End Class
