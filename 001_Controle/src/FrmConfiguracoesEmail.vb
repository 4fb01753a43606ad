Imports System.IO
''' <summary>
''' Edits a five-line email settings file: loading fills port, server, account, password and the
''' checkbox from email.ini if present, and the edit button checks the four text fields, then
''' rewrites the file in that same line order.
''' </summary>
Public Class FrmConfiguracoesEmail

    Private Sub BtnEditar_Click(sender As Object, e As EventArgs) Handles BtnEditar.Click
        ' Trim turns an all-space entry into an empty string, which VB treats as equal to Nothing,
        ' so blank fields fail; checks stop at the first one.
        If Trim(Me.TxtPorta.Text) = Nothing Then
            MessageBox.Show("Porta é obligatorío.", "Mesa Dourada", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.TxtPorta.Focus()
            Exit Sub
        End If
        If Trim(Me.TxtServidor.Text) = Nothing Then
            MessageBox.Show("Servidor é obligatorío.", "Mesa Dourada", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.TxtServidor.Focus()
            Exit Sub
        End If
        If Trim(Me.TxtConta.Text) = Nothing Then
            MessageBox.Show("Conta é obligatorío.", "Mesa Dourada", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.TxtConta.Focus()
            Exit Sub
        End If
        If Trim(Me.TxtSenha.Text) = Nothing Then
            MessageBox.Show("Senha é obligatorío.", "Mesa Dourada", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.TxtSenha.Focus()
            Exit Sub
        End If
        ' FileMode.Create overwrites any existing file, and the name resolves against the current
        ' directory.
        Dim fs As New FileStream("email.ini", FileMode.Create)
        Dim sw As New StreamWriter(fs)
        sw.WriteLine(Me.TxtPorta.Text)
        sw.WriteLine(Me.TxtServidor.Text)
        sw.WriteLine(Me.TxtConta.Text)
        sw.WriteLine(Me.TxtSenha.Text)
        If Me.ChkTrue.Checked = True Then
            sw.WriteLine("True")
        Else
            sw.WriteLine("False")
        End If
        sw.Close()
    End Sub


    Private Sub FrmConfiguracoesEmail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If File.Exists("email.ini") Then
            Dim sr As StreamReader = File.OpenText("email.ini")
            Me.TxtPorta.Text = sr.ReadLine
            Me.TxtServidor.Text = sr.ReadLine
            Me.TxtConta.Text = sr.ReadLine
            Me.TxtSenha.Text = sr.ReadLine
            ' The fifth line, "True" or "False", is converted implicitly from String to Boolean.
            Me.ChkTrue.Checked = sr.ReadLine
            sr.Close()
        End If
    End Sub

End Class
