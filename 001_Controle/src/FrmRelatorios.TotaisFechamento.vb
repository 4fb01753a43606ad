' Computes the closing totals of one cash session (Caixa) for the report form, running a set of
' SQL SUM queries chosen by the value of Modulo ("T", "F", "M" or "C") and storing each result in
' a form field. Every query runs on the shared connection5, which is closed and reopened between
' queries so that only one reader uses it at a time. The "M" branch then calls Buscar_Despesas_bar
' to add bar expenses. Modulo and Caixa must be set before the call, and the totals are read from
' the fields afterwards.
Imports MySql.Data.MySqlClient

Partial Public Class FrmRelatorios
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------------------------------------------
    '-----------------------------------------------------------------------------------------------------------

    Private Sub Busca_relaorio()

        ' These fields start each run at zero, so a branch that does not write them leaves 0
        ' rather than a value from an earlier call. Fields not listed here are zeroed inside their
        ' own branch just before their query.
        Valores = 0
        fec_fichas_bar = 0
        fec_pagamentos = 0
        fec_pagamentofichas_bar = 0
        fe_dinheiro_gaveta_Cliente = 0
        fec_vales = 0

        fe_dinheiro_Vale = 0
        fe_dinheiro_TrVale = 0
        fe_dinheiro_Cartao = 0
        fe_dinheiro_TrCartao = 0
        fe_dinheiro_FCartao = 0

        ' One command object serves every query in a branch: only CommandText is replaced, and
        ' Reader is reassigned each time.
        Dim command As MySqlCommand = connection5.CreateCommand()
        Dim Reader As MySqlDataReader = Nothing

        ' The branch filters movimento by mo_ma_status equal to the same letter, apart from "C",
        ' which reads relatorio_associados. Any other Modulo runs no query, so only the resets
        ' above take effect.
        If Modulo = "T" Then

            '***********Total Dinheiro*****************
            connection5.Close()
            ' Closing first means the Open always starts from a closed connection, even if an
            ' earlier call returned while connection5 was still open.
            connection5.Open()
            command.CommandText = Nothing
            ' mo_tipo_pag picks the payment kind named in each section header (1 cash, 2 card, 3
            ' vales, 5 credit card, 6 satellite, 7 cheque, 8 online credit). Caixa is concatenated
            ' directly into the SQL text.
            command.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = " & Chr(39) & "T" & Chr(39) & " and mo_tipo_pag = 1 and mo_cx_id = " & Caixa
            ' On a query error the message is shown and the sub returns. Fields already filled
            ' keep their values, and connection5 stays open until the next Close.
            Try
                Reader = command.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            ' SUM over no matching rows still returns one row holding NULL, so the IsDBNull test
            ' leaves the field at zero in that case.
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    Valores = CDec(CStr(Reader("valor")))
                End If
            End If
            command.Dispose()
            Reader.Dispose()
            connection5.Close()
            '---------------------------------------------
            '***********Total Cartão*****************
            connection5.Open()
            command.CommandText = Nothing
            ' Card rows add the charged card fee to the paid amount. For example, mo_pago 100.00
            ' with mo_valor_cartao_cobrado 3.50 adds 103.50 to the total.
            command.CommandText = "select sum(mo_pago+mo_valor_cartao_cobrado) as valor from movimento where mo_ma_status = " & Chr(39) & "T" & Chr(39) & " and mo_tipo_pag = 2 and mo_cx_id = " & Caixa

            Try
                Reader = command.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            fe_dinheiro_TrCartao = 0
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    fe_dinheiro_TrCartao = CDec(CStr(Reader("valor")))
                End If
            End If
            command.Dispose()
            Reader.Dispose()
            connection5.Close()
            '--------------------------------------------
            '***********Total Vales*****************
            connection5.Open()
            command.CommandText = Nothing
            command.CommandText = "select sum(mo_vale) as valor from movimento where mo_ma_status = " & Chr(39) & "T" & Chr(39) & " and mo_tipo_pag = 3 and mo_cx_id = " & Caixa
            ' From here on the T queries have no Try, so a database error propagates to the caller
            ' instead of showing a message box.
            Reader = command.ExecuteReader

            fe_dinheiro_TrVale = 0
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    fe_dinheiro_TrVale = CDec(CStr(Reader("valor")))
                End If
            End If
            command.Dispose()
            Reader.Dispose()
            connection5.Close()
            '--------------------------------------------
            '***********Total Crédito Cartão*****************
            connection5.Open()
            command.CommandText = Nothing
            command.CommandText = "select sum(mo_pago+mo_valor_cartao_cobrado) as valor from movimento where mo_ma_status = " & Chr(39) & "T" & Chr(39) & " and mo_tipo_pag = 5 and mo_cx_id = " & Caixa
            Reader = command.ExecuteReader

            ' This field is not in the initial reset, so it is zeroed here before the read.
            fe_dinheiro_TrCartao_credito = 0
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    fe_dinheiro_TrCartao_credito = CDec(CStr(Reader("valor")))
                End If
            End If
            command.Dispose()
            Reader.Dispose()
            connection5.Close()
            '--------------------------------------------
            '***********Total Satelite*****************
            connection5.Open()
            command.CommandText = Nothing
            command.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = " & Chr(39) & "T" & Chr(39) & " and mo_tipo_pag = 6 and mo_cx_id = " & Caixa
            Reader = command.ExecuteReader

            fe_dinheiro_Tr_Satelite = 0
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    fe_dinheiro_Tr_Satelite = CDec(CStr(Reader("valor")))
                End If
            End If
            command.Dispose()
            Reader.Dispose()
            connection5.Close()
            '--------------------------------------------
            '***********Total Cheque*****************
            connection5.Open()
            command.CommandText = Nothing
            command.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = " & Chr(39) & "T" & Chr(39) & " and mo_tipo_pag = 7 and mo_cx_id = " & Caixa
            Reader = command.ExecuteReader

            fe_dinheiro_Tr_Cheque = 0
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    fe_dinheiro_Tr_Cheque = CDec(CStr(Reader("valor")))
                End If
            End If
            command.Dispose()
            Reader.Dispose()
            connection5.Close()
            '--------------------------------------------
            '***********Total crédito online*****************
            connection5.Open()
            command.CommandText = Nothing
            command.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = " & Chr(39) & "T" & Chr(39) & " and mo_tipo_pag = 8 and mo_cx_id = " & Caixa
            Reader = command.ExecuteReader

            fe_dinheiro_Tr_Credito_online = 0
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    fe_dinheiro_Tr_Credito_online = CDec(CStr(Reader("valor")))
                End If
            End If
            command.Dispose()
            Reader.Dispose()
            connection5.Close()
            '--------------------------------------------
            '***********Total Dividas*****************
            connection5.Open()
            command.CommandText = Nothing
            ' Returns one row per (mo_cartao, mo_status) group. Each row's Saldo comes from a
            ' correlated subquery for the client whose cl_cpf matches mo_cpf: sum(quantity ×
            ' value) minus sum(paid) minus mo_valor_gratuito, cast to DECIMAL(10,2). Example:
            ' items 2×10 and 1×5 make 25; with 15 paid and 0 free, the Saldo is 10.00.
            command.CommandText = "Select (Select cast(sum(mo_quantidade * mo_valor)-sum(mo_pago)-mo_valor_gratuito As Decimal(10,2)) from movimento where mo_cx_id =" & Caixa & " and mo_cpf = cl_cpf and mo_ma_status = 'T' ) As Saldo FROM(movimento, material, cliente) where mo_cx_id = " & Caixa & " And ma_status = 'T' and mo_ma_status = 'T' and mo_cpf = cl_cpf group by mo_cartao,mo_status order by mo_status,mo_cartao,mo_status"
            Reader = command.ExecuteReader

            fe_dinheiro_Tr_Dividas = 0
            ' All group balances are added together; a group whose subquery yields NULL
            ' contributes nothing.
            While Reader.Read
                If Not IsDBNull(Reader("Saldo")) Then
                    fe_dinheiro_Tr_Dividas += CDbl(CStr(Reader("Saldo")))
                End If
            End While
            command.Dispose()
            ' The connection is left open here; the Close at the end of the sub releases it.
            Reader.Dispose()
            '--------------------------------------------

        ElseIf Modulo = "F" Then
            '***********Total Dinheiro*****************
            connection5.Close()
            connection5.Open()
            command.CommandText = Nothing
            ' The F branch repeats the pattern with status 'F'. Here the card total (tipo 2) uses
            ' mo_pago alone, while credit card (tipo 5) below adds the charged fee.
            command.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = " & Chr(39) & "F" & Chr(39) & " and mo_tipo_pag = 1 and mo_cx_id = " & Caixa & ";"
            Reader = command.ExecuteReader
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    Valores = CDec(CStr(Reader("valor")))
                End If
            End If
            connection5.Close()
            '---------------------------------------------
            '***********Total Cartão*****************
            connection5.Open()
            command.CommandText = Nothing
            command.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = " & Chr(39) & "F" & Chr(39) & " and mo_tipo_pag = 2 and mo_cx_id = " & Caixa & ";"
            Reader = command.ExecuteReader
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    fe_dinheiro_FCartao = CDec(CStr(Reader("valor")))
                End If
            End If
            connection5.Close()
            '--------------------------------------------
            '***********Total Vales a vista *****************
            connection5.Open()
            'movimento que gera ficha de bar
            command.CommandText = "SELECT sum(mo_pago) as pago FROM movimento where mo_tipo_pag = 4 and mo_ma_status = 'M' and mo_cx_id_fichas = " & Caixa & ";"
            ' Rows with status 'M' and payment type 4 are counted here when their mo_cx_id_fichas,
            ' not mo_cx_id, equals Caixa. The raw sum is assigned without an explicit conversion.
            Reader = command.ExecuteReader
            If Reader.Read() Then
                If Not IsDBNull(Reader("pago")) Then
                    fec_fichas_bar = Reader("pago")
                End If
            End If
            connection5.Close()
            '--------------------------------------------
            '***********Total Fichas Pagos *****************
            connection5.Open()
            ' CInt rounds the sum of mo_recebido to an integer using banker's rounding, so 12.5
            ' becomes 12 and 13.5 becomes 14. The same query runs again further down, inside a
            ' Try, and assigns fec_pagamentos again.
            command.CommandText = "SELECT sum(mo_recebido) as pago FROM movimento where mo_ma_status = 'F' and mo_cx_id = " & Caixa & ";"
            Reader = command.ExecuteReader
            If Reader.Read() Then
                If Not IsDBNull(Reader("pago")) Then
                    fec_pagamentos = CInt(Reader("pago"))
                End If
            End If
            connection5.Close()
            '--------------------------------------------
            '***********Total Vales *****************
            connection5.Open()
            ' Only the pago column is read from this row; CInt rounds the vale total to an
            ' integer.
            command.CommandText = "SELECT sum(mo_vale) as pago,count(mo_cartao) as qtd_vales FROM movimento where mo_tipo_pag = 3 and mo_ma_status = 'F' and mo_cx_id = " & Caixa & ";"
            Reader = command.ExecuteReader
            If Reader.Read() Then
                If Not IsDBNull(Reader("pago")) Then
                    fec_vales = CInt(Reader("pago"))
                End If
            End If
            connection5.Close()
            '--------------------------------------------
            '***********Total Credito_Cartão*****************
            connection5.Open()
            command.CommandText = Nothing
            ' Credit card in F includes mo_valor_cartao_cobrado, as the T branch does for types 2
            ' and 5.
            command.CommandText = "select sum(mo_pago+mo_valor_cartao_cobrado) as valor from movimento where mo_ma_status = " & Chr(39) & "F" & Chr(39) & " and mo_tipo_pag = 5 and mo_cx_id = " & Caixa & ";"
            Reader = command.ExecuteReader
            fe_dinheiro_FCartao_credito = 0
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    fe_dinheiro_FCartao_credito = CDec(CStr(Reader("valor")))
                End If
            End If
            command.Dispose()
            Reader.Dispose()
            connection5.Close()
            '--------------------------------------------
            '***********Total Satelite*****************
            connection5.Open()
            command.CommandText = Nothing
            command.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = " & Chr(39) & "F" & Chr(39) & " and mo_tipo_pag = 6 and mo_cx_id = " & Caixa & ";"
            Reader = command.ExecuteReader
            fe_dinheiro_F_Satelite = 0
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    fe_dinheiro_F_Satelite = CDec(CStr(Reader("valor")))
                End If
            End If
            command.Dispose()
            Reader.Dispose()
            connection5.Close()
            '--------------------------------------------
            '***********Total Fichas Pagos *****************
            connection5.Open()
            command.CommandText = "SELECT sum(mo_recebido) as pago FROM movimento where mo_ma_status = 'F' and mo_cx_id = " & Caixa & ";"
            Try
                Reader = command.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            If Reader.Read() Then
                If Not IsDBNull(Reader("pago")) Then
                    fec_pagamentos = CInt(Reader("pago"))
                End If
            End If
            command.Dispose()
            Reader.Dispose()
            connection5.Close()
            '--------------------------------------------
            '***********Total cheque *****************
            connection5.Open()
            command.CommandText = Nothing
            command.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = " & Chr(39) & "F" & Chr(39) & " and mo_tipo_pag = 7 and mo_cx_id = " & Caixa & ";"
            Reader = command.ExecuteReader
            fe_dinheiro_F_Cheque = 0
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    fe_dinheiro_F_Cheque = CDec(CStr(Reader("valor")))
                End If
            End If
            command.Dispose()
            Reader.Dispose()
            connection5.Close()
            '--------------------------------------------
            '***********Total pgt online *****************
            connection5.Open()
            command.CommandText = Nothing
            command.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = " & Chr(39) & "F" & Chr(39) & " and mo_tipo_pag = 8 and mo_cx_id = " & Caixa & ";"
            Reader = command.ExecuteReader
            fe_dinheiro_F_Credito_online = 0
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    fe_dinheiro_F_Credito_online = CDec(CStr(Reader("valor")))
                End If
            End If
            command.Dispose()
            Reader.Dispose()
            connection5.Close()
            '--------------------------------------------
            '***********Total dividas *****************
            connection5.Open()
            command.CommandText = Nothing
            ' Per group: if total returned minus taken quantity is positive, Saldo is 0; otherwise
            ' it is sum(devolvidas − quantidade − recebido + pago) cast to a whole DECIMAL.
            ' Example: quantidade 10, devolvidas 4, recebido 0, pago 3 gives −6 (not > 0), so
            ' Saldo = 4 − 10 − 0 + 3 = −3. With devolvidas 12 the difference is 2 > 0, so Saldo =
            ' 0.
            command.CommandText = "SELECT  IF(sum(mo_devolvidas-mo_quantidade)>0,0,cast(sum((mo_devolvidas-mo_quantidade-mo_recebido+mo_pago)) as DECIMAL(10,0))) as Saldo " _
                                    & " FROM(movimento, material, cliente) where mo_cx_id = " & Caixa & "  and mo_codmat = ma_codmat and ma_status = 'F' " _
                                    & "and mo_ma_status = 'F' and mo_cpf = cl_cpf group by mo_cartao,mo_status order by mo_status,mo_cartao,mo_status,mo_id"

            Reader = command.ExecuteReader
            fe_dinheiro_F_Dividas = 0
            While Reader.Read

                If Not IsDBNull(Reader("Saldo")) Then
                    ' Negative balances become positive debt. The −3 from the example adds 3, and
                    ' a zero group adds nothing.
                    fe_dinheiro_F_Dividas += CInt(Reader("Saldo") * -1)
                End If

            End While
            ' The reader and connection stay open here and are closed by the final Close.
            command.Dispose()
            '--------------------------------------------

        ElseIf Modulo = "M" Then

            ' The M branch fills cash, card, cash-sold vales (type 4) and vales (mo_vale) for
            ' status 'M'. The readers are not disposed; each Close ends the previous one.
            connection5.Close()
            connection5.Open()
            command.CommandText = Nothing
            command.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = " & Chr(39) & "M" & Chr(39) & " and mo_tipo_pag = 1 and mo_cx_id = " & Caixa & ";"
            Reader = command.ExecuteReader
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    Valores = CDec(CStr(Reader("valor")))
                End If
            End If
            connection5.Close()
            '---------------------------------------------
            '***********Total Cartão*****************
            connection5.Open()
            command.CommandText = Nothing
            command.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = " & Chr(39) & "M" & Chr(39) & " and mo_tipo_pag = 2 and mo_cx_id = " & Caixa & ";"
            Reader = command.ExecuteReader
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    fe_dinheiro_Cartao = CDec(CStr(Reader("valor")))
                End If
            End If
            connection5.Close()
            '--------------------------------------------
            '***********Total Vales a vista *****************
            connection5.Open()
            command.CommandText = Nothing
            command.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = " & Chr(39) & "M" & Chr(39) & " and mo_tipo_pag = 4 and mo_cx_id = " & Caixa & ";"
            Reader = command.ExecuteReader
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    ' The type-4 total becomes an integer by rounding to nearest with banker's
                    ' rounding, for example 7.5 → 8 and 6.5 → 6.
                    fec_pagamentofichas_bar = CInt(CDec(Reader("valor")))
                End If
            End If
            connection5.Close()
            '--------------------------------------------
            '***********Total Vales  *****************
            connection5.Open()
            command.CommandText = Nothing
            command.CommandText = "select sum(mo_vale) as valor from movimento where mo_ma_status = " & Chr(39) & "M" & Chr(39) & " and mo_tipo_pag = 3 and mo_cx_id = " & Caixa & ";"
            Reader = command.ExecuteReader
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    fe_dinheiro_Vale = CDec(CStr(Reader("valor")))
                End If
            End If
            ' The connection is closed before Buscar_Despesas_bar reopens it with its own command.
            connection5.Close()
            '--------------------------------------------
            Buscar_Despesas_bar()
        ElseIf Modulo = "C" Then
            connection5.Close()
            connection5.Open()
            command.CommandText = Nothing
            ' This sum has no status filter and takes every relatorio_associados row of this
            ' Caixa.
            command.CommandText = "select sum(ra_valor_assoc) as valor from relatorio_associados where " & " ra_cx_id = " & Caixa & ";"
            Reader = command.ExecuteReader
            If Reader.Read() Then
                If Not IsDBNull(Reader("valor")) Then
                    fe_dinheiro_gaveta_Cliente = CDec(CStr(Reader("valor")))
                End If
            End If
        End If

        ' Closes what the T and F debt steps and the C branch left open; it also runs when no
        ' branch matched.
        connection5.Close()
    End Sub

    ''' <summary>
    ''' Totals the bar cost of materials sold in the 'M' module for this Caixa. The query returns
    ''' one row per material code with sum(quantity × mo_compra), and the loop adds the rows.
    ''' Example: material A, 3 units at 2.00, gives 6.00; material B, 1 unit at 4.50, gives 4.50;
    ''' fe_Despesas_Bar ends at 10.50.
    ''' </summary>
    Private Sub Buscar_Despesas_bar()
        Dim command As MySqlCommand = connection5.CreateCommand()
        Dim Reader As MySqlDataReader = Nothing
        connection5.Close()
        connection5.Open()
        command.CommandText = Nothing
        ' mo_codmat > 0 drops rows with no material code. The material row must share the
        ' movement's status, which is 'M'.
        command.CommandText = "SELECT sum(mo_quantidade*mo_compra) as Despesas FROM movimento,material WHERE mo_cx_id=" & Caixa _
                            & " And mo_codmat>0 AND mo_codmat = ma_codmat AND ma_status = mo_ma_status AND mo_ma_status='M' " _
                            & " GROUP BY mo_codmat"
        Try
            Reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            ' On failure fe_Despesas_Bar keeps its earlier value because the reset comes after the
            ' query, and connection5 is left open.
            Exit Sub
        End Try
        fe_Despesas_Bar = 0
        ' Groups whose sum is NULL are skipped; with no groups at all the total stays 0.
        While Reader.Read
            If Not IsDBNull(Reader("Despesas")) Then
                fe_Despesas_Bar += CDec(Reader("Despesas"))
            End If
        End While
        connection5.Close()
    End Sub

End Class
