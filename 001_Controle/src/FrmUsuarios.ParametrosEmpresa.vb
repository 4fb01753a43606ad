' Persists company-wide settings from the user form into the empresas table and mirrors each one
' into a matching field on FrmAccessoSist, so the running session sees the change without
' rereading the database. Each pair of SIM/NAO radio handlers writes 1 or 0 to one column. The
' photo-folder path is saved through GravarPastaFotosClientes, which is reached from both the
' browse button and leaving the text box. Every write uses the form's shared connection, closing
' and reopening it first so each statement starts on a freshly opened link.
Imports MySql.Data.MySqlClient
Imports System.Data.Sql
Imports System.IO
Imports System.Security

Partial Public Class FrmUsuarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler does not read the button's Checked state, so any CheckedChanged raise writes 1,
    ''' including the one raised when the button is cleared. The UPDATE has no WHERE clause, so
    ''' every row of empresas receives the value.
    ''' </summary>
    Private Sub RdbPemaneciaJogSIM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbPemaneciaJogSIM.CheckedChanged
        Dim command As MySqlCommand = connection.CreateCommand()

        connection.Close()

        connection.Open()
        command.CommandText = Nothing
        command.CommandText = "UPDATE empresas SET e_alterar_permanecia_jog=1"
        ' The session flag is set before the statement runs, so it keeps the new value even when
        ' the UPDATE fails and the message box is shown.
        FrmAccessoSist.e_alterar_permanecia_jog = 1
        Try
            command.ExecuteNonQuery()

        Catch myerror As Exception
            MsgBox(myerror.Message)


            Exit Sub
        End Try
        connection.Close()
    End Sub

    ''' <summary>
    ''' Counterpart of the SIM handler: it stores 0 in the same column and session flag, and
    ''' likewise does not check Checked.
    ''' </summary>
    Private Sub RdbPemaneciaJogNAO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbPemaneciaJogNAO.CheckedChanged
        Dim command As MySqlCommand = connection.CreateCommand()
        connection.Close()

        connection.Open()
        command.CommandText = Nothing
        command.CommandText = "UPDATE empresas SET e_alterar_permanecia_jog=0"
        FrmAccessoSist.e_alterar_permanecia_jog = 0
        Try
            command.ExecuteNonQuery()

        Catch myerror As Exception
            MsgBox(myerror.Message)

            Exit Sub
        End Try
        connection.Close()
    End Sub

    ''' <summary>
    ''' Writes 1 for the credit-limit setting. As in the other handlers, Checked is ignored and all
    ''' rows of empresas are affected.
    ''' </summary>
    Private Sub RdbLimiteCredJogSIM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbLimiteCredJogSIM.CheckedChanged
        Dim command As MySqlCommand = connection.CreateCommand()

        connection.Close()

        connection.Open()
        ' The session flag changes here, before the command is even built, so a failed UPDATE
        ' leaves the session and the table out of step.
        FrmAccessoSist.e_limite_cred = 1

        command.CommandText = Nothing
        command.CommandText = "UPDATE empresas SET e_limite_cred=1"
        Try
            command.ExecuteNonQuery()

        Catch myerror As Exception
            MsgBox(myerror.Message)

            Exit Sub
        End Try
        connection.Close()

    End Sub


    Private Sub RdbLimiteCredJogNAO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbLimiteCredJogNAO.CheckedChanged
        Dim command As MySqlCommand = connection.CreateCommand()

        connection.Close()

        connection.Open()
        FrmAccessoSist.e_limite_cred = 0

        command.CommandText = Nothing
        command.CommandText = "UPDATE empresas SET e_limite_cred=0"
        Try
            command.ExecuteNonQuery()

        Catch myerror As Exception
            MsgBox(myerror.Message)

            Exit Sub
        End Try
        connection.Close()
    End Sub


    Private Sub RdbSugesCartaoSIM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbSugesCartaoSIM.CheckedChanged
        Dim command As MySqlCommand = connection.CreateCommand()

        connection.Close()
        connection.Open()
        command.CommandText = Nothing
        command.CommandText = "UPDATE empresas SET e_sugestao_cartao_cliente=1"
        FrmAccessoSist.e_sugestao_cartao_cliente = 1
        Try
            command.ExecuteNonQuery()

        Catch myerror As Exception
            MsgBox(myerror.Message)

            Exit Sub
        End Try
        connection.Close()
    End Sub


    Private Sub RdbSugesCartaoNAO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbSugesCartaoNAO.CheckedChanged
        Dim command As MySqlCommand = connection.CreateCommand()

        connection.Close()
        connection.Open()
        command.CommandText = Nothing
        command.CommandText = "UPDATE empresas SET e_sugestao_cartao_cliente=0"
        FrmAccessoSist.e_sugestao_cartao_cliente = 0
        Try
            command.ExecuteNonQuery()

        Catch myerror As Exception
            MsgBox(myerror.Message)

            Exit Sub
        End Try
        connection.Close()
    End Sub


    ''' <summary>
    ''' Saves the text box content as the client photo folder, both in the shared PastaFotoCliente
    ''' variable and in the e_pasta_fotos_cliente column of every row.
    ''' </summary>
    Private Sub GravarPastaFotosClientes()


        Dim valor As String
        ' Comparing a string to Nothing with = treats Nothing as an empty string, so a blank or
        ' whitespace-only entry exits here and leaves the stored path unchanged.
        If Trim(TxtPastaFotosCliente.Text) = Nothing Then
            Exit Sub
        End If
        PastaFotoCliente = TxtPastaFotosCliente.Text
        valor = TxtPastaFotosCliente.Text
        Dim command As MySqlCommand = connection.CreateCommand()

        connection.Close()

        connection.Open()

        command.CommandText = Nothing
        command.CommandText = "UPDATE empresas SET e_pasta_fotos_cliente=@pasta"
        ' The path is passed as a parameter, so backslashes and quotes in folder names reach the
        ' column unaltered.
        command.Parameters.AddWithValue("@pasta", valor)
        Try
            command.ExecuteNonQuery()

        Catch myerror As Exception
            MsgBox(myerror.Message)

            Exit Sub
        End Try
        connection.Close()

    End Sub


    Private Sub BtnProcurarFotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnProcurarFotos.Click
        Dim caminho As String
        ' The dialog is only used to pick a location. The chosen file name is reduced to its
        ' folder, so C:\Fotos\cliente.jpg becomes C:\Fotos, and that folder is saved at once.
        If sfdpastafotocliente.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            caminho = sfdpastafotocliente.FileName
            Dim fileName As String = IO.Path.GetDirectoryName(caminho) 'get string of directory
            PastaFotoCliente = fileName
            TxtPastaFotosCliente.Text = fileName
            GravarPastaFotosClientes()
        End If
    End Sub


    ''' <summary>
    ''' Saving again on leave catches paths typed by hand, and the blank-text check in
    ''' GravarPastaFotosClientes skips empty entries.
    ''' </summary>
    Private Sub TxtPastaFotosCliente_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPastaFotosCliente.Leave
        GravarPastaFotosClientes()
    End Sub

    ''' <summary>
    ''' Ler_Acesso is called once the form has closed, after any settings above have been written.
    ''' </summary>
    Private Sub FrmUsuarios_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Ler_Acesso()
    End Sub

End Class
