Partial Class FrmFicha
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridView9 As System.Windows.Forms.DataGridView
    Friend WithEvents Btnrelatorio As System.Windows.Forms.Button
    Protected Friend WithEvents fr_cliente_cartao_6 As System.Windows.Forms.ComboBox
    Friend WithEvents fr_tot_vale_6 As System.Windows.Forms.TextBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents fr_saldo_6 As System.Windows.Forms.TextBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents fr_pagas_6 As System.Windows.Forms.TextBox
    Friend WithEvents fr_pago As System.Windows.Forms.Label
    Friend WithEvents fr_tot_rec_6 As System.Windows.Forms.TextBox
    Friend WithEvents DtpPermanencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents fr_bar_6 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents fr_total_6 As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents fr_rake_6 As System.Windows.Forms.TextBox
    Friend WithEvents LblRakeText As System.Windows.Forms.Label
    Friend WithEvents fr_recebido_6 As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents fr_devol_6 As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents fr_tot_dev_6 As System.Windows.Forms.TextBox
    Friend WithEvents fr_tot_pag_6 As System.Windows.Forms.TextBox
    Friend WithEvents fr_tot_ger_6 As System.Windows.Forms.TextBox
    Friend WithEvents fr_nome_mat_cartao_6 As System.Windows.Forms.ComboBox
    Friend WithEvents fr_quantidade_cartao_6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents fr_cartao_cliente_6 As System.Windows.Forms.TextBox
    Friend WithEvents Bt_fecha_6 As System.Windows.Forms.Button
    Friend WithEvents fr_troco_6 As System.Windows.Forms.TextBox
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents Bt_exclui_6 As System.Windows.Forms.Button
    Friend WithEvents Bt_confirma_6 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument4 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument6 As System.Drawing.Printing.PrintDocument
    Friend WithEvents CbxPagoForma As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CbxPagoFech As System.Windows.Forms.ComboBox
End Class
