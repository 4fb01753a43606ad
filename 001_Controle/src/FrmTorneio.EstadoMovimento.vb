' Refreshes the tournament sales screen and mirrors stored flags from the movimento table into
' checkboxes. Button4_Click clears the free-entry state and reloads card material, open sales,
' totals and tournament records, then reformats the grid rows. The three movimento readers share
' MetodoConexao.connection and filter on the form-level values cpf, numero and caixa_id. Each
' reader changes its checkbox only when a row comes back, and on a query error it shows the
' message and returns.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Runtime.Remoting.Contexts
Imports System.Security
Imports System.Data.OleDb
Imports System.IO.File
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices

Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    Public Sub Button4_Click(sender As Object, e As EventArgs) Handles Btn_atualizar.Click
        ' Held at 1 for the whole refresh and set back to 0 only after every reload and formatting
        ' step has run.
        atualisar_as = 1

        Busca_vendas_abertas_cliente_5()

        ' Captured between the open-sales lookup and Busca_material_cartao_5.
        TorAnt = fr_nome_mat_cartao_5.Text

        Busca_material_cartao_5()
        Busca_vendas_abertas_5()
        Totalizar_torneio()
        altera_torneio = 0


        ' The free-entry values are cleared after the totals are computed and before the
        ' tournament records reload.
        gratuito = 0
        valor_gratuito = 0
        Chk_Gratuito.Checked = False

        LoadTorneiosRecord()
        ' The card field's Leave handler is called directly with the same sender and e, so its
        ' logic runs again without focus leaving the field.
        Fr_cartao_cliente_5_Leave(sender, e)

        Format_Rows_5()

        atualisar_as = 0
        Txt_ver_precio_tipovenda.Text = "0"
        Txt_Qtd_fichas_da_venda.Text = "0"
        Chk_cortesia.Checked = False
    End Sub


    Private Sub Dgvtorneios_Sorted(sender As Object, e As EventArgs) Handles Dgvtorneios.Sorted
        ' Rows are reformatted after a sort unless organiza_col is 1.
        If organiza_col <> 1 Then
            Format_Rows_4()

        End If

    End Sub


    Private Sub Btn_trocar_caixa_Click(sender As Object, e As EventArgs) Handles Btn_trocar_caixa.Click
        Frm_Caixa_trocar.ShowDialog()
        Text = FrmMenuPrincipal.Text
    End Sub

    Public Sub Associado_movimento()
        ' Trim gives "" for blank or whitespace-only text, and VB compares "" as equal to Nothing,
        ' so both cases exit before any query.
        If Trim(Fr_cartao_cliente_5.Text) = Nothing Then Exit Sub

        Dim consultar6 As MySql.Data.MySqlClient.MySqlCommand = MetodoConexao.connection.CreateCommand()

        Dim dr6 As MySqlDataReader = Nothing

        ' Closing and then reopening leaves the shared connection open with no reader still
        ' attached. MySqlConnection allows only one open reader at a time.
        MetodoConexao.connection.Close()

        MetodoConexao.connection.Open()

        consultar6.CommandText = "Select mo_associado FROM movimento where mo_cpf = @cpf and mo_cartao = @numero and mo_cx_id = @caixa_id "
        consultar6.Parameters.AddWithValue("@cpf", cpf)
        consultar6.Parameters.AddWithValue("@numero", numero)
        consultar6.Parameters.AddWithValue("@caixa_id", caixa_id)

        Try
            dr6 = consultar6.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If dr6.Read Then
            ' A NULL column leaves mo_associado at its previous value.
            If Not IsDBNull(dr6("mo_associado")) Then mo_associado = CInt(dr6("mo_associado"))

            ' The box is checked only when both the stored flag and estado_cliente_associado are
            ' 1, and it is disabled in both branches, so the user cannot change it.
            If mo_associado = 1 And estado_cliente_associado = 1 Then
                Chk_estado.Checked = True
                Chk_estado.Enabled = False
            Else
                Chk_estado.Checked = False
                Chk_estado.Enabled = False

            End If


        End If
        ' This reader reopens the connection at the end, while the other two readers leave it
        ' closed.
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
    End Sub
    Public Sub Dealer_pago_movimento()
        If Trim(Fr_cartao_cliente_5.Text) = Nothing Then Exit Sub

        ' When taxa_dealer_10 is 0, the box is cleared and locked without querying the database.
        If taxa_dealer_10 = 0 Then
            Chk_taxa_dealer.Checked = False
            Chk_taxa_dealer.Enabled = False
            Exit Sub
        End If

        Dim consultar6 As MySql.Data.MySqlClient.MySqlCommand = MetodoConexao.connection.CreateCommand()
        Dim dr6 As MySqlDataReader = Nothing
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()

        ' Only entry rows (mo_entrada=1) match, and only the first returned row is read.
        consultar6.CommandText = "Select mo_taxa_delear_estado,mo_gratuito FROM movimento where mo_cpf = @cpf and mo_cartao = @numero and mo_cx_id = @caixa_id and mo_entrada=1;"
        consultar6.Parameters.AddWithValue("@cpf", cpf)
        consultar6.Parameters.AddWithValue("@numero", numero)
        consultar6.Parameters.AddWithValue("@caixa_id", caixa_id)

        Try
            dr6 = consultar6.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If dr6.Read Then
            If Not IsDBNull(dr6("mo_taxa_delear_estado")) Then mo_taxa_delear_estado = CInt(dr6("mo_taxa_delear_estado"))
            If Not IsDBNull(dr6("mo_gratuito")) Then mo_gratutito_estado = CInt(dr6("mo_gratuito"))
            ' A stored value of 1 gives a checked, enabled box. Any other value gives an
            ' unchecked, disabled box.
            If mo_taxa_delear_estado = 1 Then
                Chk_taxa_dealer.Checked = True
                Chk_taxa_dealer.Enabled = True
            Else
                Chk_taxa_dealer.Checked = False
                Chk_taxa_dealer.Enabled = False
            End If

            ' Chk_Gratuito only shows the stored state and is disabled in both branches.
            If mo_gratutito_estado = 1 Then
                Chk_Gratuito.Checked = True
                Chk_Gratuito.Enabled = False
            Else
                Chk_Gratuito.Checked = False
                Chk_Gratuito.Enabled = False
            End If
        End If
        MetodoConexao.connection.Close()
    End Sub

    Public Sub Cortesia_movimento()
        If Trim(Fr_cartao_cliente_5.Text) = Nothing Then Exit Sub

        ' Reset before the query, so a missing row or a NULL column leaves mo_cortesia at 0. The
        ' other readers keep their earlier values in those cases.
        mo_cortesia = 0

        Dim consultar6 As MySql.Data.MySqlClient.MySqlCommand = MetodoConexao.connection.CreateCommand()
        Dim dr6 As MySqlDataReader = Nothing
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()

        ' The query also filters on the row id, so only that single movement is matched.
        consultar6.CommandText = "Select mo_cortesia FROM movimento where mo_cpf = @cpf and mo_cartao = @numero and mo_cx_id = @caixa_id AND mo_id=@id"
        consultar6.Parameters.AddWithValue("@cpf", cpf)
        consultar6.Parameters.AddWithValue("@numero", numero)
        consultar6.Parameters.AddWithValue("@caixa_id", caixa_id)
        consultar6.Parameters.AddWithValue("@id", id)

        Try
            dr6 = consultar6.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If dr6.Read Then
            If Not IsDBNull(dr6("mo_cortesia")) Then mo_cortesia = CInt(dr6("mo_cortesia"))
            ' The checkbox is made visible and disabled in both branches, and only its checked
            ' state follows the stored value.
            If mo_cortesia = 1 Then
                Chk_cortesia.Checked = True
                Chk_cortesia.Visible = True
                Chk_cortesia.Enabled = False
            Else
                Chk_cortesia.Checked = False
                Chk_cortesia.Enabled = False
                Chk_cortesia.Visible = True
            End If

        End If
        MetodoConexao.connection.Close()
    End Sub

End Class
