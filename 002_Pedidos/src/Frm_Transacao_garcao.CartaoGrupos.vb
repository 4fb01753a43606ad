' Code-behind for the waiter's order form, covering startup, looking up a customer by card number,
' and building the row of product-group and subgroup buttons. On load it finds the open cash
' register (caixa) and counts the groups. With no groups it returns to the login form; otherwise
' it builds one button per group. A group click reads the group code from the button name,
' highlights that button, and fills the subgroup panel, or the materials panel when the group has
' no subgroups. The steps pass data through shared fields such as gr_codigo, gr_nome, caixa_id,
' Qtd_grupo and Botão_Name rather than through parameters.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Data.SqlClient

Partial Public Class Frm_Transacao_garcao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the group button being built in Configura_BTN_Grupos; FocusControl_Lbl_grupos also
    ''' reassigns it to each existing button while recoloring them.
    ''' </summary>
    Public WithEvents Botão As Button

    ' Quando o formulario é acessado '
    Private Sub Frm_Transacao_garcao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim toolTip As System.Windows.Forms.ToolTip = New System.Windows.Forms.ToolTip()

        ' Configuração do Tooltip de alguns botões
        toolTip.AutoPopDelay = 5000
        toolTip.InitialDelay = 1000
        toolTip.ReshowDelay = 500
        toolTip.ShowAlways = True
        toolTip.SetToolTip(BtnDesconectar, "Desconectar")
        toolTip.SetToolTip(Btn_Close, "Fechar")
        toolTip.SetToolTip(Btn_limpa_cartao, "Limpar")
        toolTip.SetToolTip(Btn_Salvar_novo_pedido, "Salvar")
        toolTip.SetToolTip(Btn_deletar_no_pedido, "Cancelar o novo pedido(s)")
        toolTip.SetToolTip(Btn_confirma_material, "Confirmar")


        ' The local connection is opened only when ConectarLocal is False, so a second load reuses
        ' it.
        If ConectarLocal = False Then
            MysqlLocalConexao()

        End If

        ' DoSet runs before the group buttons exist, so it never hooks them; Botão_Click therefore
        ' calls MouseUp_grupo itself to record the clicked name.
        DoSet(Me)
        Buscar_caixa()

        'inicio carrega grupos nos botões 
        Ler_grupo()

        ' Ler_grupo leaves Qtd_grupo at 0 when its query fails, so a database error also takes
        ' this exit back to the login form.
        If Qtd_grupo = 0 Then
            MsgBox("Nenhum grupo cadastrado. Favor retornar ao módulo de cadastro de grupos/produtos para editar os itens para venda.", MsgBoxStyle.Critical, "ERRO")
            Me.Close()
            Frm_Logim_garcom.LerLogGarcom()
            Frm_Logim_garcom.SemGrupos = True
            Frm_Logim_garcom.Show()
        Else
            ' The remaining steps need at least one group: the group buttons are built, then open
            ' sales, printers and the three counters are loaded.
            Timer1.Enabled = True
            Configura_BTN_Grupos()
            Busca_vendas_abertas()

            FrmImprimir.BuscarImpresoras()

            QtdPedidoAtual()
            QtdMoviemento()
            QtdPedAnterior()
        End If

    End Sub

    Private Sub QtdPedidoAtual()
        ' The row count of the new-order grid is shown as text, and the next line converts that
        ' text back to a number; an empty grid gives "0", which clears the print grid.
        LblQtdPedidoAtual.Text = Dgv_Novo_pedidos.RowCount()

        If Int(LblQtdPedidoAtual.Text) <= 0 Then
            FrmImprimir.Dgv_Imprimir.Rows.Clear()

        End If
    End Sub


    Sub Txt_Cartão_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Txt_Cartão.MouseDoubleClick

        ' Digit_cartao stays 1 only while the touch keypad is open as a modal dialog. The form is
        ' closed first because ShowDialog fails on a form that is already visible.
        Digit_cartao = 1
        Frm_cartao_touch.Close()
        Frm_cartao_touch.ShowDialog()
        Digit_cartao = 0


    End Sub

    ''' <summary>
    ''' This also handles TextChanged, so it runs on every keystroke as well as on leave, and the
    ''' previous-orders grid is cleared each time.
    ''' </summary>
    Private Sub Txt_Cartão_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Cartão.Leave, Txt_Cartão.TextChanged
        DgvPedidosAnteriores.DataSource = Nothing
        DgvPedidosAnteriores.Rows.Clear()
        id = 0

        If Txt_Cartão.Text = "" Then
            Cbo_Nome_Cliente.Text = ""
            Lbl_total_consumindo.Text = ""
            Lbl_total_pago.Text = ""
            Txt_total_divida.Text = ""

            Btn_confirma_material.Enabled = False
            Try
                Dgv_Novo_pedidos.Rows.Clear()
            Catch ex As Exception

            End Try
            Btn_Salvar_novo_pedido.Enabled = False

            Txt_Qtd_material.Enabled = False
            ' Quantity and price are reset to "0,00", the comma-decimal text used by these fields.
            Txt_Qtd_material.Text = "0,00"

            Txt_Venda_material.Enabled = False
            Txt_Venda_material.Text = "0,00"

            Cbo_Nome_Cliente.BackColor = Color.White

            Busca_vendas_abertas()
        Else
            ' A non-empty card only enables confirmation here; Ler_cartão decides whether the card
            ' belongs to a customer.
            Btn_confirma_material.Enabled = True
            Ler_cartão()
        End If
    End Sub

    ''' <summary>
    ''' Takes the first register whose cx_status is 'A'. If none is found, caixa_id is set to 0.
    ''' </summary>
    Sub Buscar_caixa()

        Dim Comando As MySqlCommand = Connection.CreateCommand
        Dim Ler As MySqlDataReader = Nothing

        ' Closing before opening makes sure the command runs on a freshly opened connection.
        connection.Close()
        connection.Open()

        Comando.CommandText = "SELECT * FROM caixa where cx_status = 'A'"
        Ler = Comando.ExecuteReader

        If Ler.Read Then

            caixa_id = Ler("cx_id")

        Else
            caixa_id = 0
        End If

        ' Close and reopen after reading releases the reader, which is never closed itself, so
        ' later commands on this connection can run.
        connection.Close()
        connection.Open()

        If caixa_id = 0 Then
            Exit Sub

        End If
    End Sub

    Sub Ler_cartão()

        ' Cards are looked up only within the currently open caixa, so with no open caixa the
        ' customer name is blanked and nothing is read.
        Buscar_caixa()

        If caixa_id = 0 Then
            Cbo_Nome_Cliente.Text = ""
            Exit Sub
        End If

        If Txt_Cartão.Text = "" Then
            Cbo_Nome_Cliente.Text = ""
            Exit Sub
        End If

        numero = Txt_Cartão.Text

        Dim comando As MySqlCommand = connection.CreateCommand
        Dim ler As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        comando.CommandText = ""
        ' The Cliente column is the display label: with nickname X, name Y and card 12 it is "X-Y
        ' - 12", and with an empty nickname it is "Y - 12". The card number is a parameter, while
        ' caixa_id is concatenated into the text.
        comando.CommandText = "SELECT *,if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome,' - ',ca_numero) ,concat (cl_nome,' - ',ca_numero)) as Cliente" _
                        & " FROM cartao,cliente " _
                        & "where ca_cpf = cl_cpf and ca_numero = @numero and ca_cx_id = " & caixa_id & ";"
        comando.Parameters.AddWithValue("@numero", numero)


        Try
            ler = comando.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Cliente starts as "0", so a null Cliente column leaves "0" in the customer box.
        Dim Cliente As String = 0

        If ler.Read Then


            If IsDBNull(ler("ca_numero")) = False Then
                numero = ler("ca_numero")
            End If
            If IsDBNull(ler("cl_nome")) = False Then
                nome = ler("cl_nome")
            End If

            If IsDBNull(ler("cl_cpf")) = False Then
                cpf = ler("cl_cpf")
            End If

            If IsDBNull(ler("cliente")) = False Then
                Cliente = ler("cliente")

            End If

            ' Writing the card number back to Txt_Cartão raises TextChanged only when the stored
            ' value differs from the typed text.
            Txt_Cartão.Text = numero
            Cbo_Nome_Cliente.Text = Cliente

            Ler_todos_pedidos_cliente()
        Else


            Cbo_Nome_Cliente.Text = ""

            ' An unknown card shows the list of open sales instead of a customer's orders.
            Busca_vendas_abertas()

        End If

        ' The three counters are refreshed after either outcome, so the labels match the grids
        ' just reloaded.
        connection.Close()
        QtdPedidoAtual()
        QtdMoviemento()
        QtdPedAnterior()
    End Sub

#Region "Btn_Desconectar"

    Private Sub BtnDesconectar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDesconectar.Click
        Me.Hide()

        Frm_Logim_garcom.Show()
        Frm_Logim_garcom.Timer2.Enabled = True
        Frm_Logim_garcom.LerLogGarcom()
    End Sub
#End Region
    Private Sub Ler_grupo()

        Qtd_grupo = 0
        Dim comando3 As MySqlCommand = connection3.CreateCommand
        Dim ler3 As MySqlDataReader = Nothing

        connection3.Close()
        connection3.Open()

        comando3.CommandText = ""
        ' Only groups with a non-empty name are counted; this count limits how many buttons
        ' Configura_BTN_Grupos creates.
        comando3.CommandText = "select count(gr_codigo) as Qtd_grupo from grupo_produtos where char_length(gr_nome) > 0 order by gr_nome "
        Try
            ler3 = comando3.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If ler3.Read Then

            If IsDBNull(ler3("Qtd_grupo")) = False Then
                Qtd_grupo = ler3("Qtd_grupo")
            End If

        End If

        connection3.Close()

    End Sub

#Region "Button GRUPO"
    Public Sub Configura_BTN_Grupos()

        ' All three panels are emptied, so rebuilding the groups also drops any subgroup or
        ' material buttons still shown.
        Lbl_grupos.Controls.Clear()
        Panel_Subgrupos.Controls.Clear()
        Panel_Materials.Controls.Clear()

        Dim local As Integer = 0
        Dim r As Integer = 0
        Dim i As Integer = 1


        Do


            Botão = New System.Windows.Forms.Button() 'Button  'create your button
            Botão.Width = 70
            Botão.Top = 7
            ' Left is i + 4 and is copied into local for Location, so with i starting at 1 and
            ' growing by 135 the buttons sit at x = 5, 140, 275, each 130 wide with a 5-pixel gap.
            Botão.Left = i + 4


            ' gr_codigo is not reset here, so numbering continues from its current value;
            ' Ler_gr_nome may push it further past codes without a name.
            gr_codigo = gr_codigo + 1

            local = Botão.Location.X

            Ler_gr_nome()
            r = r + 1

            With Botão
                ' Botão_Click reads the group code from the text after the last '#', so a '#'
                ' inside the group name does not change it.
                .Name = "BTN_" & gr_nome & "#" & gr_codigo
                .Text = gr_nome
                .Size = New Size(130, 86)
                .Location = New Point(local, 5)
                .Font = New Font("Franklin Gothic", 12, FontStyle.Bold)

            End With

            Lbl_grupos.Controls.Add(Botão)

            AddHandler Botão.Click, AddressOf Botão_Click
            ' The loop normally ends once Qtd_grupo buttons exist. The i > 9945 bound caps it at
            ' 74 buttons, since i = 1 + 135 × 73 = 9856 is the last value used.
            If r = Qtd_grupo Then Exit Sub

            i = i + 135

        Loop Until i > 9945

    End Sub

#End Region
    Private Sub Ler_gr_nome()
        gr_nome = ""
        Dim comando3 As MySqlCommand = connection3.CreateCommand
        Dim ler3 As MySqlDataReader = Nothing

        connection3.Close()
        connection3.Open()

        comando3.CommandText = ""
        ' The group code is concatenated into the query, so gr_codigo must hold a numeric value.
        comando3.CommandText = "select *from grupo_produtos WHERE gr_codigo=" & gr_codigo & " "
        Try
            ler3 = comando3.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If ler3.Read Then

            If IsDBNull(ler3("gr_nome")) = False Then
                gr_nome = ler3("gr_nome")
            End If
        End If

        ' An empty name, whether from a missing row or a null or blank gr_nome, advances to the
        ' next code and tries again. This skips gaps in the numbering and leaves gr_codigo on the
        ' code that was found.
        If gr_nome = "" Then
            gr_codigo += 1
            Ler_gr_nome()
        End If

        connection3.Close()

    End Sub

    ''' <summary>
    ''' Walks the control tree recursively, so controls inside panels and other containers also
    ''' report their name on click.
    ''' </summary>
    Private Sub DoSet(ByVal parentCtr As Control)
        For Each ctr As Control In parentCtr.Controls
            AddHandler ctr.MouseClick, AddressOf Me.MouseUp_grupo
            DoSet(ctr)
        Next
    End Sub

    Private Sub MouseUp_grupo(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' A sender that is not a Control makes DirectCast throw; the exception is swallowed
            ' and Botão_Name keeps its previous value.
            Botão_Name = (DirectCast(sender, Control)).Name
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Botão_Click(sender As Object, e As EventArgs) Handles Botão.Click
        MouseUp_grupo(sender, e)
        Dim words As String() = Botão_Name.Split(New Char() {"#"c})

        ' The code after the last '#' becomes the current group, and the subgroup and material
        ' lookups that follow filter on it.
        gr_codigo = words(words.Length - 1)

        FocusControl_Lbl_grupos()
        Panel_Subgrupos.Controls.Clear()
        Panel_Materials.Controls.Clear()

        Ler_quantidade_subgrupo()

        ' A group with subgroups shows subgroup buttons; one without them shows its materials
        ' directly, and one with neither leaves both panels empty.
        If Qtd_subgrupo = 0 Then
            Ler_quantidade_Materials()

            If Qtd_Materials = 0 Then
                Exit Sub
            End If

            Configura_BTN_Materials()
        Else
            Configura_BTN_Sub_Grupos()
        End If
    End Sub

    Private Sub FocusControl_Lbl_grupos()
        For Each chil As Control In Lbl_grupos.Controls
            If TypeOf chil Is Button Then
                Dim nomeControle As String = chil.Name
                Botão = CType(chil, System.Windows.Forms.Button)
                ' Only the button whose name matches the last clicked name is highlighted; every
                ' other group button is reset to WhiteSmoke.
                If nomeControle = Botão_Name Then
                    Botão.BackColor = Color.LemonChiffon
                Else
                    Botão.BackColor = Color.WhiteSmoke
                End If
            End If
        Next

    End Sub

#Region "Sub grupo"
    Private Sub Limpa_variaveis_subgrupos()

        Qtd_subgrupo = 0

    End Sub


    Private Sub Ler_quantidade_subgrupo()

        Qtd_subgrupo = 0
        Dim comando3 As MySqlCommand = connection3.CreateCommand
        Dim ler3 As MySqlDataReader = Nothing

        connection3.Close()
        connection3.Open()

        comando3.CommandText = ""
        ' As with groups, subgroups with an empty name are not counted, and a query error leaves
        ' the count at 0, which sends the click down the materials path.
        comando3.CommandText = "select count(spg_gp_codigo) as Qtd_subgrupo from subgrupo_produtos WHERE spg_gp_codigo=" & gr_codigo & " and char_length(spg_nome) > 0"
        Try
            ler3 = comando3.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If ler3.Read Then

            If IsDBNull(ler3("Qtd_subgrupo")) = False Then
                Qtd_subgrupo = ler3("Qtd_subgrupo")
            End If

        End If

        connection3.Close()

    End Sub
#End Region


#Region "Button  Subgrupo"


    ''' <summary>
    ''' Holds the most recently created subgroup button.
    ''' </summary>
    Public WithEvents Botãosubgrupo As Button
    Public Sub Configura_BTN_Sub_Grupos()
        Panel_Subgrupos.Controls.Clear()

        Dim local As Integer = 0
        Dim r As Integer = 0
        ' Unlike gr_codigo in Configura_BTN_Grupos, the subgroup code restarts from 0 on each
        ' rebuild. Ler_spg_nome then reads spg_nome for each incremented code.
        spg_gp_codigo = 0
        Dim i As Integer = 1

        Do

            Botãosubgrupo = New System.Windows.Forms.Button()
            Botãosubgrupo.Width = 70
            Botãosubgrupo.Top = 7
            Botãosubgrupo.Left = i + 4

            spg_gp_codigo = spg_gp_codigo + 1
            local = Botãosubgrupo.Location.X

            Ler_spg_nome()
            r = r + 1

            With Botãosubgrupo
                ' Uses the same "BTN_name#code" pattern as the group buttons, so the code can be
                ' taken from the text after the last '#'.
                .Name = "BTN_" & spg_nome & "#" & spg_gp_codigo
                .Text = spg_nome
                .Size = New Size(130, 86)
                .Location = New Point(local, 5)
                .Font = New Font("Franklin Gothic", 12, FontStyle.Bold)

            End With

            Panel_Subgrupos.Controls.Add(Botãosubgrupo)

            AddHandler Botãosubgrupo.Click, AddressOf Botãosubgrupo_Click

            ' Layout and the 74-button cap match the group row; building stops once Qtd_subgrupo
            ' buttons have been added.
            If r = Qtd_subgrupo Then Exit Sub

            i = i + 135

        Loop Until i > 9945

    End Sub

#End Region

End Class
