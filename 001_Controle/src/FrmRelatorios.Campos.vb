' Declares the shared state of the reports form: report parameters, running totals, column
' headers, page counters and Excel helpers. Fields marked Shared have a single copy for the whole
' class and keep their values across form instances. All other fields are reset to zero, empty or
' their initial value each time a new form object is created. The constructor builds the designer
' controls, and Dispose releases the designer's component container before handing off to the base
' Form.
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class FrmRelatorios
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer

    Public Shared caixa_id As Integer = 0
    ''' <summary>
    ''' Captured once, when this form object is created, from the Text of the default FrmAccessoSist
    ''' instance's user combo. Field initializers run before the constructor body, so the value is
    ''' read before InitializeComponent. Later changes to the combo do not reach this string unless
    ''' it is reassigned.
    ''' </summary>
    Public usu_rel As String = FrmAccessoSist.CboUsuarios.Text

    ''' <summary>
    ''' Both bounds start as String.Empty rather than Nothing, so string operations on them do not
    ''' need a null check before a value is assigned.
    ''' </summary>
    Public dataini As String = String.Empty
    Public datafim As String = String.Empty


    ''' <summary>
    ''' The start hour and minute are public, but the start day, month and year further down are
    ''' private fields.
    ''' </summary>
    Public hor_ini As String = String.Empty
    Public min_ini As String = String.Empty

    Public dia_fim As String = String.Empty
    Public mes_fim As String = String.Empty
    Public ano_fim As String = String.Empty
    Public hor_fim As String = String.Empty
    Public min_fim As String = String.Empty
    Public seq_fim As String = String.Empty

  
    ''' <summary>
    ''' The three numbered type fields and tipog are public, so other code can set them.
    ''' tiporanking, declared right after, is private to the form.
    ''' </summary>
    Public tipo1 As String = String.Empty
    Public tipo2 As String = String.Empty
    Public tipo3 As String = String.Empty
    Public tipog As String = String.Empty
    Dim tiporanking As String = String.Empty

    Dim dia_ini As String = String.Empty
    Dim mes_ini As String = String.Empty
    Dim ano_ini As String = String.Empty
    Dim fim As String = String.Empty

    ''' <summary>
    ''' The 0.0 literal is a Double that converts to a Decimal zero. The same applies to every
    ''' Decimal field below that is initialized this way.
    ''' </summary>
    Dim tr_taxa As Decimal = 0.0
    Dim tr_raque As Decimal = 0.0
    Dim tr_taxa_dealer As Decimal = 0.0
    Dim tr_garantidos As Decimal = 0.0
    Dim tr_valor As Decimal = 0.0
    Dim cx_data As String = String.Empty

    Dim Nome_tela As String = String.Empty
    Dim pasta_rel As String = String.Empty

    Dim fr_tot_ger As Decimal = 0.0
    Dim fr_tot_pag As Decimal = 0.0
    Dim fr_tot_dev As Decimal = 0.0
    Dim fr_tot_rec As Decimal = 0.0
    Dim fr_devolvidas As Decimal = 0.0

    Dim TotalDesconto As Decimal = 0.0

    Dim torneio_id As Integer = 0
    Dim entrada_10 As Integer = 0
    Dim rebuy_10 As Integer = 0
    Dim fichas_rebuy_10 As Integer = 0

    Dim qtd_rebuy_10 As Integer = 0
    Dim rebuy_duplo_ja As Integer = 0
    Dim qtd_rebuy_duplo_10 As Integer = 0
    Dim rebuy_duplo_grava As Integer = 0

    Dim addon_10 As Integer = 0

    Dim torneio_nome As String = String.Empty
    Dim valor_entrada_10 As Decimal = 0.0
    Dim valor_rebuy_10 As Decimal = 0.0
    Dim valor_addon_10 As Decimal = 0.0
    Dim tr_rebuy As Integer = 0
    Dim tr_fichas_r As Integer = 0
    Dim wnr_rebuy As Integer = 0
    Dim nr_rebuy As Integer = 0
    Dim nr_rebuy_1 As Integer = 0
    Dim nr_rebuy_2 As Integer = 0
   
    Dim rebuy_fichas As Integer = 0
    Dim rebuy_valor As Integer = 0
    Dim entrada_ja As Integer = 0
    Dim rebuy_ja As Integer = 0
    Dim addon_ja As Integer = 0
    Dim entrada_rebuy_ja As Integer = 0
    Dim entrada_grava As Integer = 0
    Dim rebuy_grava As Integer = 0
    Dim addon_grava As Integer = 0
    Dim entrada_rebuy_grava As Integer = 0
    Dim fe_entrada As Decimal = 0.0
    Dim fe_rebuy As Decimal = 0.0
    Dim fe_addon As Decimal = 0.0

    Dim taxa_dealer_10 As Decimal = 0.0
    Dim garantidos_10 As Decimal = 0.0
    Dim pote_10 As Decimal = 0.0

    Dim nomemat As String = String.Empty
    Dim total As Decimal = 0.0
    Dim troco As Decimal = 0.0
    Dim id As Integer = 0

    Dim dinheiro_fichas As Integer = 0
    Dim cartao_fichas As Integer = 0
    Dim vale_fichas As Integer = 0

    Dim tipo_pag As Integer = 0
    Dim var_pag As Integer = 0
    Dim entregue As Integer = 0
    Dim saida As Integer = 0
    Dim fe_qtd_vale As Integer = 0
    Dim fe_valor_vale As Decimal = 0.0

    'String_Head
    Dim cliente_nov As String = String.Empty
    Dim cliente_ant As String = String.Empty
    Dim tr_nometorneio As String = String.Empty
    ''' <summary>
    ''' A VB array declared with (500) has an upper bound of 500, so each header array holds 501
    ''' elements, indices 0 through 500. Any index above 500 throws IndexOutOfRangeException.
    ''' </summary>
    Public head_1(500) As String
    Public head_2(500) As String
    Public head_3(500) As String
    Public head_4(500) As String
    Dim r_quant As Integer = 0
    Dim texto As String = String.Empty
    ''' <summary>
    ''' Uses the same 0 to 500 bound as the header arrays. Its Decimal elements all start at zero.
    ''' </summary>
    Dim total2(500) As Decimal
    Dim texto1 As Integer = 0

    Dim tot_dealer As Decimal = 0.0
    Dim tot_premio As Decimal = 0.0
    Dim tot_pote As Decimal = 0.0
    Dim id_torneio As Integer = 0
    Dim msg_pri As Integer = 0

    Dim Total_valor As Decimal = 0.0
    Dim quant_jog As Integer = 0
    Dim Valor_Premiacao As Integer = 0
    Dim Valor_Taxa As Decimal = 0.0

    Dim tr_per_acres_rank As Integer = 0
    Dim Valor_Dealer As Decimal = 0.0


    ''' <summary>
    ''' Sized like the header arrays, so it holds up to 501 ids. Its elements start at 0.
    ''' </summary>
    Dim id_tor(500) As Integer

    ' Substitui o Combo
    ' Variaveis Global
    Dim i_caixa As Integer = 0
    Dim id_ranking As Integer = 0

    Dim total_final As Integer = 0
    Dim Quant_torneio As Integer = 0
    Dim codigo_empresa As Integer = 0

    'Nome do relatório para jogar no nome do arquivo
    Public Nome_relatorio As String = String.Empty

    ''' <summary>
    ''' Reflection.Missing.Value is the object that Excel interop calls accept in place of an
    ''' omitted optional argument.
    ''' </summary>
    Dim misValue As Object = Reflection.Missing.Value
    Dim numero As Integer = 0
    Dim Columna As String = String.Empty

    Dim dgv_rows As Integer = 0
    Dim ultima_columna As Integer = 0
    Dim columna_final As String = String.Empty
    Dim sintetico As Integer = 0
    Dim fileName As String = String.Empty


    ' Snapshot Ficha Despesas
    Dim dce_codmat As Integer = 0
    Dim ce_Data As String = String.Empty
    Public nome_cod As String = String.Empty
    Public dce_nome_cod As String = String.Empty


    'Snapshot_faturamentototo
    ' Parao o Caixa
    Dim cx_id As Integer = 0
    Dim mo_codmat As Integer = 0
    Dim NOME As String = String.Empty
    Dim DATA As String = String.Empty
    Dim QTDE_VENDAS As Decimal = 0.0
    Dim J_POTE As Decimal = 0.0
    Dim RAKE As Decimal = 0.0
    Dim JACKPOT As Decimal = 0.0
    Dim TOTAL_VENDAS As Decimal = 0.0
    Dim TOTAL_PAGO As Decimal = 0.0
    Dim RESULTADO As Decimal = 0.0

    ' Para as Despesas Bar
    Dim Caixa As Integer = 0
    Dim Descripcao As String = String.Empty
    Dim Valores As Decimal = 0.0

    Dim Data_caixa As String = String.Empty
    Dim Modulo As String = String.Empty

    ''' <summary>
    ''' From here to the voucher and card totals, the fields are Shared. An amount left in one of
    ''' them by one form instance is still there when another instance opens, unless code resets it.
    ''' Each description string labels the amount field that follows it.
    ''' </summary>
    Public Shared fe_desc_Despesas_bar As String = "Custo de Produtos"
    Public Shared fe_Despesas_Bar As Decimal = 0.0

    Public Shared fec_desc_pagamentos As String = "Pago clientes"
    Public Shared fec_pagamentos As Decimal = 0.0

    Public Shared fec_desc_pagamentofichas_bar As String = "Pagamento em fichas"
    Public Shared fec_pagamentofichas_bar As Integer = 0

    Public Shared fec_desc_fichas_bar As String = "Fichas do Bar"
    Public Shared fec_fichas_bar As Integer = 0

    Public Shared fe_desc_dinheiro_gaveta_Cliente As String = "Associados"
    Public Shared fe_dinheiro_gaveta_Cliente As Decimal = 0.0

    Public Shared fe_desc_dinheiro_Vale As String = "Vale"
    Public Shared fe_dinheiro_Vale As Decimal = 0.0
    Public Shared fe_dinheiro_TrVale As Decimal = 0.0
    ''' <summary>
    ''' fec_vales is Shared like the voucher fields above it, so its value also carries over between
    ''' form instances.
    ''' </summary>
    Public Shared fec_vales As Decimal = 0.0

    Public Shared fe_desc_dinheiro_Cartao As String = "Cãrtão"
    Public Shared fe_dinheiro_Cartao As Decimal = 0.0
    Public Shared fe_dinheiro_TrCartao As Decimal = 0.0
    Public Shared fe_dinheiro_FCartao As Decimal = 0.0

    ''' <summary>
    ''' From the credit card pair onward, the description and amount fields are instance fields.
    ''' They return to their initial values with every new form, unlike the Shared card and voucher
    ''' totals above.
    ''' </summary>
    Public fe_desc_dinheiro_Cartao_credito As String = "Cartão Crédito"
    Public fe_dinheiro_Cartao_credito As Decimal = 0.0
    Public fe_dinheiro_TrCartao_credito As Decimal = 0.0
    Public fe_dinheiro_FCartao_credito As Decimal = 0.0

    Public fe_desc_dinheiro_Satelite As String = "Satélite"
    Public fe_dinheiro_Satelite As Decimal = 0.0
    Public fe_dinheiro_Tr_Satelite As Decimal = 0.0
    Public fe_dinheiro_F_Satelite As Decimal = 0.0

    Public fe_desc_dinheiro_Cheque As String = "Cheque"
    Public fe_dinheiro_Cheque As Decimal = 0.0
    Public fe_dinheiro_Tr_Cheque As Decimal = 0.0
    Public fe_dinheiro_F_Cheque As Decimal = 0.0

    Public fe_desc_dinheiro_Credito_online As String = "Crédito online"
    Public fe_dinheiro_Credito_online As Decimal = 0.0
    Public fe_dinheiro_Tr_Credito_online As Decimal = 0.0
    Public fe_dinheiro_F_Credito_online As Decimal = 0.0

    Public fe_desc_dinheiro_Dividas As String = "Total dos devedores"
    ''' <summary>
    ''' Unlike the other payment groups, the first amount field here is named with Credito_Dividas
    ''' instead of repeating the description's own suffix.
    ''' </summary>
    Public fe_dinheiro_Credito_Dividas As Decimal = 0.0
    Public fe_dinheiro_Tr_Dividas As Decimal = 0.0
    Public fe_dinheiro_F_Dividas As Decimal = 0.0

    Dim Pendencia As Decimal = 0.0
    Dim Pago As Decimal = 0.0
    Dim Vale As Decimal = 0.0
    Dim dinheiro As Decimal = 0.0
    Dim devolvidas As Decimal = 0.0
    Dim pago_6 As Decimal = 0.0
    Dim vale_6 As Decimal = 0.0

    Dim cl_cpf As String = String.Empty

    Dim Dividas As Decimal = 0.0

    ''' <summary>
    ''' The current page starts at 1, while the other line and page counters start at 0.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    Dim TotalLinhaGeral As Integer = 0
    Dim TotalLinhaPasou As Integer = 0
    Dim lP As Integer = 0
    Dim GrandTotal As Decimal = 0.0
    Dim Mesmo As Boolean = False
    Dim SubTotal As Decimal = 0.0
    Dim ImprimirTotal As Boolean = False
    Dim Pagina As Integer = 0

    ''' <summary>
    ''' All field initializers above have already run when InitializeComponent creates the designer
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False when the finalizer calls this method; in that case the managed
            ' components must not be touched. components stays Nothing when the designer added no
            ' container-managed items, so the check avoids a NullReferenceException.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this call sits in Finally, the base Form still releases its handle and
            ' controls even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
