''' <summary>
''' Takes a client's photo for FrmClientes (Btn_Foto): the camera's picture is saved as a JPEG in the
''' client photo folder, and its file name becomes FrmClientes.cl_foto and the picture PicFoto's, as
''' OpenImage does for a chosen file.
''' </summary>
Public Class FrmWebCam

    Private Camera As New WebCam.Camera

    Private Sub FrmWebCam_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = FrmAccessoSist.BackColor
        Camera.Ligar()
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' The preview follows the camera; the frame it replaces is released.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim anterior As Image = PicCamera.Image
        PicCamera.Image = Camera.Quadro()
        If anterior IsNot Nothing Then anterior.Dispose()
    End Sub

    Private Sub BtnCapturar_Click(sender As Object, e As EventArgs) Handles BtnCapturar.Click
        Dim foto As Image = Camera.Quadro()
        If foto Is Nothing Then Exit Sub
        ' The file is named after the client and the moment, so a new photo never overwrites another.
        Dim arquivo As String = Replace(Trim(FrmClientes.fr_nome.Text), " ", "_") & "_" & Now.ToString("yyyyMMddHHmmss") & ".jpg"
        Try
            foto.Save(IO.Path.Combine(PastaFotoCliente, arquivo), Imaging.ImageFormat.Jpeg)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        FrmClientes.cl_foto = arquivo
        FrmClientes.PicFoto.Image = foto
        Me.Close()
    End Sub

    Private Sub FrmWebCam_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
        Camera.Desligar()
    End Sub
End Class
