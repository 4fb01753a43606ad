Imports System.IO
Module ModuloSENDEMAIL

    ''' <summary>
    ''' Set by SendEmail and public, so other code can read the last message text.
    ''' </summary>
    Public CorpoDoMail As String = String.Empty
    Private CdmSendEmail As String = String.Empty
    Private EmailEnviado As String = String.Empty
    Public Sub SendEmail()

        Dim strm As StreamReader = Nothing
        Dim line As String = Nothing
        EmailEnviado = FrmNomeEmp.TxtEmailEmp.Text
        CorpoDoMail = "AVISO IMPORTANTE: A empresa " & FrmNomeEmp.TxtNomeEmp.Text & " Fone:" & FrmNomeEmp.MsTxtTelefoneEmp.Text & " Email:." & FrmNomeEmp.TxtEmailEmp.Text
        ' Double quotes are removed from the body so it stays one quoted argument after -m on the
        ' command line.
        CdmSendEmail = "##0##-l log201912.txt -q -f comercial@vendor.example -t comercial@vendor.example " & "-s mail.vendor.example:587 -ssl ssl -xu comercial@vendor.example -xp <SMTP_PASSWORD> " & "-u BAIXA de sistema Poker Clube -m " & " " & """" & CorpoDoMail.Replace("""", "") & """"
        Dim CommandName As String = "sendemail "
        Dim ErrorNum As Integer = 0

        Try
            Dim STR1 As String = CommandName & CdmSendEmail
            ' Shell starts the program minimized and returns its process ID without waiting, so
            ' ErrorNum holds no send result.
            ErrorNum = Shell(CommandName & CdmSendEmail, AppWinStyle.MinimizedFocus)
        Catch ex As Exception
            ' Only a failure to start the program is reported here.
            MsgBox(ex.Message)
        End Try

    End Sub

End Module
