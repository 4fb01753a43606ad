' Declares the shared state of a Windows Forms form that is split across partial class files: its
' child controls, two user32 imports and the form-level fields that code elsewhere in the class
' reads and writes. Every control is a Friend WithEvents field, so a method in another part of the
' class can attach to its events with a Handles clause and reach the same instance. The database
' and Excel objects are single fields per form, so each use has to finish with one before another
' starts.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container used by the designer pattern to hold non-visual components so they can be disposed
    ''' together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Bt_exclui_5 As System.Windows.Forms.Button
    Friend WithEvents fr_imprimir_5 As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents PanelRebuy As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents DTP_Data_Assiado As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl_encabe_caixa As System.Windows.Forms.Label
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents Panel34 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel_Buscar As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Buscar As System.Windows.Forms.Label
    Friend WithEvents Panel35 As System.Windows.Forms.Panel
    Friend WithEvents Panel36 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Btn_incluir_torneio As System.Windows.Forms.Button
    Friend WithEvents Btn_ranking As System.Windows.Forms.Button
    Friend WithEvents PicLogo_evento As System.Windows.Forms.PictureBox
    Friend WithEvents Txt_ver_precio_tipovenda As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Relatorios As System.Windows.Forms.Button
    Friend WithEvents Chk_Gratuito As System.Windows.Forms.CheckBox
    Friend WithEvents Txt_Qtd_fichas_da_venda As System.Windows.Forms.TextBox
    Friend WithEvents Panel37 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each PrintDocument raises its own PrintPage event, so separate documents let each printed
    ''' layout keep its own handler and page state.
    ''' </summary>
    Friend WithEvents PrintDocumentFichas As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can change the controls
    ''' directly without Invoke.
    ''' </summary>
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents DTPCaixa As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPVencido As System.Windows.Forms.DateTimePicker
    Friend WithEvents PrintDocumentPremio As System.Drawing.Printing.PrintDocument
    Friend WithEvents ImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn_Tutorial As System.Windows.Forms.Button
    Friend WithEvents Btn_limpa_cartao As System.Windows.Forms.Button
    Friend WithEvents PrintDocumentRJ As System.Drawing.Printing.PrintDocument
    Friend WithEvents Btn_RJ As System.Windows.Forms.Button
    Friend WithEvents Chk_ComFichas As System.Windows.Forms.CheckBox
    Friend WithEvents Panel32 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel38 As System.Windows.Forms.Panel
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TxtValorCartaoCobrado As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PanelLimiteCredito As System.Windows.Forms.Panel
    Friend WithEvents TxtLimiteCred As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents BtnMapaMesas As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PnlPerDealer As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GrbAcaoSocial As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtAcSFich As System.Windows.Forms.TextBox
    Friend WithEvents TxtAcSDin As System.Windows.Forms.TextBox
    Friend WithEvents ChkTodasVendasAcaoSocial As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPagoAcoaSocial As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_SuperAddon As System.Windows.Forms.CheckBox
    Friend WithEvents PrintDocumentRelacaoJog As System.Drawing.Printing.PrintDocument
    Friend WithEvents BtnCaixaGeral As System.Windows.Forms.Button
    Friend WithEvents chk_imprimir As System.Windows.Forms.CheckBox
    Friend WithEvents ck_ajuste As System.Windows.Forms.CheckBox
    Friend WithEvents TxtPerDealer As System.Windows.Forms.TextBox
    Friend WithEvents Dgvtorneios As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView7 As System.Windows.Forms.DataGridView


    ''' <summary>
    ''' The x, y, cx and cy arguments are still applied unless SWP_NOMOVE and SWP_NOSIZE are also
    ''' included in wFlags.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32" (
        ByVal hwnd As Integer,
        ByVal hWndInsertAfter As Integer,
        ByVal x As Integer,
        ByVal y As Integer,
        ByVal cx As Integer,
        ByVal cy As Integer,
        ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' The ANSI FindWindow returns the handle of a top-level window matching the class and title,
    ''' with Nothing matching any value, and returns 0 when none matches, which must be checked
    ''' before the handle is passed to SetWindowPos.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal _
             lpClassName As String, ByVal lpWindowName As String) As Integer
    ''' <summary>
    ''' These flag values are combined with Or into the wFlags argument of SetWindowPos.
    ''' </summary>
    Private Const SWP_HIDEWINDOW As Integer = &H80
    Private Const SWP_SHOWWINDOW As Integer = &H40

    'VARIAVEIS DO CADASTRO DE CLIENTES
    'FIM DAS VARIAVEIS DO CLIENTE

    'VARIAVEIS DO EVENTO/TORNEIO

    'Variável que uso para fazer aparecer a janela de pagar comandas do fechado do Torneio.
    'Controla o montente pago do torneio
    Dim Pendencia As Decimal
    ''' <summary>
    ''' Decimal keeps money totals exact, where Double would add binary rounding errors to repeated
    ''' sums.
    ''' </summary>
    Dim Pago As Decimal
    'Variável usada no pagamento do fechamento de comandas do torneio
    Dim dinheiro As Decimal
    Dim devolvidas As Decimal
    'FIM DAS VARIAVEIS DO EVENTO/TORNEIO


    'NOVIDADES
    'VARIÁVEIS

    Dim valor_entrada_10 As Decimal
    ''' <summary>
    ''' Like the other Decimal fields, these start at 0 until assigned, so a read before loading
    ''' gives zero rather than an error.
    ''' </summary>
    Dim valor_rebuy_10 As Decimal
    Dim valor_addon_10 As Decimal


    'variáveis utilizadas na tela de venda de fichas



    Dim valor_start_by As Decimal
    Dim fe_start_by As Decimal

    Dim valor_reentrada As Decimal
    Dim fe_reentrada As Decimal

    ''' <summary>
    ''' These times are held as text, so any comparison with a clock value has to parse them first.
    ''' </summary>
    Dim tr_entrada_atehora As String
    Dim tr_reentrada_atehora As String

    ''' <summary>
    ''' Until assigned this holds DateTime.MinValue, not today's date.
    ''' </summary>
    Dim tr_data As DateTime
    Dim TorAnt As String





    ''' <summary>
    ''' When an Image is created from these bytes with Image.FromStream, the stream has to stay open
    ''' for as long as that Image is used.
    ''' </summary>
    Dim tr_logo_evento() As Byte
    Dim tr_logo_eventoImage As System.Drawing.Image


    Dim qtd_rebuy_prg As Integer

    Dim vA As Integer

    Dim ft_valor_ultima_colocacao As Integer
    Dim cartao_duplicolocacao As Integer

    Dim numerico As String

    ''' <summary>
    ''' A MySqlTransaction belongs to one open connection; each command meant to run inside it needs
    ''' its Transaction property set, and Commit or Rollback can be called only once.
    ''' </summary>
    Dim transaction As MySqlTransaction


    Dim SortS As String
    Dim JogadorParaSortear As String
    Dim CpfParaSortear As String
    Dim CartaoParaSortear As String
    Dim TorneioParaSortear As String
    Dim ProporJogMesa As Integer
    Dim strSQL As String

    ''' <summary>
    ''' Starts as False until set.
    ''' </summary>
    Dim Sorte As Boolean

    ''' <summary>
    ''' Connector/NET allows one open reader per connection, so this second reader can only be open
    ''' at the same time as Leitor if it runs on a different connection.
    ''' </summary>
    Dim cmdRJ As MySqlCommand
    Dim DRRJ As MySqlDataReader

    ''' <summary>
    ''' These are reused instead of created per query, so a reader has to be closed before the same
    ''' connection runs another command.
    ''' </summary>
    Dim cmd As MySqlCommand
    Dim MyConnection As MySqlConnection
    Dim Leitor As MySqlDataReader
    Dim RelatorioTitulo As String
    ''' <summary>
    ''' Excel keeps running until Quit is called and these COM references are released, for which
    ''' the imported InteropServices namespace offers Marshal.ReleaseComObject.
    ''' </summary>
    Private appExcel As Microsoft.Office.Interop.Excel.Application
    Private xlWorkBook As Microsoft.Office.Interop.Excel.Workbook

    ''' <summary>
    ''' The worksheet belongs to xlWorkBook and becomes invalid once that workbook is closed.
    ''' </summary>
    Private xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet

End Class
