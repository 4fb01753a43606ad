' Shows the login history from the ultimo_usuario table in a grid, oldest entry first. On load it
' reads connection settings from mysql.ini, rebuilds all seven shared MySQL connections with them
' and then fills the grid through RefrescarDatos, which depends on Filtro having been set first. A
' missing file or a failed connection ends the whole application.
Imports MySql.Data.MySqlClient


Public Class FrmUsuarios_historic

    Dim Adaptor As MySqlDataAdapter
    Dim Comando As MySqlCommand
    Dim Ds = New DataSet
    Dim COMMAND As MySqlCommand
    ''' <summary>
    ''' SQL text run by RefrescarDatos. It must be assigned before that method is called.
    ''' </summary>
    Dim Filtro As String = ""
    Dim Conectar As Boolean

    Private Sub FrmUsuarios_historic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Conectar = True
        ' The file is looked up relative to the current working directory. Without it, End
        ' terminates the application immediately.
        If Not IO.File.Exists("mysql.ini") Then
            MsgBox("O arquivo mysql.ini não foi encontrado.", MsgBoxStyle.Critical, "ERRO:[001]")
            Conectar = False

            End
        End If
        Dim sbase As String
        Dim sPorta As String
        Dim vTexto As String
        Dim pos As Integer
        Dim arquivo As IO.StreamReader
        arquivo = IO.File.OpenText("mysql.ini")
        vTexto = arquivo.ReadLine()

        ' Each of the four lines is read as key=value, and only the text after the first = is
        ' kept. For porta=abc, InStr gives 6, pos is 7 and Mid returns abc. A line without = gives
        ' pos 1, so the whole line is kept.
        pos = InStr(1, vTexto, "=") + 1
        ' The first line's value, kept in sPorta, is used as Server in the connection string,
        ' while the port is fixed at 3306.
        sPorta = Mid(vTexto, pos, Len(vTexto))
        vTexto = ""

        vTexto = arquivo.ReadLine()
        pos = InStr(1, vTexto, "=") + 1
        sUsuario = Mid(vTexto, pos, Len(vTexto))
        vTexto = ""

        vTexto = arquivo.ReadLine()
        pos = InStr(1, vTexto, "=") + 1
        sSenha = Mid(vTexto, pos, Len(vTexto))
        vTexto = ""

        vTexto = arquivo.ReadLine()
        pos = InStr(1, vTexto, "=") + 1
        sbase = Mid(vTexto, pos, Len(vTexto))
        vTexto = ""
        Try

            ' Existing connections are closed before being replaced, and all seven are opened with
            ' the same credentials and database. Any failure shows the error and ends the program.
            If connection IsNot Nothing Then connection.Close()
            If connection1 IsNot Nothing Then connection1.Close()
            If connection2 IsNot Nothing Then connection2.Close()
            If connection3 IsNot Nothing Then connection3.Close()
            If connection4 IsNot Nothing Then connection4.Close()
            If connection5 IsNot Nothing Then connection5.Close()
            If connection6 IsNot Nothing Then connection6.Close()
            connection = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sbase & ";Server=" & sPorta & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connection.Open()
            connection1 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sbase & ";Server=" & sPorta & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connection1.Open()
            connection2 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sbase & ";Server=" & sPorta & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connection2.Open()
            connection3 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sbase & ";Server=" & sPorta & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connection3.Open()
            connection4 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sbase & ";Server=" & sPorta & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connection4.Open()
            connection5 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sbase & ";Server=" & sPorta & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connection5.Open()
            connection6 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sbase & ";Server=" & sPorta & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connection6.Open()
        Catch ex2 As Exception
            MsgBox("Erro de conexão 0:" & ex2.Message)
            End
            Exit Sub
        End Try
        arquivo.Close()

        ' Columns are renamed for the grid headers, and rows are sorted by usl_data in ascending
        ' order.
        Filtro = "SELECT usl_usuario as USUARIO,usl_data as DATA_ENTRADA_NO_SISTEMA from ultimo_usuario order by usl_data"
        RefrescarDatos()

    End Sub

    Private Sub RefrescarDatos()

        Try

            ' Clearing first keeps repeated refreshes from appending the same rows again to the
            ' DataSet's ultimo_usuario table.
            Ds.clear
            connection.Close()

            connection.Open()
            Comando = New MySqlCommand(Filtro, connection)
            Adaptor = New MySqlDataAdapter(Comando)


            Adaptor.Fill(Ds, "ultimo_usuario")


            Dgv_Usuario.DataSource = Ds
            Dgv_Usuario.DataMember = "ultimo_usuario"
            connection.Close()


        Catch ex As Exception

            ' On failure the grid keeps whatever the DataSet holds, which may be empty since it
            ' was cleared above.
            MsgBox(ex.Message)

        End Try

    End Sub

End Class
