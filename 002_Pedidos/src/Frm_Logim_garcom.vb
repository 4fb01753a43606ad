Imports MySql.Data.MySqlClient
''' <summary>
''' The waiters' login and the program's start: connects through mysql.ini, runs the licence check,
''' reads the company name and touch setting, and lets a waiter of func_garcom in with the password.
''' </summary>
Public Class Frm_Logim_garcom

    Public Nome_empresa As String = String.Empty
    Public e_touch As Integer = 0
    ''' <summary>
    ''' Set by Frm_Transacao_garcao when it closes for lack of product groups; cleared on the next login.
    ''' </summary>
    Public SemGrupos As Boolean = False
    Private fc_id As Integer = 0
    Private fc_apelido As String = String.Empty

    ''' <summary>
    ''' Runs in a fixed order: connect, fill the waiter list, restore the last waiter from
    ''' LogGarcom.txt, then run the licence check. Only after the check passes are the company
    ''' settings read and the login controls enabled.
    ''' </summary>
    Private Sub Frm_Logim_garcom_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LblValidacaoLicenca.Text = Nothing
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        ' If the connection still could not be made, nothing below runs, so no database read is
        ' attempted.
        If ConectarLocal = False Then Exit Sub

        BuscarTodosGarcom()
        LerLogGarcom()

        ' Both flags are cleared before AutentificacaoValidacao so the checks below see only the
        ' values it sets in this run.
        CodigoExisteNuvem = 0
        CodigoExisteLocal = 0
        Call AutentificacaoValidacao()
        Frm_espera.Close()

        ' The form stays as it is when the block panel is shown or both codes were found.
        ' Otherwise the login controls and the clock timer are switched on.
        If PanelBloqueio.Visible = True Then Exit Sub
        If CodigoExisteNuvem = 1 And CodigoExisteLocal = 1 Then Exit Sub

        Ler_empresa()
        PanelBloqueio.Visible = False
        BtnEntrar.Enabled = True
        TxtSenha.Enabled = True
        CboGarcons.Enabled = True
        Timer2.Enabled = True
    End Sub

    Friend Sub Ler_empresa()
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim Leitor As MySqlDataReader = Nothing
        ' Closing first drops any reader still open on the shared connection before this command
        ' runs.
        connection.Close()
        connection.Open()
        cmd.CommandText = "SELECT * FROM empresas"
        Try
            Leitor = cmd.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try
        ' Only the first empresas row is read. A NULL column keeps the field's earlier value,
        ' which at start is an empty name or 0.
        If Leitor.Read Then
            If IsDBNull(Leitor("e_nome")) = False Then
                Nome_empresa = Leitor("e_nome")
            End If
            If IsDBNull(Leitor("e_touch")) = False Then
                e_touch = Leitor("e_touch")
            End If
        End If
        connection.Close()
    End Sub

    Private Sub BuscarTodosGarcom()
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim dt As New DataTable
        connection.Close()
        connection.Open()
        cmd.CommandText = "SELECT fc_apelido FROM func_garcom ORDER BY fc_apelido"
        Try
            dt.Load(cmd.ExecuteReader)
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try
        With CboGarcons
            .DisplayMember = "fc_apelido"
            .DataSource = dt.DefaultView
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.ListItems
            ' The text is cleared so no waiter is preselected. LerLogGarcom, called right after in
            ' Load, puts back the last one.
            .Text = vbNullString
        End With
        connection.Close()
    End Sub

    Private Sub BtnEntrar_Click(sender As Object, e As EventArgs) Handles BtnEntrar.Click
        Entrar_garcom()
    End Sub

    Public Sub Entrar_garcom()
        If Trim(CboGarcons.Text) = String.Empty Then
            MessageBox.Show("Deve digitar o garçom", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CboGarcons.Focus()
            Exit Sub
        End If
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim Leitor As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        ' The nickname is trimmed but the password is compared exactly as typed.
        cmd.CommandText = "SELECT fc_id, fc_apelido FROM func_garcom WHERE fc_apelido = @apelido AND fc_senha = @senha"
        cmd.Parameters.AddWithValue("@apelido", Trim(CboGarcons.Text))
        cmd.Parameters.AddWithValue("@senha", TxtSenha.Text)
        Try
            Leitor = cmd.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try
        ' The id and nickname are read before closing, because the reader depends on the open
        ' connection.
        If Leitor.Read Then
            fc_id = Leitor("fc_id")
            fc_apelido = Leitor("fc_apelido")
            connection.Close()
        Else
            connection.Close()
            MessageBox.Show("Erro de garçom ou senha", "Repetir", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TxtSenha.Text = String.Empty
            TxtSenha.Focus()
            Exit Sub
        End If

        GravarLogGarcom()
        ' SemGrupos is cleared before the terminal is shown, because the terminal's Load may set
        ' it again.
        SemGrupos = False
        Timer2.Enabled = False
        TxtSenha.Text = String.Empty

        ' The terminal's waiter list, with the one logged in chosen: the orders shown follow it.
        Frm_Transacao_garcao.LerTodosGarcom()
        ' The "nickname - id" text matches the items built by LerTodosGarcom.
        ' CboGarcom_SelectedIndexChanged takes the id from the part after the last '-'.
        Frm_Transacao_garcao.CboGarcom.Text = fc_apelido & " - " & fc_id
        Frm_Transacao_garcao.mo_numero_garcom = fc_id
        Me.Hide()
        Try
            Frm_Transacao_garcao.Show()
        Catch ex As ObjectDisposedException
            ' With no product groups the terminal closes itself while loading and shows this form
            ' again (SemGrupos); Mono then fails to show the closed form.
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the last waiter who logged in, as Controle keeps its last user in LogUsuario.txt.
    ''' </summary>
    Public Sub GravarLogGarcom()
        Try
            ' False overwrites the file, so it always holds two lines: "GARCOM: nickname" and
            ' "DATA: time".
            Dim arqLeitor As New System.IO.StreamWriter("LogGarcom.txt", False)
            arqLeitor.WriteLine("GARCOM: " & fc_apelido)
            arqLeitor.WriteLine("DATA: " & Now())
            arqLeitor.Close()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub

    Public Sub LerLogGarcom()
        If Not System.IO.File.Exists("LogGarcom.txt") Then Exit Sub
        Dim arqLeitor As System.IO.StreamReader = System.IO.File.OpenText("LogGarcom.txt")
        ' Only the first line is used, and the part after ": " is kept. For example, "GARCOM: Ana"
        ' gives "Ana".
        CboGarcons.Text = Split(arqLeitor.ReadLine(), ": ")(1)
        arqLeitor.Close()
        TxtSenha.Text = String.Empty
        TxtSenha.Focus()
    End Sub

    Private Sub TxtSenha_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSenha.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Entrar_garcom()
        End If
    End Sub

    ''' <summary>
    ''' This is the clock on the login screen. It is stopped on login and restarted by
    ''' BtnDesconectar_Click on the terminal.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        LblDataHora.Text = Now()
    End Sub

    ''' <summary>
    ''' End stops the whole application, not just this form.
    ''' </summary>
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        End
    End Sub

End Class
