' Closes out customer balances for every cash session. For each session id, newest first, and each
' module ticked on the form ('M', 'T', 'F'), it groups movimento rows by card and status. For each
' group still owing, it inserts one settling row and marks that card's rows in the module as
' closed. BuscarCaixa drives the loop and sets mo_cx_id and Modulo, and the three FechamentoGeral
' methods fill Saldo, cpf and Cartao from each group before calling FechamentoCliente, which reads
' those fields instead of taking arguments. Each level keeps its reader open on its own connection
' (connection, connection1, connection2) while the level below runs.
Imports MySql.Data.MySqlClient

Public Class FrmZerarDividas
    Dim v As Integer = 0
    Dim Total As Decimal = 0
    Dim Saldo As Decimal = 0
    ''' <summary>
    ''' Session id of the current row in BuscarCaixa, spliced into every query and into the inserted
    ''' row's mo_cx_id and mo_cx_id_fichas.
    ''' </summary>
    Dim mo_cx_id As Integer = 0
    Dim cpf As String = String.Empty
    Dim Cartao As Integer = 0
    Dim Cliente As String = String.Empty
    Dim ma_codmat As Integer = 0
    Dim TotalSaldo As Integer = 0
    ''' <summary>
    ''' Set to 'M', 'T' or 'F' just before each FechamentoGeral call, then written into mo_ma_status
    ''' of the settling row and used to scope the closing UPDATE.
    ''' </summary>
    Dim Modulo As String = String.Empty

    Private Sub FrmADMIN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
    End Sub
    ''' <summary>
    ''' Walks every cx_id from highest to lowest and runs the ticked modules in the order M, T, F
    ''' for each one. The reader stays open on connection during the nested calls, which is why
    ''' those calls use connection1 and connection2.
    ''' </summary>
    Public Sub BuscarCaixa()
        Dim command As MySqlCommand = connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()
        command.CommandText = vbNullString
        command.CommandText = "select cx_id as Caixa from caixa order by cx_id desc"
        Try
            reader = command.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        mo_cx_id = 0
        Modulo = Nothing
        While reader.Read
            If Not IsDBNull(reader.Item("Caixa")) Then
                mo_cx_id = reader.Item("Caixa")
                If Me.ChkCxM.Checked = True Then
                    Modulo = "M"
                    FechamentoGeralBAR()
                End If
                If Me.ChkCxT.Checked = True Then
                    Modulo = "T"
                    FechamentoGeralTorneio()
                End If
                If Me.ChkCxF.Checked = True Then
                    Modulo = "F"
                    FechamentoGeralFichas()
                End If
            End If
        End While
        connection.Close()
        ' Runs only with all three boxes ticked. This UPDATE has no session or module filter, so
        ' it closes every row still 'A' in the table, including groups the loops passed over
        ' because nothing was owed.
        If Me.ChkCxM.Checked = True And Me.ChkCxT.Checked = True And Me.ChkCxF.Checked = True Then
            connection.Open()
            command.CommandText = vbNullString
            command.CommandText = "UPDATE movimento SET mo_status='F' WHERE mo_status='A'"
            Try
                reader = command.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Saldo per card and status is sales minus paid, returned and discount. For example, rows 2 x
    ''' 10.00 and 1 x 5.00 with 12.00 paid give Total 25.00 and Saldo 13.00, so FechamentoCliente
    ''' posts 13.00.
    ''' </summary>
    Public Sub FechamentoGeralBAR()
        ' Assigning Nothing sets the numeric fields to 0 and the strings to Nothing, so values
        ' from the previous session or module do not reach the first group read here.
        Total = Nothing : Saldo = Nothing : cpf = Nothing : Cartao = Nothing : Cliente = Nothing : ma_codmat = Nothing
        Dim command As MySqlCommand = connection1.CreateCommand()
        Dim reader As MySqlDataReader = Nothing
        connection1.Close()
        connection1.Open()
        command.CommandText = vbNullString
        command.CommandText = "SELECT cl_cpf,mo_cartao as Cartao,max(mo_data) as Data, cast(sum(mo_quantidade * mo_valor) as DECIMAL(10,2)) as Total, " _
                            & "cast(sum(mo_quantidade * mo_valor-(mo_pago+mo_devolvidas+mo_desc)) as DECIMAL(10,2)) as Saldo, " _
                            & "if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, mo_status As A_F " _
                            & "FROM(movimento, material, cliente) where mo_cx_id = " & mo_cx_id & "  And mo_codmat = ma_codmat " _
                            & "And ma_status = 'M' and mo_ma_status = 'M' and mo_cpf = cl_cpf " _
                            & "group by mo_cartao,mo_status " _
                            & "order by mo_status,mo_cartao,mo_id"
        Try
            reader = command.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Dim i As Integer = 0
        While reader.Read
            If Not IsDBNull(reader.Item("Saldo")) Then : Saldo = reader.Item("Saldo") : End If
            ' Only groups with a positive balance are settled; zero and credit balances are left
            ' as they are.
            If Saldo > 0 Then
                If Not IsDBNull(reader.Item("cl_cpf")) Then : cpf = reader.Item("cl_cpf") : End If
                If Not IsDBNull(reader.Item("Cartao")) Then : Cartao = reader.Item("Cartao") : End If
                If Not IsDBNull(reader.Item("Total")) Then : Total = reader.Item("Total") : End If
                If Not IsDBNull(reader.Item("Cliente")) Then : Cliente = reader.Item("Cliente") : End If
                FechamentoCliente()
            End If
        End While
    End Sub
    ''' <summary>
    ''' Saldo here is entries minus payments minus mo_valor_gratuito. For example, two entries at
    ''' 50.00 with 60.00 paid and no free value give Saldo 40.00. mo_valor_gratuito is not summed,
    ''' so a single row's value is subtracted per group.
    ''' </summary>
    Public Sub FechamentoGeralTorneio()
        Total = Nothing : Saldo = Nothing : cpf = Nothing : Cartao = Nothing : Cliente = Nothing : ma_codmat = Nothing
        Dim command As MySqlCommand = connection1.CreateCommand()
        Dim reader As MySqlDataReader = Nothing
        connection1.Close()
        connection1.Open()
        command.CommandText = vbNullString
        ' The subqueries add up the tournament entries of the customer in this session on this
        ' card with this status.
        command.CommandText = "Select mo_cartao As Cartao,cl_cpf, " _
            & "If((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, " _
            & "(Select cast(sum(mo_quantidade * mo_valor)-mo_valor_gratuito As Decimal(10,2)) from movimento where mo_cx_id = " & mo_cx_id & " and mo_cpf = cl_cpf and mo_ma_status = 'T' and mo_cartao = m.mo_cartao and mo_status = m.mo_status) As Total, " _
            & "(Select cast(sum(mo_quantidade * mo_valor)-sum(mo_pago)-mo_valor_gratuito As Decimal(10,2)) from movimento where mo_cx_id =" & mo_cx_id & " and mo_cpf = cl_cpf and mo_ma_status = 'T' and mo_cartao = m.mo_cartao and mo_status = m.mo_status ) As Saldo, " _
            & "min(mo_data) As Data, mo_id as id,  mo_codmat as Torneio " _
            & "FROM(movimento m, material, cliente) where mo_cx_id = " & mo_cx_id _
            & " And ma_status = 'T' and mo_ma_status = 'T' and mo_cpf = cl_cpf " _
            & "group by mo_cartao,mo_status " _
            & "order by mo_status,mo_cartao,mo_status"
        Try
            reader = command.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Dim i As Integer = 0
        While reader.Read
            If Not IsDBNull(reader.Item("Saldo")) Then : Saldo = reader.Item("Saldo") : End If
            If Saldo > 0 Then
                If Not IsDBNull(reader.Item("cl_cpf")) Then : cpf = reader.Item("cl_cpf") : End If
                If Not IsDBNull(reader.Item("Cartao")) Then : Cartao = reader.Item("Cartao") : End If
                If Not IsDBNull(reader.Item("Total")) Then : Total = reader.Item("Total") : End If
                If Not IsDBNull(reader.Item("Cliente")) Then : Cliente = reader.Item("Cliente") : End If
                FechamentoCliente()
            End If
        End While
    End Sub

    ''' <summary>
    ''' This module compares chip quantities, not money: Saldo = returned − taken − received + paid.
    ''' A card that took 100 chips and returned 40 has Saldo −60.
    ''' </summary>
    Public Sub FechamentoGeralFichas()
        Total = Nothing : Saldo = Nothing : cpf = Nothing : Cartao = Nothing : Cliente = Nothing : ma_codmat = Nothing
        Dim command As MySqlCommand = connection1.CreateCommand()
        Dim reader As MySqlDataReader = Nothing
        connection1.Close()
        connection1.Open()
        command.CommandText = vbNullString
        command.CommandText = "SELECT mo_cartao as Cartao,cl_cpf, if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, " _
                             & "cast(sum(mo_quantidade ) as DECIMAL(10,0)) as Total, cast(sum((mo_devolvidas-mo_quantidade-mo_recebido+mo_pago)) as DECIMAL(10,0)) as Saldo, mo_permanencia_vendicido as Permanencia, cast(sum(mo_pago) as DECIMAL(10,0)) as Pago, " _
                             & "cast(sum(mo_recebido) as DECIMAL(10,0)) as Receb, cast(sum(mo_devolvidas) as DECIMAL(10,0)) as Devol, cast(sum(mo_vale) as DECIMAL(10,2)) as Vale, " _
                             & "mo_status as A_F,  min(mo_data) as Entrou, mo_permanencia as Permanen " _
                             & "FROM(movimento, material, cliente) where mo_cx_id = " & mo_cx_id _
                             & " and mo_codmat = ma_codmat and ma_status = 'F' and mo_ma_status = 'F' and mo_cpf = cl_cpf " _
                             & "group by mo_cartao,mo_status " _
                             & "order by mo_status,mo_cartao,mo_status,mo_id"
        Try
            reader = command.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Dim i As Integer = 0 : Dim AF As String = Nothing
        While reader.Read
            If Not IsDBNull(reader.Item("Saldo")) Then : Saldo = reader.Item("Saldo") : End If
            If Not IsDBNull(reader.Item("A_F")) Then : AF = reader.Item("A_F") : End If
            ' The reverse of the other two modules: only negative balances on groups not yet
            ' closed are settled.
            If Saldo < 0 And AF <> "F" Then
                If Not IsDBNull(reader.Item("cl_cpf")) Then : cpf = reader.Item("cl_cpf") : End If
                ' A Cartao value that fails the Integer conversion shows the error and skips only
                ' this group.
                Try
                    If Not IsDBNull(reader.Item("Cartao")) Then : Cartao = reader.Item("Cartao") : End If
                Catch ex1 As Exception
                    MsgBox(ex1.Message)
                    Continue While
                End Try
                If Not IsDBNull(reader.Item("Total")) Then : Total = reader.Item("Total") : End If
                If Not IsDBNull(reader.Item("Cliente")) Then : Cliente = reader.Item("Cliente") : End If
                FechamentoCliente()
            End If
        End While
    End Sub

    ''' <summary>
    ''' Posts one settling row for the card held in the fields, then closes all of that card's rows
    ''' in the current module and session. The INSERT puts the balance in mo_pago, with quantity 0,
    ''' unit value 1, payment type 'CASA' and status 'F'. It is stamped with the date and time parts
    ''' read from FrmAgora after AGORA runs.
    ''' </summary>
    Public Sub FechamentoCliente()

        Dim command As MySqlCommand = connection2.CreateCommand()
        connection2.Close()
        connection2.Open()
        Dim reader As MySqlDataReader
        Dim venda As Integer = 1 : Dim Fechado As String = "F" : Dim Entregue As Integer = 1 : Dim codmat As Integer = 0 : Dim Nome As String = "CASA"
        command.CommandText = vbNullString
        FrmAgora.AGORA()
        command.CommandText = "INSERT INTO movimento (mo_cartao,mo_codmat,mo_quantidade,mo_valor,mo_entregue, " _
            & " mo_cpf,mo_cx_id,mo_pago,mo_devolvidas,mo_status,mo_ma_status,mo_tipo_pag,mo_cx_id_fichas,mo_desc,mo_tipo_pagamento,mo_data) " _
            & "VALUES (" & Cartao & "," & codmat & ",@saida,@venda," & venda & ",@cpf," & mo_cx_id & ",@dinheiro,@devolvidas,'" & Fechado & "','" & Modulo & "'," & Entregue & "," & mo_cx_id & ",@mo_desc,'" & Nome & "','" & FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora & ":" & FrmAgora.MinutoAgora & ":" & FrmAgora.SegundoAgora & "');"
        ' Fichas balances arrive negative. The decimal's text is split at the minus sign to keep
        ' the magnitude, so −60 becomes "60" and the shared Saldo field becomes 60.
        If Saldo < 0 Then
            Dim Saldo1 As String = Saldo
            Saldo1 = Split(Saldo1, "-")(1)
            Saldo = Saldo1
        End If
        command.Parameters.Add("@cpf", MySqlDbType.VarChar)
        command.Parameters("@cpf").Value = If(cpf, String.Empty)
        command.Parameters.Add("@dinheiro", MySqlDbType.Decimal)
        command.Parameters("@dinheiro").Value = Saldo
        command.Parameters.Add("@devolvidas", MySqlDbType.Decimal)
        command.Parameters("@devolvidas").Value = 0
        command.Parameters.Add("@saida", MySqlDbType.Decimal)
        command.Parameters("@saida").Value = 0
        command.Parameters.Add("@venda", MySqlDbType.Decimal)
        command.Parameters("@venda").Value = 1
        command.Parameters.Add("@mo_desc", MySqlDbType.Decimal)
        command.Parameters("@mo_desc").Value = 0
        ' An insert error is rethrown rather than shown, so it ends the whole run and surfaces in
        ' Br_fechar_4_Click. Rows already written stay in place, because no transaction wraps
        ' them.
        Try
            reader = command.ExecuteReader()
        Catch ex As Exception
            Throw
        End Try

        connection2.Close()
        connection2.Open()
        ' Closes by card, not by cpf, so every customer's rows on this card in this session and
        ' module become 'F'. The settling row just inserted is among them when its material
        ' matches the module.
        command.CommandText = "update movimento,material set mo_status = 'F' where mo_codmat = ma_codmat and ma_status = '" & Modulo _
                            & "' and mo_ma_status = '" & Modulo & "' and mo_cartao = " & Cartao & " and mo_cx_id =  " & mo_cx_id
        Try
            reader = command.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        connection2.Close()
    End Sub
    ''' <summary>
    ''' Shows the waiting form while the run works. 'Sucesso!' appears unless an exception reaches
    ''' this handler; query errors that are shown and returned from inside do not raise one.
    ''' </summary>
    Private Sub Br_fechar_4_Click(sender As Object, e As EventArgs) Handles br_fechar_4.Click
        Frm_espera.Show()
        Frm_espera.Refresh()
        Try
            BuscarCaixa()
            MsgBox("Sucesso!", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Frm_espera.Close()
    End Sub

    ''' <summary>
    ''' Ticking this box ticks all three modules, which is also the condition for the final UPDATE
    ''' in BuscarCaixa.
    ''' </summary>
    Private Sub ChkCxTodos_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCxTodos.CheckedChanged
        If ChkCxTodos.Checked = True Then
            ChkCxM.Checked = True
            ChkCxF.Checked = True
            ChkCxT.Checked = True
        Else
            ChkCxM.Checked = False
            ChkCxF.Checked = False
            ChkCxT.Checked = False
        End If
    End Sub
End Class
