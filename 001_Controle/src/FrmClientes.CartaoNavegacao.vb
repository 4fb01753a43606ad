' Implements the customer registration screen's search, navigation and data helpers on a shared
' MySQL connection and on connection5, with each query closing and reopening its connection first.
' Typing in the search box rebuilds the SQL in Filtro and then reloads the grid and the current
' record. Navigation buttons close this form, dispose the target form's default instance and queue
' its ShowDialog through FrmMenuPrincipal.BeginInvoke. Other routines save the associate report
' entry, check and link customer cards to the open cash register, suggest the next document or
' card number, and load or clear the customer photo held in PicFoto and cl_foto.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.IO

Partial Public Class FrmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Spaces in each part become "+", and the URL is sent to the public geocoding XML endpoint.
    ''' The response is parsed only if it contains both "OK" and "postal_code" somewhere in its
    ''' text. Only WebException is caught, so it yields Nothing, while other failures reach the
    ''' caller. A Nothing argument fails at Replace before any request is made.
    ''' </summary>
    Public Function GetcodigoCEP(address1 As String, city As String, state As String) As String
        Dim json As String = Nothing
        Dim retorno As String = Nothing
        Try
            Dim WebClient As New System.Net.WebClient()
            Dim EndPoint As String = "?address={0},+{1},+{2}&sensor=False"
            Dim URL As String = "http://maps.googleapis.com/maps/api/geocode/xml" & EndPoint
            ' String.Format fills {0}, {1} and {2}. For example, "Rua A", "Sao Paulo" and "SP"
            ' become "?address=Rua+A,+Sao+Paulo,+SP&sensor=False" after the endpoint.
            URL = String.Format(URL, address1.Replace(" ", "+"), city.Replace(" ", "+"), state.Replace(" ", "+"))
            json = WebClient.DownloadString(URL)
            If json.Contains("OK") Then
                If json.Contains("postal_code") Then
                    Dim xDoc As New System.Xml.XmlDocument()
                    xDoc.LoadXml(json)
                    Dim xList As System.Xml.XmlNodeList = xDoc.SelectNodes("/GeocodeResponse/result/address_component")
                    ' Children are read by position: item 0 is taken as the value and item 2 as
                    ' the type. A component with fewer than three child nodes raises an exception
                    ' that is not caught here.
                    For Each xNode As Object In xList
                        Dim resultado As Object = xNode.ChildNodes.Item(0).InnerText
                        Dim actType As Object = xNode.ChildNodes.Item(1).InnerText
                        Dim xvalor As Object = xNode.ChildNodes.Item(2).InnerText
                        ' Each match overwrites retorno, so the last postal_code or
                        ' postal_code_prefix component across all results is returned. If none
                        ' matches, the result stays Nothing.
                        If (xvalor = "postal_code_prefix" Or xvalor = "postal_code") Then
                            retorno = resultado
                        End If
                    Next
                End If
            End If
        Catch ex As System.Net.WebException
            Exit Try
        End Try
        Return retorno
    End Function

    ''' <summary>
    ''' Runs on every keystroke. Filtro must be assigned before RefrescarDatos and LoadClienteRecord
    ''' run, because both are called right after it in that order.
    ''' </summary>
    Private Sub TxtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        Dim Codigo_Funcionario As String = Nothing
        ' The text is escaped once and placed inside three LIKE '%...%' patterns. For example,
        ' typing "ana" matches any document, name or nickname that contains "ana", ordered by
        ' name.
        Dim busca As String = MySqlHelper.EscapeString(txtSearch.Text)
        ' Codigo_Funcionario is Nothing, so it adds an empty string to the select list. The
        ' aliases become the grid headers: a card of 0 is shown blank, and cl_estado 0 is shown as
        ' 'NÃO' while any other value is shown as 'SIM'.
        Filtro = "SELECT cl_id as Codigo " & Codigo_Funcionario &
            ", cl_cpf as Documento,if(cl_cartao=0,'',cl_cartao) as Cartão,cl_nome as Nome," &
            "cl_apelido as Apelido, cl_datanasc as 'Dt.Nasc.',cl_data_cadastra as 'Dt. Cadast.', if(cl_estado=0,'NÃO','SIM') as Associado," &
            " cl_Patota as Patota, cl_telefone as Telefone, cl_email as Email,cl_cep as CEP, cl_uf as UF,cl_cidade as Cidade,cl_numero as 'Número', " &
            " cl_bairro as Bairro, cl_complemento as Complemento" &
            " From cliente" &
            " WHERE  cl_cpf Like '%" & busca & "%'  OR cl_nome LIKE '%" & busca & "%' OR cl_apelido LIKE '%" & busca & "%' order by cl_nome"
        RefrescarDatos()
        LoadClienteRecord()

    End Sub

    Private Sub Fr_nome_DoubleClick(sender As Object, e As EventArgs) Handles fr_nome.DoubleClick
        fr_nome.SelectAll()
    End Sub

    Private Sub Fr_email_DoubleClick(sender As Object, e As EventArgs) Handles fr_email.DoubleClick
        fr_email.SelectAll()
    End Sub

    Private Sub Fr_apelido_DoubleClick(sender As Object, e As EventArgs) Handles fr_apelido.DoubleClick
        fr_apelido.SelectAll()
    End Sub

    Private Sub TXT_Limite_credito_DoubleClick(sender As Object, e As EventArgs) Handles TXT_Limite_credito.DoubleClick
        TXT_Limite_credito.SelectAll()
    End Sub

    Private Sub Fr_endereco_DoubleClick(sender As Object, e As EventArgs) Handles fr_endereco.DoubleClick
        fr_endereco.SelectAll()
    End Sub

    Private Sub Fr_bairro_DoubleClick(sender As Object, e As EventArgs) Handles fr_bairro.DoubleClick
        fr_bairro.SelectAll()
    End Sub

    Private Sub Fr_telefone_DoubleClick(sender As Object, e As EventArgs)
        fr_telefone.SelectAll()
    End Sub
    ' PEGA O NOME DO ARQUIVO
    Private Sub BtnArquivo_Click(sender As Object, e As EventArgs) Handles BtnArquivo.Click

        ' Each confirmed choice appends the path to the list and selects it, so choosing the same
        ' file twice adds a duplicate. Cancelling changes nothing.
        Dim resultado = OpenFileDialog1.ShowDialog()
        If resultado = DialogResult.OK Then
            fr_email_arquivo.Items.Add(OpenFileDialog1.FileName)
            fr_email_arquivo.Text = OpenFileDialog1.FileName
        Else

        End If
    End Sub
    ' FORM CLIENTES FECHANDO
    Private Sub FrmClientes_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Clears the highlight on the main menu item when this screen closes.
        FrmMenuPrincipal.CadastrosToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
    End Sub


