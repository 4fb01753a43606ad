' Holds the form-wide state of FrmTorneio as fields that every method of this partial class can
' share, and defines how the form is built and torn down. Most fields start at zero, an empty
' string, False or Decimal.Zero, with the exceptions noted below. Code that reads a field before
' any method sets it therefore sees that neutral value. Because these values live on the form
' instance rather than in locals, they persist between event handlers until some method overwrites
' them. Construction runs every field initializer in declaration order before InitializeComponent
' builds the controls, and Dispose releases the designer component container before the base
' form's own cleanup.
Imports MySql.Data.MySqlClient

Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region "Variaveis Globais"

    ''' <summary>
    ''' Shared, so one value is held by the class itself and seen by every FrmTorneio instance;
    ''' other code can read or set it without a form reference, and it outlives any single form.
    ''' </summary>
    Public Shared caixa_id As Integer = 0
    Private altera_cli As Integer = 0
    ''' <summary>
    ''' Initialising string fields to String.Empty rather than leaving them Nothing means reading
    ''' Length, calling Trim or concatenating before the first assignment works without a null
    ''' reference error.
    ''' </summary>
    Private cpf As String = String.Empty
    Private nome As String = String.Empty
    Private apelido As String = String.Empty
    Private cidade As String = String.Empty
    Private endereco As String = String.Empty
    Private numero As String = String.Empty
    Private texto_torneio As String = String.Empty
    Private texto_bar As String = String.Empty
    Private texto_ficha As String = String.Empty
    Private data_caixa As String = String.Empty
    Private verifica As Integer = 0
    ''' <summary>
    ''' Public, so code holding a reference to the form can read or set it directly; the same holds
    ''' for codmat, torneio_nome, Fechar, TipoImpresa and ComFichas declared below.
    ''' </summary>
    Public caixa_id_pg As Integer = 0
    Private cartao_id_pg As Integer = 0
    Private tipo1 As String = String.Empty
    Private data As String = String.Empty
    Private stm1 As String = String.Empty
    ''' <summary>
    ''' A new, empty DataTable is created for each form instance at construction, so it is never
    ''' Nothing when first read.
    ''' </summary>
    Private dt2 As New DataTable
    Private cliente_nov As String = String.Empty
    Private cliente_ant As String = String.Empty
    Private altera_torneio_10 As Integer = 0
    Private msg_pri As Integer = 0
    Private altera_torneio As Integer = 0
    Public codmat As Integer = 0
    Private codmat1 As String = String.Empty
    Private torneio_id As Integer = 0
    Private fechado_10 As Integer = 0
    Private entrada_10 As Integer = 0
    Private rebuy_10 As Integer = 0
    Private fichas_rebuy_10 As Integer = 0
    Private qtd_rebuy_10 As Integer = 0
    Private rebuy_duplo_ja As Integer = 0
    Private qtd_rebuy_duplo_10 As Integer = 0
    Private rebuy_duplo_grava As Integer = 0
    Private addon_10 As Integer = 0
    Public torneio_nome As String = String.Empty
    Private tr_rebuy As Integer = 0
    Private tr_fichas_r As Integer = 0
    Private wnr_rebuy As Integer = 0
    Private nr_rebuy As Integer = 0
    Private nr_rebuy_1 As Integer = 0
    Private nr_rebuy_2 As Integer = 0
    Private rebuy_fichas As Integer = 0
    ''' <summary>
    ''' Amounts use Decimal, which stores base-10 fractions exactly, so for example 0.10 plus 0.20
    ''' gives exactly 0.30 with no binary rounding drift across repeated sums.
    ''' </summary>
    Private rebuy_valor As Decimal = Decimal.Zero
    Private entrada_ja As Integer = 0
    Private rebuy_ja As Integer = 0
    Private addon_ja As Integer = 0
    Private entrada_rebuy_ja As Integer = 0
    Private entrada_grava As Integer = 0
    Private rebuy_grava As Integer = 0
    Private addon_grava As Integer = 0
    Private entrada_rebuy_grava As Integer = 0
    Private fe_entrada As Decimal = Decimal.Zero
    Private fe_rebuy As Decimal = Decimal.Zero
    Private fe_addon As Decimal = Decimal.Zero
    Private taxa_dealer_10 As Decimal = Decimal.Zero
    Private garantidos_10 As Decimal = Decimal.Zero
    Private nomemat As String = String.Empty
    Private total As Decimal = Decimal.Zero
    Private troco As Decimal = Decimal.Zero
    Private id As Integer = 0
    Private pote_10 As Decimal = Decimal.Zero
    Private fr_tot_ger As Decimal = Decimal.Zero
    Private fr_tot_pag As Decimal = Decimal.Zero
    Private fr_tot_dev As Decimal = Decimal.Zero
    Private fr_tot_rec As Decimal = Decimal.Zero
    Private valor_pag As Decimal = Decimal.Zero
    Private venda As Decimal = Decimal.Zero
    Private saldo As Decimal = Decimal.Zero
    Private dinheiro_fichas As Integer = 0
    Private cartao_fichas As Integer = 0
    Private vale_fichas As Integer = 0
    Private tipo_pag As Integer = 0
    Private var_pag As Integer = 0
    Private entregue As Integer = 0
    Private fim As Integer = 0
    Private saida As Integer = 0
    Private fe_qtd_vale As Integer = 0
    Private fe_valor_vale As Decimal = Decimal.Zero
    Private mo_status As String = String.Empty
    Private nome_tipo As String = String.Empty
    Private pasta_rel As String = String.Empty
    Private dia_fim As String = String.Empty
    Private mes_fim As String = String.Empty
    Private ano_fim As String = String.Empty
    Private hor_fim As String = String.Empty
    Private min_fim As String = String.Empty
    Private seq_fim As String = String.Empty
    Private status_mov As String = String.Empty
    Private cx_data As String = String.Empty
    Private Nome_tela As String = String.Empty
    Private valdesc As String = String.Empty
    Private datadesc As String = String.Empty
    Private start_by As Integer = 0
    Private start_by_grava As Integer = 0
    Private start_by_ja As Integer = 0
    Private reentrada As Integer = 0
    Private reentrada_grava As Integer = 0
    Private reentrada_ja As Integer = 0
    Private atualisar_as As Integer = 0
    Private tr_sorteio_automatico As Integer = 0
    Private tr_sorteio_reentrada As Integer = 0
    ''' <summary>
    ''' VB array declarations give the upper index, not the length, so this holds 501 integers at
    ''' indices 0 through 500, all zero at start.
    ''' </summary>
    Private repeticao(500) As Integer
    Private Dgvtorneios_Cell As Boolean = False
    Private qtd_entrada_comp As Integer = 0
    Private dgv7 As Integer = 0
    Private load_tr As Integer = 0
    Public Fechar As Boolean = False
    Private Compra_tor As Integer = 0
    Private critical_torneio As String = String.Empty
    ''' <summary>
    ''' Starts at 1, unlike the neighbouring state flags, so code reading it before any assignment
    ''' finds it already set.
    ''' </summary>
    Private mo_taxa_delear_estado As Integer = 1
    Private mo_gratutito_estado As Integer = 0
    Private mo_taxa_delear_valor As Decimal = Decimal.Zero
    'Social
    Private msg_re As Integer = 0
    ''' <summary>
    ''' Two string fields in one statement; each gets its own String.Empty initializer.
    ''' </summary>
    Private data_associado As String = String.Empty, data_vencido As String = String.Empty
    Private x As Integer = 0
    Private estado As Integer = 0
    Private hor As String = String.Empty
    Private min As String = String.Empty
    Private dia As String = String.Empty
    Private mes As String = String.Empty
    Private ano As String = String.Empty
    Private Associado_Data_hora As String = String.Empty
    Private es As Integer = 0 'estado do vencimento se ja foi paga sua mendsalidade
    Private numero_ant As Integer = 0
    Private Nome_cliente As String = String.Empty
    Private cpf_ant As String = String.Empty
    Private del As Integer = 0
    Private re_rebuy As Integer = 0
    Private tr_time_chip As Integer = 0
    ''' <summary>
    ''' Holds 36 entries; each one-character literal becomes that single character in the Char
    ''' array, and Chr(34) supplies the double quote character.
    ''' </summary>
    Private puntuacaoes() As Char = {"_", "-", "!", "~", "@", "#", "$", "%", "^", "&", "*",
                                   "(", ")", "{", "}", "[", "]", ",", ".", "`", "¨", "´", "/",
                                   "\", "|", ";", "'", "+", "?", "<", ">", "'", "=", "`", Chr(34), ":"}
    ''' <summary>
    ''' A class-level Dim declares a Private field; this array has 1001 slots, indices 0 to 1000,
    ''' all zero at start.
    ''' </summary>
    Dim cont1(1000) As Integer
    Private contador1 As Integer = 0
    Private cl_associado_valor As Decimal = Decimal.Zero
    Private ja As Integer = 0
    Private tr_tempo_time_chip As String = String.Empty
    Private bonus_associado As Integer = 0
    Private pote_dinhero As Decimal = Decimal.Zero
    Private qtd_entrada As Integer = 0
    Private tr_bonus_fichas_dealer_entrada As Integer = 0
    Private tr_bonus_fichas_cortesia_entrada As Integer = 0
    Private tr_start_by As Integer = 0
    Private tr_qtd_fichas_start_by As Integer = 0
    Private tr_valor_start_by As Decimal = Decimal.Zero
    Private tr_bonus_fichas_assoc_start_by As Integer = 0
    Private tr_bonus_fichas_dealer_start_by As Integer = 0
    Private tr_bonus_fichas_cortesia_start_by As Integer = 0
    Private tr_time_chip_start_by As Integer = 0
    Private tr_reentrada As Integer = 0
    Private tr_qtd_fichas_reentrada As Integer = 0
    Private tr_valor_reentrada As Decimal = Decimal.Zero
    Private tr_bonus_fichas_assoc_reentrada As Integer = 0
    Private tr_bonus_fichas_dealer_reentrada As Integer = 0
    Private tr_bonus_fichas_cortesia_reentrada As Integer = 0
    Private tr_time_chip_reentrada As Integer = 0
    Private tr_reentrada_ate_nivel As Integer = 0
    Private tr_bonus_fichas_assoc_rebuy As Integer = 0
    Private tr_bonus_fichas_dealer_rebuy As Integer = 0
    Private tr_bonus_cortesia_rebuy As Integer = 0
    Private tr_time_chip_rebuy As Integer = 0
    Private tr_rebuy_duplo_prog As Integer = 0
    Private tr_rebuy_duplo_factor_soma As Integer = 0
    Private tr_bonus_fichas_assoc_addon As Integer = 0
    Private tr_bonus_fichas_dealer_addon As Integer = 0
    Private tr_bonus_fichas_cortesia_addon As Integer = 0
    Private tr_time_chip_addon As Integer = 0
    Private tr_taxa_dinhero As Decimal = Decimal.Zero
    Private entradaReal As Decimal = Decimal.Zero
    Private tr_mesas_com As Integer = 0
    Private tr_qtd_mesas As Integer = 0
    Private tr_mesa_de As Integer = 0
    Private tr_mesa_ate As Integer = 0
    Private tr_finalbonu_atenivel As Integer = 0
    Private tr_perc_dealer As Decimal = Decimal.Zero
    Private tr_super_addon_perfichas As Decimal = Decimal.Zero
    Private tr_super_addon_pervalor As Decimal = Decimal.Zero
    Private HoraFinalBonus As Boolean = False
    Private tr_sorteio_randomica As Integer = 0

    Private tr_rake_entrada As Decimal = Decimal.Zero
    Private tr_rake_startby As Decimal = Decimal.Zero
    Private tr_rake_reentrada As Decimal = Decimal.Zero
    Private tr_rake_rebuy As Decimal = Decimal.Zero
    Private tr_rake_addon As Decimal = Decimal.Zero

    Private tr_rake_em_din As Integer = 0
    Private codmat_ant As Integer = 0
    Private mo_garantidos As Decimal = Decimal.Zero
    Private vale As Decimal = Decimal.Zero
    Private TotPerDealer As Decimal = Decimal.Zero
    Private mo_cortesia As Integer = 0
    Private sem_repeticao_EndEdit As Integer = 0
    Private coluna_fichas As Integer = 0
    Private linha_fichas As Integer = 0
    Private valor_devendo_caixa_ant As Decimal = Decimal.Zero
    Private rebuy_grvd As Decimal = Decimal.Zero
    Private rebuy_grava_ante As Integer = 0
    ''' <summary>
    ''' Same shape as cont1: a Private field of 1001 integers, indices 0 to 1000.
    ''' </summary>
    Dim cont(1000) As Integer
    Private contador As Integer = 0
    ''' <summary>
    ''' Initialised as text, not as a number: a zero amount written with a comma as the decimal
    ''' separator and two decimal places.
    ''' </summary>
    Private Alteracao As String = "0,00"
    Private SocioNoDia As Boolean = False
    Private fichas_rebuy_pr1 As Integer = 0
    Private re_fichas_bonus_dealer_dealer As Integer = 0
    Private re_fichas_associado As Integer = 0
    Private mo_associado As Integer = 0
    Private qtd_rebuy_prg_comp As Integer = 0
    Private qtd_rebuy_duplo_comp As Integer = 0

    Private qtd_pesoal_por_mesa As Integer = 0
    Private qtd_rebuy_prg_fica As Integer = 0
    Private tipo_entrada As String = String.Empty
    Private qtd_entrada_prg_comp As Integer = 0
    Private qtd_entrada_prg As Integer = 0
    Private qtd_entrada_prg_fica As Integer = 0
    Private mo_tipo_compra As String = String.Empty
    Private mo_tipo_pagamento As String = String.Empty
    Private nao_ler As Integer = 0
    Private gratuito As Integer = 0
    Private rebuy_duplo As Integer = 0
    Private valor_gratuito As Decimal = Decimal.Zero
    Private mo_qtd_fichas As Integer = 0
    Private pass As Integer = 0
    ''' <summary>
    ''' Declared As Object, so member access and arithmetic on it are resolved at run time rather
    ''' than checked at compile time.
    ''' </summary>
    Private fichas_rebuy_pr As Object
    Private fichas_entrada As Integer = 0
    Private qtd_fichas As Integer = 0
    Private fichas_addOn As Integer = 0
    Private valor_rebuy As Decimal = Decimal.Zero
    Private valor_rebuy1 As Decimal = Decimal.Zero
    Private numero_rebuy As Integer = 0
    Private qtd_tipo1 As Integer = 0
    Private no_mais_rebuy As Integer = 0
    Private valor_tot_rebuy_duplo As Decimal = Decimal.Zero
    Private fichas_tot_rebuy As Integer = 0
    Private MesaJog_ant As Integer = 0
    Private PosicaoJog_ant As Integer = 0
    Private estado_cliente_associado As Integer = 0
    Private valor As Decimal = Decimal.Zero
    Private deletar_as As Integer = 0
    Private mo_tipo_paga_fechamento As String = String.Empty
    Private sair As Integer = 0
    Private pri_vez As Integer = 0
    Private cartao As Integer = 0
    Private colocacao_jogador As Integer = 0
    Private Integer_Format_4 As Integer = 0
    Private carta_Format_4 As Integer = 0
    Private max_eliminados As Integer = 0

    Private i As Integer = 0
    Private passa As Integer = 0
    Private exit_sub As Integer = 0
    Dim QtdJogSeleccionados As Integer = 0
    ''' <summary>
    ''' String array elements default to Nothing, not String.Empty, so each of these 501 slots must
    ''' be checked for Nothing before use; the same applies to the next array.
    ''' </summary>
    Private linhacolocacao(500) As String
    Private CartaoJogadoresSeleccionado(500) As String
    Private LinhaSelect As Integer = 0
    Private linha_colocacao As Integer = 0
    Private nao_limpar As Integer = 0
    Dim repeticao_int As Integer = 0
    Dim posica_ant As Integer = 0
    Private critical_joga_buscar As String = String.Empty
    Private TaskBarHwnd As Integer = 0
    Private count_rebuy As Integer = 0
    Dim vez As Integer = 0
    Private tr_rebuyduploprogresfichas As Integer = 0
    Private tr_chkrebyprogressemdealer As Integer = 0
    Private ValorPerDealer As Decimal = Decimal.Zero
    Private tr_tot_pote As Decimal = Decimal.Zero
    Private tr_TxtPerDealer As Decimal = Decimal.Zero
    Private QtdJogadores As Integer = 0
    Private CompraEntradaJa As Boolean = False
    Dim organiza_col As Integer = 0
    Dim AtualNivel As Integer = 0 'Nivel
    Dim MesaJog As Integer = 0 'Tela Colocao
    Dim PosicaoJog As Integer = 0
    Dim QtdMesaDisponivelParaSortear As Integer = 0
    Dim QtdJogadoPorMesa As Integer = 0
    Dim QtdJogSOrt As Integer = 0
    Dim QtdJogMesa As Integer = 0
    ''' <summary>
    ''' 10001 string slots, indices 0 to 10000, each starting as Nothing.
    ''' </summary>
    Dim sorteio(10000) As String
    Private JogJaSortNoTorneio As Integer = 0
    ''' <summary>
    ''' Field initializers run in declaration order at construction, so this copies tr_mesa_de's
    ''' value at that moment, which is 0. It does not follow later changes: if tr_mesa_de becomes 3,
    ''' this stays 0 until some code assigns it.
    ''' </summary>
    Dim Sorteio_Apartir_Mesa As Integer = tr_mesa_de
    ''' <summary>
    ''' Starts at 1 rather than 0.
    ''' </summary>
    Dim Sorteio_Apartir_Posicao As Integer = 1
    Private AtualMesa As Integer = 0
    Dim NaoEliminado As Boolean = False
    Dim Pagenumber As Integer = 0
    Public TipoImpresa As Integer = 0
    Public ComFichas As Boolean = False
    Dim AtualPage As Integer = 0
    Dim PercenCartao As Decimal = Decimal.Zero
    Dim PosicaoDisponivel As Integer = 0
    Dim CartaoPosicao As Integer = 0
    Dim VerifiQtdJogTorneio As Integer = 0
    Private rac_id As Integer = 0
    Private rac_valor As Decimal = Decimal.Zero
    Private rac_qtdfichas As Integer = 0
    Private mo_super_addon As Integer = 0
    Private ValSuperAdddON As Decimal = Decimal.Zero
    Private QtdFicSuperAdddON As Decimal = Decimal.Zero
    ''' <summary>
    ''' Starts at 1 rather than 0.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    Private tr_ajuste As Integer = 0
    ''' <summary>
    ''' Missing.Value is the standard .NET placeholder passed for an omitted optional parameter in
    ''' late-bound and COM calls; it is kept in one field so the same value can be reused.
    ''' </summary>
    Dim misValue As Object = System.Reflection.Missing.Value
    Dim fileName As String = String.Empty
    Dim texto As String = String.Empty


#End Region

    ''' <summary>
    ''' VB runs the implicit base-constructor call and then all field initializers above before this
    ''' body, so every field already holds its initial value when InitializeComponent creates the
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally guarantees the base form cleanup still runs even if disposing the
        ' component container throws.
        Try
            ' The component container is disposed only on an explicit Dispose call, when disposing
            ' is True, and only if the designer created it; during finalization, other managed
            ' objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base Form release its window handle and its own
            ' resources on both the explicit and the finalizer path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
