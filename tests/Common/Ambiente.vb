Imports System.IO
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What every test needs before it opens a program's forms: its own database, made afresh from
''' db/schema.sql on the local MariaDB, and a mysql.ini in the working folder naming it, as the
''' README's setup writes one for the programs. Tests begin where the login leaves off: behind the
''' licence check, which nothing passes.
''' </summary>
Public Module Ambiente
    Public ReadOnly Servidor As String = If(Environment.GetEnvironmentVariable("POKER_DB_HOST"), "127.0.0.1")
    Public ReadOnly Usuario As String = If(Environment.GetEnvironmentVariable("POKER_DB_USER"), "poker")
    Public ReadOnly Senha As String = If(Environment.GetEnvironmentVariable("POKER_DB_PASS"), "poker")
    Private preparado As String
    Private classePreparada As Type

    ''' <summary>
    ''' Makes database <paramref name="banco"/> from the schema and writes mysql.ini. Each test class starts on
    ''' it as the schema leaves it: when a test of another class asks, its tables are laid anew in place (the
    ''' program's connections stay on it).
    ''' </summary>
    Public Sub Preparar(banco As String)
        Dim classe As Type = ClasseDoTeste()
        If preparado = banco AndAlso classe Is classePreparada Then Exit Sub
        Dim nome As String = Proprio(banco)
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Using con As New MySqlConnection($"Server={Servidor};Port=3306;Uid={Usuario};Pwd={Senha};Character Set=utf8;Allow User Variables=True")
            con.Open()
            If preparado = banco Then
                Executar(con, $"USE `{nome}`; SET SESSION lock_wait_timeout = 20; SET FOREIGN_KEY_CHECKS = 0;")
                Dim objetos As New DataTable
                Using adaptador As New MySqlDataAdapter($"SELECT table_name, table_type FROM information_schema.tables WHERE table_schema = '{nome}'", con)
                    adaptador.Fill(objetos)
                End Using
                For Each objeto As DataRow In objetos.Rows
                    Executar(con, $"DROP {If(CStr(objeto(1)) = "VIEW", "VIEW", "TABLE")} `{objeto(0)}`")
                Next
            Else
                Executar(con, $"DROP DATABASE IF EXISTS `{nome}`; CREATE DATABASE `{nome}` CHARACTER SET utf8; USE `{nome}`;")
            End If
            Dim script As New MySqlScript(con, File.ReadAllText(Path.Combine(RaizDoProjeto(), "db", "schema.sql")))
            script.Execute()
        End Using
        File.WriteAllLines("mysql.ini", {"SERVIDOR=" & Servidor, "USUARIO=" & Usuario, "SENHA=" & Senha,
                                         "MYCAMINHO=" & nome, "URL=www.google.com", "URL=www.google.com"})
        preparado = banco
        classePreparada = classe
    End Sub

    Private Function ClasseDoTeste() As Type
        For Each quadro In New StackTrace().GetFrames()
            Dim metodo = quadro.GetMethod()
            If metodo IsNot Nothing AndAlso metodo.IsDefined(GetType(FactAttribute), True) Then Return metodo.DeclaringType
        Next
        Return Nothing
    End Function

    ''' <summary>Runs SQL on the test database (to arrange rows or read results).</summary>
    Public Function Sql(banco As String, texto As String) As DataTable
        Using con As New MySqlConnection($"Server={Servidor};Port=3306;Uid={Usuario};Pwd={Senha};Database={Proprio(banco)};Character Set=utf8;Convert Zero Datetime=True")
            con.Open()
            Dim tabela As New DataTable
            Using adaptador As New MySqlDataAdapter(texto, con)
                adaptador.Fill(tabela)
            End Using
            Return tabela
        End Using
    End Function

    ''' <summary>Each checkout gets databases of its own (named after its folder), so that runs side by side don't meet.</summary>
    Private Function Proprio(banco As String) As String
        Return banco & "_" & System.Text.RegularExpressions.Regex.Replace(Path.GetFileName(RaizDoProjeto()), "[^A-Za-z0-9]", "")
    End Function

    Private Sub Executar(con As MySqlConnection, texto As String)
        Using cmd As New MySqlCommand(texto, con)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function RaizDoProjeto() As String
        Dim pasta As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While pasta IsNot Nothing AndAlso Not File.Exists(Path.Combine(pasta.FullName, "Suite.slnx"))
            pasta = pasta.Parent
        End While
        Return pasta.FullName
    End Function

    ''' <summary>
    ''' Answers the modal dialogs (MsgBox, MessageBox, InputBox, ShowDialog) that the code opens while
    ''' <paramref name="acao"/> runs: each is closed with <paramref name="resposta"/> and its text is kept.
    ''' </summary>
    Public Function ResponderDialogos(acao As Action, Optional resposta As DialogResult = DialogResult.OK) As List(Of String)
        Dim vistos As New List(Of String)
        Using relogio As New Timer With {.Interval = 100}
            AddHandler relogio.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If f.Modal Then
                            vistos.Add(f.Text & ": " & String.Join(" | ", TextosDe(f)))
                            f.DialogResult = resposta
                        End If
                    Next
                End Sub
            relogio.Start()
            acao()
            relogio.Stop()
        End Using
        Return vistos
    End Function

    ''' <summary>
    ''' Opens a form as the program does (<paramref name="abrir"/> shows it modal), runs <paramref name="acao"/>
    ''' on it once shown, then closes it. Errors inside, also those the form's own events throw, come back out.
    ''' </summary>
    Public Sub NaTela(Of T As Form)(abrir As Action, acao As Action(Of T))
        Dim erro As Exception = Nothing
        Dim falha As Threading.ThreadExceptionEventHandler = Sub(o, e) erro = e.Exception
        AddHandler System.Windows.Forms.Application.ThreadException, falha
        Using relogio As New Timer With {.Interval = 200}
            AddHandler relogio.Tick,
                Sub()
                    Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                    If f Is Nothing Then Exit Sub
                    relogio.Stop()
                    Try
                        acao(f)
                    Catch ex As Exception
                        erro = ex
                    End Try
                    f.Close()
                End Sub
            relogio.Start()
            abrir()
        End Using
        RemoveHandler System.Windows.Forms.Application.ThreadException, falha
        If erro IsNot Nothing Then Throw New Exception("Na tela " & GetType(T).Name, erro)
    End Sub

    Private Function TextosDe(c As Control) As IEnumerable(Of String)
        Dim textos As New List(Of String)
        For Each filho As Control In c.Controls
            If filho.Text <> "" Then textos.Add(filho.Text)
            textos.AddRange(TextosDe(filho))
        Next
        Return textos
    End Function
End Module
