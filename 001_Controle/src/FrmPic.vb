''' <summary>
''' Form whose load handler does nothing.
''' </summary>
Public Class FrmPic
    Private Sub FrmPic_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
