Public NotInheritable Class SplashScreen

    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the application.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        ' The path is relative to the current working directory. If the file is missing or
        ' unreadable, the exception is ignored and Panel1 keeps its existing background.
        Try
            Dim dirname As String = ""
            dirname = Environment.CurrentDirectory
            dirname = dirname + "\logo_empresa\logo.png"
            Panel1.BackgroundImage = Image.FromFile(dirname)
        Catch ex As Exception
        End Try

        Dim strVersion As String = ""
        ' Splits versao_actual into two digits, e.g. 23 gives Int(2.3)=2 and 23 Mod 10=3, so
        ' "2.3".
        strVersion = Int(Frm_Telao.versao_actual / 10) & "." & Int(Frm_Telao.versao_actual Mod 10)
        Version.Text = System.String.Format(Version.Text, strVersion, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        Copyright.Text = My.Application.Info.Copyright

    End Sub

End Class
