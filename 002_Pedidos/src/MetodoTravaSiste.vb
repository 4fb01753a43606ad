Imports MySql.Data.MySqlClient
Module MetodoTravaSiste
    ''' <summary>
    ''' CodigoEmpNuvem uses "0" to mean that no cloud company code is known. LerInfEmpNuvem fills it
    ''' from CodigoEmpLocal while it is "0", and sets it back to "0" after each cloud query.
    ''' </summary>
    Public CodigoEmpNuvem As String = "0"
    ''' <summary>
    ''' DataTravaNuvem, UltimoAccesoNuvem and NºCpuNuvem come from the sql_datatrava,
    ''' sql_dataultiaces and sql_cpu columns of the cloud row. LerInfEmpNuvem clears them to Nothing
    ''' before each read, so a missing row or a NULL column leaves them Nothing.
    ''' </summary>
    Public DataTravaNuvem As String = String.Empty
    Public UltimoAccesoNuvem As String = String.Empty
    Public NºCpuNuvem As String = String.Empty

    ''' <summary>
    ''' CodigoEmpLocal starts as the third line of ServDef.ini and is then replaced by the codigo of
    ''' the matching local empresas row. A value of "0" makes AnalizarLicencaEmpresaFTP fall back to
    ''' reading EcPC.ini.
    ''' </summary>
    Public CodigoEmpLocal As String = "0"
    Public NomeFatasia As String = String.Empty
    Public DataTravaLocal As String = String.Empty
    Public UltimoAccesoLocal As String = String.Empty
    Public NºCpuLocal As String = String.Empty

    ''' <summary>
    ''' Estodo_Pagamento is set to "S" just before each use and is written literally into the UPDATE
    ''' text of UpdateEstadoFTP and UpdateEstadoLocal.
    ''' </summary>
    Private Estodo_Pagamento As String = "S"
    ''' <summary>
    ''' CodigoExisteLocal and CodigoExisteNuvem hold 0 when a company row was found and 1 when the
    ''' lookup failed or the controls were locked. AutentificacaoValidacao combines the two flags to
    ''' choose between locking at once and running the full license check.
    ''' </summary>
    Public CodigoExisteLocal As Integer = 0
    Public CodigoExisteNuvem As Integer = 0

    ''' <summary>
    ''' CPUCompudator is taken from NºCpuNuvem, from NºCpuLocal or from the first line of EcPC.ini.
    ''' AnalizarLicencaEmpresaLocal uses it as the e_ci key to find the local row.
    ''' </summary>
    Public CPUCompudator As String = String.Empty
    Public NomeComputador As String = String.Empty
    ''' <summary>
    ''' CodigoEmp is the WHERE key for every UPDATE in this module. It is overwritten by LerEmp, by
    ''' EcPC.ini and by whichever verified row was read last, so the row that gets updated depends
    ''' on which of these ran most recently.
    ''' </summary>
    Public CodigoEmp As String = "0"
    Public NomeEmp As String = String.Empty
    Public EmailEmp As String = String.Empty
    Public TelefoneEmp As String = String.Empty
    Public ProprietarioEmp As String = String.Empty
    Public UltimoAcceso As String = String.Empty
    Public DataCreacao As String = String.Empty
    Public DataTrava As String = String.Empty

    ''' <summary>
    ''' CodigoEmp_Verif is an Integer; the "0" initializer converts to 0, and assigning Nothing also
    ''' gives 0. A positive value is required before the expiry branches write the blocked state.
    ''' </summary>
    Public CodigoEmp_Verif As Integer = "0"
    Public NomeEmp_Verif As String = String.Empty
    Public EmailEmp_Verif As String = String.Empty
    Public TelefoneEmp_Verif As String = String.Empty
    ''' <summary>
    ''' DataTrava_Verif and DataUltiAces_Verif hold the lock date and the last-access date as text.
    ''' They are compared with &lt; and &gt; as strings, so yyyy-MM-dd text orders by year first,
    ''' then month, then day.
    ''' </summary>
    Private DataTrava_Verif As String = String.Empty
    Private DataUltiAces_Verif As String = String.Empty
    Private DataCreacao_verif As String = String.Empty
    ''' <summary>
    ''' DataUltiAces_VerifLocal holds the local last access normalised to yyyy-MM-dd. It is
    ''' Base64-encoded for a moment when it is pushed to the cloud table.
    ''' </summary>
    Private DataUltiAces_VerifLocal As String = String.Empty
    ''' <summary>
    ''' LocalLimpo becomes 1 when the local SELECT throws, which skips reading the local last-access
    ''' date.
    ''' </summary>
    Private LocalLimpo As Integer = 0

    ''' <summary>
    ''' eUlAc is filled by LerEmp. If there is no row or the column is NULL it keeps the default
    ''' Date value, which formats earlier than today, so TravaControles then stamps a new access
    ''' time.
    ''' </summary>
    Private eUlAc As Date
    ''' <summary>
    ''' eUlAcString holds the timestamp text that UpdateUltimoAcLocal writes. An empty string is
    ''' sent when it is Nothing.
    ''' </summary>
    Public eUlAcString As String = String.Empty



    ''' <summary>
    ''' AutentificacaoValidacao is the entry point. It shows the wait form, clears the license
    ''' label, opens any connection not yet marked as connected, and reads the local row and then
    ''' the cloud row. If both rows are missing, or only the cloud row is missing while ConectarFTP
    ''' is True, it locks the controls directly; every other case goes to AnalizarLicencaEmpresaFTP.
    ''' </summary>
    Public Sub AutentificacaoValidacao()
        Frm_espera.Show()
        Frm_espera.Refresh()
        FormTrava.LblValidacaoLicenca.Text = Nothing
        If ConectarLocal = False Then MysqlLocalConexao()
        If ConectarFTP = False Then FTPConexõesMysql()
        LerInfEmpLocal()
        ' The cloud row is only read when ConectarLocal is True. Otherwise the cloud is marked as
        ' missing, which with a missing local row leads straight to TravaControles.
        If ConectarLocal = True Then
            LerInfEmpNuvem()
        Else
            CodigoExisteNuvem = 1
        End If

        If CodigoExisteLocal = 1 And CodigoExisteNuvem = 1 Then
            TravaControles()
        ElseIf CodigoExisteLocal = 0 And CodigoExisteNuvem = 1 And ConectarFTP = True Then
            TravaControles()
        Else
            AnalizarLicencaEmpresaFTP()
        End If
    End Sub

    ''' <summary>
    ''' LerEmp reads the first row of empresas that connection5 returns, with no WHERE clause. It
    ''' sets CodigoEmp and eUlAc from that row, and a failed query leaves both unchanged.
    ''' TravaControles relies on it to decide whether to stamp a new access time.
    ''' </summary>
    Private Sub LerEmp()
        Dim comand As MySqlCommand = connection5.CreateCommand
        Dim read As MySqlDataReader = Nothing
        connection5.Close()
        connection5.Open()
        comand.CommandText = Nothing
        comand.CommandText = "Select * from empresas "
        Try
            read = comand.ExecuteReader()
        Catch myerror As Exception
            Exit Sub
        End Try
        If read.Read Then
            If IsDBNull(read("codigo")) = False Then
                CodigoEmp = CInt(read("codigo"))
            End If
            If IsDBNull(read("e_ultimo_acceso")) = False Then
                ' The value goes through CStr and then CDate, so it is parsed with the current
                ' culture's date rules.
                eUlAc = CDate(CStr(read("e_ultimo_acceso")))
            End If
        End If
        connection5.Close()
    End Sub

    ''' <summary>
    ''' LerInfEmpLocal opens ServDef.ini from the current working directory. If it cannot be opened,
    ''' the local row is marked missing and the method returns. Otherwise it skips two lines, takes
    ''' the third as the company code, looks up that code in empresas and copies the name, lock
    ''' date, CPU value and normalised last access into the module fields.
    ''' </summary>
    Public Sub LerInfEmpLocal()
        Dim file As System.IO.StreamReader = Nothing
        Dim str As String = Nothing
        Try
            file = System.IO.File.OpenText("ServDef.ini")
        Catch excpt As Exception
            CodigoExisteLocal = 1
            Exit Sub
        End Try
        str = file.ReadLine
        str = file.ReadLine
        CodigoEmpLocal = file.ReadLine
        file.Close()
        Dim comand As MySqlCommand = connection.CreateCommand
        Dim read As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        comand.CommandText = ("")
        comand.CommandText = "SELECT * FROM empresas where codigo=@codigo"
        comand.Parameters.AddWithValue("@codigo", CodigoEmpLocal)
        Try
            read = comand.ExecuteReader()
        Catch myerror As Exception
            MessageBox.Show(myerror.Message, "EconomiC Poker", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' The reset runs after the code has been bound as a parameter. It ensures that a missing
        ' row does not leave values from an earlier call in the fields.
        CodigoEmpLocal = "0"
        UltimoAccesoLocal = Nothing
        DataTravaLocal = Nothing
        NºCpuLocal = Nothing
        CodigoExisteLocal = 0

        Dim DiaLc As String = Nothing
        Dim mêsLc As String = Nothing
        Dim AnoLc As String = Nothing

        If read.Read Then   '#####  Verificar Se Pc Esta Autorizado  ######
            If IsDBNull(read("codigo")) = False Then
                CodigoEmpLocal = CInt(read("codigo"))
            End If
            If IsDBNull(read("e_nome")) = False Then
                NomeFatasia = read("e_nome")
            End If
            Try
                If IsDBNull(read("e_ultimo_acceso")) = False Then
                    UltimoAccesoLocal = read("e_ultimo_acceso")
                    ' The date is reformatted to yyyy-MM-dd so it can be compared as a string; for
                    ' example, day 7 of month 3 becomes "03" and "07" joined after the year. If
                    ' the date cannot be parsed, the exception is swallowed and UltimoAccesoLocal
                    ' keeps the raw column text.
                    DiaLc = Format(Convert.ToDateTime(UltimoAccesoLocal), "dd")
                    mêsLc = Format(Convert.ToDateTime(UltimoAccesoLocal), "MM")
                    AnoLc = Format(Convert.ToDateTime(UltimoAccesoLocal), "yyyy")
                    UltimoAccesoLocal = AnoLc + "-" + mêsLc + "-" + DiaLc
                End If
            Catch msg As Exception
            End Try


            If IsDBNull(read("e_dt")) = False Then
                DataTravaLocal = read("e_dt")
            End If
            If IsDBNull(read("e_ci")) = False Then
                NºCpuLocal = read("e_ci")
            End If
        Else
            ' No matching row sets the flag to 1, which AutentificacaoValidacao reads as the local
            ' company being absent.
            CodigoExisteLocal = 1
        End If
        connection.Close()
    End Sub

    ''' <summary>
    ''' LerInfEmpNuvem tries once to connect and returns silently if ConectarFTP is still False. It
    ''' then aligns the local and cloud codes, reads the cloud client row and copies its lock date
    ''' and CPU value into the local empresas row. That copy makes DataTravaLocal usable later when
    ''' the cloud cannot be reached.
    ''' </summary>
    Public Sub LerInfEmpNuvem()
        If ConectarFTP = False Then FTPConexõesMysql()
        If ConectarFTP = False Then Exit Sub
        Dim Comand As MySqlCommand
        Dim Read As MySqlDataReader = Nothing
        Comand = connectionFTP.CreateCommand
        connectionFTP.Close()
        connectionFTP.Open()
        If CodigoEmpNuvem = "0" Then
            CodigoEmpNuvem = CodigoEmpLocal
        ElseIf CodigoEmpLocal = "0" Then
            CodigoEmpLocal = CodigoEmpNuvem
        End If
        Comand.CommandText = Nothing
        ' Only the table name is concatenated into the SQL text; the code value is passed as a
        ' parameter.
        Comand.CommandText = "SELECT * FROM " & TabelaCliente & " WHERE sql_codcli=@codigo "
        Comand.Parameters.AddWithValue("@codigo", CodigoEmpLocal)
        Try
            Read = Comand.ExecuteReader()
        Catch myerror As Exception
            MessageBox.Show(myerror.Message, "EconomiC Poker", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        CodigoEmpNuvem = "0"
        UltimoAccesoNuvem = Nothing
        DataTravaNuvem = Nothing
        NºCpuNuvem = Nothing
        CodigoExisteNuvem = 0
        If Read.Read Then
            If IsDBNull(Read("sql_dataultiaces")) = False Then
                UltimoAccesoNuvem = Read("sql_dataultiaces")
            End If
            If IsDBNull(Read("sql_datatrava")) = False Then
                DataTravaNuvem = Read("sql_datatrava")
            End If
            If IsDBNull(Read("sql_cpu")) = False Then
                NºCpuNuvem = Read("sql_cpu")
            End If
        Else
            ' A missing cloud row sets the flag and returns before the local row is touched.
            CodigoExisteNuvem = 1
            Exit Sub
        End If
        connectionFTP.Close()
        ' LerAqrINI gates both the reconnect attempt and the whole local update; when it is False,
        ' only the cloud fields are refreshed.
        If ConectarLocal = False And LerAqrINI = True Then
            MysqlLocalConexao()
        End If
        If LerAqrINI = False Then Exit Sub
        Dim comandLocal As MySqlCommand = connection.CreateCommand
        Dim readLocal As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        comandLocal.CommandText = Nothing
        ' The local e_dt and e_ci columns are overwritten with the cloud values. If(x,
        ' String.Empty) turns Nothing into an empty string, so a NULL sql_datatrava clears e_dt.
        comandLocal.CommandText = "Update empresas SET e_dt=@dt,e_ci=@ci WHERE codigo=@codigo "
        comandLocal.Parameters.AddWithValue("@dt", If(DataTravaNuvem, String.Empty))
        comandLocal.Parameters.AddWithValue("@ci", If(NºCpuNuvem, String.Empty))
        comandLocal.Parameters.AddWithValue("@codigo", CodigoEmpLocal)
        Try
            comandLocal.ExecuteNonQuery()
        Catch myerror As Exception
            MessageBox.Show(myerror.Message, "EconomiC Poker", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        connection.Close()
        ' DataTravaLocal is mirrored from the cloud value because the offline branch of
        ' AnalizarLicencaEmpresaFTP decodes it as the lock date.
        DataTravaLocal = DataTravaNuvem
    End Sub

    ''' <summary>
    ''' AnalizarLicencaEmpresaFTP decides whether the license is still valid. Without a local code
    ''' it first reads the CPU value and company code from EcPC.ini in the Personal folder, and
    ''' returns if that file is missing. With the local connection down it delegates to
    ''' AnalizarLicencaEmpresaLocal. Otherwise it reads the local last access and the cloud row,
    ''' decodes the stored dates, pushes a newer local last access up to the cloud, and locks if the
    ''' dates fail the check.
    ''' </summary>
    Public Sub AnalizarLicencaEmpresaFTP()
        Dim DiaTrava_verif As String
        Dim MesTrava_Verif As String
        Dim AnoTrava_verif As String
        Dim DiaUltiAcess_verif As String
        Dim MesUltiAcess_verif As String
        Dim AnoUltiAcess_verif As String
        Dim DtHj As Date
        Dim DiaHj As String
        Dim MesHj As String
        Dim AnoHj As String
        Dim DataHoje As String
        If CodigoEmpLocal = "0" Then
            Try
                Dim file As System.IO.StreamReader = Nothing
                Dim Arquivo As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                Arquivo = Arquivo & "\EcPC.ini"
                file = System.IO.File.OpenText(Arquivo)
                CPUCompudator = file.ReadLine
                CodigoEmp = file.ReadLine
                file.Close()
            Catch excep_conect As Exception    '#####  Verificar Se Existe Em Local  ######
                Exit Sub
            End Try
        End If

        If ConectarLocal = False Then          ' Local Offline
            AnalizarLicencaEmpresaLocal()      '### VERIFICAR SE EXISTI EM LOCAL ###'
            Exit Sub
        Else
            LocalLimpo = 0
            Dim comand As MySqlCommand
            Dim read As MySqlDataReader = Nothing
            Try
                comand = connection.CreateCommand
            Catch myerror As Exception
                Exit Sub
            End Try
            connection.Close()
            connection.Open()
            comand.CommandText = Nothing
            ' CPUCompudator takes the CPU value last read from the cloud.
            CPUCompudator = NºCpuNuvem
            comand.CommandText = "SELECT * FROM empresas where codigo=@codigo"
            comand.Parameters.AddWithValue("@codigo", If(CodigoEmpLocal, String.Empty))
            Try
                read = comand.ExecuteReader()
            Catch myerror As Exception
                LocalLimpo = 1
            End Try
            If LocalLimpo = 0 Then

                DataUltiAces_VerifLocal = Nothing
                ' A missing local row ends the whole check without locking anything.
                If read.Read Then

                    Try
                        If IsDBNull(read("e_ultimo_acceso")) = False Then                             '### VERIFICAR DATA DE ULTIMO ACESSO ###'
                            DataUltiAces_VerifLocal = read("e_ultimo_acceso")

                            Dim DiaUltiAcesLocal As String = Format(Convert.ToDateTime(DataUltiAces_VerifLocal), "dd")
                            Dim MesUltiAcesLocal As String = Format(Convert.ToDateTime(DataUltiAces_VerifLocal), "MM")
                            Dim AnoUltiAcesLocal As String = Format(Convert.ToDateTime(DataUltiAces_VerifLocal), "yyyy")
                            DataUltiAces_VerifLocal = AnoUltiAcesLocal + "-" + MesUltiAcesLocal + "-" + DiaUltiAcesLocal
                        End If
                    Catch msg As Exception

                    End Try

                Else
                    Exit Sub
                End If
                connection.Close()
            End If

            If ConectarFTP = True Then
                Dim comandFTP As MySqlCommand
                Dim readFTP As MySqlDataReader = Nothing
                comandFTP = connectionFTP.CreateCommand
                connectionFTP.Close()
                connectionFTP.Open()
                comandFTP.CommandText = Nothing

                comandFTP.CommandText = "SELECT * FROM " & TabelaCliente & " where sql_codcli=@codigo"
                comandFTP.Parameters.AddWithValue("@codigo", CodigoEmpLocal)

                Try
                    readFTP = comandFTP.ExecuteReader()
                Catch myerror As Exception
                    ' A failed cloud query shows the message and the End that follows terminates
                    ' the application.
                    MsgBox(myerror.Message)
                    End
                End Try
                CodigoEmp_Verif = Nothing
                NomeEmp_Verif = Nothing
                EmailEmp_Verif = Nothing
                TelefoneEmp_Verif = Nothing
                DataTrava_Verif = Nothing
                DataUltiAces_Verif = Nothing
                DataCreacao_verif = Nothing

                If readFTP.Read Then
                    If IsDBNull(readFTP("sql_codcli")) = False Then
                        ' CodigoEmp switches to the cloud code here, and the last-access push and
                        ' the status updates then use it as their key.
                        CodigoEmp_Verif = readFTP("sql_codcli")
                        CodigoEmp = CodigoEmp_Verif
                    End If
                    If IsDBNull(readFTP("sql_razcli")) = False Then
                        NomeEmp_Verif = readFTP("sql_razcli")
                    End If
                    If IsDBNull(readFTP("sql_email")) = False Then
                        EmailEmp_Verif = readFTP("sql_email")
                    End If
                    If IsDBNull(readFTP("sql_telefone")) = False Then
                        TelefoneEmp_Verif = readFTP("sql_telefone")
                    End If
                    Try
                        If IsDBNull(readFTP("sql_datacreacao")) = False Then
                            DataCreacao_verif = readFTP("sql_datacreacao")
                        End If
                    Catch msg As Exception
                    End Try

                    If IsDBNull(readFTP("sql_datatrava")) = False Then
                        DataTrava_Verif = readFTP("sql_datatrava")
                    End If
                    If IsDBNull(readFTP("sql_dataultiaces")) = False Then
                        DataUltiAces_Verif = readFTP("sql_dataultiaces")
                    End If
                Else
                    ' A missing cloud row returns without locking, the same as a missing local
                    ' row.
                    Exit Sub
                End If
                connectionFTP.Close()
                Try
                    ' The lock and last-access dates are stored as Base64 of UTF-8 text. If
                    ' decoding fails, the exception is swallowed and the raw column value is kept,
                    ' so a plain date string still passes through.
                    Dim decod As Byte() = Convert.FromBase64String(DataTrava_Verif)
                    DataTrava_Verif = System.Text.Encoding.UTF8.GetString(decod)
                Catch msg As Exception
                End Try

                Try
                    Dim decod As Byte() = Convert.FromBase64String(DataUltiAces_Verif)
                    DataUltiAces_Verif = System.Text.Encoding.UTF8.GetString(decod)
                Catch msg As Exception
                End Try
                ' The check is a string comparison: a cloud value with "01" in the day position
                ' and a local value with "05" in the same month triggers the update. A Nothing
                ' cloud value compares as an empty string and is therefore always smaller.
                If DataUltiAces_Verif < DataUltiAces_VerifLocal Then
                    Dim comandUpd As MySqlCommand = connectionFTP.CreateCommand
                    Dim readUpd As MySqlDataReader = Nothing
                    Try
                        ' The local date is encoded to match the stored Base64 format, then
                        ' decoded back at the end of the block so that the comparisons below use
                        ' plain yyyy-MM-dd text.
                        Dim encod As Byte() = System.Text.Encoding.UTF8.GetBytes(DataUltiAces_VerifLocal)
                        DataUltiAces_VerifLocal = Convert.ToBase64String(encod)
                    Catch msg As Exception
                    End Try
                    connectionFTP.Close()
                    connectionFTP.Open()
                    ' The same command object is reused, so its parameters must be cleared first
                    ' or @codigo would be added twice.
                    comandFTP.CommandText = (Nothing)
                    comandFTP.Parameters.Clear()
                    comandFTP.CommandText = "UPDATE " & TabelaCliente & "  SET sql_dataultiaces=@ultiaces " & " WHERE sql_codcli=@codigo"
                    comandFTP.Parameters.AddWithValue("@ultiaces", If(DataUltiAces_VerifLocal, String.Empty))
                    comandFTP.Parameters.AddWithValue("@codigo", CodigoEmp)
                    Try
                        readFTP = comandFTP.ExecuteReader()
                    Catch myerror As Exception
                        MsgBox(myerror.Message)
                        End
                    End Try
                    connectionFTP.Close()
                    DataUltiAces_Verif = DataUltiAces_VerifLocal
                    Try
                        Dim decod As Byte() = Convert.FromBase64String(DataUltiAces_Verif)
                        DataUltiAces_Verif = System.Text.Encoding.UTF8.GetString(decod)
                    Catch msg As Exception
                    End Try
                End If
            Else
                ' Without the cloud connection, the lock date is decoded from DataTravaLocal,
                ' which LerInfEmpNuvem mirrors from the cloud. A decode failure marks the cloud as
                ' missing but the check continues with whatever DataTrava_Verif already holds.
                If ConectarLocal = True Then
                    Try
                        Dim decod As Byte() = Convert.FromBase64String(DataTravaLocal)
                        DataTrava_Verif = System.Text.Encoding.UTF8.GetString(decod)
                    Catch excep_conect As Exception
                        CodigoExisteNuvem = 1
                    End Try
                    Try
                        DataUltiAces_Verif = DataUltiAces_VerifLocal
                    Catch excep_conect As Exception
                        CodigoExisteLocal = 1
                    End Try
                Else
                    TravaControles()
                    CodigoExisteNuvem = 1
                    CodigoExisteLocal = 1
                    Exit Sub
                End If
            End If
            '##################################################
            '#############  VERIFICAR LICENÇA  ################                                     
            '##################################################
            '########## LER DATA TRAVA ########################
            Try
                ' Convert.ToDateTime serves as validation here: a lock date that cannot be parsed
                ' locks the controls, sets both flags and ends the check.
                FormTrava.LblValidacaoLicenca.Text = "Licença até : " & Convert.ToDateTime(DataTrava_Verif)
            Catch err As Exception
                TravaControles()
                CodigoExisteNuvem = 1
                CodigoExisteLocal = 1
                Exit Sub

            End Try
            FormTrava.LblValidacaoLicenca.Refresh()
            DiaTrava_verif = Format(Convert.ToDateTime(DataTrava_Verif), "dd")
            MesTrava_Verif = Format(Convert.ToDateTime(DataTrava_Verif), "MM")
            AnoTrava_verif = Format(Convert.ToDateTime(DataTrava_Verif), "yyyy")
            '## LER DATA DE ULTIMO ACESSO ##
            DiaUltiAcess_verif = Format(Convert.ToDateTime(DataUltiAces_Verif), "dd")
            MesUltiAcess_verif = Format(Convert.ToDateTime(DataUltiAces_Verif), "MM")
            AnoUltiAcess_verif = Format(Convert.ToDateTime(DataUltiAces_Verif), "yyyy")
            '##############################################
            '########## LER DATA DE HOJE ##################
            DtHj = Now()
            DiaHj = Format(DtHj, "dd")
            MesHj = Format(DtHj, "MM")
            AnoHj = Format(DtHj, "yyyy")
            ' Today is built in the same yyyy-MM-dd form so it can be compared as a string with
            ' the two stored dates.
            DataHoje = AnoHj + "-" + MesHj + "-" + DiaHj
            '###############################################

            If DataHoje < DataUltiAces_Verif Or DataHoje > DataTrava_Verif Or DataUltiAces_Verif > DataTrava_Verif Then
                ' Expiry applies if today is before the last access, if today is past the lock
                ' date, or if the last access is past the lock date. Today equal to the lock date
                ' is not greater, so that day is still allowed. If locking or UpdateEstadoFTP
                ' throws, the Catch runs the same steps again in the opposite order.
                If CodigoEmp_Verif > 0 Then
                    Try

                        TravaControles()
                        CodigoExisteLocal = 1
                        CodigoExisteNuvem = 1
                        UpdateEstadoFTP()
                    Catch
                        UpdateEstadoFTP()
                        TravaControles()
                        CodigoExisteLocal = 1
                        CodigoExisteNuvem = 1
                    End Try
                End If
                ' When the cloud connection is down but the local one is up, the same three
                ' comparisons lock the controls without writing any blocked state, and without the
                ' CodigoEmp_Verif guard.
                If ConectarFTP = False Then
                    If ConectarLocal = True Then
                        If DataHoje < DataUltiAces_Verif Or DataHoje > DataTrava_Verif Or DataUltiAces_Verif > DataTrava_Verif Then
                            TravaControles()
                            CodigoExisteLocal = 1
                            CodigoExisteNuvem = 1
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' AnalizarLicencaEmpresaLocal is the offline check. It finds the local empresas row whose e_ci
    ''' equals NºCpuLocal, decodes its lock date, normalises its last access, and applies the same
    ''' three date comparisons as the cloud path. On expiry it marks e_bloqueo and then locks the
    ''' controls.
    ''' </summary>
    Public Sub AnalizarLicencaEmpresaLocal()

        CPUCompudator = NºCpuLocal

        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        Dim comand As MySqlCommand = connection.CreateCommand
        Dim read As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        comand.CommandText = Nothing

        Dim DlAcH As Date
        Dim DiaAcH As String = Nothing
        Dim MesAcH As String = Nothing
        Dim AnoAcH As String = Nothing
        Dim DiaAcL As String = Nothing
        Dim MesAcL As String = Nothing
        Dim AnoAcL As String = Nothing
        Dim DataHoje As String = Nothing

        comand.CommandText = "SELECT * FROM empresas where e_ci=@ci"   '    ###  VERIFICAR SE EXISTI EM LOCAL USANTOPRODUCT KEY  ####
        comand.Parameters.AddWithValue("@ci", If(CPUCompudator, String.Empty))
        ' A failed query locks the controls and sets both flags, but execution still continues to
        ' the reader below.
        Try
            read = comand.ExecuteReader()
        Catch myerror As Exception
            TravaControles()
            CodigoExisteLocal = 1
            CodigoExisteNuvem = 1
        End Try
        CodigoEmp_Verif = Nothing
        NomeEmp_Verif = Nothing
        EmailEmp_Verif = Nothing
        TelefoneEmp_Verif = Nothing
        DataTrava_Verif = Nothing
        DataUltiAces_Verif = Nothing
        DataCreacao_verif = Nothing

        If read.Read Then '#####  VERIFICAR SE EXISTI EM LOCAL USANTOPRODUCT KEY  ######
            If IsDBNull(read("codigo")) = False Then
                CodigoEmp_Verif = read("codigo")
                CodigoEmp = CodigoEmp_Verif
            End If
            If IsDBNull(read("e_nome")) = False Then
                NomeEmp_Verif = read("e_nome")
            End If
            If IsDBNull(read("e_email")) = False Then
                EmailEmp_Verif = read("e_email")
            End If
            If IsDBNull(read("e_telefone")) = False Then
                TelefoneEmp_Verif = read("e_telefone")
            End If
            If IsDBNull(read("e_datacreacao")) = False Then
                DataCreacao_verif = read("e_datacreacao")
            End If
            If IsDBNull(read("e_dt")) = False Then
                DataTrava_Verif = read("e_dt")
            End If
            If IsDBNull(read("e_ultimo_acceso")) = False Then

                DataUltiAces_Verif = read("e_ultimo_acceso")
                ' Unlike the cloud path, this normalisation is not inside a Try, so an unparseable
                ' e_ultimo_acceso raises to the caller.
                DiaAcL = Format(Convert.ToDateTime(DataUltiAces_Verif), "dd")
                MesAcL = Format(Convert.ToDateTime(DataUltiAces_Verif), "MM")
                AnoAcL = Format(Convert.ToDateTime(DataUltiAces_Verif), "yyyy")
                DataUltiAces_Verif = AnoAcL + "-" + MesAcL + "-" + DiaAcL
            End If
        Else
            ' No row for this CPU value returns without locking or changing any flag.
            Exit Sub
        End If
        connection.Close()

        ' The lock date is Base64-decoded in the same way as the cloud path; on failure the stored
        ' text is kept.
        Try
            Dim decod As Byte() = Convert.FromBase64String(DataTrava_Verif)
            DataTrava_Verif = System.Text.Encoding.UTF8.GetString(decod)
        Catch msg As Exception
        End Try


        Try
            ' A lock date that cannot be parsed locks the controls at once and skips the date
            ' comparisons.
            FormTrava.LblValidacaoLicenca.Text = "Licença até : " & Convert.ToDateTime(DataTrava_Verif)
        Catch err As Exception
            TravaControles()
            CodigoExisteNuvem = 1
            CodigoExisteLocal = 1
            Exit Sub
        End Try

        DlAcH = Now()
        DiaAcH = Format(DlAcH, "dd")
        MesAcH = Format(DlAcH, "MM")
        AnoAcH = Format(DlAcH, "yyyy")
        DataHoje = AnoAcH + "-" + MesAcH + "-" + DiaAcH

        ' The expiry rules match the cloud check. The blocked state is written locally before the
        ' panel is shown, and only when the row had a positive codigo.
        If DataHoje < DataUltiAces_Verif Or DataHoje > DataTrava_Verif Or DataUltiAces_Verif > DataTrava_Verif Then
            If CodigoEmp_Verif > 0 Then
                UpdateEstadoLocal()
                TravaControles()
                CodigoExisteNuvem = 1
                CodigoExisteLocal = 1
            End If

        End If
    End Sub

    ''' <summary>
    ''' TravaControles brings PanelBloqueio to the front to cover the form. With a local connection
    ''' it reads the first empresas row and, if today is later than the stored last access, writes
    ''' the current timestamp. Within this module it is the only caller of UpdateUltimoAcLocal.
    ''' </summary>
    Public Sub TravaControles()

        FormTrava.PanelBloqueio.Visible = True
        FormTrava.PanelBloqueio.BringToFront()
        ' The value is cleared first so that a skipped update leaves no old timestamp behind.
        eUlAcString = Nothing
        If ConectarLocal = True Then
            LerEmp()
            ' Both sides are eight-digit yyyyMMdd strings, so their text order equals date order.
            ' A stored day earlier than today gives a smaller string and triggers the write; a
            ' second call on the same day does not.
            If Now.ToString("yyyyMMdd") > eUlAc.ToString("yyyyMMdd") Then
                eUlAcString = Now.ToString("yyyy-MM-dd HH:mm:ss")
                UpdateUltimoAcLocal()
            End If
        End If
    End Sub

    ''' <summary>
    ''' UpdateUltimoAcLocal writes eUlAcString into e_ultimo_acceso for the row of CodigoEmp. It
    ''' tries one reconnect and returns if ConectarLocal is still False. A failed statement is
    ''' ignored.
    ''' </summary>
    Public Sub UpdateUltimoAcLocal()

        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        If ConectarLocal = False Then Exit Sub

        Dim Comand As MySqlCommand = connection.CreateCommand
        Dim Read As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        Comand.CommandText = (Nothing)
        Comand.CommandText = "UPDATE empresas SET e_ultimo_acceso=@ultimo WHERE codigo=@codigo"
        Comand.Parameters.AddWithValue("@ultimo", If(eUlAcString, String.Empty))
        Comand.Parameters.AddWithValue("@codigo", CodigoEmp)
        Try
            Read = Comand.ExecuteReader()
        Catch myerror As Exception
        End Try
        connection.Close()

    End Sub

    ''' <summary>
    ''' UpdateEstadoFTP calls FTPConexõesMysql on every call and then tests ConectarLocal. When that
    ''' is False, only the local blocked flag is written. Otherwise it sets sql_status to 'S' for
    ''' CodigoEmp in the cloud table and then calls UpdateEstadoLocal. A failed statement shows its
    ''' message and ends the application.
    ''' </summary>
    Public Sub UpdateEstadoFTP()
        FTPConexõesMysql()
        If ConectarLocal = False Then
            UpdateEstadoLocal()
            Exit Sub
        End If

        Dim Comand As MySqlCommand = connectionFTP.CreateCommand
        Dim Read As MySqlDataReader = Nothing
        Estodo_Pagamento = "S"
        connectionFTP.Close()
        connectionFTP.Open()
        Comand.CommandText = (Nothing)
        ' Only the fixed "S" from the line above is spliced into the SQL text; the code is a
        ' parameter.
        Comand.CommandText = "UPDATE " & TabelaCliente & "  Set sql_status='" & Estodo_Pagamento & "'  WHERE sql_codcli=@codigo"
        Comand.Parameters.AddWithValue("@codigo", CodigoEmp)

        Try
            Read = Comand.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            End
        End Try
        connectionFTP.Close()
        UpdateEstadoLocal()
    End Sub

    ''' <summary>
    ''' UpdateEstadoLocal calls MysqlLocalConexao on every call and sets e_bloqueo to 'S' for the
    ''' row of CodigoEmp. A failed statement shows the message and the End that follows terminates
    ''' the application.
    ''' </summary>
    Public Sub UpdateEstadoLocal()
        MysqlLocalConexao()
        Dim Comand As MySqlCommand = connection.CreateCommand
        Dim Read As MySqlDataReader = Nothing
        Estodo_Pagamento = "S"
        connection.Close()
        connection.Open()
        Comand.CommandText = (Nothing)
        Comand.CommandText = "UPDATE empresas  SET e_bloqueo='" & Estodo_Pagamento & "' WHERE codigo=@codigo"
        Comand.Parameters.AddWithValue("@codigo", CodigoEmp)
        Try
            Read = Comand.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            End
        End Try
        connection.Close()
    End Sub


End Module
