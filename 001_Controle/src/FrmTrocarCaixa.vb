' Lets the user choose which caixa record is the active one. On load it reads MySQL settings from
' mysql.ini, opens the connections and lists every caixa row, newest date first, in a read-only
' grid. Double-clicking a row loads that record. It then sets every caixa row's status to "F" and
' only the chosen one to "A". Finally it writes the id back to FrmMenuPrincipal and re-enables
' that form's Timer2. The current id, date and status come from FrmMenuPrincipal on load and again
' on Timer1's single tick, and every query here runs through the connection field.
Imports MySql.Data.MySqlClient
Imports System.IO

Public Class FrmTrocarCaixa
    Dim Conectar As Boolean
    Dim Conectar1 As Boolean
    Dim connection As MySqlConnection
    Dim connection1 As MySqlConnection
    ''' <summary>
    ''' Shared, so the active id can be read through the class by other code; it is updated on load,
    ''' by the timer tick and after a successful switch.
    ''' </summary>
    Public Shared caixa_id As Integer
    ''' <summary>
    ''' Reset to 0 before each double-click lookup and set to 1 only when the clicked id is found in
    ''' the caixa table.
    ''' </summary>
    Dim altera_caixa As Integer
    Dim cx_caixas As Integer
    Dim cx_id As Integer
    Dim cx_data As String
    Dim cx_status As String

    Dim cx_dia As String
    Dim cx_mes As String
    Dim cx_ano As String
    Dim Nome_tela As String

    ''' <summary>
    ''' Clears the menu item's highlight and disposes the connections numbered one to six that the
    ''' load handler opened.
    ''' </summary>
    Private Sub FrmTrocarCaixa_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        FrmMenuPrincipal.TrocarDeCaixaToolStripMenuItem1.BackColor = Color.Transparent
        connection1.Dispose()
        connection2.Dispose()
        connection3.Dispose()
        connection4.Dispose()
        connection5.Dispose()
        connection6.Dispose()
    End Sub

    Private Sub FrmTrocarCaixa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' DESABILITAR TIMERS
        Timers_desabilitados()

        Frm_espera.Show()

        Lbl_Tititulo.BackColor = FrmAccessoSist.BackColor

        Me.Text = (FrmMenuPrincipal.Text + " <> TELA  : .:.TROCAR CAIXA.:.")
        Nome_tela = Me.Text
        Me.BackColor = FrmAccessoSist.BackColor

        'Conexão 01
        Conectar = True

        Dim Caminho As String
        Dim Local As String
        Dim Banco As String

        ' The file must hold four key=value lines in this order: server, user, password, database.
        Dim SR As StreamReader = File.OpenText("mysql.ini")
        Dim StringQueLida As String

        StringQueLida = SR.ReadLine()
        ' Keeps everything after the first "=", so "host=abc" gives InStr 5 and the value "abc". A
        ' line without "=" gives InStr 0, so Mid starts at 1 and the whole line is kept.
        Caminho = Mid(StringQueLida, InStr(1, StringQueLida, "=") + 1, Len(StringQueLida))
        Local = Caminho

        StringQueLida = SR.ReadLine()
        Caminho = Mid(StringQueLida, InStr(1, StringQueLida, "=") + 1, Len(StringQueLida))
        sUsuario = Caminho

        StringQueLida = SR.ReadLine()
        Caminho = Mid(StringQueLida, InStr(1, StringQueLida, "=") + 1, Len(StringQueLida))
        sSenha = Caminho

        StringQueLida = SR.ReadLine()
        Caminho = Mid(StringQueLida, InStr(1, StringQueLida, "=") + 1, Len(StringQueLida))
        Banco = Caminho

        ' If any of the seven opens fails, the error is shown and End terminates the whole
        ' application.
        Try
            connection = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & Banco & ";Server=" & Local & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connection.Open()
            connection1 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & Banco & ";Server=" & Local & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connection1.Open()
            connection2 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & Banco & ";Server=" & Local & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connection2.Open()
            connection3 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & Banco & ";Server=" & Local & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connection3.Open()
            connection4 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & Banco & ";Server=" & Local & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connection4.Open()
            connection5 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & Banco & ";Server=" & Local & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connection5.Open()
            connection6 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & Banco & ";Server=" & Local & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connection6.Open()
        Catch ex As Exception
            MsgBox("Erro de conexão 2:" + ex.Message())
            End
        End Try
        SR.Close()

        caixa_id = FrmMenuPrincipal.caixa_id
        cx_data = FrmMenuPrincipal.cx_data
        cx_status = FrmMenuPrincipal.cx_status

        fr_caixa_11.Text = caixa_id
        ' cx_data is a string that is implicitly converted to a date for the picker, so text that
        ' cannot be parsed as a date throws here.
        fr_datacaixa_11.Value = cx_data
        Mostrar_caixa_11()

        LoadRecord()
        Frm_espera.Close()

    End Sub

    Sub LoadRecord()
        Try
            ' Shows the number of grid rows, so it must run after Mostrar_caixa_11 has bound the
            ' data.
            txtCount.Text = DataGridView15.RowCount
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Mostrar_caixa_11()

        Dim sFileName As String = Nothing
        Try

            Dim cmdMySelect As MySqlCommand = connection.CreateCommand()
            ' Closing and reopening before each command releases any reader left open on this
            ' connection, which MySqlConnection would otherwise refuse to share with a new
            ' command.
            connection.Close()
            connection.Open()
            ' The aliases become the grid's column headers, and column 0 holds the id that the
            ' double-click handler reads.
            cmdMySelect.CommandText = "select cx_id as Caixa , cx_data as Data , cx_status as A_B from caixa order by cx_data desc"
            Dim dataTable As DataTable = New DataTable
            Try
                dataTable.Load(cmdMySelect.ExecuteReader)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            With DataGridView15
                .AutoGenerateColumns = True
                .DataSource = dataTable
            End With
            DataGridView15.ReadOnly = True
            cmdMySelect.Dispose()
            cmdMySelect = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Enter moves focus forward and Escape moves it back with Shift+Tab, and the key itself is
    ''' suppressed so the control does not act on it.
    ''' </summary>
    Private Sub Fr_caixa_11_KeyDown(sender As Object, e As KeyEventArgs) Handles fr_datacaixa_11.KeyDown, fr_caixa_11.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            System.Windows.Forms.SendKeys.Send("+{TAB}")
        End If
    End Sub

    Private Sub FechaToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub BloquearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloquearToolStripMenuItem.Click
        Frm_Bloqueo.ShowDialog()
    End Sub

    Private Sub DataGridView15_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView15.CellDoubleClick
        Try
            ' A double click on the header row gives RowIndex -1, and an empty cell fails the
            ' conversion. Either exception is swallowed and nothing changes.
            cx_id = CInt(CStr(DataGridView15.Rows(e.RowIndex).Cells(0).Value))
        Catch ex As Exception
            Exit Sub
        End Try

        Dim cmdMySelect = connection.CreateCommand
        Dim cmd0Reader As MySqlDataReader = Nothing

        ' localiza registro
        connection.Close()
        connection.Open()
        altera_caixa = 0
        cmdMySelect.CommandText = "SELECT * FROM caixa where cx_id = " + cx_id.ToString + ";"
        Try
            cmd0Reader = cmdMySelect.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try
        ' If no row matches, cx_data and cx_status keep their previous values, yet the switch
        ' below still runs for the clicked id.
        If cmd0Reader.Read() Then
            If Not IsDBNull(cmd0Reader.Item("cx_id")) Then
                cx_id = CInt(CStr(cmd0Reader.Item("cx_id")))
            End If
            If Not IsDBNull(cmd0Reader.Item("cx_data")) Then
                cx_data = cmd0Reader.Item("cx_data")
            End If
            If Not IsDBNull(cmd0Reader.Item("cx_status")) Then
                cx_status = cmd0Reader.Item("cx_status")
            End If
            altera_caixa = 1
            FrmMenuPrincipal.caixa_id = cx_id
        End If
        fr_caixa_11.Text = cx_id
        fr_datacaixa_11.Value = cx_data
        caixa_id = cx_id
        connection.Close()
        Troca_caixa_11()
    End Sub

    Private Sub Troca_caixa_11()

        Dim cmdMySelect As MySqlCommand = connection.CreateCommand()
        connection.Close()
        connection.Open()
        ' This first update has no WHERE clause, so every caixa row becomes "F". The second update
        ' then leaves only the chosen row as "A".
        cx_status = "F"
        connection.Close()
        connection.Open()
        cmdMySelect.CommandText = "update caixa set cx_status = '" + cx_status + "'"
        Dim cmd0Reader As MySqlDataReader
        Try
            cmd0Reader = cmdMySelect.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        cx_status = "A"
        connection.Close()
        connection.Open()
        cmdMySelect.CommandText = "update caixa set cx_status = '" + cx_status + "' where cx_id = " + cx_id.ToString
        Try
            cmd0Reader = cmdMySelect.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' If the second update fails, the status is forced to "F", so the confirmation and the
            ' menu sync below are skipped while every row stays closed from the first update.
            cx_status = "F"
        End Try

        If cx_status = "A" Then
            caixa_id = cx_id
            MsgBox("Caixa Aberto - Numero:" & caixa_id & " Dia: " & cx_data, MsgBoxStyle.Information)
            Me.Text = Nome_tela
            FrmMenuPrincipal.caixa_id = cx_id
            FrmMenuPrincipal.Timer2.Enabled = True
        End If
        connection.Close()

        ' Reloads the grid so the new statuses are shown.
        Mostrar_caixa_11()
    End Sub
    ''' <summary>
    ''' Runs only once: it reloads the same state as the load handler and then disables itself.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        caixa_id = FrmMenuPrincipal.caixa_id
        cx_data = FrmMenuPrincipal.cx_data
        cx_status = FrmMenuPrincipal.cx_status

        fr_caixa_11.Text = caixa_id
        fr_datacaixa_11.Value = cx_data
        Mostrar_caixa_11()

        LoadRecord()
        Timer1.Enabled = False
    End Sub

End Class
