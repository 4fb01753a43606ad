' Builds product-picker buttons and the open-sales grid for the order form. Clicking a subgroup
' button takes the subgroup code from the text after the last "#" in its name, counts the group's
' materials with status 'M' and a positive ma_venda, and lays out one button per material.
' Clicking a material button loads its price into the price and quantity boxes, whose change
' handlers keep the line total current. Form fields such as gr_codigo, spg_gp_codigo, ma_codmat,
' ma_nome, Venda and Qtd_Materials carry state between these steps, so each query reads whatever
' the previous step left in them. Each database helper closes and reopens its connection before
' running, so it works whether or not an earlier call left that connection open.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_Transacao_garcao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the material button most recently created or scanned; its Handles-clause handlers
    ''' (Click, MouseClick, KeyDown) follow whichever button the field currently refers to.
    ''' </summary>
    Public WithEvents Botãomaterial As Button
#Region "Subgrupos"
    ''' <summary>
    ''' Finds the name of subgroup spg_gp_codigo within group gr_codigo. When no row or an empty or
    ''' NULL name comes back, it increments spg_gp_codigo and calls itself, so the field ends on the
    ''' first code at or above the start that has a name. Example: start 4, no row for 4, a named
    ''' row for 5 gives spg_gp_codigo = 5.
    ''' </summary>
    Private Sub Ler_spg_nome()
        spg_nome = ""
        Dim command As MySqlCommand = connection3.CreateCommand()
        Dim Reader As MySqlDataReader = Nothing
        ' Closing first makes Open valid whether or not an earlier method left connection3 open.
        connection3.Close()
        connection3.Open()
        command.CommandText = ""
        command.CommandText = "select *from subgrupo_produtos WHERE spg_gp_codigo=" & gr_codigo & " AND sgp_codigo=" & spg_gp_codigo & ""
        Try
            Reader = command.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        If Reader.Read Then
            If Not IsDBNull(Reader("spg_nome")) Then spg_nome = Reader("spg_nome")
        End If
        If spg_nome = "" Then
            spg_gp_codigo += 1
            Ler_spg_nome()
        Else
            connection3.Close()
        End If

    End Sub

    ''' <summary>
    ''' Records the Name of the clicked control. If sender is not a Control, the cast error is
    ''' swallowed and the previous name stays.
    ''' </summary>
    Private Sub MouseUp_subgrupo(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Botão_Name_subgrupo = CType(sender, Control).Name
        Catch myerror As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Walks the control tree depth-first and attaches MouseUp_subgrupo to the MouseClick of every
    ''' descendant of parentCtr, but not parentCtr itself. Calling it twice on the same tree
    ''' attaches the handler twice.
    ''' </summary>
    Private Sub DoSet_subgrupo(ByVal parentCtr As Control)
        Dim ctr As Control
        For Each ctr In parentCtr.Controls
            AddHandler ctr.MouseClick, AddressOf MouseUp_subgrupo
            DoSet_subgrupo(ctr)
        Next
    End Sub
    ''' <summary>
    ''' Order matters: the name must be stored before it is split, and the panel cleared before the
    ''' count. A zero count leaves the panel empty.
    ''' </summary>
    Private Sub Botãosubgrupo_Click(sender As Object, e As EventArgs) Handles Botãosubgrupo.Click
        MouseUp_subgrupo(sender, e)
        ' The last element of the button name is the subgroup code.
        Dim Botão_subgrupo_bought() As String = Botão_Name_subgrupo.Split("#")
        ' A name ending in "#12" gives 12, converted implicitly to the field's type. A name
        ' without "#" yields the whole name as the only element.
        spg_gp_codigo = Botão_subgrupo_bought(Botão_subgrupo_bought.Length - 1)
        Panel_Materials.Controls.Clear()
        FocusControl_subgrupo()
        Ler_quantidade_Materials()
        If Qtd_Materials = 0 Then Exit Sub
        Configura_BTN_Materials()
    End Sub
    ''' <summary>
    ''' Highlights the button whose Name equals Botão_Name_subgrupo and resets the other buttons in
    ''' Panel_Subgrupos. Controls that are not buttons are left as they are.
    ''' </summary>
    Private Sub FocusControl_subgrupo()
        For Each ctr As Control In Panel_Subgrupos.Controls
            If TypeOf (ctr) Is Button Then
                Dim n As String = ctr.Name
                ' Assigning the WithEvents field moves its Handles-clause handlers from the button
                ' it held to this one, so after the loop they hang on the last button in the
                ' panel.
                Botãosubgrupo = DirectCast(ctr, Button)
                If n = Botão_Name_subgrupo Then
                    Botãosubgrupo.BackColor = Color.LemonChiffon
                Else
                    Botãosubgrupo.BackColor = Color.WhiteSmoke
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Stores in Qtd_Materials the count of materials in group gr_codigo with status 'M' and
    ''' ma_venda &gt; 0. The count stays 0 when the query fails.
    ''' </summary>
    Private Sub Ler_quantidade_Materials()
        Qtd_Materials = 0
        Dim command As MySqlCommand = connection3.CreateCommand()
        Dim Reader As MySqlDataReader = Nothing
        connection3.Close()
        connection3.Open()
        Dim sub_grupo_cod As String = " AND ma_subgrupo= " & spg_gp_codigo & " "
        ' With Qtd_subgrupo = 0 the subgroup filter is dropped and the whole group is counted.
        ' Ler_ma_nome applies the same rule, so the count and the buttons match.
        If Qtd_subgrupo = 0 Then sub_grupo_cod = ""
        command.CommandText = ""
        command.CommandText = "select count(ma_codmat) as Qtd_materials from material WHERE ma_grupo=" & gr_codigo & " " & sub_grupo_cod & "  AND ma_status='M' AND ma_venda>0"
        Try
            Reader = command.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        If Reader.Read Then
            If Not IsDBNull(Reader("Qtd_materials")) Then Qtd_Materials = Reader("Qtd_materials")
        End If
        connection3.Close()
    End Sub
#End Region
#Region "Maretials"

#Region "Configuração ddos Botões"
    ''' <summary>
    ''' Lays out at most 74 buttons, one per LeftBtn value 1, 136, ..., 9856, in rows of five. Each
    ''' pass steps ma_codmat by one, then Ler_ma_nome pushes it forward to the next code that passes
    ''' the filters, so buttons appear in ascending code order.
    ''' </summary>
    Public Sub Configura_BTN_Materials()
        Panel_Materials.Controls.Clear()
        Dim Y_panel_BTN As Integer = 5
        Dim X_panel_BTN As Integer = 7
        Dim ContaBTN As Integer = 0
        Dim Linha As Integer = 1
        ma_codmat = 0
        Dim Coluna As Integer = 1
        For LeftBtn = 1 To 9945 Step 135
            Botãomaterial = New Button() With {
                    .Width = 70,
                    .Top = 7,
                    .Left = LeftBtn + 4
                }
            ma_codmat += 1
            ' Coluna is 1 only on the very first pass, where this gives Left = 1 + 4 = 5. After
            ' that it cycles through 2 to 6.
            X_panel_BTN = Botãomaterial.Location.X
            If Coluna = 2 Then X_panel_BTN = 140
            If Coluna = 3 Then X_panel_BTN = 275
            If Coluna = 4 Then X_panel_BTN = 410
            If Coluna = 5 Then X_panel_BTN = 545
            Ler_ma_nome()
            ' ContaBTN counts passes, not added buttons, so a pass where no name was found still
            ' uses up one of Qtd_Materials.
            ContaBTN += 1
            ' Coluna 6 wraps the row: the sixth pass lands at (5, 95) and the eleventh at (5,
            ' 190). Coluna 2 to 5 give x = 140, 275, 410 and 545, which is 135 px apart for 130
            ' px-wide buttons.
            If Coluna = 6 Then
                Y_panel_BTN = 95 * Linha
                X_panel_BTN = 5
                Linha += 1
                Coluna = 1
            End If
            Coluna += 1
            ' A String compared with Nothing is compared as an empty string, so only a non-blank
            ' name becomes a button in the panel. The Button from a blank pass is dropped.
            If Trim(ma_nome) <> Nothing Then
                With Botãomaterial

                    ' The code after "#" is read back by splitting on "#" and taking the last
                    ' element, so a "#" inside the product name does not change it.
                    .Name = "BTN_" & ma_nome & "#" & ma_codmat
                    .Text = ma_nome
                    .Size = New Size(130, 86)
                    .Location = New Point(X_panel_BTN, Y_panel_BTN)
                    .Font = New Font("Franklin Gothic", 12, FontStyle.Bold)

                End With
                Panel_Materials.Controls.Add(Botãomaterial)
                ' Assigning New Button to the WithEvents field at the top of the pass also
                ' attached the Handles-clause handlers, and those move on at the next pass. As a
                ' result, the last created button gets Click and MouseClick twice.
                AddHandler Botãomaterial.Click, AddressOf Botãomaterial_Click
                AddHandler Botãomaterial.MouseClick, AddressOf Botãomaterial_MouseClick
            End If

            If ContaBTN = Qtd_Materials Then Exit For
        Next
    End Sub

    ''' <summary>
    ''' Sets ma_nome for material ma_codmat when it is in gr_codigo (and in spg_gp_codigo unless
    ''' Qtd_subgrupo is 0) with status 'M' and ma_venda &gt; 0. Otherwise it steps ma_codmat up and
    ''' recurses. Example: start 3, codes 3 and 4 fail, 5 passes, giving ma_codmat 5 with its name.
    ''' </summary>
    Private Sub Ler_ma_nome()

        ma_nome = ""
        Dim command As MySqlCommand = connection3.CreateCommand()
        Dim Reader As MySqlDataReader = Nothing
        Dim sub_grupo_cod As String = "  AND ma_subgrupo= " & spg_gp_codigo & " "
        If Qtd_subgrupo = 0 Then sub_grupo_cod = ""
        Dim max_ma_codmat As Integer = 0
        connection3.Close()
        connection3.Open()
        command.CommandText = ""
        ' The highest qualifying code across all groups is the stop bound for the recursion. Past
        ' it, the method returns with ma_nome still empty.
        command.CommandText = "select max(ma_codmat) as max_ma_codmat   from material WHERE ma_status='M' AND ma_venda>0  "
        Try
            Reader = command.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            connection3.Close()
            Exit Sub
        End Try
        If Reader.Read Then
            If Not IsDBNull(Reader("max_ma_codmat")) Then max_ma_codmat = Reader("max_ma_codmat")
        End If
        ' Returning here skips the Close below; the next caller's Close and Open handle the
        ' still-open connection.
        If ma_codmat > max_ma_codmat Then Exit Sub
        connection3.Close()
        connection3.Open()
        command.CommandText = ""
        command.CommandText = "select *from material WHERE ma_codmat=" & ma_codmat & " AND ma_grupo=" & gr_codigo & " " & sub_grupo_cod & " AND ma_status='M' AND ma_venda>0 "
        Try
            Reader = command.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            connection3.Close()
            Exit Sub
        End Try
        If Reader.Read Then
            If Not IsDBNull(Reader("ma_nome")) Then ma_nome = Reader("ma_nome")
        End If
        If ma_nome = "" Then
            ma_codmat += 1
            Ler_ma_nome()
            connection3.Close()
        Else
            connection3.Close()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Recomputes the line total whenever the price text changes. An empty quantity becomes 0, an
    ''' empty price becomes "0,00", and quantity times price is shown; for example, quantity 2 and
    ''' price 5 show 10.
    ''' </summary>
    Private Sub Txt_precio_material_TextChanged(sender As Object, e As EventArgs) Handles Txt_Venda_material.TextChanged
        Qtd_compra_material = 0
        total_venda_material = 0
        If Txt_Qtd_material.Text = "" Then
            ' Setting this Text raises Txt_Qtd_material_TextChanged, which runs the same
            ' calculation first.
            Txt_Qtd_material.Text = 0
        ElseIf Txt_Venda_material.Text = "" Then
            ' Assigning the box's own Text raises this handler again. The nested call sees
            ' non-empty text and computes with zero.
            Txt_Venda_material.Text = "0,00"
        End If
        If Txt_Venda_material.Text <> "" Or Txt_Venda_material.Text <> "0,00" Then Txt_Venda_material.Enabled = True
        Qtd_compra_material = Txt_Qtd_material.Text
        Venda = Txt_Venda_material.Text
        total_venda_material = Qtd_compra_material * Venda
        Lbl_total_venda_material.Text = total_venda_material
    End Sub

    ''' <summary>
    ''' Empty becomes "0,00"; otherwise CDec parses the text in the current culture and "N2"
    ''' redisplays it with two decimals. For example, "5" becomes "5,00" where comma is the decimal
    ''' separator.
    ''' </summary>
    Private Sub Txt_precio_material_Leave(sender As Object, e As EventArgs) Handles Txt_Venda_material.Leave
        If Txt_Venda_material.Text = "" Then Txt_Venda_material.Text = "0,00"
        Txt_Venda_material.Text = Format(CDec(Txt_Venda_material.Text), "N2")
    End Sub

    Private Sub Txt_precio_material_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_Venda_material.KeyPress
        ' Only digits, a single comma decimal separator after the first character and control keys
        ' such as Backspace get through.
        If Char.IsDigit(e.KeyChar) Or (e.KeyChar = "," AndAlso Txt_Venda_material.SelectionStart > 0 AndAlso Not Txt_Venda_material.Text.Contains(",")) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            ' Each rejected key shows a modal message.
            MsgBox("Permite so numeros", MsgBoxStyle.Critical, "ERRO")
        End If
    End Sub

    ''' <summary>
    ''' No separator is accepted, so quantities are whole numbers.
    ''' </summary>
    Private Sub Txt_Qtd_material_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_Qtd_material.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Critical, "ERRO")
        End If
    End Sub
    ''' <summary>
    ''' Turns Enter into Tab and Escape into Shift+Tab to move focus forward or back.
    ''' SuppressKeyPress keeps the original key from reaching the control. For the WithEvents
    ''' fields, this covers only the button each field currently holds.
    ''' </summary>
    Private Sub Txt_Cartão_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt_Cartão.KeyDown, Cbo_Nome_Cliente.KeyDown, Txt_Venda_material.KeyDown, Txt_Qtd_material.KeyDown, Btn_deletar_no_pedido.KeyDown, Btn_Salvar_novo_pedido.KeyDown, BtnDesconectar.KeyDown, Botãosubgrupo.KeyDown, Botão.KeyDown, Btn_Close.KeyDown, Btn_limpa_cartao.KeyDown, BtnImprimir.KeyDown, DgvPedidosAnteriores.KeyDown, Dgvmovimento.KeyDown, Lbl_total_venda_material.KeyDown, Panel7.KeyDown, Botãomaterial.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Click sets the flag, and MouseClick, raised after Click on a mouse click, consumes and
    ''' clears it. A second MouseClick call for the same click then exits early, so the material is
    ''' processed once.
    ''' </summary>
    Private Sub Botãomaterial_Click(sender As Object, e As EventArgs) Handles Botãomaterial.Click
        BtnMatKeypress = True
    End Sub
    Private Sub Botãomaterial_MouseClick(sender As Object, e As EventArgs) Handles Botãomaterial.MouseClick
        If BtnMatKeypress = False Then Exit Sub
        MouseUp_material(sender, e)
        ' Uses the same "#" convention as subgroup buttons: the text after the last "#" is the
        ' material code.
        Dim Botãomaterial_bought() As String = Botão_Nome_material.Split("#")
        ma_codmat = Botãomaterial_bought(Botãomaterial_bought.Length - 1)
        Venda = 0
        Dim command As MySqlCommand = connection2.CreateCommand()
        Dim Reader As MySqlDataReader = Nothing
        connection2.Close()
        connection2.Open()
        command.CommandText = ""
        ' Looks the material up on connection2, not on the connection3 used while building the
        ' buttons.
        command.CommandText = "SELECT * FROM material where ma_codmat = " & ma_codmat & " AND ma_status='M'"
        Try
            Reader = command.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            BtnMatKeypress = False
            Exit Sub
        End Try
        If Reader.Read Then

            ' Price and name are taken only when ma_venda is not NULL. Otherwise Venda stays 0 and
            ' ma_nome keeps its previous value.
            If Not IsDBNull(Reader("ma_venda")) Then
                Venda = Reader("ma_venda")
                ma_nome = Reader("ma_nome")
            End If
            ' These assignments fire both TextChanged handlers. With quantity 1, the total ends
            ' equal to the price; for example, 5 shows 5.
            Txt_Venda_material.Text = Venda
            Txt_Qtd_material.Text = 1
        End If
        connection2.Close()
        'FOCUS NO CONTROLE CLICA NO BOTÃO
        FocusControl_material()
        ' Runs only after price, quantity, total and highlight are in place.
        ConfirmarMaterial()
        BtnMatKeypress = False
    End Sub
    Private Sub FocusControl_material()
        For Each ctr As Control In Panel_Materials.Controls
            If TypeOf (ctr) Is Button Then
                Dim n As String = ctr.Name
                Botãomaterial = DirectCast(ctr, Button)
                If n = Botão_Nome_material Then
                    Botãomaterial.BackColor = Color.LemonChiffon
                Else
                    Botãomaterial.BackColor = Color.WhiteSmoke
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Mirrors the price handler for the quantity box. Venda is re-read from the price text,
    ''' replacing the database value.
    ''' </summary>
    Private Sub Txt_Qtd_material_TextChanged(sender As Object, e As EventArgs) Handles Txt_Qtd_material.TextChanged
        If Txt_Qtd_material.Text = "" Then
            Txt_Qtd_material.Text = 0
        ElseIf Txt_Venda_material.Text = "" Then
            Txt_Venda_material.Text = "0,00"
        End If
        If Txt_Qtd_material.Text <> "" Or Txt_Qtd_material.Text <> "0,00" Then Txt_Qtd_material.Enabled = True
        Qtd_compra_material = Txt_Qtd_material.Text
        Venda = Txt_Venda_material.Text
        total_venda_material = Qtd_compra_material * Venda
        Lbl_total_venda_material.Text = total_venda_material
    End Sub

    ''' <summary>
    ''' Same as MouseUp_subgrupo, but for material buttons; a failed cast keeps the previous name.
    ''' </summary>
    Private Sub MouseUp_material(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Botão_Nome_material = CType(sender, Control).Name
        Catch myerror As Exception
        End Try
    End Sub
    Private Sub DoSet_material(ByVal parentCtr As Control)
        Dim ctr As Control
        For Each ctr In parentCtr.Controls
            AddHandler ctr.MouseClick, AddressOf MouseUp_material
            DoSet_material(ctr)
        Next
    End Sub
#End Region
#Region "Carregar Dgvmovimento"

    ''' <summary>
    ''' Returns at once when caixa_id is Nothing or its type's default. Otherwise it rebuilds
    ''' Dgvmovimento with six columns, of which only Cartão, Cliente and Consumido are visible, and
    ''' adds one row per card.
    ''' </summary>
    Public Sub Busca_vendas_abertas()
        If caixa_id = Nothing Then Exit Sub
        Dgvmovimento.DataSource = Nothing
        Dgvmovimento.Rows.Clear()
        Dgvmovimento.Enabled = True
        Dgvmovimento.ReadOnly = True
        Dgvmovimento.ColumnCount = 6
        Dgvmovimento.Columns(0).Name = "Cartão"
        Dgvmovimento.Columns(0).Width = 250
        Dgvmovimento.Columns(0).ReadOnly = True
        Dgvmovimento.Columns(1).Name = "Cliente"
        Dgvmovimento.Columns(1).Width = 250
        Dgvmovimento.Columns(1).ReadOnly = True
        Dgvmovimento.Columns(2).Name = "Consumido"
        Dgvmovimento.Columns(2).Width = 250
        Dgvmovimento.Columns(2).ReadOnly = True
        Dgvmovimento.Columns(3).Name = "Total Pago"
        Dgvmovimento.Columns(3).Width = 250
        Dgvmovimento.Columns(3).ReadOnly = True
        Dgvmovimento.Columns(3).Visible = False
        Dgvmovimento.Columns(4).Name = "Total divida"
        Dgvmovimento.Columns(4).Width = 250
        Dgvmovimento.Columns(4).ReadOnly = True
        Dgvmovimento.Columns(4).Visible = False
        Dgvmovimento.Columns(5).Name = "Fechamento"
        Dgvmovimento.Columns(5).Width = 250
        Dgvmovimento.Columns(5).ReadOnly = True
        Dgvmovimento.Columns(5).Visible = False

        Dim Reader As MySqlDataReader = Nothing
        Dim sql3 As String = Nothing
        Dim Qtd_Minutos As Integer = 0
        Dim dt As New DataTable
        Dim Cartão As Integer = 0
        Dim Cliente As String = ""
        Dim Total_Consumindo As Decimal = 0.0
        Dim Total_Pago As Decimal = 0.0
        Dim total_divida As Decimal = 0.0
        Dim F_ou_A As String = ""

        Dim command As MySqlCommand = connection.CreateCommand()
        connection.Close()
        connection.Open()
        ' Only checks that movimento has at least one row. With none, the grid stays empty and the
        ' method returns.
        command.CommandText = "SELECT mo_id FROM movimento limit 1;"
        Try
            Reader = command.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
        If Reader.Read Then
            If Not IsDBNull(Reader("mo_id")) Then Qtd_Minutos = CStr(Reader("mo_id"))
        Else
            Exit Sub
        End If
        connection.Close()
        connection.Open()
        command.CommandText = ""
        ' Groups by mo_cartao for this caixa_id and mo_numero_garcom and sums quantity times value
        ' of lines matching a status 'M' material. The subquery adds mo_pago over lines with
        ' mo_codmat = 0 for the client's CPF across the whole caixa_id, not just this card.
        ' Cliente reads "cl_apelido - cl_nome" when a nickname is set.
        command.CommandText = "SELECT mo_cartao as Cartão,if((cl_apelido <> ''),concat (cl_apelido,' - ',cl_nome) ,cl_nome) as Cliente, cast(sum(mo_quantidade * mo_valor) as DECIMAL(10,2)) as 'Total consumindo', (select cast(sum(mo_pago) as DECIMAL(10,2))FROM(movimento) where mo_cx_id = " & caixa_id & " And mo_codmat = 0 And mo_ma_status = 'M' and mo_cpf = cl_cpf) as 'Total Pago', mo_status As A_F FROM(movimento, material, cliente) where mo_cx_id = " & caixa_id & " And mo_codmat = ma_codmat And ma_status = 'M' and mo_ma_status = 'M' and mo_cpf = cl_cpf and mo_numero_garcom = " & mo_numero_garcom & " group by mo_cartao  order by mo_status,mo_cartao,mo_id"


        Try
            Reader = command.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        Dim Existe_Mesa_Fila As Integer = 0
        Dim total_consumindo_total As Decimal = 0
        ' The loop ends only when Read returns False.
        Do While Existe_Mesa_Fila = 0
            If Reader.Read Then
                ' A NULL Cartão, Cliente or consumed total keeps the previous row's value, while a
                ' NULL paid total falls back to 0.
                If Not IsDBNull(Reader("Cartão")) Then Cartão = Reader("Cartão")
                If Not IsDBNull(Reader("Cliente")) Then Cliente = Reader("Cliente")
                If Not IsDBNull(Reader("Total consumindo")) Then Total_Consumindo = Reader("Total consumindo")
                If Not IsDBNull(Reader("Total Pago")) Then Total_Pago = Reader("Total Pago") Else Total_Pago = 0
                ' Debt is consumed minus paid; for example, 50 minus 20 gives 30. It goes negative
                ' when more was paid.
                total_divida = Total_Consumindo - Total_Pago
                If Not IsDBNull(Reader("A_F")) Then F_ou_A = Reader("A_F")
                ' Status "A" shows as "NÃO"; any other value, including NULL on the first row,
                ' shows as "SIM".
                If F_ou_A = "A" Then F_ou_A = "NÃO" Else F_ou_A = "SIM"
                Dgvmovimento.Rows.Add(Cartão, Cliente, Total_Consumindo, Total_Pago, total_divida, F_ou_A)

            Else
                Exit Do
            End If

        Loop

        connection.Close()
        QtdMoviemento()
    End Sub
    ''' <summary>
    ''' Shows the grid's row count in LblQtdRegistro.
    ''' </summary>
    Private Sub QtdMoviemento()
        LblQtdRegistro.Text = Dgvmovimento.RowCount
    End Sub

#End Region
End Class
