' Declares the controls and state of a Windows Forms form for entering a tournament. The controls
' are held as Friend WithEvents fields: text boxes, check boxes, radio buttons, date pickers,
' panels, labels and grid columns. Alongside them are form-level date and string fields and one
' Shared caixa_id. Two user32 functions are also imported, with the show and hide flags that
' SetWindowPos takes in its wFlags argument.
Imports System.Drawing.Drawing2D
Imports System.Media
Imports MySql.Data.MySqlClient
Imports Telas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmIncluirTorneio
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any handler bound to them with a Handles clause moves
    ''' to the new control when the field is reassigned. Friend scope lets other code in the same
    ''' assembly read or set these controls directly.
    ''' </summary>
    Friend WithEvents Txt_valor_Start_by As TextBox
    Friend WithEvents Txt_Qtd_fichas_Start_by As TextBox
    Friend WithEvents Chk_Start_By As CheckBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Txt_bonus_fichas_cortesia_entrada As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Txt_bonus_fichas_cortesia_addon As TextBox
    Friend WithEvents Txt_bonus_fichas_cortesia_Rebuy As TextBox
    Friend WithEvents Txt_bonus_fichas_cortesia_reentrada As TextBox
    Friend WithEvents Txt_bonus_fichas_cortesia_start_by As TextBox
    Friend WithEvents Txt_rebuy_duplo_Factor_Soma As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Txt_Rebuy_duplo_prog As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents ContextMenuStrip3 As ContextMenuStrip
    Friend WithEvents FechaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BloquearToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel_titulo As Panel
    Friend WithEvents Lbl_Tititulo As Label
    Friend WithEvents PictureBox17 As PictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label14 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label12 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label13 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label15 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Panel14 As Panel
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel16 As Panel
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Panel19 As Panel
    Friend WithEvents Panel20 As Panel
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Panel22 As Panel
    Friend WithEvents Panel23 As Panel
    Friend WithEvents Panel24 As Panel
    Friend WithEvents Label17 As Label
    Friend WithEvents Panel25 As Panel
    Friend WithEvents Label18 As Label
    Friend WithEvents Panel26 As Panel
    Friend WithEvents dgv_txt_Rebuy As DataGridViewTextBoxColumn
    Friend WithEvents dgv_txt_Fichas As DataGridViewTextBoxColumn
    Friend WithEvents dgv_txt_fichas_bonus As DataGridViewTextBoxColumn
    Friend WithEvents Dgv_txt_Valor As DataGridViewTextBoxColumn
    Friend WithEvents Panel_documento As Panel
    Friend WithEvents Btn_torneios As Button
    Friend WithEvents Btn_ranking As Button
    Friend WithEvents Label34 As Label
    Friend WithEvents TxtSuperAddOnPerValor As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents TxtSuperAddOnPerFichas As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents RdbRandomica As RadioButton
    Friend WithEvents Label35 As Label
    Friend WithEvents RdbSequencia As RadioButton
    Friend WithEvents Label36 As Label
    Friend WithEvents ChkRakeDinheiro As CheckBox
    Friend WithEvents TxtRakeAddon As TextBox
    Friend WithEvents TxtRakeRebuy As TextBox
    Friend WithEvents TxtRakeReentrada As TextBox
    Friend WithEvents TxtRakeStartBy As TextBox
    Friend WithEvents TxtRakeEntrada As TextBox
    ''' <summary>
    ''' Entry and re-entry cut-off times are held as DateTimePicker values, so each reads back as a
    ''' full Date through Value. Any time-of-day comparison must ignore the date part.
    ''' </summary>
    Friend WithEvents DtpEntradaAteHora As DateTimePicker
    Friend WithEvents DtpReEntradaAteHora As DateTimePicker
    ''' <summary>
    ''' Despite its prefix, this field is a DateTimePicker and not a MaskedTextBox, so code reading
    ''' it should use Value rather than Text.
    ''' </summary>
    Friend WithEvents MskFinalBonusHora As DateTimePicker
    Friend WithEvents Ck_fechado As CheckBox
    Friend WithEvents Label37 As Label

    ''' <summary>
    ''' Being Shared, this one value belongs to the class and not to a form instance. Two open forms
    ''' see and overwrite the same number, and it stays 0 until first assigned.
    ''' </summary>
    Public Shared caixa_id As Integer

    Dim dia_tor, mes_tor As String

    Dim dia_desc, mes_desc As String


    'VARIAVEIS TORNEIO '

    Dim torneio_data As Date

    ''' <summary>
    ''' These are String fields, unlike torneio_data which is a Date. Comparing or doing arithmetic
    ''' with them requires parsing first, and a malformed string would fail at that point.
    ''' </summary>
    Dim tr_tempo_time_chip As String
    Dim tr_entrada_atehora, tr_reentrada_atehora As String

    'pontuação

    'Jogadores 

    'Rebuy Fichas Bonus Dealer Jogador Torneio 

    'VARIAVEIS 

    ' Juntando jogadores 

    '-------------------------------
    ''' <summary>
    ''' Nothing until assigned. Any code that writes it out or builds an image from it needs a
    ''' Nothing check first.
    ''' </summary>
    Dim tr_logo_evento() As Byte
    Dim leer As String

    ''' <summary>
    ''' Holds 0 until assigned, so code using it should not treat 0 as a valid selection.
    ''' </summary>
    Dim CaixaTornioPara_juntar As Integer

    '------------------------Protector de tela--------------------------'
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' The Alias selects the ANSI entry point, matching the default ANSI string marshalling of
    ''' Declare. It returns 0 when no top-level window matches the class and title.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    ''' <summary>
    ''' This and the next value are Win32 bit flags for the wFlags argument of SetWindowPos. They
    ''' can be combined with Or alongside other SWP flags.
    ''' </summary>
    Const SWP_HIDEWINDOW As Integer = &H80
    Const SWP_SHOWWINDOW As Integer = &H40

End Class
