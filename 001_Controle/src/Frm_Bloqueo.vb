''' <summary>
''' A lock screen that shows the current user's name in uppercase and reopens the main menu only
''' when the typed password matches the text in the main menu's password box. Pressing Enter in the
''' password box and clicking the button both run ReConnectar. On a match, the form ends as a dialog
''' with OK, so the same instance can be shown again at the next lock.
''' </summary>
Public Class Frm_Bloqueo

    Public logo_empresa As String = String.Empty
    Dim num As Integer = 0
    Private Sub FrmLock_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The background colour is taken from FrmAccessoSist's default instance, so the lock
        ' screen matches that form.
        Me.BackColor = FrmAccessoSist.BackColor
        Fr_usuario_2.Text = FrmMenuPrincipal.TxtUsuario.Text.ToUpper

    End Sub


    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        MessageBox.Show("Você não pode deixar o sistema sem tê-lo bloqueado!", "Error",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub GroupBox2_Enter(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Normal
        Fr_senha_2.Text = String.Empty
        Me.Fr_senha_2.Focus()
    End Sub

    Private Sub Fr_senha_2_KeyDown(sender As Object, e As KeyEventArgs) Handles Fr_senha_2.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            e.SuppressKeyPress = True
            ' SendWait moves focus away before the check runs, and ReConnectar then puts focus
            ' back on the password box.
            SendKeys.SendWait("{TAB}")
            ReConnectar()
        End If
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If
    End Sub

    Private Sub BtnEntrar_Click(sender As Object, e As EventArgs) Handles BtnEntrar.Click
        ReConnectar()
    End Sub
    Private Sub ReConnectar()
        Try
            Fr_senha_2.Focus()
            ' An empty or whitespace-only entry compares equal to Nothing here, so it is rejected
            ' before any comparison.
            If Trim(Fr_senha_2.Text) = Nothing Then
                MessageBox.Show("Erro de senha", "Repetir",
                  MessageBoxButtons.OK,
                  MessageBoxIcon.Error,
                  MessageBoxDefaultButton.Button1)
                Fr_senha_2.Focus()
                Exit Sub
            End If
            ' The entry is compared exactly as typed, without trimming, so leading or trailing
            ' spaces make it fail.
            If Fr_senha_2.Text = FrmMenuPrincipal.txtSenha.Text Then
                Fr_senha_2.Text = Nothing
                ' Ending the dialog rather than closing keeps this instance for the next lock (a modal form
                ' that only hides leaves the other windows disabled under Mono).
                Me.DialogResult = DialogResult.OK
                FrmMenuPrincipal.Show()
            Else
                MessageBox.Show("Erro de senha", "Repetir",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                ' Clearing the box after a failure makes each retry start empty.
                Fr_senha_2.Text = Nothing
                Fr_senha_2.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub BtnEntrar_KeyDown(sender As Object, e As KeyEventArgs) Handles BtnEntrar.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            e.SuppressKeyPress = True
            ' Enter and Escape move focus forward and back, just as they do in the password box.
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If
    End Sub
End Class
