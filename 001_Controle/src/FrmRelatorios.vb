<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmRelatorios
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring a control WithEvents lets methods subscribe to its events through Handles clauses,
    ''' and assigning a different object to the field moves those handlers from the old object to
    ''' the new one.
    ''' </summary>
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel_Bar_Fichas_Torneio_movimentacao_caixa As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A TextBox Text property is always a String, so reading this value as a number needs a
    ''' conversion, and that conversion throws on empty or non-numeric text.
    ''' </summary>
    Friend WithEvents Txt_count As System.Windows.Forms.TextBox
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Btn_torneios As System.Windows.Forms.Button
    Friend WithEvents Btn_ranking As System.Windows.Forms.Button
    Friend WithEvents Btn_incluir_torneio As System.Windows.Forms.Button
    Friend WithEvents Chk_caixa As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Chk_divida_jogadores As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Cbo_clientes As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_limpa_cbo_clientes As System.Windows.Forms.Button
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Total_Cta As System.Windows.Forms.Label
    Friend WithEvents Txt_Total_Cta As System.Windows.Forms.TextBox
    Friend WithEvents Panel_Ranking As System.Windows.Forms.Panel
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_seleccionado As System.Windows.Forms.Label
    Friend WithEvents Panel_Divida_jogadores As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each CheckBox keeps its own Checked state, so unlike RadioButtons any combination of these
    ''' boxes can be checked at the same time.
    ''' </summary>
    Friend WithEvents ChkCxM As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCxF As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCxT As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCxC As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCxTodos As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAssociados As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chk_Vale As System.Windows.Forms.CheckBox
    Friend WithEvents ChkConsumoJog As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents ImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TipoPagamento As System.Windows.Forms.Panel
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Chk_AcoaSocial As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' When nothing is chosen, SelectedIndex is -1 and SelectedItem is Nothing, so reading the
    ''' choice needs a check for those values first.
    ''' </summary>
    Friend WithEvents CbxPagoFech As System.Windows.Forms.ComboBox
    Friend WithEvents ChkTipoPag As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_NaoCompensados As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents ChkCxCAnalitico As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GbxRelatorioPresenca As System.Windows.Forms.GroupBox
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label

    ''' <summary>
    ''' RadioButtons with the same parent container are mutually exclusive, so the designer's
    ''' placement decides which ones turn each other off.
    ''' </summary>
    Friend WithEvents Rdb_Excel_Sintetico As System.Windows.Forms.RadioButton
    Friend WithEvents Rdb_Excel_Analitico As System.Windows.Forms.RadioButton
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Txt_Linhas As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ChkJackPot As System.Windows.Forms.CheckBox
    Friend WithEvents ChkHistoricoDeEntrada As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Txt_tot_jackpot As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label

    ''' <summary>
    ''' Class-level Dim fields are Private, start at zero and keep their values between calls until
    ''' they are reset; Decimal stores base-10 fractions exactly, so 0.1 + 0.2 gives 0.3.
    ''' </summary>
    Dim valor_pag, venda, saldo As Decimal
    ''' <summary>
    ''' The Excel objects are kept in fields so they outlive a single method. Excel runs as a
    ''' separate process and stays open until the application is quit and these COM references are
    ''' released.
    ''' </summary>
    Private appExcel As Microsoft.Office.Interop.Excel.Application
    Private xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
    ''' <summary>
    ''' Excel collections such as Worksheets are indexed from 1, so the first sheet of a workbook is
    ''' Worksheets(1).
    ''' </summary>
    Private xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
    ''' <summary>
    ''' Int16 only holds values up to 32767. If a row or column loop counts past that, VB's default
    ''' overflow checking throws an OverflowException instead of wrapping around.
    ''' </summary>
    Dim i, j As Int16
    ''' <summary>
    ''' This Integer is 32-bit, so it holds far larger values than the Int16 loop counters above
    ''' before overflowing.
    ''' </summary>
    Dim torneio_geral As Integer
    Dim ce_doc_id As String
    Dim tipo_rel As String
    ''' <summary>
    ''' Sql is shared by the whole form, so each query built into it replaces the previous text, and
    ''' Nothing joined with &amp; acts as an empty string.
    ''' </summary>
    Dim Sql As String
    ''' <summary>
    ''' A MySqlCommand runs against the connection assigned to it, and that connection must be open
    ''' when ExecuteReader or ExecuteNonQuery is called.
    ''' </summary>
    Dim cmd As MySql.Data.MySqlClient.MySqlCommand
    ''' <summary>
    ''' The connection stays open until Close or Dispose is called, and every command that uses it
    ''' shares its single open-reader limit.
    ''' </summary>
    Dim MyConnection As MySql.Data.MySqlClient.MySqlConnection
    ''' <summary>
    ''' Only one data reader can be open on a MySqlConnection at a time. Close Leitor before running
    ''' another command on MyConnection, or the next ExecuteReader fails.
    ''' </summary>
    Dim Leitor As MySql.Data.MySqlClient.MySqlDataReader
    Dim RelatorioTitulo As String
    Dim ClienteAnt As String

    ''' <summary>
    ''' Like the other String fields, this one starts as Nothing rather than an empty string, so
    ''' calling a method on it before it is assigned throws NullReferenceException.
    ''' </summary>
    Dim mo_tipo_pag As String
End Class
