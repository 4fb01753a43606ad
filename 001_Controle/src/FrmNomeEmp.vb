''' <summary>
''' Collects a company's name, email and phone in a dialog whose boxes are prefilled from FrmADMIN's
''' *_Verif fields when it loads. Enter and Esc move focus forward and back, the name box refuses
''' punctuation keystrokes, and the email is checked against a pattern when focus leaves it. OK
''' requires all three fields to be non-blank, then copies them into one of two field sets on
''' FrmADMIN, chosen by CodigoEmp_Verif, and hides the dialog.
''' </summary>
Public Class FrmNomeEmp

    ''' <summary>
    ''' Characters discarded as they are typed into the name box.
    ''' </summary>
    Private puntuacaoes() As Char = New Char() {"_"c, "¨"c, "/"c, "!"c, "~"c, "@"c, "#"c, "$"c, "%"c, "^"c, "&"c, "*"c, "("c, ")"c, "{"c, "}"c, "["c, "]"c, ","c, "."c, "\"c, "|"c, ";"c, "'"c, "+"c, "?"c, "<"c, ">"c, "'"c, "="c, "`"c, """"c, ":"c}

    Private Sub TxtNomeEmp_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MsTxtTelefoneEmp.KeyDown, TxtEmailEmp.KeyDown, TxtNomeEmp.KeyDown
        ' Detecta se a tecla ENTER foi pressionada e executa AVANÇAR
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key keeps it from reaching the control before SendKeys simulates
            ' Tab, or Shift+Tab for Esc.
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
            ' Detecta se a tecla ESC foi pressionada e executa VOLTAR
        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnOK.Click

        ' Trim turns whitespace-only text into "", which compares equal to Nothing, so blank
        ' fields fail too; checks run in order, so only the first empty field is reported and
        ' focused.
        If Trim(TxtNomeEmp.Text) = Nothing Then
            MessageBox.Show("O campo Nome e obrigatório. Favor preencha-o antes de confirmar.", "Sala Exemplo ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TxtNomeEmp.Focus()
            Exit Sub

        ElseIf Trim(TxtEmailEmp.Text) = Nothing Then
            MessageBox.Show("O campo Email e obrigatório. Favor preencha-o antes de confirmar.", "Sala Exemplo ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TxtEmailEmp.Focus()
            Exit Sub

        ElseIf Trim(MsTxtTelefoneEmp.Text) = Nothing Then
            MessageBox.Show("O campo Telefone e obrigatório. Favor preencha-o antes de confirmar.", "Sala Exemplo ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            MsTxtTelefoneEmp.Focus()
            Exit Sub
        End If

        ' A zero code sends the values to the plain fields; any other value sends them to the
        ' _Verif fields.
        If FrmADMIN.CodigoEmp_Verif = 0 Then
            FrmADMIN.NomeEmp = TxtNomeEmp.Text
            FrmADMIN.EmailEmp = TxtEmailEmp.Text
            FrmADMIN.TelefoneEmp = MsTxtTelefoneEmp.Text
        Else
            FrmADMIN.NomeEmp_Verif = TxtNomeEmp.Text
            FrmADMIN.EmailEmp_Verif = TxtEmailEmp.Text
            FrmADMIN.TelefoneEmp_Verif = MsTxtTelefoneEmp.Text
        End If

        ' Hiding rather than closing keeps this instance and its typed values.
        Me.Hide()
    End Sub

    Private Sub TxtEmailEmp_Validated(sender As Object, e As EventArgs) Handles TxtEmailEmp.Validated

        ' An empty box is skipped here, and OK then reports it as required.
        If TxtEmailEmp.Text <> Nothing Then
            Dim ExpRegular As Boolean
            ExpRegular = System.Text.RegularExpressions.Regex.IsMatch(TxtEmailEmp.Text, "^([a-zA-Z0-9_\-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([a-zA-Z0-9\-]+\.)+))([a-zA-Z]{2,}|[0-9]{1,3})(\]?)$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            If ExpRegular = False Then
                MsgBox("e-mail não é válido; Exemplo: contato@empresa.example", vbInformation, "ERRO")
                ' Clearing the box makes a later OK report the Email field as required.
                TxtEmailEmp.Text = ""
            Else
                ' E-mail Fornecido: OK!
            End If
        Else
            ' E-mail Fornecido: VAZIO!
        End If


    End Sub

    Private Sub TxtNomeEmp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtNomeEmp.KeyPress
        If puntuacaoes.Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' End stops the whole application, not just this dialog.
    ''' </summary>
    Private Sub BtnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnClose.Click
        End
    End Sub

    Private Sub FrmNomeEmp_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' CONFIGURAÇÕES DA "DICA DE FERRAMENTA"
        Dim ToolTip1 As New ToolTip
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 1000
        ToolTip1.ReshowDelay = 500
        ToolTip1.ShowAlways = True
        ToolTip1.SetToolTip(BtnOK, "Confirma informações")
        ToolTip1.SetToolTip(BtnClose, "Sair")

        TxtNomeEmp.Text = FrmADMIN.NomeEmp_Verif
        TxtEmailEmp.Text = FrmADMIN.EmailEmp_Verif

        MsTxtTelefoneEmp.Text = FrmADMIN.TelefoneEmp_Verif

    End Sub

End Class
