Partial Class Frm_Telao
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Telao))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ConfiguraçãoesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FecharToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConfiguracaoesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SorteioMesasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SauirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Lbl_Minutos = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Lbl_Segundos = New System.Windows.Forms.Label()
        Me.txt_focus = New System.Windows.Forms.TextBox()
        Me.TimerFotosPub = New System.Windows.Forms.Timer(Me.components)
        Me.fr_ficha_10 = New System.Windows.Forms.TextBox()
        Me.fr_ficha_11 = New System.Windows.Forms.TextBox()
        Me.fr_ficha_12 = New System.Windows.Forms.TextBox()
        Me.fr_ficha_13 = New System.Windows.Forms.TextBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Lbl_proximo_Blinds = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.LblAntAtual = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Lbl_BlindsAtual = New System.Windows.Forms.Label()
        Me.Lbl_Atual_BLINDS = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Lbl_Tempo_chrono = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.Panel_Inteval = New System.Windows.Forms.Panel()
        Me.Lbl_Anim_pausa2 = New System.Windows.Forms.Panel()
        Me.Lbl_Nome_Torneios = New System.Windows.Forms.Label()
        Me.PicBoxPub1 = New System.Windows.Forms.PictureBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lbl_Premio = New System.Windows.Forms.Label()
        Me.Lbl_Encabe_Premio = New System.Windows.Forms.Label()
        Me.LblDepoisAddOn = New System.Windows.Forms.Label()
        Me.Lbl_Addon = New System.Windows.Forms.Label()
        Me.Lbl_encabe_AddOn = New System.Windows.Forms.Label()
        Me.LblDepoisRebuy = New System.Windows.Forms.Label()
        Me.Lbl_Rebuy = New System.Windows.Forms.Label()
        Me.Lbl_encabe_rebuy = New System.Windows.Forms.Label()
        Me.LblDepoisEntrada = New System.Windows.Forms.Label()
        Me.Lbl_Entradas = New System.Windows.Forms.Label()
        Me.Lbl_encabe_entradas = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblPr5 = New System.Windows.Forms.Label()
        Me.lblPr4 = New System.Windows.Forms.Label()
        Me.lblPr3 = New System.Windows.Forms.Label()
        Me.LblPr2 = New System.Windows.Forms.Label()
        Me.LblPr1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Lbl_media = New System.Windows.Forms.Label()
        Me.Lbl_Encabe_Media = New System.Windows.Forms.Label()
        Me.LblDespoisTotFichas = New System.Windows.Forms.Label()
        Me.Lbl_tot_fichas = New System.Windows.Forms.Label()
        Me.Lbl_Encabe_totalfichas = New System.Windows.Forms.Label()
        Me.LblDepoisJogadores = New System.Windows.Forms.Label()
        Me.lbl_jog_activo = New System.Windows.Forms.Label()
        Me.Lbl_encabe_jogadores = New System.Windows.Forms.Label()
        Me.LblDepoisNivel = New System.Windows.Forms.Label()
        Me.Lbl_id_nivel = New System.Windows.Forms.Label()
        Me.Lbl_Nivel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Txt_min_prox_break = New System.Windows.Forms.Label()
        Me.Lbl_tProx_pausa = New System.Windows.Forms.Label()
        Me.Lbl_now = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Lbl_my_pub = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.TimerPremios = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.PicBoxPub1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfiguraçãoesToolStripMenuItem, Me.FecharToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(1690, 754)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(202, 28)
        Me.MenuStrip1.TabIndex = 10110
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'ConfiguraçãoesToolStripMenuItem
        '
        Me.ConfiguraçãoesToolStripMenuItem.Image = Global.Telão.My.Resources.Resources.Application
        Me.ConfiguraçãoesToolStripMenuItem.Name = "ConfiguraçãoesToolStripMenuItem"
        Me.ConfiguraçãoesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ConfiguraçãoesToolStripMenuItem.Size = New System.Drawing.Size(122, 24)
        Me.ConfiguraçãoesToolStripMenuItem.Text = "Configuraçãoes"
        '
        'FecharToolStripMenuItem
        '
        Me.FecharToolStripMenuItem.Image = Global.Telão.My.Resources.Resources.Turn_off
        Me.FecharToolStripMenuItem.Name = "FecharToolStripMenuItem"
        Me.FecharToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FecharToolStripMenuItem.Size = New System.Drawing.Size(74, 24)
        Me.FecharToolStripMenuItem.Text = "Fechar"
        '
        'Timer3
        '
        Me.Timer3.Interval = 500
        '
        'Timer4
        '
        Me.Timer4.Interval = 1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfiguracaoesToolStripMenuItem, Me.SorteioMesasToolStripMenuItem, Me.SauirToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(194, 82)
        '
        'ConfiguracaoesToolStripMenuItem
        '
        Me.ConfiguracaoesToolStripMenuItem.Image = Global.Telão.My.Resources.Resources.Application
        Me.ConfiguracaoesToolStripMenuItem.Name = "ConfiguracaoesToolStripMenuItem"
        Me.ConfiguracaoesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ConfiguracaoesToolStripMenuItem.Size = New System.Drawing.Size(193, 26)
        Me.ConfiguracaoesToolStripMenuItem.Text = "&Configurações"
        '
        'SorteioMesasToolStripMenuItem
        '
        Me.SorteioMesasToolStripMenuItem.Image = CType(resources.GetObject("SorteioMesasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SorteioMesasToolStripMenuItem.Name = "SorteioMesasToolStripMenuItem"
        Me.SorteioMesasToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SorteioMesasToolStripMenuItem.Size = New System.Drawing.Size(193, 26)
        Me.SorteioMesasToolStripMenuItem.Text = "&Sorteio mesas"
        Me.SorteioMesasToolStripMenuItem.Visible = False
        '
        'SauirToolStripMenuItem
        '
        Me.SauirToolStripMenuItem.Image = Global.Telão.My.Resources.Resources.Turn_off
        Me.SauirToolStripMenuItem.Name = "SauirToolStripMenuItem"
        Me.SauirToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.SauirToolStripMenuItem.Size = New System.Drawing.Size(193, 26)
        Me.SauirToolStripMenuItem.Text = "&Fechar"
        '
        'Timer5
        '
        Me.Timer5.Enabled = True
        Me.Timer5.Interval = 1000
        '
        'Lbl_Minutos
        '
        Me.Lbl_Minutos.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Lbl_Minutos.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Minutos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Minutos.ForeColor = System.Drawing.Color.White
        Me.Lbl_Minutos.Location = New System.Drawing.Point(-114, 15)
        Me.Lbl_Minutos.Name = "Lbl_Minutos"
        Me.Lbl_Minutos.Size = New System.Drawing.Size(47, 51)
        Me.Lbl_Minutos.TabIndex = 10101
        Me.Lbl_Minutos.Text = "00"
        Me.Lbl_Minutos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_Minutos.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(-92, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 51)
        Me.Label1.TabIndex = 10103
        Me.Label1.Text = ":"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Visible = False
        '
        'Lbl_Segundos
        '
        Me.Lbl_Segundos.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Lbl_Segundos.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Segundos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Segundos.ForeColor = System.Drawing.Color.White
        Me.Lbl_Segundos.Location = New System.Drawing.Point(-71, 15)
        Me.Lbl_Segundos.Name = "Lbl_Segundos"
        Me.Lbl_Segundos.Size = New System.Drawing.Size(26, 51)
        Me.Lbl_Segundos.TabIndex = 10102
        Me.Lbl_Segundos.Text = "00"
        Me.Lbl_Segundos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_Segundos.Visible = False
        '
        'txt_focus
        '
        Me.txt_focus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txt_focus.Location = New System.Drawing.Point(386, 753)
        Me.txt_focus.Name = "txt_focus"
        Me.txt_focus.Size = New System.Drawing.Size(100, 20)
        Me.txt_focus.TabIndex = 10269
        '
        'TimerFotosPub
        '
        Me.TimerFotosPub.Enabled = True
        Me.TimerFotosPub.Interval = 5000
        '
        'fr_ficha_10
        '
        Me.fr_ficha_10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fr_ficha_10.BackColor = System.Drawing.Color.Black
        Me.fr_ficha_10.Enabled = False
        Me.fr_ficha_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_ficha_10.ForeColor = System.Drawing.Color.Transparent
        Me.fr_ficha_10.Location = New System.Drawing.Point(1140, 3)
        Me.fr_ficha_10.Name = "fr_ficha_10"
        Me.fr_ficha_10.ReadOnly = True
        Me.fr_ficha_10.Size = New System.Drawing.Size(99, 29)
        Me.fr_ficha_10.TabIndex = 10144
        Me.fr_ficha_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.fr_ficha_10.Visible = False
        '
        'fr_ficha_11
        '
        Me.fr_ficha_11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fr_ficha_11.BackColor = System.Drawing.Color.Black
        Me.fr_ficha_11.Enabled = False
        Me.fr_ficha_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_ficha_11.ForeColor = System.Drawing.Color.Transparent
        Me.fr_ficha_11.Location = New System.Drawing.Point(1140, 3)
        Me.fr_ficha_11.Name = "fr_ficha_11"
        Me.fr_ficha_11.ReadOnly = True
        Me.fr_ficha_11.Size = New System.Drawing.Size(99, 29)
        Me.fr_ficha_11.TabIndex = 10145
        Me.fr_ficha_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.fr_ficha_11.Visible = False
        '
        'fr_ficha_12
        '
        Me.fr_ficha_12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fr_ficha_12.BackColor = System.Drawing.Color.Black
        Me.fr_ficha_12.Enabled = False
        Me.fr_ficha_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_ficha_12.ForeColor = System.Drawing.Color.Transparent
        Me.fr_ficha_12.Location = New System.Drawing.Point(1140, 3)
        Me.fr_ficha_12.Name = "fr_ficha_12"
        Me.fr_ficha_12.ReadOnly = True
        Me.fr_ficha_12.Size = New System.Drawing.Size(99, 29)
        Me.fr_ficha_12.TabIndex = 10146
        Me.fr_ficha_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.fr_ficha_12.Visible = False
        '
        'fr_ficha_13
        '
        Me.fr_ficha_13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fr_ficha_13.BackColor = System.Drawing.Color.Black
        Me.fr_ficha_13.Enabled = False
        Me.fr_ficha_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_ficha_13.ForeColor = System.Drawing.Color.Transparent
        Me.fr_ficha_13.Location = New System.Drawing.Point(1140, 3)
        Me.fr_ficha_13.Name = "fr_ficha_13"
        Me.fr_ficha_13.ReadOnly = True
        Me.fr_ficha_13.Size = New System.Drawing.Size(99, 29)
        Me.fr_ficha_13.TabIndex = 10148
        Me.fr_ficha_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.fr_ficha_13.Visible = False
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.Transparent
        Me.Panel14.BackgroundImage = CType(resources.GetObject("Panel14.BackgroundImage"), System.Drawing.Image)
        Me.Panel14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel14.Controls.Add(Me.Panel10)
        Me.Panel14.Controls.Add(Me.Panel8)
        Me.Panel14.Controls.Add(Me.Panel6)
        Me.Panel14.Controls.Add(Me.Panel5)
        Me.Panel14.Controls.Add(Me.Lbl_Nome_Torneios)
        Me.Panel14.Controls.Add(Me.PicBoxPub1)
        Me.Panel14.Controls.Add(Me.Panel11)
        Me.Panel14.Controls.Add(Me.Panel7)
        Me.Panel14.Controls.Add(Me.Panel3)
        Me.Panel14.Controls.Add(Me.Label3)
        Me.Panel14.Controls.Add(Me.Panel2)
        Me.Panel14.Controls.Add(Me.Label4)
        Me.Panel14.Controls.Add(Me.Panel13)
        Me.Panel14.Controls.Add(Me.Panel4)
        Me.Panel14.Controls.Add(Me.Panel16)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(1138, 734)
        Me.Panel14.TabIndex = 10279
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Transparent
        Me.Panel10.BackgroundImage = CType(resources.GetObject("Panel10.BackgroundImage"), System.Drawing.Image)
        Me.Panel10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel10.Controls.Add(Me.Lbl_proximo_Blinds)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.ForeColor = System.Drawing.Color.Transparent
        Me.Panel10.Location = New System.Drawing.Point(303, 563)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(566, 73)
        Me.Panel10.TabIndex = 10303
        '
        'Lbl_proximo_Blinds
        '
        Me.Lbl_proximo_Blinds.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_proximo_Blinds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_proximo_Blinds.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_proximo_Blinds.ForeColor = System.Drawing.Color.Moccasin
        Me.Lbl_proximo_Blinds.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_proximo_Blinds.Name = "Lbl_proximo_Blinds"
        Me.Lbl_proximo_Blinds.Size = New System.Drawing.Size(566, 73)
        Me.Lbl_proximo_Blinds.TabIndex = 0
        Me.Lbl_proximo_Blinds.Text = "Próx. Blinds"
        Me.Lbl_proximo_Blinds.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Lbl_proximo_Blinds.Visible = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel8.Controls.Add(Me.LblAntAtual)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.ForeColor = System.Drawing.Color.Transparent
        Me.Panel8.Location = New System.Drawing.Point(303, 503)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(566, 60)
        Me.Panel8.TabIndex = 10302
        '
        'LblAntAtual
        '
        Me.LblAntAtual.BackColor = System.Drawing.Color.Transparent
        Me.LblAntAtual.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblAntAtual.Font = New System.Drawing.Font("Arial Narrow", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAntAtual.ForeColor = System.Drawing.Color.White
        Me.LblAntAtual.Location = New System.Drawing.Point(0, 0)
        Me.LblAntAtual.Name = "LblAntAtual"
        Me.LblAntAtual.Size = New System.Drawing.Size(566, 60)
        Me.LblAntAtual.TabIndex = 10108
        Me.LblAntAtual.Text = "ANTE"
        Me.LblAntAtual.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LblAntAtual.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel6.Controls.Add(Me.Lbl_BlindsAtual)
        Me.Panel6.Controls.Add(Me.Lbl_Atual_BLINDS)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.ForeColor = System.Drawing.Color.Transparent
        Me.Panel6.Location = New System.Drawing.Point(303, 394)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(566, 109)
        Me.Panel6.TabIndex = 10301
        '
        'Lbl_BlindsAtual
        '
        Me.Lbl_BlindsAtual.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_BlindsAtual.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_BlindsAtual.Font = New System.Drawing.Font("Arial Narrow", 69.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_BlindsAtual.ForeColor = System.Drawing.Color.White
        Me.Lbl_BlindsAtual.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_BlindsAtual.Name = "Lbl_BlindsAtual"
        Me.Lbl_BlindsAtual.Size = New System.Drawing.Size(566, 109)
        Me.Lbl_BlindsAtual.TabIndex = 10104
        Me.Lbl_BlindsAtual.Text = "BLINDS "
        Me.Lbl_BlindsAtual.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Lbl_BlindsAtual.Visible = False
        '
        'Lbl_Atual_BLINDS
        '
        Me.Lbl_Atual_BLINDS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Atual_BLINDS.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Atual_BLINDS.Font = New System.Drawing.Font("Arial Narrow", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Atual_BLINDS.ForeColor = System.Drawing.Color.White
        Me.Lbl_Atual_BLINDS.Location = New System.Drawing.Point(23, 55)
        Me.Lbl_Atual_BLINDS.Name = "Lbl_Atual_BLINDS"
        Me.Lbl_Atual_BLINDS.Size = New System.Drawing.Size(164, 53)
        Me.Lbl_Atual_BLINDS.TabIndex = 10106
        Me.Lbl_Atual_BLINDS.Text = "ANTE"
        Me.Lbl_Atual_BLINDS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_Atual_BLINDS.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.Controls.Add(Me.Panel12)
        Me.Panel5.Controls.Add(Me.Panel_Inteval)
        Me.Panel5.Controls.Add(Me.Lbl_Anim_pausa2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.ForeColor = System.Drawing.Color.Transparent
        Me.Panel5.Location = New System.Drawing.Point(303, 134)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(566, 260)
        Me.Panel5.TabIndex = 10300
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.Transparent
        Me.Panel12.BackgroundImage = CType(resources.GetObject("Panel12.BackgroundImage"), System.Drawing.Image)
        Me.Panel12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel12.Controls.Add(Me.Lbl_Tempo_chrono)
        Me.Panel12.Controls.Add(Me.ProgressBar1)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(566, 260)
        Me.Panel12.TabIndex = 10278
        '
        'Lbl_Tempo_chrono
        '
        Me.Lbl_Tempo_chrono.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Tempo_chrono.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Tempo_chrono.Font = New System.Drawing.Font("Arial Rounded MT Bold", 80.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tempo_chrono.Location = New System.Drawing.Point(0, 19)
        Me.Lbl_Tempo_chrono.Name = "Lbl_Tempo_chrono"
        Me.Lbl_Tempo_chrono.Size = New System.Drawing.Size(566, 241)
        Me.Lbl_Tempo_chrono.TabIndex = 10272
        Me.Lbl_Tempo_chrono.Text = "00:00"
        Me.Lbl_Tempo_chrono.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar1
        '
        '
        '
        '
        Me.ProgressBar1.BackgroundStyle.BackColorGradientType = DevComponents.DotNetBar.eGradientType.Radial
        Me.ProgressBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ProgressBar1.ColorTable = DevComponents.DotNetBar.eProgressBarItemColor.Paused
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 0)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(566, 19)
        Me.ProgressBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.ProgressBar1.TabIndex = 10271
        Me.ProgressBar1.Text = "ProgressBarX1"
        '
        'Panel_Inteval
        '
        Me.Panel_Inteval.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Inteval.BackgroundImage = CType(resources.GetObject("Panel_Inteval.BackgroundImage"), System.Drawing.Image)
        Me.Panel_Inteval.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Inteval.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Inteval.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Inteval.Name = "Panel_Inteval"
        Me.Panel_Inteval.Size = New System.Drawing.Size(566, 260)
        Me.Panel_Inteval.TabIndex = 10178
        Me.Panel_Inteval.Visible = False
        '
        'Lbl_Anim_pausa2
        '
        Me.Lbl_Anim_pausa2.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Anim_pausa2.BackgroundImage = CType(resources.GetObject("Lbl_Anim_pausa2.BackgroundImage"), System.Drawing.Image)
        Me.Lbl_Anim_pausa2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Lbl_Anim_pausa2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Anim_pausa2.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Anim_pausa2.Name = "Lbl_Anim_pausa2"
        Me.Lbl_Anim_pausa2.Size = New System.Drawing.Size(566, 260)
        Me.Lbl_Anim_pausa2.TabIndex = 10177
        Me.Lbl_Anim_pausa2.Visible = False
        '
        'Lbl_Nome_Torneios
        '
        Me.Lbl_Nome_Torneios.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Nome_Torneios.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Nome_Torneios.Font = New System.Drawing.Font("Arial Narrow", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Nome_Torneios.ForeColor = System.Drawing.Color.Transparent
        Me.Lbl_Nome_Torneios.Location = New System.Drawing.Point(303, 42)
        Me.Lbl_Nome_Torneios.Name = "Lbl_Nome_Torneios"
        Me.Lbl_Nome_Torneios.Size = New System.Drawing.Size(566, 92)
        Me.Lbl_Nome_Torneios.TabIndex = 10299
        Me.Lbl_Nome_Torneios.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PicBoxPub1
        '
        Me.PicBoxPub1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicBoxPub1.BackColor = System.Drawing.Color.Transparent
        Me.PicBoxPub1.BackgroundImage = CType(resources.GetObject("PicBoxPub1.BackgroundImage"), System.Drawing.Image)
        Me.PicBoxPub1.Location = New System.Drawing.Point(956, 483)
        Me.PicBoxPub1.Name = "PicBoxPub1"
        Me.PicBoxPub1.Size = New System.Drawing.Size(132, 128)
        Me.PicBoxPub1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxPub1.TabIndex = 10294
        Me.PicBoxPub1.TabStop = False
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Transparent
        Me.Panel11.BackgroundImage = CType(resources.GetObject("Panel11.BackgroundImage"), System.Drawing.Image)
        Me.Panel11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel11.ForeColor = System.Drawing.Color.White
        Me.Panel11.Location = New System.Drawing.Point(869, 42)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(16, 585)
        Me.Panel11.TabIndex = 10297
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel7.Controls.Add(Me.lbl_Premio)
        Me.Panel7.Controls.Add(Me.Lbl_Encabe_Premio)
        Me.Panel7.Controls.Add(Me.LblDepoisAddOn)
        Me.Panel7.Controls.Add(Me.Lbl_Addon)
        Me.Panel7.Controls.Add(Me.Lbl_encabe_AddOn)
        Me.Panel7.Controls.Add(Me.LblDepoisRebuy)
        Me.Panel7.Controls.Add(Me.Lbl_Rebuy)
        Me.Panel7.Controls.Add(Me.Lbl_encabe_rebuy)
        Me.Panel7.Controls.Add(Me.LblDepoisEntrada)
        Me.Panel7.Controls.Add(Me.Lbl_Entradas)
        Me.Panel7.Controls.Add(Me.Lbl_encabe_entradas)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.ForeColor = System.Drawing.Color.White
        Me.Panel7.Location = New System.Drawing.Point(885, 42)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(224, 585)
        Me.Panel7.TabIndex = 10296
        '
        'lbl_Premio
        '
        Me.lbl_Premio.AutoSize = True
        Me.lbl_Premio.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Premio.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Premio.Location = New System.Drawing.Point(0, 439)
        Me.lbl_Premio.Name = "lbl_Premio"
        Me.lbl_Premio.Size = New System.Drawing.Size(32, 37)
        Me.lbl_Premio.TabIndex = 22
        Me.lbl_Premio.Text = "0"
        '
        'Lbl_Encabe_Premio
        '
        Me.Lbl_Encabe_Premio.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Encabe_Premio.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Encabe_Premio.Location = New System.Drawing.Point(0, 371)
        Me.Lbl_Encabe_Premio.Name = "Lbl_Encabe_Premio"
        Me.Lbl_Encabe_Premio.Size = New System.Drawing.Size(224, 68)
        Me.Lbl_Encabe_Premio.TabIndex = 21
        Me.Lbl_Encabe_Premio.Text = "PRÊMIO R$"
        '
        'LblDepoisAddOn
        '
        Me.LblDepoisAddOn.AutoSize = True
        Me.LblDepoisAddOn.BackColor = System.Drawing.Color.Transparent
        Me.LblDepoisAddOn.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblDepoisAddOn.Font = New System.Drawing.Font("Arial Narrow", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDepoisAddOn.ForeColor = System.Drawing.Color.White
        Me.LblDepoisAddOn.Location = New System.Drawing.Point(0, 347)
        Me.LblDepoisAddOn.Name = "LblDepoisAddOn"
        Me.LblDepoisAddOn.Size = New System.Drawing.Size(35, 24)
        Me.LblDepoisAddOn.TabIndex = 16
        Me.LblDepoisAddOn.Text = "     "
        '
        'Lbl_Addon
        '
        Me.Lbl_Addon.AutoSize = True
        Me.Lbl_Addon.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Addon.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Addon.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Addon.ForeColor = System.Drawing.Color.White
        Me.Lbl_Addon.Location = New System.Drawing.Point(0, 310)
        Me.Lbl_Addon.Name = "Lbl_Addon"
        Me.Lbl_Addon.Size = New System.Drawing.Size(32, 37)
        Me.Lbl_Addon.TabIndex = 15
        Me.Lbl_Addon.Text = "0"
        '
        'Lbl_encabe_AddOn
        '
        Me.Lbl_encabe_AddOn.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_encabe_AddOn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_encabe_AddOn.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_encabe_AddOn.ForeColor = System.Drawing.Color.White
        Me.Lbl_encabe_AddOn.Location = New System.Drawing.Point(0, 248)
        Me.Lbl_encabe_AddOn.Name = "Lbl_encabe_AddOn"
        Me.Lbl_encabe_AddOn.Size = New System.Drawing.Size(224, 62)
        Me.Lbl_encabe_AddOn.TabIndex = 14
        Me.Lbl_encabe_AddOn.Text = "ADDON"
        '
        'LblDepoisRebuy
        '
        Me.LblDepoisRebuy.AutoSize = True
        Me.LblDepoisRebuy.BackColor = System.Drawing.Color.Transparent
        Me.LblDepoisRebuy.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblDepoisRebuy.Font = New System.Drawing.Font("Arial Narrow", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDepoisRebuy.ForeColor = System.Drawing.Color.White
        Me.LblDepoisRebuy.Location = New System.Drawing.Point(0, 224)
        Me.LblDepoisRebuy.Name = "LblDepoisRebuy"
        Me.LblDepoisRebuy.Size = New System.Drawing.Size(40, 24)
        Me.LblDepoisRebuy.TabIndex = 13
        Me.LblDepoisRebuy.Text = "      "
        '
        'Lbl_Rebuy
        '
        Me.Lbl_Rebuy.AutoSize = True
        Me.Lbl_Rebuy.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Rebuy.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Rebuy.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Rebuy.ForeColor = System.Drawing.Color.White
        Me.Lbl_Rebuy.Location = New System.Drawing.Point(0, 187)
        Me.Lbl_Rebuy.Name = "Lbl_Rebuy"
        Me.Lbl_Rebuy.Size = New System.Drawing.Size(32, 37)
        Me.Lbl_Rebuy.TabIndex = 12
        Me.Lbl_Rebuy.Text = "0"
        '
        'Lbl_encabe_rebuy
        '
        Me.Lbl_encabe_rebuy.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_encabe_rebuy.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_encabe_rebuy.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_encabe_rebuy.ForeColor = System.Drawing.Color.White
        Me.Lbl_encabe_rebuy.Location = New System.Drawing.Point(0, 117)
        Me.Lbl_encabe_rebuy.Name = "Lbl_encabe_rebuy"
        Me.Lbl_encabe_rebuy.Size = New System.Drawing.Size(224, 70)
        Me.Lbl_encabe_rebuy.TabIndex = 11
        Me.Lbl_encabe_rebuy.Text = "REBUY-DUPLO"
        '
        'LblDepoisEntrada
        '
        Me.LblDepoisEntrada.AutoSize = True
        Me.LblDepoisEntrada.BackColor = System.Drawing.Color.Transparent
        Me.LblDepoisEntrada.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblDepoisEntrada.Font = New System.Drawing.Font("Arial Narrow", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDepoisEntrada.ForeColor = System.Drawing.Color.White
        Me.LblDepoisEntrada.Location = New System.Drawing.Point(0, 93)
        Me.LblDepoisEntrada.Name = "LblDepoisEntrada"
        Me.LblDepoisEntrada.Size = New System.Drawing.Size(35, 24)
        Me.LblDepoisEntrada.TabIndex = 9
        Me.LblDepoisEntrada.Text = "     "
        '
        'Lbl_Entradas
        '
        Me.Lbl_Entradas.AutoSize = True
        Me.Lbl_Entradas.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Entradas.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Entradas.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Entradas.ForeColor = System.Drawing.Color.White
        Me.Lbl_Entradas.Location = New System.Drawing.Point(0, 56)
        Me.Lbl_Entradas.Name = "Lbl_Entradas"
        Me.Lbl_Entradas.Size = New System.Drawing.Size(70, 37)
        Me.Lbl_Entradas.TabIndex = 8
        Me.Lbl_Entradas.Text = "0 - 0"
        Me.Lbl_Entradas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_encabe_entradas
        '
        Me.Lbl_encabe_entradas.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_encabe_entradas.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_encabe_entradas.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_encabe_entradas.ForeColor = System.Drawing.Color.White
        Me.Lbl_encabe_entradas.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_encabe_entradas.Name = "Lbl_encabe_entradas"
        Me.Lbl_encabe_entradas.Size = New System.Drawing.Size(224, 56)
        Me.Lbl_encabe_entradas.TabIndex = 7
        Me.Lbl_encabe_entradas.Text = "ENT-REE-DUP"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.ForeColor = System.Drawing.Color.White
        Me.Panel3.Location = New System.Drawing.Point(1109, 42)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(29, 585)
        Me.Panel3.TabIndex = 10295
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Location = New System.Drawing.Point(287, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 585)
        Me.Label3.TabIndex = 10287
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.lblPr5)
        Me.Panel2.Controls.Add(Me.lblPr4)
        Me.Panel2.Controls.Add(Me.lblPr3)
        Me.Panel2.Controls.Add(Me.LblPr2)
        Me.Panel2.Controls.Add(Me.LblPr1)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Lbl_media)
        Me.Panel2.Controls.Add(Me.Lbl_Encabe_Media)
        Me.Panel2.Controls.Add(Me.LblDespoisTotFichas)
        Me.Panel2.Controls.Add(Me.Lbl_tot_fichas)
        Me.Panel2.Controls.Add(Me.Lbl_Encabe_totalfichas)
        Me.Panel2.Controls.Add(Me.LblDepoisJogadores)
        Me.Panel2.Controls.Add(Me.lbl_jog_activo)
        Me.Panel2.Controls.Add(Me.Lbl_encabe_jogadores)
        Me.Panel2.Controls.Add(Me.LblDepoisNivel)
        Me.Panel2.Controls.Add(Me.Lbl_id_nivel)
        Me.Panel2.Controls.Add(Me.Lbl_Nivel)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(42, 42)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(245, 585)
        Me.Panel2.TabIndex = 10286
        '
        'lblPr5
        '
        Me.lblPr5.AutoSize = True
        Me.lblPr5.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPr5.Font = New System.Drawing.Font("Franklin Gothic Demi", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPr5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblPr5.Location = New System.Drawing.Point(0, 681)
        Me.lblPr5.Name = "lblPr5"
        Me.lblPr5.Size = New System.Drawing.Size(0, 34)
        Me.lblPr5.TabIndex = 24
        Me.lblPr5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPr4
        '
        Me.lblPr4.AutoSize = True
        Me.lblPr4.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPr4.Font = New System.Drawing.Font("Franklin Gothic Demi", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPr4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblPr4.Location = New System.Drawing.Point(0, 647)
        Me.lblPr4.Name = "lblPr4"
        Me.lblPr4.Size = New System.Drawing.Size(0, 34)
        Me.lblPr4.TabIndex = 23
        Me.lblPr4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPr3
        '
        Me.lblPr3.AutoSize = True
        Me.lblPr3.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPr3.Font = New System.Drawing.Font("Franklin Gothic Demi", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPr3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblPr3.Location = New System.Drawing.Point(0, 613)
        Me.lblPr3.Name = "lblPr3"
        Me.lblPr3.Size = New System.Drawing.Size(0, 34)
        Me.lblPr3.TabIndex = 22
        Me.lblPr3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPr2
        '
        Me.LblPr2.AutoSize = True
        Me.LblPr2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblPr2.Font = New System.Drawing.Font("Franklin Gothic Demi", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPr2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LblPr2.Location = New System.Drawing.Point(0, 579)
        Me.LblPr2.Name = "LblPr2"
        Me.LblPr2.Size = New System.Drawing.Size(0, 34)
        Me.LblPr2.TabIndex = 21
        Me.LblPr2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPr1
        '
        Me.LblPr1.AutoSize = True
        Me.LblPr1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblPr1.Font = New System.Drawing.Font("Franklin Gothic Demi", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPr1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LblPr1.Location = New System.Drawing.Point(0, 545)
        Me.LblPr1.Name = "LblPr1"
        Me.LblPr1.Size = New System.Drawing.Size(0, 34)
        Me.LblPr1.TabIndex = 20
        Me.LblPr1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(0, 525)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(245, 20)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "      "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_media
        '
        Me.Lbl_media.AutoSize = True
        Me.Lbl_media.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_media.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_media.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_media.ForeColor = System.Drawing.Color.White
        Me.Lbl_media.Location = New System.Drawing.Point(0, 488)
        Me.Lbl_media.Name = "Lbl_media"
        Me.Lbl_media.Size = New System.Drawing.Size(32, 37)
        Me.Lbl_media.TabIndex = 18
        Me.Lbl_media.Text = "0"
        Me.Lbl_media.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Encabe_Media
        '
        Me.Lbl_Encabe_Media.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Encabe_Media.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Encabe_Media.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Encabe_Media.ForeColor = System.Drawing.Color.White
        Me.Lbl_Encabe_Media.Location = New System.Drawing.Point(0, 426)
        Me.Lbl_Encabe_Media.Name = "Lbl_Encabe_Media"
        Me.Lbl_Encabe_Media.Size = New System.Drawing.Size(245, 62)
        Me.Lbl_Encabe_Media.TabIndex = 17
        Me.Lbl_Encabe_Media.Text = "MÉDIA"
        Me.Lbl_Encabe_Media.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDespoisTotFichas
        '
        Me.LblDespoisTotFichas.BackColor = System.Drawing.Color.Transparent
        Me.LblDespoisTotFichas.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblDespoisTotFichas.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.LblDespoisTotFichas.ForeColor = System.Drawing.Color.White
        Me.LblDespoisTotFichas.Location = New System.Drawing.Point(0, 389)
        Me.LblDespoisTotFichas.Name = "LblDespoisTotFichas"
        Me.LblDespoisTotFichas.Size = New System.Drawing.Size(245, 37)
        Me.LblDespoisTotFichas.TabIndex = 16
        Me.LblDespoisTotFichas.Text = "      "
        Me.LblDespoisTotFichas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_tot_fichas
        '
        Me.Lbl_tot_fichas.AutoSize = True
        Me.Lbl_tot_fichas.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_tot_fichas.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_tot_fichas.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_tot_fichas.ForeColor = System.Drawing.Color.White
        Me.Lbl_tot_fichas.Location = New System.Drawing.Point(0, 352)
        Me.Lbl_tot_fichas.Name = "Lbl_tot_fichas"
        Me.Lbl_tot_fichas.Size = New System.Drawing.Size(32, 37)
        Me.Lbl_tot_fichas.TabIndex = 15
        Me.Lbl_tot_fichas.Text = "0"
        Me.Lbl_tot_fichas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Encabe_totalfichas
        '
        Me.Lbl_Encabe_totalfichas.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Encabe_totalfichas.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Encabe_totalfichas.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Encabe_totalfichas.ForeColor = System.Drawing.Color.White
        Me.Lbl_Encabe_totalfichas.Location = New System.Drawing.Point(0, 286)
        Me.Lbl_Encabe_totalfichas.Name = "Lbl_Encabe_totalfichas"
        Me.Lbl_Encabe_totalfichas.Size = New System.Drawing.Size(245, 66)
        Me.Lbl_Encabe_totalfichas.TabIndex = 14
        Me.Lbl_Encabe_totalfichas.Text = "TOT. FICHAS"
        Me.Lbl_Encabe_totalfichas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDepoisJogadores
        '
        Me.LblDepoisJogadores.BackColor = System.Drawing.Color.Transparent
        Me.LblDepoisJogadores.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblDepoisJogadores.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.LblDepoisJogadores.ForeColor = System.Drawing.Color.White
        Me.LblDepoisJogadores.Location = New System.Drawing.Point(0, 249)
        Me.LblDepoisJogadores.Name = "LblDepoisJogadores"
        Me.LblDepoisJogadores.Size = New System.Drawing.Size(245, 37)
        Me.LblDepoisJogadores.TabIndex = 10
        Me.LblDepoisJogadores.Text = "     "
        Me.LblDepoisJogadores.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_jog_activo
        '
        Me.lbl_jog_activo.AutoSize = True
        Me.lbl_jog_activo.BackColor = System.Drawing.Color.Transparent
        Me.lbl_jog_activo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_jog_activo.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_jog_activo.ForeColor = System.Drawing.Color.White
        Me.lbl_jog_activo.Location = New System.Drawing.Point(0, 212)
        Me.lbl_jog_activo.Name = "lbl_jog_activo"
        Me.lbl_jog_activo.Size = New System.Drawing.Size(32, 37)
        Me.lbl_jog_activo.TabIndex = 9
        Me.lbl_jog_activo.Text = "0"
        Me.lbl_jog_activo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_encabe_jogadores
        '
        Me.Lbl_encabe_jogadores.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_encabe_jogadores.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_encabe_jogadores.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_encabe_jogadores.ForeColor = System.Drawing.Color.White
        Me.Lbl_encabe_jogadores.Location = New System.Drawing.Point(0, 148)
        Me.Lbl_encabe_jogadores.Name = "Lbl_encabe_jogadores"
        Me.Lbl_encabe_jogadores.Size = New System.Drawing.Size(245, 64)
        Me.Lbl_encabe_jogadores.TabIndex = 8
        Me.Lbl_encabe_jogadores.Text = "JOGADORES"
        Me.Lbl_encabe_jogadores.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDepoisNivel
        '
        Me.LblDepoisNivel.BackColor = System.Drawing.Color.Transparent
        Me.LblDepoisNivel.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblDepoisNivel.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.LblDepoisNivel.ForeColor = System.Drawing.Color.White
        Me.LblDepoisNivel.Location = New System.Drawing.Point(0, 111)
        Me.LblDepoisNivel.Name = "LblDepoisNivel"
        Me.LblDepoisNivel.Size = New System.Drawing.Size(245, 37)
        Me.LblDepoisNivel.TabIndex = 6
        Me.LblDepoisNivel.Text = "       "
        Me.LblDepoisNivel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_id_nivel
        '
        Me.Lbl_id_nivel.AutoSize = True
        Me.Lbl_id_nivel.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_id_nivel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_id_nivel.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_id_nivel.ForeColor = System.Drawing.Color.White
        Me.Lbl_id_nivel.Location = New System.Drawing.Point(0, 74)
        Me.Lbl_id_nivel.Name = "Lbl_id_nivel"
        Me.Lbl_id_nivel.Size = New System.Drawing.Size(32, 37)
        Me.Lbl_id_nivel.TabIndex = 5
        Me.Lbl_id_nivel.Text = "0"
        Me.Lbl_id_nivel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Nivel
        '
        Me.Lbl_Nivel.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Nivel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Nivel.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Nivel.ForeColor = System.Drawing.Color.White
        Me.Lbl_Nivel.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Nivel.Name = "Lbl_Nivel"
        Me.Lbl_Nivel.Size = New System.Drawing.Size(245, 74)
        Me.Lbl_Nivel.TabIndex = 4
        Me.Lbl_Nivel.Text = "NÍVEL"
        Me.Lbl_Nivel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.Location = New System.Drawing.Point(0, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 585)
        Me.Label4.TabIndex = 10285
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Transparent
        Me.Panel13.BackgroundImage = CType(resources.GetObject("Panel13.BackgroundImage"), System.Drawing.Image)
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.ForeColor = System.Drawing.Color.White
        Me.Panel13.Location = New System.Drawing.Point(0, 0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(1138, 42)
        Me.Panel13.TabIndex = 10283
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Controls.Add(Me.Txt_min_prox_break)
        Me.Panel4.Controls.Add(Me.Lbl_tProx_pausa)
        Me.Panel4.Controls.Add(Me.Lbl_now)
        Me.Panel4.Controls.Add(Me.Panel9)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.ForeColor = System.Drawing.Color.White
        Me.Panel4.Location = New System.Drawing.Point(0, 627)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1138, 85)
        Me.Panel4.TabIndex = 10282
        '
        'Txt_min_prox_break
        '
        Me.Txt_min_prox_break.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txt_min_prox_break.BackColor = System.Drawing.Color.Transparent
        Me.Txt_min_prox_break.Font = New System.Drawing.Font("Franklin Gothic Medium", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_min_prox_break.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Txt_min_prox_break.Location = New System.Drawing.Point(896, 41)
        Me.Txt_min_prox_break.Name = "Txt_min_prox_break"
        Me.Txt_min_prox_break.Size = New System.Drawing.Size(176, 41)
        Me.Txt_min_prox_break.TabIndex = 10183
        Me.Txt_min_prox_break.Text = "00:00:00"
        Me.Txt_min_prox_break.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Lbl_tProx_pausa
        '
        Me.Lbl_tProx_pausa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_tProx_pausa.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_tProx_pausa.Font = New System.Drawing.Font("Franklin Gothic Medium", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_tProx_pausa.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Lbl_tProx_pausa.Location = New System.Drawing.Point(896, 4)
        Me.Lbl_tProx_pausa.Name = "Lbl_tProx_pausa"
        Me.Lbl_tProx_pausa.Size = New System.Drawing.Size(216, 41)
        Me.Lbl_tProx_pausa.TabIndex = 10182
        Me.Lbl_tProx_pausa.Text = "INTERVALO"
        Me.Lbl_tProx_pausa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Lbl_now
        '
        Me.Lbl_now.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_now.Dock = System.Windows.Forms.DockStyle.Left
        Me.Lbl_now.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_now.Font = New System.Drawing.Font("Franklin Gothic Medium", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_now.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Lbl_now.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_now.Name = "Lbl_now"
        Me.Lbl_now.Size = New System.Drawing.Size(287, 85)
        Me.Lbl_now.TabIndex = 10178
        Me.Lbl_now.Text = "00/00/0000 00:00:00"
        Me.Lbl_now.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Panel9
        '
        Me.Panel9.BackgroundImage = CType(resources.GetObject("Panel9.BackgroundImage"), System.Drawing.Image)
        Me.Panel9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel9.Controls.Add(Me.Lbl_my_pub)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(884, 85)
        Me.Panel9.TabIndex = 10186
        '
        'Lbl_my_pub
        '
        Me.Lbl_my_pub.AutoSize = True
        Me.Lbl_my_pub.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_my_pub.Font = New System.Drawing.Font("Franklin Gothic Medium", 45.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_my_pub.ForeColor = System.Drawing.Color.White
        Me.Lbl_my_pub.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_my_pub.Location = New System.Drawing.Point(933, 5)
        Me.Lbl_my_pub.Name = "Lbl_my_pub"
        Me.Lbl_my_pub.Size = New System.Drawing.Size(0, 77)
        Me.Lbl_my_pub.TabIndex = 10130
        Me.Lbl_my_pub.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(884, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(254, 85)
        Me.Label2.TabIndex = 10184
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.Transparent
        Me.Panel16.BackgroundImage = CType(resources.GetObject("Panel16.BackgroundImage"), System.Drawing.Image)
        Me.Panel16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel16.ForeColor = System.Drawing.Color.White
        Me.Panel16.Location = New System.Drawing.Point(0, 712)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(1138, 22)
        Me.Panel16.TabIndex = 10281
        '
        'TimerPremios
        '
        Me.TimerPremios.Enabled = True
        Me.TimerPremios.Interval = 5000
        '
        'Frm_Telao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1138, 734)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel14)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Lbl_Minutos)
        Me.Controls.Add(Me.fr_ficha_13)
        Me.Controls.Add(Me.fr_ficha_12)
        Me.Controls.Add(Me.fr_ficha_11)
        Me.Controls.Add(Me.fr_ficha_10)
        Me.Controls.Add(Me.txt_focus)
        Me.Controls.Add(Me.Lbl_Segundos)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Frm_Telao"
        Me.Opacity = 0
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        CType(Me.PicBoxPub1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
