' Holds the field and external-function declarations of a Windows Forms form that pairs data-entry
' controls with MySQL data-access objects. Every control is declared WithEvents, so any Handles
' clause in the class can bind to its events. Class-level MySQL connection, command, adapter,
' reader and transaction fields, plus string and flag fields, give state that all members of the
' partial class share. Two user32 functions and two SetWindowPos flag constants are also declared
' here for finding top-level windows and showing or hiding them.
Imports MySql.Data.MySqlClient
Imports System.IO.StreamReader
Imports MySql.Data

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmClientes
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A MaskedTextBox enforces its Mask on input, unlike the plain TextBox fields.
    ''' </summary>
    Friend WithEvents TxtDocumento As MaskedTextBox
    Friend WithEvents Txt_Patota As TextBox
    Friend WithEvents Btn_Bar As Button
    Friend WithEvents Btn_torneios As Button
    Friend WithEvents Btn_Fichas As Button
    Friend WithEvents Btn_Cartaoes_abertos As Button
    Friend WithEvents Panel_titulo As Panel
    Friend WithEvents Lbl_Tititulo As Label
    Friend WithEvents PictureBox17 As PictureBox
    Friend WithEvents Panel_documento As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Lbl_Documento As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Lbl_nome As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label14 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label12 As Label
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Label13 As Label
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel14 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents Panel16 As Panel
    Friend WithEvents Label11 As Label
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Panel19 As Panel
    Friend WithEvents Panel20 As Panel
    Friend WithEvents Label15 As Label
    Friend WithEvents Panel_Buscar As Panel
    Friend WithEvents Lbl_Buscar As Label
    Friend WithEvents Panel21 As Panel
    Friend WithEvents Panel22 As Panel
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Lbl_encabe_enivio_de_email As Label
    Friend WithEvents Panel23 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel24 As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents Panel25 As Panel
    Friend WithEvents Panel26 As Panel
    Friend WithEvents Label18 As Label
    Friend WithEvents Panel27 As Panel
    Friend WithEvents Label17 As Label
    Friend WithEvents Btn_Vincular_cartao As Button
    Friend WithEvents LblValorAssoc As Label
    Friend WithEvents TxtValorAssoc As TextBox
    Friend WithEvents BtnRelatorioAssoc As Button
    Friend WithEvents chkPagoAssociado As CheckBox
    Friend WithEvents TxtCartaoCliente As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents RelatorioSToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel32 As Panel
    Friend WithEvents Label20 As Label
    Friend WithEvents TXT_Limite_credito As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents BtnConfiguracoes As Button
    Friend WithEvents PicFoto As PictureBox
    Friend WithEvents Btn_BuscarFoto As Button
    Friend WithEvents Btn_Foto As Button
    Friend WithEvents Btn_LimpaFoto As Button
    Friend WithEvents TxtCep As TextBox
    Friend WithEvents PnlClienteAcceso As Panel
    Friend WithEvents ChkNaoPodeEntrar As CheckBox
    Friend WithEvents ChkNaoPodeSair As CheckBox
    Friend WithEvents ToolTip2 As ToolTip
    Friend WithEvents BtnManual As Button
    Friend WithEvents DgvClientes As DataGridView
    Friend WithEvents btn_todos As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents dgvDados As DataGridView

    ''' <summary>
    ''' Class-level Dim fields are Private, so only this class, across all its partial parts, can
    ''' reach them.
    ''' </summary>
    Dim Patota As String
    ''' <summary>
    ''' Each data-access object held here stays alive between calls, and whichever member last
    ''' assigns it decides what the next user sees.
    ''' </summary>
    Dim Adaptor As MySqlDataAdapter
    Dim Comando As MySqlCommand
    Dim LerCidade As MySqlDataReader
    ''' <summary>
    ''' This is a separate field from Comando because its spelling differs, even though VB names are
    ''' case-insensitive.
    ''' </summary>
    Dim COMMAND As MySqlCommand

    ''' <summary>
    ''' Public, unlike its neighbours, so code outside the form can read or set it.
    ''' </summary>
    Public cl_foto As String
    ''' <summary>
    ''' A transaction field lets one member begin work on a connection and another commit or roll it
    ''' back; it is Nothing until assigned.
    ''' </summary>
    Dim transaction As MySqlTransaction
    Dim datacadasc As String
    Dim RowsEdit As Integer

    ''' <summary>
    ''' A Boolean field starts as False until code sets it.
    ''' </summary>
    Dim Vencido As Boolean

    Dim cl_data_cadastra As String

    '    ' email
    Dim mail_n As System.Net.Mail.MailAddress
    '    ' ler_dtsdatosUF quando ler dtsdatosUF não preciso ler email



    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' The Alias binds to the ANSI entry point, so both string arguments are marshalled as ANSI
    ''' text.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer

    ''' <summary>
    ''' Without an As clause, the constant takes the type of its hex literal, Integer; passed to
    ''' SetWindowPos as wFlags, this value hides the window.
    ''' </summary>
    Private Const SWP_HIDEWINDOW = &H80
    ''' <summary>
    ''' This flag makes SetWindowPos show the window.
    ''' </summary>
    Private Const SWP_SHOWWINDOW = &H40

    '' código 

    '' tabela mãe
    Dim Archivo As String
    ''' <summary>
    ''' A StreamReader field keeps a file open across calls until it is closed or disposed.
    ''' </summary>
    Dim arqINI As System.IO.StreamReader
    ''' <summary>
    ''' These string fields start as Nothing rather than an empty string until assigned.
    ''' </summary>
    Dim i_nome As String
    Dim i_email As String
    Dim i_cpf As String
    Dim i_tel As String
    Dim i_nasc As String
    Dim i_estado As String
    Dim i_cidade As String
    Dim i_apelido As String
    ''' <summary>
    ''' This connection is a distinct object from whatever connection the command and adapter fields
    ''' use.
    ''' </summary>
    Dim connectionsite As MySqlConnection

End Class