#Disable Warning IDE1006 ' Estilos de Nomenclatura
    ''' <summary>
    ''' Order matters here: timers and connections stop, this form closes, and the card-link form's
    ''' default instance is disposed so that the next access creates a new one. The new form is then
    ''' sized and placed on the first screen before it is shown.
    ''' </summary>
    Private Sub Btn_vincular_cartaoes_Click(sender As Object, e As EventArgs) Handles Btn_Vincular_cartao.Click
#Enable Warning IDE1006 ' Estilos de Nomenclatura
        ' Timers and local connections are stopped before this form is closed.
        Call Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmVincularCartao.Dispose()
        FrmVincularCartao.Close()
        Try
            ' The form is first sized to the primary monitor and placed at the first screen's
            ' origin with manual positioning, then maximized. Any exception falls back to
            ' maximized at (0,0).
            FrmVincularCartao.Size = SystemInformation.PrimaryMonitorSize()
            FrmVincularCartao.WindowState = FormWindowState.Normal
            FrmVincularCartao.Location = New Point(0, 0)
            FrmVincularCartao.FormBorderStyle = FormBorderStyle.Fixed3D
            ' The return value of SetWindowPos is only written to debug output and is not checked.
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))
            Dim tela As Screen
            tela = Screen.AllScreens(0)
            FrmVincularCartao.StartPosition = FormStartPosition.Manual
            FrmVincularCartao.Location = tela.Bounds.Location + New Point(0, 0)

            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)
        Catch ex As System.Exception
            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)
            Exit Try
        End Try
        ' The wait form is closed first; ShowDialog runs from the menu once this screen's modal loop has ended.
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVincularCartao.ShowDialog()))
    End Sub

#Disable Warning IDE1006 ' Estilos de Nomenclatura
    ''' <summary>
    ''' Uses the same close, dispose and BeginInvoke sequence as the card-link button, without the
    ''' window placement.
    ''' </summary>
    Private Sub Btn_Bar_Click(sender As Object, e As EventArgs) Handles Btn_Bar.Click
#Enable Warning IDE1006 ' Estilos de Nomenclatura
        Call Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmVendasBar.Dispose()
        FrmVendasBar.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVendasBar.ShowDialog()))
    End Sub

#Disable Warning IDE1006 ' Estilos de Nomenclatura
    Private Sub Btn_torneio_Click(sender As Object, e As EventArgs) Handles Btn_torneios.Click
#Enable Warning IDE1006 ' Estilos de Nomenclatura
        Call Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmTorneio.Dispose()
        FrmTorneio.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmTorneio.ShowDialog()))
    End Sub
#Disable Warning IDE1006 ' Estilos de Nomenclatura
    ''' <summary>
    ''' Unlike the other navigation handlers, this one does not call Timers_desabilitados before
    ''' closing.
    ''' </summary>
    Private Sub Btn_Fichas_Click(sender As Object, e As EventArgs) Handles Btn_Fichas.Click
#Enable Warning IDE1006 ' Estilos de Nomenclatura
        Call FecharLocalConexoes()
        Me.Close()
        FrmFicha.Dispose()
        FrmFicha.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFicha.ShowDialog()))
    End Sub
#Disable Warning IDE1006 ' Estilos de Nomenclatura
    Private Sub Btn_Cartaoes_abertos_Click(sender As Object, e As EventArgs) Handles Btn_Cartaoes_abertos.Click
#Enable Warning IDE1006 ' Estilos de Nomenclatura
        Call Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmFechamento.Dispose()
        FrmFechamento.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFechamento.ShowDialog()))
    End Sub
    ''' <summary>
    ''' Inserts or updates one relatorio_associados row, keyed by document, the date built from ano,
    ''' mes and dia, and the user. A SELECT first decides which of the two runs, and the same
    ''' command object and its parameters are reused for both statements.
    ''' </summary>
    Private Sub CadastrarRelatorioAss()
        Dim Comand_Querry As MySqlCommand = connection.CreateCommand
        Dim consulta As MySqlDataReader = Nothing
        ' Closing and reopening first ensures that no reader left open on the shared connection
        ' blocks this command.
        connection.Close()
        connection.Open()
        Comand_Querry.CommandText = ""
        Comand_Querry.CommandText = "SELECT * FROM relatorio_associados WHERE ra_cpf=@ra_cpf And ra_data_associado=@ra_data_associado  AND ra_usuario =@ra_usuario "
        Comand_Querry.Parameters.AddWithValue("@ra_cpf", cpf)
        ' The date is passed as ano, mes and dia joined with hyphens, so these fields must already
        ' hold the date parts in year-month-day order.
        Comand_Querry.Parameters.AddWithValue("@ra_data_associado", ano & "-" & mes & "-" & dia)
        Comand_Querry.Parameters.AddWithValue("@ra_usuario", USUARIO)
        Try
            consulta = Comand_Querry.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Dim existe = 0

        If consulta.Read = True Then
            existe = 1
        Else
        End If

        ' Closing the connection also ends the open reader, which must happen before another
        ' command can run on the same connection.
        connection.Close()

        ' PagoAssociado stores the checkbox as 1 or 0 and is concatenated directly into both the
        ' INSERT and the UPDATE.
        If chkPagoAssociado.Checked = True Then
            PagoAssociado = 1
        Else
            PagoAssociado = 0
        End If

        If existe = 0 Then
            connection.Close()
            connection.Open()
            Comand_Querry.CommandText = ""
            Comand_Querry.CommandText = "INSERT INTO relatorio_associados(ra_cpf,ra_cx_id,ra_data_associado,ra_valor_assoc,ra_fechamento,ra_usuario) VALUES (@ra_cpf," & FrmMenuPrincipal.caixa_id & ",@ra_data_associado,@cl_associado_valor," & PagoAssociado & ",@ra_usuario)"
            ' @ra_cpf, @ra_data_associado and @ra_usuario are still attached from the SELECT, so
            ' only the value parameter is added, once in each branch.
            Comand_Querry.Parameters.Add("@cl_associado_valor", MySqlDbType.Decimal)
            Comand_Querry.Parameters("@cl_associado_valor").Value = cl_associado_valor
            Try
                Comand_Querry.ExecuteNonQuery()
            Catch j As Exception
                MsgBox(j.Message)
            End Try
        Else
            connection.Close()
            connection.Open()
            Comand_Querry.CommandText = ""
            Comand_Querry.CommandText = "UPDATE relatorio_associados SET ra_valor_assoc=@cl_associado_valor, ra_fechamento=" & PagoAssociado & " WHERE ra_cpf=@ra_cpf AND ra_data_associado=@ra_data_associado  AND ra_usuario =@ra_usuario "
            Comand_Querry.Parameters.Add("@cl_associado_valor", MySqlDbType.Decimal)
            Comand_Querry.Parameters("@cl_associado_valor").Value = cl_associado_valor

            Try
                Comand_Querry.ExecuteNonQuery()
            Catch j As Exception
                MsgBox(j.Message)
            End Try

        End If

    End Sub
