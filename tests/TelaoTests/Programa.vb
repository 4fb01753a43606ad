Imports System.IO
Imports System.Threading

''' <summary>
''' Telão as a workstation runs it: ServDef.ini names the company, LogUsuario.txt holds today's login
''' (the licence check already passed there) and mysql.ini the test database. Abrir starts the program
''' afresh each time, as its start does, and returns the big screen once the settings window is up.
''' </summary>
Friend Module Programa
    Public Const Banco As String = "teste_telao"

    Private Class Inicio
        Inherits Telão.My.MyApplication
        Function Splash() As Form
            OnCreateSplashScreen()
            Return SplashScreen
        End Function
        Function Principal() As Form
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    Function Tela() As Telão.Frm_Telao
        Return Telão.My.MyProject.Forms.Frm_Telao
    End Function

    Function Config() As Telão.Frm_Configuracaoes
        Return Telão.My.MyProject.Forms.Frm_Configuracaoes
    End Function

    ''' <summary>Closes every form a previous test left and writes the workstation files.</summary>
    Sub PrepararEstacao(Optional loginDeHoje As Boolean = True)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Ambiente.Preparar(Banco)
        File.WriteAllLines("ServDef.ini", {"", "127.0.0.1", "1", "manual", "ESTACAO"})
        File.Delete("LogUsuario.txt")
        If loginDeHoje Then File.WriteAllLines("LogUsuario.txt", {"COR: 0", "USUARIO: teste", "DATA: " & Now, "OK " & Now.ToString("dd-MM-yyyy"), ""})
    End Sub

    Function SplashScreen() As Form
        Return New Inicio().Splash()
    End Function

    ''' <summary>Shows the main form as the start does; the dialogs it opens are answered.</summary>
    Function Abrir(Optional loginDeHoje As Boolean = True) As Telão.Frm_Telao
        PrepararEstacao(loginDeHoje)
        Dim principal = New Inicio().Principal()
        Ambiente.ResponderDialogos(Sub() principal.Show())
        Esperar(200)
        Return Tela()
    End Function

    ''' <summary>Lets the forms' timers and messages run for the given time.</summary>
    Sub Esperar(ms As Integer)
        Dim fim = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Now < fim
    End Sub
End Module
