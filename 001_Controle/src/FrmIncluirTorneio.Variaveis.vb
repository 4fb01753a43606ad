' Holds the form's working state as private instance fields, each set to zero, an empty string or
' False, with one exception noted below. The constructor builds the designer's controls, and
' Dispose releases the designer's component container before the base Form cleans up. Because
' every field is per instance, each new FrmIncluirTorneio starts from these same defaults.
Imports System
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic
Imports System.Windows.Forms


Partial Public Class FrmIncluirTorneio
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer

#Region " Variaveis / Atributos "

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form. A second instance of the form
    ''' gets its own copies, so values set while one window is open never leak into another.
    ''' </summary>
    Dim altera_ficha_10 As Integer = 0
    Dim altera_torneio_10 As Integer = 0
    Dim ficha_valor As Integer = 0
    Dim torneio_id As Integer = 0
    Dim ano_tor As Integer = 0
    Dim ano_desc As Integer = 0
    Dim fechado_10 As Integer = 0
    Dim entrada_10 As Integer = 0
    Dim fichas_entrada_10 As Integer = 0
    Dim rebuy_10 As Integer = 0
    Dim fichas_rebuy_10 As Integer = 0
    Dim qtd_rebuy_10 As Integer = 0
    Dim addon_10 As Integer = 0
    Dim fichas_addon_10 As Integer = 0
    Dim ante_10 As Integer = 0
    Dim nivel_10 As Integer = 0
    Dim qtd_nivel_10 As Integer = 0
    Dim mesas_com_10 As Integer = 0
    Dim time_chip_10 As Integer = 0
    Dim qtd_entrada As Integer = 0
    Dim ficha_end_logo As String = String.Empty
    Dim torneio_nome As String = String.Empty
    Dim data As String = String.Empty
    Dim hor_tor As String = String.Empty
    Dim min_tor As String = String.Empty
    Dim hor_desc As String = String.Empty
    Dim min_desc As String = String.Empty
    Dim tempo_time_chip_10 As String = String.Empty
    Dim colocacao_id As String = String.Empty
    Dim valdesc As String = String.Empty
    Dim datadesc As String = String.Empty

    ''' <summary>
    ''' The Decimal fields hold money amounts and percentages. They start at zero, like the Integer
    ''' counters above them.
    ''' </summary>
    Dim valor_entrada_10 As Decimal = 0.0
    Dim valor_rebuy_10 As Decimal = 0.0
    Dim valor_addon_10 As Decimal = 0.0
    Dim rake As Decimal = 0.0
    Dim taxa_dealer_10 As Decimal = 0.0
    Dim garantidos_10 As Decimal = 0.0
    Dim pote_dinhero As Decimal = 0.0
    Dim premiacao_percentual As Decimal = 0.0
    Dim premiacao_valor As Decimal = 0.0
    Dim pri_torneio As Integer = 0
    Dim es_id As Integer = 0
    Dim es_tempo As Integer = 0
    Dim es_estado As Integer = 0
    Dim pote_10 As Decimal = 0.0
    Dim tr_perc_dealer As Decimal = 0.0
    Dim es_ante As String = String.Empty
    Dim es_sblind As String = String.Empty
    Dim es_bblind As String = String.Empty
    Dim tr_qtd_mesas As Integer = 0
    Dim tr_sorteio_automatico As Integer = 0
    Dim tr_sorteio_reentrada As Integer = 0
    Dim tr_mesa_de As Integer = 0
    Dim tr_mesa_ate As Integer = 0
    Dim tr_super_addon_perfichas As Decimal = 0.0
    Dim tr_super_addon_pervalor As Decimal = 0.0
    Dim tr_sorteio_randomica As Integer = 0
    Dim tr_rake_entrada As Decimal = 0.0
    Dim tr_rake_startby As Decimal = 0.0
    Dim tr_rake_reentrada As Decimal = 0.0
    Dim tr_rake_rebuy As Decimal = 0.0
    Dim tr_rake_addon As Decimal = 0.0
    Dim tr_rake_em_din As Integer = 0

    Dim es_nivel As String = String.Empty

    'array de pontuação
    Dim puntuacaoes() As Char = {"_", "-", "!", "~", "@", "#", "$", "%", "^", "&", "*", "(", ")", "{", "}", "[", "]", ",", ".", "/", "¨", "´", ";", "\", "|", ";", ChrW(39), "+", "?", "<", ">", ChrW(39), "=", "`", ChrW(34), ":"}

    ''' <summary>
    ''' This block and the ones that follow group related working values by their prefixes. All of
    ''' them start at zero or empty until the form's code assigns them.
    ''' </summary>
    Dim pri As Integer = 0
    Dim rebuy_id As Integer = 0
    Dim rebuy_fichas As Integer = 0
    Dim rebuy_valor As Decimal = 0.0
    Dim fr_fichas_rebuy_10_memoria As Integer = 0
    Dim fr_valor_rebuy_10_memoria As Decimal = 0.0
    Dim fr_qtd_rebuy_10_memoria As Integer = 0
    Dim bonus_fichas_dealer_Rebuy_memoria As Integer = 0

    Dim qtd_rebuy As Integer = 0
    Dim re_fichas_bonus_dealer As Integer = 0
    Dim rebuy_dgv_id As Integer = 0
    Dim re_fichas_associado As Integer = 0

    Dim ju_torneio_id As Integer = 0
    Dim ju_torneio_id_id As Integer = 0
    Dim linha As Integer = 0
    Dim Jack_pote_dinhero As Decimal = 0.0
    Dim Bonus_addOn_Asso As Integer = 0

    Dim ju_nome As String = String.Empty
    ''' <summary>
    ''' codmat is the only Int64 field, so it can hold values beyond the Integer range of about 2.1
    ''' billion.
    ''' </summary>
    Dim codmat As Int64 = 0
    Dim nomemat As String = String.Empty
    Dim statusmat As String = String.Empty
    Dim entrada As Integer = 0
    Dim saida As Integer = 0
    Dim compra As Decimal = 0.0
    Dim venda As Decimal = 0.0
    Dim wnr_rebuy As Integer = 0
    Dim msg_pri As Integer = 0

    ''' <summary>
    ''' es_tipo is the one String field with a non-empty default, "S". Code that reads it before any
    ''' assignment sees "S", not an empty string.
    ''' </summary>
    Dim es_tipo As String = "S"

    Dim bonus_associado As Integer = 0
    Dim torn As Integer = 0
    Dim at_tr_id As Integer = 0
    Dim at_id As Integer = 0
    Dim at_nome As Integer = 0
    Dim at_ante As Integer = 0
    Dim at_tmin As Integer = 0
    Dim at_sbling As Integer = 0
    Dim at_bbling As Integer = 0
    Dim tr_valor_ranking As Decimal = 0.0
    Dim tr_per_acres_rank As Integer = 0
    Dim tr_bonus_fichas_dealer_entrada As Integer = 0
    Dim tr_bonus_fichas_cortesia_entrada As Integer = 0
    Dim tr_start_by As Integer = 0
    Dim tr_qtd_fichas_start_by As Integer = 0
    Dim tr_valor_start_by As Decimal = 0.0
    Dim tr_bonus_fichas_assoc_start_by As Integer = 0
    Dim tr_bonus_fichas_dealer_start_by As Integer = 0
    Dim tr_bonus_fichas_cortesia_start_by As Integer = 0
    Dim tr_time_chip_start_by As Integer = 0
    Dim tr_reentrada As Integer = 0
    Dim tr_qtd_fichas_reentrada As Integer = 0
    Dim tr_valor_reentrada As Decimal = 0.0
    Dim tr_bonus_fichas_assoc_reentrada As Integer = 0
    Dim tr_reentrada_ate_nivel As Integer = 0
    Dim tr_finalbonu_atenivel As Integer = 0
    Dim tr_bonus_fichas_dealer_reentrada As Integer = 0
    Dim tr_bonus_fichas_cortesia_reentrada As Integer = 0
    Dim tr_time_chip_reentrada As Integer = 0
    Dim tr_bonus_fichas_assoc_rebuy As Integer = 0
    Dim tr_bonus_fichas_dealer_rebuy As Integer = 0
    Dim tr_bonus_cortesia_rebuy As Integer = 0
    Dim tr_time_chip_rebuy As Integer = 0
    Dim tr_bonus_fichas_assoc_addon As Integer = 0
    Dim tr_bonus_fichas_dealer_addon As Integer = 0
    Dim tr_bonus_fichas_cortesia_addon As Integer = 0
    Dim tr_time_chip_addon As Integer = 0
    Dim tr_taxa_dinhero As Decimal = 0.0
    Dim tr_rebuy_duplo_prog As Integer = 0
    Dim tr_rebuy_duplo_factor_soma As Integer = 0

    Dim tr_RebuyDuploProgresFichas As Integer = 0
    Dim tr_ChkRebyProgresSemDealer As Integer = 0

    ''' <summary>
    ''' Erro and Duplicar are Boolean flags that start False. Any code that reuses the same form
    ''' instance must reset them itself, because nothing here clears them after construction.
    ''' </summary>
    Dim Erro As Boolean = False
    Dim Duplicar As Boolean = False

    ''' <summary>
    ''' TaskBarHwnd is stored as a 32-bit Integer and starts at zero.
    ''' </summary>
    Dim TaskBarHwnd As Integer = 0

    Dim Cartao_torneio As Integer = 0
    Dim Cpfjogadores_torneio_juntado As String = String.Empty
    Dim Qtd_ft_qtdfichasjogadores_torneio_juntado As Integer = 0
    Dim Cartaojogadores_torneio_juntado As Integer = 0

    ''' <summary>
    ''' id_ranking, dupl and Maxposicao below are plain Integer counters or identifiers starting at
    ''' zero. NomeArquivoFoto starts empty, so an unset file name reads as String.Empty rather than
    ''' Nothing.
    ''' </summary>
    Dim id_ranking As Integer = 0
    Dim dupl As Integer = 0

    Dim NomeArquivoFoto As String = String.Empty

    Dim Maxposicao As Integer = 0

#End Region

    ''' <summary>
    ''' InitializeComponent must run before anything else touches the form's controls. Until it
    ''' runs, the designer-declared control fields are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees MyBase.Dispose runs even if disposing the component container
        ' throws. Without it, the base Form's window handle and child controls could be left
        ' undisposed.
        Try
            ' The components container is disposed only on an explicit Dispose call (disposing
            ' True), not during finalization. It is also skipped when the designer created no
            ' container, in which case components is Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposal is passed the same disposing flag, so it follows the same
            ' explicit-versus-finalizer path as this override.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
