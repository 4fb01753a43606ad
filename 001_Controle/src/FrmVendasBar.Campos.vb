' Holds the private state that the rest of this partial form class shares across its methods,
' along with the form's constructor and disposal. Every field starts at zero, False or
' String.Empty, so a read before any assignment sees a defined value rather than Nothing. A few
' fields are Public so code outside the form can read or set them. The constructor must run
' InitializeComponent before any control is used.
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Drawing.Text
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Partial Public Class FrmVendasBar
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer

    Dim cpf As String = String.Empty
    ''' <summary>
    ''' Dim at class level declares Private fields, so these are visible to every method of the
    ''' class in any of its partial files but not from outside it.
    ''' </summary>
    Dim nome As String = String.Empty
    Dim apelido As String = String.Empty
    Dim cidade As String = String.Empty
    Dim endereco As String = String.Empty
    Dim id As Integer = 0
    Dim entregue As Integer = 0
    ''' <summary>
    ''' Money amounts use Decimal, which keeps base-ten values exact; for example 0.1 + 0.2 is
    ''' exactly 0.3, unlike with Double.
    ''' </summary>
    Dim total As Decimal = 0
    ''' <summary>
    ''' Public, unlike the neighbouring Dim fields, so other forms can read or assign it directly.
    ''' </summary>
    Public caixa_id As Integer = 0
    Dim altera_caixa As Integer = 0
    Dim cx_id As Integer = 0
    Dim cx_caixas As Integer = 0
    Dim cx_data As String = String.Empty
    Dim cx_status As String = String.Empty
    Dim cx_dia As String = String.Empty
    Dim cx_mes As String = String.Empty
    Dim cx_ano As String = String.Empty
    Dim data_caixa As String = String.Empty
    Dim caixa_id_pg As Integer = 0
    Dim cartao_id_pg As Integer = 0
    Dim verifica As Integer = 0
    Dim texto_bar As String = String.Empty
    Dim texto_ficha As String = String.Empty
    Dim texto_torneio As String = String.Empty
    Dim Pendencia As Decimal = 0
    Dim Pago As Decimal = 0
    Dim dia_fim As String = String.Empty
    Dim mes_fim As String = String.Empty
    Dim ano_fim As String = String.Empty
    Dim wnr_rebuy As Integer = 0
    Dim msg_pri As Integer = 0
    Dim entrada As Integer = 0
    Dim saida As Integer = 0
    Public altera_mat As Integer = 0
    Dim codmat As Long = 0
    Dim nomemat As String = String.Empty
    Dim statusmat As String = String.Empty
    Dim compra As Decimal = 0
    Dim troco As Decimal = 0
    Dim venda As Decimal = 0
    Dim fr_tot_ger As Decimal = 0
    Dim fr_tot_pag As Decimal = 0
    Dim fr_tot_dev As Decimal = 0
    Dim fr_tot_rec As Decimal = 0
    Dim valor_pag As Decimal = 0
    Dim dinheiro As Decimal = 0
    Dim devolvidas As Decimal = 0
    Dim dinheiro_fichas As Integer = 0
    Dim cartao_fichas As Integer = 0
    Dim vale_fichas As Integer = 0
    Dim tipo_pag As Integer = 0
    Dim var_pag As Integer = 0
    Dim pri_4 As Integer = 0
    Dim status_mov As String = String.Empty
    Dim data As String = String.Empty
    Dim InicioTela As Boolean = False
    Dim Pagenumber As Integer = 0
    Dim total_produc As Decimal = 0
    Dim quant_produc As Integer = 0
    Dim preco As Decimal = 0
    ''' <summary>
    ''' Fixed set of punctuation characters as Char literals; the quadrupled quote """"c is how VB
    ''' writes a single double-quote character.
    ''' </summary>
    Dim puntuacaoes() As Char = {"_"c, "-"c, "!"c, "~"c, "@"c, "#"c, "$"c, "%"c, "^"c, "&"c, "*"c, "("c, ")"c, "{"c, "}"c, "["c, "]"c, ","c, "."c, "/"c, "¨"c, "´"c, ";"c, "\"c, "|"c, ";"c, "'"c, "+"c, "?"c, "<"c, ">"c, "'"c, "="c, "`"c, """"c, ":"c}
    Dim cpf_ant As String = String.Empty
    Dim Valor_desc_ant As Decimal = 0
    Dim MaCompra As Decimal = 0
    Dim mo_desc As Decimal = 0
    Dim mo_valortaxa As Decimal = 0
    Dim Passar As Boolean = False
    Dim Divid As Decimal = 0
    Dim AtualPage As Integer = 0
    Dim mo_tipo_pagamento As String = String.Empty
    Dim vale As Decimal = 0
    Dim valor_devendo_caixa_ant As Decimal = 0
    Dim alte_compra As Integer = 0
    Dim qtd_compra_ant As Integer = 0
    Dim strSQL As String = String.Empty
    Dim msg_re As Integer = 0
    Dim dce_estoque As Integer = 0
    Dim permitir_venda As Integer = 0
    Dim TaskBarHwnd As Integer = 0
    Dim Taxa As Decimal = 0
    Dim TotalApagar As Decimal = 0
    Dim ValorTaxa As Decimal = 0
    Public Imp_endere_red As String = String.Empty
    Dim PercenCartao As Decimal = 0

    ''' <summary>
    ''' InitializeComponent creates and lays out the designer's controls; code that ran before it
    ''' would find them Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container is disposed only on an explicit Dispose call, where
            ' disposing is True, and only when the designer created it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Kept in Finally so the base form still releases its handle and resources even if
            ' disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
