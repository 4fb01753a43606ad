<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMenuPrincipal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMenuPrincipal))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.CadastrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GRUPOSESUBGRUPOSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProdutosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FuncGarçonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpressorasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncluirTorneiosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsuariosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RankingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VincularCartõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BARToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VendasBarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControleEstoqueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TorneiosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FichasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CartõesAbertasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrocarDeCaixaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GarçõmPedidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatoriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TelãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BkpFTPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.MenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnyDeskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavegadorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeguridadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DriverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BitsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BitsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitButton2 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripSplitButton3 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripSplitButton4 = New System.Windows.Forms.ToolStripSplitButton()
        Me.CascadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MosaicohorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MosaicoverticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CerrarTodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitBtnDesligar = New System.Windows.Forms.ToolStripSplitButton()
        Me.LblTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TxtUsuario = New System.Windows.Forms.TextBox()
        Me.txtSenha = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AAToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesconectarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinimizarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Desligar = New System.Windows.Forms.ToolStripSplitButton()
        Me.txt_nome_tela = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bt_bkp_ftp = New System.Windows.Forms.Button()
        Me.LblUsuario = New System.Windows.Forms.Label()
        Me.BtnDesc = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnBloquear = New System.Windows.Forms.Button()
        Me.BtnManual = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.Font = New System.Drawing.Font("Georgia", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CadastrosToolStripMenuItem, Me.MovimentoToolStripMenuItem, Me.RelatoriosToolStripMenuItem, Me.TelãoToolStripMenuItem, Me.BkpFTPToolStripMenuItem})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(1264, 38)
        Me.MenuStrip1.TabIndex = 72
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'CadastrosToolStripMenuItem
        '
        Me.CadastrosToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.CadastrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientesToolStripMenuItem, Me.ToolStripMenuItem2, Me.IncluirTorneiosToolStripMenuItem1, Me.UsuariosToolStripMenuItem1, Me.ToolStripMenuItem3, Me.RankingsToolStripMenuItem})
        Me.CadastrosToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CadastrosToolStripMenuItem.Image = CType(resources.GetObject("CadastrosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CadastrosToolStripMenuItem.Name = "CadastrosToolStripMenuItem"
        Me.CadastrosToolStripMenuItem.ShortcutKeyDisplayString = "Alt+C"
        Me.CadastrosToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CadastrosToolStripMenuItem.Size = New System.Drawing.Size(169, 34)
        Me.CadastrosToolStripMenuItem.Text = "CADASTROS"
        Me.CadastrosToolStripMenuItem.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.CadastrosToolStripMenuItem.ToolTipText = "Alt+C"
        '
        'ClientesToolStripMenuItem
        '
        Me.ClientesToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientesToolStripMenuItem.Image = CType(resources.GetObject("ClientesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ClientesToolStripMenuItem.Name = "ClientesToolStripMenuItem"
        Me.ClientesToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ClientesToolStripMenuItem.Size = New System.Drawing.Size(397, 30)
        Me.ClientesToolStripMenuItem.Text = "&CLIENTES"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GRUPOSESUBGRUPOSToolStripMenuItem, Me.ProdutosToolStripMenuItem, Me.FuncGarçonToolStripMenuItem, Me.ImpressorasToolStripMenuItem})
        Me.ToolStripMenuItem2.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!)
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(397, 30)
        Me.ToolStripMenuItem2.Text = "BAR"
        '
        'GRUPOSESUBGRUPOSToolStripMenuItem
        '
        Me.GRUPOSESUBGRUPOSToolStripMenuItem.Name = "GRUPOSESUBGRUPOSToolStripMenuItem"
        Me.GRUPOSESUBGRUPOSToolStripMenuItem.Size = New System.Drawing.Size(222, 30)
        Me.GRUPOSESUBGRUPOSToolStripMenuItem.Text = "GRUPOS"
        '
        'ProdutosToolStripMenuItem
        '
        Me.ProdutosToolStripMenuItem.Image = CType(resources.GetObject("ProdutosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ProdutosToolStripMenuItem.Name = "ProdutosToolStripMenuItem"
        Me.ProdutosToolStripMenuItem.Size = New System.Drawing.Size(222, 30)
        Me.ProdutosToolStripMenuItem.Text = "PRODUTOS"
        '
        'FuncGarçonToolStripMenuItem
        '
        Me.FuncGarçonToolStripMenuItem.Image = CType(resources.GetObject("FuncGarçonToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FuncGarçonToolStripMenuItem.Name = "FuncGarçonToolStripMenuItem"
        Me.FuncGarçonToolStripMenuItem.Size = New System.Drawing.Size(222, 30)
        Me.FuncGarçonToolStripMenuItem.Text = "FUNC.GARÇOM"
        '
        'ImpressorasToolStripMenuItem
        '
        Me.ImpressorasToolStripMenuItem.Image = CType(resources.GetObject("ImpressorasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImpressorasToolStripMenuItem.Name = "ImpressorasToolStripMenuItem"
        Me.ImpressorasToolStripMenuItem.Size = New System.Drawing.Size(222, 30)
        Me.ImpressorasToolStripMenuItem.Text = "IMPRESSORAS"
        '
        'IncluirTorneiosToolStripMenuItem1
        '
        Me.IncluirTorneiosToolStripMenuItem1.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IncluirTorneiosToolStripMenuItem1.Image = CType(resources.GetObject("IncluirTorneiosToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.IncluirTorneiosToolStripMenuItem1.Name = "IncluirTorneiosToolStripMenuItem1"
        Me.IncluirTorneiosToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.IncluirTorneiosToolStripMenuItem1.Size = New System.Drawing.Size(397, 30)
        Me.IncluirTorneiosToolStripMenuItem1.Text = "&TORNEIOS"
        '
        'UsuariosToolStripMenuItem1
        '
        Me.UsuariosToolStripMenuItem1.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsuariosToolStripMenuItem1.Image = CType(resources.GetObject("UsuariosToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.UsuariosToolStripMenuItem1.Name = "UsuariosToolStripMenuItem1"
        Me.UsuariosToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.UsuariosToolStripMenuItem1.Size = New System.Drawing.Size(397, 30)
        Me.UsuariosToolStripMenuItem1.Text = "&USUÁRIOS && PARÂMETROS"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(397, 30)
        Me.ToolStripMenuItem3.Text = "TIPOS DE PAGAMENTOS"
        '
        'RankingsToolStripMenuItem
        '
        Me.RankingsToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RankingsToolStripMenuItem.Image = CType(resources.GetObject("RankingsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RankingsToolStripMenuItem.Name = "RankingsToolStripMenuItem"
        Me.RankingsToolStripMenuItem.Size = New System.Drawing.Size(397, 30)
        Me.RankingsToolStripMenuItem.Text = "&RANKINGS"
        '
        'MovimentoToolStripMenuItem
        '
        Me.MovimentoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VincularCartõesToolStripMenuItem, Me.BARToolStripMenuItem, Me.TorneiosToolStripMenuItem, Me.FichasToolStripMenuItem1, Me.CartõesAbertasToolStripMenuItem, Me.TrocarDeCaixaToolStripMenuItem1, Me.GarçõmPedidosToolStripMenuItem})
        Me.MovimentoToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MovimentoToolStripMenuItem.Image = CType(resources.GetObject("MovimentoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MovimentoToolStripMenuItem.Name = "MovimentoToolStripMenuItem"
        Me.MovimentoToolStripMenuItem.Size = New System.Drawing.Size(183, 34)
        Me.MovimentoToolStripMenuItem.Text = "MOVIMENTOS"
        '
        'VincularCartõesToolStripMenuItem
        '
        Me.VincularCartõesToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!)
        Me.VincularCartõesToolStripMenuItem.Image = CType(resources.GetObject("VincularCartõesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VincularCartõesToolStripMenuItem.Name = "VincularCartõesToolStripMenuItem"
        Me.VincularCartõesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.VincularCartõesToolStripMenuItem.Size = New System.Drawing.Size(328, 30)
        Me.VincularCartõesToolStripMenuItem.Text = "&VINCULAR CARTÕES"
        '
        'BARToolStripMenuItem
        '
        Me.BARToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VendasBarToolStripMenuItem1, Me.ControleEstoqueToolStripMenuItem})
        Me.BARToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!)
        Me.BARToolStripMenuItem.Image = CType(resources.GetObject("BARToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BARToolStripMenuItem.Name = "BARToolStripMenuItem"
        Me.BARToolStripMenuItem.Size = New System.Drawing.Size(328, 30)
        Me.BARToolStripMenuItem.Text = "BAR"
        '
        'VendasBarToolStripMenuItem1
        '
        Me.VendasBarToolStripMenuItem1.Image = CType(resources.GetObject("VendasBarToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.VendasBarToolStripMenuItem1.Name = "VendasBarToolStripMenuItem1"
        Me.VendasBarToolStripMenuItem1.Size = New System.Drawing.Size(204, 30)
        Me.VendasBarToolStripMenuItem1.Text = "VENDAS BAR"
        '
        'ControleEstoqueToolStripMenuItem
        '
        Me.ControleEstoqueToolStripMenuItem.Image = CType(resources.GetObject("ControleEstoqueToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ControleEstoqueToolStripMenuItem.Name = "ControleEstoqueToolStripMenuItem"
        Me.ControleEstoqueToolStripMenuItem.Size = New System.Drawing.Size(204, 30)
        Me.ControleEstoqueToolStripMenuItem.Text = "ESTOQUE"
        '
        'TorneiosToolStripMenuItem
        '
        Me.TorneiosToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!)
        Me.TorneiosToolStripMenuItem.Image = CType(resources.GetObject("TorneiosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TorneiosToolStripMenuItem.Name = "TorneiosToolStripMenuItem"
        Me.TorneiosToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.TorneiosToolStripMenuItem.Size = New System.Drawing.Size(328, 30)
        Me.TorneiosToolStripMenuItem.Text = "&TORNEIOS"
        '
        'FichasToolStripMenuItem1
        '
        Me.FichasToolStripMenuItem1.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!)
        Me.FichasToolStripMenuItem1.Image = CType(resources.GetObject("FichasToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.FichasToolStripMenuItem1.Name = "FichasToolStripMenuItem1"
        Me.FichasToolStripMenuItem1.Size = New System.Drawing.Size(328, 30)
        Me.FichasToolStripMenuItem1.Text = "&FICHAS"
        '
        'CartõesAbertasToolStripMenuItem
        '
        Me.CartõesAbertasToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!)
        Me.CartõesAbertasToolStripMenuItem.Image = CType(resources.GetObject("CartõesAbertasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CartõesAbertasToolStripMenuItem.Name = "CartõesAbertasToolStripMenuItem"
        Me.CartõesAbertasToolStripMenuItem.Size = New System.Drawing.Size(328, 30)
        Me.CartõesAbertasToolStripMenuItem.Text = "&CARTÕES ABERTOS"
        '
        'TrocarDeCaixaToolStripMenuItem1
        '
        Me.TrocarDeCaixaToolStripMenuItem1.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!)
        Me.TrocarDeCaixaToolStripMenuItem1.Image = CType(resources.GetObject("TrocarDeCaixaToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.TrocarDeCaixaToolStripMenuItem1.Name = "TrocarDeCaixaToolStripMenuItem1"
        Me.TrocarDeCaixaToolStripMenuItem1.Size = New System.Drawing.Size(328, 30)
        Me.TrocarDeCaixaToolStripMenuItem1.Text = "&TROCAR DE CAIXA"
        Me.TrocarDeCaixaToolStripMenuItem1.Visible = False
        '
        'GarçõmPedidosToolStripMenuItem
        '
        Me.GarçõmPedidosToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!)
        Me.GarçõmPedidosToolStripMenuItem.Image = CType(resources.GetObject("GarçõmPedidosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GarçõmPedidosToolStripMenuItem.Name = "GarçõmPedidosToolStripMenuItem"
        Me.GarçõmPedidosToolStripMenuItem.Size = New System.Drawing.Size(328, 30)
        Me.GarçõmPedidosToolStripMenuItem.Text = "GARÇÕM PEDIDOS"
        Me.GarçõmPedidosToolStripMenuItem.Visible = False
        '
        'RelatoriosToolStripMenuItem
        '
        Me.RelatoriosToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.RelatoriosToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RelatoriosToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.RelatoriosToolStripMenuItem.Image = CType(resources.GetObject("RelatoriosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RelatoriosToolStripMenuItem.Name = "RelatoriosToolStripMenuItem"
        Me.RelatoriosToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RelatoriosToolStripMenuItem.Size = New System.Drawing.Size(172, 34)
        Me.RelatoriosToolStripMenuItem.Text = "RELATÓRIOS"
        '
        'TelãoToolStripMenuItem
        '
        Me.TelãoToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!)
        Me.TelãoToolStripMenuItem.Image = CType(resources.GetObject("TelãoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TelãoToolStripMenuItem.Name = "TelãoToolStripMenuItem"
        Me.TelãoToolStripMenuItem.ShowShortcutKeys = False
        Me.TelãoToolStripMenuItem.Size = New System.Drawing.Size(107, 34)
        Me.TelãoToolStripMenuItem.Text = "TELÃO"
        '
        'BkpFTPToolStripMenuItem
        '
        Me.BkpFTPToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!)
        Me.BkpFTPToolStripMenuItem.Image = CType(resources.GetObject("BkpFTPToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BkpFTPToolStripMenuItem.Name = "BkpFTPToolStripMenuItem"
        Me.BkpFTPToolStripMenuItem.Size = New System.Drawing.Size(126, 34)
        Me.BkpFTPToolStripMenuItem.Text = "Bkp FTP"
        '
        'StatusStrip
        '
        Me.StatusStrip.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripSplitButton1, Me.ToolStripSplitButton2, Me.ToolStripSplitButton3, Me.ToolStripSplitButton4, Me.ToolStripSplitBtnDesligar, Me.LblTime})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 697)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1264, 32)
        Me.StatusStrip.TabIndex = 10026
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 27)
        Me.ToolStripStatusLabel1.ToolTipText = "klll"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuToolStripMenuItem, Me.AnyDeskToolStripMenuItem, Me.AAToolStripMenuItem, Me.NavegadorToolStripMenuItem, Me.SeguridadeToolStripMenuItem, Me.DriverToolStripMenuItem})
        Me.ToolStripSplitButton1.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!)
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(159, 30)
        Me.ToolStripSplitButton1.Text = "F&erramentas"
        '
        'MenuToolStripMenuItem
        '
        Me.MenuToolStripMenuItem.Name = "MenuToolStripMenuItem"
        Me.MenuToolStripMenuItem.Size = New System.Drawing.Size(339, 30)
        Me.MenuToolStripMenuItem.Text = "Menu ativados"
        Me.MenuToolStripMenuItem.Visible = False
        '
        'AnyDeskToolStripMenuItem
        '
        Me.AnyDeskToolStripMenuItem.Image = CType(resources.GetObject("AnyDeskToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AnyDeskToolStripMenuItem.Name = "AnyDeskToolStripMenuItem"
        Me.AnyDeskToolStripMenuItem.Size = New System.Drawing.Size(339, 30)
        Me.AnyDeskToolStripMenuItem.Text = "AnyDesk"
        '
        'AAToolStripMenuItem
        '
        Me.AAToolStripMenuItem.Image = CType(resources.GetObject("AAToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AAToolStripMenuItem.Name = "AAToolStripMenuItem"
        Me.AAToolStripMenuItem.Size = New System.Drawing.Size(339, 30)
        Me.AAToolStripMenuItem.Text = "Ammyy Admin"
        '
        'NavegadorToolStripMenuItem
        '
        Me.NavegadorToolStripMenuItem.Image = CType(resources.GetObject("NavegadorToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NavegadorToolStripMenuItem.Name = "NavegadorToolStripMenuItem"
        Me.NavegadorToolStripMenuItem.Size = New System.Drawing.Size(339, 30)
        Me.NavegadorToolStripMenuItem.Text = "Navegador"
        '
        'SeguridadeToolStripMenuItem
        '
        Me.SeguridadeToolStripMenuItem.Image = CType(resources.GetObject("SeguridadeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SeguridadeToolStripMenuItem.Name = "SeguridadeToolStripMenuItem"
        Me.SeguridadeToolStripMenuItem.Size = New System.Drawing.Size(339, 30)
        Me.SeguridadeToolStripMenuItem.Text = "Admin"
        '
        'DriverToolStripMenuItem
        '
        Me.DriverToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BitsToolStripMenuItem, Me.BitsToolStripMenuItem1})
        Me.DriverToolStripMenuItem.Image = CType(resources.GetObject("DriverToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DriverToolStripMenuItem.Name = "DriverToolStripMenuItem"
        Me.DriverToolStripMenuItem.Size = New System.Drawing.Size(339, 30)
        Me.DriverToolStripMenuItem.Text = "driver bematech mp-4200 th"
        '
        'BitsToolStripMenuItem
        '
        Me.BitsToolStripMenuItem.Name = "BitsToolStripMenuItem"
        Me.BitsToolStripMenuItem.Size = New System.Drawing.Size(432, 30)
        Me.BitsToolStripMenuItem.Text = "32 bits BemaSetup_MP4K_v4.2.3"
        '
        'BitsToolStripMenuItem1
        '
        Me.BitsToolStripMenuItem1.Name = "BitsToolStripMenuItem1"
        Me.BitsToolStripMenuItem1.Size = New System.Drawing.Size(432, 30)
        Me.BitsToolStripMenuItem1.Text = "64 bits BemaSetup_MP4K_x64_v4.2.0"
        '
        'ToolStripSplitButton2
        '
        Me.ToolStripSplitButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSplitButton2.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!)
        Me.ToolStripSplitButton2.Image = CType(resources.GetObject("ToolStripSplitButton2.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton2.Name = "ToolStripSplitButton2"
        Me.ToolStripSplitButton2.Size = New System.Drawing.Size(157, 30)
        Me.ToolStripSplitButton2.Text = "&Desconectar"
        Me.ToolStripSplitButton2.Visible = False
        '
        'ToolStripSplitButton3
        '
        Me.ToolStripSplitButton3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSplitButton3.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!)
        Me.ToolStripSplitButton3.Image = CType(resources.GetObject("ToolStripSplitButton3.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton3.Name = "ToolStripSplitButton3"
        Me.ToolStripSplitButton3.Size = New System.Drawing.Size(124, 30)
        Me.ToolStripSplitButton3.Text = "&Bloquear"
        Me.ToolStripSplitButton3.Visible = False
        '
        'ToolStripSplitButton4
        '
        Me.ToolStripSplitButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadaToolStripMenuItem, Me.MosaicohorizontalToolStripMenuItem, Me.MosaicoverticalToolStripMenuItem, Me.CerrarTodoToolStripMenuItem})
        Me.ToolStripSplitButton4.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!)
        Me.ToolStripSplitButton4.Image = CType(resources.GetObject("ToolStripSplitButton4.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton4.Name = "ToolStripSplitButton4"
        Me.ToolStripSplitButton4.Size = New System.Drawing.Size(111, 30)
        Me.ToolStripSplitButton4.Text = "Janelas"
        Me.ToolStripSplitButton4.Visible = False
        '
        'CascadaToolStripMenuItem
        '
        Me.CascadaToolStripMenuItem.Name = "CascadaToolStripMenuItem"
        Me.CascadaToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CascadaToolStripMenuItem.Size = New System.Drawing.Size(363, 30)
        Me.CascadaToolStripMenuItem.Text = "Cascada"
        Me.CascadaToolStripMenuItem.Visible = False
        '
        'MosaicohorizontalToolStripMenuItem
        '
        Me.MosaicohorizontalToolStripMenuItem.Name = "MosaicohorizontalToolStripMenuItem"
        Me.MosaicohorizontalToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.MosaicohorizontalToolStripMenuItem.Size = New System.Drawing.Size(363, 30)
        Me.MosaicohorizontalToolStripMenuItem.Text = "Mosaicohorizontal"
        Me.MosaicohorizontalToolStripMenuItem.Visible = False
        '
        'MosaicoverticalToolStripMenuItem
        '
        Me.MosaicoverticalToolStripMenuItem.Name = "MosaicoverticalToolStripMenuItem"
        Me.MosaicoverticalToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.MosaicoverticalToolStripMenuItem.Size = New System.Drawing.Size(363, 30)
        Me.MosaicoverticalToolStripMenuItem.Text = "Mosaicovertical"
        Me.MosaicoverticalToolStripMenuItem.Visible = False
        '
        'CerrarTodoToolStripMenuItem
        '
        Me.CerrarTodoToolStripMenuItem.Name = "CerrarTodoToolStripMenuItem"
        Me.CerrarTodoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.CerrarTodoToolStripMenuItem.Size = New System.Drawing.Size(363, 30)
        Me.CerrarTodoToolStripMenuItem.Text = "CerrarTodo"
        '
        'ToolStripSplitBtnDesligar
        '
        Me.ToolStripSplitBtnDesligar.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!)
        Me.ToolStripSplitBtnDesligar.Image = CType(resources.GetObject("ToolStripSplitBtnDesligar.Image"), System.Drawing.Image)
        Me.ToolStripSplitBtnDesligar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitBtnDesligar.Name = "ToolStripSplitBtnDesligar"
        Me.ToolStripSplitBtnDesligar.Size = New System.Drawing.Size(118, 30)
        Me.ToolStripSplitBtnDesligar.Text = "Desligar"
        '
        'LblTime
        '
        Me.LblTime.Font = New System.Drawing.Font("Georgia", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblTime.Name = "LblTime"
        Me.LblTime.Size = New System.Drawing.Size(0, 27)
        '
        'TxtUsuario
        '
        Me.TxtUsuario.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TxtUsuario.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtUsuario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUsuario.Font = New System.Drawing.Font("Impact", 14.25!, System.Drawing.FontStyle.Italic)
        Me.TxtUsuario.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtUsuario.Location = New System.Drawing.Point(1158, 702)
        Me.TxtUsuario.Name = "TxtUsuario"
        Me.TxtUsuario.Size = New System.Drawing.Size(100, 24)
        Me.TxtUsuario.TabIndex = 10127
        Me.TxtUsuario.Visible = False
        '
        'txtSenha
        '
        Me.txtSenha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSenha.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSenha.Location = New System.Drawing.Point(1085, -20)
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.ReadOnly = True
        Me.txtSenha.Size = New System.Drawing.Size(167, 35)
        Me.txtSenha.TabIndex = 10125
        Me.txtSenha.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd-MM-yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(1162, 730)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(90, 20)
        Me.DateTimePicker1.TabIndex = 10129
        Me.DateTimePicker1.Visible = False
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AAToolStripMenuItem1, Me.BloquearToolStripMenuItem, Me.DesconectarToolStripMenuItem, Me.ToolStripMenuItem1, Me.MinimizarToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(194, 114)
        '
        'AAToolStripMenuItem1
        '
        Me.AAToolStripMenuItem1.Image = CType(resources.GetObject("AAToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.AAToolStripMenuItem1.Name = "AAToolStripMenuItem1"
        Me.AAToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.AAToolStripMenuItem1.Size = New System.Drawing.Size(193, 22)
        Me.AAToolStripMenuItem1.Text = "Ammyy Admin"
        '
        'BloquearToolStripMenuItem
        '
        Me.BloquearToolStripMenuItem.Name = "BloquearToolStripMenuItem"
        Me.BloquearToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BloquearToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.BloquearToolStripMenuItem.Text = "&Bloquear"
        '
        'DesconectarToolStripMenuItem
        '
        Me.DesconectarToolStripMenuItem.Name = "DesconectarToolStripMenuItem"
        Me.DesconectarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DesconectarToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.DesconectarToolStripMenuItem.Text = "&Desconectar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItem1.Text = "&Desligar"
        '
        'MinimizarToolStripMenuItem
        '
        Me.MinimizarToolStripMenuItem.Image = CType(resources.GetObject("MinimizarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MinimizarToolStripMenuItem.Name = "MinimizarToolStripMenuItem"
        Me.MinimizarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.MinimizarToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.MinimizarToolStripMenuItem.Text = "Minimizar"
        '
        'Desligar
        '
        Me.Desligar.Font = New System.Drawing.Font("Segoe UI", 14.25!)
        Me.Desligar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Desligar.Name = "Desligar"
        Me.Desligar.Size = New System.Drawing.Size(113, 29)
        Me.Desligar.Text = "Desligar"
        '
        'txt_nome_tela
        '
        Me.txt_nome_tela.BackColor = System.Drawing.Color.Azure
        Me.txt_nome_tela.Font = New System.Drawing.Font("Bauhaus 93", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nome_tela.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txt_nome_tela.Name = "txt_nome_tela"
        Me.txt_nome_tela.Size = New System.Drawing.Size(101, 32)
        Me.txt_nome_tela.Text = "caixa"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1171, 616)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 10131
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'bt_bkp_ftp
        '
        Me.bt_bkp_ftp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_bkp_ftp.BackColor = System.Drawing.Color.Transparent
        Me.bt_bkp_ftp.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.bt_bkp_ftp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.bt_bkp_ftp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.bt_bkp_ftp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_bkp_ftp.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_bkp_ftp.Image = CType(resources.GetObject("bt_bkp_ftp.Image"), System.Drawing.Image)
        Me.bt_bkp_ftp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_bkp_ftp.Location = New System.Drawing.Point(1206, 42)
        Me.bt_bkp_ftp.Name = "bt_bkp_ftp"
        Me.bt_bkp_ftp.Size = New System.Drawing.Size(48, 31)
        Me.bt_bkp_ftp.TabIndex = 10133
        Me.bt_bkp_ftp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_bkp_ftp.UseVisualStyleBackColor = False
        Me.bt_bkp_ftp.Visible = False
        '
        'LblUsuario
        '
        Me.LblUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblUsuario.BackColor = System.Drawing.Color.Transparent
        Me.LblUsuario.Font = New System.Drawing.Font("Franklin Gothic Heavy", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUsuario.ForeColor = System.Drawing.Color.Black
        Me.LblUsuario.Location = New System.Drawing.Point(974, 4)
        Me.LblUsuario.Name = "LblUsuario"
        Me.LblUsuario.Size = New System.Drawing.Size(182, 32)
        Me.LblUsuario.TabIndex = 10135
        Me.LblUsuario.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnDesc
        '
        Me.BtnDesc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDesc.BackColor = System.Drawing.Color.Transparent
        Me.BtnDesc.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnDesc.FlatAppearance.BorderSize = 0
        Me.BtnDesc.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnDesc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnDesc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDesc.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDesc.Image = CType(resources.GetObject("BtnDesc.Image"), System.Drawing.Image)
        Me.BtnDesc.Location = New System.Drawing.Point(1190, 4)
        Me.BtnDesc.Name = "BtnDesc"
        Me.BtnDesc.Size = New System.Drawing.Size(31, 33)
        Me.BtnDesc.TabIndex = 10136
        Me.BtnDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.BtnDesc, "Desconectar")
        Me.BtnDesc.UseVisualStyleBackColor = False
        '
        'BtnBloquear
        '
        Me.BtnBloquear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnBloquear.BackColor = System.Drawing.Color.Transparent
        Me.BtnBloquear.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnBloquear.FlatAppearance.BorderSize = 0
        Me.BtnBloquear.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnBloquear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnBloquear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBloquear.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBloquear.Image = CType(resources.GetObject("BtnBloquear.Image"), System.Drawing.Image)
        Me.BtnBloquear.Location = New System.Drawing.Point(1157, 4)
        Me.BtnBloquear.Name = "BtnBloquear"
        Me.BtnBloquear.Size = New System.Drawing.Size(31, 32)
        Me.BtnBloquear.TabIndex = 10138
        Me.BtnBloquear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.BtnBloquear, "Bloquear")
        Me.BtnBloquear.UseVisualStyleBackColor = False
        '
        'BtnManual
        '
        Me.BtnManual.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnManual.BackColor = System.Drawing.Color.Transparent
        Me.BtnManual.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnManual.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnManual.FlatAppearance.BorderSize = 0
        Me.BtnManual.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnManual.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnManual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnManual.ForeColor = System.Drawing.Color.Black
        Me.BtnManual.Image = CType(resources.GetObject("BtnManual.Image"), System.Drawing.Image)
        Me.BtnManual.Location = New System.Drawing.Point(1223, 3)
        Me.BtnManual.Name = "BtnManual"
        Me.BtnManual.Size = New System.Drawing.Size(37, 35)
        Me.BtnManual.TabIndex = 101579
        Me.BtnManual.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.BtnManual, "Manual de usuário (ECPMMenuPrinicipale)")
        Me.BtnManual.UseVisualStyleBackColor = False
        '
        'FrmMenuPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(1264, 729)
        Me.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Controls.Add(Me.BtnManual)
        Me.Controls.Add(Me.BtnBloquear)
        Me.Controls.Add(Me.BtnDesc)
        Me.Controls.Add(Me.LblUsuario)
        Me.Controls.Add(Me.bt_bkp_ftp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.txtSenha)
        Me.Controls.Add(Me.TxtUsuario)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "FrmMenuPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ".:MENU PRINCIPAL:."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Desligar As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSplitButton2 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSplitButton3 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSplitButton4 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents CascadaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MosaicoverticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MosaicohorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CerrarTodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitBtnDesligar As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents LblTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TxtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txt_nome_tela As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents AAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents CadastrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelatoriosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NavegadorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SeguridadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloquearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesconectarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AAToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinimizarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncluirTorneiosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsuariosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VincularCartõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TorneiosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FichasToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CartõesAbertasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrocarDeCaixaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DriverToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BitsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BitsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GarçõmPedidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GRUPOSESUBGRUPOSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProdutosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FuncGarçonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpressorasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RankingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BARToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VendasBarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControleEstoqueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TelãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bt_bkp_ftp As System.Windows.Forms.Button
    Friend WithEvents LblUsuario As System.Windows.Forms.Label
    Friend WithEvents BtnDesc As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BkpFTPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnBloquear As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnyDeskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnManual As System.Windows.Forms.Button
End Class
