' Manages the user-administration form's lifecycle and its user grid. While a wait form is shown,
' loading sets the button tooltips, applies permissions, copies the access form's colour scheme,
' opens the local MySQL connection if needed, reads the company data and resets the form through
' BtnNovo_Click. Busca_usuario_8 fills DataGridView11 with one row per user, showing each screen
' flag as SIM or NÃO. LoadClienteRecord mirrors the grid's row count into txtCount.
Imports MySql.Data.MySqlClient


Partial Public Class FrmUsuarios
    Inherits System.Windows.Forms.Form


    Private Sub FrmUsuarios_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Closing the form returns the main menu's users item to a transparent background.
        FrmMenuPrincipal.UsuariosToolStripMenuItem1.BackColor = Color.Transparent
    End Sub
    Private Sub FrmUsuarios_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim toolTip2 As New ToolTip()
        toolTip2.AutoPopDelay = 5000
        toolTip2.InitialDelay = 1000
        toolTip2.ReshowDelay = 500
        toolTip2.ShowAlways = True
        toolTip2.SetToolTip(Me.Btn_confirmar, "Confirmar")
        toolTip2.SetToolTip(Me.Btn_Deletar, "Deletar")
        toolTip2.SetToolTip(Me.BtnNovo, "Adicionar usuário")
        toolTip2.SetToolTip(Me.bt_bkp_ftp, "Enviar Bkp Ftp")
        toolTip2.SetToolTip(Me.Btn_atualizar, "Atualizar")
        toolTip2.SetToolTip(Me.Btn_Cliente, "Clientes")
        toolTip2.SetToolTip(Me.Btn_Bar, "Bar")
        toolTip2.SetToolTip(Me.Btn_Vincular_cartao, "Vincular Cartões")
        toolTip2.SetToolTip(Me.Btn_incluir_torneio, "Incluir torneios")
        toolTip2.SetToolTip(Me.Btn_Fichas, "Fichas")

        toolTip2.SetToolTip(Me.Btn_Cartaoes_abertos, "Cartões abertos")
        toolTip2.SetToolTip(Me.Btn_torneios, "Torneios")
        toolTip2.SetToolTip(Me.Btn_ranking, "Rankings")
        toolTip2.SetToolTip(Me.Btn_desconnetar, "Desconectar")
        FrmMenuPrincipal.Permissao_usuario()
        Timers_desabilitados()

        ' The wait form stays up for all the setup below and is closed only after BtnNovo_Click
        ' returns.
        Frm_espera.Show()
        Me.Text = FrmMenuPrincipal.Text & " <> TELA  : .:.USUÁRIO.:."
        Me.BackColor = FrmAccessoSist.BackColor
        Me.Lbl_Tititulo.BackColor = FrmAccessoSist.BackColor
        Me.Lbl_imprimir.BackColor = FrmAccessoSist.BackColor
        Me.Lbl_Touch.BackColor = FrmAccessoSist.BackColor
        ' The local connection is opened only when ConectarLocal is False, so an existing
        ' connection is reused.
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        Ler_empresa()
        BtnNovo_Click(sender, e)
        Frm_espera.Close()
    End Sub
    Public Sub LoadClienteRecord()
        Try
            ' Any exception here is swallowed, which leaves txtCount with its previous text.
            txtCount.Text = DataGridView11.RowCount
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Busca_usuario_8()
        Dim Cmd As MySqlCommand = connection.CreateCommand
        Dim Reader As MySqlDataReader = Nothing
        Dim Qry As String = Nothing
        Dim dt As New DataTable


        ' Closing and reopening gives the connection a fresh open state before the first reader
        ' runs.
        connection.Close()
        connection.Open()
        Cmd.CommandText = "SELECT * from usuario"
        Try
            Reader = Cmd.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try


        ' Only the first row's us_usuario is stored in usuario. An empty table binds an empty
        ' DataTable to the grid and stops here.
        If Reader.Read() Then

            usuario = Reader("us_usuario")
        Else
            With DataGridView11
                .AutoGenerateColumns = True
                .DataSource = dt
            End With
            Exit Sub

        End If

        ' The reconnect is needed because the first reader is still open on this connection, and a
        ' MySQL connection allows only one open reader at a time.
        connection.Close()
        connection.Open()
        ' A flag equal to 1 shows as SIM; any other value, including NULL, shows as NÃO, because
        ' MySQL IF treats a NULL condition as false.
        Qry = "select us_usuario as Usuário" & _
        ",if(us_tela1=1,'SIM','NÃO') as Cliente" & _
        ",if(us_tela2=1,'SIM','NÃO') as Produto" & _
        ",if(us_tela3=1,'SIM','NÃO') as 'Vincular Cartão'" & _
        ", if(us_tela4=1,'SIM','NÃO') as Bar" & _
        ", if(us_tela5=1,'SIM','NÃO') as Torneio" & _
        ", if(us_tela6=1,'SIM','NÃO') as Ficha" & _
        ", if(us_tela7=1,'SIM','NÃO') as Fechamento" & _
        ", if(us_tela8=1,'SIM','NÃO') as 'Usuários & Parâmetros'" & _
        ",if(us_tela9=1,'SIM','NÃO') as Relatórios" & _
        ",if(us_tela10=1,'SIM','NÃO') as 'Incluir Torneio'" & _
        ",if(us_tela11=1,'SIM','NÃO') as Ranking" & _
        ",if(us_tela13=1,'SIM','NÃO') as 'Func./Bar Garçom'" & _
        ",if(us_tela14=1,'SIM','NÃO') as 'Estoque'" & _
        ",if(us_tela15=1,'SIM','NÃO') as 'Telão'" & _
          ",if(us_tela16=1,'SIM','NÃO') as 'Tipos de  pagamentos'" & _
        " from usuario"


        With Cmd
            .CommandType = CommandType.Text
            .CommandText = Qry
        End With
        Try
            ' Load reads the entire result into dt, and the grid's columns are then generated from
            ' its aliases.
            dt.Load(Cmd.ExecuteReader())
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        With DataGridView11
            .AutoGenerateColumns = True
            .DataSource = dt
        End With
        DataGridView11.ReadOnly = True

        Cmd.Dispose()
        Cmd = Nothing

    End Sub

    Private Sub Fr_usuario_8_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_usuario_8.Leave
        ' Leaving the fr_usuario_8 control triggers Ler_usuario.
        Ler_usuario()

    End Sub

End Class
