' Holds the ranking form's per-instance fields, one Shared flag, the constructor and the Dispose
' override. The constructor builds the designer controls, and Dispose releases them before the
' base form cleans up.
Imports MySql.Data.MySqlClient
Partial Public Class FrmRanking
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer

    Public caixa_id As Integer = 0
    Dim Ds = New DataSet
    ''' <summary>
    ''' Shared, so one value is seen by every FrmRanking instance, not one per form.
    ''' </summary>
    Public Shared altera_ranking As Integer = 0
    Dim p1 As Integer = 0, p2 As Integer = 0, p3 As Integer = 0, p4 As Integer = 0, p5 As Integer = 0, p6 As Integer = 0, p7 As Integer = 0, p8 As Integer = 0, p9 As Integer = 0, load_tor As Integer = 0, LDMFormula As Boolean = False
    Dim id_ranking As Long = 0, nome_ranking As String = String.Empty
    ''' <summary>
    ''' Assigning Nothing to a Decimal or Integer gives 0, so these fields all start at zero.
    ''' </summary>
    Dim fmj As Decimal = Nothing, fmj2 As Decimal = Nothing, fmjp As Decimal = Nothing, fmj1_p As Decimal = Nothing, fmj2_p As Decimal = Nothing, fmjp_p As Decimal = Nothing
    Dim fmp As Decimal = Nothing, fmp2 As Decimal = Nothing, fmpp As Decimal = Nothing, fmp1_p As Decimal = Nothing, fmp2_p As Decimal = Nothing, fmp_pp As Decimal = Nothing, pontos_pre As Decimal = Nothing, fact_manu As Integer = Nothing, rk_geral As Integer = Nothing
    Dim linha_alterar As Integer = Nothing, fim As Integer = Nothing, coluna_alterar As Integer = Nothing
    ''' <summary>
    ''' Declaring the array with a bound of 500 gives 501 slots, indices 0 through 500.
    ''' </summary>
    Dim columna As Integer = 1, Coluna_torneio(500) As String, Manu As Integer = Nothing
    Dim tr_id As String = Nothing, torneio As String = Nothing
    Dim linha As Integer = 0, id As Integer = 0, leer As String = Nothing
    ''' <summary>
    ''' Chr(34) adds the double-quote character, which cannot be written as a plain literal inside
    ''' the list.
    ''' </summary>
    Dim puntuacaoes As Char() = {"_", "-", "!", "~", "@", "#", "$", "%", "^", "&", "*", "(", ")", "{", "}", "[", "]", ",", ".", "/", "\", "|", ";", "'", "+", "?", "<", ">", "'", "=", "`", Chr(34), ":"}
    Dim fm_id As Integer = Nothing, prim As Integer = Nothing
    Dim fmjDe As Decimal = Nothing, fmjATE As Decimal = Nothing, fmjponto As Decimal = Nothing
    Dim fmpDe As String = String.Empty, fmpATE As String = String.Empty, fmpponto As String = String.Empty
    Dim UpdateFP As Integer = Nothing, column As Integer = Nothing, ToPerc As String = String.Empty
    Dim Ranking_geral_id As Integer = Nothing, Ranking_geral_nome As String = String.Empty, ranking_importacao_id As Integer = Nothing, Duplicar As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first so the designer controls exist before any other code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only when disposing is True, meaning Dispose was called
            ' explicitly and not from finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed even if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
