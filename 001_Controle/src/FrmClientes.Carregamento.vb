' Prepares the customer form and its data. On load, it sets tooltips, applies permissions, stops
' timers, styles the form, and opens the local connection if needed. It then fills the state combo
' through Caduf and runs the New button's handler. RefrescarDatos binds the customer grid to a
' default listing or to the SQL held in Filtro, then shows the row count. UpdateEstadoAssociados
' reads customers on the main connection while writing membership expirations through a
' transaction on connection6. Limpa_dados resets every entry field and flag, then reapplies the
' closed-cash restrictions.
Imports MySql.Data.MySqlClient
Imports System.Net.Mail

Partial Public Class FrmClientes
    Inherits System.Windows.Forms.Form

    Private Sub FrmClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        toolTip1.AutoPopDelay = 5000
        toolTip1.InitialDelay = 1000
        toolTip1.ReshowDelay = 500
        toolTip1.ShowAlways = True
        toolTip1.SetToolTip(BtnNovo, "Adicionar cliente")
        toolTip1.SetToolTip(BtnEditar, "Salvar")
        toolTip1.SetToolTip(BtnDeletar, "Deletar")
        toolTip1.SetToolTip(BtnArquivo, "Procurar arquivo...")
        toolTip1.SetToolTip(Btn_EnviaEmail, "Enviar email")
        toolTip1.SetToolTip(Btn_atualizar, "Atualizar")
        toolTip1.SetToolTip(Btn_Vincular_cartao, "Vincular cartões")
        toolTip1.SetToolTip(Btn_Bar, "Bar")
        toolTip1.SetToolTip(Btn_torneios, "Torneio")
        toolTip1.SetToolTip(Btn_Fichas, "Fichas")
        toolTip1.SetToolTip(Btn_Cartaoes_abertos, "Cartões abertos")

        FrmMenuPrincipal.Permissao_usuario()

        ModuloDesabilitar_timers.Timers_desabilitados()

        Me.Text = FrmMenuPrincipal.Text + " <> TELA  : .:.CLIENTE.:."
        Me.BackColor = FrmAccessoSist.BackColor
        Lbl_encabe_enivio_de_email.BackColor = FrmAccessoSist.BackColor
        Lbl_Tititulo.BackColor = FrmAccessoSist.BackColor

        ' The local connection is opened only when ConectarLocal reports it is not already
        ' connected.
        If MetodoConexao.ConectarLocal = False Then MetodoConexao.MysqlLocalConexao()

        primeira_vez = 0

        Caduf()

        ' The form starts in the same state as a click on the New button.
        BtnNovo_Click(sender, e)

        ' The association report is enabled only when a caixa_id is set; zero means no cash
        ' register is open.
        If FrmMenuPrincipal.caixa_id = 0 Then
            BtnRelatorioAssoc.Enabled = False
        Else
            BtnRelatorioAssoc.Enabled = True
        End If

        PnlClienteAcceso.Visible = False

    End Sub
    Private Sub RefrescarDatos()

        Dim Sql As String = Nothing

        Dim cmd As MySqlCommand = MetodoConexao.connection.CreateCommand()

        Me.Show()

        ' Closing and then reopening lets the command run on a freshly opened connection whatever
        ' state it was left in.
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()

        todos = 1
        ' Campos stays Nothing, so it adds nothing to the SELECT text.
        Dim Campos As String = Nothing

        If Filtro = "" Then

            ' A card value of 0 is shown blank, and cl_estado 0 is shown as NÃO while any other
            ' value is shown as SIM.
            Sql = "Select cl_id As Codigo " + Campos & ", cl_cpf As Documento" + _
                ",If(cl_cartao=0,'',cl_cartao) as Cartão" + _
                ",cl_limite_credito as 'Limite de Créd.'" + _
                ",cl_nome as Nome,cl_apelido as Apelido" + _
                ", cl_datanasc as 'Dt.Nasc.',cl_data_cadastra as 'Dt. Cadast.'" + _
                ", if(cl_estado=0,'NÃO','SIM') as Associado, cl_Patota as Patota" + _
                ", cl_telefone as Telefone, cl_email as Email" + _
                ",cl_cep as CEP, cl_uf as UF,cl_cidade as Cidade" + _
                ",cl_numero as 'Número',  cl_bairro as Bairro,cl_complemento as Complemento" + _
                " from cliente order by cl_nome "
        Else
            ' A non-empty Filtro is run as the complete SQL text, so it must return columns in a
            ' grid-ready shape.
            Sql = Filtro

        End If


        cmd.CommandType = CommandType.Text
        cmd.CommandText = Sql

        Dim dt As New DataTable
        Try

            dt.Load(cmd.ExecuteReader)

        Catch ex As Exception
            ' On a query failure the grid keeps its previous data and the count is not refreshed.
            MessageBox.Show(ex.Message, "EconomiC Poker", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End Try

        With DgvClientes
            .AutoGenerateColumns = True
            .DataSource = dt
        End With

        ' The first column is hidden from view but stays in the bound table, so code can still
        ' read the id.
        DgvClientes.Columns(0).Visible = False

        LoadClienteRecord()

    End Sub
    Private Sub Caduf()

        Dim cmd As MySqlCommand = connection.CreateCommand()
        Dim sql As String = Nothing
        connection.Close()
        connection.Open()

        sql = "select * from caduf"
        cmd.CommandType = CommandType.Text
        cmd.CommandText = sql
        Dim dt As New DataTable
        Try

            dt.Load(cmd.ExecuteReader)

        Catch ex As Exception
            ' A load failure returns silently and leaves the combo unbound.
            Exit Sub
        End Try

        With Me.fr_UF
            .DataSource = dt.DefaultView
            .DisplayMember = "SQL_SIG_UF"
            ' Both the displayed text and the value are the state abbreviation.
            .ValueMember = "SQL_SIG_UF"

            .DropDownStyle = ComboBoxStyle.DropDown

            .AutoCompleteMode = AutoCompleteMode.SuggestAppend
            .AutoCompleteSource = AutoCompleteSource.ListItems
            ' Clearing the text leaves no state preselected after binding.
            .Text = Nothing

        End With

        cmd.Dispose()
        cmd = Nothing
        connection.Close()

    End Sub
    Sub LoadClienteRecord()
        Try
            txtCount.Text = DgvClientes.RowCount
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub UpdateEstadoAssociados()

        connection6.Close()
        connection6.Open()
        ' The updates go through connection6 because connection stays busy with the open reader
        ' until the loop ends.
        transaction = connection6.BeginTransaction()

        Dim cmd As MySqlCommand = connection.CreateCommand()
        Dim rdr As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        cmd.CommandText = Nothing
        ' Rows whose stamp is the zero datetime have never been associated and are skipped.
        cmd.CommandText = "SELECT cl_cpf as Documento, cl_associa_data_hora as DataAssociado from cliente WHERE cl_associa_data_hora <> '0000-00-00 00:00:00' order by cl_nome"
        Dim DataBtabela As String
        Dim cpf As String

        Try
            rdr = cmd.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "EconomiC Poker Clube", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End Try

        DataBtabela = Nothing
        cpf = Nothing

        FrmAgora.AGORA()

        ' The current date is built from FrmAgora's year, month and day parts and compared as a
        ' number against the yyyyMMdd value below.
        Dim DataBAgora As Integer = FrmAgora.AnoAgora + FrmAgora.MesAgora + FrmAgora.DiaAgora
        Dim DataBTabela_int As Integer = 0

        Try
            While rdr.Read
                cpf = Nothing
                If IsDBNull(rdr("Documento")) = False Then
                    cpf = rdr("Documento")
                End If
                If IsDBNull(rdr("DataAssociado")) = False Then
                    DataBtabela = rdr("DataAssociado")

                    ' Each row's errors are swallowed here, so one unparsable date does not stop
                    ' the remaining rows.
                    Try
                        If Trim(DataBtabela) <> Nothing Then

                            ' The deadline is the association stamp plus 30 days, in yyyyMMdd
                            ' form. For example, a stamp 31 days old gives a value one day before
                            ' today, so the update runs.
                            DataBTabela_int = (Format(DateAdd("d", 30, DataBtabela), "yyyyMMdd"))

                            ' A customer loses associate status only once today is past the
                            ' deadline and a document number exists to match on.
                            If DataBAgora > DataBTabela_int AndAlso cpf IsNot Nothing Then
                                Dim Sql_Ass_Mesada As String

                                Sql_Ass_Mesada = "UPDATE cliente SET cl_estado=0 WHERE cl_cpf=@cpf "
                                Dim CmdAssoc As New MySqlCommand(Sql_Ass_Mesada, MetodoConexao.connection6, transaction)
                                CmdAssoc.Parameters.AddWithValue("@cpf", cpf)
                                CmdAssoc.ExecuteNonQuery()

                            End If
                        End If

                    Catch ex As Exception
                    End Try
                End If

            End While
            ' All expirations commit together after the last row; a MySqlException in the loop
            ' rolls them all back.
            transaction.Commit()
        Catch ex As MySqlException
            transaction.Rollback()

        Finally
            rdr.Close()
            cmd.Dispose()
        End Try
    End Sub
    Private Sub Limpa_dados()

        TxtDocumento.Clear()
        TxtDocumento.Focus()
        fr_nome.Clear()
        fr_apelido.Clear()
        Fr_cidade.Text = Nothing
        fr_endereco.Clear()
        fr_numero.Clear()
        fr_bairro.Clear()
        fr_complemento.Clear()
        fr_email.Clear()
        fr_telefone.Clear()
        TxtCep.Clear()

        If TxtCep.Text = String.Empty Then TxtCep.Clear()

        estado = 0
        Chk_estado.Checked = False
        WhatsApp = 0
        Chk_WhatsApp.Checked = False
        Associado_Data_hora = Nothing
        DTP_Data_Assiado.Visible = False
        LblValorAssoc.Visible = False
        TxtValorAssoc.Visible = False

        fr_UF.Text = Nothing
        DateTimePicker1.Text = Nothing
        txtSearch.Clear()
        ' Loadg is set to 1 after each reset.
        Loadg = 1

        DateTimePicker2.Visible = False
        DateTimePicker2.Text = Nothing
        PnlClienteAcceso.Visible = False
        Lbl_data_cadast.Visible = False
        MTxtBx_Nivel.Text = Nothing
        Txt_Patota.Clear()
        DTP_Data_Assiado.Text = Nothing
        PagoAssociado = 0
        chkPagoAssociado.Checked = False
        TxtCartaoCliente.Clear()
        Cl_cartao = 0
        TXT_Limite_credito.Text = 0D
        ' Once cleared, the association controls are locked again if no cash register is open.
        CaixaFechados()

        PicFoto.Image = Nothing
        cl_foto = Nothing
        NaoLimp = False
        PnlClienteAcceso.Visible = False

        ' Carreg is True only while the two access checkboxes are reset, so other code can tell
        ' this reset apart from a user click.
        Carreg = True

        ChkNaoPodeEntrar.Checked = False
        ChkNaoPodeSair.Checked = False

        Carreg = False



    End Sub

    Private Sub CaixaFechados()

        ' This method only disables the controls; nothing in it re-enables them when a register is
        ' open.
        If FrmMenuPrincipal.caixa_id = 0 Then

            Chk_estado.Enabled = False
            DTP_Data_Assiado.Enabled = False
            TxtValorAssoc.Enabled = False

            chkPagoAssociado.Enabled = False

        End If

    End Sub

End Class
