Imports MySql.Data.MySqlClient

Partial Public Class FrmUsuarios
    Inherits System.Windows.Forms.Form

#Region "EMPRESA"
    ''' <summary>
    ''' Shows the company row (empresas holds one, the licence's): code, name, the parameter switches and
    ''' boxes. The row is read whole before the switches are set, because each switch's handler writes
    ''' its value back through the same connection.
    ''' </summary>
    Sub Ler_empresa()
        ' The row is copied into a dictionary keyed by lower-cased column name, and NULL columns
        ' are left out, so each later ContainsKey test also means "not NULL". Close followed by
        ' Open puts the shared connection in a known open state, whatever an earlier caller left
        ' behind.
        Dim command As MySqlCommand = connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing
        Dim empresa As New Dictionary(Of String, Object)
        connection.Close()
        connection.Open()
        command.CommandText = "SELECT * FROM empresas"
        Try
            reader = command.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        ' Only the first row is read. If the table has no rows, the dictionary stays empty and the
        ' method returns before touching any control.
        If reader.Read() Then
            For i = 0 To reader.FieldCount - 1
                If Not IsDBNull(reader(i)) Then empresa(reader.GetName(i).ToLower) = reader(i)
            Next
        End If
        ' Closing the connection also ends the reader, so every value must already be in the
        ' dictionary by this point.
        connection.Close()
        If empresa.Count = 0 Then Exit Sub

        Txt_codigo_empresa.Text = empresa("codigo")
        If empresa.ContainsKey("e_nome") Then Txt_Nome_empresa.Text = empresa("e_nome")
        If empresa.ContainsKey("e_pasta_fotos_cliente") Then TxtPastaFotosCliente.Text = empresa("e_pasta_fotos_cliente")
        ' Format with "N2" follows the current culture. Under a culture whose decimal separator is
        ' the comma, a stored 3.5 shows as 3,50, which matches the comma that TxtTaxa_KeyPress
        ' lets through.
        If empresa.ContainsKey("e_vendataxa") Then txtPercentagemTaxa.Text = Format(CDec(empresa("e_vendataxa")), "N2")
        If empresa.ContainsKey("e_taxa_cartaodebi") Then TxtTaxaCartaoDebito.Text = Format(CDec(empresa("e_taxa_cartaodebi")), "N2")
        If empresa.ContainsKey("e_taxa_cartaocred") Then TxtTaxaCartaoCredito.Text = Format(CDec(empresa("e_taxa_cartaocred")), "N2")

        ' Each column maps to a pair of buttons: index 0 is the "yes" button and index 1 the "no"
        ' button.
        Dim chaves As New Dictionary(Of String, RadioButton()) From {
            {"e_imprimir", {Rdb_Imprimir_Sim, Rdb_Imprimir_Nao}},
            {"e_touch", {Rdb_Touch_Sim, Rdb_Touch_Nao}},
            {"e_vincular_cliente", {RdbVinCliAutSIM, RdbVinCliAutNAO}},
            {"e_usar_associado", {RdbSistemaSocioSIM, RdbSistemaSocioNAO}},
            {"e_trazer_cliente_com_cartao", {RdbTrazerCliComCartoSIM, RdbTrazerCliComCartoNAO}},
            {"e_sugestao_documento_cliente", {RdbSugesDocSIM, RdbSugesDocNAO}},
            {"e_imprimir_comprovanteclassifica", {Rdb_ImprimirComprovante_SIM, Rdb_ImprimirComprovante_NAO}},
            {"e_alterar_permanecia_jog", {RdbPemaneciaJogSIM, RdbPemaneciaJogNAO}},
            {"e_limite_cred", {RdbLimiteCredJogSIM, RdbLimiteCredJogNAO}},
            {"e_sugestao_cartao_cliente", {RdbSugesCartaoSIM, RdbSugesCartaoNAO}}}
        For Each chave In chaves
            If empresa.ContainsKey(chave.Key) Then
                ' Only the value 1 picks the first button. Any other number, such as 0 or 2, picks
                ' the second. A column missing from the dictionary leaves both buttons as they
                ' were, so no handler fires for it.
                If CInt(empresa(chave.Key)) = 1 Then chave.Value(0).Checked = True Else chave.Value(1).Checked = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes one company parameter to every row of empresas, as the RdbPemaneciaJog* handlers do. The
    ''' column is always one named in this form's code.
    ''' </summary>
    Private Sub Gravar_parametro_empresa(ByVal coluna As String, ByVal valor As Object)
        ' The column name is joined into the SQL text because a parameter cannot stand for an
        ' identifier. The value, by contrast, goes in as a parameter. The UPDATE has no WHERE
        ' clause, so every row of empresas gets the same value.
        Dim command As MySqlCommand = connection.CreateCommand()
        connection.Close()
        connection.Open()
        command.CommandText = "UPDATE empresas SET " & coluna & "=@valor"
        command.Parameters.AddWithValue("@valor", valor)
        Try
            command.ExecuteNonQuery()
        Catch myerror As Exception
            ' On failure the method returns with the connection still open. The next caller's own
            ' Close then Open resets it.
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        connection.Close()
    End Sub

    Private Sub Rdb_Imprimir_Sim_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_Imprimir_Sim.CheckedChanged
        ' Each switch handler does two things: it sets the in-memory flag that other screens read,
        ' and it writes the same value to empresas. The two are set together so that the running
        ' session and the stored setting agree.
        FrmMenuPrincipal.e_imprimir = 1
        Gravar_parametro_empresa("e_imprimir", 1)
    End Sub

    Private Sub Rdb_Imprimir_Nao_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_Imprimir_Nao.CheckedChanged
        FrmMenuPrincipal.e_imprimir = 0
        Gravar_parametro_empresa("e_imprimir", 0)
    End Sub

    Private Sub Rdb_Touch_Sim_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_Touch_Sim.CheckedChanged
        FrmMenuPrincipal.e_touch = 1
        Gravar_parametro_empresa("e_touch", 1)
    End Sub

    Private Sub Rdb_Touch_Nao_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_Touch_Nao.CheckedChanged
        FrmMenuPrincipal.e_touch = 0
        Gravar_parametro_empresa("e_touch", 0)
    End Sub

    ''' <summary>
    ''' e_vincular_cliente is set without a form prefix, so it is the member visible from this
    ''' class, not a field of another form.
    ''' </summary>
    Private Sub RdbVinCliAutSIM_CheckedChanged(sender As Object, e As EventArgs) Handles RdbVinCliAutSIM.CheckedChanged
        e_vincular_cliente = 1
        Gravar_parametro_empresa("e_vincular_cliente", 1)
    End Sub

    Private Sub RdbVinCliAutNAO_CheckedChanged(sender As Object, e As EventArgs) Handles RdbVinCliAutNAO.CheckedChanged
        e_vincular_cliente = 0
        Gravar_parametro_empresa("e_vincular_cliente", 0)
    End Sub

    Private Sub RdbSistemaSocioSIM_CheckedChanged(sender As Object, e As EventArgs) Handles RdbSistemaSocioSIM.CheckedChanged
        e_usar_associado = 1
        Gravar_parametro_empresa("e_usar_associado", 1)
    End Sub

    Private Sub RdbSistemaSocioNAO_CheckedChanged(sender As Object, e As EventArgs) Handles RdbSistemaSocioNAO.CheckedChanged
        e_usar_associado = 0
        Gravar_parametro_empresa("e_usar_associado", 0)
    End Sub

    Private Sub RdbTrazerCliComCartoSIM_CheckedChanged(sender As Object, e As EventArgs) Handles RdbTrazerCliComCartoSIM.CheckedChanged
        ' This switch and the next three keep their in-memory copy on FrmAccessoSist rather than
        ' on the main window.
        FrmAccessoSist.e_trazer_cliente_com_cartao = 1
        Gravar_parametro_empresa("e_trazer_cliente_com_cartao", 1)
    End Sub

    Private Sub RdbTrazerCliComCartoNAO_CheckedChanged(sender As Object, e As EventArgs) Handles RdbTrazerCliComCartoNAO.CheckedChanged
        FrmAccessoSist.e_trazer_cliente_com_cartao = 0
        Gravar_parametro_empresa("e_trazer_cliente_com_cartao", 0)
    End Sub

    Private Sub RdbSugesDocSIM_CheckedChanged(sender As Object, e As EventArgs) Handles RdbSugesDocSIM.CheckedChanged
        FrmAccessoSist.e_Sugestao_documento_cliente = 1
        Gravar_parametro_empresa("e_sugestao_documento_cliente", 1)
    End Sub

    Private Sub RdbSugesDocNAO_CheckedChanged(sender As Object, e As EventArgs) Handles RdbSugesDocNAO.CheckedChanged
        FrmAccessoSist.e_Sugestao_documento_cliente = 0
        Gravar_parametro_empresa("e_sugestao_documento_cliente", 0)
    End Sub

    Private Sub Rdb_ImprimirComprovante_SIM_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_ImprimirComprovante_SIM.CheckedChanged
        FrmAccessoSist.e_imprimir_comprovanteclassifica = 1
        Gravar_parametro_empresa("e_imprimir_comprovanteclassifica", 1)
    End Sub

    Private Sub Rdb_ImprimirComprovante_NAO_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_ImprimirComprovante_NAO.CheckedChanged
        FrmAccessoSist.e_imprimir_comprovanteclassifica = 0
        Gravar_parametro_empresa("e_imprimir_comprovanteclassifica", 0)
    End Sub

    ''' <summary>
    ''' The fee boxes take digits and the comma only, as the product prices do.
    ''' </summary>
    Private Sub TxtTaxa_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPercentagemTaxa.KeyPress, TxtTaxaCartaoDebito.KeyPress, TxtTaxaCartaoCredito.KeyPress
        ' Char.IsControl lets Backspace and other editing keys through. Setting Handled to True
        ' drops the key, and a message box then explains why.
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "," Or Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Information, "ERRO")
        End If
    End Sub

    ''' <summary>
    ''' Leaving a fee box saves it: the bar fee (e_vendataxa, FrmVendasBar) and the debit and credit card
    ''' fees (e_taxa_cartaodebi / e_taxa_cartaocred, read by the payments). A blank box is 0,00.
    ''' </summary>
    Private Sub TxtTaxa_Leave(sender As Object, e As EventArgs) Handles txtPercentagemTaxa.Leave, TxtTaxaCartaoDebito.Leave, TxtTaxaCartaoCredito.Leave
        ' All three fee boxes share this handler, so sender tells which box was left and therefore
        ' which column to write.
        Dim caixa As TextBox = CType(sender, TextBox)
        ' In VB, a blank string compares equal to Nothing. So an empty or all-space box becomes
        ' "0,00" before conversion, and CDec is never given an empty string.
        If Trim(caixa.Text) = Nothing Then caixa.Text = "0,00"
        ' The text is reformatted before it is saved, so the stored decimal equals what the box
        ' shows. For example, typing 12,5 turns into 12,50 under a comma culture, and 12.50 is
        ' written.
        caixa.Text = Format(CDec(caixa.Text), "N2")
        If caixa Is txtPercentagemTaxa Then
            Gravar_parametro_empresa("e_vendataxa", CDec(caixa.Text))
        ElseIf caixa Is TxtTaxaCartaoDebito Then
            Gravar_parametro_empresa("e_taxa_cartaodebi", CDec(caixa.Text))
        Else
            Gravar_parametro_empresa("e_taxa_cartaocred", CDec(caixa.Text))
        End If
    End Sub

    ''' <summary>
    ''' Saves the company name typed for the code shown; the main window's title shows it.
    ''' </summary>
    Private Sub Txt_Nome_empresa_Leave(sender As Object, e As EventArgs) Handles Txt_Nome_empresa.Leave, Txt_codigo_empresa.Leave
        ' Both the name and the code must be filled in. Leaving either box while the other is
        ' blank saves nothing.
        If Trim(Txt_Nome_empresa.Text) = Nothing Or Trim(Txt_codigo_empresa.Text) = Nothing Then Exit Sub
        Dim command As MySqlCommand = connection.CreateCommand()
        connection.Close()
        connection.Open()
        ' Unlike Gravar_parametro_empresa, this UPDATE is limited to the row whose codigo matches
        ' the box. A code with no matching row changes nothing and raises no error.
        command.CommandText = "UPDATE empresas SET e_nome=@nome WHERE codigo=@codigo"
        command.Parameters.AddWithValue("@nome", Txt_Nome_empresa.Text)
        command.Parameters.AddWithValue("@codigo", Txt_codigo_empresa.Text)
        Try
            command.ExecuteNonQuery()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        connection.Close()
        ' The main window's copy of the name is updated only after the UPDATE succeeds. The Exit
        ' Sub in the Catch skips it on failure.
        FrmMenuPrincipal.Nome_empresa = Txt_Nome_empresa.Text
    End Sub
#End Region

#Region "USUARIO"
    ''' <summary>
    ''' The usuario columns the login (FrmAccessoSist.Entar_sistema) and Ler_Acesso read, and the
    ''' checkboxes that stand for them, in the same order.
    ''' </summary>
    Private ReadOnly Colunas_permissao As String() = {"us_tela1", "us_tela2", "us_tela3", "us_tela4", "us_tela5", "us_tela6", "us_tela7", "us_tela8", "us_tela9", "us_tela10",
        "us_tela11", "us_tela13", "us_tela14", "us_tela15", "us_tela16", "us_abr_fec_tro_cx", "us_fazr_fehmento", "us_caixa_geral", "us_master"}

    ''' <summary>
    ''' The boxes are paired with Colunas_permissao by position: both lists have 19 entries, and
    ''' entry i of one matches entry i of the other. To add or remove a permission, change both
    ''' lists at the same index, or values will land in the wrong column. The array is built on each
    ''' call, so it holds the controls as they are at that moment.
    ''' </summary>
    Private Function Caixas_permissao() As CheckBox()
        Return {fr_cliente_8, fr_produto_8, fr_cartao_8, fr_bar_8, fr_torneio_8, fr_ficha_8, fr_fechamento_8, fr_usuario_8_1, fr_relatorio_8, fr_inclui_torneio_8,
            fr_Ranking, Chk_garcom, Chk_Controle_estoque, CkTelao, CHK_TipoPagamento, ChkAbrirFecharTrocarCaixa, Chk_FazerFechamento, ChkCaixaConsolidada, chk_master}
    End Function

    ''' <summary>
    ''' Blank screen for a new user, with the list of users.
    ''' </summary>
    Private Sub BtnNovo_Click(sender As Object, e As EventArgs) Handles BtnNovo.Click
        ' altera_us = 0 makes the next Confirmar insert a new row instead of updating one.
        altera_us = 0
        usuario = Nothing
        senha = Nothing
        fr_usuario_8.Text = Nothing
        fr_senha_8.Text = Nothing
        fr_senha_8.UseSystemPasswordChar = True
        For Each caixa In Caixas_permissao()
            caixa.Checked = False
        Next
        Busca_usuario_8()
        LoadClienteRecord()
        Btn_Deletar.Enabled = False
        fr_usuario_8.Focus()
    End Sub

    ''' <summary>
    ''' Loads the user named in fr_usuario_8: password and permissions. A name not found leaves the
    ''' screen ready for a new user of that name.
    ''' </summary>
    Sub Ler_usuario()
        ' A blank name leaves the screen untouched and runs no query.
        If Trim(fr_usuario_8.Text) = Nothing Then Exit Sub
        Dim command As MySqlCommand = connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing
        Dim caixas As CheckBox() = Caixas_permissao()
        connection.Close()
        connection.Open()
        command.CommandText = "SELECT * FROM usuario WHERE us_usuario=@usuario"
        command.Parameters.AddWithValue("@usuario", fr_usuario_8.Text)
        Try
            reader = command.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        If reader.Read() Then
            ' Setting altera_us to 1 is what makes Btn_confirmar_Click issue an UPDATE for this
            ' name. usuario and senha keep the values as loaded.
            altera_us = 1
            usuario = reader("us_usuario")
            senha = reader("us_senha")
            fr_senha_8.Text = senha
            For i = 0 To Colunas_permissao.Length - 1
                ' A permission column holding 1 checks its box; any other number clears it. For
                ' example, us_master = 1 checks chk_master.
                caixas(i).Checked = (CInt(reader(Colunas_permissao(i))) = 1)
            Next
            Btn_Deletar.Enabled = True
        Else
            ' If no row matches, the typed name stays in the box, the password and all boxes are
            ' cleared, and Delete is disabled, so Confirmar will insert the name as a new user.
            altera_us = 0
            fr_senha_8.Text = Nothing
            For Each caixa In caixas
                caixa.Checked = False
            Next
            Btn_Deletar.Enabled = False
        End If
        connection.Close()
    End Sub

    ''' <summary>
    ''' Saves the user on screen: a loaded one is changed, a new one inserted.
    ''' </summary>
    Private Sub Btn_confirmar_Click(sender As Object, e As EventArgs) Handles Btn_confirmar.Click
        ' Both the name and the password are required, and the first one missing gets the focus.
        ' Neither check touches the database.
        If Trim(fr_usuario_8.Text) = Nothing Then
            MsgBox("Usuário não pode ser branco", MsgBoxStyle.Critical, "ERRO")
            fr_usuario_8.Focus()
            Exit Sub
        End If
        If Trim(fr_senha_8.Text) = Nothing Then
            MsgBox("Senha obrigatória.", MsgBoxStyle.Critical, "ERRO")
            fr_senha_8.Focus()
            Exit Sub
        End If
        usuario = fr_usuario_8.Text
        senha = fr_senha_8.Text
        Dim caixas As CheckBox() = Caixas_permissao()
        Dim command As MySqlCommand = connection.CreateCommand()
        connection.Close()
        connection.Open()
        If altera_us = 1 Then
            ' Both SQL texts are built from Colunas_permissao, so the parameter names always match
            ' the loop below. For example, the update reads "UPDATE usuario SET us_senha=@senha,
            ' us_tela1=@us_tela1, …, us_master=@us_master WHERE us_usuario=@usuario".
            command.CommandText = "UPDATE usuario SET us_senha=@senha, " & String.Join(", ", Colunas_permissao.Select(Function(c) c & "=@" & c)) & " WHERE us_usuario=@usuario"
        Else
            ' The insert lists the same columns in the same order, for example "(us_usuario,
            ' us_senha, us_tela1, …) VALUES (@usuario, @senha, @us_tela1, …)".
            command.CommandText = "INSERT INTO usuario (us_usuario, us_senha, " & String.Join(", ", Colunas_permissao) & ") VALUES (@usuario, @senha, @" & String.Join(", @", Colunas_permissao) & ")"
        End If
        ' @usuario is added in both branches. The INSERT uses it as a value and the UPDATE uses it
        ' in the WHERE clause.
        command.Parameters.AddWithValue("@usuario", usuario)
        command.Parameters.AddWithValue("@senha", senha)
        For i = 0 To Colunas_permissao.Length - 1
            ' A checked box is stored as 1 and an unchecked one as 0, the same encoding
            ' Ler_usuario reads back.
            command.Parameters.AddWithValue("@" & Colunas_permissao(i), If(caixas(i).Checked, 1, 0))
        Next
        Try
            command.ExecuteNonQuery()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        connection.Close()
        ' Only after a successful save is the screen reset and the list reloaded. A failed save
        ' keeps what was typed so it can be corrected.
        BtnNovo_Click(sender, e)
    End Sub

    Private Sub Btn_Deletar_Click(sender As Object, e As EventArgs) Handles Btn_Deletar.Click
        If Trim(fr_usuario_8.Text) = Nothing Then
            MsgBox("Usuário não pode ser branco", MsgBoxStyle.Critical, "ERRO")
            fr_usuario_8.Focus()
            Exit Sub
        End If
        ' 36 is Yes/No (4) plus the question icon (32).
        If MsgBox("Excluir o usuário : " & fr_usuario_8.Text & " Tem Certeza?", 36) = MsgBoxResult.No Then Exit Sub
        Dim command As MySqlCommand = connection.CreateCommand()
        connection.Close()
        connection.Open()
        ' The delete matches on the name in the box, not on the last user that was loaded.
        command.CommandText = "DELETE FROM usuario WHERE us_usuario=@usuario"
        command.Parameters.AddWithValue("@usuario", fr_usuario_8.Text)
        Try
            command.ExecuteNonQuery()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        connection.Close()
        ' Resetting through BtnNovo_Click clears the deleted user's data from the screen and
        ' refreshes the list.
        BtnNovo_Click(sender, e)
    End Sub

    Private Sub DeletarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeletarToolStripMenuItem.Click
        Btn_Deletar_Click(sender, e)
    End Sub

    Private Sub DataGridView11_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView11.CellClick
        ' A RowIndex below 0 is the header row, so clicking it is ignored.
        If e.RowIndex < 0 Then Exit Sub
        ' The grid's "Usuário" column supplies the name, and Ler_usuario then loads that user the
        ' same way as typing the name would.
        fr_usuario_8.Text = CStr(DataGridView11.Rows(e.RowIndex).Cells("Usuário").Value)
        Ler_usuario()
    End Sub

    ''' <summary>
    ''' A new password for the user on screen is typed in the cleared box and saved with Confirmar.
    ''' </summary>
    Private Sub AlteraçãoDeSenhaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlteraçãoDeSenhaToolStripMenuItem.Click
        fr_senha_8.Text = Nothing
        fr_senha_8.UseSystemPasswordChar = True
        fr_senha_8.Focus()
    End Sub

    Private Sub MostrarPasswordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostrarPasswordToolStripMenuItem.Click
        Frm_Senha_padrao_1229.ShowDialog()
        ' The form's value is cleared right after a match, so the next request has to enter it
        ' again.
        If Frm_Senha_padrao_1229.Senha_padrao = "1229" Then
            Frm_Senha_padrao_1229.Senha_padrao = Nothing
            ' Setting UseSystemPasswordChar to False and PasswordChar to the null character
            ' together make the password box show plain text.
            fr_senha_8.UseSystemPasswordChar = False : fr_senha_8.PasswordChar = Nothing : fr_senha_8.Focus()
            Frm_Senha_padrao_1229.Close()
        End If
    End Sub

    Private Sub Fr_usuario_8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fr_usuario_8.KeyPress, fr_senha_8.KeyPress
        ' Any character found in puntuacaoes is dropped from both the user and password boxes.
        If puntuacaoes.Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Enter moves to the next control in tab order and Escape to the previous one.
    ''' </summary>
    Private Sub Fr_usuario_8_KeyDown(sender As Object, e As KeyEventArgs) Handles fr_usuario_8.KeyDown, fr_senha_8.KeyDown, fr_cliente_8.KeyDown, fr_produto_8.KeyDown,
        fr_cartao_8.KeyDown, fr_bar_8.KeyDown, fr_torneio_8.KeyDown, fr_ficha_8.KeyDown, fr_fechamento_8.KeyDown, fr_usuario_8_1.KeyDown, fr_relatorio_8.KeyDown,
        fr_inclui_torneio_8.KeyDown, fr_Ranking.KeyDown, CHK_TipoPagamento.KeyDown, Txt_Nome_empresa.KeyDown, Txt_codigo_empresa.KeyDown, Btn_confirmar.KeyDown,
        Btn_Deletar.KeyDown, Btn_atualizar.KeyDown, bt_bkp_ftp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress also stops the KeyPress event, so Enter and Escape never reach the
            ' control itself. In SendKeys syntax, "+{TAB}" is Shift+Tab.
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Reloads everything by re-running the Load handler.
    ''' </summary>
    Private Sub Btn_atualizar_Click(sender As Object, e As EventArgs) Handles Btn_atualizar.Click
        FrmUsuarios_Load(sender, e)
    End Sub

    ''' <summary>
    ''' Public so that the main window's Bkp FTP reuses it.
    ''' </summary>
    Public Sub Bt_bkp_ftp_Click(sender As Object, e As EventArgs) Handles bt_bkp_ftp.Click
        Try
            ' Any exception from the backup is shown as a message instead of escaping the click
            ' handler.
            ModuloBkpFTP.BackupFTP()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the main window's register and title while the screen is open.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' These values are copied on every tick, so they follow any change made on the main window
        ' while this screen is open.
        caixa_id = FrmMenuPrincipal.caixa_id
        cx_data = FrmMenuPrincipal.cx_data
        Nome_tela = FrmMenuPrincipal.Nome_tela
        Me.Text = FrmMenuPrincipal.Text & " <> TELA  : .:.USUÁRIO.:."
    End Sub

    Private Sub FechaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechaToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub BloquearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloquearToolStripMenuItem.Click
        Frm_Bloqueo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Closes this screen and disconnects as the main window's Desconectar button does.
    ''' </summary>
    Private Sub Btn_desconnetar_Click(sender As Object, e As EventArgs) Handles Btn_desconnetar.Click
        ' The order is: this screen closes, then the main window's handler runs, then the session
        ' flag is cleared, and finally FecharSessaoUsuario is called.
        Me.Close()
        FrmMenuPrincipal.ToolStripSplitButton2_ButtonClick_1(sender, e)
        FrmAccessoSist.SessaoAberta = False
        FrmAccessoSist.FecharSessaoUsuario()
    End Sub

