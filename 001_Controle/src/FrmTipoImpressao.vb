''' <summary>
''' Records the user's output choice on the default FrmTorneio instance, setting TipoImpresa to 0 on
''' load, 1 for Excel or 2 for PDF, and copying the Chk_ComFichas state into its ComFichas flag.
''' </summary>
Public Class FrmTipoImpressao

    Private Sub Btn_Excel_Click(sender As Object, e As EventArgs) Handles Btn_Excel.Click
        If Chk_ComFichas.Checked = True Then
            My.Forms.FrmTorneio.ComFichas = True
        Else
            My.Forms.FrmTorneio.ComFichas = False
        End If
        ' Both flags are set before Frm_Excel opens modally, so they are already in place while it
        ' runs; this form stays open afterward.
        My.Forms.FrmTorneio.TipoImpresa = 1
        My.Forms.Frm_Excel.ShowDialog()

    End Sub

    Private Sub Btn_Pdf_Click(sender As Object, e As EventArgs) Handles Btn_Pdf.Click
        My.Forms.FrmTorneio.TipoImpresa = 2
        If Chk_ComFichas.Checked = True Then
            My.Forms.FrmTorneio.ComFichas = True
        Else
            My.Forms.FrmTorneio.ComFichas = False
        End If
        ' The PDF path closes this form, so the values left on FrmTorneio are the only result of
        ' the choice.
        Me.Close()
    End Sub

    Private Sub FrmTipoImpressao_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Resetting to 0 means that closing the form without pressing either button leaves
        ' TipoImpresa at 0, not at an earlier choice.
        My.Forms.FrmTorneio.TipoImpresa = 0
    End Sub
End Class
