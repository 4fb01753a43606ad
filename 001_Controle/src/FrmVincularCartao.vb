' Declares the controls and form-level state of a Windows Forms form with grids, a search box and
' a refresh button, plus Win32 window functions and the cleanup of designer components. The
' constructor builds the controls through InitializeComponent. Dispose releases the component
' container before handing off to the base form.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVincularCartao
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls through Handles clauses. Friend
    ''' lets other code in the same assembly reach them.
    ''' </summary>
    Friend WithEvents PnlCaixa As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PnlVincularCartao As System.Windows.Forms.Panel
    Friend WithEvents BtnAtualizarCliente As System.Windows.Forms.Button
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtBuscar As TextBox
    Friend WithEvents DgvCaixa As DataGridView
    Friend WithEvents DgvCartao As DataGridView

    Dim cpf As String = String.Empty
    Dim nome As String = String.Empty
    Dim numero As String = String.Empty
    Dim id As Integer = 0
    ''' <summary>
    ''' In VB, assigning Nothing to a Decimal gives its default value, so total, Pendencia, Pago and
    ''' devolvidas start at 0D, not null.
    ''' </summary>
    Dim total As Decimal = Nothing
    Dim entregue As Integer = 0
    Dim altera_ficha As Integer = 0
    Dim altera_torneio As Integer = 0
    Dim Nome_tela As String = String.Empty
    Dim caixa_id_pg As Integer = 0
    Dim cartao_id_pg As Integer = 0
    Dim verifica As Integer = 0
    Dim texto_bar As String = String.Empty
    Dim texto_ficha As String = String.Empty
    Dim texto_torneio As String = String.Empty
    Dim Pendencia As Decimal = Nothing
    Dim Pago As Decimal = Nothing
    Dim altera_caixa As Integer = 0


    'caixa
    Dim cx_id As Integer = 0
    Dim cx_caixas As Integer = 0
    Dim cx_data As String = String.Empty
    Dim cx_status As String = String.Empty
    Dim cx_dia As String = String.Empty
    Dim cx_mes As String = String.Empty
    Dim cx_ano As String = String.Empty
    Dim data As String = String.Empty

    'Contas
    Dim devolvidas As Decimal = Nothing
    Dim tipo1 As String = String.Empty
    'alterar_caixa_fichas
    Public Shared caixa_id As Integer = 0
    'esconder formularios
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' FindWindowA is the ANSI variant, so the strings passed in are marshalled as ANSI.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    ''' <summary>
    ''' When this flag is passed in wFlags to SetWindowPos, the target window is hidden.
    ''' </summary>
    Private Const SWP_HIDEWINDOW = &H80
    Dim TaskBarHwnd As Integer
    Dim toolTip1 As New ToolTip()

    Dim estado As Integer = 0
    Dim ClCpf As String = String.Empty
    Dim cl_pode_entrar As Integer = 0
    ''' <summary>
    ''' The double quote is written as """"c because quotes are doubled inside VB literals.
    ''' </summary>
    Dim puntuacaoes As Char() = {"_"c, "-"c, "!"c, "~"c, "@"c, "#"c, "$"c, "%"c, "^"c, "&"c, "*"c, "("c, ")"c, "{"c, "}"c, "["c, "]"c, ","c, "/"c, "¨"c, "´"c, ";"c, "\"c, "|"c, ";"c, "'"c, "+"c, "?"c, "<"c, ">"c, "'"c, "="c, "`"c, """"c, ":"c}
    Dim MouseUpPas As Boolean = False
    ''' <summary>
    ''' Unlike the String.Empty fields, this starts as Nothing. Code that tests it against "" must
    ''' account for a null reference.
    ''' </summary>
    Dim ClCartao As String = Nothing
    Dim data_associado As String = String.Empty
    Dim data_vencido As String = String.Empty
    Dim estado_cliente_associado As Integer = 0
    Dim cpf_associado As String = String.Empty
    Dim Carreg As Boolean = False
    Dim ju_torneio_id As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents controls exist before any handler
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures MyBase.Dispose still runs if components.Dispose throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not from
            ' finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
