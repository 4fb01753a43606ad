Imports MySql.Data.MySqlClient

Public Class FrmLicencaManual

    ''' <summary>
    ''' Holds the raw e_dt value from the company row. It stays empty when that column is null or no
    ''' row is read, so the company label then ends in a bare dash.
    ''' </summary>
    Dim DataTrava As String = String.Empty

    Private Sub FrmLicencaManual_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The company is loaded first so the code and lock value are already on screen before the
        ' user types a serial.
        Call Empresa()
        TXT_SERIAL.Focus()

    End Sub

    Private Sub Empresa()

        Call LerEmp()

        ' The label shows the company code, a dash, and then the stored lock value exactly as
        ' read.
        Me.TXT_EMPRESA.Text = MetodoTravaSiste.CodigoEmp & "-" & DataTrava

    End Sub

    Private Sub LerEmp()

        ' Only the first row returned from empresas is used. The shared connection is closed and
        ' reopened so it starts open whatever state earlier code left it in.
        Dim com As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        com.CommandText = Nothing
        com.CommandText = "Select * from empresas "

        Try
            reader = com.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            ' If the query fails, the method returns after the message, and CodigoEmp and
            ' DataTrava keep their previous values.
            Exit Sub
        End Try


        If reader.Read = True Then

            If Not IsDBNull(reader.Item("codigo")) Then
                ' Passing the value through CInt turns the code into plain integer text before it
                ' is stored.
                MetodoTravaSiste.CodigoEmp = CStr(CInt(reader.Item("codigo")))
            End If

            If Not IsDBNull(reader.Item("e_dt")) Then
                DataTrava = CStr(reader.Item("e_dt"))
            End If


        End If

        connection.Close()

    End Sub

    Private Sub BTN_CONFIRMAR_Click(sender As Object, e As EventArgs) Handles BTN_CONFIRMAR.Click

        ' After trimming, a blank or whitespace-only serial equals Nothing, so it is rejected
        ' here.
        If Trim(Me.TXT_SERIAL.Text) = Nothing Then

            MessageBox.Show("Favor inserir informação no campo indicado.", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.SetErro.SetError(Me.TXT_SERIAL, "Inserir informação")
            Me.TXT_SERIAL.Focus()
            Exit Sub
        Else

            Me.SetErro.Clear()
        End If


        Dim PROTEGER As String = Nothing
        Dim DataVenc As New Date
        Dim DataInicio As New Date

        Try

            ' The serial must be Base64 of UTF-8 text holding two dates separated by " <> ", with
            ' the expiry first and the start second. Bad Base64, a missing separator, or text that
            ' does not parse as a date all raise and end in the catch below.
            Dim base64EncodedBytes As Byte() = Convert.FromBase64String(TXT_SERIAL.Text)
            PROTEGER = System.Text.Encoding.UTF8.GetString(base64EncodedBytes)

            DataVenc = (Split(PROTEGER, " <> ")(0))
            DataInicio = (Split(PROTEGER, " <> ")(1))

        Catch ex As Exception
            MessageBox.Show("SERIAL INCORECTA.", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.SetErro.SetError(Me.TXT_SERIAL, "Inserir informação")
            Me.TXT_SERIAL.Text = ""
            Me.TXT_SERIAL.Focus()
            Exit Sub
        End Try

        ' The yyyyMMdd strings are fixed width with the most significant field first, so comparing
        ' them as text orders them the same way as the dates. A clock set earlier than the start
        ' date is refused.
        If Now.ToString("yyyyMMdd") < DataInicio.ToString("yyyyMMdd") Then

            MessageBox.Show("Configurar a data de seu computador. e tentar de novo", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        ElseIf Now.ToString("yyyyMMdd") >= DataInicio.ToString("yyyyMMdd") And Now.ToString("yyyyMMdd") > DataVenc.ToString("yyyyMMdd") Then
            MessageBox.Show("SERIAL vencida. Contatos" & ControlChars.Lf &
                            "E-mail: marketing@empresa.example " & ControlChars.Lf &
                            "Telefone: +55 11 5555-0100  11 9-5555-0101.", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else

            ' CONVERTE PARA 64
            MetodoTravaSiste.DataTravaLocal = DataVenc.ToString("yyyy-MM-dd")

            Try

                ' The stored lock becomes the expiry written as yyyy-MM-dd and then
                ' Base64-encoded.
                Dim plainTextBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(MetodoTravaSiste.DataTravaLocal)
                MetodoTravaSiste.DataTravaLocal = Convert.ToBase64String(plainTextBytes)


            Catch ex As Exception

            End Try

            'UPDATE DA DATA DE TRAVA NO MYSQL
            Dim com As MySqlCommand = connection.CreateCommand

            connection.Close()
            connection.Open()
            com.CommandText = "UPDATE empresas SET e_dt=@e_dt WHERE " &
                              "Codigo=@codigo "
            com.Parameters.AddWithValue("@e_dt", MetodoTravaSiste.DataTravaLocal)
            com.Parameters.AddWithValue("@codigo", MetodoTravaSiste.CodigoEmp)
            ' If this update fails, the process ends at once, so neither the server update nor the
            ' restart runs.
            Try
                com.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
                End
            End Try

            connection.Close()

            'UPDATE DO ULTIMO ACESSO NO SERVIDOR
            If MetodoConexao.ConectarFTP = True Then

                ' The server's last-access value is taken from the serial's start date rather than
                ' the current clock. It is only sent when the connection check succeeds.
                MetodoTravaSiste.eUlAcString = DataInicio.ToString("yyyy-MM-dd HH:mm:ss")
                Call MetodoTravaSiste.UpdateUltimoAcLocal()

            End If

            MessageBox.Show("PARABÉNS. Licença Liberada com sucesso até o dia: " & DataVenc.ToString("dd-MM-yyyy") & "." & ControlChars.Lf &
                            "O sistema irá reiniciar.", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Information)

            'FAZ O APLICATIVO INICIAR NOVAMENTE
            ReiniciarSistema()
            'Encerra o aplicativo
            Try
                Application.Exit()
            Catch ex As Exception
                End
            End Try
            Exit Sub
        End If

    End Sub


    Sub ReiniciarSistema()

        ' The batch file is created in the current working directory, and its only command starts
        ' Telao.exe.
        Dim arquivo As New IO.FileStream("ReiniciarSistema.bat", IO.FileMode.Create)
        Dim escrever As New IO.StreamWriter(arquivo)

        escrever.WriteLine("Start Telao.exe")
        escrever.Close()

        ' The batch file is launched before exiting, so a new instance comes up after this one
        ' closes.
        Process.Start("ReiniciarSistema.bat")
        'Encerra o aplicativo

        Try
            Application.Exit()
        Catch ex As Exception
            End
        End Try

    End Sub

End Class
