' Declares the controls, data-access fields and Win32 imports of the FrmRanking form, which
' derives from Windows Forms Form. The controls are WithEvents fields, so event handlers elsewhere
' in the class can bind to them with Handles clauses. The MySQL command, adapter, reader and
' transaction fields are class-level, so every method of the form shares one instance of each
' rather than holding its own. The SetWindowPos and FindWindow declarations call user32 directly,
' with the flag constants supplying the wFlags value.
Imports System.Data.Sql
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports System.Math
Imports System.Data.OleDb

Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmRanking
    Inherits System.Windows.Forms.Form

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields can be reassigned at run time, and any Handles clauses follow the new
    ''' object; they are Friend, so code elsewhere in the same assembly can reach them.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DeletarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Btn_duplicate As Button
    Friend WithEvents ContextMenuStrip3 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents BloquearToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel_titulo As Panel
    Friend WithEvents Lbl_Tititulo As Label
    Friend WithEvents PictureBox17 As PictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Label11 As Label
    Friend WithEvents PanelFatores As Panel
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Label27 As Label
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Panel13 As Panel
    Friend WithEvents PanelTorneioranking As Panel
    Friend WithEvents Panel16 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Btn_torneios As Button
    Friend WithEvents Btn_incluir_torneio As Button
    Friend WithEvents Btn_Cliente As Button
    Friend WithEvents Btn_Bar As Button
    Friend WithEvents Btn_Vincular_cartao As Button
    Friend WithEvents Btn_Fichas As Button
    Friend WithEvents Btn_Cartaoes_abertos As Button
    Friend WithEvents Panel_Valor_da_Entrada As Panel
    Friend WithEvents Panel_valor_brutos As Panel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents DGV_VPB As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn1 As DataGridViewButtonColumn
    Friend WithEvents Btn_Relatorios As Button
    Friend WithEvents ImportarRankingToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip_deletar_VPB As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents Lbl_ti As Label
    Friend WithEvents Rdb_Usar_Nao As RadioButton
    Friend WithEvents Rdb_Usar_Sim As RadioButton
    Friend WithEvents PanelUsar As Panel
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents BtnDuplicar As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn2 As DataGridViewButtonColumn
    Friend WithEvents Label24 As Label
    Friend WithEvents Panel19 As Panel
    Friend WithEvents Label21 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Panel9 As Panel
    Friend WithEvents ChkRankingGeral As CheckBox
    Friend WithEvents PanelRankinranking As Panel
    Friend WithEvents Dgv_ranking_ranking As DataGridView
    Friend WithEvents Panel21 As Panel
    Friend WithEvents Label25 As Label
    Friend WithEvents Label28 As Label
    ''' <summary>
    ''' This combo box column only displays values found in its own Items or DataSource, and the
    ''' grid raises a DataError event when a cell holds any other value.
    ''' </summary>
    Friend WithEvents DgvCboRanking As DataGridViewComboBoxColumn
    Friend WithEvents BtnDeletarRanking As DataGridViewButtonColumn
    Friend WithEvents fmj1 As DataGridViewTextBoxColumn
    Friend WithEvents fmj_2 As DataGridViewTextBoxColumn
    Friend WithEvents fmj_p As DataGridViewTextBoxColumn
    Friend WithEvents id_fjmj As DataGridViewTextBoxColumn
    Friend WithEvents DGV_Btn_Elimina_J As DataGridViewButtonColumn

    ''' <summary>
    ''' Dim at class level makes these fields Private, and all methods of the form share them, so
    ''' one method can overwrite a command or adapter another method is still using.
    ''' </summary>
    Dim Adaptor As MySqlDataAdapter
    Dim Comando As MySqlCommand
    Dim Filtro As String
    ''' <summary>
    ''' MySQL Connector allows one active transaction per connection, so it must be committed or
    ''' rolled back before BeginTransaction is called again.
    ''' </summary>
    Dim thisTransaction As MySqlTransaction
    Dim cmd As MySqlCommand
    ''' <summary>
    ''' A MySQL connection can have only one open data reader at a time, so READER and DR cannot
    ''' both be open on the same connection; each must be closed first.
    ''' </summary>
    Dim READER As MySqlDataReader
    Dim DR As MySqlDataReader
    ''' <summary>
    ''' The array stays Nothing until it is assigned, so indexing it earlier throws.
    ''' </summary>
    Dim id2() As String
    Dim id_tr As String
    Dim novo_nome1 As String

    ''' <summary>
    ''' These are the standard Win32 SWP flags that hide or show a window when passed as wFlags to
    ''' SetWindowPos.
    ''' </summary>
    Private Const SWP_HIDEWINDOW As Integer = &H80
    Private Const SWP_SHOWWINDOW As Integer = &H40
    Private TaskBarHwnd As Integer


    ''' <summary>
    ''' The hwnd parameter names the window to change; hWndInsertAfter, position and size apply only
    ''' when wFlags does not tell the call to ignore them.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32" (
 ByVal hwnd As Integer,
 ByVal hWndInsertAfter As Integer,
 ByVal x As Integer,
 ByVal Y As Integer,
 ByVal cx As Integer,
 ByVal cy As Integer,
 ByVal wFlags As Integer) _
 As Integer

    ''' <summary>
    ''' This binds the ANSI export, so both strings are marshalled as ANSI; passing Nothing for a
    ''' parameter matches any value, and a result of zero means no window matched.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (
 ByVal lpClassName As String,
 ByVal lpWindowName As String) _
 As Integer

End Class
