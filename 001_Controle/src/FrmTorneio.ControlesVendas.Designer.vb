Partial Class FrmTorneio
    Inherits System.Windows.Forms.Form

    Friend WithEvents fr_saldo As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents BtnChipCount As System.Windows.Forms.Button
    Friend WithEvents BtnPreChipCount As System.Windows.Forms.Button
    Friend WithEvents BtnRelatorio As System.Windows.Forms.Button
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents fr_qtdfichas_5 As System.Windows.Forms.TextBox
    Protected Friend WithEvents fr_cliente_cartao_5 As System.Windows.Forms.ComboBox
    Friend WithEvents tr_tot_premio As System.Windows.Forms.TextBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents tot_pote As System.Windows.Forms.TextBox
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents tr_tot_dealer As System.Windows.Forms.TextBox
    Friend WithEvents LblTaxaAdmin As System.Windows.Forms.Label
    Friend WithEvents fr_tr_garantidos As System.Windows.Forms.TextBox
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents fr_tr_chip_time As System.Windows.Forms.TextBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents fr_tr_raque As System.Windows.Forms.TextBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents fr_tr_valor As System.Windows.Forms.TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents fr_tr_fichas As System.Windows.Forms.TextBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents fr_tr_addon As System.Windows.Forms.TextBox
    Friend WithEvents LblAddon As System.Windows.Forms.Label
    Friend WithEvents fr_tr_Rebuy As System.Windows.Forms.TextBox
    Friend WithEvents LblRebuy As System.Windows.Forms.Label
    Friend WithEvents fr_tr_entrada As System.Windows.Forms.TextBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Bt_fechar_5 As System.Windows.Forms.Button
    Friend WithEvents fr_troco_5 As System.Windows.Forms.TextBox
    Friend WithEvents fr_tot_pag_5 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents fr_tot_ger_5 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents fr_nome_mat_cartao_5 As System.Windows.Forms.ComboBox
    Friend WithEvents Fr_cartao_cliente_5 As System.Windows.Forms.TextBox
    Friend WithEvents CbxTipoCompra As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtUltimaSelct As System.Windows.Forms.TextBox
    Friend WithEvents CbxPagoForma As System.Windows.Forms.ComboBox
    Friend WithEvents CbxPagoFech As System.Windows.Forms.ComboBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PrintDocument3 As System.Drawing.Printing.PrintDocument
End Class
