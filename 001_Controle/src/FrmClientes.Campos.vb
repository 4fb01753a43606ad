' Holds the per-instance state of a client form: customer text fields, integer flags, a dataset,
' mail settings and message objects, and a table of punctuation characters, all visible to every
' part of this partial class. The constructor builds the designer controls, and Dispose releases
' the designer's component container before the base form cleans up.
Imports System.IO.Path
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Net.Mail

Partial Public Class FrmClientes
    Inherits System.Windows.Forms.Form

    Public caixa_id As Integer = 0
    Dim altera_cli As Integer = 0
    Dim cl_nivel As Integer = 0
    ''' <summary>
    ''' Every name in this list takes the trailing String type, so the date parts and Filtro are
    ''' strings too and start as Nothing rather than empty.
    ''' </summary>
    Dim cpf, nome, apelido, cidade, endereco, numero, bairro, complemento, email_cli,
        telefone, cep, uf,
        datanasc, datanasc_dia, datanasc_mes, datanasc_ano,
        datanasc1, datanasc_dia1, datanasc_mes1, datanasc_ano1, Filtro As String
    Dim Ds = New DataSet
    Dim toolTip1 As New ToolTip()
    Dim cl_limite_credito As Decimal = 0
    Dim primeira_vez As Integer = 0
    Dim estado_doc As Integer = 0
    Dim cl_pode_sair As Integer = 0
    Dim cl_pode_entrar As Integer = 0
    Dim cl_id As Integer = 0
    Dim SQL_COD_UF_CID As Integer = 0
    Dim cl_associa_hora_pass As Integer = 0
    Dim hor As String = String.Empty
    Dim min As String = String.Empty
    Dim dia As String = String.Empty
    Dim mes As String = String.Empty
    Dim ano As String = String.Empty
    Dim cl_associado_valor As Decimal = 0
    Dim PagoAssociado As Integer = 0
    Dim Cl_cartao As Integer = 0
    Dim email_para As String = String.Empty
    Dim nome_para As String = String.Empty
    Dim file_anexo As String = String.Empty
    Dim email_Total As Integer = 0
    Dim codigo As Integer = 0
    Dim mail As New MailMessage
    Dim smtp As New SmtpClient
    Dim acumula As Integer = 0
    Dim vez As Integer = 0
    Dim email As New MailMessage
    Dim email_porta As String = String.Empty
    Dim email_host As String = String.Empty
    Dim email_servidor As String = String.Empty
    Dim email_senha As String = String.Empty
    Dim email_ssl As String = String.Empty
    Dim ler_dtsdatosUF As Integer = 0
    Dim estado As Integer = 0
    Dim Associado_Data_hora As String = String.Empty
    ''' <summary>
    ''' Each one-character literal becomes one Char, and the doubled quote """" yields a single
    ''' double-quote character.
    ''' </summary>
    Private puntuacaoes() As Char = {"_", "-", "¨", "/", "!", "~", "@", "#", "$", "%", "^", "&", "*",
                                       "(", ")", "{", "}", "[", "]", ",", ".", "\", "|", ";", "'",
                                       "+", "?", "<", ">", "'", "=", "`", """", ":"}
    Dim altera_data_estado As Integer = 0
    Dim WhatsApp As Integer = 0
    Dim NaoLimp As Boolean = False
    Public CLientRE As Integer = 0
    Dim Loadg As Integer = 0
    Dim fr_cpf_ant As String = String.Empty
    Dim TaskBarHwnd As Integer = 0
    ''' <summary>
    ''' The Integer literal is converted implicitly, so this starts as the text "1"; i_id below does
    ''' the same.
    ''' </summary>
    Public ProxIDDoc As String = 1
    Dim ProxIDCartao As Integer = 1
    Dim TxtDocumentoEdit As Boolean = False
    Dim Carreg As Boolean = False
    Dim todos As Integer = 0
    Dim i_id As String = 1
    Dim i_quant As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run first so the form's controls exist before anything touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if releasing the components throws.
        Try
            ' Components are released only when disposing is True, not when disposing is False,
            ' and only if the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer

End Class
