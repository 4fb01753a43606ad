''' <summary>
''' Lets the user pick a color: each button's Click handler writes one fixed color name into
''' FrmAccessoSist.name_cor and then closes this form. After the form closes, name_cor holds the
''' name for the last button pressed, and closing the form without a button leaves name_cor
''' unchanged.
''' </summary>
Public Class FrmSisteCor
    Private Sub Btn_Gray_Click(sender As Object, e As EventArgs) Handles Btn_Gray.Click
        ' Each stored text matches a .NET known color name exactly, capitalization included.
        FrmAccessoSist.name_cor = "Gray"
        ' The name is stored before Close, so it is already set when the form closes.
        Me.Close()
    End Sub

    Private Sub Btn_silver_Click(sender As Object, e As EventArgs) Handles Btn_silver.Click
        FrmAccessoSist.name_cor = "Silver"
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, decides which button runs this handler: it is wired
    ''' to Btn_IndianRed and stores IndianRed.
    ''' </summary>
    Private Sub Btn_Red_Click(sender As Object, e As EventArgs) Handles Btn_IndianRed.Click
        FrmAccessoSist.name_cor = "IndianRed"
        Me.Close()
    End Sub

    Private Sub Btn_Maroon_Click(sender As Object, e As EventArgs) Handles Btn_Maroon.Click
        FrmAccessoSist.name_cor = "Maroon"
        Me.Close()
    End Sub

    Private Sub Btn_Yellow_Click(sender As Object, e As EventArgs) Handles Btn_Goldenrod.Click
        FrmAccessoSist.name_cor = "Goldenrod"
        Me.Close()
    End Sub

    Private Sub Btn_Olive_Click(sender As Object, e As EventArgs) Handles Btn_Olive.Click
        FrmAccessoSist.name_cor = "Olive"
        Me.Close()
    End Sub

    Private Sub Btn_Lime_Click(sender As Object, e As EventArgs) Handles Btn_DarkOliveGreen.Click
        FrmAccessoSist.name_cor = "DarkOliveGreen"
        Me.Close()
    End Sub

    Private Sub Btn_Green_Click(sender As Object, e As EventArgs) Handles Btn_Green.Click
        FrmAccessoSist.name_cor = "Green"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Wired to Btn_Peru, so the value stored is Peru despite the handler's name.
    ''' </summary>
    Private Sub Btn_Cyan_Click(sender As Object, e As EventArgs) Handles Btn_Peru.Click
        FrmAccessoSist.name_cor = "Peru"
        Me.Close()
    End Sub

    Private Sub Btn_Teal_Click(sender As Object, e As EventArgs) Handles Btn_Teal.Click
        FrmAccessoSist.name_cor = "Teal"
        Me.Close()
    End Sub

    Private Sub Btn_Blue_Click(sender As Object, e As EventArgs) Handles Btn_Blue.Click
        FrmAccessoSist.name_cor = "Blue"
        Me.Close()
    End Sub

    Private Sub Btn_Navy_Click(sender As Object, e As EventArgs) Handles Btn_RoyalBlue.Click
        FrmAccessoSist.name_cor = "RoyalBlue"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Wired to Btn_BlueViolet, so the value stored is BlueViolet.
    ''' </summary>
    Private Sub Btn_Fuchsia_Click(sender As Object, e As EventArgs) Handles Btn_BlueViolet.Click
        FrmAccessoSist.name_cor = "BlueViolet"
        Me.Close()
    End Sub

    Private Sub Btn_Purple_Click(sender As Object, e As EventArgs) Handles Btn_Purple.Click
        FrmAccessoSist.name_cor = "Purple"
        Me.Close()
    End Sub

    Private Sub Btn_CornflowerBlue_Click(sender As Object, e As EventArgs) Handles Btn_CornflowerBlue.Click
        FrmAccessoSist.name_cor = "CornflowerBlue"
        Me.Close()
    End Sub

    Private Sub Btn_DodgerBlue_Click(sender As Object, e As EventArgs) Handles Btn_DodgerBlue.Click
        ' This is the last handler and, like every other one, overwrites any earlier choice.
        FrmAccessoSist.name_cor = "DodgerBlue"
        Me.Close()
    End Sub
End Class
