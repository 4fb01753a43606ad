' Prints a tournament consumption receipt for a customer card, recomputes cash-register totals,
' and requests the chip-count PDF reports. The PrintPage handler reads the card's movements for
' the current caixa_id, draws a header, one line per movement with a running balance, and a logo.
' Limpa_caixa fills the form-level fe_ totals from aggregate queries and then deletes the caixa's
' fec_caixa rows. The two chip-count buttons insert a request row into releconomic, start
' "ireport", and poll for the PDF; Abre_rel then opens it. Every method closes and reopens the
' shared form-level connection before use, and reads form state such as caixa_id, torneio_id,
' pasta_rel and fim.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a single page, because e.HasMorePages is never set. When the card box is blank it
    ''' returns before drawing, so the page comes out empty.
    ''' </summary>
    Private Sub PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument3.PrintPage

        If Trim(Fr_cartao_cliente_5.Text) = vbNullString Then
            Exit Sub
        End If

        ' numero is form-level state. It feeds both the query parameter and the "Cliente:" header
        ' line.
        numero = Fr_cartao_cliente_5.Text

        Dim Cmd As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        Dim flag As Integer

        Dim codigo As Integer

        Dim realvalor As Decimal

        Dim entrada, rebuy As Integer

        ' Closing and reopening makes sure the shared connection is open. It also drops any reader
        ' an earlier command left open, since MySQL Connector allows one open reader per
        ' connection.
        connection.close()
        connection.open()

        ' Returns only movements whose movement and material status are both 'T', for this card
        ' and caixa. GROUP BY mo_id yields one row per movement, and ORDER BY mo_id sets the print
        ' order.
        Cmd.CommandText = "select mo_codmat as Codigo ,ma_nome as Nome ,cast(mo_quantidade as DECIMAL(10,0)) as Quantidade , " &
                          "mo_data as Data,mo_valor_gratuito,mo_gratuito,mo_valor as Valor,mo_entregue as Entregue, mo_id as Id, mo_tipo_pag ,mo_pago,mo_entrada,mo_rebuy,mo_addon,mo_reentrada ,mo_tipo_compra from movimento,material " &
                          "where mo_codmat = ma_codmat and ma_status = 'T' " &
                          " and mo_ma_status = 'T' and mo_cartao = @numero and mo_cx_id = @caixa_id group by mo_id order by mo_id"
        Cmd.Parameters.AddWithValue("@numero", numero)
        Cmd.Parameters.AddWithValue("@caixa_id", caixa_id)

        ' If the query fails, the message is shown and the page stays blank.
        Try
            reader = Cmd.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        flag = 0

        ' saldo starts at the Decimal default of 0 and accumulates across all rows of the loop.
        Dim saldo As Decimal
        Dim texto As String

        texto = Nothing

        Dim prodFont As New Font("Tahoma", 12)
        Dim prodFormatArea As New SizeF
        Dim width As Integer = 0
        Dim ypos As Integer = 0

        ypos = 30
        width = 100

        ' Assigning a Date to a String gives the current date and time in the current culture's
        ' format.
        texto = System.DateTime.Now

        'tamanho e do texto alinhado no centro 
        prodFormatArea = e.Graphics.MeasureString(texto, prodFont) 'tamano

        ' Centering uses a nominal column width rather than the page width. With width 90 and a
        ' text measuring 150, CInt(0.5 * (90 - 150)) = -30, so the text starts 30 units left of
        ' the margin.
        e.Graphics.DrawString(texto, prodFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (width - prodFormatArea.Width)), ypos)

        ' Each line moves down by a fixed step. The header steps are 20, 20, 25, 15 and 30.
        ypos += 20
        width = 90

        prodFont.Dispose()
        prodFont = New Font("Tahoma", 12, FontStyle.Bold)
        texto = "CONSUMO TORNEIO"
        'tamanho e do texto alinhado no centro 
        prodFormatArea = e.Graphics.MeasureString(texto, prodFont) 'tamano
        e.Graphics.DrawString(texto, prodFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (width - prodFormatArea.Width)), ypos)

        ypos += 20
        width = 90

        prodFont.Dispose()
        prodFont = New Font("Tahoma", 12, FontStyle.Bold)

        texto = FrmMenuPrincipal.Nome_empresa

        'tamanho e do texto alinhado no centro 
        prodFormatArea = e.Graphics.MeasureString(texto, prodFont) 'tamano
        e.Graphics.DrawString(texto, prodFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (width - prodFormatArea.Width)), ypos)

        ypos += 25


        texto = "Cliente: " & numero

        prodFont.Dispose()
        prodFont = New Font("Tahoma", 12)
        'tamanho e do texto alinhado no centro 
        prodFormatArea = e.Graphics.MeasureString(texto, prodFont) 'tamano
        e.Graphics.DrawString(texto, prodFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (width - prodFormatArea.Width)), ypos)


        ypos += 15

        ' nome is form-level and is not set in this method. The line prints whatever value it
        ' already holds.
        texto = nome

        prodFont.Dispose()
        prodFont = New Font("Tahoma", 12)

        'tamanho e do texto alinhado no centro 
        prodFormatArea = e.Graphics.MeasureString(texto, prodFont) 'tamano
        e.Graphics.DrawString(texto, prodFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (width - prodFormatArea.Width)), ypos)

        ypos += 30
        prodFont.Dispose()
        prodFont = New Font("Tahoma", 12)

        Dim nomemat1 As String
        nomemat1 = Nothing

        ' nomemat is form-level and the loop overwrites it with each row's Nome. The header shows
        ' the value from before this print, and afterwards nomemat holds the last row's material
        ' name.
        nomemat1 = nomemat

        texto = "Torneio: " & nomemat1

        'tamanho e do texto alinhado no centro 
        prodFormatArea = e.Graphics.MeasureString(texto, prodFont) 'tamano
        e.Graphics.DrawString(texto, prodFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (width - prodFormatArea.Width)), ypos)
        ' Movement lines and the logo position use a width of 100.
        width = 100

        ypos += 25
        Dim valor1, valor2 As Decimal

        ' valor1, valor2, codigo, entrada, rebuy, addon and tipo_pag1 are reset only here. A NULL
        ' column on a later row keeps the previous row's value. reentrada, mo_tipo_compra,
        ' data_api and the gratuito values are reset on every row instead.
        valor1 = Nothing
        valor2 = Nothing
        Dim tipo_pag1 As Integer
        tipo_pag1 = 0

        codigo = 0
        entrada = 0
        rebuy = 0

        Dim addon As Integer
        addon = 0

        Dim data_api As String
        data_api = Nothing
        Dim mo_gratuito As Integer
        mo_gratuito = 0
        Dim mo_mo_valor_gratuito As Decimal
        mo_mo_valor_gratuito = 0

        ' The loop ends through Exit While once the reader runs out, or when a MySqlException sets
        ' flag = 1. Exceptions of any other type leave the handler.
        While flag = 0
            Try
                If reader.Read Then

                    ' CDbl accepts the numeric column type, and CInt then rounds to an Integer.
                    If Not IsDBNull(reader.Item("Codigo")) = True Then
                        codigo = CInt(CDbl(reader.Item("Codigo")))
                    End If

                    If Not IsDBNull(reader.Item("Valor")) = True Then
                        valor1 = CDbl(reader.Item("Valor"))
                    End If

                    If Not IsDBNull(reader.Item("mo_pago")) = True Then
                        valor2 = CDbl(reader.Item("mo_pago"))
                    End If

                    ' Only rows with a non-zero material code add their Valor to the balance.
                    If codigo <> 0 Then
                        If Not IsDBNull(reader.Item("Valor")) = True Then
                            saldo = saldo + CDbl(reader.Item("Valor"))
                            realvalor = realvalor + CDbl(reader.Item("Valor"))
                        End If
                    End If


                    If Not IsDBNull(reader.Item("Nome")) = True Then
                        nomemat = reader.Item("Nome")
                    End If

                    If Not IsDBNull(reader.Item("mo_entrada")) = True Then
                        entrada = reader.Item("mo_entrada")
                    End If

                    If Not IsDBNull(reader.Item("mo_rebuy")) = True Then
                        rebuy = reader.Item("mo_rebuy")
                    End If

                    If Not IsDBNull(reader.Item("mo_addon")) = True Then
                        addon = reader.Item("mo_addon")
                    End If

                    If Not IsDBNull(reader.Item("mo_tipo_pag")) = True Then
                        tipo_pag1 = CInt(CStr(reader.Item("mo_tipo_pag")))
                    End If

                    ' These two are reset per row, so a re-entry label never leaks into the next
                    ' movement.
                    reentrada = 0
                    mo_tipo_compra = Nothing

                    If Not IsDBNull(reader.Item("mo_tipo_compra")) = True Then
                        mo_tipo_compra = reader.Item("mo_tipo_compra")
                    End If

                    If Not IsDBNull(reader.Item("mo_reentrada")) = True Then
                        reentrada = reader.Item("mo_reentrada")
                    End If

                    data_api = ""
                    If Not IsDBNull(reader.Item("Data")) = True Then
                        ' The general ("G") format writes the time after a space, even at midnight;
                        ' only the time part is kept.
                        data_api = Split(Format(CDate(reader.Item("Data")), "G"), " ")(1)
                    End If

                    mo_mo_valor_gratuito = 0
                    If Not IsDBNull(reader.Item("mo_valor_gratuito")) = True Then
                        mo_mo_valor_gratuito = CDbl(reader.Item("mo_valor_gratuito"))
                    End If

                    mo_gratuito = 0
                    If Not IsDBNull(reader.Item("mo_gratuito")) = True Then
                        mo_gratuito = reader.Item("mo_gratuito")
                    End If


                    ' saldo is the sum of Valor, minus the sum of mo_pago, minus the free amounts.
                    ' For example, a row with Valor 100 and pago 60 leaves 40. A following free
                    ' row with Valor 50, valor_gratuito 50 and pago 0 adds 50 and subtracts 50, so
                    ' saldo stays at 40.
                    saldo = saldo - valor2

                    ' For free rows the printed value drops by the free amount. A Valor of 100
                    ' with valor_gratuito 30 prints 70.
                    If mo_gratuito = 1 Then
                        valor1 = valor1 - mo_mo_valor_gratuito
                        saldo = saldo - mo_mo_valor_gratuito
                    End If

                    Dim tipopag, tipoentrada As String
                    tipoentrada = Nothing
                    tipopag = " np"
                    ' The payment-type label is then read from TipoPagSing, so the " np" default
                    ' is always replaced. The filter string is built as "tp_id=" followed by the
                    ' row's mo_tipo_pag.
                    Call BUSCAR_TIPO_PAG_ID("tp_id=" & tipo_pag1 & "" & "")

                    tipopag = TipoPagSing

                    ' The type label is chosen in order, and later matches overwrite earlier ones:
                    ' entrada (or DEALER when free with a value left), rebuy, addon, entrada plus
                    ' rebuy, entrada with start_by = 1, and finally reentrada. For example,
                    ' entrada = 1, addon = 1 and start_by = 1 prints "Entrada Jackpot".
                    If entrada = 1 Then
                        tipoentrada = "Entrada"
                        If mo_gratuito = 1 And valor1 > 0 Then
                            tipoentrada = "DEALER"
                        End If
                    End If
                    If rebuy = 1 Then
                        tipoentrada = "Rebuy"
                    End If
                    If addon = 1 Then
                        tipoentrada = "AddOn"
                    End If

                    If entrada = 1 And rebuy = 1 Then
                        tipoentrada = "Entrada rebuy"
                    End If

                    If entrada = 1 And start_by = 1 Then
                        tipoentrada = "Entrada Jackpot"
                    End If


                    ' A re-entry uses the stored purchase-type text when it isn't blank, and
                    ' otherwise the fixed word.
                    If reentrada = 1 Then
                        If Trim(mo_tipo_compra) <> vbNullString Then
                            tipoentrada = mo_tipo_compra
                        Else
                            tipoentrada = "Reentrada"
                        End If

                    End If

                    ' In VB, Nothing compares equal to "", so a row that matches none of the flags
                    ' is labelled "Fechamento".
                    If tipoentrada = "" Then
                        tipoentrada = "Fechamento"
                    End If

                    ' A closing row is matched by its material name in exactly these two casings.
                    ' It prints the paid amount and a rule, then a subtotal when the balance is
                    ' non-zero.
                    If nomemat = "Fechamento" Or nomemat = "FECHAMENTO" Then

                        valor1 = valor2
                        ' The Decimal is concatenated in the current culture's format with no
                        ' fixed number of decimals, so 40 prints as "40".
                        texto = data_api & " " & nomemat & "      R$ " & valor1

                        prodFormatArea = e.Graphics.MeasureString(texto, prodFont) 'tamano
                        e.Graphics.DrawString(texto, prodFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (width - prodFormatArea.Width)), ypos)

                        ypos += 8

                        texto = "_______________________"
                        prodFormatArea = e.Graphics.MeasureString(texto, prodFont) 'tamano
                        e.Graphics.DrawString(texto, prodFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (width - prodFormatArea.Width)), ypos)

                        ypos += 20

                        If saldo <> 0 Then

                            texto = "SALDO      R$ " & saldo
                            prodFormatArea = e.Graphics.MeasureString(texto, prodFont) 'tamano
                            e.Graphics.DrawString(texto, prodFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (width - prodFormatArea.Width)), ypos)

                            ypos += 8

                            texto = "_______________________"
                            prodFormatArea = e.Graphics.MeasureString(texto, prodFont) 'tamano
                            e.Graphics.DrawString(texto, prodFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (width - prodFormatArea.Width)), ypos)

                            ypos += 20


                        End If


                    Else

                        ' tipopag is appended directly after the value, so any separating space
                        ' has to come from the label text itself.
                        texto = data_api & " " & tipoentrada & "  R$ " & valor1 & tipopag
                        prodFormatArea = e.Graphics.MeasureString(texto, prodFont) 'tamano
                        e.Graphics.DrawString(texto, prodFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (width - prodFormatArea.Width)), ypos)

                        ypos += 30

                    End If

                Else

                    ' After the last row, a rule is drawn, followed by the overall balance when it
                    ' is non-zero.
                    texto = "_______________________"
                    prodFormatArea = e.Graphics.MeasureString(texto, prodFont) 'tamano
                    e.Graphics.DrawString(texto, prodFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (width - prodFormatArea.Width)), ypos)

                    ypos += 20

                    If saldo <> 0 Then

                        texto = "SALDO TOTAL      R$ " & saldo
                        prodFormatArea = e.Graphics.MeasureString(texto, prodFont) 'tamano
                        e.Graphics.DrawString(texto, prodFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (width - prodFormatArea.Width)), ypos)

                        ypos += 8

                        texto = "_______________________"
                        prodFormatArea = e.Graphics.MeasureString(texto, prodFont) 'tamano
                        e.Graphics.DrawString(texto, prodFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (width - prodFormatArea.Width)), ypos)

                        ypos += 20


                    End If

                    Exit While

                End If

            Catch myerror As MySqlException
                MsgBox("Error: " & myerror.ToString())
                flag = 1
            Finally
            End Try

        End While


        ' The footer, logo and closing run even when a MySqlException stopped the loop early.
        texto = "Obrigado pela presença"

        prodFont.Dispose()
        prodFont = New Font("Tahoma", 12, FontStyle.Bold)
        'tamanho e do texto alinhado no centro 
        prodFormatArea = e.Graphics.MeasureString(texto, prodFont) 'tamano
        e.Graphics.DrawString(texto, prodFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (width - prodFormatArea.Width)), ypos)

        ypos += 20

        Dim Path As String = Nothing
        ' The logo is loaded from a path relative to the current working directory on every
        ' printed page, joined with the system's separator (Mono's image loader reads no Windows paths).
        Path = Environment.CurrentDirectory
        ' The path is relative to the working directory. If the file is missing, Image.FromFile
        ' throws and the exception leaves the handler.
        Path = IO.Path.Combine(Path, "logo_empresa", "logo_impressão", "logo.png")

        Dim imageWidth As Integer = 75
        Dim imageHeight As Integer = 50

        Using logo As Image = Image.FromFile(Path)
            ' The logo sits at x = width (100) in page coordinates, not offset by the margin, and
            ' is scaled to 75 by 50.
            e.Graphics.DrawImage(logo, width, ypos, imageWidth, imageHeight)
        End Using
        prodFont.Dispose()


        e.Graphics.Flush()

        connection.close()
    End Sub


    Private Sub Limpa_caixa()

        Try
            Dim Cmd As MySqlCommand = connection.CreateCommand
            Dim reader As MySqlDataReader = Nothing

            Cmd.Parameters.AddWithValue("@caixa_id", caixa_id)

            ' Reopening also discards the previous reader, so the next ExecuteReader can run on
            ' this connection.
            connection.close()
            connection.open()

            Cmd.CommandText = Nothing
            Cmd.CommandText = "select sum(mo_valor) as valor from movimento where mo_ma_status = 'T' and mo_entrada = 1 and mo_cx_id = @caixa_id;"

            Try
                reader = Cmd.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try

            If reader.Read Then
                If Not IsDBNull(reader.Item("valor")) = True Then
                    ' SUM returns NULL when no rows match. In that case the fe_ field keeps
                    ' whatever value it held before.
                    fe_entrada = CDec(CStr(reader.Item("valor")))
                End If
            End If

            connection.close()
            connection.open()

            Cmd.CommandText = Nothing
            Cmd.CommandText = "select sum(mo_valor) as valor from movimento where mo_ma_status = 'T' and mo_rebuy = 1 and mo_cx_id = @caixa_id;"

            Try
                reader = Cmd.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try

            If reader.Read Then
                If Not IsDBNull(reader.Item("valor")) = True Then
                    fe_rebuy = CDec(CStr(reader.Item("valor")))
                End If
            End If

            connection.close()
            connection.open()

            Cmd.CommandText = Nothing
            Cmd.CommandText = "select sum(mo_valor) as valor from movimento where mo_ma_status = 'T' and mo_addon = 1 and mo_cx_id = @caixa_id;"

            Try
                reader = Cmd.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try

            If reader.Read Then
                If Not IsDBNull(reader.Item("valor")) = True Then
                    fe_addon = CDec(CStr(reader.Item("valor")))
                End If
            End If

            connection.close()
            connection.open()

            Cmd.CommandText = Nothing
            Cmd.CommandText = "select sum(mo_pago) as valor,count(mo_cartao) as qtdvales from movimento where mo_ma_status = 'T' and mo_tipo_pag = 3 and mo_cx_id = @caixa_id;"

            Try
                reader = Cmd.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try

            If reader.Read Then
                If Not IsDBNull(reader.Item("valor")) = True Then
                    ' The count is read only when the sum isn't NULL. With no type-3 rows, both
                    ' fields keep their earlier values.
                    fe_qtd_vale = CInt(CStr(reader.Item("qtdvales")))
                    fe_valor_vale = CDec(CStr(reader.Item("valor")))
                End If
            End If


            connection.close()
            connection.open()

            Cmd.CommandText = Nothing
            ' The delete runs through ExecuteReader. If it fails, the message is shown and the
            ' method still reaches the close.
            Cmd.CommandText = "delete from fec_caixa where fe_cx_id = @caixa_id;"

            Try
                reader = Cmd.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)

            End Try


            connection.close()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' When leaving the lookup box, the text after the "  -  " separator (for example "Name  -  42"
    ''' gives "42") is copied into the card box. Its Leave handler is then run directly and focus
    ''' moves to CbxTipoCompra. Without a separator, Split(...)(1) throws and the catch leaves
    ''' everything unchanged. The handler does nothing while Dgvtorneios_Cell is True.
    ''' </summary>
    Private Sub Fr_cliente_cartao_5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_cliente_cartao_5.Leave

        If Dgvtorneios_Cell = True Then
            Exit Sub
        End If

        If Trim(Fr_cartao_cliente_5.Text) = vbNullString Then
            ' A blank card box resets the lookup box to white.
            If fr_cliente_cartao_5.BackColor <> Color.White Then
                fr_cliente_cartao_5.BackColor = Color.White
            End If
        End If

        If Trim(fr_cliente_cartao_5.Text) <> vbNullString Then

            Try

                Dim lancanumeroid As String = Split(fr_cliente_cartao_5.Text, "  -  ")(1)
                Fr_cartao_cliente_5.Text = Trim(lancanumeroid)

                Fr_cartao_cliente_5.Focus()
                Fr_cartao_cliente_5_Leave(sender, e)

                CbxTipoCompra.Focus()

            Catch myerror As Exception

            End Try

        End If
        ' The free-entry check box is cleared on every exit past the Dgvtorneios_Cell guard.
        Chk_Gratuito.Checked = False
    End Sub

    Private Sub BtnRelatorio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRelatorio.Click

        ' The flag is set before ShowDialog, which blocks until the dialog closes.
        FrmCaixaDia.MODULO_CAIXA_DIA = "T"
        FrmCaixaDia.ShowDialog()

    End Sub

    ''' <summary>
    ''' Requests report "controle8", torneio and caixa as parameters, to be written to controle8.pdf
    ''' in the working directory.
    ''' </summary>
    Private Sub BtnPreChipCount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPreChipCount.Click

        Dim Nome_Rel As String = "controle8"
        pasta_rel = "controle8.pdf"
        Dim par1 As Integer = torneio_id
        Dim par2 As Integer = caixa_id

        Dim par3 As String = "logo.png"

        ' The old PDF is deleted first, so the later existence check only sees a newly written
        ' file. File.Delete does not throw when the file is absent.
        System.IO.File.Delete(pasta_rel)

        Dim Cmd As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        connection.close()
        connection.open()

        Dim login_rel As String = FrmAccessoSist.CboUsuarios.Text
        ' The company id is fixed at 1.
        Dim empresa_id_rel As Integer = 1
        ' Now is turned into a string and parsed back with the current culture. It is then split
        ' into yyyyMMdd and HHmmss strings, so 14:05:09 becomes "140509".
        Dim data_rel As String = System.DateTime.Now
        Dim par41 As String = Nothing


        dia_fim = Format(Convert.ToDateTime(data_rel), "dd")
        mes_fim = Format(Convert.ToDateTime(data_rel), "MM")
        ano_fim = Format(Convert.ToDateTime(data_rel), "yyyy")

        hor_fim = Format(Convert.ToDateTime(data_rel), "HH")
        min_fim = Format(Convert.ToDateTime(data_rel), "mm")
        seq_fim = Format(Convert.ToDateTime(data_rel), "ss")

        ' The logo name goes to sql_par48_rel and par41 to sql_par50_rel. Here par41 is Nothing &
        ' "", which gives an empty string.
        Cmd.CommandText = "INSERT INTO releconomic (sql_usu_rel,sql_nom_rel,sql_emp_rel,sql_dat_rel,sql_hor_rel,
                                sql_par1_rel,sql_par2_rel,sql_par48_rel,sql_par50_rel,sql_pasta_pdf_rel) VALUES(@login_rel,@nome_rel,@empresa_id_rel,@data_rel,
                            @hora_rel,@par1,@par2,@par3,
                            @par41,@pasta_rel);"
        Cmd.Parameters.AddWithValue("@login_rel", login_rel)
        Cmd.Parameters.AddWithValue("@nome_rel", Nome_Rel)
        Cmd.Parameters.AddWithValue("@empresa_id_rel", empresa_id_rel)
        Cmd.Parameters.AddWithValue("@data_rel", ano_fim & mes_fim & dia_fim)
        Cmd.Parameters.AddWithValue("@hora_rel", hor_fim & min_fim & seq_fim)
        Cmd.Parameters.AddWithValue("@par1", CStr(par1))
        Cmd.Parameters.AddWithValue("@par2", CStr(par2))
        Cmd.Parameters.AddWithValue("@par3", par3)
        Cmd.Parameters.AddWithValue("@par41", par41 & "")
        Cmd.Parameters.AddWithValue("@pasta_rel", pasta_rel)

        Try
            reader = Cmd.ExecuteReader()
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.Message)
            Exit Sub
        Finally
        End Try

        connection.close()
        connection.open()

        ' "ireport" is started by name. The loop below then waits for the file named in pasta_rel
        ' to appear.
        Process.Start("ireport")

        Dim cont As Integer
        cont = 0

        ' Busy-waits on the UI thread while form-level fim is 0, checking for the file up to
        ' 1,000,000 times without sleeping. It gives up silently after that, and is skipped
        ' entirely when fim is non-zero.
        While fim = 0


            If System.IO.File.Exists(pasta_rel) = True Then
                Abre_rel()
                Exit Sub
            Else
                cont = cont + 1
            End If

            If cont > 1000000 Then
                Exit Sub
            End If

        End While


    End Sub

    ''' <summary>
    ''' Spins to 300,000,000 before checking, so the delay depends on CPU speed. It then opens the
    ''' PDF once with the shell's default handler. Both branches exit, so the While never repeats,
    ''' and nothing opens when fim isn't 0.
    ''' </summary>
    Private Sub Abre_rel()
        Dim ct As Integer
        ct = 0
        Do
            ct = ct + 1
        Loop Until ct > 300000000

        While fim = 0


            If System.IO.File.Exists(pasta_rel) = True Then
                Process.Start(pasta_rel)
                Exit Sub
            Else
                Exit Sub
            End If

        End While
    End Sub

    ''' <summary>
    ''' Same flow as the pre chip-count button, but for report "controle7" with controle7.pdf. Here
    ''' par41 is a single space instead of an empty string.
    ''' </summary>
    Private Sub BtnChipCount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnChipCount.Click
        Dim Nome_Rel As String = "controle7"
        pasta_rel = "controle7.pdf"
        Dim par1 As Integer = torneio_id
        Dim par2 As Integer = caixa_id

        Dim par3 As String = "logo.png"

        System.IO.File.Delete(pasta_rel)

        Dim Cmd As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        connection.close()
        connection.open()

        Dim login_rel As String = FrmAccessoSist.CboUsuarios.Text
        Dim empresa_id_rel As Integer = 1
        Dim data_rel As String = System.DateTime.Now
        Dim par41 As String = " "


        dia_fim = Format(Convert.ToDateTime(data_rel), "dd")
        mes_fim = Format(Convert.ToDateTime(data_rel), "MM")
        ano_fim = Format(Convert.ToDateTime(data_rel), "yyyy")

        hor_fim = Format(Convert.ToDateTime(data_rel), "HH")
        min_fim = Format(Convert.ToDateTime(data_rel), "mm")
        seq_fim = Format(Convert.ToDateTime(data_rel), "ss")

        Cmd.CommandText = "INSERT INTO releconomic (sql_usu_rel,sql_nom_rel,sql_emp_rel,sql_dat_rel,
                                    sql_hor_rel,sql_par1_rel,sql_par2_rel,sql_par48_rel,sql_par50_rel,sql_pasta_pdf_rel) VALUES(@login_rel,@nome_rel,@empresa_id_rel,@data_rel,
                            @hora_rel,@par1,@par2,@par3,@par41,@pasta_rel);"
        Cmd.Parameters.AddWithValue("@login_rel", login_rel)
        Cmd.Parameters.AddWithValue("@nome_rel", Nome_Rel)
        Cmd.Parameters.AddWithValue("@empresa_id_rel", empresa_id_rel)
        Cmd.Parameters.AddWithValue("@data_rel", ano_fim & mes_fim & dia_fim)
        Cmd.Parameters.AddWithValue("@hora_rel", hor_fim & min_fim & seq_fim)
        Cmd.Parameters.AddWithValue("@par1", CStr(par1))
        Cmd.Parameters.AddWithValue("@par2", CStr(par2))
        Cmd.Parameters.AddWithValue("@par3", par3)
        Cmd.Parameters.AddWithValue("@par41", par41)
        Cmd.Parameters.AddWithValue("@pasta_rel", pasta_rel)

        Try
            reader = Cmd.ExecuteReader()
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.Message)
            Exit Sub
        Finally
        End Try

        connection.close()
        connection.open()

        Process.Start("ireport")

        Dim cont As Integer
        cont = 0

        While fim = 0


            If System.IO.File.Exists(pasta_rel) = True Then
                Abre_rel()
                Exit Sub
            Else
                cont = cont + 1
            End If

            If cont > 1000000 Then
                Exit Sub
            End If

        End While
    End Sub
End Class
