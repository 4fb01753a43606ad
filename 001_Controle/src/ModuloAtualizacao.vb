Imports System.IO
''' <summary>
''' Checks an FTP folder for a newer program version and hands installation off to external
''' processes. Atualizacao downloads NumVersao.txt and compares the number after "=" on its first
''' line with FrmAccessoSist.versao_actual. If the user accepts, it launches atualiza.exe and the
''' process ends. NotifiConConfirma reads the already-downloaded NumVersao.txt, downloads the
''' numbered archive itself, and writes a batch file that extracts it, restarts the program and
''' deletes the archive. The module fields carry settings between calls, so NotifiConConfirma only
''' has a host and credentials after Atualizacao has set them in the same process.
''' </summary>
Module ModuloAtualizacao
    ''' <summary>
    ''' Opened and closed inside each method; it never stays open between calls.
    ''' </summary>
    Dim arqINI As StreamReader = Nothing
    ''' <summary>
    ''' localFile and remoteFile are reused: they first name the version file, then the archive, and
    ''' abre_programa passes whatever values were set last.
    ''' </summary>
    Dim localFile As String = String.Empty
    Dim remoteFile As String = String.Empty
    Dim host As String = String.Empty
    Dim username As String = String.Empty
    Dim password As String = String.Empty
    Dim descompactar As String = String.Empty
    Dim exe As String = String.Empty
    Dim Desde As String = String.Empty
    Dim Ate As String = String.Empty
    Public Sub Atualizacao()
        '
        '----------------------abri tela de erpec-----------------------------------------
        Frm_espera.Show()
        Frm_espera.Refresh()
        Dim sLine As String = Nothing
        Dim NumAtualizado As Integer 'var que recebera o num versao do arquivo NUV versao.txt
        '--------------------Seta Caminho origm e destino do arq------------------------------
        localFile = Environment.CurrentDirectory  'Pega caminho da pasta do programa
        localFile = localFile + "\" + "NumVersao.txt"
        remoteFile = "NumVersao.txt"
        host = "ftp://servidor.example/atualizacao/NovaVersaoControleClube/"
        username = "usuario_ftp"
        password = "SENHA_FTP"
        ' Create FTP Request.
        Dim ftpRequest As System.Net.FtpWebRequest = Net.FtpWebRequest.Create(host + remoteFile)
        ftpRequest.Credentials = New System.Net.NetworkCredential(username, password)
        ftpRequest.KeepAlive = False
        ftpRequest.UseBinary = True
        ftpRequest.Method = Net.WebRequestMethods.Ftp.DownloadFile
        ' '------Download File------------------------------------------

        '-----------baixar o arquinho de atualização

        Try
            Using ftpResponse As Net.FtpWebResponse = ftpRequest.GetResponse()

                Using responseStream As Stream = ftpResponse.GetResponseStream()
                    Using fileStream As FileStream = New FileStream(localFile, FileMode.Create)
                        ' Copies in 2048-byte chunks until Read returns 0 at end of stream; the
                        ' final pass writes zero bytes. Refresh only repaints the bar and never
                        ' sets its value.
                        Dim buffer(2047) As Byte
                        Dim read As Integer = 0
                        Do
                            read = responseStream.Read(buffer, 0, buffer.Length)
                            fileStream.Write(buffer, 0, read)
                            FrmAccessoSist.ProgressBarAtualizacao.Refresh()
                        Loop While Not read = 0
                        responseStream.Close()
                        fileStream.Flush()
                        fileStream.Close()
                    End Using
                    responseStream.Close()
                End Using
                ftpResponse.Close()
            End Using
        Catch ex As Exception
            Frm_espera.Close()
            Exit Sub
        End Try
        '------------------------------------------------------------------
        sLine = Nothing
        NumAtualizado = 0
        arqINI = File.OpenText("NumVersao.txt")

        sLine = arqINI.ReadLine() 'Lê toda a primeira linha Ate 'PORT'
        arqINI.Close()
        ' Example: "VERSAO=12" has "=" at position 7, so Mid starts at 8 and yields 12. Without
        ' "=", InStr gives 0 and the whole line is parsed. An empty or non-numeric line makes CInt
        ' throw, and nothing in this method catches it.
        NumAtualizado = CInt(Mid(sLine, InStr(1, sLine, "=") + 1, Len(sLine)))
        ' Only a strictly greater number counts as newer; an equal or lower one returns at once.
        If NumAtualizado > FrmAccessoSist.versao_actual Then

            Frm_espera.Close()
            FrmAccessoSist.ProgressBarAtualizacao.Visible = True
            Dim msg As String = "Existe uma nova versão disponivél. Deseja atualizar?"
            Dim style As MsgBoxStyle = MsgBoxStyle.YesNo + MsgBoxStyle.Question
            Dim title As String = "EconomiC Poker Clube"
            Dim response As MsgBoxResult = MsgBox(msg, style, title)

            ' Declining leaves the user with a balloon shown for 5000 ms that invites a click to
            ' update later, and the progress bar is hidden again.
            If response = MsgBoxResult.No Then
                FrmAccessoSist.NotifyIcon1.BalloonTipTitle = "EconomiC Poker Clube"
                FrmAccessoSist.NotifyIcon1.BalloonTipText = "Há uma nova versão do EconomiC Poker Clube disponível. Cliqua aqui para atualizar o sistema."
                FrmAccessoSist.NotifyIcon1.ShowBalloonTip(5000)
                FrmAccessoSist.ProgressBarAtualizacao.Visible = False
                Exit Sub
            End If

        Else
            Exit Sub
        End If

        arqINI.Close()

        '-----------Download File------------------------------------------
        Frm_espera.Show()
        Frm_espera.Refresh()

        ' For version 12, this gives "versao12.rar" remotely and "<current
        ' directory>\versao12.rar" locally.
        remoteFile = "versao" + CStr(NumAtualizado) + ".rar"
        localFile = Environment.CurrentDirectory  'Pega caminho da pasta do programa
        localFile = localFile + "\" + "versao" + CStr(NumAtualizado) + ".rar"

        '--------Chamar programa ATUALIZADOR.EXE -----------------------------
        abre_programa()
        End

    End Sub

    ''' <summary>
    ''' Passes both file names to atualiza.exe as one argument joined by "#", then End stops the
    ''' application immediately.
    ''' </summary>
    Public Sub abre_programa()
        Dim arq As New Process
        arq.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        System.Diagnostics.Process.Start("atualiza.exe", remoteFile & "#" & localFile)
        End
    End Sub

    ''' <summary>
    ''' Writes a one-line batch file that starts the executable, runs it, and ends this process.
    ''' FileMode.Create overwrites any earlier copy of the batch file.
    ''' </summary>
    Public Sub ReiniciarSistema()
        '---------Atualiza Baixando o .EXE -----------------------------
        Dim arq As New FileStream("ReiniciarSistema.bat", FileMode.Create)
        Dim Sw As New StreamWriter(arq)
        ' Gravando no arquivo
        Sw.WriteLine("Start " & "EconomiCPokerClube" & ".exe")
        Sw.Close()

        System.Diagnostics.Process.Start("ReiniciarSistema.bat")
        End

    End Sub

    ''' <summary>
    ''' Relies on NumVersao.txt left by an earlier Atualizacao run. The outer Try reports any
    ''' failure not handled inside, including a missing file or an empty host.
    ''' </summary>
    Public Sub NotifiConConfirma()

        Try

            Dim sLine As String = Nothing
            Dim NumAtualizado As Integer = 0 'var que recebera o num versao do arquivo NUV versao.txt

            arqINI = File.OpenText("NumVersao.txt")

            sLine = arqINI.ReadLine() 'Lê toda a primeira linha Ate 'PORT'
            arqINI.Close()
            NumAtualizado = CInt(Mid(sLine, InStr(1, sLine, "=") + 1, Len(sLine)))
            ' If the number is not greater, no prompt appears and execution continues to download
            ' the archive for that number.
            If NumAtualizado > FrmAccessoSist.versao_actual Then

                Frm_espera.Close()
                FrmAccessoSist.ProgressBarAtualizacao.Visible = True
                Dim msg As String = "Existe uma nova versão disponivél. Deseja atualizar?"
                Dim style As MsgBoxStyle = MsgBoxStyle.YesNo + MsgBoxStyle.Question
                Dim title As String = "EconomiC Poker Clube"
                Dim response As MsgBoxResult = MsgBox(msg, style, title)

                If response = MsgBoxResult.No Then
                    FrmAccessoSist.NotifyIcon1.BalloonTipTitle = "EconomiC Poker Clube"
                    FrmAccessoSist.NotifyIcon1.BalloonTipText = "Há uma nova versão do EconomiC Poker Clube disponível. Cliqua aqui para atualizar o sistema."
                    FrmAccessoSist.NotifyIcon1.ShowBalloonTip(5000)
                    FrmAccessoSist.ProgressBarAtualizacao.Visible = False
                    Exit Sub
                End If


            End If

            arqINI.Close()

            '-----------Download File------------------------------------------
            Frm_espera.Show()
            Frm_espera.Refresh()

            remoteFile = "versao" + CStr(NumAtualizado) + ".rar"
            localFile = Environment.CurrentDirectory  'Pega caminho da pasta do programa
            localFile = localFile + "\" + "versao" + CStr(NumAtualizado) + ".rar"

            ' Create FTP Request.
            Dim ftpRequest2 As System.Net.FtpWebRequest = Net.FtpWebRequest.Create(host + remoteFile)
            ftpRequest2.Credentials = New System.Net.NetworkCredential(username, password)
            ftpRequest2.KeepAlive = False
            ftpRequest2.UseBinary = True
            ftpRequest2.Method = Net.WebRequestMethods.Ftp.DownloadFile

            Try
                Using ftpResponse As Net.FtpWebResponse = ftpRequest2.GetResponse()

                    Using responseStream As Stream = ftpResponse.GetResponseStream()
                        Using fileStream As FileStream = New FileStream(localFile, FileMode.Create)
                            Dim buffer(2047) As Byte
                            Dim read As Integer = 0

                            Do
                                read = responseStream.Read(buffer, 0, buffer.Length)
                                fileStream.Write(buffer, 0, read)
                                FrmAccessoSist.ProgressBarAtualizacao.Refresh()

                            Loop While Not read = 0

                            responseStream.Close()
                            fileStream.Flush()
                            fileStream.Close()
                        End Using

                        responseStream.Close()
                    End Using

                    ftpResponse.Close()

                End Using
            Catch ex As Exception
                Frm_espera.Close()
                MsgBox("Não foi possível baixar a atualização.", MsgBoxStyle.Exclamation, "EconomiC Poker Clube")
                Exit Sub
            End Try

            '---------Atualiza Baixando o .EXE -----------------------------
            Dim arq As New FileStream("Atualizar.bat", FileMode.Create)
            Dim Sw As New StreamWriter(arq)
            descompactar = "WinRAR.exe x -y " & "versao" & NumAtualizado & ".rar """ & Environment.CurrentDirectory & """"
            ' Gravando no arquivo
            Sw.WriteLine(descompactar)
            Sw.WriteLine("Start " & "EconomiCPokerClube" & ".exe")
            Sw.WriteLine("del " & "versao" & NumAtualizado & ".rar")
            Sw.Close()
            FrmAccessoSist.ProgressBarAtualizacao.Visible = False
            System.Diagnostics.Process.Start("Atualizar.bat")
            EndSistema()


        Catch ex As Exception
            Frm_espera.Close()
            MsgBox("Não foi possível concluir a atualização: " & ex.Message, MsgBoxStyle.Exclamation, "EconomiC Poker Clube")
        End Try


    End Sub


End Module
