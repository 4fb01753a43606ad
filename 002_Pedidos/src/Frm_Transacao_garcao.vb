' Declares a Windows Forms form with its controls and the per-instance state kept between events:
' counters and names for groups, subgroups and materials, sale totals, string flags used when
' inserting consumption, payment amounts and printing options. It imports OleDb, MySQL and
' printing namespaces. Dispose releases the component container before the base form is disposed,
' and the constructor runs InitializeComponent.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing            '/bibliotexa de impressao/
Imports System.Security.Permissions
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_Transacao_garcao
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs even if disposing the component
        ' container throws.
        Try
            ' The container is disposed only on an explicit Dispose (disposing True), not during
            ' finalization, and only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Encabe As System.Windows.Forms.Label
    Friend WithEvents Lbl_total_consumindo As System.Windows.Forms.Label
    Friend WithEvents Lbl_total_pago As System.Windows.Forms.Label
    Friend WithEvents Txt_total_divida As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_Total_Novo_pedido As System.Windows.Forms.Label
    Friend WithEvents Lbl_total_venda_material As System.Windows.Forms.Label
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    ''' <summary>
    ''' Declared WithEvents so that handlers marked with Handles, such as a PrintPage handler, can
    ''' attach to this PrintDocument.
    ''' </summary>
    Friend WithEvents PrintVendasBar As System.Drawing.Printing.PrintDocument
    Friend WithEvents Label12 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents LblQtdRegistro As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents LblQtdRegistroPedAnteriores As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents LblQtdPedidoAtual As Label
    Friend WithEvents Label17 As Label
    ''' <summary>
    ''' WithEvents lets a Tick handler bind to this timer through a Handles clause.
    ''' </summary>
    Friend WithEvents Timer1 As Timer
    Friend WithEvents CboGarcom As ComboBox

    Public mo_numero_garcom As Integer = 0
    Public Digit_cartao As Integer = 0

    ''' <summary>
    ''' Shared, so one value is seen by every instance of this form and persists after an instance
    ''' closes, unlike the other fields, which belong to each instance.
    ''' </summary>
    Public Shared caixa_id As Integer = 0

    Private cpf As String = String.Empty
    Private nome As String = String.Empty
    ''' <summary>
    ''' With no As clause, apelido, cidade and endereco are typed Object rather than String,
    ''' although each starts as String.Empty.
    ''' </summary>
    Private apelido = String.Empty
    Private cidade = String.Empty
    Private endereco = String.Empty
    Private numero As String = String.Empty
    Private verifica As Integer = 0

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' variaveis para os materiais 
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Qtd_grupo As Integer = 0
    Private gr_codigo As Integer = 0
    Private gr_nome As String = String.Empty
    Private ctr As Control
    Public Botão_Name As String = String.Empty

    Private Qtd_subgrupo As Integer = 0
    Private spg_gp_codigo As Integer = 0
    Private spg_nome As String = String.Empty
    Public Botão_Name_subgrupo As String = String.Empty
    Private Qtd_Materials As Integer = 0
    Private ma_codmat As Integer = 0
    Private Qtd_compra_material As Integer = 0
    ''' <summary>
    ''' The 0.0 literal is a Double that converts to Decimal zero, so the total starts at 0D.
    ''' </summary>
    Private total_venda_material As Decimal = 0.0
    Private ma_nome As String = String.Empty
    Public Botão_Nome_material As String = String.Empty
    Private Venda As Decimal = 0.0
    Private BtnMatKeypress As Boolean = False

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' variaveis DE INSERT CONSUMO 
    '''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private texto_bar As String = String.Empty
    Private caixa_id_pg As String = String.Empty
    Private cartao_id_pg As String = String.Empty
    Private cpf_ant As String = String.Empty
    ''' <summary>
    ''' Pendencia, Pago and tipo1 hold the digit "0" as text rather than as numbers, so any
    ''' comparison against them must use strings.
    ''' </summary>
    Private Pendencia As String = "0"
    Private Pago As String = "0"
    Private tipo1 As String = "0"

    Private Data As String = String.Empty
    Private id As Integer = 0
    ''' <summary>
    ''' These Decimal totals have no initializer, so each starts at 0 until something assigns it.
    ''' </summary>
    Private fr_tot_ger As Decimal
    Private fr_tot_pag As Decimal
    Private fr_tot_dev As Decimal
    Private fr_tot_rec As Decimal
    Private valor_pag As Decimal
    Private dinheiro As Decimal
    Private devolvidas As Decimal

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''VARIAVES DE IMPRESSÂO
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Impreso As Boolean = False
    Public Imp_endere_red As String = String.Empty
    Public Digit_preco As Integer = 0
    Public Digit_Qtd_material As Integer = 0

    'mudar esta varivel quando a cada um cliente
    Private mo_numero_pedido As Integer = 0
    Private Total_por_pedido As Decimal = 0.0

    Private Limpar As Boolean = False

    ''' <summary>
    ''' InitializeComponent runs first, so the WithEvents controls exist before any other code in
    ''' the form uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
