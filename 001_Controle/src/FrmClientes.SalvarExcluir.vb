Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Partial Public Class FrmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the form, stops if the card number belongs to another client, then saves the
    ''' client: an UPDATE when a record was loaded (altera_cli = 1), otherwise an INSERT. It also
    ''' writes the membership report and finally resets the form through the New button's handler.
    ''' </summary>
    Private Sub BtnEditar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEditar.Click
        ' NaoLimp is cleared here and set to True on each validation failure. The document box's
        ' Leave handler checks it, so a new client's typed data is not wiped by a reload while the
        ' user corrects the field.
        NaoLimp = False
        ' The document is required only when document suggestion is off. When it is 1, an empty
        ' document is filled later with a generated number before the INSERT.
        If FrmAccessoSist.e_Sugestao_documento_cliente = 0 Then
            If TxtDocumento.Text = "" Or TxtDocumento.Text = "0" Then
                MsgBox("CPF não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
                TxtDocumento.Focus()
                NaoLimp = True
                Exit Sub
            End If
        End If
        If fr_nome.Text = "" Or fr_nome.Text = "0" Then
            MsgBox("Nome não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
            fr_nome.Focus()
            NaoLimp = True
            Exit Sub
        End If

        ' The phone becomes mandatory when CodigoEmp equals the customized company code or is any
        ' positive value.
        If CodigoEmp = ModuloCodigoEmpPersonalizar.CodEmpIxdetoPokerPortoAlegre Or CodigoEmp > 0 Then
            If Trim(fr_telefone.Text) = Nothing Or fr_telefone.Text = "0" Then
                MsgBox("Fone não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
                fr_telefone.Focus()
                NaoLimp = True
                Exit Sub
            End If
        End If

        Dim aq_iCheck As Boolean = False

        If Trim(fr_email.Text) <> Nothing And aq_iCheck = Regex.IsMatch(fr_email.Text, "^([a-zA-Z0-9_\-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([a-zA-Z0-9\-]+\.)+))([a-zA-Z]{2,}|[0-9]{1,3})(\]?)$", RegexOptions.IgnoreCase) Then
            MsgBox("e-mail não é válido; Exemplo: fulano@email.example", MsgBoxStyle.Information, "ERRO")
            fr_email.Focus()
            NaoLimp = True
            Exit Sub
        End If

        ' The card check runs only for a non-blank card other than 0. It looks up which client
        ' document already holds this card number.
        If Not Trim(TxtCartaoCliente.Text) = Nothing AndAlso (Trim(TxtCartaoCliente.Text) <> 0) Then
            Dim cmdCartao = connection.CreateCommand
            Dim readerCartao As MySqlDataReader = Nothing
            connection.Close()
            connection.Open()
            ' The card box only accepts digits (see its KeyPress handler), so CInt normally
            ' receives a plain number.
            Cl_cartao = CInt(TxtCartaoCliente.Text)
            cmdCartao.CommandText = "SELECT cl_cpf FROM cliente WHERE cl_cartao=" & Cl_cartao & ""
            Try
                readerCartao = cmdCartao.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                connection.Close()
                Exit Sub
            End Try
            Dim DocumentOrg As String = Nothing
            ' Only the first matching row is read. A card shared by several rows is judged by
            ' whichever one the server returns first.
            If readerCartao.Read Then
                If Not IsDBNull(readerCartao.Item("cl_cpf")) Then
                    DocumentOrg = readerCartao.Item("cl_cpf") 'campo no meu DB
                End If
            End If
            cpf = TxtDocumento.Text
            ' A card owned by a different document blocks the save. For example, card 15 stored
            ' for "111" while the box holds "222" stops here, but the same card on "111" itself is
            ' accepted.
            If Not Trim(DocumentOrg) = Nothing AndAlso Not DocumentOrg = cpf Then
                MsgBox("Este cartão está sendo usando pelo outro cliente.Não pode ser usado.", MsgBoxStyle.Information, "ERRO")
                readerCartao.Close()
                connection.Close()
                Exit Sub
            End If
            connection.Close()
        End If
        Fr_cidade.Text.ToUpper()
        Dim cmd = connection.CreateCommand
        Dim datareader As MySqlDataReader = Nothing
        Dim OrigeEstado As Integer = 0
        Dim ass_data_hora As String = Nothing
        connection.Close()
        connection.Open()
        ' This reads the stored row for cpf before the save. The connection is closed and reopened
        ' afterwards, which releases this reader so the save can run on the same connection.
        cmd.CommandText = "SELECT * FROM cliente Where cl_cpf=@cpf_busca"
        cmd.Parameters.AddWithValue("@cpf_busca", cpf)
        Try
            datareader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If datareader.Read Then
            OrigeEstado = datareader.Item("cl_estado")
            Try
                ass_data_hora = datareader.Item("cl_associa_data_hora")
            Catch ex As Exception
            End Try

        End If
        ' Every exception from Bota_dados onward that is not a MySqlException at the save lands in
        ' the Catch at the end, which shows the message and skips the form reset.
        Try
            connection.Close()
            connection.Open()

            ' Bota_dados copies the form into the shared fields that both statements read,
            ' including the date parts that are concatenated into the SQL text.
            Bota_dados()
            Dim foto As Object
            foto = cl_foto
            ' In Visual Basic an empty string also equals Nothing, so a blank photo name is stored
            ' as SQL NULL rather than as an empty text.
            If cl_foto = Nothing Then
                foto = DBNull.Value
            End If
            ' altera_cli is 1 after the grid click or Ler_cliente found a row, and 0 when
            ' Ler_cliente found none. This flag alone chooses between UPDATE and INSERT.
            If altera_cli = 1 Then
                ' The birth date and membership date are spliced in as text. For example, 5 Mar
                ' 1990 gives '1990-03-05', and a non-member gives '0000-00-00 00:00:00' from
                ' Bota_dados.
                cmd.CommandText = "update cliente set cl_nome = @nome" & _
                "," & "cl_apelido = @apelido" & _
                "," & "cl_cidade = @cidade" & _
                "," & "cl_endereco = @endereco" & _
                "," & "cl_numero = @numero" & _
                "," & "cl_bairro = @bairro" & _
                "," & "cl_complemento = @complemento" & _
                "," & "cl_email = @email" & _
                "," & "cl_telefone = @telefone" & _
                "," & "cl_datanasc = '" & datanasc_ano & "-" & datanasc_mes & "-" & datanasc_dia & "'" & _
                "," & "cl_cep = @cep" & _
                "," & "cl_uf = @uf" & _
                "," & "cl_estado = '" & estado & "'" & _
                "," & "cl_WhatsApp = '" & WhatsApp & "'" & _
                "," & "cl_Patota = @Patota" & _
                "," & "cl_nivel = '" & cl_nivel & "'" & _
                "," & "cl_associa_data_hora =  '" & ano & "-" & mes & "-" & dia & " " & hor & ":" & min & ":00'" & _
                "," & "cl_associa_hora_pass = " & cl_associa_hora_pass & "" & _
                "," & "cl_associado_valor = @cl_associado_valor" & _
                "," & "cl_pago = " & PagoAssociado & "" & _
                "," & "cl_cartao = " & Cl_cartao & "" & _
                "," & "cl_limite_credito = @cl_limite_credito " & _
                ",cl_foto =@foto" & _
                "  where cl_cpf = @cpf"
            Else
                ' AGORA fills the FrmAgora date and time parts that the INSERT uses as the
                ' registration timestamp cl_data_cadastra.
                FrmAgora.AGORA()
                If FrmAccessoSist.e_Sugestao_documento_cliente = 1 Then
                    If TxtDocumento.Text = Nothing Then
                        ' ProxNumDocumento supplies ProxIDDoc, which becomes both the saved
                        ' document and the box text.
                        ProxNumDocumento()
                        cpf = ProxIDDoc
                        TxtDocumento.Text = cpf
                    End If
                End If
                ' With card suggestion on, a blank or 0 card receives the next generated number. A
                ' typed card is kept in ProxIDCartao instead, so the message after the save can
                ' show it in either case.
                If FrmAccessoSist.e_sugestao_cartao_cliente = 1 Then
                    If Trim(TxtCartaoCliente.Text) = Nothing Or Trim(TxtCartaoCliente.Text) = "0" Then
                        ProxNumCartao()
                        Cl_cartao = Me.ProxIDCartao
                        TxtCartaoCliente.Text = Cl_cartao
                    Else
                        ProxIDCartao = CInt(TxtCartaoCliente.Text)
                    End If
                End If
                cmd.CommandText = "INSERT INTO cliente (cl_cpf,cl_nome,cl_apelido,cl_cidade,cl_endereco,cl_numero,cl_bairro, cl_complemento,cl_email,cl_telefone,cl_datanasc,cl_cep,cl_uf,cl_estado,cl_WhatsApp,cl_Patota, cl_nivel, cl_associa_data_hora,cl_data_cadastra,cl_associa_hora_pass,cl_associado_valor,cl_pago,cl_cartao, cl_limite_credito,cl_foto) " & "VALUES(" & "@cpf," & "@nome," & "@apelido," & "@cidade" & "," & "@endereco," & "@numero," & " @bairro," & "@complemento," & "@email," & "@telefone," & "'" & datanasc_ano & "-" & datanasc_mes & "-" & datanasc_dia & "'," & "@cep," & "@uf," & "'" & estado & "', " & "'" & WhatsApp & "', " & "@Patota, " & cl_nivel & "," & "'" & ano & "-" & mes & "-" & dia & " " & hor & ":" & min & ":00'" & "," & "'" & FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora & ":" & FrmAgora.MinutoAgora & ":" & FrmAgora.SegundoAgora & "', " & cl_associa_hora_pass & "," & "@cl_associado_valor" & "," & PagoAssociado & "," & Cl_cartao & "," & "@cl_limite_credito," & "@foto" & ")"
            End If
            ' These parameters are added after either statement text is chosen. Both the UPDATE
            ' and the INSERT reference the same set of names.
            cmd.Parameters.Add("@cl_associado_valor", MySqlDbType.Decimal)
            cmd.Parameters("@cl_associado_valor").Value = cl_associado_valor
            cmd.Parameters.Add("@cidade", MySqlDbType.VarChar, 255)
            cmd.Parameters("@cidade").Value = cidade
            cmd.Parameters.Add("@cl_limite_credito", MySqlDbType.Decimal)
            cmd.Parameters("@cl_limite_credito").Value = cl_limite_credito
            cmd.Parameters.AddWithValue("@cpf", cpf)
            cmd.Parameters.AddWithValue("@nome", nome)
            cmd.Parameters.AddWithValue("@apelido", apelido)
            cmd.Parameters.AddWithValue("@endereco", endereco)
            cmd.Parameters.AddWithValue("@numero", numero)
            cmd.Parameters.AddWithValue("@bairro", bairro)
            cmd.Parameters.AddWithValue("@complemento", complemento)
            cmd.Parameters.AddWithValue("@email", email_cli)
            cmd.Parameters.AddWithValue("@telefone", telefone)
            cmd.Parameters.AddWithValue("@cep", cep)
            cmd.Parameters.AddWithValue("@uf", uf)
            cmd.Parameters.AddWithValue("@Patota", Patota)
            cmd.Parameters.AddWithValue("@foto", foto)
            Try
                ' The statement runs through ExecuteReader. Only MySqlException is handled here;
                ' any other error falls to the outer Catch.
                datareader = cmd.ExecuteReader()
            Catch myerror As MySqlException
                MsgBox("Error: " & myerror.Message)
                Exit Sub
            Finally
            End Try
            ' Closing the connection releases the reader opened by the save.
            connection.Close()
            ' VincularClienteNoCaixa runs only after an INSERT, that is, for a new client.
            If altera_cli = 0 Then
                VincularClienteNoCaixa()
            End If

            ' Vencido is True when the loaded record had a membership date (see Mostra_dados).
            ' Together with estado 0, this updates the existing report row instead of creating a
            ' new one.
            If Vencido = True And estado = 0 Then 'Se o Cliente Estoy pagano hoy o mes inteiro
                dia = Format(DTP_Data_Assiado.Value, "dd")
                mes = Format(DTP_Data_Assiado.Value, "MM")
                ano = Format(DTP_Data_Assiado.Value, "yyyy")
                hor = Format(DTP_Data_Assiado.Value, "HH")
                min = Format(DTP_Data_Assiado.Value, "mm")
                connection.Close()
                connection.Open()
                cmd.CommandText = ""
                ' The report row is matched by document, by the day part of the membership date
                ' only, and by user. ra_fechamento receives the paid flag, 1 or 0.
                cmd.CommandText = "UPDATE relatorio_associados SET ra_valor_assoc=@cl_associado_valor,ra_fechamento=" & PagoAssociado & "  WHERE ra_cpf=@cpf AND ra_data_associado='" & ano & "-" & mes & "-" & dia & "' AND ra_usuario =@usuario "
                ' @cpf and @cl_associado_valor are still attached to cmd from the save, so only
                ' @usuario has to be added.
                cmd.Parameters.AddWithValue("@usuario", USUARIO)

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try

            Else
                ' When a member box is checked without the update case above,
                ' CadastrarRelatorioAss creates the report entry.
                If Me.Chk_estado.Checked Then
                    Me.CadastrarRelatorioAss()
                End If
            End If


        Catch exc As Exception
            MessageBox.Show(exc.Message)
            Exit Sub
        End Try
        ' Only a new client's save shows the card number, either the generated one or the typed
        ' one kept in ProxIDCartao.
        If altera_cli = 0 Then
            If FrmAccessoSist.e_sugestao_cartao_cliente = 1 Then
                MsgBox("O Número de Cartão do cliente é : " & ProxIDCartao, MsgBoxStyle.Information, "")
            End If
            Txt_Patota.Text = Nothing
            MTxtBx_Nivel.Text = Nothing
        End If
        ' Both suggestion holders are cleared so the next new client asks for fresh numbers.
        ProxIDDoc = Nothing
        Me.ProxIDCartao = 0
        Try
            Txt_Patota.Text = Nothing
            MTxtBx_Nivel.Value = 0.0
        Catch ex As Exception
        End Try
        Call BtnNovo_Click(sender, e)
        Me.PicFoto.Image = Nothing
        cl_foto = Nothing
    End Sub


    ''' <summary>
    ''' A blank box becomes "0,00", and text that does not parse in the current culture becomes 0.
    ''' The value is then reformatted with two decimals; for example, "1234,5" under Brazilian
    ''' settings becomes "1.234,50".
    ''' </summary>
    Private Sub TxtValorAssoc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtValorAssoc.Leave
        If TxtValorAssoc.Text = "" Then
            TxtValorAssoc.Text = "0,00"
        End If
        Dim valor As Decimal
        If Not Decimal.TryParse(TxtValorAssoc.Text, valor) Then valor = 0
        TxtValorAssoc.Text = Format(valor, "N2")
    End Sub

    Private Sub TxtValorAssoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtValorAssoc.Click
        TxtValorAssoc.SelectAll()
    End Sub

    ''' <summary>
    ''' Deletion is refused while the document appears in cartao or movimento. Otherwise the client
    ''' is deleted after a Yes/No confirmation, and the form is reset.
    ''' </summary>
    Private Sub BtnDeletar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDeletar.Click
        If TxtDocumento.Text = "" Or TxtDocumento.Text = "0" Then
            MsgBox("Por favor digite o CPF do cliente que quer eliminar", MsgBoxStyle.Information, "ERRO")
            TxtDocumento.Focus()
            Exit Sub
        End If
        Dim cmd = connection.CreateCommand
        Dim datareader As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()
        cpf = TxtDocumento.Text
        ' The @cpf parameter is added once and reused by all three statements that follow.
        cmd.Parameters.AddWithValue("@cpf", cpf)
        cmd.CommandText = ""
        cmd.CommandText = "Select ca_cpf from cartao where ca_cpf = @cpf "
        Try
            datareader = cmd.ExecuteReader()
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.ToString)
            Exit Sub
        End Try
        Dim cpf_cartao As String = ""
        If datareader.Read Then
            If Not IsDBNull(datareader.Item("ca_cpf")) Then
                cpf_cartao = datareader.Item("ca_cpf")
            End If
        End If
        ' The query filters on the same document, so any returned row with a value makes the two
        ' strings equal and blocks the delete.
        If cpf_cartao = cpf Then
            MsgBox("Cliente possui transaçoes para deleta-lo deve excluir todas as transações no " + vbLf + vbLf + _
            "-Vincular Cartão" + vbLf + "-Bar" + vbLf + "-Torneios e Fichas.", MsgBoxStyle.Critical, "ERRO")
            Exit Sub
        End If
        connection.Close()

        connection.Close()
        connection.Open()
        cpf = TxtDocumento.Text
        cmd.CommandText = ""
        cmd.CommandText = "Select mo_cpf from movimento where mo_cpf = @cpf"
        Try
            datareader = cmd.ExecuteReader()
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.ToString)
            Exit Sub
        End Try
        Dim CpfCliOrg As String = ""
        If datareader.Read Then
            If Not IsDBNull(datareader.Item("mo_cpf")) Then
                CpfCliOrg = datareader.Item("mo_cpf")
            End If
        End If
        If CpfCliOrg = cpf Then
            MsgBox("Cliente possui transaçoes para deleta-lo deve excluir todas as transações no no " + vbLf + _
            vbLf + "-Vincular Cartão" + vbLf + "-Bar" + vbLf + "-Torneios e Fichas.", MsgBoxStyle.Critical, "ERRO")
            Exit Sub
        End If
        connection.Close()


        Dim Mensaje As String = ""
        ' 36 asks for Yes/No buttons with the question icon. Anything other than No continues to
        ' the delete.
        Dim Inservible As String = 36
        Dim Resultado As Int16
        Mensaje = "Excluir o cliente  " & fr_nome.Text & " " & fr_apelido.Text & "-" & TxtDocumento.Text & " Tem Certeza?"
        Resultado = MsgBox(Mensaje, Inservible)
        If Resultado = vbNo Then Exit Sub
        connection.Close()
        connection.Open()
        cpf = TxtDocumento.Text
        cmd.CommandText = ""
        cmd.CommandText = "delete from cliente where cl_cpf = @cpf;"

        Try
            ' The DELETE runs through ExecuteReader. The reopen that follows releases the reader
            ' before BtnNovo_Click runs.
            datareader = cmd.ExecuteReader()
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.ToString)
            Exit Sub
        End Try

        connection.Close()
        connection.Open()
        cmd.Dispose()
        cmd = Nothing
        Call BtnNovo_Click(sender, e)
        txtSearch.Text = ""
    End Sub


    ''' <summary>
    ''' A blank state clears the city list and the state name. Any other value is handed to the
    ''' state's SelectedIndexChanged handler.
    ''' </summary>
    Private Sub Fr_UF_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_UF.Leave
        If fr_UF.Text = "" Then
            Fr_cidade.Items.Clear()
            Fr_cidade.Items.Remove(Fr_cidade.DisplayMember)
            Fr_cidade.Text = ""
            txtnomuf.Text = ""
            Exit Sub
        End If
        Fr_UF_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Only digits and control keys such as Backspace reach the card box. Any other key is
    ''' swallowed and a message box with style 16, the critical icon, is shown.
    ''' </summary>
    Private Sub Fr_cartao_cliente_5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCartaoCliente.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so números", 16, "ERROR")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' CLientRE is 1 only while the modal export dialog is open, because ShowDialog blocks until it
    ''' closes.
    ''' </summary>
    Private Sub RelatorioSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RelatorioSToolStripMenuItem.Click
        CLientRE = 1
        Frm_Excel.ShowDialog()
        CLientRE = 0
    End Sub


    ''' <summary>
    ''' Reruns the form's Load handler, reloads the data, clears the client and e-mail fields,
    ''' disables Edit and Delete, and prepares the next suggested document number.
    ''' </summary>
    Private Sub Btn_atualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_atualizar.Click
        Call FrmClientes_Load(sender, e)
        RefrescarDatos()
        LoadClienteRecord()
        Fr_cidade.Items.Clear()
        Fr_cidade.Items.Remove(Fr_cidade.DisplayMember)
        Fr_cidade.Text = ""
        txtnomuf.Text = ""
        BtnEditar.Enabled = False
        BtnDeletar.Enabled = False
        Limpa_dados()
        fr_email_de.Text = ""
        fr_email_assunto.Text = ""
        fr_email_msg.Text = ""
        fr_email_arquivo.Text = ""
        fr_enviando.Text = ""
        ProxNumDocumento()
    End Sub

    ''' <summary>
    ''' Enter moves focus forward and Escape moves it backward by sending Tab or Shift+Tab.
    ''' SuppressKeyPress keeps the key itself from reaching the control. From the card box, Escape
    ''' ends on MTxtBx_Nivel.
    ''' </summary>
    Private Sub Fr_cpf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnEditar.KeyDown, TxtDocumento.KeyDown, fr_nome.KeyDown, fr_endereco.KeyDown, fr_numero.KeyDown, fr_bairro.KeyDown, fr_complemento.KeyDown, Chk_WhatsApp.KeyDown, fr_email.KeyDown, fr_telefone.KeyDown, Chk_estado.KeyDown, DateTimePicker1.KeyDown, fr_apelido.KeyDown, fr_UF.KeyDown, Fr_cidade.KeyDown, fr_email_de.KeyDown, fr_email_assunto.KeyDown, fr_email_msg.KeyDown, fr_email_arquivo.KeyDown, Btn_EnviaEmail.KeyDown, MTxtBx_Nivel.KeyDown, Txt_Patota.KeyDown, TxtCartaoCliente.KeyDown, TxtCep.KeyDown, TXT_Limite_credito.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
            If sender.name = "TxtCartaoCliente" Then
                MTxtBx_Nivel.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only letters and control keys reach the state box; all other characters are dropped.
    ''' </summary>
    Private Sub Fr_UF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fr_UF.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' A non-blank postal code other than 0 is sent to a web service that answers in XML. The first
    ''' row of the first table fills the street, district, city and state. Any failure, such as no
    ''' network, an empty result or a missing column, leaves the fields as they were.
    ''' </summary>
    Private Sub TxtCep_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCep.Leave
        If TxtCep.Text = "0" Or Trim(TxtCep.Text) = Nothing Then
            Exit Sub
        End If
        Try
            Dim dsEnd As New DataSet
            Dim url As String
            url = "http://cep.republicavirtual.com.br/web_cep.php?cep=@cep&formato=xml"
            ' The "@cep" placeholder in the URL is replaced with the typed code.
            url = url.Replace("@cep", TxtCep.Text).Trim
            dsEnd.ReadXml(url)

            fr_endereco.Text = dsEnd.Tables(0).Rows(0).Item("logradouro").ToString
            fr_bairro.Text = dsEnd.Tables(0).Rows(0).Item("bairro").ToString
            Fr_cidade.Text = dsEnd.Tables(0).Rows(0).Item("cidade").ToString
            fr_UF.Text = dsEnd.Tables(0).Rows(0).Item("uf").ToString
            fr_endereco.CharacterCasing = CharacterCasing.Upper
            fr_bairro.CharacterCasing = CharacterCasing.Upper
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Fr_cidade_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fr_cidade.KeyPress
        e.Handled = False
        ' Characters listed in puntuacaoes are rejected in the city box.
        If (puntuacaoes.Contains(e.KeyChar)) Then
            e.Handled = True
        Else
        End If
        Fr_cidade.Text.ToUpper()
    End Sub

    Private Sub TxtCep_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCep.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub Fr_cidade_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fr_cidade.TextChanged
        Fr_cidade.Text.ToUpper()
    End Sub

    ''' <summary>
    ''' The city and state are copied into the shared fields, and the state is looked up from the
    ''' city. If the state is still blank while a city is set, both boxes are cleared; otherwise
    ''' both are shown in upper case.
    ''' </summary>
    Private Sub Fr_cidade_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fr_cidade.Leave
        cidade = Me.Fr_cidade.Text
        uf = Me.fr_UF.Text

        Call Me.Buscar_uf_apartir_cidade()

        If Trim(uf) = Nothing And Trim(cidade) <> Nothing Then
            Me.fr_UF.Text = Nothing
            Me.Fr_cidade.Text = Nothing
        Else
            Me.fr_UF.Text = uf.ToUpper
            Me.Fr_cidade.Text = cidade.ToUpper
        End If
        Fr_cidade.Text.ToUpper()
    End Sub

    Private Sub Fr_cidade_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fr_cidade.SelectedIndexChanged
        Fr_cidade.Text.ToUpper()
    End Sub

    ''' <summary>
    ''' If nothing is selected, the whole document is selected first, then the selection is copied
    ''' to the clipboard.
    ''' </summary>
    Public Sub CopyAllMyText()
        If TxtDocumento.SelectionLength = 0 Then TxtDocumento.SelectAll()
        TxtDocumento.Copy()
    End Sub

    Private Sub Fr_cpf_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocumento.GotFocus
        ' primeira_vez set to 2 makes this run only on the first focus until something resets it.
        If primeira_vez = 2 Then Exit Sub
        primeira_vez = 2


        Dim t As String = Nothing
        t = TxtDocumento.Text
        TxtDocumento.Text = ""
        TxtDocumento.Text = t
        CopyAllMyText()


    End Sub


    ''' <summary>
    ''' Leaving the document box loads the client with that document through Ler_cliente, which
    ''' clears the fields when there is no match. The load is skipped while FrmProdutos.produtos is
    ''' 1, and for a new client whose save just failed validation.
    ''' </summary>
    Private Sub Fr_cpf_Leave_(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocumento.Leave

        If FrmProdutos.produtos = 1 Then
            Exit Sub

        End If
        If altera_cli = 0 Then
            If NaoLimp = True Then
                Exit Sub
            End If
        End If
        Ler_cliente()
        CaixaFechados()
    End Sub

End Class
