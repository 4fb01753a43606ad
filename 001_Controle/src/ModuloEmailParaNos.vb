Imports System.IO

Module ModuloEmailParaNos
    Public CorpoDoMail1 As String = String.Empty
    Dim CdmSendEmail As String = String.Empty
    Dim EmailEnviado As String = String.Empty

    ''' <summary>
    ''' Builds a notice from CodigoEmp_Verif and the address typed in frmNomeEmp, then launches the
    ''' external sendemail program with it. The text is written to CorpoDoMail, not CorpoDoMail1.
    ''' </summary>
    Public Sub EmailAviso()
        Dim streamReader As StreamReader = Nothing
        Dim line As String = Nothing
        EmailEnviado = frmNomeEmp.TxtEmailEmp.Text

        CorpoDoMail = "AVISO IMPORTANTE: A empresa com código " & CodigoEmp_Verif & " Tentou reinstalar o sistema." & EmailEnviado

        ' Double quotes in the body become single quotes, so the text stays inside the quoted -m
        ' argument.
        CdmSendEmail = "##0##-l log201912.txt -q -f comercial@empresa.example -t comercial@empresa.example -s mail.empresa.example:587 -ssl ssl -xu comercial@empresa.example -xp SENHA_SMTP -u AVISO IMPORTANTE do sistema Poker Clube -m  """ + CorpoDoMail.Replace("""", "'") + """"
        Dim Software As String = "sendemail "
        Dim resp As Integer = 0

        Try
            Dim Comand As String = Software + CdmSendEmail
            ' With Wait set to False, Shell returns at once. Only a failure to launch reaches the
            ' Catch; the outcome of the mail itself is never checked.
            resp = Shell(Software + CdmSendEmail, AppWinStyle.MinimizedFocus, False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
