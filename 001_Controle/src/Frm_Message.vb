''' <summary>
''' Asks what to do with the chips of a player that a tournament merge finds already in the target
''' (FrmIncluirTorneio). The caller writes the question in Lbl_msg and reads the chosen button's text in
''' Result: "Adicionar", "Substituir" or "Não aceitar".
''' </summary>
Public Class Frm_Message

    Public Result As String = Nothing

    Private Sub Frm_Message_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Result = Nothing
        Me.BackColor = FrmAccessoSist.BackColor
    End Sub

    Private Sub BtnAdicionar_Click(sender As Object, e As EventArgs) Handles BtnAdicionar.Click, BtnSubstituir.Click, BtnNaoAceitar.Click
        Result = CType(sender, Button).Text
        Me.Close()
    End Sub
End Class
