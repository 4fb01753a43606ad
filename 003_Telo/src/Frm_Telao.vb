' Partial form class that holds shared state for a display form: Win32 window functions with
' show/hide flags, version and configuration strings, timer counters, font sizes and styles, and
' prize row indices. Its constructor only builds the designer controls.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_Telao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The hide and show flag constants below are the values meant for wFlags; all handles are
    ''' passed as Int32.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Int32, ByVal hWndInsertAfter As Int32,
                                                ByVal x As Int32, ByVal y As Int32, ByVal cx As Int32,
                                                ByVal cy As Int32, ByVal wFlags As Int32) As Int32

    ''' <summary>
    ''' FindWindowA is the ANSI variant and returns zero when no window matches.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String,
                ByVal lpWindowName As String) As Int32
    Private Const SWP_HIDEWINDOW = &H80
    Private Const SWP_SHOWWINDOW = &H40
    Dim TaskBarHwnd As Int32

    ''' <summary>
    ''' The string "32" is converted implicitly to the integer 32; Shared makes it readable without
    ''' a form instance.
    ''' </summary>
    Public Shared versao_actual As Integer = "32"

    Dim Torneios As String = String.Empty
    Dim Versao As String = Nothing
    Dim texto As String = Nothing
    ''' <summary>
    ''' The number 0 is stored as the string "0".
    ''' </summary>
    Dim load1 As String = 0
    Dim logo_empresa As String = Nothing
    Dim Fundo_padrao As String = Nothing
    Public inicial_sizeBlinds As Integer = 0
    Dim My_Font_Blinds As New FontDialog
    Public LogOK As String = Nothing
    Private i As Integer = 0

    Public Minutos As Integer
    Public Segundos As Integer = 60
    Private num As Integer

    Dim cor As Color
    Dim Pas As Integer = -1
    Dim primero As Integer = 0
    Dim Qt_img As Integer = 0
    Public uu_id As Integer = 0
    Public uu_id_config As Integer = 0
    Public uu_id_nivel As String = 0
    Public uu_minutos As Integer = 0
    Public uu_segundos As Integer = 0
    Public uu_tempo_prox_pausa As String = "00:00:00"
    Public uu_nome_nivel As String = ""

    Public Size_Tempo As Integer = 0
    Public Size_Blinds As Integer = 0
    Public Size_Ante As Integer = 0
    Public Size_Prox_Blinds As Integer = 0

    Public Style_Tempo As Integer = 0
    Public Style_Blinds As Integer = 0
    Public Style_Ante As Integer = 0
    Public Style_Prox_Blinds As Integer = 0

    Private ImageNumber As Integer = 0
    Public linPremio As Integer = 0
    ''' <summary>
    ''' The five linPremio fields start at consecutive values 0 to 4.
    ''' </summary>
    Public linPremio2 As Integer = 1
    Public linPremio3 As Integer = 2
    Public linPremio4 As Integer = 3
    Public linPremio5 As Integer = 4

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' InitializeComponent must run before any designer control is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
