Partial Class FrmIncluirTorneio
    Inherits System.Windows.Forms.Form

    Friend WithEvents fr_valdesc As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView18 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView17 As System.Windows.Forms.DataGridView
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents fr_pote_10 As System.Windows.Forms.TextBox
    Friend WithEvents fr_garantidos_10 As System.Windows.Forms.TextBox
    Friend WithEvents Btn_novo As System.Windows.Forms.Button
    Friend WithEvents Btn_duplicate As System.Windows.Forms.Button
    Friend WithEvents Btn_Deletar As System.Windows.Forms.Button
    Friend WithEvents LBL_Valor_Dealer As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Txt_Rake As System.Windows.Forms.TextBox
    Friend WithEvents fr_valor_addon_10 As System.Windows.Forms.TextBox
    Friend WithEvents fr_valor_rebuy_10 As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents fr_valor_entrada_10 As System.Windows.Forms.TextBox
    Friend WithEvents fr_fichas_entrada_10 As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Fr_entrada_10 As System.Windows.Forms.CheckBox
    Friend WithEvents fr_fichas_rebuy_10 As System.Windows.Forms.TextBox
    Friend WithEvents fr_fichas_addon_10 As System.Windows.Forms.TextBox
    Friend WithEvents Btn_confimar As System.Windows.Forms.Button
    Protected WithEvents Fr_torneio_10 As System.Windows.Forms.ComboBox
    Friend WithEvents fr_rebuy_10 As System.Windows.Forms.CheckBox
    Friend WithEvents fr_addon_10 As System.Windows.Forms.CheckBox
    Friend WithEvents fr_data_10 As System.Windows.Forms.DateTimePicker
    Friend WithEvents fr_nome_10 As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents fr_datadesc As System.Windows.Forms.DateTimePicker
    Friend WithEvents Cbo_id_ranking As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_atualizar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Btn_trocar_caixa As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DeletarToolStripMenuItem As ToolStripMenuItem
End Class
