''' <summary>
''' Hides and disposes the tray icon, closes the user session, then ends the process.
''' </summary>
Module ModuloEND
    Sub EndSistema()
        frmAccessoSist.NotifyIcon1.Visible = False
        frmAccessoSist.NotifyIcon1.Icon = Nothing
        frmAccessoSist.NotifyIcon1.Dispose()
        frmAccessoSist.FecharSessaoUsuario()
        End
    End Sub
End Module
