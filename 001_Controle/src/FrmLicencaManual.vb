Imports MySql.Data.MySqlClient

Public Class FrmLicencaManual
    ''' <summary>
    ''' Holds the e_dt value from the first empresas row. It stays empty if the column is null or no
    ''' row comes back, and it is shown after the company code in TXT_EMPRESA.
    ''' </summary>
    Dim DataTrava As String = String.Empty


    Private Sub FrmLicencaManual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Empresa()
        TXT_SERIAL.Focus()
    End Sub
    ''' <summary>
    ''' LerEmp must run first, because it fills both CodigoEmp and DataTrava before they are joined
    ''' for display.
    ''' </summary>
    Private Sub Empresa()
        LerEmp()
        TXT_EMPRESA.Text = CodigoEmp + "-" + DataTrava
    End Sub
    ''' <summary>
    ''' Reads only the first row of the unfiltered query. On a query error it shows the message and
    ''' leaves CodigoEmp and DataTrava unchanged.
    ''' </summary>
    Private Sub LerEmp()
        Dim cmd As MySqlCommand = connection.CreateCommand()
        Dim Reader As MySqlDataReader = Nothing
        ' Closing before opening resets the shared connection, whatever state an earlier caller
        ' left it in.
        connection.Close()
        connection.Open()
        cmd.CommandText = Nothing
        cmd.CommandText = "Select * from empresas "
        Try
            Reader = cmd.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try
        If Reader.Read = True Then
            If Not IsDBNull(Reader.Item("codigo")) Then
                CodigoEmp = CInt(Reader.Item("codigo"))
            End If
            If Not IsDBNull(Reader.Item("e_dt")) Then
                DataTrava = Reader.Item("e_dt")
            End If
        End If
        connection.Close()
    End Sub

    Private Sub BTN_CONFIRMAR_Click(sender As Object, e As EventArgs) Handles BTN_CONFIRMAR.Click
        ' Input that is only whitespace counts as empty, because Trim returns an empty string and
        ' VB treats that as equal to Nothing.
        If Trim(TXT_SERIAL.Text) = Nothing Then
            MessageBox.Show("Favor inserir informação no campo indicado.", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SetErro.SetError(TXT_SERIAL, "Inserir informação")
            TXT_SERIAL.Focus()
            Exit Sub
        Else
            SetErro.Clear()
        End If
        Dim string_a_criptografar As String = Nothing
        Dim DT_Inicio As Date = Nothing
        Dim DT_Final As Date = Nothing
        Try
            ' The serial is Base64 text whose UTF-8 form holds two dates separated by " <> ". Bad
            ' Base64, a missing separator or an unparsable date all end in the Catch.
            Dim DecodeSERIAL() As Byte = Convert.FromBase64String(TXT_SERIAL.Text)
            string_a_criptografar = System.Text.Encoding.UTF8.GetString(DecodeSERIAL)
            DT_Inicio = Split(string_a_criptografar, " <> ")(0)
            DT_Final = Split(string_a_criptografar, " <> ")(1)
        Catch Err As Exception
            MessageBox.Show("SERIAL INCORECTA.", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SetErro.SetError(TXT_SERIAL, "Inserir informação")
            TXT_SERIAL.Text = ""
            TXT_SERIAL.Focus()
            Exit Sub
        End Try

        ' Dates are compared as yyyyMMdd strings, which sort the same way as the dates. A final
        ' date after today is treated as a clock problem. A final date on or before today with a
        ' start date before today is rejected as expired. The serial passes only when final date ≤
        ' today ≤ start date.
        If Now.ToString("yyyyMMdd") < (DT_Final.ToString("yyyyMMdd")) Then
            MessageBox.Show("Configurar a data de seu computador. e tentar de novo", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        ElseIf Now.ToString("yyyyMMdd") >= (DT_Final.ToString("yyyyMMdd")) And
            Now.ToString("yyyyMMdd") > (DT_Inicio.ToString("yyyyMMdd")) Then
            MessageBox.Show("SERIAL vencida. Contatos" & vbLf &
                            "E-mail: contato@suporte.example " & vbLf &
                            "Telefone: +55 00 0000-0000.", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' DT_Inicio becomes the new e_dt value in Base64 form. The empty Catch would leave the
        ' plain date text.
        DataTravaLocal = DT_Inicio.ToString("yyyy-MM-dd")
        Try
            Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(DataTravaLocal)
            DataTravaLocal = Convert.ToBase64String(bytes)
        Catch Err As Exception

        End Try
        Dim cmd As MySqlCommand = connection.CreateCommand()
        connection.Close()
        connection.Open()
        ' The row to update is the one whose code LerEmp read into CodigoEmp.
        cmd.CommandText = "UPDATE empresas SET e_dt=@e_dt WHERE Codigo=@codigo "
        cmd.Parameters.AddWithValue("@e_dt", DataTravaLocal)
        cmd.Parameters.AddWithValue("@codigo", CodigoEmp)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' A failed update ends the program through EndSistema and End, so the success message
            ' is never reached.
            EndSistema()
            End
        End Try
        connection.Close()
        ' Only when ConectarFTP is True is DT_Final handed on, as a full date-time string in
        ' eUlAcString, before UpdateUltimoAcLocal runs.
        If ConectarFTP = True Then
            eUlAcString = DT_Final.ToString("yyyy-MM-dd HH:mm:ss")
            UpdateUltimoAcLocal()
        End If

        ' The message reports DT_Inicio, the stored date, as the licence limit. The End after
        ' ReiniciarSistema stops this process.
        MessageBox.Show("PARABÉNS. Licença Liberada com sucesso até o dia: " & DT_Inicio.ToString("dd-MM-yyyy") & "." + vbLf &
                        "O sistema irá reiniciar.", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ReiniciarSistema()
        End

    End Sub


End Class
