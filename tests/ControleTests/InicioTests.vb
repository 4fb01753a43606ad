Imports System.IO

''' <summary>
''' The program's start (My Project/Application.Designer.vb): the login, FrmAccessoSist, on the database that
''' mysql.ini names; with no mysql.ini the login opens FrmADMIN to set the server up (on a station already set up:
''' ServDef.ini; a new one would ask the licence server, which can't be had, and end).
''' </summary>
Public Class InicioTests
    Private Class Inicio
        Inherits Controle.My.MyApplication
        Function FormInicial() As Form
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    <Fact>
    Sub InicioMostraLoginDoBancoOuAdminSemMysqlIni()
        Ambiente.Preparar("teste_controle")
        Ambiente.Sql("teste_controle", "INSERT INTO usuario (us_usuario, us_senha) VALUES ('caixa1', '1')")
        Dim ini = File.ReadAllLines("mysql.ini")
        File.WriteAllLines("ServDef.ini", {"", "127.0.0.1", "1", "", "SERVIDOR"})

        Controle.My.MyProject.Forms.FrmAccessoSist = Nothing ' a program's start: no login form loaded yet
        File.Delete("mysql.ini")
        Dim login As Form
        Try
            login = New Inicio().FormInicial()
            Assert.Same(Controle.My.MyProject.Forms.FrmAccessoSist, login)
            Dim vistos = Ambiente.ResponderDialogos(Sub() login.Show())
            Assert.Contains(vistos, Function(v) v.Contains("Caminho Banco Dados"))
            login.Close()
        Finally
            File.WriteAllLines("mysql.ini", ini)
        End Try

        Controle.My.MyProject.Forms.FrmAccessoSist = Nothing
        login = New Inicio().FormInicial()
        Ambiente.ResponderDialogos(Sub() login.Show())
        Assert.True(login.Visible)
        Dim usuarios = DirectCast(login, Controle.FrmAccessoSist).CboUsuarios
        Assert.Contains("caixa1", usuarios.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("us_usuario"))))
        login.Close()
    End Sub
End Class
