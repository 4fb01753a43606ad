' Lets the user pick an existing tournament from a MySQL table and start creating tournaments from
' it. On load the form makes sure the shared local connection is up and closes itself if it still
' is not. It then fills the combo box with one label per tournament. The button parses the
' tournament id back out of the chosen label. It passes that id, the day count and the final date
' to CriarTorneios, which reads the latest tr_data.
Imports MySql.Data.MySqlClient

Public Class FrmCriarTorneioComParam
    Private Sub FrmCriarTorneioComParam_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not ConectarLocal Then
            MysqlLocalConexao()
        End If

        If Not ConectarLocal Then
            Me.Close()
            Exit Sub
        End If

        Busca_todos_torneio()
    End Sub
    Public Sub Busca_todos_torneio()
        Dim sql As String = Nothing
        Dim Ds As New DataTable
        Try
            Dim cmd As MySqlCommand = connection.CreateCommand
            ' Closing and reopening the shared connection resets it, so an earlier state does not
            ' block this command.
            connection.Close()
            connection.Open()
            sql = Nothing
            ' Each label is the first 20 characters of the name, the date and hour, then " - " and
            ' tr_id, with the newest ids first.
            sql = "select concat(substring(tr_nome,1,20),'  ',DATE_FORMAT(tr_data,'%d/%m/%Y %HH'),' - ',tr_id ) as Torneio from torneio order by tr_id desc,tr_data desc"
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql

            Try
                Ds.Load(cmd.ExecuteReader)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            With fr_torneio_10
                .DisplayMember = "Torneio"
                .DataSource = Ds.DefaultView
                ' Because DropDown lets the user type free text, the click handler has to check
                ' the text.
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteSource = AutoCompleteSource.ListItems
            End With
            connection.Close()
            connection.Open()
            cmd.Dispose()
            cmd = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnProcessar_Click(sender As Object, e As EventArgs) Handles BtnProcessar.Click
        If Trim(fr_torneio_10.Text) = Nothing Then
            Exit Sub
        End If

        ' The item text ends with " - " and the tr_id, as built by the query in
        ' Busca_todos_torneio, so the last piece after the split is the id.
        Dim VarArray = Split(fr_torneio_10.Text, " - ")
        If UBound(VarArray) < 1 Then
            Exit Sub
        End If
        ' UBound being at least 1 means there are two or more pieces, so Max always picks the last
        ' one. For example, "Copa - B  ... - 37" splits into three pieces and gives "37".
        Dim idTorneio As String = Trim(VarArray(Math.Max(VarArray.Length - 1, 1)))

        Dim NDias As String = NUP_Dias.Value.ToString
        Dim DataFinal As String = DtpDateFinal.Value.ToString("yyyyMMddHHmmss")

        ' Both strings are converted implicitly to Integer here, so non-numeric text raises an
        ' error at this call.
        CriarTorneios(idTorneio, NDias, DataFinal)
    End Sub


    Private Sub CriarTorneios(TrId As Integer, NDias As Integer, DataFinal As String)
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()

NovaContagem:
        cmd.CommandText = "SELECT MAX(tr_data) AS TrData FROM torneio "

        Try
            reader = cmd.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try

        ' TrData stays at the Date default when the table is empty or MAX returns NULL.
        Dim TrData As Date = Nothing
        If reader.Read Then
            If Not IsDBNull(reader.Item("TrData")) Then
                TrData = reader.Item("TrData")
            End If
        End If


        Dim AA As String = ""

        GoTo NovaContagem
    End Sub

End Class
