' Stand-in for the webcam (a device that can't be had here): switched on, it gives a plain grey 320x240
' frame, so the photo form can show, save and hand on a picture.
Public Class Camera
    Private ligada As Boolean

    Public Sub Ligar()
        ligada = True
    End Sub

    ''' <summary>The current frame, or Nothing while the camera is off.</summary>
    Public Function Quadro() As Bitmap
        If Not ligada Then Return Nothing
        Dim imagem As New Bitmap(320, 240)
        Using g = Graphics.FromImage(imagem)
            g.Clear(Color.Gray)
        End Using
        Return imagem
    End Function

    Public Sub Desligar()
        ligada = False
    End Sub
End Class
