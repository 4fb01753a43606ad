' Fills drg_divida with every movimento row for FrmFicha.cpf, ordered by date, when the form
' loads. Saldo is computed in the query, not stored.
Imports MySql.Data.MySqlClient



Public Class Frm_divida
    Dim dt As New DataTable
    ''' <summary>
    ''' The command is built from the shared connection when the form is created and is disposed at
    ''' the end of Load.
    ''' </summary>
    Dim cmd As MySqlCommand = connection.CreateCommand
    Dim DR As MySqlDataReader = Nothing
    Private Sub Frm_divida_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        connection.Close()
        Try
            drg_divida.DataSource = Nothing
            drg_divida.Rows.Clear()
        Catch ex As Exception

        End Try
        connection.Open()
        dt.Clear()

        ' Saldo is mo_valor minus mo_pago, so a value of 100 with 30 paid shows 70.
        cmd.CommandText = "Select mo_id As Sequencia,mo_cpf As Documento, DATE_FORMAT(mo_data, '%d-%m-%Y') As 'Data',Mo_valor as valor" _
         & ",mo_Pago as Pago, (mo_valor - mo_pago) as Saldo,mo_observacao From movimento Where mo_cpf = @cpf order by mo_data"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@cpf", If(FrmFicha.cpf, String.Empty))
        dt.Load(cmd.ExecuteReader)
        With drg_divida
            .AutoGenerateColumns = True
            .DataSource = dt
            .AutoResizeColumns()
        End With

        connection.Close()
        ' These column names must match the aliases in the query.
        drg_divida.Columns("Sequencia").Visible = False
        drg_divida.Columns("Documento").ReadOnly = True
        drg_divida.Columns("Saldo").ReadOnly = True
        cmd.Dispose()

    End Sub
End Class
