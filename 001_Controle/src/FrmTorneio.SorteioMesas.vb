' Assigns a table (ft_colocacao) and seat (ft_posicao) to a tournament entry in fichas_torneio,
' and prints the player list for the tournament. There are two ways to pick a place. In the random
' path, BuscarRepeticao keeps re-drawing MesaJog and PosicaoJog until the seat is free. In the
' sequential path, SubAtualMesa reads the last table used from ultimo_sorteio, VerificarMesali and
' UltimoPosicao skip full tables, and GravarUltimMesaPosicao stores the table used. All methods
' share form fields such as codmat, MesaJog, PosicaoJog, AtualMesa and the tr_* table bounds.
' VerificarEliminacoaJogador must run before GravarPosicaoeMesaSorteada, because the write reads
' the NaoEliminado flag that the check sets.
Imports MySql.Data.MySqlClient

Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    '********************************************************************************************************************************
    '*************************************    Para sortear Cartão e Mesas    ********************************************************
    '********************************************************************************************************************************
    '********************************************************************************************************************************
    '*********************************    Fim Para sortear Cartão e Mesas    ********************************************************
    '********************************************************************************************************************************
    '* Buscar se o Jogador já está inscrito na mesa com o  *
    '* número sorteado da mesa e posição com o banco de    *
    '* dados                                               *
    Private Sub BuscarRepeticao()
        ' Checks whether the seat in MesaJog/PosicaoJog is already held in tournament codmat, and
        ' re-draws until it finds one that is not. The method uses its own connection3, so it does
        ' not disturb readers on connection.
        Dim cmd As MySqlCommand = connection3.CreateCommand
        Dim dr As MySqlDataReader = Nothing
        connection3.Close()
        connection3.Open()
        cmd.CommandText = ("Select * FROM fichas_torneio WHERE ft_torneio_id=" & codmat & " And ft_colocacao=" & MesaJog & " And ft_posicao=" & PosicaoJog) & ""

        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            ' If the lookup fails, the current MesaJog/PosicaoJog are kept as they are and the
            ' draw is taken as free.
            Exit Sub
        End Try
        Dim StrCpf As String
        StrCpf = Nothing
        If dr.Read() Then
            If Not IsDBNull(dr("ft_cpf")) Then
                StrCpf = dr("ft_cpf")
            End If
        End If
        cmd.Dispose()
        dr.Dispose()
        connection3.Close()

        ' VB compares a String with Nothing as an empty string, so a row whose ft_cpf is empty
        ' counts as a free seat, the same as no row at all.
        If StrCpf <> Nothing Then
            '*        Sortear número novamente, pois jogador do número sorteado já está jogando no torneio.       *
            MesaJog = geradorSorteio.Next(1, QtdMesaDisponivelParaSortear)
            PosicaoJog = geradorSorteio.Next(Sorteio_Apartir_Posicao, QtdJogadoPorMesa) 'Nesta parte seria próxima mesa depois da primeira
            '* Chamar novamente subrotina para sortear número novo *'
            BuscarRepeticao()
        End If
    End Sub
    '* Gravar dados sorteados no banco de dados         *
    '* Mesa Sorteada em MesaJog.ToString                *
    '* Posiçao Sorteada em PosicaoJog.ToString          *
    '****************************************************
    Public Sub GravarPosicaoeMesaSorteada()
        ' Writes the drawn MesaJog/PosicaoJog for card CartaoParaSortear. It first reads the
        ' card's existing row to keep its chip count, then updates that row or inserts a new one.
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim dr As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        '* Encontrei o ft_qtdficha, ft_colocacao, ft_valor do Jogador da mesa *'
        If CartaoParaSortear = Nothing Then Exit Sub
        ' The same cmd object is reused for the later UPDATE/INSERT, so @cartao set here is still
        ' bound when the write runs.
        cmd.Parameters.AddWithValue("@cartao", CartaoParaSortear)
        cmd.CommandText = ("Select * FROM fichas_torneio where ft_torneio_id = " & codmat & " And ft_cartao = @cartao") & ""
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            Exit Sub
        End Try

        Dim Qtdficha As Integer = 0
        Dim ValoColoca As Integer = 0
        ' Entrar becomes 1 when either ft_qtdfichas or ft_valor is non-null, which means the card
        ' already has a row. A card with no row, or with both columns null, gets an INSERT with
        ' ft_qtdfichas 0.
        Dim Entrar As Integer = 0


        Try
            If dr.Read() Then
                If Not IsDBNull(dr("ft_qtdfichas")) Then Qtdficha = dr("ft_qtdfichas") : Entrar = 1
                If Not IsDBNull(dr("ft_valor")) Then ValoColoca = dr("ft_valor") : Entrar = 1
            End If
        Catch ex As Exception

        End Try

        connection.Close()
        '* Caso o Jogador do Cartão esteja eliminado, nesta parte há um zeramento na coluna ft_valor, anulando a eliminação *'
        If NaoEliminado = False Then ValoColoca = 0

        ' NaoEliminado comes from VerificarEliminacoaJogador and stays False for a missing row, a
        ' null ft_valor or ft_valor > 0. In those cases ft_valor is written as 0, so a card with
        ' placement 3 returns with ft_valor 0.
        If Entrar = 1 Then
            strSQL = "UPDATE fichas_torneio SET " &
                " ft_qtdfichas=" & Qtdficha &
                " ,ft_colocacao=" & MesaJog &
                " ,ft_valor=" & ValoColoca &
                " ,ft_posicao=" & PosicaoJog &
                "  WHERE ft_torneio_id=" & codmat &
                "  AND ft_cartao=@cartao" &
                " AND ft_cpf=@cpf;"
        Else
            strSQL = "INSERT INTO fichas_torneio " &
                    "(ft_torneio_id,ft_cartao,ft_qtdfichas,ft_colocacao,ft_valor,ft_cpf,ft_posicao) VALUES (" _
                    & codmat & ",@cartao," _
                    & Qtdficha & "," _
                    & MesaJog & "," _
                    & ValoColoca & ",@cpf," _
                    & PosicaoJog & ");"
        End If
        ' Only @cpf is added here. Both the UPDATE (which also filters on ft_cpf) and the INSERT
        ' use it together with the @cartao already bound.
        cmd.Parameters.AddWithValue("@cpf", CpfParaSortear)
        connection.Open()
        cmd.CommandText = strSQL
        dr = cmd.ExecuteReader()
        connection.Close()
    End Sub
    '********************************************************************************************************************************
    '********************************************************************************************************************************
    '* Trazer sorteio já feito para uma matriz, sendo a mesa e posição do sorteio separados por vírgula, Ex: (8,1)     *
    Private Sub BotarSorteioJa_para_sorteio()
        ' Loads every seat already assigned in tournament codmat into sorteio as "mesa,posicao"
        ' strings, for example "8,1". It also counts them in JogJaSortNoTorneio, which the
        ' re-entry checks compare against full capacity.
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim dr As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()

        '* trazer os dados já sorteado do torneio *'
        cmd.CommandText = "SELECT CONCAT(ft_colocacao,',',ft_posicao) AS Sorteio" & _
                        " FROM fichas_torneio WHERE ft_colocacao >0 AND ft_posicao >0" & _
                        " AND ft_torneio_id=" & codmat

        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try
        '* Limpando o array para jogar o sorteio *'
        Array.Clear(sorteio, 0, 10000)
        Dim cont As Integer = 0
        JogJaSortNoTorneio = 0
        Do While dr.Read() = True
            ' cont advances for every row while JogJaSortNoTorneio counts only non-null values.
            ' The filter on ft_colocacao > 0 and ft_posicao > 0 means CONCAT never gets a null, so
            ' here both counts match.
            If Not IsDBNull(dr("Sorteio")) Then sorteio(cont) = dr("Sorteio") : JogJaSortNoTorneio += 1
            cont += 1
        Loop
        connection.Close()

    End Sub
    Private Sub SubSorteio_Apartir_Mesa()
        ' Sets Sorteio_Apartir_Mesa to the first table from tr_mesa_de to tr_mesa_ate that still
        ' has room. If none has room, it keeps tr_mesa_de.
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim dr As MySqlDataReader = Nothing

        '* Caso for reentrada *'   '* JogJaSortNoTorneio  -> Número de jogadores já sorteados *'
        Sorteio_Apartir_Mesa = tr_mesa_de       '* Valor para iniciar sorteio da mesa *'
        If CbxTipoCompra.Text = "Reentrada" Then
            ' Re-entry reuses the previous table only when every seat is taken. For example, 9
            ' seats (tr_mesas_com) and 5 tables (tr_qtd_mesas) give 45 seats. If MesaJog_ant is 0,
            ' the per-table scan below runs instead.
            If JogJaSortNoTorneio = (tr_mesas_com * tr_qtd_mesas) Then
                If MesaJog_ant > 0 Then Sorteio_Apartir_Mesa = MesaJog_ant : Exit Sub
            End If
        End If

        '******************************************************************************************************
        '****************************** Qtd. de número sorteado por mesa fichas_torneio ***********************
        For cont2 As Integer = tr_mesa_de To tr_mesa_ate
            connection.Close()
            connection.Open()
            '* Fazer contagem de jogadores de cada mesa sorteada *'
            cmd.CommandText = "SELECT ft_colocacao,COUNT(ft_colocacao) as Qtd_Jog FROM fichas_torneio" & _
                               " WHERE ft_torneio_id=" & codmat & _
                               " AND ft_colocacao=" & cont2 & _
                               " ORDER BY ft_colocacao;"

            ' COUNT returns one row even for a table with no entries, giving Qtd_Jog 0. An empty
            ' table is therefore picked as soon as it is reached.
            Try
                dr = cmd.ExecuteReader()
                Dim qtd As Integer = 0
                If dr.Read() Then
                    If Not IsDBNull(dr("Qtd_Jog")) Then

                        qtd = dr("Qtd_Jog")
                        ' With tr_mesas_com 9, a first table holding 9 is skipped, and a second
                        ' table holding 4 becomes Sorteio_Apartir_Mesa = 2.
                        If qtd < tr_mesas_com Then
                            Sorteio_Apartir_Mesa = cont2
                            connection.Close()
                            Exit For
                        End If
                    End If
                End If


            Catch ex As Exception
                MsgBox(ex.Message)
                connection.Close()
                Exit For
            End Try
            connection.Close()
        Next
    End Sub

    ''' <summary>
    ''' Start seat is 1. Only a re-entry into a fully seated tournament with a known previous seat
    ''' (PosicaoJog_ant &gt; 0) starts from that seat instead.
    ''' </summary>
    Private Sub SubSorteio_Apartir_Posicao()
        '* Caso for Superior a 0 apartirará da última Mesa    *'
        Sorteio_Apartir_Posicao = 1
        If CbxTipoCompra.Text = "Reentrada" Then
            If JogJaSortNoTorneio = (tr_mesas_com * tr_qtd_mesas) Then
                If PosicaoJog_ant > 0 Then Sorteio_Apartir_Posicao = PosicaoJog_ant Else Exit Sub
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub
    '* atualizar Mesa *'
    Private Sub SubAtualMesa()
        ' Picks the table after the one stored in ultimo_sorteio for codmat, places it in MesaJog,
        ' then lets VerificarMesali move past full tables.
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim dr As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        AtualMesa = tr_mesa_de
        Dim uls_mesa As Integer
        uls_mesa = 0
        cmd.CommandText = "SELECT * FROM ultimo_sorteio WHERE uls_torneio=" & codmat & ";"
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try

        If dr.Read() Then
            ' The stored table plus one wraps back to the first table. With tables 1 to 4 and
            ' uls_mesa 4, the result is 5, which becomes 1. With no row or a null uls_mesa, the
            ' start stays at tr_mesa_de.
            If Not IsDBNull(dr("uls_mesa")) Then AtualMesa = dr("uls_mesa") : AtualMesa += 1 : If AtualMesa > tr_mesa_ate Then AtualMesa = tr_mesa_de
        End If
        connection.Close()
        MesaJog = AtualMesa

        VerificarMesali()
    End Sub
    ''' <summary>
    ''' Recursion depth counter for VerificarMesali. It is raised before each nested call and
    ''' lowered after it returns, so it is back at 0 for the next top-level call.
    ''' </summary>
    Private VerificarMesaliPassos As Integer = 0
    ''' <summary>
    ''' QtdJogMesa is reset before the count is taken, so a value left over from an earlier table
    ''' cannot make this one look full.
    ''' </summary>
    Private Sub VerificarMesali()
        '* Buscar Mesa e verificar os jogadores de cada mesa *'
        QtdJogMesa = 0
        '* Para iniciar a próxima mesa será feito há busca de jogadores por mesa verificando a quantidade para não ter erro caso tenha. *'
        BuscarSiChegouQtdJogPorMesas()
        '******************************************************************************************************************************

        If QtdJogMesa = tr_mesas_com AndAlso VerificarMesaliPassos < (tr_mesa_ate - tr_mesa_de) Then
            ' A full table moves on to the next one, wrapping from tr_mesa_ate to tr_mesa_de. The
            ' recursion stops at the first table whose count differs from tr_mesas_com, or once every table has been checked.
            MesaJog += 1
            If MesaJog > tr_mesa_ate Then MesaJog = tr_mesa_de : AtualMesa = tr_mesa_de

            VerificarMesaliPassos += 1
            VerificarMesali()
            ' With tables 1 to 4 the limit is 3 nested moves, so starting at table 3 the tables
            ' checked are 3, 4, 1 and 2, and then the method stops even if table 2 is full.
            VerificarMesaliPassos -= 1
        End If
        AtualMesa = MesaJog
    End Sub
    '* Gravar Ultima Mesa e Ultima posição sorteada *'
    Private Sub GravarUltimMesaPosicao(ByVal uls_mesa As Integer, ByVal uls_torneio As Integer)
        ' Replaces the stored last table for tournament uls_torneio by deleting any old row and
        ' then inserting the new one. Only uls_mesa is stored, not a seat.
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim dr As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        '**********************************************************************************
        '* DELETAR eventual sorteio que esteja gravado na tabela ultimo_sorteio           *
        '**********************************************************************************
        cmd.CommandText = "DELETE FROM ultimo_sorteio WHERE uls_torneio=" & uls_torneio & ";"
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try
        connection.Close()
        connection.Open()
        '**********************************************************************************
        '* ATUALIZAR  sorteio que esteja gravado na tabela ultimo_sorteio                 *
        '**********************************************************************************
        cmd.CommandText = "INSERT INTO ultimo_sorteio (uls_mesa,uls_torneio) VALUES (" & uls_mesa & "," & uls_torneio & ");"
        ' The insert runs only if the delete succeeded. As far as this code writes, ultimo_sorteio
        ' therefore holds at most one row per tournament.
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try
        connection.Close()
    End Sub
    '************************************************ *
    '* Buscar qtd jogadores por mesa, verificando se qtd da mesa já é = a tr_mesas_com, se sim, muda para o próximo*'
    Private UltimoPosicaoPassos As Integer = 0
    ''' <summary>
    ''' Gives the next sequential seat at AtualMesa. It counts the entries on that table and moves
    ''' to the next table, recursively, while the current one is full.
    ''' </summary>
    Private Sub UltimoPosicao()
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim dr As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        Dim posi As Integer = 0

        cmd.CommandText = "SELECT COUNT(ft_colocacao) AS POSI" & _
                   " FROM fichas_torneio WHERE ft_torneio_id=" & codmat & _
                   " AND ft_colocacao =" & AtualMesa & ";"

        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try
        If dr.Read() Then
            If Not IsDBNull(dr("POSI")) Then posi = dr("POSI")
        End If

        ' A full table moves to the next one by recursion, wrapping from tr_mesa_ate to tr_mesa_de, until every table has been checked.
        If posi = tr_mesas_com AndAlso UltimoPosicaoPassos < (tr_mesa_ate - tr_mesa_de) Then
            ' Wrapping and the UltimoPosicaoPassos limit match VerificarMesali, so each table is
            ' checked at most once per top-level call.
            AtualMesa += 1
            If AtualMesa > tr_mesa_ate Then AtualMesa = tr_mesa_de
            UltimoPosicaoPassos += 1
            UltimoPosicao()
            UltimoPosicaoPassos -= 1
        Else
            ' The seat after the occupied ones: 5 entries on a 9-seat table give PosicaoJog 6. If
            ' every table is full, the last table checked reaches this branch and PosicaoJog
            ' becomes tr_mesas_com + 1.
            PosicaoJog = (posi + 1)
        End If

        connection.Close()
    End Sub
    '########################################################################################################################
    '###############################    Fim sortear Mesa e Posição da mesa    ##############################################
    '########################################################################################################################
    '########################################################################################################################
    '###############################    Início Eliminar Jogador da mesa     ###################################################
    '########################################################################################################################
    Public Sub VerificarEliminacoaJogador()
        ' Checks the card in numero for tournament codmat and sets NaoEliminado. Only the first
        ' row, the one with the lowest ft_colocacao, is read.
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim dr As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        '******************************************************************************************************
        '********************* Puxar colocação e posição de alguém que já jogou **********************************
        cmd.CommandText = "SELECT ft_cartao,ft_colocacao,ft_posicao,ft_valor" & _
                           " FROM fichas_torneio WHERE ft_torneio_id=" & codmat & _
                           " AND ft_cartao=@numero" & _
                           " ORDER BY ft_colocacao;"
        cmd.Parameters.AddWithValue("@numero", numero)
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try
        Dim MesaJogador As Integer
        Dim PosicaoJogador As Integer
        MesaJogador = 0
        PosicaoJogador = 0
        NaoEliminado = False
        ' NaoEliminado stays False when there is no row or ft_valor is null. Only the message
        ' branch below sets it to True.
        If dr.Read() Then

            If Not IsDBNull(dr("ft_colocacao")) Then MesaJogador = dr("ft_colocacao")
            If Not IsDBNull(dr("ft_posicao")) Then PosicaoJogador = dr("ft_posicao")

            If Not IsDBNull(dr("ft_valor")) Then
                ' A positive ft_valor leaves NaoEliminado False and allows the sale. Zero or a
                ' negative value shows the player's current table and seat, refuses the sale and
                ' sets NaoEliminado to True.
                If dr("ft_valor") > 0 Then
                    connection.Close()
                    NaoEliminado = False
                    Exit Sub
                Else
                    MsgBox("Venda negada." & vbLf & "O Jogador " & nome & " está na " & vbLf & "Mesa     : " & MesaJogador & vbLf & "Posição : " & PosicaoJogador, MsgBoxStyle.Critical, "Verificar Eliminação Jogador")
                    NaoEliminado = True
                    connection.Close()
                End If
            End If
        End If
        connection.Close()
    End Sub

    ''' <summary>
    ''' Nothing is listed when txtCount shows 0. The company code chooses between RelacaoJogador5129
    ''' and the Frm_Excel dialog.
    ''' </summary>
    Private Sub Btn_RJ_Click(sender As Object, e As EventArgs) Handles Btn_RJ.Click

        If txtCount.Text = "0" Then Exit Sub
        If MetodoTravaSiste.CodigoEmp = ModuloCodigoEmpPersonalizar.CodEmpSyvoVo Then
            RelacaoJogador5129()
        Else
            ' TipoImpresa is 1 only while Frm_Excel is open and is set back to 0 once the dialog
            ' returns.
            TipoImpresa = 1

            Frm_Excel.ShowDialog()
            TipoImpresa = 0
            Frm_Excel.Close()
        End If


    End Sub

    ''' <summary>
    ''' Prints the player list for tournament codmat and cash register caixa_id. It prints only when
    ''' TipoImpresa is 2 after FrmTipoImpressao closes.
    ''' </summary>
    Private Sub RjPdf()
        ' ComFichas is cleared before the dialog, so the table-and-seat order below is used only
        ' when ComFichas is True after the dialog returns.
        ComFichas = False
        FrmTipoImpressao.ShowDialog()
        Timers_false()
        If TipoImpresa = 2 Then
            If Trim(txtCount.Text) = "0" Then Timers_true() : Frm_espera.Close() : Exit Sub
            connection6.Close()
            connection6.Open()
            cmdRJ = connection6.CreateCommand
            DRRJ = Nothing
            Dim strcomplemento As String = Nothing
            '==============================================================
            '***************  Montando Torneio   ************************
            '==============================================================
            If ComFichas = True Then
                ' With ComFichas the list goes by table and seat; without it, the list goes by
                ' ft_valor (placement), then by name and card.
                strcomplemento = "ORDER BY ft_colocacao,ft_posicao,cl_nome,ft_cartao"
            Else
                strcomplemento = "ORDER BY ft_valor,cl_nome,ft_cartao"
            End If

            ' Joins each entry to its card, client and tournament. A table or seat of 0 is shown
            ' as blank, and tr_data is formatted as day/month/year.
            cmdRJ.CommandText = "SELECT tr_logo_evento as Logo, tr_nome as Torneio, DATE_FORMAT(tr_data,'%d/%m/%Y') as 'Data', cl_nome as Jogador, cl_cpf as Documento, cl_apelido as Apelido, cl_cidade as Cidade, ft_cartao as 'Cartão', ft_valor as 'Colocação', If(ft_colocacao=0,'',ft_colocacao) as 'Mesa', If(ft_posicao=0,'',ft_posicao) as 'Posição', ft_qtdfichas as 'Qtd. Ficha' FROM fichas_torneio,cartao,cliente,torneio where ft_torneio_id = " & codmat & " and ft_cartao = ca_numero and ca_cx_id = " & caixa_id & " and ca_cpf = cl_cpf and ft_torneio_id = tr_id " & strcomplemento
            Try
                DRRJ = cmdRJ.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                connection6.Close()
                Timers_true()
                Frm_espera.Close()
                Exit Sub
            End Try

            ' Page count assumes 48 rows per page, so 96 rows give 2.
            Pagenumber = Int(TxtCount1.Text) / 48
            AtualPage = 0
            total = 0
            ' DRRJ is form-level and stays open through Print(). It is closed only after Print()
            ' returns.
            PrintDocumentRJ.Print()
            DRRJ.Close()
            connection6.Close()
        End If
        ' Timers are turned back on and the wait form is closed on this path too, whether or not
        ' printing was chosen.
        Timers_true()
        Frm_espera.Close()
    End Sub

    Private Sub PrintDocumentRJ_BeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocumentRJ.BeginPrint
        Dim ev As System.Drawing.Printing.PrintPageEventArgs = Nothing

        Try
            ev.HasMorePages = True
        Catch ex As Exception
        End Try
    End Sub
End Class