#Region "NAVEGAÇÃO"
    ''' <summary>
    ''' Closes this screen's connections and closes it before opening the target, as the other
    ''' module screens do.
    ''' </summary>
    Private Sub Btn_Cliente_Click(sender As Object, e As EventArgs) Handles Btn_Cliente.Click
        ' Timers are stopped and this screen's connections closed before it closes, so neither
        ' keeps running once the target screen opens.
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        ' Disposing the default form instance makes VB's My.Forms create a fresh one on the next
        ' access, so the target opens in a new state.
        FrmClientes.Dispose()
        FrmClientes.Close()
        ' BeginInvoke queues ShowDialog on the main window. The target therefore opens only after
        ' this handler has returned and this screen has closed.
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmClientes.ShowDialog()))
    End Sub
    Private Sub Btn_Bar_Click(sender As Object, e As EventArgs) Handles Btn_Bar.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmVendasBar.Dispose()
        FrmVendasBar.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVendasBar.ShowDialog()))
    End Sub
    Private Sub Btn_Vincular_cartao_Click(sender As Object, e As EventArgs) Handles Btn_Vincular_cartao.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmVincularCartao.Dispose()
        FrmVincularCartao.Close()
        Try
            ' The form is first sized to the primary monitor and placed at its corner. It is then
            ' maximized on the first screen.
            FrmVincularCartao.Size = SystemInformation.PrimaryMonitorSize
            FrmVincularCartao.WindowState = FormWindowState.Normal
            FrmVincularCartao.Location = New Point(0, 0)
            FrmVincularCartao.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW)) 'show the taskbar
            Dim tela As Screen = Screen.AllScreens(0)

            FrmVincularCartao.StartPosition = FormStartPosition.Manual
            FrmVincularCartao.Location = tela.Bounds.Location + New Point(0, 0)
            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)
        Catch ex As Exception
            ' If any step of the sizing throws, the form is still maximized at the origin, so it
            ' opens either way.
            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)
        End Try
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVincularCartao.ShowDialog()))
    End Sub
    Private Sub Btn_incluir_torneio_Click(sender As Object, e As EventArgs) Handles Btn_incluir_torneio.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmIncluirTorneio.Dispose()
        FrmIncluirTorneio.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmIncluirTorneio.ShowDialog()))
    End Sub
    Private Sub Btn_Fichas_Click(sender As Object, e As EventArgs) Handles Btn_Fichas.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmFicha.Dispose()
        FrmFicha.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFicha.ShowDialog()))
    End Sub
    Private Sub Btn_Cartaoes_abertos_Click(sender As Object, e As EventArgs) Handles Btn_Cartaoes_abertos.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmFechamento.Dispose()
        FrmFechamento.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFechamento.ShowDialog()))
    End Sub
    Private Sub Btn_torneios_Click(sender As Object, e As EventArgs) Handles Btn_torneios.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmTorneio.Dispose()
        FrmTorneio.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmTorneio.ShowDialog()))
    End Sub
    Private Sub Btn_ranking_Click(sender As Object, e As EventArgs) Handles Btn_ranking.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmRanking.Dispose()
        FrmRanking.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmRanking.ShowDialog()))
    End Sub
#End Region
End Class
