' Declares, for a Windows Forms form, the controls it holds and a small set of fields: a MySQL
' command, data reader and transaction, some integer and string state, two Win32 window-visibility
' constants and an import of the user32 FindWindow function. Every control is declared Friend
' WithEvents, so event handlers written with Handles clauses can bind to it. None of these fields
' is given a value here, so each starts at its type's default until assigned.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Utils
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVendasBar
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend keeps each control reachable from anywhere in the same assembly, and WithEvents lets
    ''' a Handles clause attach to its events.
    ''' </summary>
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel34 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel32 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_encabe_caixa As System.Windows.Forms.Label
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fr_codmat As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Panel_documento As System.Windows.Forms.Panel
    Friend WithEvents Btn_ranking As System.Windows.Forms.Button
    Friend WithEvents Btn_Produtos As System.Windows.Forms.Button
    Friend WithEvents Btn_Cliente As System.Windows.Forms.Button
    Friend WithEvents Btn_Vincular_cartao As System.Windows.Forms.Button
    Friend WithEvents Btn_Fichas As System.Windows.Forms.Button
    Friend WithEvents Btn_Cartaoes_abertos As System.Windows.Forms.Button
    Friend WithEvents Btn_torneios As System.Windows.Forms.Button
    Friend WithEvents Btn_incluir_torneio As System.Windows.Forms.Button
    Friend WithEvents Btn_controle_estoque As System.Windows.Forms.Button
    Friend WithEvents Btn_Grupos As System.Windows.Forms.Button
    Friend WithEvents BtnRelatorio As System.Windows.Forms.Button
    Friend WithEvents Btn_Tutorial As System.Windows.Forms.Button
    Friend WithEvents chk_Pagataxa As System.Windows.Forms.CheckBox
    Friend WithEvents MskTxtMoValorTaxa As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Btn_limpa_cartao As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ChkDeposito As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Calling Print on this document raises its PrintPage event, and WithEvents lets a Handles
    ''' clause on that event draw each page.
    ''' </summary>
    Friend WithEvents PrintQuandoConfirmar As System.Drawing.Printing.PrintDocument
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TxtValorCartaoCobrado As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents BtnCaixaGeral As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tx_desc As System.Windows.Forms.TextBox

    'todos os cliente
    Dim altera_cli As Integer
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string, so code reading them before
    ''' assignment must allow for Nothing.
    ''' </summary>
    Dim numero As String

    Dim tipo1 As String

    Dim mo_status As String

    ''' <summary>
    ''' One command and one reader are shared by the class; while a MySqlDataReader is open, its
    ''' connection cannot run another command, so the reader must be closed before cmd is reused.
    ''' </summary>
    Private cmd As MySqlCommand
    Private DR As MySqlDataReader

    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Dim cartao_atual As Integer

    ''' <summary>
    ''' A MySqlTransaction belongs to a single connection, and a command takes part in it only if
    ''' its Transaction property is set to it before running; the work is discarded unless Commit is
    ''' called.
    ''' </summary>
    Dim transaction As MySqlTransaction

    'mensagem para reabertura dos caixas

    Private Const SWP_HIDEWINDOW As Integer = &H80
    ''' <summary>
    ''' These are Win32 SetWindowPos flag values: 0x80 hides a window and 0x40 shows it.
    ''' </summary>
    Private Const SWP_SHOWWINDOW As Integer = &H40

    ''' <summary>
    ''' Without an Ansi or Unicode keyword, Declare marshals strings as ANSI, which matches the
    ''' FindWindowA alias. The function returns the handle of a top-level window whose class name
    ''' and title match, or zero if none does. Passing Nothing for either argument makes it match
    ''' any value.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer

End Class
