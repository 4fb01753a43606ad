Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices

Partial Public Class FrmFechamento
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    ''' <summary>
    ''' Dim at class level declares Private fields, which keep their values for the life of this
    ''' form instance.
    ''' </summary>
    Dim altera_cli As Integer = 0 'verifica se houve alteração no cliente
    Dim cpf As String = String.Empty
    Dim nome As String = String.Empty
    Dim apelido As String = String.Empty
    Dim cidade As String = String.Empty
    Dim endereco As String = String.Empty
    Dim numero As String = String.Empty
    Dim cx_data As String = String.Empty
    Dim Nome_tela As String = String.Empty 'armazena o nome da tela para caso de cancelamento, fechar a tela

    Dim cpfV As String = String.Empty
    Dim cartaoV As Integer = 0
    Dim troco As Decimal = 0
    Dim PercenCartao As Decimal = 0
    Dim mo_status As String = String.Empty

    Dim dinheiro_fichas As Integer = 0
    Dim cartao_fichas As Integer = 0
    Dim vale_fichas As Integer = 0
    Dim tipo_pag As Integer = 0 'armazena o tipo de pagamento da tela de recebimento
    Dim var_pag As Integer = 0 'verifica se foi clicado em um botão totalizador de fechamento
    Dim pri_4 As Integer = 0
    Dim nomemat As String = String.Empty
    Dim fr_tot_ger As Decimal = 0
    Dim fr_tot_pag As Decimal = 0
    Dim fr_tot_dev As Decimal = 0
    Dim fr_tot_rec As Decimal = 0
    Dim valor_pag As Decimal = 0
    Dim dinheiro As Decimal = 0
    Dim devolvidas As Decimal = 0
    Dim mo_tipo_pagamento As String = String.Empty
    Dim mo_ma_status As String = String.Empty
    Dim vale As Decimal = 0
    Dim cxid As Integer = 0 'recebe o id do caixa que está aberto para registros
    Dim numero_ant As String = String.Empty
    Dim TaskBarHwnd As Integer = 0

    Dim aSSOC As Boolean = False

    Dim Pendencia As Decimal = 0

    Dim NumeroVale As String = "0" 'verifica se existe um número de vale valido
    Dim CaixaIdVale As String = "0" 'informa o id do caixa que o vale foi retirado
    Dim ModuloVale As String = String.Empty

    ''' <summary>
    ''' InitializeComponent must run before any control on the form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form release its window handle even if disposing the
        ' components throws.
        Try
            ' Components are disposed only on an explicit Dispose call. When disposing is False
            ' the call comes from finalization, where other managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
