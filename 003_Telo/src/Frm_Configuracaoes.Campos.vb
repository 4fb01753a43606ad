' Declares the state of a Windows Forms configuration screen, along with the code that disposes
' and constructs it. Most fields are integer counters and flags, strings, font and color dialogs,
' and fixed-size arrays. Each starts zeroed or at the literal value given here. Field initializers
' run when an instance is created, before the constructor body calls InitializeComponent, so every
' value is in place before the designer builds the controls. The imports bring the MySQL and SQL
' Server client namespaces into scope for this part of the class.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Data.SqlClient
Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base form's Dispose run even if releasing the component
        ' container throws.
        Try
            ' Components are released only on an explicit dispose, where disposing is True, and
            ' only if the container exists. A call with disposing False skips them and goes
            ' straight to the base class.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same flag on lets the Form base class release its own resources in the
            ' same mode.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer

    Public Shared caixa_id As Integer = 0
    Dim exit_sub As Integer = 0
    Dim torneio_caixa_A As Integer = 0
    Public load1 As Integer = 0
    Public load_config As Integer = 0
    Public tr_Conferir As Integer = 0
    Dim uu_id_config As Integer = 0
    Dim uu_minutos As Integer = 0
    Dim uu_segundos As Integer = 0
    ''' <summary>
    ''' Held as text in hours:minutes:seconds form, starting at zero.
    ''' </summary>
    Dim uu_tempo_prox_pausa As String = "00:00:00"
    Dim pb1 As Integer = 0
    Dim pb As Integer = 0
    Dim Leendo As Boolean = False
    Dim tr_entrada As Integer = 0
    Dim tr_entradadupla As Integer = 0
    Dim tr_reentrada As Integer = 0
    Dim tr_fichas_entrada As Integer = 0
    Dim tr_fichas_addon As Integer = 0
    Dim tr_fichas_comprado As Integer = 0
    Dim tr_fichas_rebuy As Integer = 0
    Dim tr_fichas_total As Integer = 0
    Dim tr_addon As Integer = 0
    Dim tr_rebuy As Integer = 0
    Dim tr_rebuy2 As Integer = 0
    Dim qtd_jog_eliminado As Integer = 0
    Dim media As Integer = 0
    Dim tr_nometorneio As String = String.Empty
    Public uu_id As Integer = 0
    Dim tm_tr_qrebuy As Integer = 0
    Dim tm_tr_qaddon As Integer = 0
    Dim tm_tr_qfichas As Integer = 0
    Dim tm_tr_jogadores As Integer = 0
    Dim tm_tr_premio As Decimal = 0
    ''' <summary>
    ''' In VB an array bound is the highest index, so each of these four arrays has 15001 slots,
    ''' indices 0 to 15000. They start filled with 0 or Nothing.
    ''' </summary>
    Public Id_Nivel(15000) As Integer
    Public Ante(15000) As Integer
    Public Nivel(15000) As String
    Public Tempo(15000) As Integer
    Public Tempo_nivel(15000) As Integer
    ''' <summary>
    ''' The string literal is converted to the integer 59 when the form is created. This implicit
    ''' conversion compiles only with Option Strict Off.
    ''' </summary>
    Public Segundos As Integer = "59"
    Dim num As Integer = 0
    Dim Tempo_passeu As Integer = 0
    Dim Play As Integer = 0
    Dim altera_tempo As Integer = 0
    Public min_pass As Integer = 0
    Dim c As Integer = 1
    Dim tempo_novo As Integer = 0
    Dim tempo_ante_telao_rodando As Integer = 0
    ''' <summary>
    ''' With an upper bound of 500, each array of this size holds 501 elements, indices 0 to 500.
    ''' </summary>
    Public Sblind(500) As Integer
    Public Bblind(500) As Integer
    Dim my_estado1(500) As String
    Dim total_tempo As Integer = 0
    Dim prox_estado As Integer = 0
    Public tc_tr_id As Integer = 0
    Dim tc_id As Integer = 0
    Public Qt_img As Integer = 0
    Dim r As Integer = 1
    Dim retorna_break As Integer = 0
    Dim b As Integer = 1
    Public i As Integer = 0
    Dim Prox_break As Integer = 0
    Dim e As Integer = 0
    ''' <summary>
    ''' Built once when the form is created, from the executable's folder. The sound file is
    ''' therefore looked for in a Sons subfolder beside the program, whatever the current working
    ''' directory is.
    ''' </summary>
    Public Son_nome As String = Application.StartupPath + "\Sons\Alarm.wav"
    Dim p As Integer = 0
    Dim Pas As Integer = -1
    Dim altera_ficha_10 As Integer = 0
    Dim altera As Integer = 0
    Dim modifica As Integer = 0
    Dim chrono_frente As Integer = 0
    Dim chrono_atras As Integer = 0
    Dim Nivel_pass_1 As Integer = 0
    Dim es As Integer = 0
    Public RdbPriveraVez As Integer = 0
    Dim tm_tr_id As Integer = 0
    Dim estado As Integer = 2
    Dim min_prox_ant As Integer = 0
    Dim break_min As Integer = 0
    Dim Pausa_reg(500) As Integer
    Dim conta_pausa As Integer = 0
    Dim pausa_id(500) As String
    ''' <summary>
    ''' Each dialog field is created with the form, so there is one instance per form. An instance
    ''' keeps its Color or Font property between calls to ShowDialog until it is disposed.
    ''' </summary>
    Dim My_Font_Color As New ColorDialog
    Dim tempo_ante As String = "0"
    Dim antes_ante As String = "0"
    Dim SBlind_ante As String = "0"
    Dim BBlind_ante As String = "0"
    Dim linCancelar As Integer = 0
    Dim Salva_despois As Integer = 0
    Dim id As Integer = 1
    Dim minutos_telao_rodando As Integer = 0
    Dim segundos_telao_rodando As Integer = 0
    Dim chrono_frente_telao_rodando As Integer = 0
    Dim horas_prox_pausa_telao_rodando As Integer = 0
    Dim Minutos_prox_pausa_telao_rodando As Integer = 0
    Dim segundos_prox_pausa_telao_rodando As Integer = 0
    Dim progressbar_telao_rodando As Integer = 0
    Dim horasNovo_prox_pausa_telao_rodando As Integer = 0
    Dim MinutosNovo_prox_pausa_telao_rodando As Integer = 0
    Dim segundosNovo_prox_pausa_telao_rodando As Integer = 0
    Dim tempo_passeu_telao_rodando As Integer = 0
    Dim tempo_novo_a As Integer = 0
    Dim salva_em_pausa As Integer = 0
    Dim svp As Integer = 0
    Dim id_conf_ant As Integer = 0
    Dim altConf As Integer = 0
    Dim altera_config As Integer = 0
    ''' <summary>
    ''' Chr(34) supplies the double-quote character to this punctuation set.
    ''' </summary>
    Dim puntuacaoes() As Char = New Char() {"_", "-", "!", "~", "@", "#", "$", "%", "^", "&", "*", "(", ")", "{", "}", "[", "]", ",", ".", "\", "|", ";", "'", "+", "?", "<", ">", "'", "=", "`", Chr(34), ":"}
    Dim my_id As Integer = 0
    Dim Config_1_ent As Integer = 0
    Dim cheia As Integer = 0
    Dim My_Font As New FontDialog
    Dim Letra_Fonte_tamhano As Integer = 0
    Public Opcoes_size As Integer = 0
    Dim Novalinha As Integer = 0
    Dim Encabe_Fonte_tamhano As Integer = 0
    Dim torneio_id As Integer = 0
    Dim ope_entrada_s_n As Integer = 0
    Dim ope_jog_s_n As Integer = 0
    Dim ope_tot_fichas_s_n As Integer = 0
    Dim tc_Blinds_Fonte_tamhano As Integer = 0
    Dim My_Font_Blinds As New FontDialog
    Dim tc_Tempo_Fonte_tamhano As Integer = 0
    Dim My_Font_Tempo As New FontDialog
    Public Altera_Fonte As Integer = 0
    Dim ope_media_s_n As Integer = 0
    Dim ope_premio_s_n As Integer = 0
    Public sorteio_ja As Integer = 0
    Public Torneio As Integer = 0
    Public Cartao As Integer = 0
    Public count_jog As Integer = 0
    Public qtdade As Integer = 0
    Public mesa_mayo_que_zero As Integer = 0
    Public Posicao_mayo_que_zero As Integer = 0
    Public Colocacao_mayo_que_zero As Integer = 0
    Public Qtd_mesas_sorteio_ja As Integer = 0
    Public qtd_total_joagor_ant As Integer = 0
    Public QtdMesas As Integer = 0
    Public QtdJog As Integer = 0
    Public qtd_jog_ant As Integer = 0
    Dim nome_jog As String = ""
    Dim QtdJogSeleccionados As Integer = 0
    Dim linhacolocacao(500) As String
    Dim CartaoJogadoresSeleccionado(500) As String
    Dim LinhaSelect As Integer = 0
    Dim linha_colocacao As Integer = 0
    ''' <summary>
    ''' Typed as Object and starting as Nothing, so it holds no value of any type until something is
    ''' assigned.
    ''' </summary>
    Dim Integer_Format_4 As Object = Nothing
    Dim carta_Format_4 As Integer = 0
    Dim max_eliminados As Integer = 0
    Dim pri_vez As Integer = 0
    Dim colocacao_jogador As Integer = 0
    Dim codmat As Integer = 0
    Dim repeticao(500) As Integer
    Dim repeticao_int As Integer = 0
    Dim posica_ant As Integer = 0
    Dim ft_valor_ultima_colocacao As Integer = 0
    Dim Zera_tudo As Integer = 0
    Dim My_Font1 As New FontDialog
    Public atualizar As Integer = 0

    Dim zt As Integer = 0
    Dim max_coloca As Integer = 0
    Public VerNotelao As Integer = 0
    Dim Duplicacao As Integer = 0
    Public IdTorneio As Integer = 0
    Dim ope_manual As Integer = 0
    Public QtdMSj_ant As Integer = 0
    Dim My_FontPremio As New FontDialog
    Dim TamanhoFontePremio As Integer = 0

    Public NumMesaFechado As Integer = 0
    Dim verifiME As Integer = 0

    Dim MesaJog As Integer = 0
    Dim PosicaoJog As Integer = 0
    Dim QtdMesaDisponivelParaSortear As Integer = 0
    Dim QtdJogadoPorMesa As Integer = 0
    Dim QtdJogSOrt As Integer = 0
    Dim QtdJogMesa As Integer = 0
    Dim Escivel As Integer = 0

    Dim cartao_eliminador As Integer = 0
    ''' <summary>
    ''' An upper bound of 9 gives ten slots, indices 0 to 9.
    ''' </summary>
    Dim PosicoesJa(9) As Integer

    ''' <summary>
    ''' All field initializers above have already run when this body starts. The form's controls
    ''' exist only after InitializeComponent returns, so nothing may touch them before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
