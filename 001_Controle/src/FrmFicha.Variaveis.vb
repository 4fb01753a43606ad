' Holds the state shared by the other parts of the FrmFicha form: public fields that callers can
' set or read, and private text, count and money fields that start empty or at zero for each new
' form. The constructor builds the designer controls, and Dispose releases them before the base
' form is disposed.
Imports System.Data.OleDb
Imports MySql.Data.Types.MySqlDecimal
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class FrmFicha
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer

    Public cpf As String = String.Empty
    Dim codmat As Int64 = 0


    Public numero As String = String.Empty

    Public nome As String = String.Empty
    Dim cx_data As String = String.Empty
    Dim texto_bar As String = String.Empty
    Dim texto_ficha As String = String.Empty
    Dim texto_torneio As String = String.Empty
    Dim data_caixa As String = String.Empty
    Dim data As String = String.Empty
    Dim dia_fim As String = String.Empty
    Dim mes_fim As String = String.Empty
    Dim ano_fim As String = String.Empty
    Dim tipo1 As String = String.Empty
    Dim verifica As Int32 = 0
    Dim caixa_id_pg As Int32 = 0
    Dim cartao_id_pg As Int32 = 0

    Dim Pendencia As Decimal = 0
    Dim Pago As Decimal = 0
    Dim Vale As Decimal = 0
    Dim dinheiro As Decimal = 0
    Dim devolvidas As Decimal = 0
    Dim pago_6 As Decimal = 0
    Dim vale_6 As Decimal = 0
    Dim venda As Decimal = 0
    Dim troco As Decimal = 0
    Dim fr_tot_ger As Decimal = 0
    Dim fr_tot_pag As Decimal = 0
    Dim fr_tot_dev As Decimal = 0
    Dim fr_tot_rec As Decimal = 0
    Dim entregue As Int32 = 0

    Dim altera_ficha As Int32 = 0
    Dim altera_torneio As Int32 = 0

    Public caixa_id As Int32 = 0
    Dim Nome_tela As String = String.Empty
    Dim tr_rebuy As Int32 = 0
    Dim tr_fichas_r As Int32 = 0,
        wnr_rebuy As Int32 = 0,
        nr_rebuy As Int32 = 0,
        nr_rebuy_1 As Int32 = 0,
        nr_rebuy_2 As Integer = 0


    ''' <summary>
    ''' cliente_nov and cliente_ant start as Nothing rather than String.Empty, so checks on them
    ''' must allow for Nothing until they are assigned.
    ''' </summary>
    Dim cliente_nov As String = Nothing,
        cliente_ant As String = Nothing,
        msg_pri As Int32 = 0,
        tr_entrada As Int32 = 0,
         tr_addon As Int32 = 0,
          rebuy_fichas As Int32 = 0,
           rebuy_valor As Int32 = 0,
            fichas_rebuy_10 As Int32 = 0,
            valor_rebuy_10 As Decimal = 0,
    dinheiro_fichas As Int32 = 0
    Dim cartao_fichas As Int32 = 0
    Dim vale_fichas As Int32 = 0
    Dim tipo_pag As Int32 = 0
    Dim var_pag As Int32 = 0
    Dim qtd As Int32 = 0
    Dim valor_pag As Decimal = 0
    Public altera_mat As Int32 = 0
    Dim nomemat As String = String.Empty
    Dim statusmat As String = String.Empty
    Dim status_mov As String = String.Empty
    Dim entrada As Int32 = 0
    Dim saida As Int32 = 0
    Public Fechar As Boolean = False

    Dim compra As Decimal = 0

    Dim cl_limite_credito As Decimal = 0
    Dim cl_pode_sair As Int32 = 0
    Dim cl_pode_entrar As Int32 = 0
    Dim cpf_ant As String = String.Empty
    ''' <summary>
    ''' Each form instance creates its own empty DataTable, so its rows are not shared between two
    ''' open forms.
    ''' </summary>
    Dim dt As New DataTable
    Dim valor_devendo_caixa_ant As Decimal = 0

    Dim Rake5129 As Int32 = 0
    ''' <summary>
    ''' Starts as a zero duration written as hours:minutes:seconds.
    ''' </summary>
    Dim mo_permanencia As String = "00:00:00"
    Dim mo_tipo_pagamento As String = String.Empty
    Dim mo_compensado As Int32 = 0
    Dim TaskBarHwnd As Int32 = 0
    Dim PercenCartao As Decimal = 0

    ''' <summary>
    ''' Because this field is named Val, an unqualified Val inside the class refers to this Decimal
    ''' and not to the Visual Basic Val conversion function.
    ''' </summary>
    Dim Val As Decimal = 0
    Dim Pass As Boolean = False
    Dim ValCx As Int32 = 0
    Dim ValJp As Int32 = 0
    Dim ValBar As Int32 = 0
    Dim ValBonus As Int32 = 0
    Dim Carreg As Boolean = False
    Dim RowsEdit As Int32 = 0
    Dim ColumEdit As Int32 = 0
    Public ImpFicha As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run before any control on the form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs if releasing the
        ' components throws.
        Try
            ' Components are released only on an explicit dispose call, and components is Nothing
            ' when the designer created none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region "Verifica@"

#End Region

End Class
