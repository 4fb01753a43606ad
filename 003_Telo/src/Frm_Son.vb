Public Class Frm_Son

    ''' <summary>
    ''' Lists the .wav files of the Sons folder beside the program, with the current choice selected.
    ''' </summary>
    Private Sub Frm_Son_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Lst_sons.Items.Clear()
        Try
            For Each arquivo As String In IO.Directory.GetFiles(Application.StartupPath & "\Sons", "*.wav")
                Lst_sons.Items.Add(IO.Path.GetFileName(arquivo))
            Next
        Catch ex As Exception
        End Try
        Lst_sons.SelectedItem = IO.Path.GetFileName(Replace(Frm_Configuracaoes.Son_nome & "", "\", "/"))
    End Sub

    Private Sub Btn_ouvir_Click(sender As Object, e As EventArgs) Handles Btn_ouvir.Click
        If Lst_sons.SelectedItem Is Nothing Then Exit Sub
        Try
            My.Computer.Audio.Play(Application.StartupPath & "\Sons\" & Lst_sons.SelectedItem)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The chosen sound plays at each level change; it is kept in telao_conf.tc_son when the
    ''' configuration is saved.
    ''' </summary>
    Private Sub Btn_confirma_Click(sender As Object, e As EventArgs) Handles Btn_confirma.Click
        If Lst_sons.SelectedItem Is Nothing Then Exit Sub
        Frm_Configuracaoes.Son_nome = Application.StartupPath & "\Sons\" & Lst_sons.SelectedItem
        Me.Close()
    End Sub

    Private Sub Btn_cancelar_Click(sender As Object, e As EventArgs) Handles Btn_cancelar.Click
        Me.Close()
    End Sub
End Class
