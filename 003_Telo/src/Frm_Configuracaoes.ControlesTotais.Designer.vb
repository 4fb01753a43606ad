Partial Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    Friend WithEvents Btn_proc_Logo_ficha3 As System.Windows.Forms.Button
    Friend WithEvents Btn_proc_Logo_ficha2 As System.Windows.Forms.Button
    Friend WithEvents Btn_proc_Logo_ficha4 As System.Windows.Forms.Button
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents fr_ficha_13 As System.Windows.Forms.ComboBox
    Friend WithEvents fr_end_logo_13 As System.Windows.Forms.TextBox
    Friend WithEvents Rdb_torneios As System.Windows.Forms.RadioButton
    Friend WithEvents Rdb_Manual As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Txt_ante_ac As System.Windows.Forms.TextBox
    Friend WithEvents LbL_niv As System.Windows.Forms.Label
    Friend WithEvents txt_ante_prox As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_encabe_jogadores As System.Windows.Forms.Label
    Friend WithEvents Txt_jog_eliminado As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Txt_media As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Cor_Fondo As System.Windows.Forms.Button
    Friend WithEvents Btn_Imagen_fundo As System.Windows.Forms.Button
    Friend WithEvents Lbl_encabe_rebuy As System.Windows.Forms.Label
    Friend WithEvents Txt_rebuy As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Txt_AddOn As System.Windows.Forms.TextBox
    Friend WithEvents Btn_delete_manual As System.Windows.Forms.Button
    Friend WithEvents Btn_novo_manual As System.Windows.Forms.Button
    Friend WithEvents Btn_gravar_config As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_tot_fichas As System.Windows.Forms.TextBox
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Cbo_id_config As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeletarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn_cor_Fonte As System.Windows.Forms.Button
    Friend WithEvents Btn_Deletar_config As System.Windows.Forms.Button
    Friend WithEvents Btn_novo_conf As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Btn_full_tela As System.Windows.Forms.Button
    Friend WithEvents Btn_monitor1 As System.Windows.Forms.Button
    Friend WithEvents Btn_Fonte2 As System.Windows.Forms.Button
End Class
