' Lets the user pick a day on a calendar and makes that day's caixa the one open caixa. Load
' prepares the shared local MySQL connection. The DateSelected handler turns the date into a
' yyyy-MM-dd value, reads the matching caixa row, and stores its id and date in the form's fields.
' troca_caixa_11 then reads those fields to update the status column and closes the form. The
' chosen id is pushed into FrmMenuPrincipal.caixa_id.
Imports MySql.Data.MySqlClient
Public Class Frm_Caixa_trocar

    ''' <summary>
    ''' Shared id, first copied from FrmMenuPrincipal on load and then overwritten with the chosen
    ''' caixa's id.
    ''' </summary>
    Public Shared caixa_id As Integer
    Dim altera_caixa As Integer = 0
    Dim cx_caixas As Integer = 0, cx_id As Integer = 0
    Dim cx_data As String = String.Empty, cx_status As String = String.Empty
    Dim cx_dia As String = String.Empty, cx_mes As String = String.Empty
    Dim cx_ano As String = String.Empty
    Dim Nome_tela As String = String.Empty
    Dim caixa_atual_id As Integer = 0

    Private Sub Frm_Caixa_trocar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Timers_desabilitados()
        FecharLocalConexoes()
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        caixa_id = FrmMenuPrincipal.caixa_id
    End Sub

    Private Sub Frm_Caixa_trocar_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Re-enables the menu's Timer2 on every close, including when no caixa was found and
        ' nothing changed.
        FrmMenuPrincipal.Timer2.Enabled = True
    End Sub

    Private Sub MonthCalendar1_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateSelected

        caixa_atual_id = FrmMenuPrincipal.caixa_id
        ' SelectionEnd is printed with the invariant culture as dd/MM/yyyy followed by a
        ' space and the time. "dd/MM/yyyy 00:00:00" becomes "yyyy-MM-dd" for the query.
        cx_data = MonthCalendar1.SelectionEnd.ToString("dd/MM/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
        Dim txt_split() As String = cx_data.Split(" ")
        cx_data = txt_split(0)
        Dim txt_split_n() As String = cx_data.Split("/")
        ' After the split on "/", index 0 is the day, 1 the month and 2 the year, matching the
        ' dd/MM/yyyy format.
        cx_ano = txt_split_n(2)
        cx_mes = txt_split_n(1)
        cx_dia = txt_split_n(0)
        Dim comando As MySqlCommand
        Dim reader As MySqlDataReader = Nothing

        comando = connection.CreateCommand


        connection.Close()

        connection.Open()
        altera_caixa = 0
        comando.CommandText = "Select * FROM caixa where cx_data = @cx_data"
        comando.Parameters.AddWithValue("@cx_data", cx_ano & "-" & cx_mes & "-" & cx_dia)
        reader = comando.ExecuteReader()
        ' Only the first row returned for that date is used.
        If reader.Read Then
            cx_id = CStr((reader("cx_id")))
            cx_data = (reader("cx_data"))
            cx_status = (reader("cx_status"))
            altera_caixa = 1
            ' The menu's caixa_id changes here, before the status updates have run.
            FrmMenuPrincipal.caixa_id = cx_id

        Else
            ' With no row for the date, no status changes and the form stays open for another
            ' pick.
            MsgBox("Não existe caixa aberto Caixa no este Dia: " & cx_data, MsgBoxStyle.Information)

            connection.Close()
            Exit Sub
        End If

        fr_caixa_11.Text = cx_id
        fr_datacaixa_11.Value = (cx_data)

        caixa_id = cx_id
        connection.Close()
        connection.Open()
        ' troca_caixa_11 reads the cx_id and cx_data fields set above, so it must run after a
        ' successful lookup.
        troca_caixa_11()

    End Sub

    Sub troca_caixa_11()

        Dim comando As MySqlCommand
        Dim reader As MySqlDataReader = Nothing
        comando = connection.CreateCommand
        connection.Close()
        connection.Open()
        cx_status = "F"
        connection.Close()
        connection.Open()
        ' This update has no WHERE clause, so every caixa row becomes "F". The second update then
        ' reopens only the chosen row.
        comando.CommandText = "update caixa Set cx_status = @cx_status"
        comando.Parameters.AddWithValue("@cx_status", cx_status)
        reader = comando.ExecuteReader()
        'Fecha todo os caixas para atualizar cx_status de Aberto para Fechado
        cx_status = "A" ' Atualiza o status A = Aberto
        connection.Close()
        connection.Open()
        ' The command object is reused, so the old parameters are cleared before the new ones are
        ' added.
        comando.Parameters.Clear()
        comando.CommandText = "update caixa set cx_status = @cx_status where cx_id = @cx_id"
        comando.Parameters.AddWithValue("@cx_status", cx_status)
        comando.Parameters.AddWithValue("@cx_id", cx_id)
        reader = comando.ExecuteReader()
        ' cx_status was just set to "A", so this branch always runs.
        If cx_status = "A" Then
            caixa_id = (cx_id)
            MsgBox("Caixa Aberto - Numero:" & caixa_id & " Dia: " & cx_data, MsgBoxStyle.Information)
            Text = Nome_tela
            FrmMenuPrincipal.caixa_id = cx_id ' sempre que trocar de caixa ou abrir deve atualizar.
            FrmMenuPrincipal.Timer2.Enabled = True
        End If

        connection.Close()

        ' Closing raises FormClosed, which enables Timer2 again.
        Close()

    End Sub
End Class
