Imports System.IO
''' <summary>
''' Backs up the MySQL database named by sCaminho to an FTP server by generating two batch files and
''' running the second. If MetodoLerLogiconINI.LerAqrINI is false, it calls LerMysqlini once; if the
''' flag is still false, it reports the missing INI and calls EndSistema. bkp_bases.bat dumps the
''' database to a .sql file, archives it as &lt;database&gt;-dd-MM-yy.rar, and runs ftp with
''' pwcone.bat as its command script. That script creates and enters a folder for the database,
''' deletes that day's archive and uploads the new one, so each day keeps one copy. Shell is called
''' with Wait False, so the method returns before the upload finishes.
''' </summary>
Module ModuloBkpFTP
    Public Sub BackupFTP()
        Dim data As String
        Dim arqBAT As Integer = 0

        If MetodoLerLogiconINI.LerAqrINI = False Then
            MetodoLerLogiconINI.LerMysqlini()

        End If
        If MetodoLerLogiconINI.LerAqrINI = False Then
            MsgBox("O arquivo Mysql.INI não foi encontrado.")
            EndSistema()

        End If


        data = Now

        'Faz o backup da pasta do programa para o servidor FTP
        Dim arq As New FileStream("pwcone.bat", FileMode.Create)
        Dim Sw As New StreamWriter(arq)
        ' Gravando no arquivo
        Sw.WriteLine("open servidor.example")
        Sw.WriteLine("usuario_ftp")
        Sw.WriteLine("SENHA_FTP")
        Sw.WriteLine("binary")


        Sw.WriteLine("cd " & "atualizacao")


        Sw.WriteLine("mk " & sCaminho & "")

        Sw.WriteLine("cd " & sCaminho)

        Sw.WriteLine("delete " & sCaminho & "-" & Now.ToString("dd-MM-yy") & ".rar")
        Sw.WriteLine("mput " & sCaminho & "-" & Now.ToString("dd-MM-yy") & "*.rar")
        Sw.WriteLine("quit")

        'Fecha a gravação
        Sw.Close()

        Dim arq2 As New FileStream("bkp_bases.bat", FileMode.Create)
        Dim Sw2 As New StreamWriter(arq2)

        Dim fileNameRar As String = sCaminho & "-" & Now.ToString("dd-MM-yy") & ".rar"
        Sw2.WriteLine("mysqldump -h""" & sNomeServ & """ -p""" & sSenha & """ -u""" & sUsuario & """ --no-autocommit -B """ & sCaminho & """ > """ & sCaminho & ".sql""")
        Sw2.WriteLine("PWinRAR a -r -df """ & fileNameRar & """ """ & sCaminho & ".sql""")
        Sw2.WriteLine("ftp -i -s:PWCONE.BAT")
        Sw2.WriteLine("del """ & fileNameRar & """")
        Sw2.WriteLine("del " & "*.sql")

        Sw2.Close()

        arqBAT = Shell("bkp_bases.Bat", AppWinStyle.MinimizedFocus, False) 'Minimiza Prompt

    End Sub

End Module
