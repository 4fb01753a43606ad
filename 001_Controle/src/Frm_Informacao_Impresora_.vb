''' <summary>
''' Form with a link label that opens a fixed printer support web page in the system's default
''' handler when clicked; loading the form performs no extra setup.
''' </summary>
Public Class Frm_Informacao_Impresora_

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles libLink.LinkClicked
        Dim sitio As String = "http://www.bematech.com.br/suporte/equipamento/mp-4200-th"
        Process.Start(sitio)
    End Sub

    Private Sub Frm_Informacao_Impresora__Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
