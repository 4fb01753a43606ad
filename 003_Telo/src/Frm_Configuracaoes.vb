' Declares the designer-generated part of a Windows Forms configuration form: its container, a
' button and a check box, two user32 imports for finding and positioning windows, and a large set
' of instance fields. The fields keep their values for the form's lifetime, so a value set in one
' handler is still there in the next. They cover timing (a DateTime, a TimeSpan and integer
' counters), text, colour and font settings, picture paths, and MySQL command, reader and
' transaction objects. Most are private, but the Public ones and the Shared caixa_data can be read
' and set from outside the instance.
Imports MySql.Data.MySqlClient
Imports System.Diagnostics.PerformanceCounter
Imports Telão.Classes
Imports AxWMPLib
Imports System.Threading
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports Excel = Microsoft.Office.Interop.Excel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods bind to this control's events through a Handles clause.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chk_eliminacoes As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Called with the SWP_ flags to show or hide a window found through FindWindow.
    ''' The handle is passed as an Integer.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' FindWindowA is the ANSI variant. It returns 0 when no top-level window matches the class and
    ''' title, so callers should test for 0 before passing the handle to SetWindowPos.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    ''' <summary>
    ''' Until they are assigned, String fields here are Nothing, Integer fields are 0 and the Color
    ''' field is Color.Empty.
    ''' </summary>
    Dim aColor As Color
    Dim name_cor As String
    Dim uu_id_nivel As String
    Dim uu_nome_nivel As String
    Dim tr_entradas As String
    Dim tr_jogadores As String
    Dim es_nivel As String
    Dim pri_torneio As Integer
    Dim es_id As Integer
    Dim es_tempo As Integer
    ''' <summary>
    ''' These three have no As clause, so they are Object and late-bound, which compiles only with
    ''' Option Strict Off.
    ''' </summary>
    Dim es_ante
    Dim es_sblind
    Dim es_bblind
    Dim m_StopTime As System.DateTime
    Dim span As System.TimeSpan
    Dim Temps As Integer
    Public chrono_estado As String
    Dim my_estado As String

    Dim tc_lgfvalor_1 As String
    Dim tc_lgfvalor_2 As String
    Dim tc_lgfvalor_3 As String
    Dim tc_lgfvalor_4 As String

    Dim t As Integer
    Public Minutos As Integer
    Dim Texto_pub As String
    Public tc_foto_pub1 As String
    Public tc_foto_pub2 As String
    Public tc_foto_pub3 As String
    Public tc_foto_pub4 As String
    Public tc_foto_pub5 As String
    Public tc_foto_pub6 As String
    Public tc_foto_pub7 As String
    Public tc_foto_pub8 As String
    Public tc_foto_pub9 As String
    Public tc_foto_pub10 As String
    Public ImageNumber As Integer
    Dim ficha_valor As String
    Dim ficha_end_logo As String
    Dim logo_fichas1 As String
    Dim fichas_logo10 As String
    Dim fichas_logo11 As String
    Dim fichas_logo12 As String
    Dim fichas_logo13 As String
    Dim nivel_prox As String
    Dim estado_avancado As String
    Public es_tipo As String
    ''' <summary>
    ''' The command, its reader and a transaction are fields so they can span several steps. An open
    ''' reader keeps its connection busy until it is closed.
    ''' </summary>
    Private cmd As MySql.Data.MySqlClient.MySqlCommand
    Private DR As MySql.Data.MySqlClient.MySqlDataReader
    Dim id_prox As Integer
    Public fondo_cor As String
    Dim fondo_imagen As String
    Dim nome_nivel_telao_rodando As String
    Dim nivel_telao_rodando As String
    Dim tempo_novo_torneio_rodando As Integer
    Dim tempo_prox_pausa_telao_rodando As String
    Dim son_nome_1 As String
    Dim niveis_dgv_id As Integer
    Dim deletar As String
    Public Cor_letra As String
    Public cor_opcao As String
    Dim datanasc As String
    Dim datanasc_dia As String
    Dim datanasc_mes As String
    Dim datanasc_ano As String
    Dim Letra_Fonte_name As String

    Dim linha_cancelar As String
    Dim Encabe_Fonte_name As String
    Dim Torneio_nome As String
    Dim ope_rebuy_s_n As Integer
    Dim ope_addon_s_n As Integer

    Dim tc_Blinds_Fonte_name As String

    Dim tc_Tempo_Fonte_name As String

    Dim TR_id_nivel As Integer
    Dim TR_nome_nivel As String
    Dim TR_minutos As Integer
    Dim TR_segundos As Integer
    Dim TR_Timer_inteval As Integer
    Dim TR_Progress_Bar_maximum As Integer
    Dim TR_Progress_Bar_Value As Integer
    Dim TR_chrono_frente As Integer
    Dim TR_tempo_prox_pausa As String
    Dim TR_Cbo_torneio As String
    ''' <summary>
    ''' Shared, so every instance of this form sees the same value.
    ''' </summary>
    Public Shared caixa_data As String
    Dim logo_empresa As String

    ''' <summary>
    ''' Declared as Integer to match the handle type that the FindWindow import returns.
    ''' </summary>
    Private TaskBarHwnd As Integer
    Dim numerico As String

    Public nome_torneio As String
    Dim Log_Informacaoe As String

    Public TipoTorneio As String

    Dim RowsPremioEdit As Integer
    Public IdMesaFinal As String

    Dim FontPremio As String
    Public Cor_FontePremio As String
    Public CPF As String
    Dim JogadorParaSortear As String
    Dim CpfParaSortear As String
    Dim CartaoParaSortear As String
    Dim TorneioParaSortear As String


    Dim transaction As MySql.Data.MySqlClient.MySqlTransaction


    Dim SortS As String
    Dim ProporJogMesa As Integer
    Dim strSQL As String

End Class
