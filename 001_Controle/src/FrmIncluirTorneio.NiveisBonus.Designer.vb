Partial Class FrmIncluirTorneio
    Inherits System.Windows.Forms.Form

    Friend WithEvents Txt_per_acres_rank As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents fr_taxa_dealer_10 As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView13 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dgv_Txt_Small_Bling As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dgv_Txt_Big_Bling As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dgv_Estado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dgv_Btn_deletar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Txt_Jack_pote_dinhero As System.Windows.Forms.TextBox
    Friend WithEvents NUP_qtd_rebuy As System.Windows.Forms.NumericUpDown
    Friend WithEvents Txt_bonus_associado_entrada As System.Windows.Forms.TextBox
    Friend WithEvents fr_time_chip_10_entrada As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents fr_time_chip_10_Addon As System.Windows.Forms.TextBox
    Friend WithEvents fr_time_chip_10_Rebuy As System.Windows.Forms.TextBox
    Friend WithEvents Txt_bonus_fichas_dealer_AddOn As System.Windows.Forms.TextBox
    Friend WithEvents Txt_bonus_fichas_dealer_Rebuy As System.Windows.Forms.TextBox
    Friend WithEvents Txt_bonus_fichas_dealer_entrada As System.Windows.Forms.TextBox
    Friend WithEvents LblFichasBonusDealer As System.Windows.Forms.Label
    Friend WithEvents Txt_bonus_associado_AddOn As System.Windows.Forms.TextBox
    Friend WithEvents Txt_bonus_associado_Rebuy As System.Windows.Forms.TextBox
    Friend WithEvents fr_time_chip_10_Reentrada As System.Windows.Forms.TextBox
    Friend WithEvents Txt_bonus_fichas_dealer_Reentrada As System.Windows.Forms.TextBox
    Friend WithEvents Txt_bonus_associado_Reentrada As System.Windows.Forms.TextBox
    Friend WithEvents Txt_valor_Reentrada As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Qtd_fichas_Reentrada As System.Windows.Forms.TextBox
    Friend WithEvents Chk_Reentrada As System.Windows.Forms.CheckBox
    Friend WithEvents fr_time_chip_10_Start_by As System.Windows.Forms.TextBox
    Friend WithEvents Txt_bonus_fichas_dealer_Start_by As System.Windows.Forms.TextBox
    Friend WithEvents Txt_bonus_associado_Start_by As System.Windows.Forms.TextBox
End Class
