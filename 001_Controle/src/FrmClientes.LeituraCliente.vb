' Loads one client row from the MySQL cliente table into form-level fields, shows those fields on
' the form, gathers edited controls back into the same fields, and e-mails the clients selected in
' the grid. A grid click or Ler_cliente queries by cl_cpf and fills the shared fields (nome, uf,
' cl_id, cl_foto and the rest), then calls Mostra_dados, which copies them to the controls.
' Mostra_dados may call Buscar_uf_apartir_cidade to fill a blank UF from the city, and
' LimparCampoFoto when the photo file is missing. The fields must be filled before Mostra_dados
' runs, and Mostra_dados ends by setting cl_id to 0. Bota_dados runs the other way, from controls
' to fields.
Imports MySql.Data.MySqlClient
Imports System.IO

Partial Public Class FrmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the Documento cell of the clicked row, loads the matching client into the shared
    ''' fields, sets the access panel and calls Mostra_dados. A click on the header row (RowIndex
    ''' -1) throws at Rows(e.RowIndex) and exits before any query, but after the photo is cleared
    ''' and both buttons are enabled.
    ''' </summary>
    Private Sub DgvClientes_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvClientes.CellClick
        ' The photo and its file name are cleared first, so an image from the previously shown
        ' client cannot stay on screen.
        PicFoto.Image = Nothing
        cl_foto = Nothing
        Dim reader As MySqlDataReader = Nothing
        Dim command As MySqlCommand = connection.CreateCommand
        BtnEditar.Enabled = True
        BtnDeletar.Enabled = True

        Try
            RowsEdit = e.ColumnIndex
        Catch ex As Exception
        End Try

        Dim Consulta As String
        Try
            Consulta = DgvClientes.Rows(e.RowIndex).Cells("Documento").Value
        Catch ex As Exception
            Exit Sub
        End Try

        TxtDocumento.Text = Consulta
        ' Closing and reopening gives the command a freshly opened connection whatever state
        ' earlier calls left it in.
        connection.Close()
        connection.Open()
        command.CommandText = "select * from cliente where cl_cpf = @cpf"
        command.Parameters.AddWithValue("@cpf", Consulta)
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Only the first matching row is used. If no row matches, the fields keep the values from
        ' the last load, and Mostra_dados shows those.
        If reader.Read Then
            If Not IsDBNull(reader("cl_cpf")) Then Consulta = reader("cl_cpf")
            ' Going through CStr and then CInt converts whatever numeric type the column returns.
            ' Mostra_dados loads the photo only while cl_id is above 0.
            If Not IsDBNull(reader("cl_id")) Then cl_id = CInt(CStr(reader("cl_id")))
            If Not IsDBNull(reader("cl_nome")) Then nome = reader("cl_nome") Else nome = Nothing
            If Not IsDBNull(reader("cl_apelido")) Then apelido = reader("cl_apelido") Else apelido = Nothing
            If Not IsDBNull(reader("cl_cidade")) Then cidade = reader("cl_cidade") Else cidade = Nothing
            If Not IsDBNull(reader("cl_endereco")) Then endereco = reader("cl_endereco") Else endereco = Nothing
            If Not IsDBNull(reader("cl_cep")) Then cep = reader("cl_cep") Else cep = Nothing
            If Not IsDBNull(reader("cl_uf")) Then uf = reader("cl_uf") Else uf = Nothing
            If Not IsDBNull(reader("cl_numero")) Then numero = reader("cl_numero") Else numero = Nothing
            If Not IsDBNull(reader("cl_bairro")) Then bairro = reader("cl_bairro") Else bairro = Nothing
            If Not IsDBNull(reader("cl_complemento")) Then complemento = reader("cl_complemento") Else complemento = Nothing
            If Not IsDBNull(reader("cl_email")) Then email_cli = reader("cl_email") Else email_cli = Nothing
            If Not IsDBNull(reader("cl_telefone")) Then telefone = reader("cl_telefone") Else telefone = Nothing
            If Not IsDBNull(reader("cl_datanasc")) Then datanasc = reader("cl_datanasc") Else datanasc = Nothing
            ' The registration date goes straight to the picker rather than to a field; on NULL
            ' the picker keeps its previous value.
            If Not IsDBNull(reader("cl_data_cadastra")) Then DateTimePicker2.Value = reader("cl_data_cadastra")
            ' NULL becomes 0 here, and Mostra_dados checks the box only for the value 1.
            If Not IsDBNull(reader("cl_estado")) Then estado = reader("cl_estado") Else estado = 0
            If Not IsDBNull(reader("cl_WhatsApp")) Then WhatsApp = reader("cl_WhatsApp") Else WhatsApp = 0

            If Not IsDBNull(reader("cl_Patota")) Then Patota = reader("cl_Patota") Else Patota = Nothing
            If Not IsDBNull(reader("cl_nivel")) Then cl_nivel = reader("cl_nivel") Else cl_nivel = 0

            Try
                ' Any exception while reading or assigning this column falls back to "".
                ' Mostra_dados reads "" as "no membership date" and hides the date and value
                ' controls.
                If Not IsDBNull(reader("cl_associa_data_hora")) Then Associado_Data_hora = reader("cl_associa_data_hora") Else Associado_Data_hora = ""
            Catch ex As Exception
                Associado_Data_hora = ""
            End Try
            ' NULL becomes 0. Mostra_dados shows the value with the N2 format, so 150 appears as
            ' 150.00 with the current culture's separators.
            If Not IsDBNull(reader("cl_associado_valor")) Then cl_associado_valor = CDec(CStr(reader("cl_associado_valor"))) Else cl_associado_valor = 0
            If Not IsDBNull(reader("cl_pago")) Then PagoAssociado = CInt(CStr(reader("cl_pago"))) Else PagoAssociado = 0
            If Not IsDBNull(reader("cl_cartao")) Then Cl_cartao = CInt(CStr(reader("cl_cartao"))) Else Cl_cartao = 0
            If Not IsDBNull(reader("cl_limite_credito")) Then cl_limite_credito = reader("cl_limite_credito") Else cl_limite_credito = 0

            cl_foto = Nothing
            ' Only the file name is kept; Mostra_dados joins it to PastaFotoCliente.
            If Not IsDBNull(reader("cl_foto")) Then
                cl_foto = reader("cl_foto")
            End If

            cl_pode_sair = reader("cl_pode_sair")
            ' Carreg is True only while the two checkboxes are set from the record, so a handler
            ' that checks Carreg can tell a load from a user click.
            Carreg = True
            If cl_pode_sair = 1 Then
                ChkNaoPodeSair.Checked = True
            Else
                ChkNaoPodeSair.Checked = False
            End If
            cl_pode_entrar = reader("cl_pode_entrar")
            If cl_pode_entrar = 1 Then
                ChkNaoPodeEntrar.Checked = True
            Else
                ChkNaoPodeEntrar.Checked = False
            End If
            Carreg = False
        End If
        DateTimePicker2.Visible = True
        Lbl_data_cadast.Visible = True

        ' A tela_6 of 0 on FrmAccessoSist hides the access panel; any other value shows it.
        If FrmAccessoSist.tela_6 = 0 Then
            PnlClienteAcceso.Visible = False
        Else
            PnlClienteAcceso.Visible = True
        End If

        ' A value of 1 marks the form as editing an existing client; Ler_cliente sets 0 when no
        ' client matches.
        altera_cli = 1
        Mostra_dados()
        connection.Close()
        connection.Open()
        estado_doc = 1
    End Sub

    ''' <summary>
    ''' Copies the shared fields to the controls. It resolves a missing UF from the city, chooses
    ''' how to show the membership date, loads the photo for a client that has just been read, then
    ''' sets cl_id to 0 and calls CaixaFechados.
    ''' </summary>
    Private Sub Mostra_dados()
        Txt_Patota.Text = Nothing

        MTxtBx_Nivel.Value = 0

        fr_nome.Text = nome
        fr_apelido.Text = apelido
        Fr_cidade.Text = Nothing
        ' Trim(Nothing) gives "", and VB treats "" = Nothing as True, so a null uf counts as
        ' blank. With a blank uf and a city of X, the lookup runs. If cadcid maps X to a code that
        ' caduf maps to SP, the form shows SP and X; if the lookup finds nothing, both boxes are
        ' cleared.
        If Trim(uf) = Nothing And Trim(cidade) <> Nothing Then
            Buscar_uf_apartir_cidade()
            fr_UF.Text = Nothing
            If Trim(uf) = Nothing And Trim(cidade) <> Nothing Then
                fr_UF.Text = Nothing
                Fr_cidade.Text = Nothing
            Else
                fr_UF.Text = uf
                Fr_cidade.Text = cidade
            End If
        ElseIf Trim(uf) = Nothing And Trim(cidade) <> Nothing Then
            fr_UF.Text = Nothing
            Fr_cidade.Text = Nothing
        Else
            fr_UF.Text = uf
            Fr_cidade.Text = cidade
        End If
        fr_endereco.Text = endereco
        fr_numero.Text = numero
        fr_bairro.Text = bairro
        fr_complemento.Text = complemento
        fr_email.Text = email_cli
        fr_telefone.Text = telefone
        DateTimePicker1.Text = datanasc
        TxtCep.Text = cep

        ' Only the value 1 checks the box; 0 or any other number leaves it unchecked.
        If estado = 1 Then
            Chk_estado.Checked = True
        Else
            Chk_estado.Checked = False
        End If

        estado_doc = 1
        If WhatsApp = 1 Then
            Chk_WhatsApp.Checked = True
        Else
            Chk_WhatsApp.Checked = False
        End If
        Txt_Patota.Text = Patota
        MTxtBx_Nivel.Text = cl_nivel

        Vencido = False
        ' A single space hides the membership controls. "" hides them and resets the picker to
        ' Now. Any other text is parsed with Date.Parse under the current culture, shown, and sets
        ' Vencido; text that does not parse throws FormatException here.
        If Associado_Data_hora = " " Then
            DTP_Data_Assiado.Visible = False
            LblValorAssoc.Visible = False
            TxtValorAssoc.Visible = False
        ElseIf Associado_Data_hora = "" Then
            DTP_Data_Assiado.Visible = False
            LblValorAssoc.Visible = False
            TxtValorAssoc.Visible = False
            DTP_Data_Assiado.Value = Now
        Else
            DTP_Data_Assiado.Visible = True
            DTP_Data_Assiado.Value = Date.Parse(Associado_Data_hora)
            LblValorAssoc.Visible = True
            TxtValorAssoc.Visible = True
            Vencido = True
        End If
        TxtValorAssoc.Text = Format(cl_associado_valor, "N2")

        If PagoAssociado = 1 Then
            chkPagoAssociado.Checked = True
        Else
            chkPagoAssociado.Checked = False
        End If

        TxtCartaoCliente.Text = Cl_cartao
        TXT_Limite_credito.Text = cl_limite_credito

        PicFoto.Image = Nothing
        ' The photo is loaded only when this pass set cl_id (the grid click and Ler_cliente set it).
        If cl_id > 0 Then

            ' A null or blank file name skips the photo entirely.
            If Trim(cl_foto) <> Nothing Then
                Try
                    ' Joined with the system's separator: the image library opens the file by this exact path.
                    Dim F As String = IO.Path.Combine(PastaFotoCliente, cl_foto)
                    ' When the file is missing, the user is asked whether to clear the column, and
                    ' only a vbYes answer clears it.
                    If My.Computer.FileSystem.FileExists(F) Then
                        ' Image.FromFile keeps the file open while the image is in use.
                        PicFoto.Image = Image.FromFile(F)
                    Else
                        Dim cmd As Short
                        cmd = MsgBox("A pasta da foto não foi localizada. Deseja limpar o campo foto no banco de dados? ", 36)
                        If cmd = vbYes Then
                            LimparCampoFoto(cl_id)
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
        ' The reset means a later Mostra_dados call that did not read a client first skips the
        ' photo.
        cl_id = 0
        CaixaFechados()
    End Sub

    ''' <summary>
    ''' Sets cl_foto to NULL for the given client id, ignores any failure of the update, closes the
    ''' connection and calls RefrescarDatos.
    ''' </summary>
    Private Sub LimparCampoFoto(id As Integer)

        Dim command As MySqlCommand = connection.CreateCommand
        connection.Close()
        connection.Open()
        command.CommandText = "UPDATE cliente SET cl_foto=NULL WHERE cl_id=" & id
        Try
            command.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        connection.Close()

        RefrescarDatos()
    End Sub

    ''' <summary>
    ''' Looks up the UF in two steps: the city name gives a state code in cadcid, and that code
    ''' gives the abbreviation in caduf. It writes uf only when both lookups succeed. It uses
    ''' connection2 because Mostra_dados runs while the grid-click reader is still open on
    ''' connection.
    ''' </summary>
    Private Sub Buscar_uf_apartir_cidade()
        Dim command2 As MySqlCommand = connection2.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        connection2.Close()
        connection2.Open()

        command2.CommandText = ""
        command2.CommandText = "Select SQL_COD_UF_CID from cadcid where SQL_NOM_CID=@cidade"
        command2.Parameters.AddWithValue("@cidade", cidade)
        Try
            reader = command2.ExecuteReader
        Catch e As Exception
            Exit Sub
        End Try
        ' The code is reset so that a code from an earlier lookup is not reused when this city has
        ' no row.
        SQL_COD_UF_CID = 0
        If reader.Read Then
            If Not IsDBNull(reader("SQL_COD_UF_CID")) Then SQL_COD_UF_CID = reader("SQL_COD_UF_CID")
        End If
        ' Closing connection2 releases the first reader so the second query can run on the same
        ' command.
        connection2.Close()
        ' A code of 0 means the city was not found. The second query is then skipped, uf stays
        ' blank, and Mostra_dados clears both UF and city.
        If SQL_COD_UF_CID > 0 Then
            connection2.Open()
            command2.CommandText = ""
            command2.CommandText = "Select SQL_SIG_UF from caduf where SQL_COD_UF=" & SQL_COD_UF_CID & ""
            Try
                reader = command2.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            If reader.Read Then
                If Not IsDBNull(reader("SQL_SIG_UF")) Then uf = reader("SQL_SIG_UF")
            End If
            connection2.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads the client whose document is typed in TxtDocumento, using the same query as the grid
    ''' click. Exceptions from ExecuteReader are not caught here and reach the caller.
    ''' </summary>
    Private Sub Ler_cliente()
        Dim reader As MySqlDataReader = Nothing
        Dim command As MySqlCommand = connection.CreateCommand
        Dim Consulta As String = Nothing
        Consulta = TxtDocumento.Text
        connection.Close()
        connection.Open()

        command.CommandText = "select * from cliente where cl_cpf = @cpf"
        command.Parameters.AddWithValue("@cpf", Consulta)
        reader = command.ExecuteReader

        If reader.Read Then

            Consulta = reader("cl_cpf")
            If Not IsDBNull(reader("cl_id")) Then cl_id = CInt(CStr(reader("cl_id")))

            If Not IsDBNull(reader("cl_nome")) Then nome = reader("cl_nome") Else nome = Nothing
            If Not IsDBNull(reader("cl_apelido")) Then apelido = reader("cl_apelido") Else apelido = Nothing
            If Not IsDBNull(reader("cl_cidade")) Then cidade = reader("cl_cidade") Else cidade = Nothing
            If Not IsDBNull(reader("cl_endereco")) Then endereco = reader("cl_endereco") Else endereco = Nothing
            If Not IsDBNull(reader("cl_numero")) Then numero = reader("cl_numero") Else numero = Nothing
            If Not IsDBNull(reader("cl_bairro")) Then bairro = reader("cl_bairro") Else bairro = Nothing
            If Not IsDBNull(reader("cl_complemento")) Then complemento = reader("cl_complemento") Else complemento = Nothing
            If Not IsDBNull(reader("cl_email")) Then email_cli = reader("cl_email") Else email_cli = Nothing
            If Not IsDBNull(reader("cl_telefone")) Then telefone = reader("cl_telefone") Else telefone = Nothing
            If Not IsDBNull(reader("cl_datanasc")) Then datanasc = reader("cl_datanasc") Else datanasc = Nothing
            If Not IsDBNull(reader("cl_cep")) Then cep = reader("cl_cep") Else cep = Nothing
            If Not IsDBNull(reader("cl_uf")) Then uf = reader("cl_uf") Else uf = Nothing

            If Not IsDBNull(reader("cl_data_cadastra")) Then DateTimePicker2.Value = reader("cl_data_cadastra")
            If Not IsDBNull(reader("cl_estado")) Then estado = reader("cl_estado") Else estado = 0
            If Not IsDBNull(reader("cl_WhatsApp")) Then WhatsApp = reader("cl_WhatsApp") Else WhatsApp = 0

            If Not IsDBNull(reader("cl_Patota")) Then Patota = reader("cl_Patota") Else Patota = Nothing
            If Not IsDBNull(reader("cl_nivel")) Then cl_nivel = reader("cl_nivel") Else cl_nivel = 0

            If Not IsDBNull(reader("cl_cartao")) Then Cl_cartao = reader("cl_cartao") Else Cl_cartao = 0
            If Not IsDBNull(reader("cl_limite_credito")) Then cl_limite_credito = reader("cl_limite_credito") Else cl_limite_credito = 0
            Try
                If Not IsDBNull(reader("cl_associa_data_hora")) Then Associado_Data_hora = reader("cl_associa_data_hora") Else Associado_Data_hora = ""
            Catch ex As Exception

                Associado_Data_hora = ""
            End Try
            If Not IsDBNull(reader("cl_associado_valor")) Then cl_associado_valor = CDec(CStr(reader("cl_associado_valor"))) Else cl_associado_valor = 0
            If Not IsDBNull(reader("cl_pago")) Then PagoAssociado = CInt(CStr(reader("cl_pago"))) Else PagoAssociado = 0

            cl_foto = Nothing
            If Not IsDBNull(reader("cl_foto")) Then
                cl_foto = reader("cl_foto")
            End If
            BtnDeletar.Enabled = True
            altera_cli = 1
            DateTimePicker2.Visible = True
            Lbl_data_cadast.Visible = True
            If FrmAccessoSist.tela_6 = 0 Then
                PnlClienteAcceso.Visible = False
            Else
                PnlClienteAcceso.Visible = True
            End If

            cl_pode_sair = reader("cl_pode_sair")
            Carreg = True
            If cl_pode_sair = 1 Then
                ChkNaoPodeSair.Checked = True
            Else
                ChkNaoPodeSair.Checked = False
            End If
            cl_pode_entrar = reader("cl_pode_entrar")
            If cl_pode_entrar = 1 Then
                ChkNaoPodeEntrar.Checked = True
            Else
                ChkNaoPodeEntrar.Checked = False
            End If
            Carreg = False

        Else
            ' cl_id needs no reset in this branch: Mostra_dados always ends by setting it to 0, so
            ' with no match it stays 0 and no photo is loaded. altera_cli = 0 marks the data as a
            ' new client.
            Consulta = Nothing

            nome = Nothing
            apelido = Nothing
            cidade = Nothing
            endereco = Nothing
            numero = Nothing
            bairro = Nothing
            complemento = Nothing
            email_cli = Nothing
            telefone = Nothing
            datanasc = Nothing
            cep = Nothing
            uf = Nothing
            altera_cli = 0
            Cl_cartao = 0
            cl_limite_credito = 0

            Patota = Nothing
            cl_nivel = 0
            cl_foto = Nothing

        End If
        ' Shows either the loaded record or the cleared fields.
        Mostra_dados()
        connection.Close()
        connection.Open()
    End Sub

    ''' <summary>
    ''' Copies the controls back into the shared fields, which is the reverse of Mostra_dados. Blank
    ''' CEP, level and card boxes are first set to 0, so the fields receive a number.
    ''' </summary>
    Private Sub Bota_dados()

        cpf = TxtDocumento.Text
        nome = fr_nome.Text
        apelido = fr_apelido.Text
        cidade = Fr_cidade.Text
        endereco = fr_endereco.Text
        numero = fr_numero.Text
        bairro = fr_bairro.Text
        complemento = fr_complemento.Text
        email_cli = fr_email.Text
        telefone = fr_telefone.Text
        ' The birth date is split into zero-padded strings; for example, 5 March 1990 gives 05, 03
        ' and 1990.
        datanasc_dia = Format(DateTimePicker1.Value, "dd")
        datanasc_mes = Format(DateTimePicker1.Value, "MM")
        datanasc_ano = Format(DateTimePicker1.Value, "yyyy")

        If TxtCep.Text = "" Then TxtCep.Text = 0
        cep = TxtCep.Text
        uf = fr_UF.Text

        Patota = Txt_Patota.Text

        If MTxtBx_Nivel.Text = "" Then MTxtBx_Nivel.Text = 0
        cl_nivel = MTxtBx_Nivel.Text

        ' The membership date is split only when Chk_estado is checked. HH is the 24-hour clock,
        ' so 14:07 gives 14 and 07. Otherwise the fixed strings 00, 00, 0000, 00, 00 are used.
        If Chk_estado.Checked = True Then
            Associado_Data_hora = DTP_Data_Assiado.Text
            dia = Format(DTP_Data_Assiado.Value, "dd")
            mes = Format(DTP_Data_Assiado.Value, "MM")
            ano = Format(DTP_Data_Assiado.Value, "yyyy")
            hor = Format(DTP_Data_Assiado.Value, "HH")
            min = Format(DTP_Data_Assiado.Value, "mm")
        Else
            dia = "00"
            mes = "00"
            ano = "0000"
            hor = "00"
            min = "00"
        End If
        cl_associa_hora_pass = cl_associa_hora_pass
        ' The text is converted to the field's type; the N2 text that Mostra_dados wrote converts
        ' back, but non-numeric text throws an InvalidCastException.
        cl_associado_valor = TxtValorAssoc.Text
        If chkPagoAssociado.Checked = True Then
            PagoAssociado = 1
        Else
            PagoAssociado = 0
        End If
        If TxtCartaoCliente.Text = "" Then TxtCartaoCliente.Text = "0"
        Cl_cartao = TxtCartaoCliente.Text
        cl_limite_credito = TXT_Limite_credito.Text
    End Sub


    ''' <summary>
    ''' Sends an e-mail to each selected grid row that has an address, after the sender box is
    ''' filled and email.ini exists.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Btn_EnviaEmail.Click
        If fr_email_de.Text = "" Then Exit Sub

        ' The path is relative, so the file is looked for in the current working directory.
        If File.Exists("email.ini") = False Then
            MessageBox.Show("Favor configurar a sua conta de email para poder esta opção.", "JalnoTro", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            FrmConfiguracoesEmail.ShowDialog()
            Exit Sub
        End If

        ' The five lines are read in a fixed order (port, host, server, password, ssl), so the
        ' file must keep that order.
        Dim Ler As StreamReader = File.OpenText("email.ini")
        email_porta = Ler.ReadLine
        email_host = Ler.ReadLine
        email_servidor = Ler.ReadLine
        email_senha = Ler.ReadLine
        email_ssl = Ler.ReadLine
        Ler.Close()


        ' These counters are reset before the loop. Afterwards, a nonzero acumula triggers
        ' Acumulado_bateu, and email_Total chooses the final message.
        acumula = 0
        email_Total = 0
        vez = 0

        If DgvClientes.SelectedRows.Count > 0 Then
            With DgvClientes.SelectedRows
                For x As Integer = 0 To .Count - 1
                    ' The code is the first column; name and e-mail are read by their column names,
                    ' which the full list and the search's list share.
                    codigo = .Item(x).Cells(0).Value
                    nome_para = .Item(x).Cells("Nome").Value
                    email_para = .Item(x).Cells("Email").Value
                    fr_enviando.Text = codigo & "-" & nome_para
                    fr_enviando.Refresh()
                    ' VB treats "" <> Nothing as False, so rows with an empty e-mail are skipped
                    ' as well as null ones.
                    If email_para <> Nothing Then Enviar()
                Next
            End With
        End If
        If acumula <> 0 Then Acumulado_bateu()
        ' When nothing was sent, the "nothing selected" message appears even if rows were selected
        ' but none had an e-mail address.
        If email_Total > 0 Then
            MsgBox(" Terminado enviados:" & email_Total, MsgBoxStyle.Information, "SUCESSO")
        Else
            MsgBox("Nada foi selecionado nos clientes:" & email_Total, MsgBoxStyle.Information, "ERRO")
        End If
    End Sub

End Class