#Disable Warning IDE1006 ' Estilos de Nomenclatura
    Private Sub BtnRelatorioAssoc_Click(sender As Object, e As EventArgs) Handles BtnRelatorioAssoc.Click
#Enable Warning IDE1006 ' Estilos de Nomenclatura
        FrmCaixaDia.MODULO_CAIXA_DIA = "C"
        FrmCaixaDia.ShowDialog()
    End Sub

    ''' <summary>
    ''' Looks up the customer that owns the typed card number and only warns if that is a different
    ''' document. Nothing is cancelled and no value is returned, but the shared fields Cl_cartao and
    ''' cpf are overwritten as a side effect.
    ''' </summary>
    Private Sub VerificarSeNaoExisteCartao()
        Dim Comand_Querry As MySqlCommand = connection.CreateCommand

        Dim consulta As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        Cl_cartao = TxtCartaoCliente.Text

        Comand_Querry.CommandText = "SELECT cl_cpf FROM cliente" &
                                    " WHERE cl_cartao=@cl_cartao"
        Comand_Querry.Parameters.AddWithValue("@cl_cartao", Cl_cartao)

        Try
            consulta = Comand_Querry.ExecuteReader
        Catch j As Exception
            MsgBox(j.Message)
            connection.Close()
            Exit Sub
        End Try
        Dim Documento As String = Nothing

        If consulta.Read = True Then
            If IsDBNull(consulta("cl_cpf")) = True Then

            Else
                Documento = consulta("cl_cpf")
            End If

        Else

        End If
        cpf = TxtDocumento.Text
        ' Documento stays Nothing when no row is found or cl_cpf is NULL. A card already held by
        ' the same document therefore passes silently.
        If Documento IsNot Nothing AndAlso Documento <> cpf Then
            MessageBox.Show("Este cartão está sendo usando pelo outro cliente.Não pode ser usado.")
        End If

    End Sub
    ''' <summary>
    ''' Links the customer to a card in the open cash register only when the company's
    ''' e_vincular_cliente flag is nonzero and FrmMenuPrincipal.caixa_id is not 0. An existing card
    ''' for this document is reported. Otherwise the typed number is used if it is free, or the
    ''' register's highest number plus one is used when the field is empty or "0".
    ''' </summary>
    Private Sub VincularClienteNoCaixa()
        Dim Comand_Querry As MySqlCommand = connection.CreateCommand

        Dim consulta As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        Comand_Querry.CommandText = "SELECT * FROM empresas WHERE codigo=" & FrmMenuPrincipal.codigo_empresa & ""

        Try
            consulta = Comand_Querry.ExecuteReader
        Catch j As Exception
            MsgBox(j.Message)
            Exit Sub
        End Try

        Dim vincular_cliente_caixa = 0

        If consulta.Read = True Then
            If IsDBNull(consulta("e_vincular_cliente")) = True Then

            Else
                ' CDec runs before CInt so that a decimal or numeric text value still converts.
                ' Any value that rounds to nonzero enables linking.
                vincular_cliente_caixa = CInt(CDec(consulta("e_vincular_cliente")))
            End If
        Else

        End If
        connection.Close()
        If vincular_cliente_caixa = 0 Then
            Exit Sub

        End If

        If FrmMenuPrincipal.caixa_id = 0 Then
            Exit Sub
        End If

        caixa_id = FrmMenuPrincipal.caixa_id

        cpf = Trim(TxtDocumento.Text)
        connection.Close()
        connection.Open()
        numero = TxtCartaoCliente.Text
        Comand_Querry.CommandText = "SELECT * FROM cartao where ca_cpf = @ca_cpf and ca_cx_id = " & caixa_id & ";"
        Comand_Querry.Parameters.AddWithValue("@ca_cpf", cpf)
        ' This reader and the two that follow are not wrapped in Try, so a database error here
        ' reaches the caller.
        consulta = Comand_Querry.ExecuteReader

        If consulta.Read = True Then
            If IsDBNull(consulta("ca_numero")) = True Then
            Else
                numero = consulta("ca_numero")
            End If

            MsgBox("Cliente esta com cartao : " & numero)

        Else
            connection.Close()
            ' In VB a string compared with Nothing is compared with "", so this branch covers an
            ' empty field as well as the "0" that TxtCartaoCliente_Leave writes.
            If Trim(numero) = Nothing Or Trim(numero) = "0" Then
                connection.Open()

                Comand_Querry.CommandText = "SELECT max(ca_numero) as ca_numero FROM cartao where ca_cx_id = " & caixa_id & ";"

                consulta = Comand_Querry.ExecuteReader

                If consulta.Read = True Then
                    If IsDBNull(consulta("ca_numero")) = True Then
                    Else
                        numero = consulta("ca_numero")
                    End If
                End If
                ' For example, a highest ca_numero of 41 in this register gives 42 for the new
                ' card.
                numero += 1
                connection.Close()

            Else
                connection.Open()
                Comand_Querry.CommandText = "SELECT * FROM cartao where ca_numero = @ca_numero and ca_cx_id = " & caixa_id & ";"
                Comand_Querry.Parameters.AddWithValue("@ca_numero", numero)
                consulta = Comand_Querry.ExecuteReader

                ' A number already used in this register stops the method before any INSERT runs,
                ' and the user is directed to the card-link screen.
                If consulta.Read = True Then
                    If IsDBNull(consulta("ca_numero")) = True Then
                    Else
                        numero = consulta("ca_numero")
                    End If

                    If IsDBNull(consulta("ca_cpf")) = True Then
                    Else
                        cpf = consulta("ca_cpf")
                    End If

                    MsgBox("Este cartão está sendo usado por outro cliente no caixa atual. Favor vincular manualmente o cliente no modúlo Vincular Cartões")
                    Exit Sub
                End If

                connection.Close()
            End If

            connection.Open()
            ' The SELECTs already added @ca_cpf, and possibly @ca_numero, to this command, so the
            ' parameters are cleared before they are added again for the INSERT.
            Comand_Querry.Parameters.Clear()
            Comand_Querry.CommandText = "INSERT INTO cartao (ca_numero,ca_cpf,ca_cx_id) VALUES (@ca_numero,@ca_cpf," & caixa_id & ");"
            Comand_Querry.Parameters.AddWithValue("@ca_numero", numero)
            Comand_Querry.Parameters.AddWithValue("@ca_cpf", cpf)
            Try
                ' The INSERT is executed through ExecuteReader, and only MySqlException is caught.
                consulta = Comand_Querry.ExecuteReader
            Catch ex As MySqlException
                MsgBox(ex.Message)
            End Try

        End If

    End Sub
    ''' <summary>
    ''' Shared by the associate value and credit limit boxes. Digits, the comma and control keys
    ''' such as Backspace are accepted, and every other key is swallowed.
    ''' </summary>
    Private Sub TXT_Limite_credito_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtValorAssoc.KeyPress, TXT_Limite_credito.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "," Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' A blank card becomes "0", which ProxNumCartao and VincularClienteNoCaixa treat as having no
    ''' card.
    ''' </summary>
    Private Sub TxtCartaoCliente_Leave(sender As Object, e As EventArgs) Handles TxtCartaoCliente.Leave
        If Trim(TxtCartaoCliente.Text) = Nothing Then
            TxtCartaoCliente.Text = "0"
        End If
    End Sub
    Private Sub TXT_Limite_credito_Leave(sender As Object, e As EventArgs) Handles TXT_Limite_credito.Leave
        If TXT_Limite_credito.Text = "" Then
            TXT_Limite_credito.Text = "0,00"
        End If
        ' The value parses in the current culture, so "0,00" assumes comma decimals. There "1234,5" is
        ' shown as "1.234,50", and that text parses again on a later leave.
        Dim valor As Decimal
        ' Text that does not parse becomes 0, so an entry such as "abc" ends up shown as "0,00"
        ' under comma-decimal formatting.
        If Not Decimal.TryParse(TXT_Limite_credito.Text, valor) Then valor = 0
        TXT_Limite_credito.Text = Format(valor, "N2")
        BtnEditar.Focus()
    End Sub
    ''' <summary>
    ''' Runs only while the document box is empty and stores the suggestion in ProxIDDoc. The
    ''' tooltip delays are set here before the query runs.
    ''' </summary>
    Public Sub ProxNumDocumento()
        If Trim(TxtDocumento.Text) <> Nothing Then
            Exit Sub
        End If

        ' ToolTip
        toolTip1.AutoPopDelay = 5000
        toolTip1.InitialDelay = 1000
        toolTip1.ReshowDelay = 500
        toolTip1.ShowAlways = True

        Dim Comand_Querry As MySqlCommand = connection5.CreateCommand
        Dim consulta As MySqlDataReader = Nothing

        connection5.Close()
        connection5.Open()

        Comand_Querry.CommandText = Nothing
        ' MySQL casts each document to a signed integer, so text without leading digits counts as
        ' 0. For example, documents "12", "7" and "abc" give 12, and the suggestion becomes 13.
        Comand_Querry.CommandText = "SELECT Max(CAST(cl_cpf as SIGNED)) as MaxCpf FROM cliente"

        Try
            consulta = Comand_Querry.ExecuteReader
        Catch j As Exception
            MsgBox(j.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
        ' ProxIDDoc is set to 1 before reading, so an empty table, a NULL maximum or a conversion
        ' error swallowed by the empty Catch all leave the suggestion at 1.
        Try
            ProxIDDoc = 1
            If consulta.Read = True Then
                If IsDBNull(consulta("MaxCpf")) = False Then
                    ProxIDDoc = consulta("MaxCpf")
                    ProxIDDoc += 1
                End If
            End If
        Catch

        End Try

        connection5.Close()

    End Sub
    ''' <summary>
    ''' Runs only when the card box is blank or "0". ProxIDCartao becomes the highest cl_cartao plus
    ''' one, or 1 when there is no maximum; for example, 150 gives 151.
    ''' </summary>
    Private Sub ProxNumCartao()
        If Trim(TxtCartaoCliente.Text) <> Nothing Then
            If Trim(TxtCartaoCliente.Text) <> "0" Then
                Exit Sub
            End If
        End If

        Dim Comand_Querry As MySqlCommand = connection5.CreateCommand
        Dim consulta As MySqlDataReader = Nothing

        connection5.Close()
        connection5.Open()

        Comand_Querry.CommandText = Nothing
        Comand_Querry.CommandText = "SELECT MAX(cl_cartao) as MaxID FROM cliente"

        Try
            consulta = Comand_Querry.ExecuteReader
        Catch j As Exception
            MsgBox(j.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
        ProxIDCartao = 1
        If consulta.Read = True Then
            If IsDBNull(consulta("MaxID")) = False Then
                ProxIDCartao = consulta("MaxID")
                ProxIDCartao += 1
            End If
        End If
        connection5.Close()
    End Sub
    Private Sub MTxtBx_Nivel_Leave(sender As Object, e As EventArgs) Handles MTxtBx_Nivel.Leave
        TxtCartaoCliente.Focus()
    End Sub

#Disable Warning IDE1006 ' Estilos de Nomenclatura
    Private Sub BtnConfiguracoes_Click(sender As Object, e As EventArgs) Handles BtnConfiguracoes.Click
#Enable Warning IDE1006 ' Estilos de Nomenclatura
        FrmConfiguracoesEmail.ShowDialog()
    End Sub

    ''' <summary>
    ''' Checks the document only after the user has clicked into the box, when document suggestion
    ''' is off, and when CodigoEmp is positive or equals one of the two listed codes.
    ''' </summary>
    Private Sub TxtDocumento_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtDocumento.Validating
        If TxtDocumentoEdit = False Then
            Exit Sub
        End If
        If FrmAccessoSist.e_Sugestao_documento_cliente = 0 Then
            If Trim(TxtDocumento.Text) <> Nothing Then
                If CodigoEmp = ModuloCodigoEmpPersonalizar.CodEmpZenraRel Or CodigoEmp > 0 Or CodigoEmp = ModuloCodigoEmpPersonalizar.CodEmpPelvatra Then

                    If VerificaCPF(TxtDocumento.Text) = False Then

                        Dim msg As String = "O Documento informado está inválido. Deseja continuar?"
                        Dim style = MsgBoxStyle.YesNo Or MsgBoxStyle.Question
                        ' Answering No cancels validation, keeps focus and selection in the box,
                        ' and leaves the edit flag set so the check runs again on the next leave.
                        Dim response As Short = MsgBox(msg, style)
                        If response = MsgBoxResult.No Then
                            e.Cancel = True
                            TxtDocumento.Focus()
                            TxtDocumento.SelectAll()
                            TxtDocumentoEdit = True
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        ' Clearing the flag means that leaving the box again without clicking into it skips
        ' validation.
        TxtDocumentoEdit = False
    End Sub

    ''' <summary>
    ''' Only mouse clicks arm the check, so moving into the box with Tab and out again does not
    ''' validate it.
    ''' </summary>
    Private Sub TxtDocumento_Click(sender As Object, e As EventArgs) Handles TxtDocumento.Click, TxtDocumento.MouseClick
        TxtDocumentoEdit = True
    End Sub

    ''' <summary>
    ''' A name is required before the webcam form opens.
    ''' </summary>
    Private Sub Btn_Foto_Click(sender As Object, e As EventArgs) Handles Btn_Foto.Click
        If Trim(fr_nome.Text) = Nothing Then
            Exit Sub
        End If


        FrmWebCam.ShowDialog()

    End Sub
    ''' <summary>
    ''' cl_foto is cleared before the dialog opens, so cancelling leaves cl_foto as Nothing while
    ''' PicFoto still shows the previous image.
    ''' </summary>
    Public Sub OpenImage()
        If Trim(fr_nome.Text) = Nothing Then
            Exit Sub
        End If
        cl_foto = Nothing
        Try
            OpenFileDialog1.InitialDirectory = PastaFotoCliente
        Catch
        End Try
        OpenFileDialog1.Filter =
            "Tipo de imagens|*.bmp;*.jpg;*.png"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim local As String = OpenFileDialog1.FileName
            Dim ArquivoFisico As String = System.IO.Path.GetFileName(local)
            ' Only the file name is kept in cl_foto, while the image itself is loaded from the
            ' full path.
            cl_foto = ArquivoFisico
            Dim antiga As System.Drawing.Image = PicFoto.Image
            PicFoto.Image = System.Drawing.Image.FromFile(local)
            ' The old image is disposed only after the new one is assigned, which releases its
            ' resources and the file lock that Image.FromFile holds until disposal.
            If antiga IsNot Nothing Then antiga.Dispose()
        End If
    End Sub

    Private Sub Btn_BuscarFoto_Click(sender As Object, e As EventArgs) Handles Btn_BuscarFoto.Click
        OpenImage()
    End Sub

    ''' <summary>
    ''' The PictureBox is detached from the image before it is disposed, so the control never paints
    ''' a disposed image.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LimpaFoto.Click
        Dim antiga As System.Drawing.Image = PicFoto.Image
        PicFoto.Image = Nothing
        If antiga IsNot Nothing Then antiga.Dispose()
        cl_foto = Nothing
    End Sub
End Class
