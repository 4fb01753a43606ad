Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Xml
Imports System.Text
Public Class Frm_func_garcom
    ''' <summary>
    ''' Save mode flag: 1 makes BtnEditar_Click run an UPDATE keyed by fc_documento, and any other
    ''' value runs an INSERT. Buscar_Garcom_especifico sets it to 1 when it finds the record, and so
    ''' does a grid row click. Limpas_variaveis puts it back to 0.
    ''' </summary>
    Private altera_garcom As Integer = 0
    ''' <summary>
    ''' Holds 1 when the WhatsApp box is checked and 0 otherwise; it is sent to the database as the
    ''' string "1" or "0".
    ''' </summary>
    Private fc_WhatsApp As Integer = 0
    ''' <summary>
    ''' Postal code held as a number; bota_dados falls back to 0 when the box text cannot be
    ''' converted.
    ''' </summary>
    Private fc_cep As Integer = 0
    ''' <summary>
    ''' Staging fields: bota_dados copies the form into them before a save, and
    ''' Buscar_Garcom_especifico fills them from the database before Mostra_dados copies them back
    ''' to the form. fc_documento is also the key used by the lookup, the update and the delete.
    ''' </summary>
    Private fc_documento As String = String.Empty
    Private fc_nome As String = String.Empty
    Private fc_apelido As String = String.Empty
    Private fc_datanasc As String = String.Empty
    ''' <summary>
    ''' Day, month and year of the birth date, taken from the picker's Value so the saved date is
    ''' always built as yyyy-MM-dd whatever the picker displays.
    ''' </summary>
    Private datanasc_dia As String = String.Empty
    Private datanasc_mes As String = String.Empty
    Private datanasc_ano As String = String.Empty
    Private fc_uf As String = String.Empty
    Private fc_cidade As String = String.Empty
    Private fc_endereco As String = String.Empty
    Private fc_numero As String = String.Empty
    Private fc_bairro As String = String.Empty
    Private fc_complemento As String = String.Empty
    Private fc_email As String = String.Empty
    Private fc_telefone As String = String.Empty
    Private fc_data_cadastra As String = String.Empty
    Private fc_senha As String = String.Empty
    ''' <summary>
    ''' Characters rejected by Txt_Documento_KeyPress in the name, nickname, document, search and UF
    ''' boxes; letters, digits, spaces and hyphens are not in the set and still pass.
    ''' </summary>
    Private puntuacaoes As Char() =
     {"_"c, "¨"c, "/"c, "!"c, "~"c,
      "@"c, "#"c, "$"c, "%"c, "^"c,
      "&"c, "*"c, "("c, ")"c, "{"c,
      "}"c, "["c, "]"c, ","c, "."c,
      "\"c, "|"c, ";"c, "'"c, "+"c,
      "?"c, "<"c, ">"c, "'"c, "="c,
      "`"c, """"c, ":"c}
    ''' <summary>
    ''' Form-level tooltip used by ProxNumDocumento to show the suggested document number; the Load
    ''' handler builds its own local tooltip for the buttons.
    ''' </summary>
    Private toolTip1 As New System.Windows.Forms.ToolTip()

    Private Sub Frm_func_garcom_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Local instance that shadows the field of the same name, so the button hints and the
        ' document hint live on separate tooltip objects.
        Dim toolTip1 As New System.Windows.Forms.ToolTip()
        toolTip1.AutoPopDelay = 5000
        toolTip1.InitialDelay = 1000
        toolTip1.ReshowDelay = 500
        toolTip1.ShowAlways = True
        toolTip1.SetToolTip(BtnNovo, "Adicionar Garçom")
        toolTip1.SetToolTip(BtnEditar, "Salvar")
        toolTip1.SetToolTip(BtnDeletar, "Deletar")
        ' Mono's TextBox has an edit menu of its own, opened on a right click in place of the box's
        ' ContextMenuStrip: without it the password box's right click opens Mostrar senha.
        Txt_fc_senha.ContextMenu = Nothing
        ' Order matters: the UF list is loaded from caduf first, then BtnNovo_Click clears the
        ' form, fills the grid and suggests the next document number, all while the wait form is
        ' shown.
        Timers_desabilitados()
        Me.BackColor = FrmAccessoSist.BackColor
        Me.Lbl_Tititulo.BackColor = FrmAccessoSist.BackColor
        Frm_espera.Show()
        Me.Text = FrmMenuPrincipal.Text & " <> TELA  : .:.FUNCIONÁRIO/ BAR GARÇOM.:."
        ' Opens the shared connection only when the local connection flag is False; every query
        ' below still closes and reopens that connection itself.
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        Caduf()
        BtnNovo_Click(sender, e)
        Frm_espera.Close()
    End Sub
    ''' <summary>
    ''' Fills the grid with every waiter ordered by name. The column alias Documento is what the
    ''' grid click handlers read back, so renaming it breaks record selection. A query error is
    ''' shown and leaves an empty table bound.
    ''' </summary>
    Sub Buscar_garcon()
        Dim sql_com As MySql.Data.MySqlClient.MySqlCommand
        Dim sql_read As MySql.Data.MySqlClient.MySqlDataReader
        sql_com = connection.CreateCommand
        sql_read = Nothing
        Dim sqlquery As String = Nothing
        Dim gtab As New DataTable
        gtab.Clear()
        ' Close then Open resets the shared connection so a reader left open by an earlier handler
        ' cannot block this command; the same pattern comes before every query in the form.
        connection.Close()
        connection.Open()
        sqlquery = "Select fc_id as 'Código garçom', fc_documento As Documento, fc_nome As Nome, fc_apelido As Apelido, fc_datanasc As 'Data nasc.', fc_cep as CEP, fc_uf As UF, fc_cidade As Cidade, " &
        " fc_endereco As Endereço, fc_numero As Numero, fc_bairro as Bairro, fc_complemento as Complemento, fc_email As Email, fc_telefone As telefone from func_garcom order by fc_nome"
        sql_com.CommandType() = CommandType.Text
        sql_com.CommandText() = sqlquery
        Try
            gtab.Load(sql_com.ExecuteReader())
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
        With Dgv_Funcionarios
            .AutoGenerateColumns = True
            .DataSource = gtab
        End With
        Dgv_Funcionarios.ReadOnly = True
        sql_com.Dispose()
        sql_com = Nothing
    End Sub

    Sub LoadGarcomRecord()
        ''---------------------------------------------------------------------
        '----------Nr de registros-----------
        Try
            ' RowCount is an integer converted implicitly to text; any failure is swallowed and
            ' leaves the old count.
            txtCount.Text = Dgv_Funcionarios.RowCount
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Txt_Cep_Leave(sender As Object, e As EventArgs) Handles Txt_Cep.Leave
        ' Comparing with Nothing is true for an empty string, so a blank box becomes "0";
        ' bota_dados converts that to a CEP of 0, and the address fields are not touched.
        If Trim(Txt_Cep.Text) = Nothing Then
            Txt_Cep.Text = "0"
        Else
            Try
                Dim dsCEP As New DataSet
                Const URL_SITE As String = "http://cep.republicavirtual.com.br/web_cep.php?cep=@cep&formato=xml"
                ' The typed CEP replaces the @cep token in the service URL. ReadXml fetches the
                ' reply and parses it into tables, and the first row of the first table supplies
                ' UF, city, street and district.
                Dim urlCEP As String = URL_SITE.Replace("@cep", Txt_Cep.Text).Trim

                dsCEP.ReadXml(urlCEP)

                ' Any failure, such as no network, an unknown CEP or a reply without these
                ' columns, is swallowed and leaves the address boxes as they were.
                Cbo_UF.Text = dsCEP.Tables(0).Rows(0).Item("uf").ToString
                Cbo_Cidade.Text = dsCEP.Tables(0).Rows(0).Item("cidade").ToString
                Txt_Endereco.Text = dsCEP.Tables(0).Rows(0).Item("logradouro").ToString
                Txt_Bairro.Text = dsCEP.Tables(0).Rows(0).Item("bairro").ToString
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Binds the UF combo to every row of caduf, showing and returning SQL_SIG_UF. Typed
    ''' suggestions come from the listed values, while the DropDown style still allows free text.
    ''' </summary>
    Private Sub Caduf()
        Dim sql_cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim Ssql As String
        sql_cmd = connection.CreateCommand
        connection.Close()
        connection.Open()
        Ssql = "select * from caduf"
        sql_cmd.CommandType() = CommandType.Text
        sql_cmd.CommandText() = Ssql
        Dim gettab As New DataTable
        gettab.Load(sql_cmd.ExecuteReader())
        With Cbo_UF
            .DataSource = gettab.DefaultView
            .DisplayMember = "SQL_SIG_UF"
            .ValueMember = "SQL_SIG_UF"
            .DropDownStyle = ComboBoxStyle.DropDown
            .AutoCompleteMode = AutoCompleteMode.SuggestAppend
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With
        sql_cmd.Dispose()
        sql_cmd = Nothing
        connection.Close()
    End Sub

    Private Sub Cbo_UF_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cbo_UF.SelectedIndexChanged

        ' Only runs while the city box is blank, so a city filled by the CEP lookup or by a loaded
        ' record is not wiped when the UF changes.
        If Trim(Cbo_Cidade.Text) = Nothing Then
            Dim mycmd As MySql.Data.MySqlClient.MySqlCommand
            Dim myDR As MySql.Data.MySqlClient.MySqlDataReader
            mycmd = connection.CreateCommand
            Cbo_Cidade.Items.Clear()
            Cbo_Cidade.Items.Remove(Cbo_Cidade.DisplayMember)
            Fr_cidade.Text = Nothing
            TextBox2.Text = Nothing
            If Trim(Cbo_UF.Text) = Nothing Then
                Cbo_Cidade.Items.Clear()
                Cbo_Cidade.Items.Remove(Cbo_Cidade.DisplayMember)
                Fr_cidade.Text = Nothing
                TextBox2.Text = Nothing
            End If
            ' The first query maps the UF abbreviation to its numeric code in TextBox2. If several
            ' rows match, the last one read wins; if none match, TextBox2 stays empty and the city
            ' query below finds nothing.
            Try
                connection.Close()
                connection.Open()
                Dim strSQl1 As String = Nothing
                strSQl1 = "SELECT * from caduf Where SQL_SIG_UF=@uf order by SQL_COD_UF ASC"
                mycmd = New MySql.Data.MySqlClient.MySqlCommand(strSQl1, connection)
                mycmd.Parameters.AddWithValue("@uf", Cbo_UF.Text)
                myDR = mycmd.ExecuteReader
                Do While myDR.Read
                    TextBox2.Text = CStr(myDR.GetUInt32("SQL_COD_UF"))
                Loop
                connection.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message) ';
            Finally
                connection.Close()
            End Try

            Try
                connection.Close()
                connection.Open()
                Dim strSQl2 As String = Nothing
                ' The second query lists the cities whose SQL_COD_UF_CID equals that code and adds
                ' each name as a plain combo item; for example, a code of 35 lists every city
                ' stored under 35.
                strSQl2 = "SELECT * from cadcid Where SQL_COD_UF_CID=@cod order by SQL_COD_UF_CID ASC"
                mycmd = New MySql.Data.MySqlClient.MySqlCommand(strSQl2, connection)
                mycmd.Parameters.AddWithValue("@cod", TextBox2.Text)
                myDR = mycmd.ExecuteReader
                Do While myDR.Read
                    Dim valor As String = myDR.GetString("SQL_NOM_CID")
                    Cbo_Cidade.Items.Add(valor)
                Loop
                connection.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message) ';
            Finally
                connection.Close()
            End Try
        End If
    End Sub

    Private Sub Cbo_UF_Leave(sender As Object, e As EventArgs) Handles Cbo_UF.Leave
        ' A cleared UF also clears the city list and text, so a city from another state cannot
        ' stay selected.
        If Trim(Cbo_UF.Text) = Nothing Then
            Cbo_Cidade.Items.Clear()
            Cbo_Cidade.Items.Remove(Cbo_Cidade.DisplayMember)
            Cbo_Cidade.Text = Nothing
        End If
    End Sub

    Private Sub Txt_Documento_KeyDown(sender As Object, e As KeyEventArgs) Handles DTP_Data_Nasc.KeyDown, BtnNovo.KeyDown, _
        BtnEditar.KeyDown, BtnDeletar.KeyDown, Txt_fc_senha.KeyDown, Txt_Telefone.KeyDown, Txt_Documento.KeyDown, Txt_Cep.KeyDown, Txt_Buscar.KeyDown, _
        Txt_Bairro.KeyDown, Txt_complemento.KeyDown, Txt_email.KeyDown, Txt_Numero.KeyDown, Txt_Endereco.KeyDown, Cbo_UF.KeyDown,
        Cbo_Cidade.KeyDown, Chk_WhatsApp.KeyDown, Txt_Nome.KeyDown, Txt_Apelido.KeyDown
        ' One handler serves the form's inputs and buttons. Enter moves focus forward as Tab does
        ' and Escape moves it back as Shift+Tab, and the key itself is suppressed so the control
        ' never receives it.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")

        End If
    End Sub

    Private Sub Txt_Documento_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Cbo_UF.KeyPress, Txt_Nome.KeyPress, Txt_Buscar.KeyPress, Txt_Apelido.KeyPress, Txt_Documento.KeyPress
        '_____________________________________
        '-Não permitir pontuaçãoes
        '-------------------------------------
        If puntuacaoes.Contains(e.KeyChar) Then
            ' Marking the event handled drops the character before it reaches the box; this covers
            ' typed text only, since pasted text does not raise KeyPress.
            e.Handled = True
        End If
    End Sub

    Private Sub Txt_fc_senha_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_fc_senha.KeyPress
        '----------------Define tecla númerica-------------------- 
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
            'Permite somente os digitos  
            'Deixa passar. 
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
            'Permite a tecla Delete e BackSpace  
            'Deixa passar 
        Else
            'Não permite que o caracter seja digitado  
            'Cancela o evento do KeyPress  
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Information, "ERRO")
        End If
        '-----------------------------------------------------------------------------------------------
    End Sub

    Private Sub Txt_Cep_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_Cep.KeyPress
        '----------------Define tecla númerica-------------------- 
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
            'Permite somente os digitos  
            'Deixa passar. 
        ElseIf Char.IsControl(e.KeyChar) Then
            'Permite a tecla Delete e BackSpace  
            'Deixa passar 
            Exit Sub
        Else
            'Não permite que o caracter seja digitado  
            'Cancela o evento do KeyPress  
            e.Handled = True
        End If
        '-----------------------------------------------------------------------------------------------
    End Sub

    Private Sub Txt_email_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Txt_email.Validating
        Dim emailCorreto As Boolean

        emailCorreto = Regex.IsMatch(Txt_email.Text,
                  "^([a-zA-Z0-9_\-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([a-zA-Z0-9\-]+\.)+))([a-zA-Z]{2,}|[0-9]{1,3})(\]?)$",
                   RegexOptions.IgnoreCase)

        If emailCorreto = False AndAlso Trim(Txt_email.Text) <> "" Then
            MsgBox("E-mail não é válido; Exemplo: nome@email.example", MsgBoxStyle.Information, "ERRO")
            Txt_email.Text = ""
        Else
        End If
    End Sub

    Private Sub BtnNovo_Click(sender As Object, e As EventArgs) Handles BtnNovo.Click
        ' Reset sequence used at load and after every save or delete. It clears controls and
        ' fields, which sets altera_garcom back to 0 so the next save inserts. It then reloads the
        ' full grid, suggests a document number and leaves delete disabled until a record is
        ' picked.
        Limpas_objetos()
        Limpas_variaveis()
        Buscar_garcon()
        ProxNumDocumento()
        BtnEditar.Enabled = True
        BtnDeletar.Enabled = False
        Txt_Documento.Focus()
    End Sub

    Private Sub ProxNumDocumento()
        ' Only suggests a number when the document box is empty, which Limpas_objetos guarantees
        ' when called from BtnNovo_Click.
        If Trim(Txt_Documento.Text) = Nothing Then
            toolTip1.AutoPopDelay = 5000
            toolTip1.InitialDelay = 1000
            toolTip1.ReshowDelay = 500
            toolTip1.ShowAlways = True
            Dim mycmd As MySql.Data.MySqlClient.MySqlCommand
            Dim myDR As MySql.Data.MySqlClient.MySqlDataReader
            mycmd = connection.CreateCommand
            myDR = Nothing
            connection.Close()
            connection.Open()
            mycmd.CommandText = Nothing
            mycmd.CommandText = "SELECT MAX(fc_id) as MaxID FROM func_garcom"
            Try
                myDR = mycmd.ExecuteReader
            Catch myerror As Exception
                MsgBox(myerror.Message, MsgBoxStyle.Critical, "ERROR")
                Exit Sub
            End Try
            ' MAX returns NULL on an empty table, so the suggestion starts at 1; otherwise it is
            ' the highest fc_id plus one, e.g. a maximum of 41 suggests 42. The value comes from
            ' fc_id, while records are saved and searched by fc_documento.
            Dim NEW_IdCounted As Integer = 1
            If myDR.Read Then
                If Not IsDBNull(myDR("MaxID")) Then
                    NEW_IdCounted = myDR("MaxID")
                    NEW_IdCounted = NEW_IdCounted + 1
                End If
            End If
            Txt_Documento.Text = NEW_IdCounted
            connection.Close()
            toolTip1.SetToolTip(Txt_Documento, "O Próximo numero de Documento pode ser: " & NEW_IdCounted)
        End If
    End Sub

    Private Sub Limpas_objetos()
        ' Clears every input. Setting Txt_Buscar to empty raises its TextChanged, which reruns the
        ' search with only wildcards and so lists every record with a non-null document, name or
        ' nickname.
        Txt_Documento.Text = Nothing
        Txt_Nome.Text = Nothing
        Txt_Apelido.Text = Nothing
        DTP_Data_Nasc.Text = Nothing
        ' The CEP box is reset to "0", the same value Txt_Cep_Leave writes for a blank entry.
        Txt_Cep.Text = "0"
        Cbo_UF.Text = Nothing
        Cbo_Cidade.Text = Nothing
        Txt_Endereco.Text = Nothing
        Txt_Numero.Text = Nothing
        Txt_Bairro.Text = Nothing
        Txt_complemento.Text = Nothing
        Txt_email.Text = Nothing
        Txt_Telefone.Text = Nothing
        Chk_WhatsApp.Checked = False
        Txt_Buscar.Text = Nothing
        Panel16.Visible = False
        LoadGarcomRecord()
        ' Masks the password again in case Mostrar senha revealed it.
        Txt_fc_senha.UseSystemPasswordChar = True : Txt_fc_senha.Text = Nothing
    End Sub

    Private Sub Limpas_variaveis()
        ' Resetting altera_garcom to 0 switches the next save back to an INSERT; assigning Nothing
        ' to the Integer fc_WhatsApp stores 0.
        altera_garcom = 0
        fc_documento = Nothing
        fc_nome = Nothing
        fc_apelido = Nothing
        fc_datanasc = Nothing
        datanasc_dia = Nothing
        datanasc_mes = Nothing
        datanasc_ano = Nothing
        fc_cep = 0
        fc_uf = Nothing
        fc_cidade = Nothing
        fc_endereco = Nothing
        fc_numero = Nothing
        fc_bairro = Nothing
        fc_complemento = Nothing
        fc_email = Nothing
        fc_telefone = Nothing
        fc_WhatsApp = Nothing
        fc_data_cadastra = Nothing
        fc_senha = Nothing
    End Sub

    Private Sub bota_dados()
        ' Copies the form into the staging fields just before a save; the birth date parts come
        ' from the picker's Value, not its display text.
        fc_documento = Txt_Documento.Text
        fc_nome = Txt_Nome.Text
        fc_apelido = Txt_Apelido.Text
        fc_datanasc = DTP_Data_Nasc.Text
        datanasc_dia = Format(DTP_Data_Nasc.Value, "dd")
        datanasc_mes = Format(DTP_Data_Nasc.Value, "MM")
        datanasc_ano = Format(DTP_Data_Nasc.Value, "yyyy")
        Try
            ' A CEP like 01310100 converts directly to 1310100, losing the leading zero because it
            ' is stored as a number. Text with a hyphen fails this first conversion; the second
            ' attempt removes the hyphen and converts implicitly, and anything still not numeric
            ' ends as 0.
            fc_cep = Convert.ToInt32(Txt_Cep.Text)
        Catch myerror As Exception
            Try
                fc_cep = Replace(Txt_Cep.Text, "-", "")
            Catch eror As Exception
                fc_cep = 0
            End Try
        End Try
        fc_uf = Cbo_UF.Text
        fc_cidade = Cbo_Cidade.Text
        fc_endereco = Txt_Endereco.Text
        fc_numero = Txt_Numero.Text
        fc_bairro = Txt_Bairro.Text
        fc_complemento = Txt_complemento.Text
        fc_email = Txt_email.Text
        fc_telefone = Txt_Telefone.Text
        If Chk_WhatsApp.Checked Then
            fc_WhatsApp = 1
        Else
            fc_WhatsApp = 0
        End If
        fc_senha = Txt_fc_senha.Text
    End Sub

    Private Sub BtnEditar_Click(sender As Object, e As EventArgs) Handles BtnEditar.Click
        ' Required fields are checked in order, and the first failure focuses its box and stops
        ' the save; the literal "0" counts as empty, just like a blank.
        If Txt_Documento.Text = "" Or Txt_Documento.Text = "0" Then
            MsgBox("Documento não pode ser zero ou branco", MsgBoxStyle.Critical, "ERRO")
            Txt_Documento.Focus()
            Exit Sub
        End If
        If Txt_Nome.Text = "" Or Txt_Nome.Text = "0" Then
            MsgBox("Nome não pode ser zero ou branco", MsgBoxStyle.Critical, "ERRO")
            Txt_Nome.Focus()
            Exit Sub
        End If
        If Txt_Apelido.Text = "" Or Txt_Apelido.Text = "0" Then
            MsgBox("Apelido não pode ser zero ou branco", MsgBoxStyle.Critical, "ERRO")
            Txt_Apelido.Focus()
            Exit Sub
        End If
        If Txt_fc_senha.Text = "" Or Txt_fc_senha.Text = "0" Then
            MsgBox("Senha obrigatória.", MsgBoxStyle.Critical, "ERRO")
            Txt_fc_senha.Focus()
            Exit Sub
        End If

        ''--------------------------------------------------------------------------------------
        Dim mycmd As MySql.Data.MySqlClient.MySqlCommand
        ' The form is copied into the staging fields before the command is built, so every
        ' parameter below comes from those fields and not directly from the controls.
        bota_dados()
        mycmd = connection.CreateCommand
        connection.Close()
        connection.Open()

        If altera_garcom = 1 Then
            ' Update mode rewrites every column except fc_documento and fc_data_cadastra, matching
            ' the row by document; a document with no row updates nothing and raises no error.
            mycmd.CommandText = "update func_garcom set fc_nome = @fc_nome,fc_apelido = @fc_apelido,fc_datanasc = @fc_datanasc" &
               ",fc_cep = @fc_cep,fc_uf = @fc_uf,fc_cidade = @fc_cidade,fc_endereco = @fc_endereco,fc_numero = @fc_numero" &
               ",fc_bairro = @fc_bairro,fc_complemento = @fc_complemento,fc_email = @fc_email,fc_telefone = @fc_telefone" &
               ",fc_WhatsApp = @fc_WhatsApp,fc_senha = @fc_senha where fc_documento = @fc_documento"
        Else
            ' Insert mode refreshes FrmAgora's current date and time and stores it as the
            ' registration stamp, joined from its parts as year-month-day hour:minute:second.
            FrmAgora.AGORA()
            mycmd.CommandText = "INSERT INTO func_garcom " &
                "(fc_documento, fc_nome, fc_apelido, fc_datanasc,fc_cep, fc_uf, fc_cidade, fc_endereco, fc_numero, fc_bairro, fc_complemento, fc_email, fc_telefone, fc_WhatsApp, fc_senha,fc_data_cadastra ) " &
                "VALUES(@fc_documento,@fc_nome,@fc_apelido,@fc_datanasc,@fc_cep,@fc_uf,@fc_cidade,@fc_endereco,@fc_numero,@fc_bairro,@fc_complemento,@fc_email," &
                "@fc_telefone,@fc_WhatsApp,@fc_senha,@fc_data_cadastra);"
            mycmd.Parameters.AddWithValue("@fc_data_cadastra", FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora & ":" & FrmAgora.MinutoAgora & ":" & FrmAgora.SegundoAgora)
        End If
        mycmd.Parameters.AddWithValue("@fc_documento", fc_documento)
        mycmd.Parameters.AddWithValue("@fc_nome", fc_nome)
        mycmd.Parameters.AddWithValue("@fc_apelido", fc_apelido)
        ' The birth date is sent as text joined from the parts, so 5 March 1990 becomes
        ' 1990-03-05.
        mycmd.Parameters.AddWithValue("@fc_datanasc", datanasc_ano & "-" & datanasc_mes & "-" & datanasc_dia)
        mycmd.Parameters.AddWithValue("@fc_cep", fc_cep)
        mycmd.Parameters.AddWithValue("@fc_uf", fc_uf)
        mycmd.Parameters.AddWithValue("@fc_cidade", fc_cidade)
        mycmd.Parameters.AddWithValue("@fc_endereco", fc_endereco)
        mycmd.Parameters.AddWithValue("@fc_numero", fc_numero)
        mycmd.Parameters.AddWithValue("@fc_bairro", fc_bairro)
        mycmd.Parameters.AddWithValue("@fc_complemento", fc_complemento)
        mycmd.Parameters.AddWithValue("@fc_email", fc_email)
        mycmd.Parameters.AddWithValue("@fc_telefone", fc_telefone)
        mycmd.Parameters.AddWithValue("@fc_WhatsApp", CStr(fc_WhatsApp))
        mycmd.Parameters.AddWithValue("@fc_senha", fc_senha)
        Try
            mycmd.ExecuteNonQuery()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        ' Only a successful save reaches the reset; after a failure the form keeps its values so
        ' the user can correct them and retry.
        BtnNovo_Click(sender, e)
    End Sub

    Private Sub Buscar_Garcom_especifico()
        ' Looks up one record by fc_documento, sending Nothing as an empty string. When found,
        ' each non-NULL column overwrites its staging field and altera_garcom becomes 1; a NULL
        ' column leaves its field unchanged. When no row matches, every field is reset and
        ' altera_garcom becomes 0, so the form blanks out for a new entry.
        Dim mycmd As MySql.Data.MySqlClient.MySqlCommand
        Dim myDR As MySql.Data.MySqlClient.MySqlDataReader
        mycmd = connection.CreateCommand
        myDR = Nothing
        connection.Close()
        connection.Open()
        mycmd.CommandText = "Select * from func_garcom where fc_documento = @fc_documento"
        mycmd.Parameters.AddWithValue("@fc_documento", If(fc_documento, String.Empty))
        Try
            myDR = mycmd.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        If myDR.Read Then
            If Not IsDBNull(myDR("fc_documento")) Then
                fc_documento = CStr(myDR("fc_documento"))
            End If
            If Not IsDBNull(myDR("fc_nome")) Then
                fc_nome = CStr(myDR("fc_nome"))
            End If
            If Not IsDBNull(myDR("fc_apelido")) Then
                fc_apelido = CStr(myDR("fc_apelido"))
            End If
            If Not IsDBNull(myDR("fc_datanasc")) Then
                fc_datanasc = CStr(myDR("fc_datanasc"))
            End If
            If Not IsDBNull(myDR("fc_cep")) Then
                fc_cep = CInt(myDR("fc_cep"))
            End If
            If Not IsDBNull(myDR("fc_uf")) Then
                fc_uf = CStr(myDR("fc_uf"))
            End If
            If Not IsDBNull(myDR("fc_cidade")) Then
                fc_cidade = CStr(myDR("fc_cidade"))
            End If
            If Not IsDBNull(myDR("fc_endereco")) Then
                fc_endereco = CStr(myDR("fc_endereco"))
            End If
            If Not IsDBNull(myDR("fc_numero")) Then
                fc_numero = CStr(myDR("fc_numero"))
            End If
            If Not IsDBNull(myDR("fc_bairro")) Then
                fc_bairro = CStr(myDR("fc_bairro"))
            End If
            If Not IsDBNull(myDR("fc_complemento")) Then
                fc_complemento = CStr(myDR("fc_complemento"))
            End If
            If Not IsDBNull(myDR("fc_email")) Then
                fc_email = CStr(myDR("fc_email"))
            End If
            If Not IsDBNull(myDR("fc_telefone")) Then
                fc_telefone = CStr(myDR("fc_telefone"))
            End If

            If Not IsDBNull(myDR("fc_WhatsApp")) Then
                fc_WhatsApp = CInt(myDR("fc_WhatsApp"))
            End If
            If Not IsDBNull(myDR("fc_data_cadastra")) Then
                fc_data_cadastra = CStr(myDR("fc_data_cadastra"))
            End If
            If Not IsDBNull(myDR("fc_senha")) Then
                fc_senha = CStr(myDR("fc_senha"))
            End If
            altera_garcom = 1
        Else
            Limpas_variaveis()
        End If
        ' Mostra_dados runs in both cases; with no match it keeps the typed document number, since
        ' it only writes the document back when a record was found.
        Mostra_dados()
        ' Closing the connection also closes the reader left open above; the connection is then
        ' reopened.
        connection.Close()
        connection.Open()
    End Sub

    Private Sub Mostra_dados()
        ' The document box is only overwritten for a loaded record, so a new number typed by the
        ' user survives the blank-out of the other fields.
        If altera_garcom = 1 Then
            Txt_Documento.Text = fc_documento
        End If
        Txt_Nome.Text = fc_nome
        Txt_Apelido.Text = fc_apelido
        DTP_Data_Nasc.Text = fc_datanasc
        ' The CEP is shown as its integer value, so a stored 0 displays as "0" and leading zeros
        ' are not shown.
        Txt_Cep.Text = CStr(fc_cep)
        Cbo_UF.Text = fc_uf
        Cbo_Cidade.Text = fc_cidade
        Txt_Endereco.Text = fc_endereco
        Txt_Numero.Text = fc_numero
        Txt_Bairro.Text = fc_bairro
        Txt_complemento.Text = fc_complemento
        Txt_email.Text = fc_email
        Txt_Telefone.Text = fc_telefone
        If fc_WhatsApp = 1 Then
            Chk_WhatsApp.Checked = True
        Else
            Chk_WhatsApp.Checked = False
        End If
        DTP_data_cadastrada.Text = fc_data_cadastra
        Txt_fc_senha.Text = fc_senha
    End Sub

    Private Sub Dgv_Funcionarios_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_Funcionarios.CellClick
        ' RowIndex -1 is the header row, which holds no record.
        If e.RowIndex = -1 Then Exit Sub
        fc_documento = Nothing
        BtnEditar.Enabled = True
        BtnDeletar.Enabled = True
        ' Reads the cell through the Documento alias, which both grid queries define.
        fc_documento = CStr(Dgv_Funcionarios.Rows(e.RowIndex).Cells("Documento").Value)
        ' Set before the lookup, but Buscar_Garcom_especifico resets it to 0 when no row is found.
        altera_garcom = 1
        Txt_fc_senha.UseSystemPasswordChar = True
        Buscar_Garcom_especifico()
        Panel16.Visible = True
    End Sub

    Private Sub Txt_Documento_Leave(sender As Object, e As EventArgs) Handles Txt_Documento.Leave
        ' Each time focus leaves the document box, the record is looked up again. Typing an
        ' existing number loads it for editing, and a new number clears the other fields for
        ' insertion; delete is enabled in both cases.
        fc_documento = Nothing
        BtnEditar.Enabled = True
        BtnDeletar.Enabled = True
        fc_documento = Txt_Documento.Text
        Txt_fc_senha.UseSystemPasswordChar = True
        Buscar_Garcom_especifico()
    End Sub

    Private Sub BtnDeletar_Click(sender As Object, e As EventArgs) Handles BtnDeletar.Click
        ' Same guard as saving; after it, the user must confirm in a box that names the waiter.
        If Trim(Txt_Documento.Text) = Nothing Or Trim(Txt_Documento.Text) = "0" Then
            MsgBox("Documento não pode ser zero ou branco", MsgBoxStyle.Critical, "ERRO")
            Txt_Documento.Focus()
            Exit Sub
        End If
        Dim msgao As String = "Excluir o garçom  : " & Txt_Nome.Text & " " & Txt_Apelido.Text & "-" & Txt_Documento.Text & " Tem Certeza?"
        Dim padrao As String = 36
        Dim resposta As Int16
        resposta = MsgBox(msgao, padrao, Nothing)
        ' Any reply other than vbNo goes on to the delete.
        If resposta = vbNo Then Exit Sub
        fc_documento = Txt_Documento.Text
        Dim mycmd As MySql.Data.MySqlClient.MySqlCommand
        Dim myDR As MySql.Data.MySqlClient.MySqlDataReader
        mycmd = connection.CreateCommand
        myDR = Nothing

        connection.Close()
        connection.Open()
        ' Deletes by document, so every row sharing that document is removed. The statement runs
        ' through ExecuteReader, and only MySqlException is caught here.
        mycmd.CommandText = "delete from func_garcom where fc_documento = @fc_documento;"
        mycmd.Parameters.AddWithValue("@fc_documento", fc_documento)
        Try
            myDR = mycmd.ExecuteReader
        Catch Ex As MySql.Data.MySqlClient.MySqlException
            MsgBox(Prompt:="Error: " & Ex.ToString)
            Exit Sub
        End Try
        ' Closing the connection discards the reader opened for the delete before the form resets.
        connection.Close()
        connection.Open()
        mycmd.Dispose
        mycmd = Nothing
        BtnNovo_Click(sender, e)
    End Sub

    Private Sub Txt_Buscar_TextChanged(sender As Object, e As EventArgs) Handles Txt_Buscar.TextChanged
        ' Runs on every change of the search text, matching document, name or nickname that
        ' contain the text anywhere; e.g. "Ana" searches with %Ana%. Unlike Buscar_garcon, the
        ' result has no Código garçom column, but it keeps the Documento alias the click handlers
        ' need.
        Dim dataadapter As MySqlDataAdapter = Nothing
        Dim cmdTEMP As MySqlCommand = Nothing
        Dim DataSet1 As New DataSet
        Dim query As String = Nothing
        query = "Select fc_documento As Documento, fc_nome As Nome, fc_apelido As Apelido, fc_datanasc As 'Data nasc.', fc_cep as CEP, fc_uf As UF, fc_cidade As Cidade, " &
        " fc_endereco As Endereço, fc_numero As Numero, fc_bairro as Bairro, fc_complemento as Complemento, fc_email As Email, fc_telefone As telefone from func_garcom " &
        "WHERE " & _
        " fc_documento Like @busca  OR fc_nome LIKE @busca OR fc_apelido LIKE @busca " & _
        "order by fc_nome"

        DataSet1.Clear()
        connection.Close()
        connection.Open()

        cmdTEMP = New MySqlCommand(query, connection)
        cmdTEMP.Parameters.AddWithValue("@busca", "%" & Txt_Buscar.Text & "%")
        dataadapter = New MySqlDataAdapter(cmdTEMP)
        dataadapter.Fill(DataSet1, "func_garcom")
        ' Bound to the table itself: Mono's grid, bound to a DataSet and a member, fails when bound again.
        Dgv_Funcionarios.DataSource = DataSet1.Tables("func_garcom")
        connection.Close()
        ' The count is refreshed after the new table is bound, so it matches the filtered rows.
        LoadGarcomRecord()
    End Sub

    Private Sub DeletarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeletarToolStripMenuItem.Click
        ' The menu item runs the same guarded delete as the button.
        BtnDeletar_Click(sender, e)
        Exit Sub
    End Sub

    Private Sub FechaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechaToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub BloquearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloquearToolStripMenuItem.Click
        ' Shown modally, so this form waits until the lock dialog closes.
        Frm_Bloqueo.ShowDialog()
        Exit Sub
    End Sub

    Private Sub Dgv_Funcionarios_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Dgv_Funcionarios.CellMouseUp
        ' A right click copies the row's document into the box and moves the current cell to that
        ' row. A right click on a header makes Rows(-1) throw, and the Catch leaves without a
        ' lookup. Any button then reloads the record from fc_documento as it stands, not from the
        ' text just copied.
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Txt_Documento.Text = CStr(Dgv_Funcionarios.Rows(e.RowIndex).Cells("Documento").Value)
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
                Dgv_Funcionarios.CurrentCell = Dgv_Funcionarios(e.ColumnIndex, e.RowIndex)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        Buscar_Garcom_especifico()
    End Sub

    Private Sub MostrarSenhaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostrarSenhaToolStripMenuItem.Click
        ' The current text is kept so it can be put back after the dialog.
        Dim senha_temp As String = Txt_fc_senha.Text
        Frm_Senha_padrao_1229.ShowDialog()
        ' Masking is turned off only when the dialog leaves Senha_padrao equal to the fixed value.
        ' The property is cleared at once, so the next request must enter it again; otherwise the
        ' password stays masked.
        If Frm_Senha_padrao_1229.Senha_padrao = "1229" Then
            Frm_Senha_padrao_1229.Senha_padrao = Nothing
            Txt_fc_senha.UseSystemPasswordChar = False : Txt_fc_senha.Text = senha_temp : Txt_fc_senha.Focus()
            Frm_Senha_padrao_1229.Close()
            senha_temp = Nothing
        Else
            Exit Sub
        End If
    End Sub
End Class
