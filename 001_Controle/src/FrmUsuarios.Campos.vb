' Declares the state of the user form: counters shared by every instance of the form, per-instance
' text and flag fields, and a table of punctuation characters. The constructor builds the designer
' controls, and Dispose releases them before base cleanup.
Imports MySql.Data.MySqlClient
Partial Public Class FrmUsuarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Being Shared, each of these sixteen counters holds one value for the whole application, not
    ''' one per open form, and starts at zero.
    ''' </summary>
    Public Shared tela_1 As Integer
    Public Shared tela_2 As Integer
    Public Shared tela_3 As Integer
    Public Shared tela_4 As Integer
    Public Shared tela_5 As Integer
    Public Shared tela_6 As Integer
    Public Shared tela_7 As Integer
    Public Shared tela_8 As Integer
    Public Shared tela_9 As Integer
    Public Shared tela_10 As Integer
    Public Shared tela_11 As Integer
    Public Shared tela_12 As Integer
    Public Shared tela_13 As Integer
    Public Shared tela_14 As Integer
    Public Shared tela_15 As Integer
    Public Shared tela_16 As Integer
    Public Shared caixa_id As Integer = 0
    Dim cx_data As String = String.Empty
    Private Nome_tela As String = String.Empty
    Dim usuario As String = String.Empty
    Dim senha As String = String.Empty
    Dim altera_us As Integer = 0
    ''' <summary>
    ''' Chr(34) supplies the double-quote character.
    ''' </summary>
    Dim puntuacaoes() As Char = {"¨", "/", "!", "~", "@", "#", "$", "%", "^", "&", "*", "(", ")", "{", "}", "[", "]", ",", ".", "\", "|", ";", "'", "+", "?", "<", ">", "'", "=", "`", Chr(34), ":"}
    Dim e_imprimir As Integer = 0
    Dim e_touch As Integer = 0
    Dim e_vincular_cliente As Integer = 0
    Dim e_usar_associado As Integer = 0
    Dim TaskBarHwnd As Integer = 0

    'Exigido pelo Windows Form Designer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose call, not during finalization,
            ' and only if the designer created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
