' Manages the tournament grid and the cashier fields on this form. When a grid cell edit ends,
' CellEndEdit checks the edit: a table and seat must be free, and a player with a placement gets
' no chips. It then calls Colocacao, which deletes and re-inserts the player's fichas_torneio row,
' takes the prize from premiacao and replaces the matching manual relatorio_caixa entry. Colocacao
' reuses one MySqlCommand, so the @torneio, @cpf and @usuario parameters stay bound for every
' later statement, and the shared connection is closed and reopened between statements. The
' association routines prompt to associate or disassociate the client for the cash date, and the
' cont array remembers cards whose association was declined.
Imports MySql.Data.MySqlClient

Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

#Region "Variaveis"

    ''' <summary>
    ''' Reads the current grid row into locals; a DBNull cell leaves its local at 0 or Nothing, and
    ''' the later statements use those defaults.
    ''' </summary>
    Public Sub Colocacao()

        Timers_false()

        ' Setting atualisar_as makes Deseja_asso_si skip its prompt, and makes the next
        ' Chk_estado_Click reset the flag and exit.
        atualisar_as = 1
        Timer3.Enabled = False
        Dim cmd As MySqlCommand = connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing

        ' Closing first lets Open succeed even if an earlier routine left the shared connection
        ' open, because ADO.NET throws when Open is called on an open connection.
        connection.Close()
        connection.Open()

        Dim linha As Integer
        Dim coluna As Integer

        Dim cartao As Integer
        Dim torneio As String = Nothing
        Dim ficha As Integer
        Dim mesa As Integer
        Dim colocacaoJog As Integer
        Dim posicao As Integer
        Dim premio As Integer

        ' The column saved here picks the optional steps below: column 4 offers to free the table
        ' and seat, and column 8 offers the prize receipt.
        linha = Dgvtorneios.CurrentCell.RowIndex()
        coluna = Dgvtorneios.CurrentCell.ColumnIndex()

        If Not IsDBNull(Dgvtorneios.Rows(linha).Cells("Cartao").Value) Then
            cartao = CInt(CStr(Dgvtorneios.Rows(linha).Cells("Cartao").Value))
        End If
        If Not IsDBNull(Dgvtorneios.Rows(linha).Cells("Torneio").Value) Then
            torneio = CStr(Dgvtorneios.Rows(linha).Cells("Torneio").Value)
        End If
        If Not IsDBNull(Dgvtorneios.Rows(linha).Cells("Fichas").Value) Then
            ficha = CInt(CStr(Dgvtorneios.Rows(linha).Cells("Fichas").Value))
        End If
        If Not IsDBNull(Dgvtorneios.Rows(linha).Cells("Mesa").Value) Then
            mesa = CInt(CStr(Dgvtorneios.Rows(linha).Cells("Mesa").Value))
        End If
        If Not IsDBNull(Dgvtorneios.Rows(linha).Cells("Colocação").Value) Then
            colocacaoJog = CInt(CStr(Dgvtorneios.Rows(linha).Cells("Colocação").Value))
        End If
        If Not IsDBNull(Dgvtorneios.Rows(linha).Cells("Posição").Value) Then
            posicao = CInt(CStr(Dgvtorneios.Rows(linha).Cells("Posição").Value))
        End If
        If Not IsDBNull(Dgvtorneios.Rows(linha).Cells("Prêmio").Value) Then
            premio = CInt(CStr(Dgvtorneios.Rows(linha).Cells("Prêmio").Value))
        End If

        ' "c2" shows the prize column as currency with two decimals.
        Dgvtorneios.Columns("Prêmio").DefaultCellStyle.Format = "c2"
        'excluir

        If torneio = Nothing Or cartao = 0 Or torneio = "0" Or cartao = "0" Then

            ' With no tournament or card, nothing is deleted or written.
            Exit Sub
        End If

        ' Added once and never cleared, so every later statement on cmd can use @torneio,
        ' including the premiacao lookup and the relatorio_caixa delete and insert.
        cmd.Parameters.AddWithValue("@torneio", torneio)
        ' The player's row is deleted here and inserted again further down, so saving the same row
        ' twice replaces it instead of adding a second row.
        cmd.CommandText = "delete from fichas_torneio where ft_torneio_id = @torneio and ft_cartao = " & cartao
        Try
            ' The reader is never read; closing the connection just below lets the next command
            ' run.
            reader = cmd.ExecuteReader


        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.Message)
            Exit Sub
        End Try

        connection.Close()


        'PESQUISAR COTROLE
        connection.Open()
        ' Finds the card within the current cash session so the CPF stored with it can go into the
        ' tournament and cash-report rows.
        cmd.CommandText = "SELECT * FROM cartao where ca_numero = " & cartao & " and ca_cx_id = " & caixa_id & ";"

        Try
            reader = cmd.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        ' Reset so a CPF from an earlier call cannot carry over to this card.
        cpf = Nothing
        Try
            ' Any error while reading is swallowed, and cpf stays Nothing.
            If reader.Read Then

                If Not IsDBNull(reader("ca_cpf")) Then

                    ' When no card row matches, cpf stays empty for this card.
                    cpf = reader("ca_cpf")
                End If

            End If
        Catch ex As Exception

        End Try

        connection.Close()
        connection.Open()
        cmd.CommandText = ""

        ' A premiacao row for this tournament and placement replaces the prize typed in the grid.
        ' Example: pre_valor 150.75 goes through CDbl and CInt to 151, which is written both to
        ' the cell and to the insert. With no row, the typed prize is kept.
        cmd.CommandText = "SELECT * FROM premiacao WHERE pre_torneio_id=@torneio AND pre_colocacao=" & colocacaoJog & ""
        Try
            reader = cmd.ExecuteReader
        Catch myerror As Exception
            MessageBox.Show(myerror.Message, "Ficha Alta", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End Try
        Dim valor As Decimal = 0
        If reader.Read Then

            If Not IsDBNull(reader("pre_valor")) Then
                premio = CInt(CDbl(reader("pre_valor")))
                Me.Dgvtorneios.Rows(linha).Cells("Prêmio").Value = premio
            End If
        End If
        connection.Close()

        ' Only for column 4, and only when both table and seat are set. Answering Yes zeroes the
        ' local values, so the insert stores no seat, while the grid cells keep what they show.
        If coluna = 4 Then 'mesa e  posicaoo

            If mesa > 0 And posicao > 0 Then

                Dim mess1 = "Deseja liberar a mesa e posição para sorteio de novo jogador?"
                Dim that As String = 36

                Dim responsemes As Short

                responsemes = MsgBox(mess1, that)

                ' Any reply other than vbYes keeps the table and seat.
                If responsemes = vbYes Then

                    mesa = 0
                    posicao = 0

                End If
            End If
        End If

        connection.Open()
        cmd.CommandText = Nothing
        ' When no CPF was found, an empty string is bound. The relatorio_caixa delete and insert
        ' below match on the same @cpf.
        cmd.Parameters.AddWithValue("@cpf", If(cpf, ""))
        ' Values go into the columns in the order listed, with the cash id taken from
        ' FrmMenuPrincipal.caixa_id.
        cmd.CommandText = "INSERT INTO fichas_torneio (ft_torneio_id,ft_cartao,ft_qtdfichas,ft_colocacao,ft_valor,ft_cpf,ft_posicao, ft_premio,ft_cx_id) VALUES(@torneio," & cartao & "," & ficha & "," & mesa & "," & colocacaoJog & ",@cpf," & posicao & " ," & premio & " ," & FrmMenuPrincipal.caixa_id & ");"

        Try
            Try


                reader = cmd.ExecuteReader
            Catch myerror As MySqlException
                MsgBox("Error: " & myerror.Message)
                Exit Sub
            End Try
        Finally
        End Try
        connection.Close()


        ' A prize receipt is offered only when the prize column was edited, the prize is positive
        ' and FrmMenuPrincipal.e_imprimir is 1.
        If coluna = 8 Then 'vERIFICA 

            If premio > 0 Then 'verifica se a pessoa colocou um valor maior que zero
                If FrmMenuPrincipal.e_imprimir = 1 Then
                    'imprime talao
                    Dim mess1 = "Deseja imprimir o recibo de pagamento relativo a premiação deste jogador?"
                    Dim that As String = 36
                    Dim responsep As Short
                    responsep = MsgBox(mess1, that)

                    If responsep = vbNo Then
                        connection2.Close()
                    Else
                        ' The row index is stored in the form-level linha_fichas before printing
                        ' starts.
                        linha_fichas = linha

                        PrintDocumentPremio.Print()

                    End If

                End If

            End If

        End If

        Dim name_exist As String
        ' Builds the cash-report description. Example: placement 2 gives "Premio 2º", and a
        ' placement of 0 or less gives just "Premio".
        name_exist = "Premio " + CStr(colocacaoJog) + "º"


        If colocacaoJog <= 0 Then

            name_exist = "Premio"

        End If


        Dim total_pre_pg As Decimal = 0
        'Inserir relatorio de caixa para registrar os pagamentos das premiações e remover os que existam
        connection.Close()
        connection.Open()
        ' Concatenating with "" binds an empty string when USUARIO is Nothing.
        cmd.Parameters.AddWithValue("@usuario", "" & USUARIO)
        ' Removes this user's earlier manual tournament entry for the same cash, tournament, CPF
        ' and card. It runs even when the prize is 0, so clearing a prize also removes its entry.
        cmd.CommandText = "DELETE from relatorio_caixa where rc_cx_id = " & FrmMenuPrincipal.caixa_id & "  And rc_ma_status='T' AND rc_tr_id=@torneio AND  rc_cpf=@cpf AND rc_cartao=" & cartao & " AND rc_usuario =@usuario AND rc_manual=1 "

        Try
            reader = cmd.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        connection.Close()

        'valor do premio 
        If premio <> 0 Then
            connection.Open()

            cmd.CommandText = Nothing
            ' The prize is stored as a negative amount. Example: a prize of 151 becomes rc_valor
            ' -151.
            cmd.CommandText = "INSERT INTO relatorio_caixa (rc_cx_id,rc_ma_status,rc_descricao,rc_valor,rc_cpf,rc_tr_id,rc_cartao,rc_usuario,rc_manual) VALUES(" & FrmMenuPrincipal.caixa_id & ",'T','" & name_exist & "'," & (0 - premio) & ",@cpf,@torneio," & cartao & ",@usuario,1)"

            Try
                reader = cmd.ExecuteReader
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try
            connection.Close()
        End If

        connection.Close()
    End Sub

    ''' <summary>
    ''' Main entry after a grid edit: it checks the edit, saves through Colocacao, fills null cells
    ''' with "0", optionally prints, and only at the end turns Timer3 back on.
    ''' </summary>
    Private Sub DataGridView6_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles Dgvtorneios.CellEndEdit

        Timers_false()

        atualisar_as = 1
        Timer3.Enabled = False

        ' Sem_repeticao runs with sem_repeticao_EndEdit set. When it leaves repeticao_int at 1,
        ' the flag is consumed and nothing is saved; Timer3 stays disabled.
        sem_repeticao_EndEdit = 1

        Sem_repeticao()

        If repeticao_int = 1 Then
            repeticao_int = 0
        Else
            ' Cleared before VerificarDisposicaoMesaePisicao so values from an earlier check
            ' cannot affect this one.
            CartaoPosicao = 0
            CartaoParaSortear = Nothing
            MesaJog = 0
            PosicaoJog = 0
            CartaoParaSortear = Nothing
            ' coluna_fichas is reassigned only after Colocacao below, so here it still holds the
            ' value it had before this edit.
            If coluna_fichas = 6 Or coluna_fichas = 7 Then 'mesa e  posicao
                If Not IsDBNull(Dgvtorneios.Rows(Dgvtorneios.CurrentCell.RowIndex).Cells("Mesa").Value) Then

                    MesaJog = Dgvtorneios.Rows(Dgvtorneios.CurrentCell.RowIndex).Cells("Mesa").Value
                End If
                ' A seat value that cannot convert is ignored, and PosicaoJog stays 0.
                Try
                    If Not IsDBNull(Dgvtorneios.Rows(Dgvtorneios.CurrentCell.RowIndex).Cells("Posição").Value) Then
                        PosicaoJog = Dgvtorneios.Rows(Dgvtorneios.CurrentCell.RowIndex).Cells("Posição").Value
                    End If
                Catch ex As Exception

                End Try

                If Not IsDBNull(Dgvtorneios.Rows(Dgvtorneios.CurrentCell.RowIndex).Cells("Cartao").Value) Then

                    CartaoParaSortear = Dgvtorneios.Rows(Dgvtorneios.CurrentCell.RowIndex).Cells("Cartao").Value
                End If

                VerificarDisposicaoMesaePisicao()

                ' If the seat is reported as taken by another card, table and seat are set to "0"
                ' before saving. The card already in that seat keeps it.
                If PosicaoDisponivel >= 1 Then
                    If CartaoPosicao <> CartaoParaSortear Then
                        MessageBox.Show("Indisponivél", "Ficha Alta", MessageBoxButtons.OK, MessageBoxIcon.Hand)

                        Dgvtorneios.Rows(Dgvtorneios.CurrentCell.RowIndex).Cells("Mesa").Value = "0"
                        Dgvtorneios.Rows(Dgvtorneios.CurrentCell.RowIndex).Cells("Posição").Value = "0"

                    End If
                End If
            End If

            If coluna_fichas = 5 Then

                ' A player who already has a placement cannot receive chips: the Fichas cell is
                ' reset to "0" and the handler exits before anything is saved.
                If Dgvtorneios.Rows(linha_fichas).Cells("Colocação").Value > 0 Then

                    MessageBox.Show("Jogador eliminado", "Ficha Alta", MessageBoxButtons.OK, MessageBoxIcon.Hand)

                    Dgvtorneios.Rows(Dgvtorneios.CurrentCell.RowIndex).Cells("Fichas").Value = "0"
                    Exit Sub
                End If
            End If

            ' The column and row are recorded only after the save; the checks below and the next
            ' edit use these values.
            Colocacao()
            coluna_fichas = Dgvtorneios.CurrentCell.ColumnIndex()
            linha_fichas = Dgvtorneios.CurrentCell.RowIndex()

            FrmMenuPrincipal.Nome_empresa_sub()

            ' After the save, a null cell in the edited column becomes "0" and the handler exits
            ' early, skipping printing and leaving Timer3 off.
            If coluna_fichas = 4 Then

                If IsDBNull(Dgvtorneios.Rows(linha_fichas).Cells("Colocação").Value) Then

                    Dgvtorneios.Rows(linha_fichas).Cells("Colocação").Value = "0"
                    Exit Sub

                End If
            End If
            If coluna_fichas = 5 Then

                If IsDBNull(Dgvtorneios.Rows(linha_fichas).Cells("Fichas").Value) Then

                    Dgvtorneios.Rows(linha_fichas).Cells("Fichas").Value = "0"
                    Exit Sub

                End If
            End If
            If coluna_fichas = 8 Then 'premio

                If IsDBNull(Dgvtorneios.Rows(linha_fichas).Cells("Prêmio").Value) Then

                    Dgvtorneios.Rows(linha_fichas).Cells("Prêmio").Value = "0"
                    Exit Sub

                End If
            End If

            ' Mesa is defaulted only when automatic drawing is off (tr_sorteio_automatico 0).
            If tr_sorteio_automatico = 0 Then 'tr_sorteio_automatico 0 nao faz sorteio automatico 1 faz sorteio automatico
                If coluna_fichas = 6 Then 'mesa

                    If IsDBNull(Dgvtorneios.Rows(linha_fichas).Cells("Mesa").Value) Then

                        Dgvtorneios.Rows(linha_fichas).Cells("Mesa").Value = "0"
                        Exit Sub

                    End If
                End If

            End If


            If coluna_fichas = 5 Then
                ' A chip receipt needs the classification-receipt setting, more than zero chips,
                ' printing enabled and a Yes reply.
                If FrmAccessoSist.e_imprimir_comprovanteclassifica = 1 Then


                    If Dgvtorneios.Rows(linha_fichas).Cells("Fichas").Value > 0 Then

                        If FrmMenuPrincipal.e_imprimir = 1 Then
                            'imprime talao
                            Dim mess1 = "Deseja imprimir comprovante de classificação com a quantidade de fichas deste jogador?"
                            Dim that As String = 36

                            Dim responsep As Short

                            responsep = MsgBox(mess1, that)

                            If responsep = vbNo Then

                                connection2.Close()
                                ' Returning here skips Format_Rows_5 and leaves Timer3 disabled.
                                Return
                            Else

                                PrintDocumentFichas.Print()

                            End If

                        End If

                    End If
                    Format_Rows_5()
                End If

            End If


            ' Reached only on the full path; every early exit above leaves Timer3 off.
            Timer3.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Without a selected card payment (cartao_id_pg 0), only Troco_5 runs. Otherwise this handler
    ''' computes the change and the amount charged on the card.
    ''' </summary>
    Private Sub Fr_dinheiro_5_TextChanged(sender As Object, e As EventArgs) Handles fr_dinheiro_5.TextChanged

        If cartao_id_pg = 0 Then
            Troco_5()
            Exit Sub
        Else

            Dim valor_fr_dinheiro_5 As Decimal = 0
            ' An empty total is shown as "0" before it is copied into fr_tot_ger.
            If Trim(Me.fr_tot_ger_5.Text) = Nothing Then

                Me.fr_tot_ger_5.Text = "0"

            End If

            fr_tot_ger = Me.fr_tot_ger_5.Text

            If Trim(Me.fr_dinheiro_5.Text) = Nothing Then

                valor_fr_dinheiro_5 = 0

            Else

                Try
                    ' The text is converted implicitly; text that cannot convert counts as 0.
                    valor_fr_dinheiro_5 = fr_dinheiro_5.Text
                Catch ex As Exception
                    valor_fr_dinheiro_5 = 0
                End Try

            End If

            ' Example: fr_tot_pag 100 and 120 typed shows -20.
            Me.fr_troco_5.Text = fr_tot_pag - valor_fr_dinheiro_5

            ' Payment types 2 and 5 add the PercenCartao percentage. Example: 100 at 3.5 gives
            ' 103.50; any other type shows 100.00.
            If tipo_pag = 2 Or tipo_pag = 5 Then 'cartão credito ou Debito
                Me.TxtValorCartaoCobrado.Text = Format(Convert.ToDouble(valor_fr_dinheiro_5) + Convert.ToDouble(valor_fr_dinheiro_5 * (PercenCartao / 100)), "N2")
            Else
                Me.TxtValorCartaoCobrado.Text = Format(Convert.ToDouble(valor_fr_dinheiro_5), "N2")

            End If

        End If
    End Sub

    ''' <summary>
    ''' Shared by fr_dinheiro_5 and TxtAcSDin. Digits, the comma used as decimal separator, and
    ''' control keys such as Backspace pass; any other key is blocked and a message is shown.
    ''' </summary>
    Private Sub Fr_dinheiro_5_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles fr_dinheiro_5.KeyPress, TxtAcSDin.KeyPress

        'apenas números e o carácter de retroceso
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "," Then
            e.Handled = False
        ElseIf (Char.IsControl(e.KeyChar) = True) Then
            e.Handled = False

        Else
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Information, "ERRO")

        End If

    End Sub

    ''' <summary>
    ''' Runs only when the company's e_usar_associado is non-zero, then offers to associate the
    ''' client on the cashier screen for the cash date.
    ''' </summary>
    Public Sub Deseja_asso_si()
        Dim cmd As MySqlCommand = connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        cmd.CommandText = "SELECT * FROM empresas WHERE codigo=" & FrmMenuPrincipal.codigo_empresa & ""

        Try
            reader = cmd.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        Dim usar_associado As Integer = 0

        If reader.Read Then

            If Not IsDBNull(reader("e_usar_associado")) Then
                usar_associado = CInt(CDbl(reader("e_usar_associado")))
            End If
        End If

        connection.Close()

        If usar_associado = 0 Then

            Exit Sub
        End If

        Dim con As Integer = 0

        Dim num_max_car As Integer

        ' Scans cont for the current card. A match means the prompt was already declined, so it
        ' exits; a 0 entry marks the end of the used slots.
        num_max_car = cont.LongCount

        While con < num_max_car

            If cont(con) = Me.Fr_cartao_cliente_5.Text Then
                Exit Sub
            End If
            If cont(con) = 0 Then
                Exit While
            End If
            con = con + 1

        End While

        SocioNoDia = False

        ' Skipped while deletar_as or atualisar_as is set, so a save from Colocacao does not
        ' trigger the prompt.
        If deletar_as = 1 Or atualisar_as = 1 Then
        Else

            If estado_cliente_associado = 0 Then

                ' If the client already bought entry, the flag is cleared and no prompt is shown.
                VerificaSeFizEntradaJa()

                If CompraEntradaJa = True Then

                    CompraEntradaJa = False

                    Exit Sub

                End If


                ' MaxDatara_valor_assoc sets cl_associado_valor, which becomes the default in the
                ' input box.
                MaxDatara_valor_assoc()

                Alteracao = cl_associado_valor

                Dim mensagem As String

                mensagem = Nothing

                If cl_associado_valor > 0 Then

                    mensagem = "Último valor inserido foi de R$ " & cl_associado_valor & ". Se quer colocar um novo valor,Favor digitar-lo no campo seguiente:"

                End If

                Alteracao = InputBox("Deseja associar o cliente : " & Nome_cliente & " na data do caixa  " & FrmMenuPrincipal.cx_data & " ? Se deseja associar, verifique ou edite o valor abaixo e confirme. Caso contrário, cancele a operação.", , Alteracao, 200, 200)

                ' An empty reply, which includes Cancel, counts as declining. Numeric text is
                ' converted to Decimal, and non-numeric text also counts as declining.
                If Trim(Alteracao) <> Nothing AndAlso IsNumeric(Alteracao) Then

                    cl_associado_valor = Alteracao

                    ' Order used on acceptance: Re_associado, then Estado_associado_do_cliente,
                    ' then CadastrarRelatorioAss to add the cash-report record.
                    Re_associado()


                    Estado_associado_do_cliente()

                    'adiciona registro a tabela relatorio de caixa

                    CadastrarRelatorioAss()
                    Me.Chk_Gratuito.Checked = False
                    SocioNoDia = True
                    Exit Sub
                Else

                    ' On decline, the checkbox is set back to the client's current state.
                    If estado_cliente_associado = 1 Then

                        Me.Chk_estado.Checked = True

                    Else
                        Me.Chk_estado.Checked = False

                    End If
                    ' Remembering the card in cont stops later calls from asking again for the
                    ' same card; contador advances once per decline.
                    cont(contador) = Me.Fr_cartao_cliente_5.Text
                    contador = contador + 1

                    Chk_Gratuito.Checked = False
                    Exit Sub

                End If


            End If

        End If



    End Sub

    ''' <summary>
    ''' A click toggles association. An unassociated client gets the value prompt; an associated
    ''' client gets a Yes/No to disassociate.
    ''' </summary>
    Private Sub Chk_estado_Click(sender As Object, e As EventArgs) Handles Chk_estado.Click


        'Nenhum numero cartao consta na tela 
        If Trim(Me.Fr_cartao_cliente_5.Text) = Nothing Then

            Exit Sub
        End If

        ' The flag is consumed: one click after a grid save is ignored and the flag is reset to 0.
        If deletar_as = 1 Or atualisar_as = 1 Then
            atualisar_as = 0
            Exit Sub
        End If

        ' Once declined, the code continues to the check below, which does nothing while the state
        ' is still 0.
        If estado_cliente_associado = 0 Then
            MaxDatara_valor_assoc()
            Alteracao = cl_associado_valor

            Dim mensagem As String


            mensagem = ""

            Alteracao = InputBox("Deseja associar o cliente : " & Nome_cliente & " na data do caixa  " & FrmMenuPrincipal.cx_data & "? Se deseja associar, verifique ou edite o valor abaixo e confirme. Caso contrário, cancele a operação.", , Alteracao, 200, 200)
            If Trim(Alteracao) <> Nothing AndAlso IsNumeric(Alteracao) Then
                cl_associado_valor = Alteracao
                Re_associado()
                Estado_associado_do_cliente()

                'adiciona registro a tabela relatorio de caixa
                CadastrarRelatorioAss()
                Exit Sub
            Else
                If estado_cliente_associado = 1 Then
                    Me.Chk_estado.Checked = True

                Else
                    Me.Chk_estado.Checked = False

                End If
            End If
        End If
        If estado_cliente_associado = 1 Then
            Dim mess As String
            mess = "Deseja desassociar o cliente : " & Nome_cliente & " na data de hoje " & FrmMenuPrincipal.cx_data & "?"

            Dim that As String = 20

            Dim responsep As Short

            responsep = MsgBox(mess, that)

            If responsep = vbYes Then
                'Sim desassocia
                cl_associado_valor = 0

                ' Disassociation first sets cl_associado_valor to 0, then De_associado runs and
                ' the state is refreshed.
                De_associado()

                Estado_associado_do_cliente()

                Exit Sub
            Else
                ' On No, the checkbox is set back to the current association state.
                If estado_cliente_associado = 1 Then
                    Me.Chk_estado.Checked = True
                Else
                    Me.Chk_estado.Checked = False
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shared by Fr_cartao_cliente_5 and TxtAcSFich. Unlike the cash field, only digits and control
    ''' keys pass, so no comma is allowed.
    ''' </summary>
    Private Sub Fr_cartao_cliente_5_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Fr_cartao_cliente_5.KeyPress, TxtAcSFich.KeyPress

        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf (Char.IsControl(e.KeyChar) = True) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Critical, "ERROR")
        End If
    End Sub


#End Region
End Class
