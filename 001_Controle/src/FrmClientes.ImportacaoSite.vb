' Handles the client form's photo opening, saves the two access flags as soon as their checkboxes
' change, and imports sign-ups from a remote MySQL site database into the local cliente table. An
' import starts at Button1: importa_site opens connectionsite and runs importa_site1, then
' importa_site2. Each reads site rows from the last 600 days into the shared i_ fields and calls
' Grava_imp once per row. Grava_imp copies those fields into form-level variables, checks the CPF
' through ver_cpf via the shared cpf field, and inserts on connection. So the i_ fields must be
' filled before Grava_imp runs, and cpf must be set before ver_cpf runs.
Imports MySql.Data.MySqlClient
Imports System.Net.Mail


Partial Public Class FrmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the file PastaFotoCliente plus cl_foto with whatever program Process.Start picks for
    ''' it. Any start failure is shown as a critical message.
    ''' </summary>
    Private Sub PicFoto_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFoto.DoubleClick
        Dim cadastrinho As Process
        ' Trim(...) = Nothing is true for an empty or whitespace-only name, because VB compares
        ' Nothing to a string as the empty string.
        If Trim(cl_foto) = Nothing Then
            Exit Sub
        End If
        Try
            cadastrinho = New Process
            cadastrinho.StartInfo.FileName = PastaFotoCliente & "\" & cl_foto
            cadastrinho.Start()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' Writes the state of ChkNaoPodeSair straight to cl_pode_sair, 1 when checked and 0 otherwise,
    ''' for the client whose CPF is typed in TxtDocumento. A blank document field skips the write,
    ''' and the text is also left in the form-level cpf.
    ''' </summary>
    Private Sub UpdatePodeSair()
        Dim command As MySqlCommand = connection4.CreateCommand()
        Dim Reader As MySqlDataReader = Nothing
        Dim Podesair As Integer = 0
        cpf = TxtDocumento.Text
        If Trim(cpf) = Nothing Then
            Exit Sub
        End If
        If ChkNaoPodeSair.Checked Then
            Podesair = 1
        End If
        ' Closing before opening keeps Open from throwing when connection4 was left open by an
        ' earlier call.
        connection4.Close()
        connection4.Open()
        ' Only the integer 0 or 1 is concatenated into the SQL, and the CPF goes in as a
        ' parameter. When no row has that CPF, nothing changes and no message is shown.
        command.CommandText = "UPDATE cliente SET cl_pode_sair=" & Podesair & " WHERE cl_cpf = @cpf ;"
        command.Parameters.AddWithValue("@cpf", cpf)
        Try
            command.ExecuteNonQuery()
            connection4.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "EconomiC Poker", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        connection4.Close()
    End Sub
    ''' <summary>
    ''' While Carreg is true the change is ignored, so setting the checkbox from code under that
    ''' flag writes nothing back.
    ''' </summary>
    Private Sub ChkNaoPodeSair_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkNaoPodeSair.CheckedChanged
        If Carreg Then
            Exit Sub
        End If
        UpdatePodeSair()
    End Sub
    ''' <summary>
    ''' Same steps as UpdatePodeSair, for ChkNaoPodeEntrar and cl_pode_entrar.
    ''' </summary>
    Private Sub UpdatePodeEntrar()
        Dim command As MySqlCommand = connection4.CreateCommand()
        Dim Reader As MySqlDataReader = Nothing
        Dim Podeentrar As Integer = 0
        cpf = TxtDocumento.Text
        If Trim(cpf) = Nothing Then
            Exit Sub
        End If
        If ChkNaoPodeEntrar.Checked Then
            Podeentrar = 1
        End If
        connection4.Close()
        connection4.Open()
        command.CommandText = "UPDATE cliente SET cl_pode_entrar=" & Podeentrar & " WHERE cl_cpf = @cpf ;"
        command.Parameters.AddWithValue("@cpf", cpf)
        Try
            command.ExecuteNonQuery()
            connection4.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "EconomiC Poker", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        connection4.Close()
    End Sub
    Private Sub ChkNaoPodeEntrar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkNaoPodeEntrar.CheckedChanged
        If Carreg Then
            Exit Sub
        End If
        UpdatePodeEntrar()
    End Sub

    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        ExecutarExe("lib\maualusuario\ECPMCliente.pdf")
    End Sub

    Private Sub btn_todos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_todos.Click
        todos = 1
        Filtro = ""
        RefrescarDatos()
    End Sub


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try
            ' Any exception from the import ends it and is shown here, for example a failed
            ' connection, a query error or a CPF containing non-digit characters. Rows inserted
            ' before the error stay in place.
            importa_site()
            ' This message appears only when reading the site rows ended without an error.
            MsgBox("Terminado de importar cadastros")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub Grava_imp()

        ' Rows without a CPF are skipped. Because VB treats an empty string as equal to Nothing,
        ' this also catches the empty value that the import loops set for a NULL cpf.
        If i_cpf = Nothing Then
            i_cpf = ""
            Exit Sub
        End If

        ' Double quotes are stripped from every field. The i_ fields are empty when the site
        ' column is NULL.
        nome = i_nome.Replace(Chr(34), "")
        email_cli = i_email.Replace(Chr(34), "")
        cpf = i_cpf.Replace(Chr(34), "")

        telefone = i_tel.Replace(Chr(34), "")
        datanasc = i_nasc.Replace(Chr(34), "")
        ' Expects datanasc as yyyy-MM-dd (at least 10 characters). An empty value, from a NULL
        ' birthdate, is left empty.
        If datanasc.Length >= 10 Then
            ' For "1990-05-17": dia is "17", mes is "05" and ano is "1990", which rebuilds
            ' "1990-05-17". A yyyy-MM-dd value therefore comes out unchanged.
            Dim dia As String = datanasc.Substring(8, 2)
            Dim mes As String = datanasc.Substring(5, 2)
            Dim ano As String = datanasc.Substring(0, 4)
            datanasc = ano & "-" & mes & "-" & dia
        End If

        uf = i_estado.Replace(Chr(34), "")
        cidade = i_cidade.Replace(Chr(34), "")
        apelido = i_apelido.Replace(Chr(34), "")

        ' ver_cpf clears cpf when its check digits are wrong, and such a row is not imported.
        ver_cpf()
        If cpf = "" Then
            Exit Sub
        End If
        ' Closing first also ends the reader left open by the previous row's insert. Connector/NET
        ' allows one open reader per connection, so without this the next insert would fail.
        connection.Close()
        connection.Open()
        Dim command1 As MySqlCommand = connection.CreateCommand()
        Dim Reader1 As MySqlDataReader = Nothing
        ' cpf keeps any dots and dash from the site value, since ver_cpf only checks a stripped
        ' copy.
        command1.CommandText = "INSERT INTO cliente (cl_cpf,cl_nome,cl_apelido,cl_cidade, cl_email,cl_telefone,cl_datanasc) " & _
        "VALUES(@cpf,@nome,@apelido,@cidade,@email,@telefone,@datanasc);"
        command1.Parameters.AddWithValue("@cpf", cpf)
        command1.Parameters.AddWithValue("@nome", nome)
        command1.Parameters.AddWithValue("@apelido", apelido)
        command1.Parameters.AddWithValue("@cidade", cidade)
        command1.Parameters.AddWithValue("@email", email_cli)
        command1.Parameters.AddWithValue("@telefone", telefone)
        command1.Parameters.AddWithValue("@datanasc", datanasc)
        Try
            ' An insert failure is swallowed, so a row the database rejects is skipped without
            ' notice. i_quant becomes 1 only after a successful insert and is never reset here.
            Reader1 = command1.ExecuteReader

            i_quant = 1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Checks the two Brazilian CPF check digits of the form-level cpf. It computes both digits
    ''' from the first nine and leaves cpf untouched when they match the rest of the string,
    ''' otherwise it clears cpf.
    ''' </summary>
    Public Sub ver_cpf()
        Dim k As Integer
        Dim MyCPF As String
        Dim prim_cpf As String
        Dim novo_cpf_dig As String
        Dim cpf_dig As Integer
        Dim comp_cpf As Integer
        Dim prim_dig As Integer
        Dim seg_cpf As String
        Dim seg_dig As Integer
        ' Dots and dashes are removed only from this local copy. Any other non-digit makes CInt
        ' throw, and the exception leaves ver_cpf.
        MyCPF = cpf.Replace(".", "").Replace("-", "")
        prim_cpf = Mid(MyCPF, 1, 9)
        comp_cpf = 10

        ' cpf_dig starts at 0, the default for an Integer. The nine digits are weighted 10 down to
        ' 2, and a remainder below 2 gives 0, otherwise 11 minus it. For 123456789 the sum is 210,
        ' 210 Mod 11 = 1, so the first digit is 0.
        For k = 0 To prim_cpf.Length - 1
            cpf_dig = cpf_dig + (CInt(prim_cpf.Chars(k).ToString) * comp_cpf)
            comp_cpf = comp_cpf - 1
        Next
        If cpf_dig Mod 11 < 2 Then
            prim_dig = 0
        Else
            prim_dig = 11 - (cpf_dig Mod 11)
        End If
        novo_cpf_dig = prim_dig.ToString
        cpf_dig = 0
        seg_cpf = prim_cpf + novo_cpf_dig
        comp_cpf = 11
        ' The nine digits plus the new one are weighted 11 down to 2. For 1234567890 the sum is
        ' 255, 255 Mod 11 = 2, so the second digit is 9 and the expected tail is "09".
        For k = 0 To seg_cpf.Length - 1
            cpf_dig = cpf_dig + (CInt(seg_cpf.Chars(k).ToString) * comp_cpf)
            comp_cpf = comp_cpf - 1
        Next

        If cpf_dig Mod 11 < 2 Then
            seg_dig = 0
        Else
            seg_dig = 11 - (cpf_dig Mod 11)
        End If
        novo_cpf_dig = novo_cpf_dig & seg_dig.ToString
        ' Mid from position 10 takes everything after the ninth digit. Extra trailing characters,
        ' or fewer than eleven digits, make the comparison fail and cpf is cleared.
        If novo_cpf_dig = Mid(MyCPF, 10, MyCPF.Length) Then
            Exit Sub
        End If
        cpf = ""
    End Sub
    ''' <summary>
    ''' Reads both remote sign-up tables in turn. RefrescarDatos runs only when neither read throws,
    ''' but the Finally block closes the connection in every case.
    ''' </summary>
    Private Sub importa_site()
        ' A local string: the session's ConnectionString keeps naming the local database.
        Dim ConnectionString As String = "Uid=<user>;Pwd=<password>;Database=cgprs;Server=db.example;Port=3306;Connect Timeout=28800;Command Timeout=288000; Character Set=utf8;Convert Zero Datetime=True"
        connectionsite = New MySqlConnection(ConnectionString)
        Try
            connectionsite.Open()
            importa_site1()
            ' importa_site1 leaves its reader open, and closing the connection releases it so
            ' importa_site2 can run its own query.
            connectionsite.Close()
            connectionsite.Open()
            importa_site2()
        Finally
            connectionsite.Close()
        End Try
        RefrescarDatos()
    End Sub

    Private Sub importa_site1()
        Dim command As MySqlCommand = connectionsite.CreateCommand()
        Dim Reader As MySqlDataReader = Nothing
        ' Only site rows dated at most 600 days before today are read. DateAdd turns the
        ' yyyy-MM-dd string back into a date before subtracting.
        Dim data1 As String = Now.ToString("yyyy-MM-dd")
        Dim data As String = DateAdd("d", -600, data1).ToString("yyyy-MM-dd")
        ' The join in the WHERE clause drops rows whose city has no matching loft_city id.
        command.CommandText = "Select cgp_cadastro_com_bpl.name as name, cgp_cadastro_com_bpl.email as email," & _
        "cgp_cadastro_com_bpl.cpf as cpf,cgp_cadastro_com_bpl.phone as phone,cgp_cadastro_com_bpl.birthdate as birthdate," & _
        "loft_city.name as cidade,nickbpl  from cgp_cadastro_com_bpl,loft_city where date >= @data and loft_city.id=cgp_cadastro_com_bpl.city;"
        command.Parameters.AddWithValue("@data", data)


        ' Query errors here are not caught. Errors raised while reading rows are passed on to the
        ' caller.
        Reader = command.ExecuteReader
        Try
            While Reader.Read
                ' Every i_ field is reset for each row, so a NULL column yields an empty string
                ' instead of the previous row's value. Name, cpf, city and nickname are
                ' upper-cased, while email and phone are kept as read.
                i_nome = ""
                i_email = ""
                i_cpf = ""
                i_tel = ""
                i_nasc = ""
                i_cidade = ""
                i_apelido = ""
                If Not (IsDBNull(Reader("name"))) Then
                    i_nome = CStr(Reader("name")).ToUpper
                End If
                If Not (IsDBNull(Reader("email"))) Then
                    i_email = Reader("email")
                End If
                If Not (IsDBNull(Reader("cpf"))) Then
                    i_cpf = CStr(Reader("cpf")).ToUpper
                End If
                If Not (IsDBNull(Reader("phone"))) Then
                    i_tel = Reader("phone")
                End If
                If Not (IsDBNull(Reader("birthdate"))) Then
                    i_nasc = CDate(Reader("birthdate")).ToString("yyyy-MM-dd")
                End If
                If Not (IsDBNull(Reader("Cidade"))) Then
                    i_cidade = CStr(Reader("cidade")).ToUpper
                End If
                If Not (IsDBNull(Reader("nickbpl"))) Then
                    i_apelido = CStr(Reader("nickbpl")).ToUpper
                End If

                ' i_estado is always empty for site rows. Grava_imp then reads the i_ fields set
                ' above.
                i_estado = ""
                Grava_imp()

            End While
        Catch ex As Exception
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Same steps as importa_site1, for cgp_cadastro_sem_bpl, whose nickname column is nickbpl1.
    ''' Here the phone is also upper-cased.
    ''' </summary>
    Private Sub importa_site2()
        Dim command As MySqlCommand = connectionsite.CreateCommand()
        Dim Reader As MySqlDataReader = Nothing
        Dim data1 As String = Now.ToString("yyyy-MM-dd")
        Dim data As String = DateAdd("d", -600, data1).ToString("yyyy-MM-dd")
        command.CommandText = "Select cgp_cadastro_sem_bpl.name as name, cgp_cadastro_sem_bpl.email as email," & _
        "cgp_cadastro_sem_bpl.cpf as cpf,cgp_cadastro_sem_bpl.phone as phone,cgp_cadastro_sem_bpl.birthdate as birthdate," & _
        "loft_city.name as cidade,nickbpl1  from cgp_cadastro_sem_bpl,loft_city where date >= @data and loft_city.id=cgp_cadastro_sem_bpl.city;"
        command.Parameters.AddWithValue("@data", data)


        Reader = command.ExecuteReader
        Try
            While Reader.Read
                i_nome = ""
                i_email = ""
                i_cpf = ""
                i_tel = ""
                i_nasc = ""
                i_cidade = ""
                i_apelido = ""
                If Not (IsDBNull(Reader("name"))) Then
                    i_nome = CStr(Reader("name")).ToUpper
                End If
                If Not (IsDBNull(Reader("email"))) Then
                    i_email = Reader("email")
                End If
                If Not (IsDBNull(Reader("cpf"))) Then
                    i_cpf = CStr(Reader("cpf")).ToUpper
                End If
                If Not (IsDBNull(Reader("phone"))) Then
                    i_tel = CStr(Reader("phone")).ToUpper
                End If
                If Not (IsDBNull(Reader("birthdate"))) Then
                    i_nasc = CDate(Reader("birthdate")).ToString("yyyy-MM-dd")
                End If
                If Not (IsDBNull(Reader("Cidade"))) Then
                    i_cidade = CStr(Reader("cidade")).ToUpper
                End If
                If Not (IsDBNull(Reader("nickbpl1"))) Then
                    i_apelido = CStr(Reader("nickbpl1")).ToUpper
                End If
                i_estado = ""
                Grava_imp()

            End While
        Catch ex As Exception
            Throw
        End Try


    End Sub
End Class
