Partial Class FrmFicha
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFicha))
        Me.DataGridView9 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.fr_cliente_cartao_6 = New System.Windows.Forms.ComboBox()
        Me.fr_tot_vale_6 = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.fr_saldo_6 = New System.Windows.Forms.TextBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.fr_pagas_6 = New System.Windows.Forms.TextBox()
        Me.fr_pago = New System.Windows.Forms.Label()
        Me.fr_tot_rec_6 = New System.Windows.Forms.TextBox()
        Me.DtpPermanencia = New System.Windows.Forms.DateTimePicker()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.fr_bar_6 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.fr_total_6 = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.fr_rake_6 = New System.Windows.Forms.TextBox()
        Me.LblRakeText = New System.Windows.Forms.Label()
        Me.fr_recebido_6 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.fr_devol_6 = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.fr_tot_dev_6 = New System.Windows.Forms.TextBox()
        Me.fr_tot_pag_6 = New System.Windows.Forms.TextBox()
        Me.fr_tot_ger_6 = New System.Windows.Forms.TextBox()
        Me.fr_nome_mat_cartao_6 = New System.Windows.Forms.ComboBox()
        Me.fr_quantidade_cartao_6 = New System.Windows.Forms.MaskedTextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.fr_cartao_cliente_6 = New System.Windows.Forms.TextBox()
        Me.fr_devolvidas_6 = New System.Windows.Forms.TextBox()
        Me.fr_valor_6 = New System.Windows.Forms.TextBox()
        Me.CbxPagoFech = New System.Windows.Forms.ComboBox()
        Me.fr_troco_6 = New System.Windows.Forms.TextBox()
        Me.CbxPagoForma = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument4 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument6 = New System.Drawing.Printing.PrintDocument()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.txtCount = New System.Windows.Forms.Label()
        Me.txtCount1 = New System.Windows.Forms.Label()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer_Atualizar_vendas = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Enebaled_timer_atualizar = New System.Windows.Forms.Timer(Me.components)
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.chk_imprimir = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tx_saldo = New System.Windows.Forms.TextBox()
        Me.tx_usado = New System.Windows.Forms.TextBox()
        Me.tx_limite = New System.Windows.Forms.TextBox()
        Me.BtnObservacao = New System.Windows.Forms.Button()
        Me.Btn_limpa_cartao = New System.Windows.Forms.Button()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.chk_divida = New System.Windows.Forms.CheckBox()
        Me.ChkNaoPodeEntrar = New System.Windows.Forms.CheckBox()
        Me.ChkNaoPodeSair = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Bt_confirma_6 = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanelLimiteCredito = New System.Windows.Forms.Panel()
        Me.TxtLimiteCred = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TxtValorCartaoCobrado = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.PanelRake = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.DataGridView8 = New System.Windows.Forms.DataGridView()
        Me.Btn_RJ = New System.Windows.Forms.Button()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Lbl_encabe_caixa = New System.Windows.Forms.Label()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.fr_pago_6 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.lbl_troco = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Bt_fecha_6 = New System.Windows.Forms.Button()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Bt_exclui_6 = New System.Windows.Forms.Button()
        Me.Panel_documento = New System.Windows.Forms.Panel()
        Me.Btn_torneios = New System.Windows.Forms.Button()
        Me.Btn_ranking = New System.Windows.Forms.Button()
        Me.Btn_Produtos = New System.Windows.Forms.Button()
        Me.Btn_Cliente = New System.Windows.Forms.Button()
        Me.Btn_incluir_torneio = New System.Windows.Forms.Button()
        Me.Btn_Vincular_cartao = New System.Windows.Forms.Button()
        Me.Btn_Bar = New System.Windows.Forms.Button()
        Me.Btn_Cartaoes_abertos = New System.Windows.Forms.Button()
        Me.Btn_atualizar = New System.Windows.Forms.Button()
        Me.Btn_trocar_caixa = New System.Windows.Forms.Button()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel35 = New System.Windows.Forms.Panel()
        Me.TxtCaixa = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel37 = New System.Windows.Forms.Panel()
        Me.TxtJackPote = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel38 = New System.Windows.Forms.Panel()
        Me.TxtBar = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel5129 = New System.Windows.Forms.Panel()
        Me.Panel39 = New System.Windows.Forms.Panel()
        Me.TxtBonus = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.BTN_FICHALHO = New System.Windows.Forms.Button()
        Me.Btnrelatorio = New System.Windows.Forms.Button()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.BtnCaixaGeral = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.DataGridView9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelLimiteCredito.SuspendLayout()
        Me.Panel34.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.PanelRake.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel17.SuspendLayout()
        CType(Me.DataGridView8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel36.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel29.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel28.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel_documento.SuspendLayout()
        Me.Panel_titulo.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.Panel37.SuspendLayout()
        Me.Panel38.SuspendLayout()
        Me.Panel5129.SuspendLayout()
        Me.Panel39.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView9
        '
        Me.DataGridView9.AccessibleDescription = ""
        Me.DataGridView9.AccessibleName = ""
        Me.DataGridView9.AllowDrop = True
        Me.DataGridView9.AllowUserToAddRows = False
        Me.DataGridView9.AllowUserToDeleteRows = False
        Me.DataGridView9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView9.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView9.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView9.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView9.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DataGridView9.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DataGridView9.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView9.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView9.GridColor = System.Drawing.Color.Black
        Me.DataGridView9.Location = New System.Drawing.Point(3, 45)
        Me.DataGridView9.MultiSelect = False
        Me.DataGridView9.Name = "DataGridView9"
        Me.DataGridView9.ReadOnly = True
        Me.DataGridView9.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DataGridView9.RowHeadersVisible = False
        Me.DataGridView9.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView9.Size = New System.Drawing.Size(410, 163)
        Me.DataGridView9.TabIndex = 10131
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(140, 30)
        '
        'DeletarToolStripMenuItem
        '
        Me.DeletarToolStripMenuItem.Image = CType(resources.GetObject("DeletarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeletarToolStripMenuItem.Name = "DeletarToolStripMenuItem"
        Me.DeletarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeletarToolStripMenuItem.Size = New System.Drawing.Size(139, 26)
        Me.DeletarToolStripMenuItem.Text = "Deletar"
        '
        'fr_cliente_cartao_6
        '
        Me.fr_cliente_cartao_6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.fr_cliente_cartao_6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.fr_cliente_cartao_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_cliente_cartao_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.fr_cliente_cartao_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fr_cliente_cartao_6.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_cliente_cartao_6.FormattingEnabled = True
        Me.fr_cliente_cartao_6.Location = New System.Drawing.Point(79, 4)
        Me.fr_cliente_cartao_6.Name = "fr_cliente_cartao_6"
        Me.fr_cliente_cartao_6.Size = New System.Drawing.Size(306, 29)
        Me.fr_cliente_cartao_6.TabIndex = 10500
        '
        'fr_tot_vale_6
        '
        Me.fr_tot_vale_6.BackColor = System.Drawing.Color.Red
        Me.fr_tot_vale_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_tot_vale_6.ForeColor = System.Drawing.Color.White
        Me.fr_tot_vale_6.Location = New System.Drawing.Point(3, 29)
        Me.fr_tot_vale_6.Name = "fr_tot_vale_6"
        Me.fr_tot_vale_6.ReadOnly = True
        Me.fr_tot_vale_6.Size = New System.Drawing.Size(122, 29)
        Me.fr_tot_vale_6.TabIndex = 10162
        Me.fr_tot_vale_6.Text = "0"
        Me.fr_tot_vale_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label97
        '
        Me.Label97.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label97.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(0, 0)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(130, 23)
        Me.Label97.TabIndex = 10163
        Me.Label97.Text = "Vale"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_saldo_6
        '
        Me.fr_saldo_6.BackColor = System.Drawing.Color.Red
        Me.fr_saldo_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_saldo_6.ForeColor = System.Drawing.Color.White
        Me.fr_saldo_6.Location = New System.Drawing.Point(2, 29)
        Me.fr_saldo_6.Name = "fr_saldo_6"
        Me.fr_saldo_6.ReadOnly = True
        Me.fr_saldo_6.Size = New System.Drawing.Size(122, 29)
        Me.fr_saldo_6.TabIndex = 10161
        Me.fr_saldo_6.Text = "0"
        Me.fr_saldo_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label98
        '
        Me.Label98.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label98.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(0, 0)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(130, 25)
        Me.Label98.TabIndex = 10160
        Me.Label98.Text = "Saldo"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_pagas_6
        '
        Me.fr_pagas_6.BackColor = System.Drawing.Color.Blue
        Me.fr_pagas_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_pagas_6.ForeColor = System.Drawing.Color.White
        Me.fr_pagas_6.Location = New System.Drawing.Point(4, 26)
        Me.fr_pagas_6.Name = "fr_pagas_6"
        Me.fr_pagas_6.ReadOnly = True
        Me.fr_pagas_6.Size = New System.Drawing.Size(122, 29)
        Me.fr_pagas_6.TabIndex = 10159
        Me.fr_pagas_6.Text = "0"
        Me.fr_pagas_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fr_pago
        '
        Me.fr_pago.Dock = System.Windows.Forms.DockStyle.Top
        Me.fr_pago.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_pago.Location = New System.Drawing.Point(0, 0)
        Me.fr_pago.Name = "fr_pago"
        Me.fr_pago.Size = New System.Drawing.Size(130, 27)
        Me.fr_pago.TabIndex = 10158
        Me.fr_pago.Text = "Pago"
        Me.fr_pago.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_tot_rec_6
        '
        Me.fr_tot_rec_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tot_rec_6.Enabled = False
        Me.fr_tot_rec_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_tot_rec_6.Location = New System.Drawing.Point(4, 22)
        Me.fr_tot_rec_6.Name = "fr_tot_rec_6"
        Me.fr_tot_rec_6.ReadOnly = True
        Me.fr_tot_rec_6.Size = New System.Drawing.Size(79, 29)
        Me.fr_tot_rec_6.TabIndex = 10156
        Me.fr_tot_rec_6.Text = "0"
        '
        'DtpPermanencia
        '
        Me.DtpPermanencia.CustomFormat = "HH:mm:ss"
        Me.DtpPermanencia.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.DtpPermanencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpPermanencia.Location = New System.Drawing.Point(3, 19)
        Me.DtpPermanencia.Name = "DtpPermanencia"
        Me.DtpPermanencia.ShowUpDown = True
        Me.DtpPermanencia.Size = New System.Drawing.Size(119, 29)
        Me.DtpPermanencia.TabIndex = 0
        '
        'Label84
        '
        Me.Label84.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label84.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(0, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(126, 17)
        Me.Label84.TabIndex = 0
        Me.Label84.Text = "Permanência"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_bar_6
        '
        Me.fr_bar_6.BackColor = System.Drawing.Color.Blue
        Me.fr_bar_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_bar_6.ForeColor = System.Drawing.Color.White
        Me.fr_bar_6.Location = New System.Drawing.Point(3, 30)
        Me.fr_bar_6.Name = "fr_bar_6"
        Me.fr_bar_6.ReadOnly = True
        Me.fr_bar_6.Size = New System.Drawing.Size(122, 29)
        Me.fr_bar_6.TabIndex = 10152
        Me.fr_bar_6.Text = "0"
        Me.fr_bar_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label23.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(0, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(130, 27)
        Me.Label23.TabIndex = 10153
        Me.Label23.Text = "Bar"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_total_6
        '
        Me.fr_total_6.BackColor = System.Drawing.Color.Red
        Me.fr_total_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_total_6.Location = New System.Drawing.Point(4, 29)
        Me.fr_total_6.Name = "fr_total_6"
        Me.fr_total_6.ReadOnly = True
        Me.fr_total_6.Size = New System.Drawing.Size(122, 29)
        Me.fr_total_6.TabIndex = 10143
        Me.fr_total_6.Text = "0"
        Me.fr_total_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label69
        '
        Me.Label69.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label69.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(0, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(130, 25)
        Me.Label69.TabIndex = 10144
        Me.Label69.Text = "Total"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_rake_6
        '
        Me.fr_rake_6.BackColor = System.Drawing.Color.Lime
        Me.fr_rake_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_rake_6.Location = New System.Drawing.Point(3, 30)
        Me.fr_rake_6.Name = "fr_rake_6"
        Me.fr_rake_6.ReadOnly = True
        Me.fr_rake_6.Size = New System.Drawing.Size(122, 29)
        Me.fr_rake_6.TabIndex = 10141
        Me.fr_rake_6.Text = "0"
        Me.fr_rake_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblRakeText
        '
        Me.LblRakeText.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblRakeText.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRakeText.Location = New System.Drawing.Point(0, 0)
        Me.LblRakeText.Name = "LblRakeText"
        Me.LblRakeText.Size = New System.Drawing.Size(130, 22)
        Me.LblRakeText.TabIndex = 10142
        Me.LblRakeText.Text = "Rake"
        Me.LblRakeText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_recebido_6
        '
        Me.fr_recebido_6.BackColor = System.Drawing.Color.Red
        Me.fr_recebido_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_recebido_6.ForeColor = System.Drawing.Color.White
        Me.fr_recebido_6.Location = New System.Drawing.Point(3, 29)
        Me.fr_recebido_6.Name = "fr_recebido_6"
        Me.fr_recebido_6.ReadOnly = True
        Me.fr_recebido_6.Size = New System.Drawing.Size(122, 29)
        Me.fr_recebido_6.TabIndex = 10139
        Me.fr_recebido_6.Text = "0"
        Me.fr_recebido_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label67
        '
        Me.Label67.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label67.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(0, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(130, 23)
        Me.Label67.TabIndex = 10140
        Me.Label67.Text = "Recebido"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_devol_6
        '
        Me.fr_devol_6.BackColor = System.Drawing.Color.Blue
        Me.fr_devol_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_devol_6.ForeColor = System.Drawing.Color.White
        Me.fr_devol_6.Location = New System.Drawing.Point(3, 29)
        Me.fr_devol_6.Name = "fr_devol_6"
        Me.fr_devol_6.ReadOnly = True
        Me.fr_devol_6.Size = New System.Drawing.Size(122, 29)
        Me.fr_devol_6.TabIndex = 10137
        Me.fr_devol_6.Text = "0"
        Me.fr_devol_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label66
        '
        Me.Label66.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label66.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(0, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(130, 26)
        Me.Label66.TabIndex = 10138
        Me.Label66.Text = "Devolvido"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_tot_dev_6
        '
        Me.fr_tot_dev_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tot_dev_6.Enabled = False
        Me.fr_tot_dev_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_tot_dev_6.Location = New System.Drawing.Point(3, 21)
        Me.fr_tot_dev_6.Name = "fr_tot_dev_6"
        Me.fr_tot_dev_6.ReadOnly = True
        Me.fr_tot_dev_6.Size = New System.Drawing.Size(79, 29)
        Me.fr_tot_dev_6.TabIndex = 10130
        Me.fr_tot_dev_6.Text = "0"
        '
        'fr_tot_pag_6
        '
        Me.fr_tot_pag_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tot_pag_6.Enabled = False
        Me.fr_tot_pag_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_tot_pag_6.Location = New System.Drawing.Point(3, 20)
        Me.fr_tot_pag_6.Name = "fr_tot_pag_6"
        Me.fr_tot_pag_6.ReadOnly = True
        Me.fr_tot_pag_6.Size = New System.Drawing.Size(80, 29)
        Me.fr_tot_pag_6.TabIndex = 10128
        Me.fr_tot_pag_6.Text = "0"
        '
        'fr_tot_ger_6
        '
        Me.fr_tot_ger_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tot_ger_6.Enabled = False
        Me.fr_tot_ger_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_tot_ger_6.Location = New System.Drawing.Point(4, 19)
        Me.fr_tot_ger_6.Name = "fr_tot_ger_6"
        Me.fr_tot_ger_6.ReadOnly = True
        Me.fr_tot_ger_6.Size = New System.Drawing.Size(79, 29)
        Me.fr_tot_ger_6.TabIndex = 10126
        Me.fr_tot_ger_6.Text = "0"
        '
        'fr_nome_mat_cartao_6
        '
        Me.fr_nome_mat_cartao_6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.fr_nome_mat_cartao_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_nome_mat_cartao_6.Enabled = False
        Me.fr_nome_mat_cartao_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fr_nome_mat_cartao_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_nome_mat_cartao_6.FormattingEnabled = True
        Me.fr_nome_mat_cartao_6.Location = New System.Drawing.Point(140, 3)
        Me.fr_nome_mat_cartao_6.Name = "fr_nome_mat_cartao_6"
        Me.fr_nome_mat_cartao_6.Size = New System.Drawing.Size(385, 32)
        Me.fr_nome_mat_cartao_6.TabIndex = 10146
        '
        'fr_quantidade_cartao_6
        '
        Me.fr_quantidade_cartao_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_quantidade_cartao_6.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_quantidade_cartao_6.Location = New System.Drawing.Point(6, 26)
        Me.fr_quantidade_cartao_6.Name = "fr_quantidade_cartao_6"
        Me.fr_quantidade_cartao_6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.fr_quantidade_cartao_6.Size = New System.Drawing.Size(183, 26)
        Me.fr_quantidade_cartao_6.TabIndex = 0
        Me.fr_quantidade_cartao_6.Tag = ""
        Me.fr_quantidade_cartao_6.Text = "0"
        Me.fr_quantidade_cartao_6.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label36
        '
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label36.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(0, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(195, 23)
        Me.Label36.TabIndex = 10129
        Me.Label36.Text = "Quantidade"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fr_cartao_cliente_6
        '
        Me.fr_cartao_cliente_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_cartao_cliente_6.Dock = System.Windows.Forms.DockStyle.Left
        Me.fr_cartao_cliente_6.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_cartao_cliente_6.Location = New System.Drawing.Point(88, 0)
        Me.fr_cartao_cliente_6.Name = "fr_cartao_cliente_6"
        Me.fr_cartao_cliente_6.Size = New System.Drawing.Size(118, 26)
        Me.fr_cartao_cliente_6.TabIndex = 0
        '
        'fr_devolvidas_6
        '
        Me.fr_devolvidas_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_devolvidas_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.fr_devolvidas_6.Location = New System.Drawing.Point(3, 22)
        Me.fr_devolvidas_6.Name = "fr_devolvidas_6"
        Me.fr_devolvidas_6.Size = New System.Drawing.Size(92, 26)
        Me.fr_devolvidas_6.TabIndex = 3
        Me.fr_devolvidas_6.Text = "0"
        '
        'fr_valor_6
        '
        Me.fr_valor_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_valor_6.Enabled = False
        Me.fr_valor_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.fr_valor_6.Location = New System.Drawing.Point(52, 20)
        Me.fr_valor_6.Name = "fr_valor_6"
        Me.fr_valor_6.Size = New System.Drawing.Size(127, 26)
        Me.fr_valor_6.TabIndex = 2
        Me.fr_valor_6.Text = "0"
        '
        'CbxPagoFech
        '
        Me.CbxPagoFech.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CbxPagoFech.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbxPagoFech.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CbxPagoFech.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxPagoFech.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CbxPagoFech.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbxPagoFech.FormattingEnabled = True
        Me.CbxPagoFech.Items.AddRange(New Object() {"", "Dinheiro", "Cartão Débito", "Cartão Crédito", "Satélite", "Vale", "Cheque", "Crédito online"})
        Me.CbxPagoFech.Location = New System.Drawing.Point(6, 22)
        Me.CbxPagoFech.Name = "CbxPagoFech"
        Me.CbxPagoFech.Size = New System.Drawing.Size(173, 29)
        Me.CbxPagoFech.TabIndex = 1
        '
        'fr_troco_6
        '
        Me.fr_troco_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_troco_6.Enabled = False
        Me.fr_troco_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.fr_troco_6.ForeColor = System.Drawing.Color.Red
        Me.fr_troco_6.Location = New System.Drawing.Point(4, 23)
        Me.fr_troco_6.Name = "fr_troco_6"
        Me.fr_troco_6.ReadOnly = True
        Me.fr_troco_6.Size = New System.Drawing.Size(75, 26)
        Me.fr_troco_6.TabIndex = 6050
        Me.fr_troco_6.Text = "0,00"
        '
        'CbxPagoForma
        '
        Me.CbxPagoForma.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CbxPagoForma.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbxPagoForma.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CbxPagoForma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxPagoForma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CbxPagoForma.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbxPagoForma.FormattingEnabled = True
        Me.CbxPagoForma.Items.AddRange(New Object() {"", "Dinheiro", "Cartão Débito", "Cartão Crédito", "Satélite", "Vale", "Cheque", "Crédito online"})
        Me.CbxPagoForma.Location = New System.Drawing.Point(3, 24)
        Me.CbxPagoForma.Name = "CbxPagoForma"
        Me.CbxPagoForma.Size = New System.Drawing.Size(186, 28)
        Me.CbxPagoForma.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(195, 24)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Tipo de pagamento"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 180000
        '
        'PrintDocument1
        '
        Me.PrintDocument1.OriginAtMargins = Global.Controle.My.MySettings.Default.impressao
        '
        'PrintDocument4
        '
        '
        'PrintDocument6
        '
        '
        'Timer2
        '
        Me.Timer2.Interval = 10000
        '
        'txtCount
        '
        Me.txtCount.AutoSize = True
        Me.txtCount.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txtCount.ForeColor = System.Drawing.Color.Maroon
        Me.txtCount.Location = New System.Drawing.Point(128, 8)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(21, 24)
        Me.txtCount.TabIndex = 10082
        Me.txtCount.Text = "0"
        '
        'txtCount1
        '
        Me.txtCount1.AutoSize = True
        Me.txtCount1.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txtCount1.ForeColor = System.Drawing.Color.Maroon
        Me.txtCount1.Location = New System.Drawing.Point(133, 6)
        Me.txtCount1.Name = "txtCount1"
        Me.txtCount1.Size = New System.Drawing.Size(21, 24)
        Me.txtCount1.TabIndex = 10082
        Me.txtCount1.Text = "0"
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 20000
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FechaToolStripMenuItem, Me.BloquearToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(163, 56)
        '
        'FechaToolStripMenuItem
        '
        Me.FechaToolStripMenuItem.Image = CType(resources.GetObject("FechaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FechaToolStripMenuItem.Name = "FechaToolStripMenuItem"
        Me.FechaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FechaToolStripMenuItem.Size = New System.Drawing.Size(162, 26)
        Me.FechaToolStripMenuItem.Text = "&Fechar"
        '
        'BloquearToolStripMenuItem
        '
        Me.BloquearToolStripMenuItem.Name = "BloquearToolStripMenuItem"
        Me.BloquearToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BloquearToolStripMenuItem.Size = New System.Drawing.Size(162, 26)
        Me.BloquearToolStripMenuItem.Text = "&Bloquear"
        '
        'Timer_Atualizar_vendas
        '
        Me.Timer_Atualizar_vendas.Interval = 5000
        '
        'Timer_Enebaled_timer_atualizar
        '
        Me.Timer_Enebaled_timer_atualizar.Interval = 50000
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.chk_imprimir)
        Me.Panel7.Controls.Add(Me.Label24)
        Me.Panel7.Controls.Add(Me.Label22)
        Me.Panel7.Controls.Add(Me.Label21)
        Me.Panel7.Controls.Add(Me.tx_saldo)
        Me.Panel7.Controls.Add(Me.tx_usado)
        Me.Panel7.Controls.Add(Me.tx_limite)
        Me.Panel7.Controls.Add(Me.BtnObservacao)
        Me.Panel7.Controls.Add(Me.Btn_limpa_cartao)
        Me.Panel7.Controls.Add(Me.Panel30)
        Me.Panel7.Controls.Add(Me.Panel26)
        Me.Panel7.Controls.Add(Me.Panel25)
        Me.Panel7.Controls.Add(Me.Panel24)
        Me.Panel7.Controls.Add(Me.Panel6)
        Me.Panel7.Controls.Add(Me.Panel4)
        Me.Panel7.Controls.Add(Me.Panel5)
        Me.Panel7.Controls.Add(Me.Panel3)
        Me.Panel7.Controls.Add(Me.Panel2)
        Me.Panel7.Controls.Add(Me.Panel1)
        Me.Panel7.Location = New System.Drawing.Point(46, 4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(418, 340)
        Me.Panel7.TabIndex = 0
        '
        'chk_imprimir
        '
        Me.chk_imprimir.AutoSize = True
        Me.chk_imprimir.Checked = True
        Me.chk_imprimir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_imprimir.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_imprimir.Location = New System.Drawing.Point(311, 237)
        Me.chk_imprimir.Name = "chk_imprimir"
        Me.chk_imprimir.Size = New System.Drawing.Size(73, 24)
        Me.chk_imprimir.TabIndex = 101587
        Me.chk_imprimir.Text = "Imprimir"
        Me.chk_imprimir.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(3, 303)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(67, 26)
        Me.Label24.TabIndex = 101586
        Me.Label24.Text = "Limite:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(201, 268)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(88, 26)
        Me.Label22.TabIndex = 101585
        Me.Label22.Text = "Usado"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(305, 267)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 26)
        Me.Label21.TabIndex = 101584
        Me.Label21.Text = "Saldo"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tx_saldo
        '
        Me.tx_saldo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tx_saldo.Enabled = False
        Me.tx_saldo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.tx_saldo.Location = New System.Drawing.Point(304, 295)
        Me.tx_saldo.Name = "tx_saldo"
        Me.tx_saldo.ReadOnly = True
        Me.tx_saldo.Size = New System.Drawing.Size(108, 29)
        Me.tx_saldo.TabIndex = 10207
        Me.tx_saldo.Text = "0"
        '
        'tx_usado
        '
        Me.tx_usado.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tx_usado.Enabled = False
        Me.tx_usado.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.tx_usado.Location = New System.Drawing.Point(190, 295)
        Me.tx_usado.Name = "tx_usado"
        Me.tx_usado.ReadOnly = True
        Me.tx_usado.Size = New System.Drawing.Size(108, 29)
        Me.tx_usado.TabIndex = 10206
        Me.tx_usado.Text = "0"
        '
        'tx_limite
        '
        Me.tx_limite.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tx_limite.Enabled = False
        Me.tx_limite.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.tx_limite.Location = New System.Drawing.Point(76, 295)
        Me.tx_limite.Name = "tx_limite"
        Me.tx_limite.ReadOnly = True
        Me.tx_limite.Size = New System.Drawing.Size(108, 29)
        Me.tx_limite.TabIndex = 10131
        Me.tx_limite.Text = "0"
        '
        'BtnObservacao
        '
        Me.BtnObservacao.BackColor = System.Drawing.Color.White
        Me.BtnObservacao.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnObservacao.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnObservacao.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnObservacao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnObservacao.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnObservacao.Location = New System.Drawing.Point(214, 229)
        Me.BtnObservacao.Name = "BtnObservacao"
        Me.BtnObservacao.Size = New System.Drawing.Size(90, 36)
        Me.BtnObservacao.TabIndex = 10205
        Me.BtnObservacao.Text = "Observação"
        Me.BtnObservacao.UseVisualStyleBackColor = False
        Me.BtnObservacao.Visible = False
        '
        'Btn_limpa_cartao
        '
        Me.Btn_limpa_cartao.BackColor = System.Drawing.Color.Transparent
        Me.Btn_limpa_cartao.BackgroundImage = CType(resources.GetObject("Btn_limpa_cartao.BackgroundImage"), System.Drawing.Image)
        Me.Btn_limpa_cartao.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_limpa_cartao.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Btn_limpa_cartao.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_limpa_cartao.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_limpa_cartao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_limpa_cartao.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_limpa_cartao.Location = New System.Drawing.Point(366, 7)
        Me.Btn_limpa_cartao.Name = "Btn_limpa_cartao"
        Me.Btn_limpa_cartao.Size = New System.Drawing.Size(32, 30)
        Me.Btn_limpa_cartao.TabIndex = 10204
        Me.Btn_limpa_cartao.UseVisualStyleBackColor = False
        '
        'Panel30
        '
        Me.Panel30.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel30.Controls.Add(Me.fr_tot_rec_6)
        Me.Panel30.Controls.Add(Me.Label15)
        Me.Panel30.Location = New System.Drawing.Point(306, 172)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(87, 54)
        Me.Panel30.TabIndex = 10203
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label15.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 23)
        Me.Label15.TabIndex = 68
        Me.Label15.Text = "Recebido"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel26
        '
        Me.Panel26.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel26.Controls.Add(Me.fr_tot_dev_6)
        Me.Panel26.Controls.Add(Me.Label13)
        Me.Panel26.Location = New System.Drawing.Point(218, 172)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(86, 54)
        Me.Panel26.TabIndex = 10202
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label13.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 18)
        Me.Label13.TabIndex = 68
        Me.Label13.Text = "Devol."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel25
        '
        Me.Panel25.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.fr_tot_pag_6)
        Me.Panel25.Controls.Add(Me.Label12)
        Me.Panel25.Location = New System.Drawing.Point(306, 117)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(87, 53)
        Me.Panel25.TabIndex = 10201
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 22)
        Me.Label12.TabIndex = 68
        Me.Label12.Text = "Pago"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.fr_tot_ger_6)
        Me.Panel24.Controls.Add(Me.Label11)
        Me.Panel24.Location = New System.Drawing.Point(218, 118)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(86, 52)
        Me.Panel24.TabIndex = 10200
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label11.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 20)
        Me.Label11.TabIndex = 68
        Me.Label11.Text = "Total"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.chk_divida)
        Me.Panel6.Controls.Add(Me.ChkNaoPodeEntrar)
        Me.Panel6.Controls.Add(Me.fr_cliente_cartao_6)
        Me.Panel6.Controls.Add(Me.ChkNaoPodeSair)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Location = New System.Drawing.Point(3, 46)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(395, 61)
        Me.Panel6.TabIndex = 10199
        '
        'chk_divida
        '
        Me.chk_divida.AutoSize = True
        Me.chk_divida.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.chk_divida.ForeColor = System.Drawing.Color.Black
        Me.chk_divida.Location = New System.Drawing.Point(7, 34)
        Me.chk_divida.Name = "chk_divida"
        Me.chk_divida.Size = New System.Drawing.Size(123, 25)
        Me.chk_divida.TabIndex = 101584
        Me.chk_divida.Text = "Lançar Divida"
        Me.chk_divida.UseVisualStyleBackColor = True
        '
        'ChkNaoPodeEntrar
        '
        Me.ChkNaoPodeEntrar.AutoSize = True
        Me.ChkNaoPodeEntrar.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.ChkNaoPodeEntrar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ChkNaoPodeEntrar.Location = New System.Drawing.Point(251, 34)
        Me.ChkNaoPodeEntrar.Name = "ChkNaoPodeEntrar"
        Me.ChkNaoPodeEntrar.Size = New System.Drawing.Size(139, 25)
        Me.ChkNaoPodeEntrar.TabIndex = 101583
        Me.ChkNaoPodeEntrar.Text = "Não pode entrar"
        Me.ChkNaoPodeEntrar.UseVisualStyleBackColor = True
        '
        'ChkNaoPodeSair
        '
        Me.ChkNaoPodeSair.AutoSize = True
        Me.ChkNaoPodeSair.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.ChkNaoPodeSair.ForeColor = System.Drawing.Color.Black
        Me.ChkNaoPodeSair.Location = New System.Drawing.Point(132, 34)
        Me.ChkNaoPodeSair.Name = "ChkNaoPodeSair"
        Me.ChkNaoPodeSair.Size = New System.Drawing.Size(123, 25)
        Me.ChkNaoPodeSair.TabIndex = 101582
        Me.ChkNaoPodeSair.Text = "Não pode sair"
        Me.ChkNaoPodeSair.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(-1, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 26)
        Me.Label4.TabIndex = 10072
        Me.Label4.Text = "Cliente   :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Bt_confirma_6)
        Me.Panel4.Location = New System.Drawing.Point(142, 241)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(59, 52)
        Me.Panel4.TabIndex = 5
        '
        'Bt_confirma_6
        '
        Me.Bt_confirma_6.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Bt_confirma_6.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Bt_confirma_6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Bt_confirma_6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Bt_confirma_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bt_confirma_6.Image = CType(resources.GetObject("Bt_confirma_6.Image"), System.Drawing.Image)
        Me.Bt_confirma_6.Location = New System.Drawing.Point(4, 4)
        Me.Bt_confirma_6.Name = "Bt_confirma_6"
        Me.Bt_confirma_6.Size = New System.Drawing.Size(48, 43)
        Me.Bt_confirma_6.TabIndex = 0
        Me.Bt_confirma_6.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.DtpPermanencia)
        Me.Panel5.Controls.Add(Me.Label84)
        Me.Panel5.Location = New System.Drawing.Point(4, 241)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(128, 52)
        Me.Panel5.TabIndex = 4
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.CbxPagoForma)
        Me.Panel3.Location = New System.Drawing.Point(4, 176)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(197, 60)
        Me.Panel3.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.fr_quantidade_cartao_6)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Location = New System.Drawing.Point(3, 113)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(197, 60)
        Me.Panel2.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PanelLimiteCredito)
        Me.Panel1.Controls.Add(Me.fr_cartao_cliente_6)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Location = New System.Drawing.Point(3, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(360, 30)
        Me.Panel1.TabIndex = 0
        '
        'PanelLimiteCredito
        '
        Me.PanelLimiteCredito.Controls.Add(Me.TxtLimiteCred)
        Me.PanelLimiteCredito.Controls.Add(Me.Label16)
        Me.PanelLimiteCredito.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLimiteCredito.Location = New System.Drawing.Point(206, 0)
        Me.PanelLimiteCredito.Name = "PanelLimiteCredito"
        Me.PanelLimiteCredito.Size = New System.Drawing.Size(156, 28)
        Me.PanelLimiteCredito.TabIndex = 10074
        Me.PanelLimiteCredito.Visible = False
        '
        'TxtLimiteCred
        '
        Me.TxtLimiteCred.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtLimiteCred.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLimiteCred.Location = New System.Drawing.Point(52, 1)
        Me.TxtLimiteCred.Name = "TxtLimiteCred"
        Me.TxtLimiteCred.Size = New System.Drawing.Size(101, 26)
        Me.TxtLimiteCred.TabIndex = 10074
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label16.Font = New System.Drawing.Font("Franklin Gothic Demi", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(58, 28)
        Me.Label16.TabIndex = 10073
        Me.Label16.Text = "L. Créd."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label14.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 28)
        Me.Label14.TabIndex = 10072
        Me.Label14.Text = "Cartão   :"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel34
        '
        Me.Panel34.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel34.Controls.Add(Me.PictureBox1)
        Me.Panel34.Controls.Add(Me.TxtValorCartaoCobrado)
        Me.Panel34.Controls.Add(Me.Label6)
        Me.Panel34.Location = New System.Drawing.Point(3, 61)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(188, 52)
        Me.Panel34.TabIndex = 10205
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(41, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 10197
        Me.PictureBox1.TabStop = False
        '
        'TxtValorCartaoCobrado
        '
        Me.TxtValorCartaoCobrado.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtValorCartaoCobrado.Enabled = False
        Me.TxtValorCartaoCobrado.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtValorCartaoCobrado.Location = New System.Drawing.Point(49, 19)
        Me.TxtValorCartaoCobrado.Name = "TxtValorCartaoCobrado"
        Me.TxtValorCartaoCobrado.Size = New System.Drawing.Size(132, 26)
        Me.TxtValorCartaoCobrado.TabIndex = 2
        Me.TxtValorCartaoCobrado.Text = "0,00"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(44, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(123, 16)
        Me.Label6.TabIndex = 67
        Me.Label6.Text = "Valor Cobrado"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.Panel18)
        Me.Panel8.Controls.Add(Me.PanelRake)
        Me.Panel8.Controls.Add(Me.Panel15)
        Me.Panel8.Controls.Add(Me.Panel14)
        Me.Panel8.Controls.Add(Me.Panel13)
        Me.Panel8.Controls.Add(Me.Panel12)
        Me.Panel8.Controls.Add(Me.Panel11)
        Me.Panel8.Controls.Add(Me.Panel10)
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Location = New System.Drawing.Point(663, 55)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(541, 183)
        Me.Panel8.TabIndex = 15
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.fr_bar_6)
        Me.Panel18.Controls.Add(Me.Label23)
        Me.Panel18.Location = New System.Drawing.Point(269, 110)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(132, 66)
        Me.Panel18.TabIndex = 10202
        '
        'PanelRake
        '
        Me.PanelRake.BackColor = System.Drawing.Color.AliceBlue
        Me.PanelRake.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRake.Controls.Add(Me.fr_rake_6)
        Me.PanelRake.Controls.Add(Me.LblRakeText)
        Me.PanelRake.Location = New System.Drawing.Point(403, 110)
        Me.PanelRake.Name = "PanelRake"
        Me.PanelRake.Size = New System.Drawing.Size(132, 66)
        Me.PanelRake.TabIndex = 10200
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.fr_devol_6)
        Me.Panel15.Controls.Add(Me.Label66)
        Me.Panel15.Location = New System.Drawing.Point(136, 110)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(132, 66)
        Me.Panel15.TabIndex = 10199
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.fr_pagas_6)
        Me.Panel14.Controls.Add(Me.fr_pago)
        Me.Panel14.Location = New System.Drawing.Point(3, 110)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(132, 66)
        Me.Panel14.TabIndex = 10198
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.fr_saldo_6)
        Me.Panel13.Controls.Add(Me.Label98)
        Me.Panel13.Location = New System.Drawing.Point(403, 43)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(132, 66)
        Me.Panel13.TabIndex = 10197
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.fr_tot_vale_6)
        Me.Panel12.Controls.Add(Me.Label97)
        Me.Panel12.Location = New System.Drawing.Point(269, 43)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(132, 66)
        Me.Panel12.TabIndex = 10196
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.Label67)
        Me.Panel11.Controls.Add(Me.fr_recebido_6)
        Me.Panel11.Location = New System.Drawing.Point(136, 43)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(132, 66)
        Me.Panel11.TabIndex = 10195
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.fr_total_6)
        Me.Panel10.Controls.Add(Me.Label69)
        Me.Panel10.Location = New System.Drawing.Point(3, 43)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(132, 66)
        Me.Panel10.TabIndex = 10194
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.fr_nome_mat_cartao_6)
        Me.Panel9.Controls.Add(Me.Label9)
        Me.Panel9.Location = New System.Drawing.Point(3, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(532, 40)
        Me.Panel9.TabIndex = 10193
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(1, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(149, 26)
        Me.Label9.TabIndex = 10072
        Me.Label9.Text = "Nome Produto  :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel17
        '
        Me.Panel17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel17.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.DataGridView8)
        Me.Panel17.Controls.Add(Me.Btn_RJ)
        Me.Panel17.Controls.Add(Me.Panel36)
        Me.Panel17.Font = New System.Drawing.Font("Franklin Gothic Medium", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel17.Location = New System.Drawing.Point(46, 335)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(735, 213)
        Me.Panel17.TabIndex = 101571
        '
        'DataGridView8
        '
        Me.DataGridView8.AllowDrop = True
        Me.DataGridView8.AllowUserToAddRows = False
        Me.DataGridView8.AllowUserToDeleteRows = False
        Me.DataGridView8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView8.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView8.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView8.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView8.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DataGridView8.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DataGridView8.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView8.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView8.GridColor = System.Drawing.Color.Black
        Me.DataGridView8.Location = New System.Drawing.Point(3, 45)
        Me.DataGridView8.MultiSelect = False
        Me.DataGridView8.Name = "DataGridView8"
        Me.DataGridView8.ReadOnly = True
        Me.DataGridView8.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DataGridView8.RowHeadersVisible = False
        Me.DataGridView8.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView8.Size = New System.Drawing.Size(727, 163)
        Me.DataGridView8.TabIndex = 101575
        '
        'Btn_RJ
        '
        Me.Btn_RJ.BackColor = System.Drawing.Color.White
        Me.Btn_RJ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_RJ.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_RJ.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_RJ.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_RJ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_RJ.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_RJ.Location = New System.Drawing.Point(249, 3)
        Me.Btn_RJ.Name = "Btn_RJ"
        Me.Btn_RJ.Size = New System.Drawing.Size(117, 39)
        Me.Btn_RJ.TabIndex = 101574
        Me.Btn_RJ.Text = "Relação Jogadores"
        Me.Btn_RJ.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Btn_RJ.UseVisualStyleBackColor = False
        '
        'Panel36
        '
        Me.Panel36.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel36.Controls.Add(Me.txtCount)
        Me.Panel36.Controls.Add(Me.Label7)
        Me.Panel36.Location = New System.Drawing.Point(3, 3)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(243, 39)
        Me.Panel36.TabIndex = 101572
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label7.Location = New System.Drawing.Point(3, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(124, 24)
        Me.Label7.TabIndex = 10081
        Me.Label7.Text = "Registrado(s):"
        '
        'Panel32
        '
        Me.Panel32.BackColor = System.Drawing.Color.White
        Me.Panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel32.Controls.Add(Me.Lbl_encabe_caixa)
        Me.Panel32.Location = New System.Drawing.Point(466, 4)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(194, 32)
        Me.Panel32.TabIndex = 101573
        '
        'Lbl_encabe_caixa
        '
        Me.Lbl_encabe_caixa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_encabe_caixa.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Lbl_encabe_caixa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_encabe_caixa.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_encabe_caixa.ForeColor = System.Drawing.Color.White
        Me.Lbl_encabe_caixa.Location = New System.Drawing.Point(3, 3)
        Me.Lbl_encabe_caixa.Name = "Lbl_encabe_caixa"
        Me.Lbl_encabe_caixa.Size = New System.Drawing.Size(187, 27)
        Me.Lbl_encabe_caixa.TabIndex = 0
        Me.Lbl_encabe_caixa.Text = "FECHAR CONTA"
        Me.Lbl_encabe_caixa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel27
        '
        Me.Panel27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel27.Controls.Add(Me.Panel34)
        Me.Panel27.Controls.Add(Me.Panel19)
        Me.Panel27.Controls.Add(Me.Panel21)
        Me.Panel27.Controls.Add(Me.Panel22)
        Me.Panel27.Controls.Add(Me.Panel23)
        Me.Panel27.Controls.Add(Me.Panel29)
        Me.Panel27.Controls.Add(Me.Panel28)
        Me.Panel27.Location = New System.Drawing.Point(465, 36)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(195, 292)
        Me.Panel27.TabIndex = 101572
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.fr_pago_6)
        Me.Panel19.Controls.Add(Me.Label1)
        Me.Panel19.Location = New System.Drawing.Point(4, 233)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(101, 54)
        Me.Panel19.TabIndex = 10196
        '
        'fr_pago_6
        '
        Me.fr_pago_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_pago_6.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.fr_pago_6.Location = New System.Drawing.Point(4, 20)
        Me.fr_pago_6.Name = "fr_pago_6"
        Me.fr_pago_6.Size = New System.Drawing.Size(90, 26)
        Me.fr_pago_6.TabIndex = 10200
        Me.fr_pago_6.Text = "0"
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 23)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "Pago"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.fr_troco_6)
        Me.Panel21.Controls.Add(Me.lbl_troco)
        Me.Panel21.Location = New System.Drawing.Point(105, 172)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(86, 57)
        Me.Panel21.TabIndex = 10197
        '
        'lbl_troco
        '
        Me.lbl_troco.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_troco.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.lbl_troco.ForeColor = System.Drawing.Color.Red
        Me.lbl_troco.Location = New System.Drawing.Point(0, 0)
        Me.lbl_troco.Name = "lbl_troco"
        Me.lbl_troco.Size = New System.Drawing.Size(84, 24)
        Me.lbl_troco.TabIndex = 68
        Me.lbl_troco.Text = "Troco "
        Me.lbl_troco.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel22.Controls.Add(Me.Bt_fecha_6)
        Me.Panel22.Location = New System.Drawing.Point(121, 235)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(58, 51)
        Me.Panel22.TabIndex = 10197
        '
        'Bt_fecha_6
        '
        Me.Bt_fecha_6.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Bt_fecha_6.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Bt_fecha_6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Bt_fecha_6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Bt_fecha_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bt_fecha_6.Image = CType(resources.GetObject("Bt_fecha_6.Image"), System.Drawing.Image)
        Me.Bt_fecha_6.Location = New System.Drawing.Point(3, 3)
        Me.Bt_fecha_6.Name = "Bt_fecha_6"
        Me.Bt_fecha_6.Size = New System.Drawing.Size(48, 43)
        Me.Bt_fecha_6.TabIndex = 4
        Me.Bt_fecha_6.UseVisualStyleBackColor = True
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.fr_devolvidas_6)
        Me.Panel23.Controls.Add(Me.Label8)
        Me.Panel23.Location = New System.Drawing.Point(3, 172)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(101, 57)
        Me.Panel23.TabIndex = 10195
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 26)
        Me.Label8.TabIndex = 10127
        Me.Label8.Text = "Devol."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel29
        '
        Me.Panel29.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel29.Controls.Add(Me.PictureBox2)
        Me.Panel29.Controls.Add(Me.fr_valor_6)
        Me.Panel29.Controls.Add(Me.Label27)
        Me.Panel29.Location = New System.Drawing.Point(3, 117)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(188, 53)
        Me.Panel29.TabIndex = 10194
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(4, 2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(41, 46)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 10197
        Me.PictureBox2.TabStop = False
        '
        'Label27
        '
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label27.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(49, -2)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(130, 25)
        Me.Label27.TabIndex = 67
        Me.Label27.Text = "Valor a Pagar R$"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel28
        '
        Me.Panel28.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel28.Controls.Add(Me.CbxPagoFech)
        Me.Panel28.Controls.Add(Me.Label10)
        Me.Panel28.Location = New System.Drawing.Point(1, 1)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(190, 57)
        Me.Panel28.TabIndex = 10193
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(188, 19)
        Me.Label10.TabIndex = 10072
        Me.Label10.Text = "Tipo de pagamento"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel20
        '
        Me.Panel20.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel20.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.DataGridView9)
        Me.Panel20.Controls.Add(Me.BtnImprimir)
        Me.Panel20.Controls.Add(Me.Panel31)
        Me.Panel20.Controls.Add(Me.Bt_exclui_6)
        Me.Panel20.Font = New System.Drawing.Font("Franklin Gothic Medium", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel20.Location = New System.Drawing.Point(787, 335)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(418, 213)
        Me.Panel20.TabIndex = 101574
        '
        'BtnImprimir
        '
        Me.BtnImprimir.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnImprimir.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnImprimir.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnImprimir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImprimir.Image = CType(resources.GetObject("BtnImprimir.Image"), System.Drawing.Image)
        Me.BtnImprimir.Location = New System.Drawing.Point(251, 3)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(48, 39)
        Me.BtnImprimir.TabIndex = 0
        Me.BtnImprimir.UseVisualStyleBackColor = True
        '
        'Panel31
        '
        Me.Panel31.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel31.Controls.Add(Me.txtCount1)
        Me.Panel31.Controls.Add(Me.Label5)
        Me.Panel31.Location = New System.Drawing.Point(4, 3)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(243, 39)
        Me.Panel31.TabIndex = 101573
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 21)
        Me.Label5.TabIndex = 10081
        Me.Label5.Text = "Registrado(s):"
        '
        'Bt_exclui_6
        '
        Me.Bt_exclui_6.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Bt_exclui_6.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Bt_exclui_6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Bt_exclui_6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Bt_exclui_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bt_exclui_6.Image = CType(resources.GetObject("Bt_exclui_6.Image"), System.Drawing.Image)
        Me.Bt_exclui_6.Location = New System.Drawing.Point(357, 4)
        Me.Bt_exclui_6.Name = "Bt_exclui_6"
        Me.Bt_exclui_6.Size = New System.Drawing.Size(48, 39)
        Me.Bt_exclui_6.TabIndex = 10132
        Me.Bt_exclui_6.UseVisualStyleBackColor = True
        Me.Bt_exclui_6.Visible = False
        '
        'Panel_documento
        '
        Me.Panel_documento.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_documento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_documento.Controls.Add(Me.Btn_torneios)
        Me.Panel_documento.Controls.Add(Me.Btn_ranking)
        Me.Panel_documento.Controls.Add(Me.Btn_Produtos)
        Me.Panel_documento.Controls.Add(Me.Btn_Cliente)
        Me.Panel_documento.Controls.Add(Me.Btn_incluir_torneio)
        Me.Panel_documento.Controls.Add(Me.Btn_Vincular_cartao)
        Me.Panel_documento.Controls.Add(Me.Btn_Bar)
        Me.Panel_documento.Controls.Add(Me.Btn_Cartaoes_abertos)
        Me.Panel_documento.Controls.Add(Me.Btn_atualizar)
        Me.Panel_documento.Controls.Add(Me.Btn_trocar_caixa)
        Me.Panel_documento.Location = New System.Drawing.Point(663, 3)
        Me.Panel_documento.Name = "Panel_documento"
        Me.Panel_documento.Size = New System.Drawing.Size(542, 51)
        Me.Panel_documento.TabIndex = 101575
        '
        'Btn_torneios
        '
        Me.Btn_torneios.BackColor = System.Drawing.Color.Transparent
        Me.Btn_torneios.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_torneios.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_torneios.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_torneios.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_torneios.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_torneios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_torneios.ForeColor = System.Drawing.Color.Black
        Me.Btn_torneios.Image = CType(resources.GetObject("Btn_torneios.Image"), System.Drawing.Image)
        Me.Btn_torneios.Location = New System.Drawing.Point(387, 3)
        Me.Btn_torneios.Name = "Btn_torneios"
        Me.Btn_torneios.Size = New System.Drawing.Size(48, 43)
        Me.Btn_torneios.TabIndex = 10180
        Me.Btn_torneios.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_torneios.UseVisualStyleBackColor = False
        '
        'Btn_ranking
        '
        Me.Btn_ranking.BackColor = System.Drawing.Color.Transparent
        Me.Btn_ranking.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_ranking.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_ranking.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_ranking.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_ranking.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ranking.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ranking.ForeColor = System.Drawing.Color.Black
        Me.Btn_ranking.Image = CType(resources.GetObject("Btn_ranking.Image"), System.Drawing.Image)
        Me.Btn_ranking.Location = New System.Drawing.Point(487, 3)
        Me.Btn_ranking.Name = "Btn_ranking"
        Me.Btn_ranking.Size = New System.Drawing.Size(48, 43)
        Me.Btn_ranking.TabIndex = 10179
        Me.Btn_ranking.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_ranking.UseVisualStyleBackColor = False
        '
        'Btn_Produtos
        '
        Me.Btn_Produtos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Produtos.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Produtos.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Produtos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Produtos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Produtos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Produtos.Image = CType(resources.GetObject("Btn_Produtos.Image"), System.Drawing.Image)
        Me.Btn_Produtos.Location = New System.Drawing.Point(187, 3)
        Me.Btn_Produtos.Name = "Btn_Produtos"
        Me.Btn_Produtos.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Produtos.TabIndex = 10178
        Me.ToolTip1.SetToolTip(Me.Btn_Produtos, "Produtos")
        Me.Btn_Produtos.UseVisualStyleBackColor = True
        '
        'Btn_Cliente
        '
        Me.Btn_Cliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Cliente.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Cliente.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Cliente.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Cliente.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Cliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Cliente.Image = CType(resources.GetObject("Btn_Cliente.Image"), System.Drawing.Image)
        Me.Btn_Cliente.Location = New System.Drawing.Point(137, 3)
        Me.Btn_Cliente.Name = "Btn_Cliente"
        Me.Btn_Cliente.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Cliente.TabIndex = 10137
        Me.Btn_Cliente.UseVisualStyleBackColor = True
        '
        'Btn_incluir_torneio
        '
        Me.Btn_incluir_torneio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_incluir_torneio.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_incluir_torneio.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_incluir_torneio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_incluir_torneio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_incluir_torneio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_incluir_torneio.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_incluir_torneio.Image = CType(resources.GetObject("Btn_incluir_torneio.Image"), System.Drawing.Image)
        Me.Btn_incluir_torneio.Location = New System.Drawing.Point(337, 3)
        Me.Btn_incluir_torneio.Name = "Btn_incluir_torneio"
        Me.Btn_incluir_torneio.Size = New System.Drawing.Size(48, 43)
        Me.Btn_incluir_torneio.TabIndex = 10133
        Me.Btn_incluir_torneio.UseVisualStyleBackColor = True
        '
        'Btn_Vincular_cartao
        '
        Me.Btn_Vincular_cartao.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Vincular_cartao.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Vincular_cartao.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Vincular_cartao.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Vincular_cartao.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Vincular_cartao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Vincular_cartao.Image = CType(resources.GetObject("Btn_Vincular_cartao.Image"), System.Drawing.Image)
        Me.Btn_Vincular_cartao.Location = New System.Drawing.Point(237, 3)
        Me.Btn_Vincular_cartao.Name = "Btn_Vincular_cartao"
        Me.Btn_Vincular_cartao.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Vincular_cartao.TabIndex = 10134
        Me.Btn_Vincular_cartao.UseVisualStyleBackColor = True
        '
        'Btn_Bar
        '
        Me.Btn_Bar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Bar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Bar.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Bar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Bar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Bar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Bar.Image = CType(resources.GetObject("Btn_Bar.Image"), System.Drawing.Image)
        Me.Btn_Bar.Location = New System.Drawing.Point(287, 3)
        Me.Btn_Bar.Name = "Btn_Bar"
        Me.Btn_Bar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Bar.TabIndex = 10135
        Me.Btn_Bar.UseVisualStyleBackColor = True
        '
        'Btn_Cartaoes_abertos
        '
        Me.Btn_Cartaoes_abertos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Cartaoes_abertos.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Cartaoes_abertos.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Cartaoes_abertos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Cartaoes_abertos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Cartaoes_abertos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Cartaoes_abertos.Image = CType(resources.GetObject("Btn_Cartaoes_abertos.Image"), System.Drawing.Image)
        Me.Btn_Cartaoes_abertos.Location = New System.Drawing.Point(437, 3)
        Me.Btn_Cartaoes_abertos.Name = "Btn_Cartaoes_abertos"
        Me.Btn_Cartaoes_abertos.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Cartaoes_abertos.TabIndex = 10136
        Me.Btn_Cartaoes_abertos.UseVisualStyleBackColor = True
        '
        'Btn_atualizar
        '
        Me.Btn_atualizar.BackColor = System.Drawing.Color.Transparent
        Me.Btn_atualizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_atualizar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_atualizar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_atualizar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_atualizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_atualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_atualizar.ForeColor = System.Drawing.Color.Black
        Me.Btn_atualizar.Image = CType(resources.GetObject("Btn_atualizar.Image"), System.Drawing.Image)
        Me.Btn_atualizar.Location = New System.Drawing.Point(87, 3)
        Me.Btn_atualizar.Name = "Btn_atualizar"
        Me.Btn_atualizar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_atualizar.TabIndex = 10502
        Me.Btn_atualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_atualizar.UseVisualStyleBackColor = False
        '
        'Btn_trocar_caixa
        '
        Me.Btn_trocar_caixa.BackColor = System.Drawing.Color.Transparent
        Me.Btn_trocar_caixa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_trocar_caixa.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_trocar_caixa.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_trocar_caixa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_trocar_caixa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_trocar_caixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_trocar_caixa.ForeColor = System.Drawing.Color.Black
        Me.Btn_trocar_caixa.Image = CType(resources.GetObject("Btn_trocar_caixa.Image"), System.Drawing.Image)
        Me.Btn_trocar_caixa.Location = New System.Drawing.Point(37, 3)
        Me.Btn_trocar_caixa.Name = "Btn_trocar_caixa"
        Me.Btn_trocar_caixa.Size = New System.Drawing.Size(48, 43)
        Me.Btn_trocar_caixa.TabIndex = 101566
        Me.Btn_trocar_caixa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_trocar_caixa.UseVisualStyleBackColor = False
        Me.Btn_trocar_caixa.Visible = False
        '
        'Lbl_Tititulo
        '
        Me.Lbl_Tititulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Tititulo.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Tititulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Tititulo.Font = New System.Drawing.Font("Impact", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tititulo.ForeColor = System.Drawing.Color.White
        Me.Lbl_Tititulo.Location = New System.Drawing.Point(7, 7)
        Me.Lbl_Tititulo.Name = "Lbl_Tititulo"
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(19, 511)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "FICHAS"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel_titulo
        '
        Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_titulo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_titulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
        Me.Panel_titulo.Location = New System.Drawing.Point(5, 54)
        Me.Panel_titulo.Name = "Panel_titulo"
        Me.Panel_titulo.Size = New System.Drawing.Size(33, 525)
        Me.Panel_titulo.TabIndex = 101567
        '
        'Timer4
        '
        Me.Timer4.Enabled = True
        Me.Timer4.Interval = 30000
        '
        'Panel33
        '
        Me.Panel33.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel33.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel33.Controls.Add(Me.Label2)
        Me.Panel33.Location = New System.Drawing.Point(46, 552)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(1159, 25)
        Me.Panel33.TabIndex = 101576
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Impact", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(6, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1147, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel35
        '
        Me.Panel35.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel35.Controls.Add(Me.TxtCaixa)
        Me.Panel35.Controls.Add(Me.Label17)
        Me.Panel35.Location = New System.Drawing.Point(5, 5)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(80, 58)
        Me.Panel35.TabIndex = 101577
        '
        'TxtCaixa
        '
        Me.TxtCaixa.BackColor = System.Drawing.Color.White
        Me.TxtCaixa.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.TxtCaixa.Location = New System.Drawing.Point(3, 24)
        Me.TxtCaixa.Name = "TxtCaixa"
        Me.TxtCaixa.Size = New System.Drawing.Size(72, 29)
        Me.TxtCaixa.TabIndex = 10141
        Me.TxtCaixa.Text = "0"
        Me.TxtCaixa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(78, 22)
        Me.Label17.TabIndex = 10142
        Me.Label17.Text = "CX."
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel37
        '
        Me.Panel37.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel37.Controls.Add(Me.TxtJackPote)
        Me.Panel37.Controls.Add(Me.Label18)
        Me.Panel37.Location = New System.Drawing.Point(89, 5)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(84, 58)
        Me.Panel37.TabIndex = 101578
        '
        'TxtJackPote
        '
        Me.TxtJackPote.BackColor = System.Drawing.Color.White
        Me.TxtJackPote.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.TxtJackPote.Location = New System.Drawing.Point(3, 23)
        Me.TxtJackPote.Name = "TxtJackPote"
        Me.TxtJackPote.Size = New System.Drawing.Size(76, 29)
        Me.TxtJackPote.TabIndex = 10141
        Me.TxtJackPote.Text = "0"
        Me.TxtJackPote.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label18.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(0, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(82, 22)
        Me.Label18.TabIndex = 10142
        Me.Label18.Text = "JP."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel38
        '
        Me.Panel38.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel38.Controls.Add(Me.TxtBar)
        Me.Panel38.Controls.Add(Me.Label19)
        Me.Panel38.Location = New System.Drawing.Point(177, 5)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(97, 58)
        Me.Panel38.TabIndex = 101579
        '
        'TxtBar
        '
        Me.TxtBar.BackColor = System.Drawing.Color.White
        Me.TxtBar.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.TxtBar.Location = New System.Drawing.Point(3, 24)
        Me.TxtBar.Name = "TxtBar"
        Me.TxtBar.Size = New System.Drawing.Size(89, 29)
        Me.TxtBar.TabIndex = 10141
        Me.TxtBar.Text = "0"
        Me.TxtBar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label19.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(0, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(95, 22)
        Me.Label19.TabIndex = 10142
        Me.Label19.Text = "Bar"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5129
        '
        Me.Panel5129.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel5129.Controls.Add(Me.Panel39)
        Me.Panel5129.Controls.Add(Me.Panel35)
        Me.Panel5129.Controls.Add(Me.Panel38)
        Me.Panel5129.Controls.Add(Me.Panel37)
        Me.Panel5129.Location = New System.Drawing.Point(665, 240)
        Me.Panel5129.Name = "Panel5129"
        Me.Panel5129.Size = New System.Drawing.Size(379, 67)
        Me.Panel5129.TabIndex = 101580
        '
        'Panel39
        '
        Me.Panel39.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel39.Controls.Add(Me.TxtBonus)
        Me.Panel39.Controls.Add(Me.Label20)
        Me.Panel39.Location = New System.Drawing.Point(278, 5)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(97, 58)
        Me.Panel39.TabIndex = 101580
        '
        'TxtBonus
        '
        Me.TxtBonus.BackColor = System.Drawing.Color.White
        Me.TxtBonus.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.TxtBonus.Location = New System.Drawing.Point(3, 24)
        Me.TxtBonus.Name = "TxtBonus"
        Me.TxtBonus.Size = New System.Drawing.Size(89, 29)
        Me.TxtBonus.TabIndex = 10141
        Me.TxtBonus.Text = "0"
        Me.TxtBonus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label20.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(0, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(95, 22)
        Me.Label20.TabIndex = 10142
        Me.Label20.Text = "Bônus "
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BTN_FICHALHO
        '
        Me.BTN_FICHALHO.BackColor = System.Drawing.Color.White
        Me.BTN_FICHALHO.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTN_FICHALHO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BTN_FICHALHO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BTN_FICHALHO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_FICHALHO.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.BTN_FICHALHO.Image = CType(resources.GetObject("BTN_FICHALHO.Image"), System.Drawing.Image)
        Me.BTN_FICHALHO.Location = New System.Drawing.Point(1153, 242)
        Me.BTN_FICHALHO.Name = "BTN_FICHALHO"
        Me.BTN_FICHALHO.Size = New System.Drawing.Size(47, 40)
        Me.BTN_FICHALHO.TabIndex = 101581
        Me.BTN_FICHALHO.UseVisualStyleBackColor = False
        '
        'Btnrelatorio
        '
        Me.Btnrelatorio.BackColor = System.Drawing.Color.White
        Me.Btnrelatorio.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btnrelatorio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btnrelatorio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btnrelatorio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btnrelatorio.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Btnrelatorio.Image = CType(resources.GetObject("Btnrelatorio.Image"), System.Drawing.Image)
        Me.Btnrelatorio.Location = New System.Drawing.Point(1101, 242)
        Me.Btnrelatorio.Name = "Btnrelatorio"
        Me.Btnrelatorio.Size = New System.Drawing.Size(47, 40)
        Me.Btnrelatorio.TabIndex = 10165
        Me.Btnrelatorio.UseVisualStyleBackColor = False
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.White
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(2, 2)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(42, 51)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 101568
        Me.PictureBox17.TabStop = False
        '
        'BtnCaixaGeral
        '
        Me.BtnCaixaGeral.BackColor = System.Drawing.Color.White
        Me.BtnCaixaGeral.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnCaixaGeral.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnCaixaGeral.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnCaixaGeral.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCaixaGeral.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCaixaGeral.Image = CType(resources.GetObject("BtnCaixaGeral.Image"), System.Drawing.Image)
        Me.BtnCaixaGeral.Location = New System.Drawing.Point(1049, 242)
        Me.BtnCaixaGeral.Name = "BtnCaixaGeral"
        Me.BtnCaixaGeral.Size = New System.Drawing.Size(47, 40)
        Me.BtnCaixaGeral.TabIndex = 101582
        Me.ToolTip1.SetToolTip(Me.BtnCaixaGeral, "Caixa Geral")
        Me.BtnCaixaGeral.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = Global.Controle.My.Resources.Resources.agregar_nuevo_documento_de_archivo_mas_icono_6249_48
        Me.Button1.Location = New System.Drawing.Point(1049, 286)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(47, 40)
        Me.Button1.TabIndex = 101583
        Me.ToolTip1.SetToolTip(Me.Button1, "Resumo do dia")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'FrmFicha
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(1208, 581)
        Me.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.BtnCaixaGeral)
        Me.Controls.Add(Me.BTN_FICHALHO)
        Me.Controls.Add(Me.Panel5129)
        Me.Controls.Add(Me.Panel33)
        Me.Controls.Add(Me.Panel_documento)
        Me.Controls.Add(Me.Btnrelatorio)
        Me.Controls.Add(Me.Panel20)
        Me.Controls.Add(Me.Panel32)
        Me.Controls.Add(Me.Panel27)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Controls.Add(Me.PictureBox17)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmFicha"
        Me.Text = ".:FICHAS:."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridView9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.Panel30.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelLimiteCredito.ResumeLayout(False)
        Me.PanelLimiteCredito.PerformLayout()
        Me.Panel34.ResumeLayout(False)
        Me.Panel34.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.PanelRake.ResumeLayout(False)
        Me.PanelRake.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        CType(Me.DataGridView8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel36.ResumeLayout(False)
        Me.Panel36.PerformLayout()
        Me.Panel32.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel28.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.Panel_documento.ResumeLayout(False)
        Me.Panel_titulo.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.Panel35.ResumeLayout(False)
        Me.Panel35.PerformLayout()
        Me.Panel37.ResumeLayout(False)
        Me.Panel37.PerformLayout()
        Me.Panel38.ResumeLayout(False)
        Me.Panel38.PerformLayout()
        Me.Panel5129.ResumeLayout(False)
        Me.Panel39.ResumeLayout(False)
        Me.Panel39.PerformLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
